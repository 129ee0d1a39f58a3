' Loads the rows of a chosen series into a shared table, shows the details of the selected row,
' and handles navigation, time entry and a few playback controls for the player form. FillGatha
' reads the series chosen in SecondaryCombo, loads its rows into SharedState.TempTable and binds
' FilterComboBox, TopicCombo and LookupComboBox to that one table, so one row index means the same
' row in all three. Each combo's change events lead to ShowRowDetails, which fills the labels from
' that row and then moves the other two combos to the same index. The _currentIndex field stops
' that syncing from running the work again. The next and previous buttons only move
' LookupComboBox, so they reach the display through the same path.
Namespace App
Partial Friend Class PlayerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice, so setting BookCombo from code
    ''' does not reload the series.
    ''' </summary>
    Private Sub HandleSeriesLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookCombo.SelectionChangeCommitted
        Fill_series()
    End Sub
    ''' <summary>
    ''' Rebuilds the shared row table for the selected series and rebinds the three row combos to
    ''' it; it is run again whenever SecondaryCombo or EnableCheckBox changes.
    ''' </summary>
    Public Sub FillGatha()
        Dim ser As Integer
        If (SecondaryCombo.SelectedIndex >= 0) Then
            ' Val reads only the leading number of the value, so text with no leading digits gives
            ' 0, which is treated like having nothing selected.
            ser = Val(SecondaryCombo.SelectedValue.ToString())
        Else
            ser = 0
        End If

        ' With no series chosen, the method returns before anything is cleared, so the combos keep
        ' the rows they already had.
        If ser = 0 Then Exit Sub

        Dim q As String

        Dim side As String = ""
        If (EnableCheckBox.Checked = True) Then
            side = "भाग : "
        End If

        q = "select * from series where disabled = 0 and series = " + ser.ToString() + side + " order by sort "

        ' The query text must be set on MainDb before getDataTable is called, because getDataTable
        ' fills dt2 from that text.
        SharedState.MainDb.queryString = q
        SharedState.TempTable.Clear()
        ' Resetting _currentIndex to -1 makes sure ShowRowDetails runs for row 0 of the new table,
        ' even when the old selection was also 0.
        _currentIndex = -1
        Dim dt2 As New DataTable
        SharedState.MainDb.getDataTable(dt2)

        ' All three combos are bound to this one copy, so moving to a row in any of them points to
        ' the same DataRow.
        SharedState.TempTable = dt2.Copy()
        FilterComboBox.DataSource = SharedState.TempTable
        If FilterComboBox.Items.Count > 0 Then FilterComboBox.SelectedIndex = 0
        FilterComboBox.ValueMember = "vyaktikatno"


        TopicCombo.DataSource = SharedState.TempTable
        TopicCombo.ValueMember = "vyaktikatitle"

        LookupComboBox.DataSource = SharedState.TempTable
        LookupComboBox.ValueMember = "Gathatitle"
        LookupComboBox.DisplayMember = "gathano"

        ' ShowRowDetails does nothing until all three combos have items, so selecting row 0 here,
        ' after the last binding, is what fills the labels for the new series.
        If LookupComboBox.Items.Count > 0 Then
            LookupComboBox.SelectedIndex = 0
        End If

        ' Processes waiting window messages so the new bindings and labels are drawn before
        ' control returns.
        Application.DoEvents()
    End Sub

    Private Sub HandleGathaRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondaryCombo.SelectedIndexChanged
        FillGatha()
    End Sub
    Private Sub OnReservedButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReservedButton1.Click
    End Sub

    ''' <summary>
    ''' Does nothing while the player is playing or paused; otherwise it moves one entry forward and
    ''' stops at the last one. For example, with 5 items at index 4 it returns without a change.
    ''' </summary>
    Private Sub OnNextClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        If _player.IsPlaying Or _player.Paused Then
            Exit Sub
        End If
        If LookupComboBox.SelectedIndex >= LookupComboBox.Items.Count - 1 Then
            Exit Sub
        End If
        LookupComboBox.SelectedIndex += 1
    End Sub
    Private Sub OnSeriesIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterComboBox.SelectedIndexChanged
        ShowRowDetails(FilterComboBox.SelectedIndex)
    End Sub
    Private Sub OnTrackIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LookupComboBox.SelectedIndexChanged
        ShowRowDetails(LookupComboBox.SelectedIndex)
    End Sub
    ''' <summary>
    ''' This event and SelectedIndexChanged both fire for the same change, and the second call
    ''' returns at once because _currentIndex already matches.
    ''' </summary>
    Private Sub OnTrackSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LookupComboBox.SelectedValueChanged
        ShowRowDetails(LookupComboBox.SelectedIndex)
    End Sub
    Private Sub OnChapterIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopicCombo.SelectedIndexChanged
        ShowRowDetails(TopicCombo.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Fills the labels and PlayButton3 from row index of SharedState.TempTable and then moves all
    ''' three row combos to that index. Setting those combos fires their change events, which call
    ''' back into this method with the same index; those calls return at once because _currentIndex
    ''' was set first.
    ''' </summary>
    Private Sub ShowRowDetails(ByVal index As Integer)
        If index = _currentIndex Then Exit Sub

        ' Rows are read only when all three combos have items. When index is -1, no labels change,
        ' but the combos are still set to -1.
        If (FilterComboBox.Items.Count > 0 And LookupComboBox.Items.Count > 0 And TopicCombo.Items.Count > 0) Then
            _currentIndex = index
            Dim show As String = ""
            Dim indx As String = ""
            Dim vishesh As String = ""

            Try

                If (index >= 0) Then
                    ' Each time a row is shown, AutoAdvanceCheck is turned on, even if the user
                    ' turned it off.
                    If AutoAdvanceCheck.Checked = False Then
                        AutoAdvanceCheck.Checked = True
                    End If


                    ' A value above 100 gives the green "historyMode" label. For example, 150
                    ' gives historyMode, while 100 or a non-numeric value (which Val reads as 0)
                    ' gives "LiveMode".
                    If Val(SharedState.TempTable.Rows(index)("GathaKatSorting").ToString()) > 100 Then
                        InfoLabel3.Text = "historyMode"
                        InfoLabel3.ForeColor = Color.Green
                    Else
                        InfoLabel3.Text = "LiveMode"
                        InfoLabel3.ForeColor = Color.Maroon
                    End If
                    ' The series column uses the same cutoff: above 100 shows "discourse", and
                    ' anything else shows "others".
                    If Val(SharedState.TempTable.Rows(index)("series").ToString()) > 100 Then
                        HintLabel.Text = "discourse"
                        HintLabel.ForeColor = Color.Green
                    Else
                        HintLabel.Text = "others"
                        HintLabel.ForeColor = Color.Maroon
                    End If


                    show = SharedState.TempTable.Rows(index)("vyaktikatitle").ToString()
                    If show = "0" Then
                        show = "0"
                    Else
                        show = ""
                    End If
                    DurationLabel2.Text = "प्रवचनकार: " + show
                    TimeLabel.Text = "गाथा / श्लोक : "

                    indx = SharedState.TempTable.Rows(index)("brif").ToString().Trim()

                    If indx = "" Or indx = "-" Then

                        TimeLabel.Text &= ""
                        TimeLabel.ForeColor = Color.Maroon
                    Else
                        TimeLabel.Text &= ""
                        TimeLabel.ForeColor = Color.Green
                    End If
                    vishesh = SharedState.TempTable.Rows(index)("onomatopoeia").ToString()
                    ' The three labels are made visible again first, so a row marked "-" that hid
                    ' them earlier does not keep them hidden for the next row.
                    If TimeLabel.Visible = False Then
                        TimeLabel.Visible = True
                    End If
                    If DurationLabel2.Visible = False Then
                        DurationLabel2.Visible = True
                    End If
                    If HintLabel.Visible = False Then
                        HintLabel.Visible = True
                    End If


                    ' An "onomatopoeia" value of exactly "-" hides the detail labels, shows the
                    ' no-information text and disables playing. Any other value, including an
                    ' empty one, enables PlayButton3.
                    If vishesh = "-" Then
                        TimeLabel.Visible = False
                        DurationLabel2.Visible = False
                        HintLabel.Visible = False

                        InfoLabel3.Text = "इस श्रेणी में कोई सूचना उपलब्ध नहीं है।"


                        PlayButton3.Enabled = False
                    Else
                        PlayButton3.Enabled = True
                    End If

                End If
            Catch ex As Exception
            End Try

            LookupComboBox.SelectedIndex = index
            TopicCombo.SelectedIndex = index
            FilterComboBox.SelectedIndex = index

        End If

    End Sub
    ''' <summary>
    ''' Entering the group by focus and clicking it with the mouse both set its height to a fixed
    ''' 150.
    ''' </summary>
    Private Sub CollapsePanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsGroup3.Enter
        OptionsGroup3.Height = 150
    End Sub
    Private Sub CollapsePanelOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptionsGroup3.MouseClick

        OptionsGroup3.Height = 150
    End Sub
    Private Sub OnTimeTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstTextBox.TextChanged, SecondTextBox.TextChanged, ThirdTextBox.TextChanged, FourthTextBox.TextChanged, FifthTextBox.TextChanged, SixthTextBox.TextChanged, SeventhTextBox.TextChanged, EighthTextBox.TextChanged
    End Sub


    Private Sub OnEnableCheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableCheckBox.CheckedChanged
        FillGatha()
    End Sub

    Private Sub OnBassChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BassTrackBar.ValueChanged
        _player.VolumeBass = BassTrackBar.Value
    End Sub
    Private Sub OnTrebleScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrebleTrackBar.Scroll
    End Sub
    Private Sub OnTrebleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrebleTrackBar.ValueChanged
        _player.VolumeTreble = TrebleTrackBar.Value
    End Sub
    Private Sub OnBassScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BassTrackBar.Scroll
    End Sub
    Private Sub OnMuteToggled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MuteCheckBox.CheckedChanged
        _player.MuteAll = MuteCheckBox.Checked
    End Sub



    Private Sub OnDefaultClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultButton.Click
    End Sub

    Private Sub OnStartTimerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PravachanStartButton.Click
        PlaybackTimer.Enabled = True
        PlaybackTimer.Start()
    End Sub
    ''' <summary>
    ''' Runs when _pdfViewerProcess exits: it starts PlaybackTimer at a one-second interval and
    ''' disposes PlayerProcess.
    ''' </summary>
    Private Sub StartClockAndDispose(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pdfViewerProcess.Exited
        PlaybackTimer.Enabled = True
        PlaybackTimer.Start()

        PlaybackTimer.Interval = 1000
        PlayerProcess.Dispose()

    End Sub
    Private Sub OnOutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles _pdfViewerProcess.OutputDataReceived

    End Sub
    ''' <summary>
    ''' A value that Val reads as 0 clears the box and skips the rest. For example, "0:30" is
    ''' cleared because Val stops at ':', while "18:30" gives 18 and goes on to TimeSpan.Parse.
    ''' </summary>
    Private Sub OnEveningTimeEntered(ByVal sender As Object, ByVal e As System.EventArgs) Handles EveningTimeBox.Leave


        If Val(EveningTimeBox.Text) = 0 Then
            EveningTimeBox.Text = ""
            Exit Sub
        End If
        Try
            _cutoffTime = TimeSpan.Parse(EveningTimeBox.Text)
        Catch ex As Exception
            ' On a parse failure the error is shown, _cutoffTime keeps its earlier value, and the
            ' steps below still run with that value.
            ExceptionMessageBox.exMessage(ex)
        End Try

        ' Before noon CutoffTimeBox shows the MorningTimeBox time; from noon on it shows the
        ' EveningTimeBox time.
        If Now.TimeOfDay.TotalHours < 12 Then
            CutoffTimeBox.Text = MorningTimeBox.Text
        Else
            CutoffTimeBox.Text = EveningTimeBox.Text
        End If


        ' The warning appears for an evening time below 12 hours, such as "09:00". "12:00" gives
        ' exactly 12 and shows no warning.
        If _cutoffTime.TotalHours < 12 Then
            MsgBox("PM में बदलो।")
        End If

    End Sub

    ''' <summary>
    ''' Works the same way as the evening handler: zero-like text is cleared, the text is parsed
    ''' into _cutoffTime, and CutoffTimeBox is chosen by the current clock.
    ''' </summary>
    Private Sub OnMorningTimeEntered(ByVal sender As Object, ByVal e As System.EventArgs) Handles MorningTimeBox.Leave
        If Val(MorningTimeBox.Text) = 0 Then
            MorningTimeBox.Text = ""
            Exit Sub
        End If
        Try
            _cutoffTime = TimeSpan.Parse(MorningTimeBox.Text)
        Catch ex As Exception
            ExceptionMessageBox.exMessage(ex)
        End Try

        ' The box chosen depends on the current time of day, not on which box was just edited.
        If Now.TimeOfDay.TotalHours < 12 Then
            CutoffTimeBox.Text = MorningTimeBox.Text
        Else
            CutoffTimeBox.Text = EveningTimeBox.Text
        End If

        ' Warns only above 12 hours. For example, "13:00" warns, while "12:00" (exactly 12) does
        ' not.
        If _cutoffTime.TotalHours > 12 Then
            MsgBox("AM में बदलो।")
        End If
    End Sub

    ''' <summary>
    ''' Both buttons flip the details panel's visibility, and both leave FileCombo enabled after
    ''' every click.
    ''' </summary>
    Private Sub OnTogglePanelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSetupButton.Click, CloseButton.Click
        DetailsGroup2.Visible = Not DetailsGroup2.Visible
        FileCombo.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the folder of the current file in the system's file browser.
    ''' </summary>
    Public Sub onlyFolder()
        ' The folder is taken from the player's current filename, so it depends on a file having
        ' been loaded.
        Process.Start(System.IO.Path.GetDirectoryName(_player.filename))
    End Sub

    Sub stopCalled()
        _player.Stop()
    End Sub

    ''' <summary>
    ''' Stops playback and the timer, brings the form to the front and clears the auto-time and
    ''' different-audio flags.
    ''' </summary>
    Private Sub OnStopClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopMenuItem2.Click
        _player.Stop()
        PlaybackTimer.Stop()
        Me.Activate()
        _autoTimeEnabled = False

        _diffAudio = False
        ' When fewer than 3 entries are loaded, the series list is reloaded. The handler is called
        ' directly with Nothing arguments because it does not use them.
        If LookupComboBox.Items.Count < 3 Then
            HandleSeriesLoad(Nothing, Nothing)

        End If
        If EnabledCheck.Checked = True Then
            Try
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub OnInfoLabelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoLabel3.Click

    End Sub
    Private Sub OnOpenFolderClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        onlyFolder()
        MsgBox("अब फाईल पर डबल क्लिक करें या आगे बड़ने के लिए Next पर क्लिक करे ..")


    End Sub
    Private Sub OnShashtraPdfClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShashtraPdfButton.Click

    End Sub
    Private Sub OnOverlayClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverlayButton.Click

    End Sub
    ''' <summary>
    ''' Advances one entry unless already at the last, then sets NextItemButton from the new
    ''' position. For example, with 5 items, going from 3 to 4 disables it. Previous is always
    ''' enabled afterwards.
    ''' </summary>
    Private Sub OnNextItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextItemButton.Click, NextPravachanMenuItem.Click
        If LookupComboBox.SelectedIndex < LookupComboBox.Items.Count - 1 Then
            LookupComboBox.SelectedIndex += 1
        End If
        If LookupComboBox.SelectedIndex >= LookupComboBox.Items.Count - 1 Then
            NextItemButton.Enabled = False
        Else
            NextItemButton.Enabled = True
        End If

        PreviousItemButton.Enabled = True
    End Sub
    Private Sub OnPreviousItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousItemButton.Click, PreviousButton.Click, PreviousPravachanMenuItem.Click
        If LookupComboBox.SelectedIndex > 0 Then LookupComboBox.SelectedIndex -= 1
        ' PreviousItemButton is disabled once the selection reaches the first entry (index 0) or below.
        If LookupComboBox.SelectedIndex < 1 Then
            PreviousItemButton.Enabled = False
        Else
            PreviousItemButton.Enabled = True
        End If
        ' After any move back there is always a later entry, so Next is turned on again.
        NextItemButton.Enabled = True
    End Sub
    Private Sub OnBookIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookCombo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs only when EnabledCheck is ticked. A disposed viewer form is replaced with a new one
    ''' before a PDF is opened for the track.
    ''' </summary>
    Private Sub OpenPdfViewer()
        If EnabledCheck.Checked = False Then
            Exit Sub
        End If
        If _openPdfForm.IsDisposed Then
            _openPdfForm = New PravachanPlayer.frmOpenPDF("")
        End If
        OpenPdfForTrack("")
    End Sub
    ''' <summary>
    ''' Both menu items put their own caption on ApplyButton and then click it in code, so
    ''' ApplyButton's Click handler runs with that caption before the settings are reloaded.
    ''' sender.Text is late-bound because sender is typed as Object.
    ''' </summary>
    Private Sub OnStutiMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SamaysaarStutiBahenshreeMenuItem.Click, SamaysaarStutiGohilMenuItem.Click
        ApplyButton.Text = CStr(sender.Text)
        ApplyButton.PerformClick()
        LoadSettings(False)
    End Sub
    ''' <summary>
    ''' Works the same way for FirstButton: the clicked menu item's caption is copied onto it before
    ''' its click is simulated and the settings are reloaded.
    ''' </summary>
    Private Sub OnMangalacharanMenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MangalacharanBahenshreeMenuItem.Click, MangalacharanGurudevMenuItem.Click
        FirstButton.Text = CStr(sender.Text)
        FirstButton.PerformClick()
        LoadSettings(False)
    End Sub
    Private Sub OnShowMixerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeControlMenuItem.Click, VolumeControlTwoMenuItem.Click
        ShowMixer()
    End Sub
End Class
End Namespace
