Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVolume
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.TrebleTrackBar = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.BassTrackBar = New System.Windows.Forms.TrackBar
        Me.Label8 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.VolumeTrackBar = New System.Windows.Forms.TrackBar
        Me.label1 = New System.Windows.Forms.Label
        Me.BalanceTrackBar = New System.Windows.Forms.TrackBar
        Me.LaunchButton = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TrebleTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BassTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BalanceTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CancelBtn, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(28, 246)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(465, 36)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CancelBtn.Location = New System.Drawing.Point(4, 4)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CancelBtn.Name = "Cancel_Button"
        Me.CancelBtn.Size = New System.Drawing.Size(457, 28)
        Me.CancelBtn.TabIndex = 1
        Me.CancelBtn.Text = "&Cancel"
        '
        'TrebleTrackBar
        '
        Me.TrebleTrackBar.Location = New System.Drawing.Point(409, 75)
        Me.TrebleTrackBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TrebleTrackBar.Maximum = 1000
        Me.TrebleTrackBar.Name = "trackBar5"
        Me.TrebleTrackBar.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrebleTrackBar.Size = New System.Drawing.Size(56, 129)
        Me.TrebleTrackBar.TabIndex = 72
        Me.TrebleTrackBar.Value = 1000
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(405, 52)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 17)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "Treble"
        '
        'BassTrackBar
        '
        Me.BassTrackBar.Location = New System.Drawing.Point(337, 75)
        Me.BassTrackBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BassTrackBar.Maximum = 1000
        Me.BassTrackBar.Name = "trackBar4"
        Me.BassTrackBar.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BassTrackBar.Size = New System.Drawing.Size(56, 129)
        Me.BassTrackBar.TabIndex = 71
        Me.BassTrackBar.Value = 1000
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(333, 52)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 17)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Bass"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(104, 39)
        Me.label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(59, 17)
        Me.label2.TabIndex = 78
        Me.label2.Text = "Volume"
        '
        'VolumeTrackBar
        '
        Me.VolumeTrackBar.Location = New System.Drawing.Point(43, 59)
        Me.VolumeTrackBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VolumeTrackBar.Maximum = 1000
        Me.VolumeTrackBar.Name = "trackBar3"
        Me.VolumeTrackBar.Size = New System.Drawing.Size(264, 56)
        Me.VolumeTrackBar.TabIndex = 77
        Me.VolumeTrackBar.Value = 1000
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(136, 119)
        Me.label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(63, 17)
        Me.label1.TabIndex = 76
        Me.label1.Text = "Balance"
        '
        'BalanceTrackBar
        '
        Me.BalanceTrackBar.Location = New System.Drawing.Point(100, 139)
        Me.BalanceTrackBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BalanceTrackBar.Maximum = 1000
        Me.BalanceTrackBar.Minimum = -1000
        Me.BalanceTrackBar.Name = "trackBar2"
        Me.BalanceTrackBar.Size = New System.Drawing.Size(139, 56)
        Me.BalanceTrackBar.TabIndex = 75
        Me.BalanceTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'LaunchButton
        '
        Me.LaunchButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.LaunchButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.LaunchButton.Location = New System.Drawing.Point(0, 0)
        Me.LaunchButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LaunchButton.Name = "Button1"
        Me.LaunchButton.Size = New System.Drawing.Size(509, 28)
        Me.LaunchButton.TabIndex = 79
        Me.LaunchButton.Text = "&Advance Settings"
        '
        'frmVolume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(509, 297)
        Me.Controls.Add(Me.LaunchButton)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.VolumeTrackBar)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.BalanceTrackBar)
        Me.Controls.Add(Me.TrebleTrackBar)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BassTrackBar)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVolume"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Volume Setting"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.TrebleTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BassTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BalanceTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Private WithEvents TrebleTrackBar As System.Windows.Forms.TrackBar
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents BassTrackBar As System.Windows.Forms.TrackBar
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents VolumeTrackBar As System.Windows.Forms.TrackBar
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents BalanceTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents LaunchButton As System.Windows.Forms.Button
End Class
End Namespace
