' A Windows Forms editor for the autoPlay schedule table. Load reads autoPlay into elvaroDB.dt,
' binds the grid to it, and gives each row Day and Dependant combo cells drawn from lookup tables.
' ShowButton adds one row for each date in the picked range that autoPlay lacks, saves, then
' reloads by calling the Load handler with a Nothing sender, which keeps the lookup tables already
' read. Cell validation looks up the row's day and track number in those tables, finds the track's
' audio file on disk through AudioData and AudioChunk, and fills cells from the result. The
' audioFileMissing flag ties GetAudioFile to the two validation routines.
Imports System.IO
Imports App

Namespace PravachanPlayer
    Partial Public Class frmAutoPlay

        ''' <summary>
        ''' Day lookup table (dayName, dayid). It is loaded only by the real Load event and is the
        ''' data source of the combo cells that getCombo makes without a table of their own.
        ''' </summary>
        Dim dtDayArti As DataTable
        ''' <summary>
        ''' Dependant lookup table (DependantId, Dependant). It is loaded together with dtDayArti,
        ''' feeds the Dependant combo cells and is searched by getStatus.
        ''' </summary>
        Dim dtDependant As DataTable
        ''' <summary>
        ''' True until the first Load run ends; both validation handlers exit at once while it
        ''' holds, so building the grid starts no lookups.
        ''' </summary>
        Dim boolDefault As Boolean = True
        ''' <summary>
        ''' Connection whose dt holds the autoPlay rows shown in the grid; every Load run replaces
        ''' it.
        ''' </summary>
        Dim elvaroDB As ElvaroMDBUse
        ''' <summary>
        ''' Set by GetAudioFile when no file is found; both status routines clear it before calling
        ''' getStatus and stop if it is set afterwards.
        ''' </summary>
        Dim audioFileMissing As Boolean = False
        Public Sub New()
            ' Opened before the form loads because the Load handler begins by closing it.
            elvaroDB = New ElvaroMDBUse(SharedState.ConfigDbPath, "<db-user>", "<db-password>")
            InitializeComponent()

        End Sub
        ''' <summary>
        ''' Finds a track's file in three steps: AudioData by title or wave name, then AudioChunk
        ''' for the directory, then a disk search. It returns the full path, also kept in
        ''' SharedState.FoundFilePath, or "" after showing a message.
        ''' </summary>
        Private Function GetAudioFile(ByVal shabad As String) As String
            ' The path is stripped and the name upper-cased to match the UCase columns, so
            ' "C:\a\jap.wav" becomes "JAP.WAV".
            Dim fname As String = Path.GetFileName(shabad.ToUpper)
            ' Single quotes are doubled so a name containing one does not end the SQL literal.
            SharedState.MainDb.queryString = "select AudioDataId,maxNo,waveFileName from AudioData where UCase(TrackTitle)='" & fname.Replace("'", "''") & "' or UCase(WaveFileName)='" & fname.Replace("'", "''") & "'"
            SharedState.MainDb.getDataTable(SharedState.ResultTable)
            If SharedState.ResultTable.Rows.Count = 0 Then
                MsgBox("File Not found in table " & shabad)
                Return ""
            End If
            Dim AudioDataId As String = SharedState.ResultTable.Rows(0).Item("AudioDataId").ToString
            ' Every query refills the shared SharedState.ResultTable, so the first match's values
            ' must be read before the next query runs.
            Dim maxNo As Integer = SharedState.ResultTable.Rows(0).Item("maxNo")
            fname = CStr(SharedState.ResultTable.Rows(0).Item("waveFileName"))


            ' AudioDataId comes back under the name maxNo, which is read again below.
            SharedState.MainDb.queryString = "select AudioPath,waveFileName,AudioDataId as maxNo from AudioChunk where AudioDataId = " & maxNo
            SharedState.MainDb.getDataTable(SharedState.ResultTable)

            Dim AudioPathdir As String
            Dim dirAudio As DirectoryInfo
            Dim filesAudio As FileInfo()


            If SharedState.ResultTable.Rows.Count = 0 Then
                MsgBox("Audio File not found with maxno = " & maxNo)
                Return ""
            End If
            AudioPathdir = SharedState.ResultTable.Rows(0).Item("AudioPath").ToString
            maxNo = CInt(SharedState.ResultTable.Rows(0).Item("maxNo"))

            SharedState.MainDb.queryString = "" & maxNo
            SharedState.MainDb.getDataTable(SharedState.ResultTable)
            If SharedState.ResultTable.Rows.Count = 0 Then
                MsgBox("" & maxNo)
            End If

            dirAudio = New DirectoryInfo(AudioPathdir)
            ' waveFileName is used as the search pattern over the whole directory tree, and only
            ' the first file returned is taken.
            filesAudio = dirAudio.GetFiles(fname, SearchOption.AllDirectories)
            If filesAudio.Length = 0 Then
                MsgBox("Audio File Not Found Path = " & Path.Combine(AudioPathdir, fname))
                ' Tells the calling validation routine to stop without changing any cell.
                audioFileMissing = True
                SharedState.FoundFilePath = ""
                Return ""
            Else
                SharedState.FoundFilePath = filesAudio(0).FullName
                Return SharedState.FoundFilePath

            End If

        End Function

        ''' <summary>
        ''' Runs on the form's real Load and also when called directly with a Nothing sender after a
        ''' save or delete. Each run reopens elvaroDB, requeries autoPlay and rebuilds the combo
        ''' cells.
        ''' </summary>
        Private Sub frmAutoPlay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            ResultsGrid.DataSource = Nothing
            ' Save and Delete close elvaroDB, so it is closed and rebuilt here before autoPlay is
            ' queried again.
            elvaroDB.CloseDB()

            elvaroDB = New ElvaroMDBUse(SharedState.ConfigDbPath, "<db-user>", "<db-password>")
            elvaroDB.queryString = "SELECT * FROM autoPlay"

            elvaroDB.getDataTable(True)
            ' The grid is bound to elvaroDB.dt, so rows added to that table are the ones
            ' updateTable writes back.
            ResultsGrid.DataSource = elvaroDB.dt
            ResultsGrid.Columns("").Visible = False


            ' Only the real Load event passes a sender, so internal reloads keep the lookup tables
            ' already read.
            If Not sender Is Nothing Then
                dtDayArti = Nothing
                dtDayArti = New DataTable
                SharedState.MainDb.queryString = "SELECT dayName, dayid from dayList"
                SharedState.MainDb.getDataTable(dtDayArti)

                dtDependant = Nothing
                dtDependant = New DataTable
                SharedState.MainDb.queryString = "SELECT DependantId, Dependant from Dependant"
                SharedState.MainDb.getDataTable(dtDependant)
            End If

            ' Every row gets new combo cells. Display and value members name the same column, so a
            ' cell stores the day or dependant name itself, which getDayId later looks up.
            Dim rowcount As Integer = ResultsGrid.RowCount - 1
            For i As Integer = 0 To rowcount
                ResultsGrid.Item("Day", i) = getCombo("dayName", "dayName")
                ResultsGrid.Item("Dependant", i) = getCombo("Dependant", "Dependant", dtDependant)

            Next
            ResultsGrid.Columns("Day").Width = 200
            ResultsGrid.Columns("Dependant").Width = 200
            ' Sorting is turned off because the copy-down logic treats index rowno + 1 as the row
            ' below, so the displayed order must stay as loaded.
            For i = 0 To ResultsGrid.Columns.Count - 1
                ResultsGrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' From here on the validation handlers do their work.
            boolDefault = False


        End Sub


        ''' <summary>
        ''' Builds one combo cell. A Nothing source falls back to dtDayArti, which must already have
        ''' been filled by the real Load.
        ''' </summary>
        Private Function getCombo(ByVal displayColum As String, ByVal Valuecolumn As String, Optional ByVal source As DataTable = Nothing) As DataGridViewComboBoxCell
            Dim dgCombo As New DataGridViewComboBoxCell
            dgCombo.DataSource = If(source, dtDayArti)
            dgCombo.DisplayMember = displayColum
            dgCombo.ValueMember = Valuecolumn
            dgCombo.DropDownWidth = 400
            dgCombo.MaxDropDownItems = 20
            dgCombo.FlatStyle = FlatStyle.Standard
            Return dgCombo


        End Function
        Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
            If MsgBox("Do you want to close", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            Me.Close()
        End Sub

        Private Sub FromDatePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FromDatePicker.Leave
            ' Leaving the From picker sets To one month later, so the 15th of one month gives the
            ' 15th of the next.
            ToDatePicker.Value = FromDatePicker.Value.AddMonths(1)
            Application.DoEvents()
        End Sub

        Private Sub ShowButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowButton.Click
            Dim noOfDates, i As Integer
            Dim iterationDay As Date
            Dim iterationString As String
            Dim temp As ElvaroMDBUse

            ShowButton.Enabled = False
            ' DateDiff counts whole days and the loop includes both ends, so a three-day span
            ' gives noOfDates = 2 and three dates; if To is before From, no dates are added.
            noOfDates = DateDiff(DateInterval.Day, FromDatePicker.Value, ToDatePicker.Value)
            ' A separate connection runs the existence checks so elvaroDB.dt, which receives the
            ' new rows, is not replaced.
            temp = New ElvaroMDBUse(SharedState.ConfigDbPath, "<db-user>", "<db-password>")
            For i = 0 To noOfDates
                iterationDay = FromDatePicker.Value.AddDays(i)
                ' The date is matched as text in dd-MMM-yyyy form, with the month name taken from
                ' the current culture.
                iterationString = Format(iterationDay, "dd-MMM-yyyy")
                temp.queryString = "SELECT UpDate FROM autoPlay WHERE UpDate ='" & iterationString & "'"
                temp.getDataTable(True)

                If temp.dt.Rows.Count = 0 Then
                    Dim dr As DataRow = elvaroDB.dt.NewRow
                    ' New rows start with both times at 06:00:00 and store the DayOfWeek value, 0
                    ' for Sunday through 6 for Saturday.
                    dr("startTime") = "06:00:00"
                    dr("endTime") = "06:00:00"
                    dr("UpDate") = iterationString
                    dr("currentDayOfWeek") = iterationDay.DayOfWeek
                    elvaroDB.dt.Rows.Add(dr)
                End If
            Next

            ' Rows are saved before the reload because Load replaces elvaroDB and requeries
            ' autoPlay, which drops any unsaved rows.
            SaveButton_Click(Nothing, Nothing)
            frmAutoPlay_Load(Nothing, Nothing)
            ShowButton.Enabled = True
        End Sub
        ''' <summary>
        ''' Writes pending rows and then closes the connection, so Load must run before elvaroDB is
        ''' used again.
        ''' </summary>
        Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
            elvaroDB.updateTable(True)
            elvaroDB.CloseDB()


        End Sub

        Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
            If MsgBox("Delete", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Removes every autoPlay row, not just the selected ones; the reload then shows an
                ' empty grid.
                elvaroDB.del_Update_TableRecords("DELETE FROM autoPlay", True)
                elvaroDB.CloseDB()
                frmAutoPlay_Load(Nothing, Nothing)
            End If

        End Sub

        ''' <summary>
        ''' Event form of CellValidated; the work is in the overload that takes a row, column and
        ''' name.
        ''' </summary>
        Private Overloads Sub ResultsGrid_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellValidated
            If boolDefault Then Exit Sub

        End Sub

        Private Sub ResultsGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellContentClick
        End Sub

        ''' <summary>
        ''' For the matching columns, runs the copy-down inside an edit and then always runs the
        ''' status check through the overload.
        ''' </summary>
        Private Sub ResultsGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ResultsGrid.CellValidating
            If boolDefault Then Exit Sub
            Dim colName As String = ResultsGrid.Columns(e.ColumnIndex).Name.ToUpper
            ' FormattedValue is the text being entered, before it is committed to the cell's
            ' Value.
            Dim cellValue As String = e.FormattedValue
            Select Case colName
                Case "", "SANDHYABYSPEAKERTIME"
                    If e.RowIndex < ResultsGrid.Rows.Count Then
                        ResultsGrid.BeginEdit(True)
                        actionTextChanged(e.RowIndex, e.ColumnIndex, colName, cellValue)
                        ResultsGrid.EndEdit(CType(-1, DataGridViewDataErrorContexts))
                    End If
            End Select
            ResultsGrid_CellValidated(e.RowIndex, e.ColumnIndex, ResultsGrid.Columns(e.ColumnIndex).Name.ToUpper)
        End Sub

        ''' <summary>
        ''' Uses "Start" if the column name contains START and "End" otherwise. It reads the day
        ''' from the "s" cell and the track number from this column, then writes any non-empty
        ''' status into the "e" cell.
        ''' </summary>
        Private Overloads Sub ResultsGrid_CellValidated(ByVal rowno As Integer, ByVal colidx As Integer, ByVal colName As String)
            audioFileMissing = False
            Dim str, status As String

            If colName.ToUpper.Contains("START") Then
                str = "Start"
            Else
                str = "End"
            End If
            status = ""
            ' Val keeps the leading number, so "12a" gives 12 and "abc" gives 0.
            status = getStatus(ResultsGrid.Rows(rowno).Cells("s" & str).Value.ToString, CInt(Val(ResultsGrid.Rows(rowno).Cells(colName).Value.ToString)))
            If audioFileMissing Then Exit Sub
            If status.ToString.Trim.Length = 0 Then Exit Sub
            Select Case colName
                Case "", "SANDHYABYSPEAKERTIME"
                    ResultsGrid.Rows(rowno).Cells("e" & str).Value = status
            End Select

        End Sub

        ''' <summary>
        ''' Copy-down: a non-zero track typed in a row whose next row is blank in that column fills
        ''' the next row with track + 1, the same day and the same end value. For example, 7 typed
        ''' in row 3 puts 8 in row 4, but only after getStatus accepts the entry.
        ''' </summary>
        Private Sub actionTextChanged(ByVal rowno As Integer, ByVal colidx As Integer, ByVal colName As String, ByVal cellValue As String)
            audioFileMissing = False
            Dim str, nextValue, startValue, endValue, status As String

            If colName.ToUpper.Contains("START") Then
                str = "Start"
            Else
                str = "End"
            End If
            ' Zero or non-numeric input has nothing to carry down.
            If Val(cellValue) = 0 Then Exit Sub
            ' The last row has no row below to fill.
            If rowno + 1 >= ResultsGrid.RowCount Then
                MsgBox("")
                Exit Sub
            End If
            nextValue = ResultsGrid.Rows(rowno + 1).Cells(colidx).Value.ToString
            ' A row below that already has a value is never overwritten.
            If nextValue.Trim.Length <> 0 Then Exit Sub
            startValue = ""
            endValue = ""
            startValue = ResultsGrid.Rows(rowno).Cells("s" & str).Value.ToString
            ' A blank day takes the value from the row above; row 0 has none, so it stops.
            If startValue.Trim.Length = 0 Then
                Dim prevValue As String = ""
                If rowno >= 1 Then prevValue = ResultsGrid.Rows(rowno - 1).Cells("s" & str).Value.ToString
                ResultsGrid.Rows(rowno).Cells("s" & str).Value = prevValue
                startValue = ResultsGrid.Rows(rowno).Cells("s" & str).Value.ToString
                If startValue.Trim.Length = 0 Then Exit Sub
            End If
            status = ""
            status = getStatus(ResultsGrid.Rows(rowno).Cells("s" & str).Value.ToString, CInt(Val(ResultsGrid.Rows(rowno).Cells(colName).Value.ToString)))
            If audioFileMissing Then Exit Sub
            ' "InvAlid" means getStatus found no Dependant row for this day and track.
            If status.ToUpper = "InvAlid".ToUpper Then Exit Sub
            If status.Trim.Length = 0 Then Exit Sub
            endValue = ResultsGrid.Rows(rowno).Cells("" & str).Value.ToString
            ' Val("7") + 1 stores 8 in the next row.
            ResultsGrid.Rows(rowno + 1).Cells(colName).Value = Val(cellValue) + 1
            ResultsGrid.Rows(rowno + 1).Cells("s" & str).Value = startValue
            ResultsGrid.Rows(rowno + 1).Cells("" & str).Value = endValue
        End Sub

        ''' <summary>
        ''' Returns the dayid of the first dtDayArti match as text, or "99999" when none matches;
        ''' getStatus checks for that marker.
        ''' </summary>
        Private Function getDayId(ByVal dayValue As String) As String
            Dim rows As DataRow() = dtDayArti.Select("" & dayValue & "'")
            If rows.Length = 0 Then
                Return CStr(99999)
            End If
            Return rows(0).Item("dayid").ToString
        End Function

        ''' <summary>
        ''' Returns "" for an unknown day or an unresolved audio file, "InvAlid" when no Dependant
        ''' row matches, and otherwise a string built from the first matching row.
        ''' </summary>
        Private Function getStatus(ByVal dayValue As String, ByVal trackNo As Integer) As String
            Dim dayId As Integer = CInt(getDayId(dayValue))
            Dim rows As DataRow()
            If dayId = 99999 Then
                Return ""
            End If
            rows = dtDependant.Select("" & getDayId(dayValue) & "" & Format(trackNo, "") & "'")
            If rows.Length = 0 Then
                Return "InvAlid"
            End If
            Dim result As String = rows(0).Item("").ToString
            If result.ToUpper = "" Then
                result = ""
            Else
                result = ""
            End If
            Dim fileName As String
            Dim missing As String = ""
            fileName = rows(0).Item("").ToString
            ' GetAudioFile shows its own messages and sets audioFileMissing when it fails.
            Dim audioPath As String = GetAudioFile(fileName)
            If audioPath.Length = 0 Then
                Return ""
            End If
            ' The path from GetAudioFile is checked again on disk before the result is returned.
            If Not File.Exists(audioPath) Then
                missing = ""
            End If
            Return result & missing
        End Function

    End Class
End Namespace
