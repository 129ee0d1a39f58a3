' Loads and saves the form's settings through a config database table, loads a page table and a
' document byte array through the shared SharedState.MainDb, and runs a cutoff-time check that
' shows controls and starts playback as a set time of day nears. LoadSettings either applies
' stored values to controls or writes control values back, depending on isLoading. LoadCoverImage
' points the shared MainDb at the config file, so later MainDb queries read from it. Both loaders
' share _pageTable.
Imports System.Text
Imports NAudio.Wave
Imports System.IO

Namespace App
Partial Friend Class PlayerForm
    Inherits System.Windows.Forms.Form

    Public WithEvents AutoPlayCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Its text is held to a whole value of at least 6 when Enter is pressed and when it loses
    ''' focus.
    ''' </summary>
    Public WithEvents IntTextBox As System.Windows.Forms.TextBox
    Public WithEvents AutoPlayCheck As System.Windows.Forms.CheckBox
    Public WithEvents ConfirmBox As System.Windows.Forms.TextBox
    Public WithEvents PlaybackTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Started with a one-minute interval each time IntTextBox loses focus.
    ''' </summary>
    Public WithEvents IntervalTimer As System.Windows.Forms.Timer

    Private Sub LoadPageTable()
        ' Reloads unless the table already has two or more rows, so a one-row table left by
        ' LoadCoverImage is queried again.
        If _pageTable IsNot Nothing AndAlso _pageTable.Rows.Count > 1 Then Return
        SharedState.MainDb.queryString = StringPool.GetString(11600)
        SharedState.MainDb.getDataTable(_pageTable)
    End Sub

    Private Sub LoadCoverImage()
        Dim htnLoader As New PravachanPlayer.htnLoader
        htnLoader.CreateShortcutsOnDesktop2020()

        ' Changes the shared database object's file, so every later query through MainDb goes to
        ' the config database.
        SharedState.MainDb.mdbName = SharedState.ConfigDbPath
        If _pageTable Is Nothing OrElse _pageTable.Rows.Count = 0 Then
            SharedState.MainDb.queryString = StringPool.GetString(11703)
            SharedState.MainDb.getDataTable(_pageTable)
            ' Only the first row is read, and its field is cast to a byte array for PageUtilities.
            PageUtilities.DocumentBytes = CType(_pageTable.Rows(0)(StringPool.GetString(11804)), Byte())
        End If
    End Sub

    Sub showPDF1()
        ' While auto-advance is on, the file menu of _openPdfForm is hidden and disabled, and it
        ' is restored when auto-advance is off.
        If AutoAdvanceCheck.Checked = True Then
            _openPdfForm.FileMenuItem.Enabled = False
            _openPdfForm.FileMenuItem.Visible = False
        Else
            _openPdfForm.FileMenuItem.Enabled = True
            _openPdfForm.FileMenuItem.Visible = True
        End If
    End Sub
    Private Sub LoadSettings(ByVal isLoading As Boolean)
        Dim configPath As String = SharedState.ConfigDbPath
        ' A missing config file shows a message and skips both the load and the save.
        If IO.File.Exists(configPath) = False Then
            MsgBox(StringPool.GetString(11827) & configPath & StringPool.GetString(11838), 0)
            Exit Sub
        End If
        Dim db As New LegacyHelpers.AccessMDBUse()
        Dim table As New DataTable()
        db.mdbName = configPath
        db.queryString = StringPool.GetString(11873)
        db.getDataTable(table)
        ' Each call pairs a control property with a column index of the table. The last argument
        ' is True for each Checked property and False for each Text property.
        SharedState.getCfgValue(AutoPlayCheckBox.Checked, isLoading, table, 3, True)
        SharedState.getCfgValue(InputTextBox.Text, isLoading, table, 4, False)
        SharedState.getCfgValue(_currentFileName, isLoading, table, 5, False)
        SharedState.getCfgValue(IntTextBox.Text, isLoading, table, 6, False)
        SharedState.getCfgValue(HiddenCheckBox.Checked, isLoading, table, 7, True)
        SharedState.getCfgValue(BookCombo.Text, isLoading, table, 8, False)
        SharedState.getCfgValue(AutoPlayCheck.Checked, isLoading, table, 9, True)
        SharedState.getCfgValue(ActiveCheckBox.Checked, isLoading, table, 25, True)
        SharedState.getCfgValue(FullscreenCheckBox.Checked, isLoading, table, 26, True)
        SharedState.getCfgValue(QcButton.Text, isLoading, table, 27, False)
        SharedState.getCfgValue(FirstButton.Text, isLoading, table, 28, False)
        SharedState.getCfgValue(ApplyButton.Text, isLoading, table, 29, False)
        If FileCombo.Text.Trim.Length = 0 Then FileCombo.Text = StringPool.GetString(4283)
        Dim exePath As String = Application.StartupPath & StringPool.GetString(11922)
        If IO.File.Exists(exePath) = True Then
            FileCombo.Enabled = True
        Else
            FileCombo.Enabled = False
            FileCombo.Text = StringPool.GetString(4283)
        End If
        ' On load, HandleSeriesLoad runs here, before column 10 is applied to SecondaryCombo. The
        ' sleeps block the UI thread for 1000, 100 and 200 ms in turn.
        If isLoading Then
            HandleSeriesLoad(Nothing, Nothing)
            Threading.Thread.Sleep(1000)
        End If

        SharedState.getCfgValue(SecondaryCombo.Text, isLoading, table, 10, False)
        If isLoading Then
            HandleGathaRefresh(Nothing, Nothing)
            Threading.Thread.Sleep(100)
            SharedState.LoadControlFromConfig(FileCombo, False)
        End If

        SharedState.getCfgValue(EnableCheckBox.Checked, isLoading, table, 15, True)
        SharedState.getCfgValue(HindiGujCheck.Checked, isLoading, table, 22, True)
        SharedState.getCfgValue(MorningTimeBox.Text, isLoading, table, 16, False)
        SharedState.getCfgValue(EveningTimeBox.Text, isLoading, table, 19, False)
        SharedState.getCfgValue(LookupComboBox.Text, isLoading, table, 11, False)
        SharedState.getCfgValue(CountryComboBox.Text, isLoading, table, 21, False)
        SharedState.getCfgValue(FirstOptionButton.Checked, isLoading, table, 12, True)
        SharedState.getCfgValue(ModeRadioThird.Checked, isLoading, table, 13, True)
        SharedState.getCfgValue(ModeRadioSecond.Checked, isLoading, table, 14, True)
        ' Saving happens only when isLoading is False, through updateTable on the same table that
        ' was read.
        If isLoading = True Then
        Else
            db.updateTable(table)
        End If
        If isLoading Then
            OnTrackSelectionChanged(Nothing, Nothing)
            Threading.Thread.Sleep(200)
        End If
    End Sub

    Private Sub OnIntervalKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IntTextBox.KeyPress
        Dim keyAscii As Short = Asc(e.KeyChar)
        If keyAscii = 13 Then
            ' Val gives the leading numeric part, so "4x" becomes 6 and "12.0" becomes "12".
            If Val(IntTextBox.Text) < 6 Then IntTextBox.Text = 6
            IntTextBox.Text = Val(IntTextBox.Text)

            ConfirmBox.Focus()
        End If
        e.KeyChar = Chr(keyAscii)
        ' Returning a zero character with Handled set drops the keystroke.
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub OnIntervalValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntTextBox.Leave
        If Val(IntTextBox.Text) < 6 Then IntTextBox.Text = 6
        IntTextBox.Text = Val(IntTextBox.Text)
        IntervalTimer.Enabled = True
        IntervalTimer.Interval = 60000
    End Sub

    Private Sub CheckCutoffTime()
        ' Exits when EnabledCheck is on while AutoAdvanceCheck is off.
        If EnabledCheck.Checked And Not AutoAdvanceCheck.Checked Then Exit Sub
        ' Runs only on the first call, because _autoPlayStarted stays True. The PautoPlay call is
        ' bracketed by stopping and restarting PlaybackTimer.
        If _autoPlayStarted = False Then _autoPlayStarted = True : PlaybackTimer.Stop() : _
        _autoPlayResult = My.Forms.pSHOWFILEINFO.PautoPlay() : PlaybackTimer.Start()
        ' Text shorter than 4 characters, such as "9:3", is skipped before parsing.
        If CutoffTimeBox.Text.Trim.Length < 4 Then Exit Sub
        Try
            _cutoffTime = TimeSpan.Parse(CutoffTimeBox.Text)
        Catch ex As Exception
            ExceptionMessageBox.exMessage(ex)
            Exit Sub
        End Try
        ' Cutoff times in the hour after midnight are ignored.
        If _cutoffTime.Hours < 1 Then Exit Sub
        ' For example, a cutoff of 20:00 (72000 s) at 19:53:00 (71580 s) gives 420, which falls in
        ' the default 310–432 window.
        Dim secondsLeft As Long = _cutoffTime.TotalSeconds - Now.TimeOfDay.TotalSeconds
        Dim upperLimit As Integer = 432
        Dim lowerLimit As Integer = 310
        ' When the file name contains the pooled text, the window widens to 480–750 seconds.
        If FileCombo.Text.ToUpper.Contains(StringPool.GetString(12058).ToUpper) Then
            upperLimit = 750
            lowerLimit = 480
        End If
        If secondsLeft < upperLimit And secondsLeft > lowerLimit Then
            CutoffTimeBox.Visible = True
            ConfirmCheckBox.Visible = True
            ConfirmCheckBox.Checked = True
            If ActiveCheckBox.Checked = True Then
                ' _isStopRequested makes the file from FirstButton play only once within the
                ' window.
                If _isStopRequested = False Then
                    LoadAndPlayFile(FirstButton.Text.Replace(StringPool.GetString(9713), ""))
                    _isStopRequested = True
                End If
            End If
        ElseIf secondsLeft > 5 And secondsLeft < 4000 Then
            CutoffTimeBox.Visible = True
            ConfirmCheckBox.Visible = True
            ConfirmCheckBox.Checked = True
        Else
            CutoffTimeBox.Visible = False
            ConfirmCheckBox.Visible = False
        End If
        If secondsLeft < 300 And secondsLeft >= 0 Then
            My.Forms.pSHOWFILEINFO.Close()
            Visible = True
            ShowOverlay()
        End If
        ' At 60–90 seconds before the cutoff, with playback under 10 s and a start still pending,
        ' the info form is shown once.
        If secondsLeft > 60 And secondsLeft < 90 And _player.GetCurentMilisecond < 10000 And _pendingStart = True Then
            _pendingStart = False
            If SharedState.IsLoaded Then
                My.Forms.pSHOWFILEINFO.Show()
            End If
        End If

        ' This covers 1 to 299 seconds after the cutoff. Auto mode is turned off, and StartIt runs
        ' only if the confirm box is still checked.
        If secondsLeft * -1 < 300 And secondsLeft < 0 And _player.GetCurentMilisecond < 10000 Then
            _autoModeDisabled = True
            If ConfirmCheckBox.Checked Then
                StartIt()
            End If
        End If
    End Sub

End Class
End Namespace
