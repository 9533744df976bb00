Option Strict On

Public NotInheritable Class AboutBox1
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = Color.FromArgb(233, 227, 210)
        ' Set the title of the form.
        Dim applicationTitle As String
        ' When the assembly title is empty, the title falls back to the assembly name with its
        ' last extension removed, so an assembly name of Sample.exe gives "About Sample".
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        ' The description is built from literal strings joined by line breaks rather than read
        ' from assembly information, so its text can only be changed here.
        Me.TextBoxDescription.Text = "Easy Subtitles Synchronizer (TELVILIO) is a tool that creates, repairs and synchronizes your subtitles easily." & System.Environment.NewLine & System.Environment.NewLine & _
                                "Easy Subtitles Synchronizer is free software. You can use it on any computer, and you don't need to pay for it." & System.Environment.NewLine & System.Environment.NewLine & _
                                "TELVILIO is intended for users who possess legitimate subtitle files and / or those who wish to create  subtitle files for digital media that is owned legally and only for private use. In any case, the authors of the TELVILIO are not responsible for any unlawful use of this tool." & System.Environment.NewLine & _
                                "TELVILIO is not responsible for subtitles that have been downloaded from internet through any channel." & System.Environment.NewLine & System.Environment.NewLine & _
                                "For comments or for bugs report please contact to : feedback@mail.example" & System.Environment.NewLine & System.Environment.NewLine & _
                             "Web site : http://homepage.example/"
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
