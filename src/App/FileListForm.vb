Option Explicit On
Namespace App
Partial Friend Class FileListForm
	Inherits System.Windows.Forms.Form
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Public Sub setfile()
		Dim P As String
		P = ""
		' Drives are probed in the fixed order D through I, and the first one holding a "name"
		' folder wins; if both D:\name and E:\name exist, only D:\name is listed. P keeps its
		' trailing backslash for the directory scan below.
		If System.IO.Directory.Exists("D:\name") Then
			P = "D:\name\"
		ElseIf System.IO.Directory.Exists("E:\name") Then 
			P = "E:\name\"
		ElseIf System.IO.Directory.Exists("F:\name") Then 
			P = "F:\name\"
		ElseIf System.IO.Directory.Exists("G:\name") Then 
			P = "G:\name\"
		ElseIf System.IO.Directory.Exists("H:\name") Then 
			P = "H:\name\"
		ElseIf System.IO.Directory.Exists("I:\name") Then 
			P = "I:\name\"
		Else
			' When no drive matches, a message box appears and the method returns, so the list
			' keeps its old items and this call neither shows the form nor focuses the list.
			MsgBox("áã íÊã ÇáÚËæÑ Úáì ÇáÞÑÕ ÇáÕáÈ")
			Exit Sub
		End If
		
		Dim di As New System.IO.DirectoryInfo(P)
		' Only the top level of the folder is scanned, and each entry is added as its full path.
		Dim aryFi As System.IO.FileInfo() = di.GetFiles("*.rec")
        Dim I As Integer
        For I = 0 To aryFi.Length - 1
            ' Items are appended without clearing, so each call adds the same files again.
            FileList.Items.Add(aryFi(I).FullName)
        Next I
		' The list is made usable and visible again because a selection change hides it, and focus
		' goes to it after Show so it can take keys at once.
		FileList.Refresh()
		FileList.Enabled = True
		FileList.Visible = True
		Show()
		FileList.Focus()
	End Sub

    ''' <summary>
    ''' The shared main window is made visible before this form closes.
    ''' </summary>
    Private Sub Command2_Click(ByVal Index As Integer)
        Me.Visible = False
        SharedState.MainWindow.Visible = True
        Me.Close()
    End Sub
	
	''' <summary>
	''' The key code is passed ByRef, so setting it to zero tells the caller the key was consumed.
	''' Escape closes the form only after a Yes answer.
	''' </summary>
	Private Sub Form_KeyPress(ByRef KeyAscii As Short)
		Dim response As MsgBoxResult
		If KeyAscii = System.Windows.Forms.Keys.Escape Then
			response = MsgBox("åá ÊÑíÏ ÇáÎÑæÌ", MsgBoxStyle.YesNo)
			If response = MsgBoxResult.Yes Then
				Me.Close()
			End If
		End If
        ' Any key, Escape or not, restarts the timer that InitializeList stopped.
        RefreshTimer.Enabled = True
		KeyAscii = 0
	End Sub
	
	Private Sub ActionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ActionButton.Click
		Me.Close()
	End Sub
	
	Private Sub FileList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileList.SelectedIndexChanged
		' Any change of selection hides the list, including one made from code.
		FileList.Visible = False
	End Sub
	
	Private Sub FileListForm_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.GotFocus
	End Sub
	
	''' <summary>
	''' Loading maximizes the form, then InitializeList fills the list through setfile.
	''' </summary>
	Private Sub FileListForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Call InitializeList()
	End Sub
	
	Private Sub InputBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles InputBox.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Every key but Space goes to the shared player and is then swallowed. Space alone reaches
		' the text box.
		If KeyAscii <> System.Windows.Forms.Keys.Space Then
			SharedState.MainWindow._pressedKey = UCase(Chr(KeyAscii))
			SharedState.MainWindow._pressedKeyCode = KeyAscii
			SharedState.MainWindow.CloseDecisionOnKey()
            Call SharedState.MainWindow.RunShortcutKey()
            KeyAscii = 0
		End If
		' The code, possibly zeroed, is written back, and Handled is set so a swallowed key never
		' reaches the text box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub InitializeList()
		' The timer is stopped before loading, and its 10-second designer interval becomes 20
		' seconds.
		RefreshTimer.Enabled = False
		RefreshTimer.Interval = 20000
		Call setfile()
	End Sub
	
	Private Sub RefreshTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RefreshTimer.Tick
	
	End Sub
	
	Private Sub HeaderLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HeaderLabel.Click
		Dim OpenDlg As New OpenFileDialog
        ' The four segments form two description and pattern pairs, so the dialog offers two
        ' choices, whose patterns are the second and fourth segments.
        OpenDlg.Filter = "mp3 *.MP3| MP3 *.mp3 | rec *.rec |  REC *.REC"
		If OpenDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
	End Sub
End Class
End Namespace
