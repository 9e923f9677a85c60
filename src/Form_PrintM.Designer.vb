<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PrintM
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
        Me.CB_Meis = New System.Windows.Forms.ComboBox()
        Me.GB_Pdata = New System.Windows.Forms.GroupBox()
        Me.RB_ad = New System.Windows.Forms.RadioButton()
        Me.RB_sd = New System.Windows.Forms.RadioButton()
        Me.GB_Pjyho = New System.Windows.Forms.GroupBox()
        Me.TB_Mtitle = New System.Windows.Forms.TextBox()
        Me.LB_Dt34 = New System.Windows.Forms.Label()
        Me.BT_Pgo = New System.Windows.Forms.Button()
        Me.LB_Dt24 = New System.Windows.Forms.Label()
        Me.LB_Dt33 = New System.Windows.Forms.Label()
        Me.LB_Dt23 = New System.Windows.Forms.Label()
        Me.LB_Dt14 = New System.Windows.Forms.Label()
        Me.LB_Dt13 = New System.Windows.Forms.Label()
        Me.LB_Dt32 = New System.Windows.Forms.Label()
        Me.LB_dt22 = New System.Windows.Forms.Label()
        Me.LB_Dt12 = New System.Windows.Forms.Label()
        Me.TB_Dt33 = New System.Windows.Forms.TextBox()
        Me.TB_Dt32 = New System.Windows.Forms.TextBox()
        Me.TB_Dt23 = New System.Windows.Forms.TextBox()
        Me.TB_Dt22 = New System.Windows.Forms.TextBox()
        Me.TB_Dt13 = New System.Windows.Forms.TextBox()
        Me.TB_Dt12 = New System.Windows.Forms.TextBox()
        Me.TB_Dt31 = New System.Windows.Forms.TextBox()
        Me.TB_Dt21 = New System.Windows.Forms.TextBox()
        Me.TB_Dt11 = New System.Windows.Forms.TextBox()
        Me.TB_Kom3 = New System.Windows.Forms.TextBox()
        Me.TB_Kom2 = New System.Windows.Forms.TextBox()
        Me.TB_Kom1 = New System.Windows.Forms.TextBox()
        Me.TB_Labl2 = New System.Windows.Forms.TextBox()
        Me.TB_Labl1 = New System.Windows.Forms.TextBox()
        Me.LB_Dt31 = New System.Windows.Forms.Label()
        Me.LB_Dt21 = New System.Windows.Forms.Label()
        Me.LB_Dt11 = New System.Windows.Forms.Label()
        Me.LB_Km3 = New System.Windows.Forms.Label()
        Me.LB_Km2 = New System.Windows.Forms.Label()
        Me.LB_Km1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LB_Lb2 = New System.Windows.Forms.Label()
        Me.LB_Lb1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BT_Pend = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.GB_Pdata.SuspendLayout()
        Me.GB_Pjyho.SuspendLayout()
        Me.SuspendLayout()
        '
        'CB_Meis
        '
        Me.CB_Meis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Meis.FormattingEnabled = True
        Me.CB_Meis.Location = New System.Drawing.Point(12, 32)
        Me.CB_Meis.Name = "CB_Meis"
        Me.CB_Meis.Size = New System.Drawing.Size(292, 28)
        Me.CB_Meis.TabIndex = 0
        Me.CB_Meis.TabStop = False
        '
        'GB_Pdata
        '
        Me.GB_Pdata.Controls.Add(Me.RB_ad)
        Me.GB_Pdata.Controls.Add(Me.RB_sd)
        Me.GB_Pdata.Location = New System.Drawing.Point(355, 12)
        Me.GB_Pdata.Name = "GB_Pdata"
        Me.GB_Pdata.Size = New System.Drawing.Size(166, 61)
        Me.GB_Pdata.TabIndex = 1
        Me.GB_Pdata.TabStop = False
        Me.GB_Pdata.Text = "印刷データ"
        '
        'RB_ad
        '
        Me.RB_ad.AutoSize = True
        Me.RB_ad.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RB_ad.Location = New System.Drawing.Point(87, 21)
        Me.RB_ad.Name = "RB_ad"
        Me.RB_ad.Size = New System.Drawing.Size(66, 24)
        Me.RB_ad.TabIndex = 1
        Me.RB_ad.Text = "調整値"
        Me.RB_ad.UseVisualStyleBackColor = True
        '
        'RB_sd
        '
        Me.RB_sd.AutoSize = True
        Me.RB_sd.Checked = True
        Me.RB_sd.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RB_sd.Location = New System.Drawing.Point(15, 21)
        Me.RB_sd.Name = "RB_sd"
        Me.RB_sd.Size = New System.Drawing.Size(66, 24)
        Me.RB_sd.TabIndex = 0
        Me.RB_sd.TabStop = True
        Me.RB_sd.Text = "集計値"
        Me.RB_sd.UseVisualStyleBackColor = True
        '
        'GB_Pjyho
        '
        Me.GB_Pjyho.Controls.Add(Me.TB_Mtitle)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt34)
        Me.GB_Pjyho.Controls.Add(Me.BT_Pgo)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt24)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt33)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt23)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt14)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt13)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt32)
        Me.GB_Pjyho.Controls.Add(Me.LB_dt22)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt12)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt33)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt32)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt23)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt22)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt13)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt12)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt31)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt21)
        Me.GB_Pjyho.Controls.Add(Me.TB_Dt11)
        Me.GB_Pjyho.Controls.Add(Me.TB_Kom3)
        Me.GB_Pjyho.Controls.Add(Me.TB_Kom2)
        Me.GB_Pjyho.Controls.Add(Me.TB_Kom1)
        Me.GB_Pjyho.Controls.Add(Me.TB_Labl2)
        Me.GB_Pjyho.Controls.Add(Me.TB_Labl1)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt31)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt21)
        Me.GB_Pjyho.Controls.Add(Me.LB_Dt11)
        Me.GB_Pjyho.Controls.Add(Me.LB_Km3)
        Me.GB_Pjyho.Controls.Add(Me.LB_Km2)
        Me.GB_Pjyho.Controls.Add(Me.LB_Km1)
        Me.GB_Pjyho.Controls.Add(Me.Label4)
        Me.GB_Pjyho.Controls.Add(Me.LB_Lb2)
        Me.GB_Pjyho.Controls.Add(Me.LB_Lb1)
        Me.GB_Pjyho.Location = New System.Drawing.Point(12, 79)
        Me.GB_Pjyho.Name = "GB_Pjyho"
        Me.GB_Pjyho.Size = New System.Drawing.Size(641, 208)
        Me.GB_Pjyho.TabIndex = 2
        Me.GB_Pjyho.TabStop = False
        Me.GB_Pjyho.Text = "印刷情報"
        '
        'TB_Mtitle
        '
        Me.TB_Mtitle.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Mtitle.Location = New System.Drawing.Point(143, 18)
        Me.TB_Mtitle.MaxLength = 50
        Me.TB_Mtitle.Name = "TB_Mtitle"
        Me.TB_Mtitle.ReadOnly = True
        Me.TB_Mtitle.Size = New System.Drawing.Size(249, 25)
        Me.TB_Mtitle.TabIndex = 0
        Me.TB_Mtitle.TabStop = False
        Me.TB_Mtitle.WordWrap = False
        '
        'LB_Dt34
        '
        Me.LB_Dt34.AutoSize = True
        Me.LB_Dt34.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt34.Location = New System.Drawing.Point(617, 111)
        Me.LB_Dt34.Name = "LB_Dt34"
        Me.LB_Dt34.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt34.TabIndex = 35
        Me.LB_Dt34.Text = "日"
        Me.LB_Dt34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BT_Pgo
        '
        Me.BT_Pgo.AutoSize = True
        Me.BT_Pgo.Location = New System.Drawing.Point(557, 160)
        Me.BT_Pgo.Name = "BT_Pgo"
        Me.BT_Pgo.Size = New System.Drawing.Size(58, 30)
        Me.BT_Pgo.TabIndex = 4
        Me.BT_Pgo.TabStop = False
        Me.BT_Pgo.Text = "印刷"
        Me.BT_Pgo.UseVisualStyleBackColor = True
        '
        'LB_Dt24
        '
        Me.LB_Dt24.AutoSize = True
        Me.LB_Dt24.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt24.Location = New System.Drawing.Point(617, 81)
        Me.LB_Dt24.Name = "LB_Dt24"
        Me.LB_Dt24.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt24.TabIndex = 34
        Me.LB_Dt24.Text = "日"
        Me.LB_Dt24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt33
        '
        Me.LB_Dt33.AutoSize = True
        Me.LB_Dt33.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt33.Location = New System.Drawing.Point(570, 111)
        Me.LB_Dt33.Name = "LB_Dt33"
        Me.LB_Dt33.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt33.TabIndex = 33
        Me.LB_Dt33.Text = "月"
        Me.LB_Dt33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt23
        '
        Me.LB_Dt23.AutoSize = True
        Me.LB_Dt23.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt23.Location = New System.Drawing.Point(570, 81)
        Me.LB_Dt23.Name = "LB_Dt23"
        Me.LB_Dt23.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt23.TabIndex = 32
        Me.LB_Dt23.Text = "月"
        Me.LB_Dt23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt14
        '
        Me.LB_Dt14.AutoSize = True
        Me.LB_Dt14.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt14.Location = New System.Drawing.Point(617, 51)
        Me.LB_Dt14.Name = "LB_Dt14"
        Me.LB_Dt14.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt14.TabIndex = 31
        Me.LB_Dt14.Text = "日"
        Me.LB_Dt14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt13
        '
        Me.LB_Dt13.AutoSize = True
        Me.LB_Dt13.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt13.Location = New System.Drawing.Point(570, 51)
        Me.LB_Dt13.Name = "LB_Dt13"
        Me.LB_Dt13.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt13.TabIndex = 30
        Me.LB_Dt13.Text = "月"
        Me.LB_Dt13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt32
        '
        Me.LB_Dt32.AutoSize = True
        Me.LB_Dt32.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt32.Location = New System.Drawing.Point(520, 111)
        Me.LB_Dt32.Name = "LB_Dt32"
        Me.LB_Dt32.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt32.TabIndex = 29
        Me.LB_Dt32.Text = "年"
        Me.LB_Dt32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_dt22
        '
        Me.LB_dt22.AutoSize = True
        Me.LB_dt22.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_dt22.Location = New System.Drawing.Point(520, 80)
        Me.LB_dt22.Name = "LB_dt22"
        Me.LB_dt22.Size = New System.Drawing.Size(20, 18)
        Me.LB_dt22.TabIndex = 28
        Me.LB_dt22.Text = "年"
        Me.LB_dt22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt12
        '
        Me.LB_Dt12.AutoSize = True
        Me.LB_Dt12.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt12.Location = New System.Drawing.Point(520, 51)
        Me.LB_Dt12.Name = "LB_Dt12"
        Me.LB_Dt12.Size = New System.Drawing.Size(20, 18)
        Me.LB_Dt12.TabIndex = 27
        Me.LB_Dt12.Text = "年"
        Me.LB_Dt12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Dt33
        '
        Me.TB_Dt33.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt33.Location = New System.Drawing.Point(590, 108)
        Me.TB_Dt33.MaxLength = 2
        Me.TB_Dt33.Name = "TB_Dt33"
        Me.TB_Dt33.Size = New System.Drawing.Size(26, 27)
        Me.TB_Dt33.TabIndex = 14
        Me.TB_Dt33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt33.WordWrap = False
        '
        'TB_Dt32
        '
        Me.TB_Dt32.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt32.Location = New System.Drawing.Point(540, 108)
        Me.TB_Dt32.MaxLength = 2
        Me.TB_Dt32.Name = "TB_Dt32"
        Me.TB_Dt32.Size = New System.Drawing.Size(26, 27)
        Me.TB_Dt32.TabIndex = 13
        Me.TB_Dt32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt32.WordWrap = False
        '
        'TB_Dt23
        '
        Me.TB_Dt23.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt23.Location = New System.Drawing.Point(590, 78)
        Me.TB_Dt23.MaxLength = 2
        Me.TB_Dt23.Name = "TB_Dt23"
        Me.TB_Dt23.Size = New System.Drawing.Size(26, 27)
        Me.TB_Dt23.TabIndex = 11
        Me.TB_Dt23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt23.WordWrap = False
        '
        'TB_Dt22
        '
        Me.TB_Dt22.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt22.Location = New System.Drawing.Point(540, 78)
        Me.TB_Dt22.MaxLength = 2
        Me.TB_Dt22.Name = "TB_Dt22"
        Me.TB_Dt22.Size = New System.Drawing.Size(26, 25)
        Me.TB_Dt22.TabIndex = 10
        Me.TB_Dt22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt22.WordWrap = False
        '
        'TB_Dt13
        '
        Me.TB_Dt13.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt13.Location = New System.Drawing.Point(590, 48)
        Me.TB_Dt13.MaxLength = 2
        Me.TB_Dt13.Name = "TB_Dt13"
        Me.TB_Dt13.Size = New System.Drawing.Size(26, 27)
        Me.TB_Dt13.TabIndex = 8
        Me.TB_Dt13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt13.WordWrap = False
        '
        'TB_Dt12
        '
        Me.TB_Dt12.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt12.Location = New System.Drawing.Point(540, 48)
        Me.TB_Dt12.MaxLength = 2
        Me.TB_Dt12.Name = "TB_Dt12"
        Me.TB_Dt12.Size = New System.Drawing.Size(26, 27)
        Me.TB_Dt12.TabIndex = 7
        Me.TB_Dt12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt12.WordWrap = False
        '
        'TB_Dt31
        '
        Me.TB_Dt31.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt31.Location = New System.Drawing.Point(479, 108)
        Me.TB_Dt31.MaxLength = 4
        Me.TB_Dt31.Name = "TB_Dt31"
        Me.TB_Dt31.Size = New System.Drawing.Size(40, 27)
        Me.TB_Dt31.TabIndex = 12
        Me.TB_Dt31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt31.WordWrap = False
        '
        'TB_Dt21
        '
        Me.TB_Dt21.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt21.Location = New System.Drawing.Point(479, 77)
        Me.TB_Dt21.MaxLength = 4
        Me.TB_Dt21.Name = "TB_Dt21"
        Me.TB_Dt21.Size = New System.Drawing.Size(40, 27)
        Me.TB_Dt21.TabIndex = 9
        Me.TB_Dt21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt21.WordWrap = False
        '
        'TB_Dt11
        '
        Me.TB_Dt11.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Dt11.Location = New System.Drawing.Point(479, 48)
        Me.TB_Dt11.MaxLength = 4
        Me.TB_Dt11.Name = "TB_Dt11"
        Me.TB_Dt11.Size = New System.Drawing.Size(40, 27)
        Me.TB_Dt11.TabIndex = 6
        Me.TB_Dt11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dt11.WordWrap = False
        '
        'TB_Kom3
        '
        Me.TB_Kom3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Kom3.Location = New System.Drawing.Point(143, 168)
        Me.TB_Kom3.MaxLength = 50
        Me.TB_Kom3.Name = "TB_Kom3"
        Me.TB_Kom3.Size = New System.Drawing.Size(249, 25)
        Me.TB_Kom3.TabIndex = 5
        Me.TB_Kom3.WordWrap = False
        '
        'TB_Kom2
        '
        Me.TB_Kom2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Kom2.Location = New System.Drawing.Point(143, 138)
        Me.TB_Kom2.MaxLength = 50
        Me.TB_Kom2.Name = "TB_Kom2"
        Me.TB_Kom2.Size = New System.Drawing.Size(249, 25)
        Me.TB_Kom2.TabIndex = 4
        Me.TB_Kom2.WordWrap = False
        '
        'TB_Kom1
        '
        Me.TB_Kom1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Kom1.Location = New System.Drawing.Point(143, 108)
        Me.TB_Kom1.MaxLength = 50
        Me.TB_Kom1.Name = "TB_Kom1"
        Me.TB_Kom1.Size = New System.Drawing.Size(249, 25)
        Me.TB_Kom1.TabIndex = 3
        Me.TB_Kom1.WordWrap = False
        '
        'TB_Labl2
        '
        Me.TB_Labl2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Labl2.Location = New System.Drawing.Point(143, 78)
        Me.TB_Labl2.MaxLength = 50
        Me.TB_Labl2.Name = "TB_Labl2"
        Me.TB_Labl2.Size = New System.Drawing.Size(249, 25)
        Me.TB_Labl2.TabIndex = 2
        Me.TB_Labl2.WordWrap = False
        '
        'TB_Labl1
        '
        Me.TB_Labl1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Labl1.Location = New System.Drawing.Point(143, 48)
        Me.TB_Labl1.MaxLength = 50
        Me.TB_Labl1.Name = "TB_Labl1"
        Me.TB_Labl1.Size = New System.Drawing.Size(249, 25)
        Me.TB_Labl1.TabIndex = 1
        Me.TB_Labl1.WordWrap = False
        '
        'LB_Dt31
        '
        Me.LB_Dt31.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt31.Location = New System.Drawing.Point(400, 110)
        Me.LB_Dt31.Name = "LB_Dt31"
        Me.LB_Dt31.Size = New System.Drawing.Size(81, 20)
        Me.LB_Dt31.TabIndex = 12
        Me.LB_Dt31.Text = "日付３"
        Me.LB_Dt31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt21
        '
        Me.LB_Dt21.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt21.Location = New System.Drawing.Point(400, 80)
        Me.LB_Dt21.Name = "LB_Dt21"
        Me.LB_Dt21.Size = New System.Drawing.Size(81, 20)
        Me.LB_Dt21.TabIndex = 11
        Me.LB_Dt21.Text = "日付２"
        Me.LB_Dt21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Dt11
        '
        Me.LB_Dt11.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Dt11.Location = New System.Drawing.Point(400, 50)
        Me.LB_Dt11.Name = "LB_Dt11"
        Me.LB_Dt11.Size = New System.Drawing.Size(81, 20)
        Me.LB_Dt11.TabIndex = 10
        Me.LB_Dt11.Text = "日付１"
        Me.LB_Dt11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Km3
        '
        Me.LB_Km3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Km3.Location = New System.Drawing.Point(6, 170)
        Me.LB_Km3.Name = "LB_Km3"
        Me.LB_Km3.Size = New System.Drawing.Size(131, 20)
        Me.LB_Km3.TabIndex = 9
        Me.LB_Km3.Text = "項目３"
        Me.LB_Km3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Km2
        '
        Me.LB_Km2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Km2.Location = New System.Drawing.Point(6, 140)
        Me.LB_Km2.Name = "LB_Km2"
        Me.LB_Km2.Size = New System.Drawing.Size(131, 20)
        Me.LB_Km2.TabIndex = 8
        Me.LB_Km2.Text = "項目２"
        Me.LB_Km2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Km1
        '
        Me.LB_Km1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Km1.Location = New System.Drawing.Point(6, 110)
        Me.LB_Km1.Name = "LB_Km1"
        Me.LB_Km1.Size = New System.Drawing.Size(131, 20)
        Me.LB_Km1.TabIndex = 7
        Me.LB_Km1.Text = "項目１"
        Me.LB_Km1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "見出しタイトル"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Lb2
        '
        Me.LB_Lb2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Lb2.Location = New System.Drawing.Point(6, 80)
        Me.LB_Lb2.Name = "LB_Lb2"
        Me.LB_Lb2.Size = New System.Drawing.Size(131, 20)
        Me.LB_Lb2.TabIndex = 5
        Me.LB_Lb2.Text = "ラベル名称２"
        Me.LB_Lb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LB_Lb1
        '
        Me.LB_Lb1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Lb1.Location = New System.Drawing.Point(6, 50)
        Me.LB_Lb1.Name = "LB_Lb1"
        Me.LB_Lb1.Size = New System.Drawing.Size(131, 20)
        Me.LB_Lb1.TabIndex = 4
        Me.LB_Lb1.Text = "ラベル名称１"
        Me.LB_Lb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "明細名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BT_Pend
        '
        Me.BT_Pend.AutoSize = True
        Me.BT_Pend.Location = New System.Drawing.Point(568, 30)
        Me.BT_Pend.Name = "BT_Pend"
        Me.BT_Pend.Size = New System.Drawing.Size(58, 30)
        Me.BT_Pend.TabIndex = 5
        Me.BT_Pend.TabStop = False
        Me.BT_Pend.Text = "終了"
        Me.BT_Pend.UseVisualStyleBackColor = True
        '
        'Form_PrintM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(662, 292)
        Me.Controls.Add(Me.BT_Pend)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GB_Pjyho)
        Me.Controls.Add(Me.GB_Pdata)
        Me.Controls.Add(Me.CB_Meis)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PrintM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "明細書の印刷"
        Me.GB_Pdata.ResumeLayout(False)
        Me.GB_Pdata.PerformLayout()
        Me.GB_Pjyho.ResumeLayout(False)
        Me.GB_Pjyho.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CB_Meis As System.Windows.Forms.ComboBox
    Friend WithEvents GB_Pdata As System.Windows.Forms.GroupBox
    Friend WithEvents RB_ad As System.Windows.Forms.RadioButton
    Friend WithEvents RB_sd As System.Windows.Forms.RadioButton
    Friend WithEvents GB_Pjyho As System.Windows.Forms.GroupBox
    Friend WithEvents LB_Km1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LB_Lb2 As System.Windows.Forms.Label
    Friend WithEvents LB_Lb1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt34 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt24 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt33 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt23 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt14 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt13 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt32 As System.Windows.Forms.Label
    Friend WithEvents LB_dt22 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt12 As System.Windows.Forms.Label
    Friend WithEvents TB_Dt33 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt32 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt23 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt22 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt13 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt12 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt31 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt21 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dt11 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Kom3 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Kom2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Kom1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Labl2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Labl1 As System.Windows.Forms.TextBox
    Friend WithEvents LB_Dt31 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt21 As System.Windows.Forms.Label
    Friend WithEvents LB_Dt11 As System.Windows.Forms.Label
    Friend WithEvents LB_Km3 As System.Windows.Forms.Label
    Friend WithEvents LB_Km2 As System.Windows.Forms.Label
    Friend WithEvents BT_Pgo As System.Windows.Forms.Button
    Friend WithEvents BT_Pend As System.Windows.Forms.Button
    Friend WithEvents TB_Mtitle As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
End Class
