Namespace App
''' <summary>
''' The player's file information window: the current duration of the playing file and the time
''' playback stopped. The main window shows, hides and closes it and writes both labels.
''' </summary>
Partial Friend Class pSHOWFILEINFO

    ''' <summary>
    ''' Shows the window for an auto-play run and gives its dialog result. It is modal: the main
    ''' window stops its playback timer around this call.
    ''' </summary>
    Public Function PautoPlay() As Integer
        Return Me.ShowDialog()
    End Function
End Class
End Namespace
