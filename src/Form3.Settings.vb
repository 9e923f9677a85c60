' Settings window logic that copies shared settings from Module1 into the form's controls and
' writes them back on demand. SB_cbitemset fills the per-row minimum, maximum and third-column
' combo boxes from ED_ks, and SB_envdset fills the other tabs from ED_envd and the heading list
' ED_envmd. Env_DWset reverses SB_envdset; ButReg_Click runs it and then Module1.D_W_Envd, both
' only when Module1.F_WTest returns True. Detail headings in ED_envmd are added, changed or
' deleted through M1_mode (0 browse, 1 add, 2 change), which Tab_M1_set switches between browse
' and edit. BT_KzReg_Click checks every min/max pair before storing the ED_ks rows and calling
' D_W1.
Imports System.Data.SqlClient
Imports System.Management

Partial Public Class Form3
    Inherits Form

    ''' <summary>
    ''' Each pair of min/max combo boxes gets its own copy of the table because ComboBoxes bound to
    ''' one DataSource share a binding position, so choosing a value in one would move all the
    ''' others.
    ''' </summary>
    Private Sub SB_cbitemset()

        ' Row i has ID i, and for i of 1 or more its name is 3000 + 500·i; row 0 shows "0". Since
        ' ID equals row position, a stored index equals the ID, so Mip = 4 selects "5000".
        Dim mcbv(,) As String = {{"0", "0"}, {"1", "3500"}, {"2", "4000"}, {"3", "4500"}, {"4", "5000"}, _
                                 {"5", "5500"}, {"6", "6000"}, {"7", "6500"}, {"8", "7000"}, {"9", "7500"}, _
                                 {"10", "8000"}, {"11", "8500"}, {"12", "9000"}, {"13", "9500"}, {"14", "10000"}, _
                                 {"15", "10500"}, {"16", "11000"}, {"17", "11500"}, {"18", "12000"}}

        Dim i_r, i_td As Integer
        Dim dt As New DataTable()
        Dim AddRow As DataRow

        ' ID is typed Integer, so the string IDs in the table are converted when each row is
        ' filled.
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("NAME", GetType(String))
        For i_r = 0 To mcbv.GetLength(0) - 1
            AddRow = dt.NewRow
            AddRow("ID") = mcbv(i_r, 0)
            AddRow("NAME") = mcbv(i_r, 1)
            dt.Rows.Add(AddRow)
        Next
        dt.AcceptChanges()

        For i_r = 1 To Module1.ED_ks_cc
            For i_td = 1 To 3
                Dim st_nam As String
                ' For i_r = 3 and i_td = 2 the name is "Cb_kz032"; Find with True searches nested
                ' containers such as tab pages.
                st_nam = "Cb_kz" + (i_r.ToString("D2")) + (i_td.ToString("D1"))
                Dim con() As Control = Me.Controls.Find(st_nam, True)
                ' A row number with no matching control is skipped, so ED_ks_cc may exceed the
                ' rows on the form.
                If con.Length > 0 Then
                    Select Case i_td
                        Case 1
                            ' SelectedIndex is set after DataSource, DisplayMember and
                            ' ValueMember, so the stored index refers to the bound rows.
                            DirectCast(con(0), ComboBox).DataSource = dt.Copy
                            DirectCast(con(0), ComboBox).DisplayMember = "NAME"
                            DirectCast(con(0), ComboBox).ValueMember = "ID"

                            'コンボボックスの項目位置指示
                            DirectCast(con(0), ComboBox).SelectedIndex = Module1.ED_ks(i_r - 1).Mip

                        Case 2
                            DirectCast(con(0), ComboBox).DataSource = dt.Copy
                            DirectCast(con(0), ComboBox).DisplayMember = "NAME"
                            DirectCast(con(0), ComboBox).ValueMember = "ID"

                            'コンボボックスの項目位置指示
                            DirectCast(con(0), ComboBox).SelectedIndex = Module1.ED_ks(i_r - 1).Mxp

                        Case 3

                            ' The third column is filled from the cbCList3 item list, not the
                            ' table, and AddRange appends, so a second call on the same form would
                            ' list the items twice.
                            DirectCast(con(0), ComboBox).Items.AddRange(cbCList3)

                            ' The third column is restored by its text, not by an index.
                            DirectCast(con(0), ComboBox).Text = Module1.ED_ks(i_r - 1).Kik

                    End Select
                End If
            Next
        Next i_r

    End Sub


    ''' <summary>
    ''' Mirrors Env_DWset field for field. Text boxes get Enabled from their check boxes here as
    ''' well, because a CheckedChanged handler only fires when the value actually changes.
    ''' </summary>
    Private Sub SB_envdset()

        Dim i_r As Integer = 0


        ' A KJT value other than 0, 1 or 2 leaves all three radio buttons as they were.
        Select Case Module1.ED_envd.KJT

            Case 0
                RB_tzj1.Checked = True
            Case 1
                RB_tzj2.Checked = True
            Case 2
                RB_tzj3.Checked = True

        End Select

        CHB_syuk.Checked = Module1.ED_envd.PrO2

        ' PrO1 True selects RB_mar1 and False selects RB_mar2, the pairing Env_DWset reads back.
        If Module1.ED_envd.PrO1 = True Then
            RB_mar1.Checked = True
        Else
            RB_mar2.Checked = True
        End If
        CHB_kgi.Checked = Module1.ED_envd.KGinp

        CHB_bni.Checked = Module1.ED_envd.Scls

        CHB_bun0.Checked = Module1.ED_envd.Sclisf(0)
        CHB_bun1.Checked = Module1.ED_envd.Sclisf(1)
        CHB_bun2.Checked = Module1.ED_envd.Sclisf(2)
        CHB_bun3.Checked = Module1.ED_envd.Sclisf(3)
        CHB_bun4.Checked = Module1.ED_envd.Sclisf(4)
        CHB_bun5.Checked = Module1.ED_envd.Sclisf(5)

        ' Every Sclst entry must be a string, since Trim is called on each one.
        TB_bun0.Text = (Module1.ED_envd.Sclst(0).Trim)
        TB_bun0.Enabled = CHB_bun0.Checked

        TB_bun1.Text = (Module1.ED_envd.Sclst(1).Trim)
        TB_bun1.Enabled = CHB_bun1.Checked

        TB_bun2.Text = (Module1.ED_envd.Sclst(2).Trim)
        TB_bun2.Enabled = CHB_bun2.Checked

        TB_bun3.Text = (Module1.ED_envd.Sclst(3).Trim)
        TB_bun3.Enabled = CHB_bun3.Checked

        TB_bun4.Text = (Module1.ED_envd.Sclst(4).Trim)
        TB_bun4.Enabled = CHB_bun4.Checked

        TB_bun5.Text = (Module1.ED_envd.Sclst(5).Trim)
        TB_bun5.Enabled = CHB_bun5.Checked

        ' Env_DWset always stores MPL_ptyp as True, so after the first save the saved folder is
        ' shown instead of S_Crir.
        If Module1.ED_envd.MPL_ptyp = True Then
            TB_drwdir.Text = (Module1.ED_envd.Frwdir.Trim)
        Else
            TB_drwdir.Text = Module1.S_Crir
        End If

        TB_Cpnm.Text = (Module1.ED_envd.CCname.Trim)
        TB_Cb1nam.Text = (Module1.ED_envd.BS_nam(0).Trim)
        TB_Cb1uno.Text = (Module1.ED_envd.BS_uno(0).Trim)
        TB_Cb1adr1.Text = (Module1.ED_envd.BS_adr(0, 0).Trim)
        TB_Cb1adr2.Text = (Module1.ED_envd.BS_adr(0, 1).Trim)

        TB_Cb1tel.Text = (Module1.ED_envd.BS_tel(0).Trim)
        TB_Cb1fax.Text = (Module1.ED_envd.BS_fax(0).Trim)

        TB_Cb2nam.Text = (Module1.ED_envd.BS_nam(1).Trim)
        TB_Cb2uno.Text = (Module1.ED_envd.BS_uno(1).Trim)
        TB_Cb2adr1.Text = (Module1.ED_envd.BS_adr(1, 0).Trim)
        TB_Cb2adr2.Text = (Module1.ED_envd.BS_adr(1, 1).Trim)
        TB_Cb2tel.Text = (Module1.ED_envd.BS_tel(1).Trim)
        TB_Cb2fax.Text = (Module1.ED_envd.BS_fax(1).Trim)

        TB_M2pagc.Text = (Module1.ED_envd.MPL_cout)

        ' Env_DWset writes only 1 or 2; any value other than 1 selects RB_M2kt.
        If Module1.ED_envd.MPL_way = 1 Then
            RB_M2ky.Checked = True
        Else
            RB_M2kt.Checked = True
        End If

        CB_M2honf.Checked = Module1.ED_envd.MPL_thon
        CB_M2kgf.Checked = Module1.ED_envd.MPL_tkg

        CB_M2komf1.Checked = Module1.ED_envd.ML_kmc(0)
        CB_M2komf2.Checked = Module1.ED_envd.ML_kmc(1)
        CB_M2komf3.Checked = Module1.ED_envd.ML_kmc(2)

        TB_M2kom1.Text = Module1.ED_envd.ML_kmd(0).Trim
        TB_M2kom1.Enabled = CB_M2komf1.Checked
        TB_M2kom2.Text = Module1.ED_envd.ML_kmd(1).Trim
        TB_M2kom2.Enabled = CB_M2komf2.Checked
        TB_M2kom3.Text = Module1.ED_envd.ML_kmd(2).Trim
        TB_M2kom3.Enabled = CB_M2komf3.Checked

        CB_M2datef1.Checked = Module1.ED_envd.ML_dtc(0)
        CB_M2datef2.Checked = Module1.ED_envd.ML_dtc(1)
        CB_M2datef3.Checked = Module1.ED_envd.ML_dtc(2)

        TB_M2date1.Text = Module1.ED_envd.ML_dtd(0).Trim
        TB_M2date1.Enabled = CB_M2datef1.Checked
        TB_M2date2.Text = Module1.ED_envd.ML_dtd(1).Trim
        TB_M2date2.Enabled = CB_M2datef2.Checked
        TB_M2date3.Text = Module1.ED_envd.ML_dtd(2).Trim
        TB_M2date3.Enabled = CB_M2datef3.Checked

        ' Headings are appended to CB_M1 in array order without clearing, so this must run once on
        ' an empty list.
        If Module1.ED_envmdc > 0 Then
            For i_r = 0 To Module1.ED_envmdc - 1
                CB_M1.Items.Add(Module1.ED_envmd(i_r).mds)
            Next
        Else
            ' With no headings, nothing is selected.
            CB_M1.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Writes the controls into ED_envd in memory only; persisting is left to D_W_Envd. ED_envmd
    ''' and ED_ks are not touched here.
    ''' </summary>
    Private Sub Env_DWset()

        ' Any state other than the first two radio buttons being checked stores 2.
        If RB_tzj1.Checked = True Then
            Module1.ED_envd.KJT = 0
        ElseIf RB_tzj2.Checked = True Then
            Module1.ED_envd.KJT = 1
        Else
            Module1.ED_envd.KJT = 2
        End If

        Module1.ED_envd.PrO2 = CHB_syuk.Checked

        If RB_mar1.Checked = True Then
            Module1.ED_envd.PrO1 = True
        Else
            Module1.ED_envd.PrO1 = False
        End If

        Module1.ED_envd.KGinp = CHB_kgi.Checked

        Module1.ED_envd.Scls = CHB_bni.Checked

        Module1.ED_envd.Sclisf(0) = CHB_bun0.Checked
        Module1.ED_envd.Sclisf(1) = CHB_bun1.Checked
        Module1.ED_envd.Sclisf(2) = CHB_bun2.Checked
        Module1.ED_envd.Sclisf(3) = CHB_bun3.Checked
        Module1.ED_envd.Sclisf(4) = CHB_bun4.Checked
        Module1.ED_envd.Sclisf(5) = CHB_bun5.Checked

        Module1.ED_envd.Sclst(0) = (TB_bun0.Text.Trim)
        Module1.ED_envd.Sclst(1) = (TB_bun1.Text.Trim)
        Module1.ED_envd.Sclst(2) = (TB_bun2.Text.Trim)
        Module1.ED_envd.Sclst(3) = (TB_bun3.Text.Trim)
        Module1.ED_envd.Sclst(4) = (TB_bun4.Text.Trim)
        Module1.ED_envd.Sclst(5) = (TB_bun5.Text.Trim)

        ' Whatever the text box holds is stored. Setting MPL_ptyp makes SB_envdset show this
        ' folder next time.
        Module1.ED_envd.Frwdir = (TB_drwdir.Text.Trim)

        Module1.ED_envd.CCname = (TB_Cpnm.Text.Trim)
        Module1.ED_envd.BS_nam(0) = (TB_Cb1nam.Text.Trim)
        Module1.ED_envd.BS_uno(0) = (TB_Cb1uno.Text.Trim)
        Module1.ED_envd.BS_adr(0, 0) = (TB_Cb1adr1.Text.Trim)
        Module1.ED_envd.BS_adr(0, 1) = (TB_Cb1adr2.Text.Trim)

        Module1.ED_envd.BS_tel(0) = (TB_Cb1tel.Text.Trim)
        Module1.ED_envd.BS_fax(0) = (TB_Cb1fax.Text.Trim)

        Module1.ED_envd.BS_nam(1) = (TB_Cb2nam.Text.Trim)
        Module1.ED_envd.BS_uno(1) = (TB_Cb2uno.Text.Trim)
        Module1.ED_envd.BS_adr(1, 0) = (TB_Cb2adr1.Text.Trim)
        Module1.ED_envd.BS_adr(1, 1) = (TB_Cb2adr2.Text.Trim)
        Module1.ED_envd.BS_tel(1) = (TB_Cb2tel.Text.Trim)
        Module1.ED_envd.BS_fax(1) = (TB_Cb2fax.Text.Trim)

        Module1.ED_envd.MPL_ptyp = True

        ' TB_M2pagc_Validating has already refused an empty or non-numeric value before this runs.
        Module1.ED_envd.MPL_cout = TB_M2pagc.Text

        If RB_M2ky.Checked = True Then
            Module1.ED_envd.MPL_way = 1
        Else
            Module1.ED_envd.MPL_way = 2
        End If

        Module1.ED_envd.MPL_thon = CB_M2honf.Checked
        Module1.ED_envd.MPL_tkg = CB_M2kgf.Checked

        Module1.ED_envd.ML_kmc(0) = CB_M2komf1.Checked
        Module1.ED_envd.ML_kmc(1) = CB_M2komf2.Checked
        Module1.ED_envd.ML_kmc(2) = CB_M2komf3.Checked

        Module1.ED_envd.ML_kmd(0) = TB_M2kom1.Text.Trim
        Module1.ED_envd.ML_kmd(1) = TB_M2kom2.Text.Trim
        Module1.ED_envd.ML_kmd(2) = TB_M2kom3.Text.Trim

        Module1.ED_envd.ML_dtc(0) = CB_M2datef1.Checked
        Module1.ED_envd.ML_dtc(1) = CB_M2datef2.Checked
        Module1.ED_envd.ML_dtc(2) = CB_M2datef3.Checked

        Module1.ED_envd.ML_dtd(0) = TB_M2date1.Text.Trim
        Module1.ED_envd.ML_dtd(1) = TB_M2date2.Text.Trim
        Module1.ED_envd.ML_dtd(2) = TB_M2date3.Text.Trim


    End Sub

    ''' <summary>
    ''' When F_WTest returns False, nothing is copied or saved and the form stays open.
    ''' </summary>
    Private Sub ButReg_Click(sender As Object, e As EventArgs) Handles ButReg.Click

        If Module1.F_WTest(CF_env1) Then


            Env_DWset()
            ' Env_DWset must come before D_W_Envd so that the saved data holds the current control
            ' values.
            Module1.D_W_Envd()

            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' ED_envd is left as loaded, but headings and ED_ks rows already saved by their own buttons
    ''' stay saved.
    ''' </summary>
    Private Sub ButCan_Click(sender As Object, e As EventArgs) Handles ButCan.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Paints each tab itself. DrawItem is only raised when the TabControl's DrawMode is an
    ''' owner-draw mode. fcolor fills the background and bcolor draws the text.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        '選択されているタブページかどうかを調べ、色を決定する
        Dim fcolor As Brush
        Dim bcolor As Brush

        ' The selected tab gets a navy fill with white text; the others get the system control
        ' colour with black text.
        If TabControl1.SelectedIndex = e.Index Then
            fcolor = New SolidBrush(Color.Navy)
            bcolor = New SolidBrush(Color.White)
        Else
            fcolor = New SolidBrush(SystemColors.Control)
            bcolor = New SolidBrush(Color.Black)
        End If

        '背景を塗りつぶす
        e.Graphics.FillRectangle(fcolor, e.Bounds)

        'タブの表題を描く文字列の整列方法を指定
        Dim fmt As New StringFormat()
        Dim p As PointF
        '左上を指定
        p.X = e.Bounds.X
        ' The text sits 6 pixels below the tab's top edge and is centred across the tab's width.
        p.Y = e.Bounds.Y + 6
        Dim hitRect As New RectangleF(p.X, p.Y, _
            e.Bounds.Width, e.Bounds.Height)

        fmt.Alignment = StringAlignment.Center

        e.Graphics.DrawString(TabControl1.TabPages(e.Index).Text, TabControl1.Font, bcolor, hitRect, fmt)
        ' The brushes and the format are created on every paint, so they are disposed on every
        ' paint.
        fcolor.Dispose() : bcolor.Dispose() : fmt.Dispose()

    End Sub

    '明細処理ボタン類
    Private Sub BT_M1chenge_Click(sender As Object, e As EventArgs) Handles BT_M1chenge.Click

        ' A change needs a heading name in CB_M1; otherwise message 35 is shown.
        If CB_M1.Text = "" Then
            Module1.EmesO(35, 0)
        Else
            ' Mode 2 is set before Tab_M1_set, which then locks TB_M101, so focus goes to the
            ' title box instead.
            M1_mode = 2
            Tab_M1_set(False)
            M1Regflg = True
            TB_M102.Focus()
        End If

    End Sub
    Private Sub BT_M1add_Click(sender As Object, e As EventArgs) Handles BT_M1add.Click

        ' The mode is set first because Tab_M1_set clears the text boxes only when M1_mode is 1.
        M1_mode = 1

        ' Deselecting drops the current heading so the new entry starts unselected.
        If CB_M1.SelectedIndex >= 0 Then
            CB_M1.SelectedIndex = -1
        End If

        Tab_M1_set(False)
        M1Regflg = True
        TB_M101.Focus()
    End Sub
    Private Sub BT_M1del_Click(sender As Object, e As EventArgs) Handles BT_M1del.Click

        Dim Tcct As String
        Dim Nst As String
        Dim I_r, I_t, I_w As Integer

        ' Trimmed to match the trimmed names used by CB_M1_TextChanged and the trimmed items in
        ' CB_M1.
        Tcct = CB_M1.Text.Trim

        If Tcct = "" Then
            Module1.EmesO(35, 0)
        Else
            ' The confirmation text shows the boxes that CB_M1_TextChanged filled from the first
            ' matching entry.
            Nst = "本当にこのデータを削除しますか？" + vbCrLf + "明細名　　　　 : " + TB_M101.Text.Trim
            Nst += vbCrLf + "見出しタイトル : " + TB_M102.Text.Trim
            Nst += vbCrLf + "ラベル名称１　 : " + TB_M103.Text.Trim
            Nst += vbCrLf + "ラベル名称２　 : " + TB_M104.Text.Trim

            ' The write check runs before the user is asked, so a refused check shows no
            ' confirmation.
            If F_WTest(CF_env2) Then

                If MsgBox(Nst, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "削除の再確認") = MsgBoxResult.Yes Then

                    I_w = CB_M1.SelectedIndex

                    ED_envmd(I_w).flg = False
                    ' The snapshot is taken before Resize drops the last slot; the loop reads only
                    ' from wtemp. For A, B, C with B deleted, the array shrinks to 2 and receives
                    ' A then C.
                    wtemp = CType(ED_envmd.Clone(), T_ENVMD())
                    Array.Resize(ED_envmd, ED_envmdc - 1)

                    I_t = 0
                    ' ED_envmdc still holds the old count here, so every snapshot entry is
                    ' visited.
                    For I_r = 0 To ED_envmdc - 1

                        ' Every entry whose trimmed name equals the trimmed combo text is removed,
                        ' as CB_M1_TextChanged matches them; I_t counts the kept entries.
                        If Not wtemp(I_r).mds.Trim = Tcct Then
                            ED_envmd(I_t).flg = True
                            ED_envmd(I_t).mds = wtemp(I_r).mds
                            ED_envmd(I_t).tit = wtemp(I_r).tit
                            ED_envmd(I_t).lb1 = wtemp(I_r).lb1
                            ED_envmd(I_t).lb2 = wtemp(I_r).lb2
                            I_t = I_t + 1
                        End If

                    Next

                    ' The count is updated only after copying, from the number of entries actually
                    ' kept.
                    ED_envmdc = I_t
                    ' One heading always remains, as in Tab_M1_set.
                    If ED_envmdc < 2 Then BT_M1del.Enabled = False

                    ' Env_midsrw(2) runs only after the array and count reflect the deletion, as
                    ' it also does after an add or a change.
                    Module1.Env_midsrw(2)
                    ' Items.Remove drops the first item equal to the trimmed name; items are added
                    ' trimmed, so they compare equal.
                    CB_M1.Items.Remove(Tcct)

                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' Saves the heading group. A name (TB_M101) and a second label (TB_M104) are required, and
    ''' text made only of spaces counts as filled. Mode 1 appends a new entry; any other mode
    ''' updates the entry whose name matches exactly.
    ''' </summary>
    Private Sub BT_M1reg_Click(sender As Object, e As EventArgs) Handles BT_M1reg.Click

        Dim W_samc, I_si As Integer
        Dim wtex As String

        W_samc = -1

        If Module1.F_WTest(CF_env2) Then

            If (Not TB_M101.Text = "") And (Not TB_M104.Text = "") Then

                If M1_mode = 1 Then

                    ' FindStringExact searches from the first item, matches whole items and
                    ' ignores case, so "abc" blocks adding "ABC".
                    W_samc = CB_M1.FindStringExact(TB_M101.Text, -1)

                    If W_samc = -1 Then

                        ED_envmdc = ED_envmdc + 1
                        ' Resize keeps the existing entries and opens one slot at the end for the
                        ' new heading.
                        Array.Resize(ED_envmd, ED_envmdc)

                        With ED_envmd(ED_envmdc - 1)
                            .flg = True
                            ' The name is stored untrimmed while the combo item is trimmed;
                            ' CB_M1_TextChanged compares trimmed values, so both still match.
                            .mds = TB_M101.Text
                            .tit = TB_M102.Text
                            .lb1 = TB_M103.Text
                            .lb2 = TB_M104.Text
                        End With

                        Module1.Env_midsrw(2)
                        CB_M1.Items.Add(TB_M101.Text.Trim)
                        ' Leaving edit mode first resets M1_mode to 0. Setting CB_M1.Text then
                        ' raises TextChanged, which reloads the boxes from the new entry.
                        Tab_M1_set(True)
                        CB_M1.Text = TB_M101.Text

                    Else

                        Module1.EmesO(37, 0)
                        TB_M101.Focus()

                    End If

                Else
                    wtex = TB_M101.Text
                    ' The exact, untrimmed comparison works because TB_M101 is read-only in mode 2
                    ' and holds the mds value copied by CB_M1_TextChanged.
                    I_si = Array.FindIndex(ED_envmd, Function(md) md.mds = wtex)


                    With ED_envmd(I_si)
                        .flg = True
                        .tit = TB_M102.Text
                        .lb1 = TB_M103.Text
                        .lb2 = TB_M104.Text
                    End With

                    Module1.Env_midsrw(2)
                    Tab_M1_set(True)

                End If

            Else


                ' Message 38 is shown when either required box is empty, and focus goes to the
                ' first empty one.
                Module1.EmesO(38, 0)

                If TB_M101.Text = "" Then
                    TB_M101.Focus()
                ElseIf TB_M104.Text = "" Then
                    TB_M104.Focus()
                End If


            End If

        End If

    End Sub
    Private Sub BT_M1can_Click(sender As Object, e As EventArgs) Handles BT_M1can.Click
        ' Edits are not undone; the boxes keep the typed text until CB_M1 changes again.
        Tab_M1_set(True)
    End Sub
    ''' <summary>
    ''' Pmod True means browse and False means edit; Pmode is its inverse and enables the group's
    ''' own buttons while editing.
    ''' </summary>
    Private Sub Tab_M1_set(Pmod As Boolean)

        Dim Pmode As Boolean = False
        Dim wccon As Control

        If Pmod = False Then
            Pmode = True
        End If

        ' The mode is reset only when leaving edit, so callers entering edit set M1_mode
        ' beforehand.
        If Pmod = True Then
            M1_mode = 0
        End If

        If Pmod = True Then
            GBox_meis.Enabled = False
        Else
            GBox_meis.Enabled = True
        End If

        ' In browse the group's text boxes are read-only and its buttons disabled; entering add
        ' mode also blanks the text boxes.
        For Each wccon In GBox_meis.Controls
            If TypeOf wccon Is TextBox Then
                If M1_mode = 1 Then
                    wccon.Text = ""
                End If
                DirectCast(wccon, TextBox).ReadOnly = Pmod

            ElseIf TypeOf wccon Is Button Then
                wccon.Enabled = Pmode

            End If
        Next

        ' The name is the lookup key in BT_M1reg_Click, so it is locked while changing an existing
        ' heading.
        If M1_mode = 2 Then
            TB_M101.ReadOnly = True
        End If

        ' While editing, the selected tab's direct buttons and combo boxes, plus ButReg and
        ' ButCan, are disabled, so the user must finish with the group's buttons. Controls nested
        ' deeper on the tab are not visited.
        For Each wccon In TabControl1.SelectedTab.Controls
            If TypeOf wccon Is Button Then
                wccon.Enabled = Pmod
            ElseIf TypeOf wccon Is ComboBox Then
                wccon.Enabled = Pmod
            End If
        Next

        ButReg.Enabled = Pmod
        ButCan.Enabled = Pmod

        ' On return to browse, delete is allowed only when at least two headings exist, and
        ' M1Regflg is cleared.
        If M1_mode = 0 Then
            If Module1.ED_envmdc >= 2 Then
                BT_M1del.Enabled = True
            Else
                BT_M1del.Enabled = False
            End If
            CB_M1.Focus()

            M1Regflg = False

        End If

    End Sub

    Private Sub CHB_bun0_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_bun0.CheckedChanged
        ' Each text box is editable only while its check box is ticked, the same rule SB_envdset
        ' applies on load.
        TB_bun0.Enabled = CHB_bun0.Checked
    End Sub
    Private Sub CHB_bun1_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_bun1.CheckedChanged
        TB_bun1.Enabled = CHB_bun1.Checked
    End Sub

    Private Sub CHB_bun2_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_bun2.CheckedChanged
        TB_bun2.Enabled = CHB_bun2.Checked
    End Sub

    Private Sub CHB_bun3_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_bun3.CheckedChanged
        TB_bun3.Enabled = CHB_bun3.Checked
    End Sub

    Private Sub CHB_bun4_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_bun4.CheckedChanged
        TB_bun4.Enabled = CHB_bun4.Checked
    End Sub

    Private Sub CHB_bun5_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_bun5.CheckedChanged
        TB_bun5.Enabled = CHB_bun5.Checked
    End Sub

    ''Mパタン設定関連　コメント固定チェックとキーボード入力閉止
    Private Sub CB_M2komf1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M2komf1.CheckedChanged
        ' Comment and date boxes follow their check boxes in the same way.
        TB_M2kom1.Enabled = CB_M2komf1.Checked
    End Sub
    Private Sub CB_M2komf2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M2komf2.CheckedChanged
        TB_M2kom2.Enabled = CB_M2komf2.Checked
    End Sub
    Private Sub CB_M2komf3_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M2komf3.CheckedChanged
        TB_M2kom3.Enabled = CB_M2komf3.Checked
    End Sub
    Private Sub CB_M2datef1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M2datef1.CheckedChanged
        TB_M2date1.Enabled = CB_M2datef1.Checked
    End Sub
    Private Sub CB_M2datef2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M2datef2.CheckedChanged
        TB_M2date2.Enabled = CB_M2datef2.Checked
    End Sub
    Private Sub CB_M2datef3_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M2datef3.CheckedChanged
        TB_M2date3.Enabled = CB_M2datef3.Checked
    End Sub
    ' Mono's drop-down lists raise no TextChanged on a selection, so SelectedIndexChanged is handled too.
    Private Sub CB_M1_TextChanged(sender As Object, e As EventArgs) Handles CB_M1.TextChanged, CB_M1.SelectedIndexChanged

        ' Fills the boxes from the first entry whose trimmed name equals the trimmed text, so " A
        ' " finds "A". With no match, the boxes keep their contents.
        Dim Tcct As String = CB_M1.Text.Trim
        Dim I_r As Integer

        For I_r = 0 To Module1.ED_envmdc - 1

            If Module1.ED_envmd(I_r).mds.Trim = Tcct Then
                TB_M101.Text = Module1.ED_envmd(I_r).mds
                TB_M102.Text = Module1.ED_envmd(I_r).tit
                TB_M103.Text = Module1.ED_envmd(I_r).lb1
                TB_M104.Text = Module1.ED_envmd(I_r).lb2
                Exit For
            End If
        Next

    End Sub
    Private Sub TB_M2pagc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TB_M2pagc.KeyPress

        ' Any key other than a digit or Backspace is swallowed.
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If (e.KeyChar <> ControlChars.Back) Then
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub TB_M2pagc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TB_M2pagc.Validating

        ' Validation is skipped while FoM_Can is set or while the cancel button has focus, so the
        ' form can close with an invalid value.
        If FoM_Can Or Me.ActiveControl.Name = "ButCan" Then
            Exit Sub
        End If

        If System.String.IsNullOrEmpty(TB_M2pagc.Text) Then
            ' An empty box shows message 48, and cancelling keeps focus in the box.
            Module1.EmesO(48, 0)
            e.Cancel = True
        Else
            Dim tm As Integer
            ' Values outside 5 to 8 are allowed only after confirmation. For example, 4 or 9 asks
            ' first, while 6 passes silently. Pasted text, which the key filter never sees, is
            ' refused as no number.
            If Not Integer.TryParse(TB_M2pagc.Text, tm) Then
                Module1.EmesO(10, 0)
                e.Cancel = True
            ElseIf tm < 5 OrElse tm > 8 Then
                If MsgBox("１ページに印刷する径数はこの値で良いですか？" + vbNewLine + "適切な値は５～８がお勧めです。" _
                          , MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "変更値の再確認") = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    '複数ファイル出力　フォルダー指定　ダイアログボックスのコーデイング
    Private Sub BT_ForSelet_Click(sender As Object, e As EventArgs) Handles BT_ForSelet.Click

        Dim Fbdg As New FolderBrowserDialog()

        'ダイアログの説明を指定する
        Fbdg.Description = "フォルダを指定してください。"
        'ダイアログのルートフォルダを指定する
        '指定しない場合「マイコンピュータ」がルートになる
        Fbdg.RootFolder = Environment.SpecialFolder.Desktop
        'ダイアログで初期選択されているフォルダを指定する
        Fbdg.SelectedPath = Module1.S_Crir
        'ユーザーが新しいフォルダを作成できるようにする
        '指定しない場合「新しいフォルダを作成する」ボタンは表示されない
        Fbdg.ShowNewFolderButton = True
        'ダイアログを表示する
        If Fbdg.ShowDialog(Me) = DialogResult.OK Then
            ' A trailing backslash is ensured: "C:\Data" becomes "C:\Data\", while a drive root
            ' such as "C:\" is left unchanged. The value is stored only when ButReg is pressed.
            If Fbdg.SelectedPath.EndsWith("\") Then
                TB_drwdir.Text = Fbdg.SelectedPath
            Else
                TB_drwdir.Text = Fbdg.SelectedPath + "\"
            End If

        End If

        'リソースを解放する
        Fbdg.Dispose()

    End Sub

    ''' <summary>
    ''' Validates first, then saves. Every min/max pair must pass before any ED_ks row is changed.
    ''' </summary>
    Private Sub BT_KzReg_Click(sender As Object, e As EventArgs) Handles BT_KzReg.Click
        'ComboBox　set

        Dim i_r, I_td As Integer
        Dim st_nam As String

        Dim con() As Control
        Dim conMN() As Control, conMX() As Control

        Dim Tex As String = ""
        Dim I_mi, I_mx As Integer


        ' A row fails when its minimum is not below its maximum, compared as the displayed
        ' numbers. Min 5000 with max 4500, or 5000 with 5000, adds the line "D<Dxx> : 5000 /
        ' 5000".
        For i_r = 1 To 14

            st_nam = "Cb_kz" + (i_r.ToString("D2")) + "1"
            Dim st_nam2 As String = "Cb_kz" + (i_r.ToString("D2")) + "2"

            conMN = Me.Controls.Find(st_nam, True)

            conMX = Me.Controls.Find(st_nam2, True)

            I_mi = Integer.Parse(CType(conMN(0), ComboBox).Text)
            I_mx = Integer.Parse(CType(conMX(0), ComboBox).Text)

            If I_mi >= I_mx Then
                Tex = Tex + vbCrLf + "D" + CStr(Module1.ED_ks(i_r - 1).Dxx) + " : " + CStr(I_mi) + " / " + CStr(I_mx)

            End If

        Next

        ' Storing happens only when no row failed and the F_WTest check passes.
        If Tex = "" Then
            If Module1.F_WTest(CF_Nm1) Then

                For i_r = 1 To Module1.ED_ks_cc

                    For I_td = 1 To 3

                        st_nam = "Cb_kz" + (i_r.ToString("D2")) + (I_td.ToString("D1"))
                        con = Me.Controls.Find(st_nam, True)
                        If con.Length > 0 Then
                            Select Case I_td
                                Case 1
                                    ' The index lets SB_cbitemset restore the selection, and the
                                    ' displayed number is stored alongside it. The largest listed
                                    ' value, 12000, fits in a Short.
                                    Module1.ED_ks(i_r - 1).Mip = DirectCast(con(0), ComboBox).SelectedIndex
                                    ' The calculation compares cut lengths with the stock lengths shown.
                                    Module1.ED_ks(i_r - 1).Mis = CShort(DirectCast(con(0), ComboBox).Text)
                                Case 2

                                    Module1.ED_ks(i_r - 1).Mxp = DirectCast(con(0), ComboBox).SelectedIndex
                                    Module1.ED_ks(i_r - 1).Mxs = CShort(DirectCast(con(0), ComboBox).Text)
                                Case 3
                                    Module1.ED_ks(i_r - 1).Kik = DirectCast(con(0), ComboBox).Text.Trim
                            End Select
                        End If

                    Next I_td
                Next i_r

                ' D_W1 runs once, after every row has been copied.
                Module1.D_W1()
                MsgBox("正常にファイルの保存が完了しました。", MsgBoxStyle.Question, "確認メッセージ")

            End If
        Else
            ' The message lists each failing row below its heading line.
            MsgBox("最小値・最大値の合理性エラー" + Tex, MsgBoxStyle.Question, "計算寸法範囲の合理性エラー")

        End If

    End Sub

End Class
