Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsLeftAndRightMargin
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
        Me.ImgEdit1 = New Atalasoft.Imaging.WinControls.WorkspaceViewer
        Me.OpenPageButton = New System.Windows.Forms.Button
        Me.LeftMarginTextBox = New System.Windows.Forms.TextBox
        Me.RightMarginTextBox = New System.Windows.Forms.TextBox
        Me.LoadDatabaseButton = New System.Windows.Forms.Button
        Me.MdfNameTextBox = New System.Windows.Forms.TextBox
        Me.PageNumberTextBox = New System.Windows.Forms.TextBox
        Me.ApplyMarginsButton = New System.Windows.Forms.Button
        Me.WidthTextBox = New System.Windows.Forms.TextBox
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer
        Me.TotalPagesTextBox = New System.Windows.Forms.TextBox
        Me.ImgEdit2 = New Atalasoft.Imaging.WinControls.WorkspaceViewer
        Me.GoToPageButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.chkLoopThru = New System.Windows.Forms.CheckBox
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImgEdit1
        '
        Me.ImgEdit1.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.ImgEdit1.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.BestFit
        Me.ImgEdit1.BackColor = System.Drawing.SystemColors.Highlight
        Me.ImgEdit1.Centered = True
        Me.ImgEdit1.DisplayProfile = Nothing
        Me.ImgEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImgEdit1.Location = New System.Drawing.Point(0, 0)
        Me.ImgEdit1.Magnifier.BackColor = System.Drawing.Color.White
        Me.ImgEdit1.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.ImgEdit1.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.ImgEdit1.Margin = New System.Windows.Forms.Padding(4)
        Me.ImgEdit1.Name = "ImgEdit1"
        Me.ImgEdit1.OutputProfile = Nothing
        Me.ImgEdit1.Selection = Nothing
        Me.ImgEdit1.Size = New System.Drawing.Size(639, 762)
        Me.ImgEdit1.TabIndex = 26
        Me.ImgEdit1.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
        '
        'OpenPageButton
        '
        Me.OpenPageButton.Location = New System.Drawing.Point(100, 54)
        Me.OpenPageButton.Name = "btnOpenPage"
        Me.OpenPageButton.Size = New System.Drawing.Size(109, 31)
        Me.OpenPageButton.TabIndex = 27
        Me.OpenPageButton.Text = "Open Page"
        Me.OpenPageButton.UseVisualStyleBackColor = True
        '
        'LeftMarginTextBox
        '
        Me.LeftMarginTextBox.Location = New System.Drawing.Point(683, 21)
        Me.LeftMarginTextBox.Name = "txtLeft"
        Me.LeftMarginTextBox.Size = New System.Drawing.Size(86, 22)
        Me.LeftMarginTextBox.TabIndex = 28
        '
        'RightMarginTextBox
        '
        Me.RightMarginTextBox.Location = New System.Drawing.Point(789, 21)
        Me.RightMarginTextBox.Name = "txtBott"
        Me.RightMarginTextBox.Size = New System.Drawing.Size(86, 22)
        Me.RightMarginTextBox.TabIndex = 29
        '
        'LoadDatabaseButton
        '
        Me.LoadDatabaseButton.Location = New System.Drawing.Point(100, 17)
        Me.LoadDatabaseButton.Name = "btnLoadDatabase"
        Me.LoadDatabaseButton.Size = New System.Drawing.Size(126, 31)
        Me.LoadDatabaseButton.TabIndex = 30
        Me.LoadDatabaseButton.Text = "Load Database"
        Me.LoadDatabaseButton.UseVisualStyleBackColor = True
        '
        'MdfNameTextBox
        '
        Me.MdfNameTextBox.Location = New System.Drawing.Point(881, 21)
        Me.MdfNameTextBox.Name = "txtMDFName"
        Me.MdfNameTextBox.Size = New System.Drawing.Size(398, 22)
        Me.MdfNameTextBox.TabIndex = 31
        '
        'PageNumberTextBox
        '
        Me.PageNumberTextBox.Location = New System.Drawing.Point(241, 21)
        Me.PageNumberTextBox.Name = "txtPgNo"
        Me.PageNumberTextBox.Size = New System.Drawing.Size(86, 22)
        Me.PageNumberTextBox.TabIndex = 32
        '
        'ApplyMarginsButton
        '
        Me.ApplyMarginsButton.Location = New System.Drawing.Point(473, 17)
        Me.ApplyMarginsButton.Name = "Button1"
        Me.ApplyMarginsButton.Size = New System.Drawing.Size(109, 31)
        Me.ApplyMarginsButton.TabIndex = 33
        Me.ApplyMarginsButton.Text = "Set Margin >>"
        Me.ApplyMarginsButton.UseVisualStyleBackColor = True
        '
        'WidthTextBox
        '
        Me.WidthTextBox.Location = New System.Drawing.Point(789, 49)
        Me.WidthTextBox.Name = "txtWidth"
        Me.WidthTextBox.Size = New System.Drawing.Size(86, 22)
        Me.WidthTextBox.TabIndex = 34
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "SplitContainer1"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.CloseButton)
        Me.MainSplitContainer.Panel1.Controls.Add(Me.GoToPageButton)
        Me.MainSplitContainer.Panel1.Controls.Add(Me.OpenPageButton)
        Me.MainSplitContainer.Panel1.Controls.Add(Me.TotalPagesTextBox)
        Me.MainSplitContainer.Panel1.Controls.Add(Me.ImgEdit1)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.chkLoopThru)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.ImgEdit2)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1291, 762)
        Me.MainSplitContainer.SplitterDistance = 639
        Me.MainSplitContainer.TabIndex = 35
        '
        'TotalPagesTextBox
        '
        Me.TotalPagesTextBox.Location = New System.Drawing.Point(241, 49)
        Me.TotalPagesTextBox.Name = "txtTotalPages"
        Me.TotalPagesTextBox.Size = New System.Drawing.Size(86, 22)
        Me.TotalPagesTextBox.TabIndex = 36
        '
        'ImgEdit2
        '
        Me.ImgEdit2.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.ImgEdit2.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.BestFit
        Me.ImgEdit2.BackColor = System.Drawing.SystemColors.Highlight
        Me.ImgEdit2.Centered = True
        Me.ImgEdit2.DisplayProfile = Nothing
        Me.ImgEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImgEdit2.Location = New System.Drawing.Point(0, 0)
        Me.ImgEdit2.Magnifier.BackColor = System.Drawing.Color.White
        Me.ImgEdit2.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.ImgEdit2.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.ImgEdit2.Margin = New System.Windows.Forms.Padding(4)
        Me.ImgEdit2.Name = "imgEdit2"
        Me.ImgEdit2.OutputProfile = Nothing
        Me.ImgEdit2.Selection = Nothing
        Me.ImgEdit2.Size = New System.Drawing.Size(648, 762)
        Me.ImgEdit2.TabIndex = 27
        Me.ImgEdit2.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
        '
        'GoToPageButton
        '
        Me.GoToPageButton.Location = New System.Drawing.Point(333, 17)
        Me.GoToPageButton.Name = "Button2"
        Me.GoToPageButton.Size = New System.Drawing.Size(109, 31)
        Me.GoToPageButton.TabIndex = 37
        Me.GoToPageButton.Text = "Auto Detect"
        Me.GoToPageButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(473, 54)
        Me.CloseButton.Name = "btnClose"
        Me.CloseButton.Size = New System.Drawing.Size(109, 31)
        Me.CloseButton.TabIndex = 36
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'chkLoopThru
        '
        Me.chkLoopThru.BackColor = System.Drawing.Color.Transparent
        Me.chkLoopThru.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLoopThru.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopThru.ForeColor = System.Drawing.Color.Maroon
        Me.chkLoopThru.Location = New System.Drawing.Point(27, 49)
        Me.chkLoopThru.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkLoopThru.Name = "chkLoopThru"
        Me.chkLoopThru.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLoopThru.Size = New System.Drawing.Size(99, 25)
        Me.chkLoopThru.TabIndex = 93
        Me.chkLoopThru.Text = "Loop Thru"
        Me.chkLoopThru.UseVisualStyleBackColor = False
        '
        'frmInsLeftAndRightMargin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1291, 762)
        Me.Controls.Add(Me.WidthTextBox)
        Me.Controls.Add(Me.ApplyMarginsButton)
        Me.Controls.Add(Me.PageNumberTextBox)
        Me.Controls.Add(Me.MdfNameTextBox)
        Me.Controls.Add(Me.LoadDatabaseButton)
        Me.Controls.Add(Me.RightMarginTextBox)
        Me.Controls.Add(Me.LeftMarginTextBox)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Name = "frmInsLeftAndRightMargin"
        Me.Text = "frmInsLeftAndRightMargin"
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.PerformLayout()
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        Me.MainSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImgEdit1 As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents OpenPageButton As System.Windows.Forms.Button
    Friend WithEvents LeftMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RightMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoadDatabaseButton As System.Windows.Forms.Button
    Friend WithEvents MdfNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PageNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyMarginsButton As System.Windows.Forms.Button
    Friend WithEvents WidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents ImgEdit2 As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents TotalPagesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GoToPageButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents chkLoopThru As System.Windows.Forms.CheckBox
End Class
End Namespace
