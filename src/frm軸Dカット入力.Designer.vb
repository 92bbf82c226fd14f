<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm軸Dカット入力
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸Dカット入力))
        Me.chk片側のみ = New System.Windows.Forms.CheckBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl縦幅 = New System.Windows.Forms.Label
        Me.lbl長さ = New System.Windows.Forms.Label
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.lbl底幅 = New System.Windows.Forms.Label
        Me.txt底幅 = New System.Windows.Forms.TextBox
        Me.grp基準方向 = New System.Windows.Forms.GroupBox
        Me.rdo基準方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準方向_1 = New System.Windows.Forms.RadioButton
        Me.lbl軸径番号 = New System.Windows.Forms.Label
        Me.cbo軸径番号 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl縦幅_h = New System.Windows.Forms.Label
        Me.lbl注意 = New System.Windows.Forms.Label
        Me.grp基準方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk片側のみ
        '
        Me.chk片側のみ.Location = New System.Drawing.Point(72, 160)
        Me.chk片側のみ.Name = "chk片側のみ"
        Me.chk片側のみ.Size = New System.Drawing.Size(80, 24)
        Me.chk片側のみ.TabIndex = 2
        Me.chk片側のみ.Text = "片側のみ"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(272, 328)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl縦幅
        '
        Me.lbl縦幅.AutoSize = True
        Me.lbl縦幅.Location = New System.Drawing.Point(156, 265)
        Me.lbl縦幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縦幅.Name = "lbl縦幅"
        Me.lbl縦幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl縦幅.TabIndex = 147
        Me.lbl縦幅.Text = "縦幅"
        Me.lbl縦幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.Location = New System.Drawing.Point(225, 187)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 146
        Me.lbl長さ.Text = "長さ"
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(258, 184)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt長さ.TabIndex = 4
        '
        'lbl底幅
        '
        Me.lbl底幅.AutoSize = True
        Me.lbl底幅.Location = New System.Drawing.Point(36, 187)
        Me.lbl底幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl底幅.Name = "lbl底幅"
        Me.lbl底幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl底幅.TabIndex = 143
        Me.lbl底幅.Text = "底幅"
        Me.lbl底幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt底幅
        '
        Me.txt底幅.Location = New System.Drawing.Point(72, 184)
        Me.txt底幅.Name = "txt底幅"
        Me.txt底幅.Size = New System.Drawing.Size(56, 20)
        Me.txt底幅.TabIndex = 3
        '
        'grp基準方向
        '
        Me.grp基準方向.Controls.Add(Me.rdo基準方向_2)
        Me.grp基準方向.Controls.Add(Me.rdo基準方向_1)
        Me.grp基準方向.Location = New System.Drawing.Point(80, 80)
        Me.grp基準方向.Name = "grp基準方向"
        Me.grp基準方向.Size = New System.Drawing.Size(81, 69)
        Me.grp基準方向.TabIndex = 1
        Me.grp基準方向.TabStop = False
        Me.grp基準方向.Text = "基準方向"
        '
        'rdo基準方向_2
        '
        Me.rdo基準方向_2.AutoSize = True
        Me.rdo基準方向_2.Checked = True
        Me.rdo基準方向_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo基準方向_2.Name = "rdo基準方向_2"
        Me.rdo基準方向_2.Size = New System.Drawing.Size(64, 17)
        Me.rdo基準方向_2.TabIndex = 1
        Me.rdo基準方向_2.TabStop = True
        Me.rdo基準方向_2.Text = "根元側"
        Me.rdo基準方向_2.UseVisualStyleBackColor = True
        '
        'rdo基準方向_1
        '
        Me.rdo基準方向_1.AutoSize = True
        Me.rdo基準方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準方向_1.Name = "rdo基準方向_1"
        Me.rdo基準方向_1.Size = New System.Drawing.Size(64, 17)
        Me.rdo基準方向_1.TabIndex = 0
        Me.rdo基準方向_1.Text = "先端側"
        '
        'lbl軸径番号
        '
        Me.lbl軸径番号.AutoSize = True
        Me.lbl軸径番号.Location = New System.Drawing.Point(26, 51)
        Me.lbl軸径番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl軸径番号.Name = "lbl軸径番号"
        Me.lbl軸径番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl軸径番号.TabIndex = 141
        Me.lbl軸径番号.Text = "軸径番号"
        Me.lbl軸径番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo軸径番号
        '
        Me.cbo軸径番号.CausesValidation = False
        Me.cbo軸径番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo軸径番号.FormattingEnabled = True
        Me.cbo軸径番号.Location = New System.Drawing.Point(88, 48)
        Me.cbo軸径番号.MaxDropDownItems = 20
        Me.cbo軸径番号.Name = "cbo軸径番号"
        Me.cbo軸径番号.Size = New System.Drawing.Size(152, 21)
        Me.cbo軸径番号.TabIndex = 0
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(128, 19)
        Me.lblタイトル.TabIndex = 140
        Me.lblタイトル.Text = "軸Dカット入力"
        '
        'lbl縦幅_h
        '
        Me.lbl縦幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl縦幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl縦幅_h.Location = New System.Drawing.Point(192, 262)
        Me.lbl縦幅_h.Name = "lbl縦幅_h"
        Me.lbl縦幅_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl縦幅_h.TabIndex = 149
        Me.lbl縦幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl注意
        '
        Me.lbl注意.ForeColor = System.Drawing.Color.Red
        Me.lbl注意.Location = New System.Drawing.Point(16, 328)
        Me.lbl注意.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注意.Name = "lbl注意"
        Me.lbl注意.Size = New System.Drawing.Size(248, 13)
        Me.lbl注意.TabIndex = 221
        Me.lbl注意.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm軸Dカット入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(376, 369)
        Me.Controls.Add(Me.lbl注意)
        Me.Controls.Add(Me.lbl縦幅_h)
        Me.Controls.Add(Me.chk片側のみ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl縦幅)
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.lbl底幅)
        Me.Controls.Add(Me.txt底幅)
        Me.Controls.Add(Me.grp基準方向)
        Me.Controls.Add(Me.lbl軸径番号)
        Me.Controls.Add(Me.cbo軸径番号)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm軸Dカット入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準方向.ResumeLayout(False)
        Me.grp基準方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk片側のみ As System.Windows.Forms.CheckBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl縦幅 As System.Windows.Forms.Label
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl底幅 As System.Windows.Forms.Label
    Friend WithEvents txt底幅 As System.Windows.Forms.TextBox
    Friend WithEvents grp基準方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl軸径番号 As System.Windows.Forms.Label
    Friend WithEvents cbo軸径番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl縦幅_h As System.Windows.Forms.Label
    Friend WithEvents lbl注意 As System.Windows.Forms.Label
End Class
