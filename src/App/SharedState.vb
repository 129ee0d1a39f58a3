Imports System.IO
Imports PravachanPlayer

Namespace App
''' <summary>
''' Every public field here is global state read and written from anywhere in the program, and the
''' initializers run once when the module is first touched; DataFolderPath is assembled from the
''' common application data path, pooled strings and DataFolderName, so changing DataFolderName
''' later does not rebuild it.
''' </summary>
Module SharedState
    Public MainWindow As PlayerForm
    Public SelectedFile, FoundFilePath As String
    Public TempFilePath As String
    Public TimeRemaining As TimeSpan
    Public CurrentRow As DataRow
    Public DataFolderName As String = StringPool.GetString(50653)
    Public DataFolderPath As String = Application.CommonAppDataPath & StringPool.GetString(50682) & DataFolderName & StringPool.GetString(50693)
    ''' <summary>
    ''' ConfigDbPath starts as the data folder path; SaveControlToConfig and LoadControlFromConfig
    ''' test it with File.Exists, so it must name an existing file before either of them does any
    ''' work.
    ''' </summary>
    Public ConfigDbPath As String = DataFolderPath
    Public SearchText As String = ""
    Public MainDbPath As String = StringPool.GetString(50702)
    Public MainDb As New LegacyHelpers.AccessMDBUse
    Public SecondaryDb As New LegacyHelpers.AccessMDBUse
    Public TempFolder As String = System.IO.Path.GetTempPath + StringPool.GetString(50729)
    Public TempBackupFolder As String = System.IO.Path.GetTempPath() + StringPool.GetString(50742)
    ''' <summary>
    ''' With As New, each of the three names gets its own DataTable; ResultTable is refilled by each
    ''' of the successive lookups in getShashtraFullPath, so earlier results do not survive between
    ''' them.
    ''' </summary>
    Public ConfigTable, LookupTable, ResultTable As New DataTable
    Public RetryCount As Integer = 0
    Public TempTable As New DataTable
    Public IsBusy As Boolean = False
    Public IsLoaded As Boolean = False
    Public IsInitialized As Boolean = False
    ''' <summary>
    ''' This connection object is used only by getFileMp3, which overwrites its mdbName and
    ''' queryString on every call.
    ''' </summary>
    Dim mdb1 As LegacyHelpers.AccessMDBUse = New LegacyHelpers.AccessMDBUse()
    Public ScaleFactor As Double = 0.8
    Public DelayInterval As TimeSpan = New TimeSpan(0, 0, 0)

    ''' <summary>
    ''' If the file is still missing after unzipping, the message is shown and End terminates the
    ''' whole application.
    ''' </summary>
    Public Sub createMaindb()
        FileExtensions.UnZipMDBPP()
        If Not File.Exists(MainDbPath) Then
            MsgBox(MainDbPath & StringPool.GetString(50249))
            End
        End If
    End Sub
    ''' <summary>
    ''' Returns False once bin 1 of the document histogram over the given area holds more than 30,
    ''' so a count of 30 still counts as blank.
    ''' </summary>
    Public Function isBlankPart(ByRef img As Atalasoft.Imaging.AtalaImage, area As Rectangle) As Boolean
        Dim h As New Atalasoft.Imaging.ImageProcessing.Histogram(img)
        h.Area = area
        Dim his = h.GetDocumentHistogram()
        If his(1) > 30 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Blankness is tested on a thresholded copy, while the fill goes to the viewer's own image.
    ''' For a height of 1000, strips 10 rows high are tested at y = 1, 6, 11 … 96, and the first
    ''' blank strip at y = i whitens rows 0 to i−1. Images under 50 rows give onePercent 0, so the
    ''' loop never runs; if no strip is blank, the image is left unchanged.
    ''' </summary>
    Public Sub removeCutLineFromTop(ByRef viewer As Atalasoft.Imaging.WinControls.WorkspaceViewer)
        Dim cmd = New Atalasoft.Imaging.ImageProcessing.Document.AdaptiveThresholdCommand(41, 21)
        Dim img As Atalasoft.Imaging.AtalaImage = cmd.Apply(viewer.Image).Image
        Dim onePercent As Integer = viewer.Image.Height / 100
        Dim tenPercent As Integer = onePercent * 10
        ' With onePercent 1, dividing by 2 gives 0.5, which rounds to 0 on conversion to Integer,
        ' so Math.Max keeps the step at least 1.
        Dim halfPercent As Integer = Math.Max(1, onePercent / 2)
        For i As Integer = 1 To tenPercent Step halfPercent
            If isBlankPart(img, New Rectangle(0, i, viewer.Image.Width, onePercent)) Then
                viewer.Image.FillRectangle(New Rectangle(0, 0, viewer.Image.Width, i), Color.White)
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' The optional file name embeds Now formatted by a pooled string. Past 1000 characters the box
    ''' is reset to this entry alone, without a timestamp; otherwise the entry and the time are
    ''' prepended. DoEvents lets the box repaint before the caller continues.
    ''' </summary>
    Public Sub RichTextLogs(log As String, ByRef RichTextBox1 As System.Windows.Forms.RichTextBox, Optional logThisError As Boolean = False)
        If logThisError Then IO.File.AppendAllText(Application.CommonAppDataPath & StringPool.GetString(47093) & Now.ToString(StringPool.GetString(50290)) & StringPool.GetString(46990), Now.ToString + StringPool.GetString(11466) & log & StringPool.GetString(10190))
        If RichTextBox1.Text.Length > 1000 Then
            RichTextBox1.Text = log + StringPool.GetString(10190)
            Application.DoEvents()
        Else
            RichTextBox1.Text = log & Now.ToString + StringPool.GetString(10190) & RichTextBox1.Text
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' An existing extractNm is treated as already extracted and returns True without a query.
    ''' Otherwise exactly one matching row is required; zero or several rows show a message and
    ''' return False. fileDB is only read.
    ''' </summary>
    Public Function getFileMp3(flNm1 As String, tblNm As String, extractNm As String, ByRef fileDB As String) As Boolean
        If File.Exists(extractNm) Then Return True
        mdb1.mdbName = fileDB
        mdb1.queryString = StringPool.GetString(36035) & tblNm & StringPool.GetString(50307) & flNm1 & StringPool.GetString(50342) & Path.GetFileNameWithoutExtension(flNm1) + StringPool.GetString(9713)
        Dim dt As New DataTable
        mdb1.getDataTable(dt)
        If dt.Rows.Count = 1 Then
            Dim buf As Byte() = dt.Rows(0).Item(StringPool.GetString(11577))
            File.WriteAllBytes(extractNm, buf)
            Return True
        End If
        MsgBox(StringPool.GetString(10092) & flNm1)
        Return False
    End Function
    ''' <summary>
    ''' Resolves a file name through a chain of lookups. Callers must check for two failure results:
    ''' "" when a lookup or the final file check fails, and the pooled string at 10530 when no
    ''' matching file or connection is found.
    ''' </summary>
    Public Function getShashtraFullPath(strFullFileNM As String) As String
        Dim strNm As String = Path.GetFileName(strFullFileNM.ToUpper())
        MainDb.queryString = StringPool.GetString(18733) & strNm & StringPool.GetString(18844) & strNm + StringPool.GetString(9713)

        MainDb.getDataTable(ResultTable)
        If ResultTable.Rows.Count = 0 Then
            MsgBox(StringPool.GetString(18885) & strFullFileNM)
            Return ""
        End If
        Dim fileExt As String = ResultTable.Rows(0)(StringPool.GetString(18926)).ToString().Replace(StringPool.GetString(50373), FileExtensions.DefaultExtension)
        ' IIf evaluates both arguments, which is harmless here since both are plain pooled
        ' strings; the chosen suffix selects which column is read next.
        Dim gt40Lt41 As String = IIf(ConfigValues.mdbVer.ToUpper.Contains(StringPool.GetString(10972)), StringPool.GetString(10972), StringPool.GetString(42730)).ToString

        Dim shlokPerPage As Integer = Val(ResultTable.Rows(0)(StringPool.GetString(50382) + gt40Lt41).ToString)
        ' Values under 40, including a blank field that Val turns into 0, are raised to 40; a
        ' value of 45 stays 45.
        If shlokPerPage < 40 Then shlokPerPage = 40
        ' This overwrites the module-wide ScaleFactor, replacing the initial 0.8 for every later
        ' reader.
        ScaleFactor = 0.8333333333333334
        Dim categoryId As Integer = ResultTable.Rows(0)(StringPool.GetString(12488))
        strNm = ResultTable.Rows(0)(StringPool.GetString(18951))
        MainDb.queryString = StringPool.GetString(18966) & categoryId
        MainDb.getDataTable(ResultTable)
        If ResultTable.Rows.Count = 0 Then
            MsgBox(StringPool.GetString(19075) & categoryId)
            Return ""
        End If
        Dim strCategoryNm As String = ResultTable.Rows(0)(StringPool.GetString(12479)).ToString
        ' categoryId is reused, now holding a value from the category row, which keys the third
        ' query.
        categoryId = ResultTable.Rows(0)(StringPool.GetString(10758))
        MainDb.queryString = StringPool.GetString(19126) & categoryId
        MainDb.getDataTable(ResultTable)
        If ResultTable.Rows.Count = 0 Then
            ' Unlike the two lookups above, this failure only shows a message and the method
            ' carries on.
            MsgBox(StringPool.GetString(19219) & categoryId)
        End If

        Dim di As New DirectoryInfo(Application.StartupPath)
        ' fileExt is used as a search pattern over the startup folder and all its subfolders, and
        ' the first match in enumeration order is taken.
        Dim aryFi As FileInfo() = di.GetFiles(fileExt, SearchOption.AllDirectories)
        If aryFi.Length = 0 Then
            MsgBox(StringPool.GetString(10092) & fileExt)
            FoundFilePath = ""
            Return StringPool.GetString(10530)
        End If
        FoundFilePath = aryFi(0).FullName
        Dim fi As String = Path.GetTempPath & StringPool.GetString(50411)
        fi = fi.Replace(StringPool.GetString(50422), StringPool.GetString(26758))
        ' Each invalid path character is replaced in turn, so the temp folder name can be created
        ' below.
        For i As Integer = 0 To IO.Path.GetInvalidPathChars.Length - 1
            fi = fi.Replace(IO.Path.GetInvalidPathChars(i), StringPool.GetString(9114))
        Next
        If Not Directory.Exists(fi) Then Directory.CreateDirectory(fi)

        fi += strNm
        PageUtilities.Database = New ElvaroMDBUse(FoundFilePath, StringPool.GetString(17516), StringPool.GetString(17527))
        ' The pooled string at 10530 is passed through as the failure result when the connection
        ' could not be set up.
        If PageUtilities.Database.strThisConnectionString = StringPool.GetString(10530) Then Return StringPool.GetString(10530)
        PageUtilities.Database.queryString = StringPool.GetString(27644) & ConfigValues.mdbVerSuffix & StringPool.GetString(50427) & strNm.Replace(StringPool.GetString(35053), StringPool.GetString(35060)) & StringPool.GetString(35067) & strNm.Replace(StringPool.GetString(35060), StringPool.GetString(35053)) & StringPool.GetString(35112)
        PageUtilities.Database.getDataTable(True)

        ' The Boolean result is ignored; the File.Exists check below covers both a failed
        ' extraction and a file cached from an earlier call.
        getFileMp3(strNm, StringPool.GetString(39464), fi, FoundFilePath)

        If Not File.Exists(fi) Then
            MsgBox(StringPool.GetString(10092) & fi)
            Return ""
        End If

        Return fi
    End Function
    Public Sub addRemoveAudioTime()
    End Sub
    ''' <summary>
    ''' Does nothing unless the debug flag is set. StackFrame(1, False) describes the caller, and
    ''' because no file information is requested, GetFileLineNumber yields 0. Any exception is
    ''' swallowed so logging never interrupts the caller.
    ''' </summary>
    Public Sub debugQuick(text1 As String)
        If Not FileExtensions.DebugQuickBool Then Exit Sub
        Try
            Dim st As New StackFrame(1, False)
            File.AppendAllText(FileExtensions.strLogFullPath, StringPool.GetString(10190) & st.GetMethod.Name & st.GetFileLineNumber & StringPool.GetString(11190) & text1 & StringPool.GetString(50528) + Now.ToString)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A True getOrSetValue copies the stored value into the caller's variable through ByRef; False
    ''' writes cntrl into row RowNo. In Boolean mode a read maps Val of the text to False for 0
    ''' (including "") and True otherwise, for example "-1" or "1"; a write stores 0 or 1. A RowNo
    ''' outside the table throws.
    ''' </summary>
    Public Sub getCfgValue(ByRef cntrl As Object, getOrSetValue As Boolean, ByRef dtApp As DataTable, RowNo As Integer, Optional expBoolean As Boolean = False)
        If getOrSetValue Then
            If expBoolean Then
                If Val(dtApp.Rows(RowNo).Item(StringPool.GetString(34433)).ToString) = 0 Then
                    cntrl = False
                Else
                    cntrl = True
                End If
            Else
                cntrl = dtApp.Rows(RowNo).Item(StringPool.GetString(34433)).ToString
            End If
        Else
            If expBoolean Then
                If cntrl = False Then
                    dtApp.Rows(RowNo).Item(StringPool.GetString(34433)) = 0
                Else
                    dtApp.Rows(RowNo).Item(StringPool.GetString(34433)) = 1
                End If
            Else
                dtApp.Rows(RowNo).Item(StringPool.GetString(34433)) = cntrl
            End If

        End If
    End Sub
    ''' <summary>
    ''' Name, Checked and text are resolved by late binding on cntrl. A missing row is created with
    ''' 1 in one column and the control name in another; otherwise the first matching row is
    ''' updated. The change is written back before the connection is closed.
    ''' </summary>
    Public Sub SaveControlToConfig(ByRef cntrl As Object, Optional bolIsCheckBox As Boolean = False)
        Dim strConn As String = ConfigDbPath
        If Not File.Exists(strConn) Then
            MsgBox(StringPool.GetString(11827) & strConn & StringPool.GetString(11838))
            Exit Sub
        End If
        Dim mTir As ElvaroMDBUse = New ElvaroMDBUse(strConn, StringPool.GetString(17516), StringPool.GetString(17527))
        mTir.queryString = StringPool.GetString(50547) & cntrl.Name + StringPool.GetString(9713)
        mTir.getDataTable(True)
        Dim drw As DataRow

        If mTir.dt.Rows.Count = 0 Then
            drw = mTir.dt.NewRow()
            drw(StringPool.GetString(50632)) = 1
            drw(StringPool.GetString(34416)) = cntrl.Name
            If bolIsCheckBox Then drw(StringPool.GetString(34433)) = cntrl.Checked Else drw(StringPool.GetString(34433)) = cntrl.text
            mTir.dt.Rows.Add(drw)
        Else

            drw = mTir.dt.Rows(0)
            If bolIsCheckBox Then drw(StringPool.GetString(34433)) = cntrl.Checked Else drw(StringPool.GetString(34433)) = cntrl.text
        End If

        mTir.updateTable(True)
        mTir.CloseDB()
    End Sub
    ''' <summary>
    ''' Mirrors SaveControlToConfig: it reads the first matching row by control name, and when no
    ''' row exists it leaves the control unchanged. ByVal still lets the control's own properties be
    ''' set.
    ''' </summary>
    Public Sub LoadControlFromConfig(ByVal cntrl As Object, Optional bolIsCheckBox As Boolean = False)
        Dim strConn As String = ConfigDbPath
        If Not File.Exists(strConn) Then
            MsgBox(StringPool.GetString(11827) & strConn & StringPool.GetString(11838))
            Exit Sub
        End If
        Dim mTir As ElvaroMDBUse = New ElvaroMDBUse(strConn, StringPool.GetString(17516), StringPool.GetString(17527))
        mTir.queryString = StringPool.GetString(34329) & cntrl.Name + StringPool.GetString(9713)
        mTir.getDataTable(True)
        Dim drw As DataRow
        If mTir.dt.Rows.Count <> 0 Then
            drw = mTir.dt.Rows(0)
            If bolIsCheckBox Then cntrl.Checked = drw(StringPool.GetString(34433)) Else cntrl.text = drw(StringPool.GetString(34433))
        End If
        mTir.CloseDB()
    End Sub
End Module
End Namespace
