''' <summary>Shows the text of the subtitles file as it was read, read only.</summary>
Public Class OriginalForm
    Inherits System.Windows.Forms.Form

    Friend OriginalTextBox As New TextBox

    Public Sub New(ByVal data As String)
        Text = "Original File"
        ClientSize = New Size(520, 600)
        OriginalTextBox.Multiline = True
        OriginalTextBox.ReadOnly = True
        OriginalTextBox.ScrollBars = ScrollBars.Both
        OriginalTextBox.WordWrap = False
        OriginalTextBox.Dock = DockStyle.Fill
        OriginalTextBox.Text = data
        Controls.Add(OriginalTextBox)
    End Sub

End Class
