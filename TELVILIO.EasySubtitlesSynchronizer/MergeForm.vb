''' <summary>
''' A dialog for choosing a subtitle file and start time to merge, kept in shared fields on Form1
''' rather than in the form itself. Load copies those fields into the controls, opens the file
''' picker at once if the stored file is not found, and resets Merge_doMerge to 0. The picker and
''' the time editor write their values straight back to Form1. Apply sets Merge_doMerge to -1 and
''' closes only when the chosen file exists.
''' </summary>
Public Class MergeForm

   ''' <summary>
   ''' Stays True during Load so the editor's change event does not write the initial value back.
   ''' </summary>
   Private isloading As Boolean = True
   Private Sub MergeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      isloading = True
      If Form1.Merge_Filename Is Nothing Then Form1.Merge_Filename = ""
      FilenameLabel.Text = Form1.Merge_Filename
      StartTimeEdit.EditValue = Form1.Merge_StartPosition

      If fileExists(Form1.Merge_Filename) = False Then

         ' Reuses the button handler to prompt for a file immediately.
         getFilenameBT_Click(Me, New EventArgs)

      End If


      ' Reset on every open, so closing without Apply leaves the merge flag at 0.
      Form1.Merge_doMerge = 0
      isloading = False

   End Sub

   Private Function fileExists(ByVal filename As String) As Boolean
      Dim r As Boolean
      ' Invalid paths make FileInfo throw, so any exception counts as a missing file.
      Try

         Dim file As New System.IO.FileInfo(filename)
         r = file.Exists
      Catch ex As Exception
         r = False
      End Try
      Return r
   End Function

   Private Sub getFilenameBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getFilenameBT.Click

      OpenSubtitlesFileDialog.Title = "Open a Subtitle File to Merge Below"
      OpenSubtitlesFileDialog.Filter = "Subtitle Files(*.srt)|*.srt|Subtitle Files(*.sub)|*.sub"

      ' Replaces the title set above, so the dialog shows "Open Subtitles".
      OpenSubtitlesFileDialog.Title = "Open Subtitles"
      If OpenSubtitlesFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

         Dim filename As String = OpenSubtitlesFileDialog.FileName
         If fileExists(filename) Then
            Form1.Merge_Filename = filename
         Else
            Form1.Merge_Filename = ""
         End If
         FilenameLabel.Text = Form1.Merge_Filename
      End If

   End Sub

   Private Sub ApplySettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySettingsButton.Click

      If fileExists(Form1.Merge_Filename) = True Then
         Form1.Merge_doMerge = -1
         Me.Close()
      Else
         ' The form stays open so the user can pick another file.
         Form1.Merge_doMerge = 0
         MessageBox.Show("The file '" & Form1.Merge_Filename & "' does not exists. " & Environment.NewLine & _
                         "Please select an existing file...", "Merge", MessageBoxButtons.OK)
      End If

   End Sub


   Private Sub StartTimeEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTimeEdit.EditValueChanged

      If isloading Then Exit Sub
      Form1.Merge_StartPosition = Convert.ToDateTime(StartTimeEdit.EditValue)

   End Sub

End Class
