Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Subtitles
Imports TELVILIO.Video

<Collection("UI")>
Public Class ProgramVideoTests
    Inherits FormTest

    ''' <summary>
    ''' Field initializers run in order, so dir already exists when the video is written inside it.
    ''' </summary>
    Private ReadOnly dir As String = UI.TempDir()
    Private ReadOnly video As String = WriteAvi(Path.Combine(dir, "Show.Name.S01E05.avi"), 2500, 40000)

    Public Sub New()
        ' The subtitle name differs from the video's, so opening the video has to find it as the
        ' likely match and offer to load it.
        IO.File.WriteAllText(Path.Combine(dir, "show name 1x05.srt"), SrtText(vbCrLf, TwentyTwo()))
        TELVILIO.Settings.SettingsClass.VideoAutoPlay = 1
        UI.Answer = DialogResult.Yes
        ' Answering Yes accepts that offer, and the file dialog is answered with the video path.
        UI.OnDialog = UI.FileDialogAnswer(video)
        Click(f, "OpenVideoFileMenu_Click")
    End Sub

    Private ReadOnly Property State As VideoState
        Get
            ' The player state is read from the private TELVILIOVideo field through reflection.
            Return CType(f.GetType().GetField("TELVILIOVideo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), VideoClass).VideoState
        End Get
    End Property

    <Fact> Public Sub OpensTheLikelySubtitlesPlaysAndShowsTheCurrentLine()
        Assert.Contains("Do you want to Load the Subtitles File : show name 1x05.srt ?", UI.Shown.Last())
        Assert.Equal(22, f.SubtitlesDG.Rows.Count)
        Assert.Equal(VideoState.Playing, State)
        ' The track bar maximum equals the 100000 ms duration reported in the info label.
        Assert.Equal(100000, f.VideoTrackBar.Properties.Maximum)
        Assert.Contains("Duration : 00:01:40:000 (100000 ms)", f.InfoLabel.Text)

        ' Index 2 is 0-based, so the third row and its lines "Line number 3" and "second line" are
        ' expected.
        UI.Run(Sub() Inv(f, "GoToASubtitle", 2, True, 0))
        WaitFor(Function() f.Line1TB.Text = "Line number 3")
        Assert.Equal("Line number 3", f.Line1TB.Text)
        Assert.Equal("second line", f.Line2TB.Text)
        Assert.Equal(2, f.SubtitlesDG.CurrentRow.Index)

        Click(f, "PlayPauseToolStripMenuItem_Click")
        Assert.Equal(VideoState.Paused, State)
        Assert.Equal("Paused", f.VideoPlayer.status)
        Click(f, "StopToolStripMenuItem_Click")
        Assert.Equal(VideoState.Stopped, State)
        Assert.Equal(0.0, f.VideoPlayer.Position())

        ' A video whose duration the player cannot tell plays without blocking the form.
        UI.OnDialog = UI.FileDialogAnswer(Path.Combine(dir, "Unknown.mp4"))
        ' The empty file gives the player no duration, which is the case this part exercises.
        IO.File.WriteAllBytes(Path.Combine(dir, "Unknown.mp4"), {})
        Click(f, "OpenVideoFileMenu_Click")
        Assert.Equal(VideoState.Playing, State)
        ' The timer is stopped, so the tick below runs only once, through the direct call, and can
        ' be timed; it must finish within 500 ms.
        Inv(f, "stopTimer")
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Inv(f, "m_timer_Elapsed", f, Nothing)
        Assert.InRange(watch.ElapsedMilliseconds, 0, 500)
    End Sub

    <Fact> Public Sub MovesBySecondsWheelSubtitlesAndTrackBarWhilePaused()
        ' Pausing first keeps the position still between the jumps, each of which is checked
        ' within 100 ms.
        Click(f, "PlayPauseToolStripMenuItem_Click")
        Click(f, "GoToFirstSubtitleToolStripMenuItem_Click")
        Assert.InRange(f.VideoPlayer.Position(), 2000.0, 2000.0 + 100)
        Click(f, "GoTo4SecToolStripMenuItem_Click")
        Assert.InRange(f.VideoPlayer.Position(), 6000.0, 6000.0 + 100)
        Click(f, "GoTo4BackToolStripMenuItem_Click")
        Assert.InRange(f.VideoPlayer.Position(), 2000.0, 2000.0 + 100)
        ' One wheel notch (delta 120) moves the position 600 ms, from 2000 to 2600.
        UI.Run(Sub() Inv(f, "movePositionOnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)))
        Assert.InRange(f.VideoPlayer.Position(), 2600.0, 2600.0 + 100)

        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(0).Cells(0)
        Click(f, "GoToTheToolStripMenuItem_Click")
        Assert.Equal(1, f.SubtitlesDG.CurrentRow.Index)
        ' Going to the next row from row 0 lands on row 1 and seeks to its start, 4500 ms.
        Assert.InRange(f.VideoPlayer.Position(), 4500.0, 4500.0 + 100)
        Click(f, "GoTo10SubtitlesBelowToolStripMenuItem_Click")
        Assert.Equal(11, f.SubtitlesDG.CurrentRow.Index)
        Click(f, "GoTo10SubtitlesAboveToolStripMenuItem_Click")
        Assert.Equal(1, f.SubtitlesDG.CurrentRow.Index)
        Click(f, "GoToPreviousSubtitleToolStripMenuItem_Click")
        Assert.Equal(0, f.SubtitlesDG.CurrentRow.Index)
        Click(f, "GoTo50SubtitlesBelowToolStripMenuItem_Click")
        ' A jump of 50 rows past the end of the 22 rows is expected to leave the selection on row
        ' 0.
        Assert.Equal(0, f.SubtitlesDG.CurrentRow.Index)
        Click(f, "GoToLastSubtitleToolStripMenuItem_Click")
        Assert.Equal(20, f.SubtitlesDG.CurrentRow.Index)
        Assert.InRange(f.VideoPlayer.Position(), Subs(20).EndPosition, Subs(20).EndPosition + 100)

        f.VideoTrackBar.Value = 12500
        ' Releasing the track bar at 12500 ms selects the subtitle at that time, row 4, and shows
        ' its text.
        Click(f, "VideoTrackBar_MouseCaptureChanged")
        Assert.Equal(4, f.SubtitlesDG.CurrentRow.Index)
        Assert.Equal("Line number 5", f.Line1TB.Text)

        f.VolumeTrackBar.Value = 7
        ' The volume track bar is expected to pass its value straight to the player's volume
        ' setting.
        Assert.Equal(7, f.VideoPlayer.settings.volume)
        Click(f, "GoToNextAudioTrackToolStripMenuItem_Click")
        Click(f, "GoToPreviousAudioTrackToolStripMenuItem_Click")
        Assert.Equal("", f.AudioTrackLB.Text)
    End Sub

    <Fact> Public Sub FpsAnchorsFromTheVideoNeedARow()
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(9).Cells(0)
        Click(f, "RecynchTimeBT3_Click")
        ' The button takes the 1-based index of the current row, so row 9 becomes 10.
        Assert.Equal(10D, f.RecynchSub3.Value)
        f.SubtitlesDG.CurrentCell = Nothing
        For Each anchor As String In {"RecynchTimeBT2_Click", "RecynchTimeBT3_Click", "RecynchTimeBT4_Click"}
            Click(f, anchor)
            ' With no current row, each of the three buttons must record an error message.
            Assert.StartsWith("Error", UI.Shown.Single())
        Next
    End Sub

    <Fact> Public Sub SaveOffersTheVideoNameAndCommonNameRenamesBoth()
        Subs(0).Line1 = "Edited"
        UI.Answer = DialogResult.Yes
        Click(f, "SaveSubtitlesFileToolStripMenuItem_Click")
        ' Saving with a video open offers to rename the subtitles after the video; accepting it
        ' must remove the old file.
        Assert.Contains("Do you want to Rename and Save Subtitles As 'Show.Name.S01E05.srt' ?", UI.Shown.First())
        Assert.Contains("Edited", IO.File.ReadAllText(Path.Combine(dir, "Show.Name.S01E05.srt")))
        Assert.False(IO.File.Exists(Path.Combine(dir, "show name 1x05.srt")))

        UI.OnDialog = Function(d)
                          Dim c = TryCast(d, CommonNameForm)
                          If c Is Nothing Then Return False
                          ' The common name expected from "Show.Name.S01E05" is "S01E05 - Show
                          ' Name".
                          Assert.Equal("S01E05 - Show Name", c.CommonNameTB.Text)
                          Return UI.Press(c.ApplySettingsButton)
                      End Function
        Click(f, "RenameVideoAndSubtitlesFilesToolStripMenuItem_Click")
        Assert.True(IO.File.Exists(Path.Combine(dir, "S01E05 - Show Name.avi")))
        Assert.True(IO.File.Exists(Path.Combine(dir, "S01E05 - Show Name.srt")))
        Assert.Contains("Video File renamed to S01E05 - Show Name.avi", String.Join(" ", UI.Shown))
        ' After the rename, the player is expected to point at the renamed video.
        Assert.Equal(Path.Combine(dir, "S01E05 - Show Name.avi"), f.VideoPlayer.URL)
    End Sub
End Class
