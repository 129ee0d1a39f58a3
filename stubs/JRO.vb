' Stand-in for JRO (Jet and Replication Objects), the COM library whose JetEngine compacts an Access
' database: CompactDatabase writes a compacted copy of the source file into a new target file
' (SQLite's VACUUM INTO), and fails when the target exists. The connection strings are read like
' OLE DB's; one that names no provider takes the Jet engine, as JRO does.
Imports System.Data.OleDb

Namespace JRO
    Public Class JetEngine
        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim target As New OleDbConnection(WithEngine(Destconnection))
            Using source As New OleDbConnection(WithEngine(SourceConnection))
                source.Open()
                Dim cmd As New OleDbCommand With {.Connection = source, .CommandText = "VACUUM INTO ?"}
                cmd.Parameters.AddWithValue("target", OleDbConnection.FilePath(target.DataSource))
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Function WithEngine(connection As String) As String
            Dim parts As New Data.Common.DbConnectionStringBuilder With {.ConnectionString = connection}
            Return If(parts.ContainsKey("Provider"), connection, "Provider=Microsoft.Jet.OLEDB.4.0;" & connection)
        End Function
    End Class

    Public Class JetEngineClass
        Inherits JetEngine
    End Class
End Namespace
