<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainapp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainapp))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Read = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Read_s = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Read_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_WriteOver = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_WriteNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_formInp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_TzSaikeisan = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_MeisMak = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_print = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Pr_inp = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用環境設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョンToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Help_Ureg = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_help_Ver = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_AppEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Ckig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Csiz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chns = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctz1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctz2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctz3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctz4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctz5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctz6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cjyur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cbun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CB_M_Kiginp = New System.Windows.Forms.CheckBox()
        Me.CB_M_buninp = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LB_Fname = New System.Windows.Forms.Label()
        Me.PBox_sy = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox_sy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.TSMI_formInp, Me.ToolStripMenuItem2, Me.TSM_TzSaikeisan, Me.TSM_MeisMak, Me.TSM_print, Me.使用環境設定ToolStripMenuItem, Me.バージョンToolStripMenuItem, Me.TSM_AppEnd})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(924, 30)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.TSMI_Read, Me.TSMI_Read_s, Me.TSMI_Read_add, Me.TSMI_WriteOver, Me.TSMI_WriteNew})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(73, 24)
        Me.ToolStripMenuItem1.Text = "ファイル"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(182, 24)
        Me.新規作成ToolStripMenuItem.Text = "新規作成"
        '
        'TSMI_Read
        '
        Me.TSMI_Read.Name = "TSMI_Read"
        Me.TSMI_Read.Size = New System.Drawing.Size(182, 24)
        Me.TSMI_Read.Text = "読込"
        '
        'TSMI_Read_s
        '
        Me.TSMI_Read_s.Name = "TSMI_Read_s"
        Me.TSMI_Read_s.Size = New System.Drawing.Size(182, 24)
        Me.TSMI_Read_s.Text = "複数読込"
        '
        'TSMI_Read_add
        '
        Me.TSMI_Read_add.Name = "TSMI_Read_add"
        Me.TSMI_Read_add.Size = New System.Drawing.Size(182, 24)
        Me.TSMI_Read_add.Text = "追加読込"
        '
        'TSMI_WriteOver
        '
        Me.TSMI_WriteOver.Name = "TSMI_WriteOver"
        Me.TSMI_WriteOver.Size = New System.Drawing.Size(182, 24)
        Me.TSMI_WriteOver.Text = "上書き保存"
        '
        'TSMI_WriteNew
        '
        Me.TSMI_WriteNew.Name = "TSMI_WriteNew"
        Me.TSMI_WriteNew.Size = New System.Drawing.Size(182, 24)
        Me.TSMI_WriteNew.Text = "名前を付けて保存"
        '
        'TSMI_formInp
        '
        Me.TSMI_formInp.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSMI_formInp.Name = "TSMI_formInp"
        Me.TSMI_formInp.Size = New System.Drawing.Size(99, 24)
        Me.TSMI_formInp.Text = "フォーム入力"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(73, 24)
        Me.ToolStripMenuItem2.Text = "重量計算"
        '
        'TSM_TzSaikeisan
        '
        Me.TSM_TzSaikeisan.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSM_TzSaikeisan.Name = "TSM_TzSaikeisan"
        Me.TSM_TzSaikeisan.Size = New System.Drawing.Size(99, 24)
        Me.TSM_TzSaikeisan.Text = "取り材再計算"
        '
        'TSM_MeisMak
        '
        Me.TSM_MeisMak.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSM_MeisMak.Name = "TSM_MeisMak"
        Me.TSM_MeisMak.Size = New System.Drawing.Size(86, 24)
        Me.TSM_MeisMak.Text = "明細書作成"
        '
        'TSM_print
        '
        Me.TSM_print.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Pr_inp})
        Me.TSM_print.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSM_print.Name = "TSM_print"
        Me.TSM_print.Size = New System.Drawing.Size(47, 24)
        Me.TSM_print.Text = "印刷"
        '
        'TSMI_Pr_inp
        '
        Me.TSMI_Pr_inp.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSMI_Pr_inp.Name = "TSMI_Pr_inp"
        Me.TSMI_Pr_inp.Size = New System.Drawing.Size(143, 24)
        Me.TSMI_Pr_inp.Text = "入力データ"
        '
        '使用環境設定ToolStripMenuItem
        '
        Me.使用環境設定ToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.使用環境設定ToolStripMenuItem.Name = "使用環境設定ToolStripMenuItem"
        Me.使用環境設定ToolStripMenuItem.Size = New System.Drawing.Size(99, 24)
        Me.使用環境設定ToolStripMenuItem.Text = "使用環境設定"
        '
        'バージョンToolStripMenuItem
        '
        Me.バージョンToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Help_Ureg, Me.TSM_help_Ver})
        Me.バージョンToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.バージョンToolStripMenuItem.Name = "バージョンToolStripMenuItem"
        Me.バージョンToolStripMenuItem.Size = New System.Drawing.Size(60, 24)
        Me.バージョンToolStripMenuItem.Text = "ヘルプ"
        '
        'TSM_Help_Ureg
        '
        Me.TSM_Help_Ureg.Name = "TSM_Help_Ureg"
        Me.TSM_Help_Ureg.Size = New System.Drawing.Size(156, 24)
        Me.TSM_Help_Ureg.Text = "ユーザー登録"
        '
        'TSM_help_Ver
        '
        Me.TSM_help_Ver.Name = "TSM_help_Ver"
        Me.TSM_help_Ver.Size = New System.Drawing.Size(156, 24)
        Me.TSM_help_Ver.Text = "バージョン"
        '
        'TSM_AppEnd
        '
        Me.TSM_AppEnd.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TSM_AppEnd.Name = "TSM_AppEnd"
        Me.TSM_AppEnd.Size = New System.Drawing.Size(47, 24)
        Me.TSM_AppEnd.Text = "終了"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ckig, Me.Ckei, Me.Csiz, Me.Chns, Me.Ctz1, Me.Ctz2, Me.Ctz3, Me.Ctz4, Me.Ctz5, Me.Ctz6, Me.Cjyur, Me.Cbun})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.Location = New System.Drawing.Point(12, 69)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(900, 467)
        Me.DataGridView1.TabIndex = 2
        '
        'Ckig
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ckig.DefaultCellStyle = DataGridViewCellStyle9
        Me.Ckig.FillWeight = 95.0!
        Me.Ckig.HeaderText = "記　　号"
        Me.Ckig.MaxInputLength = 11
        Me.Ckig.Name = "Ckig"
        Me.Ckig.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckig.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckig.Width = 98
        '
        'Ckei
        '
        Me.Ckei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ckei.DefaultCellStyle = DataGridViewCellStyle12
        Me.Ckei.FillWeight = 40.0!
        Me.Ckei.HeaderText = "径(D)"
        Me.Ckei.MaxInputLength = 2
        Me.Ckei.Name = "Ckei"
        Me.Ckei.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei.Width = 50
        '
        'Csiz
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Csiz.DefaultCellStyle = DataGridViewCellStyle10
        Me.Csiz.FillWeight = 85.0!
        Me.Csiz.HeaderText = "切寸法(㎜)"
        Me.Csiz.MaxInputLength = 5
        Me.Csiz.Name = "Csiz"
        Me.Csiz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Csiz.Width = 85
        '
        'Chns
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Chns.DefaultCellStyle = DataGridViewCellStyle13
        Me.Chns.FillWeight = 85.0!
        Me.Chns.HeaderText = "本数"
        Me.Chns.MaxInputLength = 6
        Me.Chns.Name = "Chns"
        Me.Chns.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Chns.Width = 77
        '
        'Ctz1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctz1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Ctz1.FillWeight = 85.0!
        Me.Ctz1.HeaderText = "取り材1(㎜)"
        Me.Ctz1.MaxInputLength = 7
        Me.Ctz1.Name = "Ctz1"
        Me.Ctz1.ReadOnly = True
        Me.Ctz1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ctz1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ctz1.Width = 88
        '
        'Ctz2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctz2.DefaultCellStyle = DataGridViewCellStyle11
        Me.Ctz2.HeaderText = "本数"
        Me.Ctz2.MaxInputLength = 8
        Me.Ctz2.Name = "Ctz2"
        Me.Ctz2.ReadOnly = True
        Me.Ctz2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ctz2.Width = 55
        '
        'Ctz3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctz3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ctz3.FillWeight = 55.0!
        Me.Ctz3.HeaderText = "相取り"
        Me.Ctz3.MaxInputLength = 2
        Me.Ctz3.Name = "Ctz3"
        Me.Ctz3.ReadOnly = True
        Me.Ctz3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ctz3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ctz3.Width = 55
        '
        'Ctz4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctz4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ctz4.FillWeight = 85.0!
        Me.Ctz4.HeaderText = "取り材2(㎜)"
        Me.Ctz4.MaxInputLength = 7
        Me.Ctz4.Name = "Ctz4"
        Me.Ctz4.ReadOnly = True
        Me.Ctz4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ctz4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ctz4.Width = 88
        '
        'Ctz5
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctz5.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ctz5.HeaderText = "本数"
        Me.Ctz5.MaxInputLength = 2
        Me.Ctz5.Name = "Ctz5"
        Me.Ctz5.ReadOnly = True
        Me.Ctz5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ctz5.Width = 50
        '
        'Ctz6
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ctz6.DefaultCellStyle = DataGridViewCellStyle6
        Me.Ctz6.FillWeight = 55.0!
        Me.Ctz6.HeaderText = "相取り"
        Me.Ctz6.MaxInputLength = 2
        Me.Ctz6.Name = "Ctz6"
        Me.Ctz6.ReadOnly = True
        Me.Ctz6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ctz6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ctz6.Width = 55
        '
        'Cjyur
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cjyur.DefaultCellStyle = DataGridViewCellStyle14
        Me.Cjyur.FillWeight = 85.0!
        Me.Cjyur.HeaderText = "実重量(㎏)"
        Me.Cjyur.MaxInputLength = 8
        Me.Cjyur.Name = "Cjyur"
        Me.Cjyur.ReadOnly = True
        Me.Cjyur.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cjyur.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cjyur.Width = 85
        '
        'Cbun
        '
        Me.Cbun.FillWeight = 40.0!
        Me.Cbun.HeaderText = "分類"
        Me.Cbun.MaxInputLength = 1
        Me.Cbun.Name = "Cbun"
        Me.Cbun.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cbun.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cbun.Width = 45
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CB_M_Kiginp
        '
        Me.CB_M_Kiginp.AutoSize = True
        Me.CB_M_Kiginp.Location = New System.Drawing.Point(591, 37)
        Me.CB_M_Kiginp.Name = "CB_M_Kiginp"
        Me.CB_M_Kiginp.Size = New System.Drawing.Size(119, 24)
        Me.CB_M_Kiginp.TabIndex = 3
        Me.CB_M_Kiginp.TabStop = False
        Me.CB_M_Kiginp.Text = "記号入力をする"
        Me.CB_M_Kiginp.UseVisualStyleBackColor = True
        '
        'CB_M_buninp
        '
        Me.CB_M_buninp.AutoSize = True
        Me.CB_M_buninp.Location = New System.Drawing.Point(735, 38)
        Me.CB_M_buninp.Name = "CB_M_buninp"
        Me.CB_M_buninp.Size = New System.Drawing.Size(119, 24)
        Me.CB_M_buninp.TabIndex = 4
        Me.CB_M_buninp.TabStop = False
        Me.CB_M_buninp.Text = "分類入力をする"
        Me.CB_M_buninp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "ファイル名 ： "
        '
        'LB_Fname
        '
        Me.LB_Fname.AutoSize = True
        Me.LB_Fname.ForeColor = System.Drawing.Color.Blue
        Me.LB_Fname.Location = New System.Drawing.Point(95, 38)
        Me.LB_Fname.Name = "LB_Fname"
        Me.LB_Fname.Size = New System.Drawing.Size(113, 20)
        Me.LB_Fname.TabIndex = 6
        Me.LB_Fname.Text = "新規データ作業中"
        '
        'PBox_sy
        '
        Me.PBox_sy.BackColor = System.Drawing.Color.Teal
        Me.PBox_sy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBox_sy.Location = New System.Drawing.Point(342, 133)
        Me.PBox_sy.Name = "PBox_sy"
        Me.PBox_sy.Size = New System.Drawing.Size(250, 50)
        Me.PBox_sy.TabIndex = 7
        Me.PBox_sy.TabStop = False
        Me.PBox_sy.Visible = False
        '
        'mainapp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(924, 555)
        Me.Controls.Add(Me.PBox_sy)
        Me.Controls.Add(Me.LB_Fname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CB_M_buninp)
        Me.Controls.Add(Me.CB_M_Kiginp)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "mainapp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "鉄筋名人（切寸集計.net版）"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox_sy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Read As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Read_s As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Read_add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TSMI_formInp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TSMI_WriteOver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_TzSaikeisan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 使用環境設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_AppEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_WriteNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CB_M_Kiginp As CheckBox
    Friend WithEvents CB_M_buninp As CheckBox
    Friend WithEvents TSM_print As ToolStripMenuItem
    Friend WithEvents TSMI_Pr_inp As ToolStripMenuItem
    Friend WithEvents TSM_MeisMak As ToolStripMenuItem
    Friend WithEvents Ckig As DataGridViewTextBoxColumn
    Friend WithEvents Ckei As DataGridViewTextBoxColumn
    Friend WithEvents Csiz As DataGridViewTextBoxColumn
    Friend WithEvents Chns As DataGridViewTextBoxColumn
    Friend WithEvents Ctz1 As DataGridViewTextBoxColumn
    Friend WithEvents Ctz2 As DataGridViewTextBoxColumn
    Friend WithEvents Ctz3 As DataGridViewTextBoxColumn
    Friend WithEvents Ctz4 As DataGridViewTextBoxColumn
    Friend WithEvents Ctz5 As DataGridViewTextBoxColumn
    Friend WithEvents Ctz6 As DataGridViewTextBoxColumn
    Friend WithEvents Cjyur As DataGridViewTextBoxColumn
    Friend WithEvents Cbun As DataGridViewTextBoxColumn
    Friend WithEvents TSM_Help_Ureg As ToolStripMenuItem
    Friend WithEvents TSM_help_Ver As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents LB_Fname As Label
    Friend WithEvents PBox_sy As PictureBox
End Class
