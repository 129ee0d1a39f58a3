Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyFiles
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
        Me.FileProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BatchProgressBar = New System.Windows.Forms.ProgressBar()
        Me.MessageButton = New System.Windows.Forms.Button()
        Me.StopCopyButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FileProgressBar
        '
        Me.FileProgressBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.FileProgressBar.Location = New System.Drawing.Point(0, 0)
        Me.FileProgressBar.Name = "ProgressBar1"
        Me.FileProgressBar.Size = New System.Drawing.Size(596, 25)
        Me.FileProgressBar.TabIndex = 1
        '
        'BatchProgressBar
        '
        Me.BatchProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BatchProgressBar.Location = New System.Drawing.Point(0, 72)
        Me.BatchProgressBar.Name = "ProgressBar2"
        Me.BatchProgressBar.Size = New System.Drawing.Size(596, 25)
        Me.BatchProgressBar.TabIndex = 2
        '
        'MessageButton
        '
        Me.MessageButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MessageButton.Location = New System.Drawing.Point(0, 49)
        Me.MessageButton.Name = "btnMessage"
        Me.MessageButton.Size = New System.Drawing.Size(596, 23)
        Me.MessageButton.TabIndex = 3
        Me.MessageButton.Text = "Button1"
        Me.MessageButton.UseVisualStyleBackColor = True
        '
        'StopCopyButton
        '
        Me.StopCopyButton.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.StopCopyButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StopCopyButton.Location = New System.Drawing.Point(0, 26)
        Me.StopCopyButton.Name = "btnStopCopy"
        Me.StopCopyButton.Size = New System.Drawing.Size(596, 23)
        Me.StopCopyButton.TabIndex = 4
        Me.StopCopyButton.Text = "Stop Copy"
        Me.StopCopyButton.UseVisualStyleBackColor = False
        '
        'frmCopyFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 97)
        Me.ControlBox = False
        Me.Controls.Add(Me.StopCopyButton)
        Me.Controls.Add(Me.MessageButton)
        Me.Controls.Add(Me.BatchProgressBar)
        Me.Controls.Add(Me.FileProgressBar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCopyFiles"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Status"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents BatchProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents MessageButton As System.Windows.Forms.Button
    Friend WithEvents StopCopyButton As System.Windows.Forms.Button
End Class
End Namespace
