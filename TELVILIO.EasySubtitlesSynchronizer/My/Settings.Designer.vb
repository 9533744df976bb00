Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's settings. OpenSubtitlesUrl, the address of the subtitle service, is read from
    ''' EasySubtitlesSynchronizer.exe.config, so a try or a test can point it at this machine.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property TimesToSupport() As Integer
            Get
                Return CType(Me("TimesToSupport"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TimesToSupport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Languages() As String
            Get
                Return CType(Me("Languages"), String)
            End Get
            Set(ByVal value As String)
                Me("Languages") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property SearchSubsByHash() As Boolean
            Get
                Return CType(Me("SearchSubsByHash"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SearchSubsByHash") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property SearchSubsByName() As Boolean
            Get
                Return CType(Me("SearchSubsByName"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SearchSubsByName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property usernameSubs() As String
            Get
                Return CType(Me("usernameSubs"), String)
            End Get
            Set(ByVal value As String)
                Me("usernameSubs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property passwordSubs() As String
            Get
                Return CType(Me("passwordSubs"), String)
            End Get
            Set(ByVal value As String)
                Me("passwordSubs") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://api.opensubtitles.org/xml-rpc")>
        Public ReadOnly Property OpenSubtitlesUrl() As String
            Get
                Return CType(Me("OpenSubtitlesUrl"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.TELVILIO.EasySubtitlesSynchronizer.My.MySettings
            Get
                Return Global.TELVILIO.EasySubtitlesSynchronizer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
