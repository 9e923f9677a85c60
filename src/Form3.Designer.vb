Partial Class Form3
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BT_KzReg = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Lb_Kz14 = New System.Windows.Forms.Label()
        Me.Cb_kz143 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz142 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz141 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz13 = New System.Windows.Forms.Label()
        Me.Cb_kz133 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz132 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz131 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz12 = New System.Windows.Forms.Label()
        Me.Cb_kz123 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz122 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz121 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz11 = New System.Windows.Forms.Label()
        Me.Cb_kz113 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz112 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz111 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz10 = New System.Windows.Forms.Label()
        Me.Cb_kz103 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz102 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz101 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz09 = New System.Windows.Forms.Label()
        Me.Cb_kz093 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz092 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz091 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz08 = New System.Windows.Forms.Label()
        Me.Cb_kz083 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz082 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz081 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz07 = New System.Windows.Forms.Label()
        Me.Cb_kz073 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz072 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz071 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz06 = New System.Windows.Forms.Label()
        Me.Cb_kz063 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz062 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz061 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz05 = New System.Windows.Forms.Label()
        Me.Cb_kz053 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz052 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz051 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz04 = New System.Windows.Forms.Label()
        Me.Cb_kz043 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz042 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz041 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz03 = New System.Windows.Forms.Label()
        Me.Cb_kz033 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz032 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz031 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz02 = New System.Windows.Forms.Label()
        Me.Cb_kz023 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz022 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz021 = New System.Windows.Forms.ComboBox()
        Me.Lb_Kz01 = New System.Windows.Forms.Label()
        Me.Cb_kz013 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz012 = New System.Windows.Forms.ComboBox()
        Me.Cb_kz011 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RB_tzj3 = New System.Windows.Forms.RadioButton()
        Me.RB_tzj2 = New System.Windows.Forms.RadioButton()
        Me.RB_tzj1 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TB_drwdir = New System.Windows.Forms.TextBox()
        Me.BT_ForSelet = New System.Windows.Forms.Button()
        Me.CHB_bni = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TB_bun5 = New System.Windows.Forms.TextBox()
        Me.TB_bun4 = New System.Windows.Forms.TextBox()
        Me.TB_bun3 = New System.Windows.Forms.TextBox()
        Me.TB_bun2 = New System.Windows.Forms.TextBox()
        Me.TB_bun1 = New System.Windows.Forms.TextBox()
        Me.TB_bun0 = New System.Windows.Forms.TextBox()
        Me.CHB_bun5 = New System.Windows.Forms.CheckBox()
        Me.CHB_bun4 = New System.Windows.Forms.CheckBox()
        Me.CHB_bun3 = New System.Windows.Forms.CheckBox()
        Me.CHB_bun2 = New System.Windows.Forms.CheckBox()
        Me.CHB_bun1 = New System.Windows.Forms.CheckBox()
        Me.CHB_bun0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CHB_kgi = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CHB_syuk = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_mar2 = New System.Windows.Forms.RadioButton()
        Me.RB_mar1 = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TB_Cb2fax = New System.Windows.Forms.TextBox()
        Me.TB_Cb2tel = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TB_Cb2adr2 = New System.Windows.Forms.TextBox()
        Me.TB_Cb2adr1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TB_Cb2uno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TB_Cb2nam = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_Cb1adr2 = New System.Windows.Forms.TextBox()
        Me.TB_Cb1fax = New System.Windows.Forms.TextBox()
        Me.TB_Cb1tel = New System.Windows.Forms.TextBox()
        Me.TB_Cb1adr1 = New System.Windows.Forms.TextBox()
        Me.TB_Cb1uno = New System.Windows.Forms.TextBox()
        Me.TB_Cb1nam = New System.Windows.Forms.TextBox()
        Me.TB_Cpnm = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GBox_meis = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.BT_M1can = New System.Windows.Forms.Button()
        Me.BT_M1reg = New System.Windows.Forms.Button()
        Me.TB_M104 = New System.Windows.Forms.TextBox()
        Me.TB_M103 = New System.Windows.Forms.TextBox()
        Me.TB_M102 = New System.Windows.Forms.TextBox()
        Me.TB_M101 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BT_M1del = New System.Windows.Forms.Button()
        Me.BT_M1add = New System.Windows.Forms.Button()
        Me.BT_M1chenge = New System.Windows.Forms.Button()
        Me.CB_M1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.TB_M2date3 = New System.Windows.Forms.TextBox()
        Me.TB_M2date2 = New System.Windows.Forms.TextBox()
        Me.TB_M2date1 = New System.Windows.Forms.TextBox()
        Me.CB_M2datef3 = New System.Windows.Forms.CheckBox()
        Me.CB_M2datef2 = New System.Windows.Forms.CheckBox()
        Me.CB_M2datef1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TB_M2kom3 = New System.Windows.Forms.TextBox()
        Me.TB_M2kom2 = New System.Windows.Forms.TextBox()
        Me.TB_M2kom1 = New System.Windows.Forms.TextBox()
        Me.CB_M2komf3 = New System.Windows.Forms.CheckBox()
        Me.CB_M2komf2 = New System.Windows.Forms.CheckBox()
        Me.CB_M2komf1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CB_M2kgf = New System.Windows.Forms.CheckBox()
        Me.CB_M2honf = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.RB_M2kt = New System.Windows.Forms.RadioButton()
        Me.RB_M2ky = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TB_M2pagc = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CB_M2pagf = New System.Windows.Forms.CheckBox()
        Me.ButReg = New System.Windows.Forms.Button()
        Me.ButCan = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GBox_meis.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(2, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(582, 396)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BT_KzReg)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Lb_Kz14)
        Me.TabPage1.Controls.Add(Me.Cb_kz143)
        Me.TabPage1.Controls.Add(Me.Cb_kz142)
        Me.TabPage1.Controls.Add(Me.Cb_kz141)
        Me.TabPage1.Controls.Add(Me.Lb_Kz13)
        Me.TabPage1.Controls.Add(Me.Cb_kz133)
        Me.TabPage1.Controls.Add(Me.Cb_kz132)
        Me.TabPage1.Controls.Add(Me.Cb_kz131)
        Me.TabPage1.Controls.Add(Me.Lb_Kz12)
        Me.TabPage1.Controls.Add(Me.Cb_kz123)
        Me.TabPage1.Controls.Add(Me.Cb_kz122)
        Me.TabPage1.Controls.Add(Me.Cb_kz121)
        Me.TabPage1.Controls.Add(Me.Lb_Kz11)
        Me.TabPage1.Controls.Add(Me.Cb_kz113)
        Me.TabPage1.Controls.Add(Me.Cb_kz112)
        Me.TabPage1.Controls.Add(Me.Cb_kz111)
        Me.TabPage1.Controls.Add(Me.Lb_Kz10)
        Me.TabPage1.Controls.Add(Me.Cb_kz103)
        Me.TabPage1.Controls.Add(Me.Cb_kz102)
        Me.TabPage1.Controls.Add(Me.Cb_kz101)
        Me.TabPage1.Controls.Add(Me.Lb_Kz09)
        Me.TabPage1.Controls.Add(Me.Cb_kz093)
        Me.TabPage1.Controls.Add(Me.Cb_kz092)
        Me.TabPage1.Controls.Add(Me.Cb_kz091)
        Me.TabPage1.Controls.Add(Me.Lb_Kz08)
        Me.TabPage1.Controls.Add(Me.Cb_kz083)
        Me.TabPage1.Controls.Add(Me.Cb_kz082)
        Me.TabPage1.Controls.Add(Me.Cb_kz081)
        Me.TabPage1.Controls.Add(Me.Lb_Kz07)
        Me.TabPage1.Controls.Add(Me.Cb_kz073)
        Me.TabPage1.Controls.Add(Me.Cb_kz072)
        Me.TabPage1.Controls.Add(Me.Cb_kz071)
        Me.TabPage1.Controls.Add(Me.Lb_Kz06)
        Me.TabPage1.Controls.Add(Me.Cb_kz063)
        Me.TabPage1.Controls.Add(Me.Cb_kz062)
        Me.TabPage1.Controls.Add(Me.Cb_kz061)
        Me.TabPage1.Controls.Add(Me.Lb_Kz05)
        Me.TabPage1.Controls.Add(Me.Cb_kz053)
        Me.TabPage1.Controls.Add(Me.Cb_kz052)
        Me.TabPage1.Controls.Add(Me.Cb_kz051)
        Me.TabPage1.Controls.Add(Me.Lb_Kz04)
        Me.TabPage1.Controls.Add(Me.Cb_kz043)
        Me.TabPage1.Controls.Add(Me.Cb_kz042)
        Me.TabPage1.Controls.Add(Me.Cb_kz041)
        Me.TabPage1.Controls.Add(Me.Lb_Kz03)
        Me.TabPage1.Controls.Add(Me.Cb_kz033)
        Me.TabPage1.Controls.Add(Me.Cb_kz032)
        Me.TabPage1.Controls.Add(Me.Cb_kz031)
        Me.TabPage1.Controls.Add(Me.Lb_Kz02)
        Me.TabPage1.Controls.Add(Me.Cb_kz023)
        Me.TabPage1.Controls.Add(Me.Cb_kz022)
        Me.TabPage1.Controls.Add(Me.Cb_kz021)
        Me.TabPage1.Controls.Add(Me.Lb_Kz01)
        Me.TabPage1.Controls.Add(Me.Cb_kz013)
        Me.TabPage1.Controls.Add(Me.Cb_kz012)
        Me.TabPage1.Controls.Add(Me.Cb_kz011)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(574, 363)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "取り材情報"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BT_KzReg
        '
        Me.BT_KzReg.AutoSize = True
        Me.BT_KzReg.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_KzReg.Location = New System.Drawing.Point(470, 317)
        Me.BT_KzReg.Name = "BT_KzReg"
        Me.BT_KzReg.Size = New System.Drawing.Size(70, 33)
        Me.BT_KzReg.TabIndex = 60
        Me.BT_KzReg.Text = "登録"
        Me.BT_KzReg.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(341, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(199, 40)
        Me.Label16.TabIndex = 59
        Me.Label16.Text = "   計算寸法範囲" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最　小　　　　最　大　  規格記号"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(288, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 40)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = "呼び名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (径)"
        '
        'Lb_Kz14
        '
        Me.Lb_Kz14.AutoSize = True
        Me.Lb_Kz14.Location = New System.Drawing.Point(290, 270)
        Me.Lb_Kz14.Name = "Lb_Kz14"
        Me.Lb_Kz14.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz14.TabIndex = 57
        Me.Lb_Kz14.Text = "D５１"
        '
        'Cb_kz143
        '
        Me.Cb_kz143.FormattingEnabled = True
        Me.Cb_kz143.Location = New System.Drawing.Point(485, 267)
        Me.Cb_kz143.Name = "Cb_kz143"
        Me.Cb_kz143.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz143.TabIndex = 56
        '
        'Cb_kz142
        '
        Me.Cb_kz142.FormattingEnabled = True
        Me.Cb_kz142.Location = New System.Drawing.Point(411, 267)
        Me.Cb_kz142.Name = "Cb_kz142"
        Me.Cb_kz142.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz142.TabIndex = 55
        '
        'Cb_kz141
        '
        Me.Cb_kz141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz141.FormattingEnabled = True
        Me.Cb_kz141.Location = New System.Drawing.Point(338, 267)
        Me.Cb_kz141.Name = "Cb_kz141"
        Me.Cb_kz141.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz141.TabIndex = 54
        '
        'Lb_Kz13
        '
        Me.Lb_Kz13.AutoSize = True
        Me.Lb_Kz13.Location = New System.Drawing.Point(290, 236)
        Me.Lb_Kz13.Name = "Lb_Kz13"
        Me.Lb_Kz13.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz13.TabIndex = 53
        Me.Lb_Kz13.Text = "D４１"
        '
        'Cb_kz133
        '
        Me.Cb_kz133.FormattingEnabled = True
        Me.Cb_kz133.Location = New System.Drawing.Point(485, 233)
        Me.Cb_kz133.Name = "Cb_kz133"
        Me.Cb_kz133.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz133.TabIndex = 52
        '
        'Cb_kz132
        '
        Me.Cb_kz132.FormattingEnabled = True
        Me.Cb_kz132.Location = New System.Drawing.Point(411, 233)
        Me.Cb_kz132.Name = "Cb_kz132"
        Me.Cb_kz132.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz132.TabIndex = 51
        '
        'Cb_kz131
        '
        Me.Cb_kz131.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz131.FormattingEnabled = True
        Me.Cb_kz131.Location = New System.Drawing.Point(338, 233)
        Me.Cb_kz131.Name = "Cb_kz131"
        Me.Cb_kz131.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz131.TabIndex = 50
        '
        'Lb_Kz12
        '
        Me.Lb_Kz12.AutoSize = True
        Me.Lb_Kz12.Location = New System.Drawing.Point(290, 202)
        Me.Lb_Kz12.Name = "Lb_Kz12"
        Me.Lb_Kz12.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz12.TabIndex = 49
        Me.Lb_Kz12.Text = "D３８"
        '
        'Cb_kz123
        '
        Me.Cb_kz123.FormattingEnabled = True
        Me.Cb_kz123.Location = New System.Drawing.Point(485, 199)
        Me.Cb_kz123.Name = "Cb_kz123"
        Me.Cb_kz123.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz123.TabIndex = 48
        '
        'Cb_kz122
        '
        Me.Cb_kz122.FormattingEnabled = True
        Me.Cb_kz122.Location = New System.Drawing.Point(411, 199)
        Me.Cb_kz122.Name = "Cb_kz122"
        Me.Cb_kz122.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz122.TabIndex = 47
        '
        'Cb_kz121
        '
        Me.Cb_kz121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz121.FormattingEnabled = True
        Me.Cb_kz121.Location = New System.Drawing.Point(338, 199)
        Me.Cb_kz121.Name = "Cb_kz121"
        Me.Cb_kz121.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz121.TabIndex = 46
        '
        'Lb_Kz11
        '
        Me.Lb_Kz11.AutoSize = True
        Me.Lb_Kz11.Location = New System.Drawing.Point(290, 168)
        Me.Lb_Kz11.Name = "Lb_Kz11"
        Me.Lb_Kz11.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz11.TabIndex = 45
        Me.Lb_Kz11.Text = "D３５"
        '
        'Cb_kz113
        '
        Me.Cb_kz113.FormattingEnabled = True
        Me.Cb_kz113.Location = New System.Drawing.Point(485, 165)
        Me.Cb_kz113.Name = "Cb_kz113"
        Me.Cb_kz113.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz113.TabIndex = 44
        '
        'Cb_kz112
        '
        Me.Cb_kz112.FormattingEnabled = True
        Me.Cb_kz112.Location = New System.Drawing.Point(411, 165)
        Me.Cb_kz112.Name = "Cb_kz112"
        Me.Cb_kz112.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz112.TabIndex = 43
        '
        'Cb_kz111
        '
        Me.Cb_kz111.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz111.FormattingEnabled = True
        Me.Cb_kz111.Location = New System.Drawing.Point(338, 165)
        Me.Cb_kz111.Name = "Cb_kz111"
        Me.Cb_kz111.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz111.TabIndex = 42
        '
        'Lb_Kz10
        '
        Me.Lb_Kz10.AutoSize = True
        Me.Lb_Kz10.Location = New System.Drawing.Point(290, 134)
        Me.Lb_Kz10.Name = "Lb_Kz10"
        Me.Lb_Kz10.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz10.TabIndex = 41
        Me.Lb_Kz10.Text = "D３２"
        '
        'Cb_kz103
        '
        Me.Cb_kz103.FormattingEnabled = True
        Me.Cb_kz103.Location = New System.Drawing.Point(485, 131)
        Me.Cb_kz103.Name = "Cb_kz103"
        Me.Cb_kz103.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz103.TabIndex = 40
        '
        'Cb_kz102
        '
        Me.Cb_kz102.FormattingEnabled = True
        Me.Cb_kz102.Location = New System.Drawing.Point(411, 131)
        Me.Cb_kz102.Name = "Cb_kz102"
        Me.Cb_kz102.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz102.TabIndex = 39
        '
        'Cb_kz101
        '
        Me.Cb_kz101.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz101.FormattingEnabled = True
        Me.Cb_kz101.Location = New System.Drawing.Point(338, 131)
        Me.Cb_kz101.Name = "Cb_kz101"
        Me.Cb_kz101.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz101.TabIndex = 38
        '
        'Lb_Kz09
        '
        Me.Lb_Kz09.AutoSize = True
        Me.Lb_Kz09.Location = New System.Drawing.Point(290, 100)
        Me.Lb_Kz09.Name = "Lb_Kz09"
        Me.Lb_Kz09.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz09.TabIndex = 37
        Me.Lb_Kz09.Text = "D２９"
        '
        'Cb_kz093
        '
        Me.Cb_kz093.FormattingEnabled = True
        Me.Cb_kz093.Location = New System.Drawing.Point(485, 97)
        Me.Cb_kz093.Name = "Cb_kz093"
        Me.Cb_kz093.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz093.TabIndex = 36
        '
        'Cb_kz092
        '
        Me.Cb_kz092.FormattingEnabled = True
        Me.Cb_kz092.Location = New System.Drawing.Point(411, 97)
        Me.Cb_kz092.Name = "Cb_kz092"
        Me.Cb_kz092.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz092.TabIndex = 35
        '
        'Cb_kz091
        '
        Me.Cb_kz091.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz091.FormattingEnabled = True
        Me.Cb_kz091.Location = New System.Drawing.Point(338, 97)
        Me.Cb_kz091.Name = "Cb_kz091"
        Me.Cb_kz091.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz091.TabIndex = 34
        '
        'Lb_Kz08
        '
        Me.Lb_Kz08.AutoSize = True
        Me.Lb_Kz08.Location = New System.Drawing.Point(290, 66)
        Me.Lb_Kz08.Name = "Lb_Kz08"
        Me.Lb_Kz08.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz08.TabIndex = 33
        Me.Lb_Kz08.Text = "D２５"
        '
        'Cb_kz083
        '
        Me.Cb_kz083.FormattingEnabled = True
        Me.Cb_kz083.Location = New System.Drawing.Point(485, 63)
        Me.Cb_kz083.Name = "Cb_kz083"
        Me.Cb_kz083.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz083.TabIndex = 32
        '
        'Cb_kz082
        '
        Me.Cb_kz082.FormattingEnabled = True
        Me.Cb_kz082.Location = New System.Drawing.Point(411, 63)
        Me.Cb_kz082.Name = "Cb_kz082"
        Me.Cb_kz082.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz082.TabIndex = 31
        '
        'Cb_kz081
        '
        Me.Cb_kz081.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz081.FormattingEnabled = True
        Me.Cb_kz081.Location = New System.Drawing.Point(338, 63)
        Me.Cb_kz081.Name = "Cb_kz081"
        Me.Cb_kz081.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz081.TabIndex = 30
        '
        'Lb_Kz07
        '
        Me.Lb_Kz07.AutoSize = True
        Me.Lb_Kz07.Location = New System.Drawing.Point(6, 267)
        Me.Lb_Kz07.Name = "Lb_Kz07"
        Me.Lb_Kz07.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz07.TabIndex = 29
        Me.Lb_Kz07.Text = "D２２"
        '
        'Cb_kz073
        '
        Me.Cb_kz073.FormattingEnabled = True
        Me.Cb_kz073.Location = New System.Drawing.Point(201, 264)
        Me.Cb_kz073.Name = "Cb_kz073"
        Me.Cb_kz073.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz073.TabIndex = 28
        '
        'Cb_kz072
        '
        Me.Cb_kz072.FormattingEnabled = True
        Me.Cb_kz072.Location = New System.Drawing.Point(127, 264)
        Me.Cb_kz072.Name = "Cb_kz072"
        Me.Cb_kz072.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz072.TabIndex = 27
        '
        'Cb_kz071
        '
        Me.Cb_kz071.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz071.FormattingEnabled = True
        Me.Cb_kz071.Location = New System.Drawing.Point(54, 264)
        Me.Cb_kz071.Name = "Cb_kz071"
        Me.Cb_kz071.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz071.TabIndex = 26
        '
        'Lb_Kz06
        '
        Me.Lb_Kz06.AutoSize = True
        Me.Lb_Kz06.Location = New System.Drawing.Point(6, 233)
        Me.Lb_Kz06.Name = "Lb_Kz06"
        Me.Lb_Kz06.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz06.TabIndex = 25
        Me.Lb_Kz06.Text = "D１９"
        '
        'Cb_kz063
        '
        Me.Cb_kz063.FormattingEnabled = True
        Me.Cb_kz063.Location = New System.Drawing.Point(201, 230)
        Me.Cb_kz063.Name = "Cb_kz063"
        Me.Cb_kz063.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz063.TabIndex = 24
        '
        'Cb_kz062
        '
        Me.Cb_kz062.FormattingEnabled = True
        Me.Cb_kz062.Location = New System.Drawing.Point(127, 230)
        Me.Cb_kz062.Name = "Cb_kz062"
        Me.Cb_kz062.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz062.TabIndex = 23
        '
        'Cb_kz061
        '
        Me.Cb_kz061.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz061.FormattingEnabled = True
        Me.Cb_kz061.Location = New System.Drawing.Point(54, 230)
        Me.Cb_kz061.Name = "Cb_kz061"
        Me.Cb_kz061.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz061.TabIndex = 22
        '
        'Lb_Kz05
        '
        Me.Lb_Kz05.AutoSize = True
        Me.Lb_Kz05.Location = New System.Drawing.Point(6, 199)
        Me.Lb_Kz05.Name = "Lb_Kz05"
        Me.Lb_Kz05.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz05.TabIndex = 21
        Me.Lb_Kz05.Text = "D１６"
        '
        'Cb_kz053
        '
        Me.Cb_kz053.FormattingEnabled = True
        Me.Cb_kz053.Location = New System.Drawing.Point(201, 196)
        Me.Cb_kz053.Name = "Cb_kz053"
        Me.Cb_kz053.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz053.TabIndex = 20
        '
        'Cb_kz052
        '
        Me.Cb_kz052.FormattingEnabled = True
        Me.Cb_kz052.Location = New System.Drawing.Point(127, 196)
        Me.Cb_kz052.Name = "Cb_kz052"
        Me.Cb_kz052.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz052.TabIndex = 19
        '
        'Cb_kz051
        '
        Me.Cb_kz051.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz051.FormattingEnabled = True
        Me.Cb_kz051.Location = New System.Drawing.Point(54, 196)
        Me.Cb_kz051.Name = "Cb_kz051"
        Me.Cb_kz051.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz051.TabIndex = 18
        '
        'Lb_Kz04
        '
        Me.Lb_Kz04.AutoSize = True
        Me.Lb_Kz04.Location = New System.Drawing.Point(6, 165)
        Me.Lb_Kz04.Name = "Lb_Kz04"
        Me.Lb_Kz04.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz04.TabIndex = 17
        Me.Lb_Kz04.Text = "D１３"
        '
        'Cb_kz043
        '
        Me.Cb_kz043.FormattingEnabled = True
        Me.Cb_kz043.Location = New System.Drawing.Point(201, 162)
        Me.Cb_kz043.Name = "Cb_kz043"
        Me.Cb_kz043.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz043.TabIndex = 16
        '
        'Cb_kz042
        '
        Me.Cb_kz042.FormattingEnabled = True
        Me.Cb_kz042.Location = New System.Drawing.Point(127, 162)
        Me.Cb_kz042.Name = "Cb_kz042"
        Me.Cb_kz042.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz042.TabIndex = 15
        '
        'Cb_kz041
        '
        Me.Cb_kz041.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz041.FormattingEnabled = True
        Me.Cb_kz041.Location = New System.Drawing.Point(54, 162)
        Me.Cb_kz041.Name = "Cb_kz041"
        Me.Cb_kz041.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz041.TabIndex = 14
        '
        'Lb_Kz03
        '
        Me.Lb_Kz03.AutoSize = True
        Me.Lb_Kz03.Location = New System.Drawing.Point(6, 131)
        Me.Lb_Kz03.Name = "Lb_Kz03"
        Me.Lb_Kz03.Size = New System.Drawing.Size(45, 20)
        Me.Lb_Kz03.TabIndex = 13
        Me.Lb_Kz03.Text = "D１０"
        '
        'Cb_kz033
        '
        Me.Cb_kz033.FormattingEnabled = True
        Me.Cb_kz033.Location = New System.Drawing.Point(201, 128)
        Me.Cb_kz033.Name = "Cb_kz033"
        Me.Cb_kz033.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz033.TabIndex = 12
        '
        'Cb_kz032
        '
        Me.Cb_kz032.FormattingEnabled = True
        Me.Cb_kz032.Location = New System.Drawing.Point(127, 128)
        Me.Cb_kz032.Name = "Cb_kz032"
        Me.Cb_kz032.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz032.TabIndex = 11
        '
        'Cb_kz031
        '
        Me.Cb_kz031.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz031.FormattingEnabled = True
        Me.Cb_kz031.Location = New System.Drawing.Point(54, 128)
        Me.Cb_kz031.Name = "Cb_kz031"
        Me.Cb_kz031.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz031.TabIndex = 10
        '
        'Lb_Kz02
        '
        Me.Lb_Kz02.AutoSize = True
        Me.Lb_Kz02.Location = New System.Drawing.Point(6, 97)
        Me.Lb_Kz02.Name = "Lb_Kz02"
        Me.Lb_Kz02.Size = New System.Drawing.Size(32, 20)
        Me.Lb_Kz02.TabIndex = 9
        Me.Lb_Kz02.Text = "D８"
        '
        'Cb_kz023
        '
        Me.Cb_kz023.FormattingEnabled = True
        Me.Cb_kz023.Location = New System.Drawing.Point(201, 94)
        Me.Cb_kz023.Name = "Cb_kz023"
        Me.Cb_kz023.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz023.TabIndex = 8
        '
        'Cb_kz022
        '
        Me.Cb_kz022.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cb_kz022.FormattingEnabled = True
        Me.Cb_kz022.Location = New System.Drawing.Point(127, 94)
        Me.Cb_kz022.Name = "Cb_kz022"
        Me.Cb_kz022.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz022.TabIndex = 7
        '
        'Cb_kz021
        '
        Me.Cb_kz021.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz021.FormattingEnabled = True
        Me.Cb_kz021.Location = New System.Drawing.Point(54, 94)
        Me.Cb_kz021.Name = "Cb_kz021"
        Me.Cb_kz021.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz021.TabIndex = 6
        '
        'Lb_Kz01
        '
        Me.Lb_Kz01.AutoSize = True
        Me.Lb_Kz01.Location = New System.Drawing.Point(6, 63)
        Me.Lb_Kz01.Name = "Lb_Kz01"
        Me.Lb_Kz01.Size = New System.Drawing.Size(32, 20)
        Me.Lb_Kz01.TabIndex = 5
        Me.Lb_Kz01.Text = "D６"
        '
        'Cb_kz013
        '
        Me.Cb_kz013.FormattingEnabled = True
        Me.Cb_kz013.Location = New System.Drawing.Point(201, 60)
        Me.Cb_kz013.Name = "Cb_kz013"
        Me.Cb_kz013.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz013.TabIndex = 4
        '
        'Cb_kz012
        '
        Me.Cb_kz012.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz012.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cb_kz012.FormattingEnabled = True
        Me.Cb_kz012.Location = New System.Drawing.Point(127, 60)
        Me.Cb_kz012.Name = "Cb_kz012"
        Me.Cb_kz012.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cb_kz012.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz012.TabIndex = 3
        '
        'Cb_kz011
        '
        Me.Cb_kz011.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_kz011.FormattingEnabled = True
        Me.Cb_kz011.Location = New System.Drawing.Point(54, 60)
        Me.Cb_kz011.Name = "Cb_kz011"
        Me.Cb_kz011.Size = New System.Drawing.Size(66, 28)
        Me.Cb_kz011.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(199, 40)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "   計算寸法範囲" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最　小　　　　最　大　  規格記号"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "呼び名" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (径)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(574, 363)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "計算条件"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RB_tzj3)
        Me.GroupBox2.Controls.Add(Me.RB_tzj2)
        Me.GroupBox2.Controls.Add(Me.RB_tzj1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(585, 325)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "取り材の定尺条件"
        '
        'RB_tzj3
        '
        Me.RB_tzj3.AutoSize = True
        Me.RB_tzj3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RB_tzj3.Location = New System.Drawing.Point(24, 227)
        Me.RB_tzj3.Name = "RB_tzj3"
        Me.RB_tzj3.Size = New System.Drawing.Size(534, 64)
        Me.RB_tzj3.TabIndex = 2
        Me.RB_tzj3.Text = "：最大定尺優先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定寸法範囲で、同一のロス（ロス０の場合）が複数ある場合は、最大の定尺を「取り" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "材１」とする。（なるべ" &
            "く長い定尺を優先して「取り材１」を決定したい場合。）"
        Me.RB_tzj3.UseVisualStyleBackColor = True
        '
        'RB_tzj2
        '
        Me.RB_tzj2.AutoSize = True
        Me.RB_tzj2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RB_tzj2.Location = New System.Drawing.Point(24, 116)
        Me.RB_tzj2.Name = "RB_tzj2"
        Me.RB_tzj2.Size = New System.Drawing.Size(531, 104)
        Me.RB_tzj2.TabIndex = 1
        Me.RB_tzj2.Text = "：最小定尺優先(タイプ２）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定寸法範囲で、最小の定尺から見て一番ロスの少ない定尺を「取り材１」として決" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "定するが、入力された切" &
            "寸法が定尺外で複数本の場合、本数×切寸法の計算サイズが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定寸法範囲内の定尺だった場合は、その定尺を優先して「取り材１」とす" &
            "る。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（タイプ１の条件に加えて、「取り材２」のロスを少なくする場合。）"
        Me.RB_tzj2.UseVisualStyleBackColor = True
        '
        'RB_tzj1
        '
        Me.RB_tzj1.AutoSize = True
        Me.RB_tzj1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RB_tzj1.Checked = True
        Me.RB_tzj1.Location = New System.Drawing.Point(24, 26)
        Me.RB_tzj1.Name = "RB_tzj1"
        Me.RB_tzj1.Size = New System.Drawing.Size(521, 84)
        Me.RB_tzj1.TabIndex = 0
        Me.RB_tzj1.TabStop = True
        Me.RB_tzj1.Text = "：最小定尺優先(タイプ１）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定寸法範囲で、最小の定尺から見て一番ロスの少ない定尺を「取り材１」として決" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "定する。（運搬やカット数、在" &
            "庫などを考え、なるべく短い定尺を優先して「取り材" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１」を決定したい場合。）"
        Me.RB_tzj1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.CHB_bni)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(574, 363)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "入力／集計"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TB_drwdir)
        Me.GroupBox6.Controls.Add(Me.BT_ForSelet)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 288)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(545, 64)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "データの保存場所"
        '
        'TB_drwdir
        '
        Me.TB_drwdir.Location = New System.Drawing.Point(8, 26)
        Me.TB_drwdir.MaxLength = 256
        Me.TB_drwdir.Name = "TB_drwdir"
        Me.TB_drwdir.ReadOnly = True
        Me.TB_drwdir.Size = New System.Drawing.Size(472, 27)
        Me.TB_drwdir.TabIndex = 14
        Me.TB_drwdir.WordWrap = False
        '
        'BT_ForSelet
        '
        Me.BT_ForSelet.AutoSize = True
        Me.BT_ForSelet.Location = New System.Drawing.Point(490, 26)
        Me.BT_ForSelet.Name = "BT_ForSelet"
        Me.BT_ForSelet.Size = New System.Drawing.Size(45, 30)
        Me.BT_ForSelet.TabIndex = 5
        Me.BT_ForSelet.TabStop = False
        Me.BT_ForSelet.Text = "参照"
        Me.BT_ForSelet.UseVisualStyleBackColor = True
        '
        'CHB_bni
        '
        Me.CHB_bni.AutoSize = True
        Me.CHB_bni.Location = New System.Drawing.Point(266, 28)
        Me.CHB_bni.Name = "CHB_bni"
        Me.CHB_bni.Size = New System.Drawing.Size(197, 24)
        Me.CHB_bni.TabIndex = 3
        Me.CHB_bni.Text = "分類集計を行えるようにする"
        Me.CHB_bni.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TB_bun5)
        Me.GroupBox5.Controls.Add(Me.TB_bun4)
        Me.GroupBox5.Controls.Add(Me.TB_bun3)
        Me.GroupBox5.Controls.Add(Me.TB_bun2)
        Me.GroupBox5.Controls.Add(Me.TB_bun1)
        Me.GroupBox5.Controls.Add(Me.TB_bun0)
        Me.GroupBox5.Controls.Add(Me.CHB_bun5)
        Me.GroupBox5.Controls.Add(Me.CHB_bun4)
        Me.GroupBox5.Controls.Add(Me.CHB_bun3)
        Me.GroupBox5.Controls.Add(Me.CHB_bun2)
        Me.GroupBox5.Controls.Add(Me.CHB_bun1)
        Me.GroupBox5.Controls.Add(Me.CHB_bun0)
        Me.GroupBox5.Location = New System.Drawing.Point(266, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(265, 221)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "分類集計の詳細設定"
        '
        'TB_bun5
        '
        Me.TB_bun5.Location = New System.Drawing.Point(88, 187)
        Me.TB_bun5.MaxLength = 12
        Me.TB_bun5.Name = "TB_bun5"
        Me.TB_bun5.Size = New System.Drawing.Size(161, 27)
        Me.TB_bun5.TabIndex = 11
        Me.TB_bun5.WordWrap = False
        '
        'TB_bun4
        '
        Me.TB_bun4.Location = New System.Drawing.Point(88, 154)
        Me.TB_bun4.MaxLength = 12
        Me.TB_bun4.Name = "TB_bun4"
        Me.TB_bun4.Size = New System.Drawing.Size(161, 27)
        Me.TB_bun4.TabIndex = 10
        Me.TB_bun4.WordWrap = False
        '
        'TB_bun3
        '
        Me.TB_bun3.Location = New System.Drawing.Point(88, 123)
        Me.TB_bun3.MaxLength = 12
        Me.TB_bun3.Name = "TB_bun3"
        Me.TB_bun3.Size = New System.Drawing.Size(161, 27)
        Me.TB_bun3.TabIndex = 9
        Me.TB_bun3.WordWrap = False
        '
        'TB_bun2
        '
        Me.TB_bun2.Location = New System.Drawing.Point(88, 90)
        Me.TB_bun2.MaxLength = 12
        Me.TB_bun2.Name = "TB_bun2"
        Me.TB_bun2.Size = New System.Drawing.Size(161, 27)
        Me.TB_bun2.TabIndex = 8
        Me.TB_bun2.WordWrap = False
        '
        'TB_bun1
        '
        Me.TB_bun1.Location = New System.Drawing.Point(88, 57)
        Me.TB_bun1.MaxLength = 12
        Me.TB_bun1.Name = "TB_bun1"
        Me.TB_bun1.Size = New System.Drawing.Size(161, 27)
        Me.TB_bun1.TabIndex = 7
        Me.TB_bun1.WordWrap = False
        '
        'TB_bun0
        '
        Me.TB_bun0.Location = New System.Drawing.Point(88, 24)
        Me.TB_bun0.MaxLength = 12
        Me.TB_bun0.Name = "TB_bun0"
        Me.TB_bun0.Size = New System.Drawing.Size(161, 27)
        Me.TB_bun0.TabIndex = 6
        Me.TB_bun0.WordWrap = False
        '
        'CHB_bun5
        '
        Me.CHB_bun5.AutoSize = True
        Me.CHB_bun5.Location = New System.Drawing.Point(6, 187)
        Me.CHB_bun5.Name = "CHB_bun5"
        Me.CHB_bun5.Size = New System.Drawing.Size(41, 24)
        Me.CHB_bun5.TabIndex = 5
        Me.CHB_bun5.Text = "５"
        Me.CHB_bun5.UseVisualStyleBackColor = True
        '
        'CHB_bun4
        '
        Me.CHB_bun4.AutoSize = True
        Me.CHB_bun4.Location = New System.Drawing.Point(6, 154)
        Me.CHB_bun4.Name = "CHB_bun4"
        Me.CHB_bun4.Size = New System.Drawing.Size(41, 24)
        Me.CHB_bun4.TabIndex = 4
        Me.CHB_bun4.Text = "４"
        Me.CHB_bun4.UseVisualStyleBackColor = True
        '
        'CHB_bun3
        '
        Me.CHB_bun3.AutoSize = True
        Me.CHB_bun3.Location = New System.Drawing.Point(6, 123)
        Me.CHB_bun3.Name = "CHB_bun3"
        Me.CHB_bun3.Size = New System.Drawing.Size(41, 24)
        Me.CHB_bun3.TabIndex = 3
        Me.CHB_bun3.Text = "３"
        Me.CHB_bun3.UseVisualStyleBackColor = True
        '
        'CHB_bun2
        '
        Me.CHB_bun2.AutoSize = True
        Me.CHB_bun2.Location = New System.Drawing.Point(6, 90)
        Me.CHB_bun2.Name = "CHB_bun2"
        Me.CHB_bun2.Size = New System.Drawing.Size(41, 24)
        Me.CHB_bun2.TabIndex = 2
        Me.CHB_bun2.Text = "２"
        Me.CHB_bun2.UseVisualStyleBackColor = True
        '
        'CHB_bun1
        '
        Me.CHB_bun1.AutoSize = True
        Me.CHB_bun1.Location = New System.Drawing.Point(6, 57)
        Me.CHB_bun1.Name = "CHB_bun1"
        Me.CHB_bun1.Size = New System.Drawing.Size(41, 24)
        Me.CHB_bun1.TabIndex = 1
        Me.CHB_bun1.Text = "１"
        Me.CHB_bun1.UseVisualStyleBackColor = True
        '
        'CHB_bun0
        '
        Me.CHB_bun0.AutoSize = True
        Me.CHB_bun0.Location = New System.Drawing.Point(6, 24)
        Me.CHB_bun0.Name = "CHB_bun0"
        Me.CHB_bun0.Size = New System.Drawing.Size(54, 24)
        Me.CHB_bun0.TabIndex = 0
        Me.CHB_bun0.Text = "空白"
        Me.CHB_bun0.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CHB_kgi)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 212)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(224, 67)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "記号入力の基本設定"
        '
        'CHB_kgi
        '
        Me.CHB_kgi.AutoSize = True
        Me.CHB_kgi.Location = New System.Drawing.Point(15, 27)
        Me.CHB_kgi.Name = "CHB_kgi"
        Me.CHB_kgi.Size = New System.Drawing.Size(119, 24)
        Me.CHB_kgi.TabIndex = 4
        Me.CHB_kgi.Text = "記号入力を行う"
        Me.CHB_kgi.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CHB_syuk)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 113)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(224, 68)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "集計方法の基本設定値"
        '
        'CHB_syuk
        '
        Me.CHB_syuk.AutoSize = True
        Me.CHB_syuk.Checked = True
        Me.CHB_syuk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHB_syuk.Location = New System.Drawing.Point(15, 26)
        Me.CHB_syuk.Name = "CHB_syuk"
        Me.CHB_syuk.Size = New System.Drawing.Size(197, 24)
        Me.CHB_syuk.TabIndex = 3
        Me.CHB_syuk.Text = "同一径とサイズで再集計する"
        Me.CHB_syuk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RB_mar2)
        Me.GroupBox1.Controls.Add(Me.RB_mar1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "総重量計算時の丸め方"
        '
        'RB_mar2
        '
        Me.RB_mar2.AutoSize = True
        Me.RB_mar2.Location = New System.Drawing.Point(15, 54)
        Me.RB_mar2.Name = "RB_mar2"
        Me.RB_mar2.Size = New System.Drawing.Size(131, 24)
        Me.RB_mar2.TabIndex = 2
        Me.RB_mar2.Text = "径の合計で丸める"
        Me.RB_mar2.UseVisualStyleBackColor = True
        '
        'RB_mar1
        '
        Me.RB_mar1.AutoSize = True
        Me.RB_mar1.Checked = True
        Me.RB_mar1.Location = New System.Drawing.Point(15, 26)
        Me.RB_mar1.Name = "RB_mar1"
        Me.RB_mar1.Size = New System.Drawing.Size(131, 24)
        Me.RB_mar1.TabIndex = 1
        Me.RB_mar1.TabStop = True
        Me.RB_mar1.Text = "定尺ごとに丸める"
        Me.RB_mar1.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TB_Cb2fax)
        Me.TabPage4.Controls.Add(Me.TB_Cb2tel)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.TB_Cb2adr2)
        Me.TabPage4.Controls.Add(Me.TB_Cb2adr1)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.TB_Cb2uno)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.TB_Cb2nam)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.TB_Cb1adr2)
        Me.TabPage4.Controls.Add(Me.TB_Cb1fax)
        Me.TabPage4.Controls.Add(Me.TB_Cb1tel)
        Me.TabPage4.Controls.Add(Me.TB_Cb1adr1)
        Me.TabPage4.Controls.Add(Me.TB_Cb1uno)
        Me.TabPage4.Controls.Add(Me.TB_Cb1nam)
        Me.TabPage4.Controls.Add(Me.TB_Cpnm)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(574, 363)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ユーザー情報"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TB_Cb2fax
        '
        Me.TB_Cb2fax.Location = New System.Drawing.Point(371, 326)
        Me.TB_Cb2fax.MaxLength = 15
        Me.TB_Cb2fax.Name = "TB_Cb2fax"
        Me.TB_Cb2fax.Size = New System.Drawing.Size(129, 27)
        Me.TB_Cb2fax.TabIndex = 12
        Me.TB_Cb2fax.WordWrap = False
        '
        'TB_Cb2tel
        '
        Me.TB_Cb2tel.Location = New System.Drawing.Point(102, 326)
        Me.TB_Cb2tel.MaxLength = 15
        Me.TB_Cb2tel.Name = "TB_Cb2tel"
        Me.TB_Cb2tel.Size = New System.Drawing.Size(132, 27)
        Me.TB_Cb2tel.TabIndex = 11
        Me.TB_Cb2tel.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(296, 329)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 20)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "ＦＡＸ番号"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(33, 329)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 20)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "電話番号"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Cb2adr2
        '
        Me.TB_Cb2adr2.Location = New System.Drawing.Point(102, 293)
        Me.TB_Cb2adr2.MaxLength = 30
        Me.TB_Cb2adr2.Name = "TB_Cb2adr2"
        Me.TB_Cb2adr2.Size = New System.Drawing.Size(398, 27)
        Me.TB_Cb2adr2.TabIndex = 10
        Me.TB_Cb2adr2.WordWrap = False
        '
        'TB_Cb2adr1
        '
        Me.TB_Cb2adr1.Location = New System.Drawing.Point(102, 260)
        Me.TB_Cb2adr1.MaxLength = 30
        Me.TB_Cb2adr1.Name = "TB_Cb2adr1"
        Me.TB_Cb2adr1.Size = New System.Drawing.Size(398, 27)
        Me.TB_Cb2adr1.TabIndex = 9
        Me.TB_Cb2adr1.WordWrap = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(35, 273)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 20)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "住　　所"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Cb2uno
        '
        Me.TB_Cb2uno.Location = New System.Drawing.Point(102, 227)
        Me.TB_Cb2uno.MaxLength = 8
        Me.TB_Cb2uno.Name = "TB_Cb2uno"
        Me.TB_Cb2uno.Size = New System.Drawing.Size(111, 27)
        Me.TB_Cb2uno.TabIndex = 8
        Me.TB_Cb2uno.WordWrap = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(35, 230)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 20)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "郵便番号"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Cb2nam
        '
        Me.TB_Cb2nam.Location = New System.Drawing.Point(68, 196)
        Me.TB_Cb2nam.MaxLength = 20
        Me.TB_Cb2nam.Name = "TB_Cb2nam"
        Me.TB_Cb2nam.Size = New System.Drawing.Size(264, 27)
        Me.TB_Cb2nam.TabIndex = 7
        Me.TB_Cb2nam.WordWrap = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 20)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "場所名１"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Cb1adr2
        '
        Me.TB_Cb1adr2.Location = New System.Drawing.Point(102, 132)
        Me.TB_Cb1adr2.MaxLength = 30
        Me.TB_Cb1adr2.Name = "TB_Cb1adr2"
        Me.TB_Cb1adr2.Size = New System.Drawing.Size(398, 27)
        Me.TB_Cb1adr2.TabIndex = 4
        Me.TB_Cb1adr2.WordWrap = False
        '
        'TB_Cb1fax
        '
        Me.TB_Cb1fax.Location = New System.Drawing.Point(371, 163)
        Me.TB_Cb1fax.MaxLength = 15
        Me.TB_Cb1fax.Name = "TB_Cb1fax"
        Me.TB_Cb1fax.Size = New System.Drawing.Size(129, 27)
        Me.TB_Cb1fax.TabIndex = 6
        Me.TB_Cb1fax.WordWrap = False
        '
        'TB_Cb1tel
        '
        Me.TB_Cb1tel.Location = New System.Drawing.Point(102, 163)
        Me.TB_Cb1tel.MaxLength = 15
        Me.TB_Cb1tel.Name = "TB_Cb1tel"
        Me.TB_Cb1tel.Size = New System.Drawing.Size(132, 27)
        Me.TB_Cb1tel.TabIndex = 5
        Me.TB_Cb1tel.WordWrap = False
        '
        'TB_Cb1adr1
        '
        Me.TB_Cb1adr1.Location = New System.Drawing.Point(102, 100)
        Me.TB_Cb1adr1.MaxLength = 30
        Me.TB_Cb1adr1.Name = "TB_Cb1adr1"
        Me.TB_Cb1adr1.Size = New System.Drawing.Size(398, 27)
        Me.TB_Cb1adr1.TabIndex = 3
        Me.TB_Cb1adr1.WordWrap = False
        '
        'TB_Cb1uno
        '
        Me.TB_Cb1uno.Location = New System.Drawing.Point(102, 69)
        Me.TB_Cb1uno.MaxLength = 8
        Me.TB_Cb1uno.Name = "TB_Cb1uno"
        Me.TB_Cb1uno.Size = New System.Drawing.Size(111, 27)
        Me.TB_Cb1uno.TabIndex = 2
        Me.TB_Cb1uno.WordWrap = False
        '
        'TB_Cb1nam
        '
        Me.TB_Cb1nam.Location = New System.Drawing.Point(69, 40)
        Me.TB_Cb1nam.MaxLength = 20
        Me.TB_Cb1nam.Name = "TB_Cb1nam"
        Me.TB_Cb1nam.Size = New System.Drawing.Size(264, 27)
        Me.TB_Cb1nam.TabIndex = 1
        Me.TB_Cb1nam.WordWrap = False
        '
        'TB_Cpnm
        '
        Me.TB_Cpnm.Location = New System.Drawing.Point(70, 9)
        Me.TB_Cpnm.MaxLength = 30
        Me.TB_Cpnm.Name = "TB_Cpnm"
        Me.TB_Cpnm.Size = New System.Drawing.Size(398, 27)
        Me.TB_Cpnm.TabIndex = 0
        Me.TB_Cpnm.WordWrap = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(296, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 20)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "ＦＡＸ番号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(35, 166)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 20)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "電話番号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(35, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 20)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "住　　所"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "郵便番号"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "場所名１"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "会社名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GBox_meis)
        Me.TabPage5.Controls.Add(Me.BT_M1del)
        Me.TabPage5.Controls.Add(Me.BT_M1add)
        Me.TabPage5.Controls.Add(Me.BT_M1chenge)
        Me.TabPage5.Controls.Add(Me.CB_M1)
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(574, 363)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "明細書1"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GBox_meis
        '
        Me.GBox_meis.Controls.Add(Me.Label21)
        Me.GBox_meis.Controls.Add(Me.BT_M1can)
        Me.GBox_meis.Controls.Add(Me.BT_M1reg)
        Me.GBox_meis.Controls.Add(Me.TB_M104)
        Me.GBox_meis.Controls.Add(Me.TB_M103)
        Me.GBox_meis.Controls.Add(Me.TB_M102)
        Me.GBox_meis.Controls.Add(Me.TB_M101)
        Me.GBox_meis.Controls.Add(Me.Label20)
        Me.GBox_meis.Controls.Add(Me.Label19)
        Me.GBox_meis.Controls.Add(Me.Label18)
        Me.GBox_meis.Controls.Add(Me.Label13)
        Me.GBox_meis.Enabled = False
        Me.GBox_meis.Location = New System.Drawing.Point(10, 73)
        Me.GBox_meis.Name = "GBox_meis"
        Me.GBox_meis.Size = New System.Drawing.Size(546, 204)
        Me.GBox_meis.TabIndex = 5
        Me.GBox_meis.TabStop = False
        Me.GBox_meis.Text = "設定内容"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(277, 150)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(243, 20)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "←この名称がファイル名に採用される。"
        '
        'BT_M1can
        '
        Me.BT_M1can.AutoSize = True
        Me.BT_M1can.Enabled = False
        Me.BT_M1can.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_M1can.Location = New System.Drawing.Point(436, 70)
        Me.BT_M1can.Name = "BT_M1can"
        Me.BT_M1can.Size = New System.Drawing.Size(95, 33)
        Me.BT_M1can.TabIndex = 10
        Me.BT_M1can.TabStop = False
        Me.BT_M1can.Text = "キャンセル"
        Me.BT_M1can.UseVisualStyleBackColor = True
        '
        'BT_M1reg
        '
        Me.BT_M1reg.AutoSize = True
        Me.BT_M1reg.Enabled = False
        Me.BT_M1reg.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_M1reg.Location = New System.Drawing.Point(436, 30)
        Me.BT_M1reg.Name = "BT_M1reg"
        Me.BT_M1reg.Size = New System.Drawing.Size(56, 33)
        Me.BT_M1reg.TabIndex = 9
        Me.BT_M1reg.TabStop = False
        Me.BT_M1reg.Text = "登録"
        Me.BT_M1reg.UseVisualStyleBackColor = True
        '
        'TB_M104
        '
        Me.TB_M104.Location = New System.Drawing.Point(121, 147)
        Me.TB_M104.MaxLength = 10
        Me.TB_M104.Name = "TB_M104"
        Me.TB_M104.ReadOnly = True
        Me.TB_M104.Size = New System.Drawing.Size(136, 27)
        Me.TB_M104.TabIndex = 4
        Me.TB_M104.WordWrap = False
        '
        'TB_M103
        '
        Me.TB_M103.Location = New System.Drawing.Point(121, 107)
        Me.TB_M103.MaxLength = 10
        Me.TB_M103.Name = "TB_M103"
        Me.TB_M103.ReadOnly = True
        Me.TB_M103.Size = New System.Drawing.Size(136, 27)
        Me.TB_M103.TabIndex = 3
        Me.TB_M103.WordWrap = False
        '
        'TB_M102
        '
        Me.TB_M102.Location = New System.Drawing.Point(121, 67)
        Me.TB_M102.MaxLength = 50
        Me.TB_M102.Name = "TB_M102"
        Me.TB_M102.ReadOnly = True
        Me.TB_M102.Size = New System.Drawing.Size(267, 27)
        Me.TB_M102.TabIndex = 2
        Me.TB_M102.WordWrap = False
        '
        'TB_M101
        '
        Me.TB_M101.Location = New System.Drawing.Point(122, 27)
        Me.TB_M101.MaxLength = 15
        Me.TB_M101.Name = "TB_M101"
        Me.TB_M101.ReadOnly = True
        Me.TB_M101.Size = New System.Drawing.Size(206, 27)
        Me.TB_M101.TabIndex = 1
        Me.TB_M101.WordWrap = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 20)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "ラベル名称２"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(87, 20)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "ラベル名称１"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 20)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "見出しタイトル"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 20)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "登録明細名"
        '
        'BT_M1del
        '
        Me.BT_M1del.AutoSize = True
        Me.BT_M1del.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_M1del.Location = New System.Drawing.Point(480, 13)
        Me.BT_M1del.Name = "BT_M1del"
        Me.BT_M1del.Size = New System.Drawing.Size(56, 33)
        Me.BT_M1del.TabIndex = 4
        Me.BT_M1del.TabStop = False
        Me.BT_M1del.Text = "削除"
        Me.BT_M1del.UseVisualStyleBackColor = True
        '
        'BT_M1add
        '
        Me.BT_M1add.AutoSize = True
        Me.BT_M1add.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_M1add.Location = New System.Drawing.Point(410, 13)
        Me.BT_M1add.Name = "BT_M1add"
        Me.BT_M1add.Size = New System.Drawing.Size(56, 33)
        Me.BT_M1add.TabIndex = 3
        Me.BT_M1add.TabStop = False
        Me.BT_M1add.Text = "追加"
        Me.BT_M1add.UseVisualStyleBackColor = True
        '
        'BT_M1chenge
        '
        Me.BT_M1chenge.AutoSize = True
        Me.BT_M1chenge.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_M1chenge.Location = New System.Drawing.Point(340, 13)
        Me.BT_M1chenge.Name = "BT_M1chenge"
        Me.BT_M1chenge.Size = New System.Drawing.Size(56, 33)
        Me.BT_M1chenge.TabIndex = 2
        Me.BT_M1chenge.TabStop = False
        Me.BT_M1chenge.Text = "変更"
        Me.BT_M1chenge.UseVisualStyleBackColor = True
        '
        'CB_M1
        '
        Me.CB_M1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_M1.FormattingEnabled = True
        Me.CB_M1.Location = New System.Drawing.Point(63, 15)
        Me.CB_M1.Name = "CB_M1"
        Me.CB_M1.Size = New System.Drawing.Size(227, 28)
        Me.CB_M1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "明細名"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(574, 363)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "明細書２"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.TB_M2date3)
        Me.GroupBox13.Controls.Add(Me.TB_M2date2)
        Me.GroupBox13.Controls.Add(Me.TB_M2date1)
        Me.GroupBox13.Controls.Add(Me.CB_M2datef3)
        Me.GroupBox13.Controls.Add(Me.CB_M2datef2)
        Me.GroupBox13.Controls.Add(Me.CB_M2datef1)
        Me.GroupBox13.Location = New System.Drawing.Point(295, 180)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(246, 136)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "日付に関する設定"
        '
        'TB_M2date3
        '
        Me.TB_M2date3.Location = New System.Drawing.Point(86, 93)
        Me.TB_M2date3.MaxLength = 6
        Me.TB_M2date3.Name = "TB_M2date3"
        Me.TB_M2date3.Size = New System.Drawing.Size(90, 27)
        Me.TB_M2date3.TabIndex = 7
        Me.TB_M2date3.TabStop = False
        Me.TB_M2date3.WordWrap = False
        '
        'TB_M2date2
        '
        Me.TB_M2date2.Location = New System.Drawing.Point(86, 58)
        Me.TB_M2date2.MaxLength = 6
        Me.TB_M2date2.Name = "TB_M2date2"
        Me.TB_M2date2.Size = New System.Drawing.Size(90, 27)
        Me.TB_M2date2.TabIndex = 6
        Me.TB_M2date2.TabStop = False
        Me.TB_M2date2.Text = "納入日"
        Me.TB_M2date2.WordWrap = False
        '
        'TB_M2date1
        '
        Me.TB_M2date1.Location = New System.Drawing.Point(86, 23)
        Me.TB_M2date1.MaxLength = 6
        Me.TB_M2date1.Name = "TB_M2date1"
        Me.TB_M2date1.Size = New System.Drawing.Size(90, 27)
        Me.TB_M2date1.TabIndex = 5
        Me.TB_M2date1.TabStop = False
        Me.TB_M2date1.Text = "作成日"
        Me.TB_M2date1.WordWrap = False
        '
        'CB_M2datef3
        '
        Me.CB_M2datef3.AutoSize = True
        Me.CB_M2datef3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_M2datef3.Location = New System.Drawing.Point(6, 95)
        Me.CB_M2datef3.Name = "CB_M2datef3"
        Me.CB_M2datef3.Size = New System.Drawing.Size(67, 24)
        Me.CB_M2datef3.TabIndex = 4
        Me.CB_M2datef3.TabStop = False
        Me.CB_M2datef3.Text = "日付３"
        Me.CB_M2datef3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_M2datef3.UseVisualStyleBackColor = True
        '
        'CB_M2datef2
        '
        Me.CB_M2datef2.AutoSize = True
        Me.CB_M2datef2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_M2datef2.Checked = True
        Me.CB_M2datef2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_M2datef2.Location = New System.Drawing.Point(6, 60)
        Me.CB_M2datef2.Name = "CB_M2datef2"
        Me.CB_M2datef2.Size = New System.Drawing.Size(67, 24)
        Me.CB_M2datef2.TabIndex = 3
        Me.CB_M2datef2.TabStop = False
        Me.CB_M2datef2.Text = "日付２"
        Me.CB_M2datef2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_M2datef2.UseVisualStyleBackColor = True
        '
        'CB_M2datef1
        '
        Me.CB_M2datef1.AutoSize = True
        Me.CB_M2datef1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_M2datef1.Checked = True
        Me.CB_M2datef1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_M2datef1.Location = New System.Drawing.Point(6, 25)
        Me.CB_M2datef1.Name = "CB_M2datef1"
        Me.CB_M2datef1.Size = New System.Drawing.Size(67, 24)
        Me.CB_M2datef1.TabIndex = 2
        Me.CB_M2datef1.TabStop = False
        Me.CB_M2datef1.Text = "日付１"
        Me.CB_M2datef1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_M2datef1.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TB_M2kom3)
        Me.GroupBox12.Controls.Add(Me.TB_M2kom2)
        Me.GroupBox12.Controls.Add(Me.TB_M2kom1)
        Me.GroupBox12.Controls.Add(Me.CB_M2komf3)
        Me.GroupBox12.Controls.Add(Me.CB_M2komf2)
        Me.GroupBox12.Controls.Add(Me.CB_M2komf1)
        Me.GroupBox12.Location = New System.Drawing.Point(295, 20)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(246, 142)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "項目に関する設定"
        '
        'TB_M2kom3
        '
        Me.TB_M2kom3.Location = New System.Drawing.Point(86, 93)
        Me.TB_M2kom3.MaxLength = 10
        Me.TB_M2kom3.Name = "TB_M2kom3"
        Me.TB_M2kom3.Size = New System.Drawing.Size(140, 27)
        Me.TB_M2kom3.TabIndex = 6
        Me.TB_M2kom3.TabStop = False
        Me.TB_M2kom3.WordWrap = False
        '
        'TB_M2kom2
        '
        Me.TB_M2kom2.Location = New System.Drawing.Point(86, 58)
        Me.TB_M2kom2.MaxLength = 10
        Me.TB_M2kom2.Name = "TB_M2kom2"
        Me.TB_M2kom2.Size = New System.Drawing.Size(140, 27)
        Me.TB_M2kom2.TabIndex = 5
        Me.TB_M2kom2.TabStop = False
        Me.TB_M2kom2.WordWrap = False
        '
        'TB_M2kom1
        '
        Me.TB_M2kom1.Location = New System.Drawing.Point(86, 24)
        Me.TB_M2kom1.MaxLength = 10
        Me.TB_M2kom1.Name = "TB_M2kom1"
        Me.TB_M2kom1.Size = New System.Drawing.Size(140, 27)
        Me.TB_M2kom1.TabIndex = 4
        Me.TB_M2kom1.TabStop = False
        Me.TB_M2kom1.Text = "搬入場所"
        Me.TB_M2kom1.WordWrap = False
        '
        'CB_M2komf3
        '
        Me.CB_M2komf3.AutoSize = True
        Me.CB_M2komf3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_M2komf3.Location = New System.Drawing.Point(6, 95)
        Me.CB_M2komf3.Name = "CB_M2komf3"
        Me.CB_M2komf3.Size = New System.Drawing.Size(67, 24)
        Me.CB_M2komf3.TabIndex = 3
        Me.CB_M2komf3.TabStop = False
        Me.CB_M2komf3.Text = "項目３"
        Me.CB_M2komf3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_M2komf3.UseVisualStyleBackColor = True
        '
        'CB_M2komf2
        '
        Me.CB_M2komf2.AutoSize = True
        Me.CB_M2komf2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_M2komf2.Location = New System.Drawing.Point(6, 60)
        Me.CB_M2komf2.Name = "CB_M2komf2"
        Me.CB_M2komf2.Size = New System.Drawing.Size(67, 24)
        Me.CB_M2komf2.TabIndex = 2
        Me.CB_M2komf2.TabStop = False
        Me.CB_M2komf2.Text = "項目２"
        Me.CB_M2komf2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_M2komf2.UseVisualStyleBackColor = True
        '
        'CB_M2komf1
        '
        Me.CB_M2komf1.AutoSize = True
        Me.CB_M2komf1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_M2komf1.Checked = True
        Me.CB_M2komf1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_M2komf1.Location = New System.Drawing.Point(6, 25)
        Me.CB_M2komf1.Name = "CB_M2komf1"
        Me.CB_M2komf1.Size = New System.Drawing.Size(67, 24)
        Me.CB_M2komf1.TabIndex = 1
        Me.CB_M2komf1.TabStop = False
        Me.CB_M2komf1.Text = "項目１"
        Me.CB_M2komf1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_M2komf1.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox11)
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Location = New System.Drawing.Point(15, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(245, 325)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "明細書の印字に関する設定"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CB_M2kgf)
        Me.GroupBox11.Controls.Add(Me.CB_M2honf)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 204)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(220, 103)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "単位の表示"
        '
        'CB_M2kgf
        '
        Me.CB_M2kgf.AutoSize = True
        Me.CB_M2kgf.Checked = True
        Me.CB_M2kgf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_M2kgf.Location = New System.Drawing.Point(11, 61)
        Me.CB_M2kgf.Name = "CB_M2kgf"
        Me.CB_M2kgf.Size = New System.Drawing.Size(106, 24)
        Me.CB_M2kgf.TabIndex = 2
        Me.CB_M2kgf.TabStop = False
        Me.CB_M2kgf.Text = "㎏を表示する"
        Me.CB_M2kgf.UseVisualStyleBackColor = True
        '
        'CB_M2honf
        '
        Me.CB_M2honf.AutoSize = True
        Me.CB_M2honf.Checked = True
        Me.CB_M2honf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_M2honf.Location = New System.Drawing.Point(11, 26)
        Me.CB_M2honf.Name = "CB_M2honf"
        Me.CB_M2honf.Size = New System.Drawing.Size(106, 24)
        Me.CB_M2honf.TabIndex = 1
        Me.CB_M2honf.TabStop = False
        Me.CB_M2honf.Text = "本を表示する"
        Me.CB_M2honf.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RB_M2kt)
        Me.GroupBox10.Controls.Add(Me.RB_M2ky)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 115)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(220, 72)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "径の印刷方向"
        '
        'RB_M2kt
        '
        Me.RB_M2kt.AutoSize = True
        Me.RB_M2kt.Location = New System.Drawing.Point(112, 26)
        Me.RB_M2kt.Name = "RB_M2kt"
        Me.RB_M2kt.Size = New System.Drawing.Size(66, 24)
        Me.RB_M2kt.TabIndex = 7
        Me.RB_M2kt.Text = "縦方向"
        Me.RB_M2kt.UseVisualStyleBackColor = True
        '
        'RB_M2ky
        '
        Me.RB_M2ky.AutoSize = True
        Me.RB_M2ky.Checked = True
        Me.RB_M2ky.Location = New System.Drawing.Point(17, 26)
        Me.RB_M2ky.Name = "RB_M2ky"
        Me.RB_M2ky.Size = New System.Drawing.Size(66, 24)
        Me.RB_M2ky.TabIndex = 6
        Me.RB_M2ky.TabStop = True
        Me.RB_M2ky.Text = "横方向"
        Me.RB_M2ky.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TB_M2pagc)
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.CB_M2pagf)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 26)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(220, 82)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "印刷ページ"
        '
        'TB_M2pagc
        '
        Me.TB_M2pagc.Location = New System.Drawing.Point(145, 23)
        Me.TB_M2pagc.MaxLength = 1
        Me.TB_M2pagc.Name = "TB_M2pagc"
        Me.TB_M2pagc.Size = New System.Drawing.Size(33, 27)
        Me.TB_M2pagc.TabIndex = 8
        Me.TB_M2pagc.TabStop = False
        Me.TB_M2pagc.Text = "7"
        Me.TB_M2pagc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_M2pagc.WordWrap = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(126, 20)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "１ページの印刷径数"
        '
        'CB_M2pagf
        '
        Me.CB_M2pagf.AutoSize = True
        Me.CB_M2pagf.Location = New System.Drawing.Point(11, 56)
        Me.CB_M2pagf.Name = "CB_M2pagf"
        Me.CB_M2pagf.Size = New System.Drawing.Size(171, 24)
        Me.CB_M2pagf.TabIndex = 0
        Me.CB_M2pagf.TabStop = False
        Me.CB_M2pagf.Text = "１ページに全て印刷する"
        Me.CB_M2pagf.UseVisualStyleBackColor = True
        Me.CB_M2pagf.Visible = False
        '
        'ButReg
        '
        Me.ButReg.AutoSize = True
        Me.ButReg.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButReg.Location = New System.Drawing.Point(377, 414)
        Me.ButReg.Name = "ButReg"
        Me.ButReg.Size = New System.Drawing.Size(87, 34)
        Me.ButReg.TabIndex = 1
        Me.ButReg.TabStop = False
        Me.ButReg.Text = "登　録"
        Me.ButReg.UseVisualStyleBackColor = True
        '
        'ButCan
        '
        Me.ButCan.AutoSize = True
        Me.ButCan.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButCan.Location = New System.Drawing.Point(478, 414)
        Me.ButCan.Name = "ButCan"
        Me.ButCan.Size = New System.Drawing.Size(100, 34)
        Me.ButCan.TabIndex = 2
        Me.ButCan.TabStop = False
        Me.ButCan.Text = "キャンセル"
        Me.ButCan.UseVisualStyleBackColor = True
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(590, 460)
        Me.Controls.Add(Me.ButCan)
        Me.Controls.Add(Me.ButReg)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "使用環境設定"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GBox_meis.ResumeLayout(False)
        Me.GBox_meis.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
