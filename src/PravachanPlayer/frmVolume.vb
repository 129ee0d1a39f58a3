Namespace PravachanPlayer
Public Class frmVolume
    ''' <summary>
    ''' The expanded first resource is joined directly to the second, with no separator inserted.
    ''' </summary>
    Dim PrintPath_OfBulkError As String = System.Environment.ExpandEnvironmentVariables(My.Resources.DesktopPath) + My.Resources.BoyVol6
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmVolume_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If (System.IO.File.Exists(PrintPath_OfBulkError)) Then

            LaunchButton.Visible = True
        Else
            LaunchButton.Visible = False
        End If
    End Sub

    Private Sub trackBar4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar4.ValueChanged
        App.SharedState.MainWindow._player.VolumeBass = trackBar4.Value
    End Sub

    Private Sub trackBar5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar5.ValueChanged
        App.SharedState.MainWindow._player.VolumeTreble = trackBar5.Value
    End Sub

    Private Sub trackBar3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar3.ValueChanged
        ' The designer range is 0 to 1000.
        App.SharedState.MainWindow._player.VolumeAll = trackBar3.Value
    End Sub


    ''' <summary>
    ''' The designer range is -1000 to 1000.
    ''' </summary>
    Private Sub trackBar2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar2.ValueChanged
        App.SharedState.MainWindow._player.Balance = trackBar2.Value
    End Sub

    Private Sub trackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar4.Scroll

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchButton.Click

        ' The file is checked again because it may have been removed after Load decided to show
        ' the button.
        If (System.IO.File.Exists(PrintPath_OfBulkError)) Then

            Dim NewPro As New System.Diagnostics.Process
            NewPro.StartInfo.FileName = PrintPath_OfBulkError
            Dim x As Boolean = NewPro.Start()
            ' WaitForExit blocks the UI thread, so this dialog stays unresponsive until the
            ' launched tool closes. Because the designer gives LaunchButton a Cancel DialogResult,
            ' the dialog then closes too.
            NewPro.WaitForExit()
            NewPro.Dispose()
        End If


    End Sub

    Private Sub trackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar3.Scroll

    End Sub

    Private Sub trackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBar5.Scroll

    End Sub


End Class
End Namespace
