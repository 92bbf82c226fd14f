<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm面指定矢印
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim lbl文字サイズ As System.Windows.Forms.Label
        Dim lbl矢印長さ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm面指定矢印))
        Me.lbl矢印種類 = New System.Windows.Forms.Label
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl矢印サイズ = New System.Windows.Forms.Label
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox
        Me.lbl上文字 = New System.Windows.Forms.Label
        Me.txt上文字 = New System.Windows.Forms.TextBox
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl上距離 = New System.Windows.Forms.Label
        Me.txt上距離 = New System.Windows.Forms.TextBox
        Me.lbl下距離 = New System.Windows.Forms.Label
        Me.txt下距離 = New System.Windows.Forms.TextBox
        Me.txt矢印長さ = New System.Windows.Forms.TextBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.grp出力方向 = New System.Windows.Forms.GroupBox
        Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton
        Me.grp作図数 = New System.Windows.Forms.GroupBox
        Me.rdo作図数_2 = New System.Windows.Forms.RadioButton
        Me.rdo作図数_1 = New System.Windows.Forms.RadioButton
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.lbl下文字 = New System.Windows.Forms.Label
        Me.txt下文字 = New System.Windows.Forms.TextBox
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl矢印長さ = New System.Windows.Forms.Label
        lbl文字サイズ = New System.Windows.Forms.Label
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp出力方向.SuspendLayout()
        Me.grp作図数.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl矢印種類
        '
        Me.lbl矢印種類.AutoSize = True
        Me.lbl矢印種類.Location = New System.Drawing.Point(26, 107)
        Me.lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印種類.Name = "lbl矢印種類"
        Me.lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl矢印種類.TabIndex = 373
        Me.lbl矢印種類.Text = "矢印種類"
        Me.lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl矢印長さ
        '
        lbl矢印長さ.AutoSize = True
        lbl矢印長さ.Location = New System.Drawing.Point(29, 155)
        lbl矢印長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl矢印長さ.Name = "lbl矢印長さ"
        lbl矢印長さ.Size = New System.Drawing.Size(56, 13)
        lbl矢印長さ.TabIndex = 367
        lbl矢印長さ.Text = "矢印長さ"
        lbl矢印長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        lbl文字サイズ.AutoSize = True
        lbl文字サイズ.Location = New System.Drawing.Point(18, 187)
        lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字サイズ.Name = "lbl文字サイズ"
        lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl文字サイズ.TabIndex = 377
        lbl文字サイズ.Text = "文字サイズ"
        lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(88, 104)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 3
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(18, 131)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 372
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(88, 128)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 4
        '
        'lbl上文字
        '
        Me.lbl上文字.AutoSize = True
        Me.lbl上文字.Location = New System.Drawing.Point(39, 219)
        Me.lbl上文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字.Name = "lbl上文字"
        Me.lbl上文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl上文字.TabIndex = 371
        Me.lbl上文字.Text = "上文字"
        Me.lbl上文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字
        '
        Me.txt上文字.Location = New System.Drawing.Point(88, 216)
        Me.txt上文字.Name = "txt上文字"
        Me.txt上文字.Size = New System.Drawing.Size(48, 20)
        Me.txt上文字.TabIndex = 7
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(56, 376)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 16
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(136, 376)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 17
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(224, 212)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 15
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl上距離
        '
        Me.lbl上距離.AutoSize = True
        Me.lbl上距離.Location = New System.Drawing.Point(39, 251)
        Me.lbl上距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上距離.Name = "lbl上距離"
        Me.lbl上距離.Size = New System.Drawing.Size(46, 13)
        Me.lbl上距離.TabIndex = 369
        Me.lbl上距離.Text = "上距離"
        Me.lbl上距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上距離
        '
        Me.txt上距離.Location = New System.Drawing.Point(88, 248)
        Me.txt上距離.Name = "txt上距離"
        Me.txt上距離.Size = New System.Drawing.Size(64, 20)
        Me.txt上距離.TabIndex = 8
        '
        'lbl下距離
        '
        Me.lbl下距離.AutoSize = True
        Me.lbl下距離.Location = New System.Drawing.Point(39, 307)
        Me.lbl下距離.Name = "lbl下距離"
        Me.lbl下距離.Size = New System.Drawing.Size(46, 13)
        Me.lbl下距離.TabIndex = 368
        Me.lbl下距離.Text = "下距離"
        Me.lbl下距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下距離
        '
        Me.txt下距離.Location = New System.Drawing.Point(88, 304)
        Me.txt下距離.Name = "txt下距離"
        Me.txt下距離.Size = New System.Drawing.Size(64, 20)
        Me.txt下距離.TabIndex = 9
        '
        'txt矢印長さ
        '
        Me.txt矢印長さ.Location = New System.Drawing.Point(88, 152)
        Me.txt矢印長さ.Name = "txt矢印長さ"
        Me.txt矢印長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印長さ.TabIndex = 5
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(216, 376)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 18
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(109, 19)
        Me.lblタイトル.TabIndex = 364
        Me.lblタイトル.Text = "面指定矢印"
        '
        'grp出力方向
        '
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_2)
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_1)
        Me.grp出力方向.Location = New System.Drawing.Point(40, 48)
        Me.grp出力方向.Name = "grp出力方向"
        Me.grp出力方向.Size = New System.Drawing.Size(98, 45)
        Me.grp出力方向.TabIndex = 1
        Me.grp出力方向.TabStop = False
        Me.grp出力方向.Text = "出力方向"
        '
        'rdo出力方向_2
        '
        Me.rdo出力方向_2.AutoSize = True
        Me.rdo出力方向_2.Checked = True
        Me.rdo出力方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo出力方向_2.Name = "rdo出力方向_2"
        Me.rdo出力方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo出力方向_2.TabIndex = 1
        Me.rdo出力方向_2.TabStop = True
        Me.rdo出力方向_2.Text = "右"
        Me.rdo出力方向_2.UseVisualStyleBackColor = True
        '
        'rdo出力方向_1
        '
        Me.rdo出力方向_1.AutoSize = True
        Me.rdo出力方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo出力方向_1.Name = "rdo出力方向_1"
        Me.rdo出力方向_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo出力方向_1.TabIndex = 0
        Me.rdo出力方向_1.Text = "左"
        Me.rdo出力方向_1.UseVisualStyleBackColor = True
        '
        'grp作図数
        '
        Me.grp作図数.Controls.Add(Me.rdo作図数_2)
        Me.grp作図数.Controls.Add(Me.rdo作図数_1)
        Me.grp作図数.Location = New System.Drawing.Point(152, 48)
        Me.grp作図数.Name = "grp作図数"
        Me.grp作図数.Size = New System.Drawing.Size(122, 45)
        Me.grp作図数.TabIndex = 2
        Me.grp作図数.TabStop = False
        Me.grp作図数.Text = "作図数"
        '
        'rdo作図数_2
        '
        Me.rdo作図数_2.AutoSize = True
        Me.rdo作図数_2.Checked = True
        Me.rdo作図数_2.Location = New System.Drawing.Point(65, 19)
        Me.rdo作図数_2.Name = "rdo作図数_2"
        Me.rdo作図数_2.Size = New System.Drawing.Size(51, 17)
        Me.rdo作図数_2.TabIndex = 1
        Me.rdo作図数_2.TabStop = True
        Me.rdo作図数_2.Text = "複数"
        Me.rdo作図数_2.UseVisualStyleBackColor = True
        '
        'rdo作図数_1
        '
        Me.rdo作図数_1.AutoSize = True
        Me.rdo作図数_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo作図数_1.Name = "rdo作図数_1"
        Me.rdo作図数_1.Size = New System.Drawing.Size(51, 17)
        Me.rdo作図数_1.TabIndex = 0
        Me.rdo作図数_1.Text = "一つ"
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(88, 184)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 6
        '
        'lbl下文字
        '
        Me.lbl下文字.AutoSize = True
        Me.lbl下文字.Location = New System.Drawing.Point(39, 339)
        Me.lbl下文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字.Name = "lbl下文字"
        Me.lbl下文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl下文字.TabIndex = 379
        Me.lbl下文字.Text = "下文字"
        Me.lbl下文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字
        '
        Me.txt下文字.Location = New System.Drawing.Point(88, 336)
        Me.txt下文字.Name = "txt下文字"
        Me.txt下文字.Size = New System.Drawing.Size(48, 20)
        Me.txt下文字.TabIndex = 10
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(192, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(130, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 381
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm面指定矢印
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(321, 417)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.lbl下文字)
        Me.Controls.Add(Me.txt下文字)
        Me.Controls.Add(lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.grp作図数)
        Me.Controls.Add(Me.grp出力方向)
        Me.Controls.Add(Me.lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.lbl上文字)
        Me.Controls.Add(Me.txt上文字)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl上距離)
        Me.Controls.Add(Me.txt上距離)
        Me.Controls.Add(Me.lbl下距離)
        Me.Controls.Add(Me.txt下距離)
        Me.Controls.Add(lbl矢印長さ)
        Me.Controls.Add(Me.txt矢印長さ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm面指定矢印"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp出力方向.ResumeLayout(False)
        Me.grp出力方向.PerformLayout()
        Me.grp作図数.ResumeLayout(False)
        Me.grp作図数.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字 As System.Windows.Forms.Label
    Friend WithEvents txt上文字 As System.Windows.Forms.TextBox
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl上距離 As System.Windows.Forms.Label
    Friend WithEvents txt上距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下距離 As System.Windows.Forms.Label
    Friend WithEvents txt下距離 As System.Windows.Forms.TextBox
    Friend WithEvents txt矢印長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp作図数 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo作図数_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo作図数_1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字 As System.Windows.Forms.Label
    Friend WithEvents txt下文字 As System.Windows.Forms.TextBox
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印種類 As System.Windows.Forms.Label
End Class
