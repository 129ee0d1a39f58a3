Imports System.Reflection
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing
Imports PravachanPlayer

' The page viewer's buttons and keys reach the main window's player; its tracking rows and its crop.
Public Class OpenPdfTests

    ' A silent file of 10 seconds.
    Private Shared Function MakeMp3() As String
        Return SilentMp3(Path.Combine(UpperDir("OPENPDF"), "TALK.MP3"), 383)
    End Function

    ' The main window with the file playing in its player, and a page viewer beside it.
    Private Shared Function PlayingViewer() As frmOpenPDF
        App.SharedState.MainWindow = New App.PlayerForm()
        Dim player = App.SharedState.MainWindow._player
        player.filename = MakeMp3()
        Assert.True(player.Open(player.filename))
        Assert.True(player.Play())
        Assert.True(player.IsPlaying())
        Return New frmOpenPDF("")
    End Function

    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    <Fact>
    Public Sub PauseButtonPausesTheMainPlayer()
        Dim viewer As frmOpenPDF = PlayingViewer()
        Raise(viewer.Pause, "OnClick", EventArgs.Empty)
        Assert.True(App.SharedState.MainWindow._player.IsPaused())
    End Sub

    <Fact>
    Public Sub KeyTypedIntoText1ReachesTheMainWindow()
        Dim viewer As frmOpenPDF = PlayingViewer()
        Dim e As New KeyPressEventArgs("d"c)
        Raise(viewer.Text1, "OnKeyPress", e)
        Assert.True(e.Handled)
        Assert.Equal("D", App.SharedState.MainWindow._pressedKey)
        ' D is the main window's pause key.
        Assert.True(App.SharedState.MainWindow._player.IsPaused())
    End Sub

    <Fact>
    Public Sub Initialize1LoadsOnlyTheRecordingsRowsAndKeepsTheOthers()
        Dim db As String = Path.Combine(Path.GetDirectoryName(MakeMp3()), "BOOK.MDF")
        Dim table As String = App.ConfigValues.tbl_AudioTracking, name As String = App.ConfigValues.mp3FileName
        Rows(db, "CREATE TABLE " & table & " (ID INTEGER PRIMARY KEY, " & name & " TEXT); INSERT INTO " & table & " VALUES (1, 'TALK.MP3'), (2, 'OTHER.MP3'), (3, 'talk.mp3')")
        App.SharedState.FoundFilePath = db
        App.SharedState.MainWindow = New App.PlayerForm()
        App.SharedState.MainWindow._player.filename = Path.Combine(Path.GetDirectoryName(db), "TALK.MP3")
        Dim viewer As New frmOpenPDF("")
        viewer.Initialize1()
        Dim details As PravachanPlayer.ElvaroMDBUse = viewer._Audio_Track_Details_OPENPDF
        Assert.Equal({1L, 3L}, details.dt.Rows.Cast(Of DataRow)().Select(Function(r) CLng(r("ID"))))
        Assert.Same(details.dt, viewer.FileGrid.DataSource)
        ' An update after a change writes that change and leaves the other recording's row.
        details.dt.Rows(1)(name) = "TALK.MP3"
        Assert.True(details.updateTable())
        details.CloseDB()
        Assert.Equal({"TALK.MP3,OTHER.MP3,TALK.MP3"}, Rows(db, "SELECT group_concat(" & name & ") FROM " & table))
    End Sub

    <Fact>
    Public Sub CropGivesTheRectanglesPixels()
        ' White 40 x 30 with a black square from (10, 5) to (20, 15).
        Dim bytes As Byte()
        Using bmp As New Bitmap(40, 30), g As Graphics = Graphics.FromImage(bmp), ms As New MemoryStream()
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Black, 10, 5, 10, 10)
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            bytes = ms.ToArray()
        End Using
        Dim part As AtalaImage = frmOpenPDF.myCropFromGivenRect(New Rectangle(5, 0, 20, 10), AtalaImage.FromByteArray(bytes).Clone())
        Assert.Equal(20, part.Width)
        Assert.Equal(10, part.Height)
        ' The square's part in the crop is (5, 5) to (15, 10): 50 dark pixels, and no others.
        Assert.Equal(50, New Histogram(part).GetDocumentHistogram()(1))
        Dim inSquare As New Histogram(part)
        inSquare.Area = New Rectangle(5, 5, 10, 5)
        Assert.Equal(50, inSquare.GetDocumentHistogram()(1))
    End Sub
End Class
