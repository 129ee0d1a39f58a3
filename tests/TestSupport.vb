Imports Mono.Data.Sqlite
Imports System.Reflection

' Forms and message boxes on two threads at once crash Mono's Windows Forms: tests run one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Answers, as a user would, the message boxes and modal dialogs that a screen shows while a test
' runs its job, and keeps their texts (Mono's message box holds its text in msgbox_text).
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answer As DialogResult
    Private WithEvents ticker As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.Yes)
        Me.answer = answer
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms
            If f.Modal Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Texts.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                f.DialogResult = answer
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class

' Files the tests make: folders, SQLite databases and silent MP3 files.
Public Module TestFiles
    ' Screens upper-case the paths they find, so each test's files lie under an upper-case folder.
    Public Function UpperDir(name As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath().ToUpper(), name & Guid.NewGuid().ToString("N").ToUpper())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' Runs SQL on a SQLite file (made if missing), with @p0, @p1... for the values given; each row
    ' comes back as its values joined by ":".
    Public Function Rows(db As String, sql As String, ParamArray values() As Object) As List(Of String)
        Dim found As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & db), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using r = cmd.ExecuteReader()
                While r.Read()
                    found.Add(String.Join(":", Enumerable.Range(0, r.FieldCount).Select(Function(i) r(i).ToString())))
                End While
            End Using
        End Using
        Return found
    End Function

    ' A silent MPEG-1 Layer III file: frames of 417 bytes at 128 kbit/s and 44.1 kHz, 1152 samples
    ' each, so 192 frames play for 192 * 1152 / 44100 s = 5015 ms.
    Public Function SilentMp3(file As String, frames As Integer) As String
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &H64
        Using f = IO.File.Create(file)
            For i = 1 To frames
                f.Write(frame, 0, frame.Length)
            Next
        End Using
        Return file
    End Function
End Module
