Imports Ionic.Zip

Public Class CoreTests
    <Fact>
    Public Sub AutoEnhance_UpdatesEachFileForStartupAndSavesLinePositions()
        Dim dir As String = UpperDir("AUTOENHANCE")
        ' The database carries the Mp3 extension, and its table name comes from the configuration.
        Dim db As String = Path.Combine(dir, "TALK" & App.FileExtensions.Mp3)
        Dim t As String = App.ConfigValues.Access_CurrSessionRecordsLoc
        ' Columns: ID, c_Page, currentMDBUsing, TOP, BOT, TIME, TopTime, TimeOffset, AudioFilePath.
        Rows(db, "CREATE TABLE " & t & " (ID INTEGER PRIMARY KEY, c_Page INTEGER, currentMDBUsing TEXT, TOP INTEGER, BOT INTEGER, TIME INTEGER, TopTime INTEGER, TimeOffset INTEGER, AudioFilePath INTEGER);" &
             "INSERT INTO " & t & " VALUES (1, 1, '', 0, 1, 100, 50, 0, 10), (2, 1, '', 0, 1, 200, 60, 0, 30), (3, 2, '', 0, 1, 300, 70, 0, 20)")

        ' Every question is answered Yes, and the texts are kept so the final message can be
        ' checked.
        Using dlg As New Dialogs(DialogResult.Yes), f As New PravachanPlayer.frmAutoEnhance
            f.Show()
            f.TXTPATH.Text = dir
            ' A top margin of 5 and a maximum of 1000 are the inputs the expected TOP and offset
            ' values below are worked from.
            f._txtTop.Text = "5"
            f._txtMax.Text = "1000"
            ' A second click on Start while the run pumps messages starts no second run.
            Dim clicked As Boolean = False
            ' The first text change in Rt1 happens while the run is in progress, so this click
            ' arrives during the run. The flag limits it to a single extra click.
            AddHandler f.Rt1.TextChanged, Sub() If Not clicked Then clicked = True : f._btnStart.PerformClick()
            f._btnStart.PerformClick()
            Assert.Equal("PROCESS COMPLETE", dlg.Texts.Last())
            ' A second run would show a second completion message.
            Assert.Single(dlg.Texts, "PROCESS COMPLETE")
            Assert.DoesNotContain(dlg.Texts, Function(x) x.Contains("Exception"))
        End Using

        ' Row 2 starts a group (TOP = TIME - 5, offset 5); row 3 has the same BOT and keeps row 2's
        ' TOP, its offset TIME - TOP. TimeDiff is the larger TIME of the row and the next.
        Assert.Equal({"1:0:0::Access_MainMdf", "2:195:5:300:Access_MainMdf", "3:195:105:300:Access_MainMdf"},
                     Rows(db, "SELECT ID, TOP, TimeOffset, TimeDiff, currentMDBUsing FROM " & t & " ORDER BY ID"))
        ' Removes the database folder once the rows have been checked.
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub GridSetting_SavedLayoutComesBack()
        ' Both grids come from the same factory, so the columns match by name when the layout is
        ' loaded back.
        Dim makeGrid = Function()
                           Dim g As New DataGridView
                           For Each c As String In {"a", "b", "c"}
                               g.Columns.Add(c, c)
                           Next
                           Return g
                       End Function
        Dim saved As DataGridView = makeGrid()
        saved.Columns("a").Width = 123
        saved.Columns("b").Visible = False
        ' The layout is written to CoreTestsGrid.grid under CommonAppDataPath, which is the file
        ' removed at the end.
        App.Logger.saveGridSetting(saved, "CoreTestsGrid")

        Dim loaded As DataGridView = makeGrid()
        App.Logger.loadGridSetting(loaded, "CoreTestsGrid")
        Assert.Equal(123, loaded.Columns("a").Width)
        Assert.Equal({True, False, True}, {loaded.Columns("a").Visible, loaded.Columns("b").Visible, loaded.Columns("c").Visible})
        File.Delete(Application.CommonAppDataPath & "\CoreTestsGrid.grid")
    End Sub

    <Fact>
    Public Sub UnZipMDBPP_UnpacksTheMainDatabaseFromItsZip()
        Dim dir As String = UpperDir("MAINDB")
        ' MainDbPath is shared static state. It is saved here and restored in Finally so other
        ' tests see the original path even if an assertion fails.
        Dim keep As String = App.SharedState.MainDbPath
        App.SharedState.MainDbPath = Path.Combine(dir, "MAIN.MDB")
        Using zip As New ZipFile
            ' The zip holds MAIN.MDB with three bytes, and unpacking must put exactly those bytes
            ' at MainDbPath.
            zip.AddEntry("MAIN.MDB", New Byte() {1, 2, 3})
            zip.Save(Path.Combine(dir, "MAIN.zip"))
        End Using
        Try
            App.FileExtensions.UnZipMDBPP()
            Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(App.SharedState.MainDbPath))
        Finally
            App.SharedState.MainDbPath = keep
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Minutes60Corr_AddsTheCopyColumnToTheMainDatabasesBelowThePath()
        Dim dir As String = UpperDir("CORR60")
        ' The database sits one level down in SUB, so the search must go below the given path. The
        ' file name ends in TIRTHMAIN.MDB.
        Dim db As String = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, "SUB")).FullName, "A.TIRTHMAIN.MDB")
        Rows(db, "CREATE TABLE ALLDBS (SNO TEXT); CREATE TABLE Relative_Info (SNO TEXT)")
        Using dlg As New Dialogs(DialogResult.Yes), f As New PravachanPlayer.frm60MinutesCorr
            f.Show()
            f.PathTextBox.Text = dir
            f.StartButton.PerformClick()
        End Using
        ' The copy of SNO that follows goes through LegacyHelpers.AccessMDBUse and stops there.
        Assert.Equal({"SNO", "SNOTEMPCORR"}, Rows(db, "SELECT name FROM pragma_table_info('ALLDBS')"))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub EncryptAll_AddsTheHashColumnsToEachAlbumDatabase()
        Dim dir As String = UpperDir("ENCRYPT")
        ' The name uses the ALBUM_MDB1 extension that the form looks for.
        Dim db As String = Path.Combine(dir, "BOOK" & App.FileExtensions.ALBUM_MDB1)
        Rows(db, "CREATE TABLE Temp (BAHI_NO TEXT)")
        Using dlg As New Dialogs(DialogResult.Yes), f As New PravachanPlayer.frmEncryptAll
            f.Show()
            f.PathTextBox.Text = dir
            f.StartButton.PerformClick()
            Assert.Equal("Task Completed", dlg.Texts.Last())
        End Using
        ' The two new columns must follow the existing BAHI_NO, in this order.
        Assert.Equal({"BAHI_NO", "SERIES_NO", "ALBUM_VERSE_NO"}, Rows(db, "SELECT name FROM pragma_table_info('Temp')"))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub TestDisplaySettingsAndProcessMdfScreens_Open()
        ' Each form must show and become visible without error, then it is closed.
        For Each f As Form In {New PravachanPlayer.frmTest, New PravachanPlayer.frmDisplaySettings, New PravachanPlayer.frmProcessMDF}
            f.Show()
            Assert.True(f.Visible)
            f.Close()
        Next
    End Sub
End Class
