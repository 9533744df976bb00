' Stand-in for the DevExpress WinForms suite (DevExpress.Utils, DevExpress.LookAndFeel), which no
' package registry serves: only the types and members that the program uses, on plain WinForms.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipIconType
        None
        Information
        Warning
        [Error]
        Question
        Hand
    End Enum

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
    End Class

    ''' <summary>Font and colour of a control; setting them applies them to the control.</summary>
    Public Class AppearanceObject
        Private ReadOnly m_owner As Control
        Private m_font As Font
        Private m_foreColor As Color

        Public Sub New(ByVal owner As Control)
            m_owner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions

        Public Property Font As Font
            Get
                Return If(m_font, m_owner.Font)
            End Get
            Set(ByVal value As Font)
                m_font = value
                m_owner.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_foreColor
            End Get
            Set(ByVal value As Color)
                m_foreColor = value
                m_owner.ForeColor = value
            End Set
        End Property
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    ''' <summary>A tool tip of a title and lines.</summary>
    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)

        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.ConvertAll(Function(i) i.Text))
        End Function
    End Class

    ''' <summary>Shows the super tool tips set on controls through a WinForms ToolTip.</summary>
    Public Class DefaultToolTipController
        Inherits Component

        Private ReadOnly m_toolTip As New ToolTip()

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' This stub ignores the setting, so HTML tags in tips show as plain text, unlike
        ''' DevExpress, which renders them when HTML is allowed.
        ''' </summary>
        Public Sub SetAllowHtmlText(ByVal control As Control, ByVal value As DefaultBoolean)
        End Sub

        ''' <summary>
        ''' The tip is shown as plain lines joined by newlines in a standard ToolTip; unlike
        ''' DevExpress, the title is not set apart and LeftIndent is ignored.
        ''' </summary>
        Public Sub SetSuperTip(ByVal control As Control, ByVal tip As SuperToolTip)
            m_toolTip.SetToolTip(control, tip.ToString())
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_toolTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle
    End Class

End Namespace
