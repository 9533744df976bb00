<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommonNameForm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommonNameForm))
        Me.PathPB = New System.Windows.Forms.Label
        Me.CommonNameTB = New System.Windows.Forms.TextBox
        Me.ApplySettingsButton = New DevExpress.XtraEditors.SimpleButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PathPB
        '
        Me.PathPB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.PathPB.ForeColor = System.Drawing.Color.Maroon
        Me.PathPB.Location = New System.Drawing.Point(9, 28)
        Me.PathPB.Name = "PathPB"
        Me.PathPB.Size = New System.Drawing.Size(358, 34)
        Me.PathPB.TabIndex = 0
        '
        'CommonNameTB
        '
        Me.CommonNameTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CommonNameTB.ForeColor = System.Drawing.Color.Maroon
        Me.CommonNameTB.Location = New System.Drawing.Point(12, 90)
        Me.CommonNameTB.Name = "CommonNameTB"
        Me.CommonNameTB.Size = New System.Drawing.Size(355, 20)
        Me.CommonNameTB.TabIndex = 1
        '
        'ApplySettingsButton
        '
        Me.ApplySettingsButton.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ApplySettingsButton.Appearance.Options.UseFont = True
        Me.ApplySettingsButton.Location = New System.Drawing.Point(283, 114)
        Me.ApplySettingsButton.Name = "ApplySettingsButton"
        Me.ApplySettingsButton.Size = New System.Drawing.Size(84, 23)
        Me.ApplySettingsButton.TabIndex = 9
        Me.ApplySettingsButton.Text = "Rename"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(278, 19)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Common Path :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(341, 19)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Common Filename for Video and Subtitles :"
        '
        'CommonNameForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 143)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ApplySettingsButton)
        Me.Controls.Add(Me.CommonNameTB)
        Me.Controls.Add(Me.PathPB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommonNameForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Common Filenames"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PathPB As System.Windows.Forms.Label
    Friend WithEvents CommonNameTB As System.Windows.Forms.TextBox
    Friend WithEvents ApplySettingsButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
