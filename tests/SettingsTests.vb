Imports System.IO

' 使用環境設定 (Form3): settings, headings, stock ranges and folder, read back after a restart.
Public Class SettingsTests
    Inherits ProgramTest

    Private Sub Settings(action As Action(Of Form3))
        ' Cancel is pressed only if the action left the form open, since registering can close it
        ' already.
        u.OnDialog = Sub(f As Form)
                         action(DirectCast(f, Form3))
                         If f.Visible Then Ui.Run(f, "ButCan_Click")
                     End Sub
        Ui.Run(m, "使用環境設定ToolStripMenuItem_Click")
    End Sub

    Private Sub Restart()
        ' Clearing the texts leaves only the messages of the new start for the checks that follow.
        u.Texts.Clear()
        ' sameFolder keeps the data folder, so the settings written before the restart are the
        ' ones read.
        m = Ui.Start(u, sameFolder:=True)
    End Sub

    <Fact>
    Sub Settings_Registered_AreReadBackAfterARestart()
        Settings(Sub(f)
                     f.RB_tzj3.Checked = True
                     f.TB_Cpnm.Text = "Test Co"
                     f.CHB_kgi.Checked = True
                     ' Pasted text passes no key filter.
                     f.TabControl1.SelectedTab = f.TabPage6
                     ' The box must be the active control for ValidateChildren to reject its text.
                     f.ActiveControl = f.TB_M2pagc
                     f.TB_M2pagc.Text = "x"
                     Try
                         Assert.False(f.ValidateChildren())
                     Finally
                         ' Finally puts back a valid number even when the assertion fails, so the
                         ' form can still be registered; 6 is read back later as MPL_cout.
                         f.TB_M2pagc.Text = "6"
                     End Try
                     Assert.StartsWith("数値として認識できません！", u.Last)
                     ' Read back after the restart as MPL_way 2.
                     f.RB_M2kt.Checked = True
                     Ui.Run(f, "ButReg_Click")
                 End Sub)
        Restart()
        Assert.Equal("Test Co", ED_envd.CCname.Trim())
        Assert.Equal(3, KJtype)
        Assert.Equal(6, ED_envd.MPL_cout)
        Assert.Equal(2, ED_envd.MPL_way)
        ' Mark input registered: the main window starts with it, the cursor in the mark column.
        Assert.True(m.CB_M_Kiginp.Checked)
        ' Column 0 is the mark column.
        Assert.Equal(0, m.DataGridView1.CurrentCell.ColumnIndex)
        ' Once registered, the start no longer asks for settings.
        Assert.DoesNotContain(u.Texts, Function(t) t.StartsWith("利用を始める前に"))
        ' The registered choice is also what Form3 shows when it is opened again.
        Settings(Sub(f) Assert.True(f.RB_tzj3.Checked))
    End Sub

    <Fact>
    Sub Headings_AddChangeDelete_AreWrittenToEnvmids()
        Settings(Sub(f)
                     f.TabControl1.SelectedTab = f.TabPage5
                     Ui.Run(f, "BT_M1add_Click")
                     ' Only three of the four boxes are filled, which registration refuses.
                     f.TB_M101.Text = "鉄骨" : f.TB_M102.Text = "鉄骨明細書" : f.TB_M103.Text = "工事名"
                     Ui.Run(f, "BT_M1reg_Click")
                     Assert.Equal("明細名とラベル名称２を入力してください！", u.Last)
                     f.TB_M104.Text = "番号"
                     Ui.Run(f, "BT_M1reg_Click")
                     Ui.Run(f, "BT_M1add_Click")
                     ' A second heading with a name already in the list is refused.
                     f.TB_M101.Text = "見積" : f.TB_M104.Text = "x"
                     Ui.Run(f, "BT_M1reg_Click")
                     Assert.Equal("同じ明細名が既に登録されています！", u.Last)
                     Ui.Run(f, "BT_M1can_Click")
                     f.CB_M1.SelectedIndex = 0
                     Ui.Run(f, "BT_M1chenge_Click")
                     f.TB_M102.Text = "加工明細"
                     Ui.Run(f, "BT_M1reg_Click")
                     ' Index 1 is neither 加工帳 nor 鉄骨, since both remain in the file read at the
                     ' end.
                     f.CB_M1.SelectedIndex = 1
                     u.Answers.Enqueue(DialogResult.Yes)
                     Ui.Run(f, "BT_M1del_Click")
                     ' A name typed with a space around it is deleted too.
                     Ui.Run(f, "BT_M1add_Click")
                     ' The trailing space is kept in the typed name.
                     f.TB_M101.Text = "足場 " : f.TB_M104.Text = "x"
                     Ui.Run(f, "BT_M1reg_Click")
                     f.CB_M1.SelectedIndex = 2
                     u.Answers.Enqueue(DialogResult.Yes)
                     Ui.Run(f, "BT_M1del_Click")
                     ' Two headings are left: 加工帳 with its changed label and 鉄骨.
                     Assert.Equal(2, f.CB_M1.Items.Count)
                 End Sub)
        ' envmids.ini is read as Shift-JIS, one heading per line with its four fields.
        Assert.Equal({"加工帳,加工明細,工事名,図面番号", "鉄骨,鉄骨明細書,工事名,番号"},
                     File.ReadAllLines(Ui.DataPath("envmids.ini"), Text.Encoding.GetEncoding("Shift-JIS")))
        Restart()
        Assert.Equal(2, ED_envmdc)
        Assert.Equal("鉄骨", ED_envmd(1).mds)
    End Sub

    <Fact>
    Sub StockRange_Registered_IsWhatTheCalculationUses()
        Settings(Sub(f)
                     ' Selects the tab holding the box and makes the box active before choosing,
                     ' so its handlers run as on screen.
                     Dim pick = Sub(c As ComboBox, index As Integer)
                                    Dim p As Control = c
                                    While Not TypeOf p Is TabPage : p = p.Parent : End While
                                    f.TabControl1.SelectedTab = DirectCast(p, TabPage)
                                    f.ActiveControl = c
                                    c.SelectedIndex = index
                                End Sub
                     pick(f.Cb_kz041, 12)
                     pick(f.Cb_kz042, 6)
                     ' The maximum chosen is below the minimum, which is refused at once.
                     Assert.Equal("最大値は最小値より大きくしてください！", u.Last)
                     Ui.Run(f, "BT_KzReg_Click")
                     ' Registering with the refused pair shows the D13 ranges as they stand.
                     Assert.Contains("D13 : 9000 / 6000", u.Last)
                     ' A grade symbol not in the list is asked about when its box is left.
                     pick(f.Cb_kz043, 0)
                     f.Cb_kz043.Text = "SD999"
                     ' Its LostFocus comes when the next box is already active.
                     f.ActiveControl = f.Cb_kz041
                     u.Answers.Enqueue(DialogResult.No)
                     ' The handler is run directly with the answer No queued for its question.
                     Ui.Run(f, "AllControl_CobBox_LostF", f.Cb_kz043, EventArgs.Empty)
                     Assert.StartsWith("本当に SD999", u.Last)
                     pick(f.Cb_kz043, 1)
                     pick(f.Cb_kz042, 16)
                     pick(f.Cb_kz041, 6)
                     Ui.Run(f, "BT_KzReg_Click")
                     ' The corrected ranges are saved without complaint.
                     Assert.Equal("正常にファイルの保存が完了しました。", u.Last)
                 End Sub)
        Restart()
        Dim i = Dxx_chk(13)
        ' After the restart, the D13 ranges are the ones registered: 6 to 16 and 6000 to 11000.
        Assert.Equal({6S, 16S, 6000S, 11000S}, {ED_ks(i).Mip, ED_ks(i).Mxp, ED_ks(i).Mis, ED_ks(i).Mxs})
        Dim r(6) As Long
        TKeisan_s01(13, 3000, 1, r)
        ' One 3000 mm piece takes the shortest stock in range, 6000.
        Assert.Equal(6000L, r(1))
        ' A cut beyond the longest stock in use is taken one per bar.
        TKeisan_s01(13, 11500, 2, r)
        ' 11500 is longer than the longest stock in use, 11000, so 2 pieces take 2 bars of 11500
        ' with 1 piece each.
        Assert.Equal({11500L, 2, 1}, r.Skip(1).Take(3).ToArray())
    End Sub

    <Fact>
    Sub Folder_ChosenInTheDialog_EndsWithASeparator()
        Settings(Sub(f)
                     ' Replaces the dialog handler while Form3 is open, so the folder dialog is
                     ' answered with OK.
                     u.OnDialog = Sub(d As Form) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                     Ui.Run(f, "BT_ForSelet_Click")
                     Assert.EndsWith("\", f.TB_drwdir.Text)
                     ' The path is more than the separator alone.
                     Assert.NotEqual("\", f.TB_drwdir.Text)
                 End Sub)
    End Sub
End Class
