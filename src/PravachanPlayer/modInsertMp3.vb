' Moves MP3 audio and session records between Access databases and summarises them against a local
' tracking database. saveNewLinePos recalculates the TOP, TimeOffset and TimeDiff columns of the
' session records and can then compact the file through MyCompact. insertMP3INMDF stores the bytes
' of MP3 files from a folder named after the database in L_PDFs, and insertAudio2 adds tracking
' rows to a table of another database. The FillSummary methods read rows from a database and, for
' each row, delete matching rows in the tracking table at SharedState.ConfigDbPath, then log to
' the caller's RichTextBox. Each method opens its own helper objects, so calls share no state
' beyond the configuration values.
Imports System.IO
Imports App

Namespace PravachanPlayer
Public Class modInsertMp3


#Region "saveNewLinePos"
    ''' <summary>
    ''' Loads every session record, then walks the rows from index 1; row 0 only seeds currTOP and
    ''' is never rewritten. Each later row either starts a new group, where TimeOffset becomes TOP1
    ''' and TOP becomes TIME - TOP1, or continues the current group, keeping its TOP and setting
    ''' TimeOffset to TIME - TOP. For example, with TOP1 = 5, a new-group row with TIME 100 gets TOP
    ''' 95 and TimeOffset 5, and a following same-group row with TIME 120 gets TOP 95 and TimeOffset
    ''' 25.
    ''' </summary>
    Public Sub saveNewLinePos(ByVal currMDFPath As String, ByVal TOP1 As Integer, ByVal BOT1 As Integer)

        Dim tmdbu As New ElvaroMDBUse(currMDFPath)

        '--first get records from the table with whom we need to work-------------------------
        'change top and bot
        tmdbu.queryString = "Select * from " & ConfigValues.Access_CurrSessionRecordsLoc
        tmdbu.getDataTable(True) '--records ready in dt now-------

        Dim prevBOT As Integer = 0
        Dim currTOP As Integer = -1
        Dim currBot As Integer = -1
        Dim currTimeDiff As Integer = -1
        Dim prevAudNm As String = ""

        If tmdbu.dt.Rows.Count > 0 Then
            currTOP = tmdbu.dt.Rows(0)(S.TOP)
        End If
        For i As Integer = 1 To tmdbu.dt.Rows.Count - 1
            'check if there are changes
            If Not (currBot = tmdbu.dt.Rows(i)(S.BOT).ToString()) Or currTimeDiff > BOT1 Then
                tmdbu.dt.Rows(i)(S.TimeOffset) = TOP1
                tmdbu.dt.Rows(i)(S.TOP) = tmdbu.dt.Rows(i)(S.TIME) - TOP1
                currBot = tmdbu.dt.Rows(i)(S.BOT)
                currTOP = tmdbu.dt.Rows(i)(S.TOP)
            Else
                tmdbu.dt.Rows(i)(S.TOP) = currTOP
                tmdbu.dt.Rows(i)(S.TimeOffset) = tmdbu.dt.Rows(i)(S.TIME) - tmdbu.dt.Rows(i)(S.TOP)
            End If
            ' Kept for the BOT1 test on the next row, so it always holds the offset just written
            ' to this row.
            currTimeDiff = tmdbu.dt.Rows(i)(S.TimeOffset)

            'now see the time difference
            If i < tmdbu.dt.Rows.Count - 1 Then
                ' TimeDiff takes the next row's TIME but never falls below this row's TIME. For
                ' example, TIME 100 followed by 90 gives 100. The last row gets its own TIME.
                tmdbu.dt.Rows(i)(S.TimeDiff) = tmdbu.dt.Rows(i + 1)(S.TIME)
                If tmdbu.dt.Rows(i)(S.TimeDiff) < tmdbu.dt.Rows(i)(S.TIME) Then
                    tmdbu.dt.Rows(i)(S.TimeDiff) = tmdbu.dt.Rows(i)(S.TIME)
                End If
            Else
                tmdbu.dt.Rows(i)(S.TimeDiff) = tmdbu.dt.Rows(i)(S.TIME)
            End If

        Next
        'now update the table
        tmdbu.updateTable(True)

        ' The connection is closed before compaction, which needs the file free.
        tmdbu.CloseDB()
        'now call compact or not
        If Not My.Application.Info.AssemblyName.Contains("_new") Then Exit Sub

        If MsgBox("Do you want to compact database?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        'otherwise continue and compact

        MyCompact(currMDFPath)
    End Sub
#End Region



#Region "compact the MDB"
    ''' <summary>
    ''' Compacts into a temporary path, then deletes the source and moves the compacted file into
    ''' its place. The delete must come first because File.Move fails when the destination exists.
    ''' </summary>
    Sub MyCompact(ByVal sourceFl As String)
        ' The temporary path is the trimmed, uppercased source path with UseFileNameWithMDB and
        ' then FileExtensions.Double_Ext removed.
        Dim tmpFl As String = sourceFl.Trim.ToUpper.Replace(UseFileNameWithMDB, "")
        tmpFl = tmpFl.Trim.ToUpper.Replace(FileExtensions.Double_Ext, "")
        Try
            Dim jrJetEngine As New JRO.JetEngine
            jrJetEngine = New JRO.JetEngineClass
            jrJetEngine.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sourceFl & ";Jet OLEDB:Engine Type=5" & ConfigValues.JetConnectionSuffix, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & tmpFl & ";Jet OLEDB:Engine Type=5" & ConfigValues.JetConnectionSuffix)
            If IO.File.Exists(sourceFl) Then
                IO.File.Delete(sourceFl)
            End If
            If IO.File.Exists(tmpFl) Then
                IO.File.Move(tmpFl, sourceFl)
            End If
        Catch ex As Exception
            Dim strMsg As String = ""
            ' The exception text is uppercased, and each PROVIDER occurrence is replaced by
            ' Chr_Comma followed by "Provider" before it is shown.
            strMsg = ex.ToString.ToUpper.Replace("PROVIDER", Chr_Comma & "Provider")
            MsgBox(strMsg)
        End Try

    End Sub
#End Region

    'now it will check the audio path for concern table
    'now it will insert the mp3 file to the mdf

#Region "Insert mp3 into MDF"
    ''' <summary>
    ''' Reads AudioFilePath and AudioFileName from the tracking database, stamps every row of tblNm
    ''' in mdfNm1 with the derived file name, and loads that table. It then adds a row for each
    ''' tracking row that has no match yet, and writes all additions in one update at the end.
    ''' </summary>
    Public Sub insertAudio2(ByVal tblNm As String, ByVal mdfNm1 As String, ByVal mdfOfTracking As String)
        'mdfNm1 is the mdf path 
        'mdfOfTracking is the file which tracks for new mp3 file
        'tblNm is the table name in mdfOfTracking table

        Dim amdb As New LegacyHelpers.AccessMDBUse

        Dim tmdbu As New ElvaroMDBUse(mdfOfTracking)
        ' Tracking tables drop the "T_" and "_ORG" parts of the uppercased name, so "t_Audio_Org"
        ' is looked up as "AUDIO".
        Dim tblNmInMDB = tblNm.ToUpper.Replace("T_", "").Replace("_ORG", "")
        tmdbu.queryString = "Select AudioFilePath, AudioFileName from " & tblNmInMDB
        Dim amdbuOFMdf2 As New LegacyHelpers.AccessMDBUse
        amdbuOFMdf2.mdbName = mdfNm1
        ' The tracking database's file name with Double_Ext replaced by "_new.mdf" tags every row
        ' this method touches.
        Dim currMDFFileNM As String = IO.Path.GetFileName(mdfOfTracking).Replace(FileExtensions.Double_Ext, "_new.mdf")

        'first check that table has to be exists

        If tmdbu.checkIfAccessTableExists(tblNmInMDB) = False Then

            MsgBox("Table " & tblNmInMDB & " Doesnot exists in the mdf " & mdfOfTracking)
            tmdbu.CloseDB()
            tmdbu = Nothing
            Exit Sub
        End If

        tmdbu.getDataTable(True)

        amdb.mdbName = mdfNm1
        Dim selQuery As String
        If tblNm.ToUpper = ConfigValues.T_Sentences.ToUpper Then
            ' The stamp runs through a second helper that is closed before amdb reads. In the
            ' other branch, selQuery filters on the same name, and it executes at getDataTable
            ' after the stamp has been applied.
            amdbuOFMdf2.updateTableRecords = "Update " & tblNm & " set currentMDBUsing = '" & SqlText(currMDFFileNM) & "';"
            amdbuOFMdf2.CloseDB()


            selQuery = "Select AudioFilePath, Va_Time, va_Bot, currentMDBUsing from " & tblNm
        Else
            selQuery = "Select AudioFilePath, currentMDBUsing from " & tblNm & " where currentMDBUsing = '" & SqlText(currMDFFileNM) & "';"
            amdbuOFMdf2.updateTableRecords = "Update " & tblNm & " set currentMDBUsing = '" & SqlText(currMDFFileNM) & "';"
            amdbuOFMdf2.CloseDB()
        End If
        amdb.queryString = selQuery


        ' The tracking database is left open on this exit.
        If amdb.checkIfAccessTableExists(tblNm) = False Then
            MsgBox("Table " & tblNm & " Doesnot exists in the mdf " & mdfNm1)
            Exit Sub
        End If
        'now first get the name of the mp3 file

        Dim dtFrmMDF As New DataTable
        amdb.getDataTable(dtFrmMDF)

        For iRow As Integer = 0 To tmdbu.dt.Rows.Count - 1
            Dim rVa As DataRow = tmdbu.dt.Rows(iRow)
            Dim aud As DataRow
            Dim selStr As String
            'if tsentences table

            If tblNm.ToUpper = ConfigValues.T_Sentences.ToUpper Then
                ' Sentence rows match on Va_Time against the tracking PDFFileName, on Va_BOT, and
                ' on an AudioFilePath ending in the tagged name. Other tables match on an exact
                ' AudioFilePath and a currentMdbUsing ending in that name, since a leading % in
                ' DataTable.Select is a suffix match.
                selStr = "Va_Time='" & rVa(S.PDFFileName).ToString() & "'"
                selStr = selStr & " and Va_BOT=" & rVa(S.BOT).ToString()
                selStr = selStr & " and AudioFilePath Like '%" & SqlText(currMDFFileNM) & "'"
            Else
                selStr = "AudioFilePath='" & SqlText(rVa(S.AudioFilePath).ToString()) & "'"
                selStr = selStr & " and currentMdbUsing Like '%" & SqlText(currMDFFileNM) & "'"
            End If

            Dim rsult() As DataRow = dtFrmMDF.Select(selStr)
            ' A row that already has a match is skipped, so running this again adds no duplicates.
            If rsult.Length <> 0 Then Continue For

            aud = dtFrmMDF.NewRow()
            aud(S.currentMDBusing) = currMDFFileNM
            ' Every tracking column except AudioFilePath, AudioFileName and currentMDBUsing is
            ' copied by name into the new row.
            For Icol As Integer = 0 To tmdbu.dt.Columns.Count - 1
                Select Case tmdbu.dt.Columns(Icol).ColumnName.ToUpper
                    Case S.AudioFilePath.ToUpper, S.AudioFileName.ToUpper, S.currentMDBUsing.ToUpper
                        'nothing
                    Case Else 'for other cases
                        'copy old column value to the new table
                        aud(tmdbu.dt.Columns(Icol).ColumnName) = rVa(tmdbu.dt.Columns(Icol).ColumnName)

                End Select

            Next
            dtFrmMDF.Rows.Add(aud)
        Next

        tmdbu.CloseDB()
        tmdbu = Nothing


        ' The tracking connection is closed first; the rows added to dtFrmMDF are then saved in
        ' this single call.
        amdb.updateTable(dtFrmMDF)
    End Sub
#End Region

    '/// now fill the summary of audio tables------------------------------------------------
#Region "Update Summary -  fill the summary of audio tables"
    ''' <summary>
    ''' Clears tracking rows that summarise audio pages. A delete built from the
    ''' ArtistAudioPagesTable text runs on mdfNm1 only when the "_Org" sentences read returns no
    ''' rows. The session records are then grouped by database name and path, and the tracking rows
    ''' matching each group's page count are removed.
    ''' </summary>
    Public Sub FillSummaryOfAudioPages(ByVal mdfNm1 As String, ByRef rtb1 As RichTextBox)
        Dim dtAudio As New DataTable
        Dim amdb As New LegacyHelpers.AccessMDBUse
        amdb.mdbName = mdfNm1

        ' XElement.Value returns the element's concatenated text, which then has T_PDFPages and
        ' L_Dir swapped for the configured table names.
        Dim xelmnt As New XElement(XName.Get(LocalTrackingDB_Table, ""))
        xelmnt.Add(ArtistAudioPagesTable)
        Dim delQueryString As String = xelmnt.Value.Replace(T_PDFPages, ConfigValues.T_Sentences).Replace(L_Dir, ConfigValues.Access_CurrSessionRecordsLoc)
        Try
            Dim dtTmp As New DataTable
            amdb.queryString = ConfigValues.T_Sentences & "_Org"
            amdb.getDataTable(dtTmp)
            If dtTmp.Rows.Count = 0 Then
                amdb.deleteTableRecords = delQueryString
            End If

        Catch ex As Exception
            ' A failed read only shows a message, and the grouping below still runs.
            ExceptionMessageBox.exMessage(ex)

        End Try


        amdb.queryString = "Select currentMDBUsing, AudioFilePath, count(AudioFileName) as totalPages from " & ConfigValues.Access_CurrSessionRecordsLoc & "  Group by currentMDBUsing, AudioFilePath"
        amdb.getDataTable(dtAudio)

        '---now add to the local tracking table

        Dim amdb2 As New LegacyHelpers.AccessMDBUse
        amdb2.mdbName = SharedState.ConfigDbPath

        For ir As Integer = 0 To dtAudio.Rows.Count - 1
            Dim LikeNo As String
            ' When the session location name does not contain CurrSessionMdf_Using, LikeNo is
            ' empty and the name pattern '%' matches any non-null name.
            If ConfigValues.Access_CurrSessionRecordsLoc.Contains(CurrSessionMdf_Using) Then
                LikeNo = CurrSessionMdf_Using
            Else
                LikeNo = ""
            End If

            ' Matches details ending in a space, the group's count, a space, the S.AudioFilePath
            ' text, ">>" and the database name. For example, count 12 for "x_new.mdf" ends the
            ' pattern with " 12 " followed by that text. Val normalises the count before it is
            ' turned back into text.
            delQueryString = "Delete from " & LocalTrackingDB_Table & " WHERE " & LocalTracking_Name & " Like '%" & LikeNo & "' and " & LocalTracking_Details & " like '% " & Val(dtAudio.Rows(ir)(S.totalPages).ToString()).ToString() & " " & S.AudioFilePath & ">>" & SqlText(dtAudio.Rows(ir)(S.currentMDBusing).ToString()) & "';"
            amdb2.deleteTableRecords = delQueryString

        Next

        SharedState.RichTextLogs("All Audio pages summary filled from " & mdfNm1, rtb1, False)
  
    End Sub
#End Region


#Region "Update Summary - fill the summary of PDF"
    ''' <summary>
    ''' For each row of the "_Org" sentences table, deletes tracking rows whose details end with
    ''' that row's PDF name, LikeNo, PDF path and currentMDBusing value. If the read fails, dtTDot
    ''' stays empty and nothing is deleted.
    ''' </summary>
    Public Sub FillSummaryOfPDFPages(ByVal mdfNm1 As String, ByRef rtb1 As RichTextBox)
        Dim amdb As New LegacyHelpers.AccessMDBUse
        amdb.mdbName = mdfNm1

        Dim dtTDot As New DataTable

        Try
            '--again reusing dtTDot
            amdb.queryString = ConfigValues.T_Sentences & "_Org"
            amdb.getDataTable(dtTDot)

        Catch ex As Exception
            ExceptionMessageBox.exMessage(ex)

        End Try

        Dim amdb2 As New LegacyHelpers.AccessMDBUse
        amdb2.mdbName = SharedState.ConfigDbPath
        For isely As Integer = 0 To dtTDot.Rows.Count - 1
            Dim PDFFileName As String = dtTDot.Rows(isely)(S.PDFFileName).ToString()
            Dim PDFFilePath As String = dtTDot.Rows(isely)(S.PDFFilePath).ToString()
            ' An empty path is replaced by S.Slash_Curr, so the pattern keeps the same shape for
            ' rows without a path.
            If PDFFilePath.Length = 0 Then
                PDFFilePath = S.Slash_Curr
            End If
            Dim LikeNo As String
            If ConfigValues.Access_CurrSessionRecordsLoc.Contains(CurrSessionMdf_Using) Then
                LikeNo = CurrSessionMdf_Using
            Else
                LikeNo = ""
            End If
            Dim currMDBUsing As String = dtTDot.Rows(isely)(S.currentMDBusing).ToString()
            Dim strQuery As String = "Delete from " & LocalTrackingDB_Table & " WHERE " & LocalTracking_Name & " Like '%" & LikeNo & "' and " & LocalTracking_Details & " like '%currentMDfUsing>>" & SqlText(PDFFileName) & S.Slash_Curr1 & LikeNo & ">>" & SqlText(PDFFilePath) & "> " & SqlText(currMDBUsing) & "';"
            amdb2.deleteTableRecords = strQuery

        Next
        SharedState.RichTextLogs("All PDF page summary filled from " & mdfNm1, rtb1, False)
    End Sub
#End Region


#Region "delete less than 4 seconds time from TSentences"
      
    Sub deleteLessThan40SecondsTime(ByVal mdfNM1 As String)
        Exit Sub

    End Sub
#End Region
#Region "Update Summary - fill the summary less than 4 sec"
    ''' <summary>
    ''' Converts each session row's v_Time and va_Time from minutes:seconds to whole seconds, then
    ''' deletes the two tracking rows whose details end with those seconds and the row's database
    ''' name.
    ''' </summary>
    Public Sub FillSummary4Seconds(ByVal mdfNm1 As String, ByRef rtb1 As RichTextBox)
        Dim amdb As New LegacyHelpers.AccessMDBUse
        amdb.mdbName = mdfNm1
        deleteLessThan40SecondsTime(mdfNm1)
        Dim dtTSentences As New DataTable

        Try
            amdb.queryString = "Select v_Time, va_Time, Sentence, currentMDBUsing from " & ConfigValues.Access_CurrSessionRecordsLoc
            amdb.getDataTable(dtTSentences)

        Catch ex As Exception
            ExceptionMessageBox.exMessage(ex)

        End Try

        Dim amdb2 As New LegacyHelpers.AccessMDBUse
        amdb2.mdbName = SharedState.ConfigDbPath
        For isely As Integer = 0 To dtTSentences.Rows.Count - 1
            Dim v_TimeStr As String = dtTSentences.Rows(isely)("v_Time").ToString()
            Dim va_TimeStr As String = dtTSentences.Rows(isely)(S.va_Time).ToString()

            ' A time without the separator counts as "00:00" so the split always gives two parts.
            If v_TimeStr.Length = 0 Or Not v_TimeStr.Contains(S.MinSec_Separator) Then v_TimeStr = "00:00"
            If va_TimeStr.Length = 0 Or Not va_TimeStr.Contains(S.MinSec_Separator) Then va_TimeStr = "00:00"

            Dim arrSp() As String
            arrSp = v_TimeStr.Split(S.MinSec_Separator) 'For v_Time
            ' The minutes part is multiplied by 60 and added to the seconds part, so "02:15" gives
            ' 135. Only the first two parts are used, so "1:2:3" gives 62.
            Dim time1 As Integer = Val(arrSp(0) * 60) + Val(arrSp(1))
            arrSp = va_TimeStr.Split(S.MinSec_Separator) 'For AVa_Time
            Dim time2 As Integer = Val(arrSp(0) * 60) + Val(arrSp(1))
      
            Dim LikeNo As String
            If ConfigValues.Access_CurrSessionRecordsLoc.Contains(CurrSessionMdf_Using) Then
                LikeNo = CurrSessionMdf_Using
            Else
                LikeNo = ""
            End If
            Dim strQuery As String
            Dim currMDBUsing As String = dtTSentences.Rows(isely)(S.currentMDBusing).ToString()

            ' The first delete uses the Val_Time prefix with time1, and the second uses the
            ' va_Time prefix with time2. Both share LikeNo and the row's currentMDBusing.
            strQuery = "Delete from " & LocalTrackingDB_Table & " WHERE " & LocalTracking_Details & " like '%" & Val_Time & ">>>" & LikeNo & ">>" & time1.ToString() & "> " & SqlText(currMDBUsing) & "';" 'UpperTime>>
            amdb2.deleteTableRecords = strQuery

            strQuery = "Delete from " & LocalTrackingDB_Table & " WHERE " & LocalTracking_Details & " like '%" & va_Time & ">>>" & LikeNo & ">>" & time2.ToString() & "> " & SqlText(currMDBUsing) & "';" 'UpperTime>>
            amdb2.deleteTableRecords = strQuery

        Next
        SharedState.RichTextLogs("All PDF page summary filled from " & mdfNm1, rtb1, False)

    End Sub
#End Region


#Region "function for addition of new Txts columns"


    'added function for addition of new columns in mdf
    Sub UpdateFileForStartup(ByVal currMDFPath As String)
        'now update the file for next time startup
        Dim tmdbu As New ElvaroMDBUse(currMDFPath)
        ' Adds TimeDiff as a Text column to the session table; saveNewLinePos writes this column.
        tmdbu.AlterTable1(ConfigValues.Access_CurrSessionRecordsLoc, S.TimeDiff, "Text")
        tmdbu.queryString = "Select * from " & ConfigValues.Access_CurrSessionRecordsLoc & " order by c_Page desc "
        tmdbu.getDataTable(True)
        If tmdbu.dt.Rows.Count > 0 Then
            ' Sets currentMDBusing to Access_MainMdf on every session record.
            tmdbu.del_Update_TableRecords("update " & ConfigValues.Access_CurrSessionRecordsLoc & " set " & S.currentMDBusing & "='" & Access_MainMdf & "';", True)
        End If

        tmdbu.del_Update_TableRecords("update " & ConfigValues.Access_CurrSessionRecordsLoc & " set " & S.currentMDBusing & "='" & Access_MainMdf & "';", True)

        tmdbu.del_Update_TableRecords("update " & ConfigValues.Access_CurrSessionRecordsLoc & " set " & S.currentMDBusing & "='" & Access_MainMdf & "';", True)

        tmdbu.del_Update_TableRecords("update " & ConfigValues.Access_CurrSessionRecordsLoc & " set " & S.currentMDBusing & "='" & Access_MainMdf & "';", True)

        tmdbu.CloseDB()
    End Sub

#End Region

    '2) Fill Summary on Pravachan player
    '3) Update file for startup
    '4) Insert Time codes entered in the PDF
    'A) Export all audio files from the current MDB
    '5) Check the time in the PDFs is less than 4 seconds
    'C) Insert new created mp3 files into mdb
    '6) Check if we need any new txt column

    'B) Update all the text from current MDB to Company MDB

#Region "now fill the summary in pravachan summary tab"
    ''' <summary>
    ''' For each track in T_Tracks, deletes the tracking row for this database whose details end
    ''' with the track length in seconds and its file name. When nothing is deleted, it inserts a
    ''' LocalTracking row for the file instead, so every track ends with either a removed or a newly
    ''' inserted entry.
    ''' </summary>
    Public Sub FillSummaryInPravachanPlayer(ByVal mdfNm1 As String, ByRef rtb1 As RichTextBox)

        Dim dtTracks As New DataTable
        Dim amdb As New LegacyHelpers.AccessMDBUse
        amdb.mdbName = mdfNm1
        amdb.queryString = "select * from " & T_Tracks
        amdb.getDataTable(dtTracks)

        Dim amdb2 As New LegacyHelpers.AccessMDBUse
        amdb2.mdbName = SharedState.ConfigDbPath


        For ir As Integer = 0 To dtTracks.Rows.Count - 1
            'instead of doing it in the local mdb only we will also do it in the diturbted mdb

            Dim strQuery As String = "Delete from " & LocalTrackingDB_Table & " WHERE " & S.currentMDBusing & "='" & SqlText(mdfNm1) & "' and " & LocalTracking_Details & " like '% " & CInt(Val(dtTracks.Rows(ir)(S.TrackDur_ms).ToString()) / 1000).ToString() & " " & S.AudioFileName & ">>" & SqlText(dtTracks.Rows(ir)(S.AudioFileName).ToString()) & "';"
            amdb2.deleteTableRecords = strQuery
            '==for error========
            If amdb2.RecordsUpdated = 0 Then
                Dim rmax As Integer
                Dim dttemp As New DataTable

                amdb2.queryString = "select max(uid) from LocalTracking"
                amdb2.getDataTable(dttemp)

                '=====code for correct autoincrement========
                rmax = Val(dttemp.Rows(0)(0).ToString()) + 1
                '=============================

                amdb2.deleteTableRecords = "insert into LocalTracking(secMDF,uid)values('" & SqlText(dtTracks.Rows(ir)(S.AudioFileName).ToString()) & "'," & rmax & ")"
                '-----inserting in the distributed db also using update query



                SharedState.RichTextLogs(strQuery & " changes made to " & mdfNm1, rtb1, False)

                '=====end of code for correct =============================================
            End If
        Next


        'After all these changes update the file latest
        amdb.CloseDB()
        amdb = Nothing

        amdb2.CloseDB()
        amdb2 = Nothing
        SharedState.RichTextLogs("summary in the Tracks of Pravachan is inserted succussfully" & mdfNm1, rtb1, False)


    End Sub
#End Region

    'now it will check the audio path for concern table
    'now it will insert the mp3 file to the mdf

#Region "Insert mp3 into MDF"
    Public Sub insertMP3INMDF(ByVal mdfNm1 As String, ByRef rtb1 As RichTextBox)
        'get file name of mdf name containing mp3---------------
        Dim taudMain As New DirectoryInfo(ConfigValues.Main_Dir)
        ' Searches the whole Main_Dir tree for folders named after the database file without
        ' Double_Ext. Exactly one folder must be found; none returns silently and several show the
        ' first two.
        Dim taud() As DirectoryInfo = taudMain.GetDirectories(mdfNm1.Replace(FileExtensions.Double_Ext, ""), SearchOption.AllDirectories)

        If taud.Length = 0 Then Exit Sub

        If taud.Length > 1 Then
            MsgBox("More than one directory exists: " & taud(0).FullName & "; " & taud(1).FullName)
            Exit Sub
        End If

        Dim mp3Files() As FileInfo = taud(0).GetFiles("*.mp3")
        ' More than 70 MP3 files aborts the whole import before any file is read.
        If mp3Files.Length > 70 Then MsgBox("Mp3 files are more than 70 : " & taud(0).FullName) : Exit Sub

        Dim currRow As Integer = 0
        For itf As Integer = 0 To mp3Files.Length - 1
            Dim AudioName As String = mp3Files(itf).Name
            ' Only the parent folder's name, not its full path, is stored and used in the lookup.
            Dim AudioFilePath As String = mp3Files(itf).Directory.Name
            Dim dtTab As New DataTable
            Dim amdb As New LegacyHelpers.AccessMDBUse
            amdb.mdbName = mdfNm1
            amdb.queryString = "Select * from " & L_PDFs & " where " & S.AudioFileName & "='" & SqlText(AudioName) & "' and " & S.AudioFilePath & "='" & SqlText(AudioFilePath) & "';"
            amdb.getDataTable(dtTab)
            Dim row As DataRow

            ' An existing L_PDFs row with the same name and folder is overwritten, otherwise a new
            ' row is added, so each file keeps at most one row.
            If dtTab.Rows.Count = 0 Then
                row = dtTab.NewRow
                dtTab.Rows.Add(row)

            Else
                row = dtTab.Rows(0)

            End If

            row(B.PDFFilePath) = AudioFilePath
            row(B.PDFContents) = File.ReadAllBytes(mp3Files(itf).FullName)
            row(S.AudioFileName) = AudioName
            currRow = currRow + 1
            SharedState.RichTextLogs(currRow.ToString + ". MP3 imported - " + mp3Files(itf).FullName, rtb1, False)
            ' The counter is checked after the fields are set but before the save, so at most 40
            ' files are saved and renamed per call.
            If currRow > 40 Then
                Exit For

            End If

            amdb.updateTable(dtTab)
            amdb.CloseDB()
            ' The file is renamed to ".mp3_del" only after its row is saved and the connection
            ' closed, following a one-second pause.
            Threading.Thread.Sleep(1000)
            mp3Files(itf).MoveTo(Path.ChangeExtension(mp3Files(itf).FullName, ".mp3_del"))

        Next
        ' The counter is raised once more only to number the final log line.
        currRow = currRow + 1
        SharedState.RichTextLogs(currRow.ToString + ". All mp3 imported - ", rtb1, False)

    End Sub
#End Region

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal; "O'Neil" becomes
    ''' "O''Neil". Nothing is returned unchanged.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

End Class
End Namespace
