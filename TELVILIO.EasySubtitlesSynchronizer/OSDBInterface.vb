' Open Subtitles XML-RPC


Imports System.Xml.Serialization
Imports System
Imports CookComputing.XmlRpc
Imports System.Xml
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography


''' <summary>
''' Returned by LogIn. Its token is the string the other calls in IOpenSubs take as their first
''' argument.
''' </summary>
Public Structure LoginStruct
    Dim token As String
    Dim status As String
    Dim seconds As Double
End Structure

Public Structure LogOutStruct
    Dim status As String
    Dim seconds As Double
End Structure

''' <summary>
''' XML-RPC.NET matches these fields to response members by name. Each field's type must match the
''' type the server sends for that member, or deserialization fails, so the Integer and String
''' fields cannot be swapped freely.
''' </summary>
Public Structure ServerInfoStruct
    Dim subs_downloads As String
    Dim movies_aka As String
    Dim users_loggedin As Integer
    Dim users_online_program As Integer
    Dim seconds As Double
    Dim users_max_alltime As String
    Dim xmlrpc_version As String
    Dim movies_total As String
    Dim total_subtitles_languages As String
    Dim application As String
    Dim contact As String
    Dim users_online_total As Integer
    Dim xmlrpc_url As String
    Dim users_registered As String
    Dim subs_subtitle_files As String
    Dim website_url As String
End Structure

''' <summary>
''' One search criterion. SearchSubtitles sends an array of these, so several criteria can go in one
''' call.
''' </summary>
Public Structure SearchSubStruct
    Public sublanguageid As String
    Public moviehash As String
    ''' <summary>
    ''' XML-RPC has no 64-bit integer: Double maps to double, which holds sizes over 2 GiB exactly.
    ''' </summary>
    Public moviebytesize As Double
    Public imdbid As String
    Public query As String
End Structure

Public Structure SearchSubStructArray
    Dim SearchSub() As SearchSubStruct
End Structure

''' <summary>
''' Returned by SearchSubtitles. Its array is filled from the response member named data.
''' </summary>
Public Structure SearchResults
    Dim data() As SearchResult
End Structure

Public Structure SubtitleInfo
    Dim idsubtitlefile As String
    Dim data As String
End Structure

''' <summary>
''' Returned by DownloadSubtitles. The call's status comes back alongside one SubtitleInfo for each
''' returned file.
''' </summary>
Public Structure GetSub
    Dim status As String
    Dim SubtitleInfos() As SubtitleInfo
End Structure

''' <summary>
''' XmlRpcProxyGen builds the implementation of this interface at run time. Each attribute gives the
''' remote method name to call. No XmlRpcUrl attribute is set here, so the proxy's Url, inherited
''' from IXmlRpcProxy, must be assigned before the first call.
''' </summary>
Public Interface IOpenSubs
    Inherits IXmlRpcProxy

    <XmlRpcMethod("ServerInfo")> _
    Function ServerInfo() As ServerInfoStruct

    <XmlRpcMethod("LogIn")> _
    Function Login(ByVal username As String, ByVal password As String, ByVal lang As String, ByVal agent As String) _
       As LoginStruct

    <XmlRpcMethod("LogOut")> _
    Function LogOut(ByVal token As String) _
       As LogOutStruct

    <XmlRpcMethod("SearchSubtitles")> _
    Function SearchSubtitles(ByVal token As String, ByVal SearchSub() As SearchSubStruct) _
        As SearchResults

    <XmlRpcMethod("DownloadSubtitles")> _
    Function DownloadSubtitles(ByVal token As String, ByVal IDSub() As IDSubtitleFile) _
        As GetSub
End Interface

' Get Data Structures
Public Structure IDSubtitleFile
    Dim b As String
End Structure
