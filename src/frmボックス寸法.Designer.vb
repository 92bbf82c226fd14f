<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmボックス寸法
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmボックス寸法))
        Me.btn寸法 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn寸法_長さ = New System.Windows.Forms.Button
        Me.lbl寸法_長さ = New System.Windows.Forms.Label
        Me.txt寸法_長さ = New System.Windows.Forms.TextBox
        Me.btn寸法_径 = New System.Windows.Forms.Button
        Me.lbl寸法_径 = New System.Windows.Forms.Label
        Me.txt寸法_径 = New System.Windows.Forms.TextBox
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn寸法
        '
        Me.btn寸法.Location = New System.Drawing.Point(64, 112)
        Me.btn寸法.Name = "btn寸法"
        Me.btn寸法.Size = New System.Drawing.Size(64, 25)
        Me.btn寸法.TabIndex = 4
        Me.btn寸法.Text = "寸 法"
        Me.btn寸法.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(144, 112)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn寸法_長さ
        '
        Me.btn寸法_長さ.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_長さ.Location = New System.Drawing.Point(193, 79)
        Me.btn寸法_長さ.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_長さ.Name = "btn寸法_長さ"
        Me.btn寸法_長さ.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_長さ.TabIndex = 3
        Me.btn寸法_長さ.Text = "入力"
        Me.btn寸法_長さ.UseVisualStyleBackColor = True
        '
        'lbl寸法_長さ
        '
        Me.lbl寸法_長さ.AutoSize = True
        Me.lbl寸法_長さ.Location = New System.Drawing.Point(23, 83)
        Me.lbl寸法_長さ.Name = "lbl寸法_長さ"
        Me.lbl寸法_長さ.Size = New System.Drawing.Size(30, 13)
        Me.lbl寸法_長さ.TabIndex = 242
        Me.lbl寸法_長さ.Text = "長さ"
        Me.lbl寸法_長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_長さ
        '
        Me.txt寸法_長さ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_長さ.Location = New System.Drawing.Point(56, 80)
        Me.txt寸法_長さ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_長さ.Name = "txt寸法_長さ"
        Me.txt寸法_長さ.ReadOnly = True
        Me.txt寸法_長さ.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_長さ.TabIndex = 2
        '
        'btn寸法_径
        '
        Me.btn寸法_径.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn寸法_径.Location = New System.Drawing.Point(193, 55)
        Me.btn寸法_径.Margin = New System.Windows.Forms.Padding(0)
        Me.btn寸法_径.Name = "btn寸法_径"
        Me.btn寸法_径.Size = New System.Drawing.Size(45, 22)
        Me.btn寸法_径.TabIndex = 1
        Me.btn寸法_径.Text = "入力"
        Me.btn寸法_径.UseVisualStyleBackColor = True
        '
        'lbl寸法_径
        '
        Me.lbl寸法_径.AutoSize = True
        Me.lbl寸法_径.Location = New System.Drawing.Point(33, 59)
        Me.lbl寸法_径.Name = "lbl寸法_径"
        Me.lbl寸法_径.Size = New System.Drawing.Size(20, 13)
        Me.lbl寸法_径.TabIndex = 240
        Me.lbl寸法_径.Text = "径"
        Me.lbl寸法_径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法_径
        '
        Me.txt寸法_径.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txt寸法_径.Location = New System.Drawing.Point(56, 56)
        Me.txt寸法_径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法_径.Name = "txt寸法_径"
        Me.txt寸法_径.ReadOnly = True
        Me.txt寸法_径.Size = New System.Drawing.Size(137, 20)
        Me.txt寸法_径.TabIndex = 0
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(265, 1)
        Me.lblTopLine.TabIndex = 235
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(75, 19)
        Me.lblタイトル.TabIndex = 234
        Me.lblタイトル.Text = "ボックス"
        '
        'frmボックス寸法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(265, 153)
        Me.Controls.Add(Me.btn寸法)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn寸法_長さ)
        Me.Controls.Add(Me.lbl寸法_長さ)
        Me.Controls.Add(Me.txt寸法_長さ)
        Me.Controls.Add(Me.btn寸法_径)
        Me.Controls.Add(Me.lbl寸法_径)
        Me.Controls.Add(Me.txt寸法_径)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmボックス寸法"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn寸法_長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_径 As System.Windows.Forms.TextBox
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
