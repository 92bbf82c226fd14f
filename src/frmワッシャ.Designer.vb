<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmワッシャ
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために Dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmワッシャ))
        Me.lbl外径_h = New System.Windows.Forms.Label
        Me.lbl呼び = New System.Windows.Forms.Label
        Me.lbl型種類 = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.cbo型種類 = New System.Windows.Forms.ComboBox
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.rdo基準点1_2 = New System.Windows.Forms.RadioButton
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo呼び = New System.Windows.Forms.ComboBox
        Me.lbl幅_h = New System.Windows.Forms.Label
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.lbl内径_h = New System.Windows.Forms.Label
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.chk基準点移動 = New System.Windows.Forms.CheckBox
        Me.rdo基準点1_1 = New System.Windows.Forms.RadioButton
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.grp基準点1 = New System.Windows.Forms.GroupBox
        Me.grp基準点1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl外径_h
        '
        Me.lbl外径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl外径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl外径_h.Location = New System.Drawing.Point(96, 184)
        Me.lbl外径_h.Name = "lbl外径_h"
        Me.lbl外径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl外径_h.TabIndex = 302
        Me.lbl外径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl呼び
        '
        Me.lbl呼び.AutoSize = True
        Me.lbl呼び.Location = New System.Drawing.Point(148, 51)
        Me.lbl呼び.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl呼び.Name = "lbl呼び"
        Me.lbl呼び.Size = New System.Drawing.Size(33, 13)
        Me.lbl呼び.TabIndex = 295
        Me.lbl呼び.Text = "呼び"
        Me.lbl呼び.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl型種類
        '
        Me.lbl型種類.AutoSize = True
        Me.lbl型種類.Location = New System.Drawing.Point(135, 27)
        Me.lbl型種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl型種類.Name = "lbl型種類"
        Me.lbl型種類.Size = New System.Drawing.Size(46, 13)
        Me.lbl型種類.TabIndex = 293
        Me.lbl型種類.Text = "型種類"
        Me.lbl型種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(80, 312)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 7
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(160, 312)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 8
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'cbo型種類
        '
        Me.cbo型種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo型種類.FormattingEnabled = True
        Me.cbo型種類.Location = New System.Drawing.Point(184, 24)
        Me.cbo型種類.MaxDropDownItems = 20
        Me.cbo型種類.Name = "cbo型種類"
        Me.cbo型種類.Size = New System.Drawing.Size(168, 21)
        Me.cbo型種類.TabIndex = 3
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(60, 187)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 294
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(240, 312)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 9
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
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
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(74, 19)
        Me.lblタイトル.TabIndex = 292
        Me.lblタイトル.Text = "ワッシャ"
        '
        'cbo呼び
        '
        Me.cbo呼び.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo呼び.FormattingEnabled = True
        Me.cbo呼び.Location = New System.Drawing.Point(184, 48)
        Me.cbo呼び.MaxDropDownItems = 25
        Me.cbo呼び.Name = "cbo呼び"
        Me.cbo呼び.Size = New System.Drawing.Size(168, 21)
        Me.cbo呼び.TabIndex = 4
        '
        'lbl幅_h
        '
        Me.lbl幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl幅_h.Location = New System.Drawing.Point(160, 272)
        Me.lbl幅_h.Name = "lbl幅_h"
        Me.lbl幅_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl幅_h.TabIndex = 299
        Me.lbl幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(137, 275)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 298
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl内径_h
        '
        Me.lbl内径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl内径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl内径_h.Location = New System.Drawing.Point(248, 184)
        Me.lbl内径_h.Name = "lbl内径_h"
        Me.lbl内径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl内径_h.TabIndex = 297
        Me.lbl内径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(212, 187)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 296
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk基準点移動
        '
        Me.chk基準点移動.Location = New System.Drawing.Point(184, 80)
        Me.chk基準点移動.Name = "chk基準点移動"
        Me.chk基準点移動.Size = New System.Drawing.Size(144, 24)
        Me.chk基準点移動.TabIndex = 5
        Me.chk基準点移動.Text = "作図後に基準点移動"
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
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(72, 104)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 6
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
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
        'frmワッシャ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(377, 353)
        Me.Controls.Add(Me.lbl外径_h)
        Me.Controls.Add(Me.lbl呼び)
        Me.Controls.Add(Me.lbl型種類)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.cbo型種類)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.cbo呼び)
        Me.Controls.Add(Me.lbl幅_h)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.lbl内径_h)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.chk基準点移動)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.grp基準点1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmワッシャ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp基準点1.ResumeLayout(False)
        Me.grp基準点1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl外径_h As System.Windows.Forms.Label
    Friend WithEvents lbl呼び As System.Windows.Forms.Label
    Friend WithEvents lbl型種類 As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents cbo型種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents rdo基準点1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo呼び As System.Windows.Forms.ComboBox
    Friend WithEvents lbl幅_h As System.Windows.Forms.Label
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents lbl内径_h As System.Windows.Forms.Label
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents chk基準点移動 As System.Windows.Forms.CheckBox
    Friend WithEvents rdo基準点1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents grp基準点1 As System.Windows.Forms.GroupBox
End Class
