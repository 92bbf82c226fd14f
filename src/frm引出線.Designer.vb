<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm引出線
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm引出線))
        Me.lbl矢印種類 = New System.Windows.Forms.Label
        Me.lblサンプル = New System.Windows.Forms.Label
        Me.lblサブサンプル = New System.Windows.Forms.Label
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl矢印サイズ = New System.Windows.Forms.Label
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox
        Me.lbl上文字_左 = New System.Windows.Forms.Label
        Me.txt上文字_左 = New System.Windows.Forms.TextBox
        Me.lbl文字オフセット = New System.Windows.Forms.Label
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl上文字_左_上付き = New System.Windows.Forms.Label
        Me.txt上文字_左_上付き = New System.Windows.Forms.TextBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.lbl上文字_左_形式 = New System.Windows.Forms.Label
        Me.cbo上文字_左_形式 = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl上下文字サイズ尺度 = New System.Windows.Forms.Label
        Me.txt上下文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.lbl上文字_左_下付き = New System.Windows.Forms.Label
        Me.txt上文字_左_下付き = New System.Windows.Forms.TextBox
        Me.lbl上文字_中 = New System.Windows.Forms.Label
        Me.txt上文字_中 = New System.Windows.Forms.TextBox
        Me.lbl上文字_右_下付き = New System.Windows.Forms.Label
        Me.txt上文字_右_下付き = New System.Windows.Forms.TextBox
        Me.lbl上文字_右_上付き = New System.Windows.Forms.Label
        Me.txt上文字_右_上付き = New System.Windows.Forms.TextBox
        Me.lbl上文字_右_形式 = New System.Windows.Forms.Label
        Me.cbo上文字_右_形式 = New System.Windows.Forms.ComboBox
        Me.lbl上文字_右 = New System.Windows.Forms.Label
        Me.txt上文字_右 = New System.Windows.Forms.TextBox
        Me.lbl下文字_右 = New System.Windows.Forms.Label
        Me.txt下文字_右 = New System.Windows.Forms.TextBox
        Me.lbl下文字_右_下付き = New System.Windows.Forms.Label
        Me.txt下文字_右_下付き = New System.Windows.Forms.TextBox
        Me.lbl下文字_右_上付き = New System.Windows.Forms.Label
        Me.txt下文字_右_上付き = New System.Windows.Forms.TextBox
        Me.lbl下文字_右_形式 = New System.Windows.Forms.Label
        Me.cbo下文字_右_形式 = New System.Windows.Forms.ComboBox
        Me.lbl下文字_中 = New System.Windows.Forms.Label
        Me.txt下文字_中 = New System.Windows.Forms.TextBox
        Me.lbl下文字_左_下付き = New System.Windows.Forms.Label
        Me.txt下文字_左_下付き = New System.Windows.Forms.TextBox
        Me.lbl下文字_左 = New System.Windows.Forms.Label
        Me.txt下文字_左 = New System.Windows.Forms.TextBox
        Me.lbl下文字_左_上付き = New System.Windows.Forms.Label
        Me.txt下文字_左_上付き = New System.Windows.Forms.TextBox
        Me.lbl下文字_左_形式 = New System.Windows.Forms.Label
        Me.cbo下文字_左_形式 = New System.Windows.Forms.ComboBox
        Me.lbl使用点数 = New System.Windows.Forms.Label
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox
        Me.btn基準点4 = New System.Windows.Forms.Button
        Me.btn基準点3 = New System.Windows.Forms.Button
        Me.lbl文字サイズ = New System.Windows.Forms.Label
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(130, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 420
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl矢印種類
        '
        Me.lbl矢印種類.AutoSize = True
        Me.lbl矢印種類.Location = New System.Drawing.Point(26, 219)
        Me.lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印種類.Name = "lbl矢印種類"
        Me.lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl矢印種類.TabIndex = 373
        Me.lbl矢印種類.Text = "矢印種類"
        Me.lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblサンプル
        '
        Me.lblサンプル.AutoSize = True
        Me.lblサンプル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプル.Location = New System.Drawing.Point(256, 104)
        Me.lblサンプル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblサンプル.Name = "lblサンプル"
        Me.lblサンプル.Size = New System.Drawing.Size(49, 33)
        Me.lblサンプル.TabIndex = 416
        Me.lblサンプル.Text = "14"
        Me.lblサンプル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblサブサンプル
        '
        Me.lblサブサンプル.AutoSize = True
        Me.lblサブサンプル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサブサンプル.Location = New System.Drawing.Point(296, 96)
        Me.lblサブサンプル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblサブサンプル.Name = "lblサブサンプル"
        Me.lblサブサンプル.Size = New System.Drawing.Size(37, 21)
        Me.lblサブサンプル.TabIndex = 417
        Me.lblサブサンプル.Text = "N9"
        Me.lblサブサンプル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(88, 216)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 7
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(18, 243)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 372
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(88, 240)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 8
        '
        'lbl上文字_左
        '
        Me.lbl上文字_左.AutoSize = True
        Me.lbl上文字_左.Location = New System.Drawing.Point(17, 311)
        Me.lbl上文字_左.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_左.Name = "lbl上文字_左"
        Me.lbl上文字_左.Size = New System.Drawing.Size(20, 13)
        Me.lbl上文字_左.TabIndex = 371
        Me.lbl上文字_左.Text = "左"
        Me.lbl上文字_左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_左
        '
        Me.txt上文字_左.Location = New System.Drawing.Point(40, 308)
        Me.txt上文字_左.Name = "txt上文字_左"
        Me.txt上文字_左.Size = New System.Drawing.Size(80, 20)
        Me.txt上文字_左.TabIndex = 15
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(383, 131)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 370
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(472, 128)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 4
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(200, 448)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 50
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(280, 448)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 51
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(272, 168)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 46
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(96, 144)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 45
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl上文字_左_上付き
        '
        Me.lbl上文字_左_上付き.AutoSize = True
        Me.lbl上文字_左_上付き.Location = New System.Drawing.Point(130, 299)
        Me.lbl上文字_左_上付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_左_上付き.Name = "lbl上文字_左_上付き"
        Me.lbl上文字_左_上付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl上文字_左_上付き.TabIndex = 369
        Me.lbl上文字_左_上付き.Text = "上付き"
        Me.lbl上文字_左_上付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_左_上付き
        '
        Me.txt上文字_左_上付き.Location = New System.Drawing.Point(176, 296)
        Me.txt上文字_左_上付き.Name = "txt上文字_左_上付き"
        Me.txt上文字_左_上付き.Size = New System.Drawing.Size(64, 20)
        Me.txt上文字_左_上付き.TabIndex = 17
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(368, 64)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 2
        '
        'lbl上文字_左_形式
        '
        Me.lbl上文字_左_形式.AutoSize = True
        Me.lbl上文字_左_形式.Location = New System.Drawing.Point(140, 275)
        Me.lbl上文字_左_形式.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_左_形式.Name = "lbl上文字_左_形式"
        Me.lbl上文字_左_形式.Size = New System.Drawing.Size(33, 13)
        Me.lbl上文字_左_形式.TabIndex = 365
        Me.lbl上文字_左_形式.Text = "形式"
        Me.lbl上文字_左_形式.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo上文字_左_形式
        '
        Me.cbo上文字_左_形式.CausesValidation = False
        Me.cbo上文字_左_形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo上文字_左_形式.FormattingEnabled = True
        Me.cbo上文字_左_形式.Location = New System.Drawing.Point(176, 272)
        Me.cbo上文字_左_形式.Name = "cbo上文字_左_形式"
        Me.cbo上文字_左_形式.Size = New System.Drawing.Size(64, 21)
        Me.cbo上文字_左_形式.TabIndex = 16
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(360, 448)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 52
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 364
        Me.lblタイトル.Text = "引出線"
        '
        'lbl上下文字サイズ尺度
        '
        Me.lbl上下文字サイズ尺度.AutoSize = True
        Me.lbl上下文字サイズ尺度.Location = New System.Drawing.Point(350, 99)
        Me.lbl上下文字サイズ尺度.Name = "lbl上下文字サイズ尺度"
        Me.lbl上下文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl上下文字サイズ尺度.TabIndex = 375
        Me.lbl上下文字サイズ尺度.Text = "公差文字サイズ尺度"
        '
        'txt上下文字サイズ尺度
        '
        Me.txt上下文字サイズ尺度.Location = New System.Drawing.Point(472, 96)
        Me.txt上下文字サイズ尺度.Name = "txt上下文字サイズ尺度"
        Me.txt上下文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt上下文字サイズ尺度.TabIndex = 3
        '
        'lbl上文字_左_下付き
        '
        Me.lbl上文字_左_下付き.AutoSize = True
        Me.lbl上文字_左_下付き.Location = New System.Drawing.Point(130, 323)
        Me.lbl上文字_左_下付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_左_下付き.Name = "lbl上文字_左_下付き"
        Me.lbl上文字_左_下付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl上文字_左_下付き.TabIndex = 383
        Me.lbl上文字_左_下付き.Text = "下付き"
        Me.lbl上文字_左_下付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_左_下付き
        '
        Me.txt上文字_左_下付き.Location = New System.Drawing.Point(176, 320)
        Me.txt上文字_左_下付き.Name = "txt上文字_左_下付き"
        Me.txt上文字_左_下付き.Size = New System.Drawing.Size(64, 20)
        Me.txt上文字_左_下付き.TabIndex = 18
        '
        'lbl上文字_中
        '
        Me.lbl上文字_中.AutoSize = True
        Me.lbl上文字_中.Location = New System.Drawing.Point(249, 311)
        Me.lbl上文字_中.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_中.Name = "lbl上文字_中"
        Me.lbl上文字_中.Size = New System.Drawing.Size(20, 13)
        Me.lbl上文字_中.TabIndex = 385
        Me.lbl上文字_中.Text = "中"
        Me.lbl上文字_中.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_中
        '
        Me.txt上文字_中.Location = New System.Drawing.Point(272, 308)
        Me.txt上文字_中.Name = "txt上文字_中"
        Me.txt上文字_中.Size = New System.Drawing.Size(80, 20)
        Me.txt上文字_中.TabIndex = 19
        '
        'lbl上文字_右_下付き
        '
        Me.lbl上文字_右_下付き.AutoSize = True
        Me.lbl上文字_右_下付き.Location = New System.Drawing.Point(362, 323)
        Me.lbl上文字_右_下付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_右_下付き.Name = "lbl上文字_右_下付き"
        Me.lbl上文字_右_下付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl上文字_右_下付き.TabIndex = 391
        Me.lbl上文字_右_下付き.Text = "下付き"
        Me.lbl上文字_右_下付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_右_下付き
        '
        Me.txt上文字_右_下付き.Location = New System.Drawing.Point(408, 320)
        Me.txt上文字_右_下付き.Name = "txt上文字_右_下付き"
        Me.txt上文字_右_下付き.Size = New System.Drawing.Size(64, 20)
        Me.txt上文字_右_下付き.TabIndex = 22
        '
        'lbl上文字_右_上付き
        '
        Me.lbl上文字_右_上付き.AutoSize = True
        Me.lbl上文字_右_上付き.Location = New System.Drawing.Point(362, 299)
        Me.lbl上文字_右_上付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_右_上付き.Name = "lbl上文字_右_上付き"
        Me.lbl上文字_右_上付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl上文字_右_上付き.TabIndex = 389
        Me.lbl上文字_右_上付き.Text = "上付き"
        Me.lbl上文字_右_上付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_右_上付き
        '
        Me.txt上文字_右_上付き.Location = New System.Drawing.Point(408, 296)
        Me.txt上文字_右_上付き.Name = "txt上文字_右_上付き"
        Me.txt上文字_右_上付き.Size = New System.Drawing.Size(64, 20)
        Me.txt上文字_右_上付き.TabIndex = 21
        '
        'lbl上文字_右_形式
        '
        Me.lbl上文字_右_形式.AutoSize = True
        Me.lbl上文字_右_形式.Location = New System.Drawing.Point(372, 275)
        Me.lbl上文字_右_形式.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_右_形式.Name = "lbl上文字_右_形式"
        Me.lbl上文字_右_形式.Size = New System.Drawing.Size(33, 13)
        Me.lbl上文字_右_形式.TabIndex = 388
        Me.lbl上文字_右_形式.Text = "形式"
        Me.lbl上文字_右_形式.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo上文字_右_形式
        '
        Me.cbo上文字_右_形式.CausesValidation = False
        Me.cbo上文字_右_形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo上文字_右_形式.FormattingEnabled = True
        Me.cbo上文字_右_形式.Location = New System.Drawing.Point(408, 272)
        Me.cbo上文字_右_形式.Name = "cbo上文字_右_形式"
        Me.cbo上文字_右_形式.Size = New System.Drawing.Size(64, 21)
        Me.cbo上文字_右_形式.TabIndex = 20
        '
        'lbl上文字_右
        '
        Me.lbl上文字_右.AutoSize = True
        Me.lbl上文字_右.Location = New System.Drawing.Point(481, 311)
        Me.lbl上文字_右.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上文字_右.Name = "lbl上文字_右"
        Me.lbl上文字_右.Size = New System.Drawing.Size(20, 13)
        Me.lbl上文字_右.TabIndex = 393
        Me.lbl上文字_右.Text = "右"
        Me.lbl上文字_右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上文字_右
        '
        Me.txt上文字_右.Location = New System.Drawing.Point(504, 308)
        Me.txt上文字_右.Name = "txt上文字_右"
        Me.txt上文字_右.Size = New System.Drawing.Size(80, 20)
        Me.txt上文字_右.TabIndex = 23
        '
        'lbl下文字_右
        '
        Me.lbl下文字_右.AutoSize = True
        Me.lbl下文字_右.Location = New System.Drawing.Point(481, 399)
        Me.lbl下文字_右.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_右.Name = "lbl下文字_右"
        Me.lbl下文字_右.Size = New System.Drawing.Size(20, 13)
        Me.lbl下文字_右.TabIndex = 411
        Me.lbl下文字_右.Text = "右"
        Me.lbl下文字_右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_右
        '
        Me.txt下文字_右.Location = New System.Drawing.Point(504, 396)
        Me.txt下文字_右.Name = "txt下文字_右"
        Me.txt下文字_右.Size = New System.Drawing.Size(80, 20)
        Me.txt下文字_右.TabIndex = 38
        '
        'lbl下文字_右_下付き
        '
        Me.lbl下文字_右_下付き.AutoSize = True
        Me.lbl下文字_右_下付き.Location = New System.Drawing.Point(362, 411)
        Me.lbl下文字_右_下付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_右_下付き.Name = "lbl下文字_右_下付き"
        Me.lbl下文字_右_下付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl下文字_右_下付き.TabIndex = 409
        Me.lbl下文字_右_下付き.Text = "下付き"
        Me.lbl下文字_右_下付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_右_下付き
        '
        Me.txt下文字_右_下付き.Location = New System.Drawing.Point(408, 408)
        Me.txt下文字_右_下付き.Name = "txt下文字_右_下付き"
        Me.txt下文字_右_下付き.Size = New System.Drawing.Size(64, 20)
        Me.txt下文字_右_下付き.TabIndex = 37
        '
        'lbl下文字_右_上付き
        '
        Me.lbl下文字_右_上付き.AutoSize = True
        Me.lbl下文字_右_上付き.Location = New System.Drawing.Point(362, 387)
        Me.lbl下文字_右_上付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_右_上付き.Name = "lbl下文字_右_上付き"
        Me.lbl下文字_右_上付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl下文字_右_上付き.TabIndex = 407
        Me.lbl下文字_右_上付き.Text = "上付き"
        Me.lbl下文字_右_上付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_右_上付き
        '
        Me.txt下文字_右_上付き.Location = New System.Drawing.Point(408, 384)
        Me.txt下文字_右_上付き.Name = "txt下文字_右_上付き"
        Me.txt下文字_右_上付き.Size = New System.Drawing.Size(64, 20)
        Me.txt下文字_右_上付き.TabIndex = 36
        '
        'lbl下文字_右_形式
        '
        Me.lbl下文字_右_形式.AutoSize = True
        Me.lbl下文字_右_形式.Location = New System.Drawing.Point(372, 363)
        Me.lbl下文字_右_形式.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_右_形式.Name = "lbl下文字_右_形式"
        Me.lbl下文字_右_形式.Size = New System.Drawing.Size(33, 13)
        Me.lbl下文字_右_形式.TabIndex = 406
        Me.lbl下文字_右_形式.Text = "形式"
        Me.lbl下文字_右_形式.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo下文字_右_形式
        '
        Me.cbo下文字_右_形式.CausesValidation = False
        Me.cbo下文字_右_形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo下文字_右_形式.FormattingEnabled = True
        Me.cbo下文字_右_形式.Location = New System.Drawing.Point(408, 360)
        Me.cbo下文字_右_形式.Name = "cbo下文字_右_形式"
        Me.cbo下文字_右_形式.Size = New System.Drawing.Size(64, 21)
        Me.cbo下文字_右_形式.TabIndex = 35
        '
        'lbl下文字_中
        '
        Me.lbl下文字_中.AutoSize = True
        Me.lbl下文字_中.Location = New System.Drawing.Point(249, 399)
        Me.lbl下文字_中.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_中.Name = "lbl下文字_中"
        Me.lbl下文字_中.Size = New System.Drawing.Size(20, 13)
        Me.lbl下文字_中.TabIndex = 403
        Me.lbl下文字_中.Text = "中"
        Me.lbl下文字_中.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_中
        '
        Me.txt下文字_中.Location = New System.Drawing.Point(272, 396)
        Me.txt下文字_中.Name = "txt下文字_中"
        Me.txt下文字_中.Size = New System.Drawing.Size(80, 20)
        Me.txt下文字_中.TabIndex = 34
        '
        'lbl下文字_左_下付き
        '
        Me.lbl下文字_左_下付き.AutoSize = True
        Me.lbl下文字_左_下付き.Location = New System.Drawing.Point(130, 411)
        Me.lbl下文字_左_下付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_左_下付き.Name = "lbl下文字_左_下付き"
        Me.lbl下文字_左_下付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl下文字_左_下付き.TabIndex = 401
        Me.lbl下文字_左_下付き.Text = "下付き"
        Me.lbl下文字_左_下付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_左_下付き
        '
        Me.txt下文字_左_下付き.Location = New System.Drawing.Point(176, 408)
        Me.txt下文字_左_下付き.Name = "txt下文字_左_下付き"
        Me.txt下文字_左_下付き.Size = New System.Drawing.Size(64, 20)
        Me.txt下文字_左_下付き.TabIndex = 33
        '
        'lbl下文字_左
        '
        Me.lbl下文字_左.AutoSize = True
        Me.lbl下文字_左.Location = New System.Drawing.Point(17, 399)
        Me.lbl下文字_左.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_左.Name = "lbl下文字_左"
        Me.lbl下文字_左.Size = New System.Drawing.Size(20, 13)
        Me.lbl下文字_左.TabIndex = 399
        Me.lbl下文字_左.Text = "左"
        Me.lbl下文字_左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_左
        '
        Me.txt下文字_左.Location = New System.Drawing.Point(40, 396)
        Me.txt下文字_左.Name = "txt下文字_左"
        Me.txt下文字_左.Size = New System.Drawing.Size(80, 20)
        Me.txt下文字_左.TabIndex = 30
        '
        'lbl下文字_左_上付き
        '
        Me.lbl下文字_左_上付き.AutoSize = True
        Me.lbl下文字_左_上付き.Location = New System.Drawing.Point(130, 387)
        Me.lbl下文字_左_上付き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_左_上付き.Name = "lbl下文字_左_上付き"
        Me.lbl下文字_左_上付き.Size = New System.Drawing.Size(43, 13)
        Me.lbl下文字_左_上付き.TabIndex = 398
        Me.lbl下文字_左_上付き.Text = "上付き"
        Me.lbl下文字_左_上付き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下文字_左_上付き
        '
        Me.txt下文字_左_上付き.Location = New System.Drawing.Point(176, 384)
        Me.txt下文字_左_上付き.Name = "txt下文字_左_上付き"
        Me.txt下文字_左_上付き.Size = New System.Drawing.Size(64, 20)
        Me.txt下文字_左_上付き.TabIndex = 32
        '
        'lbl下文字_左_形式
        '
        Me.lbl下文字_左_形式.AutoSize = True
        Me.lbl下文字_左_形式.Location = New System.Drawing.Point(140, 363)
        Me.lbl下文字_左_形式.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下文字_左_形式.Name = "lbl下文字_左_形式"
        Me.lbl下文字_左_形式.Size = New System.Drawing.Size(33, 13)
        Me.lbl下文字_左_形式.TabIndex = 397
        Me.lbl下文字_左_形式.Text = "形式"
        Me.lbl下文字_左_形式.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo下文字_左_形式
        '
        Me.cbo下文字_左_形式.CausesValidation = False
        Me.cbo下文字_左_形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo下文字_左_形式.FormattingEnabled = True
        Me.cbo下文字_左_形式.Location = New System.Drawing.Point(176, 360)
        Me.cbo下文字_左_形式.Name = "cbo下文字_左_形式"
        Me.cbo下文字_左_形式.Size = New System.Drawing.Size(64, 21)
        Me.cbo下文字_左_形式.TabIndex = 31
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(42, 67)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 413
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(104, 64)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 1
        '
        'btn基準点4
        '
        Me.btn基準点4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点4.Location = New System.Drawing.Point(272, 192)
        Me.btn基準点4.Name = "btn基準点4"
        Me.btn基準点4.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点4.TabIndex = 48
        Me.btn基準点4.Text = "基準点4"
        Me.btn基準点4.UseVisualStyleBackColor = True
        '
        'btn基準点3
        '
        Me.btn基準点3.Location = New System.Drawing.Point(272, 216)
        Me.btn基準点3.Name = "btn基準点3"
        Me.btn基準点3.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点3.TabIndex = 47
        Me.btn基準点3.Text = "基準点3"
        Me.btn基準点3.UseVisualStyleBackColor = True
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(298, 67)
        Me.lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 418
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(192, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frm引出線
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(609, 489)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(Me.lblサブサンプル)
        Me.Controls.Add(Me.lblサンプル)
        Me.Controls.Add(Me.btn基準点4)
        Me.Controls.Add(Me.btn基準点3)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.lbl下文字_右)
        Me.Controls.Add(Me.txt下文字_右)
        Me.Controls.Add(Me.lbl下文字_右_下付き)
        Me.Controls.Add(Me.txt下文字_右_下付き)
        Me.Controls.Add(Me.lbl下文字_右_上付き)
        Me.Controls.Add(Me.txt下文字_右_上付き)
        Me.Controls.Add(Me.lbl下文字_右_形式)
        Me.Controls.Add(Me.cbo下文字_右_形式)
        Me.Controls.Add(Me.lbl下文字_中)
        Me.Controls.Add(Me.txt下文字_中)
        Me.Controls.Add(Me.lbl下文字_左_下付き)
        Me.Controls.Add(Me.txt下文字_左_下付き)
        Me.Controls.Add(Me.lbl下文字_左)
        Me.Controls.Add(Me.txt下文字_左)
        Me.Controls.Add(Me.lbl下文字_左_上付き)
        Me.Controls.Add(Me.txt下文字_左_上付き)
        Me.Controls.Add(Me.lbl下文字_左_形式)
        Me.Controls.Add(Me.cbo下文字_左_形式)
        Me.Controls.Add(Me.lbl上文字_右)
        Me.Controls.Add(Me.txt上文字_右)
        Me.Controls.Add(Me.lbl上文字_右_下付き)
        Me.Controls.Add(Me.txt上文字_右_下付き)
        Me.Controls.Add(Me.lbl上文字_右_上付き)
        Me.Controls.Add(Me.txt上文字_右_上付き)
        Me.Controls.Add(Me.lbl上文字_右_形式)
        Me.Controls.Add(Me.cbo上文字_右_形式)
        Me.Controls.Add(Me.lbl上文字_中)
        Me.Controls.Add(Me.txt上文字_中)
        Me.Controls.Add(Me.lbl上文字_左_下付き)
        Me.Controls.Add(Me.txt上文字_左_下付き)
        Me.Controls.Add(Me.lbl上下文字サイズ尺度)
        Me.Controls.Add(Me.txt上下文字サイズ尺度)
        Me.Controls.Add(Me.lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.lbl上文字_左)
        Me.Controls.Add(Me.txt上文字_左)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl上文字_左_上付き)
        Me.Controls.Add(Me.txt上文字_左_上付き)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.lbl上文字_左_形式)
        Me.Controls.Add(Me.cbo上文字_左_形式)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm引出線"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_左 As System.Windows.Forms.Label
    Friend WithEvents txt上文字_左 As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl上文字_左_上付き As System.Windows.Forms.Label
    Friend WithEvents txt上文字_左_上付き As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_左_形式 As System.Windows.Forms.Label
    Friend WithEvents cbo上文字_左_形式 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl上下文字サイズ尺度 As System.Windows.Forms.Label
    Friend WithEvents txt上下文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_左_下付き As System.Windows.Forms.Label
    Friend WithEvents txt上文字_左_下付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_中 As System.Windows.Forms.Label
    Friend WithEvents txt上文字_中 As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_右_下付き As System.Windows.Forms.Label
    Friend WithEvents txt上文字_右_下付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_右_上付き As System.Windows.Forms.Label
    Friend WithEvents txt上文字_右_上付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl上文字_右_形式 As System.Windows.Forms.Label
    Friend WithEvents cbo上文字_右_形式 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl上文字_右 As System.Windows.Forms.Label
    Friend WithEvents txt上文字_右 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_右 As System.Windows.Forms.Label
    Friend WithEvents txt下文字_右 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_右_下付き As System.Windows.Forms.Label
    Friend WithEvents txt下文字_右_下付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_右_上付き As System.Windows.Forms.Label
    Friend WithEvents txt下文字_右_上付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_右_形式 As System.Windows.Forms.Label
    Friend WithEvents cbo下文字_右_形式 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl下文字_中 As System.Windows.Forms.Label
    Friend WithEvents txt下文字_中 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_左_下付き As System.Windows.Forms.Label
    Friend WithEvents txt下文字_左_下付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_左 As System.Windows.Forms.Label
    Friend WithEvents txt下文字_左 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_左_上付き As System.Windows.Forms.Label
    Friend WithEvents txt下文字_左_上付き As System.Windows.Forms.TextBox
    Friend WithEvents lbl下文字_左_形式 As System.Windows.Forms.Label
    Friend WithEvents cbo下文字_左_形式 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents btn基準点4 As System.Windows.Forms.Button
    Friend WithEvents btn基準点3 As System.Windows.Forms.Button
    Friend WithEvents lblサンプル As System.Windows.Forms.Label
    Friend WithEvents lblサブサンプル As System.Windows.Forms.Label
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印種類 As System.Windows.Forms.Label
End Class
