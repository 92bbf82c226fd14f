<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm面取り寸法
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
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm面取り寸法))
        Me.lbl矢印種類 = New System.Windows.Forms.Label()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.btn基準点2 = New System.Windows.Forms.Button()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.lbl横距離 = New System.Windows.Forms.Label()
        Me.txt横距離 = New System.Windows.Forms.TextBox()
        Me.lbl縦距離 = New System.Windows.Forms.Label()
        Me.txt縦距離 = New System.Windows.Forms.TextBox()
        Me.txt文字サイズ = New System.Windows.Forms.TextBox()
        Me.cbo寸法方向 = New System.Windows.Forms.ComboBox()
        Me.chk距離自動計算 = New System.Windows.Forms.CheckBox()
        Me.lbl寸法方向 = New System.Windows.Forms.Label()
        Me.lbl使用点数 = New System.Windows.Forms.Label()
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.lbl文字オフセット = New System.Windows.Forms.Label()
        Me.txt文字オフセット = New System.Windows.Forms.TextBox()
        Me.lbl内容 = New System.Windows.Forms.Label()
        Me.txt内容 = New System.Windows.Forms.TextBox()
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox()
        Me.lbl矢印サイズ = New System.Windows.Forms.Label()
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox()
        Me.grp縦の場合 = New System.Windows.Forms.GroupBox()
        Me.rdo縦の場合_2 = New System.Windows.Forms.RadioButton()
        Me.rdo縦の場合_1 = New System.Windows.Forms.RadioButton()
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox()
        Me.lbl文字サイズ = New System.Windows.Forms.Label()
        lbl一括寸法 = New System.Windows.Forms.Label()
        Me.grp縦の場合.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(138, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 349
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl矢印種類
        '
        Me.lbl矢印種類.AutoSize = True
        Me.lbl矢印種類.Location = New System.Drawing.Point(42, 227)
        Me.lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印種類.Name = "lbl矢印種類"
        Me.lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl矢印種類.TabIndex = 347
        Me.lbl矢印種類.Text = "矢印種類"
        Me.lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(144, 288)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 17
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(224, 288)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 18
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(360, 88)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 16
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(288, 224)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 15
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl横距離
        '
        Me.lbl横距離.AutoSize = True
        Me.lbl横距離.Location = New System.Drawing.Point(231, 59)
        Me.lbl横距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl横距離.Name = "lbl横距離"
        Me.lbl横距離.Size = New System.Drawing.Size(46, 13)
        Me.lbl横距離.TabIndex = 336
        Me.lbl横距離.Text = "横距離"
        Me.lbl横距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt横距離
        '
        Me.txt横距離.Location = New System.Drawing.Point(280, 56)
        Me.txt横距離.Name = "txt横距離"
        Me.txt横距離.Size = New System.Drawing.Size(64, 20)
        Me.txt横距離.TabIndex = 9
        '
        'lbl縦距離
        '
        Me.lbl縦距離.AutoSize = True
        Me.lbl縦距離.Location = New System.Drawing.Point(343, 159)
        Me.lbl縦距離.Name = "lbl縦距離"
        Me.lbl縦距離.Size = New System.Drawing.Size(46, 13)
        Me.lbl縦距離.TabIndex = 335
        Me.lbl縦距離.Text = "縦距離"
        Me.lbl縦距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt縦距離
        '
        Me.txt縦距離.Location = New System.Drawing.Point(392, 156)
        Me.txt縦距離.Name = "txt縦距離"
        Me.txt縦距離.Size = New System.Drawing.Size(64, 20)
        Me.txt縦距離.TabIndex = 10
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(104, 136)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 4
        '
        'cbo寸法方向
        '
        Me.cbo寸法方向.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo寸法方向.CausesValidation = False
        Me.cbo寸法方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法方向.FormattingEnabled = True
        Me.cbo寸法方向.Location = New System.Drawing.Point(112, 104)
        Me.cbo寸法方向.Name = "cbo寸法方向"
        Me.cbo寸法方向.Size = New System.Drawing.Size(64, 21)
        Me.cbo寸法方向.TabIndex = 3
        '
        'chk距離自動計算
        '
        Me.chk距離自動計算.Location = New System.Drawing.Point(104, 80)
        Me.chk距離自動計算.Name = "chk距離自動計算"
        Me.chk距離自動計算.Size = New System.Drawing.Size(104, 24)
        Me.chk距離自動計算.TabIndex = 2
        Me.chk距離自動計算.Text = "距離自動計算"
        '
        'lbl寸法方向
        '
        Me.lbl寸法方向.AutoSize = True
        Me.lbl寸法方向.Location = New System.Drawing.Point(50, 107)
        Me.lbl寸法方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法方向.Name = "lbl寸法方向"
        Me.lbl寸法方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl寸法方向.TabIndex = 333
        Me.lbl寸法方向.Text = "寸法方向"
        Me.lbl寸法方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(42, 51)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 332
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(104, 48)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 1
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(304, 288)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 19
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(102, 19)
        Me.lblタイトル.TabIndex = 323
        Me.lblタイトル.Text = "面取り寸法"
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(15, 163)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 341
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(104, 160)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 5
        '
        'lbl内容
        '
        Me.lbl内容.AutoSize = True
        Me.lbl内容.Location = New System.Drawing.Point(68, 195)
        Me.lbl内容.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内容.Name = "lbl内容"
        Me.lbl内容.Size = New System.Drawing.Size(33, 13)
        Me.lbl内容.TabIndex = 343
        Me.lbl内容.Text = "内容"
        Me.lbl内容.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt内容
        '
        Me.txt内容.Location = New System.Drawing.Point(104, 192)
        Me.txt内容.Name = "txt内容"
        Me.txt内容.Size = New System.Drawing.Size(64, 20)
        Me.txt内容.TabIndex = 6
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(104, 224)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 7
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(34, 251)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 346
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(104, 248)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 8
        '
        'grp縦の場合
        '
        Me.grp縦の場合.Controls.Add(Me.rdo縦の場合_2)
        Me.grp縦の場合.Controls.Add(Me.rdo縦の場合_1)
        Me.grp縦の場合.Location = New System.Drawing.Point(368, 216)
        Me.grp縦の場合.Name = "grp縦の場合"
        Me.grp縦の場合.Size = New System.Drawing.Size(98, 45)
        Me.grp縦の場合.TabIndex = 11
        Me.grp縦の場合.TabStop = False
        Me.grp縦の場合.Text = "線が縦の場合"
        '
        'rdo縦の場合_2
        '
        Me.rdo縦の場合_2.AutoSize = True
        Me.rdo縦の場合_2.Checked = True
        Me.rdo縦の場合_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo縦の場合_2.Name = "rdo縦の場合_2"
        Me.rdo縦の場合_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo縦の場合_2.TabIndex = 1
        Me.rdo縦の場合_2.TabStop = True
        Me.rdo縦の場合_2.Text = "右"
        Me.rdo縦の場合_2.UseVisualStyleBackColor = True
        '
        'rdo縦の場合_1
        '
        Me.rdo縦の場合_1.AutoSize = True
        Me.rdo縦の場合_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo縦の場合_1.Name = "rdo縦の場合_1"
        Me.rdo縦の場合_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo縦の場合_1.TabIndex = 0
        Me.rdo縦の場合_1.Text = "左"
        Me.rdo縦の場合_1.UseVisualStyleBackColor = True
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(200, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(34, 139)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 350
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm面取り寸法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(492, 329)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.grp縦の場合)
        Me.Controls.Add(Me.lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.lbl内容)
        Me.Controls.Add(Me.txt内容)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lbl横距離)
        Me.Controls.Add(Me.txt横距離)
        Me.Controls.Add(Me.lbl縦距離)
        Me.Controls.Add(Me.txt縦距離)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.cbo寸法方向)
        Me.Controls.Add(Me.chk距離自動計算)
        Me.Controls.Add(Me.lbl寸法方向)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm面取り寸法"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp縦の場合.ResumeLayout(False)
        Me.grp縦の場合.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl横距離 As System.Windows.Forms.Label
    Friend WithEvents txt横距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl縦距離 As System.Windows.Forms.Label
    Friend WithEvents txt縦距離 As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cbo寸法方向 As System.Windows.Forms.ComboBox
    Friend WithEvents chk距離自動計算 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl寸法方向 As System.Windows.Forms.Label
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents lbl内容 As System.Windows.Forms.Label
    Friend WithEvents txt内容 As System.Windows.Forms.TextBox
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents grp縦の場合 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo縦の場合_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo縦の場合_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl矢印種類 As System.Windows.Forms.Label
End Class
