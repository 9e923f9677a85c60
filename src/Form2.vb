' Runs a keyboard-driven entry form for records. Enter checks the focused text box and moves on,
' Tab is swallowed and Esc empties the box. Load copies the symbol and classification switches,
' clears and wires every text box, then focuses the first enabled field. A record is the numeric
' fields TB_kei, TB_siz and TB_hsu, optionally led by TB_kg and followed by TB_bnf. Enter on the
' last enabled field rechecks the three numbers and passes them to Keisan_Finp, then copies the
' TB_kg and TB_bnf text into row DGV_Opoi of the owner's grid.
Option Strict On

Public Class Form2
    ''' <summary>
    ''' Set from Owner in Load; the grid writes at record end go through it, so the form must be
    ''' shown with a mainapp owner.
    ''' </summary>
    Private TForm As mainapp        '呼び出し元フォーム
    ''' <summary>
    ''' NY_kei, NY_siz and NY_hns change only after DT_Chk1 accepts a value, and IpData_Clea zeroes
    ''' them.
    ''' </summary>
    Private NY_kei As Integer       '入力値記憶
    Private NY_siz As Integer       '入力値記憶
    Private NY_hns As Integer       '入力値記憶

    'すべてのコントロールイベント初期化
    Private Sub SetAll_Ttext(ByVal ctrl As Control)
        ' Walks the control tree depth first, so text boxes inside containers are reached too.
        ' Each AddHandler adds another handler, so this runs once, from Load.
        Dim child As Control
        If ctrl.HasChildren Then
            For Each child In ctrl.Controls
                SetAll_Ttext(child)
                If TypeOf child Is TextBox Then
                    AddHandler child.KeyPress, AddressOf AllControl_Text
                    AddHandler child.PreviewKeyDown, AddressOf All_PreviewKeyDown_Text
                    child.Text = String.Empty
                End If
            Next
        End If
    End Sub

    'すべてのコントロールGiotfucusイベント ：このフォーム内限定
    Private Sub AllGfocus_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub
    '全体KeyDownイベント
    Private Sub All_KeyDown_Text(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub
    '全体PreviewKeyDownイベント
    Private Sub All_PreviewKeyDown_Text(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        ' Plain Tab becomes an input key so it never moves focus, and KeyPress then discards it.
        ' Shift+Tab keeps its normal backward move, except from TB_kei with symbol input off,
        ' where it is swallowed the same way.
        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                Dim WW_na As String = Me.ActiveControl.Name
                If WW_na = "TB_kei" And ChB_kin.Checked = False Then
                    e.IsInputKey = True
                End If
            Else
                e.IsInputKey = True
            End If
        End If
    End Sub
    'すべてのコントロールKeyPressイベント
    Public Sub AllControl_Text(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim WW_na As String
        Dim WW_dt As String
        Dim WW_ig As Integer

        ' Only text boxes are handled; a form-level KeyPress, whose sender is the form, does
        ' nothing.
        If TypeOf sender Is TextBox Then
            If e.KeyChar = ControlChars.Cr Then
                Dim WW_tabn As Boolean = False
                WW_na = CType(sender, TextBox).Name
                If WW_na = "TB_dpoi" Then
                    '入力したデータがなければなにもしない
                    WW_dt = CType(sender, TextBox).Text.Trim
                    ' An empty start position means no additional input: focus moves on and
                    ' TB_dpoi is still locked.
                    If WW_dt = "" Then
                        WW_tabn = True
                    Else
                        ' The key filter admits only digits and MaxLength is 5, so typed values
                        ' are at most 99999; pasted text passes no filter, so it is parsed
                        ' without throwing.
                        If Not Integer.TryParse(WW_dt, WW_ig) Then     '整数化
                            EmesO(10, 0)  '数値として認識できない
                        ElseIf WW_ig > LAST_lpp Then
                            EmesO(9, 0)   '該当なし
                        Else
                            Dim WW_R As MsgBoxResult = MsgBox(WW_dt & "の位置からの追加入力で良いですか？", _
                                             MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _
                                             "追加入力処理の確認")
                            If WW_R = vbYes Then
                                WW_tabn = True
                                FL_Insm = True
                                DGV_Ipoi = WW_ig
                                TB_dpoi.BackColor = Color.Yellow
                            End If
                        End If
                    End If
                    If WW_tabn Then     'tabして追加入力OK
                        ' Focus moves before TB_dpoi is locked, and TB_dpoi_GotFocus later bounces
                        ' any return. If the next box is a locked TB_kg, its GotFocus passes focus
                        ' on to TB_kei.
                        Me.SelectNextControl(Me.ActiveControl, True, False, True, True)
                        CType(Me.ActiveControl, TextBox).SelectAll()
                        TB_dpoi.TabStop = False : TB_dpoi.ReadOnly = True
                    Else
                        CType(Me.ActiveControl, TextBox).SelectAll()
                    End If
                Else
                    Dim WW_int As Integer
                    WW_tabn = False
                    Dim Wtabn As Boolean = False
                    ' TB_kg needs nothing beyond the key filter, and Enter on TB_bnf ends the
                    ' record. Numeric boxes go through DT_Chk1 with the value and field name; when
                    ' it rejects, nothing here moves focus.
                    If WW_na = "TB_kg" Then         'データ取り込み
                        WW_tabn = True      'tabして入力OK
                    ElseIf WW_na = "TB_bnf" Then
                        Wtabn = True
                    Else
                        ' Empty text fails TryParse and gives message 10.
                        If Integer.TryParse(CType(sender, TextBox).Text, WW_int) Then
                            If DT_Chk1(WW_int, WW_na) Then
                                WW_tabn = True
                                Select Case WW_na
                                    Case "TB_kei" : NY_kei = WW_int
                                    Case "TB_siz" : NY_siz = WW_int
                                    Case "TB_hsu" : NY_hns = WW_int
                                        ' With classification off, TB_hsu is the last field, so
                                        ' Enter there ends the record.
                                        If TB_bnf.TabStop = False Then Wtabn = True
                                End Select
                            End If
                        Else
                            EmesO(10, 0)  '数値として認識できない
                            CType(sender, TextBox).SelectAll()
                        End If
                    End If

                    If Wtabn = True Then        '途中tabに相当する
                        ' All three numeric fields are checked again here, not only the one just
                        ' entered, and F_DtChk remembers what they read now for the calculation.
                        If F_DtChk() Then    '次のフィールドの計算実行
                            Keisan_Finp(NY_kei, NY_siz, NY_hns)
                            'DGV記録処理
                            If ChB_kin.Checked Then
                                WW_dt = TB_kg.Text.Trim()
                                ' Trimmed text is written even when it is empty.
                                TForm.DataGridView1.Rows.Item(DGV_Opoi).Cells("Ckig").Value = WW_dt
                            End If
                            If ChB_bin.Checked Then
                                WW_dt = TB_bnf.Text.Trim()
                                TForm.DataGridView1.Rows.Item(DGV_Opoi).Cells("Cbun").Value = WW_dt
                            End If
                            ' TB_dpoi and TB_ipc show DGV_Ipoi and DGV_dc as they read after
                            ' Keisan_Finp.
                            If FL_Insm Then TB_dpoi.Text = CStr(DGV_Ipoi)
                            TB_ipc.Text = CStr(DGV_dc)
                            WW_tabn = True
                        Else
                            ' F_DtChk has already focused the faulty field, so focus is not moved
                            ' again below.
                            WW_tabn = False
                        End If
                    End If

                    If WW_tabn Then
                        If Wtabn Then
                            ' After a record, focus returns to the first enabled field for the
                            ' next one; otherwise it moves to the next control.
                            If ChB_kin.Checked Then
                                TB_kg.Focus()
                            Else
                                TB_kei.Focus()
                            End If
                        Else
                            Me.SelectNextControl(Me.ActiveControl, True, False, True, True)
                        End If
                        CType(Me.ActiveControl, TextBox).SelectAll()
                    End If
                End If

            ElseIf e.KeyChar = ControlChars.Tab Then
                e.Handled = True
            ElseIf e.KeyChar = Chr(27) Then
                ' Esc empties the box without validation.
                CType(sender, TextBox).Text = ""
            Else
                '入力制限
                WW_na = CType(sender, TextBox).Name
                If WW_na = "TB_kg" Then         '記号：0-9 A-Z
                    ' Digits, letters of either case and Backspace pass; any other key is dropped
                    ' by setting Handled.
                    If (e.KeyChar < "0"c OrElse _
                        "9"c < e.KeyChar) AndAlso _
                        (e.KeyChar < "a"c OrElse _
                        "z"c < e.KeyChar) AndAlso _
                        (e.KeyChar < "A"c OrElse _
                        "Z"c < e.KeyChar) AndAlso _
                        e.KeyChar <> ControlChars.Back Then

                        '0,9そして z,aそしてZ,A以下か
                        e.Handled = True
                    End If
                ElseIf WW_na = "TB_bnf" Then     '分類：1-5
                    ' Classification takes one digit 1 to 5 plus Backspace.
                    If (e.KeyChar < "1"c OrElse _
                        "5"c < e.KeyChar) AndAlso _
                        e.KeyChar <> ControlChars.Back Then

                        e.Handled = True
                    End If
                Else                            '数字：0-9
                    ' Every other box takes digits and Backspace only.
                    If e.KeyChar < "0"c OrElse _
                        "9"c < e.KeyChar Then
                        '0及び9以下
                        If e.KeyChar <> ControlChars.Back Then
                            e.Handled = True
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    'スクリーン印字データクリア
    Private Sub IpData_Clea()
        ' Called at the end of Load, so no value is carried over from an earlier opening.
        NY_kei = 0 : NY_siz = 0 : NY_hns = 0
    End Sub

    '入力ENTRY処理Form２
    Private Function F_DtChk() As Boolean
        Dim WW_Fld As Control = Nothing
        Dim WW_err As Short = 0
        Dim WW_fnm As String
        Dim WW_int As Integer
        ' Empty fields are found first, in the order kei, siz, hsu, giving messages 16, 17 or 18.
        ' In VB, comparing text with Nothing by = is true for an empty string.
        F_DtChk = True
        '桁数事前チェック
        If TB_kei.Text = Nothing Then
            WW_err = 16 : WW_Fld = TB_kei
        ElseIf TB_siz.Text = Nothing Then
            WW_err = 17 : WW_Fld = TB_siz
        ElseIf TB_hsu.Text = Nothing Then
            WW_err = 18 : WW_Fld = TB_hsu
        End If

        ' Each field is then parsed and checked in the same order, stopping at the first failure.
        ' WW_Fld tracks the field under check so focus lands on it. Fields passed before a failure
        ' keep their new NY_ value: kei accepted and siz rejected leaves NY_kei new and NY_siz
        ' old.
        If WW_err = 0 Then
            WW_Fld = TB_kei
            If Integer.TryParse(TB_kei.Text, WW_int) Then
                WW_fnm = "TB_kei"
                If DT_Chk1(WW_int, WW_fnm) = False Then
                    ' A DT_Chk1 rejection only sets the result here; message 10 comes only from
                    ' parse failures.
                    F_DtChk = False
                Else
                    NY_kei = WW_int
                    WW_Fld = TB_siz
                    If Integer.TryParse(TB_siz.Text, WW_int) Then
                        WW_fnm = "TB_siz"
                        If DT_Chk1(WW_int, WW_fnm) = False Then
                            F_DtChk = False
                        Else
                            NY_siz = WW_int
                            WW_Fld = TB_hsu
                            If Integer.TryParse(TB_hsu.Text, WW_int) Then
                                WW_fnm = "TB_hsu" : If DT_Chk1(WW_int, WW_fnm) = False Then F_DtChk = False Else NY_hns = WW_int
                            Else
                                WW_err = 10
                            End If
                        End If
                    Else
                        WW_err = 10
                    End If
                End If
            Else
                WW_err = 10
            End If
        End If

        If WW_err > 0 Then          'エラー処理
            EmesO(WW_err, 0)
            F_DtChk = False
        End If

        ' Focuses and selects the failing field so the user can retype at once.
        If F_DtChk = False AndAlso WW_Fld IsNot Nothing Then
            Me.ActiveControl = WW_Fld
            CType(Me.ActiveControl, TextBox).SelectAll()
        End If
    End Function

    Private Sub Btn_end_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_end.Click
        Me.Close()
    End Sub

    '初期表示処理　kg入力済みなら非表示
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CType yields Nothing when there is no owner and throws when the owner is not a mainapp.
        TForm = CType(Owner, mainapp)
        ' Location and the classification switch come from the mainapp default instance, not from
        ' TForm.
        Me.SetDesktopLocation(mainapp.Location.X, mainapp.Location.Y)
        FL_Insm = False
        ' Setting Checked fires CheckedChanged only on a change, so SB_KgBr_sy is called for both
        ' boxes to apply the state anyway.
        ChB_kin.Checked = ED_envd.KGinp
        ChB_bin.Checked = mainapp.CB_M_buninp.Checked
        SB_KgBr_sy(1) : SB_KgBr_sy(2)

        '入力項目クリア時その他イベント設定 これはForm2のロード時に行う
        SetAll_Ttext(Me)

        ' Additional input is possible only when DGV_dc > 1; DGV_dc = 1 locks the start box.
        If DGV_dc > 1 Then
            TB_dpoi.SelectAll()
        Else
            TB_dpoi.TabStop = False : TB_dpoi.ReadOnly = True
        End If
        ' Runs after SetAll_Ttext, which emptied TB_ipc, so the current position shows again.
        SB_GF_ret()
        IpData_Clea()
    End Sub

    '記号を入力するチェックボックス
    Private Sub ChB_kin_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_kin.CheckedChanged
        SB_KgBr_sy(1)
        SB_GF_ret()
    End Sub
    '分類を入力するチェックボックス
    Private Sub ChB_bin_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_bin.CheckedChanged
        SB_KgBr_sy(2)
        SB_GF_ret()
    End Sub

    '記号　分類を入力するチェックボックス対応のコントロールを対処する
    Private Sub SB_KgBr_sy(Psyr As Short)
        ' Psyr 1 targets TB_kg and 2 targets TB_bnf; other values do nothing. TabStop and ReadOnly
        ' follow the check box together, and the GotFocus handlers and SB_GF_ret rely on that.
        If Psyr = 1 Then
            If ChB_kin.Checked Then
                TB_kg.TabStop = True : TB_kg.ReadOnly = False
            Else
                TB_kg.TabStop = False : TB_kg.ReadOnly = True
            End If
        ElseIf Psyr = 2 Then
            If ChB_bin.Checked Then
                TB_bnf.TabStop = True : TB_bnf.ReadOnly = False
            Else
                TB_bnf.TabStop = False : TB_bnf.ReadOnly = True
            End If
        End If
    End Sub

    Private Sub SB_GF_ret()
        TB_ipc.Text = CStr(DGV_dc)      '現在データ位置の表示
        ' TB_kg.TabStop serves as the symbol-input-on flag when picking the first field of a
        ' record.
        If TB_kg.TabStop Then
            TB_kg.Focus() : TB_kg.SelectAll()
        Else
            TB_kei.Focus() : TB_kei.SelectAll()
        End If
    End Sub

    '現在データ位置にフォーカスが来た時
    Private Sub TB_ipc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_ipc.GotFocus
        ' TB_ipc is only a display, so focus is sent back to the start of a record.
        SB_GF_ret()
    End Sub

    '開始位置にフォーカスが来た時
    Private Sub TB_dpoi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_dpoi.GotFocus
        ' Once locked, the start box is skipped the same way.
        If TB_dpoi.ReadOnly Or TB_dpoi.TabStop = False Then
            SB_GF_ret()
        End If
    End Sub

    Private Sub TB_kg_GotFocus(sender As Object, e As EventArgs) Handles TB_kg.GotFocus
        ' A locked symbol box passes focus to the first numeric field.
        If TB_kg.ReadOnly Then
            TB_kei.Focus() : TB_kei.SelectAll()
        End If
    End Sub

    Private Sub TB_bnf_GotFocus(sender As Object, e As EventArgs) Handles TB_bnf.GotFocus
        ' A locked classification box restarts the record at its first field.
        If TB_bnf.ReadOnly Then
            SB_GF_ret()
        End If
    End Sub
End Class
