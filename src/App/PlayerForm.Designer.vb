Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents InfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents OptionsGroup3 As System.Windows.Forms.GroupBox
    Friend WithEvents FirstOptionButton As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioSecond As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioThird As System.Windows.Forms.RadioButton
    Friend WithEvents BookCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SecondaryCombo As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel As System.Windows.Forms.Label
    Friend WithEvents LookupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents TopicCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Public WithEvents InputTextBox As System.Windows.Forms.TextBox
    Public WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents HiddenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ValueLabel2 As System.Windows.Forms.Label
    Friend WithEvents MorningTimeBox As System.Windows.Forms.MaskedTextBox
    Private WithEvents SubtitleLabel As System.Windows.Forms.Label
    Private WithEvents TitleLabel As System.Windows.Forms.Label
    Private WithEvents TrebleTrackBar As System.Windows.Forms.TrackBar
    Private WithEvents BassTrackBar As System.Windows.Forms.TrackBar
    Private WithEvents MuteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EveningTimeBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents CutoffTimeBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents DetailsGroup2 As System.Windows.Forms.GroupBox
    Friend WithEvents ConfirmCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CountryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FooterLabel2 As System.Windows.Forms.Label
    Public WithEvents ActiveCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents EnabledCheck As System.Windows.Forms.CheckBox
End Class
End Namespace
