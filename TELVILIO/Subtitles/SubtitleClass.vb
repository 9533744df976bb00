' Holds one subtitle cue: its index, start and end times in milliseconds, up to two text lines, an
' error code with its description, and a gap flag. Constructors parse either an SRT block given as
' an array of lines or a single brace-delimited line whose frame numbers are scaled by
' SubtitlesClass.SubsRate. Parse failures are recorded in the error code rather than thrown, so a
' caller can build every cue and inspect them afterwards. RecreateSubtitle writes a cue back as
' text, and IsLarge, IsEmpty, HasSmallDuration and isInvalidSubtitle check it against
' SettingsClass limits. The shared helpers convert between "hh:mm:ss,mmm" text and milliseconds.
Imports System
Imports TELVILIO.Subtitles
Imports TELVILIO.Settings
Namespace Subtitles
<System.Serializable()> _
Public Class SubtitleClass
    'we will keep this class as simple as possible to give better performance
    Private m_index As Integer
    Private m_start As Long 'miliseconds
    Private m_end As Long 'miliseconds
    Private m_line1 As String
    Private m_line2 As String
    ''' <summary>
    ''' Selects the text format RecreateSubtitle writes.
    ''' </summary>
    Private m_subtitleType As SubtitleType
    Private m_error As String
    ''' <summary>
    ''' Kept paired with m_error: the ErrorCode setter and the parsing constructors refresh m_error
    ''' from SubtitlesClass.ErrorDescription whenever the code changes.
    ''' </summary>
    Private m_ErrorCode As Errors
    Private m_gap As Boolean ' do i need to add this gap to the previous subtitle
    Public Property Index() As Integer
        Get
            Return m_index
        End Get
        Set(ByVal value As Integer)
            m_index = value
        End Set
    End Property
    Public Property StartPosition() As Long
        Get
            Return m_start
        End Get
        Set(ByVal value As Long)
            m_start = value
        End Set
    End Property
    ''' <summary>
    ''' Maps the position onto a DateTime that starts at midnight of DateTime's first day, so only
    ''' the time-of-day parts carry it: 3723004 ms reads as 01:02:03.004. A start of zero or less
    ''' returns plain midnight.
    ''' </summary>
    Public Property StartDateTime() As DateTime
        Get
            Dim t1 As DateTime = New DateTime

            Try
                If m_start > 0 Then
                    t1 = t1.AddMilliseconds(m_start)
                End If

            Catch ex As Exception

            End Try
            Return t1
        End Get
        Set(ByVal value As DateTime)
            Try
                ' Rebuilds milliseconds from hour, minute, second and millisecond only, so any day
                ' part is dropped: 01:02:03.004 gives 3600000 + 120000 + 3000 + 4 = 3723004.
                m_start = (value.Hour * 3600 * 1000) + (value.Minute * 60 * 1000) + (value.Second * 1000) + value.Millisecond
            Catch ex As Exception
                m_start = 0
            End Try

        End Set
    End Property
    Public Property EndPosition() As Long
        Get
            Return m_end
        End Get
        Set(ByVal value As Long)
            m_end = value
        End Set
    End Property
    Public Property EndDateTime() As DateTime
        Get
            Dim t2 As New DateTime
            Try

                ' A negative end makes AddMilliseconds throw; the empty catch then leaves t2 at
                ' midnight.
                t2 = t2.AddMilliseconds(m_end)

            Catch ex As Exception

            End Try
            Return t2

        End Get
        Set(ByVal value As DateTime)

            Try
                m_end = (value.Hour * 3600 * 1000) + (value.Minute * 60 * 1000) + (value.Second * 1000) + value.Millisecond
            Catch ex As Exception
                m_end = 0
            End Try
        End Set
    End Property
    Public Property Line1() As String
        Get
            Return m_line1
        End Get
        Set(ByVal value As String)
            ' Turning Nothing into "" keeps the later Length checks from failing; the constructors
            ' assign the fields directly and bypass this.
            m_line1 = value
            If m_line1 Is Nothing Then
                m_line1 = ""
            End If
        End Set
    End Property
    Public Property Line2() As String
        Get
            Return m_line2
        End Get
        Set(ByVal value As String)
            m_line2 = value
            If m_line2 Is Nothing Then
                m_line2 = ""
            End If
        End Set
    End Property
    Public Function ErrorDescription() As String
        Return m_error
    End Function
    Public Property ErrorCode() As Errors
        Get
            Return m_ErrorCode
        End Get
        Set(ByVal value As Errors)
            m_ErrorCode = value
            m_error = SubtitlesClass.ErrorDescription(m_ErrorCode)
        End Set
    End Property
    ''' <summary>
    ''' End minus start, e.g. 4500 - 1000 = 3500; CInt throws OverflowException if the difference
    ''' leaves the Integer range.
    ''' </summary>
    Public Function Duration() As Integer
        Return CInt(m_end - m_start)
    End Function
    Public Function RecreateSubtitle() As String
        Dim s As String = ""
        Select Case m_subtitleType
            Case SubtitleType.srt
                ' SRT form, e.g. index 3, 3723004 to 3725000, "Hi" gives "3", "01:02:03,004 -->
                ' 01:02:05,000", "Hi", each ending in a newline.
                s = m_index.ToString() + Environment.NewLine
                s += ConvertMSToTime(m_start) + " --> " + ConvertMSToTime(m_end) + Environment.NewLine
                s += m_line1 + Environment.NewLine
                ' VB string "<>" treats Nothing as "", so a Nothing second line is also skipped.
                If m_line2 <> "" Then
                    s += m_line2 + Environment.NewLine
                End If
            Case SubtitleType.sub
                ' The brace form writes the stored millisecond values as they are, with the second
                ' line after a "|".
                s = "{" + m_start.ToString() + "}{" + m_end.ToString() + "}" + m_line1
                If m_line2 <> "" Then
                    s += "|" + m_line2
                End If
        End Select
        Return s
    End Function
    Public Function IsLarge() As Boolean
        ' Limits are inclusive: a line whose length equals MaxLengthOneLine already counts as
        ' large. Or does not short-circuit, so all three lengths are always read.
        If Line1.Length + Line2.Length >= SettingsClass.MaxLengthTwoLines Or Line1.Length >= SettingsClass.MaxLengthOneLine Or Line2.Length >= SettingsClass.MaxLengthOneLine Then
            Return True
        End If
        Return False
    End Function
    Public Function IsEmpty() As Boolean
        ' With VB "=", a Nothing line also compares equal to "", so Nothing text counts as empty.
        If m_line1 = "" And m_line2 = "" Then
            Return True
        End If
        Return False
    End Function
    Public Function HasSmallDuration() As Boolean
        Dim minDuration As Integer = GetMinDuration()
        If Duration() < minDuration Then
            Return True
        End If
        Return False
    End Function
    Public Function GetMinDuration() As Integer
        ' Counts characters other than spaces and periods: "Hello there." counts 10, so with a
        ' DurationPerCharacter of 50 it gives 500 ms, before the line bonus and the floor below.
        Dim minDuration As Integer = (m_line1.Replace(" ", "").Replace(".", "").Length + m_line2.Replace(" ", "").Replace(".", "").Length) * SettingsClass.DurationPerCharacter
        If m_line2 <> "" Then
            minDuration += SettingsClass.DurationPerLine
        End If
        ' Floor of 1050 ms, so the 500 ms example above becomes 1050.
        If minDuration < 1050 Then minDuration = 1050
        Return minDuration
    End Function
    Public Function isInvalidSubtitle() As Boolean
        ' A cue starting exactly at 0 ms also counts as invalid, because the start must be
        ' strictly positive.
        If Duration() <= 0 Or EndPosition <= 0 Or StartPosition <= 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Only stored here; every constructor that sets it starts it at False.
    ''' </summary>
    Public Property HasGap() As Boolean
        Get
            Return m_gap
        End Get
        Set(ByVal value As Boolean)
            m_gap = value
        End Set
    End Property
    Public Shared Function ConvertTimeToMS(ByVal time As String) As Integer
        Dim hh As Integer, mm As Integer, ss As Integer, ms As Integer
        If (time Is Nothing) Then time = ""
        Try
            ' "01:02:03,004" splits into four parts and returns 3723004.
            Dim Times As String() = time.Split(New Char() {":"c, ","c})
            ' Sending a wrong part count through the catch gives every malformed input the same
            ' SubTitleException, which includes the offending text.
            If Times.Length <> 4 Then Throw New Exception("")
            hh = Convert.ToInt32(Times(0))
            mm = Convert.ToInt32(Times(1))
            ss = Convert.ToInt32(Times(2))
            ms = Convert.ToInt32(Times(3))
        Catch eta As Exception
            Throw New SubTitleException(eta.Message + Environment.NewLine + "Invalid Time :'" + time + "'")
        End Try
        Return hh * 60 * 60 * 1000 + mm * 60 * 1000 + ss * 1000 + ms
    End Function
    Public Shared Function ConvertMSToTime(ByVal ms As Integer) As String
        ' TimeSpan.Hours runs 0 to 23, so whole days are dropped from the output; 3723004 gives
        ' "01:02:03,004".
        Dim ts As New TimeSpan(0, 0, 0, 0, ms)
        Return ts.Hours.ToString().PadLeft(2, "0"C) & ":" & ts.Minutes.ToString().PadLeft(2, "0"C) & ":" & ts.Seconds.ToString().PadLeft(2, "0"C) & "," & ts.Milliseconds.ToString().PadLeft(3, "0"C)
    End Function
    Public Shared Function ConvertMSToTimeSmall(ByVal ms As Integer) As String
        Dim ts As New TimeSpan(0, 0, 0, 0, ms)
        ' Same as ConvertMSToTime, but with ":" instead of "," before the milliseconds.
        Return ts.Hours.ToString().PadLeft(2, "0"C) & ":" & ts.Minutes.ToString().PadLeft(2, "0"C) & ":" & ts.Seconds.ToString().PadLeft(2, "0"C) & ":" & ts.Milliseconds.ToString().PadLeft(3, "0"C)
    End Function
    Public Shared Sub getStartEndTime(ByVal durationLine As String, ByRef startPosition As Integer, ByRef endPosition As Integer)
        If durationLine Is Nothing Then durationLine = ""
        Try
            ' Splits on single spaces and expects "start --> end", so element 2 is the end. A
            ' doubled space shifts the elements, making the conversion fail; a missing element
            ' throws, and both cases are wrapped in the same SubTitleException.
            Dim startendtime As String() = durationLine.Split(New Char() {" "c})
            startPosition = ConvertTimeToMS(startendtime(0).Trim())
            endPosition = ConvertTimeToMS(startendtime(2).Trim())
        Catch ex As Exception
            Throw New SubTitleException("Duration line: '" + durationLine + "' is Invalid." + Environment.NewLine + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads an SRT block: Lines(0), the number line, is ignored in favour of expectedIndex;
    ''' Lines(1) holds the times and Lines(2) onward hold the text. A Nothing array leaves every
    ''' field at its default.
    ''' </summary>
    Public Sub New(ByVal Lines As String(), ByVal expectedIndex As Integer)
        If Lines Is Nothing Then Exit Sub
        m_index = expectedIndex
        m_gap = False
        m_ErrorCode = Errors.NoError
        m_error = SubtitlesClass.ErrorDescription(m_ErrorCode)
        Select Case Lines.Length
            Case 0, 1, 2
                ' No text line: an invalid block with empty text, which the later checks can read.
                m_line1 = ""
                m_line2 = ""
                m_ErrorCode = Errors.InvalidSubtitle
            Case 3
                'normaly old subtitles
                Try
                    getStartEndTime(Lines(1), m_start, m_end)
                Catch ex As Exception
                    m_error = ex.Message
                    m_ErrorCode = Errors.InvalidSubtitle
                End Try
                ' Stray line-feed characters left over from splitting on carriage returns are
                ' removed before trimming.
                m_line1 = Lines(2).Replace(vbLf, "").Trim()
                m_line2 = ""
                If m_line1 = "" Then
                    m_ErrorCode = Errors.EmptySubtitle
                End If
            Case 4
                m_error = ""
                Try
                    getStartEndTime(Lines(1), m_start, m_end)
                Catch ex As Exception
                    m_error = ex.Message
                    m_ErrorCode = Errors.InvalidSubtitle
                End Try
                m_line1 = Lines(2).Replace(vbLf, "").Trim()
                m_line2 = Lines(3).Replace(vbLf, "").Trim()
                If m_line1 = "" And m_line2 = "" Then
                    m_ErrorCode = Errors.EmptySubtitle
                End If
            Case Else
                Try
                    getStartEndTime(Lines(1), m_start, m_end)
                Catch ex As Exception
                    m_error = ex.Message
                    m_ErrorCode = Errors.InvalidSubtitle
                End Try
                m_line1 = Lines(2).Replace(vbLf, "").Trim()
                ' A third text line is joined onto the second with a space; any further lines are
                ' ignored.
                m_line2 = Lines(3).Replace(vbLf, "").Trim() + " " + Lines(4).Replace(vbLf, "").Trim()
                If m_line1 = "" And m_line2 = "" Then
                    m_ErrorCode = Errors.EmptySubtitle
                End If
        End Select
        ' m_error always ends as the description of m_ErrorCode, replacing any message caught
        ' while reading the times; such a failure leaves the code InvalidSubtitle, unless the text
        ' is empty.
        m_error = SubtitlesClass.ErrorDescription(m_ErrorCode)
    End Sub
    ''' <summary>
    ''' Stores the values as given: Nothing lines are not replaced with "", and m_error stays ""
    ''' instead of the NoError description.
    ''' </summary>
    Public Sub New(ByVal index As Integer, ByVal StartTime As Long, ByVal EndTime As Long, ByVal Line1 As String, ByVal Line2 As String)
        m_error = ""
        m_ErrorCode = Errors.NoError
        m_index = index
        m_start = StartTime
        m_end = EndTime
        m_line1 = Line1
        m_line2 = Line2
        m_gap = False
    End Sub
    ''' <summary>
    ''' Parses "{start}{end}line1|line2": splitting "{10}{50}a|b" on braces and pipes gives "",
    ''' "10", "", "50", "a", "b", so parts 1 and 3 are frames and parts 4 to 6 are text. A blank
    ''' line sets only the index.
    ''' </summary>
    Public Sub New(ByVal Line As String, ByVal Index As Integer)
        'this method is obsolete we will deal only with srt format not sub format .. no need for this
        m_index = Index
        If Line Is Nothing Then Exit Sub
        If Line.Trim() = "" Then Exit Sub
        m_ErrorCode = Errors.NoError
        m_error = SubtitlesClass.ErrorDescription(m_ErrorCode)
        Dim Partitions() As String = Line.Trim().Split(New Char() {"{"c, "}"c, "|"c})
        Select Case Partitions.Length
            Case 0, 1 'invalid lines
                m_ErrorCode = Errors.InvalidSubtitle
                m_start = 0
                m_end = 0
                m_line1 = Line
                m_line2 = ""
            Case 2, 3
                m_ErrorCode = Errors.InvalidSubtitle
                Try
                    ' The frame count times SubsRate gives the position; CLng rounds the product
                    ' to a whole number.
                    m_start = CLng(CDbl(Partitions(1)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_start = 0
                End Try
                m_end = 0
                m_line1 = ""
                m_line2 = ""
            ' Four parts have times but no text part, so the cue is empty unless a time fails to
            ' parse.
            Case 4
                m_ErrorCode = Errors.EmptySubtitle
                Try
                    m_start = CLng(CDbl(Partitions(1)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_start = 0
                End Try
                Try
                    m_end = CLng(CDbl(Partitions(3)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_end = 0
                End Try
                m_line1 = ""
                m_line2 = ""
            ' "{10}{50}" splits into five parts with an empty last part, so it lands here and is
            ' marked EmptySubtitle.
            Case 5
                m_error = ""
                Try
                    m_start = CLng(CDbl(Partitions(1)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_start = 0
                End Try
                Try
                    m_end = CLng(CDbl(Partitions(3)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_end = 0
                End Try
                m_line1 = Partitions(4).Trim()
                m_line2 = ""
                If m_line1 = "" Then
                    m_ErrorCode = Errors.EmptySubtitle
                End If
            Case 6
                m_error = ""
                Try
                    m_start = CLng(CDbl(Partitions(1)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_start = 0
                End Try
                Try
                    m_end = CLng(CDbl(Partitions(3)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_end = 0
                End Try
                m_line1 = Partitions(4).Trim()
                m_line2 = Partitions(5).Trim()
                If m_line1 = "" And m_line2 = "" Then
                    m_ErrorCode = Errors.EmptySubtitle
                End If
            Case Else
                m_ErrorCode = Errors.NoError
                Try
                    m_start = CLng(CDbl(Partitions(1)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_start = 0
                End Try
                Try
                    m_end = CLng(CDbl(Partitions(3)) * SubtitlesClass.SubsRate)
                Catch ex As Exception
                    m_ErrorCode = Errors.InvalidSubtitle
                    m_end = 0
                End Try
                m_line1 = Partitions(4).Trim()
                ' Seven or more parts come from extra pipes: parts 5 and 6 are joined with a
                ' space, and later parts are ignored.
                m_line2 = Partitions(5).Trim() + " " + Partitions(6).Trim()
                If m_line1 = "" And m_line2 = "" Then
                    m_ErrorCode = Errors.EmptySubtitle
                End If
        End Select
        m_error = SubtitlesClass.ErrorDescription(m_ErrorCode)
    End Sub
    Public Sub New()
        m_error = ""
        m_ErrorCode = Errors.NoError
        m_index = 0
        m_start = 0
        m_end = 0
        m_line1 = ""
        m_line2 = ""
        m_gap = False
    End Sub
    Public Shared Function Clone(ByVal Subtitle As SubtitleClass) As SubtitleClass
        ' Every field is a value type or a String, so the shallow copy can be changed without
        ' touching the source; a Nothing argument throws NullReferenceException.
        Return CType(Subtitle.MemberwiseClone(), SubtitleClass)
    End Function
End Class
End Namespace
