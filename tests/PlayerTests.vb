Imports Microsoft.Win32
Imports TELVILIO.VideoPlayers

Public Module Videos
    ''' <summary>Writes an AVI-style file whose main header gives the frames and microseconds per frame.</summary>
    Public Function WriteAvi(ByVal file As String, ByVal frames As Integer, ByVal microSecPerFrame As Integer) As String
        Using w As New BinaryWriter(IO.File.Create(file))
            ' A RIFF header of size 200 and form AVI, then a 68-byte LIST holding hdrl and a
            ' 56-byte avih chunk; BinaryWriter writes each Integer as four little-endian bytes.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(200) : w.Write(Text.Encoding.ASCII.GetBytes("AVI LIST"))
            w.Write(68) : w.Write(Text.Encoding.ASCII.GetBytes("hdrlavih")) : w.Write(56)
            ' avih begins with microseconds per frame, then three zero Int32 fields (max bytes per
            ' second, padding granularity, flags), then the total frame count.
            w.Write(microSecPerFrame) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(frames)
            ' Zero bytes fill the remaining header fields, so the file is long enough for the
            ' header to be read in full.
            w.Write(New Byte(99) {})
        End Using
        Return file
    End Function
End Module

Public Class PlayerTests
    <Fact> Public Sub PlaysPausesSeeksMutesAndStopsInMilliseconds()
        Dim p As New VideoPlayerClass()
        p.PlayerInitialization()
        Assert.Equal("none", p.uiMode)
        ' AddVideo returns 0 for this file, and the duration comes from the header: 250 frames ×
        ' 40000 µs = 10,000,000 µs = 10000 ms.
        Assert.Equal(0, p.AddVideo(WriteAvi(Path.Combine(UI.TempDir(), "clip.avi"), 250, 40000)))
        Assert.Equal(10000.0, p.getDuration(), 3)
        p.PlayPauseVideo(True)
        ' 150 ms of playback must land in the loose 100–2000 ms window; once paused, the position
        ' is unchanged 50 ms later.
        Threading.Thread.Sleep(150)
        p.PlayPauseVideo(False)
        Dim paused As Double = p.Position()
        Assert.InRange(paused, 100.0, 2000.0)
        Assert.Equal("Paused", p.status)
        Threading.Thread.Sleep(50)
        Assert.Equal(paused, p.Position())
        ' Positions are in milliseconds: 1500 + 4000 = 5500, while a further 5000 would reach
        ' 10500, past the 10000 ms duration, so that move is refused and 5500 stays.
        p.setPosition(1500)
        Assert.Equal(1500.0, p.Position(), 3)
        p.MoveRelative(4000)
        Assert.Equal(5500.0, p.Position(), 3)
        p.MoveRelative(5000)
        Assert.Equal(5500.0, p.Position(), 3)
        p.ToggleMute()
        Assert.True(p.isMute())
        p.setVolume(30)
        Assert.Equal(30, p.settings.volume)
        p.PlayVideo(0)
        ' ClearVideoPlayer must stop a playing video within one second and put the position back
        ' at 0.
        Dim watch = Diagnostics.Stopwatch.StartNew()
        p.ClearVideoPlayer()
        Assert.Equal("Stopped", p.status)
        Assert.True(watch.ElapsedMilliseconds < 1000)
        Assert.Equal(0.0, p.Position())
    End Sub

    <Fact> Public Sub DurationIsZeroForAFileWithoutAviHeader()
        Dim p As New VideoPlayerClass()
        Dim file As String = Path.Combine(UI.TempDir(), "clip.mkv")
        IO.File.WriteAllText(file, "not a video")
        p.AddVideo(file)
        ' Without an AVI header the duration is 0 rather than an error.
        Assert.Equal(0.0, p.getDuration())
    End Sub
End Class

<Collection("UI")>
Public Class InstallerTests
    ''' <summary>
    ''' The key lives under HKEY_LOCAL_MACHINE, so the test needs write rights there.
    ''' </summary>
    Private Const RegPath As String = "SOFTWARE\Easy Subtitle Synchroniser\"

    <Fact> Public Sub InstallCopiesTheChosenPlayersFiles()
        Dim dir As String = UI.TempDir()
        For Each player As String In {"WMP", "VLC"}
            Directory.CreateDirectory(Path.Combine(dir, player))
            File.WriteAllText(Path.Combine(dir, player, "player.txt"), player)
        Next
        ' Install reads TARGETDIR to find the WMP and VLC folders and copies the chosen player's
        ' files into it.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(RegPath)
            key.SetValue("TARGETDIR", dir & "/")
            key.Flush()
        End Using
        Try
            UI.Run(Sub() Call New CustomActions.class2().Install(New Hashtable()))
            ' Without a VLC key, the WMP files are copied and two messages follow, the second
            ' about video codecs.
            Assert.Equal("WMP", File.ReadAllText(Path.Combine(dir, "player.txt")))
            Assert.Contains("Windows Media Player is now the default video player", UI.Shown(0))
            Assert.Contains("video codecs", UI.Shown(1))

            ' An empty VLC key is enough for Install to choose VLC.
            Registry.LocalMachine.CreateSubKey("SOFTWARE\VideoLAN\VLC").Flush()
            UI.Run(Sub() Call New CustomActions.class2().Install(New Hashtable()))
            Assert.Equal("VLC", File.ReadAllText(Path.Combine(dir, "player.txt")))
            Assert.Contains("VLC is now the default video player", UI.Shown.Single())
        Finally
            ' With False, DeleteSubKeyTree does not throw for a missing key, so cleanup runs
            ' whichever step failed.
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\VideoLAN", False)
            Registry.LocalMachine.DeleteSubKeyTree(RegPath, False)
        End Try
    End Sub

    <Fact> Public Sub InstallWithoutTheKeyShowsTheErrorAndCopyFilesNeedsTheFolder()
        ' Without the install key, Install shows an error instead of throwing, and copyFiles
        ' returns False for a folder that does not exist.
        UI.Run(Sub() Call New CustomActions.class2().Install(New Hashtable()))
        Assert.Contains("Error selecting video player", UI.Shown.Single())
        Assert.False(New ChangeVideoPlayer().copyFiles(Path.Combine(UI.TempDir(), "WMP")))
    End Sub
End Class
