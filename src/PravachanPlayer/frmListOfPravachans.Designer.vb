Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListOfPravachans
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListOfPravachans))
        Me.PravachanGrid = New System.Windows.Forms.DataGridView()
        Me.HindiHeaderLabel = New System.Windows.Forms.Label()
        Me.ShastraLabel = New System.Windows.Forms.Label()
        Me.HindiCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShastraNoCombo = New System.Windows.Forms.ComboBox()
        Me.ShastraNameCombo = New System.Windows.Forms.ComboBox()
        Me.SeriesLabel = New System.Windows.Forms.Label()
        Me.SeriesNameCombo = New System.Windows.Forms.ComboBox()
        Me.SeriesCodeCombo = New System.Windows.Forms.ComboBox()
        Me.SeriesCodeLabel = New System.Windows.Forms.Label()
        Me.SeriesCountLabel = New System.Windows.Forms.Label()
        Me.Mp3NameLabel = New System.Windows.Forms.Label()
        Me.Mp3NameTextBox = New System.Windows.Forms.TextBox()
        Me.TotalPravachansTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksButton = New System.Windows.Forms.Button()
        Me.btnClose = New Glass.GlassButton()
        Me.PLAYBUT = New Glass.GlassButton()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.ImagePanel = New System.Windows.Forms.Panel()
        CType(Me.PravachanGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PravachanGrid
        '
        Me.PravachanGrid.AllowUserToAddRows = False
        Me.PravachanGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.BurlyWood
        Me.PravachanGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.PravachanGrid.BackgroundColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PravachanGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.PravachanGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Kruti Dev 010", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PravachanGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.PravachanGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PravachanGrid.GridColor = System.Drawing.Color.NavajoWhite
        Me.PravachanGrid.Location = New System.Drawing.Point(0, 301)
        Me.PravachanGrid.Name = "dgList"
        Me.PravachanGrid.RowHeadersVisible = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Kruti Dev 010", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PravachanGrid.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.PravachanGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Kruti Dev 010", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.PravachanGrid.RowTemplate.ReadOnly = True
        Me.PravachanGrid.Size = New System.Drawing.Size(1277, 287)
        Me.PravachanGrid.TabIndex = 19
        '
        'HindiHeaderLabel
        '
        Me.HindiHeaderLabel.AutoSize = True
        Me.HindiHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HindiHeaderLabel.ForeColor = System.Drawing.Color.Maroon
        Me.HindiHeaderLabel.Location = New System.Drawing.Point(798, 58)
        Me.HindiHeaderLabel.Name = "Label3"
        Me.HindiHeaderLabel.Size = New System.Drawing.Size(130, 16)
        Me.HindiHeaderLabel.TabIndex = 9
        Me.HindiHeaderLabel.Text = "Pravachan Alternate No"
        '
        'ShastraLabel
        '
        Me.ShastraLabel.AutoSize = True
        Me.ShastraLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShastraLabel.ForeColor = System.Drawing.Color.Maroon
        Me.ShastraLabel.Location = New System.Drawing.Point(292, 59)
        Me.ShastraLabel.Name = "Label1"
        Me.ShastraLabel.Size = New System.Drawing.Size(77, 16)
        Me.ShastraLabel.TabIndex = 4
        Me.ShastraLabel.Text = "Shashtra No."
        '
        'HindiCheckBox
        '
        Me.HindiCheckBox.AutoSize = True
        Me.HindiCheckBox.ForeColor = System.Drawing.Color.Maroon
        Me.HindiCheckBox.Location = New System.Drawing.Point(798, 87)
        Me.HindiCheckBox.Name = "chkHindi"
        Me.HindiCheckBox.Size = New System.Drawing.Size(134, 17)
        Me.HindiCheckBox.TabIndex = 2
        Me.HindiCheckBox.Text = "Show Hindi (Chhotalal)"
        Me.HindiCheckBox.UseVisualStyleBackColor = True
        '
        'ShastraNoCombo
        '
        Me.ShastraNoCombo.Enabled = False
        Me.ShastraNoCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShastraNoCombo.FormattingEnabled = True
        Me.ShastraNoCombo.Location = New System.Drawing.Point(798, 150)
        Me.ShastraNoCombo.Name = "cmbShashtraNo"
        Me.ShastraNoCombo.Size = New System.Drawing.Size(61, 24)
        Me.ShastraNoCombo.TabIndex = 1
        Me.ShastraNoCombo.Visible = False
        '
        'ShastraNameCombo
        '
        Me.ShastraNameCombo.BackColor = System.Drawing.Color.FloralWhite
        Me.ShastraNameCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShastraNameCombo.ForeColor = System.Drawing.Color.Maroon
        Me.ShastraNameCombo.FormattingEnabled = True
        Me.ShastraNameCombo.Location = New System.Drawing.Point(390, 55)
        Me.ShastraNameCombo.Name = "cmbShastraNM"
        Me.ShastraNameCombo.Size = New System.Drawing.Size(384, 24)
        Me.ShastraNameCombo.TabIndex = 0
        '
        'SeriesLabel
        '
        Me.SeriesLabel.AutoSize = True
        Me.SeriesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeriesLabel.ForeColor = System.Drawing.Color.Maroon
        Me.SeriesLabel.Location = New System.Drawing.Point(292, 89)
        Me.SeriesLabel.Name = "Label7"
        Me.SeriesLabel.Size = New System.Drawing.Size(61, 16)
        Me.SeriesLabel.TabIndex = 19
        Me.SeriesLabel.Text = "Series No"
        '
        'SeriesNameCombo
        '
        Me.SeriesNameCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeriesNameCombo.FormattingEnabled = True
        Me.SeriesNameCombo.Location = New System.Drawing.Point(390, 85)
        Me.SeriesNameCombo.Name = "cmbSeriesNM"
        Me.SeriesNameCombo.Size = New System.Drawing.Size(384, 24)
        Me.SeriesNameCombo.TabIndex = 18
        '
        'SeriesCodeCombo
        '
        Me.SeriesCodeCombo.Enabled = False
        Me.SeriesCodeCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeriesCodeCombo.FormattingEnabled = True
        Me.SeriesCodeCombo.Location = New System.Drawing.Point(798, 180)
        Me.SeriesCodeCombo.Name = "cmbSeriesCode"
        Me.SeriesCodeCombo.Size = New System.Drawing.Size(61, 24)
        Me.SeriesCodeCombo.TabIndex = 20
        Me.SeriesCodeCombo.Visible = False
        '
        'SeriesCodeLabel
        '
        Me.SeriesCodeLabel.AutoSize = True
        Me.SeriesCodeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeriesCodeLabel.ForeColor = System.Drawing.Color.Maroon
        Me.SeriesCodeLabel.Location = New System.Drawing.Point(291, 153)
        Me.SeriesCodeLabel.Name = "Label6"
        Me.SeriesCodeLabel.Size = New System.Drawing.Size(78, 16)
        Me.SeriesCodeLabel.TabIndex = 14
        Me.SeriesCodeLabel.Text = "Hindi Name"
        Me.SeriesCodeLabel.Visible = False
        '
        'SeriesCountLabel
        '
        Me.SeriesCountLabel.AutoSize = True
        Me.SeriesCountLabel.Location = New System.Drawing.Point(10, 11)
        Me.SeriesCountLabel.Name = "lblSeriesNOAndCOunt"
        Me.SeriesCountLabel.Size = New System.Drawing.Size(13, 13)
        Me.SeriesCountLabel.TabIndex = 21
        Me.SeriesCountLabel.Text = "0"
        Me.SeriesCountLabel.Visible = False
        '
        'Mp3NameLabel
        '
        Me.Mp3NameLabel.AutoSize = True
        Me.Mp3NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mp3NameLabel.ForeColor = System.Drawing.Color.Maroon
        Me.Mp3NameLabel.Location = New System.Drawing.Point(292, 118)
        Me.Mp3NameLabel.Name = "Label5"
        Me.Mp3NameLabel.Size = New System.Drawing.Size(50, 16)
        Me.Mp3NameLabel.TabIndex = 16
        Me.Mp3NameLabel.Text = "MP3 Name"
        '
        'Mp3NameTextBox
        '
        Me.Mp3NameTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mp3NameTextBox.Location = New System.Drawing.Point(390, 115)
        Me.Mp3NameTextBox.Name = "cmbMP3Name"
        Me.Mp3NameTextBox.Size = New System.Drawing.Size(384, 22)
        Me.Mp3NameTextBox.TabIndex = 15
        '
        'TotalPravachansTextBox
        '
        Me.TotalPravachansTextBox.Location = New System.Drawing.Point(931, 57)
        Me.TotalPravachansTextBox.Name = "txtTotalPravachans"
        Me.TotalPravachansTextBox.Size = New System.Drawing.Size(53, 20)
        Me.TotalPravachansTextBox.TabIndex = 22
        '
        'RemarksButton
        '
        Me.RemarksButton.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.RemarksButton.FlatAppearance.BorderSize = 5
        Me.RemarksButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RemarksButton.Location = New System.Drawing.Point(390, 143)
        Me.RemarksButton.Name = "cmbRemarks"
        Me.RemarksButton.Size = New System.Drawing.Size(384, 37)
        Me.RemarksButton.TabIndex = 23
        Me.RemarksButton.Text = "प्रवचन का चयन करे "
        Me.RemarksButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RemarksButton.UseCompatibleTextRendering = True
        Me.RemarksButton.UseVisualStyleBackColor = True
        Me.RemarksButton.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Maroon
        Me.btnClose.GlowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClose.InnerBorderColor = System.Drawing.Color.Empty
        Me.btnClose.Location = New System.Drawing.Point(888, 115)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 32
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseCompatibleTextRendering = True
        '
        'PLAYBUT
        '
        Me.PLAYBUT.BackColor = System.Drawing.SystemColors.Control
        Me.PLAYBUT.Cursor = System.Windows.Forms.Cursors.Default
        Me.PLAYBUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PLAYBUT.ForeColor = System.Drawing.Color.Maroon
        Me.PLAYBUT.GlowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PLAYBUT.InnerBorderColor = System.Drawing.Color.Empty
        Me.PLAYBUT.Location = New System.Drawing.Point(798, 115)
        Me.PLAYBUT.Name = "PLAYBUT"
        Me.PLAYBUT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PLAYBUT.Size = New System.Drawing.Size(75, 23)
        Me.PLAYBUT.TabIndex = 31
        Me.PLAYBUT.TabStop = False
        Me.PLAYBUT.Text = "Play"
        Me.PLAYBUT.UseCompatibleTextRendering = True
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.Transparent
        Me.TopPanel.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.TopPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TopPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TopPanel.Controls.Add(Me.SeriesCountLabel)
        Me.TopPanel.Controls.Add(Me.btnClose)
        Me.TopPanel.Controls.Add(Me.ImagePanel)
        Me.TopPanel.Controls.Add(Me.PLAYBUT)
        Me.TopPanel.Controls.Add(Me.ShastraNameCombo)
        Me.TopPanel.Controls.Add(Me.RemarksButton)
        Me.TopPanel.Controls.Add(Me.HindiHeaderLabel)
        Me.TopPanel.Controls.Add(Me.TotalPravachansTextBox)
        Me.TopPanel.Controls.Add(Me.ShastraLabel)
        Me.TopPanel.Controls.Add(Me.Mp3NameTextBox)
        Me.TopPanel.Controls.Add(Me.HindiCheckBox)
        Me.TopPanel.Controls.Add(Me.Mp3NameLabel)
        Me.TopPanel.Controls.Add(Me.ShastraNoCombo)
        Me.TopPanel.Controls.Add(Me.SeriesLabel)
        Me.TopPanel.Controls.Add(Me.SeriesCodeLabel)
        Me.TopPanel.Controls.Add(Me.SeriesNameCombo)
        Me.TopPanel.Controls.Add(Me.SeriesCodeCombo)
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = "Panel2"
        Me.TopPanel.Size = New System.Drawing.Size(1277, 301)
        Me.TopPanel.TabIndex = 102
        '
        'ImagePanel
        '
        Me.ImagePanel.BackColor = System.Drawing.Color.Transparent
        Me.ImagePanel.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.ImagePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImagePanel.Location = New System.Drawing.Point(29, 11)
        Me.ImagePanel.Name = "Panel3"
        Me.ImagePanel.Size = New System.Drawing.Size(232, 261)
        Me.ImagePanel.TabIndex = 101
        '
        'frmListOfPravachans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1277, 588)
        Me.Controls.Add(Me.PravachanGrid)
        Me.Controls.Add(Me.TopPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListOfPravachans"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List Of Pravachans"
        CType(Me.PravachanGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopPanel.ResumeLayout(False)
        Me.TopPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PravachanGrid As System.Windows.Forms.DataGridView
    Friend WithEvents HindiHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ShastraLabel As System.Windows.Forms.Label
    Friend WithEvents HindiCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShastraNoCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ShastraNameCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SeriesLabel As System.Windows.Forms.Label
    Friend WithEvents SeriesNameCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SeriesCodeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SeriesCodeLabel As System.Windows.Forms.Label
    Friend WithEvents SeriesCountLabel As System.Windows.Forms.Label
    Friend WithEvents Mp3NameLabel As System.Windows.Forms.Label
    Friend WithEvents Mp3NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPravachansTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksButton As System.Windows.Forms.Button
    Public WithEvents PLAYBUT As Glass.GlassButton
    Public WithEvents btnClose As Glass.GlassButton
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents ImagePanel As System.Windows.Forms.Panel
End Class
End Namespace
