Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessMDF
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
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.DismissButton = New System.Windows.Forms.Button()
        Me.MessageTextBox = New System.Windows.Forms.RichTextBox()
        Me.LogTextBox = New System.Windows.Forms.RichTextBox()
        Me.ButtonLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonLayout
        '
        Me.ButtonLayout.ColumnCount = 2
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.Controls.Add(Me.OkButton, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.DismissButton, 1, 0)
        Me.ButtonLayout.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonLayout.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLayout.Location = New System.Drawing.Point(0, 0)
        Me.ButtonLayout.Name = "ButtonLayout"
        Me.ButtonLayout.RowCount = 1
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.Size = New System.Drawing.Size(435, 81)
        Me.ButtonLayout.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OkButton.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(3, 3)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(211, 75)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK"
        '
        'DismissButton
        '
        Me.DismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DismissButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DismissButton.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DismissButton.Location = New System.Drawing.Point(220, 3)
        Me.DismissButton.Name = "DismissButton"
        Me.DismissButton.Size = New System.Drawing.Size(212, 75)
        Me.DismissButton.TabIndex = 1
        Me.DismissButton.Text = "Cancel"
        '
        'MessageTextBox
        '
        Me.MessageTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MessageTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.MessageTextBox.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageTextBox.ForeColor = System.Drawing.Color.Blue
        Me.MessageTextBox.Location = New System.Drawing.Point(0, 81)
        Me.MessageTextBox.Name = "MessageTextBox"
        Me.MessageTextBox.Size = New System.Drawing.Size(435, 96)
        Me.MessageTextBox.TabIndex = 1
        Me.MessageTextBox.Text = ""
        '
        'LogTextBox
        '
        Me.LogTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogTextBox.ForeColor = System.Drawing.Color.Blue
        Me.LogTextBox.Location = New System.Drawing.Point(0, 177)
        Me.LogTextBox.Name = "LogTextBox"
        Me.LogTextBox.Size = New System.Drawing.Size(435, 138)
        Me.LogTextBox.TabIndex = 2
        Me.LogTextBox.Text = ""
        '
        'frmProcessMDF
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.DismissButton
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.Controls.Add(Me.LogTextBox)
        Me.Controls.Add(Me.MessageTextBox)
        Me.Controls.Add(Me.ButtonLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProcessMDF"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Process MDF file"
        Me.ButtonLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents DismissButton As System.Windows.Forms.Button
    Friend WithEvents MessageTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents LogTextBox As System.Windows.Forms.RichTextBox

End Class
End Namespace
