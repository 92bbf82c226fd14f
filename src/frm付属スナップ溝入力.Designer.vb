<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm付属スナップ溝入力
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm付属スナップ溝入力))
        Me.rdo基準方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準方向_1 = New System.Windows.Forms.RadioButton
        Me.lbl呼び_h = New System.Windows.Forms.Label
        Me.chkベアリング出力 = New System.Windows.Forms.CheckBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl呼び = New System.Windows.Forms.Label
        Me.chkスナップリング出力 = New System.Windows.Forms.CheckBox
        Me.lbl距離 = New System.Windows.Forms.Label
        Me.txt距離 = New System.Windows.Forms.TextBox
        Me.grp基準方向 = New System.Windows.Forms.GroupBox
        Me.lbl軸径番号 = New System.Windows.Forms.Label
        Me.cbo軸径番号 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl上数値 = New System.Windows.Forms.Label
        Me.lbl下数値 = New System.Windows.Forms.Label
        Me.lbl公差 = New System.Windows.Forms.Label
        Me.txt上数値 = New System.Windows.Forms.TextBox
        Me.txt下数値 = New System.Windows.Forms.TextBox
        Me.cbo公差 = New System.Windows.Forms.ComboBox
        Me.lbl項目タイトル = New System.Windows.Forms.Label
        Me.btn候補検索 = New System.Windows.Forms.Button
        Me.lbl外径_h = New System.Windows.Forms.Label
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.lbl内径_h = New System.Windows.Forms.Label
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.lbl長さ_h = New System.Windows.Forms.Label
        Me.lbl長さ = New System.Windows.Forms.Label
        Me.lbl注意 = New System.Windows.Forms.Label
        Me.grp基準方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdo基準方向_2
        '
        Me.rdo基準方向_2.AutoSize = True
        Me.rdo基準方向_2.Checked = True
        Me.rdo基準方向_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo基準方向_2.Name = "rdo基準方向_2"
        Me.rdo基準方向_2.Size = New System.Drawing.Size(64, 17)
        Me.rdo基準方向_2.TabIndex = 3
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
        Me.rdo基準方向_1.TabIndex = 2
        Me.rdo基準方向_1.Text = "先端側"
        '
        'lbl呼び_h
        '
        Me.lbl呼び_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl呼び_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl呼び_h.Location = New System.Drawing.Point(328, 136)
        Me.lbl呼び_h.Name = "lbl呼び_h"
        Me.lbl呼び_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl呼び_h.TabIndex = 163
        Me.lbl呼び_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkベアリング出力
        '
        Me.chkベアリング出力.Location = New System.Drawing.Point(312, 48)
        Me.chkベアリング出力.Name = "chkベアリング出力"
        Me.chkベアリング出力.Size = New System.Drawing.Size(112, 24)
        Me.chkベアリング出力.TabIndex = 9
        Me.chkベアリング出力.Text = "ベアリング出力"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(296, 240)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 12
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl呼び
        '
        Me.lbl呼び.AutoSize = True
        Me.lbl呼び.Location = New System.Drawing.Point(292, 139)
        Me.lbl呼び.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl呼び.Name = "lbl呼び"
        Me.lbl呼び.Size = New System.Drawing.Size(33, 13)
        Me.lbl呼び.TabIndex = 161
        Me.lbl呼び.Text = "呼び"
        Me.lbl呼び.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkスナップリング出力
        '
        Me.chkスナップリング出力.Location = New System.Drawing.Point(304, 24)
        Me.chkスナップリング出力.Name = "chkスナップリング出力"
        Me.chkスナップリング出力.Size = New System.Drawing.Size(128, 24)
        Me.chkスナップリング出力.TabIndex = 8
        Me.chkスナップリング出力.Text = "スナップリング出力"
        '
        'lbl距離
        '
        Me.lbl距離.AutoSize = True
        Me.lbl距離.Location = New System.Drawing.Point(28, 163)
        Me.lbl距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl距離.Name = "lbl距離"
        Me.lbl距離.Size = New System.Drawing.Size(33, 13)
        Me.lbl距離.TabIndex = 159
        Me.lbl距離.Text = "距離"
        Me.lbl距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt距離
        '
        Me.txt距離.Location = New System.Drawing.Point(64, 160)
        Me.txt距離.Name = "txt距離"
        Me.txt距離.Size = New System.Drawing.Size(56, 20)
        Me.txt距離.TabIndex = 4
        '
        'grp基準方向
        '
        Me.grp基準方向.Controls.Add(Me.rdo基準方向_2)
        Me.grp基準方向.Controls.Add(Me.rdo基準方向_1)
        Me.grp基準方向.Location = New System.Drawing.Point(88, 80)
        Me.grp基準方向.Name = "grp基準方向"
        Me.grp基準方向.Size = New System.Drawing.Size(81, 69)
        Me.grp基準方向.TabIndex = 1
        Me.grp基準方向.TabStop = False
        Me.grp基準方向.Text = "基準方向"
        '
        'lbl軸径番号
        '
        Me.lbl軸径番号.AutoSize = True
        Me.lbl軸径番号.Location = New System.Drawing.Point(26, 51)
        Me.lbl軸径番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl軸径番号.Name = "lbl軸径番号"
        Me.lbl軸径番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl軸径番号.TabIndex = 158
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
        Me.lblタイトル.Size = New System.Drawing.Size(186, 19)
        Me.lblタイトル.TabIndex = 157
        Me.lblタイトル.Text = "スナップリング溝入力"
        '
        'lbl上数値
        '
        Me.lbl上数値.AutoSize = True
        Me.lbl上数値.Location = New System.Drawing.Point(143, 179)
        Me.lbl上数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上数値.Name = "lbl上数値"
        Me.lbl上数値.Size = New System.Drawing.Size(46, 13)
        Me.lbl上数値.TabIndex = 208
        Me.lbl上数値.Text = "上数値"
        Me.lbl上数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl下数値
        '
        Me.lbl下数値.AutoSize = True
        Me.lbl下数値.Location = New System.Drawing.Point(143, 203)
        Me.lbl下数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下数値.Name = "lbl下数値"
        Me.lbl下数値.Size = New System.Drawing.Size(46, 13)
        Me.lbl下数値.TabIndex = 207
        Me.lbl下数値.Text = "下数値"
        Me.lbl下数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl公差
        '
        Me.lbl公差.AutoSize = True
        Me.lbl公差.Location = New System.Drawing.Point(28, 187)
        Me.lbl公差.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl公差.Name = "lbl公差"
        Me.lbl公差.Size = New System.Drawing.Size(33, 13)
        Me.lbl公差.TabIndex = 206
        Me.lbl公差.Text = "公差"
        Me.lbl公差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上数値
        '
        Me.txt上数値.Location = New System.Drawing.Point(192, 176)
        Me.txt上数値.Name = "txt上数値"
        Me.txt上数値.Size = New System.Drawing.Size(56, 20)
        Me.txt上数値.TabIndex = 6
        '
        'txt下数値
        '
        Me.txt下数値.Location = New System.Drawing.Point(192, 200)
        Me.txt下数値.Name = "txt下数値"
        Me.txt下数値.Size = New System.Drawing.Size(56, 20)
        Me.txt下数値.TabIndex = 7
        '
        'cbo公差
        '
        Me.cbo公差.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo公差.FormattingEnabled = True
        Me.cbo公差.Location = New System.Drawing.Point(64, 184)
        Me.cbo公差.Name = "cbo公差"
        Me.cbo公差.Size = New System.Drawing.Size(64, 21)
        Me.cbo公差.TabIndex = 5
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(296, 80)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(115, 16)
        Me.lbl項目タイトル.TabIndex = 209
        Me.lbl項目タイトル.Text = "ベアリング情報"
        '
        'btn候補検索
        '
        Me.btn候補検索.Location = New System.Drawing.Point(320, 104)
        Me.btn候補検索.Name = "btn候補検索"
        Me.btn候補検索.Size = New System.Drawing.Size(72, 25)
        Me.btn候補検索.TabIndex = 11
        Me.btn候補検索.Text = "候補検索"
        Me.btn候補検索.UseVisualStyleBackColor = True
        '
        'lbl外径_h
        '
        Me.lbl外径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl外径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl外径_h.Location = New System.Drawing.Point(328, 160)
        Me.lbl外径_h.Name = "lbl外径_h"
        Me.lbl外径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl外径_h.TabIndex = 213
        Me.lbl外径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(292, 163)
        Me.lbl外径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 212
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl内径_h
        '
        Me.lbl内径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl内径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl内径_h.Location = New System.Drawing.Point(328, 184)
        Me.lbl内径_h.Name = "lbl内径_h"
        Me.lbl内径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl内径_h.TabIndex = 215
        Me.lbl内径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(292, 187)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 214
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl長さ_h
        '
        Me.lbl長さ_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl長さ_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl長さ_h.Location = New System.Drawing.Point(328, 208)
        Me.lbl長さ_h.Name = "lbl長さ_h"
        Me.lbl長さ_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl長さ_h.TabIndex = 217
        Me.lbl長さ_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.Location = New System.Drawing.Point(295, 211)
        Me.lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 216
        Me.lbl長さ.Text = "長さ"
        Me.lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl注意
        '
        Me.lbl注意.ForeColor = System.Drawing.Color.Red
        Me.lbl注意.Location = New System.Drawing.Point(24, 232)
        Me.lbl注意.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注意.Name = "lbl注意"
        Me.lbl注意.Size = New System.Drawing.Size(248, 13)
        Me.lbl注意.TabIndex = 218
        Me.lbl注意.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm付属スナップ溝入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(457, 281)
        Me.Controls.Add(Me.lbl注意)
        Me.Controls.Add(Me.lbl長さ_h)
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.lbl内径_h)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.lbl外径_h)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.btn候補検索)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.lbl上数値)
        Me.Controls.Add(Me.lbl下数値)
        Me.Controls.Add(Me.lbl公差)
        Me.Controls.Add(Me.txt上数値)
        Me.Controls.Add(Me.txt下数値)
        Me.Controls.Add(Me.cbo公差)
        Me.Controls.Add(Me.lbl呼び_h)
        Me.Controls.Add(Me.chkベアリング出力)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl呼び)
        Me.Controls.Add(Me.chkスナップリング出力)
        Me.Controls.Add(Me.lbl距離)
        Me.Controls.Add(Me.txt距離)
        Me.Controls.Add(Me.grp基準方向)
        Me.Controls.Add(Me.lbl軸径番号)
        Me.Controls.Add(Me.cbo軸径番号)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm付属スナップ溝入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準方向.ResumeLayout(False)
        Me.grp基準方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo基準方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl呼び_h As System.Windows.Forms.Label
    Friend WithEvents chkベアリング出力 As System.Windows.Forms.CheckBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl呼び As System.Windows.Forms.Label
    Friend WithEvents chkスナップリング出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl距離 As System.Windows.Forms.Label
    Friend WithEvents txt距離 As System.Windows.Forms.TextBox
    Friend WithEvents grp基準方向 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl軸径番号 As System.Windows.Forms.Label
    Friend WithEvents cbo軸径番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl上数値 As System.Windows.Forms.Label
    Friend WithEvents lbl下数値 As System.Windows.Forms.Label
    Friend WithEvents lbl公差 As System.Windows.Forms.Label
    Friend WithEvents txt上数値 As System.Windows.Forms.TextBox
    Friend WithEvents txt下数値 As System.Windows.Forms.TextBox
    Friend WithEvents cbo公差 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    Friend WithEvents btn候補検索 As System.Windows.Forms.Button
    Friend WithEvents lbl外径_h As System.Windows.Forms.Label
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents lbl内径_h As System.Windows.Forms.Label
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents lbl長さ_h As System.Windows.Forms.Label
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    Friend WithEvents lbl注意 As System.Windows.Forms.Label
End Class
