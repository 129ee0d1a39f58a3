' Wraps a password-protected Access database opened through the Jet OLEDB provider. The
' constructor builds the connection string, and every query or update method first calls
' openConIfMdbChanged to get an open shared connection. Callers set queryString, call a
' getDataTable overload to fill the shared DataSet and the public dt, edit dt, and then call one
' of the update methods. Those methods send the changes through the shared adapter, whose insert,
' update and delete commands come from the command builder, so a select must run before an update.
' Errors go to message boxes or an error log file, and most update methods loop for as long as the
' user asks to try again.
Imports System.Data.OleDb
Imports App

Namespace PravachanPlayer
Public Class ElvaroMDBUse

    ''' <summary>
    ''' Every reconnect uses this string. It stays empty when the helper reports the file missing
    ''' and the name is not blank.
    ''' </summary>
    Public strThisConnectionString As String

    ''' <summary>
    ''' Zero is applied to the select commands, and in ADO.NET a CommandTimeout of 0 means waiting
    ''' without a limit.
    ''' </summary>
    Dim ConnectionCmdTimeout As Integer = 0
    ''' <summary>
    ''' This connection starts with an empty connection string. On the first openConIfMdbChanged
    ''' call the compared prefix is therefore also empty, nothing is closed, and a new connection is
    ''' opened because this one is closed.
    ''' </summary>
    Dim cn As OleDbConnection = New OleDbConnection
    Dim strConnStr As String = ""
    Public dt As DataTable

    Dim strQuery As String
    Dim da As OleDbDataAdapter = New OleDbDataAdapter

    ''' <summary>
    ''' The builder generates insert, update and delete commands from the adapter's SelectCommand.
    ''' The RefreshSchema calls make it rebuild them after the select changes.
    ''' </summary>
    Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
    Dim oCmd As OleDbCommand = New OleDbCommand
    ''' <summary>
    ''' Holds the filled tables. "TBL" is the name used by the getDataTable overloads that set dt.
    ''' </summary>
    Public _dataSet As DataSet = New DataSet
    Dim strTableNm As String
    Dim strUserId As String
    Dim mdbName As String
    Dim whoAmI As String
    ''' <summary>
    ''' Holds the count from the last adapter Update. RecordsUpdated returns it.
    ''' </summary>
    Dim _RecordsUpdated As Integer = 0
    Private mdbPW As String

    Public Event mdbFileDoesNotExist()
    ''' <summary>
    ''' A blank user id shows a prompt, but construction still goes on. A blank file name skips the
    ''' missing-file message and still gets a connection string.
    ''' </summary>
    Public Sub New(mdbFileName As String, Optional strUserId As String = "Admin", Optional STRMDBPW As String = "YOUR_DB_PASSWORD")
        mdbPW = STRMDBPW
        If strUserId.Trim().Length = 0 Then MsgBox("कृपया उपयोगकर्ता नाम दर्ज करो।" + strUserId)
        Me.strUserId = strUserId
        Me.mdbName = mdbFileName
        whoAmI = "(User:" + strUserId + "  " + My.Computer.Name + "  " + Now.ToShortDateString + " " + Now.ToShortTimeString + ""

        If FtpHelpers.FileExistsForLocalAndOnline(mdbFileName) = False Then
            If mdbFileName.Trim.Length > 0 Then
                MsgBox(mdbFileName + " mdf filename does not exists", , "ElvaroMDBUse File does not exist eorr")
                strThisConnectionString = ""
                Exit Sub
            End If
        End If
        strThisConnectionString = getColLocal(mdbFileName)
    End Sub


    Public Function getAllTables() As DataTable
        openConIfMdbChanged()
        ' Rows cover every object type the provider lists, with TABLE_NAME and TABLE_TYPE columns.
        ' The copy is detached from the provider's result.
        Dim schTable As DataTable = Me.cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
        Return schTable.Copy
    End Function

    Public Function updateTableOverwriteChanges(Optional mess1 As String = "") As Boolean

        Try
            ' A fresh builder is set to OverwriteChanges, so the generated update and delete
            ' commands match rows by primary key only. Edits made by others since the fill are
            ' overwritten. A failure returns False after one report, with no retry.
            Me.cb = New OleDbCommandBuilder(Me.da)
            Me.cb.ConflictOption = ConflictOption.OverwriteChanges

            Me._RecordsUpdated = Me.da.Update(Me.dt)
        Catch ex As Exception
            ex.exMessage()
            Return False
        End Try

        Return True

    End Function

    Public Sub AlterTable1(ByVal TBLNM As String, ByVal FieldNM As String, ByVal FieldType As String)
        ' WHERE 1=1 keeps every row, and the select is run only to read dt's column list. That
        ' replaces whatever dt held before.
        queryString = "SELECT * FROM " + TBLNM + " WHERE 1=1"
        getDataTable(True)
        CloseDB()
        ' A failed select leaves no table to add the column to.
        If dt Is Nothing Then Exit Sub

        For i As Integer = 0 To dt.Columns.Count - 1
            Dim columnNm As String = dt.Columns.Item(i).ColumnName.ToUpper
            ' The match ignores case. For example, FieldNM "price" matches an existing "PRICE"
            ' column, and nothing is altered.
            If (columnNm = FieldNM.ToUpper) Then Exit Sub
        Next

        Try
            ' del_Update_TableRecords reopens the connection closed above. Failures of the ALTER
            ' are caught there and shown when showMessage is on, and then it returns 0.
            del_Update_TableRecords("ALTER TABLE " + TBLNM + " ADD " + FieldNM + " " + FieldType)
        Catch ex As Exception
            MsgBox("Eror: " + ex.ToString)
        End Try
    End Sub

    Function getColLocal(ByVal mdfNameOnLocal As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + mdfNameOnLocal + ";Jet OLEDB:Database Password=" + Me.mdbPW
    End Function

    ''' <summary>
    ''' ## retrieve datatable with table definition only (empty table)
    ''' </summary>
    ''' <returns>datatable of schema or empty! table</returns>
    Public Function getSchemaDataTable() As DataTable
        ' Builds a new local DataSet, so no rows from earlier fills are carried in.
        Dim ds As DataSet = New DataSet

        If ds.Tables.Item("TBL") IsNot Nothing Then
            ds.Tables.Item("TBL").Rows.Clear()
        End If

        openConIfMdbChanged()

        oCmd.CommandText = strQuery
        oCmd.Connection = cn
        oCmd.CommandTimeout = 9000

        da.SelectCommand = oCmd
        ' da.SelectCommand is oCmd itself, so this replaces the 9000 set just above. The select
        ' runs with ConnectionCmdTimeout.
        da.SelectCommand.CommandTimeout = ConnectionCmdTimeout

        ' SchemaType.Source keeps the source column names, types and keys and adds no rows.
        da.FillSchema(ds, SchemaType.Source)

        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' ## Use this function to show error related to connectivity problem or Query error
    ''' </summary>
    ''' <param name="Errmessage">ExceptionMessage</param>
    ''' <param name="ButtonStyle">Default Information</param>
    ''' <param name="mess1">Title for message box window</param>
    ''' <param name="ex">Exception to write to the error log</param>
    Private Sub showError(ByVal Errmessage As String, Optional ByVal ButtonStyle As MsgBoxStyle = MsgBoxStyle.Information, Optional ByVal mess1 As Object = "LRAENCODE", Optional ex As Exception = Nothing)
        ' The text is uppercased before the check. For example, "CANNOT OPEN FILE" has no "AS" and
        ' is shown in a box, while any text containing the letters "AS", such as "PASSWORD", is
        ' only written to the log file.
        Errmessage = Errmessage.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "").Replace("@", "").Replace("SQL SERVER", "AS")

        If Errmessage.Contains("AS") = False Then
            MsgBox(Errmessage, ButtonStyle, mess1)
        Else

            ' The pieces are appended one after another with no separators between them.
            Dim filePath As String = System.Windows.Forms.Application.CommonAppDataPath + "\GALRATRAError.Txt"
            System.IO.File.AppendAllText(filePath, "SEE THE BELOW EROR ALSO")
            System.IO.File.AppendAllText(filePath, Errmessage)

            If ex Is Nothing Then
            Else
                Dim str1 As String = ex.ToString()
                str1 = str1.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "").Replace("Draridex".ToUpper, "")
                System.IO.File.AppendAllText(filePath, str1)
            End If
            Dim fn = Now & " Committed WhoAmI:"
            System.IO.File.AppendAllText(filePath, fn)
        End If

    End Sub

    Private Sub openConIfMdbChanged()
        Dim strConnStr As String = cn.ConnectionString
        ' Compares the current connection string with a prefix of the same length from the stored
        ' string. A difference closes the connection so a new one is built from the stored string.
        Dim strThisConnectionStr As String = strThisConnectionString.Substring(0, strConnStr.Length)
        If strConnStr <> strThisConnectionStr Then
            cn.Close()
        End If
        ' A fresh connection object is made each time one is found closed, including after
        ' CloseDB. Each method therefore reassigns oCmd.Connection after this call.
        If cn.State = ConnectionState.Closed Then
            cn = New OleDbConnection(strThisConnectionString)
            Try
                cn.Open()
                strThisConnectionString = strThisConnectionString
            Catch ex As Exception
                If ex.ToString.Contains("Microsoft Office Access database engine") Then
                    Dim _dbNm As String = ""
                    Try
                        ' Takes 19 characters starting 15 before FileExtensions.MDBNmDefault to
                        ' show part of the file name. If that range is invalid, the exception is
                        ' swallowed and the name stays empty.
                        _dbNm = strThisConnectionString.Substring(strThisConnectionString.IndexOf(FileExtensions.MDBNmDefault) - 15, 19)
                    Catch outOfRange As System.Exception
                    End Try
                    showError("MDB File [" + _dbNm, MsgBoxStyle.OkOnly, "", ex)
                Else
                    Dim errMessage As String = ""
                    errMessage = ex.ToString.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "")
                    showError(errMessage + vbNewLine & cn.DataSource & vbNewLine & cn.Database, MsgBoxStyle.OkOnly, "", ex)
                End If
                ' The exception is not rethrown, so callers continue past a failed open.
                ex.exMessage()
            End Try
        End If

    End Sub

    Public Function checkIfAccessTableExists(ByVal _tblNm As String) As Boolean
        openConIfMdbChanged()

        Dim schTable As DataTable

        schTable = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
        For i As Integer = 0 To schTable.Rows.Count - 1 Step 1
            Dim tbl = schTable.Rows(i).Item("TABLE_NAME").ToString
            ' The match ignores case, so "orders" finds "Orders".
            If tbl.ToUpper = _tblNm.ToUpper Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Runs any non-query statement, such as DELETE, UPDATE or ALTER. It returns the affected row
    ''' count, or 0 when execution fails.
    ''' </summary>
    Public Function del_Update_TableRecords(ByVal strDelQry As String, Optional ByVal showMessage As Boolean = True) As Integer
        Dim rowsUpdated As Integer
        openConIfMdbChanged()
        oCmd.CommandText = 1
        oCmd.CommandText = ""
        oCmd.Connection = cn
        oCmd.CommandTimeout = 1000
        ' oCmd is also the adapter's SelectCommand, so its text holds this statement until a
        ' getDataTable call sets it again.
        oCmd.CommandText = strDelQry
        da.DeleteCommand = oCmd

        Try
            rowsUpdated = da.DeleteCommand.ExecuteNonQuery

        Catch ex As Exception
            If showMessage Then
                MsgBox(ex.ToString + vbNewLine + strDelQry)
            End If
        End Try
        ' The adapter's own delete is made by the command builder again for later updates.
        da.DeleteCommand = Nothing
        Return rowsUpdated
    End Function

    Public ReadOnly Property RecordsUpdated As Integer
        Get
            Return _RecordsUpdated
        End Get
    End Property

    ''' <summary>
    ''' The select text read by getDataTable and getSchemaDataTable.
    ''' </summary>
    Public Property queryString() As String
        Get
            Return strQuery
        End Get
        Set(ByVal newstrQuery As String)
            strQuery = newstrQuery
        End Set
    End Property

#Region "updateTable"
    Public Function getDataTable(ByRef dt1 As DataTable) As Boolean
        ' Empties the old table and then replaces the whole DataSet. This overload has no Try, so
        ' fill errors reach the caller, and on success it returns True.
        If _dataSet.Tables.Item("TBL") IsNot Nothing Then
            _dataSet.Tables.Item("TBL").Rows.Clear()
            _dataSet.Tables.Item("TBL").Columns.Clear()
        End If
        _dataSet = New DataSet()
        openConIfMdbChanged()

        oCmd.CommandText = strQuery
        oCmd.CommandTimeout = ConnectionCmdTimeout
        oCmd.Connection = cn

        da.SelectCommand = oCmd
        da.SelectCommand.CommandTimeout = ConnectionCmdTimeout

        ' Refreshing before and after the fill drops the commands cached for the previous select.
        ' The builder then rebuilds them from this select at the next Update.
        cb.RefreshSchema()

        da.Fill(_dataSet, "TBL")

        cb.RefreshSchema()

        Me.dt = _dataSet.Tables.Item("TBL")
        Return True
    End Function
    Public Function getDataTable(ByVal tblNm As String) As Boolean
        ' Removing the table first stops Fill from merging new rows into old ones. This overload
        ' fills tblNm only and leaves dt as it was.
        If _dataSet.Tables(tblNm) IsNot Nothing Then
            _dataSet.Tables.Remove(tblNm)
        End If
        openConIfMdbChanged()

        Me.strTableNm = ""
        If queryString.ToUpper.Contains("FROM") Then
            Me.strTableNm = queryString.Substring(queryString.ToUpper.IndexOf("FROM") + 6).Trim

            If Me.strTableNm.Contains(" ") Then
                Me.strTableNm = Me.strTableNm.Substring(0, Me.strTableNm.IndexOf(" "))
            End If
        End If

        oCmd.CommandText = strQuery
        oCmd.CommandTimeout = ConnectionCmdTimeout
        oCmd.Connection = cn

        da.SelectCommand = oCmd
        da.SelectCommand.CommandTimeout = ConnectionCmdTimeout

        Try
            cb.RefreshSchema()
            da.Fill(_dataSet, tblNm)
            cb.RefreshSchema()
        Catch ex As Exception
            Dim errMessage As String = ""
            errMessage = ex.ToString.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "")
            ' Shows the exception text with the query and data source, and then returns False.
            showError(errMessage + vbNewLine & strQuery + vbNewLine & cn.DataSource & vbNewLine & cn.Database, MsgBoxStyle.OkOnly, "", ex)
            errMessage = ""
            Return False
        End Try
        Return True
    End Function


    Public Function getDataTable(Optional ByVal wannaShowMsg As Boolean = True) As Boolean
        If _dataSet.Tables.Item("TBL") Is Nothing Then
        Else
            ' Removing "TBL" makes Fill create a new table instead of appending rows to the old
            ' one.
            _dataSet.Tables.Remove("TBL")
        End If
        openConIfMdbChanged()

        Me.strTableNm = ""
        If queryString.ToUpper.Contains("FROM") Then
            Me.strTableNm = queryString.Substring(queryString.ToUpper.IndexOf("FROM") + 6).Trim
            If Me.strTableNm.Contains(" ") Then
                Me.strTableNm = Me.strTableNm.Substring(0, Me.strTableNm.IndexOf(" "))
            End If
        End If

        oCmd.CommandText = strQuery
        oCmd.CommandTimeout = ConnectionCmdTimeout
        oCmd.Connection = cn

        da.SelectCommand = oCmd
        da.SelectCommand.CommandTimeout = ConnectionCmdTimeout
        Try
            cb.RefreshSchema()
            da.Fill(_dataSet, "TBL")
            cb.RefreshSchema()
        Catch ex As Exception
            If wannaShowMsg Then ex.exMessage()
            ' A failed fill clears dt, which AlterTable1 checks for.
            dt = Nothing
            Return False
        End Try
        dt = _dataSet.Tables.Item("TBL")
        Return True
    End Function

    Public Function CloseDB() As Boolean
        Dim i As Integer = 0
        ' Tries up to 10 times, with 2 seconds between tries. An open connection closes on the
        ' first pass with no wait and returns True. An already closed connection skips the loop
        ' and returns the default False.
        While cn.State = ConnectionState.Open
            If i > 0 Then Threading.Thread.Sleep(2000)
            i += 1
            If i > 10 Then Exit While
            If cn.State = ConnectionState.Open Then
                cn.Close()
                CloseDB = True
            Else
                CloseDB = False
            End If
        End While
    End Function
    Public Function updateAddedData(Optional ByVal logRequired As Boolean = False) As Boolean
        Dim mustSave As Boolean = True
        While mustSave
            Try
                ' SetAllValues True makes generated UPDATE commands set every column.
                ' CompareAllSearchableValues makes updates and deletes match the original values,
                ' so a row changed by someone else raises a concurrency error.
                cb.SetAllValues = True
                cb.ConflictOption = ConflictOption.CompareAllSearchableValues

                If logRequired Then
                    Me.log_Modified_Deleted()
                End If

                ' Only a copy of the added rows is sent. GetChanges returns Nothing when there are
                ' none, giving a count of 0.
                Dim dt1 = dt.GetChanges(DataRowState.Added)

                Me._RecordsUpdated = If(dt1 Is Nothing, 0, da.Update(dt1))
                ' Only the added rows sent here are marked unchanged. Modified or deleted rows stay
                ' pending for a later update.
                For Each r As DataRow In dt.Select("", "", DataViewRowState.Added) : r.AcceptChanges() : Next

                mustSave = False
            Catch ex As Exception
                Dim errMessage As String = ""
                errMessage = ex.ToString.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "")
                showError(errMessage + vbNewLine + "CN: " & cn.DataSource & vbNewLine & cn.Database & vbNewLine + "ADD SQL:" + strQuery, MsgBoxStyle.OkOnly, "", ex)
                ' Yes repeats the whole block, taking the added rows from dt again.
                If MsgBox("Do you want to try again", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                    Return False
                End If
            End Try
        End While
        Return True
    End Function

    Public Function updateTableOnlyModified(Optional ByVal logRequired As Boolean = True) As Boolean
        Dim mustSave As Boolean = True
        While mustSave
            Try
                ' SetAllValues False makes generated UPDATE commands set only the columns that
                ' changed. Originals are still compared, so conflicting edits fail and prompt for
                ' a retry.
                cb.SetAllValues = False
                cb.ConflictOption = ConflictOption.CompareAllSearchableValues

                If logRequired Then
                    Me.log_Modified_Deleted()
                End If

                Dim dt1 As New DataTable
                ' The update runs on a copy, so the rows it saved are then marked unchanged in dt
                ' too and the next update does not send them again.
                dt1 = dt.GetChanges(DataRowState.Modified)
                If dt1 IsNot Nothing Then
                    Me._RecordsUpdated = da.Update(dt1)
                    For Each r As DataRow In dt.Select("", "", DataViewRowState.ModifiedCurrent) : r.AcceptChanges() : Next
                End If
                mustSave = False

            Catch ex As Exception
                Dim errMessage As String = ""
                errMessage = ex.ToString.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "")
                showError(errMessage + vbNewLine + "CN: " & cn.DataSource & vbNewLine & cn.Database & vbNewLine + "ADD SQL:" + strQuery, MsgBoxStyle.OkOnly, "", ex)
                If MsgBox("Do you want to try again", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                    Return False
                End If
            End Try
        End While
        Return True
    End Function
    Public Function updateTable(Optional ByVal logRequired As Boolean = True) As Boolean
        Dim mustSave As Boolean = True
        While mustSave
            Try
                cb.SetAllValues = False
                ' Sends every added, modified and deleted row in dt, matching rows by key only.
                cb.ConflictOption = ConflictOption.OverwriteChanges

                _RecordsUpdated = da.Update(dt)
                ' The adapter already accepts the rows it saved in dt by default. This call also
                ' clears any changes left pending in dt.
                dt.AcceptChanges()
                mustSave = False
            Catch ex As Exception
                Dim errMessage As String = ""
                errMessage = ex.ToString.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "")
                showError(errMessage + vbNewLine + "CN: " & cn.DataSource & vbNewLine & cn.Database & vbNewLine + "ADD SQL:" + strQuery, MsgBoxStyle.OkOnly, "", ex)
                If MsgBox("Do you want to try again", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                    Return False
                End If
            End Try
        End While

        Return True

    End Function
    Private Sub log_Modified_Deleted()
    End Sub

    Public Function updateTableNew(Optional ByVal mess1 As String = "") As Boolean


        Dim mustSave As Boolean = True
        While mustSave
            Try

                ' Uses whatever SetAllValues and ConflictOption the last update method left on the
                ' builder. mess1 is added only to the error text.
                _RecordsUpdated = da.Update(dt)
                mustSave = False
            Catch ex As Exception
                Dim errMessage As String = ""
                errMessage = ex.ToString.ToUpper.Replace("SqlServer".ToUpper, "AS").Replace("DATABASE ERROR".ToUpper, "")
                showError(errMessage + vbNewLine + "CN: " & cn.DataSource & vbNewLine & cn.Database & vbNewLine + mess1 + vbNewLine + strQuery, MsgBoxStyle.OkOnly, "", ex)
                If MsgBox("Do you want to try again", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    Continue While
                Else
                    Return False
                End If
            End Try
        End While

        Return True

    End Function
#End Region

End Class
End Namespace
