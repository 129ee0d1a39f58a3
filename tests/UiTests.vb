Imports PravachanPlayer

Public Class UiTests
    ' A viewer on a shown form, its board set to the designer's 200 x 138 (font scaling may differ).
    Private Shared Function ShownViewer(f As Form) As nWorkspaceViewer
        Dim v As New nWorkspaceViewer
        f.ClientSize = New Size(300, 200)
        f.Controls.Add(v)
        f.Show()
        ' The board is sized after Show so that layout during showing does not change it.
        v.Board.Size = New Size(200, 138)
        Return v
    End Function

    <Fact>
    Public Sub Viewer_ZoomAndFit()
        Using f As New Form, img As New Bitmap(800, 600)
            Dim v = ShownViewer(f)
            v.Image = img
            Assert.Equal(1.0R, v.Zoom)
            ' At the default zoom of 1, the 800 x 600 image exceeds the 200 x 138 board both ways,
            ' so both bars scroll.
            Assert.True(v.HorizontalScrollBar.Enabled And v.VerticalScrollBar.Enabled)

            ' Best fit: 200 / 800 across, 138 / 600 down; the smaller wins and nothing scrolls.
            v.AutoZoom = nWorkspaceViewer.AutoZoomMode.BestFit
            ' 138 / 600 = 0.23 is below 200 / 800 = 0.25, and at 0.23 the image shows as 184 x
            ' 138.
            Assert.Equal(138 / 600, v.Zoom, 6)
            Assert.Equal(New Size(184, 138), v.ApparentImageSize)
            Assert.False(v.HorizontalScrollBar.Enabled Or v.VerticalScrollBar.Enabled)
            v.AutoZoom = nWorkspaceViewer.AutoZoomMode.FitToWidth
            Assert.Equal(0.25, v.Zoom, 6)
            ' At 0.25 the image is 200 x 150, so only the 150 > 138 height still scrolls.
            Assert.True(v.VerticalScrollBar.Enabled)

            ' The fit follows a resize until the zoom is set another way.
            v.Board.Width += 100
            ' With the board 300 wide, 300 / 800 = 0.375.
            Assert.Equal(0.375, v.Zoom, 6)
            v.ZoomIn()
            Assert.Equal(0.375 * 1.25, v.Zoom, 6)
            v.ZoomOut()
            v.Board.Width -= 100
            ' After the manual zoom the width change no longer refits, since a fit would give 200
            ' / 800 = 0.25.
            Assert.Equal(0.375, v.Zoom, 6)
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_OriginAndScrollBarsFollowEachOther()
        Using f As New Form, img As New Bitmap(800, 600)
            Dim v = ShownViewer(f)
            v.Image = img
            v.Zoom = 2
            v.Origin = New Point(300, 200)
            Assert.Equal(300, v.HorizontalScrollBar.Value)
            Assert.Equal(200, v.VerticalScrollBar.Value)
            ' At zoom 2 the 200-pixel board shows 100 image pixels, which is the LargeChange.
            Assert.Equal(100, v.HorizontalScrollBar.LargeChange)

            ' Past the end the view stops at the image's edge: 800 less 100 visible pixels.
            v.Origin = New Point(5000, 0)
            Assert.Equal(New Point(700, 0), v.Origin)
            Assert.Equal(700, v.HorizontalScrollBar.Value)

            ' Moving the scroll bar moves Origin too, so the two stay in step in both directions.
            v.VerticalScrollBar.Value = 50
            Assert.Equal(New Point(700, 50), v.Origin)
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_RotateAndInvertChangePixels()
        Using f As New Form, img As New Bitmap(4, 2)
            Dim v = ShownViewer(f)
            Using g = Graphics.FromImage(img)
                g.Clear(Color.White)
            End Using
            img.SetPixel(0, 0, Color.Red)
            img.SetResolution(96, 96)
            v.Image = img

            v.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Dim b = CType(v.Image, Bitmap)
            Assert.Equal(New Size(2, 4), b.Size)
            ' A 90-degree clockwise turn of 4 x 2 sends (0, 0) to (2 - 1 - 0, 0) = (1, 0).
            Assert.Equal(Color.Red.ToArgb(), b.GetPixel(1, 0).ToArgb())

            v.InvertColors()
            b = CType(v.Image, Bitmap)
            Assert.Equal(Color.Cyan.ToArgb(), b.GetPixel(1, 0).ToArgb())
            ' Inverting turns red into cyan and the white background into black.
            Assert.Equal(Color.Black.ToArgb(), b.GetPixel(0, 3).ToArgb())

            ' Turned by an angle after inverting: the corner comes round with the image.
            v.RotateByDegree(180)
            b = CType(v.Image, Bitmap)
            ' A 180-degree turn of 2 x 4 sends (1, 0) to (2 - 1 - 1, 4 - 1 - 0) = (0, 3).
            Assert.Equal(Color.Cyan.ToArgb(), b.GetPixel(0, 3).ToArgb())
        End Using
        ' A 24-bit page read from its PNG and drawn on the screen.
        Using f As New Form, page As New Bitmap(600, 400, Imaging.PixelFormat.Format24bppRgb), png As New MemoryStream
            Dim v = ShownViewer(f)
            page.SetPixel(0, 0, Color.Red)
            page.Save(png, Imaging.ImageFormat.Png)
            v.Image = New Bitmap(png)
            ' Lets the form draw the page before the rotation.
            Application.DoEvents()
            v.RotateFlip(RotateFlipType.Rotate90FlipNone)
            ' Turning 600 x 400 by 90 degrees sends (0, 0) to (400 - 1, 0).
            Assert.Equal(Color.Red.ToArgb(), CType(v.Image, Bitmap).GetPixel(399, 0).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub FormsLoadTheirResourceImages()
        ' Constructing each form is enough to load its designer images, without showing it.
        Using a As New App.FileListForm, b As New frmSavePDFPath, c As New frmOpenPDF, d As New frmListOfPravachans
            Assert.NotNull(a.PlayButton.BackgroundImage)
            Assert.NotNull(b.FolderButton.Image)
            Assert.NotNull(c.StopButton.Image)
            Assert.NotNull(d.TopPanel.BackgroundImage)
            Assert.NotNull(d.ImagePanel.BackgroundImage)
        End Using
    End Sub
End Class
