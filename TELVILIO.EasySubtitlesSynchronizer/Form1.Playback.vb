Imports System.Threading
Imports TELVILIO.VideoPlayers
Imports TELVILIO.Video
Imports TELVILIO.Subtitles
Imports DevExpress.XtraEditors

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Private Members "

    'Buttons

#End Region

#Region "Drag and drop Subtitles or video file"

    ''' <summary>
    ''' file drop event
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>when form drop item then open it
    ''' </remarks>
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TabControl1.DragDrop, SubtitlesDG.DragDrop, Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Cleared on every file drop, so it holds a path only when the dropped file is a
            ' subtitle.
            fileSubDragDrop = ""
            Dim MyFiles() As String
            ' Assign the files to an array.
            MyFiles = e.Data.GetData(DataFormats.FileDrop)
            ' Loop through the array and add the files to the list.
            Dim tmpFileInfo As System.IO.FileInfo
            Dim tmpStr As String
            For Each tmpStr In MyFiles
                tmpFileInfo = New System.IO.FileInfo(tmpStr)
                If tmpFileInfo.Exists Then
                    ' ToUpper makes the extension check case-insensitive. The extension includes
                    ' the leading dot.
                    If tmpFileInfo.Extension.ToUpper = ".SRT" _
                         Or tmpFileInfo.Extension.ToUpper = ".SUB" Then
                        fileSubDragDrop = tmpStr
                        ' Reset on each drop so the flag does not carry over from an earlier file.
                        m_donotAskForTheLikelyFile = False
                        OpenSubtitlesFile(tmpStr, "")
                        Exit For
                    ElseIf tmpFileInfo.Extension.ToUpper = ".AVI" _
                         Or tmpFileInfo.Extension.ToUpper = ".MPG" _
                         Or tmpFileInfo.Extension.ToUpper = ".MPEG" _
                         Or tmpFileInfo.Extension.ToUpper = ".MKV" _
                         Or tmpFileInfo.Extension.ToUpper = ".WMV" _
                         Or tmpFileInfo.Extension.ToUpper = ".DVX" _
                         Or tmpFileInfo.Extension.ToUpper = ".WMV" _
                         Or tmpFileInfo.Extension.ToUpper = ".MP4V" _
                         Or tmpFileInfo.Extension.ToUpper = ".MP4" _
                         Or tmpFileInfo.Extension.ToUpper = ".MPEG4" _
                         Or tmpFileInfo.Extension.ToUpper = ".MTS" _
                         Or tmpFileInfo.Extension.ToUpper = ".RM" _
                         Or tmpFileInfo.Extension.ToUpper = ".DIVX" _
                         Or tmpFileInfo.Extension.ToUpper = ".DVX" _
                         Or tmpFileInfo.Extension.ToUpper = ".TIVO" _
                         Or tmpFileInfo.Extension.ToUpper = ".VOB" _
                         Or tmpFileInfo.Extension.ToUpper = ".BIN" _
                         Or tmpFileInfo.Extension.ToUpper = ".BSF" _
                         Or tmpFileInfo.Extension.ToUpper = ".M4E" _
                         Or tmpFileInfo.Extension.ToUpper = ".M2TS" Then
                        ' OpenVideofile takes no path, so FullFileName is assigned first.
                        TELVILIOVideo.FullFileName = tmpStr
                        m_donotAskForTheLikelyFile = False
                        OpenVideofile()
                        Exit For
                    End If
                End If
                ' Only the first dropped file that opens is taken; a missing path or an unlisted
                ' extension passes on to the next one.
            Next
        End If
    End Sub

    ''' <summary>
    ''' the Subtitles file or movie needed to be copy to the form
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TabControl1.DragEnter, SubtitlesDG.DragEnter, Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' DragDrop is raised only when an effect other than None was set during DragEnter.
            ' Non-file data is therefore rejected here.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region " Buttons"

    ''' <summary>
    ''' the sub refer to the first shift view item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IndexOnlyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexOnlyToolStripMenuItem.Click
        ' CurrentRow is Nothing when the grid is empty or has no current row.
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            ' The grid row index is used directly as the position in the subtitle list, so grid
            ' order must match list order.
            Me.ManualSynchIndex.Value = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).Index
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' the sub refer to the first shift view item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IndexAndTimeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexAndTimeToolStripMenuItem.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            Me.ManualSynchIndex.Value = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).Index
            Me.ManualSynchTimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).StartDateTime
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' the sub refer to the second shift view item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IndexOnlyToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexOnlyToolStripMenuItem1.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            Me.Adjust1SpinEdit.Value = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).Index
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' the sub refer to the second shift view item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IndexAndTimeToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexAndTimeToolStripMenuItem1.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            Me.Adjust1SpinEdit.Value = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).Index
            Me.Adjust1TimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).StartDateTime
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' the sub refer to the second shift view item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IndexOnlyToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexOnlyToolStripMenuItem2.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            Me.Adjust2SpinEdit.Value = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).Index
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' the sub refer to the second shift view item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IndexAndTimeToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndexAndTimeToolStripMenuItem2.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            Me.Adjust2SpinEdit.Value = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).Index
            Me.Adjust2TimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(Me.SubtitlesDG.CurrentRow.Index).StartDateTime
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' the sub insert new subtitle item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub Insert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            ' The snapshot is taken before the list changes, so the Undo in the Catch runs against
            ' the state from before this click.
            CloneSubtitles()
            m_workingProj.Subtitles.InsertNewSub(Me.SubtitlesDG.CurrentRow.Index)
            formatGrid()
            RefreshData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Undo()
        End Try

    End Sub

    ''' <summary>
    ''' the sub insert new subtitle item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub InsertNewSubtitleAboveToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertNewSubtitleAboveToolStripMenuItem1.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            CloneSubtitles()
            ' Passes the row after the current one, where Insert_Click passes the current row.
            m_workingProj.Subtitles.InsertNewSub(Me.SubtitlesDG.CurrentRow.Index + 1)
            formatGrid()
            RefreshData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Undo()
        End Try
    End Sub

    ''' <summary>
    ''' the sub delete the subtitle item
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If Me.SubtitlesDG.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            ' Shows the row number one-based. The question comes before CloneSubtitles, so
            ' answering No leaves nothing to undo.
            If MessageBox.Show("Delete row " _
                                   & Convert.ToString(Me.SubtitlesDG.CurrentRow.Index + 1) _
                                   & " ?", "Delete Subtitle", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            CloneSubtitles()
            m_workingProj.Subtitles.DeleteSub(Me.SubtitlesDG.CurrentRow.Index)
            formatGrid()
            RefreshData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Undo()
        End Try
    End Sub

    ''' <summary>
    ''' the start the video from the start
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub PlayBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayBT.Click
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then
                Exit Sub
            End If
            ' Pausing sets the paused state, and Play resumes from it without
            ' restarting. Only Stop restarts from position 0.
            Select Case TELVILIOVideo.VideoState
                Case VideoState.Playing
                    ' The timer runs only while Playing. It is stopped before pausing and started
                    ' after playback resumes.
                    stopTimer()
                    VideoPlayer.PlayPauseVideo(False)
                    TELVILIOVideo.VideoState = VideoState.Paused
                    PlayBT.Image = My.Resources.Resources.Start_2
                Case VideoState.Paused
                    VideoPlayer.PlayPauseVideo(True)
                    TELVILIOVideo.VideoState = VideoState.Playing
                    startTimer()
                    PlayBT.Image = My.Resources.Resources.Pause
                Case VideoState.Stopped
                    VideoTrackBar.Value = 0 ''' inittrackbar
                    VideoPlayer.PlayVideo(TELVILIOVideo.PlayListPosition)
                    TELVILIOVideo.VideoState = VideoState.Playing
                    ' The state is already Playing here, so getVideoDuration skips its hidden
                    ' probe playback and does not stop the video at the end.
                    Call getVideoDuration()
                    startTimer()
                    PlayBT.Image = My.Resources.Resources.Pause
                    Me.Enabled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Attempts to get video duration
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub getVideoDuration()
        ' A positive Duration is kept, and zero or below means it is still unknown.
        If TELVILIOVideo.Duration > 0 Then Exit Sub
        Try
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''' read duration for portable media object
            If TELVILIOVideo.VideoState = VideoState.Stopped Then
                Try
                    VideoPlayer.ToggleMute()
                    VideoPlayer.Visible = False
                    VideoPlayer.PlayVideo(TELVILIOVideo.PlayListPosition)
                    Thread.Sleep(40)
                    VideoPlayer.ToggleMute()
                    VideoPlayer.Visible = True
                Catch ex As Exception
                    If VideoPlayer.isMute Then VideoPlayer.ToggleMute()
                    VideoPlayer.Visible = True
                End Try
            End If

            ' Polls the player up to 51 times, 40 ms apart (about 2 s), on the UI thread, so the
            ' window stays blocked while this runs. If no positive duration is read by then,
            ' Duration stays at zero or below and SetDuration still runs with it.
            Dim i As Int16 = 0
            While TELVILIOVideo.Duration <= 0
                TELVILIOVideo.Duration = VideoPlayer.getDuration
                TELVILIOVideo.FPS = VideoPlayer.getFPS
                If TELVILIOVideo.Duration <= 0 Then
                    Thread.Sleep(40)
                Else
                    ' The track bar range is set as soon as a positive duration is read.
                    VideoTrackBar.Properties.Maximum = TELVILIOVideo.Duration
                    Exit While
                End If
                i += 1
                If i > 50 Then
                    Me.Enabled = True
                    Exit While
                End If
            End While

            ' This undoes the probe playback started above, leaving the video stopped and unmuted
            ' as it was before.
            If TELVILIOVideo.VideoState = VideoState.Stopped Then
                VideoPlayer.StopVideo()
                VideoPlayer.Visible = True
                If VideoPlayer.isMute Then VideoPlayer.ToggleMute()
                Thread.Sleep(60)
                Me.Enabled = True
            End If
            SetDuration()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Catch ex As Exception
            ' The failure count is a field, so it persists across calls. There are up to five
            ' recursive retries 20 ms apart. On the sixth failure the video is stopped and
            ' restarted once through PlayBT_Click, whose own failed read is not retried; then the
            ' count resets and the error is shown.
            m_durationAttempts += 1
            If m_durationAttempts < 6 Then
                Thread.Sleep(20)
                getVideoDuration()
            ElseIf m_durationAttempts = 6 Then
                StopVideo()
                Thread.Sleep(40)
                PlayBT_Click(Me, New EventArgs())
                m_durationAttempts = 0
                MessageBox.Show(ex.Message + Environment.NewLine + "Please stop the video and started it again.", "Error getting video duration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' the stop playng video
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub StopBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopBT.Click
        StopVideo()
    End Sub 'Stop

    Private Sub StopVideo()
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then
                Exit Sub
            End If
            ' m_navigationButton_clicked is a re-entrancy guard shared by stop, next, previous,
            ' go-back and wheel seeking. Whichever sets it must clear it, or all of them stop
            ' responding.
            If m_navigationButton_clicked Then Exit Sub
            m_navigationButton_clicked = True
            stopTimer()
            VideoPlayer.StopVideo()
            TELVILIOVideo.VideoState = VideoState.Stopped
            PlayBT.Image = My.Resources.Resources.Start_2
            ' The track bar and subtitle display are reset to position 0 before the guard is
            ' released.
            SetTrackBarPosition(0)
            WriteSubtitle(0)
            m_navigationButton_clicked = False
            Line1TB.Text = ""
            Line2TB.Text = ""
            VideoTrackBar.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Move the video to the start of the next subtitle
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub FFTB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FFTB.MouseClick
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then
                Exit Sub
            End If
            Try
                ' With no current cell, the exception is swallowed by the empty Catch, and the
                ' flag is still cleared below.
                If m_navigationButton_clicked Then Exit Sub
                m_navigationButton_clicked = True
                Dim MovePosition As Integer
                'Go to next Item
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' A left click moves one row. Any other button moves 10 rows, or 50 on a
                    ' double click. A jump past either end of the list (row 95 of 100 plus 10, for
                    ' example) is refused by GoToASubtitle, not clamped.
                    MovePosition = Me.SubtitlesDG.CurrentCell.RowIndex + 1
                Else
                    MovePosition = Me.SubtitlesDG.CurrentCell.RowIndex + 10
                    If e.Clicks = 2 Then
                        MovePosition = Me.SubtitlesDG.CurrentCell.RowIndex + 50
                    End If
                End If
                GoToASubtitle(MovePosition, True)
            Catch ex As Exception
            End Try
            m_navigationButton_clicked = False
        End If
    End Sub

    ''' <summary>
    ''' Move the video to the start of the previous subtitle
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub RewBT_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RewBT.MouseClick
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then
                Exit Sub
            End If
            If m_navigationButton_clicked Then Exit Sub
            m_navigationButton_clicked = True
            Try
                Dim MovePosition As Integer
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    MovePosition = Me.SubtitlesDG.CurrentCell.RowIndex - 1
                Else
                    MovePosition = Me.SubtitlesDG.CurrentCell.RowIndex - 10
                    If e.Clicks = 2 Then
                        MovePosition = Me.SubtitlesDG.CurrentCell.RowIndex - 50
                    End If
                End If
                GoToASubtitle(MovePosition, True)
            Catch ex As Exception
            End Try
            m_navigationButton_clicked = False
        End If
    End Sub

    Private Sub GoBackBT_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoBackBT.MouseEnter
        ''' stop keep getting the focus
        GoBackBT.Focus()
    End Sub

    Private Sub GoBackBT_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoBackBT.MouseLeave
        ''' stop keep getting the focus
        Me.Focus()
    End Sub

    ''' <summary>
    ''' start and video from the given rewind position 
    ''' or prepare to start anew
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub GoBackBT_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GoBackBT.MouseClick
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then
                Exit Sub
            End If
            If m_navigationButton_clicked Then Exit Sub
            m_navigationButton_clicked = True
            Dim moveTime As Integer
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Left moves back 4 s and Right moves forward 4 s. Any other button leaves
                ' moveTime at 0, so the seek targets the current position.
                moveTime = -4000
            End If
            If e.Button = Windows.Forms.MouseButtons.Right Then
                moveTime = 4000
            End If

            Try
                ' Seeking is ignored while stopped.
                If TELVILIOVideo.VideoState <> VideoState.Stopped Then
                    GoToPosition(VideoPlayer.Position + moveTime)
                End If
            Catch ex As Exception
            Finally
                m_navigationButton_clicked = False
            End Try
        End If
    End Sub 'GoBack

    ''' <summary>
    ''' start and video from the given rewind position by spinning the mouse wheel 
    ''' or prepare to start anew
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub GoBackBT_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GoBackBT.MouseWheel
        movePositionOnMouseWheel(e)
    End Sub

#End Region

#Region " Support Go To A Position "

    ''' <summary>
    ''' Write the number of subtitles and the info of the video to the lable
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetDuration()
        VideoTrackBar.Properties.Maximum = TELVILIOVideo.Duration
        ' Puts a tick every minute (60000 ms). A video shorter than a minute gets four intervals
        ' instead, so 40000 ms gives ticks every 10000 ms.
        VideoTrackBar.Properties.TickFrequency = 60000
        If TELVILIOVideo.Duration < 60000 Then _
             VideoTrackBar.Properties.TickFrequency = Convert.ToInt32(TELVILIOVideo.Duration / 4)
        InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, CInt(TELVILIOVideo.Duration), TELVILIOVideo.FPS)
    End Sub

    Private Sub setGaps()
        m_workingProj.Subtitles.setGaps()
        ' Starts at 1, so the first row is never highlighted. Styles are only set here, never
        ' reset, so a row that no longer has a gap keeps its colours until the grid is formatted
        ' again.
        For i As Integer = 1 To m_workingProj.Subtitles.Count - 1
            If m_workingProj.Subtitles.Subtitle(i).HasGap Then
                Me.SubtitlesDG.Rows(i).DefaultCellStyle.BackColor = Color.BlanchedAlmond
                Me.SubtitlesDG.Rows(i).DefaultCellStyle.ForeColor = Color.Crimson
                Me.SubtitlesDG.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' This function will look after the change that has been made to the
    ''' current form, width of the form or the taskbar, and will calculate
    ''' the width of the lines column
    ''' </summary>
    ''' <remarks>Calculate in pexels the width of the line columns
    ''' </remarks>
    Private Sub setLineColWidth()
        ' Reserves 64 px and splits the rest between the two line columns. A grid 800 px wide with
        ' columns of 40, 90 and 90 gives (800 - 64 - 220) / 2 = 258.
        m_lineColWidth = (Me.SubtitlesDG.Width - 64 - _
                         Me.IndexColumn.Width - Me.StartPositionColumn.Width - _
                         Me.EndPositionColumn.Width) / 2
    End Sub 'setLineColWidth

    ''' <summary>
    ''' Move to the video to a position according to the mouse wheel angle
    ''' </summary>
    ''' <param name="e">
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub movePositionOnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not (TELVILIOVideo Is Nothing) Then
            If (TELVILIOVideo.FileName Is Nothing) Then
                Exit Sub
            End If
            If (m_navigationButton_clicked = True) Then
                Exit Sub
            End If
            m_navigationButton_clicked = True

            Dim moveTime As Integer
            If (e.Delta <> 0) Then
                ' One wheel notch (Delta 120) moves 600 ms. Rolling forward seeks ahead, and
                ' rolling backward seeks back.
                moveTime = (e.Delta * 5)
            End If

            Try
                If (TELVILIOVideo.VideoState <> VideoState.Stopped) Then
                    GoToPosition(VideoPlayer.Position + moveTime)
                End If
            Catch exception As System.Exception
            Finally
                m_navigationButton_clicked = False
            End Try
        End If
    End Sub 'movePositionOnMouseWheel

    ''' <summary>
    ''' procedure simulate play pause mode for a very short time
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub PlaySleepAndPause()
        VideoPlayer.ToggleMute()
        Thread.Sleep(2)
        VideoPlayer.PlayPauseVideo(True)

        VideoPlayer.PlayPauseVideo(False)
        Thread.Sleep(10)
        VideoPlayer.ToggleMute()
    End Sub

    ''' <summary>
    ''' Go to the given position accordingly to the TELVILIOVideo State
    ''' </summary>
    ''' <param name="position_ms">moving time in millisec
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub GoToPosition(ByVal position_ms As Double)
        ' Negative targets are clamped to 0, but targets past Duration are ignored rather than
        ' clamped. While Duration is still zero or below, every positive seek is ignored.
        If position_ms < 0 Then
            position_ms = 0
        End If
        Select Case TELVILIOVideo.VideoState
            Case VideoState.Playing
                If position_ms > TELVILIOVideo.Duration Then Exit Sub
                VideoPlayer.setPosition(position_ms)
                SetTrackBarPosition(position_ms)

            Case VideoState.Paused
                If position_ms > TELVILIOVideo.Duration Then Exit Sub
                VideoPlayer.setPosition(position_ms)
                TELVILIOVideo.CurrentPosition = position_ms
                m_workingProj.Subtitles.FindTheCurrentSubtitle(TELVILIOVideo.CurrentPosition)

                If m_workingProj.Subtitles.CurrentSubtitle IsNot Nothing Then
                    ' Subtitle Index is one-based while grid rows are zero-based. Index 5 selects
                    ' row 4.
                    setNewpositionToDataGrid(m_workingProj.Subtitles.CurrentSubtitle.Index - 1, 0)
                End If

                WriteSubtitle(position_ms)
                VideoPlayer.MoveRelative(0) ''' reset back
                SetTrackBarPosition(position_ms)


                ' Mute is toggled around a short play-then-pause so the brief playback is silent.
                ' The two ToggleMute calls must stay paired or the sound is left off.
                PlaySleepAndPause()

            Case VideoState.Stopped
                ' In the Stopped state only the track bar is reset, and the player position is not
                ' changed.
                VideoTrackBar.Value = 0
        End Select
    End Sub

    ''' <summary>
    ''' Go to the start of the given subtitle accordingly to the 
    ''' TELVILIOVideo state 
    ''' </summary>
    ''' <param name="index">the row index to go index
    ''' </param>
    ''' <param name="start">if true go to the start otherwise to the end position
    ''' </param>
    ''' <param name="cell">the cell column index to go to
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Function GoToASubtitle(ByVal index As Integer, ByVal start As Boolean, Optional ByVal cell As Integer = 0) As Boolean
        ' No subtitle file is loaded, so there is nothing to navigate.
        If m_workingProj.Subtitles.FullFileName Is Nothing Then Return False
        If index < 0 Or index > m_workingProj.Subtitles.Count - 1 Then _
            Return False

        Dim position_ms As Integer = getSubtitlePosition(index, start)
        Select Case TELVILIOVideo.VideoState
            Case VideoState.Playing
                ' setSubtitlePosition refuses positions past Duration. In the Stopped state it is not
                ' called at all, and only the grid cursor moves.
                If Not setSubtitlePosition(position_ms, index) Then
                    Return False
                End If
            Case VideoState.Paused
                If Not setSubtitlePosition(position_ms, index) Then
                    Return False
                End If
                PlaySleepAndPause()
            Case VideoState.Stopped
                VideoTrackBar.Value = 0
        End Select

        ' The grid cursor moves even in the Stopped state, where the video position is untouched.
        setNewpositionToDataGrid(index, cell)
        Return True
    End Function

    ''' <summary>
    ''' Return the str of time in millisec of the given subtitle location
    ''' </summary>
    ''' <param name="index">the row index to go index
    ''' </param>
    ''' <param name="start">if true go to the start otherwise to the end position
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Function getSubtitlePosition(ByVal index As Integer, _
                                    ByVal start As Boolean) As Integer
        Dim position_ms As Integer
        If start Then
            position_ms = m_workingProj.Subtitles.Subtitle(index).StartPosition
        Else
            position_ms = m_workingProj.Subtitles.Subtitle(index).EndPosition
        End If
        Return position_ms
    End Function

    ''' <summary>
    ''' Move the video mouse to the given subtitle time index
    ''' </summary>
    ''' <param name="position_ms">current video mouse position
    ''' </param>
    ''' <param name="index">the row index to go index
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Function setSubtitlePosition(ByVal position_ms As Integer, _
                                    ByVal index As Integer) As Boolean
        ' In the Stopped state, positions past Duration are allowed through.
        If position_ms > TELVILIOVideo.Duration _
               And TELVILIOVideo.VideoState <> VideoState.Stopped Then
            Return False
        End If

        m_workingProj.Subtitles.CurrentSubtitle = m_workingProj.Subtitles.Subtitle(index)
        TELVILIOVideo.CurrentPosition = position_ms
        VideoPlayer.setPosition(position_ms)
        SetTrackBarPosition(position_ms)
        WriteSubtitle(position_ms)

        Return True
    End Function

    ''' <summary>
    ''' set the dataGrid current cell index according to the subtitle index
    ''' </summary>
    ''' <param name="index">the row index to go index
    ''' </param>
    ''' <param name="cell">the cell column index to go to
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub setNewpositionToDataGrid(ByVal index As Integer, ByVal cell As Integer)
        Try
            ''''''''''''''''' set new position
            Me.SubtitlesDG.Rows(index).Selected = True
            Me.SubtitlesDG.CurrentCell = Me.SubtitlesDG.Rows(index).Cells(cell)
        Catch ex As Exception
            ''''' do nothing
        End Try

    End Sub

#End Region

#Region " Refresh Data "

    ''' <summary>
    ''' check that all value does not exceed the number of subtitles
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub setMaxValues()

        ' MaxValue is the subtitle count because these spins hold one-based Index values. After a
        ' delete, stored values can exceed the new count, hence the clamping below.
        RecynchSub1.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count
        RecynchSub2.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count
        RecynchSub3.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count
        RecynchSub4.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count
        Me.ManualSynchIndex.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count
        Me.Adjust1SpinEdit.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count
        Me.Adjust2SpinEdit.Properties.MaxValue = m_workingProj.Subtitles.SubtitlesList.Count

        ''''''''''' because spin can be only activated manually
        '''''''' the max value may exceed the number of subtitles

        If Adjust1SpinEdit.Value > Adjust1SpinEdit.Properties.MaxValue Then
            Adjust1SpinEdit.Value = Adjust1SpinEdit.Properties.MaxValue
        End If
        If Adjust2SpinEdit.Value > Adjust2SpinEdit.Properties.MaxValue Then
            Adjust2SpinEdit.Value = Adjust2SpinEdit.Properties.MaxValue
        End If
        If RecynchSub4.Value > RecynchSub4.Properties.MaxValue Then
            RecynchSub4.Value = RecynchSub4.Properties.MaxValue
        End If
        If RecynchSub3.Value > RecynchSub3.Properties.MaxValue Then
            RecynchSub3.Value = RecynchSub3.Properties.MaxValue
        End If
        If RecynchSub2.Value > RecynchSub2.Properties.MaxValue Then
            RecynchSub2.Value = RecynchSub2.Properties.MaxValue
        End If
        If RecynchSub1.Value > RecynchSub1.Properties.MaxValue Then
            RecynchSub1.Value = RecynchSub1.Properties.MaxValue
        End If
        If ManualSynchIndex.Value > ManualSynchIndex.Properties.MaxValue Then
            ManualSynchIndex.Value = ManualSynchIndex.Properties.MaxValue
        End If
    End Sub

    ''' <summary>
    ''' Refresh the grid and several indicators
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub RefreshData()
        setGaps()
        setMaxValues()
        SetErrors()
        Me.SubtitlesDG.Refresh()
        ' Same info text as SetDuration. TELVILIOVideo must already exist.
        Me.InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, _
                                                CInt(TELVILIOVideo.Duration), _
                                                TELVILIOVideo.FPS)
    End Sub

#End Region

#Region " Support Timers "

    ''' <summary>
    ''' stop the TELVILIOVideo and wait for a while until it stabilize
    ''' </summary>
    ''' <param name="waitTime">The wait time in millisecs
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub StopVideoAndWait(Optional ByVal waitTime As Integer = 200)
        If (TELVILIOVideo Is Nothing) Then
            Exit Sub
        End If
        ' Stopping is skipped when there is no file or the video is already stopped. A wait of
        ' zero or less becomes 20 ms.
        If (TELVILIOVideo.FullFileName.Trim() = "") Then
            Exit Sub
        End If
        If (TELVILIOVideo.VideoState = VideoState.Stopped) Then
            Exit Sub
        End If
        StopVideo()
        If (waitTime <= 0) Then
            waitTime = 20
        End If
        System.Threading.Thread.Sleep(waitTime)

    End Sub

    ''' <summary>
    ''' stop the timer
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub stopTimer()
        ' For System.Timers.Timer, Enabled = False and Stop() have the same effect. An Elapsed
        ' event already queued can still be raised after this.
        m_timer.Enabled = False
        m_timer.Stop()
    End Sub
    ''' <summary>
    ''' star the timer
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub startTimer()
        m_timer.Enabled = True
        m_timer.Start()
    End Sub

#End Region

End Class
