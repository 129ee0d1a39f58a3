' The program's own strings live in a pool that is not part of these files.
' GetString hands back the key it is given as its decimal text; nothing is decoded here.
Namespace App
Module StringPool

    Public Function GetString(ByVal n As Integer) As String
        Return n.ToString()
    End Function

    Public Function GetRes(ByVal n As Integer) As String
        Return GetString(n)
    End Function

    Public Function getEnglishString(ByVal n As Integer) As String
        Return GetString(n)
    End Function

End Module
End Namespace
