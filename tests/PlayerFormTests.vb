Imports System.Reflection
Imports App

' The main window's entry combos and shortcut keys, with its entries in a table made here (no
' database).
Public Class PlayerFormTests

    ' The main window with its three entry combos bound to three entries, on the first.
    Private Shared Function WindowWithEntries() As PlayerForm
        Dim f As New PlayerForm()
        SharedState.MainWindow = f
        Dim t As New DataTable()
        For Each c In {"gathano", "Gathatitle", "vyaktikatno", "vyaktikatitle", "GathaKatSorting", "series", "brif", "onomatopoeia"}
            t.Columns.Add(c)
        Next
        t.Rows.Add("1", "first", "1", "0", "150", "5", "-", "x")
        t.Rows.Add("2", "second", "1", "0", "100", "5", "-", "x")
        t.Rows.Add("3", "third", "1", "0", "100", "5", "-", "x")
        SharedState.TempTable = t
        f.FilterComboBox.DataSource = t
        f.TopicCombo.DataSource = t
        f.LookupComboBox.DataSource = t
        f.LookupComboBox.DisplayMember = "gathano"
        f.LookupComboBox.SelectedIndex = 0
        Return f
    End Function

    Private Shared Function Press(f As PlayerForm, key As Char) As KeyPressEventArgs
        Dim e As New KeyPressEventArgs(key)
        f.MainForm_KeyPress(f, e)
        Return e
    End Function

    <Fact>
    Public Sub NextEntryKeyAndPreviousButtonMoveTheEntryCombos()
        Dim f As PlayerForm = WindowWithEntries()

        ' U is the next-entry key; all three combos follow the entry.
        Assert.True(Press(f, "u"c).Handled)
        Assert.Equal(1, f.LookupComboBox.SelectedIndex)
        Assert.Equal(1, f.TopicCombo.SelectedIndex)
        Assert.Equal(1, f.FilterComboBox.SelectedIndex)
        Assert.Equal("LiveMode", f.InfoLabel3.Text)

        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.PreviousButton, {EventArgs.Empty})
        Assert.Equal(0, f.LookupComboBox.SelectedIndex)
        Assert.Equal(0, f.FilterComboBox.SelectedIndex)
        Assert.Equal("historyMode", f.InfoLabel3.Text)
        Assert.False(f.SaveButton.Enabled)
    End Sub

    <Fact>
    Public Sub KeysWithoutAJobPassThrough()
        Dim f As PlayerForm = WindowWithEntries()
        Dim e As KeyPressEventArgs = Press(f, "7"c)
        Assert.False(e.Handled)
        Assert.Equal("7"c, e.KeyChar)
        Assert.Equal(0, f.LookupComboBox.SelectedIndex)
    End Sub
End Class
