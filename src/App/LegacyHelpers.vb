Imports System.IO
Namespace App
Partial Module LegacyHelpers


    ''' <summary>
    ''' Variant of AccessMDBUse that fills its own public dt1 rather than a caller's table. Changing
    ''' mdbName does not close an open connection, and ConnectionString is assigned only while
    ''' Closed, so the old file stays in use until CloseDB.
    ''' </summary>
    Public Class AccessMDBUse_WITH_DT11

        Dim mMdbName As String

        Dim mLastCommand As String

        Public Property mdbName() As String
            Get
                Return mMdbName
            End Get
            Set(ByVal value As String)
                ' The connection string is built before the existence check; a missing file shows
                ' a message and End stops the application.
                mConnString = StringPool.GetString(38864) & value & StringPool.GetString(39014) & ConfigValues.ConnectionSuffix

                If Not IO.File.Exists(value) Then
                    MsgBox(StringPool.GetString(11827) & value & StringPool.GetString(55363), vbOKOnly)
                    End
                End If

                mMdbName = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning a statement runs it. Unlike updateTableRecords, this does not set
        ''' RecordsUpdated, which keeps the count from the last update.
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
                    If mAdapter.DeleteCommand.ExecuteNonQuery = 0 Then

                    End If
                    mLastCommand = Value
                Catch ex As Exception
                    ' mLastCommand still holds the previous successful statement here, so the
                    ' message shows that one rather than Value.
                    MsgBox(ex.ToString & StringPool.GetString(10190) & mLastCommand)
                End Try
            End Set
        End Property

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
                    ' On failure, the count from the previous successful update is kept rather
                    ' than reset to 0.
                    mRecordsAffected = mAdapter.UpdateCommand.ExecuteNonQuery

                    mLastCommand = Value
                Catch ex As Exception
                    MsgBox(ex.ToString & StringPool.GetString(10190) & mLastCommand)
                End Try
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
        ''' Public so that callers read results directly; updateTable writes its changes back.
        ''' </summary>
        Public dt1 As New DataTable
        Public Function getDataTable() As Boolean
            If mConnection.State = ConnectionState.Closed Then

                mConnection.ConnectionString = mConnString
                mConnection.Open()
            End If
            ' Rows and columns are both cleared, so dt1 takes exactly the schema of the current
            ' query. Errors are not caught and reach the caller.
            dt1.Rows.Clear()
            dt1.Columns.Clear()
            mCommand.CommandText = mQueryString
            mCommand.Connection = mConnection

            mCommand.CommandTimeout = 9000


            mAdapter.SelectCommand = mCommand
            ' Replaces the 9000 above, since SelectCommand is mCommand.
            mAdapter.SelectCommand.CommandTimeout = 30000
            mAdapter.Fill(dt1)

            Return True
        End Function
        Public Function CloseDB_old() As Boolean

            If mConnection.State = ConnectionState.Open Then
                mConnection.Close()

                Return True

            Else


                Return False
            End If
        End Function
        ''' <summary>
        ''' Calls Close for up to 10 passes while the connection reports Open, pumping window
        ''' messages after each Close. Returns True if Close was called; a connection that was not
        ''' open leaves the default False.
        ''' </summary>
        Public Function CloseDB() As Boolean
            Dim i As Integer = 0
            While mConnection.State = ConnectionState.Open
                i += 1
                If i > 10 Then Exit While
                If mConnection.State = ConnectionState.Open Then

                    mConnection.Close()
                    CloseDB = True
                    System.Windows.Forms.Application.DoEvents()

                Else


                    CloseDB = False
                End If
            End While
        End Function
        Dim mConnString As String = ""
        Dim mAdapter As New OleDb.OleDbDataAdapter
        Dim mConnection As New OleDb.OleDbConnection
        Dim mCommandBuilder As New OleDb.OleDbCommandBuilder(mAdapter)

        Dim mCommand As New OleDb.OleDbCommand

        Dim mDataSet As DataSet = New DataSet
        Public Function updateTable() As Boolean
            ' Uses the builder's derived commands, based on the last select query, as in
            ' AccessMDBUse.
            mAdapter.Update(dt1)
        End Function
    End Class
End Module
End Namespace
