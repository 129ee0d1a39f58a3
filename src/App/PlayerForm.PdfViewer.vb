' Runs a QC step, opens a PDF viewer form for the current track and keeps that viewer's grid
' selection in step with the player. StartQC copies the chosen lookup row into SharedState and
' resolves its file. If the file is not found, it creates the folder; otherwise it opens a modal
' recording editor with the playback timer paused. OpenPdfForTrack builds a new viewer form,
' stores it in _openPdfForm and shows it. UpdateCurrentRow then reads that form's FileGrid and
' keeps _currentGathaIndex and _captionText between calls, so each scan resumes where the last one
' stopped.
Imports System.IO
Imports System.Threading

Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the file name of the track opened for QC.
    ''' </summary>
    Public WithEvents StatusLabel2 As System.Windows.Forms.Label

    Public Sub StartQC()
        PageUtilities.chkHindiGuj(HindiGujCheck.Checked)
        _playbackStarted = True
        SharedState.CurrentRow = SharedState.TempTable.NewRow
        ' NewRow gives a row that is not added to TempTable, and Clone copies the item array so
        ' the two rows do not share it. SelectedIndex must be a valid row index here, so -1 would
        ' throw.
        SharedState.CurrentRow.ItemArray = SharedState.TempTable.Rows(LookupComboBox.SelectedIndex).ItemArray.Clone
        SharedState.IsLoaded = True
        Dim fileN As String = SharedState.CurrentRow(StringPool.getEnglishString(10515)).ToString
        _player.filename = SharedState.getShashtraFullPath(fileN)
        ' When the existence check fails, the user sees the path, and only the missing directory
        ' is created; no editor opens.
        If Not FtpHelpers.FileExistsForLocalAndOnline(_player.filename) Then 'Only create folder if it is not there
            MsgBox(StringPool.getEnglishString(10535) & _player.filename)

            If Not Directory.Exists(Path.GetDirectoryName(_player.filename)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(_player.filename))
            End If

        Else
            StatusLabel2.Text = Path.GetFileName(_player.filename)
            ' The timer is stopped because ShowDialog blocks until the editor closes, and ticks
            ' must not drive the player meanwhile.
            PlaybackTimer.Stop()
            Dim frmRe As New PravachanPlayer.frmRecordingEditor
            frmRe.strMP3FileName = _player.filename
            frmRe.ShowDialog()
            PlaybackTimer.Start()
            _playbackStarted = True
        End If
    End Sub


    Private Sub OnQcPasswordClick(sender As System.Object, e As System.EventArgs) Handles QcmdfMenuItem.Click
        ' The input is upper-cased before the comparison, so QC starts only on a match in that
        ' case; any other input does nothing.
        Dim op As String = InputBox(StringPool.getEnglishString(13570), "", "", -1, -1).ToUpper
        If op = StringPool.getEnglishString(13601) Then StartQC()
    End Sub
    Private Sub OnGurudevStutiMenuClick(sender As System.Object, e As System.EventArgs) Handles GurudevStutiGohilMenuItem.Click, GurudevStutiBahenshreeMenuItem.Click
        ' Reads a property from the sender by late binding so both menu items can share one
        ' handler, then raises QcButton's Click handlers before reloading settings.
        QcButton.Text = CStr(CallByName(sender, StringPool.getEnglishString(13563), CallType.Get))
        QcButton.PerformClick()
        LoadSettings(False)
    End Sub
    Private Sub OpenPdfForTrack(sourceName As String)
        Dim simplefileName As String, shortFileName As String
        ' With a database but no table, both checks are cleared; with an empty table only
        ' auto-advance is cleared. With no database at all, the method goes on.
        If PageUtilities.Database IsNot Nothing Then
            If PageUtilities.Database.dt Is Nothing Then
                AutoAdvanceCheck.Checked = False
                EnabledCheck.Checked = False
                Exit Sub
            End If
            If PageUtilities.Database.dt.Rows.Count = 0 Then
                LogDebug(StringPool.getEnglishString(13622))
                AutoAdvanceCheck.Checked = False
                Exit Sub
            End If
        End If

        ' The first ResultTable row must exist. When its column is blank, the book combo text is
        ' used instead.
        If (SharedState.ResultTable.Rows(0)(StringPool.getEnglishString(13663)).ToString.Trim.Length = 0) Then
            simplefileName = StringPool.getEnglishString(13692) & BookCombo.Text & StringPool.getEnglishString(13727) & LookupComboBox.Text
        Else
            simplefileName = StringPool.getEnglishString(13692) & SharedState.ResultTable.Rows(0)(StringPool.getEnglishString(13663)).ToString & StringPool.getEnglishString(13727) & LookupComboBox.Text
        End If
        If FilterComboBox.Text.Trim.Length > 0 Then simplefileName &= StringPool.getEnglishString(13754) & FilterComboBox.Text & StringPool.getEnglishString(11197)
        If TopicCombo.Text.Trim.Length > 0 Then simplefileName &= StringPool.getEnglishString(13775) & TopicCombo.Text & StringPool.getEnglishString(11197)
        If (SharedState.ResultTable.Rows(0)(StringPool.getEnglishString(13798)).ToString.Trim.Length = 0) Then
            simplefileName &= StringPool.getEnglishString(13821) & SecondaryCombo.Text
        Else
            simplefileName &= StringPool.getEnglishString(13821) & SharedState.ResultTable.Rows(0)(StringPool.getEnglishString(13798)).ToString
        End If
        ' Unlike the longer name, this one always takes its parts from the combo texts.
        shortFileName = StringPool.getEnglishString(13836) & BookCombo.Text & StringPool.getEnglishString(13857) & LookupComboBox.Text
        If FilterComboBox.Text.Trim.Length > 0 Then shortFileName &= StringPool.getEnglishString(13888) & FilterComboBox.Text & StringPool.getEnglishString(11197)
        If TopicCombo.Text.Trim.Length > 0 Then shortFileName &= StringPool.getEnglishString(13909) & TopicCombo.Text & StringPool.getEnglishString(11197)
        shortFileName &= StringPool.getEnglishString(13930) & SecondaryCombo.Text
        ' Each call makes a new form and replaces the reference that UpdateCurrentRow reads.
        _openPdfForm = New PravachanPlayer.frmOpenPDF(sourceName)

        _openPdfForm.Text = simplefileName & StringPool.getEnglishString(13947) & shortFileName
        _openPdfForm.btnLab.Text = _openPdfForm.Text
        If Not AutoAdvanceCheck.Checked Then
            _openPdfForm.Initialize1()
        End If
        ' Maximum is set before Value because a NumericUpDown throws when Value exceeds Maximum;
        ' nothing is set when mp3_Max is zero or less.
        If ConfigValues.mp3_Max > 0 Then
            _openPdfForm.PageSpinner.Maximum = ConfigValues.mp3_Max
            _openPdfForm.PageSpinner.Value = ConfigValues.mp3_Max
        End If

        _openPdfForm.Show()
    End Sub

    ''' <summary>
    ''' Each interval tick calls OpenPdfViewer.
    ''' </summary>
    Private Sub OnIntervalTick(sender As System.Object, e As System.EventArgs) Handles IntervalTimer.Tick
        OpenPdfViewer()
    End Sub

    Private Sub UpdateCurrentRow()
        Thread.Sleep(1)
        Dim timeString As String
        Dim iValue As Integer

        timeString = _player.currentPositionString
        If _isPlaying Then
            ' Position "05:10" with a 3-second delay becomes TimeSpan 5:10 minus 0:03 = 5:07.
            ' TotalMinutes floors to 5 and seconds are 7. Only the Seconds part of the delay is
            ' checked.
            If SharedState.DelayInterval.Seconds <> 0 Then
                'old time minus Tracks info shown time. Track info is just a few seconds before (1-2 seconds). That is total time
                Dim timeParts As String() = timeString.Split(":"c)
                Dim newTS As New TimeSpan(0, CInt(timeParts(0)), CInt(timeParts(1)))
                newTS = newTS - SharedState.DelayInterval
                timeString = timeParts(0) & StringPool.getEnglishString(13960) & Val(timeParts(1)) - SharedState.DelayInterval.Seconds
                timeString = Format(Math.Floor(newTS.TotalMinutes), StringPool.getEnglishString(13963)) & StringPool.getEnglishString(13960) & Format(Val(newTS.Seconds), StringPool.getEnglishString(13963))
                LogDebug(SharedState.DelayInterval.Seconds.ToString & StringPool.getEnglishString(13968))
            End If
        End If
        SharedState.debugQuick(StringPool.getEnglishString(13999) & timeString & StringPool.getEnglishString(14026))

        ' Stopping at RowCount - 2 keeps row iValue + 1 in range.
        For iValue = _currentGathaIndex To _openPdfForm.FileGrid.RowCount - 2
            ' When the time equals the last handled caption, nothing has changed since the
            ' previous call.
            If _captionText = timeString Then Exit Sub
            ConfigValues.HTN_PLAYER_CUR_VAL_string = timeString
            Dim ts2 As String = _openPdfForm.FileGrid.Rows(iValue + 1).Cells(StringPool.getEnglishString(14037)).Value.ToString
            ' Times are compared as strings, so equal-width values order by time. For example,
            ' rows 00:00, 02:30, 05:00 at position 03:10 starting from 0: "02:30" is not ≥
            ' "03:10", then "05:00" is, so row 1 is selected.
            If (ts2 >= timeString) Then
                _openPdfForm.FileGrid.Rows(iValue).Cells(StringPool.getEnglishString(14037)).Selected = True
                SharedState.debugQuick(StringPool.getEnglishString(14048) & timeString & StringPool.getEnglishString(14085) & _openPdfForm.FileGrid.Rows(iValue).Cells(StringPool.getEnglishString(14037)).Value.ToString & StringPool.getEnglishString(14094) & _openPdfForm.FileGrid.Rows(iValue).Cells(StringPool.getEnglishString(11409)).Value.ToString)
                _openPdfForm.FileGrid.Refresh()
                If AutoAdvanceCheck.Checked Then
                    ' With auto-advance on and this cell blank, the previous row is also selected,
                    ' when one exists.
                    If _openPdfForm.FileGrid.Rows(iValue).Cells(StringPool.getEnglishString(11238)).Value.ToString.Trim.Length = 0 Then
                        Try

                            LogDebug(StringPool.getEnglishString(14099) & timeString)
                            If iValue > 0 Then
                                _openPdfForm.FileGrid.Rows(iValue - 1).Cells(StringPool.getEnglishString(14037)).Selected = True
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                End If

                UpdatePdfRow(iValue)

                ' Saved so the next call starts from this row and skips an unchanged time.
                _currentGathaIndex = iValue
                _captionText = timeString
                If Not AutoAdvanceCheck.Checked Then
                    ' True only for multiples of ten: 20/10 = 2 equals CInt(2), while 15/10 = 1.5
                    ' does not equal CInt(1.5) = 2.
                    If _currentGathaIndex / 10 = CInt(_currentGathaIndex / 10) Then
                        CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.getEnglishString(14142), CallType.Method)
                    End If
                End If
                Exit Sub

            End If
        Next
        ' When no row matches, the next scan starts again from the first row.
        _currentGathaIndex = 0


    End Sub
End Class
End Namespace
