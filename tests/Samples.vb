Imports TELVILIO.Subtitles

''' <summary>Subtitle texts and files that the tests read.</summary>
Public Module Samples
    ''' <summary>Subtitles given as start, end and text ("|" splits two lines).</summary>
    Public Function SrtText(ByVal newLine As String, ParamArray subs() As Object) As String
        Dim sb As New Text.StringBuilder
        For i As Integer = 0 To subs.Length - 1 Step 3
            sb.Append((i \ 3 + 1).ToString() & newLine)
            sb.Append(SubtitleClass.ConvertMSToTime(CInt(subs(i))) & " --> " & SubtitleClass.ConvertMSToTime(CInt(subs(i + 1))) & newLine)
            sb.Append(CStr(subs(i + 2)).Replace("|", newLine) & newLine & newLine)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Loads the subtitles into a SubtitlesClass named after an .srt file in a new folder.</summary>
    Public Function Load(ParamArray subs() As Object) As SubtitlesClass
        TELVILIO.Settings.SettingsClass.SetDefaults()
        Dim s As New SubtitlesClass()
        s.FullFileName = Path.Combine(UI.TempDir(), "Sample.srt")
        s.LoadDataFromFile(SrtText(vbCrLf, subs))
        Return s
    End Function

    Public Function Starts(ByVal s As SubtitlesClass) As Long()
        Return s.SubtitlesList.Cast(Of SubtitleClass).Select(Function(x) x.StartPosition).ToArray()
    End Function

    Public Function Ends(ByVal s As SubtitlesClass) As Long()
        Return s.SubtitlesList.Cast(Of SubtitleClass).Select(Function(x) x.EndPosition).ToArray()
    End Function
End Module
