Partial Class frm注記
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl文字サイズ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm注記))
        Me.btn読込 = New System.Windows.Forms.Button
        Me.tdbg注記その他 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn削除 = New System.Windows.Forms.Button
        Me.btn挿入 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.chkその他使用 = New System.Windows.Forms.CheckBox
        Me.chk各隅部使用 = New System.Windows.Forms.CheckBox
        Me.lbl荷重付加 = New System.Windows.Forms.Label
        Me.lbl重量 = New System.Windows.Forms.Label
        Me.cboたわみ量単位 = New System.Windows.Forms.ComboBox
        Me.txt芯金 = New System.Windows.Forms.TextBox
        Me.cbo芯金単位 = New System.Windows.Forms.ComboBox
        Me.lbl隅部 = New System.Windows.Forms.Label
        Me.txt隅部 = New System.Windows.Forms.TextBox
        Me.lbl角部 = New System.Windows.Forms.Label
        Me.txt角部 = New System.Windows.Forms.TextBox
        Me.chk各角部使用 = New System.Windows.Forms.CheckBox
        Me.chk左右対称使用 = New System.Windows.Forms.CheckBox
        Me.lblたわみ量 = New System.Windows.Forms.Label
        Me.txtたわみ量 = New System.Windows.Forms.TextBox
        Me.lbl中央部たわみ量 = New System.Windows.Forms.Label
        Me.txt中央部たわみ量 = New System.Windows.Forms.TextBox
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox
        Me.lbl基準点1 = New System.Windows.Forms.Label
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.lbl文字オフセット = New System.Windows.Forms.Label
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.lbl縮尺 = New System.Windows.Forms.Label
        Me.txt縮尺 = New System.Windows.Forms.TextBox
        Me.chk芯金使用 = New System.Windows.Forms.CheckBox
        Me.chkゴム使用 = New System.Windows.Forms.CheckBox
        Me.chk総重量使用 = New System.Windows.Forms.CheckBox
        Me.txtゴム = New System.Windows.Forms.TextBox
        Me.cboゴム単位 = New System.Windows.Forms.ComboBox
        Me.txt総重量 = New System.Windows.Forms.TextBox
        Me.cbo総重量単位 = New System.Windows.Forms.ComboBox
        Me.chk慣性モーメント使用 = New System.Windows.Forms.CheckBox
        Me.txt慣性モーメント = New System.Windows.Forms.TextBox
        Me.cbo慣性モーメント単位 = New System.Windows.Forms.ComboBox
        Me.chkWベンド使用 = New System.Windows.Forms.CheckBox
        Me.chkたわみ量使用 = New System.Windows.Forms.CheckBox
        Me.chk内筒ヤング率使用 = New System.Windows.Forms.CheckBox
        Me.chkパイプヤング率使用 = New System.Windows.Forms.CheckBox
        Me.txt内筒ヤング率 = New System.Windows.Forms.TextBox
        Me.cbo内筒ヤング率単位 = New System.Windows.Forms.ComboBox
        Me.txtパイプヤング率 = New System.Windows.Forms.TextBox
        Me.cboパイプヤング率単位 = New System.Windows.Forms.ComboBox
        Me.txt荷重 = New System.Windows.Forms.TextBox
        Me.cbo荷重単位 = New System.Windows.Forms.ComboBox
        Me.lbl荷重 = New System.Windows.Forms.Label
        Me.btnコピー = New System.Windows.Forms.Button
        Me.btn上移動 = New System.Windows.Forms.Button
        Me.btn下移動 = New System.Windows.Forms.Button
        Me.lbl全体たわみ量 = New System.Windows.Forms.Label
        Me.lbl全体たわみ量_h = New System.Windows.Forms.Label
        Me.lbl等分布荷重 = New System.Windows.Forms.Label
        Me.lbl荷重幅 = New System.Windows.Forms.Label
        Me.txt荷重幅 = New System.Windows.Forms.TextBox
        Me.grp荷重幅指定 = New System.Windows.Forms.GroupBox
        Me.rdo荷重幅指定_2 = New System.Windows.Forms.RadioButton
        Me.rdo荷重幅指定_1 = New System.Windows.Forms.RadioButton
        Me.lbl精度表番号 = New System.Windows.Forms.Label
        Me.cbo精度表番号 = New System.Windows.Forms.ComboBox
        Me.cbo位置関係 = New System.Windows.Forms.ComboBox
        Me.lbl位置関係 = New System.Windows.Forms.Label
        Me.lbl項目タイトル = New System.Windows.Forms.Label
        Me.lbl図間距離 = New System.Windows.Forms.Label
        Me.txt図間距離 = New System.Windows.Forms.TextBox
        lbl文字サイズ = New System.Windows.Forms.Label
        CType(Me.tdbg注記その他, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp荷重幅指定.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl文字サイズ
        '
        lbl文字サイズ.AutoSize = True
        lbl文字サイズ.Location = New System.Drawing.Point(74, 91)
        lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字サイズ.Name = "lbl文字サイズ"
        lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl文字サイズ.TabIndex = 256
        lbl文字サイズ.Text = "文字サイズ"
        lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn読込
        '
        Me.btn読込.Location = New System.Drawing.Point(112, 344)
        Me.btn読込.Name = "btn読込"
        Me.btn読込.Size = New System.Drawing.Size(64, 25)
        Me.btn読込.TabIndex = 26
        Me.btn読込.Text = "読 込"
        Me.btn読込.UseVisualStyleBackColor = True
        '
        'tdbg注記その他
        '
        Me.tdbg注記その他.CaptionHeight = 16
        Me.tdbg注記その他.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg注記その他.Images.Add(CType(resources.GetObject("tdbg注記その他.Images"), System.Drawing.Image))
        Me.tdbg注記その他.Location = New System.Drawing.Point(24, 168)
        Me.tdbg注記その他.Name = "tdbg注記その他"
        Me.tdbg注記その他.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg注記その他.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg注記その他.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg注記その他.PreviewInfo.ZoomFactor = 75
        Me.tdbg注記その他.PrintInfo.PageSettings = CType(resources.GetObject("tdbg注記その他.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg注記その他.RowHeight = 14
        Me.tdbg注記その他.Size = New System.Drawing.Size(687, 138)
        Me.tdbg注記その他.TabIndex = 20
        Me.tdbg注記その他.Text = "C1TrueDBGrid1"
        Me.tdbg注記その他.PropBag = resources.GetString("tdbg注記その他.PropBag")
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(224, 568)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 80
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(416, 312)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(64, 25)
        Me.btn削除.TabIndex = 25
        Me.btn削除.Text = "削 除"
        Me.btn削除.UseVisualStyleBackColor = True
        '
        'btn挿入
        '
        Me.btn挿入.Location = New System.Drawing.Point(344, 312)
        Me.btn挿入.Name = "btn挿入"
        Me.btn挿入.Size = New System.Drawing.Size(64, 25)
        Me.btn挿入.TabIndex = 24
        Me.btn挿入.Text = "挿 入"
        Me.btn挿入.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(304, 568)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 81
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(384, 568)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 82
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(464, 568)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 83
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'chkその他使用
        '
        Me.chkその他使用.Location = New System.Drawing.Point(256, 144)
        Me.chkその他使用.Name = "chkその他使用"
        Me.chkその他使用.Size = New System.Drawing.Size(64, 24)
        Me.chkその他使用.TabIndex = 15
        Me.chkその他使用.Text = "その他"
        '
        'chk各隅部使用
        '
        Me.chk各隅部使用.Location = New System.Drawing.Point(256, 120)
        Me.chk各隅部使用.Name = "chk各隅部使用"
        Me.chk各隅部使用.Size = New System.Drawing.Size(114, 24)
        Me.chk各隅部使用.TabIndex = 13
        Me.chk各隅部使用.Text = "指示なき各隅部"
        '
        'lbl荷重付加
        '
        Me.lbl荷重付加.AutoSize = True
        Me.lbl荷重付加.Location = New System.Drawing.Point(491, 435)
        Me.lbl荷重付加.Name = "lbl荷重付加"
        Me.lbl荷重付加.Size = New System.Drawing.Size(14, 13)
        Me.lbl荷重付加.TabIndex = 239
        Me.lbl荷重付加.Text = "/"
        Me.lbl荷重付加.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl重量
        '
        Me.lbl重量.AutoSize = True
        Me.lbl重量.Location = New System.Drawing.Point(24, 379)
        Me.lbl重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl重量.Name = "lbl重量"
        Me.lbl重量.Size = New System.Drawing.Size(33, 13)
        Me.lbl重量.TabIndex = 236
        Me.lbl重量.Text = "重量"
        Me.lbl重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboたわみ量単位
        '
        Me.cboたわみ量単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboたわみ量単位.FormattingEnabled = True
        Me.cboたわみ量単位.Location = New System.Drawing.Point(548, 488)
        Me.cboたわみ量単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboたわみ量単位.Name = "cboたわみ量単位"
        Me.cboたわみ量単位.Size = New System.Drawing.Size(56, 21)
        Me.cboたわみ量単位.TabIndex = 63
        '
        'txt芯金
        '
        Me.txt芯金.Location = New System.Drawing.Point(120, 376)
        Me.txt芯金.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt芯金.Name = "txt芯金"
        Me.txt芯金.Size = New System.Drawing.Size(96, 20)
        Me.txt芯金.TabIndex = 31
        '
        'cbo芯金単位
        '
        Me.cbo芯金単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo芯金単位.FormattingEnabled = True
        Me.cbo芯金単位.Location = New System.Drawing.Point(220, 376)
        Me.cbo芯金単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo芯金単位.Name = "cbo芯金単位"
        Me.cbo芯金単位.Size = New System.Drawing.Size(52, 21)
        Me.cbo芯金単位.TabIndex = 32
        '
        'lbl隅部
        '
        Me.lbl隅部.AutoSize = True
        Me.lbl隅部.Location = New System.Drawing.Point(374, 123)
        Me.lbl隅部.Name = "lbl隅部"
        Me.lbl隅部.Size = New System.Drawing.Size(15, 13)
        Me.lbl隅部.TabIndex = 233
        Me.lbl隅部.Text = "R"
        Me.lbl隅部.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt隅部
        '
        Me.txt隅部.Location = New System.Drawing.Point(392, 120)
        Me.txt隅部.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt隅部.Name = "txt隅部"
        Me.txt隅部.Size = New System.Drawing.Size(48, 20)
        Me.txt隅部.TabIndex = 14
        '
        'lbl角部
        '
        Me.lbl角部.AutoSize = True
        Me.lbl角部.Location = New System.Drawing.Point(373, 100)
        Me.lbl角部.Name = "lbl角部"
        Me.lbl角部.Size = New System.Drawing.Size(16, 13)
        Me.lbl角部.TabIndex = 232
        Me.lbl角部.Text = "C"
        Me.lbl角部.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角部
        '
        Me.txt角部.Location = New System.Drawing.Point(392, 96)
        Me.txt角部.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt角部.Name = "txt角部"
        Me.txt角部.Size = New System.Drawing.Size(48, 20)
        Me.txt角部.TabIndex = 12
        '
        'chk各角部使用
        '
        Me.chk各角部使用.Location = New System.Drawing.Point(256, 96)
        Me.chk各角部使用.Name = "chk各角部使用"
        Me.chk各角部使用.Size = New System.Drawing.Size(114, 24)
        Me.chk各角部使用.TabIndex = 11
        Me.chk各角部使用.Text = "指示なき各角部"
        '
        'chk左右対称使用
        '
        Me.chk左右対称使用.Location = New System.Drawing.Point(256, 72)
        Me.chk左右対称使用.Name = "chk左右対称使用"
        Me.chk左右対称使用.Size = New System.Drawing.Size(152, 24)
        Me.chk左右対称使用.TabIndex = 10
        Me.chk左右対称使用.Text = "本図は左右対称である"
        '
        'lblたわみ量
        '
        Me.lblたわみ量.AutoSize = True
        Me.lblたわみ量.Location = New System.Drawing.Point(412, 491)
        Me.lblたわみ量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblたわみ量.Name = "lblたわみ量"
        Me.lblたわみ量.Size = New System.Drawing.Size(33, 13)
        Me.lblたわみ量.TabIndex = 231
        Me.lblたわみ量.Text = "端部"
        Me.lblたわみ量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtたわみ量
        '
        Me.txtたわみ量.Location = New System.Drawing.Point(448, 488)
        Me.txtたわみ量.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtたわみ量.Name = "txtたわみ量"
        Me.txtたわみ量.Size = New System.Drawing.Size(96, 20)
        Me.txtたわみ量.TabIndex = 62
        '
        'lbl中央部たわみ量
        '
        Me.lbl中央部たわみ量.AutoSize = True
        Me.lbl中央部たわみ量.Location = New System.Drawing.Point(399, 515)
        Me.lbl中央部たわみ量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中央部たわみ量.Name = "lbl中央部たわみ量"
        Me.lbl中央部たわみ量.Size = New System.Drawing.Size(46, 13)
        Me.lbl中央部たわみ量.TabIndex = 224
        Me.lbl中央部たわみ量.Text = "中央部"
        Me.lbl中央部たわみ量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中央部たわみ量
        '
        Me.txt中央部たわみ量.Location = New System.Drawing.Point(448, 512)
        Me.txt中央部たわみ量.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt中央部たわみ量.Name = "txt中央部たわみ量"
        Me.txt中央部たわみ量.Size = New System.Drawing.Size(96, 20)
        Me.txt中央部たわみ量.TabIndex = 64
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(279, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 222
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
        Me.lbl図形名_h.TabIndex = 221
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(180, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 220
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
        Me.lbl番号_h.TabIndex = 219
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(737, 1)
        Me.lblTopLine.TabIndex = 189
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(49, 19)
        Me.lblタイトル.TabIndex = 187
        Me.lblタイトル.Text = "注記"
        '
        'cbo基準点1
        '
        Me.cbo基準点1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点1.CausesValidation = False
        Me.cbo基準点1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点1.FormattingEnabled = True
        Me.cbo基準点1.Location = New System.Drawing.Point(144, 56)
        Me.cbo基準点1.MaxDropDownItems = 10
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(84, 21)
        Me.cbo基準点1.TabIndex = 0
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(87, 59)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(54, 13)
        Me.lbl基準点1.TabIndex = 254
        Me.lbl基準点1.Text = "基準点１"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(144, 88)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 1
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(55, 115)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 258
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(144, 112)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 2
        '
        'lbl縮尺
        '
        Me.lbl縮尺.AutoSize = True
        Me.lbl縮尺.Location = New System.Drawing.Point(95, 139)
        Me.lbl縮尺.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縮尺.Name = "lbl縮尺"
        Me.lbl縮尺.Size = New System.Drawing.Size(46, 13)
        Me.lbl縮尺.TabIndex = 260
        Me.lbl縮尺.Text = "行尺度"
        Me.lbl縮尺.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt縮尺
        '
        Me.txt縮尺.Location = New System.Drawing.Point(144, 136)
        Me.txt縮尺.Name = "txt縮尺"
        Me.txt縮尺.Size = New System.Drawing.Size(48, 20)
        Me.txt縮尺.TabIndex = 3
        '
        'chk芯金使用
        '
        Me.chk芯金使用.Location = New System.Drawing.Point(64, 376)
        Me.chk芯金使用.Name = "chk芯金使用"
        Me.chk芯金使用.Size = New System.Drawing.Size(56, 24)
        Me.chk芯金使用.TabIndex = 30
        Me.chk芯金使用.Text = "芯金"
        '
        'chkゴム使用
        '
        Me.chkゴム使用.Location = New System.Drawing.Point(64, 400)
        Me.chkゴム使用.Name = "chkゴム使用"
        Me.chkゴム使用.Size = New System.Drawing.Size(48, 24)
        Me.chkゴム使用.TabIndex = 33
        Me.chkゴム使用.Text = "ゴム"
        '
        'chk総重量使用
        '
        Me.chk総重量使用.Location = New System.Drawing.Point(64, 424)
        Me.chk総重量使用.Name = "chk総重量使用"
        Me.chk総重量使用.Size = New System.Drawing.Size(56, 24)
        Me.chk総重量使用.TabIndex = 36
        Me.chk総重量使用.Text = "重量"
        '
        'txtゴム
        '
        Me.txtゴム.Location = New System.Drawing.Point(120, 400)
        Me.txtゴム.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム.Name = "txtゴム"
        Me.txtゴム.Size = New System.Drawing.Size(96, 20)
        Me.txtゴム.TabIndex = 34
        '
        'cboゴム単位
        '
        Me.cboゴム単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム単位.FormattingEnabled = True
        Me.cboゴム単位.Location = New System.Drawing.Point(220, 400)
        Me.cboゴム単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboゴム単位.Name = "cboゴム単位"
        Me.cboゴム単位.Size = New System.Drawing.Size(52, 21)
        Me.cboゴム単位.TabIndex = 35
        '
        'txt総重量
        '
        Me.txt総重量.Location = New System.Drawing.Point(120, 424)
        Me.txt総重量.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt総重量.Name = "txt総重量"
        Me.txt総重量.Size = New System.Drawing.Size(96, 20)
        Me.txt総重量.TabIndex = 37
        '
        'cbo総重量単位
        '
        Me.cbo総重量単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo総重量単位.FormattingEnabled = True
        Me.cbo総重量単位.Location = New System.Drawing.Point(220, 424)
        Me.cbo総重量単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo総重量単位.Name = "cbo総重量単位"
        Me.cbo総重量単位.Size = New System.Drawing.Size(52, 21)
        Me.cbo総重量単位.TabIndex = 38
        '
        'chk慣性モーメント使用
        '
        Me.chk慣性モーメント使用.Location = New System.Drawing.Point(64, 456)
        Me.chk慣性モーメント使用.Name = "chk慣性モーメント使用"
        Me.chk慣性モーメント使用.Size = New System.Drawing.Size(112, 24)
        Me.chk慣性モーメント使用.TabIndex = 39
        Me.chk慣性モーメント使用.Text = "慣性モーメント"
        '
        'txt慣性モーメント
        '
        Me.txt慣性モーメント.Location = New System.Drawing.Point(72, 480)
        Me.txt慣性モーメント.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt慣性モーメント.Name = "txt慣性モーメント"
        Me.txt慣性モーメント.Size = New System.Drawing.Size(96, 20)
        Me.txt慣性モーメント.TabIndex = 40
        '
        'cbo慣性モーメント単位
        '
        Me.cbo慣性モーメント単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo慣性モーメント単位.FormattingEnabled = True
        Me.cbo慣性モーメント単位.Location = New System.Drawing.Point(172, 480)
        Me.cbo慣性モーメント単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo慣性モーメント単位.Name = "cbo慣性モーメント単位"
        Me.cbo慣性モーメント単位.Size = New System.Drawing.Size(108, 21)
        Me.cbo慣性モーメント単位.TabIndex = 41
        '
        'chkWベンド使用
        '
        Me.chkWベンド使用.Location = New System.Drawing.Point(336, 488)
        Me.chkWベンド使用.Name = "chkWベンド使用"
        Me.chkWベンド使用.Size = New System.Drawing.Size(72, 24)
        Me.chkWベンド使用.TabIndex = 61
        Me.chkWベンド使用.Text = "Wベンド"
        '
        'chkたわみ量使用
        '
        Me.chkたわみ量使用.Location = New System.Drawing.Point(328, 408)
        Me.chkたわみ量使用.Name = "chkたわみ量使用"
        Me.chkたわみ量使用.Size = New System.Drawing.Size(80, 24)
        Me.chkたわみ量使用.TabIndex = 56
        Me.chkたわみ量使用.Text = "たわみ量"
        '
        'chk内筒ヤング率使用
        '
        Me.chk内筒ヤング率使用.Location = New System.Drawing.Point(384, 376)
        Me.chk内筒ヤング率使用.Name = "chk内筒ヤング率使用"
        Me.chk内筒ヤング率使用.Size = New System.Drawing.Size(56, 24)
        Me.chk内筒ヤング率使用.TabIndex = 53
        Me.chk内筒ヤング率使用.Text = "内筒"
        '
        'chkパイプヤング率使用
        '
        Me.chkパイプヤング率使用.Location = New System.Drawing.Point(328, 352)
        Me.chkパイプヤング率使用.Name = "chkパイプヤング率使用"
        Me.chkパイプヤング率使用.Size = New System.Drawing.Size(112, 24)
        Me.chkパイプヤング率使用.TabIndex = 50
        Me.chkパイプヤング率使用.Text = "パイプヤング率"
        '
        'txt内筒ヤング率
        '
        Me.txt内筒ヤング率.Location = New System.Drawing.Point(440, 376)
        Me.txt内筒ヤング率.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt内筒ヤング率.Name = "txt内筒ヤング率"
        Me.txt内筒ヤング率.Size = New System.Drawing.Size(96, 20)
        Me.txt内筒ヤング率.TabIndex = 54
        '
        'cbo内筒ヤング率単位
        '
        Me.cbo内筒ヤング率単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo内筒ヤング率単位.FormattingEnabled = True
        Me.cbo内筒ヤング率単位.Location = New System.Drawing.Point(540, 376)
        Me.cbo内筒ヤング率単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo内筒ヤング率単位.Name = "cbo内筒ヤング率単位"
        Me.cbo内筒ヤング率単位.Size = New System.Drawing.Size(76, 21)
        Me.cbo内筒ヤング率単位.TabIndex = 55
        '
        'txtパイプヤング率
        '
        Me.txtパイプヤング率.Location = New System.Drawing.Point(440, 352)
        Me.txtパイプヤング率.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtパイプヤング率.Name = "txtパイプヤング率"
        Me.txtパイプヤング率.Size = New System.Drawing.Size(96, 20)
        Me.txtパイプヤング率.TabIndex = 51
        '
        'cboパイプヤング率単位
        '
        Me.cboパイプヤング率単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboパイプヤング率単位.FormattingEnabled = True
        Me.cboパイプヤング率単位.Location = New System.Drawing.Point(540, 352)
        Me.cboパイプヤング率単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboパイプヤング率単位.Name = "cboパイプヤング率単位"
        Me.cboパイプヤング率単位.Size = New System.Drawing.Size(76, 21)
        Me.cboパイプヤング率単位.TabIndex = 52
        '
        'txt荷重
        '
        Me.txt荷重.Location = New System.Drawing.Point(336, 432)
        Me.txt荷重.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt荷重.Name = "txt荷重"
        Me.txt荷重.Size = New System.Drawing.Size(96, 20)
        Me.txt荷重.TabIndex = 57
        '
        'cbo荷重単位
        '
        Me.cbo荷重単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo荷重単位.FormattingEnabled = True
        Me.cbo荷重単位.Location = New System.Drawing.Point(436, 432)
        Me.cbo荷重単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo荷重単位.Name = "cbo荷重単位"
        Me.cbo荷重単位.Size = New System.Drawing.Size(52, 21)
        Me.cbo荷重単位.TabIndex = 58
        '
        'lbl荷重
        '
        Me.lbl荷重.AutoSize = True
        Me.lbl荷重.Location = New System.Drawing.Point(300, 435)
        Me.lbl荷重.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl荷重.Name = "lbl荷重"
        Me.lbl荷重.Size = New System.Drawing.Size(33, 13)
        Me.lbl荷重.TabIndex = 282
        Me.lbl荷重.Text = "荷重"
        Me.lbl荷重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnコピー
        '
        Me.btnコピー.Location = New System.Drawing.Point(272, 312)
        Me.btnコピー.Name = "btnコピー"
        Me.btnコピー.Size = New System.Drawing.Size(64, 25)
        Me.btnコピー.TabIndex = 23
        Me.btnコピー.Text = "コピー"
        Me.btnコピー.UseVisualStyleBackColor = True
        '
        'btn上移動
        '
        Me.btn上移動.Location = New System.Drawing.Point(48, 312)
        Me.btn上移動.Name = "btn上移動"
        Me.btn上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn上移動.TabIndex = 21
        Me.btn上移動.Text = "▲"
        Me.btn上移動.UseVisualStyleBackColor = True
        '
        'btn下移動
        '
        Me.btn下移動.Location = New System.Drawing.Point(86, 312)
        Me.btn下移動.Name = "btn下移動"
        Me.btn下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn下移動.TabIndex = 22
        Me.btn下移動.Text = "▼"
        Me.btn下移動.UseVisualStyleBackColor = True
        '
        'lbl全体たわみ量
        '
        Me.lbl全体たわみ量.AutoSize = True
        Me.lbl全体たわみ量.Location = New System.Drawing.Point(412, 540)
        Me.lbl全体たわみ量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl全体たわみ量.Name = "lbl全体たわみ量"
        Me.lbl全体たわみ量.Size = New System.Drawing.Size(33, 13)
        Me.lbl全体たわみ量.TabIndex = 284
        Me.lbl全体たわみ量.Text = "全体"
        Me.lbl全体たわみ量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl全体たわみ量_h
        '
        Me.lbl全体たわみ量_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl全体たわみ量_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl全体たわみ量_h.Location = New System.Drawing.Point(448, 536)
        Me.lbl全体たわみ量_h.Name = "lbl全体たわみ量_h"
        Me.lbl全体たわみ量_h.Size = New System.Drawing.Size(96, 20)
        Me.lbl全体たわみ量_h.TabIndex = 283
        Me.lbl全体たわみ量_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl等分布荷重
        '
        Me.lbl等分布荷重.AutoSize = True
        Me.lbl等分布荷重.Location = New System.Drawing.Point(600, 427)
        Me.lbl等分布荷重.Name = "lbl等分布荷重"
        Me.lbl等分布荷重.Size = New System.Drawing.Size(72, 13)
        Me.lbl等分布荷重.TabIndex = 285
        Me.lbl等分布荷重.Text = "等分布荷重"
        Me.lbl等分布荷重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl荷重幅
        '
        Me.lbl荷重幅.AutoSize = True
        Me.lbl荷重幅.Location = New System.Drawing.Point(599, 451)
        Me.lbl荷重幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl荷重幅.Name = "lbl荷重幅"
        Me.lbl荷重幅.Size = New System.Drawing.Size(46, 13)
        Me.lbl荷重幅.TabIndex = 288
        Me.lbl荷重幅.Text = "荷重幅"
        Me.lbl荷重幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt荷重幅
        '
        Me.txt荷重幅.Location = New System.Drawing.Point(648, 448)
        Me.txt荷重幅.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt荷重幅.Name = "txt荷重幅"
        Me.txt荷重幅.Size = New System.Drawing.Size(64, 20)
        Me.txt荷重幅.TabIndex = 60
        '
        'grp荷重幅指定
        '
        Me.grp荷重幅指定.Controls.Add(Me.rdo荷重幅指定_2)
        Me.grp荷重幅指定.Controls.Add(Me.rdo荷重幅指定_1)
        Me.grp荷重幅指定.Location = New System.Drawing.Point(508, 408)
        Me.grp荷重幅指定.Name = "grp荷重幅指定"
        Me.grp荷重幅指定.Size = New System.Drawing.Size(86, 69)
        Me.grp荷重幅指定.TabIndex = 59
        Me.grp荷重幅指定.TabStop = False
        Me.grp荷重幅指定.Text = "荷重幅指定"
        '
        'rdo荷重幅指定_2
        '
        Me.rdo荷重幅指定_2.AutoSize = True
        Me.rdo荷重幅指定_2.Checked = True
        Me.rdo荷重幅指定_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo荷重幅指定_2.Name = "rdo荷重幅指定_2"
        Me.rdo荷重幅指定_2.Size = New System.Drawing.Size(64, 17)
        Me.rdo荷重幅指定_2.TabIndex = 1
        Me.rdo荷重幅指定_2.TabStop = True
        Me.rdo荷重幅指定_2.Text = "幅指定"
        Me.rdo荷重幅指定_2.UseVisualStyleBackColor = True
        '
        'rdo荷重幅指定_1
        '
        Me.rdo荷重幅指定_1.AutoSize = True
        Me.rdo荷重幅指定_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo荷重幅指定_1.Name = "rdo荷重幅指定_1"
        Me.rdo荷重幅指定_1.Size = New System.Drawing.Size(51, 17)
        Me.rdo荷重幅指定_1.TabIndex = 0
        Me.rdo荷重幅指定_1.Text = "面長"
        '
        'lbl精度表番号
        '
        Me.lbl精度表番号.AutoSize = True
        Me.lbl精度表番号.Location = New System.Drawing.Point(469, 83)
        Me.lbl精度表番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl精度表番号.Name = "lbl精度表番号"
        Me.lbl精度表番号.Size = New System.Drawing.Size(72, 13)
        Me.lbl精度表番号.TabIndex = 343
        Me.lbl精度表番号.Text = "精度表番号"
        Me.lbl精度表番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo精度表番号
        '
        Me.cbo精度表番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo精度表番号.FormattingEnabled = True
        Me.cbo精度表番号.Location = New System.Drawing.Point(544, 80)
        Me.cbo精度表番号.MaxDropDownItems = 20
        Me.cbo精度表番号.Name = "cbo精度表番号"
        Me.cbo精度表番号.Size = New System.Drawing.Size(152, 21)
        Me.cbo精度表番号.TabIndex = 70
        '
        'cbo位置関係
        '
        Me.cbo位置関係.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo位置関係.CausesValidation = False
        Me.cbo位置関係.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo位置関係.FormattingEnabled = True
        Me.cbo位置関係.Location = New System.Drawing.Point(544, 104)
        Me.cbo位置関係.Name = "cbo位置関係"
        Me.cbo位置関係.Size = New System.Drawing.Size(48, 21)
        Me.cbo位置関係.TabIndex = 71
        '
        'lbl位置関係
        '
        Me.lbl位置関係.AutoSize = True
        Me.lbl位置関係.Location = New System.Drawing.Point(482, 107)
        Me.lbl位置関係.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl位置関係.Name = "lbl位置関係"
        Me.lbl位置関係.Size = New System.Drawing.Size(59, 13)
        Me.lbl位置関係.TabIndex = 345
        Me.lbl位置関係.Text = "位置関係"
        Me.lbl位置関係.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(536, 56)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル.TabIndex = 346
        Me.lbl項目タイトル.Text = "同時出力"
        '
        'lbl図間距離
        '
        Me.lbl図間距離.AutoSize = True
        Me.lbl図間距離.Location = New System.Drawing.Point(482, 131)
        Me.lbl図間距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図間距離.Name = "lbl図間距離"
        Me.lbl図間距離.Size = New System.Drawing.Size(59, 13)
        Me.lbl図間距離.TabIndex = 348
        Me.lbl図間距離.Text = "図間距離"
        Me.lbl図間距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図間距離
        '
        Me.txt図間距離.Location = New System.Drawing.Point(544, 128)
        Me.txt図間距離.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt図間距離.Name = "txt図間距離"
        Me.txt図間距離.Size = New System.Drawing.Size(56, 20)
        Me.txt図間距離.TabIndex = 72
        '
        'frm注記
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(737, 609)
        Me.Controls.Add(Me.lbl図間距離)
        Me.Controls.Add(Me.txt図間距離)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.cbo位置関係)
        Me.Controls.Add(Me.lbl位置関係)
        Me.Controls.Add(Me.lbl精度表番号)
        Me.Controls.Add(Me.cbo精度表番号)
        Me.Controls.Add(Me.grp荷重幅指定)
        Me.Controls.Add(Me.lbl荷重幅)
        Me.Controls.Add(Me.txt荷重幅)
        Me.Controls.Add(Me.lbl等分布荷重)
        Me.Controls.Add(Me.lbl全体たわみ量)
        Me.Controls.Add(Me.lbl全体たわみ量_h)
        Me.Controls.Add(Me.btn下移動)
        Me.Controls.Add(Me.btn上移動)
        Me.Controls.Add(Me.btnコピー)
        Me.Controls.Add(Me.lbl荷重)
        Me.Controls.Add(Me.txt荷重)
        Me.Controls.Add(Me.cbo荷重単位)
        Me.Controls.Add(Me.txt内筒ヤング率)
        Me.Controls.Add(Me.cbo内筒ヤング率単位)
        Me.Controls.Add(Me.txtパイプヤング率)
        Me.Controls.Add(Me.cboパイプヤング率単位)
        Me.Controls.Add(Me.chkWベンド使用)
        Me.Controls.Add(Me.chkたわみ量使用)
        Me.Controls.Add(Me.chk内筒ヤング率使用)
        Me.Controls.Add(Me.chkパイプヤング率使用)
        Me.Controls.Add(Me.txt慣性モーメント)
        Me.Controls.Add(Me.cbo慣性モーメント単位)
        Me.Controls.Add(Me.chk慣性モーメント使用)
        Me.Controls.Add(Me.txt総重量)
        Me.Controls.Add(Me.cbo総重量単位)
        Me.Controls.Add(Me.txtゴム)
        Me.Controls.Add(Me.cboゴム単位)
        Me.Controls.Add(Me.chk総重量使用)
        Me.Controls.Add(Me.chkゴム使用)
        Me.Controls.Add(Me.chk芯金使用)
        Me.Controls.Add(Me.lbl縮尺)
        Me.Controls.Add(Me.txt縮尺)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.cbo基準点1)
        Me.Controls.Add(Me.lbl基準点1)
        Me.Controls.Add(Me.btn読込)
        Me.Controls.Add(Me.tdbg注記その他)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.btn挿入)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.chkその他使用)
        Me.Controls.Add(Me.chk各隅部使用)
        Me.Controls.Add(Me.lbl荷重付加)
        Me.Controls.Add(Me.lbl重量)
        Me.Controls.Add(Me.cboたわみ量単位)
        Me.Controls.Add(Me.txt芯金)
        Me.Controls.Add(Me.cbo芯金単位)
        Me.Controls.Add(Me.lbl隅部)
        Me.Controls.Add(Me.txt隅部)
        Me.Controls.Add(Me.lbl角部)
        Me.Controls.Add(Me.txt角部)
        Me.Controls.Add(Me.chk各角部使用)
        Me.Controls.Add(Me.chk左右対称使用)
        Me.Controls.Add(Me.lblたわみ量)
        Me.Controls.Add(Me.txtたわみ量)
        Me.Controls.Add(Me.lbl中央部たわみ量)
        Me.Controls.Add(Me.txt中央部たわみ量)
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
        Me.Name = "frm注記"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg注記その他, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp荷重幅指定.ResumeLayout(False)
        Me.grp荷重幅指定.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
