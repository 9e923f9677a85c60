<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Jkeisan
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
        Me.CB_Jkeisf = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_JK_soj = New System.Windows.Forms.TextBox()
        Me.TB_JK_jtj = New System.Windows.Forms.TextBox()
        Me.BT_keis = New System.Windows.Forms.Button()
        Me.BT_end = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CB_Jkeisf
        '
        Me.CB_Jkeisf.AutoSize = True
        Me.CB_Jkeisf.Location = New System.Drawing.Point(12, 12)
        Me.CB_Jkeisf.Name = "CB_Jkeisf"
        Me.CB_Jkeisf.Size = New System.Drawing.Size(197, 24)
        Me.CB_Jkeisf.TabIndex = 0
        Me.CB_Jkeisf.TabStop = False
        Me.CB_Jkeisf.Text = "同一径とサイズで再集計する"
        Me.CB_Jkeisf.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "総重量"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "実重量"
        '
        'TB_JK_soj
        '
        Me.TB_JK_soj.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_JK_soj.Location = New System.Drawing.Point(75, 50)
        Me.TB_JK_soj.MaxLength = 18
        Me.TB_JK_soj.Name = "TB_JK_soj"
        Me.TB_JK_soj.ReadOnly = True
        Me.TB_JK_soj.Size = New System.Drawing.Size(195, 31)
        Me.TB_JK_soj.TabIndex = 3
        Me.TB_JK_soj.TabStop = False
        Me.TB_JK_soj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_JK_soj.WordWrap = False
        '
        'TB_JK_jtj
        '
        Me.TB_JK_jtj.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_JK_jtj.Location = New System.Drawing.Point(75, 94)
        Me.TB_JK_jtj.MaxLength = 18
        Me.TB_JK_jtj.Name = "TB_JK_jtj"
        Me.TB_JK_jtj.ReadOnly = True
        Me.TB_JK_jtj.Size = New System.Drawing.Size(195, 31)
        Me.TB_JK_jtj.TabIndex = 4
        Me.TB_JK_jtj.TabStop = False
        Me.TB_JK_jtj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_JK_jtj.WordWrap = False
        '
        'BT_keis
        '
        Me.BT_keis.AutoSize = True
        Me.BT_keis.Location = New System.Drawing.Point(287, 23)
        Me.BT_keis.Name = "BT_keis"
        Me.BT_keis.Size = New System.Drawing.Size(75, 30)
        Me.BT_keis.TabIndex = 0
        Me.BT_keis.Text = "計　算"
        Me.BT_keis.UseVisualStyleBackColor = True
        '
        'BT_end
        '
        Me.BT_end.AutoSize = True
        Me.BT_end.Location = New System.Drawing.Point(287, 91)
        Me.BT_end.Name = "BT_end"
        Me.BT_end.Size = New System.Drawing.Size(75, 30)
        Me.BT_end.TabIndex = 5
        Me.BT_end.Text = "終　了"
        Me.BT_end.UseVisualStyleBackColor = True
        '
        'Form_Jkeisan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(378, 134)
        Me.Controls.Add(Me.BT_end)
        Me.Controls.Add(Me.BT_keis)
        Me.Controls.Add(Me.TB_JK_jtj)
        Me.Controls.Add(Me.TB_JK_soj)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CB_Jkeisf)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Jkeisan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "重量計算"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CB_Jkeisf As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_JK_soj As System.Windows.Forms.TextBox
    Friend WithEvents TB_JK_jtj As System.Windows.Forms.TextBox
    Friend WithEvents BT_keis As System.Windows.Forms.Button
    Friend WithEvents BT_end As System.Windows.Forms.Button
End Class
