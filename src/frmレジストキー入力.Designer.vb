<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmレジストキー入力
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

    'Windows フォーム デザイナのために必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナのために必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmレジストキー入力))
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn入力 = New System.Windows.Forms.Button
        Me.lblファイル = New System.Windows.Forms.Label
        Me.txtレジストキー = New System.Windows.Forms.TextBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(16, 13)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(151, 19)
        Me.lblタイトル.TabIndex = 2
        Me.lblタイトル.Text = "レジストキー入力"
        '
        'btn入力
        '
        Me.btn入力.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn入力.Location = New System.Drawing.Point(197, 55)
        Me.btn入力.Margin = New System.Windows.Forms.Padding(0)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(45, 22)
        Me.btn入力.TabIndex = 1
        Me.btn入力.Text = "入力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'lblファイル
        '
        Me.lblファイル.AutoSize = True
        Me.lblファイル.Location = New System.Drawing.Point(19, 59)
        Me.lblファイル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblファイル.Name = "lblファイル"
        Me.lblファイル.Size = New System.Drawing.Size(74, 13)
        Me.lblファイル.TabIndex = 57
        Me.lblファイル.Text = "レジストキー"
        Me.lblファイル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtレジストキー
        '
        Me.txtレジストキー.Location = New System.Drawing.Point(96, 56)
        Me.txtレジストキー.Name = "txtレジストキー"
        Me.txtレジストキー.Size = New System.Drawing.Size(101, 20)
        Me.txtレジストキー.TabIndex = 0
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(144, 96)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 2
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'frmレジストキー入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(265, 137)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.lblファイル)
        Me.Controls.Add(Me.txtレジストキー)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmレジストキー入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents lblファイル As System.Windows.Forms.Label
    Friend WithEvents txtレジストキー As System.Windows.Forms.TextBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
End Class
