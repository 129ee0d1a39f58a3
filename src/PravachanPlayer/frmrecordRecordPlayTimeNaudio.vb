' Copies each audio clip listed in a template table out of an Access database into a local folder,
' plays it, and measures its length. GetMp3duration fills the shared mp3total, mp3played and
' SharedState.TimeRemaining values from NAudio's reader and from the player's duration text. The
' loop then writes the played seconds to a configuration table and subtracts them from the clip's
' stored duration. For each title the calls run in a fixed order: write the file, open, play,
' measure, update, stop.
Imports NAudio.Wave
Imports System.IO
Imports App
Namespace PravachanPlayer
Public Class frmrecordRecordPlayTimeNaudio

    ''' <summary>
    ''' Set only by GetMp3duration and read by the update queries that follow it, so each loop pass
    ''' must measure before it writes.
    ''' </summary>
    Dim mp3total As TimeSpan
    Dim mp3played As TimeSpan

    Private AudioPlayer As New htnPlayer ' <== Instantiate the audio player 

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmrecordRecordPlayTimeNaudio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub FillSummaryNaudioSeconds(ByVal mdfNm1 As String, ByRef rtb1 As RichTextBox)

        Dim TMU As New ElvaroMDBUse(mdfNm1, "", "")
        TMU.AlterTable1("tbspkrAudioTime", "ColumnAudioTime", "int")
        TMU.CloseDB()

        Dim atm1 As New LegacyHelpers.AccessMDBUse
        atm1.mdbName = mdfNm1
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable

        Try
            atm1.queryString = "Select * from tblTmplList  "
            atm1.getDataTable(dt1)
        Catch ex As Exception
            ExceptionMessageBox.exMessage(ex)
        End Try

        Dim LocalMP3Folder As String = "C:\Pcloud\PravachanLocations\Franklin\Lesson\MP3\"
        Dim atm00 As New LegacyHelpers.AccessMDBUse
        atm00.mdbName = SharedState.ConfigDbPath

        If Not Directory.Exists(LocalMP3Folder) Then
            Directory.CreateDirectory(LocalMP3Folder)
        End If

        For k As Integer = 0 To dt1.Rows.Count - 1
            Dim fileTitle As String = dt1.Rows(k).Item("FileTitle").ToString
            LogBox.AppendText(fileTitle & vbCrLf)
            ' DoEvents lets the log box repaint while the loop blocks the form's thread.
            Application.DoEvents()
            atm1.queryString = "Select ColumnAudio from tblspkrAudio where ColumnTitle = '" & fileTitle.Replace("'", "''") & "' "
            atm1.getDataTable(dt2)

            ' A title with no row in tblspkrAudio makes Rows(0) throw, and since nothing here
            ' catches it, the whole loop ends.
            Dim audioBytes() As Byte = CType(dt2.Rows(0).Item("ColumnAudio"), System.Byte())
            SharedState.TempFilePath = LocalMP3Folder & fileTitle
            ' WriteAllBytes replaces any earlier file of the same title in the folder.
            File.WriteAllBytes(SharedState.TempFilePath, audioBytes)

            AudioPlayer.filename = SharedState.TempFilePath

            AudioPlayer.Open(AudioPlayer.filename)
            AudioPlayer.Play()

            GetMp3duration(AudioPlayer.filename)

            ' Only {0} and {3} are used. The played time goes in whole seconds, so 3:25 writes 205.
            Dim updateQuery As String = String.Format("Update tbspkrAudioTime set " & _
                " ColumnAudioTime = {0}  " & _
                " where ColumnAudioMarker = '{3}'", CInt(mp3played.TotalSeconds), CInt(mp3total.TotalSeconds), SharedState.TimeRemaining.Seconds, fileTitle.Replace("'", "''"))
            atm00.deleteTableRecords = updateQuery

            ' Seconds is only the seconds part of the span, so -100 seconds logs -40 and 1:05 logs
            ' 5.
            LogBox.AppendText("" & SharedState.TimeRemaining.Seconds.ToString & vbCrLf)
            Application.DoEvents()

            AudioPlayer.StopNew()

            ' Because this subtracts from the stored value, every run lowers ColumnDuration again
            ' by the played seconds.
            updateQuery = String.Format("UPDATE tblspkrAudio " & _
                    " SET ColumnDuration = ColumnDuration - {0} " & _
                    " WHERE ColumnTitle = '{1}' ", CInt(mp3played.TotalSeconds), fileTitle.Replace("'", "''"))
            atm1.deleteTableRecords = updateQuery

            atm1.CloseDB()

        Next

        SharedState.RichTextLogs("All Done " & mdfNm1, rtb1, False)

    End Sub

    Private Sub GetMp3duration(ByVal mp3Path As String)

        Dim mp3Reader As Mp3FileReader = Nothing
        Try

            ' A missing file only shows a message; the reader below then throws, and the catch
            ' block sets the fallback values.
            If Not System.IO.File.Exists(mp3Path) Then
                MsgBox("No audio file loaded:" & mp3Path)
            End If
            ' get the time of the file
            mp3Reader = New Mp3FileReader(mp3Path)
            mp3total = mp3Reader.TotalTime
            mp3Reader.Dispose()

            ' The duration text is read as minutes:seconds, so "4:05" becomes a span of 4 minutes
            ' 5 seconds; against a file total of 4:10, TimeRemaining is -5 seconds.
            Dim s1() As String = AudioPlayer.durationString().Split(":"c)
            mp3played = New TimeSpan(0, CInt(s1(0)), CInt(s1(1)))
            SharedState.TimeRemaining = mp3played - mp3total

        Catch ex As Exception

            ' Any failure sets -100 seconds, which is then logged as the remaining time for that
            ' file; the played and total times are zero, not the previous file's.
            SharedState.TimeRemaining = New TimeSpan(0, 0, -100)
            mp3played = TimeSpan.Zero : mp3total = TimeSpan.Zero

        Finally
            If mp3Reader IsNot Nothing Then
                mp3Reader.Dispose()
            End If
        End Try

    End Sub


End Class
End Namespace
