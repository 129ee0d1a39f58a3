' Stand-in for the Windows Script Host shell object (COM ProgId "WScript.Shell"), which the program
' reaches with CreateObject: CreateShortcut gives a shortcut whose Save writes a Windows shell link
' (.lnk) file, and ExpandEnvironmentStrings expands %NAME% variables.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace IWshRuntimeLibrary
    <ProgId("WScript.Shell")>
    Public Class WshShell
        Public Function CreateShortcut(PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function

        Public Function ExpandEnvironmentStrings(Src As String) As String
            Return Environment.ExpandEnvironmentVariables(Src)
        End Function
    End Class

    Public Class WshShortcut
        Private ReadOnly linkPath As String
        Public Property TargetPath As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property WindowStyle As Integer = 1

        Friend Sub New(path As String)
            linkPath = path
        End Sub

        ' The Shell Link binary format: the header, a LinkInfo that holds the target's local path,
        ' the working directory as Unicode string data, and the terminal block.
        Public Sub Save()
            Dim target As Byte() = Encoding.Default.GetBytes(TargetPath & vbNullChar)
            ' VolumeID: its size, a fixed drive, serial 0, the label's offset, an empty label.
            Dim volume As Byte() = {&H11, 0, 0, 0, 3, 0, 0, 0, 0, 0, 0, 0, &H10, 0, 0, 0, 0}
            Using w As New BinaryWriter(File.Create(linkPath))
                w.Write(&H4C)
                w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
                ' HasLinkInfo, IsUnicode and, when there is one, HasWorkingDir.
                w.Write(&H82 Or If(WorkingDirectory <> "", &H10, 0))
                w.Write(If(Directory.Exists(TargetPath), &H10, &H80))
                w.Write(New Byte(23) {}) ' creation, access and write times
                w.Write(0) ' file size
                w.Write(0) ' icon index
                w.Write(WindowStyle)
                w.Write(New Byte(11) {}) ' hot key and reserved
                w.Write(&H1C + volume.Length + target.Length + 1)
                w.Write(&H1C) ' LinkInfo header size
                w.Write(1) ' VolumeIDAndLocalBasePath
                w.Write(&H1C) ' VolumeID offset
                w.Write(&H1C + volume.Length) ' LocalBasePath offset
                w.Write(0) ' no network link
                w.Write(&H1C + volume.Length + target.Length) ' CommonPathSuffix offset (empty)
                w.Write(volume)
                w.Write(target)
                w.Write(CByte(0))
                If WorkingDirectory <> "" Then
                    w.Write(CShort(WorkingDirectory.Length))
                    w.Write(Encoding.Unicode.GetBytes(WorkingDirectory))
                End If
                w.Write(0)
            End Using
        End Sub
    End Class
End Namespace
