Partial Class frmフランジ
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmフランジ))
        Me.lbl一括寸法 = New System.Windows.Forms.Label
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn計算 = New System.Windows.Forms.Button
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl寸法間余分 = New System.Windows.Forms.Label
        Me.txt寸法間余分 = New System.Windows.Forms.TextBox
        Me.lbl寸法開始横余分 = New System.Windows.Forms.Label
        Me.txt寸法開始横余分 = New System.Windows.Forms.TextBox
        Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label
        Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox
        Me.chk寸法使用 = New System.Windows.Forms.CheckBox
        Me.lbl余分長さ = New System.Windows.Forms.Label
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox
        Me.lbl全長 = New System.Windows.Forms.Label
        Me.txt全長 = New System.Windows.Forms.TextBox
        Me.lbl1段目長さ = New System.Windows.Forms.Label
        Me.txt1段目長さ = New System.Windows.Forms.TextBox
        Me.lbl2段目内径 = New System.Windows.Forms.Label
        Me.txt2段目内径 = New System.Windows.Forms.TextBox
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.txt内径 = New System.Windows.Forms.TextBox
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.txt外径 = New System.Windows.Forms.TextBox
        Me.lbl鍔長さ = New System.Windows.Forms.Label
        Me.txt鍔長さ = New System.Windows.Forms.TextBox
        Me.lbl鍔径 = New System.Windows.Forms.Label
        Me.txt鍔径 = New System.Windows.Forms.TextBox
        Me.chk2段内径使用 = New System.Windows.Forms.CheckBox
        Me.chk鍔使用 = New System.Windows.Forms.CheckBox
        Me.lbl比重 = New System.Windows.Forms.Label
        Me.txt比重 = New System.Windows.Forms.TextBox
        Me.lbl材質 = New System.Windows.Forms.Label
        Me.cbo材質 = New System.Windows.Forms.ComboBox
        Me.lbl図間距離 = New System.Windows.Forms.Label
        Me.txt図間距離 = New System.Windows.Forms.TextBox
        Me.lbl作図種類 = New System.Windows.Forms.Label
        Me.cbo作図種類 = New System.Windows.Forms.ComboBox
        Me.grp出力向き = New System.Windows.Forms.GroupBox
        Me.rdo出力向き_2 = New System.Windows.Forms.RadioButton
        Me.rdo出力向き_1 = New System.Windows.Forms.RadioButton
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl中繰り長さ = New System.Windows.Forms.Label
        Me.txt中繰り長さ = New System.Windows.Forms.TextBox
        Me.lbl中繰り径 = New System.Windows.Forms.Label
        Me.txt中繰り径 = New System.Windows.Forms.TextBox
        Me.chk中繰り使用 = New System.Windows.Forms.CheckBox
        Me.chk前段から斜め = New System.Windows.Forms.CheckBox
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        Me.lbl角処理_h = New System.Windows.Forms.Label
        Me.btn角処理入力 = New System.Windows.Forms.Button
        Me.lbl角処理 = New System.Windows.Forms.Label
        Me.lblスナップリング溝_h = New System.Windows.Forms.Label
        Me.btnスナップリング溝入力 = New System.Windows.Forms.Button
        Me.lblスナップリング溝 = New System.Windows.Forms.Label
        Me.lbl穴_h = New System.Windows.Forms.Label
        Me.btn穴入力 = New System.Windows.Forms.Button
        Me.lbl穴 = New System.Windows.Forms.Label
        Me.grp出力向き.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        Me.lbl一括寸法.AutoSize = True
        Me.lbl一括寸法.Location = New System.Drawing.Point(426, 211)
        Me.lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl一括寸法.Name = "lbl一括寸法"
        Me.lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        Me.lbl一括寸法.TabIndex = 244
        Me.lbl一括寸法.Text = "一括寸法"
        Me.lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(168, 344)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 65
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn計算
        '
        Me.btn計算.Location = New System.Drawing.Point(328, 344)
        Me.btn計算.Name = "btn計算"
        Me.btn計算.Size = New System.Drawing.Size(64, 25)
        Me.btn計算.TabIndex = 67
        Me.btn計算.Text = "計 算"
        Me.btn計算.UseVisualStyleBackColor = True
        '
        'btn寸法
        '
        Me.btn寸法.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn寸法.Location = New System.Drawing.Point(488, 236)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 52
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(248, 344)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 66
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(400, 344)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 68
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(480, 344)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 69
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl寸法間余分
        '
        Me.lbl寸法間余分.AutoSize = True
        Me.lbl寸法間余分.Location = New System.Drawing.Point(439, 187)
        Me.lbl寸法間余分.Name = "lbl寸法間余分"
        Me.lbl寸法間余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法間余分.TabIndex = 233
        Me.lbl寸法間余分.Text = "間余分"
        Me.lbl寸法間余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法間余分
        '
        Me.txt寸法間余分.Location = New System.Drawing.Point(488, 184)
        Me.txt寸法間余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法間余分.Name = "txt寸法間余分"
        Me.txt寸法間余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法間余分.TabIndex = 50
        '
        'lbl寸法開始横余分
        '
        Me.lbl寸法開始横余分.AutoSize = True
        Me.lbl寸法開始横余分.Location = New System.Drawing.Point(413, 163)
        Me.lbl寸法開始横余分.Name = "lbl寸法開始横余分"
        Me.lbl寸法開始横余分.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法開始横余分.TabIndex = 232
        Me.lbl寸法開始横余分.Text = "開始横余分"
        Me.lbl寸法開始横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法開始横余分
        '
        Me.txt寸法開始横余分.Location = New System.Drawing.Point(488, 160)
        Me.txt寸法開始横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法開始横余分.Name = "txt寸法開始横余分"
        Me.txt寸法開始横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始横余分.TabIndex = 49
        '
        'lbl寸法開始縦余分
        '
        Me.lbl寸法開始縦余分.AutoSize = True
        Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(413, 139)
        Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
        Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法開始縦余分.TabIndex = 231
        Me.lbl寸法開始縦余分.Text = "開始縦余分"
        Me.lbl寸法開始縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法開始縦余分
        '
        Me.txt寸法開始縦余分.Location = New System.Drawing.Point(488, 136)
        Me.txt寸法開始縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
        Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始縦余分.TabIndex = 48
        '
        'chk寸法使用
        '
        Me.chk寸法使用.Location = New System.Drawing.Point(480, 112)
        Me.chk寸法使用.Name = "chk寸法使用"
        Me.chk寸法使用.Size = New System.Drawing.Size(78, 24)
        Me.chk寸法使用.TabIndex = 47
        Me.chk寸法使用.Text = "寸法使用"
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(429, 83)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 230
        Me.lbl余分長さ.Text = "余分長さ"
        Me.lbl余分長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(488, 80)
        Me.txt余分長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 46
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(480, 56)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(66, 24)
        Me.chk基準線使用.TabIndex = 45
        Me.chk基準線使用.Text = "基準線"
        '
        'lbl全長
        '
        Me.lbl全長.AutoSize = True
        Me.lbl全長.Location = New System.Drawing.Point(276, 107)
        Me.lbl全長.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl全長.Name = "lbl全長"
        Me.lbl全長.Size = New System.Drawing.Size(33, 13)
        Me.lbl全長.TabIndex = 227
        Me.lbl全長.Text = "全長"
        Me.lbl全長.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt全長
        '
        Me.txt全長.Location = New System.Drawing.Point(312, 104)
        Me.txt全長.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt全長.Name = "txt全長"
        Me.txt全長.Size = New System.Drawing.Size(56, 20)
        Me.txt全長.TabIndex = 17
        '
        'lbl1段目長さ
        '
        Me.lbl1段目長さ.AutoSize = True
        Me.lbl1段目長さ.Location = New System.Drawing.Point(254, 187)
        Me.lbl1段目長さ.Name = "lbl1段目長さ"
        Me.lbl1段目長さ.Size = New System.Drawing.Size(63, 13)
        Me.lbl1段目長さ.TabIndex = 225
        Me.lbl1段目長さ.Text = "1段目長さ"
        Me.lbl1段目長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1段目長さ
        '
        Me.txt1段目長さ.Location = New System.Drawing.Point(320, 184)
        Me.txt1段目長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt1段目長さ.Name = "txt1段目長さ"
        Me.txt1段目長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt1段目長さ.TabIndex = 27
        '
        'lbl2段目内径
        '
        Me.lbl2段目内径.AutoSize = True
        Me.lbl2段目内径.Location = New System.Drawing.Point(251, 163)
        Me.lbl2段目内径.Name = "lbl2段目内径"
        Me.lbl2段目内径.Size = New System.Drawing.Size(66, 13)
        Me.lbl2段目内径.TabIndex = 224
        Me.lbl2段目内径.Text = "2段目内径"
        Me.lbl2段目内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2段目内径
        '
        Me.txt2段目内径.Location = New System.Drawing.Point(320, 160)
        Me.txt2段目内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt2段目内径.Name = "txt2段目内径"
        Me.txt2段目内径.Size = New System.Drawing.Size(56, 20)
        Me.txt2段目内径.TabIndex = 26
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(276, 83)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 223
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt内径
        '
        Me.txt内径.Location = New System.Drawing.Point(312, 80)
        Me.txt内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt内径.Name = "txt内径"
        Me.txt内径.Size = New System.Drawing.Size(56, 20)
        Me.txt内径.TabIndex = 16
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(276, 59)
        Me.lbl外径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 221
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt外径
        '
        Me.txt外径.Location = New System.Drawing.Point(312, 56)
        Me.txt外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt外径.Name = "txt外径"
        Me.txt外径.Size = New System.Drawing.Size(56, 20)
        Me.txt外径.TabIndex = 15
        '
        'lbl鍔長さ
        '
        Me.lbl鍔長さ.AutoSize = True
        Me.lbl鍔長さ.Location = New System.Drawing.Point(82, 307)
        Me.lbl鍔長さ.Name = "lbl鍔長さ"
        Me.lbl鍔長さ.Size = New System.Drawing.Size(43, 13)
        Me.lbl鍔長さ.TabIndex = 219
        Me.lbl鍔長さ.Text = "鍔長さ"
        Me.lbl鍔長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt鍔長さ
        '
        Me.txt鍔長さ.Location = New System.Drawing.Point(128, 304)
        Me.txt鍔長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt鍔長さ.Name = "txt鍔長さ"
        Me.txt鍔長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt鍔長さ.TabIndex = 12
        '
        'lbl鍔径
        '
        Me.lbl鍔径.AutoSize = True
        Me.lbl鍔径.Location = New System.Drawing.Point(92, 284)
        Me.lbl鍔径.Name = "lbl鍔径"
        Me.lbl鍔径.Size = New System.Drawing.Size(33, 13)
        Me.lbl鍔径.TabIndex = 218
        Me.lbl鍔径.Text = "鍔径"
        Me.lbl鍔径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt鍔径
        '
        Me.txt鍔径.Location = New System.Drawing.Point(128, 280)
        Me.txt鍔径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt鍔径.Name = "txt鍔径"
        Me.txt鍔径.Size = New System.Drawing.Size(56, 20)
        Me.txt鍔径.TabIndex = 11
        '
        'chk2段内径使用
        '
        Me.chk2段内径使用.Location = New System.Drawing.Point(312, 136)
        Me.chk2段内径使用.Name = "chk2段内径使用"
        Me.chk2段内径使用.Size = New System.Drawing.Size(74, 24)
        Me.chk2段内径使用.TabIndex = 25
        Me.chk2段内径使用.Text = "2段内径"
        '
        'chk鍔使用
        '
        Me.chk鍔使用.Location = New System.Drawing.Point(120, 256)
        Me.chk鍔使用.Name = "chk鍔使用"
        Me.chk鍔使用.Size = New System.Drawing.Size(66, 24)
        Me.chk鍔使用.TabIndex = 10
        Me.chk鍔使用.Text = "鍔使用"
        '
        'lbl比重
        '
        Me.lbl比重.AutoSize = True
        Me.lbl比重.Location = New System.Drawing.Point(444, 299)
        Me.lbl比重.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl比重.Name = "lbl比重"
        Me.lbl比重.Size = New System.Drawing.Size(33, 13)
        Me.lbl比重.TabIndex = 217
        Me.lbl比重.Text = "比重"
        Me.lbl比重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt比重
        '
        Me.txt比重.Location = New System.Drawing.Point(480, 296)
        Me.txt比重.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt比重.Name = "txt比重"
        Me.txt比重.Size = New System.Drawing.Size(56, 20)
        Me.txt比重.TabIndex = 61
        '
        'lbl材質
        '
        Me.lbl材質.AutoSize = True
        Me.lbl材質.Location = New System.Drawing.Point(444, 275)
        Me.lbl材質.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl材質.Name = "lbl材質"
        Me.lbl材質.Size = New System.Drawing.Size(33, 13)
        Me.lbl材質.TabIndex = 216
        Me.lbl材質.Text = "材質"
        Me.lbl材質.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo材質
        '
        Me.cbo材質.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo材質.FormattingEnabled = True
        Me.cbo材質.Location = New System.Drawing.Point(480, 272)
        Me.cbo材質.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo材質.MaxDropDownItems = 20
        Me.cbo材質.Name = "cbo材質"
        Me.cbo材質.Size = New System.Drawing.Size(184, 21)
        Me.cbo材質.TabIndex = 60
        '
        'lbl図間距離
        '
        Me.lbl図間距離.AutoSize = True
        Me.lbl図間距離.Location = New System.Drawing.Point(58, 139)
        Me.lbl図間距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図間距離.Name = "lbl図間距離"
        Me.lbl図間距離.Size = New System.Drawing.Size(59, 13)
        Me.lbl図間距離.TabIndex = 214
        Me.lbl図間距離.Text = "図間距離"
        Me.lbl図間距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図間距離
        '
        Me.txt図間距離.Location = New System.Drawing.Point(120, 136)
        Me.txt図間距離.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt図間距離.Name = "txt図間距離"
        Me.txt図間距離.Size = New System.Drawing.Size(56, 20)
        Me.txt図間距離.TabIndex = 2
        '
        'lbl作図種類
        '
        Me.lbl作図種類.AutoSize = True
        Me.lbl作図種類.Location = New System.Drawing.Point(58, 115)
        Me.lbl作図種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl作図種類.Name = "lbl作図種類"
        Me.lbl作図種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl作図種類.TabIndex = 213
        Me.lbl作図種類.Text = "作図種類"
        Me.lbl作図種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo作図種類
        '
        Me.cbo作図種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo作図種類.FormattingEnabled = True
        Me.cbo作図種類.Location = New System.Drawing.Point(120, 112)
        Me.cbo作図種類.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo作図種類.Name = "cbo作図種類"
        Me.cbo作図種類.Size = New System.Drawing.Size(120, 21)
        Me.cbo作図種類.TabIndex = 1
        '
        'grp出力向き
        '
        Me.grp出力向き.Controls.Add(Me.rdo出力向き_2)
        Me.grp出力向き.Controls.Add(Me.rdo出力向き_1)
        Me.grp出力向き.Location = New System.Drawing.Point(112, 56)
        Me.grp出力向き.Name = "grp出力向き"
        Me.grp出力向き.Size = New System.Drawing.Size(98, 45)
        Me.grp出力向き.TabIndex = 0
        Me.grp出力向き.TabStop = False
        Me.grp出力向き.Text = "出力向き"
        '
        'rdo出力向き_2
        '
        Me.rdo出力向き_2.AutoSize = True
        Me.rdo出力向き_2.Checked = True
        Me.rdo出力向き_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo出力向き_2.Name = "rdo出力向き_2"
        Me.rdo出力向き_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo出力向き_2.TabIndex = 1
        Me.rdo出力向き_2.TabStop = True
        Me.rdo出力向き_2.Text = "右"
        Me.rdo出力向き_2.UseVisualStyleBackColor = True
        '
        'rdo出力向き_1
        '
        Me.rdo出力向き_1.AutoSize = True
        Me.rdo出力向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo出力向き_1.Name = "rdo出力向き_1"
        Me.rdo出力向き_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo出力向き_1.TabIndex = 0
        Me.rdo出力向き_1.Text = "左"
        Me.rdo出力向き_1.UseVisualStyleBackColor = True
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(279, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 212
        Me.lbl図形名.Text = "図形名"
        Me.lbl図形名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図形名_h
        '
        Me.lbl図形名_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl図形名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl図形名_h.Location = New System.Drawing.Point(328, 10)
        Me.lbl図形名_h.Name = "lbl図形名_h"
        Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl図形名_h.TabIndex = 211
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(180, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 210
        Me.lbl番号.Text = "番号"
        Me.lbl番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl番号_h
        '
        Me.lbl番号_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl番号_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl番号_h.Location = New System.Drawing.Point(216, 10)
        Me.lbl番号_h.Name = "lbl番号_h"
        Me.lbl番号_h.Size = New System.Drawing.Size(48, 20)
        Me.lbl番号_h.TabIndex = 209
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(689, 1)
        Me.lblTopLine.TabIndex = 180
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(77, 19)
        Me.lblタイトル.TabIndex = 178
        Me.lblタイトル.Text = "フランジ"
        '
        'lbl中繰り長さ
        '
        Me.lbl中繰り長さ.AutoSize = True
        Me.lbl中繰り長さ.Location = New System.Drawing.Point(255, 267)
        Me.lbl中繰り長さ.Name = "lbl中繰り長さ"
        Me.lbl中繰り長さ.Size = New System.Drawing.Size(64, 13)
        Me.lbl中繰り長さ.TabIndex = 242
        Me.lbl中繰り長さ.Text = "中繰り長さ"
        Me.lbl中繰り長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中繰り長さ
        '
        Me.txt中繰り長さ.Location = New System.Drawing.Point(320, 264)
        Me.txt中繰り長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt中繰り長さ.Name = "txt中繰り長さ"
        Me.txt中繰り長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt中繰り長さ.TabIndex = 37
        '
        'lbl中繰り径
        '
        Me.lbl中繰り径.AutoSize = True
        Me.lbl中繰り径.Location = New System.Drawing.Point(263, 243)
        Me.lbl中繰り径.Name = "lbl中繰り径"
        Me.lbl中繰り径.Size = New System.Drawing.Size(54, 13)
        Me.lbl中繰り径.TabIndex = 241
        Me.lbl中繰り径.Text = "中繰り径"
        Me.lbl中繰り径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中繰り径
        '
        Me.txt中繰り径.Location = New System.Drawing.Point(320, 240)
        Me.txt中繰り径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt中繰り径.Name = "txt中繰り径"
        Me.txt中繰り径.Size = New System.Drawing.Size(56, 20)
        Me.txt中繰り径.TabIndex = 36
        '
        'chk中繰り使用
        '
        Me.chk中繰り使用.Location = New System.Drawing.Point(312, 216)
        Me.chk中繰り使用.Name = "chk中繰り使用"
        Me.chk中繰り使用.Size = New System.Drawing.Size(62, 24)
        Me.chk中繰り使用.TabIndex = 35
        Me.chk中繰り使用.Text = "中繰り"
        '
        'chk前段から斜め
        '
        Me.chk前段から斜め.Location = New System.Drawing.Point(320, 288)
        Me.chk前段から斜め.Name = "chk前段から斜め"
        Me.chk前段から斜め.Size = New System.Drawing.Size(104, 24)
        Me.chk前段から斜め.TabIndex = 38
        Me.chk前段から斜め.Text = "前段から斜め"
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(488, 208)
        Me.cbo一括寸法.MaxDropDownItems = 20
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 51
        '
        'lbl角処理_h
        '
        Me.lbl角処理_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl角処理_h.Location = New System.Drawing.Point(120, 168)
        Me.lbl角処理_h.Name = "lbl角処理_h"
        Me.lbl角処理_h.Size = New System.Drawing.Size(32, 20)
        Me.lbl角処理_h.TabIndex = 980
        Me.lbl角処理_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn角処理入力
        '
        Me.btn角処理入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn角処理入力.Location = New System.Drawing.Point(152, 167)
        Me.btn角処理入力.Margin = New System.Windows.Forms.Padding(0)
        Me.btn角処理入力.Name = "btn角処理入力"
        Me.btn角処理入力.Size = New System.Drawing.Size(45, 22)
        Me.btn角処理入力.TabIndex = 3
        Me.btn角処理入力.Text = "入力"
        Me.btn角処理入力.UseVisualStyleBackColor = True
        '
        'lbl角処理
        '
        Me.lbl角処理.AutoSize = True
        Me.lbl角処理.Location = New System.Drawing.Point(71, 171)
        Me.lbl角処理.Name = "lbl角処理"
        Me.lbl角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl角処理.TabIndex = 979
        Me.lbl角処理.Text = "角処理"
        Me.lbl角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblスナップリング溝_h
        '
        Me.lblスナップリング溝_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblスナップリング溝_h.Location = New System.Drawing.Point(120, 196)
        Me.lblスナップリング溝_h.Name = "lblスナップリング溝_h"
        Me.lblスナップリング溝_h.Size = New System.Drawing.Size(32, 20)
        Me.lblスナップリング溝_h.TabIndex = 977
        Me.lblスナップリング溝_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnスナップリング溝入力
        '
        Me.btnスナップリング溝入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnスナップリング溝入力.Location = New System.Drawing.Point(152, 195)
        Me.btnスナップリング溝入力.Margin = New System.Windows.Forms.Padding(0)
        Me.btnスナップリング溝入力.Name = "btnスナップリング溝入力"
        Me.btnスナップリング溝入力.Size = New System.Drawing.Size(45, 22)
        Me.btnスナップリング溝入力.TabIndex = 4
        Me.btnスナップリング溝入力.Text = "入力"
        Me.btnスナップリング溝入力.UseVisualStyleBackColor = True
        '
        'lblスナップリング溝
        '
        Me.lblスナップリング溝.AutoSize = True
        Me.lblスナップリング溝.Location = New System.Drawing.Point(21, 199)
        Me.lblスナップリング溝.Name = "lblスナップリング溝"
        Me.lblスナップリング溝.Size = New System.Drawing.Size(96, 13)
        Me.lblスナップリング溝.TabIndex = 976
        Me.lblスナップリング溝.Text = "スナップリング溝"
        Me.lblスナップリング溝.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl穴_h
        '
        Me.lbl穴_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl穴_h.Location = New System.Drawing.Point(120, 224)
        Me.lbl穴_h.Name = "lbl穴_h"
        Me.lbl穴_h.Size = New System.Drawing.Size(32, 20)
        Me.lbl穴_h.TabIndex = 974
        Me.lbl穴_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn穴入力
        '
        Me.btn穴入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn穴入力.Location = New System.Drawing.Point(152, 223)
        Me.btn穴入力.Margin = New System.Windows.Forms.Padding(0)
        Me.btn穴入力.Name = "btn穴入力"
        Me.btn穴入力.Size = New System.Drawing.Size(45, 22)
        Me.btn穴入力.TabIndex = 5
        Me.btn穴入力.Text = "入力"
        Me.btn穴入力.UseVisualStyleBackColor = True
        '
        'lbl穴
        '
        Me.lbl穴.AutoSize = True
        Me.lbl穴.Location = New System.Drawing.Point(97, 227)
        Me.lbl穴.Name = "lbl穴"
        Me.lbl穴.Size = New System.Drawing.Size(20, 13)
        Me.lbl穴.TabIndex = 973
        Me.lbl穴.Text = "穴"
        Me.lbl穴.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmフランジ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(689, 385)
        Me.Controls.Add(Me.lbl角処理_h)
        Me.Controls.Add(Me.btn角処理入力)
        Me.Controls.Add(Me.lbl角処理)
        Me.Controls.Add(Me.lblスナップリング溝_h)
        Me.Controls.Add(Me.btnスナップリング溝入力)
        Me.Controls.Add(Me.lblスナップリング溝)
        Me.Controls.Add(Me.lbl穴_h)
        Me.Controls.Add(Me.btn穴入力)
        Me.Controls.Add(Me.lbl穴)
        Me.Controls.Add(Me.lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.chk前段から斜め)
        Me.Controls.Add(Me.lbl中繰り長さ)
        Me.Controls.Add(Me.txt中繰り長さ)
        Me.Controls.Add(Me.lbl中繰り径)
        Me.Controls.Add(Me.txt中繰り径)
        Me.Controls.Add(Me.chk中繰り使用)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn計算)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl寸法間余分)
        Me.Controls.Add(Me.txt寸法間余分)
        Me.Controls.Add(Me.lbl寸法開始横余分)
        Me.Controls.Add(Me.txt寸法開始横余分)
        Me.Controls.Add(Me.lbl寸法開始縦余分)
        Me.Controls.Add(Me.txt寸法開始縦余分)
        Me.Controls.Add(Me.chk寸法使用)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.lbl全長)
        Me.Controls.Add(Me.txt全長)
        Me.Controls.Add(Me.lbl1段目長さ)
        Me.Controls.Add(Me.txt1段目長さ)
        Me.Controls.Add(Me.lbl2段目内径)
        Me.Controls.Add(Me.txt2段目内径)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.txt内径)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.txt外径)
        Me.Controls.Add(Me.lbl鍔長さ)
        Me.Controls.Add(Me.txt鍔長さ)
        Me.Controls.Add(Me.lbl鍔径)
        Me.Controls.Add(Me.txt鍔径)
        Me.Controls.Add(Me.chk2段内径使用)
        Me.Controls.Add(Me.chk鍔使用)
        Me.Controls.Add(Me.lbl比重)
        Me.Controls.Add(Me.txt比重)
        Me.Controls.Add(Me.lbl材質)
        Me.Controls.Add(Me.cbo材質)
        Me.Controls.Add(Me.lbl図間距離)
        Me.Controls.Add(Me.txt図間距離)
        Me.Controls.Add(Me.lbl作図種類)
        Me.Controls.Add(Me.cbo作図種類)
        Me.Controls.Add(Me.grp出力向き)
        Me.Controls.Add(Me.lbl図形名)
        Me.Controls.Add(Me.lbl図形名_h)
        Me.Controls.Add(Me.lbl番号)
        Me.Controls.Add(Me.lbl番号_h)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmフランジ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp出力向き.ResumeLayout(False)
        Me.grp出力向き.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
