<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠会社入力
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠会社入力))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblUnderLine = New System.Windows.Forms.Label
        Me.lbl社名 = New System.Windows.Forms.Label
        Me.txt社名 = New System.Windows.Forms.TextBox
        Me.lbl読み = New System.Windows.Forms.Label
        Me.txt読み = New System.Windows.Forms.TextBox
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(184, 128)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 794
        Me.btn戻る.Text = "戻る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblUnderLine
        '
        Me.lblUnderLine.BackColor = System.Drawing.Color.Black
        Me.lblUnderLine.Location = New System.Drawing.Point(0, 120)
        Me.lblUnderLine.Name = "lblUnderLine"
        Me.lblUnderLine.Size = New System.Drawing.Size(321, 1)
        Me.lblUnderLine.TabIndex = 799
        '
        'lbl社名
        '
        Me.lbl社名.AutoSize = True
        Me.lbl社名.Location = New System.Drawing.Point(28, 59)
        Me.lbl社名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl社名.Name = "lbl社名"
        Me.lbl社名.Size = New System.Drawing.Size(33, 13)
        Me.lbl社名.TabIndex = 798
        Me.lbl社名.Text = "社名"
        Me.lbl社名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt社名
        '
        Me.txt社名.Location = New System.Drawing.Point(64, 56)
        Me.txt社名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt社名.Name = "txt社名"
        Me.txt社名.Size = New System.Drawing.Size(232, 20)
        Me.txt社名.TabIndex = 791
        '
        'lbl読み
        '
        Me.lbl読み.AutoSize = True
        Me.lbl読み.Location = New System.Drawing.Point(28, 83)
        Me.lbl読み.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl読み.Name = "lbl読み"
        Me.lbl読み.Size = New System.Drawing.Size(33, 13)
        Me.lbl読み.TabIndex = 797
        Me.lbl読み.Text = "読み"
        Me.lbl読み.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt読み
        '
        Me.txt読み.Location = New System.Drawing.Point(64, 80)
        Me.txt読み.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt読み.Name = "txt読み"
        Me.txt読み.Size = New System.Drawing.Size(232, 20)
        Me.txt読み.TabIndex = 792
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(321, 1)
        Me.lblTopLine.TabIndex = 796
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(109, 19)
        Me.lblタイトル.TabIndex = 795
        Me.lblタイトル.Text = "枠会社入力"
        '
        'frm枠会社入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(321, 169)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblUnderLine)
        Me.Controls.Add(Me.lbl社名)
        Me.Controls.Add(Me.txt社名)
        Me.Controls.Add(Me.lbl読み)
        Me.Controls.Add(Me.txt読み)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠会社入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblUnderLine As System.Windows.Forms.Label
    Friend WithEvents lbl社名 As System.Windows.Forms.Label
    Friend WithEvents txt社名 As System.Windows.Forms.TextBox
    Friend WithEvents lbl読み As System.Windows.Forms.Label
    Friend WithEvents txt読み As System.Windows.Forms.TextBox
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
