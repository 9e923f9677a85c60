<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KAjast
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GB_Sselect = New System.Windows.Forms.GroupBox()
        Me.BT_KEnd = New System.Windows.Forms.Button()
        Me.BT_KGo = New System.Windows.Forms.Button()
        Me.TB_SKei = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RB_S5 = New System.Windows.Forms.RadioButton()
        Me.RB_S4 = New System.Windows.Forms.RadioButton()
        Me.RB_S3 = New System.Windows.Forms.RadioButton()
        Me.RB_S2 = New System.Windows.Forms.RadioButton()
        Me.RB_S1 = New System.Windows.Forms.RadioButton()
        Me.GB_AllKei = New System.Windows.Forms.GroupBox()
        Me.BT_AKEnd = New System.Windows.Forms.Button()
        Me.BT_AKGo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_Pars = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_AKei = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GB_Siz = New System.Windows.Forms.GroupBox()
        Me.BT_KsaRset = New System.Windows.Forms.Button()
        Me.BT_KsaEnd = New System.Windows.Forms.Button()
        Me.BT_KsaSet = New System.Windows.Forms.Button()
        Me.DGVAjust = New System.Windows.Forms.DataGridView()
        Me.Corig = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cchg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cinp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GB_Sselect.SuspendLayout()
        Me.GB_AllKei.SuspendLayout()
        Me.GB_Siz.SuspendLayout()
        CType(Me.DGVAjust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GB_Sselect
        '
        Me.GB_Sselect.Controls.Add(Me.BT_KEnd)
        Me.GB_Sselect.Controls.Add(Me.BT_KGo)
        Me.GB_Sselect.Controls.Add(Me.TB_SKei)
        Me.GB_Sselect.Controls.Add(Me.Label1)
        Me.GB_Sselect.Controls.Add(Me.RB_S5)
        Me.GB_Sselect.Controls.Add(Me.RB_S4)
        Me.GB_Sselect.Controls.Add(Me.RB_S3)
        Me.GB_Sselect.Controls.Add(Me.RB_S2)
        Me.GB_Sselect.Controls.Add(Me.RB_S1)
        Me.GB_Sselect.Location = New System.Drawing.Point(7, 8)
        Me.GB_Sselect.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GB_Sselect.Name = "GB_Sselect"
        Me.GB_Sselect.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GB_Sselect.Size = New System.Drawing.Size(142, 264)
        Me.GB_Sselect.TabIndex = 0
        Me.GB_Sselect.TabStop = False
        Me.GB_Sselect.Text = "処理の選択"
        '
        'BT_KEnd
        '
        Me.BT_KEnd.AutoSize = True
        Me.BT_KEnd.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_KEnd.Location = New System.Drawing.Point(82, 220)
        Me.BT_KEnd.Name = "BT_KEnd"
        Me.BT_KEnd.Size = New System.Drawing.Size(45, 30)
        Me.BT_KEnd.TabIndex = 8
        Me.BT_KEnd.TabStop = False
        Me.BT_KEnd.Text = "終了"
        Me.BT_KEnd.UseVisualStyleBackColor = True
        '
        'BT_KGo
        '
        Me.BT_KGo.AutoSize = True
        Me.BT_KGo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_KGo.Location = New System.Drawing.Point(16, 220)
        Me.BT_KGo.Name = "BT_KGo"
        Me.BT_KGo.Size = New System.Drawing.Size(45, 30)
        Me.BT_KGo.TabIndex = 7
        Me.BT_KGo.TabStop = False
        Me.BT_KGo.Text = "実行"
        Me.BT_KGo.UseVisualStyleBackColor = True
        '
        'TB_SKei
        '
        Me.TB_SKei.Location = New System.Drawing.Point(75, 179)
        Me.TB_SKei.MaxLength = 2
        Me.TB_SKei.Name = "TB_SKei"
        Me.TB_SKei.Size = New System.Drawing.Size(26, 25)
        Me.TB_SKei.TabIndex = 6
        Me.TB_SKei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_SKei.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "径(Ｄ)"
        '
        'RB_S5
        '
        Me.RB_S5.AutoSize = True
        Me.RB_S5.Location = New System.Drawing.Point(19, 146)
        Me.RB_S5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_S5.Name = "RB_S5"
        Me.RB_S5.Size = New System.Drawing.Size(108, 22)
        Me.RB_S5.TabIndex = 4
        Me.RB_S5.Text = "径サイズ毎(算)"
        Me.RB_S5.UseVisualStyleBackColor = True
        '
        'RB_S4
        '
        Me.RB_S4.AutoSize = True
        Me.RB_S4.Location = New System.Drawing.Point(19, 116)
        Me.RB_S4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_S4.Name = "RB_S4"
        Me.RB_S4.Size = New System.Drawing.Size(108, 22)
        Me.RB_S4.TabIndex = 3
        Me.RB_S4.Text = "径サイズ毎(本)"
        Me.RB_S4.UseVisualStyleBackColor = True
        '
        'RB_S3
        '
        Me.RB_S3.AutoSize = True
        Me.RB_S3.Location = New System.Drawing.Point(19, 86)
        Me.RB_S3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_S3.Name = "RB_S3"
        Me.RB_S3.Size = New System.Drawing.Size(108, 22)
        Me.RB_S3.TabIndex = 2
        Me.RB_S3.Text = "径サイズ毎(％)"
        Me.RB_S3.UseVisualStyleBackColor = True
        '
        'RB_S2
        '
        Me.RB_S2.AutoSize = True
        Me.RB_S2.Location = New System.Drawing.Point(19, 56)
        Me.RB_S2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_S2.Name = "RB_S2"
        Me.RB_S2.Size = New System.Drawing.Size(96, 22)
        Me.RB_S2.TabIndex = 1
        Me.RB_S2.Text = "径別(％)指定"
        Me.RB_S2.UseVisualStyleBackColor = True
        '
        'RB_S1
        '
        Me.RB_S1.AutoSize = True
        Me.RB_S1.Location = New System.Drawing.Point(19, 26)
        Me.RB_S1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RB_S1.Name = "RB_S1"
        Me.RB_S1.Size = New System.Drawing.Size(96, 22)
        Me.RB_S1.TabIndex = 0
        Me.RB_S1.Text = "一括(％)指定"
        Me.RB_S1.UseVisualStyleBackColor = True
        '
        'GB_AllKei
        '
        Me.GB_AllKei.Controls.Add(Me.BT_AKEnd)
        Me.GB_AllKei.Controls.Add(Me.BT_AKGo)
        Me.GB_AllKei.Controls.Add(Me.Label4)
        Me.GB_AllKei.Controls.Add(Me.TB_Pars)
        Me.GB_AllKei.Controls.Add(Me.Label3)
        Me.GB_AllKei.Controls.Add(Me.TB_AKei)
        Me.GB_AllKei.Controls.Add(Me.Label2)
        Me.GB_AllKei.Enabled = False
        Me.GB_AllKei.Location = New System.Drawing.Point(7, 290)
        Me.GB_AllKei.Name = "GB_AllKei"
        Me.GB_AllKei.Size = New System.Drawing.Size(142, 136)
        Me.GB_AllKei.TabIndex = 1
        Me.GB_AllKei.TabStop = False
        Me.GB_AllKei.Text = "一括/径別(％)指定"
        '
        'BT_AKEnd
        '
        Me.BT_AKEnd.AutoSize = True
        Me.BT_AKEnd.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_AKEnd.Location = New System.Drawing.Point(82, 94)
        Me.BT_AKEnd.Name = "BT_AKEnd"
        Me.BT_AKEnd.Size = New System.Drawing.Size(45, 30)
        Me.BT_AKEnd.TabIndex = 13
        Me.BT_AKEnd.TabStop = False
        Me.BT_AKEnd.Text = "終了"
        Me.BT_AKEnd.UseVisualStyleBackColor = True
        '
        'BT_AKGo
        '
        Me.BT_AKGo.AutoSize = True
        Me.BT_AKGo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_AKGo.Location = New System.Drawing.Point(16, 94)
        Me.BT_AKGo.Name = "BT_AKGo"
        Me.BT_AKGo.Size = New System.Drawing.Size(45, 30)
        Me.BT_AKGo.TabIndex = 12
        Me.BT_AKGo.TabStop = False
        Me.BT_AKGo.Text = "実行"
        Me.BT_AKGo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "％"
        '
        'TB_Pars
        '
        Me.TB_Pars.Location = New System.Drawing.Point(74, 59)
        Me.TB_Pars.MaxLength = 3
        Me.TB_Pars.Name = "TB_Pars"
        Me.TB_Pars.Size = New System.Drawing.Size(35, 25)
        Me.TB_Pars.TabIndex = 10
        Me.TB_Pars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_Pars.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "変更値"
        '
        'TB_AKei
        '
        Me.TB_AKei.Location = New System.Drawing.Point(74, 28)
        Me.TB_AKei.MaxLength = 2
        Me.TB_AKei.Name = "TB_AKei"
        Me.TB_AKei.Size = New System.Drawing.Size(26, 25)
        Me.TB_AKei.TabIndex = 8
        Me.TB_AKei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_AKei.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "径(Ｄ)"
        '
        'GB_Siz
        '
        Me.GB_Siz.Controls.Add(Me.BT_KsaRset)
        Me.GB_Siz.Controls.Add(Me.BT_KsaEnd)
        Me.GB_Siz.Controls.Add(Me.BT_KsaSet)
        Me.GB_Siz.Controls.Add(Me.DGVAjust)
        Me.GB_Siz.Enabled = False
        Me.GB_Siz.Location = New System.Drawing.Point(170, 8)
        Me.GB_Siz.Name = "GB_Siz"
        Me.GB_Siz.Size = New System.Drawing.Size(296, 484)
        Me.GB_Siz.TabIndex = 2
        Me.GB_Siz.TabStop = False
        Me.GB_Siz.Text = "サイズ毎の調整"
        '
        'BT_KsaRset
        '
        Me.BT_KsaRset.AutoSize = True
        Me.BT_KsaRset.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_KsaRset.Location = New System.Drawing.Point(149, 441)
        Me.BT_KsaRset.Name = "BT_KsaRset"
        Me.BT_KsaRset.Size = New System.Drawing.Size(71, 30)
        Me.BT_KsaRset.TabIndex = 11
        Me.BT_KsaRset.TabStop = False
        Me.BT_KsaRset.Text = "リセット"
        Me.BT_KsaRset.UseVisualStyleBackColor = True
        '
        'BT_KsaEnd
        '
        Me.BT_KsaEnd.AutoSize = True
        Me.BT_KsaEnd.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_KsaEnd.Location = New System.Drawing.Point(239, 441)
        Me.BT_KsaEnd.Name = "BT_KsaEnd"
        Me.BT_KsaEnd.Size = New System.Drawing.Size(45, 30)
        Me.BT_KsaEnd.TabIndex = 10
        Me.BT_KsaEnd.TabStop = False
        Me.BT_KsaEnd.Text = "終了"
        Me.BT_KsaEnd.UseVisualStyleBackColor = True
        '
        'BT_KsaSet
        '
        Me.BT_KsaSet.AutoSize = True
        Me.BT_KsaSet.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_KsaSet.Location = New System.Drawing.Point(86, 441)
        Me.BT_KsaSet.Name = "BT_KsaSet"
        Me.BT_KsaSet.Size = New System.Drawing.Size(45, 30)
        Me.BT_KsaSet.TabIndex = 9
        Me.BT_KsaSet.TabStop = False
        Me.BT_KsaSet.Text = "適用"
        Me.BT_KsaSet.UseVisualStyleBackColor = True
        '
        'DGVAjust
        '
        Me.DGVAjust.AllowUserToAddRows = False
        Me.DGVAjust.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVAjust.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVAjust.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVAjust.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Corig, Me.Cchg, Me.Cinp})
        Me.DGVAjust.Location = New System.Drawing.Point(8, 24)
        Me.DGVAjust.MultiSelect = False
        Me.DGVAjust.Name = "DGVAjust"
        Me.DGVAjust.RowTemplate.Height = 21
        Me.DGVAjust.Size = New System.Drawing.Size(277, 403)
        Me.DGVAjust.TabIndex = 0
        '
        'Corig
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Corig.DefaultCellStyle = DataGridViewCellStyle2
        Me.Corig.FillWeight = 70.0!
        Me.Corig.Frozen = True
        Me.Corig.HeaderText = "集計値"
        Me.Corig.MinimumWidth = 70
        Me.Corig.Name = "Corig"
        Me.Corig.ReadOnly = True
        Me.Corig.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Corig.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Corig.Width = 70
        '
        'Cchg
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cchg.DefaultCellStyle = DataGridViewCellStyle3
        Me.Cchg.FillWeight = 70.0!
        Me.Cchg.Frozen = True
        Me.Cchg.HeaderText = "変更値"
        Me.Cchg.MinimumWidth = 70
        Me.Cchg.Name = "Cchg"
        Me.Cchg.ReadOnly = True
        Me.Cchg.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cchg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cchg.Width = 70
        '
        'Cinp
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cinp.DefaultCellStyle = DataGridViewCellStyle4
        Me.Cinp.FillWeight = 70.0!
        Me.Cinp.HeaderText = "調　整"
        Me.Cinp.MaxInputLength = 7
        Me.Cinp.MinimumWidth = 70
        Me.Cinp.Name = "Cinp"
        Me.Cinp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cinp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cinp.Width = 70
        '
        'Form_KAjast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = If(US_Mono, System.Windows.Forms.AutoScaleMode.None, System.Windows.Forms.AutoScaleMode.Font)
        Me.ClientSize = New System.Drawing.Size(473, 499)
        Me.Controls.Add(Me.GB_Siz)
        Me.Controls.Add(Me.GB_AllKei)
        Me.Controls.Add(Me.GB_Sselect)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_KAjast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "計算調整"
        Me.GB_Sselect.ResumeLayout(False)
        Me.GB_Sselect.PerformLayout()
        Me.GB_AllKei.ResumeLayout(False)
        Me.GB_AllKei.PerformLayout()
        Me.GB_Siz.ResumeLayout(False)
        Me.GB_Siz.PerformLayout()
        CType(Me.DGVAjust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Sselect As System.Windows.Forms.GroupBox
    Friend WithEvents BT_KEnd As System.Windows.Forms.Button
    Friend WithEvents BT_KGo As System.Windows.Forms.Button
    Friend WithEvents TB_SKei As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RB_S5 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_S4 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_S3 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_S2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB_S1 As System.Windows.Forms.RadioButton
    Friend WithEvents GB_AllKei As System.Windows.Forms.GroupBox
    Friend WithEvents BT_AKEnd As System.Windows.Forms.Button
    Friend WithEvents BT_AKGo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_Pars As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_AKei As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GB_Siz As System.Windows.Forms.GroupBox
    Friend WithEvents DGVAjust As System.Windows.Forms.DataGridView
    Friend WithEvents BT_KsaRset As System.Windows.Forms.Button
    Friend WithEvents BT_KsaEnd As System.Windows.Forms.Button
    Friend WithEvents BT_KsaSet As System.Windows.Forms.Button
    Friend WithEvents Corig As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cchg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cinp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
