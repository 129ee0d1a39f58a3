Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSavePDFPath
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSavePDFPath))
        Me.PdfFileLabel = New System.Windows.Forms.Label
        Me.PdfFileTextBox = New System.Windows.Forms.TextBox
        Me.PravachanFileTextBox = New System.Windows.Forms.TextBox
        Me.PravachanFileLabel = New System.Windows.Forms.Label
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.FolderButton = New System.Windows.Forms.Button
        Me.PageNumberLabel = New System.Windows.Forms.Label
        Me.PageNumberTextBox = New System.Windows.Forms.MaskedTextBox
        Me.SuspendLayout()
        '
        'PdfFileLabel
        '
        Me.PdfFileLabel.AutoSize = True
        Me.PdfFileLabel.Location = New System.Drawing.Point(58, 33)
        Me.PdfFileLabel.Name = "lblPDFFileNM"
        Me.PdfFileLabel.Size = New System.Drawing.Size(78, 13)
        Me.PdfFileLabel.TabIndex = 0
        Me.PdfFileLabel.Text = "PDF File name:"
        '
        'PdfFileTextBox
        '
        Me.PdfFileTextBox.BackColor = System.Drawing.Color.White
        Me.PdfFileTextBox.Location = New System.Drawing.Point(141, 30)
        Me.PdfFileTextBox.Name = "txtPDFFileNM"
        Me.PdfFileTextBox.ReadOnly = True
        Me.PdfFileTextBox.Size = New System.Drawing.Size(222, 20)
        Me.PdfFileTextBox.TabIndex = 1
        '
        'PravachanFileTextBox
        '
        Me.PravachanFileTextBox.BackColor = System.Drawing.Color.White
        Me.PravachanFileTextBox.Location = New System.Drawing.Point(141, 56)
        Me.PravachanFileTextBox.Name = "txtPravachanFileNM"
        Me.PravachanFileTextBox.ReadOnly = True
        Me.PravachanFileTextBox.Size = New System.Drawing.Size(222, 20)
        Me.PravachanFileTextBox.TabIndex = 2
        '
        'PravachanFileLabel
        '
        Me.PravachanFileLabel.AutoSize = True
        Me.PravachanFileLabel.Location = New System.Drawing.Point(27, 59)
        Me.PravachanFileLabel.Name = "Label1"
        Me.PravachanFileLabel.Size = New System.Drawing.Size(109, 13)
        Me.PravachanFileLabel.TabIndex = 2
        Me.PravachanFileLabel.Text = "Pravachan File name:"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(141, 120)
        Me.SaveButton.Name = "btnSave"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(220, 120)
        Me.ExitButton.Name = "btnExit"
        Me.ExitButton.Size = New System.Drawing.Size(75, 23)
        Me.ExitButton.TabIndex = 5
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'FolderButton
        '
        Me.FolderButton.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FolderButton.Image = CType(resources.GetObject("btnFolder.Image"), System.Drawing.Image)
        Me.FolderButton.Location = New System.Drawing.Point(369, 30)
        Me.FolderButton.Name = "btnFolder"
        Me.FolderButton.Size = New System.Drawing.Size(49, 43)
        Me.FolderButton.TabIndex = 106
        Me.FolderButton.UseVisualStyleBackColor = True
        '
        'PageNumberLabel
        '
        Me.PageNumberLabel.AutoSize = True
        Me.PageNumberLabel.Location = New System.Drawing.Point(58, 88)
        Me.PageNumberLabel.Name = "Label2"
        Me.PageNumberLabel.Size = New System.Drawing.Size(72, 13)
        Me.PageNumberLabel.TabIndex = 107
        Me.PageNumberLabel.Text = "Page Number:"
        '
        'PageNumberTextBox
        '
        Me.PageNumberTextBox.Location = New System.Drawing.Point(141, 82)
        Me.PageNumberTextBox.Mask = "###,###,###,###"
        Me.PageNumberTextBox.Name = "txtPageNumber"
        Me.PageNumberTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PageNumberTextBox.TabIndex = 3
        Me.PageNumberTextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'frmSavePDFPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 155)
        Me.Controls.Add(Me.PageNumberTextBox)
        Me.Controls.Add(Me.PageNumberLabel)
        Me.Controls.Add(Me.FolderButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.PravachanFileTextBox)
        Me.Controls.Add(Me.PravachanFileLabel)
        Me.Controls.Add(Me.PdfFileTextBox)
        Me.Controls.Add(Me.PdfFileLabel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSavePDFPath"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save Pravachan PDF file with path"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PdfFileLabel As System.Windows.Forms.Label
    Friend WithEvents PdfFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PravachanFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PravachanFileLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents PageNumberLabel As System.Windows.Forms.Label
    Friend WithEvents PageNumberTextBox As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
