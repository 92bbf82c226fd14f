<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm角処理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm角処理))
        Me.rdo角処理_2 = New System.Windows.Forms.RadioButton
        Me.rdo角処理_1 = New System.Windows.Forms.RadioButton
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl角の大きさ = New System.Windows.Forms.Label
        Me.txt角の大きさ = New System.Windows.Forms.TextBox
        Me.chk上下出力 = New System.Windows.Forms.CheckBox
        Me.lbl直径 = New System.Windows.Forms.Label
        Me.txt直径 = New System.Windows.Forms.TextBox
        Me.grp角処理 = New System.Windows.Forms.GroupBox
        Me.lbl図形方向 = New System.Windows.Forms.Label
        Me.cbo図形方向 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.grp形状 = New System.Windows.Forms.GroupBox
        Me.rdo形状_2 = New System.Windows.Forms.RadioButton
        Me.rdo形状_1 = New System.Windows.Forms.RadioButton
        Me.grp入力方法 = New System.Windows.Forms.GroupBox
        Me.rdo入力方法_2 = New System.Windows.Forms.RadioButton
        Me.rdo入力方法_1 = New System.Windows.Forms.RadioButton
        Me.grp径方向 = New System.Windows.Forms.GroupBox
        Me.rdo径方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo径方向_1 = New System.Windows.Forms.RadioButton
        Me.chk面取り寸法使用 = New System.Windows.Forms.CheckBox
        Me.chk寸法線回避 = New System.Windows.Forms.CheckBox
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn基準点3 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn面取り寸法 = New System.Windows.Forms.Button
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp角処理.SuspendLayout()
        Me.grp形状.SuspendLayout()
        Me.grp入力方法.SuspendLayout()
        Me.grp径方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdo角処理_2
        '
        Me.rdo角処理_2.AutoSize = True
        Me.rdo角処理_2.Checked = True
        Me.rdo角処理_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo角処理_2.Name = "rdo角処理_2"
        Me.rdo角処理_2.Size = New System.Drawing.Size(47, 17)
        Me.rdo角処理_2.TabIndex = 1
        Me.rdo角処理_2.TabStop = True
        Me.rdo角処理_2.Text = "Ｒ面"
        Me.rdo角処理_2.UseVisualStyleBackColor = True
        '
        'rdo角処理_1
        '
        Me.rdo角処理_1.AutoSize = True
        Me.rdo角処理_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo角処理_1.Name = "rdo角処理_1"
        Me.rdo角処理_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo角処理_1.TabIndex = 0
        Me.rdo角処理_1.Text = "Ｃ面"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(272, 320)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 23
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl角の大きさ
        '
        Me.lbl角の大きさ.AutoSize = True
        Me.lbl角の大きさ.Location = New System.Drawing.Point(13, 131)
        Me.lbl角の大きさ.Name = "lbl角の大きさ"
        Me.lbl角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl角の大きさ.TabIndex = 160
        Me.lbl角の大きさ.Text = "大きさ"
        '
        'txt角の大きさ
        '
        Me.txt角の大きさ.Location = New System.Drawing.Point(56, 128)
        Me.txt角の大きさ.Name = "txt角の大きさ"
        Me.txt角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt角の大きさ.TabIndex = 2
        '
        'chk上下出力
        '
        Me.chk上下出力.Location = New System.Drawing.Point(320, 16)
        Me.chk上下出力.Name = "chk上下出力"
        Me.chk上下出力.Size = New System.Drawing.Size(80, 24)
        Me.chk上下出力.TabIndex = 6
        Me.chk上下出力.Text = "上下出力"
        '
        'lbl直径
        '
        Me.lbl直径.AutoSize = True
        Me.lbl直径.Location = New System.Drawing.Point(292, 43)
        Me.lbl直径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl直径.Name = "lbl直径"
        Me.lbl直径.Size = New System.Drawing.Size(33, 13)
        Me.lbl直径.TabIndex = 159
        Me.lbl直径.Text = "直径"
        Me.lbl直径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt直径
        '
        Me.txt直径.Location = New System.Drawing.Point(328, 40)
        Me.txt直径.Name = "txt直径"
        Me.txt直径.Size = New System.Drawing.Size(56, 20)
        Me.txt直径.TabIndex = 7
        '
        'grp角処理
        '
        Me.grp角処理.Controls.Add(Me.rdo角処理_2)
        Me.grp角処理.Controls.Add(Me.rdo角処理_1)
        Me.grp角処理.Location = New System.Drawing.Point(48, 48)
        Me.grp角処理.Name = "grp角処理"
        Me.grp角処理.Size = New System.Drawing.Size(62, 69)
        Me.grp角処理.TabIndex = 1
        Me.grp角処理.TabStop = False
        Me.grp角処理.Text = "角処理"
        '
        'lbl図形方向
        '
        Me.lbl図形方向.AutoSize = True
        Me.lbl図形方向.Location = New System.Drawing.Point(138, 131)
        Me.lbl図形方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形方向.Name = "lbl図形方向"
        Me.lbl図形方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl図形方向.TabIndex = 158
        Me.lbl図形方向.Text = "図形方向"
        Me.lbl図形方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo図形方向
        '
        Me.cbo図形方向.CausesValidation = False
        Me.cbo図形方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図形方向.FormattingEnabled = True
        Me.cbo図形方向.Location = New System.Drawing.Point(200, 128)
        Me.cbo図形方向.Name = "cbo図形方向"
        Me.cbo図形方向.Size = New System.Drawing.Size(80, 21)
        Me.cbo図形方向.TabIndex = 5
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 157
        Me.lblタイトル.Text = "角処理"
        '
        'grp形状
        '
        Me.grp形状.Controls.Add(Me.rdo形状_2)
        Me.grp形状.Controls.Add(Me.rdo形状_1)
        Me.grp形状.Location = New System.Drawing.Point(128, 48)
        Me.grp形状.Name = "grp形状"
        Me.grp形状.Size = New System.Drawing.Size(64, 69)
        Me.grp形状.TabIndex = 3
        Me.grp形状.TabStop = False
        Me.grp形状.Text = "形状"
        '
        'rdo形状_2
        '
        Me.rdo形状_2.AutoSize = True
        Me.rdo形状_2.Checked = True
        Me.rdo形状_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo形状_2.Name = "rdo形状_2"
        Me.rdo形状_2.Size = New System.Drawing.Size(51, 17)
        Me.rdo形状_2.TabIndex = 1
        Me.rdo形状_2.TabStop = True
        Me.rdo形状_2.Text = "谷角"
        Me.rdo形状_2.UseVisualStyleBackColor = True
        '
        'rdo形状_1
        '
        Me.rdo形状_1.AutoSize = True
        Me.rdo形状_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo形状_1.Name = "rdo形状_1"
        Me.rdo形状_1.Size = New System.Drawing.Size(51, 17)
        Me.rdo形状_1.TabIndex = 0
        Me.rdo形状_1.Text = "山角"
        '
        'grp入力方法
        '
        Me.grp入力方法.Controls.Add(Me.rdo入力方法_2)
        Me.grp入力方法.Controls.Add(Me.rdo入力方法_1)
        Me.grp入力方法.Location = New System.Drawing.Point(200, 48)
        Me.grp入力方法.Name = "grp入力方法"
        Me.grp入力方法.Size = New System.Drawing.Size(75, 69)
        Me.grp入力方法.TabIndex = 4
        Me.grp入力方法.TabStop = False
        Me.grp入力方法.Text = "入力方法"
        '
        'rdo入力方法_2
        '
        Me.rdo入力方法_2.AutoSize = True
        Me.rdo入力方法_2.Checked = True
        Me.rdo入力方法_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo入力方法_2.Name = "rdo入力方法_2"
        Me.rdo入力方法_2.Size = New System.Drawing.Size(46, 17)
        Me.rdo入力方法_2.TabIndex = 1
        Me.rdo入力方法_2.TabStop = True
        Me.rdo入力方法_2.Text = "３点"
        Me.rdo入力方法_2.UseVisualStyleBackColor = True
        '
        'rdo入力方法_1
        '
        Me.rdo入力方法_1.AutoSize = True
        Me.rdo入力方法_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo入力方法_1.Name = "rdo入力方法_1"
        Me.rdo入力方法_1.Size = New System.Drawing.Size(51, 17)
        Me.rdo入力方法_1.TabIndex = 0
        Me.rdo入力方法_1.Text = "直角"
        '
        'grp径方向
        '
        Me.grp径方向.Controls.Add(Me.rdo径方向_2)
        Me.grp径方向.Controls.Add(Me.rdo径方向_1)
        Me.grp径方向.Location = New System.Drawing.Point(312, 72)
        Me.grp径方向.Name = "grp径方向"
        Me.grp径方向.Size = New System.Drawing.Size(66, 69)
        Me.grp径方向.TabIndex = 8
        Me.grp径方向.TabStop = False
        Me.grp径方向.Text = "径方向"
        '
        'rdo径方向_2
        '
        Me.rdo径方向_2.AutoSize = True
        Me.rdo径方向_2.Checked = True
        Me.rdo径方向_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo径方向_2.Name = "rdo径方向_2"
        Me.rdo径方向_2.Size = New System.Drawing.Size(51, 17)
        Me.rdo径方向_2.TabIndex = 1
        Me.rdo径方向_2.TabStop = True
        Me.rdo径方向_2.Text = "下側"
        Me.rdo径方向_2.UseVisualStyleBackColor = True
        '
        'rdo径方向_1
        '
        Me.rdo径方向_1.AutoSize = True
        Me.rdo径方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo径方向_1.Name = "rdo径方向_1"
        Me.rdo径方向_1.Size = New System.Drawing.Size(51, 17)
        Me.rdo径方向_1.TabIndex = 0
        Me.rdo径方向_1.Text = "上側"
        '
        'chk面取り寸法使用
        '
        Me.chk面取り寸法使用.Location = New System.Drawing.Point(296, 152)
        Me.chk面取り寸法使用.Name = "chk面取り寸法使用"
        Me.chk面取り寸法使用.Size = New System.Drawing.Size(114, 24)
        Me.chk面取り寸法使用.TabIndex = 9
        Me.chk面取り寸法使用.Text = "面取り寸法使用"
        '
        'chk寸法線回避
        '
        Me.chk寸法線回避.Location = New System.Drawing.Point(304, 176)
        Me.chk寸法線回避.Name = "chk寸法線回避"
        Me.chk寸法線回避.Size = New System.Drawing.Size(96, 24)
        Me.chk寸法線回避.TabIndex = 10
        Me.chk寸法線回避.Text = "寸法線回避"
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(40, 280)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 19
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(48, 168)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 18
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn基準点3
        '
        Me.btn基準点3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点3.Location = New System.Drawing.Point(192, 168)
        Me.btn基準点3.Name = "btn基準点3"
        Me.btn基準点3.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点3.TabIndex = 20
        Me.btn基準点3.Text = "基準点3"
        Me.btn基準点3.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(112, 320)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 21
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(192, 320)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 22
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn面取り寸法
        '
        Me.btn面取り寸法.Location = New System.Drawing.Point(304, 200)
        Me.btn面取り寸法.Name = "btn面取り寸法"
        Me.btn面取り寸法.Size = New System.Drawing.Size(80, 25)
        Me.btn面取り寸法.TabIndex = 11
        Me.btn面取り寸法.Text = "面取り寸法"
        Me.btn面取り寸法.UseVisualStyleBackColor = True
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(98, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 180
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(160, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frm角処理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(430, 361)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.btn面取り寸法)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn基準点3)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.chk寸法線回避)
        Me.Controls.Add(Me.chk面取り寸法使用)
        Me.Controls.Add(Me.grp径方向)
        Me.Controls.Add(Me.grp入力方法)
        Me.Controls.Add(Me.grp形状)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl角の大きさ)
        Me.Controls.Add(Me.txt角の大きさ)
        Me.Controls.Add(Me.chk上下出力)
        Me.Controls.Add(Me.lbl直径)
        Me.Controls.Add(Me.txt直径)
        Me.Controls.Add(Me.grp角処理)
        Me.Controls.Add(Me.lbl図形方向)
        Me.Controls.Add(Me.cbo図形方向)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm角処理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp角処理.ResumeLayout(False)
        Me.grp角処理.PerformLayout()
        Me.grp形状.ResumeLayout(False)
        Me.grp形状.PerformLayout()
        Me.grp入力方法.ResumeLayout(False)
        Me.grp入力方法.PerformLayout()
        Me.grp径方向.ResumeLayout(False)
        Me.grp径方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo角処理_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo角処理_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents chk上下出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl直径 As System.Windows.Forms.Label
    Friend WithEvents txt直径 As System.Windows.Forms.TextBox
    Friend WithEvents grp角処理 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl図形方向 As System.Windows.Forms.Label
    Friend WithEvents cbo図形方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents grp形状 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo形状_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo形状_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp入力方法 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo入力方法_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo入力方法_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp径方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo径方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo径方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chk面取り寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk寸法線回避 As System.Windows.Forms.CheckBox
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn基準点3 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn面取り寸法 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
End Class
