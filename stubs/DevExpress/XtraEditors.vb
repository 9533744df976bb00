' Stand-in for the DevExpress WinForms editors (DevExpress.XtraEditors, XtraTab), which no package
' registry serves: only the types and members that the program uses, each built on the plain
' WinForms control that does the same work, so that values flow through EditValue, Value,
' Checked and SelectedIndex and raise their change events.
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Combo
        Ellipsis
        SpinUp
        SpinDown
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)

        Public Shadows Sub AddRange(ByVal buttons() As EditorButton)
            MyBase.AddRange(buttons)
        End Sub
    End Class

    Public Class ListBoxItem
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub

        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return CStr(Value)
        End Function
    End Class

    ''' <summary>An item of a CheckedListBoxControl; setting CheckState checks it in the list.</summary>
    Public Class CheckedListBoxItem
        Inherits ListBoxItem

        Private m_checkState As CheckState
        Friend Owner As CheckedListBoxControl

        Public Sub New(ByVal value As Object, ByVal description As String)
            MyBase.New(value)
            Me.Description = description
        End Sub

        Public Property Description As String

        Public Property CheckState As CheckState
            Get
                Return m_checkState
            End Get
            Set(ByVal value As CheckState)
                m_checkState = value
                If Owner IsNot Nothing Then Owner.ShowCheckState(Me)
            End Set
        End Property

        ''' <summary>Keeps the state that the user set in the list, without setting it back.</summary>
        Friend Sub CheckStateFromList(ByVal value As CheckState)
            m_checkState = value
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class RadioGroupItem
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Property Value As Object
        Public Property Description As String
    End Class

    Public Class ItemCheckingEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal index As Integer, ByVal newValue As CheckState, ByVal oldValue As CheckState)
            Me.Index = index
            Me.NewValue = newValue
            Me.OldValue = oldValue
        End Sub

        Public ReadOnly Property Index As Integer
        Public Property NewValue As CheckState
        Public ReadOnly Property OldValue As CheckState
    End Class

    Public Delegate Sub ItemCheckingEventHandler(ByVal sender As Object, ByVal e As ItemCheckingEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Enum ScrollThumbStyle
        Rectangle
        ArrowDownRight
    End Enum

    Public Class MaskProperties
        Private m_editMask As String = ""
        Friend Changed As Action

        Public Property EditMask As String
            Get
                Return m_editMask
            End Get
            Set(ByVal value As String)
                m_editMask = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class

    ''' <summary>The editor settings that the designer files set through Properties.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize

        Public Sub New(ByVal owner As Control)
            Appearance = New AppearanceObject(owner)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        ''' <summary>
        ''' Buttons are only collected: no button is drawn or raises a click here, unlike
        ''' DevExpress, which draws each one in the editor.
        ''' </summary>
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public ReadOnly Property Mask As New MaskProperties
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        ''' <summary>
        ''' NullText and AllowNullInput are only stored here, since no editor in this stub reads
        ''' them; in DevExpress an editor whose EditValue is null shows NullText.
        ''' </summary>
        Public Property NullText As String = ""
        Public Property AllowNullInput As DefaultBoolean

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so each property the designer sets takes
        ''' effect at once, whereas DevExpress holds back layout and updates between the two calls.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItem

        Private ReadOnly m_owner As SpinEdit
        Private m_min, m_max As Decimal

        Public Sub New(ByVal owner As SpinEdit)
            MyBase.New(owner)
            m_owner = owner
        End Sub

        Public Property Increment As Decimal
            Get
                Return m_owner.Increment
            End Get
            Set(ByVal value As Decimal)
                m_owner.Increment = value
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return m_owner.DecimalPlaces > 0
            End Get
            Set(ByVal value As Boolean)
                ' Setting IsFloatValue true fixes two decimal places in this stub, and reading it
                ' back is true only while DecimalPlaces is above zero; in DevExpress it only lets
                ' the editor accept fractional values and leaves their display to the format
                ' settings.
                m_owner.DecimalPlaces = If(value, 2, 0)
            End Set
        End Property

        ''' <summary>As in the real editor, MinValue and MaxValue both 0 mean no limit.</summary>
        Public Property MinValue As Decimal
            Get
                Return m_min
            End Get
            Set(ByVal value As Decimal)
                m_min = value
                ApplyRange()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return m_max
            End Get
            Set(ByVal value As Decimal)
                m_max = value
                ApplyRange()
            End Set
        End Property

        Friend Sub ApplyRange()
            If m_min = 0 AndAlso m_max = 0 Then
                m_owner.Minimum = -999999999D
                m_owner.Maximum = 999999999D
            ElseIf m_min <= m_max Then
                m_owner.Minimum = m_min
                m_owner.Maximum = m_max
            End If
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private ReadOnly m_owner As Control

        Public Sub New(ByVal owner As Control)
            MyBase.New(owner)
            m_owner = owner
        End Sub

        Public Property Caption As String
            Get
                Return m_owner.Text
            End Get
            Set(ByVal value As String)
                m_owner.Text = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem

        Private ReadOnly m_owner As ComboBox

        Public Sub New(ByVal owner As ComboBox)
            MyBase.New(owner)
            m_owner = owner
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return m_owner.Items
            End Get
        End Property
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem

        Private ReadOnly m_owner As TrackBar

        Public Sub New(ByVal owner As TrackBar)
            MyBase.New(owner)
            m_owner = owner
        End Sub

        Public Property Minimum As Integer
            Get
                Return m_owner.Minimum
            End Get
            Set(ByVal value As Integer)
                m_owner.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return m_owner.Maximum
            End Get
            Set(ByVal value As Integer)
                m_owner.Maximum = Math.Max(value, m_owner.Minimum)
            End Set
        End Property

        Public Property SmallChange As Integer
            Get
                Return m_owner.SmallChange
            End Get
            Set(ByVal value As Integer)
                m_owner.SmallChange = value
            End Set
        End Property

        Public Property LargeChange As Integer
            Get
                Return m_owner.LargeChange
            End Get
            Set(ByVal value As Integer)
                m_owner.LargeChange = value
            End Set
        End Property

        Public Property TickFrequency As Integer
            Get
                Return m_owner.TickFrequency
            End Get
            Set(ByVal value As Integer)
                m_owner.TickFrequency = value
            End Set
        End Property

        Public Property TickStyle As TickStyle
            Get
                Return m_owner.TickStyle
            End Get
            Set(ByVal value As TickStyle)
                m_owner.TickStyle = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored: the thumb keeps the WinForms look, while DevExpress draws the chosen thumb
        ''' shape.
        ''' </summary>
        Public Property ScrollThumbStyle As ScrollThumbStyle
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Private ReadOnly m_owner As RadioGroup

        Public Sub New(ByVal owner As RadioGroup)
            MyBase.New(owner)
            m_owner = owner
            Items = New RadioGroupItemCollection(owner)
        End Sub

        Public ReadOnly Property Items As RadioGroupItemCollection
    End Class

    Public Class RadioGroupItemCollection
        Inherits List(Of RadioGroupItem)

        Private ReadOnly m_owner As RadioGroup

        Public Sub New(ByVal owner As RadioGroup)
            m_owner = owner
        End Sub

        Public Shadows Sub AddRange(ByVal items() As RadioGroupItem)
            MyBase.AddRange(items)
            m_owner.ShowItems()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class StyleController
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button

        Private ReadOnly m_toolTip As New ToolTip()
        Private m_toolTipText As String = ""

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        ''' <summary>
        ''' LookAndFeel and ToolTipIconType are only held here, so the button keeps the WinForms
        ''' look and its tooltip shows no icon, unlike DevExpress.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public Property ToolTipIconType As ToolTipIconType

        Public Property ToolTip As String
            Get
                Return m_toolTipText
            End Get
            Set(ByVal value As String)
                m_toolTipText = value
                m_toolTip.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            AppearanceCaption = New AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property AppearanceCaption As AppearanceObject

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = CBool(value)
            End Set
        End Property
    End Class

    Public Class SpinEdit
        Inherits NumericUpDown

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemSpinEdit(Me)
            Properties.ApplyRange()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemSpinEdit

        ''' <summary>A value outside the range is brought to its nearest end, as the real editor does.</summary>
        Public Shadows Property Value As Decimal
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Decimal)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, value))
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                ' A null EditValue becomes 0 through Convert.ToDecimal and is then brought into
                ' the range, whereas the DevExpress SpinEdit keeps a null EditValue.
                Me.Value = Convert.ToDecimal(value)
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' A time of day typed and shown in the format of Properties.Mask.EditMask (or DisplayFormat),
    ''' e.g. "HH:mm:ss:fff"; EditValue is the DateTime.
    ''' </summary>
    Public Class TimeEdit
        Inherits TextBox

        Private m_value As DateTime
        Private m_showing As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItem(Me)
            Properties.Mask.Changed = AddressOf ShowValue
            ShowValue()
        End Sub

        Public ReadOnly Property Properties As RepositoryItem

        Public Property EditValue As Object
            Get
                Return m_value
            End Get
            Set(ByVal value As Object)
                ' A null or DBNull EditValue becomes DateTime's default value here and reads back
                ' as that value, while the DevExpress editor keeps the null and shows NullText.
                Dim d As DateTime = If(value Is Nothing OrElse value Is DBNull.Value, New DateTime(), Convert.ToDateTime(value))
                Dim changed As Boolean = d <> m_value
                m_value = d
                ShowValue()
                If changed Then OnEditValueChanged()
            End Set
        End Property

        Private Function TimeFormat() As String
            If Properties.Mask.EditMask <> "" Then Return Properties.Mask.EditMask
            If Properties.DisplayFormat.FormatString <> "" Then Return Properties.DisplayFormat.FormatString
            Return "HH:mm:ss"
        End Function

        Private Sub ShowValue()
            m_showing = True
            Text = m_value.ToString(TimeFormat(), CultureInfo.InvariantCulture)
            m_showing = False
        End Sub

        ''' <summary>Typed text that fits the format becomes the new time of day.</summary>
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_showing Then Return
            Dim typed As DateTime
            If DateTime.TryParseExact(Text, TimeFormat(), CultureInfo.InvariantCulture, DateTimeStyles.None, typed) Then
                typed = m_value.Date + typed.TimeOfDay
                If typed <> m_value Then
                    m_value = typed
                    OnEditValueChanged()
                End If
            End If
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox

        Public Sub New()
            Properties = New RepositoryItemComboBox(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox

        Public Property EditValue As Object
            Get
                Return If(SelectedItem, Text)
            End Get
            Set(ByVal value As Object)
                If Items.Contains(value) Then SelectedItem = value Else Text = CStr(value)
            End Set
        End Property
    End Class

    Public Class TrackBarControl
        Inherits TrackBar

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemTrackBar(Me)
            AddHandler ValueChanged, Sub(sender, e) RaiseEvent EditValueChanged(Me, e)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTrackBar
        ''' <summary>
        ''' Only stored: no tooltip is shown with this title, unlike DevExpress.
        ''' </summary>
        Public Property ToolTipTitle As String = ""

        ''' <summary>A value outside the range is brought to its nearest end, as the real control does.</summary>
        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, value))
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                Me.Value = Convert.ToInt32(value)
            End Set
        End Property

    End Class

    Public Class ZoomTrackBarControl
        Inherits TrackBarControl
    End Class

    ''' <summary>One radio button per item; EditValue is the Value of the chosen item.</summary>
    Public Class RadioGroup
        Inherits Panel

        Private ReadOnly m_buttons As New List(Of RadioButton)

        Public Event SelectedIndexChanged As EventHandler
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            Properties = New RepositoryItemRadioGroup(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemRadioGroup

        Friend Sub ShowItems()
            For Each b As RadioButton In m_buttons
                Controls.Remove(b)
            Next
            m_buttons.Clear()
            For i As Integer = 0 To Properties.Items.Count - 1
                Dim b As New RadioButton With {.Text = Properties.Items(i).Description, .AutoSize = True, .Left = 6, .Top = 4 + i * 24}
                AddHandler b.CheckedChanged, AddressOf ButtonCheckedChanged
                m_buttons.Add(b)
                Controls.Add(b)
            Next
        End Sub

        Private Sub ButtonCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not CType(sender, RadioButton).Checked Then Return
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return m_buttons.FindIndex(Function(b) b.Checked)
            End Get
            Set(ByVal value As Integer)
                For i As Integer = 0 To m_buttons.Count - 1
                    m_buttons(i).Checked = (i = value)
                Next
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Dim i As Integer = SelectedIndex
                Return If(i < 0, Nothing, Properties.Items(i).Value)
            End Get
            Set(ByVal value As Object)
                SelectedIndex = Properties.Items.FindIndex(Function(item) Object.Equals(item.Value, value))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A checked list of CheckedListBoxItem; ItemChecking is raised before the user changes an
    ''' item and may cancel it.
    ''' </summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Private m_fromCode As Boolean

        Public Event ItemChecking As ItemCheckingEventHandler

        Public Sub New()
            Items = New CheckedListBoxItemCollection(Me)
            CheckOnClick = True
        End Sub

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection

        ''' <summary>A WinForms checked list selects one row at a time; a multiple selection is kept but not applied.</summary>
        Public Shadows Property SelectionMode As SelectionMode = SelectionMode.One

        Friend ReadOnly Property ListItems As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Friend Sub ShowCheckState(ByVal item As CheckedListBoxItem)
            Dim i As Integer = MyBase.Items.IndexOf(item)
            If i < 0 OrElse GetItemCheckState(i) = item.CheckState Then Return
            m_fromCode = True
            SetItemCheckState(i, item.CheckState)
            m_fromCode = False
        End Sub

        Protected Overrides Sub OnItemCheck(ByVal ice As ItemCheckEventArgs)
            If Not m_fromCode Then
                Dim e As New ItemCheckingEventArgs(ice.Index, ice.NewValue, ice.CurrentValue)
                RaiseEvent ItemChecking(Me, e)
                ice.NewValue = If(e.Cancel, ice.CurrentValue, e.NewValue)
                Items(ice.Index).CheckStateFromList(ice.NewValue)
            End If
            MyBase.OnItemCheck(ice)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckedListBoxItemCollection
        Private ReadOnly m_owner As CheckedListBoxControl

        Friend Sub New(ByVal owner As CheckedListBoxControl)
            m_owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_owner.ListItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CheckedListBoxItem
            Get
                Return CType(m_owner.ListItems(index), CheckedListBoxItem)
            End Get
        End Property

        Public Sub AddRange(ByVal items() As CheckedListBoxItem)
            For Each item As CheckedListBoxItem In items
                item.Owner = m_owner
                m_owner.ListItems.Add(item, item.CheckState)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private m_chosen As XtraTabPage

        ''' <summary>A page chosen before it is added is selected when it is added.</summary>
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return If(CType(SelectedTab, XtraTabPage), m_chosen)
            End Get
            Set(ByVal value As XtraTabPage)
                m_chosen = value
                If TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        ''' <summary>
        ''' This stub raises the event with plain EventArgs, while DevExpress passes
        ''' TabPageChangedEventArgs carrying the previous and the new page.
        ''' </summary>
        Public Event SelectedPageChanged As EventHandler

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedPageChanged(Me, e)
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is m_chosen Then SelectedTab = m_chosen
        End Sub

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property
    End Class

End Namespace
