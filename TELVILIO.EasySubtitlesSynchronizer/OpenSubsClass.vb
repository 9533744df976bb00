Imports CookComputing.XmlRpc

''' <summary>
''' A session with the XML-RPC subtitle service at My.Settings.OpenSubtitlesUrl: log in, search,
''' log out. Token is "" while not logged in.
''' </summary>
Public Class OpenSubsClass

    Private ReadOnly m_proxy As IOpenSubs
    Private m_token As String = ""

    Public Sub New()
        m_proxy = XmlRpcProxyGen.Create(Of IOpenSubs)()
        m_proxy.Url = My.Settings.OpenSubtitlesUrl
    End Sub

    Public ReadOnly Property Token() As String
        Get
            Return m_token
        End Get
    End Property

    ''' <summary>status is "" when logged in, otherwise the reason the service or the connection gives.</summary>
    Public Function Login(ByVal user As String, ByVal password As String, ByVal lang As String, ByVal agent As String) As LoginStruct
        Dim res As New LoginStruct
        Try
            res = m_proxy.Login(user, password, lang, agent)
            If res.status IsNot Nothing AndAlso res.status.StartsWith("200") Then
                m_token = res.token
                res.status = ""
            Else
                m_token = ""
                If String.IsNullOrEmpty(res.status) Then res.status = "The service gave no status."
            End If
        Catch ex As Exception
            m_token = ""
            res.status = ex.Message
        End Try
        Return res
    End Function

    Public Function LogOut() As LogOutStruct
        Dim res As New LogOutStruct
        Try
            res = m_proxy.LogOut(m_token)
        Catch ex As Exception
            res.status = ex.Message
        End Try
        m_token = ""
        Return res
    End Function

    ''' <summary>Adds the hits to results.Subtitles; ErrorMes is "" on success, otherwise the reason.</summary>
    Public Function Search(ByVal results As Results, ByVal params() As SearchSubStruct) As Results
        Try
            Dim found As SearchResults = m_proxy.SearchSubtitles(m_token, params)
            results.Subtitles = If(found.data Is Nothing, New List(Of SearchResult), found.data.ToList())
            results.ErrorMes = ""
        Catch ex As Exception
            results.ErrorMes = ex.Message
        End Try
        Return results
    End Function

End Class
