' Controls audio playback of a single file through the Windows MCI string interface in winmm.dll,
' with every command addressed to one device opened under the alias MP3. Open closes any earlier
' device before opening the new file, then retries with an explicit MPEGVideo type if needed;
' Play, Pause, Stop, SetPosition and gotoLastPosition then drive that same alias. Status queries
' share one reply buffer, and the position and length readers ask for the mode first, reporting 0
' unless the device is paused or playing. Volume, balance and mute properties keep their last
' accepted values in fields and send setaudio commands, and their getters return those fields
' rather than asking the device. Pause and Stop also read and write a paused flag on
' SharedState.MainWindow, so their behaviour depends on that shared state as well as on this
' object.
Imports System.IO
Imports App

Namespace PravachanPlayer
Public Class htnPlayer
    Private rand As Random = New Random
    ''' <summary>
    ''' Sends one MCI command string and returns 0 on success or an MCI error code. Any text reply
    ''' is copied into the buffer, up to the given length; callers that expect no reply pass Nothing
    ''' and 0.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("winmm.dll")> _
    Private Shared Function mciSendString(ByVal lpstrCommand As String, _
    ByVal lpstrReturnString As System.Text.StringBuilder, _
    ByVal uReturnLength As Integer, _
    ByVal hwndCallback As IntPtr) _
    As Integer
    End Function
    ''' <summary>
    ''' Looks up the text for an MCI error code, returning nonzero when it finds one and zero
    ''' otherwise.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("winmm.dll")> _
    Public Shared Function mciGetErrorString(ByVal errCode As Integer, _
    ByVal errMsg As System.Text.StringBuilder, ByVal buflen As Integer) _
    As Integer
    End Function
    Dim returnData As System.Text.StringBuilder = New _
    System.Text.StringBuilder(128)
    ''' <summary>
    ''' Shared reply buffer for every status query. Each query overwrites it, so a value must be
    ''' parsed before the next query runs.
    ''' </summary>
    Dim ReplyString As New System.Text.StringBuilder(128)
    ''' <summary>
    ''' Return code of the most recent MCI call that stored it; zero means success. Many calls here
    ''' discard their result instead of storing it.
    ''' </summary>
    Private mPlayerError As Integer
    ''' <summary>
    ''' Scratch text for the command being built, overwritten by nearly every member.
    ''' </summary>
    Private mciCommand As String
    Private mPlayerVolumeRight As Integer
    Private mPlayerVolumeLeft As Integer
    Private mPlayerVolumeMiddle As Integer
    Private mPlayerVolumeTreble As Integer
    Private mPlayerVolumeBass As Integer
    Private mPlayerBalance As Integer
    ''' <summary>
    ''' Set by Open. The volume, treble and bass setters ignore new values while it is False, and
    ''' nothing in this class clears it.
    ''' </summary>
    Private mPlayerOpen As Boolean
    Private mPlayerMuteAll As Boolean
    Private mPlayerMuteLeft As Boolean
    Private mPlayerMuteRight As Boolean
    ''' <summary>
    ''' Local pause flag kept by Pause, Stop and StopNew; it is never read back from the device.
    ''' </summary>
    Private mPlayerPaused As Boolean
    Private mPlayerWaiting As Boolean
    ''' <summary>
    ''' Path from the most recent Open call, stored after the first open attempt whether or not that
    ''' attempt succeeded.
    ''' </summary>
    Public filename As String = ""
    ' MCI command text for the device opened under the alias MP3 (times in milliseconds).
    Private Const sQueryInfo As String = ""
    Private Const sEmpty As String = ""
    ''' <summary>
    ''' Ends with an opening quote; Open appends the path and a closing quote, so a path containing
    ''' spaces stays one argument.
    ''' </summary>
    Private Const sFileOpen As String = "open """
    Private Const sfileClose As String = "close MP3"
    ' Sent alone, it plays from the start; a position appended to it reads as the same number.
    Private Const sPlayFrom As String = "play MP3 from 0"
    ''' <summary>
    ''' Followed by a start position, " TO " and an end position.
    ''' </summary>
    Private Const sPlayFromTo As String = "play MP3 from "
    Private Const sPause As String = "pause MP3"
    Private Const sResume As String = "resume MP3"
    Private Const sStop As String = "stop MP3"
    Private Const sMode As String = "status MP3 mode"
    ''' <summary>
    ''' Mode replies that the Is functions compare against, by exact length and text.
    ''' </summary>
    Private Const sModePlaying As String = "playing"
    Private Const sModePaused As String = "paused"
    Private Const sModeStopped As String = "stopped"
    Private Const sModeopen As String = "open"
    Private Const sPosition As String = "status MP3 position"
    Private Const sLength As String = "status MP3 length"
    ''' <summary>
    ''' Followed by a level from 0 to 1000 that applies to both channels.
    ''' </summary>
    Private Const sVolumeLevel As String = "setaudio MP3 volume to "
    Private Const sSndLR As String = "setaudio MP3 "
    Private Const sSndL As String = "setaudio MP3 left "
    Private Const sSndR As String = "setaudio MP3 right "
    ''' <summary>
    ''' Appended after a channel prefix to switch that channel off or on.
    ''' </summary>
    Private Const sMute As String = "off"
    Private Const sUnmute As String = "on"
    ''' <summary>
    ''' Inserted between a channel prefix and "Volume to", e.g. "setaudio MP3 right bass Volume to
    ''' 400".
    ''' </summary>
    Private Const sBass As String = "bass "
    Private Const sTrebel As String = "treble "
    '''<summary>
    '''writes error message in msg corresponding to errCode returned from our mci calls
    '''</summary>
    '''<param name="errCode"></param>
    Private Function errorMessage(ByVal errCode As Integer) As String
        Dim msg As String
        Dim errMsg As System.Text.StringBuilder = _
        New System.Text.StringBuilder(255)
        ' A zero result means no text was found, so the code itself goes into the message; code
        ' 999 yields "Internal MCI Error 999".
        If mciGetErrorString(errCode, errMsg, errMsg.Capacity) = 0 Then
            msg = "Internal MCI Error " + CType(errCode, String)
        Else
            msg = errMsg.ToString()
        End If
        Return msg
    End Function
    ''' <summary>
    ''' Unlike the volume setters, the mute setters send their command even when nothing is open.
    ''' The MCI result is discarded and the stored flag changes anyway, and the getter returns that
    ''' flag, not device state.
    ''' </summary>
    Public Property MuteAll() As Boolean
        Get
            Return mPlayerMuteAll
        End Get
        Set(ByVal Value As Boolean)
            mPlayerMuteAll = Value
            If mPlayerMuteAll Then
                mciCommand = sQueryInfo + sSndLR + sMute
                mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            Else
                mciCommand = sQueryInfo + sSndLR + sUnmute
                mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same rule as MuteAll but for the left channel only; muting one channel does not touch
    ''' MuteAll or the other channel's flag.
    ''' </summary>
    Public Property MuteLeft() As Boolean
        Get
            Return mPlayerMuteLeft
        End Get
        Set(ByVal Value As Boolean)
            mPlayerMuteLeft = Value
            If mPlayerMuteLeft Then
                mciCommand = sQueryInfo + sSndL + sMute
                mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            Else
                mciCommand = sQueryInfo + sSndL + sUnmute
                If Not mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero) = 0 Then
                End If
            End If
        End Set
    End Property
    Public Property MuteRight() As Boolean
        Get
            Return mPlayerMuteRight
        End Get
        Set(ByVal Value As Boolean)
            mPlayerMuteRight = Value
            If mPlayerMuteRight Then
                mciCommand = sQueryInfo + sSndR + sMute
                mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            Else
                mciCommand = sQueryInfo + sSndR + sUnmute
                mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Accepts 0 to 1000, and only while a file is open; anything else is ignored and the previous
    ''' value kept. For example, 500 sends "setaudio MP3 Volume to 500" for both channels.
    ''' </summary>
    Public Property VolumeAll() As Integer
        Get
            Return mPlayerVolumeMiddle
        End Get
        Set(ByVal Value As Integer)
            If mPlayerOpen Then
                If Value >= 0 AndAlso Value <= 1000 Then
                    mPlayerVolumeMiddle = Value
                    mciCommand = String.Format(sQueryInfo + sSndLR + "Volume to {0}", mPlayerVolumeMiddle)
                    If Not mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero) = 0 Then
                    End If
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same guard as VolumeAll, written as one inverted test; the field changes only when the
    ''' command is sent.
    ''' </summary>
    Public Property VolumeLeft() As Integer
        Get
            Return mPlayerVolumeLeft
        End Get
        Set(ByVal Value As Integer)
            If (mPlayerOpen AndAlso Value >= 0 AndAlso Value <= 1000) = False Then
                'exit the method
                Return
            End If
            mPlayerVolumeLeft = Value
            mciCommand = String.Format(sQueryInfo + sSndL + "Volume to {0}", mPlayerVolumeLeft)
            mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
        End Set
    End Property
    Public Property VolumeRight() As Integer
        Get
            Return mPlayerVolumeRight
        End Get
        Set(ByVal Value As Integer)
            If (mPlayerOpen AndAlso Value >= 0 AndAlso Value <= 1000) = False Then
                'exit the method
                Return
            End If
            mPlayerVolumeRight = Value
            mciCommand = String.Format(sQueryInfo + sSndR + "Volume to {0}", mPlayerVolumeRight)
            mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
        End Set
    End Property
    ''' <summary>
    ''' The same level is sent to the right channel and then the left; only the left command's
    ''' result is kept in errorCode.
    ''' </summary>
    Public Property VolumeTreble() As Integer
        Get
            Return mPlayerVolumeTreble
        End Get
        Set(ByVal Value As Integer)
            If Not mPlayerOpen Then Return
            If Not (Value >= 0 AndAlso Value <= 1000) Then Return
            mPlayerVolumeTreble = Value
            mciCommand = String.Format(sQueryInfo + sSndR + sTrebel + "Volume to {0}", mPlayerVolumeTreble)
            mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            mciCommand = String.Format(sQueryInfo + sSndL + sTrebel + "Volume to {0}", mPlayerVolumeTreble)
            Dim errorCode As Integer = mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            If Not errorCode = 0 Then
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirrors VolumeTreble with the bass keyword: 0 to 1000, and only with a file open.
    ''' </summary>
    Public Property VolumeBass() As Integer
        Get
            Return mPlayerVolumeBass
        End Get
        Set(ByVal Value As Integer)
            If Not mPlayerOpen Then Return
            If Not (Value >= 0 AndAlso Value <= 1000) Then Return
            mPlayerVolumeBass = Value
            mciCommand = String.Format(sQueryInfo + sSndR + sBass + "Volume to {0}", mPlayerVolumeBass)
            mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            mciCommand = String.Format(sQueryInfo + sSndL + sBass + "Volume to {0}", mPlayerVolumeBass)
            Dim errorCode As Integer = mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero)
            If Not errorCode = 0 Then
            End If
        End Set
    End Property
    ''' <summary>
    ''' Accepts -1000 to 1000 and ignores anything else. A negative value unmutes left, sets it to
    ''' 1000 and lowers right to 1000 + Value, so -300 gives right 700. A value of zero or more
    ''' unmutes right, sets it to 1000 and lowers left to 1000 - Value, so 250 gives left 750.
    ''' </summary>
    Public Property Balance() As Integer
        Get
            Return mPlayerBalance
        End Get
        Set(ByVal Value As Integer)
            If Value >= -1000 AndAlso Value <= 1000 Then
                mPlayerBalance = Value
                ' Neither branch updates the VolumeLeft and VolumeRight fields or the mute flags,
                ' so those getters can disagree with what the device was told.
                If Value < 0 Then
                    mciCommand = sQueryInfo + sSndL + sUnmute
                    If Not mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero) = 0 Then
                    End If
                    mciSendString(sQueryInfo + sSndL + "Volume to 1000", Nothing, 0, System.IntPtr.Zero)
                    mciCommand = String.Format(sQueryInfo + sSndR + "Volume to {0}", 1000 + Value)
                    If Not mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero) = 0 Then
                    End If
                Else
                    mciCommand = sQueryInfo + sSndR + sUnmute
                    If Not mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero) = 0 Then
                    End If
                    mciSendString(sQueryInfo + sSndR + "Volume to 1000", Nothing, 0, System.IntPtr.Zero)
                    mciCommand = String.Format(sQueryInfo + sSndL + "Volume to {0}", 1000 - Value)
                    If Not mciSendString(mciCommand, Nothing, 0, System.IntPtr.Zero) = 0 Then
                    End If
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only stores the flag; no MCI command is sent, so setting it does not pause or resume
    ''' playback.
    ''' </summary>
    Public Property Paused() As Boolean
        Get
            Return mPlayerPaused
        End Get
        Set(ByVal Value As Boolean)
            mPlayerPaused = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the flag only; no command in this class depends on it.
    ''' </summary>
    Public Property wait() As Boolean
        Get
            Return mPlayerWaiting
        End Get
        Set(ByVal Value As Boolean)
            mPlayerWaiting = Value
        End Set
    End Property
    ''' <summary>
    ''' A position of 125400 ms gives m = 2 and a remainder of 5400 ms, which rounds to 5 s; because
    ''' c exceeds 100, 2 s are added and the result is "02:07". Math.Round uses banker's rounding,
    ''' so a remainder of 2500 ms becomes 2. When the device is neither playing nor paused, c is 0
    ''' and the result is "00:00".
    ''' </summary>
    Public Function currentPositionString() As String
        Dim c As Integer = GetCurentMilisecond()
        Dim m As Integer = CType(Math.Floor(c / 60000), Integer)
        Dim s As Integer = CType(Math.Round(((c - (m * 60000)) / 1000)), Integer)
        Return Format(m, "00") + ":" + Format(s + IIf(c > 100, 2, 0), "00")
    End Function
    ''' <summary>
    ''' Same arithmetic as currentPositionString but without the added 2 s. A length of 245600 ms
    ''' gives 4 minutes plus 5.6 s rounded to 6, so "04:06"; the result is "00:00" unless the device
    ''' is playing or paused.
    ''' </summary>
    Public Function durationString() As String
        Dim c As Integer = GetSongLenght()
        Dim m As Integer = CType(Math.Floor(c / 60000), Integer)
        Dim s As Integer = CType(Math.Round(((c - (m * 60000)) / 1000)), Integer)
        Return Format(m, "00") + ":" + Format(s, "00")
    End Function
    ''' <summary>
    ''' The result is not checked, so closing with no device open just discards the MCI error. No
    ''' stored flag or field changes.
    ''' </summary>
    Public Sub Close()
        mciCommand = sQueryInfo + sfileClose
        mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)

    End Sub
    Private Sub SetActiveRowCol(ByVal sFileName As String)
        For i As Integer = 0 To SharedState.TempTable.Rows.Count - 1
            If SharedState.TempTable.Rows(i).Item("FileName").ToString = sFileName Then
            End If
        Next
    End Sub
    ''' <summary>
    ''' Closing first frees the MP3 alias, which MCI will not reuse while a device holds it.
    ''' "C:\talks\one.mp3" sets SearchText to "ONE.MP3" and sends open "C:\talks\one.mp3" alias MP3.
    ''' </summary>
    Public Function Open(ByVal sFileName As String) As Boolean
        Close()
        mPlayerOpen = True
        SharedState.SearchText = Path.GetFileName(sFileName).ToUpper()
        mciCommand = sQueryInfo + sFileOpen + sFileName + """ alias MP3"
        mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        filename = sFileName
        ' If MCI cannot open the file by its extension, a second attempt names the MPEGVideo
        ' device type; the result is True if either attempt returned 0.
        If Not mPlayerError = 0 Then
            mciCommand = sQueryInfo + sFileOpen + sFileName + """ type MPEGVideo alias MP3"
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            If mPlayerError = 0 Then
                Return True
            Else
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Plays from the start, passing hdl1 as the callback window for the command. On failure the
    ''' device is closed so the alias is released; the Paused flag is left as it was.
    ''' </summary>
    Public Function Play(ByVal hdl1 As IntPtr) As Boolean
        mciCommand = sQueryInfo + sPlayFrom
        mPlayerError = mciSendString(mciCommand + sEmpty, Nothing, 0, hdl1)
        If mPlayerError = 0 Then
            Return True
        Else
            Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same as the overload above, without a callback window.
    ''' </summary>
    Public Function Play() As Boolean
        mciCommand = sQueryInfo + sPlayFrom
        mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        If mPlayerError = 0 Then
            Return True
        Else
            Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' With pauseAlways True it pauses unconditionally. Otherwise it toggles: it resumes when
    ''' Paused is set, does nothing when the device is not in playing mode, and pauses when it is.
    ''' The parameter is ByRef but never assigned. After a pause, MainWindow.paused is False and
    ''' Paused is True; after a resume here, the window flag is True and Paused is False.
    ''' </summary>
    Public Sub Pause(ByRef pauseAlways As Boolean)
        If pauseAlways = True Then
            mciCommand = sQueryInfo + sPause
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            SharedState.MainWindow.paused = False
            Paused = True
            Return
        End If
        If Paused Then
            ResumeAfterPause()
            Paused = False
        ElseIf Not IsPlaying() Then
        Else
            mciCommand = sQueryInfo + sPause
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            SharedState.MainWindow.paused = False
            Paused = True
        End If
    End Sub
    ''' <summary>
    ''' Stops without the flag check that Stop makes, clears Paused and leaves MainWindow.paused
    ''' untouched.
    ''' </summary>
    Public Sub StopNew()
        mciCommand = sQueryInfo + sStop
        mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        Paused = False
    End Sub
    Public Sub [Stop]()
        ' Returns without stopping while both flags are False. Stop proceeds after Pause, which
        ' sets the local flag, or after ResumeAfterPause, which sets the window flag; both flags
        ' end False.
        If (Not SharedState.MainWindow.paused) And Not Paused Then Return
        mciCommand = sQueryInfo + sStop
        mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        Paused = False
        SharedState.MainWindow.paused = False
    End Sub
    ''' <summary>
    ''' Sets the window flag but leaves Paused alone; the toggle in Pause clears it.
    ''' </summary>
    Public Sub ResumeAfterPause()
        mciCommand = sQueryInfo + sResume
        mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        SharedState.MainWindow.paused = True
    End Sub
    ''' <summary>
    ''' Each Is function makes its own mode query into ReplyString; this one matches only the exact
    ''' seven-character reply "playing".
    ''' </summary>
    Public Function IsPlaying() As Boolean
        mciCommand = sQueryInfo + sMode
        mPlayerError = mciSendString(mciCommand, ReplyString, 128, IntPtr.Zero)
        If ReplyString.Length = 7 AndAlso ReplyString.ToString.Substring(0, 7) = sModePlaying Then
            Return True
        End If
        Return False
    End Function
    Public Function IsOpen() As Boolean
        mciCommand = sQueryInfo + sMode
        mPlayerError = mciSendString(mciCommand, ReplyString, 128, IntPtr.Zero)
        If ReplyString.Length = 4 AndAlso ReplyString.ToString.Substring(0, 4) = sModeopen Then
            Return True
        End If
        Return False
    End Function
    Public Function IsPaused() As Boolean
        mciCommand = sQueryInfo + sMode
        mPlayerError = mciSendString(mciCommand, ReplyString, 128, IntPtr.Zero)
        If ReplyString.Length = 6 AndAlso ReplyString.ToString.Substring(0, 6) = sModePaused Then
            Return True
        End If
        Return False
    End Function
    Public Function IsStopped() As Boolean
        mciCommand = sQueryInfo + sMode
        mPlayerError = mciSendString(mciCommand, ReplyString, 128, IntPtr.Zero)
        If ReplyString.Length = 7 AndAlso ReplyString.ToString.Substring(0, 7) = sModeStopped Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns 0 in any mode other than paused or playing, so a stopped device reports 0 whatever
    ''' its position. Up to two mode queries come before the position query, each overwriting
    ''' ReplyString, and Integer.Parse throws if the reply is not a plain number.
    ''' </summary>
    Public Function GetCurentMilisecond() As Integer
        If IsPaused() Then
            mciCommand = sQueryInfo + sPosition
            mPlayerError = mciSendString(mciCommand, ReplyString, ReplyString.Capacity, IntPtr.Zero)
            Return Integer.Parse(ReplyString.ToString)
        ElseIf IsPlaying() Then
            mciCommand = sQueryInfo + sPosition
            mPlayerError = mciSendString(mciCommand, ReplyString, ReplyString.Capacity, IntPtr.Zero)
            Return Integer.Parse(ReplyString.ToString)
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' With a 300000 ms file, while playing it sends "play MP3 from 288000 TO 300000", the last 12
    ''' s. While paused it sends the from-0 text with 299900 appended, which reads as 299900, and
    ''' then issues resume.
    ''' </summary>
    Public Function gotoLastPosition() As Long
        Dim duration As Long = GetSongLenght()
        Dim lastPos As Long = duration - 12000
        If IsPlaying() Then
            mciCommand = sQueryInfo + sPlayFromTo + lastPos.ToString + " TO " + duration.ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        Else
            mciCommand = sQueryInfo + sPlayFrom + (duration - 100).ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            ResumeAfterPause()
        End If

        ' Returns the position read after the command, which is 0 if by then the device is neither
        ' playing nor paused.
        Return GetCurentMilisecond()
    End Function
    ''' <summary>
    ''' Negative positions are ignored. While playing, 90000 sends "play MP3 from 90000 TO " plus
    ''' the length. Otherwise it sends "play MP3 from 090000", read as 90000, followed by resume,
    ''' which also sets MainWindow.paused.
    ''' </summary>
    Public Sub SetPosition(ByVal miliseconds As Long)
        If miliseconds < 0 Then
            Return
        End If
        Dim duration As Long = GetSongLenght()
        If IsPlaying() Then
            mciCommand = sQueryInfo + sPlayFromTo + miliseconds.ToString + " TO " + duration.ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
        Else
            mciCommand = sQueryInfo + sPlayFrom + miliseconds.ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            ResumeAfterPause()
        End If
    End Sub
    ''' <summary>
    ''' Same mode gate as GetCurentMilisecond: the length is 0 unless the device is paused or
    ''' playing.
    ''' </summary>
    Public Function GetSongLenght() As Integer
        If IsPaused() Then
            mciCommand = sQueryInfo + sLength
            mPlayerError = mciSendString(mciCommand, ReplyString, ReplyString.Capacity, IntPtr.Zero)
            Return Integer.Parse(ReplyString.ToString)
        ElseIf IsPlaying() Then
            mciCommand = sQueryInfo + sLength
            mPlayerError = mciSendString(mciCommand, ReplyString, ReplyString.Capacity, IntPtr.Zero)
            Return Integer.Parse(ReplyString.ToString)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns True for any level from 0 to 1000 even when MCI rejects the command; the MCI result
    ''' is left in mPlayerError. It neither checks mPlayerOpen nor updates the value VolumeAll
    ''' stores.
    ''' </summary>
    Public Function SetVolume(ByVal volume As Integer) As Boolean
        If volume >= 0 AndAlso volume <= 1000 Then
            mciCommand = sQueryInfo + sVolumeLevel + volume.ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Uses 0 to 1000 with 500 at the centre, unlike Balance's -1000 to 1000. A value of 300 sets
    ''' left to 700 and right to 300, and 500 sets both to 500. mPlayerError keeps only the right
    ''' channel's result.
    ''' </summary>
    Public Function SetBalance(ByVal balance As Integer) As Boolean
        If balance >= 0 AndAlso balance <= 1000 Then
            mciCommand = sQueryInfo + sSndL + "Volume to " + (1000 - balance).ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            mciCommand = sQueryInfo + sSndR + "Volume to " + balance.ToString
            mPlayerError = mciSendString(mciCommand, Nothing, 0, IntPtr.Zero)
            Return True
        End If
        Return False
    End Function
End Class

End Namespace
