' Scans a chosen folder tree for main database files and, for each one picked, adds 60 minutes to
' short TOTTIME values in tblARELATIVEINFO. The start button runs PROCESS, which finds the files
' and calls PROCESS1 twice per file, first with "ALLDBS" and then with "Relative_Info". PROCESS1
' lists SNO values, fetches the matching tblARELATIVEINFO rows and passes each one to ADD60Minutes
' before writing them back.
Imports System.IO

Namespace PravachanPlayer
Public Class frm60MinutesCorr

    ''' <summary>
    ''' The search starts at the application folder, and the user may edit the path before pressing
    ''' start.
    ''' </summary>
    Private Sub frm60MinutesCorr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PathTextBox.Text = Application.StartupPath
    End Sub

    Private Sub PROCESS1(ByVal PATH As String, ByVal COLNAME As String)
        MsgBox("notice that the server date and time is set wrong. this is correction")
        ' AlterTable1 gets COLNAME, the SNOTEMPCORR name and a CHAR(100) type before the UPDATE
        ' copies SNO into SNOTEMPCORR.
        Dim DMDB As New ElvaroMDBUse(PATH, "tblARELATIVEINFO", "SNO")
        DMDB.AlterTable1(COLNAME, "SNOTEMPCORR", "CHAR(100)")
        Dim dbAccess As New App.LegacyHelpers.AccessMDBUse
        dbAccess.mdbName = PATH
        dbAccess.updateTableRecords = "UPDATE " & COLNAME & " SET SNOTEMPCORR= SNO"
        Dim dbAccess1 As New App.LegacyHelpers.AccessMDBUse
        dbAccess1.mdbName = PATH
        Dim dt As New DataTable
        dbAccess.queryString = "Select * From " & COLNAME & " where SNOTEMPCORR<>'' Order By SNO"
        dbAccess.getDataTable(dt)
        ' With no listed rows there is nothing to correct, so this file is left unchanged.
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim dtsearch As New DataTable
        For snoi As Integer = 0 To dt.Rows.Count - 1

            ' Single quotes in SNO are doubled so the value stays a valid string literal in the
            ' WHERE clause.
            dbAccess1.queryString = "Select * From tblARELATIVEINFO where " & COLNAME & "='" & _
                      dt.Rows(snoi)("SNO").ToString.Replace("'", "''") & "' ORDER BY SERIESNO,PRATHAMIKNO"

            dbAccess1.getDataTable(dtsearch)
            LogBox.AppendText(vbCrLf)
            Application.DoEvents()
            For i As Integer = 0 To dtsearch.Rows.Count - 1
                ADD60Minutes(60, dtsearch.Rows(i))
            Next
            ' Writes this SNO group's changed TOTTIME values back before the next group is read.
            dbAccess1.updateTable(dtsearch)
        Next

    End Sub
    ''' <summary>
    ''' Reads TOTTIME as "minutes:seconds" and adds plusMINUTE only when the total is under three
    ''' minutes. For example, "02:30" is 2.5 minutes, so adding 60 gives 62.5 and it is stored as
    ''' "62:30", while "05:00" is left alone. A value without two numeric parts throws, and PROCESS
    ''' shows the error.
    ''' </summary>
    Private Sub ADD60Minutes(ByVal plusMINUTE As Integer, ByRef dr As DataRow)
        Dim otime As String = dr.Item("TOTTIME").ToString
        Dim ss() As String = otime.Split(New Char() {":"c})
        Dim TS As New TimeSpan(0, CInt(ss(0)), CInt(ss(1)))
        If Not (TS.TotalMinutes < 3) Then
            Exit Sub
        End If
        TS = TS + New TimeSpan(0, plusMINUTE, 0)
        dr.Item("TOTTIME") = Format(Math.Floor(TS.TotalMinutes), "00") & ":" & Format(Val(TS.Seconds), "00")
    End Sub

    Private Sub PROCESS()
        Dim rtRELPATH As DirectoryInfo = New System.IO.DirectoryInfo(PathTextBox.Text)
        Dim corrections_Toyes As Boolean = False
        If MsgBox("do you want to do the correction time read", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then _
        corrections_Toyes = True
        ' Searches all subfolders, and answering Yes above processes every match without asking
        ' about each file.
        Dim allfiles() As FileInfo = rtRELPATH.GetFiles("*.TIRTHMAIN.MDB" & App.FileExtensions.MainDatabase, SearchOption.AllDirectories)
        For i As Integer = 0 To allfiles.Length - 1
            Dim fpath As String = allfiles(i).FullName.ToUpper
            If Not fpath.Contains("*\*.TIRTHMAIN.MDB" & App.FileExtensions.MainDatabase) AndAlso (corrections_Toyes OrElse MsgBox("Process this path " + fpath, MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                LogBox.AppendText("PATH=" & fpath)
                Application.DoEvents()
                Try
                    LogBox.AppendText("PROCESS FOR ALLDBS")
                    Application.DoEvents()
                    PROCESS1(fpath, "ALLDBS")
                    LogBox.AppendText("PROCESS FOR Relative_Info")
                    Application.DoEvents()
                    PROCESS1(fpath, "Relative_Info")
                    LogBox.AppendText("E RW and process continues")
                    Application.DoEvents()
                    LogBox.AppendText("PATH DONE")
                    Application.DoEvents()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
        Next
        MsgBox("we are here=.................................................")
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        PROCESS()
    End Sub
End Class
End Namespace
