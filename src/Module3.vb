Imports System.Math

Module Module3
    Public Const WSnm21 = "明細書1"
    Public Const WSnm22 = "明細書2"
    Public Const WSnm3 = "計算調整"
    Public Const WSbnm = "分類明細"

    Public Opagcs, Opagss As Integer

    Public PR_ty As Boolean
    Public PR_cnt As Integer

    Public Const ILptop = 0
    ''' <summary>
    ''' Grand total built by M2_ks2 and BUN_ks03. It adds each flagged kei's rounded thousands
    ''' figure times 1000, so it is always a multiple of 1000.
    ''' </summary>
    Public TSjyu As Double
    ''' <summary>
    ''' Sum of the Cjyur cells of the rows M2_Hs3 accepts, kept in hundredths as a whole number:
    ''' 12.34 adds 1234.
    ''' </summary>
    Public TJjyu As Long
    ''' <summary>
    ''' Index of the last grid row, set by IP_datac. The reading loops run 0 To LAST_lpp inclusive,
    ''' so it must be set before M2_Hs3 or BUN_Hs01 runs.
    ''' </summary>
    Public LAST_lpp As Long
    Public KD_c As Long     '空行以外のカウント
    Public Ajrwsno As Integer         ' 入力行ワーク台帳へ追加したデータの印字行数
    Public KMak_Msnm As String
    ''' <summary>
    ''' One entry per accepted row, holding grid columns 1 to 9 and 11 in Ipd(0) to Ipd(9). M2_Hs3
    ''' fills it from index 0 with Idata_c as the count. BUN_Hs01 increments Idata_c before storing,
    ''' so its entries sit at 1 To Idata_c, and the M2_ and BUN_ routines each iterate with the
    ''' matching base.
    ''' </summary>
    Public Idata() As T_SYUKD
    Public Idata_c As Integer
    ''' <summary>
    ''' One entry per kei from ED_ks. Lsz(kbn, 0) is the size, Lsz(kbn, 1) the factor multiplied by
    ''' the count, and Lsz(kbn, 2) the accumulated count. The lookups assume ascending Dxx, since
    ''' they stop at the first larger one.
    ''' </summary>
    Public Sdata() As T_SYUK
    ''' <summary>
    ''' Number of flagged Sdata entries, counted up by M2_ks2 and BUN_ks03.
    ''' </summary>
    Public SdataUc As Integer
    Public BunUWs() As T_BUNWS
    Public BunUWsc As Integer

    Public Structure T_SYUKD
        <VBFixedArray(9)> _
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10 * 1)> Public Ipd() As Integer
        Public Sub Initialize()
            ReDim Ipd(9)
        End Sub
    End Structure
    Structure T_SYUK
        Public flg As Boolean
        Public Dxx As Integer
        <VBFixedArray(29, 2)> _
     <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30 * 3)> Public Lsz(,) As Long
        Public Dtg As Double

        Public Sub Initialize()
            ReDim Lsz(29, 2)
        End Sub
        Sub add0(ByVal _p1%, ByVal _p2%, ByVal _pd&)
            Lsz(_p1, _p2) = _pd
        End Sub
        ''' <summary>
        ''' add1 and the copy constructor clone the source Lsz, so later edits to one copy leave the
        ''' other unchanged.
        ''' </summary>
        Sub add1(ByVal sos As T_SYUK)
            Lsz = sos.Lsz.Clone
        End Sub
        Public Sub New(ByVal sos As T_SYUK)
            Me.Lsz = sos.Lsz.Clone
        End Sub
    End Structure
    Structure T_ADJST
        Public Dxx As Short
        <VBFixedArray(17, 2)> _
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=18 * 3)> Public Lsz(,) As Long
        Public Kjy As Double
        Public Njy As Double
        <VBFixedArray(1)> _
           <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=2 * 1)> Public KLCp() As Integer
        <VBFixedArray(1)> _
          <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=2 * 1)> Public TLCp() As Integer
        Public wsnm As String
        Public Sub Initialize()
            ReDim Lsz(17, 2)
            ReDim KLCp(1)
            ReDim TLCp(1)
        End Sub
    End Structure
    Structure T_BUNWS
        Public wsnm As String
        Public btnm As String
        Public psuu As Integer
    End Structure
    Structure T_MEISS
        Public nam As String
        Public lp As Long
        Public cp As Long
    End Structure

    ''' <summary>
    ''' Stores the last row index in LAST_lpp and returns False, after reporting through EmesO, when
    ''' the grid has fewer than two rows. For example, a grid with one row gives LAST_lpp 0 and
    ''' fails.
    ''' </summary>
    Public Function IP_datac(Optional ByVal eno As Object = vbQuestion) As Boolean
        Dim dg1 As DataGridView = mainapp.DataGridView1
        Dim rtc As Boolean = True
        LAST_lpp = dg1.Rows.Count - 1
        If LAST_lpp < 1 Then
            Call EmesO(eno, 0)
            rtc = False
        End If
        Return (rtc)
    End Function
    ''' <summary>
    ''' Rebuilds Sdata from ED_ks with one entry per kei and all counts zero. The source is laid out
    ''' Lsz(column, kbn) while Sdata uses Lsz(kbn, column), so ED_ks(sl).Lsz(1, 5) lands in
    ''' Sdata(sl).Lsz(5, 1).
    ''' </summary>
    Public Sub M2_Hs1()
        Dim sl%, kbn%
        Dim wgr(,) As Long

        TSjyu = 0
        TJjyu = 0

        SdataUc = 0
        ReDim Preserve Sdata(ED_ks_cc - 1)
        For sl = 0 To ED_ks_cc - 1
            ReDim wgr(29, 2)
            With Sdata(sl)
                .flg = False
                .Dxx = ED_ks(sl).Dxx
                For kbn = 0 To 29
                    wgr(kbn, 0) = ED_ks(sl).Lsz(0, kbn)
                    wgr(kbn, 1) = ED_ks(sl).Lsz(1, kbn)
                    wgr(kbn, 2) = 0
                Next
                .Dtg = 0
                ' A fresh wgr is allocated for each entry, so no two entries share one array.
                Sdata(sl).Lsz = wgr
            End With
        Next

    End Sub
    ''' <summary>
    ''' Clears Idata and every count and total but keeps the size table from M2_Hs1, so a new pass
    ''' can start without reloading ED_ks. SdataUc is not reset here.
    ''' </summary>
    Public Sub M2_Hs2()
        Dim sl%, kbn%
        Idata_c = 0
        Erase Idata
        KD_c = 0
        TSjyu = 0
        TJjyu = 0
        For sl = 0 To ED_ks_cc - 1
            With Sdata(sl)
                .flg = False
                For kbn = 0 To 29
                    .Lsz(kbn, 2) = 0
                Next
                .Dtg = 0
            End With
        Next
    End Sub
    ''' <summary>
    ''' Validates every grid row and posts its pieces. Blank rows, and rows missing kei, size or
    ''' count whose first two cut cells are also blank, are counted in cou0 and skipped. A bad value
    ''' stops the scan with a message. With TDjyh.Sym the row is only checked against Sdata and
    ''' copied into Idata for M2_Hs5; otherwise its counts are posted at once.
    ''' </summary>
    Public Function M2_Hs3() As Boolean
        'Idata這讀み込み
        Dim dg1 As DataGridView = mainapp.DataGridView1
        Dim kei$
        Dim siz$
        Dim hns$
        Dim jyur As Double
        Dim chr_t$
        Dim chr_1$
        Dim chr_2$
        Dim chr_3$
        Dim chr_4$
        Dim ercheck As Boolean

        Dim Plpl As Integer
        Dim cou0&

        ercheck = False

        cou0 = 0
        For Plpl = 0 To LAST_lpp
            kei = dg1.Rows(Plpl).Cells("Ckei").Value
            siz = dg1.Rows(Plpl).Cells("Csiz").Value
            hns = dg1.Rows(Plpl).Cells("Chns").Value

            chr_t = Dgv_Toriz_Get(Plpl, 1)
            ' Commas are removed so that values such as 1,200 compare with the numeric sizes in
            ' M2_Ks1.
            chr_1 = chr_t.Replace(",", "")

            chr_t = Dgv_Toriz_Get(Plpl, 2)
            chr_2 = chr_t.Replace(",", "")

            chr_t = Dgv_Toriz_Get(Plpl, 3)
            chr_3 = chr_t.Replace(",", "")

            chr_t = Dgv_Toriz_Get(Plpl, 4)
            chr_4 = chr_t.Replace(",", "")

            If kei = "" And siz = "" And hns = "" Then
                cou0 = cou0 + 1
            Else
                If (kei = "" Or siz = "" Or hns = "") And (chr_1 = "" And chr_2 = "") Then
                    cou0 = cou0 + 1
                ElseIf Not IsNumeric(kei) Or Not IsNumeric(siz) Or Not IsNumeric(hns) Or (kei = "" Or siz = "" Or hns = "") And (chr_1 <> "" And chr_2 <> "") Then
                    MsgBox("径・切寸法・本数の何れかが、入力エラーのままです。" & Chr(13) & "位置は : " & Plpl, MsgBoxStyle.Exclamation, "エラーの確認")
                    ercheck = True
                    Exit For
                Else
                    ' chr_1 goes in as the size and chr_2 as the count. With Sym, M2_Ks1 only
                    ' confirms that the kei exists and posts nothing.
                    ercheck = M2_Ks1(kei, chr_1, chr_2, TDjyh.Sym)
                    If ercheck = True Then
                        MsgBox("径が入力エラーのままです。" & Chr(13) & "位置は : " & Plpl, MsgBoxStyle.Exclamation, "エラーの確認")
                        Exit For
                    End If
                    ' Without Sym, a row with either of the last two cut cells filled also adds
                    ' one piece of the chr_3 size.
                    If (chr_3 <> "" Or chr_4 <> "") And Not TDjyh.Sym Then
                        ercheck = M2_Ks1(kei, chr_3, 1, False)
                    End If
                    KD_c = KD_c + 1

                    chr_t = dg1.Rows(Plpl).Cells("Cjyur").Value
                    ' Double.Parse throws if the Cjyur cell is empty or not a number.
                    jyur = Double.Parse(chr_t)
                    TJjyu = TJjyu + jyur * 100.0#

                    If TDjyh.Sym Then
                        ' Idata grows by one per accepted row, and its Ipd array must be allocated
                        ' before M2_Hs3_sub writes into it.
                        ReDim Preserve Idata(Idata_c)
                        ReDim Idata(Idata_c).Ipd(9)
                        Call M2_Hs3_sub(Plpl, 1, 2, 3, 4, 5, 6, 7, 8, 9, 11)
                        Idata_c = Idata_c + 1
                    End If
                End If
            End If

        Next
        dg1 = Nothing
        Return (ercheck)
    End Function
    ''' <summary>
    ''' Maps cut slots 1 to 4 onto columns Ctz1, Ctz2, Ctz4 and Ctz5. A null cell, or any other slot
    ''' number, gives an empty string.
    ''' </summary>
    Private Function Dgv_Toriz_Get(ByVal Prowp%, ByVal Ptzno As Short) As String
        Dim Pchr As String = ""
        'Stringへの変換処理
        Dim dg1 As DataGridView = mainapp.DataGridView1

        Select Case Ptzno
            Case 1
                Pchr = dg1.Rows(Prowp).Cells("Ctz1").Value
            Case 2
                Pchr = dg1.Rows(Prowp).Cells("Ctz2").Value
            Case 3
                Pchr = dg1.Rows(Prowp).Cells("Ctz4").Value
            Case 4
                Pchr = dg1.Rows(Prowp).Cells("Ctz5").Value
        End Select
        If Pchr = Nothing Then Pchr = ""
        dg1 = Nothing
        Dgv_Toriz_Get = Pchr

    End Function
    ''' <summary>
    ''' Copies the listed columns of row Plp into Idata(Idata_c).Ipd in order, so the n-th column in
    ''' Ptp fills Ipd(n). A blank cell stores 0. Thousands separators are accepted, but any other
    ''' non-integer text makes Integer.Parse throw.
    ''' </summary>
    Private Sub M2_Hs3_sub(ByVal Plp As Long, ByVal ParamArray Ptp() As Object)
        Dim dg1 As DataGridView = mainapp.DataGridView1
        Dim tzu As Integer
        Dim sz As String
        Dim jou%

        jou = UBound(Ptp)
        With dg1
            For tzu = 0 To jou
                sz = .Rows(Plp).Cells(Ptp(tzu)).Value
                If sz = Nothing Then
                    sz = "0"
                End If
                Idata(Idata_c).Ipd(tzu) = Integer.Parse(sz.Trim, System.Globalization.NumberStyles.AllowThousands)
            Next
        End With

        dg1 = Nothing
    End Sub
    ''' <summary>
    ''' Finds the kei in Sdata by linear scan and returns True when it is absent. With Sflg, a match
    ''' only validates and returns. Otherwise the entry is flagged and Hns is added to the count of
    ''' the first size row equal to Val(siz). When no size matches, nothing is added, yet False is
    ''' still returned.
    ''' </summary>
    Public Function M2_Ks1(ByVal Kei As String, ByVal siz As String, ByVal Hns As String, Optional ByVal Sflg As Boolean = False) As Boolean
        'organaize
        '戻値 True: 同じ径が無い Fals: 正常終了
        Dim ercheck As Boolean
        Dim sl%, kbn%

        ercheck = False
        For sl = 0 To ED_ks_cc - 1

            If Sdata(sl).Dxx = Val(Kei) Then
                If Not Sflg Then
                    Exit For
                End If
                Return ercheck

            ElseIf Val(Kei) < Sdata(sl).Dxx Then
                ercheck = True
                Exit For
            End If
        Next
        ' A diameter beyond the last one of the table has no entry either.
        If sl = ED_ks_cc Then ercheck = True


        If ercheck = False Then
            Sdata(sl).flg = True
            For kbn = 0 To 29
                If Sdata(sl).Lsz(kbn, 0) = Val(siz) Then
                    Sdata(sl).Lsz(kbn, 2) += CDbl(Hns)
                    Exit For
                End If
            Next
        End If
        M2_Ks1 = ercheck

    End Function
    ''' <summary>
    ''' Turns counts into totals per flagged kei: Dtg sums Lsz(kbn, 1) times the count, stopping at
    ''' the first row with zero count and zero size. With ED_envd.PrO1, each line is rounded to
    ''' thousands (to even) before summing; otherwise only the sum is rounded. For example, two
    ''' lines of 1400 give 1 + 1, so 2000, with PrO1, but 2800 rounds to 3000 without it. SdataUc
    ''' and TSjyu must be zeroed beforehand.
    ''' </summary>
    Public Sub M2_ks2()
        Dim sl%, kbn%
        Dim suu0 As Long
        Dim y1 As Long, y2 As Long, yi As Long
        For sl = 0 To ED_ks_cc - 1

            If Sdata(sl).flg = True Then
                SdataUc = SdataUc + 1
                If ED_envd.PrO1 = True Then
                    suu0 = 0
                End If
                For kbn = 0 To 29
                    If Sdata(sl).Lsz(kbn, 2) <> 0 Then
                        If Sdata(sl).Lsz(kbn, 2) > 0 Then
                            y1 = Sdata(sl).Lsz(kbn, 1)
                            y2 = Sdata(sl).Lsz(kbn, 2)
                            yi = y1 * y2
                            Sdata(sl).Dtg = Sdata(sl).Dtg + yi
                            If ED_envd.PrO1 = True Then
                                suu0 += Round(yi / 1000, 0, MidpointRounding.ToEven)
                            End If
                        End If

                    ElseIf Sdata(sl).Lsz(kbn, 0) = 0 Then
                        Exit For
                    End If

                Next
                If ED_envd.PrO1 <> True Then
                    suu0 = Round(Sdata(sl).Dtg / 1000, 0, MidpointRounding.ToEven)
                End If
                Sdata(sl).Dtg = suu0 * 1000
                TSjyu = TSjyu + (suu0 * 1000)
            ElseIf Sdata(sl).Dxx = Nothing Then
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Merges Idata rows with equal Ipd(0) and Ipd(1). Their counts Ipd(2) add into the first row,
    ''' and later rows get Ipd(4) set to 0 so both passes skip them. The merged row gets Ipd(3) to
    ''' Ipd(8) recomputed from Pxdk(1) to Pxdk(6) by TKeisan_s01. The second pass posts Ipd(4)
    ''' pieces of size Ipd(3) and, when Ipd(8) is positive, one piece of size Ipd(6).
    ''' </summary>
    Public Sub M2_Hs5()
        Dim Pxdk(6) As Long
        Dim sl%, tl%
        Dim cflg As Boolean
        For sl = 0 To Idata_c - 2
            With Idata(sl)
                If .Ipd(4) > 0 Then
                    cflg = False
                    For tl = sl + 1 To Idata_c - 1
                        If Idata(tl).Ipd(4) > 0 Then
                            If .Ipd(0) = Idata(tl).Ipd(0) And .Ipd(1) = Idata(tl).Ipd(1) Then
                                cflg = True
                                .Ipd(2) += Idata(tl).Ipd(2)
                                Idata(tl).Ipd(4) = 0
                            End If
                        End If

                    Next
                    If cflg = False Then
                    Else
                        Call TKeisan_s01(.Ipd(0), .Ipd(1), .Ipd(2), Pxdk, -1)
                        For tl = 1 To 6
                            .Ipd(tl + 2) = Pxdk(tl)
                        Next
                    End If
                End If

            End With
        Next
        For sl = 0 To Idata_c - 1
            With Idata(sl)
                If .Ipd(4) > 0 Then
                    cflg = M2_Ks1(.Ipd(0), .Ipd(3), .Ipd(4), False)
                    If .Ipd(8) > 0 Then
                        cflg = M2_Ks1(.Ipd(0), .Ipd(6), 1, False)
                    End If
                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' Copies into Idata every row whose kei, size, count and first two cut cells are all filled,
    ''' with kei, size and count numeric. Idata_c is incremented before storing, so entries start at
    ''' index Idata_c + 1. After M2_Hs2, index 0 is left without an Ipd array.
    ''' </summary>
    Public Sub BUN_Hs01()
        Dim dg1 As DataGridView = mainapp.DataGridView1
        Dim kei$
        Dim hns(3) As String
        Dim chr_t$
        Dim chr_1(3) As String
        Dim chr_2(3) As String

        Dim Plpl As Long

        For Plpl = 0 To LAST_lpp
            kei = dg1.Rows(Plpl).Cells("Ckei").Value
            hns(1) = dg1.Rows(Plpl).Cells("Csiz").Value
            hns(2) = dg1.Rows(Plpl).Cells("Chns").Value

            chr_t = Dgv_Toriz_Get(Plpl, 1)
            chr_1(1) = chr_t.Replace(",", "")

            chr_t = Dgv_Toriz_Get(Plpl, 2)
            chr_1(2) = chr_t.Replace(",", "")

            chr_t = Dgv_Toriz_Get(Plpl, 3)
            chr_2(1) = chr_t.Replace(",", "")

            chr_t = Dgv_Toriz_Get(Plpl, 4)
            chr_2(2) = chr_t.Replace(",", "")

            If kei <> "" And hns(1) <> "" And hns(2) <> "" _
                And chr_1(1) <> "" And chr_1(2) <> "" _
                AndAlso (IsNumeric(kei) And IsNumeric(hns(1)) And IsNumeric(hns(2))) Then
                Idata_c = Idata_c + 1

                ReDim Preserve Idata(Idata_c)
                ReDim Idata(Idata_c).Ipd(9)
                Call M2_Hs3_sub(Plpl, 1, 2, 3, 4, 5, 6, 7, 8, 9, 11)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Applies the same merge as M2_Hs5 to the 1-based entries from BUN_Hs01. Rows must also share
    ''' Ipd(9), the value BUN_ks03 compares with Pbno, so rows with different Ipd(9) are never
    ''' combined. Nothing is posted here.
    ''' </summary>
    Public Sub BUN_Hs02()
        'suujyu keisann
        '仕様変更対応　2015.08.02
        Dim kei_w() As Long = New Long(6) {}
        Dim bln As Boolean
        Dim l1&, l2&, l3&
        l3 = Idata_c - 1
        For l1 = 1 To l3
            With Idata(l1)
                If .Ipd(4) > 0 Then
                    bln = False
                    For l2 = l1 + 1 To Idata_c
                        If Idata(l2).Ipd(4) > 0 Then
                            If .Ipd(0) = Idata(l2).Ipd(0) And .Ipd(1) = Idata(l2).Ipd(1) And .Ipd(9) = Idata(l2).Ipd(9) Then
                                bln = True
                                .Ipd(2) += Idata(l2).Ipd(2)
                                Idata(l2).Ipd(4) = 0
                            End If
                        End If

                    Next
                    If bln = True Then
                        Call TKeisan_s01(.Ipd(0), .Ipd(1), .Ipd(2), kei_w, -1)
                        For l2 = 1 To 6
                            .Ipd(l2 + 2) = kei_w(l2)
                        Next
                    End If

                End If

            End With
        Next

    End Sub
    ''' <summary>
    ''' Clears all counts, SdataUc and TSjyu, then posts only the Idata entries whose Ipd(9) equals
    ''' Pbno. Each entry whose size is found adds Ipd(4) to that size row and then has Ipd(4)
    ''' zeroed, so a later call skips it. One extra piece of size Ipd(6) is added when Ipd(6) and
    ''' Ipd(7) are both positive.
    ''' </summary>
    Public Sub BUN_ks03(ByVal Pbno%)
        'suujyu keisann
        '   分類対応　2015.08.06
        Dim sl%, kbn%
        Dim suu0 As Long
        Dim y1 As Long, y2 As Long, yi As Long
        Dim l1&
        SdataUc = 0
        TSjyu = 0
        For l1 = 0 To ED_ks_cc - 1
            With Sdata(l1)
                .flg = False
                For kbn = 0 To 29
                    .Lsz(kbn, 2) = 0
                Next

                .Dtg = 0
            End With
        Next
        For l1 = 1 To Idata_c

            With Idata(l1)
                If .Ipd(4) > 0 AndAlso .Ipd(9) = Pbno Then
                    For sl = 0 To ED_ks_cc - 1
                        If Sdata(sl).Dxx = .Ipd(0) Then
                            Sdata(sl).flg = True
                            For kbn = 0 To 29
                                If Sdata(sl).Lsz(kbn, 0) = .Ipd(3) Then
                                    Sdata(sl).Lsz(kbn, 2) = Sdata(sl).Lsz(kbn, 2) + .Ipd(4)
                                    .Ipd(4) = 0
                                    Exit For
                                End If
                            Next
                            If (.Ipd(6) > 0 And .Ipd(7) > 0) Then
                                For kbn = 0 To 29
                                    If Sdata(sl).Lsz(kbn, 0) = .Ipd(6) Then
                                        Sdata(sl).Lsz(kbn, 2) = Sdata(sl).Lsz(kbn, 2) + 1
                                        Exit For
                                    End If
                                Next
                            End If
                        ElseIf Sdata(sl).Dxx > .Ipd(0) Then
                            Exit For
                        End If
                    Next
                End If
            End With
        Next
        For l1 = 0 To ED_ks_cc - 1

            If Sdata(l1).flg = True Then
                SdataUc = SdataUc + 1
                If ED_envd.PrO1 = True Then
                    suu0 = 0
                End If
                For kbn = 0 To 29
                    If Sdata(l1).Lsz(kbn, 2) > 0 Then
                        If Sdata(l1).Lsz(kbn, 2) > 0 Then
                            y1 = Sdata(l1).Lsz(kbn, 1)
                            y2 = Sdata(l1).Lsz(kbn, 2)
                            yi = y1 * y2
                            Sdata(l1).Dtg = Sdata(l1).Dtg + yi
                            If ED_envd.PrO1 = True Then
                                suu0 += Round(yi / 1000, 0, MidpointRounding.ToEven)
                            End If
                        End If

                    ElseIf Sdata(l1).Lsz(kbn, 0) = 0 Then
                        Exit For
                    End If

                Next
                ' Unlike M2_ks2, Dtg keeps the unrounded sum when PrO1 is off, and is replaced by
                ' the rounded value only when it is on.
                If ED_envd.PrO1 <> True Then
                    suu0 = Round(Sdata(l1).Dtg / 1000, 0, MidpointRounding.ToEven)
                Else
                    Sdata(l1).Dtg = suu0 * 1000
                End If
                TSjyu = TSjyu + (suu0 * 1000)
            ElseIf Sdata(l1).Dxx = Nothing Then
                Exit For
            End If
        Next

    End Sub

End Module
