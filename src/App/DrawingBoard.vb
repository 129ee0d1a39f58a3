Namespace App
''' <summary>
''' The picture surface of nWorkspaceViewer. Image is painted scaled by Zoom with the image pixel
''' Origin at the top left corner. SetScrollPositions is raised, only while an Image is set,
''' whenever the image, the zoom, the origin or the size changes, so the owner can set its bars.
''' </summary>
Public Class DrawingBoard
    Inherits System.Windows.Forms.Control

    Public Event SetScrollPositions()

    Private _image As Image
    Private _initialImage As Image
    Private _origin As Point
    Private _zoom As Double = 1.0R
    Private _panMode As Boolean
    Private _panButton As MouseButtons = MouseButtons.Left
    Private _zoomOnMouseWheel As Boolean
    Private _stretchImageToFit As Boolean
    Private _borderStyle As BorderStyle = BorderStyle.None
    Private _fitMode As PravachanPlayer.nWorkspaceViewer.AutoZoomMode
    ' Where a pan started, in control and in image pixels.
    Private _panStart As Point
    Private _panOrigin As Point
    Private _panning As Boolean

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            If _fitMode <> PravachanPlayer.nWorkspaceViewer.AutoZoomMode.None Then fittoscreen(_fitMode)
            _origin = ClampOrigin(_origin)
            Changed()
        End Set
    End Property

    ''' <summary>Shown while no Image is set.</summary>
    Public Property InitialImage() As Image
        Get
            Return _initialImage
        End Get
        Set(ByVal value As Image)
            _initialImage = value
            Invalidate()
        End Set
    End Property

    ''' <summary>The image pixel shown at the top left corner.</summary>
    Public Property Origin() As Point
        Get
            Return _origin
        End Get
        Set(ByVal value As Point)
            value = ClampOrigin(value)
            If value = _origin Then Return
            _origin = value
            Changed()
        End Set
    End Property

    Public Property Zoom() As Double
        Get
            Return _zoom
        End Get
        Set(ByVal value As Double)
            _fitMode = PravachanPlayer.nWorkspaceViewer.AutoZoomMode.None
            SetZoom(value)
        End Set
    End Property

    Public Property PanMode() As Boolean
        Get
            Return _panMode
        End Get
        Set(ByVal value As Boolean)
            _panMode = value
        End Set
    End Property

    Public Property PanButton() As MouseButtons
        Get
            Return _panButton
        End Get
        Set(ByVal value As MouseButtons)
            _panButton = value
        End Set
    End Property

    Public Property ZoomOnMouseWheel() As Boolean
        Get
            Return _zoomOnMouseWheel
        End Get
        Set(ByVal value As Boolean)
            _zoomOnMouseWheel = value
        End Set
    End Property

    Public Property StretchImageToFit() As Boolean
        Get
            Return _stretchImageToFit
        End Get
        Set(ByVal value As Boolean)
            _stretchImageToFit = value
            Changed()
        End Set
    End Property

    Public Property BorderStyle() As BorderStyle
        Get
            Return _borderStyle
        End Get
        Set(ByVal value As BorderStyle)
            _borderStyle = value
            UpdateStyles()
        End Set
    End Property

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            If _borderStyle = BorderStyle.FixedSingle Then cp.Style = cp.Style Or &H800000 'WS_BORDER
            If _borderStyle = BorderStyle.Fixed3D Then cp.ExStyle = cp.ExStyle Or &H200 'WS_EX_CLIENTEDGE
            Return cp
        End Get
    End Property

    ''' <summary>The size of the image as painted.</summary>
    Public ReadOnly Property ApparentImageSize() As Size
        Get
            If _image Is Nothing Then Return Size.Empty
            If _stretchImageToFit Then Return ClientSize
            Return New Size(CInt(_image.Width * _zoom), CInt(_image.Height * _zoom))
        End Get
    End Property

    Public Sub ZoomIn()
        ZoomAt(1.25, New Point(Width \ 2, Height \ 2))
    End Sub

    Public Sub ZoomOut()
        ZoomAt(1 / 1.25, New Point(Width \ 2, Height \ 2))
    End Sub

    ''' <summary>
    ''' Sets the zoom that fits the image to the board in the given mode; the mode is applied again
    ''' when the board is resized or given another image, until the zoom is set another way.
    ''' </summary>
    Public Sub fittoscreen(ByVal mode As PravachanPlayer.nWorkspaceViewer.AutoZoomMode)
        _fitMode = mode
        If _image Is Nothing Then Return
        Dim zx As Double = Width / _image.Width
        Dim zy As Double = Height / _image.Height
        Dim z As Double
        Select Case mode
            Case PravachanPlayer.nWorkspaceViewer.AutoZoomMode.BestFit
                z = Math.Min(zx, zy)
            Case PravachanPlayer.nWorkspaceViewer.AutoZoomMode.FitToWidth
                z = zx
            Case PravachanPlayer.nWorkspaceViewer.AutoZoomMode.FitToHeight
                z = zy
            Case Else
                Return
        End Select
        ' A board with no size yet has nothing to fit to.
        If z > 0 Then SetZoom(z)
    End Sub

    ''' <summary>Inverts the colours of the image's pixels (alpha is kept).</summary>
    Public Sub InvertColors()
        If _image Is Nothing Then Return
        Dim bmp As New Bitmap(_image.Width, _image.Height, Imaging.PixelFormat.Format32bppArgb)
        ' The copy keeps the page's resolution (a new bitmap under Mono has none), as RotateImage needs.
        If _image.HorizontalResolution > 0 Then bmp.SetResolution(_image.HorizontalResolution, _image.VerticalResolution)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(_image, 0, 0, _image.Width, _image.Height)
        End Using
        Dim data As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height),
            Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)
        Dim bytes(data.Stride * bmp.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(data.Scan0, bytes, 0, bytes.Length)
        For i As Integer = 0 To bytes.Length - 1 Step 4
            bytes(i) = CByte(255 - bytes(i))
            bytes(i + 1) = CByte(255 - bytes(i + 1))
            bytes(i + 2) = CByte(255 - bytes(i + 2))
        Next
        Runtime.InteropServices.Marshal.Copy(bytes, 0, data.Scan0, bytes.Length)
        bmp.UnlockBits(data)
        Image = bmp
    End Sub

    Public Sub RotateFlip(ByVal rotateFlipType As RotateFlipType)
        If _image Is Nothing Then Return
        ' libgdiplus crashes turning a 24-bit image it has drawn, so the copy is turned instead.
        _image = CType(_image.Clone(), Image)
        _image.RotateFlip(rotateFlipType)
        _origin = ClampOrigin(_origin)
        Changed()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim img As Image = If(_image, _initialImage)
        If img Is Nothing Then Return
        If _stretchImageToFit Then
            e.Graphics.DrawImage(img, ClientRectangle)
        Else
            e.Graphics.DrawImage(img, New RectangleF(CSng(-_origin.X * _zoom), CSng(-_origin.Y * _zoom),
                                                     CSng(img.Width * _zoom), CSng(img.Height * _zoom)))
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        If _fitMode <> PravachanPlayer.nWorkspaceViewer.AutoZoomMode.None Then fittoscreen(_fitMode)
        _origin = ClampOrigin(_origin)
        Changed()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Focus()
        If _panMode And e.Button = _panButton And _image IsNot Nothing Then
            _panning = True
            _panStart = e.Location
            _panOrigin = _origin
            Cursor = Cursors.Hand
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Not _panning Then Return
        ' Dragging right by 100 px at zoom 2 moves the view 50 image pixels to the left.
        Origin = New Point(_panOrigin.X - CInt((e.X - _panStart.X) / _zoom),
                           _panOrigin.Y - CInt((e.Y - _panStart.Y) / _zoom))
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If _panning And e.Button = _panButton Then
            _panning = False
            Cursor = Cursors.Default
        End If
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If Not _zoomOnMouseWheel Or _image Is Nothing Then Return
        ZoomAt(If(e.Delta > 0, 1.25, 1 / 1.25), e.Location)
    End Sub

    ' Changes the zoom keeping the image pixel under the given board point where it is.
    Private Sub ZoomAt(ByVal factor As Double, ByVal at As Point)
        _fitMode = PravachanPlayer.nWorkspaceViewer.AutoZoomMode.None
        Dim x As Double = _origin.X + at.X / _zoom
        Dim y As Double = _origin.Y + at.Y / _zoom
        _zoom = _zoom * factor
        _origin = ClampOrigin(New Point(CInt(x - at.X / _zoom), CInt(y - at.Y / _zoom)))
        Changed()
    End Sub

    Private Sub SetZoom(ByVal value As Double)
        _zoom = value
        _origin = ClampOrigin(_origin)
        Changed()
    End Sub

    ' Keeps the view inside the image: from 0 to the image size less the part that is visible.
    Private Function ClampOrigin(ByVal p As Point) As Point
        If _image Is Nothing Or _stretchImageToFit Then Return p
        Dim maxX As Integer = Math.Max(0, _image.Width - CInt(Width / _zoom))
        Dim maxY As Integer = Math.Max(0, _image.Height - CInt(Height / _zoom))
        Return New Point(Math.Min(Math.Max(p.X, 0), maxX), Math.Min(Math.Max(p.Y, 0), maxY))
    End Function

    Private Sub Changed()
        Invalidate()
        If _image IsNot Nothing Then RaiseEvent SetScrollPositions()
    End Sub
End Class
End Namespace
