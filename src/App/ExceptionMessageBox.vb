Namespace App
Module ExceptionMessageBox

    Sub exMessage(ByRef ex As Exception)
        Dim X = MsgBox(ex.ToString, MsgBoxStyle.RetryCancel)
        ' Retry only shows the text again; nothing is re-run.
        If X = MsgBoxResult.Retry Then
            Dim J = MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        End If
    End Sub

End Module
End Namespace
