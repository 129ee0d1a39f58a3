
Public Class ImagingTests
    ' An 800 x 600 white page with a black block of print from x = left to x = right - 1.
    Private Shared Function PagePng(left As Integer, right As Integer) As Byte()
        Using bmp As New Bitmap(800, 600), g As Graphics = Graphics.FromImage(bmp), ms As New MemoryStream
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Black, left, 100, right - left, 400)
            bmp.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub InsLeftAndRightMargin_StoresMarginsAndCropsGoToPageAndLoop()
        Dim dir As String = UpperDir("INSMARGIN")
        Dim db As String = Path.Combine(dir, "BOOK.MDF")
        Dim table As String = "[" & App.ConfigValues.BookID.Replace("]", "]]") & "]"
        ' The form scans 50-pixel strips 25 pixels apart and steps 50 back (left) or on (right)
        ' from the first strip with print: print at 150..649 gives left 60 and width 748 - 60.
        Dim pages = {({150, 650}), ({200, 600}), ({90, 700})}
        ' A new book: the margin columns are not there yet, the screen adds them.
        Rows(db, "CREATE TABLE " & table & " (PageNo INTEGER PRIMARY KEY, ImageData BLOB)")
        For i As Integer = 0 To pages.Length - 1
            Rows(db, "INSERT INTO " & table & " (PageNo, ImageData) VALUES (@p0, @p1)", i + 1, PagePng(pages(i)(0), pages(i)(1)))
        Next

        Using dlg As New Dialogs(DialogResult.No), f As New PravachanPlayer.frmInsLeftAndRightMargin
            f.MdfNameTextBox.Text = db
            f.Show()
            f.PageNumberTextBox.Text = "0"
            f.GoToPageButton.PerformClick()
            f.ApplyMarginsButton.PerformClick()
            Assert.Equal({"60", "748", "688"}, {f.LeftMarginTextBox.Text, f.RightMarginTextBox.Text, f.WidthTextBox.Text})
            Assert.Equal(New Size(688, 600), New Size(f.ImgEdit2.Image.Width, f.ImgEdit2.Image.Height))
            ' The loop goes on from the page box through the last page.
            f.OpenPageButton.PerformClick()
            Assert.Equal(New Size(788, 600), New Size(f.ImgEdit2.Image.Width, f.ImgEdit2.Image.Height))
            Assert.Empty(dlg.Texts)
        End Using

        Assert.Equal({"1:60:688", "2:110:588", "3:10:788"}, Rows(db, "SELECT PageNo, TopMargins, BottomMargins FROM " & table & " ORDER BY PageNo"))

        ' Looping from the start: every page from the first, and a page with no print in its
        ' rightmost 500 pixels is left without margins.
        Rows(db, "UPDATE " & table & " SET ImageData = @p0 WHERE PageNo = 2", PagePng(100, 250))
        Rows(db, "UPDATE " & table & " SET TopMargins = NULL, BottomMargins = NULL")
        Using dlg As New Dialogs(DialogResult.No), f As New PravachanPlayer.frmInsLeftAndRightMargin
            f.MdfNameTextBox.Text = db
            f.chkLoopThru.Checked = True
            f.Show()
            Assert.Empty(dlg.Texts)
        End Using
        Assert.Equal({"1:60:688", "2::", "3:10:788"}, Rows(db, "SELECT PageNo, TopMargins, BottomMargins FROM " & table & " ORDER BY PageNo"))
        Directory.Delete(dir, True)
    End Sub
End Class
