Namespace PravachanPlayer
Partial Class frmOpenPDF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenPDF))
        Me.PreviewViewer = New Atalasoft.Imaging.WinControls.WorkspaceViewer()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.btnRewind = New System.Windows.Forms.Button()
        Me.CurrentLineLabel = New System.Windows.Forms.Label()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.PageSlider = New System.Windows.Forms.TrackBar()
        Me.PLAYBUT = New System.Windows.Forms.Button()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddOverlayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveOverlayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontPropertiesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton2 = New System.Windows.Forms.Button()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.PageSpinner = New System.Windows.Forms.NumericUpDown()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.TitleLabel2 = New System.Windows.Forms.Label()
        Me.PageTextBox = New System.Windows.Forms.TextBox()
        Me.Time2 = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.PageViewer = New Atalasoft.Imaging.WinControls.WorkspaceViewer()
        Me.PageContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ZoomInMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FitWidthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FitPageMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualSizeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookmarkMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolbarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainSplitter = New System.Windows.Forms.SplitContainer()
        Me.ImageViewer = New Atalasoft.Imaging.WinControls.WorkspaceViewer()
        Me.FileGrid = New System.Windows.Forms.DataGridView()
        Me.LowerSplitter = New System.Windows.Forms.SplitContainer()
        Me.PageInfoLabel = New System.Windows.Forms.Label()
        Me.ScaleComboBox = New System.Windows.Forms.ComboBox()
        Me.ZoomLabel = New System.Windows.Forms.Label()
        Me.ZoomComboBox = New System.Windows.Forms.ComboBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLab = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.FormatComboBox = New System.Windows.Forms.ComboBox()
        Me.AudioPropertiesButton = New System.Windows.Forms.Button()
        Me.TextWidthTextBox = New System.Windows.Forms.TextBox()
        Me.LeftMarginTextBox = New System.Windows.Forms.TextBox()
        Me.SaveAudioButton = New System.Windows.Forms.Button()
        Me.propertyGrid1 = New System.Windows.Forms.GroupBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.btnLineMoveForeward = New System.Windows.Forms.Button()
        Me.btnLineMoveBack = New System.Windows.Forms.Button()
        Me.Pause = New System.Windows.Forms.Button()
        Me.HoverGroup = New System.Windows.Forms.GroupBox()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.timerToMakeGrpTopVisible = New System.Windows.Forms.Timer(Me._components)
        Me.SettingsGroup.SuspendLayout()
        CType(Me.PageSlider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        CType(Me.PageSpinner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageContextMenu.SuspendLayout()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        CType(Me.FileGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LowerSplitter.Panel1.SuspendLayout()
        Me.LowerSplitter.Panel2.SuspendLayout()
        Me.LowerSplitter.SuspendLayout()
        Me.LayoutPanel.SuspendLayout()
        Me.propertyGrid1.SuspendLayout()
        Me.HoverGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PreviewViewer
        '
        Me.PreviewViewer.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.PreviewViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.BestFit
        Me.PreviewViewer.DisplayProfile = Nothing
        Me.PreviewViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewViewer.Location = New System.Drawing.Point(0, 0)
        Me.PreviewViewer.Magnifier.BackColor = System.Drawing.Color.White
        Me.PreviewViewer.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.PreviewViewer.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.PreviewViewer.Name = "WorkspaceViewer1"
        Me.PreviewViewer.OutputProfile = Nothing
        Me.PreviewViewer.Selection = Nothing
        Me.PreviewViewer.Size = New System.Drawing.Size(289, 104)
        Me.PreviewViewer.TabIndex = 21
        Me.PreviewViewer.Text = "WorkspaceViewer1"
        '
        'SettingsGroup
        '
        Me.SettingsGroup.Controls.Add(Me.btnRewind)
        Me.SettingsGroup.Controls.Add(Me.CurrentLineLabel)
        Me.SettingsGroup.Controls.Add(Me.btnForward)
        Me.SettingsGroup.Controls.Add(Me.StopButton)
        Me.SettingsGroup.Controls.Add(Me.PageSlider)
        Me.SettingsGroup.Controls.Add(Me.PLAYBUT)
        Me.SettingsGroup.Controls.Add(Me.MainMenu)
        Me.SettingsGroup.Controls.Add(Me.ShowAllCheckBox)
        Me.SettingsGroup.Controls.Add(Me.NameTextBox)
        Me.SettingsGroup.Controls.Add(Me.BrowseButton2)
        Me.SettingsGroup.Controls.Add(Me.InfoLabel)
        Me.SettingsGroup.Controls.Add(Me.PageSpinner)
        Me.SettingsGroup.Controls.Add(Me.PathTextBox)
        Me.SettingsGroup.Controls.Add(Me.StatusLabel)
        Me.SettingsGroup.Controls.Add(Me.TitleLabel2)
        Me.SettingsGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.SettingsGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SettingsGroup.Location = New System.Drawing.Point(3, 16)
        Me.SettingsGroup.Name = "GroupBox1"
        Me.SettingsGroup.Size = New System.Drawing.Size(1161, 45)
        Me.SettingsGroup.TabIndex = 22
        Me.SettingsGroup.TabStop = False
        '
        'btnRewind
        '
        Me.btnRewind.BackColor = System.Drawing.Color.White
        Me.btnRewind.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRewind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRewind.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRewind.ForeColor = System.Drawing.Color.Blue
        Me.btnRewind.Location = New System.Drawing.Point(895, 9)
        Me.btnRewind.Name = "btnRewind"
        Me.btnRewind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRewind.Size = New System.Drawing.Size(32, 33)
        Me.btnRewind.TabIndex = 81
        Me.btnRewind.TabStop = False
        Me.btnRewind.Text = "¾"
        Me.btnRewind.UseCompatibleTextRendering = True
        Me.btnRewind.UseVisualStyleBackColor = False
        '
        'CurrentLineLabel
        '
        Me.CurrentLineLabel.AutoSize = True
        Me.CurrentLineLabel.Location = New System.Drawing.Point(909, 15)
        Me.CurrentLineLabel.Name = "Label3"
        Me.CurrentLineLabel.Size = New System.Drawing.Size(39, 13)
        Me.CurrentLineLabel.TabIndex = 80
        Me.CurrentLineLabel.Text = "Label3"
        Me.CurrentLineLabel.Visible = False
        '
        'btnForward
        '
        Me.btnForward.BackColor = System.Drawing.Color.White
        Me.btnForward.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnForward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForward.ForeColor = System.Drawing.Color.Blue
        Me.btnForward.Location = New System.Drawing.Point(933, 9)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnForward.Size = New System.Drawing.Size(32, 33)
        Me.btnForward.TabIndex = 29
        Me.btnForward.TabStop = False
        Me.btnForward.Text = "³"
        Me.btnForward.UseCompatibleTextRendering = True
        Me.btnForward.UseVisualStyleBackColor = False
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.Transparent
        Me.StopButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StopButton.Image = CType(resources.GetObject("StopButto.Image"), System.Drawing.Image)
        Me.StopButton.Location = New System.Drawing.Point(179, 11)
        Me.StopButton.Margin = New System.Windows.Forms.Padding(2)
        Me.StopButton.Name = "StopButto"
        Me.StopButton.Size = New System.Drawing.Size(32, 35)
        Me.StopButton.TabIndex = 79
        Me.StopButton.UseVisualStyleBackColor = False
        '
        'PageSlider
        '
        Me.PageSlider.AutoSize = False
        Me.PageSlider.Location = New System.Drawing.Point(231, 12)
        Me.PageSlider.Maximum = 1000
        Me.PageSlider.Name = "TrackBar1"
        Me.PageSlider.Size = New System.Drawing.Size(210, 28)
        Me.PageSlider.TabIndex = 78
        Me.PageSlider.TickFrequency = 10
        Me.PageSlider.TickStyle = System.Windows.Forms.TickStyle.None
        Me.PageSlider.Value = 1000
        '
        'PLAYBUT
        '
        Me.PLAYBUT.BackColor = System.Drawing.Color.White
        Me.PLAYBUT.Cursor = System.Windows.Forms.Cursors.Default
        Me.PLAYBUT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PLAYBUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PLAYBUT.ForeColor = System.Drawing.Color.Blue
        Me.PLAYBUT.Location = New System.Drawing.Point(447, 9)
        Me.PLAYBUT.Name = "PLAYBUT"
        Me.PLAYBUT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PLAYBUT.Size = New System.Drawing.Size(153, 33)
        Me.PLAYBUT.TabIndex = 31
        Me.PLAYBUT.TabStop = False
        Me.PLAYBUT.Text = "¢"
        Me.PLAYBUT.UseCompatibleTextRendering = True
        Me.PLAYBUT.UseVisualStyleBackColor = False
        Me.PLAYBUT.Visible = False
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.MainMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.FontPropertiesMenuItem, Me.ViewMenuItem2})
        Me.MainMenu.Location = New System.Drawing.Point(37, 15)
        Me.MainMenu.Name = "MenuStrip1"
        Me.MainMenu.Size = New System.Drawing.Size(142, 27)
        Me.MainMenu.TabIndex = 23
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.AddOverlayMenuItem, Me.RecentMenuItem, Me.SaveOverlayMenuItem, Me.MenuSeparator, Me.SaveMenuItem})
        Me.FileMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.FileMenuItem.Name = "mnuOverlayPDf"
        Me.FileMenuItem.Size = New System.Drawing.Size(70, 23)
        Me.FileMenuItem.Text = "Wrok"
        Me.FileMenuItem.Visible = False
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "mnuOverlayStatText"
        Me.OpenMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.OpenMenuItem.Size = New System.Drawing.Size(222, 24)
        Me.OpenMenuItem.Text = "Add Overlay"
        '
        'AddOverlayMenuItem
        '
        Me.AddOverlayMenuItem.Name = "mnuOverlayImage"
        Me.AddOverlayMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AddOverlayMenuItem.Size = New System.Drawing.Size(222, 24)
        Me.AddOverlayMenuItem.Text = "Add Overlay"
        '
        'RecentMenuItem
        '
        Me.RecentMenuItem.Name = "mnuOverlayMovableText"
        Me.RecentMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.RecentMenuItem.Size = New System.Drawing.Size(222, 24)
        Me.RecentMenuItem.Text = "Save Overlay"
        '
        'SaveOverlayMenuItem
        '
        Me.SaveOverlayMenuItem.Name = "mnuOverlayMovedByMouse"
        Me.SaveOverlayMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.SaveOverlayMenuItem.Size = New System.Drawing.Size(222, 24)
        Me.SaveOverlayMenuItem.Text = "Save Overlay"
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "ToolStripSeparator2"
        Me.MenuSeparator.Size = New System.Drawing.Size(219, 6)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "ImageFontOptionsMenuLab"
        Me.SaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenuItem.Size = New System.Drawing.Size(222, 24)
        Me.SaveMenuItem.Text = "Save"
        '
        'FontPropertiesMenuItem
        '
        Me.FontPropertiesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem2, Me.ViewMenuItem, Me.HelpMenuItem2})
        Me.FontPropertiesMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.FontPropertiesMenuItem.Name = "mnuOverlayImage"
        Me.FontPropertiesMenuItem.Size = New System.Drawing.Size(84, 23)
        Me.FontPropertiesMenuItem.Text = "Font Prop"
        Me.FontPropertiesMenuItem.ToolTipText = "font properties"
        '
        'OpenMenuItem2
        '
        Me.OpenMenuItem2.Name = "mnu_FontBoldOn"
        Me.OpenMenuItem2.Size = New System.Drawing.Size(381, 24)
        Me.OpenMenuItem2.Text = "Font Color"
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = "mnuImageFontSizeSetting"
        Me.ViewMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ViewMenuItem.Size = New System.Drawing.Size(381, 24)
        Me.ViewMenuItem.Text = "Font Size"
        '
        'HelpMenuItem2
        '
        Me.HelpMenuItem2.Name = "mnuImageFontName"
        Me.HelpMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.HelpMenuItem2.Size = New System.Drawing.Size(381, 24)
        Me.HelpMenuItem2.Text = "Font Option"
        '
        'ViewMenuItem2
        '
        Me.ViewMenuItem2.ForeColor = System.Drawing.Color.Blue
        Me.ViewMenuItem2.Name = "mnuOverlayMovableText"
        Me.ViewMenuItem2.Size = New System.Drawing.Size(50, 23)
        Me.ViewMenuItem2.Text = "Files"
        '
        'ShowAllCheckBox
        '
        Me.ShowAllCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowAllCheckBox.AutoSize = True
        Me.ShowAllCheckBox.Location = New System.Drawing.Point(1044, 21)
        Me.ShowAllCheckBox.Name = "chkAutoPlay2"
        Me.ShowAllCheckBox.Size = New System.Drawing.Size(78, 17)
        Me.ShowAllCheckBox.TabIndex = 23
        Me.ShowAllCheckBox.Text = "AutoPlay"
        Me.ShowAllCheckBox.UseVisualStyleBackColor = True
        Me.ShowAllCheckBox.Visible = False
        '
        'NameTextBox
        '
        Me.NameTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameTextBox.Location = New System.Drawing.Point(1012, 20)
        Me.NameTextBox.Name = "TextBox2"
        Me.NameTextBox.Size = New System.Drawing.Size(30, 20)
        Me.NameTextBox.TabIndex = 22
        Me.NameTextBox.Text = "-99"
        Me.NameTextBox.Visible = False
        '
        'BrowseButton2
        '
        Me.BrowseButton2.Location = New System.Drawing.Point(836, 15)
        Me.BrowseButton2.Name = "btnGotoTime2"
        Me.BrowseButton2.Size = New System.Drawing.Size(24, 22)
        Me.BrowseButton2.TabIndex = 19
        Me.BrowseButton2.Text = "go"
        Me.BrowseButton2.UseVisualStyleBackColor = True
        Me.BrowseButton2.Visible = False
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(866, 15)
        Me.InfoLabel.Name = "Label1"
        Me.InfoLabel.Size = New System.Drawing.Size(39, 13)
        Me.InfoLabel.TabIndex = 18
        Me.InfoLabel.Text = "Label1"
        Me.InfoLabel.Visible = False
        '
        'PageSpinner
        '
        Me.PageSpinner.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageSpinner.Location = New System.Drawing.Point(676, 15)
        Me.PageSpinner.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PageSpinner.Name = "tbCurrentPage"
        Me.PageSpinner.ReadOnly = True
        Me.PageSpinner.Size = New System.Drawing.Size(61, 27)
        Me.PageSpinner.TabIndex = 15
        Me.PageSpinner.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PathTextBox
        '
        Me.PathTextBox.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathTextBox.Location = New System.Drawing.Point(769, 15)
        Me.PathTextBox.Name = "TextBox1"
        Me.PathTextBox.ReadOnly = True
        Me.PathTextBox.Size = New System.Drawing.Size(61, 27)
        Me.PathTextBox.TabIndex = 14
        Me.PathTextBox.Text = "1000"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(735, 16)
        Me.StatusLabel.Name = "Label4"
        Me.StatusLabel.Size = New System.Drawing.Size(35, 22)
        Me.StatusLabel.TabIndex = 13
        Me.StatusLabel.Text = "of"
        '
        'TitleLabel2
        '
        Me.TitleLabel2.AutoSize = True
        Me.TitleLabel2.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel2.Location = New System.Drawing.Point(615, 16)
        Me.TitleLabel2.Name = "Label5"
        Me.TitleLabel2.Size = New System.Drawing.Size(62, 22)
        Me.TitleLabel2.TabIndex = 12
        Me.TitleLabel2.Text = "Page #"
        '
        'PageTextBox
        '
        Me.PageTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageTextBox.Location = New System.Drawing.Point(913, 3)
        Me.PageTextBox.Name = "TxtPageNoStatic"
        Me.PageTextBox.Size = New System.Drawing.Size(35, 20)
        Me.PageTextBox.TabIndex = 82
        Me.PageTextBox.Text = "-99"
        Me.PageTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Time2
        '
        Me.Time2.BackColor = System.Drawing.Color.White
        Me.Time2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Time2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time2.FlatAppearance.BorderSize = 0
        Me.Time2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Time2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time2.ForeColor = System.Drawing.Color.Blue
        Me.Time2.Location = New System.Drawing.Point(3, 3)
        Me.Time2.Name = "Button3"
        Me.Time2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Time2.Size = New System.Drawing.Size(131, 29)
        Me.Time2.TabIndex = 17
        Me.Time2.Text = "Time"
        Me.Time2.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(9, 0)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Label2"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(25, 20)
        Me.Text1.TabIndex = 16
        Me.Text1.Text = "Label2"
        '
        'PageViewer
        '
        Me.PageViewer.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.PageViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
        Me.PageViewer.BackColor = System.Drawing.Color.White
        Me.PageViewer.Centered = True
        Me.PageViewer.ContextMenuStrip = Me.PageContextMenu
        Me.PageViewer.DisplayProfile = Nothing
        Me.PageViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageViewer.Location = New System.Drawing.Point(212, 0)
        Me.PageViewer.Magnifier.BackColor = System.Drawing.Color.White
        Me.PageViewer.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.PageViewer.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.PageViewer.Name = "WorkspaceViewer2"
        Me.PageViewer.OutputProfile = Nothing
        Me.PageViewer.Selection = Nothing
        Me.PageViewer.Size = New System.Drawing.Size(951, 305)
        Me.PageViewer.TabIndex = 25
        Me.PageViewer.Text = "WorkspaceViewer1"
        Me.PageViewer.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
        '
        'PageContextMenu
        '
        Me.PageContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInMenuItem, Me.ZoomOutMenuItem, Me.RotateMenuItem, Me.FitWidthMenuItem, Me.FitPageMenuItem, Me.ActualSizeMenuItem, Me.BookmarkMenuItem, Me.ToolbarMenuItem, Me.SaveMenuItem2, Me.PrintMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.SearchMenuItem, Me.SettingsMenuItem})
        Me.PageContextMenu.Name = "mnuOverlayAudio"
        Me.PageContextMenu.Size = New System.Drawing.Size(265, 312)
        '
        'ZoomInMenuItem
        '
        Me.ZoomInMenuItem.Name = "mnuImageFontType"
        Me.ZoomInMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ZoomInMenuItem.Text = "Text Audio from last audio point"
        '
        'ZoomOutMenuItem
        '
        Me.ZoomOutMenuItem.Name = "mnuOptionsForClearAll"
        Me.ZoomOutMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ZoomOutMenuItem.Text = "Text Audio from start point (press 0)"
        '
        'RotateMenuItem
        '
        Me.RotateMenuItem.Name = "mnuOverlayDroperClickFontSetting"
        Me.RotateMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.RotateMenuItem.Text = "Audio Text For Previous Statement"
        '
        'FitWidthMenuItem
        '
        Me.FitWidthMenuItem.Name = "mnuOverlayOptionsForTextOverlayForFont"
        Me.FitWidthMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.FitWidthMenuItem.Text = "Save Audio Text for mid"
        '
        'FitPageMenuItem
        '
        Me.FitPageMenuItem.Name = "mnuOverlayOptionsForTextOverlayForFontColor"
        Me.FitPageMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.FitPageMenuItem.Text = "Save Audio Text for for next line"
        '
        'ActualSizeMenuItem
        '
        Me.ActualSizeMenuItem.Name = "mnuOverlayImgLocation"
        Me.ActualSizeMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ActualSizeMenuItem.Text = "Audio Text For Next Statement"
        '
        'BookmarkMenuItem
        '
        Me.BookmarkMenuItem.Name = "mnuOverlayTextboxSetPrev"
        Me.BookmarkMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.BookmarkMenuItem.Text = "Set Text Box Previous Statement25"
        '
        'ToolbarMenuItem
        '
        Me.ToolbarMenuItem.Name = "mnuOverlayTextboxAddSentence"
        Me.ToolbarMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ToolbarMenuItem.Text = "Add TextBox Sentence"
        '
        'SaveMenuItem2
        '
        Me.SaveMenuItem2.Name = "mnuOverlayAudioActime"
        Me.SaveMenuItem2.Size = New System.Drawing.Size(264, 22)
        Me.SaveMenuItem2.Text = "Play Audio Current Sentence only"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = "mnuOverlayTxtBoxLocSetting"
        Me.PrintMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.PrintMenuItem.Text = "Keep TextBox At Fixed Location"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "mnuOverlayRemoveArts"
        Me.CopyMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.CopyMenuItem.Text = "Load Mp3 to combine"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "mnuOverlayOption12"
        Me.PasteMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.PasteMenuItem.Text = "Option 12"
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.Name = "mnuOverlayOption13"
        Me.SearchMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.SearchMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.SearchMenuItem.Text = "Option 13"
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Checked = True
        Me.SettingsMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SettingsMenuItem.Name = "mnuOverlayAudioConfirm"
        Me.SettingsMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.SettingsMenuItem.Text = "Confirm before playingnext statement"
        '
        'MainSplitter
        '
        Me.MainSplitter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitter.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitter.Name = "SplitContainer1"
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.ImageViewer)
        Me.MainSplitter.Panel1.Controls.Add(Me.FileGrid)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.PreviewViewer)
        Me.MainSplitter.Size = New System.Drawing.Size(1167, 108)
        Me.MainSplitter.SplitterDistance = 870
        Me.MainSplitter.TabIndex = 26
        '
        'ImageViewer
        '
        Me.ImageViewer.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.ImageViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
        Me.ImageViewer.BackColor = System.Drawing.Color.White
        Me.ImageViewer.DisplayProfile = Nothing
        Me.ImageViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageViewer.Location = New System.Drawing.Point(0, 0)
        Me.ImageViewer.Magnifier.BackColor = System.Drawing.Color.White
        Me.ImageViewer.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.ImageViewer.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.ImageViewer.Name = "WorkspaceViewer1"
        Me.ImageViewer.OutputProfile = Nothing
        Me.ImageViewer.Selection = Nothing
        Me.ImageViewer.Size = New System.Drawing.Size(866, 104)
        Me.ImageViewer.TabIndex = 29
        Me.ImageViewer.Text = "WorkspaceViewer1"
        '
        'FileGrid
        '
        Me.FileGrid.AllowUserToAddRows = False
        Me.FileGrid.AllowUserToDeleteRows = False
        Me.FileGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FileGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileGrid.Location = New System.Drawing.Point(0, 0)
        Me.FileGrid.MultiSelect = False
        Me.FileGrid.Name = "DataGridView1"
        Me.FileGrid.ReadOnly = True
        Me.FileGrid.RowHeadersVisible = False
        Me.FileGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FileGrid.Size = New System.Drawing.Size(866, 104)
        Me.FileGrid.TabIndex = 28
        '
        'LowerSplitter
        '
        Me.LowerSplitter.BackColor = System.Drawing.Color.White
        Me.LowerSplitter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LowerSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LowerSplitter.Location = New System.Drawing.Point(0, 70)
        Me.LowerSplitter.Name = "SplitContainer2"
        Me.LowerSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'LowerSplitter.Panel1
        '
        Me.LowerSplitter.Panel1.Controls.Add(Me.PageInfoLabel)
        Me.LowerSplitter.Panel1.Controls.Add(Me.ScaleComboBox)
        Me.LowerSplitter.Panel1.Controls.Add(Me.ZoomLabel)
        Me.LowerSplitter.Panel1.Controls.Add(Me.ZoomComboBox)
        Me.LowerSplitter.Panel1.Controls.Add(Me.PageViewer)
        Me.LowerSplitter.Panel1.Controls.Add(Me.LayoutPanel)
        Me.LowerSplitter.Panel1.Controls.Add(Me.HintLabel)
        Me.LowerSplitter.Panel1.Controls.Add(Me.FormatComboBox)
        Me.LowerSplitter.Panel1.Controls.Add(Me.AudioPropertiesButton)
        Me.LowerSplitter.Panel1.Controls.Add(Me.TextWidthTextBox)
        Me.LowerSplitter.Panel1.Controls.Add(Me.LeftMarginTextBox)
        Me.LowerSplitter.Panel1.Controls.Add(Me.SaveAudioButton)
        Me.LowerSplitter.Panel1.Controls.Add(Me.propertyGrid1)
        '
        'LowerSplitter.Panel2
        '
        Me.LowerSplitter.Panel2.Controls.Add(Me.MainSplitter)
        Me.LowerSplitter.Size = New System.Drawing.Size(1167, 457)
        Me.LowerSplitter.SplitterDistance = 344
        Me.LowerSplitter.SplitterWidth = 5
        Me.LowerSplitter.TabIndex = 27
        '
        'PageInfoLabel
        '
        Me.PageInfoLabel.AutoSize = True
        Me.PageInfoLabel.Location = New System.Drawing.Point(35, 149)
        Me.PageInfoLabel.Name = "Label8"
        Me.PageInfoLabel.Size = New System.Drawing.Size(52, 13)
        Me.PageInfoLabel.TabIndex = 39
        Me.PageInfoLabel.Text = "Label8"
        Me.PageInfoLabel.Visible = False
        '
        'ScaleComboBox
        '
        Me.ScaleComboBox.FormattingEnabled = True
        Me.ScaleComboBox.Items.AddRange(New Object() {"Bhagavad Gita", "Mahabharat", "Other"})
        Me.ScaleComboBox.Location = New System.Drawing.Point(100, 145)
        Me.ScaleComboBox.Name = "ComboBox1"
        Me.ScaleComboBox.Size = New System.Drawing.Size(75, 21)
        Me.ScaleComboBox.TabIndex = 38
        Me.ScaleComboBox.Text = "Mahabharat"
        Me.ScaleComboBox.Visible = False
        '
        'ZoomLabel
        '
        Me.ZoomLabel.AutoSize = True
        Me.ZoomLabel.Location = New System.Drawing.Point(35, 175)
        Me.ZoomLabel.Name = "Label7"
        Me.ZoomLabel.Size = New System.Drawing.Size(53, 13)
        Me.ZoomLabel.TabIndex = 37
        Me.ZoomLabel.Text = "ComboBox"
        Me.ZoomLabel.Visible = False
        '
        'ZoomComboBox
        '
        Me.ZoomComboBox.FormattingEnabled = True
        Me.ZoomComboBox.Items.AddRange(New Object() {"Mahabharat", "1", "2", "3", "4", "5", "6"})
        Me.ZoomComboBox.Location = New System.Drawing.Point(100, 171)
        Me.ZoomComboBox.Name = "ComboBox2"
        Me.ZoomComboBox.Size = New System.Drawing.Size(75, 21)
        Me.ZoomComboBox.TabIndex = 36
        Me.ZoomComboBox.Text = "Mahabharat"
        Me.ZoomComboBox.Visible = False
        '
        'LayoutPanel
        '
        Me.LayoutPanel.BackColor = System.Drawing.Color.White
        Me.LayoutPanel.ColumnCount = 3
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.08264!))
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 84.91736!))
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.LayoutPanel.Controls.Add(Me.PageTextBox, 2, 0)
        Me.LayoutPanel.Controls.Add(Me.Time2, 0, 0)
        Me.LayoutPanel.Controls.Add(Me.btnLab, 1, 0)
        Me.LayoutPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LayoutPanel.Location = New System.Drawing.Point(212, 305)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(951, 35)
        Me.LayoutPanel.TabIndex = 35
        '
        'btnLab
        '
        Me.btnLab.BackColor = System.Drawing.Color.White
        Me.btnLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLab.FlatAppearance.BorderSize = 0
        Me.btnLab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLab.ForeColor = System.Drawing.Color.Blue
        Me.btnLab.Location = New System.Drawing.Point(140, 3)
        Me.btnLab.Name = "btnLab"
        Me.btnLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLab.Size = New System.Drawing.Size(767, 29)
        Me.btnLab.TabIndex = 34
        Me.btnLab.TabStop = False
        Me.btnLab.UseCompatibleTextRendering = True
        Me.btnLab.UseVisualStyleBackColor = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(35, 199)
        Me.HintLabel.Name = "Label6"
        Me.HintLabel.Size = New System.Drawing.Size(57, 13)
        Me.HintLabel.TabIndex = 30
        Me.HintLabel.Text = "CmbAudio"
        Me.HintLabel.Visible = False
        '
        'FormatComboBox
        '
        Me.FormatComboBox.FormattingEnabled = True
        Me.FormatComboBox.Items.AddRange(New Object() {"0", "00", "000", "0000", "00000"})
        Me.FormatComboBox.Location = New System.Drawing.Point(100, 195)
        Me.FormatComboBox.Name = "ComboBox3"
        Me.FormatComboBox.Size = New System.Drawing.Size(39, 21)
        Me.FormatComboBox.TabIndex = 29
        Me.FormatComboBox.Text = "00"
        Me.FormatComboBox.Visible = False
        '
        'AudioPropertiesButton
        '
        Me.AudioPropertiesButton.Location = New System.Drawing.Point(23, 113)
        Me.AudioPropertiesButton.Name = "Btnaudiotry"
        Me.AudioPropertiesButton.Size = New System.Drawing.Size(138, 22)
        Me.AudioPropertiesButton.TabIndex = 24
        Me.AudioPropertiesButton.Text = "Get Audio File Properties"
        Me.AudioPropertiesButton.UseVisualStyleBackColor = True
        Me.AudioPropertiesButton.Visible = False
        '
        'TextWidthTextBox
        '
        Me.TextWidthTextBox.Location = New System.Drawing.Point(83, 87)
        Me.TextWidthTextBox.Name = "TxtAudioFileNameHold"
        Me.TextWidthTextBox.Size = New System.Drawing.Size(56, 20)
        Me.TextWidthTextBox.TabIndex = 28
        Me.TextWidthTextBox.Visible = False
        '
        'LeftMarginTextBox
        '
        Me.LeftMarginTextBox.Location = New System.Drawing.Point(23, 87)
        Me.LeftMarginTextBox.Name = "TxtAudioFolderNameHold"
        Me.LeftMarginTextBox.Size = New System.Drawing.Size(56, 20)
        Me.LeftMarginTextBox.TabIndex = 24
        Me.LeftMarginTextBox.Text = "1000"
        Me.LeftMarginTextBox.Visible = False
        '
        'SaveAudioButton
        '
        Me.SaveAudioButton.Location = New System.Drawing.Point(10, 226)
        Me.SaveAudioButton.Name = "btnAudioSave"
        Me.SaveAudioButton.Size = New System.Drawing.Size(180, 23)
        Me.SaveAudioButton.TabIndex = 27
        Me.SaveAudioButton.Text = "Save Audio File (no need to rename)"
        Me.SaveAudioButton.UseVisualStyleBackColor = True
        Me.SaveAudioButton.Visible = False
        '
        'propertyGrid1
        '
        Me.propertyGrid1.Controls.Add(Me.TitleLabel)
        Me.propertyGrid1.Controls.Add(Me.btnLineMoveForeward)
        Me.propertyGrid1.Controls.Add(Me.btnLineMoveBack)
        Me.propertyGrid1.Dock = System.Windows.Forms.DockStyle.Left
        Me.propertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.propertyGrid1.Name = "PropertyGrid1"
        Me.propertyGrid1.Size = New System.Drawing.Size(212, 340)
        Me.propertyGrid1.TabIndex = 26
        Me.propertyGrid1.TabStop = False
        Me.propertyGrid1.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(45, 277)
        Me.TitleLabel.Name = "Label9"
        Me.TitleLabel.Size = New System.Drawing.Size(57, 13)
        Me.TitleLabel.TabIndex = 40
        Me.TitleLabel.Text = "Line Move"
        Me.TitleLabel.Visible = False
        '
        'btnLineMoveForeward
        '
        Me.btnLineMoveForeward.BackColor = System.Drawing.Color.White
        Me.btnLineMoveForeward.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLineMoveForeward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLineMoveForeward.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLineMoveForeward.ForeColor = System.Drawing.Color.Blue
        Me.btnLineMoveForeward.Location = New System.Drawing.Point(118, 258)
        Me.btnLineMoveForeward.Name = "btnLineMoveForeward"
        Me.btnLineMoveForeward.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLineMoveForeward.Size = New System.Drawing.Size(32, 33)
        Me.btnLineMoveForeward.TabIndex = 84
        Me.btnLineMoveForeward.TabStop = False
        Me.btnLineMoveForeward.Text = "¨"
        Me.btnLineMoveForeward.UseCompatibleTextRendering = True
        Me.btnLineMoveForeward.UseVisualStyleBackColor = False
        '
        'btnLineMoveBack
        '
        Me.btnLineMoveBack.BackColor = System.Drawing.Color.White
        Me.btnLineMoveBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLineMoveBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLineMoveBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLineMoveBack.ForeColor = System.Drawing.Color.Blue
        Me.btnLineMoveBack.Location = New System.Drawing.Point(118, 290)
        Me.btnLineMoveBack.Name = "btnLineMoveBack"
        Me.btnLineMoveBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLineMoveBack.Size = New System.Drawing.Size(32, 33)
        Me.btnLineMoveBack.TabIndex = 83
        Me.btnLineMoveBack.TabStop = False
        Me.btnLineMoveBack.Text = "©"
        Me.btnLineMoveBack.UseCompatibleTextRendering = True
        Me.btnLineMoveBack.UseVisualStyleBackColor = False
        '
        'Pause
        '
        Me.Pause.BackColor = System.Drawing.Color.White
        Me.Pause.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pause.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pause.ForeColor = System.Drawing.Color.Blue
        Me.Pause.Location = New System.Drawing.Point(450, 25)
        Me.Pause.Name = "btnLineMoveBack"
        Me.Pause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pause.Size = New System.Drawing.Size(153, 33)
        Me.Pause.TabIndex = 28
        Me.Pause.TabStop = False
        Me.Pause.Text = "§"
        Me.Pause.UseCompatibleTextRendering = True
        Me.Pause.UseVisualStyleBackColor = False
        '
        'HoverGroup
        '
        Me.HoverGroup.BackColor = System.Drawing.Color.White
        Me.HoverGroup.Controls.Add(Me.Text1)
        Me.HoverGroup.Controls.Add(Me.Pause)
        Me.HoverGroup.Controls.Add(Me.SettingsGroup)
        Me.HoverGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.HoverGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HoverGroup.Location = New System.Drawing.Point(0, 0)
        Me.HoverGroup.Name = "GroupBox2"
        Me.HoverGroup.Size = New System.Drawing.Size(1167, 70)
        Me.HoverGroup.TabIndex = 1
        Me.HoverGroup.TabStop = False
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 300
        '
        'timerToMakeGrpTopVisible
        '
        Me.timerToMakeGrpTopVisible.Enabled = True
        Me.timerToMakeGrpTopVisible.Interval = 30000
        '
        'frmOpenPDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1167, 527)
        Me.ControlBox = False
        Me.Controls.Add(Me.LowerSplitter)
        Me.Controls.Add(Me.HoverGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmOpenPDF"
        Me.ShowIcon = False
        Me.Text = "frmOpenPDF"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SettingsGroup.ResumeLayout(False)
        Me.SettingsGroup.PerformLayout()
        CType(Me.PageSlider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.PageSpinner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageContextMenu.ResumeLayout(False)
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        Me.MainSplitter.ResumeLayout(False)
        CType(Me.FileGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LowerSplitter.Panel1.ResumeLayout(False)
        Me.LowerSplitter.Panel1.PerformLayout()
        Me.LowerSplitter.Panel2.ResumeLayout(False)
        Me.LowerSplitter.ResumeLayout(False)
        Me.LayoutPanel.ResumeLayout(False)
        Me.LayoutPanel.PerformLayout()
        Me.propertyGrid1.ResumeLayout(False)
        Me.propertyGrid1.PerformLayout()
        Me.HoverGroup.ResumeLayout(False)
        Me.HoverGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
