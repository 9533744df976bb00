' Holds the form's grid columns, its state flags and the timer, plus the constructor and the
' disposal logic; the field initializers build every column object before the constructor body
' calls InitializeComponent.
Partial Public Class Form1
    Inherits Form

    Private IndexColumn As New DataGridViewTextBoxColumn
    Private StartPositionColumn As New TimeEditColumn("HH:mm:ss:fff")
    Private EndPositionColumn As New TimeEditColumn("HH:mm:ss:fff")
    Private Line1Column As New DataGridViewTextBoxColumn
    Private Line2Column As New DataGridViewTextBoxColumn
    Private ErrorColumn As New DataGridViewTextBoxColumn

    Private m_navigationButton_clicked As Boolean = False
    Private m_isLoading As Boolean = True
    Private m_donotAskForTheLikelyFile As Boolean = False
    Private WithEvents m_timer As New System.Timers.Timer
    Private m_VLCactiveXinstalled As Boolean = False
    Private m_VLCversion As String = ""
    Private m_closing As Boolean = False
    Private manualSynchArr As New ArrayList
    Private noVersionPerform As Boolean = False
    Private m_nowchanging As Boolean = False
    Private Framesfrom() As Double = {-1, -2, -3, -4, -5}
    Private FramesTo() As Double = {-1, -2, -3, -4, -5}
    Private m_lastSearch As DateTime = Now
    Private m_SubsContents As New Dictionary(Of String, SubsContents)

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit Dispose call, not from
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally makes the base form release its resources even when
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
