Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The program's images, from Resources.resx (blank placeholders in Resources/).</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TELVILIO.EasySubtitlesSynchronizer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Image(ByVal name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property About2() As Global.System.Drawing.Bitmap
            Get
                Return Image("About2")
            End Get
        End Property

        Friend ReadOnly Property Start_2() As Global.System.Drawing.Bitmap
            Get
                Return Image("Start_2")
            End Get
        End Property

        Friend ReadOnly Property Pause() As Global.System.Drawing.Bitmap
            Get
                Return Image("Pause")
            End Get
        End Property

        Friend ReadOnly Property Stop_4() As Global.System.Drawing.Bitmap
            Get
                Return Image("Stop_4")
            End Get
        End Property

        Friend ReadOnly Property Slower() As Global.System.Drawing.Bitmap
            Get
                Return Image("Slower")
            End Get
        End Property

        Friend ReadOnly Property Faster() As Global.System.Drawing.Bitmap
            Get
                Return Image("Faster")
            End Get
        End Property

        Friend ReadOnly Property UpDown() As Global.System.Drawing.Bitmap
            Get
                Return Image("UpDown")
            End Get
        End Property

        Friend ReadOnly Property Sound() As Global.System.Drawing.Bitmap
            Get
                Return Image("Sound")
            End Get
        End Property
    End Module
End Namespace
