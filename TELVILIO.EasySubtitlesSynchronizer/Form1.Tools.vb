' These are the tool-tab handlers of the main form: timing resynchronisation from up to four
' anchor points, text repair, find, player volume, a one-step undo, and an online subtitle search.
' Every edit goes through m_workingProj.Subtitles. Callers take a CloneSubtitles snapshot before
' changing anything, so that Undo can restore it when a step throws. Each anchor handler writes
' its own slot 1 to 4 of Framesfrom and FramesTo. pollforChangeRate compares those slots to fill
' SugFramesfrom and SugFramesTo, which the resynch button applies. The search keeps its session in
' m_openSubs and m_lastSearch and leaves its matches in results.
Imports telvilio.Subtitles
Imports System.Threading
Imports telvilio.Settings
Imports telvilio.Video

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations and Properties"
    ''' <summary>
    ''' Result list of the latest online search, bound to DownloadDG. SearchSubButton_Click replaces
    ''' it with a new instance on each search.
    ''' </summary>
    Dim results As Results
#End Region

    ''' <summary>
    ''' Applies the anchors. The two checks are independent, so if both are checked, the rate change
    ''' runs first and then the four start moves.
    ''' </summary>
    Private Sub RecynchButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchButton2.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        If RecynchSuggestRate.Checked Then
            Try
                ' The snapshot is taken before Resynch, so the Undo in the Catch puts the
                ' subtitles back as they were before the rate change.
                CloneSubtitles()
                ' Rescales timings using the frame pair that pollforChangeRate chose. It is 0 -->
                ' 0 when no two anchors agreed.
                m_workingProj.Subtitles.Resynch(SugFramesfrom, SugFramesTo)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK)
                Undo()
            Finally
                RefreshData()
            End Try
        End If

        If RecynchMove.Checked Then
            Try
                ' Anchor spinners are 1-based and ChangeStart takes a 0-based index, so a spinner
                ' value of 5 moves the subtitle at index 4 to the chosen time.
                m_workingProj.Subtitles.ChangeStart(Convert.ToDateTime(RecynchTime1.EditValue), RecynchSub1.Value - 1)
                m_workingProj.Subtitles.ChangeStart(Convert.ToDateTime(RecynchTime2.EditValue), RecynchSub2.Value - 1)
                m_workingProj.Subtitles.ChangeStart(Convert.ToDateTime(RecynchTime3.EditValue), RecynchSub3.Value - 1)
                m_workingProj.Subtitles.ChangeStart(Convert.ToDateTime(RecynchTime4.EditValue), RecynchSub4.Value - 1)
                System.Windows.Forms.MessageBox.Show("The process has finished.", "Resynchronisation", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK)
            Finally
                ' Runs whether or not a move threw, so the error marks, the info line and the grid
                ' show every move that did succeed.
                SetErrors()
                ' The info line is rebuilt from the video's full path, its duration truncated to
                ' Integer, and its FPS.
                InfoLabel.Text = m_workingProj.getInfo(TELVILIOVideo.FullFileName, CInt(TELVILIOVideo.Duration), TELVILIOVideo.FPS)
                SubtitlesDG.Refresh()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Anchor 1 always refers to the first subtitle (index 0). It takes its time from the player's
    ''' current position.
    ''' </summary>
    Private Sub RecynchTimeBT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTimeBT1.Click
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then Exit Sub
            ' A new Date is midnight of day one. Adding the position in milliseconds turns it into
            ' a time-of-day value: for example, 83500 ms becomes 00:01:23.500.
            Dim askDate As New Date
            askDate = askDate.AddMilliseconds(TELVILIOVideo.CurrentPosition)
            RecynchTime1.EditValue = askDate
            Try
                ' The frame pair for anchor 1 is left in slot 1 of Framesfrom and FramesTo.
                ' pollforChangeRate does not compare that slot.
                m_workingProj.Subtitles.SuggestFrameChange(0, CInt(TELVILIOVideo.CurrentPosition), Framesfrom(1), FramesTo(1))
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Recomputes anchor 1 when its time is edited by hand. HelpClass.GetMilliseconds turns the
    ''' Date back into milliseconds for SuggestFrameChange.
    ''' </summary>
    Private Sub RecynchTime1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTime1.EditValueChanged
        Try
            m_workingProj.Subtitles.SuggestFrameChange(0, HelpClass.GetMilliseconds(Convert.ToDateTime(RecynchTime1.EditValue)), Framesfrom(1), FramesTo(1))
            pollforChangeRate()
        Catch ex As Exception
            ' While the form is loading, the editors may hold values that cannot be converted yet,
            ' so errors are not shown then.
            If Not m_isLoading Then
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Anchor 2 takes both the player position and the selected grid row, and fills the row spinner
    ''' with the 1-based row number.
    ''' </summary>
    Private Sub RecynchTimeBT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTimeBT2.Click
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then Exit Sub
            Dim askDate As New Date
            askDate = askDate.AddMilliseconds(TELVILIOVideo.CurrentPosition)
            RecynchTime2.EditValue = askDate
            Try
                ' If no row is selected, CurrentRow is Nothing. The exception is caught here and
                ' shown in a message box.
                RecynchSub2.Value = SubtitlesDG.CurrentRow.Index + 1
                m_workingProj.Subtitles.SuggestFrameChange(SubtitlesDG.CurrentRow.Index, CInt(TELVILIOVideo.CurrentPosition), Framesfrom(2), FramesTo(2))
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try
            ' Runs after the Try even when the suggestion failed. In that case the label shows
            ' whatever slot 2 held before.
            RecynchLabel2.Text = Framesfrom(2).ToString & " --> " & FramesTo(2).ToString
        End If
    End Sub

    ''' <summary>
    ''' Also fires when the row spinner changes, so either editing the time or picking another row
    ''' recomputes slot 2 and the overall suggestion.
    ''' </summary>
    Private Sub RecynchTime2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTime2.EditValueChanged, RecynchSub2.EditValueChanged
        Try
            m_workingProj.Subtitles.SuggestFrameChange(RecynchSub2.Value - 1, HelpClass.GetMilliseconds(Convert.ToDateTime(RecynchTime2.EditValue)), Framesfrom(2), FramesTo(2))
            RecynchLabel2.Text = Framesfrom(2).ToString & " --> " & FramesTo(2).ToString
            pollforChangeRate()
        Catch ex As Exception
            If Not m_isLoading Then
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same as anchor 2, but writes slot 3 and RecynchLabel3.
    ''' </summary>
    Private Sub RecynchTimeBT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTimeBT3.Click
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then Exit Sub
            Dim askDate As New Date
            askDate = askDate.AddMilliseconds(TELVILIOVideo.CurrentPosition)
            RecynchTime3.EditValue = askDate
            Try
                RecynchSub3.Value = SubtitlesDG.CurrentRow.Index + 1
                m_workingProj.Subtitles.SuggestFrameChange(SubtitlesDG.CurrentRow.Index, CInt(TELVILIOVideo.CurrentPosition), Framesfrom(3), FramesTo(3))
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try
            RecynchLabel3.Text = Framesfrom(3).ToString & " --> " & FramesTo(3).ToString
        End If
    End Sub

    ''' <summary>
    ''' Same as the anchor 2 handler, for slot 3. It fires on a time edit or a row spinner change.
    ''' </summary>
    Private Sub RecynchTime3_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTime3.EditValueChanged, RecynchSub3.EditValueChanged
        Try
            m_workingProj.Subtitles.SuggestFrameChange(RecynchSub3.Value - 1, HelpClass.GetMilliseconds(Convert.ToDateTime(RecynchTime3.EditValue)), Framesfrom(3), FramesTo(3))
            RecynchLabel3.Text = Framesfrom(3).ToString & " --> " & FramesTo(3).ToString
            pollforChangeRate()
        Catch ex As Exception
            If Not m_isLoading Then
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same as anchor 2, but writes slot 4 and RecynchLabel4.
    ''' </summary>
    Private Sub RecynchTimeBT4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTimeBT4.Click
        If Not TELVILIOVideo Is Nothing Then
            If TELVILIOVideo.FileName Is Nothing Then Exit Sub
            Dim askDate As New Date
            askDate = askDate.AddMilliseconds(TELVILIOVideo.CurrentPosition)
            RecynchTime4.EditValue = askDate
            Try
                RecynchSub4.Value = SubtitlesDG.CurrentRow.Index + 1
                m_workingProj.Subtitles.SuggestFrameChange(SubtitlesDG.CurrentRow.Index, CInt(TELVILIOVideo.CurrentPosition), Framesfrom(4), FramesTo(4))
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try
            RecynchLabel4.Text = Framesfrom(4).ToString & " --> " & FramesTo(4).ToString
        End If
    End Sub

    ''' <summary>
    ''' Same as the anchor 2 handler, for slot 4. It fires on a time edit or a row spinner change.
    ''' </summary>
    Private Sub RecynchTime4_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecynchTime4.EditValueChanged, RecynchSub4.EditValueChanged
        Try
            m_workingProj.Subtitles.SuggestFrameChange(RecynchSub4.Value - 1, HelpClass.GetMilliseconds(Convert.ToDateTime(RecynchTime4.EditValue)), Framesfrom(4), FramesTo(4))
            RecynchLabel4.Text = Framesfrom(4).ToString & " --> " & FramesTo(4).ToString
            pollforChangeRate()
        Catch ex As Exception
            If Not m_isLoading Then
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Offers a frame change only when two of anchors 2 to 4 agree. And binds tighter than Or, so
    ''' the first test reads (2 equals 3) Or (2 equals 4).
    ''' </summary>
    Private Sub pollforChangeRate()
        ' For example, if anchors 2 and 4 both give 25 --> 24 while anchor 3 gives 30 --> 24, the
        ' first branch is taken and 25 --> 24 is offered.
        If Framesfrom(2) = Framesfrom(3) And FramesTo(2) = FramesTo(3) _
            Or Framesfrom(2) = Framesfrom(4) And FramesTo(2) = FramesTo(4) Then
            SugFramesfrom = Framesfrom(2)
            SugFramesTo = FramesTo(2)
            RecynchSuggestRate.Text = SugFramesfrom.ToString & " --> " & SugFramesTo.ToString
            RecynchSuggestRate.Enabled = True
            RecynchSuggestRate.Checked = True
        ElseIf Framesfrom(4) = Framesfrom(3) And FramesTo(4) = FramesTo(3) Then
            SugFramesfrom = Framesfrom(4)
            SugFramesTo = FramesTo(4)
            RecynchSuggestRate.Text = SugFramesfrom.ToString & " --> " & SugFramesTo.ToString
            RecynchSuggestRate.Enabled = True
            RecynchSuggestRate.Checked = True
        Else
            ' With no agreement, the option is cleared and disabled. Zeroing the pair keeps a
            ' stale suggestion from being applied later.
            SugFramesfrom = 0
            SugFramesTo = 0
            RecynchSuggestRate.Text = "No suggested frame"
            RecynchSuggestRate.Enabled = False
            RecynchSuggestRate.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the info display on demand. It does nothing until the grid has a current row.
    ''' </summary>
    Private Sub InfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Try
            RefreshData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The button stays disabled while the repair runs so it cannot be started twice. One snapshot
    ''' is taken first, so a failure in any step undoes all the steps.
    ''' </summary>
    Private Sub RepairButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepairButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        RepairButton.Enabled = False
        CloneSubtitles()
        Try
            ' The signature subtitle is handled before the other steps, so the text cleaning and
            ' duration repairs below also apply to it.
            addSignature()

            If RepairCheckEdit2.Checked Then  'Repair overlaps
                m_workingProj.Subtitles.RepairOverlaps()
            End If

            If RepairCheckEdit3.Checked Then  'Remove code tags
                ' Both lower- and upper-case italic and bold tags are stripped, each with its own
                ' call.
                m_workingProj.Subtitles.Replace("<i>", "")
                m_workingProj.Subtitles.Replace("</i>", "")
                m_workingProj.Subtitles.Replace("<b>", "")
                m_workingProj.Subtitles.Replace("</b>", "")
                m_workingProj.Subtitles.Replace("<I>", "")
                m_workingProj.Subtitles.Replace("</I>", "")
                m_workingProj.Subtitles.Replace("<B>", "")
                m_workingProj.Subtitles.Replace("</B>", "")
            End If

            If RepairCheckEdit4.Checked Then  'Remove vertical lines from the text
                m_workingProj.Subtitles.Replace(Chr(124), "")
            End If

            ' Skipped when the old and new text are equal, since that replacement would change
            ' nothing.
            If RepairCheckEdit5.Checked And ReplaceOldText.Text <> ReplaceNewText.Text Then  'Replace Old value with new value
                m_workingProj.Subtitles.Replace(ReplaceOldText.Text, ReplaceNewText.Text)
            End If

            If RepairCheckEdit8.Checked Then  'Other Tags
                m_workingProj.Subtitles.Replace(Chr(3), "")
                ' Repeated passes shrink longer runs of dots. If Replace works like
                ' String.Replace, six dots become five, then four, then three.
                m_workingProj.Subtitles.Replace("....", "...")
                m_workingProj.Subtitles.Replace("....", "...")
                m_workingProj.Subtitles.Replace("....", "...")
                m_workingProj.Subtitles.Replace("''", "'")
                m_workingProj.Subtitles.Replace("`", "'")
                m_workingProj.Subtitles.Replace("--", "-")
                ' Line breaks become spaces here. This is why the multiple-space step comes later,
                ' so that it can collapse any double spaces this creates.
                m_workingProj.Subtitles.Replace(System.Environment.NewLine, " ")
                m_workingProj.Subtitles.Replace(Chr(7), "")
                m_workingProj.Subtitles.Replace(Chr(8), "")
                m_workingProj.Subtitles.Replace(Chr(9), "")
                m_workingProj.Subtitles.Replace(Chr(10), "")
                m_workingProj.Subtitles.Replace(Chr(11), "")
                m_workingProj.Subtitles.Replace(Chr(12), "")
                m_workingProj.Subtitles.Replace(Chr(13), "")
                m_workingProj.Subtitles.Replace(Chr(24), "")
                m_workingProj.Subtitles.Replace(Chr(27), "")
                m_workingProj.Subtitles.Replace(Chr(96), "'")
                m_workingProj.Subtitles.Replace(Chr(3), "")
            End If

            If RepairCheckEdit6.Checked Then  'Remove multiple spaces
                ' One three-space pass and two two-space passes. If Replace works like
                ' String.Replace, five spaces become 3, then 2, then 1.
                m_workingProj.Subtitles.Replace("   ", " ")
                m_workingProj.Subtitles.Replace("  ", " ")
                m_workingProj.Subtitles.Replace("  ", " ")
            End If

            If RepairCheckEdit7.Checked Then  'Repair small duration
                m_workingProj.Subtitles.RepairSmallDurations()
            End If

            ' Runs after newlines were turned into spaces, so splitting works on the joined text.
            If RepairCheckEdit1.Checked Then  'Split large lines
                m_workingProj.Subtitles.SplitLargeLines()
            End If

            ' Runs last so that subtitles emptied by the earlier text steps are removed too.
            ' formatGrid follows because the number of rows changes.
            If RepairCheckEdit9.Checked Then
                m_workingProj.Subtitles.RemoveEmptySubtitles()
                formatGrid()
            End If

            System.Windows.Forms.MessageBox.Show("Subtitles repaired. Please open Info tab to see the current status.", "Repair", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Undo()
        End Try

        ' Runs after both success and failure, so the grid reflects either the repaired or the
        ' restored subtitles, and the button is enabled again.
        RefreshData()
        RepairButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps a single signature subtitle at the end of the list. Any exception is swallowed, for
    ''' example one from reading index Count - 2 on a short list, and the repair then continues
    ''' without the signature.
    ''' </summary>
    Private Sub addSignature()
        Try
            ' A last subtitle that starts within the first second, placed after one ending beyond
            ' 900000 ms (15 minutes), is out of order at the end, so it is deleted.
            If m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).StartPosition <= 1000& And _
                m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 2).EndPosition > 900000& Then
                m_workingProj.Subtitles.DeleteSub(m_workingProj.Subtitles.Count - 1)
                formatGrid()
                RefreshData()
            End If

            ' A new signature is appended only when both the first line differs and the second
            ' line lacks the product text. If either one matches, the existing entry just has its
            ' version line updated.
            If m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).Line1 <> "Repair and Synchronization by" And m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).Line2.IndexOf("Easy Subtitles Synchronizer") < 0 Then
                ' The new entry takes index Count, starts 50 ms after the last end and ends 4600
                ' ms after it. For example, if the last subtitle ends at 5400000, it runs from
                ' 5400050 to 5404600.
                m_workingProj.Subtitles.AddSubtitle(New telvilio.Subtitles.SubtitleClass(m_workingProj.Subtitles.Count, m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).EndPosition + 50, m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).EndPosition + 4600, "Repair and Synchronization by", "Easy Subtitles Synchronizer " & currVersion))
            Else
                m_workingProj.Subtitles.Subtitle(m_workingProj.Subtitles.Count - 1).Line2 = "Easy Subtitles Synchronizer " & currVersion
            End If
            formatGrid()
            RefreshData()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindButton.Click
        If SubtitlesDG.CurrentRow Is Nothing Then Exit Sub
        Dim pos As Integer
        If FindTextBox.Text <> "" Then
            Try
                ' This local String hides the form-level results field inside this block. Search
                ' fills it with the text that is shown.
                Dim results As String = ""
                m_workingProj.Subtitles.Search(FindTextBox.Text, results, pos)
                Me.ResultsTextBox.Text = results
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Any failure from the player is ignored, so moving the slider never brings up an error.
    ''' </summary>
    Private Sub VolumeTrackBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeTrackBar.EditValueChanged
        Try
            VideoPlayer.setVolume(VolumeTrackBar.Value)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enabling the menu item together with the snapshot means Undo is offered only once there is
    ''' something to go back to.
    ''' </summary>
    Private Sub CloneSubtitles()
        UndoToolStripMenuItem.Enabled = True
        m_workingProj.CloneSubtitles()
    End Sub

    ''' <summary>
    ''' Disabling the item limits undo to one step per snapshot. formatGrid runs because the
    ''' restored list can have a different number of rows.
    ''' </summary>
    Private Sub Undo()
        UndoToolStripMenuItem.Enabled = False
        m_workingProj.Undo()
        formatGrid()
    End Sub


    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' Also guards against the handler being invoked while the item is disabled, which would
        ' otherwise restore a snapshot already used.
        If Not UndoToolStripMenuItem.Enabled Then Exit Sub
        Undo()
        RefreshData()
    End Sub

    Private Sub SearchSubButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchSubButton.Click
        If SettingsClass.LanguageList.Count = 0 Then
            MessageBox.Show("You haven't set languages for subtitles." & System.Environment.NewLine & " Go to Settings>Subtitles Settings and set at least one language.", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If

        SearchSubButton.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' A new login is done when there is no token, or when more than 10 minutes have passed
        ' since the last search. For example, with a last search at 14:00, a click at 14:11 logs
        ' in again.
        If m_openSubs.Token = "" Or m_lastSearch.AddMinutes(10) < Now Then
            DownloadStatusLB.Text = "Logging in..."
            ' The handler runs on the UI thread, so DoEvents lets the status label repaint before
            ' the blocking network call.
            Application.DoEvents()

            Dim lang As String = "eng"
            Dim useragent As String = "YOUR_OPENSUBTITLES_USER_AGENT"
            Dim LoginRes As LoginStruct = m_openSubs.Login(SettingsClass.UsernameSubs, SettingsClass.PasswordSubs, lang, useragent)

            ' A non-empty status means the login failed. The cursor and button are restored before
            ' leaving, because the normal exit at the end is skipped.
            If LoginRes.status <> "" Then
                MessageBox.Show(LoginRes.status, "Login Error to opensubtitle.org", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                DownloadStatusLB.Text = "Login Error"
                Me.Cursor = Cursors.Default
                SearchSubButton.Enabled = True
                Exit Sub
            End If
        End If


        ' A single-element parameter array is reused for every request. Each field is reset on
        ' every pass, so hash values do not leak into the name search.
        Dim SearchParam(0) As SearchSubStruct
        m_lastSearch = Now

        results = New Results
        Me.Cursor = Cursors.WaitCursor
        Dim searchNumber As Integer = 0
        Dim TimesFindNoResults As Integer = 0
        ' The hash search runs once per configured language, using the hash computed once from the
        ' video file.
        If TELVILIOVideo.FullFileName <> "" And SettingsClass.SearchSubsByHash Then
            Dim b As New MovieHasher
            Dim s As String = b.ComputeHash2(TELVILIOVideo.FullFileName)

            For lang As Integer = 0 To SettingsClass.LanguageList.Count - 1
                searchNumber += 1
                DownloadStatusLB.Text = "Searching by moviehash. Language: " & SettingsClass.LanguageList(lang) & "..."
                Application.DoEvents()

                SearchParam(0).sublanguageid = SettingsClass.LanguageList(lang)
                SearchParam(0).moviehash = s
                SearchParam(0).moviebytesize = TELVILIOVideo.Moviebytesize
                SearchParam(0).imdbid = ""
                SearchParam(0).query = ""

                ' Each call receives the current Results and its return replaces it. ErrorMes is
                ' then checked for that call.
                results = m_openSubs.Search(results, SearchParam)
                ' Pauses 100 ms between consecutive requests.
                Thread.Sleep(100)

                If results.ErrorMes <> "" Then
                    TimesFindNoResults += 1
                    System.Windows.Forms.MessageBox.Show(searchNumber.ToString & ". " & results.ErrorMes, "Error searching for subtitles (language : " & SettingsClass.LanguageList(lang) & ")", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ' The fourth error in the hash stage logs out and stops the search. The name
                    ' stage below then also skips, because the count is already over 3.
                    If TimesFindNoResults > 3 Then
                        DownloadStatusLB.Text = "Logging out..."
                        Application.DoEvents()
                        Dim m_logout As LogOutStruct = m_openSubs.LogOut
                        Exit For
                    End If
                End If
            Next
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The name search runs only if the hash stage had at most three errors, the title box is
        ' not blank and searching by name is enabled.
        If TimesFindNoResults <= 3 And VideoTitleSearchTB.Text.Trim <> "" And SettingsClass.SearchSubsByName Then
            For lang As Integer = 0 To SettingsClass.LanguageList.Count - 1
                searchNumber += 1
                DownloadStatusLB.Text = "Searching by name. Language: " & SettingsClass.LanguageList(lang) & "..."
                Application.DoEvents()

                SearchParam(0).sublanguageid = SettingsClass.LanguageList(lang)
                SearchParam(0).moviehash = ""
                SearchParam(0).moviebytesize = 0
                SearchParam(0).imdbid = ""
                SearchParam(0).query = VideoTitleSearchTB.Text.Trim()

                results = m_openSubs.Search(results, SearchParam)
                Thread.Sleep(100)

                If results.ErrorMes <> "" Then
                    TimesFindNoResults += 1
                    System.Windows.Forms.MessageBox.Show(searchNumber.ToString & ". " & results.ErrorMes, "Error searching for subtitles by name (language : " & SettingsClass.LanguageList(lang) & ")", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    ' The error count carries over from the hash stage. For example, with three
                    ' languages the limit is Count - 1 = 2, so one hash error plus one name error
                    ' logs out.
                    If TimesFindNoResults > 6 Or TimesFindNoResults >= SettingsClass.LanguageList.Count - 1 Then
                        DownloadStatusLB.Text = "Logging out..."
                        Application.DoEvents()
                        Dim m_logout As LogOutStruct = m_openSubs.LogOut
                        Exit For
                    End If
                End If
            Next

            Me.Cursor = Cursors.WaitCursor
        End If

        ' Sorting with SearchResultComparer and then reversing gives the opposite of the
        ' comparer's order.
        results.Subtitles.Sort(New SearchResultComparer)
        results.Subtitles.Reverse()

        Try
            ' Walks from the end and drops an entry if any earlier entry has the same
            ' IDSubtitleFile, so the first occurrence is kept. For example, the IDs A, B, A become
            ' A, B.
            For i As Integer = results.Subtitles.Count - 1 To 1 Step -1
                For ii As Integer = i - 1 To 0 Step -1
                    If results.Subtitles.Item(i).IDSubtitleFile = results.Subtitles.Item(ii).IDSubtitleFile Then
                        results.Subtitles.RemoveAt(i)
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
        End Try

        Try
            ' Clearing DataSource first makes the grid bind to the new list even if it is the same
            ' list object as before.
            DownloadDG.DataSource = Nothing
            DownloadDG.DataSource = results.Subtitles
            DownloadDG.Refresh()
            DownloadStatusLB.Text = "Results: " & results.Subtitles.Count.ToString
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Me.Cursor = Cursors.Default
        SearchSubButton.Enabled = True
    End Sub

End Class
