<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MeisMake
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
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGVMeis = New System.Windows.Forms.DataGridView()
        Me.Ckei010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei011 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei020 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei021 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei030 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei031 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei041 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei051 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei061 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei070 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei071 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei080 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei081 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei090 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei091 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei101 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei110 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei111 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei120 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei121 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei130 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei131 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ckei141 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CB_MsKSr = New System.Windows.Forms.CheckBox()
        Me.CB_MsBunr = New System.Windows.Forms.CheckBox()
        Me.BT_MsGo = New System.Windows.Forms.Button()
        Me.COB_Ms = New System.Windows.Forms.ComboBox()
        Me.BT_MsRcal = New System.Windows.Forms.Button()
        Me.BT_MsPrint = New System.Windows.Forms.Button()
        Me.BT_MsEnd = New System.Windows.Forms.Button()
        CType(Me.DGVMeis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGVMeis
        '
        Me.DGVMeis.AllowUserToAddRows = False
        Me.DGVMeis.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVMeis.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVMeis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVMeis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ckei010, Me.Ckei011, Me.Ckei020, Me.Ckei021, Me.Ckei030, Me.Ckei031, Me.Ckei040, Me.Ckei041, Me.Ckei050, Me.Ckei051, Me.Ckei060, Me.Ckei061, Me.Ckei070, Me.Ckei071, Me.Ckei080, Me.Ckei081, Me.Ckei090, Me.Ckei091, Me.Ckei100, Me.Ckei101, Me.Ckei110, Me.Ckei111, Me.Ckei120, Me.Ckei121, Me.Ckei130, Me.Ckei131, Me.Ckei140, Me.Ckei141})
        Me.DGVMeis.Location = New System.Drawing.Point(12, 74)
        Me.DGVMeis.MultiSelect = False
        Me.DGVMeis.Name = "DGVMeis"
        Me.DGVMeis.ReadOnly = True
        Me.DGVMeis.RowTemplate.Height = 21
        Me.DGVMeis.Size = New System.Drawing.Size(710, 471)
        Me.DGVMeis.TabIndex = 0
        '
        'Ckei010
        '
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle84.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle84.NullValue = Nothing
        Me.Ckei010.DefaultCellStyle = DataGridViewCellStyle84
        Me.Ckei010.HeaderText = "集計値"
        Me.Ckei010.Name = "Ckei010"
        Me.Ckei010.ReadOnly = True
        Me.Ckei010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei010.Width = 80
        '
        'Ckei011
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle56.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei011.DefaultCellStyle = DataGridViewCellStyle56
        Me.Ckei011.HeaderText = "調整値"
        Me.Ckei011.Name = "Ckei011"
        Me.Ckei011.ReadOnly = True
        Me.Ckei011.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei011.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei011.Width = 80
        '
        'Ckei020
        '
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle85.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei020.DefaultCellStyle = DataGridViewCellStyle85
        Me.Ckei020.HeaderText = "集計値"
        Me.Ckei020.Name = "Ckei020"
        Me.Ckei020.ReadOnly = True
        Me.Ckei020.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei020.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei020.Width = 80
        '
        'Ckei021
        '
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei021.DefaultCellStyle = DataGridViewCellStyle57
        Me.Ckei021.HeaderText = "調整値"
        Me.Ckei021.Name = "Ckei021"
        Me.Ckei021.ReadOnly = True
        Me.Ckei021.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei021.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei021.Width = 80
        '
        'Ckei030
        '
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle86.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei030.DefaultCellStyle = DataGridViewCellStyle86
        Me.Ckei030.HeaderText = "集計値"
        Me.Ckei030.Name = "Ckei030"
        Me.Ckei030.ReadOnly = True
        Me.Ckei030.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei030.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei030.Width = 80
        '
        'Ckei031
        '
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei031.DefaultCellStyle = DataGridViewCellStyle58
        Me.Ckei031.HeaderText = "調整値"
        Me.Ckei031.Name = "Ckei031"
        Me.Ckei031.ReadOnly = True
        Me.Ckei031.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei031.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei031.Width = 80
        '
        'Ckei040
        '
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle87.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei040.DefaultCellStyle = DataGridViewCellStyle87
        Me.Ckei040.HeaderText = "集計値"
        Me.Ckei040.Name = "Ckei040"
        Me.Ckei040.ReadOnly = True
        Me.Ckei040.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei040.Width = 80
        '
        'Ckei041
        '
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei041.DefaultCellStyle = DataGridViewCellStyle59
        Me.Ckei041.HeaderText = "調整値"
        Me.Ckei041.Name = "Ckei041"
        Me.Ckei041.ReadOnly = True
        Me.Ckei041.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei041.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei041.Width = 80
        '
        'Ckei050
        '
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei050.DefaultCellStyle = DataGridViewCellStyle88
        Me.Ckei050.HeaderText = "集計値"
        Me.Ckei050.Name = "Ckei050"
        Me.Ckei050.ReadOnly = True
        Me.Ckei050.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei050.Width = 80
        '
        'Ckei051
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei051.DefaultCellStyle = DataGridViewCellStyle60
        Me.Ckei051.HeaderText = "調整値"
        Me.Ckei051.Name = "Ckei051"
        Me.Ckei051.ReadOnly = True
        Me.Ckei051.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei051.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei051.Width = 80
        '
        'Ckei060
        '
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle89.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei060.DefaultCellStyle = DataGridViewCellStyle89
        Me.Ckei060.HeaderText = "集計値"
        Me.Ckei060.Name = "Ckei060"
        Me.Ckei060.ReadOnly = True
        Me.Ckei060.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei060.Width = 80
        '
        'Ckei061
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei061.DefaultCellStyle = DataGridViewCellStyle61
        Me.Ckei061.HeaderText = "調整値"
        Me.Ckei061.Name = "Ckei061"
        Me.Ckei061.ReadOnly = True
        Me.Ckei061.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei061.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei061.Width = 80
        '
        'Ckei070
        '
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle90.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei070.DefaultCellStyle = DataGridViewCellStyle90
        Me.Ckei070.HeaderText = "集計値"
        Me.Ckei070.Name = "Ckei070"
        Me.Ckei070.ReadOnly = True
        Me.Ckei070.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei070.Width = 80
        '
        'Ckei071
        '
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle91.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei071.DefaultCellStyle = DataGridViewCellStyle91
        Me.Ckei071.HeaderText = "調整値"
        Me.Ckei071.Name = "Ckei071"
        Me.Ckei071.ReadOnly = True
        Me.Ckei071.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei071.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei071.Width = 80
        '
        'Ckei080
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei080.DefaultCellStyle = DataGridViewCellStyle63
        Me.Ckei080.HeaderText = "集計値"
        Me.Ckei080.Name = "Ckei080"
        Me.Ckei080.ReadOnly = True
        Me.Ckei080.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei080.Width = 80
        '
        'Ckei081
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei081.DefaultCellStyle = DataGridViewCellStyle65
        Me.Ckei081.HeaderText = "調整値"
        Me.Ckei081.Name = "Ckei081"
        Me.Ckei081.ReadOnly = True
        Me.Ckei081.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei081.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei081.Width = 80
        '
        'Ckei090
        '
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei090.DefaultCellStyle = DataGridViewCellStyle67
        Me.Ckei090.HeaderText = "集計値"
        Me.Ckei090.Name = "Ckei090"
        Me.Ckei090.ReadOnly = True
        Me.Ckei090.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei090.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei090.Width = 80
        '
        'Ckei091
        '
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle69.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei091.DefaultCellStyle = DataGridViewCellStyle69
        Me.Ckei091.HeaderText = "調整値"
        Me.Ckei091.Name = "Ckei091"
        Me.Ckei091.ReadOnly = True
        Me.Ckei091.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei091.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei091.Width = 80
        '
        'Ckei100
        '
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei100.DefaultCellStyle = DataGridViewCellStyle71
        Me.Ckei100.HeaderText = "集計値"
        Me.Ckei100.Name = "Ckei100"
        Me.Ckei100.ReadOnly = True
        Me.Ckei100.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei100.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei100.Width = 80
        '
        'Ckei101
        '
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei101.DefaultCellStyle = DataGridViewCellStyle73
        Me.Ckei101.HeaderText = "調整値"
        Me.Ckei101.Name = "Ckei101"
        Me.Ckei101.ReadOnly = True
        Me.Ckei101.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei101.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei101.Width = 80
        '
        'Ckei110
        '
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei110.DefaultCellStyle = DataGridViewCellStyle75
        Me.Ckei110.HeaderText = "集計値"
        Me.Ckei110.Name = "Ckei110"
        Me.Ckei110.ReadOnly = True
        Me.Ckei110.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei110.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei110.Width = 80
        '
        'Ckei111
        '
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei111.DefaultCellStyle = DataGridViewCellStyle77
        Me.Ckei111.HeaderText = "調整値"
        Me.Ckei111.Name = "Ckei111"
        Me.Ckei111.ReadOnly = True
        Me.Ckei111.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei111.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei111.Width = 80
        '
        'Ckei120
        '
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle79.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei120.DefaultCellStyle = DataGridViewCellStyle79
        Me.Ckei120.HeaderText = "集計値"
        Me.Ckei120.Name = "Ckei120"
        Me.Ckei120.ReadOnly = True
        Me.Ckei120.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei120.Width = 80
        '
        'Ckei121
        '
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle81.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei121.DefaultCellStyle = DataGridViewCellStyle81
        Me.Ckei121.HeaderText = "調整値"
        Me.Ckei121.Name = "Ckei121"
        Me.Ckei121.ReadOnly = True
        Me.Ckei121.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei121.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei121.Width = 80
        '
        'Ckei130
        '
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle83.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei130.DefaultCellStyle = DataGridViewCellStyle83
        Me.Ckei130.HeaderText = "集計値"
        Me.Ckei130.Name = "Ckei130"
        Me.Ckei130.ReadOnly = True
        Me.Ckei130.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei130.Width = 80
        '
        'Ckei131
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei131.DefaultCellStyle = DataGridViewCellStyle62
        Me.Ckei131.HeaderText = "調整値"
        Me.Ckei131.Name = "Ckei131"
        Me.Ckei131.ReadOnly = True
        Me.Ckei131.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei131.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei131.Width = 80
        '
        'Ckei140
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei140.DefaultCellStyle = DataGridViewCellStyle64
        Me.Ckei140.HeaderText = "集計値"
        Me.Ckei140.Name = "Ckei140"
        Me.Ckei140.ReadOnly = True
        Me.Ckei140.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei140.Width = 80
        '
        'Ckei141
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckei141.DefaultCellStyle = DataGridViewCellStyle66
        Me.Ckei141.HeaderText = "調整値"
        Me.Ckei141.Name = "Ckei141"
        Me.Ckei141.ReadOnly = True
        Me.Ckei141.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ckei141.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ckei141.Width = 80
        '
        'CB_MsKSr
        '
        Me.CB_MsKSr.AutoSize = True
        Me.CB_MsKSr.Location = New System.Drawing.Point(12, 5)
        Me.CB_MsKSr.Name = "CB_MsKSr"
        Me.CB_MsKSr.Size = New System.Drawing.Size(197, 24)
        Me.CB_MsKSr.TabIndex = 1
        Me.CB_MsKSr.TabStop = False
        Me.CB_MsKSr.Text = "同一径とサイズで再集計する"
        Me.CB_MsKSr.UseVisualStyleBackColor = True
        '
        'CB_MsBunr
        '
        Me.CB_MsBunr.AutoSize = True
        Me.CB_MsBunr.Location = New System.Drawing.Point(12, 36)
        Me.CB_MsBunr.Name = "CB_MsBunr"
        Me.CB_MsBunr.Size = New System.Drawing.Size(119, 24)
        Me.CB_MsBunr.TabIndex = 2
        Me.CB_MsBunr.TabStop = False
        Me.CB_MsBunr.Text = "分類集計を行う"
        Me.CB_MsBunr.UseVisualStyleBackColor = True
        '
        'BT_MsGo
        '
        Me.BT_MsGo.AutoSize = True
        Me.BT_MsGo.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_MsGo.Location = New System.Drawing.Point(206, 25)
        Me.BT_MsGo.Name = "BT_MsGo"
        Me.BT_MsGo.Size = New System.Drawing.Size(65, 33)
        Me.BT_MsGo.TabIndex = 3
        Me.BT_MsGo.Text = "作成"
        Me.BT_MsGo.UseVisualStyleBackColor = True
        '
        'COB_Ms
        '
        Me.COB_Ms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COB_Ms.Enabled = False
        Me.COB_Ms.FormattingEnabled = True
        Me.COB_Ms.Location = New System.Drawing.Point(281, 29)
        Me.COB_Ms.Name = "COB_Ms"
        Me.COB_Ms.Size = New System.Drawing.Size(190, 28)
        Me.COB_Ms.TabIndex = 4
        Me.COB_Ms.TabStop = False
        '
        'BT_MsRcal
        '
        Me.BT_MsRcal.AutoSize = True
        Me.BT_MsRcal.Enabled = False
        Me.BT_MsRcal.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_MsRcal.Location = New System.Drawing.Point(487, 25)
        Me.BT_MsRcal.Name = "BT_MsRcal"
        Me.BT_MsRcal.Size = New System.Drawing.Size(95, 33)
        Me.BT_MsRcal.TabIndex = 5
        Me.BT_MsRcal.Text = "調整計算"
        Me.BT_MsRcal.UseVisualStyleBackColor = True
        '
        'BT_MsPrint
        '
        Me.BT_MsPrint.AutoSize = True
        Me.BT_MsPrint.Enabled = False
        Me.BT_MsPrint.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_MsPrint.Location = New System.Drawing.Point(597, 25)
        Me.BT_MsPrint.Name = "BT_MsPrint"
        Me.BT_MsPrint.Size = New System.Drawing.Size(65, 33)
        Me.BT_MsPrint.TabIndex = 6
        Me.BT_MsPrint.Text = "印刷"
        Me.BT_MsPrint.UseVisualStyleBackColor = True
        '
        'BT_MsEnd
        '
        Me.BT_MsEnd.AutoSize = True
        Me.BT_MsEnd.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_MsEnd.Location = New System.Drawing.Point(676, 25)
        Me.BT_MsEnd.Name = "BT_MsEnd"
        Me.BT_MsEnd.Size = New System.Drawing.Size(65, 33)
        Me.BT_MsEnd.TabIndex = 7
        Me.BT_MsEnd.Text = "終了"
        Me.BT_MsEnd.UseVisualStyleBackColor = True
        '
        'Form_MeisMake
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(762, 556)
        Me.Controls.Add(Me.BT_MsEnd)
        Me.Controls.Add(Me.BT_MsPrint)
        Me.Controls.Add(Me.BT_MsRcal)
        Me.Controls.Add(Me.COB_Ms)
        Me.Controls.Add(Me.BT_MsGo)
        Me.Controls.Add(Me.CB_MsBunr)
        Me.Controls.Add(Me.CB_MsKSr)
        Me.Controls.Add(Me.DGVMeis)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_MeisMake"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "明細書作成"
        CType(Me.DGVMeis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGVMeis As System.Windows.Forms.DataGridView
    Friend WithEvents CB_MsKSr As System.Windows.Forms.CheckBox
    Friend WithEvents CB_MsBunr As System.Windows.Forms.CheckBox
    Friend WithEvents BT_MsGo As System.Windows.Forms.Button
    Friend WithEvents COB_Ms As System.Windows.Forms.ComboBox
    Friend WithEvents BT_MsRcal As System.Windows.Forms.Button
    Friend WithEvents BT_MsPrint As System.Windows.Forms.Button
    Friend WithEvents BT_MsEnd As System.Windows.Forms.Button
    Friend WithEvents Ckei010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei011 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei020 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei021 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei030 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei031 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei041 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei050 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei051 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei061 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei071 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei081 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei090 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei091 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei101 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei110 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei111 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei120 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei121 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei131 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ckei141 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
