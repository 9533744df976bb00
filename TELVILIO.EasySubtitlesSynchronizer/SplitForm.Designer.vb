<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplitForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplitForm))
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.FirstSubSecondfileTimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.LastSubSecondFileLabel = New System.Windows.Forms.Label
        Me.SecondFilenameLabel = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.FirstSubSecondFileSpinEdit = New DevExpress.XtraEditors.SpinEdit
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.LastSubfirstFile = New System.Windows.Forms.Label
        Me.FirstFilenameLabel = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ApplySettingsButton = New DevExpress.XtraEditors.SimpleButton
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.FirstSubSecondfileTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstSubSecondFileSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.FirstSubSecondfileTimeEdit)
        Me.GroupControl2.Controls.Add(Me.LastSubSecondFileLabel)
        Me.GroupControl2.Controls.Add(Me.SecondFilenameLabel)
        Me.GroupControl2.Controls.Add(Me.Label8)
        Me.GroupControl2.Controls.Add(Me.Label9)
        Me.GroupControl2.Controls.Add(Me.Label10)
        Me.GroupControl2.Controls.Add(Me.FirstSubSecondFileSpinEdit)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 155)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(322, 168)
        Me.GroupControl2.TabIndex = 6
        Me.GroupControl2.Text = "Second Subtitles File"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Starts at  :"
        '
        'FirstSubSecondfileTimeEdit
        '
        Me.FirstSubSecondfileTimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
        Me.FirstSubSecondfileTimeEdit.Location = New System.Drawing.Point(142, 64)
        Me.FirstSubSecondfileTimeEdit.Name = "FirstSubSecondfileTimeEdit"
        Me.FirstSubSecondfileTimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FirstSubSecondfileTimeEdit.Properties.Appearance.Options.UseFont = True
        Me.FirstSubSecondfileTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FirstSubSecondfileTimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
        Me.FirstSubSecondfileTimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.FirstSubSecondfileTimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
        Me.FirstSubSecondfileTimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.FirstSubSecondfileTimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
        Me.FirstSubSecondfileTimeEdit.Size = New System.Drawing.Size(105, 20)
        Me.FirstSubSecondfileTimeEdit.TabIndex = 12
        '
        'LastSubSecondFileLabel
        '
        Me.LastSubSecondFileLabel.AutoSize = True
        Me.LastSubSecondFileLabel.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LastSubSecondFileLabel.Location = New System.Drawing.Point(144, 48)
        Me.LastSubSecondFileLabel.Name = "LastSubSecondFileLabel"
        Me.LastSubSecondFileLabel.Size = New System.Drawing.Size(44, 13)
        Me.LastSubSecondFileLabel.TabIndex = 12
        Me.LastSubSecondFileLabel.Text = "Label6"
        '
        'SecondFilenameLabel
        '
        Me.SecondFilenameLabel.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.SecondFilenameLabel.Location = New System.Drawing.Point(94, 96)
        Me.SecondFilenameLabel.Name = "SecondFilenameLabel"
        Me.SecondFilenameLabel.Size = New System.Drawing.Size(223, 58)
        Me.SecondFilenameLabel.TabIndex = 6
        Me.SecondFilenameLabel.Text = "LastSubSecondFileLabel"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(22, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Filename :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label9.Location = New System.Drawing.Point(21, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Ends at position   :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label10.Location = New System.Drawing.Point(21, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Starts at position : "
        '
        'FirstSubSecondFileSpinEdit
        '
        Me.FirstSubSecondFileSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.FirstSubSecondFileSpinEdit.Location = New System.Drawing.Point(144, 25)
        Me.FirstSubSecondFileSpinEdit.Name = "FirstSubSecondFileSpinEdit"
        Me.FirstSubSecondFileSpinEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.FirstSubSecondFileSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FirstSubSecondFileSpinEdit.Properties.IsFloatValue = False
        Me.FirstSubSecondFileSpinEdit.Properties.Mask.EditMask = "####"
        Me.FirstSubSecondFileSpinEdit.Properties.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.FirstSubSecondFileSpinEdit.Properties.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.FirstSubSecondFileSpinEdit.Properties.NullText = "30"
        Me.FirstSubSecondFileSpinEdit.Size = New System.Drawing.Size(66, 20)
        Me.FirstSubSecondFileSpinEdit.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LastSubfirstFile)
        Me.GroupControl1.Controls.Add(Me.FirstFilenameLabel)
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(322, 137)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "First Subtitles File"
        '
        'LastSubfirstFile
        '
        Me.LastSubfirstFile.AutoSize = True
        Me.LastSubfirstFile.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.LastSubfirstFile.Location = New System.Drawing.Point(139, 48)
        Me.LastSubfirstFile.Name = "LastSubfirstFile"
        Me.LastSubfirstFile.Size = New System.Drawing.Size(44, 13)
        Me.LastSubfirstFile.TabIndex = 6
        Me.LastSubfirstFile.Text = "Label5"
        '
        'FirstFilenameLabel
        '
        Me.FirstFilenameLabel.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FirstFilenameLabel.Location = New System.Drawing.Point(93, 68)
        Me.FirstFilenameLabel.Name = "FirstFilenameLabel"
        Me.FirstFilenameLabel.Size = New System.Drawing.Size(224, 61)
        Me.FirstFilenameLabel.TabIndex = 5
        Me.FirstFilenameLabel.Text = "Label3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Filename :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ends at position   :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Starts at position : 1"
        '
        'ApplySettingsButton
        '
        Me.ApplySettingsButton.Location = New System.Drawing.Point(250, 329)
        Me.ApplySettingsButton.Name = "ApplySettingsButton"
        Me.ApplySettingsButton.Size = New System.Drawing.Size(84, 23)
        Me.ApplySettingsButton.TabIndex = 7
        Me.ApplySettingsButton.Text = "Split"
        '
        'SplitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 364)
        Me.Controls.Add(Me.ApplySettingsButton)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SplitForm"
        Me.Text = "Split Subtitles file"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.FirstSubSecondfileTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstSubSecondFileSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FirstSubSecondFileSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ApplySettingsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SecondFilenameLabel As System.Windows.Forms.Label
    Friend WithEvents FirstFilenameLabel As System.Windows.Forms.Label
    Friend WithEvents LastSubSecondFileLabel As System.Windows.Forms.Label
    Friend WithEvents LastSubfirstFile As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FirstSubSecondfileTimeEdit As DevExpress.XtraEditors.TimeEdit

End Class
