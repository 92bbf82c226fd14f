<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmバルーン設定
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmバルーン設定))
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl矢印サイズ = New System.Windows.Forms.Label
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox
        Me.cboバルーン形状 = New System.Windows.Forms.ComboBox
        Me.lblバルーン形状 = New System.Windows.Forms.Label
        Me.lbl文字サイズ = New System.Windows.Forms.Label
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.lblバルーン半径 = New System.Windows.Forms.Label
        Me.txtバルーン半径 = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        lbl矢印種類 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl矢印種類
        '
        lbl矢印種類.AutoSize = True
        lbl矢印種類.Location = New System.Drawing.Point(42, 147)
        lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl矢印種類.Name = "lbl矢印種類"
        lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        lbl矢印種類.TabIndex = 343
        lbl矢印種類.Text = "矢印種類"
        lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(104, 144)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 3
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(34, 171)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 342
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(104, 168)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 4
        '
        'cboバルーン形状
        '
        Me.cboバルーン形状.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cboバルーン形状.CausesValidation = False
        Me.cboバルーン形状.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboバルーン形状.FormattingEnabled = True
        Me.cboバルーン形状.Location = New System.Drawing.Point(104, 80)
        Me.cboバルーン形状.Name = "cboバルーン形状"
        Me.cboバルーン形状.Size = New System.Drawing.Size(64, 21)
        Me.cboバルーン形状.TabIndex = 1
        '
        'lblバルーン形状
        '
        Me.lblバルーン形状.AutoSize = True
        Me.lblバルーン形状.Location = New System.Drawing.Point(19, 83)
        Me.lblバルーン形状.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン形状.Name = "lblバルーン形状"
        Me.lblバルーン形状.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン形状.TabIndex = 340
        Me.lblバルーン形状.Text = "バルーン形状"
        Me.lblバルーン形状.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(34, 51)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 339
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(104, 48)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 0
        '
        'lblバルーン半径
        '
        Me.lblバルーン半径.AutoSize = True
        Me.lblバルーン半径.Location = New System.Drawing.Point(19, 107)
        Me.lblバルーン半径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン半径.Name = "lblバルーン半径"
        Me.lblバルーン半径.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン半径.TabIndex = 338
        Me.lblバルーン半径.Text = "バルーン半径"
        Me.lblバルーン半径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtバルーン半径
        '
        Me.txtバルーン半径.Location = New System.Drawing.Point(104, 104)
        Me.txtバルーン半径.Name = "txtバルーン半径"
        Me.txtバルーン半径.Size = New System.Drawing.Size(48, 20)
        Me.txtバルーン半径.TabIndex = 2
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(125, 19)
        Me.lblタイトル.TabIndex = 334
        Me.lblタイトル.Text = "バルーン設定"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(232, 200)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'frmバルーンサブ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(378, 241)
        Me.Controls.Add(lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.cboバルーン形状)
        Me.Controls.Add(Me.lblバルーン形状)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.lblバルーン半径)
        Me.Controls.Add(Me.txtバルーン半径)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmバルーンサブ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バルーン設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cboバルーン形状 As System.Windows.Forms.ComboBox
    Friend WithEvents lblバルーン形状 As System.Windows.Forms.Label
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lblバルーン半径 As System.Windows.Forms.Label
    Friend WithEvents txtバルーン半径 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
