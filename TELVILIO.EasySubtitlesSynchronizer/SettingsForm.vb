''' <summary>
''' A settings dialog that copies values from the shared TELVILIO.Settings.SettingsClass into its
''' controls, lets the user edit them, and writes them back when Apply is pressed. On load,
''' FillTheControls sets each control, and the control change handlers copy those values into the m_
''' member fields. Apply then copies these staged fields to SettingsClass, calls UpdateDS, and
''' mirrors the OpenSubtitles options into My.Settings before saving and calling WriteToXML.
''' SeasonEpisodeType is the exception: its handler writes to SettingsClass as soon as the selection
''' changes. The combo item order must match the index numbers used when the controls are filled.
''' </summary>
Public Class SettingsForm
    ''' <summary>
    ''' Staged read and write encodings. Only the shared combo SelectedIndexChanged handler assigns
    ''' them, and Apply copies them to SettingsClass.
    ''' </summary>
    Dim m_EncodingRead As System.Text.Encoding
    Dim m_EncodingWrite As System.Text.Encoding

    ''' <summary>
    ''' Staged numeric values. The spin edit EditValueChanged handlers fill them, including when
    ''' FillTheControls loads the spin edits.
    ''' </summary>
    Dim m_DurationPerCharacter As Integer
    Dim m_DurationPerLine As Integer
    Dim m_maxLengthTwoLines As Integer
    Dim m_maxLengthOneLine As Integer
    ''' <summary>
    ''' Holds 1 for on and 0 for off, matching the integer form that SettingsClass.VideoAutoPlay
    ''' stores.
    ''' </summary>
    Dim m_AutoPlay As Integer
    ''' <summary>
    ''' Staged separator: a space, an empty string, an underscore or a minus, as chosen in
    ''' WordsSeperCB.
    ''' </summary>
    Dim m_WordsSeparator As String

    Private Sub SettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Items are added in a fixed order. The index numbers in selectEncodingComboBox and the
        ' item strings compared in the SelectedIndexChanged handler both depend on this order and
        ' spelling, so all three must change together.
        Me.EncodingReadComboBox.Properties.Items.Add("Default")
        Me.EncodingReadComboBox.Properties.Items.Add("Unicode")
        Me.EncodingReadComboBox.Properties.Items.Add("ASCII")
        Me.EncodingReadComboBox.Properties.Items.Add("UTF32")
        Me.EncodingReadComboBox.Properties.Items.Add("UTF7")
        Me.EncodingReadComboBox.Properties.Items.Add("UTF8")
        Me.EncodingReadComboBox.Properties.Items.Add("Unicode Big Endian")

        ' The write combo repeats the read combo's item list and order, so the same index mapping
        ' works for both.
        Me.EncodingWriteComboBox.Properties.Items.Add("Default")
        Me.EncodingWriteComboBox.Properties.Items.Add("Unicode")
        Me.EncodingWriteComboBox.Properties.Items.Add("ASCII")
        Me.EncodingWriteComboBox.Properties.Items.Add("UTF32")
        Me.EncodingWriteComboBox.Properties.Items.Add("UTF7")
        Me.EncodingWriteComboBox.Properties.Items.Add("UTF8")
        Me.EncodingWriteComboBox.Properties.Items.Add("Unicode Big Endian")

        Me.OpenSubtitlesLB.Cursor = Cursors.Hand

        ' Filling runs after the items are added, because setting SelectedIndex needs the items to
        ' exist already.
        FillTheControls()
    End Sub

    ''' <summary>
    ''' Picks an index by comparing object references with Is, so only the shared Encoding
    ''' properties listed here match. Any other encoding instance, or Nothing, falls through to
    ''' index 0, "Default".
    ''' </summary>
    Private Sub selectEncodingComboBox(ByVal CB As DevExpress.XtraEditors.ComboBoxEdit, ByVal selected As System.Text.Encoding)
        If selected Is System.Text.Encoding.Default Then
            CB.SelectedIndex = 0
        ElseIf selected Is System.Text.Encoding.Unicode Then
            CB.SelectedIndex = 1
        ElseIf selected Is System.Text.Encoding.ASCII Then
            CB.SelectedIndex = 2
        ElseIf selected Is System.Text.Encoding.UTF32 Then
            CB.SelectedIndex = 3
        ElseIf selected Is System.Text.Encoding.UTF7 Then
            CB.SelectedIndex = 4
        ElseIf selected Is System.Text.Encoding.UTF8 Then
            CB.SelectedIndex = 5
        ElseIf selected Is System.Text.Encoding.BigEndianUnicode Then
            CB.SelectedIndex = 6
        Else
            CB.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both combos and tells them apart by control Name. A sender whose Name is
    ''' not "EncodingReadComboBox" always updates the write encoding. Item text that matches no
    ''' known string resets the combo to index 0, which raises this event again with "Default".
    ''' </summary>
    Private Sub Encoding_Read_Write_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EncodingWriteComboBox.SelectedIndexChanged, EncodingReadComboBox.SelectedIndexChanged
        Dim mySender As DevExpress.XtraEditors.ComboBoxEdit

        mySender = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim temp As String
        temp = mySender.SelectedItem.ToString

        If temp = "Default" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.Default
            Else
                m_EncodingWrite = System.Text.Encoding.Default
            End If
        ElseIf temp = "Unicode" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.Unicode
            Else
                m_EncodingWrite = System.Text.Encoding.Unicode
            End If
        ElseIf temp = "ASCII" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.ASCII
            Else
                m_EncodingWrite = System.Text.Encoding.ASCII
            End If
        ElseIf temp = "UTF32" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.UTF32
            Else
                m_EncodingWrite = System.Text.Encoding.UTF32
            End If
        ElseIf temp = "UTF7" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.UTF7
            Else
                m_EncodingWrite = System.Text.Encoding.UTF7
            End If
        ElseIf temp = "UTF8" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.UTF8
            Else
                m_EncodingWrite = System.Text.Encoding.UTF8
            End If
        ElseIf temp = "Unicode Big Endian" Then
            If mySender.Name = "EncodingReadComboBox" Then
                m_EncodingRead = System.Text.Encoding.BigEndianUnicode
            Else
                m_EncodingWrite = System.Text.Encoding.BigEndianUnicode
            End If
        Else
            mySender.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Copies every SettingsClass value into its control. Setting these controls raises their
    ''' change handlers, which is how the m_ staged fields get their starting values.
    ''' </summary>
    Private Sub FillTheControls()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        'Encoding
        selectEncodingComboBox(Me.EncodingReadComboBox, TELVILIO.Settings.SettingsClass.EncodingRead)
        selectEncodingComboBox(Me.EncodingWriteComboBox, TELVILIO.Settings.SettingsClass.EncodingWrite)

        'Durations
        Me.DurationPerLineSpinEdit.Value = TELVILIO.Settings.SettingsClass.DurationPerLine
        Me.DurationPerCharacterSpinEdit.Value = TELVILIO.Settings.SettingsClass.DurationPerCharacter
        Me.maxLengthTwoLinesSpinEdit.Value = TELVILIO.Settings.SettingsClass.MaxLengthTwoLines
        Me.maxLengthOneLineSpinEdit.Value = TELVILIO.Settings.SettingsClass.MaxLengthOneLine
        ' Gap is stored in milliseconds, while the time editor needs a DateTime. Apply converts it
        ' back with HelpClass.GetMilliseconds.
        Me.GapTimeEdit.EditValue = HelpClass.GetDatetimeFromMilliseconds(CType(TELVILIO.Settings.SettingsClass.Gap, Integer))


        ' Only exactly 1 counts as on; any other stored value shows the box unchecked and stages
        ' 0.
        If TELVILIO.Settings.SettingsClass.VideoAutoPlay = 1 Then
            m_AutoPlay = 1
            AutoPlayCE.Checked = True
        Else
            m_AutoPlay = 0
            AutoPlayCE.Checked = False
        End If

        'SeasonType
        Me.SeasonTypeRG.EditValue = TELVILIO.Settings.SettingsClass.SeasonEpisodeType

        Dim word_sep As String
        word_sep = TELVILIO.Settings.SettingsClass.WordsSeparator
        ' Maps the stored separator to the designer items Space, Nothing, Underscore and Minus. An
        ' unrecognised value, for example "+", selects Space and also overwrites
        ' SettingsClass.WordsSeparator with " " right away, before any Apply.
        If word_sep = " " Then
            Me.WordsSeperCB.SelectedIndex = 0
        ElseIf word_sep = "" Then
            Me.WordsSeperCB.SelectedIndex = 1
        ElseIf word_sep = "_" Then
            Me.WordsSeperCB.SelectedIndex = 2
        ElseIf word_sep = "-" Then
            Me.WordsSeperCB.SelectedIndex = 3
        Else
            Me.WordsSeperCB.SelectedIndex = 0
            TELVILIO.Settings.SettingsClass.WordsSeparator = " "
        End If
        ' Stages the separator directly as well, so m_WordsSeparator matches SettingsClass even if
        ' setting SelectedIndex raised no change event.
        m_WordsSeparator = TELVILIO.Settings.SettingsClass.WordsSeparator

        ' FirstFromVideo is stored as an integer: 0 means unchecked and any other value means
        ' checked.
        If TELVILIO.Settings.SettingsClass.FirstFromVideo = 0 Then
            Me.FirstFromVideoCB.Checked = False
        Else
            Me.FirstFromVideoCB.Checked = True
        End If

        'OpenSubtitles
        Me.SearchbynameCE.Checked = TELVILIO.Settings.SettingsClass.SearchSubsByName
        Me.SearchByHashCE.Checked = TELVILIO.Settings.SettingsClass.SearchSubsByHash
        ' Trim removes surrounding spaces from the stored credentials before display. Apply trims
        ' the text boxes again before saving.
        Me.UsernameTB.Text = TELVILIO.Settings.SettingsClass.UsernameSubs.Trim
        Me.PasswordTB.Text = TELVILIO.Settings.SettingsClass.PasswordSubs.Trim

        'Languages
        For i = 0 To Me.LanguagesCL.Items.Count - 1
            Me.LanguagesCL.Items.Item(i).CheckState = CheckState.Unchecked
        Next

        ' Compares each stored language with each item Value. A stored entry that matches no item
        ' is ignored, and a duplicate entry just checks the same item twice.
        If TELVILIO.Settings.SettingsClass.LanguageList.Count > 0 Then
            For j = 0 To TELVILIO.Settings.SettingsClass.LanguageList.Count - 1
                For k = 0 To Me.LanguagesCL.Items.Count - 1
                    If CType(Me.LanguagesCL.Items.Item(k), DevExpress.XtraEditors.Controls.ListBoxItem).Value = TELVILIO.Settings.SettingsClass.LanguageList.Item(j) Then Me.LanguagesCL.Items.Item(k).CheckState = CheckState.Checked
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Restores the defaults, then resets the language list and both search flags separately. Each
    ''' of those three steps has its own Try block, so a failure in one does not skip the others or
    ''' the refill. Nothing goes to My.Settings until Apply is pressed.
    ''' </summary>
    Private Sub DefaultButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultButton.Click
        TELVILIO.Settings.SettingsClass.SetDefaults()

        Try
            TELVILIO.Settings.SettingsClass.LanguageList = New List(Of String)
        Catch ex As Exception

        End Try
        Try
            TELVILIO.Settings.SettingsClass.SearchSubsByHash = True
        Catch ex As Exception

        End Try
        Try
            TELVILIO.Settings.SettingsClass.SearchSubsByName = True
        Catch ex As Exception

        End Try


        FillTheControls()

    End Sub

    Private Sub ApplySettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySettingsButton.Click
        ' Checked before anything is written, so rejecting this case leaves all settings unchanged
        ' and the form open.
        If Me.SearchbynameCE.Checked = False And Me.SearchByHashCE.Checked = False Then
            MessageBox.Show("At least one of 'Search by Move Name' and 'Search by Movie Hash' must be checked.", "Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        'Encoding
        TELVILIO.Settings.SettingsClass.EncodingRead = m_EncodingRead
        TELVILIO.Settings.SettingsClass.EncodingWrite = m_EncodingWrite

        'Durations
        TELVILIO.Settings.SettingsClass.DurationPerLine = m_DurationPerLine
        TELVILIO.Settings.SettingsClass.DurationPerCharacter = m_DurationPerCharacter
        TELVILIO.Settings.SettingsClass.MaxLengthTwoLines = m_maxLengthTwoLines
        TELVILIO.Settings.SettingsClass.MaxLengthOneLine = m_maxLengthOneLine
        TELVILIO.Settings.SettingsClass.VideoAutoPlay = m_AutoPlay
        TELVILIO.Settings.SettingsClass.WordsSeparator = m_WordsSeparator

        ' Stores the check state as the integer 0 or 1 that FillTheControls reads back.
        If Me.FirstFromVideoCB.Checked = False Then
            TELVILIO.Settings.SettingsClass.FirstFromVideo = 0
        Else
            TELVILIO.Settings.SettingsClass.FirstFromVideo = 1
        End If

        TELVILIO.Settings.SettingsClass.Gap = HelpClass.GetMilliseconds(Convert.ToDateTime(Me.GapTimeEdit.EditValue))
        ' Runs after the core values above are assigned and before the OpenSubtitles values and
        ' language list are replaced.
        TELVILIO.Settings.SettingsClass.UpdateDS()

        'OpenSubtitles
        Dim strLanguages As String
        Dim i As Integer

        Try

            strLanguages = ""

            ' Rebuilds both forms of the language choice in item order. With two checked items
            ' whose Values are "a" and "b", LanguageList becomes {"a", "b"} and strLanguages
            ' becomes "a;b". With none checked, the list is empty and the string is "".
            TELVILIO.Settings.SettingsClass.LanguageList = New List(Of String)
            For i = 0 To Me.LanguagesCL.Items.Count - 1

                If Me.LanguagesCL.Items.Item(i).CheckState = CheckState.Checked Then
                    ' Adds a semicolon only between entries, so the string never starts or ends
                    ' with one.
                    If strLanguages <> "" Then
                        strLanguages = strLanguages & ";"
                    End If
                    strLanguages = strLanguages + CType(Me.LanguagesCL.Items.Item(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value
                    TELVILIO.Settings.SettingsClass.LanguageList.Add(CType(Me.LanguagesCL.Items.Item(i), DevExpress.XtraEditors.Controls.ListBoxItem).Value)
                End If

            Next

            ' The semicolon-joined string is what goes into My.Settings, while SettingsClass keeps
            ' the list.
            My.Settings.Languages = strLanguages

        Catch ex As Exception

        End Try

        ' Each option has its own Try block, so an error in one does not stop the rest. Errors are
        ' caught and dropped without any message.
        Try
            TELVILIO.Settings.SettingsClass.SearchSubsByHash = Me.SearchByHashCE.Checked
            My.Settings.SearchSubsByHash = TELVILIO.Settings.SettingsClass.SearchSubsByHash
        Catch ex As Exception

        End Try
        Try
            TELVILIO.Settings.SettingsClass.SearchSubsByName = Me.SearchbynameCE.Checked
            My.Settings.SearchSubsByName = TELVILIO.Settings.SettingsClass.SearchSubsByName
        Catch ex As Exception

        End Try
        Try
            TELVILIO.Settings.SettingsClass.UsernameSubs = Me.UsernameTB.Text.Trim()
            My.Settings.usernameSubs = TELVILIO.Settings.SettingsClass.UsernameSubs
        Catch ex As Exception

        End Try
        Try
            TELVILIO.Settings.SettingsClass.PasswordSubs = Me.PasswordTB.Text.Trim()
            My.Settings.passwordSubs = TELVILIO.Settings.SettingsClass.PasswordSubs
        Catch ex As Exception

        End Try
        Try
            ' Persists everything assigned to My.Settings above; a failure here is silently
            ' ignored.
            My.Settings.Save()
        Catch ex As Exception

        End Try


        ' WriteToXML runs whatever its result is. Its result only decides whether the confirmation
        ' is shown, and the form closes either way.
        If TELVILIO.Settings.SettingsClass.WriteToXML = True Then MessageBox.Show("Settings are saved.", "Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Value is a Decimal and is converted implicitly to Integer, which rounds half to even. For
    ''' example, 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Private Sub DurationPerCharacterSpinEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationPerCharacterSpinEdit.EditValueChanged
        m_DurationPerCharacter = Me.DurationPerCharacterSpinEdit.Value
    End Sub

    Private Sub DurationPerLineSpinEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationPerLineSpinEdit.EditValueChanged
        m_DurationPerLine = Me.DurationPerLineSpinEdit.Value
    End Sub

    Private Sub maxLengthTwoLinesSpinEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxLengthTwoLinesSpinEdit.EditValueChanged
        m_maxLengthTwoLines = Me.maxLengthTwoLinesSpinEdit.Value
    End Sub

    Private Sub maxLengthOneLineSpinEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxLengthOneLineSpinEdit.EditValueChanged
        m_maxLengthOneLine = Me.maxLengthOneLineSpinEdit.Value
    End Sub

    ''' <summary>
    ''' Keeps the staged flag in the same 1 or 0 form that FillTheControls uses.
    ''' </summary>
    Private Sub AutoPlayCE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoPlayCE.CheckedChanged
        If Me.AutoPlayCE.Checked = True Then
            m_AutoPlay = 1
        Else
            m_AutoPlay = 0
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other options, this writes to SettingsClass at once. A change made here stays in
    ''' effect even if the form is closed without Apply.
    ''' </summary>
    Private Sub SeasonTypeRG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeasonTypeRG.SelectedIndexChanged
        TELVILIO.Settings.SettingsClass.SeasonEpisodeType = Me.SeasonTypeRG.EditValue
    End Sub

    ''' <summary>
    ''' Indexes 0 to 3 follow the designer items Space, Nothing, Underscore, Minus. Any other index
    ''' leaves m_WordsSeparator unchanged.
    ''' </summary>
    Private Sub WordsSeperCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordsSeperCB.SelectedIndexChanged
        If Me.WordsSeperCB.SelectedIndex = 0 Then
            m_WordsSeparator = " "
        ElseIf Me.WordsSeperCB.SelectedIndex = 1 Then
            m_WordsSeparator = ""
        ElseIf Me.WordsSeperCB.SelectedIndex = 2 Then
            m_WordsSeparator = "_"
        ElseIf Me.WordsSeperCB.SelectedIndex = 3 Then
            m_WordsSeparator = "-"
        End If
    End Sub

    ''' <summary>
    ''' Runs for both checking and unchecking. Any change to item 0 unchecks all other items, and
    ''' any change to another item unchecks item 0, so item 0 is never checked together with others.
    ''' </summary>
    Private Sub LanguagesCL_ItemChecking(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckingEventArgs) Handles LanguagesCL.ItemChecking
        'use "all" as the only language
        Dim i As Integer

        If e.Index = 0 Then
            For i = 1 To Me.LanguagesCL.Items.Count - 1
                Me.LanguagesCL.Items.Item(i).CheckState = CheckState.Unchecked
            Next
        Else
            Me.LanguagesCL.Items.Item(0).CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub OpenSubtitlesLB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSubtitlesLB.Click
        Try
            ' Any exception from opening the address is shown to the user instead of being raised
            ' further.
            Form1.ShellOpen("http://www.opensubtitles.org/")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error while opening the default web browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
