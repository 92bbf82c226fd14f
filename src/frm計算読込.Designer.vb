<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm計算読込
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm計算読込))
        Me.btn入力 = New System.Windows.Forms.Button()
        Me.lbl読込図形 = New System.Windows.Forms.Label()
        Me.cbo読込図形 = New System.Windows.Forms.ComboBox()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.btn読込 = New System.Windows.Forms.Button()
        Me.cbo総重量単位 = New System.Windows.Forms.ComboBox()
        Me.cboゴム単位 = New System.Windows.Forms.ComboBox()
        Me.cbo芯金単位 = New System.Windows.Forms.ComboBox()
        Me.cbo慣性モーメント単位 = New System.Windows.Forms.ComboBox()
        Me.lbl重量 = New System.Windows.Forms.Label()
        Me.lbl芯金重量_h = New System.Windows.Forms.Label()
        Me.lbl芯金重量 = New System.Windows.Forms.Label()
        Me.lblゴム重量_h = New System.Windows.Forms.Label()
        Me.lblゴム重量 = New System.Windows.Forms.Label()
        Me.lbl総重量_h = New System.Windows.Forms.Label()
        Me.lbl総重量 = New System.Windows.Forms.Label()
        Me.lbl慣性モーメント_h = New System.Windows.Forms.Label()
        Me.lbl慣性モーメント = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(112, 200)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 6
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'lbl読込図形
        '
        Me.lbl読込図形.AutoSize = True
        Me.lbl読込図形.Location = New System.Drawing.Point(50, 59)
        Me.lbl読込図形.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl読込図形.Name = "lbl読込図形"
        Me.lbl読込図形.Size = New System.Drawing.Size(59, 13)
        Me.lbl読込図形.TabIndex = 287
        Me.lbl読込図形.Text = "読込図形"
        Me.lbl読込図形.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo読込図形
        '
        Me.cbo読込図形.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo読込図形.FormattingEnabled = True
        Me.cbo読込図形.Location = New System.Drawing.Point(112, 56)
        Me.cbo読込図形.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo読込図形.MaxDropDownItems = 20
        Me.cbo読込図形.Name = "cbo読込図形"
        Me.cbo読込図形.Size = New System.Drawing.Size(144, 21)
        Me.cbo読込図形.TabIndex = 0
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(192, 200)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 7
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
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 281
        Me.lblタイトル.Text = "計算読込"
        '
        'btn読込
        '
        Me.btn読込.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn読込.Location = New System.Drawing.Point(256, 55)
        Me.btn読込.Margin = New System.Windows.Forms.Padding(0)
        Me.btn読込.Name = "btn読込"
        Me.btn読込.Size = New System.Drawing.Size(43, 23)
        Me.btn読込.TabIndex = 1
        Me.btn読込.Text = "読込"
        Me.btn読込.UseVisualStyleBackColor = True
        '
        'cbo総重量単位
        '
        Me.cbo総重量単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo総重量単位.FormattingEnabled = True
        Me.cbo総重量単位.Location = New System.Drawing.Point(204, 136)
        Me.cbo総重量単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo総重量単位.Name = "cbo総重量単位"
        Me.cbo総重量単位.Size = New System.Drawing.Size(52, 21)
        Me.cbo総重量単位.TabIndex = 4
        '
        'cboゴム単位
        '
        Me.cboゴム単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム単位.FormattingEnabled = True
        Me.cboゴム単位.Location = New System.Drawing.Point(204, 112)
        Me.cboゴム単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboゴム単位.Name = "cboゴム単位"
        Me.cboゴム単位.Size = New System.Drawing.Size(52, 21)
        Me.cboゴム単位.TabIndex = 3
        '
        'cbo芯金単位
        '
        Me.cbo芯金単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo芯金単位.FormattingEnabled = True
        Me.cbo芯金単位.Location = New System.Drawing.Point(204, 88)
        Me.cbo芯金単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo芯金単位.Name = "cbo芯金単位"
        Me.cbo芯金単位.Size = New System.Drawing.Size(52, 21)
        Me.cbo芯金単位.TabIndex = 2
        '
        'cbo慣性モーメント単位
        '
        Me.cbo慣性モーメント単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo慣性モーメント単位.FormattingEnabled = True
        Me.cbo慣性モーメント単位.Location = New System.Drawing.Point(204, 160)
        Me.cbo慣性モーメント単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo慣性モーメント単位.Name = "cbo慣性モーメント単位"
        Me.cbo慣性モーメント単位.Size = New System.Drawing.Size(108, 21)
        Me.cbo慣性モーメント単位.TabIndex = 5
        '
        'lbl重量
        '
        Me.lbl重量.AutoSize = True
        Me.lbl重量.Location = New System.Drawing.Point(24, 91)
        Me.lbl重量.Name = "lbl重量"
        Me.lbl重量.Size = New System.Drawing.Size(33, 13)
        Me.lbl重量.TabIndex = 310
        Me.lbl重量.Text = "重量"
        Me.lbl重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl芯金重量_h
        '
        Me.lbl芯金重量_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl芯金重量_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl芯金重量_h.Location = New System.Drawing.Point(112, 88)
        Me.lbl芯金重量_h.Name = "lbl芯金重量_h"
        Me.lbl芯金重量_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl芯金重量_h.TabIndex = 312
        Me.lbl芯金重量_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl芯金重量
        '
        Me.lbl芯金重量.AutoSize = True
        Me.lbl芯金重量.Location = New System.Drawing.Point(76, 91)
        Me.lbl芯金重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl芯金重量.Name = "lbl芯金重量"
        Me.lbl芯金重量.Size = New System.Drawing.Size(33, 13)
        Me.lbl芯金重量.TabIndex = 311
        Me.lbl芯金重量.Text = "芯金"
        Me.lbl芯金重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblゴム重量_h
        '
        Me.lblゴム重量_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblゴム重量_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblゴム重量_h.Location = New System.Drawing.Point(112, 112)
        Me.lblゴム重量_h.Name = "lblゴム重量_h"
        Me.lblゴム重量_h.Size = New System.Drawing.Size(88, 20)
        Me.lblゴム重量_h.TabIndex = 314
        Me.lblゴム重量_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblゴム重量
        '
        Me.lblゴム重量.AutoSize = True
        Me.lblゴム重量.Location = New System.Drawing.Point(80, 115)
        Me.lblゴム重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム重量.Name = "lblゴム重量"
        Me.lblゴム重量.Size = New System.Drawing.Size(29, 13)
        Me.lblゴム重量.TabIndex = 313
        Me.lblゴム重量.Text = "ゴム"
        Me.lblゴム重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl総重量_h
        '
        Me.lbl総重量_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl総重量_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl総重量_h.Location = New System.Drawing.Point(112, 136)
        Me.lbl総重量_h.Name = "lbl総重量_h"
        Me.lbl総重量_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl総重量_h.TabIndex = 316
        Me.lbl総重量_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl総重量
        '
        Me.lbl総重量.Location = New System.Drawing.Point(56, 139)
        Me.lbl総重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl総重量.Name = "lbl総重量"
        Me.lbl総重量.Size = New System.Drawing.Size(53, 13)
        Me.lbl総重量.TabIndex = 315
        Me.lbl総重量.Text = "重量"
        Me.lbl総重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメント_h
        '
        Me.lbl慣性モーメント_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl慣性モーメント_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl慣性モーメント_h.Location = New System.Drawing.Point(112, 160)
        Me.lbl慣性モーメント_h.Name = "lbl慣性モーメント_h"
        Me.lbl慣性モーメント_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl慣性モーメント_h.TabIndex = 318
        Me.lbl慣性モーメント_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl慣性モーメント
        '
        Me.lbl慣性モーメント.AutoSize = True
        Me.lbl慣性モーメント.Location = New System.Drawing.Point(23, 163)
        Me.lbl慣性モーメント.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメント.Name = "lbl慣性モーメント"
        Me.lbl慣性モーメント.Size = New System.Drawing.Size(86, 13)
        Me.lbl慣性モーメント.TabIndex = 317
        Me.lbl慣性モーメント.Text = "慣性モーメント"
        Me.lbl慣性モーメント.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm計算読込
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(337, 241)
        Me.Controls.Add(Me.lbl慣性モーメント_h)
        Me.Controls.Add(Me.lbl慣性モーメント)
        Me.Controls.Add(Me.lbl総重量_h)
        Me.Controls.Add(Me.lbl総重量)
        Me.Controls.Add(Me.lblゴム重量_h)
        Me.Controls.Add(Me.lblゴム重量)
        Me.Controls.Add(Me.lbl芯金重量_h)
        Me.Controls.Add(Me.lbl芯金重量)
        Me.Controls.Add(Me.lbl重量)
        Me.Controls.Add(Me.cbo慣性モーメント単位)
        Me.Controls.Add(Me.cbo総重量単位)
        Me.Controls.Add(Me.cboゴム単位)
        Me.Controls.Add(Me.cbo芯金単位)
        Me.Controls.Add(Me.btn読込)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.lbl読込図形)
        Me.Controls.Add(Me.cbo読込図形)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm計算読込"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents lbl読込図形 As System.Windows.Forms.Label
    Friend WithEvents cbo読込図形 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn読込 As System.Windows.Forms.Button
    Friend WithEvents cbo総重量単位 As System.Windows.Forms.ComboBox
    Friend WithEvents cboゴム単位 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo芯金単位 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo慣性モーメント単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl重量 As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量_h As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量 As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量_h As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量 As System.Windows.Forms.Label
    Friend WithEvents lbl総重量_h As System.Windows.Forms.Label
    Friend WithEvents lbl総重量 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメント_h As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメント As System.Windows.Forms.Label
End Class
