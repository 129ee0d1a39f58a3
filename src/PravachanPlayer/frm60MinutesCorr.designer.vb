Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm60MinutesCorr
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
        Me.TopGroupBox = New System.Windows.Forms.GroupBox
        Me.PathLabel = New System.Windows.Forms.Label
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.StartButton = New System.Windows.Forms.Button
        Me.SeriesAndCountLabel = New System.Windows.Forms.Label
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
        Me.ContentSplitter = New System.Windows.Forms.SplitContainer
        Me.LogBox = New System.Windows.Forms.RichTextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TopGroupBox.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.ContentSplitter.Panel2.SuspendLayout()
        Me.ContentSplitter.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopGroupBox
        '
        Me.TopGroupBox.Controls.Add(Me.PathLabel)
        Me.TopGroupBox.Controls.Add(Me.PathTextBox)
        Me.TopGroupBox.Controls.Add(Me.MessageLabel)
        Me.TopGroupBox.Controls.Add(Me.StartButton)
        Me.TopGroupBox.Controls.Add(Me.SeriesAndCountLabel)
        Me.TopGroupBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.TopGroupBox.Name = "GroupBox1"
        Me.TopGroupBox.Size = New System.Drawing.Size(1061, 125)
        Me.TopGroupBox.TabIndex = 18
        Me.TopGroupBox.TabStop = False
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.Location = New System.Drawing.Point(28, 65)
        Me.PathLabel.Name = "Label4"
        Me.PathLabel.Size = New System.Drawing.Size(122, 16)
        Me.PathLabel.TabIndex = 35
        Me.PathLabel.Text = "ALLDBS:F"
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(156, 64)
        Me.PathTextBox.Name = "TXTPATH"
        Me.PathTextBox.Size = New System.Drawing.Size(603, 20)
        Me.PathTextBox.TabIndex = 34
        Me.PathTextBox.Text = "F:\ALLSERIES\Relative_Info"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(28, 92)
        Me.MessageLabel.Name = "Label3"
        Me.MessageLabel.Size = New System.Drawing.Size(12, 16)
        Me.MessageLabel.TabIndex = 31
        Me.MessageLabel.Text = "-"
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(556, 17)
        Me.StartButton.Name = "btnStart"
        Me.StartButton.Size = New System.Drawing.Size(173, 23)
        Me.StartButton.TabIndex = 28
        Me.StartButton.Text = "START"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'SeriesAndCountLabel
        '
        Me.SeriesAndCountLabel.AutoSize = True
        Me.SeriesAndCountLabel.Location = New System.Drawing.Point(21, 166)
        Me.SeriesAndCountLabel.Name = "lblSeriesNOAndCOunt"
        Me.SeriesAndCountLabel.Size = New System.Drawing.Size(13, 13)
        Me.SeriesAndCountLabel.TabIndex = 21
        Me.SeriesAndCountLabel.Text = "--"
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInMenuItem, Me.ZoomOutMenuItem, Me.SaveGridMenuItem, Me.IncreaseTimeMenuItem, Me.DecreaseTimeMenuItem, Me.LineUpMenuItem, Me.LineDownMenuItem, Me.InsertLineMenuItem, Me.InsertNextLineMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(170, 202)
        '
        'ZoomInMenuItem
        '
        Me.ZoomInMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ZoomInMenuItem.Text = "SHOW-HIDE"
        '
        'ZoomOutMenuItem
        '
        Me.ZoomOutMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ZoomOutMenuItem.Text = "Calculate Time"
        '
        'SaveGridMenuItem
        '
        Me.SaveGridMenuItem.Name = "SaveGridToolStripMenuItem"
        Me.SaveGridMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveGridMenuItem.Text = "RepeatLast Time"
        '
        'IncreaseTimeMenuItem
        '
        Me.IncreaseTimeMenuItem.Name = "IncreaseTimeToolStripMenuItem"
        Me.IncreaseTimeMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.IncreaseTimeMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.IncreaseTimeMenuItem.Text = "INCREASE TIME"
        '
        'DecreaseTimeMenuItem
        '
        Me.DecreaseTimeMenuItem.Name = "DecreaseTimeToolStripMenuItem"
        Me.DecreaseTimeMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.DecreaseTimeMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DecreaseTimeMenuItem.Text = "DECREASE TIME"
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
        Me.InsertNextLineMenuItem.Text = "ENTER THIS LINE TIME"
        '
        'ContentSplitter
        '
        Me.ContentSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentSplitter.Location = New System.Drawing.Point(0, 125)
        Me.ContentSplitter.Name = "SplitContainer1"
        '
        'ContentSplitter.Panel2
        '
        Me.ContentSplitter.Panel2.Controls.Add(Me.LogBox)
        Me.ContentSplitter.Size = New System.Drawing.Size(1061, 463)
        Me.ContentSplitter.SplitterDistance = 162
        Me.ContentSplitter.TabIndex = 20
        '
        'LogBox
        '
        Me.LogBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogBox.Location = New System.Drawing.Point(0, 0)
        Me.LogBox.Name = "rt1"
        Me.LogBox.Size = New System.Drawing.Size(895, 463)
        Me.LogBox.TabIndex = 0
        Me.LogBox.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'frm60MinutesCorr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 588)
        Me.Controls.Add(Me.ContentSplitter)
        Me.Controls.Add(Me.TopGroupBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm60MinutesCorr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm60MinutesCorr"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TopGroupBox.ResumeLayout(False)
        Me.TopGroupBox.PerformLayout()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ContentSplitter.Panel2.ResumeLayout(False)
        Me.ContentSplitter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SeriesAndCountLabel As System.Windows.Forms.Label
    Friend WithEvents ContentSplitter As System.Windows.Forms.SplitContainer
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZoomInMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncreaseTimeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecreaseTimeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents LineUpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineDownMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertNextLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents LogBox As System.Windows.Forms.RichTextBox
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
