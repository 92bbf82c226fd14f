<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠氏名入力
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠氏名入力))
        Me.chk二段氏名使用 = New System.Windows.Forms.CheckBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblUnderLine = New System.Windows.Forms.Label
        Me.lbl氏名 = New System.Windows.Forms.Label
        Me.txt氏名1 = New System.Windows.Forms.TextBox
        Me.txt氏名2 = New System.Windows.Forms.TextBox
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'chk二段氏名使用
        '
        Me.chk二段氏名使用.Location = New System.Drawing.Point(120, 56)
        Me.chk二段氏名使用.Name = "chk二段氏名使用"
        Me.chk二段氏名使用.Size = New System.Drawing.Size(48, 24)
        Me.chk二段氏名使用.TabIndex = 1
        Me.chk二段氏名使用.Text = "2段"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(128, 96)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(73, 27)
        Me.btn戻る.TabIndex = 3
        Me.btn戻る.Text = "戻る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblUnderLine
        '
        Me.lblUnderLine.BackColor = System.Drawing.Color.Black
        Me.lblUnderLine.Location = New System.Drawing.Point(0, 88)
        Me.lblUnderLine.Name = "lblUnderLine"
        Me.lblUnderLine.Size = New System.Drawing.Size(241, 1)
        Me.lblUnderLine.TabIndex = 790
        '
        'lbl氏名
        '
        Me.lbl氏名.AutoSize = True
        Me.lbl氏名.Location = New System.Drawing.Point(20, 59)
        Me.lbl氏名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl氏名.Name = "lbl氏名"
        Me.lbl氏名.Size = New System.Drawing.Size(33, 13)
        Me.lbl氏名.TabIndex = 789
        Me.lbl氏名.Text = "氏名"
        Me.lbl氏名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt氏名1
        '
        Me.txt氏名1.Location = New System.Drawing.Point(56, 56)
        Me.txt氏名1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt氏名1.Name = "txt氏名1"
        Me.txt氏名1.Size = New System.Drawing.Size(56, 20)
        Me.txt氏名1.TabIndex = 0
        '
        'txt氏名2
        '
        Me.txt氏名2.Location = New System.Drawing.Point(168, 56)
        Me.txt氏名2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt氏名2.Name = "txt氏名2"
        Me.txt氏名2.Size = New System.Drawing.Size(48, 20)
        Me.txt氏名2.TabIndex = 2
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(241, 1)
        Me.lblTopLine.TabIndex = 787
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
        Me.lblタイトル.TabIndex = 786
        Me.lblタイトル.Text = "枠氏名入力"
        '
        'frm枠氏名入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(241, 137)
        Me.Controls.Add(Me.chk二段氏名使用)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblUnderLine)
        Me.Controls.Add(Me.lbl氏名)
        Me.Controls.Add(Me.txt氏名1)
        Me.Controls.Add(Me.txt氏名2)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠氏名入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk二段氏名使用 As System.Windows.Forms.CheckBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblUnderLine As System.Windows.Forms.Label
    Friend WithEvents lbl氏名 As System.Windows.Forms.Label
    Friend WithEvents txt氏名1 As System.Windows.Forms.TextBox
    Friend WithEvents txt氏名2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
