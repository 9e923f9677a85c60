''' <summary>
''' Form for a total-weight calculation over the rows of mainapp.DataGridView1. On load it sets the
''' checkbox and the shared TDjyh.Sym flag it mirrors, then calls M2_Hs1. The calculate button runs
''' M2_Hs2 and M2_Hs3, and M2_Hs5 and M2_ks2 run only when M2_Hs3 reports no error.
''' </summary>
Public Class Form_Jkeisan

    Private Sub BT_keis_Click(sender As Object, e As EventArgs) Handles BT_keis.Click
        With mainapp.DataGridView1

            ' LAST_lpp is the index of the last row, so fewer than two rows gives a value below 1
            ' and stops with message 32.
            LAST_lpp = .Rows.Count - 1

            If LAST_lpp < 1 Then
                EmesO(32, 0)
                Exit Sub
            Else

                M2_Hs2()

                Dim wtgf As Boolean = M2_Hs3()

                If wtgf = False Then    'エラーなしの場合

                    If TDjyh.Sym Then
                        M2_Hs5()
                    End If

                    M2_ks2()

                    Dim TSs1, TJs2 As String

                    Dim wms(4) As String

                    wms(0) = "計算をチェックしたデータは : "
                    wms(1) = LAST_lpp
                    wms(2) = " の位置までで、" & ChrW(13) & ChrW(10) & "データ件数は : "
                    wms(3) = KD_c
                    wms(4) = " 件です。"

                    MsgBox(String.Concat(wms), MsgBoxStyle.Question, "確認(計算範囲と件数)")

                    ' TSjyu is divided by 1000 and TJjyu by 100, then each is rounded to a whole
                    ' number with thousands separators. For example, a TSjyu of 1234567 shows as
                    ' 1,235 Kg, and a negative value is shown in parentheses.
                    TSs1 = Format(TSjyu / 1000, "###,###,###,##0;(0)")
                    TJs2 = Format(TJjyu / 100, "###,###,###,##0;(0)")
                    TB_JK_soj.Text = TSs1 & " Kg"
                    TB_JK_jtj.Text = TJs2 & " Kg"

                Else

                    ' On error, the shared Idata is cleared.
                    Idata = Nothing

                End If
            End If
        End With

        BT_end.Focus()
    End Sub

    Private Sub BT_end_Click(sender As Object, e As EventArgs) Handles BT_end.Click
        '--<< 総重量計算終了ボタンクリック >>--
        Me.Close()
        mainapp.Focus()
    End Sub

    Private Sub Form_Jkeisan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TB_JK_jtj.Text = ""
        TB_JK_soj.Text = ""

        If TDjyhf Then
            CB_Jkeisf.Checked = TDjyh.Sym
        Else
            ' When TDjyhf is not set, the default comes from ED_envd.PrO2 and is written to
            ' TDjyh.Sym as well as to the checkbox.
            TDjyh.Sym = ED_envd.PrO2
            CB_Jkeisf.Checked = ED_envd.PrO2
        End If

        M2_Hs1()

        BT_keis.Focus()
    End Sub

    Private Sub CB_Jkeisf_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Jkeisf.CheckedChanged
        TDjyh.Sym = CB_Jkeisf.Checked
    End Sub

End Class
