<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmキー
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmキー))
        Me.lbl幅公差 = New System.Windows.Forms.Label
        Me.cbo幅公差 = New System.Windows.Forms.ComboBox
        Me.chk基準側円弧 = New System.Windows.Forms.CheckBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lbl深さ = New System.Windows.Forms.Label
        Me.txt深さ = New System.Windows.Forms.TextBox
        Me.lbl距離 = New System.Windows.Forms.Label
        Me.txt距離 = New System.Windows.Forms.TextBox
        Me.lbl長さ = New System.Windows.Forms.Label
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.grp出力方向 = New System.Windows.Forms.GroupBox
        Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton
        Me.grp作図向き = New System.Windows.Forms.GroupBox
        Me.rdo作図向き_2 = New System.Windows.Forms.RadioButton
        Me.rdo作図向き_1 = New System.Windows.Forms.RadioButton
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.btn引出線 = New System.Windows.Forms.Button
        Me.lbl引出線横余分 = New System.Windows.Forms.Label
        Me.txt引出線横余分 = New System.Windows.Forms.TextBox
        Me.lbl引出線縦余分 = New System.Windows.Forms.Label
        Me.txt引出線縦余分 = New System.Windows.Forms.TextBox
        Me.chk引出線使用 = New System.Windows.Forms.CheckBox
        Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label
        Me.chk寸法使用 = New System.Windows.Forms.CheckBox
        Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox
        Me.grp寸法方向 = New System.Windows.Forms.GroupBox
        Me.rdo寸法方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo寸法方向_1 = New System.Windows.Forms.RadioButton
        Me.grp引出線方向 = New System.Windows.Forms.GroupBox
        Me.rdo引出線方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo引出線方向_1 = New System.Windows.Forms.RadioButton
        Me.lbl径 = New System.Windows.Forms.Label
        Me.txt径 = New System.Windows.Forms.TextBox
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp出力方向.SuspendLayout()
        Me.grp作図向き.SuspendLayout()
        Me.grp寸法方向.SuspendLayout()
        Me.grp引出線方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl幅公差
        '
        Me.lbl幅公差.AutoSize = True
        Me.lbl幅公差.Location = New System.Drawing.Point(143, 291)
        Me.lbl幅公差.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅公差.Name = "lbl幅公差"
        Me.lbl幅公差.Size = New System.Drawing.Size(46, 13)
        Me.lbl幅公差.TabIndex = 143
        Me.lbl幅公差.Text = "幅公差"
        Me.lbl幅公差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo幅公差
        '
        Me.cbo幅公差.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo幅公差.FormattingEnabled = True
        Me.cbo幅公差.Location = New System.Drawing.Point(192, 288)
        Me.cbo幅公差.Name = "cbo幅公差"
        Me.cbo幅公差.Size = New System.Drawing.Size(64, 21)
        Me.cbo幅公差.TabIndex = 17
        '
        'chk基準側円弧
        '
        Me.chk基準側円弧.Location = New System.Drawing.Point(376, 304)
        Me.chk基準側円弧.Name = "chk基準側円弧"
        Me.chk基準側円弧.Size = New System.Drawing.Size(94, 24)
        Me.chk基準側円弧.TabIndex = 21
        Me.chk基準側円弧.Text = "基準側円弧"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(312, 368)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 28
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(153, 259)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 142
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(176, 256)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(56, 20)
        Me.txt幅.TabIndex = 16
        '
        'lbl深さ
        '
        Me.lbl深さ.AutoSize = True
        Me.lbl深さ.Location = New System.Drawing.Point(143, 323)
        Me.lbl深さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl深さ.Name = "lbl深さ"
        Me.lbl深さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl深さ.TabIndex = 141
        Me.lbl深さ.Text = "深さ"
        Me.lbl深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt深さ
        '
        Me.txt深さ.Location = New System.Drawing.Point(176, 320)
        Me.txt深さ.Name = "txt深さ"
        Me.txt深さ.Size = New System.Drawing.Size(56, 20)
        Me.txt深さ.TabIndex = 18
        '
        'lbl距離
        '
        Me.lbl距離.AutoSize = True
        Me.lbl距離.Location = New System.Drawing.Point(276, 203)
        Me.lbl距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl距離.Name = "lbl距離"
        Me.lbl距離.Size = New System.Drawing.Size(33, 13)
        Me.lbl距離.TabIndex = 140
        Me.lbl距離.Text = "距離"
        Me.lbl距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt距離
        '
        Me.txt距離.Location = New System.Drawing.Point(312, 200)
        Me.txt距離.Name = "txt距離"
        Me.txt距離.Size = New System.Drawing.Size(56, 20)
        Me.txt距離.TabIndex = 19
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.Location = New System.Drawing.Point(375, 203)
        Me.lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 139
        Me.lbl長さ.Text = "長さ"
        Me.lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(408, 200)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt長さ.TabIndex = 20
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(47, 19)
        Me.lblタイトル.TabIndex = 137
        Me.lblタイトル.Text = "キー"
        '
        'grp出力方向
        '
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_2)
        Me.grp出力方向.Controls.Add(Me.rdo出力方向_1)
        Me.grp出力方向.Location = New System.Drawing.Point(24, 96)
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
        'grp作図向き
        '
        Me.grp作図向き.Controls.Add(Me.rdo作図向き_2)
        Me.grp作図向き.Controls.Add(Me.rdo作図向き_1)
        Me.grp作図向き.Location = New System.Drawing.Point(136, 80)
        Me.grp作図向き.Name = "grp作図向き"
        Me.grp作図向き.Size = New System.Drawing.Size(79, 69)
        Me.grp作図向き.TabIndex = 2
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
        Me.rdo作図向き_2.TabIndex = 1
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
        Me.rdo作図向き_1.TabIndex = 0
        Me.rdo作図向き_1.Text = "側面図"
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(280, 68)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 5
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(416, 92)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 10
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'lbl引出線横余分
        '
        Me.lbl引出線横余分.AutoSize = True
        Me.lbl引出線横余分.Location = New System.Drawing.Point(367, 67)
        Me.lbl引出線横余分.Name = "lbl引出線横余分"
        Me.lbl引出線横余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線横余分.TabIndex = 351
        Me.lbl引出線横余分.Text = "横余分"
        Me.lbl引出線横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線横余分
        '
        Me.txt引出線横余分.Location = New System.Drawing.Point(416, 64)
        Me.txt引出線横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt引出線横余分.Name = "txt引出線横余分"
        Me.txt引出線横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線横余分.TabIndex = 9
        '
        'lbl引出線縦余分
        '
        Me.lbl引出線縦余分.AutoSize = True
        Me.lbl引出線縦余分.Location = New System.Drawing.Point(367, 43)
        Me.lbl引出線縦余分.Name = "lbl引出線縦余分"
        Me.lbl引出線縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線縦余分.TabIndex = 350
        Me.lbl引出線縦余分.Text = "縦余分"
        Me.lbl引出線縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線縦余分
        '
        Me.txt引出線縦余分.Location = New System.Drawing.Point(416, 40)
        Me.txt引出線縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt引出線縦余分.Name = "txt引出線縦余分"
        Me.txt引出線縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線縦余分.TabIndex = 8
        '
        'chk引出線使用
        '
        Me.chk引出線使用.Location = New System.Drawing.Point(408, 16)
        Me.chk引出線使用.Name = "chk引出線使用"
        Me.chk引出線使用.Size = New System.Drawing.Size(94, 24)
        Me.chk引出線使用.TabIndex = 7
        Me.chk引出線使用.Text = "引出線使用"
        '
        'lbl寸法開始縦余分
        '
        Me.lbl寸法開始縦余分.AutoSize = True
        Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(231, 43)
        Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
        Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法開始縦余分.TabIndex = 349
        Me.lbl寸法開始縦余分.Text = "縦余分"
        '
        'chk寸法使用
        '
        Me.chk寸法使用.Location = New System.Drawing.Point(272, 16)
        Me.chk寸法使用.Name = "chk寸法使用"
        Me.chk寸法使用.Size = New System.Drawing.Size(80, 24)
        Me.chk寸法使用.TabIndex = 3
        Me.chk寸法使用.Text = "寸法使用"
        '
        'txt寸法開始縦余分
        '
        Me.txt寸法開始縦余分.Location = New System.Drawing.Point(280, 40)
        Me.txt寸法開始縦余分.Name = "txt寸法開始縦余分"
        Me.txt寸法開始縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法開始縦余分.TabIndex = 4
        '
        'grp寸法方向
        '
        Me.grp寸法方向.Controls.Add(Me.rdo寸法方向_2)
        Me.grp寸法方向.Controls.Add(Me.rdo寸法方向_1)
        Me.grp寸法方向.Location = New System.Drawing.Point(248, 100)
        Me.grp寸法方向.Name = "grp寸法方向"
        Me.grp寸法方向.Size = New System.Drawing.Size(97, 45)
        Me.grp寸法方向.TabIndex = 6
        Me.grp寸法方向.TabStop = False
        Me.grp寸法方向.Text = "寸法方向"
        '
        'rdo寸法方向_2
        '
        Me.rdo寸法方向_2.AutoSize = True
        Me.rdo寸法方向_2.Checked = True
        Me.rdo寸法方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo寸法方向_2.Name = "rdo寸法方向_2"
        Me.rdo寸法方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo寸法方向_2.TabIndex = 1
        Me.rdo寸法方向_2.TabStop = True
        Me.rdo寸法方向_2.Text = "下"
        Me.rdo寸法方向_2.UseVisualStyleBackColor = True
        '
        'rdo寸法方向_1
        '
        Me.rdo寸法方向_1.AutoSize = True
        Me.rdo寸法方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo寸法方向_1.Name = "rdo寸法方向_1"
        Me.rdo寸法方向_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo寸法方向_1.TabIndex = 0
        Me.rdo寸法方向_1.Text = "上"
        '
        'grp引出線方向
        '
        Me.grp引出線方向.Controls.Add(Me.rdo引出線方向_2)
        Me.grp引出線方向.Controls.Add(Me.rdo引出線方向_1)
        Me.grp引出線方向.Location = New System.Drawing.Point(384, 124)
        Me.grp引出線方向.Name = "grp引出線方向"
        Me.grp引出線方向.Size = New System.Drawing.Size(97, 45)
        Me.grp引出線方向.TabIndex = 11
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
        Me.rdo引出線方向_2.TabIndex = 1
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
        Me.rdo引出線方向_1.TabIndex = 0
        Me.rdo引出線方向_1.Text = "上"
        '
        'lbl径
        '
        Me.lbl径.AutoSize = True
        Me.lbl径.Location = New System.Drawing.Point(41, 171)
        Me.lbl径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl径.Name = "lbl径"
        Me.lbl径.Size = New System.Drawing.Size(20, 13)
        Me.lbl径.TabIndex = 355
        Me.lbl径.Text = "径"
        Me.lbl径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt径
        '
        Me.txt径.Location = New System.Drawing.Point(64, 168)
        Me.txt径.Name = "txt径"
        Me.txt径.Size = New System.Drawing.Size(56, 20)
        Me.txt径.TabIndex = 15
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(152, 192)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 25
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(152, 368)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 26
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(232, 368)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 27
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(26, 51)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 357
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
        Me.cbo一括寸法.TabIndex = 0
        '
        'frmキー
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(521, 409)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl径)
        Me.Controls.Add(Me.txt径)
        Me.Controls.Add(Me.grp引出線方向)
        Me.Controls.Add(Me.grp寸法方向)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.lbl引出線横余分)
        Me.Controls.Add(Me.txt引出線横余分)
        Me.Controls.Add(Me.lbl引出線縦余分)
        Me.Controls.Add(Me.txt引出線縦余分)
        Me.Controls.Add(Me.chk引出線使用)
        Me.Controls.Add(Me.lbl寸法開始縦余分)
        Me.Controls.Add(Me.chk寸法使用)
        Me.Controls.Add(Me.txt寸法開始縦余分)
        Me.Controls.Add(Me.grp作図向き)
        Me.Controls.Add(Me.grp出力方向)
        Me.Controls.Add(Me.lbl幅公差)
        Me.Controls.Add(Me.cbo幅公差)
        Me.Controls.Add(Me.chk基準側円弧)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.lbl深さ)
        Me.Controls.Add(Me.txt深さ)
        Me.Controls.Add(Me.lbl距離)
        Me.Controls.Add(Me.txt距離)
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmキー"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp出力方向.ResumeLayout(False)
        Me.grp出力方向.PerformLayout()
        Me.grp作図向き.ResumeLayout(False)
        Me.grp作図向き.PerformLayout()
        Me.grp寸法方向.ResumeLayout(False)
        Me.grp寸法方向.PerformLayout()
        Me.grp引出線方向.ResumeLayout(False)
        Me.grp引出線方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl幅公差 As System.Windows.Forms.Label
    Friend WithEvents cbo幅公差 As System.Windows.Forms.ComboBox
    Friend WithEvents chk基準側円弧 As System.Windows.Forms.CheckBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl深さ As System.Windows.Forms.Label
    Friend WithEvents txt深さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl距離 As System.Windows.Forms.Label
    Friend WithEvents txt距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp作図向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo作図向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo作図向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents lbl引出線横余分 As System.Windows.Forms.Label
    Friend WithEvents txt引出線横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl引出線縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt引出線縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk引出線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents grp寸法方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo寸法方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo寸法方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp引出線方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo引出線方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo引出線方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl径 As System.Windows.Forms.Label
    Friend WithEvents txt径 As System.Windows.Forms.TextBox
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
End Class
