' Resolves referenced assemblies from DLLs embedded as resources in the running assembly, and
' creates a desktop shortcut to the executable. LoadAssem must run before any failed assembly
' lookup so that the resolve handler is in place. The handler builds a resource name from the
' requested assembly and loads it either through a temp file or from memory.
Namespace PravachanPlayer
Public Class htnLoader
    Public Sub LoadAssem()
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf LoadDLLFromStream
    End Sub
    Public Function LoadDLLFromStream(ByVal sender As Object, ByVal args As ResolveEventArgs) As Reflection.Assembly
        Dim assemblyName = New Reflection.AssemblyName(args.Name).Name + ".dll"
        Dim resourceName = "PravachanPlayer.resources.dll.zip." & assemblyName
        Dim names = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames

        ' Any name containing DISCUTILS, in any case, is written to DiscUtils.dll in the temp
        ' folder, replacing an earlier copy, and is loaded from that path.
        Dim isDiscUtils As Boolean = assemblyName.ToUpper.Contains("DISCUTILS")
        If isDiscUtils Then
            Dim tempFilename As String = System.IO.Path.GetTempPath()
            tempFilename &= "DiscUtils.dll"

            Using dllStream As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
                If dllStream Is Nothing Then Return Nothing
                Dim buffer(dllStream.Length - 1) As Byte
                dllStream.Read(buffer, 0, buffer.Length)
                System.IO.File.WriteAllBytes(tempFilename, buffer)
                Return System.Reflection.Assembly.LoadFile(tempFilename)
            End Using
        ElseIf resourceName.Contains("GlassButton") Or resourceName.Contains("AdvancedDataGridView") Then
            ' Returning Nothing tells the runtime that this handler did not resolve the name.
            Return Nothing
        Else
            Using dllStream As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
                ' A missing resource also yields Nothing, so names with no embedded DLL stay
                ' unresolved.
                If dllStream Is Nothing Then Return Nothing
                Dim buffer(dllStream.Length - 1) As Byte
                dllStream.Read(buffer, 0, buffer.Length)
                Return System.Reflection.Assembly.Load(buffer)
            End Using
        End If
    End Function
    Public Sub CreateShortcutsOnDesktop2020()
        Dim appPath As String = Application.StartupPath
        Dim shell As Object = CreateObject("WScript.Shell")
        shell = CreateObject("WScript.Shell")

        Dim placeToSaveThe_lnk_file As Object = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim shortcut As Object, shortcutPath As String = placeToSaveThe_lnk_file & "\" & System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & ".lnk"
        ' An existing shortcut with the same name is left as it is.
        If System.IO.File.Exists(shortcutPath) Then Exit Sub
        shortcut = shell.CreateShortcut(shortcutPath)
        shortcut.TargetPath = Application.ExecutablePath
        shortcut.WorkingDirectory = shell.ExpandEnvironmentStrings(appPath)
        ' 1 selects the normal window state.
        shortcut.WindowStyle = 1
        shortcut.Save()
    End Sub
End Class
End Namespace
