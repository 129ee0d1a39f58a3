Imports System.Reflection
Imports App

' Mp3Reader, SharedState and LegacyHelpers.AccessMDBUse on files made here.
Public Class AppTests
    ' An AccessMDBUse over a SQLite file; its own connection string is pooled, so it is set here.
    Friend Shared Function Database(file As String) As LegacyHelpers.AccessMDBUse
        Dim db As New LegacyHelpers.AccessMDBUse
        GetType(LegacyHelpers.AccessMDBUse).GetField("mConnString", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(db, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
        Return db
    End Function

    <Fact>
    Public Sub ParameterizedQueriesInTurnEachBindTheirOwnValue()
        Dim dir As String = UpperDir("PARAMS")
        Dim file As String = Path.Combine(dir, "T.MDB")
        Rows(file, "CREATE TABLE t (k INTEGER, v TEXT); INSERT INTO t VALUES (1, 'one'), (2, 'two')")
        Dim db = Database(file)
        Using dlg As New Dialogs(DialogResult.OK)
            For Each k In {1, 2}
                Dim dt As New DataTable
                db.queryString = "SELECT v FROM t WHERE k = ?"
                db.addParam("k", k)
                Assert.True(db.getDataTable(dt))
                Assert.Equal(If(k = 1, "one", "two"), dt.Rows(0)(0))
            Next
            Assert.Empty(dlg.Texts)
        End Using
        db.CloseDB()
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub TimeTextCountsMinutes()
        Assert.Equal("00:01:30", Mp3Reader.totime(90))
        Assert.Equal("01:01:01", Mp3Reader.totime(3661))
    End Sub

    ' A file without an MP3 header ends its read past the end, and so does the next read: the first
    ' left no file open to refuse it.
    <Fact>
    Public Sub HeaderReadLeavesNoFileOpen()
        Dim dir As String = UpperDir("HEADER")
        Dim bad As String = Path.Combine(dir, "BAD.MP3")
        File.WriteAllBytes(bad, {1, 2, 3, 4})
        Dim first = Record.Exception(Function() Mp3Reader.mp3_header(bad))
        Dim second = Record.Exception(Function() Mp3Reader.mp3_header(bad))
        Assert.IsType(Of EndOfStreamException)(first)
        Assert.IsType(Of EndOfStreamException)(second)
        Directory.Delete(dir, True)
    End Sub

    ' A page 120 pixels high striped black and white from top to bottom has no blank strip: the
    ' scan ends without trimming.
    <Fact>
    Public Sub CutLineScanEndsOnAShortPage()
        Dim viewer As New Atalasoft.Imaging.WinControls.WorkspaceViewer
        Using bmp As New Bitmap(200, 120), g As Graphics = Graphics.FromImage(bmp), ms As New MemoryStream
            g.Clear(Color.White)
            For x As Integer = 0 To 199 Step 2
                g.DrawLine(Pens.Black, x, 0, x, 119)
            Next
            bmp.Save(ms, Imaging.ImageFormat.Png)
            viewer.Image = Atalasoft.Imaging.AtalaImage.FromByteArray(ms.ToArray())
        End Using
        Assert.True(Threading.Tasks.Task.Run(Sub() SharedState.removeCutLineFromTop(viewer)).Wait(10000))
    End Sub
End Class
