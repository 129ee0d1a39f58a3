' Shows an image inside a scrollable control by wrapping an inner Board control and two scroll
' bars, with most properties and commands simply forwarded to Board. Scrolling is kept in step
' both ways: when Board raises SetScrollPositions, the bars take their range and position from the
' image size, zoom and origin. When a bar's value changes, that value is written back to
' Board.Origin. Rotation and drawing either change Board's image in place or build a new bitmap
' and assign it through Image. Byte-array helpers convert images to and from encoded bytes.
Namespace PravachanPlayer
Public Class nWorkspaceViewer
    Private _showScrollBar As Boolean = True
    Private _autoZoom As AutoZoomMode
    Private _selection As Rectangle

    ''' <summary>
    ''' The numbers are set explicitly and are what AutoZoom passes to Board.fittoscreen, so
    ''' reordering the members does not change them.
    ''' </summary>
    Public Enum AutoZoomMode
        None = 0 'No zooming.
        BestFit = 3 'Shrinks/Expands image as nesacary to make it fit inside the control.
        FitToWidth = 1 'Makes the Image fit to the control's Width.
        FitToHeight = 4 'Makes the Image fit to the control's Height.
    End Enum

    Public Sub open(ByVal fileName As String)
        ' GDI+ keeps the file locked for as long as the bitmap built from it is alive.
        Image = New Bitmap(fileName)
    End Sub
    'Redirected properites.
    Public Property PanMode() As Boolean
        Get
            Return Board.PanMode
        End Get
        Set(ByVal value As Boolean)
            Board.PanMode = value
        End Set
    End Property

    Public Property PanButton() As MouseButtons
        Get
            Return Board.PanButton
        End Get
        Set(ByVal value As MouseButtons)
            Board.PanButton = value
        End Set
    End Property

    Public Property ZoomOnMouseWheel() As Boolean
        Get
            Return Board.ZoomOnMouseWheel
        End Get
        Set(ByVal value As Boolean)
            Board.ZoomOnMouseWheel = value
        End Set
    End Property

    Public Property AutoZoom() As AutoZoomMode
        Get
            Return _autoZoom
        End Get
        Set(ByVal value As AutoZoomMode)
            _autoZoom = value
            ' The mode is applied at the moment it is set; nothing in this class re-applies it
            ' later, for example when the image changes.
            Board.fittoscreen(value)
        End Set
    End Property

    Public Property Zoom() As Double
        Get
            Return Board.Zoom
        End Get
        Set(ByVal value As Double)
            Board.Zoom = value
        End Set
    End Property

    Public Property Origin() As Point
        Get
            Return Board.Origin
        End Get
        Set(ByVal value As Point)
            Board.Origin = value
        End Set
    End Property

    Public Property StretchImageToFit() As Boolean
        Get
            Return Board.StretchImageToFit
        End Get
        Set(ByVal value As Boolean)
            Board.StretchImageToFit = value
        End Set
    End Property

    Public ReadOnly Property ApparentImageSize() As Size
        Get
            Return Board.ApparentImageSize
        End Get
    End Property

    Public Sub InvertColors()
        Board.InvertColors()
    End Sub

    Public Sub ZoomIn()
        Board.ZoomIn()
    End Sub

    Public Sub ZoomOut()
        Board.ZoomOut()
    End Sub

    Public Property Selection() As Rectangle
        Get
            Return _selection
        End Get
        Set(ByVal value As Rectangle)
            ' Only stored here; nothing in this class reads it or draws it.
            _selection = value
        End Set
    End Property

    Public Property ScrollbarsVisible() As Boolean
        Get
            Return _showScrollBar
        End Get
        Set(ByVal value As Boolean)
            _showScrollBar = value
            HorizontalScrollBar.Visible = value
            VerticalScrollBar.Visible = value
            If value = False Then
                ' With the bars hidden, Board fills the whole client area.
                Board.Dock = DockStyle.Fill
            Else
                'Set it as a normal control.
                Board.Dock = DockStyle.None
                Board.Location = New Point(0, 0)
                ' Board leaves a strip the thickness of each bar; for a 640x480 client with
                ' 17-pixel bars, Board becomes 623x463.
                Board.Width = Me.ClientSize.Width - VerticalScrollBar.Width
                Board.Height = Me.ClientSize.Height - HorizontalScrollBar.Height
            End If
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return Board.Image
        End Get
        Set(ByVal value As Image)
            Board.Image = value
            If value Is Nothing Then
                ' Once disabled here, the bars are enabled again in this class only by
                ' Board_SetScrollPositions.
                HorizontalScrollBar.Enabled = False
                VerticalScrollBar.Enabled = False
            End If
        End Set
    End Property

    Private Property InitialImage() As Image
        Get
            Return Board.InitialImage
        End Get
        Set(ByVal value As Image)
            Board.InitialImage = value
            If value Is Nothing Then
                HorizontalScrollBar.Enabled = False
                VerticalScrollBar.Enabled = False
            End If
        End Set
    End Property

    Public Shadows Property BackgroundImage() As Image
        Get
            Return Board.BackgroundImage
        End Get
        Set(ByVal value As Image)
            Board.BackgroundImage = value
            If value Is Nothing Then
                HorizontalScrollBar.Enabled = False
                VerticalScrollBar.Enabled = False
            End If
        End Set
    End Property
    Public Sub RotateFlip(ByVal RotateFlipType As RotateFlipType)
        Board.RotateFlip(RotateFlipType)
    End Sub
    Public Sub DrawLinePoint()
        ' Draws straight onto the image Board already holds, so an image must be loaded, and its
        ' pixel format must be one Graphics.FromImage accepts; indexed formats throw.
        Dim g As Graphics = Graphics.FromImage(Board.Image)
        Dim imgRect = New Rectangle(0, 0, Board.Image.Width, Board.Image.Height)
        Dim pen As Pen = New Pen(Brushes.Red, 20)
        Dim ia As Imaging.ImageAttributes
        g.DrawLine(pen, New Point(10, 40), New Point(100, 400))
        Me.Invalidate()
        Dim pen2 As Pen
        pen2 = New Pen(Color.Black, 3.0F)

        ' Create start and end points.

        Dim point2 As New Point(100, 100)

        Dim point3 As New Point(500, 100)
        g.DrawEllipse(pen2, imgRect)
        g.Dispose() : pen.Dispose() : pen2.Dispose()
    End Sub
    Public Sub RotateByDegree(ByVal angle As Single)
        ' Set transform rotate about the center of the page.
        Dim b As Bitmap = Board.Image.Clone

        ' Rotates about the image centre; for a 200x100 image the pivot is (100, 50).
        Dim c As Bitmap = RotateImage(b, New PointF(Board.Image.Width / 2.0F, Board.Image.Height / 2.0F), angle)
        b = c
        ' Assigning through Image rather than Board.Image keeps the null handling of the Image
        ' setter in one place.
        Image = b
    End Sub
    ''' <summary>
    ''' The result keeps the source's width and height, so corners that rotate outside are cut off.
    ''' Uncovered areas stay transparent, since a new Bitmap starts empty.
    ''' </summary>
    Public Function RotateImage(ByRef image As Image, offset As PointF, angle As Single) As Bitmap
        If image Is Nothing Then
            ' Checked before use, because image.Width would otherwise fail with a less clear
            ' error.
            Throw New ArgumentNullException("image")
        End If

        'create a new empty bitmap to hold rotated image
        Dim rotatedImage As New Bitmap(image.Width, image.Height)
        ' Copying the resolution keeps DrawImage at the source's physical size; otherwise DPI
        ' differences would scale the drawing.
        rotatedImage.SetResolution(image.HorizontalResolution, image.VerticalResolution)

        'make a graphics object from the empty bitmap
        Dim g As Graphics = Graphics.FromImage(rotatedImage)

        'Put the rotation point in the center of the image
        g.TranslateTransform(offset.X, offset.Y)

        'rotate the image
        g.RotateTransform(angle)

        'move the image back
        g.TranslateTransform(-offset.X, -offset.Y)

        'draw passed in image onto graphics object
        g.DrawImage(image, New PointF(0, 0))
        g.Dispose()

        Return rotatedImage
    End Function
    Private Sub Board_SetScrollPositions() Handles Board.SetScrollPositions
        With Board
            Dim iw As Integer = .Image.Width
            Dim ih As Integer = .Image.Height
            Dim ox As Integer = .Origin.X
            Dim oy As Integer = .Origin.Y
            ' cw and ch are how many image pixels fit in Board at the current zoom; with Board 800
            ' wide and Zoom 2, cw is 400.
            Dim cw As Integer = CInt(.Width / .Zoom)
            Dim ch As Integer = CInt(.Height / .Zoom)

            ' Maximum is the full image size, and LargeChange is the visible part. A 1000-wide
            ' image with cw 400 lets the bar reach at most 1000 - 400 + 1 = 601, so the view
            ' cannot scroll past the right edge.
            HorizontalScrollBar.Maximum = .Image.Width
            VerticalScrollBar.Maximum = .Image.Height

            ' A bar is disabled and reset to 0 when the whole image fits, or when it is stretched
            ' to fit.
            If cw >= .Image.Width Or StretchImageToFit = True Then
                HorizontalScrollBar.Enabled = False
                HorizontalScrollBar.Value = 0
            Else
                HorizontalScrollBar.LargeChange = cw
                HorizontalScrollBar.Enabled = True
                ' Setting Value raises ValueChanged, which writes the origin straight back to
                ' Board through Scrollbar_ScrollBar.
                HorizontalScrollBar.Value = ox
            End If
            If ch >= .Image.Height Or StretchImageToFit = True Then
                VerticalScrollBar.Enabled = False
                VerticalScrollBar.Value = 0
            Else
                VerticalScrollBar.Enabled = True
                VerticalScrollBar.LargeChange = ch
                VerticalScrollBar.Value = oy
            End If
        End With
    End Sub
    Private Sub Scrollbar_ScrollBar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalScrollBar.ValueChanged, VerticalScrollBar.ValueChanged
        ' Both bars are read together, so a change on either axis sets the full origin.
        Board.Origin = New Point(HorizontalScrollBar.Value, VerticalScrollBar.Value)
    End Sub

    Public Function imgToByteArray(ByVal img As Image) As Byte()
        Using mstream As New System.IO.MemoryStream()
            ' RawFormat keeps the image's own encoding rather than converting to a fixed format; an
            ' in-memory bitmap has no encoder of its own and is saved as PNG.
            img.Save(mstream, If(img.RawFormat.Equals(Imaging.ImageFormat.MemoryBmp), Imaging.ImageFormat.Png, img.RawFormat))
            Return mstream.ToArray()
        End Using
    End Function
    Function byteArrayToImage(ByVal byteArrayIn As Byte()) As Image
        Dim ms As New System.IO.MemoryStream(byteArrayIn)
        Try
            ' A copy, because an image read from a stream needs that stream for its whole life; the
            ' image read is released once copied.
            Using streamImage As Image = Image.FromStream(ms)
                Return New Bitmap(streamImage)
            End Using
        Finally
            ' The stream is disposed only after the Bitmap copy is made, so the returned image
            ' does not depend on it.
            If ms IsNot Nothing Then ms.Dispose()
        End Try
    End Function
    Shared Function imgToByteConverter(ByVal inImg As Image) As Byte()
        ' ImageConverter does the encoding; being Shared, this helper needs no viewer instance.
        Dim imgCon As New ImageConverter
        Return DirectCast(imgCon.ConvertTo(inImg, GetType(Byte())), Byte())
    End Function
End Class
End Namespace
