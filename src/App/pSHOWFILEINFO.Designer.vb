Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class pSHOWFILEINFO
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
        Me.lblCurrentDuration = New System.Windows.Forms.Label
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCurrentDuration
        '
        Me.lblCurrentDuration.AutoSize = True
        Me.lblCurrentDuration.Location = New System.Drawing.Point(12, 12)
        Me.lblCurrentDuration.Name = "lblCurrentDuration"
        Me.lblCurrentDuration.Size = New System.Drawing.Size(0, 13)
        Me.lblCurrentDuration.TabIndex = 0
        '
        'TimeLabel
        '
        Me.TimeLabel.AutoSize = True
        Me.TimeLabel.Location = New System.Drawing.Point(12, 40)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(0, 13)
        Me.TimeLabel.TabIndex = 1
        '
        'pSHOWFILEINFO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 70)
        Me.Controls.Add(Me.TimeLabel)
        Me.Controls.Add(Me.lblCurrentDuration)
        Me.Name = "pSHOWFILEINFO"
        Me.Text = "pSHOWFILEINFO"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCurrentDuration As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
End Class
End Namespace
