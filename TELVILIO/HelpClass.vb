' Shared helpers for taking apart episode-style file names and for time arithmetic.
' GetRegularExStr underlies the season and episode readers. Those readers accept both the "3x07"
' and "S03E07" forms and return -1 on failure. isSeasonAndEpisode and ConvertEpisSeason build on
' them, while IsNotBadWord screens name fragments against fixed language codes and release tags.
Imports System
Imports System.Text.RegularExpressions

Public Class HelpClass

    Public Shared Separators As Char() = {"."c, "-"c, "_"c, " "c, "+"c}

    ''' <summary>
    ''' Builds a fresh compiled, case-insensitive Regex per call and returns the named group from
    ''' the first match only, or an empty string on no match. Callers pass that to Convert.ToInt32,
    ''' so a miss reaches them as a FormatException.
    ''' </summary>
    Public Shared Function GetRegularExStr(ByVal InputString As String, ByVal RegPattern As String, ByVal key As String) As String
        Dim reg_ex As New Regex(RegPattern, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim reg_m As Match = reg_ex.Match(InputString)
        If reg_m.Success Then
            Return reg_m.Groups(key).ToString
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns False for Nothing, an empty string, a single space or any listed token, True
    ''' otherwise. Most tokens compare case-insensitively via the upper- or lower-cased copy, but
    ''' "RiVER", "SAiNTS" and "DoNE" are checked against param itself, so only that exact casing is
    ''' rejected. Whole-string equality only: "HDTV" fails, "HDTV720" passes.
    ''' </summary>
    Public Shared Function IsNotBadWord(ByVal param As String) As Boolean
        If param Is Nothing Then Return False
        Dim upparam, lowparam As String
        upparam = param.ToUpper
        lowparam = param.ToLower
        If _
            param <> "" _
        And param <> " " _
        And lowparam <> "gr" _
        And lowparam <> "ar" _
        And lowparam <> "en" _
        And lowparam <> "po" _
        And lowparam <> "pr" _
        And lowparam <> "cz" _
        And lowparam <> "bu" _
        And lowparam <> "bul" _
        And lowparam <> "ru" _
        And lowparam <> "br" _
        And lowparam <> "de" _
        And lowparam <> "den" _
        And lowparam <> "fr" _
        And lowparam <> "es" _
        And lowparam <> "tr" _
        And lowparam <> "hu" _
        And lowparam <> "it" _
        And lowparam <> "ua" _
        And lowparam <> "pl" _
        And lowparam <> "al" _
        And lowparam <> "alb" _
        And upparam <> "DHD" _
        And upparam <> "ORGANIC" _
        And upparam <> "DIMENSION" _
        And upparam <> "AAF" _
        And upparam <> "X246" _
        And upparam <> "XXX" _
        And upparam <> "2HD" _
        And upparam <> "DOT" _
        And upparam <> "XOR" _
        And upparam <> "SYS" _
        And upparam <> "BIA" _
        And upparam <> "CTU" _
        And upparam <> "LMAO" _
        And upparam <> "EZTV" _
        And upparam <> "XOXO" _
        And upparam <> "740P" _
        And upparam <> "NTSC" _
        And upparam <> "PAL" _
        And upparam <> "NOTV" _
        And upparam <> "0TV" _
        And upparam <> "SITV" _
        And upparam <> "DVDRIP" _
        And upparam <> "WS" _
        And upparam <> "REPACK" _
        And upparam <> "RF" _
        And upparam <> "DSR" _
        And upparam <> "TS" _
        And upparam <> "FESTIVAL" _
        And upparam <> "CAM" _
        And upparam <> "RERIP" _
        And upparam <> "HDTV" _
        And upparam <> "HD" _
        And upparam <> "XVID" _
        And upparam <> "LOL" _
        And upparam <> "FQM" _
        And upparam <> "WORKPRINT" _
        And upparam <> "DVD" _
        And upparam <> "PDTV" _
        And upparam <> "STV" _
        And upparam <> "TV" _
        And upparam <> "RIP" _
        And upparam <> "TVRIP" _
        And upparam <> "LIMITED" _
        And upparam <> "MULTI5" _
        And upparam <> "UNRATED" _
        And upparam <> "DIRFIX" _
        And upparam <> "UNCUT" _
        And upparam <> "ESPISE" _
        And upparam <> "PRISM" _
        And upparam <> "AXXO" _
        And upparam <> "KINGBEN" _
        And upparam <> "KLAXXON" _
        And upparam <> "FXG" _
        And upparam <> "SDH" _
        And param <> "RiVER" _
        And param <> "SAiNTS" _
        And param <> "DoNE" _
        And upparam <> "SEPTIC" _
        And upparam <> "PUKKA" _
        And upparam <> "SEPTIC" _
        And upparam <> "COWRY" _
        And upparam <> "DEVISE" _
        And upparam <> "NEPTUNE" _
        And upparam <> "COALITION" _
        And upparam <> "AVC" _
        And upparam <> "PROPER" _
        And upparam <> "GONZO" _
        And upparam <> "DVDSCR" _
        And upparam <> "CAM" _
        And upparam <> "BESTDIVX" _
        And upparam <> "GTRD" _
        And upparam <> "IAPULA" _
        And lowparam <> "pornorip" _
        And lowparam <> "porno" _
            And upparam <> "GB" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Turns "3x7" into "S03E07", padding each number to at least two digits. If either part is
    ''' missing or overflows Int32, the conversion throws and the input returns unchanged, so
    ''' "S03E07" passes through as is.
    ''' </summary>
    Public Shared Function ConvertEpisSeason(ByVal str As String) As String
        Dim retstr As String
        Try
            Dim sez As Integer = Convert.ToInt32(GetRegularExStr(str, "(?<sezon>\d+)x\d+", "sezon"))
            Dim epis As Integer = Convert.ToInt32(GetRegularExStr(str, "\dx(?<epis>\d+)", "epis"))
            retstr = "S" & sez.ToString.PadLeft(2, "0"c) & "E" & epis.ToString.PadLeft(2, "0"c)
        Catch ex As Exception
            retstr = str
        End Try
        Return retstr
    End Function

    ''' <summary>
    ''' Tries the "3x07" form first, then falls back to "S03E07", which also matches "s03e07"
    ''' because matching ignores case; returns -1 when neither yields an Int32. For
    ''' "Show.S02E10.avi" the first regex misses, the empty string fails to convert, and the second
    ''' gives 2.
    ''' </summary>
    Public Shared Function getSeason(ByVal filename As String) As Integer
        Dim season As Integer
        Try
            season = Convert.ToInt32(GetRegularExStr(filename, "(?<sezon>\d+)x\d+", "sezon"))
            Return season
        Catch ex As Exception
            Try
                season = Convert.ToInt32(GetRegularExStr(filename, "S(?<sezon>\d+)E\d+", "sezon"))
                Return season
            Catch exx As Exception
                Return -1
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Same fallback as getSeason for the episode number; "Show.3x07" gives 7.
    ''' </summary>
    Public Shared Function getEpisode(ByVal filename As String) As Integer
        Dim Epis As Integer
        Try
            Epis = Convert.ToInt32(GetRegularExStr(filename, "\dx(?<epis>\d+)", "epis"))
            Return Epis
        Catch ex As Exception
            Try
                Epis = Convert.ToInt32(GetRegularExStr(filename, "S\d+E(?<epis>\d+)", "epis"))
                Return Epis
            Catch exx As Exception
                Return -1
            End Try
        End Try
    End Function

    Public Shared Function isSeasonAndEpisode(ByVal filepart As String) As Boolean
        Dim sez As Integer = getSeason(filepart)
        Dim epis As Integer = getEpisode(filepart)
        ' A season or episode of 0 still counts; only the -1 failure marker is rejected.
        If sez >= 0 And epis >= 0 Then Return True
        Return False

    End Function

    Public Shared Function isInteger(ByVal s As String) As Boolean
        Dim num As Integer
        ' Current-culture defaults accept surrounding whitespace and a leading sign.
        Return Int32.TryParse(s, num)
    End Function

    Public Shared Function GetMilliseconds(ByVal d As DateTime) As Integer
        ' Ignores the date part. 01:02:03.004 gives 3,600,000 + 120,000 + 3,000 + 4 = 3,723,004;
        ' the largest result, 86,399,999, fits an Integer.
        Return d.Hour * 3600000 + d.Minute * 60000 + d.Second * 1000 + d.Millisecond
    End Function

    Public Shared Function GetDatetimeFromMilliseconds(ByVal ms As Integer) As DateTime
        ' Starts from DateTime's default, midnight of 1 January year 1, so the TimeOfDay reverses
        ' GetMilliseconds: 3,723,004 gives 01:02:03.004.
        Dim d As New DateTime
        d = d.AddMilliseconds(ms)
        Return d
    End Function

End Class
