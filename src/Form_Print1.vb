''' <summary>
''' Builds and previews a printed listing of the rows of the owner form's DataGridView1, laid out
''' from the definition rows in PF_LData. Load fills the date boxes and hooks their input checks,
''' and the print button validates the date before calling PR_PrvOut1. PR_PrvOut1 reads the "marg",
''' "font", "dout" and "data" definitions through FU_PrjyohoC, measures the column layout in
''' SB_Doutpcs, works out lines per page, and counts pages per category in SB_DataC, in that order.
''' PR_PoInit then resets the paging cursor, and PRO_A4 draws each page from the shared fields
''' Po_Dtpoi, Po_Ddpoi, Po_Dno and PageNo, which carry state from one page to the next.
''' </summary>
Public Class Form_Print1

    ''' <summary>
    ''' Set from Owner in Load, so the form must be shown with a mainapp owner before any grid
    ''' access.
    ''' </summary>
    Private TForm As mainapp ' メインフォーム 
    ''' <summary>
    ''' Entries 0 to 5 are filled by SB_DataC; without grouping, only entry 0 is used.
    ''' </summary>
    Public Po_ipdt(6) As ST_IPDT ' 分類のためのデータグリドの明細行設定用（0～5分類用にプラス1　6は作業用として）

    ''' <summary>
    ''' Row count of the owner's grid at load time; the code always leaves out the last row, using
    ''' indices 0 to IPD_Cont - 2.
    ''' </summary>
    Private IPD_Cont As Integer ' 

    ''' <summary>
    ''' False for portrait A4 and True for landscape B5, chosen in BT_Print_Click.
    ''' </summary>
    Private PoLandS As Boolean = False ' 印刷方向 0:縦 1:横
    Private PoRawK As Printing.PaperKind = Printing.PaperKind.A4 ' 用紙サイズ

    ''' <summary>
    ''' Page width and height in millimetres, set in PR_PrvOut1 and used for the title line's right
    ''' end and the sample watermark's position.
    ''' </summary>
    Private PoPagW, PoPagH As Single

    Private PageNo As Integer = 1 ' 現在のページNo
    Private PageNoT As Integer = 1 ' 総ページ数
    ''' <summary>
    ''' Rows printed per page, computed in PR_PrvOut1; SB_DataC divides by it, so it must be above
    ''' zero before that call.
    ''' </summary>
    Private PageOc As Integer = 0 ' １枚の内容行数

    ''' <summary>
    ''' Top-left point of the column-title line, from the "dout" definition or from the margins plus
    ''' 15.
    ''' </summary>
    Private PoDop(1) As Single ' 定義 "dout" の X,Y座標
    ''' <summary>
    ''' Validated year, month and day, printed by PRO_A4 only when CB_Date is checked.
    ''' </summary>
    Private PoDate(2) As Integer ' 日付データ　年,月,日
    ''' <summary>
    ''' Column 0 is the running-number column, and columns 1 to 12 hold grid cells 0 to 11; only
    ''' indices 0 to 12 are filled by SB_Doutpcs.
    ''' </summary>
    Private PoDatp(15, 1) As Single
    ' データの横位置　0～11:列順　0:"No" 1～11:データタイトル　2列め:XとX+1の間は半分開ける
    '            values: 0" :データの相対Ｘ座標 1:Width

    Private PoDdatap As Integer ' データタイトルの行位置の配列の要素位置

    ' フォント
    Private PFont_nm As String
    Private PFont_sz As Integer
    ''' <summary>
    ''' Line height in millimetres, taken from the last title item measured in SB_Doutpcs; it is
    ''' used both as the row step and for the lines-per-page count.
    ''' </summary>
    Private PFont_Hs As Single

    ''' <summary>
    ''' When True, PRO_A4 prints one page of the definition's sample values instead of grid rows.
    ''' </summary>
    Private Po_Dtest As Boolean = False ' テストモード
    Private Po_Dtpoi As Integer ' 印刷対象分類　0～5:分類値  6:分類なしで全データ
    ''' <summary>
    ''' Grid row index of the next row to print; it moves forward across pages and is reset per
    ''' category.
    ''' </summary>
    Private Po_Ddpoi As Integer ' 印刷対象データの行位置
    ''' <summary>
    ''' Running row number, reset to 0 when a new category begins.
    ''' </summary>
    Private Po_Dno As Integer ' No

    ' IPDT構造体
    Structure ST_IPDT
        Dim dtus As Boolean   ' データ有無 True:有り  False:なし
        Dim dtco As Integer   ' データGvセルのデータ数（行数）
        ''' <summary>
        ''' Stays -1 for a category with no rows.
        ''' </summary>
        Dim dtsp As Integer   ' データGvセルの開始行位置Index（行番号-1) 
        ''' <summary>
        ''' Defaults to IPD_Cont - 2; it is narrowed to the last matching row once a row of that
        ''' category is found.
        ''' </summary>
        Dim dtep As Integer   ' データGvセルの終了行位置Index
        Dim dpct As Integer   ' ページ数（全部で）
    End Structure

#Region "起動時データ読込、データチェック関連"
    ' _____________________________________________________________
    '　概要：すべてのテキストボックスにEventを割つける
    '　引数：ｘxxxxx　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub SetAll_Dtext(ByVal ctrl As Control)

        ' The recursion runs before the type test, so TextBoxes inside nested containers are also
        ' hooked; every TextBox whose name contains "TB_D" gets the key check.
        If ctrl.HasChildren Then
            For Each c As Control In ctrl.Controls
                SetAll_Dtext(c)
                If TypeOf c Is TextBox Then
                    Dim Po_Na As String
                    Po_Na = c.Name
                    If Po_Na.IndexOf("TB_D") >= 0 Then
                        AddHandler c.KeyPress, AddressOf AllDtext_KeyPress
                    End If
                End If
            Next
        End If

    End Sub
    '――――――――――――――――――――――――――――――――――――――――――
    '　概要：テキストボックスの入力チェック
    '　引数：ｘxxxxx　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub AllDtext_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        Dim Po_Na As String
        Dim Po_TBZ As Integer
        Dim Po_TBV As Integer
        Dim Po_TB_Kta As String

        ' The handler is also wired to the form's own KeyPress, where the sender is the form; the
        ' TypeOf test makes those calls do nothing.
        If TypeOf sender Is TextBox Then

            Po_Na = CType(sender, Control).Name

            ' Enter or Tab triggers validation; digits and backspace pass through, and every other
            ' key is swallowed by setting Handled.
            If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Then
                Po_TB_Kta = CType(sender, Control).Text.Trim()
                If Integer.TryParse(Po_TB_Kta, Po_TBV) Then
                    Po_TBZ = 0
                    ' The message codes are 40 for a year below 2015, 41 for a month outside 1 to
                    ' 12, and the code from FU_DataC1 for the day. Other "TB_D" boxes only need to
                    ' parse as integers.
                    If Po_Na = "TB_Dyy" Then   ' *** 年
                        If Po_TBV < 2015 Then
                            Po_TBZ = 40
                        End If
                    ElseIf Po_Na = "TB_Dmm" Then   ' *** 月
                        If Po_TBV < 1 Or Po_TBV > 12 Then
                            Po_TBZ = 41
                        End If
                    ElseIf Po_Na = "TB_Ddd" Then   ' *** 日
                        Po_TBZ = FU_DataC1(Po_TBV)
                    End If

                    ' On an error the text is selected so the next keystroke replaces it; on
                    ' success, focus moves to the next control in tab order.
                    If Po_TBZ > 0 Then
                        EmesO(Po_TBZ, 0)
                        CType(sender, TextBox).SelectAll()
                    Else
                        Me.SelectNextControl(ActiveControl, True, True, True, True)
                    End If
                Else
                    ' Message 10 means the text is not an integer, for example an empty box after
                    ' trimming.
                    EmesO(10, 0)
                    CType(sender, TextBox).SelectAll()
                End If
            ElseIf e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then
            ElseIf e.KeyChar = Chr(8) Then
            Else
                e.Handled = True
            End If
        End If

    End Sub
    '――――――――――――――――――――――――――――――――――――――――――
    '　概要：日付のデータ範囲をチェックする関数
    '　引数：Pcdd (In) :日の値
    '　戻値：ｘxxxxx　:
    '   注釈：ｘxxxxx　:
    Private Function FU_DataC1(ByVal Pcdd As Integer) As Integer

        Dim Po_STRY As String
        Dim Po_STRM As String
        Dim Po_Mes_No As Integer ' メッセージ№

        Dim Po_STRD As String
        Dim Po_INTY As Integer
        Dim Po_INTM As Integer

        Po_STRD = ""
        Po_Mes_No = 0

        Po_STRY = TB_Dyy.Text.Trim()
        Po_STRM = TB_Dmm.Text.Trim()

        ' When year or month is blank, the day is only checked against 1 to 31 with code 44.
        ' Otherwise both boxes must parse as integers, or Integer.Parse throws.
        If Po_STRY <> "" And Po_STRM <> "" Then
            Po_INTY = Integer.Parse(Po_STRY)
            Po_INTM = Integer.Parse(Po_STRM)
            ' The month text is compared as a number through implicit conversion, so "02" matches
            ' 2. In a leap year day 29 passes; in other years it returns 42.
            If Po_STRM = 2 Then
                If DateTime.IsLeapYear(Po_INTY) Then
                    If Pcdd < 1 Or Pcdd > 29 Then
                        Po_Mes_No = 42
                    End If
                Else
                    If Pcdd < 1 Or Pcdd > 28 Then
                        Po_Mes_No = 42
                    End If
                End If
            ElseIf Po_STRM = 4 Or Po_STRM = 6 Or Po_STRM = 9 Or Po_STRM = 11 Then
                If Pcdd < 1 Or Pcdd > 30 Then
                    Po_Mes_No = 42
                End If

            Else
                If Pcdd < 1 Or Pcdd > 31 Then
                    Po_Mes_No = 42
                End If
            End If
        Else
            If Pcdd < 1 Or Pcdd > 31 Then
                Po_Mes_No = 44
            End If
        End If

        ' A return of 0 means the day is valid; any other value is a message number for EmesO.
        FU_DataC1 = Po_Mes_No

    End Function
#End Region

#Region "フォームロード～終了処理"
    Private Sub Form_Print1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim pi_date As DateTime = DateTime.Now
        ' Owner is converted to mainapp here; the later TForm.DataGridView1 accesses depend on
        ' this.
        TForm = Owner ' mainappを設定

        TB_Dyy.Text = pi_date.ToString("yyyy")
        TB_Dmm.Text = pi_date.ToString("MM")
        TB_Ddd.Text = pi_date.ToString("dd")
        ' The row count is captured once, so rows added to the grid after this form opens are not
        ' printed.
        IPD_Cont = TForm.DataGridView1.RowCount
        SetAll_Dtext(Me)

        ' タイトルへプリンタ情報の表示
        Dim objPD As New System.Drawing.Printing.PrintDocument()
        ' Reads the default printer's name from a fresh PrintDocument and appends it to the title
        ' bar.
        Dim prName As String = objPD.PrinterSettings.PrinterName
        Me.Text = Me.Text + "(" + prName + ")"

    End Sub
    '――――――――――――――――――――――――――――――――――――――――――
    '　概要：終了できます！
    '　引数：ｘxxxxx　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub BT_End_Click(sender As Object, e As EventArgs) Handles BT_End.Click
        Me.Close()
    End Sub
    '――――――――――――――――――――――――――――――――――――――――――
    '　概要：日付を印刷チェック変更
    '　引数：ｘxxxxx　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub CB_Date_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Date.CheckedChanged
        ' The date group box is enabled only while date printing is checked.
        GB_Date.Enabled = CB_Date.Checked
    End Sub
    '――――――――――――――――――――――――――――――――――――――――――
    '　概要：このフォーム閉じる前にメインにフォーカス　なぜか出来ないので
    '　引数：ｘxxxxx　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub Form_Print1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        mainapp.Focus()

    End Sub
#End Region

#Region "データ印刷処理"

    Private Sub BT_Print_Click(sender As Object, e As EventArgs) Handles BT_Print.Click

        Dim pgset As New System.Drawing.Printing.PageSettings
        Dim po_mesno As Integer = 0

        ' The checks from the KeyPress handler are repeated here because the button can be clicked
        ' without pressing Enter in a box. A month error (41) overwrites a year error (40), and
        ' the day is checked only when both pass.
        If CB_Date.Checked = True Then
            If TB_Dyy.Text.Trim() <> "" And TB_Dmm.Text.Trim() <> "" And TB_Ddd.Text.Trim() <> "" Then
                PoDate(0) = Integer.Parse(TB_Dyy.Text.Trim())
                PoDate(1) = Integer.Parse(TB_Dmm.Text.Trim())
                PoDate(2) = Integer.Parse(TB_Ddd.Text.Trim())

                If PoDate(0) < 2015 Then
                    po_mesno = 40
                End If
                If PoDate(1) < 1 Or PoDate(1) > 12 Then
                    po_mesno = 41
                End If
                If po_mesno = 0 Then
                    po_mesno = FU_DataC1(PoDate(2))
                End If
            Else
                ' Message 47 is reported when any of the three date boxes is blank.
                po_mesno = 47
            End If
        End If

        ' Any error stops printing before paper settings or the preview are touched.
        If po_mesno > 0 Then
            EmesO(po_mesno, 0)
            Exit Sub
        End If

        ' 用紙の選択した値をセット
        If RB_PLa4.Checked = True Then
            D_PrintfR(5)
            PoLandS = False
            PoRawK = Printing.PaperKind.A4
        Else
            D_PrintfR(6)
            PoLandS = True
            PoRawK = Printing.PaperKind.B5
        End If

        ' The preview is built only when PF_LDatac is positive.
        If PF_LDatac > 0 Then
            PR_PrvOut1()

        End If

    End Sub
    '――――――――――――――――――――――――――――――――――――――――――
    '　概要：印刷設定とプレビュー表示
    '　引数：ｘxxxxx　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub PR_PrvOut1()

        Dim Pa4_pf As System.Drawing.Printing.PaperSize ' 用紙サイズ

        Dim poj As Integer
        Dim Po_bufp(10) As Single

        Dim Po_pgsp As New Printing.PageSettings
        Dim Po_pgset As New System.Windows.Forms.PageSetupDialog
        ' The first paper size matching PoRawK is used; if none matches, the new PageSettings
        ' keeps its default size.
        For Each Pa4_pf In PrintDocument1.PrinterSettings.PaperSizes
            ' Mono reports every paper of a CUPS printer as Custom, so the paper name is compared too;
            ' PaperKind.B5 is JIS B5, which CUPS names "B5 (JIS)".
            If Pa4_pf.Kind = PoRawK OrElse (Pa4_pf.Kind = Printing.PaperKind.Custom AndAlso Pa4_pf.PaperName.Replace(" (JIS)", "") = PoRawK.ToString()) Then
                Po_pgsp.PaperSize = Pa4_pf
                Exit For
            End If
        Next

        Po_pgset.PageSettings = Po_pgsp
        Po_pgset.EnableMetric = False
        ' This default left margin of 15 is replaced below when a valid "marg" definition exists.
        Po_pgsp.Margins.Left = 15
        Po_pgsp.Landscape = PoLandS
        SB_PgLand(Po_pgsp)
        ' Dividing by 100 and multiplying by 25.4 converts hundredths of an inch to millimetres;
        ' for example, 1169 becomes about 296.9.
        PoPagH = FU_PgBounds(Po_pgsp).Height / 100 * 25.4F
        PoPagW = FU_PgBounds(Po_pgsp).Width / 100 * 25.4F

        ' "marg" gives top, bottom, left and right in slots 1 to 4 of Po_bufp.
        If FU_PrjyohoC("marg", poj, Po_bufp, Po_pgsp) Then
            Po_pgsp.Margins.Top = Po_bufp(1)
            Po_pgsp.Margins.Bottom = Po_bufp(2)
            Po_pgsp.Margins.Left = Po_bufp(3)
            Po_pgsp.Margins.Right = Po_bufp(4)
        End If

        Po_pgset.Dispose()

        ' The default font is used only for measuring when no valid "font" definition exists;
        ' PFont_nm and PFont_sz are not set in that case.
        Dim objFont As New System.Drawing.Font("メイリオ", 10)
        If FU_PrjyohoC("font", poj, Po_bufp, Po_pgsp) Then
            PFont_nm = PF_LData(poj)(1)
            PFont_sz = Po_bufp(2)
            objFont.Dispose()
            objFont = New System.Drawing.Font(PFont_nm, PFont_sz)
        End If

        ' FU_PrjyohoC has already added the left and top margins to the "dout" values.
        If FU_PrjyohoC("dout", poj, Po_bufp, Po_pgsp) Then
            PoDop(0) = Po_bufp(1)
            PoDop(1) = Po_bufp(2)
            ' データ出力始点の初期化

        Else
            PoDop(0) = Po_pgsp.Margins.Left
            PoDop(1) = Po_pgsp.Margins.Top + 15

        End If

        ' PoDdatap keeps the "data" row's index so PRO_A4's test mode can print its sample values.
        ' Without a valid 14-field "data" row, printing stops here.
        If FU_PrjyohoC("data", poj, Po_bufp, Po_pgsp) Then
            PoDdatap = poj
            SB_Doutpcs(poj, objFont, Po_pgsp.Margins.Left) ' データ出力始点の初期化
        Else
            MsgBox("定義ファイルのdataに誤りがあるため印刷できません！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "印刷処理の中止") '
            objFont.Dispose()
            Exit Sub
        End If
        objFont.Dispose()

        ' *** 印字可能行数の計算 ***
        Dim Po_Did As Single
        ' The space left for data rows is the page height minus the title's top, one line for the
        ' title itself, and the bottom margin.
        Po_Did = PoPagH - PoDop(1) - PFont_Hs - Po_pgsp.Margins.Bottom

        ' Assigning a Single to an Integer rounds instead of truncating, so the next test undoes a
        ' round-up. For example, 233.5 / 5 = 46.7 becomes 47, and 235 > 233.5 brings it back to
        ' 46.
        PageOc = Po_Did / PFont_Hs
        If Po_Did < PFont_Hs * PageOc Then
            PageOc -= 1
        End If

        ' This must follow the PageOc calculation, because the page counts divide by it.
        SB_DataC() ' 分類単位の枚数計算

        Po_Dtest = False
        If CB_Ptest.Checked = True Then
            Po_Dtest = True

        End If

        ' 印刷を実行する
        Dim pd As New System.Drawing.Printing.PrintDocument()
        ' The handlers are added before the preview and removed after ShowDialog returns.
        ' BeginPrint resets the paging state, so both the preview run and a print from the preview
        ' start at page 1.
        AddHandler pd.PrintPage, AddressOf PRO_A4
        AddHandler pd.BeginPrint, AddressOf PR_PoInit

        Dim PreviewDialog1 As New PrintPreviewDialog()
        PreviewDialog1.Document = pd
        ' Setting these page settings as the document default makes each PrintPage receive these
        ' margins and this orientation in e.PageSettings.
        PreviewDialog1.Document.DefaultPageSettings = Po_pgsp

        PreviewDialog1.StartPosition = FormStartPosition.Manual ' フォームの開始位置を指定できるようにする
        PreviewDialog1.SetBounds(500, 300, 600, 600) ' プレビューダイアログの大きさと開始座標を設定
        PreviewDialog1.PrintPreviewControl.Zoom = 0.25
        PreviewDialog1.PrintPreviewControl.Columns = 2     ' 見開きページ数
        PreviewDialog1.PrintPreviewControl.Rows = 1 ' 縦に並べるページ数

        SB_PrvPrint(PreviewDialog1)
        PreviewDialog1.ShowDialog()

        RemoveHandler pd.PrintPage, AddressOf PRO_A4
        RemoveHandler pd.BeginPrint, AddressOf PR_PoInit
        PreviewDialog1.Dispose()
        pd.Dispose()

    End Sub


    ''' <summary>
    ''' Every run of the document, the preview's and a print from the preview, starts on the first page.
    ''' </summary>
    Private Sub PR_PoInit(sender As Object, e As Printing.PrintEventArgs)
        ' The loop stops at the first used category among 0 to 4, or at 5 if none of them is used.
        ' Po_Ddpoi then takes that category's start row, which is -1 when that category is unused.
        PageNo = 1
        Po_Dno = 0
        Po_Dtpoi = 0
        Do While Po_Dtpoi < 5 AndAlso Po_ipdt(Po_Dtpoi).dtus = False
            Po_Dtpoi += 1
        Loop
        Po_Ddpoi = Po_ipdt(Po_Dtpoi).dtsp
    End Sub

    ''' <summary>
    ''' Resets categories 0 to 5, then either counts the rows per category or puts every row into
    ''' category 0, and sets PageNoT.
    ''' </summary>
    Private Sub SB_DataC()
        Dim Po_I As Integer

        For Po_I = 0 To 5
            Po_ipdt(Po_I).dtus = False
            Po_ipdt(Po_I).dtco = 0
            Po_ipdt(Po_I).dtsp = -1
            Po_ipdt(Po_I).dtep = IPD_Cont - 2
            Po_ipdt(Po_I).dpct = 0

        Next

        ' In grouping mode the "Cbun" cell decides the category. A blank cell counts as 0, text
        ' that is not a number as -1, and numbers outside 0 to 5 are ignored. The first match sets
        ' dtsp and the last match sets dtep.
        If CB_Bunr.Checked = True Then

            Dim Po_Cntx2 As Integer

            Dim Po_DataGV As DataGridView

            Dim Po_DT1 As String

            Dim Po_bnr As Integer

            Po_DataGV = TForm.DataGridView1
            For Po_Cntx2 = 0 To IPD_Cont - 2
                '  取り材分類　0～5

                Po_DT1 = Po_DataGV.Rows(Po_Cntx2).Cells("Cbun").Value
                If Po_DT1 Is Nothing Or Po_DT1 = "" Then
                    Po_bnr = 0
                ElseIf Not Integer.TryParse(Po_DT1.Trim(), Po_bnr) Then
                    Po_bnr = -1
                End If
                If Po_bnr >= 0 And Po_bnr <= 5 Then  ' *** その分類の行が有れば ***
                    If Po_ipdt(Po_bnr).dtus = False Then
                        Po_ipdt(Po_bnr).dtus = True
                        Po_ipdt(Po_bnr).dtsp = Po_Cntx2
                    End If
                    Po_ipdt(Po_bnr).dtco += 1
                    Po_ipdt(Po_bnr).dtep = Po_Cntx2
                End If

            Next

            Po_DataGV = Nothing

            ' Each category starts on a new page, so the total is the sum of each category's
            ' rounded-up page count. For example, 95 rows at 46 per page gives 95 \ 46 = 2, plus 1
            ' for the remainder of 3, which is 3 pages.
            PageNoT = 0 ' 総ページ数
            ' 総数に対する数を配分

            For Po_I = 0 To 5
                If Po_ipdt(Po_I).dtus Then
                    Po_ipdt(Po_I).dpct = Po_ipdt(Po_I).dtco \ PageOc
                    If Po_ipdt(Po_I).dtco Mod PageOc > 0 Then
                        Po_ipdt(Po_I).dpct += 1
                    End If

                    PageNoT += Po_ipdt(Po_I).dpct
                End If

            Next

        Else
            '  なし分類
            Po_ipdt(0).dtus = True 'データ有
            ' The last grid row is excluded, so the count is IPD_Cont - 1 over indices 0 to
            ' IPD_Cont - 2.
            Po_ipdt(0).dtco = IPD_Cont - 1 ' データ数　（行数とみなす）
            Po_ipdt(0).dtsp = 0 ' データGvセルの開始行位置Index（行番号-1) 
            Po_ipdt(0).dtep = IPD_Cont - 2 ' データGvセルの終了行位置Index

            Po_ipdt(0).dpct = Po_ipdt(0).dtco \ PageOc
            If Po_ipdt(0).dtco Mod PageOc > 0 Then
                Po_ipdt(0).dpct += 1
            End If

            PageNoT = Po_ipdt(0).dpct ''総ページ数

        End If

    End Sub


    ''' <summary>
    ''' Measures each title in the "data" definition row, in millimetres, on a screen Graphics. Item
    ''' n gets its X in PoDatp(n - 1, 0) and its measured width in PoDatp(n - 1, 1); X advances by
    ''' each item's measured bounds. The second column is shifted right by one space width.
    ''' </summary>
    Private Sub SB_Doutpcs(ByRef Ppoi As Integer, ByVal Pfont As System.Drawing.Font, ByVal Pmleft As Single)
        '―――――――――――――――――――――――――――――――――――――――――――――――――――――
        '
        '■機能　　：
        '
        '□引数　　
        '　Ppoi (In)：データの文字列の行インデックス
        '
        '■戻り値　：　なし 
        '
        '□備考　　：
        '
        '―――――――――――――――――――――――――――――――――――――――――――――――――――――
        Dim item As String
        Dim Po_Cnty, Po_CntYY As Integer

        Dim Po_Dr As System.Drawing.Graphics
        Po_Dr = Me.CreateGraphics()

        Dim Po_StrF As System.Drawing.StringFormat
        Dim Po_Rect As System.Drawing.RectangleF
        Dim Po_B1w, po_spw As Single

        Dim Po_StrSiz As System.Drawing.SizeF
        Dim cr() As Drawing.CharacterRange
        Dim Po_Ichi As System.Drawing.Region()
        Dim Po_lenmoji As Integer
        Dim Po_LenHAN As Single
        Dim Po_LenMm As Single
        Dim Ppgl As Single

        ' The validated "data" row has 14 fields, so items 1 to 13 fill PoDatp rows 0 to 12.
        Po_Cnty = PF_LData(Ppoi).Length - 1 ' データの項目数

        Ppgl = Pmleft
        ' Grid の寸法による y 座標上のデータ列位置開始と終了（データのグリッドの行はPmgridg1～）
        Po_Dr.PageUnit = Drawing.GraphicsUnit.Millimeter
        Po_Dr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias


        Po_StrF = New Drawing.StringFormat()
        Po_Rect = New Drawing.RectangleF(0, 0, 100, 10)
        Po_B1w = Po_Dr.MeasureString("B", Pfont).Width
        po_spw = Po_Dr.MeasureString(" ", Pfont).Width * FU_MesMm(Po_Dr)

        Po_StrSiz = System.Windows.Forms.TextRenderer.MeasureText(Po_Dr, "0", Pfont, New Drawing.Size(100, 100), System.Windows.Forms.TextFormatFlags.NoPadding)
        ' *** 文字列は 0～9、A～Z B1w = 内部余白 ***

        For Po_CntYY = 1 To Po_Cnty  ' データの項目を打ち出す
            item = PF_LData(Ppoi)(Po_CntYY)
            Po_lenmoji = item.Length
            Po_StrSiz = Po_Dr.MeasureString(item, Pfont, 1000, Po_StrF)
            ReDim cr(0)
            cr(0) = New Drawing.CharacterRange(0, Po_lenmoji)
            Po_StrF.SetMeasurableCharacterRanges(cr)
            ' MeasureCharacterRanges over the whole string gives its bounding box. Its width sets
            ' the next column's start, and its height overwrites PFont_Hs on each pass, so the
            ' last item's height is the one kept.
            Po_Ichi = Po_Dr.MeasureCharacterRanges(item, Pfont, Po_Rect, Po_StrF)
            Dim rect As System.Drawing.RectangleF = Po_Ichi(0).GetBounds(Po_Dr)
            PFont_Hs = rect.Height * FU_MesMm(Po_Dr)   ' 文字の行の高さを文字から測って配列の時に計算
            Po_LenHAN = Po_Dr.MeasureString(item, Pfont).Width * FU_MesMm(Po_Dr)

            Po_LenMm = Po_LenHAN * 0.35277778F  ' （Incchi; * 72） / 25.4

            ' Ppgl starts at the left margin passed in, not at PoDop(0).
            PoDatp(Po_CntYY - 1, 0) = Ppgl
            If Po_CntYY = 2 Then
                PoDatp(Po_CntYY - 1, 0) += po_spw
            End If
            PoDatp(Po_CntYY - 1, 1) = Po_LenHAN

            Ppgl += rect.Width * FU_MesMm(Po_Dr)

        Next

        Po_Dr.Dispose()
        Po_StrF.Dispose()

    End Sub
#End Region


#Region "印刷処理"
    '―――――――――――――――――――――――――――――――――――――――――――――――――――――
    '
    '■機能　　：
    '        　
    '□引数　　
    '　Pcnm (In)：項目名　"font" データディメンジョン２、１:(行)項目名　２:フォント名　３:サイズ) "data" データディメンジョン２、１:(行)項目名　２:Ｘ座標　3:Ｙ座標　4:間隔X 5:間隔Ｙ）
    '　Ppoi (Out):（見つかった時は0以上）
    '   Pobf (In)：求めたX,Y座標、間隔X,間隔Y,継足し
    '戻値　　：True (Boolean) 該当の項目が存在する時Trueが返される
    '   注釈：
    Private Function FU_PrjyohoC(Pcnm As String, ByRef Ppoi As Integer, ByRef Pobf() As Single, Ppps As Printing.PageSettings) As Boolean
        ' Only the first definition row whose field 0 equals Pcnm is examined; a later valid
        ' duplicate is never seen. Pobf needs at least five slots, and it may be partly
        ' overwritten even when the function returns False.
        Dim flg = False
        Dim Po_cnt As Integer = 0
        Dim item() As String
        Dim Po_osx, po_osy As Single

        Ppoi = -1 '見つからない時はマイナス１が返される
        Dim Po_Poi As Integer
        Dim Po_Chk As Boolean     '

        po_osy = Ppps.Margins.Top
        Po_osx = Ppps.Margins.Left
        For Each item1 In PF_LData
            Dim Po_ls1 As Integer
            item = item1
            Po_ls1 = item.Length
            If item(0) = Pcnm Then
                Po_Chk = True
                Select Case item(0)
                    Case "font"
                        ' "font" needs exactly 3 fields, a non-blank name and a numeric size; the
                        ' size goes into Pobf(2).
                        If Po_ls1 <> 3 Then
                        Else
                            If Not item(1) = "" And Not item(2) = "" Then
                                If Single.TryParse(item(2), Pobf(2)) Then
                                    Ppoi = Po_cnt

                                End If
                            End If
                        End If

                    ' TryParse writes 0 into a slot it fails to parse, so earlier values in
                    ' Pobf(1) to Pobf(4) can be lost.
                    Case "marg"
                        If Po_ls1 = 5 Then
                            For Po_Poi = 1 To 4
                                If Not Single.TryParse(item(Po_Poi), Pobf(Po_Poi)) Then
                                    Po_Chk = False
                                End If
                            Next
                        Else
                            Po_Chk = False
                        End If

                        If Po_Chk Then
                            Ppoi = Po_cnt
                        End If

                    ' These positions are made relative to the margins. For example, 10 and 20
                    ' with a left margin of 15 and a top margin of 30 become 25 and 50.
                    Case "dout", "page", "hdat1", "hdat2", "date"
                        If Po_ls1 = 3 Then
                            For Po_Poi = 1 To 2
                                If Not Single.TryParse(item(Po_Poi), Pobf(Po_Poi)) Then
                                    Po_Chk = False
                                End If
                            Next
                        Else
                            Po_Chk = False
                        End If

                        If Po_Chk Then
                            Ppoi = Po_cnt
                            Pobf(1) += Po_osx
                            Pobf(2) += po_osy
                        End If
                    ' These kinds only need exactly 2 fields; the caller reads the text from field
                    ' 1.
                    Case "head", "datt"
                        If Po_ls1 <> 2 Then
                            Po_Chk = False '  項目数が違う
                        End If
                        If Po_Chk Then
                            Ppoi = Po_cnt
                        End If
                    ' Exactly 14 fields are required: the name, the No title and 12 column values,
                    ' matching the 12 grid cells PRO_A4 prints.
                    Case "data"
                        Po_Chk = True
                        If Po_ls1 <> 14 Then  ' Case "data"
                            Po_Chk = False ' 項目数が違う
                        End If
                        If Po_Chk Then
                            Ppoi = Po_cnt
                        End If

                    ' "hout" needs 4 fields. Its two numbers are not offset by the margins, and
                    ' the caller prints field 3.
                    Case "hout"
                        ' 見出しの出力内容      
                        If Po_ls1 = 4 Then
                            For Po_Poi = 1 To 2
                                If Not Single.TryParse(item(Po_Poi), Pobf(Po_Poi)) Then
                                    Po_Chk = False
                                End If
                            Next
                        Else
                            Po_Chk = False
                        End If

                        If Po_Chk Then
                            Ppoi = Po_cnt '   OK
                        End If

                End Select
                Exit For
            End If

            Po_cnt += 1

        Next

        If Ppoi >= 0 Then
            flg = True
        End If

        Return flg

    End Function
    '_____________________________________________________________
    '
    '   概要：印刷処理
    '　引数：ｘxxxxx　sender As Object　:
    '　　　：e As Drawing.Printing.PrintPageEventArgs　:
    '　戻値：なし
    '   注釈：ｘxxxxx　:
    Private Sub PRO_A4(sender As Object, e As Drawing.Printing.PrintPageEventArgs)

        ' Draws one page. Header items are placed from their definitions, then the title line and
        ' rule are drawn, then up to PageOc rows. The paging fields are advanced, and HasMorePages
        ' is set from whether another row or category remains.
        Const Index_dfon As Integer = 1      ' フォント名

        Dim Po_pgsp As System.Drawing.Printing.PageSettings
        Po_pgsp = e.PageSettings
        Dim dra1 = e.Graphics
        dra1.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        dra1.PageScale = 1
        SB_PgDpi(dra1)

        Dim objFont As New System.Drawing.Font("メイリオ", 10, Drawing.GraphicsUnit.Point)

        Dim Po_bufpsp(10) As Single
        Dim Po_bufd(22) As Single
        Dim Po_bufh(7) As String  ' データタイトル行の項目の配列
        Dim Po_poj As Integer


        Dim PoPagT, PoPagB As Single
        Dim PoPagL, PoPagR As Single
        PoPagT = e.MarginBounds.Top
        PoPagB = e.MarginBounds.Bottom
        PoPagL = e.MarginBounds.Left
        PoPagR = e.MarginBounds.Right * 0.35277778F '（Inchi; * 72） / 25.4

        Dim bsh As System.Drawing.Brush
        Dim pen As System.Drawing.Pen
        bsh = Brushes.Black

        pen = New System.Drawing.Pen(Brushes.Black, 0.1F)

        Dim Po_Fsz As Integer
        ' Each FU_PrjyohoC call reuses Po_bufpsp, so the values must be read right after the
        ' matching call.
        If FU_PrjyohoC("font", Po_poj, Po_bufpsp, Po_pgsp) Then
            Po_Fsz = Po_bufpsp(2)
            objFont.Dispose()
            objFont = New System.Drawing.Font(PF_LData(Po_poj)(Index_dfon), Po_Fsz)
        End If

        Dim Po_His As String

        If FU_PrjyohoC("page", Po_poj, Po_bufpsp, Po_pgsp) Then

            ' The page number is shown as current over total; for example, "2/3" on the second of
            ' three pages.
            Po_His = CStr(PageNo) + "/" + CStr(PageNoT)
            SB_DrawStr(dra1, Po_His, objFont, bsh, Po_bufpsp(1), Po_bufpsp(2))  ' ページ行

        End If
        ' Integer parts are concatenated without leading zeros, with the year, month and day
        ' characters placed after each number.
        If FU_PrjyohoC("date", Po_poj, Po_bufpsp, Po_pgsp) And CB_Date.Checked = True Then  ' 日付設定
            Dim Po_DT(5) As String
            Po_DT(0) = PoDate(0)
            Po_DT(1) = "年"
            Po_DT(2) = PoDate(1)
            Po_DT(3) = "月"
            Po_DT(4) = PoDate(2)
            Po_DT(5) = "日"
            Po_His = String.Concat(Po_DT)
            SB_DrawStr(dra1, Po_His, objFont, bsh, Po_bufpsp(1), Po_bufpsp(2)) '

        End If

        If FU_PrjyohoC("hdat1", Po_poj, Po_bufpsp, Po_pgsp) And TB_Od1.Text.Trim() <> "" Then  ' 見出し１設定
            Po_His = TB_Od1.Text.Trim() ' 項目
            SB_DrawStr(dra1, Po_His, objFont, bsh, Po_bufpsp(1), Po_bufpsp(2))
        End If
        If FU_PrjyohoC("hdat2", Po_poj, Po_bufpsp, Po_pgsp) And TB_Od2.Text.Trim() <> "" Then  ' 見出し２設定

            Po_His = TB_Od2.Text.Trim() ' 項目
            SB_DrawStr(dra1, Po_His, objFont, bsh, Po_bufpsp(1), Po_bufpsp(2))
        End If

        If FU_PrjyohoC("hout", Po_poj, Po_bufpsp, Po_pgsp) Then ' 各寸法データの内容を書く

            Po_His = PF_LData(Po_poj)(3).Trim() ' 項目
            SB_DrawStr(dra1, Po_His, objFont, bsh, Po_bufpsp(1), Po_bufpsp(2))
        End If

        ' The translucent watermark is centred across the printable width; its top is half the
        ' height between the margins, measured from the page top.
        If UserFlg = False Then
            Dim bsh2 = New SolidBrush(Color.FromArgb(100, Color.Black))
            Dim Sample_fo = New Drawing.Font("メイリオ", 45, FontStyle.Bold)
            Dim Sample_str As String = "サ ン プ ル 印 刷"
            Dim Sample_w As Single = dra1.MeasureString(Sample_str, Sample_fo).Width * FU_MesMm(dra1)
            Dim Sample_top As Single = (PoPagH - Po_pgsp.Margins.Top - Po_pgsp.Margins.Bottom) / 2
            Dim Sample_left As Single = (PoPagW - Po_pgsp.Margins.Left - Po_pgsp.Margins.Right) / 2 - Sample_w / 2
            SB_DrawStr(dra1, Sample_str, Sample_fo, bsh2, Sample_left + Po_pgsp.Margins.Left, Sample_top)
            bsh2.Dispose()
            Sample_fo.Dispose()
        End If

        '*** データタイトル行の内容
        Dim Po_tyt As String = "  No    径(D) 切寸法(㎜)  本  数   取り材1(㎜)  本  数  相取り  取り材2(㎜)  本  数  相取り    実重量(㎏) 分類"

        If FU_PrjyohoC("head", Po_poj, Po_bufpsp, Po_pgsp) Then  ' データ設定

            Po_tyt = PF_LData(Po_poj)(1) ' データ項目
        End If

        '*** データタイトル行の出力
        Dim po_xx, po_yy, po_yy2 As Single
        po_xx = PoDop(0)
        po_yy = PoDop(1)
        po_yy2 = po_yy + PFont_Hs
        SB_DrawStr(dra1, Po_tyt, objFont, bsh, po_xx, po_yy)

        ' The rule runs from the title's start to the right margin, one line height below the
        ' title's top.
        dra1.DrawLine(pen, po_xx, po_yy2, PoPagW - Po_pgsp.Margins.Right, po_yy2) ' タイトル線

        Dim Po_StrF As New System.Drawing.StringFormat()
        Dim Po_Rect As System.Drawing.RectangleF
        Po_StrF.LineAlignment = Drawing.StringAlignment.Near
        ' The running-number column is right-aligned. In the loop, Alignment ends each row as Far
        ' from column 11, so the No column stays right-aligned on later rows.
        Po_StrF.Alignment = Drawing.StringAlignment.Far
        Po_Rect = New System.Drawing.RectangleF(0, 0, 60, 20)
        Po_Rect.Height = PFont_Hs

        ' Test mode fills every line with the "data" definition's fields 2 to 13 and always ends
        ' after one page.
        If Po_Dtest Then
            For Po_L1 As Integer = 1 To PageOc

                po_yy += PFont_Hs ' 変わると加算
                Po_Rect.Y = po_yy

                Po_His = Format(Po_L1, "#####;()")
                Po_Rect.X = PoDatp(0, 0)
                Po_Rect.Width = PoDatp(0, 1)

                SB_DrawStr(dra1, Po_His, objFont, bsh, Po_Rect, Po_StrF)

                With TForm.DataGridView1
                    For Po_L2 As Integer = 0 To 11

                        ' Grid cell 0 is left-aligned, and the other cells are right-aligned.
                        If Po_L2 = 0 Then
                            Po_StrF.Alignment = Drawing.StringAlignment.Near
                        Else
                            Po_StrF.Alignment = Drawing.StringAlignment.Far
                        End If
                        Po_Rect.X = PoDatp(Po_L2 + 1, 0)
                        Po_Rect.Width = PoDatp(Po_L2 + 1, 1)
                        Po_His = PF_LData(PoDdatap)(Po_L2 + 2).Trim() ' データ項目
                        SB_DrawStr(dra1, Po_His, objFont, bsh, Po_Rect, Po_StrF)

                    Next
                End With
            Next

            e.HasMorePages = False

        Else
            Dim bflg1 As Boolean = False
            Dim bflg2 As Boolean = False

            For Po_L1 As Integer = 1 To PageOc

                If CB_Bunr.Checked Then ' *** 分類を使う ***
                    Dim Po_i1 As Integer

                    Dim Po_DataGV As DataGridView
                    Dim Po_DT1 As String

                    Dim Po_bnr As Integer

                    Po_i1 = 0
                    Po_DataGV = TForm.DataGridView1
                    ' This scans forward for the next row of the current category. If none is
                    ' found, the For variable ends at dtep + 1, and the check below treats the
                    ' category as finished.
                    For Po_i1 = Po_Ddpoi To Po_ipdt(Po_Dtpoi).dtep

                        '  取り材分類　0～5
                        Po_bnr = 0
                        Po_DT1 = Po_DataGV.Rows(Po_i1).Cells("Cbun").Value

                        ' A blank category is treated as 0 and one that is no number as -1, which
                        ' matches no category, as in the grouping count.
                        If Po_DT1 <> "" AndAlso Not Integer.TryParse(Po_DT1.Trim(), Po_bnr) Then
                            Po_bnr = -1
                        End If

                        If Po_bnr = Po_Dtpoi Then  ' *** その分類の行が有れば ***
                            Exit For
                        End If
                    Next
                    Po_Ddpoi = Po_i1
                    Po_DataGV = Nothing

                End If

                ' Once the category's rows are used up, the remaining iterations of the line loop
                ' only set bflg1.
                If Po_Ddpoi <= Po_ipdt(Po_Dtpoi).dtep Then
                    ' データをシートへ転記
                    po_yy += PFont_Hs ' 変わると加算
                    Po_Rect.Y = po_yy
                    Po_Dno += 1
                    Po_His = Format(Po_Dno, "#####;()")

                    Po_Rect.X = PoDatp(0, 0)
                    Po_Rect.Width = PoDatp(0, 1)

                    SB_DrawStr(dra1, Po_His, objFont, bsh, Po_Rect, Po_StrF)

                    With TForm.DataGridView1
                        For Po_L2 As Integer = 0 To 11
                            If Po_L2 = 0 Then
                                Po_StrF.Alignment = Drawing.StringAlignment.Near
                            Else
                                Po_StrF.Alignment = Drawing.StringAlignment.Far
                            End If
                            Po_Rect.X = PoDatp(Po_L2 + 1, 0)
                            Po_Rect.Width = PoDatp(Po_L2 + 1, 1)

                            ' Printed grid cells are 0 to 11 by index, placed in layout columns 1
                            ' to 12.
                            Po_His = .Rows(Po_Ddpoi).Cells(Po_L2).Value ' データ項目
                            SB_DrawStr(dra1, Po_His, objFont, bsh, Po_Rect, Po_StrF)

                        Next
                    End With

                    Po_Ddpoi += 1  ' 次の行へ

                Else
                    bflg1 = True ' データ出力終了
                End If

            Next

            ' This catches a category that ends exactly on the last line of the page, so no empty
            ' page follows.
            If bflg1 = False Then
                If Po_Ddpoi > Po_ipdt(Po_Dtpoi).dtep Then
                    bflg1 = True ' データ出力終了
                End If
            End If

            ' In grouping mode the next used category starts a new page with numbering restarted
            ' at 1. When there is none, or when grouping is off, bflg2 stays False and printing
            ' ends.
            If bflg1 Then
                If CB_Bunr.Checked Then ' *** 分類を使う ***
                    Dim Po_Cry As Integer

                    Po_Dtpoi += 1
                    For Po_Cry = Po_Dtpoi To 5
                        If Po_ipdt(Po_Cry).dtus = True Then
                            Po_Dtpoi = Po_Cry
                            Po_Ddpoi = Po_ipdt(Po_Cry).dtsp
                            Po_Dno = 0
                            PageNo += 1
                            bflg2 = True
                            Exit For
                        End If
                    Next

                End If
            Else
                ' The category still has rows, so another page follows.
                PageNo += 1
                bflg2 = True
            End If

            e.HasMorePages = bflg2

        End If
        objFont.Dispose() : pen.Dispose() : Po_StrF.Dispose()

    End Sub
#End Region

End Class
