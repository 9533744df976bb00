' Lets the user edit a file name shown beside a path and hands the result back through the shared
' WorkingProjectClass.CommonFileName.
Option Strict Off

Imports TELVILIO.Subtitles

Public Class CommonNameForm

    Private m_path As String
    Private m_filename As String

    Public Sub New(ByVal commonPath As String, ByVal commonFilename As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_path = commonPath
        m_filename = commonFilename

    End Sub

    Private Sub CommonName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PathPB.Text = m_path
        CommonNameTB.Text = m_filename
        ' Clearing the shared value here leaves it empty after the form closes unless the apply
        ' button was pressed.
        WorkingProjectClass.CommonFileName = ""
    End Sub

    Private Sub ApplySettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySettingsButton.Click
        WorkingProjectClass.CommonFileName = CommonNameTB.Text.Trim
        Me.Close()
    End Sub

End Class
