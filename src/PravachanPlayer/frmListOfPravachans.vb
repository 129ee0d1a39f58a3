' Lets the user pick a shastra, then a series, and lists that series' pravachan rows in a grid,
' split by whether the Hindi text folder column is filled. Load fills the shastra combos and then
' calls fillCombo_Series, which fills the series combos and then the grid. Committing a shastra
' clears the grid and reruns that chain, while a series commit or the Hindi checkbox refreshes
' only the grid. Selecting a row builds a search text, and Play hands the chosen positions and a
' query on that text to SharedState.MainWindow, starts it and closes this form.
Imports App

Namespace PravachanPlayer
Public Class frmListOfPravachans

    Private Sub frmListOfPravachans_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized

        ' Shastras are sorted by SORT_ORDER_COLUMN instead of by name, and both shastra combos
        ' share one DataTable.
        fillCombo_Shastra("shastraName", Me.ShastraNameCombo, "shastraName_Hindi", "shastraNo", Me.ShastraNoCombo, "shastraNo", True, "SORT_ORDER_COLUMN", "")

        fillCombo_Series()
        Me.Mp3NameTextBox.Enabled = False
        Me.RemarksButton.Enabled = False

    End Sub



    Public Sub fillCombo_Series()

        ' Val gives 0 for a missing or non-numeric SelectedValue, so with no shastra chosen the
        ' series combos and the grid are left as they were.
        If Val(Me.ShastraNameCombo.SelectedValue) = 0 Then
            Exit Sub
        End If
        ' strWhere starts with spaces because it is appended straight after the table name. For
        ' shastra 3 this gives "select * from tblseries  where shastraNo='3' order by
        ' seriesName_Devnagri", since an empty sortOrder falls back to the display member.
        fillCombo_Shastra("tblseries", Me.SeriesNameCombo, "seriesName_Devnagri", "seriesID", Me.SeriesCodeCombo, "seriesID", False, "", "  where shastraNo='" & Val(Me.ShastraNameCombo.SelectedValue) & "'")

        fillDataGrid()


    End Sub

    Public Function fillCombo_Shastra(ByRef tblName As String, ByRef comboboxName As ComboBox, ByRef strDisplayMember As String, ByRef strValueMember As String, ByRef comboboxName_2 As ComboBox, ByRef strDisplayMember_2 As String, ByVal bolTakRachayita As Boolean, Optional ByVal sortOrder As String = "", Optional ByVal strWhere As String = "")

        If sortOrder = "" Then
            sortOrder = strDisplayMember
        End If

        ' Every query goes through SharedState.MainDb: queryString must be set before getDataTable
        ' is called.
        SharedState.MainDb.queryString = "select * from " & tblName & strWhere & " order by " & sortOrder

        Dim dataTable As New DataTable
        SharedState.MainDb.getDataTable(dataTable)
        comboboxName.DataSource = dataTable
        comboboxName.DisplayMember = strDisplayMember
        comboboxName.ValueMember = strValueMember
        ' Only the first combo gets a ValueMember, so SelectedValue must be read from it. The
        ' second combo shows another column of the same rows, and because both are bound to one
        ' table they follow the same position.
        comboboxName_2.DataSource = dataTable
        comboboxName_2.DisplayMember = strDisplayMember_2

    End Function


    Private Sub fillDataGrid()
        Dim TblPravachanData_Entry As New DataTable
        ' When no series is selected this is 0, and the query asks for seriesID = 0.
        Dim SeriesID As Int32 = CInt(Val(Me.SeriesNameCombo.SelectedValue))
        Dim folderHindi As String = "pravachanTextFolder_Hindi"

        ' Checked lists rows whose Hindi folder column is non-empty, and unchecked lists rows
        ' where it is empty. A null value in that column matches neither branch.
        If Me.HindiCheckBox.Checked Then
            SharedState.MainDb.queryString = "Select * from tblPravachanData_Entry Where " & folderHindi & " < > '' and seriesID = " & SeriesID
        Else
            SharedState.MainDb.queryString = "Select * from tblPravachanData_Entry Where " & folderHindi & "  = '' and seriesID = " & SeriesID

        End If


        SharedState.MainDb.getDataTable(TblPravachanData_Entry)
        Me.PravachanGrid.DataSource = TblPravachanData_Entry

        ' If the result has no pravachanNo column, Columns returns Nothing and this line throws.
        Me.PravachanGrid.Columns("pravachanNo").Visible = False

        Me.TotalPravachansTextBox.Text = TblPravachanData_Entry.Rows.Count
        Me.PravachanGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.SeriesCountLabel.Text = SeriesID & " = Total Pvs in Series :" & Me.PravachanGrid.Rows.Count
        Application.DoEvents()


    End Sub

    Private Sub dgList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PravachanGrid.SelectionChanged
        Dim rowIndex As Int64


        ' CurrentRow is Nothing after the grid is cleared, for example when a shastra change sets
        ' DataSource to Nothing.
        If Me.PravachanGrid.CurrentRow Is Nothing Then
            Exit Sub
        End If



        rowIndex = Me.PravachanGrid.CurrentRow.Index
        Me.RemarksButton.Text = Me.PravachanGrid.Rows(rowIndex).Cells("pravachanFullInfo").Value.ToString.Trim
        ' The text becomes pravachanNoSTR, then "(" and the two name columns. playPravachan later
        ' uses it as the search prefix.
        Me.Mp3NameTextBox.Text = Me.PravachanGrid.Rows(rowIndex).Cells("pravachanNoSTR").Value.ToString.Trim
        Me.Mp3NameTextBox.Text &= "(" & Me.PravachanGrid.Rows(rowIndex).Cells("pravachanName_Hindi").Value.ToString.Trim
        Me.Mp3NameTextBox.Text &= " " & Me.PravachanGrid.Rows(rowIndex).Cells("pravachanNameHindi").Value.ToString.Trim

    End Sub

    Private Sub cmbShastraNM_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShastraNameCombo.SelectionChangeCommitted
        Me.PravachanGrid.DataSource = Nothing
        Me.RemarksButton.Text = ""
        Me.Mp3NameTextBox.Text = ""
        Me.fillCombo_Series()
    End Sub

    Private Sub cmbSeriesNM_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeriesNameCombo.SelectionChangeCommitted
        Me.fillDataGrid()
    End Sub

    Private Sub cmbShastraNM_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShastraNameCombo.SelectedIndexChanged

    End Sub

    Private Sub Combo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShastraNameCombo.TextChanged, SeriesNameCombo.TextChanged
        LegacyHelpers.FindAppropriateEntry(sender, True)
    End Sub

    Private Sub chkHindi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HindiCheckBox.CheckedChanged
        Me.fillDataGrid()
    End Sub

    Private Sub playPravachan()
        Dim seriesSearchName As String
        Dim htn As New htnPlayer

        seriesSearchName = Me.Mp3NameTextBox.Text


        ' Only positions are copied, so they match only if the main window's combos list the same
        ' rows in the same order as this form's.
        SharedState.MainWindow.BookCombo.SelectedIndex = Me.ShastraNameCombo.SelectedIndex

        SharedState.MainWindow.Fill_series()
        ' Pending messages are processed, then the thread waits two seconds after Fill_series
        ' before the series position is set.
        System.Windows.Forms.Application.DoEvents()
        Threading.Thread.Sleep(2000)
        SharedState.MainWindow.SecondaryCombo.SelectedIndex = Me.SeriesNameCombo.SelectedIndex

        ' Single quotes are doubled so a name containing an apostrophe stays inside the LIKE
        ' literal. The trailing % matches rows whose column starts with the text box content.
        Dim qry As String = "select * from tblPravachanData_Entry where fullpvNameGujratiDevnagari  like '" & seriesSearchName.Replace("'", "''") & "%'"

        SharedState.MainDb.queryString = qry

        ' TempTable is shared with three main-window combos, so it is emptied before being
        ' refilled instead of being replaced.
        SharedState.TempTable.Clear()
        SharedState.MainDb.getDataTable(SharedState.TempTable)

        SharedState.MainWindow.FilterComboBox.DataSource = SharedState.TempTable
        SharedState.MainWindow.TopicCombo.DataSource = SharedState.TempTable
        SharedState.MainWindow.LookupComboBox.DataSource = SharedState.TempTable


        SharedState.MainWindow._autoTimeEnabled = False
        SharedState.MainWindow._diffAudio = False

        SharedState.MainWindow.StartIt()
        ' This form closes only after StartIt returns.
        Me.Close()
    End Sub

    Private Sub dgList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PravachanGrid.CellContentClick

    End Sub

    Private Sub dgList_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub PLAYBUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLAYBUT.Click
        playPravachan()


    End Sub

    Private Sub cmbMP3Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mp3NameTextBox.TextChanged

    End Sub
End Class
End Namespace
