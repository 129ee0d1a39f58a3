' File name endings and paths of the player's files. The endings compared with upper-cased paths
' are upper case.
Imports System.IO
Imports Ionic.Zip

Namespace App
Module FileExtensions
    Public Mp3 As String = ".MP3"
    Public ALBUM_MDB1 As String = ".MDB"
    Public MainDatabase As String = ""
    Public Double_Ext As String = ".MDF.MDF"
    Public DefaultExtension As String = ".mdb"
    Public MDBNmDefault As String = ".mdb"
    Public tempFileSuffix As String = ".TMP"

    Public UseAlternateDb As Boolean = False
    Public AlternateDbPath As String = ""
    Public UsePortablePath As Boolean = False
    Public PortableDbPath As String = ""

    '--one debug log for debugLog, LogDebug and debugQuick; the player clears it at each start
    Public DebugLogPath As String = Application.CommonAppDataPath & "\debug.log"
    Public strLogFullPath As String = DebugLogPath
    Public DebugQuickBool As Boolean = False

    ''' <summary>
    ''' Unpacks the main database from the zip of the same name beside it, when there is one.
    ''' Files already there are kept.
    ''' </summary>
    Public Sub UnZipMDBPP()
        Dim zipPath As String = Path.ChangeExtension(SharedState.MainDbPath, ".zip")
        If Not File.Exists(zipPath) Then Exit Sub
        Using zip As ZipFile = ZipFile.Read(zipPath)
            zip.ExtractAll(Path.GetDirectoryName(Path.GetFullPath(SharedState.MainDbPath)), ExtractExistingFileAction.DoNotOverwrite)
        End Using
    End Sub

End Module
End Namespace
