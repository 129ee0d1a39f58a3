Namespace PravachanPlayer
Public Class frmProcessMDF
    Private Sub DismissButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DismissButton.Click
        ' Marks the dialog cancelled, then End stops the whole application at once, skipping
        ' normal form closing.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End
    End Sub
End Class
End Namespace
