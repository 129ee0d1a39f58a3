Namespace PravachanPlayer
Partial Class frmOpenPDF
    Inherits System.Windows.Forms.Form

    Friend WithEvents PreviewViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PageSpinner As System.Windows.Forms.NumericUpDown
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel2 As System.Windows.Forms.Label
    Public WithEvents Time2 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseButton2 As System.Windows.Forms.Button
    Friend WithEvents PageViewer As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents LowerSplitter As System.Windows.Forms.SplitContainer
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RecentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ShowAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeftMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TextWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AudioPropertiesButton As System.Windows.Forms.Button
    Friend WithEvents FontPropertiesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAudioButton As System.Windows.Forms.Button
    Friend WithEvents AddOverlayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveOverlayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Public WithEvents Pause As System.Windows.Forms.Button
    Public WithEvents PLAYBUT As System.Windows.Forms.Button
    Friend WithEvents HoverGroup As System.Windows.Forms.GroupBox
    Public WithEvents btnLab As System.Windows.Forms.Button
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
End Class
End Namespace
