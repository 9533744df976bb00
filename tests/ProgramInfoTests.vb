Imports Microsoft.Win32
Imports TELVILIO.EasySubtitlesSynchronizer

<Collection("UI")>
Public Class ProgramInfoTests
    <Fact> Public Sub AboutUpdatesAndTheSupportDialogOnThe15thStart()
        Dim f As Form1 = StartForm()
        Click(f, "AboutToolStripMenuItem1_Click")
        Assert.StartsWith("About ", UI.Shown.Single())

        UI.Run(Sub()
                   Inv(f, "CheckForUpdatesToolStripMenuItem_Click", f, EventArgs.Empty)
                   WaitFor(Function() False, 1000)
               End Sub)
        Assert.Empty(UI.Shown)

        TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport = 15
        UI.OnDialog = Function(d) TypeOf d Is SupportForm AndAlso UI.Press(CType(d, SupportForm).Button1)
        UI.Run(Sub() f.Close())
        Assert.Contains("Support us...", UI.Shown.Single())
        Assert.Equal(0, TELVILIO.EasySubtitlesSynchronizer.My.Settings.TimesToSupport)
    End Sub

    <Fact> Public Sub ChangeVideoPlayerStartsTheSelectorFromTargetDir()
        Dim dir As String = UI.TempDir()
        Dim selector As String = Path.Combine(dir, "Video Player Selector.exe")
        File.WriteAllText(selector, "#!/bin/sh" & vbLf & "touch '" & dir & "/started'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & selector & """").WaitForExit()
        Dim f As Form1 = StartForm()
        Click(f, "ChangeVideoPlayerToolStripMenuItem_Click")
        Assert.Contains("Unable to open Video Player Selector.", UI.Shown.Single())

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
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Easy Subtitle Synchroniser\", False)
        End Try
    End Sub
End Class
