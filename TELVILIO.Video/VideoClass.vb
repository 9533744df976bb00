''' <summary>
''' Holds one video file's metadata and playback state. Assigning FullFileName resets every derived
''' field, then reads name, extension, folder and byte size from disk, parses season and episode
''' through HelpClass, and picks the best-matching subtitle file in the same folder. Duration,
''' position, FPS, state and playlist slot are plain storage that callers fill in. RenameFile moves
''' the file on disk and then assigns FullFileName again, so every derived field is recomputed for
''' the new name.
''' </summary>
Public Class VideoClass

    Private m_fullfileName As String

    Private m_fileName As String
    Private m_fileNameExtension As String
    Private m_path As String
    Private m_duration As Double
    Private m_currentPosition As Double

    Private m_isPlaying As Boolean = False
    Private m_videoState As VideoState
    Private m_playListPosition As Integer = 0

    ''' <summary>
    ''' The constructor overwrites this -1 with 0.0, so a new instance reports an FPS of 0.
    ''' </summary>
    Private m_fps As Double = -1


    Private m_likelySubtitleFile As String

    ''' <summary>
    ''' Both are 0 until FullFileName is first assigned. After that, -1 means no value was found,
    ''' and the subtitle search adds its season/episode bonus only when neither is -1.
    ''' </summary>
    Private m_season As Integer
    Private m_episode As Integer


    Private m_moviebytesize As Long

#Region "Constructors"

    Public Sub New()

        m_videoState = VideoState.Stopped
        m_fullfileName = ""
        m_playListPosition = 0
        m_duration = 0.0
        m_fps = 0.0
    End Sub

#End Region

#Region "Properties"
    Public Property FullFileName() As String
        Get
            Return m_fullfileName
        End Get

        Set(value As String)
            ' Everything derived is cleared first, so a blank name leaves no stale data from the
            ' previous file.
            m_fileName = ""
            m_fileNameExtension = ""
            m_path = ""
            m_duration = 0.0
            m_likelySubtitleFile = Nothing
            m_moviebytesize = 0
            m_season = -1
            m_episode = -1


            ' Callers join folder and name with "\"; it becomes the separator of the system.
            m_fullfileName = value?.Replace("\"c, IO.Path.DirectorySeparatorChar)
            ' Nothing is turned into "" so the Trim below cannot fail. FileName then stays
            ' Nothing, whereas a blank string leaves it as "".
            If (m_fullfileName Is Nothing) Then
                m_fullfileName = ""
                m_fileName = Nothing
            End If

            If (m_fullfileName.Trim() = "") Then
                Return
            End If

            ' fi.Length fails for a file that does not exist, so the setter expects an existing
            ' path. If it fails, the fields stay reset and the season, episode and subtitle steps
            ' do not run.
            Dim fi As IO.FileInfo = New IO.FileInfo(m_fullfileName)
            Me.m_fileName = fi.Name
            ' The dot is stripped: "clip.mkv" gives "mkv".
            Me.m_fileNameExtension = fi.Extension.Replace(".", "")
            Me.m_path = fi.DirectoryName

            Me.m_moviebytesize = fi.Length

            m_season = HelpClass.getSeason(m_fileName)
            m_episode = HelpClass.getEpisode(m_fileName)

            m_likelySubtitleFile = getLikelySubtitlefile()

        End Set
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return m_fileName
        End Get
    End Property
    Public ReadOnly Property FileNameExtension() As String
        Get
            Return m_fileNameExtension
        End Get
    End Property
    Public ReadOnly Property FileNameWithoutExtension() As String
        Get
            ' "show.s01e02.mkv" with extension "mkv" gives "show.s01e02".
            Return m_fileName.Replace("." + Me.m_fileNameExtension, "")
        End Get
    End Property
    Public ReadOnly Property Path() As String
        Get
            Return m_path
        End Get
    End Property

    Public ReadOnly Property Season() As Integer
        Get
            Return m_season
        End Get
    End Property
    Public ReadOnly Property Episode() As Integer
        Get
            Return m_episode
        End Get
    End Property

    Public ReadOnly Property LikelySubtitleFile() As String
        Get
            Return m_likelySubtitleFile
        End Get
    End Property

    Public Property PlayListPosition() As Integer
        Get
            Return Me.m_playListPosition
        End Get

        Set(value As Integer)
            Me.m_playListPosition = value
        End Set
    End Property

    Public Property Duration() As Double
        Get
            Return m_duration
        End Get
        Set(value As Double)
            m_duration = value
        End Set
    End Property

    Public Property CurrentPosition() As Double
        Get
            Return m_currentPosition
        End Get
        Set(value As Double)
            m_currentPosition = value
        End Set
    End Property

    Public Property FPS() As Double
        Get
            Return m_fps
        End Get
        Set(value As Double)
            m_fps = value
        End Set
    End Property

    Public Property VideoState() As VideoState
        Get
            Return m_videoState
        End Get
        Set(value As VideoState)
            m_videoState = value
        End Set
    End Property
    Public ReadOnly Property Moviebytesize() As Long
        Get
            Return m_moviebytesize
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Returns only the file name, not the full path, and returns "" when no .srt/.sub file scores
    ''' above zero.
    ''' </summary>
    Private Function getLikelySubtitlefile() As String

        Dim movieNameParts = Me.FileNameWithoutExtension().Split(HelpClass.Separators)
        Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(Me.Path)
        Dim fis() As IO.FileInfo = di.GetFiles()

        Dim result As String = ""
        Dim maxHits As Integer = 0

        For i As Integer = 0 To fis.Count - 1

            Dim hits As Integer = 0

            ' The extension check is case-sensitive, so ".SRT" files are skipped.
            If fis(i).Extension = ".srt" Or fis(i).Extension = ".sub" Then
                Dim captionNameParts = fis(i).Name.Replace(fis(i).Extension, "").Split(HelpClass.Separators)

                'check if the name is a constains of the movie name.
                For q As Integer = 0 To movieNameParts.Count - 1
                    For k As Integer = 0 To captionNameParts.Count - 1
                        ' Each pair of equal parts (trimmed, case-insensitive) scores 1 when the
                        ' movie part passes IsNotBadWord. Movie parts {Show, S01E02} against
                        ' subtitle parts {Show, S01E02, en} give 2, or 0 for any part rejected as
                        ' a bad word.
                        If _
                            movieNameParts(q).Trim().ToUpper() = captionNameParts(k).Trim().ToUpper() And _
                            HelpClass.IsNotBadWord(movieNameParts(q).Trim()) Then
                            hits += 1
                        End If
                    Next
                Next


                If Not Me.m_season = -1 And Not Me.m_episode = -1 Then
                    ' The subtitle's season and episode are parsed from its full path, while the
                    ' movie's come from its file name. A match adds 5, so in the example above the
                    ' score becomes 7.
                    If Me.m_episode = HelpClass.getEpisode(fis(i).FullName) And Me.m_season = HelpClass.getSeason(fis(i).FullName) Then
                        hits += 5
                    End If
                End If


                ' Only a strictly greater score replaces the current best, so ties keep the
                ' earlier file in GetFiles order.
                If hits > maxHits Then
                    result = fis(i).Name
                    maxHits = hits
                End If


            End If

            'Next subtitle file
        Next

        Return result

    End Function

    ''' <summary>
    ''' Returns True with nothing done when there is no current file or the new name is identical (a
    ''' case-sensitive comparison). Returns False only when an exception is caught. A message box is
    ''' shown for success and for failure.
    ''' </summary>
    Public Function RenameFile(ByVal newFilename As String) As Boolean
        'Rename A a Filename
        If (Me.FullFileName Is Nothing OrElse FullFileName = "") Then
            Return True
        End If
        If (newFilename = Me.FullFileName) Then
            Return True
        End If

        Dim fiOld As IO.FileInfo
        Dim fiNew As IO.FileInfo
        Try
            fiOld = New IO.FileInfo(Me.FullFileName)

            fiNew = New IO.FileInfo(newFilename)
            ' MoveTo fails when the target exists, so an existing file at the new name is deleted
            ' first, unless it is the video itself under another letter case.
            If (fiNew.Exists AndAlso Not String.Equals(fiOld.FullName, fiNew.FullName, StringComparison.OrdinalIgnoreCase)) Then
                fiNew.Delete() ' File will be moved.
            End If
            fiOld.MoveTo(newFilename)


            ' Assigning the property reruns the setter, so name, extension, path, size, season,
            ' episode and subtitle all match the moved file.
            Me.FullFileName = newFilename 'Set new filename for this.

            System.Windows.Forms.MessageBox.Show("Video File renamed to " & Me.FileName, "Video File Renamed", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Return True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Renaming Video File", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return False
        Finally
            fiOld = Nothing
            fiNew = Nothing
        End Try

    End Function

End Class

''' <summary>
''' Stopped is the first member (value 0) and is also the state the constructor sets.
''' </summary>
Public Enum VideoState
    Stopped
    Playing
    Paused
End Enum
