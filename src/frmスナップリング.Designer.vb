Partial Class frmスナップリング
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim lbl一括寸法 As System.Windows.Forms.Label
Dim lbl図形種類 As System.Windows.Forms.Label
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmスナップリング))
Me.rdo溝位置_1 = New System.Windows.Forms.RadioButton()
Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton()
Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton()
Me.rdo溝位置_2 = New System.Windows.Forms.RadioButton()
Me.btn基準点1 = New System.Windows.Forms.Button()
Me.grp出力方向 = New System.Windows.Forms.GroupBox()
Me.lbl距離 = New System.Windows.Forms.Label()
Me.lbl呼び = New System.Windows.Forms.Label()
Me.lbl基準径 = New System.Windows.Forms.Label()
Me.lbl寸法方向 = New System.Windows.Forms.Label()
Me.btn初期化 = New System.Windows.Forms.Button()
Me.btn作図 = New System.Windows.Forms.Button()
Me.btn戻る = New System.Windows.Forms.Button()
Me.grp溝位置 = New System.Windows.Forms.GroupBox()
Me.lblタイトル = New System.Windows.Forms.Label()
Me.cbo呼び_穴C = New System.Windows.Forms.ComboBox()
Me.txt距離 = New System.Windows.Forms.TextBox()
Me.cbo図形種類 = New System.Windows.Forms.ComboBox()
Me.cbo寸法方向 = New System.Windows.Forms.ComboBox()
Me.txt基準径_E入力 = New System.Windows.Forms.TextBox()
Me.grpリング方向 = New System.Windows.Forms.GroupBox()
Me.rdoリング方向_2 = New System.Windows.Forms.RadioButton()
Me.rdoリング方向_1 = New System.Windows.Forms.RadioButton()
Me.grpスナップ状態 = New System.Windows.Forms.GroupBox()
Me.rdoスナップ状態_2 = New System.Windows.Forms.RadioButton()
Me.rdoスナップ状態_1 = New System.Windows.Forms.RadioButton()
Me.lbl寸法間余分 = New System.Windows.Forms.Label()
Me.txt寸法間余分 = New System.Windows.Forms.TextBox()
Me.lbl寸法開始横余分 = New System.Windows.Forms.Label()
Me.txt寸法開始横余分 = New System.Windows.Forms.TextBox()
Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label()
Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox()
Me.chk寸法使用 = New System.Windows.Forms.CheckBox()
Me.cbo呼び_E = New System.Windows.Forms.ComboBox()
Me.cbo呼び_軸C = New System.Windows.Forms.ComboBox()
Me.lbl溝底径_h = New System.Windows.Forms.Label()
Me.lbl溝底径 = New System.Windows.Forms.Label()
Me.lbl溝底径_上 = New System.Windows.Forms.Label()
Me.lbl溝底径_下 = New System.Windows.Forms.Label()
Me.lbl公差 = New System.Windows.Forms.Label()
Me.txt上数値 = New System.Windows.Forms.TextBox()
Me.txt下数値 = New System.Windows.Forms.TextBox()
Me.cbo公差 = New System.Windows.Forms.ComboBox()
Me.lbl上数値 = New System.Windows.Forms.Label()
Me.lbl下数値 = New System.Windows.Forms.Label()
Me.lblスナップリング幅_h = New System.Windows.Forms.Label()
Me.lblスナップリング幅 = New System.Windows.Forms.Label()
Me.lbl溝幅_下 = New System.Windows.Forms.Label()
Me.lbl溝幅_上 = New System.Windows.Forms.Label()
Me.lbl溝幅_h = New System.Windows.Forms.Label()
Me.lbl溝幅 = New System.Windows.Forms.Label()
Me.lbl基準径_h = New System.Windows.Forms.Label()
Me.btn寸法 = New System.Windows.Forms.Button()
Me.cbo一括寸法 = New System.Windows.Forms.ComboBox()
lbl図形種類 = New System.Windows.Forms.Label()
lbl一括寸法 = New System.Windows.Forms.Label()
Me.grp出力方向.SuspendLayout()
Me.grp溝位置.SuspendLayout()
Me.grpリング方向.SuspendLayout()
Me.grpスナップ状態.SuspendLayout()
Me.SuspendLayout()
'
'lbl図形種類
'
lbl図形種類.AutoSize = True
lbl図形種類.Location = New System.Drawing.Point(18, 83)
lbl図形種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
lbl図形種類.Name = "lbl図形種類"
lbl図形種類.Size = New System.Drawing.Size(59, 13)
lbl図形種類.TabIndex = 192
lbl図形種類.Text = "図形種類"
lbl図形種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'rdo溝位置_1
'
Me.rdo溝位置_1.AutoSize = True
Me.rdo溝位置_1.Location = New System.Drawing.Point(9, 19)
Me.rdo溝位置_1.Name = "rdo溝位置_1"
Me.rdo溝位置_1.Size = New System.Drawing.Size(51, 17)
Me.rdo溝位置_1.TabIndex = 8
Me.rdo溝位置_1.Text = "外側"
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
'rdo溝位置_2
'
Me.rdo溝位置_2.AutoSize = True
Me.rdo溝位置_2.Checked = True
Me.rdo溝位置_2.Location = New System.Drawing.Point(9, 43)
Me.rdo溝位置_2.Name = "rdo溝位置_2"
Me.rdo溝位置_2.Size = New System.Drawing.Size(51, 17)
Me.rdo溝位置_2.TabIndex = 9
Me.rdo溝位置_2.TabStop = True
Me.rdo溝位置_2.Text = "内側"
Me.rdo溝位置_2.UseVisualStyleBackColor = True
'
'btn基準点1
'
Me.btn基準点1.Location = New System.Drawing.Point(56, 240)
Me.btn基準点1.Name = "btn基準点1"
Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
Me.btn基準点1.TabIndex = 27
Me.btn基準点1.Text = "基準点1"
Me.btn基準点1.UseVisualStyleBackColor = True
'
'grp出力方向
'
Me.grp出力方向.Controls.Add(Me.rdo出力方向_2)
Me.grp出力方向.Controls.Add(Me.rdo出力方向_1)
Me.grp出力方向.Location = New System.Drawing.Point(72, 136)
Me.grp出力方向.Name = "grp出力方向"
Me.grp出力方向.Size = New System.Drawing.Size(97, 45)
Me.grp出力方向.TabIndex = 5
Me.grp出力方向.TabStop = False
Me.grp出力方向.Text = "出力方向"
'
'lbl距離
'
Me.lbl距離.AutoSize = True
Me.lbl距離.Location = New System.Drawing.Point(148, 219)
Me.lbl距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl距離.Name = "lbl距離"
Me.lbl距離.Size = New System.Drawing.Size(33, 13)
Me.lbl距離.TabIndex = 199
Me.lbl距離.Text = "距離"
Me.lbl距離.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl呼び
'
Me.lbl呼び.AutoSize = True
Me.lbl呼び.Location = New System.Drawing.Point(44, 107)
Me.lbl呼び.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl呼び.Name = "lbl呼び"
Me.lbl呼び.Size = New System.Drawing.Size(33, 13)
Me.lbl呼び.TabIndex = 198
Me.lbl呼び.Text = "呼び"
Me.lbl呼び.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lbl基準径
'
Me.lbl基準径.AutoSize = True
Me.lbl基準径.Location = New System.Drawing.Point(39, 307)
Me.lbl基準径.Name = "lbl基準径"
Me.lbl基準径.Size = New System.Drawing.Size(46, 13)
Me.lbl基準径.TabIndex = 195
Me.lbl基準径.Text = "基準径"
Me.lbl基準径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lbl寸法方向
'
Me.lbl寸法方向.AutoSize = True
Me.lbl寸法方向.Location = New System.Drawing.Point(346, 123)
Me.lbl寸法方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl寸法方向.Name = "lbl寸法方向"
Me.lbl寸法方向.Size = New System.Drawing.Size(59, 13)
Me.lbl寸法方向.TabIndex = 194
Me.lbl寸法方向.Text = "寸法方向"
Me.lbl寸法方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'btn初期化
'
Me.btn初期化.Location = New System.Drawing.Point(144, 440)
Me.btn初期化.Name = "btn初期化"
Me.btn初期化.Size = New System.Drawing.Size(64, 25)
Me.btn初期化.TabIndex = 28
Me.btn初期化.Text = "初期化"
Me.btn初期化.UseVisualStyleBackColor = True
'
'btn作図
'
Me.btn作図.Location = New System.Drawing.Point(224, 440)
Me.btn作図.Name = "btn作図"
Me.btn作図.Size = New System.Drawing.Size(64, 25)
Me.btn作図.TabIndex = 29
Me.btn作図.Text = "作 図"
Me.btn作図.UseVisualStyleBackColor = True
'
'btn戻る
'
Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.btn戻る.Location = New System.Drawing.Point(304, 440)
Me.btn戻る.Name = "btn戻る"
Me.btn戻る.Size = New System.Drawing.Size(64, 25)
Me.btn戻る.TabIndex = 30
Me.btn戻る.Text = "戻 る"
Me.btn戻る.UseVisualStyleBackColor = True
'
'grp溝位置
'
Me.grp溝位置.Controls.Add(Me.rdo溝位置_2)
Me.grp溝位置.Controls.Add(Me.rdo溝位置_1)
Me.grp溝位置.Location = New System.Drawing.Point(240, 16)
Me.grp溝位置.Name = "grp溝位置"
Me.grp溝位置.Size = New System.Drawing.Size(68, 69)
Me.grp溝位置.TabIndex = 7
Me.grp溝位置.TabStop = False
Me.grp溝位置.Text = "溝位置"
'
'lblタイトル
'
Me.lblタイトル.AutoSize = True
Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
Me.lblタイトル.Name = "lblタイトル"
Me.lblタイトル.Size = New System.Drawing.Size(126, 19)
Me.lblタイトル.TabIndex = 193
Me.lblタイトル.Text = "スナップリング"
'
'cbo呼び_穴C
'
Me.cbo呼び_穴C.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo呼び_穴C.FormattingEnabled = True
Me.cbo呼び_穴C.Location = New System.Drawing.Point(80, 104)
Me.cbo呼び_穴C.MaxDropDownItems = 25
Me.cbo呼び_穴C.Name = "cbo呼び_穴C"
Me.cbo呼び_穴C.Size = New System.Drawing.Size(64, 21)
Me.cbo呼び_穴C.TabIndex = 2
'
'txt距離
'
Me.txt距離.Location = New System.Drawing.Point(184, 216)
Me.txt距離.Name = "txt距離"
Me.txt距離.Size = New System.Drawing.Size(56, 20)
Me.txt距離.TabIndex = 22
'
'cbo図形種類
'
Me.cbo図形種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo図形種類.FormattingEnabled = True
Me.cbo図形種類.Location = New System.Drawing.Point(80, 80)
Me.cbo図形種類.Name = "cbo図形種類"
Me.cbo図形種類.Size = New System.Drawing.Size(136, 21)
Me.cbo図形種類.TabIndex = 1
'
'cbo寸法方向
'
Me.cbo寸法方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo寸法方向.FormattingEnabled = True
Me.cbo寸法方向.Location = New System.Drawing.Point(408, 120)
Me.cbo寸法方向.Name = "cbo寸法方向"
Me.cbo寸法方向.Size = New System.Drawing.Size(64, 21)
Me.cbo寸法方向.TabIndex = 20
'
'txt基準径_E入力
'
Me.txt基準径_E入力.Location = New System.Drawing.Point(88, 304)
Me.txt基準径_E入力.Name = "txt基準径_E入力"
Me.txt基準径_E入力.Size = New System.Drawing.Size(56, 20)
Me.txt基準径_E入力.TabIndex = 26
'
'grpリング方向
'
Me.grpリング方向.Controls.Add(Me.rdoリング方向_2)
Me.grpリング方向.Controls.Add(Me.rdoリング方向_1)
Me.grpリング方向.Location = New System.Drawing.Point(318, 16)
Me.grpリング方向.Name = "grpリング方向"
Me.grpリング方向.Size = New System.Drawing.Size(81, 69)
Me.grpリング方向.TabIndex = 10
Me.grpリング方向.TabStop = False
Me.grpリング方向.Text = "リング方向"
'
'rdoリング方向_2
'
Me.rdoリング方向_2.AutoSize = True
Me.rdoリング方向_2.Checked = True
Me.rdoリング方向_2.Location = New System.Drawing.Point(9, 43)
Me.rdoリング方向_2.Name = "rdoリング方向_2"
Me.rdoリング方向_2.Size = New System.Drawing.Size(64, 17)
Me.rdoリング方向_2.TabIndex = 12
Me.rdoリング方向_2.TabStop = True
Me.rdoリング方向_2.Text = "内寄せ"
Me.rdoリング方向_2.UseVisualStyleBackColor = True
'
'rdoリング方向_1
'
Me.rdoリング方向_1.AutoSize = True
Me.rdoリング方向_1.Location = New System.Drawing.Point(9, 19)
Me.rdoリング方向_1.Name = "rdoリング方向_1"
Me.rdoリング方向_1.Size = New System.Drawing.Size(64, 17)
Me.rdoリング方向_1.TabIndex = 11
Me.rdoリング方向_1.Text = "外寄せ"
'
'grpスナップ状態
'
Me.grpスナップ状態.Controls.Add(Me.rdoスナップ状態_2)
Me.grpスナップ状態.Controls.Add(Me.rdoスナップ状態_1)
Me.grpスナップ状態.Location = New System.Drawing.Point(408, 16)
Me.grpスナップ状態.Name = "grpスナップ状態"
Me.grpスナップ状態.Size = New System.Drawing.Size(72, 69)
Me.grpスナップ状態.TabIndex = 13
Me.grpスナップ状態.TabStop = False
Me.grpスナップ状態.Text = "状態"
'
'rdoスナップ状態_2
'
Me.rdoスナップ状態_2.AutoSize = True
Me.rdoスナップ状態_2.Checked = True
Me.rdoスナップ状態_2.Location = New System.Drawing.Point(9, 43)
Me.rdoスナップ状態_2.Name = "rdoスナップ状態_2"
Me.rdoスナップ状態_2.Size = New System.Drawing.Size(57, 17)
Me.rdoスナップ状態_2.TabIndex = 15
Me.rdoスナップ状態_2.TabStop = True
Me.rdoスナップ状態_2.Text = "フリー"
Me.rdoスナップ状態_2.UseVisualStyleBackColor = True
'
'rdoスナップ状態_1
'
Me.rdoスナップ状態_1.AutoSize = True
Me.rdoスナップ状態_1.Location = New System.Drawing.Point(9, 19)
Me.rdoスナップ状態_1.Name = "rdoスナップ状態_1"
Me.rdoスナップ状態_1.Size = New System.Drawing.Size(47, 17)
Me.rdoスナップ状態_1.TabIndex = 14
Me.rdoスナップ状態_1.Text = "ハメ"
'
'lbl寸法間余分
'
Me.lbl寸法間余分.AutoSize = True
Me.lbl寸法間余分.Location = New System.Drawing.Point(231, 171)
Me.lbl寸法間余分.Name = "lbl寸法間余分"
Me.lbl寸法間余分.Size = New System.Drawing.Size(46, 13)
Me.lbl寸法間余分.TabIndex = 216
Me.lbl寸法間余分.Text = "間余分"
Me.lbl寸法間余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txt寸法間余分
'
Me.txt寸法間余分.Location = New System.Drawing.Point(280, 168)
Me.txt寸法間余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
Me.txt寸法間余分.Name = "txt寸法間余分"
Me.txt寸法間余分.Size = New System.Drawing.Size(56, 20)
Me.txt寸法間余分.TabIndex = 19
'
'lbl寸法開始横余分
'
Me.lbl寸法開始横余分.AutoSize = True
Me.lbl寸法開始横余分.Location = New System.Drawing.Point(205, 147)
Me.lbl寸法開始横余分.Name = "lbl寸法開始横余分"
Me.lbl寸法開始横余分.Size = New System.Drawing.Size(72, 13)
Me.lbl寸法開始横余分.TabIndex = 215
Me.lbl寸法開始横余分.Text = "開始横余分"
Me.lbl寸法開始横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txt寸法開始横余分
'
Me.txt寸法開始横余分.Location = New System.Drawing.Point(280, 144)
Me.txt寸法開始横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
Me.txt寸法開始横余分.Name = "txt寸法開始横余分"
Me.txt寸法開始横余分.Size = New System.Drawing.Size(56, 20)
Me.txt寸法開始横余分.TabIndex = 18
'
'lbl寸法開始縦余分
'
Me.lbl寸法開始縦余分.AutoSize = True
Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(205, 123)
Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(72, 13)
Me.lbl寸法開始縦余分.TabIndex = 214
Me.lbl寸法開始縦余分.Text = "開始縦余分"
Me.lbl寸法開始縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txt寸法開始縦余分
'
Me.txt寸法開始縦余分.Location = New System.Drawing.Point(280, 120)
Me.txt寸法開始縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
Me.txt寸法開始縦余分.TabIndex = 17
'
'chk寸法使用
'
Me.chk寸法使用.Location = New System.Drawing.Point(272, 96)
Me.chk寸法使用.Name = "chk寸法使用"
Me.chk寸法使用.Size = New System.Drawing.Size(78, 24)
Me.chk寸法使用.TabIndex = 16
Me.chk寸法使用.Text = "寸法使用"
'
'cbo呼び_E
'
Me.cbo呼び_E.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo呼び_E.FormattingEnabled = True
Me.cbo呼び_E.Location = New System.Drawing.Point(80, 192)
Me.cbo呼び_E.MaxDropDownItems = 25
Me.cbo呼び_E.Name = "cbo呼び_E"
Me.cbo呼び_E.Size = New System.Drawing.Size(136, 21)
Me.cbo呼び_E.TabIndex = 4
'
'cbo呼び_軸C
'
Me.cbo呼び_軸C.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo呼び_軸C.FormattingEnabled = True
Me.cbo呼び_軸C.Location = New System.Drawing.Point(80, 184)
Me.cbo呼び_軸C.MaxDropDownItems = 25
Me.cbo呼び_軸C.Name = "cbo呼び_軸C"
Me.cbo呼び_軸C.Size = New System.Drawing.Size(64, 21)
Me.cbo呼び_軸C.TabIndex = 3
'
'lbl溝底径_h
'
Me.lbl溝底径_h.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl溝底径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl溝底径_h.Location = New System.Drawing.Point(352, 304)
Me.lbl溝底径_h.Name = "lbl溝底径_h"
Me.lbl溝底径_h.Size = New System.Drawing.Size(56, 20)
Me.lbl溝底径_h.TabIndex = 220
Me.lbl溝底径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl溝底径
'
Me.lbl溝底径.Location = New System.Drawing.Point(280, 307)
Me.lbl溝底径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl溝底径.Name = "lbl溝底径"
Me.lbl溝底径.Size = New System.Drawing.Size(69, 13)
Me.lbl溝底径.TabIndex = 219
Me.lbl溝底径.Text = "溝底径"
Me.lbl溝底径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lbl溝底径_上
'
Me.lbl溝底径_上.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl溝底径_上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl溝底径_上.Location = New System.Drawing.Point(416, 292)
Me.lbl溝底径_上.Name = "lbl溝底径_上"
Me.lbl溝底径_上.Size = New System.Drawing.Size(56, 20)
Me.lbl溝底径_上.TabIndex = 221
Me.lbl溝底径_上.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl溝底径_下
'
Me.lbl溝底径_下.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl溝底径_下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl溝底径_下.Location = New System.Drawing.Point(416, 316)
Me.lbl溝底径_下.Name = "lbl溝底径_下"
Me.lbl溝底径_下.Size = New System.Drawing.Size(56, 20)
Me.lbl溝底径_下.TabIndex = 222
Me.lbl溝底径_下.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl公差
'
Me.lbl公差.AutoSize = True
Me.lbl公差.Location = New System.Drawing.Point(252, 219)
Me.lbl公差.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl公差.Name = "lbl公差"
Me.lbl公差.Size = New System.Drawing.Size(33, 13)
Me.lbl公差.TabIndex = 226
Me.lbl公差.Text = "公差"
Me.lbl公差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'txt上数値
'
Me.txt上数値.Location = New System.Drawing.Point(408, 204)
Me.txt上数値.Name = "txt上数値"
Me.txt上数値.Size = New System.Drawing.Size(56, 20)
Me.txt上数値.TabIndex = 24
'
'txt下数値
'
Me.txt下数値.Location = New System.Drawing.Point(408, 228)
Me.txt下数値.Name = "txt下数値"
Me.txt下数値.Size = New System.Drawing.Size(56, 20)
Me.txt下数値.TabIndex = 25
'
'cbo公差
'
Me.cbo公差.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo公差.FormattingEnabled = True
Me.cbo公差.Location = New System.Drawing.Point(288, 216)
Me.cbo公差.Name = "cbo公差"
Me.cbo公差.Size = New System.Drawing.Size(64, 21)
Me.cbo公差.TabIndex = 23
'
'lbl上数値
'
Me.lbl上数値.AutoSize = True
Me.lbl上数値.Location = New System.Drawing.Point(359, 207)
Me.lbl上数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl上数値.Name = "lbl上数値"
Me.lbl上数値.Size = New System.Drawing.Size(46, 13)
Me.lbl上数値.TabIndex = 228
Me.lbl上数値.Text = "上数値"
Me.lbl上数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lbl下数値
'
Me.lbl下数値.AutoSize = True
Me.lbl下数値.Location = New System.Drawing.Point(359, 231)
Me.lbl下数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl下数値.Name = "lbl下数値"
Me.lbl下数値.Size = New System.Drawing.Size(46, 13)
Me.lbl下数値.TabIndex = 227
Me.lbl下数値.Text = "下数値"
Me.lbl下数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblスナップリング幅_h
'
Me.lblスナップリング幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lblスナップリング幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblスナップリング幅_h.Location = New System.Drawing.Point(184, 384)
Me.lblスナップリング幅_h.Name = "lblスナップリング幅_h"
Me.lblスナップリング幅_h.Size = New System.Drawing.Size(56, 20)
Me.lblスナップリング幅_h.TabIndex = 230
Me.lblスナップリング幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblスナップリング幅
'
Me.lblスナップリング幅.AutoSize = True
Me.lblスナップリング幅.Location = New System.Drawing.Point(85, 387)
Me.lblスナップリング幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lblスナップリング幅.Name = "lblスナップリング幅"
Me.lblスナップリング幅.Size = New System.Drawing.Size(96, 13)
Me.lblスナップリング幅.TabIndex = 229
Me.lblスナップリング幅.Text = "スナップリング幅"
Me.lblスナップリング幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lbl溝幅_下
'
Me.lbl溝幅_下.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl溝幅_下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl溝幅_下.Location = New System.Drawing.Point(376, 396)
Me.lbl溝幅_下.Name = "lbl溝幅_下"
Me.lbl溝幅_下.Size = New System.Drawing.Size(56, 20)
Me.lbl溝幅_下.TabIndex = 234
Me.lbl溝幅_下.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl溝幅_上
'
Me.lbl溝幅_上.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl溝幅_上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl溝幅_上.Location = New System.Drawing.Point(376, 372)
Me.lbl溝幅_上.Name = "lbl溝幅_上"
Me.lbl溝幅_上.Size = New System.Drawing.Size(56, 20)
Me.lbl溝幅_上.TabIndex = 233
Me.lbl溝幅_上.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl溝幅_h
'
Me.lbl溝幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl溝幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl溝幅_h.Location = New System.Drawing.Point(312, 384)
Me.lbl溝幅_h.Name = "lbl溝幅_h"
Me.lbl溝幅_h.Size = New System.Drawing.Size(56, 20)
Me.lbl溝幅_h.TabIndex = 232
Me.lbl溝幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lbl溝幅
'
Me.lbl溝幅.AutoSize = True
Me.lbl溝幅.Location = New System.Drawing.Point(276, 387)
Me.lbl溝幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
Me.lbl溝幅.Name = "lbl溝幅"
Me.lbl溝幅.Size = New System.Drawing.Size(33, 13)
Me.lbl溝幅.TabIndex = 231
Me.lbl溝幅.Text = "溝幅"
Me.lbl溝幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lbl基準径_h
'
Me.lbl基準径_h.BackColor = System.Drawing.SystemColors.ButtonFace
Me.lbl基準径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lbl基準径_h.Location = New System.Drawing.Point(104, 304)
Me.lbl基準径_h.Name = "lbl基準径_h"
Me.lbl基準径_h.Size = New System.Drawing.Size(56, 20)
Me.lbl基準径_h.TabIndex = 235
Me.lbl基準径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'btn寸法
'
Me.btn寸法.Location = New System.Drawing.Point(408, 150)
Me.btn寸法.Name = "btn寸法"
Me.btn寸法.Size = New System.Drawing.Size(64, 25)
Me.btn寸法.TabIndex = 21
Me.btn寸法.Text = "寸 法"
Me.btn寸法.UseVisualStyleBackColor = True
'
'lbl一括寸法
'
lbl一括寸法.AutoSize = True
lbl一括寸法.Location = New System.Drawing.Point(18, 51)
lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
lbl一括寸法.Name = "lbl一括寸法"
lbl一括寸法.Size = New System.Drawing.Size(59, 13)
lbl一括寸法.TabIndex = 237
lbl一括寸法.Text = "一括寸法"
lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'cbo一括寸法
'
Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbo一括寸法.FormattingEnabled = True
Me.cbo一括寸法.Location = New System.Drawing.Point(80, 48)
Me.cbo一括寸法.Name = "cbo一括寸法"
Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
Me.cbo一括寸法.TabIndex = 0
'
'frmスナップリング
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.CancelButton = Me.btn戻る
Me.ClientSize = New System.Drawing.Size(505, 481)
Me.Controls.Add(lbl一括寸法)
Me.Controls.Add(Me.cbo一括寸法)
Me.Controls.Add(Me.txt基準径_E入力)
Me.Controls.Add(Me.btn寸法)
Me.Controls.Add(Me.lbl基準径_h)
Me.Controls.Add(Me.lbl溝幅_下)
Me.Controls.Add(Me.lbl溝幅_上)
Me.Controls.Add(Me.lbl溝幅_h)
Me.Controls.Add(Me.lbl溝幅)
Me.Controls.Add(Me.lblスナップリング幅_h)
Me.Controls.Add(Me.lblスナップリング幅)
Me.Controls.Add(Me.lbl上数値)
Me.Controls.Add(Me.lbl下数値)
Me.Controls.Add(Me.lbl公差)
Me.Controls.Add(Me.txt上数値)
Me.Controls.Add(Me.txt下数値)
Me.Controls.Add(Me.cbo公差)
Me.Controls.Add(Me.lbl溝底径_下)
Me.Controls.Add(Me.lbl溝底径_上)
Me.Controls.Add(Me.lbl溝底径_h)
Me.Controls.Add(Me.lbl溝底径)
Me.Controls.Add(Me.cbo呼び_E)
Me.Controls.Add(Me.cbo呼び_軸C)
Me.Controls.Add(Me.lbl寸法間余分)
Me.Controls.Add(Me.txt寸法間余分)
Me.Controls.Add(Me.lbl寸法開始横余分)
Me.Controls.Add(Me.txt寸法開始横余分)
Me.Controls.Add(Me.lbl寸法開始縦余分)
Me.Controls.Add(Me.txt寸法開始縦余分)
Me.Controls.Add(Me.chk寸法使用)
Me.Controls.Add(Me.grpスナップ状態)
Me.Controls.Add(Me.grpリング方向)
Me.Controls.Add(Me.btn基準点1)
Me.Controls.Add(Me.grp出力方向)
Me.Controls.Add(Me.lbl距離)
Me.Controls.Add(Me.lbl呼び)
Me.Controls.Add(Me.lbl基準径)
Me.Controls.Add(Me.lbl寸法方向)
Me.Controls.Add(Me.btn初期化)
Me.Controls.Add(Me.btn作図)
Me.Controls.Add(Me.btn戻る)
Me.Controls.Add(Me.grp溝位置)
Me.Controls.Add(Me.lblタイトル)
Me.Controls.Add(Me.cbo呼び_穴C)
Me.Controls.Add(Me.txt距離)
Me.Controls.Add(lbl図形種類)
Me.Controls.Add(Me.cbo図形種類)
Me.Controls.Add(Me.cbo寸法方向)
Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MaximizeBox = False
Me.Name = "frmスナップリング"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "クララ"
Me.grp出力方向.ResumeLayout(False)
Me.grp出力方向.PerformLayout()
Me.grp溝位置.ResumeLayout(False)
Me.grp溝位置.PerformLayout()
Me.grpリング方向.ResumeLayout(False)
Me.grpリング方向.PerformLayout()
Me.grpスナップ状態.ResumeLayout(False)
Me.grpスナップ状態.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
End Class
