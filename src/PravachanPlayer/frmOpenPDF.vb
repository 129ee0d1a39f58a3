Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.ImageProcessing.Channels
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.Codec
Imports NAudio
Imports NAudio.Wave
Imports NAudio.Wave.SampleProviders
Imports NAudio.CoreAudioApi
Imports Ionic.Zip

Imports Microsoft.Win32
Imports System.IO.Compression


Namespace PravachanPlayer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOpenPDF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose, not from the finalizer. It
            ' stays Nothing when no designer component needs it, hence the check.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' MyBase.Dispose sits in Finally so the base form still releases its window handle and
            ' controls even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, Handles clauses follow whatever control is assigned to the field. Assigning
    ''' a different instance moves the event handlers to it and detaches them from the old one.
    ''' </summary>
    Friend WithEvents _imageEditViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents _mainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _pageNumberBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents _totalPagesBox As System.Windows.Forms.TextBox
    Friend WithEvents _totalPagesLabel As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _time2Button As System.Windows.Forms.Button
    Friend WithEvents _text1Box As System.Windows.Forms.TextBox
    Friend WithEvents _menuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents _adminMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _moveDownMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _refreshButton As System.Windows.Forms.Button
    Friend WithEvents _workspaceViewer1 As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents _splitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents _splitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents _separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mainMoveYBox As System.Windows.Forms.TextBox
    Friend WithEvents _nextPageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pageGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _reRecordCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _xStartBox As System.Windows.Forms.TextBox
    Friend WithEvents _xEndBox As System.Windows.Forms.TextBox
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _penMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _applySettingsButton As System.Windows.Forms.Button
    Friend WithEvents _menuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _penWidthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _pauseButton As System.Windows.Forms.Button
    Friend WithEvents _playButton As System.Windows.Forms.Button
    Friend WithEvents _openPdfTopGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _labButton As System.Windows.Forms.Button
    Friend WithEvents _timer1 As System.Windows.Forms.Timer
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents PageInfoLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ZoomLabel As System.Windows.Forms.Label
    Friend WithEvents ZoomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents propertyGrid1 As System.Windows.Forms.GroupBox
    Friend WithEvents PageSlider As System.Windows.Forms.TrackBar
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents OpenMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timerToMakeGrpTopVisible As System.Windows.Forms.Timer
    Friend WithEvents btnRewind As System.Windows.Forms.Button
    Friend WithEvents CurrentLineLabel As System.Windows.Forms.Label
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents PageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents btnLineMoveForeward As System.Windows.Forms.Button
    Friend WithEvents btnLineMoveBack As System.Windows.Forms.Button
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZoomInMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitWidthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitPageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualSizeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookmarkMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This is public with a default of 700, so callers can change it before the form is shown.
    ''' </summary>
    Public height1 As Integer = 700
    Dim _selectionTop As Integer = 100
    Dim _pdfFolderPrefix As String = "frmOpenPDF.vb: [66b7c84f]"
    ''' <summary>
    ''' Line counting starts from 0 for each new form instance.
    ''' </summary>
    Dim _currentLine As Integer = 0
    Dim _fixedPageCount As Integer = 0
    Dim _pageCount As Integer = 0
    Public strPDFFileNM As String

    Dim _lastOffsetX As Integer
    Dim _endSeconds As Integer
    Dim _lastOffsetY As Integer

    ''' <summary>
    ''' This is typed as Object, so any member use needs either a cast or late binding that is
    ''' checked only at run time.
    ''' </summary>
    Public _Audio_Track_Details_OPENPDF As Object
    Dim _markingLine As Integer = 0


    ''' <summary>
    ''' Field initializers run before the constructor body, so this single InvertCommand exists
    ''' before any control is built. It is reused for the whole life of the form.
    ''' </summary>
    Dim _invertCommand As New InvertCommand




    ''' <summary>
    ''' The path defaults to an empty string, so the form can be created without one. It is stored
    ''' only after InitializeComponent, so any handler that fires while the controls are being set
    ''' up still sees strPDFFileNM as Nothing.
    ''' </summary>
    Public Sub New(Optional myFileNM_PDF As String = "")
        ' This call is required by the designer.
        Me.InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.strPDFFileNM = myFileNM_PDF
    End Sub

    ''' <summary>
    ''' Loads the tracking rows of the recording the main window's player has open into
    ''' _Audio_Track_Details_OPENPDF and shows them in FileGrid. Rows of other recordings are
    ''' removed from the table, not deleted, so an update leaves them alone, and the grid's row
    ''' numbers stay those of the table, which the main window writes by the same index.
    ''' </summary>
    Public Sub Initialize1()
        Dim trackDetails As New ElvaroMDBUse(App.SharedState.FoundFilePath)
        trackDetails.queryString = "SELECT * FROM " & App.ConfigValues.tbl_AudioTracking
        trackDetails.getDataTable(True)
        Dim recording As String = System.IO.Path.GetFileName(App.SharedState.MainWindow._player.filename)
        For i As Integer = trackDetails.dt.Rows.Count - 1 To 0 Step -1
            If String.Compare(trackDetails.dt.Rows(i)(App.ConfigValues.mp3FileName).ToString, recording, True) <> 0 Then trackDetails.dt.Rows.RemoveAt(i)
        Next
        _Audio_Track_Details_OPENPDF = trackDetails
        FileGrid.DataSource = trackDetails.dt
    End Sub

    ''' <summary>
    ''' Puts the selections back where a new page starts: the preview's _selectionTop down and
    ''' height1 tall (the main window moves it down from there), and none on the enlarged view.
    ''' </summary>
    Public Sub setSelectionPositions()
        PreviewViewer.Selection.Bounds = New Rectangle(0, _selectionTop, 0, height1)
        PageViewer.Selection.Cancel()
    End Sub

    ''' <summary>
    ''' A new image of the pixels of img inside rect (in image pixels), the enlarged view of the
    ''' preview's selection.
    ''' </summary>
    Public Shared Function myCropFromGivenRect(ByVal rect As Rectangle, ByVal img As Atalasoft.Imaging.AtalaImage) As Atalasoft.Imaging.AtalaImage
        Dim cr As New CropCommand
        cr.CropRect = rect
        Return cr.Apply(img).Image
    End Function

    Private Sub frmOpenPDF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        setSelectionPositions()
    End Sub

    Private Sub frmOpenPDF_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Text1 takes the shortcut keys while the pages show, as the main window focuses it.
        Text1.Focus()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so every key typed on this form first reaches the main window's own key
    ''' handler. A key it takes is marked handled there and goes no further.
    ''' </summary>
    Private Sub frmOpenPDF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        App.SharedState.MainWindow.MainForm_KeyPress(sender, e)
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' As in FileListForm's input box, every key but Space goes to the main window and is then
        ' swallowed.
        If KeyAscii <> System.Windows.Forms.Keys.Space Then
            App.SharedState.MainWindow._pressedKey = UCase(Chr(KeyAscii))
            App.SharedState.MainWindow._pressedKeyCode = KeyAscii
            App.SharedState.MainWindow.CloseDecisionOnKey()
            Call App.SharedState.MainWindow.RunShortcutKey()
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text1.MouseClick
        ' Only what the main window did not take stays in the box; a click clears it.
        Text1.Clear()
    End Sub

    Private Sub PLAYBUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLAYBUT.Click
        App.SharedState.MainWindow.PlayIt()
    End Sub

    Private Sub Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pause.Click
        App.SharedState.MainWindow.Pause_Click(sender, e)
    End Sub

End Class
End Namespace
