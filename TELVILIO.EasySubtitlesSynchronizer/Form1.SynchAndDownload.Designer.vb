Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ReloadOriginalFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewOriginalFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToFirstSubtitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToLastSubtitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSubtitlesFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RenameVideoAndSubtitlesFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GoToTheNextGapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToThePreviousGapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualSynchAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ManualSynchTime As System.Windows.Forms.Button
    Friend WithEvents ManualSynchTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents ManualSynchIndex As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ManualSynchLV As System.Windows.Forms.ListView
    Friend WithEvents ManualSynchRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ManualSynchRemoveAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideoPlayer As TELVILIO.VideoPlayers.VideoPlayerClass
    Friend WithEvents SubtitlesSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeVideoPlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VisitTheWebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LikeUsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabDownload As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SearchSubButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents VideoTitleSearchTB As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DownloadDG As System.Windows.Forms.DataGridView
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents SearchContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DownloadSubtitlesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadFromOpensubtitlesorgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadStatusLB As System.Windows.Forms.Label
    Friend WithEvents ManualSynchAdjstBT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CopyToAdjustToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
