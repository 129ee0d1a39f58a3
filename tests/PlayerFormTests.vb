Imports System.Reflection
Imports App

' The main window's entry combos and shortcut keys, with its entries in a table made here (no
' database).
Public Class PlayerFormTests

    ' The main window with its three entry combos bound to three entries, on the first.
    Private Shared Function WindowWithEntries() As PlayerForm
        ' Each test installs its own window as SharedState.MainWindow, so the window left by an
        ' earlier test is not the one in use.
        Dim f As New PlayerForm()
        SharedState.MainWindow = f
        Dim t As New DataTable()
        ' Every column is text, and the values in each Rows.Add below must follow this column
        ' order.
        For Each c In {"gathano", "Gathatitle", "vyaktikatno", "vyaktikatitle", "GathaKatSorting", "series", "brif", "onomatopoeia"}
            t.Columns.Add(c)
        Next
        ' All three entries are in series 5; only the first differs in GathaKatSorting (150
        ' against 100).
        t.Rows.Add("1", "first", "1", "0", "150", "5", "-", "x")
        t.Rows.Add("2", "second", "1", "0", "100", "5", "-", "x")
        t.Rows.Add("3", "third", "1", "0", "100", "5", "-", "x")
        ' TempTable and all three combos share this one DataTable instance.
        SharedState.TempTable = t
        f.FilterComboBox.DataSource = t
        f.TopicCombo.DataSource = t
        f.LookupComboBox.DataSource = t
        f.LookupComboBox.DisplayMember = "gathano"
        ' Starting on index 0 means a Previous click has no earlier entry to go to.
        f.LookupComboBox.SelectedIndex = 0
        Return f
    End Function

    ''' <summary>
    ''' Calls the window's KeyPress handler directly and returns the arguments, so the caller can
    ''' check Handled and any change to KeyChar.
    ''' </summary>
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
        ' One U press moves every combo from index 0 to index 1, and InfoLabel3 reads LiveMode.
        Assert.Equal(1, f.LookupComboBox.SelectedIndex)
        Assert.Equal(1, f.TopicCombo.SelectedIndex)
        Assert.Equal(1, f.FilterComboBox.SelectedIndex)
        Assert.Equal("LiveMode", f.InfoLabel3.Text)

        ' Control.OnClick is protected, so reflection raises Click on PreviousButton whatever its
        ' control type is.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.PreviousButton, {EventArgs.Empty})
        Assert.Equal(0, f.LookupComboBox.SelectedIndex)
        Assert.Equal(0, f.FilterComboBox.SelectedIndex)
        ' Going back to the first entry shows historyMode and disables PreviousItemButton.
        Assert.Equal("historyMode", f.InfoLabel3.Text)
        Assert.False(f.PreviousItemButton.Enabled)
    End Sub

    <Fact>
    Public Sub KeysWithoutAJobPassThrough()
        Dim f As PlayerForm = WindowWithEntries()
        ' A key the handler does not act on comes back with Handled false, KeyChar unchanged and
        ' the selection still on 0.
        Dim e As KeyPressEventArgs = Press(f, "7"c)
        Assert.False(e.Handled)
        Assert.Equal("7"c, e.KeyChar)
        Assert.Equal(0, f.LookupComboBox.SelectedIndex)
    End Sub

    <Fact>
    Public Sub PreviousAtTheFirstEntryStaysThere()
        Dim f As PlayerForm = WindowWithEntries()
        Dim click = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The second click at index 0 checks that Previous neither wraps to the last entry nor
        ' fails.
        click.Invoke(f.PreviousButton, {EventArgs.Empty})
        click.Invoke(f.PreviousButton, {EventArgs.Empty})
        Assert.Equal(0, f.LookupComboBox.SelectedIndex)
        Assert.False(f.PreviousItemButton.Enabled)
    End Sub

    ' Series 5 and 6 each hold one entry, series 7 none; the entries load through the main database.
    <Fact>
    Public Sub EachSeriesShowsItsOwnFirstEntryAndAnEmptySeriesLoads()
        Dim dir As String = UpperDir("SERIES")
        Dim db As String = Path.Combine(dir, "MAIN.MDB")
        ' Series 5 and 6 each get one enabled row (disabled = 0), and series 7 gets no rows.
        Rows(db, "CREATE TABLE series (disabled INTEGER, series INTEGER, sort INTEGER, gathano TEXT, Gathatitle TEXT, vyaktikatno TEXT, vyaktikatitle TEXT, GathaKatSorting TEXT, brif TEXT, onomatopoeia TEXT);" &
             "INSERT INTO series VALUES (0, 5, 1, '1', 'first', '1', '0', '150', '-', 'x'), (0, 6, 1, '2', 'second', '1', '0', '100', '-', 'x')")
        ' MainDb is shared state, so the Finally block restores it even when an assertion fails.
        Dim saved = SharedState.MainDb
        SharedState.MainDb = AppTests.Database(db)
        Try
            Dim f As New PlayerForm()
            SharedState.MainWindow = f
            Dim list As New DataTable()
            list.Columns.Add("series")
            For Each n In {"5", "6", "7"}
                list.Rows.Add(n)
            Next
            f.SecondaryCombo.ValueMember = "series"
            ' ValueMember is set before DataSource, so each selection change below carries a
            ' series number that picks that series' entries.
            f.SecondaryCombo.DataSource = list
            f.SecondaryCombo.SelectedIndex = 0
            Assert.Equal("historyMode", f.InfoLabel3.Text)
            f.SecondaryCombo.SelectedIndex = 1
            Assert.Equal("LiveMode", f.InfoLabel3.Text)
            f.SecondaryCombo.SelectedIndex = 2
            ' With no rows for series 7, the lookup combo ends up empty instead of failing.
            Assert.Equal(0, f.LookupComboBox.Items.Count)
        Finally
            SharedState.MainDb = saved
        End Try
        Directory.Delete(dir, True)
    End Sub

    ' An empty interval box falls back to 12 seconds, and the next start reads the same 12.
    <Fact>
    Public Sub EmptyIntervalFallsBackToTwelveOnEveryStart()
        Dim f As PlayerForm = WindowWithEntries()
        f.EnabledCheck.Checked = True
        f.IntTextBox.Text = ""
        f._playbackPosition = 40000
        ' StartPlayback is non-public. Calling it twice checks that the second start, reading the
        ' box after the first, still lands on 12.
        Dim start = GetType(PlayerForm).GetMethod("StartPlayback", BindingFlags.NonPublic Or BindingFlags.Instance)
        start.Invoke(f, Nothing)
        start.Invoke(f, Nothing)
        Assert.Equal(12, f._intervalSeconds)
    End Sub

    ' The rebuild moves the first 30000 bytes of xx.txt behind the rest; nothing is lost.
    <Fact>
    Public Sub RebuildKeepsEveryByteOfTheDataFile()
        Dim file As String = Path.Combine(Path.GetDirectoryName(GetType(PlayerForm).Assembly.Location), "xx.txt")
        Dim data(49999) As Byte
        For i As Integer = 0 To data.Length - 1
            ' Since 30000 mod 251 = 131, the rotated file differs from the original, so a rebuild
            ' that left the file untouched would fail.
            data(i) = CByte(i Mod 251)
        Next
        IO.File.WriteAllBytes(file, data)
        GetType(PlayerForm).GetMethod("RebuildDataFiles", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New PlayerForm(), Nothing)
        ' The expected file is bytes 30000..49999 followed by 0..29999: the same 50000 bytes in a
        ' new order.
        Assert.Equal(data.Skip(30000).Concat(data.Take(30000)).ToArray(), IO.File.ReadAllBytes(file))
        IO.File.Delete(file)
    End Sub
End Class
