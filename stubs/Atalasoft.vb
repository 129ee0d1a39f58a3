' Stand-in for Atalasoft DotImage (a commercial imaging SDK).
Namespace Atalasoft.Imaging
    Public Class AtalaImage
    End Class
End Namespace
Namespace Atalasoft.Imaging.Drawing
    Public Class Canvas
    End Class
End Namespace
Namespace Atalasoft.Imaging.ImageProcessing.Channels
    Public Class InvertCommand
    End Class
End Namespace
Namespace Atalasoft.Imaging.WinControls
    Public Class WorkspaceViewer
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
