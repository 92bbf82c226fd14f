<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm垂線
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm垂線))
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.chk基準点1垂線使用 = New System.Windows.Forms.CheckBox
        Me.chk平行線使用 = New System.Windows.Forms.CheckBox
        Me.chk基準点2垂線使用 = New System.Windows.Forms.CheckBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.grp垂線の向き = New System.Windows.Forms.GroupBox
        Me.rdo垂線の向き_2 = New System.Windows.Forms.RadioButton
        Me.rdo垂線の向き_1 = New System.Windows.Forms.RadioButton
        Me.lbl垂線距離 = New System.Windows.Forms.Label
        Me.txt垂線距離 = New System.Windows.Forms.TextBox
        Me.grp垂線の向き.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(40, 216)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 8
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(40, 104)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 7
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(24, 256)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 9
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(104, 256)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 10
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'chk基準点1垂線使用
        '
        Me.chk基準点1垂線使用.Location = New System.Drawing.Point(160, 104)
        Me.chk基準点1垂線使用.Name = "chk基準点1垂線使用"
        Me.chk基準点1垂線使用.Size = New System.Drawing.Size(64, 24)
        Me.chk基準点1垂線使用.TabIndex = 5
        Me.chk基準点1垂線使用.Text = "垂線1"
        '
        'chk平行線使用
        '
        Me.chk平行線使用.Location = New System.Drawing.Point(168, 160)
        Me.chk平行線使用.Name = "chk平行線使用"
        Me.chk平行線使用.Size = New System.Drawing.Size(72, 24)
        Me.chk平行線使用.TabIndex = 4
        Me.chk平行線使用.Text = "平行線"
        '
        'chk基準点2垂線使用
        '
        Me.chk基準点2垂線使用.Location = New System.Drawing.Point(160, 216)
        Me.chk基準点2垂線使用.Name = "chk基準点2垂線使用"
        Me.chk基準点2垂線使用.Size = New System.Drawing.Size(64, 24)
        Me.chk基準点2垂線使用.TabIndex = 6
        Me.chk基準点2垂線使用.Text = "垂線2"
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(49, 19)
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "垂線"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(184, 256)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 11
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'grp垂線の向き
        '
        Me.grp垂線の向き.Controls.Add(Me.rdo垂線の向き_2)
        Me.grp垂線の向き.Controls.Add(Me.rdo垂線の向き_1)
        Me.grp垂線の向き.Location = New System.Drawing.Point(96, 16)
        Me.grp垂線の向き.Name = "grp垂線の向き"
        Me.grp垂線の向き.Size = New System.Drawing.Size(98, 45)
        Me.grp垂線の向き.TabIndex = 0
        Me.grp垂線の向き.TabStop = False
        Me.grp垂線の向き.Text = "垂線の向き"
        '
        'rdo垂線の向き_2
        '
        Me.rdo垂線の向き_2.AutoSize = True
        Me.rdo垂線の向き_2.Checked = True
        Me.rdo垂線の向き_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo垂線の向き_2.Name = "rdo垂線の向き_2"
        Me.rdo垂線の向き_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo垂線の向き_2.TabIndex = 2
        Me.rdo垂線の向き_2.TabStop = True
        Me.rdo垂線の向き_2.Text = "右"
        Me.rdo垂線の向き_2.UseVisualStyleBackColor = True
        '
        'rdo垂線の向き_1
        '
        Me.rdo垂線の向き_1.AutoSize = True
        Me.rdo垂線の向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo垂線の向き_1.Name = "rdo垂線の向き_1"
        Me.rdo垂線の向き_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo垂線の向き_1.TabIndex = 1
        Me.rdo垂線の向き_1.Text = "左"
        Me.rdo垂線の向き_1.UseVisualStyleBackColor = True
        '
        'lbl垂線距離
        '
        Me.lbl垂線距離.AutoSize = True
        Me.lbl垂線距離.Location = New System.Drawing.Point(30, 75)
        Me.lbl垂線距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl垂線距離.Name = "lbl垂線距離"
        Me.lbl垂線距離.Size = New System.Drawing.Size(71, 13)
        Me.lbl垂線距離.TabIndex = 40
        Me.lbl垂線距離.Text = "垂線の距離"
        Me.lbl垂線距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt垂線距離
        '
        Me.txt垂線距離.Location = New System.Drawing.Point(104, 72)
        Me.txt垂線距離.Name = "txt垂線距離"
        Me.txt垂線距離.Size = New System.Drawing.Size(56, 20)
        Me.txt垂線距離.TabIndex = 3
        '
        'frm垂線
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(273, 297)
        Me.Controls.Add(Me.lbl垂線距離)
        Me.Controls.Add(Me.txt垂線距離)
        Me.Controls.Add(Me.grp垂線の向き)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.chk基準点1垂線使用)
        Me.Controls.Add(Me.chk平行線使用)
        Me.Controls.Add(Me.chk基準点2垂線使用)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm垂線"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp垂線の向き.ResumeLayout(False)
        Me.grp垂線の向き.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents chk基準点1垂線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk平行線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk基準点2垂線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents grp垂線の向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo垂線の向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo垂線の向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl垂線距離 As System.Windows.Forms.Label
    Friend WithEvents txt垂線距離 As System.Windows.Forms.TextBox
End Class
