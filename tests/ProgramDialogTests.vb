Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Subtitles
Imports TELVILIO.Settings

''' <summary>
''' Tests in the UI collection run one at a time, never in parallel, because they share the form,
''' the dialogs and the UI recorder.
''' </summary>
<Collection("UI")>
Public Class ProgramDialogTests
    Inherits FormTest

    ''' <summary>
    ''' Base-class field initializers run first, so f is already started when OpenSample uses it;
    ''' every test begins with the 22-subtitle sample open.
    ''' </summary>
    Private ReadOnly file As String = OpenSample(f)

    <Fact> Public Sub MergeAndSplitThroughTheirDialogs()
        Dim other As String = Path.Combine(Path.GetDirectoryName(file), "other.srt")
        IO.File.WriteAllText(other, SrtText(vbCrLf, 1000, 2000, "Merged one", 3000, 4000, "Merged two"))
        ' The merge file is set through the shared field, so no file dialog is needed; OnDialog
        ' fills only MergeForm and presses Apply.
        Form1.Merge_Filename = other
        UI.OnDialog = Function(d)
                          Dim m = TryCast(d, MergeForm)
                          If m Is Nothing Then Return False
                          m.StartTimeEdit.Text = "00:05:00:000"
                          Return UI.Press(m.ApplySettingsButton)
                      End Function
        Click(f, "MergeToolStripMenuItem_Click")
        Assert.Contains("Merge procedure has finished.", UI.Shown.Last())
        ' 22 + 2 = 24 rows; the merged subtitles are shifted so the first starts at 5 min = 300000
        ' ms, and the second keeps its 2000 ms distance, 302000.
        Assert.Equal(24, f.SubtitlesDG.Rows.Count)
        Assert.Equal({300000L, 302000L}, {Subs(22).StartPosition, Subs(23).StartPosition})

        ' Row 22 (zero-based) is the first merged subtitle, so the split puts subtitles 1–22 in _1
        ' and the two merged ones in _2, whose first start is set to 1 s.
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(22).Cells(0)
        Dim split As Func(Of Form, Boolean) = Function(d)
                                                  Dim s = TryCast(d, SplitForm)
                                                  If s Is Nothing Then Return False
                                                  s.FirstSubSecondfileTimeEdit.Text = "00:00:01:000"
                                                  Return UI.Press(s.ApplySettingsButton)
                                              End Function
        UI.OnDialog = split
        Click(f, "SplitSubtitlesToolStripMenuItem_Click")
        Assert.Contains("Split procedure has finished.", UI.Shown.Last())
        Dim second As New SubtitlesClass()
        second.FullFileName = Path.Combine(Path.GetDirectoryName(file), "Show.Name.S01E05_2.srt")
        second.OpenFileAndStore()
        Assert.Equal({"Merged one", "Merged two"}, second.SubtitlesList.Cast(Of SubtitleClass).Select(Function(x) x.Line1).ToArray())
        Assert.Equal(1000L, second(0).StartPosition)
        Assert.Contains("22" & vbCrLf, IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(file), "Show.Name.S01E05_1.srt")))

        ' Splitting after reopening other.srt shows the _1/_2 names come from whichever file is
        ' open.
        UI.Run(Sub() Inv(f, "OpenSubtitlesFile", other, ""))
        UI.OnDialog = split
        Click(f, "SplitSubtitlesToolStripMenuItem_Click")
        Assert.True(IO.File.Exists(Path.Combine(Path.GetDirectoryName(file), "other_2.srt")))
    End Sub

    <Fact> Public Sub SettingsAreAppliedSavedAndReset()
        UI.OnDialog = Function(d)
                          Dim s = TryCast(d, SettingsForm)
                          If s Is Nothing Then Return False
                          s.EncodingWriteComboBox.SelectedItem = "UTF8"
                          s.maxLengthOneLineSpinEdit.Value = 40
                          s.GapTimeEdit.Text = "00:00:10:000"
                          s.AutoPlayCE.Checked = False
                          s.SeasonTypeRG.SelectedIndex = 0
                          ' Index 2 of the separator list is the underscore, as the saved
                          ' separator element shows.
                          s.WordsSeperCB.SelectedIndex = 2
                          s.FirstFromVideoCB.Checked = False
                          s.SearchByHashCE.Checked = False
                          s.UsernameTB.Text = "user"
                          s.LanguagesCL.SetItemChecked(2, True)
                          s.LanguagesCL.SetItemChecked(3, True)
                          s.LanguagesCL.SetItemChecked(0, True)
                          s.LanguagesCL.SetItemChecked(5, True)
                          Return UI.Press(s.ApplySettingsButton)
                      End Function
        Click(f, "SubtitlesSettingsToolStripMenuItem_Click")
        Assert.Contains("Settings are saved.", UI.Shown.Last())
        Dim xml As String = IO.File.ReadAllText(Path.Combine(Folder, "Settings.xml"))
        For Each part In {"<EncodingWrite>UTF8</EncodingWrite>", "<MaxLengthOneLine>40</MaxLengthOneLine>", "<Gap>10000</Gap>", "<VideoAutoPlay>0</VideoAutoPlay>", "<SeasonEpisodeType>0</SeasonEpisodeType>", "<WorldsSeparator>_</WorldsSeparator>", "<FirstFromVideo>0</FirstFromVideo>"}
            Assert.Contains(part, xml)
        Next
        ' Reload rereads the persisted application settings, showing the hash switch and user name
        ' were saved, not only held in memory.
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.Reload()
        Assert.Equal("bos", TELVILIO.EasySubtitlesSynchronizer.My.Settings.Languages)
        Assert.False(TELVILIO.EasySubtitlesSynchronizer.My.Settings.SearchSubsByHash)
        Assert.Equal("user", TELVILIO.EasySubtitlesSynchronizer.My.Settings.usernameSubs)
        Assert.Equal(40, SettingsClass.MaxLengthOneLine)

        UI.OnDialog = Function(d)
                          Dim s = TryCast(d, SettingsForm)
                          If s Is Nothing Then Return False
                          ' DefaultButton resets the dialog before Apply, so the file goes back to
                          ' 50 characters, an empty language list and hash search on.
                          s.DefaultButton.PerformClick()
                          Return UI.Press(s.ApplySettingsButton)
                      End Function
        Click(f, "SubtitlesSettingsToolStripMenuItem_Click")
        Assert.Contains("<MaxLengthOneLine>50</MaxLengthOneLine>", IO.File.ReadAllText(Path.Combine(Folder, "Settings.xml")))
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.Reload()
        Assert.Equal("", TELVILIO.EasySubtitlesSynchronizer.My.Settings.Languages)
        Assert.True(TELVILIO.EasySubtitlesSynchronizer.My.Settings.SearchSubsByHash)
    End Sub
End Class
