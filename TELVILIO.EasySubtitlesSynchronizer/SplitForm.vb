' A dialog for editing split settings that live as shared fields on Form1: the subtitle number
' where the second file begins and that subtitle's start time. Load copies those fields into the
' controls, and each edit handler writes its change straight back. Split_doSplit is reset to 0 on
' load and set to -1 only by the apply button, so closing any other way leaves it at 0.
Option Explicit On

Imports Ionic.Zip
Imports DevExpress.XtraEditors
Imports CookComputing.XmlRpc
Imports Microsoft.Win32
Public Class SplitForm
    ''' <summary>
    ''' Stays True while Load fills the controls, so the change handlers skip writing back the
    ''' values being loaded.
    ''' </summary>
    Dim starting As Boolean = True

    Private Sub SplitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first file ends one subtitle before the second begins; a split at 150 shows 149.
        LastSubfirstFile.Text = Convert.ToString(Form1.Split_FirstSubSecondFile - 1)
        FirstFilenameLabel.Text = Form1.Split_FirstFilename

        ' A minimum of 2 keeps at least one subtitle in the first file, and the maximum keeps at
        ' least one in the second.
        FirstSubSecondFileSpinEdit.Properties.MinValue = 2
        FirstSubSecondFileSpinEdit.Properties.MaxValue = Form1.Split_LastSubSecondFile

        FirstSubSecondFileSpinEdit.Value = Form1.Split_FirstSubSecondFile
        LastSubSecondFileLabel.Text = Form1.Split_LastSubSecondFile
        SecondFilenameLabel.Text = Form1.Split_SecondFilename

        FirstSubSecondfileTimeEdit.EditValue = Form1.Split_TimeOfTheFirstSubSecondTime


        Form1.Split_doSplit = 0
        starting = False
    End Sub

    Private Sub ApplySettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySettingsButton.Click
        Form1.Split_doSplit = -1
        Me.Close()
    End Sub

    Private Sub FirstSubSecondFileSpinEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstSubSecondFileSpinEdit.EditValueChanged
        If starting Then Exit Sub
        Form1.Split_FirstSubSecondFile = Convert.ToInt32(FirstSubSecondFileSpinEdit.Value)
        LastSubfirstFile.Text = Convert.ToString(Form1.Split_FirstSubSecondFile - 1)
    End Sub


    Private Sub FirstSubSecondfileTimeEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstSubSecondfileTimeEdit.EditValueChanged
        If starting Then Exit Sub
        Form1.Split_TimeOfTheFirstSubSecondTime = Convert.ToDateTime(FirstSubSecondfileTimeEdit.EditValue)
    End Sub
End Class
