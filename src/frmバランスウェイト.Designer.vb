<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmバランスウェイト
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmバランスウェイト))
        Me.rdo溶接方向_1 = New System.Windows.Forms.RadioButton
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.rdo溶接方向_2 = New System.Windows.Forms.RadioButton
        Me.grp溶接方向 = New System.Windows.Forms.GroupBox
        Me.lbl文字サイズ = New System.Windows.Forms.Label
        Me.lblパイプ厚さ = New System.Windows.Forms.Label
        Me.lblビス止め数 = New System.Windows.Forms.Label
        Me.lbl縦幅 = New System.Windows.Forms.Label
        Me.lbl皿ビス呼び = New System.Windows.Forms.Label
        Me.lbl横幅 = New System.Windows.Forms.Label
        Me.lbl皿ビス長さ = New System.Windows.Forms.Label
        Me.lbl上下基準位置 = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.grp形状 = New System.Windows.Forms.GroupBox
        Me.rdo形状_2 = New System.Windows.Forms.RadioButton
        Me.rdo形状_1 = New System.Windows.Forms.RadioButton
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo皿ビス呼び = New System.Windows.Forms.ComboBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.txtパイプ厚さ = New System.Windows.Forms.TextBox
        Me.txt縦幅 = New System.Windows.Forms.TextBox
        Me.cbo上下基準位置 = New System.Windows.Forms.ComboBox
        Me.txt横幅 = New System.Windows.Forms.TextBox
        Me.grpビス止め方向 = New System.Windows.Forms.GroupBox
        Me.rdoビス止め方向_2 = New System.Windows.Forms.RadioButton
        Me.rdoビス止め方向_1 = New System.Windows.Forms.RadioButton
        Me.cbo左右基準位置 = New System.Windows.Forms.ComboBox
        Me.lbl溶接サイズ = New System.Windows.Forms.Label
        Me.txt溶接サイズ = New System.Windows.Forms.TextBox
        Me.cboビス止め数 = New System.Windows.Forms.ComboBox
        Me.cbo皿ビス長さ = New System.Windows.Forms.ComboBox
        Me.lbl余分長さ = New System.Windows.Forms.Label
        Me.chk基準線使用 = New System.Windows.Forms.CheckBox
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.grp溶接方向.SuspendLayout()
        Me.grp形状.SuspendLayout()
        Me.grpビス止め方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdo溶接方向_1
        '
        Me.rdo溶接方向_1.AutoSize = True
        Me.rdo溶接方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo溶接方向_1.Name = "rdo溶接方向_1"
        Me.rdo溶接方向_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo溶接方向_1.TabIndex = 0
        Me.rdo溶接方向_1.Text = "左"
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(328, 272)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 15
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'rdo溶接方向_2
        '
        Me.rdo溶接方向_2.AutoSize = True
        Me.rdo溶接方向_2.Checked = True
        Me.rdo溶接方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo溶接方向_2.Name = "rdo溶接方向_2"
        Me.rdo溶接方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo溶接方向_2.TabIndex = 1
        Me.rdo溶接方向_2.TabStop = True
        Me.rdo溶接方向_2.Text = "右"
        Me.rdo溶接方向_2.UseVisualStyleBackColor = True
        '
        'grp溶接方向
        '
        Me.grp溶接方向.Controls.Add(Me.rdo溶接方向_2)
        Me.grp溶接方向.Controls.Add(Me.rdo溶接方向_1)
        Me.grp溶接方向.Location = New System.Drawing.Point(176, 32)
        Me.grp溶接方向.Name = "grp溶接方向"
        Me.grp溶接方向.Size = New System.Drawing.Size(97, 45)
        Me.grp溶接方向.TabIndex = 1
        Me.grp溶接方向.TabStop = False
        Me.grp溶接方向.Text = "溶接方向"
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(290, 195)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 203
        Me.lbl文字サイズ.Text = "文字サイズ"
        '
        'lblパイプ厚さ
        '
        Me.lblパイプ厚さ.AutoSize = True
        Me.lblパイプ厚さ.Location = New System.Drawing.Point(20, 228)
        Me.lblパイプ厚さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblパイプ厚さ.Name = "lblパイプ厚さ"
        Me.lblパイプ厚さ.Size = New System.Drawing.Size(65, 13)
        Me.lblパイプ厚さ.TabIndex = 202
        Me.lblパイプ厚さ.Text = "パイプ厚さ"
        Me.lblパイプ厚さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblビス止め数
        '
        Me.lblビス止め数.AutoSize = True
        Me.lblビス止め数.Location = New System.Drawing.Point(322, 107)
        Me.lblビス止め数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblビス止め数.Name = "lblビス止め数"
        Me.lblビス止め数.Size = New System.Drawing.Size(67, 13)
        Me.lblビス止め数.TabIndex = 200
        Me.lblビス止め数.Text = "ビス止め数"
        Me.lblビス止め数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl縦幅
        '
        Me.lbl縦幅.AutoSize = True
        Me.lbl縦幅.Location = New System.Drawing.Point(52, 195)
        Me.lbl縦幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縦幅.Name = "lbl縦幅"
        Me.lbl縦幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl縦幅.TabIndex = 199
        Me.lbl縦幅.Text = "縦幅"
        Me.lbl縦幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl皿ビス呼び
        '
        Me.lbl皿ビス呼び.AutoSize = True
        Me.lbl皿ビス呼び.Location = New System.Drawing.Point(321, 131)
        Me.lbl皿ビス呼び.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl皿ビス呼び.Name = "lbl皿ビス呼び"
        Me.lbl皿ビス呼び.Size = New System.Drawing.Size(68, 13)
        Me.lbl皿ビス呼び.TabIndex = 197
        Me.lbl皿ビス呼び.Text = "皿ビス呼び"
        Me.lbl皿ビス呼び.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl横幅
        '
        Me.lbl横幅.AutoSize = True
        Me.lbl横幅.Location = New System.Drawing.Point(180, 131)
        Me.lbl横幅.Name = "lbl横幅"
        Me.lbl横幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl横幅.TabIndex = 195
        Me.lbl横幅.Text = "横幅"
        Me.lbl横幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl皿ビス長さ
        '
        Me.lbl皿ビス長さ.AutoSize = True
        Me.lbl皿ビス長さ.Location = New System.Drawing.Point(324, 155)
        Me.lbl皿ビス長さ.Name = "lbl皿ビス長さ"
        Me.lbl皿ビス長さ.Size = New System.Drawing.Size(65, 13)
        Me.lbl皿ビス長さ.TabIndex = 194
        Me.lbl皿ビス長さ.Text = "皿ビス長さ"
        Me.lbl皿ビス長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl上下基準位置
        '
        Me.lbl上下基準位置.AutoSize = True
        Me.lbl上下基準位置.Location = New System.Drawing.Point(154, 91)
        Me.lbl上下基準位置.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上下基準位置.Name = "lbl上下基準位置"
        Me.lbl上下基準位置.Size = New System.Drawing.Size(59, 13)
        Me.lbl上下基準位置.TabIndex = 193
        Me.lbl上下基準位置.Text = "基準位置"
        Me.lbl上下基準位置.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(136, 312)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(63, 25)
        Me.btn初期化.TabIndex = 16
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(216, 312)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(63, 25)
        Me.btn作図.TabIndex = 17
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(296, 312)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(63, 25)
        Me.btn戻る.TabIndex = 18
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'grp形状
        '
        Me.grp形状.Controls.Add(Me.rdo形状_2)
        Me.grp形状.Controls.Add(Me.rdo形状_1)
        Me.grp形状.Location = New System.Drawing.Point(24, 48)
        Me.grp形状.Name = "grp形状"
        Me.grp形状.Size = New System.Drawing.Size(114, 69)
        Me.grp形状.TabIndex = 0
        Me.grp形状.TabStop = False
        Me.grp形状.Text = "形状"
        '
        'rdo形状_2
        '
        Me.rdo形状_2.AutoSize = True
        Me.rdo形状_2.Checked = True
        Me.rdo形状_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo形状_2.Name = "rdo形状_2"
        Me.rdo形状_2.Size = New System.Drawing.Size(98, 17)
        Me.rdo形状_2.TabIndex = 1
        Me.rdo形状_2.TabStop = True
        Me.rdo形状_2.Text = "内径ビス止め"
        Me.rdo形状_2.UseVisualStyleBackColor = True
        '
        'rdo形状_1
        '
        Me.rdo形状_1.AutoSize = True
        Me.rdo形状_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo形状_1.Name = "rdo形状_1"
        Me.rdo形状_1.Size = New System.Drawing.Size(77, 17)
        Me.rdo形状_1.TabIndex = 0
        Me.rdo形状_1.Text = "側面溶接"
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(139, 19)
        Me.lblタイトル.TabIndex = 192
        Me.lblタイトル.Text = "バランスウェイト"
        '
        'cbo皿ビス呼び
        '
        Me.cbo皿ビス呼び.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo皿ビス呼び.FormattingEnabled = True
        Me.cbo皿ビス呼び.Location = New System.Drawing.Point(392, 128)
        Me.cbo皿ビス呼び.MaxDropDownItems = 20
        Me.cbo皿ビス呼び.Name = "cbo皿ビス呼び"
        Me.cbo皿ビス呼び.Size = New System.Drawing.Size(64, 21)
        Me.cbo皿ビス呼び.TabIndex = 13
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(360, 192)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(56, 20)
        Me.txt文字サイズ.TabIndex = 10
        '
        'txtパイプ厚さ
        '
        Me.txtパイプ厚さ.Location = New System.Drawing.Point(88, 225)
        Me.txtパイプ厚さ.Name = "txtパイプ厚さ"
        Me.txtパイプ厚さ.Size = New System.Drawing.Size(56, 20)
        Me.txtパイプ厚さ.TabIndex = 9
        '
        'txt縦幅
        '
        Me.txt縦幅.Location = New System.Drawing.Point(88, 192)
        Me.txt縦幅.Name = "txt縦幅"
        Me.txt縦幅.Size = New System.Drawing.Size(56, 20)
        Me.txt縦幅.TabIndex = 8
        '
        'cbo上下基準位置
        '
        Me.cbo上下基準位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo上下基準位置.FormattingEnabled = True
        Me.cbo上下基準位置.Location = New System.Drawing.Point(216, 88)
        Me.cbo上下基準位置.Name = "cbo上下基準位置"
        Me.cbo上下基準位置.Size = New System.Drawing.Size(64, 21)
        Me.cbo上下基準位置.TabIndex = 3
        '
        'txt横幅
        '
        Me.txt横幅.Location = New System.Drawing.Point(216, 128)
        Me.txt横幅.Name = "txt横幅"
        Me.txt横幅.Size = New System.Drawing.Size(56, 20)
        Me.txt横幅.TabIndex = 7
        '
        'grpビス止め方向
        '
        Me.grpビス止め方向.Controls.Add(Me.rdoビス止め方向_2)
        Me.grpビス止め方向.Controls.Add(Me.rdoビス止め方向_1)
        Me.grpビス止め方向.Location = New System.Drawing.Point(296, 8)
        Me.grpビス止め方向.Name = "grpビス止め方向"
        Me.grpビス止め方向.Size = New System.Drawing.Size(97, 45)
        Me.grpビス止め方向.TabIndex = 2
        Me.grpビス止め方向.TabStop = False
        Me.grpビス止め方向.Text = "ビス止め方向"
        '
        'rdoビス止め方向_2
        '
        Me.rdoビス止め方向_2.AutoSize = True
        Me.rdoビス止め方向_2.Checked = True
        Me.rdoビス止め方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdoビス止め方向_2.Name = "rdoビス止め方向_2"
        Me.rdoビス止め方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdoビス止め方向_2.TabIndex = 1
        Me.rdoビス止め方向_2.TabStop = True
        Me.rdoビス止め方向_2.Text = "下"
        Me.rdoビス止め方向_2.UseVisualStyleBackColor = True
        '
        'rdoビス止め方向_1
        '
        Me.rdoビス止め方向_1.AutoSize = True
        Me.rdoビス止め方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdoビス止め方向_1.Name = "rdoビス止め方向_1"
        Me.rdoビス止め方向_1.Size = New System.Drawing.Size(38, 17)
        Me.rdoビス止め方向_1.TabIndex = 0
        Me.rdoビス止め方向_1.Text = "上"
        '
        'cbo左右基準位置
        '
        Me.cbo左右基準位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左右基準位置.FormattingEnabled = True
        Me.cbo左右基準位置.Location = New System.Drawing.Point(232, 88)
        Me.cbo左右基準位置.Name = "cbo左右基準位置"
        Me.cbo左右基準位置.Size = New System.Drawing.Size(64, 21)
        Me.cbo左右基準位置.TabIndex = 4
        '
        'lbl溶接サイズ
        '
        Me.lbl溶接サイズ.AutoSize = True
        Me.lbl溶接サイズ.Location = New System.Drawing.Point(290, 227)
        Me.lbl溶接サイズ.Name = "lbl溶接サイズ"
        Me.lbl溶接サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl溶接サイズ.TabIndex = 211
        Me.lbl溶接サイズ.Text = "溶接サイズ"
        '
        'txt溶接サイズ
        '
        Me.txt溶接サイズ.Location = New System.Drawing.Point(360, 224)
        Me.txt溶接サイズ.Name = "txt溶接サイズ"
        Me.txt溶接サイズ.Size = New System.Drawing.Size(56, 20)
        Me.txt溶接サイズ.TabIndex = 11
        '
        'cboビス止め数
        '
        Me.cboビス止め数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboビス止め数.FormattingEnabled = True
        Me.cboビス止め数.Location = New System.Drawing.Point(392, 104)
        Me.cboビス止め数.MaxDropDownItems = 20
        Me.cboビス止め数.Name = "cboビス止め数"
        Me.cboビス止め数.Size = New System.Drawing.Size(64, 21)
        Me.cboビス止め数.TabIndex = 12
        '
        'cbo皿ビス長さ
        '
        Me.cbo皿ビス長さ.FormattingEnabled = True
        Me.cbo皿ビス長さ.Location = New System.Drawing.Point(392, 152)
        Me.cbo皿ビス長さ.MaxDropDownItems = 20
        Me.cbo皿ビス長さ.Name = "cbo皿ビス長さ"
        Me.cbo皿ビス長さ.Size = New System.Drawing.Size(64, 21)
        Me.cbo皿ビス長さ.TabIndex = 14
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(301, 83)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 214
        Me.lbl余分長さ.Text = "余分長さ"
        '
        'chk基準線使用
        '
        Me.chk基準線使用.Location = New System.Drawing.Point(352, 56)
        Me.chk基準線使用.Name = "chk基準線使用"
        Me.chk基準線使用.Size = New System.Drawing.Size(69, 24)
        Me.chk基準線使用.TabIndex = 5
        Me.chk基準線使用.Text = "基準線"
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(360, 80)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 6
        '
        'frmバランスウェイト
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(481, 353)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.chk基準線使用)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.cbo皿ビス長さ)
        Me.Controls.Add(Me.cbo上下基準位置)
        Me.Controls.Add(Me.cboビス止め数)
        Me.Controls.Add(Me.lbl溶接サイズ)
        Me.Controls.Add(Me.txt溶接サイズ)
        Me.Controls.Add(Me.grpビス止め方向)
        Me.Controls.Add(Me.cbo左右基準位置)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.grp溶接方向)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(Me.lblパイプ厚さ)
        Me.Controls.Add(Me.lblビス止め数)
        Me.Controls.Add(Me.lbl縦幅)
        Me.Controls.Add(Me.lbl皿ビス呼び)
        Me.Controls.Add(Me.lbl横幅)
        Me.Controls.Add(Me.lbl皿ビス長さ)
        Me.Controls.Add(Me.lbl上下基準位置)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.grp形状)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.cbo皿ビス呼び)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.txtパイプ厚さ)
        Me.Controls.Add(Me.txt縦幅)
        Me.Controls.Add(Me.txt横幅)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmバランスウェイト"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp溶接方向.ResumeLayout(False)
        Me.grp溶接方向.PerformLayout()
        Me.grp形状.ResumeLayout(False)
        Me.grp形状.PerformLayout()
        Me.grpビス止め方向.ResumeLayout(False)
        Me.grpビス止め方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo溶接方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents rdo溶接方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents grp溶接方向 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents lblパイプ厚さ As System.Windows.Forms.Label
    Friend WithEvents lblビス止め数 As System.Windows.Forms.Label
    Friend WithEvents lbl縦幅 As System.Windows.Forms.Label
    Friend WithEvents lbl皿ビス呼び As System.Windows.Forms.Label
    Friend WithEvents lbl横幅 As System.Windows.Forms.Label
    Friend WithEvents lbl皿ビス長さ As System.Windows.Forms.Label
    Friend WithEvents lbl上下基準位置 As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents grp形状 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo形状_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo形状_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo皿ビス呼び As System.Windows.Forms.ComboBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents txtパイプ厚さ As System.Windows.Forms.TextBox
    Friend WithEvents txt縦幅 As System.Windows.Forms.TextBox
    Friend WithEvents cbo上下基準位置 As System.Windows.Forms.ComboBox
    Friend WithEvents txt横幅 As System.Windows.Forms.TextBox
    Friend WithEvents grpビス止め方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoビス止め方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoビス止め方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo左右基準位置 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl溶接サイズ As System.Windows.Forms.Label
    Friend WithEvents txt溶接サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cboビス止め数 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo皿ビス長さ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
End Class
