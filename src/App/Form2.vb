Namespace App
''' <summary>
''' Shows a page image (the "decision" image) maximized over the main window. The main window
''' fills ImageViewer and txtFilename; Space, Enter or Escape typed in txtFilename reach
''' CloseDecisionOnKey, which hides this form again.
''' </summary>
Partial Friend Class Form2

    Private Sub txtFilename_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilename.KeyPress
        SharedState.MainWindow._pressedKeyCode = Asc(e.KeyChar)
        SharedState.MainWindow.CloseDecisionOnKey()
    End Sub
End Class
End Namespace
