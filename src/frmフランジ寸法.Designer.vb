Partial Class frmフランジ寸法
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    '''<summary>
    '''デザイナー サポートに必要なメソッドです。コード エディタで
    '''このメソッドの内容を変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmフランジ寸法))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.btn仕上_内径 = New System.Windows.Forms.Button
        Me.lbl仕上_内径 = New System.Windows.Forms.Label
        Me.txt仕上_内径 = New System.Windows.Forms.TextBox
        Me.btn仕上_外径 = New System.Windows.Forms.Button
        Me.lbl仕上_外径 = New System.Windows.Forms.Label
        Me.txt仕上_外径 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label
        Me.btn寸法_鍔径 = New System.Windows.Forms.Button
        Me.lbl寸法_鍔径 = New System.Windows.Forms.Label
        Me.txt寸法_鍔径 = New System.Windows.Forms.TextBox
        Me.btn寸法_全長 = New System.Windows.Forms.Button
        Me.lbl寸法_全長 = New System.Windows.Forms.Label
        Me.txt寸法_全長 = New System.Windows.Forms.TextBox
        Me.btn寸法_内径 = New System.Windows.Forms.Button
        Me.lbl寸法_内径 = New System.Windows.Forms.Label
        Me.txt寸法_内径 = New System.Windows.Forms.TextBox
        Me.btn寸法_外径 = New System.Windows.Forms.Button
        Me.lbl寸法_外径 = New System.Windows.Forms.Label
        Me.txt寸法_外径 = New System.Windows.Forms.TextBox
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn寸法_二段目内径 = New System.Windows.Forms.Button
        Me.lbl寸法_二段目内径 = New System.Windows.Forms.Label
        Me.txt寸法_二段目内径 = New System.Windows.Forms.TextBox
        Me.btn寸法_一段目長さ = New System.Windows.Forms.Button
        Me.lbl寸法_一段目長さ = New System.Windows.Forms.Label
        Me.txt寸法_一段目長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_ハメ込み長さ = New System.Windows.Forms.Button
        Me.lbl寸法_ハメ込み長さ = New System.Windows.Forms.Label
        Me.txt寸法_ハメ込み長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_鍔長さ = New System.Windows.Forms.Button
        Me.lbl寸法_鍔長さ = New System.Windows.Forms.Label
        Me.txt寸法_鍔長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_中繰り長さ = New System.Windows.Forms.Button
        Me.lbl寸法_中繰り長さ = New System.Windows.Forms.Label
        Me.txt寸法_中繰り長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_中繰り径 = New System.Windows.Forms.Button
        Me.lbl寸法_中繰り径 = New System.Windows.Forms.Label
        Me.txt寸法_中繰り径 = New System.Windows.Forms.TextBox
        Me.btn寸法_二段目長さ = New System.Windows.Forms.Button
        Me.lbl寸法_二段目長さ = New System.Windows.Forms.Label
        Me.txt寸法_二段目長さ = New System.Windows.Forms.TextBox
        Me.btn仕上_右側面 = New System.Windows.Forms.Button
        Me.lbl仕上_右側面 = New System.Windows.Forms.Label
        Me.txt仕上_右側面 = New System.Windows.Forms.TextBox
        Me.btn仕上_左側面 = New System.Windows.Forms.Button
        Me.lbl仕上_左側面 = New System.Windows.Forms.Label
        Me.txt仕上_左側面 = New System.Windows.Forms.TextBox
        Me.btn仕上_中繰り径 = New System.Windows.Forms.Button
        Me.lbl仕上_中繰り径 = New System.Windows.Forms.Label
        Me.txt仕上_中繰り径 = New System.Windows.Forms.TextBox
        Me.btn仕上_二段目内径 = New System.Windows.Forms.Button
        Me.lbl仕上_二段目内径 = New System.Windows.Forms.Label
        Me.txt仕上_二段目内径 = New System.Windows.Forms.TextBox
        Me.btn仕上_鍔径 = New System.Windows.Forms.Button
        Me.lbl仕上_鍔径 = New System.Windows.Forms.Label
        Me.txt仕上_鍔径 = New System.Windows.Forms.TextBox
        Me.btn引出線 = New System.Windows.Forms.Button
        Me.btn面取り寸法 = New System.Windows.Forms.Button
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.btn仕上記号 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(384, 360)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 60
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(376, 56)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル2.TabIndex = 156
        Me.lbl項目タイトル2.Text = "仕上記号"
        '
        'btn仕上_内径
        '
        Me.btn仕上_内径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_内径.Location = New System.Drawing.Point(521, 103)
        Me.btn仕上_内径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_内径.Name = "btn仕上_内径"
        Me.btn仕上_内径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_内径.TabIndex = 38
        Me.btn仕上_内径.Text = "入力"
        Me.btn仕上_内径.UseVisualStyleBackColor = True
        '
        'lbl仕上_内径
        '
        Me.lbl仕上_内径.AutoSize = True
        Me.lbl仕上_内径.Location = New System.Drawing.Point(348, 107)
        Me.lbl仕上_内径.Name = "lbl仕上_内径"
        Me.lbl仕上_内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl仕上_内径.TabIndex = 155
        Me.lbl仕上_内径.Text = "内径"
        Me.lbl仕上_内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_内径
        '
        Me.txt仕上_内径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_内径.Location = New System.Drawing.Point(384, 104)
        Me.txt仕上_内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_内径.Name = "txt仕上_内径"
        Me.txt仕上_内径.ReadOnly = True
        Me.txt仕上_内径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_内径.TabIndex = 37
        '
        'btn仕上_外径
        '
        Me.btn仕上_外径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_外径.Location = New System.Drawing.Point(521, 79)
        Me.btn仕上_外径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_外径.Name = "btn仕上_外径"
        Me.btn仕上_外径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_外径.TabIndex = 36
        Me.btn仕上_外径.Text = "入力"
        Me.btn仕上_外径.UseVisualStyleBackColor = True
        '
        'lbl仕上_外径
        '
        Me.lbl仕上_外径.AutoSize = True
        Me.lbl仕上_外径.Location = New System.Drawing.Point(348, 83)
        Me.lbl仕上_外径.Name = "lbl仕上_外径"
        Me.lbl仕上_外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl仕上_外径.TabIndex = 154
        Me.lbl仕上_外径.Text = "外径"
        Me.lbl仕上_外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_外径
        '
        Me.txt仕上_外径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_外径.Location = New System.Drawing.Point(384, 80)
        Me.txt仕上_外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_外径.Name = "txt仕上_外径"
        Me.txt仕上_外径.ReadOnly = True
        Me.txt仕上_外径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_外径.TabIndex = 35
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(88, 56)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル1.TabIndex = 153
        Me.lbl項目タイトル1.Text = "寸法"
        '
        'btn寸法_鍔径
        '
        Me.btn寸法_鍔径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_鍔径.Location = New System.Drawing.Point(233, 151)
        Me.btn寸法_鍔径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_鍔径.Name = "btn寸法_鍔径"
        Me.btn寸法_鍔径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_鍔径.TabIndex = 7
        Me.btn寸法_鍔径.Text = "入力"
        Me.btn寸法_鍔径.UseVisualStyleBackColor = True
        '
        'lbl寸法_鍔径
        '
        Me.lbl寸法_鍔径.AutoSize = True
        Me.lbl寸法_鍔径.Location = New System.Drawing.Point(60, 155)
        Me.lbl寸法_鍔径.Name = "lbl寸法_鍔径"
        Me.lbl寸法_鍔径.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法_鍔径.TabIndex = 152
        Me.lbl寸法_鍔径.Text = "鍔径"
        Me.lbl寸法_鍔径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_鍔径
        '
        Me.txt寸法_鍔径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_鍔径.Location = New System.Drawing.Point(96, 152)
        Me.txt寸法_鍔径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_鍔径.Name = "txt寸法_鍔径"
        Me.txt寸法_鍔径.ReadOnly = True
        Me.txt寸法_鍔径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_鍔径.TabIndex = 6
        '
        'btn寸法_全長
        '
        Me.btn寸法_全長.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_全長.Location = New System.Drawing.Point(233, 127)
        Me.btn寸法_全長.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_全長.Name = "btn寸法_全長"
        Me.btn寸法_全長.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_全長.TabIndex = 5
        Me.btn寸法_全長.Text = "入力"
        Me.btn寸法_全長.UseVisualStyleBackColor = True
        '
        'lbl寸法_全長
        '
        Me.lbl寸法_全長.AutoSize = True
        Me.lbl寸法_全長.Location = New System.Drawing.Point(60, 131)
        Me.lbl寸法_全長.Name = "lbl寸法_全長"
        Me.lbl寸法_全長.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法_全長.TabIndex = 151
        Me.lbl寸法_全長.Text = "全長"
        Me.lbl寸法_全長.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_全長
        '
        Me.txt寸法_全長.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_全長.Location = New System.Drawing.Point(96, 128)
        Me.txt寸法_全長.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_全長.Name = "txt寸法_全長"
        Me.txt寸法_全長.ReadOnly = True
        Me.txt寸法_全長.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_全長.TabIndex = 4
        '
        'btn寸法_内径
        '
        Me.btn寸法_内径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_内径.Location = New System.Drawing.Point(233, 103)
        Me.btn寸法_内径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_内径.Name = "btn寸法_内径"
        Me.btn寸法_内径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_内径.TabIndex = 3
        Me.btn寸法_内径.Text = "入力"
        Me.btn寸法_内径.UseVisualStyleBackColor = True
        '
        'lbl寸法_内径
        '
        Me.lbl寸法_内径.AutoSize = True
        Me.lbl寸法_内径.Location = New System.Drawing.Point(60, 107)
        Me.lbl寸法_内径.Name = "lbl寸法_内径"
        Me.lbl寸法_内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法_内径.TabIndex = 150
        Me.lbl寸法_内径.Text = "内径"
        Me.lbl寸法_内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_内径
        '
        Me.txt寸法_内径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_内径.Location = New System.Drawing.Point(96, 104)
        Me.txt寸法_内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_内径.Name = "txt寸法_内径"
        Me.txt寸法_内径.ReadOnly = True
        Me.txt寸法_内径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_内径.TabIndex = 2
        '
        'btn寸法_外径
        '
        Me.btn寸法_外径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_外径.Location = New System.Drawing.Point(233, 79)
        Me.btn寸法_外径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_外径.Name = "btn寸法_外径"
        Me.btn寸法_外径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_外径.TabIndex = 1
        Me.btn寸法_外径.Text = "入力"
        Me.btn寸法_外径.UseVisualStyleBackColor = True
        '
        'lbl寸法_外径
        '
        Me.lbl寸法_外径.AutoSize = True
        Me.lbl寸法_外径.Location = New System.Drawing.Point(60, 83)
        Me.lbl寸法_外径.Name = "lbl寸法_外径"
        Me.lbl寸法_外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法_外径.TabIndex = 149
        Me.lbl寸法_外径.Text = "外径"
        Me.lbl寸法_外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_外径
        '
        Me.txt寸法_外径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_外径.Location = New System.Drawing.Point(96, 80)
        Me.txt寸法_外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_外径.Name = "txt寸法_外径"
        Me.txt寸法_外径.ReadOnly = True
        Me.txt寸法_外径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_外径.TabIndex = 0
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(231, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 148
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
        Me.lbl図形名_h.TabIndex = 147
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(132, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 146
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
        Me.lbl番号_h.TabIndex = 145
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(588, 1)
        Me.lblTopLine.TabIndex = 144
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(77, 19)
        Me.lblタイトル.TabIndex = 143
        Me.lblタイトル.Text = "フランジ"
        '
        'btn寸法_二段目内径
        '
        Me.btn寸法_二段目内径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_二段目内径.Location = New System.Drawing.Point(233, 247)
        Me.btn寸法_二段目内径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_二段目内径.Name = "btn寸法_二段目内径"
        Me.btn寸法_二段目内径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_二段目内径.TabIndex = 15
        Me.btn寸法_二段目内径.Text = "入力"
        Me.btn寸法_二段目内径.UseVisualStyleBackColor = True
        '
        'lbl寸法_二段目内径
        '
        Me.lbl寸法_二段目内径.AutoSize = True
        Me.lbl寸法_二段目内径.Location = New System.Drawing.Point(27, 251)
        Me.lbl寸法_二段目内径.Name = "lbl寸法_二段目内径"
        Me.lbl寸法_二段目内径.Size = New System.Drawing.Size(66, 13)
        Me.lbl寸法_二段目内径.TabIndex = 168
        Me.lbl寸法_二段目内径.Text = "2段目内径"
        Me.lbl寸法_二段目内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_二段目内径
        '
        Me.txt寸法_二段目内径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_二段目内径.Location = New System.Drawing.Point(96, 248)
        Me.txt寸法_二段目内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_二段目内径.Name = "txt寸法_二段目内径"
        Me.txt寸法_二段目内径.ReadOnly = True
        Me.txt寸法_二段目内径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_二段目内径.TabIndex = 14
        '
        'btn寸法_一段目長さ
        '
        Me.btn寸法_一段目長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_一段目長さ.Location = New System.Drawing.Point(233, 223)
        Me.btn寸法_一段目長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_一段目長さ.Name = "btn寸法_一段目長さ"
        Me.btn寸法_一段目長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_一段目長さ.TabIndex = 13
        Me.btn寸法_一段目長さ.Text = "入力"
        Me.btn寸法_一段目長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_一段目長さ
        '
        Me.lbl寸法_一段目長さ.AutoSize = True
        Me.lbl寸法_一段目長さ.Location = New System.Drawing.Point(30, 227)
        Me.lbl寸法_一段目長さ.Name = "lbl寸法_一段目長さ"
        Me.lbl寸法_一段目長さ.Size = New System.Drawing.Size(63, 13)
        Me.lbl寸法_一段目長さ.TabIndex = 167
        Me.lbl寸法_一段目長さ.Text = "1段目長さ"
        Me.lbl寸法_一段目長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_一段目長さ
        '
        Me.txt寸法_一段目長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_一段目長さ.Location = New System.Drawing.Point(96, 224)
        Me.txt寸法_一段目長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_一段目長さ.Name = "txt寸法_一段目長さ"
        Me.txt寸法_一段目長さ.ReadOnly = True
        Me.txt寸法_一段目長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_一段目長さ.TabIndex = 12
        '
        'btn寸法_ハメ込み長さ
        '
        Me.btn寸法_ハメ込み長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_ハメ込み長さ.Location = New System.Drawing.Point(233, 199)
        Me.btn寸法_ハメ込み長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_ハメ込み長さ.Name = "btn寸法_ハメ込み長さ"
        Me.btn寸法_ハメ込み長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_ハメ込み長さ.TabIndex = 11
        Me.btn寸法_ハメ込み長さ.Text = "入力"
        Me.btn寸法_ハメ込み長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_ハメ込み長さ
        '
        Me.lbl寸法_ハメ込み長さ.AutoSize = True
        Me.lbl寸法_ハメ込み長さ.Location = New System.Drawing.Point(15, 203)
        Me.lbl寸法_ハメ込み長さ.Name = "lbl寸法_ハメ込み長さ"
        Me.lbl寸法_ハメ込み長さ.Size = New System.Drawing.Size(78, 13)
        Me.lbl寸法_ハメ込み長さ.TabIndex = 166
        Me.lbl寸法_ハメ込み長さ.Text = "ハメ込み長さ"
        Me.lbl寸法_ハメ込み長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_ハメ込み長さ
        '
        Me.txt寸法_ハメ込み長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_ハメ込み長さ.Location = New System.Drawing.Point(96, 200)
        Me.txt寸法_ハメ込み長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_ハメ込み長さ.Name = "txt寸法_ハメ込み長さ"
        Me.txt寸法_ハメ込み長さ.ReadOnly = True
        Me.txt寸法_ハメ込み長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_ハメ込み長さ.TabIndex = 10
        '
        'btn寸法_鍔長さ
        '
        Me.btn寸法_鍔長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_鍔長さ.Location = New System.Drawing.Point(233, 175)
        Me.btn寸法_鍔長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_鍔長さ.Name = "btn寸法_鍔長さ"
        Me.btn寸法_鍔長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_鍔長さ.TabIndex = 9
        Me.btn寸法_鍔長さ.Text = "入力"
        Me.btn寸法_鍔長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_鍔長さ
        '
        Me.lbl寸法_鍔長さ.AutoSize = True
        Me.lbl寸法_鍔長さ.Location = New System.Drawing.Point(50, 179)
        Me.lbl寸法_鍔長さ.Name = "lbl寸法_鍔長さ"
        Me.lbl寸法_鍔長さ.Size = New System.Drawing.Size(43, 13)
        Me.lbl寸法_鍔長さ.TabIndex = 165
        Me.lbl寸法_鍔長さ.Text = "鍔長さ"
        Me.lbl寸法_鍔長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_鍔長さ
        '
        Me.txt寸法_鍔長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_鍔長さ.Location = New System.Drawing.Point(96, 176)
        Me.txt寸法_鍔長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_鍔長さ.Name = "txt寸法_鍔長さ"
        Me.txt寸法_鍔長さ.ReadOnly = True
        Me.txt寸法_鍔長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_鍔長さ.TabIndex = 8
        '
        'btn寸法_中繰り長さ
        '
        Me.btn寸法_中繰り長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_中繰り長さ.Location = New System.Drawing.Point(233, 319)
        Me.btn寸法_中繰り長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_中繰り長さ.Name = "btn寸法_中繰り長さ"
        Me.btn寸法_中繰り長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_中繰り長さ.TabIndex = 21
        Me.btn寸法_中繰り長さ.Text = "入力"
        Me.btn寸法_中繰り長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_中繰り長さ
        '
        Me.lbl寸法_中繰り長さ.AutoSize = True
        Me.lbl寸法_中繰り長さ.Location = New System.Drawing.Point(29, 323)
        Me.lbl寸法_中繰り長さ.Name = "lbl寸法_中繰り長さ"
        Me.lbl寸法_中繰り長さ.Size = New System.Drawing.Size(64, 13)
        Me.lbl寸法_中繰り長さ.TabIndex = 177
        Me.lbl寸法_中繰り長さ.Text = "中繰り長さ"
        Me.lbl寸法_中繰り長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_中繰り長さ
        '
        Me.txt寸法_中繰り長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_中繰り長さ.Location = New System.Drawing.Point(96, 320)
        Me.txt寸法_中繰り長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_中繰り長さ.Name = "txt寸法_中繰り長さ"
        Me.txt寸法_中繰り長さ.ReadOnly = True
        Me.txt寸法_中繰り長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_中繰り長さ.TabIndex = 20
        '
        'btn寸法_中繰り径
        '
        Me.btn寸法_中繰り径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_中繰り径.Location = New System.Drawing.Point(233, 295)
        Me.btn寸法_中繰り径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_中繰り径.Name = "btn寸法_中繰り径"
        Me.btn寸法_中繰り径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_中繰り径.TabIndex = 19
        Me.btn寸法_中繰り径.Text = "入力"
        Me.btn寸法_中繰り径.UseVisualStyleBackColor = True
        '
        'lbl寸法_中繰り径
        '
        Me.lbl寸法_中繰り径.AutoSize = True
        Me.lbl寸法_中繰り径.Location = New System.Drawing.Point(39, 299)
        Me.lbl寸法_中繰り径.Name = "lbl寸法_中繰り径"
        Me.lbl寸法_中繰り径.Size = New System.Drawing.Size(54, 13)
        Me.lbl寸法_中繰り径.TabIndex = 176
        Me.lbl寸法_中繰り径.Text = "中繰り径"
        Me.lbl寸法_中繰り径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_中繰り径
        '
        Me.txt寸法_中繰り径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_中繰り径.Location = New System.Drawing.Point(96, 296)
        Me.txt寸法_中繰り径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_中繰り径.Name = "txt寸法_中繰り径"
        Me.txt寸法_中繰り径.ReadOnly = True
        Me.txt寸法_中繰り径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_中繰り径.TabIndex = 18
        '
        'btn寸法_二段目長さ
        '
        Me.btn寸法_二段目長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_二段目長さ.Location = New System.Drawing.Point(233, 271)
        Me.btn寸法_二段目長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_二段目長さ.Name = "btn寸法_二段目長さ"
        Me.btn寸法_二段目長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_二段目長さ.TabIndex = 17
        Me.btn寸法_二段目長さ.Text = "入力"
        Me.btn寸法_二段目長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_二段目長さ
        '
        Me.lbl寸法_二段目長さ.AutoSize = True
        Me.lbl寸法_二段目長さ.Location = New System.Drawing.Point(30, 275)
        Me.lbl寸法_二段目長さ.Name = "lbl寸法_二段目長さ"
        Me.lbl寸法_二段目長さ.Size = New System.Drawing.Size(63, 13)
        Me.lbl寸法_二段目長さ.TabIndex = 175
        Me.lbl寸法_二段目長さ.Text = "2段目長さ"
        Me.lbl寸法_二段目長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_二段目長さ
        '
        Me.txt寸法_二段目長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_二段目長さ.Location = New System.Drawing.Point(96, 272)
        Me.txt寸法_二段目長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_二段目長さ.Name = "txt寸法_二段目長さ"
        Me.txt寸法_二段目長さ.ReadOnly = True
        Me.txt寸法_二段目長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_二段目長さ.TabIndex = 16
        '
        'btn仕上_右側面
        '
        Me.btn仕上_右側面.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_右側面.Location = New System.Drawing.Point(521, 151)
        Me.btn仕上_右側面.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_右側面.Name = "btn仕上_右側面"
        Me.btn仕上_右側面.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_右側面.TabIndex = 42
        Me.btn仕上_右側面.Text = "入力"
        Me.btn仕上_右側面.UseVisualStyleBackColor = True
        '
        'lbl仕上_右側面
        '
        Me.lbl仕上_右側面.AutoSize = True
        Me.lbl仕上_右側面.Location = New System.Drawing.Point(335, 155)
        Me.lbl仕上_右側面.Name = "lbl仕上_右側面"
        Me.lbl仕上_右側面.Size = New System.Drawing.Size(46, 13)
        Me.lbl仕上_右側面.TabIndex = 183
        Me.lbl仕上_右側面.Text = "右側面"
        Me.lbl仕上_右側面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_右側面
        '
        Me.txt仕上_右側面.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_右側面.Location = New System.Drawing.Point(384, 152)
        Me.txt仕上_右側面.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_右側面.Name = "txt仕上_右側面"
        Me.txt仕上_右側面.ReadOnly = True
        Me.txt仕上_右側面.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_右側面.TabIndex = 41
        '
        'btn仕上_左側面
        '
        Me.btn仕上_左側面.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_左側面.Location = New System.Drawing.Point(521, 127)
        Me.btn仕上_左側面.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_左側面.Name = "btn仕上_左側面"
        Me.btn仕上_左側面.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_左側面.TabIndex = 40
        Me.btn仕上_左側面.Text = "入力"
        Me.btn仕上_左側面.UseVisualStyleBackColor = True
        '
        'lbl仕上_左側面
        '
        Me.lbl仕上_左側面.AutoSize = True
        Me.lbl仕上_左側面.Location = New System.Drawing.Point(335, 131)
        Me.lbl仕上_左側面.Name = "lbl仕上_左側面"
        Me.lbl仕上_左側面.Size = New System.Drawing.Size(46, 13)
        Me.lbl仕上_左側面.TabIndex = 182
        Me.lbl仕上_左側面.Text = "左側面"
        Me.lbl仕上_左側面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_左側面
        '
        Me.txt仕上_左側面.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_左側面.Location = New System.Drawing.Point(384, 128)
        Me.txt仕上_左側面.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_左側面.Name = "txt仕上_左側面"
        Me.txt仕上_左側面.ReadOnly = True
        Me.txt仕上_左側面.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_左側面.TabIndex = 39
        '
        'btn仕上_中繰り径
        '
        Me.btn仕上_中繰り径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_中繰り径.Location = New System.Drawing.Point(521, 223)
        Me.btn仕上_中繰り径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_中繰り径.Name = "btn仕上_中繰り径"
        Me.btn仕上_中繰り径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_中繰り径.TabIndex = 48
        Me.btn仕上_中繰り径.Text = "入力"
        Me.btn仕上_中繰り径.UseVisualStyleBackColor = True
        '
        'lbl仕上_中繰り径
        '
        Me.lbl仕上_中繰り径.AutoSize = True
        Me.lbl仕上_中繰り径.Location = New System.Drawing.Point(327, 227)
        Me.lbl仕上_中繰り径.Name = "lbl仕上_中繰り径"
        Me.lbl仕上_中繰り径.Size = New System.Drawing.Size(54, 13)
        Me.lbl仕上_中繰り径.TabIndex = 192
        Me.lbl仕上_中繰り径.Text = "中繰り径"
        Me.lbl仕上_中繰り径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_中繰り径
        '
        Me.txt仕上_中繰り径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_中繰り径.Location = New System.Drawing.Point(384, 224)
        Me.txt仕上_中繰り径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_中繰り径.Name = "txt仕上_中繰り径"
        Me.txt仕上_中繰り径.ReadOnly = True
        Me.txt仕上_中繰り径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_中繰り径.TabIndex = 47
        '
        'btn仕上_二段目内径
        '
        Me.btn仕上_二段目内径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_二段目内径.Location = New System.Drawing.Point(521, 199)
        Me.btn仕上_二段目内径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_二段目内径.Name = "btn仕上_二段目内径"
        Me.btn仕上_二段目内径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_二段目内径.TabIndex = 46
        Me.btn仕上_二段目内径.Text = "入力"
        Me.btn仕上_二段目内径.UseVisualStyleBackColor = True
        '
        'lbl仕上_二段目内径
        '
        Me.lbl仕上_二段目内径.AutoSize = True
        Me.lbl仕上_二段目内径.Location = New System.Drawing.Point(315, 203)
        Me.lbl仕上_二段目内径.Name = "lbl仕上_二段目内径"
        Me.lbl仕上_二段目内径.Size = New System.Drawing.Size(66, 13)
        Me.lbl仕上_二段目内径.TabIndex = 191
        Me.lbl仕上_二段目内径.Text = "2段目内径"
        Me.lbl仕上_二段目内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_二段目内径
        '
        Me.txt仕上_二段目内径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_二段目内径.Location = New System.Drawing.Point(384, 200)
        Me.txt仕上_二段目内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_二段目内径.Name = "txt仕上_二段目内径"
        Me.txt仕上_二段目内径.ReadOnly = True
        Me.txt仕上_二段目内径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_二段目内径.TabIndex = 45
        '
        'btn仕上_鍔径
        '
        Me.btn仕上_鍔径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_鍔径.Location = New System.Drawing.Point(521, 175)
        Me.btn仕上_鍔径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_鍔径.Name = "btn仕上_鍔径"
        Me.btn仕上_鍔径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_鍔径.TabIndex = 44
        Me.btn仕上_鍔径.Text = "入力"
        Me.btn仕上_鍔径.UseVisualStyleBackColor = True
        '
        'lbl仕上_鍔径
        '
        Me.lbl仕上_鍔径.AutoSize = True
        Me.lbl仕上_鍔径.Location = New System.Drawing.Point(348, 179)
        Me.lbl仕上_鍔径.Name = "lbl仕上_鍔径"
        Me.lbl仕上_鍔径.Size = New System.Drawing.Size(33, 13)
        Me.lbl仕上_鍔径.TabIndex = 186
        Me.lbl仕上_鍔径.Text = "鍔径"
        Me.lbl仕上_鍔径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_鍔径
        '
        Me.txt仕上_鍔径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_鍔径.Location = New System.Drawing.Point(384, 176)
        Me.txt仕上_鍔径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_鍔径.Name = "txt仕上_鍔径"
        Me.txt仕上_鍔径.ReadOnly = True
        Me.txt仕上_鍔径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_鍔径.TabIndex = 43
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(144, 352)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 23
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'btn面取り寸法
        '
        Me.btn面取り寸法.Location = New System.Drawing.Point(216, 352)
        Me.btn面取り寸法.Name = "btn面取り寸法"
        Me.btn面取り寸法.Size = New System.Drawing.Size(80, 25)
        Me.btn面取り寸法.TabIndex = 24
        Me.btn面取り寸法.Text = "面取り寸法"
        Me.btn面取り寸法.UseVisualStyleBackColor = True
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(72, 352)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 22
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn仕上記号
        '
        Me.btn仕上記号.Location = New System.Drawing.Point(384, 256)
        Me.btn仕上記号.Name = "btn仕上記号"
        Me.btn仕上記号.Size = New System.Drawing.Size(72, 25)
        Me.btn仕上記号.TabIndex = 49
        Me.btn仕上記号.Text = "仕上記号"
        Me.btn仕上記号.UseVisualStyleBackColor = True
        '
        'frmフランジ寸法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(588, 401)
        Me.Controls.Add(Me.btn仕上記号)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.btn面取り寸法)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn仕上_中繰り径)
        Me.Controls.Add(Me.lbl仕上_中繰り径)
        Me.Controls.Add(Me.txt仕上_中繰り径)
        Me.Controls.Add(Me.btn仕上_二段目内径)
        Me.Controls.Add(Me.lbl仕上_二段目内径)
        Me.Controls.Add(Me.txt仕上_二段目内径)
        Me.Controls.Add(Me.btn仕上_鍔径)
        Me.Controls.Add(Me.lbl仕上_鍔径)
        Me.Controls.Add(Me.txt仕上_鍔径)
        Me.Controls.Add(Me.btn仕上_右側面)
        Me.Controls.Add(Me.lbl仕上_右側面)
        Me.Controls.Add(Me.txt仕上_右側面)
        Me.Controls.Add(Me.btn仕上_左側面)
        Me.Controls.Add(Me.lbl仕上_左側面)
        Me.Controls.Add(Me.txt仕上_左側面)
        Me.Controls.Add(Me.btn寸法_中繰り長さ)
        Me.Controls.Add(Me.lbl寸法_中繰り長さ)
        Me.Controls.Add(Me.txt寸法_中繰り長さ)
        Me.Controls.Add(Me.btn寸法_中繰り径)
        Me.Controls.Add(Me.lbl寸法_中繰り径)
        Me.Controls.Add(Me.txt寸法_中繰り径)
        Me.Controls.Add(Me.btn寸法_二段目長さ)
        Me.Controls.Add(Me.lbl寸法_二段目長さ)
        Me.Controls.Add(Me.txt寸法_二段目長さ)
        Me.Controls.Add(Me.btn寸法_二段目内径)
        Me.Controls.Add(Me.lbl寸法_二段目内径)
        Me.Controls.Add(Me.txt寸法_二段目内径)
        Me.Controls.Add(Me.btn寸法_一段目長さ)
        Me.Controls.Add(Me.lbl寸法_一段目長さ)
        Me.Controls.Add(Me.txt寸法_一段目長さ)
        Me.Controls.Add(Me.btn寸法_ハメ込み長さ)
        Me.Controls.Add(Me.lbl寸法_ハメ込み長さ)
        Me.Controls.Add(Me.txt寸法_ハメ込み長さ)
        Me.Controls.Add(Me.btn寸法_鍔長さ)
        Me.Controls.Add(Me.lbl寸法_鍔長さ)
        Me.Controls.Add(Me.txt寸法_鍔長さ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.btn仕上_内径)
        Me.Controls.Add(Me.lbl仕上_内径)
        Me.Controls.Add(Me.txt仕上_内径)
        Me.Controls.Add(Me.btn仕上_外径)
        Me.Controls.Add(Me.lbl仕上_外径)
        Me.Controls.Add(Me.txt仕上_外径)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.btn寸法_鍔径)
        Me.Controls.Add(Me.lbl寸法_鍔径)
        Me.Controls.Add(Me.txt寸法_鍔径)
        Me.Controls.Add(Me.btn寸法_全長)
        Me.Controls.Add(Me.lbl寸法_全長)
        Me.Controls.Add(Me.txt寸法_全長)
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
        Me.Name = "frmフランジ寸法"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
