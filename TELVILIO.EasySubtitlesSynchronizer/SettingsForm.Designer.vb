<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.EncodingReadComboBox = New DevExpress.XtraEditors.ComboBoxEdit
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.EncodingWriteComboBox = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.DefaultButton = New DevExpress.XtraEditors.SimpleButton
        Me.ApplySettingsButton = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DurationPerLineSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DurationPerCharacterSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.maxLengthOneLineSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.maxLengthTwoLinesSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.GapTimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
        Me.FirstFromVideoCB = New DevExpress.XtraEditors.CheckEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.WordsSeperCB = New DevExpress.XtraEditors.ComboBoxEdit
        Me.SeasonTypeRG = New DevExpress.XtraEditors.RadioGroup
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl
        Me.AutoPlayCE = New DevExpress.XtraEditors.CheckEdit
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl
        Me.OpenSubtitlesLB = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LanguagesCL = New DevExpress.XtraEditors.CheckedListBoxControl
        Me.SearchByHashCE = New DevExpress.XtraEditors.CheckEdit
        Me.SearchbynameCE = New DevExpress.XtraEditors.CheckEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PasswordTB = New System.Windows.Forms.TextBox
        Me.UsernameTB = New System.Windows.Forms.TextBox
        CType(Me.EncodingReadComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.EncodingWriteComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.DurationPerLineSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DurationPerCharacterSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.maxLengthOneLineSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maxLengthTwoLinesSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.GapTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.FirstFromVideoCB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WordsSeperCB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeasonTypeRG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.AutoPlayCE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.LanguagesCL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchByHashCE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchbynameCE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EncodingReadComboBox
        '
        Me.EncodingReadComboBox.EditValue = ""
        Me.EncodingReadComboBox.Location = New System.Drawing.Point(176, 23)
        Me.EncodingReadComboBox.Name = "EncodingReadComboBox"
        Me.EncodingReadComboBox.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.EncodingReadComboBox.Properties.Appearance.Options.UseFont = True
        Me.EncodingReadComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EncodingReadComboBox.Size = New System.Drawing.Size(124, 20)
        Me.EncodingReadComboBox.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.EncodingWriteComboBox)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.EncodingReadComboBox)
        Me.GroupControl1.Location = New System.Drawing.Point(14, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(322, 88)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Subtitles File Encoding"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Write to subtitles file"
        '
        'EncodingWriteComboBox
        '
        Me.EncodingWriteComboBox.EditValue = ""
        Me.EncodingWriteComboBox.Location = New System.Drawing.Point(176, 49)
        Me.EncodingWriteComboBox.Name = "EncodingWriteComboBox"
        Me.EncodingWriteComboBox.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.EncodingWriteComboBox.Properties.Appearance.Options.UseFont = True
        Me.EncodingWriteComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EncodingWriteComboBox.Size = New System.Drawing.Size(124, 20)
        Me.EncodingWriteComboBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Read from subtitles file"
        '
        'DefaultButton
        '
        Me.DefaultButton.Location = New System.Drawing.Point(761, 347)
        Me.DefaultButton.Name = "DefaultButton"
        Me.DefaultButton.Size = New System.Drawing.Size(75, 25)
        Me.DefaultButton.TabIndex = 2
        Me.DefaultButton.Text = "Set Defaults"
        '
        'ApplySettingsButton
        '
        Me.ApplySettingsButton.Location = New System.Drawing.Point(905, 349)
        Me.ApplySettingsButton.Name = "ApplySettingsButton"
        Me.ApplySettingsButton.Size = New System.Drawing.Size(84, 23)
        Me.ApplySettingsButton.TabIndex = 3
        Me.ApplySettingsButton.Text = "Apply"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.Label5)
        Me.GroupControl2.Controls.Add(Me.Label6)
        Me.GroupControl2.Controls.Add(Me.DurationPerLineSpinEdit)
        Me.GroupControl2.Controls.Add(Me.Label4)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.DurationPerCharacterSpinEdit)
        Me.GroupControl2.Location = New System.Drawing.Point(15, 197)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(322, 88)
        Me.GroupControl2.TabIndex = 4
        Me.GroupControl2.Text = "'Small Duration' Calculation Parameters"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.Location = New System.Drawing.Point(252, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ms"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Duration for the 2nd Line"
        '
        'DurationPerLineSpinEdit
        '
        Me.DurationPerLineSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.DurationPerLineSpinEdit.Location = New System.Drawing.Point(180, 54)
        Me.DurationPerLineSpinEdit.Name = "DurationPerLineSpinEdit"
        Me.DurationPerLineSpinEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.DurationPerLineSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.DurationPerLineSpinEdit.Properties.IsFloatValue = False
        Me.DurationPerLineSpinEdit.Properties.Mask.EditMask = "####"
        Me.DurationPerLineSpinEdit.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.DurationPerLineSpinEdit.Properties.MinValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.DurationPerLineSpinEdit.Properties.NullText = "60"
        Me.DurationPerLineSpinEdit.Size = New System.Drawing.Size(66, 20)
        Me.DurationPerLineSpinEdit.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label4.Location = New System.Drawing.Point(252, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ms"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Duration Per Character"
        '
        'DurationPerCharacterSpinEdit
        '
        Me.DurationPerCharacterSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.DurationPerCharacterSpinEdit.Location = New System.Drawing.Point(180, 28)
        Me.DurationPerCharacterSpinEdit.Name = "DurationPerCharacterSpinEdit"
        Me.DurationPerCharacterSpinEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.DurationPerCharacterSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.DurationPerCharacterSpinEdit.Properties.IsFloatValue = False
        Me.DurationPerCharacterSpinEdit.Properties.Mask.EditMask = "####"
        Me.DurationPerCharacterSpinEdit.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.DurationPerCharacterSpinEdit.Properties.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.DurationPerCharacterSpinEdit.Properties.NullText = "30"
        Me.DurationPerCharacterSpinEdit.Size = New System.Drawing.Size(66, 20)
        Me.DurationPerCharacterSpinEdit.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.Label7)
        Me.GroupControl3.Controls.Add(Me.Label8)
        Me.GroupControl3.Controls.Add(Me.maxLengthOneLineSpinEdit)
        Me.GroupControl3.Controls.Add(Me.Label9)
        Me.GroupControl3.Controls.Add(Me.Label10)
        Me.GroupControl3.Controls.Add(Me.maxLengthTwoLinesSpinEdit)
        Me.GroupControl3.Location = New System.Drawing.Point(15, 106)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(322, 85)
        Me.GroupControl3.TabIndex = 9
        Me.GroupControl3.Text = "'Large Subtitle' Calculation Parameters"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.Location = New System.Drawing.Point(252, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "characters"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Max Length For One Line"
        '
        'maxLengthOneLineSpinEdit
        '
        Me.maxLengthOneLineSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.maxLengthOneLineSpinEdit.Location = New System.Drawing.Point(180, 54)
        Me.maxLengthOneLineSpinEdit.Name = "maxLengthOneLineSpinEdit"
        Me.maxLengthOneLineSpinEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.maxLengthOneLineSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.maxLengthOneLineSpinEdit.Properties.IsFloatValue = False
        Me.maxLengthOneLineSpinEdit.Properties.Mask.EditMask = "####"
        Me.maxLengthOneLineSpinEdit.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.maxLengthOneLineSpinEdit.Properties.MinValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.maxLengthOneLineSpinEdit.Properties.NullText = "60"
        Me.maxLengthOneLineSpinEdit.Size = New System.Drawing.Size(66, 20)
        Me.maxLengthOneLineSpinEdit.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label9.Location = New System.Drawing.Point(252, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "characters"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Max Length For Two Lines"
        '
        'maxLengthTwoLinesSpinEdit
        '
        Me.maxLengthTwoLinesSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.maxLengthTwoLinesSpinEdit.Location = New System.Drawing.Point(180, 28)
        Me.maxLengthTwoLinesSpinEdit.Name = "maxLengthTwoLinesSpinEdit"
        Me.maxLengthTwoLinesSpinEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.maxLengthTwoLinesSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.maxLengthTwoLinesSpinEdit.Properties.IsFloatValue = False
        Me.maxLengthTwoLinesSpinEdit.Properties.Mask.EditMask = "####"
        Me.maxLengthTwoLinesSpinEdit.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.maxLengthTwoLinesSpinEdit.Properties.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.maxLengthTwoLinesSpinEdit.Properties.NullText = "30"
        Me.maxLengthTwoLinesSpinEdit.Size = New System.Drawing.Size(66, 20)
        Me.maxLengthTwoLinesSpinEdit.TabIndex = 0
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.GapTimeEdit)
        Me.GroupControl4.Controls.Add(Me.Label13)
        Me.GroupControl4.Location = New System.Drawing.Point(17, 291)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(320, 86)
        Me.GroupControl4.TabIndex = 10
        Me.GroupControl4.Text = "Duration Gap Threshold"
        '
        'GapTimeEdit
        '
        Me.GapTimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.GapTimeEdit.Location = New System.Drawing.Point(178, 31)
        Me.GapTimeEdit.Name = "GapTimeEdit"
        Me.GapTimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GapTimeEdit.Properties.Appearance.Options.UseFont = True
        Me.GapTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.GapTimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.GapTimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GapTimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.GapTimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GapTimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.GapTimeEdit.Size = New System.Drawing.Size(116, 21)
        Me.GapTimeEdit.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Minimun Gap Duration "
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.FirstFromVideoCB)
        Me.GroupControl5.Controls.Add(Me.Label11)
        Me.GroupControl5.Controls.Add(Me.WordsSeperCB)
        Me.GroupControl5.Controls.Add(Me.SeasonTypeRG)
        Me.GroupControl5.Location = New System.Drawing.Point(708, 12)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(298, 179)
        Me.GroupControl5.TabIndex = 11
        Me.GroupControl5.Text = "Common Filename For Video and Subtitles"
        '
        'FirstFromVideoCB
        '
        Me.FirstFromVideoCB.Location = New System.Drawing.Point(17, 132)
        Me.FirstFromVideoCB.Name = "FirstFromVideoCB"
        Me.FirstFromVideoCB.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FirstFromVideoCB.Properties.Appearance.Options.UseFont = True
        Me.FirstFromVideoCB.Properties.Caption = "First From Video Filename"
        Me.FirstFromVideoCB.Size = New System.Drawing.Size(224, 19)
        Me.FirstFromVideoCB.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label11.Location = New System.Drawing.Point(17, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Words Separator"
        '
        'WordsSeperCB
        '
        Me.WordsSeperCB.EditValue = ""
        Me.WordsSeperCB.Location = New System.Drawing.Point(138, 99)
        Me.WordsSeperCB.Name = "WordsSeperCB"
        Me.WordsSeperCB.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.WordsSeperCB.Properties.Appearance.Options.UseFont = True
        Me.WordsSeperCB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.WordsSeperCB.Properties.Items.AddRange(New Object() {"Space", "Nothing", "Underscore", "Minus"})
        Me.WordsSeperCB.Size = New System.Drawing.Size(106, 20)
        Me.WordsSeperCB.TabIndex = 4
        '
        'SeasonTypeRG
        '
        Me.SeasonTypeRG.EditValue = 0
        Me.SeasonTypeRG.Location = New System.Drawing.Point(19, 34)
        Me.SeasonTypeRG.Name = "SeasonTypeRG"
        Me.SeasonTypeRG.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Season && Episode Type : [1x11]"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Season && Episode Type : S01E11")})
        Me.SeasonTypeRG.Size = New System.Drawing.Size(225, 50)
        Me.SeasonTypeRG.TabIndex = 0
        '
        'GroupControl6
        '
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.Controls.Add(Me.AutoPlayCE)
        Me.GroupControl6.Location = New System.Drawing.Point(708, 199)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(298, 85)
        Me.GroupControl6.TabIndex = 11
        Me.GroupControl6.Text = "Video"
        '
        'AutoPlayCE
        '
        Me.AutoPlayCE.Location = New System.Drawing.Point(17, 38)
        Me.AutoPlayCE.Name = "AutoPlayCE"
        Me.AutoPlayCE.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.AutoPlayCE.Properties.Appearance.Options.UseFont = True
        Me.AutoPlayCE.Properties.Caption = "Auto Play Video"
        Me.AutoPlayCE.Size = New System.Drawing.Size(136, 19)
        Me.AutoPlayCE.TabIndex = 0
        '
        'GroupControl7
        '
        Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl7.AppearanceCaption.Options.UseFont = True
        Me.GroupControl7.Controls.Add(Me.UsernameTB)
        Me.GroupControl7.Controls.Add(Me.PasswordTB)
        Me.GroupControl7.Controls.Add(Me.Label16)
        Me.GroupControl7.Controls.Add(Me.Label15)
        Me.GroupControl7.Controls.Add(Me.Label14)
        Me.GroupControl7.Controls.Add(Me.OpenSubtitlesLB)
        Me.GroupControl7.Controls.Add(Me.Label12)
        Me.GroupControl7.Controls.Add(Me.LanguagesCL)
        Me.GroupControl7.Controls.Add(Me.SearchByHashCE)
        Me.GroupControl7.Controls.Add(Me.SearchbynameCE)
        Me.GroupControl7.Location = New System.Drawing.Point(343, 12)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(359, 365)
        Me.GroupControl7.TabIndex = 12
        Me.GroupControl7.Text = "Download subtitles from Opensubtitles.org"
        '
        'OpenSubtitlesLB
        '
        Me.OpenSubtitlesLB.AutoSize = True
        Me.OpenSubtitlesLB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.OpenSubtitlesLB.ForeColor = System.Drawing.Color.RoyalBlue
        Me.OpenSubtitlesLB.Location = New System.Drawing.Point(221, 347)
        Me.OpenSubtitlesLB.Name = "OpenSubtitlesLB"
        Me.OpenSubtitlesLB.Size = New System.Drawing.Size(133, 13)
        Me.OpenSubtitlesLB.TabIndex = 10
        Me.OpenSubtitlesLB.Text = "Visit opensubtitles.org"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 14)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Languages"
        '
        'LanguagesCL
        '
        Me.LanguagesCL.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("all", "ALL"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("alb", "Albanian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ara", "Arabic"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("arm", "Armenian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ben", "Bengali"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("bos", "Bosnian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("bul", "Bulgarian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("cat", "Catalan"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("chi", "Chinese"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("hrv", "Croatian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("cze", "Czech"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("dan", "Danish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("dut", "Dutch"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("eng", "English"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("epo", "Esperanto"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("est", "Estonian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("per", "Farsi"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("fin", "Finnish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("fre", "French"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("glg", "Galician"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("geo", "Georgian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ger", "German"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ell", "Greek"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("heb", "Hebrew"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("hin", "Hindi"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("hun", "Hungarian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ice", "Icelandic"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ind", "Indonesian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ita", "Italian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("jpn", "Japanese"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("kaz", "Kazakh"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("kor", "Korean"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("lav", "Latvian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("lit", "Lithuanian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ltz", "Luxembourgish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("mac", "Macedonian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("may", "Malay"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("nor", "Norwegian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("oci", "Occitan"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("pol", "Polish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("por", "Portuguese"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("pob", "Portuguese-BR"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("rum", "Romanian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("rus", "Russian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("scc", "Serbian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("sin", "Sinhalese"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("slo", "Slovak"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("slv", "Slovenian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("spa", "Spanish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("swe", "Swedish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("syr", "Syriac"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("tgl", "Tagalog"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("tha", "Thai"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("tur", "Turkish"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ukr", "Ukrainian"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("urd", "Urdu"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("vie", "Vietnamese")})
        Me.LanguagesCL.Location = New System.Drawing.Point(19, 52)
        Me.LanguagesCL.Name = "LanguagesCL"
        Me.LanguagesCL.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LanguagesCL.Size = New System.Drawing.Size(151, 308)
        Me.LanguagesCL.TabIndex = 3
        '
        'SearchByHashCE
        '
        Me.SearchByHashCE.EditValue = True
        Me.SearchByHashCE.Location = New System.Drawing.Point(188, 178)
        Me.SearchByHashCE.Name = "SearchByHashCE"
        Me.SearchByHashCE.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.SearchByHashCE.Properties.Appearance.Options.UseFont = True
        Me.SearchByHashCE.Properties.Caption = "Search by Movie Hash"
        Me.SearchByHashCE.Size = New System.Drawing.Size(156, 19)
        Me.SearchByHashCE.TabIndex = 2
        '
        'SearchbynameCE
        '
        Me.SearchbynameCE.EditValue = True
        Me.SearchbynameCE.Location = New System.Drawing.Point(188, 150)
        Me.SearchbynameCE.Name = "SearchbynameCE"
        Me.SearchbynameCE.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.SearchbynameCE.Properties.Appearance.Options.UseFont = True
        Me.SearchbynameCE.Properties.Caption = "Search by Movie Name"
        Me.SearchbynameCE.Size = New System.Drawing.Size(162, 19)
        Me.SearchbynameCE.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label14.Location = New System.Drawing.Point(201, 197)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 12)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = " (video file required)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label15.Location = New System.Drawing.Point(186, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Username (optional)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label16.Location = New System.Drawing.Point(188, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Password (optional)"
        '
        'PasswordTB
        '
        Me.PasswordTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordTB.Location = New System.Drawing.Point(191, 111)
        Me.PasswordTB.Name = "PasswordTB"
        Me.PasswordTB.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTB.Size = New System.Drawing.Size(130, 20)
        Me.PasswordTB.TabIndex = 14
        '
        'UsernameTB
        '
        Me.UsernameTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsernameTB.Location = New System.Drawing.Point(189, 68)
        Me.UsernameTB.Name = "UsernameTB"
        Me.UsernameTB.Size = New System.Drawing.Size(132, 20)
        Me.UsernameTB.TabIndex = 15
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 389)
        Me.Controls.Add(Me.GroupControl7)
        Me.Controls.Add(Me.GroupControl6)
        Me.Controls.Add(Me.GroupControl5)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.ApplySettingsButton)
        Me.Controls.Add(Me.DefaultButton)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SettingsForm"
        Me.Text = "Settings"
        CType(Me.EncodingReadComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.EncodingWriteComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.DurationPerLineSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DurationPerCharacterSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.maxLengthOneLineSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maxLengthTwoLinesSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.GapTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.FirstFromVideoCB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WordsSeperCB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeasonTypeRG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.AutoPlayCE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.LanguagesCL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchByHashCE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchbynameCE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EncodingReadComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EncodingWriteComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DefaultButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ApplySettingsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DurationPerCharacterSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DurationPerLineSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents maxLengthOneLineSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents maxLengthTwoLinesSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SeasonTypeRG As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents WordsSeperCB As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FirstFromVideoCB As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents AutoPlayCE As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GapTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SearchByHashCE As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SearchbynameCE As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LanguagesCL As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents OpenSubtitlesLB As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents UsernameTB As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTB As System.Windows.Forms.TextBox
End Class
