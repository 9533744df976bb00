' Loads SRT or brace-format subtitle text into an ArrayList of SubtitleClass entries, edits their
' timings and text, and writes them back out in either format. FullFileName must be set first: its
' setter picks the parser from the extension and derives the folder, season, episode and likely
' video file, and OpenFileAndStore then reads the text and hands it to LoadDataFromFile. Every
' edit reaches entries through the Subtitle indexer, which returns Nothing instead of throwing on
' a bad read. GetSubtitleIndex shares the public CurrentSubtitle, PrePosSubtitle and
' PreSubtitleStart fields with FindTheCurrentSubtitle as a cache, and Clone makes a deep copy by a
' BinaryFormatter round trip.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Namespace Subtitles
<Serializable()> Public Class SubtitlesClass


    ''' <summary>
    ''' Rate values that Resynch(Integer, Integer) picks by index and that ResynchByASub and
    ''' SuggestFrameChange search in pairs; the array holds no repeated value, so a pair with i
    ''' &lt;&gt; j never has a ratio of 1.
    ''' </summary>
    Public Rates() As Double = {12, 15, 20, 23, 23.976, 24, 25, 29.976, 30}

    ''' <summary>
    ''' Orders entries by ascending Index, for SortSubs and ManualSynch; the casts throw if the list
    ''' holds anything but SubtitleClass.
    ''' </summary>
    <Serializable()> Private Class SortingComparer
        Implements IComparer
        Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim X1 As SubtitleClass = CType(x, SubtitleClass)
            Dim Y1 As SubtitleClass = CType(y, SubtitleClass)

            If X1.Index > Y1.Index Then
                Return 1
            ElseIf X1.Index = Y1.Index Then
                Return 0
            Else
                Return -1
            End If
        End Function
    End Class

    ''' <summary>
    ''' Probe comparer for GetSubtitleIndex: ArrayList.BinarySearch passes the list element as x and
    ''' the probe, whose StartPosition holds the searched time, as y. It reports a match when the
    ''' element's span covers that time, so the search depends on entries sorted by start and not
    ''' overlapping.
    ''' </summary>
    <Serializable()> Private Class SearchComparer
        Implements IComparer
        Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim X1 As SubtitleClass = CType(x, SubtitleClass)
            Dim Y1 As SubtitleClass = CType(y, SubtitleClass)

            ' Element starts after the time: it lies to the right of the probe.
            If X1.StartPosition > Y1.StartPosition Then
                Return 1
            ElseIf X1.StartPosition <= Y1.StartPosition And X1.EndPosition >= Y1.StartPosition Then
                Return 0
            Else
                ' Element ended before the time, so the search moves right.
                Return -1
            End If
        End Function
    End Class

    ''' <summary>
    ''' Shared by every instance and not copied by Clone; CreateSubtitlesFile divides positions by
    ''' it when writing the brace format.
    ''' </summary>
    Public Shared SubsRate As Double = 25.0
    Private m_subtitles As ArrayList
    Private m_subtitleType As SubtitleType
    Private m_fullfileName As String
    Private m_fileName As String
    Private m_fileNameExtension As String
    Private m_path As String
    Private m_likelyVideofile As String
    Private m_likelyRenamed As String
    ''' <summary>
    ''' One instance is reused by every GetSubtitleIndex call.
    ''' </summary>
    Private m_searchComparer As SearchComparer
    ''' <summary>
    ''' Set for the length of one FindTheCurrentSubtitle call, so a call that overlaps it returns at
    ''' once.
    ''' </summary>
    Private m_nowSearching As Boolean = False
    ''' <summary>
    ''' Counts calls skipped while m_nowSearching was set; past 50 the flag is forced clear.
    ''' </summary>
    Private m_nowSearching_counter As Integer = 0
    ''' <summary>
    ''' Keyed by Errors values and seeded with six keys in New. IncreaseErrorCount on an unseeded
    ''' key reads Nothing, which converts to 0, and stores 1 under that key, but getAllErrors sums
    ''' only the six seeded keys.
    ''' </summary>
    Private m_ErrorsCounts As New Hashtable
    ''' <summary>
    ''' True after construction and after each load; only CreateSubtitlesFile sets it False
    ''' internally.
    ''' </summary>
    Private m_FileNotSaved As Boolean
    Private m_OriginalFileData As String
    ''' <summary>
    ''' Written only by setGaps and read by GapsCount.
    ''' </summary>
    Private m_gapsCount As Integer
    ''' <summary>
    ''' Season and episode are -1 when no name is set.
    ''' </summary>
    Private m_season As Integer
    Private m_episode As Integer

    ''' <summary>
    ''' Cache for GetSubtitleIndex: the last entry found, its list position and its start time. A
    ''' failed search clears CurrentSubtitle but keeps the position and start.
    ''' </summary>
    Public CurrentSubtitle As SubtitleClass = Nothing
    Public CurrentPosSubtitle As Integer = 0
    Public PrePosSubtitle As Integer = 0
    Public PreSubtitleStart As Integer = 0
    Public StartSelectedIndex As Integer = 0
    Public EndSelectedIndex As Integer = 0

    ''' <summary>
    ''' The six error counters must exist before IncreaseErrorCount or getAllErrors run.
    ''' </summary>
    Public Sub New()
        m_subtitles = New ArrayList
        m_searchComparer = New SearchComparer
        m_ErrorsCounts.Add(Errors.EmptySubtitle, 0)
        m_ErrorsCounts.Add(Errors.InvalidSubtitle, 0)
        m_ErrorsCounts.Add(Errors.LargeSub, 0)
        m_ErrorsCounts.Add(Errors.OverlapingSub, 0)
        m_ErrorsCounts.Add(Errors.SmallDuration, 0)
        m_ErrorsCounts.Add(Errors.OutOfVideoDuration, 0)
        m_FileNotSaved = True
        m_OriginalFileData = ""
    End Sub

    ''' <summary>
    ''' Only the six seeded keys are zeroed; a key that IncreaseErrorCount added for another code
    ''' keeps its count.
    ''' </summary>
    Public Sub clearErrors()
        m_ErrorsCounts(Errors.EmptySubtitle) = 0
        m_ErrorsCounts(Errors.InvalidSubtitle) = 0
        m_ErrorsCounts(Errors.LargeSub) = 0
        m_ErrorsCounts(Errors.OverlapingSub) = 0
        m_ErrorsCounts(Errors.SmallDuration) = 0
        m_ErrorsCounts(Errors.OutOfVideoDuration) = 0
    End Sub

    Public Sub IncreaseErrorCount(ByVal errorCode As Errors)
        Dim count As Integer = CType(m_ErrorsCounts(errorCode), Integer)
        m_ErrorsCounts(errorCode) = count + 1
    End Sub

    Public Function getErrorCount(ByVal errorCode As Errors) As Integer
        Return CType(m_ErrorsCounts(errorCode), Integer)
    End Function

    Public Function getAllErrors() As Integer
        Return CInt(m_ErrorsCounts(Errors.EmptySubtitle)) + _
                         CInt(m_ErrorsCounts(Errors.InvalidSubtitle)) + _
                         CInt(m_ErrorsCounts(Errors.LargeSub)) + _
                         CInt(m_ErrorsCounts(Errors.OverlapingSub)) + _
                         CInt(m_ErrorsCounts(Errors.SmallDuration)) + _
                         CInt(m_ErrorsCounts(Errors.OutOfVideoDuration))
    End Function

    ''' <summary>
    ''' Linear scan from index + 1. When nothing is found the same index comes back, so a caller
    ''' sees no move rather than a failure; e.g. index 3 with errors only at 1 returns 3. An index
    ''' of -1 starts the scan at position 0.
    ''' </summary>
    Public Function GetNextError(ByVal index As Integer) As Integer
        For i As Integer = index + 1 To Count - 1
            If Subtitle(i).ErrorCode <> Errors.NoError Then
                Return i
            End If
        Next
        Return index
    End Function

    ''' <summary>
    ''' Mirror of GetNextError scanning toward position 0; returns index when no earlier entry has
    ''' an error.
    ''' </summary>
    Public Function GetPreviousError(ByVal index As Integer) As Integer
        For i As Integer = index - 1 To 0 Step -1
            If Subtitle(i).ErrorCode <> Errors.NoError Then
                Return i
            End If
        Next
        Return index
    End Function

    ''' <summary>
    ''' Reads the HasGap flags, which are current only as of the last setGaps call; returns index
    ''' when no later gap exists.
    ''' </summary>
    Public Function GetNextGap(ByVal index As Integer) As Integer
        For i As Integer = index + 1 To Count - 1
            If Subtitle(i).HasGap Then
                Return i
            End If
        Next
        Return index
    End Function

    ''' <summary>
    ''' Mirror of GetNextGap toward position 0.
    ''' </summary>
    Public Function GetPreviousGap(ByVal index As Integer) As Integer
        For i As Integer = index - 1 To 0 Step -1
            If Subtitle(i).HasGap Then
                Return i
            End If
        Next
        Return index
    End Function

    ''' <summary>
    ''' Codes that have no case here, including any added later, read as "Unknown Error".
    ''' </summary>
    Public Shared Function ErrorDescription(ByVal ErrorCode As Errors) As String
        Select Case ErrorCode
            Case Errors.NoError
                Return ""
            Case Errors.LargeSub
                Return "Large subtitle"
            Case Errors.OverlapingSub
                Return "Subtitle overlaps with the next or the previous one"
            Case Errors.SmallDuration
                Return "Subtitle has small duration"
            Case Errors.EmptySubtitle
                Return "Empty Subtitle"
            Case Errors.InvalidSubtitle
                Return "Invalid Subtitle"
            Case Errors.OutOfVideoDuration
                Return "Out of video duration"
            Case Else
                Return "Unknown Error"
        End Select
    End Function

    Public Property FullFileName() As String
        Get
            Return m_fullfileName
        End Get
        Set(ByVal Value As String)
            ' Derived fields are cleared first, so an empty name leaves them blank and keeps the
            ' previous subtitle type. An unsupported extension throws after the name has already
            ' been stored.
            ' Callers join folder and name with "\"; it becomes the separator of the system.
            m_fullfileName = Value.Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
            m_fileName = ""
            m_fileNameExtension = ""
            m_path = ""
            m_likelyVideofile = ""
            m_season = -1
            m_episode = -1

            If m_fullfileName.Trim = "" Then Return

            ' The extension test ignores case, so "A.SRT" and "a.srt" both give srt.
            If m_fullfileName.ToUpper.EndsWith(".SRT") Then
                m_subtitleType = SubtitleType.srt
            ElseIf m_fullfileName.ToUpper.EndsWith(".SUB") Then
                m_subtitleType = SubtitleType.sub
            Else
                Throw New Exception("Invalid file type. Files must end to .srt or .sub")
            End If
            ' FileInfo only splits the path here; Name, Extension and DirectoryName come from the
            ' string.
            Dim fi As New FileInfo(m_fullfileName)

            m_fileName = fi.Name
            ' The stored extension has no dot, e.g. "srt"; FileNameWithoutExtension relies on
            ' this.
            m_fileNameExtension = fi.Extension.Replace(".", "")
            m_path = fi.DirectoryName

            m_season = HelpClass.getSeason(m_fileName)
            m_episode = HelpClass.getEpisode(m_fileName)

            ' Must run last: getLikelyVideofile reads m_path, m_season and m_episode, and it lists
            ' the folder on disk, so each assignment of a name touches the file system.
            m_likelyVideofile = getLikelyVideofile()
        End Set
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return m_fileName
        End Get
    End Property

    Public ReadOnly Property FileNameExtension() As String
        Get
            Return m_fileNameExtension
        End Get
    End Property

    ''' <summary>
    ''' Replace drops every occurrence of "." plus the extension, not only the trailing one:
    ''' "a.srt.old.srt" gives "a.old".
    ''' </summary>
    Public ReadOnly Property FileNameWithoutExtension() As String
        Get
            Return m_fileName.Replace("." + m_fileNameExtension, "")
        End Get
    End Property

    Public ReadOnly Property Season() As Integer
        Get
            Return m_season
        End Get
    End Property

    Public ReadOnly Property Episode() As Integer
        Get
            Return m_episode
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            Return m_path
        End Get
    End Property

    Public Property FileNotSaved() As Boolean
        Get
            Return m_FileNotSaved
        End Get
        Set(ByVal Value As Boolean)
            m_FileNotSaved = Value
        End Set
    End Property

    ''' <summary>
    ''' Scores each video file in the subtitle's folder. Every equal word pair scores one point
    ''' (case-insensitive, only for words HelpClass.IsNotBadWord accepts), so repeated words count
    ''' more than once; a matching season and episode adds 5. Ties go to the first file found, and
    ''' when no file scores above 0 the result is "". Only the file name is returned, not the path.
    ''' </summary>
    Private Function getLikelyVideofile() As String
        Dim point As Integer
        'we check in the current folder which file can be the suitable video file for this subtitle file
        Dim dir As IO.DirectoryInfo = New IO.DirectoryInfo(Path)
        Dim files() As IO.FileInfo

        Dim words() As String = FileNameWithoutExtension.Split(HelpClass.Separators)
        Dim tmp() As String

        files = dir.GetFiles
        Dim tmpFilename As String = ""
        Dim maxPoints As Integer = 0
        For index As Integer = 0 To files.Count - 1
            point = 0 'we give points

            ' Extensions compare in upper case; files of any other type get no score at all.
            If (files(index).Extension.ToUpper = ".AVI") Or _
                (files(index).Extension.ToUpper = ".MPG") Or _
                (files(index).Extension.ToUpper = ".WMV") Or _
                (files(index).Extension.ToUpper = ".MPEG") Or _
                (files(index).Extension.ToUpper = ".MKV") Or _
                (files(index).Extension.ToUpper = ".DIVX") Or _
                files(index).Extension.ToUpper = ".DVX" Or _
                files(index).Extension.ToUpper = ".VOB" Or _
                 files(index).Extension.ToUpper = ".MQV" Or _
                 files(index).Extension.ToUpper = ".MP4" Or _
                 files(index).Extension.ToUpper = ".MP4V" Or _
                 files(index).Extension.ToUpper = ".MP2V" Or _
                 files(index).Extension.ToUpper = ".M2TS" Or _
                 files(index).Extension.ToUpper = ".MTS" Or _
                 files(index).Extension.ToUpper = ".BIN" Or _
                 files(index).Extension.ToUpper = ".BSF" Then

                ' The extension is removed wherever it occurs in the name before the name is split
                ' into words.
                tmp = files(index).Name.Replace(files(index).Extension, "").Split(HelpClass.Separators)
                For i As Integer = 0 To words.Count - 1
                    For j As Integer = 0 To tmp.Count - 1
                        If words(i).Trim.ToUpper = tmp(j).Trim.ToUpper And _
                            HelpClass.IsNotBadWord(words(i).Trim) Then
                            point = point + 1
                        End If
                    Next
                Next

                ' The +5 bonus needs both numbers parsed from the subtitle name; the video's
                ' numbers come from its full path.
                If m_season <> -1 And m_episode <> -1 Then
                    If m_episode = HelpClass.getEpisode(files(index).FullName) And _
                        m_season = HelpClass.getSeason(files(index).FullName) Then
                        point = point + 5
                    End If
                End If

                If point > maxPoints Then
                    tmpFilename = files(index).Name
                    maxPoints = point
                End If
            End If
        Next
        Return tmpFilename
    End Function

    Public ReadOnly Property LikelyVideofile() As String
        Get
            Return m_likelyVideofile
        End Get
    End Property
    Public Property LikelyRenamed() As String
        Get
            Return m_likelyRenamed
        End Get
        Set(ByVal Value As String)
            m_likelyRenamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is stored as "", so callers can compare against "" without a null check.
    ''' </summary>
    Public Property OriginalFileData() As String
        Get
            Return m_OriginalFileData
        End Get
        Set(ByVal Value As String)
            m_OriginalFileData = Value
            If m_OriginalFileData Is Nothing Then
                m_OriginalFileData = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Passing text skips the disk; an empty argument reads the whole file at m_fullfileName with
    ''' the configured read encoding. An empty file therefore leaves "" stored and loads no entries.
    ''' </summary>
    Public Sub OpenFileAndStore(Optional ByVal contents As String = "")
        m_OriginalFileData = contents
        If m_OriginalFileData = "" Then
            Dim reader As StreamReader = New StreamReader(m_fullfileName, Settings.SettingsClass.EncodingRead)
            m_OriginalFileData = reader.ReadToEnd
            reader.DiscardBufferedData()
            reader.Close()
            reader = StreamReader.Null
            reader.Dispose()
            reader = Nothing
        End If

        LoadDataFromFile(m_OriginalFileData)
    End Sub

    ''' <summary>
    ''' Replaces the whole list. The parser follows m_subtitleType, which FullFileName set, so the
    ''' name must be assigned first.
    ''' </summary>
    Public Sub LoadDataFromFile(ByVal data As String)
        Dim index As Integer
        ' CRLF, a bare line feed and a bare carriage return each end a line, whatever the system's
        ' own line end is.
        Dim allLines() As String = data.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
        Dim subLines As String
        m_subtitles.Clear()

        Select Case m_subtitleType
            Case SubtitleType.srt
                Dim id As Integer = 1 'we use this id, to check that the readed subtitle is one of the correct.
                ' Each outer pass gathers one block of non-blank lines, then steps past the blank
                ' line that ended it.
                While index < allLines.Length
                    subLines = ""
                    ' When the last block has no trailing blank line, index runs past the array
                    ' and allLines(index) throws; the catch keeps the lines gathered so far, so
                    ' that block still loads.
                    Try
                        While allLines(index).Trim <> ""
                            If index < allLines.Length Then
                                If subLines <> "" Then
                                    subLines = subLines + Environment.NewLine
                                End If
                                subLines = subLines + allLines(index).Trim
                            End If
                            index = index + 1
                        End While
                    Catch e As Exception
                    End Try
                    Dim lines() As String = subLines.Split(New [Char]() {Environment.NewLine})
                    ' A block is kept only with more than two lines and a numeric first line. id
                    ' counts accepted blocks from 1, e.g. the third accepted block gets 3 whatever
                    ' number the file gave it.
                    If lines.Length > 2 Then
                        If HelpClass.isInteger(lines(0)) Then
                            m_subtitles.Add(New SubtitleClass(lines, id))
                            id += 1
                        End If
                    End If
                    ' Extra blank lines produce empty blocks, which the length test above rejects.
                    index += 1
                End While
            Case SubtitleType.sub
                For i As Integer = 0 To allLines.Count - 1
                    If allLines(i).Trim <> "" Then m_subtitles.Add(New SubtitleClass(allLines(i), i + 1))
                Next
        End Select
        ' A freshly loaded list still counts as unsaved.
        m_FileNotSaved = True
    End Sub

    Public Sub CreateSubtitlesFile(ByVal filename As String)
        Dim current As SubtitleClass
        Dim str1 As New System.Text.StringBuilder
        ' An ".srt" ending, in any case, gives SRT output. Every other name is written in the brace
        ' format.
        If filename.ToUpper.EndsWith(".SRT") Then
            ' Each SRT block is: index, time line, up to two text lines, then a blank line between
            ' blocks but not after the last.
            For index As Integer = 0 To m_subtitles.Count - 1
                current = Subtitle(index)
                str1.Append(current.Index)
                str1.Append(ControlChars.CrLf)
                '00:02:19,960 --> 00: 02: 21,400
                str1.Append(current.StartDateTime.ToString("HH:mm:ss,fff"))
                str1.Append(" --> ")
                str1.Append(current.EndDateTime.ToString("HH:mm:ss,fff"))
                str1.Append(ControlChars.CrLf)
                ' Blank text lines are left out, so a block may have zero, one or two text lines.
                If current.Line1.Trim <> "" Then
                    str1.Append(current.Line1)
                    str1.Append(ControlChars.CrLf)
                End If
                If current.Line2.Trim <> "" Then
                    str1.Append(current.Line2)
                    str1.Append(ControlChars.CrLf)
                End If
                If index < m_subtitles.Count - 1 Then str1.Append(ControlChars.CrLf)
            Next index
        Else
            For index As Integer = 0 To m_subtitles.Count - 1
                current = Subtitle(index)
                ' Positions are divided by SubsRate and rounded by CInt, half to even: 1012 / 25 =
                ' 40.48 gives 40 and 1013 / 25 = 40.52 gives 41. The two lines are joined with "|"
                ' even when Line2 is empty.
                str1.Append("{" & CInt(current.StartPosition / SubsRate) & "}{" & CInt(current.EndPosition / SubsRate) & "}" & current.Line1 & "|" & current.Line2)
                str1.Append(ControlChars.CrLf)
            Next index
        End If

        ' Both formats end with one more CRLF.
        str1.Append(ControlChars.CrLf)
        ' False overwrites any existing file.
        Dim writer As New StreamWriter(filename, False, Settings.SettingsClass.EncodingWrite)
        writer.Write(str1.ToString)
        writer.Close()
        writer = StreamWriter.Null
        writer.Dispose()
        writer = Nothing
        ' Reached only if the write did not throw, so a failed save leaves the unsaved flag set.
        m_FileNotSaved = False
        ' The message names the FileName property, which comes from FullFileName and not from the
        ' filename argument.
        MessageBox.Show("The file '" & FileName & "' saved successfully.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Function RenameFile(ByVal newFilename As String) As Boolean
        'old name
        If FullFileName Is Nothing OrElse FullFileName = "" Then
            Return True
        End If
        ' No name, or the same name, counts as success without touching the disk.
        If newFilename = FullFileName Then
            Return True
        End If

        Dim n1 As FileInfo = New FileInfo(FullFileName)
        Dim n2 As FileInfo = New FileInfo(newFilename)
        Try
            ' FileInfo.MoveTo fails when the target exists, so an existing file at newFilename is
            ' deleted first, unless it is the source itself under another letter case.
            If n2.Exists AndAlso Not String.Equals(n1.FullName, n2.FullName, StringComparison.OrdinalIgnoreCase) Then n2.Delete()
            ' A source missing on disk is not an error; only the stored name changes.
            If n1.Exists Then n1.MoveTo(newFilename)
            ' The setter re-derives type, season, episode and likely video; any exception from it
            ' or from the file steps is shown in a message box and gives False.
            FullFileName = newFilename
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Renaming Subtitles File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            n1 = Nothing
            n2 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' This is the live list itself, so changes made through it change this object.
    ''' </summary>
    Public ReadOnly Property SubtitlesList() As ArrayList
        Get
            Return m_subtitles
        End Get
    End Property

    ''' <summary>
    ''' AddSRT and AddSUB append without renumbering or sorting.
    ''' </summary>
    Public Sub AddSRT(ByVal Lines() As String, ByVal expectedIndex As Integer)
        m_subtitles.Add(New SubtitleClass(Lines, expectedIndex))
    End Sub

    Public Sub AddSUB(ByVal Line As String, ByVal Index As Integer)
        m_subtitles.Add(New SubtitleClass(Line, Index))
    End Sub

    ''' <summary>
    ''' The caller's Index is overwritten with the 1-based position the entry takes.
    ''' </summary>
    Public Sub AddSubtitle(ByVal subtitle As SubtitleClass)
        Dim index As Integer
        index = Count + 1
        subtitle.Index = index
        m_subtitles.Add(subtitle)
    End Sub

    ''' <summary>
    ''' Any exception on read, e.g. Subtitle(Count), yields Nothing, so loops that run past the end
    ''' get Nothing instead of an error; a write to a bad index still throws.
    ''' </summary>
    Default Public Property Subtitle(ByVal index As Integer) As SubtitleClass
        Get
            Try
                Return CType(m_subtitles.Item(index), SubtitleClass)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As SubtitleClass)
            m_subtitles.Item(index) = Value
        End Set
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return m_subtitles.Count
        End Get
    End Property

    ''' <summary>
    ''' ArrayList.Sort is not stable, so entries with equal Index may end in any order.
    ''' </summary>
    Public Sub SortSubs()
        'sort the m_subtitles by its subtitle index
        m_subtitles.Sort(New SortingComparer)
    End Sub

    Public Sub ClearSubs()
        m_subtitles.Clear()
    End Sub

    ''' <summary>
    ''' The guard makes an overlapping call return at once; after 51 skipped calls the flag is
    ''' cleared, which also recovers if GetSubtitleIndex threw and left it set.
    ''' </summary>
    Public Sub FindTheCurrentSubtitle(ByVal curTime As Integer)
        If m_nowSearching Then
            m_nowSearching_counter = m_nowSearching_counter + 1
            If m_nowSearching_counter > 50 Then
                m_nowSearching_counter = 0
                m_nowSearching = False
            End If
            Return
        End If
        m_nowSearching = True

        Dim index As Integer = GetSubtitleIndex(curTime)
        ' On a miss the cached position and start stay, so the next search still starts near the
        ' last hit.
        If index < 0 Then
            CurrentSubtitle = Nothing
        Else
            CurrentSubtitle = CType(m_subtitles.Item(index), SubtitleClass)
            PrePosSubtitle = index
            PreSubtitleStart = CType(CurrentSubtitle.StartPosition, Integer)
        End If

        m_nowSearching = False
    End Sub

    ''' <summary>
    ''' Returns the list position of the entry covering curTime, or a negative number (the
    ''' complement of the insertion point) when none covers it. The cached entry is tried first,
    ''' then a binary search over a narrowed range.
    ''' </summary>
    Public Function GetSubtitleIndex(ByVal curTime As Integer) As Integer
        If CurrentSubtitle IsNot Nothing Then
            If CurrentSubtitle.StartPosition <= curTime And CurrentSubtitle.EndPosition >= curTime Then
                Return PrePosSubtitle
            End If
        End If
        Dim subL As SubtitleClass = New SubtitleClass
        Dim index As Integer
        Dim Length As Integer
        subL.StartPosition = curTime
        ' Example with 100 entries, PrePosSubtitle 40 and PreSubtitleStart 60000: a time of 62000
        ' searches positions 40..49; a time of 70000 gives a length of 59, which the test below
        ' widens to 60 so positions 40..99 are searched.
        If curTime >= PreSubtitleStart Then
            index = PrePosSubtitle
            Length = m_subtitles.Count - index - 1
            If curTime - PreSubtitleStart < 5000 Then
                Length = 10
                If index + Length > m_subtitles.Count - 1 Then Length = m_subtitles.Count - index - 1
            End If
        Else
            ' A time before the cached start searches only the positions ahead of the cached one.
            index = 0
            Length = PrePosSubtitle
        End If
        ' A range that reaches within two of the end is stretched to the end. For an empty list
        ' the length becomes 0 and the search returns -1.
        If index + Length >= m_subtitles.Count - 2 Then Length = m_subtitles.Count - index
        Return m_subtitles.BinarySearch(index, Length, subL, m_searchComparer)
    End Function

    ''' <summary>
    ''' Shifts every entry from startposition to the end by change. Positive changes are never
    ''' clamped; negative ones are limited per entry.
    ''' </summary>
    Public Sub MoveSubsUpOrDown(ByVal change As Integer, ByVal startposition As Integer)

        Dim realChange As Integer
        For i As Integer = startposition To m_subtitles.Count - 1
            realChange = change
            ' Start is kept at 1 or more. The second clamp, when it applies, overrides the first
            ' and leaves the start 1 past the previous end, which an earlier pass has already
            ' moved. Example: previous end 5000, start 5200, change -500 gives -199, so the start
            ' becomes 5001.
            If change < 0 Then
                'don't move subtitle to be negative
                If Subtitle(i).StartPosition + change < 0 Then realChange = -Subtitle(i).StartPosition + 1

                'don't move it more than the previous end!
                If i > 0 AndAlso Subtitle(i).StartPosition + change < Subtitle(i - 1).EndPosition Then _
                    realChange = Subtitle(i - 1).EndPosition - Subtitle(i).StartPosition + 1
            End If

            Subtitle(i).StartPosition = Subtitle(i).StartPosition + realChange
            Subtitle(i).EndPosition = Subtitle(i).EndPosition + realChange
        Next
    End Sub

    ''' <summary>
    ''' The shift grows along the list: with change 100 from position 5, entry 5 moves 100, entry 6
    ''' moves 200 and entry 7 moves 300. inc still grows when a clamp cuts the move short.
    ''' </summary>
    Public Sub MoveSubRelatively(ByVal change As Integer, ByVal startposition As Integer)
        Dim inc As Integer = 1
        Dim realChange As Integer

        If change >= 0 Then
            For i As Integer = startposition To m_subtitles.Count - 1
                Subtitle(i).StartPosition = Subtitle(i).StartPosition + change * inc
                Subtitle(i).EndPosition = Subtitle(i).EndPosition + change * inc
                inc += 1
            Next
        Else
            For i As Integer = startposition To m_subtitles.Count - 1

                'don't move it more than the previous end!

                If i > 0 AndAlso Subtitle(i).StartPosition + change * inc < Subtitle(i - 1).EndPosition Then
                    ' When the full move would pass the previous end, the start lands on that end.
                    ' Example: previous end 5000, start 5300, change*inc -500 gives realChange
                    ' -300 and a start of 5000.
                    realChange = Subtitle(i).StartPosition - Subtitle(i - 1).EndPosition
                    If realChange > 0 Then realChange = -realChange
                Else
                    realChange = change * inc
                End If

                'don't move subtitle to be negative
                If Subtitle(i).StartPosition + realChange < 0 Then realChange = -Subtitle(i).StartPosition

                ' A start that would go below 0 is set to exactly 0.
                Subtitle(i).StartPosition = Subtitle(i).StartPosition + realChange
                Subtitle(i).EndPosition = Subtitle(i).EndPosition + realChange
                inc += 1
            Next
        End If

    End Sub

    ''' <summary>
    ''' Only the time of day counts: 1:02:03.456 becomes 3723456. Every entry from startposition
    ''' keeps its spacing, and nothing is clamped.
    ''' </summary>
    Public Sub ChangeStart(ByVal newStart As DateTime, ByVal startposition As Integer)
        Dim newStarting As Integer
        Dim change As Integer
        newStarting = newStart.Hour * 3600000 + newStart.Minute * 60000 + newStart.Second * 1000 + newStart.Millisecond
        change = CType(newStarting - Subtitle(startposition).StartPosition, Integer)
        For i As Integer = startposition To m_subtitles.Count - 1
            Subtitle(i).StartPosition = Subtitle(i).StartPosition + change
            Subtitle(i).EndPosition = Subtitle(i).EndPosition + change
        Next
    End Sub

    ''' <summary>
    ''' Negative indexes do nothing; an index past the end of Rates throws. Example: 25000 with
    ''' rates 25 to 24 gives 25000 * 24 / 25 = 24000, and Convert.ToInt32 rounds half to even.
    ''' </summary>
    Public Sub Resynch(ByVal fromRateIndex As Integer, ByVal toRateIndex As Integer)

        If fromRateIndex < 0 Or toRateIndex < 0 Then Return
        Dim fromRate As Double = Rates(fromRateIndex)
        Dim toRate As Double = Rates(toRateIndex)

        For i As Integer = 0 To m_subtitles.Count - 1
            Subtitle(i).StartPosition = Convert.ToInt32(Subtitle(i).StartPosition * toRate / fromRate)
            Subtitle(i).EndPosition = Convert.ToInt32(Subtitle(i).EndPosition * toRate / fromRate)
        Next
    End Sub

    ''' <summary>
    ''' fromRate must be nonzero; a zero gives an infinite or NaN product, and Convert.ToInt32
    ''' throws OverflowException.
    ''' </summary>
    Public Sub Resynch(ByVal fromRate As Double, ByVal toRate As Double)
        For i As Integer = 0 To m_subtitles.Count - 1
            Subtitle(i).StartPosition = Convert.ToInt32(Subtitle(i).StartPosition * toRate / fromRate)
            Subtitle(i).EndPosition = Convert.ToInt32(Subtitle(i).EndPosition * toRate / fromRate)
        Next
    End Sub

    ''' <summary>
    ''' Scales every position by expected / current start of the chosen entry: a start of 20000
    ''' expected at 21000 gives 1.05, so 40000 becomes 42000. The chosen entry must not start at 0,
    ''' or the ratio is infinite and the conversion throws.
    ''' </summary>
    Public Sub ResynchByASub(ByVal subIndex1 As Integer, ByVal expectedStartingPoint1 As Integer)
        If subIndex1 < 0 Or subIndex1 > m_subtitles.Count - 1 Then Return
        If expectedStartingPoint1 = 0 Then Return

        Dim rateChange As Double = expectedStartingPoint1 / Subtitle(subIndex1).StartPosition
        For i As Integer = 0 To m_subtitles.Count - 1
            Subtitle(i).StartPosition = Convert.ToInt32(Subtitle(i).StartPosition * rateChange)
            Subtitle(i).EndPosition = Convert.ToInt32(Subtitle(i).EndPosition * rateChange)
        Next
    End Sub

    Public Sub ResynchByASub(ByVal subIndex1 As Integer, ByVal expectedStartingPoint1 As Integer, _
                                        ByVal subIndex2 As Integer, ByVal expectedStartingPoint2 As Integer, _
                                        ByVal subIndex3 As Integer, ByVal expectedStartingPoint3 As Integer)
        ' Any index out of range or any zero target shows a message and leaves the list unchanged.
        If subIndex1 < 0 Or subIndex1 > m_subtitles.Count - 1 Or expectedStartingPoint1 = 0 Or _
           subIndex2 < 0 Or subIndex2 > m_subtitles.Count - 1 Or expectedStartingPoint2 = 0 Or _
            subIndex3 < 0 Or subIndex3 > m_subtitles.Count - 1 Or expectedStartingPoint3 = 0 Then
            MessageBox.Show("Wrong Input Data", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim rateChange As Double
        Dim rateChangeInitial As Double
        Dim rateChange1 As Double
        Dim rateChange2 As Double
        Dim rateChange3 As Double
        Dim result As String = ""
        Dim difference As Double = 50000
        For i As Integer = 0 To Rates.Length - 1
            For j As Integer = 0 To Rates.Length - 1
                If i <> j AndAlso _
                    Math.Abs(Subtitle(subIndex1).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint1) < difference Then
                    difference = Math.Abs(Subtitle(subIndex1).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint1)
                    rateChange1 = Rates(i)
                    rateChangeInitial = Rates(j)
                End If
            Next
        Next
        difference = 50000
        For i As Integer = 0 To Rates.Length - 1
            For j As Integer = 0 To Rates.Length - 1
                If i <> j AndAlso _
                    Math.Abs(Subtitle(subIndex2).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint2) < difference Then
                    difference = Math.Abs(Subtitle(subIndex2).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint2)
                    rateChange2 = Rates(i)
                End If
            Next
        Next

        difference = 50000
        For i As Integer = 0 To Rates.Length - 1
            For j As Integer = 0 To Rates.Length - 1
                If i <> j AndAlso _
                    Math.Abs(Subtitle(subIndex3).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint3) < difference Then
                    difference = Math.Abs(Subtitle(subIndex3).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint3)
                    rateChange3 = Rates(i)
                End If
            Next
        Next
        difference = 5000
        ' The mean of the three anchors' expected / current ratios; the scale applied is the
        ' Rates(i) / Rates(j) pair closest to this mean.
        Dim initial As Double = (expectedStartingPoint1 / Subtitle(subIndex1).StartPosition + _
                        expectedStartingPoint2 / Subtitle(subIndex2).StartPosition + _
                        expectedStartingPoint3 / Subtitle(subIndex3).StartPosition) / 3
        ' i <> j and no repeated values mean a ratio of 1 is never picked. With strict < the first
        ' pair found wins a tie. Example: a mean of 1.04 picks 25 / 24 (about 1.0417), and the
        ' message reports 24 to 25.
        For i As Integer = 0 To Rates.Length - 1
            For j As Integer = 0 To Rates.Length - 1
                If i <> j AndAlso (difference > Math.Abs(Rates(i) / Rates(j) - initial)) Then
                    rateChange = Rates(i) / Rates(j)
                    difference = Math.Abs(rateChange - initial)
                    result = "Subtitles converted from rate " & Rates(j).ToString & " to rate " & Rates(i).ToString & "."
                End If
            Next
        Next

        For i As Integer = 0 To m_subtitles.Count - 1
            Subtitle(i).StartPosition = Convert.ToInt32(Subtitle(i).StartPosition * rateChange)
            Subtitle(i).EndPosition = Convert.ToInt32(Subtitle(i).EndPosition * rateChange)
        Next
        MessageBox.Show(result, "Manual Synch", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Tries every pair, i = j included, for the position * Rates(j) / Rates(i) nearest the
    ''' expected start, so the outputs fit Resynch(FrameFrom, FrameTo). Both stay 0 when no pair
    ''' comes within 50000 of it.
    ''' </summary>
    Public Sub SuggestFrameChange(ByVal subIndex1 As Integer, ByVal expectedStartingPoint1 As Integer, _
                                    ByRef FrameFrom As Double, ByRef FrameTo As Double)
        FrameFrom = 0
        FrameTo = 0
        Dim result As String = ""
        Dim difference As Double = 50000
        Try
            For i As Integer = 0 To Rates.Length - 1
                For j As Integer = 0 To Rates.Length - 1
                    If Math.Abs(Subtitle(subIndex1).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint1) < difference Then
                        difference = Math.Abs(Subtitle(subIndex1).StartPosition * Rates(j) / Rates(i) - expectedStartingPoint1)
                        FrameFrom = Rates(i)
                        FrameTo = Rates(j)
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lengthens each end by value; the last entry is not touched because it has no next entry to
    ''' check. Zero and negative values do nothing.
    ''' </summary>
    Public Sub ExtendSubtitles(ByVal value As Integer)
        If value <= 0 Then Return

        For i As Integer = 0 To m_subtitles.Count - 1
            If i < m_subtitles.Count - 1 Then
                ' Example: value 500, end 3000, next start 3200 gives 3500, which passes 3200, so
                ' the end becomes 3199. If the next entry starts at or before this one, the full
                ' value is added.
                If Subtitle(i).EndPosition + value > Subtitle(i + 1).StartPosition And Subtitle(i + 1).StartPosition > Subtitle(i).StartPosition Then
                    Subtitle(i).EndPosition = Subtitle(i + 1).StartPosition - 1
                Else
                    Subtitle(i).EndPosition = Subtitle(i).EndPosition + value
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Inserts a placeholder at index, fits it into the gap and renumbers the entries after it so
    ''' that Index stays the 1-based position.
    ''' </summary>
    Public Sub InsertNewSub(ByVal index As Integer)
        m_subtitles.Insert(index, New SubtitleClass())
        Subtitle(index).Index = index + 1
        Subtitle(index).Line1 = "<New Subtitle>"
        Subtitle(index).Line2 = ""
        ' At the front the entry spans 0 to the next start - 1, or 0..1000 when it is alone.
        If index = 0 Then
            Subtitle(index).StartPosition = 0
            Subtitle(index).StartPosition = 0
            If m_subtitles.Count > 1 Then
                Subtitle(index).EndPosition = Subtitle(1).StartPosition - 1
            Else
                Subtitle(index).EndPosition = 1000
            End If
        Else
            ' In the middle it fills the gap: previous end 5000 and next start 7000 give
            ' 5001..6999. Appended at the end it lasts 1 unit.
            Subtitle(index).StartPosition = Subtitle(index - 1).EndPosition + 1
            If index = m_subtitles.Count - 1 Then
                Subtitle(index).EndPosition = Subtitle(index).StartPosition + 1
            Else
                Subtitle(index).EndPosition = Subtitle(index + 1).StartPosition - 1
            End If
            ' With no room left, e.g. a next start of 5001, the end becomes start + 1 and overlaps
            ' the next entry.
            If Subtitle(index).EndPosition <= Subtitle(index).StartPosition Then Subtitle(index).EndPosition = Subtitle(index).StartPosition + 1
        End If

        For i As Integer = index + 1 To m_subtitles.Count - 1
            Subtitle(i).Index = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Entries after the removed one are renumbered so that Index stays position + 1.
    ''' </summary>
    Public Sub DeleteSub(ByVal index As Integer)
        m_subtitles.RemoveAt(index)
        For i As Integer = index To m_subtitles.Count - 1
            Subtitle(i).Index = i + 1
        Next
    End Sub

    Friend ReadOnly Property NumberOfLargeSubtitles() As Integer
        Get
            Dim count As Integer = 0
            For i As Integer = 0 To m_subtitles.Count - 1
                If Subtitle(i).IsLarge Then
                    count += 1
                End If
            Next
            Return count
        End Get
    End Property

    ''' <summary>
    ''' For entries IsLarge reports, the two lines are joined with a space and split again near the
    ''' middle. Entries whose second line starts with "-" are skipped.
    ''' </summary>
    Public Sub SplitLargeLines()
        Dim point As Integer
        Dim line1 As String
        Dim line2 As String
        Dim tmp As String
        Dim mid As Integer
        Dim tmpPoint As Integer

        Dim tolerance As Integer
        tolerance = 5 'this is how far from the center you want find the delimiter...

        For i As Integer = 0 To m_subtitles.Count - 1
            line1 = Subtitle(i).Line1.Trim
            line2 = Subtitle(i).Line2.Trim
            If line2.StartsWith("-") Then Continue For
            tmp = line1 & " " & line2
            tmp = tmp.Trim
            point = 10000 'a large number, we ll minimize it later
            If Subtitle(i).IsLarge Then
                ' Example: 40 characters give mid 20 and a search from 15. A "." at 18 falls
                ' inside the window of 15 to 35, both ends excluded, and is used at once.
                mid = CInt(tmp.Length / 2)
                tmpPoint = tmp.IndexOf(".", mid - tolerance)
                If tmpPoint < mid - tolerance Then tmpPoint = 1000
                If tmpPoint < point Then point = tmpPoint

                ' Otherwise the earliest of the delimiters found at or after mid - 5, the "."
                ' included, wins. A delimiter that is not found returns -1 and becomes 1000.
                If Not (point > mid - tolerance And point < mid + 15) Then
                    tmpPoint = tmp.IndexOf(" ", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf(",", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf("-", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf(";", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf(":", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf("?", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf("!", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint

                    tmpPoint = tmp.IndexOf("|", mid - tolerance)
                    If tmpPoint < mid - tolerance Then tmpPoint = 1000
                    If tmpPoint < point Then point = tmpPoint
                End If
                ' 1000 means no delimiter: the lines stay as they are. Otherwise Line1 keeps the
                ' delimiter and Line2 gets the rest.
                If point <> 1000 Then
                    Subtitle(i).Line1 = tmp.Substring(0, point + 1).Trim
                    Subtitle(i).Line2 = tmp.Substring(point + 1).Trim
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Example: end 5000 with the next start 4900 becomes 4899. Pairs where the next entry starts
    ''' at or before this one are left alone.
    ''' </summary>
    Public Sub RepairOverlaps()
        For i As Integer = 0 To m_subtitles.Count - 2
            If Subtitle(i).EndPosition >= Subtitle(i + 1).StartPosition And _
                Subtitle(i + 1).StartPosition > Subtitle(i).StartPosition Then
                Subtitle(i).EndPosition = Subtitle(i + 1).StartPosition - 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Extends a short entry to GetMinDuration. If that runs into the next entry, the end is cut to
    ''' the next start - 1 and the start is pulled back instead.
    ''' </summary>
    Public Sub RepairSmallDurations()
        Dim availableTime As Integer
        For i As Integer = 0 To m_subtitles.Count - 1
            If Subtitle(i).HasSmallDuration Then
                Subtitle(i).EndPosition = Subtitle(i).StartPosition + Subtitle(i).GetMinDuration
                If i < m_subtitles.Count - 1 AndAlso Subtitle(i + 1).StartPosition <= Subtitle(i).EndPosition Then
                    Subtitle(i).EndPosition = Subtitle(i + 1).StartPosition - 1
                    availableTime = Subtitle(i).GetMinDuration
                    If availableTime > 0 Then
                        If i > 0 Then
                            ' Example, if GetMinDuration gives 1000: start 10000, previous end
                            ' 8000 gives 8000 < 9000, so the start becomes 9001; otherwise the
                            ' start becomes the previous end + 1.
                            If Subtitle(i - 1).EndPosition < Subtitle(i).StartPosition - availableTime Then
                                Subtitle(i).StartPosition = Subtitle(i).StartPosition - availableTime + 1
                            Else
                                Subtitle(i).StartPosition = Subtitle(i - 1).EndPosition + 1
                            End If
                        Else
                            ' The first entry moves back by the full amount, or to 1 when that
                            ' would reach 0 or below.
                            If Subtitle(i).StartPosition - availableTime > 0 Then
                                Subtitle(i).StartPosition = Subtitle(i).StartPosition - availableTime
                            Else
                                Subtitle(i).StartPosition = 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' String.Replace is case-sensitive, and an empty oldChar throws ArgumentException.
    ''' </summary>
    Public Sub Replace(ByVal oldChar As String, ByVal newChar As String)
        For i As Integer = 0 To m_subtitles.Count - 1
            Subtitle(i).Line1 = Subtitle(i).Line1.Replace(oldChar, newChar)
            Subtitle(i).Line2 = Subtitle(i).Line2.Replace(oldChar, newChar)
        Next
    End Sub

    ''' <summary>
    ''' Walks backwards so that removing an entry does not skip the next one; each DeleteSub
    ''' renumbers the tail.
    ''' </summary>
    Public Sub RemoveEmptySubtitles()
        For index As Integer = m_subtitles.Count - 1 To 0 Step -1
            If Subtitle(index).isEmpty Then DeleteSub(index)
        Next
    End Sub

    Public Sub Adjust(ByVal firstIndex As Integer, ByVal firstTime As Integer, ByVal lastIndex As Integer, ByVal lastTime As Integer)

        ' most probably all subtitles arn't just before the 1st of after the last.
        'therefore we ll make the subtitles max equal to the end of this 'adjustment'

        Dim change As Integer
        Dim newChange As Long
        ' Step one moves the whole list, entries before firstIndex included, so firstIndex starts
        ' at firstTime. MoveSubsUpOrDown clamps negative moves, so the result can differ from the
        ' exact target.
        change = firstTime - Subtitle(firstIndex).StartPosition
        MoveSubsUpOrDown(change, 0)


        ' Step two moves only the entries after lastIndex, by the gap between lastIndex and
        ' lastTime; lastIndex itself is not moved yet.
        change = lastTime - Subtitle(lastIndex).StartPosition
        MoveSubsUpOrDown(change, lastIndex + 1)

        change = lastTime - Subtitle(lastIndex).StartPosition
        ' Measured after step one. Example: first at 10000, last at 30000 and lastTime 32000 give
        ' change 2000 and an interval of 20000, so an entry at 20000 moves 1000.
        Dim TimeIntervall As Integer = Subtitle(lastIndex).StartPosition - firstTime
        Dim TimeSpent As Integer
        ' Step three moves each entry by its share of the interval; lastIndex gets the full share
        ' and lands on lastTime.
        For index As Integer = firstIndex + 1 To lastIndex
            TimeSpent = Subtitle(index).StartPosition - firstTime
            ' This / is floating division, and the result is rounded into a Long. When lastIndex >
            ' firstIndex, the last anchor must start after firstTime; a TimeIntervall of 0 gives an
            ' infinite or NaN quotient and the conversion throws OverflowException.
            newChange = TimeSpent / TimeIntervall * change
            Subtitle(index).StartPosition = Subtitle(index).StartPosition + newChange
            Subtitle(index).EndPosition = Subtitle(index).EndPosition + newChange
        Next
    End Sub

    ''' <summary>
    ''' String.IndexOf is case-sensitive. Each line counts once however often it matches, and a hit
    ''' in both lines counts 2. Positions are reported as list position + 1, not Index. An empty
    ''' search text matches every line.
    ''' </summary>
    Public Sub Search(ByVal what As String, ByRef results As String, ByRef appearance As Integer)
        appearance = 0
        results = ""
        Dim index As Integer
        For i As Integer = 0 To m_subtitles.Count - 1
            index = i + 1

            If Subtitle(i).Line1.IndexOf(what) > -1 Then
                appearance = appearance + 1
                results = results & "index " & index.ToString & ",  Line 1" & Environment.NewLine
            End If
            If Subtitle(i).Line2.IndexOf(what) > -1 Then
                appearance = appearance + 1
                results = results & "index " & index.ToString & ", Line 2" & Environment.NewLine
            End If
        Next
        results = "Found " & appearance.ToString & " items:" & Environment.NewLine & Environment.NewLine & results
    End Sub

    Public Sub setGaps()
        m_gapsCount = 0
        For i As Integer = 1 To Count - 1
            ' Example with a Gap setting of 2000: previous end 10000 and start 12500 give a gap.
            ' The first entry's flag is not changed here.
            If Subtitle(i).StartPosition - Subtitle(i - 1).EndPosition > Settings.SettingsClass.Gap Then
                Subtitle(i).HasGap = True
                m_gapsCount += 1
            Else
                Subtitle(i).HasGap = False
            End If
        Next
    End Sub

    Public Function GapsCount() As Integer
        Return m_gapsCount
    End Function

    ''' <summary>
    ''' The caller's list is sorted and extended in place. Its entries' Index picks a list position,
    ''' and their StartPosition is the target time.
    ''' </summary>
    Public Sub ManualSynch(ByVal subs As ArrayList)
        If subs.Count = 0 Then Return
        subs.Sort(New SortingComparer())
        Dim s1 As SubtitleClass = CType(subs(0), SubtitleClass)
        ' The first and last list entries are added as anchors when missing. They are the live
        ' list items, so their target is where they already are.
        If s1.Index <> 1 Then
            subs.Add(SubtitlesList(0))
            subs.Sort(New SortingComparer())
        End If

        s1 = CType(subs(subs.Count - 1), SubtitleClass)
        If s1.Index <> SubtitlesList.Count Then
            subs.Add(SubtitlesList(SubtitlesList.Count - 1))
            subs.Sort(New SortingComparer())
        End If

        ' Each pair runs Adjust, which first shifts the whole list, so later pairs build on the
        ' earlier ones and the order matters.
        For i As Integer = 0 To subs.Count - 2
            s1 = CType(subs(i), SubtitleClass)
            Dim s2 As SubtitleClass = CType(subs(i + 1), SubtitleClass)
            Adjust(s1.Index - 1, CType(s1.StartPosition, Integer), s2.Index - 1, CType(s2.StartPosition, Integer))
        Next
    End Sub

    ''' <summary>
    ''' Deep copy by serializing to memory and reading it back; every object reachable from the list
    ''' must be serializable. The Shared SubsRate is not part of the copy.
    ''' </summary>
    Public Shared Function Clone(ByVal Subtitles As SubtitlesClass) As SubtitlesClass
        Dim stream As Stream = New MemoryStream
        Dim formatter As New BinaryFormatter()
        Dim ret As SubtitlesClass

        formatter.Serialize(stream, Subtitles)
        stream.Position = 0
        ret = CType(formatter.Deserialize(stream), SubtitlesClass)
        stream.Close()
        stream = Nothing
        formatter = Nothing
        Return ret
    End Function
End Class
End Namespace
