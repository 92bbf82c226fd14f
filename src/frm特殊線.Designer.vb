<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm特殊線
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm特殊線))
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lbl線種類 = New System.Windows.Forms.Label
        Me.cbo線種類 = New System.Windows.Forms.ComboBox
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl余分長さ = New System.Windows.Forms.Label
        Me.txt余分長さ = New System.Windows.Forms.TextBox
        Me.lbl直径 = New System.Windows.Forms.Label
        Me.txt直径 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(120, 184)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 4
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(48, 224)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 5
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(128, 224)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 6
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl線種類
        '
        Me.lbl線種類.AutoSize = True
        Me.lbl線種類.Location = New System.Drawing.Point(23, 51)
        Me.lbl線種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl線種類.Name = "lbl線種類"
        Me.lbl線種類.Size = New System.Drawing.Size(46, 13)
        Me.lbl線種類.TabIndex = 47
        Me.lbl線種類.Text = "線種類"
        Me.lbl線種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo線種類
        '
        Me.cbo線種類.CausesValidation = False
        Me.cbo線種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo線種類.FormattingEnabled = True
        Me.cbo線種類.Location = New System.Drawing.Point(72, 48)
        Me.cbo線種類.Name = "cbo線種類"
        Me.cbo線種類.Size = New System.Drawing.Size(96, 21)
        Me.cbo線種類.TabIndex = 0
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(193, 51)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 48
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(216, 48)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(56, 20)
        Me.txt幅.TabIndex = 1
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 46
        Me.lblタイトル.Text = "特殊線"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(208, 224)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 7
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl余分長さ
        '
        Me.lbl余分長さ.AutoSize = True
        Me.lbl余分長さ.Location = New System.Drawing.Point(45, 98)
        Me.lbl余分長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl余分長さ.Name = "lbl余分長さ"
        Me.lbl余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl余分長さ.TabIndex = 50
        Me.lbl余分長さ.Text = "余分長さ"
        Me.lbl余分長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt余分長さ
        '
        Me.txt余分長さ.Location = New System.Drawing.Point(104, 95)
        Me.txt余分長さ.Name = "txt余分長さ"
        Me.txt余分長さ.Size = New System.Drawing.Size(56, 20)
        Me.txt余分長さ.TabIndex = 2
        '
        'lbl直径
        '
        Me.lbl直径.AutoSize = True
        Me.lbl直径.Location = New System.Drawing.Point(68, 131)
        Me.lbl直径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl直径.Name = "lbl直径"
        Me.lbl直径.Size = New System.Drawing.Size(33, 13)
        Me.lbl直径.TabIndex = 52
        Me.lbl直径.Text = "直径"
        Me.lbl直径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt直径
        '
        Me.txt直径.Location = New System.Drawing.Point(104, 128)
        Me.txt直径.Name = "txt直径"
        Me.txt直径.Size = New System.Drawing.Size(56, 20)
        Me.txt直径.TabIndex = 3
        '
        'frm特殊線
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(323, 265)
        Me.Controls.Add(Me.lbl直径)
        Me.Controls.Add(Me.txt直径)
        Me.Controls.Add(Me.lbl余分長さ)
        Me.Controls.Add(Me.txt余分長さ)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lbl線種類)
        Me.Controls.Add(Me.cbo線種類)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm特殊線"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lbl線種類 As System.Windows.Forms.Label
    Friend WithEvents cbo線種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl直径 As System.Windows.Forms.Label
    Friend WithEvents txt直径 As System.Windows.Forms.TextBox
End Class
