' Runs a media player form's playback cycle. On each timer tick it reads the player's position,
' updates the status text, runs cue checks on the position in minutes, and then either turns the
' document page to follow playback or redisplays it. Button clicks map a property of the clicked
' control to a start name, and LoadAndPlayFile fetches that file into a temp folder when it is
' missing, then opens it, plays it and closes it. Fields such as _playbackStarted, _lastPositionMs
' and _isTurningPage carry state from one tick to the next. Two modules follow: one writes a
' timing log when enabled, and one gives cached access to bitmap resources.
Option Explicit On
Imports System.Threading
Imports System.Diagnostics
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.FileIO
Imports System.Text.RegularExpressions.Regex
Imports Microsoft.VisualBasic
Imports Atalasoft.Imaging

Imports System.Text
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.ImageProcessing.Channels
Imports Atalasoft.Imaging.ImageProcessing.Color
Imports Atalasoft.Imaging.ImageProcessing.Document
Imports Atalasoft.Imaging.ImageProcessing.Effects
Imports Atalasoft.Imaging.ImageProcessing.Drawing
Imports Atalasoft.Imaging.ImageProcessing.Transform

Namespace App
    Partial Friend Class PlayerForm
        Inherits System.Windows.Forms.Form
        ''' <summary>
        ''' Handles every PlaybackTimer tick. The position is read once into _playbackPosition, and
        ''' every later branch in the tick uses that stored value, so all checks in one tick agree
        ''' on the position.
        ''' </summary>
        Private Sub UpdatePlaybackState(sender As Object, e As System.EventArgs) Handles PlaybackTimer.Tick
            Dim CURRENT_POSITION As Double
            Dim hasPage As Boolean
            Logger.debugLog(StringPool.GetString(14358))
            UpdatePlaybackDisplay()
            Logger.debugLog(StringPool.GetString(14361))
            ConfigValues.CurrentPosition = _player.currentPositionString()
            LogDebug(StringPool.GetString(14364) & ConfigValues.CurrentPosition)
            ' While auto-advance is checked, IntervalTimer is stopped again on every tick, so it
            ' cannot stay running.
            IF AutoAdvanceCheck.Checked THEN
                Logger.debugLog(StringPool.GetString(14417))
                IntervalTimer.Stop()
            END IF
            Logger.debugLog(StringPool.GetString(14424))
            IF NOT _player.IsPaused() THEN
                ' The label shows the file name plus at most one suffix. The _autoTimeEnabled text
                ' wins over the _diffAudio text, and with neither flag set nothing is appended.
                ' While paused the label is left as it was.
                StatusLabel2.Text = System.IO.Path.GetFileName(_player.filename) & IIf(_autoTimeEnabled, StringPool.GetString(14427), IIf(_diffAudio, StringPool.GetString(14462), ""))
            END IF
            RefreshAutoMode()
            _playbackPosition = _player.GetCurentMilisecond()
            IF Not _playbackStarted AND _playbackPosition < 1 AND Now.Minute / 10 = 1 THEN
                IF Not _autoPlayStarted AND Not ConfirmCheckBox.Visible THEN
                    _autoPlayStarted = TRUE
                END IF
            END IF
            ' Converts the position to minutes, e.g. 90000 ms / 60000 = 1.5. The cue checks and
            ' FollowPlaybackPosition all receive this minute value, not milliseconds.
            CURRENT_POSITION = _playbackPosition / 60000
            CheckCueThreshold(CURRENT_POSITION)
            Logger.debugLog(StringPool.GetString(14499))
            IF AutoPlayCheck.Checked THEN
                Logger.debugLog(StringPool.GetString(14502))
                ' StartPlayback runs only when the position has moved since its last call. Because
                ' _lastPositionMs is saved first, a position stuck at, say, 5000 ms triggers it
                ' once rather than on every tick.
                IF _playbackStarted AND Not (_playbackPosition = _lastPositionMs) THEN
                    LogDebug(StringPool.GetString(14505))
                    _lastPositionMs = _playbackPosition
                    StartPlayback()
                END IF
            END IF
            ApplyPositionCue(CURRENT_POSITION)
            EmptyHandler()
            ' A position below 1 ms counts as stopped. Unless EnabledCheck is checked, a started
            ' playback is stopped once, and clearing _playbackStarted stops later zero-position
            ' ticks from repeating the stop. Any positive position shows the file info instead.
            IF _playbackPosition < 1 THEN
                Logger.debugLog(StringPool.GetString(14502))
                IF Not EnabledCheck.Checked THEN
                    IF _playbackStarted THEN
                        _playbackStarted = FALSE
                        Logger.debugLog(StringPool.GetString(14524))
                        StopIt()
                        StatusLabel.Text = StringPool.GetString(14527)
                        ' My.Forms creates the default instance of that form if none exists yet,
                        ' so this line can create it.
                        My.Forms.pSHOWFILEINFO.TimeLabel.Text = TimeOfDay()
                    END IF
                END IF
            ELSE
                ShowFileInfo()
            END IF

            IF EnabledCheck.Checked Or AutoAdvanceCheck.Checked THEN
                Logger.debugLog(StringPool.GetString(14556))
                ClearScratch()
            END IF
            ' hasPage ends true when either a viewer image or a database table is present. An
            ' exception while probing the viewer only counts as "no image", and the database check
            ' below can still set it.
            hasPage = FALSE
            Try
                Logger.debugLog(StringPool.GetString(14559))
                If _openPdfForm.ImageViewer IsNot Nothing Then
                    Logger.debugLog(StringPool.GetString(12075))
                    If _openPdfForm.ImageViewer.Image IsNot Nothing Then hasPage = TRUE
                END IF
            Catch EX As Exception
                hasPage = FALSE
            END Try
            ' This check sits outside the Try, so an exception raised here leaves the tick
            ' handler.
            If PageUtilities.Database IsNot Nothing Then
                Logger.debugLog(StringPool.GetString(12075))
                If PageUtilities.Database.dt IsNot Nothing Then
                    hasPage = TRUE
                    Logger.debugLog(StringPool.GetString(14564))
                End If
            END IF

            ' Page following needs all four conditions; otherwise showPDF1 runs on this tick
            ' instead. VB's And evaluates every operand, so IsPaused and IsDisposed are read on
            ' every tick, whatever the checkbox state.
            If AutoAdvanceCheck.Checked And Not _player.IsPaused() And hasPage And Not _openPdfForm.IsDisposed Then
                Logger.debugLog(StringPool.GetString(14569))
                ' Disabling the timer stops further ticks while the page changes, and _isTurningPage
                ' guards FollowPlaybackPosition itself. The timer is switched back on whether or not the
                ' call ran.
                PlaybackTimer.Enabled = FALSE
                IF Not _isTurningPage THEN
                    Logger.debugLog(StringPool.GetString(14574) & CURRENT_POSITION.ToString)
                    _isTurningPage = TRUE
                    FollowPlaybackPosition(CURRENT_POSITION)
                    _isTurningPage = FALSE
                    Logger.debugLog(StringPool.GetString(14581))
                END IF
                Logger.debugLog(StringPool.GetString(14586))
                PlaybackTimer.Enabled = True
            Else
                Logger.debugLog(StringPool.GetString(14591))
                showPDF1()
            END IF

        End Sub

        ''' <summary>
        ''' _retryCount goes back to zero whenever StatusLabel's text changes, for example when the
        ''' tick handler or LoadAndPlayFile writes to it.
        ''' </summary>
        Private Sub ResetCounter(sender As Object, e As System.EventArgs) Handles StatusLabel.TextChanged

            _retryCount = 0
        End Sub


        Private Sub OnFormShown(sender As Object, e As System.EventArgs) Handles Me.Shown
            ' The form is maximized first, so the header sizes below come from the maximized
            ' window.
            WindowState = FormWindowState.Maximized
            Activate()
            ' Outside a debugger the auto-advance and loop checkboxes are hidden, so users can
            ' change them only while debugging.
            if Not System.Diagnostics.Debugger.IsAttached then
                AutoAdvanceCheck.Visible = false
                LoopCheckBox.Visible = false
            End If
            ' For example, a 1400 by 1000 form gives a 200 by 200 header panel. CInt rounds any
            ' fraction to the nearest whole number.
            HeaderPanel.Width = CInt(Width / 7)
            HeaderPanel.Height = CInt(Height / 5)
        End Sub



        ''' <summary>
        ''' Shared by three buttons. CallByName reads, by a pooled property name, a property of
        ''' whichever control raised the click, and the value is upper-cased before matching. Each
        ''' Case group maps to one start name. An unmatched value is copied to the clipboard, shown
        ''' to the user and written into ApplyButton's text, and LoadAndPlayFile still runs with an
        ''' empty start name, which becomes just the pooled suffix.
        ''' </summary>
        Private Sub PlayRecordingForCaption(sender As Object, e As System.EventArgs) Handles FirstButton.Click, QcButton.Click, ApplyButton.Click
            Dim filename As String
            filename = CallByName(sender, StringPool.GetString(14596), CallType.Get).ToString.ToUpper
            Dim strStartUrl As String
            strStartUrl = ""
            Select Case (filename)
                Case StringPool.GetString(14605), StringPool.GetString(14634), StringPool.GetString(14653), StringPool.GetString(14672)
                    strStartUrl = StringPool.GetString(15228)
                Case StringPool.GetString(14703), StringPool.GetString(14730), StringPool.GetString(14747)
                    strStartUrl = StringPool.GetString(15295)
                Case StringPool.GetString(14764), StringPool.GetString(14801), StringPool.GetString(14838)
                    strStartUrl = StringPool.GetString(15356)
                Case StringPool.GetString(14871), StringPool.GetString(14906), StringPool.GetString(14941)
                    strStartUrl = StringPool.GetString(15421)
                Case StringPool.GetString(14972), StringPool.GetString(15015), StringPool.GetString(15060)
                    strStartUrl = StringPool.GetString(15486)
                Case StringPool.GetString(15103), StringPool.GetString(15144), StringPool.GetString(15187)
                    strStartUrl = StringPool.GetString(15553)
                Case Else
                    Clipboard.SetText(filename)
                    MsgBox(filename & StringPool.GetString(15620), MsgBoxStyle.OkOnly)
                    Me.ApplyButton.Text = StringPool.GetString(15645) & filename
            End Select

            LoadAndPlayFile(strStartUrl)
        End Sub

        ''' <summary>
        ''' Upper-cases the name and appends a pooled suffix, stops the other player and clears
        ''' _playbackStarted, then looks for the file in the temp backup folder. A missing file is
        ''' fetched into that path with getFileMp3. If it is still absent afterwards, the user is
        ''' told and nothing is opened.
        ''' </summary>
        Private Sub LoadAndPlayFile(ByVal fileName As String)
            fileName = fileName.ToUpper & StringPool.GetString(15666)
            _player.Stop()
            _playbackStarted = False
            Dim filePath As String = SharedState.TempBackupFolder & fileName
            If Not System.IO.File.Exists(filePath) Then
                SharedState.getFileMp3(fileName, StringPool.GetString(15675), filePath, SharedState.ConfigDbPath)
                Application.DoEvents()
            End If
            If Not System.IO.File.Exists(filePath) Then
                MsgBox(StringPool.GetString(15692) & fileName)
                Exit Sub
            End If
            ' Any file already open in PrimaryPlayer is closed before the new one is opened, and
            ' DoEvents lets pending UI messages run in between.
            PrimaryPlayer.Close()
            Application.DoEvents()
            StatusLabel.Text = System.IO.Path.GetFileNameWithoutExtension(fileName)

            PrimaryPlayer.Open(filePath)

            ' Under a debugger the file is opened and its name shown, but Play is never called.
            ' Otherwise Play runs with wait set and the form's handle. In both cases the player is
            ' closed at the end, so under a debugger the file is opened and closed without
            ' playing.
            If System.Diagnostics.Debugger.IsAttached Then
                PrimaryPlayer.wait = False
                InfoLabel3.Text = StringPool.GetString(15727) & fileName

                Application.DoEvents()

            Else
                PrimaryPlayer.wait = True
                PrimaryPlayer.Play(Handle)
            End If
            PrimaryPlayer.Close()
        End Sub

        ''' <summary>
        ''' Parameterized read-only property that only forwards to GetAllControls.
        ''' </summary>
        Private ReadOnly Property AllControls(parent As Control) As IEnumerable(Of Control)
            Get
                Return GetAllControls(parent)
            End Get
        End Property

        ''' <summary>
        ''' Every control inside parent, at any depth.
        ''' </summary>
        Private Function GetAllControls(parent As Control) As IEnumerable(Of Control)
            ' Each child's descendants come first, then the direct children, so deeper controls
            ' come before their parents. For a parent holding A, where A holds B, the result is B
            ' then A. Nothing is cached, so enumerating the result again walks the tree again.
            Dim children As IEnumerable(Of Control) = parent.Controls.Cast(Of Control)()
            Return children.SelectMany(Function(c) GetAllControls(c)).Concat(children)
        End Function
    End Class

    ''' <summary>
    ''' Every call returns at once unless LoggingEnabled is true. swStart starts the stopwatch,
    ''' resets the counter and overwrites the log file, and swList appends one numbered line.
    ''' Stopwatch.Start does not reset elapsed time, so a second swStart keeps counting from the
    ''' earlier run.
    ''' </summary>
    Module StopwatchLog
        Dim sw As New Stopwatch()
        Dim swcounter As Integer = 0
        Public LoggingEnabled As Boolean = False
        ''' <summary>
        ''' The path is built once, when the module is first used.
        ''' </summary>
        Dim swpath As String = Application.CommonAppDataPath & StringPool.GetString(50764)
        Public sub swStart()
            if LoggingEnabled = FALSE THEN Exit Sub
            sw.Start()
            swcounter = 0
            System.IO.File.WriteAllText(swpath, StringPool.GetString(18326))
        End Sub
        Public sub swList(txt1 As String)
            if LoggingEnabled = FALSE THEN Exit Sub
            swcounter += 1
            ' Milliseconds are turned into seconds, so 2500 becomes 2.5, and swcounter numbers the
            ' entries from 1 after each swStart.
            System.IO.File.AppendAllText(swpath, (sw.ElapsedMilliseconds / 1000).ToString & StringPool.GetString(50751) & swcounter & StringPool.GetString(11197) & txt1 & StringPool.GetString(10190))
        End Sub
    End Module

    ''' <summary>
    ''' Strongly typed bitmap access. The ResourceManager is created on first use and then reused,
    ''' and each bitmap property asks it for an object by a pooled resource name, using the Culture
    ''' setting.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources2

        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' While this is Nothing, lookups use the current thread's UI culture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(Resources2.resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringPool.GetString(1), GetType(Resources2).Assembly)
                    Resources2.resourceMan = temp
                End If
                Return Resources2.resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return Resources2.resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                Resources2.resourceCulture = value
            End Set
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Paly() As System.Drawing.Bitmap
            Get
                ' GetObject gives Nothing when no resource has that name, and CType then returns
                ' Nothing rather than throwing. A resource of another type makes the cast throw.
                Dim obj As Object = Resources2.ResourceManager.GetObject(StringPool.GetString(52), Resources2.resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property temp8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources2.ResourceManager.GetObject(StringPool.GetString(61), Resources2.resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property temp81() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources2.ResourceManager.GetObject(StringPool.GetString(72), Resources2.resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property TEMPSKIN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources2.ResourceManager.GetObject(StringPool.GetString(85), Resources2.resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
