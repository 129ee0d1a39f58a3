' Wires the player form's transport buttons and menu items (pause, 30-second and 5-minute seeks,
' stop, quit, shutdown) to the shared _player object, and handles form startup. Load sets up the
' config database path, backup folder, combo contents and settings, then starts the one-second
' PlaybackTimer. ResetPlayback_Click resets the option checkboxes, then either resumes a paused
' player or calls StartIt. StartIt copies the selected lookup row into SharedState, resolves the
' media path and plays it if the file exists. The seek handlers share _isPlaying,
' _currentGathaIndex and _playbackStarted, and all of them first pass the IsPlaybackBlocked guard.
Imports System.IO

Namespace App
Partial Friend Class PlayerForm
    Inherits System.Windows.Forms.Form

    Public Sub Pause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PauseButton2.Click, PauseButton.Click, PausePlayMenuItem.Click
        ' Both pause buttons land here; focus goes back to ConfirmBox so a typed minute and
        ' Enter still reach PositionBox_KeyPress.
        _player.Pause(True)
        StatusLabel2.Text = StringPool.GetRes(10253)
        ConfirmBox.Focus()
    End Sub

    ''' <summary>
    ''' Moves the position forward five minutes only while PlayButton3 is enabled and the guard
    ''' allows it, logging the position before and after the move.
    ''' </summary>
    Public Sub Madvance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AdvanceButton2.Click, Forward5MinutesMenuItem.Click
        Dim curMili As Integer
        If (Not PlayButton3.Enabled) Then
            MsgBox(StringPool.GetRes(10318))
            Exit Sub
        End If
        If IsPlaybackBlocked() Then Exit Sub

        _isPlaying = True
        curMili = _player.GetCurentMilisecond()
        SharedState.debugQuick(StringPool.GetRes(10365) & _player.currentPositionString())
        ' 300000 ms is five minutes, so a position of 60000 ms (1:00) becomes 360000 ms (6:00);
        ' unlike the rewind handlers, this one keeps _currentGathaIndex.
        _player.SetPosition(curMili + 300000) ' addiing 5 min
        ' If StartIt or PlayIt has not run yet, the new position is still set, but the player is
        ' then stopped.
        If Not _playbackStarted Then
            _player.Stop()
        End If

        ' The timer is restarted only when the player is not paused, so a paused seek stays
        ' paused.
        If Not _player.IsPaused() Then
            PlaybackTimer.Enabled = True
            PlaybackTimer.Start()
        End If

        SharedState.debugQuick(StringPool.GetRes(10382) & _player.currentPositionString())
        ' Each DoEvents call processes pending window messages, such as repaints, before the
        ' handler returns.
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    Public Sub Mbackward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackwardButton.Click, Rewind5MinutesMenuItem.Click
        Dim curMili As Integer
        If (IsPlaybackBlocked()) Then Exit Sub
        ' Both rewind handlers reset _currentGathaIndex to 0; the forward handlers leave it
        ' unchanged.
        _currentGathaIndex = 0
        _isPlaying = True
        curMili = _player.GetCurentMilisecond()
        ' The value is not clamped: at 120000 ms this passes -180000 to SetPosition.
        _player.SetPosition(curMili - 300000)
        If Not _playbackStarted Then
            _player.Stop()
        End If
    End Sub

    Public Sub mforward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ForwardButton.Click, Forward30SecondsMenuItem.Click
        Dim curMili As Integer
        If (IsPlaybackBlocked()) Then Exit Sub
        _isPlaying = True
        curMili = _player.GetCurentMilisecond()
        ' 30000 ms is 30 seconds, so 95000 ms becomes 125000 ms.
        _player.SetPosition(curMili + 30000)

        If Not _playbackStarted Then
            _player.Stop()
        End If

    End Sub

    Public Sub Mrewind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RewindButton.Click, RewindButton2.Click, Rewind30SecondsMenuItem.Click
        Dim curMili As Integer
        If (IsPlaybackBlocked()) Then Exit Sub
        _currentGathaIndex = 0
        _isPlaying = True
        curMili = _player.GetCurentMilisecond()
        ' Also unclamped: at 10000 ms this passes -20000.
        _player.SetPosition(curMili - 30000)

        If Not _playbackStarted Then
            _player.Stop()
        End If

    End Sub


    Public Sub Mquit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles QuitButton.Click, QuitProgramMenuItem.Click
        Me.Close()
    End Sub

    Public Sub exitall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitAllButton.Click, ExitAllButton2.Click, ExitAndShutdownMenuItem.Click
        ' Only a Yes answer launches the external process; its program and arguments both come
        ' from resource strings.
        If MsgBox(StringPool.GetRes(10409), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Process.Start(StringPool.GetRes(10478), StringPool.GetRes(10495))
        End If
    End Sub

    ''' <summary>
    ''' Iterates a ToList copy of OpenForms, because closing a form removes it from that collection
    ''' while the loop is running.
    ''' </summary>
    Public Sub CloseAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Closes every other open window; this one stays.
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frm IsNot Me Then frm.Close()
        Next
    End Sub

    Public Sub ExitApp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Unlike Mquit_Click, this closes every form and ends the application's message loop.
        Application.Exit()
    End Sub

    Public Sub StopPlayback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopPlaybackButton.Click, StopPlaybackButton2.Click
        StopIt()
    End Sub

    ''' <summary>
    ''' The typed character is upper-cased into _pressedKey. One resource-defined key stops the
    ''' player and passes through unchanged; every other key goes to RunShortcutKey.
    ''' </summary>
    Public Sub MainForm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        _pressedKey = UCase(Chr(KeyAscii))
        Select Case _pressedKey
            Case StringPool.GetRes(10512)
                _player.Stop()
            Case Else
                ' RunShortcutKey supplies the replacement key; 0 means swallow it.
                KeyAscii = RunShortcutKey()
        End Select
        ' For the stop key, KeyAscii still holds the original code, so the character is passed on
        ' as typed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Stops the player without clearing _playbackStarted.
    ''' </summary>
    Public Sub StopIt()
        _player.Stop()
    End Sub

    ''' <summary>
    ''' Requires a selection in LookupComboBox: its SelectedIndex is used as the row index into
    ''' TempTable, and an index of -1 makes the Rows lookup throw.
    ''' </summary>
    Public Sub StartIt()
        ConfirmBox.Focus()
        _playbackStarted = True
        HideOverlay()

        SharedState.CurrentRow = SharedState.TempTable.NewRow
        ' NewRow builds a row with TempTable's schema but does not add it to the table, so
        ' CurrentRow is a detached copy of the selected row's values.
        SharedState.CurrentRow.ItemArray = SharedState.TempTable.Rows(LookupComboBox.SelectedIndex).ItemArray.Clone
        SharedState.IsLoaded = True

        Dim shashtraKey As String = SharedState.CurrentRow(StringPool.GetRes(10515)).ToString
        SharedState.SelectedFile = SharedState.getShashtraFullPath(shashtraKey)
        ' When the resolved path equals this resource value, the method returns before the
        ' player's filename is changed, while _playbackStarted is already True.
        If SharedState.SelectedFile = StringPool.GetRes(10530) Then
            Exit Sub
        End If


        _player.filename = SharedState.SelectedFile
        ' Sets SharedState.DelayInterval to 12 seconds; the filename argument has no effect on it.
        LoadPlaybackTimeout(_player.filename)

        ' If the file is found locally or online, it plays and the status shows only the file
        ' name. Otherwise a message is shown, and the file's folder is created if it is missing.
        If FtpHelpers.FileExistsForLocalAndOnline(_player.filename) Then

            StatusLabel2.Text = System.IO.Path.GetFileName(_player.filename)

            PlayCurrentMedia()
            _playbackStarted = True

        Else

            MsgBox(StringPool.GetRes(10535) & _player.filename)
            If Not (Directory.Exists(System.IO.Path.GetDirectoryName(_player.filename))) Then
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(_player.filename))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Plays the current media without the row lookup of StartIt, and also starts PlaybackTimer,
    ''' which StartIt does not do.
    ''' </summary>
    Public Sub PlayIt()
        PlayCurrentMedia()

        _playbackStarted = True
        PlaybackTimer.Enabled = True
        PlaybackTimer.Start()

    End Sub

    Public Sub ShowMixer()

        ' ShowDialog is modal, so this method returns only after the volume form closes.
        Dim frm As New PravachanPlayer.frmVolume
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' On every SecondTimer tick while AutoPlayCheck is checked, focus is pulled back to
    ''' IntTextBox, even if the user is typing elsewhere.
    ''' </summary>
    Private Sub FocusIfChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondTimer.Tick
        If AutoPlayCheck.Checked Then IntTextBox.Focus()
    End Sub

    Private Sub HideOverlay()
        OverlayButton.Visible = False
    End Sub

    ''' <summary>
    ''' Covers the form below y = 256 across its full width. The text ends with the seconds left
    ''' until _cutoffTime: with a cutoff of 20:00 (72000 s) at 19:58:30 (71910 s) it shows 90, and
    ''' after the cutoff the value is negative.
    ''' </summary>
    Private Sub ShowOverlay()
        OverlayButton.Location = New Point(0, 256)
        OverlayButton.Height = Me.Height - 256
        OverlayButton.Width = Me.Width
        OverlayButton.Font = New Font(StringPool.GetRes(102), 18.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        OverlayButton.Visible = True
        OverlayButton.BringToFront()
        OverlayButton.Text = StringPool.GetRes(10576) & CutoffTimeBox.Text.Trim() & StringPool.GetRes(10629) & Now.ToString(StringPool.GetRes(10664)) & StringPool.GetRes(10681) & CInt(_cutoffTime.TotalSeconds - Now.TimeOfDay.TotalSeconds).ToString()
    End Sub

    ''' <summary>
    ''' Fills BookCombo from a table, then fills the series list with Fill_series.
    ''' </summary>
    Private Sub FillSeriesCombo()
        fillCombo_Single(StringPool.GetRes(10720), BookCombo, StringPool.GetRes(10741), StringPool.GetRes(10758), StringPool.GetRes(10785), "")
        Fill_series()
    End Sub

    ''' <summary>
    ''' The query is built by concatenating a resource prefix, the table name, strWhere exactly as
    ''' given, a resource ordering clause and ShortOrder, which falls back to the display member.
    ''' The DataTable stays bound to the combo after the database is closed.
    ''' </summary>
    Public Sub fillCombo_Single(ByRef tblName As String, ByRef comboboxName As ComboBox, ByRef strDisplayMember As String, ByRef strValueMember As String, Optional ByVal ShortOrder As String = "", Optional ByVal strWhere As String = "")
        If ShortOrder = "" Then ShortOrder = strDisplayMember
        _accessDb.queryString = StringPool.GetRes(10802) & tblName & strWhere & StringPool.GetRes(10831) & ShortOrder
        Dim dt As New DataTable
        _accessDb.getDataTable(dt)
        comboboxName.DataSource = dt
        comboboxName.DisplayMember = strDisplayMember
        comboboxName.ValueMember = strValueMember
        _accessDb.CloseDB()
    End Sub

    ''' <summary>
    ''' Returns the first installed input language whose LayoutName contains lngName, ignoring case.
    ''' If none matches, it writes a message to DetailsGroup2 and returns Nothing.
    ''' </summary>
    Public Function getInputLang(ByVal lngName As String) As InputLanguage
        For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages
            If lang.LayoutName.ToUpper().Contains(lngName.ToUpper()) Then
                Return lang
            End If
        Next
        DetailsGroup2.Text = StringPool.GetRes(10852)
        Return Nothing
    End Function

    Private Sub DoNothing()
    End Sub

    ''' <summary>
    ''' Picks the config database path first, because _accessDb.mdbName is set from it later in this
    ''' method. The log file is deleted on every start.
    ''' </summary>
    Private Sub PlayerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FileExtensions.UsePortablePath Then
            SharedState.ConfigDbPath = FileExtensions.PortableDbPath
        Else
            SharedState.ConfigDbPath = SharedState.DataFolderPath
        End If

        If File.Exists(Logger.LogFilePath) Then
            File.Delete(Logger.LogFilePath)
        End If

        If Not File.Exists(SharedState.ConfigDbPath) Then SharedState.createMaindb()
        If Not File.Exists(SharedState.ConfigDbPath) Then
            MsgBox(SharedState.MainDbPath & StringPool.GetRes(10919))
        End If

        StopwatchLog.swList(StringPool.GetRes(10948))
        _accessDb.mdbName = SharedState.ConfigDbPath
        Text = Text & SharedState.DataFolderName
        ' The form stays disabled from here until the end of Load, so the user cannot click
        ' anything while combos and settings load.
        Me.Enabled = False

        If Not Directory.Exists(SharedState.TempBackupFolder) Then
            Directory.CreateDirectory(SharedState.TempBackupFolder)
        End If

        ' LoopCheckBox and StatusLabel2 are shown only when the Windows user name contains this
        ' resource substring.
        If My.User.Name.Contains(StringPool.GetRes(10961)) Then
            LoopCheckBox.Visible = True
            StatusLabel2.Visible = True
        Else
            StatusLabel2.Visible = False
        End If

        ' The returned language is ignored; the only visible effect of this call is the message
        ' set when nothing matches.
        getInputLang(StringPool.GetRes(10972))
        StopwatchLog.swList(StringPool.GetRes(10979))
        FrameGroupBox.Height = 7095
        FrameGroupBox.Width = 6735
        _autoPlayStarted = False
        Int2Label.Visible = False
        IntTextBox.Visible = False
        ' CStr(False) stores the text "False" in _autoplayFile.
        _autoplayFile = CStr(False)
        _pendingStart = True
        FrameGroupBox.Visible = False
        _gathaNumber = 11
        StopwatchLog.swList(StringPool.GetRes(10992))
        StopwatchLog.swList(StringPool.GetRes(11009))
        FillSeriesCombo()
        StopwatchLog.swList(StringPool.GetRes(11026))
        ' _isInitialized is set before LoadSettings(True) runs.
        _isInitialized = True
        LoadSettings(True)
        StopwatchLog.swList(StringPool.GetRes(11043))
        PlaybackTimer.Enabled = True
        PlaybackTimer.Start()
        PlaybackTimer.Interval = 1000

        ' Before noon the morning cutoff is used: 09:30 is 9.5 hours, which is below 12, so it
        ' picks MorningTimeBox.
        If Now.TimeOfDay.TotalHours < 12 Then
            CutoffTimeBox.Text = MorningTimeBox.Text
        Else
            CutoffTimeBox.Text = EveningTimeBox.Text
        End If

        StopwatchLog.swList(StringPool.GetRes(11060))
        ' The cover image is loaded only when _pageTable has no rows.
        If _pageTable.Rows.Count = 0 Then
            LoadCoverImage()
        End If

        Me.Enabled = True
        StopwatchLog.swList(StringPool.GetRes(11073))
    End Sub

    ''' <summary>
    ''' Blocks and shows a message when EnabledCheck is checked and AutoAdvanceCheck is not. Not
    ''' binds tighter than And, so the test reads (Not AutoAdvance) And Enabled.
    ''' </summary>
    Private Function IsPlaybackBlocked() As Boolean
        If Not AutoAdvanceCheck.Checked And EnabledCheck.Checked Then
            MsgBox(StringPool.GetRes(11086))
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Disables the Play and Save controls and turns PlayButton3 green. DoEvents repaints them
    ''' before the reset, which sets AutoAdvanceCheck and EnabledCheck so that IsPlaybackBlocked no
    ''' longer blocks.
    ''' </summary>
    Private Sub ResetPlayback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayButton3.Click, SaveMenuItem.Click
        PlayButton3.Enabled = False
        SaveMenuItem.Enabled = False
        PlayButton3.BackColor = Color.Green
        Application.DoEvents()
        _isAutoStarting = False
        _isPlaying = False
        AutoAdvanceCheck.Checked = True
        AutoPlayCheck.Checked = False
        EnabledCheck.Checked = True
        LoopCheckBox.Checked = False
        PageUtilities.chkHindiGuj(HindiGujCheck.Checked)
        ConfigValues.PlayCount = 0
        OverlayButton.Visible = False
        SharedState.IsInitialized = RepeatCheckBox.Checked
        SharedState.SaveControlToConfig(AutoAdvanceCheck, True)
        PlayButton3.Enabled = True

        ' A paused player resumes from where it stopped and shows its full path; otherwise StartIt
        ' loads the selected row.
        If _player.Paused Then
            _player.ResumeAfterPause()
            StatusLabel2.Text = _player.filename
        Else
            StartIt()
            ConfirmBox.Focus()
        End If

        If Not EnabledCheck.Checked AndAlso Not AutoAdvanceCheck.Checked Then
            AutoPlayCheck.Checked = True
        Else
            AutoPlayCheck.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in ConfirmBox jumps to the typed number of minutes: "12" gives 720000 ms and
    ''' "1.5" gives 90000 ms. Zero is ignored, and text that is not a number is reset to 0.
    ''' </summary>
    Private Sub PositionBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ConfirmBox.KeyPress
        Dim key As Short = Asc(e.KeyChar)

        If key = Keys.Enter Then

            Dim goAhead As Boolean
            Dim newPosition As Single

            If IsNumeric(ConfirmBox.Text) Then
                newPosition = ConfirmBox.Text
                goAhead = IsNumeric(ConfirmBox.Text) And Not newPosition = 0
                If goAhead Then
                    newPosition = ConfirmBox.Text * 60000
                    _player.SetPosition(newPosition)
                End If
            Else
                ConfirmBox.Text = 0
            End If

            ' Focus moves to PlayButton3 after Enter, whether or not a jump was made.
            PlayButton3.Focus()

        End If

        e.KeyChar = Chr(key)
        If key = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub LogDebug(ByVal message As String)
        ' Logs only when the executable path contains this resource substring. StackFrame(1) names
        ' the caller, and because file info is not requested, the line number it reports is 0.
        If Application.ExecutablePath.ToUpper().Contains(StringPool.GetRes(11179)) Then
            Try
                Dim frame As New StackFrame(1, False)
                File.AppendAllText(FileExtensions.DebugLogPath, StringPool.GetRes(10190) & frame.GetMethod().Name & CStr(frame.GetFileLineNumber()) & StringPool.GetRes(11190) & message & StringPool.GetRes(11197) & StatusLabel.Text & StringPool.GetRes(11200) & Now.ToString() & StringPool.GetRes(11217) & _player.filename)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub LoadPlaybackTimeout(ByVal fileName As String)
        Try
            ' The interval is fixed at 12 seconds; the catch branch sets it to zero instead.
            SharedState.DelayInterval = New TimeSpan(0, 0, 12)
        Catch ex As Exception
            SharedState.DelayInterval = New TimeSpan(0, 0, 0)
        End Try
    End Sub

    Private Sub Placeholder()
    End Sub

End Class
End Namespace
