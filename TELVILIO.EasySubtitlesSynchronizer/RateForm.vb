Imports TELVILIO.Subtitles

''' <summary>
''' Asks the frame rate of a .sub file before it is read or written. OK sets the shared
''' SubtitlesClass.SubsRate, the milliseconds of one frame, to 1000 / the chosen rate.
''' </summary>
Public Class RateForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RateComboBox As New ComboBox
    Friend WithEvents OKButton As New Button

    Public Sub New()
        Text = "Frame Rate"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 90)
        Dim label As New Label With {.Text = "Frames per second of the .sub file:", .Location = New Point(12, 12), .AutoSize = True}
        RateComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        RateComboBox.Location = New Point(12, 34)
        RateComboBox.Width = 120
        ' The combo items are added in the order of Rates, so an index into this array is also an
        ' index into the combo box.
        Dim rates() As Double = New SubtitlesClass().Rates
        For Each rate As Double In rates
            RateComboBox.Items.Add(rate)
        Next
        ' Each rate is turned back into frame milliseconds and compared with SubsRate within
        ' 0.001; for example, 25 gives 1000 / 25 = 40, so a SubsRate of 40 selects 25. If no rate
        ' matches, 25 is chosen.
        Dim current As Integer = Array.FindIndex(rates, Function(r) Math.Abs(1000 / r - SubtitlesClass.SubsRate) < 0.001)
        RateComboBox.SelectedIndex = If(current >= 0, current, Array.IndexOf(rates, 25.0))
        OKButton.Text = "OK"
        OKButton.Location = New Point(170, 33)
        ' Clicking closes the dialog with OK after the Click handler has run; closing it any other
        ' way leaves SubsRate unchanged.
        OKButton.DialogResult = DialogResult.OK
        AcceptButton = OKButton
        Controls.AddRange(New Control() {label, RateComboBox, OKButton})
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        ' For example, 23.976 gives 1000 / 23.976, about 41.71 milliseconds per frame.
        SubtitlesClass.SubsRate = 1000 / CDbl(RateComboBox.SelectedItem)
    End Sub

End Class
