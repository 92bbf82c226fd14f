<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号JIS94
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
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm仕上記号JIS94))
        Me.lbl文字サイズ = New System.Windows.Forms.Label()
        Me.rdo二点指定方法_2 = New System.Windows.Forms.RadioButton()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.rdo二点指定方法_1 = New System.Windows.Forms.RadioButton()
        Me.lbl角度 = New System.Windows.Forms.Label()
        Me.txt角度 = New System.Windows.Forms.TextBox()
        Me.btn基準点2 = New System.Windows.Forms.Button()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.lbl記号サイズ = New System.Windows.Forms.Label()
        Me.txt記号サイズ = New System.Windows.Forms.TextBox()
        Me.lbl文字オフセット = New System.Windows.Forms.Label()
        Me.txt文字オフセット = New System.Windows.Forms.TextBox()
        Me.txt文字サイズ = New System.Windows.Forms.TextBox()
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox()
        Me.lbl基準点1 = New System.Windows.Forms.Label()
        Me.chk記号で出力 = New System.Windows.Forms.CheckBox()
        Me.grp二点指定方法 = New System.Windows.Forms.GroupBox()
        Me.lbl使用点数 = New System.Windows.Forms.Label()
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox()
        Me.lbl下限値 = New System.Windows.Forms.Label()
        Me.txt下限値 = New System.Windows.Forms.TextBox()
        Me.lbl削り代 = New System.Windows.Forms.Label()
        Me.txt削り代 = New System.Windows.Forms.TextBox()
        Me.chk削り代出力 = New System.Windows.Forms.CheckBox()
        Me.lbl指示記号 = New System.Windows.Forms.Label()
        Me.cbo指示記号 = New System.Windows.Forms.ComboBox()
        Me.lbl加工方法 = New System.Windows.Forms.Label()
        Me.cbo加工方法 = New System.Windows.Forms.ComboBox()
        Me.lbl筋目方向 = New System.Windows.Forms.Label()
        Me.cbo筋目方向 = New System.Windows.Forms.ComboBox()
        Me.lbl上限値 = New System.Windows.Forms.Label()
        Me.txt上限値 = New System.Windows.Forms.TextBox()
        Me.lblRa表示 = New System.Windows.Forms.Label()
        Me.cboRa表示 = New System.Windows.Forms.ComboBox()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lbl旧入力 = New System.Windows.Forms.Label()
        Me.cbo旧入力 = New System.Windows.Forms.ComboBox()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.txt追加表記1 = New System.Windows.Forms.TextBox()
        Me.txt追加表記2 = New System.Windows.Forms.TextBox()
        Me.lbl追加表記2 = New System.Windows.Forms.Label()
        Me.lbl追加表記1 = New System.Windows.Forms.Label()
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox()
        lbl一括寸法 = New System.Windows.Forms.Label()
        Me.grp二点指定方法.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(26, 51)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 422
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(426, 27)
        Me.lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 293
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(192, 360)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 23
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(272, 360)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 24
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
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
        'lbl角度
        '
        Me.lbl角度.AutoSize = True
        Me.lbl角度.Location = New System.Drawing.Point(412, 291)
        Me.lbl角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角度.Name = "lbl角度"
        Me.lbl角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl角度.TabIndex = 296
        Me.lbl角度.Text = "角度"
        Me.lbl角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角度
        '
        Me.txt角度.Location = New System.Drawing.Point(448, 288)
        Me.txt角度.Name = "txt角度"
        Me.txt角度.Size = New System.Drawing.Size(56, 20)
        Me.txt角度.TabIndex = 20
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(387, 320)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 22
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(176, 320)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 21
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl記号サイズ
        '
        Me.lbl記号サイズ.AutoSize = True
        Me.lbl記号サイズ.Location = New System.Drawing.Point(426, 75)
        Me.lbl記号サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl記号サイズ.Name = "lbl記号サイズ"
        Me.lbl記号サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl記号サイズ.TabIndex = 295
        Me.lbl記号サイズ.Text = "記号サイズ"
        Me.lbl記号サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt記号サイズ
        '
        Me.txt記号サイズ.Location = New System.Drawing.Point(496, 72)
        Me.txt記号サイズ.Name = "txt記号サイズ"
        Me.txt記号サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt記号サイズ.TabIndex = 6
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(407, 51)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 294
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(496, 48)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 5
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(496, 24)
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
        Me.cbo基準点1.Location = New System.Drawing.Point(280, 104)
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(88, 21)
        Me.cbo基準点1.TabIndex = 3
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(223, 107)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(54, 13)
        Me.lbl基準点1.TabIndex = 292
        Me.lbl基準点1.Text = "基準点１"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk記号で出力
        '
        Me.chk記号で出力.Location = New System.Drawing.Point(376, 200)
        Me.chk記号で出力.Name = "chk記号で出力"
        Me.chk記号で出力.Size = New System.Drawing.Size(96, 24)
        Me.chk記号で出力.TabIndex = 17
        Me.chk記号で出力.Text = "記号で出力"
        '
        'grp二点指定方法
        '
        Me.grp二点指定方法.Controls.Add(Me.rdo二点指定方法_2)
        Me.grp二点指定方法.Controls.Add(Me.rdo二点指定方法_1)
        Me.grp二点指定方法.Location = New System.Drawing.Point(224, 24)
        Me.grp二点指定方法.Name = "grp二点指定方法"
        Me.grp二点指定方法.Size = New System.Drawing.Size(155, 69)
        Me.grp二点指定方法.TabIndex = 2
        Me.grp二点指定方法.TabStop = False
        Me.grp二点指定方法.Text = "二点指定方法"
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(26, 83)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 291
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
        'lbl下限値
        '
        Me.lbl下限値.AutoSize = True
        Me.lbl下限値.Location = New System.Drawing.Point(55, 195)
        Me.lbl下限値.Name = "lbl下限値"
        Me.lbl下限値.Size = New System.Drawing.Size(46, 13)
        Me.lbl下限値.TabIndex = 290
        Me.lbl下限値.Text = "下限値"
        Me.lbl下限値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下限値
        '
        Me.txt下限値.Location = New System.Drawing.Point(104, 192)
        Me.txt下限値.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt下限値.Name = "txt下限値"
        Me.txt下限値.Size = New System.Drawing.Size(56, 20)
        Me.txt下限値.TabIndex = 11
        '
        'lbl削り代
        '
        Me.lbl削り代.AutoSize = True
        Me.lbl削り代.Location = New System.Drawing.Point(20, 283)
        Me.lbl削り代.Name = "lbl削り代"
        Me.lbl削り代.Size = New System.Drawing.Size(41, 13)
        Me.lbl削り代.TabIndex = 288
        Me.lbl削り代.Text = "削り代"
        Me.lbl削り代.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt削り代
        '
        Me.txt削り代.Location = New System.Drawing.Point(64, 280)
        Me.txt削り代.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt削り代.Name = "txt削り代"
        Me.txt削り代.Size = New System.Drawing.Size(56, 20)
        Me.txt削り代.TabIndex = 14
        '
        'chk削り代出力
        '
        Me.chk削り代出力.Location = New System.Drawing.Point(56, 256)
        Me.chk削り代出力.Name = "chk削り代出力"
        Me.chk削り代出力.Size = New System.Drawing.Size(86, 24)
        Me.chk削り代出力.TabIndex = 13
        Me.chk削り代出力.Text = "削り代出力"
        '
        'lbl指示記号
        '
        Me.lbl指示記号.AutoSize = True
        Me.lbl指示記号.Location = New System.Drawing.Point(18, 227)
        Me.lbl指示記号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl指示記号.Name = "lbl指示記号"
        Me.lbl指示記号.Size = New System.Drawing.Size(59, 13)
        Me.lbl指示記号.TabIndex = 287
        Me.lbl指示記号.Text = "指示記号"
        Me.lbl指示記号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo指示記号
        '
        Me.cbo指示記号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo指示記号.FormattingEnabled = True
        Me.cbo指示記号.Location = New System.Drawing.Point(80, 224)
        Me.cbo指示記号.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo指示記号.Name = "cbo指示記号"
        Me.cbo指示記号.Size = New System.Drawing.Size(112, 21)
        Me.cbo指示記号.TabIndex = 12
        '
        'lbl加工方法
        '
        Me.lbl加工方法.AutoSize = True
        Me.lbl加工方法.Location = New System.Drawing.Point(314, 179)
        Me.lbl加工方法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl加工方法.Name = "lbl加工方法"
        Me.lbl加工方法.Size = New System.Drawing.Size(59, 13)
        Me.lbl加工方法.TabIndex = 286
        Me.lbl加工方法.Text = "加工方法"
        Me.lbl加工方法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo加工方法
        '
        Me.cbo加工方法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo加工方法.FormattingEnabled = True
        Me.cbo加工方法.Location = New System.Drawing.Point(376, 176)
        Me.cbo加工方法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo加工方法.MaxDropDownItems = 25
        Me.cbo加工方法.Name = "cbo加工方法"
        Me.cbo加工方法.Size = New System.Drawing.Size(200, 21)
        Me.cbo加工方法.TabIndex = 16
        '
        'lbl筋目方向
        '
        Me.lbl筋目方向.AutoSize = True
        Me.lbl筋目方向.Location = New System.Drawing.Point(250, 147)
        Me.lbl筋目方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl筋目方向.Name = "lbl筋目方向"
        Me.lbl筋目方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl筋目方向.TabIndex = 285
        Me.lbl筋目方向.Text = "筋目方向"
        Me.lbl筋目方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo筋目方向
        '
        Me.cbo筋目方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo筋目方向.FormattingEnabled = True
        Me.cbo筋目方向.Location = New System.Drawing.Point(312, 144)
        Me.cbo筋目方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo筋目方向.Name = "cbo筋目方向"
        Me.cbo筋目方向.Size = New System.Drawing.Size(104, 21)
        Me.cbo筋目方向.TabIndex = 15
        '
        'lbl上限値
        '
        Me.lbl上限値.AutoSize = True
        Me.lbl上限値.Location = New System.Drawing.Point(55, 171)
        Me.lbl上限値.Name = "lbl上限値"
        Me.lbl上限値.Size = New System.Drawing.Size(46, 13)
        Me.lbl上限値.TabIndex = 284
        Me.lbl上限値.Text = "上限値"
        Me.lbl上限値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上限値
        '
        Me.txt上限値.Location = New System.Drawing.Point(104, 168)
        Me.txt上限値.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt上限値.Name = "txt上限値"
        Me.txt上限値.Size = New System.Drawing.Size(56, 20)
        Me.txt上限値.TabIndex = 10
        '
        'lblRa表示
        '
        Me.lblRa表示.AutoSize = True
        Me.lblRa表示.Location = New System.Drawing.Point(54, 148)
        Me.lblRa表示.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblRa表示.Name = "lblRa表示"
        Me.lblRa表示.Size = New System.Drawing.Size(47, 13)
        Me.lblRa表示.TabIndex = 283
        Me.lblRa表示.Text = "Ra表示"
        Me.lblRa表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboRa表示
        '
        Me.cboRa表示.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRa表示.FormattingEnabled = True
        Me.cboRa表示.Location = New System.Drawing.Point(104, 144)
        Me.cboRa表示.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboRa表示.Name = "cboRa表示"
        Me.cboRa表示.Size = New System.Drawing.Size(96, 21)
        Me.cboRa表示.TabIndex = 9
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(352, 360)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 25
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl旧入力
        '
        Me.lbl旧入力.AutoSize = True
        Me.lbl旧入力.Location = New System.Drawing.Point(399, 107)
        Me.lbl旧入力.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl旧入力.Name = "lbl旧入力"
        Me.lbl旧入力.Size = New System.Drawing.Size(46, 13)
        Me.lbl旧入力.TabIndex = 282
        Me.lbl旧入力.Text = "旧入力"
        Me.lbl旧入力.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo旧入力
        '
        Me.cbo旧入力.CausesValidation = False
        Me.cbo旧入力.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo旧入力.FormattingEnabled = True
        Me.cbo旧入力.Location = New System.Drawing.Point(448, 104)
        Me.cbo旧入力.Name = "cbo旧入力"
        Me.cbo旧入力.Size = New System.Drawing.Size(112, 21)
        Me.cbo旧入力.TabIndex = 7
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
        Me.lblタイトル.TabIndex = 281
        Me.lblタイトル.Text = "仕上記号 JIS'94"
        '
        'txt追加表記1
        '
        Me.txt追加表記1.Location = New System.Drawing.Point(448, 232)
        Me.txt追加表記1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt追加表記1.Name = "txt追加表記1"
        Me.txt追加表記1.Size = New System.Drawing.Size(112, 20)
        Me.txt追加表記1.TabIndex = 18
        '
        'txt追加表記2
        '
        Me.txt追加表記2.Location = New System.Drawing.Point(448, 256)
        Me.txt追加表記2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt追加表記2.Name = "txt追加表記2"
        Me.txt追加表記2.Size = New System.Drawing.Size(112, 20)
        Me.txt追加表記2.TabIndex = 19
        '
        'lbl追加表記2
        '
        Me.lbl追加表記2.AutoSize = True
        Me.lbl追加表記2.Location = New System.Drawing.Point(378, 259)
        Me.lbl追加表記2.Name = "lbl追加表記2"
        Me.lbl追加表記2.Size = New System.Drawing.Size(67, 13)
        Me.lbl追加表記2.TabIndex = 298
        Me.lbl追加表記2.Text = "追加表記２"
        Me.lbl追加表記2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl追加表記1
        '
        Me.lbl追加表記1.AutoSize = True
        Me.lbl追加表記1.Location = New System.Drawing.Point(378, 235)
        Me.lbl追加表記1.Name = "lbl追加表記1"
        Me.lbl追加表記1.Size = New System.Drawing.Size(67, 13)
        Me.lbl追加表記1.TabIndex = 297
        Me.lbl追加表記1.Text = "追加表記１"
        Me.lbl追加表記1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'frm仕上記号JIS94
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(601, 401)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.lbl追加表記2)
        Me.Controls.Add(Me.lbl追加表記1)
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
        Me.Controls.Add(Me.chk記号で出力)
        Me.Controls.Add(Me.grp二点指定方法)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.lbl下限値)
        Me.Controls.Add(Me.txt下限値)
        Me.Controls.Add(Me.lbl削り代)
        Me.Controls.Add(Me.txt削り代)
        Me.Controls.Add(Me.chk削り代出力)
        Me.Controls.Add(Me.lbl指示記号)
        Me.Controls.Add(Me.cbo指示記号)
        Me.Controls.Add(Me.lbl加工方法)
        Me.Controls.Add(Me.cbo加工方法)
        Me.Controls.Add(Me.lbl筋目方向)
        Me.Controls.Add(Me.cbo筋目方向)
        Me.Controls.Add(Me.lbl上限値)
        Me.Controls.Add(Me.txt上限値)
        Me.Controls.Add(Me.lblRa表示)
        Me.Controls.Add(Me.cboRa表示)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl旧入力)
        Me.Controls.Add(Me.cbo旧入力)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.txt追加表記1)
        Me.Controls.Add(Me.txt追加表記2)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm仕上記号JIS94"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp二点指定方法.ResumeLayout(False)
        Me.grp二点指定方法.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo二点指定方法_2 As System.Windows.Forms.RadioButton
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents rdo二点指定方法_1 As System.Windows.Forms.RadioButton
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
    Friend WithEvents chk記号で出力 As System.Windows.Forms.CheckBox
    Friend WithEvents grp二点指定方法 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl下限値 As System.Windows.Forms.Label
    Friend WithEvents txt下限値 As System.Windows.Forms.TextBox
    Friend WithEvents lbl削り代 As System.Windows.Forms.Label
    Friend WithEvents txt削り代 As System.Windows.Forms.TextBox
    Friend WithEvents chk削り代出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl指示記号 As System.Windows.Forms.Label
    Friend WithEvents cbo指示記号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl加工方法 As System.Windows.Forms.Label
    Friend WithEvents cbo加工方法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl筋目方向 As System.Windows.Forms.Label
    Friend WithEvents cbo筋目方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl上限値 As System.Windows.Forms.Label
    Friend WithEvents txt上限値 As System.Windows.Forms.TextBox
    Friend WithEvents lblRa表示 As System.Windows.Forms.Label
    Friend WithEvents cboRa表示 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl旧入力 As System.Windows.Forms.Label
    Friend WithEvents cbo旧入力 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents txt追加表記1 As System.Windows.Forms.TextBox
    Friend WithEvents txt追加表記2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl追加表記2 As System.Windows.Forms.Label
    Friend WithEvents lbl追加表記1 As System.Windows.Forms.Label
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
End Class
