' Walks every subfolder of the chosen path for database files matching the album extension and,
' after optional confirmation, changes each one. The Start button takes the hash path: it adds
' columns to the Temp table and fills SERIES_NO with an MD5 hex string of the matching Album1
' Verse_Number bytes. The EncryptAll button instead adds a NEW_COL column to the index and IMG1
' tables. Progress is appended to LogBox, and DoEvents keeps the form responsive during the loop.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Namespace PravachanPlayer
Public Class frmEncryptAll

    Private Sub frmEncryptAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The search starts at the application's own folder until the user edits the box.
        PathTextBox.Text = Application.StartupPath
    End Sub

    ''' <summary>
    ''' Adds NEW_COL through one helper, then gives a second helper an update statement that clears
    ''' the column. The message box appears on every call, so each file on the image path shows it
    ''' twice.
    ''' </summary>
    Private Sub alterImageMDB(ByVal mdbFullPath As String, ByVal tableName As String)

        Dim mdb As New ElvaroMDBUse(mdbFullPath, "YOUR_DB_USER", "YOUR_DB_PASSWORD")
        mdb.AlterTable1(tableName, "NEW_COL", "number")
        mdb.CloseDB()


        Dim mdbPath As New App.LegacyHelpers.AccessMDBUse
        mdbPath.mdbName = mdbFullPath

        mdbPath.updateTableRecords = "update " & tableName & " set NEW_COL = NULL"

        MsgBox("Task Completed", MsgBoxStyle.OkOnly)

    End Sub
    ''' <summary>
    ''' Two separate helpers keep the outer Temp query and the inner Album1 lookup from sharing
    ''' query state, while mdb does the column changes and updates.
    ''' </summary>
    Private Sub storeVerseHashes(ByVal mdbFullPath As String)

        Dim mdb As New ElvaroMDBUse(mdbFullPath, "YOUR_DB_USER", "YOUR_DB_PASSWORD")
        mdb.AlterTable1("Temp", "SERIES_NO", "number")
        mdb.AlterTable1("Temp", "ALBUM_VERSE_NO", "number")

        Dim mdbPath1 As New App.LegacyHelpers.AccessMDBUse
        mdbPath1.mdbName = mdbFullPath
        Dim mdbPath2 As New App.LegacyHelpers.AccessMDBUse
        mdbPath2.mdbName = mdbFullPath
        Dim dt As New DataTable
        ' val() sorts BAHI_NO numerically, so "10" comes after "9" rather than after "1".
        mdbPath1.queryString = "select SERIES_NO , BAHI_NO from TEMP order by val(BAHI_NO)"
        mdbPath1.getDataTable(dt)
        ' When Temp has no rows, the connection is closed before the early exit.
        If dt.Rows.Count = 0 Then mdb.CloseDB() : Exit Sub
        Dim dt2 As New DataTable
        For i = 0 To dt.Rows.Count - 1
            mdbPath2.queryString = "select Verse_Number from Album1 where BAHI_NO = " & dt.Rows(i).Item("BAHI_NO").ToString
            mdbPath2.getDataTable(dt2)
            LogBox.AppendText("SELECTING ")
            Application.DoEvents()
            ' Only the first Album1 row for that BAHI_NO is hashed, and its Verse_Number must hold
            ' a byte array.
            Dim md5Hash As String = GetHash(CType(dt2.Rows(0).Item("Verse_Number"), Byte()))
            Dim q1 As String = "UPDATE  Temp SET SERIES_NO = '" & md5Hash & "'   where BAHI_NO = " & dt.Rows(i).Item("BAHI_NO").ToString()
            mdb.del_Update_TableRecords(q1, True)
        Next
        mdb.CloseDB()
    End Sub


    Private Sub searchFolder1AndEncrypt(ByVal checkImage As Boolean)

        Dim MyDir As New DirectoryInfo(PathTextBox.Text)
        Dim FilesFound() As FileInfo
        Dim albumMDBConfirm As Boolean = False

        ' A Yes here skips the per-file question below, so every matching file is processed.
        Dim q As Boolean = MsgBox("DO YOU WANT TO ENCRYPT ONLY ALBUM MDB ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        If q = True Then
            albumMDBConfirm = True
        End If

        FilesFound = MyDir.GetFiles("*" & App.FileExtensions.ALBUM_MDB1, SearchOption.AllDirectories)
        Dim fullName1 As String
        For i = 0 To FilesFound.Length - 1

            fullName1 = FilesFound(i).FullName.ToUpper
            ' Files whose upper-cased path has the extension text right after a backslash are
            ' skipped, for example a file named only by the extension.
            If fullName1.Contains("\" & App.FileExtensions.ALBUM_MDB1) = True Then Continue For

            If albumMDBConfirm = False Then
                Dim p As Boolean = MsgBox("DO YOU WANT TO ENCRYPT MDB " & fullName1, MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                If p = False Then Continue For
            End If


            LogBox.AppendText(vbLf & "MDB FULLNAME   " & fullName1)
            Application.DoEvents()
            ' A failure on one file is shown in a message box, and the loop then moves on to the
            ' next file.
            Try

                LogBox.AppendText("ALTERING MDB  ")
                Application.DoEvents()

                If checkImage = True Then

                    alterImageMDB(fullName1, "index")
                    alterImageMDB(fullName1, "IMG1")

                Else
                    storeVerseHashes(fullName1)
                End If


                LogBox.AppendText("ALTERED MDB  ")
                Application.DoEvents()

                LogBox.AppendText(vbLf & "  ######################################  " & vbLf)
                Application.DoEvents()
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
            End Try
        Next
        MsgBox("Task Completed", MsgBoxStyle.OkOnly)
    End Sub
    ''' <summary>
    ''' MD5 yields 16 bytes, and "X2" writes each one as two upper-case hex digits, giving 32
    ''' characters; for example, byte 10 becomes "0A".
    ''' </summary>
    Public Shared Function GetHash(ByVal theInput As Byte()) As String
        Using hasher As MD5 = MD5.Create()    ' create hash object

            ' Get hash
            Dim dbytes As Byte() =
                 hasher.ComputeHash(theInput)

            ' sb to create string from bytes
            Dim sBuilder As New StringBuilder()

            ' convert byte data to hex string
            Dim n As Integer
            For n = 0 To dbytes.Length - 1
                sBuilder.Append(dbytes(n).ToString("X2"))
            Next n

            Return sBuilder.ToString()
        End Using
    End Function
    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        ' False selects the hash path, not the column-adding path.
        searchFolder1AndEncrypt(False)
    End Sub



    Private Sub EncryptAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptAllButton.Click
        searchFolder1AndEncrypt(True)
    End Sub
End Class
End Namespace
