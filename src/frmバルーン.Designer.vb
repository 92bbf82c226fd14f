<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmバルーン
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
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmバルーン))
        Me.lbl矢印種類 = New System.Windows.Forms.Label()
        Me.btn基準点2 = New System.Windows.Forms.Button()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.lbl使用点数 = New System.Windows.Forms.Label()
        Me.cbo使用点数 = New System.Windows.Forms.ComboBox()
        Me.lbl縦距離 = New System.Windows.Forms.Label()
        Me.txt縦距離 = New System.Windows.Forms.TextBox()
        Me.lbl横距離 = New System.Windows.Forms.Label()
        Me.txt横距離 = New System.Windows.Forms.TextBox()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.cboバルーン形状 = New System.Windows.Forms.ComboBox()
        Me.lblバルーン形状 = New System.Windows.Forms.Label()
        Me.lbl文字サイズ = New System.Windows.Forms.Label()
        Me.txt文字サイズ = New System.Windows.Forms.TextBox()
        Me.lblバルーン半径 = New System.Windows.Forms.Label()
        Me.txtバルーン半径 = New System.Windows.Forms.TextBox()
        Me.lbl内容 = New System.Windows.Forms.Label()
        Me.txt内容 = New System.Windows.Forms.TextBox()
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox()
        Me.lbl矢印サイズ = New System.Windows.Forms.Label()
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox()
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox()
        lbl一括寸法 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl矢印種類
        '
        Me.lbl矢印種類.AutoSize = True
        Me.lbl矢印種類.Location = New System.Drawing.Point(42, 203)
        Me.lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印種類.Name = "lbl矢印種類"
        Me.lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl矢印種類.TabIndex = 319
        Me.lbl矢印種類.Text = "矢印種類"
        Me.lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(360, 64)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 16
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(360, 232)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 15
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(144, 272)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 17
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(224, 272)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 18
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl使用点数
        '
        Me.lbl使用点数.AutoSize = True
        Me.lbl使用点数.Location = New System.Drawing.Point(42, 51)
        Me.lbl使用点数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl使用点数.Name = "lbl使用点数"
        Me.lbl使用点数.Size = New System.Drawing.Size(59, 13)
        Me.lbl使用点数.TabIndex = 24
        Me.lbl使用点数.Text = "使用点数"
        Me.lbl使用点数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo使用点数
        '
        Me.cbo使用点数.CausesValidation = False
        Me.cbo使用点数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo使用点数.FormattingEnabled = True
        Me.cbo使用点数.Location = New System.Drawing.Point(104, 48)
        Me.cbo使用点数.Name = "cbo使用点数"
        Me.cbo使用点数.Size = New System.Drawing.Size(53, 21)
        Me.cbo使用点数.TabIndex = 1
        '
        'lbl縦距離
        '
        Me.lbl縦距離.AutoSize = True
        Me.lbl縦距離.Location = New System.Drawing.Point(351, 163)
        Me.lbl縦距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縦距離.Name = "lbl縦距離"
        Me.lbl縦距離.Size = New System.Drawing.Size(46, 13)
        Me.lbl縦距離.TabIndex = 30
        Me.lbl縦距離.Text = "縦距離"
        Me.lbl縦距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt縦距離
        '
        Me.txt縦距離.Location = New System.Drawing.Point(400, 160)
        Me.txt縦距離.Name = "txt縦距離"
        Me.txt縦距離.Size = New System.Drawing.Size(65, 20)
        Me.txt縦距離.TabIndex = 9
        '
        'lbl横距離
        '
        Me.lbl横距離.AutoSize = True
        Me.lbl横距離.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl横距離.Location = New System.Drawing.Point(215, 51)
        Me.lbl横距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl横距離.Name = "lbl横距離"
        Me.lbl横距離.Size = New System.Drawing.Size(46, 13)
        Me.lbl横距離.TabIndex = 33
        Me.lbl横距離.Text = "横距離"
        Me.lbl横距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt横距離
        '
        Me.txt横距離.Location = New System.Drawing.Point(264, 48)
        Me.txt横距離.Name = "txt横距離"
        Me.txt横距離.Size = New System.Drawing.Size(65, 20)
        Me.txt横距離.TabIndex = 8
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(85, 19)
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "バルーン"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(304, 272)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 19
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'cboバルーン形状
        '
        Me.cboバルーン形状.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cboバルーン形状.CausesValidation = False
        Me.cboバルーン形状.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboバルーン形状.FormattingEnabled = True
        Me.cboバルーン形状.Location = New System.Drawing.Point(104, 136)
        Me.cboバルーン形状.Name = "cboバルーン形状"
        Me.cboバルーン形状.Size = New System.Drawing.Size(64, 21)
        Me.cboバルーン形状.TabIndex = 4
        '
        'lblバルーン形状
        '
        Me.lblバルーン形状.AutoSize = True
        Me.lblバルーン形状.Location = New System.Drawing.Point(19, 139)
        Me.lblバルーン形状.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン形状.Name = "lblバルーン形状"
        Me.lblバルーン形状.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン形状.TabIndex = 313
        Me.lblバルーン形状.Text = "バルーン形状"
        Me.lblバルーン形状.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(34, 83)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 312
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(104, 80)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 2
        '
        'lblバルーン半径
        '
        Me.lblバルーン半径.AutoSize = True
        Me.lblバルーン半径.Location = New System.Drawing.Point(19, 163)
        Me.lblバルーン半径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン半径.Name = "lblバルーン半径"
        Me.lblバルーン半径.Size = New System.Drawing.Size(82, 13)
        Me.lblバルーン半径.TabIndex = 311
        Me.lblバルーン半径.Text = "バルーン半径"
        Me.lblバルーン半径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtバルーン半径
        '
        Me.txtバルーン半径.Location = New System.Drawing.Point(104, 160)
        Me.txtバルーン半径.Name = "txtバルーン半径"
        Me.txtバルーン半径.Size = New System.Drawing.Size(48, 20)
        Me.txtバルーン半径.TabIndex = 5
        '
        'lbl内容
        '
        Me.lbl内容.AutoSize = True
        Me.lbl内容.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl内容.Location = New System.Drawing.Point(68, 107)
        Me.lbl内容.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内容.Name = "lbl内容"
        Me.lbl内容.Size = New System.Drawing.Size(33, 13)
        Me.lbl内容.TabIndex = 315
        Me.lbl内容.Text = "内容"
        Me.lbl内容.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt内容
        '
        Me.txt内容.Location = New System.Drawing.Point(104, 104)
        Me.txt内容.Name = "txt内容"
        Me.txt内容.Size = New System.Drawing.Size(48, 20)
        Me.txt内容.TabIndex = 3
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(104, 200)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 6
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(34, 227)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 318
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(104, 224)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 7
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(122, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 321
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(184, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'frmバルーン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(489, 313)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.lbl矢印種類)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Controls.Add(Me.lbl内容)
        Me.Controls.Add(Me.txt内容)
        Me.Controls.Add(Me.cboバルーン形状)
        Me.Controls.Add(Me.lblバルーン形状)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.lblバルーン半径)
        Me.Controls.Add(Me.txtバルーン半径)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lbl使用点数)
        Me.Controls.Add(Me.cbo使用点数)
        Me.Controls.Add(Me.lbl縦距離)
        Me.Controls.Add(Me.txt縦距離)
        Me.Controls.Add(Me.lbl横距離)
        Me.Controls.Add(Me.txt横距離)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmバルーン"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バルーン"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl縦距離 As System.Windows.Forms.Label
    Friend WithEvents txt縦距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl横距離 As System.Windows.Forms.Label
    Friend WithEvents txt横距離 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents cboバルーン形状 As System.Windows.Forms.ComboBox
    Friend WithEvents lblバルーン形状 As System.Windows.Forms.Label
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lblバルーン半径 As System.Windows.Forms.Label
    Friend WithEvents txtバルーン半径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl内容 As System.Windows.Forms.Label
    Friend WithEvents txt内容 As System.Windows.Forms.TextBox
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl矢印種類 As System.Windows.Forms.Label
End Class
