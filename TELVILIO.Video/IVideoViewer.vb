Imports System
Imports System.Windows.Forms

''' <summary>
''' Controls a video player implementation must provide to the application.
''' </summary>
Public Interface IVideoViewer

    Sub PlayerInitialization()
    Sub StopVideo()
    Sub PlayPauseVideo(ByVal play As Boolean)
    Sub PlayVideo(ByVal PlayListPosition As Integer)
    Sub ClearVideoPlayer()
    Function AddVideo(ByVal filename As String) As Integer 'Add New Video on Position 1 if a Video is playing

    Sub ToggleMute()
    Function isMute() As Boolean
    Sub setVolume(ByVal vol As Integer)

    Function Position() As Double 'Current Position in miliseconds
    ''' <summary>
    ''' Takes the same millisecond unit that Position returns.
    ''' </summary>
    Sub setPosition(ByVal ms As Double) 'Set the Position in miliseconds
    ''' <summary>
    ''' Moves by ms relative to the current position.
    ''' </summary>
    Sub MoveRelative(Optional ByVal ms As Double = 0.0)
    Function getDuration() As Double
    Function getFPS() As Double

    Function GetOcxState() As String
    Function GetVideoPlayerName() As String


    Function AudioTracksCount() As Integer
    Function ChangeAudiotrack(ByVal index As Integer) As String
    Function CurrentAudioTrackIndex() As Integer
    Function currentAudiotrackdescription() As String

End Interface
