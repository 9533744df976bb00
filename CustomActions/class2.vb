' Install-time custom action that picks a default video player and copies its files into the
' application's install directory. It chooses the "VLC" tag when VLCchecker reports an
' installation and otherwise keeps "WMP". It then reads TARGETDIR from a registry key under HKLM
' and hands ChangeVideoPlayer.copyFiles the directory path with the tag appended. Message boxes
' report the result. Uninstall does nothing.
Imports TELVILIO
Imports System.Configuration
Imports System.Configuration.Install
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Windows.Forms


<RunInstaller(True)> Public Class class2
    Inherits System.Configuration.Install.Installer

    Public Overrides Sub Install(ByVal stateSaver As IDictionary)

        Dim vlcChecker As New VideoPlayers.VLCchecker()
        ' The first tag is the fallback, replaced only when the check below succeeds.
        Dim player As String = "WMP"
        Dim VideoPlayerName As String = "Windows Media Player"
        If vlcChecker.VLCinstallationExists() Then
            player = "VLC"
            VideoPlayerName = "VLC"
        End If

        Try
            Const RegPath As String = "SOFTWARE\Easy Subtitle Synchroniser\"
            ' OpenSubKey returns Nothing for a missing key, so the GetValue call then throws and
            ' control goes to the Catch.
            Dim appKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RegPath)
            Dim TargetDir As String = CStr(appKey.GetValue("TARGETDIR"))
            appKey.Close()
            Dim playerChanger As New VideoPlayers.ChangeVideoPlayer()
            ' The player name is appended with no separator, e.g. TARGETDIR "C:\TELVILIO\" plus "VLC"
            ' gives "C:\TELVILIO\VLC".
            Dim ok As Boolean = playerChanger.copyFiles(TargetDir + player)
            ' When copyFiles returns False, no message is shown.
            If ok Then
                MessageBox.Show(VideoPlayerName + " is now the default video player for Easy Sybtitles Synchronizer." + Environment.NewLine + _
                "If you want to change the video player open 'Start>Programs>Easy Sybtitles Synchronizer>Video Player Selector'", "TELVILIO Video Selector", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If player = "WMP" Then MessageBox.Show("You may need to download from the Interner video codecs...", "TELVILIO Video Selector", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Errors are only shown and never rethrown, so the installation itself goes on.
            MessageBox.Show(ex.Message + Environment.NewLine + "Please open  'Start>Programs>Easy Sybtitles Synchronizer>Video Player Selector' as Administrator in order to select a video player.", "Error selecting video player", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Overrides Sub Uninstall(ByVal savedState As IDictionary)

    End Sub


End Class
