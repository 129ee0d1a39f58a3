' Declares the controls, timers, menus and shared state of a Windows Forms player window, and
' imports the NAudio.Wave namespace so its audio types can be named without qualification.
' Controls declared WithEvents can bind their handlers through Handles clauses, and those handlers
' stay attached when the field is given a new instance. The Public fields hold playback, language,
' selection and option state that any code holding a reference to the form can read or change. A
' private user32 declaration gives the class a way to call the Windows logoff and shutdown
' function.
Imports NAudio.Wave
Imports System.ComponentModel

Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class PlayerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An IContainer for non-visual components. Any component added to it can be disposed together
    ''' with the container.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This field is not WithEvents, so a Handles clause cannot bind its events. Handlers would
    ''' have to be attached with AddHandler.
    ''' </summary>
    Public ToolTipHint As ToolTip
    ''' <summary>
    ''' With WithEvents, assigning a new GlassButton moves every Handles-bound handler from the old
    ''' instance to the new one. Assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents PlayButton2 As Glass.GlassButton
    Friend WithEvents IntervalTextBox As TextBox
    Friend WithEvents DisplayPhotoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TitleTextBox As TextBox
    ''' <summary>
    ''' Both timers are WithEvents, so Tick handlers bind through Handles. A handler runs only while
    ''' its timer is enabled.
    ''' </summary>
    Friend WithEvents DemoTimer As Timer
    Friend WithEvents SecondTimer As Timer
    Friend WithEvents FrameGroupBox2 As GroupBox
    Friend WithEvents AutoplayFileLabel As Label
    Friend WithEvents Interval2Label As Label
    Friend WithEvents SecondLabel As Label
    Friend WithEvents StatusLabel3 As Label
    Friend WithEvents ThirdLabel As Label
    ''' <summary>
    ''' The dialog's FileName holds a selection only after ShowDialog returns OK. A cancelled dialog
    ''' leaves the previous value in place.
    ''' </summary>
    Friend WithEvents OpenPdfDialog As OpenFileDialog
    ''' <summary>
    ''' An HScrollBar can reach a Value of at most Maximum minus LargeChange plus one through user
    ''' interaction, not Maximum itself.
    ''' </summary>
    Friend WithEvents ProgressScrollBar As HScrollBar
    Friend WithEvents DurationLabel As Label
    Friend WithEvents LanguageGroupBox As GroupBox
    ''' <summary>
    ''' These RadioButtons exclude one another only when they share the same parent container.
    ''' Otherwise, several of them can be checked at once.
    ''' </summary>
    Friend WithEvents GujaratiRadio As RadioButton
    Friend WithEvents EnglishRadio As RadioButton
    Friend WithEvents HindiRadio As RadioButton
    Friend WithEvents ShastraNameComboBox As ComboBox
    Friend WithEvents SastraLabel As Label
    Friend WithEvents SeriesLabel As Label
    Friend WithEvents SeriesComboBox As ComboBox
    Friend WithEvents FourthLabel As Label
    Friend WithEvents PravachanNoComboBox As ComboBox
    Friend WithEvents GathaNoComboBox As ComboBox
    Friend WithEvents FifthLabel As Label
    Friend WithEvents ShlokNoComboBox As ComboBox
    Friend WithEvents FirstLabel As Label
    Friend WithEvents LastDayTextBox As TextBox
    Friend WithEvents DisplayHindiOnlyCheckBox As CheckBox
    Friend WithEvents AuditCheckBox As CheckBox
    Friend WithEvents SixthLabel As Label
    ''' <summary>
    ''' The Text of a MaskedTextBox can include mask literals and prompt characters, depending on
    ''' TextMaskFormat. Any parsing of these times has to allow for that.
    ''' </summary>
    Friend WithEvents MorningStartMaskedBox As MaskedTextBox
    Friend WithEvents SeventhLabel As Label
    Friend WithEvents EighthLabel As Label
    ''' <summary>
    ''' Setting Value outside the range Minimum to Maximum throws ArgumentOutOfRangeException. Any
    ''' value computed for these bars needs clamping first.
    ''' </summary>
    Friend WithEvents FifthTrackBar As TrackBar
    Friend WithEvents FourthTrackBar As TrackBar
    Friend WithEvents FirstCheckBox As CheckBox
    Friend WithEvents EveningStartMaskedBox As MaskedTextBox
    Friend WithEvents NinthLabel As Label
    Friend WithEvents AutoStartTimeMaskedBox As MaskedTextBox
    Friend WithEvents FirstGroupBox As GroupBox
    Friend WithEvents AutoTimeCheckBox As CheckBox
    Friend WithEvents DrivesComboBox As ComboBox
    Friend WithEvents TenthLabel As Label
    Friend WithEvents PlayStutiCheckBox As CheckBox
    Friend WithEvents RecordPositionsCheckBox As CheckBox
    Friend WithEvents ShowWordToWordCheckBox As CheckBox
    Friend WithEvents PlayOnlineCheckBox As CheckBox
    Friend WithEvents SamaySaarStuti2ComboBox As ComboBox
    Friend WithEvents ShashtraPdfButton As Glass.GlassButton
    Friend WithEvents SecondHalfButton As Glass.GlassButton
    Friend WithEvents FirstHalfButton As Glass.GlassButton
    Friend WithEvents AutoplayButton As Glass.GlassButton
    Friend WithEvents AdvanceButton As Glass.GlassButton
    Friend WithEvents BackwardButton2 As Glass.GlassButton
    Friend WithEvents PauseButton As Glass.GlassButton
    Friend WithEvents ForwardButton2 As Glass.GlassButton
    Friend WithEvents RewindButton2 As Glass.GlassButton
    Friend WithEvents StopPlaybackButton As Glass.GlassButton
    Friend WithEvents QuitButton2 As Glass.GlassButton
    Friend WithEvents ExitAllButton2 As Glass.GlassButton
    Friend WithEvents TimeLabel2 As Label
    Friend WithEvents CurrentTimeLabel As Label
    Friend WithEvents PravachanStartButton As Glass.GlassButton
    Friend WithEvents ShowSetupButton As Glass.GlassButton
    Friend WithEvents StopButton2 As Glass.GlassButton
    Friend WithEvents NextButton As Glass.GlassButton
    Friend WithEvents StutiButton As Glass.GlassButton
    Friend WithEvents PlayMangalButton As Glass.GlassButton
    Friend WithEvents MulSetButton As Glass.GlassButton
    Friend WithEvents HindiTextCheckBox As CheckBox
    Friend WithEvents QualityCheckBox As CheckBox
    Friend WithEvents GujaratiWordLabel As Label
    Friend WithEvents HindiWordLabel As Label
    Friend WithEvents AudioQualityLabel As Label
    Friend WithEvents LanguageLabel As Label
    Friend WithEvents DiffAudioCheckBox As CheckBox
    Friend WithEvents PreviousButton As Glass.GlassButton
    Friend WithEvents GuruStutiButton As Glass.GlassButton
    Friend WithEvents FirstPanel As Panel
    Friend WithEvents SecondPanel As Panel
    Friend WithEvents ThirdPanel As Panel
    Friend WithEvents FourthPanel As Panel
    Friend WithEvents FifthPanel As Panel
    Friend WithEvents FirstTableLayout As TableLayoutPanel
    Friend WithEvents SixthPanel As Panel
    Friend WithEvents TenthPanel As Panel
    Friend WithEvents ThirdTableLayout As TableLayoutPanel
    Friend WithEvents NinthPanel As Panel
    Friend WithEvents SecondTextBox As TextBox
    Friend WithEvents ThirdGroupBox As GroupBox
    Friend WithEvents FifteenthLabel As Label
    Friend WithEvents SixteenthLabel As Label
    Friend WithEvents EighteenthLabel As Label
    Friend WithEvents SeventeenthLabel As Label
    Friend WithEvents SeventhPanel As Panel
    Friend WithEvents TwelfthPanel As Panel
    Friend WithEvents FourthTableLayout As TableLayoutPanel
    Friend WithEvents FirstTextBox As TextBox
    Friend WithEvents SecondGroupBox As GroupBox
    Friend WithEvents EleventhLabel As Label
    Friend WithEvents EleventhPanel As Panel
    Friend WithEvents SixteenthPanel As Panel
    Friend WithEvents SixthTableLayout As TableLayoutPanel
    Friend WithEvents FourteenthPanel As Panel
    Friend WithEvents FifthTableLayout As TableLayoutPanel
    Friend WithEvents ThirdTextBox As TextBox
    Friend WithEvents FourthGroupBox As GroupBox
    Friend WithEvents TwentySecondLabel As Label
    Friend WithEvents FifteenthPanel As Panel
    Friend WithEvents TwentiethPanel As Panel
    Friend WithEvents EighthTableLayout As TableLayoutPanel
    Friend WithEvents FifthTextBox As TextBox
    Friend WithEvents ThirtiethLabel As Label
    Friend WithEvents NineteenthPanel As Panel
    Friend WithEvents SeventhTextBox As TextBox
    Friend WithEvents ThirtyEighthLabel As Label
    Friend WithEvents ThirtyFifthLabel As Label
    Friend WithEvents ThirtySeventhLabel As Label
    Friend WithEvents ThirtySixthLabel As Label
    Friend WithEvents TwentyNinthLabel As Label
    Friend WithEvents ThirteenthPanel As Panel
    Friend WithEvents EighteenthPanel As Panel
    Friend WithEvents SeventhTableLayout As TableLayoutPanel
    Friend WithEvents FourthTextBox As TextBox
    Friend WithEvents FifthGroupBox As GroupBox
    Friend WithEvents TwentySixthLabel As Label
    Friend WithEvents SeventeenthPanel As Panel
    Friend WithEvents SixthTextBox As TextBox
    Friend WithEvents SeventhGroupBox As GroupBox
    Friend WithEvents ThirtyFourthLabel As Label
    Friend WithEvents ThirtyFirstLabel As Label
    Friend WithEvents ThirtySecondLabel As Label
    Friend WithEvents ThirtyThirdLabel As Label
    Friend WithEvents TwentyEighthLabel As Label
    Friend WithEvents TwentyThirdLabel As Label
    Friend WithEvents TwentySeventhLabel As Label
    Friend WithEvents TwentyFourthLabel As Label
    Friend WithEvents TwentyFifthLabel As Label
    Friend WithEvents NineteenthLabel As Label
    Friend WithEvents TwentyFirstLabel As Label
    Friend WithEvents TwentiethLabel As Label
    Friend WithEvents TwelfthLabel As Label
    Friend WithEvents ThirteenthLabel As Label
    Friend WithEvents FourteenthLabel As Label
    Friend WithEvents EighthPanel As Panel
    Friend WithEvents SixthGroupBox As GroupBox
    Friend WithEvents EighthGroupBox As GroupBox
    ''' <summary>
    ''' The main context menu. It takes effect only where it is assigned to a control's
    ''' ContextMenuStrip property or shown explicitly.
    ''' </summary>
    Friend WithEvents MainContextMenu As ContextMenuStrip
    Friend WithEvents AddControlsToDatabaseMenuItem As ToolStripMenuItem
    Friend WithEvents MangalacharanBahenshreeMenuItem As ToolStripMenuItem
    Friend WithEvents SamaysaarStutiBahenshreeMenuItem As ToolStripMenuItem
    Friend WithEvents SamaysaarStutiGohilMenuItem As ToolStripMenuItem
    Friend WithEvents GurudevStutiGohilMenuItem As ToolStripMenuItem
    Friend WithEvents SetupOptionsMenuItem As ToolStripMenuItem
    Friend WithEvents PlayFirstHalfMenuItem As ToolStripMenuItem
    Friend WithEvents PlaySecondHalfMenuItem As ToolStripMenuItem
    Friend WithEvents NextPravachanMenuItem As ToolStripMenuItem
    Friend WithEvents PreviousPravachanMenuItem As ToolStripMenuItem
    Friend WithEvents ExitAndShutdownMenuItem As ToolStripMenuItem
    Friend WithEvents DisplayLanguageMenuItem As ToolStripMenuItem
    Friend WithEvents EnglishMenuItem As ToolStripMenuItem
    Friend WithEvents HindiMenuItem As ToolStripMenuItem
    Friend WithEvents GujaratiMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' A second, separate context menu whose items are also WithEvents. Each item's Click event can
    ''' be handled independently of the main menu.
    ''' </summary>
    Friend WithEvents SecondContextMenu As ContextMenuStrip
    Friend WithEvents SpacePlayMenuItem As ToolStripMenuItem
    Friend WithEvents PausePlayMenuItem As ToolStripMenuItem
    Friend WithEvents StopMenuItem2 As ToolStripMenuItem
    Friend WithEvents Rewind30SecondsMenuItem As ToolStripMenuItem
    Friend WithEvents Forward30SecondsMenuItem As ToolStripMenuItem
    Friend WithEvents Rewind5MinutesMenuItem As ToolStripMenuItem
    Friend WithEvents Forward5MinutesMenuItem As ToolStripMenuItem
    Friend WithEvents VolumeControlMenuItem As ToolStripMenuItem
    Friend WithEvents QuitProgramMenuItem As ToolStripMenuItem
    Friend WithEvents MangalacharanGurudevMenuItem As ToolStripMenuItem
    Friend WithEvents GurudevStutiBahenshreeMenuItem As ToolStripMenuItem
    Friend WithEvents VolumeControlTwoMenuItem As ToolStripMenuItem
    Friend WithEvents QcmdfMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Public fields start at their type defaults: 0 for numbers, False for Booleans and Nothing
    ''' for Strings. Code reading them before assignment sees those values.
    ''' </summary>
    Public _playbackPosition As Long
    ''' <summary>
    ''' A WithEvents Process raises Exited only when its EnableRaisingEvents property is True.
    ''' Reading ExitCode before the process has ended throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents _pdfViewerProcess As Process
    ''' <summary>
    ''' A Long holds millisecond positions well beyond the roughly 24.8 days at which an Integer
    ''' would overflow (2,147,483,647 ms).
    ''' </summary>
    Public _lastPositionMs As Long
    Public _intervalSeconds As Integer
    Public _gathaNumber As Integer
    Public _autoPlayResult As Integer
    Public _pressedKeyCode As Integer
    Public _startIndex As Integer
    ''' <summary>
    ''' A Short holds values from -32768 to 32767. Assigning a larger Integer to it throws
    ''' OverflowException, unless integer overflow checks are turned off.
    ''' </summary>
    Public _languageCode As Short
    Public _sastraName As String
    Public _pravachanTitle As String
    Public _audioFilePath As String
    Public _pdfFilePath As String
    Public _photoPath As String
    Public _driveLetter As String
    ''' <summary>
    ''' Until assigned, this String is Nothing. Passing Nothing as a connection string to a data
    ''' provider does not open a usable connection.
    ''' </summary>
    Public _connectionString As String
    Public _autoplayFile As String
    Public _isOnline As Boolean
    Public _qualityIndex As Short
    Public _pressedKey As String
    Public _currentFileName As String
    ''' <summary>
    ''' A DateTime field starts at DateTime.MinValue and a TimeSpan field at TimeSpan.Zero.
    ''' Comparisons against these fields before assignment use those values.
    ''' </summary>
    Public _lastPlayedDate As DateTime
    Public _cutoffTime As TimeSpan
    Public _languageName As String
    Public _stutiName As String
    Public _pendingStart As Boolean
    Public _autoModeDisabled As Boolean
    Public _autoPlayStarted As Boolean
    Public _dispPhotoEnabled As Boolean
    ''' <summary>
    ''' A Double starts at 0.0. Using this field as a multiplier before it is set yields zero-sized
    ''' results.
    ''' </summary>
    Public _viewerScale As Double
    Public _fontSize As Integer
    Public _exportFolder As String
    Public _dbPath As String
    Public _outputPdfName As String
    Public _samaySaarName As String
    Public _mangalName As String
    Public _auditEnabled As Boolean
    Public _hindiOnly As Boolean
    Public _qualityChecked As Boolean
    Public _autoTimeEnabled As Boolean
    Public _diffAudio As Boolean
    Public _hindiTextEnabled As Boolean
    Public _playStutiEnabled As Boolean
    Public _isMuted As Boolean
    Public _isFullScreen As Boolean
    Public _ignoreErrors As Boolean
    Public _playbackStarted As Boolean
    Public _isSetupVisible As Boolean
    Public _showTimer As Boolean
    Public _pageCount As Integer
    ''' <summary>
    ''' This starts at 0 like the other numeric fields. Nothing in these declarations limits it to a
    ''' range.
    ''' </summary>
    Public _volumeValue As Integer
    Public _positionIndex As Integer
    ''' <summary>
    ''' Unlike the Public path fields above, this one is Private. Only members of this class can
    ''' read or change it.
    ''' </summary>
    Private _currentFilePath As String
    ''' <summary>
    ''' A Const is substituted at compile time wherever it is used. Assigning this Short to an
    ''' Integer widens implicitly without loss.
    ''' </summary>
    Private Const DefaultIntervalSeconds As Short = 34
    ''' <summary>
    ''' Private flag that starts False until code in this class sets it. It can tell whether
    ''' one-time setup has already run.
    ''' </summary>
    Private _isLoaded As Boolean
    Private _lastStatus As String
    ''' <summary>
    ''' If this is given a lazy query, each enumeration re-runs the query against the current
    ''' controls rather than a fixed snapshot. It is Nothing until assigned, so enumerating it
    ''' earlier throws NullReferenceException.
    ''' </summary>
    Private _allControls As IEnumerable(Of Control)
    ''' <summary>
    ''' These two TimeSpan fields start at zero. Subtracting one from the other can produce a
    ''' negative TimeSpan if they are not kept consistent.
    ''' </summary>
    Private _elapsedTime As TimeSpan
    Private _remainingTime As TimeSpan

    ''' <summary>
    ''' This maps to the Windows function that logs off, shuts down or restarts, depending on
    ''' uFlags. It returns nonzero on success and zero on failure. Shutdown and restart also need
    ''' the shutdown privilege to be enabled in the calling process's token. Declared Private, it
    ''' can be called only from within this class.
    ''' </summary>
    Private Declare Function ExitWindowsEx Lib "user32" Alias "ExitWindowsEx" (ByVal uFlags As Integer, ByVal dwReserved As Integer) As Integer
End Class
End Namespace
