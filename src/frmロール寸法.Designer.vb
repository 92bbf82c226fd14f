Partial Class frmロール寸法
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmロール寸法))
        Me.btn仕上_右開先径 = New System.Windows.Forms.Button()
        Me.lbl仕上_右開先径 = New System.Windows.Forms.Label()
        Me.txt仕上_右開先径 = New System.Windows.Forms.TextBox()
        Me.btn仕上_左開先径 = New System.Windows.Forms.Button()
        Me.lbl仕上_左開先径 = New System.Windows.Forms.Label()
        Me.txt仕上_左開先径 = New System.Windows.Forms.TextBox()
        Me.btn仕上_ゴム巻径 = New System.Windows.Forms.Button()
        Me.lbl仕上_ゴム巻径 = New System.Windows.Forms.Label()
        Me.txt仕上_ゴム巻径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_右開先長さ = New System.Windows.Forms.Button()
        Me.lbl寸法_右開先長さ = New System.Windows.Forms.Label()
        Me.txt寸法_右開先長さ = New System.Windows.Forms.TextBox()
        Me.btn寸法_右開先径 = New System.Windows.Forms.Button()
        Me.lbl寸法_右開先径 = New System.Windows.Forms.Label()
        Me.txt寸法_右開先径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_左開先長さ = New System.Windows.Forms.Button()
        Me.lbl寸法_左開先長さ = New System.Windows.Forms.Label()
        Me.txt寸法_左開先長さ = New System.Windows.Forms.TextBox()
        Me.btn寸法_左開先径 = New System.Windows.Forms.Button()
        Me.lbl寸法_左開先径 = New System.Windows.Forms.Label()
        Me.txt寸法_左開先径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_ゴム巻長さ = New System.Windows.Forms.Button()
        Me.lbl寸法_ゴム巻長さ = New System.Windows.Forms.Label()
        Me.txt寸法_ゴム巻長さ = New System.Windows.Forms.TextBox()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label()
        Me.btn仕上_内径 = New System.Windows.Forms.Button()
        Me.lbl仕上_内径 = New System.Windows.Forms.Label()
        Me.txt仕上_内径 = New System.Windows.Forms.TextBox()
        Me.btn仕上_外径 = New System.Windows.Forms.Button()
        Me.lbl仕上_外径 = New System.Windows.Forms.Label()
        Me.txt仕上_外径 = New System.Windows.Forms.TextBox()
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label()
        Me.btn寸法_ゴム巻径 = New System.Windows.Forms.Button()
        Me.lbl寸法_ゴム巻径 = New System.Windows.Forms.Label()
        Me.txt寸法_ゴム巻径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_長さ = New System.Windows.Forms.Button()
        Me.lbl寸法_長さ = New System.Windows.Forms.Label()
        Me.txt寸法_長さ = New System.Windows.Forms.TextBox()
        Me.btn寸法_内径 = New System.Windows.Forms.Button()
        Me.lbl寸法_内径 = New System.Windows.Forms.Label()
        Me.txt寸法_内径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_外径 = New System.Windows.Forms.Button()
        Me.lbl寸法_外径 = New System.Windows.Forms.Label()
        Me.txt寸法_外径 = New System.Windows.Forms.TextBox()
        Me.lbl図形名 = New System.Windows.Forms.Label()
        Me.lbl図形名_h = New System.Windows.Forms.Label()
        Me.lbl番号 = New System.Windows.Forms.Label()
        Me.lbl番号_h = New System.Windows.Forms.Label()
        Me.lblTopLine = New System.Windows.Forms.Label()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.btn引出線 = New System.Windows.Forms.Button()
        Me.btn面取り寸法 = New System.Windows.Forms.Button()
        Me.btn寸法 = New System.Windows.Forms.Button()
        Me.btn仕上記号 = New System.Windows.Forms.Button()
        Me.btn仕上_左二段目開先径 = New System.Windows.Forms.Button()
        Me.lbl仕上_左二段目開先径 = New System.Windows.Forms.Label()
        Me.txt仕上_左二段目開先径 = New System.Windows.Forms.TextBox()
        Me.btn仕上_右二段目開先径 = New System.Windows.Forms.Button()
        Me.lbl仕上_右二段目開先径 = New System.Windows.Forms.Label()
        Me.txt仕上_右二段目開先径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_左二段目開先長さ = New System.Windows.Forms.Button()
        Me.lbl寸法_左二段目開先長さ = New System.Windows.Forms.Label()
        Me.txt寸法_左二段目開先長さ = New System.Windows.Forms.TextBox()
        Me.btn寸法_左二段目開先径 = New System.Windows.Forms.Button()
        Me.lbl寸法_左二段目開先径 = New System.Windows.Forms.Label()
        Me.txt寸法_左二段目開先径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_右二段目開先長さ = New System.Windows.Forms.Button()
        Me.lbl寸法_右二段目開先長さ = New System.Windows.Forms.Label()
        Me.txt寸法_右二段目開先長さ = New System.Windows.Forms.TextBox()
        Me.btn寸法_右二段目開先径 = New System.Windows.Forms.Button()
        Me.lbl寸法_右二段目開先径 = New System.Windows.Forms.Label()
        Me.txt寸法_右二段目開先径 = New System.Windows.Forms.TextBox()
        Me.btn寸法_ゴム下巻径 = New System.Windows.Forms.Button()
        Me.lbl寸法_ゴム下巻径 = New System.Windows.Forms.Label()
        Me.txt寸法_ゴム下巻径 = New System.Windows.Forms.TextBox()
        Me.btn仕上_ゴム下巻径 = New System.Windows.Forms.Button()
        Me.lbl仕上_ゴム下巻径 = New System.Windows.Forms.Label()
        Me.txt仕上_ゴム下巻径 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btn仕上_右開先径
        '
        Me.btn仕上_右開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_右開先径.Location = New System.Drawing.Point(529, 223)
        Me.btn仕上_右開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_右開先径.Name = "btn仕上_右開先径"
        Me.btn仕上_右開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_右開先径.TabIndex = 53
        Me.btn仕上_右開先径.Text = "入力"
        Me.btn仕上_右開先径.UseVisualStyleBackColor = True
        '
        'lbl仕上_右開先径
        '
        Me.lbl仕上_右開先径.AutoSize = True
        Me.lbl仕上_右開先径.Location = New System.Drawing.Point(330, 227)
        Me.lbl仕上_右開先径.Name = "lbl仕上_右開先径"
        Me.lbl仕上_右開先径.Size = New System.Drawing.Size(59, 13)
        Me.lbl仕上_右開先径.TabIndex = 253
        Me.lbl仕上_右開先径.Text = "右開先径"
        Me.lbl仕上_右開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_右開先径
        '
        Me.txt仕上_右開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_右開先径.Location = New System.Drawing.Point(392, 224)
        Me.txt仕上_右開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_右開先径.Name = "txt仕上_右開先径"
        Me.txt仕上_右開先径.ReadOnly = True
        Me.txt仕上_右開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_右開先径.TabIndex = 52
        '
        'btn仕上_左開先径
        '
        Me.btn仕上_左開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_左開先径.Location = New System.Drawing.Point(529, 175)
        Me.btn仕上_左開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_左開先径.Name = "btn仕上_左開先径"
        Me.btn仕上_左開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_左開先径.TabIndex = 49
        Me.btn仕上_左開先径.Text = "入力"
        Me.btn仕上_左開先径.UseVisualStyleBackColor = True
        '
        'lbl仕上_左開先径
        '
        Me.lbl仕上_左開先径.AutoSize = True
        Me.lbl仕上_左開先径.Location = New System.Drawing.Point(330, 179)
        Me.lbl仕上_左開先径.Name = "lbl仕上_左開先径"
        Me.lbl仕上_左開先径.Size = New System.Drawing.Size(59, 13)
        Me.lbl仕上_左開先径.TabIndex = 252
        Me.lbl仕上_左開先径.Text = "左開先径"
        Me.lbl仕上_左開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_左開先径
        '
        Me.txt仕上_左開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_左開先径.Location = New System.Drawing.Point(392, 176)
        Me.txt仕上_左開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_左開先径.Name = "txt仕上_左開先径"
        Me.txt仕上_左開先径.ReadOnly = True
        Me.txt仕上_左開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_左開先径.TabIndex = 48
        '
        'btn仕上_ゴム巻径
        '
        Me.btn仕上_ゴム巻径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_ゴム巻径.Location = New System.Drawing.Point(529, 79)
        Me.btn仕上_ゴム巻径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_ゴム巻径.Name = "btn仕上_ゴム巻径"
        Me.btn仕上_ゴム巻径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_ゴム巻径.TabIndex = 41
        Me.btn仕上_ゴム巻径.Text = "入力"
        Me.btn仕上_ゴム巻径.UseVisualStyleBackColor = True
        '
        'lbl仕上_ゴム巻径
        '
        Me.lbl仕上_ゴム巻径.Location = New System.Drawing.Point(321, 83)
        Me.lbl仕上_ゴム巻径.Name = "lbl仕上_ゴム巻径"
        Me.lbl仕上_ゴム巻径.Size = New System.Drawing.Size(68, 13)
        Me.lbl仕上_ゴム巻径.TabIndex = 251
        Me.lbl仕上_ゴム巻径.Text = "ゴム上巻径"
        Me.lbl仕上_ゴム巻径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_ゴム巻径
        '
        Me.txt仕上_ゴム巻径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_ゴム巻径.Location = New System.Drawing.Point(392, 80)
        Me.txt仕上_ゴム巻径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_ゴム巻径.Name = "txt仕上_ゴム巻径"
        Me.txt仕上_ゴム巻径.ReadOnly = True
        Me.txt仕上_ゴム巻径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_ゴム巻径.TabIndex = 40
        '
        'btn寸法_右開先長さ
        '
        Me.btn寸法_右開先長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_右開先長さ.Location = New System.Drawing.Point(241, 343)
        Me.btn寸法_右開先長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_右開先長さ.Name = "btn寸法_右開先長さ"
        Me.btn寸法_右開先長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_右開先長さ.TabIndex = 23
        Me.btn寸法_右開先長さ.Text = "入力"
        Me.btn寸法_右開先長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_右開先長さ
        '
        Me.lbl寸法_右開先長さ.AutoSize = True
        Me.lbl寸法_右開先長さ.Location = New System.Drawing.Point(32, 347)
        Me.lbl寸法_右開先長さ.Name = "lbl寸法_右開先長さ"
        Me.lbl寸法_右開先長さ.Size = New System.Drawing.Size(69, 13)
        Me.lbl寸法_右開先長さ.TabIndex = 248
        Me.lbl寸法_右開先長さ.Text = "右開先長さ"
        Me.lbl寸法_右開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_右開先長さ
        '
        Me.txt寸法_右開先長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_右開先長さ.Location = New System.Drawing.Point(104, 344)
        Me.txt寸法_右開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_右開先長さ.Name = "txt寸法_右開先長さ"
        Me.txt寸法_右開先長さ.ReadOnly = True
        Me.txt寸法_右開先長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_右開先長さ.TabIndex = 22
        '
        'btn寸法_右開先径
        '
        Me.btn寸法_右開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_右開先径.Location = New System.Drawing.Point(241, 319)
        Me.btn寸法_右開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_右開先径.Name = "btn寸法_右開先径"
        Me.btn寸法_右開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_右開先径.TabIndex = 21
        Me.btn寸法_右開先径.Text = "入力"
        Me.btn寸法_右開先径.UseVisualStyleBackColor = True
        '
        'lbl寸法_右開先径
        '
        Me.lbl寸法_右開先径.AutoSize = True
        Me.lbl寸法_右開先径.Location = New System.Drawing.Point(42, 323)
        Me.lbl寸法_右開先径.Name = "lbl寸法_右開先径"
        Me.lbl寸法_右開先径.Size = New System.Drawing.Size(59, 13)
        Me.lbl寸法_右開先径.TabIndex = 247
        Me.lbl寸法_右開先径.Text = "右開先径"
        Me.lbl寸法_右開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_右開先径
        '
        Me.txt寸法_右開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_右開先径.Location = New System.Drawing.Point(104, 320)
        Me.txt寸法_右開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_右開先径.Name = "txt寸法_右開先径"
        Me.txt寸法_右開先径.ReadOnly = True
        Me.txt寸法_右開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_右開先径.TabIndex = 20
        '
        'btn寸法_左開先長さ
        '
        Me.btn寸法_左開先長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_左開先長さ.Location = New System.Drawing.Point(241, 247)
        Me.btn寸法_左開先長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_左開先長さ.Name = "btn寸法_左開先長さ"
        Me.btn寸法_左開先長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_左開先長さ.TabIndex = 15
        Me.btn寸法_左開先長さ.Text = "入力"
        Me.btn寸法_左開先長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_左開先長さ
        '
        Me.lbl寸法_左開先長さ.AutoSize = True
        Me.lbl寸法_左開先長さ.Location = New System.Drawing.Point(32, 251)
        Me.lbl寸法_左開先長さ.Name = "lbl寸法_左開先長さ"
        Me.lbl寸法_左開先長さ.Size = New System.Drawing.Size(69, 13)
        Me.lbl寸法_左開先長さ.TabIndex = 246
        Me.lbl寸法_左開先長さ.Text = "左開先長さ"
        Me.lbl寸法_左開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_左開先長さ
        '
        Me.txt寸法_左開先長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_左開先長さ.Location = New System.Drawing.Point(104, 248)
        Me.txt寸法_左開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_左開先長さ.Name = "txt寸法_左開先長さ"
        Me.txt寸法_左開先長さ.ReadOnly = True
        Me.txt寸法_左開先長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_左開先長さ.TabIndex = 14
        '
        'btn寸法_左開先径
        '
        Me.btn寸法_左開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_左開先径.Location = New System.Drawing.Point(241, 223)
        Me.btn寸法_左開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_左開先径.Name = "btn寸法_左開先径"
        Me.btn寸法_左開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_左開先径.TabIndex = 13
        Me.btn寸法_左開先径.Text = "入力"
        Me.btn寸法_左開先径.UseVisualStyleBackColor = True
        '
        'lbl寸法_左開先径
        '
        Me.lbl寸法_左開先径.AutoSize = True
        Me.lbl寸法_左開先径.Location = New System.Drawing.Point(42, 227)
        Me.lbl寸法_左開先径.Name = "lbl寸法_左開先径"
        Me.lbl寸法_左開先径.Size = New System.Drawing.Size(59, 13)
        Me.lbl寸法_左開先径.TabIndex = 245
        Me.lbl寸法_左開先径.Text = "左開先径"
        Me.lbl寸法_左開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_左開先径
        '
        Me.txt寸法_左開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_左開先径.Location = New System.Drawing.Point(104, 224)
        Me.txt寸法_左開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_左開先径.Name = "txt寸法_左開先径"
        Me.txt寸法_左開先径.ReadOnly = True
        Me.txt寸法_左開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_左開先径.TabIndex = 12
        '
        'btn寸法_ゴム巻長さ
        '
        Me.btn寸法_ゴム巻長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_ゴム巻長さ.Location = New System.Drawing.Point(241, 127)
        Me.btn寸法_ゴム巻長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_ゴム巻長さ.Name = "btn寸法_ゴム巻長さ"
        Me.btn寸法_ゴム巻長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_ゴム巻長さ.TabIndex = 5
        Me.btn寸法_ゴム巻長さ.Text = "入力"
        Me.btn寸法_ゴム巻長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_ゴム巻長さ
        '
        Me.lbl寸法_ゴム巻長さ.AutoSize = True
        Me.lbl寸法_ゴム巻長さ.Location = New System.Drawing.Point(36, 131)
        Me.lbl寸法_ゴム巻長さ.Name = "lbl寸法_ゴム巻長さ"
        Me.lbl寸法_ゴム巻長さ.Size = New System.Drawing.Size(65, 13)
        Me.lbl寸法_ゴム巻長さ.TabIndex = 244
        Me.lbl寸法_ゴム巻長さ.Text = "ゴム巻長さ"
        Me.lbl寸法_ゴム巻長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_ゴム巻長さ
        '
        Me.txt寸法_ゴム巻長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_ゴム巻長さ.Location = New System.Drawing.Point(104, 128)
        Me.txt寸法_ゴム巻長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_ゴム巻長さ.Name = "txt寸法_ゴム巻長さ"
        Me.txt寸法_ゴム巻長さ.ReadOnly = True
        Me.txt寸法_ゴム巻長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_ゴム巻長さ.TabIndex = 4
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(392, 416)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 61
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(384, 56)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル2.TabIndex = 243
        Me.lbl項目タイトル2.Text = "仕上記号"
        '
        'btn仕上_内径
        '
        Me.btn仕上_内径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_内径.Location = New System.Drawing.Point(529, 151)
        Me.btn仕上_内径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_内径.Name = "btn仕上_内径"
        Me.btn仕上_内径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_内径.TabIndex = 47
        Me.btn仕上_内径.Text = "入力"
        Me.btn仕上_内径.UseVisualStyleBackColor = True
        '
        'lbl仕上_内径
        '
        Me.lbl仕上_内径.AutoSize = True
        Me.lbl仕上_内径.Location = New System.Drawing.Point(356, 155)
        Me.lbl仕上_内径.Name = "lbl仕上_内径"
        Me.lbl仕上_内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl仕上_内径.TabIndex = 242
        Me.lbl仕上_内径.Text = "内径"
        Me.lbl仕上_内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_内径
        '
        Me.txt仕上_内径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_内径.Location = New System.Drawing.Point(392, 152)
        Me.txt仕上_内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_内径.Name = "txt仕上_内径"
        Me.txt仕上_内径.ReadOnly = True
        Me.txt仕上_内径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_内径.TabIndex = 46
        '
        'btn仕上_外径
        '
        Me.btn仕上_外径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_外径.Location = New System.Drawing.Point(529, 127)
        Me.btn仕上_外径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_外径.Name = "btn仕上_外径"
        Me.btn仕上_外径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_外径.TabIndex = 45
        Me.btn仕上_外径.Text = "入力"
        Me.btn仕上_外径.UseVisualStyleBackColor = True
        '
        'lbl仕上_外径
        '
        Me.lbl仕上_外径.AutoSize = True
        Me.lbl仕上_外径.Location = New System.Drawing.Point(356, 131)
        Me.lbl仕上_外径.Name = "lbl仕上_外径"
        Me.lbl仕上_外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl仕上_外径.TabIndex = 241
        Me.lbl仕上_外径.Text = "外径"
        Me.lbl仕上_外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_外径
        '
        Me.txt仕上_外径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_外径.Location = New System.Drawing.Point(392, 128)
        Me.txt仕上_外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_外径.Name = "txt仕上_外径"
        Me.txt仕上_外径.ReadOnly = True
        Me.txt仕上_外径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_外径.TabIndex = 44
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(96, 56)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル1.TabIndex = 240
        Me.lbl項目タイトル1.Text = "寸法"
        '
        'btn寸法_ゴム巻径
        '
        Me.btn寸法_ゴム巻径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_ゴム巻径.Location = New System.Drawing.Point(241, 79)
        Me.btn寸法_ゴム巻径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_ゴム巻径.Name = "btn寸法_ゴム巻径"
        Me.btn寸法_ゴム巻径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_ゴム巻径.TabIndex = 1
        Me.btn寸法_ゴム巻径.Text = "入力"
        Me.btn寸法_ゴム巻径.UseVisualStyleBackColor = True
        '
        'lbl寸法_ゴム巻径
        '
        Me.lbl寸法_ゴム巻径.Location = New System.Drawing.Point(33, 83)
        Me.lbl寸法_ゴム巻径.Name = "lbl寸法_ゴム巻径"
        Me.lbl寸法_ゴム巻径.Size = New System.Drawing.Size(68, 13)
        Me.lbl寸法_ゴム巻径.TabIndex = 239
        Me.lbl寸法_ゴム巻径.Text = "ゴム上巻径"
        Me.lbl寸法_ゴム巻径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_ゴム巻径
        '
        Me.txt寸法_ゴム巻径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_ゴム巻径.Location = New System.Drawing.Point(104, 80)
        Me.txt寸法_ゴム巻径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_ゴム巻径.Name = "txt寸法_ゴム巻径"
        Me.txt寸法_ゴム巻径.ReadOnly = True
        Me.txt寸法_ゴム巻径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_ゴム巻径.TabIndex = 0
        '
        'btn寸法_長さ
        '
        Me.btn寸法_長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_長さ.Location = New System.Drawing.Point(241, 199)
        Me.btn寸法_長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_長さ.Name = "btn寸法_長さ"
        Me.btn寸法_長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_長さ.TabIndex = 11
        Me.btn寸法_長さ.Text = "入力"
        Me.btn寸法_長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_長さ
        '
        Me.lbl寸法_長さ.AutoSize = True
        Me.lbl寸法_長さ.Location = New System.Drawing.Point(71, 203)
        Me.lbl寸法_長さ.Name = "lbl寸法_長さ"
        Me.lbl寸法_長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl寸法_長さ.TabIndex = 238
        Me.lbl寸法_長さ.Text = "長さ"
        Me.lbl寸法_長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_長さ
        '
        Me.txt寸法_長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_長さ.Location = New System.Drawing.Point(104, 200)
        Me.txt寸法_長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_長さ.Name = "txt寸法_長さ"
        Me.txt寸法_長さ.ReadOnly = True
        Me.txt寸法_長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_長さ.TabIndex = 10
        '
        'btn寸法_内径
        '
        Me.btn寸法_内径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_内径.Location = New System.Drawing.Point(241, 175)
        Me.btn寸法_内径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_内径.Name = "btn寸法_内径"
        Me.btn寸法_内径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_内径.TabIndex = 9
        Me.btn寸法_内径.Text = "入力"
        Me.btn寸法_内径.UseVisualStyleBackColor = True
        '
        'lbl寸法_内径
        '
        Me.lbl寸法_内径.AutoSize = True
        Me.lbl寸法_内径.Location = New System.Drawing.Point(68, 179)
        Me.lbl寸法_内径.Name = "lbl寸法_内径"
        Me.lbl寸法_内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法_内径.TabIndex = 237
        Me.lbl寸法_内径.Text = "内径"
        Me.lbl寸法_内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_内径
        '
        Me.txt寸法_内径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_内径.Location = New System.Drawing.Point(104, 176)
        Me.txt寸法_内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_内径.Name = "txt寸法_内径"
        Me.txt寸法_内径.ReadOnly = True
        Me.txt寸法_内径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_内径.TabIndex = 8
        '
        'btn寸法_外径
        '
        Me.btn寸法_外径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_外径.Location = New System.Drawing.Point(241, 151)
        Me.btn寸法_外径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_外径.Name = "btn寸法_外径"
        Me.btn寸法_外径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_外径.TabIndex = 7
        Me.btn寸法_外径.Text = "入力"
        Me.btn寸法_外径.UseVisualStyleBackColor = True
        '
        'lbl寸法_外径
        '
        Me.lbl寸法_外径.AutoSize = True
        Me.lbl寸法_外径.Location = New System.Drawing.Point(68, 155)
        Me.lbl寸法_外径.Name = "lbl寸法_外径"
        Me.lbl寸法_外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法_外径.TabIndex = 236
        Me.lbl寸法_外径.Text = "外径"
        Me.lbl寸法_外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_外径
        '
        Me.txt寸法_外径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_外径.Location = New System.Drawing.Point(104, 152)
        Me.txt寸法_外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_外径.Name = "txt寸法_外径"
        Me.txt寸法_外径.ReadOnly = True
        Me.txt寸法_外径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_外径.TabIndex = 6
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(231, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 235
        Me.lbl図形名.Text = "図形名"
        Me.lbl図形名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図形名_h
        '
        Me.lbl図形名_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl図形名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl図形名_h.Location = New System.Drawing.Point(280, 10)
        Me.lbl図形名_h.Name = "lbl図形名_h"
        Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl図形名_h.TabIndex = 234
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(132, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 233
        Me.lbl番号.Text = "番号"
        Me.lbl番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl番号_h
        '
        Me.lbl番号_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl番号_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl番号_h.Location = New System.Drawing.Point(168, 10)
        Me.lbl番号_h.Name = "lbl番号_h"
        Me.lbl番号_h.Size = New System.Drawing.Size(48, 20)
        Me.lbl番号_h.TabIndex = 232
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(597, 1)
        Me.lblTopLine.TabIndex = 231
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(64, 19)
        Me.lblタイトル.TabIndex = 230
        Me.lblタイトル.Text = "ロール"
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(152, 424)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 31
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'btn面取り寸法
        '
        Me.btn面取り寸法.Location = New System.Drawing.Point(224, 424)
        Me.btn面取り寸法.Name = "btn面取り寸法"
        Me.btn面取り寸法.Size = New System.Drawing.Size(80, 25)
        Me.btn面取り寸法.TabIndex = 32
        Me.btn面取り寸法.Text = "面取り寸法"
        Me.btn面取り寸法.UseVisualStyleBackColor = True
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(80, 424)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 30
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn仕上記号
        '
        Me.btn仕上記号.Location = New System.Drawing.Point(392, 280)
        Me.btn仕上記号.Name = "btn仕上記号"
        Me.btn仕上記号.Size = New System.Drawing.Size(72, 25)
        Me.btn仕上記号.TabIndex = 60
        Me.btn仕上記号.Text = "仕上記号"
        Me.btn仕上記号.UseVisualStyleBackColor = True
        '
        'btn仕上_左二段目開先径
        '
        Me.btn仕上_左二段目開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_左二段目開先径.Location = New System.Drawing.Point(529, 199)
        Me.btn仕上_左二段目開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_左二段目開先径.Name = "btn仕上_左二段目開先径"
        Me.btn仕上_左二段目開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_左二段目開先径.TabIndex = 51
        Me.btn仕上_左二段目開先径.Text = "入力"
        Me.btn仕上_左二段目開先径.UseVisualStyleBackColor = True
        '
        'lbl仕上_左二段目開先径
        '
        Me.lbl仕上_左二段目開先径.AutoSize = True
        Me.lbl仕上_左二段目開先径.Location = New System.Drawing.Point(317, 203)
        Me.lbl仕上_左二段目開先径.Name = "lbl仕上_左二段目開先径"
        Me.lbl仕上_左二段目開先径.Size = New System.Drawing.Size(72, 13)
        Me.lbl仕上_左二段目開先径.TabIndex = 256
        Me.lbl仕上_左二段目開先径.Text = "左二段目径"
        Me.lbl仕上_左二段目開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_左二段目開先径
        '
        Me.txt仕上_左二段目開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_左二段目開先径.Location = New System.Drawing.Point(392, 200)
        Me.txt仕上_左二段目開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_左二段目開先径.Name = "txt仕上_左二段目開先径"
        Me.txt仕上_左二段目開先径.ReadOnly = True
        Me.txt仕上_左二段目開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_左二段目開先径.TabIndex = 50
        '
        'btn仕上_右二段目開先径
        '
        Me.btn仕上_右二段目開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_右二段目開先径.Location = New System.Drawing.Point(529, 247)
        Me.btn仕上_右二段目開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_右二段目開先径.Name = "btn仕上_右二段目開先径"
        Me.btn仕上_右二段目開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_右二段目開先径.TabIndex = 55
        Me.btn仕上_右二段目開先径.Text = "入力"
        Me.btn仕上_右二段目開先径.UseVisualStyleBackColor = True
        '
        'lbl仕上_右二段目開先径
        '
        Me.lbl仕上_右二段目開先径.AutoSize = True
        Me.lbl仕上_右二段目開先径.Location = New System.Drawing.Point(317, 251)
        Me.lbl仕上_右二段目開先径.Name = "lbl仕上_右二段目開先径"
        Me.lbl仕上_右二段目開先径.Size = New System.Drawing.Size(72, 13)
        Me.lbl仕上_右二段目開先径.TabIndex = 259
        Me.lbl仕上_右二段目開先径.Text = "右二段目径"
        Me.lbl仕上_右二段目開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_右二段目開先径
        '
        Me.txt仕上_右二段目開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_右二段目開先径.Location = New System.Drawing.Point(392, 248)
        Me.txt仕上_右二段目開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_右二段目開先径.Name = "txt仕上_右二段目開先径"
        Me.txt仕上_右二段目開先径.ReadOnly = True
        Me.txt仕上_右二段目開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_右二段目開先径.TabIndex = 54
        '
        'btn寸法_左二段目開先長さ
        '
        Me.btn寸法_左二段目開先長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_左二段目開先長さ.Location = New System.Drawing.Point(241, 295)
        Me.btn寸法_左二段目開先長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_左二段目開先長さ.Name = "btn寸法_左二段目開先長さ"
        Me.btn寸法_左二段目開先長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_左二段目開先長さ.TabIndex = 19
        Me.btn寸法_左二段目開先長さ.Text = "入力"
        Me.btn寸法_左二段目開先長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_左二段目開先長さ
        '
        Me.lbl寸法_左二段目開先長さ.AutoSize = True
        Me.lbl寸法_左二段目開先長さ.Location = New System.Drawing.Point(19, 299)
        Me.lbl寸法_左二段目開先長さ.Name = "lbl寸法_左二段目開先長さ"
        Me.lbl寸法_左二段目開先長さ.Size = New System.Drawing.Size(82, 13)
        Me.lbl寸法_左二段目開先長さ.TabIndex = 265
        Me.lbl寸法_左二段目開先長さ.Text = "左二段目長さ"
        Me.lbl寸法_左二段目開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_左二段目開先長さ
        '
        Me.txt寸法_左二段目開先長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_左二段目開先長さ.Location = New System.Drawing.Point(104, 296)
        Me.txt寸法_左二段目開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_左二段目開先長さ.Name = "txt寸法_左二段目開先長さ"
        Me.txt寸法_左二段目開先長さ.ReadOnly = True
        Me.txt寸法_左二段目開先長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_左二段目開先長さ.TabIndex = 18
        '
        'btn寸法_左二段目開先径
        '
        Me.btn寸法_左二段目開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_左二段目開先径.Location = New System.Drawing.Point(241, 271)
        Me.btn寸法_左二段目開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_左二段目開先径.Name = "btn寸法_左二段目開先径"
        Me.btn寸法_左二段目開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_左二段目開先径.TabIndex = 17
        Me.btn寸法_左二段目開先径.Text = "入力"
        Me.btn寸法_左二段目開先径.UseVisualStyleBackColor = True
        '
        'lbl寸法_左二段目開先径
        '
        Me.lbl寸法_左二段目開先径.AutoSize = True
        Me.lbl寸法_左二段目開先径.Location = New System.Drawing.Point(29, 275)
        Me.lbl寸法_左二段目開先径.Name = "lbl寸法_左二段目開先径"
        Me.lbl寸法_左二段目開先径.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法_左二段目開先径.TabIndex = 264
        Me.lbl寸法_左二段目開先径.Text = "左二段目径"
        Me.lbl寸法_左二段目開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_左二段目開先径
        '
        Me.txt寸法_左二段目開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_左二段目開先径.Location = New System.Drawing.Point(104, 272)
        Me.txt寸法_左二段目開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_左二段目開先径.Name = "txt寸法_左二段目開先径"
        Me.txt寸法_左二段目開先径.ReadOnly = True
        Me.txt寸法_左二段目開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_左二段目開先径.TabIndex = 16
        '
        'btn寸法_右二段目開先長さ
        '
        Me.btn寸法_右二段目開先長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_右二段目開先長さ.Location = New System.Drawing.Point(241, 391)
        Me.btn寸法_右二段目開先長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_右二段目開先長さ.Name = "btn寸法_右二段目開先長さ"
        Me.btn寸法_右二段目開先長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_右二段目開先長さ.TabIndex = 27
        Me.btn寸法_右二段目開先長さ.Text = "入力"
        Me.btn寸法_右二段目開先長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_右二段目開先長さ
        '
        Me.lbl寸法_右二段目開先長さ.AutoSize = True
        Me.lbl寸法_右二段目開先長さ.Location = New System.Drawing.Point(19, 395)
        Me.lbl寸法_右二段目開先長さ.Name = "lbl寸法_右二段目開先長さ"
        Me.lbl寸法_右二段目開先長さ.Size = New System.Drawing.Size(82, 13)
        Me.lbl寸法_右二段目開先長さ.TabIndex = 271
        Me.lbl寸法_右二段目開先長さ.Text = "右二段目長さ"
        Me.lbl寸法_右二段目開先長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_右二段目開先長さ
        '
        Me.txt寸法_右二段目開先長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_右二段目開先長さ.Location = New System.Drawing.Point(104, 392)
        Me.txt寸法_右二段目開先長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_右二段目開先長さ.Name = "txt寸法_右二段目開先長さ"
        Me.txt寸法_右二段目開先長さ.ReadOnly = True
        Me.txt寸法_右二段目開先長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_右二段目開先長さ.TabIndex = 26
        '
        'btn寸法_右二段目開先径
        '
        Me.btn寸法_右二段目開先径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_右二段目開先径.Location = New System.Drawing.Point(241, 367)
        Me.btn寸法_右二段目開先径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_右二段目開先径.Name = "btn寸法_右二段目開先径"
        Me.btn寸法_右二段目開先径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_右二段目開先径.TabIndex = 25
        Me.btn寸法_右二段目開先径.Text = "入力"
        Me.btn寸法_右二段目開先径.UseVisualStyleBackColor = True
        '
        'lbl寸法_右二段目開先径
        '
        Me.lbl寸法_右二段目開先径.AutoSize = True
        Me.lbl寸法_右二段目開先径.Location = New System.Drawing.Point(29, 371)
        Me.lbl寸法_右二段目開先径.Name = "lbl寸法_右二段目開先径"
        Me.lbl寸法_右二段目開先径.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法_右二段目開先径.TabIndex = 270
        Me.lbl寸法_右二段目開先径.Text = "右二段目径"
        Me.lbl寸法_右二段目開先径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_右二段目開先径
        '
        Me.txt寸法_右二段目開先径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_右二段目開先径.Location = New System.Drawing.Point(104, 368)
        Me.txt寸法_右二段目開先径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_右二段目開先径.Name = "txt寸法_右二段目開先径"
        Me.txt寸法_右二段目開先径.ReadOnly = True
        Me.txt寸法_右二段目開先径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_右二段目開先径.TabIndex = 24
        '
        'btn寸法_ゴム下巻径
        '
        Me.btn寸法_ゴム下巻径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_ゴム下巻径.Location = New System.Drawing.Point(241, 103)
        Me.btn寸法_ゴム下巻径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_ゴム下巻径.Name = "btn寸法_ゴム下巻径"
        Me.btn寸法_ゴム下巻径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_ゴム下巻径.TabIndex = 3
        Me.btn寸法_ゴム下巻径.Text = "入力"
        Me.btn寸法_ゴム下巻径.UseVisualStyleBackColor = True
        '
        'lbl寸法_ゴム下巻径
        '
        Me.lbl寸法_ゴム下巻径.AutoSize = True
        Me.lbl寸法_ゴム下巻径.Location = New System.Drawing.Point(33, 107)
        Me.lbl寸法_ゴム下巻径.Name = "lbl寸法_ゴム下巻径"
        Me.lbl寸法_ゴム下巻径.Size = New System.Drawing.Size(68, 13)
        Me.lbl寸法_ゴム下巻径.TabIndex = 274
        Me.lbl寸法_ゴム下巻径.Text = "ゴム下巻径"
        Me.lbl寸法_ゴム下巻径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_ゴム下巻径
        '
        Me.txt寸法_ゴム下巻径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_ゴム下巻径.Location = New System.Drawing.Point(104, 104)
        Me.txt寸法_ゴム下巻径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_ゴム下巻径.Name = "txt寸法_ゴム下巻径"
        Me.txt寸法_ゴム下巻径.ReadOnly = True
        Me.txt寸法_ゴム下巻径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_ゴム下巻径.TabIndex = 2
        '
        'btn仕上_ゴム下巻径
        '
        Me.btn仕上_ゴム下巻径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_ゴム下巻径.Location = New System.Drawing.Point(529, 103)
        Me.btn仕上_ゴム下巻径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_ゴム下巻径.Name = "btn仕上_ゴム下巻径"
        Me.btn仕上_ゴム下巻径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_ゴム下巻径.TabIndex = 43
        Me.btn仕上_ゴム下巻径.Text = "入力"
        Me.btn仕上_ゴム下巻径.UseVisualStyleBackColor = True
        '
        'lbl仕上_ゴム下巻径
        '
        Me.lbl仕上_ゴム下巻径.AutoSize = True
        Me.lbl仕上_ゴム下巻径.Location = New System.Drawing.Point(321, 107)
        Me.lbl仕上_ゴム下巻径.Name = "lbl仕上_ゴム下巻径"
        Me.lbl仕上_ゴム下巻径.Size = New System.Drawing.Size(68, 13)
        Me.lbl仕上_ゴム下巻径.TabIndex = 277
        Me.lbl仕上_ゴム下巻径.Text = "ゴム下巻径"
        Me.lbl仕上_ゴム下巻径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_ゴム下巻径
        '
        Me.txt仕上_ゴム下巻径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_ゴム下巻径.Location = New System.Drawing.Point(392, 104)
        Me.txt仕上_ゴム下巻径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_ゴム下巻径.Name = "txt仕上_ゴム下巻径"
        Me.txt仕上_ゴム下巻径.ReadOnly = True
        Me.txt仕上_ゴム下巻径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_ゴム下巻径.TabIndex = 42
        '
        'frmロール寸法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(597, 465)
        Me.Controls.Add(Me.btn仕上_ゴム下巻径)
        Me.Controls.Add(Me.lbl仕上_ゴム下巻径)
        Me.Controls.Add(Me.txt仕上_ゴム下巻径)
        Me.Controls.Add(Me.btn寸法_ゴム下巻径)
        Me.Controls.Add(Me.lbl寸法_ゴム下巻径)
        Me.Controls.Add(Me.txt寸法_ゴム下巻径)
        Me.Controls.Add(Me.btn寸法_右二段目開先長さ)
        Me.Controls.Add(Me.lbl寸法_右二段目開先長さ)
        Me.Controls.Add(Me.txt寸法_右二段目開先長さ)
        Me.Controls.Add(Me.btn寸法_右二段目開先径)
        Me.Controls.Add(Me.lbl寸法_右二段目開先径)
        Me.Controls.Add(Me.txt寸法_右二段目開先径)
        Me.Controls.Add(Me.btn寸法_左二段目開先長さ)
        Me.Controls.Add(Me.lbl寸法_左二段目開先長さ)
        Me.Controls.Add(Me.txt寸法_左二段目開先長さ)
        Me.Controls.Add(Me.btn寸法_左二段目開先径)
        Me.Controls.Add(Me.lbl寸法_左二段目開先径)
        Me.Controls.Add(Me.txt寸法_左二段目開先径)
        Me.Controls.Add(Me.btn仕上_右二段目開先径)
        Me.Controls.Add(Me.lbl仕上_右二段目開先径)
        Me.Controls.Add(Me.txt仕上_右二段目開先径)
        Me.Controls.Add(Me.btn仕上_左二段目開先径)
        Me.Controls.Add(Me.lbl仕上_左二段目開先径)
        Me.Controls.Add(Me.txt仕上_左二段目開先径)
        Me.Controls.Add(Me.btn仕上記号)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.btn面取り寸法)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn仕上_右開先径)
        Me.Controls.Add(Me.lbl仕上_右開先径)
        Me.Controls.Add(Me.txt仕上_右開先径)
        Me.Controls.Add(Me.btn仕上_左開先径)
        Me.Controls.Add(Me.lbl仕上_左開先径)
        Me.Controls.Add(Me.txt仕上_左開先径)
        Me.Controls.Add(Me.btn仕上_ゴム巻径)
        Me.Controls.Add(Me.lbl仕上_ゴム巻径)
        Me.Controls.Add(Me.txt仕上_ゴム巻径)
        Me.Controls.Add(Me.btn寸法_右開先長さ)
        Me.Controls.Add(Me.lbl寸法_右開先長さ)
        Me.Controls.Add(Me.txt寸法_右開先長さ)
        Me.Controls.Add(Me.btn寸法_右開先径)
        Me.Controls.Add(Me.lbl寸法_右開先径)
        Me.Controls.Add(Me.txt寸法_右開先径)
        Me.Controls.Add(Me.btn寸法_左開先長さ)
        Me.Controls.Add(Me.lbl寸法_左開先長さ)
        Me.Controls.Add(Me.txt寸法_左開先長さ)
        Me.Controls.Add(Me.btn寸法_左開先径)
        Me.Controls.Add(Me.lbl寸法_左開先径)
        Me.Controls.Add(Me.txt寸法_左開先径)
        Me.Controls.Add(Me.btn寸法_ゴム巻長さ)
        Me.Controls.Add(Me.lbl寸法_ゴム巻長さ)
        Me.Controls.Add(Me.txt寸法_ゴム巻長さ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.btn仕上_内径)
        Me.Controls.Add(Me.lbl仕上_内径)
        Me.Controls.Add(Me.txt仕上_内径)
        Me.Controls.Add(Me.btn仕上_外径)
        Me.Controls.Add(Me.lbl仕上_外径)
        Me.Controls.Add(Me.txt仕上_外径)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.btn寸法_ゴム巻径)
        Me.Controls.Add(Me.lbl寸法_ゴム巻径)
        Me.Controls.Add(Me.txt寸法_ゴム巻径)
        Me.Controls.Add(Me.btn寸法_長さ)
        Me.Controls.Add(Me.lbl寸法_長さ)
        Me.Controls.Add(Me.txt寸法_長さ)
        Me.Controls.Add(Me.btn寸法_内径)
        Me.Controls.Add(Me.lbl寸法_内径)
        Me.Controls.Add(Me.txt寸法_内径)
        Me.Controls.Add(Me.btn寸法_外径)
        Me.Controls.Add(Me.lbl寸法_外径)
        Me.Controls.Add(Me.txt寸法_外径)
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
        Me.Name = "frmロール寸法"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
