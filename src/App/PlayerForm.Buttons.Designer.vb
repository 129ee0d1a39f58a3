Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    Public WithEvents AutoAdvanceCheck As System.Windows.Forms.CheckBox
    Public WithEvents RepeatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FileCombo As System.Windows.Forms.ComboBox
    Public WithEvents LoadButton As Glass.GlassButton
    Public WithEvents StopButton As Glass.GlassButton
    Public WithEvents PlayButton As Glass.GlassButton
    Public WithEvents OpenButton As Glass.GlassButton
    Public WithEvents AdvanceButton2 As Glass.GlassButton
    Public WithEvents BackwardButton As Glass.GlassButton
    Public WithEvents PauseButton2 As Glass.GlassButton
    Public WithEvents ForwardButton As Glass.GlassButton
    Public WithEvents RewindButton As Glass.GlassButton
    Public WithEvents StopPlaybackButton2 As Glass.GlassButton
    Public WithEvents QuitButton As Glass.GlassButton
    Public WithEvents ExitAllButton As Glass.GlassButton
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel3 As System.Windows.Forms.Label
    Public WithEvents OverlayButton As Glass.GlassButton
    Public WithEvents VolumeUpButton As Glass.GlassButton
    Public WithEvents VolumeDownButton As Glass.GlassButton
    Public WithEvents NextItemButton As Glass.GlassButton
    Public WithEvents FirstButton As Glass.GlassButton
    Public WithEvents QcButton As Glass.GlassButton
    Friend WithEvents CloseButton As Glass.GlassButton
    Public WithEvents HindiGujCheck As System.Windows.Forms.CheckBox
    Public WithEvents LoopCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel3 As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents DurationLabel2 As System.Windows.Forms.Label
    Public WithEvents FullscreenCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents PreviousItemButton As Glass.GlassButton
    Public WithEvents ApplyButton As Glass.GlassButton
    Friend WithEvents ControlPanel2 As System.Windows.Forms.Panel
    Friend WithEvents DisplayPanel As System.Windows.Forms.Panel
End Class
End Namespace
