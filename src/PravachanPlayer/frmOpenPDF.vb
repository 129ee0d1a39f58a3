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
    Friend WithEvents _saveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _xStartBox As System.Windows.Forms.TextBox
    Friend WithEvents _xEndBox As System.Windows.Forms.TextBox
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _penMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _applySettingsButton As System.Windows.Forms.Button
    Friend WithEvents _menuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _exitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _penWidthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _pauseButton As System.Windows.Forms.Button
    Friend WithEvents _playButton As System.Windows.Forms.Button
    Friend WithEvents _openPdfTopGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _labButton As System.Windows.Forms.Button
    Friend WithEvents _timer1 As System.Windows.Forms.Timer
    Friend WithEvents _tableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _multiImageViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _penColorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _penStyleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _propertyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _trackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents _button1 As System.Windows.Forms.Button
    Friend WithEvents _qcModuleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _groupTopVisibleTimer As System.Windows.Forms.Timer
    Friend WithEvents _rewindButton As System.Windows.Forms.Button
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _forwardButton As System.Windows.Forms.Button
    Friend WithEvents _diffInTimeBox As System.Windows.Forms.TextBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _lineMoveForwardButton As System.Windows.Forms.Button
    Friend WithEvents _lineMoveBackButton As System.Windows.Forms.Button
    Friend WithEvents _moveMarkingForwardMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _moveMarkingBackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenu2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _spacePlayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pauseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _stopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rewind30MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _forward30MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rewind5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _forward5MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _volumeControlMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _moveMarkingForward1MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _moveMarkingBack1MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _increaseVolumeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _decreaseVolumeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _nightModeMenuItem As System.Windows.Forms.ToolStripMenuItem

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

End Class
End Namespace
