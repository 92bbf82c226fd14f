<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm寸法設定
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
        Dim lbl文字サイズ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm寸法設定))
        Me.lblサンプルサブ2 = New System.Windows.Forms.Label
        Me.lblサンプルサブ1 = New System.Windows.Forms.Label
        Me.lblサンプル = New System.Windows.Forms.Label
        Me.lbl起点オフセット = New System.Windows.Forms.Label
        Me.txt起点オフセット = New System.Windows.Forms.TextBox
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl矢印サイズ = New System.Windows.Forms.Label
        Me.lbl寸法線延長長さ = New System.Windows.Forms.Label
        Me.lbl延長線長さ = New System.Windows.Forms.Label
        Me.lbl文字オフセット = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.txt延長線長さ = New System.Windows.Forms.TextBox
        Me.txt寸法線延長長さ = New System.Windows.Forms.TextBox
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.txt文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.lbl文字サイズ尺度 = New System.Windows.Forms.Label
        lbl矢印種類 = New System.Windows.Forms.Label
        lbl文字サイズ = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl矢印種類
        '
        lbl矢印種類.AutoSize = True
        lbl矢印種類.Location = New System.Drawing.Point(82, 107)
        lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl矢印種類.Name = "lbl矢印種類"
        lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        lbl矢印種類.TabIndex = 226
        lbl矢印種類.Text = "矢印種類"
        lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        lbl文字サイズ.AutoSize = True
        lbl文字サイズ.Location = New System.Drawing.Point(74, 51)
        lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字サイズ.Name = "lbl文字サイズ"
        lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl文字サイズ.TabIndex = 208
        lbl文字サイズ.Text = "文字サイズ"
        lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblサンプルサブ2
        '
        Me.lblサンプルサブ2.AutoSize = True
        Me.lblサンプルサブ2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプルサブ2.Location = New System.Drawing.Point(282, 170)
        Me.lblサンプルサブ2.Name = "lblサンプルサブ2"
        Me.lblサンプルサブ2.Size = New System.Drawing.Size(16, 16)
        Me.lblサンプルサブ2.TabIndex = 230
        Me.lblサンプルサブ2.Text = "0"
        '
        'lblサンプルサブ1
        '
        Me.lblサンプルサブ1.AutoSize = True
        Me.lblサンプルサブ1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプルサブ1.Location = New System.Drawing.Point(274, 154)
        Me.lblサンプルサブ1.Name = "lblサンプルサブ1"
        Me.lblサンプルサブ1.Size = New System.Drawing.Size(53, 16)
        Me.lblサンプルサブ1.TabIndex = 229
        Me.lblサンプルサブ1.Text = "+0.016"
        '
        'lblサンプル
        '
        Me.lblサンプル.AutoSize = True
        Me.lblサンプル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプル.Location = New System.Drawing.Point(232, 160)
        Me.lblサンプル.Name = "lblサンプル"
        Me.lblサンプル.Size = New System.Drawing.Size(48, 19)
        Me.lblサンプル.TabIndex = 228
        Me.lblサンプル.Text = "φ47"
        '
        'lbl起点オフセット
        '
        Me.lbl起点オフセット.AutoSize = True
        Me.lbl起点オフセット.Location = New System.Drawing.Point(55, 214)
        Me.lbl起点オフセット.Name = "lbl起点オフセット"
        Me.lbl起点オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl起点オフセット.TabIndex = 227
        Me.lbl起点オフセット.Text = "起点オフセット"
        Me.lbl起点オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt起点オフセット
        '
        Me.txt起点オフセット.Location = New System.Drawing.Point(144, 211)
        Me.txt起点オフセット.Name = "txt起点オフセット"
        Me.txt起点オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt起点オフセット.TabIndex = 6
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(144, 104)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 2
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(74, 131)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 219
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法線延長長さ
        '
        Me.lbl寸法線延長長さ.AutoSize = True
        Me.lbl寸法線延長長さ.Location = New System.Drawing.Point(69, 155)
        Me.lbl寸法線延長長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法線延長長さ.Name = "lbl寸法線延長長さ"
        Me.lbl寸法線延長長さ.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法線延長長さ.TabIndex = 217
        Me.lbl寸法線延長長さ.Text = "寸法線余分"
        Me.lbl寸法線延長長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl延長線長さ
        '
        Me.lbl延長線長さ.AutoSize = True
        Me.lbl延長線長さ.Location = New System.Drawing.Point(363, 176)
        Me.lbl延長線長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl延長線長さ.Name = "lbl延長線長さ"
        Me.lbl延長線長さ.Size = New System.Drawing.Size(98, 13)
        Me.lbl延長線長さ.TabIndex = 216
        Me.lbl延長線長さ.Text = "寸法補助線余分"
        Me.lbl延長線長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(55, 179)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 213
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(312, 264)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 8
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
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 210
        Me.lblタイトル.Text = "寸法設定"
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(144, 48)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 0
        '
        'txt延長線長さ
        '
        Me.txt延長線長さ.Location = New System.Drawing.Point(464, 173)
        Me.txt延長線長さ.Name = "txt延長線長さ"
        Me.txt延長線長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt延長線長さ.TabIndex = 7
        '
        'txt寸法線延長長さ
        '
        Me.txt寸法線延長長さ.Location = New System.Drawing.Point(144, 152)
        Me.txt寸法線延長長さ.Name = "txt寸法線延長長さ"
        Me.txt寸法線延長長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法線延長長さ.TabIndex = 4
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(144, 128)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 3
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(144, 176)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 5
        '
        'txt文字サイズ尺度
        '
        Me.txt文字サイズ尺度.Location = New System.Drawing.Point(144, 72)
        Me.txt文字サイズ尺度.Name = "txt文字サイズ尺度"
        Me.txt文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt文字サイズ尺度.TabIndex = 1
        Me.txt文字サイズ尺度.Visible = False
        '
        'lbl文字サイズ尺度
        '
        Me.lbl文字サイズ尺度.AutoSize = True
        Me.lbl文字サイズ尺度.Location = New System.Drawing.Point(22, 75)
        Me.lbl文字サイズ尺度.Name = "lbl文字サイズ尺度"
        Me.lbl文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl文字サイズ尺度.TabIndex = 231
        Me.lbl文字サイズ尺度.Text = "公差文字サイズ尺度"
        Me.lbl文字サイズ尺度.Visible = False
        '
        'frm寸法サブ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(537, 305)
        Me.Controls.Add(Me.lbl文字サイズ尺度)
        Me.Controls.Add(Me.lblサンプルサブ2)
        Me.Controls.Add(Me.lblサンプルサブ1)
        Me.Controls.Add(Me.lblサンプル)
        Me.Controls.Add(Me.lbl起点オフセット)
        Me.Controls.Add(Me.txt起点オフセット)
        Me.Controls.Add(lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.lbl寸法線延長長さ)
        Me.Controls.Add(Me.lbl延長線長さ)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ尺度)
        Me.Controls.Add(Me.txt延長線長さ)
        Me.Controls.Add(Me.txt寸法線延長長さ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm寸法サブ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "寸法設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblサンプルサブ2 As System.Windows.Forms.Label
    Friend WithEvents lblサンプルサブ1 As System.Windows.Forms.Label
    Friend WithEvents lblサンプル As System.Windows.Forms.Label
    Friend WithEvents lbl起点オフセット As System.Windows.Forms.Label
    Friend WithEvents txt起点オフセット As System.Windows.Forms.TextBox
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl寸法線延長長さ As System.Windows.Forms.Label
    Friend WithEvents lbl延長線長さ As System.Windows.Forms.Label
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents txt延長線長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法線延長長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字サイズ尺度 As System.Windows.Forms.Label
End Class
