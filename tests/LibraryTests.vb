Imports TELVILIO.Subtitles
Imports TELVILIO.Settings
Imports TELVILIO.Video

Public Class WorkingProjectTests
    <Fact> Public Sub UndoReturnsToTheClone()
        Dim w As New WorkingProjectClass()
        w.Subtitles = Load(1000, 2000, "a", 3000, 4000, "b")
        ' CloneSubtitles takes the snapshot that Undo restores: both the move and the delete are
        ' rolled back, so the starts are again 1000 and 3000, and the file name Load gave
        ' survives.
        w.CloneSubtitles()
        w.Subtitles.MoveSubsUpOrDown(500, 0)
        w.Subtitles.DeleteSub(0)
        w.Undo()
        Assert.Equal({1000L, 3000L}, Starts(w.Subtitles))
        Assert.Equal("Sample.srt", w.Subtitles.FileName)
    End Sub

    <Fact> Public Sub SplitWritesTwoFilesAndMergeJoinsThem()
        Dim w As New WorkingProjectClass()
        w.Subtitles = Load(1000, 2000, "a", 3000, 4000, "b", 9000, 9500, "c")
        Dim first As String = Path.Combine(w.Subtitles.Path, "one.srt")
        Dim second As String = Path.Combine(w.Subtitles.Path, "two.srt")
        ' The time is a DateTime counted from its zero value, so AddMilliseconds(500) means 500
        ' ms; the second file starts at subtitle 3 and holds only c, moved from 9000 to 500 ms and
        ' renumbered 1.
        UI.Run(Sub() w.Split(first, 3, second, New DateTime().AddMilliseconds(500)))
        Assert.Contains("Split procedure has finished.", UI.Shown.Last())
        Dim t2 As New SubtitlesClass()
        t2.FullFileName = second
        t2.OpenFileAndStore()
        Assert.Equal({500L}, Starts(t2))
        Assert.Equal(1, t2(0).Index)

        w.Subtitles = Load(1000, 2000, "a")
        ' Merge appends the second file's one subtitle shifted to start at 7000 ms, and the
        ' indexes carry on 1, 2 after the existing subtitle.
        UI.Run(Sub() w.Merge(second, New DateTime().AddMilliseconds(7000)))
        Assert.Contains("Merge procedure has finished.", UI.Shown.Last())
        Assert.Equal({1000L, 7000L}, Starts(w.Subtitles))
        Assert.Equal({1, 2}, w.Subtitles.SubtitlesList.Cast(Of SubtitleClass).Select(Function(x) x.Index).ToArray())
    End Sub

    <Fact> Public Sub InfoListsCountsAndVideo()
        Dim w As New WorkingProjectClass()
        w.Subtitles = Load(1000, 2000, "a", 3000, 4000, "b")
        ' The two subtitles do not overlap, yet the info shows 1, so getInfo reports the stored
        ' counter rather than recomputing it.
        w.Subtitles.IncreaseErrorCount(Errors.OverlapingSub)
        ' 61000 ms prints as 00:01:01:000, and 23.976 fps is rounded to two places, 23.98.
        Dim info As String = w.getInfo("/v/film.avi", 61000, 23.976)
        Assert.Contains("Number of Subtitles                 : 2", info)
        Assert.Contains("Overlapping Subtitles         : 1", info)
        Assert.Contains("Duration : 00:01:01:000 (61000 ms)", info)
        Assert.Contains("FPS      : 23.98", info)
    End Sub

    <Fact> Public Sub BestCommonFilename()
        ' Defaults put the episode tag first and the show name, with HDTV dropped, after it; the
        ' third argument gives episode 05 and the fourth season 01.
        SettingsClass.SetDefaults()
        Dim w As New WorkingProjectClass()
        w.Subtitles = Load(1000, 2000, "a")
        Assert.Equal("S01E05 - Show Name", w.FindBestFilenameForVideoAndSubs("Show.Name.S01E05.HDTV.XviD.avi", "avi", 5, 1))
        SettingsClass.SeasonEpisodeType = 0
        SettingsClass.WordsSeparator = "."
        SettingsClass.FirstFromVideo = 0
        ' With SeasonEpisodeType 0 the tag takes the bracketed 1x05 form, and with FirstFromVideo
        ' 0 the name comes from the subtitle file, Sample, rather than the video.
        Assert.Equal("[1x05] - Sample", w.FindBestFilenameForVideoAndSubs("Show.Name.avi", "avi", 5, 1))
        w.Subtitles = New SubtitlesClass()
        ' With an empty subtitles object, only HDTV in the video name and -1 for episode and
        ' season, the name falls back to Common_File.
        Assert.Equal("Common_File", w.FindBestFilenameForVideoAndSubs("HDTV.avi", "avi", -1, -1))
        ' Restoring the defaults keeps the changed naming settings out of other tests.
        SettingsClass.SetDefaults()
    End Sub
End Class

<Collection("UI")>
Public Class SettingsTests
    Private ReadOnly file As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Settings.xml")

    <Fact> Public Sub FirstStartWritesAndReadsTheDefaultsThenAChangeSurvives()
        ' With the file deleted and Gap zeroed, the first read must create the file and load the
        ' defaults (Gap 20000, a space separator, 60 per character) without showing any message.
        IO.File.Delete(file)
        SettingsClass.Gap = 0
        UI.Run(Sub() SettingsClass.ReadFromXML())
        Assert.Empty(UI.Shown)
        Assert.True(IO.File.Exists(file))
        Assert.Equal(20000L, SettingsClass.Gap)
        Assert.Equal(" ", SettingsClass.WordsSeparator)
        Assert.Equal(60, SettingsClass.DurationPerCharacter)

        SettingsClass.EncodingWrite = Text.Encoding.BigEndianUnicode
        SettingsClass.Gap = 1234
        ' UpdateDS runs before WriteToXML so the changed values are in what gets written; the
        ' encoding is stored by its display name, Unicode Big Endian.
        SettingsClass.UpdateDS()
        Assert.True(SettingsClass.WriteToXML())
        Assert.Equal(" ", SettingsClass.WordsSeparator)
        Assert.Contains("<EncodingWrite>Unicode Big Endian</EncodingWrite>", IO.File.ReadAllText(file))
        SettingsClass.SetDefaults()
        UI.Run(Sub() SettingsClass.ReadFromXML())
        Assert.Empty(UI.Shown)
        ' Reading maps that name back to the same Encoding instance, hence Assert.Same.
        Assert.Same(Text.Encoding.BigEndianUnicode, SettingsClass.EncodingWrite)
        Assert.Equal(1234L, SettingsClass.Gap)
        ' These last calls write the defaults back, so the Settings.xml left behind carries none
        ' of this test's values.
        SettingsClass.SetDefaults()
        SettingsClass.UpdateDS()
        SettingsClass.WriteToXML()
    End Sub
End Class

Public Class HelpAndVideoTests
    <Fact> Public Sub SeasonAndEpisodeInBothForms()
        Assert.Equal({2, 5}, {HelpClass.getSeason("show.2x05.avi"), HelpClass.getEpisode("show.2x05.avi")})
        Assert.Equal({3, 12}, {HelpClass.getSeason("Show.s03e12.avi"), HelpClass.getEpisode("Show.s03e12.avi")})
        Assert.Equal({-1, -1}, {HelpClass.getSeason("film.avi"), HelpClass.getEpisode("film.avi")})
        Assert.Equal("S02E05", HelpClass.ConvertEpisSeason("2x5"))
        Assert.True(HelpClass.isSeasonAndEpisode("S01E00"))
        Assert.False(HelpClass.IsNotBadWord("HDTV"))
    End Sub

    <Fact> Public Sub VideoPicksTheLikelySubtitlesAndRenames()
        Dim dir As String = UI.TempDir()
        File.WriteAllBytes(Path.Combine(dir, "Show.Name.S01E05.HDTV.avi"), New Byte(99) {})
        File.WriteAllText(Path.Combine(dir, "show_name_1x05.srt"), "")
        File.WriteAllText(Path.Combine(dir, "Show.Name.S01E06.srt"), "")
        File.WriteAllText(Path.Combine(dir, "Other.srt"), "")
        Dim v As New VideoClass()
        v.FullFileName = Path.Combine(dir, "Show.Name.S01E05.HDTV.avi")
        Assert.Equal("show_name_1x05.srt", v.LikelySubtitleFile)
        Assert.Equal(100L, v.Moviebytesize)
        Assert.Equal("Show.Name.S01E05.HDTV", v.FileNameWithoutExtension)
        UI.Run(Sub() Assert.True(v.RenameFile(Path.Combine(dir, "S01E05 - Show Name.avi"))))
        Assert.Contains("Video File renamed to S01E05 - Show Name.avi", UI.Shown.Single())
        Assert.True(File.Exists(Path.Combine(dir, "S01E05 - Show Name.avi")))
        UI.Run(Sub() Assert.False(v.RenameFile(Path.Combine(dir, "missing", "x.avi"))))
        Assert.Contains("Error Renaming Video File", UI.Shown.Single())
    End Sub
End Class
