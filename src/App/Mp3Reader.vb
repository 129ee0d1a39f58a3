' Estimates an MP3 file's playing time in seconds from its size and from the bitrate in the first
' frame header found, and separately formats a seconds count as an h:mm:ss string. getMP3Length
' drives the work: mp3_header scans the file for the sync pattern and returns that header as hex
' digits, dectobin turns its numeric value into a binary digit string, and getMP3Length slices
' version, layer and bitrate bits from that string. bitrate then looks the bits up in a kbps
' table. mp3_header opens and closes file number 1 within one call, so no file state outlives it.
' totime stands alone.
Namespace App
Module Mp3Reader

    ''' <summary>
    ''' Returns file bits divided by kbps times 1000, rounded to Long; for example a 4,000,000-byte
    ''' file at 128 kbps gives 32000 / 128 = 250 seconds.
    ''' </summary>
    Function getMP3Length(ByVal cdOpenFileName As String) As Long
        Dim position As Integer
        Dim id As String
        Dim sync As String
        Dim version As String
        Dim layer As String
        Dim layerName As String
        Dim bbitrate As String
        Dim bitrateX As String
        Dim myMP3Length As String
        Dim getMySync As String
        getMySync = mp3_header(cdOpenFileName)
        ' The hex digits from mp3_header are parsed as one number so that dectobin can spell out
        ' its bits.
        position = CType(Val("&H" & getMySync), Integer)
        ' dectobin drops leading zeros, so these fixed offsets assume a 24-digit binary string
        ' whose first 11 digits are the sync ones; header FFFB90 gives "110111001" here.
        sync = Mid(dectobin(position), 12, 9)
        version = Mid(sync, 1, 2)
        Select Case version
            Case "00"
                id = "8"
            Case "01"
                id = "II"
            Case "10"
                id = "II"
            Case "11"
                id = "I"
        End Select

        layer = Mid(sync, 3, 2)
        Select Case layer
            Case "00"
                layerName = "II"
            Case "01"
                layerName = "III"
            Case "10"
                layerName = "II"
            Case "11"
                layerName = "I"
        End Select
        Dim protected_bit As String
        Dim protection As String
        protected_bit = Mid(sync, 5, 1)
        Select Case protected_bit
            Case "0"
                protection = "Not protected"
            Case "1"
                protection = "protected"
        End Select
        ' For FFFB90 this gives version "11", layer "01", protection "1" and bitrate bits "1001".
        bbitrate = Mid(sync, 6, 4)
        bitrateX = bitrate(version, layer, bbitrate)

        bitrateX = bitrateX & "Kbps"
        myMP3Length = CStr(FileLen(cdOpenFileName)) & " bytes"
        ' Val reads only the leading digits, so "128Kbps" becomes 128 and "N bytes" becomes N.
        Return CType(Val(myMP3Length) * 8 / 1000 / Val(bitrateX), Long)
    End Function

    ''' <summary>
    ''' Reads two characters at a time until the first three hex digits of the pair are FFF, then
    ''' appends one more byte, giving the header as a hex string.
    ''' </summary>
    Function mp3_header(ByRef filename As String) As String
        FileOpen(1, filename, OpenMode.Input, OpenAccess.Read)

        Dim head As Object
        Dim counter As Object
        Dim headStart As String
        Try
            ' headStart starts unassigned, so the first comparison always enters the loop.
            Do While headStart <> "FFF" And Not EOF(1)
                Dim pair As Object
                pair = InputString(1, 2)
                head = ""
                For counter = 0 To 1
                    ' Hex adds no leading zero, so a byte below &H10 contributes one digit instead
                    ' of two and shifts the later offsets.
                    head = head & Hex(Asc(Mid(pair, counter + 1, 1)))

                Next
                headStart = Mid(head, 1, 3)
            Loop
            Dim lastByte As Object
            lastByte = InputString(1, 1)
            ' The third byte carries the bitrate bits that getMP3Length needs.
            head = head & Hex(Asc(lastByte))
        Finally
            FileClose(1)
        End Try
        Return CStr(head)

    End Function
    ''' <summary>
    ''' Builds the binary digits by subtracting powers of two from 2^32 down to 1, starting output
    ''' at the first 1; for example, 5 gives "101", and 0 appends no digit at all.
    ''' </summary>
    Function dectobin(ByRef dec As Integer) As String

        Dim bin As String
        Dim power As Object
        Dim temp As Object
        Dim oneFound As Short
        Dim placeValue As Double = 0
        temp = dec
        oneFound = 0
        For power = 32 To 0 Step -1
            placeValue = 2 ^ (power)
            If (temp - placeValue) >= 0 Then
                temp = (temp - placeValue)
                bin = bin + "1"
                oneFound = 1
            Else
                If oneFound = 1 Then
                    bin = bin + "0"
                End If


            End If
        Next

        Return bin

    End Function
    ''' <summary>
    ''' Turns the four bitrate bits into a row and version plus layer into a column selector, then
    ''' returns the table cell as text.
    ''' </summary>
    Function bitrate(ByRef version As String, ByRef layer As String, ByRef bbitrate As String) As String
        Dim cou As Object
        Dim MPEG1_LayerI(15, 4) As Object
        MPEG1_LayerI(0, 0) = "Free" : MPEG1_LayerI(0, 1) = "Free" : MPEG1_LayerI(0, 2) = "Free" : MPEG1_LayerI(0, 3) = "Free" : MPEG1_LayerI(0, 4) = "Free"
        MPEG1_LayerI(1, 0) = "32" : MPEG1_LayerI(1, 1) = "32" : MPEG1_LayerI(1, 2) = "32" : MPEG1_LayerI(1, 3) = "32" : MPEG1_LayerI(1, 4) = "8"
        MPEG1_LayerI(2, 0) = "64" : MPEG1_LayerI(2, 1) = "48" : MPEG1_LayerI(2, 2) = "40" : MPEG1_LayerI(2, 3) = "48" : MPEG1_LayerI(2, 4) = "16"
        MPEG1_LayerI(3, 0) = "96" : MPEG1_LayerI(3, 1) = "56" : MPEG1_LayerI(3, 2) = "48" : MPEG1_LayerI(3, 3) = "56" : MPEG1_LayerI(3, 4) = "24"
        MPEG1_LayerI(4, 0) = "128" : MPEG1_LayerI(4, 1) = "64" : MPEG1_LayerI(4, 2) = "56" : MPEG1_LayerI(4, 3) = "64" : MPEG1_LayerI(4, 4) = "32"
        MPEG1_LayerI(5, 0) = "160" : MPEG1_LayerI(5, 1) = "80" : MPEG1_LayerI(5, 2) = "64" : MPEG1_LayerI(5, 3) = "80" : MPEG1_LayerI(5, 4) = "40"
        MPEG1_LayerI(6, 0) = "192" : MPEG1_LayerI(6, 1) = "96" : MPEG1_LayerI(6, 2) = "80" : MPEG1_LayerI(6, 3) = "96" : MPEG1_LayerI(6, 4) = "48"
        MPEG1_LayerI(7, 0) = "224" : MPEG1_LayerI(7, 1) = "112" : MPEG1_LayerI(7, 2) = "96" : MPEG1_LayerI(7, 3) = "112" : MPEG1_LayerI(7, 4) = "56"
        MPEG1_LayerI(8, 0) = "256" : MPEG1_LayerI(8, 1) = "128" : MPEG1_LayerI(8, 2) = "112" : MPEG1_LayerI(8, 3) = "128" : MPEG1_LayerI(8, 4) = "64"
        MPEG1_LayerI(9, 0) = "288" : MPEG1_LayerI(9, 1) = "160" : MPEG1_LayerI(9, 2) = "128" : MPEG1_LayerI(9, 3) = "144" : MPEG1_LayerI(9, 4) = "80"
        MPEG1_LayerI(10, 0) = "320" : MPEG1_LayerI(10, 1) = "192" : MPEG1_LayerI(10, 2) = "160" : MPEG1_LayerI(10, 3) = "160" : MPEG1_LayerI(10, 4) = "96"
        MPEG1_LayerI(11, 0) = "352" : MPEG1_LayerI(11, 1) = "224" : MPEG1_LayerI(11, 2) = "192" : MPEG1_LayerI(11, 3) = "176" : MPEG1_LayerI(11, 4) = "112"
        MPEG1_LayerI(12, 0) = "384" : MPEG1_LayerI(12, 1) = "256" : MPEG1_LayerI(12, 2) = "224" : MPEG1_LayerI(12, 3) = "192" : MPEG1_LayerI(12, 4) = "128"
        MPEG1_LayerI(13, 0) = "416" : MPEG1_LayerI(13, 1) = "320" : MPEG1_LayerI(13, 2) = "256" : MPEG1_LayerI(13, 3) = "224" : MPEG1_LayerI(13, 4) = "144"
        MPEG1_LayerI(14, 0) = "448" : MPEG1_LayerI(14, 1) = "384" : MPEG1_LayerI(14, 2) = "320" : MPEG1_LayerI(14, 3) = "256" : MPEG1_LayerI(14, 4) = "160"
        MPEG1_LayerI(15, 0) = "NAN" : MPEG1_LayerI(15, 1) = "NAN" : MPEG1_LayerI(15, 2) = "NAN" : MPEG1_LayerI(15, 3) = "NAN" : MPEG1_LayerI(15, 4) = "NAN"

        Dim bt As String
        Dim row As Object
        Dim col As Byte
        row = 0
        col = 0
        bt = version + layer
        ' Both four-character strings are read most significant bit first; "1001" gives row 9 and
        ' "1101" gives col 13.
        For cou = 0 To 3
            If Mid(bbitrate, cou + 1, 1) = "1" Then
                row = row + (2 ^ (3 - cou))
            End If
            If (Mid(bt, cou + 1, 1) = "1") Then
                col = col + (2 ^ (3 - cou))
            End If
        Next

        ' Maps the four-bit version and layer value onto the five table columns; for example, 13
        ' selects column 2, so FFFB90 returns "128".
        Select Case col
            Case 15
                col = 0
            Case 14
                col = 1
            Case 13
                col = 2
            Case 12

            Case 11
                col = 3
            Case 10
                col = 4
            Case 9
                col = 4
            Case 3
                col = 3
            Case 2
                col = 4
            ' This case ends with row 15 and column 0, so it returns "NAN".
            Case 1
                col = 4
                row = 15
                col = 0


        End Select

        Return CType(MPEG1_LayerI(row, col), String)


    End Function
    ''' <summary>
    ''' Splits seconds into hours, minutes and seconds and pads each part below 10 with a leading
    ''' zero; for example, 3725 gives "01:02:05".
    ''' </summary>
    Function totime(ByRef sec As Short) As String
        Dim hour As Object
        hour = Int(Int(sec) / 3600)
        If (hour < 1) Then
            hour = 0
        End If

        Dim min As Object
        min = Int((Int(sec) Mod 3600) / 60)
        If (min < 1) Then
            min = 0
        End If
        Dim sec1 As Short
        ' Only the remainder after whole hours and whole minutes is kept as the seconds part.
        sec1 = CType((Int(sec) Mod 3600) Mod 60, Short)
        ' The nested branches choose the padding for each of the three parts, giving eight
        ' possible formats.
        If hour < 10 Then
            If min < 10 Then
                If sec1 < 10 Then
                    totime = "0" & hour & ":0" & min & ":0" & sec1


                Else
                    totime = "0" & hour & ":0" & min & ":" & sec1
                End If

            Else
                If sec1 < 10 Then
                    totime = "0" & hour & ":" & min & ":0" & sec1
                Else
                    totime = "0" & hour & ":" & min & ":" & sec1
                End If
            End If
        Else
            If (min < 10) Then
                If sec1 < 10 Then
                    totime = "" & hour & ":0" & min & ":0" & sec1
                Else
                    totime = "" & hour & ":0" & min & ":" & sec1

                End If
            Else
                If sec1 < 10 Then
                    totime = "" & hour & ":" & min & ":0" & sec1
                Else
                    totime = "" & hour & ":" & min & ":" & sec1
                End If
            End If
        End If
        Return totime
    End Function
End Module
End Namespace
