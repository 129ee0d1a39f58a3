Namespace App
Partial Module LegacyHelpers
    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    Public Declare Function ShowWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean

    Public Function FindAppropriateEntry(ByRef cgCombo As ComboBox, Optional ByVal boxDroppedDown As Boolean = False) As String

        ' save text input so far and mark this
        With cgCombo
            Dim text As String = .Text
            Dim caretPos As Integer = .SelectionStart
            Dim resultSoFar As Boolean = (caretPos <> 0)
            If False = resultSoFar Then Exit Function

            ' locate match
            Dim item As Integer
            Dim fnd As Boolean = False
            For item = 0 To .Items.Count - 1
                Dim dr As DataRowView = .Items(item)
                If Strings.UCase(Mid(dr(cgCombo.DisplayMember), 1, caretPos)) = Strings.UCase(Mid(text, 1, caretPos)) Then



                    ' restore entire text and select up to where we were so far
                    .Text = dr(cgCombo.DisplayMember)
                    .SelectionStart = caretPos
                    fnd = True
                    .DroppedDown = boxDroppedDown
                    Exit For
                End If
            Next item
            ' if no result, get rid of whatever we added most recently
            If False = fnd Then
                .Text = Mid(text, 1, caretPos - 1) & Mid(text, caretPos + 1)
                .SelectionStart = caretPos - 1
            End If
        End With
    End Function
End Module
End Namespace
