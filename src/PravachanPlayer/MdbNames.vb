' Column and table names read by modInsertMp3. A name the code shows nowhere as plain text is its
' own member name.
Namespace PravachanPlayer
''' <summary>
''' Columns of the session, sentence, track and tracking tables.
''' </summary>
Public NotInheritable Class S
    Public Const TOP As String = "TOP"
    Public Const BOT As String = "BOT"
    Public Const TIME As String = "TIME"
    Public Const TopTime As String = "TopTime"
    Public Const TimeOffset As String = "TimeOffset"
    Public Const TimeDiff As String = "TimeDiff"
    Public Const AudioFilePath As String = "AudioFilePath"
    Public Const AudioFileName As String = "AudioFileName"
    Public Const currentMDBUsing As String = "currentMDBUsing"
    Public Const totalPages As String = "totalPages"
    Public Const PDFFileName As String = "PDFFileName"
    Public Const PDFFilePath As String = "PDFFilePath"
    Public Const Sentence As String = "Sentence"
    Public Const va_Time As String = "va_Time"
    Public Const TrackDur_ms As String = "TrackDur_ms"
    Public Const MinSec_Separator As String = ":"
    '--an empty folder stands for the current one
    Public Const Slash_Curr As String = ".\"
    Public Const Slash_Curr1 As String = "\"
End Class

''' <summary>
''' Columns of the L_PDFs table.
''' </summary>
Public NotInheritable Class B
    Public Const PDFFilePath As String = "PDFFilePath"
    Public Const PDFContents As String = "PDFContents"
End Class

Module MdbNames
    Public LocalTrackingDB_Table As String = "LocalTracking"
    Public LocalTracking_Name As String = "LocalTracking_Name"
    Public LocalTracking_Details As String = "LocalTracking_Details"
    Public CurrSessionMdf_Using As String = "CurrSessionMdf_Using"
    Public T_Tracks As String = "T_Tracks"
    Public T_PDFPages As String = "T_PDFPages"
    Public L_Dir As String = "L_Dir"
    Public L_PDFs As String = "L_PDFs"
    Public ArtistAudioPagesTable As String = "ArtistAudioPagesTable"
    Public Access_MainMdf As String = "Access_MainMdf"
    Public Val_Time As String = "Val_Time"
    Public va_Time As String = "va_Time"
    Public Chr_Comma As String = ","
    '--a switch like UseAlternateDb; nothing turns it on
    Public UseFileNameWithMDB As Boolean = False
End Module
End Namespace
