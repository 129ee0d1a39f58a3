Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoEnhance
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._lblMessage = New System.Windows.Forms.Label()
        Me._txtTop = New System.Windows.Forms.TextBox()
        Me._txtMax = New System.Windows.Forms.TextBox()
        Me._btnStart = New System.Windows.Forms.Button()
        Me.LblSeriesNOAndCOunt = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncreaseTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecreaseTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LINEUPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LINEDOWNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INSERTLINEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INSERTNEXTLIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Rt1 = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXTPATH = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "MAX:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TXTPATH)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me._lblMessage)
        Me.GroupBox1.Controls.Add(Me._txtTop)
        Me.GroupBox1.Controls.Add(Me._txtMax)
        Me.GroupBox1.Controls.Add(Me._btnStart)
        Me.GroupBox1.Controls.Add(Me.LblSeriesNOAndCOunt)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1061, 125)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(135, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = ""
        '
        '_lblMessage
        '
        Me._lblMessage.AutoSize = True
        Me._lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMessage.Location = New System.Drawing.Point(28, 92)
        Me._lblMessage.Name = "lblMessage"
        Me._lblMessage.Size = New System.Drawing.Size(12, 16)
        Me._lblMessage.TabIndex = 31
        Me._lblMessage.Text = ""
        '
        '_txtTop
        '
        Me._txtTop.Location = New System.Drawing.Point(74, 17)
        Me._txtTop.Name = "txtTop"
        Me._txtTop.Size = New System.Drawing.Size(41, 20)
        Me._txtTop.TabIndex = 30
        '
        '_txtMax
        '
        Me._txtMax.Location = New System.Drawing.Point(181, 19)
        Me._txtMax.Name = "txtMax"
        Me._txtMax.Size = New System.Drawing.Size(41, 20)
        Me._txtMax.TabIndex = 29
        '
        '_btnStart
        '
        Me._btnStart.Location = New System.Drawing.Point(556, 17)
        Me._btnStart.Name = "btnStart"
        Me._btnStart.Size = New System.Drawing.Size(113, 23)
        Me._btnStart.TabIndex = 28
        Me._btnStart.Text = ""
        Me._btnStart.UseVisualStyleBackColor = True
        '
        'LblSeriesNOAndCOunt
        '
        Me.LblSeriesNOAndCOunt.AutoSize = True
        Me.LblSeriesNOAndCOunt.Location = New System.Drawing.Point(21, 166)
        Me.LblSeriesNOAndCOunt.Name = "lblSeriesNOAndCOunt"
        Me.LblSeriesNOAndCOunt.Size = New System.Drawing.Size(13, 13)
        Me.LblSeriesNOAndCOunt.TabIndex = 21
        Me.LblSeriesNOAndCOunt.Text = "CT"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.SaveGridToolStripMenuItem, Me.IncreaseTimeToolStripMenuItem, Me.DecreaseTimeToolStripMenuItem, Me.LINEUPToolStripMenuItem, Me.LINEDOWNToolStripMenuItem, Me.INSERTLINEToolStripMenuItem, Me.INSERTNEXTLIEToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 202)
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ZoomInToolStripMenuItem.Text = ""
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ZoomOutToolStripMenuItem.Text = ""
        '
        'SaveGridToolStripMenuItem
        '
        Me.SaveGridToolStripMenuItem.Name = "SaveGridToolStripMenuItem"
        Me.SaveGridToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveGridToolStripMenuItem.Text = ""
        '
        'IncreaseTimeToolStripMenuItem
        '
        Me.IncreaseTimeToolStripMenuItem.Name = "IncreaseTimeToolStripMenuItem"
        Me.IncreaseTimeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.IncreaseTimeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IncreaseTimeToolStripMenuItem.Text = ""
        '
        'DecreaseTimeToolStripMenuItem
        '
        Me.DecreaseTimeToolStripMenuItem.Name = "DecreaseTimeToolStripMenuItem"
        Me.DecreaseTimeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.DecreaseTimeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DecreaseTimeToolStripMenuItem.Text = ""
        '
        'LINEUPToolStripMenuItem
        '
        Me.LINEUPToolStripMenuItem.Name = "LINEUPToolStripMenuItem"
        Me.LINEUPToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.LINEUPToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LINEUPToolStripMenuItem.Text = ""
        '
        'LINEDOWNToolStripMenuItem
        '
        Me.LINEDOWNToolStripMenuItem.Name = "LINEDOWNToolStripMenuItem"
        Me.LINEDOWNToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.LINEDOWNToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LINEDOWNToolStripMenuItem.Text = ""
        '
        'INSERTLINEToolStripMenuItem
        '
        Me.INSERTLINEToolStripMenuItem.Name = "INSERTLINEToolStripMenuItem"
        Me.INSERTLINEToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.INSERTLINEToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.INSERTLINEToolStripMenuItem.Text = ""
        '
        'INSERTNEXTLIEToolStripMenuItem
        '
        Me.INSERTNEXTLIEToolStripMenuItem.Name = "INSERTNEXTLIEToolStripMenuItem"
        Me.INSERTNEXTLIEToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.INSERTNEXTLIEToolStripMenuItem.Text = ""
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 125)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Rt1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1061, 463)
        Me.SplitContainer1.SplitterDistance = 162
        Me.SplitContainer1.TabIndex = 20
        '
        'Rt1
        '
        Me.Rt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rt1.Location = New System.Drawing.Point(0, 0)
        Me.Rt1.Name = "rt1"
        Me.Rt1.Size = New System.Drawing.Size(895, 463)
        Me.Rt1.TabIndex = 0
        Me.Rt1.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 16)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "ALL MP3 FILES IN:"
        '
        'TXTPATH
        '
        Me.TXTPATH.Location = New System.Drawing.Point(156, 64)
        Me.TXTPATH.Name = "TXTPATH"
        Me.TXTPATH.Size = New System.Drawing.Size(603, 20)
        Me.TXTPATH.TabIndex = 34
        Me.TXTPATH.Text = "d:\A_gita\pravachan"
        '
        'frmAutoEnhance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 588)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoEnhance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GROUP LINE"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSeriesNOAndCOunt As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncreaseTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecreaseTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _btnStart As System.Windows.Forms.Button
    Friend WithEvents LINEUPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LINEDOWNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INSERTLINEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _txtTop As System.Windows.Forms.TextBox
    Friend WithEvents _txtMax As System.Windows.Forms.TextBox
    Friend WithEvents INSERTNEXTLIEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Rt1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXTPATH As System.Windows.Forms.TextBox
End Class
End Namespace
