<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.ChB_kin = New System.Windows.Forms.CheckBox()
        Me.ChB_bin = New System.Windows.Forms.CheckBox()
        Me.TB_ipc = New System.Windows.Forms.TextBox()
        Me.TB_dpoi = New System.Windows.Forms.TextBox()
        Me.TB_kg = New System.Windows.Forms.TextBox()
        Me.TB_kei = New System.Windows.Forms.TextBox()
        Me.TB_siz = New System.Windows.Forms.TextBox()
        Me.TB_hsu = New System.Windows.Forms.TextBox()
        Me.TB_bnf = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_end = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ChB_kin
        '
        Me.ChB_kin.AutoSize = True
        Me.ChB_kin.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChB_kin.Location = New System.Drawing.Point(12, 2)
        Me.ChB_kin.Name = "ChB_kin"
        Me.ChB_kin.Size = New System.Drawing.Size(178, 27)
        Me.ChB_kin.TabIndex = 10
        Me.ChB_kin.TabStop = False
        Me.ChB_kin.Text = "：記号入力(ストップ)"
        Me.ChB_kin.UseVisualStyleBackColor = True
        '
        'ChB_bin
        '
        Me.ChB_bin.AutoSize = True
        Me.ChB_bin.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChB_bin.Location = New System.Drawing.Point(195, 2)
        Me.ChB_bin.Name = "ChB_bin"
        Me.ChB_bin.Size = New System.Drawing.Size(178, 27)
        Me.ChB_bin.TabIndex = 11
        Me.ChB_bin.TabStop = False
        Me.ChB_bin.Text = "：分類入力(ストップ)"
        Me.ChB_bin.UseVisualStyleBackColor = True
        '
        'TB_ipc
        '
        Me.TB_ipc.BackColor = System.Drawing.SystemColors.Window
        Me.TB_ipc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ipc.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_ipc.Location = New System.Drawing.Point(12, 60)
        Me.TB_ipc.MaxLength = 5
        Me.TB_ipc.Name = "TB_ipc"
        Me.TB_ipc.Size = New System.Drawing.Size(55, 31)
        Me.TB_ipc.TabIndex = 12
        Me.TB_ipc.TabStop = False
        Me.TB_ipc.Text = "12345"
        Me.TB_ipc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_ipc.WordWrap = False
        '
        'TB_dpoi
        '
        Me.TB_dpoi.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_dpoi.Location = New System.Drawing.Point(91, 60)
        Me.TB_dpoi.MaxLength = 5
        Me.TB_dpoi.Name = "TB_dpoi"
        Me.TB_dpoi.Size = New System.Drawing.Size(59, 31)
        Me.TB_dpoi.TabIndex = 0
        Me.TB_dpoi.Text = "12345"
        Me.TB_dpoi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_dpoi.WordWrap = False
        '
        'TB_kg
        '
        Me.TB_kg.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_kg.Location = New System.Drawing.Point(166, 60)
        Me.TB_kg.MaxLength = 11
        Me.TB_kg.Name = "TB_kg"
        Me.TB_kg.Size = New System.Drawing.Size(97, 31)
        Me.TB_kg.TabIndex = 1
        Me.TB_kg.Text = "ABCDEFGH"
        Me.TB_kg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_kg.WordWrap = False
        '
        'TB_kei
        '
        Me.TB_kei.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_kei.Location = New System.Drawing.Point(289, 60)
        Me.TB_kei.MaxLength = 5
        Me.TB_kei.Name = "TB_kei"
        Me.TB_kei.Size = New System.Drawing.Size(27, 31)
        Me.TB_kei.TabIndex = 2
        Me.TB_kei.Text = "12"
        Me.TB_kei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_kei.WordWrap = False
        '
        'TB_siz
        '
        Me.TB_siz.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_siz.Location = New System.Drawing.Point(346, 60)
        Me.TB_siz.MaxLength = 5
        Me.TB_siz.Name = "TB_siz"
        Me.TB_siz.Size = New System.Drawing.Size(58, 31)
        Me.TB_siz.TabIndex = 3
        Me.TB_siz.Text = "12345"
        Me.TB_siz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_siz.WordWrap = False
        '
        'TB_hsu
        '
        Me.TB_hsu.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_hsu.Location = New System.Drawing.Point(421, 60)
        Me.TB_hsu.MaxLength = 6
        Me.TB_hsu.Name = "TB_hsu"
        Me.TB_hsu.Size = New System.Drawing.Size(68, 31)
        Me.TB_hsu.TabIndex = 4
        Me.TB_hsu.Text = "123456"
        Me.TB_hsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_hsu.WordWrap = False
        '
        'TB_bnf
        '
        Me.TB_bnf.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_bnf.Location = New System.Drawing.Point(501, 60)
        Me.TB_bnf.MaxLength = 1
        Me.TB_bnf.Name = "TB_bnf"
        Me.TB_bnf.Size = New System.Drawing.Size(15, 31)
        Me.TB_bnf.TabIndex = 5
        Me.TB_bnf.Text = "1"
        Me.TB_bnf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_bnf.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "入力件数　データ位置  　記　　号　　径(D??)　切寸法(㎜)　本  数　分類"
        '
        'Btn_end
        '
        Me.Btn_end.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Btn_end.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_end.ForeColor = System.Drawing.Color.Fuchsia
        Me.Btn_end.Location = New System.Drawing.Point(428, 4)
        Me.Btn_end.Name = "Btn_end"
        Me.Btn_end.Size = New System.Drawing.Size(85, 27)
        Me.Btn_end.TabIndex = 20
        Me.Btn_end.TabStop = False
        Me.Btn_end.Text = "入力終了"
        Me.Btn_end.UseVisualStyleBackColor = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(530, 103)
        Me.Controls.Add(Me.Btn_end)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TB_bnf)
        Me.Controls.Add(Me.TB_hsu)
        Me.Controls.Add(Me.TB_siz)
        Me.Controls.Add(Me.TB_kei)
        Me.Controls.Add(Me.TB_kg)
        Me.Controls.Add(Me.TB_dpoi)
        Me.Controls.Add(Me.TB_ipc)
        Me.Controls.Add(Me.ChB_bin)
        Me.Controls.Add(Me.ChB_kin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "フォーム入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChB_kin As System.Windows.Forms.CheckBox
    Friend WithEvents ChB_bin As System.Windows.Forms.CheckBox
    Friend WithEvents TB_ipc As System.Windows.Forms.TextBox
    Friend WithEvents TB_dpoi As System.Windows.Forms.TextBox
    Friend WithEvents TB_kg As System.Windows.Forms.TextBox
    Friend WithEvents TB_kei As System.Windows.Forms.TextBox
    Friend WithEvents TB_siz As System.Windows.Forms.TextBox
    Friend WithEvents TB_hsu As System.Windows.Forms.TextBox
    Friend WithEvents TB_bnf As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_end As System.Windows.Forms.Button
End Class
