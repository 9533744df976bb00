<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeForm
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MergeForm))
      Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
      Me.FilenameLabel = New System.Windows.Forms.Label
      Me.Label7 = New System.Windows.Forms.Label
      Me.Label2 = New System.Windows.Forms.Label
      Me.getFilenameBT = New System.Windows.Forms.Button
      Me.StartTimeEdit = New DevExpress.XtraEditors.TimeEdit
      Me.ApplySettingsButton = New DevExpress.XtraEditors.SimpleButton
      Me.OpenSubtitlesFileDialog = New System.Windows.Forms.OpenFileDialog
      CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.GroupControl1.SuspendLayout()
      CType(Me.StartTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'GroupControl1
      '
      Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
      Me.GroupControl1.Appearance.Options.UseFont = True
      Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
      Me.GroupControl1.AppearanceCaption.Options.UseFont = True
      Me.GroupControl1.Controls.Add(Me.StartTimeEdit)
      Me.GroupControl1.Controls.Add(Me.getFilenameBT)
      Me.GroupControl1.Controls.Add(Me.FilenameLabel)
      Me.GroupControl1.Controls.Add(Me.Label7)
      Me.GroupControl1.Controls.Add(Me.Label2)
      Me.GroupControl1.Location = New System.Drawing.Point(3, 3)
      Me.GroupControl1.Name = "GroupControl1"
      Me.GroupControl1.Size = New System.Drawing.Size(322, 166)
      Me.GroupControl1.TabIndex = 6
      Me.GroupControl1.Text = "Select the Subtitles File to merge below"
      '
      'FilenameLabel
      '
      Me.FilenameLabel.Font = New System.Drawing.Font("Verdana", 8.25!)
      Me.FilenameLabel.Location = New System.Drawing.Point(19, 46)
      Me.FilenameLabel.Name = "FilenameLabel"
      Me.FilenameLabel.Size = New System.Drawing.Size(267, 61)
      Me.FilenameLabel.TabIndex = 5
      Me.FilenameLabel.Text = "Label3"
      '
      'Label7
      '
      Me.Label7.AutoSize = True
      Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
      Me.Label7.Location = New System.Drawing.Point(19, 25)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(67, 13)
      Me.Label7.TabIndex = 4
      Me.Label7.Text = "Filename :"
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
      Me.Label2.Location = New System.Drawing.Point(9, 136)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(121, 13)
      Me.Label2.TabIndex = 3
      Me.Label2.Text = "Starts at position   :"
      '
      'getFilenameBT
      '
      Me.getFilenameBT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.getFilenameBT.Location = New System.Drawing.Point(92, 21)
      Me.getFilenameBT.Name = "getFilenameBT"
      Me.getFilenameBT.Size = New System.Drawing.Size(37, 22)
      Me.getFilenameBT.TabIndex = 13
      Me.getFilenameBT.TabStop = False
      Me.getFilenameBT.Text = "..."
      Me.getFilenameBT.UseVisualStyleBackColor = True
      '
      'StartTimeEdit
      '
      Me.StartTimeEdit.EditValue = New Date(2009, 1, 26, 0, 0, 0, 0)
      Me.StartTimeEdit.Location = New System.Drawing.Point(136, 133)
      Me.StartTimeEdit.Name = "StartTimeEdit"
      Me.StartTimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
      Me.StartTimeEdit.Properties.Appearance.Options.UseFont = True
      Me.StartTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
      Me.StartTimeEdit.Properties.DisplayFormat.FormatString = "HH:mm:ss:fff"
      Me.StartTimeEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
      Me.StartTimeEdit.Properties.EditFormat.FormatString = "HH:mm:ss:fff"
      Me.StartTimeEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
      Me.StartTimeEdit.Properties.Mask.EditMask = "HH:mm:ss:fff"
      Me.StartTimeEdit.Size = New System.Drawing.Size(116, 21)
      Me.StartTimeEdit.TabIndex = 14
      '
      'ApplySettingsButton
      '
      Me.ApplySettingsButton.Location = New System.Drawing.Point(241, 175)
      Me.ApplySettingsButton.Name = "ApplySettingsButton"
      Me.ApplySettingsButton.Size = New System.Drawing.Size(84, 23)
      Me.ApplySettingsButton.TabIndex = 8
      Me.ApplySettingsButton.Text = "Merge"
      '
      'MergeForm
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(330, 208)
      Me.Controls.Add(Me.ApplySettingsButton)
      Me.Controls.Add(Me.GroupControl1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "MergeForm"
      Me.Text = "Merge below the current file"
      CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.GroupControl1.ResumeLayout(False)
      Me.GroupControl1.PerformLayout()
      CType(Me.StartTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
   Friend WithEvents FilenameLabel As System.Windows.Forms.Label
   Friend WithEvents Label7 As System.Windows.Forms.Label
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents getFilenameBT As System.Windows.Forms.Button
   Friend WithEvents StartTimeEdit As DevExpress.XtraEditors.TimeEdit
   Friend WithEvents ApplySettingsButton As DevExpress.XtraEditors.SimpleButton
   Friend WithEvents OpenSubtitlesFileDialog As System.Windows.Forms.OpenFileDialog
End Class
