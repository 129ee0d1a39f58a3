' Walks every MP3 under the chosen folder, including subfolders, and runs two modInsertMp3 steps
' on each one, using the Top and Max values from the form. Before the loop it saves both values to
' config and asks once whether to process every file. If the answer is No, it asks again for each
' file. Files whose path contains the TOP marker are always skipped. Progress goes to Rt1, and an
' error on one file does not stop the run.
Imports System.IO
Imports App
Namespace PravachanPlayer
Public Class frmAutoEnhance
    Public strPDFFileName As String
    Public strMP3FileName As String
    Dim strAudioFile As String
    Dim MAXTIME As Integer
    Private Sub frmAutoEnhance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores both values from config; EnhanceAllFiles writes them back before it starts.
        SharedState.LoadControlFromConfig(_txtMax, False)
        SharedState.LoadControlFromConfig(_txtTop, False)
        TXTPATH.Text = Application.StartupPath
    End Sub

    Private Sub EnhanceAllFiles()
        Dim dPath As String
        dPath = TXTPATH.Text
        Dim os As DirectoryInfo = New DirectoryInfo(dPath)
        SharedState.SaveControlToConfig(_txtMax, False)
        SharedState.SaveControlToConfig(_txtTop, False)

        Dim processAll As Boolean = False
        If MsgBox("DO YOU WANT TO ENHANCE ALL MP3 FILES IN ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            processAll = True
        End If
        For Each fi As FileInfo In os.GetFiles("*" + FileExtensions.Mp3, SearchOption.AllDirectories)
            ' The path is uppercased, so the TOP check compares in upper case, and modInsertMp3
            ' also gets the uppercased path.
            strAudioFile = fi.FullName.ToUpper

            If strAudioFile.Contains(".TOP" + FileExtensions.Mp3) Then
                Continue For
            ElseIf processAll Then
            ElseIf MsgBox("DO YOU WANT TO PROCESS IT " + strAudioFile, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


            Else
                Continue For
            End If

            Rt1.AppendText("PROCESSING FOR TRANSCRIPT.... " + strAudioFile)
            ' DoEvents repaints the log while the work runs, which is why Start stays disabled
            ' meanwhile.
            Application.DoEvents()
            Try
                Rt1.AppendText("RIPPING MP3 ...")
                Application.DoEvents()


                Dim mp3I As New modInsertMp3

                ' Runs before saveNewLinePos on the same path, which then gets the Top and Max
                ' text unparsed.
                mp3I.UpdateFileForStartup(strAudioFile)
                Rt1.AppendText("SAVING POS MP3 ...")

                Application.DoEvents()

                mp3I.saveNewLinePos(strAudioFile, _txtTop.Text, _txtMax.Text)

                Rt1.AppendText("....COMPLETE")
                Application.DoEvents()

            Catch ex As Exception
                ' Shows the error, then the loop continues with the next file.
                MsgBox(ex.ToString)
            End Try
        Next

        MsgBox("PROCESS COMPLETE", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles _btnStart.Click
        ' The run pumps messages, so Start is off until it ends and cannot start a second run.
        _btnStart.Enabled = False
        Try
            EnhanceAllFiles()
        Finally
            _btnStart.Enabled = True
        End Try
    End Sub

End Class
End Namespace
