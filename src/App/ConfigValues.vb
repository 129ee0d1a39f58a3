' Table and column names, and values the player keeps between its screens. A name the code shows
' nowhere as plain text is its own member name; values nothing sets keep their initial value.
Namespace App
Module ConfigValues
    '--tbl_AudioTracking and its columns; ID is the key that frmRecordingEditor takes MAX of
    Public tbl_AudioTracking As String = "tbl_AudioTracking"
    Public ObjectId As String = "ID"
    Public pageNumber As String = "pageNumber"
    Public shastraName As String = "shastraName"
    Public timeCodePageNumber As String = "timeCodePageNumber"
    Public shastraNameInMp3Tags As String = "shastraNameInMp3Tags"
    Public DetailedTime As String = "DetailedTime"
    Public linePosition As String = "linePosition"
    Public mp3FileName As String = "mp3FileName"
    Public min As String = "min"
    Public time As String = "time"

    '--tables of the session and book databases
    Public T_Sentences As String = "T_Sentences"
    Public Access_CurrSessionRecordsLoc As String = "Access_CurrSessionRecordsLoc"
    Public BookID As String = "BookID"
    Public Main_Dir As String = Application.StartupPath

    '--connection strings and versions
    Public ConnectionSuffix As String = ""
    Public JetConnectionSuffix As String = ""
    Public strPwd As String = "YOUR_DB_PASSWORD"
    Public mdbVer As String = ""
    Public mdbVerSuffix As String = ""
    Public tempAdd As String = ".TEMP"

    '--set and read while the player runs
    Public CurrentPath As String = ""
    Public AlternatePath As String = ""
    Public CurrentPosition As String = ""
    Public HTN_PLAYER_CUR_VAL_string As String = ""
    Public PlayCount As Integer = 0
    Public mp3_Max As Integer = 0
    Public I_PDF_Page_Cue_Index As Integer = 0

End Module
End Namespace
