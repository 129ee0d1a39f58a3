Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), Global.System.Runtime.InteropServices.ComVisible(False)> _
Partial Class nWorkspaceViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.VerticalScrollBar = New System.Windows.Forms.VScrollBar()
        Me.HorizontalScrollBar = New System.Windows.Forms.HScrollBar()
        Me.Board = New App.DrawingBoard()
        Me.SuspendLayout()
        '
        'VerticalScrollBar
        '
        Me.VerticalScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VerticalScrollBar.Enabled = False
        Me.VerticalScrollBar.LargeChange = 20
        Me.VerticalScrollBar.Location = New System.Drawing.Point(199, 0)
        Me.VerticalScrollBar.Name = "VScrollBar1"
        Me.VerticalScrollBar.Size = New System.Drawing.Size(17, 137)
        Me.VerticalScrollBar.TabIndex = 1
        '
        'HorizontalScrollBar
        '
        Me.HorizontalScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HorizontalScrollBar.Enabled = False
        Me.HorizontalScrollBar.LargeChange = 20
        Me.HorizontalScrollBar.Location = New System.Drawing.Point(0, 137)
        Me.HorizontalScrollBar.Name = "HScrollBar1"
        Me.HorizontalScrollBar.Size = New System.Drawing.Size(200, 17)
        Me.HorizontalScrollBar.TabIndex = 2
        '
        'Board
        '
        Me.Board.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Board.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Board.Image = Nothing
        Me.Board.InitialImage = Nothing
        Me.Board.Location = New System.Drawing.Point(0, -1)
        Me.Board.Name = "DrawingBoard1"
        Me.Board.Origin = New System.Drawing.Point(0, 0)
        Me.Board.PanButton = System.Windows.Forms.MouseButtons.Left
        Me.Board.PanMode = True
        Me.Board.Size = New System.Drawing.Size(200, 138)
        Me.Board.StretchImageToFit = False
        Me.Board.TabIndex = 0
        Me.Board.Zoom = 1.0R
        Me.Board.ZoomOnMouseWheel = True
        '
        'nWorkspaceViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.HorizontalScrollBar)
        Me.Controls.Add(Me.VerticalScrollBar)
        Me.Controls.Add(Me.Board)
        Me.Name = "nWorkspaceViewer"
        Me.Size = New System.Drawing.Size(217, 155)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Board As App.DrawingBoard
    Friend WithEvents VerticalScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents HorizontalScrollBar As System.Windows.Forms.HScrollBar

End Class
End Namespace
