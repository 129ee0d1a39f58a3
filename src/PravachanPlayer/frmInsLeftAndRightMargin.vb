' Finds the left and right edges of the printed area on each stored page image of a book table and
' records them. Loading opens the database, calls AlterTable1 for the two margin columns, and
' reads every page ordered by PageNo. showNextPage displays the row held in dr.
' ApplyMarginsButton_Click measures that image, writes the result back to dr and the database, and
' shows the cropped page. loopThruPages repeats this for each row, and when chkLoopThru is checked
' the form does this on load and then closes.
Namespace PravachanPlayer
Public Class frmInsLeftAndRightMargin

    Dim dt As New DataTable
    Dim acc As New App.LegacyHelpers.AccessMDBUse()
    Dim pageNo As Integer = 0
    ''' <summary>
    ''' Current page row; showNextPage reads its image and ApplyMarginsButton_Click writes margins
    ''' into it, so both must see the same row.
    ''' </summary>
    Dim dr As DataRow
    Dim tmd As ElvaroMDBUse

    Private Sub frmInsLeftAndRightMargin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PageNumberTextBox.Text = 0
        ' Data must be loaded before anything reads tmd.dt.
        btnLoadDatabase_Click(Nothing, Nothing)
        If RightMarginTextBox.Text = "" AndAlso Val(PageNumberTextBox.Text) > 10 Then Exit Sub
        If chkLoopThru.Checked Then
            loopThruPages()
            btnClose_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub loopThruPages()
        TotalPagesTextBox.Text = tmd.dt.Rows.Count
        System.Windows.Forms.Application.DoEvents()
        ' pageNo still holds the previous row index here, so the last row is processed: with 3
        ' rows the loop loads rows 0, 1 and 2, then stops once pageNo is 2.
        While pageNo < tmd.dt.Rows.Count - 1
            ' The page box holds the next 0-based row index; showNextPage then advances it, so
            ' after row 0 it shows 1.
            pageNo = Val(PageNumberTextBox.Text)
            dr = tmd.dt.Rows(pageNo)
            showNextPage()
            ApplyMarginsButton_Click(Nothing, Nothing)
            If RightMarginTextBox.Text = "" Then Exit Sub
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

    Private Sub showNextPage()
        LeftMarginTextBox.Text = ""
        RightMarginTextBox.Text = ""
        WidthTextBox.Text = ""
        PageNumberTextBox.Text = Val(PageNumberTextBox.Text) + 1
        System.Windows.Forms.Application.DoEvents()

        Dim bArray() As Byte = CType(dr("ImageData"), Byte())
        ImgEdit1.Image = Atalasoft.Imaging.AtalaImage.FromByteArray(bArray)
        ImgEdit1.Refresh()
    End Sub

    Private Sub btnOpenPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenPageButton.Click
        loopThruPages()
    End Sub

    Private Sub ImgEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEdit1.Click

    End Sub

    Private Sub btnLoadDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadDatabaseButton.Click
        acc.mdbName = MdfNameTextBox.Text
        tmd = New ElvaroMDBUse(MdfNameTextBox.Text, "\PravachanMDB.mdf", "ConStr")


        Try
            tmd.AlterTable1(App.ConfigValues.BookID, "TopMargins", "int")
            tmd.AlterTable1(App.ConfigValues.BookID, "BottomMargins", "int")
            ' Closing brackets in the book ID are doubled so the name stays inside its [ ]
            ' quoting.
            tmd.queryString = "SELECT PageNo,ImageData,TopMargins,BottomMargins FROM " & "[" & Replace(App.ConfigValues.BookID, "]", "]]") & "]" & " order by PageNo"
            tmd.getDataTable(True)
        Catch ex As Exception
            App.ExceptionMessageBox.exMessage(ex)
        End Try

    End Sub
    Public Function getLeftMarginInImageEdit(ByRef imgEdit1 As Atalasoft.Imaging.WinControls.WorkspaceViewer) As Integer
        ' Converts the viewer's own image to 1 bit per pixel; getRightMarginInImageEdit does not
        ' convert, so it relies on this method running first.
        If imgEdit1.Image.PixelFormat <> Atalasoft.Imaging.PixelFormat.Pixel1bppIndexed Then
            imgEdit1.Image = imgEdit1.Image.GetChangedPixelFormat(Atalasoft.Imaging.PixelFormat.Pixel1bppIndexed)
        End If

        Dim od As Integer = 10
        Do

            Dim rect As New Rectangle(od, 0, 50, imgEdit1.Image.Height)

            Dim h As New Atalasoft.Imaging.ImageProcessing.Histogram(imgEdit1.Image)
            h.Area = rect
            Dim H1() As Integer = h.GetDocumentHistogram
            ' A 50-pixel, full-height strip counts as printed only when the first two histogram
            ' counts are each at least 10; otherwise move 25 pixels right. Strips start at x = 10
            ' through 485, after which 0 is returned.
            If H1(0) < 10 Or H1(1) < 10 Then od += 25 : Continue Do

            ' Backs off 50 pixels from the first printed strip: a strip at 110 gives 60, and one
            ' at 10 gives 0.
            Return Math.Max(0, od - 50)
        Loop Until od > 500

        Return 0

    End Function

    Public Function getRightMarginInImageEdit(ByRef imgEdit1 As Atalasoft.Imaging.WinControls.WorkspaceViewer) As Integer
        'RIGHT
        Dim x As Integer = imgEdit1.Image.Width - 2
        Dim minX As Integer = imgEdit1.Image.Width - 500
        Dim xx As Integer = x
        ' Strips end at Width - 2 and step 25 pixels leftward, down to 500 pixels from the right
        ' edge.
        For xx = x To minX Step -25

            Dim rect As New Rectangle(xx - 50, 0, 50, imgEdit1.Image.Height)

            Dim h As New Atalasoft.Imaging.ImageProcessing.Histogram(imgEdit1.Image)
            h.Area = rect
            Dim H1() As Integer = h.GetDocumentHistogram
            If H1(0) < 10 Or H1(1) < 10 Then Continue For
            ' Adds 50 pixels of slack, capped at the width: for width 2000, a printed strip ending
            ' at 1898 gives 1948, and one ending at 1998 gives 2000.
            Return Math.Min(imgEdit1.Image.Width, xx + 50)
        Next

        Return 0

    End Function



    Private Sub ApplyMarginsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyMarginsButton.Click
        LeftMarginTextBox.Text = getLeftMarginInImageEdit(ImgEdit1).ToString
        RightMarginTextBox.Text = getRightMarginInImageEdit(ImgEdit1).ToString
        ' No print in the rightmost 500 pixels gives 0: nothing is stored or cropped for the page.
        If Val(RightMarginTextBox.Text) = 0 Then Exit Sub
        ' Printed width; for example, right 1948 minus left 60 gives 1888.
        WidthTextBox.Text = (Val(RightMarginTextBox.Text) - Val(LeftMarginTextBox.Text)).ToString
        ' The left edge goes in TopMargins and the width in BottomMargins, the columns prepared at
        ' load.
        dr("TopMargins") = Val(LeftMarginTextBox.Text)
        dr("BottomMargins") = Val(WidthTextBox.Text)
        tmd.updateTable(True)
        tmd.dt.AcceptChanges()
        Dim cr As New Atalasoft.Imaging.ImageProcessing.CropCommand
        ' Crops the 1-bit image to the printed columns at full height, 60 through 1948 in the
        ' example above.
        cr.CropRect = New Rectangle(Val(LeftMarginTextBox.Text), 0, Val(WidthTextBox.Text), ImgEdit1.Image.Height)
        ImgEdit2.Image = cr.Apply(ImgEdit1.Image).Image
        ImgEdit2.Refresh()
    End Sub

    Private Sub txtTotalPages_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotalPagesTextBox.TextChanged
    End Sub

    Private Sub GoToPageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToPageButton.Click
        pageNo = Val(PageNumberTextBox.Text)
        ' The typed number is used as a 0-based row index; showNextPage then advances the box, so
        ' entering 5 shows row 5 and leaves 6.
        dr = tmd.dt.Rows(pageNo)
        showNextPage()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        tmd.CloseDB()
        tmd = Nothing
        Me.Close()
    End Sub
End Class
End Namespace
