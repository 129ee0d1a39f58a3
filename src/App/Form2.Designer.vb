Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form2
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
        Me.txtFilename = New System.Windows.Forms.TextBox
        Me.lblCurrentDuration = New System.Windows.Forms.Label
        Me.ImageViewer = New Atalasoft.Imaging.WinControls.WorkspaceViewer
        Me.SuspendLayout()
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(12, 6)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(100, 20)
        Me.txtFilename.TabIndex = 0
        '
        'lblCurrentDuration
        '
        Me.lblCurrentDuration.AutoSize = True
        Me.lblCurrentDuration.Location = New System.Drawing.Point(124, 9)
        Me.lblCurrentDuration.Name = "lblCurrentDuration"
        Me.lblCurrentDuration.Size = New System.Drawing.Size(0, 13)
        Me.lblCurrentDuration.TabIndex = 1
        '
        'ImageViewer
        '
        Me.ImageViewer.Location = New System.Drawing.Point(0, 32)
        Me.ImageViewer.Name = "ImageViewer"
        Me.ImageViewer.Size = New System.Drawing.Size(584, 430)
        Me.ImageViewer.TabIndex = 2
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 462)
        Me.Controls.Add(Me.ImageViewer)
        Me.Controls.Add(Me.lblCurrentDuration)
        Me.Controls.Add(Me.txtFilename)
        Me.Name = "Form2"
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrentDuration As System.Windows.Forms.Label
    Friend WithEvents ImageViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
End Class
End Namespace
