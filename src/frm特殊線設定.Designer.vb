<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm特殊線設定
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
        Dim lbl短縮線_幅 As System.Windows.Forms.Label
        Me.lbl短縮線_余分長さ = New System.Windows.Forms.Label()
        Me.txt短縮線_余分長さ = New System.Windows.Forms.TextBox()
        Me.txt短縮線_幅 = New System.Windows.Forms.TextBox()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lbl断面曲線_余分長さ = New System.Windows.Forms.Label()
        Me.txt断面曲線_余分長さ = New System.Windows.Forms.TextBox()
        Me.txt断面曲線_幅 = New System.Windows.Forms.TextBox()
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label()
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label()
        Me.lbl断面曲線_幅 = New System.Windows.Forms.Label()
        lbl短縮線_幅 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl短縮線_幅
        '
        lbl短縮線_幅.AutoSize = True
        lbl短縮線_幅.Location = New System.Drawing.Point(25, 75)
        lbl短縮線_幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl短縮線_幅.Name = "lbl短縮線_幅"
        lbl短縮線_幅.Size = New System.Drawing.Size(20, 13)
        lbl短縮線_幅.TabIndex = 300
        lbl短縮線_幅.Text = "幅"
        lbl短縮線_幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl短縮線_余分長さ
        '
        Me.lbl短縮線_余分長さ.AutoSize = True
        Me.lbl短縮線_余分長さ.Location = New System.Drawing.Point(125, 115)
        Me.lbl短縮線_余分長さ.Name = "lbl短縮線_余分長さ"
        Me.lbl短縮線_余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl短縮線_余分長さ.TabIndex = 302
        Me.lbl短縮線_余分長さ.Text = "余分長さ"
        Me.lbl短縮線_余分長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt短縮線_余分長さ
        '
        Me.txt短縮線_余分長さ.Location = New System.Drawing.Point(184, 112)
        Me.txt短縮線_余分長さ.Name = "txt短縮線_余分長さ"
        Me.txt短縮線_余分長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt短縮線_余分長さ.TabIndex = 1
        '
        'txt短縮線_幅
        '
        Me.txt短縮線_幅.Location = New System.Drawing.Point(48, 72)
        Me.txt短縮線_幅.Name = "txt短縮線_幅"
        Me.txt短縮線_幅.Size = New System.Drawing.Size(48, 20)
        Me.txt短縮線_幅.TabIndex = 0
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(109, 19)
        Me.lblタイトル.TabIndex = 299
        Me.lblタイトル.Text = "特殊線設定"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(120, 216)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 4
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl断面曲線_余分長さ
        '
        Me.lbl断面曲線_余分長さ.AutoSize = True
        Me.lbl断面曲線_余分長さ.Location = New System.Drawing.Point(357, 115)
        Me.lbl断面曲線_余分長さ.Name = "lbl断面曲線_余分長さ"
        Me.lbl断面曲線_余分長さ.Size = New System.Drawing.Size(56, 13)
        Me.lbl断面曲線_余分長さ.TabIndex = 306
        Me.lbl断面曲線_余分長さ.Text = "余分長さ"
        Me.lbl断面曲線_余分長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl断面曲線_余分長さ.Visible = False
        '
        'txt断面曲線_余分長さ
        '
        Me.txt断面曲線_余分長さ.Location = New System.Drawing.Point(416, 112)
        Me.txt断面曲線_余分長さ.Name = "txt断面曲線_余分長さ"
        Me.txt断面曲線_余分長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt断面曲線_余分長さ.TabIndex = 3
        Me.txt断面曲線_余分長さ.Visible = False
        '
        'txt断面曲線_幅
        '
        Me.txt断面曲線_幅.Location = New System.Drawing.Point(280, 72)
        Me.txt断面曲線_幅.Name = "txt断面曲線_幅"
        Me.txt断面曲線_幅.Size = New System.Drawing.Size(48, 20)
        Me.txt断面曲線_幅.TabIndex = 2
        Me.txt断面曲線_幅.Visible = False
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(40, 48)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(59, 16)
        Me.lbl項目タイトル1.TabIndex = 307
        Me.lbl項目タイトル1.Text = "短縮線"
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(272, 48)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル2.TabIndex = 308
        Me.lbl項目タイトル2.Text = "断面曲線"
        Me.lbl項目タイトル2.Visible = False
        '
        'lbl断面曲線_幅
        '
        Me.lbl断面曲線_幅.AutoSize = True
        Me.lbl断面曲線_幅.Location = New System.Drawing.Point(257, 75)
        Me.lbl断面曲線_幅.Name = "lbl断面曲線_幅"
        Me.lbl断面曲線_幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl断面曲線_幅.TabIndex = 309
        Me.lbl断面曲線_幅.Text = "幅"
        Me.lbl断面曲線_幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl断面曲線_幅.Visible = False
        '
        'frm特殊線設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(489, 257)
        Me.Controls.Add(Me.lbl断面曲線_幅)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.lbl断面曲線_余分長さ)
        Me.Controls.Add(Me.txt断面曲線_余分長さ)
        Me.Controls.Add(Me.txt断面曲線_幅)
        Me.Controls.Add(Me.lbl短縮線_余分長さ)
        Me.Controls.Add(Me.txt短縮線_余分長さ)
        Me.Controls.Add(lbl短縮線_幅)
        Me.Controls.Add(Me.txt短縮線_幅)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm特殊線設定"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特殊線設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl短縮線_余分長さ As System.Windows.Forms.Label
    Friend WithEvents txt短縮線_余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt短縮線_幅 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl断面曲線_余分長さ As System.Windows.Forms.Label
    Friend WithEvents txt断面曲線_余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt断面曲線_幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents lbl断面曲線_幅 As System.Windows.Forms.Label
End Class
