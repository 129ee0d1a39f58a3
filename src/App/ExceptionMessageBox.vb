' Shows an exception's full text in a message box through an extension call.
Namespace App
Module ExceptionMessageBox

    <System.Runtime.CompilerServices.Extension>
    Sub exMessage(ByRef ex As Exception)
        Dim answer = MsgBox(ex.ToString, MsgBoxStyle.RetryCancel)
        ' Retry shows the same text once more with only OK; Cancel just returns.
        If answer = MsgBoxResult.Retry Then
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        End If
    End Sub

End Module
End Namespace
