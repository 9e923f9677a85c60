<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Ureg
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LB_Ureg = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_UsID = New System.Windows.Forms.TextBox()
        Me.TB_UsPsw = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BT_UsReg = New System.Windows.Forms.Button()
        Me.BT_UsCls = New System.Windows.Forms.Button()
        Me.LinkLb1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "現在この「鉄筋名人（切寸集計.net版）は、"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(536, 72)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "正式版として御使用するには、Ｕｇａｔｅホームページにて「購入手続」を行う必要があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "購入手続に於いては、下記ユーザーＩＤを連絡する必要があり、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "手続き完了後に送られるパスワードを下記パスワード欄に入力して、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "［登録］をクリックすることで試用版が解除され、正式版として利用できます。"
        '
        'LB_Ureg
        '
        Me.LB_Ureg.AutoSize = True
        Me.LB_Ureg.ForeColor = System.Drawing.Color.Yellow
        Me.LB_Ureg.Location = New System.Drawing.Point(252, 9)
        Me.LB_Ureg.Name = "LB_Ureg"
        Me.LB_Ureg.Size = New System.Drawing.Size(116, 18)
        Me.LB_Ureg.TabIndex = 2
        Me.LB_Ureg.Text = "試用版の状態です。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label3.Location = New System.Drawing.Point(11, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "ユーザーＩＤ ："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label4.Location = New System.Drawing.Point(11, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "パスワード　 ："
        '
        'TB_UsID
        '
        Me.TB_UsID.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TB_UsID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_UsID.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_UsID.ForeColor = System.Drawing.SystemColors.Window
        Me.TB_UsID.Location = New System.Drawing.Point(137, 107)
        Me.TB_UsID.Name = "TB_UsID"
        Me.TB_UsID.Size = New System.Drawing.Size(142, 29)
        Me.TB_UsID.TabIndex = 5
        Me.TB_UsID.TabStop = False
        Me.TB_UsID.WordWrap = False
        '
        'TB_UsPsw
        '
        Me.TB_UsPsw.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_UsPsw.Location = New System.Drawing.Point(135, 141)
        Me.TB_UsPsw.Name = "TB_UsPsw"
        Me.TB_UsPsw.Size = New System.Drawing.Size(165, 30)
        Me.TB_UsPsw.TabIndex = 6
        Me.TB_UsPsw.TabStop = False
        Me.TB_UsPsw.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label5.Location = New System.Drawing.Point(444, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "© 2015 cynotix"
        '
        'BT_UsReg
        '
        Me.BT_UsReg.AutoSize = True
        Me.BT_UsReg.BackColor = System.Drawing.SystemColors.Control
        Me.BT_UsReg.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_UsReg.Location = New System.Drawing.Point(329, 142)
        Me.BT_UsReg.Name = "BT_UsReg"
        Me.BT_UsReg.Size = New System.Drawing.Size(67, 33)
        Me.BT_UsReg.TabIndex = 8
        Me.BT_UsReg.TabStop = False
        Me.BT_UsReg.Text = "登　録"
        Me.BT_UsReg.UseVisualStyleBackColor = True
        '
        'BT_UsCls
        '
        Me.BT_UsCls.AutoSize = True
        Me.BT_UsCls.BackColor = System.Drawing.SystemColors.Control
        Me.BT_UsCls.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_UsCls.Location = New System.Drawing.Point(416, 142)
        Me.BT_UsCls.Name = "BT_UsCls"
        Me.BT_UsCls.Size = New System.Drawing.Size(67, 33)
        Me.BT_UsCls.TabIndex = 9
        Me.BT_UsCls.TabStop = False
        Me.BT_UsCls.Text = "閉じる"
        Me.BT_UsCls.UseVisualStyleBackColor = True
        '
        'LinkLb1
        '
        Me.LinkLb1.AutoSize = True
        Me.LinkLb1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LinkLb1.Location = New System.Drawing.Point(12, 182)
        Me.LinkLb1.Name = "LinkLb1"
        Me.LinkLb1.Size = New System.Drawing.Size(218, 18)
        Me.LinkLb1.TabIndex = 10
        Me.LinkLb1.TabStop = True
        Me.LinkLb1.Text = "http://homepage3.nifty.com/alvilor/"
        Me.LinkLb1.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '
        'Form_Ureg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(553, 209)
        Me.Controls.Add(Me.LinkLb1)
        Me.Controls.Add(Me.BT_UsCls)
        Me.Controls.Add(Me.BT_UsReg)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TB_UsPsw)
        Me.Controls.Add(Me.TB_UsID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LB_Ureg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Form_Ureg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ユーザー登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LB_Ureg As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_UsID As System.Windows.Forms.TextBox
    Friend WithEvents TB_UsPsw As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BT_UsReg As System.Windows.Forms.Button
    Friend WithEvents BT_UsCls As System.Windows.Forms.Button
    Friend WithEvents LinkLb1 As System.Windows.Forms.LinkLabel
End Class
