Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncryptAll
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
        Me.components = New System.ComponentModel.Container()
        Me.HeaderBox = New System.Windows.Forms.GroupBox()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.SeriesCountLabel = New System.Windows.Forms.Label()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomInMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveGridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncreaseTimeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecreaseTimeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineUpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineDownMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertLineMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertNextLineMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.LogBox = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.EncryptAllButton = New System.Windows.Forms.Button()
        Me.HeaderBox.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderBox
        '
        Me.HeaderBox.Controls.Add(Me.EncryptAllButton)
        Me.HeaderBox.Controls.Add(Me.PathLabel)
        Me.HeaderBox.Controls.Add(Me.PathTextBox)
        Me.HeaderBox.Controls.Add(Me.MessageLabel)
        Me.HeaderBox.Controls.Add(Me.StartButton)
        Me.HeaderBox.Controls.Add(Me.SeriesCountLabel)
        Me.HeaderBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderBox.Location = New System.Drawing.Point(0, 0)
        Me.HeaderBox.Name = "GroupBox1"
        Me.HeaderBox.Size = New System.Drawing.Size(1061, 125)
        Me.HeaderBox.TabIndex = 18
        Me.HeaderBox.TabStop = False
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.Location = New System.Drawing.Point(28, 65)
        Me.PathLabel.Name = "Label3"
        Me.PathLabel.Size = New System.Drawing.Size(122, 16)
        Me.PathLabel.TabIndex = 35
        Me.PathLabel.Text = "Change Column"
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(156, 64)
        Me.PathTextBox.Name = "TextBox1"
        Me.PathTextBox.Size = New System.Drawing.Size(603, 20)
        Me.PathTextBox.TabIndex = 34
        Me.PathTextBox.Text = "sdfs"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(28, 92)
        Me.MessageLabel.Name = "Label2"
        Me.MessageLabel.Size = New System.Drawing.Size(12, 16)
        Me.MessageLabel.TabIndex = 31
        Me.MessageLabel.Text = "="
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(556, 17)
        Me.StartButton.Name = "Button2"
        Me.StartButton.Size = New System.Drawing.Size(113, 23)
        Me.StartButton.TabIndex = 28
        Me.StartButton.Text = "Encrypt All File"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'SeriesCountLabel
        '
        Me.SeriesCountLabel.AutoSize = True
        Me.SeriesCountLabel.Location = New System.Drawing.Point(21, 166)
        Me.SeriesCountLabel.Name = "lblSeriesNOAndCOunt"
        Me.SeriesCountLabel.Size = New System.Drawing.Size(13, 13)
        Me.SeriesCountLabel.TabIndex = 21
        Me.SeriesCountLabel.Text = "..."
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
        Me.ZoomInMenuItem.Text = "ZoomIn"
        '
        'ZoomOutMenuItem
        '
        Me.ZoomOutMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ZoomOutMenuItem.Text = "Zoom Out"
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
        Me.IncreaseTimeMenuItem.Text = "F5"
        '
        'DecreaseTimeMenuItem
        '
        Me.DecreaseTimeMenuItem.Name = "DecreaseTimeToolStripMenuItem"
        Me.DecreaseTimeMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.DecreaseTimeMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DecreaseTimeMenuItem.Text = "F6"
        '
        'LineUpMenuItem
        '
        Me.LineUpMenuItem.Name = "LINEUPToolStripMenuItem"
        Me.LineUpMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.LineUpMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LineUpMenuItem.Text = "F4"
        '
        'LineDownMenuItem
        '
        Me.LineDownMenuItem.Name = "LINEDOWNToolStripMenuItem"
        Me.LineDownMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.LineDownMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LineDownMenuItem.Text = "F10"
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
        Me.InsertNextLineMenuItem.Text = "Insert next blank line"
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 125)
        Me.MainSplitContainer.Name = "SplitContainer1"
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.LogBox)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1061, 463)
        Me.MainSplitContainer.SplitterDistance = 162
        Me.MainSplitContainer.TabIndex = 20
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
        'EncryptAllButton
        '
        Me.EncryptAllButton.Location = New System.Drawing.Point(722, 19)
        Me.EncryptAllButton.Name = "Button1"
        Me.EncryptAllButton.Size = New System.Drawing.Size(113, 23)
        Me.EncryptAllButton.TabIndex = 36
        Me.EncryptAllButton.Text = "Folder"
        Me.EncryptAllButton.UseVisualStyleBackColor = True
        '
        'frmEncryptAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 588)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Controls.Add(Me.HeaderBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEncryptAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Encrypt All File"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.HeaderBox.ResumeLayout(False)
        Me.HeaderBox.PerformLayout()
        Me.GridContextMenu.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        Me.MainSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HeaderBox As System.Windows.Forms.GroupBox
    Friend WithEvents SeriesCountLabel As System.Windows.Forms.Label
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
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
    Friend WithEvents EncryptAllButton As System.Windows.Forms.Button
End Class
End Namespace
