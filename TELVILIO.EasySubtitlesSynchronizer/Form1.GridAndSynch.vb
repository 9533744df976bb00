' Keeps the subtitle grid in step with video playback and runs the timing tools that rewrite
' m_workingProj.Subtitles. On each tick, m_timer_Elapsed reads the player position and lets the
' subtitle list find the current subtitle. It then uses Invoke to have WriteSubtitle show the text
' and select the grid row, and on every 200th tick it also moves the track bar. formatGrid binds
' hand-built columns to SubtitlesList, and SetErrors gives each subtitle one error code, which it
' shows on the matching grid row. Each tool button calls CloneSubtitles before it edits the list,
' calls Undo when the edit throws, and then calls RefreshData. m_navigationButton_clicked is
' shared by the grid mouse handler, the timer and WriteSubtitle, so a grid click and a timer tick
' do not both move the selection.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "MainVars"

#Region "Public Fields"
#End Region

#Region "Private Fields"

#End Region

#End Region

#Region "ControlsDeclare"

#End Region

#Region "Timer"

    ''' <summary>
    ''' Runs on every timer interval and touches controls only through Invoke. While playback runs
    ''' it reads the position, finds the current subtitle, updates the labels and text boxes, moves
    ''' the track bar now and then, and stops the video just before its end.
    ''' </summary>
    Private Sub m_timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_timer.Elapsed
        ' A grid click is moving the position and selection, so this tick is dropped and the next
        ' one reads the new position.
        If m_navigationButton_clicked Then Exit Sub

        Dim pos As Object
        Try
            ' Any state other than Playing ends the polling, so pausing or stopping the video also
            ' stops the timer.
            If TELVILIOVideo.VideoState <> TELVILIO.Video.VideoState.Playing Then
                stopTimer()
                Exit Sub
            End If
            ' A zero duration means it is not known yet. The position is reset and the player is
            ' asked once a tick, without waiting, until it tells the duration; the track bar and Info
            ' then take it.
            If TELVILIOVideo.Duration = 0 Then
                TELVILIOVideo.CurrentPosition = 0
                TELVILIOVideo.Duration = VideoPlayer.getDuration
                If TELVILIOVideo.Duration > 0 Then SetDuration()
            Else
                If TELVILIOVideo.VideoState = TELVILIO.Video.VideoState.Stopped Then
                    Exit Sub
                Else
                    TELVILIOVideo.CurrentPosition = VideoPlayer.Position
                End If
                ' A reading below zero or past the known duration is ignored for this tick and
                ' nothing on screen changes.
                If TELVILIOVideo.CurrentPosition < 0 Or TELVILIOVideo.CurrentPosition > TELVILIOVideo.Duration Then
                    Exit Sub
                End If
                pos = TELVILIOVideo.CurrentPosition
                ' This has to run before the Invoke below, because WriteSubtitle reads
                ' CurrentSubtitle, which this call sets.
                m_workingProj.Subtitles.FindTheCurrentSubtitle(TELVILIOVideo.CurrentPosition)

                ' Invoke blocks until WriteSubtitle has run on the UI thread, so the labels are up
                ' to date before the end-of-video check.
                PositionLB.Invoke(New CurrentPosition(AddressOf WriteSubtitle), pos)
                ' The track bar moves only on every 200th tick. After a reset the counter runs
                ' 1→200 over 199 ticks, and the tick that finds it at 200 updates the bar and sets
                ' it back to 1.
                If Me.m_tmrCounter >= 200 Then
                    VideoTrackBar.Invoke(New CurrentPosition(AddressOf SetTrackBarPosition), pos)
                    Me.m_tmrCounter = 1
                Else
                    m_tmrCounter += 1
                End If
                ' Playback stops when no more than eight intervals are left. For example, with a
                ' 100 ms interval and a 60000 ms duration, a position of 59300 leaves 700 ≤ 800,
                ' so the video stops.
                If TELVILIOVideo.Duration > 0 And (TELVILIOVideo.Duration - TELVILIOVideo.CurrentPosition) <= m_timer.Interval * 8 Then
                    stopTimer()
                    PositionLB.Invoke(New StopVideoDelegate(AddressOf StopVideo))
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' After a failed tick, the video is stopped only if it is within 1500 ms of the end.
            ' Any other exception is swallowed, and the next tick tries again.
            If TELVILIOVideo.Duration > 0 And (TELVILIOVideo.Duration - TELVILIOVideo.CurrentPosition) <= 1500 Then
                stopTimer()
                PositionLB.Invoke(New StopVideoDelegate(AddressOf StopVideo))
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' TrackBar.Value throws if s lies outside the bar's Minimum–Maximum range. Called through
    ''' Invoke, that exception comes back to the timer handler and is caught there.
    ''' </summary>
    Private Sub SetTrackBarPosition(ByVal s As Integer)
        Me.VideoTrackBar.Value = s
        Me.PositionLB.Text = s.ToString
    End Sub

    ''' <summary>
    ''' Shows the position as whole milliseconds and as a short time, then shows the current
    ''' subtitle's lines and selects its row. The "#" format rounds 12345.6 to "12346", and it
    ''' prints nothing at all for 0.
    ''' </summary>
    Private Sub WriteSubtitle(ByVal s As Double)
        PositionLB.Text = s.ToString("##########")
        Position2LB.Text = TELVILIO.Subtitles.SubtitleClass.ConvertMSToTimeSmall(s)
        If Not (m_workingProj.Subtitles.CurrentSubtitle Is Nothing) Then
            Line1TB.Text = m_workingProj.Subtitles.CurrentSubtitle.Line1
            Line2TB.Text = m_workingProj.Subtitles.CurrentSubtitle.Line2
            ' Subtitle Index is one greater than its grid row: Index 1 maps to row 0, and an Index
            ' of 0 is clamped to row 0 too.
            m_curRow = m_workingProj.Subtitles.CurrentSubtitle.Index - 1
            If m_curRow < 0 Then
                m_curRow = 0
            End If
            ' While a grid click is being handled, the selection is left alone so the row the user
            ' clicked stays current.
            If m_navigationButton_clicked = False Then
                SubtitlesDG.CurrentCell = SubtitlesDG.Rows(m_curRow).Cells(0)
            End If
        Else
            Line1TB.Text = ""
            Line2TB.Text = ""
        End If
    End Sub

#End Region

#Region "DataGridView"

    Private Sub formatGrid()
        ' A cell left in edit mode would be painted against the cleared columns.
        SubtitlesDG.CancelEdit()
        SubtitlesDG.Columns.Clear()
        SubtitlesDG.DataSource = Nothing
        ' The grid generates no columns of its own: only the hand-built columns below bind to the
        ' list.
        SubtitlesDG.AutoGenerateColumns = False
        ' The list may have shrunk below the row its cached CurrencyManager still stands on.
        CType(BindingContext(m_workingProj.Subtitles.SubtitlesList), CurrencyManager).Refresh()
        SubtitlesDG.DataSource = m_workingProj.Subtitles.SubtitlesList
        ' Cleared once more after binding, so the grid ends with only the five columns added
        ' below.
        SubtitlesDG.Columns.Clear()

        Me.SubtitlesDG.GridColor = System.Drawing.Color.SaddleBrown
        Me.SubtitlesDG.RowHeadersWidth = 45
        Me.SubtitlesDG.ForeColor = System.Drawing.Color.Black
        Me.SubtitlesDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SubtitlesDG.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.Bisque
        Me.SubtitlesDG.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Verdana", 9, System.Drawing.FontStyle.Bold)
        Me.SubtitlesDG.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.Goldenrod
        Me.SubtitlesDG.RowHeadersDefaultCellStyle.BackColor = System.Drawing.Color.Goldenrod
        Me.SubtitlesDG.RowsDefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(254, 203, 88)
        Me.SubtitlesDG.RowsDefaultCellStyle.SelectionForeColor = System.Drawing.Color.Maroon
        Me.SubtitlesDG.ColumnHeadersHeight = 45

        With Me.IndexColumn
            .DataPropertyName = "Index"
            .HeaderText = "Index"
            .Width = 50
            .ReadOnly = True
            .DefaultCellStyle.BackColor = System.Drawing.Color.Bisque
        End With
        SubtitlesDG.Columns.Add(Me.IndexColumn)

        With Me.StartPositionColumn
            ' Begin and End bind the DateTime forms of the positions. The raw millisecond values
            ' are shown only as tooltips, from SubtitlesDG_MouseMove.
            .DataPropertyName = "StartDateTime"
            .HeaderText = "Begin"
            .Width = 90
            .DefaultCellStyle.BackColor = System.Drawing.Color.Linen
        End With
        SubtitlesDG.Columns.Add(Me.StartPositionColumn)

        With Me.EndPositionColumn
            .DataPropertyName = "EndDateTime"
            .HeaderText = "End"
            .Width = 90
            .DefaultCellStyle.BackColor = System.Drawing.Color.Linen
        End With
        SubtitlesDG.Columns.Add(Me.EndPositionColumn)

        ' m_lineColWidth has to be computed here, before the two line columns below read it for
        ' their width.
        setLineColWidth()

        With Me.Line1Column
            .DataPropertyName = "Line1"
            .HeaderText = "Line 1"
            .Width = Me.m_lineColWidth
            .DefaultCellStyle.BackColor = System.Drawing.Color.FloralWhite
        End With
        SubtitlesDG.Columns.Add(Me.Line1Column)

        With Me.Line2Column
            .DataPropertyName = "Line2"
            .HeaderText = "Line 2"
            .Width = Me.m_lineColWidth
            .DefaultCellStyle.BackColor = System.Drawing.Color.FloralWhite
        End With
        SubtitlesDG.Columns.Add(Me.Line2Column)

        SubtitlesDG.Refresh()
    End Sub

    ''' <summary>
    ''' Every committed cell edit refreshes the data and makes Undo available.
    ''' </summary>
    Private Sub SubtitlesDG_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SubtitlesDG.CellValueChanged
        RefreshData()
        Me.UndoToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Binding errors are reported in a dialog unless the form is closing. While m_closing is set,
    ''' they are ignored silently.
    ''' </summary>
    Private Sub SubtitlesDG_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles SubtitlesDG.DataError
        If Not Me.m_closing Then
            MessageBox.Show(e.Exception.Message, "Grid error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Sets m_navigationButton_clicked while it seeks to the clicked row, so timer ticks and
    ''' WriteSubtitle do not change position or selection meanwhile. A row header click has
    ''' ColumnIndex -1 and is sent as column 0. Clicks on column headers or empty space do nothing.
    ''' </summary>
    Private Sub SubtitlesDG_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SubtitlesDG.MouseDown
        If m_navigationButton_clicked Then Exit Sub

        m_navigationButton_clicked = True

        Dim selectedCell As DataGridView.HitTestInfo = SubtitlesDG.HitTest(e.X, e.Y)
        If selectedCell.Type = DataGridViewHitTestType.Cell Or selectedCell.Type = DataGridViewHitTestType.RowHeader Then
            Dim isok As Boolean
            If selectedCell.ColumnIndex = -1 Then
                isok = GoToASubtitle(selectedCell.RowIndex, True, 0)
            Else
                isok = GoToASubtitle(selectedCell.RowIndex, True, selectedCell.ColumnIndex)
            End If
        End If
        m_navigationButton_clicked = False
    End Sub

    Private Sub SubtitlesDG_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubtitlesDG.SelectionChanged
    End Sub

    ''' <summary>
    ''' Shows a tooltip with the subtitle's raw millisecond value, such as "83500 ms", when the
    ''' mouse is over a Begin or End cell. This relies on grid row n showing Subtitle(n).
    ''' </summary>
    Private Sub SubtitlesDG_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SubtitlesDG.MouseMove
        Dim selectedCell As DataGridView.HitTestInfo = SubtitlesDG.HitTest(e.X, e.Y)
        If selectedCell.Type = DataGridViewHitTestType.Cell Then
            If selectedCell.ColumnIndex = 1 Then SubtitlesDG.Rows(selectedCell.RowIndex).Cells(selectedCell.ColumnIndex).ToolTipText = m_workingProj.Subtitles.Subtitle(selectedCell.RowIndex).StartPosition.ToString & " ms"
            If selectedCell.ColumnIndex = 2 Then SubtitlesDG.Rows(selectedCell.RowIndex).Cells(selectedCell.ColumnIndex).ToolTipText = m_workingProj.Subtitles.Subtitle(selectedCell.RowIndex).EndPosition.ToString & " ms"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes one error code per subtitle and the per-code counts. Each later check overwrites
    ''' earlier ones, so OutOfVideoDuration beats EmptySubtitle, which beats both overlap checks,
    ''' which beat InvalidSubtitle, SmallDuration and LargeSub. Nothing is done until the list has a
    ''' file name.
    ''' </summary>
    Private Sub SetErrors()
        Dim n As Integer
        With m_workingProj.Subtitles
            If .FullFileName Is Nothing Then Exit Sub

            ' The counts are cleared first because the loop only adds to them: one increment per
            ' subtitle, for its final code.
            .clearErrors()

            For n = 0 To .Count - 1
                .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.NoError
                If .Subtitle(n).IsLarge Then
                    .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.LargeSub
                End If

                If .Subtitle(n).HasSmallDuration Then
                    .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.SmallDuration
                End If

                If .Subtitle(n).isInvalidSubtitle Then
                    .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.InvalidSubtitle
                End If

                If n < .Count - 1 Then
                    ' The test is >=, so touching counts as overlapping: an end at 5000 ms
                    ' followed by a start at 5000 ms gets flagged.
                    If .Subtitle(n).EndPosition >= .Subtitle(n + 1).StartPosition Then
                        .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.OverlapingSub
                    End If
                End If

                If n > 0 Then
                    ' A start equal to or earlier than the previous start is flagged too, which
                    ' catches subtitles that are out of order.
                    If .Subtitle(n).StartPosition <= .Subtitle(n - 1).StartPosition Then
                        .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.OverlapingSub
                    End If
                End If

                If .Subtitle(n).IsEmpty Then
                    .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.EmptySubtitle
                End If

                ' This check applies only once the video duration is known, that is, greater than
                ' zero.
                If TELVILIOVideo.Duration > 0 And (.Subtitle(n).StartPosition > TELVILIOVideo.Duration Or .Subtitle(n).EndPosition > TELVILIOVideo.Duration) Then
                    .Subtitle(n).ErrorCode = TELVILIO.Subtitles.Errors.OutOfVideoDuration
                End If

                If SubtitlesDG.Rows.Count >= n And SubtitlesDG.Rows.Count > 0 Then SubtitlesDG.Rows(n).ErrorText = .Subtitle(n).ErrorDescription

                ' Rows with an error description are drawn 21 pixels high instead of 18.
                If .Subtitle(n).ErrorDescription <> "" Then
                    SubtitlesDG.Rows(n).Height = 21
                Else
                    SubtitlesDG.Rows(n).Height = 18
                End If

                If .Subtitle(n).ErrorCode <> TELVILIO.Subtitles.Errors.NoError Then .IncreaseErrorCount(.Subtitle(n).ErrorCode)
            Next
        End With
    End Sub

#End Region

#Region "TrackBar"

    ''' <summary>
    ''' Fires when mouse capture on the bar changes, for example at the end of a drag. With no video
    ''' loaded it does nothing. With the duration still unknown, the thumb snaps back to the current
    ''' position. Otherwise the action depends on the video state: seek while playing, seek and
    ''' select the subtitle there while paused, return to 0 while stopped.
    ''' </summary>
    Private Sub VideoTrackBar_MouseCaptureChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoTrackBar.MouseCaptureChanged
        If TELVILIOVideo.FullFileName Is Nothing Then Exit Sub
        If TELVILIOVideo.Duration = 0 Then
            VideoTrackBar.Value = TELVILIOVideo.CurrentPosition
        Else
            Select Case TELVILIOVideo.VideoState
                Case TELVILIO.Video.VideoState.Playing
                    VideoPlayer.setPosition(Me.VideoTrackBar.Value)
                Case TELVILIO.Video.VideoState.Paused
                    ' When paused, the subtitle at the new time is found first so that both the
                    ' subtitle position and the grid row follow the thumb before PlaySleepAndPause
                    ' runs.
                    Dim ind As Integer = m_workingProj.Subtitles.GetSubtitleIndex(Me.VideoTrackBar.Value)
                    setSubtitlePosition(VideoTrackBar.Value, ind)
                    setNewpositionToDataGrid(ind, 0)
                    PlaySleepAndPause()
                Case TELVILIO.Video.VideoState.Stopped
                    VideoTrackBar.Value = 0
            End Select
        End If
    End Sub

    Private Sub VideoTrackBar_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VideoTrackBar.MouseWheel
        Me.movePositionOnMouseWheel(e)
    End Sub

#End Region

#Region "MoveSubtitles"

    ''' <summary>
    ''' Shifts subtitles by the spin value. With the All option the shift starts from index 0,
    ''' otherwise from the current row. If it throws, Undo restores the clone, and the grid is
    ''' refreshed either way.
    ''' </summary>
    Private Sub MoveSubButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveSubButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        Try
            CloneSubtitles()
            If MoveSubAllRadio.Checked Then
                m_workingProj.Subtitles.MoveSubsUpOrDown(CType(Me.MoveSubSpinEdit.EditValue, Integer), 0)
            Else
                m_workingProj.Subtitles.MoveSubsUpOrDown(CType(Me.MoveSubSpinEdit.EditValue, Integer), SubtitlesDG.CurrentRow.Index)
            End If
            ' After a shift, the second adjust time is refreshed from the last spoken subtitle's
            ' start.
            Adjust2TimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(Adjust2SpinEdit.Value - 1).StartDateTime
            ' While paused, the video is moved to the current row so the frame matches the shifted
            ' timing.
            If TELVILIOVideo.VideoState = TELVILIO.Video.VideoState.Paused Then GoToASubtitle(SubtitlesDG.CurrentRow.Index, True, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Undo()
        End Try
        RefreshData()
    End Sub

#End Region

#Region "Manual Synchronisation"

    ''' <summary>
    ''' Any counted overlaps are repaired before the manual anchors are applied. The clone is taken
    ''' first, so Undo reverts both the repair and the synch. The counts are whatever the last
    ''' SetErrors left.
    ''' </summary>
    Private Sub ManualSynchApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualSynchApply.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        Try
            CloneSubtitles()
            If m_workingProj.Subtitles.getErrorCount(Subtitles.Errors.OverlapingSub) > 0 Then
                m_workingProj.Subtitles.RepairOverlaps()
                RefreshData()
            End If
            ' Receives a new ArrayList holding the same anchors, so the list itself is not handed
            ' over.
            m_workingProj.Subtitles.ManualSynch(New ArrayList(manualSynchArr))
        Catch ex As Exception
            Undo()
            MessageBox.Show(ex.Message, "Manual Synchromisation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        RefreshData()
    End Sub

    ''' <summary>
    ''' Turns the current position into a time of day counted from Date's minimum value: 83500 ms
    ''' becomes 00:01:23.500.
    ''' </summary>
    Private Sub ManualSynchTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualSynchTime.Click
        Dim d As Date = New Date
        d = d.AddMilliseconds(TELVILIOVideo.CurrentPosition)
        Me.ManualSynchTimeEdit.EditValue = d
    End Sub

    ''' <summary>
    ''' Builds an anchor from the chosen index and time and refuses it if the index or the time is
    ''' already in the list. It then appends it to manualSynchArr and ManualSynchLV in the same
    ''' order, so the two stay parallel.
    ''' </summary>
    Private Sub ManualSynchAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualSynchAdd.Click
        Dim ss As New TELVILIO.Subtitles.SubtitleClass
        ss.Index = Me.ManualSynchIndex.Value
        ss.StartDateTime = Convert.ToDateTime(ManualSynchTimeEdit.EditValue)

        Dim posIndex, errorPosition As Integer
        subtitleExists(ss, posIndex, errorPosition)
        If posIndex > -1 Then
            MessageBox.Show("There is already a subtitle with index " & ss.Index.ToString & " to the list", "Index Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If errorPosition > -1 Then
            MessageBox.Show("There is already a subtitle with time " & ss.StartDateTime.ToString("HH:mm:ss:fff") & " to the list", "Time Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        manualSynchArr.Add(ss)

        ' The upper bound is 2, so there are three entries. The third stays Nothing, so the list
        ' view item has an empty third column.
        Dim itmText(2) As String
        itmText(0) = ss.Index.ToString
        itmText(1) = ss.StartDateTime.ToString("HH:mm:ss:fff")
        Dim itm As New ListViewItem(itmText)

        Me.ManualSynchLV.Items.Add(itm)
    End Sub

    ''' <summary>
    ''' Scans the anchors in order and returns at the first one whose index or start position
    ''' matches. For each anchor the index is checked first, so at most one out value is set, and
    ''' both stay -1 when nothing matches.
    ''' </summary>
    Private Sub subtitleExists(ByVal subtitle As TELVILIO.Subtitles.SubtitleClass, ByRef posIndex As Integer, ByRef postime As Integer)
        posIndex = -1
        postime = -1
        For n As Integer = 0 To manualSynchArr.Count - 1
            Dim obj As TELVILIO.Subtitles.SubtitleClass = manualSynchArr.Item(n)
            If obj.Index = subtitle.Index Then
                posIndex = n
                Exit Sub
            End If
            If obj.StartPosition = subtitle.StartPosition Then
                postime = n
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the same position from both parallel lists. With nothing selected,
    ''' SelectedIndices(0) throws before anything is removed, and the user is asked to select an
    ''' item.
    ''' </summary>
    Private Sub ManualSynchRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualSynchRemove.Click
        Try
            manualSynchArr.RemoveAt(ManualSynchLV.SelectedIndices(0))
            ManualSynchLV.Items.RemoveAt(ManualSynchLV.SelectedIndices(0))
        Catch ex As Exception
            MessageBox.Show("Please select the item to remove." & Environment.NewLine & Environment.NewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ManualSynchRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualSynchRemoveAll.Click
        manualSynchArr.Clear()
        ManualSynchLV.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds both Adjust anchors, first and last, to the manual list by filling the inputs and
    ''' calling the Add handler twice. Each call can be refused on its own as a duplicate.
    ''' </summary>
    Private Sub ManualSynchAdjstBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualSynchAdjstBT.Click
        Me.ManualSynchTimeEdit.EditValue = Me.Adjust1TimeEdit.EditValue
        Me.ManualSynchIndex.Value = Me.Adjust1SpinEdit.Value
        ManualSynchAdd_Click(Nothing, Nothing)
        Me.ManualSynchTimeEdit.EditValue = Me.Adjust2TimeEdit.EditValue
        Me.ManualSynchIndex.Value = Me.Adjust2SpinEdit.Value
        ManualSynchAdd_Click(Nothing, Nothing)
    End Sub

#End Region

#Region "Adjust"

    ''' <summary>
    ''' Stretches the timing between two anchor subtitles, given as 1-based indexes with their
    ''' times. The indexes must rise, the times must rise, and both indexes must be within the
    ''' count. For example, anchors 1 and 500 become list positions 0 and 499 in the Adjust call.
    ''' </summary>
    Private Sub AdjustButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        Try
            Dim n1 As Integer = HelpClass.GetMilliseconds(Convert.ToDateTime(Me.Adjust1TimeEdit.EditValue))
            Dim n2 As Integer = HelpClass.GetMilliseconds(Convert.ToDateTime(Me.Adjust2TimeEdit.EditValue))
            If n2 <= n1 Or Me.Adjust2SpinEdit.Value <= Me.Adjust1SpinEdit.Value Then
                MessageBox.Show("The 'First spoken subtitle' must be smaller than the 'Last spoken subtitle'.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Me.Adjust2SpinEdit.Value > m_workingProj.Subtitles.SubtitlesList.Count Or Me.Adjust1SpinEdit.Value > m_workingProj.Subtitles.SubtitlesList.Count Then
                MessageBox.Show("The index of the subtitles must be smaller or equal to " & m_workingProj.Subtitles.SubtitlesList.Count.ToString & ".", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The clone is taken after the input checks and before the overlap repair, so
            ' rejected input leaves the undo state untouched and Undo also reverts the repair.
            CloneSubtitles()
            If m_workingProj.Subtitles.getErrorCount(Subtitles.Errors.OverlapingSub) > 0 Then
                m_workingProj.Subtitles.RepairOverlaps()
                RefreshData()
            End If
            ' The two anchors are checked after any repair, using the codes from the last error
            ' pass. An anchor that is still overlapping or invalid stops the process.
            If m_workingProj.Subtitles.Subtitle(Me.Adjust2SpinEdit.Value - 1).ErrorCode = Subtitles.Errors.OverlapingSub Or m_workingProj.Subtitles.Subtitle(Me.Adjust2SpinEdit.Value - 1).ErrorCode = Subtitles.Errors.InvalidSubtitle _
                Or m_workingProj.Subtitles.Subtitle(Me.Adjust1SpinEdit.Value - 1).ErrorCode = Subtitles.Errors.OverlapingSub Or m_workingProj.Subtitles.Subtitle(Me.Adjust1SpinEdit.Value - 1).ErrorCode = Subtitles.Errors.InvalidSubtitle Then
                MessageBox.Show("The First and Last spoken subtitles must be not Overlaping or Invalid." & Environment.NewLine & "Please repair the first and/or the last subtitles. ", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            m_workingProj.Subtitles.Adjust(Me.Adjust1SpinEdit.Value - 1, n1, Me.Adjust2SpinEdit.Value - 1, n2)
            MessageBox.Show("The process has finished.", "Adjust", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Undo()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        RefreshData()
    End Sub

    ''' <summary>
    ''' Takes the current position as the first anchor time, minus 30 ms once the position is over
    ''' 200 ms: 10000 becomes 9970, while 150 stays 150.
    ''' </summary>
    Private Sub AdjustTime1BT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustTime1BT.Click
        Dim d As Date = New Date
        Dim t As Integer = CInt(TELVILIOVideo.CurrentPosition)
        If t > 200 Then
            t = t - 30
        End If
        d = d.AddMilliseconds(t)
        Me.Adjust1TimeEdit.EditValue = d
    End Sub

    ''' <summary>
    ''' The same as the first anchor button, but it subtracts 20 ms: 10000 becomes 9980.
    ''' </summary>
    Private Sub AdjustTime2BT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustTime2BT.Click
        Dim d As Date = New Date
        Dim t As Integer = CInt(TELVILIOVideo.CurrentPosition)
        If t > 200 Then
            t = t - 20
        End If
        d = d.AddMilliseconds(t)
        Me.Adjust2TimeEdit.EditValue = d
    End Sub

#End Region

#Region "ChangeStart"

    Private Sub ChangeStartAllRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeStartAllRadio.CheckedChanged
        setValue_ChangeStartTimeEdit()
    End Sub

    ''' <summary>
    ''' Fills the new-start field with the first subtitle's start when All is chosen, otherwise with
    ''' the current row's start. If the list is empty or no row is current, the exception is
    ''' swallowed and the field keeps its value.
    ''' </summary>
    Private Sub setValue_ChangeStartTimeEdit()
        Try
            If ChangeStartAllRadio.Checked Then
                Me.ChangeStartTimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(0).StartDateTime
            Else
                Me.ChangeStartTimeEdit.EditValue = m_workingProj.Subtitles.Subtitle(SubtitlesDG.CurrentRow.Index).StartDateTime
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wired to both TabIndexChanged and SelectedPageChanged. It refreshes the field only when the
    ''' Change Start page is showing.
    ''' </summary>
    Private Sub TabControl1_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged, TabControl1.SelectedPageChanged
        If TabControl1.SelectedTabPage.Name = "TabPageChangeStart" Then
            setValue_ChangeStartTimeEdit()
        End If
    End Sub

    ''' <summary>
    ''' Moves subtitles so that the one at index x starts at the chosen time. x is 0 with All,
    ''' otherwise the current row. The clone is taken outside the Try, and a failure is undone.
    ''' </summary>
    Private Sub ChangeStartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeStartButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        Dim x As Integer
        If ChangeStartAllRadio.Checked Then
            x = 0
        Else
            x = SubtitlesDG.CurrentRow.Index
        End If
        CloneSubtitles()
        Try
            m_workingProj.Subtitles.ChangeStart(Convert.ToDateTime(Me.ChangeStartTimeEdit.EditValue), x)
            MessageBox.Show("The process has finished.", "Change Start", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Undo()
        End Try
        RefreshData()
        If TELVILIOVideo.VideoState = TELVILIO.Video.VideoState.Paused Then GoToASubtitle(SubtitlesDG.CurrentRow.Index, True, 0)
    End Sub

    ''' <summary>
    ''' The same millisecond-to-time conversion as for the manual synch time, here used for the new
    ''' start.
    ''' </summary>
    Private Sub ChangeStartTimeBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeStartTimeBT.Click
        Dim d As Date = New Date
        d = d.AddMilliseconds(TELVILIOVideo.CurrentPosition)
        Me.ChangeStartTimeEdit.EditValue = d
    End Sub

#End Region

#Region "ExtendDuration"

    ''' <summary>
    ''' Passes the spin value, converted to Int32, to ExtendSubtitles. A failed conversion throws
    ''' inside the Try, so it is undone like any other failure.
    ''' </summary>
    Private Sub ExtendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtendButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        Try
            CloneSubtitles()
            m_workingProj.Subtitles.ExtendSubtitles(Convert.ToInt32(ExtendSpinEdit.EditValue))
            MessageBox.Show("The process has finished.", "Extend Duration", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Undo()
        End Try
        RefreshData()
    End Sub

#End Region

#Region "Resynch"

    ''' <summary>
    ''' Passes the selected positions of the two combo boxes to Resynch. A box with no selection
    ''' gives -1.
    ''' </summary>
    Private Sub RecynchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub

        Try
            CloneSubtitles()
            m_workingProj.Subtitles.Resynch(Me.RecynchFromCB.SelectedIndex, Me.RecynchToCB.SelectedIndex)
            MessageBox.Show("The process has finished.", "Resynchronisation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK)
            Undo()
        End Try
        RefreshData()
    End Sub

#End Region

End Class
