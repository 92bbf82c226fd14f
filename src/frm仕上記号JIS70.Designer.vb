<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号JIS70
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm仕上記号JIS70))
        Me.lbl文字サイズ = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lbl角度 = New System.Windows.Forms.Label
        Me.txt角度 = New System.Windows.Forms.TextBox
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl記号サイズ = New System.Windows.Forms.Label
        Me.txt記号サイズ = New System.Windows.Forms.TextBox
        Me.lbl文字オフセット = New System.Windows.Forms.Label
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox
        Me.lbl基準点1 = New System.Windows.Forms.Label
        Me.rdo二点指定方法_2 = New System.Windows.Forms.RadioButton
        Me.grp二点指定方法 = New System.Windows.Forms.GroupBox
        Me.rdo二点指定方法_1 = New System.Windows.Forms.RadioButton
        Me.lbl使用点数 = New System.Windows.Forms.Label
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox
        Me.lbl記号数 = New System.Windows.Forms.Label
        Me.cbo記号数 = New System.Windows.Forms.ComboBox
        Me.lbl粗さ = New System.Windows.Forms.Label
        Me.txt粗さ = New System.Windows.Forms.TextBox
        Me.lbl表記 = New System.Windows.Forms.Label
        Me.cbo表記 = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        Dim lbl一括寸法 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Me.grp二点指定方法.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(402, 51)
        Me.lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 334
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(26, 51)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 424
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(168, 312)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 14
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(248, 312)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 15
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl角度
        '
        Me.lbl角度.AutoSize = True
        Me.lbl角度.Location = New System.Drawing.Point(396, 243)
        Me.lbl角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角度.Name = "lbl角度"
        Me.lbl角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl角度.TabIndex = 337
        Me.lbl角度.Text = "角度"
        Me.lbl角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角度
        '
        Me.txt角度.Location = New System.Drawing.Point(432, 240)
        Me.txt角度.Name = "txt角度"
        Me.txt角度.Size = New System.Drawing.Size(56, 20)
        Me.txt角度.TabIndex = 11
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(397, 272)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 13
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(152, 272)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 12
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl記号サイズ
        '
        Me.lbl記号サイズ.AutoSize = True
        Me.lbl記号サイズ.Location = New System.Drawing.Point(402, 99)
        Me.lbl記号サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl記号サイズ.Name = "lbl記号サイズ"
        Me.lbl記号サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl記号サイズ.TabIndex = 336
        Me.lbl記号サイズ.Text = "記号サイズ"
        Me.lbl記号サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt記号サイズ
        '
        Me.txt記号サイズ.Location = New System.Drawing.Point(472, 96)
        Me.txt記号サイズ.Name = "txt記号サイズ"
        Me.txt記号サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt記号サイズ.TabIndex = 6
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(383, 75)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 335
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(472, 72)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 5
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(472, 48)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 4
        '
        'cbo基準点1
        '
        Me.cbo基準点1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点1.CausesValidation = False
        Me.cbo基準点1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点1.FormattingEnabled = True
        Me.cbo基準点1.Location = New System.Drawing.Point(272, 104)
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(88, 21)
        Me.cbo基準点1.TabIndex = 3
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(215, 107)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(54, 13)
        Me.lbl基準点1.TabIndex = 333
        Me.lbl基準点1.Text = "基準点１"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdo二点指定方法_2
        '
        Me.rdo二点指定方法_2.AutoSize = True
        Me.rdo二点指定方法_2.Checked = True
        Me.rdo二点指定方法_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo二点指定方法_2.Name = "rdo二点指定方法_2"
        Me.rdo二点指定方法_2.Size = New System.Drawing.Size(128, 17)
        Me.rdo二点指定方法_2.TabIndex = 1
        Me.rdo二点指定方法_2.TabStop = True
        Me.rdo二点指定方法_2.Text = "二点間が記号中心"
        Me.rdo二点指定方法_2.UseVisualStyleBackColor = True
        '
        'grp二点指定方法
        '
        Me.grp二点指定方法.Controls.Add(Me.rdo二点指定方法_2)
        Me.grp二点指定方法.Controls.Add(Me.rdo二点指定方法_1)
        Me.grp二点指定方法.Location = New System.Drawing.Point(216, 24)
        Me.grp二点指定方法.Name = "grp二点指定方法"
        Me.grp二点指定方法.Size = New System.Drawing.Size(155, 69)
        Me.grp二点指定方法.TabIndex = 2
        Me.grp二点指定方法.TabStop = False
        Me.grp二点指定方法.Text = "二点指定方法"
        '
        'rdo二点指定方法_1
        '
        Me.rdo二点指定方法_1.AutoSize = True
        Me.rdo二点指定方法_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo二点指定方法_1.Name = "rdo二点指定方法_1"
        Me.rdo二点指定方法_1.Size = New System.Drawing.Size(138, 17)
        Me.rdo二点指定方法_1.TabIndex = 0
        Me.rdo二点指定方法_1.Text = "基準位置と角度位置"
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(26, 83)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 332
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(88, 80)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 1
        '
        'lbl記号数
        '
        Me.lbl記号数.AutoSize = True
        Me.lbl記号数.Location = New System.Drawing.Point(71, 171)
        Me.lbl記号数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl記号数.Name = "lbl記号数"
        Me.lbl記号数.Size = New System.Drawing.Size(46, 13)
        Me.lbl記号数.TabIndex = 329
        Me.lbl記号数.Text = "記号数"
        Me.lbl記号数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo記号数
        '
        Me.cbo記号数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo記号数.FormattingEnabled = True
        Me.cbo記号数.Location = New System.Drawing.Point(120, 168)
        Me.cbo記号数.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo記号数.Name = "cbo記号数"
        Me.cbo記号数.Size = New System.Drawing.Size(56, 21)
        Me.cbo記号数.TabIndex = 9
        '
        'lbl粗さ
        '
        Me.lbl粗さ.AutoSize = True
        Me.lbl粗さ.Location = New System.Drawing.Point(295, 147)
        Me.lbl粗さ.Name = "lbl粗さ"
        Me.lbl粗さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl粗さ.TabIndex = 326
        Me.lbl粗さ.Text = "粗さ"
        Me.lbl粗さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt粗さ
        '
        Me.txt粗さ.Location = New System.Drawing.Point(328, 144)
        Me.txt粗さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt粗さ.Name = "txt粗さ"
        Me.txt粗さ.Size = New System.Drawing.Size(56, 20)
        Me.txt粗さ.TabIndex = 10
        '
        'lbl表記
        '
        Me.lbl表記.AutoSize = True
        Me.lbl表記.Location = New System.Drawing.Point(164, 148)
        Me.lbl表記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl表記.Name = "lbl表記"
        Me.lbl表記.Size = New System.Drawing.Size(33, 13)
        Me.lbl表記.TabIndex = 325
        Me.lbl表記.Text = "表記"
        Me.lbl表記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo表記
        '
        Me.cbo表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo表記.FormattingEnabled = True
        Me.cbo表記.Location = New System.Drawing.Point(200, 144)
        Me.cbo表記.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo表記.Name = "cbo表記"
        Me.cbo表記.Size = New System.Drawing.Size(72, 21)
        Me.cbo表記.TabIndex = 8
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(328, 312)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 16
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
        Me.lblタイトル.Size = New System.Drawing.Size(150, 19)
        Me.lblタイトル.TabIndex = 323
        Me.lblタイトル.Text = "仕上記号 JIS'70"
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(88, 48)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frm仕上記号JIS70
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(545, 353)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lbl角度)
        Me.Controls.Add(Me.txt角度)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl記号サイズ)
        Me.Controls.Add(Me.txt記号サイズ)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.cbo基準点1)
        Me.Controls.Add(Me.lbl基準点1)
        Me.Controls.Add(Me.grp二点指定方法)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.lbl記号数)
        Me.Controls.Add(Me.cbo記号数)
        Me.Controls.Add(Me.lbl粗さ)
        Me.Controls.Add(Me.txt粗さ)
        Me.Controls.Add(Me.lbl表記)
        Me.Controls.Add(Me.cbo表記)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm仕上記号JIS70"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp二点指定方法.ResumeLayout(False)
        Me.grp二点指定方法.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lbl角度 As System.Windows.Forms.Label
    Friend WithEvents txt角度 As System.Windows.Forms.TextBox
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl記号サイズ As System.Windows.Forms.Label
    Friend WithEvents txt記号サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cbo基準点1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl基準点1 As System.Windows.Forms.Label
    Friend WithEvents rdo二点指定方法_2 As System.Windows.Forms.RadioButton
    Friend WithEvents grp二点指定方法 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo二点指定方法_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl記号数 As System.Windows.Forms.Label
    Friend WithEvents cbo記号数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl粗さ As System.Windows.Forms.Label
    Friend WithEvents txt粗さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl表記 As System.Windows.Forms.Label
    Friend WithEvents cbo表記 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
End Class
