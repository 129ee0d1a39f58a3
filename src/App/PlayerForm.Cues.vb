' Handlers for the player form that keep playback, cue timing and a PDF page grid in step. A
' timer-style refresh reads position and length from `_player` to drive the scroll bar and labels.
' It also sets `_playbackStarted`, which `RefreshAutoMode` and `ApplyPositionCue` test before
' acting. Checkbox handlers keep the auto-advance and auto-play options exclusive and copy the
' repeat option into `SharedState`. `UpdatePdfRow` writes one row's values twice: once to the
' visible grid and once, through late binding, to the object behind
' `_Audio_Track_Details_OPENPDF`.
Imports PravachanPlayer

Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    Private Sub UpdatePdfRow(ByVal rowIndex As Integer)

        ' The row is rewritten when show-all is ticked or its flag cell is still false. `Or`
        ' evaluates both sides, so `rowIndex` must be a valid row even when the box is ticked.
        If _openPdfForm.ShowAllCheckBox.Checked Or Not _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(11251)).Value Then
            _openPdfForm.FileGrid.BeginEdit(True)
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(14165)).Value = _openPdfForm.strPDFFileNM
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(11238)).Value = _openPdfForm.PageSpinner.Value
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(14182)).Value = Val(ConfigValues.CurrentPosition)
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(11377)).Value = _openPdfForm.PreviewViewer.Selection.Bounds.Y
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(11388)).Value = _openPdfForm.height1
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(11409)).Value = _openPdfForm.PageViewer.Selection.Bounds.Y
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(14201)).Value = _openPdfForm.PageViewer.Selection.Bounds.Height
            ' Setting the flag means later calls skip this row unless show-all is ticked.
            _openPdfForm.FileGrid.Rows(rowIndex).Cells(StringPool.GetString(11251)).Value = True
            ' Casting -1 sets every flag bit, so all error contexts are passed to `EndEdit`.
            _openPdfForm.FileGrid.EndEdit(CType(-1, DataGridViewDataErrorContexts))
            _openPdfForm.FileGrid.RefreshEdit()

            ' The same eight values go into the object held by `_Audio_Track_Details_OPENPDF`,
            ' using the same keys as the grid cells. Each line gets a collection property, indexes
            ' it by `rowIndex`, then sets a named item, so both stores must hold a row at that
            ' index.
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(14165), _openPdfForm.strPDFFileNM)
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(11238), _openPdfForm.PageSpinner.Value)
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(14182), Val(ConfigValues.CurrentPosition))
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(11377), _openPdfForm.PreviewViewer.Selection.Bounds.Y)
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(11388), _openPdfForm.height1)
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(11409), _openPdfForm.PageViewer.Selection.Bounds.Y)
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(14201), _openPdfForm.PageViewer.Selection.Bounds.Height)
            CallByName(CallByName(CallByName(_openPdfForm._Audio_Track_Details_OPENPDF, StringPool.GetString(14238), CallType.Get), StringPool.GetString(14243), CallType.Get, rowIndex), StringPool.GetString(14252), CallType.Set, StringPool.GetString(11251), True)
        End If

    End Sub

    Private Sub ClearScratch()

    End Sub

    ''' <summary>
    ''' Ticking auto-advance clears auto-play. Unticking it clears `EnabledCheck` and ticks
    ''' auto-play instead, so exactly one of the two modes is on after each change.
    ''' </summary>
    Private Sub OnCueCheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoAdvanceCheck.CheckedChanged
        If AutoAdvanceCheck.Checked Then
            AutoPlayCheck.Checked = False
        Else
            EnabledCheck.Checked = False
            AutoPlayCheck.Checked = True
        End If
    End Sub

    Private Sub OnRememberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepeatCheckBox.CheckedChanged

        ' `IsInitialized` mirrors the repeat box exactly.
        If RepeatCheckBox.Checked Then
            SharedState.IsInitialized = True
        Else
            SharedState.IsInitialized = False
        End If

    End Sub

    Private Sub SaveProfilePath(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileCombo.SelectedIndexChanged

        ' Saving is skipped while `DetailsGroup2` is hidden, so selection changes made while it is
        ' not shown never reach the config.
        If Not DetailsGroup2.Visible = True Then Exit Sub

        SharedState.SaveControlToConfig(FileCombo, False)

    End Sub

    ''' <summary>
    ''' Both timers are stopped before the modal dialog opens so they cannot tick behind it; nothing
    ''' here restarts them.
    ''' </summary>
    Private Sub OnSetupClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupOptionsMenuItem.Click
        PlaybackTimer.Stop()
        IntervalTimer.Stop()
        Dim frmProcessMDF As New frmProcessMDF
        frmProcessMDF.ShowDialog()
        frmProcessMDF.Dispose()
    End Sub

    Private Sub OnAutoEnhanceClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoEnhanceButton.Click
        Dim f40 As New frmAutoEnhance
        f40.ShowDialog()
        f40.Dispose()
    End Sub

    Private Sub UpdatePlaybackDisplay()
        Dim fileLength As Integer = _player.GetSongLenght()
        Dim position As Integer = _player.GetCurentMilisecond()
        If (fileLength > 0) Then
            ' Converts the position to a percentage of the file length: 30000 ms into a 120000 ms
            ' file gives 25. A zero length leaves the bar where it was.
            ScrollBar.Value = position * 100 / fileLength
        End If

        If Not _playbackStarted Then
            ' Playback counts as started only after the position passes 2000 ms and differs from
            ' `_lastPositionMs`.
            If position > 2000 Then
                If position <> _lastPositionMs Then
                    _playbackStarted = True
                End If
            End If
        End If

        ' The comparison ignores case, so paths that differ only in letter case count as the same
        ' file.
        If _player.filename.ToUpper <> _databasePath.ToUpper Then
            If _player.IsStopped() Then
                InfoLabel2.Text = "Duration: " & _player.durationString()
                PlaybackTimer.Enabled = False
                ScrollBar.Value = 0
            End If

        End If

        ' Until playback counts as started, a player that is not paused is stopped on each
        ' refresh.
        If Not _playbackStarted Then
            If Not _player.IsPaused Then
                _player.Stop()
            End If
        End If

        InfoLabel2.Text = System.IO.Path.GetFileName(_player.filename)
        StatusLabel.Text = _player.currentPositionString() & "/" & _player.durationString()
        ' Shows the wall clock as minutes, seconds and hundredths, not the track position.
        TitleLabel3.Text = Now.ToString("mm:ss:ff")

    End Sub

    Private Sub CheckCueThreshold(ByRef currentPosition As Double)

        ' Runs once: after the position passes 5, `LoadSettings(False)` is called and
        ' `_cueTriggered` blocks repeats. The `ByRef` argument is not modified.
        If currentPosition > 5 And Not _cueTriggered Then
            LoadSettings(False)
            _cueTriggered = True
        End If

    End Sub

    Private Sub RefreshAutoMode()

        ' `CheckState` is combined bitwise with the Boolean fields, so Checked (1) and
        ' Indeterminate (2) both count as on and only Unchecked (0) blocks the branch.
        If AutoPlayCheckBox.CheckState And Not _playbackStarted And Not _autoModeDisabled Then
            LogDebug(StringPool.GetString(14339))
            CheckCutoffTime()
        End If

        If AutoPlayCheckBox.CheckState And _playbackStarted And _isStopRequested And ActiveCheckBox.Checked And StatusLabel.Text = StringPool.GetString(3563) Then
            ' Clearing the request before `OnStopClick` means the stop fires once per request.
            _isStopRequested = False
            OnStopClick(Nothing, Nothing)
        End If

    End Sub

    Private Sub ApplyPositionCue(ByVal currentPosition As Double)

        If _autoTimeEnabled Or _diffAudio Then

            ' At 30 or more, the form is shown and brought to the front before `StopIt` runs.
            If currentPosition >= 30 And _autoTimeEnabled Then

                Me.Visible = True
                Activate()

                StopIt()

            End If

            ' With `_diffAudio` on and playback started, any position below 29 jumps the player to
            ' a fixed position.
            If currentPosition < 29 And _diffAudio And _playbackStarted Then
                _player.SetPosition(1770000)
            End If

        End If

    End Sub

    Private Sub EmptyHandler()

    End Sub

    Private Sub ShowFileInfo()

        ' `OpenButton` stays disabled after this call.
        OpenButton.Enabled = False

        ' The other forms get the status text only while `EnabledCheck` is unticked; `Time2` is
        ' updated every time.
        If Not EnabledCheck.Checked Then
            My.Forms.Form2.lblCurrentDuration.Text = StatusLabel.Text
            My.Forms.pSHOWFILEINFO.lblCurrentDuration.Text = StatusLabel.Text

        End If

        _openPdfForm.Time2.Text = StatusLabel.Text

        _currentFileName = _player.filename

    End Sub

End Class
End Namespace
