' The main entry form keeps a grid in which each row takes an optional mark (Ckig), a diameter
' (Ckei), a cut size (Csiz), a count (Chns) and an optional category (Cbun). Its menu handlers
' clear, load, append and save that data and open the other dialogs, raising F_loadinit while they
' work so that the grid handlers stand aside. The grid handlers share state. PreviewKeyDown stores
' the last key in Dagv_Keym, CellValidating stores in Dagv_Mode whether the cell being left was
' edited and triggers Keisan_dvginp, and SelectionChanged then redirects the cursor by both
' values. BF_Movf and Dag_SCf mark cursor moves that the code makes itself, so that validation and
' redirection skip them.
Imports System.Management
Imports System.Reflection.Assembly
Imports System.IO
Imports WindowsApplication1.ModuleUs1

Public Class mainapp
    ''' <summary>
    ''' Shown in LB_Fname after the user confirms clearing the data through the new-data menu.
    ''' </summary>
    Const Cd_Newf = "新規データ作業中"
#Region "フィールド"
    ''' <summary>
    ''' While True, CellEnter, CellValidating, CellValueChanged, SelectionChanged and both check box
    ''' handlers return early, so row clears, loads and cursor moves made in code are not validated.
    ''' It starts True so that events raised during Load are ignored until the end of Load.
    ''' </summary>
    Private F_loadinit As Boolean = True
    ''' <summary>
    ''' Only the exit menu sets this; FormClosing cancels any close while it is False.
    ''' </summary>
    Private F_Endflg As Boolean = False
    Private Dgv_Evt(7) As String 'DataGridView1 イベント内容
    Private Dgv_Evc As Short = -1 'Evtインデックス用  
    ''' <summary>
    ''' Name of the column whose text editing control was last shown; the character filter in
    ''' DgvTextc_KeyPress picks its rule by this name.
    ''' </summary>
    Private Dgv_Ecnm As String
    ''' <summary>
    ''' CellValidating records the cell being left here. After a load, BF_Rowp holds Rows.Count, so
    ''' BF_Rowp - 1 is the index of the trailing new row.
    ''' </summary>
    Private BF_Rowp, BF_Celp As Integer ' DataGridView1の位置保存用
    'DataGridview useCode 
    Public BF_Movf As Boolean = False               'DataGridview1 イベント Eventsから呼ばれた EditCtrlchanged以降のUpdown用
    ''' <summary>
    ''' Column indexes cached in mainapp_Load. The cursor rules compare them by order (for example
    ''' Ccp &lt; MV_hnsp, or a range from MV_tz1p to MV_jyrp), so they rely on the grid's column
    ''' order.
    ''' </summary>
    Private MV_kigp As Integer  '記号位置
    Private MV_keip As Integer   '径位置
    Private MV_sizp As Integer   '切寸法位置
    Private MV_hnsp As Integer    '本数位置
    Private MV_tz1p As Integer     '取り材１位置
    Private MV_tz6p As Integer     '取り材6位置
    Private MV_jyrp As Integer     '実重量位置
    Private MV_bunp As Integer     '分類位置
    ''' <summary>
    ''' Mirror the two check boxes: they decide whether Ckig and Cbun are editable and whether
    ''' Enter, Tab and arrow moves stop on them.
    ''' </summary>
    Private MV_kigf As Boolean = False  '記号入力位置表示設定
    Private MV_bunf As Boolean = False  '分類入力位置表示設定
    ''' <summary>
    ''' Set by PreviewKeyDown for the key now being handled. CellValidating checks row completeness
    ''' on Up/Down, and CellValueChanged looks for Left/Right.
    ''' </summary>
    Private MV_Kupdw As Boolean = False  '上下キーフラグ
    Private MV_Klfrt As Boolean = False  '左右キーフラグ
    ''' <summary>
    ''' While False, LostFocus raises BF_Movf. CellValidating, RowPostPaint and the new-data menu
    ''' set it True.
    ''' </summary>
    Private MV_OKf As Boolean = False  'OKフラグ
    Private DgvLost_Rp, DgvLost_Cp As Integer 'Dgvフォーカスをなくす際の行成保持用
    Private Tim_sw As New Stopwatch  'タイマー格納用
    ''' <summary>
    ''' The loading banner bitmap is drawn once and then reused.
    ''' </summary>
    Private Pbox_f As Boolean = False 'Pbox初期設定フラグ
    ' スクロールバー表示サイズ変更フラグ       vsbar取得用
    Private vsBar As VScrollBar ' ScrollBar
    ' DAGV_時用 
    Private Dagv_Mode As Boolean = False 'Keydown時の入力モード格納
    ''' <summary>
    ''' One letter for the last key, set by PreviewKeyDown: L, R, U, D, T, E, or O for any other
    ''' key. MouseDown sets it to "".
    ''' </summary>
    Private Dagv_Keym As String = "" ' キー入力状況値保持
    ''' <summary>
    ''' CellValidating stores the row being left in Dagv_Pold and the grid's NewRowIndex in
    ''' Dagv_Pnew. The Enter rule for unedited cells in SelectionChanged compares the two.
    ''' </summary>
    Private Dagv_Pold As Integer 'カーソル移動前の行成保持
    Private Dagv_Pnew As Integer 'カーソル移動後の行成保持
    ''' <summary>
    ''' Set when Delete blanks a diameter, size or count cell; CellValidating clears the materials
    ''' once more when that empty cell is left, then resets the flag.
    ''' </summary>
    Private Dagv_Delet As Boolean = False 'Delete取り材クリア時にtrue
    ''' <summary>
    ''' SelectionChanged flips this each time the cursor lands in a Ctz or Cjy column; GotFocus
    ''' resets it.
    ''' </summary>
    Private Flg_Tab As Boolean = False 'タブキーで移動した場合にtrue
    ''' <summary>
    ''' Raised while SelectionChanged or a check box handler moves the cursor itself;
    ''' SelectionChanged, CellValidating and CellValueChanged then return early, so the move neither
    ''' re-enters the redirect nor gets validated.
    ''' </summary>
    Private Dag_SCf As Boolean = False
    Private Dagv_Entc As DataGridViewCell = Nothing '入力モード外でEnterを押したセル (Monoのグリッドが下へ移動した時に戻す)
#End Region
    ''' <summary>
    ''' Toggling mark input flips Ckig's ReadOnly and MV_kigf, then sets the current cell again with
    ''' both skip flags raised and returns focus to the grid. The handler needs a current cell and
    ''' row, which Load always sets.
    ''' </summary>
    Private Sub CB_M_Kiginp_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M_Kiginp.CheckedChanged
        ' Load sets Checked from the settings while F_loadinit is True; MV_kigf is copied there
        ' instead.
        If F_loadinit Then Exit Sub
        BF_Movf = True
        Dag_SCf = True
        Dim Kr As Integer = DataGridView1.CurrentRow.Index
        Dim Cc As Integer = DataGridView1.CurrentCell.ColumnIndex
        If CB_M_Kiginp.Checked Then
            DataGridView1.Columns("Ckig").ReadOnly = False
            MV_kigf = True
        Else
            ' With mark input off, a cursor on Ckig moves to Ckei so it does not rest on a
            ' read-only cell. BF_Movf keeps the grid handlers from validating this move, and
            ' Dag_SCf keeps SelectionChanged from taking it for the last key's move.
            If Cc = MV_kigp Then Cc = MV_keip

            DataGridView1.Columns("Ckig").ReadOnly = True
            MV_kigf = False
        End If
        DataGridView1.CurrentCell = DataGridView1(Cc, Kr)
        BF_Movf = False
        Dag_SCf = False
        DataGridView1.Focus()
    End Sub
    ''' <summary>
    ''' Same pattern for category input: with it off, a cursor on Cbun moves to the count column
    ''' Chns so that it does not rest on a read-only cell.
    ''' </summary>
    Private Sub CB_M_buninp_CheckedChanged(sender As Object, e As EventArgs) Handles CB_M_buninp.CheckedChanged
        If F_loadinit Then Exit Sub
        BF_Movf = True
        Dag_SCf = True
        Dim Kr As Integer = DataGridView1.CurrentRow.Index
        Dim Cc As Integer = DataGridView1.CurrentCell.ColumnIndex
        If CB_M_buninp.Checked Then
            DataGridView1.Columns("Cbun").ReadOnly = False
            MV_bunf = True
        Else
            If Cc = MV_bunp Then Cc = MV_hnsp
            DataGridView1.Columns("Cbun").ReadOnly = True
            MV_bunf = False
        End If
        DataGridView1.CurrentCell = DataGridView1(Cc, Kr)
        BF_Movf = False
        Dag_SCf = False
        DataGridView1.Focus()
    End Sub
    ''' <summary>
    ''' Clears all rows after a Yes/No confirm, with No as the default button. The read-file list
    ''' and the loaded-file name are reset, and the cursor goes to the first input column of the
    ''' empty grid. BF_Movf and F_loadinit are raised so the clear and the cursor move are not
    ''' validated.
    ''' </summary>
    Private Sub 新規作成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 新規作成ToolStripMenuItem.Click
        BF_Movf = True
        F_loadinit = True
        ' Rows.Count includes the trailing new row, so a count above 1 means at least one data
        ' row.
        If DataGridView1.Rows.Count > 1 Then
            Dim mbrt As Microsoft.VisualBasic.MsgBoxResult = MsgBox("現在処理中のデータが削除されますが" & vbCrLf & "削除してもいいですか？",
                         MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "データ確認の確認")
            If mbrt = vbYes Then
                FRW_PFname = ""
                TDjyhf = False
                FN_Rfile_Set("", 1)
                DataGridView1.Rows.Clear()
                If MV_kigf = True Then
                    DataGridView1.CurrentCell = DataGridView1(MV_kigp, 0)
                Else
                    DataGridView1.CurrentCell = DataGridView1(MV_keip, 0)
                End If
                LB_Fname.Text = Cd_Newf
            End If
        Else
            ' With no data rows there is nothing to discard, so only TDjyhf is cleared and no
            ' prompt is shown.
            TDjyhf = False
        End If
        F_loadinit = False
        MV_OKf = True
    End Sub
    ''' <summary>
    ''' Pmod 0 shows the loading banner and suspends the grid's layout; any other value hides the
    ''' banner and resumes layout. Callers wrap DataF_RedSet in a 0 call and a 1 call. The bitmap is
    ''' built on the first call only, sized to the measured text.
    ''' </summary>
    Private Sub SB_Pbox(Pmod As Integer)
        If Pmod = 0 Then
            If Pbox_f = False Then
                Const Cd_Moji = "ファイル読込セット中…"
                Dim size As SizeF
                Dim BM_wk As Bitmap = New Bitmap(PBox_sy.Width, PBox_sy.Height)
                Dim BM_g As Graphics = Graphics.FromImage(BM_wk)
                Dim Br_font As Font = New Font("メイリオ", 15, FontStyle.Bold)
                ' サイズを調べる
                size = BM_g.MeasureString(Cd_Moji, Br_font, 1000)
                ' ピクチャーボックスのサイズを変更する
                PBox_sy.Width = CInt(size.Width)
                PBox_sy.Height = CInt(size.Height)
                TextRenderer.DrawText(BM_g, Cd_Moji, Br_font, New Point(0, 2), Color.White)
                Br_font.Dispose()
                BM_g.Dispose()
                PBox_sy.Image = BM_wk
                Pbox_f = True
            End If
            PBox_sy.Visible = True
            DataGridView1.SuspendLayout()
        Else
            PBox_sy.Visible = False
            DataGridView1.ResumeLayout()
        End If
        ' Refresh paints at once, so the banner appears before the load that follows runs in this
        ' same handler.
        PBox_sy.Refresh()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Replaces the grid with one file. When data rows exist, EmesO(30, 1) must return True first.
    ''' DataF_Select(1, ...) fills Dfs; the rows are cleared and the first file is loaded.
    ''' FN_Rfile_Set with mode 1 makes that file the only one read, and the cursor goes to the new
    ''' row at the end.
    ''' </summary>
    Private Sub TSMI_Read_Click(sender As Object, e As EventArgs) Handles TSMI_Read.Click
        Dim File_name As String = ""
        F_loadinit = True
        If DataGridView1.RowCount > 1 Then
            Dim Fret As Boolean = EmesO(30, 1)
            If Fret = False Then
                F_loadinit = False
                Exit Sub
            End If
        End If
        Dim Dfs() As String = Nothing
        Dim FlgF As Boolean
        FlgF = DataF_Select(1, Dfs, File_name)
        If FlgF And IsArray(Dfs) Then
            DataGridView1.Rows.Clear()
            SB_Pbox(0)
            DataF_RedSet(Dfs(0))
            SB_Pbox(1)
            FN_Rfile_Set(Dfs(0), 1)
            FRW_PFname = Dfs(0)
            ' Example: 12 loaded rows plus the new row give Count 13, so the cursor goes to row
            ' 12, the empty new row.
            BF_Rowp = DataGridView1.Rows.Count
            If MV_kigf Then
                DataGridView1.CurrentCell = DataGridView1(MV_kigp, BF_Rowp - 1)
            Else
                DataGridView1.CurrentCell = DataGridView1(MV_keip, BF_Rowp - 1)
            End If
            LB_Fname.Text = FRW_Fname
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Like TSMI_Read_Click but for several files picked with DataF_Select mode 2. The list is
    ''' reset with mode 1 and an empty name, then each file's rows are loaded in order and the file
    ''' is appended with mode 0. FRW_PFname keeps the first file.
    ''' </summary>
    Private Sub TSMI_Read_s_Click(sender As Object, e As EventArgs) Handles TSMI_Read_s.Click
        Dim File_name As String = ""
        F_loadinit = True
        If DataGridView1.RowCount > 1 Then
            Dim Fret As Boolean = EmesO(30, 1)
            If Fret = False Then
                F_loadinit = False
                Exit Sub
            End If
        End If
        Dim Dfs() As String = Nothing
        Dim FlgF As Boolean
        FlgF = DataF_Select(2, Dfs, File_name)
        If FlgF And IsArray(Dfs) Then
            DataGridView1.Rows.Clear()
            SB_Pbox(0)
            FRW_PFname = Dfs(0)
            FN_Rfile_Set("", 1)
            For ix As Integer = 0 To Dfs.Length - 1
                DataF_RedSet(Dfs(ix))
                FN_Rfile_Set(Dfs(ix), 0)
            Next
            SB_Pbox(1)
            BF_Rowp = DataGridView1.Rows.Count
            If MV_kigf = True Then
                DataGridView1.CurrentCell = DataGridView1(MV_kigp, BF_Rowp - 1)
            Else
                DataGridView1.CurrentCell = DataGridView1(MV_keip, BF_Rowp - 1)
            End If
            LB_Fname.Text = FRW_Fname
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Appends one file's rows without clearing the grid or asking. FN_Rfile_chk must return True
    ''' for the name; otherwise a message reports that it is already read. The cursor moves to the
    ''' new row at the end either way.
    ''' </summary>
    Private Sub TSMI_Read_add_Click(sender As Object, e As EventArgs) Handles TSMI_Read_add.Click
        Dim File_name As String = ""
        F_loadinit = True
        Dim Dfs() As String = Nothing
        Dim FlgF As Boolean
        FlgF = DataF_Select(3, Dfs, File_name)
        If FlgF And IsArray(Dfs) Then
            If FN_Rfile_chk(Dfs(0)) = True Then
                SB_Pbox(0)
                DataF_RedSet(Dfs(0))
                FN_Rfile_Set(Dfs(0), 0)
                SB_Pbox(1)
            Else
                MsgBox(File_name & "このファイルは既に読み込まれてます！", MsgBoxStyle.Question, "エラー")
            End If
            BF_Rowp = DataGridView1.Rows.Count
            If MV_kigf = True Then
                DataGridView1.CurrentCell = DataGridView1(MV_kigp, BF_Rowp - 1)
            Else
                DataGridView1.CurrentCell = DataGridView1(MV_keip, BF_Rowp - 1)
            End If
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Overwrites the current file. It needs user registration (FU_SVRegC) and a loaded file name,
    ''' or EmesO reports a message. When several files were read, it asks first, because the
    ''' combined rows all go into the one displayed file. After writing, Rfile_ct becomes 1.
    ''' </summary>
    Private Sub TSMI_WriteOver_Click(sender As Object, e As EventArgs) Handles TSMI_WriteOver.Click
        If FU_SVRegC() = False Then Exit Sub
        F_loadinit = True
        If FRW_PFname = "" Then
            EmesO(26, 0)
        ElseIf Rfile_ct > 1 Then
            Dim res As Microsoft.VisualBasic.MsgBoxResult = MsgBox("複数のファイルが読み込まれてます。　表示されている" & vbCrLf &
                    FRW_Fname & vbCrLf &
                    "このファイル名に上書きしても良いですか?" & vbCrLf &
                    "別のファイル名で保存する場合は、" & vbCrLf &
                    "[名前を付けて保存]を使用してください。",
                         MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "")
            If res = vbYes Then
                DataF_Write(FRW_PFname, FRW_Path, FRW_Fname)
                Rfile_ct = 1
            End If
        Else
            DataF_Write(FRW_PFname, FRW_Path, FRW_Fname)
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Gate for saving: passes when Module1.UserFlg, set in Load from FU_UiPw_Chk, is True;
    ''' otherwise it shows a message through EmesO and returns False.
    ''' </summary>
    Private Function FU_SVRegC() As Boolean
        If Module1.UserFlg Then Return True
        Module1.EmesO(59, 0)
        Return False
    End Function
    ''' <summary>
    ''' Save-as: needs registration and at least one data row. It builds a suggested name, lets
    ''' DataF_WriteSel write the file and, on success, records the name with FN_Rfile_Set mode 0 and
    ''' shows FRW_Fname in the label.
    ''' </summary>
    Private Sub TSMI_WriteNew_Click(sender As Object, e As EventArgs) Handles TSMI_WriteNew.Click
        If FU_SVRegC() = False Then Exit Sub
        Dim ret As Boolean
        Dim File_name As String = ""
        F_loadinit = True
        ' RowCount of 1 or less means only the new row exists.
        If DataGridView1.RowCount <= 1 Then
            EmesO(26, 0)
        Else
            If FRW_Fname <> "" Then
                '既存ファイルに連番を付けた書式のファイル名の初期表示値を作る
                Dim inx = FRW_Fname.IndexOf("_")
                If inx >= 0 Then
                    Dim fns() As String = FRW_Fname.Split(".")
                    Dim fns1() As String = fns(0).Split("_")
                    Dim wk01 As Integer
                    If fns1.Length > 1 AndAlso Integer.TryParse(fns1(1), wk01) Then
                        wk01 += 1
                        File_name = fns1(0) & "_" & wk01.ToString("D") & ".ksd"
                    Else
                        File_name = (FRW_Fname.Replace(".", "1."))
                    End If
                Else
                    File_name = (FRW_Fname.Replace(".", "_1."))
                End If
            ElseIf TDjyhf AndAlso Not String.IsNullOrEmpty(TDjyh.jyh(1)) Then
                File_name = TDjyh.jyh(1).Trim + ".ksd"
            End If
            ret = DataF_WriteSel(File_name)
            If ret = True Then
                FN_Rfile_Set(File_name, 0)
                LB_Fname.Text = FRW_Fname
            End If
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Opens Form2 modally when both environment flags hold. Before that, LAST_lpp and DGV_dc are
    ''' set to the number of data rows, which is Rows.Count minus the new row.
    ''' </summary>
    Private Sub TSMI_FormInp_Click(sender As Object, e As EventArgs) Handles TSMI_formInp.Click
        F_loadinit = True
        If US_Envf And US_Ksf Then
            LAST_lpp = DataGridView1.Rows.Count - 1
            DGV_dc = LAST_lpp
            Dim frm As New Form2
            frm.ShowDialog(Me)
            frm.Dispose()
        Else
            EmesO(6, -1)
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' The print dialog opens only when IP_datac(32) returns True.
    ''' </summary>
    Private Sub TSMI_Pr_inp_Click(sender As Object, e As EventArgs) Handles TSMI_Pr_inp.Click
        F_loadinit = True
        If IP_datac(32) Then
            Dim frm As New Form_Print1
            frm.ShowDialog(Me)
            frm.Dispose()
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Opens Form_Jkeisan when the environment flags hold and FU_Data_UsChek finds at least one
    ''' complete row.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        F_loadinit = True
        If US_Envf And US_Ksf Then
            If FU_Data_UsChek() Then
                Dim frm As New Form_Jkeisan
                frm.ShowDialog(Me)
                frm.Dispose()
            End If
        Else
            EmesO(6, -1)
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Recomputes the material columns for every data row whose diameter, size and count are all
    ''' filled. It calls Keisan_dvginp with them in the same order that CellValidating uses, then
    ''' reports the row count and the number of recomputed rows. Example: 10 data rows with 7
    ''' complete give the counts 10 and 7.
    ''' </summary>
    Private Sub TSM_TzSaikeisan_Click(sender As Object, e As EventArgs) Handles TSM_TzSaikeisan.Click
        F_loadinit = True
        If US_Envf And US_Ksf Then
            If FU_Data_UsChek() Then
                Dim Dgvp As DataGridView = DataGridView1
                Dim Dcel, Ksiz, Khns As String
                Dim Dwkm As Integer = 0
                ' FU_Data_UsChek has just set LAST_lpp to the number of data rows, so this loop
                ' stops before the new row.
                For ix As Integer = 0 To LAST_lpp - 1
                    Ksiz = ""
                    Dcel = ""
                    Khns = ""
                    With Dgvp.Rows(ix)
                        ' A blank or missing value leaves the variable at "", and such a row is
                        ' skipped.
                        If .Cells("Ckei").Value <> Nothing And .Cells("Ckei").Value <> "" Then
                            Ksiz = .Cells("Ckei").Value.ToString.Trim
                        End If
                        If .Cells("Csiz").Value <> Nothing And .Cells("Csiz").Value <> "" Then
                            Dcel = .Cells("Csiz").Value.ToString.Trim
                        End If
                        If .Cells("Chns").Value <> Nothing And .Cells("Chns").Value <> "" Then
                            Khns = .Cells("Chns").Value.ToString.Trim
                        End If
                        If Ksiz <> "" And Dcel <> "" And Khns <> "" Then
                            '実寸の計算
                            Dwkm += 1
                            Keisan_dvginp(ix, Ksiz, Dcel, Khns)
                        End If
                    End With
                Next
                MsgBox("取り材の再計算を終了" & vbCrLf &
                       "データの件数 : " & LAST_lpp & vbCrLf &
                       "再計算の件数 : " & Dwkm, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "確認メッセージ")
            End If
        Else
            EmesO(6, -1)
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Same gate as the other calculation menus, then opens Form_MeisMake.
    ''' </summary>
    Private Sub TSM_MeisMak_Click(sender As Object, e As EventArgs) Handles TSM_MeisMak.Click
        F_loadinit = True
        If US_Envf And US_Ksf Then
            If FU_Data_UsChek() Then
                Dim frm As New Form_MeisMake
                frm.ShowDialog(Me)
                frm.Dispose()
            End If
        Else
            EmesO(6, -1)
        End If
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Runs without F_loadinit. After the settings dialog closes, the category check box is enabled
    ''' when the settings now allow it.
    ''' </summary>
    Private Sub 使用環境設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 使用環境設定ToolStripMenuItem.Click
        Dim frm As New Form3
        frm.ShowDialog(Me)
        frm.Dispose()
        If US_Envf AndAlso (ED_envd.Scls And US_EnvBunf) Then
            CB_M_buninp.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' F_loadinit is held while the modal dialog is open, so focus and selection events from it are
    ''' ignored.
    ''' </summary>
    Private Sub TSM_Help_Ureg_Click(sender As Object, e As EventArgs) Handles TSM_Help_Ureg.Click
        F_loadinit = True
        Dim frm As New Form_Ureg
        frm.ShowDialog(Me)
        frm.Dispose()
        F_loadinit = False
    End Sub
    Private Sub TSM_help_Ver_Click(sender As Object, e As EventArgs) Handles TSM_help_Ver.Click
        F_loadinit = True
        Dim frm As New Form_verinf
        frm.ShowDialog(Me)
        frm.Dispose()
        F_loadinit = False
    End Sub
    ''' <summary>
    ''' Exit from the menu. With data rows it asks through EmesO(31, 1), and a True result sets
    ''' F_Endflg, which lets FormClosing allow the close. On No, BF_Movf is cleared again.
    ''' </summary>
    Private Sub TSM_AppEnd_Click(sender As Object, e As EventArgs) Handles TSM_AppEnd.Click
        Dim ret As Boolean
        BF_Movf = True
        If DataGridView1.RowCount > 1 Then
            ret = EmesO(31, 1)
            If ret = True Then
                F_loadinit = True
                F_Endflg = True
                Me.Close()
            Else
                BF_Movf = False
            End If
        Else
            F_loadinit = True
            F_Endflg = True
            Me.Close()
        End If
    End Sub
#Region "チェック関数"


    ''' <summary>
    ''' Returns True if any row, the new row included, has diameter, size, count and Ctz1 all
    ''' filled. It sets the shared LAST_lpp to the number of data rows, which its callers then use.
    ''' With no data rows, or with no complete row, it shows a message through EmesO and returns
    ''' False. Example: 3 data rows give LAST_lpp 3, and rows 0 to 3 are scanned.
    ''' </summary>
    Private Function FU_Data_UsChek() As Boolean
        Dim Dgvp As DataGridView = DataGridView1
        Dim Dgvpr As DataGridViewRow
        Dim DataUse As Boolean = False

        LAST_lpp = Dgvp.Rows.Count - 1
        If LAST_lpp < 1 Then
            EmesO(32, 0)
        Else
            For ix As Integer = 0 To LAST_lpp
                Dgvpr = Dgvp.Rows(ix)
                If (Dgvpr.Cells("Ckei").Value <> Nothing And Dgvpr.Cells("Ckei").Value <> "") _
                 AndAlso (Dgvpr.Cells("Csiz").Value <> Nothing And Dgvpr.Cells("Csiz").Value <> "") _
                 AndAlso (Dgvpr.Cells("Chns").Value <> Nothing And Dgvpr.Cells("Chns").Value <> "") _
                 AndAlso (Dgvpr.Cells("Ctz1").Value <> Nothing And Dgvpr.Cells("Ctz1").Value <> "") Then
                    DataUse = True
                    Exit For
                End If
                Dgvpr = Nothing
            Next
            If DataUse = False Then
                EmesO(33, 0)
            End If
        End If
        Return DataUse
    End Function
    ''' <summary>
    ''' Any close that does not come through the exit menu, including the window's close box, is
    ''' refused with a message.
    ''' </summary>
    Private Sub mainapp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' まずチェックして
        If F_Endflg = False Then
            MsgBox("メニューの[終了]から終わらせてください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "終了操作の確認")
            ' フォーム終了をキャンセル(フォームを閉じない)
            e.Cancel = True
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Sets up paths, header colours and the scroll bar hook, then reads the settings through
    ''' D_EmesR, D_R1 and D_R_Envd, caches the column indexes and applies the check box states. The
    ''' cursor goes to the first input column, and only then are F_loadinit and BF_Movf cleared, so
    ''' grid events from all of this are ignored.
    ''' </summary>
    Private Sub mainapp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        App_Path = GetExecutingAssembly().Location
        Root_dir = Path.GetPathRoot(App_Path)
        ' カレントディレクトリを取得して終わりに\がなければ追加
        S_Crir = IO.Directory.GetCurrentDirectory()
        ' The trailing backslash lets file names be appended straight to S_Crir.
        If S_Crir.EndsWith("\") = False Then S_Crir = S_Crir & "\"
        TDjyh.Initialize()
        DataGridView1.RowHeadersWidth = 50

        ' Header cell colours take effect only with header visual styles off, so this must come
        ' before the colouring below.
        DataGridView1.EnableHeadersVisualStyles = False
        Dim Colst As New DataGridViewCellStyle
        Colst.BackColor = Color.Orange
        Dim ColNm As String
        For ix = 1 To 6
            ColNm = "Ctz" & ix.ToString("D1")
            DataGridView1.Columns(ColNm).HeaderCell.Style = Colst
        Next
        DataGridView1.Columns("Cjyur").HeaderCell.Style.BackColor = Color.LightPink
        DataGridView1.Rows.Clear()
        DGV_dc = DataGridView1.RowCount
        ' VScrollBar を取得する
        For Each Ctrl As Control In DataGridView1.Controls
            If TypeOf Ctrl Is VScrollBar Then
                vsBar = CType(Ctrl, VScrollBar)
                AddHandler vsBar.VisibleChanged, New EventHandler(AddressOf vsBar_VisibleChanged)
            End If
        Next
        vsBar.Show()

        D_EmesR()
        D_R1()
        D_R_Envd()
        ' FU_SVRegC reads UserFlg before any save.
        UserFlg = FU_UiPw_Chk()
        With DataGridView1
            MV_kigp = .Columns("Ckig").Index
            MV_keip = .Columns("Ckei").Index
            MV_sizp = .Columns("Csiz").Index
            MV_hnsp = .Columns("Chns").Index
            MV_tz1p = .Columns("Ctz1").Index
            MV_tz6p = .Columns("Ctz6").Index
            MV_jyrp = .Columns("Cjyur").Index
            MV_bunp = .Columns("Cbun").Index
        End With
        ' Without US_Envf, both check boxes are forced off and disabled, so the mark and category
        ' columns stay read-only.
        If US_Envf Then
            CB_M_Kiginp.Checked = ED_envd.KGinp
            CB_M_Kiginp.Enabled = True
            If ED_envd.Scls And US_EnvBunf Then
                CB_M_buninp.Checked = ED_envd.Scls
                CB_M_buninp.Enabled = True
            Else
                CB_M_buninp.Checked = False
                CB_M_buninp.Enabled = False
            End If
            ' The check box handlers returned early under F_loadinit, so the flags are copied from
            ' the boxes here.
            MV_kigf = CB_M_Kiginp.Checked
            MV_bunf = CB_M_buninp.Checked
        Else
            CB_M_Kiginp.Checked = False
            CB_M_buninp.Checked = False
            CB_M_Kiginp.Enabled = False
            CB_M_buninp.Enabled = False
        End If
        FN_Rfile_Set("", 1)
        If MV_kigf Then
            DataGridView1.CurrentCell = DataGridView1(MV_kigp, 0)
        Else
            DataGridView1.CurrentCell = DataGridView1(MV_keip, 0)
        End If
        F_loadinit = False
        BF_Movf = False
    End Sub
    ''' <summary>
    ''' Runs once the form is visible. It shows a setup reminder until ED_envd.MPL_ptyp is set, and
    ''' a warning when either environment flag is missing.
    ''' </summary>
    Private Sub mainapp_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If Not ED_envd.MPL_ptyp Then
            MsgBox("利用を始める前に、[使用環境設定]を実行して、" & vbCrLf &
                   "利用者の使用環境に合った設定を行って[登録]を" &
                   "実行してください。" & vbCrLf &
                   "このメッセージは１度[登録]を実行するまで起動時に表示されます。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "使用環境p設定の初期設定確認")
        End If
        If Not US_Envf OrElse Not US_Ksf Then
            MsgBox("切寸処理を実行するために必要なファイルが有りません！" & vbCrLf &
                   "このままで使用した場合の動作は保証しかねます。" & vbCrLf &
                   "終了して環境を整えてから使用してください。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "システムエラー")
        End If
    End Sub
#Region "DataGridView1_イベント"

    Private Sub vsBar_VisibleChanged(sender As Object, e As EventArgs)
        ' Whenever the grid hides its vertical scroll bar, it is put back at the right edge, 2
        ' pixels shorter than the client area, and shown again. The bar therefore stays visible
        ' for any row count. Under Mono, whose DataGridView hides the bar again on every paint,
        ' showing it again would repaint without end and starve the window's input, so there it
        ' is left hidden.
        If vsBar.Visible = False AndAlso Not US_Mono Then
            ' データの行数によってスクロールバーが隠れて出てしまうことも考慮してみる
            Const BorderWidth As Integer = 2
            vsBar.Location = New Point(DataGridView1.ClientRectangle.Width - vsBar.Width, 0)
            vsBar.Size = New Size(vsBar.Width, DataGridView1.ClientRectangle.Height - BorderWidth)
            vsBar.Show()
        End If
    End Sub

    ''' <summary>
    ''' Asks before a row is deleted, showing its 1-based number; No cancels the deletion.
    ''' </summary>
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        Dim rt As MsgBoxResult
        rt = MsgBox("本当にこの行(" & e.Row.Index + 1 & ")のデータを削除しても良いですか？", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "データ削除の確認")
        If rt = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Under a load or a marked move it only syncs Dagv_Pold and Dagv_Pnew to the row entered.
    ''' Otherwise it turns the IME off for the numeric columns (Ckei through Chns, and Cbun) and
    ''' commits any pending edit. Entering a computed Ctz or Cjy column raises BF_Movf, so leaving
    ''' that read-only cell is not validated.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If (F_loadinit = True) Or (BF_Movf = True) Then
            Dagv_Pnew = e.RowIndex
            Dagv_Pold = Dagv_Pnew
            Exit Sub
        End If
        Dim ColNam As String = DataGridView1.CurrentCell.OwningColumn.Name
        Dim Ccp, Crp As Integer
        Ccp = e.ColumnIndex
        Crp = e.RowIndex
        If (Ccp >= MV_keip And Ccp <= MV_hnsp) OrElse Ccp = MV_bunp Then
            DataGridView1.ImeMode = ImeMode.Disable
        End If
        CType(sender, DataGridView).EndEdit()
        Dagv_Pold = Crp
        If ColNam.StartsWith("Ctz", StringComparison.Ordinal) Or ColNam.StartsWith("Cjy", StringComparison.Ordinal) Then
            BF_Movf = True
        End If
    End Sub

    ''' <summary>
    ''' Runs as the cursor leaves a cell, and sets e.Cancel to keep it there. Unedited cells get
    ''' only a row-completeness check on Up/Down or on Enter from the last input column. Edited
    ''' cells are checked as numbers or as a category and then trigger the material calculation for
    ''' their row.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
                                             Handles DataGridView1.CellValidating
        Dim Dgvp As DataGridView = CType(sender, DataGridView)
        ' Mono's grid never reports a dirty cell, so an edit is also told by the edited value
        ' differing from the stored one.
        Dagv_Mode = Dgvp.IsCurrentCellDirty OrElse (Dgvp.IsCurrentCellInEditMode AndAlso CStr(e.FormattedValue) <> CStr(Dgvp(e.ColumnIndex, e.RowIndex).Value))
        ' Clearing BF_Movf here makes it a one-shot skip: raising it before a move made in code
        ' covers exactly the next validation.
        If (F_loadinit = True) Or (BF_Movf = True) Or Dag_SCf = True Then
            BF_Movf = False
            Exit Sub
        End If
        ' MV_OKf stays True until the end, so a LostFocus raised while a message box from this
        ' method is open does not set BF_Movf.
        MV_OKf = True
        Dim ColNam As String = DataGridView1.CurrentCell.OwningColumn.Name
        Dim Sd_bun, Scel, Ssiz, Shns As String
        Dim Strv As String = CType(e.FormattedValue, String)
        BF_Rowp = e.RowIndex
        BF_Celp = e.ColumnIndex
        Dagv_Pold = e.RowIndex
        ' NewRowIndex is the index of the trailing new row; SelectionChanged compares it with
        ' Dagv_Pold.
        Dagv_Pnew = Dgvp.NewRowIndex
        ' Ctz1 to Ctz6 and Cjyur are read-only computed cells, so validation stops here.
        If BF_Celp >= MV_tz1p And BF_Celp <= MV_jyrp Then
            Exit Sub '取り材の項目ならば抜ける
        End If
        ' EditedFormattedValue includes the not yet committed text of the cell being left. Ssiz,
        ' Shns and Scel hold, in order, the diameter, cut size and count text.
        With Dgvp.Rows(BF_Rowp)
            Ssiz = CType(.Cells("Ckei").EditedFormattedValue, String)
            Shns = CType(.Cells("Csiz").EditedFormattedValue, String)
            Scel = CType(.Cells("Chns").EditedFormattedValue, String)
            Sd_bun = CType(.Cells("Cbun").EditedFormattedValue, String)
        End With


        If Dagv_Mode = False Then
            If MV_Kupdw = False Then
                ' Example: Enter (E) on Chns with category input off makes the condition True, so
                ' the row is checked; any other unedited move that is not Up/Down jumps straight
                ' to Umove_Ok.
                If (Dagv_Keym = "E" And ((MV_bunf = False And ColNam = "Chns") OrElse (MV_bunf = True And ColNam = "Cbun"))) = False Then
                    GoTo Umove_Ok
                End If
            End If

            ' Refuses the move when the row is only partly filled; see CelMove_UpDw_chk.
            e.Cancel = CelMove_UpDw_chk(BF_Rowp, Ssiz, Shns, Scel, Sd_bun)
Umove_Ok:
            ' After Delete blanked a diameter, size or count cell, the materials are cleared again
            ' once the empty cell is left.
            If String.IsNullOrEmpty(Strv) Then
                If Dagv_Delet AndAlso (ColNam = "Ckei" OrElse ColNam = "Csiz" OrElse ColNam = "Chns") Then
                    SB_DataUsCC(BF_Rowp)
                    Dagv_Delet = False
                End If
            End If
        Else
            ' Edited cell: Up/Down still checks row completeness first, and a refusal there blocks
            ' the value checks unless the category rule below applies.
            If MV_Kupdw Then
                e.Cancel = CelMove_UpDw_chk(BF_Rowp, Ssiz, Shns, Scel, Sd_bun)
            End If

            ' With category input on, any non-empty value is checked even when the move was
            ' already refused.
            If (e.Cancel = False And Dagv_Mode) Or (MV_bunf And e.FormattedValue <> "") Then
                Select Case ColNam
                    ' Mark text is accepted as typed; DgvTextc_KeyPress has already limited its
                    ' characters.
                    Case "Ckig"
                        Exit Select
                    Case "Cbun"
                        If Not String.IsNullOrEmpty(Strv) Then
                            ' DgvTextc_KeyPress lets only the digits 1 to 5 into this one-character
                            ' column, but pasted text passes no key filter: it is refused as no
                            ' number (10) or, past 5, as a category not in use (8).
                            Dim ix1 As Integer
                            If Not Integer.TryParse(Strv, ix1) Then
                                EmesO(10, 0)
                                e.Cancel = True
                            ElseIf ix1 > 5 OrElse Not ED_envd.Sclisf(ix1) Then
                                EmesO(8, 0)
                                e.Cancel = True
                            End If
                        End If
                    Case Else
                        Dim ix1 As Integer
                        ' Numeric columns: an integer is passed to DT_Chk1 for its column. If
                        ' accepted, the row's materials are recalculated when both environment
                        ' flags hold; if refused, the cursor stays. Non-numeric text is refused
                        ' with a message, and an empty cell is accepted without any recalculation.
                        If Integer.TryParse(e.FormattedValue, ix1) Then
                            If DT_Chk1(ix1, ColNam) Then
                                If US_Envf And US_Ksf Then
                                    Keisan_dvginp(BF_Rowp, Ssiz, Shns, Scel)
                                Else
                                    EmesO(6, -1)
                                End If
                            Else
                                e.Cancel = True
                            End If
                        Else
                            If Strv <> "" Then
                                EmesO(10, 0)
                                e.Cancel = True
                            End If
                        End If
                End Select
            End If
        End If
        MV_OKf = False
    End Sub

    ''' <summary>
    ''' Returns True to keep the cursor in the row. With diameter, size and count all empty, the
    ''' materials are cleared, and the move is refused only when category input is on and a category
    ''' is filled. With some but not all of them filled, the row gets an ErrorText, which
    ''' CellEndEdit clears, and the move is refused. Example: "13", "" and "2" are refused.
    ''' </summary>
    Private Function CelMove_UpDw_chk(Prowp As Integer, Pkei As String, Psiz As String, Phns As String, Pbun As String) As Boolean
        Dim rtll As Boolean = False
        If Pkei = "" And Psiz = "" And Phns = "" Then '全て空の場合
            Cel_TZ_clear(Prowp)
            If (MV_bunf And Pbun <> "") Then
                EmesO(19, 0)
                rtll = True
            End If
        ElseIf Pkei = "" OrElse Psiz = "" OrElse Phns = "" Then '一部だけ入っている場合
            DataGridView1.Rows(Prowp).ErrorText = "径・切寸法・本数が全て入力されていません。"
            EmesO(19, 0)
            rtll = True
        End If
        Return rtll
    End Function

    ''' <summary>
    ''' For a data row (any index below the new row), blanks Ctz1 to Ctz6 and the weight column when
    ''' Ctz1 shows text. The loop relies on the material columns being contiguous.
    ''' </summary>
    Private Sub SB_DataUsCC(Prpoi As Integer)
        Dim Dgvp As DataGridView = DataGridView1
        If Prpoi < Dgvp.RowCount - 1 Then
            Dim SWp As String = Dgvp.Rows(Prpoi).Cells(MV_tz1p).EditedFormattedValue
            If Not String.IsNullOrEmpty(SWp) Then
                For ix As Integer = MV_tz1p To MV_tz6p
                    Dgvp.Rows(Prpoi).Cells(ix).Value = ""
                Next
                Dgvp.Rows(Prpoi).Cells(MV_jyrp).Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ending an edit clears the one-shot skip and the row's completeness error from
    ''' CelMove_UpDw_chk.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        BF_Movf = False
        DataGridView1.Rows(e.RowIndex).ErrorText = ""
    End Sub
    ''' <summary>
    ''' When the count cell changes during a Left/Right key, BF_Movf is raised so that the next
    ''' CellValidating is skipped. The index checks exclude header cells.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If F_loadinit OrElse BF_Movf OrElse Dag_SCf Then Exit Sub
        Dim Crpoint, Cripoit As Integer

        Dim Dgvp As DataGridView = CType(sender, DataGridView)
        Crpoint = e.RowIndex
        Cripoit = e.ColumnIndex
        If (Crpoint >= 0 And Cripoit >= 0) Then
            If Dgvp.Columns(Cripoit).Name = "Chns" And MV_Klfrt Then
                BF_Movf = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one text editing control, so each handler is removed before it is added. A
    ''' delegate with the same method and target matches, so the control ends up with exactly one
    ''' subscription. Dgv_Ecnm is updated for every text column.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim Dgvp As DataGridView = CType(sender, DataGridView)
            Dim dtxc As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            Dgv_Ecnm = Dgvp.CurrentCell.OwningColumn.Name
            Dim chkbl As Boolean = False
            Select Case Dgv_Ecnm
                Case "Ckei", "Csiz", "Chns"
                    chkbl = True
                Case "Ckig"
                    If MV_kigf Then
                        chkbl = True
                    End If
                Case "Cbun"
                    If MV_bunf Then
                        chkbl = True
                    End If
            End Select

            If chkbl Then
                RemoveHandler dtxc.KeyPress, New KeyPressEventHandler(AddressOf DgvTextc_KeyPress)
                RemoveHandler dtxc.PreviewKeyDown, New PreviewKeyDownEventHandler(AddressOf DgvTextc_PreviewKeyDown)
                AddHandler dtxc.KeyPress, New KeyPressEventHandler(AddressOf DgvTextc_KeyPress)
                AddHandler dtxc.PreviewKeyDown, New PreviewKeyDownEventHandler(AddressOf DgvTextc_PreviewKeyDown)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter is marked handled so that the grid makes no move of its own; KeyPress and
    ''' SelectionChanged move the cursor instead. Right and Tab from Chns go only to Cbun, when it
    ''' is on. Left and Shift+Tab from Cbun jump back to Chns past the computed columns, and from
    ''' Ckei they are blocked while Ckig is read-only. Delete blanks the cell, and Shift+End and
    ''' Shift+Home are swallowed.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        Dim ColNam As String
        Dim Crp, Ccp As Integer
        Dim Dgvp As DataGridView = CType(sender, DataGridView)
        ColNam = Dgvp.CurrentCell.OwningColumn.Name
        Crp = Dgvp.CurrentRow.Index
        Ccp = Dgvp.CurrentCell.ColumnIndex
        If e.KeyCode = Keys.Enter Then
            If Dgvp.IsCurrentCellInEditMode Then
            Else
                ' Enter on a cell that was not edited moves on by KeyPress's rule. Mono raises no
                ' CellValidating for leaving that cell, which would clear the last edit's Dagv_Mode
                ' (else SelectionChanged steps back a line as after a committed edit), so it is
                ' cleared here.
                Dagv_Mode = False
                If Not Dgvp.CurrentRow.IsNewRow Then
                    ' Above the new row, Mono's grid also moves the cursor down although Handled is
                    ' set. BF_Movf keeps the grid handlers from acting on that move; SelectionChanged
                    ' puts the cursor back on this cell and clears BF_Movf (else the next value
                    ' typed goes unchecked), for KeyPress to move on from here. The new row has no
                    ' line below, so the grid makes no move there.
                    BF_Movf = True
                    Dagv_Entc = Dgvp.CurrentCell
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.ShiftKey Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Right Then
            If ColNam = "Chns" Then
                e.Handled = True
                If MV_bunf Then
                    Dgvp.CurrentCell = DataGridView1(MV_bunp, Crp)
                End If
            End If
        ElseIf e.KeyCode = Keys.Left Then
            If ColNam = "Cbun" Then
                e.Handled = True
                Dgvp.CurrentCell = Dgvp(MV_hnsp, Crp)
            ElseIf ColNam = "Ckei" And Not MV_kigf Then
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Tab Then
            If e.Shift Then
                If ColNam = "Cbun" Then
                    e.Handled = True
                    Dgvp.CurrentCell = Dgvp(MV_hnsp, Crp)
                ElseIf ColNam = "Ckei" And Not MV_kigf Then
                    e.Handled = True
                End If
            Else
                If ColNam = "Chns" Then
                    e.Handled = True
                    If MV_bunf Then
                        Dgvp.CurrentCell = DataGridView1(MV_bunp, Crp)
                    End If
                ElseIf ColNam = "Cbun" Then
                    e.Handled = True
                End If
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            Dim x As String = CType(Dgvp.Rows(Crp).Cells(ColNam).Value, String)
            Dgvp.Rows(Crp).Cells(ColNam).Value = ""
            ' Example: deleting a count of "3" clears the materials; a count that was exactly ""
            ' does not. In VB, Nothing compares equal to "", so the Is Nothing test covers a cell
            ' that never had a value.
            If Ccp = MV_keip OrElse Ccp = MV_sizp OrElse (Ccp = MV_hnsp And (x <> "" OrElse x Is Nothing)) Then
                SB_DataUsCC(Crp)
                Dagv_Delet = True
            End If
        ElseIf (e.KeyCode = Keys.End Or e.KeyCode = Keys.Home) AndAlso e.Shift Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Gets keys both from the grid, through Handles, and from the editing control, through
    ''' AddHandler, and always reads the position from DataGridView1. Enter moves right to the
    ''' count, then to the category when it is on. It moves to the next line only from an unedited
    ''' row whose weight already shows, and leaves moves after an edit to SelectionChanged. Other
    ''' characters are filtered by the column in Dgv_Ecnm.
    ''' </summary>
    Private Sub DgvTextc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        Dim Dgvp As DataGridView = DataGridView1
        Dim Kstr As String
        Kstr = ""

        Dim Crp, Ccp As Integer
        Dim CdF As Boolean

        'EventsでなくHandlesでイベント適用する場合にsender引数からDGVオブジェクト取得
        If sender.GetType.Equals(GetType(DataGridView)) Then
            'DGV上で発生したKeyPressイベント

        ElseIf sender.GetType.Equals(GetType(DataGridViewTextBoxEditingControl)) Then
            'DGV上で表示されたTextBoxで発生したKeyPressイベント

        End If
        Crp = Dgvp.CurrentRow.Index
        Ccp = Dgvp.CurrentCell.ColumnIndex

        CdF = Dgvp.IsCurrentCellDirty
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            ' Example: Enter on Ckei moves to Csiz, and on Csiz it moves to Chns.
            If Ccp < MV_hnsp Then
                DataGridView1.CurrentCell = DataGridView1(Ccp + 1, Crp)
            ElseIf Ccp = MV_hnsp And MV_bunf Then
                DataGridView1.CurrentCell = DataGridView1(MV_bunp, Crp)
            ElseIf (Ccp = MV_hnsp And MV_bunf = False) OrElse Ccp = MV_bunp Then
                ' Excluding the new row ensures that the row Crp + 1 exists.
                If Crp < Dgvp.Rows.Count - 1 Then
                    Dim SWP As String = CType(Dgvp.Rows(Crp).Cells(MV_jyrp).Value, String)
                    If CdF = False And Not String.IsNullOrEmpty(SWP) Then
                        'MV_hnsp入力有り無し、修正なし New行なし&Edit_rowデータあり 
                        Dim kig_p As Integer = MV_kigp
                        If CB_M_Kiginp.Checked = False Then kig_p = MV_keip
                        Dgvp.CurrentCell = Dgvp.Rows(Crp + 1).Cells(kig_p)
                    End If
                End If
                BF_Movf = False
            End If
        ElseIf e.KeyChar = ControlChars.Tab Then
            e.Handled = True
            If DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).Name = "Ctz1" Then
                If CB_M_buninp.Checked = True Then
                    DataGridView1.CurrentCell = DataGridView1(MV_bunp, Crp)
                Else
                    DataGridView1.CurrentCell = DataGridView1(MV_hnsp, Crp)
                End If
            End If
        Else
            Dim ix As Integer
            Select Case Dgv_Ecnm
                Case "Ckig" '記号入力
                    ' The mark column accepts only characters that the pattern allows, plus
                    ' Backspace.
                    If System.Text.RegularExpressions.Regex.IsMatch(e.KeyChar, "^[0-9a-zA-Z-_ ]+$") OrElse e.KeyChar = ControlChars.Back Then
                        Exit Select
                    Else
                        e.Handled = True
                    End If
                Case "Cbun" '分類入力
                    ' Only 1 to 5 and Backspace pass, and a digit also needs Sclisf to be True for
                    ' it. Example: "3" is dropped when Sclisf(3) is False.
                    If e.KeyChar < "1"c OrElse "5"c < e.KeyChar Then
                        If e.KeyChar = ControlChars.Back Then

                        Else
                            e.Handled = True
                            Exit Sub
                        End If
                    End If
                    If e.KeyChar >= "1"c And e.KeyChar <= "5"c Then
                        ix = Integer.Parse(e.KeyChar.ToString)
                        If Not ED_envd.Sclisf(ix) Then
                            e.Handled = True
                        End If
                    End If
                ' Digits and Backspace only, so signs and decimal points never reach
                ' CellValidating by typing.
                Case "Ckei", "Csiz", "Chns" '径、切寸法、本数入力
                    If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
                        If e.KeyChar = ControlChars.Back Then
                        Else
                            e.Handled = True
                        End If
                    End If
            End Select

        End If

    End Sub
    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        If e.KeyChar = ControlChars.Cr Then
        End If
    End Sub

    Private Sub DataGridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDown
        ' A click moves the cursor with no key, so SelectionChanged must not take its move for the
        ' last key's, such as Enter's move to the next line.
        Dagv_Keym = ""
    End Sub

    ''' <summary>
    ''' A click on a column between the count and the category (the computed columns) moves the
    ''' cursor to the count under BF_Movf, so that move is not validated.
    ''' </summary>
    Private Sub DataGridView1_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim Crp, Ccp As Integer
        Crp = DataGridView1.CurrentRow.Index
        Ccp = DataGridView1.CurrentCell.ColumnIndex
        If Ccp > MV_hnsp And Ccp < MV_bunp Then
            BF_Movf = True
            DataGridView1.CurrentCell = DataGridView1(MV_hnsp, Crp)
            BF_Movf = False
        End If
    End Sub

    ''' <summary>
    ''' Records each key before KeyDown and KeyPress see it. Both flags are reset first, so each key
    ''' replaces the last. Tab is made an input key so that it reaches the grid handlers instead of
    ''' moving focus to another control.
    ''' </summary>
    Private Sub DgvTextc_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles DataGridView1.PreviewKeyDown
        MV_Kupdw = False
        MV_Klfrt = False
        If e.KeyCode = Keys.Left Then
            Dagv_Keym = "L"
            MV_Klfrt = True
        ElseIf e.KeyCode = Keys.Right Then
            Dagv_Keym = "R"
            MV_Klfrt = True
        ElseIf e.KeyCode = Keys.Up Then
            Dagv_Keym = "U"
            MV_Kupdw = True
        ElseIf e.KeyCode = Keys.Down Then
            Dagv_Keym = "D"
            MV_Kupdw = True
        ElseIf e.KeyCode = Keys.Tab Then
            Dagv_Keym = "T"
            e.IsInputKey = True
        ElseIf e.KeyCode = Keys.Enter Then
            Dagv_Keym = "E"
        Else
            Dagv_Keym = "O"
        End If
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number right-aligned in the row header, 4 pixels narrower than the
    ''' header; row index 9 shows "10". Every row paint also sets MV_OKf True.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        ' 始めに描画する行番号の四角を決定(行ヘッダーの幅、行の上端、幅、行の高さ)
        Dim rect As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, _
                                  DataGridView1.RowHeadersWidth - 4, DataGridView1.Rows(e.RowIndex).Height)
        ' 上記の四角内に行番号を描画する
        TextRenderer.DrawText(e.Graphics, _
                              (e.RowIndex + 1).ToString("####"), _
                              DataGridView1.RowHeadersDefaultCellStyle.Font, _
                              rect, _
                              DataGridView1.RowHeadersDefaultCellStyle.ForeColor, _
                              TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        MV_OKf = True
    End Sub
    ''' <summary>
    ''' Blanks Ctz1 to Ctz6 only when one of them shows text; the weight column is left as it is,
    ''' unlike in SB_DataUsCC.
    ''' </summary>
    Private Sub Cel_TZ_clear(Prowp As Integer)
        '上下キーで取り材が消えた時の項目クリアー
        '取り材があるか調べる 無ければ抜ける
        Dim Chkf As Boolean = False
        For ix As Integer = MV_tz1p To MV_tz6p
            If DataGridView1.Rows(Prowp).Cells(ix).EditedFormattedValue <> "" Then
                Chkf = True
                Exit For
            End If
        Next
        If Chkf Then
            For ix As Integer = MV_tz1p To MV_tz6p
                DataGridView1.Rows(Prowp).Cells(ix).Value = ""
            Next
        End If
    End Sub
    ''' <summary>
    ''' Keeps the cell that had focus. Unless MV_OKf is set, it raises BF_Movf so that the
    ''' validation caused by focus leaving is skipped; GotFocus clears it.
    ''' </summary>
    Private Sub DataGridView1_LostFocus(sender As Object, e As EventArgs) Handles DataGridView1.LostFocus
        DgvLost_Rp = DataGridView1.CurrentCell.RowIndex
        DgvLost_Cp = DataGridView1.CurrentCell.ColumnIndex
        If MV_OKf = False Then
            BF_Movf = True
        End If
    End Sub
    Private Sub DataGridView1_GotFocus(sender As Object, e As EventArgs) Handles DataGridView1.GotFocus
        BF_Movf = False
        Flg_Tab = False
    End Sub
    ''' <summary>
    ''' Redirects the cursor after the grid's own moves. After an edit, Enter goes to the next input
    ''' cell of the edited row, or to the next line once the row is complete, and cursors landing on
    ''' computed columns go back to the count or the category. Without an edit, Enter's move down is
    ''' turned into a step right on the row left. Dag_SCf is raised while this method runs, so its
    ''' own CurrentCell sets return early from the nested call.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        ' DataGridView1.RowsClear()などの場合は、このイベントを抜ける
        If F_loadinit OrElse Dag_SCf Then Exit Sub
        Dim ColNam As String
        Dim Crp, Ccp As Integer
        Dim Dgvp As DataGridView = CType(sender, DataGridView)
        If Dagv_Entc IsNot Nothing Then
            ' Mono's grid has moved the cursor down on Enter (see KeyDown); it goes back.
            Dim Celp As DataGridViewCell = Dagv_Entc
            Dagv_Entc = Nothing
            Dgvp.CurrentCell = Celp
            BF_Movf = False
            Exit Sub
        End If
        ColNam = Dgvp.CurrentCell.OwningColumn.Name
        Crp = Dgvp.CurrentRow.Index
        Ccp = Dgvp.CurrentCell.ColumnIndex
        Dim dftf As Boolean
        If ColNam.StartsWith("Ctz", StringComparison.Ordinal) Or ColNam.StartsWith("Cjy", StringComparison.Ordinal) Then
            BF_Movf = True
            If Flg_Tab = False Then '取り材の1項目目がタブキーで移動した時にフラグ追加
                Flg_Tab = True
            Else
                Flg_Tab = False
            End If
        End If

        dftf = False


        ' The cell just left was edited (see CellValidating).
        If Dagv_Mode Then
            Dag_SCf = True
            ' Landing in the materials, or on Chns by Tab, sends the cursor to the category when
            ' it is on, or to the count otherwise.
            If ColNam.StartsWith("Ctz", StringComparison.Ordinal) OrElse (ColNam = "Chns" AndAlso Dagv_Keym = "T") Then
                dftf = True
                If CB_M_buninp.Checked Then
                    Ccp = MV_bunp
                Else
                    Ccp = MV_hnsp
                End If
            End If
            ' The grid has moved down a line, so Crp - 1 is the edited row. Example: after editing
            ' Csiz on row 4 the grid lands on row 5, so the cursor goes back to row 4, column
            ' Chns. After editing the count with category off and the weight filled, it goes to
            ' row 5's first input column.
            If Dagv_Keym = "E" Then
                If Crp > 0 Then '最下行以下でenterを押した時に繰り上がらないように
                    Crp -= 1
                End If
                Dim SWp As String = CType(Dgvp.Rows(Crp).Cells(MV_jyrp).Value, String)
                If Not String.IsNullOrEmpty(SWp) And (Ccp = MV_hnsp And CB_M_buninp.Checked = False OrElse Ccp = MV_bunp) Then
                    Crp += 1
                    If CB_M_Kiginp.Checked = True Then
                        Ccp = MV_kigp
                    Else
                        Ccp = MV_keip
                    End If
                ElseIf Ccp = MV_hnsp AndAlso CB_M_buninp.Checked Then
                    Ccp = MV_bunp
                ElseIf Ccp < MV_hnsp Then
                    Ccp += 1
                End If
                Dgvp.CurrentCell = Dgvp.Rows(Crp).Cells(Ccp)
            ElseIf ColNam.StartsWith("Ctz", StringComparison.Ordinal) AndAlso Dagv_Keym = "R" Then
                Dgvp.CurrentCell = Dgvp.Rows(Crp).Cells(Ccp)
            ElseIf Dagv_Keym = "T" Then
                If dftf Then
                    Dgvp.CurrentCell = Dgvp.Rows(Crp).Cells(Ccp)
                End If
            ElseIf ColNam = "Ckig" AndAlso Dagv_Keym = "L" AndAlso Not CB_M_Kiginp.Checked Then
                Dgvp.CurrentCell = Dgvp.Rows(Crp).Cells("Ckei")
            ElseIf ColNam = "Cjyur" Then
                Dgvp.CurrentCell = Dgvp.Rows(Crp).Cells(MV_hnsp)
            End If
        Else
            ' Dagv_Pnew holds NewRowIndex, so this holds when the row left lies above the new row.
            ' Example: Pold 2 and Ccp on Ckei put the cursor on row 2, column Csiz.
            If Dagv_Keym = "E" AndAlso Dagv_Pnew > Dagv_Pold Then
                Dim Ccp2 As Integer = Ccp
                If Ccp < MV_hnsp Then
                    Ccp2 += 1
                ElseIf Ccp = MV_hnsp And MV_bunf Then
                    Ccp2 = MV_bunp
                End If
                Dgvp.CurrentCell = Dgvp.Rows(Dagv_Pold).Cells(Ccp2)

            End If
        End If
        ' Lowered only after all of this method's own moves, so only later selection changes run
        ' the rules again.
        Dag_SCf = False
    End Sub
#End Region

End Class
