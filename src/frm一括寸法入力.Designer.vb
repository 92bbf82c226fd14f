<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm一括寸法入力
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl寸法_矢印種類 As System.Windows.Forms.Label
        Dim lbl寸法_文字サイズ As System.Windows.Forms.Label
        Dim lbl引出線_矢印種類 As System.Windows.Forms.Label
        Dim lbl面取り寸法_矢印種類 As System.Windows.Forms.Label
        Dim lbl仕上_文字サイズ As System.Windows.Forms.Label
        Dim lblバルーン_矢印種類 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm一括寸法入力))
        Me.lbl寸法_文字サイズ尺度 = New System.Windows.Forms.Label
        Me.lbl寸法_起点オフセット = New System.Windows.Forms.Label
        Me.txt寸法_起点オフセット = New System.Windows.Forms.TextBox
        Me.cbo寸法_矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl寸法_矢印サイズ = New System.Windows.Forms.Label
        Me.lbl寸法_寸法線延長長さ = New System.Windows.Forms.Label
        Me.lbl寸法_延長線長さ = New System.Windows.Forms.Label
        Me.lbl寸法_文字オフセット = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.txt寸法_文字サイズ = New System.Windows.Forms.TextBox
        Me.txt寸法_文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.txt寸法_延長線長さ = New System.Windows.Forms.TextBox
        Me.txt寸法_寸法線延長長さ = New System.Windows.Forms.TextBox
        Me.txt寸法_文字オフセット = New System.Windows.Forms.TextBox
        Me.txt寸法_矢印サイズ = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label
        Me.lbl項目タイトル4 = New System.Windows.Forms.Label
        Me.lbl引出線_文字サイズ = New System.Windows.Forms.Label
        Me.lbl引出線_文字サイズ尺度 = New System.Windows.Forms.Label
        Me.txt引出線_文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.cbo引出線_矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl引出線_矢印サイズ = New System.Windows.Forms.Label
        Me.txt引出線_矢印サイズ = New System.Windows.Forms.TextBox
        Me.lbl引出線_文字オフセット = New System.Windows.Forms.Label
        Me.txt引出線_文字オフセット = New System.Windows.Forms.TextBox
        Me.txt引出線_文字サイズ = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.lbl項目タイトル3 = New System.Windows.Forms.Label
        Me.lbl面取り寸法_文字サイズ = New System.Windows.Forms.Label
        Me.cbo面取り寸法_矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl面取り寸法_矢印サイズ = New System.Windows.Forms.Label
        Me.txt面取り寸法_矢印サイズ = New System.Windows.Forms.TextBox
        Me.lbl面取り寸法_文字オフセット = New System.Windows.Forms.Label
        Me.txt面取り寸法_文字オフセット = New System.Windows.Forms.TextBox
        Me.txt面取り寸法_文字サイズ = New System.Windows.Forms.TextBox
        Me.lbl仕上_記号サイズ = New System.Windows.Forms.Label
        Me.txt仕上_記号サイズ = New System.Windows.Forms.TextBox
        Me.lbl仕上_文字オフセット = New System.Windows.Forms.Label
        Me.txt仕上_文字オフセット = New System.Windows.Forms.TextBox
        Me.txt仕上_文字サイズ = New System.Windows.Forms.TextBox
        Me.cboバルーン_矢印種類 = New System.Windows.Forms.ComboBox
        Me.lblバルーン_矢印サイズ = New System.Windows.Forms.Label
        Me.txtバルーン_矢印サイズ = New System.Windows.Forms.TextBox
        Me.cboバルーン_バルーン形状 = New System.Windows.Forms.ComboBox
        Me.lblバルーン_バルーン形状 = New System.Windows.Forms.Label
        Me.lblバルーン_文字サイズ = New System.Windows.Forms.Label
        Me.txtバルーン_文字サイズ = New System.Windows.Forms.TextBox
        Me.lblバルーン_バルーン半径 = New System.Windows.Forms.Label
        Me.txtバルーン_バルーン半径 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル5 = New System.Windows.Forms.Label
        Me.lbl名称 = New System.Windows.Forms.Label
        Me.txt名称 = New System.Windows.Forms.TextBox
        lbl寸法_矢印種類 = New System.Windows.Forms.Label
        lbl寸法_文字サイズ = New System.Windows.Forms.Label
        lbl引出線_矢印種類 = New System.Windows.Forms.Label
        lbl面取り寸法_矢印種類 = New System.Windows.Forms.Label
        lbl仕上_文字サイズ = New System.Windows.Forms.Label
        lblバルーン_矢印種類 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl寸法_矢印種類
        '
        lbl寸法_矢印種類.AutoSize = True
        lbl寸法_矢印種類.Location = New System.Drawing.Point(82, 179)
        lbl寸法_矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl寸法_矢印種類.Name = "lbl寸法_矢印種類"
        lbl寸法_矢印種類.Size = New System.Drawing.Size(59, 13)
        lbl寸法_矢印種類.TabIndex = 226
        lbl寸法_矢印種類.Text = "矢印種類"
        lbl寸法_矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法_文字サイズ
        '
        lbl寸法_文字サイズ.AutoSize = True
        lbl寸法_文字サイズ.Location = New System.Drawing.Point(74, 107)
        lbl寸法_文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl寸法_文字サイズ.Name = "lbl寸法_文字サイズ"
        lbl寸法_文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl寸法_文字サイズ.TabIndex = 209
        lbl寸法_文字サイズ.Text = "文字サイズ"
        lbl寸法_文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl引出線_矢印種類
        '
        lbl引出線_矢印種類.AutoSize = True
        lbl引出線_矢印種類.Location = New System.Drawing.Point(322, 139)
        lbl引出線_矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl引出線_矢印種類.Name = "lbl引出線_矢印種類"
        lbl引出線_矢印種類.Size = New System.Drawing.Size(59, 13)
        lbl引出線_矢印種類.TabIndex = 426
        lbl引出線_矢印種類.Text = "矢印種類"
        lbl引出線_矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl面取り寸法_矢印種類
        '
        lbl面取り寸法_矢印種類.AutoSize = True
        lbl面取り寸法_矢印種類.Location = New System.Drawing.Point(322, 267)
        lbl面取り寸法_矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl面取り寸法_矢印種類.Name = "lbl面取り寸法_矢印種類"
        lbl面取り寸法_矢印種類.Size = New System.Drawing.Size(59, 13)
        lbl面取り寸法_矢印種類.TabIndex = 438
        lbl面取り寸法_矢印種類.Text = "矢印種類"
        lbl面取り寸法_矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl仕上_文字サイズ
        '
        lbl仕上_文字サイズ.AutoSize = True
        lbl仕上_文字サイズ.Location = New System.Drawing.Point(546, 67)
        lbl仕上_文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl仕上_文字サイズ.Name = "lbl仕上_文字サイズ"
        lbl仕上_文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl仕上_文字サイズ.TabIndex = 444
        lbl仕上_文字サイズ.Text = "文字サイズ"
        lbl仕上_文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblバルーン_矢印種類
        '
        lblバルーン_矢印種類.AutoSize = True
        lblバルーン_矢印種類.Location = New System.Drawing.Point(554, 243)
        lblバルーン_矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lblバルーン_矢印種類.Name = "lblバルーン_矢印種類"
        lblバルーン_矢印種類.Size = New System.Drawing.Size(59, 13)
        lblバルーン_矢印種類.TabIndex = 456
        lblバルーン_矢印種類.Text = "矢印種類"
        lblバルーン_矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法_文字サイズ尺度
        '
        Me.lbl寸法_文字サイズ尺度.AutoSize = True
        Me.lbl寸法_文字サイズ尺度.Location = New System.Drawing.Point(22, 131)
        Me.lbl寸法_文字サイズ尺度.Name = "lbl寸法_文字サイズ尺度"
        Me.lbl寸法_文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl寸法_文字サイズ尺度.TabIndex = 231
        Me.lbl寸法_文字サイズ尺度.Text = "公差文字サイズ尺度"
        '
        'lbl寸法_起点オフセット
        '
        Me.lbl寸法_起点オフセット.AutoSize = True
        Me.lbl寸法_起点オフセット.Location = New System.Drawing.Point(55, 251)
        Me.lbl寸法_起点オフセット.Name = "lbl寸法_起点オフセット"
        Me.lbl寸法_起点オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl寸法_起点オフセット.TabIndex = 227
        Me.lbl寸法_起点オフセット.Text = "起点オフセット"
        Me.lbl寸法_起点オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_起点オフセット
        '
        Me.txt寸法_起点オフセット.Location = New System.Drawing.Point(144, 248)
        Me.txt寸法_起点オフセット.Name = "txt寸法_起点オフセット"
        Me.txt寸法_起点オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法_起点オフセット.TabIndex = 7
        '
        'cbo寸法_矢印種類
        '
        Me.cbo寸法_矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法_矢印種類.FormattingEnabled = True
        Me.cbo寸法_矢印種類.Location = New System.Drawing.Point(144, 176)
        Me.cbo寸法_矢印種類.MaxDropDownItems = 20
        Me.cbo寸法_矢印種類.Name = "cbo寸法_矢印種類"
        Me.cbo寸法_矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo寸法_矢印種類.TabIndex = 4
        '
        'lbl寸法_矢印サイズ
        '
        Me.lbl寸法_矢印サイズ.AutoSize = True
        Me.lbl寸法_矢印サイズ.Location = New System.Drawing.Point(74, 203)
        Me.lbl寸法_矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法_矢印サイズ.Name = "lbl寸法_矢印サイズ"
        Me.lbl寸法_矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl寸法_矢印サイズ.TabIndex = 220
        Me.lbl寸法_矢印サイズ.Text = "矢印サイズ"
        Me.lbl寸法_矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法_寸法線延長長さ
        '
        Me.lbl寸法_寸法線延長長さ.AutoSize = True
        Me.lbl寸法_寸法線延長長さ.Location = New System.Drawing.Point(69, 227)
        Me.lbl寸法_寸法線延長長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法_寸法線延長長さ.Name = "lbl寸法_寸法線延長長さ"
        Me.lbl寸法_寸法線延長長さ.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法_寸法線延長長さ.TabIndex = 218
        Me.lbl寸法_寸法線延長長さ.Text = "寸法線余分"
        Me.lbl寸法_寸法線延長長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法_延長線長さ
        '
        Me.lbl寸法_延長線長さ.AutoSize = True
        Me.lbl寸法_延長線長さ.Location = New System.Drawing.Point(43, 275)
        Me.lbl寸法_延長線長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法_延長線長さ.Name = "lbl寸法_延長線長さ"
        Me.lbl寸法_延長線長さ.Size = New System.Drawing.Size(98, 13)
        Me.lbl寸法_延長線長さ.TabIndex = 217
        Me.lbl寸法_延長線長さ.Text = "寸法補助線余分"
        Me.lbl寸法_延長線長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法_文字オフセット
        '
        Me.lbl寸法_文字オフセット.AutoSize = True
        Me.lbl寸法_文字オフセット.Location = New System.Drawing.Point(55, 155)
        Me.lbl寸法_文字オフセット.Name = "lbl寸法_文字オフセット"
        Me.lbl寸法_文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl寸法_文字オフセット.TabIndex = 214
        Me.lbl寸法_文字オフセット.Text = "文字オフセット"
        Me.lbl寸法_文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(408, 328)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 55
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(488, 328)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 56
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
        Me.lblタイトル.Size = New System.Drawing.Size(129, 19)
        Me.lblタイトル.TabIndex = 211
        Me.lblタイトル.Text = "一括寸法入力"
        '
        'txt寸法_文字サイズ
        '
        Me.txt寸法_文字サイズ.Location = New System.Drawing.Point(144, 104)
        Me.txt寸法_文字サイズ.Name = "txt寸法_文字サイズ"
        Me.txt寸法_文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法_文字サイズ.TabIndex = 1
        '
        'txt寸法_文字サイズ尺度
        '
        Me.txt寸法_文字サイズ尺度.Location = New System.Drawing.Point(144, 128)
        Me.txt寸法_文字サイズ尺度.Name = "txt寸法_文字サイズ尺度"
        Me.txt寸法_文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法_文字サイズ尺度.TabIndex = 2
        '
        'txt寸法_延長線長さ
        '
        Me.txt寸法_延長線長さ.Location = New System.Drawing.Point(144, 272)
        Me.txt寸法_延長線長さ.Name = "txt寸法_延長線長さ"
        Me.txt寸法_延長線長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法_延長線長さ.TabIndex = 8
        '
        'txt寸法_寸法線延長長さ
        '
        Me.txt寸法_寸法線延長長さ.Location = New System.Drawing.Point(144, 224)
        Me.txt寸法_寸法線延長長さ.Name = "txt寸法_寸法線延長長さ"
        Me.txt寸法_寸法線延長長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法_寸法線延長長さ.TabIndex = 6
        '
        'txt寸法_文字オフセット
        '
        Me.txt寸法_文字オフセット.Location = New System.Drawing.Point(144, 152)
        Me.txt寸法_文字オフセット.Name = "txt寸法_文字オフセット"
        Me.txt寸法_文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法_文字オフセット.TabIndex = 3
        '
        'txt寸法_矢印サイズ
        '
        Me.txt寸法_矢印サイズ.Location = New System.Drawing.Point(144, 200)
        Me.txt寸法_矢印サイズ.Name = "txt寸法_矢印サイズ"
        Me.txt寸法_矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法_矢印サイズ.TabIndex = 5
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(144, 80)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル1.TabIndex = 233
        Me.lbl項目タイトル1.Text = "寸法"
        '
        'lbl項目タイトル4
        '
        Me.lbl項目タイトル4.AutoSize = True
        Me.lbl項目タイトル4.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル4.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル4.Location = New System.Drawing.Point(600, 40)
        Me.lbl項目タイトル4.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル4.Name = "lbl項目タイトル4"
        Me.lbl項目タイトル4.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル4.TabIndex = 232
        Me.lbl項目タイトル4.Text = "仕上記号"
        '
        'lbl引出線_文字サイズ
        '
        Me.lbl引出線_文字サイズ.AutoSize = True
        Me.lbl引出線_文字サイズ.Location = New System.Drawing.Point(314, 67)
        Me.lbl引出線_文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl引出線_文字サイズ.Name = "lbl引出線_文字サイズ"
        Me.lbl引出線_文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl引出線_文字サイズ.TabIndex = 428
        Me.lbl引出線_文字サイズ.Text = "文字サイズ"
        Me.lbl引出線_文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl引出線_文字サイズ尺度
        '
        Me.lbl引出線_文字サイズ尺度.AutoSize = True
        Me.lbl引出線_文字サイズ尺度.Location = New System.Drawing.Point(262, 91)
        Me.lbl引出線_文字サイズ尺度.Name = "lbl引出線_文字サイズ尺度"
        Me.lbl引出線_文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl引出線_文字サイズ尺度.TabIndex = 427
        Me.lbl引出線_文字サイズ尺度.Text = "公差文字サイズ尺度"
        '
        'txt引出線_文字サイズ尺度
        '
        Me.txt引出線_文字サイズ尺度.Location = New System.Drawing.Point(384, 88)
        Me.txt引出線_文字サイズ尺度.Name = "txt引出線_文字サイズ尺度"
        Me.txt引出線_文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt引出線_文字サイズ尺度.TabIndex = 16
        '
        'cbo引出線_矢印種類
        '
        Me.cbo引出線_矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo引出線_矢印種類.FormattingEnabled = True
        Me.cbo引出線_矢印種類.Location = New System.Drawing.Point(384, 136)
        Me.cbo引出線_矢印種類.MaxDropDownItems = 20
        Me.cbo引出線_矢印種類.Name = "cbo引出線_矢印種類"
        Me.cbo引出線_矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo引出線_矢印種類.TabIndex = 18
        '
        'lbl引出線_矢印サイズ
        '
        Me.lbl引出線_矢印サイズ.AutoSize = True
        Me.lbl引出線_矢印サイズ.Location = New System.Drawing.Point(314, 163)
        Me.lbl引出線_矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl引出線_矢印サイズ.Name = "lbl引出線_矢印サイズ"
        Me.lbl引出線_矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl引出線_矢印サイズ.TabIndex = 425
        Me.lbl引出線_矢印サイズ.Text = "矢印サイズ"
        Me.lbl引出線_矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線_矢印サイズ
        '
        Me.txt引出線_矢印サイズ.Location = New System.Drawing.Point(384, 160)
        Me.txt引出線_矢印サイズ.Name = "txt引出線_矢印サイズ"
        Me.txt引出線_矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt引出線_矢印サイズ.TabIndex = 19
        '
        'lbl引出線_文字オフセット
        '
        Me.lbl引出線_文字オフセット.AutoSize = True
        Me.lbl引出線_文字オフセット.Location = New System.Drawing.Point(295, 115)
        Me.lbl引出線_文字オフセット.Name = "lbl引出線_文字オフセット"
        Me.lbl引出線_文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl引出線_文字オフセット.TabIndex = 424
        Me.lbl引出線_文字オフセット.Text = "文字オフセット"
        Me.lbl引出線_文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt引出線_文字オフセット
        '
        Me.txt引出線_文字オフセット.Location = New System.Drawing.Point(384, 112)
        Me.txt引出線_文字オフセット.Name = "txt引出線_文字オフセット"
        Me.txt引出線_文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt引出線_文字オフセット.TabIndex = 17
        '
        'txt引出線_文字サイズ
        '
        Me.txt引出線_文字サイズ.Location = New System.Drawing.Point(384, 64)
        Me.txt引出線_文字サイズ.Name = "txt引出線_文字サイズ"
        Me.txt引出線_文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt引出線_文字サイズ.TabIndex = 15
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(376, 40)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(59, 16)
        Me.lbl項目タイトル2.TabIndex = 429
        Me.lbl項目タイトル2.Text = "引出線"
        '
        'lbl項目タイトル3
        '
        Me.lbl項目タイトル3.AutoSize = True
        Me.lbl項目タイトル3.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル3.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル3.Location = New System.Drawing.Point(360, 192)
        Me.lbl項目タイトル3.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル3.Name = "lbl項目タイトル3"
        Me.lbl項目タイトル3.Size = New System.Drawing.Size(87, 16)
        Me.lbl項目タイトル3.TabIndex = 430
        Me.lbl項目タイトル3.Text = "面取り寸法"
        '
        'lbl面取り寸法_文字サイズ
        '
        Me.lbl面取り寸法_文字サイズ.AutoSize = True
        Me.lbl面取り寸法_文字サイズ.Location = New System.Drawing.Point(314, 219)
        Me.lbl面取り寸法_文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl面取り寸法_文字サイズ.Name = "lbl面取り寸法_文字サイズ"
        Me.lbl面取り寸法_文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl面取り寸法_文字サイズ.TabIndex = 440
        Me.lbl面取り寸法_文字サイズ.Text = "文字サイズ"
        Me.lbl面取り寸法_文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo面取り寸法_矢印種類
        '
        Me.cbo面取り寸法_矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo面取り寸法_矢印種類.FormattingEnabled = True
        Me.cbo面取り寸法_矢印種類.Location = New System.Drawing.Point(384, 264)
        Me.cbo面取り寸法_矢印種類.MaxDropDownItems = 20
        Me.cbo面取り寸法_矢印種類.Name = "cbo面取り寸法_矢印種類"
        Me.cbo面取り寸法_矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo面取り寸法_矢印種類.TabIndex = 27
        '
        'lbl面取り寸法_矢印サイズ
        '
        Me.lbl面取り寸法_矢印サイズ.AutoSize = True
        Me.lbl面取り寸法_矢印サイズ.Location = New System.Drawing.Point(314, 291)
        Me.lbl面取り寸法_矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl面取り寸法_矢印サイズ.Name = "lbl面取り寸法_矢印サイズ"
        Me.lbl面取り寸法_矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl面取り寸法_矢印サイズ.TabIndex = 437
        Me.lbl面取り寸法_矢印サイズ.Text = "矢印サイズ"
        Me.lbl面取り寸法_矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt面取り寸法_矢印サイズ
        '
        Me.txt面取り寸法_矢印サイズ.Location = New System.Drawing.Point(384, 288)
        Me.txt面取り寸法_矢印サイズ.Name = "txt面取り寸法_矢印サイズ"
        Me.txt面取り寸法_矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt面取り寸法_矢印サイズ.TabIndex = 28
        '
        'lbl面取り寸法_文字オフセット
        '
        Me.lbl面取り寸法_文字オフセット.AutoSize = True
        Me.lbl面取り寸法_文字オフセット.Location = New System.Drawing.Point(295, 243)
        Me.lbl面取り寸法_文字オフセット.Name = "lbl面取り寸法_文字オフセット"
        Me.lbl面取り寸法_文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl面取り寸法_文字オフセット.TabIndex = 436
        Me.lbl面取り寸法_文字オフセット.Text = "文字オフセット"
        Me.lbl面取り寸法_文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt面取り寸法_文字オフセット
        '
        Me.txt面取り寸法_文字オフセット.Location = New System.Drawing.Point(384, 240)
        Me.txt面取り寸法_文字オフセット.Name = "txt面取り寸法_文字オフセット"
        Me.txt面取り寸法_文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt面取り寸法_文字オフセット.TabIndex = 26
        '
        'txt面取り寸法_文字サイズ
        '
        Me.txt面取り寸法_文字サイズ.Location = New System.Drawing.Point(384, 216)
        Me.txt面取り寸法_文字サイズ.Name = "txt面取り寸法_文字サイズ"
        Me.txt面取り寸法_文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt面取り寸法_文字サイズ.TabIndex = 25
        '
        'lbl仕上_記号サイズ
        '
        Me.lbl仕上_記号サイズ.AutoSize = True
        Me.lbl仕上_記号サイズ.Location = New System.Drawing.Point(546, 115)
        Me.lbl仕上_記号サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl仕上_記号サイズ.Name = "lbl仕上_記号サイズ"
        Me.lbl仕上_記号サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl仕上_記号サイズ.TabIndex = 446
        Me.lbl仕上_記号サイズ.Text = "記号サイズ"
        Me.lbl仕上_記号サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_記号サイズ
        '
        Me.txt仕上_記号サイズ.Location = New System.Drawing.Point(616, 112)
        Me.txt仕上_記号サイズ.Name = "txt仕上_記号サイズ"
        Me.txt仕上_記号サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt仕上_記号サイズ.TabIndex = 37
        '
        'lbl仕上_文字オフセット
        '
        Me.lbl仕上_文字オフセット.AutoSize = True
        Me.lbl仕上_文字オフセット.Location = New System.Drawing.Point(527, 91)
        Me.lbl仕上_文字オフセット.Name = "lbl仕上_文字オフセット"
        Me.lbl仕上_文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl仕上_文字オフセット.TabIndex = 445
        Me.lbl仕上_文字オフセット.Text = "文字オフセット"
        Me.lbl仕上_文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_文字オフセット
        '
        Me.txt仕上_文字オフセット.Location = New System.Drawing.Point(616, 88)
        Me.txt仕上_文字オフセット.Name = "txt仕上_文字オフセット"
        Me.txt仕上_文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt仕上_文字オフセット.TabIndex = 36
        '
        'txt仕上_文字サイズ
        '
        Me.txt仕上_文字サイズ.Location = New System.Drawing.Point(616, 64)
        Me.txt仕上_文字サイズ.Name = "txt仕上_文字サイズ"
        Me.txt仕上_文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt仕上_文字サイズ.TabIndex = 35
        '
        'cboバルーン_矢印種類
        '
        Me.cboバルーン_矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboバルーン_矢印種類.FormattingEnabled = True
        Me.cboバルーン_矢印種類.Location = New System.Drawing.Point(616, 240)
        Me.cboバルーン_矢印種類.MaxDropDownItems = 20
        Me.cboバルーン_矢印種類.Name = "cboバルーン_矢印種類"
        Me.cboバルーン_矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cboバルーン_矢印種類.TabIndex = 48
        '
        'lblバルーン_矢印サイズ
        '
        Me.lblバルーン_矢印サイズ.AutoSize = True
        Me.lblバルーン_矢印サイズ.Location = New System.Drawing.Point(546, 267)
        Me.lblバルーン_矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン_矢印サイズ.Name = "lblバルーン_矢印サイズ"
        Me.lblバルーン_矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lblバルーン_矢印サイズ.TabIndex = 455
        Me.lblバルーン_矢印サイズ.Text = "矢印サイズ"
        Me.lblバルーン_矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtバルーン_矢印サイズ
        '
        Me.txtバルーン_矢印サイズ.Location = New System.Drawing.Point(616, 264)
        Me.txtバルーン_矢印サイズ.Name = "txtバルーン_矢印サイズ"
        Me.txtバルーン_矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txtバルーン_矢印サイズ.TabIndex = 49
        '
        'cboバルーン_バルーン形状
        '
        Me.cboバルーン_バルーン形状.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cboバルーン_バルーン形状.CausesValidation = False
        Me.cboバルーン_バルーン形状.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboバルーン_バルーン形状.FormattingEnabled = True
        Me.cboバルーン_バルーン形状.Location = New System.Drawing.Point(616, 168)
        Me.cboバルーン_バルーン形状.Name = "cboバルーン_バルーン形状"
        Me.cboバルーン_バルーン形状.Size = New System.Drawing.Size(64, 21)
        Me.cboバルーン_バルーン形状.TabIndex = 45
        '
        'lblバルーン_バルーン形状
        '
        Me.lblバルーン_バルーン形状.AutoSize = True
        Me.lblバルーン_バルーン形状.Location = New System.Drawing.Point(531, 171)
        Me.lblバルーン_バルーン形状.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン_バルーン形状.Name = "lblバルーン_バルーン形状"
        Me.lblバルーン_バルーン形状.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン_バルーン形状.TabIndex = 454
        Me.lblバルーン_バルーン形状.Text = "バルーン形状"
        Me.lblバルーン_バルーン形状.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblバルーン_文字サイズ
        '
        Me.lblバルーン_文字サイズ.AutoSize = True
        Me.lblバルーン_文字サイズ.Location = New System.Drawing.Point(546, 219)
        Me.lblバルーン_文字サイズ.Name = "lblバルーン_文字サイズ"
        Me.lblバルーン_文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lblバルーン_文字サイズ.TabIndex = 453
        Me.lblバルーン_文字サイズ.Text = "文字サイズ"
        Me.lblバルーン_文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtバルーン_文字サイズ
        '
        Me.txtバルーン_文字サイズ.Location = New System.Drawing.Point(616, 216)
        Me.txtバルーン_文字サイズ.Name = "txtバルーン_文字サイズ"
        Me.txtバルーン_文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txtバルーン_文字サイズ.TabIndex = 47
        '
        'lblバルーン_バルーン半径
        '
        Me.lblバルーン_バルーン半径.AutoSize = True
        Me.lblバルーン_バルーン半径.Location = New System.Drawing.Point(531, 195)
        Me.lblバルーン_バルーン半径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン_バルーン半径.Name = "lblバルーン_バルーン半径"
        Me.lblバルーン_バルーン半径.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン_バルーン半径.TabIndex = 452
        Me.lblバルーン_バルーン半径.Text = "バルーン半径"
        Me.lblバルーン_バルーン半径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtバルーン_バルーン半径
        '
        Me.txtバルーン_バルーン半径.Location = New System.Drawing.Point(616, 192)
        Me.txtバルーン_バルーン半径.Name = "txtバルーン_バルーン半径"
        Me.txtバルーン_バルーン半径.Size = New System.Drawing.Size(48, 20)
        Me.txtバルーン_バルーン半径.TabIndex = 46
        '
        'lbl項目タイトル5
        '
        Me.lbl項目タイトル5.AutoSize = True
        Me.lbl項目タイトル5.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル5.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル5.Location = New System.Drawing.Point(600, 144)
        Me.lbl項目タイトル5.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル5.Name = "lbl項目タイトル5"
        Me.lbl項目タイトル5.Size = New System.Drawing.Size(74, 16)
        Me.lbl項目タイトル5.TabIndex = 457
        Me.lbl項目タイトル5.Text = "バルーン"
        '
        'lbl名称
        '
        Me.lbl名称.AutoSize = True
        Me.lbl名称.Location = New System.Drawing.Point(84, 51)
        Me.lbl名称.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl名称.Name = "lbl名称"
        Me.lbl名称.Size = New System.Drawing.Size(33, 13)
        Me.lbl名称.TabIndex = 459
        Me.lbl名称.Text = "名称"
        Me.lbl名称.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt名称
        '
        Me.txt名称.Location = New System.Drawing.Point(120, 48)
        Me.txt名称.Name = "txt名称"
        Me.txt名称.Size = New System.Drawing.Size(96, 20)
        Me.txt名称.TabIndex = 0
        '
        'frm一括寸法入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(769, 369)
        Me.Controls.Add(Me.lbl名称)
        Me.Controls.Add(Me.txt名称)
        Me.Controls.Add(Me.lbl項目タイトル5)
        Me.Controls.Add(lblバルーン_矢印種類)
        Me.Controls.Add(Me.cboバルーン_矢印種類)
        Me.Controls.Add(Me.lblバルーン_矢印サイズ)
        Me.Controls.Add(Me.txtバルーン_矢印サイズ)
        Me.Controls.Add(Me.cboバルーン_バルーン形状)
        Me.Controls.Add(Me.lblバルーン_バルーン形状)
        Me.Controls.Add(Me.lblバルーン_文字サイズ)
        Me.Controls.Add(Me.txtバルーン_文字サイズ)
        Me.Controls.Add(Me.lblバルーン_バルーン半径)
        Me.Controls.Add(Me.txtバルーン_バルーン半径)
        Me.Controls.Add(Me.lbl仕上_記号サイズ)
        Me.Controls.Add(Me.txt仕上_記号サイズ)
        Me.Controls.Add(Me.lbl仕上_文字オフセット)
        Me.Controls.Add(Me.txt仕上_文字オフセット)
        Me.Controls.Add(lbl仕上_文字サイズ)
        Me.Controls.Add(Me.txt仕上_文字サイズ)
        Me.Controls.Add(Me.lbl面取り寸法_文字サイズ)
        Me.Controls.Add(lbl面取り寸法_矢印種類)
        Me.Controls.Add(Me.cbo面取り寸法_矢印種類)
        Me.Controls.Add(Me.lbl面取り寸法_矢印サイズ)
        Me.Controls.Add(Me.txt面取り寸法_矢印サイズ)
        Me.Controls.Add(Me.lbl面取り寸法_文字オフセット)
        Me.Controls.Add(Me.txt面取り寸法_文字オフセット)
        Me.Controls.Add(Me.txt面取り寸法_文字サイズ)
        Me.Controls.Add(Me.lbl項目タイトル3)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl引出線_文字サイズ)
        Me.Controls.Add(Me.lbl引出線_文字サイズ尺度)
        Me.Controls.Add(Me.txt引出線_文字サイズ尺度)
        Me.Controls.Add(lbl引出線_矢印種類)
        Me.Controls.Add(Me.cbo引出線_矢印種類)
        Me.Controls.Add(Me.lbl引出線_矢印サイズ)
        Me.Controls.Add(Me.txt引出線_矢印サイズ)
        Me.Controls.Add(Me.lbl引出線_文字オフセット)
        Me.Controls.Add(Me.txt引出線_文字オフセット)
        Me.Controls.Add(Me.txt引出線_文字サイズ)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.lbl項目タイトル4)
        Me.Controls.Add(Me.lbl寸法_文字サイズ尺度)
        Me.Controls.Add(Me.lbl寸法_起点オフセット)
        Me.Controls.Add(Me.txt寸法_起点オフセット)
        Me.Controls.Add(lbl寸法_矢印種類)
        Me.Controls.Add(Me.cbo寸法_矢印種類)
        Me.Controls.Add(Me.lbl寸法_矢印サイズ)
        Me.Controls.Add(Me.lbl寸法_寸法線延長長さ)
        Me.Controls.Add(Me.lbl寸法_延長線長さ)
        Me.Controls.Add(Me.lbl寸法_文字オフセット)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(lbl寸法_文字サイズ)
        Me.Controls.Add(Me.txt寸法_文字サイズ)
        Me.Controls.Add(Me.txt寸法_文字サイズ尺度)
        Me.Controls.Add(Me.txt寸法_延長線長さ)
        Me.Controls.Add(Me.txt寸法_寸法線延長長さ)
        Me.Controls.Add(Me.txt寸法_文字オフセット)
        Me.Controls.Add(Me.txt寸法_矢印サイズ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm一括寸法入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl寸法_文字サイズ尺度 As System.Windows.Forms.Label
    Friend WithEvents lbl寸法_起点オフセット As System.Windows.Forms.Label
    Friend WithEvents txt寸法_起点オフセット As System.Windows.Forms.TextBox
    Friend WithEvents cbo寸法_矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl寸法_矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl寸法_寸法線延長長さ As System.Windows.Forms.Label
    Friend WithEvents lbl寸法_延長線長さ As System.Windows.Forms.Label
    Friend WithEvents lbl寸法_文字オフセット As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents txt寸法_文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法_文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法_延長線長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法_寸法線延長長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法_文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法_矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル4 As System.Windows.Forms.Label
    Friend WithEvents lbl引出線_文字サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl引出線_文字サイズ尺度 As System.Windows.Forms.Label
    Friend WithEvents txt引出線_文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents cbo引出線_矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl引出線_矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt引出線_矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl引出線_文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt引出線_文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt引出線_文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル3 As System.Windows.Forms.Label
    Friend WithEvents lbl面取り寸法_文字サイズ As System.Windows.Forms.Label
    Friend WithEvents cbo面取り寸法_矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl面取り寸法_矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt面取り寸法_矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl面取り寸法_文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt面取り寸法_文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt面取り寸法_文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl仕上_記号サイズ As System.Windows.Forms.Label
    Friend WithEvents txt仕上_記号サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl仕上_文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt仕上_文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt仕上_文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cboバルーン_矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lblバルーン_矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txtバルーン_矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cboバルーン_バルーン形状 As System.Windows.Forms.ComboBox
    Friend WithEvents lblバルーン_バルーン形状 As System.Windows.Forms.Label
    Friend WithEvents lblバルーン_文字サイズ As System.Windows.Forms.Label
    Friend WithEvents txtバルーン_文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lblバルーン_バルーン半径 As System.Windows.Forms.Label
    Friend WithEvents txtバルーン_バルーン半径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル5 As System.Windows.Forms.Label
    Friend WithEvents lbl名称 As System.Windows.Forms.Label
    Friend WithEvents txt名称 As System.Windows.Forms.TextBox
End Class
