Partial Class frmネジ穴
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナ生成のコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        Dim lbl図形種類 As System.Windows.Forms.Label
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmネジ穴))
        Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton
        Me.lblPCD = New System.Windows.Forms.Label
        Me.btn基準点1_2 = New System.Windows.Forms.Button
        Me.btn基準点1_1 = New System.Windows.Forms.Button
        Me.chk下出力 = New System.Windows.Forms.CheckBox
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.grp出力方向 = New System.Windows.Forms.GroupBox
        Me.lbl余分長さ = New System.Windows.Forms.Label
        Me.lblネジ深さ = New System.Windows.Forms.Label
        Me.lbl穴数 = New System.Windows.Forms.Label
        Me.lbl底径 = New System.Windows.Forms.Label
        Me.lblネジ径 = New System.Windows.Forms.Label
        Me.lbl開始角度 = New System.Windows.Forms.Label
        Me.lbl下穴深さ = New System.Windows.Forms.Label
        Me.lbl使用点数 = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.grp作図向き = New System.Windows.Forms.GroupBox
        Me.rdo作図向き_2 = New System.Windows.Forms.RadioButton
        Me.rdo作図向き_1 = New System.Windows.Forms.RadioButton
        Me.cbo基準サイズ_センターC = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_センターB = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_センターA = New System.Windows.Forms.ComboBox
        Me.grp作図数 = New System.Windows.Forms.GroupBox
        Me.rdo作図数_2 = New System.Windows.Forms.RadioButton
        Me.rdo作図数_1 = New System.Windows.Forms.RadioButton
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.chk上出力 = New System.Windows.Forms.CheckBox
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.txtネジ径 = New System.Windows.Forms.TextBox
        Me.txtネジ深さ = New System.Windows.Forms.TextBox
        Me.txt開始角度 = New System.Windows.Forms.TextBox
        Me.txtPCD = New System.Windows.Forms.TextBox
        Me.cbo図形種類 = New System.Windows.Forms.ComboBox
        Me.txt底径 = New System.Windows.Forms.TextBox
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox
        Me.txt下穴深さ = New System.Windows.Forms.TextBox
        Me.txt穴数 = New System.Windows.Forms.TextBox
        Me.lbl形状 = New System.Windows.Forms.Label
        Me.cbo形状 = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_テーパ = New System.Windows.Forms.ComboBox
        Me.cbo基準サイズ_皿ビス = New System.Windows.Forms.ComboBox
        Me.lbl基準サイズ = New System.Windows.Forms.Label
        Me.cbo基準サイズ = New System.Windows.Forms.ComboBox
        Me.lbl引出線横余分 = New System.Windows.Forms.Label
        Me.txt引出線横余分 = New System.Windows.Forms.TextBox
        Me.lbl引出線縦余分 = New System.Windows.Forms.Label
        Me.txt引出線縦余分 = New System.Windows.Forms.TextBox
        Me.chk引出線使用 = New System.Windows.Forms.CheckBox
        Me.grp引出線方向 = New System.Windows.Forms.GroupBox
        Me.rdo引出線方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo引出線方向_1 = New System.Windows.Forms.RadioButton
        Me.lblピッチ表記 = New System.Windows.Forms.Label
        Me.cboピッチ表記 = New System.Windows.Forms.ComboBox
        Me.lblピッチ = New System.Windows.Forms.Label
        Me.lblピッチ_h = New System.Windows.Forms.Label
        Me.cboピッチ = New System.Windows.Forms.ComboBox
        Me.lblネジ方向表記 = New System.Windows.Forms.Label
        Me.cboネジ方向表記 = New System.Windows.Forms.ComboBox
        Me.grp基準点2 = New System.Windows.Forms.GroupBox
        Me.rdo基準点2_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準点2_1 = New System.Windows.Forms.RadioButton
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.lblネジ底径 = New System.Windows.Forms.Label
        Me.txtネジ底径 = New System.Windows.Forms.TextBox
        Me.btn引出線 = New System.Windows.Forms.Button
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl図形種類 = New System.Windows.Forms.Label
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp出力方向.SuspendLayout()
        Me.grp作図向き.SuspendLayout()
        Me.grp作図数.SuspendLayout()
        Me.grp引出線方向.SuspendLayout()
        Me.grp基準点2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl図形種類
        '
        lbl図形種類.AutoSize = True
        lbl図形種類.Location = New System.Drawing.Point(26, 83)
        lbl図形種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl図形種類.Name = "lbl図形種類"
        lbl図形種類.Size = New System.Drawing.Size(59, 13)
        lbl図形種類.TabIndex = 192
        lbl図形種類.Text = "図形種類"
        lbl図形種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdo出力方向_2
        '
        Me.rdo出力方向_2.AutoSize = True
        Me.rdo出力方向_2.Checked = True
        Me.rdo出力方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo出力方向_2.Name = "rdo出力方向_2"
        Me.rdo出力方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo出力方向_2.TabIndex = 2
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
        Me.rdo出力方向_1.TabIndex = 1
        Me.rdo出力方向_1.Text = "左"
        '
        'lblPCD
        '
        Me.lblPCD.AutoSize = True
        Me.lblPCD.Location = New System.Drawing.Point(189, 417)
        Me.lblPCD.Name = "lblPCD"
        Me.lblPCD.Size = New System.Drawing.Size(32, 13)
        Me.lblPCD.TabIndex = 207
        Me.lblPCD.Text = "PCD"
        '
        'btn基準点1_2
        '
        Me.btn基準点1_2.Location = New System.Drawing.Point(200, 368)
        Me.btn基準点1_2.Name = "btn基準点1_2"
        Me.btn基準点1_2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1_2.TabIndex = 57
        Me.btn基準点1_2.Text = "基準点1"
        Me.btn基準点1_2.UseVisualStyleBackColor = True
        '
        'btn基準点1_1
        '
        Me.btn基準点1_1.Location = New System.Drawing.Point(200, 208)
        Me.btn基準点1_1.Name = "btn基準点1_1"
        Me.btn基準点1_1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1_1.TabIndex = 55
        Me.btn基準点1_1.Text = "基準点1"
        Me.btn基準点1_1.UseVisualStyleBackColor = True
        '
        'chk下出力
        '
        Me.chk下出力.Location = New System.Drawing.Point(344, 432)
        Me.chk下出力.Name = "chk下出力"
        Me.chk下出力.Size = New System.Drawing.Size(69, 24)
        Me.chk下出力.TabIndex = 47
        Me.chk下出力.Text = "下出力"
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(96, 368)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル2.TabIndex = 206
        Me.lbl項目タイトル2.Text = "複数配置"
        '
        'grp出力方向
        '
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_2)
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_1)
        Me.grp出力方向.Location = New System.Drawing.Point(268, 104)
        Me.grp出力方向.Name = "grp出力方向"
        Me.grp出力方向.Size = New System.Drawing.Size(97, 45)
        Me.grp出力方向.TabIndex = 11
        Me.grp出力方向.TabStop = False
        Me.grp出力方向.Text = "出力方向"
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(397, 43)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 204
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'lblネジ深さ
        '
        Me.lblネジ深さ.Location = New System.Drawing.Point(208, 187)
        Me.lblネジ深さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ深さ.Name = "lblネジ深さ"
        Me.lblネジ深さ.Size = New System.Drawing.Size(62, 13)
        Me.lblネジ深さ.TabIndex = 202
        Me.lblネジ深さ.Text = "ネジ深さ"
        Me.lblネジ深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl穴数
        '
        Me.lbl穴数.AutoSize = True
        Me.lbl穴数.Location = New System.Drawing.Point(444, 403)
        Me.lbl穴数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl穴数.Name = "lbl穴数"
        Me.lbl穴数.Size = New System.Drawing.Size(33, 13)
        Me.lbl穴数.TabIndex = 201
        Me.lbl穴数.Text = "穴数"
        Me.lbl穴数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl底径
        '
        Me.lbl底径.Location = New System.Drawing.Point(344, 259)
        Me.lbl底径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底径.Name = "lbl底径"
        Me.lbl底径.Size = New System.Drawing.Size(61, 13)
        Me.lbl底径.TabIndex = 200
        Me.lbl底径.Text = "下穴径"
        Me.lbl底径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblネジ径
        '
        Me.lblネジ径.Location = New System.Drawing.Point(128, 259)
        Me.lblネジ径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ径.Name = "lblネジ径"
        Me.lblネジ径.Size = New System.Drawing.Size(69, 13)
        Me.lblネジ径.TabIndex = 199
        Me.lblネジ径.Text = "ネジ径"
        Me.lblネジ径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開始角度
        '
        Me.lbl開始角度.AutoSize = True
        Me.lbl開始角度.Location = New System.Drawing.Point(418, 427)
        Me.lbl開始角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開始角度.Name = "lbl開始角度"
        Me.lbl開始角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl開始角度.TabIndex = 197
        Me.lbl開始角度.Text = "開始角度"
        Me.lbl開始角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl下穴深さ
        '
        Me.lbl下穴深さ.Location = New System.Drawing.Point(208, 331)
        Me.lbl下穴深さ.Name = "lbl下穴深さ"
        Me.lbl下穴深さ.Size = New System.Drawing.Size(69, 13)
        Me.lbl下穴深さ.TabIndex = 195
        Me.lbl下穴深さ.Text = "下穴深さ"
        Me.lbl下穴深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(234, 75)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 194
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(264, 472)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 58
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(344, 472)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 59
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(424, 472)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 60
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'grp作図向き
        '
        Me.grp作図向き.Controls.Add(Me.rdo作図向き_2)
        Me.grp作図向き.Controls.Add(Me.rdo作図向き_1)
        Me.grp作図向き.Location = New System.Drawing.Point(80, 136)
        Me.grp作図向き.Name = "grp作図向き"
        Me.grp作図向き.Size = New System.Drawing.Size(79, 69)
        Me.grp作図向き.TabIndex = 8
        Me.grp作図向き.TabStop = False
        Me.grp作図向き.Text = "作図向き"
        '
        'rdo作図向き_2
        '
        Me.rdo作図向き_2.AutoSize = True
        Me.rdo作図向き_2.Checked = True
        Me.rdo作図向き_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo作図向き_2.Name = "rdo作図向き_2"
        Me.rdo作図向き_2.Size = New System.Drawing.Size(64, 17)
        Me.rdo作図向き_2.TabIndex = 2
        Me.rdo作図向き_2.TabStop = True
        Me.rdo作図向き_2.Text = "正面図"
        Me.rdo作図向き_2.UseVisualStyleBackColor = True
        '
        'rdo作図向き_1
        '
        Me.rdo作図向き_1.AutoSize = True
        Me.rdo作図向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo作図向き_1.Name = "rdo作図向き_1"
        Me.rdo作図向き_1.Size = New System.Drawing.Size(64, 17)
        Me.rdo作図向き_1.TabIndex = 1
        Me.rdo作図向き_1.Text = "側面図"
        '
        'cbo基準サイズ_センターC
        '
        Me.cbo基準サイズ_センターC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_センターC.FormattingEnabled = True
        Me.cbo基準サイズ_センターC.Location = New System.Drawing.Point(120, 128)
        Me.cbo基準サイズ_センターC.MaxDropDownItems = 20
        Me.cbo基準サイズ_センターC.Name = "cbo基準サイズ_センターC"
        Me.cbo基準サイズ_センターC.Size = New System.Drawing.Size(104, 21)
        Me.cbo基準サイズ_センターC.TabIndex = 7
        '
        'cbo基準サイズ_センターB
        '
        Me.cbo基準サイズ_センターB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_センターB.FormattingEnabled = True
        Me.cbo基準サイズ_センターB.Location = New System.Drawing.Point(104, 128)
        Me.cbo基準サイズ_センターB.MaxDropDownItems = 20
        Me.cbo基準サイズ_センターB.Name = "cbo基準サイズ_センターB"
        Me.cbo基準サイズ_センターB.Size = New System.Drawing.Size(120, 21)
        Me.cbo基準サイズ_センターB.TabIndex = 6
        '
        'cbo基準サイズ_センターA
        '
        Me.cbo基準サイズ_センターA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_センターA.FormattingEnabled = True
        Me.cbo基準サイズ_センターA.Location = New System.Drawing.Point(88, 128)
        Me.cbo基準サイズ_センターA.MaxDropDownItems = 20
        Me.cbo基準サイズ_センターA.Name = "cbo基準サイズ_センターA"
        Me.cbo基準サイズ_センターA.Size = New System.Drawing.Size(104, 21)
        Me.cbo基準サイズ_センターA.TabIndex = 5
        '
        'grp作図数
        '
        Me.grp作図数.Controls.Add(Me.rdo作図数_2)
        Me.grp作図数.Controls.Add(Me.rdo作図数_1)
        Me.grp作図数.Location = New System.Drawing.Point(256, 16)
        Me.grp作図数.Name = "grp作図数"
        Me.grp作図数.Size = New System.Drawing.Size(122, 45)
        Me.grp作図数.TabIndex = 9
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
        Me.rdo作図数_2.TabIndex = 2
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
        Me.rdo作図数_1.TabIndex = 1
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
        Me.lblタイトル.Size = New System.Drawing.Size(66, 19)
        Me.lblタイトル.TabIndex = 193
        Me.lblタイトル.Text = "ネジ穴"
        '
        'chk上出力
        '
        Me.chk上出力.Location = New System.Drawing.Point(344, 392)
        Me.chk上出力.Name = "chk上出力"
        Me.chk上出力.Size = New System.Drawing.Size(69, 24)
        Me.chk上出力.TabIndex = 46
        Me.chk上出力.Text = "上出力"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(448, 16)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(69, 24)
        Me.chk基準線使用.TabIndex = 13
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(456, 40)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 14
        '
        'txtネジ径
        '
        Me.txtネジ径.Location = New System.Drawing.Point(200, 256)
        Me.txtネジ径.Name = "txtネジ径"
        Me.txtネジ径.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ径.TabIndex = 36
        '
        'txtネジ深さ
        '
        Me.txtネジ深さ.Location = New System.Drawing.Point(272, 184)
        Me.txtネジ深さ.Name = "txtネジ深さ"
        Me.txtネジ深さ.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ深さ.TabIndex = 35
        '
        'txt開始角度
        '
        Me.txt開始角度.Location = New System.Drawing.Point(480, 424)
        Me.txt開始角度.Name = "txt開始角度"
        Me.txt開始角度.Size = New System.Drawing.Size(56, 20)
        Me.txt開始角度.TabIndex = 49
        '
        'txtPCD
        '
        Me.txtPCD.Location = New System.Drawing.Point(224, 414)
        Me.txtPCD.Name = "txtPCD"
        Me.txtPCD.Size = New System.Drawing.Size(56, 20)
        Me.txtPCD.TabIndex = 45
        '
        'cbo図形種類
        '
        Me.cbo図形種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図形種類.FormattingEnabled = True
        Me.cbo図形種類.Location = New System.Drawing.Point(88, 80)
        Me.cbo図形種類.Name = "cbo図形種類"
        Me.cbo図形種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo図形種類.TabIndex = 0
        '
        'txt底径
        '
        Me.txt底径.Location = New System.Drawing.Point(408, 256)
        Me.txt底径.Name = "txt底径"
        Me.txt底径.Size = New System.Drawing.Size(56, 20)
        Me.txt底径.TabIndex = 38
        '
        'cbo使用点数
        '
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(296, 72)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(64, 21)
        Me.cbo使用点数.TabIndex = 10
        '
        'txt下穴深さ
        '
        Me.txt下穴深さ.Location = New System.Drawing.Point(280, 328)
        Me.txt下穴深さ.Name = "txt下穴深さ"
        Me.txt下穴深さ.Size = New System.Drawing.Size(55, 20)
        Me.txt下穴深さ.TabIndex = 39
        '
        'txt穴数
        '
        Me.txt穴数.Location = New System.Drawing.Point(480, 400)
        Me.txt穴数.Name = "txt穴数"
        Me.txt穴数.Size = New System.Drawing.Size(56, 20)
        Me.txt穴数.TabIndex = 48
        '
        'lbl形状
        '
        Me.lbl形状.AutoSize = True
        Me.lbl形状.Location = New System.Drawing.Point(52, 123)
        Me.lbl形状.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl形状.Name = "lbl形状"
        Me.lbl形状.Size = New System.Drawing.Size(33, 13)
        Me.lbl形状.TabIndex = 263
        Me.lbl形状.Text = "形状"
        Me.lbl形状.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo形状
        '
        Me.cbo形状.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo形状.FormattingEnabled = True
        Me.cbo形状.Location = New System.Drawing.Point(88, 120)
        Me.cbo形状.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo形状.MaxDropDownItems = 20
        Me.cbo形状.Name = "cbo形状"
        Me.cbo形状.Size = New System.Drawing.Size(96, 21)
        Me.cbo形状.TabIndex = 4
        '
        'cbo基準サイズ_テーパ
        '
        Me.cbo基準サイズ_テーパ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_テーパ.FormattingEnabled = True
        Me.cbo基準サイズ_テーパ.Location = New System.Drawing.Point(120, 104)
        Me.cbo基準サイズ_テーパ.MaxDropDownItems = 20
        Me.cbo基準サイズ_テーパ.Name = "cbo基準サイズ_テーパ"
        Me.cbo基準サイズ_テーパ.Size = New System.Drawing.Size(88, 21)
        Me.cbo基準サイズ_テーパ.TabIndex = 3
        '
        'cbo基準サイズ_皿ビス
        '
        Me.cbo基準サイズ_皿ビス.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_皿ビス.FormattingEnabled = True
        Me.cbo基準サイズ_皿ビス.Location = New System.Drawing.Point(104, 104)
        Me.cbo基準サイズ_皿ビス.MaxDropDownItems = 20
        Me.cbo基準サイズ_皿ビス.Name = "cbo基準サイズ_皿ビス"
        Me.cbo基準サイズ_皿ビス.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_皿ビス.TabIndex = 2
        '
        'lbl基準サイズ
        '
        Me.lbl基準サイズ.AutoSize = True
        Me.lbl基準サイズ.Location = New System.Drawing.Point(52, 107)
        Me.lbl基準サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準サイズ.Name = "lbl基準サイズ"
        Me.lbl基準サイズ.Size = New System.Drawing.Size(33, 13)
        Me.lbl基準サイズ.TabIndex = 270
        Me.lbl基準サイズ.Text = "呼び"
        Me.lbl基準サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準サイズ
        '
        Me.cbo基準サイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ.FormattingEnabled = True
        Me.cbo基準サイズ.Location = New System.Drawing.Point(88, 104)
        Me.cbo基準サイズ.MaxDropDownItems = 20
        Me.cbo基準サイズ.Name = "cbo基準サイズ"
        Me.cbo基準サイズ.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ.TabIndex = 1
        '
        'lbl引出線横余分
        '
        Me.lbl引出線横余分.AutoSize = True
        Me.lbl引出線横余分.Location = New System.Drawing.Point(407, 123)
        Me.lbl引出線横余分.Name = "lbl引出線横余分"
        Me.lbl引出線横余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線横余分.TabIndex = 276
        Me.lbl引出線横余分.Text = "横余分"
        Me.lbl引出線横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線横余分
        '
        Me.txt引出線横余分.Location = New System.Drawing.Point(456, 120)
        Me.txt引出線横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt引出線横余分.Name = "txt引出線横余分"
        Me.txt引出線横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線横余分.TabIndex = 17
        '
        'lbl引出線縦余分
        '
        Me.lbl引出線縦余分.AutoSize = True
        Me.lbl引出線縦余分.Location = New System.Drawing.Point(407, 99)
        Me.lbl引出線縦余分.Name = "lbl引出線縦余分"
        Me.lbl引出線縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線縦余分.TabIndex = 275
        Me.lbl引出線縦余分.Text = "縦余分"
        Me.lbl引出線縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線縦余分
        '
        Me.txt引出線縦余分.Location = New System.Drawing.Point(456, 96)
        Me.txt引出線縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt引出線縦余分.Name = "txt引出線縦余分"
        Me.txt引出線縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線縦余分.TabIndex = 16
        '
        'chk引出線使用
        '
        Me.chk引出線使用.Location = New System.Drawing.Point(448, 72)
        Me.chk引出線使用.Name = "chk引出線使用"
        Me.chk引出線使用.Size = New System.Drawing.Size(94, 24)
        Me.chk引出線使用.TabIndex = 15
        Me.chk引出線使用.Text = "引出線使用"
        '
        'grp引出線方向
        '
        Me.grp引出線方向.Controls.Add(Me.rdo引出線方向_2)
        Me.grp引出線方向.Controls.Add(Me.rdo引出線方向_1)
        Me.grp引出線方向.Location = New System.Drawing.Point(560, 96)
        Me.grp引出線方向.Name = "grp引出線方向"
        Me.grp引出線方向.Size = New System.Drawing.Size(98, 45)
        Me.grp引出線方向.TabIndex = 19
        Me.grp引出線方向.TabStop = False
        Me.grp引出線方向.Text = "引出線方向"
        '
        'rdo引出線方向_2
        '
        Me.rdo引出線方向_2.AutoSize = True
        Me.rdo引出線方向_2.Checked = True
        Me.rdo引出線方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo引出線方向_2.Name = "rdo引出線方向_2"
        Me.rdo引出線方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo引出線方向_2.TabIndex = 2
        Me.rdo引出線方向_2.TabStop = True
        Me.rdo引出線方向_2.Text = "下"
        Me.rdo引出線方向_2.UseVisualStyleBackColor = True
        '
        'rdo引出線方向_1
        '
        Me.rdo引出線方向_1.AutoSize = True
        Me.rdo引出線方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo引出線方向_1.Name = "rdo引出線方向_1"
        Me.rdo引出線方向_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo引出線方向_1.TabIndex = 1
        Me.rdo引出線方向_1.Text = "上"
        Me.rdo引出線方向_1.UseVisualStyleBackColor = True
        '
        'lblピッチ表記
        '
        Me.lblピッチ表記.AutoSize = True
        Me.lblピッチ表記.Location = New System.Drawing.Point(546, 155)
        Me.lblピッチ表記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ表記.Name = "lblピッチ表記"
        Me.lblピッチ表記.Size = New System.Drawing.Size(67, 13)
        Me.lblピッチ表記.TabIndex = 279
        Me.lblピッチ表記.Text = "ピッチ表記"
        Me.lblピッチ表記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboピッチ表記
        '
        Me.cboピッチ表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboピッチ表記.FormattingEnabled = True
        Me.cboピッチ表記.Location = New System.Drawing.Point(616, 152)
        Me.cboピッチ表記.Name = "cboピッチ表記"
        Me.cboピッチ表記.Size = New System.Drawing.Size(78, 21)
        Me.cboピッチ表記.TabIndex = 20
        '
        'lblピッチ
        '
        Me.lblピッチ.AutoSize = True
        Me.lblピッチ.Location = New System.Drawing.Point(572, 180)
        Me.lblピッチ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ.Name = "lblピッチ"
        Me.lblピッチ.Size = New System.Drawing.Size(41, 13)
        Me.lblピッチ.TabIndex = 281
        Me.lblピッチ.Text = "ピッチ"
        Me.lblピッチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblピッチ_h
        '
        Me.lblピッチ_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblピッチ_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblピッチ_h.Location = New System.Drawing.Point(616, 176)
        Me.lblピッチ_h.Name = "lblピッチ_h"
        Me.lblピッチ_h.Size = New System.Drawing.Size(65, 20)
        Me.lblピッチ_h.TabIndex = 280
        Me.lblピッチ_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboピッチ
        '
        Me.cboピッチ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboピッチ.FormattingEnabled = True
        Me.cboピッチ.Location = New System.Drawing.Point(632, 176)
        Me.cboピッチ.Name = "cboピッチ"
        Me.cboピッチ.Size = New System.Drawing.Size(65, 21)
        Me.cboピッチ.TabIndex = 21
        '
        'lblネジ方向表記
        '
        Me.lblネジ方向表記.AutoSize = True
        Me.lblネジ方向表記.Location = New System.Drawing.Point(530, 207)
        Me.lblネジ方向表記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ方向表記.Name = "lblネジ方向表記"
        Me.lblネジ方向表記.Size = New System.Drawing.Size(83, 13)
        Me.lblネジ方向表記.TabIndex = 284
        Me.lblネジ方向表記.Text = "ネジ方向表記"
        Me.lblネジ方向表記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboネジ方向表記
        '
        Me.cboネジ方向表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboネジ方向表記.FormattingEnabled = True
        Me.cboネジ方向表記.Location = New System.Drawing.Point(616, 204)
        Me.cboネジ方向表記.Name = "cboネジ方向表記"
        Me.cboネジ方向表記.Size = New System.Drawing.Size(78, 21)
        Me.cboネジ方向表記.TabIndex = 22
        '
        'grp基準点2
        '
        Me.grp基準点2.Controls.Add(Me.rdo基準点2_2)
        Me.grp基準点2.Controls.Add(Me.rdo基準点2_1)
        Me.grp基準点2.Location = New System.Drawing.Point(56, 288)
        Me.grp基準点2.Name = "grp基準点2"
        Me.grp基準点2.Size = New System.Drawing.Size(138, 69)
        Me.grp基準点2.TabIndex = 12
        Me.grp基準点2.TabStop = False
        Me.grp基準点2.Text = "基準点2"
        '
        'rdo基準点2_2
        '
        Me.rdo基準点2_2.AutoSize = True
        Me.rdo基準点2_2.Checked = True
        Me.rdo基準点2_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo基準点2_2.Name = "rdo基準点2_2"
        Me.rdo基準点2_2.Size = New System.Drawing.Size(122, 17)
        Me.rdo基準点2_2.TabIndex = 2
        Me.rdo基準点2_2.TabStop = True
        Me.rdo基準点2_2.Text = "角度と距離を使用"
        Me.rdo基準点2_2.UseVisualStyleBackColor = True
        '
        'rdo基準点2_1
        '
        Me.rdo基準点2_1.AutoSize = True
        Me.rdo基準点2_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準点2_1.Name = "rdo基準点2_1"
        Me.rdo基準点2_1.Size = New System.Drawing.Size(101, 17)
        Me.rdo基準点2_1.TabIndex = 1
        Me.rdo基準点2_1.Text = "角度だけ使用"
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(360, 296)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 56
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'lblネジ底径
        '
        Me.lblネジ底径.AutoSize = True
        Me.lblネジ底径.Location = New System.Drawing.Point(476, 259)
        Me.lblネジ底径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ底径.Name = "lblネジ底径"
        Me.lblネジ底径.Size = New System.Drawing.Size(57, 13)
        Me.lblネジ底径.TabIndex = 286
        Me.lblネジ底径.Text = "ネジ底径"
        Me.lblネジ底径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtネジ底径
        '
        Me.txtネジ底径.Location = New System.Drawing.Point(536, 256)
        Me.txtネジ底径.Name = "txtネジ底径"
        Me.txtネジ底径.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ底径.TabIndex = 37
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(456, 148)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 18
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(26, 51)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 288
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(88, 48)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 287
        '
        'frmネジ穴
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(721, 513)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.lblネジ底径)
        Me.Controls.Add(Me.txtネジ底径)
        Me.Controls.Add(Me.cbo基準サイズ_センターC)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.grp基準点2)
        Me.Controls.Add(Me.cbo基準サイズ_センターB)
        Me.Controls.Add(Me.lblネジ方向表記)
        Me.Controls.Add(Me.cboネジ方向表記)
        Me.Controls.Add(Me.cboピッチ)
        Me.Controls.Add(Me.lblピッチ)
        Me.Controls.Add(Me.lblピッチ_h)
        Me.Controls.Add(Me.lblピッチ表記)
        Me.Controls.Add(Me.cboピッチ表記)
        Me.Controls.Add(Me.grp引出線方向)
        Me.Controls.Add(Me.lbl引出線横余分)
        Me.Controls.Add(Me.txt引出線横余分)
        Me.Controls.Add(Me.lbl引出線縦余分)
        Me.Controls.Add(Me.txt引出線縦余分)
        Me.Controls.Add(Me.chk引出線使用)
        Me.Controls.Add(Me.cbo基準サイズ_テーパ)
        Me.Controls.Add(Me.cbo基準サイズ_皿ビス)
        Me.Controls.Add(Me.lbl基準サイズ)
        Me.Controls.Add(Me.cbo基準サイズ)
        Me.Controls.Add(Me.lbl形状)
        Me.Controls.Add(Me.cbo形状)
        Me.Controls.Add(Me.lblPCD)
        Me.Controls.Add(Me.btn基準点1_2)
        Me.Controls.Add(Me.btn基準点1_1)
        Me.Controls.Add(Me.chk下出力)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.grp出力方向)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.lblネジ深さ)
        Me.Controls.Add(Me.lbl穴数)
        Me.Controls.Add(Me.lbl底径)
        Me.Controls.Add(Me.lblネジ径)
        Me.Controls.Add(Me.lbl開始角度)
        Me.Controls.Add(Me.lbl下穴深さ)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.grp作図向き)
        Me.Controls.Add(Me.grp作図数)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.chk上出力)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.txtネジ径)
        Me.Controls.Add(Me.txtネジ深さ)
        Me.Controls.Add(Me.txt開始角度)
        Me.Controls.Add(Me.txtPCD)
        Me.Controls.Add(lbl図形種類)
        Me.Controls.Add(Me.cbo図形種類)
        Me.Controls.Add(Me.txt底径)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.txt下穴深さ)
        Me.Controls.Add(Me.txt穴数)
        Me.Controls.Add(Me.cbo基準サイズ_センターA)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmネジ穴"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp出力方向.ResumeLayout(False)
        Me.grp出力方向.PerformLayout()
        Me.grp作図向き.ResumeLayout(False)
        Me.grp作図向き.PerformLayout()
        Me.grp作図数.ResumeLayout(False)
        Me.grp作図数.PerformLayout()
        Me.grp引出線方向.ResumeLayout(False)
        Me.grp引出線方向.PerformLayout()
        Me.grp基準点2.ResumeLayout(False)
        Me.grp基準点2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
