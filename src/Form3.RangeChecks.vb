' Checks the form's combo boxes as they are edited and controls when the form may close. On load,
' SetAll_CombBox walks the control tree, clears every combo box and attaches handlers to those
' whose names contain "Cb_kz". Boxes ending in "3" are checked against cbCList3 when they lose
' focus; the others are checked against their paired box when their text changes. FoM_Lodi is a
' shared guard: Form3_Load holds it True so setup changes trigger no checks, and each handler sets
' it while running so its message boxes and refocusing cannot start a nested check. The form
' refuses to close while M1Regflg is set.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Private Sub Form3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' While M1Regflg is True, closing is cancelled after EmesO(36, 0); otherwise focus returns
        ' to mainapp.
        If M1Regflg Then
            Call EmesO(36, 0)
            e.Cancel = True
        Else
            mainapp.Focus()
        End If

    End Sub

    Private Sub SetAll_CombBox(ctrl As Control)
        '
        ' すべてのコンボボックスイベントを設定します
        Dim ch_ctrl As Control
        Dim Nam_00 As String
        '
        If ctrl.HasChildren Then
            For Each ch_ctrl In ctrl.Controls
                ' Recursion runs before the type test, so combo boxes nested at any depth are
                ' reached.
                SetAll_CombBox(ch_ctrl) ' 再帰的に呼び出す
                If TypeOf ch_ctrl Is ComboBox Then
                    Nam_00 = ch_ctrl.Name

                    If Nam_00.IndexOf("Cb_kz") >= 0 Then
                        If Nam_00.EndsWith("3") Then
                            AddHandler ch_ctrl.LostFocus, AddressOf Me.AllControl_CobBox_LostF
                        Else
                            AddHandler ch_ctrl.TextChanged, AddressOf Me.AllControl_CobBox_TChange
                        End If
                    End If
                    ' Every combo box is cleared, not only the "Cb_kz" ones, while FoM_Lodi is
                    ' True so no check fires.
                    ch_ctrl.Text = String.Empty

                End If
            Next
        End If

    End Sub
    Private Sub AllControl_CobBox_TChange(sender As Object, e As EventArgs) Handles Me.TextChanged
        '
        If FoM_Lodi Then
            Exit Sub
        Else
            FoM_Lodi = True
        End If
        Dim msgr As MsgBoxResult
        Dim Act_Ctrl As Control = Me.ActiveControl
        Dim Act_cb As ComboBox = CType(Act_Ctrl, ComboBox)
        Dim UNTnam As String
        Dim ItmNo As Integer
        Dim Sctrnam As String
        Dim TxT As String
        Dim fid_ctrls() As Control
        Dim UNTval As Integer
        Dim Maxval As Integer
        '
        ItmNo = Act_cb.SelectedIndex
        UNTnam = Act_cb.Name
        TxT = Act_cb.Text
        ' Index 0 skips the range check and only asks for Yes/No confirmation; typed text gives -1
        ' and goes on to the range check.
        If ItmNo = 0 Then
            msgr = MsgBox("この径を未使用としても良いですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "径未使用の確認")
            If msgr = MsgBoxResult.No Then
                Act_Ctrl.Focus()
            End If

        Else
            '      Form側のCB上下関係チェック
            If UNTnam.EndsWith("1") Then
                ' Keeps the first 7 characters and swaps "1" for "2" only from position 8 on, e.g.
                ' "Cb_kz_a1" becomes "Cb_kz_a2".
                Sctrnam = UNTnam.Substring(0, 7) & Replace(UNTnam, "1", "2", 8)

                '
                fid_ctrls = Me.Controls.Find(Sctrnam, True)
                ' Both texts must parse as integers; an empty or non-numeric box leaves the order
                ' unchecked.
                If fid_ctrls.Length > 0 AndAlso Integer.TryParse(Act_cb.Text, UNTval) AndAlso Integer.TryParse(fid_ctrls(0).Text, Maxval) Then
                    ' The "1" box must be strictly below its "2" partner; 20 against 20 is
                    ' rejected.
                    If UNTval >= Maxval Then
                        Call EmesO(45, 0)
                        Act_Ctrl.Focus()
                    End If
                End If

            ElseIf UNTnam.EndsWith("2") Then
                Sctrnam = UNTnam.Substring(0, 7) & Replace(UNTnam, "2", "1", 8)
                '
                fid_ctrls = Me.Controls.Find(Sctrnam, True)
                If fid_ctrls.Length > 0 AndAlso Integer.TryParse(Act_cb.Text, UNTval) AndAlso Integer.TryParse(fid_ctrls(0).Text, Maxval) Then
                    ' Mirror rule: the "2" box must be strictly above its "1" partner.
                    If UNTval <= Maxval Then
                        Call EmesO(46, 0)
                        Act_Ctrl.Focus()
                    End If
                End If
            End If
            '

        End If
        '
        FoM_Lodi = False
    End Sub

    Private Sub AllControl_CobBox_LostF(sender As Object, e As EventArgs) Handles Me.LostFocus
        ' The box that lost focus is the sender; ActiveControl is already the next one.
        Dim Act_Ctrl As Control = CType(sender, Control)
        Dim Act_Nam As String = Act_Ctrl.Name
        Dim Acw_str As String
        Dim msgr As MsgBoxResult

        '
        If FoM_Lodi Or (Act_Nam.IndexOf("Cb_kz") < 0) Then

            Exit Sub
        End If
        '
        FoM_Lodi = True

        '
        Acw_str = Act_Ctrl.Text.Trim
        ' The trimmed text must equal an entry of cbCList3 exactly; anything else needs
        ' confirmation, and No puts focus back.
        If Array.IndexOf(cbCList3, Acw_str) < 0 Then
            msgr = MsgBox("本当に " & Acw_str & " この規格記号で良いですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "規格名の確認")
            If msgr = MsgBoxResult.No Then
                Act_Ctrl.Focus()
            End If
        End If
        '
        FoM_Lodi = False
    End Sub

    ' Form3のロードイベントハンドラ
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        FoM_Lodi = True

        Call SetAll_CombBox(Me)
        '
        Call SB_cbitemset()
        '
        If US_Envf = True Then
            '       環境設定する
            Call SB_envdset()
        Else
            '       既定を利用する
            TB_drwdir.Text = S_Crir
        End If
        '
        If ED_envmdc <= 1 Then
            BT_M1del.Enabled = False
            If ED_envmdc = 0 Then BT_M1chenge.Enabled = False
        End If
        '
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        '
        FoM_Lodi = False
        '
    End Sub

End Class
