Imports CookComputing.XmlRpc
Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Settings

''' <summary>Asks the service directly for what a token may still do.</summary>
Public Interface IServiceProbe
    Inherits IXmlRpcProxy
    ''' <summary>
    ''' Maps Search onto the service's SearchSubtitles call, so a token can be tried directly
    ''' against the service without going through OpenSubsClass, even after the client has dropped
    ''' that token.
    ''' </summary>
    <XmlRpcMethod("SearchSubtitles")>
    Function Search(ByVal token As String, ByVal criteria() As SearchSubStruct) As ProbeAnswer
End Interface

''' <summary>
''' Holds only the status text of a SearchSubtitles reply; the tests compare it with strings such as
''' "401 Unauthorized".
''' </summary>
Public Structure ProbeAnswer
    Public status As String
End Structure

''' <summary>Against the stand-in that tests/run.sh starts on port 8765 over tests/catalogue (account tester/secret).</summary>
<Collection("UI")>
Public Class DownloadTests
    ''' <summary>
    ''' Used both for the program's URL setting in the constructor and for each probe's Url, so the
    ''' client and the probe talk to the same service.
    ''' </summary>
    Private Const Service As String = "http://127.0.0.1:8765/xml-rpc"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this resets the shared application settings
    ''' each time; the URL changed in RefusedLoginAndServiceDown and the Languages cleared in
    ''' SearchWithoutLanguagesAsksForThem do not carry into the next test.
    ''' </summary>
    Public Sub New()
        TELVILIO.EasySubtitlesSynchronizer.My.Settings("OpenSubtitlesUrl") = Service
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.usernameSubs = "tester"
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.passwordSubs = "secret"
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.Languages = "eng;ell"
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.SearchSubsByHash = True
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.SearchSubsByName = True
    End Sub

    ''' <summary>
    ''' Builds a one-element criteria array that searches by query text only: moviehash and imdbid
    ''' are empty strings, and language is passed through as given, e.g. "all" or a single code such
    ''' as "ell".
    ''' </summary>
    Private Shared Function ByName(ByVal query As String, ByVal language As String) As SearchSubStruct()
        Return {New SearchSubStruct With {.sublanguageid = language, .moviehash = "", .imdbid = "", .query = query}}
    End Function

    ''' <summary>
    ''' Login signals success with an empty status and keeps the token in the client for the later
    ''' Search calls; after LogOut the client clears its token, and the probe then shows the service
    ''' also refuses the old one.
    ''' </summary>
    <Fact> Public Sub LogsInSearchesAndLogsOut()
        Dim subs As New OpenSubsClass()
        Assert.Equal("", subs.Login("tester", "secret", "eng", "test").status)
        Dim token As String = subs.Token
        Assert.NotEqual("", token)
        Dim found As Results = subs.Search(New Results(), ByName("another film", "all"))
        Assert.Equal("", found.ErrorMes)
        Assert.Equal("Another.Film.2009.eng.srt", found.Subtitles.Single().SubFileName)
        Assert.Equal("2009", found.Subtitles.Single().MovieYear)
        ' The only match is the eng file, so restricting the language to ell leaves an empty list
        ' rather than Nothing.
        Assert.Empty(subs.Search(New Results(), ByName("another film", "ell")).Subtitles)
        ' Found must answer False for a Nothing list instead of throwing.
        Dim noData As New Results()
        noData.Subtitles = Nothing
        Assert.False(noData.Found)
        Assert.Equal("200 OK", subs.LogOut().status)
        Assert.Equal("", subs.Token)
        Dim probe = XmlRpcProxyGen.Create(Of IServiceProbe)()
        probe.Url = Service
        Assert.Equal("401 Unauthorized", probe.Search(token, ByName("film", "all")).status)
    End Sub

    <Fact> Public Sub RefusedLoginAndServiceDown()
        Assert.Equal("401 Unauthorized", New OpenSubsClass().Login("tester", "wrong", "eng", "test").status)
        ' The URL is changed only after the refused login, so that login still reaches the live
        ' service; nothing listens on port 1, so the next Login and Search fail at the connection,
        ' and the test checks only that some status or error text comes back.
        TELVILIO.EasySubtitlesSynchronizer.My.Settings("OpenSubtitlesUrl") = "http://127.0.0.1:1/xml-rpc"
        Dim down As New OpenSubsClass()
        Assert.NotEqual("", down.Login("tester", "secret", "eng", "test").status)
        Assert.NotEqual("", down.Search(New Results(), ByName("film", "all")).ErrorMes)
    End Sub

    <Fact> Public Sub SearchesByHashAndNameDownloadsIntoTheEditorAndLogsOutOnClose()
        Dim dir As String = UI.TempDir()
        ' The video is copied into a fresh folder because the downloaded subtitle is saved beside
        ' it, as the FullFileName assertion below checks.
        File.Copy(Path.Combine(Folder, "..", "..", "..", "catalogue", "Show.Name.S01E05.avi"), Path.Combine(dir, "Show.Name.S01E05.avi"))
        Dim f As Form1 = StartForm()
        SettingsClass.VideoAutoPlay = 0
        UI.OnDialog = UI.FileDialogAnswer(Path.Combine(dir, "Show.Name.S01E05.avi"))
        Click(f, "OpenVideoFileMenu_Click")
        Click(f, "SearchSubButton_Click")
        ' No message box appeared, and with both hash and name search switched on the grid holds
        ' exactly two rows, one for each language in eng;ell.
        Assert.Empty(UI.Shown)
        ' Column 1 holds the subtitle file name; the names are sorted because the grid's row order
        ' is not asserted.
        Dim names = f.DownloadDG.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"Show.Name.S01E05.ell.srt", "Show.Name.S01E05.eng.srt"}, names)
        Assert.Equal("Results: 2", f.DownloadStatusLB.Text)

        ' The current cell picks the row the download handler fetches, here the English one.
        f.DownloadDG.CurrentCell = f.DownloadDG.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value).EndsWith("eng.srt")).Cells(1)
        Click(f, "DownloadSubtitlesToolStripMenuItem_Click")
        Assert.Equal(Path.Combine(dir, "Show.Name.S01E05.eng.srt"), Form1.m_workingProj.Subtitles.FullFileName)
        Assert.Equal({"Hello", "World"}, {Form1.m_workingProj.Subtitles(0).Line1, Form1.m_workingProj.Subtitles(1).Line1})
        Assert.Equal(2, f.SubtitlesDG.Rows.Count)

        ' A video over 2 GiB, sparse, beside a subtitle of its own in the catalogue.
        Dim big As String = Path.Combine(Folder, "..", "..", "..", "catalogue", "Big.Film.mkv")
        ' Finally removes the large file and its subtitle from the shared catalogue even when an
        ' assertion fails.
        Try
            Using fs As FileStream = File.Create(big)
                ' 3 << 30 is 3 × 1,073,741,824 = 3,221,225,472 bytes, beyond Int32's
                ' 2,147,483,647; SetLength makes the file that long without writing data.
                fs.SetLength(3L << 30)
            End Using
            File.WriteAllText(Path.ChangeExtension(big, ".eng.srt"), SrtText(vbCrLf, 1000, 2000, "Big"))
            UI.OnDialog = UI.FileDialogAnswer(big)
            Click(f, "OpenVideoFileMenu_Click")
            ' With name search off, the single row must come from the hash search of the large
            ' file.
            SettingsClass.SearchSubsByName = False
            Click(f, "SearchSubButton_Click")
            Assert.Equal("Big.Film.eng.srt", CStr(f.DownloadDG.Rows.Cast(Of DataGridViewRow).Single().Cells(1).Value))
        Finally
            File.Delete(big)
            File.Delete(Path.ChangeExtension(big, ".eng.srt"))
        End Try

        ' The fake opener has to be on PATH before the handler runs; it records one line per
        ' launch, here a single argument, the subtitle's page on the service.
        Dim record As String = FakeOpener()
        Click(f, "DownloadFromOpensubtitlesorgToolStripMenuItem_Click")
        Assert.Matches("^1:http://127\.0\.0\.1:8765/subtitles/\d+$", Opened(record, 1).Single())

        ' m_openSubs is private, so reflection reads the form's token; it is taken before Close
        ' because closing the form logs out, which the probe then confirms.
        Dim token As String = CType(f.GetType().GetField("m_openSubs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), OpenSubsClass).Token
        UI.Run(Sub() f.Close())
        Dim probe = XmlRpcProxyGen.Create(Of IServiceProbe)()
        probe.Url = Service
        Assert.Equal("401 Unauthorized", probe.Search(token, ByName("film", "all")).status)
    End Sub

    <Fact> Public Sub SearchWithoutLanguagesAsksForThem()
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.Languages = ""
        Dim f As Form1 = StartForm()
        Try
            Click(f, "SearchSubButton_Click")
            Assert.Contains("You haven't set languages for subtitles.", UI.Shown.Single())
            ' SettingsClass is changed directly because the form read My.Settings when it started;
            ' each UI.Shown.Single() sees only the messages from the latest Click.
            SettingsClass.LanguageList = New List(Of String) From {"eng"}
            SettingsClass.PasswordSubs = "wrong"
            Click(f, "SearchSubButton_Click")
            Assert.Contains("Login Error", UI.Shown.Single())
            Assert.Contains("401 Unauthorized", UI.Shown.Single())
        Finally
            UI.Run(Sub() f.Close())
        End Try
    End Sub
End Class
