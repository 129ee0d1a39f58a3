' Stand-in for Atalasoft DotImage (a commercial imaging SDK): only the members the program calls,
' doing the work over System.Drawing. An image keeps its pixels in a 32bpp bitmap and remembers
' the pixel format it was decoded in or changed to.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports GdiFormat = System.Drawing.Imaging.PixelFormat
Imports LockMode = System.Drawing.Imaging.ImageLockMode

Namespace Atalasoft.Imaging
    ''' <summary>
    ''' Only the 1bpp format has a name here, while DotImage's PixelFormat names many more, such as
    ''' grayscale and colour formats. FromByteArray casts the GDI+ format number of any decoded
    ''' bitmap to this enum, so most decoded images carry a value that has no name here.
    ''' </summary>
    Public Enum PixelFormat
        Pixel1bppIndexed = GdiFormat.Format1bppIndexed
    End Enum

    Public Class AtalaImage
        Friend ReadOnly Bitmap As Bitmap
        Friend Format As PixelFormat

        Friend Sub New(source As Image, format As PixelFormat)
            Bitmap = New Bitmap(source.Width, source.Height, GdiFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(Bitmap)
                g.DrawImage(source, New Rectangle(0, 0, source.Width, source.Height))
            End Using
            Me.Format = format
        End Sub

        Public Shared Function FromByteArray(data As Byte()) As AtalaImage
            Using ms As New IO.MemoryStream(data), bmp As New Bitmap(ms)
                Return New AtalaImage(bmp, CType(bmp.PixelFormat, PixelFormat))
            End Using
        End Function

        Public ReadOnly Property Width As Integer
            Get
                Return Bitmap.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return Bitmap.Height
            End Get
        End Property

        Public ReadOnly Property PixelFormat As PixelFormat
            Get
                Return Format
            End Get
        End Property

        Public Function Clone() As AtalaImage
            Return New AtalaImage(Bitmap, Format)
        End Function

        ' A copy in the given format; 1bpp leaves only black (pixels darker than mid-grey) and white.
        Public Function GetChangedPixelFormat(format As PixelFormat) As AtalaImage
            ' Only a 1bpp target changes any pixels in this stub. For every other format, the copy
            ' keeps its 32bpp pixels unchanged and only Format is set, whereas DotImage converts
            ' the pixel data to the requested format.
            Dim img As AtalaImage = Clone()
            img.Format = format
            If format = PixelFormat.Pixel1bppIndexed Then
                Dim px() As Integer = img.GetPixels(img.Bounds)
                For i As Integer = 0 To px.Length - 1
                    px(i) = If(IsDark(px(i)), Color.Black, Color.White).ToArgb()
                Next
                img.SetPixels(px)
            End If
            Return img
        End Function

        Public Sub FillRectangle(rect As Rectangle, color As Color)
            Using g As Graphics = Graphics.FromImage(Bitmap), b As New SolidBrush(color)
                g.FillRectangle(b, rect)
            End Using
        End Sub

        Friend ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(0, 0, Width, Height)
            End Get
        End Property

        ' The ARGB values of the pixels in rect, row by row. The whole bitmap is locked: Mono's
        ' libgdiplus writes a locked part back at the wrong place on unlock.
        Friend Function GetPixels(rect As Rectangle) As Integer()
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return New Integer() {}
            Dim px(rect.Width * rect.Height - 1) As Integer
            Dim d = Bitmap.LockBits(Bounds, LockMode.ReadOnly, GdiFormat.Format32bppArgb)
            For y As Integer = 0 To rect.Height - 1
                Marshal.Copy(d.Scan0 + (rect.Y + y) * d.Stride + rect.X * 4, px, y * rect.Width, rect.Width)
            Next
            Bitmap.UnlockBits(d)
            Return px
        End Function

        Friend Sub SetPixels(px() As Integer)
            Dim d = Bitmap.LockBits(Bounds, LockMode.WriteOnly, GdiFormat.Format32bppArgb)
            For y As Integer = 0 To Height - 1
                Marshal.Copy(px, y * Width, d.Scan0 + y * d.Stride, Width)
            Next
            Bitmap.UnlockBits(d)
        End Sub

        Friend Shared Function Luminance(argb As Integer) As Integer
            Dim c As Color = Color.FromArgb(argb)
            Return (c.R * 299 + c.G * 587 + c.B * 114) \ 1000
        End Function

        Friend Shared Function IsDark(argb As Integer) As Boolean
            Return Luminance(argb) < 128
        End Function
    End Class
End Namespace

Namespace Atalasoft.Imaging.ImageProcessing
    ' What a command's Apply gives back: the image it made.
    Public Class ImageResults
        Public ReadOnly Property Image As AtalaImage

        Friend Sub New(image As AtalaImage)
            Me.Image = image
        End Sub
    End Class

    ' A command makes a new image from the one it is applied to.
    Public MustInherit Class ImageCommand
        Public Function Apply(image As AtalaImage) As ImageResults
            Return New ImageResults(Process(image))
        End Function

        Protected MustOverride Function Process(image As AtalaImage) As AtalaImage
    End Class

    Public Class CropCommand
        Inherits ImageCommand
        Public Property CropRect As Rectangle

        Protected Overrides Function Process(image As AtalaImage) As AtalaImage
            Using part As Bitmap = image.Bitmap.Clone(CropRect, GdiFormat.Format32bppArgb)
                Return New AtalaImage(part, image.Format)
            End Using
        End Function
    End Class

    ' Counts the pixels in Area (the whole image unless set): index 0 holds the light pixels and
    ' index 1 the dark ones, the print that SharedState.isBlankPart looks for.
    Public Class Histogram
        Private ReadOnly _image As AtalaImage
        Public Property Area As Rectangle

        Public Sub New(image As AtalaImage)
            _image = image
            Area = image.Bounds
        End Sub

        Public Function GetDocumentHistogram() As Integer()
            Dim counts(1) As Integer
            For Each argb As Integer In _image.GetPixels(Rectangle.Intersect(Area, _image.Bounds))
                counts(If(AtalaImage.IsDark(argb), 1, 0)) += 1
            Next
            Return counts
        End Function
    End Class
End Namespace

Namespace Atalasoft.Imaging.ImageProcessing.Channels
    Public Class InvertCommand
        Inherits ImageCommand

        Protected Overrides Function Process(image As AtalaImage) As AtalaImage
            Dim img As AtalaImage = image.Clone()
            Dim px() As Integer = img.GetPixels(img.Bounds)
            For i As Integer = 0 To px.Length - 1
                px(i) = px(i) Xor &HFFFFFF
            Next
            img.SetPixels(px)
            Return img
        End Function
    End Class
End Namespace

Namespace Atalasoft.Imaging.ImageProcessing.Document
    ' Makes a black and white image: a pixel turns black when it is darker by more than offset
    ' than the mean of the window (window by window pixels) around it.
    Public Class AdaptiveThresholdCommand
        Inherits ImageCommand
        Private ReadOnly _window, _offset As Integer

        Public Sub New(window As Integer, offset As Integer)
            _window = window
            _offset = offset
        End Sub

        Protected Overrides Function Process(image As AtalaImage) As AtalaImage
            Dim w As Integer = image.Width, h As Integer = image.Height
            Dim px() As Integer = image.GetPixels(image.Bounds)
            ' sum((y) * (w + 1) + x) is the luminance total of the pixels above and left of (x, y).
            Dim sum((w + 1) * (h + 1) - 1) As Long
            For y As Integer = 0 To h - 1
                Dim row As Long = 0
                For x As Integer = 0 To w - 1
                    row += AtalaImage.Luminance(px(y * w + x))
                    sum((y + 1) * (w + 1) + x + 1) = sum(y * (w + 1) + x + 1) + row
                Next
            Next
            Dim half As Integer = _window \ 2
            Dim result() As Integer = CType(px.Clone(), Integer())
            For y As Integer = 0 To h - 1
                Dim y0 As Integer = Math.Max(0, y - half), y1 As Integer = Math.Min(h, y + half + 1)
                For x As Integer = 0 To w - 1
                    Dim x0 As Integer = Math.Max(0, x - half), x1 As Integer = Math.Min(w, x + half + 1)
                    Dim total As Long = sum(y1 * (w + 1) + x1) - sum(y0 * (w + 1) + x1) - sum(y1 * (w + 1) + x0) + sum(y0 * (w + 1) + x0)
                    Dim mean As Double = total / ((x1 - x0) * (y1 - y0))
                    result(y * w + x) = If(AtalaImage.Luminance(px(y * w + x)) < mean - _offset, Color.Black, Color.White).ToArgb()
                Next
            Next
            Dim img As AtalaImage = image.Clone()
            img.SetPixels(result)
            img.Format = PixelFormat.Pixel1bppIndexed
            Return img
        End Function
    End Class
End Namespace

Namespace Atalasoft.Imaging.Drawing
    Public Class AtalaPen
        Public Property Color As Color
        Public Property Width As Single

        Public Sub New(color As Color, width As Single)
            Me.Color = color
            Me.Width = width
        End Sub
    End Class

    Public Class SolidFill
        Public Property Color As Color

        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Class

    ' Draws into the image's own pixels.
    Public Class Canvas
        Private ReadOnly _image As AtalaImage

        Public Sub New(image As AtalaImage)
            _image = image
        End Sub

        Public Sub DrawLine(p1 As Point, p2 As Point, pen As AtalaPen)
            Using g As Graphics = Graphics.FromImage(_image.Bitmap), p As New Pen(pen.Color, pen.Width)
                g.DrawLine(p, p1, p2)
            End Using
        End Sub

        Public Function DrawText(text As String, location As Point, font As Font, fill As SolidFill) As Size
            Using g As Graphics = Graphics.FromImage(_image.Bitmap), b As New SolidBrush(fill.Color)
                g.DrawString(text, font, b, location)
                Return Size.Ceiling(g.MeasureString(text, font))
            End Using
        End Function
    End Class
End Namespace

Namespace Atalasoft.Imaging.WinControls
    Public Enum AutoZoomMode
        None
        BestFit
        BestFitShrinkOnly
        FitToWidth
    End Enum

    Public Enum AntialiasDisplayMode
        None
        ScaleToGray
    End Enum

    ''' <summary>
    ''' Only None and Selection exist here. DotImage's MouseToolType also has tools such as pan,
    ''' zoom and magnifier, and this viewer offers none of them.
    ''' </summary>
    Public Enum MouseToolType
        None
        Selection
    End Enum

    ''' <summary>
    ''' This stub only stores what is set and never draws a magnifier. DotImage's viewer shows a
    ''' magnifying lens with these settings while its magnifier mouse tool is active.
    ''' </summary>
    Public Class Magnifier
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property Size As Size
        Public Property Zoom As Double
    End Class

    ' The selection rectangle on a viewer, in image pixels.
    Public Class Selection
        Private ReadOnly _viewer As WorkspaceViewer
        Private _bounds As Rectangle
        Public Property Pen As New Drawing.AtalaPen(Color.Red, 1)

        Friend Sub New(viewer As WorkspaceViewer)
            _viewer = viewer
        End Sub

        Public Property Bounds As Rectangle
            Get
                Return _bounds
            End Get
            Set(value As Rectangle)
                _bounds = value
                _viewer.Invalidate()
            End Set
        End Property

        Public Sub Cancel()
            Bounds = Rectangle.Empty
        End Sub
    End Class

    ' Shows Image at Zoom (or as AutoZoom fits it to the control), scrolled when larger, with the
    ' selection drawn over it; with MouseTool Selection a left-button drag sets the selection.
    Public Class WorkspaceViewer
        Inherits ScrollableControl
        Private _image As AtalaImage
        Private _zoom As Double = 1
        Private _autoZoom As AutoZoomMode
        Private _selection As Selection
        Private _dragStart As Point

        Public Property Centered As Boolean
        Public Property AntialiasDisplay As AntialiasDisplayMode
        ''' <summary>
        ''' Both are kept and never read in this stub, so the viewer does no colour management. In
        ''' DotImage, these are the colour profiles the viewer uses to match what it displays.
        ''' </summary>
        Public Property DisplayProfile As Object
        Public Property OutputProfile As Object
        Public Property MouseTool As MouseToolType
        Public ReadOnly Property Magnifier As New Magnifier

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            _selection = New Selection(Me)
        End Sub

        Public Property Image As AtalaImage
            Get
                Return _image
            End Get
            Set(value As AtalaImage)
                _image = value
                Refit()
            End Set
        End Property

        Public Property AutoZoom As AutoZoomMode
            Get
                Return _autoZoom
            End Get
            Set(value As AutoZoomMode)
                _autoZoom = value
                Refit()
            End Set
        End Property

        ' While AutoZoom is on, the zoom follows the control's size.
        Public Property Zoom As Double
            Get
                If _image Is Nothing OrElse _autoZoom = AutoZoomMode.None Then Return _zoom
                Dim fitWidth As Double = ClientSize.Width / _image.Width
                Dim fitBoth As Double = Math.Min(fitWidth, ClientSize.Height / _image.Height)
                Select Case _autoZoom
                    Case AutoZoomMode.FitToWidth
                        Return fitWidth
                    Case AutoZoomMode.BestFitShrinkOnly
                        Return Math.Min(1, fitBoth)
                    Case Else
                        Return fitBoth
                End Select
            End Get
            Set(value As Double)
                _zoom = value
                Refit()
            End Set
        End Property

        ' The designers set Selection to Nothing; the viewer then keeps a new, empty one.
        Public Property Selection As Selection
            Get
                Return _selection
            End Get
            Set(value As Selection)
                _selection = If(value, New Selection(Me))
                Invalidate()
            End Set
        End Property

        Public Sub ApplyCommand(command As ImageProcessing.ImageCommand)
            Image = command.Apply(_image).Image
        End Sub

        Private Sub Refit()
            If _image Is Nothing Then
                AutoScrollMinSize = Size.Empty
            Else
                AutoScrollMinSize = New Size(CInt(_image.Width * Zoom), CInt(_image.Height * Zoom))
            End If
            Invalidate()
        End Sub

        ' Where the image lies on the control: scrolled, and centred when smaller than the control.
        Private Function ImageRectangle() As Rectangle
            Dim z As Double = Zoom
            Dim r As New Rectangle(AutoScrollPosition, New Size(CInt(_image.Width * z), CInt(_image.Height * z)))
            If Centered Then r.Offset(Math.Max(0, (ClientSize.Width - r.Width) \ 2), Math.Max(0, (ClientSize.Height - r.Height) \ 2))
            Return r
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Refit()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _image Is Nothing Then Return
            Dim r As Rectangle = ImageRectangle(), z As Double = Zoom
            e.Graphics.InterpolationMode = If(AntialiasDisplay = AntialiasDisplayMode.ScaleToGray, Drawing2D.InterpolationMode.HighQualityBicubic, Drawing2D.InterpolationMode.NearestNeighbor)
            e.Graphics.DrawImage(_image.Bitmap, r)
            Dim b As Rectangle = _selection.Bounds
            If b.IsEmpty Then Return
            Using p As New Pen(_selection.Pen.Color, _selection.Pen.Width)
                e.Graphics.DrawRectangle(p, r.X + CInt(b.X * z), r.Y + CInt(b.Y * z), CInt(b.Width * z), CInt(b.Height * z))
            End Using
        End Sub

        Private Function ToImage(p As Point) As Point
            Dim r As Rectangle = ImageRectangle(), z As Double = Zoom
            Return New Point(CInt((p.X - r.X) / z), CInt((p.Y - r.Y) / z))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If MouseTool = MouseToolType.Selection AndAlso _image IsNot Nothing Then _dragStart = ToImage(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If MouseTool <> MouseToolType.Selection OrElse _image Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim p As Point = ToImage(e.Location)
            _selection.Bounds = Rectangle.FromLTRB(Math.Min(p.X, _dragStart.X), Math.Min(p.Y, _dragStart.Y), Math.Max(p.X, _dragStart.X), Math.Max(p.Y, _dragStart.Y))
        End Sub
    End Class
End Namespace
