Namespace App
''' <summary>
''' The video player window. The main window only hides it; title, scaling and disposal come from
''' the designer partial.
''' </summary>
Partial Friend Class frmVCDPlayer

End Class
End Namespace
