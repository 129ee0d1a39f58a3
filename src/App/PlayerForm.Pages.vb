' Moves a highlight through page images as playback advances, driven by the rows of FileGrid.
' FollowPlaybackPosition reads the current row's image number, line height and top, and loads the
' page through TryLoadPageImages when that image differs from _shownImageNo. It then slides the
' PreviewViewer selection toward the row's Y and crops that area into PageViewer.
' TryLoadPageImages leaves the text margins in LeftMarginTextBox and TextWidthTextBox, which
' FollowPlaybackPosition reads back as the highlight's X and width. Positions below
' SharedState.ScaleFactor go to ShowRandomPage instead, and _shownImageNo set to -99 forces a
' reload on the next real row.
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.ImageProcessing.Channels
Imports PravachanPlayer

Namespace App
Partial Class PlayerForm
    Inherits Form

    ''' <summary>
    ''' Loads the page for ImageTagIndex into the preview, applies the invert and background
    ''' settings, and stores the text margins for FollowPlaybackPosition to read back. Returns False when no
    ''' page matches.
    ''' </summary>
    Private Function TryLoadPageImages(ByVal ImageTagIndex As Integer) As Boolean
        Dim startRow, totRows As Integer
        Dim pageBytes As Byte()

        pageBytes = PageUtilities.extractPagesFromMDF(ImageTagIndex, startRow, totRows)

        ' Hiding ImageViewer and collapsing the lower panel happen before the branch, so both
        ' outcomes start from the same layout.
        _openPdfForm.ImageViewer.Visible = False

        _openPdfForm.LowerSplitter.Panel2Collapsed = True

        ' When no page matches, both viewers show the document image. _shownImageNo becomes -99,
        ' which never equals a positive imageNo, so the next row always reloads.
        If pageBytes Is Nothing Then
            _openPdfForm.PreviewViewer.Image = AtalaImage.FromByteArray(PageUtilities.DocumentBytes)
            _openPdfForm.PageViewer.Image = AtalaImage.FromByteArray(PageUtilities.DocumentBytes)
            _shownImageNo = -99

            Return False
        Else

            _openPdfForm.setSelectionPositions()

            ' Val gives 0 for empty or non-numeric text, so such text, or any value of 0 or less,
            ' becomes 2 before it is used as the selection pen width.
            If Val(_openPdfForm.FormatComboBox.Text) <= 0 Then
                _openPdfForm.FormatComboBox.Text = 2
            End If
            _openPdfForm.PageViewer.Selection.Pen.Width = Val(_openPdfForm.FormatComboBox.Text)
            _openPdfForm.PreviewViewer.Image = AtalaImage.FromByteArray(pageBytes)

            ' When SettingsMenuItem is checked, the preview is inverted and both viewers get black
            ' backgrounds; otherwise they and SettingsGroup turn white. The margins below are
            ' measured afterwards, on the image as shown.
            If _openPdfForm.SettingsMenuItem.Checked Then
                _openPdfForm.PreviewViewer.ApplyCommand(_invertCommand)
                _openPdfForm.PreviewViewer.BackColor = Color.Black
                _openPdfForm.PageViewer.BackColor = Color.Black

            Else
                _openPdfForm.PageViewer.BackColor = Color.White
                _openPdfForm.SettingsGroup.BackColor = Color.White
                _openPdfForm.PreviewViewer.BackColor = Color.White
            End If
            Dim marginForm As New frmInsLeftAndRightMargin
            Dim leftMargin, rightMargin As Integer
            leftMargin = marginForm.getLeftMarginInImageEdit(_openPdfForm.PreviewViewer)
            rightMargin = marginForm.getRightMarginInImageEdit(_openPdfForm.PreviewViewer)

            ' Converts the right edge into a width, for example left 40 and right 560 give 520.
            ' FollowPlaybackPosition uses these as the X and width of the highlight rectangle.
            rightMargin = rightMargin - leftMargin


            _openPdfForm.LeftMarginTextBox.Text = leftMargin.ToString
            _openPdfForm.TextWidthTextBox.Text = rightMargin.ToString

            Return True


        End If


    End Function
    ''' <summary>
    ''' Returns early when there is no current row, no positive image number, or a fill cell that is
    ''' False. Otherwise it either shows a random page or steps the highlight to the current row's
    ''' position.
    ''' </summary>
    Private Sub FollowPlaybackPosition(ByVal positionMinutes As Double)
        If _openPdfForm.FileGrid.CurrentRow Is Nothing Then Exit Sub

        ' Checking ShowAllCheckBox turns auto advance off, which later forces a direct jump
        ' whenever EnabledCheck is checked.
        If _openPdfForm.ShowAllCheckBox.Checked Then AutoAdvanceCheck.Checked = False

        Logger.debugLog("getMultipleImagesWith3Lines - tb:" + positionMinutes.ToString)
        UpdateCurrentRow()

        Logger.debugLog("getMultipleImagesWith3Lines - after clearRubberBands")
        Dim imageNo As Integer = Val(_openPdfForm.FileGrid.CurrentRow.Cells("imageNoColumn").Value.ToString)
        ' A row without its own image number reuses the image already shown, so a 0 row after
        ' image 7 keeps image 7. startBook below still reads 0, though, so no highlight moves for
        ' that row.
        If imageNo <= 0 Then
            imageNo = _shownImageNo
        End If


        If imageNo <= 0 Then
            Exit Sub
        End If


        ' A DBNull fill cell is written back as False, and rows whose fill is False are skipped
        ' entirely.
        If _openPdfForm.FileGrid.CurrentRow.Cells("fillColumn").Value Is DBNull.Value Then
            _openPdfForm.FileGrid.CurrentRow.Cells("fillColumn").Value = False
        End If
        If _openPdfForm.FileGrid.CurrentRow.Cells("fillColumn").Value = False Then
            Exit Sub
        End If

        Logger.debugLog("getMultipleImagesWith3Lines - positionMinutes:" + positionMinutes.ToString)

        ' Positions below SharedState.ScaleFactor do not follow any row: a random page is shown
        ' and _shownImageNo is cleared, so the next real row reloads.
        If positionMinutes < SharedState.ScaleFactor Then

            Logger.debugLog("getMultipleImagesWith3Lines - showing random page")
            showPDF1()
            _shownImageNo = -99

            ShowRandomPage()
            _openPdfForm.LowerSplitter.Panel2Collapsed = True
            _openPdfForm.PageViewer.Selection.Cancel()

            _shownImageNo = -99

            Logger.debugLog("getMultipleImagesWith3Lines - Exiting as fileindex + tb > noOfPages")
            Exit Sub
        End If

        Logger.debugLog("getMultipleImagesWith3Lines - Entering IF top.Images > 0 ")
        If imageNo > 0 Then

            ' The page is decoded only when the image changes; when no page matches,
            ' TryLoadPageImages has already put the document image in both viewers.
            If imageNo <> _shownImageNo Then
                If Not TryLoadPageImages(imageNo) Then

                    Exit Sub
                End If
            End If
            Logger.debugLog("getMultipleImagesWith3Lines - Entering If imageIndex <> oldpageindex ")

            Dim fromPosTop As Integer
            Dim fromPosBottom As Integer
            Dim toPosTop As Integer
            Dim step1 As Integer
            Dim step2 As Integer

            Dim startBook As Integer
            Dim lineHeight As Integer

            startBook = Val(_openPdfForm.FileGrid.CurrentRow.Cells("imageNoColumn").Value.ToString)
            lineHeight = Val(_openPdfForm.FileGrid.CurrentRow.Cells("lineColumn").Value.ToString)
            toPosTop = Val(_openPdfForm.FileGrid.CurrentRow.Cells("topColumn").Value.ToString)

            ' The start of the context band is the top of the row two above, but only when that
            ' row is on the same image; otherwise the band starts at the current top.
            If _openPdfForm.FileGrid.CurrentRow.Index > 1 AndAlso Val(_openPdfForm.FileGrid.Rows(_openPdfForm.FileGrid.CurrentRow.Index - 2).Cells("imageNoColumn").Value.ToString) = imageNo Then
                fromPosTop = Val(_openPdfForm.FileGrid.Rows(_openPdfForm.FileGrid.CurrentRow.Index - 2).Cells("topColumn").Value.ToString)
            Else
                fromPosTop = toPosTop

            End If

            ' The end of the band is the top of the next row when it exists and is on the same
            ' image. Otherwise it falls back to the current top.
            If _openPdfForm.FileGrid.CurrentRow.Index > 0 AndAlso _openPdfForm.FileGrid.CurrentRow.Index + 1 < _openPdfForm.FileGrid.RowCount AndAlso Val(_openPdfForm.FileGrid.Rows(_openPdfForm.FileGrid.CurrentRow.Index + 1).Cells("imageNoColumn").Value.ToString) = imageNo Then
                fromPosBottom = Val(_openPdfForm.FileGrid.Rows(_openPdfForm.FileGrid.CurrentRow.Index + 1).Cells("topColumn").Value.ToString)
            Else
                fromPosBottom = toPosTop
            End If
            ' A start below the current top, which can happen when rows are not in page order, is
            ' clamped to 0.
            If fromPosTop > toPosTop Then
                fromPosTop = 0
            End If
            Logger.debugLog("getMultipleImagesWith3Lines- before variables initiation:")
            ' The PageViewer marker is a strip two pixels high across the full image width.
            step2 = 2

            SharedState.debugQuick("step1 : " + startBook.ToString + " : currentPage: " + _player.currentPositionString)
            If startBook > 0 Then
                Dim posY As Integer

                ' These values come from TryLoadPageImages. A width of 0 (empty or non-numeric
                ' text) falls back to the whole image width.
                Dim leftMargin As Integer = Val(_openPdfForm.LeftMarginTextBox.Text)
                Dim textWidth As Integer = Val(_openPdfForm.TextWidthTextBox.Text)
                If textWidth = 0 Then
                    textWidth = _openPdfForm.PreviewViewer.Image.Width
                End If

                Dim move As Integer = 0
                ' posY is how far the target row lies below the current preview selection; a
                ' negative value means the target is above it.
                posY = startBook - _openPdfForm.PreviewViewer.Selection.Bounds.Y
                ' The first matching case wins. For example, 0–199 and above 500 give 4, 10 or 20,
                ' 201–500 gives 5 only on the same image and -1 otherwise, below 0 gives -1, and
                ' exactly 200 falls to the Else case and gives 2.
                Select Case posY
                    Case 0 To 50

                        step1 = 4
                    Case 51 To 100
                        step1 = 4
                    Case 101 To 199
                        step1 = 10
                    Case Is > 500
                        step1 = 20
                    Case Is > 200
                        If _shownImageNo = imageNo Then
                            step1 = 5
                        Else
                            step1 = -1
                        End If


                    Case Is < 0
                        step1 = -1
                    Case Else
                        step1 = 2
                End Select

                ' Every step above 2 collapses to 11, so only 2 and -1 survive from the table
                ' besides 11.
                If step1 > 2 Then
                    step1 = 11
                End If

                ' With auto advance off and EnabledCheck on, the highlight jumps straight to the
                ' row instead of sliding.
                If AutoAdvanceCheck.Checked = False And EnabledCheck.Checked = True Then
                    step1 = -1
                End If


                SharedState.debugQuick("step1 : " + step1.ToString + " : currentPage: " + _player.currentPositionString)

                If step1 > 0 Then
                    Dim step0 As Integer

                    ' The loop slides the selection down in steps. For example, with Y 100,
                    ' startBook 180 and step 11, step0 runs 100, 111, …, 177 and stops there
                    ' because 188 passes 180.
                    For step0 = _openPdfForm.PreviewViewer.Selection.Bounds.Y To startBook Step step1
                        move = move + 1
                        ' move is the distance still left to the target, such as 80 at step0 100.
                        ' It shifts the PageViewer strip and band by the same amount.
                        move = startBook - step0

                        SharedState.debugQuick("MoveUp : " + move.ToString + " : currentPage: " + _player.currentPositionString)

                        Dim rect1 As New Rectangle(leftMargin, step0, textWidth, lineHeight)

                        LogDebug(_openPdfForm.PreviewViewer.Selection.Bounds.ToString + " changing to " + rect1.ToString)
                        _openPdfForm.PreviewViewer.Selection.Bounds = rect1


                        disp3Lines(_openPdfForm.PageViewer, fromPosTop, fromPosBottom, step1)
                        Dim rect2 As New Rectangle(0, toPosTop + move, _openPdfForm.PreviewViewer.Image.Width, step2)
                        Try
                            ' A new crop is made only when the preview selection differs from the
                            ' last cropped bounds or the strip has moved. This avoids re-cropping
                            ' on frames that look the same.
                            If (_displayBounds <> _openPdfForm.PreviewViewer.Selection.Bounds) Or (_openPdfForm.PageViewer.Selection.Bounds.Y <> rect2.Y) Then
                                _displayBounds = _openPdfForm.PreviewViewer.Selection.Bounds

                                SharedState.debugQuick("image width: " & _openPdfForm.PreviewViewer.Image.Width & " : currentPage: ")

                                _openPdfForm.PageViewer.Image = frmOpenPDF.myCropFromGivenRect(_displayBounds, _openPdfForm.PreviewViewer.Image.Clone)
                                _openPdfForm.PreviewViewer.Selection.Bounds = _displayBounds
                                _cropErrorState = -1

                            End If
                        Catch ex As Exception
                            ' If cropping fails, PageViewer shows the whole preview page instead
                            ' of the cut-out.
                            _openPdfForm.PageViewer.Image = DirectCast(_openPdfForm.PreviewViewer.Image.Clone(), AtalaImage)
                        End Try

                        ' A successful crop sets _cropErrorState to -1, which forces the strip and
                        ' band to be placed again even when their Y is unchanged.
                        If (_openPdfForm.PageViewer.Selection.Bounds.Y <> rect2.Y) Or _cropErrorState = -1 Then

                            _openPdfForm.PageViewer.Selection.Bounds = rect2
                            disp3Lines(_openPdfForm.PageViewer, fromPosTop + move, fromPosBottom + move, step1)

                            If _openPdfForm.ImageViewer.Visible Then
                                _openPdfForm.PageViewer.AutoZoom = AutoZoomMode.BestFitShrinkOnly
                            Else
                                _openPdfForm.PageViewer.AutoZoom = AutoZoomMode.FitToWidth
                            End If
                        End If
                        ' Only intermediate steps farther than one step from the target are
                        ' repainted here; the final state is painted after the branch.
                        If startBook - step0 > step1 Then
                            _openPdfForm.PageViewer.Refresh()
                        End If
                    Next
                Else

                    ' This is the direct jump: the selection is placed at the target in one move,
                    ' and the strip sits at the row's own top with no offset.
                    Dim rect1 As New Rectangle(leftMargin, startBook, textWidth, lineHeight)

                    _openPdfForm.PreviewViewer.Selection.Bounds = rect1

                    Dim rect2 As New Rectangle(0, toPosTop, _openPdfForm.PreviewViewer.Image.Width, step2)

                    Try
                        If (_displayBounds <> _openPdfForm.PreviewViewer.Selection.Bounds) Or (_openPdfForm.PageViewer.Selection.Bounds.Y <> rect2.Y) Then
                            _openPdfForm.PageViewer.Image = frmOpenPDF.myCropFromGivenRect(_openPdfForm.PreviewViewer.Selection.Bounds, _openPdfForm.PreviewViewer.Image.Clone)
                            _displayBounds = _openPdfForm.PreviewViewer.Selection.Bounds
                            _cropErrorState = -1
                        End If

                    Catch ex As Exception
                        _openPdfForm.PageViewer.Image = DirectCast(_openPdfForm.PreviewViewer.Image.Clone(), AtalaImage)

                    End Try


                    If (_openPdfForm.PageViewer.Selection.Bounds.Y <> rect2.Y) Or _cropErrorState = -1 Then


                        _openPdfForm.PageViewer.Selection.Bounds = rect2
                        disp3Lines(_openPdfForm.PageViewer, fromPosTop, fromPosBottom, step1)
                        If _openPdfForm.ImageViewer.Visible Then
                            _openPdfForm.PageViewer.AutoZoom = AutoZoomMode.BestFitShrinkOnly
                        Else
                            _openPdfForm.PageViewer.AutoZoom = AutoZoomMode.FitToWidth
                        End If
                    End If

                End If
                ' After positioning, the cut line is stripped from the top and the view is
                ' repainted. Focus then returns to Text1 only while playing and while
                ' propertyGrid1 is hidden.
                SharedState.removeCutLineFromTop(_openPdfForm.PageViewer)
                _openPdfForm.PageViewer.Refresh()
                showPDF1()

                If _openPdfForm.propertyGrid1.Visible Then
                Else
                    If _player.IsPaused = False Then
                        _openPdfForm.Text1.Focus()
                    End If
                End If

            End If

            ' Recording the image shown lets the next call skip reloading when the row stays on
            ' the same page.
            _shownImageNo = imageNo

        Else
            Logger.debugLog("getMultipleImagesWith3Lines - no image for current row")
            LogDebug("no image for current row")
            _openPdfForm.PreviewViewer.Image = AtalaImage.FromByteArray(PageUtilities.DocumentBytes)
            _openPdfForm.PageViewer.Image = AtalaImage.FromByteArray(PageUtilities.DocumentBytes)
            _shownImageNo = -99
        End If

    End Sub

    Sub disp3Lines(ByRef WorkspaceViewer1 As WorkspaceViewer, ByRef top1 As Integer, ByRef bot1 As Integer, ByVal step1 As Integer)

    End Sub
    ''' <summary>
    ''' Shows a random stored page in both viewers, but only on one call in every five.
    ''' </summary>
    Private Sub ShowRandomPage()
        LoadPageTable()

        ' The first call (counter 0) shows a page. The next four calls only count, and the fifth
        ' resets the counter to 0, so the sixth call shows a page again.
        If _randomPageCalls = 0 Then
            _randomPageCalls = _randomPageCalls + 1
        Else
            _randomPageCalls = _randomPageCalls + 1
            If _randomPageCalls >= 5 Then
                _randomPageCalls = 0
            End If

            Exit Sub
        End If

        Dim r As New Random

        ' The upper bound of Next is exclusive, so the index always names an existing row of
        ' _pageTable.
        Dim imageIndex As Integer = r.Next(0, _pageTable.Rows.Count)

        Dim pageBytes As Byte() = _pageTable.Rows(imageIndex)("imagedata")
        Try
            _openPdfForm.PreviewViewer.Image = AtalaImage.FromByteArray(pageBytes)
            _openPdfForm.PageViewer.Image = AtalaImage.FromByteArray(pageBytes)
        Catch ex As Exception
        End Try
        _openPdfForm.Focus()

    End Sub

End Class
End Namespace
