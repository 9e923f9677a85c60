''' <summary>
''' Registration form that enables full-version use when the entered password equals the one
''' FU_Pw_Get derives from the ID loaded at startup. The ID is kept in wguid between Load and the
''' register click, and SBUs_Set_Chek locks the input and the register button whenever UserFlg is
''' set.
''' </summary>
Public Class Form_Ureg

    Private Const wrgm1 As String = "ご購入有り難うございます。" & ChrW(13) & ChrW(10) _
                & "正式版としての登録が完了しました。"
    Private Const wrgm2 As String = "登録完了メッセージ"
    Private wguid As String = ""

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim k1 As String = ""
        SB_Us_Get(k1)
        wguid = k1
        TB_UsID.Text = k1
        SBUs_Set_Chek()
    End Sub

    Private Sub SBUs_Set_Chek()
        If UserFlg Then
            LB_Ureg.Text = "正式版でのご利用です。"
            TB_UsPsw.ReadOnly = True
            BT_UsReg.Enabled = False
            BT_UsCls.TabStop = True
            BT_UsCls.Select()
        End If
    End Sub

    Private Sub BT_UsReg_Click(sender As Object, e As EventArgs) Handles BT_UsReg.Click
        Dim ur1 As String = TB_UsPsw.Text.Trim

        ' An entry that is blank after trimming shows message 60. A mismatch shows message 61 and
        ' selects the text for retyping.
        If ur1 = Nothing Or ur1 = "" Then
            EmesO(60, 0)
            TB_UsPsw.Focus()
        Else
            Dim fp As String = FU_Pw_Get(wguid)

            If Not (ur1 = fp) Then
                EmesO(61, 0)
                TB_UsPsw.Focus()
                TB_UsPsw.SelectAll()
            Else
                MsgBox(wrgm1, MsgBoxStyle.Information, wrgm2)
                ' UserFlg is set before SBUs_Set_Chek runs so that the form locks at once.
                ' SB_UiPw_Frw is then called with 1 and the accepted password.
                UserFlg = True
                SBUs_Set_Chek()
                SB_UiPw_Frw(1, ur1)
            End If
        End If
    End Sub

    Private Sub BT_UsCls_Click(sender As Object, e As EventArgs) Handles BT_UsCls.Click
        Me.Close()
    End Sub

    Private Sub LinkLb1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLb1.LinkClicked
        LinkLb1.LinkVisited = True

        ' The label's own text is the target passed to Process.Start.
        System.Diagnostics.Process.Start(LinkLb1.Text)
    End Sub

End Class
