' Collects the settings for one printed summary sheet, checks the dates the user typed, then
' previews and prints a table of quantities per length for the flagged detail rows of the owner
' form's current data set. Load fills the layout-name list and shows or hides the date and item
' fields according to the ED_envd flags. The print button validates every enabled date group,
' copies the screen values into TDjyh, and hands a PrintDocument to a preview dialog. Each
' PrintPage call then draws one page, using coordinates looked up by name in PF_LData through
' FU_PrjyohoC. The shared PageNo and PoDatap counters advance page by page and are reset on
' BeginPrint.
Imports System.Drawing.Text
Imports System.Drawing.Printing

Public Class Form_PrintM
    ''' <summary>
    ''' Set from Me.Owner in Load before anything else reads it. Its BSdata entry at BSdata_Poi
    ''' supplies the flags, weights and quantities that SB_PageChk counts and PRO_meis01 prints.
    ''' </summary>
    Private TForm As Form_MeisMake
    ''' <summary>
    ''' Written only by the CB_Meis handler, which stores the index of the first matching entry.
    ''' When no entry matches, the previous value is kept.
    ''' </summary>
    Private CB_Point As Integer = -1        '呼び出し元の現在設定されているポインター番号（-1は不定）
    ''' <summary>
    ''' SB_PageChk rebuilds this as the list of Dxx indices whose flg is set, in ascending order.
    ''' PRO_meis01 walks it through PoDatap.
    ''' </summary>
    Private PoData() As Integer = New Integer() {0}     '出力対象のデータポインタ
    ''' <summary>
    ''' Count of valid entries in PoData. ReDim PoData(PoDatac) leaves one spare slot past this
    ''' count.
    ''' </summary>
    Private PoDatac As Integer          '出力対象のデータ数
    ''' <summary>
    ''' Advanced once for each item drawn, so the next PrintPage call continues where the last page
    ''' stopped.
    ''' </summary>
    Private PoDatap As Integer          '現在印刷中のデータポインタ
    ''' <summary>
    ''' Sum of Dtg or DtgA over the flagged items, built by SB_PageChk and printed divided by 1000
    ''' under the "sjyu" entry.
    ''' </summary>
    Private PoJyurT As Long             '総重量
    ''' <summary>
    ''' Used as the second index into each item's Lsz array. SB_Pout01 only ever sets 2 or 3, and 3
    ''' also switches the per-item weight from Dtg to DtgA.
    ''' </summary>
    Private PoOdata As Integer = 2       '0=加工数　１＝見積数　2=集計出力（切捨）　3=集計出力(無処理）
    ''' <summary>
    ''' Assigned to PageSettings.Landscape and, when True, selects the layout with one table row per
    ''' item instead of one column per item.
    ''' </summary>
    Private PoLandS As Boolean = False    '縦に印刷
    ''' <summary>
    ''' Incremented after every PrintPage call, including calls that draw nothing.
    ''' </summary>
    Private PageNo As Integer = 1        'ページ番号
    ''' <summary>
    ''' Ceiling of item count divided by items per page, set by SB_PageChk.
    ''' </summary>
    Private PageNoT As Integer = 1        '総枚数

    ''' <summary>
    ''' Walks the control tree depth-first and attaches AllDtext_KeyPress to every TextBox whose
    ''' name contains "TB_Dt", at any nesting depth. Each call adds a handler again, so it must run
    ''' only once per form; Load is the only caller.
    ''' </summary>
    Private Sub SetAll_Dtext(ByVal ctrl As Control)
        '----------<<<TextBoxに全てKeyPress処理指定>>>-----------
        Dim ctlitm As Control

        ' Only containers are descended into. Leaf controls are examined by the parent's loop
        ' below.
        If ctrl.HasChildren Then                      '子コントロールがあるか
            For Each ctlitm In ctrl.Controls
                SetAll_Dtext(ctlitm)                  '再帰処理(子コントロールも含める)
                If TypeOf ctlitm Is TextBox Then
                    Dim Dname As String
                    Dname = ctlitm.Name
                    ' Matches the text anywhere in the name, so TB_Dt11 through TB_Dt33 all
                    ' qualify.
                    If Dname.IndexOf("TB_Dt") >= 0 Then
                        AddHandler ctlitm.KeyPress, AddressOf AllDtext_KeyPress
                    End If
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Also bound to the form's own KeyPress, where sender is the form and the TypeOf test skips
    ''' it. The last character of the box name picks the check: 1 means year, 2 means month, 3 means
    ''' day. For example, TB_Dt12 holding "13" fails the 1–12 range and shows message 41.
    ''' </summary>
    Private Sub AllDtext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '------------<<<すべてのTextBoxのKeyPress処理>>>-----------
        If TypeOf sender Is TextBox Then
            ' The name drives both the check chosen below and the year and month lookup in
            ' FU_DataC1.
            Dim myControl As Control = CType(sender, Control)
            Dim Fname As String = myControl.Name
            '日付項目は半角の数値のみ
            '名前項目は制限なし
            If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then
                'キーにCRもしくはTabが入力された
                Dim iInt As Integer
                Dim eMsgno As Integer
                ' Trimmed, so leading or trailing blanks do not make the parse fail.
                Dim tDtext As String = myControl.Text.Trim
                ' Blank or non-numeric text fails TryParse and shows message 10 instead of moving
                ' on.
                If Integer.TryParse(tDtext, iInt) Then
                    'INTへ変換可能？
                    eMsgno = 0
                    ' Year check. Any integer from 2015 upward passes, with no upper bound.
                    If Fname.EndsWith("1") Then
                        '年のデータチェック
                        If iInt < 2015 Then
                            eMsgno = 40
                        End If
                    ElseIf Fname.EndsWith("2") Then
                        '月のデータチェック
                        If iInt < 1 Or iInt > 12 Then
                            eMsgno = 41
                        End If
                    ElseIf Fname.EndsWith("3") Then
                        '日帳のデータチェック
                        eMsgno = FU_DataC1(Fname, iInt)
                    End If
                    ' On an error the text is selected so the next keystroke replaces it, and
                    ' focus stays put. On success, Enter or Tab moves to the next control.
                    If eMsgno > 0 Then
                        Call EmesO(eMsgno, 0)
                        CType(sender, TextBox).SelectAll()
                    Else
                        ' Forward, tab-stop controls only, including nested ones, and wraps at the
                        ' end. This makes Enter behave like Tab.
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                    End If
                Else
                    Call EmesO(10, 0)
                    CType(sender, TextBox).SelectAll()
                End If
            Else
                ' Every other key that is not a digit or Backspace is swallowed. CR and Tab never
                ' reach here because the branch above takes them.
                If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
                    e.Handled = True
                End If
                If Fname.EndsWith("1") Then
                ElseIf Fname.EndsWith("2") Then
                ElseIf Fname.EndsWith("3") Then
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pcn is a day-box name such as "TB_Dt23". Returns 42 when the day does not fit the month in
    ''' the same group's year and month boxes, 44 when either box is blank and the day lies outside
    ''' 1–31, and 0 otherwise.
    ''' </summary>
    Private Function FU_DataC1(ByVal Pcn As String, ByVal Pcdd As Integer) As Integer
        Dim Sname As String = ""         'コントロール名称
        Dim Tcon() As Control
        Dim Yyyy As String
        Dim Mm As String
        FU_DataC1 = 0
        ' Remove(6, 1) drops the seventh character, the trailing field digit, so "TB_Dt23" becomes
        ' "TB_Dt2", and appending "1" names that group's year box, "TB_Dt21". This relies on a
        ' single-digit group number at index 5.
        Sname = Pcn.Remove(6, 1) & "1"
        Tcon = Me.Controls.Find(Sname, True)
        Yyyy = ""
        If Sname.Length > 0 Then
            Yyyy = CType(Tcon(0), TextBox).Text.Trim
        End If

        '月データの取得
        Sname = Pcn.Remove(6, 1) & "2"
        Tcon = Me.Controls.Find(Sname, True)
        Mm = ""
        If Sname.Length > 0 Then
            Mm = CType(Tcon(0), TextBox).Text.Trim
        End If

        ' Both parts must be present to apply real month lengths. Integer.Parse throws on
        ' non-digit text, which the KeyPress filter keeps out of typed input.
        If Yyyy <> "" And Mm <> "" Then
            '年月がある場合（日付フォーマットが完成した）
            Dim iYyyy As Integer = Integer.Parse(Yyyy)    'YYYY
            Dim iMm As Integer = Integer.Parse(Mm)        'MM
            ' Mm is a String, and VB converts it for the numeric comparison, so "02" and "2" both
            ' match February. For example, 2024 is a leap year and allows day 29, while 2023 with
            ' day 29 returns 42.
            If Mm = 2 Then
                If DateTime.IsLeapYear(iYyyy) Then
                    If Pcdd < 1 Or Pcdd > 29 Then
                        FU_DataC1 = 42
                    End If
                Else
                    If Pcdd < 1 Or Pcdd > 28 Then
                        FU_DataC1 = 42
                    End If
                End If
            ElseIf Mm = 4 Or Mm = 6 Or Mm = 9 Or Mm = 11 Then
                If Pcdd < 1 Or Pcdd > 30 Then
                    FU_DataC1 = 42
                End If
            Else
                If Pcdd < 1 Or Pcdd > 31 Then
                    FU_DataC1 = 42
                End If
            End If
        Else
            If Pcdd < 1 Or Pcdd > 31 Then
                FU_DataC1 = 44
            End If
        End If
        Return FU_DataC1
    End Function

    ''' <summary>
    ''' The order matters. TForm must be set before BSdata is read, and the default dates are filled
    ''' before the KeyPress handlers are wired.
    ''' </summary>
    Private Sub Form_PrintM_Load(sender As Object, e As EventArgs) Handles Me.Load
        '-----<<<form load処理>>>-----
        Dim iCnt As Integer
        Dim PrinterName As String
        Dim pd As System.Drawing.Printing.PrintDocument

        Dim DateNow As DateTime = DateTime.Now

        TForm = CType(Me.Owner, Form_MeisMake)
        ' Stays disabled until the CB_Meis handler runs, which enables it after any text change or
        ' selection.
        GB_Pjyho.Enabled = False
        ' One list entry per ED_envmd record, using its mds text. The same text is matched back in
        ' CB_Meis_TextChanged.
        If ED_envmdc > 0 Then               '<＞０　印刷未設定情報がある
            For iCnt = 0 To ED_envmdc - 1
                CB_Meis.Items.Add(ED_envmd(iCnt).mds)
            Next
        Else                                '＝０　印刷未設定情報がない
            CB_Meis.SelectedIndex = -1
        End If
        ' The RB_ad option, which later sets PoOdata to 3, is only offered when the current data
        ' set's ajsf flag is True.
        If TForm.BSdata(TForm.BSdata_Poi).ajsf Then
            RB_ad.Enabled = True
        Else
            RB_ad.Enabled = False
        End If
        ' Index i of ML_dtc controls the controls numbered i+1. For example, index 0 shows or
        ' hides LB_Dt11–LB_Dt14 and TB_Dt11–TB_Dt13.
        For iCnt = 0 To ED_envd.ML_dtc.Length - 1
            SB_DateHid(iCnt, ED_envd.ML_dtc(iCnt))
        Next
        For iCnt = 0 To ED_envd.ML_kmc.Length - 1
            SB_KomkHid(iCnt, ED_envd.ML_kmc(iCnt))
        Next

        ' The format strings give zero-padded month and day, for example "03" and "05". Group 1 is
        ' filled even when its controls are hidden.
        TB_Dt11.Text = DateNow.ToString("yyyy")
        TB_Dt12.Text = DateNow.ToString("MM")
        TB_Dt13.Text = DateNow.ToString("dd")

        ' Any MPL_way other than 1 selects the row-per-item layout.
        If Not ED_envd.MPL_way = 1 Then
            PoLandS = True                      '縦印刷（A4のため）
        Else
            PoLandS = False
        End If

        ' Setting Text in code raises no KeyPress, so these default dates are only checked when
        ' the print button is pressed.
        Call SetAll_Dtext(Me)

        ' A fresh PrintDocument reports the system default printer, and that name is appended to
        ' the window title.
        pd = New System.Drawing.Printing.PrintDocument
        '規定のプリンタ名を取得する
        PrinterName = pd.PrinterSettings.PrinterName
        '表示する
        Me.Text = Me.Text & "(" & PrinterName & ")"
    End Sub

    ''' <summary>
    ''' Pno is zero-based here, while control names use Pno+1. Only label 1 of the group takes the
    ''' caption ML_dtd(Pno); all four labels and the three text boxes share the visibility flag.
    ''' </summary>
    Private Sub SB_DateHid(ByVal Pno As Integer, ByVal Pflg As Boolean)
        '-----<<<日付項目設定>>>-----
        Dim cCnt As Integer

        Dim Sname As String             'コントロール名称
        Dim Tcon() As Control

        ' Four labels per date group, against three text boxes in the next loop.
        For cCnt = 1 To 4
            Sname = "LB_Dt" & (Pno + 1).ToString("D1") & cCnt.ToString("D1")
            Tcon = Me.Controls.Find(Sname, True)
            If Sname.Length > 0 Then
                If cCnt = 1 Then
                    CType(Tcon(0), Label).Text = ED_envd.ML_dtd(Pno).Trim
                End If
                CType(Tcon(0), Label).Visible = Pflg
            End If
        Next
        For cCnt = 1 To 3
            Sname = "TB_Dt" & (Pno + 1).ToString("D1") & cCnt.ToString("D1")
            Tcon = Me.Controls.Find(Sname, True)
            If Sname.Length > 0 Then
                CType(Tcon(0), TextBox).Visible = Pflg
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern for one free-text item: caption from ML_kmd(Pno), and LB_KmN and TB_KomN shown
    ''' or hidden together.
    ''' </summary>
    Private Sub SB_KomkHid(ByVal Pno As Integer, ByVal Pflg As Boolean)
        '-----<<<項目名称の設定>>>-----
        Dim Sname As String             'コントロール名称
        Dim Tcon() As Control
        Sname = "LB_Km" & (Pno + 1).ToString("D1")
        Tcon = Me.Controls.Find(Sname, True)
        If Sname.Length > 0 Then
            CType(Tcon(0), Label).Text = ED_envd.ML_kmd(Pno).Trim
            CType(Tcon(0), Label).Visible = Pflg
        End If
        Sname = "TB_Kom" & (Pno + 1).ToString("D1")
        Tcon = Me.Controls.Find(Sname, True)
        If Sname.Length > 0 Then
            CType(Tcon(0), TextBox).Visible = Pflg
        End If
    End Sub

    ''' <summary>
    ''' Validation stops at the first failing date group and shows exactly one message. Printing
    ''' only starts when every enabled group passes.
    ''' </summary>
    Private Sub BT_Pgo_Click(sender As Object, e As EventArgs) Handles BT_Pgo.Click
        '-----<<<印刷処理>>>-----
        Dim Tno As Integer
        Dim cCnt As Integer
        Dim DataTp(4) As String         '日付項目入力
        Dim Datai(4) As Integer         '日付項目変換
        Dim Tcon() As Control           '検索Tcontrol
        Dim Sname As String             'コントロール名称
        ' Zero means no error so far. Both loop conditions test it, so the first code set ends all
        ' checking.
        Dim eMsgno As Integer = 0
        '------日付項目チェック
        Tno = 0
        ' Groups whose ML_dtc flag is off are skipped, matching the fields that Load hid. Only
        ' indices 1–3 of DataTp and Datai are used.
        Do While Tno < ED_envd.ML_dtc.Length And eMsgno = 0                    '項目のデータ数分ループ
            If ED_envd.ML_dtc(Tno) Then            '対象項目　年、月、日
                For cCnt = 1 To 3                    '対象項目の年、月、日の回数分ループ
                    Sname = "TB_Dt" & (Tno + 1).ToString("D1") & cCnt.ToString("D1")
                    Tcon = Me.Controls.Find(Sname, True)
                    ' A missing control counts as "not set", message 47, and its text is treated
                    ' as blank.
                    If Tcon.Length > 0 Then
                        DataTp(cCnt) = CType(Tcon(0), TextBox).Text.Trim
                    Else
                        eMsgno = 47
                        DataTp(cCnt) = ""
                    End If
                    ' Only non-blank text is parsed. A blank box leaves Datai holding the previous
                    ' group's value, but the blank test below rejects the group first.
                    If DataTp(cCnt) <> "" Then
                        Datai(cCnt) = Integer.Parse(DataTp(cCnt))   '対象項目が"" でない場合、整数に変換
                    End If
                Next
                If eMsgno = 0 Then                         '未設定チェクのメッセージが出ていない
                    ' Any blank part gives 47, which also skips the year, month and day loop below
                    ' because it requires eMsgno = 0.
                    If DataTp(1) = "" Or DataTp(2) = "" Or DataTp(3) = "" Then   '年、月、日のいずれかが未設定チェック
                        eMsgno = 47
                    End If
                    cCnt = 1
                    Do While cCnt <= 3 And eMsgno = 0
                        Select Case cCnt                                '年、月、日のチェック処理
                            Case 1               '年
                                If DataTp(1) <> "" Then
                                    If Datai(1) < 2015 Then
                                        eMsgno = 40
                                    End If
                                End If
                            Case 2              '月
                                If DataTp(2) <> "" Then
                                    If Datai(2) < 1 Or Datai(2) > 12 Then
                                        eMsgno = 41
                                    End If
                                End If
                            Case 3              '日
                                If DataTp(3) <> "" Then
                                    ' Rebuilds the day-box name so FU_DataC1 can find this group's
                                    ' year and month. For example, 2023 / 2 / 29 in group 2
                                    ' returns 42.
                                    Sname = "TB_Dt" & (Tno + 1).ToString("D1") & "3"
                                    eMsgno = FU_DataC1(Sname, Datai(3))
                                End If
                        End Select
                        cCnt = cCnt + 1
                    Loop
                End If
            End If
            Tno = Tno + 1
        Loop
        If eMsgno > 0 Then
            Call EmesO(eMsgno, 0)
        Else
            ' Runs first so TDjyh already holds the screen values when D_PrintfR is called.
            Call SB_Tj_Set()
            If PoLandS Then
                Call D_PrintfR(2)
            Else
                Call D_PrintfR(1)
            End If
            ' PF_LDatac is checked after D_PrintfR. With zero the click ends silently, with no
            ' preview and no message.
            If PF_LDatac > 0 Then                     'データー数＞０
                Call SB_Pout01()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies screen values into fixed slots of TDjyh.jyh and sets TDjyhf. Labels and items are
    ''' written only when non-empty, so an empty box leaves the slot's earlier content in place.
    ''' </summary>
    Private Sub SB_Tj_Set()
        '<<<スクリーンの情報を印刷情報構造体に移す>>>
        TDjyhf = True
        If Not String.IsNullOrEmpty(TB_Labl1.Text) Then      'ラベル１ 
            TDjyh.jyh(0) = TB_Labl1.Text.Trim
        End If
        If Not String.IsNullOrEmpty(TB_Labl2.Text) Then      'ラベル２ 
            TDjyh.jyh(1) = TB_Labl2.Text.Trim
        End If
        ' Stored as Boolean text, "True" or "False".
        TDjyh.jyh(2) = Form_MeisMake.CB_MsKSr.Checked.ToString      '単価小数点１位の表示有無
        ' Date group 1 keeps its three parts in separate slots 3–5, exactly as typed.
        If TB_Dt11.Visible Then                              'date1の印刷 
            TDjyh.jyh(3) = TB_Dt11.Text
            TDjyh.jyh(4) = TB_Dt12.Text
            TDjyh.jyh(5) = TB_Dt13.Text
        End If
        ' Groups 2 and 3 are joined with slashes, for example "2024/03/05" in slot 9. Slots 6–8
        ' are not written here.
        If TB_Dt21.Visible Then                              'date2の印刷 
            TDjyh.jyh(9) = TB_Dt21.Text & "/" & TB_Dt22.Text & "/" & TB_Dt23.Text
        End If
        If TB_Dt31.Visible Then                              'date3の印刷 
            TDjyh.jyh(10) = TB_Dt31.Text & "/" & TB_Dt32.Text & "/" & TB_Dt33.Text
        End If
        ' Items are written only when both visible and non-empty, into slots 11–13.
        If TB_Kom1.Visible Then
            If Not String.IsNullOrEmpty(TB_Kom1.Text) Then  '項目１ 
                TDjyh.jyh(11) = TB_Kom1.Text.Trim
            End If
        End If
        If TB_Kom2.Visible Then
            If Not String.IsNullOrEmpty(TB_Kom2.Text) Then  '項目２ 
                TDjyh.jyh(12) = TB_Kom2.Text.Trim
            End If
        End If
        If TB_Kom3.Visible Then
            If Not String.IsNullOrEmpty(TB_Kom3.Text) Then  '項目３ 
                TDjyh.jyh(13) = TB_Kom3.Text.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the page settings, computes the page count, then runs a modal preview. Printing from
    ''' the preview reuses the same handlers, which are removed only after the dialog closes.
    ''' </summary>
    Private Sub SB_Pout01()
        '-----<<<一覧印刷処理>>>-----
        Dim ppd As System.Drawing.Printing.PrintDocument
        Dim iRtn As Integer
        ' Eleven slots, 0–10. FU_PrjyohoC writes slots 1–4 for the "marg" entry.
        Dim Pjyho(10) As System.Single     '異常定義変数
        Dim PrintPr As New System.Windows.Forms.PageSetupDialog
        Dim PageSet As New System.Drawing.Printing.PageSettings

        ' The PageSetupDialog is configured and disposed without being shown. PageSet itself is
        ' what gets applied later.
        PrintPr.PageSettings = PageSet
        PrintPr.EnableMetric = False

        ' PageSettings margins are in hundredths of an inch, so 15 is 0.15 inch. The "marg" entry
        ' below overrides it when present.
        PageSet.Margins.Left = 15           '余白（綴じしろ）
        PageSet.Landscape = PoLandS
        ' A4 for both orientations.
        PageSet.PaperSize.RawKind = PaperKind.A4
        SB_PgLand(PageSet)

        ' "marg" values are taken as-is, with no margin offset added, unlike the position entries.
        ' The Single values are rounded into the Integer Margins properties.
        If FU_PrjyohoC("marg", iRtn, Pjyho, PageSet) Then
            PageSet.Margins.Top = Pjyho(1)              '上印刷位置
            PageSet.Margins.Bottom = Pjyho(2)           '下印刷位置
            PageSet.Margins.Left = Pjyho(3)             '左印刷位置
            PageSet.Margins.Right = Pjyho(4)            '右印刷位置
        End If
        PrintPr.Dispose()

        ' Reset on every run, so the choice always follows the current RB_ad state.
        PoOdata = 2
        If RB_ad.Checked Then
            PoOdata = 3
        End If
        ' Must precede the preview, because the PrintPage handler reads PoData, PoDatac, PageNoT
        ' and PoJyurT.
        Call SB_PageChk()                   'データーの総ページ数の算出と改ページ指示データの配置作成
        '印刷処理
        ppd = New System.Drawing.Printing.PrintDocument()
        '------印刷内容ルーチン登録　
        AddHandler ppd.PrintPage, AddressOf PRO_meis01
        AddHandler ppd.BeginPrint, AddressOf PR_PoInit
        '-----印刷ダイアログ表示
        Dim ppdlg As New System.Windows.Forms.PrintPreviewDialog()
        ppdlg.Document = ppd                    'ppdに印刷対象文章の指定
        ' Every page's e.PageSettings then starts from PageSet, which PRO_meis01 uses for bounds
        ' and margins.
        ppdlg.Document.DefaultPageSettings = PageSet    '印刷設定指示

        ' Manual start position is required for the location given to SetBounds to take effect.
        ppdlg.StartPosition = FormStartPosition.Manual
        ppdlg.SetBounds(500, 300, 600, 600)
        ' A quarter-size zoom with two pages side by side fits the 600 by 600 window.
        ppdlg.PrintPreviewControl.Zoom = 0.25
        ppdlg.PrintPreviewControl.Columns = 2
        ppdlg.PrintPreviewControl.Rows = 1

        ' Called before ShowDialog so its changes to the dialog are in place when it opens.
        SB_PrvPrint(ppdlg)
        ppdlg.ShowDialog()
        '-----印刷内容ルーチン登録の解除
        RemoveHandler ppd.PrintPage, AddressOf PRO_meis01
        RemoveHandler ppd.BeginPrint, AddressOf PR_PoInit
        ppdlg.Dispose()
        ppd.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one page per call. It sets up fonts, then, if items remain, draws the grid from
    ''' "dout", the headers, title, totals, page number, labels, items, dates, company and two
    ''' department blocks, an optional watermark, and up to MPL_cout items. The page counter then
    ''' advances and HasMorePages is set.
    ''' </summary>
    Private Sub PRO_meis01(sender As Object, e As Printing.PrintPageEventArgs)
        '-----<<<見積情報を集計して出力する。>>>-----
        '　項目に応じて印刷データがある場合、その項目を印刷する処理
        Dim PageSet As System.Drawing.Printing.PageSettings = e.PageSettings
        Dim PrintSz As System.Drawing.Graphics = e.Graphics
        ' Millimetres are used from here on, so PF_LData coordinates and widths are read as
        ' millimetres.
        PrintSz.PageUnit = GraphicsUnit.Millimeter   '座標単位
        PrintSz.PageScale = 1.0!                     '縮尺率
        SB_PgDpi(PrintSz)
        Dim eof As Boolean                           'データ印刷状況変数
        Dim iRtn As Integer                         'Pjyo検索Pono
        Dim Pjyho() As System.Single     '異常定義変数
        Dim Tfnt As System.Drawing.Font = New System.Drawing.Font("メイリオ", 10, GraphicsUnit.Point)
        Dim TfntU As System.Drawing.Font = New System.Drawing.Font("メイリオ", 10, FontStyle.Underline, GraphicsUnit.Point)
        Dim Tcpos() As System.Single            '列位置

        Dim TcWid As System.Single
        Dim Tcnt As Integer              '項目数格納変数
        Dim Trow() As System.Single            '行位置
        Dim TyOfs As System.Single             '文字位置の補正
        Dim Bu() As String                     '部署情報の格納用

        ' Bounds are converted from hundredths of an inch to millimetres. For example, 827 becomes
        ' 827 / 100 × 25.4 ≈ 210.1.
        Dim PageHght As System.Single = FU_PgBounds(PageSet).Height / 100 * 25.4! 'Ｂ　Bodo size tate （Bounds)
        Dim PageWidt As System.Single = FU_PgBounds(PageSet).Width / 100 * 25.4!  'Ｗ Whidth Yoko    (Bounds)


        eof = False
        ReDim Pjyho(10)
        Tcnt = 0
        ReDim Trow(22)
        TyOfs = 0
        ReDim Bu(7)

        '1mmは1Cm÷10　1インチは　2.54Cm＝　25.4mm
        Dim FontSizeMm As Single = Tfnt.Size * (Tfnt.FontFamily.GetCellAscent(FontStyle.Regular) / Tfnt.FontFamily.GetEmHeight(FontStyle.Regular))
        Dim FontSizePt As Single = Tfnt.SizeInPoints * (96 / 72) * (Tfnt.FontFamily.GetCellAscent(FontStyle.Regular) / Tfnt.FontFamily.GetEmHeight(FontStyle.Regular))
        ' One point is 25.4 / 72 ≈ 0.3528 mm, so a 10-point font gives about 3.53 mm. This is the
        ' line step for a second address line.
        Dim FontSizeMm2 As Single = Tfnt.SizeInPoints * 0.35277778!
        '-----文字列描画に関する初期設定
        Dim itx As Integer
        ' The "font" entry's first field is the family name, read back through PF_LData(iRtn), and
        ' its second field is the size. CInt rounds it, so 12.5 becomes 12. The underlined copy is
        ' used only for label 1.
        If FU_PrjyohoC("font", iRtn, Pjyho, PageSet) Then
            itx = CInt(Pjyho(2))
            Tfnt.Dispose() : TfntU.Dispose()
            Tfnt = New System.Drawing.Font(PF_LData(iRtn)(1), itx)
            TfntU = New System.Drawing.Font(PF_LData(iRtn)(1), itx, FontStyle.Underline)
            FontSizeMm2 = Tfnt.SizeInPoints * 0.35277778!
        End If
        ' A shared system brush, so it is not disposed here, unlike the pen and fonts.
        Dim Tbru As System.Drawing.Brush = System.Drawing.Brushes.Black
        Dim TPen As New Pen(System.Drawing.Brushes.Black, 0.1!)

        Dim TposX As System.Single          '罫線の左位置
        Dim TposY As System.Single          '罫線の上位置
        Dim TkikWd As System.Single         '規格の幅
        Dim TkikWd2 As System.Single        '規格の幅２段目
        ' Each call prints the next MPL_cout items from PoDatap. PageNo and PoDatap carry over
        ' between pages, so PR_PoInit resets them at the start of each run.
        If PageNo <= PageNoT And PoDatap < PoDatac Then
            ' "dout" gives the grid's left and top (margins added), first-column width, row
            ' height, and vertical text offset, in slots 1–5. eof records whether the grid exists,
            ' and the data section below depends on it.
            If FU_PrjyohoC("dout", iRtn, Pjyho, PageSet) Then  '既定の罫線を作る
                eof = True
                ' Items per page, which is also the number of grid rows or columns drawn.
                Tcnt = ED_envd.MPL_cout         '列項目
                ReDim Tcpos(Tcnt + 1)
                TposX = Pjyho(1)
                TposY = Pjyho(2)
                TkikWd = Pjyho(3) '列の間隔
                TkikWd2 = Pjyho(4)
                TyOfs = Pjyho(5)

                Dim pen1 As Pen = New Pen(System.Drawing.Brushes.Black, 0.1!)
                pen1.Alignment = Drawing2D.PenAlignment.Center

                ' Row-per-item layout. Trow holds 21 column boundaries: name, spec, 18 length
                ' columns and weight. The last 19 cells share the width left after the first two
                ' columns.
                If PoLandS Then             '縦（A4）の場合
                    Dim ikj As Integer
                    Dim ikj2 As Integer
                    Trow(0) = TposX  'x座標y-Sikikwd1/2
                    Trow(1) = TposX + TkikWd
                    Trow(2) = TposX + TkikWd * 2
                    ' Rounded to 0.1 mm. For example, page width 210, left 20, right margin 15 and
                    ' first-column width 20 give (210 − 20 − 15 − 40) / 19 ≈ 7.105, which becomes
                    ' 7.1.
                    TcWid = Math.Round(((PageWidt - TposX - PageSet.Margins.Right - TkikWd * 2) / 19), 1, MidpointRounding.AwayFromZero) '枠に合わせて記載データの幅を調整
                    ikj2 = 3
                    For ikj = 1 To 18
                        Trow(ikj2) = Trow(2) + (TcWid * ikj)
                        ikj2 = ikj2 + 1
                    Next
                    '枠の作成
                    PrintSz.DrawRectangle(pen1, TposX, TposY, TkikWd * 2 + (TcWid * 19), TkikWd2 * (Tcnt + 1))
                    ' The outer box is one header row plus one row per item. The vertical lines
                    ' span its full height and the horizontal lines separate the rows.
                    Dim hsen As Integer
                    Dim Hsen2 As Single
                    Dim Hsen0 As Single
                    Hsen2 = TposY + TkikWd2 * (Tcnt + 1)
                    For hsen = 1 To 20
                        PrintSz.DrawLine(pen1, Trow(hsen), TposY, Trow(hsen), Hsen2)
                    Next
                    ' Right edge of the weight column, where the horizontal row lines end.
                    Hsen0 = Trow(20) + TcWid
                    For hsen = 1 To Tcnt
                        Hsen2 = TposY + (TkikWd2 * hsen)
                        PrintSz.DrawLine(pen1, TposX, Hsen2, Hsen0, Hsen2)
                    Next
                Else
                    ' Column-per-item layout. Tcpos(0) is where the first item column starts,
                    ' after the heading column, and the width left over is split evenly across
                    ' Tcnt item columns.
                    Dim ikj As Integer                  '横（A3）の場合
                    Tcpos(0) = TposX + TkikWd 'x座標y-Sikikwd1/2
                    ' For example, page width 297, left 20, right margin 15, first column 30 and
                    ' 10 items give 232 / 10 = 23.2 mm per column.
                    TcWid = Math.Round(((PageWidt - TposX - PageSet.Margins.Right - TkikWd) / Tcnt), 1, MidpointRounding.AwayFromZero) '枠に合わせて記載データの幅を調整
                    For ikj = 1 To Tcnt
                        Tcpos(ikj) = Tcpos(0) + (TcWid * ikj)
                    Next

                    '枠の作成　外枠　PensizeはよこＸtateは列数
                    PrintSz.DrawRectangle(pen1, TposX, TposY, TkikWd + (TcWid * Tcnt), TkikWd2 * 21) '項目名、Ｌ情報、　Ｄ１～Ｄ１７＋計（重量）
                    ' 21 rows: name, spec, 18 lengths and weight. These are the 20 inner
                    ' horizontal lines, and the outer box supplies the edges.
                    Dim hsen As Integer
                    Dim Hsen2 As Single
                    For hsen = 1 To 20
                        Hsen2 = TposY + TkikWd2 * hsen
                        PrintSz.DrawLine(pen1, TposX, Hsen2, Tcpos(Tcnt), Hsen2)
                    Next
                    ' Verticals at Tcpos(0)…Tcpos(Tcnt-1); the rectangle supplies the rightmost
                    ' edge.
                    For hsen = 1 To Tcnt
                        PrintSz.DrawLine(pen1, Tcpos(hsen - 1), TposY, Tcpos(hsen - 1), TposY + TkikWd2 * 21)
                    Next
                End If
                pen1.Dispose()
            End If
            ' Cell text defaults to vertically centred and right-aligned. pciwfs is reused as the
            ' cell rectangle for every header and value below.
            Dim FftStrm As New StringFormat
            Dim Tdown As Single = (TkikWd2 - FontSizeMm2) / 2
            FftStrm.LineAlignment = StringAlignment.Center
            FftStrm.Alignment = StringAlignment.Far
            Dim pciwfs As New RectangleF(0, 0, 60, 20)
            pciwfs.X = TposX
            pciwfs.Width = TkikWd
            ' Headers are drawn only when the grid exists. The length headings run from 3.5 m in
            ' 0.5 m steps, giving 3.5 through 12.0 for 18 columns.
            If eof Then
                Dim Dtai As Single = 3.5
                If PoLandS = True Then
                    Dim K01 As String
                    Dim iw As Integer
                    FftStrm.Alignment = StringAlignment.Center
                    pciwfs.Y = TposY + TyOfs
                    pciwfs.Height = TkikWd2
                    SB_DrawStr(PrintSz, "呼び名", Tfnt, Tbru, pciwfs, FftStrm)
                    pciwfs.X = Trow(1)
                    SB_DrawStr(PrintSz, "規　格", Tfnt, Tbru, pciwfs, FftStrm)
                    pciwfs.X = Trow(20)
                    pciwfs.Width = TcWid
                    SB_DrawStr(PrintSz, "重　量", Tfnt, Tbru, pciwfs, FftStrm)
                    FftStrm.Alignment = StringAlignment.Far
                    pciwfs.Width = TcWid
                    ' Length headings fill Trow(2)–Trow(19), and the weight heading was placed at
                    ' Trow(20) above.
                    For iw = 2 To 19
                        K01 = Dtai.ToString("F1") & "m"
                        pciwfs.X = Trow(iw)
                        SB_DrawStr(PrintSz, K01, Tfnt, Tbru, pciwfs, FftStrm)
                        Dtai = Dtai + 0.5
                    Next
                Else
                    ' In this layout the headings run down the first column instead of across the
                    ' top.
                    Dim K01 As String
                    Dim smSz As Single
                    Dim Sink2 As Single
                    Dim Sink3 As Single
                    Dim iw As Integer
                    '横

                    pciwfs.Height = TkikWd2
                    ' Row 0 holds the name heading, row 1 the spec heading, rows 2–19 the lengths
                    ' and row 20 the weight.
                    pciwfs.Y = TposY + TyOfs
                    FftStrm.Alignment = StringAlignment.Center
                    SB_DrawStr(PrintSz, "呼び名", Tfnt, Tbru, pciwfs, FftStrm)
                    pciwfs.Y = TposY + TkikWd2 + TyOfs
                    SB_DrawStr(PrintSz, "規　格", Tfnt, Tbru, pciwfs, FftStrm)
                    pciwfs.Y = TposY + (TkikWd2 * 20) + TyOfs
                    SB_DrawStr(PrintSz, "重　量", Tfnt, Tbru, pciwfs, FftStrm)
                    FftStrm.Alignment = StringAlignment.Far
                    smSz = TkikWd2 - FontSizeMm2
                    Sink2 = smSz / 2
                    For iw = 1 To 18
                        K01 = Dtai.ToString("F1") & "m"
                        Sink3 = TposY + (TkikWd2 * 2) + ((iw - 1) * TkikWd2)
                        pciwfs.Y = Sink3 + TyOfs
                        SB_DrawStr(PrintSz, K01, Tfnt, Tbru, pciwfs, FftStrm)
                        Dtai = Dtai + 0.5
                    Next
                End If
            End If
            Dim mi As String
            ' "mids" keeps Pjyho(2) as the font size and adds only the top margin to its y; the
            ' title is centred on the page width, not on the grid. The box around it uses the
            ' measured width and a height of 0.3402778 mm per point plus 2 mm.
            If FU_PrjyohoC("mids", iRtn, Pjyho, PageSet) Then    '見出し印刷処理
                mi = TB_Mtitle.Text.Trim              '見出し
                Dim pptPos As Drawing.PointF
                pptPos = New Drawing.PointF(0, 0)
                Dim swy As Single
                FftStrm.LineAlignment = StringAlignment.Near     '上位置決め placeposition upper
                FftStrm.Alignment = StringAlignment.Center       '中央や
                Dim iFnt As System.Drawing.Font
                iFnt = New Font(Tfnt.Name, CType(Pjyho(2), Integer), GraphicsUnit.Point)
                ' MeasureString reports in page units scaled by FU_MesMm, so the width lands in
                ' the same millimetres used for positioning.
                swy = PrintSz.MeasureString(mi, iFnt, pptPos, FftStrm).Width * FU_MesMm(PrintSz)   'キャプション幅を取得
                SB_DrawStr(PrintSz, mi, iFnt, Tbru, PageWidt / 2, Pjyho(1), FftStrm)        '見出し印刷
                pciwfs.X = (PageWidt / 2) - (swy / 2)                          'キャプション位置取得
                pciwfs.Y = Pjyho(1)
                pciwfs.Width = swy                                             'キャプション幅格納
                swy = PrintSz.MeasureString(mi, iFnt, pptPos, FftStrm).Height   'キャプション高さを取得
                pciwfs.Height = (iFnt.SizeInPoints * 0.3402778!)              'キャプション高さ格納
                PrintSz.DrawRectangle(TPen, pciwfs.X, pciwfs.Y, pciwfs.Width, pciwfs.Height + 2)    'キャプション枠
                iFnt.Dispose()
            End If

            Dim JYU As String
            If FU_PrjyohoC("sjyu", iRtn, Pjyho, PageSet) Then '総計処理
                ' For example, 1234567 / 1000 formats as "1,235" followed by the unit suffix.
                JYU = "総重量 : " & Format(PoJyurT / 1000, "##,###,##0") & "㎏"
                SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If

            If FU_PrjyohoC("page", iRtn, Pjyho, PageSet) Then 'ページ数の印刷
                '図面のラベル出力
                JYU = String.Format("{0}/{1}頁", PageNo, PageNoT)
                SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If


            ' The And evaluates both sides, so the lookup always runs. The label is printed only
            ' when its text box is non-blank, and label 1 uses the underlined font.
            If FU_PrjyohoC("lab1", iRtn, Pjyho, PageSet) And TB_Labl1.Text.Trim <> "" Then     '図面の00ラベル印刷
                JYU = (LB_Lb1.Text.Trim & " : " & TB_Labl1.Text.Trim)
                SB_DrawStr(PrintSz, JYU, TfntU, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("lab2", iRtn, Pjyho, PageSet) And TB_Labl2.Text.Trim <> "" Then     '図面の00ラベル印刷
                JYU = (LB_Lb2.Text.Trim & " : " & TB_Labl2.Text.Trim)
                SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            Dim iIdX As Integer
            ' FU_DCS_kom returns "" for a hidden or empty item, so such an item prints nothing
            ' even with a position entry.
            For iIdX = 1 To 3                                                   'komX項目印刷処理
                JYU = "kom" & iIdX.ToString("D1")
                If FU_PrjyohoC(JYU, iRtn, Pjyho, PageSet) Then
                    JYU = FU_DCS_kom(iIdX)
                    If JYU <> "" Then
                        SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, Pjyho(1), Pjyho(2))
                    End If
                End If
            Next
            Dim KomX As Integer
            ' The date text is measured so its right end can be kept inside the right margin.
            For KomX = 1 To 3                                                   'date項目印刷処理
                JYU = "date" & KomX.ToString("D1")
                If FU_PrjyohoC(JYU, iRtn, Pjyho, PageSet) Then
                    JYU = FU_DCS_date(KomX)
                    If JYU <> "" Then
                        Dim sDX As Single
                        Dim sDY As Single
                        Dim pptPos As Drawing.PointF
                        pptPos = New Drawing.PointF(0, 0)
                        sDX = Pjyho(1)
                        sDY = PrintSz.MeasureString(JYU, Tfnt, pptPos, FftStrm).Width * FU_MesMm(PrintSz)
                        ' For example, page width 210, right margin 15, x 150 and text width 60
                        ' give 225 > 210, so x moves left to 135.
                        If sDX + sDY + PageSet.Margins.Right > PageWidt Then
                            sDX = PageWidt - PageSet.Margins.Right - sDY

                        End If
                        SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, sDX, Pjyho(2))
                    End If
                End If
            Next

            ' Bu is refilled for department 0, then again for department 1 below. Each block draws
            ' only the slots that are non-empty.
            Call SB_CpJyhoS(0, Bu)
            If FU_PrjyohoC("ccn", iRtn, Pjyho, PageSet) And ED_envd.CCname.Trim <> "" Then       '社名の印刷
                JYU = ED_envd.CCname.Trim
                SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb1n", iRtn, Pjyho, PageSet) And Bu(0) <> "" Then
                SB_DrawStr(PrintSz, Bu(0), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb1u", iRtn, Pjyho, PageSet) And Bu(1) <> "" Then
                SB_DrawStr(PrintSz, Bu(1), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb1a", iRtn, Pjyho, PageSet) And Bu(2) <> "" Then
                SB_DrawStr(PrintSz, Bu(2), Tfnt, Tbru, Pjyho(1), Pjyho(2))
                ' The second address line is drawn one font height, FontSizeMm2, below the first.
                If Bu(3) <> "" Then
                    SB_DrawStr(PrintSz, Bu(3), Tfnt, Tbru, Pjyho(1), Pjyho(2) + FontSizeMm2)
                End If
            End If
            If FU_PrjyohoC("ccb1t", iRtn, Pjyho, PageSet) And Bu(4).Trim <> "" Then
                SB_DrawStr(PrintSz, Bu(4), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb1f", iRtn, Pjyho, PageSet) And Bu(5) <> "" Then
                SB_DrawStr(PrintSz, Bu(5), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            Call SB_CpJyhoS(1, Bu)
            If FU_PrjyohoC("ccb2n", iRtn, Pjyho, PageSet) And Bu(0) <> "" Then
                SB_DrawStr(PrintSz, Bu(0), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb2u", iRtn, Pjyho, PageSet) And Bu(1) <> "" Then
                SB_DrawStr(PrintSz, Bu(1), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb2a", iRtn, Pjyho, PageSet) And Bu(2) <> "" Then
                SB_DrawStr(PrintSz, Bu(2), Tfnt, Tbru, Pjyho(1), Pjyho(2))
                If Bu(3) <> "" Then
                    SB_DrawStr(PrintSz, Bu(3), Tfnt, Tbru, Pjyho(1), Pjyho(2) + FontSizeMm2)
                End If
            End If
            If FU_PrjyohoC("ccb2t", iRtn, Pjyho, PageSet) And Bu(4).Trim <> "" Then
                SB_DrawStr(PrintSz, Bu(4), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If
            If FU_PrjyohoC("ccb2f", iRtn, Pjyho, PageSet) And Bu(5) <> "" Then
                SB_DrawStr(PrintSz, Bu(5), Tfnt, Tbru, Pjyho(1), Pjyho(2))
            End If

            ' When UserFlg is False, a translucent bold watermark is overlaid on every page, after
            ' the header texts and before the data.
            If Not UserFlg Then
                '----<<<サンプル出力の場合サンプルの印刷>>>----
                Dim sample As New Drawing.SolidBrush(Color.FromArgb(100, System.Drawing.Color.Black))
                ' 45-point bold, with the brush above at alpha 100 of 255, so the data underneath
                ' stays readable.
                Dim fnt As New System.Drawing.Font("メイリオ", 45, System.Drawing.FontStyle.Bold)

                '文字列の幅と高さを取得（センター処理で使用）

                Dim strngw As String = "サ ン プ ル 印 刷"     '印刷文字列

                Dim stw As Single = PrintSz.MeasureString(strngw, fnt).Width * FU_MesMm(PrintSz)            '文字幅
                ' Half of the printable height, measured without adding the top margin.
                Dim shgt As Single = (PageHght - PageSet.Margins.Top - PageSet.Margins.Bottom) / 2 '文字列印刷位置高さ
                ' Centred between the left and right margins. The left margin is added at the draw
                ' call.
                Dim sw As Single = ((PageWidt - PageSet.Margins.Left - PageSet.Margins.Right) / 2) - (stw / 2) 'センター
                SB_DrawStr(PrintSz, strngw, fnt, sample, sw + PageSet.Margins.Left, shgt)
                sample.Dispose()
                fnt.Dispose()
            End If
            ' Data is drawn only when the grid was drawn, because the cell positions come from the
            ' "dout" entry.
            If eof Then     '罫線作成でフォントが設定されているか？
                '罫線作成している場合
                FftStrm.LineAlignment = StringAlignment.Center
                FftStrm.Alignment = StringAlignment.Far
                ' Fills row iHini+1 for each item: D-number, spec from ED_ks, then only the
                ' lengths whose quantity is above zero, then the weight.
                If PoLandS Then
                    Dim iHini As Integer
                    Dim dpoi As System.Int32
                    Dim idp As Integer
                    Dim DtaiW As Double
                    pciwfs.Height = TkikWd2
                    '縦データー印刷
                    iHini = 0
                    ' Stops at the per-page count or the end of the list. PoDatap is not reset
                    ' here, so the next page continues from it.
                    Do While iHini < ED_envd.MPL_cout And PoDatap < PoDatac
                        dpoi = PoData(PoDatap)             '明細対象ポイントの退避
                        pciwfs.Width = TkikWd
                        ' Row 0 is the header row, so item rows start one row height down.
                        pciwfs.Y = TposY + ((iHini + 1) * TkikWd2) + TyOfs
                        With TForm.BSdata(TForm.BSdata_Poi).Dxx(dpoi)
                            FftStrm.Alignment = StringAlignment.Center
                            pciwfs.X = Trow(0)
                            JYU = "D" & .Dxx.ToString("0")
                            SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                            pciwfs.X = Trow(1)
                            JYU = ED_ks(dpoi).Kik.Trim
                            SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                            FftStrm.Alignment = StringAlignment.Far
                            pciwfs.Width = TcWid
                            For idp = 0 To 17
                                ' Zero and negative quantities leave their cell empty. The 本
                                ' suffix is added only when MPL_thon is set.
                                If .Lsz(idp, PoOdata) > 0 Then
                                    JYU = .Lsz(idp, PoOdata).ToString("#,0")
                                    If ED_envd.MPL_thon Then
                                        JYU = JYU & "本"
                                    End If
                                    pciwfs.X = Trow(idp + 2)
                                    SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                                End If
                            Next idp
                            pciwfs.X = Trow(20)                                         '重量の表示
                            ' Weight is divided by 1000 and rounded to even at .5. For example,
                            ' 2500 gives 2 and 3500 gives 4. It comes from DtgA when PoOdata is 3.
                            DtaiW = .Dtg / 1000
                            If PoOdata = 3 Then
                                DtaiW = .DtgA / 1000
                            End If

                            Dim wDtai As Integer = Math.Round(DtaiW, 0, MidpointRounding.ToEven)
                            JYU = Format(wDtai, "##,###,##0")
                            If ED_envd.MPL_tkg Then
                                JYU = JYU & "㎏"
                            End If
                            SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                        End With
                        iHini = iHini + 1
                        PoDatap = PoDatap + 1
                    Loop
                Else
                    Dim iHini As Integer
                    Dim iikk As Integer
                    Dim swp As Integer
                    Dim Dwht As System.Single                   'データーの高さ
                    Dim DtaiW As Double
                    pciwfs.Width = TcWid
                    pciwfs.Height = TkikWd2
                    '横データー印刷
                    iHini = 0
                    ' Same content as the row layout, but item iHini fills column Tcpos(iHini) and
                    ' the fields run downward.
                    Do While iHini < ED_envd.MPL_cout And PoDatap < PoDatac
                        swp = PoData(PoDatap)                                      '明細対象ポイントの退避
                        pciwfs.X = Tcpos(iHini)
                        With TForm.BSdata(TForm.BSdata_Poi).Dxx(swp)
                            FftStrm.Alignment = StringAlignment.Center
                            pciwfs.Y = TposY + TyOfs
                            JYU = "D" & .Dxx.ToString("0")
                            SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                            pciwfs.Y = TposY + TkikWd2 + TyOfs
                            JYU = ED_ks(swp).Kik.Trim
                            SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                            FftStrm.Alignment = StringAlignment.Far
                            For iikk = 0 To 17
                                If .Lsz(iikk, PoOdata) > 0 Then
                                    JYU = .Lsz(iikk, PoOdata).ToString("#,0")
                                    If ED_envd.MPL_thon Then
                                        JYU = JYU & "本"
                                    End If
                                    ' Length index iikk goes in row iikk+2, under the name and
                                    ' spec rows.
                                    Dwht = TposY + (TkikWd2 * 2) + (iikk * TkikWd2) + TyOfs
                                    pciwfs.Y = Dwht
                                    SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                                End If
                            Next
                            pciwfs.Y = TposY + (TkikWd2 * 20) + TyOfs
                            DtaiW = .Dtg / 1000
                            If PoOdata = 3 Then
                                DtaiW = .DtgA / 1000       'データがある場合最後に重量を記載
                            End If
                            ' Same rounding as the row layout. For example, 1500 shows as 2 and
                            ' 2500 shows as 2.
                            Dim wDtai As Integer = Math.Round(DtaiW, 0, MidpointRounding.ToEven)
                            JYU = Format(wDtai, "##,###,##0")
                            If ED_envd.MPL_tkg Then
                                JYU = JYU & "㎏"
                            End If
                            SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, pciwfs, FftStrm)
                        End With
                        iHini = iHini + 1
                        PoDatap = PoDatap + 1
                    Loop
                End If
            Else
                ' Without a valid "dout" entry, a two-line notice is drawn at the left margin
                ' below mid-page instead of the table.
                Dim sw As Single = (PageHght / 2) + PageSet.Margins.Top
                JYU = "印刷の出力情報でdoutの設定に不備があるため"
                SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, PageSet.Margins.Left, sw)
                JYU = "集計データは印刷できません。"
                sw = sw + Tfnt.Height
                SB_DrawStr(PrintSz, JYU, Tfnt, Tbru, PageSet.Margins.Left, sw)
                PoDatac = PoDatac + 7
            End If
            FftStrm.Dispose()

        End If
        '---------ページ処理
        PageNo = PageNo + 1
        ' HasMorePages stays True until PageNo passes PageNoT, so the handler is called exactly
        ' PageNoT times, or once when PageNoT is 0.
        If PageNo <= PageNoT Then
            e.HasMorePages = True
            PrintSz.Dispose()                   '座標処理解除
        Else
            e.HasMorePages = False
        End If
        Tfnt.Dispose()
        TfntU.Dispose()
        TPen.Dispose()

    End Sub

    ''' <summary>
    ''' Every run of the document, the preview's and a print from the preview, starts on the first page.
    ''' </summary>
    Private Sub PR_PoInit(sender As Object, e As Printing.PrintEventArgs)
        ' Without this reset a second rendering, such as printing after the preview, would start
        ' past the last page and draw nothing.
        PageNo = 1
        PoDatap = 0
    End Sub

    ''' <summary>
    ''' Collects the flagged Dxx indices into PoData, sums their weights into PoJyurT, and sets
    ''' PageNoT to the number of pages needed.
    ''' </summary>
    Private Sub SB_PageChk()
        '印刷対象のデータ数を取得しページ数を算出する
        Dim iCnt As Integer
        ' 15 slots, 0–14. A sixteenth flagged item raises IndexOutOfRangeException here.
        Dim Dtas(14) As Integer                             '仮の保存
        PoDatac = 0                                         'データ格納数

        PoJyurT = 0
        ' Scans the first ED_ks_cc entries of the current data set in index order, so PoData stays
        ' sorted.
        For iCnt = 0 To ED_ks_cc - 1
            If TForm.BSdata(TForm.BSdata_Poi).Dxx(iCnt).flg Then
                ' The total uses Dtg when RB_sd is checked and DtgA otherwise. This is independent
                ' of the PoOdata choice used for the per-item weights.
                If RB_sd.Checked Then
                    PoJyurT = CLng(PoJyurT + TForm.BSdata(TForm.BSdata_Poi).Dxx(iCnt).Dtg)
                Else
                    PoJyurT = CLng(PoJyurT + TForm.BSdata(TForm.BSdata_Poi).Dxx(iCnt).DtgA)
                End If
                Dtas(PoDatac) = iCnt           '仮の退避
                PoDatac = PoDatac + 1
            End If
        Next
        ' ReDim without Preserve discards the old list, and the kept indices are copied in below.
        ReDim PoData(PoDatac)
        '退避していたデータを格納
        For iCnt = 0 To PoDatac - 1
            PoData(iCnt) = Dtas(iCnt)
        Next iCnt
        Dim PAcnt As Integer
        ' Integer division: MPL_cout must be above zero or this raises DivideByZeroException.
        PAcnt = PoDatac \ ED_envd.MPL_cout           'データ数を１行内の数で割り１ページの頁数を取得

        ' Rounds up. For example, 15 items at 7 per page give 15 \ 7 = 2, remainder 1, so 3 pages.
        If (PoDatac Mod ED_envd.MPL_cout) > 0 Then
            PAcnt = PAcnt + 1
        End If
        PageNoT = PAcnt
    End Sub

    ''' <summary>
    ''' Looks up a layout entry by name in PF_LData and parses its numeric fields into Pobf(1…).
    ''' Returns True with Ppoi set to the entry's index only when the field count and every parse
    ''' succeed; otherwise it returns False and Ppoi is −1.
    ''' </summary>
    Private Function FU_PrjyohoC(ByVal Pcnm As String, ByRef Ppoi As Integer, ByRef Pobf() As System.Single, ByVal Ppps As System.Drawing.Printing.PageSettings) As Boolean
        '-----<<<印刷情報の確認処理>>>-----
        '引数　Pcnm　検索するコントロール名
        '       Ppoi    見つけた場合ヒットしたPrjyho位置を返す
        '       Pobf    印刷Pageのデフォルトの余白を考慮した座標を返す
        Dim eof As Boolean = False      '戻り値フラグ
        Dim kPoi As Integer             'Pjyho検索Pono
        Dim Kmoji As String             '項目名
        Dim kknum As Integer            '数値保存
        Dim errh As Boolean             '異常データ判定
        Dim i As Integer                '汎用Ｉ
        ' Pobf slots are overwritten even on failure, because TryParse writes 0 when it fails.
        ' Callers must not use Pobf after a False return.
        Ppoi = -1
        kPoi = 0
        Dim TapX, TapY As Single
        ' Page margins are added to position entries so that configured coordinates are measured
        ' from the margin corner.
        TapY = Ppps.Margins.Top        'Page設定Top
        TapX = Ppps.Margins.Left       'Page設定Left
        ' Each entry is a string array whose element 0 is the name. The entry's length is the
        ' field count checked per case.
        For Each Ptakapo In PF_LData
            kknum = Ptakapo.Length
            Kmoji = Ptakapo(0)
            ' Only the first entry with a matching name is examined, because of the Exit For
            ' below. A later entry with the same name is never used, even when the first is
            ' malformed.
            If Kmoji = Pcnm Then
                Select Case Kmoji
                    Case "font"
                        ' "font" needs exactly 3 fields. Only the size is parsed, into Pobf(2);
                        ' the family name is read by the caller through Ppoi.
                        If kknum = 3 Then
                            If Not Ptakapo(1) = "" And Not Ptakapo(2) = "" Then
                                If Single.TryParse(Ptakapo(2), Pobf(2)) Then
                                    Ppoi = kPoi
                                End If
                            End If
                        End If
                    ' "marg" needs 5 fields (top, bottom, left, right) and gets no margin offset.
                    Case "marg"
                        errh = True
                        If kknum = 5 Then       '項目数のチェック
                            For i = 1 To 4
                                If Not Single.TryParse(Ptakapo(i), Pobf(i)) Then
                                    errh = False
                                End If
                            Next
                        Else
                            errh = False
                        End If
                        If errh = True Then
                            Ppoi = kPoi
                        End If
                    ' "dout" needs 6 fields. Only the x and y of slots 1 and 2 are offset; the
                    ' widths and offset in slots 3–5 are kept as given.
                    Case "dout"
                        errh = True
                        If kknum = 6 Then
                            For i = 1 To 5
                                If Not Single.TryParse(Ptakapo(i), Pobf(i)) Then
                                    errh = False
                                End If
                            Next
                        Else
                            errh = False
                        End If
                        If errh Then
                            Ppoi = kPoi
                            Pobf(1) = Pobf(1) + TapX
                            Pobf(2) = Pobf(2) + TapY
                        End If
                    ' Only y is offset, by the top margin, because slot 2 is a font size, not an x
                    ' coordinate.
                    Case "mids"
                        errh = True
                        If kknum = 3 Then
                            For i = 1 To 2
                                If Not Single.TryParse(Ptakapo(i), Pobf(i)) Then
                                    errh = False
                                End If
                            Next
                        Else
                            errh = False
                        End If
                        If errh Then
                            Ppoi = kPoi
                            Pobf(1) = Pobf(1) + TapY
                        End If
                    ' This list repeats "mids", but Select Case takes the earlier matching case,
                    ' so "mids" never reaches here. For example, {"page","150","10"} with left and
                    ' top margins 15 and 10 gives x 165 and y 20.
                    Case "page", "sjyu", "mids", "lab1", "lab2", "kom1", "kom2", "kom3", "date1", "date2", "date3"
                        errh = True
                        If kknum = 3 Then
                            For i = 1 To 2
                                If Not Single.TryParse(Ptakapo(i), Pobf(i)) Then
                                    errh = False
                                End If
                            Next
                        Else
                            errh = False
                        End If
                        If errh Then
                            Ppoi = kPoi
                            Pobf(1) = Pobf(1) + TapX
                            Pobf(2) = Pobf(2) + TapY
                        End If
                    ' Same rule as the previous case: two fields, each offset by the left and top
                    ' margins.
                    Case "ccn", "ccb1n", "ccb1u", "ccb1a", "ccb1t", "ccb1f", "ccb2n", "ccb2u", "ccb2a", "ccb2t", "ccb2f"
                        errh = True
                        If kknum = 3 Then
                            For i = 1 To 2
                                If Not Single.TryParse(Ptakapo(i), Pobf(i)) Then
                                    errh = False
                                End If
                            Next
                        Else
                            errh = False
                        End If
                        If errh Then
                            Ppoi = kPoi
                            Pobf(1) = Pobf(1) + TapX
                            Pobf(2) = Pobf(2) + TapY
                        End If
                End Select
                ' Any name with no case here still ends the search, leaving Ppoi at −1.
                Exit For
            End If
            kPoi = kPoi + 1
        Next
        If Ppoi >= 0 Then
            eof = True
        End If
        Return eof
    End Function

    ''' <summary>
    ''' Pno is 1-based here, unlike SB_DateHid. Builds "caption : " followed by each box's text and
    ''' 年, 月, 日. For example, "2024", "3" and "5" give "… : 2024年3月5日".
    ''' </summary>
    Private Function FU_DCS_date(ByVal Pno As Integer) As String
        '-----<<<日付情報の編集>>>-----
        Dim Bstr As String = ""
        Dim Sname As String             'コントロール名称
        Dim Tcon() As Control
        Dim jd1 As String               '項目名
        Dim jd2 As String
        Dim dwk As String
        Dim isx As Integer
        ' Slot 0 is unused, so that slots 1–3 line up with the field digit of the box names.
        Dim Ssx(3) As String
        Ssx(0) = ""
        Ssx(1) = "年"
        Ssx(2) = "月"
        Ssx(3) = "日"
        Sname = "LB_Dt" & Pno.ToString("D1") & "1"
        Tcon = Me.Controls.Find(Sname, True)

        ' Only label 1 of the group is consulted for visibility. A hidden group returns "".
        If Sname.Length > 0 Then
            If CType(Tcon(0), Label).Visible Then
                jd1 = CType(Tcon(0), Label).Text.Trim & " : "
                jd2 = ""
                ' Box text is used untrimmed. A blank box still contributes its suffix, for
                ' example "年".
                For isx = 1 To 3
                    Sname = "TB_Dt" & Pno.ToString("D1") & isx.ToString("D1")
                    Tcon = Me.Controls.Find(Sname, True)
                    If Tcon.Length > 0 Then
                        dwk = CType(Tcon(0), TextBox).Text
                        jd2 = jd2 & dwk & Ssx(isx)
                    End If
                Next
                Bstr = jd1 & jd2
            End If
        End If
        Return Bstr
    End Function

    ''' <summary>
    ''' Returns "caption : value" only when the item label is visible and the trimmed value is
    ''' non-empty; otherwise it returns "".
    ''' </summary>
    Private Function FU_DCS_kom(ByVal Pno As Integer) As String
        '-----<<<項目名称の編集>>>-----
        Dim Bstr As String = ""
        Dim Sname As String             'コントロール名称
        Dim Tcon() As Control
        Dim jd1 As String = ""          '項目名
        Dim jd2 As String = ""          '項目データ
        Sname = "LB_Km" & Pno.ToString("D1")
        Tcon = Me.Controls.Find(Sname, True)
        If Sname.Length > 0 Then
            If CType(Tcon(0), Label).Visible Then
                jd1 = CType(Tcon(0), Label).Text.Trim & " : "
                Sname = "TB_Kom" & Pno.ToString("D1")
                Tcon = Me.Controls.Find(Sname, True)
                If Tcon.Length > 0 Then
                    jd2 = CType(Tcon(0), TextBox).Text.Trim
                End If
                ' An item with a caption but no value prints nothing, instead of a dangling
                ' "caption : ".
                If Not jd2 = "" Then
                    Bstr = jd1 & jd2
                End If
            End If
        End If

        Return Bstr
    End Function

    ''' <summary>
    ''' Pno 0 or 1 selects the department. Slots 0–5 are filled and any further slots stay cleared.
    ''' A cleared slot holds Nothing, which VB compares equal to "", so callers treat it as blank.
    ''' </summary>
    Private Sub SB_CpJyhoS(ByVal Pno As Integer, ByRef Pobf() As String)
        '-----<<<部署情報の編集>>>-----
        '配列に要素があるだけ部署情報を取得する。（Pobfの数を考慮していない0番目から）
        Array.Clear(Pobf, 0, Pobf.Length)
        ' Name and both address lines are copied as-is, trimmed, even when empty.
        Pobf(0) = ED_envd.BS_nam(Pno).Trim                    '部署の名称
        ' The postal mark is added only to a non-blank code, so an empty code leaves slot 1
        ' cleared.
        If Not ED_envd.BS_uno(Pno).Trim = "" Then
            Pobf(1) = ("〒" & ED_envd.BS_uno(Pno).Trim)        '郵便番号
        End If
        Pobf(2) = ED_envd.BS_adr(Pno, 0).Trim         '住所1
        Pobf(3) = ED_envd.BS_adr(Pno, 1).Trim         '住所2
        If Not ED_envd.BS_tel(Pno).Trim = "" Then
            Pobf(4) = ("TEL : " & ED_envd.BS_tel(Pno).Trim)        'TEL情報
        Else
            ' Slots 4 and 5 always get a string, so callers may Trim them.
            Pobf(4) = ("")
        End If
        If Not ED_envd.BS_fax(Pno).Trim = "" Then
            Pobf(5) = ("FAX : " & ED_envd.BS_fax(Pno).Trim)        'FAX情報
        Else
            Pobf(5) = ("")
        End If
    End Sub

    ''' <summary>
    ''' Closing the form does not touch the data in TForm.
    ''' </summary>
    Private Sub BT_Pend_Click(sender As Object, e As EventArgs) Handles BT_Pend.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes the first entry whose name matches; the group is enabled even when none matches.
    ''' </summary>
    ' Mono's drop-down lists raise no TextChanged on a selection, so SelectedIndexChanged is handled too.
    Private Sub CB_Meis_TextChanged(sender As Object, e As EventArgs) Handles CB_Meis.TextChanged, CB_Meis.SelectedIndexChanged
        '選択されている明細データ名称から明細データに関する情報を取得
        Dim KsNam As String = Me.CB_Meis.Text.Trim
        ' Compares trimmed names, so the typed text and a list entry match despite surrounding
        ' blanks.
        Dim iSi As Integer
        For iSi = 0 To ED_envmdc - 1
            ' On a match, the title and the two label captions feed the "mids", "lab1" and "lab2"
            ' output. With no match, they keep their previous text.
            If ED_envmd(iSi).mds.Trim = KsNam Then
                CB_Point = iSi
                TB_Mtitle.Text = ED_envmd(iSi).tit.Trim     '見出しタイトル
                LB_Lb1.Text = ED_envmd(iSi).lb1.Trim        '表示項目名１
                LB_Lb2.Text = ED_envmd(iSi).lb2.Trim        '表示項目名２
                Exit For
            End If
        Next iSi
        GB_Pjyho.Enabled = True
    End Sub

End Class
