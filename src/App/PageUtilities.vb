' Holds a shared byte buffer and database wrapper, plus page helpers. They look up a page's stored
' bytes by number in the wrapper's table, test or rewrite the configured current and alternate
' paths, and relocate a missing file by name. Database and its table must be loaded before
' extractPagesFromMDF runs.
Imports PravachanPlayer
Imports Ionic.Zip
Namespace App
Module PageUtilities
    Public DocumentBytes() As Byte, Database As ElvaroMDBUse

    Function isHindi() As Boolean
        ' Only the path is upper-cased; the pooled string is compared exactly as stored.
        If ConfigValues.CurrentPath.ToUpper.Contains(StringPool.GetString(42730)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Sub chkHindiGuj(ByVal hindiChecked As Boolean)
        Dim strToSameWith As String

        If hindiChecked Then
            strToSameWith = StringPool.GetString(20142)
        Else
            strToSameWith = StringPool.GetString(13156)
        End If
        ' Both pooled strings are replaced by the chosen one, so the path ends up with the chosen
        ' string whichever one it held. A second call with the same flag changes nothing.
        ConfigValues.CurrentPath = ConfigValues.CurrentPath.Replace(StringPool.GetString(13156), strToSameWith).Replace(StringPool.GetString(20142), strToSameWith)
        ConfigValues.AlternatePath = ConfigValues.AlternatePath.Replace(StringPool.GetString(13156), strToSameWith).Replace(StringPool.GetString(20142), strToSameWith)
    End Sub
    Function extractPagesFromMDF(ByVal intPageNo As Integer, ByRef txtTop As Integer, ByRef txtWidth As Integer) As Byte()
        ' The first row whose column converts through Val to intPageNo wins, and later duplicates
        ' are ignored. Val gives 0 for non-numeric text, so page 0 matches such rows. txtTop and
        ' txtWidth are never set.
        For rowIndex As Integer = 0 To Database.dt.Rows.Count - 1
            If intPageNo = Val(Database.dt.Rows(rowIndex).Item(StringPool.GetString(11238))) Then
                If Database.dt.Rows(rowIndex).Item(StringPool.GetString(28510)) Is DBNull.Value Then
                    Return Nothing
                Else
                    Return Database.dt.Rows(rowIndex).Item(StringPool.GetString(28510))
                End If
            End If
        Next rowIndex
        Return Nothing
    End Function

    Sub CheckFileExistsInRootDrives(ByRef strPDFFileNM As String)
        Dim strOnlyFileName As String, strDrivePart As String
        ' On no match, strPDFFileNM keeps its value. The path's own root is tried first, then four
        ' pooled prefixes in order, and the first hit wins.
        If Not System.IO.File.Exists(strPDFFileNM) Then
            strOnlyFileName = System.IO.Path.GetFileName(strPDFFileNM)
            strDrivePart = System.IO.Path.GetPathRoot(strPDFFileNM)
            If System.IO.File.Exists(strDrivePart & strOnlyFileName) Then
                strPDFFileNM = strDrivePart & strOnlyFileName
                Exit Sub
            ElseIf System.IO.File.Exists(StringPool.GetString(4530) & strOnlyFileName) Then
                strPDFFileNM = StringPool.GetString(4530) & strOnlyFileName
                Exit Sub
            ElseIf System.IO.File.Exists(StringPool.GetString(4537) & strOnlyFileName) Then
                strPDFFileNM = StringPool.GetString(4537) & strOnlyFileName
                Exit Sub
            ElseIf System.IO.File.Exists(StringPool.GetString(4544) & strOnlyFileName) Then
                strPDFFileNM = StringPool.GetString(4544) & strOnlyFileName
                Exit Sub

            ElseIf System.IO.File.Exists(StringPool.GetString(4551) & strOnlyFileName) Then
                strPDFFileNM = StringPool.GetString(4551) & strOnlyFileName
                Exit Sub
            End If
        End If
    End Sub


    Function MergePages() As Boolean
        Return False
    End Function

End Module
End Namespace
