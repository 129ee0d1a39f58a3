' Shows an image from a table row in a second form when playback reaches certain elapsed times,
' and also handles the player form's keyboard shortcuts, seeking, mode changes and a combo refill.
' StartPlayback reads the interval box and _playbackPosition and tests the elapsed seconds. It
' then either loads a row's image into Form2, sharing _gathaNumber and _viewerScale with that
' display, or brings back the info panel. CloseDecisionOnKey closes Form2 again. ReadFileBytes and
' WriteFileBytes use VB file numbers with 1-based byte positions, and RebuildDataFiles uses them
' to rotate a file's bytes.
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports System.IO

Namespace App
    Partial Class PlayerForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs only while EnabledCheck is ticked. With interval 12, a position of 120000 ms gives
        ''' 120 s, which is 10 intervals with last digit 0, so the image is shown. A position of
        ''' 144000 ms gives 12 intervals with last digit 2, so the else branch runs instead.
        ''' </summary>
        Private Sub StartPlayback()
            Dim timing As Boolean = EnabledCheck.Checked
            If Not timing Then Exit Sub
            ' Val reads only the leading number in the box, so empty or non-numeric text gives 0,
            ' which is replaced by the 12-second default.
            _intervalSeconds = CInt(Val(IntTextBox.Text))
            If _intervalSeconds = 0 Then

                IntTextBox.Text = "12"
                _intervalSeconds = 12
            End If
            ' _playbackPosition is in milliseconds, and CInt rounds to the nearest whole second,
            ' with halves going to the even value.
            Dim Length As Integer = CInt(_playbackPosition / 1000)
            ' True when the seconds are an exact multiple of the interval, for example 36 with 12;
            ' false for 40.
            Dim firstDiv As Boolean = Int(Length / _intervalSeconds) = (Length / _intervalSeconds)

            ' Within the first 3 seconds the divisibility test is skipped. At 2000 ms, Length is
            ' 2, intval rounds to 0, and the last digit 0 shows the image.
            If _playbackPosition < 3000 Then
                firstDiv = True
            End If
            LogDebug("Size of the file :")

            ' Elapsed times from 31 to 74 seconds stop here before any other test, even exact
            ' multiples such as 36 or 60.
            If Length > 30 And Length < 75 Then


                LogDebug("Size of the file : is subject to probable decision !!!. 20% fee will be charged." & vbNewLine &
                       " Collect Rs . 10 extra.")



                Exit Sub
            End If
            If firstDiv = False Then
                LogDebug("File size is not multiple of 12 secs. Does not need to be timed. ")
                Exit Sub
            End If
            Dim intval As Integer
            ' The number of whole intervals elapsed; the division is exact unless the 3-second
            ' override applied.
            intval = CInt(Length / _intervalSeconds)


            ' Keeps the last decimal digit of intval, so 23 gives 23 - 20 = 3.
            Dim remainder As Double = intval - (Int(intval / 10) * 10)

            LogDebug("Multiples of 12 secs :" & remainder.ToString)
            ' Last digits 0, 1, 4 and 6 to 9 show the image; 2, 3 and 5 restore the info panel
            ' instead.
            If (remainder = 0) Or (remainder = 1) Or (remainder = 4) Or (remainder > 5) Then

                pSHOWFILEINFO.Hide()

                Dim r As New Random()
                Dim x As Integer = _gathaNumber
                Dim ct As Integer = 0

                ' This makes up to five draws for a row other than the current one, so after the
                ' fifth it can still be the same row. With an empty table every draw gives 0.
                Do While _gathaNumber = x And ct < 5
                    ct = ct + 1
                    _gathaNumber = r.Next(0, _pageTable.Rows.Count)
                Loop

                Dim Condition As Boolean
                ' The random row stays when the position is before 108000 ms or when the playing
                ' file equals the database path, compared without case. Otherwise the first row
                ' whose FILENAME matches the fixed name replaces it, and if no row matches, the
                ' random row stays.
                Condition = _playbackPosition < 108000.0 Or _player.filename.ToUpper() = _databasePath.ToUpper()
                If Not Condition Then
                    Dim I As Integer
                    For I = 0 To _pageTable.Rows.Count - 1
                        If _pageTable.Rows(I).Item("FILENAME") = "21102.XXX" Then
                            _gathaNumber = I
                            Exit For
                        End If
                    Next
                End If
                LogDebug(" Decision file found. Sending likely decision visually also.")


                frmVCDPlayer.Hide()

                If Form2.Visible = False Then
                    Form2.Visible = True
                    Form2.Enabled = True

                End If

                LogDebug("finding file at1. Row no. =")
                Form2.ImageViewer.AutoZoom = AutoZoomMode.BestFit
                ' The text box receives the chosen row index, not a file name.
                Form2.txtFilename.Text = Trim(_gathaNumber)
                Form2.txtFilename.Focus()


                Form2.WindowState = FormWindowState.Maximized

                Try
                    ' The row's Filedata column must hold a byte array, and the Atalasoft image is
                    ' decoded from those bytes.
                    Dim data() As Byte = CType(_pageTable.Rows(_gathaNumber)("Filedata"), Byte())

                    Form2.ImageViewer.Image = AtalaImage.FromByteArray(data)
                Catch ex As Exception

                End Try

                ' _viewerScale holds a size ratio here. A form 800 high with a viewer 600 high
                ' gives 1.33, so both viewer sides grow by a third.
                _viewerScale = Form2.Height / Form2.ImageViewer.Height

                Form2.ImageViewer.AutoZoom = AutoZoomMode.BestFit
                ' The scaled sizes are Doubles assigned to Integer properties, so the implicit
                ' conversion rounds them.
                Form2.ImageViewer.Height = Form2.ImageViewer.Height * _viewerScale
                Form2.ImageViewer.Width = Form2.ImageViewer.Width * _viewerScale

                LogDebug("Form2 should be showing image. Decision here. Press Escape Key to close Decision Image")

                Exit Sub
            Else
                ' In this branch the VCD form is hidden whatever happens next. The info panel
                ' returns and Form2 is hidden only when SharedState reports loaded.
                frmVCDPlayer.Hide()
                LogDebug("VIDEO PLAYING - NOT SUITABLE FOR DECISION")

                If SharedState.IsLoaded Then

                    pSHOWFILEINFO.Show()
                    LogDebug("Showing frmpLAYER")
                    Form2.Hide()
                End If


            End If

        End Sub

        ''' <summary>
        ''' Key codes 32, 13 and 27 are Space, Enter and Escape; any other key leaves the image form
        ''' open.
        ''' </summary>
        Public Sub CloseDecisionOnKey()
            If _pressedKeyCode = 32 Or _pressedKeyCode = 13 Or _pressedKeyCode = 27 Then
                Form2.Visible = False
                Me.Visible = True
                Me.Enabled = True
                Exit Sub
            End If
        End Sub

        ''' <summary>
        ''' Each listed letter, in either case, runs its action and returns 0, while any other
        ''' character returns its own code from Asc. The letter a is consumed with no action.
        ''' </summary>
        Public Function RunShortcutKey() As Short

            Dim key As Short
            key = Asc(_pressedKey)
            Select Case LCase(_pressedKey)

                Case "a"
                    key = 0

                Case "k"
                    Mrewind_Click(Nothing, Nothing)
                    key = 0

                Case "s"
                    Mbackward_Click(Nothing, Nothing)
                    key = 0

                Case "j"
                    OnStopClick(Nothing, Nothing)
                    key = 0

                Case "d"
                    Pause_Click(Nothing, Nothing)
                    key = 0

                Case "l"
                    mforward_Click(Nothing, Nothing)
                    key = 0

                Case "f"
                    Madvance_Click(Nothing, Nothing)
                    key = 0
                Case "h"
                    Mquit_Click(Nothing, Nothing)
                    key = 0
                Case "e"
                    CloseAll_Click(Nothing, Nothing)
                    key = 0
                Case "g"
                    ExitApp_Click(Nothing, Nothing)
                    key = 0
                ' Seeks to the start, then reopens and plays the current file, which also starts
                ' the timer if it was off.
                Case "b"
                    _player.SetPosition(0)
                    PlayCurrentMedia()
                    key = 0
                Case "q"
                    StopPlayback_Click(Nothing, Nothing)
                    key = 0
                Case "t"
                    exitall_Click(Nothing, Nothing)
                    key = 0
                Case "u"
                    OnNextClick(Nothing, Nothing)
                    key = 0
                Case "p"
                    OnPreviousItemClick(Nothing, Nothing)
                    key = 0
                ' Unless _ignoreErrors is set, automatic timing and _diffAudio are switched off
                ' before the reset.
                Case "o"
                    If _ignoreErrors = False Then
                        _autoTimeEnabled = False
                        _diffAudio = False
                    End If


                    ResetPlayback_Click(Nothing, Nothing)
                    key = 0
                Case "i"
                    ShowMixer()
                    key = 0

            End Select

            Return key

        End Function

        ''' <summary>
        ''' Moves the first 30000 bytes of xx.txt to its end. A 50000-byte file first grows to 80000
        ''' bytes by appending those bytes. Bytes 30001 to 80000 are then read and the file is
        ''' rewritten with only them, leaving the old 20000-byte tail followed by the 30000-byte
        ''' head. This holds for files longer than 30000 bytes.
        ''' </summary>
        Private Sub RebuildDataFiles()
            Dim SortArray() As Byte
            SortArray = ReadFileBytes(My.Application.Info.DirectoryPath & "\xx.txt", 1, 30000)
            ' With deleteFirst False the file is kept, and with no start given the bytes are
            ' appended at its end.
            WriteFileBytes(My.Application.Info.DirectoryPath & "\xx.txt", SortArray, , False)
            SortArray = ReadFileBytes(My.Application.Info.DirectoryPath & "\xx.txt", 30001, -1)
            WriteFileBytes(My.Application.Info.DirectoryPath & "\xx.txt", SortArray)

        End Sub

        ''' <summary>
        ''' Positions are 1-based byte offsets. With ending = -1 the array covers the rest of the
        ''' file, LOF - starting + 1 bytes. Otherwise it holds ending bytes counted from starting,
        ''' so ending is an end position only when starting is 1.
        ''' </summary>
        Private Function ReadFileBytes(ByVal fileName As String, Optional ByVal starting As Integer = 1, Optional ByVal ending As Integer = -1) As Byte()


            Dim returnedByteArray() As Byte
            Dim fileNumber As Short
            fileNumber = FreeFile()


            FileOpen(fileNumber, fileName, OpenMode.Binary)

            If ending = -1 Then
                ReDim returnedByteArray(LOF(fileNumber) - starting)
            Else
                ReDim returnedByteArray(ending - 1)
            End If
            FileGet(fileNumber, returnedByteArray, starting)


            FileClose(fileNumber)

            Return returnedByteArray
        End Function

        ''' <summary>
        ''' By default an existing file is deleted first, so data becomes the whole file. A start of
        ''' -1 writes at LOF + 1, which appends to whatever remains.
        ''' </summary>
        Private Function WriteFileBytes(ByVal fileName As String, ByRef data() As Byte, Optional ByVal starting As Integer = -1, Optional ByVal deleteFirst As Boolean = True) As Object

            Dim fileNumber As Short
            fileNumber = FreeFile()

            If deleteFirst And Not Dir(fileName, FileAttribute.Normal) = "" Then Kill(fileName)
            FileOpen(fileNumber, fileName, OpenMode.Binary)

            If starting = -1 Then

                FilePut(fileNumber, data, LOF(fileNumber) + 1)
            Else

                FilePut(fileNumber, data, starting)

            End If

            FileClose(fileNumber)

        End Function

        ''' <summary>
        ''' Starts the timer at 1000 ms intervals if it was off, then reopens _player.filename and
        ''' plays it. With both timing and auto-advance ticked, _currentGathaIndex is reset to 0
        ''' before OpenPdfViewer runs.
        ''' </summary>
        Private Sub PlayCurrentMedia()

            If Not PlaybackTimer.Enabled Then
                PlaybackTimer.Enabled = True
                PlaybackTimer.Start()
                PlaybackTimer.Interval = 1000
            End If

            _player.Open(_player.filename)
            _player.Play()


            If Me.EnabledCheck.Checked And Me.AutoAdvanceCheck.Checked Then
                _currentGathaIndex = 0
                OpenPdfViewer()
            End If

        End Sub

        ''' <summary>
        ''' Steps forward and then back, blocking the UI thread for 20 ms between the two steps.
        ''' </summary>
        Private Sub NudgePlayback()

            mforward_Click(Nothing, Nothing)
            Threading.Thread.Sleep(20)
            Mrewind_Click(Nothing, Nothing)

        End Sub

        Private Sub SeekOnScroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ScrollBar.Scroll
            Try
                If _player.GetSongLenght <> 0 Then
                    ' The scroll value is taken as a percentage. A length of 240000 at value 50
                    ' gives 120000.
                    Dim percent As Double = Convert.ToDouble(ScrollBar.Value) / 100
                    Dim songlength As Int32 = _player.GetSongLenght
                    Dim newpos As Integer = CInt(songlength * percent)
                    _player.SetPosition(newpos)
                Else
                    ' With no known length the scroll bar snaps back to 0 and no seek happens.
                    ScrollBar.Value = 0
                End If
            Catch ex As Exception
                ExceptionMessageBox.exMessage(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Plays on TertiaryPlayer, which is separate from _player; a missing file is skipped
        ''' without any message.
        ''' </summary>
        Private Sub PlayFile(ByVal fileName As String)
            If Not File.Exists(fileName) Then Exit Sub

            TertiaryPlayer.Open(fileName)
            TertiaryPlayer.Play()

        End Sub

        ''' <summary>
        ''' Ignored until _isInitialized is set. Switching radio buttons raises CheckedChanged on
        ''' both the old and the new button, so UpdatePlaybackDisplay can run twice per switch.
        ''' </summary>
        Private Sub OnModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstOptionButton.CheckedChanged, ModeRadioSecond.CheckedChanged, ModeRadioThird.CheckedChanged
            If Not _isInitialized Then Exit Sub

            ' This late-bound test reduces to the sender's Enabled property.
            If sender.Enabled And True Then
                UpdatePlaybackDisplay()

            End If



        End Sub

        Public Sub Fill_series()
            ' Val gives 0 for no selection or for non-numeric text, and in that case the combo is
            ' left unchanged.
            If Val(BookCombo.SelectedValue) = 0 Then Exit Sub
            ' The folder filter is built from Val of the selected value, so only its numeric form
            ' is inserted into the second query.
            fillCombo_Single("select * from tblsong where ((folder=''))", SecondaryCombo, "Code", "file_title", "", "select * from tblfolder where folder ='" & CStr(Val(BookCombo.SelectedValue)) & "' and ((format = 1 ))")
            ' The single-line If binds both statements to Then. With fewer than two items the
            ' combo is disabled and the method returns; otherwise the combo is enabled.
            If SecondaryCombo.Items.Count < 2 Then SecondaryCombo.Enabled = False : Exit Sub Else SecondaryCombo.Enabled = True


        End Sub


    End Class


End Namespace
