Imports System.IO

' ファイル menu: 新規作成, 読込, 複数読込, 追加読込, 上書き保存, 名前を付けて保存.
Public Class FileTests
    Inherits ProgramTest

    <Fact>
    Sub New_AsksFirstWhenLinesExist_ThenClears()
        ' The sample fills 4 rows: three lines and the new row.
        LoadSample()
        u.Answers.Enqueue(DialogResult.No)
        ' The answer No keeps all 4 rows.
        Ui.Run(m, "新規作成ToolStripMenuItem_Click")
        Assert.Equal(4, m.DataGridView1.RowCount)
        u.Answers.Enqueue(DialogResult.Yes)
        Ui.Run(m, "新規作成ToolStripMenuItem_Click")
        ' Yes clears the grid down to the new row.
        Assert.Equal(1, m.DataGridView1.RowCount)
        Assert.Equal("新規データ作業中", m.LB_Fname.Text)
    End Sub

    <Fact>
    Sub Read_LoadsTheFile_AfterConfirmingToDropTheLines()
        Ui.Type(m.DataGridView1, 0, "Ckei", "16")
        u.Answers.Enqueue(DialogResult.No)
        Ui.Run(m, "TSMI_Read_Click")
        ' No keeps the typed line instead of reading a file.
        Assert.Equal("16", m.DataGridView1.Rows(0).Cells("Ckei").Value)
        ' After いいえ the grid still checks and calculates what is typed.
        Ui.Type(m.DataGridView1, 0, "Csiz", "3000")
        Ui.Type(m.DataGridView1, 0, "Chns", "10")
        ' 16 mm, 3000 mm and 10 pieces give a weight of 46.80.
        Assert.Equal("46.80", m.DataGridView1.Rows(0).Cells("Cjyur").Value)
        Ui.Type(m.DataGridView1, 1, "Ckei", "99")
        Assert.Equal("入力された径は計算データに有りません！", u.Last)
        ' A cancelled dialog leaves the file name as it was.
        u.Answers.Enqueue(DialogResult.Yes)
        ' The dialog is closed without a file chosen, which counts as a cancel.
        u.OnDialog = Sub(f As Form) f.Close()
        Ui.Run(m, "TSMI_Read_Click")
        Assert.Equal("新規データ作業中", m.LB_Fname.Text)
        u.Answers.Enqueue(DialogResult.Yes)
        u.AnswerFiles("sample.ksd")
        Ui.Run(m, "TSMI_Read_Click")
        ' The three sample lines and the new row.
        Assert.Equal(4, m.DataGridView1.RowCount)
        With m.DataGridView1.Rows(2)
            ' Reads cells 0 to 11 of the third line; zero remainder fields are shown as numbers
            ' here.
            Assert.Equal({"C-3", "10", "1000", "5", "4,000", "1", "4", "3,500", "1", "1", "2.80", "1"},
                         Enumerable.Range(0, 12).Select(Function(i) CStr(.Cells(i).Value)).ToArray())
        End With
        Assert.Equal("sample.ksd", m.LB_Fname.Text)
    End Sub

    <Fact>
    Sub ReadSeveral_ThenAdd_RefusesAFileAlreadyRead()
        ' Copies under other names, so they count as different files with the same lines.
        File.Copy(Ui.DataPath("sample.ksd"), Ui.DataPath("b.ksd"))
        File.Copy(Ui.DataPath("sample.ksd"), Ui.DataPath("c.ksd"))
        u.AnswerFiles("sample.ksd", "b.ksd")
        Ui.Run(m, "TSMI_Read_s_Click")
        ' Two files of three lines each give 6 lines plus the new row.
        Assert.Equal(7, m.DataGridView1.RowCount)
        ' The label names the file that 上書き保存 writes: the first in name order.
        Assert.Equal(Ui.DataPath("b.ksd"), FRW_PFname)
        Assert.Equal("b.ksd", m.LB_Fname.Text)
        u.AnswerFiles("b.ksd")
        Ui.Run(m, "TSMI_Read_add_Click")
        ' The refused file adds no rows.
        Assert.Equal(7, m.DataGridView1.RowCount)
        Assert.Contains("このファイルは既に読み込まれてます！", u.Last)
        u.AnswerFiles("c.ksd")
        Ui.Run(m, "TSMI_Read_add_Click")
        ' c.ksd adds its 3 lines to the 7 rows.
        Assert.Equal(10, m.DataGridView1.RowCount)
    End Sub

    <Fact>
    Sub Save_Unregistered_IsRefusedWith59_AndWritesNothing()
        u.AnswerFiles("sample.ksd")
        Ui.Run(m, "TSMI_Read_Click")
        ' Write times of every file in the current folder, compared after both saves.
        Dim before = Directory.GetFiles(".").Select(Function(f) File.GetLastWriteTimeUtc(f)).ToArray()
        Ui.Run(m, "TSMI_WriteOver_Click")
        Assert.StartsWith("試用版では保存できません！", u.Last)
        ' Clearing the texts makes the second check see a new message, not the first one again.
        u.Texts.Clear()
        Ui.Run(m, "TSMI_WriteNew_Click")
        Assert.StartsWith("試用版では保存できません！", u.Last)
        Assert.Equal(before, Directory.GetFiles(".").Select(Function(f) File.GetLastWriteTimeUtc(f)).ToArray())
    End Sub

    <Fact>
    Sub SavedFormat_ReadsBackToTheSameGrid()
        LoadSample()
        ' A line without its weight keeps its category in place.
        m.DataGridView1.Rows(0).Cells("Cjyur").Value = Nothing
        ' Joins the 12 cells of each of the first three rows with "|", so one row compares as one
        ' string.
        Dim rows = Function() Enumerable.Range(0, 3).Select(Function(r) String.Join("|", Enumerable.Range(0, 12).Select(Function(c) CStr(m.DataGridView1.Rows(r).Cells(c).Value)))).ToArray()
        Dim shown = rows()
        DataF_Write(Ui.DataPath("out.ksd"), Ui.DataPath(""), "out.ksd")
        ' Emptying the grid first makes the comparison rest only on what is read from the file.
        m.DataGridView1.Rows.Clear()
        DataF_RedSet(Ui.DataPath("out.ksd"))
        Assert.Equal(shown, rows())
        ' jyh(7) holds the name of the file read.
        Assert.Equal("out.ksd", TDjyh.jyh(7))
    End Sub
End Class
