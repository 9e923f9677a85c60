' Typing lines into the grid, and フォーム入力 (Form2).
Public Class EntryTests
    Inherits ProgramTest

    ''' <summary>Types row 1's line, 13 / 3000 / 10, cell by cell.</summary>
    Private Function TypeFirstLine() As DataGridView
        ' Each Ui.Type goes through the grid's own checks, so the line's stock and weight are
        ' worked out only once the count is in.
        Dim g = m.DataGridView1
        Ui.Type(g, 0, "Ckei", "13")
        Ui.Type(g, 0, "Csiz", "3000")
        Ui.Type(g, 0, "Chns", "10")
        Return g
    End Function

    ''' <summary>Presses Return, with nothing typed, through the grid's own key handling.</summary>
    Private Sub PressReturn(g As DataGridView)
        ' Runs the form's PreviewKeyDown handler, then the grid's KeyDown, then KeyPress with a
        ' carriage return, the order WinForms raises them for one key press.
        Ui.Run(m, "DgvTextc_PreviewKeyDown", g, New PreviewKeyDownEventArgs(Keys.Enter))
        Ui.Run(g, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Ui.Run(g, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
    End Sub

    <Fact>
    Sub Grid_TypedLine_GetsItsStockAndWeight_BadValuesAreRefused()
        Dim g = TypeFirstLine()
        ' Range(4, 7) reads cells 4 to 10: the 6,000 stock, 5 bars and 2 pieces per bar; zero
        ' remainder fields show as empty strings, then the weight 29.85.
        Assert.Equal({"6,000", "5", "2", "", "", "", "29.85"}, Enumerable.Range(4, 7).Select(Function(i) CStr(g.Rows(0).Cells(i).Value)).ToArray())
        ' No message was shown for a valid line.
        Assert.Empty(u.Texts)
        ' A new cut length recalculates the line.
        Ui.Type(g, 0, "Csiz", "7000")
        ' Only the cut length changed, yet the stock cell follows it.
        Assert.Equal("7,000", g.Rows(0).Cells("Ctz1").Value)
        Ui.Type(g, 1, "Ckei", "7")
        Assert.Equal("入力された径は計算データに有りません！", u.Last)
        Ui.Type(g, 1, "Ckei", "x")
        Assert.StartsWith("数値として認識できません！", u.Last)
    End Sub

    <Fact>
    Sub Grid_AfterReturn_TickingMarkInputLeavesTheCursorOnTheNewRow_AClickMovesItToTheClickedCell()
        Dim g = TypeFirstLine()
        ' As after Return through to the next line.
        g.CurrentCell = g.Rows(1).Cells("Ckei")
        ' Only the form's handler runs here, not the grid's key handling, so the cursor stays
        ' where it was set.
        Ui.Run(m, "DgvTextc_PreviewKeyDown", g, New PreviewKeyDownEventArgs(Keys.Enter))
        m.CB_M_Kiginp.Checked = True
        ' Ticking mark input must not move the cursor off row 1's diameter.
        Assert.Equal({1, g.Columns("Ckei").Index}, {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex})
        ' The grid handles a press of the mouse button on the new row's cut length.
        Dim r = g.GetCellDisplayRectangle(g.Columns("Csiz").Index, 1, False)
        ' Presses the button at the centre of the cell; the backslash is integer division, so the
        ' point is a whole pixel inside the cell.
        Ui.Run(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0))
        Assert.Equal({1, g.Columns("Csiz").Index}, {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex})
        ' The click leaves row 0's finished line untouched.
        Assert.Equal("10", g.Rows(0).Cells("Chns").Value)
    End Sub

    <Fact>
    Sub Grid_ReturnOnTheNewRowsUntypedCell_MovesOnInThatRow_AndTheNextValueIsChecked()
        Dim g = TypeFirstLine()
        ' As after Return through to the next line, Return again with nothing typed.
        g.CurrentCell = g.Rows(1).Cells("Ckei")
        ' The current cell is the untyped diameter of the new row.
        PressReturn(g)
        Assert.Equal({1, g.Columns("Csiz").Index}, {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex})
        Ui.Type(g, 1, "Csiz", "150")
        ' The under-200 mm question is shown for the new row's cut length.
        Assert.StartsWith("切寸法に２００㎜以下", u.Last)
        ' Row 0 keeps its count of 10 and weight of 29.85, so the check on row 1 did not
        ' recalculate it.
        Assert.Equal({"10", "29.85"}, {g.Rows(0).Cells("Chns").Value, g.Rows(0).Cells("Cjyur").Value})
    End Sub

    <Fact>
    Sub Grid_ReturnOnAFinishedLinesUntypedCount_MovesToTheNextLine_AndTheNextEditThereIsRecalculated()
        Dim g = TypeFirstLine()
        ' Return on the count of a line that is already complete.
        g.CurrentCell = g.Rows(0).Cells("Chns")
        PressReturn(g)
        Assert.Equal({1, g.Columns("Ckei").Index}, {g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex})
        Ui.Type(g, 0, "Chns", "12")
        ' 12 pieces at 2 per 6000 bar give 6 bars, and the weight scales from 29.85 for 10 pieces
        ' to 35.82.
        Assert.Equal({"6", "35.82"}, {g.Rows(0).Cells("Ctz2").Value, g.Rows(0).Cells("Cjyur").Value})
    End Sub

    <Fact>
    Sub Grid_PastedCategory_IsRefusedWithAMessage()
        ' With category input on, text set straight into the cell is still checked.
        m.CB_M_buninp.Checked = True
        Ui.Type(m.DataGridView1, 0, "Cbun", "x")
        Assert.StartsWith("数値として認識できません！", u.Last)
        Ui.Type(m.DataGridView1, 0, "Cbun", "9")
        Assert.StartsWith("使用しない分類が入力されました！", u.Last)
    End Sub

    ''' <summary>
    ''' OnDialog must be set before the click, because Form2 is shown from inside the menu handler;
    ''' the action runs on the open form and then closes it.
    ''' </summary>
    Private Sub FormInput(action As Action(Of Form2))
        u.OnDialog = Sub(f As Form)
                         action(DirectCast(f, Form2))
                         f.Close()
                     End Sub
        Ui.Run(m, "TSMI_FormInp_Click")
    End Sub

    <Fact>
    Sub FormInput_AddsLines_AndInsertsAtAChosenPosition()
        LoadSample()
        FormInput(Sub(f)
                      ' A box changed and left without Enter counts as it reads when the line is done.
                      Ui.Enter(f, f.TB_kei, "13")
                      f.TB_kei.Text = "16"
                      Ui.Enter(f, f.TB_siz, "4500")
                      Ui.Enter(f, f.TB_hsu, "2")
                      ' Insert before line 1.
                      u.Answers.Enqueue(DialogResult.Yes)
                      Ui.Enter(f, f.TB_dpoi, "1")
                      Ui.Enter(f, f.TB_kei, "19")
                      Ui.Enter(f, f.TB_siz, "5000")
                      Ui.Enter(f, f.TB_hsu, "4")
                  End Sub)
        Dim g = m.DataGridView1
        ' The sample's 4 rows (three lines and the new row) grow by the two lines entered.
        Assert.Equal(6, g.RowCount)
        Assert.Equal({"19", "5000", "5,000", "4", "45.00"}, {g.Rows(0).Cells("Ckei").Value, g.Rows(0).Cells("Csiz").Value, g.Rows(0).Cells("Ctz1").Value, g.Rows(0).Cells("Ctz2").Value, g.Rows(0).Cells("Cjyur").Value})
        ' The 16 mm line was appended at row 3 and moved down to row 4 by the insertion; the 13
        ' typed first was replaced when the box changed to 16.
        Assert.Equal({"16", "4,500", "2", "14.04"}, {g.Rows(4).Cells("Ckei").Value, g.Rows(4).Cells("Ctz1").Value, g.Rows(4).Cells("Ctz2").Value, g.Rows(4).Cells("Cjyur").Value})
    End Sub

    <Fact>
    Sub FormInput_ChecksLikeTheGrid()
        FormInput(Sub(f)
                      Ui.Enter(f, f.TB_kei, "7")
                      Assert.Equal("入力された径は計算データに有りません！", u.Last)
                      Ui.Enter(f, f.TB_kei, "")
                      Ui.Enter(f, f.TB_hsu, "3")
                      Assert.Equal("径が入力されていません！", u.Last)
                      Ui.Enter(f, f.TB_kei, "13")
                      Ui.Enter(f, f.TB_hsu, "3")
                      Assert.Equal("切寸法が入力されていません！", u.Last)
                      Ui.Enter(f, f.TB_dpoi, "9")
                      Assert.Equal("指定された位置にデータが有りません！", u.Last)
                      ' Pasted text passes no key filter.
                      Ui.Enter(f, f.TB_dpoi, "x")
                      Assert.StartsWith("数値として認識できません！", u.Last)
                  End Sub)
        ' Only the grid's new row is left, so none of the refused entries added a line.
        Assert.Equal(1, m.DataGridView1.RowCount)
    End Sub
End Class
