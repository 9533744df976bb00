' Wraps the Windows Media Player ActiveX control behind the IVideoViewer interface, so callers
' work in milliseconds while the control works in seconds. Loading a file sets the control's URL.
' Playback and seeking go through its Ctlcontrols, and volume and mute go through its settings.
' Clearing polls the control's status until it reports stopped. The audio-track and frame-rate
' queries return fixed zero or empty values.
Imports TELVILIO.Video
Imports System.Threading

Public Class VideoPlayerClass
    Inherits AxWMPLib.AxWindowsMediaPlayer
    Implements IVideoViewer


    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub PlayerInitialization() Implements IVideoViewer.PlayerInitialization
        Me.windowlessVideo = False
        Me.fullScreen = False
        Me.Ctlenabled = True
        Me.enableContextMenu = True
        ' A uiMode of "none" hides the control's built-in transport bar and shows only the video
        ' area.
        MyBase.uiMode = "none"
    End Sub

    Public Sub PlayPauseVideo(ByVal play As Boolean) Implements IVideoViewer.PlayPauseVideo
        If play Then
            MyBase.Ctlcontrols.play()
        Else
            MyBase.Ctlcontrols.pause()
        End If
        Thread.Sleep(10)
    End Sub

    ''' <summary>
    ''' The playlist position is ignored, so this plays whatever URL was last assigned by AddVideo.
    ''' </summary>
    Public Sub PlayVideo(ByVal playlistposition As Integer) Implements IVideoViewer.PlayVideo
        MyBase.Ctlcontrols.play()
    End Sub

    Public Sub StopVideo() Implements IVideoViewer.StopVideo
        MyBase.Ctlcontrols.stop()
    End Sub

    Public Sub ToggleMute() Implements IVideoViewer.ToggleMute
        MyBase.settings.mute = Not MyBase.settings.mute
    End Sub

    Public Function isMute() As Boolean Implements IVideoViewer.isMute
        Return MyBase.settings.mute
    End Function

    Public Sub setVolume(ByVal vol As Integer) Implements IVideoViewer.setVolume
        MyBase.settings.volume = vol
    End Sub

    Public Sub MoveRelative(Optional ByVal ms As Double = 0) Implements IVideoViewer.MoveRelative
        ' Both bounds must hold. For example, at 5000 ms a step of -6000 gives -1000 and nothing
        ' moves. With no item loaded, getDuration returns 0, so no offset can satisfy both tests.
        If Me.Position + ms >= 0 And Me.Position + ms < Me.getDuration Then
            ' Converts milliseconds back to the control's seconds, for example 12500 ms becomes
            ' 12.5.
            MyBase.Ctlcontrols.currentPosition = (Me.Position + ms) / 1000
        End If
    End Sub

    Public Function getDuration() As Double Implements IVideoViewer.getDuration
        Dim dur As Double

        Try
            ' Reading the current item throws when nothing is loaded, which is reported as a
            ' duration of 0.
            dur = MyBase.Ctlcontrols.currentItem.duration * 1000
        Catch ex As Exception
            Return 0
        End Try

        Return dur
    End Function

    Public Function getFPS() As Double Implements IVideoViewer.getFPS
        Try

        Catch ex As Exception

        End Try

        Return 0
    End Function

    Public Function Position() As Double Implements IVideoViewer.Position
        Return MyBase.Ctlcontrols.currentPosition * 1000
    End Function

    Public Sub setPosition(ByVal ms As Double) Implements IVideoViewer.setPosition
        MyBase.Ctlcontrols.currentPosition = ms / 1000
    End Sub

    Public Function AddVideo(ByVal filename As String) As Integer Implements IVideoViewer.AddVideo
        ' Assigning the URL replaces the loaded media rather than queueing it, so the returned
        ' index is always 0.
        MyBase.URL = filename
        Return 0
    End Function

    Public Sub ClearVideoPlayer() Implements IVideoViewer.ClearVideoPlayer

        Dim i As Integer = 0

        ' Retries every 100 ms and gives up after 51 attempts, about 5.1 seconds, even if the
        ' control never reports stopped.
        Do Until (MyBase.status = "Stopped" Or MyBase.status = "")
            StopVideo()
            Thread.Sleep(100)
            i += 1
            If i > 50 Then Exit Do
        Loop
    End Sub

    Public Function GetVideoPlayerName() As String Implements IVideoViewer.GetVideoPlayerName
        Return "Windows Media Player"
    End Function

    Public Function GetOcxState() As String Implements IVideoViewer.GetOcxState
        Return "AxWindowsMediaPlayer1.OcxState"
    End Function

    ''' <summary>
    ''' Audio tracks are not enumerated, so the count and the current index are 0 and the
    ''' descriptions are empty.
    ''' </summary>
    Public Function AudioTracksCount() As Integer Implements IVideoViewer.AudioTracksCount
        Return 0
    End Function

    Public Function ChangeAudiotrack(ByVal index As Integer) As String Implements IVideoViewer.ChangeAudiotrack
        Return ""
    End Function

    Public Function CurrentAudioTrackIndex() As Integer Implements IVideoViewer.CurrentAudioTrackIndex
        Return 0
    End Function

    Public Function currentAudiotrackdescription() As String Implements IVideoViewer.currentAudiotrackdescription
        Return ""
    End Function
End Class
