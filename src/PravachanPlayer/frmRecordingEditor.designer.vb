Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecordingEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ShastraCombo = New System.Windows.Forms.ComboBox
        Me.PagesCombo = New System.Windows.Forms.ComboBox
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.InfoGroup = New System.Windows.Forms.GroupBox
        Me.SecondsToAddBox = New System.Windows.Forms.TextBox
        Me.ApplySecondsButton = New System.Windows.Forms.Button
        Me.ZoomPosBox = New System.Windows.Forms.TextBox
        Me.SplitterDistanceBox = New System.Windows.Forms.TextBox
        Me.NewLinePosButton = New System.Windows.Forms.Button
        Me.PlayButton = New System.Windows.Forms.Button
        Me.LinesButton = New System.Windows.Forms.Button
        Me.RepaintButton = New System.Windows.Forms.Button
        Me.UpdateButton = New System.Windows.Forms.Button
        Me.RemarksButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.SeriesCountLabel = New System.Windows.Forms.Label
        Me.EntriesGrid = New System.Windows.Forms.DataGridView
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomInMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomOutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveGridMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncreaseTimeMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DecreaseTimeMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LineUpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LineDownMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertLineMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertNextLineMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainSplitter = New System.Windows.Forms.SplitContainer
        Me.ReloadGridButton = New System.Windows.Forms.Button
        Me.PageViewer = New Atalasoft.Imaging.WinControls.WorkspaceViewer
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.InfoGroup.SuspendLayout()
        CType(Me.EntriesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShastraCombo
        '
        Me.ShastraCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShastraCombo.FormattingEnabled = True
        Me.ShastraCombo.Location = New System.Drawing.Point(179, 15)
        Me.ShastraCombo.Name = "cmbShastraNM"
        Me.ShastraCombo.Size = New System.Drawing.Size(384, 24)
        Me.ShastraCombo.TabIndex = 0
        '
        'PagesCombo
        '
        Me.PagesCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagesCombo.FormattingEnabled = True
        Me.PagesCombo.Location = New System.Drawing.Point(114, 15)
        Me.PagesCombo.Name = "cmbPages"
        Me.PagesCombo.Size = New System.Drawing.Size(61, 24)
        Me.PagesCombo.TabIndex = 1
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel.Location = New System.Drawing.Point(28, 18)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.Size = New System.Drawing.Size(53, 16)
        Me.FirstLabel.TabIndex = 4
        Me.FirstLabel.Text = "Page No"
        '
        'SecondLabel
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(25, 56)
        Me.SecondLabel.Name = "Label6"
        Me.SecondLabel.Size = New System.Drawing.Size(78, 16)
        Me.SecondLabel.TabIndex = 14
        Me.SecondLabel.Text = "Shastra Name"
        '
        'InfoGroup
        '
        Me.InfoGroup.Controls.Add(Me.SecondsToAddBox)
        Me.InfoGroup.Controls.Add(Me.ApplySecondsButton)
        Me.InfoGroup.Controls.Add(Me.ZoomPosBox)
        Me.InfoGroup.Controls.Add(Me.SplitterDistanceBox)
        Me.InfoGroup.Controls.Add(Me.NewLinePosButton)
        Me.InfoGroup.Controls.Add(Me.PlayButton)
        Me.InfoGroup.Controls.Add(Me.LinesButton)
        Me.InfoGroup.Controls.Add(Me.RepaintButton)
        Me.InfoGroup.Controls.Add(Me.UpdateButton)
        Me.InfoGroup.Controls.Add(Me.RemarksButton)
        Me.InfoGroup.Controls.Add(Me.SaveButton)
        Me.InfoGroup.Controls.Add(Me.SeriesCountLabel)
        Me.InfoGroup.Controls.Add(Me.SecondLabel)
        Me.InfoGroup.Controls.Add(Me.ShastraCombo)
        Me.InfoGroup.Controls.Add(Me.PagesCombo)
        Me.InfoGroup.Controls.Add(Me.FirstLabel)
        Me.InfoGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.InfoGroup.Location = New System.Drawing.Point(0, 0)
        Me.InfoGroup.Name = "GroupBox1"
        Me.InfoGroup.Size = New System.Drawing.Size(1061, 88)
        Me.InfoGroup.TabIndex = 18
        Me.InfoGroup.TabStop = False
        '
        'SecondsToAddBox
        '
        Me.SecondsToAddBox.Location = New System.Drawing.Point(861, 15)
        Me.SecondsToAddBox.Name = "txtSecondsToAdd"
        Me.SecondsToAddBox.Size = New System.Drawing.Size(41, 20)
        Me.SecondsToAddBox.TabIndex = 32
        Me.SecondsToAddBox.Text = "20"
        '
        'ApplySecondsButton
        '
        Me.ApplySecondsButton.Location = New System.Drawing.Point(771, 13)
        Me.ApplySecondsButton.Name = "Button1"
        Me.ApplySecondsButton.Size = New System.Drawing.Size(84, 23)
        Me.ApplySecondsButton.TabIndex = 31
        Me.ApplySecondsButton.Text = "SF Adjustment"
        Me.ApplySecondsButton.UseVisualStyleBackColor = True
        '
        'ZoomPosBox
        '
        Me.ZoomPosBox.Location = New System.Drawing.Point(684, 13)
        Me.ZoomPosBox.Name = "txtZoomPos"
        Me.ZoomPosBox.Size = New System.Drawing.Size(41, 20)
        Me.ZoomPosBox.TabIndex = 30
        Me.ZoomPosBox.Visible = False
        '
        'SplitterDistanceBox
        '
        Me.SplitterDistanceBox.Location = New System.Drawing.Point(628, 13)
        Me.SplitterDistanceBox.Name = "txtSplitterDistance"
        Me.SplitterDistanceBox.Size = New System.Drawing.Size(41, 20)
        Me.SplitterDistanceBox.TabIndex = 29
        Me.SplitterDistanceBox.Visible = False
        '
        'NewLinePosButton
        '
        Me.NewLinePosButton.Location = New System.Drawing.Point(675, 49)
        Me.NewLinePosButton.Name = "btnNewLinePos"
        Me.NewLinePosButton.Size = New System.Drawing.Size(113, 23)
        Me.NewLinePosButton.TabIndex = 28
        Me.NewLinePosButton.Text = "Update Column"
        Me.NewLinePosButton.UseVisualStyleBackColor = True
        '
        'PlayButton
        '
        Me.PlayButton.Location = New System.Drawing.Point(901, 53)
        Me.PlayButton.Name = "btnPlay"
        Me.PlayButton.Size = New System.Drawing.Size(75, 23)
        Me.PlayButton.TabIndex = 27
        Me.PlayButton.Text = "Play"
        Me.PlayButton.UseVisualStyleBackColor = True
        Me.PlayButton.Visible = False
        '
        'LinesButton
        '
        Me.LinesButton.Location = New System.Drawing.Point(831, 41)
        Me.LinesButton.Name = "btnLines"
        Me.LinesButton.Size = New System.Drawing.Size(55, 35)
        Me.LinesButton.TabIndex = 26
        Me.LinesButton.Text = "Lines"
        Me.LinesButton.UseVisualStyleBackColor = True
        Me.LinesButton.Visible = False
        '
        'RepaintButton
        '
        Me.RepaintButton.Location = New System.Drawing.Point(513, 49)
        Me.RepaintButton.Name = "btnRepaint"
        Me.RepaintButton.Size = New System.Drawing.Size(75, 23)
        Me.RepaintButton.TabIndex = 25
        Me.RepaintButton.Text = "Mark Reset"
        Me.RepaintButton.UseVisualStyleBackColor = True
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(1002, 11)
        Me.UpdateButton.Name = "btnUpdate"
        Me.UpdateButton.Size = New System.Drawing.Size(53, 23)
        Me.UpdateButton.TabIndex = 24
        Me.UpdateButton.Text = "Search"
        Me.UpdateButton.UseVisualStyleBackColor = True
        Me.UpdateButton.Visible = False
        '
        'RemarksButton
        '
        Me.RemarksButton.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.RemarksButton.FlatAppearance.BorderSize = 5
        Me.RemarksButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RemarksButton.Location = New System.Drawing.Point(113, 41)
        Me.RemarksButton.Name = "cmbRemarks"
        Me.RemarksButton.Size = New System.Drawing.Size(384, 37)
        Me.RemarksButton.TabIndex = 23
        Me.RemarksButton.Text = "Button1"
        Me.RemarksButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RemarksButton.UseCompatibleTextRendering = True
        Me.RemarksButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(594, 48)
        Me.SaveButton.Name = "btnSave"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 20
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'SeriesCountLabel
        '
        Me.SeriesCountLabel.AutoSize = True
        Me.SeriesCountLabel.Location = New System.Drawing.Point(21, 166)
        Me.SeriesCountLabel.Name = "lblSeriesNOAndCOunt"
        Me.SeriesCountLabel.Size = New System.Drawing.Size(13, 13)
        Me.SeriesCountLabel.TabIndex = 21
        Me.SeriesCountLabel.Text = "201"
        '
        'EntriesGrid
        '
        Me.EntriesGrid.AllowUserToAddRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Linen
        Me.EntriesGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.EntriesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EntriesGrid.ContextMenuStrip = Me.GridContextMenu
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.EntriesGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.EntriesGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntriesGrid.Location = New System.Drawing.Point(0, 0)
        Me.EntriesGrid.MultiSelect = False
        Me.EntriesGrid.Name = "dgView1"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntriesGrid.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.EntriesGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.EntriesGrid.RowTemplate.ReadOnly = True
        Me.EntriesGrid.Size = New System.Drawing.Size(352, 460)
        Me.EntriesGrid.TabIndex = 19
        '
        'GridContextMenu
        '
        Me.GridContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInMenuItem, Me.ZoomOutMenuItem, Me.SaveGridMenuItem, Me.IncreaseTimeMenuItem, Me.DecreaseTimeMenuItem, Me.LineUpMenuItem, Me.LineDownMenuItem, Me.InsertLineMenuItem, Me.InsertNextLineMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(170, 202)
        '
        'ZoomInMenuItem
        '
        Me.ZoomInMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ZoomInMenuItem.Text = "Zoom +"
        '
        'ZoomOutMenuItem
        '
        Me.ZoomOutMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ZoomOutMenuItem.Text = "Zoom -"
        '
        'SaveGridMenuItem
        '
        Me.SaveGridMenuItem.Name = "SaveGridToolStripMenuItem"
        Me.SaveGridMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveGridMenuItem.Text = "Save Grid"
        '
        'IncreaseTimeMenuItem
        '
        Me.IncreaseTimeMenuItem.Name = "IncreaseTimeToolStripMenuItem"
        Me.IncreaseTimeMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.IncreaseTimeMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.IncreaseTimeMenuItem.Text = "Increase Time"
        '
        'DecreaseTimeMenuItem
        '
        Me.DecreaseTimeMenuItem.Name = "DecreaseTimeToolStripMenuItem"
        Me.DecreaseTimeMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.DecreaseTimeMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DecreaseTimeMenuItem.Text = "Decrease Time"
        '
        'LineUpMenuItem
        '
        Me.LineUpMenuItem.Name = "LINEUPToolStripMenuItem"
        Me.LineUpMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.LineUpMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LineUpMenuItem.Text = "LINE UP"
        '
        'LineDownMenuItem
        '
        Me.LineDownMenuItem.Name = "LINEDOWNToolStripMenuItem"
        Me.LineDownMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.LineDownMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LineDownMenuItem.Text = "LINE DOWN"
        '
        'InsertLineMenuItem
        '
        Me.InsertLineMenuItem.Name = "INSERTLINEToolStripMenuItem"
        Me.InsertLineMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.InsertLineMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.InsertLineMenuItem.Text = "INSERT LINE"
        '
        'InsertNextLineMenuItem
        '
        Me.InsertNextLineMenuItem.Name = "INSERTNEXTLIEToolStripMenuItem"
        Me.InsertNextLineMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.InsertNextLineMenuItem.Text = "INSERT NEXT LIE"
        '
        'MainSplitter
        '
        Me.MainSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitter.Location = New System.Drawing.Point(0, 88)
        Me.MainSplitter.Name = "SplitContainer1"
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.EntriesGrid)
        Me.MainSplitter.Panel1.Controls.Add(Me.ReloadGridButton)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.Controls.Add(Me.PageViewer)
        Me.MainSplitter.Size = New System.Drawing.Size(1061, 500)
        Me.MainSplitter.SplitterDistance = 352
        Me.MainSplitter.TabIndex = 20
        '
        'ReloadGridButton
        '
        Me.ReloadGridButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ReloadGridButton.Location = New System.Drawing.Point(0, 460)
        Me.ReloadGridButton.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ReloadGridButton.Name = "Button2"
        Me.ReloadGridButton.Size = New System.Drawing.Size(352, 40)
        Me.ReloadGridButton.TabIndex = 20
        Me.ReloadGridButton.Text = "Reload Grid"
        Me.ReloadGridButton.UseVisualStyleBackColor = True
        '
        'PageViewer
        '
        Me.PageViewer.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.PageViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.BestFit
        Me.PageViewer.BackColor = System.Drawing.Color.White
        Me.PageViewer.Centered = True
        Me.PageViewer.ContextMenuStrip = Me.GridContextMenu
        Me.PageViewer.DisplayProfile = Nothing
        Me.PageViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageViewer.Location = New System.Drawing.Point(0, 0)
        Me.PageViewer.Magnifier.BackColor = System.Drawing.Color.White
        Me.PageViewer.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.PageViewer.Magnifier.Size = New System.Drawing.Size(200, 200)
        Me.PageViewer.Magnifier.Zoom = 2
        Me.PageViewer.Name = "imgEdit1"
        Me.PageViewer.OutputProfile = Nothing
        Me.PageViewer.Selection = Nothing
        Me.PageViewer.Size = New System.Drawing.Size(705, 500)
        Me.PageViewer.TabIndex = 26
        Me.PageViewer.Text = "WorkspaceViewer1"
        Me.PageViewer.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'frmRecordingEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 588)
        Me.Controls.Add(Me.MainSplitter)
        Me.Controls.Add(Me.InfoGroup)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRecordingEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Audio TimeStamp Editor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.InfoGroup.ResumeLayout(False)
        Me.InfoGroup.PerformLayout()
        CType(Me.EntriesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        Me.MainSplitter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ShastraCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PagesCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents InfoGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EntriesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SeriesCountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents RemarksButton As System.Windows.Forms.Button
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents RepaintButton As System.Windows.Forms.Button
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents PageViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents LinesButton As System.Windows.Forms.Button
    Friend WithEvents PlayButton As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZoomInMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncreaseTimeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecreaseTimeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewLinePosButton As System.Windows.Forms.Button
    Friend WithEvents LineUpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineDownMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomPosBox As System.Windows.Forms.TextBox
    Friend WithEvents SplitterDistanceBox As System.Windows.Forms.TextBox
    Friend WithEvents InsertNextLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplySecondsButton As System.Windows.Forms.Button
    Friend WithEvents SecondsToAddBox As System.Windows.Forms.TextBox
    Friend WithEvents ReloadGridButton As System.Windows.Forms.Button
End Class
End Namespace
