<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号JIS70ミニ
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl粗さ = New System.Windows.Forms.Label
        Me.txt粗さ = New System.Windows.Forms.TextBox
        Me.chk使用 = New System.Windows.Forms.CheckBox
        Me.lbl表記 = New System.Windows.Forms.Label
        Me.cbo表記 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl記号数 = New System.Windows.Forms.Label
        Me.cbo記号数 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(208, 184)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 4
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl粗さ
        '
        Me.lbl粗さ.AutoSize = True
        Me.lbl粗さ.Location = New System.Drawing.Point(223, 91)
        Me.lbl粗さ.Name = "lbl粗さ"
        Me.lbl粗さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl粗さ.TabIndex = 160
        Me.lbl粗さ.Text = "粗さ"
        '
        'txt粗さ
        '
        Me.txt粗さ.Location = New System.Drawing.Point(256, 88)
        Me.txt粗さ.Name = "txt粗さ"
        Me.txt粗さ.Size = New System.Drawing.Size(56, 20)
        Me.txt粗さ.TabIndex = 3
        '
        'chk使用
        '
        Me.chk使用.Location = New System.Drawing.Point(48, 48)
        Me.chk使用.Name = "chk使用"
        Me.chk使用.Size = New System.Drawing.Size(54, 24)
        Me.chk使用.TabIndex = 0
        Me.chk使用.Text = "使用"
        '
        'lbl表記
        '
        Me.lbl表記.AutoSize = True
        Me.lbl表記.Location = New System.Drawing.Point(116, 67)
        Me.lbl表記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl表記.Name = "lbl表記"
        Me.lbl表記.Size = New System.Drawing.Size(33, 13)
        Me.lbl表記.TabIndex = 158
        Me.lbl表記.Text = "表記"
        Me.lbl表記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo表記
        '
        Me.cbo表記.CausesValidation = False
        Me.cbo表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo表記.FormattingEnabled = True
        Me.cbo表記.Location = New System.Drawing.Point(152, 64)
        Me.cbo表記.Name = "cbo表記"
        Me.cbo表記.Size = New System.Drawing.Size(70, 21)
        Me.cbo表記.TabIndex = 1
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(150, 19)
        Me.lblタイトル.TabIndex = 157
        Me.lblタイトル.Text = "仕上記号 JIS'70"
        '
        'lbl記号数
        '
        Me.lbl記号数.AutoSize = True
        Me.lbl記号数.Location = New System.Drawing.Point(23, 92)
        Me.lbl記号数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl記号数.Name = "lbl記号数"
        Me.lbl記号数.Size = New System.Drawing.Size(46, 13)
        Me.lbl記号数.TabIndex = 162
        Me.lbl記号数.Text = "記号数"
        Me.lbl記号数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo記号数
        '
        Me.cbo記号数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo記号数.FormattingEnabled = True
        Me.cbo記号数.Location = New System.Drawing.Point(72, 88)
        Me.cbo記号数.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo記号数.Name = "cbo記号数"
        Me.cbo記号数.Size = New System.Drawing.Size(64, 21)
        Me.cbo記号数.TabIndex = 2
        '
        'frm仕上記号JIS70ミニ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(337, 225)
        Me.Controls.Add(Me.lbl記号数)
        Me.Controls.Add(Me.cbo記号数)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl粗さ)
        Me.Controls.Add(Me.txt粗さ)
        Me.Controls.Add(Me.chk使用)
        Me.Controls.Add(Me.lbl表記)
        Me.Controls.Add(Me.cbo表記)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm仕上記号JIS70ミニ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "仕上記号 JIS'70"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl粗さ As System.Windows.Forms.Label
    Friend WithEvents txt粗さ As System.Windows.Forms.TextBox
    Friend WithEvents chk使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl表記 As System.Windows.Forms.Label
    Friend WithEvents cbo表記 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl記号数 As System.Windows.Forms.Label
    Friend WithEvents cbo記号数 As System.Windows.Forms.ComboBox
End Class
