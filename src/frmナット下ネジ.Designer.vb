<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmナット下ネジ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmナット下ネジ))
        Me.btn引出線 = New System.Windows.Forms.Button
        Me.lblピッチ = New System.Windows.Forms.Label
        Me.txtピッチ = New System.Windows.Forms.TextBox
        Me.lbl引出線横余分 = New System.Windows.Forms.Label
        Me.txt引出線横余分 = New System.Windows.Forms.TextBox
        Me.lbl引出線縦余分 = New System.Windows.Forms.Label
        Me.txt引出線縦余分 = New System.Windows.Forms.TextBox
        Me.chk引出線使用 = New System.Windows.Forms.CheckBox
        Me.lbl基準サイズ = New System.Windows.Forms.Label
        Me.cbo基準サイズ = New System.Windows.Forms.ComboBox
        Me.lbl延長長さ = New System.Windows.Forms.Label
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.chkキー延長 = New System.Windows.Forms.CheckBox
        Me.grp出力方向 = New System.Windows.Forms.GroupBox
        Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton
        Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label
        Me.lblネジ長さ = New System.Windows.Forms.Label
        Me.lblキー深さ = New System.Windows.Forms.Label
        Me.lblキー幅 = New System.Windows.Forms.Label
        Me.lblネジ底径 = New System.Windows.Forms.Label
        Me.lblキー長さ = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.chkワッシャ下キー使用 = New System.Windows.Forms.CheckBox
        Me.chk寸法使用 = New System.Windows.Forms.CheckBox
        Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox
        Me.txtネジ底径 = New System.Windows.Forms.TextBox
        Me.txtネジ長さ = New System.Windows.Forms.TextBox
        Me.txt延長長さ = New System.Windows.Forms.TextBox
        Me.txtキー幅 = New System.Windows.Forms.TextBox
        Me.txtキー長さ = New System.Windows.Forms.TextBox
        Me.txtキー深さ = New System.Windows.Forms.TextBox
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp出力方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(360, 124)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 10
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'lblピッチ
        '
        Me.lblピッチ.AutoSize = True
        Me.lblピッチ.Location = New System.Drawing.Point(20, 131)
        Me.lblピッチ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ.Name = "lblピッチ"
        Me.lblピッチ.Size = New System.Drawing.Size(41, 13)
        Me.lblピッチ.TabIndex = 346
        Me.lblピッチ.Text = "ピッチ"
        Me.lblピッチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtピッチ
        '
        Me.txtピッチ.Location = New System.Drawing.Point(64, 128)
        Me.txtピッチ.Name = "txtピッチ"
        Me.txtピッチ.Size = New System.Drawing.Size(56, 20)
        Me.txtピッチ.TabIndex = 3
        '
        'lbl引出線横余分
        '
        Me.lbl引出線横余分.AutoSize = True
        Me.lbl引出線横余分.Location = New System.Drawing.Point(311, 99)
        Me.lbl引出線横余分.Name = "lbl引出線横余分"
        Me.lbl引出線横余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線横余分.TabIndex = 341
        Me.lbl引出線横余分.Text = "横余分"
        Me.lbl引出線横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線横余分
        '
        Me.txt引出線横余分.Location = New System.Drawing.Point(360, 96)
        Me.txt引出線横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt引出線横余分.Name = "txt引出線横余分"
        Me.txt引出線横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線横余分.TabIndex = 9
        '
        'lbl引出線縦余分
        '
        Me.lbl引出線縦余分.AutoSize = True
        Me.lbl引出線縦余分.Location = New System.Drawing.Point(311, 75)
        Me.lbl引出線縦余分.Name = "lbl引出線縦余分"
        Me.lbl引出線縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線縦余分.TabIndex = 340
        Me.lbl引出線縦余分.Text = "縦余分"
        Me.lbl引出線縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線縦余分
        '
        Me.txt引出線縦余分.Location = New System.Drawing.Point(360, 72)
        Me.txt引出線縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt引出線縦余分.Name = "txt引出線縦余分"
        Me.txt引出線縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線縦余分.TabIndex = 8
        '
        'chk引出線使用
        '
        Me.chk引出線使用.Location = New System.Drawing.Point(352, 48)
        Me.chk引出線使用.Name = "chk引出線使用"
        Me.chk引出線使用.Size = New System.Drawing.Size(94, 24)
        Me.chk引出線使用.TabIndex = 7
        Me.chk引出線使用.Text = "引出線使用"
        '
        'lbl基準サイズ
        '
        Me.lbl基準サイズ.AutoSize = True
        Me.lbl基準サイズ.Location = New System.Drawing.Point(28, 107)
        Me.lbl基準サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準サイズ.Name = "lbl基準サイズ"
        Me.lbl基準サイズ.Size = New System.Drawing.Size(33, 13)
        Me.lbl基準サイズ.TabIndex = 339
        Me.lbl基準サイズ.Text = "呼び"
        Me.lbl基準サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準サイズ
        '
        Me.cbo基準サイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ.FormattingEnabled = True
        Me.cbo基準サイズ.Location = New System.Drawing.Point(64, 104)
        Me.cbo基準サイズ.MaxDropDownItems = 20
        Me.cbo基準サイズ.Name = "cbo基準サイズ"
        Me.cbo基準サイズ.Size = New System.Drawing.Size(72, 21)
        Me.cbo基準サイズ.TabIndex = 2
        '
        'lbl延長長さ
        '
        Me.lbl延長長さ.AutoSize = True
        Me.lbl延長長さ.Location = New System.Drawing.Point(53, 331)
        Me.lbl延長長さ.Name = "lbl延長長さ"
        Me.lbl延長長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl延長長さ.TabIndex = 337
        Me.lbl延長長さ.Text = "延長長さ"
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(104, 192)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 28
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'chkキー延長
        '
        Me.chkキー延長.Location = New System.Drawing.Point(104, 304)
        Me.chkキー延長.Name = "chkキー延長"
        Me.chkキー延長.Size = New System.Drawing.Size(69, 24)
        Me.chkキー延長.TabIndex = 26
        Me.chkキー延長.Text = "溝延長"
        '
        'grp出力方向
        '
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_2)
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_1)
        Me.grp出力方向.Location = New System.Drawing.Point(56, 48)
        Me.grp出力方向.Name = "grp出力方向"
        Me.grp出力方向.Size = New System.Drawing.Size(97, 45)
        Me.grp出力方向.TabIndex = 1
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
        'lbl寸法開始縦余分
        '
        Me.lbl寸法開始縦余分.AutoSize = True
        Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(175, 75)
        Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
        Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法開始縦余分.TabIndex = 335
        Me.lbl寸法開始縦余分.Text = "縦余分"
        '
        'lblネジ長さ
        '
        Me.lblネジ長さ.AutoSize = True
        Me.lblネジ長さ.Location = New System.Drawing.Point(143, 163)
        Me.lblネジ長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ長さ.Name = "lblネジ長さ"
        Me.lblネジ長さ.Size = New System.Drawing.Size(54, 13)
        Me.lblネジ長さ.TabIndex = 334
        Me.lblネジ長さ.Text = "ネジ長さ"
        Me.lblネジ長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblキー深さ
        '
        Me.lblキー深さ.AutoSize = True
        Me.lblキー深さ.Location = New System.Drawing.Point(290, 211)
        Me.lblキー深さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblキー深さ.Name = "lblキー深さ"
        Me.lblキー深さ.Size = New System.Drawing.Size(43, 13)
        Me.lblキー深さ.TabIndex = 333
        Me.lblキー深さ.Text = "溝深さ"
        Me.lblキー深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblキー幅
        '
        Me.lblキー幅.AutoSize = True
        Me.lblキー幅.Location = New System.Drawing.Point(300, 251)
        Me.lblキー幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblキー幅.Name = "lblキー幅"
        Me.lblキー幅.Size = New System.Drawing.Size(33, 13)
        Me.lblキー幅.TabIndex = 332
        Me.lblキー幅.Text = "溝幅"
        Me.lblキー幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblネジ底径
        '
        Me.lblネジ底径.AutoSize = True
        Me.lblネジ底径.Location = New System.Drawing.Point(44, 251)
        Me.lblネジ底径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ底径.Name = "lblネジ底径"
        Me.lblネジ底径.Size = New System.Drawing.Size(57, 13)
        Me.lblネジ底径.TabIndex = 331
        Me.lblネジ底径.Text = "ネジ底径"
        Me.lblネジ底径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblキー長さ
        '
        Me.lblキー長さ.AutoSize = True
        Me.lblキー長さ.Location = New System.Drawing.Point(166, 367)
        Me.lblキー長さ.Name = "lblキー長さ"
        Me.lblキー長さ.Size = New System.Drawing.Size(43, 13)
        Me.lblキー長さ.TabIndex = 329
        Me.lblキー長さ.Text = "溝長さ"
        Me.lblキー長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(128, 400)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 35
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(208, 400)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 36
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(288, 400)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 37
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
        Me.lblタイトル.Size = New System.Drawing.Size(112, 19)
        Me.lblタイトル.TabIndex = 327
        Me.lblタイトル.Text = "ナット下ネジ"
        '
        'chkワッシャ下キー使用
        '
        Me.chkワッシャ下キー使用.Location = New System.Drawing.Point(328, 184)
        Me.chkワッシャ下キー使用.Name = "chkワッシャ下キー使用"
        Me.chkワッシャ下キー使用.Size = New System.Drawing.Size(96, 24)
        Me.chkワッシャ下キー使用.TabIndex = 22
        Me.chkワッシャ下キー使用.Text = "菊座溝使用"
        '
        'chk寸法使用
        '
        Me.chk寸法使用.Location = New System.Drawing.Point(216, 48)
        Me.chk寸法使用.Name = "chk寸法使用"
        Me.chk寸法使用.Size = New System.Drawing.Size(80, 24)
        Me.chk寸法使用.TabIndex = 4
        Me.chk寸法使用.Text = "寸法使用"
        '
        'txt寸法開始縦余分
        '
        Me.txt寸法開始縦余分.Location = New System.Drawing.Point(224, 72)
        Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
        Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始縦余分.TabIndex = 5
        '
        'txtネジ底径
        '
        Me.txtネジ底径.Location = New System.Drawing.Point(104, 248)
        Me.txtネジ底径.Name = "txtネジ底径"
        Me.txtネジ底径.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ底径.TabIndex = 21
        '
        'txtネジ長さ
        '
        Me.txtネジ長さ.Location = New System.Drawing.Point(200, 160)
        Me.txtネジ長さ.Name = "txtネジ長さ"
        Me.txtネジ長さ.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ長さ.TabIndex = 20
        '
        'txt延長長さ
        '
        Me.txt延長長さ.Location = New System.Drawing.Point(112, 328)
        Me.txt延長長さ.Name = "txt延長長さ"
        Me.txt延長長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt延長長さ.TabIndex = 27
        '
        'txtキー幅
        '
        Me.txtキー幅.Location = New System.Drawing.Point(336, 248)
        Me.txtキー幅.Name = "txtキー幅"
        Me.txtキー幅.Size = New System.Drawing.Size(56, 20)
        Me.txtキー幅.TabIndex = 24
        '
        'txtキー長さ
        '
        Me.txtキー長さ.Location = New System.Drawing.Point(212, 364)
        Me.txtキー長さ.Name = "txtキー長さ"
        Me.txtキー長さ.Size = New System.Drawing.Size(55, 20)
        Me.txtキー長さ.TabIndex = 25
        '
        'txtキー深さ
        '
        Me.txtキー深さ.Location = New System.Drawing.Point(336, 208)
        Me.txtキー深さ.Name = "txtキー深さ"
        Me.txtキー深さ.Size = New System.Drawing.Size(56, 20)
        Me.txtキー深さ.TabIndex = 23
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(224, 100)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 6
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(146, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 348
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(208, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frmナット下ネジ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(457, 441)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.lblピッチ)
        Me.Controls.Add(Me.txtピッチ)
        Me.Controls.Add(Me.lbl引出線横余分)
        Me.Controls.Add(Me.txt引出線横余分)
        Me.Controls.Add(Me.lbl引出線縦余分)
        Me.Controls.Add(Me.txt引出線縦余分)
        Me.Controls.Add(Me.chk引出線使用)
        Me.Controls.Add(Me.lbl基準サイズ)
        Me.Controls.Add(Me.cbo基準サイズ)
        Me.Controls.Add(Me.lbl延長長さ)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.chkキー延長)
        Me.Controls.Add(Me.grp出力方向)
        Me.Controls.Add(Me.lbl寸法開始縦余分)
        Me.Controls.Add(Me.lblネジ長さ)
        Me.Controls.Add(Me.lblキー深さ)
        Me.Controls.Add(Me.lblキー幅)
        Me.Controls.Add(Me.lblネジ底径)
        Me.Controls.Add(Me.lblキー長さ)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.chkワッシャ下キー使用)
        Me.Controls.Add(Me.chk寸法使用)
        Me.Controls.Add(Me.txt寸法開始縦余分)
        Me.Controls.Add(Me.txtネジ底径)
        Me.Controls.Add(Me.txtネジ長さ)
        Me.Controls.Add(Me.txt延長長さ)
        Me.Controls.Add(Me.txtキー幅)
        Me.Controls.Add(Me.txtキー長さ)
        Me.Controls.Add(Me.txtキー深さ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmナット下ネジ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp出力方向.ResumeLayout(False)
        Me.grp出力方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents txtピッチ As System.Windows.Forms.TextBox
    Friend WithEvents lblピッチ As System.Windows.Forms.Label
    Friend WithEvents lbl引出線横余分 As System.Windows.Forms.Label
    Friend WithEvents txt引出線横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl引出線縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt引出線縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk引出線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl基準サイズ As System.Windows.Forms.Label
    Friend WithEvents cbo基準サイズ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl延長長さ As System.Windows.Forms.Label
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents chkキー延長 As System.Windows.Forms.CheckBox
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents lblネジ長さ As System.Windows.Forms.Label
    Friend WithEvents lblキー深さ As System.Windows.Forms.Label
    Friend WithEvents lblキー幅 As System.Windows.Forms.Label
    Friend WithEvents lblネジ底径 As System.Windows.Forms.Label
    Friend WithEvents lblキー長さ As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents chkワッシャ下キー使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents txtネジ底径 As System.Windows.Forms.TextBox
    Friend WithEvents txtネジ長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt延長長さ As System.Windows.Forms.TextBox
    Friend WithEvents txtキー幅 As System.Windows.Forms.TextBox
    Friend WithEvents txtキー長さ As System.Windows.Forms.TextBox
    Friend WithEvents txtキー深さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
End Class
