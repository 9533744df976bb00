Imports TELVILIO.EasySubtitlesSynchronizer
Imports TELVILIO.Subtitles

<Collection("UI")>
Public Class ProgramToolTests
    Inherits FormTest

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from a freshly opened sample
    ''' on its own form.
    ''' </summary>
    Public Sub New()
        OpenSample(f)
    End Sub

    Private Sub SelectRow(ByVal row As Integer)
        ' Row numbers are 0-based; the selection goes to the first cell of the row.
        f.SubtitlesDG.CurrentCell = f.SubtitlesDG.Rows(row).Cells(0)
    End Sub

    <Fact> Public Sub RepairTabAndRepairAll()
        For Each c In {f.RepairCheckEdit1, f.RepairCheckEdit3, f.RepairCheckEdit4, f.RepairCheckEdit6, f.RepairCheckEdit7, f.RepairCheckEdit8, f.RepairCheckEdit9}
            c.Checked = False
        Next
        ' Only repairs 2 and 5 are left on, so only the overlap trim and the text replacement are
        ' expected to take effect.
        f.RepairCheckEdit2.Checked = True
        f.RepairCheckEdit5.Checked = True
        f.ReplaceOldText.Text = "number"
        f.ReplaceNewText.Text = "no."
        Click(f, "RepairButton_Click")
        Assert.Contains("Subtitles repaired", UI.Shown.Single())
        ' Sub 4 ends at 16000 before any change (see the undo check in the adjust test), and the
        ' repair pulls it back to 14499.
        Assert.Equal(14499L, Subs(4).EndPosition)
        Assert.Equal("Line no. 1", Subs(0).Line1)
        Assert.Equal("", f.SubtitlesDG.Rows(4).ErrorText)

        ' Tags and doubled spaces are added here so that the text cleanup done by Repair All can
        ' be seen.
        Subs(1).Line1 = "<i>Tagged</i>  |  text"
        Click(f, "RepairAllToolStripMenuItem_Click")
        Assert.Equal("Tagged text", Subs(1).Line1)
        Assert.True(Subs(7).Line2 <> "" AndAlso Not Subs(7).IsLarge())
        Assert.False(Subs(14).HasSmallDuration())
        ' Repair All is expected to append a closing credit line as the last subtitle.
        Assert.Equal("Repair and Synchronization by", Subs(Subs.Count - 1).Line1)
    End Sub

    <Fact> Public Sub MoveChangeStartAndExtend()
        SelectRow(11)
        f.MoveSubFromCurrentRadio.Checked = True
        f.MoveSubSpinEdit.EditValue = -500
        Click(f, "MoveSubButton_Click")
        ' Moving from row 11 by -500 brings sub 11 to 59000 and leaves sub 10 at 27000.
        Assert.Equal({27000L, 59000L}, {Subs(10).StartPosition, Subs(11).StartPosition})
        Assert.Equal(Subs(21).StartDateTime, f.Adjust2TimeEdit.EditValue)

        f.TabControl1.SelectedTabPage = f.TabPageChangeStart
        Assert.Equal(New DateTime().AddMilliseconds(59000), f.ChangeStartTimeEdit.EditValue)
        f.ChangeStartTimeEdit.Text = "00:00:31:000"
        Click(f, "ChangeStartButton_Click")
        ' Setting sub 11's start to 31000 shifts the rows after it by the same amount, so sub 12
        ' lands at 33500 and sub 10 is untouched.
        Assert.Equal({27000L, 31000L, 33500L}, {Subs(10).StartPosition, Subs(11).StartPosition, Subs(12).StartPosition})

        f.ExtendSpinEdit.EditValue = 300
        Click(f, "ExtendButton_Click")
        Assert.Equal(4300L, Subs(0).EndPosition)
        ' Sub 4 stays at 14499, so extending stops one millisecond short of the next start; sub 0
        ' grows freely from 4000 to 4300.
        Assert.Equal(14499L, Subs(4).EndPosition)
    End Sub

    <Fact> Public Sub FpsResynchAndManualFps()
        f.RecynchFromCB.SelectedIndex = 6
        f.RecynchToCB.SelectedIndex = 5
        Click(f, "RecynchButton_Click")
        ' The chosen pair of rates scales 2000 ms to 1920 ms, a ratio of 24/25.
        Assert.Equal(1920L, Subs(0).StartPosition)
        Click(f, "UndoToolStripMenuItem_Click")

        For Each anchor In {(f.RecynchSub2, f.RecynchTime2, 5), (f.RecynchSub3, f.RecynchTime3, 10), (f.RecynchSub4, f.RecynchTime4, 20)}
            anchor.Item1.EditValue = anchor.Item3
            ' Each anchor time is the subtitle's start stretched by 25/23.976, which is why the
            ' suggested rates read "23.976 --> 25".
            anchor.Item2.EditValue = New DateTime().AddMilliseconds(Subs(anchor.Item3 - 1).StartPosition * 25 / 23.976)
        Next
        Assert.True(f.RecynchSuggestRate.Checked)
        Assert.Equal("23.976 --> 25", f.RecynchSuggestRate.Text)
        f.RecynchMove.Checked = False
        Click(f, "RecynchButton2_Click")
        ' With the move option off, only the rate change applies: 2000 × 25 / 23.976 ≈ 2085.4,
        ' which rounds to 2085.
        Assert.Equal(CLng(Math.Round(2000 * 25 / 23.976)), Subs(0).StartPosition)

        f.RecynchMove.Checked = True
        f.RecynchSuggestRate.Checked = False
        ' The anchors now tie sub 1 to 1000 ms and sub 2 to 11000 ms with the move option on, so
        ' sub 0 is expected at 1000.
        f.RecynchSub1.EditValue = 1
        f.RecynchTime1.EditValue = New DateTime().AddMilliseconds(1000)
        f.RecynchTime2.EditValue = New DateTime().AddMilliseconds(11000)
        Click(f, "RecynchButton2_Click")
        Assert.Contains("The process has finished.", UI.Shown.Single())
        Assert.Equal(1000L, Subs(0).StartPosition)
    End Sub

    <Fact> Public Sub AdjustWithContextMenuAnchors()
        SelectRow(1)
        Click(f, "IndexAndTimeToolStripMenuItem1_Click")
        ' The menu stores the 1-based index, so row 1 becomes anchor index 2.
        Assert.Equal(2D, f.Adjust1SpinEdit.Value)
        SelectRow(20)
        Click(f, "IndexOnlyToolStripMenuItem2_Click")
        Assert.Equal(21D, f.Adjust2SpinEdit.Value)
        f.Adjust2TimeEdit.EditValue = New DateTime().AddMilliseconds(Subs(20).StartPosition + 1000)
        Click(f, "AdjustButton_Click")
        Assert.Contains("The process has finished.", UI.Shown.Last())
        ' Anchor 2 is moved 1000 ms later, from 82000 to 83000, while anchor 1 keeps 4500.
        Assert.Equal({4500L, 83000L}, {Subs(1).StartPosition, Subs(20).StartPosition})
        Assert.Equal("", f.SubtitlesDG.Rows(4).ErrorText)
        Click(f, "UndoToolStripMenuItem_Click")
        Assert.Equal({82000L, 16000L}, {Subs(20).StartPosition, Subs(4).EndPosition})

        ' An end index below the start index (1 after 2) must be rejected with a message.
        f.Adjust2SpinEdit.Value = 1
        Click(f, "AdjustButton_Click")
        Assert.Contains("must be smaller", UI.Shown.Single())
    End Sub

    <Fact> Public Sub ManualSynchAddRemoveAndApply()
        f.TabControl1.SelectedTabPage = f.TabPageManual
        SelectRow(9)
        Click(f, "IndexAndTimeToolStripMenuItem_Click")
        f.ManualSynchTimeEdit.EditValue = New DateTime().AddMilliseconds(25000)
        Click(f, "ManualSynchAdd_Click")
        Click(f, "ManualSynchAdd_Click")
        ' Adding index 10 twice must be refused with a duplicate message.
        Assert.Contains("already a subtitle with index 10", UI.Shown.Single())
        f.ManualSynchIndex.Value = 3
        f.ManualSynchTimeEdit.EditValue = New DateTime().AddMilliseconds(7000)
        Click(f, "ManualSynchAdd_Click")
        Assert.Equal(2, f.ManualSynchLV.Items.Count)
        ' Removing the second item, index 3, leaves only index 10 in the list.
        f.ManualSynchLV.Items(1).Selected = True
        Click(f, "ManualSynchRemove_Click")
        Assert.Equal("10", f.ManualSynchLV.Items.Cast(Of ListViewItem).Single().Text)
        Click(f, "ManualSynchApply_Click")
        Assert.Equal(25000L, Subs(9).StartPosition)
        ' Applying only the index 10 anchor leaves sub 0 at its 2000 start.
        Assert.Equal(2000L, Subs(0).StartPosition)
        f.ManualSynchIndex.Value = 1
        Click(f, "ManualSynchAdd_Click")
        ' Index 1 is not yet in the list, so adding it records no message.
        Assert.Empty(UI.Shown)
        Assert.Equal(2, f.ManualSynchLV.Items.Count)
        Click(f, "ManualSynchRemoveAll_Click")
        Assert.Equal(0, f.ManualSynchLV.Items.Count)
    End Sub

    <Fact> Public Sub SearchAndInfo()
        f.FindTextBox.Text = "second"
        Click(f, "FindButton_Click")
        ' The sample holds seven lines that match "second".
        Assert.StartsWith("Found 7 items:", f.ResultsTextBox.Text)
        f.InfoLabel.Text = ""
        Click(f, "InfoButton_Click")
        Assert.Contains("Number of Subtitles                 : 22", f.InfoLabel.Text)
    End Sub
End Class
