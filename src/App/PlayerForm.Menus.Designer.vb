Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    Public WithEvents TitleLabel4 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Public WithEvents TimeLabel3 As System.Windows.Forms.Label
    Friend WithEvents DurationLabel3 As System.Windows.Forms.Label
    Public WithEvents PositionLabel As System.Windows.Forms.Label
    Public WithEvents ArtistLabel As System.Windows.Forms.Label
    Public WithEvents AlbumLabel As System.Windows.Forms.Label
    Public WithEvents GenreLabel As System.Windows.Forms.Label
    Public WithEvents FileNameLabel As System.Windows.Forms.Label
    Friend WithEvents VolumeLabel As System.Windows.Forms.Label
    Public WithEvents SpeedLabel As System.Windows.Forms.Label
    Public WithEvents ErrorLabel3 As System.Windows.Forms.Label
    Friend WithEvents HintLabel2 As System.Windows.Forms.Label
    Friend WithEvents ControlPanel As System.Windows.Forms.Panel
    Public WithEvents PlaylistGroup As System.Windows.Forms.GroupBox
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepeatMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShuffleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MuteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullscreenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeekMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RewindMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
