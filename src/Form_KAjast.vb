' Lets the user rescale quantities held in the owner form's selected record, either by one
' percentage for every flagged entry or for one chosen entry, or row by row through an 18-row
' grid. BT_KGo_Click reads the radio buttons into Ssno and opens the matching panel. The
' percentage path runs through BT_AKGo_Click into SB_AjSet1. The grid path runs through SB_AjSet2,
' CellValidating and BT_KsaSet_Click into SB_AjSet3. Every write goes to
' TForm.BSdata(TForm.BSdata_Poi), and the recomputed counts and kilogram totals are pushed into
' the owner's DGVMeis grid, so the owner must have a record selected first.
Imports System.Text.RegularExpressions


Public Class Form_KAjast
    ''' <summary>
    ''' Collapsed width, used while only the mode-selection panel is visible.
    ''' </summary>
    Const MFminW As Integer = 165

    ''' <summary>
    ''' These initializers run during construction. Load overwrites both with the designer size
    ''' before the form is shrunk, so MFmW is the width restored when the grid panel opens.
    ''' </summary>
    Dim MFmW As Integer = Me.Width
    Dim MFmH As Integer = Me.Height
    ''' <summary>
    ''' Active mode: 0 means none chosen, 1 or 2 are percentage modes, and 3, 4 and 5 are the grid
    ''' modes that CellValidating and DgvTextc_KeyPress branch on.
    ''' </summary>
    Dim Ssno As Integer = 0
    ''' <summary>
    ''' Index into Dxx found by F_Kei_Chk. It is -1 when no match was found, and SB_AjSet2 then does
    ''' nothing.
    ''' </summary>
    Dim SelKeiP As Integer = -1
    ''' <summary>
    ''' Text drawn in the grid's top-left header area by RowPostPaint, set to "D" followed by the
    ''' chosen number.
    ''' </summary>
    Dim DvgHkei As String = ""
    Dim TForm As Form_MeisMake
    ''' <summary>
    ''' Gate for DGVAjust_CellValidating: while it is False, every cell validation is cancelled.
    ''' </summary>
    Dim Dgv_okf As Boolean = False
    ''' <summary>
    ''' Set once the KeyPress handler is attached to the grid's editing TextBox. The grid reuses
    ''' that control, so without this flag the handler would be added again on every edit.
    ''' </summary>
    Dim DgvKypEvf As Boolean = False

    Private Sub Form_KAjast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DGVAjust.RowHeadersWidth = 65
        DGVAjust.Columns(0).HeaderCell.Style.Alignment =
                        DataGridViewContentAlignment.MiddleCenter
        DGVAjust.Columns(1).HeaderCell.Style.Alignment =
                        DataGridViewContentAlignment.MiddleCenter
        DGVAjust.Columns(2).HeaderCell.Style.Alignment =
                        DataGridViewContentAlignment.MiddleCenter
        DGVAjust.Height = 403
        DGVAjust.Width = 277

        ' Eighteen rows, matching the 0 To 17 loops and the row-header labels drawn in
        ' RowPostPaint.
        DGVAjust.RowCount = 18

        MFmW = Me.Width
        MFmH = Me.Height
        Me.Width = MFminW
        Me.SetAll_Ttext(Me)

        GB_AllKei.Enabled = False
        GB_Siz.Enabled = False

        ' The form must be shown with a Form_MeisMake owner, because every method reads and writes
        ' the owner through TForm.
        TForm = CType(Me.Owner, Form_MeisMake)

    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first, hooks AllText_KeyPress to every TextBox at any depth and
    ''' clears its text.
    ''' </summary>
    Private Sub SetAll_Ttext(ByVal ctrl As Control)

        'コントロールに子コントロールがあったときは、再帰処理をする
        If ctrl.HasChildren Then
            Dim ctl As System.Windows.Forms.Control

            For Each ctl In ctrl.Controls
                Me.SetAll_Ttext(ctl)

                'TextBoxの時は置換処理をする
                If TypeOf ctl Is TextBox Then
                    'ブランクキーより小さい, 0〜9以外及びバックキー及び半角不要キー(-.)(29.30.34.35.40.41.44.45.46.57)は受け入れない
                    AddHandler ctl.KeyPress, AddressOf Me.AllText_KeyPress

                    ctl.Text = String.Empty
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Also bound to the form's own KeyPress, but the TextBox test ignores that sender. Only the
    ''' three number boxes are limited to digits and Backspace, and Enter is always let through.
    ''' </summary>
    Public Sub AllText_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        If TypeOf sender Is System.Windows.Forms.TextBox Then

            If Not e.KeyChar = ChrW(Keys.Return) Then

                Dim strObjct As String = DirectCast(sender, System.Windows.Forms.Control).Name

                Select Case strObjct
                    Case "TB_SKei", "TB_AKei", "TB_Pars"


                        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then
                            e.Handled = True
                        End If

                End Select
            End If

        End If
    End Sub

    ''' <summary>
    ''' Select Case True takes the first checked radio button. Modes 2 to 5 need a number and a
    ''' selected record, and F_Kei_Chk must find a flagged entry with that number, otherwise Ssno
    ''' stays 0 or the method exits.
    ''' </summary>
    Private Sub BT_KGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_KGo.Click
        Ssno = 0
        Dim SKeic As Integer

        Select Case True
            Case RB_S1.Checked = True
                Ssno = 1
            Case RB_S2.Checked = True
                If TB_SKei.Text.Trim = "" Then
                    EmesO(21, 0)
                    Exit Sub
                End If

                With TForm
                    If .BSdata_Poi < 0 Then
                        MsgBox("明細でデータが選択されてません！", MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    SKeic = Integer.Parse(TB_SKei.Text.Trim)
                    If F_Kei_Chk(SKeic) Then
                        Ssno = 2
                    End If

                End With
            Case RB_S3.Checked = True
                Ssno = 3
            Case RB_S4.Checked = True
                Ssno = 4
            Case RB_S5.Checked = True
                Ssno = 5
            Case Else
                Ssno = 0
                EmesO(20, 0)
        End Select

        ' Percentage modes: mode 1 hides the single-number box, and mode 2 copies the validated
        ' number into it so BT_AKGo_Click can check it again.
        If Ssno = 1 Or Ssno = 2 Then
            GB_Sselect.Enabled = False
            If Ssno = 1 Then
                TB_AKei.Enabled = False
            Else
                TB_AKei.Text = TB_SKei.Text
                TB_AKei.Enabled = True
            End If
            GB_AllKei.Enabled = True
            TB_Pars.Focus()
        ElseIf Ssno = 3 Or Ssno = 4 Or Ssno = 5 Then
            If TB_SKei.Text.Trim = "" Then
                EmesO(21, 0)
                Exit Sub
            End If

            With TForm
                If .BSdata_Poi < 0 Then
                    MsgBox("明細でデータが選択されてません！", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                SKeic = Integer.Parse(TB_SKei.Text.Trim)
                If F_Kei_Chk(SKeic) Then
                    ' Grid modes widen the form back to the designer width captured in Load, so
                    ' the hidden grid panel comes into view.
                    Me.Width = MFmW
                    GB_Sselect.Enabled = False
                    GB_Siz.Enabled = True
                    DvgHkei = "D" & SKeic.ToString
                    Call SB_AjSet2()
                    ' Validation is turned on only after SB_AjSet2 has filled the grid, and then
                    ' the cursor is put in the input column.
                    Dgv_okf = True
                    DGVAjust.CurrentCell = Me.DGVAjust.Item(2, 0)
                    DGVAjust.Focus()
                End If
            End With


        End If


    End Sub
    ''' <summary>
    ''' Linear search over the first ED_ks_cc entries of the selected record for the first flagged
    ''' entry whose Dxx equals Pkei. It records that index in SelKeiP and shows message 22 when
    ''' nothing matches.
    ''' </summary>
    Private Function F_Kei_Chk(ByVal Pkei As Integer) As Boolean
        Dim Ci As Integer
        Dim PD As Boolean = False
        SelKeiP = -1

        With TForm
            For Ci = 0 To Module1.ED_ks_cc - 1

                If .BSdata(.BSdata_Poi).Dxx(Ci).Dxx = Pkei AndAlso .BSdata(.BSdata_Poi).Dxx(Ci).flg = True Then
                    SelKeiP = Ci
                    PD = True
                    Exit For
                End If
            Next Ci
        End With

        If Not PD Then
            EmesO(22, 0)
        End If

        Return PD
    End Function
    Private Sub BT_KEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_KEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In mode 2 the number box is checked again, since the user may have edited it. Skr is then
    ''' reused for the percentage check.
    ''' </summary>
    Private Sub BT_AKGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_AKGo.Click
        Dim Skr As Boolean = False
        Dim Skei As Integer
        Dim Pgs As Integer = 0

        If Ssno = 2 Then
            If TB_AKei.Text = "" Or TB_AKei.Text = Nothing Then
                EmesO(21, 0)
            Else
                Skei = Integer.Parse(TB_AKei.Text.Trim)
                If F_Kei_Chk(Skei) Then Skr = True
            End If

        End If

        If (Ssno = 1) Or (Ssno = 2 And Skr) Then

            Skr = False
            If TB_Pars.Text = "" Or TB_Pars.Text = Nothing Then
                EmesO(23, 0)
            Else
                Pgs = Integer.Parse(TB_Pars.Text.Trim)
                ' Exactly 100 is refused because it would change nothing. Below 100, including 0,
                ' the user must confirm, and any value above 100 is accepted.
                If Pgs = 100 Then
                    EmesO(23, 0)
                ElseIf Pgs < 100 Then
                    If MsgBox("１００％以下の値ですが良いですか？",
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
                          "確認メッセージ") = MsgBoxResult.Yes Then
                        Skr = True
                    End If

                Else
                    Skr = True
                End If
            End If
        End If

        If Skr Then
            With TForm

                ' Marks the record as adjusted before the per-entry recalculation runs.
                .BSdata(.BSdata_Poi).ajsf = True

                Dim Ci As Integer
                For Ci = 0 To ED_ks_cc - 1
                    If .BSdata(.BSdata_Poi).Dxx(Ci).flg Then
                        If Ssno = 1 Then
                            ' DtgA is zeroed first because SB_AjSet1 adds each row's amount onto
                            ' it. In mode 2, every flagged entry whose Dxx equals Skei is
                            ' rescaled, not only the one F_Kei_Chk found.
                            .BSdata(.BSdata_Poi).Dxx(Ci).DtgA = 0
                            Call SB_AjSet1(Ci, Pgs)


                        Else
                            If .BSdata(.BSdata_Poi).Dxx(Ci).Dxx = Skei Then

                                .BSdata(.BSdata_Poi).Dxx(Ci).DtgA = 0

                                Call SB_AjSet1(Ci, Pgs)

                            End If

                        End If
                    End If
                Next Ci

            End With
        End If
        TB_Pars.Focus()
    End Sub

    ''' <summary>
    ''' Scales column 2 of Lsz by Ppas percent into column 3 for each of the 18 rows whose column 0
    ''' is positive, and adds count × Lsz(Ci,1) into DtgA. The result is written to column Ppoi*2+1
    ''' of the owner's grid. Rows with a positive column 0 but no positive column 2 are left as they
    ''' were.
    ''' </summary>
    Private Sub SB_AjSet1(ByVal Ppoi As Integer, ByVal Ppas As Integer)
        Dim SN12 As Integer = Ppoi * 2 + 1
        Dim SuryoZ As Long
        Dim Pcnt As Long
        Dim SzZ As Long
        Dim TaniZ As Long
        Dim kG As Long = 0

        With TForm

            With .BSdata(.BSdata_Poi)

            For Ci = 0 To 17
                If .Dxx(Ppoi).Lsz(Ci, 0) > 0 Then

                    SuryoZ = .Dxx(Ppoi).Lsz(Ci, 2)
                    If SuryoZ > 0 Then
                        ' CLng rounds to even: 37 × 110 / 100 = 40.7 gives 41, and with Lsz(Ci,1)
                        ' = 1500, TaniZ = 61500.
                        Pcnt = CLng(SuryoZ * Ppas / 100)
                        SzZ = .Dxx(Ppoi).Lsz(Ci, 1)
                        TaniZ = Pcnt * SzZ
                        .Dxx(Ppoi).DtgA = .Dxx(Ppoi).DtgA + TaniZ
                        If ED_envd.PrO1 Then kG = CLng(kG + Math.Round(TaniZ / 1000, 0, MidpointRounding.ToEven))
                        .Dxx(Ppoi).Lsz(Ci, 3) = Pcnt
                        TForm.DGVMeis.Rows(Ci).Cells(SN12).Value = Format(Pcnt, "###,###;()") & "本"

                    End If
                Else
                    TForm.DGVMeis.Rows(Ci).Cells(SN12).Value = ""
                End If
            Next
            If Not ED_envd.PrO1 Then kG = CLng(Math.Round(.Dxx(Ppoi).DtgA / 1000, 0, MidpointRounding.ToEven))
            ' DtgA is stored as whole thousands, and row 18 of the owner's grid shows it divided
            ' by 1000.
            .Dxx(Ppoi).DtgA = kG * 1000
            TForm.DGVMeis.Rows(18).Cells(SN12).Value = Format(.Dxx(Ppoi).DtgA / 1000, "##,###,##0") & "㎏"

        End With
        End With

    End Sub


    ''' <summary>
    ''' Clears the inputs and returns to mode selection. Ssno keeps its last value until
    ''' BT_KGo_Click runs again.
    ''' </summary>
    Private Sub BT_AKEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_AKEnd.Click
        TB_AKei.Text = ""
        TB_Pars.Text = ""
        TB_SKei.Text = ""
        GB_AllKei.Enabled = False
        GB_Sselect.Enabled = True

    End Sub

    ''' <summary>
    ''' Clicks outside the input column move the current cell to column 2 of the same row, and
    ''' clicks on the header row go to row 0.
    ''' </summary>
    Private Sub DGVAjust_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVAjust.CellMouseClick
        If Not e.ColumnIndex = 2 Then
            If e.RowIndex >= 0 Then
                Me.DGVAjust.CurrentCell = Me.DGVAjust.Item(2, e.RowIndex)
            Else
                Me.DGVAjust.CurrentCell = Me.DGVAjust.Item(2, 0)
            End If

        End If

    End Sub

    Private Sub DGVAjust_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGVAjust.EditingControlShowing

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            Dim tb As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)

            Dim dgvcolmName As String = dgv.CurrentCell.OwningColumn.Name
            Select Case dgvcolmName


                Case "Cinp"
                    If Not DgvKypEvf Then
                        AddHandler tb.KeyPress, New KeyPressEventHandler(AddressOf DgvTextc_KeyPress)
                        DgvKypEvf = True
                    End If
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Enter is swallowed in every mode. Modes 3 and 4 accept only digits and Backspace.
    ''' </summary>
    Private Sub DgvTextc_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DGVAjust.KeyPress
        Dim RoSR As Integer = DGVAjust.CurrentRow.Index
        Dim CoSN As Integer = DGVAjust.CurrentCell.ColumnIndex
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        Else
            Select Case Ssno
                Case Is = 3
                    If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(Keys.Back) Then
                    Else
                        e.Handled = True
                    End If

                Case Is = 4
                    If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(Keys.Back) Then
                    Else
                        e.Handled = True
                    End If

                Case Is = 5


                    Dim PzValS As String = DGVAjust.Rows(RoSR).Cells(CoSN).EditedFormattedValue.ToString.Trim

                    ' In mode 5, a sign or a digit is allowed while the cell is still undirty, so
                    ' only as the first keystroke. After that only digits and Backspace get
                    ' through, which fits the pattern checked in CellValidating.
                    If Not DGVAjust.IsCurrentCellDirty Then

                        If (Not Regex.IsMatch(CStr(e.KeyChar), "^[0-9+-]+$")) AndAlso e.KeyChar <> ChrW(Keys.Back) Then
                            e.Handled = True
                        End If
                        Exit Sub
                    End If

                    If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then
                        e.Handled = True
                    End If

            End Select

        End If
    End Sub


    ''' <summary>
    ''' Delete clears the current cell. Left and Right are swallowed so the cursor cannot leave the
    ''' input column sideways.
    ''' </summary>
    Private Sub DGVAjust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVAjust.KeyDown
        If e.KeyCode = Keys.Delete Then
            DGVAjust.Rows(CType(sender, System.Windows.Forms.DataGridView).CurrentCell.RowIndex).Cells(CType(sender, System.Windows.Forms.DataGridView).CurrentCell.ColumnIndex).Value = ""

        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            e.Handled = True
            Exit Sub

        End If

    End Sub


    ''' <summary>
    ''' Row 0 also draws DvgHkei in a box at the grid's top-left. Each data row's header shows 3500
    ''' + index × 500, from 3500 in row 0 to 12000 in row 17.
    ''' </summary>
    Private Sub DGVAjust_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGVAjust.RowPostPaint
        'ヘッダーに行番号を表示する

        If e.RowIndex = 0 Then
            Dim r1 As New Rectangle(1, 1, Me.DGVAjust.RowHeadersWidth - 4, Me.DGVAjust.Rows(e.RowIndex).Height)

            TextRenderer.DrawText(e.Graphics, DvgHkei, Me.DGVAjust.RowHeadersDefaultCellStyle.Font, r1, Me.DGVAjust.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        End If

        Dim R1p As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, Me.DGVAjust.RowHeadersWidth - 4, Me.DGVAjust.Rows(e.RowIndex).Height)

        If e.RowIndex < 18 Then
            TextRenderer.DrawText(e.Graphics, (3500 + e.RowIndex * 500).ToString("#####"), Me.DGVAjust.RowHeadersDefaultCellStyle.Font, R1p, Me.DGVAjust.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        End If

    End Sub

    ''' <summary>
    ''' Nothing is written unless at least one row has a computed value in column 1. Each row then
    ''' gets column 1, or else the original in column 0, or else 0, written into Lsz(row, 3) of
    ''' entry SelKeiP, and SB_AjSet3 recomputes the totals.
    ''' </summary>
    Private Sub BT_KsaSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_KsaSet.Click

        Dim Ci As Integer
        Dim Si As Integer
        Dim Pval As Long
        Dim Rsu As Integer = Me.DGVAjust.Rows.Count - 1

        Si = 0
        For Ci = 0 To Rsu
            If Me.DGVAjust.Rows(Ci).Cells(1).Value <> "" Or Me.DGVAjust.Rows(Ci).Cells(1).Value <> Nothing Then Si = Si + 1
        Next Ci

        If Si <= 0 Then
            EmesO(53, 0)
        Else

            ' The owner's FmInit flag stays True for the whole write and recompute and is cleared
            ' afterwards.
            TForm.FmInit = True

            With TForm
                For Ci = 0 To Rsu
                    Pval = 0
                    With DGVAjust.Rows(Ci)
                        If .Cells(1).Value <> "" Or .Cells(1).Value <> Nothing Then

                            Dim stV As String = CStr(.Cells(1).Value)

                            ' AllowThousands is needed because both columns hold values formatted
                            ' with group separators, such as "1,250".
                            Pval = Long.Parse(stV.Trim, System.Globalization.NumberStyles.AllowThousands)

                        ElseIf .Cells(0).Value <> "" Or .Cells(0).Value <> Nothing Then

                            Dim stV As String = CStr(.Cells(0).Value)

                            Pval = Long.Parse(stV.Trim, System.Globalization.NumberStyles.AllowThousands)

                        End If
                    End With
                        .BSdata(.BSdata_Poi).Dxx(SelKeiP).Lsz(Ci, 3) = Pval
                Next Ci

                .BSdata(.BSdata_Poi).ajsf = True
            End With
            If SelKeiP >= 0 Then Call SB_AjSet3()

            TForm.FmInit = False
        End If
        DGVAjust.CurrentCell = Me.DGVAjust.Item(2, 0)
        DGVAjust.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds DtgA for entry SelKeiP from the counts already stored in Lsz column 3, and fills
    ''' the owner's grid column SelKeiP*2+1 and its row-18 total.
    ''' </summary>
    Private Sub SB_AjSet3()

        Dim SN12 As Integer = SelKeiP * 2 + 1
        Dim SuryoZ As Long
        Dim TaniZ As Long
        Dim Tanicol As Long
        Dim kG As Long = 0


        With TForm

            With .BSdata(.BSdata_Poi)
                ' Reset before the loop because the loop only adds onto DtgA.
                .Dxx(SelKeiP).DtgA = 0
                For Ci = 0 To 17
                    If .Dxx(SelKeiP).Lsz(Ci, 0) > 0 Then

                        ' Example: a count of 40 with Lsz(Ci,1) = 2500 adds 100000, which shows as
                        ' 100 in row 18.
                        SuryoZ = .Dxx(SelKeiP).Lsz(Ci, 3)
                        If SuryoZ > 0 Then
                            TaniZ = .Dxx(SelKeiP).Lsz(Ci, 1)
                            Tanicol = SuryoZ * TaniZ
                            .Dxx(SelKeiP).DtgA = .Dxx(SelKeiP).DtgA + Tanicol

                            If ED_envd.PrO1 Then kG = CLng(kG + Math.Round(Tanicol / 1000, 0, MidpointRounding.ToEven))

                            ' Rows whose column 0 is not positive are skipped here, so their cells
                            ' in the owner's grid are not touched.
                            TForm.DGVMeis.Rows(Ci).Cells(SN12).Value = Format(SuryoZ, "###,###;''") & "本"

                        Else
                            TForm.DGVMeis.Rows(Ci).Cells(SN12).Value = ""

                        End If
                    End If

                Next
                ' The same two rounding schemes as SB_AjSet1: per row when PrO1 is set, otherwise
                ' on the total.
                If Not ED_envd.PrO1 Then kG = CLng(Math.Round(.Dxx(SelKeiP).DtgA / 1000, 0, MidpointRounding.ToEven))
                .Dxx(SelKeiP).DtgA = kG * 1000
                TForm.DGVMeis.Rows(18).Cells(SN12).Value = Format(.Dxx(SelKeiP).DtgA / 1000, "##,###,##0") & "㎏"

            End With
        End With

    End Sub


    ''' <summary>
    ''' Clears only the computed and input columns. Column 0 keeps the originals, so a later Set
    ''' falls back to them.
    ''' </summary>
    Private Sub BT_KsaRset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_KsaRset.Click
        Dgv_okf = False
        Dim Ci As Integer
        Dim MxSu As Integer = Me.DGVAjust.Rows.Count - 1

        For Ci = 0 To MxSu
            DGVAjust.Rows(Ci).Cells(1).Value = ""
            DGVAjust.Rows(Ci).Cells(2).Value = ""
        Next Ci

        ' Validation is turned back on before the current cell moves, because moving the cell
        ' validates the one it leaves.
        Dgv_okf = True
        DGVAjust.CurrentCell = Me.DGVAjust.Item(2, 0)
        DGVAjust.Focus()

    End Sub


    ''' <summary>
    ''' Turning Dgv_okf off makes CellValidating cancel every edit while the grid panel is hidden.
    ''' </summary>
    Private Sub BT_KsaEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_KsaEnd.Click
        Dgv_okf = False
        GB_Siz.Enabled = False
        GB_Sselect.Enabled = True

        Me.Width = MFminW

    End Sub
    ''' <summary>
    ''' Loads the originals of entry SelKeiP from Lsz column 2 into grid column 0 and leaves values
    ''' of zero or less blank. It also clears the computed and input columns.
    ''' </summary>
    Private Sub SB_AjSet2()
        Dim Ci As Integer
        If SelKeiP < 0 Then Exit Sub

        With TForm
            With .BSdata(.BSdata_Poi)
                For Ci = 0 To 17
                    If .Dxx(SelKeiP).Lsz(Ci, 2) > 0 Then
                        DGVAjust.Rows(Ci).Cells(0).Value = Format(.Dxx(SelKeiP).Lsz(Ci, 2), "###,###;''")

                    Else
                        DGVAjust.Rows(Ci).Cells(0).Value = ""
                    End If

                    DGVAjust.Rows(Ci).Cells(1).Value = ""
                    DGVAjust.Rows(Ci).Cells(2).Value = ""

                Next Ci


            End With
        End With

    End Sub

    ''' <summary>
    ''' Only column 2 edits are processed. The entry is read against the original in column 0
    ''' (tKee), and the result goes into column 1.
    ''' </summary>
    Private Sub DGVAjust_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVAjust.CellValidating
        Dim Rno As Integer
        Dim Cno As Integer
        Dim Tsave As Integer
        Dim FvalT As String

        If Not Dgv_okf Then
            e.Cancel = True
            Exit Sub
        End If

        Rno = e.RowIndex
        Cno = e.ColumnIndex
        Dim tKee As Integer = 0
        Dim tSuu As Integer = 0

        Dim PKei As String = CStr(DGVAjust.Rows(Rno).Cells(0).Value)
        Dim PSuu As String = CStr(DGVAjust.Rows(Rno).Cells(1).Value)

        FvalT = e.FormattedValue.ToString.Trim

        If Not Cno = 2 Then
            Exit Sub
        End If

        If Not PKei = "" And Not PKei = Nothing Then
            ' Column 0 was written with a thousands format by SB_AjSet2, so it is parsed with
            ' AllowThousands.
            tKee = Integer.Parse(PKei.Trim, System.Globalization.NumberStyles.AllowThousands)
        End If

        If Not PSuu = "" And Not PSuu = Nothing Then
            tSuu = Integer.Parse(PSuu.Trim, System.Globalization.NumberStyles.AllowThousands)
        End If

        Dim Pws As Integer = 0
        Select Case Ssno
            Case Is = 3
                If Not FvalT = "" And Not FvalT = Nothing Then
                    Pws = Integer.Parse(FvalT)
                End If

                ' Mode 3 is a percentage of the original. A positive percentage on a row with no
                ' original is refused. Otherwise 37 at 110% gives CInt(40.7) = 41.
                If Pws > 0 And tKee = 0 Then
                    EmesO(50, 0)
                    e.Cancel = True

                Else
                    Tsave = CInt(tKee * Pws / 100)
                    ' A zero result formats as blank under "###,###", because zero uses the first
                    ' section. BT_KsaSet_Click then keeps the original for that row.
                    DGVAjust.Rows(Rno).Cells(1).Value = Format(Tsave, "###,###;'0'")
                End If


            Case Is = 4

                If Not FvalT = "" And Not FvalT = Nothing Then
                    Pws = Integer.Parse(FvalT)
                End If

                ' Mode 4 takes the entry as the new count itself. Blank or 0 leaves column 1
                ' empty, and the original is used.
                DGVAjust.Rows(Rno).Cells(1).Value = Format(Pws, "###,###;'0'")

            Case Is = 5
                If Not FvalT = "" And Not FvalT = Nothing Then
                    ' Mode 5 is a signed change of up to 7 digits that is added to the original.
                    If Not Regex.IsMatch(FvalT, "^[+\-]?[0-9]{1,7}$") Then
                        EmesO(52, 0)
                        e.Cancel = True
                    Else

                        Pws = Integer.Parse(FvalT)
                        Tsave = tKee + Pws

                    End If
                Else
                    Tsave = 0
                End If

                If Not e.Cancel Then
                    ' A change that would drop below zero is clamped to 0 with a warning but not
                    ' refused. For example, an original of 30 and an entry of -45 gives 0.
                    If Not Pws = 0 And Tsave < 0 Then
                        Tsave = 0
                        EmesO(51, 0)
                    End If
                    ' After a nonzero change, zero is written as a visible "0" so that Set stores
                    ' 0. An empty entry leaves column 1 blank, so the original is kept.
                    If Not Pws = 0 Then
                        DGVAjust.Rows(Rno).Cells(1).Value = Format(Tsave, "###,##0;'0'")
                    Else
                        DGVAjust.Rows(Rno).Cells(1).Value = Format(Tsave, "###,###;'0'")
                    End If

                End If

        End Select

    End Sub

End Class
