Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class FileListForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public HintTip As System.Windows.Forms.ToolTip
	Public WithEvents RefreshTimer As System.Windows.Forms.Timer
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ActionButton As System.Windows.Forms.Button
	Public WithEvents FileList As System.Windows.Forms.ListBox
	Public WithEvents InputBox As System.Windows.Forms.TextBox
	Public WithEvents FooterLabel As System.Windows.Forms.Label
	Public WithEvents HeaderLabel As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer.
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents PlayButton As Glass.GlassButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileListForm))
        Me.HintTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.FileList = New System.Windows.Forms.ListBox()
        Me.InputBox = New System.Windows.Forms.TextBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.PlayButton = New Glass.GlassButton()
        Me.SuspendLayout()
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 10000
        '
        'ActionButton
        '
        Me.ActionButton.BackColor = System.Drawing.SystemColors.Control
        Me.ActionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ActionButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActionButton.Location = New System.Drawing.Point(-8, 0)
        Me.ActionButton.Name = "ActionButton"
        Me.ActionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionButton.Size = New System.Drawing.Size(65, 17)
        Me.ActionButton.TabIndex = 4
        Me.ActionButton.Text = "ðà"
        Me.ActionButton.UseVisualStyleBackColor = False
        '
        'FileList
        '
        Me.FileList.BackColor = System.Drawing.SystemColors.Window
        Me.FileList.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileList.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FileList.ItemHeight = 25
        Me.FileList.Location = New System.Drawing.Point(64, 48)
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(465, 279)
        Me.FileList.TabIndex = 2
        Me.FileList.Visible = False
        '
        'InputBox
        '
        Me.InputBox.AcceptsReturn = True
        Me.InputBox.BackColor = System.Drawing.SystemColors.Window
        Me.InputBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBox.Location = New System.Drawing.Point(0, 0)
        Me.InputBox.MaxLength = 0
        Me.InputBox.Name = "InputBox"
        Me.InputBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputBox.Size = New System.Drawing.Size(57, 23)
        Me.InputBox.TabIndex = 0
        '
        'FooterLabel
        '
        Me.FooterLabel.BackColor = System.Drawing.SystemColors.Control
        Me.FooterLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FooterLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FooterLabel.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FooterLabel.Location = New System.Drawing.Point(64, 384)
        Me.FooterLabel.Name = "FooterLabel"
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterLabel.Size = New System.Drawing.Size(467, 56)
        Me.FooterLabel.TabIndex = 5
        Me.FooterLabel.Text = "ÊÏÌÇÌÒÇÑÏ ÇáÚÊÞÇáì Çáì ÇáÕÝÍÉ ÇáÓÇÈÞÉ"
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderLabel.Location = New System.Drawing.Point(240, 16)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(187, 26)
        Me.HeaderLabel.TabIndex = 3
        Me.HeaderLabel.Text = "ÇÎÊÑ ÇáÞÇÆãÉ ÇáãØáæÈÉ"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PlayButton
        '
        Me.PlayButton.BackColor = System.Drawing.SystemColors.Control
        Me.PlayButton.BackgroundImage = CType(resources.GetObject("PLAYBUT.BackgroundImage"), System.Drawing.Image)
        Me.PlayButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PlayButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PlayButton.Font = New System.Drawing.Font("Segoe UI Emoji", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlayButton.ForeColor = System.Drawing.Color.Maroon
        Me.PlayButton.GlowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PlayButton.InnerBorderColor = System.Drawing.Color.Empty
        Me.PlayButton.Location = New System.Drawing.Point(194, 223)
        Me.PlayButton.Name = "PlayButton"
        Me.PlayButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PlayButton.Size = New System.Drawing.Size(67, 72)
        Me.PlayButton.TabIndex = 31
        Me.PlayButton.TabStop = False
        Me.HintTip.SetToolTip(Me.PlayButton, "áæÍÉ ÇáãÝÇÊíÍ")
        Me.PlayButton.UseCompatibleTextRendering = True
        '
        'FileListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(554, 471)
        Me.Controls.Add(Me.PlayButton)
        Me.Controls.Add(Me.ActionButton)
        Me.Controls.Add(Me.FileList)
        Me.Controls.Add(Me.InputBox)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(151, 0)
        Me.Name = "FileListForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ÇÎÊÑ ÝÑÏì ãÚÈÊÉ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
