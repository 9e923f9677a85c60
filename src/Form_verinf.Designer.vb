<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_verinf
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
        Me.BT_OK = New System.Windows.Forms.Button()
        Me.LinkLb1 = New System.Windows.Forms.LinkLabel()
        Me.LB_lst1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BT_OK
        '
        Me.BT_OK.AutoSize = True
        Me.BT_OK.Location = New System.Drawing.Point(262, 141)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(67, 30)
        Me.BT_OK.TabIndex = 0
        Me.BT_OK.Text = "ＯＫ"
        Me.BT_OK.UseVisualStyleBackColor = True
        '
        'LinkLb1
        '
        Me.LinkLb1.AutoSize = True
        Me.LinkLb1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLb1.Location = New System.Drawing.Point(0, 152)
        Me.LinkLb1.Name = "LinkLb1"
        Me.LinkLb1.Size = New System.Drawing.Size(243, 20)
        Me.LinkLb1.TabIndex = 1
        Me.LinkLb1.TabStop = True
        Me.LinkLb1.Text = "http://homepage.example/"
        '
        'LB_lst1
        '
        Me.LB_lst1.AutoSize = True
        Me.LB_lst1.Location = New System.Drawing.Point(12, 9)
        Me.LB_lst1.Name = "LB_lst1"
        Me.LB_lst1.Size = New System.Drawing.Size(51, 20)
        Me.LB_lst1.TabIndex = 2
        Me.LB_lst1.Text = "Label1"
        '
        'Form_verinf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(338, 177)
        Me.Controls.Add(Me.LB_lst1)
        Me.Controls.Add(Me.LinkLb1)
        Me.Controls.Add(Me.BT_OK)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_verinf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バージョン情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BT_OK As System.Windows.Forms.Button
    Friend WithEvents LinkLb1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_lst1 As System.Windows.Forms.Label
End Class
