''' <summary>
''' Holds the outcome of a subtitle search: a list of SearchResult hits, an error message, a found
''' flag and the time of the last assignment. Assigning Subtitles either appends to the list or
''' replaces it, depending on Append, and then recomputes Found.
''' </summary>
Public Class Results

    Private _data As List(Of SearchResult)
    Private _errorMess As String
    Private _found As Boolean
    Private _append As Boolean
    ''' <summary>
    ''' Stays at the default Date value until Subtitles is first assigned.
    ''' </summary>
    Private _lastSearch As Date

    Public Sub New()
        _data = New List(Of SearchResult)
        _errorMess = ""
        _found = False
        _append = True
    End Sub

    ''' <summary>
    ''' A Nothing list is replaced by an empty one, so Subtitles does not return Nothing after
    ''' construction. Found is true only when the list has entries.
    ''' </summary>
    Public Sub New(ByVal Data As List(Of SearchResult))
        _data = Data
        _errorMess = ""
        _append = True

        If _data Is Nothing Then _data = New List(Of SearchResult)

        If _data.Count = 0 Then _found = False Else _found = True
    End Sub

    Public Property Subtitles() As List(Of SearchResult)
        Get
            Return _data
        End Get
        Set(ByVal value As List(Of SearchResult))
            ' The timestamp is set on every assignment, including one that adds nothing.
            _lastSearch = Now
            ' With Append on, which is the default, new hits are added to the list (Nothing adds
            ' none). With it off, the list is replaced.
            If Not _append Then
                _data = value
            ElseIf value IsNot Nothing Then
                _data.AddRange(value)
            End If
            ' When Append is off and value is Nothing, _data is Nothing here and Count throws. The
            ' catch sets Found to false, and the check below then restores an empty list.
            Try
                If _data.Count = 0 Then _found = False Else _found = True
            Catch ex As Exception
                _found = False
            End Try
            If _data Is Nothing Then _data = New List(Of SearchResult)
        End Set
    End Property

    Public Property ErrorMes() As String
        Get
            Return _errorMess
        End Get
        Set(ByVal value As String)
            _errorMess = value
        End Set
    End Property

    ''' <summary>
    ''' Found is recomputed only by the constructor and the Subtitles setter, so setting it directly
    ''' can leave it out of step with the list.
    ''' </summary>
    Public Property Found() As Boolean
        Get
            Return _found
        End Get
        Set(ByVal value As Boolean)
            _found = value
        End Set
    End Property

    Public Property Append() As Boolean
        Get
            Return _append
        End Get
        Set(ByVal value As Boolean)
            _append = value
        End Set
    End Property

    Public ReadOnly Property LastSearch() As DateTime
        Get
            Return _lastSearch
        End Get

    End Property

End Class
