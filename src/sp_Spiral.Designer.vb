<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmスパイラルフィン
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
        Dim lbl長さ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmスパイラルフィン))
        Me.rdo優先事項_2 = New System.Windows.Forms.RadioButton
        Me.lblリード_h = New System.Windows.Forms.Label
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.rdoフィン種別_2 = New System.Windows.Forms.RadioButton
        Me.grpフィン種別 = New System.Windows.Forms.GroupBox
        Me.rdoフィン種別_1 = New System.Windows.Forms.RadioButton
        Me.rdo優先事項_1 = New System.Windows.Forms.RadioButton
        Me.grp優先事項 = New System.Windows.Forms.GroupBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.txt外径 = New System.Windows.Forms.TextBox
        Me.grp基準点1 = New System.Windows.Forms.GroupBox
        Me.rdo基準点1_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準点1_1 = New System.Windows.Forms.RadioButton
        Me.grp図柄上下反転 = New System.Windows.Forms.GroupBox
        Me.rdo図柄上下反転_2 = New System.Windows.Forms.RadioButton
        Me.rdo図柄上下反転_1 = New System.Windows.Forms.RadioButton
        Me.lbl余分長さ = New System.Windows.Forms.Label
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.grpフィン傾き = New System.Windows.Forms.GroupBox
        Me.rdoフィン傾き_2 = New System.Windows.Forms.RadioButton
        Me.rdoフィン傾き_1 = New System.Windows.Forms.RadioButton
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.lblリード = New System.Windows.Forms.Label
        Me.txtリード = New System.Windows.Forms.TextBox
        Me.lbl角度 = New System.Windows.Forms.Label
        Me.txt角度 = New System.Windows.Forms.TextBox
        Me.txt右フィン無し幅 = New System.Windows.Forms.TextBox
        Me.lbl右フィン無し幅 = New System.Windows.Forms.Label
        Me.chk右穴使用 = New System.Windows.Forms.CheckBox
        Me.txt右穴位置幅 = New System.Windows.Forms.TextBox
        Me.lbl右穴位置幅 = New System.Windows.Forms.Label
        Me.txt丸棒径 = New System.Windows.Forms.TextBox
        Me.lbl丸棒径 = New System.Windows.Forms.Label
        Me.txt左フィン無し幅 = New System.Windows.Forms.TextBox
        Me.lbl左フィン無し幅 = New System.Windows.Forms.Label
        Me.txt左穴位置幅 = New System.Windows.Forms.TextBox
        Me.txt内筒径 = New System.Windows.Forms.TextBox
        Me.lbl左穴位置幅 = New System.Windows.Forms.Label
        Me.lbl内筒径 = New System.Windows.Forms.Label
        Me.chk左穴使用 = New System.Windows.Forms.CheckBox
        Me.lbl開始角度 = New System.Windows.Forms.Label
        Me.lbl条数 = New System.Windows.Forms.Label
        Me.txt条数 = New System.Windows.Forms.TextBox
        Me.txt開始角度 = New System.Windows.Forms.TextBox
        Me.lbl穴開始角度 = New System.Windows.Forms.Label
        Me.txt穴開始角度 = New System.Windows.Forms.TextBox
        Me.lbl穴条数 = New System.Windows.Forms.Label
        Me.txt穴条数 = New System.Windows.Forms.TextBox
        Me.lbl穴径 = New System.Windows.Forms.Label
        Me.txt穴径 = New System.Windows.Forms.TextBox
        Me.lbl角度_h = New System.Windows.Forms.Label
        lbl長さ = New System.Windows.Forms.Label
        Me.grpフィン種別.SuspendLayout()
        Me.grp優先事項.SuspendLayout()
        Me.grp基準点1.SuspendLayout()
        Me.grp図柄上下反転.SuspendLayout()
        Me.grpフィン傾き.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl長さ
        '
        lbl長さ.AutoSize = True
        lbl長さ.Location = New System.Drawing.Point(199, 163)
        lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl長さ.Name = "lbl長さ"
        lbl長さ.Size = New System.Drawing.Size(30, 13)
        lbl長さ.TabIndex = 288
        lbl長さ.Text = "長さ"
        lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'lblリード_h
        '
        Me.lblリード_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblリード_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblリード_h.Location = New System.Drawing.Point(232, 200)
        Me.lblリード_h.Name = "lblリード_h"
        Me.lblリード_h.Size = New System.Drawing.Size(64, 20)
        Me.lblリード_h.TabIndex = 280
        Me.lblリード_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(176, 448)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 34
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(60, 283)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 261
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(256, 448)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 35
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(336, 448)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 36
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(145, 19)
        Me.lblタイトル.TabIndex = 259
        Me.lblタイトル.Text = "スパイラルフィン"
        '
        'rdoフィン種別_2
        '
        Me.rdoフィン種別_2.AutoSize = True
        Me.rdoフィン種別_2.Checked = True
        Me.rdoフィン種別_2.Location = New System.Drawing.Point(9, 43)
        Me.rdoフィン種別_2.Name = "rdoフィン種別_2"
        Me.rdoフィン種別_2.Size = New System.Drawing.Size(69, 17)
        Me.rdoフィン種別_2.TabIndex = 5
        Me.rdoフィン種別_2.TabStop = True
        Me.rdoフィン種別_2.Text = "削り出し"
        Me.rdoフィン種別_2.UseVisualStyleBackColor = True
        '
        'grpフィン種別
        '
        Me.grpフィン種別.Controls.Add(Me.rdoフィン種別_2)
        Me.grpフィン種別.Controls.Add(Me.rdoフィン種別_1)
        Me.grpフィン種別.Location = New System.Drawing.Point(136, 48)
        Me.grpフィン種別.Name = "grpフィン種別"
        Me.grpフィン種別.Size = New System.Drawing.Size(85, 69)
        Me.grpフィン種別.TabIndex = 3
        Me.grpフィン種別.TabStop = False
        Me.grpフィン種別.Text = "フィン種別"
        '
        'rdoフィン種別_1
        '
        Me.rdoフィン種別_1.AutoSize = True
        Me.rdoフィン種別_1.Location = New System.Drawing.Point(9, 19)
        Me.rdoフィン種別_1.Name = "rdoフィン種別_1"
        Me.rdoフィン種別_1.Size = New System.Drawing.Size(64, 17)
        Me.rdoフィン種別_1.TabIndex = 4
        Me.rdoフィン種別_1.Text = "丸棒巻"
        '
        'rdo優先事項_1
        '
        Me.rdo優先事項_1.AutoSize = True
        Me.rdo優先事項_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo優先事項_1.Name = "rdo優先事項_1"
        Me.rdo優先事項_1.Size = New System.Drawing.Size(84, 17)
        Me.rdo優先事項_1.TabIndex = 7
        Me.rdo優先事項_1.Text = "底幅・角度"
        '
        'grp優先事項
        '
        Me.grp優先事項.Controls.Add(Me.rdo優先事項_2)
        Me.grp優先事項.Controls.Add(Me.rdo優先事項_1)
        Me.grp優先事項.Location = New System.Drawing.Point(232, 48)
        Me.grp優先事項.Name = "grp優先事項"
        Me.grp優先事項.Size = New System.Drawing.Size(101, 69)
        Me.grp優先事項.TabIndex = 6
        Me.grp優先事項.TabStop = False
        Me.grp優先事項.Text = "優先事項"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(416, 448)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 37
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'txt外径
        '
        Me.txt外径.Location = New System.Drawing.Point(96, 280)
        Me.txt外径.Name = "txt外径"
        Me.txt外径.Size = New System.Drawing.Size(65, 20)
        Me.txt外径.TabIndex = 15
        '
        'grp基準点1
        '
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_2)
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_1)
        Me.grp基準点1.Location = New System.Drawing.Point(24, 56)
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
        Me.grp図柄上下反転.Location = New System.Drawing.Point(344, 56)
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
        'rdo図柄上下反転_1
        '
        Me.rdo図柄上下反転_1.AutoSize = True
        Me.rdo図柄上下反転_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo図柄上下反転_1.Name = "rdo図柄上下反転_1"
        Me.rdo図柄上下反転_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo図柄上下反転_1.TabIndex = 10
        Me.rdo図柄上下反転_1.Text = "する"
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(485, 83)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 285
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(536, 56)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(69, 24)
        Me.chk基準線使用.TabIndex = 12
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(544, 80)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(55, 20)
        Me.txt余分長さ.TabIndex = 13
        '
        'grpフィン傾き
        '
        Me.grpフィン傾き.Controls.Add(Me.rdoフィン傾き_2)
        Me.grpフィン傾き.Controls.Add(Me.rdoフィン傾き_1)
        Me.grpフィン傾き.Location = New System.Drawing.Point(344, 120)
        Me.grpフィン傾き.Name = "grpフィン傾き"
        Me.grpフィン傾き.Size = New System.Drawing.Size(76, 69)
        Me.grpフィン傾き.TabIndex = 18
        Me.grpフィン傾き.TabStop = False
        Me.grpフィン傾き.Text = "フィン傾き"
        '
        'rdoフィン傾き_2
        '
        Me.rdoフィン傾き_2.AutoSize = True
        Me.rdoフィン傾き_2.Checked = True
        Me.rdoフィン傾き_2.Location = New System.Drawing.Point(9, 43)
        Me.rdoフィン傾き_2.Name = "rdoフィン傾き_2"
        Me.rdoフィン傾き_2.Size = New System.Drawing.Size(51, 17)
        Me.rdoフィン傾き_2.TabIndex = 20
        Me.rdoフィン傾き_2.TabStop = True
        Me.rdoフィン傾き_2.Text = "角度"
        Me.rdoフィン傾き_2.UseVisualStyleBackColor = True
        '
        'rdoフィン傾き_1
        '
        Me.rdoフィン傾き_1.AutoSize = True
        Me.rdoフィン傾き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdoフィン傾き_1.Name = "rdoフィン傾き_1"
        Me.rdoフィン傾き_1.Size = New System.Drawing.Size(55, 17)
        Me.rdoフィン傾き_1.TabIndex = 19
        Me.rdoフィン傾き_1.Text = "リード"
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(232, 160)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(65, 20)
        Me.txt長さ.TabIndex = 14
        '
        'lblリード
        '
        Me.lblリード.AutoSize = True
        Me.lblリード.Location = New System.Drawing.Point(192, 195)
        Me.lblリード.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblリード.Name = "lblリード"
        Me.lblリード.Size = New System.Drawing.Size(37, 13)
        Me.lblリード.TabIndex = 290
        Me.lblリード.Text = "リード"
        Me.lblリード.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtリード
        '
        Me.txtリード.Location = New System.Drawing.Point(232, 192)
        Me.txtリード.Name = "txtリード"
        Me.txtリード.Size = New System.Drawing.Size(64, 20)
        Me.txtリード.TabIndex = 21
        '
        'lbl角度
        '
        Me.lbl角度.AutoSize = True
        Me.lbl角度.Location = New System.Drawing.Point(244, 411)
        Me.lbl角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角度.Name = "lbl角度"
        Me.lbl角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl角度.TabIndex = 292
        Me.lbl角度.Text = "角度"
        Me.lbl角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角度
        '
        Me.txt角度.Location = New System.Drawing.Point(280, 408)
        Me.txt角度.Name = "txt角度"
        Me.txt角度.Size = New System.Drawing.Size(56, 20)
        Me.txt角度.TabIndex = 22
        '
        'txt右フィン無し幅
        '
        Me.txt右フィン無し幅.Location = New System.Drawing.Point(424, 200)
        Me.txt右フィン無し幅.Name = "txt右フィン無し幅"
        Me.txt右フィン無し幅.Size = New System.Drawing.Size(55, 20)
        Me.txt右フィン無し幅.TabIndex = 26
        '
        'lbl右フィン無し幅
        '
        Me.lbl右フィン無し幅.AutoSize = True
        Me.lbl右フィン無し幅.Location = New System.Drawing.Point(334, 203)
        Me.lbl右フィン無し幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右フィン無し幅.Name = "lbl右フィン無し幅"
        Me.lbl右フィン無し幅.Size = New System.Drawing.Size(87, 13)
        Me.lbl右フィン無し幅.TabIndex = 263
        Me.lbl右フィン無し幅.Text = "右フィン無し幅"
        Me.lbl右フィン無し幅.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk右穴使用
        '
        Me.chk右穴使用.Location = New System.Drawing.Point(400, 344)
        Me.chk右穴使用.Name = "chk右穴使用"
        Me.chk右穴使用.Size = New System.Drawing.Size(78, 24)
        Me.chk右穴使用.TabIndex = 29
        Me.chk右穴使用.Text = "右穴使用"
        '
        'txt右穴位置幅
        '
        Me.txt右穴位置幅.Location = New System.Drawing.Point(408, 368)
        Me.txt右穴位置幅.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右穴位置幅.Name = "txt右穴位置幅"
        Me.txt右穴位置幅.Size = New System.Drawing.Size(55, 20)
        Me.txt右穴位置幅.TabIndex = 30
        '
        'lbl右穴位置幅
        '
        Me.lbl右穴位置幅.AutoSize = True
        Me.lbl右穴位置幅.Location = New System.Drawing.Point(333, 371)
        Me.lbl右穴位置幅.Name = "lbl右穴位置幅"
        Me.lbl右穴位置幅.Size = New System.Drawing.Size(72, 13)
        Me.lbl右穴位置幅.TabIndex = 264
        Me.lbl右穴位置幅.Text = "右穴位置幅"
        Me.lbl右穴位置幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt丸棒径
        '
        Me.txt丸棒径.Location = New System.Drawing.Point(176, 408)
        Me.txt丸棒径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt丸棒径.Name = "txt丸棒径"
        Me.txt丸棒径.Size = New System.Drawing.Size(55, 20)
        Me.txt丸棒径.TabIndex = 17
        '
        'lbl丸棒径
        '
        Me.lbl丸棒径.Location = New System.Drawing.Point(104, 411)
        Me.lbl丸棒径.Name = "lbl丸棒径"
        Me.lbl丸棒径.Size = New System.Drawing.Size(69, 13)
        Me.lbl丸棒径.TabIndex = 265
        Me.lbl丸棒径.Text = "丸棒径"
        Me.lbl丸棒径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左フィン無し幅
        '
        Me.txt左フィン無し幅.Location = New System.Drawing.Point(120, 200)
        Me.txt左フィン無し幅.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左フィン無し幅.Name = "txt左フィン無し幅"
        Me.txt左フィン無し幅.Size = New System.Drawing.Size(55, 20)
        Me.txt左フィン無し幅.TabIndex = 25
        '
        'lbl左フィン無し幅
        '
        Me.lbl左フィン無し幅.AutoSize = True
        Me.lbl左フィン無し幅.Location = New System.Drawing.Point(30, 203)
        Me.lbl左フィン無し幅.Name = "lbl左フィン無し幅"
        Me.lbl左フィン無し幅.Size = New System.Drawing.Size(87, 13)
        Me.lbl左フィン無し幅.TabIndex = 266
        Me.lbl左フィン無し幅.Text = "左フィン無し幅"
        Me.lbl左フィン無し幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左穴位置幅
        '
        Me.txt左穴位置幅.Location = New System.Drawing.Point(108, 368)
        Me.txt左穴位置幅.Name = "txt左穴位置幅"
        Me.txt左穴位置幅.Size = New System.Drawing.Size(55, 20)
        Me.txt左穴位置幅.TabIndex = 28
        '
        'txt内筒径
        '
        Me.txt内筒径.Location = New System.Drawing.Point(408, 280)
        Me.txt内筒径.Name = "txt内筒径"
        Me.txt内筒径.Size = New System.Drawing.Size(64, 20)
        Me.txt内筒径.TabIndex = 16
        '
        'lbl左穴位置幅
        '
        Me.lbl左穴位置幅.AutoSize = True
        Me.lbl左穴位置幅.Location = New System.Drawing.Point(33, 371)
        Me.lbl左穴位置幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左穴位置幅.Name = "lbl左穴位置幅"
        Me.lbl左穴位置幅.Size = New System.Drawing.Size(72, 13)
        Me.lbl左穴位置幅.TabIndex = 272
        Me.lbl左穴位置幅.Text = "左穴位置幅"
        Me.lbl左穴位置幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl内筒径
        '
        Me.lbl内筒径.Location = New System.Drawing.Point(344, 283)
        Me.lbl内筒径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内筒径.Name = "lbl内筒径"
        Me.lbl内筒径.Size = New System.Drawing.Size(61, 13)
        Me.lbl内筒径.TabIndex = 273
        Me.lbl内筒径.Text = "内筒径"
        Me.lbl内筒径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk左穴使用
        '
        Me.chk左穴使用.Location = New System.Drawing.Point(100, 344)
        Me.chk左穴使用.Name = "chk左穴使用"
        Me.chk左穴使用.Size = New System.Drawing.Size(78, 24)
        Me.chk左穴使用.TabIndex = 27
        Me.chk左穴使用.Text = "左穴使用"
        '
        'lbl開始角度
        '
        Me.lbl開始角度.AutoSize = True
        Me.lbl開始角度.Location = New System.Drawing.Point(490, 307)
        Me.lbl開始角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開始角度.Name = "lbl開始角度"
        Me.lbl開始角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl開始角度.TabIndex = 299
        Me.lbl開始角度.Text = "開始角度"
        Me.lbl開始角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl条数
        '
        Me.lbl条数.AutoSize = True
        Me.lbl条数.Location = New System.Drawing.Point(516, 283)
        Me.lbl条数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl条数.Name = "lbl条数"
        Me.lbl条数.Size = New System.Drawing.Size(33, 13)
        Me.lbl条数.TabIndex = 298
        Me.lbl条数.Text = "条数"
        Me.lbl条数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt条数
        '
        Me.txt条数.Location = New System.Drawing.Point(552, 280)
        Me.txt条数.Name = "txt条数"
        Me.txt条数.Size = New System.Drawing.Size(56, 20)
        Me.txt条数.TabIndex = 23
        '
        'txt開始角度
        '
        Me.txt開始角度.Location = New System.Drawing.Point(552, 304)
        Me.txt開始角度.Name = "txt開始角度"
        Me.txt開始角度.Size = New System.Drawing.Size(56, 20)
        Me.txt開始角度.TabIndex = 24
        '
        'lbl穴開始角度
        '
        Me.lbl穴開始角度.AutoSize = True
        Me.lbl穴開始角度.Location = New System.Drawing.Point(477, 403)
        Me.lbl穴開始角度.Name = "lbl穴開始角度"
        Me.lbl穴開始角度.Size = New System.Drawing.Size(72, 13)
        Me.lbl穴開始角度.TabIndex = 305
        Me.lbl穴開始角度.Text = "穴開始角度"
        Me.lbl穴開始角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt穴開始角度
        '
        Me.txt穴開始角度.Location = New System.Drawing.Point(552, 400)
        Me.txt穴開始角度.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt穴開始角度.Name = "txt穴開始角度"
        Me.txt穴開始角度.Size = New System.Drawing.Size(56, 20)
        Me.txt穴開始角度.TabIndex = 33
        '
        'lbl穴条数
        '
        Me.lbl穴条数.AutoSize = True
        Me.lbl穴条数.Location = New System.Drawing.Point(503, 379)
        Me.lbl穴条数.Name = "lbl穴条数"
        Me.lbl穴条数.Size = New System.Drawing.Size(46, 13)
        Me.lbl穴条数.TabIndex = 304
        Me.lbl穴条数.Text = "穴条数"
        Me.lbl穴条数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt穴条数
        '
        Me.txt穴条数.Location = New System.Drawing.Point(552, 376)
        Me.txt穴条数.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt穴条数.Name = "txt穴条数"
        Me.txt穴条数.Size = New System.Drawing.Size(56, 20)
        Me.txt穴条数.TabIndex = 32
        '
        'lbl穴径
        '
        Me.lbl穴径.AutoSize = True
        Me.lbl穴径.Location = New System.Drawing.Point(516, 355)
        Me.lbl穴径.Name = "lbl穴径"
        Me.lbl穴径.Size = New System.Drawing.Size(33, 13)
        Me.lbl穴径.TabIndex = 303
        Me.lbl穴径.Text = "穴径"
        Me.lbl穴径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt穴径
        '
        Me.txt穴径.Location = New System.Drawing.Point(552, 352)
        Me.txt穴径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt穴径.Name = "txt穴径"
        Me.txt穴径.Size = New System.Drawing.Size(56, 20)
        Me.txt穴径.TabIndex = 31
        '
        'lbl角度_h
        '
        Me.lbl角度_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl角度_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl角度_h.Location = New System.Drawing.Point(280, 416)
        Me.lbl角度_h.Name = "lbl角度_h"
        Me.lbl角度_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl角度_h.TabIndex = 306
        Me.lbl角度_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmスパイラルフィン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(633, 489)
        Me.Controls.Add(Me.txt角度)
        Me.Controls.Add(Me.lbl角度_h)
        Me.Controls.Add(Me.lbl穴開始角度)
        Me.Controls.Add(Me.txt穴開始角度)
        Me.Controls.Add(Me.lbl穴条数)
        Me.Controls.Add(Me.txt穴条数)
        Me.Controls.Add(Me.lbl穴径)
        Me.Controls.Add(Me.txt穴径)
        Me.Controls.Add(Me.lbl開始角度)
        Me.Controls.Add(Me.lbl条数)
        Me.Controls.Add(Me.txt条数)
        Me.Controls.Add(Me.txt開始角度)
        Me.Controls.Add(Me.chk左穴使用)
        Me.Controls.Add(Me.lbl角度)
        Me.Controls.Add(Me.lblリード)
        Me.Controls.Add(Me.txtリード)
        Me.Controls.Add(lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.grpフィン傾き)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.grp図柄上下反転)
        Me.Controls.Add(Me.grp基準点1)
        Me.Controls.Add(Me.lblリード_h)
        Me.Controls.Add(Me.lbl内筒径)
        Me.Controls.Add(Me.lbl左穴位置幅)
        Me.Controls.Add(Me.txt内筒径)
        Me.Controls.Add(Me.txt左穴位置幅)
        Me.Controls.Add(Me.lbl左フィン無し幅)
        Me.Controls.Add(Me.txt左フィン無し幅)
        Me.Controls.Add(Me.lbl丸棒径)
        Me.Controls.Add(Me.txt丸棒径)
        Me.Controls.Add(Me.lbl右穴位置幅)
        Me.Controls.Add(Me.txt右穴位置幅)
        Me.Controls.Add(Me.chk右穴使用)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl右フィン無し幅)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.grpフィン種別)
        Me.Controls.Add(Me.grp優先事項)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.txt右フィン無し幅)
        Me.Controls.Add(Me.txt外径)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmスパイラルフィン"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grpフィン種別.ResumeLayout(False)
        Me.grpフィン種別.PerformLayout()
        Me.grp優先事項.ResumeLayout(False)
        Me.grp優先事項.PerformLayout()
        Me.grp基準点1.ResumeLayout(False)
        Me.grp基準点1.PerformLayout()
        Me.grp図柄上下反転.ResumeLayout(False)
        Me.grp図柄上下反転.PerformLayout()
        Me.grpフィン傾き.ResumeLayout(False)
        Me.grpフィン傾き.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo優先事項_2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblリード_h As System.Windows.Forms.Label
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents rdoフィン種別_2 As System.Windows.Forms.RadioButton
    Friend WithEvents grpフィン種別 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoフィン種別_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo優先事項_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp優先事項 As System.Windows.Forms.GroupBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents txt外径 As System.Windows.Forms.TextBox
    Friend WithEvents grp基準点1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準点1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準点1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp図柄上下反転 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo図柄上下反転_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo図柄上下反転_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents grpフィン傾き As System.Windows.Forms.GroupBox
    Friend WithEvents rdoフィン傾き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoフィン傾き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents lblリード As System.Windows.Forms.Label
    Friend WithEvents txtリード As System.Windows.Forms.TextBox
    Friend WithEvents lbl角度 As System.Windows.Forms.Label
    Friend WithEvents txt角度 As System.Windows.Forms.TextBox
    Friend WithEvents txt右フィン無し幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl右フィン無し幅 As System.Windows.Forms.Label
    Friend WithEvents chk右穴使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt右穴位置幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl右穴位置幅 As System.Windows.Forms.Label
    Friend WithEvents txt丸棒径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl丸棒径 As System.Windows.Forms.Label
    Friend WithEvents txt左フィン無し幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl左フィン無し幅 As System.Windows.Forms.Label
    Friend WithEvents txt左穴位置幅 As System.Windows.Forms.TextBox
    Friend WithEvents txt内筒径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl左穴位置幅 As System.Windows.Forms.Label
    Friend WithEvents lbl内筒径 As System.Windows.Forms.Label
    Friend WithEvents chk左穴使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl開始角度 As System.Windows.Forms.Label
    Friend WithEvents lbl条数 As System.Windows.Forms.Label
    Friend WithEvents txt条数 As System.Windows.Forms.TextBox
    Friend WithEvents txt開始角度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl穴開始角度 As System.Windows.Forms.Label
    Friend WithEvents txt穴開始角度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl穴条数 As System.Windows.Forms.Label
    Friend WithEvents txt穴条数 As System.Windows.Forms.TextBox
    Friend WithEvents lbl穴径 As System.Windows.Forms.Label
    Friend WithEvents txt穴径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl角度_h As System.Windows.Forms.Label
End Class
