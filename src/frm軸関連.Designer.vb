<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm軸関連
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸関連))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btnキー = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btnナット下ネジ = New System.Windows.Forms.Button
        Me.btnDカット = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(24, 184)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(129, 29)
        Me.btn戻る.TabIndex = 3
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btnキー
        '
        Me.btnキー.Location = New System.Drawing.Point(24, 96)
        Me.btnキー.Name = "btnキー"
        Me.btnキー.Size = New System.Drawing.Size(129, 29)
        Me.btnキー.TabIndex = 1
        Me.btnキー.Text = "キー"
        Me.btnキー.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(51, 20)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 83
        Me.lblタイトル.Text = "軸関連"
        '
        'btnナット下ネジ
        '
        Me.btnナット下ネジ.Location = New System.Drawing.Point(24, 56)
        Me.btnナット下ネジ.Name = "btnナット下ネジ"
        Me.btnナット下ネジ.Size = New System.Drawing.Size(129, 29)
        Me.btnナット下ネジ.TabIndex = 0
        Me.btnナット下ネジ.Text = "ナット下ネジ"
        Me.btnナット下ネジ.UseVisualStyleBackColor = True
        '
        'btnDカット
        '
        Me.btnDカット.Location = New System.Drawing.Point(24, 136)
        Me.btnDカット.Name = "btnDカット"
        Me.btnDカット.Size = New System.Drawing.Size(129, 29)
        Me.btnDカット.TabIndex = 2
        Me.btnDカット.Text = "Dカット"
        Me.btnDカット.UseVisualStyleBackColor = True
        '
        'frm軸関連
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 233)
        Me.Controls.Add(Me.btnDカット)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btnキー)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btnナット下ネジ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm軸関連"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btnキー As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btnナット下ネジ As System.Windows.Forms.Button
    Friend WithEvents btnDカット As System.Windows.Forms.Button
End Class
