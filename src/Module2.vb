''' <summary>
''' Validates cut-list entries for rebar diameter, cut size and quantity. For each entry it works
''' out how to cut the pieces from the stock lengths held in ED_ks, and writes the result into
''' mainapp.DataGridView1. Keisan_Finp adds a new row and Keisan_dvginp refreshes an existing one;
''' both find the diameter's ED_ks index with Dxx_chk and call TKeisan_s01, which fills slots 1 to 6
''' of a Long array. TKeisan_s01 picks one of three cases using TKeisan_s02, TKeisan_s03 and a
''' search over the Lsz table, and TKeisan_s1 supplies the shortest stock length that covers a given
''' length. The public row-position fields decide where Keisan_Finp puts rows, and KJtype decides
''' which search is used.
''' </summary>
Module Module2
    Public FL_Insm As Boolean = False       ' データグリッドビューの挿入フラグ
    Public DGV_Ipoi As Integer              ' データグリッドビューの処理中カーソル位置
    Public DGV_Opoi As Integer              ' データグリッドビューの処理行位置
    ''' <summary>
    ''' Keisan_Finp increments this by one for each row it adds.
    ''' </summary>
    Public DGV_dc As Integer
    ''' <summary>
    ''' Values 2 and 3 let TKeisan_s03 accept a single stock bar that holds all pieces; value 3 also
    ''' changes how TKeisan_s01 picks among zero-remainder lengths.
    ''' </summary>
    Public KJtype As Integer = 1            ' 計算タイプ（1:小さい径優先考慮なし、2:スラブ筋タイプ、3:単純タイプ）

    ' 入力チェック１
    '  　引数(Pipd):入力値、(Pipn):コントロール名称
    Public Function DT_Chk1(ByVal Pipd As Integer, ByVal Pipn As String) As Boolean
        ' Any control name not listed below returns False without showing a message.
        DT_Chk1 = False
        Select Case Pipn
            Case "TB_kei", "Ckei"
                ' Error 11 is shown when the diameter is outside 6 to 51 or not found in ED_ks;
                ' error 15 when it is found but its Mip or Mxp bound is zero.
                Dim EN As Short = 11
                If Pipd >= 6 And Pipd <= 51 Then
                    ' Stops at the first ED_ks entry whose Dxx matches, so a later entry with the
                    ' same Dxx is never examined.
                    For ix As Integer = 0 To ED_ks_cc
                        If ED_ks(ix).Dxx = Pipd Then
                            If ED_ks(ix).Mip = 0 Or ED_ks(ix).Mxp = 0 Then
                                EN = 15
                                Exit For
                            End If
                            DT_Chk1 = True : Exit For
                        End If
                    Next
                End If
                If DT_Chk1 = False Then
                    EmesO(EN, 0)
                End If
            Case "TB_siz", "Csiz"
                ' Zero or negative gives error 13 and above 12000 gives error 12. Values from 1 to
                ' 199 ask the user to confirm and return True only on Yes, with No as the default
                ' button.
                If Pipd >= 200 And Pipd <= 12000 Then       ' 切寸法200～12000㎜
                    DT_Chk1 = True
                ElseIf Pipd <= 0 Then
                    EmesO(13, 0)
                ElseIf Pipd > 12000 Then
                    EmesO(12, 0)
                ElseIf Pipd > 0 And Pipd < 200 Then
                    If MsgBox("切寸法に２００㎜以下が指定されてますが、この値で良いですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "確認メッセージ") = MsgBoxResult.Yes Then
                        DT_Chk1 = True
                    End If
                End If
            Case "TB_hsu", "Chns"
                ' Accepts 1 to 100000; zero or negative gives error 13 and more than 100000 gives
                ' error 14.
                If Pipd > 0 And Pipd <= 100000 Then         ' 数量は10万本以下
                    DT_Chk1 = True
                ElseIf Pipd <= 0 Then
                    EmesO(13, 0)
                ElseIf Pipd > 100000 Then
                    EmesO(14, 0)
                End If
        End Select
    End Function

    ' 径(Ikei)のインデックス取得
    '  　引数(Ikei):径（Dxx）
    Public Function Dxx_chk(ByVal Ikei As Integer) As Integer
        ' Returns the first index whose Dxx equals Ikei and whose Mip and Mxp are both nonzero, or
        ' -1 if there is none; a matching entry with a zero bound is skipped.
        Dxx_chk = -1
        For ix As Integer = 0 To ED_ks_cc
            If ED_ks(ix).Dxx = Ikei AndAlso Not ED_ks(ix).Mip = 0 And Not ED_ks(ix).Mxp = 0 Then
                Dxx_chk = ix : Exit For
            End If
        Next
    End Function

    ' データグリッドビューへの入力処理
    ' 　引数（Prowp:行 、Pkei:径 、Psiz:切寸 、Phns:本数 ）
    Public Sub Keisan_dvginp(Prowp As Integer, Pkei As String, Psiz As String, Phns As String)
        Dim Dt1 As Integer
        Dim Dt2 As Integer
        Dim Doi As Integer
        Dim Dwk(6) As Long
        ' Does nothing unless all three strings are nonempty and parse as integers, so a partly
        ' filled row keeps its old result cells.
        If Not (Pkei = "" Or Psiz = "" Or Phns = "") Then
            Dim strdt As String
            Dim cellnm As String
            With mainapp.DataGridView1
                If Integer.TryParse(Pkei, Dt1) And Integer.TryParse(Psiz, Doi) And Integer.TryParse(Phns, Dt2) Then
                    ' Dwk(0) is unused; slots 1 to 6 go to cells Ctz1 to Ctz6 in order.
                    TKeisan_s01(Dt1, Doi, Dt2, Dwk, -1)
                    For ix As Integer = 1 To 6
                        cellnm = "Ctz" & (ix.ToString("D1"))
                        strdt = Format(Dwk(ix), "###,###;()")
                        .Rows(Prowp).Cells(cellnm).Value = strdt
                    Next
                    Dim i1 As Integer = Dxx_chk(Pkei)
                    ' Weight is cut size times count times KGm, divided by one million. For
                    ' example, 4000, 10 and KGm 995 give 39,800,000, shown as 39.80.
                    Dim Dsou As Long = Psiz * Phns * ED_ks(i1).KGm
                    Dim Dd0 As Double = Dsou / 1000000
                    ' ToEven rounding sends an exact half to the even hundredth, so 1.125 becomes
                    ' 1.12.
                    Dim Dd1 As Double = Math.Round(Dd0, 2, MidpointRounding.ToEven)
                    strdt = Format(Dd1, "##,###,##0.00")
                    .Rows(Prowp).Cells("Cjyur").Value = strdt
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Adds one row for an entry. It inserts above the cursor when FL_Insm is set, otherwise it
    ''' appends; it then fills in the inputs, the cutting result and the weight, advances the
    ''' counters and scrolls to the row.
    ''' </summary>
    Public Sub Keisan_Finp(ByVal PIkei As Integer, ByVal PIsiz As Integer, ByVal PIhns As Integer)
        Dim DnpIow As Integer
        Dim i1 As Integer
        Dim Dwk2() As Long = {0, 0, 0, 0, 0, 0, 0}
        Dim Dwk1(6) As String
        i1 = Dxx_chk(PIkei)                             ' (I) 径(PIkei)のインデックス取得
        TKeisan_s01(PIkei, PIsiz, PIhns, Dwk2, -1)      ' (O)
        ' After Rows.Add, the append path writes into row LAST_lpp, so it relies on LAST_lpp being
        ' the index of the appended row.
        If FL_Insm Then
            DnpIow = DGV_Ipoi - 1
            mainapp.DataGridView1.Rows.Insert(DnpIow)
        Else
            DnpIow = LAST_lpp
            mainapp.DataGridView1.Rows.Add()
        End If
        ' DGV_Opoi keeps the written row's index after DGV_Ipoi and LAST_lpp move on below.
        DGV_Opoi = DnpIow
        With mainapp.DataGridView1.Rows(DnpIow)
            .Cells("Ckei").Value = PIkei.ToString("D")
            .Cells("Csiz").Value = PIsiz.ToString("D")
            .Cells("Chns").Value = PIhns.ToString("D")
            For ix As Short = 1 To 6
                Dwk1(ix) = String.Format("{0,7:N0}", Dwk2(ix))
                ' Only positive results are written, so a zero slot leaves its cell untouched.
                If Dwk2(ix) > 0 Then
                    Dim strdt As String
                    Dim cellnm As String
                    cellnm = "Ctz" & (ix.ToString("D1"))
                    strdt = Dwk1(ix).Trim
                    .Cells(cellnm).Value = strdt
                End If
            Next
            Dim Dsou As Long = PIsiz * PIhns * ED_ks(i1).KGm
            Dim Dd0 As Double = Dsou / 1000000
            Dim Dd1 As Double = Math.Round(Dd0, 2, MidpointRounding.ToEven)
            Dim strdt1 As String = String.Format("{0,13:F2}", Dd1)
            .Cells("Cjyur").Value = strdt1.Trim
        End With
        ' All three counters advance in both modes, including LAST_lpp after an insert.
        LAST_lpp = LAST_lpp + 1 '   処理済みの最終データグリッドビュー行
        DGV_dc = DGV_dc + 1 '       データグリッドビューの登録件数 
        DGV_Ipoi = DGV_Ipoi + 1 '   データグリッドビューの処理中カーソル位置
        mainapp.DataGridView1.FirstDisplayedScrollingRowIndex = DnpIow
    End Sub

    ' 2.1.4  計算処理（径別）
    Public Sub TKeisan_s01(ByVal IKei As Integer, ByVal ISiz As Integer, ByVal IHns As Integer, ByRef OTdt() As Long, Optional Ipoi As Integer = -1)
        Dim Dwx As Long             ' (W)
        Dim Dwt As Long             ' (W)
        Dim Dwd As Long             ' (W)
        Dim Dsu As Long             ' (W)
        Dim DIh As Integer          ' (W)
        Dim Dls As Integer          ' (W)
        Dim Dle As Integer          ' (W)
        Dim Dil As Integer          ' (W)
        Dim dm1 As Boolean
        '   径(IKei)のインデックス取得
        If Ipoi = -1 Then Ipoi = Dxx_chk(IKei)          '   (R)  径(IKei)のインデックス取得
        ' 15000 starts the minimum remainder above any remainder that a cut size below 15000 can
        ' produce.
        Dwx = 15000                                                     '   (W)  最小あまり取得
        Dls = ED_ks(Ipoi).Mip - 1                                       '   (W)  サーチ開始インデックス  '
        Dle = ED_ks(Ipoi).Mxp - 1                                       '   (W)  サーチ終了インデックス  '
        ' First case: a size accepted by TKeisan_s02 is cut one piece per bar, using the shortest
        ' stock length that covers it, with IHns bars in all.
        If TKeisan_s02(Ipoi, ISiz) Then                                 ' 2.1.4.1    1本取り可能か確認（短尺送り）
            Dwd = TKeisan_s1(Ipoi, ISiz, DIh)                           ' 2.1.4.1-1  鉄筋定尺取得     （短尺送り）
            OTdt(1) = Dwd                                               '   (O)  長尺
            OTdt(2) = IHns                                              '   (O)  短尺送り回数
            OTdt(3) = 1                                                 '   (O)  1本取り本数
            OTdt(4) = 0                                                 '   (O)  短尺
            OTdt(5) = 0                                                 '   (O)  端数
            OTdt(6) = 0                                                 '   (O)  端数
        ElseIf TKeisan_s03(Ipoi, ISiz, IHns) Then                       ' 2.1.4.2    定尺取りが可能かチェック（定尺）
            OTdt(1) = ISiz * IHns                                       '   (O)  長尺
            OTdt(2) = 1                                                 '   (O)  短尺送り
            OTdt(3) = OTdt(1) / ISiz                                    '   (O)  1本取り本数
            OTdt(4) = 0                                                 '   (O)  短尺
            OTdt(5) = 0                                                 '   (O)  端数
            OTdt(6) = 0                                                 '   (O)  端数
        Else
            If KJtype = 1 Or KJtype = 2 Then
                ' Scans Dls to Dle, keeping the length with the smallest remainder after cutting
                ' as many pieces as fit. It stops on a zero remainder or at the first length that
                ' holds all IHns pieces. For example, lengths 3500, 4000 and 4500 with cut 1500
                ' and 10 pieces give remainders 500, 1000 and 0, so 4500 is chosen.
                For Dwi2 As Integer = Dls To Dle                        '      定尺探索（最短尺）
                    Dwt = ED_ks(Ipoi).Lsz(0, Dwi2)                      '   (W)  定尺
                    If Dwt >= ISiz Then
                        Dwd = Dwt Mod ISiz                              '   (W)  あまり
                        If Dwd < Dwx Then
                            Dwx = Dwd                                   '   (W)  最小あまり更新
                            Dil = Dwi2                                  '   (W)  最小あまり行位置
                            If Dwx = 0 Then Exit For
                        End If
                    End If
                    ' For lengths shorter than ISiz this is 0, so it cannot end the loop.
                    Dsu = Fix(Dwt / ISiz)                               '   (W)  評価される当たり本数
                    If IHns <= Dsu Then Exit For
                Next Dwi2
            ElseIf KJtype = 3 Then
                dm1 = False
                ' Works like the loop above until a zero remainder is found. After that it keeps
                ' scanning, moves Dil to each later zero-remainder length, and ends only at the
                ' first length that holds all pieces.
                For Dwi2 As Integer = Dls To Dle                        '      定尺探索（最短尺）'
                    Dwt = ED_ks(Ipoi).Lsz(0, Dwi2)                      '   (W)  定尺'
                    If Dwt >= ISiz Then
                        Dwd = Dwt Mod ISiz                              '   (W)  あまり'
                        If dm1 = True Then
                            If Dwd = 0 Then Dil = Dwi2
                        Else
                            If Dwd < Dwx Then
                                Dwx = Dwd                                   '   (W)  最小あまり更新'
                                Dil = Dwi2                                  '   (W)  最小あまり行位置'
                                If Dwx = 0 Then dm1 = True
                            End If
                        End If
                    End If
                    Dsu = Fix(Dwt / ISiz)                               '   (W)  評価される当たり本数'

                    If IHns <= Dsu Then Exit For
                Next Dwi2
            End If
            OTdt(1) = ED_ks(Ipoi).Lsz(0, Dil)                           '   (O)  長尺'
            Dsu = Fix(OTdt(1) / ISiz)                                   '   (W)  1本の定尺取り本数'
            If IHns <= Dsu Then                                         '      定尺で1本以上取り出来る場合'
                OTdt(2) = 1                                             '   (O)  短尺送り'
                OTdt(3) = IHns                                          '   (O)  1本取り本数'
                OTdt(5) = 0
                OTdt(6) = 0
            Else                                                        '      定尺1本取りが出来ない場合'
                ' Continuing the example: 4500 holds 3 pieces, so 10 pieces become Fix(10/3) = 3
                ' bars of 3, with 10 Mod 3 = 1 piece left over.
                OTdt(2) = Fix(IHns / Dsu)                               '   (O)  短尺（必ず１）'
                OTdt(3) = Dsu                                           '   (O)  1本取り'
                OTdt(6) = IHns Mod Dsu                                  ' ---(O)  単体本数'
            End If
            ' The leftover pieces' combined length is cut from one bar of the shortest stock
            ' length that covers it; in the example, 1 piece times 1500 gives 1500.
            If OTdt(6) <> 0 Then                                        '      端尺がある場合'
                Dwx = OTdt(6) * ISiz                                    '   (W)  長尺'
                OTdt(4) = TKeisan_s1(Ipoi, Dwx, DIh)                    '   (O)  短尺定尺'
                OTdt(5) = 1                                             '   (O)  短尺定尺本数'
            Else
                OTdt(4) = 0                                             '   (O)  短尺定尺'
                OTdt(5) = 0                                             '   (O)  短尺定尺本数'
            End If
        End If
    End Sub
    ''' <summary>
    ''' True when the cut size reaches Mxs, or when it reaches Mis and is a multiple of 500. So 6000
    ''' qualifies whenever it is at least Mis, while 6200 must reach Mxs.
    ''' </summary>
    Private Function TKeisan_s02(ByVal Kpoi As Integer, ByVal Csiz As Long) As Boolean
        TKeisan_s02 = False
        If Csiz >= ED_ks(Kpoi).Mxs Then
            TKeisan_s02 = True
        ElseIf Csiz >= ED_ks(Kpoi).Mis AndAlso Csiz Mod 500 = 0 Then
            TKeisan_s02 = True
        End If
    End Function
    ''' <summary>
    ''' True only for KJtype 2 or 3, when the total length Csiz times Chns lies between Mis and Mxs
    ''' inclusive and is a multiple of 500. The mixed And and AndAlso are evaluated left to right,
    ''' and all four conditions must hold.
    ''' </summary>
    Private Function TKeisan_s03(ByVal Kpoi As Integer, ByVal Csiz As Long, ByVal Chns As Long) As Boolean
        TKeisan_s03 = False
        ' 1 意図（1000,5の時，5000を優先する計算タイプ）追加
        If (KJtype = 2 Or KJtype = 3) AndAlso Csiz * Chns <= ED_ks(Kpoi).Mxs _
            And Csiz * Chns Mod 500 = 0 AndAlso Csiz * Chns >= ED_ks(Kpoi).Mis Then
            TKeisan_s03 = True
        End If
    End Function
    ''' <summary>
    ''' Returns the first Lsz(0, ix) from Mip-1 up to index 30 that is at least Lsiz, and puts that
    ''' index in spoi; unlike the main search it ignores Mxp. If no length is long enough, it
    ''' returns Lsz(0, 30) and spoi ends as 31 after the loop completes.
    ''' </summary>
    Public Function TKeisan_s1(ByVal poi As Integer, ByVal Lsiz As Long, ByRef spoi As Integer) As Long
        Dim ix As Integer
        For ix = ED_ks(poi).Mip - 1 To 30
            TKeisan_s1 = ED_ks(poi).Lsz(0, ix)
            If TKeisan_s1 >= Lsiz Then
                Exit For
            End If
        Next
        spoi = ix
    End Function

End Module
