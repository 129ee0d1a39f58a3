' Edits a one-row settings record in pdfpagenumtable that pairs a PDF file with a Pravachan file,
' plus a page cue index kept in App.ConfigValues. Load creates the late-bound ElvaroMDBUse object
' and fills the text boxes from the first row. Save and Exit reuse that object, so Load must run
' first. Save reloads the table, then inserts or overwrites the first row and calls updateTable.
Namespace PravachanPlayer
Public Class frmSavePDFPath
    ''' <summary>
    ''' Declared As Object, so queryString, dt and the other members are bound late and resolved
    ''' only at run time.
    ''' </summary>
    Dim objElvaroMDBUse As Object
    ''' <summary>
    ''' Passed as the first ElvaroMDBUse constructor argument, and shown as the Pravachan path when
    ''' the table has no rows.
    ''' </summary>
    Private sPageFilePath As String

    Private Sub frmSavePDFPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        objElvaroMDBUse = New ElvaroMDBUse(sPageFilePath, "RowCount", "AuthorDB")
        objElvaroMDBUse.queryString = "SELECT * FROM pdfpagenumtable"
        objElvaroMDBUse.getDataTable()
        ' dt is read after CloseDB, so the loaded rows stay available once the connection is
        ' closed.
        objElvaroMDBUse.CloseDB()
        If objElvaroMDBUse.dt.Rows.Count = 0 Then
            Me.PravachanFileTextBox.Text = sPageFilePath
            Return
        End If
        Me.PdfFileTextBox.Text = objElvaroMDBUse.dt.Rows(0).Item("Pdf_File_Nm").ToString()
        Me.PravachanFileTextBox.Text = objElvaroMDBUse.dt.Rows(0).Item("Pravachan_File_Nm").ToString()
    End Sub
    Private Sub FolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderButton.Click
        Dim ofdMain As New OpenFileDialog
        ofdMain.Title = "Select Pravachan PDF File"
        ofdMain.Filter = "PDF files (*.pdf)|*.pdf" 'PDF File filter 
        ofdMain.FilterIndex = 1
        If ofdMain.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.PdfFileTextBox.Text = ofdMain.FileName
            Me.PageNumberTextBox.Focus()
        End If
    End Sub
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If Me.PdfFileTextBox.Text.Trim.Length = 0 Then
            MsgBox("Please Enter PDF povachan file Name with path.")
            Return
        End If
        ' Reloads the table because Load closed the connection after reading it.
        objElvaroMDBUse.queryString = "SELECT * FROM pdfpagenumtable"
        objElvaroMDBUse.getDataTable()
        ' Rows after the first are left untouched, and an empty table gets one new row instead.
        If objElvaroMDBUse.dt.Rows.Count = 0 Then
            Dim row As DataRow
            row = objElvaroMDBUse.dt.NewRow
            row("Pdf_File_Nm") = Me.PdfFileTextBox.Text
            row("Pravachan_File_Nm") = Me.PravachanFileTextBox.Text
            objElvaroMDBUse.dt.Rows.Add(row)
        Else
            objElvaroMDBUse.dt.Rows(0).Item("Pdf_File_Nm") = Me.PdfFileTextBox.Text
            objElvaroMDBUse.dt.Rows(0).Item("Pravachan_File_Nm") = Me.PravachanFileTextBox.Text
        End If
        objElvaroMDBUse.updateTable()
        objElvaroMDBUse.CloseDB()
        ' Val reads only leading digits, so "12abc" gives 12 and an empty box gives 0; CInt then
        ' rounds, turning 3.6 into 4.
        App.ConfigValues.I_PDF_Page_Cue_Index = CInt(Val(Me.PageNumberTextBox.Text))
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Exit also stores the page index, so the index is kept even when Save is not pressed.
        App.ConfigValues.I_PDF_Page_Cue_Index = CInt(Val(Me.PageNumberTextBox.Text))
        objElvaroMDBUse.CloseDB()
        Me.Close()
    End Sub
End Class
End Namespace
