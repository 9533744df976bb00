Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Subtitles

<Collection("UI")>
Public Class ProgramEditTests
    Inherits FormTest

    <Fact> Public Sub OpensFromMenuAndDropAndShowsTheGrid()
        Dim file As String = Path.Combine(UI.TempDir(), "a.srt")
        IO.File.WriteAllText(file, SrtText(vbCrLf, TwentyTwo()))
        ' The menu handler opens whichever file the answered file dialog returns.
        UI.OnDialog = UI.FileDialogAnswer(file)
        Click(f, "OpenSubtitleFileMenu_Click")
        Assert.Equal(22, f.SubtitlesDG.Rows.Count)
        Assert.Equal({"Index", "Begin", "End", "Line 1", "Line 2"}, f.SubtitlesDG.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
        ' Row 4 is subtitle 5: 2000 + 4 × 2500 = 12000 ms, shown as 00:00:12:000.
        Assert.Equal("00:00:12:000", f.SubtitlesDG.Rows(4).Cells(1).FormattedValue)
        Assert.Equal("second line", f.SubtitlesDG.Rows(2).Cells(4).FormattedValue)
        ' Subtitle 5 ends at 12000 + 4000 = 16000, after subtitle 6 starts at 14500, so its row
        ' carries an overlap error; row 0 has none.
        Assert.Contains("overlaps", f.SubtitlesDG.Rows(4).ErrorText)
        Assert.Equal("", f.SubtitlesDG.Rows(0).ErrorText)

        ' The .txt copy holds valid SRT text, yet it is refused by its extension.
        IO.File.Copy(file, Path.ChangeExtension(file, ".txt"))
        UI.OnDialog = UI.FileDialogAnswer(Path.ChangeExtension(file, ".txt"))
        Click(f, "OpenSubtitleFileMenu_Click")
        Assert.Contains("Invalid file type", UI.Shown.Last())

        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(4).Cells(0)
        Dim dropped As String = Path.Combine(UI.TempDir(), "b.sub")
        IO.File.WriteAllText(dropped, "{25}{50}Dropped" & vbCrLf)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {dropped})
        ' Dropping a .sub file replaces the sample: a single row, the same five columns, and the
        ' frame-based line read as one subtitle.
        UI.Run(Sub() Inv(f, "Form1_DragDrop", f, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.Equal(1, f.SubtitlesDG.Rows.Count)
        Assert.Equal(5, f.SubtitlesDG.Columns.Count)
        Assert.Equal("Dropped", Subs(0).Line1)
    End Sub

    <Fact> Public Sub EditingCellsChangesTheSubtitlesAndTheirErrors()
        OpenSample(f)
        ' Setting the End (column 2) of the overlapping subtitle to 14000, before 14500, clears
        ' its error.
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(4).Cells(2)
        Assert.True(f.SubtitlesDG.BeginEdit(True))
        ' Time cells edit through a TimeEdit control, so the text is typed in hh:mm:ss:fff form.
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

<Collection("UI")>
Public Class ProgramFileTests
    Inherits FormTest

    <Fact> Public Sub SavesSavesAsSubAndStartsNew()
        Dim file As String = OpenSample(f)
        Subs(0).Line1 = "Edited"
        ' Saving appends a credit subtitle as the last one, seen at Count - 1.
        Click(f, "SaveSubtitlesFileToolStripMenuItem_Click")
        Assert.Contains("saved successfully", UI.Shown.Last())
        Assert.Contains("Edited", IO.File.ReadAllText(file))
        Assert.Equal("Repair and Synchronization by", Subs(Subs.Count - 1).Line1)

        Dim other As String = Path.Combine(Path.GetDirectoryName(file), "copy.sub")
        UI.Answer = DialogResult.Yes
        ' Yes answers the save-as question, RateForm is closed with OK, and any other dialog is
        ' answered with copy.sub.
        UI.OnDialog = Function(d) If(TypeOf d Is RateForm, UI.Press(CType(d, RateForm).OKButton), UI.FileDialogAnswer(other)(d))
        Click(f, "SaveSubtitleFileToolStripMenuItem_Click")
        ' The .sub format counts frames: the first subtitle's 2000–4000 ms becomes {50}{100}, i.e.
        ' 25 frames per second.
        Assert.StartsWith("{50}{100}Edited|", IO.File.ReadAllText(other))
        Assert.Equal(other, Subs.FullFileName)

        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(4).Cells(0)
        ' New replaces the file with one <New Subtitle> row and asks nothing, as the empty Shown
        ' list proves.
        Click(f, "NewSubtitlesFileToolStripMenuItem_Click")
        Assert.Empty(UI.Shown)
        Assert.Equal(1, f.SubtitlesDG.Rows.Count)
        Assert.Equal("<New Subtitle>", Subs(0).Line1)
    End Sub

    <Fact> Public Sub UndoOriginalReloadAndClearAll()
        OpenSample(f)
        ' Moving every subtitle by 1000 ms takes the first from 2000 to 3000; Undo brings it back
        ' and keeps all 22 rows.
        f.MoveSubSpinEdit.EditValue = 1000
        f.MoveSubAllRadio.Checked = True
        Click(f, "MoveSubButton_Click")
        Assert.Equal(3000L, Subs(0).StartPosition)
        Click(f, "UndoToolStripMenuItem_Click")
        Assert.Equal(2000L, Subs(0).StartPosition)
        Assert.Equal(22, f.SubtitlesDG.Rows.Count)

        Click(f, "ViewOriginalFileToolStripMenuItem_Click")
        Dim original = Application.OpenForms.OfType(Of OriginalForm)().Single()
        Assert.StartsWith("1" & vbCrLf & "00:00:02,000 --> 00:00:04,000", original.OriginalTextBox.Text)
        original.Close()

        Subs.DeleteSub(0)
        UI.Answer = DialogResult.Yes
        ' After a direct delete, reloading the original with Yes restores 22 subtitles and row 4's
        ' overlap mark; the message text is the part after the bar.
        Click(f, "ReloadOriginalFileToolStripMenuItem_Click")
        Assert.Equal("Original data reloaded.", UI.Shown.Last().Split("|"c)(1).Trim())
        Assert.Equal(22, Subs.Count)
        Assert.Contains("overlaps", f.SubtitlesDG.Rows(4).ErrorText)

        Click(f, "ClearAllToolStripMenuItem_Click")
        Assert.Equal(0, Form1.m_workingProj.Subtitles.Count)
        Assert.Equal(0, f.SubtitlesDG.Rows.Count)
    End Sub

    <Fact> Public Sub NavigatesErrorsAndGapsAndInsertsAndDeletes()
        OpenSample(f)
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(0).Cells(0)
        ' From row 0 the next error is row 4 (the overlap), and the next gap is row 11, after the
        ' 30 s jump.
        Click(f, "GoToTheNextErrorToolStripMenuItem_Click")
        Assert.Equal(4, f.SubtitlesDG.CurrentRow.Index)
        Click(f, "GoToTheNextGapToolStripMenuItem_Click")
        Assert.Equal(11, f.SubtitlesDG.CurrentRow.Index)
        ' From row 11 the previous error is row 7, the long subtitle; no gap comes before it, so
        ' the previous-gap step leaves the row at 7.
        Click(f, "GoToThePreviousErrorToolStripMenuItem_Click")
        Assert.Equal(7, f.SubtitlesDG.CurrentRow.Index)
        Click(f, "GoToThePreviousGapToolStripMenuItem_Click")
        Assert.Equal(7, f.SubtitlesDG.CurrentRow.Index)

        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(1).Cells(0)
        ' Inserting above row 1 and then below row 0 both put the new subtitle at index 1, giving
        ' 24 rows.
        Click(f, "InsertNewSubtitleAboveToolStripMenuItem_Click")
        Assert.Equal("<New Subtitle>", Subs(1).Line1)
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(0).Cells(0)
        Click(f, "InsertNewSubtitleBelowToolStripMenuItem_Click")
        Assert.Equal("<New Subtitle>", Subs(1).Line1)
        Assert.Equal(24, f.SubtitlesDG.Rows.Count)
        UI.Answer = DialogResult.Yes
        ' The zero-based current row 0 is asked about as row 1, and the subtitles left are
        ' renumbered from 1.
        Click(f, "DeleteSubtitleToolStripMenuItem_Click")
        Assert.Equal("Delete row 1 ?", UI.Shown.Single().Split("|"c)(1).Trim())
        Assert.Equal(23, Subs.Count)
        Assert.Equal(1, Subs(0).Index)
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(22).Cells(3)
        ' A cell of the last row is in edit mode, yet the delete still runs and names row 23.
        f.SubtitlesDG.BeginEdit(True)
        Click(f, "DeleteSubtitleToolStripMenuItem_Click")
        Assert.Equal("Delete row 23 ?", UI.Shown.Single().Split("|"c)(1).Trim())
        Assert.Equal(22, f.SubtitlesDG.Rows.Count)
    End Sub
End Class
