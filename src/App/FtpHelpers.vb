Imports System.Net
Namespace App
Module FtpHelpers
    ''' <summary>
    ''' Asks the server for the file using the pooled credentials and method. Any successful
    ''' response means the file exists, and every WebException gives False whatever its status.
    ''' Other exception types reach the caller.
    ''' </summary>
    Public Function CheckIfFtpFileExists(ByVal fileUri As String) As Boolean

        Dim request As FtpWebRequest = DirectCast(WebRequest.Create(fileUri), FtpWebRequest)

        request.Credentials = New NetworkCredential(StringPool.GetString(46878), StringPool.GetString(46891))

        request.Method = StringPool.GetString(46904)

        Try

            Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            response.Close()

        Catch ex As WebException

            Dim response As FtpWebResponse = DirectCast(ex.Response, FtpWebResponse)

            If response Is Nothing OrElse FtpStatusCode.ActionNotTakenFileUnavailable = response.StatusCode Then

                Return False

            End If
            ' Any other refusal (a rejected login, a busy server) does not show the file either.
            Return False

        End Try

        Return True

    End Function
    ''' <summary>
    ''' Looks up the record for mdbId in the main database and writes its stored bytes into the temp
    ''' folder under the stored file name. Returns that path, or "" when no row comes back or the
    ''' file was not written.
    ''' </summary>
    Private Function getMDBFile(ByVal mdbId As String) As String
        SharedState.MainDb.queryString = StringPool.GetString(46913) & mdbId & StringPool.GetString(9713)

        Dim dt As DataTable = New DataTable
        SharedState.MainDb.getDataTable(dt)
        If dt.Rows.Count = 0 Then
            Return ""
        End If
        Dim MDBFile As String
        MDBFile = SharedState.TempFolder & dt.Rows(0)(StringPool.GetString(12188)).ToString
        IO.File.WriteAllBytes(MDBFile, dt.Rows(0)(StringPool.GetString(11577)))
        If IO.File.Exists(MDBFile) Then
            Return MDBFile
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Once SharedState is initialized, only the FTP server is asked and a local copy is ignored;
    ''' before that, only the local disk is checked.
    ''' </summary>
    Public Function FileExistsForLocalAndOnline(ByVal FileNM As String) As Boolean
        If SharedState.IsInitialized Then
            Return CheckIfFtpFileExists(FileNM)
        End If
        If IO.File.Exists(FileNM) Then
            Return True
        End If
        Return False
    End Function

End Module
End Namespace
