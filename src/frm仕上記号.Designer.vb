<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm仕上記号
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm仕上記号))
        Me.btnJIS70 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btnJIS94 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btnJIS01 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnJIS70
        '
        Me.btnJIS70.Location = New System.Drawing.Point(24, 136)
        Me.btnJIS70.Name = "btnJIS70"
        Me.btnJIS70.Size = New System.Drawing.Size(129, 29)
        Me.btnJIS70.TabIndex = 2
        Me.btnJIS70.Text = "JIS'70"
        Me.btnJIS70.UseVisualStyleBackColor = True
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
        'btnJIS94
        '
        Me.btnJIS94.Location = New System.Drawing.Point(24, 96)
        Me.btnJIS94.Name = "btnJIS94"
        Me.btnJIS94.Size = New System.Drawing.Size(129, 29)
        Me.btnJIS94.TabIndex = 1
        Me.btnJIS94.Text = "JIS'94"
        Me.btnJIS94.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(42, 20)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 83
        Me.lblタイトル.Text = "仕上記号"
        '
        'btnJIS01
        '
        Me.btnJIS01.Location = New System.Drawing.Point(24, 56)
        Me.btnJIS01.Name = "btnJIS01"
        Me.btnJIS01.Size = New System.Drawing.Size(129, 29)
        Me.btnJIS01.TabIndex = 0
        Me.btnJIS01.Text = "JIS'01"
        Me.btnJIS01.UseVisualStyleBackColor = True
        '
        'frm仕上記号
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 233)
        Me.Controls.Add(Me.btnJIS70)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btnJIS94)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btnJIS01)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm仕上記号"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnJIS70 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btnJIS94 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btnJIS01 As System.Windows.Forms.Button
End Class
