<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm軸寸法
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸寸法))
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn寸法_中繰り長さ = New System.Windows.Forms.Button
        Me.lbl寸法_中繰り長さ = New System.Windows.Forms.Label
        Me.txt寸法_中繰り長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_中繰り径 = New System.Windows.Forms.Button
        Me.lbl寸法_中繰り径 = New System.Windows.Forms.Label
        Me.txt寸法_中繰り径 = New System.Windows.Forms.TextBox
        Me.btn寸法_先端穴長さ = New System.Windows.Forms.Button
        Me.lbl寸法_先端穴長さ = New System.Windows.Forms.Label
        Me.txt寸法_先端穴長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_先端穴径 = New System.Windows.Forms.Button
        Me.lbl寸法_先端穴径 = New System.Windows.Forms.Label
        Me.txt寸法_先端穴径 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label
        Me.btn仕上_中繰り径 = New System.Windows.Forms.Button
        Me.lbl仕上_中繰り径 = New System.Windows.Forms.Label
        Me.txt仕上_中繰り径 = New System.Windows.Forms.TextBox
        Me.btn仕上_先端穴径 = New System.Windows.Forms.Button
        Me.lbl仕上_先端穴径 = New System.Windows.Forms.Label
        Me.txt仕上_先端穴径 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.btn面取り寸法 = New System.Windows.Forms.Button
        Me.btn引出線 = New System.Windows.Forms.Button
        Me.btn仕上記号 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(231, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 94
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
        Me.lbl図形名_h.TabIndex = 93
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(132, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 92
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
        Me.lbl番号_h.TabIndex = 91
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(565, 1)
        Me.lblTopLine.TabIndex = 90
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(29, 19)
        Me.lblタイトル.TabIndex = 89
        Me.lblタイトル.Text = "軸"
        '
        'btn寸法_中繰り長さ
        '
        Me.btn寸法_中繰り長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_中繰り長さ.Location = New System.Drawing.Point(225, 151)
        Me.btn寸法_中繰り長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_中繰り長さ.Name = "btn寸法_中繰り長さ"
        Me.btn寸法_中繰り長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_中繰り長さ.TabIndex = 7
        Me.btn寸法_中繰り長さ.Text = "入力"
        Me.btn寸法_中繰り長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_中繰り長さ
        '
        Me.lbl寸法_中繰り長さ.AutoSize = True
        Me.lbl寸法_中繰り長さ.Location = New System.Drawing.Point(21, 155)
        Me.lbl寸法_中繰り長さ.Name = "lbl寸法_中繰り長さ"
        Me.lbl寸法_中繰り長さ.Size = New System.Drawing.Size(64, 13)
        Me.lbl寸法_中繰り長さ.TabIndex = 116
        Me.lbl寸法_中繰り長さ.Text = "中繰り長さ"
        Me.lbl寸法_中繰り長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_中繰り長さ
        '
        Me.txt寸法_中繰り長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_中繰り長さ.Location = New System.Drawing.Point(88, 152)
        Me.txt寸法_中繰り長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_中繰り長さ.Name = "txt寸法_中繰り長さ"
        Me.txt寸法_中繰り長さ.ReadOnly = True
        Me.txt寸法_中繰り長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_中繰り長さ.TabIndex = 6
        '
        'btn寸法_中繰り径
        '
        Me.btn寸法_中繰り径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_中繰り径.Location = New System.Drawing.Point(225, 127)
        Me.btn寸法_中繰り径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_中繰り径.Name = "btn寸法_中繰り径"
        Me.btn寸法_中繰り径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_中繰り径.TabIndex = 5
        Me.btn寸法_中繰り径.Text = "入力"
        Me.btn寸法_中繰り径.UseVisualStyleBackColor = True
        '
        'lbl寸法_中繰り径
        '
        Me.lbl寸法_中繰り径.AutoSize = True
        Me.lbl寸法_中繰り径.Location = New System.Drawing.Point(31, 131)
        Me.lbl寸法_中繰り径.Name = "lbl寸法_中繰り径"
        Me.lbl寸法_中繰り径.Size = New System.Drawing.Size(54, 13)
        Me.lbl寸法_中繰り径.TabIndex = 115
        Me.lbl寸法_中繰り径.Text = "中繰り径"
        Me.lbl寸法_中繰り径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_中繰り径
        '
        Me.txt寸法_中繰り径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_中繰り径.Location = New System.Drawing.Point(88, 128)
        Me.txt寸法_中繰り径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_中繰り径.Name = "txt寸法_中繰り径"
        Me.txt寸法_中繰り径.ReadOnly = True
        Me.txt寸法_中繰り径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_中繰り径.TabIndex = 4
        '
        'btn寸法_先端穴長さ
        '
        Me.btn寸法_先端穴長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_先端穴長さ.Location = New System.Drawing.Point(225, 103)
        Me.btn寸法_先端穴長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_先端穴長さ.Name = "btn寸法_先端穴長さ"
        Me.btn寸法_先端穴長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_先端穴長さ.TabIndex = 3
        Me.btn寸法_先端穴長さ.Text = "入力"
        Me.btn寸法_先端穴長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_先端穴長さ
        '
        Me.lbl寸法_先端穴長さ.AutoSize = True
        Me.lbl寸法_先端穴長さ.Location = New System.Drawing.Point(16, 107)
        Me.lbl寸法_先端穴長さ.Name = "lbl寸法_先端穴長さ"
        Me.lbl寸法_先端穴長さ.Size = New System.Drawing.Size(69, 13)
        Me.lbl寸法_先端穴長さ.TabIndex = 114
        Me.lbl寸法_先端穴長さ.Text = "先端穴長さ"
        Me.lbl寸法_先端穴長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_先端穴長さ
        '
        Me.txt寸法_先端穴長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_先端穴長さ.Location = New System.Drawing.Point(88, 104)
        Me.txt寸法_先端穴長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_先端穴長さ.Name = "txt寸法_先端穴長さ"
        Me.txt寸法_先端穴長さ.ReadOnly = True
        Me.txt寸法_先端穴長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_先端穴長さ.TabIndex = 2
        '
        'btn寸法_先端穴径
        '
        Me.btn寸法_先端穴径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_先端穴径.Location = New System.Drawing.Point(225, 79)
        Me.btn寸法_先端穴径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_先端穴径.Name = "btn寸法_先端穴径"
        Me.btn寸法_先端穴径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_先端穴径.TabIndex = 1
        Me.btn寸法_先端穴径.Text = "入力"
        Me.btn寸法_先端穴径.UseVisualStyleBackColor = True
        '
        'lbl寸法_先端穴径
        '
        Me.lbl寸法_先端穴径.AutoSize = True
        Me.lbl寸法_先端穴径.Location = New System.Drawing.Point(26, 83)
        Me.lbl寸法_先端穴径.Name = "lbl寸法_先端穴径"
        Me.lbl寸法_先端穴径.Size = New System.Drawing.Size(59, 13)
        Me.lbl寸法_先端穴径.TabIndex = 113
        Me.lbl寸法_先端穴径.Text = "先端穴径"
        Me.lbl寸法_先端穴径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_先端穴径
        '
        Me.txt寸法_先端穴径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_先端穴径.Location = New System.Drawing.Point(88, 80)
        Me.txt寸法_先端穴径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_先端穴径.Name = "txt寸法_先端穴径"
        Me.txt寸法_先端穴径.ReadOnly = True
        Me.txt寸法_先端穴径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_先端穴径.TabIndex = 0
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(80, 56)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル1.TabIndex = 117
        Me.lbl項目タイトル1.Text = "寸法"
        '
        'btn仕上_中繰り径
        '
        Me.btn仕上_中繰り径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_中繰り径.Location = New System.Drawing.Point(497, 103)
        Me.btn仕上_中繰り径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_中繰り径.Name = "btn仕上_中繰り径"
        Me.btn仕上_中繰り径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_中繰り径.TabIndex = 23
        Me.btn仕上_中繰り径.Text = "入力"
        Me.btn仕上_中繰り径.UseVisualStyleBackColor = True
        '
        'lbl仕上_中繰り径
        '
        Me.lbl仕上_中繰り径.AutoSize = True
        Me.lbl仕上_中繰り径.Location = New System.Drawing.Point(303, 107)
        Me.lbl仕上_中繰り径.Name = "lbl仕上_中繰り径"
        Me.lbl仕上_中繰り径.Size = New System.Drawing.Size(54, 13)
        Me.lbl仕上_中繰り径.TabIndex = 128
        Me.lbl仕上_中繰り径.Text = "中繰り径"
        Me.lbl仕上_中繰り径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_中繰り径
        '
        Me.txt仕上_中繰り径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_中繰り径.Location = New System.Drawing.Point(360, 104)
        Me.txt仕上_中繰り径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_中繰り径.Name = "txt仕上_中繰り径"
        Me.txt仕上_中繰り径.ReadOnly = True
        Me.txt仕上_中繰り径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_中繰り径.TabIndex = 22
        '
        'btn仕上_先端穴径
        '
        Me.btn仕上_先端穴径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn仕上_先端穴径.Location = New System.Drawing.Point(497, 79)
        Me.btn仕上_先端穴径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn仕上_先端穴径.Name = "btn仕上_先端穴径"
        Me.btn仕上_先端穴径.Size = New System.Drawing.Size(45, 22)
        Me.btn仕上_先端穴径.TabIndex = 21
        Me.btn仕上_先端穴径.Text = "入力"
        Me.btn仕上_先端穴径.UseVisualStyleBackColor = True
        '
        'lbl仕上_先端穴径
        '
        Me.lbl仕上_先端穴径.AutoSize = True
        Me.lbl仕上_先端穴径.Location = New System.Drawing.Point(298, 83)
        Me.lbl仕上_先端穴径.Name = "lbl仕上_先端穴径"
        Me.lbl仕上_先端穴径.Size = New System.Drawing.Size(59, 13)
        Me.lbl仕上_先端穴径.TabIndex = 126
        Me.lbl仕上_先端穴径.Text = "先端穴径"
        Me.lbl仕上_先端穴径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt仕上_先端穴径
        '
        Me.txt仕上_先端穴径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt仕上_先端穴径.Location = New System.Drawing.Point(360, 80)
        Me.txt仕上_先端穴径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt仕上_先端穴径.Name = "txt仕上_先端穴径"
        Me.txt仕上_先端穴径.ReadOnly = True
        Me.txt仕上_先端穴径.Size = New System.Drawing.Size(137, 20)
        Me.txt仕上_先端穴径.TabIndex = 20
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(352, 56)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル2.TabIndex = 129
        Me.lbl項目タイトル2.Text = "仕上記号"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(360, 192)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 30
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(64, 184)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 8
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn面取り寸法
        '
        Me.btn面取り寸法.Location = New System.Drawing.Point(208, 184)
        Me.btn面取り寸法.Name = "btn面取り寸法"
        Me.btn面取り寸法.Size = New System.Drawing.Size(80, 25)
        Me.btn面取り寸法.TabIndex = 10
        Me.btn面取り寸法.Text = "面取り寸法"
        Me.btn面取り寸法.UseVisualStyleBackColor = True
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(136, 184)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(64, 25)
        Me.btn引出線.TabIndex = 9
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'btn仕上記号
        '
        Me.btn仕上記号.Location = New System.Drawing.Point(360, 136)
        Me.btn仕上記号.Name = "btn仕上記号"
        Me.btn仕上記号.Size = New System.Drawing.Size(72, 25)
        Me.btn仕上記号.TabIndex = 24
        Me.btn仕上記号.Text = "仕上記号"
        Me.btn仕上記号.UseVisualStyleBackColor = True
        '
        'frm軸寸法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(565, 233)
        Me.Controls.Add(Me.btn仕上記号)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.btn面取り寸法)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.btn仕上_中繰り径)
        Me.Controls.Add(Me.lbl仕上_中繰り径)
        Me.Controls.Add(Me.txt仕上_中繰り径)
        Me.Controls.Add(Me.btn仕上_先端穴径)
        Me.Controls.Add(Me.lbl仕上_先端穴径)
        Me.Controls.Add(Me.txt仕上_先端穴径)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.btn寸法_中繰り長さ)
        Me.Controls.Add(Me.lbl寸法_中繰り長さ)
        Me.Controls.Add(Me.txt寸法_中繰り長さ)
        Me.Controls.Add(Me.btn寸法_中繰り径)
        Me.Controls.Add(Me.lbl寸法_中繰り径)
        Me.Controls.Add(Me.txt寸法_中繰り径)
        Me.Controls.Add(Me.btn寸法_先端穴長さ)
        Me.Controls.Add(Me.lbl寸法_先端穴長さ)
        Me.Controls.Add(Me.txt寸法_先端穴長さ)
        Me.Controls.Add(Me.btn寸法_先端穴径)
        Me.Controls.Add(Me.lbl寸法_先端穴径)
        Me.Controls.Add(Me.txt寸法_先端穴径)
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
        Me.Name = "frm軸寸法"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn寸法_中繰り長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_中繰り長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_中繰り長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_中繰り径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_中繰り径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_中繰り径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_先端穴長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_先端穴長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_先端穴長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_先端穴径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_先端穴径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_先端穴径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
    Friend WithEvents btn仕上_中繰り径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_中繰り径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_中繰り径 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_先端穴径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_先端穴径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_先端穴径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn面取り寸法 As System.Windows.Forms.Button
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents btn仕上記号 As System.Windows.Forms.Button
End Class
