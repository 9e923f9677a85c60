''' <summary>
''' Builds and shows tallies of counts per length row and diameter column in DGVMeis, whose
''' three-band column header is painted by hand. 作成 (BT_MsGo) runs the calculation routines and
''' copies the shared Sdata result into BSdata slot 0. When categories are on, it also fills slots 1
''' to 6 and lists the filled slots in COB_Ms, and picking an entry redraws the grid from that slot
''' through Ms_DgvOut. Each diameter owns an even grid column for its counts and the odd column
''' beside it, which is shown only for an adjusted slot. FmInit is raised during load and rebuild so
''' the combo handler ignores the selection changes those steps cause.
''' </summary>
Public Class Form_MeisMake
    ''' <summary>
    ''' While True, COB_Ms_TextChanged returns at once; Load and BT_MsGo raise it around work that
    ''' changes the combo's data source or selection.
    ''' </summary>
    Public FmInit As Boolean = True
    ''' <summary>
    ''' 列ヘッダーの結合セル
    ''' </summary>
    Public Structure HeaderCell
        ''' <summary>
        ''' Zero-based header band (0 = top) that the merged cell starts in; DGVMeis_Paint skips
        ''' cells whose Row exceeds ColumnHeaderRowCount - 1.
        ''' </summary>
        Public Row As Integer
        ''' <summary>
        ''' Index of the first grid column the merged cell covers.
        ''' </summary>
        Public Column As Integer
        ''' <summary>
        ''' Number of bands covered; DGVMeis_Paint caps it at ColumnHeaderRowCount.
        ''' </summary>
        Public RowSpan As Integer
        ''' <summary>
        ''' Number of grid columns covered, counted from Column; only displayed ones add width.
        ''' </summary>
        Public ColumnSpan As Integer
        Public Text As String
        Public Sub New(paramRow As Integer, paramColumn As Integer, paramRowSpan As Integer, paramColumnSpan As Integer, paramText As String)
            Row = paramRow
            Column = paramColumn
            RowSpan = paramRowSpan
            ColumnSpan = paramColumnSpan
            Text = paramText
        End Sub
    End Structure
    ''' <summary>
    ''' One tally view per BSdata slot: slot 0 holds the whole-data tally and slots 1 to 6 hold
    ''' categories 0 to 5. Dxx has one T_SYUKM per diameter, whose Lsz is 30 rows by 4 columns
    ''' (indices 0..29, 0..3).
    ''' </summary>
    Structure B_Sdata
        ''' <summary> 分類ＯＫフラグ</summary>
        Public bunf As Boolean
        ''' <summary> 再調整計算実行後のＯＫフラグ</summary>
        Public ajsf As Boolean
        ''' <summary> 集計用配列</summary>
        Public Dxx() As T_SYUKM
    End Structure
    ''' <summary>
    ''' 集計用構造体
    ''' </summary>
    ''' <remarks></remarks>
    Structure T_SYUKM
        ''' <summary> 項目使用フラグ [径]</summary>
        Public flg As Boolean
        ''' <summary> 径[index]</summary>
        Public Dxx As Integer
        ''' <summary> 長さ別本数データ [径][長]</summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=90)> <VBFixedArray(29, 3)> Public Lsz(,) As Long
        ''' <summary> 重量[径]</summary>
        Public Dtg As Double
        ''' <summary> 再計算重量[径]</summary>
        Public DtgA As Double
    End Structure

    ''' <summary>
    ''' Seven slots, 0 to 6, indexed by the ID stored in COB_Ms rows.
    ''' </summary>
    Public BSdata(6) As B_Sdata ''集計データ
    ''' <summary>
    ''' Slot last written to the grid by Ms_DgvOut; it stays -1 until a first successful 作成, and the
    ''' adjustment and print buttons are enabled only once it is 0 or more.
    ''' </summary>
    Public BSdata_Poi As Integer = -1 '' 集計明細のＰｏｉｎｔｒ
    ''' <summary>
    ''' Even grid column of the leftmost used diameter from the last Ms_DgvOut, or -1 when none was
    ''' used; BT_MsGo moves the current cell there.
    ''' </summary>
    Private MsUsCpoi As Integer = -1

    ''' <summary>
    ''' Number of stacked header bands; with columnHeaderRowHeight 18 the header is 54 pixels high.
    ''' </summary>
    Private ColumnHeaderRowCount As Integer = 3 'ヘッダー行の数
    Private columnHeaderRowHeight As Integer = 18 'ヘッダーの行の高さ

    '' 列ヘッダー（1段目：呼び名、2段目：規格）
    Public HeaderCells() As HeaderCell = {
        New HeaderCell(0, 0, 1, 2, "D6"),
        New HeaderCell(0, 2, 1, 2, "D8"),
        New HeaderCell(0, 4, 1, 2, "D10"),
        New HeaderCell(0, 6, 1, 2, "D13"),
        New HeaderCell(0, 8, 1, 2, "D16"),
        New HeaderCell(0, 10, 1, 2, "D19"),
        New HeaderCell(0, 12, 1, 2, "D22"),
        New HeaderCell(0, 14, 1, 2, "D25"),
        New HeaderCell(0, 16, 1, 2, "D29"),
        New HeaderCell(0, 18, 1, 2, "D32"),
        New HeaderCell(0, 20, 1, 2, "D35"),
        New HeaderCell(0, 22, 1, 2, "D38"),
        New HeaderCell(0, 24, 1, 2, "D41"),
        New HeaderCell(0, 26, 1, 2, "D51"),
        New HeaderCell(1, 0, 1, 2, ED_ks(0).Kik),
        New HeaderCell(1, 2, 1, 2, ED_ks(1).Kik),
        New HeaderCell(1, 4, 1, 2, ED_ks(2).Kik),
        New HeaderCell(1, 6, 1, 2, ED_ks(3).Kik),
        New HeaderCell(1, 8, 1, 2, ED_ks(4).Kik),
        New HeaderCell(1, 10, 1, 2, ED_ks(5).Kik),
        New HeaderCell(1, 12, 1, 2, ED_ks(6).Kik),
        New HeaderCell(1, 14, 1, 2, ED_ks(7).Kik),
        New HeaderCell(1, 16, 1, 2, ED_ks(8).Kik),
        New HeaderCell(1, 18, 1, 2, ED_ks(9).Kik),
        New HeaderCell(1, 20, 1, 2, ED_ks(10).Kik),
        New HeaderCell(1, 22, 1, 2, ED_ks(11).Kik),
        New HeaderCell(1, 24, 1, 2, ED_ks(12).Kik),
        New HeaderCell(1, 26, 1, 2, ED_ks(13).Kik)}

    Private Sub Form_MeisMake_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub Form_MeisMake_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim idex As Integer
        ' Raised before any control is set so that changes made here do not trigger the combo
        ' handler.
        FmInit = True

        ' The wider row header holds the length labels and the 合計(Kg) text drawn in RowPostPaint.
        Me.DGVMeis.RowHeadersWidth = 65 'ヘッダーの幅
        Me.DGVMeis.Height = 471
        ''DBGVを描画　ダブルバッファリングをON
        Dim t As Type = GetType(System.Windows.Forms.DataGridView)
        ' DoubleBuffered is not public on DataGridView, so it is reached through reflection to
        ' reduce flicker while the header is painted by hand.
        Dim dbprop As System.Reflection.PropertyInfo =
            t.GetProperty(
                "DoubleBuffered",
                System.Reflection.BindingFlags.Instance Or
                System.Reflection.BindingFlags.NonPublic)
        dbprop.SetValue(Me.DGVMeis, True, Nothing)

        '「ヘッダーの高さを変更可能にする」DataGridView.ColumnHeadersHeightSizeModeプロパティ
        '改行された文字列が表示されるように大きさを調整する
        Me.DGVMeis.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing

        ' ヘッダーの高さがセルの高さ以下である間に変更されないように
        ' ヘッダーの行数を考慮して高さを設定する。
        DGVMeis.ColumnHeadersHeight = columnHeaderRowHeight * ColumnHeaderRowCount

        ' Rows 0 to 17 hold counts for labels 3500 to 12000 in steps of 500; row 18 holds the
        ' weight total.
        DGVMeis.RowCount = 19

        ''使用されていない列
        For idex = 1 To DGVMeis.Columns.Count - 1 Step 2
            ' Odd columns are the per-diameter partners shown only after an adjustment; Ms_DgvOut
            ' and BT_MsRcal_Click toggle them later.
            Me.DGVMeis.Columns(idex).Visible = False
        Next

        '' 再集計ﾁｪｯｸ
        If TDjyhf = True Then ''（集計画面で編集ﾃﾞｰﾀがある時）
            ' Setting Checked fires CB_MsKSr_CheckedChanged when the value changes, which copies
            ' it back into TDjyh.Sym, so the else branch can also change TDjyh.Sym.
            Me.CB_MsKSr.Checked = TDjyh.Sym
        Else
            Me.CB_MsKSr.Checked = ED_envd.PrO2
        End If

        '' 分類チェック
        If ED_envd.Scls = True Then
            ' The category box is enabled only when categorisation is on and at least one Sclisf
            ' entry is True; an empty Sclisf leaves wf False.
            Dim wf As Boolean = False
            For cnt As Integer = 0 To ED_envd.Sclisf.Length - 1
                If ED_envd.Sclisf(cnt) = True Then
                    wf = True
                    Exit For
                End If
            Next
            Me.CB_MsBunr.Enabled = wf
        Else
            Me.CB_MsBunr.Enabled = False
        End If
        ' Lowered last, so from now on combo changes made by the user redraw the grid.
        FmInit = False
    End Sub

    Private Sub DGVMeis_Paint(sender As Object, e As PaintEventArgs) Handles DGVMeis.Paint

        'NOTE: If you do not select any columns on the DataGridView control, as soon as the program runs, the
        'ColumnCount property will be zero, which will cause an "Index was outside the range of valid values."
        'exception when the OnPaint method is called before any columns have been added. You would need to bypass
        'or handle the exception.
        If DGVMeis.ColumnCount = 0 Then Return

        ' Height of one band, e.g. 54 / 3 = 18; the merged-cell pass reuses it.
        Dim singleHeight As Integer = CInt(DGVMeis.ColumnHeadersHeight / ColumnHeaderRowCount)
        'Columnheader data for the loop
        Dim columnLineAdjustment As Integer = 1
        Dim columnEndX As Integer 'Bottom of the column header
        'Column Header
        For col = 0 To DGVMeis.ColumnCount - 1
            For row = 0 To ColumnHeaderRowCount - 1
                'Set bounds and adjust for grid lines
                Dim columnBounds = DGVMeis.GetCellDisplayRectangle(col, -1, True)
                ' The real bottom of the header cell is kept because the last band is stretched
                ' down to it.
                columnEndX = columnBounds.Bottom 'This is the column end
                ' The band's top is offset by the border thickness: 0 for None, 1 for FixedSingle,
                ' 2 for Fixed3D. For example, band 1 with FixedSingle starts at 18 + 1 = 19.
                Select Case DGVMeis.BorderStyle
                    Case BorderStyle.None
                        columnBounds.Y = singleHeight * row
                    Case BorderStyle.FixedSingle
                        columnBounds.Y = (singleHeight * row) + columnLineAdjustment
                    Case BorderStyle.Fixed3D
                        columnBounds.Y = (singleHeight * row) + (columnLineAdjustment * 2)
                End Select
                ' Shifting one pixel left makes this box's left edge overlap the previous column's
                ' right line, so the lines are not drawn twice.
                columnBounds.X -= columnLineAdjustment
                columnBounds.Height = singleHeight
                If row = ColumnHeaderRowCount - 1 Then 'Last row, add any seperator to the box
                    ' The bottom band takes whatever height remains, so the header is filled even
                    ' when ColumnHeadersHeight is not a multiple of three or the user resizes it.
                    columnBounds.Height = columnEndX - columnBounds.Y - columnLineAdjustment
                End If
                'Draw cell box first (border)
                Dim columnBorderPen1 As New System.Drawing.Pen(DGVMeis.GridColor) 'Use the grid lines for the border color
                ' The border is drawn before the fill, and the fill rectangle is then shrunk by
                ' one pixel so the fill does not cover the border's left and top lines.
                e.Graphics.DrawRectangle(columnBorderPen1, columnBounds)
                'Now adjust for the grid lines on bottom and right
                columnBounds.Y += columnLineAdjustment
                columnBounds.X += columnLineAdjustment
                columnBounds.Height -= columnLineAdjustment
                columnBounds.Width -= columnLineAdjustment
                'Now draw the filled cell inside the border
                Dim columnCellBrush As New System.Drawing.SolidBrush(DGVMeis.BackColor)
                e.Graphics.FillRectangle(columnCellBrush, columnBounds)
                'Draw the text in the cell (only use the last row)
                If row = ColumnHeaderRowCount - 1 Then
                    ' The header text is drawn with the same alignment flags the grid's default
                    ' header style asks for.
                    Dim columnHeaderText As String = DGVMeis.Columns(col).HeaderText
                    Dim columnTextFormat As TextFormatFlags = GetTextFormatFlags(DGVMeis.ColumnHeadersDefaultCellStyle.Alignment)
                    TextRenderer.DrawText(e.Graphics, columnHeaderText, DGVMeis.ColumnHeadersDefaultCellStyle.Font, columnBounds, DGVMeis.ColumnHeadersDefaultCellStyle.ForeColor, columnTextFormat)
                End If
                'Dispose of objects in memory
                columnBorderPen1.Dispose()
                ' A pen and a brush are created for every band of every column, so both are
                ' disposed on each pass.
                columnCellBrush.Dispose()
            Next 'Row
        Next 'Column
        'Columnheader data for the loop
        Dim headerAdjustment As Integer = 1
        Dim headerEndX As Integer 'Bottom of the header
        'Merged header cells
        For heade = 0 To HeaderCells.Count - 1 Step 1
            ' Cells placed outside the band count or the column count are skipped.
            If HeaderCells(heade).Row <= ColumnHeaderRowCount - 1 AndAlso HeaderCells(heade).Column <= DGVMeis.ColumnCount - 1 Then
                Dim headerBounds = New Rectangle()
                Dim headerHidden As String = String.Empty
                ' Widths of displayed columns in the span are added together. For D10 (Column 4,
                ' span 2), column 5 is hidden until adjustment, so only column 4's rectangle is
                ' used, and once column 5 is shown the width covers both.
                For col As Integer = HeaderCells(heade).Column To HeaderCells(heade).Column + HeaderCells(heade).ColumnSpan - 1 Step 1
                    If DGVMeis.Columns(col).Displayed Then
                        ' An empty Rectangle marks that no displayed column has been found yet;
                        ' the first displayed one supplies the position.
                        If headerBounds = Nothing Then
                            headerBounds = DGVMeis.GetCellDisplayRectangle(col, -1, True)
                        Else
                            headerBounds.Width += DGVMeis.GetCellDisplayRectangle(col, -1, True).Width
                        End If
                    End If
                Next
                ''取得した範囲に描画できない場合はスキップ
                If headerBounds = Nothing Then
                    ' If every column in the span is hidden or scrolled out of view, nothing is
                    ' drawn for that cell.
                    Continue For
                End If
                Dim rowS As Integer = HeaderCells(heade).RowSpan
                ' A RowSpan larger than the band count is capped so the box cannot run below the
                ' header.
                If rowS > ColumnHeaderRowCount Then
                    rowS = ColumnHeaderRowCount
                End If
                'Set bounds and adjust for grid lines
                headerEndX = headerBounds.Bottom 'This is the column end
                Select Case DGVMeis.BorderStyle
                    Case BorderStyle.None
                        headerBounds.Y = singleHeight * HeaderCells(heade).Row
                    Case BorderStyle.FixedSingle
                        headerBounds.Y = (singleHeight * HeaderCells(heade).Row) + headerAdjustment
                    Case BorderStyle.Fixed3D
                        headerBounds.Y = (singleHeight * HeaderCells(heade).Row) + (headerAdjustment * 2)
                End Select
                headerBounds.X -= headerAdjustment
                ' Height is one band per spanned row; the stretch to the header bottom applies
                ' only when the span ends on the last band, which is never the case for the row 0
                ' and row 1 cells declared here.
                headerBounds.Height = singleHeight * rowS
                If (HeaderCells(heade).Row + rowS) = ColumnHeaderRowCount Then
                    headerBounds.Height = headerEndX - headerBounds.Y - headerAdjustment
                End If
                'Draw cell box first (border)
                Dim headerBorderPen1 As New System.Drawing.Pen(DGVMeis.GridColor) 'Use the grid lines for the border color
                Dim headerCellBrushColor As Color = DGVMeis.ColumnHeadersDefaultCellStyle.BackColor 'Use this for the fill color
                Dim headerCellBrush As New System.Drawing.SolidBrush(headerCellBrushColor)
                Dim headerWhiteBrush As New System.Drawing.SolidBrush(Color.White)
                e.Graphics.DrawRectangle(headerBorderPen1, headerBounds)
                'Now adjust for the grid lines on bottom and right
                headerBounds.Y += headerAdjustment
                headerBounds.X += headerAdjustment
                headerBounds.Height -= headerAdjustment
                headerBounds.Width -= headerAdjustment
                'Now draw the filled cell inside the border
                e.Graphics.FillRectangle(headerCellBrush, headerBounds)
                'Draw the column header text
                Dim headerColor As Color = DGVMeis.ColumnHeadersDefaultCellStyle.ForeColor
                Dim headerTextFormat As TextFormatFlags = GetTextFormatFlags(DGVMeis.ColumnHeadersDefaultCellStyle.Alignment)
                ' Unlike the first pass, merged cells are filled with the header back color and
                ' show the HeaderCell text.
                TextRenderer.DrawText(e.Graphics, HeaderCells(heade).Text + headerHidden, DGVMeis.ColumnHeadersDefaultCellStyle.Font, headerBounds, headerColor, headerTextFormat)
                'Dispose of objects in memory
                headerBorderPen1.Dispose()
                headerCellBrush.Dispose()
                headerWhiteBrush.Dispose()
            End If
        Next 'Spans
    End Sub
    ''' <summary>
    ''' Translate the given necessary format for header text to Windows.Forms.TextFormatFlag values.
    ''' </summary>
    ''' <param name="alignment">The alignment value to translate.</param>
    ''' <returns>TextFormatFlag values that indicates the given text alignment.</returns>
    Private Function GetTextFormatFlags(ByVal alignment As DataGridViewContentAlignment) As TextFormatFlags
        Try
            ' This is the default for alignments not listed below, such as NotSet: right-aligned
            ' and centred vertically.
            Dim result As TextFormatFlags = System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.Right Or System.Windows.Forms.TextFormatFlags.VerticalCenter

            ' Left and Top are the zero-value flags, so TopLeft comes out as EndEllipsis alone;
            ' MiddleCenter gives EndEllipsis plus HorizontalCenter and VerticalCenter.
            Select Case alignment
                Case DataGridViewContentAlignment.BottomCenter
                    result = System.Windows.Forms.TextFormatFlags.Bottom Or System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.HorizontalCenter
                Case DataGridViewContentAlignment.BottomLeft
                    result = System.Windows.Forms.TextFormatFlags.Bottom Or System.Windows.Forms.TextFormatFlags.EndEllipsis
                Case DataGridViewContentAlignment.BottomRight
                    result = System.Windows.Forms.TextFormatFlags.Bottom Or System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.Right

                Case DataGridViewContentAlignment.MiddleCenter
                    result = System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.HorizontalCenter Or System.Windows.Forms.TextFormatFlags.VerticalCenter
                Case DataGridViewContentAlignment.MiddleLeft
                    result = System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.VerticalCenter
                Case DataGridViewContentAlignment.MiddleRight
                    result = System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.Right Or System.Windows.Forms.TextFormatFlags.VerticalCenter

                Case DataGridViewContentAlignment.TopCenter
                    result = System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.HorizontalCenter
                Case DataGridViewContentAlignment.TopLeft
                    result = System.Windows.Forms.TextFormatFlags.EndEllipsis
                Case DataGridViewContentAlignment.TopRight
                    result = System.Windows.Forms.TextFormatFlags.EndEllipsis Or System.Windows.Forms.TextFormatFlags.Right
            End Select 'Select Case ColumnHeadersDefaultCellStyle.Alignment
            Return result

        Catch ex As Exception
            ' The exception is rethrown unchanged; the Try block adds no handling.
            Throw
        End Try
    End Function
    Private Sub DGVMeis_Scroll(sender As Object, e As ScrollEventArgs) Handles DGVMeis.Scroll
        ' After scrolling, the visible area is repainted so merged header cells are rebuilt from
        ' the new column positions and not left partly drawn.
        InvalidateUnitColumns()
    End Sub
    Private Sub InvalidateUnitColumns()
        Try
            ' The grid has 19 rows, so this check passes for the grid as set up in Load and the
            ' whole visible rectangle is invalidated.
            If Me.DGVMeis.RowCount < 100 Then
                Dim displayRectangle As Rectangle = Me.DGVMeis.DisplayRectangle
                Me.DGVMeis.Invalidate(displayRectangle)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub DGVMeis_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DGVMeis.RowPostPaint
        ' The row 0 pass also labels the two header bands in the top-left corner, the second one
        ' band below the first.
        If e.RowIndex = 0 Then
            '呼び文字列
            Dim rec As New Rectangle(1, 1, DGVMeis.RowHeadersWidth - 4, DGVMeis.Rows(e.RowIndex).Height)
            TextRenderer.DrawText(e.Graphics, "呼び名",
                 DGVMeis.RowHeadersDefaultCellStyle.Font, rec, DGVMeis.RowHeadersDefaultCellStyle.ForeColor,
                 TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)

            rec = New Rectangle(1, 1 + columnHeaderRowHeight, DGVMeis.RowHeadersWidth - 4, DGVMeis.Rows(e.RowIndex).Height)
            TextRenderer.DrawText(e.Graphics, "規　格",
                 DGVMeis.RowHeadersDefaultCellStyle.Font, rec, DGVMeis.RowHeadersDefaultCellStyle.ForeColor,
                 TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        End If
        ' The label area is the row header's width minus a small margin, at the row's own
        ' position.
        Dim rect As New Rectangle(
                    e.RowBounds.Location.X, e.RowBounds.Location.Y,
                    DGVMeis.RowHeadersWidth - 4, DGVMeis.Rows(e.RowIndex).Height)
        ' For rows below 18 the label is 3500 + row × 500: row 0 shows 3500 and row 17 shows
        ' 12000. The "#####" format prints the plain integer.
        If e.RowIndex < 18 Then
            TextRenderer.DrawText(e.Graphics, (3500 + e.RowIndex * 500).ToString("#####"),
                DGVMeis.RowHeadersDefaultCellStyle.Font, rect, DGVMeis.RowHeadersDefaultCellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        ElseIf e.RowIndex = 18 Then ''最終行には合計を表示する
            TextRenderer.DrawText(e.Graphics, "合計(Kg)",
                DGVMeis.RowHeadersDefaultCellStyle.Font, rect, DGVMeis.RowHeadersDefaultCellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        End If

    End Sub

    '' 作成ボタンの処理
    Private Sub BT_MsGo_Click(sender As Object, e As EventArgs) Handles BT_MsGo.Click

        Dim dt As DataTable
        Dim datarow As DataRow
        Dim Badf As Boolean
        ' Keeps the combo handler from redrawing the grid while the data source and selection
        ' below are replaced.
        FmInit = True
        ' If IP_datac(32) returns False, nothing is rebuilt and the grid and buttons stay as they
        ' were.
        If Not IP_datac(32) Then
            FmInit = False
            Return
        End If

        ' The combo's list: ID is the BSdata slot and NAME is the text shown. Row 0 is always the
        ' whole-data slot.
        dt = New DataTable

        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("NAME", GetType(String))

        datarow = dt.NewRow()
        datarow("ID") = 0
        datarow("NAME") = "全てのデータ"
        dt.Rows.Add(datarow)

        '' 計算データ設定
        Call M2_Hs1()  ''Ｈｒ
        Call M2_Hs2()  ''Ｓｒ
        ' M2_Hs1 and M2_Hs2 run first, in this order, and M2_Hs3's result decides whether a new
        ' tally is shown.
        Badf = M2_Hs3() ''集計
        ' The grid and category list are refreshed only when M2_Hs3 returns False. The buttons
        ' below work on a tally, so they stay off until one has been made.
        If Badf = False Then
            ''径長集計
            If TDjyh.Sym = True Then
                Call M2_Hs5()
            End If
            Call M2_ks2() ''径長集計
            ' Slot 0 is filled from Sdata before it is drawn, and BSdata_Poi is set to 0
            ' (Ms_DgvOut already does this).
            Call MS_Bsdata_Copy(0)
            Call Ms_DgvOut(0)
            BSdata_Poi = 0

            '' 分類集計あり　ならば
            If ED_envd.Scls = True And CB_MsBunr.Checked = True Then
                ' M2_Hs2 runs again before the category routines; BUN_Hs02 follows BUN_Hs01 only
                ' when the regroup switch is on.
                Call M2_Hs2()  ''Ｓｒ
                Call BUN_Hs01() ''分類集計初期値
                If TDjyh.Sym = True Then '' 再集計スイッチＯＮならば
                    Call BUN_Hs02()
                End If
                ' Category cnt (0 to 5) is stored in slot cnt + 1. Slots of unused or empty
                ' categories are marked bunf False and get no combo entry.
                For cnt As Integer = 0 To 0 + 5
                    ''使用不使用分類
                    BSdata(cnt + 1).ajsf = False
                    If ED_envd.Sclisf(cnt) = True Then
                        Call BUN_ks03(cnt)
                        ' BUN_ks03 is expected to leave the category's result in Sdata and its
                        ' count in SdataUc, since MS_Bsdata_Copy copies Sdata right after.
                        If SdataUc > 0 Then '' 分類データがある
                            BSdata(cnt + 1).bunf = True
                            Call MS_Bsdata_Copy(cnt + 1)
                            datarow = dt.NewRow()
                            datarow("ID") = cnt + 1
                            If ED_envd.Sclst(cnt).Trim <> "" Then
                                datarow("NAME") = ED_envd.Sclst(cnt).Trim
                            Else
                                ' A blank category name falls back to its index, e.g. cnt 2 gives
                                ' 分類－2.
                                datarow("NAME") = "分類－" & cnt.ToString
                            End If
                            dt.Rows.Add(datarow)
                        Else
                            BSdata(cnt + 1).bunf = False '' 分類データなし
                        End If
                    Else
                        BSdata(cnt + 1).bunf = False '' 分類データなし
                    End If
                Next
                '' 分類コンボ有効
                COB_Ms.Enabled = True
            Else
                COB_Ms.Enabled = False
            End If
        End If

        ' 各計算結果の帳票出力
        BT_MsRcal.Enabled = BSdata_Poi >= 0
        ' Printing also requires ED_envmdc above zero; otherwise message 54 is shown and printing
        ' stays off even when a tally exists.
        If ED_envmdc > 0 Then
            BT_MsPrint.Enabled = BSdata_Poi >= 0
        Else
            BT_MsPrint.Enabled = False
            Call EmesO(54, 0)
        End If
        ' A copy of the table is bound, and the first entry (whole data) is selected while FmInit
        ' still blocks the redraw.
        dt.AcceptChanges()
        '
        ' ComboBoxのデータを設定する
        COB_Ms.DataSource = dt.Copy()
        '' 表示メンバの設定
        COB_Ms.DisplayMember = "NAME"
        '' 値メンバの設定
        COB_Ms.ValueMember = "ID"
        '' 先頭を選択
        COB_Ms.SelectedIndex = 0
        ' The current cell is moved to row 0 of the leftmost used diameter column that Ms_DgvOut
        ' found.
        If MsUsCpoi >= 0 Then
            Me.DGVMeis.CurrentCell = Me.DGVMeis(MsUsCpoi, 0)
        End If
        FmInit = False
    End Sub

    '' 集計データから集計用配列への移し変え
    Private Sub MS_Bsdata_Copy(Ppoi As Integer)
        ' Copies the current Sdata tally into BSdata(Ppoi) and clears any earlier adjustment
        ' results for that slot.
        Dim xcnt, chh As Integer
        Dim Lsz(,) As Long

        BSdata(Ppoi).bunf = True '' 分類ＯＫ
        BSdata(Ppoi).ajsf = False
        ' The slot's diameter array is resized to ED_ks_cc entries, keeping existing entries, and
        ' every entry is overwritten below.
        ReDim Preserve BSdata(Ppoi).Dxx(ED_ks_cc - 1)
        For xcnt = 0 To ED_ks_cc - 1
            ' A new array for each diameter keeps the entries from sharing one Lsz.
            ReDim Lsz(29, 3)
            With Sdata(xcnt)
                BSdata(Ppoi).Dxx(xcnt).flg = .flg
                BSdata(Ppoi).Dxx(xcnt).Dxx = .Dxx
                For chh = 0 To 29
                    Lsz(chh, 0) = .Lsz(chh, 0)
                    Lsz(chh, 1) = .Lsz(chh, 1)
                    Lsz(chh, 2) = .Lsz(chh, 2)
                    ' Columns 0 to 2 of each of the 30 rows come from Sdata. Column 3, like DtgA,
                    ' starts at zero so the slot begins unadjusted.
                    Lsz(chh, 3) = 0
                Next
                BSdata(Ppoi).Dxx(xcnt).Dtg = .Dtg
                BSdata(Ppoi).Dxx(xcnt).DtgA = 0
                BSdata(Ppoi).Dxx(xcnt).Lsz = Lsz
            End With
        Next
    End Sub

    ''DGVに集計データを出力
    Private Sub Ms_DgvOut(Pdpoi As Integer)
        ' Writes slot Pdpoi into the grid and marks it as the current slot; MsUsCpoi is recomputed
        ' from the flags.
        Dim indCHH As Integer
        Dim kcol, kk As Integer
        Dim tng As Double
        Dim tng1 As Integer
        BSdata_Poi = Pdpoi '' 集計明細のＰｏｉｎｔｒ
        MsUsCpoi = -1 '' 使用可能項目
        For indCHH = 0 To ED_ks_cc - 1 '' 集計単位No
            ' Diameter i uses grid column 2i for its values and 2i + 1 for its partner; for
            ' example D13, index 3, uses columns 6 and 7.
            kcol = indCHH * 2
            If BSdata(Pdpoi).Dxx(indCHH).flg = True Then
                If MsUsCpoi < 0 Then
                    MsUsCpoi = kcol '''  左端の使用可==> 項目
                End If
                kcol = indCHH * 2
                '' 本数出力
                For kk = 0 To 17
                    ' Column 2 of Lsz is the count shown for length rows 0 to 17; zero or less
                    ' leaves the cell empty. For example, 1234 is shown as 1,234本.
                    If BSdata(Pdpoi).Dxx(indCHH).Lsz(kk, 2) > 0 Then
                        Me.DGVMeis.Rows(kk).Cells(kcol).Value = Format(BSdata(Pdpoi).Dxx(indCHH).Lsz(kk, 2), "###,###;()") + "本"
                    Else
                        Me.DGVMeis.Rows(kk).Cells(kcol).Value = ""
                    End If
                Next
                ' The total row shows Dtg divided by 1000, rounded half to even: 2500 gives 2.5,
                ' which becomes 2, and 3500 gives 4.
                tng = BSdata(Pdpoi).Dxx(indCHH).Dtg / 1000
                tng1 = CInt(Math.Round(tng, 0, MidpointRounding.ToEven))
                Me.DGVMeis.Rows(18).Cells(kcol).Value = Format(tng1, "##,###,##0") + "㎏"
                Me.DGVMeis.Columns(kcol).Visible = True
                ''使用可能
                If BSdata(Pdpoi).ajsf = True Then
                    Me.DGVMeis.Columns(kcol + 1).Visible = True
                Else
                    Me.DGVMeis.Columns(kcol + 1).Visible = False
                End If

            Else
                ' Both columns are hidden for an unused diameter.
                Me.DGVMeis.Columns(kcol).Visible = False
                Me.DGVMeis.Columns(kcol + 1).Visible = False
            End If
        Next

    End Sub

    ' As in 重量計算, the regroup check box is what 作成 reads through TDjyh.Sym.
    Private Sub CB_MsKSr_CheckedChanged(sender As Object, e As EventArgs) Handles CB_MsKSr.CheckedChanged
        ' TDjyh.Sym decides whether BT_MsGo calls M2_Hs5 and BUN_Hs02.
        TDjyh.Sym = CB_MsKSr.Checked
    End Sub

    Private Sub BT_MsEnd_Click(sender As Object, e As EventArgs) Handles BT_MsEnd.Click
        Me.Close()
    End Sub

    ' Mono's drop-down lists raise no TextChanged on a selection, so SelectedIndexChanged is handled too.
    Private Sub COB_Ms_TextChanged(sender As Object, e As EventArgs) Handles COB_Ms.TextChanged, COB_Ms.SelectedIndexChanged
        ' Changes made while Load or BT_MsGo hold FmInit are ignored; those paths draw the grid
        ' themselves.
        If FmInit = True Then
            Return
        End If
        Dim psno As Integer
        ' SelectedValue is the ID column, which is the BSdata slot to display.
        psno = CInt(COB_Ms.SelectedValue)
        Call Ms_DgvOut(psno)
    End Sub

    '' 調整計算
    Private Sub BT_MsRcal_Click(sender As Object, e As EventArgs) Handles BT_MsRcal.Click
        Dim psno As Integer
        Dim usc, enmk As Integer

        ' The slot comes from the combo's current value, not from BSdata_Poi.
        psno = CInt(Me.COB_Ms.SelectedValue)

        ' The partner column of every used diameter is shown before the adjustment dialog opens.
        For cnt As Integer = 0 To ED_ks_cc - 1  ''集計径数
            If BSdata(psno).Dxx(cnt).flg = True Then ''項目を使用するならば
                usc = cnt * 2
                Me.DGVMeis.Columns(usc + 1).Visible = True
            End If
        Next

        '' 数量計
        Dim Fm As Form_KAjast
        Fm = New Form_KAjast
        ' The dialog is modal, so the ajsf check below sees the state the dialog left behind.
        Fm.ShowDialog(Me)
        Fm.Dispose()
        ' If the slot still has ajsf False after the dialog closes, the partner columns are hidden
        ' again.
        If BSdata(psno).ajsf = False Then
            '' 再計算キャンセル
            For cnt As Integer = 0 To ED_ks_cc - 1  ''集計径数
                If BSdata(psno).Dxx(cnt).flg = True Then ''項目を使用するならば
                    enmk = cnt * 2
                    Me.DGVMeis.Columns(enmk + 1).Visible = False
                End If
            Next
        End If
    End Sub

    Private Sub BT_MsPrint_Click(sender As Object, e As EventArgs) Handles BT_MsPrint.Click
        Dim fpoint As Form_PrintM
        fpoint = New Form_PrintM
        ' Modal, and the dialog is disposed once it closes.
        fpoint.ShowDialog(Me)
        fpoint.Dispose()
    End Sub

End Class
