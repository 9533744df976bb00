' Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer), which
' cannot be had here. It renders no picture and plays no sound: a clock gives the position while
' playing, play/pause/stop set the status text, mute and volume are kept, and the duration of the
' loaded file is read from the file where that is simple (an AVI's main header), 0 otherwise.
Imports System.ComponentModel
Imports System.Diagnostics

Public Class AxWindowsMediaPlayer
    Inherits Control
    Implements ISupportInitialize

    Private m_url As String = ""

    Public Sub New()
        BackColor = Drawing.Color.Black
        Ctlcontrols = New PlayerControls(Me)
        settings = New PlayerSettings()
    End Sub

    Public ReadOnly Property Ctlcontrols As PlayerControls
    Public ReadOnly Property settings As PlayerSettings
    Public Property uiMode As String = "full"
    Public Property windowlessVideo As Boolean
    Public Property fullScreen As Boolean
    Public Property Ctlenabled As Boolean = True
    Public Property enableContextMenu As Boolean = True
    Public Property OcxState As AxHost.State
    Public Property status As String = ""

    ''' <summary>Loading a file stops the one before and reads the new one's duration.</summary>
    Public Property URL As String
        Get
            Return m_url
        End Get
        Set(ByVal value As String)
            Ctlcontrols.stop()
            m_url = If(value, "")
            Ctlcontrols.currentItem = New PlayerMedia(AviDuration(m_url))
            Ctlcontrols.currentPosition = 0
            status = If(m_url = "", "", "Ready")
        End Set
    End Property

    ''' <summary>Seconds from the AVI main header (frames times microseconds per frame), 0 for other files.</summary>
    Public Shared Function AviDuration(ByVal file As String) As Double
        Try
            Dim head(4095) As Byte
            Dim n As Integer
            Using fs As New FileStream(file, FileMode.Open, FileAccess.Read)
                n = fs.Read(head, 0, head.Length)
            End Using
            If n < 12 OrElse System.Text.Encoding.ASCII.GetString(head, 0, 4) <> "RIFF" OrElse System.Text.Encoding.ASCII.GetString(head, 8, 4) <> "AVI " Then Return 0
            For i As Integer = 12 To n - 32
                If System.Text.Encoding.ASCII.GetString(head, i, 4) = "avih" Then
                    Dim microSecPerFrame As UInteger = BitConverter.ToUInt32(head, i + 8)
                    Dim totalFrames As UInteger = BitConverter.ToUInt32(head, i + 24)
                    Return totalFrames * CDbl(microSecPerFrame) / 1000000.0
                End If
            Next
        Catch ex As Exception
        End Try
        Return 0
    End Function

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>Play, pause, stop and the position in seconds, kept by a clock.</summary>
Public Class PlayerControls
    Private ReadOnly m_player As AxWindowsMediaPlayer
    Private ReadOnly m_clock As New Stopwatch()
    Private m_start As Double

    Friend Sub New(ByVal player As AxWindowsMediaPlayer)
        m_player = player
    End Sub

    Public Property currentItem As PlayerMedia = New PlayerMedia(0)

    Public Property currentPosition As Double
        Get
            Dim pos As Double = m_start + m_clock.Elapsed.TotalSeconds
            If currentItem.duration > 0 AndAlso pos >= currentItem.duration Then
                pos = currentItem.duration
                If m_clock.IsRunning Then m_clock.Reset() : m_start = pos : m_player.status = "Stopped"
            End If
            Return pos
        End Get
        Set(ByVal value As Double)
            m_start = Math.Max(0, value)
            If m_clock.IsRunning Then m_clock.Restart() Else m_clock.Reset()
        End Set
    End Property

    Public Sub play()
        If m_player.URL = "" Then Return
        m_clock.Start()
        m_player.status = "Playing"
    End Sub

    Public Sub pause()
        If Not m_clock.IsRunning Then Return
        m_start = currentPosition
        m_clock.Reset()
        m_player.status = "Paused"
    End Sub

    Public Sub [stop]()
        m_clock.Reset()
        m_start = 0
        If m_player.status <> "" Then m_player.status = "Stopped"
    End Sub
End Class

Public Class PlayerMedia
    Public Sub New(ByVal seconds As Double)
        duration = seconds
    End Sub

    Public ReadOnly Property duration As Double
End Class

Public Class PlayerSettings
    Public Property mute As Boolean
    Public Property volume As Integer = 50
End Class
