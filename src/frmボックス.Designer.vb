<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmボックス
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmボックス))
        Me.lbl使用点数 = New System.Windows.Forms.Label()
        Me.lbl径 = New System.Windows.Forms.Label()
        Me.lbl長さ = New System.Windows.Forms.Label()
        Me.lbl基準点1 = New System.Windows.Forms.Label()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox()
        Me.txt径 = New System.Windows.Forms.TextBox()
        Me.txt長さ = New System.Windows.Forms.TextBox()
        Me.chk基準側線使用 = New System.Windows.Forms.CheckBox()
        Me.chk閉じ側線使用 = New System.Windows.Forms.CheckBox()
        Me.chk基準点移動 = New System.Windows.Forms.CheckBox()
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox()
        Me.grp基準点2 = New System.Windows.Forms.GroupBox()
        Me.rdo基準点2_2 = New System.Windows.Forms.RadioButton()
        Me.rdo基準点2_1 = New System.Windows.Forms.RadioButton()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.btn基準点2 = New System.Windows.Forms.Button()
        Me.btn寸法 = New System.Windows.Forms.Button()
        Me.lbl寸法横余分 = New System.Windows.Forms.Label()
        Me.txt寸法横余分 = New System.Windows.Forms.TextBox()
        Me.lbl寸法縦余分 = New System.Windows.Forms.Label()
        Me.txt寸法縦余分 = New System.Windows.Forms.TextBox()
        Me.chk寸法使用 = New System.Windows.Forms.CheckBox()
        Me.lbl余分長さ = New System.Windows.Forms.Label()
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox()
        Me.txt余分長さ = New System.Windows.Forms.TextBox()
        Me.lbl寸法方向 = New System.Windows.Forms.Label()
        Me.cbo寸法方向 = New System.Windows.Forms.ComboBox()
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox()
        lbl一括寸法 = New System.Windows.Forms.Label()
        Me.grp基準点2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(18, 43)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 198
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(18, 75)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 5
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl径
        '
        Me.lbl径.AutoSize = True
        Me.lbl径.Location = New System.Drawing.Point(249, 195)
        Me.lbl径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl径.Name = "lbl径"
        Me.lbl径.Size = New System.Drawing.Size(20, 13)
        Me.lbl径.TabIndex = 9
        Me.lbl径.Text = "径"
        Me.lbl径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl長さ
        '
        Me.lbl長さ.AutoSize = True
        Me.lbl長さ.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl長さ.Location = New System.Drawing.Point(127, 275)
        Me.lbl長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl長さ.Name = "lbl長さ"
        Me.lbl長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl長さ.TabIndex = 11
        Me.lbl長さ.Text = "長さ"
        Me.lbl長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(207, 51)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(54, 13)
        Me.lbl基準点1.TabIndex = 19
        Me.lbl基準点1.Text = "基準点１"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(312, 312)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 32
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(75, 19)
        Me.lblタイトル.TabIndex = 1
        Me.lblタイトル.Text = "ボックス"
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(80, 72)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 1
        '
        'txt径
        '
        Me.txt径.Location = New System.Drawing.Point(272, 192)
        Me.txt径.Name = "txt径"
        Me.txt径.Size = New System.Drawing.Size(65, 20)
        Me.txt径.TabIndex = 16
        '
        'txt長さ
        '
        Me.txt長さ.Location = New System.Drawing.Point(160, 272)
        Me.txt長さ.Name = "txt長さ"
        Me.txt長さ.Size = New System.Drawing.Size(65, 20)
        Me.txt長さ.TabIndex = 17
        '
        'chk基準側線使用
        '
        Me.chk基準側線使用.Location = New System.Drawing.Point(72, 248)
        Me.chk基準側線使用.Name = "chk基準側線使用"
        Me.chk基準側線使用.Size = New System.Drawing.Size(84, 24)
        Me.chk基準側線使用.TabIndex = 18
        Me.chk基準側線使用.Text = "基準側線"
        '
        'chk閉じ側線使用
        '
        Me.chk閉じ側線使用.Location = New System.Drawing.Point(248, 248)
        Me.chk閉じ側線使用.Name = "chk閉じ側線使用"
        Me.chk閉じ側線使用.Size = New System.Drawing.Size(84, 24)
        Me.chk閉じ側線使用.TabIndex = 19
        Me.chk閉じ側線使用.Text = "閉じ側線"
        '
        'chk基準点移動
        '
        Me.chk基準点移動.Location = New System.Drawing.Point(224, 88)
        Me.chk基準点移動.Name = "chk基準点移動"
        Me.chk基準点移動.Size = New System.Drawing.Size(144, 24)
        Me.chk基準点移動.TabIndex = 4
        Me.chk基準点移動.Text = "作図後に基準点移動"
        '
        'cbo基準点1
        '
        Me.cbo基準点1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点1.CausesValidation = False
        Me.cbo基準点1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点1.FormattingEnabled = True
        Me.cbo基準点1.Location = New System.Drawing.Point(264, 48)
        Me.cbo基準点1.MaxDropDownItems = 20
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(84, 21)
        Me.cbo基準点1.TabIndex = 2
        '
        'grp基準点2
        '
        Me.grp基準点2.Controls.Add(Me.rdo基準点2_2)
        Me.grp基準点2.Controls.Add(Me.rdo基準点2_1)
        Me.grp基準点2.Location = New System.Drawing.Point(384, 208)
        Me.grp基準点2.Name = "grp基準点2"
        Me.grp基準点2.Size = New System.Drawing.Size(134, 69)
        Me.grp基準点2.TabIndex = 3
        Me.grp基準点2.TabStop = False
        Me.grp基準点2.Text = "基準点２"
        '
        'rdo基準点2_2
        '
        Me.rdo基準点2_2.AutoSize = True
        Me.rdo基準点2_2.Checked = True
        Me.rdo基準点2_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo基準点2_2.Margin = New System.Windows.Forms.Padding(6)
        Me.rdo基準点2_2.Name = "rdo基準点2_2"
        Me.rdo基準点2_2.Size = New System.Drawing.Size(122, 17)
        Me.rdo基準点2_2.TabIndex = 1
        Me.rdo基準点2_2.TabStop = True
        Me.rdo基準点2_2.Text = "角度と距離を使用"
        Me.rdo基準点2_2.UseVisualStyleBackColor = True
        '
        'rdo基準点2_1
        '
        Me.rdo基準点2_1.AutoSize = True
        Me.rdo基準点2_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準点2_1.Margin = New System.Windows.Forms.Padding(6, 3, 6, 0)
        Me.rdo基準点2_1.Name = "rdo基準点2_1"
        Me.rdo基準点2_1.Size = New System.Drawing.Size(101, 17)
        Me.rdo基準点2_1.TabIndex = 0
        Me.rdo基準点2_1.Text = "角度だけ使用"
        Me.rdo基準点2_1.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(232, 312)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 31
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(152, 312)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 30
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(72, 120)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 25
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(248, 120)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 26
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(432, 172)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 11
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'lbl寸法横余分
        '
        Me.lbl寸法横余分.AutoSize = True
        Me.lbl寸法横余分.Location = New System.Drawing.Point(383, 123)
        Me.lbl寸法横余分.Name = "lbl寸法横余分"
        Me.lbl寸法横余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法横余分.TabIndex = 162
        Me.lbl寸法横余分.Text = "横余分"
        Me.lbl寸法横余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法横余分
        '
        Me.txt寸法横余分.Location = New System.Drawing.Point(432, 120)
        Me.txt寸法横余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法横余分.Name = "txt寸法横余分"
        Me.txt寸法横余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法横余分.TabIndex = 9
        '
        'lbl寸法縦余分
        '
        Me.lbl寸法縦余分.AutoSize = True
        Me.lbl寸法縦余分.Location = New System.Drawing.Point(383, 99)
        Me.lbl寸法縦余分.Name = "lbl寸法縦余分"
        Me.lbl寸法縦余分.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法縦余分.TabIndex = 161
        Me.lbl寸法縦余分.Text = "縦余分"
        Me.lbl寸法縦余分.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法縦余分
        '
        Me.txt寸法縦余分.Location = New System.Drawing.Point(432, 96)
        Me.txt寸法縦余分.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法縦余分.Name = "txt寸法縦余分"
        Me.txt寸法縦余分.Size = New System.Drawing.Size(56, 20)
        Me.txt寸法縦余分.TabIndex = 8
        '
        'chk寸法使用
        '
        Me.chk寸法使用.Location = New System.Drawing.Point(424, 72)
        Me.chk寸法使用.Name = "chk寸法使用"
        Me.chk寸法使用.Size = New System.Drawing.Size(78, 24)
        Me.chk寸法使用.TabIndex = 7
        Me.chk寸法使用.Text = "寸法使用"
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(373, 43)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 160
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(424, 16)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(65, 24)
        Me.chk基準線使用.TabIndex = 5
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(432, 40)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 6
        '
        'lbl寸法方向
        '
        Me.lbl寸法方向.AutoSize = True
        Me.lbl寸法方向.Location = New System.Drawing.Point(370, 147)
        Me.lbl寸法方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法方向.Name = "lbl寸法方向"
        Me.lbl寸法方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl寸法方向.TabIndex = 196
        Me.lbl寸法方向.Text = "寸法方向"
        Me.lbl寸法方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo寸法方向
        '
        Me.cbo寸法方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法方向.FormattingEnabled = True
        Me.cbo寸法方向.Location = New System.Drawing.Point(432, 144)
        Me.cbo寸法方向.Name = "cbo寸法方向"
        Me.cbo寸法方向.Size = New System.Drawing.Size(64, 21)
        Me.cbo寸法方向.TabIndex = 10
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(80, 40)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frmボックス
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(521, 353)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.lbl寸法方向)
        Me.Controls.Add(Me.cbo寸法方向)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.lbl寸法横余分)
        Me.Controls.Add(Me.txt寸法横余分)
        Me.Controls.Add(Me.lbl寸法縦余分)
        Me.Controls.Add(Me.txt寸法縦余分)
        Me.Controls.Add(Me.chk寸法使用)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.cbo基準点1)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.lbl基準点1)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.grp基準点2)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.lbl径)
        Me.Controls.Add(Me.txt径)
        Me.Controls.Add(Me.lbl長さ)
        Me.Controls.Add(Me.txt長さ)
        Me.Controls.Add(Me.chk基準側線使用)
        Me.Controls.Add(Me.chk閉じ側線使用)
        Me.Controls.Add(Me.chk基準点移動)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmボックス"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準点2.ResumeLayout(False)
        Me.grp基準点2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents txt径 As System.Windows.Forms.TextBox
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents chk基準側線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk閉じ側線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk基準点移動 As System.Windows.Forms.CheckBox
    Friend WithEvents cbo基準点1 As System.Windows.Forms.ComboBox
    Friend WithEvents grp基準点2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準点2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準点2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl基準点1 As System.Windows.Forms.Label
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents lbl径 As System.Windows.Forms.Label
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法横余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法方向 As System.Windows.Forms.Label
    Friend WithEvents cbo寸法方向 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
End Class
