' A dialog that sends each track bar's new value straight to the main window's player, for bass,
' treble, overall volume and balance, so changes take effect while the user drags. It also runs an
' external tool whose path is built once per form instance. The form checks that path on load to
' show or hide the launch button, and checks it again before starting the tool.
Namespace PravachanPlayer
Public Class frmVolume
    ''' <summary>
    ''' The expanded folder and the file name are joined by plain concatenation, with no separator
    ''' inserted between them.
    ''' </summary>
    Dim LaunchToolPath As String = System.Environment.ExpandEnvironmentVariables(My.Resources.DesktopPath) + My.Resources.BoyVol6
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmVolume_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The button's visibility reflects only whether the file existed when the form loaded.
        If (System.IO.File.Exists(LaunchToolPath)) Then

            LaunchButton.Visible = True
        Else
            LaunchButton.Visible = False
        End If
    End Sub

    Private Sub BassTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BassTrackBar.ValueChanged
        ' Values set from code also raise ValueChanged, so they reach the player too.
        App.SharedState.MainWindow._player.VolumeBass = BassTrackBar.Value
    End Sub

    Private Sub TrebleTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrebleTrackBar.ValueChanged
        App.SharedState.MainWindow._player.VolumeTreble = TrebleTrackBar.Value
    End Sub

    Private Sub VolumeTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeTrackBar.ValueChanged
        App.SharedState.MainWindow._player.VolumeAll = VolumeTrackBar.Value
    End Sub


    Private Sub BalanceTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceTrackBar.ValueChanged
        App.SharedState.MainWindow._player.Balance = BalanceTrackBar.Value
    End Sub

    Private Sub BassTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BassTrackBar.Scroll

    End Sub
    Private Sub LaunchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchButton.Click

        ' This re-checks the path in case the file was removed after the form loaded.
        If (System.IO.File.Exists(LaunchToolPath)) Then

            Dim NewPro As New System.Diagnostics.Process
            NewPro.StartInfo.FileName = LaunchToolPath
            NewPro.Start()
            ' This blocks the UI thread, so the dialog stays unresponsive until the tool exits.
            NewPro.WaitForExit()
            NewPro.Dispose()
        End If


    End Sub

    Private Sub VolumeTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeTrackBar.Scroll

    End Sub

    Private Sub TrebleTrackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrebleTrackBar.Scroll

    End Sub


End Class
End Namespace
