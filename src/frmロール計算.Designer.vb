<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmロール計算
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmロール計算))
        Me.lbl比重 = New System.Windows.Forms.Label
        Me.txt比重 = New System.Windows.Forms.TextBox
        Me.lbl材質 = New System.Windows.Forms.Label
        Me.cbo材質 = New System.Windows.Forms.ComboBox
        Me.btn計算 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblゴム比重 = New System.Windows.Forms.Label
        Me.txtゴム比重 = New System.Windows.Forms.TextBox
        Me.lblゴム材質 = New System.Windows.Forms.Label
        Me.cboゴム材質 = New System.Windows.Forms.ComboBox
        Me.lblゴム下巻比重 = New System.Windows.Forms.Label
        Me.txtゴム下巻比重 = New System.Windows.Forms.TextBox
        Me.lblゴム下巻材質 = New System.Windows.Forms.Label
        Me.cboゴム下巻材質 = New System.Windows.Forms.ComboBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl比重
        '
        Me.lbl比重.AutoSize = True
        Me.lbl比重.Location = New System.Drawing.Point(68, 75)
        Me.lbl比重.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl比重.Name = "lbl比重"
        Me.lbl比重.Size = New System.Drawing.Size(33, 13)
        Me.lbl比重.TabIndex = 221
        Me.lbl比重.Text = "比重"
        Me.lbl比重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt比重
        '
        Me.txt比重.Location = New System.Drawing.Point(104, 72)
        Me.txt比重.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt比重.Name = "txt比重"
        Me.txt比重.Size = New System.Drawing.Size(56, 20)
        Me.txt比重.TabIndex = 1
        '
        'lbl材質
        '
        Me.lbl材質.AutoSize = True
        Me.lbl材質.Location = New System.Drawing.Point(68, 51)
        Me.lbl材質.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl材質.Name = "lbl材質"
        Me.lbl材質.Size = New System.Drawing.Size(33, 13)
        Me.lbl材質.TabIndex = 220
        Me.lbl材質.Text = "材質"
        Me.lbl材質.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo材質
        '
        Me.cbo材質.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo材質.FormattingEnabled = True
        Me.cbo材質.Location = New System.Drawing.Point(104, 48)
        Me.cbo材質.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo材質.MaxDropDownItems = 20
        Me.cbo材質.Name = "cbo材質"
        Me.cbo材質.Size = New System.Drawing.Size(184, 21)
        Me.cbo材質.TabIndex = 0
        '
        'btn計算
        '
        Me.btn計算.Location = New System.Drawing.Point(88, 224)
        Me.btn計算.Name = "btn計算"
        Me.btn計算.Size = New System.Drawing.Size(64, 25)
        Me.btn計算.TabIndex = 6
        Me.btn計算.Text = "計 算"
        Me.btn計算.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(168, 224)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 7
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblゴム比重
        '
        Me.lblゴム比重.Enabled = False
        Me.lblゴム比重.Location = New System.Drawing.Point(20, 131)
        Me.lblゴム比重.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム比重.Name = "lblゴム比重"
        Me.lblゴム比重.Size = New System.Drawing.Size(81, 13)
        Me.lblゴム比重.TabIndex = 227
        Me.lblゴム比重.Text = "ゴム上巻比重"
        Me.lblゴム比重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム比重
        '
        Me.txtゴム比重.Enabled = False
        Me.txtゴム比重.Location = New System.Drawing.Point(104, 128)
        Me.txtゴム比重.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム比重.Name = "txtゴム比重"
        Me.txtゴム比重.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム比重.TabIndex = 3
        '
        'lblゴム材質
        '
        Me.lblゴム材質.Enabled = False
        Me.lblゴム材質.Location = New System.Drawing.Point(20, 107)
        Me.lblゴム材質.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム材質.Name = "lblゴム材質"
        Me.lblゴム材質.Size = New System.Drawing.Size(81, 13)
        Me.lblゴム材質.TabIndex = 226
        Me.lblゴム材質.Text = "ゴム上巻材質"
        Me.lblゴム材質.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboゴム材質
        '
        Me.cboゴム材質.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム材質.Enabled = False
        Me.cboゴム材質.FormattingEnabled = True
        Me.cboゴム材質.Location = New System.Drawing.Point(104, 104)
        Me.cboゴム材質.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboゴム材質.MaxDropDownItems = 20
        Me.cboゴム材質.Name = "cboゴム材質"
        Me.cboゴム材質.Size = New System.Drawing.Size(184, 21)
        Me.cboゴム材質.TabIndex = 2
        '
        'lblゴム下巻比重
        '
        Me.lblゴム下巻比重.AutoSize = True
        Me.lblゴム下巻比重.Enabled = False
        Me.lblゴム下巻比重.Location = New System.Drawing.Point(20, 187)
        Me.lblゴム下巻比重.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム下巻比重.Name = "lblゴム下巻比重"
        Me.lblゴム下巻比重.Size = New System.Drawing.Size(81, 13)
        Me.lblゴム下巻比重.TabIndex = 231
        Me.lblゴム下巻比重.Text = "ゴム下巻比重"
        Me.lblゴム下巻比重.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム下巻比重
        '
        Me.txtゴム下巻比重.Enabled = False
        Me.txtゴム下巻比重.Location = New System.Drawing.Point(104, 184)
        Me.txtゴム下巻比重.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム下巻比重.Name = "txtゴム下巻比重"
        Me.txtゴム下巻比重.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム下巻比重.TabIndex = 5
        '
        'lblゴム下巻材質
        '
        Me.lblゴム下巻材質.AutoSize = True
        Me.lblゴム下巻材質.Enabled = False
        Me.lblゴム下巻材質.Location = New System.Drawing.Point(20, 163)
        Me.lblゴム下巻材質.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム下巻材質.Name = "lblゴム下巻材質"
        Me.lblゴム下巻材質.Size = New System.Drawing.Size(81, 13)
        Me.lblゴム下巻材質.TabIndex = 230
        Me.lblゴム下巻材質.Text = "ゴム下巻材質"
        Me.lblゴム下巻材質.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboゴム下巻材質
        '
        Me.cboゴム下巻材質.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム下巻材質.Enabled = False
        Me.cboゴム下巻材質.FormattingEnabled = True
        Me.cboゴム下巻材質.Location = New System.Drawing.Point(104, 160)
        Me.cboゴム下巻材質.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboゴム下巻材質.MaxDropDownItems = 20
        Me.cboゴム下巻材質.Name = "cboゴム下巻材質"
        Me.cboゴム下巻材質.Size = New System.Drawing.Size(184, 21)
        Me.cboゴム下巻材質.TabIndex = 4
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(104, 19)
        Me.lblタイトル.TabIndex = 232
        Me.lblタイトル.Text = "ロール計算"
        '
        'frmロール計算
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(313, 265)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.lblゴム下巻比重)
        Me.Controls.Add(Me.txtゴム下巻比重)
        Me.Controls.Add(Me.lblゴム下巻材質)
        Me.Controls.Add(Me.cboゴム下巻材質)
        Me.Controls.Add(Me.lblゴム比重)
        Me.Controls.Add(Me.txtゴム比重)
        Me.Controls.Add(Me.lblゴム材質)
        Me.Controls.Add(Me.cboゴム材質)
        Me.Controls.Add(Me.btn計算)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl比重)
        Me.Controls.Add(Me.txt比重)
        Me.Controls.Add(Me.lbl材質)
        Me.Controls.Add(Me.cbo材質)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmロール計算"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl比重 As System.Windows.Forms.Label
    Friend WithEvents txt比重 As System.Windows.Forms.TextBox
    Friend WithEvents lbl材質 As System.Windows.Forms.Label
    Friend WithEvents cbo材質 As System.Windows.Forms.ComboBox
    Friend WithEvents btn計算 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblゴム比重 As System.Windows.Forms.Label
    Friend WithEvents txtゴム比重 As System.Windows.Forms.TextBox
    Friend WithEvents lblゴム材質 As System.Windows.Forms.Label
    Friend WithEvents cboゴム材質 As System.Windows.Forms.ComboBox
    Friend WithEvents lblゴム下巻比重 As System.Windows.Forms.Label
    Friend WithEvents txtゴム下巻比重 As System.Windows.Forms.TextBox
    Friend WithEvents lblゴム下巻材質 As System.Windows.Forms.Label
    Friend WithEvents cboゴム下巻材質 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label

End Class
