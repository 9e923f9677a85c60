<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Print1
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
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.BT_Print = New System.Windows.Forms.Button()
        Me.TB_Od1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Od2 = New System.Windows.Forms.TextBox()
        Me.CB_Bunr = New System.Windows.Forms.CheckBox()
        Me.CB_Date = New System.Windows.Forms.CheckBox()
        Me.GB_Date = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_Ddd = New System.Windows.Forms.TextBox()
        Me.TB_Dmm = New System.Windows.Forms.TextBox()
        Me.TB_Dyy = New System.Windows.Forms.TextBox()
        Me.BT_End = New System.Windows.Forms.Button()
        Me.CB_Ptest = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_PLa4 = New System.Windows.Forms.RadioButton()
        Me.RB_PLb5 = New System.Windows.Forms.RadioButton()
        Me.GB_Date.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BT_Print
        '
        Me.BT_Print.AutoSize = True
        Me.BT_Print.Location = New System.Drawing.Point(342, 9)
        Me.BT_Print.Name = "BT_Print"
        Me.BT_Print.Size = New System.Drawing.Size(58, 30)
        Me.BT_Print.TabIndex = 0
        Me.BT_Print.TabStop = False
        Me.BT_Print.Text = "印刷"
        Me.BT_Print.UseVisualStyleBackColor = True
        '
        'TB_Od1
        '
        Me.TB_Od1.Location = New System.Drawing.Point(56, 12)
        Me.TB_Od1.Name = "TB_Od1"
        Me.TB_Od1.Size = New System.Drawing.Size(268, 27)
        Me.TB_Od1.TabIndex = 0
        Me.TB_Od1.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "表示１"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "表示２"
        '
        'TB_Od2
        '
        Me.TB_Od2.Location = New System.Drawing.Point(56, 52)
        Me.TB_Od2.Name = "TB_Od2"
        Me.TB_Od2.Size = New System.Drawing.Size(268, 27)
        Me.TB_Od2.TabIndex = 1
        Me.TB_Od2.WordWrap = False
        '
        'CB_Bunr
        '
        Me.CB_Bunr.AutoSize = True
        Me.CB_Bunr.Location = New System.Drawing.Point(298, 90)
        Me.CB_Bunr.Name = "CB_Bunr"
        Me.CB_Bunr.Size = New System.Drawing.Size(106, 24)
        Me.CB_Bunr.TabIndex = 5
        Me.CB_Bunr.TabStop = False
        Me.CB_Bunr.Text = "分類別で印刷"
        Me.CB_Bunr.UseVisualStyleBackColor = True
        '
        'CB_Date
        '
        Me.CB_Date.AutoSize = True
        Me.CB_Date.Checked = True
        Me.CB_Date.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Date.Location = New System.Drawing.Point(111, 90)
        Me.CB_Date.Name = "CB_Date"
        Me.CB_Date.Size = New System.Drawing.Size(93, 24)
        Me.CB_Date.TabIndex = 6
        Me.CB_Date.TabStop = False
        Me.CB_Date.Text = "日付を印刷"
        Me.CB_Date.UseVisualStyleBackColor = True
        '
        'GB_Date
        '
        Me.GB_Date.Controls.Add(Me.Label5)
        Me.GB_Date.Controls.Add(Me.Label4)
        Me.GB_Date.Controls.Add(Me.Label3)
        Me.GB_Date.Controls.Add(Me.TB_Ddd)
        Me.GB_Date.Controls.Add(Me.TB_Dmm)
        Me.GB_Date.Controls.Add(Me.TB_Dyy)
        Me.GB_Date.Location = New System.Drawing.Point(111, 113)
        Me.GB_Date.Name = "GB_Date"
        Me.GB_Date.Size = New System.Drawing.Size(174, 60)
        Me.GB_Date.TabIndex = 7
        Me.GB_Date.TabStop = False
        Me.GB_Date.Text = "日付"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(146, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "日"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(99, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "月"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "年"
        '
        'TB_Ddd
        '
        Me.TB_Ddd.Location = New System.Drawing.Point(120, 23)
        Me.TB_Ddd.MaxLength = 2
        Me.TB_Ddd.Name = "TB_Ddd"
        Me.TB_Ddd.Size = New System.Drawing.Size(25, 27)
        Me.TB_Ddd.TabIndex = 2
        Me.TB_Ddd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Ddd.WordWrap = False
        '
        'TB_Dmm
        '
        Me.TB_Dmm.Location = New System.Drawing.Point(75, 23)
        Me.TB_Dmm.MaxLength = 2
        Me.TB_Dmm.Name = "TB_Dmm"
        Me.TB_Dmm.Size = New System.Drawing.Size(25, 27)
        Me.TB_Dmm.TabIndex = 1
        Me.TB_Dmm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dmm.WordWrap = False
        '
        'TB_Dyy
        '
        Me.TB_Dyy.Location = New System.Drawing.Point(6, 23)
        Me.TB_Dyy.MaxLength = 4
        Me.TB_Dyy.Name = "TB_Dyy"
        Me.TB_Dyy.Size = New System.Drawing.Size(41, 27)
        Me.TB_Dyy.TabIndex = 0
        Me.TB_Dyy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Dyy.WordWrap = False
        '
        'BT_End
        '
        Me.BT_End.AutoSize = True
        Me.BT_End.Location = New System.Drawing.Point(342, 51)
        Me.BT_End.Name = "BT_End"
        Me.BT_End.Size = New System.Drawing.Size(58, 30)
        Me.BT_End.TabIndex = 8
        Me.BT_End.TabStop = False
        Me.BT_End.Text = "終了"
        Me.BT_End.UseVisualStyleBackColor = True
        '
        'CB_Ptest
        '
        Me.CB_Ptest.AutoSize = True
        Me.CB_Ptest.Location = New System.Drawing.Point(298, 143)
        Me.CB_Ptest.Name = "CB_Ptest"
        Me.CB_Ptest.Size = New System.Drawing.Size(93, 24)
        Me.CB_Ptest.TabIndex = 9
        Me.CB_Ptest.TabStop = False
        Me.CB_Ptest.Text = "テスト印刷"
        Me.CB_Ptest.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_PLb5)
        Me.GroupBox1.Controls.Add(Me.RB_PLa4)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(93, 83)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "用紙の選択"
        '
        'RB_PLa4
        '
        Me.RB_PLa4.AutoSize = True
        Me.RB_PLa4.Checked = True
        Me.RB_PLa4.Location = New System.Drawing.Point(13, 22)
        Me.RB_PLa4.Name = "RB_PLa4"
        Me.RB_PLa4.Size = New System.Drawing.Size(66, 24)
        Me.RB_PLa4.TabIndex = 0
        Me.RB_PLa4.TabStop = True
        Me.RB_PLa4.Text = "Ａ４縦"
        Me.RB_PLa4.UseVisualStyleBackColor = True
        '
        'RB_PLb5
        '
        Me.RB_PLb5.AutoSize = True
        Me.RB_PLb5.Location = New System.Drawing.Point(13, 52)
        Me.RB_PLb5.Name = "RB_PLb5"
        Me.RB_PLb5.Size = New System.Drawing.Size(66, 24)
        Me.RB_PLb5.TabIndex = 1
        Me.RB_PLb5.Text = "Ｂ５横"
        Me.RB_PLb5.UseVisualStyleBackColor = True
        '
        'Form_Print1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(408, 178)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CB_Ptest)
        Me.Controls.Add(Me.BT_End)
        Me.Controls.Add(Me.GB_Date)
        Me.Controls.Add(Me.CB_Date)
        Me.Controls.Add(Me.CB_Bunr)
        Me.Controls.Add(Me.TB_Od2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TB_Od1)
        Me.Controls.Add(Me.BT_Print)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Print1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入力データの印刷"
        Me.GB_Date.ResumeLayout(False)
        Me.GB_Date.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents BT_Print As System.Windows.Forms.Button
    Friend WithEvents TB_Od1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_Od2 As System.Windows.Forms.TextBox
    Friend WithEvents CB_Bunr As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Date As System.Windows.Forms.CheckBox
    Friend WithEvents GB_Date As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_Ddd As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dmm As System.Windows.Forms.TextBox
    Friend WithEvents TB_Dyy As System.Windows.Forms.TextBox
    Friend WithEvents BT_End As System.Windows.Forms.Button
    Friend WithEvents CB_Ptest As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_PLb5 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PLa4 As System.Windows.Forms.RadioButton
End Class
