<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm引出線設定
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
        Dim lbl矢印種類 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm引出線設定))
        Me.lbl文字サイズ = New System.Windows.Forms.Label
        Me.lblサブサンプル = New System.Windows.Forms.Label
        Me.lblサンプル = New System.Windows.Forms.Label
        Me.lbl文字サイズ尺度 = New System.Windows.Forms.Label
        Me.txt文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl矢印サイズ = New System.Windows.Forms.Label
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox
        Me.lbl文字オフセット = New System.Windows.Forms.Label
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        lbl矢印種類 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl矢印種類
        '
        lbl矢印種類.AutoSize = True
        lbl矢印種類.Location = New System.Drawing.Point(194, 147)
        lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl矢印種類.Name = "lbl矢印種類"
        lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        lbl矢印種類.TabIndex = 459
        lbl矢印種類.Text = "矢印種類"
        lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(130, 43)
        Me.lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 482
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblサブサンプル
        '
        Me.lblサブサンプル.AutoSize = True
        Me.lblサブサンプル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサブサンプル.Location = New System.Drawing.Point(136, 80)
        Me.lblサブサンプル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblサブサンプル.Name = "lblサブサンプル"
        Me.lblサブサンプル.Size = New System.Drawing.Size(37, 21)
        Me.lblサブサンプル.TabIndex = 481
        Me.lblサブサンプル.Text = "N9"
        Me.lblサブサンプル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblサンプル
        '
        Me.lblサンプル.AutoSize = True
        Me.lblサンプル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプル.Location = New System.Drawing.Point(96, 88)
        Me.lblサンプル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblサンプル.Name = "lblサンプル"
        Me.lblサンプル.Size = New System.Drawing.Size(49, 33)
        Me.lblサンプル.TabIndex = 480
        Me.lblサンプル.Text = "14"
        Me.lblサンプル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ尺度
        '
        Me.lbl文字サイズ尺度.AutoSize = True
        Me.lbl文字サイズ尺度.Location = New System.Drawing.Point(190, 83)
        Me.lbl文字サイズ尺度.Name = "lbl文字サイズ尺度"
        Me.lbl文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl文字サイズ尺度.TabIndex = 460
        Me.lbl文字サイズ尺度.Text = "公差文字サイズ尺度"
        Me.lbl文字サイズ尺度.Visible = False
        '
        'txt文字サイズ尺度
        '
        Me.txt文字サイズ尺度.Location = New System.Drawing.Point(312, 80)
        Me.txt文字サイズ尺度.Name = "txt文字サイズ尺度"
        Me.txt文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt文字サイズ尺度.TabIndex = 421
        Me.txt文字サイズ尺度.Visible = False
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(256, 144)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 426
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(186, 171)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 458
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(256, 168)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 427
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(223, 115)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 456
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(312, 112)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 422
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(200, 40)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 420
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(208, 208)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 452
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
        Me.lblタイトル.Size = New System.Drawing.Size(109, 19)
        Me.lblタイトル.TabIndex = 453
        Me.lblタイトル.Text = "引出線設定"
        '
        'frm引出線設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(409, 249)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(Me.lblサブサンプル)
        Me.Controls.Add(Me.lblサンプル)
        Me.Controls.Add(Me.lbl文字サイズ尺度)
        Me.Controls.Add(Me.txt文字サイズ尺度)
        Me.Controls.Add(lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm引出線サブ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "引出線設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents lblサブサンプル As System.Windows.Forms.Label
    Friend WithEvents lblサンプル As System.Windows.Forms.Label
    Friend WithEvents lbl文字サイズ尺度 As System.Windows.Forms.Label
    Friend WithEvents txt文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
