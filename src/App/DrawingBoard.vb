Namespace App
Public Class DrawingBoard
    Inherits System.Windows.Forms.Control

    Public Event SetScrollPositions()
End Class
End Namespace
