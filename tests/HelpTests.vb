Imports System.IO

' ユーザー登録, バージョン and 終了.
Public Class HelpTests
    Inherits ProgramTest

    <Fact>
    Sub UserRegistration_ShowsTheMachineId_RefusesEmptyAndWrongPasswords()
        ' The dialog handler runs during the menu click, so id is filled before the checks after
        ' it.
        Dim id = ""
        u.OnDialog = Sub(f As Form)
                         Dim r = DirectCast(f, Form_Ureg)
                         id = r.TB_UsID.Text
                         ' The first click comes with the password box still empty.
                         Ui.Run(r, "BT_UsReg_Click")
                         Assert.Equal("パスワードが入力されていません！", u.Last)
                         r.TB_UsPsw.Text = "38a1234"
                         Ui.Run(r, "BT_UsReg_Click")
                         Assert.Equal("パスワードが違います！", u.Last)
                         f.Close()
                     End Sub
        Ui.Run(m, "TSM_Help_Ureg_Click")
        ' The machine id is N followed by at least 8 digits.
        Assert.Matches("^N[0-9]{8,}$", id)
        Assert.False(UserFlg)
        ' A refused password writes no fdt0.ini.
        Assert.False(File.Exists(Ui.DataPath("fdt0.ini")))
    End Sub

    <Fact>
    Sub Version_ShowsTheProgramsInformation()
        Dim text = ""
        u.OnDialog = Sub(f As Form)
                         text = DirectCast(f, Form_verinf).LB_lst1.Text
                         f.Close()
                     End Sub
        Ui.Run(m, "TSM_help_Ver_Click")
        ' The version shown comes from the program's assembly.
        Assert.StartsWith("WindowsApplication1  Ver. : " & GetType(mainapp).Assembly.GetName().Version.ToString(), text)
    End Sub

    <Fact>
    Sub Exit_AsksWhenLinesExist_AndTheCloseBoxIsRefused()
        LoadSample()
        u.Answers.Enqueue(DialogResult.No)
        Ui.Run(m, "TSM_AppEnd_Click")
        Assert.StartsWith("切寸集計を終了します。", u.Last)
        ' No keeps the window open.
        Assert.True(m.Visible)
        ' The close box is refused with a message, and the window stays visible.
        m.Close()
        Assert.Equal("メニューの[終了]から終わらせてください。", u.Last)
        Assert.True(m.Visible)
        u.Answers.Enqueue(DialogResult.Yes)
        Ui.Run(m, "TSM_AppEnd_Click")
        Assert.False(m.Visible)
    End Sub
End Class
