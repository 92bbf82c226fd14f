<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号JIS94ミニ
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
        Me.lblRa表示 = New System.Windows.Forms.Label
        Me.cboRa表示 = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.chk使用 = New System.Windows.Forms.CheckBox
        Me.lbl旧入力 = New System.Windows.Forms.Label
        Me.cbo旧入力 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl下限値 = New System.Windows.Forms.Label
        Me.txt下限値 = New System.Windows.Forms.TextBox
        Me.lbl上限値 = New System.Windows.Forms.Label
        Me.txt上限値 = New System.Windows.Forms.TextBox
        Me.lbl筋目方向 = New System.Windows.Forms.Label
        Me.cbo筋目方向 = New System.Windows.Forms.ComboBox
        Me.lbl加工方法 = New System.Windows.Forms.Label
        Me.cbo加工方法 = New System.Windows.Forms.ComboBox
        Me.lbl指示記号 = New System.Windows.Forms.Label
        Me.cbo指示記号 = New System.Windows.Forms.ComboBox
        Me.lbl削り代 = New System.Windows.Forms.Label
        Me.txt削り代 = New System.Windows.Forms.TextBox
        Me.chk削り代出力 = New System.Windows.Forms.CheckBox
        Me.lbl追加表記2 = New System.Windows.Forms.Label
        Me.txt追加表記2 = New System.Windows.Forms.TextBox
        Me.lbl追加表記1 = New System.Windows.Forms.Label
        Me.txt追加表記1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblRa表示
        '
        Me.lblRa表示.AutoSize = True
        Me.lblRa表示.Location = New System.Drawing.Point(54, 84)
        Me.lblRa表示.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblRa表示.Name = "lblRa表示"
        Me.lblRa表示.Size = New System.Drawing.Size(47, 13)
        Me.lblRa表示.TabIndex = 171
        Me.lblRa表示.Text = "Ra表示"
        Me.lblRa表示.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboRa表示
        '
        Me.cboRa表示.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRa表示.FormattingEnabled = True
        Me.cboRa表示.Location = New System.Drawing.Point(104, 80)
        Me.cboRa表示.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboRa表示.Name = "cboRa表示"
        Me.cboRa表示.Size = New System.Drawing.Size(96, 21)
        Me.cboRa表示.TabIndex = 2
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(352, 248)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 12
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
        Me.lbl旧入力.TabIndex = 169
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
        Me.lblタイトル.TabIndex = 168
        Me.lblタイトル.Text = "仕上記号 JIS'94"
        '
        'lbl下限値
        '
        Me.lbl下限値.AutoSize = True
        Me.lbl下限値.Location = New System.Drawing.Point(55, 131)
        Me.lbl下限値.Name = "lbl下限値"
        Me.lbl下限値.Size = New System.Drawing.Size(46, 13)
        Me.lbl下限値.TabIndex = 175
        Me.lbl下限値.Text = "下限値"
        Me.lbl下限値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下限値
        '
        Me.txt下限値.Location = New System.Drawing.Point(104, 128)
        Me.txt下限値.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt下限値.Name = "txt下限値"
        Me.txt下限値.Size = New System.Drawing.Size(56, 20)
        Me.txt下限値.TabIndex = 4
        '
        'lbl上限値
        '
        Me.lbl上限値.AutoSize = True
        Me.lbl上限値.Location = New System.Drawing.Point(55, 107)
        Me.lbl上限値.Name = "lbl上限値"
        Me.lbl上限値.Size = New System.Drawing.Size(46, 13)
        Me.lbl上限値.TabIndex = 174
        Me.lbl上限値.Text = "上限値"
        Me.lbl上限値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上限値
        '
        Me.txt上限値.Location = New System.Drawing.Point(104, 104)
        Me.txt上限値.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt上限値.Name = "txt上限値"
        Me.txt上限値.Size = New System.Drawing.Size(56, 20)
        Me.txt上限値.TabIndex = 3
        '
        'lbl筋目方向
        '
        Me.lbl筋目方向.AutoSize = True
        Me.lbl筋目方向.Location = New System.Drawing.Point(274, 91)
        Me.lbl筋目方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl筋目方向.Name = "lbl筋目方向"
        Me.lbl筋目方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl筋目方向.TabIndex = 177
        Me.lbl筋目方向.Text = "筋目方向"
        Me.lbl筋目方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo筋目方向
        '
        Me.cbo筋目方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo筋目方向.FormattingEnabled = True
        Me.cbo筋目方向.Location = New System.Drawing.Point(336, 88)
        Me.cbo筋目方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo筋目方向.Name = "cbo筋目方向"
        Me.cbo筋目方向.Size = New System.Drawing.Size(104, 21)
        Me.cbo筋目方向.TabIndex = 8
        '
        'lbl加工方法
        '
        Me.lbl加工方法.AutoSize = True
        Me.lbl加工方法.Location = New System.Drawing.Point(346, 123)
        Me.lbl加工方法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl加工方法.Name = "lbl加工方法"
        Me.lbl加工方法.Size = New System.Drawing.Size(59, 13)
        Me.lbl加工方法.TabIndex = 179
        Me.lbl加工方法.Text = "加工方法"
        Me.lbl加工方法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo加工方法
        '
        Me.cbo加工方法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo加工方法.FormattingEnabled = True
        Me.cbo加工方法.Location = New System.Drawing.Point(408, 120)
        Me.cbo加工方法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo加工方法.MaxDropDownItems = 25
        Me.cbo加工方法.Name = "cbo加工方法"
        Me.cbo加工方法.Size = New System.Drawing.Size(200, 21)
        Me.cbo加工方法.TabIndex = 9
        '
        'lbl指示記号
        '
        Me.lbl指示記号.AutoSize = True
        Me.lbl指示記号.Location = New System.Drawing.Point(18, 163)
        Me.lbl指示記号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl指示記号.Name = "lbl指示記号"
        Me.lbl指示記号.Size = New System.Drawing.Size(59, 13)
        Me.lbl指示記号.TabIndex = 181
        Me.lbl指示記号.Text = "指示記号"
        Me.lbl指示記号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo指示記号
        '
        Me.cbo指示記号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo指示記号.FormattingEnabled = True
        Me.cbo指示記号.Location = New System.Drawing.Point(80, 160)
        Me.cbo指示記号.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo指示記号.Name = "cbo指示記号"
        Me.cbo指示記号.Size = New System.Drawing.Size(112, 21)
        Me.cbo指示記号.TabIndex = 5
        '
        'lbl削り代
        '
        Me.lbl削り代.AutoSize = True
        Me.lbl削り代.Location = New System.Drawing.Point(36, 219)
        Me.lbl削り代.Name = "lbl削り代"
        Me.lbl削り代.Size = New System.Drawing.Size(41, 13)
        Me.lbl削り代.TabIndex = 184
        Me.lbl削り代.Text = "削り代"
        Me.lbl削り代.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt削り代
        '
        Me.txt削り代.Location = New System.Drawing.Point(80, 216)
        Me.txt削り代.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt削り代.Name = "txt削り代"
        Me.txt削り代.Size = New System.Drawing.Size(56, 20)
        Me.txt削り代.TabIndex = 7
        '
        'chk削り代出力
        '
        Me.chk削り代出力.Location = New System.Drawing.Point(72, 192)
        Me.chk削り代出力.Name = "chk削り代出力"
        Me.chk削り代出力.Size = New System.Drawing.Size(86, 24)
        Me.chk削り代出力.TabIndex = 6
        Me.chk削り代出力.Text = "削り代出力"
        '
        'lbl追加表記2
        '
        Me.lbl追加表記2.AutoSize = True
        Me.lbl追加表記2.Location = New System.Drawing.Point(395, 195)
        Me.lbl追加表記2.Name = "lbl追加表記2"
        Me.lbl追加表記2.Size = New System.Drawing.Size(66, 13)
        Me.lbl追加表記2.TabIndex = 188
        Me.lbl追加表記2.Text = "追加表記2"
        Me.lbl追加表記2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt追加表記2
        '
        Me.txt追加表記2.Location = New System.Drawing.Point(464, 192)
        Me.txt追加表記2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt追加表記2.Name = "txt追加表記2"
        Me.txt追加表記2.Size = New System.Drawing.Size(80, 20)
        Me.txt追加表記2.TabIndex = 11
        '
        'lbl追加表記1
        '
        Me.lbl追加表記1.AutoSize = True
        Me.lbl追加表記1.Location = New System.Drawing.Point(395, 172)
        Me.lbl追加表記1.Name = "lbl追加表記1"
        Me.lbl追加表記1.Size = New System.Drawing.Size(66, 13)
        Me.lbl追加表記1.TabIndex = 187
        Me.lbl追加表記1.Text = "追加表記1"
        Me.lbl追加表記1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt追加表記1
        '
        Me.txt追加表記1.Location = New System.Drawing.Point(464, 168)
        Me.txt追加表記1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt追加表記1.Name = "txt追加表記1"
        Me.txt追加表記1.Size = New System.Drawing.Size(80, 20)
        Me.txt追加表記1.TabIndex = 10
        '
        'frm仕上記号JIS94ミニ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(633, 289)
        Me.Controls.Add(Me.lbl追加表記2)
        Me.Controls.Add(Me.txt追加表記2)
        Me.Controls.Add(Me.lbl追加表記1)
        Me.Controls.Add(Me.txt追加表記1)
        Me.Controls.Add(Me.lbl削り代)
        Me.Controls.Add(Me.txt削り代)
        Me.Controls.Add(Me.chk削り代出力)
        Me.Controls.Add(Me.lbl指示記号)
        Me.Controls.Add(Me.cbo指示記号)
        Me.Controls.Add(Me.lbl加工方法)
        Me.Controls.Add(Me.cbo加工方法)
        Me.Controls.Add(Me.lbl筋目方向)
        Me.Controls.Add(Me.cbo筋目方向)
        Me.Controls.Add(Me.lbl下限値)
        Me.Controls.Add(Me.txt下限値)
        Me.Controls.Add(Me.lbl上限値)
        Me.Controls.Add(Me.txt上限値)
        Me.Controls.Add(Me.lblRa表示)
        Me.Controls.Add(Me.cboRa表示)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.chk使用)
        Me.Controls.Add(Me.lbl旧入力)
        Me.Controls.Add(Me.cbo旧入力)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm仕上記号JIS94ミニ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "仕上記号 JIS'94"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRa表示 As System.Windows.Forms.Label
    Friend WithEvents cboRa表示 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents chk使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl旧入力 As System.Windows.Forms.Label
    Friend WithEvents cbo旧入力 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl下限値 As System.Windows.Forms.Label
    Friend WithEvents txt下限値 As System.Windows.Forms.TextBox
    Friend WithEvents lbl上限値 As System.Windows.Forms.Label
    Friend WithEvents txt上限値 As System.Windows.Forms.TextBox
    Friend WithEvents lbl筋目方向 As System.Windows.Forms.Label
    Friend WithEvents cbo筋目方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl加工方法 As System.Windows.Forms.Label
    Friend WithEvents cbo加工方法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl指示記号 As System.Windows.Forms.Label
    Friend WithEvents cbo指示記号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl削り代 As System.Windows.Forms.Label
    Friend WithEvents txt削り代 As System.Windows.Forms.TextBox
    Friend WithEvents chk削り代出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl追加表記2 As System.Windows.Forms.Label
    Friend WithEvents txt追加表記2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl追加表記1 As System.Windows.Forms.Label
    Friend WithEvents txt追加表記1 As System.Windows.Forms.TextBox
End Class
