' Holds the program's shared state and the file input and output built around it: the message
' texts, the environment record and its heading list, the CF_Nm1 data records, the print layout
' tables, and the .ksd data files that fill mainapp's grid and are written from it. Most routines
' build a path as S_Crir plus a file-name constant, load the file into module-level arrays, and
' raise a flag such as US_Emesf, US_Envf or US_Ksf that later calls check. EmesO shows messages by
' number and falls back to a built-in list until D_EmesR has loaded the message file. Reading a
' .ksd file sends its first line to the header in TDjyh and each later line to a new grid row;
' writing does the reverse. The last helpers adjust drawing and printing when running under Mono.
Imports System.Collections.Generic
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports System.Text.RegularExpressions
Module Module1
    Public App_Path As String
    Public Root_dir As String

    Public UserFlg As Boolean = False

    Public Const DB_crir As String = "h:\VSapp\"

    ''' <summary>
    ''' Folder prefix placed directly in front of every file-name constant, so it must already end
    ''' with a path separator.
    ''' </summary>
    Public S_Crir As String

    Public Const CF_Nm1 As String = "Dxxdata2.mst"

    Private Const CF_ems As String = "Emes.txt"

    Public Const CF_env1 As String = "envdata.ini"
    Public Const CF_env2 As String = "envmids.ini"

    ''' <summary>
    ''' Layout tables read by D_PrintfR: number 1 or 2 picks one of the first two files, and 5 or 6
    ''' picks the A4 or B5 one.
    ''' </summary>
    Public Const CF_prinf1 As String = "printf1.pfd"
    Public Const CF_prinf2 As String = "printf2.pfd"
    Public Const CF_prinf5 As String = "printfA4.pfd"
    Public Const CF_prinf6 As String = "printfB5.pfd"

    ''' <summary>
    ''' Built-in messages that EmesO uses until the message file is loaded; entry 0 is the general
    ''' one shown together with a number, and a "|" marks a line break.
    ''' </summary>
    Private UnusEm() As String = {
        "エラーメッセージファイルが無い為に正常な表示が出来てません！",
        "計算データファイルが有りません！|このままでは切寸処理が出来ません！",
        "計算データファイルが無い為に処理できません！",
        "明細書印刷用の設定データファイルが有りません！|印刷処理を中止します！",
        "入力データ印刷用の設定データファイルが有りません！|印刷処理を中止します！",
        "使用環境設定ファイルが有りません！|このままでは切寸処理が出来ません！",
        "必要なファイルが無い為に処理できません！"}
    Private ED_emes() As String

    Private ED_emes_c As Integer

    ''' <summary>
    ''' Records of CF_Nm1 in slots 0 to 16; D_R1 sets ED_ks_c to the number of records read and
    ''' ED_ks_cc to the number whose Dxx is above zero.
    ''' </summary>
    Public ED_ks(16) As SF_KS
    Public ED_ks_c As Integer
    Public ED_ks_cc As Integer

    ''' <summary>
    ''' Rows of exactly four strings from CF_env2, in file order, which EV_MidsL_evmSet copies into
    ''' ED_envmd.
    ''' </summary>
    Public EV_Mids_list As New ArrayList

    Public TDjyh As T_DJYH

    ''' <summary>
    ''' When False, DataF_Write builds a fresh 16-field header instead of reusing TDjyh.jyh.
    ''' </summary>
    Public TDjyhf As Boolean
    Public US_Emesf As Boolean = False
    Public US_Ksf As Boolean = False


    ''' <summary>
    ''' Environment record from CF_env1, plus the heading entries from CF_env2 and their count.
    ''' </summary>
    Public ED_envd As SF_EVSD
    Public ED_envmd() As T_ENVMD
    Public ED_envmdc As Integer = 0

    ''' <summary>True when running under Mono, whose Windows Forms and GDI+ differ in places.</summary>
    Public ReadOnly US_Mono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' US_Envf tells whether CF_env1 was read; US_EnvBunf tells whether any of the Sclisf flags is
    ''' set.
    ''' </summary>
    Public US_Envf As Boolean = False
    Public US_EnvBunf As Boolean = False

    ''' <summary>
    ''' Full path, folder with a trailing backslash, and bare name of the last .ksd file chosen or
    ''' saved.
    ''' </summary>
    Public FRW_PFname As String = ""
    Public FRW_Path As String = ""
    Public FRW_Fname As String = ""

    ''' <summary>
    ''' Names collected by FN_Rfile_Set; FN_Rfile_chk looks them up.
    ''' </summary>
    Public Rfile_nm As New List(Of String)
    Public Rfile_ct As Integer = 0

    ''' <summary>
    ''' Rows of the last layout table read by D_PrintfR; readers should go by PF_LDatac, which is
    ''' reset even when the list is not.
    ''' </summary>
    Public PF_LData As New List(Of String())
    Public PF_LDatac As Integer
    ''' <summary>
    ''' Shows message msno and returns False only when a Yes/No question is answered No. Before
    ''' D_EmesR succeeds, it reads the built-in list instead, and then always returns True.
    ''' </summary>
    Public Function EmesO(ByVal msno As Integer, _
                            Optional ByVal mstp As Integer = 0) As Boolean

        Dim ensf As Boolean
        Dim tmps() As String
        Dim ED_s As String

        If US_Emesf = False Then
            ' With mstp -1 the message number indexes UnusEm directly; for example, msno 5 or -5
            ' shows entry 5 with each "|" turned into a new line.
            If mstp = -1 Then
                Dim msnox As Integer
                msnox = Math.Abs(msno)
                If msnox < UnusEm.Length Then
                    Dim tmpsi, tmpsl As Integer
                    tmps = Split(UnusEm(msnox), "|")
                    tmpsl = tmps.Length
                    ED_s = tmps(0)
                    For tmpsi = 1 To tmpsl - 1
                        ED_s = ED_s & vbCrLf & tmps(tmpsi)
                    Next
                Else
                    ED_s = "エラーメッセージＮＯエラー" & msnox.ToString
                End If
            Else
                ' Any other style shows only the general built-in message, followed by the number
                ' asked for.
                ED_s = UnusEm(0) & vbCrLf & "エラーNo : " & msno.ToString
            End If
            MsgBox(ED_s, MsgBoxStyle.Critical, "システムエラー")
            Return True
        End If

        ensf = True

        If msno > 0 And msno < ED_emes_c Then
            ' A line without a comma is shown whole. Otherwise only the text after the first comma
            ' is used, and its "|" marks become line breaks, so "7,abc|def" shows "abc" and "def"
            ' on two lines.
            tmps = Split(ED_emes(msno), ",")
            If tmps.Length = 1 Then
                ED_s = tmps(0)
            Else
                Dim tmps1() As String
                Dim tmpsi, tmpsl As Integer
                tmps1 = Split(tmps(1), "|")
                tmpsl = tmps1.Length
                ED_s = tmps1(0)
                For tmpsi = 1 To tmpsl - 1
                    ED_s = ED_s & vbCrLf & tmps1(tmpsi)
                Next
            End If
            ' -1 gives a critical box, 0 a warning, and 1 a Yes/No question whose default is No;
            ' any other style shows nothing and returns True.
            Select Case mstp
                Case -1
                    MsgBox(ED_s, MsgBoxStyle.Critical, "システムエラー")
                Case 0
                    MsgBox(ED_s, MsgBoxStyle.Exclamation, "エラーメッセージ")
                Case 1
                    If MsgBox(ED_s, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "確認メッセージ") = MsgBoxResult.No Then
                        ensf = False
                    End If
                Case Else

            End Select

        Else
            MsgBox("erromessege-no-error : " & msno.ToString)
        End If
        Return ensf

    End Function
    ''' <summary>
    ''' Loads the message file into ED_emes, one entry per CRLF-separated line, and sets US_Emesf so
    ''' that EmesO uses it. If the file is missing, the count stays 0 and the flag keeps its value.
    ''' </summary>
    Public Sub D_EmesR()
        Dim Fpnm, ED_s As String

        Dim FA As StreamReader
        Fpnm = S_Crir & CF_ems
        ED_emes_c = 0
        If System.IO.File.Exists(Fpnm) Then

            FA = New StreamReader(Fpnm)


            ' StreamReader is created without an encoding here, so it reads as UTF-8 unless the
            ' file has a byte-order mark.
            ED_s = FA.ReadToEnd()
            ED_emes = Split(ED_s, vbCrLf)
            FA.Close()
            ED_emes_c = ED_emes.Length
            US_Emesf = True
        Else
            MsgBox("エラーメッセージファイルが有りません！" & vbCrLf & "このままでは正常にメッセージが表示されません。", _
                   MsgBoxStyle.Critical, "システムエラー")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when S_Crir plus Pfnm can be opened for reading; any failure shows message 24
    ''' and returns False.
    ''' </summary>
    Public Function F_WTest(ByVal Pfnm As String) As Boolean
        Dim fpnm As String
        F_WTest = True
        fpnm = S_Crir & Pfnm
        Dim fs As System.IO.FileStream

        Try
            fs = System.IO.File.Open(fpnm, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            fs.Close()
            fs.Dispose()

        Catch ex As Exception
            EmesO(24)
            F_WTest = False
        End Try

    End Function

    '環境設定情報処理
    Public Sub D_R_Envd()
        ' Reads record 1 of CF_env1 into ED_envd, then derives KJtype and US_EnvBunf and reloads
        ' the heading list from CF_env2. If CF_env1 is missing, it shows message 5 and fills
        ' Form3's directory box with S_Crir.
        Dim fpnm As String
        Dim gn As Integer

        fpnm = S_Crir & CF_env1

        ' Sizes the arrays of ED_envd to the bounds in their VBFixedArray attributes, which
        ' FileGet needs in order to fill the record.
        ED_envd.Initialize()

        If System.IO.File.Exists(fpnm) Then
            gn = FreeFile()

            ' The record length is the byte size that the VBFixedString and VBFixedArray
            ' attributes give SF_EVSD.
            FileOpen(gn, fpnm, OpenMode.Random, OpenAccess.Read, , Len(New SF_EVSD))
            FileGet(gn, ED_envd, 1)
            FileClose(gn)
            US_Envf = True
            ' KJT 0 to 2 is the calculation type 1 to 3 that Module2 reads.
            KJtype = ED_envd.KJT + 1

            Env_Bunr_Chek()

            fpnm = S_Crir & CF_env2
            ' Env_midsrw only adds to the list and the count, so both are reset first; otherwise a
            ' second call would double the headings.
            ED_envmdc = 0

            EV_Mids_list.Clear()

            If System.IO.File.Exists(fpnm) Then

                Env_midsrw(1)

            End If


        Else
            US_Envf = False
            EmesO(5, -1)
            Form3.TB_drwdir.Text = S_Crir
        End If

    End Sub

    ''' <summary>
    ''' Sets US_EnvBunf when at least one of the six Sclisf flags is True.
    ''' </summary>
    Private Sub Env_Bunr_Chek()


        US_EnvBunf = False

        Dim evi As Integer


        For evi = 0 To ED_envd.Sclisf.Length - 1
            If ED_envd.Sclisf(evi) Then
                US_EnvBunf = True
                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' Writes ED_envd back to CF_env1 and recomputes KJtype and US_EnvBunf from it. It expects
    ''' ED_envd's arrays already sized, as D_R_Envd leaves them.
    ''' </summary>
    Public Sub D_W_Envd()
        Dim gn As Integer
        Dim fpnm As String

        fpnm = S_Crir & CF_env1
        gn = FreeFile()
        FileOpen(gn, fpnm, OpenMode.Random, , , Len(New SF_EVSD))
        ' With no record number, FilePut writes at the current position, which for a freshly
        ' opened file is record 1.
        FilePut(gn, ED_envd)
        FileClose(gn)
        KJtype = ED_envd.KJT + 1

        Env_Bunr_Chek()

    End Sub

    '-------------------------------------------------------------------------------
    '   機能：データファイル（Ｄｘｘdata2.mst）を読込み配列に格納
    '-------------------------------------------------------------------------------
    Public Sub D_R1()
        ' Reads every record until end of file, counting in ED_ks_cc those with a positive Dxx. It
        ' sets US_Ksf, or shows message 1 when the file is missing.
        Dim gn As Integer
        Dim fpnm As String

        fpnm = S_Crir & CF_Nm1
        If System.IO.File.Exists(fpnm) Then
            ED_ks.Initialize()

            gn = FreeFile()
            FileOpen(gn, fpnm, OpenMode.Random, , , Len(ED_ks(0)))
            ED_ks_c = 0
            ED_ks_cc = 0
            Do Until EOF(gn)
                ' Record numbers start at 1 while the slots start at 0, so slot n takes record
                ' n+1.
                FileGet(gn, ED_ks(ED_ks_c), ED_ks_c + 1)
                If ED_ks(ED_ks_c).Dxx > 0 Then
                    ED_ks_cc = ED_ks_cc + 1
                End If
                ED_ks_c = ED_ks_c + 1

            Loop

            FileClose(gn)
            US_Ksf = True
        Else
            US_Ksf = False
            EmesO(1, -1)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   機能：データファイル（Ｄｘｘdata2.mst）に配列内容を書込み
    '-------------------------------------------------------------------------------
    Public Sub D_W1()
        ' Writes the first ED_ks_cc slots back as records 1 onward, so the number written is the
        ' count of positive-Dxx records found by D_R1. Records beyond that are left as they are in
        ' the file. Nothing is written, and message 1 is shown, when the file does not exist.
        Dim gn, si As Integer
        Dim fpnm As String
        fpnm = S_Crir & CF_Nm1
        If System.IO.File.Exists(fpnm) Then
            gn = FreeFile()
            FileOpen(gn, fpnm, OpenMode.Random, , , Len(ED_ks(0)))
            For si = 1 To ED_ks_cc
                FilePut(gn, ED_ks(si - 1), si)
            Next
            FileClose(gn)
        Else
            EmesO(1, -1)
        End If

    End Sub
    ''' <summary>
    ''' Pref 1 reads CF_env2 as Shift-JIS CSV with quoted fields allowed; any other value writes
    ''' ED_envmd back to it.
    ''' </summary>
    Public Sub Env_midsrw(ByVal Pref As Integer)
        Dim fpnm As String
        Dim sr As System.IO.StreamWriter
        Dim strBuilder As System.Text.StringBuilder

        fpnm = S_Crir & CF_env2
        If Pref = 1 Then
            Dim i As Integer = 0
            Dim tf As TextFieldParser = New Microsoft.VisualBasic.FileIO. _
                        TextFieldParser(fpnm, System.Text.Encoding.GetEncoding("Shift-JIS"))

            Dim currentRow As String()
            tf.TextFieldType = FieldType.Delimited
            tf.Delimiters = New String() {","}
            tf.HasFieldsEnclosedInQuotes = True
            tf.TrimWhiteSpace = True

            While Not tf.EndOfData

                currentRow = tf.ReadFields()

                ' Rows of any other field count are skipped and not counted, so ED_envmdc equals
                ' the number of rows added to the list.
                If currentRow.Length = 4 Then

                    EV_Mids_list.Add(currentRow)
                    ED_envmdc += 1

                End If

            End While

            tf.Close()
            If ED_envmdc > 0 Then
                EV_MidsL_evmSet(0)
            End If

        Else


            strBuilder = New System.Text.StringBuilder()
            Try
                sr = New System.IO.StreamWriter(fpnm, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))

                Dim evi As Integer
                For evi = 0 To ED_envmdc - 1
                    With ED_envmd(evi)
                        ' Only entries whose flg is set are written, each as its four fields
                        ' trimmed and joined by commas. A failure to create or write the file ends
                        ' in a warning message instead of an exception.
                        If .flg Then
                            strBuilder.Clear()
                            strBuilder.Append(.mds.Trim & ",")
                            strBuilder.Append(.tit.Trim & ",")
                            strBuilder.Append(.lb1.Trim & ",")
                            strBuilder.Append(.lb2.Trim)
                            sr.WriteLine(strBuilder.ToString)
                        End If

                    End With
                Next
                sr.Flush()
                sr.Close()
            Catch ex As Exception
                MsgBox("見出し情報の書き込みに失敗！", MsgBoxStyle.Exclamation, "システムエラー")
            End Try
            strBuilder.Clear()
        End If

    End Sub

    ''' <summary>
    ''' With Psyr 0, resizes ED_envmd to the list's row count and copies each row's four fields into
    ''' mds, tit, lb1 and lb2, marking the entry with flg True.
    ''' </summary>
    Public Sub EV_MidsL_evmSet(ByVal Psyr As Integer, _
                              Optional Ppoi As Integer = 0)
        Dim indata As String
        Dim midsc, clmc, midsct As Integer
        midsct = EV_Mids_list.Count

        If Psyr = 0 Then
            ReDim Preserve ED_envmd(midsct - 1)
            For midsc = 0 To midsct - 1
                clmc = 0
                ED_envmd(midsc).flg = True
                ' The column counter restarts for each row, so fields beyond the fourth fall
                ' through to Case Else and are ignored.
                For Each indata In EV_Mids_list(midsc)

                    Select Case clmc
                        Case 0
                            ED_envmd(midsc).mds = indata
                        Case 1
                            ED_envmd(midsc).tit = indata
                        Case 2
                            ED_envmd(midsc).lb1 = indata
                        Case 3
                            ED_envmd(midsc).lb2 = indata
                        Case Else

                    End Select

                    clmc += 1

                Next


            Next
        End If


    End Sub

    ''' <summary>
    ''' Appends a name to Rfile_nm, first emptying the list when Pclea is 1; duplicate names are
    ''' added again.
    ''' </summary>
    Public Sub FN_Rfile_Set(ByVal Pfnm As String,
                            Optional ByVal Pclea As Int16 = 0)
        If Pclea = 1 Then
            Rfile_nm.Clear()
            Rfile_ct = 0

        End If
        Rfile_nm.Add(Pfnm)
        Rfile_ct += 1

    End Sub

    ''' <summary>
    ''' Returns False when the name is already in Rfile_nm and True otherwise; the comparison is
    ''' exact and case-sensitive.
    ''' </summary>
    Public Function FN_Rfile_chk(ByVal Pfnm As String) As Boolean
        FN_Rfile_chk = True
        If Rfile_nm.Contains(Pfnm) Then
            FN_Rfile_chk = False
        End If

    End Function

    ''' <summary>
    ''' Asks for one .ksd file, or several when Ptyp is 2, and returns True only when the dialog is
    ''' confirmed. On success, Pfnm holds the chosen paths and Prfnm the bare name of the first one.
    ''' FRW_PFname and FRW_Path follow that first file, and FRW_Fname is updated only for Ptyp 1 or
    ''' 2.
    ''' </summary>
    Public Function DataF_Select(ByVal Ptyp As Short,
                                 ByRef Pfnm() As String,
                                 ByRef Prfnm As String) As Boolean
        Dim [of] As New OpenFileDialog()

        Dim tD As DirectoryInfo
        Dim tdS As String

        DataF_Select = False

        [of].Title = "切寸データファイルの読込"

        [of].FileName = ""
        If US_Envf Then
            ' Frwdir is a fixed-length field padded with spaces, hence the Trim before use as a
            ' folder.
            [of].InitialDirectory = ED_envd.Frwdir.Trim
        Else
            [of].InitialDirectory = S_Crir
        End If

        [of].Filter =
            "切寸データファイル(*.ksd)|*.ksd"

        [of].FilterIndex = 1
        [of].RestoreDirectory = True

        If Ptyp = 2 Then
            [of].Multiselect = True
        Else
            [of].Multiselect = False
        End If

        [of].ShowHelp = True
        [of].ShowReadOnly = False
        [of].ReadOnlyChecked = True
        ' ダイアログを表示する
        If [of].ShowDialog() = DialogResult.OK Then

            DataF_Select = True
            Pfnm = [of].FileNames

            If Ptyp = 2 Then

                ' Sorting makes the first path the one that decides the FRW_ values and Prfnm.
                Array.Sort(Pfnm)
            End If

            Dim rf As String = System.IO.Path.GetFileName(Pfnm(0))

            ' The parent folder gets a trailing backslash, so a file a.ksd in folder C:\d leaves
            ' FRW_Path as C:\d\ and Prfnm as a.ksd.
            tD = System.IO.Directory.GetParent(Pfnm(0))
            tdS = tD.ToString
            If tdS.EndsWith("\") Then
            Else
                tdS &= "\"
            End If

            FRW_PFname = Pfnm(0)
            FRW_Path = tdS
            If Ptyp = 1 Or Ptyp = 2 Then
                FRW_Fname = rf
            End If
            Prfnm = rf


        Else
            ' キャンセルされた場合は
            ' 何もしない
        End If
        ' オブジェクトを廃棄する
        [of].Dispose()

    End Function

    Public Sub DataF_RedSet_1(ByRef Pfnm As String)

        Dim inD As Integer = 0
        Dim ln As String
        Dim sp() As String
        Dim r As Regex = New Regex(",|,", RegexOptions.Compiled)

        Dim sr As StreamReader
        sr = New StreamReader(Pfnm, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Try
        While sr.Peek() <> -1

            ln = sr.ReadLine()

            sp = r.Split(ln)
            If inD > 0 Then
                ReadD_DgvSet(sp, inD)
            Else
                ReadD_HedSet(sp)
            End If

            inD += 1

        End While
        Finally
        sr.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Loads a .ksd file like DataF_RedSet_1, but through TextFieldParser, so quoted fields may
    ''' contain commas and spaces around fields are trimmed.
    ''' </summary>
    Public Sub DataF_RedSet(ByRef Pfnm As String)
        Dim Igno As Integer = 0

        Dim tf As TextFieldParser = New Microsoft.VisualBasic.FileIO. _
            TextFieldParser(Pfnm, System.Text.Encoding.GetEncoding("Shift-JIS"))

        Dim currentRow As String()

        tf.TextFieldType = FieldType.Delimited
        tf.Delimiters = New String() {","}
        tf.HasFieldsEnclosedInQuotes = True
        tf.TrimWhiteSpace = True

        Try
        While Not tf.EndOfData

            currentRow = tf.ReadFields()
            If Igno > 0 Then
                ReadD_DgvSet(currentRow, Igno)
            Else
                ReadD_HedSet(currentRow)
            End If
            Igno += 1

        End While
        Finally
        tf.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stores up to 16 header fields into a new array for TDjyh.jyh, padding the rest with empty
    ''' strings. A non-empty third field is converted into Sym.
    ''' </summary>
    Private Sub ReadD_HedSet(ByVal Pibf() As String)
        Dim ibf As String
        Dim iT As Int16 = 0
        Dim td_H(15) As String
        Dim ej As Integer
        ' Arrays are references, so jyh already points at td_H while it is being filled.
        TDjyh.jyh = td_H
        For Each ibf In Pibf

            If iT = 2 Then
                If ibf <> "" Then
                    TDjyh.Sym = ibf
                End If
            End If
            td_H(iT) = ibf
            iT += 1
        Next
        For ej = iT To 15
            td_H(ej) = ""
        Next

        TDjyh.jyh = td_H

    End Sub

    ''' <summary>
    ''' Inserts one row before the grid's last row and fills it from a parsed line. Fields 0 to 3
    ''' are copied as they are, 4 to 9 are shown as integers with thousands separators, 11 goes to
    ''' cell 10 as a two-decimal number, and 12 goes to cell 11. Empty fields leave their cell
    ''' untouched, and field 10 is never used.
    ''' </summary>
    Private Sub ReadD_DgvSet(ByVal Pibf() As String, ByVal Pcnt As Integer)
        Dim num As Integer
        Dim ibf As String
        Dim D2 As String
        Dim gcount As Integer

        num = Pibf.Length

        gcount = 0
        Dim cntD As Integer
        cntD = mainapp.DataGridView1.RowCount

        ' BF_Movf stays raised while the row is inserted and filled, and is lowered at the end.
        mainapp.BF_Movf = True
        cntD -= 1
        mainapp.DataGridView1.Rows.Insert(cntD)

        With mainapp.DataGridView1
            For Each ibf In Pibf
                If ibf <> "" Then
                    Select Case gcount
                        Case 0 To 3
                            .Rows(cntD).Cells(gcount).Value = ibf
                        Case 4 To 9
                            ' For example, "1234" becomes "1,234", and DataF_Write strips the
                            ' separator back to "1234".
                            D2 = Format(CInt(ibf), "###,###;()")
                            .Rows(cntD).Cells(gcount).Value = D2
                        Case 11
                            ' For example, "1234.5" becomes "1,234.50" in cell 10.
                            D2 = Format(CDbl(ibf), "##,###,##0.00")
                            .Rows(cntD).Cells(10).Value = D2
                        Case 12
                            .Rows(cntD).Cells(11).Value = ibf
                        Case Else
                    End Select
                End If
                gcount += 1
            Next
        End With
        mainapp.BF_Movf = False
    End Sub


    ''' <summary>
    ''' Offers a save dialog and, when confirmed, writes the grid through DataF_Write and records
    ''' the chosen path in FRW_PFname, FRW_Path and FRW_Fname. An empty Pfnm proposes F plus today's
    ''' yyyyMMdd plus .ksd. Otherwise Pfnm is proposed and then emptied for the caller, because it
    ''' is passed ByRef. It returns False on cancel.
    ''' </summary>
    Public Function DataF_WriteSel(ByRef Pfnm As String) As Boolean

        Dim dstr As String = DateTime.Now.ToString("yyyyMMdd")

        Dim sf As New SaveFileDialog()

        If Pfnm = "" Then
            sf.FileName = "F" & dstr & ".ksd"
        Else
            sf.FileName = Pfnm
            Pfnm = ""
        End If
        If US_Envf Then
            sf.InitialDirectory = ED_envd.Frwdir.Trim
        Else
            sf.InitialDirectory = S_Crir
        End If

        sf.Filter =
            "切寸データファイル(*.ksd)|*.ksd"
        sf.FilterIndex = 1
        sf.Title = "切寸データのファイル保存"
        sf.RestoreDirectory = True
        ' 上書きするときに警告する
        sf.OverwritePrompt = True
        ' 存在しないパスが指定されたとき警告を表示する
        sf.CheckPathExists = True
        DataF_WriteSel = False

        ' ダイアログを表示する
        If sf.ShowDialog() = DialogResult.OK Then
            Dim pg_sw As String = sf.FileName
            Dim rf As String = System.IO.Path.GetFileName(sf.FileName)
            Dim tD As DirectoryInfo = System.IO.Directory.GetParent(pg_sw)
            Dim tdS As String = tD.ToString
            If tdS.EndsWith("\") Then
            Else
                tdS &= "\"
            End If

            DataF_Write(pg_sw, tdS, rf)

            FRW_PFname = pg_sw
            FRW_Path = tdS
            FRW_Fname = rf
            DataF_WriteSel = True
        Else
            ' キャンセルされた場合は
            ' 何もしない
        End If

    End Function

    ''' <summary>
    ''' Writes the .ksd file as Shift-JIS: one header line of 16 fields, then one line per grid row.
    ''' Any failure while creating or writing ends in a warning message instead of an exception.
    ''' </summary>
    Public Sub DataF_Write(ByVal Ppfnm As String,
                            ByVal Ppnm As String,
                            ByVal Pfnm As String)
        Dim sr As System.IO.StreamWriter

        Dim strBuilder As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim i, rownum, clnum As Integer
        Dim tdXX, wrd As String
        Dim wjyh(15) As String
        Dim iC As Integer

        Try
            sr = New System.IO.StreamWriter(Ppfnm, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))

            With mainapp.DataGridView1
                ' Count minus 2 leaves out the grid's last row, the same row that reading inserts
                ' in front of.
                rownum = .Rows.Count - 2

                clnum = .Columns.Count - 1

                strBuilder.Clear()
                If TDjyhf = False Then
                    For iC = 0 To 15
                        wjyh(iC) = ""
                    Next
                    wjyh(6) = Ppnm
                    wjyh(7) = Pfnm
                    TDjyh.jyh = wjyh
                Else
                    ' Reusing TDjyh.jyh needs it to hold 16 entries, as ReadD_HedSet leaves it.
                    TDjyh.jyh(6) = Ppnm
                    TDjyh.jyh(7) = Pfnm
                End If

                ' Fields 6 and 7 of the header always carry the folder and file name being
                ' written.
                For iC = 0 To 15
                    If iC < 15 Then
                        strBuilder.Append(TDjyh.jyh(iC) & ",")
                    Else
                        strBuilder.Append(TDjyh.jyh(iC))
                    End If
                Next
                sr.WriteLine(strBuilder.ToString)

                For i = 0 To rownum
                    strBuilder.Clear()
                    For j As Integer = 0 To clnum

                        wrd = .Rows(i).Cells(j).Value
                        tdXX = ""
                        ' A cell holding Nothing goes to the ElseIf branch, while an empty string
                        ' still enters the Select.
                        If Not wrd Is Nothing Or Not wrd = "" Then
                            Select Case j
                                Case 0, 1, 2, 3, 11
                                    tdXX = wrd
                                Case 4, 5, 6, 7, 8, 9
                                    tdXX = wrd.Replace(",", "")
                                ' Column 10 is written after an extra empty field, so on reading
                                ' it lands in field 11 and column 11 in field 12. This matches
                                ' ReadD_DgvSet, for example a row ending "…,9,,1234.50,x," for
                                ' columns 9 to 11.
                                Case 10
                                    tdXX = "," & wrd.Replace(",", "")
                            End Select
                            strBuilder.Append(tdXX)
                        ElseIf j = 10 Then
                            ' An empty column 10 keeps its extra comma too.
                            strBuilder.Append(",")
                        End If
                        ' Every column, including the last, is followed by a comma, so each row
                        ' line ends with an empty field.
                        strBuilder.Append(",")
                    Next
                    sr.WriteLine(strBuilder.ToString)

                Next

            End With

            sr.Flush()
            sr.Close()
        Catch ex As Exception
            MsgBox("データの書き込みに失敗！", MsgBoxStyle.Exclamation, "システムエラー")
        End Try
        strBuilder.Clear()
    End Sub
    ''' <summary>
    ''' Mono's GDI+ measures text in device pixels whatever the PageUnit, so its sizes are turned into
    ''' millimetres with this factor; elsewhere they already are, and it is 1.
    ''' </summary>
    Public Function FU_MesMm(ByVal Pgr As Graphics) As Single
        ' For example, at 96 DPI the factor is 25.4/96, about 0.265 mm per pixel.
        If Not US_Mono Then Return 1
        Return 25.4F / Pgr.DpiX
    End Function
    ''' <summary>
    ''' DrawString for the print pages, which draw in millimetres. Mono's GDI+ places text in device
    ''' pixels whatever the PageUnit (and draws none in a layout rectangle), so there the position is
    ''' turned into pixels and the text drawn in pixel units.
    ''' </summary>
    Public Sub SB_DrawStr(ByVal Pgr As Graphics, ByVal Pstr As String, ByVal Pfnt As Font, ByVal Pbr As Brush,
                          ByVal Prc As RectangleF, Optional ByVal Pfmt As StringFormat = Nothing)
        ' At 300 DPI with PageScale 1, k is about 11.81, so a position 10 mm across is drawn at
        ' about 118 pixels.
        Dim k As Single = 1
        Dim Wunit As GraphicsUnit = Pgr.PageUnit
        If US_Mono AndAlso Wunit = GraphicsUnit.Millimeter Then
            k = Pgr.DpiX / 25.4F * Pgr.PageScale
            Pgr.PageUnit = GraphicsUnit.Pixel
        End If
        Pgr.DrawString(Pstr, Pfnt, Pbr, New RectangleF(Prc.X * k, Prc.Y * k, Prc.Width * k, Prc.Height * k), Pfmt)
        ' PageUnit is restored in every case, so callers keep drawing in millimetres.
        Pgr.PageUnit = Wunit
    End Sub
    Public Sub SB_DrawStr(ByVal Pgr As Graphics, ByVal Pstr As String, ByVal Pfnt As Font, ByVal Pbr As Brush,
                          ByVal Px As Single, ByVal Py As Single, Optional ByVal Pfmt As StringFormat = Nothing)
        ' Passes the point as a rectangle of zero size, so both overloads share the Mono
        ' conversion.
        SB_DrawStr(Pgr, Pstr, Pfnt, Pbr, New RectangleF(Px, Py, 0, 0), Pfmt)
    End Sub
    ''' <summary>
    ''' Mono's preview and print jobs take the paper as it stands and leave Landscape aside, so there a
    ''' landscape page gets its paper turned instead.
    ''' </summary>
    Public Sub SB_PgLand(ByVal Pps As Printing.PageSettings)
        If Not US_Mono OrElse Not Pps.Landscape Then Return
        ' Width and height are swapped under the same paper name; an A4 sheet of 827 by 1169
        ' hundredths of an inch becomes 1169 by 827.
        Pps.PaperSize = New Printing.PaperSize(Pps.PaperSize.PaperName, Pps.PaperSize.Height, Pps.PaperSize.Width)
        Pps.Landscape = False
    End Sub
    ''' <summary>
    ''' Mono renders every page as a preview: a bitmap of the paper in hundredths of an inch whose
    ''' Graphics reports the screen's DPI, so there the page is scaled for what is drawn in
    ''' millimetres to come out at its size.
    ''' </summary>
    Public Sub SB_PgDpi(ByVal Pgr As Graphics)
        ' For example, with a screen reporting 96 DPI, each axis is scaled by 100/96, about 1.042.
        If US_Mono Then Pgr.ScaleTransform(100 / Pgr.DpiX, 100 / Pgr.DpiY)
    End Sub
    ''' <summary>
    ''' The whole paper, as .NET's PageSettings.Bounds gives it; Mono's Bounds leaves the margins out.
    ''' (There SB_PgLand has already turned a landscape paper.)
    ''' </summary>
    Public Function FU_PgBounds(ByVal Pps As Printing.PageSettings) As Rectangle
        If Not US_Mono Then Return Pps.Bounds
        ' The rectangle starts at the origin and takes the paper size, which SB_PgLand has already
        ' turned for landscape.
        Return New Rectangle(0, 0, Pps.PaperSize.Width, Pps.PaperSize.Height)
    End Function
    ''' <summary>
    ''' Mono's print preview leaves its print button without action, so there the button is given
    ''' one: the document is rendered as the preview renders it, and those pages go to the current
    ''' printer (Mono's printer pages place text in other units than its preview pages).
    ''' </summary>
    Public Sub SB_PrvPrint(ByVal Pdlg As PrintPreviewDialog)
        ' Each call adds another handler to every toolbar found, so it should run once per dialog.
        If Not US_Mono Then Return
        For Each Pctl As Control In Pdlg.Controls
            If TypeOf Pctl Is ToolBar Then
                AddHandler DirectCast(Pctl, ToolBar).ButtonClick,
                    Sub(sender As Object, e As ToolBarButtonClickEventArgs)
                        ' Only the toolbar's first button triggers printing; other buttons return
                        ' at once.
                        If DirectCast(Pctl, ToolBar).Buttons.IndexOf(e.Button) <> 0 Then Return
                        ' The document is rendered once through a PreviewPrintController to
                        ' collect page images, and its original controller is then put back.
                        Dim Wpc As Printing.PrintController = Pdlg.Document.PrintController
                        Dim Wprv As New Printing.PreviewPrintController()
                        Pdlg.Document.PrintController = Wprv
                        Pdlg.Document.Print()
                        Pdlg.Document.PrintController = Wpc
                        Dim Wpages() As Printing.PreviewPageInfo = Wprv.GetPreviewPageInfo()
                        Dim Wi As Integer = 0
                        ' A second document with the same default page settings sends those images
                        ' to the printer. Each PrintPage draws the next image stretched to the
                        ' page bounds, and the document asks for more pages until all have been
                        ' drawn.
                        Dim Wdoc As New Printing.PrintDocument()
                        Wdoc.DefaultPageSettings = Pdlg.Document.DefaultPageSettings
                        AddHandler Wdoc.PrintPage,
                            Sub(s As Object, pe As Printing.PrintPageEventArgs)
                                pe.Graphics.DrawImage(Wpages(Wi).Image, pe.PageBounds)
                                Wi += 1
                                pe.HasMorePages = Wi < Wpages.Length
                            End Sub
                        Wdoc.Print()
                    End Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads the UTF-8 layout table chosen by Pfno into PF_LData and sets PF_LDatac. Numbers other
    ''' than 1, 2, 5 or 6 do nothing beyond resetting the count. A missing file gives message 3 for
    ''' tables 1 and 2, or message 4 for 5 and 6.
    ''' </summary>
    Public Sub D_PrintfR(ByVal Pfno As Integer)
        Dim fpnm As String
        PF_LDatac = 0

        fpnm = S_Crir
        Select Case Pfno
            Case 1
                fpnm &= CF_prinf1
            Case 2
                fpnm &= CF_prinf2
            Case 5
                fpnm &= CF_prinf5
            Case 6
                fpnm &= CF_prinf6
            Case Else
                fpnm = ""
        End Select
        If fpnm <> "" Then

            If System.IO.File.Exists(fpnm) Then
                PF_LData.Clear()

                Dim tf As TextFieldParser = New Microsoft.VisualBasic.FileIO. _
                        TextFieldParser(fpnm, System.Text.Encoding.GetEncoding("utf-8"))

                Dim currentRow As String()

                tf.Delimiters = New String() {","}
                ' Tables 5 and 6 keep the spaces around their fields, while the others trim them.
                If Pfno = 5 Or Pfno = 6 Then
                    tf.TrimWhiteSpace = False

                End If

                While Not tf.EndOfData

                    currentRow = tf.ReadFields()
                    PF_LData.Add(currentRow)

                End While

                tf.Close()

                PF_LDatac = PF_LData.Count
            Else
                If Pfno = 1 Or Pfno = 2 Then
                    EmesO(3, -1)
                Else
                    EmesO(4, -1)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Header of a .ksd file: the 16 fields of its first line, plus the Sym value taken from the
    ''' third.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Auto)>
    Public Structure T_DJYH
        Dim Sym As Boolean
        Dim jyh() As String
        Sub Initialize()
            ReDim jyh(15)
        End Sub
    End Structure


    ''' <summary>
    ''' Fixed layout of the CF_env1 record. The VBFixedString and VBFixedArray attributes give each
    ''' field its byte size for FileGet, FilePut and Len, so changing their order or sizes changes
    ''' the record and stops existing files from reading correctly.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Auto)>
    Public Structure SF_EVSD
        Dim KJT As Integer
        Dim PrO1 As Boolean
        Dim PrO2 As Boolean
        Dim KGinp As Boolean

        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=70)> _
        <VBFixedString(70)> _
        Public CCname As String

        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=20 * 1, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedString(20), VBFixedArray(1)> _
        Public BS_nam() As String

        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8 * 1, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedArray(1), VBFixedString(8)> _
        Public BS_uno() As String

        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=30 * 1 * 1, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedArray(1, 1), VBFixedString(30)> _
        Public BS_adr(,) As String

        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=15 * 1, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedString(15), VBFixedArray(1)> _
        Public BS_tel() As String
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=15 * 1, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedArray(1), VBFixedString(15)> _
        Public BS_fax() As String

        Dim MPL_ptyp As Boolean
        Dim MPL_cout As Integer
        Dim MPL_way As Integer
        Dim MPL_thon As Boolean
        Dim MPL_tkg As Boolean


        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3, ArraySubType:=Runtime.InteropServices.UnmanagedType.Bool)> _
        <VBFixedArray(2)> _
        Public ML_kmc() As Boolean
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3, ArraySubType:=Runtime.InteropServices.UnmanagedType.Bool)> _
        <VBFixedArray(2)> _
        Public ML_dtc() As Boolean
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=10, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedString(10), VBFixedArray(2)> _
        Public ML_kmd() As String
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedString(6), VBFixedArray(2)> _
        Public ML_dtd() As String

        Dim Scls As Boolean
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=Runtime.InteropServices.UnmanagedType.Bool)> _
        <VBFixedArray(5)> _
        Public Sclisf() As Boolean
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=16, ArraySubType:=Runtime.InteropServices.UnmanagedType.ByValTStr)> _
        <VBFixedArray(5), VBFixedString(16)> _
        Public Sclst() As String

        ''' <summary>
        ''' Stored padded to 256 characters, which is why its uses call Trim.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)>
        <VBFixedString(256)>
        Public Frwdir As String

        ''' <summary>
        ''' Sizes every array to the upper bound named in its VBFixedArray attribute; the record
        ''' must be initialized this way before FileGet.
        ''' </summary>
        Sub Initialize()
            ReDim BS_nam(1)
            ReDim BS_uno(1)
            ReDim BS_adr(1, 1)
            ReDim BS_tel(1)
            ReDim BS_fax(1)

            ReDim ML_kmc(2)
            ReDim ML_dtc(2)
            ReDim ML_kmd(2)
            ReDim ML_dtd(2)

            ReDim Sclisf(5)
            ReDim Sclst(5)

        End Sub
    End Structure

    ''' <summary>
    ''' One heading entry from CF_env2: flg marks whether Env_midsrw writes it back, and mds, tit,
    ''' lb1 and lb2 are its four fields in file order.
    ''' </summary>
    Public Structure T_ENVMD
        Dim flg As Boolean
        Dim mds As String
        Dim tit As String
        Dim lb1 As String
        Dim lb2 As String

        ''' <summary>
        ''' Compares the entry's mds with obj converted to a string; an empty string never matches.
        ''' </summary>
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim mdsno As String
            mdsno = CStr(obj)

            If mdsno = "" Then
                Return False
            End If

            If mds = mdsno Then
                Return True
            Else
                Return False
            End If
        End Function

    End Structure

    ''' <summary>
    ''' Fixed layout of a CF_Nm1 record with ANSI strings; an entry with a Dxx above zero counts as
    ''' in use for D_R1 and D_W1.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Ansi)>
    Public Structure SF_KS
        Dim Dxx As Short
        Dim KGm As Integer

        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=(2) * (30))>
        <VBFixedArray(1, 29)>
        Public Lsz(,) As Integer
        Dim Mis As Short
        Dim Mxs As Short
        Dim Mip As Short
        Dim Mxp As Short
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=6)>
        <VBFixedString(6)>
        Public Kik As String

        ''' <summary>
        ''' Sizes Lsz to 2 by 30, as its VBFixedArray attribute declares.
        ''' </summary>
        Public Sub Initialize()
            ReDim Lsz(1, 29)
        End Sub
    End Structure
End Module
