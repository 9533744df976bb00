''' <summary>
''' Sorts search hits by MatchedBy, then MovieYear, then SubLanguageID in descending order, then
''' SubDownloadsCnt ascending. Each key is compared only when the keys before it are equal.
''' </summary>
Public Class SearchResultComparer
    Implements IComparer(Of SearchResult)

    Public Function Compare(ByVal x As SearchResult, _
     ByVal y As SearchResult) As Integer Implements _
     IComparer(Of SearchResult).Compare
        Dim retval As Integer

        retval = x.MatchedBy.CompareTo(y.MatchedBy)

        If retval = 0 Then

            retval = x.MovieYear.CompareTo(y.MovieYear)

            If retval = 0 Then
                retval = x.SubLanguageID.CompareTo( _
                           y.SubLanguageID)
                ' Negating the result flips the language comparison, so languages sort in
                ' descending order.
                retval = retval * -1
                If retval = 0 Then
                    ' Download counts are compared as numbers, so "9" comes before "10", unlike
                    ' the string comparisons above.
                    retval = Convert.ToInt64(x.SubDownloadsCnt). _
                        CompareTo(Convert.ToInt64(y.SubDownloadsCnt))
                End If
            End If

        End If

        Return retval
    End Function
End Class
