' Validation and stock calculation (Module2) on the shipped Dxxdata2.mst, and the message file.
Public Class CalcTests
    Inherits ProgramTest

    <Fact>
    Sub DtChk1_RefusesWhatTheGridMustNotTake()
        Assert.True(DT_Chk1(13, "Ckei"))
        Assert.False(DT_Chk1(7, "Ckei"))
        Assert.Equal("入力された径は計算データに有りません！", u.Last)
        Assert.False(DT_Chk1(12001, "Csiz"))
        Assert.Equal("切寸法が１２０００㎜を超えています！", u.Last)
        Assert.False(DT_Chk1(0, "TB_hsu"))
        Assert.Equal("０以下の値は入力できません！", u.Last)
        Assert.False(DT_Chk1(100001, "Chns"))
        Assert.Equal("本数が１０万本を超えています！", u.Last)
        ' Under 200 mm asks first; the answer No refuses it.
        u.Answers.Enqueue(DialogResult.No)
        Assert.False(DT_Chk1(150, "Csiz"))
        Assert.Contains("２００㎜以下", u.Last)
    End Sub

    <Fact>
    Sub DtChk1_DiameterWithoutStockRange_IsMessage15()
        Dim i = Dxx_chk(19)
        ED_ks(i).Mxp = 0
        Assert.False(DT_Chk1(19, "Ckei"))
        Assert.StartsWith("この径は取り材の寸法範囲が設定されていません！", u.Last)
        Assert.Equal(-1, Dxx_chk(19))
    End Sub

    Private Shared Function Calc(kei As Integer, siz As Integer, hns As Integer) As Long()
        Dim r(6) As Long
        TKeisan_s01(kei, siz, hns, r)
        Return r.Skip(1).ToArray()
    End Function

    <Fact>
    Sub Stock_OneBarPerPiece_WhenTheCutIsAStockLength()
        Assert.Equal({7000L, 3, 1, 0, 0, 0}, Calc(22, 7000, 3))
        Assert.Equal({12000L, 2, 1, 0, 0, 0}, Calc(25, 12000, 2))
    End Sub

    <Fact>
    Sub Stock_ExactStock_OnlyForTypes2And3()
        Assert.Equal({4000L, 1, 4, 3500, 1, 1}, Calc(10, 1000, 5))
        KJtype = 2
        Assert.Equal({5000L, 1, 5, 0, 0, 0}, Calc(10, 1000, 5))
    End Sub

    <Fact>
    Sub Stock_LeastWaste_WithRemainderOnAnExtraBar()
        ' 3000 fits twice in 6000 with no waste: 10 pieces are 5 bars, 7 pieces 3 bars and one
        ' piece on the shortest stock that holds it.
        Assert.Equal({6000L, 5, 2, 0, 0, 0}, Calc(13, 3000, 10))
        Assert.Equal({6000L, 3, 2, 3500, 1, 1}, Calc(13, 3000, 7))
        ' The first stock without waste ends the search even when it cannot hold all pieces.
        Assert.Equal({6000L, 1, 2, 3500, 1, 1}, Calc(13, 3000, 3))
        ' One stock bar holds all pieces.
        Assert.Equal({3500L, 1, 1, 0, 0, 0}, Calc(13, 3000, 1))
    End Sub

    <Fact>
    Sub Messages_NumberedLine_LineBreak_OutOfRange_AndQuestion()
        Assert.True(EmesO(59))
        Assert.Equal("試用版では保存できません！" & vbCrLf & "ユーザー登録を行ってください。", u.Last)
        Assert.True(EmesO(99))
        Assert.Equal("erromessege-no-error : 99", u.Last)
        u.Answers.Enqueue(DialogResult.No)
        Assert.False(EmesO(31, 1))
        u.Answers.Enqueue(DialogResult.Yes)
        Assert.True(EmesO(31, 1))
    End Sub
End Class
