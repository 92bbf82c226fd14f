<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDカット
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
        Dim components As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDカット))
        Me.rdo寸法方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo寸法方向_1 = New System.Windows.Forms.RadioButton
        Me.rdo作図向き_2 = New System.Windows.Forms.RadioButton
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.rdo作図向き_1 = New System.Windows.Forms.RadioButton
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl径 = New System.Windows.Forms.Label
        Me.rdo出力方向_1 = New System.Windows.Forms.RadioButton
        Me.txt径 = New System.Windows.Forms.TextBox
        Me.grp寸法方向 = New System.Windows.Forms.GroupBox
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.lbl寸法開始縦余分 = New System.Windows.Forms.Label
        Me.grp作図向き = New System.Windows.Forms.GroupBox
        Me.grp出力方向 = New System.Windows.Forms.GroupBox
        Me.rdo出力方向_2 = New System.Windows.Forms.RadioButton
        Me.chk寸法使用 = New System.Windows.Forms.CheckBox
        Me.txt寸法開始縦余分 = New System.Windows.Forms.TextBox
        Me.chk片側のみ = New System.Windows.Forms.CheckBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl底幅 = New System.Windows.Forms.Label
        Me.txt底幅 = New System.Windows.Forms.TextBox
        Me.lbl長さ = New System.Windows.Forms.Label
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl縦幅 = New System.Windows.Forms.Label
        Me.lbl縦幅_h = New System.Windows.Forms.Label
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp寸法方向.SuspendLayout()
        Me.grp作図向き.SuspendLayout()
        Me.grp出力方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(26, 51)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 391
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(80, 360)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 15
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(160, 360)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 16
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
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
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(144, 176)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 14
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl径
        '
        Me.lbl径.AutoSize = True
        Me.lbl径.Location = New System.Drawing.Point(41, 163)
        Me.lbl径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl径.Name = "lbl径"
        Me.lbl径.Size = New System.Drawing.Size(20, 13)
        Me.lbl径.TabIndex = 387
        Me.lbl径.Text = "径"
        Me.lbl径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'txt径
        '
        Me.txt径.Location = New System.Drawing.Point(64, 160)
        Me.txt径.Name = "txt径"
        Me.txt径.Size = New System.Drawing.Size(56, 20)
        Me.txt径.TabIndex = 10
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
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(280, 68)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 5
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'lbl寸法開始縦余分
        '
        Me.lbl寸法開始縦余分.AutoSize = True
        Me.lbl寸法開始縦余分.Location = New System.Drawing.Point(231, 43)
        Me.lbl寸法開始縦余分.Name = "lbl寸法開始縦余分"
        Me.lbl寸法開始縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法開始縦余分.TabIndex = 384
        Me.lbl寸法開始縦余分.Text = "縦余分"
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
        'chk片側のみ
        '
        Me.chk片側のみ.Location = New System.Drawing.Point(136, 288)
        Me.chk片側のみ.Name = "chk片側のみ"
        Me.chk片側のみ.Size = New System.Drawing.Size(80, 24)
        Me.chk片側のみ.TabIndex = 12
        Me.chk片側のみ.Text = "片側のみ"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(240, 360)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 17
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl底幅
        '
        Me.lbl底幅.AutoSize = True
        Me.lbl底幅.Location = New System.Drawing.Point(24, 323)
        Me.lbl底幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底幅.Name = "lbl底幅"
        Me.lbl底幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl底幅.TabIndex = 382
        Me.lbl底幅.Text = "底幅"
        Me.lbl底幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt底幅
        '
        Me.txt底幅.Location = New System.Drawing.Point(60, 320)
        Me.txt底幅.Name = "txt底幅"
        Me.txt底幅.Size = New System.Drawing.Size(56, 20)
        Me.txt底幅.TabIndex = 11
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.Location = New System.Drawing.Point(231, 163)
        Me.lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 379
        Me.lbl長さ.Text = "長さ"
        Me.lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(264, 160)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt長さ.TabIndex = 13
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(68, 19)
        Me.lblタイトル.TabIndex = 378
        Me.lblタイトル.Text = "Dカット"
        '
        'lbl縦幅
        '
        Me.lbl縦幅.AutoSize = True
        Me.lbl縦幅.Location = New System.Drawing.Point(144, 243)
        Me.lbl縦幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縦幅.Name = "lbl縦幅"
        Me.lbl縦幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl縦幅.TabIndex = 389
        Me.lbl縦幅.Text = "縦幅"
        Me.lbl縦幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl縦幅_h
        '
        Me.lbl縦幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl縦幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl縦幅_h.Location = New System.Drawing.Point(180, 240)
        Me.lbl縦幅_h.Name = "lbl縦幅_h"
        Me.lbl縦幅_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl縦幅_h.TabIndex = 388
        Me.lbl縦幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'frmDカット
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(369, 401)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.lbl縦幅)
        Me.Controls.Add(Me.lbl縦幅_h)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl径)
        Me.Controls.Add(Me.txt径)
        Me.Controls.Add(Me.grp寸法方向)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.lbl寸法開始縦余分)
        Me.Controls.Add(Me.grp作図向き)
        Me.Controls.Add(Me.grp出力方向)
        Me.Controls.Add(Me.chk寸法使用)
        Me.Controls.Add(Me.txt寸法開始縦余分)
        Me.Controls.Add(Me.chk片側のみ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl底幅)
        Me.Controls.Add(Me.txt底幅)
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(components.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDカット"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp寸法方向.ResumeLayout(False)
        Me.grp寸法方向.PerformLayout()
        Me.grp作図向き.ResumeLayout(False)
        Me.grp作図向き.PerformLayout()
        Me.grp出力方向.ResumeLayout(False)
        Me.grp出力方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo寸法方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo寸法方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo作図向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents rdo作図向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl径 As System.Windows.Forms.Label
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt径 As System.Windows.Forms.TextBox
    Friend WithEvents grp寸法方向 As System.Windows.Forms.GroupBox
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents grp作図向き As System.Windows.Forms.GroupBox
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk片側のみ As System.Windows.Forms.CheckBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl底幅 As System.Windows.Forms.Label
    Friend WithEvents txt底幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl縦幅 As System.Windows.Forms.Label
    Friend WithEvents lbl縦幅_h As System.Windows.Forms.Label
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
End Class
