<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm軸キー入力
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸キー入力))
        Me.chk基準側円弧 = New System.Windows.Forms.CheckBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lbl深さ = New System.Windows.Forms.Label
        Me.txt深さ = New System.Windows.Forms.TextBox
        Me.lbl距離 = New System.Windows.Forms.Label
        Me.txt距離 = New System.Windows.Forms.TextBox
        Me.lbl長さ = New System.Windows.Forms.Label
        Me.txt長さ = New System.Windows.Forms.TextBox
        Me.grp基準方向 = New System.Windows.Forms.GroupBox
        Me.rdo基準方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準方向_1 = New System.Windows.Forms.RadioButton
        Me.lbl軸径番号 = New System.Windows.Forms.Label
        Me.cbo軸径番号 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl幅公差 = New System.Windows.Forms.Label
        Me.cbo幅公差 = New System.Windows.Forms.ComboBox
        Me.lbl注意 = New System.Windows.Forms.Label
        Me.grp基準方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk基準側円弧
        '
        Me.chk基準側円弧.Location = New System.Drawing.Point(56, 160)
        Me.chk基準側円弧.Name = "chk基準側円弧"
        Me.chk基準側円弧.Size = New System.Drawing.Size(94, 24)
        Me.chk基準側円弧.TabIndex = 2
        Me.chk基準側円弧.Text = "基準側円弧"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(272, 304)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 8
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(257, 235)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 112
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(280, 232)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(56, 20)
        Me.txt幅.TabIndex = 5
        '
        'lbl深さ
        '
        Me.lbl深さ.AutoSize = True
        Me.lbl深さ.Location = New System.Drawing.Point(127, 275)
        Me.lbl深さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl深さ.Name = "lbl深さ"
        Me.lbl深さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl深さ.TabIndex = 106
        Me.lbl深さ.Text = "深さ"
        Me.lbl深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt深さ
        '
        Me.txt深さ.Location = New System.Drawing.Point(160, 272)
        Me.txt深さ.Name = "txt深さ"
        Me.txt深さ.Size = New System.Drawing.Size(56, 20)
        Me.txt深さ.TabIndex = 7
        '
        'lbl距離
        '
        Me.lbl距離.AutoSize = True
        Me.lbl距離.Location = New System.Drawing.Point(28, 187)
        Me.lbl距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl距離.Name = "lbl距離"
        Me.lbl距離.Size = New System.Drawing.Size(33, 13)
        Me.lbl距離.TabIndex = 104
        Me.lbl距離.Text = "距離"
        Me.lbl距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt距離
        '
        Me.txt距離.Location = New System.Drawing.Point(64, 184)
        Me.txt距離.Name = "txt距離"
        Me.txt距離.Size = New System.Drawing.Size(56, 20)
        Me.txt距離.TabIndex = 3
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.Location = New System.Drawing.Point(143, 187)
        Me.lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 102
        Me.lbl長さ.Text = "長さ"
        Me.lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(176, 184)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt長さ.TabIndex = 4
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
        Me.lbl軸径番号.TabIndex = 97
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
        Me.lblタイトル.Size = New System.Drawing.Size(107, 19)
        Me.lblタイトル.TabIndex = 96
        Me.lblタイトル.Text = "軸キー入力"
        '
        'lbl幅公差
        '
        Me.lbl幅公差.AutoSize = True
        Me.lbl幅公差.Location = New System.Drawing.Point(231, 267)
        Me.lbl幅公差.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅公差.Name = "lbl幅公差"
        Me.lbl幅公差.Size = New System.Drawing.Size(46, 13)
        Me.lbl幅公差.TabIndex = 125
        Me.lbl幅公差.Text = "幅公差"
        Me.lbl幅公差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo幅公差
        '
        Me.cbo幅公差.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo幅公差.FormattingEnabled = True
        Me.cbo幅公差.Location = New System.Drawing.Point(280, 264)
        Me.cbo幅公差.Name = "cbo幅公差"
        Me.cbo幅公差.Size = New System.Drawing.Size(64, 21)
        Me.cbo幅公差.TabIndex = 6
        '
        'lbl注意
        '
        Me.lbl注意.ForeColor = System.Drawing.Color.Red
        Me.lbl注意.Location = New System.Drawing.Point(16, 304)
        Me.lbl注意.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注意.Name = "lbl注意"
        Me.lbl注意.Size = New System.Drawing.Size(248, 13)
        Me.lbl注意.TabIndex = 220
        Me.lbl注意.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm軸キー入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(376, 345)
        Me.Controls.Add(Me.lbl注意)
        Me.Controls.Add(Me.lbl幅公差)
        Me.Controls.Add(Me.cbo幅公差)
        Me.Controls.Add(Me.chk基準側円弧)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.lbl深さ)
        Me.Controls.Add(Me.txt深さ)
        Me.Controls.Add(Me.lbl距離)
        Me.Controls.Add(Me.txt距離)
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.grp基準方向)
        Me.Controls.Add(Me.lbl軸径番号)
        Me.Controls.Add(Me.cbo軸径番号)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm軸キー入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準方向.ResumeLayout(False)
        Me.grp基準方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk基準側円弧 As System.Windows.Forms.CheckBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl深さ As System.Windows.Forms.Label
    Friend WithEvents txt深さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl距離 As System.Windows.Forms.Label
    Friend WithEvents txt距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents grp基準方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl軸径番号 As System.Windows.Forms.Label
    Friend WithEvents cbo軸径番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl幅公差 As System.Windows.Forms.Label
    Friend WithEvents cbo幅公差 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl注意 As System.Windows.Forms.Label
End Class
