' Keeps the subtitle set being edited and a one-level undo snapshot of it, and builds a text
' report of subtitle counts, error tallies, video duration and frame rate. CloneSubtitles copies
' the live set into the snapshot, and Undo replaces the live set with a fresh clone of that
' snapshot, so calling Undo again returns to the same state. Split writes two new files from
' ranges of the live set and leaves it unchanged, while Merge appends subtitles read from another
' file and retimes them. FindBestFilenameForVideoAndSubs builds a name from the video or subtitle
' file name, with a setting choosing which one is tried first, and prefixes a season/episode tag.
Imports TELVILIO.Subtitles

Namespace Subtitles

    Public Class WorkingProjectClass

#Region " Members "

        ''' <summary>
        ''' The live set, replaced by the Subtitles setter and by Undo.
        ''' </summary>
        Private m_subtitles As SubtitlesClass
        ''' <summary>
        ''' The undo snapshot. Undo clones from it rather than taking it, so the snapshot stays
        ''' intact for later Undo calls.
        ''' </summary>
        Private m_subtitlesOLD As SubtitlesClass
        ''' <summary>
        ''' Stops Split from running again while a split is in progress.
        ''' </summary>
        Private m_nowSplit As Boolean = False

#End Region


#Region " Properties "

        Public Shared CommonFileName As String

        Public Property Subtitles() As SubtitlesClass
            Get
                Return Me.m_subtitles
            End Get
            Set(ByVal value As SubtitlesClass)
                Me.m_subtitles = value
            End Set
        End Property

#End Region

#Region " Constructors "

        Public Sub New()
            Me.m_subtitles = New SubtitlesClass()
            ' Takes the first snapshot from the new empty set, so Undo before any CloneSubtitles
            ' call restores an empty set.
            Me.CloneSubtitles()
        End Sub

#End Region

#Region " Methods "

        ''' <summary>
        ''' Each error category line is written only when its count is nonzero. Returns "" when
        ''' there is no live set, and on an exception returns the text built so far followed by the
        ''' exception.
        ''' </summary>
        Public Function getInfo(ByVal FullFileName As String, ByVal Duration As Integer, ByVal FPS As Double) As String
            Dim Msg As String = ""
            Try
                If (Me.m_subtitles IsNot Nothing) Then
                    Msg += "Subtitles File : " & Me.m_subtitles.FullFileName & System.Environment.NewLine
                    Msg += "   Number of Subtitles                 : " & Me.m_subtitles.SubtitlesList.Count.ToString() & System.Environment.NewLine
                    Msg += "     Duration Gaps on Subtitles        : " & Me.Subtitles.GapsCount().ToString() & System.Environment.NewLine
                    Msg += "     Subtitles with Errors             : " & Me.Subtitles.getAllErrors().ToString() & System.Environment.NewLine
                    If (Me.Subtitles.getErrorCount(Errors.OverlapingSub) <> 0) Then
                        Msg += "       - Overlapping Subtitles         : " & Me.Subtitles.getErrorCount(Errors.OverlapingSub).ToString() & System.Environment.NewLine
                    End If
                    If (Me.Subtitles.getErrorCount(Errors.SmallDuration) <> 0) Then
                        Msg += "       - Subtitles with small duration : " & Me.Subtitles.getErrorCount(Errors.SmallDuration).ToString() & System.Environment.NewLine
                    End If
                    If (Me.Subtitles.getErrorCount(Errors.LargeSub) <> 0) Then
                        Msg += "       - Large Subtitles               : " & Me.Subtitles.getErrorCount(Errors.LargeSub).ToString() & System.Environment.NewLine
                    End If
                    If (Me.Subtitles.getErrorCount(Errors.InvalidSubtitle) <> 0) Then
                        Msg += "       - Invalid Subtitles             : " & Me.Subtitles.getErrorCount(Errors.InvalidSubtitle).ToString() & System.Environment.NewLine
                    End If
                    If (Me.Subtitles.getErrorCount(Errors.EmptySubtitle) <> 0) Then
                        Msg += "       - Empty Subtitles               : " & Me.Subtitles.getErrorCount(Errors.EmptySubtitle).ToString() & System.Environment.NewLine
                    End If
                    If (Me.Subtitles.getErrorCount(Errors.OutOfVideoDuration) <> 0) Then
                        Msg += "       - Out of video duration         : " & Me.Subtitles.getErrorCount(Errors.OutOfVideoDuration).ToString() & System.Environment.NewLine
                    End If
                    Msg += System.Environment.NewLine
                    Msg += "Video File : " & FullFileName & System.Environment.NewLine
                    Msg += "   Duration : "
                    ' A zero or negative duration prints " - ", but the raw value is still
                    ' appended, giving " -  (0 ms)" for zero.
                    If (Duration > 0) Then
                        Msg += HelpClass.GetDatetimeFromMilliseconds(Duration).ToString("HH:mm:ss:fff")
                    Else
                        Msg += " - "
                    End If
                    Msg += " (" & Duration.ToString() & " ms)" & System.Environment.NewLine

                    If (FPS > 0) Then
                        ' "##.##" gives at most two decimals, so 23.976 prints as 23.98 and 25 as
                        ' 25.
                        Msg += "   FPS      : " & FPS.ToString("##.##")
                    End If
                    Return Msg
                End If
            Catch ex As Exception
                Return Msg & System.Environment.NewLine & "Error : " & ex.ToString()
            End Try
            ' Reached only when m_subtitles is Nothing.
            Return ""
        End Function

        Public Sub CloneSubtitles()
            Me.m_subtitlesOLD = SubtitlesClass.Clone(Me.m_subtitles)
        End Sub

        Public Sub Undo()
            Me.m_subtitles = SubtitlesClass.Clone(Me.m_subtitlesOLD)
        End Sub

        ''' <summary>
        ''' Split_FirstSubSecondFile is the 1-based number of the first subtitle of the second file.
        ''' With 10 subtitles and a value of 4, indices 0 to 2 go to the first file and indices 3 to
        ''' 9 go to the second, which is passed to ChangeStart from index 0 with the given time.
        ''' Errors are shown in a message box, not thrown.
        ''' </summary>
        Public Sub Split(ByVal Split_FirstFilename As String, ByVal Split_FirstSubSecondFile As Integer, ByVal Split_SecondFilename As String, ByVal Split_TimeOfTheFirstSubSecondTime As DateTime)
            If Me.m_nowSplit Then
                Return
            End If
            Me.m_nowSplit = True
            Try
                Dim T1 As New SubtitlesClass()
                T1.FullFileName = Split_FirstFilename
                ' With a value of 1 this loop runs from 0 to -1, so the first file is written with
                ' no subtitles.
                For i As Integer = 0 To Split_FirstSubSecondFile - 2
                    T1.AddSubtitle(SubtitleClass.Clone(Me.Subtitles(i)))
                Next
                T1.CreateSubtitlesFile(Split_FirstFilename)
                Dim T2 As New SubtitlesClass()
                T2.FullFileName = Split_SecondFilename
                For i As Integer = Split_FirstSubSecondFile - 1 To Me.Subtitles.Count - 1
                    T2.AddSubtitle(SubtitleClass.Clone(Me.Subtitles(i)))
                Next
                T2.ChangeStart(Split_TimeOfTheFirstSubSecondTime, 0)
                T2.CreateSubtitlesFile(Split_SecondFilename)
                T1 = Nothing
                T2 = Nothing
                MessageBox.Show("Split procedure has finished.", "Split", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Split Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Runs after the Try/Catch, so the guard is cleared whether or not the split failed.
            Me.m_nowSplit = False
        End Sub

        ''' <summary>
        ''' There is no Try here, so errors from reading the file propagate to the caller. Because
        ''' CloneSubtitles is not called, Undo afterwards goes back to whatever snapshot was taken
        ''' earlier.
        ''' </summary>
        Public Sub Merge(ByVal Merge_Filename As String, ByVal Merge_StartPosition As DateTime)
            Dim T As New SubtitlesClass()
            T.FullFileName = Merge_Filename
            T.OpenFileAndStore("")
            ' Captured before appending, so lastIndexBeforeMerge + 1 is the old count, which is the
            ' index of the first merged subtitle. With 10 existing subtitles, retiming starts at
            ' index 10 and leaves the originals untouched.
            Dim lastIndexBeforeMerge As Integer = Me.Subtitles.Count - 1
            For i As Integer = 0 To T.Count - 1
                Me.Subtitles.AddSubtitle(SubtitleClass.Clone(T.Subtitle(i)))
            Next
            Me.Subtitles.ChangeStart(Merge_StartPosition, lastIndexBeforeMerge + 1)
            T = Nothing

            MessageBox.Show("Merge procedure has finished.", "Merge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        ''' <summary>
        ''' Each source is wrapped in an empty Catch, so a failure leaves that part empty, and the
        ''' name and the tag each fall back to the other source on their own. A tag "S01E02" and a
        ''' name "Show Title" give "S01E02 - Show Title". A tag with no name still gives "S01E02 -
        ''' ", and "Common_File" is returned only when both are empty.
        ''' </summary>
        Public Function FindBestFilenameForVideoAndSubs(ByVal FileName As String, ByVal FileNameExtension As String, ByVal Episode As Integer, ByVal Season As Integer) As String
            Dim VideoFilename As String = ""
            Dim SeasonEpisode_String As String = ""

            ' When FirstFromVideo is 1, the FileName, Season and Episode arguments are tried
            ' before the loaded subtitle file's own values.
            If (Settings.SettingsClass.FirstFromVideo = 1) Then
                Try
                    ' Removes every occurrence of "." plus the extension and turns brackets into
                    ' spaces, so bracketed groups split into separate words.
                    VideoFilename = FindBestFilename(FileName.Replace("." & FileNameExtension, "").Replace("[", " ").Replace("]", " ").Replace("(", " ").Replace(")", " "))
                    SeasonEpisode_String = getSeasonEpisode(Season, Episode)
                Catch ex As Exception

                End Try

                If (VideoFilename = "") Then
                    Try
                        VideoFilename = FindBestFilename(Me.Subtitles.FileName.Replace("." & Me.Subtitles.FileNameExtension, "").Replace("[", " ").Replace("]", " ").Replace("(", " ").Replace(")", " "))
                    Catch ex As Exception

                    End Try
                End If
                If (SeasonEpisode_String = "") Then
                    Try
                        SeasonEpisode_String = getSeasonEpisode(Me.Subtitles.Season, Me.Subtitles.Episode)
                    Catch ex As Exception

                    End Try
                End If
            Else
                Try
                    VideoFilename = FindBestFilename(Me.Subtitles.FileName.Replace("." & Me.Subtitles.FileNameExtension, "").Replace("[", " ").Replace("]", " ").Replace("(", " ").Replace(")", " "))
                    SeasonEpisode_String = getSeasonEpisode(Me.Subtitles.Season, Me.Subtitles.Episode)
                Catch ex As Exception

                End Try

                If (VideoFilename = "") Then
                    Try
                        VideoFilename = FindBestFilename(FileName.Replace("." & FileNameExtension, "").Replace("[", " ").Replace("]", " ").Replace("(", " ").Replace(")", " "))
                    Catch ex As Exception

                    End Try
                End If
                If (SeasonEpisode_String = "") Then
                    Try
                        SeasonEpisode_String = getSeasonEpisode(Season, Episode)
                    Catch ex As Exception

                    End Try
                End If
            End If
            If (SeasonEpisode_String <> "") Then
                VideoFilename = SeasonEpisode_String & " - " & VideoFilename
            End If
            If (VideoFilename = "") Then
                VideoFilename = "Common_File"
            End If
            Return VideoFilename
        End Function

        ''' <summary>
        ''' Splits on HelpClass.Separators and keeps each trimmed word that IsNotBadWord accepts and
        ''' isSeasonAndEpisode rejects, joining kept words with SettingsClass.WordsSeparator. Since
        ''' And does not short-circuit, both checks run for every word. Any exception yields "".
        ''' </summary>
        Private Function FindBestFilename(ByVal fileName As String) As String
            Dim FinalFilename As String
            Try
                Dim Words As String() = fileName.Split(HelpClass.Separators)
                FinalFilename = ""
                For i As Integer = 0 To Words.Count() - 1
                    If (HelpClass.IsNotBadWord(Words(i).Trim) And Not HelpClass.isSeasonAndEpisode(Words(i).Trim())) Then
                        ' Adds the separator only once a word has been kept, so the result never
                        ' starts with it.
                        If (Not FinalFilename.Trim = "") Then
                            FinalFilename += Settings.SettingsClass.WordsSeparator
                        End If
                        FinalFilename += Words(i).Trim
                    End If
                Next
                FinalFilename = FinalFilename.Trim
            Catch ex As Exception
                FinalFilename = ""
            End Try
            Return FinalFilename
        End Function

        ''' <summary>
        ''' Returns "" only when both values are -1; if just one is -1 it is still formatted. With
        ''' type 0, season 1 and episode 5 give "[1x05]", otherwise "S01E05". PadLeft only pads, so
        ''' episode 123 stays "123".
        ''' </summary>
        Private Function getSeasonEpisode(ByVal season As Integer, ByVal episode As Integer) As String
            If (season = -1 And episode = -1) Then
                Return ""
            End If
            If (Settings.SettingsClass.SeasonEpisodeType = 0) Then
                Return "[" & season.ToString() & "x" & episode.ToString().PadLeft(2, "0"c) & "]"
            Else
                Return "S" & season.ToString().PadLeft(2, "0"c) & "E" & episode.ToString().PadLeft(2, "0"c)
            End If
        End Function

#End Region

    End Class



#Region " Enumerators "

Public Enum SubtitleType
    srt = 0
    [sub] = 1
End Enum

''' <summary>
''' getInfo reports the count for every member except NoError.
''' </summary>
Public Enum Errors
    NoError
    OverlapingSub
    LargeSub
    SmallDuration
    EmptySubtitle
    InvalidSubtitle
    OutOfVideoDuration
End Enum


#End Region

End Namespace
