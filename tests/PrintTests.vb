Imports System.IO

' 入力データ印刷 (Form_Print1), 明細書印刷 (Form_PrintM) and their layout files.
Public Class PrintTests
    Inherits ProgramTest

    Public Sub New()
        LoadSample()
    End Sub

    ''' <summary>Lines per page of the last input data print.</summary>
    Private linesPerPage As Integer

    Private Function InputPrint(Optional a4 As Boolean = True, Optional byCategory As Boolean = False, Optional test As Boolean = False) As List(Of Drawing.Bitmap)
        Using f As New Form_Print1()
            f.Owner = m
            f.Show()
            f.RB_PLa4.Checked = a4
            f.RB_PLb5.Checked = Not a4
            f.CB_Bunr.Checked = byCategory
            f.CB_Ptest.Checked = test
            Dim pages = u.Preview(Sub() Ui.Run(f, "BT_Print_Click"))
            linesPerPage = CInt(GetType(Form_Print1).GetField("PageOc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
            Return pages
        End Using
    End Function

    ''' <summary>The lowest row of a page that holds ink, in millimetres from the top.</summary>
    Private Shared Function InkBottom(b As Drawing.Bitmap) As Double
        For y = b.Height - 1 To 0 Step -1
            For x = 0 To b.Width - 1
                If b.GetPixel(x, y).A > 0 AndAlso b.GetPixel(x, y).R < 128 Then Return y * 0.254
            Next
        Next
        Return 0
    End Function

    <Fact>
    Sub InputData_A4PortraitAndB5Landscape_ByCategory_AndTestPrint()
        Dim a4 = InputPrint()
        Assert.Equal(1, a4.Count)
        Assert.True(a4(0).Height > a4(0).Width)
        ' The lines fill the whole A4 page down to its bottom margin, 287 mm.
        Assert.Equal(52, linesPerPage)
        Assert.InRange(InkBottom(InputPrint(test:=True)(0)), 280, 287)
        Dim b5 = InputPrint(a4:=False)
        Assert.Equal(1, b5.Count)
        ' JIS B5 (182 x 257 mm), landscape; hundredths of an inch.
        Assert.InRange(b5(0).Width * 0.254, 256, 258)
        Assert.InRange(b5(0).Height * 0.254, 181, 184)
        Assert.Equal(28, linesPerPage)
        ' The sample has categories 1 and 2: one page each, and so have 1 and 3.
        Assert.Equal(2, InputPrint(byCategory:=True).Count)
        m.DataGridView1.Rows(1).Cells("Cbun").Value = "3"
        Assert.Equal(2, InputPrint(byCategory:=True).Count)
        ' A category that is no number is left out, as in the page count.
        m.DataGridView1.Rows(1).Cells("Cbun").Value = "x"
        Assert.Equal(1, InputPrint(byCategory:=True).Count)
        Assert.Equal(1, InputPrint(test:=True).Count)
        Assert.Empty(u.Texts)
    End Sub

    <Fact>
    Sub InputData_DateIsChecked_BeforePrinting()
        Using f As New Form_Print1()
            f.Owner = m
            f.Show()
            f.TB_Dmm.Text = "13"
            Assert.Empty(u.Preview(Sub() Ui.Run(f, "BT_Print_Click")))
            Assert.Equal("月は１～１２を入力してください！", u.Last)
            f.TB_Dyy.Text = "2023" : f.TB_Dmm.Text = "2" : f.TB_Ddd.Text = "29"
            Ui.Run(f, "BT_Print_Click")
            Assert.Equal("その月に無い日付です！", u.Last)
        End Using
        u.OnDialog = Nothing
    End Sub

    Private title As String

    Private Function Statement(way As Integer, Optional heading As String = "加工帳") As List(Of Drawing.Bitmap)
        ED_envd.MPL_way = way
        Dim pages As New List(Of Drawing.Bitmap)
        Using mk As New Form_MeisMake()
            mk.Owner = m
            mk.Show()
            Ui.Run(mk, "BT_MsGo_Click")
            u.OnDialog = Sub(pm As Form)
                             Dim p = DirectCast(pm, Form_PrintM)
                             p.CB_Meis.SelectedIndex = p.CB_Meis.Items.IndexOf(heading)
                             title = p.TB_Mtitle.Text
                             ' The third date's month is shown and reached with Tab like the others.
                             Assert.True(p.TB_Dt32.TabStop And Not p.TB_Dt32.UseSystemPasswordChar)
                             pages = u.Preview(Sub() Ui.Run(p, "BT_Pgo_Click"))
                             p.Close()
                         End Sub
            Ui.Run(mk, "BT_MsPrint_Click")
        End Using
        Return pages
    End Function

    <Fact>
    Sub Statement_PortraitAndLandscape_WithTheChosenHeading()
        Dim p = Statement(1)
        Assert.Equal("鉄筋加工明細書", title)
        Assert.Equal(1, p.Count)
        Assert.True(p(0).Height > p(0).Width)
        p = Statement(2)
        Assert.Equal(1, p.Count)
        Assert.True(p(0).Width > p(0).Height)
        ' Seven diameters a page: eight used diameters take two pages.
        LAST_lpp = m.DataGridView1.RowCount - 1
        For Each d In {6, 8, 16, 19, 25}
            Keisan_Finp(d, 1000, 5)
        Next
        Assert.Equal(2, Statement(1).Count)
    End Sub

    <Fact>
    Sub Layouts_AreReadAsTheirReadersTakeThem()
        D_PrintfR(5)
        Dim data = PF_LData.First(Function(r) r(0) = "data")
        Assert.Equal(14, data.Length)
        Assert.StartsWith("  ", data(1))
        D_PrintfR(1)
        Assert.Contains(PF_LData, Function(r) r(0) = "dout" AndAlso r.Length = 6)
        ' Positions come back shifted by the margins, as the pages draw them.
        Dim pm As New Form_PrintM()
        Dim ps As New Drawing.Printing.PageSettings()
        ps.Margins.Left = 15 : ps.Margins.Top = 10
        Dim b(10) As Single
        Assert.True(CBool(Ui.Run(pm, "FU_PrjyohoC", "dout", 0, b, ps)))
        Assert.Equal({15.0F, 65, 20, 7, 0}, b.Skip(1).Take(5).ToArray())
        Assert.True(CBool(Ui.Run(pm, "FU_PrjyohoC", "mids", 0, b, ps)))
        Assert.Equal({15.0F, 16}, b.Skip(1).Take(2).ToArray())
        Assert.False(CBool(Ui.Run(pm, "FU_PrjyohoC", "nokey", 0, b, ps)))
        pm.Dispose()
    End Sub

    <Fact>
    Sub Layouts_MissingOrBroken_StopThePrint()
        File.Delete(Ui.DataPath("printf1.pfd"))
        D_PrintfR(1)
        Assert.Equal(0, PF_LDatac)
        Assert.StartsWith("明細書印刷用の設定データファイルが有りません！", u.Last)
        File.Delete(Ui.DataPath("printfB5.pfd"))
        D_PrintfR(6)
        Assert.StartsWith("入力データ印刷用の設定データファイルが有りません！", u.Last)
        ' A data row without its 14 fields cannot be printed.
        Dim a4 = Ui.DataPath("printfA4.pfd")
        File.WriteAllLines(a4, File.ReadAllLines(a4).Select(Function(l) If(l.StartsWith("data,"), "data,1,2", l)))
        Assert.Empty(InputPrint())
        Assert.StartsWith("定義ファイルのdataに誤りがあるため", u.Last)
    End Sub
End Class
