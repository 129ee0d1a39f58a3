' Declares a settings form with an empty load handler.
Namespace PravachanPlayer
Public Class frmDisplaySettings
    Private Sub frmDisplaySettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
