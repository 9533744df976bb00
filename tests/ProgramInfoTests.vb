Imports Microsoft.Win32
Imports TELVILIO.EasySubtitlesSynchronizer

<Collection("UI")>
Public Class ProgramInfoTests
    <Fact> Public Sub AboutUpdatesAndTheSupportDialogOnThe15thStart()
        Dim f As Form1 = StartForm()
        Click(f, "AboutToolStripMenuItem1_Click")
        ' UI.Shown.Single() fails unless exactly one message has been recorded since the previous
        ' step, so every step in this test must produce exactly one message.
        Assert.StartsWith("About ", UI.Shown.Single())

        CheckForUpdates(f, "3.0.0.0")
        Assert.Contains("The current version 3.0.0.0 is up to date.", UI.Shown.Single())

        ' With the counter at 15, closing the form is expected to reach the support dialog;
        ' afterwards the counter must read 0.
        TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport = 15
        ' The handler answers True only for a SupportForm, which it dismisses by pressing Button1;
        ' every other dialog gets False.
        UI.OnDialog = Function(d) TypeOf d Is SupportForm AndAlso UI.Press(CType(d, SupportForm).Button1)
        UI.Run(Sub() f.Close())
        Assert.Contains("Support us...", UI.Shown.Single())
        Assert.Equal(0, TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport)
    End Sub

    ''' <summary>
    ''' Checks for updates through a local stand-in of the version page: every request, as to a
    ''' proxy, gets a page holding the version between the markers.
    ''' </summary>
    Private Shared Sub CheckForUpdates(ByVal f As Form1, ByVal version As String)
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when the
        ' proxy address is built.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                Try
                    Do
                        Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                            Dim reader As New StreamReader(stream)
                            ' This loop reads and discards request lines up to the blank line that
                            ' ends the headers. If the client closes early, ReadLine returns
                            ' Nothing, which VB compares equal to "", so the loop still ends.
                            Do While reader.ReadLine() <> ""
                            Loop
                            ' The reply is HTTP/1.0 with no Content-Length, so the body ends when
                            ' the Using block closes the connection.
                            Dim page = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "<p>^^^^%%" & version & "^^^^%%</p>")
                            stream.Write(page, 0, page.Length)
                        End Using
                    Loop
                Catch ex As Exception
                End Try
            End Sub) With {.IsBackground = True}
        serve.Start()
        ' The previous default proxy is kept so that the Finally block can restore it even if the
        ' check or the wait throws.
        Dim before As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' From here on, every WebRequest that uses the default proxy reaches the listener,
        ' whatever host it names.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
        Try
            UI.Run(Sub()
                       Inv(f, "CheckForUpdatesToolStripMenuItem_Click", f, EventArgs.Empty)
                       ' The run is held until the check has recorded at least one message, so a
                       ' result that arrives after the handler returns is still seen.
                       WaitFor(Function() UI.Shown.Count > 0)
                   End Sub)
        Finally
            Net.WebRequest.DefaultWebProxy = before
            listener.Stop()
        End Try
    End Sub

    <Fact> Public Sub HelpTheWebLinksAndANewerVersionReachTheDesktopOpener()
        ' Nine opener records are expected in all, coming from the five link handlers, the
        ' settings link, the accepted update offer and the support prompt on close.
        Dim record As String = FakeOpener()
        Dim f As Form1 = StartForm()
        Try
            For Each handler In {"HelpToolStripMenuItem_Click", "VisitTheWebSiteToolStripMenuItem_Click", "LikeUsToolStripMenuItem_Click", "VersionsHistoryToolStripMenuItem_Click", "Label26_Click"}
                Click(f, handler)
                ' Each link is expected to open without recording any message.
                Assert.Empty(UI.Shown)
            Next
            Dim settings As New SettingsForm()
            Click(settings, "OpenSubtitlesLB_Click")
            settings.Dispose()
            ' Answering Yes to the newer-version prompt is what lets the update check add its
            ' pages to the records.
            UI.Answer = DialogResult.Yes
            CheckForUpdates(f, "3.1.0.0")
            Assert.Contains("A Newer Version  3.1.0.0  for TELVILIO is available.", UI.Shown.Single())
            ' Setting the counter to 15 again sends the close through the support path, which adds
            ' the last record.
            TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport = 15
            UI.Run(Sub() f.Close())
            ' The openers run side by side, so their lines come in any order.
            Assert.Equal({"1:TELVILIO Help.pdf", "1:http://www.product-site.example/", "1:http://social.product-site.example/page",
                          "1:http://www.product-site.example/history.html", "1:http://www.opensubtitles.org/",
                          "1:http://www.program-home.example/2009/10/blog-post.html", "1:http://www.opensubtitles.org/",
                          "1:http://www.product-site.example/history.html", "1:http://supportpage.example/"}.OrderBy(Function(l) l), Opened(record, 9).OrderBy(Function(l) l))
            Assert.True(File.Exists("TELVILIO Help.pdf"))
        Finally
            ' If an assertion failed before the normal close, the form is still visible and is
            ' closed here.
            If f.Visible Then UI.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact> Public Sub ChangeVideoPlayerStartsTheSelectorFromTargetDir()
        Dim dir As String = UI.TempDir()
        Dim selector As String = Path.Combine(dir, "Video Player Selector.exe")
        ' The selector is a shell script whose only effect is to create a "started" file, so its
        ' launch can be detected.
        File.WriteAllText(selector, "#!/bin/sh" & vbLf & "touch '" & dir & "/started'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & selector & """").WaitForExit()
        Dim f As Form1 = StartForm()
        Click(f, "ChangeVideoPlayerToolStripMenuItem_Click")
        ' With no TARGETDIR value in the registry, the handler is expected to report that it
        ' cannot open the selector.
        Assert.Contains("Unable to open Video Player Selector.", UI.Shown.Single())

        ' Once TARGETDIR points at the temp folder, the selector is expected to be started from
        ' there and the form to be hidden.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Easy Subtitle Synchroniser\")
            key.SetValue("TARGETDIR", dir & "/")
            key.Flush()
        End Using
        Try
            Click(f, "ChangeVideoPlayerToolStripMenuItem_Click")
            WaitFor(Function() File.Exists(Path.Combine(dir, "started")))
            Assert.True(File.Exists(Path.Combine(dir, "started")))
            Assert.False(f.Visible)
        Finally
            ' Passing False for throwOnMissingSubKey keeps the cleanup from throwing when the key
            ' is already gone.
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Easy Subtitle Synchroniser\", False)
        End Try
    End Sub
End Class
