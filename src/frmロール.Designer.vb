Partial Class frmロール
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmロール))
        Me.lbl一括寸法 = New System.Windows.Forms.Label
        Me.lbl右開先長さ = New System.Windows.Forms.Label
        Me.txt右開先長さ = New System.Windows.Forms.TextBox
        Me.lbl右開先径 = New System.Windows.Forms.Label
        Me.rdo出力向き_2 = New System.Windows.Forms.RadioButton
        Me.txt右開先径 = New System.Windows.Forms.TextBox
        Me.rdo出力向き_1 = New System.Windows.Forms.RadioButton
        Me.chk右開先使用 = New System.Windows.Forms.CheckBox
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
        Me.lbl長さ = New System.Windows.Forms.Label
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.lbl左開先長さ = New System.Windows.Forms.Label
        Me.txt左開先長さ = New System.Windows.Forms.TextBox
        Me.lbl左開先径 = New System.Windows.Forms.Label
        Me.txt左開先径 = New System.Windows.Forms.TextBox
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.txt内径 = New System.Windows.Forms.TextBox
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.txt外径 = New System.Windows.Forms.TextBox
        Me.lblゴム巻長さ = New System.Windows.Forms.Label
        Me.txtゴム巻長さ = New System.Windows.Forms.TextBox
        Me.lblゴム巻径 = New System.Windows.Forms.Label
        Me.txtゴム巻径 = New System.Windows.Forms.TextBox
        Me.chk左開先使用 = New System.Windows.Forms.CheckBox
        Me.lbl図間距離 = New System.Windows.Forms.Label
        Me.txt図間距離 = New System.Windows.Forms.TextBox
        Me.lbl作図種類 = New System.Windows.Forms.Label
        Me.cbo作図種類 = New System.Windows.Forms.ComboBox
        Me.grp出力向き = New System.Windows.Forms.GroupBox
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.grp本体内部 = New System.Windows.Forms.GroupBox
        Me.rdo本体内部_2 = New System.Windows.Forms.RadioButton
        Me.rdo本体内部_1 = New System.Windows.Forms.RadioButton
        Me.grp軸形状 = New System.Windows.Forms.GroupBox
        Me.rdo軸形状_2 = New System.Windows.Forms.RadioButton
        Me.rdo軸形状_1 = New System.Windows.Forms.RadioButton
        Me.lbl短縮長さ = New System.Windows.Forms.Label
        Me.txt短縮長さ = New System.Windows.Forms.TextBox
        Me.chk短縮表示 = New System.Windows.Forms.CheckBox
        Me.lblバルーン余分 = New System.Windows.Forms.Label
        Me.txtバルーン余分 = New System.Windows.Forms.TextBox
        Me.chkバルーン使用 = New System.Windows.Forms.CheckBox
        Me.chkハッチング = New System.Windows.Forms.CheckBox
        Me.cbo左フランジ番号 = New System.Windows.Forms.ComboBox
        Me.cbo左軸番号 = New System.Windows.Forms.ComboBox
        Me.cbo右軸番号 = New System.Windows.Forms.ComboBox
        Me.cbo右フランジ番号 = New System.Windows.Forms.ComboBox
        Me.lbl項目タイトル = New System.Windows.Forms.Label
        Me.chk溶接左パイプ = New System.Windows.Forms.CheckBox
        Me.chk溶接左外 = New System.Windows.Forms.CheckBox
        Me.chk溶接左内 = New System.Windows.Forms.CheckBox
        Me.lbl左溶接 = New System.Windows.Forms.Label
        Me.lbl右溶接 = New System.Windows.Forms.Label
        Me.chk溶接右内 = New System.Windows.Forms.CheckBox
        Me.chk溶接右外 = New System.Windows.Forms.CheckBox
        Me.chk溶接右パイプ = New System.Windows.Forms.CheckBox
        Me.lbl溶接半径 = New System.Windows.Forms.Label
        Me.txt溶接半径 = New System.Windows.Forms.TextBox
        Me.lbl左フランジ番号 = New System.Windows.Forms.Label
        Me.lbl右軸番号 = New System.Windows.Forms.Label
        Me.lbl右フランジ番号 = New System.Windows.Forms.Label
        Me.lbl左軸番号 = New System.Windows.Forms.Label
        Me.btnバルーン = New System.Windows.Forms.Button
        Me.btnハッチング = New System.Windows.Forms.Button
        Me.btn特殊線 = New System.Windows.Forms.Button
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        Me.lbl左二段目開先長さ = New System.Windows.Forms.Label
        Me.txt左二段目開先長さ = New System.Windows.Forms.TextBox
        Me.lbl左二段目開先径 = New System.Windows.Forms.Label
        Me.txt左二段目開先径 = New System.Windows.Forms.TextBox
        Me.chk左二段目開先使用 = New System.Windows.Forms.CheckBox
        Me.lbl右二段目開先長さ = New System.Windows.Forms.Label
        Me.txt右二段目開先長さ = New System.Windows.Forms.TextBox
        Me.lbl右二段目開先径 = New System.Windows.Forms.Label
        Me.txt右二段目開先径 = New System.Windows.Forms.TextBox
        Me.chk右二段目開先使用 = New System.Windows.Forms.CheckBox
        Me.lbl穴_h = New System.Windows.Forms.Label
        Me.btn穴入力 = New System.Windows.Forms.Button
        Me.lbl穴 = New System.Windows.Forms.Label
        Me.lblスナップリング溝_h = New System.Windows.Forms.Label
        Me.btnスナップリング溝入力 = New System.Windows.Forms.Button
        Me.lblスナップリング溝 = New System.Windows.Forms.Label
        Me.lbl角処理_h = New System.Windows.Forms.Label
        Me.btn角処理入力 = New System.Windows.Forms.Button
        Me.lbl角処理 = New System.Windows.Forms.Label
        Me.lbl矢印種類 = New System.Windows.Forms.Label
        Me.cboゴム巻 = New System.Windows.Forms.ComboBox
        Me.lblゴム下巻径 = New System.Windows.Forms.Label
        Me.txtゴム下巻径 = New System.Windows.Forms.TextBox
        Me.grp出力向き.SuspendLayout()
        Me.grp本体内部.SuspendLayout()
        Me.grp軸形状.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        Me.lbl一括寸法.AutoSize = True
        Me.lbl一括寸法.Location = New System.Drawing.Point(570, 299)
        Me.lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl一括寸法.Name = "lbl一括寸法"
        Me.lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        Me.lbl一括寸法.TabIndex = 346
        Me.lbl一括寸法.Text = "一括寸法"
        Me.lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl右開先長さ
        '
        Me.lbl右開先長さ.AutoSize = True
        Me.lbl右開先長さ.Location = New System.Drawing.Point(384, 267)
        Me.lbl右開先長さ.Name = "lbl右開先長さ"
        Me.lbl右開先長さ.Size = New System.Drawing.Size(69, 13)
        Me.lbl右開先長さ.TabIndex = 303
        Me.lbl右開先長さ.Text = "右開先長さ"
        Me.lbl右開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右開先長さ
        '
        Me.txt右開先長さ.Location = New System.Drawing.Point(456, 264)
        Me.txt右開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右開先長さ.Name = "txt右開先長さ"
        Me.txt右開先長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt右開先長さ.TabIndex = 42
        '
        'lbl右開先径
        '
        Me.lbl右開先径.AutoSize = True
        Me.lbl右開先径.Location = New System.Drawing.Point(394, 243)
        Me.lbl右開先径.Name = "lbl右開先径"
        Me.lbl右開先径.Size = New System.Drawing.Size(59, 13)
        Me.lbl右開先径.TabIndex = 302
        Me.lbl右開先径.Text = "右開先径"
        Me.lbl右開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'txt右開先径
        '
        Me.txt右開先径.Location = New System.Drawing.Point(456, 240)
        Me.txt右開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右開先径.Name = "txt右開先径"
        Me.txt右開先径.Size = New System.Drawing.Size(56, 20)
        Me.txt右開先径.TabIndex = 41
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
        'chk右開先使用
        '
        Me.chk右開先使用.Location = New System.Drawing.Point(448, 216)
        Me.chk右開先使用.Name = "chk右開先使用"
        Me.chk右開先使用.Size = New System.Drawing.Size(70, 24)
        Me.chk右開先使用.TabIndex = 40
        Me.chk右開先使用.Text = "右開先"
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(232, 488)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 93
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn計算
        '
        Me.btn計算.Location = New System.Drawing.Point(392, 488)
        Me.btn計算.Name = "btn計算"
        Me.btn計算.Size = New System.Drawing.Size(64, 25)
        Me.btn計算.TabIndex = 95
        Me.btn計算.Text = "計 算"
        Me.btn計算.UseVisualStyleBackColor = True
        '
        'btn寸法
        '
        Me.btn寸法.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn寸法.Location = New System.Drawing.Point(632, 324)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 60
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(312, 488)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 94
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(464, 488)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 96
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(544, 488)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 97
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl寸法間余分
        '
        Me.lbl寸法間余分.AutoSize = True
        Me.lbl寸法間余分.Location = New System.Drawing.Point(583, 275)
        Me.lbl寸法間余分.Name = "lbl寸法間余分"
        Me.lbl寸法間余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法間余分.TabIndex = 297
        Me.lbl寸法間余分.Text = "間余分"
        Me.lbl寸法間余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法間余分
        '
        Me.txt寸法間余分.Location = New System.Drawing.Point(632, 272)
        Me.txt寸法間余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法間余分.Name = "txt寸法間余分"
        Me.txt寸法間余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法間余分.TabIndex = 58
        '
        'lbl寸法開始横余分
        '
        Me.lbl寸法開始横余分.AutoSize = True
        Me.lbl寸法開始横余分.Location = New System.Drawing.Point(557, 251)
        Me.lbl寸法開始横余分.Name = "lbl寸法開始横余分"
        Me.lbl寸法開始横余分.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法開始横余分.TabIndex = 296
        Me.lbl寸法開始横余分.Text = "開始横余分"
        Me.lbl寸法開始横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法開始横余分
        '
        Me.txt寸法開始横余分.Location = New System.Drawing.Point(632, 248)
        Me.txt寸法開始横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法開始横余分.Name = "txt寸法開始横余分"
        Me.txt寸法開始横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始横余分.TabIndex = 57
        '
        'lbl寸法開始縦余分
        '
        Me.lbl寸法開始縦余分.AutoSize = True
        Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(557, 227)
        Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
        Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法開始縦余分.TabIndex = 295
        Me.lbl寸法開始縦余分.Text = "開始縦余分"
        Me.lbl寸法開始縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法開始縦余分
        '
        Me.txt寸法開始縦余分.Location = New System.Drawing.Point(632, 224)
        Me.txt寸法開始縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
        Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始縦余分.TabIndex = 56
        '
        'chk寸法使用
        '
        Me.chk寸法使用.Location = New System.Drawing.Point(624, 200)
        Me.chk寸法使用.Name = "chk寸法使用"
        Me.chk寸法使用.Size = New System.Drawing.Size(78, 24)
        Me.chk寸法使用.TabIndex = 55
        Me.chk寸法使用.Text = "寸法使用"
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(573, 83)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 294
        Me.lbl余分長さ.Text = "余分長さ"
        Me.lbl余分長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(632, 80)
        Me.txt余分長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 51
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(624, 56)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(70, 24)
        Me.chk基準線使用.TabIndex = 50
        Me.chk基準線使用.Text = "基準線"
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.Location = New System.Drawing.Point(423, 107)
        Me.lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 293
        Me.lbl長さ.Text = "長さ"
        Me.lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(456, 104)
        Me.txt長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt長さ.TabIndex = 22
        '
        'lbl左開先長さ
        '
        Me.lbl左開先長さ.AutoSize = True
        Me.lbl左開先長さ.Location = New System.Drawing.Point(232, 267)
        Me.lbl左開先長さ.Name = "lbl左開先長さ"
        Me.lbl左開先長さ.Size = New System.Drawing.Size(69, 13)
        Me.lbl左開先長さ.TabIndex = 292
        Me.lbl左開先長さ.Text = "左開先長さ"
        Me.lbl左開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左開先長さ
        '
        Me.txt左開先長さ.Location = New System.Drawing.Point(304, 264)
        Me.txt左開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左開先長さ.Name = "txt左開先長さ"
        Me.txt左開先長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt左開先長さ.TabIndex = 32
        '
        'lbl左開先径
        '
        Me.lbl左開先径.AutoSize = True
        Me.lbl左開先径.Location = New System.Drawing.Point(242, 243)
        Me.lbl左開先径.Name = "lbl左開先径"
        Me.lbl左開先径.Size = New System.Drawing.Size(59, 13)
        Me.lbl左開先径.TabIndex = 291
        Me.lbl左開先径.Text = "左開先径"
        Me.lbl左開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左開先径
        '
        Me.txt左開先径.Location = New System.Drawing.Point(304, 240)
        Me.txt左開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左開先径.Name = "txt左開先径"
        Me.txt左開先径.Size = New System.Drawing.Size(56, 20)
        Me.txt左開先径.TabIndex = 31
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(420, 83)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 290
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt内径
        '
        Me.txt内径.Location = New System.Drawing.Point(456, 80)
        Me.txt内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt内径.Name = "txt内径"
        Me.txt内径.Size = New System.Drawing.Size(56, 20)
        Me.txt内径.TabIndex = 21
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(420, 59)
        Me.lbl外径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 289
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt外径
        '
        Me.txt外径.Location = New System.Drawing.Point(456, 56)
        Me.txt外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt外径.Name = "txt外径"
        Me.txt外径.Size = New System.Drawing.Size(56, 20)
        Me.txt外径.TabIndex = 20
        '
        'lblゴム巻長さ
        '
        Me.lblゴム巻長さ.AutoSize = True
        Me.lblゴム巻長さ.Location = New System.Drawing.Point(236, 131)
        Me.lblゴム巻長さ.Name = "lblゴム巻長さ"
        Me.lblゴム巻長さ.Size = New System.Drawing.Size(65, 13)
        Me.lblゴム巻長さ.TabIndex = 288
        Me.lblゴム巻長さ.Text = "ゴム巻長さ"
        Me.lblゴム巻長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム巻長さ
        '
        Me.txtゴム巻長さ.Location = New System.Drawing.Point(304, 128)
        Me.txtゴム巻長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム巻長さ.Name = "txtゴム巻長さ"
        Me.txtゴム巻長さ.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム巻長さ.TabIndex = 13
        '
        'lblゴム巻径
        '
        Me.lblゴム巻径.Location = New System.Drawing.Point(233, 84)
        Me.lblゴム巻径.Name = "lblゴム巻径"
        Me.lblゴム巻径.Size = New System.Drawing.Size(68, 13)
        Me.lblゴム巻径.TabIndex = 287
        Me.lblゴム巻径.Text = "ゴム上巻径"
        Me.lblゴム巻径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム巻径
        '
        Me.txtゴム巻径.Location = New System.Drawing.Point(304, 80)
        Me.txtゴム巻径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム巻径.Name = "txtゴム巻径"
        Me.txtゴム巻径.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム巻径.TabIndex = 11
        '
        'chk左開先使用
        '
        Me.chk左開先使用.Location = New System.Drawing.Point(296, 216)
        Me.chk左開先使用.Name = "chk左開先使用"
        Me.chk左開先使用.Size = New System.Drawing.Size(70, 24)
        Me.chk左開先使用.TabIndex = 30
        Me.chk左開先使用.Text = "左開先"
        '
        'lbl図間距離
        '
        Me.lbl図間距離.AutoSize = True
        Me.lbl図間距離.Location = New System.Drawing.Point(26, 139)
        Me.lbl図間距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図間距離.Name = "lbl図間距離"
        Me.lbl図間距離.Size = New System.Drawing.Size(59, 13)
        Me.lbl図間距離.TabIndex = 283
        Me.lbl図間距離.Text = "図間距離"
        Me.lbl図間距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図間距離
        '
        Me.txt図間距離.Location = New System.Drawing.Point(88, 136)
        Me.txt図間距離.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt図間距離.Name = "txt図間距離"
        Me.txt図間距離.Size = New System.Drawing.Size(56, 20)
        Me.txt図間距離.TabIndex = 2
        '
        'lbl作図種類
        '
        Me.lbl作図種類.AutoSize = True
        Me.lbl作図種類.Location = New System.Drawing.Point(26, 115)
        Me.lbl作図種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl作図種類.Name = "lbl作図種類"
        Me.lbl作図種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl作図種類.TabIndex = 282
        Me.lbl作図種類.Text = "作図種類"
        Me.lbl作図種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo作図種類
        '
        Me.cbo作図種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo作図種類.FormattingEnabled = True
        Me.cbo作図種類.Location = New System.Drawing.Point(88, 112)
        Me.cbo作図種類.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo作図種類.Name = "cbo作図種類"
        Me.cbo作図種類.Size = New System.Drawing.Size(120, 21)
        Me.cbo作図種類.TabIndex = 1
        '
        'grp出力向き
        '
        Me.grp出力向き.Controls.Add(Me.rdo出力向き_2)
        Me.grp出力向き.Controls.Add(Me.rdo出力向き_1)
        Me.grp出力向き.Location = New System.Drawing.Point(80, 56)
        Me.grp出力向き.Name = "grp出力向き"
        Me.grp出力向き.Size = New System.Drawing.Size(98, 45)
        Me.grp出力向き.TabIndex = 0
        Me.grp出力向き.TabStop = False
        Me.grp出力向き.Text = "出力向き"
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(279, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 281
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
        Me.lbl図形名_h.TabIndex = 280
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(180, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 279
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
        Me.lbl番号_h.TabIndex = 278
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(769, 1)
        Me.lblTopLine.TabIndex = 277
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(64, 19)
        Me.lblタイトル.TabIndex = 276
        Me.lblタイトル.Text = "ロール"
        '
        'grp本体内部
        '
        Me.grp本体内部.Controls.Add(Me.rdo本体内部_2)
        Me.grp本体内部.Controls.Add(Me.rdo本体内部_1)
        Me.grp本体内部.Location = New System.Drawing.Point(24, 264)
        Me.grp本体内部.Name = "grp本体内部"
        Me.grp本体内部.Size = New System.Drawing.Size(94, 69)
        Me.grp本体内部.TabIndex = 6
        Me.grp本体内部.TabStop = False
        Me.grp本体内部.Text = "本体内部"
        '
        'rdo本体内部_2
        '
        Me.rdo本体内部_2.AutoSize = True
        Me.rdo本体内部_2.Checked = True
        Me.rdo本体内部_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo本体内部_2.Name = "rdo本体内部_2"
        Me.rdo本体内部_2.Size = New System.Drawing.Size(77, 17)
        Me.rdo本体内部_2.TabIndex = 1
        Me.rdo本体内部_2.TabStop = True
        Me.rdo本体内部_2.Text = "一体成型"
        Me.rdo本体内部_2.UseVisualStyleBackColor = True
        '
        'rdo本体内部_1
        '
        Me.rdo本体内部_1.AutoSize = True
        Me.rdo本体内部_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo本体内部_1.Name = "rdo本体内部_1"
        Me.rdo本体内部_1.Size = New System.Drawing.Size(60, 17)
        Me.rdo本体内部_1.TabIndex = 0
        Me.rdo本体内部_1.Text = "パイプ"
        '
        'grp軸形状
        '
        Me.grp軸形状.Controls.Add(Me.rdo軸形状_2)
        Me.grp軸形状.Controls.Add(Me.rdo軸形状_1)
        Me.grp軸形状.Location = New System.Drawing.Point(128, 264)
        Me.grp軸形状.Name = "grp軸形状"
        Me.grp軸形状.Size = New System.Drawing.Size(82, 69)
        Me.grp軸形状.TabIndex = 7
        Me.grp軸形状.TabStop = False
        Me.grp軸形状.Text = "軸形状"
        '
        'rdo軸形状_2
        '
        Me.rdo軸形状_2.AutoSize = True
        Me.rdo軸形状_2.Checked = True
        Me.rdo軸形状_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo軸形状_2.Name = "rdo軸形状_2"
        Me.rdo軸形状_2.Size = New System.Drawing.Size(66, 17)
        Me.rdo軸形状_2.TabIndex = 1
        Me.rdo軸形状_2.TabStop = True
        Me.rdo軸形状_2.Text = "シャフト"
        Me.rdo軸形状_2.UseVisualStyleBackColor = True
        '
        'rdo軸形状_1
        '
        Me.rdo軸形状_1.AutoSize = True
        Me.rdo軸形状_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo軸形状_1.Name = "rdo軸形状_1"
        Me.rdo軸形状_1.Size = New System.Drawing.Size(64, 17)
        Me.rdo軸形状_1.TabIndex = 0
        Me.rdo軸形状_1.Text = "左右軸"
        '
        'lbl短縮長さ
        '
        Me.lbl短縮長さ.AutoSize = True
        Me.lbl短縮長さ.Location = New System.Drawing.Point(405, 156)
        Me.lbl短縮長さ.Name = "lbl短縮長さ"
        Me.lbl短縮長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl短縮長さ.TabIndex = 309
        Me.lbl短縮長さ.Text = "短縮長さ"
        Me.lbl短縮長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt短縮長さ
        '
        Me.txt短縮長さ.Location = New System.Drawing.Point(464, 152)
        Me.txt短縮長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt短縮長さ.Name = "txt短縮長さ"
        Me.txt短縮長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt短縮長さ.TabIndex = 24
        '
        'chk短縮表示
        '
        Me.chk短縮表示.Location = New System.Drawing.Point(456, 128)
        Me.chk短縮表示.Name = "chk短縮表示"
        Me.chk短縮表示.Size = New System.Drawing.Size(78, 24)
        Me.chk短縮表示.TabIndex = 23
        Me.chk短縮表示.Text = "短縮表示"
        '
        'lblバルーン余分
        '
        Me.lblバルーン余分.AutoSize = True
        Me.lblバルーン余分.Location = New System.Drawing.Point(547, 140)
        Me.lblバルーン余分.Name = "lblバルーン余分"
        Me.lblバルーン余分.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン余分.TabIndex = 315
        Me.lblバルーン余分.Text = "バルーン余分"
        Me.lblバルーン余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtバルーン余分
        '
        Me.txtバルーン余分.Location = New System.Drawing.Point(632, 136)
        Me.txtバルーン余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtバルーン余分.Name = "txtバルーン余分"
        Me.txtバルーン余分.Size = New System.Drawing.Size(56, 20)
        Me.txtバルーン余分.TabIndex = 53
        '
        'chkバルーン使用
        '
        Me.chkバルーン使用.Location = New System.Drawing.Point(624, 112)
        Me.chkバルーン使用.Name = "chkバルーン使用"
        Me.chkバルーン使用.Size = New System.Drawing.Size(102, 24)
        Me.chkバルーン使用.TabIndex = 52
        Me.chkバルーン使用.Text = "バルーン使用"
        '
        'chkハッチング
        '
        Me.chkハッチング.Location = New System.Drawing.Point(304, 152)
        Me.chkハッチング.Name = "chkハッチング"
        Me.chkハッチング.Size = New System.Drawing.Size(84, 24)
        Me.chkハッチング.TabIndex = 14
        Me.chkハッチング.Text = "ハッチング"
        '
        'cbo左フランジ番号
        '
        Me.cbo左フランジ番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左フランジ番号.FormattingEnabled = True
        Me.cbo左フランジ番号.Location = New System.Drawing.Point(208, 376)
        Me.cbo左フランジ番号.MaxDropDownItems = 20
        Me.cbo左フランジ番号.Name = "cbo左フランジ番号"
        Me.cbo左フランジ番号.Size = New System.Drawing.Size(168, 21)
        Me.cbo左フランジ番号.TabIndex = 65
        '
        'cbo左軸番号
        '
        Me.cbo左軸番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左軸番号.FormattingEnabled = True
        Me.cbo左軸番号.Location = New System.Drawing.Point(208, 400)
        Me.cbo左軸番号.MaxDropDownItems = 20
        Me.cbo左軸番号.Name = "cbo左軸番号"
        Me.cbo左軸番号.Size = New System.Drawing.Size(168, 21)
        Me.cbo左軸番号.TabIndex = 66
        '
        'cbo右軸番号
        '
        Me.cbo右軸番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右軸番号.FormattingEnabled = True
        Me.cbo右軸番号.Location = New System.Drawing.Point(480, 400)
        Me.cbo右軸番号.MaxDropDownItems = 20
        Me.cbo右軸番号.Name = "cbo右軸番号"
        Me.cbo右軸番号.Size = New System.Drawing.Size(168, 21)
        Me.cbo右軸番号.TabIndex = 71
        '
        'cbo右フランジ番号
        '
        Me.cbo右フランジ番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右フランジ番号.FormattingEnabled = True
        Me.cbo右フランジ番号.Location = New System.Drawing.Point(480, 376)
        Me.cbo右フランジ番号.MaxDropDownItems = 20
        Me.cbo右フランジ番号.Name = "cbo右フランジ番号"
        Me.cbo右フランジ番号.Size = New System.Drawing.Size(168, 21)
        Me.cbo右フランジ番号.TabIndex = 70
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(160, 434)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル.TabIndex = 329
        Me.lbl項目タイトル.Text = "溶接"
        '
        'chk溶接左パイプ
        '
        Me.chk溶接左パイプ.Location = New System.Drawing.Point(208, 432)
        Me.chk溶接左パイプ.Name = "chk溶接左パイプ"
        Me.chk溶接左パイプ.Size = New System.Drawing.Size(112, 24)
        Me.chk溶接左パイプ.TabIndex = 67
        Me.chk溶接左パイプ.Text = "パイプとの接点"
        '
        'chk溶接左外
        '
        Me.chk溶接左外.Location = New System.Drawing.Point(208, 456)
        Me.chk溶接左外.Name = "chk溶接左外"
        Me.chk溶接左外.Size = New System.Drawing.Size(56, 24)
        Me.chk溶接左外.TabIndex = 68
        Me.chk溶接左外.Text = "外側"
        '
        'chk溶接左内
        '
        Me.chk溶接左内.Location = New System.Drawing.Point(272, 456)
        Me.chk溶接左内.Name = "chk溶接左内"
        Me.chk溶接左内.Size = New System.Drawing.Size(56, 24)
        Me.chk溶接左内.TabIndex = 69
        Me.chk溶接左内.Text = "内側"
        '
        'lbl左溶接
        '
        Me.lbl左溶接.AutoSize = True
        Me.lbl左溶接.Location = New System.Drawing.Point(130, 460)
        Me.lbl左溶接.Name = "lbl左溶接"
        Me.lbl左溶接.Size = New System.Drawing.Size(73, 13)
        Me.lbl左溶接.TabIndex = 333
        Me.lbl左溶接.Text = "軸とフランジ"
        Me.lbl左溶接.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl右溶接
        '
        Me.lbl右溶接.AutoSize = True
        Me.lbl右溶接.Location = New System.Drawing.Point(402, 460)
        Me.lbl右溶接.Name = "lbl右溶接"
        Me.lbl右溶接.Size = New System.Drawing.Size(73, 13)
        Me.lbl右溶接.TabIndex = 338
        Me.lbl右溶接.Text = "軸とフランジ"
        Me.lbl右溶接.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk溶接右内
        '
        Me.chk溶接右内.Location = New System.Drawing.Point(544, 456)
        Me.chk溶接右内.Name = "chk溶接右内"
        Me.chk溶接右内.Size = New System.Drawing.Size(56, 24)
        Me.chk溶接右内.TabIndex = 74
        Me.chk溶接右内.Text = "内側"
        '
        'chk溶接右外
        '
        Me.chk溶接右外.Location = New System.Drawing.Point(480, 456)
        Me.chk溶接右外.Name = "chk溶接右外"
        Me.chk溶接右外.Size = New System.Drawing.Size(56, 24)
        Me.chk溶接右外.TabIndex = 73
        Me.chk溶接右外.Text = "外側"
        '
        'chk溶接右パイプ
        '
        Me.chk溶接右パイプ.Location = New System.Drawing.Point(480, 432)
        Me.chk溶接右パイプ.Name = "chk溶接右パイプ"
        Me.chk溶接右パイプ.Size = New System.Drawing.Size(112, 24)
        Me.chk溶接右パイプ.TabIndex = 72
        Me.chk溶接右パイプ.Text = "パイプとの接点"
        '
        'lbl溶接半径
        '
        Me.lbl溶接半径.AutoSize = True
        Me.lbl溶接半径.Location = New System.Drawing.Point(340, 436)
        Me.lbl溶接半径.Name = "lbl溶接半径"
        Me.lbl溶接半径.Size = New System.Drawing.Size(33, 13)
        Me.lbl溶接半径.TabIndex = 340
        Me.lbl溶接半径.Text = "半径"
        Me.lbl溶接半径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt溶接半径
        '
        Me.txt溶接半径.Location = New System.Drawing.Point(376, 432)
        Me.txt溶接半径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt溶接半径.Name = "txt溶接半径"
        Me.txt溶接半径.Size = New System.Drawing.Size(48, 20)
        Me.txt溶接半径.TabIndex = 75
        '
        'lbl左フランジ番号
        '
        Me.lbl左フランジ番号.AutoSize = True
        Me.lbl左フランジ番号.Location = New System.Drawing.Point(115, 379)
        Me.lbl左フランジ番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左フランジ番号.Name = "lbl左フランジ番号"
        Me.lbl左フランジ番号.Size = New System.Drawing.Size(90, 13)
        Me.lbl左フランジ番号.TabIndex = 341
        Me.lbl左フランジ番号.Text = "左フランジ番号"
        Me.lbl左フランジ番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl右軸番号
        '
        Me.lbl右軸番号.AutoSize = True
        Me.lbl右軸番号.Location = New System.Drawing.Point(418, 403)
        Me.lbl右軸番号.Name = "lbl右軸番号"
        Me.lbl右軸番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl右軸番号.TabIndex = 342
        Me.lbl右軸番号.Text = "右軸番号"
        Me.lbl右軸番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl右フランジ番号
        '
        Me.lbl右フランジ番号.AutoSize = True
        Me.lbl右フランジ番号.Location = New System.Drawing.Point(387, 379)
        Me.lbl右フランジ番号.Name = "lbl右フランジ番号"
        Me.lbl右フランジ番号.Size = New System.Drawing.Size(90, 13)
        Me.lbl右フランジ番号.TabIndex = 343
        Me.lbl右フランジ番号.Text = "右フランジ番号"
        Me.lbl右フランジ番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl左軸番号
        '
        Me.lbl左軸番号.AutoSize = True
        Me.lbl左軸番号.Location = New System.Drawing.Point(146, 403)
        Me.lbl左軸番号.Name = "lbl左軸番号"
        Me.lbl左軸番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl左軸番号.TabIndex = 344
        Me.lbl左軸番号.Text = "左軸番号"
        Me.lbl左軸番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnバルーン
        '
        Me.btnバルーン.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnバルーン.Location = New System.Drawing.Point(632, 164)
        Me.btnバルーン.Name = "btnバルーン"
        Me.btnバルーン.Size = New System.Drawing.Size(64, 25)
        Me.btnバルーン.TabIndex = 54
        Me.btnバルーン.Text = "バルーン"
        Me.btnバルーン.UseVisualStyleBackColor = True
        '
        'btnハッチング
        '
        Me.btnハッチング.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnハッチング.Location = New System.Drawing.Point(312, 176)
        Me.btnハッチング.Name = "btnハッチング"
        Me.btnハッチング.Size = New System.Drawing.Size(76, 25)
        Me.btnハッチング.TabIndex = 15
        Me.btnハッチング.Text = "ハッチング"
        Me.btnハッチング.UseVisualStyleBackColor = True
        '
        'btn特殊線
        '
        Me.btn特殊線.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn特殊線.Location = New System.Drawing.Point(152, 488)
        Me.btn特殊線.Name = "btn特殊線"
        Me.btn特殊線.Size = New System.Drawing.Size(64, 25)
        Me.btn特殊線.TabIndex = 92
        Me.btn特殊線.Text = "特殊線"
        Me.btn特殊線.UseVisualStyleBackColor = True
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(632, 296)
        Me.cbo一括寸法.MaxDropDownItems = 20
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 59
        '
        'lbl左二段目開先長さ
        '
        Me.lbl左二段目開先長さ.AutoSize = True
        Me.lbl左二段目開先長さ.Location = New System.Drawing.Point(233, 339)
        Me.lbl左二段目開先長さ.Name = "lbl左二段目開先長さ"
        Me.lbl左二段目開先長さ.Size = New System.Drawing.Size(76, 13)
        Me.lbl左二段目開先長さ.TabIndex = 351
        Me.lbl左二段目開先長さ.Text = "左2段目長さ"
        Me.lbl左二段目開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左二段目開先長さ
        '
        Me.txt左二段目開先長さ.Location = New System.Drawing.Point(312, 336)
        Me.txt左二段目開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左二段目開先長さ.Name = "txt左二段目開先長さ"
        Me.txt左二段目開先長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt左二段目開先長さ.TabIndex = 35
        '
        'lbl左二段目開先径
        '
        Me.lbl左二段目開先径.AutoSize = True
        Me.lbl左二段目開先径.Location = New System.Drawing.Point(243, 315)
        Me.lbl左二段目開先径.Name = "lbl左二段目開先径"
        Me.lbl左二段目開先径.Size = New System.Drawing.Size(66, 13)
        Me.lbl左二段目開先径.TabIndex = 350
        Me.lbl左二段目開先径.Text = "左2段目径"
        Me.lbl左二段目開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左二段目開先径
        '
        Me.txt左二段目開先径.Location = New System.Drawing.Point(312, 312)
        Me.txt左二段目開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左二段目開先径.Name = "txt左二段目開先径"
        Me.txt左二段目開先径.Size = New System.Drawing.Size(56, 20)
        Me.txt左二段目開先径.TabIndex = 34
        '
        'chk左二段目開先使用
        '
        Me.chk左二段目開先使用.Location = New System.Drawing.Point(304, 288)
        Me.chk左二段目開先使用.Name = "chk左二段目開先使用"
        Me.chk左二段目開先使用.Size = New System.Drawing.Size(72, 24)
        Me.chk左二段目開先使用.TabIndex = 33
        Me.chk左二段目開先使用.Text = "左2段目"
        '
        'lbl右二段目開先長さ
        '
        Me.lbl右二段目開先長さ.AutoSize = True
        Me.lbl右二段目開先長さ.Location = New System.Drawing.Point(385, 339)
        Me.lbl右二段目開先長さ.Name = "lbl右二段目開先長さ"
        Me.lbl右二段目開先長さ.Size = New System.Drawing.Size(76, 13)
        Me.lbl右二段目開先長さ.TabIndex = 356
        Me.lbl右二段目開先長さ.Text = "右2段目長さ"
        Me.lbl右二段目開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右二段目開先長さ
        '
        Me.txt右二段目開先長さ.Location = New System.Drawing.Point(464, 336)
        Me.txt右二段目開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右二段目開先長さ.Name = "txt右二段目開先長さ"
        Me.txt右二段目開先長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt右二段目開先長さ.TabIndex = 45
        '
        'lbl右二段目開先径
        '
        Me.lbl右二段目開先径.AutoSize = True
        Me.lbl右二段目開先径.Location = New System.Drawing.Point(395, 315)
        Me.lbl右二段目開先径.Name = "lbl右二段目開先径"
        Me.lbl右二段目開先径.Size = New System.Drawing.Size(66, 13)
        Me.lbl右二段目開先径.TabIndex = 355
        Me.lbl右二段目開先径.Text = "右2段目径"
        Me.lbl右二段目開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右二段目開先径
        '
        Me.txt右二段目開先径.Location = New System.Drawing.Point(464, 312)
        Me.txt右二段目開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右二段目開先径.Name = "txt右二段目開先径"
        Me.txt右二段目開先径.Size = New System.Drawing.Size(56, 20)
        Me.txt右二段目開先径.TabIndex = 44
        '
        'chk右二段目開先使用
        '
        Me.chk右二段目開先使用.Location = New System.Drawing.Point(456, 288)
        Me.chk右二段目開先使用.Name = "chk右二段目開先使用"
        Me.chk右二段目開先使用.Size = New System.Drawing.Size(72, 24)
        Me.chk右二段目開先使用.TabIndex = 43
        Me.chk右二段目開先使用.Text = "右2段目"
        '
        'lbl穴_h
        '
        Me.lbl穴_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl穴_h.Location = New System.Drawing.Point(120, 224)
        Me.lbl穴_h.Name = "lbl穴_h"
        Me.lbl穴_h.Size = New System.Drawing.Size(32, 20)
        Me.lbl穴_h.TabIndex = 965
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
        Me.lbl穴.TabIndex = 964
        Me.lbl穴.Text = "穴"
        Me.lbl穴.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblスナップリング溝_h
        '
        Me.lblスナップリング溝_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblスナップリング溝_h.Location = New System.Drawing.Point(120, 196)
        Me.lblスナップリング溝_h.Name = "lblスナップリング溝_h"
        Me.lblスナップリング溝_h.Size = New System.Drawing.Size(32, 20)
        Me.lblスナップリング溝_h.TabIndex = 968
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
        Me.lblスナップリング溝.TabIndex = 967
        Me.lblスナップリング溝.Text = "スナップリング溝"
        Me.lblスナップリング溝.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl角処理_h
        '
        Me.lbl角処理_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl角処理_h.Location = New System.Drawing.Point(120, 168)
        Me.lbl角処理_h.Name = "lbl角処理_h"
        Me.lbl角処理_h.Size = New System.Drawing.Size(32, 20)
        Me.lbl角処理_h.TabIndex = 971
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
        Me.lbl角処理.TabIndex = 970
        Me.lbl角処理.Text = "角処理"
        Me.lbl角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl矢印種類
        '
        Me.lbl矢印種類.AutoSize = True
        Me.lbl矢印種類.Location = New System.Drawing.Point(259, 59)
        Me.lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印種類.Name = "lbl矢印種類"
        Me.lbl矢印種類.Size = New System.Drawing.Size(42, 13)
        Me.lbl矢印種類.TabIndex = 973
        Me.lbl矢印種類.Text = "ゴム巻"
        Me.lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboゴム巻
        '
        Me.cboゴム巻.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム巻.FormattingEnabled = True
        Me.cboゴム巻.Location = New System.Drawing.Point(304, 56)
        Me.cboゴム巻.MaxDropDownItems = 20
        Me.cboゴム巻.Name = "cboゴム巻"
        Me.cboゴム巻.Size = New System.Drawing.Size(72, 21)
        Me.cboゴム巻.TabIndex = 10
        '
        'lblゴム下巻径
        '
        Me.lblゴム下巻径.AutoSize = True
        Me.lblゴム下巻径.Location = New System.Drawing.Point(233, 108)
        Me.lblゴム下巻径.Name = "lblゴム下巻径"
        Me.lblゴム下巻径.Size = New System.Drawing.Size(68, 13)
        Me.lblゴム下巻径.TabIndex = 975
        Me.lblゴム下巻径.Text = "ゴム下巻径"
        Me.lblゴム下巻径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム下巻径
        '
        Me.txtゴム下巻径.Location = New System.Drawing.Point(304, 104)
        Me.txtゴム下巻径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム下巻径.Name = "txtゴム下巻径"
        Me.txtゴム下巻径.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム下巻径.TabIndex = 12
        '
        'frmロール
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(769, 529)
        Me.Controls.Add(Me.lblゴム下巻径)
        Me.Controls.Add(Me.txtゴム下巻径)
        Me.Controls.Add(Me.lbl矢印種類)
        Me.Controls.Add(Me.cboゴム巻)
        Me.Controls.Add(Me.lbl角処理_h)
        Me.Controls.Add(Me.btn角処理入力)
        Me.Controls.Add(Me.lbl角処理)
        Me.Controls.Add(Me.lblスナップリング溝_h)
        Me.Controls.Add(Me.btnスナップリング溝入力)
        Me.Controls.Add(Me.lblスナップリング溝)
        Me.Controls.Add(Me.lbl穴_h)
        Me.Controls.Add(Me.btn穴入力)
        Me.Controls.Add(Me.lbl穴)
        Me.Controls.Add(Me.lbl右二段目開先長さ)
        Me.Controls.Add(Me.txt右二段目開先長さ)
        Me.Controls.Add(Me.lbl右二段目開先径)
        Me.Controls.Add(Me.txt右二段目開先径)
        Me.Controls.Add(Me.chk右二段目開先使用)
        Me.Controls.Add(Me.lbl左二段目開先長さ)
        Me.Controls.Add(Me.txt左二段目開先長さ)
        Me.Controls.Add(Me.lbl左二段目開先径)
        Me.Controls.Add(Me.txt左二段目開先径)
        Me.Controls.Add(Me.chk左二段目開先使用)
        Me.Controls.Add(Me.lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn特殊線)
        Me.Controls.Add(Me.btnハッチング)
        Me.Controls.Add(Me.btnバルーン)
        Me.Controls.Add(Me.lbl左軸番号)
        Me.Controls.Add(Me.lbl右フランジ番号)
        Me.Controls.Add(Me.lbl右軸番号)
        Me.Controls.Add(Me.lbl左フランジ番号)
        Me.Controls.Add(Me.lbl溶接半径)
        Me.Controls.Add(Me.txt溶接半径)
        Me.Controls.Add(Me.lbl右溶接)
        Me.Controls.Add(Me.chk溶接右内)
        Me.Controls.Add(Me.chk溶接右外)
        Me.Controls.Add(Me.chk溶接右パイプ)
        Me.Controls.Add(Me.lbl左溶接)
        Me.Controls.Add(Me.chk溶接左内)
        Me.Controls.Add(Me.chk溶接左外)
        Me.Controls.Add(Me.chk溶接左パイプ)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.cbo右軸番号)
        Me.Controls.Add(Me.cbo右フランジ番号)
        Me.Controls.Add(Me.cbo左軸番号)
        Me.Controls.Add(Me.cbo左フランジ番号)
        Me.Controls.Add(Me.chkハッチング)
        Me.Controls.Add(Me.lblバルーン余分)
        Me.Controls.Add(Me.txtバルーン余分)
        Me.Controls.Add(Me.chkバルーン使用)
        Me.Controls.Add(Me.lbl短縮長さ)
        Me.Controls.Add(Me.txt短縮長さ)
        Me.Controls.Add(Me.chk短縮表示)
        Me.Controls.Add(Me.grp軸形状)
        Me.Controls.Add(Me.grp本体内部)
        Me.Controls.Add(Me.lbl右開先長さ)
        Me.Controls.Add(Me.txt右開先長さ)
        Me.Controls.Add(Me.lbl右開先径)
        Me.Controls.Add(Me.txt右開先径)
        Me.Controls.Add(Me.chk右開先使用)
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
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.lbl左開先長さ)
        Me.Controls.Add(Me.txt左開先長さ)
        Me.Controls.Add(Me.lbl左開先径)
        Me.Controls.Add(Me.txt左開先径)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.txt内径)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.txt外径)
        Me.Controls.Add(Me.lblゴム巻長さ)
        Me.Controls.Add(Me.txtゴム巻長さ)
        Me.Controls.Add(Me.lblゴム巻径)
        Me.Controls.Add(Me.txtゴム巻径)
        Me.Controls.Add(Me.chk左開先使用)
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
        Me.Name = "frmロール"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp出力向き.ResumeLayout(False)
        Me.grp出力向き.PerformLayout()
        Me.grp本体内部.ResumeLayout(False)
        Me.grp本体内部.PerformLayout()
        Me.grp軸形状.ResumeLayout(False)
        Me.grp軸形状.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
