Namespace PravachanPlayer
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmAutoPlay
        Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing Then
                    If Not (components Is Nothing) Then
                        components.Dispose()
                    End If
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
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.FilterGroup = New System.Windows.Forms.GroupBox()
            Me.SaveButton = New System.Windows.Forms.Button()
            Me.DeleteButton = New System.Windows.Forms.Button()
            Me.CloseButton = New System.Windows.Forms.Button()
            Me.ShowButton = New System.Windows.Forms.Button()
            Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
            Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
            Me.ToLabel = New System.Windows.Forms.Label()
            Me.FromLabel = New System.Windows.Forms.Label()
            Me.ResultsGrid = New System.Windows.Forms.DataGridView()
            Me.SaveGroup = New System.Windows.Forms.GroupBox()
            Me.FilterGroup.SuspendLayout()
            CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'FilterGroup
            '
            Me.FilterGroup.Controls.Add(Me.SaveButton)
            Me.FilterGroup.Controls.Add(Me.DeleteButton)
            Me.FilterGroup.Controls.Add(Me.CloseButton)
            Me.FilterGroup.Controls.Add(Me.ShowButton)
            Me.FilterGroup.Controls.Add(Me.ToDatePicker)
            Me.FilterGroup.Controls.Add(Me.FromDatePicker)
            Me.FilterGroup.Controls.Add(Me.ToLabel)
            Me.FilterGroup.Controls.Add(Me.FromLabel)
            Me.FilterGroup.Dock = System.Windows.Forms.DockStyle.Top
            Me.FilterGroup.Location = New System.Drawing.Point(0, 0)
            Me.FilterGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.FilterGroup.Name = "GroupBox1"
            Me.FilterGroup.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.FilterGroup.Size = New System.Drawing.Size(1449, 76)
            Me.FilterGroup.TabIndex = 0
            Me.FilterGroup.TabStop = False
            '
            'SaveButton
            '
            Me.SaveButton.Location = New System.Drawing.Point(831, 23)
            Me.SaveButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.SaveButton.Name = "btnSave"
            Me.SaveButton.Size = New System.Drawing.Size(105, 28)
            Me.SaveButton.TabIndex = 6
            Me.SaveButton.Text = "&Save"
            Me.SaveButton.UseVisualStyleBackColor = True
            '
            'DeleteButton
            '
            Me.DeleteButton.Location = New System.Drawing.Point(1089, 25)
            Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.DeleteButton.Name = "btnDelete"
            Me.DeleteButton.Size = New System.Drawing.Size(100, 28)
            Me.DeleteButton.TabIndex = 6
            Me.DeleteButton.Text = "&Delete"
            Me.DeleteButton.UseVisualStyleBackColor = True
            '
            'CloseButton
            '
            Me.CloseButton.Location = New System.Drawing.Point(961, 23)
            Me.CloseButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.CloseButton.Name = "btnClose"
            Me.CloseButton.Size = New System.Drawing.Size(100, 28)
            Me.CloseButton.TabIndex = 5
            Me.CloseButton.Text = "&Close"
            Me.CloseButton.UseVisualStyleBackColor = True
            '
            'ShowButton
            '
            Me.ShowButton.Location = New System.Drawing.Point(711, 23)
            Me.ShowButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.ShowButton.Name = "btnShow"
            Me.ShowButton.Size = New System.Drawing.Size(100, 28)
            Me.ShowButton.TabIndex = 4
            Me.ShowButton.Text = "S&how"
            Me.ShowButton.UseVisualStyleBackColor = True
            '
            'ToDatePicker
            '
            Me.ToDatePicker.CustomFormat = "d-MMM-yyyy"
            Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.ToDatePicker.Location = New System.Drawing.Point(516, 23)
            Me.ToDatePicker.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.ToDatePicker.Name = "dtToDate"
            Me.ToDatePicker.Size = New System.Drawing.Size(157, 22)
            Me.ToDatePicker.TabIndex = 3
            '
            'FromDatePicker
            '
            Me.FromDatePicker.CustomFormat = "d-MMM-yyyy"
            Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.FromDatePicker.Location = New System.Drawing.Point(263, 23)
            Me.FromDatePicker.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.FromDatePicker.Name = "dtFromDate"
            Me.FromDatePicker.Size = New System.Drawing.Size(157, 22)
            Me.FromDatePicker.TabIndex = 2
            '
            'ToLabel
            '
            Me.ToLabel.AutoSize = True
            Me.ToLabel.Location = New System.Drawing.Point(447, 31)
            Me.ToLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.ToLabel.Name = "Label2"
            Me.ToLabel.Size = New System.Drawing.Size(59, 17)
            Me.ToLabel.TabIndex = 1
            Me.ToLabel.Text = "&End Date"
            '
            'FromLabel
            '
            Me.FromLabel.AutoSize = True
            Me.FromLabel.Location = New System.Drawing.Point(41, 27)
            Me.FromLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.FromLabel.Name = "Label1"
            Me.FromLabel.Size = New System.Drawing.Size(197, 17)
            Me.FromLabel.TabIndex = 0
            Me.FromLabel.Text = "&Start Date"
            '
            'ResultsGrid
            '
            Me.ResultsGrid.AllowUserToAddRows = False
            Me.ResultsGrid.AllowUserToDeleteRows = False
            DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
            Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle6
            Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ResultsGrid.Location = New System.Drawing.Point(0, 76)
            Me.ResultsGrid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.ResultsGrid.MultiSelect = False
            Me.ResultsGrid.Name = "dgView1"
            Me.ResultsGrid.Size = New System.Drawing.Size(1449, 435)
            Me.ResultsGrid.TabIndex = 1
            '
            'SaveGroup
            '
            Me.SaveGroup.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.SaveGroup.Location = New System.Drawing.Point(0, 511)
            Me.SaveGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.SaveGroup.Name = "grpSave"
            Me.SaveGroup.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.SaveGroup.Size = New System.Drawing.Size(1449, 54)
            Me.SaveGroup.TabIndex = 2
            Me.SaveGroup.TabStop = False
            '
            'frmAutoPlay
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1449, 565)
            Me.ControlBox = False
            Me.Controls.Add(Me.ResultsGrid)
            Me.Controls.Add(Me.SaveGroup)
            Me.Controls.Add(Me.FilterGroup)
            Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Name = "frmAutoPlay"
            Me.Text = "Auto Play"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Me.FilterGroup.ResumeLayout(False)
            Me.FilterGroup.PerformLayout()
            CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
        Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
        Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
        Friend WithEvents ToLabel As System.Windows.Forms.Label
        Friend WithEvents FromLabel As System.Windows.Forms.Label
        Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
        Friend WithEvents CloseButton As System.Windows.Forms.Button
        Friend WithEvents ShowButton As System.Windows.Forms.Button
        Friend WithEvents SaveButton As System.Windows.Forms.Button
        Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
        Friend WithEvents DeleteButton As System.Windows.Forms.Button

#End Region

    End Class
End Namespace
