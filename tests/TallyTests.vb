' 重量計算, 取り材再計算, 明細書作成 and 計算調整.
Public Class TallyTests
    Inherits ProgramTest

    ''' <summary>
    ''' Opens 重量計算 from its menu. The handler, set beforehand, runs 計算 inside Form_Jkeisan, reads
    ''' the two totals and closes the dialog so that Ui.Run can return.
    ''' </summary>
    <Fact>
    Sub Weight_TotalsStockAndCutWeights()
        LoadSample()
        Dim stock = "", cut = ""
        u.OnDialog = Sub(f As Form)
                         Dim j = DirectCast(f, Form_Jkeisan)
                         Ui.Run(j, "BT_keis_Click")
                         stock = j.TB_JK_soj.Text
                         cut = j.TB_JK_jtj.Text
                         f.Close()
                     End Sub
        Ui.Run(m, "ToolStripMenuItem2_Click")
        Assert.Equal("98 Kg", stock)
        Assert.Equal("96 Kg", cut)
        ' The test class cleared Texts after start, so index 0 is the first message box of this
        ' test.
        Assert.Contains("データ件数は : 3", u.Texts(0))
    End Sub

    <Fact>
    Sub Recalc_NothingToDoIs32Or33_ElseEveryLineFollowsTheCalculationType()
        Ui.Run(m, "TSM_TzSaikeisan_Click")
        Assert.Equal("データが有りません！", u.Last)
        ' A line with a diameter but no calculated values gives the second refusal rather than the
        ' no-data one.
        m.DataGridView1.Rows.Add()
        m.DataGridView1.Rows(0).Cells("Ckei").Value = "13"
        Ui.Run(m, "TSM_TzSaikeisan_Click")
        Assert.StartsWith("計算済みのデータが有りません！", u.Last)
        ' Clearing the rows leaves the sample's three lines as the only ones to recalculate.
        m.DataGridView1.Rows.Clear()
        LoadSample()
        ' With KJtype at 2, all 3 lines are recalculated: the third gets 5,000 in Ctz1 and Ctz4
        ' stays empty.
        KJtype = 2
        Ui.Run(m, "TSM_TzSaikeisan_Click")
        Assert.Contains("再計算の件数 : 3", u.Last)
        Assert.Equal("5,000", m.DataGridView1.Rows(2).Cells("Ctz1").Value)
        Assert.Equal("", m.DataGridView1.Rows(2).Cells("Ctz4").Value)
    End Sub

    ''' <summary>Opens 明細書作成 as its menu does, runs 作成, and hands the form to the action.</summary>
    Private Sub Statement(action As Action(Of Form_MeisMake), Optional before As Action(Of Form_MeisMake) = Nothing)
        ' OnDialog is set before the menu runs, because the timer hands over the dialog once it
        ' shows. A failed assertion inside the action is caught there and rethrown by Ui.Run.
        u.OnDialog = Sub(f As Form)
                         Dim mk = DirectCast(f, Form_MeisMake)
                         ' before runs ahead of 作成, so the check boxes it sets shape the tally.
                         If before IsNot Nothing Then before(mk)
                         Ui.Run(mk, "BT_MsGo_Click")
                         action(mk)
                         f.Close()
                     End Sub
        Ui.Run(m, "TSM_MeisMak_Click")
    End Sub

    ''' <summary>
    ''' Rows step by 500 from 3500, using integer division: 6000 gives (6000 - 3500) \ 500 = 5, and
    ''' 7000 gives 7. Each diameter's count sits at twice its Dxx_chk value, and with adjusted = 1
    ''' the next column is read.
    ''' </summary>
    Private Shared Function Cell(mk As Form_MeisMake, dxx As Integer, len As Integer, Optional adjusted As Integer = 0) As String
        Return CStr(mk.DGVMeis.Rows((len - 3500) \ 500).Cells(Dxx_chk(dxx) * 2 + adjusted).Value)
    End Function

    <Fact>
    Sub Statement_TalliesByDiameterAndLength_ByCategory_AndRegroupsSameLines()
        LoadSample()
        ' These settings, with CB_MsBunr checked before 作成, make COB_Ms list all data followed by
        ' categories 1 and 2.
        ED_envd.Scls = True
        ED_envd.Sclisf(1) = True
        ED_envd.Sclisf(2) = True
        Statement(Sub(mk)
                      ' The window shows every length row and the weight row, as designed.
                      Assert.True(mk.DGVMeis.Bottom <= mk.ClientSize.Height)
                      Assert.Equal(mk.DGVMeis.RowCount, mk.DGVMeis.DisplayedRowCount(False))
                      Assert.Equal("5本", Cell(mk, 13, 6000))
                      Assert.Equal("1本", Cell(mk, 10, 3500))
                      ' Row 18 follows the length rows and holds each diameter's weight.
                      Assert.Equal("64㎏", CStr(mk.DGVMeis.Rows(18).Cells(Dxx_chk(22) * 2).Value))
                      Assert.False(mk.DGVMeis.Columns(Dxx_chk(16) * 2).Visible)
                      ' Categories 1 and 2 each get an entry after all data.
                      Assert.Equal(3, mk.COB_Ms.Items.Count)
                      ' Index 2 selects category 2, which hides the D13 columns and keeps the
                      ' three D22 bars on the 7000 row.
                      mk.COB_Ms.SelectedIndex = 2
                      Assert.False(mk.DGVMeis.Columns(Dxx_chk(13) * 2).Visible)
                      Assert.Equal("3本", Cell(mk, 22, 7000))
                  End Sub, Sub(mk) mk.CB_MsBunr.Checked = True)
        ' Two lines of the same diameter and cut length: 3000 x 1 and 3000 x 1 are 2 pieces on
        ' one 6000 bar once regrouped, and two 3500 bars when not.
        m.DataGridView1.Rows.Clear()
        LAST_lpp = 0
        Keisan_Finp(13, 3000, 1)
        Keisan_Finp(13, 3000, 1)
        Statement(Sub(mk) Assert.Equal("2本", Cell(mk, 13, 3500)))
        ' With CB_MsKSr checked, the same two lines give one 6000 bar. The 3500 cell is then empty
        ' rather than showing zero.
        Statement(Sub(mk)
                      Assert.Equal("1本", Cell(mk, 13, 6000))
                      Assert.Equal("", Cell(mk, 13, 3500))
                  End Sub, Sub(mk) mk.CB_MsKSr.Checked = True)
    End Sub

    <Fact>
    Sub Statement_LineInError_IsReported_AndLeavesAdjustAndPrintOff()
        LoadSample()
        ' D57 is beyond every diameter of the stock data.
        m.DataGridView1.Rows(1).Cells("Ckei").Value = "57"
        ' The error is reported while 作成 runs, and both 計算調整 and print stay disabled.
        Statement(Sub(mk)
                      Assert.StartsWith("径が入力エラーのままです。", u.Last)
                      Assert.False(mk.BT_MsRcal.Enabled)
                      Assert.False(mk.BT_MsPrint.Enabled)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Tick clears OnDialog once it hands over Form_MeisMake. So a fresh handler is set inside the
    ''' statement action to catch the Form_KAjast dialog that 計算調整 opens.
    ''' </summary>
    Private Sub Adjust(action As Action(Of Form_MeisMake, Form_KAjast))
        LoadSample()
        Statement(Sub(mk)
                      u.OnDialog = Sub(f As Form)
                                       action(mk, DirectCast(f, Form_KAjast))
                                       f.Close()
                                   End Sub
                      Ui.Run(mk, "BT_MsRcal_Click")
                  End Sub)
    End Sub

    <Fact>
    Sub Adjust_AllData_ThenACategory_ShowsNoAdjustedColumns()
        ' This test opens the statement itself rather than calling Adjust, because it needs the
        ' category settings and CB_MsBunr checked before 作成.
        LoadSample()
        ED_envd.Scls = True
        ED_envd.Sclisf(1) = True
        ED_envd.Sclisf(2) = True
        Statement(Sub(mk)
                      u.OnDialog = Sub(f As Form)
                                       Dim k = DirectCast(f, Form_KAjast)
                                       k.RB_S1.Checked = True
                                       Ui.Run(k, "BT_KGo_Click")
                                       k.TB_Pars.Text = "110"
                                       Ui.Run(k, "BT_AKGo_Click")
                                       f.Close()
                                   End Sub
                      Ui.Run(mk, "BT_MsRcal_Click")
                      ' After all data is adjusted by 110 percent, the adjusted D22 column next to
                      ' its count is shown.
                      Assert.True(mk.DGVMeis.Columns(Dxx_chk(22) * 2 + 1).Visible)
                      ' Category 2 holds D22 only and is not adjusted.
                      mk.COB_Ms.SelectedIndex = 2
                      Assert.False(mk.DGVMeis.Columns(Dxx_chk(22) * 2 + 1).Visible)
                      Assert.False(mk.DGVMeis.Columns(Dxx_chk(13) * 2 + 1).Visible)
                  End Sub, Sub(mk) mk.CB_MsBunr.Checked = True)
    End Sub

    <Fact>
    Sub Adjust_AllOrOneDiameterByPercent()
        Adjust(Sub(mk, k)
                   ' At 110 percent, 5 D13 bars make 5.5 and show as 6, while 3 D22 bars make 3.3
                   ' and stay 3.
                   k.RB_S1.Checked = True
                   Ui.Run(k, "BT_KGo_Click")
                   k.TB_Pars.Text = "110"
                   Ui.Run(k, "BT_AKGo_Click")
                   Assert.Equal("6本", Cell(mk, 13, 6000, 1))
                   Assert.Equal("3本", Cell(mk, 22, 7000, 1))
                   ' 6 bars of 5.97 kg: the adjusted weight follows the adjusted count.
                   Assert.Equal("36㎏", CStr(mk.DGVMeis.Rows(18).Cells(Dxx_chk(13) * 2 + 1).Value))
                   ' After this adjustment ends, RB_S2 with diameter 22 at 200 percent doubles the
                   ' 3 D22 bars to 6. D13 keeps its adjusted 6.
                   Ui.Run(k, "BT_AKEnd_Click")
                   k.RB_S2.Checked = True
                   k.TB_SKei.Text = "22"
                   Ui.Run(k, "BT_KGo_Click")
                   k.TB_Pars.Text = "200"
                   Ui.Run(k, "BT_AKGo_Click")
                   Assert.Equal("6本", Cell(mk, 22, 7000, 1))
                   Assert.Equal("6本", Cell(mk, 13, 6000, 1))
                   ' A rate of 100 is refused with the prompt to enter a rate.
                   k.TB_Pars.Text = "100"
                   Ui.Run(k, "BT_AKGo_Click")
                   Assert.StartsWith("調整率（％）を入力してください！", u.Last)
               End Sub)
    End Sub

    <Fact>
    Sub Adjust_SizeBySize_PercentCountOrDelta_SetAndReset()
        Adjust(Sub(mk, k)
                   ' BT_KGo is refused without a method, and then refused for D16, which the
                   ' statement does not hold.
                   Ui.Run(k, "BT_KGo_Click")
                   Assert.Equal("調整方法が選択されていません！", u.Last)
                   k.TB_SKei.Text = "16"
                   k.RB_S3.Checked = True
                   Ui.Run(k, "BT_KGo_Click")
                   Assert.Equal("指定された径は明細に有りません！", u.Last)
                   k.TB_SKei.Text = "13"
                   ' Each tuple holds a method, the typed input and the result for the 5 D13 bars
                   ' at 6000: 120 percent gives 6, a count of 8 gives 8, and a change of -2 gives
                   ' 3.
                   For Each c In {(3, "120", "6"), (4, "8", "8"), (5, "-2", "3")}
                       ' Texts is cleared so that each round can check that no message box
                       ' appeared.
                       u.Texts.Clear()
                       Ui.Run(k, "BT_KsaEnd_Click")
                       k.RB_S3.Checked = c.Item1 = 3
                       k.RB_S4.Checked = c.Item1 = 4
                       k.RB_S5.Checked = c.Item1 = 5
                       Ui.Run(k, "BT_KGo_Click")
                       ' Row 5 of DGVAjust matches the statement's 6000 row and shows its 5 bars.
                       ' The grid and the set button must fit without scrolling or overlapping.
                       Assert.Equal("5", k.DGVAjust.Rows(5).Cells(0).Value)
                       Assert.Equal(k.DGVAjust.RowCount, k.DGVAjust.DisplayedRowCount(False))
                       Assert.True(k.BT_KsaSet.Top >= k.DGVAjust.Bottom)
                       ' Leaving the cell commits the edit, so column 1 shows the result before
                       ' BT_KsaSet puts it into the statement's adjusted D13 column.
                       Ui.Type(k.DGVAjust, 5, "Cinp", c.Item2)
                       Assert.Equal(c.Item3, k.DGVAjust.Rows(5).Cells(1).Value)
                       Ui.Run(k, "BT_KsaSet_Click")
                       Assert.Equal(c.Item3 & "本", Cell(mk, 13, 6000, 1))
                       Assert.Empty(u.Texts)
                   Next
                   ' Mode 5 clamps a result below zero, and the reset clears the entries.
                   Ui.Type(k.DGVAjust, 5, "Cinp", "-9")
                   Assert.Equal("調整後の本数が０未満になるため０にしました。", u.Last)
                   ' Reset empties the result cell, so the next set has nothing to apply and is
                   ' refused.
                   Ui.Run(k, "BT_KsaRset_Click")
                   Assert.Equal("", k.DGVAjust.Rows(5).Cells(1).Value)
                   Ui.Run(k, "BT_KsaSet_Click")
                   Assert.Equal("調整値が入力されていません！", u.Last)
               End Sub)
    End Sub
End Class
