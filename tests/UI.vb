Imports System.Reflection

''' <summary>
''' Closes every modal window (message boxes and dialogs) that the code under test opens, answering
''' with Answer, and keeps the caption and texts of each in Shown.
''' </summary>
Public Module UI
    Public Shown As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>Called with each modal window; True when it has closed (or will close) the window itself.</summary>
    Public OnDialog As Func(Of Form, Boolean)

    Public Sub Run(ByVal action As Action)
        Shown.Clear()
        ' A file dialog's form is shown again on its next use, still holding its last DialogResult.
        Handled.Clear()
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub() CloseDialogs()
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
            closer.Dispose()
            OnDialog = Nothing
            Answer = DialogResult.OK
        End Try
    End Sub

    Private ReadOnly Handled As New HashSet(Of Form)

    Private Sub CloseDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not Handled.Add(f) Then Continue For
            Dim texts As New List(Of String) From {f.Text}
            For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If fi.FieldType Is GetType(String) Then texts.Add(CStr(fi.GetValue(f)))
            Next
            Shown.Add(String.Join(" | ", texts))
            If OnDialog IsNot Nothing AndAlso OnDialog(f) Then Continue For
            Dim buttons = f.Controls.OfType(Of Button)().Select(Function(b) b.Text).ToList()
            Dim result As DialogResult = If(Answer = DialogResult.Yes AndAlso buttons.Contains("OK") AndAlso Not buttons.Contains("Yes"), DialogResult.OK, Answer)
            If f.DialogResult = DialogResult.None AndAlso f.Visible Then f.DialogResult = result
        Next
    End Sub

    ''' <summary>Answers a file dialog with the path, as a user who types it and presses Open or Save.</summary>
    Public Function FileDialogAnswer(ByVal file As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim name As ComboBox = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
                   Dim ok As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                   If name Is Nothing OrElse ok Is Nothing Then Return False
                   name.Text = file
                   Return Press(ok)
               End Function
    End Function

    ''' <summary>Presses the button once the closer has returned, so that what it opens is closed in turn.</summary>
    Public Function Press(ByVal button As Button) As Boolean
        button.BeginInvoke(New Action(AddressOf button.PerformClick))
        Return True
    End Function

    Public Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "telvilio-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
