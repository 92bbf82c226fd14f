Partial Class frm流水路
	Inherits System.Windows.Forms.Form

	'注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim lbl内径 As System.Windows.Forms.Label
        Dim lblヤキバメ径 As System.Windows.Forms.Label
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim lbl文字サイズ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm流水路))
        Me.rdo基準点1_2 = New System.Windows.Forms.RadioButton()
        Me.lbl余分長さ = New System.Windows.Forms.Label()
        Me.lbl外径 = New System.Windows.Forms.Label()
        Me.lbl穴径 = New System.Windows.Forms.Label()
        Me.lbl横壁厚さ = New System.Windows.Forms.Label()
        Me.lin長さ = New System.Windows.Forms.Label()
        Me.lbl底径 = New System.Windows.Forms.Label()
        Me.lbl縦壁厚さ = New System.Windows.Forms.Label()
        Me.lbl穴位置幅 = New System.Windows.Forms.Label()
        Me.lbl組数 = New System.Windows.Forms.Label()
        Me.lbl開き幅 = New System.Windows.Forms.Label()
        Me.lbl寸法間余分 = New System.Windows.Forms.Label()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.chk縦壁使用 = New System.Windows.Forms.CheckBox()
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox()
        Me.txt余分長さ = New System.Windows.Forms.TextBox()
        Me.txt組数 = New System.Windows.Forms.TextBox()
        Me.txt穴位置幅 = New System.Windows.Forms.TextBox()
        Me.txt内径 = New System.Windows.Forms.TextBox()
        Me.txtヤキバメ径 = New System.Windows.Forms.TextBox()
        Me.txt縦壁厚さ = New System.Windows.Forms.TextBox()
        Me.rdo基準点1_1 = New System.Windows.Forms.RadioButton()
        Me.grp基準点1 = New System.Windows.Forms.GroupBox()
        Me.txt底径 = New System.Windows.Forms.TextBox()
        Me.txt外径 = New System.Windows.Forms.TextBox()
        Me.txt長さ = New System.Windows.Forms.TextBox()
        Me.txt開き幅 = New System.Windows.Forms.TextBox()
        Me.txt寸法間余分 = New System.Windows.Forms.TextBox()
        Me.txt穴径 = New System.Windows.Forms.TextBox()
        Me.txt横壁厚さ = New System.Windows.Forms.TextBox()
        Me.chk短縮表示 = New System.Windows.Forms.CheckBox()
        Me.lbl短縮長さ = New System.Windows.Forms.Label()
        Me.txt短縮長さ = New System.Windows.Forms.TextBox()
        Me.lbl寸法開始横余分 = New System.Windows.Forms.Label()
        Me.txt寸法開始横余分 = New System.Windows.Forms.TextBox()
        Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label()
        Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox()
        Me.chk寸法使用 = New System.Windows.Forms.CheckBox()
        Me.btn寸法 = New System.Windows.Forms.Button()
        Me.btn引出線 = New System.Windows.Forms.Button()
        Me.txt文字サイズ = New System.Windows.Forms.TextBox()
        Me.btn特殊線 = New System.Windows.Forms.Button()
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox()
        lbl内径 = New System.Windows.Forms.Label()
        lblヤキバメ径 = New System.Windows.Forms.Label()
        lbl文字サイズ = New System.Windows.Forms.Label()
        lbl一括寸法 = New System.Windows.Forms.Label()
        Me.grp基準点1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl内径
        '
        lbl内径.AutoSize = True
        lbl内径.Location = New System.Drawing.Point(136, 323)
        lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl内径.Name = "lbl内径"
        lbl内径.Size = New System.Drawing.Size(33, 13)
        lbl内径.TabIndex = 98
        lbl内径.Text = "内径"
        lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblヤキバメ径
        '
        lblヤキバメ径.AutoSize = True
        lblヤキバメ径.Location = New System.Drawing.Point(151, 171)
        lblヤキバメ径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lblヤキバメ径.Name = "lblヤキバメ径"
        lblヤキバメ径.Size = New System.Drawing.Size(66, 13)
        lblヤキバメ径.TabIndex = 100
        lblヤキバメ径.Text = "ヤキバメ径"
        lblヤキバメ径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        lbl文字サイズ.AutoSize = True
        lbl文字サイズ.Location = New System.Drawing.Point(50, 107)
        lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字サイズ.Name = "lbl文字サイズ"
        lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl文字サイズ.TabIndex = 258
        lbl文字サイズ.Text = "文字サイズ"
        lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdo基準点1_2
        '
        Me.rdo基準点1_2.AutoSize = True
        Me.rdo基準点1_2.Checked = True
        Me.rdo基準点1_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo基準点1_2.Name = "rdo基準点1_2"
        Me.rdo基準点1_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo基準点1_2.TabIndex = 1
        Me.rdo基準点1_2.TabStop = True
        Me.rdo基準点1_2.Text = "右"
        Me.rdo基準点1_2.UseVisualStyleBackColor = True
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(333, 75)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 142
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(36, 147)
        Me.lbl外径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 141
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl穴径
        '
        Me.lbl穴径.AutoSize = True
        Me.lbl穴径.Location = New System.Drawing.Point(318, 296)
        Me.lbl穴径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl穴径.Name = "lbl穴径"
        Me.lbl穴径.Size = New System.Drawing.Size(33, 13)
        Me.lbl穴径.TabIndex = 137
        Me.lbl穴径.Text = "穴径"
        Me.lbl穴径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl横壁厚さ
        '
        Me.lbl横壁厚さ.AutoSize = True
        Me.lbl横壁厚さ.Location = New System.Drawing.Point(584, 203)
        Me.lbl横壁厚さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl横壁厚さ.Name = "lbl横壁厚さ"
        Me.lbl横壁厚さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl横壁厚さ.TabIndex = 135
        Me.lbl横壁厚さ.Text = "横壁厚さ"
        Me.lbl横壁厚さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lin長さ
        '
        Me.lin長さ.AutoSize = True
        Me.lin長さ.Location = New System.Drawing.Point(447, 147)
        Me.lin長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lin長さ.Name = "lin長さ"
        Me.lin長さ.Size = New System.Drawing.Size(30, 13)
        Me.lin長さ.TabIndex = 134
        Me.lin長さ.Text = "長さ"
        Me.lin長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl底径
        '
        Me.lbl底径.AutoSize = True
        Me.lbl底径.Location = New System.Drawing.Point(22, 371)
        Me.lbl底径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底径.Name = "lbl底径"
        Me.lbl底径.Size = New System.Drawing.Size(33, 13)
        Me.lbl底径.TabIndex = 132
        Me.lbl底径.Text = "底径"
        Me.lbl底径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl縦壁厚さ
        '
        Me.lbl縦壁厚さ.AutoSize = True
        Me.lbl縦壁厚さ.Location = New System.Drawing.Point(309, 171)
        Me.lbl縦壁厚さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縦壁厚さ.Name = "lbl縦壁厚さ"
        Me.lbl縦壁厚さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl縦壁厚さ.TabIndex = 131
        Me.lbl縦壁厚さ.Text = "縦壁厚さ"
        Me.lbl縦壁厚さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl穴位置幅
        '
        Me.lbl穴位置幅.AutoSize = True
        Me.lbl穴位置幅.Location = New System.Drawing.Point(306, 331)
        Me.lbl穴位置幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl穴位置幅.Name = "lbl穴位置幅"
        Me.lbl穴位置幅.Size = New System.Drawing.Size(59, 13)
        Me.lbl穴位置幅.TabIndex = 130
        Me.lbl穴位置幅.Text = "穴位置幅"
        Me.lbl穴位置幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl組数
        '
        Me.lbl組数.AutoSize = True
        Me.lbl組数.Location = New System.Drawing.Point(564, 315)
        Me.lbl組数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl組数.Name = "lbl組数"
        Me.lbl組数.Size = New System.Drawing.Size(33, 13)
        Me.lbl組数.TabIndex = 128
        Me.lbl組数.Text = "組数"
        Me.lbl組数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開き幅
        '
        Me.lbl開き幅.AutoSize = True
        Me.lbl開き幅.Location = New System.Drawing.Point(562, 171)
        Me.lbl開き幅.Name = "lbl開き幅"
        Me.lbl開き幅.Size = New System.Drawing.Size(43, 13)
        Me.lbl開き幅.TabIndex = 125
        Me.lbl開き幅.Text = "開き幅"
        Me.lbl開き幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法間余分
        '
        Me.lbl寸法間余分.AutoSize = True
        Me.lbl寸法間余分.Location = New System.Drawing.Point(495, 99)
        Me.lbl寸法間余分.Name = "lbl寸法間余分"
        Me.lbl寸法間余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法間余分.TabIndex = 124
        Me.lbl寸法間余分.Text = "間余分"
        Me.lbl寸法間余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(256, 376)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 35
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(336, 376)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 36
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(416, 376)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 37
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(496, 376)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 38
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 122
        Me.lblタイトル.Text = "流水路"
        '
        'chk縦壁使用
        '
        Me.chk縦壁使用.Location = New System.Drawing.Point(360, 144)
        Me.chk縦壁使用.Name = "chk縦壁使用"
        Me.chk縦壁使用.Size = New System.Drawing.Size(58, 24)
        Me.chk縦壁使用.TabIndex = 25
        Me.chk縦壁使用.Text = "縦壁"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(384, 48)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(65, 24)
        Me.chk基準線使用.TabIndex = 6
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(392, 72)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 7
        '
        'txt組数
        '
        Me.txt組数.Location = New System.Drawing.Point(600, 312)
        Me.txt組数.Name = "txt組数"
        Me.txt組数.Size = New System.Drawing.Size(56, 20)
        Me.txt組数.TabIndex = 31
        '
        'txt穴位置幅
        '
        Me.txt穴位置幅.Location = New System.Drawing.Point(368, 328)
        Me.txt穴位置幅.Name = "txt穴位置幅"
        Me.txt穴位置幅.Size = New System.Drawing.Size(56, 20)
        Me.txt穴位置幅.TabIndex = 30
        '
        'txt内径
        '
        Me.txt内径.Location = New System.Drawing.Point(172, 320)
        Me.txt内径.Name = "txt内径"
        Me.txt内径.Size = New System.Drawing.Size(65, 20)
        Me.txt内径.TabIndex = 23
        '
        'txtヤキバメ径
        '
        Me.txtヤキバメ径.Location = New System.Drawing.Point(220, 168)
        Me.txtヤキバメ径.Name = "txtヤキバメ径"
        Me.txtヤキバメ径.Size = New System.Drawing.Size(65, 20)
        Me.txtヤキバメ径.TabIndex = 21
        '
        'txt縦壁厚さ
        '
        Me.txt縦壁厚さ.Location = New System.Drawing.Point(368, 168)
        Me.txt縦壁厚さ.Name = "txt縦壁厚さ"
        Me.txt縦壁厚さ.Size = New System.Drawing.Size(56, 20)
        Me.txt縦壁厚さ.TabIndex = 26
        '
        'rdo基準点1_1
        '
        Me.rdo基準点1_1.AutoSize = True
        Me.rdo基準点1_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準点1_1.Name = "rdo基準点1_1"
        Me.rdo基準点1_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo基準点1_1.TabIndex = 0
        Me.rdo基準点1_1.Text = "左"
        Me.rdo基準点1_1.UseVisualStyleBackColor = True
        '
        'grp基準点1
        '
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_2)
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_1)
        Me.grp基準点1.Location = New System.Drawing.Point(72, 48)
        Me.grp基準点1.Name = "grp基準点1"
        Me.grp基準点1.Size = New System.Drawing.Size(98, 45)
        Me.grp基準点1.TabIndex = 1
        Me.grp基準点1.TabStop = False
        Me.grp基準点1.Text = "基準点1"
        '
        'txt底径
        '
        Me.txt底径.Location = New System.Drawing.Point(58, 368)
        Me.txt底径.Name = "txt底径"
        Me.txt底径.Size = New System.Drawing.Size(65, 20)
        Me.txt底径.TabIndex = 22
        '
        'txt外径
        '
        Me.txt外径.Location = New System.Drawing.Point(72, 144)
        Me.txt外径.Name = "txt外径"
        Me.txt外径.Size = New System.Drawing.Size(65, 20)
        Me.txt外径.TabIndex = 20
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(480, 144)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(65, 20)
        Me.txt長さ.TabIndex = 24
        '
        'txt開き幅
        '
        Me.txt開き幅.Location = New System.Drawing.Point(608, 168)
        Me.txt開き幅.Name = "txt開き幅"
        Me.txt開き幅.Size = New System.Drawing.Size(55, 20)
        Me.txt開き幅.TabIndex = 27
        '
        'txt寸法間余分
        '
        Me.txt寸法間余分.Location = New System.Drawing.Point(544, 96)
        Me.txt寸法間余分.Name = "txt寸法間余分"
        Me.txt寸法間余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法間余分.TabIndex = 11
        '
        'txt穴径
        '
        Me.txt穴径.Location = New System.Drawing.Point(354, 293)
        Me.txt穴径.Name = "txt穴径"
        Me.txt穴径.Size = New System.Drawing.Size(55, 20)
        Me.txt穴径.TabIndex = 29
        '
        'txt横壁厚さ
        '
        Me.txt横壁厚さ.Location = New System.Drawing.Point(643, 200)
        Me.txt横壁厚さ.Name = "txt横壁厚さ"
        Me.txt横壁厚さ.Size = New System.Drawing.Size(56, 20)
        Me.txt横壁厚さ.TabIndex = 28
        '
        'chk短縮表示
        '
        Me.chk短縮表示.Location = New System.Drawing.Point(240, 48)
        Me.chk短縮表示.Name = "chk短縮表示"
        Me.chk短縮表示.Size = New System.Drawing.Size(80, 24)
        Me.chk短縮表示.TabIndex = 3
        Me.chk短縮表示.Text = "短縮表示"
        '
        'lbl短縮長さ
        '
        Me.lbl短縮長さ.AutoSize = True
        Me.lbl短縮長さ.Location = New System.Drawing.Point(189, 75)
        Me.lbl短縮長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl短縮長さ.Name = "lbl短縮長さ"
        Me.lbl短縮長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl短縮長さ.TabIndex = 145
        Me.lbl短縮長さ.Text = "短縮長さ"
        Me.lbl短縮長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt短縮長さ
        '
        Me.txt短縮長さ.Location = New System.Drawing.Point(248, 72)
        Me.txt短縮長さ.Name = "txt短縮長さ"
        Me.txt短縮長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt短縮長さ.TabIndex = 4
        '
        'lbl寸法開始横余分
        '
        Me.lbl寸法開始横余分.AutoSize = True
        Me.lbl寸法開始横余分.Location = New System.Drawing.Point(469, 75)
        Me.lbl寸法開始横余分.Name = "lbl寸法開始横余分"
        Me.lbl寸法開始横余分.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法開始横余分.TabIndex = 150
        Me.lbl寸法開始横余分.Text = "開始横余分"
        Me.lbl寸法開始横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法開始横余分
        '
        Me.txt寸法開始横余分.Location = New System.Drawing.Point(544, 72)
        Me.txt寸法開始横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法開始横余分.Name = "txt寸法開始横余分"
        Me.txt寸法開始横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始横余分.TabIndex = 10
        '
        'lbl寸法開始縦余分
        '
        Me.lbl寸法開始縦余分.AutoSize = True
        Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(469, 51)
        Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
        Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法開始縦余分.TabIndex = 149
        Me.lbl寸法開始縦余分.Text = "開始縦余分"
        Me.lbl寸法開始縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法開始縦余分
        '
        Me.txt寸法開始縦余分.Location = New System.Drawing.Point(544, 48)
        Me.txt寸法開始縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
        Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始縦余分.TabIndex = 9
        '
        'chk寸法使用
        '
        Me.chk寸法使用.Location = New System.Drawing.Point(536, 24)
        Me.chk寸法使用.Name = "chk寸法使用"
        Me.chk寸法使用.Size = New System.Drawing.Size(78, 24)
        Me.chk寸法使用.TabIndex = 8
        Me.chk寸法使用.Text = "寸法使用"
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(616, 48)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 12
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(616, 80)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 13
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(120, 104)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 2
        '
        'btn特殊線
        '
        Me.btn特殊線.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn特殊線.Location = New System.Drawing.Point(248, 100)
        Me.btn特殊線.Name = "btn特殊線"
        Me.btn特殊線.Size = New System.Drawing.Size(64, 25)
        Me.btn特殊線.TabIndex = 5
        Me.btn特殊線.Text = "特殊線"
        Me.btn特殊線.UseVisualStyleBackColor = True
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(98, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 260
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(160, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frm流水路
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(724, 417)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn特殊線)
        Me.Controls.Add(lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.lbl寸法開始横余分)
        Me.Controls.Add(Me.txt寸法開始横余分)
        Me.Controls.Add(Me.lbl寸法開始縦余分)
        Me.Controls.Add(Me.txt寸法開始縦余分)
        Me.Controls.Add(Me.chk寸法使用)
        Me.Controls.Add(Me.chk短縮表示)
        Me.Controls.Add(Me.lbl短縮長さ)
        Me.Controls.Add(Me.txt短縮長さ)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.lbl穴径)
        Me.Controls.Add(Me.lbl横壁厚さ)
        Me.Controls.Add(Me.lin長さ)
        Me.Controls.Add(Me.lbl底径)
        Me.Controls.Add(Me.lbl縦壁厚さ)
        Me.Controls.Add(Me.lbl穴位置幅)
        Me.Controls.Add(Me.lbl組数)
        Me.Controls.Add(Me.lbl開き幅)
        Me.Controls.Add(Me.lbl寸法間余分)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(lbl内径)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.chk縦壁使用)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.txt組数)
        Me.Controls.Add(Me.txt穴位置幅)
        Me.Controls.Add(lblヤキバメ径)
        Me.Controls.Add(Me.txt内径)
        Me.Controls.Add(Me.txtヤキバメ径)
        Me.Controls.Add(Me.txt縦壁厚さ)
        Me.Controls.Add(Me.grp基準点1)
        Me.Controls.Add(Me.txt底径)
        Me.Controls.Add(Me.txt外径)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.txt開き幅)
        Me.Controls.Add(Me.txt寸法間余分)
        Me.Controls.Add(Me.txt穴径)
        Me.Controls.Add(Me.txt横壁厚さ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm流水路"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準点1.ResumeLayout(False)
        Me.grp基準点1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
