<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm円弧溝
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm円弧溝))
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.lblR = New System.Windows.Forms.Label
        Me.txtR = New System.Windows.Forms.TextBox
        Me.lbl計算目的 = New System.Windows.Forms.Label
        Me.cbo計算目的 = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lbl深さ = New System.Windows.Forms.Label
        Me.txt深さ = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(104, 248)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 4
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'lblR
        '
        Me.lblR.AutoSize = True
        Me.lblR.Location = New System.Drawing.Point(22, 131)
        Me.lblR.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(15, 13)
        Me.lblR.TabIndex = 387
        Me.lblR.Text = "R"
        Me.lblR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtR
        '
        Me.txtR.Location = New System.Drawing.Point(40, 128)
        Me.txtR.Name = "txtR"
        Me.txtR.Size = New System.Drawing.Size(112, 20)
        Me.txtR.TabIndex = 1
        '
        'lbl計算目的
        '
        Me.lbl計算目的.AutoSize = True
        Me.lbl計算目的.Location = New System.Drawing.Point(26, 51)
        Me.lbl計算目的.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl計算目的.Name = "lbl計算目的"
        Me.lbl計算目的.Size = New System.Drawing.Size(59, 13)
        Me.lbl計算目的.TabIndex = 383
        Me.lbl計算目的.Text = "計算目的"
        Me.lbl計算目的.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo計算目的
        '
        Me.cbo計算目的.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo計算目的.FormattingEnabled = True
        Me.cbo計算目的.Location = New System.Drawing.Point(88, 48)
        Me.cbo計算目的.Name = "cbo計算目的"
        Me.cbo計算目的.Size = New System.Drawing.Size(64, 21)
        Me.cbo計算目的.TabIndex = 0
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(184, 248)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(171, 211)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 382
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(194, 208)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(72, 20)
        Me.txt幅.TabIndex = 3
        '
        'lbl深さ
        '
        Me.lbl深さ.AutoSize = True
        Me.lbl深さ.Location = New System.Drawing.Point(23, 167)
        Me.lbl深さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl深さ.Name = "lbl深さ"
        Me.lbl深さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl深さ.TabIndex = 381
        Me.lbl深さ.Text = "深さ"
        Me.lbl深さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt深さ
        '
        Me.txt深さ.Location = New System.Drawing.Point(56, 164)
        Me.txt深さ.Name = "txt深さ"
        Me.txt深さ.Size = New System.Drawing.Size(72, 20)
        Me.txt深さ.TabIndex = 2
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
        Me.lblタイトル.TabIndex = 378
        Me.lblタイトル.Text = "円弧溝"
        '
        'frm円弧溝
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(337, 289)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.txtR)
        Me.Controls.Add(Me.lbl計算目的)
        Me.Controls.Add(Me.cbo計算目的)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.lbl深さ)
        Me.Controls.Add(Me.txt深さ)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm円弧溝"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents txtR As System.Windows.Forms.TextBox
    Friend WithEvents lbl計算目的 As System.Windows.Forms.Label
    Friend WithEvents cbo計算目的 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl深さ As System.Windows.Forms.Label
    Friend WithEvents txt深さ As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
