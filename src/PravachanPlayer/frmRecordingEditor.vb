' Edits the time-code rows recorded for one MP3 file against a page image. Rows from the audio
' tracking table are loaded into EntriesGrid and coloured by run, and the current page's rows are
' drawn as horizontal lines on the image in PageViewer. Loading runs the cleanup in
' UpdateButton_Click, fills the shastra list, queries the rows and repaints them; most edits then
' call LinesButton_Click or RepaintButton_Click to redraw. Grid edits and inserted rows live in
' the DataTable of _Audio_Tracking_Details_OPENPDF and reach the database through
' updateTableOverwriteChanges, while the seconds shift runs UPDATE statements directly and then
' requeries. Every query filters on the file name in strMP3FileName, so it is read as soon as the
' form loads.
Namespace PravachanPlayer
Partial Public Class frmRecordingEditor
    ''' <summary>
    ''' Holds the rows shown in EntriesGrid; its dt is the grid's data source, so grid edits,
    ''' inserted rows and saves all go through this instance.
    ''' </summary>
    Public _Audio_Tracking_Details_OPENPDF As New ElvaroMDBUse(App.SharedState.FoundFilePath, App.ConfigValues.tbl_AudioTracking)
    ''' <summary>
    ''' Kept apart from the grid's instance and used only by GetMaxId.
    ''' </summary>
    Public _MaxID As New ElvaroMDBUse(App.SharedState.FoundFilePath, App.ConfigValues.tbl_AudioTracking)
    ''' <summary>
    ''' Sentinel -1, compared in dt_ColumnChanged with the ObjectId of the row being edited.
    ''' </summary>
    Private lastFocusedPageNumber As Integer = -1

    Public strPDFFileName, strMP3FileName As String
    Private pageTime As Integer
    ''' <summary>
    ''' Drawing surface over the current page image, rebuilt each time LinesButton_Click reloads the
    ''' page, so lines from an earlier draw are gone with the old image.
    ''' </summary>
    Private pageCanvas As Atalasoft.Imaging.Drawing.Canvas
    ''' <summary>
    ''' Shared by PlayButton_Click, which opens and seeks it, and Timer1_Tick, which pauses it.
    ''' </summary>
    Public MMControl1_New As New htnPlayer

    ''' <summary>
    ''' Data must be loaded before LinesButton_Click can draw, since it exits when the grid has no
    ''' current row. Val of an empty or non-numeric box is 0, so the splitter falls back to its
    ''' 50-pixel floor, and any error while setting the zoom is shown in a message box.
    ''' </summary>
    Private Sub frmRecordingEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setComboBoxes()
        LinesButton_Click(Nothing, Nothing)
        App.SharedState.LoadControlFromConfig(SplitterDistanceBox, False)
        App.SharedState.LoadControlFromConfig(ZoomPosBox, False)
        Try
            MainSplitter.SplitterDistance = Math.Max(Val(SplitterDistanceBox.Text), 50)
            PageViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.None
            PageViewer.Zoom = Val(ZoomPosBox.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the highest ID across the whole tracking table, not just this file. On an empty
    ''' table MAX yields DBNull, which CType cannot convert to Integer, so the call throws.
    ''' </summary>
    Private Function GetMaxId() As Integer
        _MaxID.queryString = "SELECT MAX(ID) FROM " & App.ConfigValues.tbl_AudioTracking

        _MaxID.getDataTable(True)

        Return CType(_MaxID.dt.Rows(0).Item(0), Integer)
    End Function

    ''' <summary>
    ''' Full reload sequence, also run after each save: unbind the grid, run the cleanup, then
    ''' refill the shastra list and the grid, whose query repaints the rows.
    ''' </summary>
    Private Sub setComboBoxes()
        EntriesGrid.DataSource = Nothing

        UpdateButton_Click(Nothing, Nothing)
        fillShastraName()
        queryPages()
    End Sub

    Private Sub fillShastraName()
        ' The shastra names recorded for this MP3 file.
        Dim _shastraNames As New ElvaroMDBUse(App.SharedState.FoundFilePath, App.ConfigValues.tbl_AudioTracking)
        _shastraNames.queryString = "SELECT DISTINCT " & App.ConfigValues.shastraName & " FROM " & App.ConfigValues.tbl_AudioTracking & " WHERE " & getMp3FileNameCriteria()
        _shastraNames.getDataTable(True)
        ShastraCombo.DataSource = _shastraNames.dt
        ShastraCombo.DisplayMember = App.ConfigValues.shastraName
    End Sub

    ''' <summary>
    ''' Logs a column change only when it comes from a different row than the last one logged, so a
    ''' burst of edits on one row writes one console line. Val turns a null id into 0.
    ''' </summary>
    Private Sub dt_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs)
        If Val(e.Row(App.ConfigValues.ObjectId).ToString) = Me.lastFocusedPageNumber Then Exit Sub
        Me.lastFocusedPageNumber = Val(e.Row(App.ConfigValues.ObjectId).ToString)
        Console.WriteLine("RecordEditor dt_ColumnChanged  col: {0}  rowState: {1}", e.Column.ColumnName, e.Row.RowState)

    End Sub

    ''' <summary>
    ''' Loads the nine display columns for this MP3 and binds them. Sorting is switched off so the
    ''' grid keeps the table's row order, which the run colouring, the page walk in
    ''' LinesButton_Click and the row index used by insertLine rely on.
    ''' </summary>
    Private Sub queryPages()

        _Audio_Tracking_Details_OPENPDF.queryString = "SELECT " & App.ConfigValues.pageNumber & ", " & App.ConfigValues.shastraName & ", " & App.ConfigValues.timeCodePageNumber & ", " & App.ConfigValues.shastraNameInMp3Tags & ", " & App.ConfigValues.DetailedTime & ", " & App.ConfigValues.linePosition & ", " & App.ConfigValues.ObjectId & ", " & App.ConfigValues.min & ", " & App.ConfigValues.time & " FROM " & App.ConfigValues.tbl_AudioTracking & " WHERE " & getMp3FileNameCriteria() & ";"

        _Audio_Tracking_Details_OPENPDF.getDataTable(True)
        AddHandler _Audio_Tracking_Details_OPENPDF.dt.ColumnChanged, AddressOf Me.dt_ColumnChanged

        Me.EntriesGrid.DataSource = _Audio_Tracking_Details_OPENPDF.dt
        For i As Integer = 0 To Me.EntriesGrid.Columns.Count - 1
            Me.EntriesGrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.EntriesGrid.Columns(App.ConfigValues.min).Visible = False
        Me.EntriesGrid.Columns(App.ConfigValues.time).Visible = False
        RepaintButton_Click(Nothing, Nothing)

        ' Restores the layout that SaveGridMenuItem_Click stores under the same key.
        App.Logger.loadGridSetting(Me.EntriesGrid, "RecdEd")

    End Sub

    ''' <summary>
    ''' Writes pending table changes, then reruns the full reload so colours and cleanup reflect the
    ''' saved rows.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        _Audio_Tracking_Details_OPENPDF.updateTableOverwriteChanges("")
        setComboBoxes()

    End Sub

    ''' <summary>
    ''' Compares only the file name, not its folder, and doubles single quotes for the SQL literal:
    ''' D:\audio\it's.mp3 gives mp3FileName='it''s.mp3', padded with spaces so it can follow WHERE
    ''' or AND directly.
    ''' </summary>
    Private Function getMp3FileNameCriteria() As String
        Return " " & App.ConfigValues.mp3FileName & "='" & Replace(System.IO.Path.GetFileName(strMP3FileName), "'", "''") & "' "
    End Function

    ''' <summary>
    ''' Cleanup run on every reload. It deletes this file's rows with an empty shastra name, checks
    ''' whether any remain and, if so, reports the count and deletes empty-name rows for every file;
    ''' then it deletes rows with an empty file name. The two UPDATE statements set a column to
    ''' itself, changing no data, and serve only for their affected-row counts: the first shows
    ''' whether this file has rows at all.
    ''' </summary>
    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        Dim _Audio_Tracking_ As New ElvaroMDBUse(App.SharedState.FoundFilePath, App.ConfigValues.tbl_AudioTracking)
        Dim _tempTbl As New ElvaroMDBUse(App.SharedState.FoundFilePath, App.ConfigValues.tbl_AudioTracking)
        _Audio_Tracking_.del_Update_TableRecords("DELETE FROM " & App.ConfigValues.tbl_AudioTracking & " WHERE " & App.ConfigValues.shastraName & "='' AND " & getMp3FileNameCriteria(), True)

        _Audio_Tracking_.queryString = "SELECT * FROM " & App.ConfigValues.tbl_AudioTracking & " WHERE " & App.ConfigValues.shastraName & "='' AND " & getMp3FileNameCriteria()
        _Audio_Tracking_.getDataTable(True)

        If _Audio_Tracking_.dt.Rows.Count > 0 Then
            MsgBox("Deleted Rows: " & _Audio_Tracking_.dt.Rows.Count.ToString)

            If _Audio_Tracking_.del_Update_TableRecords("DELETE FROM " & App.ConfigValues.tbl_AudioTracking & " WHERE " & App.ConfigValues.shastraName & "=''", True) > 0 Then
            End If
        End If
        If _Audio_Tracking_.del_Update_TableRecords("DELETE FROM " & App.ConfigValues.tbl_AudioTracking & " WHERE " & App.ConfigValues.mp3FileName & "=''", True) > 0 Then

            Dim d As MsgBoxResult = MsgBox("Some Entries Were Deleted. kindly press again")
        End If
        Dim s As String = "UPDATE " & App.ConfigValues.tbl_AudioTracking & " SET " & App.ConfigValues.shastraName & "=" & App.ConfigValues.shastraName & " WHERE " & getMp3FileNameCriteria()

        Dim j As Integer = _Audio_Tracking_.del_Update_TableRecords(s, True)
        If j > 0 Then
            MsgBox("Rows Exported TO DB")
        End If
        If _Audio_Tracking_.del_Update_TableRecords("UPDATE " & App.ConfigValues.tbl_AudioTracking & " SET " & App.ConfigValues.shastraName & "=" & App.ConfigValues.shastraName & " WHERE " & App.ConfigValues.shastraName & "=''", True) > 0 Then
            MsgBox("Rows Exported"", Deleted Rows Again")
        End If
    End Sub

    ''' <summary>
    ''' Groups consecutive rows into runs sharing the same page number and y position and alternates
    ''' their colour between red and green. By the code, previousTimeCode holds the page number and
    ''' previousPageNumber the y position.
    ''' </summary>
    Private Sub RepaintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepaintButton.Click
        Dim previousTimeCode As Double = -1
        Dim previousPageNumber As Integer = -1
        Dim previoustextColor As New System.Drawing.Color : previoustextColor = Drawing.Color.Red
        Dim previoustextPage As Integer = 0
        Dim previoustextStyle As String = ""

        For i As Integer = 0 To Me.EntriesGrid.RowCount - 1

            ' Pass one: a row that continues the run takes its colour, and its time code is
            ' remembered.
            If previousPageNumber = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString) And previousTimeCode = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value.ToString) Then
                Me.EntriesGrid.Rows(i).DefaultCellStyle.BackColor = previoustextColor

                previoustextStyle = Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString
            Else
                ' When a new run starts, the first row of the run just ended gets the last
                ' remembered time code in DetailedTime. previoustextStyle is not reset, so with
                ' runs rows 0–1 and row 2 alone, row 0 gets row 1's time code and row 2 gets the
                ' same value. The last run's first row is not written.
                If Not Me.EntriesGrid.Rows(previoustextPage).Cells(App.ConfigValues.DetailedTime).Value.ToString = previoustextStyle Then
                    Me.EntriesGrid.Rows(previoustextPage).Cells(App.ConfigValues.DetailedTime).Value = previoustextStyle
                End If
                If previoustextColor = Drawing.Color.Red Then
                    previoustextColor = Drawing.Color.Green
                Else
                    previoustextColor = Drawing.Color.Red
                End If
                previoustextPage = i
                previousTimeCode = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value.ToString)
                previousPageNumber = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString)

                Me.EntriesGrid.Rows(i).DefaultCellStyle.BackColor = previoustextColor
            End If
        Next

        ' Pass two walks bottom-up so a removal does not shift indexes still to be visited; every
        ' row whose DetailedTime is empty leaves the grid.
        For i As Integer = Me.EntriesGrid.RowCount - 1 To 0 Step -1
            If Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.DetailedTime).Value.ToString.Length = 0 Then
                Me.EntriesGrid.Rows.RemoveAt(i)
            End If
        Next

        ' Pass three carries on from pass one's last run without resetting; nulls in the two key
        ' columns become 0 so later comparisons and the line drawing read numbers.
        For i As Integer = 0 To Me.EntriesGrid.RowCount - 1
            If Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value Is DBNull.Value Then
                Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value = 0
            End If
            If Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value Is DBNull.Value Then
                Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value = 0
            End If


            If previousPageNumber = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString) And previousTimeCode = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value.ToString) Then
                Me.EntriesGrid.Rows(i).DefaultCellStyle.BackColor = previoustextColor
            Else
                If previoustextColor = Drawing.Color.Red Then

                    previoustextColor = Drawing.Color.Green
                Else
                    previoustextColor = Drawing.Color.Red
                End If

                If previousTimeCode = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value.ToString) Then

                    ' Yellow marks a run on the same page whose y is more than 10 pixels smaller
                    ' than the previous run's, or whose time is earlier; previoustextPage now
                    ' holds the previous run's time in milliseconds. Example: previous y 500 at
                    ' 03:10, new y 480: 500 > 490, so yellow.
                    If previousPageNumber > Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString) + 10 Or previoustextPage > convertTimeCodeCsv(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString) Then


                        previoustextColor = Drawing.Color.Yellow
                    End If
                End If
                previoustextPage = convertTimeCodeCsv(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString)
                previousTimeCode = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.pageNumber).Value.ToString)
                previousPageNumber = Val(Me.EntriesGrid.Rows(i).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString)
                Me.EntriesGrid.Rows(i).DefaultCellStyle.BackColor = previoustextColor
            End If
        Next

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Compacts a password-protected Jet database into a file named from the source with the
    ''' temporary markers replaced by .mdb, deletes the source, then renames the compacted file by
    ''' swapping .MDB for the temporary suffix. The second replace uppercases again, so the .mdb
    ''' added by the first becomes .MDB and matches the final rename. The source is deleted only
    ''' after CompactDatabase returns; a failure jumps to the message box and leaves it in place.
    ''' </summary>
    Public Sub MyCompact(ByVal sourceFl As String)
        Dim sFl As String = sourceFl.Trim.ToUpper.Replace(App.ConfigValues.tempAdd, ".mdb")

        sFl = sFl.Trim.ToUpper.Replace(App.FileExtensions.tempFileSuffix, ".mdb")
        Try
            Dim JE As New JRO.JetEngine
            JE = New JRO.JetEngine
            JE.CompactDatabase("Data source=" & sourceFl & ";Jet OLEDB:Database Password=" & App.ConfigValues.strPwd, "Data source=" & sFl & ";Jet OLEDB:Database Password=" & App.ConfigValues.strPwd)
            If IO.File.Exists(sourceFl) Then
                IO.File.Delete(sourceFl)
            End If

            If IO.File.Exists(sFl) Then
                IO.File.Move(sFl, sFl.Trim.ToUpper.Replace(".MDB", App.FileExtensions.tempFileSuffix))
            End If
        Catch ex As Exception

            Dim s As String = ""
            s = ex.Message.ToUpper.Replace("VULNERABLE UPDATE", "ꦩꦼꦲꦤ꧀ꦢꦸꦫ꧀?")
            MsgBox(s)

        End Try
    End Sub


    ''' <summary>
    ''' Shows a page's image from bytes read by App.PageUtilities.extractPagesFromMDF; the two out
    ''' values are not used here and the result is always True.
    ''' </summary>
    Private Function gotoParticularPage(ByVal pageNumber As Integer)
        PagesCombo.Text = pageNumber
        Dim i, j As Integer
        Dim bytImageData() As Byte = App.PageUtilities.extractPagesFromMDF(pageNumber, i, j)

        Me.PageViewer.Image = Atalasoft.Imaging.AtalaImage.FromByteArray(bytImageData)
        Return True
    End Function

    ''' <summary>
    ''' Reloads the current row's page and draws one line per run of that page's rows: a 6-pixel
    ''' line across the image at the y value in timeCodePageNumber, in the row's repaint colour,
    ''' with its time code 30 pixels above in red.
    ''' </summary>
    Private Sub LinesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinesButton.Click
        If Me.EntriesGrid.CurrentRow Is Nothing Then Exit Sub

        Dim pageNumber As Integer = Val(Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.pageNumber).Value.ToString)
        Dim currentSerialNo As Integer = Me.EntriesGrid.CurrentRow.Index
        ' Walks up to the first row of this page. When it stops above index 0 it has gone one row
        ' past the page, so it steps back down: pages 3,3,4,4 with row 3 current stop at row 1 and
        ' start at row 2. At index 0 it starts from row 0 itself.
        Do While pageNumber = Val(Me.EntriesGrid.Rows(currentSerialNo).Cells(App.ConfigValues.pageNumber).Value.ToString) And currentSerialNo > 0
            currentSerialNo -= 1
        Loop
        If currentSerialNo > 0 Then
            currentSerialNo += 1
        End If

        gotoParticularPage(pageNumber)

        Me.pageTime = pageNumber
        Me.pageCanvas = New Atalasoft.Imaging.Drawing.Canvas(Me.PageViewer.Image)
        Dim prevtext As String = ""
        Dim prevPageNumer As Integer
        Dim currentTextColor As New System.Drawing.Color
        currentTextColor = Drawing.Color.Red
        While True
            If Not (currentSerialNo < Me.EntriesGrid.RowCount) Then Exit While
            If pageNumber <> Val(Me.EntriesGrid.Rows(currentSerialNo).Cells(App.ConfigValues.pageNumber).Value.ToString) Then Exit While

            currentTextColor = Me.EntriesGrid.Rows(currentSerialNo).DefaultCellStyle.BackColor
            ' Consecutive rows at the same y draw once; prevPageNumer starts at 0, so a first row
            ' at y 0 is not drawn.
            If prevPageNumer <> Val(Me.EntriesGrid.Rows(currentSerialNo).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString) Then
                prevPageNumer = Val(Me.EntriesGrid.Rows(currentSerialNo).Cells(App.ConfigValues.timeCodePageNumber).Value.ToString)
                prevtext = Me.EntriesGrid.Rows(currentSerialNo).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString
                Me.pageCanvas.DrawLine(New Point(0, prevPageNumer), New Point(Me.PageViewer.Image.Width, prevPageNumer), New Atalasoft.Imaging.Drawing.AtalaPen(currentTextColor, 6))
                Me.pageCanvas.DrawText(prevtext, New Drawing.Point(0, prevPageNumer - 30), New Font("Vrinda", 22), New Atalasoft.Imaging.Drawing.SolidFill(Drawing.Color.Red))
            End If

            currentSerialNo += 1
        End While
        ' Only time code, page number and y position stay visible while lines are edited.
        For iDG As Integer = 0 To Me.EntriesGrid.Columns.Count - 1
            Me.EntriesGrid.Columns(iDG).Visible = False
        Next

        Me.EntriesGrid.Columns(App.ConfigValues.shastraNameInMp3Tags).Visible = True
        Me.EntriesGrid.Columns(App.ConfigValues.pageNumber).Visible = True
        Me.EntriesGrid.Columns(App.ConfigValues.timeCodePageNumber).Visible = True
        Application.DoEvents()
    End Sub

    Private Function getImage() As Atalasoft.Imaging.AtalaImage
    End Function

    ''' <summary>
    ''' A double-click on a column with index 0 to 2 plays the row's clip; any other column redraws
    ''' the page lines.
    ''' </summary>
    Private Sub EntriesGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles EntriesGrid.CellDoubleClick
        If Not e.ColumnIndex <= 2 Then
            Call Me.LinesButton_Click(Nothing, Nothing)
            Exit Sub
        End If

        PlayButton_Click(Nothing, Nothing)
        Return

    End Sub


    ''' <summary>
    ''' Clip length is the gap to the next row's time code, or 20000 ms for the last row, and Timer1
    ''' pauses the player after that interval. Playback starts 12000 ms past the row's time: 03:10
    ''' followed by 03:25 plays 15000 ms from 202000 ms.
    ''' </summary>
    Private Sub PlayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayButton.Click
        Timer1.Start()
        Timer1.Enabled = True

        Dim tm As String, tmx As String
        Dim l, l2 As Integer
        tm = Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString

        If Me.EntriesGrid.CurrentRow.Index < Me.EntriesGrid.RowCount - 1 Then
            tmx = Me.EntriesGrid.Rows(Me.EntriesGrid.CurrentRow.Index + 1).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString
            l = convertTimeCodeCsv(tmx) - convertTimeCodeCsv(tm)
        Else
            l = 20000
        End If
        ' Equal or decreasing time codes give a length below 1 and are refused.
        If l < 1 Then
            MsgBox("Length of the mp3 clip is less than 1 milisec. can't play!")
            Return
        End If
        Timer1.Interval = l

        l2 = convertTimeCodeCsv(tm) + 12000

        MMControl1_New.Open(Me.strMP3FileName)
        MMControl1_New.Play()
        MMControl1_New.SetPosition(l2)

    End Sub

    ''' <summary>
    ''' Minutes are floored and seconds converted to Integer, which rounds half to even: 190500
    ''' gives 03:10, 191500 gives 03:12. A negative input such as -1000 gives -01:59.
    ''' </summary>
    Private Function ConvertMiliSecToTimeCodeString(ByVal mSec As Integer) As String
        Dim tmpMin As Integer = Math.Floor(mSec / (60 * 1000))
        Dim tmpSec As Integer = (mSec - (tmpMin * 1000 * 60)) / 1000
        Return Format(tmpMin, "00") + ":" + Format(tmpSec, "00")
    End Function

    ''' <summary>
    ''' Val reads the digits before the colon as minutes and the text after the first colon goes
    ''' through CDbl as seconds, so 03:10.5 gives 190500. Text without a colon gives 0; text after
    ''' the colon that CDbl cannot read throws.
    ''' </summary>
    Private Function convertTimeCodeCsv(ByVal strTimeCode As String) As Integer
        If Not strTimeCode.Contains(":") Then Return 0
        convertTimeCodeCsv = Val(strTimeCode) * 60000 + Val(CDbl(strTimeCode.Substring(strTimeCode.IndexOf(":") + 1)) * 1000)
    End Function

    ''' <summary>
    ''' One-shot: it stops itself so each clip pauses once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        MMControl1_New.Pause(True)
    End Sub

    Private Sub EntriesGrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles EntriesGrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Auto zoom is switched off so the manual factor sticks; 1.2 and 0.8 are not inverses, so
    ''' zooming in then out leaves 0.96 of the start.
    ''' </summary>
    Private Sub ZoomInMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomInMenuItem.Click
        PageViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.None
        PageViewer.Zoom = PageViewer.Zoom * 1.2
    End Sub

    Private Sub ZoomOutMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomOutMenuItem.Click
        PageViewer.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.None
        PageViewer.Zoom = PageViewer.Zoom * 0.8
    End Sub

    ''' <summary>
    ''' Stores the grid layout, then copies splitter distance and zoom into the text boxes that
    ''' carry them to config, where Load reads them back.
    ''' </summary>
    Private Sub SaveGridMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveGridMenuItem.Click
        App.Logger.saveGridSetting(Me.EntriesGrid, "RecdEd")

        Me.SplitterDistanceBox.Text = Me.MainSplitter.SplitterDistance.ToString
        Me.ZoomPosBox.Text = Me.PageViewer.Zoom.ToString

        App.SharedState.SaveControlToConfig(Me.SplitterDistanceBox, False)
        App.SharedState.SaveControlToConfig(Me.ZoomPosBox, False)
    End Sub

    ''' <summary>
    ''' Shifts the current row's time by one second through a milliseconds round trip, so 03:10
    ''' becomes 03:11; the change stays in the table until saved.
    ''' </summary>
    Private Sub IncreaseTimeMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IncreaseTimeMenuItem.Click
        Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.shastraNameInMp3Tags).Value = Me.ConvertMiliSecToTimeCodeString(Me.convertTimeCodeCsv(Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString) + 1000)
        Me.EntriesGrid.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub DecreaseTimeMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DecreaseTimeMenuItem.Click
        ' Same round trip backwards; at 00:00 it yields -01:59.
        Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.shastraNameInMp3Tags).Value = Me.ConvertMiliSecToTimeCodeString(Me.convertTimeCodeCsv(Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString) - 1000)
        Me.EntriesGrid.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Saves and closes the database only when the table has pending changes, then closes the form.
    ''' </summary>
    Private Sub NewLinePosButton_Click(sender As System.Object, e As System.EventArgs) Handles NewLinePosButton.Click
        Dim override As Boolean = False
        If Not _Audio_Tracking_Details_OPENPDF.dt.GetChanges Is Nothing Then
            _Audio_Tracking_Details_OPENPDF.updateTableOverwriteChanges("")
            _Audio_Tracking_Details_OPENPDF.CloseDB()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the current row's line by yOffset pixels in both the y column and linePosition and
    ''' redraws the page. Redrawing hides columns, which can move the current cell, so the cell is
    ''' restored and focus returned to the grid.
    ''' </summary>
    Private Sub lineUpDown(yOffset As Integer)

        If Me.EntriesGrid.CurrentRow Is Nothing Then Exit Sub

        Dim currentCell As DataGridViewCell = Me.EntriesGrid.CurrentCell

        Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.timeCodePageNumber).Value += yOffset
        Me.EntriesGrid.CurrentRow.Cells(App.ConfigValues.linePosition).Value += yOffset

        Me.EntriesGrid.Refresh()
        LinesButton_Click(Nothing, Nothing)
        Application.DoEvents()
        Me.EntriesGrid.CurrentCell = currentCell
        Me.EntriesGrid.Focus()
    End Sub

    Private Sub LineUpMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LineUpMenuItem.Click
        lineUpDown(-5)
    End Sub

    Private Sub LineDownMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LineDownMenuItem.Click
        lineUpDown(5)
    End Sub

    Private Sub InsertLineMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertLineMenuItem.Click
        insertLine(-1)
    End Sub

    ''' <summary>
    ''' Copies the current row into a new table row shifted by iLinesNo lines, 40 pixels and 5
    ''' seconds per line, so -1 places it above and 1 below: y 600 at 03:10 with 1 gives y 640 at
    ''' 03:15. The id is cleared so the copy does not carry the original's, and the table is saved
    ''' at once.
    ''' </summary>
    Private Sub insertLine(iLinesNo As Integer)
        If Me.EntriesGrid.CurrentRow Is Nothing Then Exit Sub
        Dim iRowNo As Integer = Me.EntriesGrid.CurrentRow.Index
        Dim oldDr As DataRow = Me._Audio_Tracking_Details_OPENPDF.dt.Rows(iRowNo)

        Dim newDr As DataRow = Me._Audio_Tracking_Details_OPENPDF.dt.NewRow
        For iOldCols As Integer = 0 To Me._Audio_Tracking_Details_OPENPDF.dt.Columns.Count - 1
            newDr(iOldCols) = oldDr(iOldCols)
        Next

        Me.GetMaxId()
        newDr(App.ConfigValues.ObjectId) = DBNull.Value
        newDr(App.ConfigValues.timeCodePageNumber) += (40 * iLinesNo)
        newDr(App.ConfigValues.linePosition) += (40 * iLinesNo)
        newDr(App.ConfigValues.shastraNameInMp3Tags) = ConvertMiliSecToTimeCodeString(convertTimeCodeCsv(newDr(App.ConfigValues.shastraNameInMp3Tags)) + (5000 * iLinesNo))

        Me._Audio_Tracking_Details_OPENPDF.dt.Rows.Add(newDr)
        _Audio_Tracking_Details_OPENPDF.updateTableOverwriteChanges("")
        Me.EntriesGrid.Refresh()
        Call Me.RepaintButton_Click(Nothing, Nothing)

    End Sub

    Private Sub InsertNextLineMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertNextLineMenuItem.Click
        insertLine(1)
    End Sub

    ''' <summary>
    ''' A positive value shifts rows from the current one to the end; zero or negative shifts rows
    ''' from index 1 to the end. The grid is requeried because the updates went straight to the
    ''' database.
    ''' </summary>
    Private Sub ApplySecondsButton_Click(sender As System.Object, e As System.EventArgs) Handles ApplySecondsButton.Click
        If Me.EntriesGrid.CurrentRow Is Nothing Then
            MsgBox("Widen the window to show the last column to type the +/- time of the snippet starting from 0 minute")
            Exit Sub
        End If
        Dim iPlusTime As Integer = Val(Me.SecondsToAddBox.Text)
        If iPlusTime > 0 Then
            changeTime(iPlusTime)
        Else
            deductTime(iPlusTime)
        End If

        queryPages()

        MsgBox("Updated")

    End Sub

    ''' <summary>
    ''' Each mm:ss time gets the seconds added and is written to the grid cell and by an UPDATE
    ''' matching this file's rows by the old text, so rows sharing a time move together. Walking
    ''' forward suits a negative shift on ascending times: each new value is below every later row's
    ''' old value, so a later UPDATE cannot catch a row already shifted.
    ''' </summary>
    Private Sub deductTime(iNegativeSeconds As Integer)
        Dim strOldTime, strNewTime As String
        Dim totalRows As Integer = Me.EntriesGrid.Rows.Count - 1
        For ix As Integer = 1 To totalRows
            strOldTime = Me.EntriesGrid.Rows(ix).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString
            Dim TSOldTime As String() = strOldTime.Split(":")

            Dim ts As New TimeSpan(0, TSOldTime(0), TSOldTime(1))

            ts = ts.Add(New TimeSpan(0, 0, iNegativeSeconds))

            ' Flooring TotalMinutes keeps minutes past 59 instead of wrapping into hours, so 65:30
            ' stays 65:30.
            strNewTime = Format(System.Math.Floor(ts.TotalMinutes), "00") & ":" & Format(Val(ts.Seconds), "00")
            Me.EntriesGrid.Rows(ix).Cells(App.ConfigValues.shastraNameInMp3Tags).Value = strNewTime

            Dim sQ As String = "UPDATE " & App.ConfigValues.tbl_AudioTracking + " Set " & App.ConfigValues.shastraNameInMp3Tags & "='" & strNewTime & "' WHERE " & App.ConfigValues.shastraNameInMp3Tags & "='" & strOldTime & "' AND " & getMp3FileNameCriteria()

            _Audio_Tracking_Details_OPENPDF.del_Update_TableRecords(sQ, True)
        Next

    End Sub

    ''' <summary>
    ''' Same shift as deductTime, but from the last row back to the current one. With a positive
    ''' shift on ascending times a forward walk would collide: 03:10 and 03:15 shifted by 5 would
    ''' turn the first into 03:15, then the second UPDATE would move both to 03:20.
    ''' </summary>
    Private Sub changeTime(iNegativeSeconds As Integer)
        Dim strOldTime, strNewTime As String
        Dim totalRows As Integer = Me.EntriesGrid.Rows.Count - 1
        Dim CurrentRow As Integer = Me.EntriesGrid.CurrentRow.Index
        For ix As Integer = totalRows To CurrentRow Step -1
            strOldTime = Me.EntriesGrid.Rows(ix).Cells(App.ConfigValues.shastraNameInMp3Tags).Value.ToString
            Dim TSOldTime As String() = strOldTime.Split(":")

            Dim ts As New TimeSpan(0, TSOldTime(0), TSOldTime(1))

            ts = ts.Add(New TimeSpan(0, 0, iNegativeSeconds))

            strNewTime = Format(System.Math.Floor(ts.TotalMinutes), "00") & ":" & Format(Val(ts.Seconds), "00")
            Me.EntriesGrid.Rows(ix).Cells(App.ConfigValues.shastraNameInMp3Tags).Value = strNewTime

            Dim sQ As String = "UPDATE " & App.ConfigValues.tbl_AudioTracking + " Set " & App.ConfigValues.shastraNameInMp3Tags & "='" & strNewTime & "' WHERE " & App.ConfigValues.shastraNameInMp3Tags & "='" & strOldTime & "' AND " & getMp3FileNameCriteria()

            _Audio_Tracking_Details_OPENPDF.del_Update_TableRecords(sQ, True)
        Next
    End Sub

    Private Sub EntriesGrid_ColumnAdded(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles EntriesGrid.ColumnAdded, EntriesGrid.ColumnRemoved

    End Sub
End Class
End Namespace
