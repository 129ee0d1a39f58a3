Imports System.Threading
Imports App
Imports PravachanPlayer

' htnPlayer (through the MCI stand-in in stubs/winstub.c), frmVolume and frmCopyFiles.
Public Class AudioTests
    Implements IDisposable

    ' A folder name with a space, so the open command must quote the file name.
    Private ReadOnly folder As String = UpperDir("AUDIO TESTS ")
    ''' <summary>
    ''' Built in the constructor, so each test instance has its own copy in the quoted-name folder,
    ''' and Dispose removes it.
    ''' </summary>
    Private ReadOnly mp3 As String = SilentMp3(Path.Combine(folder, "TALK.MP3"), 192) ' 5015 ms

    Public Sub New()
        ' The main window is shared static state, created only once, so every test uses the same
        ' PlayerForm and the same _player that the volume test drives.
        If SharedState.MainWindow Is Nothing Then SharedState.MainWindow = New PlayerForm()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes the SOURCE.BIN and TARGET.BIN files left by the copy
        ' tests.
        Directory.Delete(folder, True)
    End Sub

    ' What the device itself reports, asked through htnPlayer's own mciSendString.
    Private Shared Function Device(command As String) As String
        Dim reply As New Text.StringBuilder(128)
        ' The call goes through reflection because mciSendString is a non-public Shared method.
        ' Its arguments are the command, the reply buffer, its 128-character capacity and no
        ' callback window, and the device's answer comes back in the buffer.
        GetType(htnPlayer).GetMethod("mciSendString", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {command, reply, 128, IntPtr.Zero})
        Return reply.ToString()
    End Function

    <Fact>
    Public Sub PlayerOpensPlaysPausesResumesSeeksAndStops()
        Dim p As New htnPlayer()
        ' A missing file must make Open return False rather than throw.
        Assert.False(p.Open(Path.Combine(folder, "MISSING.MP3")))
        Assert.True(p.Open(mp3))
        ' Open publishes the file name alone, without its folder, to the shared search text.
        Assert.Equal("TALK.MP3", SharedState.SearchText)
        Assert.True(p.Play())
        ' Allows one second either way around the file's 5015 ms.
        Assert.InRange(p.GetSongLenght(), 4015, 6015)
        Thread.Sleep(300)
        ' The 300 ms sleep would put the position near 300; the wide range absorbs start-up
        ' latency.
        Assert.InRange(p.GetCurentMilisecond(), 200, 1500)
        p.Pause(True)
        Dim held = p.GetCurentMilisecond()
        Thread.Sleep(300)
        ' While paused, the reported position must not move.
        Assert.Equal(held, p.GetCurentMilisecond())
        p.Pause(False)
        Assert.True(p.IsPlaying())
        p.SetPosition(3000)
        p.Pause(True)
        ' After the seek to 3000 ms and a pause, only the short time before the pause may be
        ' added.
        Assert.InRange(p.GetCurentMilisecond(), 3000, 3400)
        Assert.Equal("00:05", p.currentPositionString()) ' 3 s, and the 2 s the method adds
        Assert.Equal("00:05", p.durationString())
        p.SetVolume(600)
        p.SetBalance(300)
        ' With volume 600 and balance 300, the device must report 700 on the left and 300 on the
        ' right.
        Assert.Equal("700", Device("status MP3 left volume"))
        Assert.Equal("300", Device("status MP3 right volume"))
        p.Stop()
        Assert.True(p.IsStopped())
        p.Close()
    End Sub

    <Fact>
    Public Sub VolumeSlidersSetTheMainWindowsPlayer()
        ' The form's sliders act on the main window's player, so the test opens the file on that
        ' same instance.
        Dim player = SharedState.MainWindow._player
        Assert.True(player.Open(mp3))
        Using f As New frmVolume()
            CType(f.Controls.Find("trackBar3", True)(0), TrackBar).Value = 400
            CType(f.Controls.Find("trackBar2", True)(0), TrackBar).Value = 250
            ' Moving the same slider from 250 to -250 runs both change events, so the final left
            ' level tests that moving back undoes the first move.
            CType(f.Controls.Find("trackBar2", True)(0), TrackBar).Value = -250
            CType(f.Controls.Find("trackBar4", True)(0), TrackBar).Value = 300
            CType(f.Controls.Find("trackBar5", True)(0), TrackBar).Value = 200
        End Using
        Assert.Equal({400, -250, 300, 200}, {player.VolumeAll, player.Balance, player.VolumeBass, player.VolumeTreble})
        ' Balance to the right and back to the left: left returns to full level.
        Assert.Equal({"1000", "750", "300", "200"}, {Device("status MP3 left volume"), Device("status MP3 right volume"), Device("status MP3 bass"), Device("status MP3 treble")})
        player.Close()
    End Sub

    Private Function MakeSource() As Byte()
        ' 6 MiB of random bytes from seed 1 gives the same data every run. The file is large
        ' enough that the progress bar passes through values between 0 and 100.
        Dim data(6 * 1024 * 1024 - 1) As Byte
        Call New Random(1).NextBytes(data)
        File.WriteAllBytes(Path.Combine(folder, "SOURCE.BIN"), data)
        Return data
    End Function

    <Fact>
    Public Sub CopyFormCopiesWithProgress()
        Dim data = MakeSource()
        Dim seen As New List(Of Integer)
        ' With 1 and 2 as the last two arguments, the batch bar is expected to read 50 at the end.
        Using f As New frmCopyFiles(Path.Combine(folder, "SOURCE.BIN"), Path.Combine(folder, "TARGET.BIN"), 1, 2)
            ' Each change of the form's text records the file bar, so the list traces the progress
            ' as the copy runs.
            AddHandler f.TextChanged, Sub() seen.Add(f.FileProgressBar.Value)
            ' ShowDialog returns only when the form closes, so the whole copy runs inside this
            ' call.
            f.ShowDialog()
            Assert.Equal(50, f.BatchProgressBar.Value)
        End Using
        Assert.Contains(seen, Function(v) v > 0 AndAlso v < 100)
        Assert.Equal(100, seen.Last())
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(folder, "TARGET.BIN")))
    End Sub

    <Fact>
    Public Sub StopCopyStopsTheCopyAndRemovesThePartialTarget()
        MakeSource()
        Using f As New frmCopyFiles(Path.Combine(folder, "SOURCE.BIN"), Path.Combine(folder, "TARGET.BIN"), 0, 1),
              d As New Dialogs(DialogResult.Yes)
            ' Clicks Stop once the copy is past 10 percent, and only while the shared busy flag is
            ' False.
            AddHandler f.TextChanged, Sub() If f.FileProgressBar.Value > 10 AndAlso Not SharedState.IsBusy Then f.StopCopyButton.PerformClick()
            f.Show()
            ' Clears the shared flag so later tests do not start with it set.
            SharedState.IsBusy = False
            ' Only the stop question: after a stop the code's own check stays silent.
            Assert.Equal({"Do you want to stop copying?"}, d.Texts)
        End Using
        ' Stopping must also delete the partly written target.
        Assert.False(File.Exists(Path.Combine(folder, "TARGET.BIN")))
    End Sub

    <Fact>
    Public Sub FailedCopyAnsweredYesGoesOn()
        ' Clears the shared busy flag first, because an earlier test may have left it set.
        SharedState.IsBusy = False
        Using f As New frmCopyFiles(Path.Combine(folder, "MISSING.BIN"), Path.Combine(folder, "TARGET.BIN"), 0, 1),
              d As New Dialogs(DialogResult.Yes)
            f.ShowDialog()
            ' The failed copy must ask exactly once whether to continue, and Dialogs answers Yes.
            Assert.Single(d.Texts, Function(t) t.EndsWith("Do you want to continue?"))
        End Using
    End Sub
End Class
