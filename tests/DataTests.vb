''' <summary>
''' Tests ElvaroMDBUse, modInsertMp3.MyCompact and htnLoader against files in a folder that belongs
''' to one test instance. Each test builds its database with Rows and makes its calls inside a
''' Dialogs scope, which answers any message box with the given result and records its text. It then
''' checks the outcome by reading rows back through Rows, which returns each row as its columns
''' joined by colons. xUnit creates a new instance for each test, so each test gets a fresh folder,
''' and Dispose deletes it.
''' </summary>
Public Class DataTests
    Implements IDisposable
    ''' <summary>
    ''' A new folder for each test instance; Dispose deletes it.
    ''' </summary>
    Private ReadOnly dir As String = UpperDir("DATATESTS")

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    Private Function Book() As String
        Dim db As String = Path.Combine(dir, "BOOK.MDB")
        ' Gives three rows: IDs 1 to 3 with names a, b and c.
        Rows(db, "CREATE TABLE Book (ID INTEGER PRIMARY KEY, Name TEXT); INSERT INTO Book VALUES (1, 'a'), (2, 'b'), (3, 'c')")
        Return db
    End Function

    <Fact>
    Public Sub ElvaroMDBUse_ReadsUpdatesAddsAColumnAndListsTables()
        Dim db As String = Book()
        Using dlg As New Dialogs(DialogResult.No)
            Dim mdb As New PravachanPlayer.ElvaroMDBUse(db)
            mdb.queryString = "SELECT * FROM Book ORDER BY ID"
            ' Passing True fills mdb.dt, which the following lines edit in place.
            Assert.True(mdb.getDataTable(True))
            Assert.Equal({"a", "b", "c"}, mdb.dt.Rows.Cast(Of DataRow)().Select(Function(r) r("Name").ToString()))
            mdb.dt.Rows(1)("Name") = "B2"
            Assert.True(mdb.updateTable())
            ' The column is added a second time under a different case. The No answer means a
            ' prompt would go unanswered, and the empty Texts check at the end requires that no
            ' message appears.
            mdb.AlterTable1("Book", "Pages", "int")
            mdb.AlterTable1("Book", "PAGES", "int")
            ' Table lookup ignores case, and a column name does not count as a table.
            Assert.True(mdb.checkIfAccessTableExists("BOOK"))
            Assert.False(mdb.checkIfAccessTableExists("Pages"))
            mdb.CloseDB()
            Assert.Empty(dlg.Texts)
        End Using
        ' Only row 2 changed, and the new Pages column reads as empty for every row.
        Assert.Equal({"1:a:", "2:B2:", "3:c:"}, Rows(db, "SELECT ID, Name, Pages FROM Book ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub ElvaroMDBUse_EachUpdateSendsItsRowsOnce()
        Dim db As String = Book()
        Using dlg As New Dialogs(DialogResult.No)
            Dim mdb As New PravachanPlayer.ElvaroMDBUse(db)
            mdb.queryString = "SELECT * FROM Book ORDER BY ID"
            mdb.getDataTable(True)
            ' With nothing changed, the update still reports success.
            Assert.True(mdb.updateAddedData())
            mdb.dt.Rows(0)("Name") = "a2"
            mdb.dt.Rows.Add(4, "d")
            ' Row 1 becomes a2 and row 4 is added. Here the addition is saved, the next call saves
            ' a2, and after that a3 replaces it, so row 1 ends as a3 and row 4 appears only once.
            Assert.True(mdb.updateAddedData())
            Assert.True(mdb.updateTableOnlyModified(False))
            mdb.dt.Rows(0)("Name") = "a3"
            Assert.True(mdb.updateTableOnlyModified(False))
            ' A direct delete leaves the adapter's own delete for the rows removed from the table.
            mdb.del_Update_TableRecords("DELETE FROM Book WHERE ID = 3")
            ' The reload after the direct delete holds IDs 1, 2 and 4, so index 1 is ID 2.
            ' Deleting it leaves 1:a3 and 4:d.
            mdb.getDataTable(True)
            mdb.dt.Rows(1).Delete()
            Assert.True(mdb.updateTable())
            mdb.CloseDB()
            Assert.Empty(dlg.Texts)
        End Using
        Assert.Equal({"1:a3", "4:d"}, Rows(db, "SELECT ID, Name FROM Book ORDER BY ID"))
    End Sub

    <Fact>
    Public Sub ElvaroMDBUse_FailedLoadOrSaveIsReported()
        Dim db As String = Path.Combine(dir, "STRICT.MDB")
        Rows(db, "CREATE TABLE Book (ID INTEGER PRIMARY KEY, Name TEXT NOT NULL); INSERT INTO Book VALUES (1, 'a')")
        Using dlg As New Dialogs(DialogResult.OK)
            Dim mdb As New PravachanPlayer.ElvaroMDBUse(db)
            mdb.AlterTable1("NoBook", "Pages", "int")
            mdb.queryString = "SELECT * FROM NoBook"
            ' A missing table makes this overload return False.
            Assert.False(mdb.getDataTable("Books"))
            mdb.queryString = "SELECT * FROM Book"
            mdb.getDataTable(True)
            mdb.dt.Rows(0)("Name") = DBNull.Value
            ' Writing a null into the NOT NULL column fails, so the call returns False and the
            ' stored row stays 1:a.
            Assert.False(mdb.updateTableOverwriteChanges())
            mdb.CloseDB()
        End Using
        Assert.Equal({"1:a"}, Rows(db, "SELECT ID, Name FROM Book"))
    End Sub

    <Fact>
    Public Sub ElvaroMDBUse_OtherProviderOrMalformedStringFailsAsOleDb()
        Dim mdb As New PravachanPlayer.ElvaroMDBUse(Book())
        mdb.queryString = "SELECT * FROM Book"
        ' A provider other than Jet fails, and the message shown starts with the
        ' InvalidOperationException text.
        mdb.strThisConnectionString = "Provider=SQLOLEDB;Data Source=" & Path.Combine(dir, "BOOK.MDB")
        Using dlg As New Dialogs(DialogResult.Cancel)
            Assert.False(mdb.getDataTable(True))
            Assert.Contains(dlg.Texts, Function(t) t.StartsWith("System.InvalidOperationException: The 'SQLOLEDB' provider is not registered on the local machine."))
        End Using
        mdb = New PravachanPlayer.ElvaroMDBUse(Path.Combine(dir, "BOOK.MDB"))
        mdb.strThisConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source"
        ' A Data Source key with no value throws ArgumentException out of getDataTable rather than
        ' being reported in a message.
        Assert.Throws(Of ArgumentException)(Function() mdb.getDataTable(True))
    End Sub

    <Fact>
    Public Sub MyCompact_LeavesAFileWithDeletedRowsSmallerAndReadable()
        Dim db As String = Path.Combine(dir, "TALK" & App.FileExtensions.Double_Ext)
        ' Writes 200 rows of about 1000 characters each, then deletes all but the first, so the
        ' file keeps its freed pages until it is compacted.
        Rows(db, "CREATE TABLE T (x TEXT); WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 200) INSERT INTO T SELECT printf('%.1000c', 'x') || i FROM n; DELETE FROM T WHERE rowid > 1")
        Dim before As Long = New FileInfo(db).Length
        Using dlg As New Dialogs(DialogResult.OK)
            Call New PravachanPlayer.modInsertMp3().MyCompact(db)
            Assert.Empty(dlg.Texts)
        End Using
        ' Compaction must shrink the file below a tenth of its size before.
        Assert.True(New FileInfo(db).Length < before / 10)
        Assert.Equal({New String("x"c, 1000) & "1"}, Rows(db, "SELECT x FROM T"))
    End Sub

    <Fact>
    Public Sub Shortcut_WrittenOnceToTheDesktop_AndMissingAssemblyFailsAsUsual()
        Dim keep As String = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
        ' Points the desktop folder at the test folder so the shortcut is created here. The old
        ' value is restored in Finally.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", dir)
        Try
            Dim link As String = Path.Combine(dir, Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".lnk")
            Dim loader As New PravachanPlayer.htnLoader
            loader.CreateShortcutsOnDesktop2020()
            Dim bytes As Byte() = File.ReadAllBytes(link)
            Assert.Equal(&H4C, bytes(0))
            ' The first byte of the header is 0x4C. The target path is stored with its null
            ' terminator in the default ANSI encoding.
            Assert.Contains(Application.ExecutablePath & vbNullChar, Text.Encoding.Default.GetString(bytes), StringComparison.Ordinal)
            File.WriteAllText(link, "kept")
            loader.CreateShortcutsOnDesktop2020()
            ' A second call must leave an existing link untouched.
            Assert.Equal("kept", File.ReadAllText(link))

            loader.LoadAssem()
            ' After LoadAssem, loading either name still throws FileNotFoundException.
            Assert.Throws(Of FileNotFoundException)(Function() Reflection.Assembly.Load("NotEmbedded"))
            Assert.Throws(Of FileNotFoundException)(Function() Reflection.Assembly.Load("DiscUtils"))
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", keep)
        End Try
    End Sub
End Class
