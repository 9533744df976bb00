' Handles the main window's startup, file opening, resizing and shutdown. The menu handlers show a
' file dialog and pass the chosen path to OpenVideofile or OpenSubtitlesFile. After a load, each
' of these may offer to open the matching file of the other kind. The flag
' m_donotAskForTheLikelyFile is raised around that nested call so the second load does not offer
' the first file back. A successful subtitle load ends in InitialiseFormAfterSubtitlesLoad, which
' resets the adjust and split controls and clones the subtitles. Form1_Load reads settings and
' builds the working objects that every other handler here relies on, and Form1_FormClosing stops
' playback and releases them.
Imports TELVILIO.Subtitles
Imports TELVILIO.Video
Imports TELVILIO.Settings
Imports System.IO
Imports TELVILIO.SubCommon
Imports System.Web
Imports System.Threading
Imports DevExpress.XtraEditors

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so one copy serves every Form1 instance. InitialiseFormAfterSubtitlesLoad resets
    ''' Split_FirstSubSecondFile, Split_FirstFilename and Split_TimeOfTheFirstSubSecondTime after
    ''' each subtitle load.
    ''' </summary>
    Friend Shared Split_FirstSubSecondFile As Integer = 0
    Friend Shared Split_LastSubSecondFile As Integer = 0
    Friend Shared Split_doSplit As Integer = 0
    Friend Shared Split_FirstFilename As String = ""
    Friend Shared Split_SecondFilename As String = ""
    Friend Shared Split_TimeOfTheFirstSubSecondTime As DateTime = New DateTime
    Friend Shared Merge_doMerge As Integer = 0

    ' Properties.................................................
    ' Event Handlers..............................................
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        setLineColWidth()
        Line1Column.Width = m_lineColWidth
        Line2Column.Width = m_lineColWidth
        SubtitlesDG.Refresh()

        ' Columns 0 to 8 are indexed below, so the grid must already hold at least nine columns.
        If DownloadDG.Columns.Count >= 9 Then
            ' Column 1 takes whatever width is left after a 35-pixel margin and the other eight
            ' columns. For example, a 900-pixel grid whose other columns sum to 600 gives column 1
            ' a width of 265.
            DownloadDG.Columns(1).Width = DownloadDG.Width - 35 - _
                DownloadDG.Columns(0).Width - _
                DownloadDG.Columns(2).Width - _
                DownloadDG.Columns(3).Width - _
                DownloadDG.Columns(4).Width - _
                DownloadDG.Columns(5).Width - _
                DownloadDG.Columns(6).Width - _
                DownloadDG.Columns(7).Width - _
                DownloadDG.Columns(8).Width
            DownloadDG.Refresh()
        End If
    End Sub
    Private Sub OpenVideoFileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenVideoFileMenu.Click
        ' The video object is created only on first use, so an existing object keeps its state
        ' until FullFileName is overwritten.
        If TELVILIOVideo Is Nothing Then
            TELVILIOVideo = New TELVILIO.Video.VideoClass
        End If
        TabControl1.SelectedTabPageIndex = 0
        OpenVideoFileDialog.Title = "Open a Video File"
        OpenVideoFileDialog.Filter = "All Video Files|*.avi;*.mpg;*.mpeg;*.mkv;*.wmv;*.divx;*.dvx;*.vob;*.mqv;*.mp4;*.mp4v;*.mp2v;*.m2ts;*.mpeg4;*.mts;*.rm;*.tivo;*.vob;*.bin;*.bsf;*.m4e|" & _
                                      "Video Files(*.avi)|*.avi|" & _
                                      "Video Files(*.mpg)|*.mpg|" & _
                                      "Video Files(*.mpeg)|*.mpeg|" & _
                                      "Video Files(*.mkv)|*.mkv|" & _
                                      "Video Files(*.wmv)|*.wmv|" & _
                                      "Video Files(*.divx)|*.divx|" & _
                                      "Video Files(*.dvx)|*.dvx|" & _
                                      "Video Files(*.vob)|*.vob|" & _
                                      "Video Files(*.rm)|*.rm|" & _
                                      "Video Files(*.mov)|*.mov|" & _
                                      "Video Files(*.mqv)|*.mqv|" & _
                                      "Video Files(*.mp4)|*.mp4|" & _
                                      "Video Files(*.mp4v)|*.mp4v|" & _
                                      "Video Files(*.mp2v)|*.mp2v|" & _
                                      "Video Files(*.m2ts)|*.m2ts|" & _
                                      "Video Files(*.mpeg4)|*.mpeg4"
        OpenVideoFileDialog.Title = "Open Video"
        StopVideoAndWait(20)
        If OpenVideoFileDialog.ShowDialog = DialogResult.OK Then
            ' The name is trimmed before it is stored, because OpenVideofile exits early when the
            ' name is empty.
            TELVILIOVideo.FullFileName = OpenVideoFileDialog.FileName.Trim
            OpenVideofile()
        End If
    End Sub
    Private Sub OpenVideofile()
        ' With no file name there is nothing to load, and the player is left untouched.
        If TELVILIOVideo.FullFileName = "" Then Exit Sub

        StopVideoAndWait(180)
        Try
            VideoPlayer.ClearVideoPlayer()
            ' A failure to add the file is only reported. The rest of the method still runs and
            ' resets the track bar and state.
            TELVILIOVideo.PlayListPosition = VideoPlayer.AddVideo(TELVILIOVideo.FullFileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Loading Video File", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Enabled = True
        ' The suggested subtitle name is the video's base name with ".srt", e.g. "film.avi" gives
        ' "film.srt".
        m_workingProj.Subtitles.LikelyRenamed = TELVILIOVideo.FileNameWithoutExtension & ".srt"
        TELVILIOVideo.VideoState = Video.VideoState.Stopped
        VideoTitleSearchTB.Text = TELVILIOVideo.FileNameWithoutExtension
        VideoTrackBar.Properties.Minimum = 0

        ' The track bar spans 0 to Duration. Its steps of 1000 and 10000 and ticks every 60000 are
        ' in Duration's units.
        VideoTrackBar.Properties.Maximum = TELVILIOVideo.Duration
        VideoTrackBar.Properties.SmallChange = 1000
        VideoTrackBar.Properties.LargeChange = 10000
        VideoTrackBar.Properties.TickFrequency = 60000

        VideoTrackBar.Properties.TickStyle = TickStyle.Both
        VideoTrackBar.Value = 0
        m_tmrCounter = 0

        Me.Enabled = True
        ' An empty suggestion, or one equal to the subtitles already loaded, needs no prompt. Only
        ' a different file name triggers the question.
        Select Case TELVILIOVideo.LikelySubtitleFile
            Case ""
            Case Is = m_workingProj.Subtitles.FileName
            Case Else
                If m_donotAskForTheLikelyFile = False Then
                    If MessageBox.Show("Do you want to Load the Subtitles File : " & TELVILIOVideo.LikelySubtitleFile & " ?", "Likely Subtitles File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Raising the flag stops InitialiseFormAfterSubtitlesLoad from offering
                        ' this same video back while the subtitles load.
                        m_donotAskForTheLikelyFile = True
                        OpenSubtitlesFile(TELVILIOVideo.Path & "\" & TELVILIOVideo.LikelySubtitleFile)
                        m_donotAskForTheLikelyFile = False
                    End If
                End If
        End Select
        ' The info text is built from Duration and FPS before Duration is set to zero below.
        InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, TELVILIOVideo.Duration, TELVILIOVideo.FPS)
        TabControl1.SelectedTabPageIndex = 0
        ' Duration and m_durationAttempts are zeroed after the timer stops and before playback or
        ' getVideoDuration starts.
        TELVILIOVideo.Duration = 0
        stopTimer()
        m_durationAttempts = 0
        ' With auto-play set to 1, playback starts through the Play button's own handler after a
        ' 100 ms pause. Otherwise only the duration is requested.
        If Settings.SettingsClass.VideoAutoPlay = 1 Then
            Thread.Sleep(100)
            PlayBT_Click(Me, New EventArgs)
        Else
            getVideoDuration()
        End If
        ' Without a loaded subtitle file there is no grid to format, so the method stops here.
        If m_workingProj.Subtitles.FileName Is Nothing Then Exit Sub
        formatGrid()
        RefreshData()
    End Sub
    Private Sub OpenSubtitleFileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSubtitleFileMenu.Click
        ' OpenSubtitlesFile writes into m_workingProj.Subtitles, so that object must exist before
        ' it is called.
        If m_workingProj.Subtitles Is Nothing Then
            m_workingProj.Subtitles = New Subtitles.SubtitlesClass
        End If
        TabControl1.SelectedTabPageIndex = 0
        OpenSubtitlesFileDialog.Title = "Open a Subtitle File"
        OpenSubtitlesFileDialog.Filter = "Subtitle Files(*.srt)|*.srt|" & _
                                         "Subtitle Files(*.sub)|*.sub"
        OpenSubtitlesFileDialog.Title = "Open Subtitles"
        StopVideoAndWait(100)
        If OpenSubtitlesFileDialog.ShowDialog = DialogResult.OK Then
            Try
                OpenSubtitlesFile(OpenSubtitlesFileDialog.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error loading Sutitles file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' contents is forwarded unchanged to OpenFileAndStore. Callers that only pass a path use its
    ''' default.
    ''' </summary>
    Private Sub OpenSubtitlesFile(ByVal filename As String, Optional ByVal contents As String = "")
        If filename = "" Then Exit Sub
        ' The extension test ignores case, so ".SUB" and ".sub" both show the modal RateForm
        ' before the file is read.
        If filename.ToUpper.EndsWith(".SUB") Then
            Dim rateForm As New RateForm
            rateForm.ShowDialog()
            rateForm.Dispose()
            rateForm = Nothing
        End If
        m_workingProj.Subtitles.FullFileName = filename
        ' The old subtitles are cleared before reading. If the read fails, the method exits with
        ' an empty list and skips grid setup and cloning.
        m_workingProj.Subtitles.ClearSubs()
        Try
            m_workingProj.Subtitles.OpenFileAndStore(contents) '  Open
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Please check the integrity of the file. " & Environment.NewLine & _
            "If the file is Ok then change the value of 'Read from subtitles file' on Settings Form to Default.", "Error opening a file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Form setup errors are reported apart from read errors, so the message tells which stage
        ' failed.
        Try
            InitialiseFormAfterSubtitlesLoad()
            RefreshData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error refreshing form", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub InitialiseFormAfterSubtitlesLoad()
        formatGrid()
        m_workingProj.Subtitles.clearErrors()
        TabControl1.SelectedTabPageIndex = 0
        ' Subtitle(0) needs at least one subtitle. An empty file makes this throw, and
        ' OpenSubtitlesFile reports it as a refresh error.
        RecynchTime1.EditValue = m_workingProj.Subtitles.Subtitle(0).StartDateTime
        Adjust1SpinEdit.Value = 1
        ' The adjust range defaults to the first through last subtitle. The spin values count from
        ' 1 and the list from 0, so a file of 250 subtitles sets Adjust2 to 250 and reads
        ' Subtitle(249).
        Adjust2SpinEdit.Value = m_workingProj.Subtitles.SubtitlesList.Count
        Adjust1TimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(Adjust1SpinEdit.Value - 1).StartDateTime
        Adjust2TimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(Adjust2SpinEdit.Value - 1).StartDateTime
        CloneSubtitles()   ' need to clone subs after loading the file, in order to be able to revert
        '' Initialise the Split option parameters
        Split_FirstSubSecondFile = 0
        Split_FirstFilename = ""
        Split_TimeOfTheFirstSubSecondTime = New DateTime
        ' The split time starts one second after the default DateTime, at 00:00:01.
        Split_TimeOfTheFirstSubSecondTime = Split_TimeOfTheFirstSubSecondTime.AddMilliseconds(1000)
        ' Try to find and open the likely video file
        If Not TELVILIOVideo Is Nothing Then
            Select Case m_workingProj.Subtitles.LikelyVideofile
                Case ""
                Case Is = TELVILIOVideo.FileName
                Case Else
                    If m_donotAskForTheLikelyFile = False Then
                        If MessageBox.Show("Do you want to Load the Video File : " & m_workingProj.Subtitles.LikelyVideofile & " ?", "Likely Video File", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' The suggested video is looked up in the subtitle file's folder, not
                            ' the last video's folder.
                            TELVILIOVideo.FullFileName = m_workingProj.Subtitles.Path & "\" & m_workingProj.Subtitles.LikelyVideofile
                            ' The flag keeps OpenVideofile from offering these subtitles again,
                            ' which would load them a second time.
                            m_donotAskForTheLikelyFile = True
                            OpenVideofile()
                            m_donotAskForTheLikelyFile = False
                        End If
                    End If
            End Select
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The launch counter is saved at once so that Form1_FormClosing can compare it with
            ' 15. A failure here is ignored so startup goes on.
            My.Settings.TimesToSupport = My.Settings.TimesToSupport + 1
            My.Settings.Save()
        Catch ex As Exception

        End Try

        stopTimer()
        ' The timer fires every 10 ms and is stopped before it is configured.
        m_timer.Interval = 10
        ' Ticks are queued to the form's thread; blocked in Invoke they would use up the pool threads
        ' that a web request of the Download tab needs while a video plays.
        m_timer.SynchronizingObject = Me
        ' Initialise Settings
        TELVILIO.Settings.SettingsClass.ReadFromXML()
        Try
            ' Languages is a semicolon-separated list, e.g. "eng;fre" gives two entries. Splitting
            ' an empty string yields one empty entry, which is replaced by an empty list.
            TELVILIO.Settings.SettingsClass.LanguageList = My.Settings.Languages.Split(";"c).ToList
            If TELVILIO.Settings.SettingsClass.LanguageList.Count = 1 And TELVILIO.Settings.SettingsClass.LanguageList(0) = "" Then TELVILIO.Settings.SettingsClass.LanguageList = New List(Of String)
        Catch ex As Exception
            TELVILIO.Settings.SettingsClass.LanguageList = New List(Of String)
        End Try
        Try
            ' Each setting is read in its own Try, so one bad value falls back to its default
            ' without affecting the others.
            TELVILIO.Settings.SettingsClass.SearchSubsByHash = My.Settings.SearchSubsByHash
        Catch ex As Exception
            TELVILIO.Settings.SettingsClass.SearchSubsByHash = True
        End Try
        Try
            TELVILIO.Settings.SettingsClass.SearchSubsByName = My.Settings.SearchSubsByName
        Catch ex As Exception
            TELVILIO.Settings.SettingsClass.SearchSubsByName = True
        End Try

        Try
            TELVILIO.Settings.SettingsClass.UsernameSubs = My.Settings.usernameSubs
        Catch ex As Exception
            TELVILIO.Settings.SettingsClass.UsernameSubs = ""
        End Try
        Try
            TELVILIO.Settings.SettingsClass.PasswordSubs = My.Settings.passwordSubs
        Catch ex As Exception
            TELVILIO.Settings.SettingsClass.PasswordSubs = ""
        End Try
        '' Initialise program
        m_workingProj = New TELVILIO.Subtitles.WorkingProjectClass
        TELVILIOVideo = New TELVILIO.Video.VideoClass
        MoveSubFromCurrentRadio.Checked = True
        ChangeStartFromCurrentRadio.Checked = True
        ' Initialise Recynchronize parameters
        For i As Integer = 0 To m_workingProj.Subtitles.Rates.Length - 1
            RecynchFromCB.Properties.Items.Add(m_workingProj.Subtitles.Rates(i).ToString)
            RecynchToCB.Properties.Items.Add(m_workingProj.Subtitles.Rates(i).ToString)
        Next
        RecynchFromCB.SelectedIndex = 5
        RecynchToCB.SelectedIndex = 4
        ' Initialise Form Components
        Me.BackColor = Color.FromArgb(233, 227, 210)
        InfoLabel.Text = ""
        TabControl1.SelectedTabPageIndex = 0
        SubtitlesDG.ContextMenuStrip = ContextMenuStrip1
        SubtitlesDG.RowTemplate.Height = 18
        SubtitlesDG.RowTemplate.DividerHeight = 0
        ManualSynchLV.Columns.Add("Index", 55, HorizontalAlignment.Left)
        ManualSynchLV.Columns.Add("Expected Start", 130, HorizontalAlignment.Left)
        ManualSynchLV.View = View.Details

        m_isLoading = False
        ' The version shown in the title comes from EasySubtitlesSynchronizer.exe in the program's
        ' folder. The player must be initialised before its name is added.
        Dim version As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Path.GetDirectoryName(Application.ExecutablePath) & "\EasySubtitlesSynchronizer.exe")
        currVersion = version.FileVersion
        VideoPlayer.PlayerInitialization()
        Me.Text = Me.Text & " " & currVersion & " with " & VideoPlayer.GetVideoPlayerName()
        Label25.Cursor = Cursors.Hand
        Label26.Cursor = Cursors.Hand
        InitiateDownloadDG()
        m_openSubs = New OpenSubsClass

        DownloadStatusLB.Text = ""
        AudioTrackLB.Text = ""
        Me.Refresh()
        Dim cmds() As String = Environment.GetCommandLineArgs()
        ' Element 0 of the command-line array is the program path, so a length above 1 means real
        ' arguments were passed. Comline runs on its own thread so Load can finish.
        If (cmds.Length > 1) Then
            Dim paramsThread As Threading.Thread = New Threading.Thread(AddressOf Comline)
            paramsThread.Start()
        End If
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Cursor = Cursors.WaitCursor
        m_closing = True
        ' A non-empty token means a subtitle-service session is open, and it is logged out before
        ' teardown.
        If Not m_openSubs.Token = "" Then
            m_openSubs.LogOut()
        End If
        Try
            ' The timer is stopped and the state set to Stopped before StopVideo, so ticks do not
            ' act on a stopping player. The pauses are longer when the video was playing than when
            ' it was paused.
            If TELVILIOVideo.VideoState = Video.VideoState.Paused Then
                stopTimer()
                TELVILIOVideo.VideoState = Video.VideoState.Stopped
                Threading.Thread.Sleep(30)
                VideoPlayer.StopVideo()
                Threading.Thread.Sleep(380)
                VideoPlayer.ClearVideoPlayer()
                Threading.Thread.Sleep(120)
            End If
            If TELVILIOVideo.VideoState = Video.VideoState.Playing Then
                stopTimer()
                TELVILIOVideo.VideoState = Video.VideoState.Stopped
                Threading.Thread.Sleep(100)
                VideoPlayer.StopVideo()
                Threading.Thread.Sleep(650)
                VideoPlayer.ClearVideoPlayer()
                Threading.Thread.Sleep(150)
            End If
            ' All teardown sits in one Try with an empty Catch, so any error here still lets the
            ' form close.
            VideoPlayer = Nothing
            If Not TELVILIOVideo Is Nothing Then
                TELVILIOVideo = Nothing
            End If
            If Not m_workingProj.Subtitles Is Nothing Then
                m_workingProj.Subtitles.ClearSubs()
                m_workingProj.Subtitles = Nothing
                ' Grid rows are cleared before the grid reference is dropped, together with the
                ' subtitle list.
                SubtitlesDG.Rows.Clear()
                SubtitlesDG = Nothing
            End If
            m_workingProj = Nothing
            Threading.Thread.Sleep(90)
        Catch ex As Exception

        End Try
        Try
            ' The counter is raised once per launch, so the support form and page open about every
            ' fifteenth run. The counter then restarts at zero.
            If My.Settings.TimesToSupport >= 15 Then
                My.Settings.TimesToSupport = 0
                My.Settings.Save()
                Dim frm = New SupportForm()
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
                ShellOpen("http://supportpage.example/")
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
