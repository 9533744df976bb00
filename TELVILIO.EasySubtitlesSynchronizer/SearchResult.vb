''' <summary>
''' Holds one subtitle search hit as a plain value record, with every field stored as a string. Two
''' properties change what they return: SubAddDate is cut to its first ten characters, and MovieName
''' falls back to MovieNameEng. Because this is a Structure, assignment copies the whole value.
''' SubsContents pairs a subtitle id with a file name and its text.
''' </summary>
Public Structure SearchResult
    Public Property MatchedBy() As String
    Public Property IDSubMovieFile() As String
    Public Property MovieHash() As String
    Public Property MovieByteSize() As String
    Public Property MovieTimeMS() As String
    Public Property IDSubtitleFile() As String
    Public Property SubFileName() As String
    Public Property SubActualCD() As String
    Public Property SubSize() As String
    Public Property SubHash() As String
    Public Property IDSubtitle() As String
    Public Property UserID() As String
    Public Property SubLanguageID() As String
    Public Property SubFormat() As String
    Public Property SubSumCD() As String
    Public Property SubAuthorComment() As String

    Private m_SubAddDate As String

    ''' <summary>
    ''' A value longer than ten characters, such as one of 19 characters, yields its first 10. A
    ''' shorter value makes Substring throw and is returned whole, and Nothing is returned as
    ''' Nothing.
    ''' </summary>
    Public Property SubAddDate() As String
        Get
            Try
                Return m_SubAddDate.Substring(0, 10)
            Catch ex As Exception
                Return m_SubAddDate
            End Try
        End Get
        Set(ByVal value As String)
            m_SubAddDate = value
        End Set
    End Property

    Public Property SubBad() As String
    Public Property SubRating() As String
    Public Property SubDownloadsCnt() As String
    Public Property MovieReleaseName() As String
    Public Property IDMovie() As String
    Public Property IDMovieImdb() As String

    Private m_MovieName As String
    Private m_MovieNameEng As String

    ''' <summary>
    ''' A stored name that is Nothing, empty or only whitespace falls back to MovieNameEng. Setting
    ''' MovieName to "  " therefore still reads back the English name.
    ''' </summary>
    Public Property MovieName() As String
        Get
            If m_MovieName IsNot Nothing AndAlso m_MovieName.Trim <> "" Then
                Return m_MovieName
            Else
                Return m_MovieNameEng
            End If
        End Get
        Set(ByVal value As String)
            m_MovieName = value
        End Set
    End Property

    Public Property MovieNameEng() As String
        Get
            Return m_MovieNameEng
        End Get
        Set(ByVal value As String)
            m_MovieNameEng = value
        End Set
    End Property

    Public Property MovieYear() As String
    Public Property MovieImdbRating() As String
    Public Property UserNickName() As String
    Public Property ISO639() As String
    Public Property LanguageName() As String
    Public Property SubComments() As String
    Public Property SubDownloadLink() As String
    Public Property ZipDownloadLink() As String
    Public Property SubtitlesLink() As String

End Structure

''' <summary>
''' The fields are public, so they can be changed after the constructor sets them.
''' </summary>
Public Class SubsContents
    Public SubId As String
    Public filename As String
    Public contents As String

    Sub New(ByVal _subId As String, ByVal _filename As String, ByVal _contents As String)
        SubId = _subId
        filename = _filename
        contents = _contents
    End Sub
End Class
