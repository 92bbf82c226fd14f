<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠部品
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
        Dim lbl品名 As System.Windows.Forms.Label
        Dim lbl備考 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠部品))
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo品名 = New System.Windows.Forms.ComboBox
        Me.cbo備考 = New System.Windows.Forms.ComboBox
        Me.btn追加 = New System.Windows.Forms.Button
        Me.btn挿入 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        lbl品名 = New System.Windows.Forms.Label
        lbl備考 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl品名
        '
        lbl品名.AutoSize = True
        lbl品名.Location = New System.Drawing.Point(20, 51)
        lbl品名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl品名.Name = "lbl品名"
        lbl品名.Size = New System.Drawing.Size(33, 13)
        lbl品名.TabIndex = 124
        lbl品名.Text = "品名"
        lbl品名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl備考
        '
        lbl備考.AutoSize = True
        lbl備考.Location = New System.Drawing.Point(252, 51)
        lbl備考.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl備考.Name = "lbl備考"
        lbl備考.Size = New System.Drawing.Size(33, 13)
        lbl備考.TabIndex = 127
        lbl備考.Text = "備考"
        lbl備考.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 125
        Me.lblタイトル.Text = "枠部品"
        '
        'cbo品名
        '
        Me.cbo品名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo品名.FormattingEnabled = True
        Me.cbo品名.Location = New System.Drawing.Point(56, 48)
        Me.cbo品名.MaxDropDownItems = 20
        Me.cbo品名.Name = "cbo品名"
        Me.cbo品名.Size = New System.Drawing.Size(184, 21)
        Me.cbo品名.TabIndex = 123
        '
        'cbo備考
        '
        Me.cbo備考.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo備考.FormattingEnabled = True
        Me.cbo備考.Location = New System.Drawing.Point(288, 48)
        Me.cbo備考.MaxDropDownItems = 20
        Me.cbo備考.Name = "cbo備考"
        Me.cbo備考.Size = New System.Drawing.Size(184, 21)
        Me.cbo備考.TabIndex = 126
        '
        'btn追加
        '
        Me.btn追加.Location = New System.Drawing.Point(152, 88)
        Me.btn追加.Name = "btn追加"
        Me.btn追加.Size = New System.Drawing.Size(64, 25)
        Me.btn追加.TabIndex = 128
        Me.btn追加.Text = "追 加"
        Me.btn追加.UseVisualStyleBackColor = True
        '
        'btn挿入
        '
        Me.btn挿入.Location = New System.Drawing.Point(224, 88)
        Me.btn挿入.Name = "btn挿入"
        Me.btn挿入.Size = New System.Drawing.Size(64, 25)
        Me.btn挿入.TabIndex = 129
        Me.btn挿入.Text = "挿 入"
        Me.btn挿入.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(304, 88)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 130
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'frm枠部品
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(497, 129)
        Me.Controls.Add(Me.btn追加)
        Me.Controls.Add(Me.btn挿入)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(lbl備考)
        Me.Controls.Add(Me.cbo備考)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(lbl品名)
        Me.Controls.Add(Me.cbo品名)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠部品"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo品名 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo備考 As System.Windows.Forms.ComboBox
    Friend WithEvents btn追加 As System.Windows.Forms.Button
    Friend WithEvents btn挿入 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
