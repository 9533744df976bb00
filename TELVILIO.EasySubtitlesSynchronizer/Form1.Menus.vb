' Handles the main form's menu commands. Saving, renaming, merging, splitting and reloading all
' work on the subtitles held by m_workingProj, and most of them end by calling formatGrid,
' RefreshData or getInfo so the grid and info label match the project. Several actions run a modal
' dialog that writes shared fields (Merge_*, Split_*, WorkingProjectClass.CommonFileName) and then
' read those fields back to decide whether to act. Playback and navigation items reuse the toolbar
' button handlers with synthetic arguments. The update check downloads a page on a background
' thread and hands the result back to the UI thread with Invoke.
Imports System.Net

Imports TELVILIO.Video
Imports TELVILIO.Subtitles

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Save/Close/Undo"

    ''' <summary>
    ''' Quick save. With no file name yet it hands over to the Save As handler. Otherwise it may
    ''' offer to rename the subtitles after the video, and then writes through SaveSubtitles.
    ''' </summary>
    Private Sub SaveSubtitlesFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSubtitlesFileToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        ' An empty FileName means the subtitles were never saved, so the user must choose a
        ' location in the Save As path.
        If m_workingProj.Subtitles.FileName = "" Then
            SaveSubtitleFileToolStripMenuItem_Click(Me, New System.EventArgs)
            Exit Sub
        End If
        ' The signature is added before the rename prompt and the write, so it is part of the
        ' saved content.
        addSignature()
        ' The rename is offered only when a video is loaded, the subtitles have unsaved changes
        ' and the two names differ once extensions are removed. Because And does not
        ' short-circuit, every operand after AndAlso is evaluated.
        If Not TELVILIOVideo.FileName Is Nothing AndAlso (m_workingProj.Subtitles.FileNotSaved = True And _
        (m_workingProj.Subtitles.FileNameWithoutExtension <> TELVILIOVideo.FileNameWithoutExtension _
         And TELVILIOVideo.FileName <> "")) Then
            If MessageBox.Show("Do you want to Rename and Save Subtitles As '" + _
     m_workingProj.Subtitles.LikelyRenamed + "' ?", "Rename subtitles", _
           System.Windows.Forms.MessageBoxButtons.YesNo, _
           System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                StopVideoAndWait(110)

                ' The new name keeps the subtitles' own folder. Whatever the user answers, the
                ' file is written afterwards.
                m_workingProj.Subtitles.RenameFile(m_workingProj.Subtitles.Path + "\" + m_workingProj.Subtitles.LikelyRenamed)
            End If
        End If

        SaveSubtitles()

    End Sub

    ''' <summary>
    ''' Save As. If a video is loaded and the names differ, it first offers LikelyRenamed in the
    ''' current folder and saves there without showing a dialog. Otherwise it asks for a path with
    ''' the file dialog.
    ''' </summary>
    Private Sub SaveSubtitleFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSubtitleFileToolStripMenuItem.Click
        ' With no full file name there are no subtitles to save, so the handler does nothing.
        If m_workingProj.Subtitles.FullFileName Is Nothing Then Exit Sub

        TabControl1.SelectedTabPageIndex = 0

        ' Same test as in quick save, plus a non-empty FileName. That keeps new, never-saved
        ' subtitles on the dialog path.
        If Not TELVILIOVideo.FileName Is Nothing AndAlso (m_workingProj.Subtitles.FileNotSaved = True And _
        m_workingProj.Subtitles.FileNameWithoutExtension <> TELVILIOVideo.FileNameWithoutExtension _
            And TELVILIOVideo.FileName <> "" _
            And m_workingProj.Subtitles.FileName <> "") Then
            If MessageBox.Show("Do you want to Save Subtitles As '" + _
     m_workingProj.Subtitles.LikelyRenamed + "' ?", "Save subtitles", _
           System.Windows.Forms.MessageBoxButtons.YesNo, _
           System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                ' Assigning FullFileName here chooses where SaveSubtitles writes. The Exit Sub
                ' skips the file dialog.
                m_workingProj.Subtitles.FullFileName = m_workingProj.Subtitles.Path + "\" + m_workingProj.Subtitles.LikelyRenamed
                SaveSubtitles()
                Exit Sub
            End If
        End If

        ' Title is set twice, and the later value is the one the dialog shows. The filter offers
        ' .srt first, then .sub.
        SaveSubtitlesFileDialog.Title = "Save to a subtitle file"
        SaveSubtitlesFileDialog.Filter = "Subtitle Files(*.srt)|*.srt|Subtitle Files(*.sub)|*.sub"
        SaveSubtitlesFileDialog.AddExtension = True
        SaveSubtitlesFileDialog.Title = "Save Subtitles"
        SaveSubtitlesFileDialog.CreatePrompt = True
        SaveSubtitlesFileDialog.OverwritePrompt = True
        SaveSubtitlesFileDialog.FileName = m_workingProj.Subtitles.FileName

        ' Cancelling the dialog leaves the file name as it was and writes nothing.
        If SaveSubtitlesFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If SaveSubtitlesFileDialog.FileName = "" Then Exit Sub
            Try
                ' The FullFileName setter may reject the chosen path. The error is shown and
                ' nothing is saved.
                m_workingProj.Subtitles.FullFileName = SaveSubtitlesFileDialog.FileName
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            SaveSubtitles()

        End If

        TabControl1.SelectedTabPageIndex = 0
    End Sub

    ''' <summary>
    ''' Writes the subtitles to FullFileName and refreshes the info label. It returns False only
    ''' when an exception was caught and reported. The rename command uses that result to stop
    ''' before it touches the video.
    ''' </summary>
    Private Function SaveSubtitles() As Boolean
        Try

            ' With no file name there is nothing to write. This counts as success, so callers
            ' carry on.
            If m_workingProj.Subtitles.FullFileName Is Nothing Then Return True
            ' The extension test is case-insensitive through ToUpper, so "movie.SUB" and
            ' "movie.sub" both show the modal rating form before the write.
            If m_workingProj.Subtitles.FullFileName.ToUpper.EndsWith(".SUB") Then
                Dim ratingform As New RateForm()
                ratingform.ShowDialog()
                ratingform.Dispose()
                ratingform = Nothing
            End If

            ' CreateSubtitlesFile receives the path explicitly, so it writes wherever FullFileName
            ' points at this moment, including a name just set by a rename.
            m_workingProj.Subtitles.CreateSubtitlesFile(m_workingProj.Subtitles.FullFileName)

            ' Duration is converted with CInt, which rounds to the nearest whole number, before it
            ' is passed to getInfo.
            InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, CInt(TELVILIOVideo.Duration), TELVILIOVideo.FPS)

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error saving the subtitles file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
#End Region

#Region "Rename,Repair,Merge,Split,Insert,Delete..."
    ''' <summary>
    ''' Starts an empty subtitle set named after the loaded video, holding a single blank subtitle.
    ''' </summary>
    Private Sub NewSubtitlesFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSubtitlesFileToolStripMenuItem.Click
        Try
            ' The video's extension is swapped for .srt. For example, "C:\v\film.mkv" with
            ' extension "mkv" becomes "C:\v\film.srt".
            m_workingProj.Subtitles.FullFileName = TELVILIOVideo.FullFileName.Replace("." + TELVILIOVideo.FileNameExtension, ".srt")
        Catch ex As Exception
            ' If the name cannot be derived, for example when no video is loaded, the subtitles
            ' get an empty name instead.
            m_workingProj.Subtitles.FullFileName = ""
        End Try

        ' Clearing the stored original text makes Reload Original exit at once for a new file.
        m_workingProj.Subtitles.OriginalFileData = ""
        m_workingProj.Subtitles.ClearSubs()
        ' One subtitle is inserted at index 0 so the grid has a current row. Handlers that require
        ' SubtitlesDG.CurrentRow depend on that row.
        m_workingProj.Subtitles.InsertNewSub(0)

        formatGrid()

        SetErrors()
        RefreshData()

    End Sub

    ''' <summary>
    ''' Gives the video and the subtitles one common base name. It renames the subtitles into the
    ''' video's folder, saves them, then renames the video and reopens it.
    ''' </summary>
    Private Sub RenameVideoAndSubtitlesFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameVideoAndSubtitlesFilesToolStripMenuItem.Click
        If m_workingProj.Subtitles.Path Is Nothing Or TELVILIOVideo.Path Is Nothing Then Exit Sub
        Dim direct As String = TELVILIOVideo.Path
        TabControl1.SelectedTabPageIndex = 0
        ' The name form is seeded with the project's best guess from the video's name, episode and
        ' season. The result comes back through the shared WorkingProjectClass.CommonFileName.
        Dim nameForm As New CommonNameForm(direct, _
         m_workingProj.FindBestFilenameForVideoAndSubs(TELVILIOVideo.FileName, TELVILIOVideo.FileNameExtension, TELVILIOVideo.Episode, TELVILIOVideo.Season))
        nameForm.ShowDialog()
        nameForm.Dispose()
        nameForm = Nothing

        ' An empty common name means the user chose no name, so nothing is renamed.
        If WorkingProjectClass.CommonFileName = "" Then Exit Sub

        ' The order matters: subtitles are renamed first, then saved, then the video is renamed.
        ' Each failure refreshes the info label and stops, so the video is renamed only after both
        ' subtitle steps succeed. With the common name "Show S01E02", the files become "<video
        ' folder>\Show S01E02.srt" and "<video folder>\Show S01E02.avi", assuming .srt and .avi
        ' extensions.
        StopVideoAndWait(110)

        Dim succeeded As Boolean
        succeeded = m_workingProj.Subtitles.RenameFile(TELVILIOVideo.Path + "\" + WorkingProjectClass.CommonFileName + "." + m_workingProj.Subtitles.FileNameExtension)

        ' A failed rename leaves the subtitles under their old name, and the video is not touched.
        If succeeded = False Then
            InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, CInt(TELVILIOVideo.Duration), TELVILIOVideo.FPS)
            Exit Sub
        End If

        succeeded = SaveSubtitles()
        If succeeded = False Then
            InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, CInt(TELVILIOVideo.Duration), TELVILIOVideo.FPS)
            Exit Sub
        End If

        ' The player is cleared and given 110 ms before the video file is renamed.
        VideoPlayer.ClearVideoPlayer()
        System.Threading.Thread.Sleep(110)
        succeeded = TELVILIOVideo.RenameFile(TELVILIOVideo.Path + "\" + WorkingProjectClass.CommonFileName + "." + TELVILIOVideo.FileNameExtension)

        ' The flag is set before OpenVideofile, so reopening the renamed video does not ask about
        ' a likely subtitles file.
        m_donotAskForTheLikelyFile = True
        OpenVideofile()
        InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, CInt(TELVILIOVideo.Duration), TELVILIOVideo.FPS)

    End Sub

    Private Sub InsertNewSubtitleAboveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertNewSubtitleAboveToolStripMenuItem.Click
        Insert_Click(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Delegates to the handler named InsertNewSubtitleAboveToolStripMenuItem1_Click. The handler
    ''' name is kept as it stands.
    ''' </summary>
    Private Sub InsertNewSubtitleBelowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertNewSubtitleBelowToolStripMenuItem.Click
        InsertNewSubtitleAboveToolStripMenuItem1_Click(Me, New System.EventArgs)
    End Sub

    Private Sub DeleteSubtitleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSubtitleToolStripMenuItem.Click
        Delete_Click(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Ticks all nine repair options except the fifth, then runs the repair button's handler with
    ''' those settings.
    ''' </summary>
    Private Sub RepairAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepairAllToolStripMenuItem.Click
        RepairCheckEdit1.Checked = True
        RepairCheckEdit2.Checked = True
        RepairCheckEdit3.Checked = True
        RepairCheckEdit4.Checked = True
        RepairCheckEdit5.Checked = False
        RepairCheckEdit6.Checked = True
        RepairCheckEdit7.Checked = True
        RepairCheckEdit8.Checked = True
        RepairCheckEdit9.Checked = True
        RepairButton_Click(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Appends a second subtitles file after the current ones. MergeForm reads and writes the
    ''' shared Merge_* fields.
    ''' </summary>
    Private Sub MergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        ' Only -1 runs the merge. Resetting to 0 first means that closing the dialog without
        ' confirming leaves the project unchanged.
        Merge_doMerge = 0
        ' The default start is one second after the last subtitle ends. The CurrentRow check above
        ' guarantees there is at least one subtitle to read.
        Merge_StartPosition = m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).EndDateTime.AddSeconds(1)

        Dim mergeDialog As New MergeForm
        mergeDialog.ShowDialog()
        mergeDialog.Dispose()
        mergeDialog = Nothing

        ' tempIndex is the index of the last subtitle before the merge. With 120 subtitles it is
        ' 119, so afterwards the view lands where the original subtitles end.
        Dim tempIndex As Long = m_workingProj.Subtitles.Count - 1
        If Merge_doMerge = -1 Then
            'Clone subtitles
            Try
                ' CloneSubtitles runs before Merge. If the merge fails, the error is shown and
                ' then Undo is called.
                CloneSubtitles()
                m_workingProj.Merge(Merge_Filename, Merge_StartPosition)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Merge Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Undo()
            End Try

            formatGrid()
            RefreshData()
            ' The grid is reformatted and moved even when the merge failed and was undone.
            GoToASubtitle(tempIndex, True, 0)
        End If
    End Sub

    ''' <summary>
    ''' Splits the subtitles into two files. The boundary and names are passed to SplitForm through
    ''' the shared Split_* fields, and m_workingProj.Split runs only if the dialog confirms.
    ''' </summary>
    Private Sub SplitSubtitlesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitSubtitlesToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Dim subs As SubtitlesClass = m_workingProj.Subtitles

        ' The default boundary is the 1-based number of the current row. When the first row is
        ' selected, it falls back to half the count. CInt rounds halves to even, so 9 subtitles
        ' give 4.5, which becomes 4.
        Split_FirstSubSecondFile = SubtitlesDG.CurrentRow.Index + 1
        If Split_FirstSubSecondFile < 2 Then
            Split_FirstSubSecondFile = CInt(m_workingProj.Subtitles.Count / 2)
        End If
        Split_LastSubSecondFile = m_workingProj.Subtitles.Count

        ' The names are shared and kept between calls, so a second split of the same file reuses
        ' whatever names the previous dialog left; a newly loaded file clears them. For
        ' "C:\x\movie.srt" the defaults are "C:\x\movie_1.srt" and
        ' "C:\x\movie_2.srt".
        If Split_FirstFilename = "" Then
            Split_FirstFilename = subs.Path + "\" + subs.FileNameWithoutExtension + "_1." + subs.FileNameExtension
            Split_SecondFilename = subs.Path + "\" + subs.FileNameWithoutExtension + "_2." + subs.FileNameExtension
        End If

        ' As with merge, the dialog must set Split_doSplit to -1, or no split happens.
        Split_doSplit = 0

        Dim splitDialog As New SplitForm
        splitDialog.ShowDialog()
        splitDialog.Dispose()
        splitDialog = Nothing

        ' Split_TimeOfTheFirstSubSecondTime is set only by the dialog; nothing in this handler
        ' assigns it.
        If Split_doSplit = -1 Then
            m_workingProj.Split(Split_FirstFilename, Split_FirstSubSecondFile, Split_SecondFilename, Split_TimeOfTheFirstSubSecondTime)
        End If

        subs = Nothing
    End Sub

    ''' <summary>
    ''' The error and gap finders return a subtitle index, and that index is used directly as a grid
    ''' row. Grid rows must therefore stay in step with the subtitle list.
    ''' </summary>
    Private Sub GoToTheNextErrorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToTheNextErrorToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Dim nextError As Integer = m_workingProj.Subtitles.GetNextError(SubtitlesDG.CurrentRow.Index)
        SubtitlesDG.CurrentCell = SubtitlesDG.Rows(nextError).Cells(0)
        ' While the video is playing or paused, the player also jumps to that subtitle. A stopped
        ' video only moves the selection.
        If TELVILIOVideo.VideoState <> TELVILIO.Video.VideoState.Stopped Then GoToASubtitle(nextError, True, 0)
    End Sub

    Private Sub GoToThePreviousErrorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToThePreviousErrorToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Dim prevError As Integer = m_workingProj.Subtitles.GetPreviousError(SubtitlesDG.CurrentRow.Index)
        ' Backward searches select cell 3 of the row, while forward searches select cell 0.
        SubtitlesDG.CurrentCell = SubtitlesDG.Rows(prevError).Cells(3)
        If TELVILIOVideo.VideoState <> TELVILIO.Video.VideoState.Stopped Then GoToASubtitle(prevError, True, 0)
    End Sub

    Private Sub GoToTheNextGapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToTheNextGapToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Dim nextGap As Integer = m_workingProj.Subtitles.GetNextGap(SubtitlesDG.CurrentRow.Index)
        SubtitlesDG.CurrentCell = SubtitlesDG.Rows(nextGap).Cells(0)
        If TELVILIOVideo.VideoState <> TELVILIO.Video.VideoState.Stopped Then GoToASubtitle(nextGap, True, 0)
    End Sub

    Private Sub GoToThePreviousGapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToThePreviousGapToolStripMenuItem.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Dim prevGap As Integer = m_workingProj.Subtitles.GetPreviousGap(SubtitlesDG.CurrentRow.Index)
        SubtitlesDG.CurrentCell = SubtitlesDG.Rows(prevGap).Cells(3)
        If TELVILIOVideo.VideoState <> TELVILIO.Video.VideoState.Stopped Then GoToASubtitle(prevGap, True, 0)
    End Sub
#End Region

#Region "View/Reload Original"
    ''' <summary>
    ''' The original text opens in a form that is not modal, so it can stay open while editing
    ''' continues.
    ''' </summary>
    Private Sub ViewOriginalFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewOriginalFileToolStripMenuItem.Click
        Dim originalFileForm As New OriginalForm(m_workingProj.Subtitles.OriginalFileData)
        originalFileForm.Show()
    End Sub

    ''' <summary>
    ''' Replaces all edits with the text kept from the file as first loaded, after the user
    ''' confirms.
    ''' </summary>
    Private Sub ReloadOriginalFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadOriginalFileToolStripMenuItem.Click
        If m_workingProj.Subtitles.OriginalFileData.Trim = "" Then Exit Sub

        If MessageBox.Show("Do you want to load the original data? You will lose all your changes.", _
            "Reload Original Data", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The stored original text is parsed again, and the form is then set up as it is after any
        ' subtitles load.
        m_workingProj.Subtitles.LoadDataFromFile(m_workingProj.Subtitles.OriginalFileData)

        InitialiseFormAfterSubtitlesLoad()
        RefreshData()

        MessageBox.Show("Original data reloaded.", _
            "Reload Original Data", _
             MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Play, Pause, Stop, Goto Next..."
    'Play Pause
    Private Sub PlayPauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayPauseToolStripMenuItem.Click
        PlayBT_Click(Me, New System.EventArgs)
    End Sub

    'Stop
    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        StopVideo()
    End Sub

    'Go To 4
    Private Sub GoTo4BackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoTo4ToolStripMenuItem.Click
        ' These items reuse the toolbar mouse handlers. The mouse button and click count in the
        ' synthetic MouseEventArgs select the step size. A right click with count 1 serves the
        ' 10-subtitle items, and count 2 serves the 50-subtitle items.
        GoBackBT_MouseClick(Me, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub
    Private Sub GoTo4SecToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoTo4SecToolStripMenuItem.Click
        GoBackBT_MouseClick(Me, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
    End Sub

    'Go To 10 Below's
    Private Sub GoToTheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToTheToolStripMenuItem.Click
        FFTB_MouseClick(Me, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub
    Private Sub GoTo10SubtitlesBelowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoTo10SubtitlesBelowToolStripMenuItem.Click
        FFTB_MouseClick(Me, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
    End Sub

    'Goto Previous
    Private Sub GoToPreviousSubtitleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToPreviousSubtitleToolStripMenuItem.Click
        RewBT_MouseClick(Me, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Private Sub GoTo10SubtitlesAboveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoTo10SubtitlesAboveToolStripMenuItem.Click
        RewBT_MouseClick(Me, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
    End Sub

    Private Sub GoTo50SubtitlesBelowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoTo50SubtitlesBelowToolStripMenuItem.Click
        FFTB_MouseClick(Me, New MouseEventArgs(MouseButtons.Right, 2, 1, 1, 0))
    End Sub

    Private Sub GoTo50SubtitlesAboveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoTo50SubtitlesAboveToolStripMenuItem.Click
        RewBT_MouseClick(Me, New MouseEventArgs(MouseButtons.Right, 2, 1, 1, 0))
    End Sub

    'Goto Next,First,Last
    Private Sub GoToFirstSubtitleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToFirstSubtitleToolStripMenuItem.Click
        GoToASubtitle(0, True, 0)
    End Sub

    Private Sub GoToLastSubtitleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToLastSubtitleToolStripMenuItem.Click
        ' When paused, the target is the second-to-last subtitle with the second argument False.
        ' Otherwise it is the last subtitle with True.
        If TELVILIOVideo.VideoState = TELVILIO.Video.VideoState.Paused Then
            GoToASubtitle(m_workingProj.Subtitles.Count - 2, False, 0)
        Else
            GoToASubtitle(m_workingProj.Subtitles.Count - 1, True, 0)
        End If
    End Sub

    ''' <summary>
    ''' Steps to the next audio track, wrapping around at the end. With 3 tracks, index 2 goes to 0.
    ''' A single track, or none, leaves the player unchanged.
    ''' </summary>
    Private Sub GoToNextAudioTrackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToNextAudioTrackToolStripMenuItem.Click
        If VideoPlayer.AudioTracksCount() <= 1 Then Exit Sub

        If VideoPlayer.CurrentAudioTrackIndex() = VideoPlayer.AudioTracksCount() - 1 Then
            AudioTrackLB.Text = "Audio Track : " + VideoPlayer.ChangeAudiotrack(0)
        Else
            AudioTrackLB.Text = "Audio Track : " + VideoPlayer.ChangeAudiotrack(VideoPlayer.CurrentAudioTrackIndex() + 1)

        End If

    End Sub

    ''' <summary>
    ''' Steps to the previous track, wrapping around the other way. With 3 tracks, index 0 goes to
    ''' 2.
    ''' </summary>
    Private Sub GoToPreviousAudioTrackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToPreviousAudioTrackToolStripMenuItem.Click
        If VideoPlayer.AudioTracksCount() <= 1 Then Exit Sub

        If VideoPlayer.CurrentAudioTrackIndex() = 0 Then
            AudioTrackLB.Text = "Audio Track : " + VideoPlayer.ChangeAudiotrack(VideoPlayer.AudioTracksCount() - 1)
        Else
            AudioTrackLB.Text = "Audio Track : " + VideoPlayer.ChangeAudiotrack(VideoPlayer.CurrentAudioTrackIndex() - 1)

        End If

    End Sub

#End Region

#Region "Information"
    ''' <summary>
    ''' Opens a web address or a document as the desktop does. On Unix, where Mono's shell start
    ''' never reaches the desktop's opener, xdg-open is started with the target as its one argument;
    ''' elsewhere the shell opens it, perhaps in a program already running. Failures throw.
    ''' </summary>
    Friend Shared Function ShellOpen(ByVal target As String) As Boolean
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Dim opener As New ProcessStartInfo("xdg-open", Chr(34) + target + Chr(34))
            opener.UseShellExecute = False
            Return Process.Start(opener) IsNot Nothing
        End If
        Process.Start(target)
        Return True
    End Function

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Try
            ' The relative file name is resolved against the current working directory and opened
            ' by the desktop's handler for PDF files.
            If Not ShellOpen("TELVILIO Help.pdf") Then
                MessageBox.Show("Unable to Load Help PDF File.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to Load Help PDF File." + Environment.NewLine + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        Dim AboutBox As New AboutBox1
        AboutBox.ShowDialog()
        AboutBox.Dispose()
        AboutBox = Nothing
    End Sub
    Private Sub VisitTheWebSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitTheWebSiteToolStripMenuItem.Click
        Try
            ShellOpen("http://www.product-site.example/")
        Catch ex As Exception
            MessageBox.Show("Please visit the http://www.product-site.example/ manually", "Error while opening the default web browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub LikeUsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LikeUsToolStripMenuItem.Click
        Try
            ShellOpen("http://social.product-site.example/page")
        Catch ex As Exception
            MessageBox.Show("Please join us to Facebook manually", "Error while opening the default web browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub VersionsHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionsHistoryToolStripMenuItem.Click
        Try
            ShellOpen("http://www.product-site.example/history.html")
        Catch ex As Exception
            MessageBox.Show("Please visit the http://www.product-site.example/ manually", "Error while opening the default web browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A manual check sets silentVersion to False, so failures and the up-to-date message are
    ''' shown.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        silentVersion = False
        GetTheCurrentVersion()
    End Sub


    ''' <summary>
    ''' Runs the update check at most once per session. noVersionPerform stays True even if the
    ''' first check failed, so later requests only get the "already checked" message.
    ''' </summary>
    Private Sub GetTheCurrentVersion()
        If noVersionPerform Then
            MessageBox.Show("Already ckecked for newer version.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        noVersionPerform = True

        retVerThread = New System.Threading.Thread(AddressOf ReturnVersion)
        retVerThread.Name = "RetV"
        ' As a background thread, the check does not keep the process alive after the form closes.
        retVerThread.IsBackground = True
        retVerThread.Start()
    End Sub

    Public Sub ReturnVersion()
        Dim lDelegate As New returnVersionDelegate(AddressOf CompareWithCurrentVersion)
        Try
            Dim s() As Object
            Dim iStart As Integer, iEnd As Integer
            Dim sourceFile As String
            Dim sReturn As String = ""

            ' Download file.
            sourceFile = DownloadPage("http://www.product-site.example/version.html")

            ' The version sits between two copies of a six-character marker. For
            ' "..^^^^%%2.1^^^^%%..", the text starts 6 characters after the first marker and ends
            ' at the last one, which gives "2.1".
            iStart = sourceFile.IndexOf("^^^^%%")
            iEnd = sourceFile.LastIndexOf("^^^^%%")

            ' A missing marker gives -1 for both, and a single marker gives equal positions.
            ' Either case throws into the Catch, which shows the failure only when silentVersion
            ' is False.
            If iStart >= iEnd Then
                Throw New Exception()
            End If

            ReDim s(0)
            s(0) = sourceFile.Substring(iStart + 6, iEnd - iStart - 6)

            ' This thread is not the UI thread, so the result is marshalled with Invoke. The
            ' single element of s becomes the version argument of CompareWithCurrentVersion.
            Me.Invoke(lDelegate, s)

        Catch ex As Exception
            If Not silentVersion Then Me.Invoke(New MethodInvoker(Sub() MessageBox.Show("Unable to check for a newer version." & Environment.NewLine & ex.Message, "Check for Updates", MessageBoxButtons.OK, MessageBoxIcon.Error)))
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the whole page and decodes it with Encoding.Default. Any network error propagates
    ''' to the caller, which is ReturnVersion's Catch.
    ''' </summary>
    Public Function DownloadPage(ByVal sCompleteURL As String) As String
        Dim result() As Byte
        Dim res As String

        Dim Client As New WebClient
        result = Client.DownloadData(sCompleteURL)
        res = System.Text.Encoding.Default.GetString(result)

        Return res
    End Function

    ''' <summary>
    ''' Runs on the UI thread through Invoke. Any difference between the two strings counts as a
    ''' newer version, because the strings are compared for equality and not for order.
    ''' </summary>
    Public Sub CompareWithCurrentVersion(ByVal version As String)
        Try
            If currVersion <> version Then
                If MessageBox.Show("A Newer Version  " & version & "  for TELVILIO is available." & Environment.NewLine & _
                     "  Download now from TELVILIO's web site?", "New Version", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    'Open the web site
                    ShellOpen("http://www.product-site.example/history.html")
                End If
            End If
            ' "Up to date" is reported only for a manual check. An automatic check with a matching
            ' version stays silent.
            If silentVersion = False And currVersion = version Then
                MessageBox.Show("The current version " + currVersion + " is up to date.")
            End If
        Catch ex As Exception
            If silentVersion = False Then
                MessageBox.Show("Error ckecking for newer version: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "Settings/ Change the settings"
    ''' <summary>
    ''' After the settings dialog closes, existing error marks are cleared and the grid is
    ''' reformatted, but only when there are subtitles to show.
    ''' </summary>
    Private Sub SubtitlesSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubtitlesSettingsToolStripMenuItem.Click
        Dim settingsDialog As New SettingsForm
        settingsDialog.ShowDialog()
        settingsDialog.Dispose()
        settingsDialog = Nothing


        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        m_workingProj.Subtitles.clearErrors()

        formatGrid()
        RefreshData()
    End Sub
    ''' <summary>
    ''' Starts the player selector from the install folder, then closes this form.
    ''' </summary>
    Private Sub ChangeVideoPlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeVideoPlayerToolStripMenuItem.Click
        Try
            Dim VideoPlayerSelector As Diagnostics.Process
            Dim key As Microsoft.Win32.RegistryKey
            ' A missing key leaves key as Nothing. The following GetValue then throws, and the
            ' Catch reports it.
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Easy Subtitle Synchroniser\")
            Dim UPGRADEDIR As String = CStr(key.GetValue("TARGETDIR"))
            VideoPlayerSelector = New Diagnostics.Process
            ' The executable name is appended to the stored folder directly, so TARGETDIR must end
            ' with a path separator.
            VideoPlayerSelector.StartInfo.FileName = UPGRADEDIR + "Video Player Selector.exe"
            VideoPlayerSelector.Start()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Unable to open Video Player Selector. " & ex.Message, "Video Player Selector", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Waits 20 ms, then uses Invoke to run CommandLineOpen on the form's thread. This is needed
    ''' when Comline runs on another thread.
    ''' </summary>
    Private Sub Comline()
        System.Threading.Thread.Sleep(20)
        Dim d As New CommandLineOpenDelegate(AddressOf CommandLineOpen)
        Me.Invoke(d)
    End Sub
    Private Sub CommandLineOpen()
        Dim comlineargs() As String
        comlineargs = System.Environment.GetCommandLineArgs()
        ' Element 0 is the program's own path, so only the first real argument is opened, as a
        ' subtitles file.
        If comlineargs.Length > 1 Then
            Try
                OpenSubtitlesFile(comlineargs(1), "")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error loading Sutitles file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

#End Region

End Class
