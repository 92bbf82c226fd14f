<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmハッチング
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmハッチング))
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.cboパターン = New System.Windows.Forms.ComboBox
        Me.lblパターン = New System.Windows.Forms.Label
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lbl使用点数 = New System.Windows.Forms.Label
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox
        Me.lbl角度 = New System.Windows.Forms.Label
        Me.txt角度 = New System.Windows.Forms.TextBox
        Me.lbl尺度 = New System.Windows.Forms.Label
        Me.txt尺度 = New System.Windows.Forms.TextBox
        Me.chk枠線使用 = New System.Windows.Forms.CheckBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn基準点4 = New System.Windows.Forms.Button
        Me.btn基準点3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(200, 208)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 6
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'cboパターン
        '
        Me.cboパターン.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cboパターン.CausesValidation = False
        Me.cboパターン.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboパターン.FormattingEnabled = True
        Me.cboパターン.Location = New System.Drawing.Point(208, 16)
        Me.cboパターン.MaxDropDownItems = 20
        Me.cboパターン.Name = "cboパターン"
        Me.cboパターン.Size = New System.Drawing.Size(112, 21)
        Me.cboパターン.TabIndex = 1
        '
        'lblパターン
        '
        Me.lblパターン.AutoSize = True
        Me.lblパターン.Location = New System.Drawing.Point(151, 19)
        Me.lblパターン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblパターン.Name = "lblパターン"
        Me.lblパターン.Size = New System.Drawing.Size(54, 13)
        Me.lblパターン.TabIndex = 37
        Me.lblパターン.Text = "パターン"
        Me.lblパターン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(24, 208)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 5
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(64, 248)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 9
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(144, 248)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 10
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(18, 51)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 25
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(80, 48)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 0
        '
        'lbl角度
        '
        Me.lbl角度.AutoSize = True
        Me.lbl角度.Location = New System.Drawing.Point(172, 43)
        Me.lbl角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角度.Name = "lbl角度"
        Me.lbl角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl角度.TabIndex = 31
        Me.lbl角度.Text = "角度"
        Me.lbl角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角度
        '
        Me.txt角度.Location = New System.Drawing.Point(208, 40)
        Me.txt角度.Name = "txt角度"
        Me.txt角度.Size = New System.Drawing.Size(48, 20)
        Me.txt角度.TabIndex = 2
        '
        'lbl尺度
        '
        Me.lbl尺度.AutoSize = True
        Me.lbl尺度.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl尺度.Location = New System.Drawing.Point(172, 67)
        Me.lbl尺度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl尺度.Name = "lbl尺度"
        Me.lbl尺度.Size = New System.Drawing.Size(33, 13)
        Me.lbl尺度.TabIndex = 34
        Me.lbl尺度.Text = "尺度"
        Me.lbl尺度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt尺度
        '
        Me.txt尺度.Location = New System.Drawing.Point(208, 64)
        Me.txt尺度.Name = "txt尺度"
        Me.txt尺度.Size = New System.Drawing.Size(48, 20)
        Me.txt尺度.TabIndex = 3
        '
        'chk枠線使用
        '
        Me.chk枠線使用.Location = New System.Drawing.Point(204, 156)
        Me.chk枠線使用.Name = "chk枠線使用"
        Me.chk枠線使用.Size = New System.Drawing.Size(84, 24)
        Me.chk枠線使用.TabIndex = 4
        Me.chk枠線使用.Text = "枠線使用"
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(97, 19)
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "ハッチング"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(224, 248)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 11
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn基準点4
        '
        Me.btn基準点4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点4.Location = New System.Drawing.Point(24, 104)
        Me.btn基準点4.Name = "btn基準点4"
        Me.btn基準点4.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点4.TabIndex = 8
        Me.btn基準点4.Text = "基準点4"
        Me.btn基準点4.UseVisualStyleBackColor = True
        '
        'btn基準点3
        '
        Me.btn基準点3.Location = New System.Drawing.Point(200, 104)
        Me.btn基準点3.Name = "btn基準点3"
        Me.btn基準点3.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点3.TabIndex = 7
        Me.btn基準点3.Text = "基準点3"
        Me.btn基準点3.UseVisualStyleBackColor = True
        '
        'frmハッチング
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(343, 289)
        Me.Controls.Add(Me.btn基準点4)
        Me.Controls.Add(Me.btn基準点3)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.cboパターン)
        Me.Controls.Add(Me.lblパターン)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.lbl角度)
        Me.Controls.Add(Me.txt角度)
        Me.Controls.Add(Me.lbl尺度)
        Me.Controls.Add(Me.txt尺度)
        Me.Controls.Add(Me.chk枠線使用)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmハッチング"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents cboパターン As System.Windows.Forms.ComboBox
    Friend WithEvents lblパターン As System.Windows.Forms.Label
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl角度 As System.Windows.Forms.Label
    Friend WithEvents txt角度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl尺度 As System.Windows.Forms.Label
    Friend WithEvents txt尺度 As System.Windows.Forms.TextBox
    Friend WithEvents chk枠線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn基準点4 As System.Windows.Forms.Button
    Friend WithEvents btn基準点3 As System.Windows.Forms.Button
End Class
