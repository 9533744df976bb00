Partial Class Form1
    Inherits System.Windows.Forms.Form

   
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSubtitleFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenVideoFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NewSubtitlesFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.RenameVideoAndSubtitlesFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveSubtitlesFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSubtitleFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewOriginalFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReloadOriginalFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.GoToTheNextErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToThePreviousErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.GoToTheNextGapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToThePreviousGapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.RepairAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertNewSubtitleAboveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertNewSubtitleBelowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.MergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitSubtitlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteSubtitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlayPauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.GoTo4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoTo4SecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.GoToTheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToPreviousSubtitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.GoTo10SubtitlesBelowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoTo10SubtitlesAboveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.GoTo50SubtitlesBelowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoTo50SubtitlesAboveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.GoToFirstSubtitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToLastSubtitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.GoToNextAudioTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToPreviousAudioTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubtitlesSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeVideoPlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionsHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitTheWebSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LikeUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenVideoFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PositionLB = New System.Windows.Forms.Label
        Me.OpenSubtitlesFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SubtitlesDG = New System.Windows.Forms.DataGridView
        Me.Position2LB = New System.Windows.Forms.Label
        Me.Line1TB = New System.Windows.Forms.Label
        Me.Line2TB = New System.Windows.Forms.Label
        Me.TabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.TabPageMoveStart = New DevExpress.XtraTab.XtraTabPage
        Me.MoveSubButton = New DevExpress.XtraEditors.SimpleButton
        Me.MoveSubGroupControl = New DevExpress.XtraEditors.GroupControl
        Me.MoveSubFromCurrentRadio = New System.Windows.Forms.RadioButton
        Me.MoveSubAllRadio = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.MoveSubSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPageInfo = New DevExpress.XtraTab.XtraTabPage
        Me.InfoButton = New DevExpress.XtraEditors.SimpleButton
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.TabAdjust = New DevExpress.XtraTab.XtraTabPage
        Me.AdjustTime2BT = New System.Windows.Forms.Button
        Me.AdjustTime1BT = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Adjust2SpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.Adjust1SpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.Adjust1TimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.AdjustButton = New DevExpress.XtraEditors.SimpleButton
        Me.Adjust2TimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.AdjustLabel2 = New System.Windows.Forms.Label
        Me.AdjustLabel1 = New System.Windows.Forms.Label
        Me.TabPageManual = New DevExpress.XtraTab.XtraTabPage
        Me.ManualSynchAdjstBT = New DevExpress.XtraEditors.SimpleButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.ManualSynchRemoveAll = New DevExpress.XtraEditors.SimpleButton
        Me.ManualSynchRemove = New DevExpress.XtraEditors.SimpleButton
        Me.ManualSynchLV = New System.Windows.Forms.ListView
        Me.ManualSynchAdd = New DevExpress.XtraEditors.SimpleButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ManualSynchTime = New System.Windows.Forms.Button
        Me.ManualSynchTimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.ManualSynchIndex = New DevExpress.XtraEditors.SpinEdit
        Me.ManualSynchApply = New DevExpress.XtraEditors.SimpleButton
        Me.TabPageChangeStart = New DevExpress.XtraTab.XtraTabPage
        Me.ChangeStartTimeBT = New System.Windows.Forms.Button
        Me.ChangeStartTimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.ChangeStartButton = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.ChangeStartFromCurrentRadio = New System.Windows.Forms.RadioButton
        Me.ChangeStartAllRadio = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPageExtend = New DevExpress.XtraTab.XtraTabPage
        Me.ExtendButton = New DevExpress.XtraEditors.SimpleButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.ExtendSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPageManualFPS = New DevExpress.XtraTab.XtraTabPage
        Me.RecynchMove = New DevExpress.XtraEditors.CheckEdit
        Me.RecynchSuggestRate = New DevExpress.XtraEditors.CheckEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.RecynchLabel4 = New System.Windows.Forms.Label
        Me.RecynchLabel3 = New System.Windows.Forms.Label
        Me.RecynchLabel2 = New System.Windows.Forms.Label
        Me.RecynchLabel1 = New System.Windows.Forms.Label
        Me.RecynchTimeBT4 = New System.Windows.Forms.Button
        Me.RecynchTime4 = New DevExpress.XtraEditors.TimeEdit
        Me.RecynchSub4 = New DevExpress.XtraEditors.SpinEdit
        Me.RecynchTimeBT3 = New System.Windows.Forms.Button
        Me.RecynchTime3 = New DevExpress.XtraEditors.TimeEdit
        Me.RecynchSub3 = New DevExpress.XtraEditors.SpinEdit
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.RecynchTimeBT2 = New System.Windows.Forms.Button
        Me.RecynchTimeBT1 = New System.Windows.Forms.Button
        Me.RecynchTime2 = New DevExpress.XtraEditors.TimeEdit
        Me.RecynchSub2 = New DevExpress.XtraEditors.SpinEdit
        Me.RecynchButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.RecynchTime1 = New DevExpress.XtraEditors.TimeEdit
        Me.RecynchSub1 = New DevExpress.XtraEditors.SpinEdit
        Me.TabPageFPS = New DevExpress.XtraTab.XtraTabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.RecynchToCB = New DevExpress.XtraEditors.ComboBoxEdit
        Me.RecynchFromCB = New DevExpress.XtraEditors.ComboBoxEdit
        Me.RecynchButton = New DevExpress.XtraEditors.SimpleButton
        Me.TabPageRepair = New DevExpress.XtraTab.XtraTabPage
        Me.RepairCheckEdit9 = New DevExpress.XtraEditors.CheckEdit
        Me.ReplaceNewText = New System.Windows.Forms.TextBox
        Me.ReplaceOldText = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.RepairButton = New DevExpress.XtraEditors.SimpleButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.RepairCheckEdit8 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit7 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit5 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit6 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit4 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit3 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit2 = New DevExpress.XtraEditors.CheckEdit
        Me.RepairCheckEdit1 = New DevExpress.XtraEditors.CheckEdit
        Me.TabPageFind = New DevExpress.XtraTab.XtraTabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.ResultsTextBox = New System.Windows.Forms.TextBox
        Me.FindButton = New DevExpress.XtraEditors.SimpleButton
        Me.FindTextBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabDownload = New DevExpress.XtraTab.XtraTabPage
        Me.DownloadStatusLB = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.SearchSubButton = New DevExpress.XtraEditors.SimpleButton
        Me.VideoTitleSearchTB = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.DownloadDG = New System.Windows.Forms.DataGridView
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.PlayBT = New System.Windows.Forms.PictureBox
        Me.StopBT = New System.Windows.Forms.PictureBox
        Me.RewBT = New System.Windows.Forms.PictureBox
        Me.FFTB = New System.Windows.Forms.PictureBox
        Me.GoBackBT = New System.Windows.Forms.PictureBox
        Me.VideoTrackBar = New DevExpress.XtraEditors.TrackBarControl
        Me.DefaultToolTipController1 = New DevExpress.Utils.DefaultToolTipController(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToManualSynchToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstSpokenSubToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexOnlyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexAndTimeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LastSpokenSubToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexOnlyToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexAndTimeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToAdjustToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexAndTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertNewSubtitleAboveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.VideoPlayer = New TELVILIO.VideoPlayers.VideoPlayerClass
        Me.SearchContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DownloadSubtitlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloadFromOpensubtitlesorgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AudioTrackLB = New System.Windows.Forms.Label
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.SaveSubtitlesFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.VolumeTrackBar = New DevExpress.XtraEditors.ZoomTrackBarControl
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SubtitlesDG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPageMoveStart.SuspendLayout()
        CType(Me.MoveSubGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MoveSubGroupControl.SuspendLayout()
        CType(Me.MoveSubSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInfo.SuspendLayout()
        Me.TabAdjust.SuspendLayout()
        CType(Me.Adjust2SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Adjust1SpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Adjust1TimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Adjust2TimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageManual.SuspendLayout()
        CType(Me.ManualSynchTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ManualSynchIndex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageChangeStart.SuspendLayout()
        CType(Me.ChangeStartTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.TabPageExtend.SuspendLayout()
        CType(Me.ExtendSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageManualFPS.SuspendLayout()
        CType(Me.RecynchMove.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchSuggestRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchTime4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchSub4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchTime3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchSub3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchTime2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchSub2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchTime1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchSub1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFPS.SuspendLayout()
        CType(Me.RecynchToCB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecynchFromCB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRepair.SuspendLayout()
        CType(Me.RepairCheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepairCheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFind.SuspendLayout()
        Me.TabDownload.SuspendLayout()
        CType(Me.DownloadDG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlayBT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopBT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RewBT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FFTB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GoBackBT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoTrackBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchContextMenuStrip.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumeTrackBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.MenuStrip1, DevExpress.Utils.DefaultBoolean.[True])
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.VideoToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1022, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenSubtitleFileMenu, Me.OpenVideoFileMenu, Me.ToolStripSeparator1, Me.NewSubtitlesFileToolStripMenuItem, Me.ToolStripSeparator14, Me.RenameVideoAndSubtitlesFilesToolStripMenuItem, Me.ToolStripSeparator15, Me.SaveSubtitlesFileToolStripMenuItem, Me.SaveSubtitleFileToolStripMenuItem, Me.ToolStripSeparator2, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenSubtitleFileMenu
        '
        Me.OpenSubtitleFileMenu.Name = "OpenSubtitleFileMenu"
        Me.OpenSubtitleFileMenu.ShortcutKeyDisplayString = "Ctrl+O"
        Me.OpenSubtitleFileMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenSubtitleFileMenu.Size = New System.Drawing.Size(368, 22)
        Me.OpenSubtitleFileMenu.Text = "Open Subtitle File"
        '
        'OpenVideoFileMenu
        '
        Me.OpenVideoFileMenu.Name = "OpenVideoFileMenu"
        Me.OpenVideoFileMenu.ShortcutKeyDisplayString = "Ctrl+Shift+O"
        Me.OpenVideoFileMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenVideoFileMenu.Size = New System.Drawing.Size(368, 22)
        Me.OpenVideoFileMenu.Text = "Open Video file"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(365, 6)
        '
        'NewSubtitlesFileToolStripMenuItem
        '
        Me.NewSubtitlesFileToolStripMenuItem.Name = "NewSubtitlesFileToolStripMenuItem"
        Me.NewSubtitlesFileToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.NewSubtitlesFileToolStripMenuItem.Text = "New Subtitles File"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(365, 6)
        '
        'RenameVideoAndSubtitlesFilesToolStripMenuItem
        '
        Me.RenameVideoAndSubtitlesFilesToolStripMenuItem.Name = "RenameVideoAndSubtitlesFilesToolStripMenuItem"
        Me.RenameVideoAndSubtitlesFilesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.RenameVideoAndSubtitlesFilesToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.RenameVideoAndSubtitlesFilesToolStripMenuItem.Text = "Rename Video and Subtitles Files to Common Name"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(365, 6)
        '
        'SaveSubtitlesFileToolStripMenuItem
        '
        Me.SaveSubtitlesFileToolStripMenuItem.Name = "SaveSubtitlesFileToolStripMenuItem"
        Me.SaveSubtitlesFileToolStripMenuItem.ShortcutKeyDisplayString = " Ctrl+S"
        Me.SaveSubtitlesFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveSubtitlesFileToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.SaveSubtitlesFileToolStripMenuItem.Text = "Save Subtitles File"
        '
        'SaveSubtitleFileToolStripMenuItem
        '
        Me.SaveSubtitleFileToolStripMenuItem.Name = "SaveSubtitleFileToolStripMenuItem"
        Me.SaveSubtitleFileToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Shift+S"
        Me.SaveSubtitleFileToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveSubtitleFileToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.SaveSubtitleFileToolStripMenuItem.Text = "Save Subtitles File as..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(365, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Q"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripSeparator13, Me.ViewOriginalFileToolStripMenuItem, Me.ReloadOriginalFileToolStripMenuItem, Me.ToolStripSeparator3, Me.GoToTheNextErrorToolStripMenuItem, Me.GoToThePreviousErrorToolStripMenuItem, Me.ToolStripSeparator16, Me.GoToTheNextGapToolStripMenuItem, Me.GoToThePreviousGapToolStripMenuItem, Me.ToolStripSeparator4, Me.RepairAllToolStripMenuItem, Me.ToolStripSeparator8, Me.InsertNewSubtitleAboveToolStripMenuItem, Me.InsertNewSubtitleBelowToolStripMenuItem, Me.ToolStripSeparator6, Me.ClearAllToolStripMenuItem, Me.ToolStripSeparator22, Me.MergeToolStripMenuItem, Me.SplitSubtitlesToolStripMenuItem, Me.ToolStripSeparator5, Me.DeleteSubtitleToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.UndoToolStripMenuItem.Text = "Undo Last Action"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(270, 6)
        '
        'ViewOriginalFileToolStripMenuItem
        '
        Me.ViewOriginalFileToolStripMenuItem.Name = "ViewOriginalFileToolStripMenuItem"
        Me.ViewOriginalFileToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.ViewOriginalFileToolStripMenuItem.Text = "View Original File"
        '
        'ReloadOriginalFileToolStripMenuItem
        '
        Me.ReloadOriginalFileToolStripMenuItem.Name = "ReloadOriginalFileToolStripMenuItem"
        Me.ReloadOriginalFileToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.ReloadOriginalFileToolStripMenuItem.Text = "Reload Original File"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(270, 6)
        '
        'GoToTheNextErrorToolStripMenuItem
        '
        Me.GoToTheNextErrorToolStripMenuItem.Name = "GoToTheNextErrorToolStripMenuItem"
        Me.GoToTheNextErrorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.GoToTheNextErrorToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.GoToTheNextErrorToolStripMenuItem.Text = "Go To The Next Error"
        '
        'GoToThePreviousErrorToolStripMenuItem
        '
        Me.GoToThePreviousErrorToolStripMenuItem.Name = "GoToThePreviousErrorToolStripMenuItem"
        Me.GoToThePreviousErrorToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.GoToThePreviousErrorToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.GoToThePreviousErrorToolStripMenuItem.Text = "Go To The Previous Error"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(270, 6)
        '
        'GoToTheNextGapToolStripMenuItem
        '
        Me.GoToTheNextGapToolStripMenuItem.Name = "GoToTheNextGapToolStripMenuItem"
        Me.GoToTheNextGapToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GoToTheNextGapToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.GoToTheNextGapToolStripMenuItem.Text = "Go To The Next Gap"
        '
        'GoToThePreviousGapToolStripMenuItem
        '
        Me.GoToThePreviousGapToolStripMenuItem.Name = "GoToThePreviousGapToolStripMenuItem"
        Me.GoToThePreviousGapToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GoToThePreviousGapToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.GoToThePreviousGapToolStripMenuItem.Text = "Go To The Previous Gap"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(270, 6)
        '
        'RepairAllToolStripMenuItem
        '
        Me.RepairAllToolStripMenuItem.Name = "RepairAllToolStripMenuItem"
        Me.RepairAllToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+R"
        Me.RepairAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RepairAllToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.RepairAllToolStripMenuItem.Text = "Repair All"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(270, 6)
        '
        'InsertNewSubtitleAboveToolStripMenuItem
        '
        Me.InsertNewSubtitleAboveToolStripMenuItem.Name = "InsertNewSubtitleAboveToolStripMenuItem"
        Me.InsertNewSubtitleAboveToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+I"
        Me.InsertNewSubtitleAboveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.InsertNewSubtitleAboveToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.InsertNewSubtitleAboveToolStripMenuItem.Text = "Insert Subtitle Above"
        '
        'InsertNewSubtitleBelowToolStripMenuItem
        '
        Me.InsertNewSubtitleBelowToolStripMenuItem.Name = "InsertNewSubtitleBelowToolStripMenuItem"
        Me.InsertNewSubtitleBelowToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Shift+I"
        Me.InsertNewSubtitleBelowToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.InsertNewSubtitleBelowToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.InsertNewSubtitleBelowToolStripMenuItem.Text = "Insert Subtitle Below"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(270, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(270, 6)
        '
        'MergeToolStripMenuItem
        '
        Me.MergeToolStripMenuItem.Name = "MergeToolStripMenuItem"
        Me.MergeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MergeToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.MergeToolStripMenuItem.Text = "Merge Subtitles"
        '
        'SplitSubtitlesToolStripMenuItem
        '
        Me.SplitSubtitlesToolStripMenuItem.Name = "SplitSubtitlesToolStripMenuItem"
        Me.SplitSubtitlesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.SplitSubtitlesToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.SplitSubtitlesToolStripMenuItem.Text = "Split Subtitles"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(270, 6)
        '
        'DeleteSubtitleToolStripMenuItem
        '
        Me.DeleteSubtitleToolStripMenuItem.Name = "DeleteSubtitleToolStripMenuItem"
        Me.DeleteSubtitleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DeleteSubtitleToolStripMenuItem.Size = New System.Drawing.Size(273, 22)
        Me.DeleteSubtitleToolStripMenuItem.Text = "Delete Subtitle"
        '
        'VideoToolStripMenuItem
        '
        Me.VideoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayPauseToolStripMenuItem, Me.StopToolStripMenuItem, Me.ToolStripSeparator9, Me.GoTo4ToolStripMenuItem, Me.GoTo4SecToolStripMenuItem, Me.ToolStripSeparator10, Me.GoToTheToolStripMenuItem, Me.GoToPreviousSubtitleToolStripMenuItem, Me.ToolStripSeparator12, Me.GoTo10SubtitlesBelowToolStripMenuItem, Me.GoTo10SubtitlesAboveToolStripMenuItem, Me.ToolStripSeparator11, Me.GoTo50SubtitlesBelowToolStripMenuItem, Me.GoTo50SubtitlesAboveToolStripMenuItem, Me.ToolStripSeparator17, Me.GoToFirstSubtitleToolStripMenuItem, Me.GoToLastSubtitleToolStripMenuItem, Me.ToolStripSeparator21, Me.GoToNextAudioTrackToolStripMenuItem, Me.GoToPreviousAudioTrackToolStripMenuItem})
        Me.VideoToolStripMenuItem.Name = "VideoToolStripMenuItem"
        Me.VideoToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.VideoToolStripMenuItem.Text = "Video"
        '
        'PlayPauseToolStripMenuItem
        '
        Me.PlayPauseToolStripMenuItem.Name = "PlayPauseToolStripMenuItem"
        Me.PlayPauseToolStripMenuItem.ShortcutKeys = (System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Space)
        Me.PlayPauseToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.PlayPauseToolStripMenuItem.Text = "Play / Pause"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Space), System.Windows.Forms.Keys)
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(277, 6)
        '
        'GoTo4ToolStripMenuItem
        '
        Me.GoTo4ToolStripMenuItem.Name = "GoTo4ToolStripMenuItem"
        Me.GoTo4ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.GoTo4ToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoTo4ToolStripMenuItem.Text = "Go Back 4 sec"
        '
        'GoTo4SecToolStripMenuItem
        '
        Me.GoTo4SecToolStripMenuItem.Name = "GoTo4SecToolStripMenuItem"
        Me.GoTo4SecToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.GoTo4SecToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoTo4SecToolStripMenuItem.Text = "Go Forword 4 sec "
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(277, 6)
        '
        'GoToTheToolStripMenuItem
        '
        Me.GoToTheToolStripMenuItem.Name = "GoToTheToolStripMenuItem"
        Me.GoToTheToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.GoToTheToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoToTheToolStripMenuItem.Text = "Go To Next Subtitle"
        '
        'GoToPreviousSubtitleToolStripMenuItem
        '
        Me.GoToPreviousSubtitleToolStripMenuItem.Name = "GoToPreviousSubtitleToolStripMenuItem"
        Me.GoToPreviousSubtitleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.GoToPreviousSubtitleToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoToPreviousSubtitleToolStripMenuItem.Text = "Go To Previous Subtitle"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(277, 6)
        '
        'GoTo10SubtitlesBelowToolStripMenuItem
        '
        Me.GoTo10SubtitlesBelowToolStripMenuItem.Name = "GoTo10SubtitlesBelowToolStripMenuItem"
        Me.GoTo10SubtitlesBelowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.GoTo10SubtitlesBelowToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoTo10SubtitlesBelowToolStripMenuItem.Text = "Go to 10 subtitles Below"
        '
        'GoTo10SubtitlesAboveToolStripMenuItem
        '
        Me.GoTo10SubtitlesAboveToolStripMenuItem.Name = "GoTo10SubtitlesAboveToolStripMenuItem"
        Me.GoTo10SubtitlesAboveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.GoTo10SubtitlesAboveToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoTo10SubtitlesAboveToolStripMenuItem.Text = "Go to 10 Subtitles Above"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(277, 6)
        '
        'GoTo50SubtitlesBelowToolStripMenuItem
        '
        Me.GoTo50SubtitlesBelowToolStripMenuItem.Name = "GoTo50SubtitlesBelowToolStripMenuItem"
        Me.GoTo50SubtitlesBelowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.GoTo50SubtitlesBelowToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoTo50SubtitlesBelowToolStripMenuItem.Text = "Go To 50 Subtitles Below"
        '
        'GoTo50SubtitlesAboveToolStripMenuItem
        '
        Me.GoTo50SubtitlesAboveToolStripMenuItem.Name = "GoTo50SubtitlesAboveToolStripMenuItem"
        Me.GoTo50SubtitlesAboveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.GoTo50SubtitlesAboveToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoTo50SubtitlesAboveToolStripMenuItem.Text = "Go To 50 Subtitles Above"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(277, 6)
        '
        'GoToFirstSubtitleToolStripMenuItem
        '
        Me.GoToFirstSubtitleToolStripMenuItem.Name = "GoToFirstSubtitleToolStripMenuItem"
        Me.GoToFirstSubtitleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.GoToFirstSubtitleToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoToFirstSubtitleToolStripMenuItem.Text = "Go To First Subtitle"
        '
        'GoToLastSubtitleToolStripMenuItem
        '
        Me.GoToLastSubtitleToolStripMenuItem.Name = "GoToLastSubtitleToolStripMenuItem"
        Me.GoToLastSubtitleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.GoToLastSubtitleToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoToLastSubtitleToolStripMenuItem.Text = "Go To Last Subtitle"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(277, 6)
        '
        'GoToNextAudioTrackToolStripMenuItem
        '
        Me.GoToNextAudioTrackToolStripMenuItem.Name = "GoToNextAudioTrackToolStripMenuItem"
        Me.GoToNextAudioTrackToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.GoToNextAudioTrackToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoToNextAudioTrackToolStripMenuItem.Text = "Go To Next Audio Track"
        '
        'GoToPreviousAudioTrackToolStripMenuItem
        '
        Me.GoToPreviousAudioTrackToolStripMenuItem.Name = "GoToPreviousAudioTrackToolStripMenuItem"
        Me.GoToPreviousAudioTrackToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.GoToPreviousAudioTrackToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GoToPreviousAudioTrackToolStripMenuItem.Text = "Go To Previous Audio Track"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubtitlesSettingsToolStripMenuItem, Me.ToolStripSeparator19, Me.ChangeVideoPlayerToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'SubtitlesSettingsToolStripMenuItem
        '
        Me.SubtitlesSettingsToolStripMenuItem.Name = "SubtitlesSettingsToolStripMenuItem"
        Me.SubtitlesSettingsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SubtitlesSettingsToolStripMenuItem.Text = "Subtitles Settings"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(181, 6)
        '
        'ChangeVideoPlayerToolStripMenuItem
        '
        Me.ChangeVideoPlayerToolStripMenuItem.Name = "ChangeVideoPlayerToolStripMenuItem"
        Me.ChangeVideoPlayerToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ChangeVideoPlayerToolStripMenuItem.Text = "Change Video Player"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.VersionsHistoryToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.VisitTheWebSiteToolStripMenuItem, Me.LikeUsToolStripMenuItem, Me.ToolStripSeparator18, Me.AboutToolStripMenuItem1})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'VersionsHistoryToolStripMenuItem
        '
        Me.VersionsHistoryToolStripMenuItem.Name = "VersionsHistoryToolStripMenuItem"
        Me.VersionsHistoryToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.VersionsHistoryToolStripMenuItem.Text = "Versions History"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'VisitTheWebSiteToolStripMenuItem
        '
        Me.VisitTheWebSiteToolStripMenuItem.Name = "VisitTheWebSiteToolStripMenuItem"
        Me.VisitTheWebSiteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.VisitTheWebSiteToolStripMenuItem.Text = "Visit the web site"
        '
        'LikeUsToolStripMenuItem
        '
        Me.LikeUsToolStripMenuItem.Name = "LikeUsToolStripMenuItem"
        Me.LikeUsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.LikeUsToolStripMenuItem.Text = "'Like' us to Facebook"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(180, 6)
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'PositionLB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PositionLB, DevExpress.Utils.DefaultBoolean.[True])
        Me.PositionLB.AutoSize = True
        Me.PositionLB.BackColor = System.Drawing.Color.Black
        Me.PositionLB.ForeColor = System.Drawing.Color.Red
        Me.PositionLB.Location = New System.Drawing.Point(12, 27)
        Me.PositionLB.Name = "PositionLB"
        Me.PositionLB.Size = New System.Drawing.Size(13, 13)
        Me.PositionLB.TabIndex = 6
        Me.PositionLB.Text = "0"
        '
        'Panel1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Panel1, DevExpress.Utils.DefaultBoolean.[True])
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Cornsilk
        Me.Panel1.Controls.Add(Me.SubtitlesDG)
        Me.Panel1.Location = New System.Drawing.Point(2, 316)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1020, 301)
        Me.Panel1.TabIndex = 7
        '
        'SubtitlesDG
        '
        Me.SubtitlesDG.AllowDrop = True
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.SubtitlesDG, DevExpress.Utils.DefaultBoolean.[True])
        Me.SubtitlesDG.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SubtitlesDG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.SubtitlesDG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SubtitlesDG.DefaultCellStyle = DataGridViewCellStyle2
        Me.SubtitlesDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubtitlesDG.Location = New System.Drawing.Point(0, 0)
        Me.SubtitlesDG.Name = "SubtitlesDG"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SubtitlesDG.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.SubtitlesDG.Size = New System.Drawing.Size(1020, 301)
        Me.SubtitlesDG.TabIndex = 0
        '
        'Position2LB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Position2LB, DevExpress.Utils.DefaultBoolean.[True])
        Me.Position2LB.AutoSize = True
        Me.Position2LB.BackColor = System.Drawing.Color.Black
        Me.Position2LB.ForeColor = System.Drawing.Color.Red
        Me.Position2LB.Location = New System.Drawing.Point(234, 27)
        Me.Position2LB.Name = "Position2LB"
        Me.Position2LB.Size = New System.Drawing.Size(13, 13)
        Me.Position2LB.TabIndex = 8
        Me.Position2LB.Text = "0"
        '
        'Line1TB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Line1TB, DevExpress.Utils.DefaultBoolean.[True])
        Me.Line1TB.BackColor = System.Drawing.Color.DimGray
        Me.Line1TB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Line1TB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Line1TB.ForeColor = System.Drawing.Color.Yellow
        Me.Line1TB.Location = New System.Drawing.Point(10, 226)
        Me.Line1TB.Name = "Line1TB"
        Me.Line1TB.Size = New System.Drawing.Size(314, 19)
        Me.Line1TB.TabIndex = 9
        Me.Line1TB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Line2TB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Line2TB, DevExpress.Utils.DefaultBoolean.[True])
        Me.Line2TB.BackColor = System.Drawing.Color.DimGray
        Me.Line2TB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Line2TB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Line2TB.ForeColor = System.Drawing.Color.Yellow
        Me.Line2TB.Location = New System.Drawing.Point(10, 245)
        Me.Line2TB.Name = "Line2TB"
        Me.Line2TB.Size = New System.Drawing.Size(314, 22)
        Me.Line2TB.TabIndex = 10
        Me.Line2TB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(328, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabPage = Me.TabPageMoveStart
        Me.TabControl1.Size = New System.Drawing.Size(694, 209)
        Me.TabControl1.TabIndex = 11
        Me.TabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPageInfo, Me.TabAdjust, Me.TabPageManual, Me.TabPageMoveStart, Me.TabPageChangeStart, Me.TabPageExtend, Me.TabPageManualFPS, Me.TabPageFPS, Me.TabPageRepair, Me.TabPageFind, Me.TabDownload})
        '
        'TabPageMoveStart
        '
        Me.TabPageMoveStart.Controls.Add(Me.MoveSubButton)
        Me.TabPageMoveStart.Controls.Add(Me.MoveSubGroupControl)
        Me.TabPageMoveStart.Controls.Add(Me.Label2)
        Me.TabPageMoveStart.Controls.Add(Me.MoveSubSpinEdit)
        Me.TabPageMoveStart.Controls.Add(Me.Label1)
        Me.TabPageMoveStart.Name = "TabPageMoveStart"
        Me.TabPageMoveStart.Size = New System.Drawing.Size(685, 178)
        Me.TabPageMoveStart.Text = "Move Start"
        '
        'MoveSubButton
        '
        Me.MoveSubButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.MoveSubButton.Appearance.Options.UseFont = True
        Me.MoveSubButton.Location = New System.Drawing.Point(232, 105)
        Me.MoveSubButton.Name = "MoveSubButton"
        Me.MoveSubButton.Size = New System.Drawing.Size(62, 23)
        Me.MoveSubButton.TabIndex = 5
        Me.MoveSubButton.Text = "Apply"
        '
        'MoveSubGroupControl
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.MoveSubGroupControl, DevExpress.Utils.DefaultBoolean.[True])
        Me.MoveSubGroupControl.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MoveSubGroupControl.Appearance.Options.UseFont = True
        Me.MoveSubGroupControl.Controls.Add(Me.MoveSubFromCurrentRadio)
        Me.MoveSubGroupControl.Controls.Add(Me.MoveSubAllRadio)
        Me.MoveSubGroupControl.Location = New System.Drawing.Point(7, 48)
        Me.MoveSubGroupControl.Name = "MoveSubGroupControl"
        Me.MoveSubGroupControl.Size = New System.Drawing.Size(207, 80)
        Me.MoveSubGroupControl.TabIndex = 4
        Me.MoveSubGroupControl.Text = "Region of changes"
        '
        'MoveSubFromCurrentRadio
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.MoveSubFromCurrentRadio, DevExpress.Utils.DefaultBoolean.[True])
        Me.MoveSubFromCurrentRadio.AutoSize = True
        Me.MoveSubFromCurrentRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MoveSubFromCurrentRadio.Location = New System.Drawing.Point(17, 48)
        Me.MoveSubFromCurrentRadio.Name = "MoveSubFromCurrentRadio"
        Me.MoveSubFromCurrentRadio.Size = New System.Drawing.Size(147, 17)
        Me.MoveSubFromCurrentRadio.TabIndex = 1
        Me.MoveSubFromCurrentRadio.TabStop = True
        Me.MoveSubFromCurrentRadio.Text = "From current position"
        Me.MoveSubFromCurrentRadio.UseVisualStyleBackColor = True
        '
        'MoveSubAllRadio
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.MoveSubAllRadio, DevExpress.Utils.DefaultBoolean.[True])
        Me.MoveSubAllRadio.AutoSize = True
        Me.MoveSubAllRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MoveSubAllRadio.Location = New System.Drawing.Point(17, 24)
        Me.MoveSubAllRadio.Name = "MoveSubAllRadio"
        Me.MoveSubAllRadio.Size = New System.Drawing.Size(92, 17)
        Me.MoveSubAllRadio.TabIndex = 0
        Me.MoveSubAllRadio.TabStop = True
        Me.MoveSubAllRadio.Text = "All Subtitles"
        Me.MoveSubAllRadio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label2, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(258, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ms up or down"
        '
        'MoveSubSpinEdit
        '
        Me.MoveSubSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MoveSubSpinEdit.Location = New System.Drawing.Point(190, 17)
        Me.MoveSubSpinEdit.Name = "MoveSubSpinEdit"
        Me.MoveSubSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.MoveSubSpinEdit.Properties.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.MoveSubSpinEdit.Properties.IsFloatValue = False
        Me.MoveSubSpinEdit.Properties.Mask.EditMask = "######"
        Me.MoveSubSpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.MoveSubSpinEdit.Properties.MinValue = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.MoveSubSpinEdit.Properties.NullText = "0"
        Me.MoveSubSpinEdit.Size = New System.Drawing.Size(62, 20)
        Me.MoveSubSpinEdit.TabIndex = 0
        Me.MoveSubSpinEdit.TabStop = False
        '
        'Label1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label1, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Change the starting point at"
        '
        'TabPageInfo
        '
        Me.TabPageInfo.Controls.Add(Me.InfoButton)
        Me.TabPageInfo.Controls.Add(Me.InfoLabel)
        Me.TabPageInfo.Name = "TabPageInfo"
        Me.TabPageInfo.Size = New System.Drawing.Size(685, 178)
        Me.TabPageInfo.Text = "Info"
        '
        'InfoButton
        '
        Me.InfoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.InfoButton.Appearance.Options.UseFont = True
        Me.InfoButton.Location = New System.Drawing.Point(617, 144)
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(62, 23)
        Me.InfoButton.TabIndex = 12
        Me.InfoButton.Text = "Refresh"
        '
        'InfoLabel
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.InfoLabel, DevExpress.Utils.DefaultBoolean.[True])
        Me.InfoLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.Sienna
        Me.InfoLabel.Location = New System.Drawing.Point(3, 0)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(676, 170)
        Me.InfoLabel.TabIndex = 5
        Me.InfoLabel.Text = "Subtitle File"
        '
        'TabAdjust
        '
        Me.TabAdjust.Controls.Add(Me.AdjustTime2BT)
        Me.TabAdjust.Controls.Add(Me.AdjustTime1BT)
        Me.TabAdjust.Controls.Add(Me.Label20)
        Me.TabAdjust.Controls.Add(Me.Label21)
        Me.TabAdjust.Controls.Add(Me.Adjust2SpinEdit)
        Me.TabAdjust.Controls.Add(Me.Adjust1SpinEdit)
        Me.TabAdjust.Controls.Add(Me.Adjust1TimeEdit)
        Me.TabAdjust.Controls.Add(Me.AdjustButton)
        Me.TabAdjust.Controls.Add(Me.Adjust2TimeEdit)
        Me.TabAdjust.Controls.Add(Me.AdjustLabel2)
        Me.TabAdjust.Controls.Add(Me.AdjustLabel1)
        Me.TabAdjust.Name = "TabAdjust"
        Me.TabAdjust.Size = New System.Drawing.Size(685, 178)
        Me.TabAdjust.Text = "Adjust"
        '
        'AdjustTime2BT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AdjustTime2BT, DevExpress.Utils.DefaultBoolean.[True])
        Me.AdjustTime2BT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AdjustTime2BT.Location = New System.Drawing.Point(363, 67)
        Me.AdjustTime2BT.Name = "AdjustTime2BT"
        Me.AdjustTime2BT.Size = New System.Drawing.Size(37, 21)
        ToolTipTitleItem1.Text = "Sets the Expected Start for the last spoken Subtitle from video’s current position"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        Me.DefaultToolTipController1.SetSuperTip(Me.AdjustTime2BT, SuperToolTip1)
        Me.AdjustTime2BT.TabIndex = 30
        Me.AdjustTime2BT.TabStop = False
        Me.AdjustTime2BT.Text = "<<"
        Me.AdjustTime2BT.UseVisualStyleBackColor = True
        '
        'AdjustTime1BT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AdjustTime1BT, DevExpress.Utils.DefaultBoolean.[True])
        Me.AdjustTime1BT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AdjustTime1BT.Location = New System.Drawing.Point(363, 39)
        Me.AdjustTime1BT.Name = "AdjustTime1BT"
        Me.AdjustTime1BT.Size = New System.Drawing.Size(37, 22)
        ToolTipTitleItem2.Text = "Sets the Expected Start for the first spoken Subtitle from video’s current positi" & _
            "on"
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        Me.DefaultToolTipController1.SetSuperTip(Me.AdjustTime1BT, SuperToolTip3)
        Me.AdjustTime1BT.TabIndex = 29
        Me.AdjustTime1BT.TabStop = False
        Me.AdjustTime1BT.Text = "<<"
        Me.AdjustTime1BT.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label20, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label20.Location = New System.Drawing.Point(243, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 14)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Expected Start"
        '
        'Label21
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label21, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label21.Location = New System.Drawing.Point(167, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 14)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Index"
        '
        'Adjust2SpinEdit
        '
        Me.Adjust2SpinEdit.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Adjust2SpinEdit.Location = New System.Drawing.Point(158, 68)
        Me.Adjust2SpinEdit.Name = "Adjust2SpinEdit"
        Me.Adjust2SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Adjust2SpinEdit.Properties.IsFloatValue = False
        Me.Adjust2SpinEdit.Properties.Mask.EditMask = "######"
        Me.Adjust2SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Adjust2SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Adjust2SpinEdit.Properties.NullText = "0"
        Me.Adjust2SpinEdit.Size = New System.Drawing.Size(62, 20)
        Me.Adjust2SpinEdit.TabIndex = 9
        Me.Adjust2SpinEdit.TabStop = False
        '
        'Adjust1SpinEdit
        '
        Me.Adjust1SpinEdit.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Adjust1SpinEdit.Location = New System.Drawing.Point(158, 41)
        Me.Adjust1SpinEdit.Name = "Adjust1SpinEdit"
        Me.Adjust1SpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Adjust1SpinEdit.Properties.IsFloatValue = False
        Me.Adjust1SpinEdit.Properties.Mask.EditMask = "######"
        Me.Adjust1SpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Adjust1SpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Adjust1SpinEdit.Properties.NullText = "0"
        Me.Adjust1SpinEdit.Size = New System.Drawing.Size(62, 20)
        Me.Adjust1SpinEdit.TabIndex = 8
        Me.Adjust1SpinEdit.TabStop = False
        '
        'Adjust1TimeEdit
        '
        Me.Adjust1TimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.Adjust1TimeEdit.Location = New System.Drawing.Point(241, 40)
        Me.Adjust1TimeEdit.Name = "Adjust1TimeEdit"
        Me.Adjust1TimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Adjust1TimeEdit.Properties.Appearance.Options.UseFont = True
        Me.Adjust1TimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Adjust1TimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.Adjust1TimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Adjust1TimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.Adjust1TimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Adjust1TimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.Adjust1TimeEdit.Size = New System.Drawing.Size(116, 21)
        Me.Adjust1TimeEdit.TabIndex = 7
        '
        'AdjustButton
        '
        Me.AdjustButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.AdjustButton.Appearance.Options.UseFont = True
        Me.AdjustButton.Location = New System.Drawing.Point(232, 105)
        Me.AdjustButton.Name = "AdjustButton"
        Me.AdjustButton.Size = New System.Drawing.Size(62, 23)
        Me.AdjustButton.TabIndex = 6
        Me.AdjustButton.Text = "Apply"
        '
        'Adjust2TimeEdit
        '
        Me.Adjust2TimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.Adjust2TimeEdit.Location = New System.Drawing.Point(241, 67)
        Me.Adjust2TimeEdit.Name = "Adjust2TimeEdit"
        Me.Adjust2TimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Adjust2TimeEdit.Properties.Appearance.Options.UseFont = True
        Me.Adjust2TimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Adjust2TimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.Adjust2TimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Adjust2TimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.Adjust2TimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Adjust2TimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.Adjust2TimeEdit.Size = New System.Drawing.Size(116, 21)
        Me.Adjust2TimeEdit.TabIndex = 5
        '
        'AdjustLabel2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AdjustLabel2, DevExpress.Utils.DefaultBoolean.[True])
        Me.AdjustLabel2.AutoSize = True
        Me.AdjustLabel2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.AdjustLabel2.ForeColor = System.Drawing.Color.Maroon
        Me.AdjustLabel2.Location = New System.Drawing.Point(8, 70)
        Me.AdjustLabel2.Name = "AdjustLabel2"
        Me.AdjustLabel2.Size = New System.Drawing.Size(135, 14)
        Me.AdjustLabel2.TabIndex = 4
        Me.AdjustLabel2.Text = "Last spoken subtitle"
        '
        'AdjustLabel1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AdjustLabel1, DevExpress.Utils.DefaultBoolean.[True])
        Me.AdjustLabel1.AutoSize = True
        Me.AdjustLabel1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.AdjustLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.AdjustLabel1.Location = New System.Drawing.Point(8, 43)
        Me.AdjustLabel1.Name = "AdjustLabel1"
        Me.AdjustLabel1.Size = New System.Drawing.Size(135, 14)
        Me.AdjustLabel1.TabIndex = 0
        Me.AdjustLabel1.Text = "First spoken subtitle"
        '
        'TabPageManual
        '
        Me.TabPageManual.Controls.Add(Me.ManualSynchAdjstBT)
        Me.TabPageManual.Controls.Add(Me.Label23)
        Me.TabPageManual.Controls.Add(Me.Label22)
        Me.TabPageManual.Controls.Add(Me.ManualSynchRemoveAll)
        Me.TabPageManual.Controls.Add(Me.ManualSynchRemove)
        Me.TabPageManual.Controls.Add(Me.ManualSynchLV)
        Me.TabPageManual.Controls.Add(Me.ManualSynchAdd)
        Me.TabPageManual.Controls.Add(Me.Label3)
        Me.TabPageManual.Controls.Add(Me.Label4)
        Me.TabPageManual.Controls.Add(Me.ManualSynchTime)
        Me.TabPageManual.Controls.Add(Me.ManualSynchTimeEdit)
        Me.TabPageManual.Controls.Add(Me.ManualSynchIndex)
        Me.TabPageManual.Controls.Add(Me.ManualSynchApply)
        Me.TabPageManual.Name = "TabPageManual"
        Me.TabPageManual.Size = New System.Drawing.Size(685, 178)
        Me.TabPageManual.Text = "Manual Synch"
        '
        'ManualSynchAdjstBT
        '
        Me.ManualSynchAdjstBT.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ManualSynchAdjstBT.Appearance.ForeColor = System.Drawing.Color.Goldenrod
        Me.ManualSynchAdjstBT.Appearance.Options.UseFont = True
        Me.ManualSynchAdjstBT.Appearance.Options.UseForeColor = True
        Me.ManualSynchAdjstBT.Location = New System.Drawing.Point(400, 151)
        Me.ManualSynchAdjstBT.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.ManualSynchAdjstBT.Name = "ManualSynchAdjstBT"
        Me.ManualSynchAdjstBT.Size = New System.Drawing.Size(35, 20)
        Me.ManualSynchAdjstBT.TabIndex = 39
        Me.ManualSynchAdjstBT.Text = ">>"
        Me.ManualSynchAdjstBT.ToolTip = "Add the values from Adjust Tool"
        '
        'Label23
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label23, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label23.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.IndianRed
        Me.Label23.Location = New System.Drawing.Point(2, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(380, 44)
        Me.Label23.TabIndex = 37
        Me.Label23.Text = "(Please include the first and the last spoken subtitles, and as much as possible " & _
            "subtitles into your selections. Subtitles with gaps are preferable.)"
        '
        'Label22
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label22, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label22.ForeColor = System.Drawing.Color.Maroon
        Me.Label22.Location = New System.Drawing.Point(3, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(156, 14)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Manual Synchronization"
        '
        'ManualSynchRemoveAll
        '
        Me.ManualSynchRemoveAll.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ManualSynchRemoveAll.Appearance.ForeColor = System.Drawing.Color.Goldenrod
        Me.ManualSynchRemoveAll.Appearance.Options.UseFont = True
        Me.ManualSynchRemoveAll.Appearance.Options.UseForeColor = True
        Me.ManualSynchRemoveAll.Location = New System.Drawing.Point(399, 125)
        Me.ManualSynchRemoveAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.ManualSynchRemoveAll.Name = "ManualSynchRemoveAll"
        Me.ManualSynchRemoveAll.Size = New System.Drawing.Size(35, 20)
        Me.ManualSynchRemoveAll.TabIndex = 35
        Me.ManualSynchRemoveAll.Text = "<< "
        Me.ManualSynchRemoveAll.ToolTip = "Clear the List"
        '
        'ManualSynchRemove
        '
        Me.ManualSynchRemove.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ManualSynchRemove.Appearance.ForeColor = System.Drawing.Color.Goldenrod
        Me.ManualSynchRemove.Appearance.Options.UseFont = True
        Me.ManualSynchRemove.Appearance.Options.UseForeColor = True
        Me.ManualSynchRemove.Location = New System.Drawing.Point(399, 104)
        Me.ManualSynchRemove.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.ManualSynchRemove.Name = "ManualSynchRemove"
        Me.ManualSynchRemove.Size = New System.Drawing.Size(35, 19)
        Me.ManualSynchRemove.TabIndex = 34
        Me.ManualSynchRemove.Text = "< "
        Me.ManualSynchRemove.ToolTip = "Remove Selected Index and Expected Start from the List"
        '
        'ManualSynchLV
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ManualSynchLV, DevExpress.Utils.DefaultBoolean.[True])
        Me.ManualSynchLV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ManualSynchLV.Location = New System.Drawing.Point(441, 3)
        Me.ManualSynchLV.MultiSelect = False
        Me.ManualSynchLV.Name = "ManualSynchLV"
        Me.ManualSynchLV.Size = New System.Drawing.Size(238, 172)
        Me.ManualSynchLV.TabIndex = 33
        Me.ManualSynchLV.UseCompatibleStateImageBehavior = False
        '
        'ManualSynchAdd
        '
        Me.ManualSynchAdd.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ManualSynchAdd.Appearance.ForeColor = System.Drawing.Color.Goldenrod
        Me.ManualSynchAdd.Appearance.Options.UseFont = True
        Me.ManualSynchAdd.Appearance.Options.UseForeColor = True
        Me.ManualSynchAdd.Location = New System.Drawing.Point(399, 81)
        Me.ManualSynchAdd.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.ManualSynchAdd.Name = "ManualSynchAdd"
        Me.ManualSynchAdd.Size = New System.Drawing.Size(34, 20)
        Me.ManualSynchAdd.TabIndex = 32
        Me.ManualSynchAdd.Text = " >"
        Me.ManualSynchAdd.ToolTip = "Add Index and Expected Start to the List"
        Me.ManualSynchAdd.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        '
        'Label3
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label3, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(83, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Expected Start"
        '
        'Label4
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label4, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Index"
        '
        'ManualSynchTime
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ManualSynchTime, DevExpress.Utils.DefaultBoolean.[True])
        Me.ManualSynchTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ManualSynchTime.Location = New System.Drawing.Point(210, 83)
        Me.ManualSynchTime.Name = "ManualSynchTime"
        Me.ManualSynchTime.Size = New System.Drawing.Size(37, 22)
        ToolTipTitleItem3.Text = "Sets the Expected Start for a Subtitle from video’s current position"
        ToolTipItem1.LeftIndent = 6
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem1)
        Me.DefaultToolTipController1.SetSuperTip(Me.ManualSynchTime, SuperToolTip2)
        Me.ManualSynchTime.TabIndex = 27
        Me.ManualSynchTime.TabStop = False
        Me.ManualSynchTime.Text = "<<"
        Me.ManualSynchTime.UseVisualStyleBackColor = True
        '
        'ManualSynchTimeEdit
        '
        Me.ManualSynchTimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.ManualSynchTimeEdit.Location = New System.Drawing.Point(86, 83)
        Me.ManualSynchTimeEdit.Name = "ManualSynchTimeEdit"
        Me.ManualSynchTimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ManualSynchTimeEdit.Properties.Appearance.Options.UseFont = True
        Me.ManualSynchTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ManualSynchTimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.ManualSynchTimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ManualSynchTimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.ManualSynchTimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ManualSynchTimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.ManualSynchTimeEdit.Size = New System.Drawing.Size(116, 21)
        Me.ManualSynchTimeEdit.TabIndex = 29
        '
        'ManualSynchIndex
        '
        Me.ManualSynchIndex.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ManualSynchIndex.Location = New System.Drawing.Point(11, 83)
        Me.ManualSynchIndex.Name = "ManualSynchIndex"
        Me.ManualSynchIndex.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ManualSynchIndex.Properties.IsFloatValue = False
        Me.ManualSynchIndex.Properties.Mask.EditMask = "######"
        Me.ManualSynchIndex.Properties.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.ManualSynchIndex.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ManualSynchIndex.Properties.NullText = "0"
        Me.ManualSynchIndex.Size = New System.Drawing.Size(62, 20)
        Me.ManualSynchIndex.TabIndex = 28
        '
        'ManualSynchApply
        '
        Me.ManualSynchApply.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.ManualSynchApply.Appearance.Options.UseFont = True
        Me.ManualSynchApply.Location = New System.Drawing.Point(6, 144)
        Me.ManualSynchApply.Name = "ManualSynchApply"
        Me.ManualSynchApply.Size = New System.Drawing.Size(62, 23)
        Me.ManualSynchApply.TabIndex = 10
        Me.ManualSynchApply.Text = "Apply"
        '
        'TabPageChangeStart
        '
        Me.TabPageChangeStart.Controls.Add(Me.ChangeStartTimeBT)
        Me.TabPageChangeStart.Controls.Add(Me.ChangeStartTimeEdit)
        Me.TabPageChangeStart.Controls.Add(Me.ChangeStartButton)
        Me.TabPageChangeStart.Controls.Add(Me.GroupControl2)
        Me.TabPageChangeStart.Controls.Add(Me.Label6)
        Me.TabPageChangeStart.Name = "TabPageChangeStart"
        Me.TabPageChangeStart.Size = New System.Drawing.Size(685, 178)
        Me.TabPageChangeStart.Text = "Change Start"
        '
        'ChangeStartTimeBT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ChangeStartTimeBT, DevExpress.Utils.DefaultBoolean.[True])
        Me.ChangeStartTimeBT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChangeStartTimeBT.Location = New System.Drawing.Point(318, 15)
        Me.ChangeStartTimeBT.Name = "ChangeStartTimeBT"
        Me.ChangeStartTimeBT.Size = New System.Drawing.Size(37, 22)
        Me.ChangeStartTimeBT.TabIndex = 12
        Me.ChangeStartTimeBT.TabStop = False
        Me.ChangeStartTimeBT.Text = "<<"
        Me.ChangeStartTimeBT.UseVisualStyleBackColor = True
        '
        'ChangeStartTimeEdit
        '
        Me.ChangeStartTimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.ChangeStartTimeEdit.Location = New System.Drawing.Point(196, 16)
        Me.ChangeStartTimeEdit.Name = "ChangeStartTimeEdit"
        Me.ChangeStartTimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ChangeStartTimeEdit.Properties.Appearance.Options.UseFont = True
        Me.ChangeStartTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ChangeStartTimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.ChangeStartTimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ChangeStartTimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.ChangeStartTimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ChangeStartTimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.ChangeStartTimeEdit.Size = New System.Drawing.Size(116, 21)
        Me.ChangeStartTimeEdit.TabIndex = 11
        '
        'ChangeStartButton
        '
        Me.ChangeStartButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.ChangeStartButton.Appearance.Options.UseFont = True
        Me.ChangeStartButton.Location = New System.Drawing.Point(232, 105)
        Me.ChangeStartButton.Name = "ChangeStartButton"
        Me.ChangeStartButton.Size = New System.Drawing.Size(62, 23)
        Me.ChangeStartButton.TabIndex = 10
        Me.ChangeStartButton.Text = "Apply"
        '
        'GroupControl2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.GroupControl2, DevExpress.Utils.DefaultBoolean.[True])
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.ChangeStartFromCurrentRadio)
        Me.GroupControl2.Controls.Add(Me.ChangeStartAllRadio)
        Me.GroupControl2.Location = New System.Drawing.Point(7, 48)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(207, 80)
        Me.GroupControl2.TabIndex = 9
        Me.GroupControl2.Text = "Region of changes"
        '
        'ChangeStartFromCurrentRadio
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ChangeStartFromCurrentRadio, DevExpress.Utils.DefaultBoolean.[True])
        Me.ChangeStartFromCurrentRadio.AutoSize = True
        Me.ChangeStartFromCurrentRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ChangeStartFromCurrentRadio.Location = New System.Drawing.Point(17, 48)
        Me.ChangeStartFromCurrentRadio.Name = "ChangeStartFromCurrentRadio"
        Me.ChangeStartFromCurrentRadio.Size = New System.Drawing.Size(147, 17)
        Me.ChangeStartFromCurrentRadio.TabIndex = 1
        Me.ChangeStartFromCurrentRadio.TabStop = True
        Me.ChangeStartFromCurrentRadio.Text = "From current position"
        Me.ChangeStartFromCurrentRadio.UseVisualStyleBackColor = True
        '
        'ChangeStartAllRadio
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ChangeStartAllRadio, DevExpress.Utils.DefaultBoolean.[True])
        Me.ChangeStartAllRadio.AutoSize = True
        Me.ChangeStartAllRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ChangeStartAllRadio.Location = New System.Drawing.Point(17, 24)
        Me.ChangeStartAllRadio.Name = "ChangeStartAllRadio"
        Me.ChangeStartAllRadio.Size = New System.Drawing.Size(92, 17)
        Me.ChangeStartAllRadio.TabIndex = 0
        Me.ChangeStartAllRadio.TabStop = True
        Me.ChangeStartAllRadio.Text = "All Subtitles"
        Me.ChangeStartAllRadio.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label6, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(3, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(187, 14)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Change the starting point to"
        '
        'TabPageExtend
        '
        Me.TabPageExtend.Controls.Add(Me.ExtendButton)
        Me.TabPageExtend.Controls.Add(Me.Label5)
        Me.TabPageExtend.Controls.Add(Me.ExtendSpinEdit)
        Me.TabPageExtend.Controls.Add(Me.Label7)
        Me.TabPageExtend.Name = "TabPageExtend"
        Me.TabPageExtend.Size = New System.Drawing.Size(685, 178)
        Me.TabPageExtend.Text = "Extend"
        '
        'ExtendButton
        '
        Me.ExtendButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.ExtendButton.Appearance.Options.UseFont = True
        Me.ExtendButton.Location = New System.Drawing.Point(232, 105)
        Me.ExtendButton.Name = "ExtendButton"
        Me.ExtendButton.Size = New System.Drawing.Size(62, 23)
        Me.ExtendButton.TabIndex = 9
        Me.ExtendButton.Text = "Apply"
        '
        'Label5
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label5, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(211, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 14)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ms"
        '
        'ExtendSpinEdit
        '
        Me.ExtendSpinEdit.EditValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.ExtendSpinEdit.Location = New System.Drawing.Point(144, 17)
        Me.ExtendSpinEdit.Name = "ExtendSpinEdit"
        Me.ExtendSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ExtendSpinEdit.Properties.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ExtendSpinEdit.Properties.IsFloatValue = False
        Me.ExtendSpinEdit.Properties.Mask.EditMask = "######"
        Me.ExtendSpinEdit.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ExtendSpinEdit.Properties.NullText = "0"
        Me.ExtendSpinEdit.Size = New System.Drawing.Size(61, 20)
        Me.ExtendSpinEdit.TabIndex = 0
        Me.ExtendSpinEdit.TabStop = False
        '
        'Label7
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label7, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(7, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 14)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Extend duration  for"
        '
        'TabPageManualFPS
        '
        Me.TabPageManualFPS.Controls.Add(Me.RecynchMove)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchSuggestRate)
        Me.TabPageManualFPS.Controls.Add(Me.Label9)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchLabel4)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchLabel3)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchLabel2)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchLabel1)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTimeBT4)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTime4)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchSub4)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTimeBT3)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTime3)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchSub3)
        Me.TabPageManualFPS.Controls.Add(Me.Label19)
        Me.TabPageManualFPS.Controls.Add(Me.Label18)
        Me.TabPageManualFPS.Controls.Add(Me.Label17)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTimeBT2)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTimeBT1)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTime2)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchSub2)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchButton2)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchTime1)
        Me.TabPageManualFPS.Controls.Add(Me.RecynchSub1)
        Me.TabPageManualFPS.Name = "TabPageManualFPS"
        Me.TabPageManualFPS.Size = New System.Drawing.Size(685, 178)
        Me.TabPageManualFPS.Text = "Manual FPS"
        '
        'RecynchMove
        '
        Me.RecynchMove.Location = New System.Drawing.Point(422, 88)
        Me.RecynchMove.Name = "RecynchMove"
        Me.RecynchMove.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchMove.Properties.Appearance.Options.UseFont = True
        Me.RecynchMove.Properties.Caption = "Move subs up or down"
        Me.RecynchMove.Size = New System.Drawing.Size(159, 19)
        Me.RecynchMove.TabIndex = 39
        '
        'RecynchSuggestRate
        '
        Me.RecynchSuggestRate.Enabled = False
        Me.RecynchSuggestRate.Location = New System.Drawing.Point(422, 63)
        Me.RecynchSuggestRate.Name = "RecynchSuggestRate"
        Me.RecynchSuggestRate.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchSuggestRate.Properties.Appearance.Options.UseFont = True
        Me.RecynchSuggestRate.Properties.Caption = ""
        Me.RecynchSuggestRate.Size = New System.Drawing.Size(156, 19)
        Me.RecynchSuggestRate.TabIndex = 38
        '
        'Label9
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label9, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label9.Location = New System.Drawing.Point(243, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 14)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Likely Rate Change"
        '
        'RecynchLabel4
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchLabel4, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchLabel4.AutoSize = True
        Me.RecynchLabel4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchLabel4.ForeColor = System.Drawing.Color.Maroon
        Me.RecynchLabel4.Location = New System.Drawing.Point(280, 118)
        Me.RecynchLabel4.Name = "RecynchLabel4"
        Me.RecynchLabel4.Size = New System.Drawing.Size(12, 14)
        Me.RecynchLabel4.TabIndex = 36
        Me.RecynchLabel4.Text = "-"
        '
        'RecynchLabel3
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchLabel3, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchLabel3.AutoSize = True
        Me.RecynchLabel3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchLabel3.ForeColor = System.Drawing.Color.Maroon
        Me.RecynchLabel3.Location = New System.Drawing.Point(280, 94)
        Me.RecynchLabel3.Name = "RecynchLabel3"
        Me.RecynchLabel3.Size = New System.Drawing.Size(12, 14)
        Me.RecynchLabel3.TabIndex = 35
        Me.RecynchLabel3.Text = "-"
        '
        'RecynchLabel2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchLabel2, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchLabel2.AutoSize = True
        Me.RecynchLabel2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchLabel2.ForeColor = System.Drawing.Color.Maroon
        Me.RecynchLabel2.Location = New System.Drawing.Point(280, 72)
        Me.RecynchLabel2.Name = "RecynchLabel2"
        Me.RecynchLabel2.Size = New System.Drawing.Size(12, 14)
        Me.RecynchLabel2.TabIndex = 34
        Me.RecynchLabel2.Text = "-"
        '
        'RecynchLabel1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchLabel1, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchLabel1.AutoSize = True
        Me.RecynchLabel1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.RecynchLabel1.Location = New System.Drawing.Point(304, 47)
        Me.RecynchLabel1.Name = "RecynchLabel1"
        Me.RecynchLabel1.Size = New System.Drawing.Size(17, 14)
        Me.RecynchLabel1.TabIndex = 33
        Me.RecynchLabel1.Text = "--"
        '
        'RecynchTimeBT4
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchTimeBT4, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchTimeBT4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RecynchTimeBT4.Location = New System.Drawing.Point(218, 116)
        Me.RecynchTimeBT4.Name = "RecynchTimeBT4"
        Me.RecynchTimeBT4.Size = New System.Drawing.Size(37, 22)
        Me.RecynchTimeBT4.TabIndex = 30
        Me.RecynchTimeBT4.TabStop = False
        Me.RecynchTimeBT4.Text = "<<"
        Me.RecynchTimeBT4.UseVisualStyleBackColor = True
        '
        'RecynchTime4
        '
        Me.RecynchTime4.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.RecynchTime4.Location = New System.Drawing.Point(94, 116)
        Me.RecynchTime4.Name = "RecynchTime4"
        Me.RecynchTime4.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchTime4.Properties.Appearance.Options.UseFont = True
        Me.RecynchTime4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchTime4.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime4.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime4.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.RecynchTime4.Size = New System.Drawing.Size(116, 21)
        Me.RecynchTime4.TabIndex = 32
        '
        'RecynchSub4
        '
        Me.RecynchSub4.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub4.Location = New System.Drawing.Point(19, 116)
        Me.RecynchSub4.Name = "RecynchSub4"
        Me.RecynchSub4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchSub4.Properties.IsFloatValue = False
        Me.RecynchSub4.Properties.Mask.EditMask = "######"
        Me.RecynchSub4.Properties.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.RecynchSub4.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub4.Properties.NullText = "0"
        Me.RecynchSub4.Size = New System.Drawing.Size(62, 20)
        Me.RecynchSub4.TabIndex = 31
        '
        'RecynchTimeBT3
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchTimeBT3, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchTimeBT3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RecynchTimeBT3.Location = New System.Drawing.Point(218, 91)
        Me.RecynchTimeBT3.Name = "RecynchTimeBT3"
        Me.RecynchTimeBT3.Size = New System.Drawing.Size(37, 22)
        Me.RecynchTimeBT3.TabIndex = 27
        Me.RecynchTimeBT3.TabStop = False
        Me.RecynchTimeBT3.Text = "<<"
        Me.RecynchTimeBT3.UseVisualStyleBackColor = True
        '
        'RecynchTime3
        '
        Me.RecynchTime3.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.RecynchTime3.Location = New System.Drawing.Point(94, 91)
        Me.RecynchTime3.Name = "RecynchTime3"
        Me.RecynchTime3.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchTime3.Properties.Appearance.Options.UseFont = True
        Me.RecynchTime3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchTime3.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime3.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime3.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.RecynchTime3.Size = New System.Drawing.Size(116, 21)
        Me.RecynchTime3.TabIndex = 29
        '
        'RecynchSub3
        '
        Me.RecynchSub3.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub3.Location = New System.Drawing.Point(19, 91)
        Me.RecynchSub3.Name = "RecynchSub3"
        Me.RecynchSub3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchSub3.Properties.IsFloatValue = False
        Me.RecynchSub3.Properties.Mask.EditMask = "######"
        Me.RecynchSub3.Properties.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.RecynchSub3.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub3.Properties.NullText = "0"
        Me.RecynchSub3.Size = New System.Drawing.Size(62, 20)
        Me.RecynchSub3.TabIndex = 28
        '
        'Label19
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label19, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label19.Location = New System.Drawing.Point(91, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 14)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Expected Start"
        '
        'Label18
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label18, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label18.Location = New System.Drawing.Point(27, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 14)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Index"
        '
        'Label17
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label17, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Location = New System.Drawing.Point(11, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(421, 14)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Synchronization by setting the correct starting point of 4 subtitles"
        '
        'RecynchTimeBT2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchTimeBT2, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchTimeBT2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RecynchTimeBT2.Location = New System.Drawing.Point(218, 68)
        Me.RecynchTimeBT2.Name = "RecynchTimeBT2"
        Me.RecynchTimeBT2.Size = New System.Drawing.Size(37, 22)
        Me.RecynchTimeBT2.TabIndex = 0
        Me.RecynchTimeBT2.TabStop = False
        Me.RecynchTimeBT2.Text = "<<"
        Me.RecynchTimeBT2.UseVisualStyleBackColor = True
        '
        'RecynchTimeBT1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RecynchTimeBT1, DevExpress.Utils.DefaultBoolean.[True])
        Me.RecynchTimeBT1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RecynchTimeBT1.Location = New System.Drawing.Point(218, 45)
        Me.RecynchTimeBT1.Name = "RecynchTimeBT1"
        Me.RecynchTimeBT1.Size = New System.Drawing.Size(37, 22)
        Me.RecynchTimeBT1.TabIndex = 0
        Me.RecynchTimeBT1.TabStop = False
        Me.RecynchTimeBT1.Text = "<<"
        Me.RecynchTimeBT1.UseVisualStyleBackColor = True
        '
        'RecynchTime2
        '
        Me.RecynchTime2.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.RecynchTime2.Location = New System.Drawing.Point(94, 68)
        Me.RecynchTime2.Name = "RecynchTime2"
        Me.RecynchTime2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchTime2.Properties.Appearance.Options.UseFont = True
        Me.RecynchTime2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchTime2.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime2.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime2.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.RecynchTime2.Size = New System.Drawing.Size(116, 21)
        Me.RecynchTime2.TabIndex = 23
        '
        'RecynchSub2
        '
        Me.RecynchSub2.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub2.Location = New System.Drawing.Point(19, 68)
        Me.RecynchSub2.Name = "RecynchSub2"
        Me.RecynchSub2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchSub2.Properties.IsFloatValue = False
        Me.RecynchSub2.Properties.Mask.EditMask = "######"
        Me.RecynchSub2.Properties.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.RecynchSub2.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub2.Properties.NullText = "0"
        Me.RecynchSub2.Size = New System.Drawing.Size(62, 20)
        Me.RecynchSub2.TabIndex = 22
        '
        'RecynchButton2
        '
        Me.RecynchButton2.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.RecynchButton2.Appearance.Options.UseFont = True
        Me.RecynchButton2.Location = New System.Drawing.Point(516, 113)
        Me.RecynchButton2.Name = "RecynchButton2"
        Me.RecynchButton2.Size = New System.Drawing.Size(62, 23)
        Me.RecynchButton2.TabIndex = 21
        Me.RecynchButton2.Text = "Apply"
        '
        'RecynchTime1
        '
        Me.RecynchTime1.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.RecynchTime1.Location = New System.Drawing.Point(94, 45)
        Me.RecynchTime1.Name = "RecynchTime1"
        Me.RecynchTime1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RecynchTime1.Properties.Appearance.Options.UseFont = True
        Me.RecynchTime1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchTime1.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime1.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.RecynchTime1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecynchTime1.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.RecynchTime1.Size = New System.Drawing.Size(116, 21)
        Me.RecynchTime1.TabIndex = 20
        '
        'RecynchSub1
        '
        Me.RecynchSub1.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub1.Enabled = False
        Me.RecynchSub1.Location = New System.Drawing.Point(19, 45)
        Me.RecynchSub1.Name = "RecynchSub1"
        Me.RecynchSub1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RecynchSub1.Properties.IsFloatValue = False
        Me.RecynchSub1.Properties.Mask.EditMask = "######"
        Me.RecynchSub1.Properties.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.RecynchSub1.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecynchSub1.Properties.NullText = "0"
        Me.RecynchSub1.Size = New System.Drawing.Size(62, 20)
        Me.RecynchSub1.TabIndex = 19
        '
        'TabPageFPS
        '
        Me.TabPageFPS.Controls.Add(Me.Label16)
        Me.TabPageFPS.Controls.Add(Me.Label15)
        Me.TabPageFPS.Controls.Add(Me.Label14)
        Me.TabPageFPS.Controls.Add(Me.RecynchToCB)
        Me.TabPageFPS.Controls.Add(Me.RecynchFromCB)
        Me.TabPageFPS.Controls.Add(Me.RecynchButton)
        Me.TabPageFPS.Name = "TabPageFPS"
        Me.TabPageFPS.Size = New System.Drawing.Size(685, 178)
        Me.TabPageFPS.Text = "FPS"
        '
        'Label16
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label16, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label16.Location = New System.Drawing.Point(165, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 14)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "To"
        '
        'Label15
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label15, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label15.Location = New System.Drawing.Point(43, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 14)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "From"
        '
        'Label14
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label14, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(11, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(250, 14)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Change the frame rate of the subtitles"
        '
        'RecynchToCB
        '
        Me.RecynchToCB.Location = New System.Drawing.Point(192, 46)
        Me.RecynchToCB.Name = "RecynchToCB"
        Me.RecynchToCB.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.RecynchToCB.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.RecynchToCB.Properties.Appearance.Options.UseFont = True
        Me.RecynchToCB.Properties.Appearance.Options.UseForeColor = True
        Me.RecynchToCB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RecynchToCB.Size = New System.Drawing.Size(65, 21)
        Me.RecynchToCB.TabIndex = 13
        '
        'RecynchFromCB
        '
        Me.RecynchFromCB.Location = New System.Drawing.Point(86, 46)
        Me.RecynchFromCB.Name = "RecynchFromCB"
        Me.RecynchFromCB.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.RecynchFromCB.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.RecynchFromCB.Properties.Appearance.Options.UseFont = True
        Me.RecynchFromCB.Properties.Appearance.Options.UseForeColor = True
        Me.RecynchFromCB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RecynchFromCB.Size = New System.Drawing.Size(72, 21)
        Me.RecynchFromCB.TabIndex = 12
        '
        'RecynchButton
        '
        Me.RecynchButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.RecynchButton.Appearance.Options.UseFont = True
        Me.RecynchButton.Location = New System.Drawing.Point(232, 105)
        Me.RecynchButton.Name = "RecynchButton"
        Me.RecynchButton.Size = New System.Drawing.Size(62, 23)
        Me.RecynchButton.TabIndex = 11
        Me.RecynchButton.Text = "Apply"
        '
        'TabPageRepair
        '
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit9)
        Me.TabPageRepair.Controls.Add(Me.ReplaceNewText)
        Me.TabPageRepair.Controls.Add(Me.ReplaceOldText)
        Me.TabPageRepair.Controls.Add(Me.Label11)
        Me.TabPageRepair.Controls.Add(Me.Label10)
        Me.TabPageRepair.Controls.Add(Me.RepairButton)
        Me.TabPageRepair.Controls.Add(Me.Label8)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit8)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit7)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit5)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit6)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit4)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit3)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit2)
        Me.TabPageRepair.Controls.Add(Me.RepairCheckEdit1)
        Me.TabPageRepair.Name = "TabPageRepair"
        Me.TabPageRepair.Size = New System.Drawing.Size(685, 178)
        Me.TabPageRepair.Text = "Repair"
        '
        'RepairCheckEdit9
        '
        Me.RepairCheckEdit9.EditValue = True
        Me.RepairCheckEdit9.Location = New System.Drawing.Point(24, 114)
        Me.RepairCheckEdit9.Name = "RepairCheckEdit9"
        Me.RepairCheckEdit9.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit9.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit9.Properties.Caption = "Remove empty subtitles"
        Me.RepairCheckEdit9.Size = New System.Drawing.Size(178, 19)
        Me.RepairCheckEdit9.TabIndex = 42
        Me.RepairCheckEdit9.TabStop = False
        '
        'ReplaceNewText
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ReplaceNewText, DevExpress.Utils.DefaultBoolean.[True])
        Me.ReplaceNewText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReplaceNewText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReplaceNewText.Location = New System.Drawing.Point(396, 97)
        Me.ReplaceNewText.Name = "ReplaceNewText"
        Me.ReplaceNewText.Size = New System.Drawing.Size(72, 21)
        Me.ReplaceNewText.TabIndex = 41
        '
        'ReplaceOldText
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ReplaceOldText, DevExpress.Utils.DefaultBoolean.[True])
        Me.ReplaceOldText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReplaceOldText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ReplaceOldText.Location = New System.Drawing.Point(289, 97)
        Me.ReplaceOldText.Name = "ReplaceOldText"
        Me.ReplaceOldText.Size = New System.Drawing.Size(68, 21)
        Me.ReplaceOldText.TabIndex = 40
        '
        'Label11
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label11, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label11.Location = New System.Drawing.Point(357, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 14)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "with"
        '
        'Label10
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label10, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label10.Location = New System.Drawing.Point(231, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 14)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Replace"
        '
        'RepairButton
        '
        Me.RepairButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.RepairButton.Appearance.Options.UseFont = True
        Me.RepairButton.Location = New System.Drawing.Point(516, 113)
        Me.RepairButton.Name = "RepairButton"
        Me.RepairButton.Size = New System.Drawing.Size(62, 23)
        Me.RepairButton.TabIndex = 26
        Me.RepairButton.Text = "Apply"
        '
        'Label8
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label8, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(3, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 14)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Repair subtitles"
        '
        'RepairCheckEdit8
        '
        Me.RepairCheckEdit8.EditValue = True
        Me.RepairCheckEdit8.Location = New System.Drawing.Point(210, 76)
        Me.RepairCheckEdit8.Name = "RepairCheckEdit8"
        Me.RepairCheckEdit8.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit8.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit8.Properties.Caption = "Remove tabs, enters, extra full stops, spec characrers"
        Me.RepairCheckEdit8.Size = New System.Drawing.Size(365, 19)
        Me.RepairCheckEdit8.TabIndex = 7
        '
        'RepairCheckEdit7
        '
        Me.RepairCheckEdit7.EditValue = True
        Me.RepairCheckEdit7.Location = New System.Drawing.Point(24, 77)
        Me.RepairCheckEdit7.Name = "RepairCheckEdit7"
        Me.RepairCheckEdit7.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit7.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit7.Properties.Caption = "Fix small durations"
        Me.RepairCheckEdit7.Size = New System.Drawing.Size(174, 19)
        Me.RepairCheckEdit7.TabIndex = 6
        '
        'RepairCheckEdit5
        '
        Me.RepairCheckEdit5.Location = New System.Drawing.Point(210, 98)
        Me.RepairCheckEdit5.Name = "RepairCheckEdit5"
        Me.RepairCheckEdit5.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit5.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit5.Properties.Caption = ""
        Me.RepairCheckEdit5.Size = New System.Drawing.Size(23, 19)
        Me.RepairCheckEdit5.TabIndex = 5
        '
        'RepairCheckEdit6
        '
        Me.RepairCheckEdit6.EditValue = True
        Me.RepairCheckEdit6.Location = New System.Drawing.Point(210, 38)
        Me.RepairCheckEdit6.Name = "RepairCheckEdit6"
        Me.RepairCheckEdit6.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit6.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit6.Properties.Caption = "Remove extra spaces"
        Me.RepairCheckEdit6.Size = New System.Drawing.Size(178, 19)
        Me.RepairCheckEdit6.TabIndex = 0
        Me.RepairCheckEdit6.TabStop = False
        '
        'RepairCheckEdit4
        '
        Me.RepairCheckEdit4.EditValue = True
        Me.RepairCheckEdit4.Location = New System.Drawing.Point(24, 96)
        Me.RepairCheckEdit4.Name = "RepairCheckEdit4"
        Me.RepairCheckEdit4.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit4.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit4.Properties.Caption = "Remove |"
        Me.RepairCheckEdit4.Size = New System.Drawing.Size(128, 19)
        Me.RepairCheckEdit4.TabIndex = 3
        '
        'RepairCheckEdit3
        '
        Me.RepairCheckEdit3.EditValue = True
        Me.RepairCheckEdit3.Location = New System.Drawing.Point(210, 57)
        Me.RepairCheckEdit3.Name = "RepairCheckEdit3"
        Me.RepairCheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit3.Properties.Caption = "Remove <i></i> <b></b>"
        Me.RepairCheckEdit3.Size = New System.Drawing.Size(178, 19)
        Me.RepairCheckEdit3.TabIndex = 2
        '
        'RepairCheckEdit2
        '
        Me.RepairCheckEdit2.EditValue = True
        Me.RepairCheckEdit2.Location = New System.Drawing.Point(24, 57)
        Me.RepairCheckEdit2.Name = "RepairCheckEdit2"
        Me.RepairCheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit2.Properties.Caption = "Fix overlapping subtitles"
        Me.RepairCheckEdit2.Size = New System.Drawing.Size(195, 19)
        Me.RepairCheckEdit2.TabIndex = 1
        '
        'RepairCheckEdit1
        '
        Me.RepairCheckEdit1.EditValue = True
        Me.RepairCheckEdit1.Location = New System.Drawing.Point(24, 38)
        Me.RepairCheckEdit1.Name = "RepairCheckEdit1"
        Me.RepairCheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RepairCheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.RepairCheckEdit1.Properties.Caption = "Split large lines"
        Me.RepairCheckEdit1.Size = New System.Drawing.Size(128, 19)
        Me.RepairCheckEdit1.TabIndex = 0
        '
        'TabPageFind
        '
        Me.TabPageFind.Controls.Add(Me.Label13)
        Me.TabPageFind.Controls.Add(Me.ResultsTextBox)
        Me.TabPageFind.Controls.Add(Me.FindButton)
        Me.TabPageFind.Controls.Add(Me.FindTextBox)
        Me.TabPageFind.Controls.Add(Me.Label12)
        Me.TabPageFind.Name = "TabPageFind"
        Me.TabPageFind.Size = New System.Drawing.Size(685, 178)
        Me.TabPageFind.Text = "Search"
        '
        'Label13
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label13, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(22, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 14)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "Results"
        '
        'ResultsTextBox
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ResultsTextBox, DevExpress.Utils.DefaultBoolean.[True])
        Me.ResultsTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultsTextBox.Location = New System.Drawing.Point(81, 43)
        Me.ResultsTextBox.Multiline = True
        Me.ResultsTextBox.Name = "ResultsTextBox"
        Me.ResultsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsTextBox.Size = New System.Drawing.Size(297, 103)
        Me.ResultsTextBox.TabIndex = 44
        '
        'FindButton
        '
        Me.FindButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FindButton.Appearance.Options.UseFont = True
        Me.FindButton.Location = New System.Drawing.Point(316, 14)
        Me.FindButton.Name = "FindButton"
        Me.FindButton.Size = New System.Drawing.Size(62, 23)
        Me.FindButton.TabIndex = 43
        Me.FindButton.Text = "Apply"
        '
        'FindTextBox
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.FindTextBox, DevExpress.Utils.DefaultBoolean.[True])
        Me.FindTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FindTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FindTextBox.Location = New System.Drawing.Point(81, 16)
        Me.FindTextBox.Name = "FindTextBox"
        Me.FindTextBox.Size = New System.Drawing.Size(215, 21)
        Me.FindTextBox.TabIndex = 42
        '
        'Label12
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label12, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(23, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 14)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Find"
        '
        'TabDownload
        '
        Me.TabDownload.Controls.Add(Me.DownloadStatusLB)
        Me.TabDownload.Controls.Add(Me.Label26)
        Me.TabDownload.Controls.Add(Me.Label25)
        Me.TabDownload.Controls.Add(Me.SearchSubButton)
        Me.TabDownload.Controls.Add(Me.VideoTitleSearchTB)
        Me.TabDownload.Controls.Add(Me.Label24)
        Me.TabDownload.Controls.Add(Me.DownloadDG)
        Me.TabDownload.Name = "TabDownload"
        Me.TabDownload.Size = New System.Drawing.Size(685, 178)
        Me.TabDownload.Text = "Download"
        '
        'DownloadStatusLB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.DownloadStatusLB, DevExpress.Utils.DefaultBoolean.[True])
        Me.DownloadStatusLB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DownloadStatusLB.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.DownloadStatusLB.Location = New System.Drawing.Point(244, 30)
        Me.DownloadStatusLB.Name = "DownloadStatusLB"
        Me.DownloadStatusLB.Size = New System.Drawing.Size(435, 13)
        Me.DownloadStatusLB.TabIndex = 47
        Me.DownloadStatusLB.Text = "Ok"
        '
        'Label26
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label26, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label26.Location = New System.Drawing.Point(3, 26)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(136, 13)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "from opensubtitles.org"
        '
        'Label25
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label25, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label25.Location = New System.Drawing.Point(3, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(118, 13)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Download subtitles "
        '
        'SearchSubButton
        '
        Me.SearchSubButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchSubButton.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.SearchSubButton.Appearance.Options.UseFont = True
        Me.SearchSubButton.Location = New System.Drawing.Point(586, 7)
        Me.SearchSubButton.Name = "SearchSubButton"
        Me.SearchSubButton.Size = New System.Drawing.Size(93, 23)
        Me.SearchSubButton.TabIndex = 44
        Me.SearchSubButton.Text = "Search"
        Me.SearchSubButton.ToolTip = "Write the title of the video and press ""Search"". Then right click on a subtitle t" & _
            "o download. "
        '
        'VideoTitleSearchTB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.VideoTitleSearchTB, DevExpress.Utils.DefaultBoolean.[True])
        Me.VideoTitleSearchTB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VideoTitleSearchTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VideoTitleSearchTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.VideoTitleSearchTB.Location = New System.Drawing.Point(244, 9)
        Me.VideoTitleSearchTB.Name = "VideoTitleSearchTB"
        Me.VideoTitleSearchTB.Size = New System.Drawing.Size(320, 21)
        Me.VideoTitleSearchTB.TabIndex = 43
        '
        'Label24
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label24, DevExpress.Utils.DefaultBoolean.[True])
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(165, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 14)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Video Title"
        '
        'DownloadDG
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.DownloadDG, DevExpress.Utils.DefaultBoolean.[True])
        Me.DownloadDG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DownloadDG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DownloadDG.Location = New System.Drawing.Point(3, 45)
        Me.DownloadDG.Name = "DownloadDG"
        Me.DownloadDG.Size = New System.Drawing.Size(676, 131)
        Me.DownloadDG.TabIndex = 6
        '
        'RadioButton1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RadioButton1, DevExpress.Utils.DefaultBoolean.[True])
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(17, 48)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(147, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "From current position"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RadioButton2, DevExpress.Utils.DefaultBoolean.[True])
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(17, 24)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(92, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "All Subtitles"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'PlayBT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PlayBT, DevExpress.Utils.DefaultBoolean.[True])
        Me.PlayBT.ErrorImage = CType(resources.GetObject("PlayBT.ErrorImage"), System.Drawing.Image)
        Me.PlayBT.Image = CType(resources.GetObject("PlayBT.Image"), System.Drawing.Image)
        Me.PlayBT.Location = New System.Drawing.Point(330, 239)
        Me.PlayBT.Name = "PlayBT"
        Me.PlayBT.Size = New System.Drawing.Size(30, 30)
        Me.PlayBT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ToolTipTitleItem4.Text = "Play - Pause"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Alt + Space"
        SuperToolTip5.Items.Add(ToolTipTitleItem4)
        SuperToolTip5.Items.Add(ToolTipItem2)
        Me.DefaultToolTipController1.SetSuperTip(Me.PlayBT, SuperToolTip5)
        Me.PlayBT.TabIndex = 12
        Me.PlayBT.TabStop = False
        '
        'StopBT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.StopBT, DevExpress.Utils.DefaultBoolean.[True])
        Me.StopBT.ErrorImage = My.Resources.Resources.Stop_4
        Me.StopBT.Image = My.Resources.Resources.Stop_4
        Me.StopBT.Location = New System.Drawing.Point(372, 242)
        Me.StopBT.Name = "StopBT"
        Me.StopBT.Size = New System.Drawing.Size(25, 25)
        Me.StopBT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ToolTipTitleItem5.Text = "Stop Video"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Ctrl + space"
        SuperToolTip6.Items.Add(ToolTipTitleItem5)
        SuperToolTip6.Items.Add(ToolTipItem3)
        Me.DefaultToolTipController1.SetSuperTip(Me.StopBT, SuperToolTip6)
        Me.StopBT.TabIndex = 13
        Me.StopBT.TabStop = False
        '
        'RewBT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.RewBT, DevExpress.Utils.DefaultBoolean.[True])
        Me.RewBT.ErrorImage = My.Resources.Resources.Slower
        Me.RewBT.Image = My.Resources.Resources.Slower
        Me.RewBT.Location = New System.Drawing.Point(438, 242)
        Me.RewBT.Name = "RewBT"
        Me.RewBT.Size = New System.Drawing.Size(25, 25)
        Me.RewBT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ToolTipTitleItem6.Text = "Go Back"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Left   Click (Alt + A): Go back   1 subtitle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click (Alt + Z): Go back " & _
            "10 subtitles"
        SuperToolTip7.Items.Add(ToolTipTitleItem6)
        SuperToolTip7.Items.Add(ToolTipItem4)
        Me.DefaultToolTipController1.SetSuperTip(Me.RewBT, SuperToolTip7)
        Me.RewBT.TabIndex = 14
        Me.RewBT.TabStop = False
        '
        'FFTB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.FFTB, DevExpress.Utils.DefaultBoolean.[True])
        Me.FFTB.ErrorImage = My.Resources.Resources.Faster
        Me.FFTB.Image = My.Resources.Resources.Faster
        Me.FFTB.Location = New System.Drawing.Point(467, 242)
        Me.FFTB.Name = "FFTB"
        Me.FFTB.Size = New System.Drawing.Size(25, 25)
        Me.FFTB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ToolTipTitleItem7.Text = "Go Forward"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Left   Click (Alt + S): Go forward   1 subtitle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click (Alt + X): Go forw" & _
            "ard 10 subtitles"
        SuperToolTip8.Items.Add(ToolTipTitleItem7)
        SuperToolTip8.Items.Add(ToolTipItem5)
        Me.DefaultToolTipController1.SetSuperTip(Me.FFTB, SuperToolTip8)
        Me.FFTB.TabIndex = 15
        Me.FFTB.TabStop = False
        Me.FFTB.Tag = "Play Faster"
        '
        'GoBackBT
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.GoBackBT, DevExpress.Utils.DefaultBoolean.[True])
        Me.GoBackBT.ErrorImage = My.Resources.Resources.UpDown
        Me.GoBackBT.Image = My.Resources.Resources.UpDown
        Me.GoBackBT.Location = New System.Drawing.Point(406, 242)
        Me.GoBackBT.Name = "GoBackBT"
        Me.GoBackBT.Size = New System.Drawing.Size(25, 25)
        Me.GoBackBT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ToolTipTitleItem8.Text = "Back-Forward"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Left Click   (Alt+1) : Go Back 4 sec  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click (Alt+2) : Go Forword 4" & _
            " sec"
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        SuperToolTip4.Items.Add(ToolTipItem6)
        Me.DefaultToolTipController1.SetSuperTip(Me.GoBackBT, SuperToolTip4)
        Me.GoBackBT.TabIndex = 16
        Me.GoBackBT.TabStop = False
        '
        'VideoTrackBar
        '
        Me.VideoTrackBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VideoTrackBar.EditValue = Nothing
        Me.VideoTrackBar.Location = New System.Drawing.Point(1, 271)
        Me.VideoTrackBar.Name = "VideoTrackBar"
        Me.VideoTrackBar.Properties.DisplayFormat.FormatString = "d"
        Me.VideoTrackBar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.VideoTrackBar.Properties.EditFormat.FormatString = "d"
        Me.VideoTrackBar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.VideoTrackBar.Size = New System.Drawing.Size(1020, 42)
        Me.VideoTrackBar.TabIndex = 0
        Me.VideoTrackBar.TabStop = False
        Me.VideoTrackBar.ToolTipTitle = "Current Position"
        '
        'ContextMenuStrip1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ContextMenuStrip1, DevExpress.Utils.DefaultBoolean.[True])
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToManualSynchToolToolStripMenuItem, Me.CopyToAdjustToolToolStripMenuItem, Me.ToolStripSeparator20, Me.ToolStripMenuItem1, Me.InsertNewSubtitleAboveToolStripMenuItem1, Me.ToolStripSeparator7, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(216, 126)
        '
        'CopyToManualSynchToolToolStripMenuItem
        '
        Me.CopyToManualSynchToolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstSpokenSubToolStripMenuItem, Me.LastSpokenSubToolStripMenuItem})
        Me.CopyToManualSynchToolToolStripMenuItem.Name = "CopyToManualSynchToolToolStripMenuItem"
        Me.CopyToManualSynchToolToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CopyToManualSynchToolToolStripMenuItem.Text = "Copy to Adjust Tool "
        '
        'FirstSpokenSubToolStripMenuItem
        '
        Me.FirstSpokenSubToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexOnlyToolStripMenuItem1, Me.IndexAndTimeToolStripMenuItem1})
        Me.FirstSpokenSubToolStripMenuItem.Name = "FirstSpokenSubToolStripMenuItem"
        Me.FirstSpokenSubToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FirstSpokenSubToolStripMenuItem.Text = "To First Spoken Sub"
        '
        'IndexOnlyToolStripMenuItem1
        '
        Me.IndexOnlyToolStripMenuItem1.Name = "IndexOnlyToolStripMenuItem1"
        Me.IndexOnlyToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.IndexOnlyToolStripMenuItem1.Text = "Index Only"
        '
        'IndexAndTimeToolStripMenuItem1
        '
        Me.IndexAndTimeToolStripMenuItem1.Name = "IndexAndTimeToolStripMenuItem1"
        Me.IndexAndTimeToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.IndexAndTimeToolStripMenuItem1.Text = "Index and Time"
        '
        'LastSpokenSubToolStripMenuItem
        '
        Me.LastSpokenSubToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexOnlyToolStripMenuItem2, Me.IndexAndTimeToolStripMenuItem2})
        Me.LastSpokenSubToolStripMenuItem.Name = "LastSpokenSubToolStripMenuItem"
        Me.LastSpokenSubToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LastSpokenSubToolStripMenuItem.Text = "To Last Spoken Sub"
        '
        'IndexOnlyToolStripMenuItem2
        '
        Me.IndexOnlyToolStripMenuItem2.Name = "IndexOnlyToolStripMenuItem2"
        Me.IndexOnlyToolStripMenuItem2.Size = New System.Drawing.Size(159, 22)
        Me.IndexOnlyToolStripMenuItem2.Text = "Index only"
        '
        'IndexAndTimeToolStripMenuItem2
        '
        Me.IndexAndTimeToolStripMenuItem2.Name = "IndexAndTimeToolStripMenuItem2"
        Me.IndexAndTimeToolStripMenuItem2.Size = New System.Drawing.Size(159, 22)
        Me.IndexAndTimeToolStripMenuItem2.Text = "Index and Time"
        '
        'CopyToAdjustToolToolStripMenuItem
        '
        Me.CopyToAdjustToolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IndexOnlyToolStripMenuItem, Me.IndexAndTimeToolStripMenuItem})
        Me.CopyToAdjustToolToolStripMenuItem.Name = "CopyToAdjustToolToolStripMenuItem"
        Me.CopyToAdjustToolToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CopyToAdjustToolToolStripMenuItem.Text = "Copy to Manual Synch Tool"
        '
        'IndexOnlyToolStripMenuItem
        '
        Me.IndexOnlyToolStripMenuItem.Name = "IndexOnlyToolStripMenuItem"
        Me.IndexOnlyToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.IndexOnlyToolStripMenuItem.Text = "Index Only"
        '
        'IndexAndTimeToolStripMenuItem
        '
        Me.IndexAndTimeToolStripMenuItem.Name = "IndexAndTimeToolStripMenuItem"
        Me.IndexAndTimeToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.IndexAndTimeToolStripMenuItem.Text = "Index and Time"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem1.Text = "Insert New Subtitle Above"
        '
        'InsertNewSubtitleAboveToolStripMenuItem1
        '
        Me.InsertNewSubtitleAboveToolStripMenuItem1.Name = "InsertNewSubtitleAboveToolStripMenuItem1"
        Me.InsertNewSubtitleAboveToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.InsertNewSubtitleAboveToolStripMenuItem1.Text = "Insert New Subtitle Below"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(212, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete Subtitle"
        '
        'PictureBox1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PictureBox1, DevExpress.Utils.DefaultBoolean.[True])
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.ErrorImage = My.Resources.Resources.Sound
        Me.PictureBox1.Image = My.Resources.Resources.Sound
        Me.PictureBox1.Location = New System.Drawing.Point(877, 246)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(21, 21)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        '
        'VideoPlayer
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.VideoPlayer, DevExpress.Utils.DefaultBoolean.[True])
        Me.VideoPlayer.Enabled = True
        Me.VideoPlayer.Location = New System.Drawing.Point(9, 27)
        Me.VideoPlayer.Name = "VideoPlayer"
        Me.VideoPlayer.OcxState = CType(resources.GetObject("VideoPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VideoPlayer.Size = New System.Drawing.Size(314, 240)
        Me.VideoPlayer.TabIndex = 18
        '
        'SearchContextMenuStrip
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.SearchContextMenuStrip, DevExpress.Utils.DefaultBoolean.[True])
        Me.SearchContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadSubtitlesToolStripMenuItem, Me.DownloadFromOpensubtitlesorgToolStripMenuItem})
        Me.SearchContextMenuStrip.Name = "SearchContextMenuStrip"
        Me.SearchContextMenuStrip.Size = New System.Drawing.Size(245, 48)
        '
        'DownloadSubtitlesToolStripMenuItem
        '
        Me.DownloadSubtitlesToolStripMenuItem.Name = "DownloadSubtitlesToolStripMenuItem"
        Me.DownloadSubtitlesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.DownloadSubtitlesToolStripMenuItem.Text = "Download Subtitles"
        '
        'DownloadFromOpensubtitlesorgToolStripMenuItem
        '
        Me.DownloadFromOpensubtitlesorgToolStripMenuItem.Name = "DownloadFromOpensubtitlesorgToolStripMenuItem"
        Me.DownloadFromOpensubtitlesorgToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.DownloadFromOpensubtitlesorgToolStripMenuItem.Text = "Download from opensubtitles.org"
        '
        'AudioTrackLB
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AudioTrackLB, DevExpress.Utils.DefaultBoolean.[True])
        Me.AudioTrackLB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AudioTrackLB.ForeColor = System.Drawing.Color.Olive
        Me.AudioTrackLB.Location = New System.Drawing.Point(521, 245)
        Me.AudioTrackLB.Name = "AudioTrackLB"
        Me.AudioTrackLB.Size = New System.Drawing.Size(333, 23)
        Me.AudioTrackLB.TabIndex = 19
        Me.AudioTrackLB.Text = "Audio Track"
        '
        'VolumeTrackBar
        '
        Me.VolumeTrackBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VolumeTrackBar.EditValue = 70
        Me.VolumeTrackBar.Location = New System.Drawing.Point(904, 248)
        Me.VolumeTrackBar.Name = "VolumeTrackBar"
        Me.VolumeTrackBar.Properties.Maximum = 100
        Me.VolumeTrackBar.Properties.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.ArrowDownRight
        Me.VolumeTrackBar.Properties.SmallChange = 2
        Me.VolumeTrackBar.Size = New System.Drawing.Size(112, 18)
        Me.VolumeTrackBar.TabIndex = 0
        Me.VolumeTrackBar.TabStop = False
        Me.VolumeTrackBar.Value = 70
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.DefaultToolTipController1.SetAllowHtmlText(Me, DevExpress.Utils.DefaultBoolean.[True])
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1022, 618)
        Me.Controls.Add(Me.AudioTrackLB)
        Me.Controls.Add(Me.Position2LB)
        Me.Controls.Add(Me.PositionLB)
        Me.Controls.Add(Me.Line2TB)
        Me.Controls.Add(Me.Line1TB)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.VideoPlayer)
        Me.Controls.Add(Me.VolumeTrackBar)
        Me.Controls.Add(Me.GoBackBT)
        Me.Controls.Add(Me.FFTB)
        Me.Controls.Add(Me.StopBT)
        Me.Controls.Add(Me.RewBT)
        Me.Controls.Add(Me.PlayBT)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.VideoTrackBar)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(680, 580)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Easy Subtitles Synchronizer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.SubtitlesDG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageMoveStart.ResumeLayout(False)
        Me.TabPageMoveStart.PerformLayout()
        CType(Me.MoveSubGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MoveSubGroupControl.ResumeLayout(False)
        Me.MoveSubGroupControl.PerformLayout()
        CType(Me.MoveSubSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInfo.ResumeLayout(False)
        Me.TabAdjust.ResumeLayout(False)
        Me.TabAdjust.PerformLayout()
        CType(Me.Adjust2SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Adjust1SpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Adjust1TimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Adjust2TimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageManual.ResumeLayout(False)
        Me.TabPageManual.PerformLayout()
        CType(Me.ManualSynchTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ManualSynchIndex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageChangeStart.ResumeLayout(False)
        Me.TabPageChangeStart.PerformLayout()
        CType(Me.ChangeStartTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        Me.TabPageExtend.ResumeLayout(False)
        Me.TabPageExtend.PerformLayout()
        CType(Me.ExtendSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageManualFPS.ResumeLayout(False)
        Me.TabPageManualFPS.PerformLayout()
        CType(Me.RecynchMove.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchSuggestRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchTime4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchSub4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchTime3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchSub3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchTime2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchSub2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchTime1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchSub1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFPS.ResumeLayout(False)
        Me.TabPageFPS.PerformLayout()
        CType(Me.RecynchToCB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecynchFromCB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRepair.ResumeLayout(False)
        Me.TabPageRepair.PerformLayout()
        CType(Me.RepairCheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepairCheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFind.ResumeLayout(False)
        Me.TabPageFind.PerformLayout()
        Me.TabDownload.ResumeLayout(False)
        Me.TabDownload.PerformLayout()
        CType(Me.DownloadDG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlayBT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopBT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RewBT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FFTB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GoBackBT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoTrackBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchContextMenuStrip.ResumeLayout(False)
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeTrackBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
