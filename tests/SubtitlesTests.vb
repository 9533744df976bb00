Imports TELVILIO.Subtitles
Imports TELVILIO.Settings

<Collection("UI")>
Public Class SubtitlesReadWriteTests
    <Theory>
    <InlineData(vbCrLf)>
    <InlineData(vbLf)>
    <InlineData(vbCr)>
    Public Sub ReadsSrtWithEitherLineEnd(ByVal nl As String)
        Dim s As New SubtitlesClass()
        s.FullFileName = "/tmp/a.srt"
        s.LoadDataFromFile(SrtText(nl, 1000, 2500, "Hello|World", 3000, 4000, "Second") & "3" & nl & "00:00:05,000 --> 00:00:06,000" & nl & "a" & nl & "b" & nl & "c" & nl)
        Assert.Equal(3, s.Count)
        Assert.Equal({1000L, 3000L, 5000L}, Starts(s))
        Assert.Equal(2500L, s(0).EndPosition)
        Assert.Equal("World", s(0).Line2)
        Assert.Equal("", s(1).Line2)
        Assert.Equal("b c", s(2).Line2)
    End Sub

    <Fact> Public Sub ReadsSubWithSubsRate()
        SubtitlesClass.SubsRate = 40
        Try
            Dim s As New SubtitlesClass()
            s.FullFileName = "/tmp/a.sub"
            s.LoadDataFromFile("{25}{50}Hello|World" & vbCrLf & "{75}{100}Alone" & vbCrLf & "{100}{125}" & vbCrLf)
            Assert.Equal({1000L, 3000L, 4000L}, Starts(s))
            Assert.Equal({2000L, 4000L, 5000L}, Ends(s))
            ' {100}{125} has no text, so that subtitle is expected to carry EmptySubtitle.
            Assert.Equal(Errors.EmptySubtitle, s(2).ErrorCode)
            Assert.Equal("World", s(0).Line2)
            Assert.Equal("Alone", s(1).Line1)
        Finally
            ' SubsRate is shared, so it is restored even if an assertion fails.
            SubtitlesClass.SubsRate = 25
        End Try
    End Sub

    <Fact> Public Sub WritesSrtAndSubThatReadBackTheSame()
        Dim s = Load(1000, 2400, "Hello|World", 3000, 4000, "Second")
        SubtitlesClass.SubsRate = 40
        Try
            ' The upper-case "out.SRT" is still expected to be written and read back as SRT.
            For Each name As String In {"out.SRT", "out.sub"}
                Dim file As String = Path.Combine(s.Path, name)
                UI.Run(Sub() s.CreateSubtitlesFile(file))
                Assert.Contains("saved successfully", UI.Shown.Single())
                Dim back As New SubtitlesClass()
                back.FullFileName = file
                back.OpenFileAndStore()
                Assert.Equal(Starts(s), Starts(back))
                Assert.Equal(Ends(s), Ends(back))
                Assert.Equal({"Hello", "Second"}, back.SubtitlesList.Cast(Of SubtitleClass).Select(Function(x) x.Line1).ToArray())
                Assert.Equal("World", back(0).Line2)
            Next
            ' SRT times are written as hh:mm:ss,mmm with CRLF line ends, so 2400 ms appears as
            ' 00:00:02,400.
            Assert.StartsWith("1" & vbCrLf & "00:00:01,000 --> 00:00:02,400" & vbCrLf, File.ReadAllText(Path.Combine(s.Path, "out.SRT")))
        Finally
            SubtitlesClass.SubsRate = 25
        End Try
    End Sub

    <Fact> Public Sub BadTimeLineEmptyFileAndWrongExtension()
        Dim s As New SubtitlesClass()
        s.FullFileName = "/tmp/a.srt"
        s.LoadDataFromFile("1" & vbLf & "00:00:xx,000 --> 00:00:02,000" & vbLf & "Text" & vbLf)
        ' A time line that cannot be parsed leaves the start at 0 and marks the subtitle invalid.
        Assert.Equal(0L, s(0).StartPosition)
        Assert.True(s(0).isInvalidSubtitle())
        ' A time with only two fields is expected to throw an ApplicationException or a subtype of
        ' it.
        Assert.ThrowsAny(Of ApplicationException)(Sub() SubtitleClass.ConvertTimeToMS("00:01,000"))
        ' An entry made of only an index and a time line, with no text, is expected to be flagged
        ' InvalidSubtitle.
        s.AddSRT({"2", "00:00:03,000 --> 00:00:04,000"}, 2)
        Assert.Equal(Errors.InvalidSubtitle, s(1).ErrorCode)
        Assert.True(s(1).HasSmallDuration())

        Dim empty As String = Path.Combine(UI.TempDir(), "empty.srt")
        File.WriteAllText(empty, "")
        s.FullFileName = empty
        s.OpenFileAndStore()
        ' Opening an empty file must leave the list with no subtitles rather than fail.
        Assert.Equal(0, s.Count)

        ' Assigning a name with any other extension is expected to throw, with a message naming
        ' the allowed ones.
        Dim ex = Assert.Throws(Of Exception)(Sub() s.FullFileName = "/tmp/a.txt")
        Assert.Contains(".srt or .sub", ex.Message)
    End Sub

    <Fact> Public Sub PicksTheLikelyVideoAndRenames()
        Dim dir As String = UI.TempDir()
        File.WriteAllText(Path.Combine(dir, "Show.Name.S01E05.avi"), "x")
        File.WriteAllText(Path.Combine(dir, "Other.Film.avi"), "x")
        File.WriteAllText(Path.Combine(dir, "show name 1x05.srt"), SrtText(vbCrLf, 1000, 2000, "Hi"))
        Dim s As New SubtitlesClass()
        s.FullFileName = Path.Combine(dir, "show name 1x05.srt")
        ' "show name 1x05" must match "Show.Name.S01E05" and not "Other.Film".
        Assert.Equal("Show.Name.S01E05.avi", s.LikelyVideofile)
        Assert.True(s.RenameFile(Path.Combine(dir, "Show.Name.S01E05.srt")))
        Assert.True(File.Exists(Path.Combine(dir, "Show.Name.S01E05.srt")))
        Assert.Equal("Show.Name.S01E05.srt", s.FileName)
    End Sub
End Class

Public Class SubtitlesRepairTests
    <Fact> Public Sub RepairOverlaps()
        Dim s = Load(1000, 3000, "a", 2500, 4000, "b")
        s.RepairOverlaps()
        ' The first end is pulled back to one below the next start: 3000 becomes 2499.
        Assert.Equal({2499L, 4000L}, Ends(s))
    End Sub

    <Fact> Public Sub RepairSmallDurations()
        Dim s = Load(1000, 8000, "a", 10000, 10100, "Hi", 10500, 12000, "c")
        s.RepairSmallDurations()
        ' The 100 ms "Hi" is expected to stretch to 8951..10499, staying after the previous end of
        ' 8000 and ending one below the next start of 10500.
        Assert.Equal({1000L, 8951L, 10500L}, Starts(s))
        Assert.Equal({8000L, 10499L, 12000L}, Ends(s))
    End Sub

    <Fact> Public Sub SplitLargeLines()
        Dim text As String = "This is a rather long line of text, and it goes on further still"
        Dim s = Load(1000, 5000, text, 6000, 7000, "Short")
        s.SplitLargeLines()
        Assert.True(s(0).Line1.Length < 50 AndAlso s(0).Line2.Length < 50)
        ' Joining the two halves with one space must give back the original text, and both halves
        ' must stay under 50 characters.
        Assert.Equal(text, s(0).Line1 & " " & s(0).Line2)
        Assert.Equal("Short", s(1).Line1)
    End Sub

    <Fact> Public Sub ReplaceAndRemoveEmpty()
        Dim s = Load(1000, 2000, "<i>a</i>", 3000, 4000, "x", 5000, 6000, "c|<i>d")
        s.Replace("<i>", "")
        s.Replace("x", "")
        s.RemoveEmptySubtitles()
        Assert.Equal(2, s.Count)
        ' Replace works on plain substrings, so the closing tag stays; "x" becomes empty and is
        ' removed, and the last subtitle is renumbered to 2.
        Assert.Equal("a</i>", s(0).Line1)
        Assert.Equal("d", s(1).Line2)
        Assert.Equal(2, s(1).Index)
    End Sub
End Class

Public Class SubtitlesTimingTests
    <Fact> Public Sub MoveUpOrDownStopsAtThePreviousEnd()
        Dim s = Load(1000, 2000, "a", 2500, 3000, "b", 5000, 6000, "c")
        s.MoveSubsUpOrDown(-1000, 1)
        ' Moving from index 1 by -1000 would put sub 1 at 1500, before sub 0's end of 2000, so it
        ' stops at 2001; sub 2 moves the full amount, from 5000 to 4000.
        Assert.Equal({1000L, 2001L, 4000L}, Starts(s))
        s.MoveSubsUpOrDown(500, 0)
        ' Moving from index 0 by +500 shifts every start by 500.
        Assert.Equal({1500L, 2501L, 4500L}, Starts(s))
    End Sub

    <Fact> Public Sub MoveRelativelyGrowsWithDistance()
        Dim s = Load(1000, 2000, "a", 3000, 4000, "b", 5000, 6000, "c")
        s.MoveSubRelatively(100, 1)
        ' The shift grows with distance from the starting index: +100 for sub 1 and +200 for sub
        ' 2.
        Assert.Equal({1000L, 3100L, 5200L}, Starts(s))
        s.MoveSubRelatively(-1000, 1)
        ' A shift of -1000 gives sub 1 -1000 (3100 to 2100) and sub 2 -2000 (5200 to 3200).
        Assert.Equal({1000L, 2100L, 3200L}, Starts(s))
    End Sub

    <Fact> Public Sub ChangeStartAndExtend()
        Dim s = Load(1000, 2000, "a", 2500, 3000, "b", 9000, 9500, "c")
        s.ChangeStart(New DateTime().AddMilliseconds(5000), 1)
        ' Sub 1 moves +2500, from 2500 to 5000, and sub 2 moves by the same amount, from 9000 to
        ' 11500.
        Assert.Equal({1000L, 5000L, 11500L}, Starts(s))
        s.ExtendSubtitles(4000)
        ' Sub 0's end stops at 4999, one below the next start; sub 1's end goes from 5500 to 9500;
        ' the last end stays at 12000.
        Assert.Equal({4999L, 9500L, 12000L}, Ends(s))
    End Sub

    <Fact> Public Sub ResynchByRatesAndByASub()
        Dim s = Load(60000, 61000, "a")
        s.Resynch(25.0, 24.0)
        ' 60000 × 24 / 25 = 57600.
        Assert.Equal(57600L, s(0).StartPosition)
        s.Resynch(5, 6)
        Assert.Equal(60000L, s(0).StartPosition)
        s.ResynchByASub(0, 62562)
        ' The one-anchor resynch scales every time by 62562 / 60000, so the end of 61000 becomes
        ' 63605.
        Assert.Equal({62562L, 63605L}, {s(0).StartPosition, s(0).EndPosition})
    End Sub

    <Fact> Public Sub ResynchByThreeSubsPicksTheNearestRates()
        Dim s = Load(10000, 11000, "a", 20000, 21000, "b", 30000, 31000, "c")
        UI.Run(Sub() s.ResynchByASub(0, 10427, 1, 20854, 2, 31281))
        ' 10000 to 10427 is a ratio of about 25 / 23.976, and the other two anchors agree, so that
        ' rate pair is reported.
        Assert.Equal({10427L, 20854L, 31281L}, Starts(s))
        Assert.Contains("from rate 23.976 to rate 25", UI.Shown.Single())
        ' Anchor times that do not increase must be rejected with a message.
        UI.Run(Sub() s.ResynchByASub(0, 0, 1, 1, 2, 1))
        Assert.Contains("Wrong Input Data", UI.Shown.Single())
    End Sub

    <Fact> Public Sub SuggestFrameChange()
        Dim s = Load(10000, 11000, "a")
        Dim fromRate, toRate As Double
        s.SuggestFrameChange(0, 10427, fromRate, toRate)
        ' 10000 to 10427 is the ratio closest to 23.976 → 25.
        Assert.Equal({23.976, 25.0}, {fromRate, toRate})
    End Sub

    <Fact> Public Sub AdjustAndManualSynchSpreadTheChange()
        Dim s = Load(10000, 11000, "a", 40000, 41000, "b", 70000, 71000, "c")
        s.Adjust(0, 10000, 2, 70600)
        ' Sub 1 lies halfway in time between the two anchors, so it gets half of the +600 shift:
        ' 40300.
        Assert.Equal({10000L, 40300L, 70600L}, Starts(s))

        s = Load(10000, 11000, "a", 40000, 41000, "b", 70000, 71000, "c")
        s.ManualSynch(New ArrayList From {New SubtitleClass(2, 40300, 41300, "", "")})
        ' One anchor at index 2 (1-based) moves sub 1 by +300; subs before it keep their times,
        ' and sub 2 follows with the same +300.
        Assert.Equal({10000L, 40300L, 70300L}, Starts(s))
        s.ManualSynch(New ArrayList From {New SubtitleClass(1, 10600, 11600, "", "")})
        ' Adding an anchor at index 1 moves sub 0 to 10600; sub 1 is expected at 40599 and sub 2
        ' stays at 70300.
        Assert.Equal({10600L, 40599L, 70300L}, Starts(s))
    End Sub
End Class

Public Class SubtitlesNavigationTests
    <Fact> Public Sub SearchCountsEachLine()
        Dim s = Load(1000, 2000, "one two|two", 3000, 4000, "three")
        Dim results As String = "", count As Integer
        s.Search("two", results, count)
        Assert.Equal(2, count)
        ' Each matching line counts separately, so "one two|two" counts twice.
        Assert.Contains("index 1, Line 2", results)
    End Sub

    <Fact> Public Sub GapsAndErrorsAreFoundBothWays()
        Dim s = Load(1000, 2000, "a", 2500, 3000, "b", 30000, 31000, "c", 60000, 61000, "d")
        s(1).ErrorCode = Errors.OverlapingSub
        s.setGaps()
        ' Both long gaps, 3000 to 30000 and 31000 to 60000, are found and marked on the subtitle
        ' that follows each gap: indexes 2 and 3.
        Assert.Equal(2, s.GapsCount())
        Assert.Equal(2, s.GetNextGap(0))
        ' The search starts after the given index, so the next gap after 2 is 3.
        Assert.Equal(3, s.GetNextGap(2))
        Assert.Equal(2, s.GetPreviousGap(3))
        Assert.Equal(1, s.GetNextError(0))
        Assert.Equal(1, s.GetPreviousError(3))
        ' When no later error exists, the given index 3 is returned.
        Assert.Equal(3, s.GetNextError(3))
    End Sub

    <Fact> Public Sub InsertAndDeleteRenumber()
        Dim s = Load(1000, 2000, "a", 2500, 3000, "b")
        s.InsertNewSub(1)
        Assert.Equal("<New Subtitle>", s(1).Line1)
        ' The new subtitle fills the space between 2000 and 2500 with a 1 ms margin on each side:
        ' 2001 to 2499.
        Assert.Equal({2001L, 2499L}, {s(1).StartPosition, s(1).EndPosition})
        Assert.Equal(3, s(2).Index)
        s.InsertNewSub(0)
        ' Inserted before a first subtitle that starts at 1000, the new one spans 0 to 999.
        Assert.Equal({0L, 999L}, {s(0).StartPosition, s(0).EndPosition})
        s.DeleteSub(0)
        s.DeleteSub(1)
        ' After the two deletions, the indexes are renumbered to 1 and 2.
        Assert.Equal({1, 2}, s.SubtitlesList.Cast(Of SubtitleClass).Select(Function(x) x.Index).ToArray())
        Assert.Equal("b", s(1).Line1)
    End Sub
End Class
