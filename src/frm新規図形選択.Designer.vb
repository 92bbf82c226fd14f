<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm新規図形選択
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm新規図形選択))
        Me.btn軸 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btnフランジ = New System.Windows.Forms.Button
        Me.btnロール = New System.Windows.Forms.Button
        Me.btn注記 = New System.Windows.Forms.Button
        Me.btn精度表 = New System.Windows.Forms.Button
        Me.btn図面枠 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn軸
        '
        Me.btn軸.Location = New System.Drawing.Point(24, 56)
        Me.btn軸.Name = "btn軸"
        Me.btn軸.Size = New System.Drawing.Size(129, 29)
        Me.btn軸.TabIndex = 0
        Me.btn軸.Text = "軸"
        Me.btn軸.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(23, 20)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(129, 19)
        Me.lblタイトル.TabIndex = 62
        Me.lblタイトル.Text = "新規図形選択"
        '
        'btnフランジ
        '
        Me.btnフランジ.Location = New System.Drawing.Point(24, 92)
        Me.btnフランジ.Name = "btnフランジ"
        Me.btnフランジ.Size = New System.Drawing.Size(129, 29)
        Me.btnフランジ.TabIndex = 1
        Me.btnフランジ.Text = "フランジ"
        Me.btnフランジ.UseVisualStyleBackColor = True
        '
        'btnロール
        '
        Me.btnロール.Location = New System.Drawing.Point(24, 128)
        Me.btnロール.Name = "btnロール"
        Me.btnロール.Size = New System.Drawing.Size(129, 29)
        Me.btnロール.TabIndex = 2
        Me.btnロール.Text = "ロール"
        Me.btnロール.UseVisualStyleBackColor = True
        '
        'btn注記
        '
        Me.btn注記.Location = New System.Drawing.Point(24, 164)
        Me.btn注記.Name = "btn注記"
        Me.btn注記.Size = New System.Drawing.Size(129, 29)
        Me.btn注記.TabIndex = 3
        Me.btn注記.Text = "注 記"
        Me.btn注記.UseVisualStyleBackColor = True
        '
        'btn精度表
        '
        Me.btn精度表.Location = New System.Drawing.Point(24, 200)
        Me.btn精度表.Name = "btn精度表"
        Me.btn精度表.Size = New System.Drawing.Size(129, 29)
        Me.btn精度表.TabIndex = 4
        Me.btn精度表.Text = "精度表"
        Me.btn精度表.UseVisualStyleBackColor = True
        '
        'btn図面枠
        '
        Me.btn図面枠.Location = New System.Drawing.Point(24, 236)
        Me.btn図面枠.Name = "btn図面枠"
        Me.btn図面枠.Size = New System.Drawing.Size(129, 29)
        Me.btn図面枠.TabIndex = 5
        Me.btn図面枠.Text = "図面枠"
        Me.btn図面枠.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(24, 280)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(129, 29)
        Me.btn戻る.TabIndex = 6
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'frm新規図形選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 329)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn図面枠)
        Me.Controls.Add(Me.btn精度表)
        Me.Controls.Add(Me.btn注記)
        Me.Controls.Add(Me.btnロール)
        Me.Controls.Add(Me.btnフランジ)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn軸)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm新規図形選択"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn軸 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btnフランジ As System.Windows.Forms.Button
    Friend WithEvents btnロール As System.Windows.Forms.Button
    Friend WithEvents btn注記 As System.Windows.Forms.Button
    Friend WithEvents btn精度表 As System.Windows.Forms.Button
    Friend WithEvents btn図面枠 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
