<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmフランジ角処理
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmフランジ角処理))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl2段目左角の大きさ = New System.Windows.Forms.Label
        Me.txt2段目左角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl2段目左角処理 = New System.Windows.Forms.Label
        Me.cbo2段目左角処理 = New System.Windows.Forms.ComboBox
        Me.lbl1段目奥角の大きさ = New System.Windows.Forms.Label
        Me.txt1段目奥角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl1段目奥角処理 = New System.Windows.Forms.Label
        Me.cbo1段目奥角処理 = New System.Windows.Forms.ComboBox
        Me.lbl左内角の大きさ = New System.Windows.Forms.Label
        Me.txt左内角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl左内角処理 = New System.Windows.Forms.Label
        Me.cbo左内角処理 = New System.Windows.Forms.ComboBox
        Me.lbl左外角の大きさ = New System.Windows.Forms.Label
        Me.txt左外角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl左外角処理 = New System.Windows.Forms.Label
        Me.cbo左外角処理 = New System.Windows.Forms.ComboBox
        Me.lbl中繰り奥角の大きさ = New System.Windows.Forms.Label
        Me.txt中繰り奥角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl中繰り奥角処理 = New System.Windows.Forms.Label
        Me.cbo中繰り奥角処理 = New System.Windows.Forms.ComboBox
        Me.lbl2段目右角の大きさ = New System.Windows.Forms.Label
        Me.txt2段目右角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl2段目右角処理 = New System.Windows.Forms.Label
        Me.cbo2段目右角処理 = New System.Windows.Forms.ComboBox
        Me.lbl右内角の大きさ = New System.Windows.Forms.Label
        Me.txt右内角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl右内角処理 = New System.Windows.Forms.Label
        Me.cbo右内角処理 = New System.Windows.Forms.ComboBox
        Me.lbl右外角の大きさ = New System.Windows.Forms.Label
        Me.txt右外角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl右外角処理 = New System.Windows.Forms.Label
        Me.cbo右外角処理 = New System.Windows.Forms.ComboBox
        Me.lbl鍔右外角の大きさ = New System.Windows.Forms.Label
        Me.txt鍔右外角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl鍔右外角処理 = New System.Windows.Forms.Label
        Me.cbo鍔右外角処理 = New System.Windows.Forms.ComboBox
        Me.lbl鍔右内角の大きさ = New System.Windows.Forms.Label
        Me.txt鍔右内角の大きさ = New System.Windows.Forms.TextBox
        Me.lbl鍔右内角処理 = New System.Windows.Forms.Label
        Me.cbo鍔右内角処理 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(328, 288)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 20
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(271, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 281
        Me.lbl図形名.Text = "図形名"
        Me.lbl図形名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図形名_h
        '
        Me.lbl図形名_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl図形名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl図形名_h.Location = New System.Drawing.Point(320, 10)
        Me.lbl図形名_h.Name = "lbl図形名_h"
        Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl図形名_h.TabIndex = 280
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(172, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 279
        Me.lbl番号.Text = "番号"
        Me.lbl番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl番号_h
        '
        Me.lbl番号_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl番号_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl番号_h.Location = New System.Drawing.Point(208, 10)
        Me.lbl番号_h.Name = "lbl番号_h"
        Me.lbl番号_h.Size = New System.Drawing.Size(48, 20)
        Me.lbl番号_h.TabIndex = 278
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(537, 1)
        Me.lblTopLine.TabIndex = 277
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(137, 19)
        Me.lblタイトル.TabIndex = 276
        Me.lblタイトル.Text = "フランジ角処理"
        '
        'lbl2段目左角の大きさ
        '
        Me.lbl2段目左角の大きさ.AutoSize = True
        Me.lbl2段目左角の大きさ.Location = New System.Drawing.Point(157, 259)
        Me.lbl2段目左角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl2段目左角の大きさ.Name = "lbl2段目左角の大きさ"
        Me.lbl2段目左角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl2段目左角の大きさ.TabIndex = 297
        Me.lbl2段目左角の大きさ.Text = "大きさ"
        Me.lbl2段目左角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2段目左角の大きさ
        '
        Me.txt2段目左角の大きさ.Location = New System.Drawing.Point(200, 256)
        Me.txt2段目左角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt2段目左角の大きさ.Name = "txt2段目左角の大きさ"
        Me.txt2段目左角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt2段目左角の大きさ.TabIndex = 13
        '
        'lbl2段目左角処理
        '
        Me.lbl2段目左角処理.AutoSize = True
        Me.lbl2段目左角処理.Location = New System.Drawing.Point(144, 235)
        Me.lbl2段目左角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl2段目左角処理.Name = "lbl2段目左角処理"
        Me.lbl2段目左角処理.Size = New System.Drawing.Size(53, 13)
        Me.lbl2段目左角処理.TabIndex = 296
        Me.lbl2段目左角処理.Text = "2段目左"
        Me.lbl2段目左角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo2段目左角処理
        '
        Me.cbo2段目左角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2段目左角処理.FormattingEnabled = True
        Me.cbo2段目左角処理.Location = New System.Drawing.Point(200, 232)
        Me.cbo2段目左角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo2段目左角処理.Name = "cbo2段目左角処理"
        Me.cbo2段目左角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo2段目左角処理.TabIndex = 12
        '
        'lbl1段目奥角の大きさ
        '
        Me.lbl1段目奥角の大きさ.AutoSize = True
        Me.lbl1段目奥角の大きさ.Location = New System.Drawing.Point(157, 203)
        Me.lbl1段目奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl1段目奥角の大きさ.Name = "lbl1段目奥角の大きさ"
        Me.lbl1段目奥角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl1段目奥角の大きさ.TabIndex = 295
        Me.lbl1段目奥角の大きさ.Text = "大きさ"
        Me.lbl1段目奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1段目奥角の大きさ
        '
        Me.txt1段目奥角の大きさ.Location = New System.Drawing.Point(200, 200)
        Me.txt1段目奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt1段目奥角の大きさ.Name = "txt1段目奥角の大きさ"
        Me.txt1段目奥角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt1段目奥角の大きさ.TabIndex = 11
        '
        'lbl1段目奥角処理
        '
        Me.lbl1段目奥角処理.AutoSize = True
        Me.lbl1段目奥角処理.Location = New System.Drawing.Point(144, 180)
        Me.lbl1段目奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl1段目奥角処理.Name = "lbl1段目奥角処理"
        Me.lbl1段目奥角処理.Size = New System.Drawing.Size(53, 13)
        Me.lbl1段目奥角処理.TabIndex = 294
        Me.lbl1段目奥角処理.Text = "1段目奥"
        Me.lbl1段目奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo1段目奥角処理
        '
        Me.cbo1段目奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1段目奥角処理.FormattingEnabled = True
        Me.cbo1段目奥角処理.Location = New System.Drawing.Point(200, 176)
        Me.cbo1段目奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo1段目奥角処理.Name = "cbo1段目奥角処理"
        Me.cbo1段目奥角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo1段目奥角処理.TabIndex = 10
        '
        'lbl左内角の大きさ
        '
        Me.lbl左内角の大きさ.AutoSize = True
        Me.lbl左内角の大きさ.Location = New System.Drawing.Point(29, 203)
        Me.lbl左内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左内角の大きさ.Name = "lbl左内角の大きさ"
        Me.lbl左内角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左内角の大きさ.TabIndex = 293
        Me.lbl左内角の大きさ.Text = "大きさ"
        Me.lbl左内角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左内角の大きさ
        '
        Me.txt左内角の大きさ.Location = New System.Drawing.Point(72, 200)
        Me.txt左内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左内角の大きさ.Name = "txt左内角の大きさ"
        Me.txt左内角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左内角の大きさ.TabIndex = 9
        '
        'lbl左内角処理
        '
        Me.lbl左内角処理.AutoSize = True
        Me.lbl左内角処理.Location = New System.Drawing.Point(36, 179)
        Me.lbl左内角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左内角処理.Name = "lbl左内角処理"
        Me.lbl左内角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl左内角処理.TabIndex = 292
        Me.lbl左内角処理.Text = "左内"
        Me.lbl左内角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左内角処理
        '
        Me.cbo左内角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左内角処理.FormattingEnabled = True
        Me.cbo左内角処理.Location = New System.Drawing.Point(72, 176)
        Me.cbo左内角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左内角処理.Name = "cbo左内角処理"
        Me.cbo左内角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左内角処理.TabIndex = 8
        '
        'lbl左外角の大きさ
        '
        Me.lbl左外角の大きさ.AutoSize = True
        Me.lbl左外角の大きさ.Location = New System.Drawing.Point(29, 83)
        Me.lbl左外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左外角の大きさ.Name = "lbl左外角の大きさ"
        Me.lbl左外角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左外角の大きさ.TabIndex = 291
        Me.lbl左外角の大きさ.Text = "大きさ"
        Me.lbl左外角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左外角の大きさ
        '
        Me.txt左外角の大きさ.Location = New System.Drawing.Point(72, 80)
        Me.txt左外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左外角の大きさ.Name = "txt左外角の大きさ"
        Me.txt左外角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左外角の大きさ.TabIndex = 1
        '
        'lbl左外角処理
        '
        Me.lbl左外角処理.AutoSize = True
        Me.lbl左外角処理.Location = New System.Drawing.Point(36, 60)
        Me.lbl左外角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左外角処理.Name = "lbl左外角処理"
        Me.lbl左外角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl左外角処理.TabIndex = 290
        Me.lbl左外角処理.Text = "左外"
        Me.lbl左外角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左外角処理
        '
        Me.cbo左外角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左外角処理.FormattingEnabled = True
        Me.cbo左外角処理.Location = New System.Drawing.Point(72, 56)
        Me.cbo左外角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左外角処理.Name = "cbo左外角処理"
        Me.cbo左外角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左外角処理.TabIndex = 0
        '
        'lbl中繰り奥角の大きさ
        '
        Me.lbl中繰り奥角の大きさ.AutoSize = True
        Me.lbl中繰り奥角の大きさ.Location = New System.Drawing.Point(293, 203)
        Me.lbl中繰り奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中繰り奥角の大きさ.Name = "lbl中繰り奥角の大きさ"
        Me.lbl中繰り奥角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl中繰り奥角の大きさ.TabIndex = 313
        Me.lbl中繰り奥角の大きさ.Text = "大きさ"
        Me.lbl中繰り奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中繰り奥角の大きさ
        '
        Me.txt中繰り奥角の大きさ.Location = New System.Drawing.Point(336, 200)
        Me.txt中繰り奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt中繰り奥角の大きさ.Name = "txt中繰り奥角の大きさ"
        Me.txt中繰り奥角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt中繰り奥角の大きさ.TabIndex = 15
        '
        'lbl中繰り奥角処理
        '
        Me.lbl中繰り奥角処理.AutoSize = True
        Me.lbl中繰り奥角処理.Location = New System.Drawing.Point(279, 179)
        Me.lbl中繰り奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中繰り奥角処理.Name = "lbl中繰り奥角処理"
        Me.lbl中繰り奥角処理.Size = New System.Drawing.Size(54, 13)
        Me.lbl中繰り奥角処理.TabIndex = 312
        Me.lbl中繰り奥角処理.Text = "中繰り奥"
        Me.lbl中繰り奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo中繰り奥角処理
        '
        Me.cbo中繰り奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo中繰り奥角処理.FormattingEnabled = True
        Me.cbo中繰り奥角処理.Location = New System.Drawing.Point(336, 176)
        Me.cbo中繰り奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo中繰り奥角処理.Name = "cbo中繰り奥角処理"
        Me.cbo中繰り奥角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo中繰り奥角処理.TabIndex = 14
        '
        'lbl2段目右角の大きさ
        '
        Me.lbl2段目右角の大きさ.AutoSize = True
        Me.lbl2段目右角の大きさ.Location = New System.Drawing.Point(293, 259)
        Me.lbl2段目右角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl2段目右角の大きさ.Name = "lbl2段目右角の大きさ"
        Me.lbl2段目右角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl2段目右角の大きさ.TabIndex = 311
        Me.lbl2段目右角の大きさ.Text = "大きさ"
        Me.lbl2段目右角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2段目右角の大きさ
        '
        Me.txt2段目右角の大きさ.Location = New System.Drawing.Point(336, 256)
        Me.txt2段目右角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt2段目右角の大きさ.Name = "txt2段目右角の大きさ"
        Me.txt2段目右角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt2段目右角の大きさ.TabIndex = 17
        '
        'lbl2段目右角処理
        '
        Me.lbl2段目右角処理.AutoSize = True
        Me.lbl2段目右角処理.Location = New System.Drawing.Point(280, 236)
        Me.lbl2段目右角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl2段目右角処理.Name = "lbl2段目右角処理"
        Me.lbl2段目右角処理.Size = New System.Drawing.Size(53, 13)
        Me.lbl2段目右角処理.TabIndex = 310
        Me.lbl2段目右角処理.Text = "2段目右"
        Me.lbl2段目右角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo2段目右角処理
        '
        Me.cbo2段目右角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2段目右角処理.FormattingEnabled = True
        Me.cbo2段目右角処理.Location = New System.Drawing.Point(336, 232)
        Me.cbo2段目右角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo2段目右角処理.Name = "cbo2段目右角処理"
        Me.cbo2段目右角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo2段目右角処理.TabIndex = 16
        '
        'lbl右内角の大きさ
        '
        Me.lbl右内角の大きさ.AutoSize = True
        Me.lbl右内角の大きさ.Location = New System.Drawing.Point(405, 203)
        Me.lbl右内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右内角の大きさ.Name = "lbl右内角の大きさ"
        Me.lbl右内角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右内角の大きさ.TabIndex = 309
        Me.lbl右内角の大きさ.Text = "大きさ"
        Me.lbl右内角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右内角の大きさ
        '
        Me.txt右内角の大きさ.Location = New System.Drawing.Point(448, 200)
        Me.txt右内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右内角の大きさ.Name = "txt右内角の大きさ"
        Me.txt右内角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右内角の大きさ.TabIndex = 19
        '
        'lbl右内角処理
        '
        Me.lbl右内角処理.AutoSize = True
        Me.lbl右内角処理.Location = New System.Drawing.Point(412, 179)
        Me.lbl右内角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右内角処理.Name = "lbl右内角処理"
        Me.lbl右内角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl右内角処理.TabIndex = 308
        Me.lbl右内角処理.Text = "右内"
        Me.lbl右内角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右内角処理
        '
        Me.cbo右内角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右内角処理.FormattingEnabled = True
        Me.cbo右内角処理.Location = New System.Drawing.Point(448, 176)
        Me.cbo右内角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右内角処理.Name = "cbo右内角処理"
        Me.cbo右内角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右内角処理.TabIndex = 18
        '
        'lbl右外角の大きさ
        '
        Me.lbl右外角の大きさ.AutoSize = True
        Me.lbl右外角の大きさ.Location = New System.Drawing.Point(405, 139)
        Me.lbl右外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右外角の大きさ.Name = "lbl右外角の大きさ"
        Me.lbl右外角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右外角の大きさ.TabIndex = 307
        Me.lbl右外角の大きさ.Text = "大きさ"
        Me.lbl右外角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右外角の大きさ
        '
        Me.txt右外角の大きさ.Location = New System.Drawing.Point(448, 136)
        Me.txt右外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右外角の大きさ.Name = "txt右外角の大きさ"
        Me.txt右外角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右外角の大きさ.TabIndex = 7
        '
        'lbl右外角処理
        '
        Me.lbl右外角処理.AutoSize = True
        Me.lbl右外角処理.Location = New System.Drawing.Point(412, 116)
        Me.lbl右外角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右外角処理.Name = "lbl右外角処理"
        Me.lbl右外角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl右外角処理.TabIndex = 306
        Me.lbl右外角処理.Text = "右外"
        Me.lbl右外角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右外角処理
        '
        Me.cbo右外角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右外角処理.FormattingEnabled = True
        Me.cbo右外角処理.Location = New System.Drawing.Point(448, 112)
        Me.cbo右外角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右外角処理.Name = "cbo右外角処理"
        Me.cbo右外角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右外角処理.TabIndex = 6
        '
        'lbl鍔右外角の大きさ
        '
        Me.lbl鍔右外角の大きさ.AutoSize = True
        Me.lbl鍔右外角の大きさ.Location = New System.Drawing.Point(157, 83)
        Me.lbl鍔右外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl鍔右外角の大きさ.Name = "lbl鍔右外角の大きさ"
        Me.lbl鍔右外角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl鍔右外角の大きさ.TabIndex = 321
        Me.lbl鍔右外角の大きさ.Text = "大きさ"
        Me.lbl鍔右外角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt鍔右外角の大きさ
        '
        Me.txt鍔右外角の大きさ.Location = New System.Drawing.Point(200, 80)
        Me.txt鍔右外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt鍔右外角の大きさ.Name = "txt鍔右外角の大きさ"
        Me.txt鍔右外角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt鍔右外角の大きさ.TabIndex = 3
        '
        'lbl鍔右外角処理
        '
        Me.lbl鍔右外角処理.AutoSize = True
        Me.lbl鍔右外角処理.Location = New System.Drawing.Point(151, 59)
        Me.lbl鍔右外角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl鍔右外角処理.Name = "lbl鍔右外角処理"
        Me.lbl鍔右外角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl鍔右外角処理.TabIndex = 320
        Me.lbl鍔右外角処理.Text = "鍔右外"
        Me.lbl鍔右外角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo鍔右外角処理
        '
        Me.cbo鍔右外角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo鍔右外角処理.FormattingEnabled = True
        Me.cbo鍔右外角処理.Location = New System.Drawing.Point(200, 56)
        Me.cbo鍔右外角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo鍔右外角処理.Name = "cbo鍔右外角処理"
        Me.cbo鍔右外角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo鍔右外角処理.TabIndex = 2
        '
        'lbl鍔右内角の大きさ
        '
        Me.lbl鍔右内角の大きさ.AutoSize = True
        Me.lbl鍔右内角の大きさ.Location = New System.Drawing.Point(157, 139)
        Me.lbl鍔右内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl鍔右内角の大きさ.Name = "lbl鍔右内角の大きさ"
        Me.lbl鍔右内角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl鍔右内角の大きさ.TabIndex = 319
        Me.lbl鍔右内角の大きさ.Text = "大きさ"
        Me.lbl鍔右内角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt鍔右内角の大きさ
        '
        Me.txt鍔右内角の大きさ.Location = New System.Drawing.Point(200, 136)
        Me.txt鍔右内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt鍔右内角の大きさ.Name = "txt鍔右内角の大きさ"
        Me.txt鍔右内角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt鍔右内角の大きさ.TabIndex = 5
        '
        'lbl鍔右内角処理
        '
        Me.lbl鍔右内角処理.AutoSize = True
        Me.lbl鍔右内角処理.Location = New System.Drawing.Point(151, 116)
        Me.lbl鍔右内角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl鍔右内角処理.Name = "lbl鍔右内角処理"
        Me.lbl鍔右内角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl鍔右内角処理.TabIndex = 318
        Me.lbl鍔右内角処理.Text = "鍔右内"
        Me.lbl鍔右内角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo鍔右内角処理
        '
        Me.cbo鍔右内角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo鍔右内角処理.FormattingEnabled = True
        Me.cbo鍔右内角処理.Location = New System.Drawing.Point(200, 112)
        Me.cbo鍔右内角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo鍔右内角処理.Name = "cbo鍔右内角処理"
        Me.cbo鍔右内角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo鍔右内角処理.TabIndex = 4
        '
        'frmフランジ角処理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(537, 329)
        Me.Controls.Add(Me.lbl鍔右外角の大きさ)
        Me.Controls.Add(Me.txt鍔右外角の大きさ)
        Me.Controls.Add(Me.lbl鍔右外角処理)
        Me.Controls.Add(Me.cbo鍔右外角処理)
        Me.Controls.Add(Me.lbl鍔右内角の大きさ)
        Me.Controls.Add(Me.txt鍔右内角の大きさ)
        Me.Controls.Add(Me.lbl鍔右内角処理)
        Me.Controls.Add(Me.cbo鍔右内角処理)
        Me.Controls.Add(Me.lbl中繰り奥角の大きさ)
        Me.Controls.Add(Me.txt中繰り奥角の大きさ)
        Me.Controls.Add(Me.lbl中繰り奥角処理)
        Me.Controls.Add(Me.cbo中繰り奥角処理)
        Me.Controls.Add(Me.lbl2段目右角の大きさ)
        Me.Controls.Add(Me.txt2段目右角の大きさ)
        Me.Controls.Add(Me.lbl2段目右角処理)
        Me.Controls.Add(Me.cbo2段目右角処理)
        Me.Controls.Add(Me.lbl右内角の大きさ)
        Me.Controls.Add(Me.txt右内角の大きさ)
        Me.Controls.Add(Me.lbl右内角処理)
        Me.Controls.Add(Me.cbo右内角処理)
        Me.Controls.Add(Me.lbl右外角の大きさ)
        Me.Controls.Add(Me.txt右外角の大きさ)
        Me.Controls.Add(Me.lbl右外角処理)
        Me.Controls.Add(Me.cbo右外角処理)
        Me.Controls.Add(Me.lbl2段目左角の大きさ)
        Me.Controls.Add(Me.txt2段目左角の大きさ)
        Me.Controls.Add(Me.lbl2段目左角処理)
        Me.Controls.Add(Me.cbo2段目左角処理)
        Me.Controls.Add(Me.lbl1段目奥角の大きさ)
        Me.Controls.Add(Me.txt1段目奥角の大きさ)
        Me.Controls.Add(Me.lbl1段目奥角処理)
        Me.Controls.Add(Me.cbo1段目奥角処理)
        Me.Controls.Add(Me.lbl左内角の大きさ)
        Me.Controls.Add(Me.txt左内角の大きさ)
        Me.Controls.Add(Me.lbl左内角処理)
        Me.Controls.Add(Me.cbo左内角処理)
        Me.Controls.Add(Me.lbl左外角の大きさ)
        Me.Controls.Add(Me.txt左外角の大きさ)
        Me.Controls.Add(Me.lbl左外角処理)
        Me.Controls.Add(Me.cbo左外角処理)
        Me.Controls.Add(Me.btn戻る)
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
        Me.Name = "frmフランジ角処理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl2段目左角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt2段目左角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl2段目左角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo2段目左角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl1段目奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt1段目奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl1段目奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo1段目奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl左内角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左内角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左内角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左内角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl左外角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左外角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左外角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左外角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中繰り奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt中繰り奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl中繰り奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo中繰り奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl2段目右角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt2段目右角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl2段目右角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo2段目右角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl右内角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右内角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右内角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右内角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl右外角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右外角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右外角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右外角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl鍔右外角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt鍔右外角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl鍔右外角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo鍔右外角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl鍔右内角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt鍔右内角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl鍔右内角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo鍔右内角処理 As System.Windows.Forms.ComboBox
End Class
