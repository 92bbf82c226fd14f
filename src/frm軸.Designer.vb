Partial Class frm軸
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸))
		Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
		Me.lbl一括寸法 = New System.Windows.Forms.Label
		Me.lblTopLine = New System.Windows.Forms.Label
		Me.lblタイトル = New System.Windows.Forms.Label
		Me.lbl番号 = New System.Windows.Forms.Label
		Me.lbl番号_h = New System.Windows.Forms.Label
		Me.lbl図形名 = New System.Windows.Forms.Label
		Me.lbl図形名_h = New System.Windows.Forms.Label
		Me.grp出力向き = New System.Windows.Forms.GroupBox
		Me.rdo出力向き_2 = New System.Windows.Forms.RadioButton
		Me.rdo出力向き_1 = New System.Windows.Forms.RadioButton
		Me.lbl作図種類 = New System.Windows.Forms.Label
		Me.cbo作図種類 = New System.Windows.Forms.ComboBox
		Me.lbl図間距離 = New System.Windows.Forms.Label
		Me.txt図間距離 = New System.Windows.Forms.TextBox
		Me.lblナット下ネジ = New System.Windows.Forms.Label
		Me.btnナット下ネジ入力 = New System.Windows.Forms.Button
		Me.btnキー入力 = New System.Windows.Forms.Button
		Me.lblキー = New System.Windows.Forms.Label
		Me.btnDカット入力 = New System.Windows.Forms.Button
		Me.lblDカット = New System.Windows.Forms.Label
		Me.lbl比重 = New System.Windows.Forms.Label
		Me.txt比重 = New System.Windows.Forms.TextBox
		Me.lbl材質 = New System.Windows.Forms.Label
		Me.cbo材質 = New System.Windows.Forms.ComboBox
		Me.chk先端穴使用 = New System.Windows.Forms.CheckBox
		Me.chk中繰り使用 = New System.Windows.Forms.CheckBox
		Me.lbl先端穴長さ = New System.Windows.Forms.Label
		Me.txt先端穴長さ = New System.Windows.Forms.TextBox
		Me.lbl先端穴径 = New System.Windows.Forms.Label
		Me.txt先端穴径 = New System.Windows.Forms.TextBox
		Me.lbl先端穴先角処理 = New System.Windows.Forms.Label
		Me.cbo先端穴先角処理 = New System.Windows.Forms.ComboBox
		Me.lbl先端穴先角の大きさ = New System.Windows.Forms.Label
		Me.txt先端穴先角の大きさ = New System.Windows.Forms.TextBox
		Me.lbl先端穴奥角の大きさ = New System.Windows.Forms.Label
		Me.txt先端穴奥角の大きさ = New System.Windows.Forms.TextBox
		Me.lbl先端穴奥角処理 = New System.Windows.Forms.Label
		Me.cbo先端穴奥角処理 = New System.Windows.Forms.ComboBox
		Me.lbl中繰り奥角の大きさ = New System.Windows.Forms.Label
		Me.txt中繰り奥角の大きさ = New System.Windows.Forms.TextBox
		Me.lbl中繰り奥角処理 = New System.Windows.Forms.Label
		Me.cbo中繰り奥角処理 = New System.Windows.Forms.ComboBox
		Me.lbl中繰り先角の大きさ = New System.Windows.Forms.Label
		Me.txt中繰り先角の大きさ = New System.Windows.Forms.TextBox
		Me.lbl中繰り先角処理 = New System.Windows.Forms.Label
		Me.cbo中繰り先角処理 = New System.Windows.Forms.ComboBox
		Me.lbl中繰り長さ = New System.Windows.Forms.Label
		Me.txt中繰り長さ = New System.Windows.Forms.TextBox
		Me.lbl中繰り径 = New System.Windows.Forms.Label
		Me.txt中繰り径 = New System.Windows.Forms.TextBox
		Me.lbl余分長さ = New System.Windows.Forms.Label
		Me.txt余分長さ = New System.Windows.Forms.TextBox
		Me.chk基準線使用 = New System.Windows.Forms.CheckBox
		Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label
		Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox
		Me.chk寸法使用 = New System.Windows.Forms.CheckBox
		Me.lbl寸法開始横余分 = New System.Windows.Forms.Label
		Me.txt寸法開始横余分 = New System.Windows.Forms.TextBox
		Me.lbl寸法間余分 = New System.Windows.Forms.Label
		Me.txt寸法間余分 = New System.Windows.Forms.TextBox
		Me.btn初期化 = New System.Windows.Forms.Button
		Me.btn作図 = New System.Windows.Forms.Button
		Me.btn戻る = New System.Windows.Forms.Button
		Me.btn寸法 = New System.Windows.Forms.Button
		Me.btn挿入 = New System.Windows.Forms.Button
		Me.btn削除 = New System.Windows.Forms.Button
		Me.btn径寸法 = New System.Windows.Forms.Button
		Me.btn長さ寸法 = New System.Windows.Forms.Button
		Me.btn仕上記号 = New System.Windows.Forms.Button
		Me.btn計算 = New System.Windows.Forms.Button
		Me.btn基準点1 = New System.Windows.Forms.Button
		Me.tdbg軸径 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
		Me.tdbd角処理 = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown
		Me.btnコピー = New System.Windows.Forms.Button
		Me.btn下移動 = New System.Windows.Forms.Button
		Me.btn上移動 = New System.Windows.Forms.Button
		Me.lblドリル深さ = New System.Windows.Forms.Label
		Me.txtドリル深さ = New System.Windows.Forms.TextBox
		Me.chkドリル先端 = New System.Windows.Forms.CheckBox
		Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
		Me.lbl全長 = New System.Windows.Forms.Label
		Me.lbl全長_h = New System.Windows.Forms.Label
		Me.lbl最大径 = New System.Windows.Forms.Label
		Me.lbl最大径_h = New System.Windows.Forms.Label
		Me.lbl最小径 = New System.Windows.Forms.Label
		Me.lbl最小径_h = New System.Windows.Forms.Label
		Me.lblナット下ネジ_h = New System.Windows.Forms.Label
		Me.lblキー_h = New System.Windows.Forms.Label
		Me.lblDカット_h = New System.Windows.Forms.Label
		Me.lblスナップリング溝_h = New System.Windows.Forms.Label
		Me.btnスナップリング溝入力 = New System.Windows.Forms.Button
		Me.lblスナップリング溝 = New System.Windows.Forms.Label
		Me.lbl穴_h = New System.Windows.Forms.Label
		Me.btn穴入力 = New System.Windows.Forms.Button
		Me.lbl穴 = New System.Windows.Forms.Label
		Me.grp出力向き.SuspendLayout()
		CType(Me.tdbg軸径, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.tdbd角処理, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lbl一括寸法
		'
		Me.lbl一括寸法.AutoSize = True
		Me.lbl一括寸法.Location = New System.Drawing.Point(562, 227)
		Me.lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl一括寸法.Name = "lbl一括寸法"
		Me.lbl一括寸法.Size = New System.Drawing.Size(59, 13)
		Me.lbl一括寸法.TabIndex = 180
		Me.lbl一括寸法.Text = "一括寸法"
		Me.lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblTopLine
		'
		Me.lblTopLine.BackColor = System.Drawing.Color.Black
		Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
		Me.lblTopLine.Name = "lblTopLine"
		Me.lblTopLine.Size = New System.Drawing.Size(761, 1)
		Me.lblTopLine.TabIndex = 22
		'
		'lblタイトル
		'
		Me.lblタイトル.AutoSize = True
		Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
		Me.lblタイトル.Location = New System.Drawing.Point(17, 12)
		Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
		Me.lblタイトル.Name = "lblタイトル"
		Me.lblタイトル.Size = New System.Drawing.Size(29, 19)
		Me.lblタイトル.TabIndex = 21
		Me.lblタイトル.Text = "軸"
		'
		'lbl番号
		'
		Me.lbl番号.AutoSize = True
		Me.lbl番号.Location = New System.Drawing.Point(180, 13)
		Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl番号.Name = "lbl番号"
		Me.lbl番号.Size = New System.Drawing.Size(33, 13)
		Me.lbl番号.TabIndex = 86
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
		Me.lbl番号_h.TabIndex = 85
		Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl図形名
		'
		Me.lbl図形名.AutoSize = True
		Me.lbl図形名.Location = New System.Drawing.Point(281, 13)
		Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl図形名.Name = "lbl図形名"
		Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
		Me.lbl図形名.TabIndex = 88
		Me.lbl図形名.Text = "図形名"
		Me.lbl図形名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl図形名_h
		'
		Me.lbl図形名_h.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.lbl図形名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl図形名_h.Location = New System.Drawing.Point(330, 10)
		Me.lbl図形名_h.Name = "lbl図形名_h"
		Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
		Me.lbl図形名_h.TabIndex = 87
		Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
		Me.rdo出力向き_2.Size = New System.Drawing.Size(38, 18)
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
		Me.rdo出力向き_1.Size = New System.Drawing.Size(38, 18)
		Me.rdo出力向き_1.TabIndex = 0
		Me.rdo出力向き_1.Text = "左"
		Me.rdo出力向き_1.UseVisualStyleBackColor = True
		'
		'lbl作図種類
		'
		Me.lbl作図種類.AutoSize = True
		Me.lbl作図種類.Location = New System.Drawing.Point(58, 115)
		Me.lbl作図種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl作図種類.Name = "lbl作図種類"
		Me.lbl作図種類.Size = New System.Drawing.Size(59, 13)
		Me.lbl作図種類.TabIndex = 91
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
		'lbl図間距離
		'
		Me.lbl図間距離.AutoSize = True
		Me.lbl図間距離.Location = New System.Drawing.Point(58, 139)
		Me.lbl図間距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl図間距離.Name = "lbl図間距離"
		Me.lbl図間距離.Size = New System.Drawing.Size(59, 13)
		Me.lbl図間距離.TabIndex = 93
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
		'lblナット下ネジ
		'
		Me.lblナット下ネジ.AutoSize = True
		Me.lblナット下ネジ.Location = New System.Drawing.Point(42, 171)
		Me.lblナット下ネジ.Name = "lblナット下ネジ"
		Me.lblナット下ネジ.Size = New System.Drawing.Size(75, 13)
		Me.lblナット下ネジ.TabIndex = 95
		Me.lblナット下ネジ.Text = "ナット下ネジ"
		Me.lblナット下ネジ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnナット下ネジ入力
		'
		Me.btnナット下ネジ入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnナット下ネジ入力.Location = New System.Drawing.Point(152, 167)
		Me.btnナット下ネジ入力.Margin = New System.Windows.Forms.Padding(0)
		Me.btnナット下ネジ入力.Name = "btnナット下ネジ入力"
		Me.btnナット下ネジ入力.Size = New System.Drawing.Size(45, 22)
		Me.btnナット下ネジ入力.TabIndex = 3
		Me.btnナット下ネジ入力.Text = "入力"
		Me.btnナット下ネジ入力.UseVisualStyleBackColor = True
		'
		'btnキー入力
		'
		Me.btnキー入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnキー入力.Location = New System.Drawing.Point(152, 195)
		Me.btnキー入力.Margin = New System.Windows.Forms.Padding(0)
		Me.btnキー入力.Name = "btnキー入力"
		Me.btnキー入力.Size = New System.Drawing.Size(45, 22)
		Me.btnキー入力.TabIndex = 4
		Me.btnキー入力.Text = "入力"
		Me.btnキー入力.UseVisualStyleBackColor = True
		'
		'lblキー
		'
		Me.lblキー.AutoSize = True
		Me.lblキー.Location = New System.Drawing.Point(85, 199)
		Me.lblキー.Name = "lblキー"
		Me.lblキー.Size = New System.Drawing.Size(32, 13)
		Me.lblキー.TabIndex = 101
		Me.lblキー.Text = "キー"
		Me.lblキー.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnDカット入力
		'
		Me.btnDカット入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnDカット入力.Location = New System.Drawing.Point(152, 223)
		Me.btnDカット入力.Margin = New System.Windows.Forms.Padding(0)
		Me.btnDカット入力.Name = "btnDカット入力"
		Me.btnDカット入力.Size = New System.Drawing.Size(45, 22)
		Me.btnDカット入力.TabIndex = 5
		Me.btnDカット入力.Text = "入力"
		Me.btnDカット入力.UseVisualStyleBackColor = True
		'
		'lblDカット
		'
		Me.lblDカット.AutoSize = True
		Me.lblDカット.Location = New System.Drawing.Point(72, 227)
		Me.lblDカット.Name = "lblDカット"
		Me.lblDカット.Size = New System.Drawing.Size(45, 13)
		Me.lblDカット.TabIndex = 107
		Me.lblDカット.Text = "Dカット"
		Me.lblDカット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl比重
		'
		Me.lbl比重.AutoSize = True
		Me.lbl比重.Location = New System.Drawing.Point(276, 83)
		Me.lbl比重.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl比重.Name = "lbl比重"
		Me.lbl比重.Size = New System.Drawing.Size(33, 13)
		Me.lbl比重.TabIndex = 112
		Me.lbl比重.Text = "比重"
		Me.lbl比重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt比重
		'
		Me.txt比重.Location = New System.Drawing.Point(312, 80)
		Me.txt比重.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt比重.Name = "txt比重"
		Me.txt比重.Size = New System.Drawing.Size(56, 20)
		Me.txt比重.TabIndex = 16
		'
		'lbl材質
		'
		Me.lbl材質.AutoSize = True
		Me.lbl材質.Location = New System.Drawing.Point(276, 59)
		Me.lbl材質.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl材質.Name = "lbl材質"
		Me.lbl材質.Size = New System.Drawing.Size(33, 13)
		Me.lbl材質.TabIndex = 110
		Me.lbl材質.Text = "材質"
		Me.lbl材質.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cbo材質
		'
		Me.cbo材質.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo材質.FormattingEnabled = True
		Me.cbo材質.Location = New System.Drawing.Point(312, 56)
		Me.cbo材質.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.cbo材質.MaxDropDownItems = 20
		Me.cbo材質.Name = "cbo材質"
		Me.cbo材質.Size = New System.Drawing.Size(184, 21)
		Me.cbo材質.TabIndex = 15
		'
		'chk先端穴使用
		'
		Me.chk先端穴使用.Location = New System.Drawing.Point(312, 112)
		Me.chk先端穴使用.Name = "chk先端穴使用"
		Me.chk先端穴使用.Size = New System.Drawing.Size(66, 24)
		Me.chk先端穴使用.TabIndex = 20
		Me.chk先端穴使用.Text = "先端穴"
		'
		'chk中繰り使用
		'
		Me.chk中繰り使用.Location = New System.Drawing.Point(440, 112)
		Me.chk中繰り使用.Name = "chk中繰り使用"
		Me.chk中繰り使用.Size = New System.Drawing.Size(62, 24)
		Me.chk中繰り使用.TabIndex = 30
		Me.chk中繰り使用.Text = "中繰り"
		'
		'lbl先端穴長さ
		'
		Me.lbl先端穴長さ.AutoSize = True
		Me.lbl先端穴長さ.Location = New System.Drawing.Point(274, 163)
		Me.lbl先端穴長さ.Name = "lbl先端穴長さ"
		Me.lbl先端穴長さ.Size = New System.Drawing.Size(43, 13)
		Me.lbl先端穴長さ.TabIndex = 118
		Me.lbl先端穴長さ.Text = "穴長さ"
		Me.lbl先端穴長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt先端穴長さ
		'
		Me.txt先端穴長さ.Location = New System.Drawing.Point(320, 160)
		Me.txt先端穴長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt先端穴長さ.Name = "txt先端穴長さ"
		Me.txt先端穴長さ.Size = New System.Drawing.Size(56, 20)
		Me.txt先端穴長さ.TabIndex = 22
		'
		'lbl先端穴径
		'
		Me.lbl先端穴径.AutoSize = True
		Me.lbl先端穴径.Location = New System.Drawing.Point(284, 140)
		Me.lbl先端穴径.Name = "lbl先端穴径"
		Me.lbl先端穴径.Size = New System.Drawing.Size(33, 13)
		Me.lbl先端穴径.TabIndex = 116
		Me.lbl先端穴径.Text = "穴径"
		Me.lbl先端穴径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt先端穴径
		'
		Me.txt先端穴径.Location = New System.Drawing.Point(320, 136)
		Me.txt先端穴径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt先端穴径.Name = "txt先端穴径"
		Me.txt先端穴径.Size = New System.Drawing.Size(56, 20)
		Me.txt先端穴径.TabIndex = 21
		'
		'lbl先端穴先角処理
		'
		Me.lbl先端穴先角処理.AutoSize = True
		Me.lbl先端穴先角処理.Location = New System.Drawing.Point(284, 188)
		Me.lbl先端穴先角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl先端穴先角処理.Name = "lbl先端穴先角処理"
		Me.lbl先端穴先角処理.Size = New System.Drawing.Size(33, 13)
		Me.lbl先端穴先角処理.TabIndex = 120
		Me.lbl先端穴先角処理.Text = "先角"
		Me.lbl先端穴先角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cbo先端穴先角処理
		'
		Me.cbo先端穴先角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo先端穴先角処理.FormattingEnabled = True
		Me.cbo先端穴先角処理.Location = New System.Drawing.Point(320, 184)
		Me.cbo先端穴先角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.cbo先端穴先角処理.Name = "cbo先端穴先角処理"
		Me.cbo先端穴先角処理.Size = New System.Drawing.Size(56, 21)
		Me.cbo先端穴先角処理.TabIndex = 23
		'
		'lbl先端穴先角の大きさ
		'
		Me.lbl先端穴先角の大きさ.AutoSize = True
		Me.lbl先端穴先角の大きさ.Location = New System.Drawing.Point(277, 211)
		Me.lbl先端穴先角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl先端穴先角の大きさ.Name = "lbl先端穴先角の大きさ"
		Me.lbl先端穴先角の大きさ.Size = New System.Drawing.Size(40, 13)
		Me.lbl先端穴先角の大きさ.TabIndex = 122
		Me.lbl先端穴先角の大きさ.Text = "大きさ"
		Me.lbl先端穴先角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt先端穴先角の大きさ
		'
		Me.txt先端穴先角の大きさ.Location = New System.Drawing.Point(320, 208)
		Me.txt先端穴先角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt先端穴先角の大きさ.Name = "txt先端穴先角の大きさ"
		Me.txt先端穴先角の大きさ.Size = New System.Drawing.Size(56, 20)
		Me.txt先端穴先角の大きさ.TabIndex = 24
		'
		'lbl先端穴奥角の大きさ
		'
		Me.lbl先端穴奥角の大きさ.AutoSize = True
		Me.lbl先端穴奥角の大きさ.Location = New System.Drawing.Point(277, 259)
		Me.lbl先端穴奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl先端穴奥角の大きさ.Name = "lbl先端穴奥角の大きさ"
		Me.lbl先端穴奥角の大きさ.Size = New System.Drawing.Size(40, 13)
		Me.lbl先端穴奥角の大きさ.TabIndex = 126
		Me.lbl先端穴奥角の大きさ.Text = "大きさ"
		Me.lbl先端穴奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt先端穴奥角の大きさ
		'
		Me.txt先端穴奥角の大きさ.Location = New System.Drawing.Point(320, 256)
		Me.txt先端穴奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt先端穴奥角の大きさ.Name = "txt先端穴奥角の大きさ"
		Me.txt先端穴奥角の大きさ.Size = New System.Drawing.Size(56, 20)
		Me.txt先端穴奥角の大きさ.TabIndex = 26
		'
		'lbl先端穴奥角処理
		'
		Me.lbl先端穴奥角処理.AutoSize = True
		Me.lbl先端穴奥角処理.Location = New System.Drawing.Point(284, 235)
		Me.lbl先端穴奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl先端穴奥角処理.Name = "lbl先端穴奥角処理"
		Me.lbl先端穴奥角処理.Size = New System.Drawing.Size(33, 13)
		Me.lbl先端穴奥角処理.TabIndex = 124
		Me.lbl先端穴奥角処理.Text = "奥角"
		Me.lbl先端穴奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cbo先端穴奥角処理
		'
		Me.cbo先端穴奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo先端穴奥角処理.FormattingEnabled = True
		Me.cbo先端穴奥角処理.Location = New System.Drawing.Point(320, 232)
		Me.cbo先端穴奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.cbo先端穴奥角処理.Name = "cbo先端穴奥角処理"
		Me.cbo先端穴奥角処理.Size = New System.Drawing.Size(56, 21)
		Me.cbo先端穴奥角処理.TabIndex = 25
		'
		'lbl中繰り奥角の大きさ
		'
		Me.lbl中繰り奥角の大きさ.AutoSize = True
		Me.lbl中繰り奥角の大きさ.Location = New System.Drawing.Point(405, 259)
		Me.lbl中繰り奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl中繰り奥角の大きさ.Name = "lbl中繰り奥角の大きさ"
		Me.lbl中繰り奥角の大きさ.Size = New System.Drawing.Size(40, 13)
		Me.lbl中繰り奥角の大きさ.TabIndex = 138
		Me.lbl中繰り奥角の大きさ.Text = "大きさ"
		Me.lbl中繰り奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt中繰り奥角の大きさ
		'
		Me.txt中繰り奥角の大きさ.Location = New System.Drawing.Point(448, 256)
		Me.txt中繰り奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt中繰り奥角の大きさ.Name = "txt中繰り奥角の大きさ"
		Me.txt中繰り奥角の大きさ.Size = New System.Drawing.Size(56, 20)
		Me.txt中繰り奥角の大きさ.TabIndex = 36
		'
		'lbl中繰り奥角処理
		'
		Me.lbl中繰り奥角処理.AutoSize = True
		Me.lbl中繰り奥角処理.Location = New System.Drawing.Point(412, 235)
		Me.lbl中繰り奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl中繰り奥角処理.Name = "lbl中繰り奥角処理"
		Me.lbl中繰り奥角処理.Size = New System.Drawing.Size(33, 13)
		Me.lbl中繰り奥角処理.TabIndex = 136
		Me.lbl中繰り奥角処理.Text = "奥角"
		Me.lbl中繰り奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cbo中繰り奥角処理
		'
		Me.cbo中繰り奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo中繰り奥角処理.FormattingEnabled = True
		Me.cbo中繰り奥角処理.Location = New System.Drawing.Point(448, 232)
		Me.cbo中繰り奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.cbo中繰り奥角処理.Name = "cbo中繰り奥角処理"
		Me.cbo中繰り奥角処理.Size = New System.Drawing.Size(56, 21)
		Me.cbo中繰り奥角処理.TabIndex = 35
		'
		'lbl中繰り先角の大きさ
		'
		Me.lbl中繰り先角の大きさ.AutoSize = True
		Me.lbl中繰り先角の大きさ.Location = New System.Drawing.Point(405, 211)
		Me.lbl中繰り先角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl中繰り先角の大きさ.Name = "lbl中繰り先角の大きさ"
		Me.lbl中繰り先角の大きさ.Size = New System.Drawing.Size(40, 13)
		Me.lbl中繰り先角の大きさ.TabIndex = 134
		Me.lbl中繰り先角の大きさ.Text = "大きさ"
		Me.lbl中繰り先角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt中繰り先角の大きさ
		'
		Me.txt中繰り先角の大きさ.Location = New System.Drawing.Point(448, 208)
		Me.txt中繰り先角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt中繰り先角の大きさ.Name = "txt中繰り先角の大きさ"
		Me.txt中繰り先角の大きさ.Size = New System.Drawing.Size(56, 20)
		Me.txt中繰り先角の大きさ.TabIndex = 34
		'
		'lbl中繰り先角処理
		'
		Me.lbl中繰り先角処理.AutoSize = True
		Me.lbl中繰り先角処理.Location = New System.Drawing.Point(412, 188)
		Me.lbl中繰り先角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl中繰り先角処理.Name = "lbl中繰り先角処理"
		Me.lbl中繰り先角処理.Size = New System.Drawing.Size(33, 13)
		Me.lbl中繰り先角処理.TabIndex = 132
		Me.lbl中繰り先角処理.Text = "先角"
		Me.lbl中繰り先角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cbo中繰り先角処理
		'
		Me.cbo中繰り先角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo中繰り先角処理.FormattingEnabled = True
		Me.cbo中繰り先角処理.Location = New System.Drawing.Point(448, 184)
		Me.cbo中繰り先角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.cbo中繰り先角処理.Name = "cbo中繰り先角処理"
		Me.cbo中繰り先角処理.Size = New System.Drawing.Size(56, 21)
		Me.cbo中繰り先角処理.TabIndex = 33
		'
		'lbl中繰り長さ
		'
		Me.lbl中繰り長さ.AutoSize = True
		Me.lbl中繰り長さ.Location = New System.Drawing.Point(383, 163)
		Me.lbl中繰り長さ.Name = "lbl中繰り長さ"
		Me.lbl中繰り長さ.Size = New System.Drawing.Size(64, 13)
		Me.lbl中繰り長さ.TabIndex = 130
		Me.lbl中繰り長さ.Text = "中繰り長さ"
		Me.lbl中繰り長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt中繰り長さ
		'
		Me.txt中繰り長さ.Location = New System.Drawing.Point(448, 160)
		Me.txt中繰り長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt中繰り長さ.Name = "txt中繰り長さ"
		Me.txt中繰り長さ.Size = New System.Drawing.Size(56, 20)
		Me.txt中繰り長さ.TabIndex = 32
		'
		'lbl中繰り径
		'
		Me.lbl中繰り径.AutoSize = True
		Me.lbl中繰り径.Location = New System.Drawing.Point(391, 139)
		Me.lbl中繰り径.Name = "lbl中繰り径"
		Me.lbl中繰り径.Size = New System.Drawing.Size(54, 13)
		Me.lbl中繰り径.TabIndex = 128
		Me.lbl中繰り径.Text = "中繰り径"
		Me.lbl中繰り径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt中繰り径
		'
		Me.txt中繰り径.Location = New System.Drawing.Point(448, 136)
		Me.txt中繰り径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt中繰り径.Name = "txt中繰り径"
		Me.txt中繰り径.Size = New System.Drawing.Size(56, 20)
		Me.txt中繰り径.TabIndex = 31
		'
		'lbl余分長さ
		'
		Me.lbl余分長さ.AutoSize = True
		Me.lbl余分長さ.Location = New System.Drawing.Point(565, 99)
		Me.lbl余分長さ.Name = "lbl余分長さ"
		Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
		Me.lbl余分長さ.TabIndex = 141
		Me.lbl余分長さ.Text = "余分長さ"
		Me.lbl余分長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt余分長さ
		'
		Me.txt余分長さ.Location = New System.Drawing.Point(624, 96)
		Me.txt余分長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt余分長さ.Name = "txt余分長さ"
		Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
		Me.txt余分長さ.TabIndex = 46
		'
		'chk基準線使用
		'
		Me.chk基準線使用.Location = New System.Drawing.Point(616, 72)
		Me.chk基準線使用.Name = "chk基準線使用"
		Me.chk基準線使用.Size = New System.Drawing.Size(66, 24)
		Me.chk基準線使用.TabIndex = 45
		Me.chk基準線使用.Text = "基準線"
		'
		'lbl寸法開始縦余分
		'
		Me.lbl寸法開始縦余分.AutoSize = True
		Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(549, 155)
		Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
		Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(72, 13)
		Me.lbl寸法開始縦余分.TabIndex = 144
		Me.lbl寸法開始縦余分.Text = "開始縦余分"
		Me.lbl寸法開始縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt寸法開始縦余分
		'
		Me.txt寸法開始縦余分.Location = New System.Drawing.Point(624, 152)
		Me.txt寸法開始縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
		Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
		Me.txt寸法開始縦余分.TabIndex = 48
		'
		'chk寸法使用
		'
		Me.chk寸法使用.Location = New System.Drawing.Point(616, 128)
		Me.chk寸法使用.Name = "chk寸法使用"
		Me.chk寸法使用.Size = New System.Drawing.Size(78, 24)
		Me.chk寸法使用.TabIndex = 47
		Me.chk寸法使用.Text = "寸法使用"
		'
		'lbl寸法開始横余分
		'
		Me.lbl寸法開始横余分.AutoSize = True
		Me.lbl寸法開始横余分.Location = New System.Drawing.Point(549, 179)
		Me.lbl寸法開始横余分.Name = "lbl寸法開始横余分"
		Me.lbl寸法開始横余分.Size = New System.Drawing.Size(72, 13)
		Me.lbl寸法開始横余分.TabIndex = 146
		Me.lbl寸法開始横余分.Text = "開始横余分"
		Me.lbl寸法開始横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt寸法開始横余分
		'
		Me.txt寸法開始横余分.Location = New System.Drawing.Point(624, 176)
		Me.txt寸法開始横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt寸法開始横余分.Name = "txt寸法開始横余分"
		Me.txt寸法開始横余分.Size = New System.Drawing.Size(56, 20)
		Me.txt寸法開始横余分.TabIndex = 49
		'
		'lbl寸法間余分
		'
		Me.lbl寸法間余分.AutoSize = True
		Me.lbl寸法間余分.Location = New System.Drawing.Point(575, 203)
		Me.lbl寸法間余分.Name = "lbl寸法間余分"
		Me.lbl寸法間余分.Size = New System.Drawing.Size(46, 13)
		Me.lbl寸法間余分.TabIndex = 148
		Me.lbl寸法間余分.Text = "間余分"
		Me.lbl寸法間余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt寸法間余分
		'
		Me.txt寸法間余分.Location = New System.Drawing.Point(624, 200)
		Me.txt寸法間余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txt寸法間余分.Name = "txt寸法間余分"
		Me.txt寸法間余分.Size = New System.Drawing.Size(56, 20)
		Me.txt寸法間余分.TabIndex = 50
		'
		'btn初期化
		'
		Me.btn初期化.Location = New System.Drawing.Point(328, 536)
		Me.btn初期化.Name = "btn初期化"
		Me.btn初期化.Size = New System.Drawing.Size(64, 25)
		Me.btn初期化.TabIndex = 76
		Me.btn初期化.Text = "初期化"
		Me.btn初期化.UseVisualStyleBackColor = True
		'
		'btn作図
		'
		Me.btn作図.Location = New System.Drawing.Point(480, 536)
		Me.btn作図.Name = "btn作図"
		Me.btn作図.Size = New System.Drawing.Size(64, 25)
		Me.btn作図.TabIndex = 78
		Me.btn作図.Text = "作 図"
		Me.btn作図.UseVisualStyleBackColor = True
		'
		'btn戻る
		'
		Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btn戻る.Location = New System.Drawing.Point(560, 536)
		Me.btn戻る.Name = "btn戻る"
		Me.btn戻る.Size = New System.Drawing.Size(64, 25)
		Me.btn戻る.TabIndex = 79
		Me.btn戻る.Text = "戻 る"
		Me.btn戻る.UseVisualStyleBackColor = True
		'
		'btn寸法
		'
		Me.btn寸法.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btn寸法.Location = New System.Drawing.Point(624, 252)
		Me.btn寸法.Name = "btn寸法"
		Me.btn寸法.Size = New System.Drawing.Size(64, 25)
		Me.btn寸法.TabIndex = 52
		Me.btn寸法.Text = "寸 法"
		Me.btn寸法.UseVisualStyleBackColor = True
		'
		'btn挿入
		'
		Me.btn挿入.Location = New System.Drawing.Point(270, 498)
		Me.btn挿入.Name = "btn挿入"
		Me.btn挿入.Size = New System.Drawing.Size(64, 25)
		Me.btn挿入.TabIndex = 64
		Me.btn挿入.Text = "挿 入"
		Me.btn挿入.UseVisualStyleBackColor = True
		'
		'btn削除
		'
		Me.btn削除.Location = New System.Drawing.Point(342, 498)
		Me.btn削除.Name = "btn削除"
		Me.btn削除.Size = New System.Drawing.Size(64, 25)
		Me.btn削除.TabIndex = 65
		Me.btn削除.Text = "削 除"
		Me.btn削除.UseVisualStyleBackColor = True
		'
		'btn径寸法
		'
		Me.btn径寸法.Location = New System.Drawing.Point(446, 498)
		Me.btn径寸法.Name = "btn径寸法"
		Me.btn径寸法.Size = New System.Drawing.Size(64, 25)
		Me.btn径寸法.TabIndex = 66
		Me.btn径寸法.Text = "径寸法"
		Me.btn径寸法.UseVisualStyleBackColor = True
		'
		'btn長さ寸法
		'
		Me.btn長さ寸法.Location = New System.Drawing.Point(552, 498)
		Me.btn長さ寸法.Name = "btn長さ寸法"
		Me.btn長さ寸法.Size = New System.Drawing.Size(72, 25)
		Me.btn長さ寸法.TabIndex = 67
		Me.btn長さ寸法.Text = "長さ寸法"
		Me.btn長さ寸法.UseVisualStyleBackColor = True
		'
		'btn仕上記号
		'
		Me.btn仕上記号.Location = New System.Drawing.Point(646, 498)
		Me.btn仕上記号.Name = "btn仕上記号"
		Me.btn仕上記号.Size = New System.Drawing.Size(72, 25)
		Me.btn仕上記号.TabIndex = 68
		Me.btn仕上記号.Text = "仕上記号"
		Me.btn仕上記号.UseVisualStyleBackColor = True
		'
		'btn計算
		'
		Me.btn計算.Location = New System.Drawing.Point(408, 536)
		Me.btn計算.Name = "btn計算"
		Me.btn計算.Size = New System.Drawing.Size(64, 25)
		Me.btn計算.TabIndex = 77
		Me.btn計算.Text = "計 算"
		Me.btn計算.UseVisualStyleBackColor = True
		'
		'btn基準点1
		'
		Me.btn基準点1.Location = New System.Drawing.Point(250, 536)
		Me.btn基準点1.Name = "btn基準点1"
		Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
		Me.btn基準点1.TabIndex = 75
		Me.btn基準点1.Text = "基準点1"
		Me.btn基準点1.UseVisualStyleBackColor = True
		'
		'tdbg軸径
		'
		Me.tdbg軸径.CaptionHeight = 16
		Me.tdbg軸径.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
		Me.tdbg軸径.Images.Add(CType(resources.GetObject("tdbg軸径.Images"), System.Drawing.Image))
		Me.tdbg軸径.Location = New System.Drawing.Point(8, 352)
		Me.tdbg軸径.Name = "tdbg軸径"
		Me.tdbg軸径.PreviewInfo.Caption = "印刷プレビューウィンドウ"
		Me.tdbg軸径.PreviewInfo.Location = New System.Drawing.Point(0, 0)
		Me.tdbg軸径.PreviewInfo.Size = New System.Drawing.Size(0, 0)
		Me.tdbg軸径.PreviewInfo.ZoomFactor = 75
		Me.tdbg軸径.PrintInfo.PageSettings = CType(resources.GetObject("tdbg軸径.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
		Me.tdbg軸径.RowHeight = 17
		Me.tdbg軸径.Size = New System.Drawing.Size(740, 138)
		Me.tdbg軸径.TabIndex = 60
		Me.tdbg軸径.Text = "C1TrueDBGrid1"
		Me.tdbg軸径.PropBag = resources.GetString("tdbg軸径.PropBag")
		'
		'tdbd角処理
		'
		Me.tdbd角処理.AllowColMove = True
		Me.tdbd角処理.AllowColSelect = True
		Me.tdbd角処理.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
		Me.tdbd角処理.AlternatingRows = False
		Me.tdbd角処理.CaptionHeight = 16
		Me.tdbd角処理.CaptionStyle = Style1
		Me.tdbd角処理.ColumnCaptionHeight = 16
		Me.tdbd角処理.ColumnFooterHeight = 16
		Me.tdbd角処理.EvenRowStyle = Style2
		Me.tdbd角処理.FetchRowStyles = False
		Me.tdbd角処理.FooterStyle = Style3
		Me.tdbd角処理.HeadingStyle = Style4
		Me.tdbd角処理.HighLightRowStyle = Style5
		Me.tdbd角処理.Images.Add(CType(resources.GetObject("tdbd角処理.Images"), System.Drawing.Image))
		Me.tdbd角処理.Location = New System.Drawing.Point(102, 376)
		Me.tdbd角処理.Name = "tdbd角処理"
		Me.tdbd角処理.OddRowStyle = Style6
		Me.tdbd角処理.RecordSelectorStyle = Style7
		Me.tdbd角処理.RowDivider.Color = System.Drawing.Color.DarkGray
		Me.tdbd角処理.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
		Me.tdbd角処理.RowHeight = 17
		Me.tdbd角処理.RowSubDividerColor = System.Drawing.Color.DarkGray
		Me.tdbd角処理.ScrollTips = False
		Me.tdbd角処理.Size = New System.Drawing.Size(109, 88)
		Me.tdbd角処理.Style = Style8
		Me.tdbd角処理.TabIndex = 61
		Me.tdbd角処理.Text = "C1TrueDBDropdown1"
		Me.tdbd角処理.Visible = False
		Me.tdbd角処理.PropBag = resources.GetString("tdbd角処理.PropBag")
		'
		'btnコピー
		'
		Me.btnコピー.Location = New System.Drawing.Point(198, 498)
		Me.btnコピー.Name = "btnコピー"
		Me.btnコピー.Size = New System.Drawing.Size(64, 25)
		Me.btnコピー.TabIndex = 63
		Me.btnコピー.Text = "コピー"
		Me.btnコピー.UseVisualStyleBackColor = True
		'
		'btn下移動
		'
		Me.btn下移動.Location = New System.Drawing.Point(68, 498)
		Me.btn下移動.Name = "btn下移動"
		Me.btn下移動.Size = New System.Drawing.Size(30, 25)
		Me.btn下移動.TabIndex = 62
		Me.btn下移動.Text = "▼"
		Me.btn下移動.UseVisualStyleBackColor = True
		'
		'btn上移動
		'
		Me.btn上移動.Location = New System.Drawing.Point(30, 498)
		Me.btn上移動.Name = "btn上移動"
		Me.btn上移動.Size = New System.Drawing.Size(30, 25)
		Me.btn上移動.TabIndex = 61
		Me.btn上移動.Text = "▲"
		Me.btn上移動.UseVisualStyleBackColor = True
		'
		'lblドリル深さ
		'
		Me.lblドリル深さ.AutoSize = True
		Me.lblドリル深さ.Location = New System.Drawing.Point(423, 307)
		Me.lblドリル深さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lblドリル深さ.Name = "lblドリル深さ"
		Me.lblドリル深さ.Size = New System.Drawing.Size(30, 13)
		Me.lblドリル深さ.TabIndex = 168
		Me.lblドリル深さ.Text = "深さ"
		Me.lblドリル深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtドリル深さ
		'
		Me.txtドリル深さ.Location = New System.Drawing.Point(456, 304)
		Me.txtドリル深さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
		Me.txtドリル深さ.Name = "txtドリル深さ"
		Me.txtドリル深さ.Size = New System.Drawing.Size(56, 20)
		Me.txtドリル深さ.TabIndex = 38
		'
		'chkドリル先端
		'
		Me.chkドリル先端.Location = New System.Drawing.Point(448, 280)
		Me.chkドリル先端.Name = "chkドリル先端"
		Me.chkドリル先端.Size = New System.Drawing.Size(82, 24)
		Me.chkドリル先端.TabIndex = 37
		Me.chkドリル先端.Text = "ドリル先端"
		'
		'cbo一括寸法
		'
		Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo一括寸法.FormattingEnabled = True
		Me.cbo一括寸法.Location = New System.Drawing.Point(624, 224)
		Me.cbo一括寸法.MaxDropDownItems = 20
		Me.cbo一括寸法.Name = "cbo一括寸法"
		Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
		Me.cbo一括寸法.TabIndex = 51
		'
		'lbl全長
		'
		Me.lbl全長.AutoSize = True
		Me.lbl全長.Location = New System.Drawing.Point(266, 331)
		Me.lbl全長.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl全長.Name = "lbl全長"
		Me.lbl全長.Size = New System.Drawing.Size(33, 13)
		Me.lbl全長.TabIndex = 951
		Me.lbl全長.Text = "全長"
		Me.lbl全長.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl全長_h
		'
		Me.lbl全長_h.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.lbl全長_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl全長_h.Location = New System.Drawing.Point(302, 328)
		Me.lbl全長_h.Name = "lbl全長_h"
		Me.lbl全長_h.Size = New System.Drawing.Size(72, 20)
		Me.lbl全長_h.TabIndex = 950
		Me.lbl全長_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl最大径
		'
		Me.lbl最大径.AutoSize = True
		Me.lbl最大径.Location = New System.Drawing.Point(149, 331)
		Me.lbl最大径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl最大径.Name = "lbl最大径"
		Me.lbl最大径.Size = New System.Drawing.Size(46, 13)
		Me.lbl最大径.TabIndex = 949
		Me.lbl最大径.Text = "最大径"
		Me.lbl最大径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl最大径_h
		'
		Me.lbl最大径_h.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.lbl最大径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl最大径_h.Location = New System.Drawing.Point(198, 328)
		Me.lbl最大径_h.Name = "lbl最大径_h"
		Me.lbl最大径_h.Size = New System.Drawing.Size(64, 20)
		Me.lbl最大径_h.TabIndex = 948
		Me.lbl最大径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl最小径
		'
		Me.lbl最小径.AutoSize = True
		Me.lbl最小径.Location = New System.Drawing.Point(29, 331)
		Me.lbl最小径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.lbl最小径.Name = "lbl最小径"
		Me.lbl最小径.Size = New System.Drawing.Size(46, 13)
		Me.lbl最小径.TabIndex = 953
		Me.lbl最小径.Text = "最小径"
		Me.lbl最小径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl最小径_h
		'
		Me.lbl最小径_h.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.lbl最小径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl最小径_h.Location = New System.Drawing.Point(78, 328)
		Me.lbl最小径_h.Name = "lbl最小径_h"
		Me.lbl最小径_h.Size = New System.Drawing.Size(64, 20)
		Me.lbl最小径_h.TabIndex = 952
		Me.lbl最小径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblナット下ネジ_h
		'
		Me.lblナット下ネジ_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblナット下ネジ_h.Location = New System.Drawing.Point(120, 168)
		Me.lblナット下ネジ_h.Name = "lblナット下ネジ_h"
		Me.lblナット下ネジ_h.Size = New System.Drawing.Size(32, 20)
		Me.lblナット下ネジ_h.TabIndex = 954
		Me.lblナット下ネジ_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblキー_h
		'
		Me.lblキー_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblキー_h.Location = New System.Drawing.Point(120, 196)
		Me.lblキー_h.Name = "lblキー_h"
		Me.lblキー_h.Size = New System.Drawing.Size(32, 20)
		Me.lblキー_h.TabIndex = 955
		Me.lblキー_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblDカット_h
		'
		Me.lblDカット_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDカット_h.Location = New System.Drawing.Point(120, 224)
		Me.lblDカット_h.Name = "lblDカット_h"
		Me.lblDカット_h.Size = New System.Drawing.Size(32, 20)
		Me.lblDカット_h.TabIndex = 956
		Me.lblDカット_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblスナップリング溝_h
		'
		Me.lblスナップリング溝_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblスナップリング溝_h.Location = New System.Drawing.Point(120, 252)
		Me.lblスナップリング溝_h.Name = "lblスナップリング溝_h"
		Me.lblスナップリング溝_h.Size = New System.Drawing.Size(32, 20)
		Me.lblスナップリング溝_h.TabIndex = 959
		Me.lblスナップリング溝_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnスナップリング溝入力
		'
		Me.btnスナップリング溝入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnスナップリング溝入力.Location = New System.Drawing.Point(152, 251)
		Me.btnスナップリング溝入力.Margin = New System.Windows.Forms.Padding(0)
		Me.btnスナップリング溝入力.Name = "btnスナップリング溝入力"
		Me.btnスナップリング溝入力.Size = New System.Drawing.Size(45, 22)
		Me.btnスナップリング溝入力.TabIndex = 6
		Me.btnスナップリング溝入力.Text = "入力"
		Me.btnスナップリング溝入力.UseVisualStyleBackColor = True
		'
		'lblスナップリング溝
		'
		Me.lblスナップリング溝.AutoSize = True
		Me.lblスナップリング溝.Location = New System.Drawing.Point(21, 255)
		Me.lblスナップリング溝.Name = "lblスナップリング溝"
		Me.lblスナップリング溝.Size = New System.Drawing.Size(96, 13)
		Me.lblスナップリング溝.TabIndex = 958
		Me.lblスナップリング溝.Text = "スナップリング溝"
		Me.lblスナップリング溝.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl穴_h
		'
		Me.lbl穴_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl穴_h.Location = New System.Drawing.Point(120, 280)
		Me.lbl穴_h.Name = "lbl穴_h"
		Me.lbl穴_h.Size = New System.Drawing.Size(32, 20)
		Me.lbl穴_h.TabIndex = 962
		Me.lbl穴_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btn穴入力
		'
		Me.btn穴入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btn穴入力.Location = New System.Drawing.Point(152, 279)
		Me.btn穴入力.Margin = New System.Windows.Forms.Padding(0)
		Me.btn穴入力.Name = "btn穴入力"
		Me.btn穴入力.Size = New System.Drawing.Size(45, 22)
		Me.btn穴入力.TabIndex = 7
		Me.btn穴入力.Text = "入力"
		Me.btn穴入力.UseVisualStyleBackColor = True
		'
		'lbl穴
		'
		Me.lbl穴.AutoSize = True
		Me.lbl穴.Location = New System.Drawing.Point(97, 283)
		Me.lbl穴.Name = "lbl穴"
		Me.lbl穴.Size = New System.Drawing.Size(20, 13)
		Me.lbl穴.TabIndex = 961
		Me.lbl穴.Text = "穴"
		Me.lbl穴.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'frm軸
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btn戻る
		Me.ClientSize = New System.Drawing.Size(761, 577)
		Me.Controls.Add(Me.lbl穴_h)
		Me.Controls.Add(Me.btn穴入力)
		Me.Controls.Add(Me.lbl穴)
		Me.Controls.Add(Me.lblスナップリング溝_h)
		Me.Controls.Add(Me.btnスナップリング溝入力)
		Me.Controls.Add(Me.lblスナップリング溝)
		Me.Controls.Add(Me.lblDカット_h)
		Me.Controls.Add(Me.lblキー_h)
		Me.Controls.Add(Me.lblナット下ネジ_h)
		Me.Controls.Add(Me.lbl最小径)
		Me.Controls.Add(Me.lbl最小径_h)
		Me.Controls.Add(Me.lbl全長)
		Me.Controls.Add(Me.lbl全長_h)
		Me.Controls.Add(Me.lbl最大径)
		Me.Controls.Add(Me.lbl最大径_h)
		Me.Controls.Add(Me.lbl一括寸法)
		Me.Controls.Add(Me.cbo一括寸法)
		Me.Controls.Add(Me.chkドリル先端)
		Me.Controls.Add(Me.lblドリル深さ)
		Me.Controls.Add(Me.txtドリル深さ)
		Me.Controls.Add(Me.btn下移動)
		Me.Controls.Add(Me.btn上移動)
		Me.Controls.Add(Me.btnコピー)
		Me.Controls.Add(Me.tdbd角処理)
		Me.Controls.Add(Me.tdbg軸径)
		Me.Controls.Add(Me.btn基準点1)
		Me.Controls.Add(Me.btn計算)
		Me.Controls.Add(Me.btn仕上記号)
		Me.Controls.Add(Me.btn長さ寸法)
		Me.Controls.Add(Me.btn径寸法)
		Me.Controls.Add(Me.btn削除)
		Me.Controls.Add(Me.btn挿入)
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
		Me.Controls.Add(Me.lbl中繰り奥角の大きさ)
		Me.Controls.Add(Me.txt中繰り奥角の大きさ)
		Me.Controls.Add(Me.lbl中繰り奥角処理)
		Me.Controls.Add(Me.cbo中繰り奥角処理)
		Me.Controls.Add(Me.lbl中繰り先角の大きさ)
		Me.Controls.Add(Me.txt中繰り先角の大きさ)
		Me.Controls.Add(Me.lbl中繰り先角処理)
		Me.Controls.Add(Me.cbo中繰り先角処理)
		Me.Controls.Add(Me.lbl中繰り長さ)
		Me.Controls.Add(Me.txt中繰り長さ)
		Me.Controls.Add(Me.lbl中繰り径)
		Me.Controls.Add(Me.txt中繰り径)
		Me.Controls.Add(Me.lbl先端穴奥角の大きさ)
		Me.Controls.Add(Me.txt先端穴奥角の大きさ)
		Me.Controls.Add(Me.lbl先端穴奥角処理)
		Me.Controls.Add(Me.cbo先端穴奥角処理)
		Me.Controls.Add(Me.lbl先端穴先角の大きさ)
		Me.Controls.Add(Me.txt先端穴先角の大きさ)
		Me.Controls.Add(Me.lbl先端穴先角処理)
		Me.Controls.Add(Me.cbo先端穴先角処理)
		Me.Controls.Add(Me.lbl先端穴長さ)
		Me.Controls.Add(Me.txt先端穴長さ)
		Me.Controls.Add(Me.lbl先端穴径)
		Me.Controls.Add(Me.txt先端穴径)
		Me.Controls.Add(Me.chk中繰り使用)
		Me.Controls.Add(Me.chk先端穴使用)
		Me.Controls.Add(Me.lbl比重)
		Me.Controls.Add(Me.txt比重)
		Me.Controls.Add(Me.lbl材質)
		Me.Controls.Add(Me.cbo材質)
		Me.Controls.Add(Me.btnDカット入力)
		Me.Controls.Add(Me.lblDカット)
		Me.Controls.Add(Me.btnキー入力)
		Me.Controls.Add(Me.lblキー)
		Me.Controls.Add(Me.btnナット下ネジ入力)
		Me.Controls.Add(Me.lblナット下ネジ)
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
		Me.Name = "frm軸"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "クララ"
		Me.grp出力向き.ResumeLayout(False)
		Me.grp出力向き.PerformLayout()
		CType(Me.tdbg軸径, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.tdbd角処理, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
