Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    ' Controls that the handlers name and no other partial file declares.
    Friend WithEvents EighthTextBox As TextBox
    Friend WithEvents DefaultButton As Glass.GlassButton
    Friend WithEvents ReservedButton1 As Glass.GlassButton
    Friend WithEvents AutoEnhanceButton As Glass.GlassButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'Only the controls that the form's code uses are created here.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MainContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MangalacharanBahenshreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MangalacharanGurudevMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SamaysaarStutiBahenshreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SamaysaarStutiGohilMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GurudevStutiGohilMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GurudevStutiBahenshreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupOptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextPravachanMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousPravachanMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeControlTwoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QcmdfMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitAndShutdownMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PausePlayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Rewind30SecondsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Forward30SecondsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Rewind5MinutesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Forward5MinutesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeControlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitProgramMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlaybackTimer = New System.Windows.Forms.Timer(Me._components)
        Me.IntervalTimer = New System.Windows.Forms.Timer(Me._components)
        Me.SecondTimer = New System.Windows.Forms.Timer(Me._components)
        Me._pdfViewerProcess = New System.Diagnostics.Process()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel3 = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.PauseButton = New Glass.GlassButton()
        Me.RewindButton2 = New Glass.GlassButton()
        Me.StopPlaybackButton = New Glass.GlassButton()
        Me.ExitAllButton2 = New Glass.GlassButton()
        Me.FrameGroupBox = New System.Windows.Forms.GroupBox()
        Me.Int2Label = New System.Windows.Forms.Label()
        Me.IntTextBox = New System.Windows.Forms.TextBox()
        Me.BookCombo = New System.Windows.Forms.ComboBox()
        Me.SecondaryCombo = New System.Windows.Forms.ComboBox()
        Me.ShowSetupButton = New Glass.GlassButton()
        Me.OpenButton = New Glass.GlassButton()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.TopicCombo = New System.Windows.Forms.ComboBox()
        Me.PreviousItemButton = New Glass.GlassButton()
        Me.LookupComboBox = New System.Windows.Forms.ComboBox()
        Me.NextItemButton = New Glass.GlassButton()
        Me.PlayButton3 = New Glass.GlassButton()
        Me.InfoLabel3 = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.DurationLabel2 = New System.Windows.Forms.Label()
        Me.CutoffTimeBox = New System.Windows.Forms.MaskedTextBox()
        Me.ConfirmCheckBox = New System.Windows.Forms.CheckBox()
        Me.InfoLabel2 = New System.Windows.Forms.Label()
        Me.ScrollBar = New System.Windows.Forms.HScrollBar()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.ConfirmBox = New System.Windows.Forms.TextBox()
        Me.AutoAdvanceCheck = New System.Windows.Forms.CheckBox()
        Me.AutoPlayCheck = New System.Windows.Forms.CheckBox()
        Me.EnabledCheck = New System.Windows.Forms.CheckBox()
        Me.LoopCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionsGroup3 = New System.Windows.Forms.GroupBox()
        Me.FirstOptionButton = New System.Windows.Forms.RadioButton()
        Me.ModeRadioSecond = New System.Windows.Forms.RadioButton()
        Me.ModeRadioThird = New System.Windows.Forms.RadioButton()
        Me.OverlayButton = New Glass.GlassButton()
        Me.RewindButton = New Glass.GlassButton()
        Me.BackwardButton = New Glass.GlassButton()
        Me.PauseButton2 = New Glass.GlassButton()
        Me.ForwardButton = New Glass.GlassButton()
        Me.AdvanceButton2 = New Glass.GlassButton()
        Me.StopPlaybackButton2 = New Glass.GlassButton()
        Me.QuitButton = New Glass.GlassButton()
        Me.ExitAllButton = New Glass.GlassButton()
        Me.PreviousButton = New Glass.GlassButton()
        Me.NextButton = New Glass.GlassButton()
        Me.PravachanStartButton = New Glass.GlassButton()
        Me.AutoEnhanceButton = New Glass.GlassButton()
        Me.ShashtraPdfButton = New Glass.GlassButton()
        Me.DefaultButton = New Glass.GlassButton()
        Me.ReservedButton1 = New Glass.GlassButton()
        Me.DetailsGroup2 = New System.Windows.Forms.GroupBox()
        Me.FileCombo = New System.Windows.Forms.ComboBox()
        Me.CountryComboBox = New System.Windows.Forms.ComboBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.CloseButton = New Glass.GlassButton()
        Me.AutoPlayCheckBox = New System.Windows.Forms.CheckBox()
        Me.HiddenCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.FullscreenCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.HindiGujCheck = New System.Windows.Forms.CheckBox()
        Me.RepeatCheckBox = New System.Windows.Forms.CheckBox()
        Me.MuteCheckBox = New System.Windows.Forms.CheckBox()
        Me.MorningTimeBox = New System.Windows.Forms.MaskedTextBox()
        Me.EveningTimeBox = New System.Windows.Forms.MaskedTextBox()
        Me.QcButton = New Glass.GlassButton()
        Me.FirstButton = New Glass.GlassButton()
        Me.ApplyButton = New Glass.GlassButton()
        Me.TrebleTrackBar = New System.Windows.Forms.TrackBar()
        Me.BassTrackBar = New System.Windows.Forms.TrackBar()
        Me.FirstTextBox = New System.Windows.Forms.TextBox()
        Me.SecondTextBox = New System.Windows.Forms.TextBox()
        Me.ThirdTextBox = New System.Windows.Forms.TextBox()
        Me.FourthTextBox = New System.Windows.Forms.TextBox()
        Me.FifthTextBox = New System.Windows.Forms.TextBox()
        Me.SixthTextBox = New System.Windows.Forms.TextBox()
        Me.SeventhTextBox = New System.Windows.Forms.TextBox()
        Me.EighthTextBox = New System.Windows.Forms.TextBox()
        Me.MainContextMenu.SuspendLayout()
        Me.SecondContextMenu.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.FrameGroupBox.SuspendLayout()
        Me.OptionsGroup3.SuspendLayout()
        Me.DetailsGroup2.SuspendLayout()
        CType(Me.TrebleTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BassTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainContextMenu
        '
        Me.MainContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {
            Me.MangalacharanBahenshreeMenuItem, Me.MangalacharanGurudevMenuItem,
            Me.SamaysaarStutiBahenshreeMenuItem, Me.SamaysaarStutiGohilMenuItem,
            Me.GurudevStutiGohilMenuItem, Me.GurudevStutiBahenshreeMenuItem, Me.SetupOptionsMenuItem,
            Me.NextPravachanMenuItem, Me.PreviousPravachanMenuItem, Me.VolumeControlTwoMenuItem,
            Me.QcmdfMenuItem, Me.ExitAndShutdownMenuItem})
        Me.MainContextMenu.Name = "MainContextMenu"
        '
        'MangalacharanBahenshreeMenuItem
        '
        Me.MangalacharanBahenshreeMenuItem.Name = "MangalacharanBahenshreeMenuItem"
        '
        'MangalacharanGurudevMenuItem
        '
        Me.MangalacharanGurudevMenuItem.Name = "MangalacharanGurudevMenuItem"
        '
        'SamaysaarStutiBahenshreeMenuItem
        '
        Me.SamaysaarStutiBahenshreeMenuItem.Name = "SamaysaarStutiBahenshreeMenuItem"
        '
        'SamaysaarStutiGohilMenuItem
        '
        Me.SamaysaarStutiGohilMenuItem.Name = "SamaysaarStutiGohilMenuItem"
        '
        'GurudevStutiGohilMenuItem
        '
        Me.GurudevStutiGohilMenuItem.Name = "GurudevStutiGohilMenuItem"
        '
        'GurudevStutiBahenshreeMenuItem
        '
        Me.GurudevStutiBahenshreeMenuItem.Name = "GurudevStutiBahenshreeMenuItem"
        '
        'SetupOptionsMenuItem
        '
        Me.SetupOptionsMenuItem.Name = "SetupOptionsMenuItem"
        Me.SetupOptionsMenuItem.Text = "Setup options"
        '
        'NextPravachanMenuItem
        '
        Me.NextPravachanMenuItem.Name = "NextPravachanMenuItem"
        Me.NextPravachanMenuItem.Text = "Next pravachan"
        '
        'PreviousPravachanMenuItem
        '
        Me.PreviousPravachanMenuItem.Name = "PreviousPravachanMenuItem"
        Me.PreviousPravachanMenuItem.Text = "Previous pravachan"
        '
        'VolumeControlTwoMenuItem
        '
        Me.VolumeControlTwoMenuItem.Name = "VolumeControlTwoMenuItem"
        Me.VolumeControlTwoMenuItem.Text = "Volume control"
        '
        'QcmdfMenuItem
        '
        Me.QcmdfMenuItem.Name = "QcmdfMenuItem"
        Me.QcmdfMenuItem.Text = "QC mdf"
        '
        'ExitAndShutdownMenuItem
        '
        Me.ExitAndShutdownMenuItem.Name = "ExitAndShutdownMenuItem"
        Me.ExitAndShutdownMenuItem.Text = "Exit and shut down"
        '
        'SecondContextMenu
        '
        Me.SecondContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {
            Me.SaveMenuItem, Me.PausePlayMenuItem, Me.StopMenuItem2, Me.Rewind30SecondsMenuItem,
            Me.Forward30SecondsMenuItem, Me.Rewind5MinutesMenuItem, Me.Forward5MinutesMenuItem,
            Me.VolumeControlMenuItem, Me.QuitProgramMenuItem})
        Me.SecondContextMenu.Name = "SecondContextMenu"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Text = "Play"
        '
        'PausePlayMenuItem
        '
        Me.PausePlayMenuItem.Name = "PausePlayMenuItem"
        Me.PausePlayMenuItem.Text = "Pause"
        '
        'StopMenuItem2
        '
        Me.StopMenuItem2.Name = "StopMenuItem2"
        Me.StopMenuItem2.Text = "Stop"
        '
        'Rewind30SecondsMenuItem
        '
        Me.Rewind30SecondsMenuItem.Name = "Rewind30SecondsMenuItem"
        Me.Rewind30SecondsMenuItem.Text = "Rewind 30 seconds"
        '
        'Forward30SecondsMenuItem
        '
        Me.Forward30SecondsMenuItem.Name = "Forward30SecondsMenuItem"
        Me.Forward30SecondsMenuItem.Text = "Forward 30 seconds"
        '
        'Rewind5MinutesMenuItem
        '
        Me.Rewind5MinutesMenuItem.Name = "Rewind5MinutesMenuItem"
        Me.Rewind5MinutesMenuItem.Text = "Rewind 5 minutes"
        '
        'Forward5MinutesMenuItem
        '
        Me.Forward5MinutesMenuItem.Name = "Forward5MinutesMenuItem"
        Me.Forward5MinutesMenuItem.Text = "Forward 5 minutes"
        '
        'VolumeControlMenuItem
        '
        Me.VolumeControlMenuItem.Name = "VolumeControlMenuItem"
        Me.VolumeControlMenuItem.Text = "Volume control"
        '
        'QuitProgramMenuItem
        '
        Me.QuitProgramMenuItem.Name = "QuitProgramMenuItem"
        Me.QuitProgramMenuItem.Text = "Quit program"
        '
        'PlaybackTimer
        '
        Me.PlaybackTimer.Interval = 1000
        '
        'IntervalTimer
        '
        Me.IntervalTimer.Interval = 60000
        '
        'SecondTimer
        '
        Me.SecondTimer.Enabled = True
        Me.SecondTimer.Interval = 1000
        '
        '_pdfViewerProcess
        '
        Me._pdfViewerProcess.SynchronizingObject = Me
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.TitleLabel3, Me.StatusLabel, Me.PauseButton, Me.RewindButton2, Me.StopPlaybackButton,
            Me.ExitAllButton2})
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.ContextMenuStrip = Me.SecondContextMenu
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(200, 140)
        Me.HeaderPanel.TabIndex = 0
        '
        'TitleLabel3
        '
        Me.TitleLabel3.Location = New System.Drawing.Point(5, 5)
        Me.TitleLabel3.Name = "TitleLabel3"
        Me.TitleLabel3.Size = New System.Drawing.Size(188, 20)
        Me.TitleLabel3.TabIndex = 1
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(5, 28)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(188, 20)
        Me.StatusLabel.TabIndex = 2
        '
        'PauseButton
        '
        Me.PauseButton.Location = New System.Drawing.Point(5, 55)
        Me.PauseButton.Name = "PauseButton"
        Me.PauseButton.Size = New System.Drawing.Size(60, 32)
        Me.PauseButton.TabIndex = 3
        Me.PauseButton.Text = "Pause"
        '
        'RewindButton2
        '
        Me.RewindButton2.Location = New System.Drawing.Point(69, 55)
        Me.RewindButton2.Name = "RewindButton2"
        Me.RewindButton2.Size = New System.Drawing.Size(60, 32)
        Me.RewindButton2.TabIndex = 4
        Me.RewindButton2.Text = "-30 s"
        '
        'StopPlaybackButton
        '
        Me.StopPlaybackButton.Location = New System.Drawing.Point(133, 55)
        Me.StopPlaybackButton.Name = "StopPlaybackButton"
        Me.StopPlaybackButton.Size = New System.Drawing.Size(60, 32)
        Me.StopPlaybackButton.TabIndex = 5
        Me.StopPlaybackButton.Text = "Stop"
        '
        'ExitAllButton2
        '
        Me.ExitAllButton2.Location = New System.Drawing.Point(5, 95)
        Me.ExitAllButton2.Name = "ExitAllButton2"
        Me.ExitAllButton2.Size = New System.Drawing.Size(188, 32)
        Me.ExitAllButton2.TabIndex = 6
        Me.ExitAllButton2.Text = "Exit and shut down"
        '
        'FrameGroupBox
        '
        Me.FrameGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.Int2Label, Me.IntTextBox})
        Me.FrameGroupBox.Location = New System.Drawing.Point(0, 150)
        Me.FrameGroupBox.Name = "FrameGroupBox"
        Me.FrameGroupBox.Size = New System.Drawing.Size(200, 60)
        Me.FrameGroupBox.TabIndex = 7
        '
        'Int2Label
        '
        Me.Int2Label.Location = New System.Drawing.Point(6, 25)
        Me.Int2Label.Name = "Int2Label"
        Me.Int2Label.Size = New System.Drawing.Size(60, 20)
        Me.Int2Label.TabIndex = 8
        Me.Int2Label.Text = "Interval"
        '
        'IntTextBox
        '
        Me.IntTextBox.Location = New System.Drawing.Point(70, 22)
        Me.IntTextBox.Name = "IntTextBox"
        Me.IntTextBox.Size = New System.Drawing.Size(60, 22)
        Me.IntTextBox.TabIndex = 9
        '
        'BookCombo
        '
        Me.BookCombo.Location = New System.Drawing.Point(210, 10)
        Me.BookCombo.Name = "BookCombo"
        Me.BookCombo.Size = New System.Drawing.Size(250, 24)
        Me.BookCombo.TabIndex = 10
        '
        'SecondaryCombo
        '
        Me.SecondaryCombo.Location = New System.Drawing.Point(470, 10)
        Me.SecondaryCombo.Name = "SecondaryCombo"
        Me.SecondaryCombo.Size = New System.Drawing.Size(250, 24)
        Me.SecondaryCombo.TabIndex = 11
        '
        'ShowSetupButton
        '
        Me.ShowSetupButton.Location = New System.Drawing.Point(730, 6)
        Me.ShowSetupButton.Name = "ShowSetupButton"
        Me.ShowSetupButton.Size = New System.Drawing.Size(90, 30)
        Me.ShowSetupButton.TabIndex = 12
        Me.ShowSetupButton.Text = "Setup"
        '
        'OpenButton
        '
        Me.OpenButton.Location = New System.Drawing.Point(830, 6)
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(100, 30)
        Me.OpenButton.TabIndex = 13
        Me.OpenButton.Text = "Open folder"
        '
        'FilterComboBox
        '
        Me.FilterComboBox.Location = New System.Drawing.Point(210, 42)
        Me.FilterComboBox.Name = "FilterComboBox"
        Me.FilterComboBox.Size = New System.Drawing.Size(160, 24)
        Me.FilterComboBox.TabIndex = 14
        '
        'TopicCombo
        '
        Me.TopicCombo.Location = New System.Drawing.Point(380, 42)
        Me.TopicCombo.Name = "TopicCombo"
        Me.TopicCombo.Size = New System.Drawing.Size(160, 24)
        Me.TopicCombo.TabIndex = 15
        '
        'PreviousItemButton
        '
        Me.PreviousItemButton.Location = New System.Drawing.Point(550, 38)
        Me.PreviousItemButton.Name = "PreviousItemButton"
        Me.PreviousItemButton.Size = New System.Drawing.Size(40, 30)
        Me.PreviousItemButton.TabIndex = 16
        Me.PreviousItemButton.Text = "<"
        '
        'LookupComboBox
        '
        Me.LookupComboBox.Location = New System.Drawing.Point(595, 42)
        Me.LookupComboBox.Name = "LookupComboBox"
        Me.LookupComboBox.Size = New System.Drawing.Size(200, 24)
        Me.LookupComboBox.TabIndex = 17
        '
        'NextItemButton
        '
        Me.NextItemButton.Location = New System.Drawing.Point(800, 38)
        Me.NextItemButton.Name = "NextItemButton"
        Me.NextItemButton.Size = New System.Drawing.Size(40, 30)
        Me.NextItemButton.TabIndex = 18
        Me.NextItemButton.Text = ">"
        '
        'PlayButton3
        '
        Me.PlayButton3.ContextMenuStrip = Me.SecondContextMenu
        Me.PlayButton3.Location = New System.Drawing.Point(850, 36)
        Me.PlayButton3.Name = "PlayButton3"
        Me.PlayButton3.Size = New System.Drawing.Size(80, 34)
        Me.PlayButton3.TabIndex = 19
        Me.PlayButton3.Text = "Play"
        '
        'InfoLabel3
        '
        Me.InfoLabel3.Location = New System.Drawing.Point(210, 76)
        Me.InfoLabel3.Name = "InfoLabel3"
        Me.InfoLabel3.Size = New System.Drawing.Size(250, 20)
        Me.InfoLabel3.TabIndex = 20
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(470, 76)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(150, 20)
        Me.HintLabel.TabIndex = 21
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(630, 76)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(300, 20)
        Me.TimeLabel.TabIndex = 22
        '
        'DurationLabel2
        '
        Me.DurationLabel2.Location = New System.Drawing.Point(210, 102)
        Me.DurationLabel2.Name = "DurationLabel2"
        Me.DurationLabel2.Size = New System.Drawing.Size(250, 20)
        Me.DurationLabel2.TabIndex = 23
        '
        'CutoffTimeBox
        '
        Me.CutoffTimeBox.Location = New System.Drawing.Point(470, 100)
        Me.CutoffTimeBox.Mask = "00:00"
        Me.CutoffTimeBox.Name = "CutoffTimeBox"
        Me.CutoffTimeBox.Size = New System.Drawing.Size(60, 22)
        Me.CutoffTimeBox.TabIndex = 24
        Me.CutoffTimeBox.Visible = False
        '
        'ConfirmCheckBox
        '
        Me.ConfirmCheckBox.Location = New System.Drawing.Point(540, 100)
        Me.ConfirmCheckBox.Name = "ConfirmCheckBox"
        Me.ConfirmCheckBox.Size = New System.Drawing.Size(100, 22)
        Me.ConfirmCheckBox.TabIndex = 25
        Me.ConfirmCheckBox.Text = "Confirm"
        Me.ConfirmCheckBox.Visible = False
        '
        'InfoLabel2
        '
        Me.InfoLabel2.Location = New System.Drawing.Point(650, 102)
        Me.InfoLabel2.Name = "InfoLabel2"
        Me.InfoLabel2.Size = New System.Drawing.Size(280, 20)
        Me.InfoLabel2.TabIndex = 26
        '
        'ScrollBar
        '
        Me.ScrollBar.ContextMenuStrip = Me.SecondContextMenu
        Me.ScrollBar.LargeChange = 1
        Me.ScrollBar.Location = New System.Drawing.Point(210, 130)
        Me.ScrollBar.Maximum = 100
        Me.ScrollBar.Name = "ScrollBar"
        Me.ScrollBar.Size = New System.Drawing.Size(720, 20)
        Me.ScrollBar.TabIndex = 27
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Location = New System.Drawing.Point(210, 160)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(400, 20)
        Me.StatusLabel2.TabIndex = 28
        '
        'ConfirmBox
        '
        Me.ConfirmBox.Location = New System.Drawing.Point(620, 158)
        Me.ConfirmBox.Name = "ConfirmBox"
        Me.ConfirmBox.Size = New System.Drawing.Size(60, 22)
        Me.ConfirmBox.TabIndex = 29
        '
        'AutoAdvanceCheck
        '
        Me.AutoAdvanceCheck.Location = New System.Drawing.Point(210, 190)
        Me.AutoAdvanceCheck.Name = "AutoAdvanceCheck"
        Me.AutoAdvanceCheck.Size = New System.Drawing.Size(130, 22)
        Me.AutoAdvanceCheck.TabIndex = 30
        Me.AutoAdvanceCheck.Text = "Auto advance"
        '
        'AutoPlayCheck
        '
        Me.AutoPlayCheck.Location = New System.Drawing.Point(350, 190)
        Me.AutoPlayCheck.Name = "AutoPlayCheck"
        Me.AutoPlayCheck.Size = New System.Drawing.Size(110, 22)
        Me.AutoPlayCheck.TabIndex = 31
        Me.AutoPlayCheck.Text = "Auto play"
        '
        'EnabledCheck
        '
        Me.EnabledCheck.Location = New System.Drawing.Point(470, 190)
        Me.EnabledCheck.Name = "EnabledCheck"
        Me.EnabledCheck.Size = New System.Drawing.Size(110, 22)
        Me.EnabledCheck.TabIndex = 32
        Me.EnabledCheck.Text = "Enabled"
        '
        'LoopCheckBox
        '
        Me.LoopCheckBox.Location = New System.Drawing.Point(590, 190)
        Me.LoopCheckBox.Name = "LoopCheckBox"
        Me.LoopCheckBox.Size = New System.Drawing.Size(90, 22)
        Me.LoopCheckBox.TabIndex = 33
        Me.LoopCheckBox.Text = "Loop"
        '
        'OptionsGroup3
        '
        Me.OptionsGroup3.Controls.AddRange(New System.Windows.Forms.Control() {Me.FirstOptionButton, Me.ModeRadioSecond, Me.ModeRadioThird})
        Me.OptionsGroup3.Location = New System.Drawing.Point(690, 180)
        Me.OptionsGroup3.Name = "OptionsGroup3"
        Me.OptionsGroup3.Size = New System.Drawing.Size(200, 40)
        Me.OptionsGroup3.TabIndex = 34
        Me.OptionsGroup3.Text = "Mode"
        '
        'FirstOptionButton
        '
        Me.FirstOptionButton.Location = New System.Drawing.Point(10, 40)
        Me.FirstOptionButton.Name = "FirstOptionButton"
        Me.FirstOptionButton.Size = New System.Drawing.Size(150, 24)
        Me.FirstOptionButton.TabIndex = 35
        Me.FirstOptionButton.Text = "1"
        '
        'ModeRadioSecond
        '
        Me.ModeRadioSecond.Location = New System.Drawing.Point(10, 75)
        Me.ModeRadioSecond.Name = "ModeRadioSecond"
        Me.ModeRadioSecond.Size = New System.Drawing.Size(150, 24)
        Me.ModeRadioSecond.TabIndex = 36
        Me.ModeRadioSecond.Text = "2"
        '
        'ModeRadioThird
        '
        Me.ModeRadioThird.Location = New System.Drawing.Point(10, 110)
        Me.ModeRadioThird.Name = "ModeRadioThird"
        Me.ModeRadioThird.Size = New System.Drawing.Size(150, 24)
        Me.ModeRadioThird.TabIndex = 37
        Me.ModeRadioThird.Text = "3"
        '
        'OverlayButton
        '
        Me.OverlayButton.Location = New System.Drawing.Point(0, 256)
        Me.OverlayButton.Name = "OverlayButton"
        Me.OverlayButton.Size = New System.Drawing.Size(100, 40)
        Me.OverlayButton.TabIndex = 38
        Me.OverlayButton.Visible = False
        '
        'RewindButton
        '
        Me.RewindButton.ContextMenuStrip = Me.SecondContextMenu
        Me.RewindButton.Location = New System.Drawing.Point(10, 262)
        Me.RewindButton.Name = "RewindButton"
        Me.RewindButton.Size = New System.Drawing.Size(100, 40)
        Me.RewindButton.TabIndex = 39
        Me.RewindButton.Text = "-30 s"
        '
        'BackwardButton
        '
        Me.BackwardButton.ContextMenuStrip = Me.SecondContextMenu
        Me.BackwardButton.Location = New System.Drawing.Point(116, 262)
        Me.BackwardButton.Name = "BackwardButton"
        Me.BackwardButton.Size = New System.Drawing.Size(100, 40)
        Me.BackwardButton.TabIndex = 40
        Me.BackwardButton.Text = "-5 min"
        '
        'PauseButton2
        '
        Me.PauseButton2.ContextMenuStrip = Me.SecondContextMenu
        Me.PauseButton2.Location = New System.Drawing.Point(222, 262)
        Me.PauseButton2.Name = "PauseButton2"
        Me.PauseButton2.Size = New System.Drawing.Size(100, 40)
        Me.PauseButton2.TabIndex = 41
        Me.PauseButton2.Text = "Pause"
        '
        'ForwardButton
        '
        Me.ForwardButton.ContextMenuStrip = Me.SecondContextMenu
        Me.ForwardButton.Location = New System.Drawing.Point(328, 262)
        Me.ForwardButton.Name = "ForwardButton"
        Me.ForwardButton.Size = New System.Drawing.Size(100, 40)
        Me.ForwardButton.TabIndex = 42
        Me.ForwardButton.Text = "+30 s"
        '
        'AdvanceButton2
        '
        Me.AdvanceButton2.ContextMenuStrip = Me.SecondContextMenu
        Me.AdvanceButton2.Location = New System.Drawing.Point(434, 262)
        Me.AdvanceButton2.Name = "AdvanceButton2"
        Me.AdvanceButton2.Size = New System.Drawing.Size(100, 40)
        Me.AdvanceButton2.TabIndex = 43
        Me.AdvanceButton2.Text = "+5 min"
        '
        'StopPlaybackButton2
        '
        Me.StopPlaybackButton2.ContextMenuStrip = Me.SecondContextMenu
        Me.StopPlaybackButton2.Location = New System.Drawing.Point(540, 262)
        Me.StopPlaybackButton2.Name = "StopPlaybackButton2"
        Me.StopPlaybackButton2.Size = New System.Drawing.Size(100, 40)
        Me.StopPlaybackButton2.TabIndex = 44
        Me.StopPlaybackButton2.Text = "Stop"
        '
        'QuitButton
        '
        Me.QuitButton.ContextMenuStrip = Me.SecondContextMenu
        Me.QuitButton.Location = New System.Drawing.Point(646, 262)
        Me.QuitButton.Name = "QuitButton"
        Me.QuitButton.Size = New System.Drawing.Size(100, 40)
        Me.QuitButton.TabIndex = 45
        Me.QuitButton.Text = "Quit"
        '
        'ExitAllButton
        '
        Me.ExitAllButton.ContextMenuStrip = Me.SecondContextMenu
        Me.ExitAllButton.Location = New System.Drawing.Point(752, 262)
        Me.ExitAllButton.Name = "ExitAllButton"
        Me.ExitAllButton.Size = New System.Drawing.Size(150, 40)
        Me.ExitAllButton.TabIndex = 46
        Me.ExitAllButton.Text = "Exit and shut down"
        '
        'PreviousButton
        '
        Me.PreviousButton.Location = New System.Drawing.Point(10, 310)
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Size = New System.Drawing.Size(110, 34)
        Me.PreviousButton.TabIndex = 47
        Me.PreviousButton.Text = "Previous"
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(126, 310)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(110, 34)
        Me.NextButton.TabIndex = 48
        Me.NextButton.Text = "Next"
        '
        'PravachanStartButton
        '
        Me.PravachanStartButton.Location = New System.Drawing.Point(242, 310)
        Me.PravachanStartButton.Name = "PravachanStartButton"
        Me.PravachanStartButton.Size = New System.Drawing.Size(110, 34)
        Me.PravachanStartButton.TabIndex = 49
        Me.PravachanStartButton.Text = "Start timer"
        '
        'AutoEnhanceButton
        '
        Me.AutoEnhanceButton.Location = New System.Drawing.Point(358, 310)
        Me.AutoEnhanceButton.Name = "AutoEnhanceButton"
        Me.AutoEnhanceButton.Size = New System.Drawing.Size(110, 34)
        Me.AutoEnhanceButton.TabIndex = 50
        Me.AutoEnhanceButton.Text = "Auto enhance"
        '
        'ShashtraPdfButton
        '
        Me.ShashtraPdfButton.Location = New System.Drawing.Point(474, 310)
        Me.ShashtraPdfButton.Name = "ShashtraPdfButton"
        Me.ShashtraPdfButton.Size = New System.Drawing.Size(110, 34)
        Me.ShashtraPdfButton.TabIndex = 51
        Me.ShashtraPdfButton.Text = "Shastra PDF"
        '
        'DefaultButton
        '
        Me.DefaultButton.Location = New System.Drawing.Point(590, 310)
        Me.DefaultButton.Name = "DefaultButton"
        Me.DefaultButton.Size = New System.Drawing.Size(110, 34)
        Me.DefaultButton.TabIndex = 52
        Me.DefaultButton.Text = "Default"
        '
        'ReservedButton1
        '
        Me.ReservedButton1.Location = New System.Drawing.Point(706, 310)
        Me.ReservedButton1.Name = "ReservedButton1"
        Me.ReservedButton1.Size = New System.Drawing.Size(110, 34)
        Me.ReservedButton1.TabIndex = 53
        Me.ReservedButton1.Text = "Reserved 1"
        '
        'DetailsGroup2
        '
        Me.DetailsGroup2.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.FileCombo, Me.CountryComboBox, Me.InputTextBox, Me.CloseButton, Me.AutoPlayCheckBox,
            Me.HiddenCheckBox, Me.ActiveCheckBox, Me.FullscreenCheckBox, Me.EnableCheckBox, Me.HindiGujCheck,
            Me.RepeatCheckBox, Me.MuteCheckBox, Me.MorningTimeBox, Me.EveningTimeBox, Me.QcButton,
            Me.FirstButton, Me.ApplyButton, Me.TrebleTrackBar, Me.BassTrackBar, Me.FirstTextBox,
            Me.SecondTextBox, Me.ThirdTextBox, Me.FourthTextBox, Me.FifthTextBox, Me.SixthTextBox,
            Me.SeventhTextBox, Me.EighthTextBox})
        Me.DetailsGroup2.Location = New System.Drawing.Point(10, 355)
        Me.DetailsGroup2.Name = "DetailsGroup2"
        Me.DetailsGroup2.Size = New System.Drawing.Size(940, 240)
        Me.DetailsGroup2.TabIndex = 54
        Me.DetailsGroup2.Text = "Details"
        Me.DetailsGroup2.Visible = False
        '
        'FileCombo
        '
        Me.FileCombo.Location = New System.Drawing.Point(10, 22)
        Me.FileCombo.Name = "FileCombo"
        Me.FileCombo.Size = New System.Drawing.Size(200, 24)
        Me.FileCombo.TabIndex = 55
        '
        'CountryComboBox
        '
        Me.CountryComboBox.Location = New System.Drawing.Point(220, 22)
        Me.CountryComboBox.Name = "CountryComboBox"
        Me.CountryComboBox.Size = New System.Drawing.Size(150, 24)
        Me.CountryComboBox.TabIndex = 56
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(380, 22)
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(150, 22)
        Me.InputTextBox.TabIndex = 57
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(840, 18)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(90, 30)
        Me.CloseButton.TabIndex = 58
        Me.CloseButton.Text = "Close"
        '
        'AutoPlayCheckBox
        '
        Me.AutoPlayCheckBox.Location = New System.Drawing.Point(10, 56)
        Me.AutoPlayCheckBox.Name = "AutoPlayCheckBox"
        Me.AutoPlayCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.AutoPlayCheckBox.TabIndex = 59
        Me.AutoPlayCheckBox.Text = "Auto play"
        '
        'HiddenCheckBox
        '
        Me.HiddenCheckBox.Location = New System.Drawing.Point(125, 56)
        Me.HiddenCheckBox.Name = "HiddenCheckBox"
        Me.HiddenCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.HiddenCheckBox.TabIndex = 60
        Me.HiddenCheckBox.Text = "Hidden"
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.Location = New System.Drawing.Point(240, 56)
        Me.ActiveCheckBox.Name = "ActiveCheckBox"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.ActiveCheckBox.TabIndex = 61
        Me.ActiveCheckBox.Text = "Active"
        '
        'FullscreenCheckBox
        '
        Me.FullscreenCheckBox.Location = New System.Drawing.Point(355, 56)
        Me.FullscreenCheckBox.Name = "FullscreenCheckBox"
        Me.FullscreenCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.FullscreenCheckBox.TabIndex = 62
        Me.FullscreenCheckBox.Text = "Full screen"
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.Location = New System.Drawing.Point(470, 56)
        Me.EnableCheckBox.Name = "EnableCheckBox"
        Me.EnableCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.EnableCheckBox.TabIndex = 63
        Me.EnableCheckBox.Text = "Enable"
        '
        'HindiGujCheck
        '
        Me.HindiGujCheck.Location = New System.Drawing.Point(585, 56)
        Me.HindiGujCheck.Name = "HindiGujCheck"
        Me.HindiGujCheck.Size = New System.Drawing.Size(110, 22)
        Me.HindiGujCheck.TabIndex = 64
        Me.HindiGujCheck.Text = "Hindi / Gujarati"
        '
        'RepeatCheckBox
        '
        Me.RepeatCheckBox.Location = New System.Drawing.Point(700, 56)
        Me.RepeatCheckBox.Name = "RepeatCheckBox"
        Me.RepeatCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.RepeatCheckBox.TabIndex = 65
        Me.RepeatCheckBox.Text = "Repeat"
        '
        'MuteCheckBox
        '
        Me.MuteCheckBox.Location = New System.Drawing.Point(815, 56)
        Me.MuteCheckBox.Name = "MuteCheckBox"
        Me.MuteCheckBox.Size = New System.Drawing.Size(110, 22)
        Me.MuteCheckBox.TabIndex = 66
        Me.MuteCheckBox.Text = "Mute"
        '
        'MorningTimeBox
        '
        Me.MorningTimeBox.Location = New System.Drawing.Point(10, 92)
        Me.MorningTimeBox.Mask = "00:00"
        Me.MorningTimeBox.Name = "MorningTimeBox"
        Me.MorningTimeBox.Size = New System.Drawing.Size(60, 22)
        Me.MorningTimeBox.TabIndex = 67
        '
        'EveningTimeBox
        '
        Me.EveningTimeBox.Location = New System.Drawing.Point(80, 92)
        Me.EveningTimeBox.Mask = "00:00"
        Me.EveningTimeBox.Name = "EveningTimeBox"
        Me.EveningTimeBox.Size = New System.Drawing.Size(60, 22)
        Me.EveningTimeBox.TabIndex = 68
        '
        'QcButton
        '
        Me.QcButton.Location = New System.Drawing.Point(160, 88)
        Me.QcButton.Name = "QcButton"
        Me.QcButton.Size = New System.Drawing.Size(150, 30)
        Me.QcButton.TabIndex = 69
        '
        'FirstButton
        '
        Me.FirstButton.Location = New System.Drawing.Point(320, 88)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(150, 30)
        Me.FirstButton.TabIndex = 70
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(480, 88)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(150, 30)
        Me.ApplyButton.TabIndex = 71
        '
        'TrebleTrackBar
        '
        Me.TrebleTrackBar.Location = New System.Drawing.Point(10, 130)
        Me.TrebleTrackBar.Maximum = 1000
        Me.TrebleTrackBar.Name = "TrebleTrackBar"
        Me.TrebleTrackBar.Size = New System.Drawing.Size(300, 45)
        Me.TrebleTrackBar.TabIndex = 72
        Me.TrebleTrackBar.TickFrequency = 100
        '
        'BassTrackBar
        '
        Me.BassTrackBar.Location = New System.Drawing.Point(320, 130)
        Me.BassTrackBar.Maximum = 1000
        Me.BassTrackBar.Name = "BassTrackBar"
        Me.BassTrackBar.Size = New System.Drawing.Size(300, 45)
        Me.BassTrackBar.TabIndex = 73
        Me.BassTrackBar.TickFrequency = 100
        '
        'FirstTextBox
        '
        Me.FirstTextBox.Location = New System.Drawing.Point(10, 195)
        Me.FirstTextBox.Name = "FirstTextBox"
        Me.FirstTextBox.Size = New System.Drawing.Size(105, 22)
        Me.FirstTextBox.TabIndex = 74
        '
        'SecondTextBox
        '
        Me.SecondTextBox.Location = New System.Drawing.Point(125, 195)
        Me.SecondTextBox.Name = "SecondTextBox"
        Me.SecondTextBox.Size = New System.Drawing.Size(105, 22)
        Me.SecondTextBox.TabIndex = 75
        '
        'ThirdTextBox
        '
        Me.ThirdTextBox.Location = New System.Drawing.Point(240, 195)
        Me.ThirdTextBox.Name = "ThirdTextBox"
        Me.ThirdTextBox.Size = New System.Drawing.Size(105, 22)
        Me.ThirdTextBox.TabIndex = 76
        '
        'FourthTextBox
        '
        Me.FourthTextBox.Location = New System.Drawing.Point(355, 195)
        Me.FourthTextBox.Name = "FourthTextBox"
        Me.FourthTextBox.Size = New System.Drawing.Size(105, 22)
        Me.FourthTextBox.TabIndex = 77
        '
        'FifthTextBox
        '
        Me.FifthTextBox.Location = New System.Drawing.Point(470, 195)
        Me.FifthTextBox.Name = "FifthTextBox"
        Me.FifthTextBox.Size = New System.Drawing.Size(105, 22)
        Me.FifthTextBox.TabIndex = 78
        '
        'SixthTextBox
        '
        Me.SixthTextBox.Location = New System.Drawing.Point(585, 195)
        Me.SixthTextBox.Name = "SixthTextBox"
        Me.SixthTextBox.Size = New System.Drawing.Size(105, 22)
        Me.SixthTextBox.TabIndex = 79
        '
        'SeventhTextBox
        '
        Me.SeventhTextBox.Location = New System.Drawing.Point(700, 195)
        Me.SeventhTextBox.Name = "SeventhTextBox"
        Me.SeventhTextBox.Size = New System.Drawing.Size(105, 22)
        Me.SeventhTextBox.TabIndex = 80
        '
        'EighthTextBox
        '
        Me.EighthTextBox.Location = New System.Drawing.Point(815, 195)
        Me.EighthTextBox.Name = "EighthTextBox"
        Me.EighthTextBox.Size = New System.Drawing.Size(105, 22)
        Me.EighthTextBox.TabIndex = 81
        '
        'PlayerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 610)
        Me.ContextMenuStrip = Me.MainContextMenu
        Me.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.OverlayButton, Me.OptionsGroup3, Me.HeaderPanel, Me.FrameGroupBox, Me.BookCombo,
            Me.SecondaryCombo, Me.ShowSetupButton, Me.OpenButton, Me.FilterComboBox, Me.TopicCombo,
            Me.PreviousItemButton, Me.LookupComboBox, Me.NextItemButton, Me.PlayButton3, Me.InfoLabel3, Me.HintLabel,
            Me.TimeLabel, Me.DurationLabel2, Me.CutoffTimeBox, Me.ConfirmCheckBox, Me.InfoLabel2, Me.ScrollBar,
            Me.StatusLabel2, Me.ConfirmBox, Me.AutoAdvanceCheck, Me.AutoPlayCheck, Me.EnabledCheck,
            Me.LoopCheckBox, Me.RewindButton, Me.BackwardButton, Me.PauseButton2, Me.ForwardButton,
            Me.AdvanceButton2, Me.StopPlaybackButton2, Me.QuitButton, Me.ExitAllButton, Me.PreviousButton,
            Me.NextButton, Me.PravachanStartButton, Me.AutoEnhanceButton, Me.ShashtraPdfButton, Me.DefaultButton,
            Me.ReservedButton1, Me.DetailsGroup2})
        Me.KeyPreview = True
        Me.Name = "PlayerForm"
        Me.Text = "PlayerForm"
        Me.MainContextMenu.ResumeLayout(False)
        Me.SecondContextMenu.ResumeLayout(False)
        CType(Me.TrebleTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BassTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.FrameGroupBox.ResumeLayout(False)
        Me.FrameGroupBox.PerformLayout()
        Me.OptionsGroup3.ResumeLayout(False)
        Me.OptionsGroup3.PerformLayout()
        Me.DetailsGroup2.ResumeLayout(False)
        Me.DetailsGroup2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
