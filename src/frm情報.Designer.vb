<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm情報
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm情報))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btnクラウン = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn円弧溝 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(24, 144)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(129, 29)
        Me.btn戻る.TabIndex = 2
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btnクラウン
        '
        Me.btnクラウン.Location = New System.Drawing.Point(24, 96)
        Me.btnクラウン.Name = "btnクラウン"
        Me.btnクラウン.Size = New System.Drawing.Size(129, 29)
        Me.btnクラウン.TabIndex = 1
        Me.btnクラウン.Text = "クラウン"
        Me.btnクラウン.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(62, 20)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(49, 19)
        Me.lblタイトル.TabIndex = 88
        Me.lblタイトル.Text = "情報"
        '
        'btn円弧溝
        '
        Me.btn円弧溝.Location = New System.Drawing.Point(24, 56)
        Me.btn円弧溝.Name = "btn円弧溝"
        Me.btn円弧溝.Size = New System.Drawing.Size(129, 29)
        Me.btn円弧溝.TabIndex = 0
        Me.btn円弧溝.Text = "円弧溝"
        Me.btn円弧溝.UseVisualStyleBackColor = True
        '
        'frm情報
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 193)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btnクラウン)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn円弧溝)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm情報"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btnクラウン As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn円弧溝 As System.Windows.Forms.Button
End Class
