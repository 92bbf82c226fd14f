<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm文字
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl文字サイズ As System.Windows.Forms.Label
        Dim lbl文字_右_形式 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm文字))
        Me.cbo文字_左_形式 = New System.Windows.Forms.ComboBox
        Me.lbl文字_左_形式 = New System.Windows.Forms.Label
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lbl合わせ位置 = New System.Windows.Forms.Label
        Me.cbo合わせ位置 = New System.Windows.Forms.ComboBox
        Me.lbl回転角度 = New System.Windows.Forms.Label
        Me.txt回転角度 = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.chk文字領域指定 = New System.Windows.Forms.CheckBox
        Me.lbl使用点数 = New System.Windows.Forms.Label
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox
        Me.lbl基準点1 = New System.Windows.Forms.Label
        Me.cbo基準点2 = New System.Windows.Forms.ComboBox
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lbl高さ = New System.Windows.Forms.Label
        Me.txt高さ = New System.Windows.Forms.TextBox
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.lbl傾斜角度 = New System.Windows.Forms.Label
        Me.txt傾斜角度 = New System.Windows.Forms.TextBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.lbl上下文字サイズ尺度 = New System.Windows.Forms.Label
        Me.txt上下文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.lbl文字間隔尺度 = New System.Windows.Forms.Label
        Me.txt文字間隔尺度 = New System.Windows.Forms.TextBox
        Me.lbl幅尺度 = New System.Windows.Forms.Label
        Me.txt幅尺度 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル = New System.Windows.Forms.Label
        Me.lbl文字_左 = New System.Windows.Forms.Label
        Me.txt文字_左 = New System.Windows.Forms.TextBox
        Me.lbl文字_左_上付き = New System.Windows.Forms.Label
        Me.txt文字_左_上付き = New System.Windows.Forms.TextBox
        Me.lbl文字_左_下付き = New System.Windows.Forms.Label
        Me.txt文字_左_下付き = New System.Windows.Forms.TextBox
        Me.lbl文字_中 = New System.Windows.Forms.Label
        Me.txt文字_中 = New System.Windows.Forms.TextBox
        Me.cbo文字_右_形式 = New System.Windows.Forms.ComboBox
        Me.lbl文字_右_下付き = New System.Windows.Forms.Label
        Me.txt文字_右_下付き = New System.Windows.Forms.TextBox
        Me.lbl文字_右_上付き = New System.Windows.Forms.Label
        Me.txt文字_右_上付き = New System.Windows.Forms.TextBox
        Me.lbl文字_右 = New System.Windows.Forms.Label
        Me.txt文字_右 = New System.Windows.Forms.TextBox
        Me.chkボックス使用 = New System.Windows.Forms.CheckBox
        lbl文字サイズ = New System.Windows.Forms.Label
        lbl文字_右_形式 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl文字サイズ
        '
        lbl文字サイズ.AutoSize = True
        lbl文字サイズ.Location = New System.Drawing.Point(90, 211)
        lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字サイズ.Name = "lbl文字サイズ"
        lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl文字サイズ.TabIndex = 145
        lbl文字サイズ.Text = "文字サイズ"
        lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字_右_形式
        '
        lbl文字_右_形式.AutoSize = True
        lbl文字_右_形式.Location = New System.Drawing.Point(372, 275)
        lbl文字_右_形式.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字_右_形式.Name = "lbl文字_右_形式"
        lbl文字_右_形式.Size = New System.Drawing.Size(33, 13)
        lbl文字_右_形式.TabIndex = 190
        lbl文字_右_形式.Text = "形式"
        lbl文字_右_形式.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo文字_左_形式
        '
        Me.cbo文字_左_形式.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo文字_左_形式.CausesValidation = False
        Me.cbo文字_左_形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo文字_左_形式.FormattingEnabled = True
        Me.cbo文字_左_形式.Location = New System.Drawing.Point(176, 272)
        Me.cbo文字_左_形式.Name = "cbo文字_左_形式"
        Me.cbo文字_左_形式.Size = New System.Drawing.Size(64, 21)
        Me.cbo文字_左_形式.TabIndex = 15
        '
        'lbl文字_左_形式
        '
        Me.lbl文字_左_形式.AutoSize = True
        Me.lbl文字_左_形式.Location = New System.Drawing.Point(140, 275)
        Me.lbl文字_左_形式.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_左_形式.Name = "lbl文字_左_形式"
        Me.lbl文字_左_形式.Size = New System.Drawing.Size(33, 13)
        Me.lbl文字_左_形式.TabIndex = 49
        Me.lbl文字_左_形式.Text = "形式"
        Me.lbl文字_左_形式.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(176, 136)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 23
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(200, 360)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 25
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(280, 360)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 26
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl合わせ位置
        '
        Me.lbl合わせ位置.AutoSize = True
        Me.lbl合わせ位置.Location = New System.Drawing.Point(86, 187)
        Me.lbl合わせ位置.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl合わせ位置.Name = "lbl合わせ位置"
        Me.lbl合わせ位置.Size = New System.Drawing.Size(71, 13)
        Me.lbl合わせ位置.TabIndex = 47
        Me.lbl合わせ位置.Text = "合わせ位置"
        Me.lbl合わせ位置.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo合わせ位置
        '
        Me.cbo合わせ位置.CausesValidation = False
        Me.cbo合わせ位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo合わせ位置.FormattingEnabled = True
        Me.cbo合わせ位置.Location = New System.Drawing.Point(160, 184)
        Me.cbo合わせ位置.MaxDropDownItems = 10
        Me.cbo合わせ位置.Name = "cbo合わせ位置"
        Me.cbo合わせ位置.Size = New System.Drawing.Size(72, 21)
        Me.cbo合わせ位置.TabIndex = 8
        '
        'lbl回転角度
        '
        Me.lbl回転角度.AutoSize = True
        Me.lbl回転角度.Location = New System.Drawing.Point(26, 123)
        Me.lbl回転角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl回転角度.Name = "lbl回転角度"
        Me.lbl回転角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl回転角度.TabIndex = 48
        Me.lbl回転角度.Text = "回転角度"
        Me.lbl回転角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt回転角度
        '
        Me.txt回転角度.Location = New System.Drawing.Point(88, 120)
        Me.txt回転角度.Name = "txt回転角度"
        Me.txt回転角度.Size = New System.Drawing.Size(56, 20)
        Me.txt回転角度.TabIndex = 4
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
        Me.lblタイトル.TabIndex = 46
        Me.lblタイトル.Text = "文字"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(360, 360)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 27
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'chk文字領域指定
        '
        Me.chk文字領域指定.Location = New System.Drawing.Point(80, 48)
        Me.chk文字領域指定.Name = "chk文字領域指定"
        Me.chk文字領域指定.Size = New System.Drawing.Size(112, 24)
        Me.chk文字領域指定.TabIndex = 0
        Me.chk文字領域指定.Text = "ボックス内出力"
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(26, 75)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 52
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(88, 72)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 1
        '
        'cbo基準点1
        '
        Me.cbo基準点1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点1.CausesValidation = False
        Me.cbo基準点1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点1.FormattingEnabled = True
        Me.cbo基準点1.Location = New System.Drawing.Point(88, 96)
        Me.cbo基準点1.MaxDropDownItems = 10
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(72, 21)
        Me.cbo基準点1.TabIndex = 2
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(31, 99)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(53, 13)
        Me.lbl基準点1.TabIndex = 54
        Me.lbl基準点1.Text = "基準点1"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準点2
        '
        Me.cbo基準点2.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点2.CausesValidation = False
        Me.cbo基準点2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点2.FormattingEnabled = True
        Me.cbo基準点2.Location = New System.Drawing.Point(88, 96)
        Me.cbo基準点2.Name = "cbo基準点2"
        Me.cbo基準点2.Size = New System.Drawing.Size(128, 21)
        Me.cbo基準点2.TabIndex = 3
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(263, 35)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 57
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(286, 32)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(56, 20)
        Me.txt幅.TabIndex = 5
        '
        'lbl高さ
        '
        Me.lbl高さ.AutoSize = True
        Me.lbl高さ.Location = New System.Drawing.Point(367, 91)
        Me.lbl高さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl高さ.Name = "lbl高さ"
        Me.lbl高さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl高さ.TabIndex = 59
        Me.lbl高さ.Text = "高さ"
        Me.lbl高さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt高さ
        '
        Me.txt高さ.Location = New System.Drawing.Point(400, 88)
        Me.txt高さ.Name = "txt高さ"
        Me.txt高さ.Size = New System.Drawing.Size(56, 20)
        Me.txt高さ.TabIndex = 6
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(365, 136)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 24
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'lbl傾斜角度
        '
        Me.lbl傾斜角度.AutoSize = True
        Me.lbl傾斜角度.Location = New System.Drawing.Point(274, 187)
        Me.lbl傾斜角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl傾斜角度.Name = "lbl傾斜角度"
        Me.lbl傾斜角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl傾斜角度.TabIndex = 143
        Me.lbl傾斜角度.Text = "傾斜角度"
        Me.lbl傾斜角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt傾斜角度
        '
        Me.txt傾斜角度.Location = New System.Drawing.Point(336, 184)
        Me.txt傾斜角度.Name = "txt傾斜角度"
        Me.txt傾斜角度.Size = New System.Drawing.Size(56, 20)
        Me.txt傾斜角度.TabIndex = 11
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(160, 208)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(56, 20)
        Me.txt文字サイズ.TabIndex = 9
        '
        'lbl上下文字サイズ尺度
        '
        Me.lbl上下文字サイズ尺度.AutoSize = True
        Me.lbl上下文字サイズ尺度.Location = New System.Drawing.Point(38, 235)
        Me.lbl上下文字サイズ尺度.Name = "lbl上下文字サイズ尺度"
        Me.lbl上下文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl上下文字サイズ尺度.TabIndex = 175
        Me.lbl上下文字サイズ尺度.Text = "上下文字サイズ尺度"
        '
        'txt上下文字サイズ尺度
        '
        Me.txt上下文字サイズ尺度.Location = New System.Drawing.Point(160, 232)
        Me.txt上下文字サイズ尺度.Name = "txt上下文字サイズ尺度"
        Me.txt上下文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt上下文字サイズ尺度.TabIndex = 10
        '
        'lbl文字間隔尺度
        '
        Me.lbl文字間隔尺度.AutoSize = True
        Me.lbl文字間隔尺度.Location = New System.Drawing.Point(248, 211)
        Me.lbl文字間隔尺度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字間隔尺度.Name = "lbl文字間隔尺度"
        Me.lbl文字間隔尺度.Size = New System.Drawing.Size(85, 13)
        Me.lbl文字間隔尺度.TabIndex = 177
        Me.lbl文字間隔尺度.Text = "文字間隔尺度"
        Me.lbl文字間隔尺度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字間隔尺度
        '
        Me.txt文字間隔尺度.Location = New System.Drawing.Point(336, 208)
        Me.txt文字間隔尺度.Name = "txt文字間隔尺度"
        Me.txt文字間隔尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt文字間隔尺度.TabIndex = 12
        '
        'lbl幅尺度
        '
        Me.lbl幅尺度.AutoSize = True
        Me.lbl幅尺度.Location = New System.Drawing.Point(287, 235)
        Me.lbl幅尺度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅尺度.Name = "lbl幅尺度"
        Me.lbl幅尺度.Size = New System.Drawing.Size(46, 13)
        Me.lbl幅尺度.TabIndex = 179
        Me.lbl幅尺度.Text = "幅尺度"
        Me.lbl幅尺度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅尺度
        '
        Me.txt幅尺度.Location = New System.Drawing.Point(336, 232)
        Me.txt幅尺度.Name = "txt幅尺度"
        Me.txt幅尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt幅尺度.TabIndex = 13
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(40, 272)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル.TabIndex = 180
        Me.lbl項目タイトル.Text = "内容"
        '
        'lbl文字_左
        '
        Me.lbl文字_左.AutoSize = True
        Me.lbl文字_左.Location = New System.Drawing.Point(17, 311)
        Me.lbl文字_左.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_左.Name = "lbl文字_左"
        Me.lbl文字_左.Size = New System.Drawing.Size(20, 13)
        Me.lbl文字_左.TabIndex = 182
        Me.lbl文字_左.Text = "左"
        Me.lbl文字_左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_左
        '
        Me.txt文字_左.Location = New System.Drawing.Point(40, 308)
        Me.txt文字_左.Name = "txt文字_左"
        Me.txt文字_左.Size = New System.Drawing.Size(80, 20)
        Me.txt文字_左.TabIndex = 14
        '
        'lbl文字_左_上付き
        '
        Me.lbl文字_左_上付き.AutoSize = True
        Me.lbl文字_左_上付き.Location = New System.Drawing.Point(130, 299)
        Me.lbl文字_左_上付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_左_上付き.Name = "lbl文字_左_上付き"
        Me.lbl文字_左_上付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl文字_左_上付き.TabIndex = 184
        Me.lbl文字_左_上付き.Text = "上付き"
        Me.lbl文字_左_上付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_左_上付き
        '
        Me.txt文字_左_上付き.Location = New System.Drawing.Point(176, 296)
        Me.txt文字_左_上付き.Name = "txt文字_左_上付き"
        Me.txt文字_左_上付き.Size = New System.Drawing.Size(64, 20)
        Me.txt文字_左_上付き.TabIndex = 16
        '
        'lbl文字_左_下付き
        '
        Me.lbl文字_左_下付き.AutoSize = True
        Me.lbl文字_左_下付き.Location = New System.Drawing.Point(130, 323)
        Me.lbl文字_左_下付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_左_下付き.Name = "lbl文字_左_下付き"
        Me.lbl文字_左_下付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl文字_左_下付き.TabIndex = 186
        Me.lbl文字_左_下付き.Text = "下付き"
        Me.lbl文字_左_下付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_左_下付き
        '
        Me.txt文字_左_下付き.Location = New System.Drawing.Point(176, 320)
        Me.txt文字_左_下付き.Name = "txt文字_左_下付き"
        Me.txt文字_左_下付き.Size = New System.Drawing.Size(64, 20)
        Me.txt文字_左_下付き.TabIndex = 17
        '
        'lbl文字_中
        '
        Me.lbl文字_中.AutoSize = True
        Me.lbl文字_中.Location = New System.Drawing.Point(249, 311)
        Me.lbl文字_中.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_中.Name = "lbl文字_中"
        Me.lbl文字_中.Size = New System.Drawing.Size(20, 13)
        Me.lbl文字_中.TabIndex = 188
        Me.lbl文字_中.Text = "中"
        Me.lbl文字_中.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_中
        '
        Me.txt文字_中.Location = New System.Drawing.Point(272, 308)
        Me.txt文字_中.Name = "txt文字_中"
        Me.txt文字_中.Size = New System.Drawing.Size(80, 20)
        Me.txt文字_中.TabIndex = 18
        '
        'cbo文字_右_形式
        '
        Me.cbo文字_右_形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo文字_右_形式.FormattingEnabled = True
        Me.cbo文字_右_形式.Location = New System.Drawing.Point(408, 272)
        Me.cbo文字_右_形式.Name = "cbo文字_右_形式"
        Me.cbo文字_右_形式.Size = New System.Drawing.Size(64, 21)
        Me.cbo文字_右_形式.TabIndex = 19
        '
        'lbl文字_右_下付き
        '
        Me.lbl文字_右_下付き.AutoSize = True
        Me.lbl文字_右_下付き.Location = New System.Drawing.Point(362, 323)
        Me.lbl文字_右_下付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_右_下付き.Name = "lbl文字_右_下付き"
        Me.lbl文字_右_下付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl文字_右_下付き.TabIndex = 194
        Me.lbl文字_右_下付き.Text = "下付き"
        Me.lbl文字_右_下付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_右_下付き
        '
        Me.txt文字_右_下付き.Location = New System.Drawing.Point(408, 320)
        Me.txt文字_右_下付き.Name = "txt文字_右_下付き"
        Me.txt文字_右_下付き.Size = New System.Drawing.Size(64, 20)
        Me.txt文字_右_下付き.TabIndex = 21
        '
        'lbl文字_右_上付き
        '
        Me.lbl文字_右_上付き.AutoSize = True
        Me.lbl文字_右_上付き.Location = New System.Drawing.Point(362, 299)
        Me.lbl文字_右_上付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_右_上付き.Name = "lbl文字_右_上付き"
        Me.lbl文字_右_上付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl文字_右_上付き.TabIndex = 192
        Me.lbl文字_右_上付き.Text = "上付き"
        Me.lbl文字_右_上付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_右_上付き
        '
        Me.txt文字_右_上付き.Location = New System.Drawing.Point(408, 296)
        Me.txt文字_右_上付き.Name = "txt文字_右_上付き"
        Me.txt文字_右_上付き.Size = New System.Drawing.Size(64, 20)
        Me.txt文字_右_上付き.TabIndex = 20
        '
        'lbl文字_右
        '
        Me.lbl文字_右.AutoSize = True
        Me.lbl文字_右.Location = New System.Drawing.Point(481, 311)
        Me.lbl文字_右.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字_右.Name = "lbl文字_右"
        Me.lbl文字_右.Size = New System.Drawing.Size(20, 13)
        Me.lbl文字_右.TabIndex = 196
        Me.lbl文字_右.Text = "右"
        Me.lbl文字_右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字_右
        '
        Me.txt文字_右.Location = New System.Drawing.Point(504, 308)
        Me.txt文字_右.Name = "txt文字_右"
        Me.txt文字_右.Size = New System.Drawing.Size(80, 20)
        Me.txt文字_右.TabIndex = 22
        '
        'chkボックス使用
        '
        Me.chkボックス使用.Location = New System.Drawing.Point(272, 88)
        Me.chkボックス使用.Name = "chkボックス使用"
        Me.chkボックス使用.Size = New System.Drawing.Size(72, 24)
        Me.chkボックス使用.TabIndex = 7
        Me.chkボックス使用.Text = "ボックス"
        '
        'frm文字
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(609, 401)
        Me.Controls.Add(Me.chkボックス使用)
        Me.Controls.Add(Me.lbl文字_右)
        Me.Controls.Add(Me.txt文字_右)
        Me.Controls.Add(Me.lbl文字_右_下付き)
        Me.Controls.Add(Me.txt文字_右_下付き)
        Me.Controls.Add(Me.lbl文字_右_上付き)
        Me.Controls.Add(Me.txt文字_右_上付き)
        Me.Controls.Add(lbl文字_右_形式)
        Me.Controls.Add(Me.cbo文字_右_形式)
        Me.Controls.Add(Me.lbl文字_中)
        Me.Controls.Add(Me.txt文字_中)
        Me.Controls.Add(Me.lbl文字_左_下付き)
        Me.Controls.Add(Me.txt文字_左_下付き)
        Me.Controls.Add(Me.lbl文字_左_上付き)
        Me.Controls.Add(Me.txt文字_左_上付き)
        Me.Controls.Add(Me.lbl文字_左)
        Me.Controls.Add(Me.txt文字_左)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.lbl幅尺度)
        Me.Controls.Add(Me.txt幅尺度)
        Me.Controls.Add(Me.lbl文字間隔尺度)
        Me.Controls.Add(Me.txt文字間隔尺度)
        Me.Controls.Add(Me.lbl上下文字サイズ尺度)
        Me.Controls.Add(Me.txt上下文字サイズ尺度)
        Me.Controls.Add(lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.lbl傾斜角度)
        Me.Controls.Add(Me.txt傾斜角度)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.lbl高さ)
        Me.Controls.Add(Me.txt高さ)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.cbo基準点1)
        Me.Controls.Add(Me.cbo基準点2)
        Me.Controls.Add(Me.lbl基準点1)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.chk文字領域指定)
        Me.Controls.Add(Me.cbo文字_左_形式)
        Me.Controls.Add(Me.lbl文字_左_形式)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lbl合わせ位置)
        Me.Controls.Add(Me.cbo合わせ位置)
        Me.Controls.Add(Me.lbl回転角度)
        Me.Controls.Add(Me.txt回転角度)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm文字"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo文字_左_形式 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字_左_形式 As System.Windows.Forms.Label
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lbl合わせ位置 As System.Windows.Forms.Label
    Friend WithEvents cbo合わせ位置 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl回転角度 As System.Windows.Forms.Label
    Friend WithEvents txt回転角度 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents chk文字領域指定 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準点1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl基準点1 As System.Windows.Forms.Label
    Friend WithEvents cbo基準点2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl高さ As System.Windows.Forms.Label
    Friend WithEvents txt高さ As System.Windows.Forms.TextBox
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents lbl傾斜角度 As System.Windows.Forms.Label
    Friend WithEvents txt傾斜角度 As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl上下文字サイズ尺度 As System.Windows.Forms.Label
    Friend WithEvents txt上下文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字間隔尺度 As System.Windows.Forms.Label
    Friend WithEvents txt文字間隔尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl幅尺度 As System.Windows.Forms.Label
    Friend WithEvents txt幅尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    Friend WithEvents lbl文字_左 As System.Windows.Forms.Label
    Friend WithEvents txt文字_左 As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字_左_上付き As System.Windows.Forms.Label
    Friend WithEvents txt文字_左_上付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字_左_下付き As System.Windows.Forms.Label
    Friend WithEvents txt文字_左_下付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字_中 As System.Windows.Forms.Label
    Friend WithEvents txt文字_中 As System.Windows.Forms.TextBox
    Friend WithEvents cbo文字_右_形式 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字_右_下付き As System.Windows.Forms.Label
    Friend WithEvents txt文字_右_下付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字_右_上付き As System.Windows.Forms.Label
    Friend WithEvents txt文字_右_上付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字_右 As System.Windows.Forms.Label
    Friend WithEvents txt文字_右 As System.Windows.Forms.TextBox
    Friend WithEvents chkボックス使用 As System.Windows.Forms.CheckBox
End Class
