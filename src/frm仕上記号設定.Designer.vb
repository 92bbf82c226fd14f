<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号設定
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
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl仕上_文字オフセット = New System.Windows.Forms.Label
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.lbl仕上_記号サイズ = New System.Windows.Forms.Label
        Me.txt記号サイズ = New System.Windows.Forms.TextBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Dim lbl仕上_文字サイズ As System.Windows.Forms.Label
        lbl仕上_文字サイズ = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl仕上_文字サイズ
        '
        lbl仕上_文字サイズ.AutoSize = True
        lbl仕上_文字サイズ.Location = New System.Drawing.Point(58, 51)
        lbl仕上_文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl仕上_文字サイズ.Name = "lbl仕上_文字サイズ"
        lbl仕上_文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl仕上_文字サイズ.TabIndex = 292
        lbl仕上_文字サイズ.Text = "文字サイズ"
        lbl仕上_文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(129, 19)
        Me.lblタイトル.TabIndex = 59
        Me.lblタイトル.Text = "仕上記号設定"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(112, 136)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 3
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl仕上_文字オフセット
        '
        Me.lbl仕上_文字オフセット.AutoSize = True
        Me.lbl仕上_文字オフセット.Location = New System.Drawing.Point(39, 75)
        Me.lbl仕上_文字オフセット.Name = "lbl仕上_文字オフセット"
        Me.lbl仕上_文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl仕上_文字オフセット.TabIndex = 294
        Me.lbl仕上_文字オフセット.Text = "文字オフセット"
        Me.lbl仕上_文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(128, 72)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 1
        '
        'lbl仕上_記号サイズ
        '
        Me.lbl仕上_記号サイズ.AutoSize = True
        Me.lbl仕上_記号サイズ.Location = New System.Drawing.Point(58, 99)
        Me.lbl仕上_記号サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl仕上_記号サイズ.Name = "lbl仕上_記号サイズ"
        Me.lbl仕上_記号サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl仕上_記号サイズ.TabIndex = 293
        Me.lbl仕上_記号サイズ.Text = "記号サイズ"
        Me.lbl仕上_記号サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt記号サイズ
        '
        Me.txt記号サイズ.Location = New System.Drawing.Point(128, 96)
        Me.txt記号サイズ.Name = "txt記号サイズ"
        Me.txt記号サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt記号サイズ.TabIndex = 2
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(128, 48)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 0
        '
        'frm仕上記号設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(225, 177)
        Me.Controls.Add(Me.lbl仕上_文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(Me.lbl仕上_記号サイズ)
        Me.Controls.Add(Me.txt記号サイズ)
        Me.Controls.Add(lbl仕上_文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm仕上記号設定"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "仕上記号設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents lbl仕上_記号サイズ As System.Windows.Forms.Label
    Friend WithEvents txt記号サイズ As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
End Class
