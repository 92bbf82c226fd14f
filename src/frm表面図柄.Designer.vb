Partial Class frm表面図柄
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl図柄 As System.Windows.Forms.Label
        Dim lbl径 As System.Windows.Forms.Label
        Dim lbl長さ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm表面図柄))
        Me.cboネジ種類 = New System.Windows.Forms.ComboBox
        Me.rdo図柄上下反転_1 = New System.Windows.Forms.RadioButton
        Me.chkボックス使用 = New System.Windows.Forms.CheckBox
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.txt径 = New System.Windows.Forms.TextBox
        Me.txtリード = New System.Windows.Forms.TextBox
        Me.txtピッチ = New System.Windows.Forms.TextBox
        Me.txt角度 = New System.Windows.Forms.TextBox
        Me.txt中心半径 = New System.Windows.Forms.TextBox
        Me.txt列数 = New System.Windows.Forms.TextBox
        Me.txt条数 = New System.Windows.Forms.TextBox
        Me.txt開始角度 = New System.Windows.Forms.TextBox
        Me.txt開始距離 = New System.Windows.Forms.TextBox
        Me.cbo開先角 = New System.Windows.Forms.ComboBox
        Me.txt開先角の大きさ = New System.Windows.Forms.TextBox
        Me.cbo図柄 = New System.Windows.Forms.ComboBox
        Me.cbo形状 = New System.Windows.Forms.ComboBox
        Me.rdoネジ傾き_1 = New System.Windows.Forms.RadioButton
        Me.txt深さ = New System.Windows.Forms.TextBox
        Me.txt開先幅 = New System.Windows.Forms.TextBox
        Me.txt底幅 = New System.Windows.Forms.TextBox
        Me.cbo底角 = New System.Windows.Forms.ComboBox
        Me.txt底角の大きさ = New System.Windows.Forms.TextBox
        Me.rdo優先事項_1 = New System.Windows.Forms.RadioButton
        Me.grp基準点1 = New System.Windows.Forms.GroupBox
        Me.rdo基準点1_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準点1_1 = New System.Windows.Forms.RadioButton
        Me.grp図柄上下反転 = New System.Windows.Forms.GroupBox
        Me.rdo図柄上下反転_2 = New System.Windows.Forms.RadioButton
        Me.grpネジ傾き = New System.Windows.Forms.GroupBox
        Me.rdoネジ傾き_2 = New System.Windows.Forms.RadioButton
        Me.grp優先事項 = New System.Windows.Forms.GroupBox
        Me.rdo優先事項_2 = New System.Windows.Forms.RadioButton
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl形状 = New System.Windows.Forms.Label
        Me.lbl開先幅 = New System.Windows.Forms.Label
        Me.lbl深さ = New System.Windows.Forms.Label
        Me.lbl中心半径 = New System.Windows.Forms.Label
        Me.lblネジ種類 = New System.Windows.Forms.Label
        Me.lbl角度 = New System.Windows.Forms.Label
        Me.lblリード = New System.Windows.Forms.Label
        Me.lbl列数 = New System.Windows.Forms.Label
        Me.lbl条数 = New System.Windows.Forms.Label
        Me.lbl開始角度 = New System.Windows.Forms.Label
        Me.lbl開先角 = New System.Windows.Forms.Label
        Me.lbl開先角の大きさ = New System.Windows.Forms.Label
        Me.lbl底角の大きさ = New System.Windows.Forms.Label
        Me.lbl底角 = New System.Windows.Forms.Label
        Me.lbl底幅 = New System.Windows.Forms.Label
        Me.lbl半径_h = New System.Windows.Forms.Label
        Me.lbl半径 = New System.Windows.Forms.Label
        Me.lblピッチ = New System.Windows.Forms.Label
        Me.lbl開始距離 = New System.Windows.Forms.Label
        Me.lbl余分長さ = New System.Windows.Forms.Label
        lbl長さ = New System.Windows.Forms.Label
        lbl径 = New System.Windows.Forms.Label
        lbl図柄 = New System.Windows.Forms.Label
        Me.grp基準点1.SuspendLayout()
        Me.grp図柄上下反転.SuspendLayout()
        Me.grpネジ傾き.SuspendLayout()
        Me.grp優先事項.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl長さ
        '
        lbl長さ.AutoSize = True
        lbl長さ.Location = New System.Drawing.Point(169, 109)
        lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl長さ.Name = "lbl長さ"
        lbl長さ.Size = New System.Drawing.Size(30, 13)
        lbl長さ.TabIndex = 15
        lbl長さ.Text = "長さ"
        lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl径
        '
        lbl径.AutoSize = True
        lbl径.Location = New System.Drawing.Point(327, 223)
        lbl径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl径.Name = "lbl径"
        lbl径.Size = New System.Drawing.Size(20, 13)
        lbl径.TabIndex = 17
        lbl径.Text = "径"
        lbl径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図柄
        '
        lbl図柄.AutoSize = True
        lbl図柄.Location = New System.Drawing.Point(156, 19)
        lbl図柄.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl図柄.Name = "lbl図柄"
        lbl図柄.Size = New System.Drawing.Size(33, 13)
        lbl図柄.TabIndex = 39
        lbl図柄.Text = "図柄"
        lbl図柄.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboネジ種類
        '
        Me.cboネジ種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboネジ種類.FormattingEnabled = True
        Me.cboネジ種類.Location = New System.Drawing.Point(192, 40)
        Me.cboネジ種類.Name = "cboネジ種類"
        Me.cboネジ種類.Size = New System.Drawing.Size(80, 21)
        Me.cboネジ種類.TabIndex = 4
        '
        'rdo図柄上下反転_1
        '
        Me.rdo図柄上下反転_1.AutoSize = True
        Me.rdo図柄上下反転_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo図柄上下反転_1.Name = "rdo図柄上下反転_1"
        Me.rdo図柄上下反転_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo図柄上下反転_1.TabIndex = 10
        Me.rdo図柄上下反転_1.Text = "する"
        '
        'chkボックス使用
        '
        Me.chkボックス使用.Location = New System.Drawing.Point(56, 190)
        Me.chkボックス使用.Name = "chkボックス使用"
        Me.chkボックス使用.Size = New System.Drawing.Size(69, 24)
        Me.chkボックス使用.TabIndex = 24
        Me.chkボックス使用.Text = "ボックス"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(592, 32)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(66, 24)
        Me.chk基準線使用.TabIndex = 12
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(600, 56)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 13
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(202, 106)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(65, 20)
        Me.txt長さ.TabIndex = 14
        '
        'txt径
        '
        Me.txt径.Location = New System.Drawing.Point(350, 220)
        Me.txt径.Name = "txt径"
        Me.txt径.Size = New System.Drawing.Size(65, 20)
        Me.txt径.TabIndex = 15
        '
        'txtリード
        '
        Me.txtリード.Location = New System.Drawing.Point(240, 140)
        Me.txtリード.Name = "txtリード"
        Me.txtリード.Size = New System.Drawing.Size(65, 20)
        Me.txtリード.TabIndex = 19
        '
        'txtピッチ
        '
        Me.txtピッチ.Location = New System.Drawing.Point(218, 134)
        Me.txtピッチ.Name = "txtピッチ"
        Me.txtピッチ.Size = New System.Drawing.Size(65, 20)
        Me.txtピッチ.TabIndex = 22
        '
        'txt角度
        '
        Me.txt角度.Location = New System.Drawing.Point(302, 303)
        Me.txt角度.Name = "txt角度"
        Me.txt角度.Size = New System.Drawing.Size(56, 20)
        Me.txt角度.TabIndex = 20
        '
        'txt中心半径
        '
        Me.txt中心半径.Location = New System.Drawing.Point(197, 303)
        Me.txt中心半径.Name = "txt中心半径"
        Me.txt中心半径.Size = New System.Drawing.Size(56, 20)
        Me.txt中心半径.TabIndex = 23
        '
        'txt列数
        '
        Me.txt列数.Location = New System.Drawing.Point(56, 244)
        Me.txt列数.Name = "txt列数"
        Me.txt列数.Size = New System.Drawing.Size(56, 20)
        Me.txt列数.TabIndex = 26
        '
        'txt条数
        '
        Me.txt条数.Location = New System.Drawing.Point(56, 220)
        Me.txt条数.Name = "txt条数"
        Me.txt条数.Size = New System.Drawing.Size(56, 20)
        Me.txt条数.TabIndex = 25
        '
        'txt開始角度
        '
        Me.txt開始角度.Location = New System.Drawing.Point(82, 277)
        Me.txt開始角度.Name = "txt開始角度"
        Me.txt開始角度.Size = New System.Drawing.Size(56, 20)
        Me.txt開始角度.TabIndex = 27
        '
        'txt開始距離
        '
        Me.txt開始距離.Location = New System.Drawing.Point(90, 145)
        Me.txt開始距離.Name = "txt開始距離"
        Me.txt開始距離.Size = New System.Drawing.Size(56, 20)
        Me.txt開始距離.TabIndex = 21
        '
        'cbo開先角
        '
        Me.cbo開先角.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo開先角.FormattingEnabled = True
        Me.cbo開先角.Location = New System.Drawing.Point(606, 143)
        Me.cbo開先角.Name = "cbo開先角"
        Me.cbo開先角.Size = New System.Drawing.Size(65, 21)
        Me.cbo開先角.TabIndex = 31
        '
        'txt開先角の大きさ
        '
        Me.txt開先角の大きさ.Location = New System.Drawing.Point(606, 167)
        Me.txt開先角の大きさ.Name = "txt開先角の大きさ"
        Me.txt開先角の大きさ.Size = New System.Drawing.Size(65, 20)
        Me.txt開先角の大きさ.TabIndex = 32
        '
        'cbo図柄
        '
        Me.cbo図柄.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図柄.FormattingEnabled = True
        Me.cbo図柄.Location = New System.Drawing.Point(192, 16)
        Me.cbo図柄.Name = "cbo図柄"
        Me.cbo図柄.Size = New System.Drawing.Size(80, 21)
        Me.cbo図柄.TabIndex = 3
        '
        'cbo形状
        '
        Me.cbo形状.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo形状.FormattingEnabled = True
        Me.cbo形状.Location = New System.Drawing.Point(192, 64)
        Me.cbo形状.Name = "cbo形状"
        Me.cbo形状.Size = New System.Drawing.Size(80, 21)
        Me.cbo形状.TabIndex = 5
        '
        'rdoネジ傾き_1
        '
        Me.rdoネジ傾き_1.AutoSize = True
        Me.rdoネジ傾き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdoネジ傾き_1.Name = "rdoネジ傾き_1"
        Me.rdoネジ傾き_1.Size = New System.Drawing.Size(55, 17)
        Me.rdoネジ傾き_1.TabIndex = 17
        Me.rdoネジ傾き_1.Text = "リード"
        '
        'txt深さ
        '
        Me.txt深さ.Location = New System.Drawing.Point(593, 205)
        Me.txt深さ.Name = "txt深さ"
        Me.txt深さ.Size = New System.Drawing.Size(55, 20)
        Me.txt深さ.TabIndex = 29
        '
        'txt開先幅
        '
        Me.txt開先幅.Location = New System.Drawing.Point(483, 154)
        Me.txt開先幅.Name = "txt開先幅"
        Me.txt開先幅.Size = New System.Drawing.Size(55, 20)
        Me.txt開先幅.TabIndex = 28
        '
        'txt底幅
        '
        Me.txt底幅.Location = New System.Drawing.Point(483, 256)
        Me.txt底幅.Name = "txt底幅"
        Me.txt底幅.Size = New System.Drawing.Size(55, 20)
        Me.txt底幅.TabIndex = 30
        '
        'cbo底角
        '
        Me.cbo底角.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo底角.FormattingEnabled = True
        Me.cbo底角.Location = New System.Drawing.Point(606, 240)
        Me.cbo底角.Name = "cbo底角"
        Me.cbo底角.Size = New System.Drawing.Size(65, 21)
        Me.cbo底角.TabIndex = 33
        '
        'txt底角の大きさ
        '
        Me.txt底角の大きさ.Location = New System.Drawing.Point(606, 264)
        Me.txt底角の大きさ.Name = "txt底角の大きさ"
        Me.txt底角の大きさ.Size = New System.Drawing.Size(65, 20)
        Me.txt底角の大きさ.TabIndex = 34
        '
        'rdo優先事項_1
        '
        Me.rdo優先事項_1.AutoSize = True
        Me.rdo優先事項_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo優先事項_1.Name = "rdo優先事項_1"
        Me.rdo優先事項_1.Size = New System.Drawing.Size(84, 17)
        Me.rdo優先事項_1.TabIndex = 7
        Me.rdo優先事項_1.Text = "山幅・角度"
        '
        'grp基準点1
        '
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_2)
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_1)
        Me.grp基準点1.Location = New System.Drawing.Point(24, 48)
        Me.grp基準点1.Name = "grp基準点1"
        Me.grp基準点1.Size = New System.Drawing.Size(98, 45)
        Me.grp基準点1.TabIndex = 0
        Me.grp基準点1.TabStop = False
        Me.grp基準点1.Text = "基準点1"
        '
        'rdo基準点1_2
        '
        Me.rdo基準点1_2.AutoSize = True
        Me.rdo基準点1_2.Checked = True
        Me.rdo基準点1_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo基準点1_2.Name = "rdo基準点1_2"
        Me.rdo基準点1_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo基準点1_2.TabIndex = 2
        Me.rdo基準点1_2.TabStop = True
        Me.rdo基準点1_2.Text = "右"
        Me.rdo基準点1_2.UseVisualStyleBackColor = True
        '
        'rdo基準点1_1
        '
        Me.rdo基準点1_1.AutoSize = True
        Me.rdo基準点1_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準点1_1.Name = "rdo基準点1_1"
        Me.rdo基準点1_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo基準点1_1.TabIndex = 1
        Me.rdo基準点1_1.Text = "左"
        Me.rdo基準点1_1.UseVisualStyleBackColor = True
        '
        'grp図柄上下反転
        '
        Me.grp図柄上下反転.Controls.Add(Me.rdo図柄上下反転_2)
        Me.grp図柄上下反転.Controls.Add(Me.rdo図柄上下反転_1)
        Me.grp図柄上下反転.Location = New System.Drawing.Point(400, 32)
        Me.grp図柄上下反転.Name = "grp図柄上下反転"
        Me.grp図柄上下反転.Size = New System.Drawing.Size(130, 45)
        Me.grp図柄上下反転.TabIndex = 9
        Me.grp図柄上下反転.TabStop = False
        Me.grp図柄上下反転.Text = "図柄上下反転"
        '
        'rdo図柄上下反転_2
        '
        Me.rdo図柄上下反転_2.AutoSize = True
        Me.rdo図柄上下反転_2.Checked = True
        Me.rdo図柄上下反転_2.Location = New System.Drawing.Point(65, 19)
        Me.rdo図柄上下反転_2.Name = "rdo図柄上下反転_2"
        Me.rdo図柄上下反転_2.Size = New System.Drawing.Size(59, 17)
        Me.rdo図柄上下反転_2.TabIndex = 11
        Me.rdo図柄上下反転_2.TabStop = True
        Me.rdo図柄上下反転_2.Text = "しない"
        Me.rdo図柄上下反転_2.UseVisualStyleBackColor = True
        '
        'grpネジ傾き
        '
        Me.grpネジ傾き.Controls.Add(Me.rdoネジ傾き_2)
        Me.grpネジ傾き.Controls.Add(Me.rdoネジ傾き_1)
        Me.grpネジ傾き.Location = New System.Drawing.Point(325, 107)
        Me.grpネジ傾き.Name = "grpネジ傾き"
        Me.grpネジ傾き.Size = New System.Drawing.Size(72, 69)
        Me.grpネジ傾き.TabIndex = 16
        Me.grpネジ傾き.TabStop = False
        Me.grpネジ傾き.Text = "ネジ傾き"
        '
        'rdoネジ傾き_2
        '
        Me.rdoネジ傾き_2.AutoSize = True
        Me.rdoネジ傾き_2.Checked = True
        Me.rdoネジ傾き_2.Location = New System.Drawing.Point(9, 43)
        Me.rdoネジ傾き_2.Name = "rdoネジ傾き_2"
        Me.rdoネジ傾き_2.Size = New System.Drawing.Size(51, 17)
        Me.rdoネジ傾き_2.TabIndex = 18
        Me.rdoネジ傾き_2.TabStop = True
        Me.rdoネジ傾き_2.Text = "角度"
        Me.rdoネジ傾き_2.UseVisualStyleBackColor = True
        '
        'grp優先事項
        '
        Me.grp優先事項.Controls.Add(Me.rdo優先事項_2)
        Me.grp優先事項.Controls.Add(Me.rdo優先事項_1)
        Me.grp優先事項.Location = New System.Drawing.Point(288, 16)
        Me.grp優先事項.Name = "grp優先事項"
        Me.grp優先事項.Size = New System.Drawing.Size(100, 69)
        Me.grp優先事項.TabIndex = 6
        Me.grp優先事項.TabStop = False
        Me.grp優先事項.Text = "優先事項"
        '
        'rdo優先事項_2
        '
        Me.rdo優先事項_2.AutoSize = True
        Me.rdo優先事項_2.Checked = True
        Me.rdo優先事項_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo優先事項_2.Name = "rdo優先事項_2"
        Me.rdo優先事項_2.Size = New System.Drawing.Size(77, 17)
        Me.rdo優先事項_2.TabIndex = 8
        Me.rdo優先事項_2.TabStop = True
        Me.rdo優先事項_2.Text = "位置関係"
        Me.rdo優先事項_2.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 61
        Me.lblタイトル.Text = "表面図柄"
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(288, 344)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 36
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(368, 344)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 37
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(448, 344)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 38
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(208, 344)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 35
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl形状
        '
        Me.lbl形状.AutoSize = True
        Me.lbl形状.Location = New System.Drawing.Point(156, 67)
        Me.lbl形状.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl形状.Name = "lbl形状"
        Me.lbl形状.Size = New System.Drawing.Size(33, 13)
        Me.lbl形状.TabIndex = 66
        Me.lbl形状.Text = "形状"
        Me.lbl形状.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開先幅
        '
        Me.lbl開先幅.AutoSize = True
        Me.lbl開先幅.Location = New System.Drawing.Point(434, 157)
        Me.lbl開先幅.Name = "lbl開先幅"
        Me.lbl開先幅.Size = New System.Drawing.Size(46, 13)
        Me.lbl開先幅.TabIndex = 67
        Me.lbl開先幅.Text = "開先幅"
        Me.lbl開先幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl深さ
        '
        Me.lbl深さ.AutoSize = True
        Me.lbl深さ.Location = New System.Drawing.Point(560, 208)
        Me.lbl深さ.Name = "lbl深さ"
        Me.lbl深さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl深さ.TabIndex = 68
        Me.lbl深さ.Text = "深さ"
        Me.lbl深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl中心半径
        '
        Me.lbl中心半径.Location = New System.Drawing.Point(136, 306)
        Me.lbl中心半径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中心半径.Name = "lbl中心半径"
        Me.lbl中心半径.Size = New System.Drawing.Size(59, 13)
        Me.lbl中心半径.TabIndex = 69
        Me.lbl中心半径.Text = "中心半径"
        Me.lbl中心半径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblネジ種類
        '
        Me.lblネジ種類.AutoSize = True
        Me.lblネジ種類.Location = New System.Drawing.Point(132, 43)
        Me.lblネジ種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ種類.Name = "lblネジ種類"
        Me.lblネジ種類.Size = New System.Drawing.Size(57, 13)
        Me.lblネジ種類.TabIndex = 70
        Me.lblネジ種類.Text = "ネジ種類"
        Me.lblネジ種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl角度
        '
        Me.lbl角度.AutoSize = True
        Me.lbl角度.Location = New System.Drawing.Point(266, 306)
        Me.lbl角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角度.Name = "lbl角度"
        Me.lbl角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl角度.TabIndex = 71
        Me.lbl角度.Text = "角度"
        Me.lbl角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblリード
        '
        Me.lblリード.AutoSize = True
        Me.lblリード.Location = New System.Drawing.Point(200, 143)
        Me.lblリード.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblリード.Name = "lblリード"
        Me.lblリード.Size = New System.Drawing.Size(37, 13)
        Me.lblリード.TabIndex = 74
        Me.lblリード.Text = "リード"
        Me.lblリード.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl列数
        '
        Me.lbl列数.AutoSize = True
        Me.lbl列数.Location = New System.Drawing.Point(20, 247)
        Me.lbl列数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl列数.Name = "lbl列数"
        Me.lbl列数.Size = New System.Drawing.Size(33, 13)
        Me.lbl列数.TabIndex = 75
        Me.lbl列数.Text = "列数"
        Me.lbl列数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl条数
        '
        Me.lbl条数.AutoSize = True
        Me.lbl条数.Location = New System.Drawing.Point(20, 223)
        Me.lbl条数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl条数.Name = "lbl条数"
        Me.lbl条数.Size = New System.Drawing.Size(33, 13)
        Me.lbl条数.TabIndex = 76
        Me.lbl条数.Text = "条数"
        Me.lbl条数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開始角度
        '
        Me.lbl開始角度.AutoSize = True
        Me.lbl開始角度.Location = New System.Drawing.Point(20, 280)
        Me.lbl開始角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開始角度.Name = "lbl開始角度"
        Me.lbl開始角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl開始角度.TabIndex = 77
        Me.lbl開始角度.Text = "開始角度"
        Me.lbl開始角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開先角
        '
        Me.lbl開先角.AutoSize = True
        Me.lbl開先角.Location = New System.Drawing.Point(557, 146)
        Me.lbl開先角.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開先角.Name = "lbl開先角"
        Me.lbl開先角.Size = New System.Drawing.Size(46, 13)
        Me.lbl開先角.TabIndex = 78
        Me.lbl開先角.Text = "開先角"
        Me.lbl開先角.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開先角の大きさ
        '
        Me.lbl開先角の大きさ.AutoSize = True
        Me.lbl開先角の大きさ.Location = New System.Drawing.Point(563, 170)
        Me.lbl開先角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開先角の大きさ.Name = "lbl開先角の大きさ"
        Me.lbl開先角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl開先角の大きさ.TabIndex = 79
        Me.lbl開先角の大きさ.Text = "大きさ"
        Me.lbl開先角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl底角の大きさ
        '
        Me.lbl底角の大きさ.AutoSize = True
        Me.lbl底角の大きさ.Location = New System.Drawing.Point(563, 267)
        Me.lbl底角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底角の大きさ.Name = "lbl底角の大きさ"
        Me.lbl底角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl底角の大きさ.TabIndex = 80
        Me.lbl底角の大きさ.Text = "大きさ"
        Me.lbl底角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl底角
        '
        Me.lbl底角.AutoSize = True
        Me.lbl底角.Location = New System.Drawing.Point(570, 243)
        Me.lbl底角.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底角.Name = "lbl底角"
        Me.lbl底角.Size = New System.Drawing.Size(33, 13)
        Me.lbl底角.TabIndex = 81
        Me.lbl底角.Text = "底角"
        Me.lbl底角.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl底幅
        '
        Me.lbl底幅.AutoSize = True
        Me.lbl底幅.Location = New System.Drawing.Point(447, 259)
        Me.lbl底幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底幅.Name = "lbl底幅"
        Me.lbl底幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl底幅.TabIndex = 82
        Me.lbl底幅.Text = "底幅"
        Me.lbl底幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl半径_h
        '
        Me.lbl半径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl半径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl半径_h.Location = New System.Drawing.Point(606, 290)
        Me.lbl半径_h.Name = "lbl半径_h"
        Me.lbl半径_h.Size = New System.Drawing.Size(65, 20)
        Me.lbl半径_h.TabIndex = 83
        Me.lbl半径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl半径
        '
        Me.lbl半径.AutoSize = True
        Me.lbl半径.Location = New System.Drawing.Point(570, 294)
        Me.lbl半径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl半径.Name = "lbl半径"
        Me.lbl半径.Size = New System.Drawing.Size(33, 13)
        Me.lbl半径.TabIndex = 84
        Me.lbl半径.Text = "半径"
        Me.lbl半径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblピッチ
        '
        Me.lblピッチ.AutoSize = True
        Me.lblピッチ.Location = New System.Drawing.Point(174, 137)
        Me.lblピッチ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ.Name = "lblピッチ"
        Me.lblピッチ.Size = New System.Drawing.Size(41, 13)
        Me.lblピッチ.TabIndex = 85
        Me.lblピッチ.Text = "ピッチ"
        Me.lblピッチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl開始距離
        '
        Me.lbl開始距離.AutoSize = True
        Me.lbl開始距離.Location = New System.Drawing.Point(28, 148)
        Me.lbl開始距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開始距離.Name = "lbl開始距離"
        Me.lbl開始距離.Size = New System.Drawing.Size(59, 13)
        Me.lbl開始距離.TabIndex = 86
        Me.lbl開始距離.Text = "開始距離"
        Me.lbl開始距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(541, 59)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 87
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'frm表面図柄
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(697, 385)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.lbl開始距離)
        Me.Controls.Add(Me.lblピッチ)
        Me.Controls.Add(Me.lbl半径)
        Me.Controls.Add(Me.lbl半径_h)
        Me.Controls.Add(Me.lbl底幅)
        Me.Controls.Add(Me.lbl底角)
        Me.Controls.Add(Me.lbl底角の大きさ)
        Me.Controls.Add(Me.lbl開先角の大きさ)
        Me.Controls.Add(Me.lbl開先角)
        Me.Controls.Add(Me.lbl開始角度)
        Me.Controls.Add(Me.lbl条数)
        Me.Controls.Add(Me.lbl列数)
        Me.Controls.Add(Me.lblリード)
        Me.Controls.Add(Me.lbl角度)
        Me.Controls.Add(Me.lblネジ種類)
        Me.Controls.Add(Me.lbl中心半径)
        Me.Controls.Add(Me.lbl深さ)
        Me.Controls.Add(Me.lbl開先幅)
        Me.Controls.Add(Me.lbl形状)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.grp優先事項)
        Me.Controls.Add(Me.grpネジ傾き)
        Me.Controls.Add(Me.grp図柄上下反転)
        Me.Controls.Add(Me.grp基準点1)
        Me.Controls.Add(Me.cboネジ種類)
        Me.Controls.Add(Me.chkボックス使用)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(lbl径)
        Me.Controls.Add(Me.txt径)
        Me.Controls.Add(Me.txtリード)
        Me.Controls.Add(Me.txtピッチ)
        Me.Controls.Add(Me.txt角度)
        Me.Controls.Add(Me.txt中心半径)
        Me.Controls.Add(Me.txt列数)
        Me.Controls.Add(Me.txt条数)
        Me.Controls.Add(Me.txt開始角度)
        Me.Controls.Add(Me.txt開始距離)
        Me.Controls.Add(Me.cbo開先角)
        Me.Controls.Add(Me.txt開先角の大きさ)
        Me.Controls.Add(lbl図柄)
        Me.Controls.Add(Me.cbo図柄)
        Me.Controls.Add(Me.cbo形状)
        Me.Controls.Add(Me.txt深さ)
        Me.Controls.Add(Me.txt開先幅)
        Me.Controls.Add(Me.txt底幅)
        Me.Controls.Add(Me.cbo底角)
        Me.Controls.Add(Me.txt底角の大きさ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm表面図柄"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準点1.ResumeLayout(False)
        Me.grp基準点1.PerformLayout()
        Me.grp図柄上下反転.ResumeLayout(False)
        Me.grp図柄上下反転.PerformLayout()
        Me.grpネジ傾き.ResumeLayout(False)
        Me.grpネジ傾き.PerformLayout()
        Me.grp優先事項.ResumeLayout(False)
        Me.grp優先事項.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
