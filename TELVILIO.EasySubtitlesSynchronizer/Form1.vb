' Declares the designer-generated half of the main window. It holds a menu, a subtitle grid,
' playback picture boxes with a track bar, DevExpress tab pages for the timing tools, and the
' private and shared state those tools read. Only fields are declared here. Every control is a
' WithEvents field, so any Handles clause in the partial class can bind to it. The Shared fields
' keep one copy for the whole application rather than one per window, so other classes in the
' assembly can reach the working project and the merge inputs through Form1 without a form
' reference.
Imports TELVILIO.VideoPlayers
Imports System.ComponentModel
Imports TELVILIO.Subtitles
Imports System.Threading
Imports System.Timers
Imports telvilio
Imports TELVILIO.EasySubtitlesSynchronizer.SubtitlesSettingsForm
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a new instance to one of
    ''' these fields moves its handlers to that instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSubtitleFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenVideoFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveSubtitleFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenVideoFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PositionLB As System.Windows.Forms.Label
    Friend WithEvents OpenSubtitlesFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SubtitlesDG As System.Windows.Forms.DataGridView
    Friend WithEvents Position2LB As System.Windows.Forms.Label
    ''' <summary>
    ''' Line1TB and Line2TB are Labels despite their suffix, so they show text but accept no typing.
    ''' </summary>
    Friend WithEvents Line1TB As System.Windows.Forms.Label
    Friend WithEvents Line2TB As System.Windows.Forms.Label
    ''' <summary>
    ''' The tab control and its pages come from DevExpress XtraTab rather than System.Windows.Forms,
    ''' so their properties and events follow that library's API.
    ''' </summary>
    Friend WithEvents TabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabPageMoveStart As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPageManual As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MoveSubSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MoveSubButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MoveSubGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents MoveSubFromCurrentRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MoveSubAllRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ManualSynchApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TabAdjust As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents AdjustLabel1 As System.Windows.Forms.Label
    Friend WithEvents Adjust2TimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents AdjustLabel2 As System.Windows.Forms.Label
    Friend WithEvents AdjustButton As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' The playback controls are PictureBoxes rather than Buttons, so they react to Click but
    ''' cannot take keyboard focus.
    ''' </summary>
    Friend WithEvents PlayBT As System.Windows.Forms.PictureBox
    Friend WithEvents StopBT As System.Windows.Forms.PictureBox
    Friend WithEvents RewBT As System.Windows.Forms.PictureBox
    Friend WithEvents FFTB As System.Windows.Forms.PictureBox
    Friend WithEvents GoBackBT As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The position slider is a DevExpress TrackBarControl whose Value is an Integer, so any video
    ''' position shown on it has to be mapped into whole steps.
    ''' </summary>
    Friend WithEvents VideoTrackBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents DefaultToolTipController1 As DevExpress.Utils.DefaultToolTipController
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents SaveSubtitlesFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPageChangeStart As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ChangeStartTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents ChangeStartButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ChangeStartFromCurrentRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ChangeStartAllRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPageExtend As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPageFPS As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPageInfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents IndexAndTimeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToManualSynchToolToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FirstSpokenSubToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IndexOnlyToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents IndexAndTimeToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents LastSpokenSubToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IndexOnlyToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents IndexAndTimeToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents GoToNextAudioTrackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoToPreviousAudioTrackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AudioTrackLB As Label
    Friend WithEvents VersionsHistoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator

    ''' <summary>
    ''' Being Shared, there is one working project for the whole application, reachable as
    ''' Form1.m_workingProj from anywhere in the assembly. It is Nothing until something assigns it.
    ''' </summary>
    Friend Shared m_workingProj As WorkingProjectClass
    ''' <summary>
    ''' Dim at class level means Private, so only this class can reach the video object.
    ''' </summary>
    Dim TELVILIOVideo As Video.VideoClass

    ''' <summary>
    ''' Integer fields such as this counter and m_durationAttempts start at 0 until assigned.
    ''' </summary>
    Private m_tmrCounter As Integer

    Private m_lineColWidth As Integer

    Dim m_curRow As Integer

    Dim currVersion As String
    Dim m_openSubs As OpenSubsClass

    ''' <summary>
    ''' The merge inputs are Shared as well, so a value set once stays for every form instance until
    ''' it is overwritten. Merge_StartPosition defaults to Date.MinValue and Merge_Filename to
    ''' Nothing.
    ''' </summary>
    Friend Shared Merge_Filename As String
    Friend Shared Merge_StartPosition As Date

    ''' <summary>
    ''' Like the other Boolean and object fields here, silentVersion starts as False and
    ''' retVerThread as Nothing.
    ''' </summary>
    Dim silentVersion As Boolean
    Dim retVerThread As Thread


    Dim fileSubDragDrop As String
    Dim m_durationAttempts As Integer

    ''' <summary>
    ''' Both Doubles start at 0 until assigned.
    ''' </summary>
    Dim SugFramesfrom As Double
    Dim SugFramesTo As Double

    Dim m_results As Results

End Class
