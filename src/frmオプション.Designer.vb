<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmオプション
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmオプション))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn図形オプション = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn全体オプション = New System.Windows.Forms.Button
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
        'btn図形オプション
        '
        Me.btn図形オプション.Location = New System.Drawing.Point(24, 96)
        Me.btn図形オプション.Name = "btn図形オプション"
        Me.btn図形オプション.Size = New System.Drawing.Size(129, 29)
        Me.btn図形オプション.TabIndex = 1
        Me.btn図形オプション.Text = "図 形"
        Me.btn図形オプション.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(40, 20)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(94, 19)
        Me.lblタイトル.TabIndex = 70
        Me.lblタイトル.Text = "オプション"
        '
        'btn全体オプション
        '
        Me.btn全体オプション.Location = New System.Drawing.Point(24, 56)
        Me.btn全体オプション.Name = "btn全体オプション"
        Me.btn全体オプション.Size = New System.Drawing.Size(129, 29)
        Me.btn全体オプション.TabIndex = 0
        Me.btn全体オプション.Text = "全 体"
        Me.btn全体オプション.UseVisualStyleBackColor = True
        '
        'frmオプション
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 193)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn図形オプション)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn全体オプション)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmオプション"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn図形オプション As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn全体オプション As System.Windows.Forms.Button
End Class
