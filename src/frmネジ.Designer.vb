Partial Class frmネジ
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl図形種類 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmネジ))
        Me.rdo作図数_2 = New System.Windows.Forms.RadioButton
        Me.rdo作図向き_2 = New System.Windows.Forms.RadioButton
        Me.lbl余分長さ = New System.Windows.Forms.Label
        Me.lblヘッド長さ = New System.Windows.Forms.Label
        Me.lbl首下長さ = New System.Windows.Forms.Label
        Me.lbl穴数 = New System.Windows.Forms.Label
        Me.lbl底径 = New System.Windows.Forms.Label
        Me.lblヘッド径 = New System.Windows.Forms.Label
        Me.lbl基準サイズ = New System.Windows.Forms.Label
        Me.lbl開始角度 = New System.Windows.Forms.Label
        Me.lblネジ径 = New System.Windows.Forms.Label
        Me.lbl山無し長さ = New System.Windows.Forms.Label
        Me.lbl使用点数 = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.grp作図向き = New System.Windows.Forms.GroupBox
        Me.rdo作図向き_1 = New System.Windows.Forms.RadioButton
        Me.grp作図数 = New System.Windows.Forms.GroupBox
        Me.rdo作図数_1 = New System.Windows.Forms.RadioButton
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo基準サイズ_CS = New System.Windows.Forms.ComboBox
        Me.chk上出力 = New System.Windows.Forms.CheckBox
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.txtヘッド径 = New System.Windows.Forms.TextBox
        Me.txt開始角度 = New System.Windows.Forms.TextBox
        Me.txtPCD = New System.Windows.Forms.TextBox
        Me.txtヘッド長さ = New System.Windows.Forms.TextBox
        Me.cbo首下長さ = New System.Windows.Forms.ComboBox
        Me.txt底径 = New System.Windows.Forms.TextBox
        Me.cbo図形種類 = New System.Windows.Forms.ComboBox
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox
        Me.txtネジ径 = New System.Windows.Forms.TextBox
        Me.txt山無し長さ = New System.Windows.Forms.TextBox
        Me.txt穴数 = New System.Windows.Forms.TextBox
        Me.cbo基準サイズ_ホロ = New System.Windows.Forms.ComboBox
        Me.grp出力方向 = New System.Windows.Forms.GroupBox
        Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton
        Me.chk断面図使用 = New System.Windows.Forms.CheckBox
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.cbo基準サイズ_六角 = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_テーパ沈み = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_皿 = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_テーパ浮き = New System.Windows.Forms.ComboBox
        Me.chk下出力 = New System.Windows.Forms.CheckBox
        Me.chkスプリングワッシャ = New System.Windows.Forms.CheckBox
        Me.chk平ワッシャ = New System.Windows.Forms.CheckBox
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.btn基準点1_1 = New System.Windows.Forms.Button
        Me.btn基準点1_2 = New System.Windows.Forms.Button
        Me.lblPCD = New System.Windows.Forms.Label
        Me.cbo基準サイズ_ロールピン = New System.Windows.Forms.ComboBox
        lbl図形種類 = New System.Windows.Forms.Label
        Me.grp作図向き.SuspendLayout()
        Me.grp作図数.SuspendLayout()
        Me.grp出力方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl図形種類
        '
        lbl図形種類.AutoSize = True
        lbl図形種類.Location = New System.Drawing.Point(26, 51)
        lbl図形種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl図形種類.Name = "lbl図形種類"
        lbl図形種類.Size = New System.Drawing.Size(59, 13)
        lbl図形種類.TabIndex = 121
        lbl図形種類.Text = "図形種類"
        lbl図形種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'rdo作図向き_2
        '
        Me.rdo作図向き_2.AutoSize = True
        Me.rdo作図向き_2.Checked = True
        Me.rdo作図向き_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo作図向き_2.Name = "rdo作図向き_2"
        Me.rdo作図向き_2.Size = New System.Drawing.Size(64, 17)
        Me.rdo作図向き_2.TabIndex = 1
        Me.rdo作図向き_2.TabStop = True
        Me.rdo作図向き_2.Text = "正面図"
        Me.rdo作図向き_2.UseVisualStyleBackColor = True
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(397, 91)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 142
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'lblヘッド長さ
        '
        Me.lblヘッド長さ.AutoSize = True
        Me.lblヘッド長さ.Location = New System.Drawing.Point(123, 187)
        Me.lblヘッド長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblヘッド長さ.Name = "lblヘッド長さ"
        Me.lblヘッド長さ.Size = New System.Drawing.Size(62, 13)
        Me.lblヘッド長さ.TabIndex = 141
        Me.lblヘッド長さ.Text = "ヘッド長さ"
        Me.lblヘッド長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl首下長さ
        '
        Me.lbl首下長さ.Location = New System.Drawing.Point(214, 187)
        Me.lbl首下長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl首下長さ.Name = "lbl首下長さ"
        Me.lbl首下長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl首下長さ.TabIndex = 140
        Me.lbl首下長さ.Text = "首下長さ"
        Me.lbl首下長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl穴数
        '
        Me.lbl穴数.AutoSize = True
        Me.lbl穴数.Location = New System.Drawing.Point(300, 411)
        Me.lbl穴数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl穴数.Name = "lbl穴数"
        Me.lbl穴数.Size = New System.Drawing.Size(33, 13)
        Me.lbl穴数.TabIndex = 137
        Me.lbl穴数.Text = "穴数"
        Me.lbl穴数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl底径
        '
        Me.lbl底径.AutoSize = True
        Me.lbl底径.Location = New System.Drawing.Point(356, 267)
        Me.lbl底径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底径.Name = "lbl底径"
        Me.lbl底径.Size = New System.Drawing.Size(33, 13)
        Me.lbl底径.TabIndex = 134
        Me.lbl底径.Text = "底径"
        Me.lbl底径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblヘッド径
        '
        Me.lblヘッド径.AutoSize = True
        Me.lblヘッド径.Location = New System.Drawing.Point(85, 267)
        Me.lblヘッド径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblヘッド径.Name = "lblヘッド径"
        Me.lblヘッド径.Size = New System.Drawing.Size(52, 13)
        Me.lblヘッド径.TabIndex = 129
        Me.lblヘッド径.Text = "ヘッド径"
        Me.lblヘッド径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl基準サイズ
        '
        Me.lbl基準サイズ.AutoSize = True
        Me.lbl基準サイズ.Location = New System.Drawing.Point(52, 75)
        Me.lbl基準サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準サイズ.Name = "lbl基準サイズ"
        Me.lbl基準サイズ.Size = New System.Drawing.Size(33, 13)
        Me.lbl基準サイズ.TabIndex = 127
        Me.lbl基準サイズ.Text = "呼び"
        Me.lbl基準サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開始角度
        '
        Me.lbl開始角度.AutoSize = True
        Me.lbl開始角度.Location = New System.Drawing.Point(274, 435)
        Me.lbl開始角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開始角度.Name = "lbl開始角度"
        Me.lbl開始角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl開始角度.TabIndex = 126
        Me.lbl開始角度.Text = "開始角度"
        Me.lbl開始角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblネジ径
        '
        Me.lblネジ径.Location = New System.Drawing.Point(465, 267)
        Me.lblネジ径.Name = "lblネジ径"
        Me.lblネジ径.Size = New System.Drawing.Size(44, 13)
        Me.lblネジ径.TabIndex = 125
        Me.lblネジ径.Text = "ネジ径"
        Me.lblネジ径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl山無し長さ
        '
        Me.lbl山無し長さ.AutoSize = True
        Me.lbl山無し長さ.Location = New System.Drawing.Point(165, 331)
        Me.lbl山無し長さ.Name = "lbl山無し長さ"
        Me.lbl山無し長さ.Size = New System.Drawing.Size(66, 13)
        Me.lbl山無し長さ.TabIndex = 124
        Me.lbl山無し長さ.Text = "山無し長さ"
        Me.lbl山無し長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(234, 91)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 123
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(216, 480)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(63, 25)
        Me.btn初期化.TabIndex = 37
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(296, 480)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(63, 25)
        Me.btn作図.TabIndex = 38
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(376, 480)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(63, 25)
        Me.btn戻る.TabIndex = 39
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'grp作図向き
        '
        Me.grp作図向き.Controls.Add(Me.rdo作図向き_2)
        Me.grp作図向き.Controls.Add(Me.rdo作図向き_1)
        Me.grp作図向き.Location = New System.Drawing.Point(80, 104)
        Me.grp作図向き.Name = "grp作図向き"
        Me.grp作図向き.Size = New System.Drawing.Size(79, 69)
        Me.grp作図向き.TabIndex = 8
        Me.grp作図向き.TabStop = False
        Me.grp作図向き.Text = "作図向き"
        '
        'rdo作図向き_1
        '
        Me.rdo作図向き_1.AutoSize = True
        Me.rdo作図向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo作図向き_1.Name = "rdo作図向き_1"
        Me.rdo作図向き_1.Size = New System.Drawing.Size(64, 17)
        Me.rdo作図向き_1.TabIndex = 0
        Me.rdo作図向き_1.Text = "側面図"
        '
        'grp作図数
        '
        Me.grp作図数.Controls.Add(Me.rdo作図数_2)
        Me.grp作図数.Controls.Add(Me.rdo作図数_1)
        Me.grp作図数.Location = New System.Drawing.Point(256, 32)
        Me.grp作図数.Name = "grp作図数"
        Me.grp作図数.Size = New System.Drawing.Size(122, 45)
        Me.grp作図数.TabIndex = 10
        Me.grp作図数.TabStop = False
        Me.grp作図数.Text = "作図数"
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
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(46, 19)
        Me.lblタイトル.TabIndex = 122
        Me.lblタイトル.Text = "ネジ"
        '
        'cbo基準サイズ_CS
        '
        Me.cbo基準サイズ_CS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_CS.FormattingEnabled = True
        Me.cbo基準サイズ_CS.Location = New System.Drawing.Point(88, 72)
        Me.cbo基準サイズ_CS.MaxDropDownItems = 20
        Me.cbo基準サイズ_CS.Name = "cbo基準サイズ_CS"
        Me.cbo基準サイズ_CS.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_CS.TabIndex = 1
        '
        'chk上出力
        '
        Me.chk上出力.Location = New System.Drawing.Point(272, 400)
        Me.chk上出力.Name = "chk上出力"
        Me.chk上出力.Size = New System.Drawing.Size(69, 24)
        Me.chk上出力.TabIndex = 32
        Me.chk上出力.Text = "上出力"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(448, 64)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(69, 24)
        Me.chk基準線使用.TabIndex = 18
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(456, 88)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 19
        '
        'txtヘッド径
        '
        Me.txtヘッド径.Location = New System.Drawing.Point(140, 264)
        Me.txtヘッド径.Name = "txtヘッド径"
        Me.txtヘッド径.Size = New System.Drawing.Size(56, 20)
        Me.txtヘッド径.TabIndex = 23
        '
        'txt開始角度
        '
        Me.txt開始角度.Location = New System.Drawing.Point(336, 432)
        Me.txt開始角度.Name = "txt開始角度"
        Me.txt開始角度.Size = New System.Drawing.Size(56, 20)
        Me.txt開始角度.TabIndex = 31
        '
        'txtPCD
        '
        Me.txtPCD.Location = New System.Drawing.Point(140, 422)
        Me.txtPCD.Name = "txtPCD"
        Me.txtPCD.Size = New System.Drawing.Size(56, 20)
        Me.txtPCD.TabIndex = 29
        '
        'txtヘッド長さ
        '
        Me.txtヘッド長さ.Location = New System.Drawing.Point(188, 184)
        Me.txtヘッド長さ.Name = "txtヘッド長さ"
        Me.txtヘッド長さ.Size = New System.Drawing.Size(56, 20)
        Me.txtヘッド長さ.TabIndex = 22
        '
        'cbo首下長さ
        '
        Me.cbo首下長さ.FormattingEnabled = True
        Me.cbo首下長さ.Location = New System.Drawing.Point(272, 184)
        Me.cbo首下長さ.MaxDropDownItems = 20
        Me.cbo首下長さ.Name = "cbo首下長さ"
        Me.cbo首下長さ.Size = New System.Drawing.Size(65, 21)
        Me.cbo首下長さ.TabIndex = 25
        '
        'txt底径
        '
        Me.txt底径.Location = New System.Drawing.Point(392, 264)
        Me.txt底径.Name = "txt底径"
        Me.txt底径.Size = New System.Drawing.Size(56, 20)
        Me.txt底径.TabIndex = 28
        '
        'cbo図形種類
        '
        Me.cbo図形種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図形種類.FormattingEnabled = True
        Me.cbo図形種類.Location = New System.Drawing.Point(88, 48)
        Me.cbo図形種類.Name = "cbo図形種類"
        Me.cbo図形種類.Size = New System.Drawing.Size(144, 21)
        Me.cbo図形種類.TabIndex = 0
        '
        'cbo使用点数
        '
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(296, 88)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(64, 21)
        Me.cbo使用点数.TabIndex = 13
        '
        'txtネジ径
        '
        Me.txtネジ径.Location = New System.Drawing.Point(512, 264)
        Me.txtネジ径.Name = "txtネジ径"
        Me.txtネジ径.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ径.TabIndex = 27
        '
        'txt山無し長さ
        '
        Me.txt山無し長さ.Location = New System.Drawing.Point(234, 328)
        Me.txt山無し長さ.Name = "txt山無し長さ"
        Me.txt山無し長さ.Size = New System.Drawing.Size(55, 20)
        Me.txt山無し長さ.TabIndex = 26
        '
        'txt穴数
        '
        Me.txt穴数.Location = New System.Drawing.Point(336, 408)
        Me.txt穴数.Name = "txt穴数"
        Me.txt穴数.Size = New System.Drawing.Size(56, 20)
        Me.txt穴数.TabIndex = 30
        '
        'cbo基準サイズ_ホロ
        '
        Me.cbo基準サイズ_ホロ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_ホロ.FormattingEnabled = True
        Me.cbo基準サイズ_ホロ.Location = New System.Drawing.Point(488, 336)
        Me.cbo基準サイズ_ホロ.MaxDropDownItems = 20
        Me.cbo基準サイズ_ホロ.Name = "cbo基準サイズ_ホロ"
        Me.cbo基準サイズ_ホロ.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_ホロ.TabIndex = 4
        '
        'grp出力方向
        '
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_2)
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_1)
        Me.grp出力方向.Location = New System.Drawing.Point(264, 120)
        Me.grp出力方向.Name = "grp出力方向"
        Me.grp出力方向.Size = New System.Drawing.Size(97, 45)
        Me.grp出力方向.TabIndex = 14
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
        '
        'chk断面図使用
        '
        Me.chk断面図使用.Location = New System.Drawing.Point(448, 40)
        Me.chk断面図使用.Name = "chk断面図使用"
        Me.chk断面図使用.Size = New System.Drawing.Size(69, 24)
        Me.chk断面図使用.TabIndex = 17
        Me.chk断面図使用.Text = "断面図"
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(424, 128)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル1.TabIndex = 145
        Me.lbl項目タイトル1.Text = "同時出力"
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(48, 384)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル2.TabIndex = 146
        Me.lbl項目タイトル2.Text = "複数配置"
        '
        'cbo基準サイズ_六角
        '
        Me.cbo基準サイズ_六角.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_六角.FormattingEnabled = True
        Me.cbo基準サイズ_六角.Location = New System.Drawing.Point(328, 336)
        Me.cbo基準サイズ_六角.MaxDropDownItems = 20
        Me.cbo基準サイズ_六角.Name = "cbo基準サイズ_六角"
        Me.cbo基準サイズ_六角.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_六角.TabIndex = 2
        '
        'cbo基準サイズ_テーパ沈み
        '
        Me.cbo基準サイズ_テーパ沈み.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_テーパ沈み.FormattingEnabled = True
        Me.cbo基準サイズ_テーパ沈み.Location = New System.Drawing.Point(416, 360)
        Me.cbo基準サイズ_テーパ沈み.MaxDropDownItems = 20
        Me.cbo基準サイズ_テーパ沈み.Name = "cbo基準サイズ_テーパ沈み"
        Me.cbo基準サイズ_テーパ沈み.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_テーパ沈み.TabIndex = 6
        '
        'cbo基準サイズ_皿
        '
        Me.cbo基準サイズ_皿.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_皿.FormattingEnabled = True
        Me.cbo基準サイズ_皿.Location = New System.Drawing.Point(408, 336)
        Me.cbo基準サイズ_皿.MaxDropDownItems = 20
        Me.cbo基準サイズ_皿.Name = "cbo基準サイズ_皿"
        Me.cbo基準サイズ_皿.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_皿.TabIndex = 3
        '
        'cbo基準サイズ_テーパ浮き
        '
        Me.cbo基準サイズ_テーパ浮き.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_テーパ浮き.FormattingEnabled = True
        Me.cbo基準サイズ_テーパ浮き.Location = New System.Drawing.Point(328, 360)
        Me.cbo基準サイズ_テーパ浮き.MaxDropDownItems = 20
        Me.cbo基準サイズ_テーパ浮き.Name = "cbo基準サイズ_テーパ浮き"
        Me.cbo基準サイズ_テーパ浮き.Size = New System.Drawing.Size(88, 21)
        Me.cbo基準サイズ_テーパ浮き.TabIndex = 5
        '
        'chk下出力
        '
        Me.chk下出力.Location = New System.Drawing.Point(272, 440)
        Me.chk下出力.Name = "chk下出力"
        Me.chk下出力.Size = New System.Drawing.Size(69, 24)
        Me.chk下出力.TabIndex = 33
        Me.chk下出力.Text = "下出力"
        '
        'chkスプリングワッシャ
        '
        Me.chkスプリングワッシャ.Location = New System.Drawing.Point(432, 152)
        Me.chkスプリングワッシャ.Name = "chkスプリングワッシャ"
        Me.chkスプリングワッシャ.Size = New System.Drawing.Size(124, 24)
        Me.chkスプリングワッシャ.TabIndex = 20
        Me.chkスプリングワッシャ.Text = "スプリングワッシャ"
        '
        'chk平ワッシャ
        '
        Me.chk平ワッシャ.Location = New System.Drawing.Point(432, 176)
        Me.chk平ワッシャ.Name = "chk平ワッシャ"
        Me.chk平ワッシャ.Size = New System.Drawing.Size(88, 24)
        Me.chk平ワッシャ.TabIndex = 21
        Me.chk平ワッシャ.Text = "平ワッシャ"
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(384, 214)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 35
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1_1
        '
        Me.btn基準点1_1.Location = New System.Drawing.Point(128, 214)
        Me.btn基準点1_1.Name = "btn基準点1_1"
        Me.btn基準点1_1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1_1.TabIndex = 34
        Me.btn基準点1_1.Text = "基準点1"
        Me.btn基準点1_1.UseVisualStyleBackColor = True
        '
        'btn基準点1_2
        '
        Me.btn基準点1_2.Location = New System.Drawing.Point(136, 382)
        Me.btn基準点1_2.Name = "btn基準点1_2"
        Me.btn基準点1_2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1_2.TabIndex = 36
        Me.btn基準点1_2.Text = "基準点1"
        Me.btn基準点1_2.UseVisualStyleBackColor = True
        '
        'lblPCD
        '
        Me.lblPCD.AutoSize = True
        Me.lblPCD.Location = New System.Drawing.Point(105, 425)
        Me.lblPCD.Name = "lblPCD"
        Me.lblPCD.Size = New System.Drawing.Size(32, 13)
        Me.lblPCD.TabIndex = 157
        Me.lblPCD.Text = "PCD"
        '
        'cbo基準サイズ_ロールピン
        '
        Me.cbo基準サイズ_ロールピン.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_ロールピン.FormattingEnabled = True
        Me.cbo基準サイズ_ロールピン.Location = New System.Drawing.Point(496, 360)
        Me.cbo基準サイズ_ロールピン.MaxDropDownItems = 20
        Me.cbo基準サイズ_ロールピン.Name = "cbo基準サイズ_ロールピン"
        Me.cbo基準サイズ_ロールピン.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_ロールピン.TabIndex = 7
        '
        'frmネジ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(593, 521)
        Me.Controls.Add(Me.cbo基準サイズ_ロールピン)
        Me.Controls.Add(Me.lblPCD)
        Me.Controls.Add(Me.btn基準点1_2)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1_1)
        Me.Controls.Add(Me.chk平ワッシャ)
        Me.Controls.Add(Me.chkスプリングワッシャ)
        Me.Controls.Add(Me.chk下出力)
        Me.Controls.Add(Me.cbo基準サイズ_テーパ浮き)
        Me.Controls.Add(Me.cbo基準サイズ_皿)
        Me.Controls.Add(Me.cbo基準サイズ_テーパ沈み)
        Me.Controls.Add(Me.cbo基準サイズ_六角)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.chk断面図使用)
        Me.Controls.Add(Me.grp出力方向)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.lblヘッド長さ)
        Me.Controls.Add(Me.lbl首下長さ)
        Me.Controls.Add(Me.lbl穴数)
        Me.Controls.Add(Me.lbl底径)
        Me.Controls.Add(Me.lblヘッド径)
        Me.Controls.Add(Me.lbl基準サイズ)
        Me.Controls.Add(Me.lbl開始角度)
        Me.Controls.Add(Me.lblネジ径)
        Me.Controls.Add(Me.lbl山無し長さ)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.grp作図向き)
        Me.Controls.Add(Me.grp作図数)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.cbo基準サイズ_CS)
        Me.Controls.Add(Me.chk上出力)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.txtヘッド径)
        Me.Controls.Add(Me.txt開始角度)
        Me.Controls.Add(Me.txtPCD)
        Me.Controls.Add(lbl図形種類)
        Me.Controls.Add(Me.txtヘッド長さ)
        Me.Controls.Add(Me.cbo首下長さ)
        Me.Controls.Add(Me.txt底径)
        Me.Controls.Add(Me.cbo図形種類)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.txtネジ径)
        Me.Controls.Add(Me.txt山無し長さ)
        Me.Controls.Add(Me.txt穴数)
        Me.Controls.Add(Me.cbo基準サイズ_ホロ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmネジ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp作図向き.ResumeLayout(False)
        Me.grp作図向き.PerformLayout()
        Me.grp作図数.ResumeLayout(False)
        Me.grp作図数.PerformLayout()
        Me.grp出力方向.ResumeLayout(False)
        Me.grp出力方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
