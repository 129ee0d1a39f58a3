Namespace App
Partial Module LegacyHelpers
    ''' <summary>
    ''' Wraps one OLE DB connection to an Access file with a single command and adapter that every
    ''' call reuses. mdbName must be set first, because it builds the connection string that each
    ''' method uses to open the connection on demand. The connection then stays open until CloseDB.
    ''' </summary>
    Public Class AccessMDBUse
        Inherits System.Object


        Dim mMdbName As String

        Dim mLastCommand As String

        Public Property mdbName() As String
            Get
                Return mMdbName
            End Get
            Set(ByVal value As String)
                ' A missing file at the configured database path is redirected to the alternate
                ' file when that option is on and the file exists; otherwise
                ' SharedState.createMaindb is called. Any other missing path is only checked
                ' again.
                If Not IO.File.Exists(value) Then
                    If FileExtensions.UseAlternateDb And IO.File.Exists(FileExtensions.AlternateDbPath) Then
                        If value = SharedState.ConfigDbPath And SharedState.ConfigDbPath <> FileExtensions.AlternateDbPath Then
                            SharedState.ConfigDbPath = FileExtensions.AlternateDbPath
                            value = SharedState.ConfigDbPath

                        End If
                    Else
                        If value = SharedState.ConfigDbPath Then SharedState.createMaindb()
                    End If

                    If Not IO.File.Exists(value) Then
                        ' If the file is still missing, the message is shown and End stops the
                        ' whole application.
                        MsgBox(StringPool.GetString(11827) & value & StringPool.GetString(55363), vbOKOnly)
                        End

                    End If
                End If

                mConnString = StringPool.GetString(38864) & value & StringPool.GetString(39014) & ConfigValues.ConnectionSuffix

                ' The methods assign ConnectionString only while the connection is Closed, so
                ' closing it here makes the next call reopen against the new file.
                If Not mConnection.State = ConnectionState.Closed Then


                    mConnection.Close()
                End If
                mMdbName = value
            End Set
        End Property

        ''' <summary>
        ''' Compares every table name from the provider schema without regard to case, so "orders"
        ''' matches "ORDERS"; the connection is left open.
        ''' </summary>
        Public Function checkIfAccessTableExists(ByVal _tblNm As String) As Boolean
            If mConnection.State = ConnectionState.Closed Then
                mConnection.ConnectionString = mConnString

                mConnection.Open()

            End If
            Dim dt As DataTable = mConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing)

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim strTbl As String
                strTbl = dt.Rows(i)(StringPool.GetString(53352)).ToString

                If strTbl.ToUpper = _tblNm.ToUpper Then
                    Return True
                End If
            Next

            Return False
        End Function

        ''' <summary>
        ''' Assigning a statement runs it at once. The getter returns the last statement that ran
        ''' without error, which updateTableRecords shares.
        ''' </summary>
        Public Property deleteTableRecords() As String
            Get
                Return mLastCommand
            End Get
            Set(ByVal Value As String)
                Try
                    If mConnection.State = ConnectionState.Closed Then


                        mConnection.ConnectionString = mConnString

                        mConnection.Open()


                    End If

                    mCommand.CommandText = CStr(ConnectionState.Open)

                    mCommand.CommandText = ""

                    mCommand.Connection = mConnection
                    mCommand.CommandText = Value


                    mAdapter.DeleteCommand = mCommand
                    mRecordsAffected = mAdapter.DeleteCommand.ExecuteNonQuery()
                    mLastCommand = Value
                Catch ex As Exception
                    ' A failure reports 0 and keeps the previous mLastCommand.
                    mRecordsAffected = 0

                    Dim s As String = Value & StringPool.GetString(10190) & ex.ToString
                    IO.File.WriteAllText(StringPool.GetString(55396), s)
                    MsgBox(s)
                End Try
                ' Parameters are cleared after success or failure, so addParam values apply only
                ' to the next execution.
                mCommand.Parameters.Clear()
            End Set
        End Property

        ''' <summary>
        ''' Same flow as deleteTableRecords, but failures are only shown in a message and not
        ''' written to a file.
        ''' </summary>
        Public Property updateTableRecords() As String
            Get
                Return mLastCommand
            End Get
            Set(ByVal Value As String)
                Try
                    If mConnection.State = ConnectionState.Closed Then
                        mConnection.ConnectionString = mConnString

                        mConnection.Open()
                    End If

                    mCommand.CommandText = CStr(ConnectionState.Open)

                    mCommand.CommandText = ""
                    mCommand.Connection = mConnection

                    mCommand.CommandText = Value


                    mAdapter.UpdateCommand = mCommand

                    mRecordsAffected = mAdapter.UpdateCommand.ExecuteNonQuery()

                    mLastCommand = Value
                Catch ex As Exception
                    mRecordsAffected = 0
                    MsgBox(ex.ToString & StringPool.GetString(10190) & Value)
                End Try
                mCommand.Parameters.Clear()
            End Set
        End Property
        Dim mRecordsAffected As Integer = 0
        Public ReadOnly Property RecordsUpdated() As Integer
            Get
                Return mRecordsAffected
            End Get
        End Property
        Dim mQueryString As String
        Public Property queryString() As String
            Get
                Return mQueryString
            End Get
            Set(ByVal Value As String)
                mQueryString = Value
            End Set
        End Property

        ''' <summary>
        ''' OLE DB binds parameters by position, not by name, so add them in the order their
        ''' placeholders appear in the next statement.
        ''' </summary>
        Public Sub addParam(ByVal ParamNm As String, ByVal Paramvalue As Object)
            mCommand.Parameters.AddWithValue(ParamNm, Paramvalue)


        End Sub
        ''' <summary>
        ''' Clear drops rows but keeps columns, so reusing one table for different queries mixes
        ''' their schemas. Errors while opening reach the caller; query errors show a message and
        ''' return False.
        ''' </summary>
        Public Function getDataTable(ByRef dt As DataTable) As Boolean

            dt.Clear()


            If mConnection.State = ConnectionState.Closed Then

                mConnection.ConnectionString = mConnString
                mConnection.Open()
            End If
            mCommand.CommandText = mQueryString
            mCommand.Connection = mConnection

            mCommand.CommandTimeout = 9000


            mAdapter.SelectCommand = mCommand
            ' SelectCommand is mCommand, so this replaces the 9000 above and the timeout is 30000
            ' seconds.
            mAdapter.SelectCommand.CommandTimeout = 30000
            Try
                mAdapter.Fill(dt)
            Catch ex As Exception
                MsgBox(ex.ToString & StringPool.GetString(10190) & mQueryString)
                Return False
            Finally
                mCommand.Parameters.Clear()
            End Try
            Return True
        End Function
        Public Function CloseDB() As Boolean

            If mConnection.State = ConnectionState.Open Then

                mConnection.Close()
                Return True
            End If
            Return False
        End Function
        Dim mConnString As String = ""
        Dim mAdapter As New OleDb.OleDbDataAdapter
        Dim mConnection As New OleDb.OleDbConnection
        ''' <summary>
        ''' Derives the write commands that updateTable needs from the last select query. Commands
        ''' that the setters assign to the adapter explicitly take their place.
        ''' </summary>
        Dim mCommandBuilder As New OleDb.OleDbCommandBuilder(mAdapter)

        Dim mCommand As New OleDb.OleDbCommand

        Dim mDataSet As DataSet = New DataSet
        Dim mDataTable As New DataTable
        Public Function updateTable(ByRef dt As DataTable) As Boolean
            mAdapter.Update(dt)
        End Function
    End Class

End Module
End Namespace
