''' <summary>
''' Shows a fixed support message in TextBox1 when the form loads and closes the form when Button1
''' is clicked. The load handler fills the text first, then puts the caret at the start with nothing
''' selected and gives focus to Button1. As a result the text does not show highlighted, and Enter
''' or Space presses the button.
''' </summary>
Public Class SupportForm


    Private Sub SupportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "Dear friend" + ControlChars.CrLf + ControlChars.CrLf + _
        "We have implemented the TELVILIO at our free time. If you want to keep us working on it please support us." + ControlChars.CrLf + ControlChars.CrLf + _
        "You will redirect to our web site. If you wish to support us :" + ControlChars.CrLf + _
        "    1.  Donate us or" + ControlChars.CrLf + "    2.  Support our web site." + ControlChars.CrLf + ControlChars.CrLf + _
        "Thank you."
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
