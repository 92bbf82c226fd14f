<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号JIS01ミニ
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
        Me.lbl削り代 = New System.Windows.Forms.Label
        Me.txt削り代 = New System.Windows.Forms.TextBox
        Me.chk削り代出力 = New System.Windows.Forms.CheckBox
        Me.lbl指示記号 = New System.Windows.Forms.Label
        Me.cbo指示記号 = New System.Windows.Forms.ComboBox
        Me.lbl加工方法 = New System.Windows.Forms.Label
        Me.cbo加工方法 = New System.Windows.Forms.ComboBox
        Me.lbl筋目方向 = New System.Windows.Forms.Label
        Me.cbo筋目方向 = New System.Windows.Forms.ComboBox
        Me.lbl上数値 = New System.Windows.Forms.Label
        Me.txt上数値 = New System.Windows.Forms.TextBox
        Me.lbl上パラメータ = New System.Windows.Forms.Label
        Me.cbo上パラメータ = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.chk使用 = New System.Windows.Forms.CheckBox
        Me.lbl旧入力 = New System.Windows.Forms.Label
        Me.cbo旧入力 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl下数値 = New System.Windows.Forms.Label
        Me.txt下数値 = New System.Windows.Forms.TextBox
        Me.lbl下パラメータ = New System.Windows.Forms.Label
        Me.cbo下パラメータ = New System.Windows.Forms.ComboBox
        Me.txt上記述 = New System.Windows.Forms.TextBox
        Me.txt下記述 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lbl削り代
        '
        Me.lbl削り代.AutoSize = True
        Me.lbl削り代.Location = New System.Drawing.Point(20, 211)
        Me.lbl削り代.Name = "lbl削り代"
        Me.lbl削り代.Size = New System.Drawing.Size(41, 13)
        Me.lbl削り代.TabIndex = 210
        Me.lbl削り代.Text = "削り代"
        Me.lbl削り代.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt削り代
        '
        Me.txt削り代.Location = New System.Drawing.Point(64, 208)
        Me.txt削り代.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt削り代.Name = "txt削り代"
        Me.txt削り代.Size = New System.Drawing.Size(56, 20)
        Me.txt削り代.TabIndex = 4
        '
        'chk削り代出力
        '
        Me.chk削り代出力.Location = New System.Drawing.Point(58, 184)
        Me.chk削り代出力.Name = "chk削り代出力"
        Me.chk削り代出力.Size = New System.Drawing.Size(86, 24)
        Me.chk削り代出力.TabIndex = 3
        Me.chk削り代出力.Text = "削り代出力"
        '
        'lbl指示記号
        '
        Me.lbl指示記号.AutoSize = True
        Me.lbl指示記号.Location = New System.Drawing.Point(34, 123)
        Me.lbl指示記号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl指示記号.Name = "lbl指示記号"
        Me.lbl指示記号.Size = New System.Drawing.Size(59, 13)
        Me.lbl指示記号.TabIndex = 209
        Me.lbl指示記号.Text = "指示記号"
        Me.lbl指示記号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo指示記号
        '
        Me.cbo指示記号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo指示記号.FormattingEnabled = True
        Me.cbo指示記号.Location = New System.Drawing.Point(96, 120)
        Me.cbo指示記号.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo指示記号.Name = "cbo指示記号"
        Me.cbo指示記号.Size = New System.Drawing.Size(112, 21)
        Me.cbo指示記号.TabIndex = 2
        '
        'lbl加工方法
        '
        Me.lbl加工方法.AutoSize = True
        Me.lbl加工方法.Location = New System.Drawing.Point(314, 115)
        Me.lbl加工方法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl加工方法.Name = "lbl加工方法"
        Me.lbl加工方法.Size = New System.Drawing.Size(59, 13)
        Me.lbl加工方法.TabIndex = 208
        Me.lbl加工方法.Text = "加工方法"
        Me.lbl加工方法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo加工方法
        '
        Me.cbo加工方法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo加工方法.FormattingEnabled = True
        Me.cbo加工方法.Location = New System.Drawing.Point(376, 112)
        Me.cbo加工方法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo加工方法.MaxDropDownItems = 25
        Me.cbo加工方法.Name = "cbo加工方法"
        Me.cbo加工方法.Size = New System.Drawing.Size(200, 21)
        Me.cbo加工方法.TabIndex = 6
        '
        'lbl筋目方向
        '
        Me.lbl筋目方向.AutoSize = True
        Me.lbl筋目方向.Location = New System.Drawing.Point(250, 83)
        Me.lbl筋目方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl筋目方向.Name = "lbl筋目方向"
        Me.lbl筋目方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl筋目方向.TabIndex = 207
        Me.lbl筋目方向.Text = "筋目方向"
        Me.lbl筋目方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo筋目方向
        '
        Me.cbo筋目方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo筋目方向.FormattingEnabled = True
        Me.cbo筋目方向.Location = New System.Drawing.Point(312, 80)
        Me.cbo筋目方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo筋目方向.Name = "cbo筋目方向"
        Me.cbo筋目方向.Size = New System.Drawing.Size(104, 21)
        Me.cbo筋目方向.TabIndex = 5
        '
        'lbl上数値
        '
        Me.lbl上数値.AutoSize = True
        Me.lbl上数値.Location = New System.Drawing.Point(428, 171)
        Me.lbl上数値.Name = "lbl上数値"
        Me.lbl上数値.Size = New System.Drawing.Size(33, 13)
        Me.lbl上数値.TabIndex = 205
        Me.lbl上数値.Text = "数値"
        Me.lbl上数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上数値
        '
        Me.txt上数値.Location = New System.Drawing.Point(464, 168)
        Me.txt上数値.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt上数値.Name = "txt上数値"
        Me.txt上数値.Size = New System.Drawing.Size(56, 20)
        Me.txt上数値.TabIndex = 8
        '
        'lbl上パラメータ
        '
        Me.lbl上パラメータ.AutoSize = True
        Me.lbl上パラメータ.Location = New System.Drawing.Point(386, 148)
        Me.lbl上パラメータ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上パラメータ.Name = "lbl上パラメータ"
        Me.lbl上パラメータ.Size = New System.Drawing.Size(75, 13)
        Me.lbl上パラメータ.TabIndex = 204
        Me.lbl上パラメータ.Text = "上パラメータ"
        Me.lbl上パラメータ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo上パラメータ
        '
        Me.cbo上パラメータ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo上パラメータ.FormattingEnabled = True
        Me.cbo上パラメータ.Location = New System.Drawing.Point(464, 144)
        Me.cbo上パラメータ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo上パラメータ.Name = "cbo上パラメータ"
        Me.cbo上パラメータ.Size = New System.Drawing.Size(64, 21)
        Me.cbo上パラメータ.TabIndex = 7
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(336, 240)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 13
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'chk使用
        '
        Me.chk使用.Location = New System.Drawing.Point(48, 48)
        Me.chk使用.Name = "chk使用"
        Me.chk使用.Size = New System.Drawing.Size(54, 24)
        Me.chk使用.TabIndex = 0
        Me.chk使用.Text = "使用"
        '
        'lbl旧入力
        '
        Me.lbl旧入力.AutoSize = True
        Me.lbl旧入力.Location = New System.Drawing.Point(119, 51)
        Me.lbl旧入力.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl旧入力.Name = "lbl旧入力"
        Me.lbl旧入力.Size = New System.Drawing.Size(46, 13)
        Me.lbl旧入力.TabIndex = 203
        Me.lbl旧入力.Text = "旧入力"
        Me.lbl旧入力.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo旧入力
        '
        Me.cbo旧入力.CausesValidation = False
        Me.cbo旧入力.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo旧入力.FormattingEnabled = True
        Me.cbo旧入力.Location = New System.Drawing.Point(168, 48)
        Me.cbo旧入力.Name = "cbo旧入力"
        Me.cbo旧入力.Size = New System.Drawing.Size(112, 21)
        Me.cbo旧入力.TabIndex = 1
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(150, 19)
        Me.lblタイトル.TabIndex = 202
        Me.lblタイトル.Text = "仕上記号 JIS'01"
        '
        'lbl下数値
        '
        Me.lbl下数値.AutoSize = True
        Me.lbl下数値.Location = New System.Drawing.Point(428, 219)
        Me.lbl下数値.Name = "lbl下数値"
        Me.lbl下数値.Size = New System.Drawing.Size(33, 13)
        Me.lbl下数値.TabIndex = 214
        Me.lbl下数値.Text = "数値"
        Me.lbl下数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下数値
        '
        Me.txt下数値.Location = New System.Drawing.Point(464, 216)
        Me.txt下数値.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt下数値.Name = "txt下数値"
        Me.txt下数値.Size = New System.Drawing.Size(56, 20)
        Me.txt下数値.TabIndex = 11
        '
        'lbl下パラメータ
        '
        Me.lbl下パラメータ.AutoSize = True
        Me.lbl下パラメータ.Location = New System.Drawing.Point(386, 196)
        Me.lbl下パラメータ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下パラメータ.Name = "lbl下パラメータ"
        Me.lbl下パラメータ.Size = New System.Drawing.Size(75, 13)
        Me.lbl下パラメータ.TabIndex = 213
        Me.lbl下パラメータ.Text = "下パラメータ"
        Me.lbl下パラメータ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo下パラメータ
        '
        Me.cbo下パラメータ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo下パラメータ.FormattingEnabled = True
        Me.cbo下パラメータ.Location = New System.Drawing.Point(464, 192)
        Me.cbo下パラメータ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo下パラメータ.Name = "cbo下パラメータ"
        Me.cbo下パラメータ.Size = New System.Drawing.Size(64, 21)
        Me.cbo下パラメータ.TabIndex = 10
        '
        'txt上記述
        '
        Me.txt上記述.Location = New System.Drawing.Point(464, 168)
        Me.txt上記述.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt上記述.Name = "txt上記述"
        Me.txt上記述.Size = New System.Drawing.Size(112, 20)
        Me.txt上記述.TabIndex = 9
        Me.txt上記述.Visible = False
        '
        'txt下記述
        '
        Me.txt下記述.Location = New System.Drawing.Point(464, 216)
        Me.txt下記述.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt下記述.Name = "txt下記述"
        Me.txt下記述.Size = New System.Drawing.Size(112, 20)
        Me.txt下記述.TabIndex = 12
        Me.txt下記述.Visible = False
        '
        'frm仕上記号JIS01ミニ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(601, 281)
        Me.Controls.Add(Me.lbl下数値)
        Me.Controls.Add(Me.txt下数値)
        Me.Controls.Add(Me.lbl下パラメータ)
        Me.Controls.Add(Me.cbo下パラメータ)
        Me.Controls.Add(Me.lbl削り代)
        Me.Controls.Add(Me.txt削り代)
        Me.Controls.Add(Me.chk削り代出力)
        Me.Controls.Add(Me.lbl指示記号)
        Me.Controls.Add(Me.cbo指示記号)
        Me.Controls.Add(Me.lbl加工方法)
        Me.Controls.Add(Me.cbo加工方法)
        Me.Controls.Add(Me.lbl筋目方向)
        Me.Controls.Add(Me.cbo筋目方向)
        Me.Controls.Add(Me.lbl上数値)
        Me.Controls.Add(Me.txt上数値)
        Me.Controls.Add(Me.lbl上パラメータ)
        Me.Controls.Add(Me.cbo上パラメータ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.chk使用)
        Me.Controls.Add(Me.lbl旧入力)
        Me.Controls.Add(Me.cbo旧入力)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.txt上記述)
        Me.Controls.Add(Me.txt下記述)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm仕上記号JIS01ミニ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "仕上記号 JIS'01"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl削り代 As System.Windows.Forms.Label
    Friend WithEvents txt削り代 As System.Windows.Forms.TextBox
    Friend WithEvents chk削り代出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl指示記号 As System.Windows.Forms.Label
    Friend WithEvents cbo指示記号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl加工方法 As System.Windows.Forms.Label
    Friend WithEvents cbo加工方法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl筋目方向 As System.Windows.Forms.Label
    Friend WithEvents cbo筋目方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl上数値 As System.Windows.Forms.Label
    Friend WithEvents txt上数値 As System.Windows.Forms.TextBox
    Friend WithEvents lbl上パラメータ As System.Windows.Forms.Label
    Friend WithEvents cbo上パラメータ As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents chk使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl旧入力 As System.Windows.Forms.Label
    Friend WithEvents cbo旧入力 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl下数値 As System.Windows.Forms.Label
    Friend WithEvents txt下数値 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下パラメータ As System.Windows.Forms.Label
    Friend WithEvents cbo下パラメータ As System.Windows.Forms.ComboBox
    Friend WithEvents txt上記述 As System.Windows.Forms.TextBox
    Friend WithEvents txt下記述 As System.Windows.Forms.TextBox
End Class
