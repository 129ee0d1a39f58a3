' Declares the player form's controls and the playback, paging and display state its other parts
' share, then builds the form in the constructor and releases the component container when it is
' disposed.
Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form
#Region "Friend WithEvents"
#Region "Custom Buttons"
#Region "PlayButton3 - Glass Button"
    Friend WithEvents PlayButton3 As Glass.GlassButton
#End Region

#End Region
#Region "GroupBoxes"
#Region "FrameGroupBox - GroupBox"
    Friend WithEvents FrameGroupBox As GroupBox
#End Region
#End Region
#Region "Labels"
#Region "AutoplayFileLabel2 - Label"
    Friend WithEvents AutoplayFileLabel2 As Label
#End Region
#Region "Int2Label - Label"
    Friend WithEvents Int2Label As Label
#End Region
#Region "Label2 - Label"
    Friend WithEvents Label2 As Label
#End Region
#Region "Label3 - Label"
    Friend WithEvents Label3 As Label
#End Region
#End Region

#End Region

#Region "Fields"
    Private _isPlaying As Boolean = False
    Private _isStopRequested As Boolean = False
    Private _isPhotoDisplayed As Boolean = False
    Private _currentIndex As Integer = 0
    Private _autoplayEnabled As Boolean = False
    Public paused As Boolean
    Public Overridable Property PlayerProcess As Process = New Process()
    Public PrimaryPlayer As PravachanPlayer.htnPlayer = New PravachanPlayer.htnPlayer()
    Public _player As PravachanPlayer.htnPlayer = New PravachanPlayer.htnPlayer()
    Public TertiaryPlayer As PravachanPlayer.htnPlayer = New PravachanPlayer.htnPlayer()
    ''' <summary>
    ''' Appending an empty string leaves just the application's startup folder.
    ''' </summary>
    Private _databasePath As String = Application.StartupPath & ""
    Private _accessDb As LegacyHelpers.AccessMDBUse = New LegacyHelpers.AccessMDBUse()
    Private _isInitialized As Boolean = False
    Private _isAutoStarting As Boolean = False
    Private _shownImageNo As Integer = 0
    Private _cueTriggered As Boolean = False
    Private _isTurningPage As Boolean = False
    ''' <summary>
    ''' Starts at -1, below any zero-based position, while _currentIndex starts at 0.
    ''' </summary>
    Private _lastIndex As Integer = -1
    ''' <summary>
    ''' Starts as a 10 by 10 rectangle at the origin.
    ''' </summary>
    Private _displayBounds As Rectangle = New Rectangle(0, 0, 10, 10)
    Private _invertCommand As Atalasoft.Imaging.ImageProcessing.Channels.InvertCommand = New Atalasoft.Imaging.ImageProcessing.Channels.InvertCommand()
    Private _cropErrorState As Integer = -1
    Private _endIndex As Integer = -1
    Private _scrollOffset As Integer = -1
    Private _randomPageCalls As Integer = 0
    Private _pageTable As DataTable = New DataTable()
    Private _openPdfForm As PravachanPlayer.frmOpenPDF = New PravachanPlayer.frmOpenPDF("")
    Private _currentGathaIndex As Integer = 0
    Private _captionText As String = ""
    Private _retryCount As Integer = 0
#End Region

#Region "Constructor and Dispose"
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The base Form constructor runs first, so InitializeComponent adds controls to a fully
        ' constructed form.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; on the finalizer path managed
        ' objects are left alone and only the base cleanup runs.
        If Disposing Then
            ' The container may never have been created, so it is checked before being released.
            If _components IsNot Nothing Then
                _components.Dispose()
            End If
        End If
        ' The base Form cleanup runs on both paths, after the owned components are gone.
        MyBase.Dispose(Disposing)
    End Sub
#End Region
End Class
End Namespace
