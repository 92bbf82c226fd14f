<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmアダプタナット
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmアダプタナット))
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.grp基準点1 = New System.Windows.Forms.GroupBox
        Me.rdo基準点1_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準点1_1 = New System.Windows.Forms.RadioButton
        Me.lbl呼び = New System.Windows.Forms.Label
        Me.cbo基準サイズ = New System.Windows.Forms.ComboBox
        Me.chk基準点移動 = New System.Windows.Forms.CheckBox
        Me.lbl重量_単位 = New System.Windows.Forms.Label
        Me.lbl外径_h = New System.Windows.Forms.Label
        Me.lbl重量_h = New System.Windows.Forms.Label
        Me.lbl重量 = New System.Windows.Forms.Label
        Me.lbl幅_h = New System.Windows.Forms.Label
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.lbl内径_h = New System.Windows.Forms.Label
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.lbl慣性モーメント_単位 = New System.Windows.Forms.Label
        Me.lbl慣性モーメント_h = New System.Windows.Forms.Label
        Me.lbl慣性モーメント = New System.Windows.Forms.Label
        Me.grpナットの向き = New System.Windows.Forms.GroupBox
        Me.rdoナットの向き_2 = New System.Windows.Forms.RadioButton
        Me.rdoナットの向き_1 = New System.Windows.Forms.RadioButton
        Me.grp基準点1.SuspendLayout()
        Me.grpナットの向き.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(56, 160)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 8
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(88, 416)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 9
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(168, 416)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 10
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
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
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "アダプタナット"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(248, 416)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 11
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'grp基準点1
        '
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_2)
        Me.grp基準点1.Controls.Add(Me.rdo基準点1_1)
        Me.grp基準点1.Location = New System.Drawing.Point(24, 48)
        Me.grp基準点1.Name = "grp基準点1"
        Me.grp基準点1.Size = New System.Drawing.Size(97, 45)
        Me.grp基準点1.TabIndex = 0
        Me.grp基準点1.TabStop = False
        Me.grp基準点1.Text = "基準点1"
        '
        'rdo基準点1_2
        '
        Me.rdo基準点1_2.AutoSize = True
        Me.rdo基準点1_2.Checked = True
        Me.rdo基準点1_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo基準点1_2.Name = "rdo基準点1_2"
        Me.rdo基準点1_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo基準点1_2.TabIndex = 2
        Me.rdo基準点1_2.TabStop = True
        Me.rdo基準点1_2.Text = "右"
        Me.rdo基準点1_2.UseVisualStyleBackColor = True
        '
        'rdo基準点1_1
        '
        Me.rdo基準点1_1.AutoSize = True
        Me.rdo基準点1_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準点1_1.Name = "rdo基準点1_1"
        Me.rdo基準点1_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo基準点1_1.TabIndex = 1
        Me.rdo基準点1_1.Text = "左"
        '
        'lbl呼び
        '
        Me.lbl呼び.AutoSize = True
        Me.lbl呼び.Location = New System.Drawing.Point(140, 75)
        Me.lbl呼び.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl呼び.Name = "lbl呼び"
        Me.lbl呼び.Size = New System.Drawing.Size(33, 13)
        Me.lbl呼び.TabIndex = 265
        Me.lbl呼び.Text = "呼び"
        Me.lbl呼び.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準サイズ
        '
        Me.cbo基準サイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ.FormattingEnabled = True
        Me.cbo基準サイズ.Location = New System.Drawing.Point(176, 72)
        Me.cbo基準サイズ.MaxDropDownItems = 25
        Me.cbo基準サイズ.Name = "cbo基準サイズ"
        Me.cbo基準サイズ.Size = New System.Drawing.Size(192, 21)
        Me.cbo基準サイズ.TabIndex = 6
        '
        'chk基準点移動
        '
        Me.chk基準点移動.Location = New System.Drawing.Point(176, 104)
        Me.chk基準点移動.Name = "chk基準点移動"
        Me.chk基準点移動.Size = New System.Drawing.Size(144, 24)
        Me.chk基準点移動.TabIndex = 7
        Me.chk基準点移動.Text = "作図後に基準点移動"
        '
        'lbl重量_単位
        '
        Me.lbl重量_単位.AutoSize = True
        Me.lbl重量_単位.Location = New System.Drawing.Point(227, 363)
        Me.lbl重量_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl重量_単位.Name = "lbl重量_単位"
        Me.lbl重量_単位.Size = New System.Drawing.Size(22, 13)
        Me.lbl重量_単位.TabIndex = 291
        Me.lbl重量_単位.Text = "kgf"
        Me.lbl重量_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl外径_h
        '
        Me.lbl外径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl外径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl外径_h.Location = New System.Drawing.Point(96, 240)
        Me.lbl外径_h.Name = "lbl外径_h"
        Me.lbl外径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl外径_h.TabIndex = 290
        Me.lbl外径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl重量_h
        '
        Me.lbl重量_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl重量_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl重量_h.Location = New System.Drawing.Point(168, 360)
        Me.lbl重量_h.Name = "lbl重量_h"
        Me.lbl重量_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl重量_h.TabIndex = 289
        Me.lbl重量_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl重量
        '
        Me.lbl重量.AutoSize = True
        Me.lbl重量.Location = New System.Drawing.Point(132, 363)
        Me.lbl重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl重量.Name = "lbl重量"
        Me.lbl重量.Size = New System.Drawing.Size(33, 13)
        Me.lbl重量.TabIndex = 288
        Me.lbl重量.Text = "重量"
        Me.lbl重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl幅_h
        '
        Me.lbl幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl幅_h.Location = New System.Drawing.Point(168, 332)
        Me.lbl幅_h.Name = "lbl幅_h"
        Me.lbl幅_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl幅_h.TabIndex = 287
        Me.lbl幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(145, 335)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 286
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl内径_h
        '
        Me.lbl内径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl内径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl内径_h.Location = New System.Drawing.Point(264, 240)
        Me.lbl内径_h.Name = "lbl内径_h"
        Me.lbl内径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl内径_h.TabIndex = 285
        Me.lbl内径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(228, 243)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 284
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(60, 243)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 283
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメント_単位
        '
        Me.lbl慣性モーメント_単位.AutoSize = True
        Me.lbl慣性モーメント_単位.Location = New System.Drawing.Point(227, 387)
        Me.lbl慣性モーメント_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメント_単位.Name = "lbl慣性モーメント_単位"
        Me.lbl慣性モーメント_単位.Size = New System.Drawing.Size(50, 13)
        Me.lbl慣性モーメント_単位.TabIndex = 294
        Me.lbl慣性モーメント_単位.Text = "kgf･cm2"
        Me.lbl慣性モーメント_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメント_h
        '
        Me.lbl慣性モーメント_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl慣性モーメント_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl慣性モーメント_h.Location = New System.Drawing.Point(168, 384)
        Me.lbl慣性モーメント_h.Name = "lbl慣性モーメント_h"
        Me.lbl慣性モーメント_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl慣性モーメント_h.TabIndex = 293
        Me.lbl慣性モーメント_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl慣性モーメント
        '
        Me.lbl慣性モーメント.AutoSize = True
        Me.lbl慣性モーメント.Location = New System.Drawing.Point(46, 387)
        Me.lbl慣性モーメント.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメント.Name = "lbl慣性モーメント"
        Me.lbl慣性モーメント.Size = New System.Drawing.Size(119, 13)
        Me.lbl慣性モーメント.TabIndex = 292
        Me.lbl慣性モーメント.Text = "慣性モーメント(GD2)"
        Me.lbl慣性モーメント.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpナットの向き
        '
        Me.grpナットの向き.Controls.Add(Me.rdoナットの向き_2)
        Me.grpナットの向き.Controls.Add(Me.rdoナットの向き_1)
        Me.grpナットの向き.Location = New System.Drawing.Point(24, 104)
        Me.grpナットの向き.Name = "grpナットの向き"
        Me.grpナットの向き.Size = New System.Drawing.Size(97, 45)
        Me.grpナットの向き.TabIndex = 3
        Me.grpナットの向き.TabStop = False
        Me.grpナットの向き.Text = "ナットの向き"
        '
        'rdoナットの向き_2
        '
        Me.rdoナットの向き_2.AutoSize = True
        Me.rdoナットの向き_2.Checked = True
        Me.rdoナットの向き_2.Location = New System.Drawing.Point(52, 19)
        Me.rdoナットの向き_2.Name = "rdoナットの向き_2"
        Me.rdoナットの向き_2.Size = New System.Drawing.Size(38, 17)
        Me.rdoナットの向き_2.TabIndex = 5
        Me.rdoナットの向き_2.TabStop = True
        Me.rdoナットの向き_2.Text = "右"
        Me.rdoナットの向き_2.UseVisualStyleBackColor = True
        '
        'rdoナットの向き_1
        '
        Me.rdoナットの向き_1.AutoSize = True
        Me.rdoナットの向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdoナットの向き_1.Name = "rdoナットの向き_1"
        Me.rdoナットの向き_1.Size = New System.Drawing.Size(38, 17)
        Me.rdoナットの向き_1.TabIndex = 4
        Me.rdoナットの向き_1.Text = "左"
        '
        'frmアダプタナット
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(393, 457)
        Me.Controls.Add(Me.grpナットの向き)
        Me.Controls.Add(Me.lbl慣性モーメント_単位)
        Me.Controls.Add(Me.lbl慣性モーメント_h)
        Me.Controls.Add(Me.lbl慣性モーメント)
        Me.Controls.Add(Me.lbl重量_単位)
        Me.Controls.Add(Me.lbl外径_h)
        Me.Controls.Add(Me.lbl重量_h)
        Me.Controls.Add(Me.lbl重量)
        Me.Controls.Add(Me.lbl幅_h)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.lbl内径_h)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.chk基準点移動)
        Me.Controls.Add(Me.lbl呼び)
        Me.Controls.Add(Me.cbo基準サイズ)
        Me.Controls.Add(Me.grp基準点1)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmアダプタナット"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準点1.ResumeLayout(False)
        Me.grp基準点1.PerformLayout()
        Me.grpナットの向き.ResumeLayout(False)
        Me.grpナットの向き.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents grp基準点1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準点1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準点1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl呼び As System.Windows.Forms.Label
    Friend WithEvents cbo基準サイズ As System.Windows.Forms.ComboBox
    Friend WithEvents chk基準点移動 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl重量_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl外径_h As System.Windows.Forms.Label
    Friend WithEvents lbl重量_h As System.Windows.Forms.Label
    Friend WithEvents lbl重量 As System.Windows.Forms.Label
    Friend WithEvents lbl幅_h As System.Windows.Forms.Label
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents lbl内径_h As System.Windows.Forms.Label
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメント_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメント_h As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメント As System.Windows.Forms.Label
    Friend WithEvents grpナットの向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdoナットの向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoナットの向き_1 As System.Windows.Forms.RadioButton
End Class
