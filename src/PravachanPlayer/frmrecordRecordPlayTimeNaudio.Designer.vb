Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmrecordRecordPlayTimeNaudio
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
        Me.LogBox = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'LogBox
        '
        Me.LogBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogBox.Location = New System.Drawing.Point(0, 0)
        Me.LogBox.Name = "RichTextBox1"
        Me.LogBox.Size = New System.Drawing.Size(800, 450)
        Me.LogBox.TabIndex = 0
        Me.LogBox.Text = ""
        '
        'frmrecordRecordPlayTimeNaudio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.LogBox)
        Me.Name = "frmrecordRecordPlayTimeNaudio"
        Me.Text = "frmrecordRecordPlayTimeNaudio"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LogBox As System.Windows.Forms.RichTextBox
End Class
End Namespace
