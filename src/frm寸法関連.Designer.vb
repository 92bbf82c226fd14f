<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm寸法関連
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm寸法関連))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn面取り寸法 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.btn面指定矢印 = New System.Windows.Forms.Button
        Me.btn引出線 = New System.Windows.Forms.Button
        Me.btnバルーン = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(24, 240)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(129, 29)
        Me.btn戻る.TabIndex = 11
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn面取り寸法
        '
        Me.btn面取り寸法.Location = New System.Drawing.Point(24, 92)
        Me.btn面取り寸法.Name = "btn面取り寸法"
        Me.btn面取り寸法.Size = New System.Drawing.Size(129, 29)
        Me.btn面取り寸法.TabIndex = 7
        Me.btn面取り寸法.Text = "面取り寸法"
        Me.btn面取り寸法.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(44, 20)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 74
        Me.lblタイトル.Text = "寸法関連"
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(24, 56)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(129, 29)
        Me.btn寸法.TabIndex = 6
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn面指定矢印
        '
        Me.btn面指定矢印.Location = New System.Drawing.Point(24, 164)
        Me.btn面指定矢印.Name = "btn面指定矢印"
        Me.btn面指定矢印.Size = New System.Drawing.Size(129, 29)
        Me.btn面指定矢印.TabIndex = 9
        Me.btn面指定矢印.Text = "面指定矢印"
        Me.btn面指定矢印.UseVisualStyleBackColor = True
        '
        'btn引出線
        '
        Me.btn引出線.Location = New System.Drawing.Point(24, 128)
        Me.btn引出線.Name = "btn引出線"
        Me.btn引出線.Size = New System.Drawing.Size(129, 29)
        Me.btn引出線.TabIndex = 8
        Me.btn引出線.Text = "引出線"
        Me.btn引出線.UseVisualStyleBackColor = True
        '
        'btnバルーン
        '
        Me.btnバルーン.Location = New System.Drawing.Point(24, 200)
        Me.btnバルーン.Name = "btnバルーン"
        Me.btnバルーン.Size = New System.Drawing.Size(129, 29)
        Me.btnバルーン.TabIndex = 10
        Me.btnバルーン.Text = "バルーン"
        Me.btnバルーン.UseVisualStyleBackColor = True
        '
        'frm寸法関連
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(177, 289)
        Me.Controls.Add(Me.btnバルーン)
        Me.Controls.Add(Me.btn面指定矢印)
        Me.Controls.Add(Me.btn引出線)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn面取り寸法)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn寸法)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm寸法関連"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn面取り寸法 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn面指定矢印 As System.Windows.Forms.Button
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents btnバルーン As System.Windows.Forms.Button
End Class
