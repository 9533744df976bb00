Imports System.Windows.Forms
Imports System.ComponentModel
Imports System
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Globalization

#Region "Time Cell Column"
''' <summary>
''' A column that will be displayed as any other column except whenever instantiated it only contains
''' cells of type TimeEditCell
''' </summary>
''' <remarks></remarks>
Public Class TimeEditColumn
    Inherits DataGridViewColumn
    ''' <summary>
    ''' Every cell in the column is cloned from this template, so all cells share this one format
    ''' string.
    ''' </summary>
    Public Sub New(ByVal Format As String)
        MyBase.New(New TimeEditCell(Format))
    End Sub

    Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridViewCell)
            ' Ensure that the cell used for the template is a TimeEditCell.
            If (Not (value Is Nothing)) AndAlso _
                Not value.GetType().IsAssignableFrom(GetType(TimeEditCell)) Then
                Throw New InvalidCastException("Must be a TimeEditCell")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property
End Class
#End Region

#Region "Cell"

''' <summary>
''' Default cell type is DataGridTextBoxColumn, this cell will allow to edit values in
''' a TimeEdit control
''' </summary>
''' <remarks></remarks>
Public Class TimeEditCell
    Inherits DataGridViewTextBoxCell

    Public Sub New(ByVal Format As String)
        Me.Style.Format = Format
    End Sub

    Public Sub New()
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle)
        ' The cast relies on EditType, which makes the grid create a TimeEditEditingControl for
        ' this cell. The text box cell's own initialisation is not called: it would put a text
        ' box of its own in place of this editor.
        Dim _dateEditingControl As TimeEditEditingControl = CType(DataGridView.EditingControl, TimeEditEditingControl)
        _dateEditingControl.EditingControlDataGridView = DataGridView

        ' The cell's format string becomes the editor's edit mask, so one string controls both
        ' display and accepted input.
        _dateEditingControl.Format = Me.Style.Format

        ' MUDANC..A PARA N..O DAR ERRO QUANDO INSERE UMA LINHA NA ..LTIMA...
        Try
            ' The new row's empty cell arrives as DBNull; it is turned into the zero DateTime so
            ' editing can still start.
            If initialFormattedValue Is DBNull.Value Then initialFormattedValue = New DateTime()
            ' The text must match Style.Format exactly under the culture the grid formatted it
            ' with; any mismatch falls to the catch and the editor shows the zero DateTime.
            _dateEditingControl.EditValue = DateTime.ParseExact(CStr(initialFormattedValue), Me.Style.Format, dataGridViewCellStyle.FormatProvider)

        Catch ex As Exception
            _dateEditingControl.EditValue = New DateTime()
        End Try
        ' FIM DA MUDANC..A
    End Sub

    ''' <summary>
    ''' Both converters and the cell style are ignored; Convert.ToDateTime turns Nothing into
    ''' DateTime.MinValue.
    ''' </summary>
    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
        Dim t As DateTime
        t = Convert.ToDateTime(formattedValue)
        Return Convert.ToDateTime(formattedValue)
    End Function

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Return the type of the editing contol that TimeEditCell uses.
            Return GetType(TimeEditEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' Return the type of the value that TimeEditCell contains.
            Return GetType(DateTime)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' New rows start at the zero DateTime, the same value the editor falls back to.
            Return New DateTime()
        End Get

    End Property


End Class
#End Region

#Region "Cell Editing Control"

''' <summary>
''' This class will be used when double clicking/F2 a cell being edited
''' </summary>
''' <remarks></remarks>
Friend Class TimeEditEditingControl
    Inherits TimeEdit
    Implements IDataGridViewEditingControl


    Private m_dataGridViewControl As DataGridView
    Private m_valueIsChanged As Boolean = False
    Private m_rowIndexNum As Integer

    ''' <summary>
    ''' Backed by the editor's mask, so changing Format changes which input the editor accepts.
    ''' </summary>
    Public Property Format() As String
        Get
            Return Properties.Mask.EditMask
        End Get
        Set(ByVal value As String)
            Properties.Mask.EditMask = value
        End Set
    End Property

    ''' <summary>
    ''' Send back formatted value to cell, the best type of is string (DateTime.ToString())
    ''' </summary>
    ''' <value></value>
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' A value that cannot be converted yields the zero DateTime instead of an exception.
            Try
                Return Convert.ToDateTime(EditValue)
            Catch ex As Exception
                Return New DateTime()
            End Try
        End Get
        Set(ByVal value As Object)
            If value Is Nothing Then
                value = New DateTime()
            End If
            ' Only DateTime is accepted; a string value throws.
            If TypeOf value Is DateTime Then
                Dim _DefaultDate As New DateTime
                EditValue = Convert.ToDateTime(value)
            Else
                Throw New Exception("Error on EditingControlFormattedValue sub: The  value is not Datetime.")
            End If
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' Return the currently formatted value that TimeEditEditingControl represents.
        Try
            ' Returns the raw EditValue, not a formatted string.
            Return EditValue
        Catch
            Return New DateTime()
        End Try

    End Function

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return m_rowIndexNum
        End Get


        Set(ByVal value As Integer)
            m_rowIndexNum = value
        End Set
    End Property

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        ' selectAll is ignored. With a format such as "HH:mm:ss,fff", characters 9 to 11 are the
        ' milliseconds.
        Me.SelectionStart = 9
        Me.SelectionLength = 3

    End Sub

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return m_valueIsChanged
        End Get


        Set(ByVal value As Boolean)
            m_valueIsChanged = value
        End Set
    End Property

    Protected Overrides Sub OnEditValueChanged()
        ' The flag is set before notifying, so the grid reads EditingControlValueChanged as True
        ' and commits the value when editing ends.
        m_valueIsChanged = True
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)

        MyBase.OnEditValueChanged()
    End Sub


    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Only font and colors are taken from the cell style.
        Font = dataGridViewCellStyle.Font
        ForeColor = dataGridViewCellStyle.ForeColor
        BackColor = dataGridViewCellStyle.BackColor


    End Sub

    Public ReadOnly Property EditingPanelCursor() As Cursor _
            Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange

        Get
            ' Return false so that the TimeEditEditingControl is not 
            ' repositioned when the value changes.
            Return False

        End Get
    End Property


    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView

        Get
            Return m_dataGridViewControl
        End Get


        Set(ByVal value As DataGridView)
            m_dataGridViewControl = value
        End Set

    End Property

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey

        Dim _KeyLow As Keys
        ' Modifier bits are masked off, so Shift+Left matches Left.
        _KeyLow = (CType(key, Keys) And Keys.KeyCode)
        ' Return True if Page Down or Up, End Or Home are pressed
        ' False All Over

        Select Case _KeyLow
            ' Catch only Question Keys.Up, Keys.Left,  Keys.Down, Keys.Right,
            Case Keys.Up, Keys.Left, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.Enter, Keys.PageDown, Keys.PageUp
                ' These keys stay in the editor to move through the time mask; Enter is kept as
                ' well, so the grid does not handle it while editing. All other keys, including
                ' Tab and Escape, go to the grid.
                Return True
            Case Else
                Return False
        End Select
    End Function

End Class
#End Region
