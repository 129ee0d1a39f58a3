Namespace App
Partial Class PlayerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SidebarPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    Public WithEvents NameTextBox As System.Windows.Forms.TextBox
    Public WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Public WithEvents TitleLabel2 As System.Windows.Forms.Label
    Public WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Public WithEvents HintLabel3 As System.Windows.Forms.Label
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents GridLayout As System.Windows.Forms.TableLayoutPanel
    Public WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Public WithEvents ContactGroup As System.Windows.Forms.GroupBox
    Public WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents FormLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MiddlePanel As System.Windows.Forms.Panel
    Friend WithEvents ActionLayout As System.Windows.Forms.TableLayoutPanel
    Public WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Public WithEvents NotesGroup As System.Windows.Forms.GroupBox
    Public WithEvents SubtitleLabel2 As System.Windows.Forms.Label
    Friend WithEvents InnerPanel As System.Windows.Forms.Panel
    Friend WithEvents OuterPanel As System.Windows.Forms.Panel
    Friend WithEvents TableLayout As System.Windows.Forms.TableLayoutPanel
    Public WithEvents CityTextBox As System.Windows.Forms.TextBox
    Public WithEvents ZipLabel As System.Windows.Forms.Label
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Public WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Public WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Public WithEvents ErrorLabel2 As System.Windows.Forms.Label
    Public WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents SpacerPanel As System.Windows.Forms.Panel
    Friend WithEvents IconPanel As System.Windows.Forms.Panel
    Friend WithEvents ItemsLayout As System.Windows.Forms.TableLayoutPanel
    Public WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Public WithEvents OptionsGroup2 As System.Windows.Forms.GroupBox
    Public WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderBandPanel As System.Windows.Forms.Panel
    Public WithEvents NumberTextBox As System.Windows.Forms.TextBox
    Public WithEvents BillingGroup As System.Windows.Forms.GroupBox
    Public WithEvents FooterLabel As System.Windows.Forms.Label
    Public WithEvents VersionLabel As System.Windows.Forms.Label

End Class
End Namespace
