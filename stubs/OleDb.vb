' Stand-in for System.Data.OleDb with the Jet/ACE (Access) engine, which Mono does not have: the
' OleDb types the program uses, working over SQLite through Mono.Data.Sqlite. An .mdb or .mdf file
' is a SQLite database file. The connection string is read as OLE DB reads it: Provider must name
' the Jet or ACE engine, Data Source names the file, a password is accepted and not checked.
' Access's UCase and Val work in SQL as SQLite functions.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private connString As String = ""
        Private provider As String = ""
        Private fileName As String = ""
        Friend Inner As SqliteConnection
        ' The SQLite commands behind open readers: SQLite closes the file only after they end.
        Friend ReadOnly ReaderCommands As New List(Of SqliteCommand)

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(UCaseFunction))
            SqliteFunction.RegisterFunction(GetType(ValFunction))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' Parsed when set, as OLE DB does: a malformed string or one with no provider fails here.
        Public Overrides Property ConnectionString As String
            Get
                Return connString
            End Get
            Set(value As String)
                Dim parts As New DbConnectionStringBuilder With {.ConnectionString = value}
                Dim name As Object = Nothing, file As Object = Nothing
                If parts.Count > 0 AndAlso Not (parts.TryGetValue("Provider", name) AndAlso CStr(name).Trim <> "") Then
                    Throw New ArgumentException("An OLE DB Provider was not specified in the ConnectionString.  An example would be, 'Provider=SQLOLEDB;'.")
                End If
                parts.TryGetValue("Data Source", file)
                provider = If(CStr(name), "").Trim
                fileName = If(CStr(file), "")
                connString = If(value, "")
            End Set
        End Property

        Friend Shared Function IsEngine(name As String) As Boolean
            Return Regex.IsMatch(name, "^Microsoft\.(Jet\.OLEDB\.4|ACE\.OLEDB\.1[2-6])\.0$", RegexOptions.IgnoreCase)
        End Function

        ' Paths in the program are written with backslashes; SQLite opens the file natively.
        Friend Shared Function FilePath(name As String) As String
            Return If(IO.Path.DirectorySeparatorChar = "/"c, name.Replace("\"c, "/"c), name)
        End Function

        Public Overrides Sub Open()
            If connString = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            If Not IsEngine(provider) Then Throw New InvalidOperationException("The '" & provider & "' provider is not registered on the local machine.")
            Dim path As String = FilePath(fileName)
            If Not IO.File.Exists(path) Then Throw New OleDbException("Could not find file '" & fileName & "'.")
            Inner = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path}.ConnectionString)
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            ReaderCommands.ForEach(Sub(cmd) cmd.Dispose())
            ReaderCommands.Clear()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return fileName
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' This gives the version of the SQLite library, not the version of the Jet or ACE
                ' engine that OLE DB reports.
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' This hands back the SQLite transaction itself, where OLE DB gives an
            ' OleDbTransaction. A command runs inside it only when its Transaction is set to that
            ' same object.
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function

        ''' <summary>The tables and views of the file, in TABLE_NAME and TABLE_TYPE.</summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            ' Unlike OLE DB, this stub ignores restrictions and supports only the Tables schema.
            ' It gives just two columns rather than the full schema row set. TABLE_TYPE is only
            ' TABLE or VIEW, and SQLite's own sqlite_ tables are left out.
            If schema <> OleDbSchemaGuid.Tables Then Throw New ArgumentException("Only OleDbSchemaGuid.Tables is supported.")
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("GetOleDbSchemaTable requires an open and available Connection.")
            Dim tables As New DataTable("Tables")
            Using cmd As New SqliteCommand("SELECT name AS TABLE_NAME, upper(type) AS TABLE_TYPE FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite!_%' ESCAPE '!' ORDER BY name", Inner)
                tables.Load(cmd.ExecuteReader())
            End Using
            Return tables
        End Function
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public NotInheritable Class OleDbException
        Inherits DbException

        Friend Sub New(message As String)
            MyBase.New(message, &H80004005)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private conn As OleDbConnection
        Private ReadOnly params As New OleDbParameterCollection

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        Protected Overrides Property DbTransaction As DbTransaction

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return conn
            End Get
            Set(value As DbConnection)
                conn = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return params
            End Get
        End Property

        ' The SQLite command that runs this one; OLE DB binds parameters by position to the ? marks.
        Private Function Sqlite() As SqliteCommand
            If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then Throw New InvalidOperationException("The command requires an open and available Connection.")
            Dim cmd As SqliteCommand = conn.Inner.CreateCommand()
            cmd.CommandText = CommandText
            cmd.CommandTimeout = CommandTimeout
            cmd.Transaction = TryCast(DbTransaction, SqliteTransaction)
            ' Only each parameter's Value reaches SQLite. The DbType, Size and Direction that OLE
            ' DB uses to bind a parameter are ignored here, so an output parameter never receives
            ' a value.
            For Each p As OleDbParameter In params
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return cmd
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim cmd As SqliteCommand = Sqlite()
            conn.ReaderCommands.Add(cmd)
            Return cmd.ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Sqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Sqlite()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        ''' <summary>
        ''' This does nothing in the stub, whereas OLE DB's Cancel tries to stop a running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' This does nothing in the stub, whereas OLE DB's Prepare fails on a closed connection and
        ''' prepares the command on the data source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly items As New List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            items.Add(p)
            Return p
        End Function

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return items
            End Get
        End Property

        Public Overrides Function Add(value As Object) As Integer
            items.Add(CType(value, OleDbParameter))
            Return items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            items.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            items.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            items(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    ''' <summary>
    ''' Only the parameterless constructor exists here. OLE DB's adapter can also be built from a
    ''' select command, or from its text together with a connection.
    ''' </summary>
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        ' The command builder that makes the INSERT, UPDATE and DELETE commands Update lacks; as in
        ' OLE DB, an adapter has one at a time.
        Friend Builder As OleDbCommandBuilder

        ''' <summary>
        ''' This does not call the base method, so no RowUpdating handlers run. OLE DB's adapter
        ''' raises RowUpdating for its handlers; here only the builder's MakeCommand fills in the
        ''' missing command.
        ''' </summary>
        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            If Builder IsNot Nothing Then Builder.MakeCommand(value)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            DataAdapter = adapter
        End Sub

        Friend Sub MakeCommand(e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub

        Protected Overrides Sub SetRowUpdatingHandler(adapter As DbDataAdapter)
            Dim oleDbAdapter As OleDbDataAdapter = CType(adapter, OleDbDataAdapter)
            If adapter IsNot DataAdapter Then
                oleDbAdapter.Builder = Me
            ElseIf oleDbAdapter.Builder Is Me Then
                oleDbAdapter.Builder = Nothing
            End If
        End Sub

        ''' <summary>
        ''' This sets nothing in the stub, whereas OLE DB's builder copies the column's type,
        ''' precision and scale onto each parameter it makes.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(parameter As DbParameter, row As DataRow, statementType As StatementType, whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return "?"
        End Function
    End Class

    <SqliteFunction(Name:="UCase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class UCaseFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return UCase(CStr(args(0)))
        End Function
    End Class

    ' Access's Val: the number at the start of the text, 0 when there is none.
    <SqliteFunction(Name:="Val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class ValFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Val(CStr(args(0)))
        End Function
    End Class
End Namespace
