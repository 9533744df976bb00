Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Subtitles

<Collection("UI")>
Public Class ProgramEditTests
    Implements IDisposable

    Private ReadOnly f As Form1 = StartForm()

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub() f.Close())
    End Sub

    Private ReadOnly Property Subs As SubtitlesClass
        Get
            Return Form1.m_workingProj.Subtitles
        End Get
    End Property

    <Fact> Public Sub OpensFromMenuAndDropAndShowsTheGrid()
        Dim file As String = Path.Combine(UI.TempDir(), "a.srt")
        IO.File.WriteAllText(file, SrtText(vbCrLf, TwentyTwo()))
        UI.OnDialog = UI.FileDialogAnswer(file)
        Click(f, "OpenSubtitleFileMenu_Click")
        Assert.Equal(22, f.SubtitlesDG.Rows.Count)
        Assert.Equal({"Index", "Begin", "End", "Line 1", "Line 2"}, f.SubtitlesDG.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
        Assert.Equal("00:00:12:000", f.SubtitlesDG.Rows(4).Cells(1).FormattedValue)
        Assert.Equal("second line", f.SubtitlesDG.Rows(2).Cells(4).FormattedValue)
        Assert.Contains("overlaps", f.SubtitlesDG.Rows(4).ErrorText)
        Assert.Equal("", f.SubtitlesDG.Rows(0).ErrorText)

        Dim dropped As String = Path.Combine(UI.TempDir(), "b.sub")
        IO.File.WriteAllText(dropped, "{25}{50}Dropped" & vbCrLf)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {dropped})
        UI.Run(Sub() Inv(f, "Form1_DragDrop", f, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.Equal(1, f.SubtitlesDG.Rows.Count)
        Assert.Equal("Dropped", Subs(0).Line1)
    End Sub

    <Fact> Public Sub EditingCellsChangesTheSubtitlesAndTheirErrors()
        OpenSample(f)
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(4).Cells(2)
        Assert.True(f.SubtitlesDG.BeginEdit(True))
        Dim editor = CType(f.SubtitlesDG.EditingControl, DevExpress.XtraEditors.TimeEdit)
        editor.Text = "00:00:14:000"
        Assert.True(f.SubtitlesDG.EndEdit())
        Assert.Equal(14000L, Subs(4).EndPosition)
        Assert.Equal("", f.SubtitlesDG.Rows(4).ErrorText)

        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(0).Cells(3)
        f.SubtitlesDG.BeginEdit(True)
        f.SubtitlesDG.EditingControl.Text = "Changed"
        f.SubtitlesDG.EndEdit()
        Assert.Equal("Changed", Subs(0).Line1)
    End Sub
End Class
