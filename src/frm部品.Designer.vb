<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frm部品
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm部品))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btnスナップリング = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btnネジ = New System.Windows.Forms.Button
        Me.btnベアリング = New System.Windows.Forms.Button
        Me.btnアダプタナット = New System.Windows.Forms.Button
        Me.btnアダプタワッシャ = New System.Windows.Forms.Button
        Me.btnワッシャ = New System.Windows.Forms.Button
        Me.btnOリング = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(24, 312)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(129, 29)
        Me.btn戻る.TabIndex = 7
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btnスナップリング
        '
        Me.btnスナップリング.Location = New System.Drawing.Point(24, 92)
        Me.btnスナップリング.Name = "btnスナップリング"
        Me.btnスナップリング.Size = New System.Drawing.Size(129, 29)
        Me.btnスナップリング.TabIndex = 1
        Me.btnスナップリング.Text = "スナップリング"
        Me.btnスナップリング.UseVisualStyleBackColor = True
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
        Me.lblタイトル.TabIndex = 74
        Me.lblタイトル.Text = "部品"
        '
        'btnネジ
        '
        Me.btnネジ.Location = New System.Drawing.Point(24, 56)
        Me.btnネジ.Name = "btnネジ"
        Me.btnネジ.Size = New System.Drawing.Size(129, 29)
        Me.btnネジ.TabIndex = 0
        Me.btnネジ.Text = "ネ ジ"
        Me.btnネジ.UseVisualStyleBackColor = True
        '
        'btnベアリング
        '
        Me.btnベアリング.Location = New System.Drawing.Point(24, 128)
        Me.btnベアリング.Name = "btnベアリング"
        Me.btnベアリング.Size = New System.Drawing.Size(129, 29)
        Me.btnベアリング.TabIndex = 2
        Me.btnベアリング.Text = "ベアリング"
        Me.btnベアリング.UseVisualStyleBackColor = True
        '
        'btnアダプタナット
        '
        Me.btnアダプタナット.Location = New System.Drawing.Point(24, 164)
        Me.btnアダプタナット.Name = "btnアダプタナット"
        Me.btnアダプタナット.Size = New System.Drawing.Size(129, 29)
        Me.btnアダプタナット.TabIndex = 3
        Me.btnアダプタナット.Text = "アダプタナット"
        Me.btnアダプタナット.UseVisualStyleBackColor = True
        '
        'btnアダプタワッシャ
        '
        Me.btnアダプタワッシャ.Location = New System.Drawing.Point(24, 200)
        Me.btnアダプタワッシャ.Name = "btnアダプタワッシャ"
        Me.btnアダプタワッシャ.Size = New System.Drawing.Size(129, 29)
        Me.btnアダプタワッシャ.TabIndex = 4
        Me.btnアダプタワッシャ.Text = "アダプタワッシャ"
        Me.btnアダプタワッシャ.UseVisualStyleBackColor = True
        '
        'btnワッシャ
        '
        Me.btnワッシャ.Location = New System.Drawing.Point(24, 236)
        Me.btnワッシャ.Name = "btnワッシャ"
        Me.btnワッシャ.Size = New System.Drawing.Size(129, 29)
        Me.btnワッシャ.TabIndex = 5
        Me.btnワッシャ.Text = "ワッシャ"
        Me.btnワッシャ.UseVisualStyleBackColor = True
        '
        'btnOリング
        '
        Me.btnOリング.Location = New System.Drawing.Point(24, 272)
        Me.btnOリング.Name = "btnOリング"
        Me.btnOリング.Size = New System.Drawing.Size(129, 29)
        Me.btnOリング.TabIndex = 6
        Me.btnOリング.Text = "Oリング"
        Me.btnOリング.UseVisualStyleBackColor = True
        '
        'frm部品
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 361)
        Me.Controls.Add(Me.btnOリング)
        Me.Controls.Add(Me.btnワッシャ)
        Me.Controls.Add(Me.btnアダプタワッシャ)
        Me.Controls.Add(Me.btnアダプタナット)
        Me.Controls.Add(Me.btnベアリング)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btnスナップリング)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btnネジ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm部品"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btnスナップリング As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btnネジ As System.Windows.Forms.Button
    Friend WithEvents btnベアリング As System.Windows.Forms.Button
    Friend WithEvents btnアダプタナット As System.Windows.Forms.Button
    Friend WithEvents btnアダプタワッシャ As System.Windows.Forms.Button
    Friend WithEvents btnワッシャ As System.Windows.Forms.Button
    Friend WithEvents btnOリング As System.Windows.Forms.Button
End Class
