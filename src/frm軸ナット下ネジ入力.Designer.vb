<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm軸ナット下ネジ入力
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸ナット下ネジ入力))
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo軸径番号 = New System.Windows.Forms.ComboBox
        Me.lbl軸径番号 = New System.Windows.Forms.Label
        Me.lblピッチ = New System.Windows.Forms.Label
        Me.txtピッチ = New System.Windows.Forms.TextBox
        Me.grp基準方向 = New System.Windows.Forms.GroupBox
        Me.rdo基準方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準方向_1 = New System.Windows.Forms.RadioButton
        Me.lblネジ長さ = New System.Windows.Forms.Label
        Me.txtネジ長さ = New System.Windows.Forms.TextBox
        Me.lbl延長長さ = New System.Windows.Forms.Label
        Me.txt延長長さ = New System.Windows.Forms.TextBox
        Me.lblキー長さ = New System.Windows.Forms.Label
        Me.txtキー長さ = New System.Windows.Forms.TextBox
        Me.lblキー深さ = New System.Windows.Forms.Label
        Me.chkワッシャ下キー使用 = New System.Windows.Forms.CheckBox
        Me.txtキー深さ = New System.Windows.Forms.TextBox
        Me.lblキー幅 = New System.Windows.Forms.Label
        Me.txtキー幅 = New System.Windows.Forms.TextBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.chkキー延長 = New System.Windows.Forms.CheckBox
        Me.lbl注意 = New System.Windows.Forms.Label
        Me.grp基準方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(172, 19)
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "軸ナット下ネジ入力"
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
        Me.cbo軸径番号.TabIndex = 1
        '
        'lbl軸径番号
        '
        Me.lbl軸径番号.AutoSize = True
        Me.lbl軸径番号.Location = New System.Drawing.Point(26, 51)
        Me.lbl軸径番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl軸径番号.Name = "lbl軸径番号"
        Me.lbl軸径番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl軸径番号.TabIndex = 25
        Me.lbl軸径番号.Text = "軸径番号"
        Me.lbl軸径番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblピッチ
        '
        Me.lblピッチ.AutoSize = True
        Me.lblピッチ.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblピッチ.Location = New System.Drawing.Point(44, 75)
        Me.lblピッチ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ.Name = "lblピッチ"
        Me.lblピッチ.Size = New System.Drawing.Size(41, 13)
        Me.lblピッチ.TabIndex = 27
        Me.lblピッチ.Text = "ピッチ"
        Me.lblピッチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtピッチ
        '
        Me.txtピッチ.Location = New System.Drawing.Point(88, 72)
        Me.txtピッチ.Name = "txtピッチ"
        Me.txtピッチ.Size = New System.Drawing.Size(56, 20)
        Me.txtピッチ.TabIndex = 2
        '
        'grp基準方向
        '
        Me.grp基準方向.Controls.Add(Me.rdo基準方向_2)
        Me.grp基準方向.Controls.Add(Me.rdo基準方向_1)
        Me.grp基準方向.Location = New System.Drawing.Point(80, 104)
        Me.grp基準方向.Name = "grp基準方向"
        Me.grp基準方向.Size = New System.Drawing.Size(81, 69)
        Me.grp基準方向.TabIndex = 3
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
        'lblネジ長さ
        '
        Me.lblネジ長さ.AutoSize = True
        Me.lblネジ長さ.Location = New System.Drawing.Point(119, 187)
        Me.lblネジ長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ長さ.Name = "lblネジ長さ"
        Me.lblネジ長さ.Size = New System.Drawing.Size(54, 13)
        Me.lblネジ長さ.TabIndex = 71
        Me.lblネジ長さ.Text = "ネジ長さ"
        Me.lblネジ長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtネジ長さ
        '
        Me.txtネジ長さ.Location = New System.Drawing.Point(176, 184)
        Me.txtネジ長さ.Name = "txtネジ長さ"
        Me.txtネジ長さ.Size = New System.Drawing.Size(56, 20)
        Me.txtネジ長さ.TabIndex = 6
        '
        'lbl延長長さ
        '
        Me.lbl延長長さ.AutoSize = True
        Me.lbl延長長さ.Location = New System.Drawing.Point(29, 315)
        Me.lbl延長長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl延長長さ.Name = "lbl延長長さ"
        Me.lbl延長長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl延長長さ.TabIndex = 73
        Me.lbl延長長さ.Text = "延長長さ"
        Me.lbl延長長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt延長長さ
        '
        Me.txt延長長さ.Location = New System.Drawing.Point(88, 312)
        Me.txt延長長さ.Name = "txt延長長さ"
        Me.txt延長長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt延長長さ.TabIndex = 12
        '
        'lblキー長さ
        '
        Me.lblキー長さ.AutoSize = True
        Me.lblキー長さ.Location = New System.Drawing.Point(140, 347)
        Me.lblキー長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblキー長さ.Name = "lblキー長さ"
        Me.lblキー長さ.Size = New System.Drawing.Size(43, 13)
        Me.lblキー長さ.TabIndex = 75
        Me.lblキー長さ.Text = "溝長さ"
        Me.lblキー長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtキー長さ
        '
        Me.txtキー長さ.Location = New System.Drawing.Point(186, 344)
        Me.txtキー長さ.Name = "txtキー長さ"
        Me.txtキー長さ.Size = New System.Drawing.Size(56, 20)
        Me.txtキー長さ.TabIndex = 10
        '
        'lblキー深さ
        '
        Me.lblキー深さ.AutoSize = True
        Me.lblキー深さ.Location = New System.Drawing.Point(266, 235)
        Me.lblキー深さ.Name = "lblキー深さ"
        Me.lblキー深さ.Size = New System.Drawing.Size(43, 13)
        Me.lblキー深さ.TabIndex = 90
        Me.lblキー深さ.Text = "溝深さ"
        '
        'chkワッシャ下キー使用
        '
        Me.chkワッシャ下キー使用.Location = New System.Drawing.Point(304, 208)
        Me.chkワッシャ下キー使用.Name = "chkワッシャ下キー使用"
        Me.chkワッシャ下キー使用.Size = New System.Drawing.Size(92, 24)
        Me.chkワッシャ下キー使用.TabIndex = 7
        Me.chkワッシャ下キー使用.Text = "菊座溝使用"
        '
        'txtキー深さ
        '
        Me.txtキー深さ.Location = New System.Drawing.Point(312, 232)
        Me.txtキー深さ.Name = "txtキー深さ"
        Me.txtキー深さ.Size = New System.Drawing.Size(56, 20)
        Me.txtキー深さ.TabIndex = 8
        '
        'lblキー幅
        '
        Me.lblキー幅.AutoSize = True
        Me.lblキー幅.Location = New System.Drawing.Point(276, 267)
        Me.lblキー幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblキー幅.Name = "lblキー幅"
        Me.lblキー幅.Size = New System.Drawing.Size(33, 13)
        Me.lblキー幅.TabIndex = 92
        Me.lblキー幅.Text = "溝幅"
        Me.lblキー幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtキー幅
        '
        Me.txtキー幅.Location = New System.Drawing.Point(312, 264)
        Me.txtキー幅.Name = "txtキー幅"
        Me.txtキー幅.Size = New System.Drawing.Size(56, 20)
        Me.txtキー幅.TabIndex = 9
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(272, 384)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 13
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'chkキー延長
        '
        Me.chkキー延長.Location = New System.Drawing.Point(80, 288)
        Me.chkキー延長.Name = "chkキー延長"
        Me.chkキー延長.Size = New System.Drawing.Size(72, 24)
        Me.chkキー延長.TabIndex = 11
        Me.chkキー延長.Text = "溝延長"
        '
        'lbl注意
        '
        Me.lbl注意.ForeColor = System.Drawing.Color.Red
        Me.lbl注意.Location = New System.Drawing.Point(16, 392)
        Me.lbl注意.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注意.Name = "lbl注意"
        Me.lbl注意.Size = New System.Drawing.Size(248, 13)
        Me.lbl注意.TabIndex = 219
        Me.lbl注意.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm軸ナット下ネジ入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(415, 425)
        Me.Controls.Add(Me.lbl注意)
        Me.Controls.Add(Me.chkキー延長)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblキー幅)
        Me.Controls.Add(Me.txtキー幅)
        Me.Controls.Add(Me.lblキー深さ)
        Me.Controls.Add(Me.chkワッシャ下キー使用)
        Me.Controls.Add(Me.txtキー深さ)
        Me.Controls.Add(Me.lblキー長さ)
        Me.Controls.Add(Me.txtキー長さ)
        Me.Controls.Add(Me.lbl延長長さ)
        Me.Controls.Add(Me.txt延長長さ)
        Me.Controls.Add(Me.lblネジ長さ)
        Me.Controls.Add(Me.txtネジ長さ)
        Me.Controls.Add(Me.grp基準方向)
        Me.Controls.Add(Me.lblピッチ)
        Me.Controls.Add(Me.txtピッチ)
        Me.Controls.Add(Me.lbl軸径番号)
        Me.Controls.Add(Me.cbo軸径番号)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm軸ナット下ネジ入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準方向.ResumeLayout(False)
        Me.grp基準方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo軸径番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl軸径番号 As System.Windows.Forms.Label
    Friend WithEvents lblピッチ As System.Windows.Forms.Label
    Friend WithEvents txtピッチ As System.Windows.Forms.TextBox
    Friend WithEvents grp基準方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblネジ長さ As System.Windows.Forms.Label
    Friend WithEvents txtネジ長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl延長長さ As System.Windows.Forms.Label
    Friend WithEvents txt延長長さ As System.Windows.Forms.TextBox
    Friend WithEvents lblキー長さ As System.Windows.Forms.Label
    Friend WithEvents txtキー長さ As System.Windows.Forms.TextBox
    Friend WithEvents lblキー深さ As System.Windows.Forms.Label
    Friend WithEvents chkワッシャ下キー使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txtキー深さ As System.Windows.Forms.TextBox
    Friend WithEvents lblキー幅 As System.Windows.Forms.Label
    Friend WithEvents txtキー幅 As System.Windows.Forms.TextBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents chkキー延長 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl注意 As System.Windows.Forms.Label
End Class
