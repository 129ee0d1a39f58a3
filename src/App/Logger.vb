' The debug log, and the column layout of a grid kept between runs.
Imports System.IO

Namespace App
Module Logger
    Public LogFilePath As String = FileExtensions.DebugLogPath

    Public Sub debugLog(ByVal text1 As String)
        Try
            File.AppendAllText(LogFilePath, Now.ToString & " " & text1 & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes each column's name, width and visibility to a file named after the grid.
    ''' </summary>
    Public Sub saveGridSetting(ByVal grid As DataGridView, ByVal gridName As String)
        Dim lines As New List(Of String)
        For Each col As DataGridViewColumn In grid.Columns
            lines.Add(col.Name & vbTab & col.Width & vbTab & col.Visible)
        Next
        File.WriteAllLines(Application.CommonAppDataPath & "\" & gridName & ".grid", lines)
    End Sub

    ''' <summary>
    ''' Puts back what saveGridSetting wrote, for the columns the grid still has.
    ''' </summary>
    Public Sub loadGridSetting(ByVal grid As DataGridView, ByVal gridName As String)
        Dim fl As String = Application.CommonAppDataPath & "\" & gridName & ".grid"
        If Not File.Exists(fl) Then Exit Sub
        For Each line As String In File.ReadAllLines(fl)
            Dim parts() As String = line.Split(vbTab)
            If Not grid.Columns.Contains(parts(0)) Then Continue For
            grid.Columns(parts(0)).Width = CInt(parts(1))
            grid.Columns(parts(0)).Visible = CBool(parts(2))
        Next
    End Sub

End Module
End Namespace
