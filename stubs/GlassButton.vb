' Stand-in for the third-party Glass.GlassButton control: a plain Button that keeps
' the glow and inner border colours the designers set and paints the inner border.
Namespace Glass
    Public Class GlassButton
        Inherits System.Windows.Forms.Button

        Public Property GlowColor As System.Drawing.Color = System.Drawing.Color.White
        Public Property InnerBorderColor As System.Drawing.Color = System.Drawing.Color.Black

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Using p As New System.Drawing.Pen(InnerBorderColor)
                e.Graphics.DrawRectangle(p, 1, 1, Width - 3, Height - 3)
            End Using
        End Sub
    End Class
End Namespace
