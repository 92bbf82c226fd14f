<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm寸法ミニ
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
    'コード エディタを使って変更しないで下さい。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm寸法ミニ))
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl下数値_h = New System.Windows.Forms.Label
        Me.lbl上数値_h = New System.Windows.Forms.Label
        Me.lbl中文字 = New System.Windows.Forms.Label
        Me.txt中文字 = New System.Windows.Forms.TextBox
        Me.cbo規格_数値 = New System.Windows.Forms.ComboBox
        Me.cbo規格_頭 = New System.Windows.Forms.ComboBox
        Me.lbl後文字 = New System.Windows.Forms.Label
        Me.lbl前文字 = New System.Windows.Forms.Label
        Me.lbl距離 = New System.Windows.Forms.Label
        Me.lbl距離_h = New System.Windows.Forms.Label
        Me.lbl規格 = New System.Windows.Forms.Label
        Me.lbl上数値 = New System.Windows.Forms.Label
        Me.lbl下数値 = New System.Windows.Forms.Label
        Me.lbl公差 = New System.Windows.Forms.Label
        Me.grp公差入力 = New System.Windows.Forms.GroupBox
        Me.rdo公差入力_2 = New System.Windows.Forms.RadioButton
        Me.rdo公差入力_1 = New System.Windows.Forms.RadioButton
        Me.txt上数値 = New System.Windows.Forms.TextBox
        Me.txt下数値 = New System.Windows.Forms.TextBox
        Me.cbo公差 = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.cbo前文字 = New System.Windows.Forms.ComboBox
        Me.cbo後文字 = New System.Windows.Forms.ComboBox
        Me.grp公差入力.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(49, 19)
        Me.lblタイトル.TabIndex = 123
        Me.lblタイトル.Text = "寸法"
        '
        'lbl下数値_h
        '
        Me.lbl下数値_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl下数値_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl下数値_h.Location = New System.Drawing.Point(344, 136)
        Me.lbl下数値_h.Name = "lbl下数値_h"
        Me.lbl下数値_h.Size = New System.Drawing.Size(64, 20)
        Me.lbl下数値_h.TabIndex = 202
        Me.lbl下数値_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl上数値_h
        '
        Me.lbl上数値_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl上数値_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl上数値_h.Location = New System.Drawing.Point(344, 112)
        Me.lbl上数値_h.Name = "lbl上数値_h"
        Me.lbl上数値_h.Size = New System.Drawing.Size(64, 20)
        Me.lbl上数値_h.TabIndex = 201
        Me.lbl上数値_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl中文字
        '
        Me.lbl中文字.AutoSize = True
        Me.lbl中文字.Location = New System.Drawing.Point(175, 155)
        Me.lbl中文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中文字.Name = "lbl中文字"
        Me.lbl中文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl中文字.TabIndex = 199
        Me.lbl中文字.Text = "中文字"
        Me.lbl中文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中文字
        '
        Me.txt中文字.Location = New System.Drawing.Point(224, 152)
        Me.txt中文字.Name = "txt中文字"
        Me.txt中文字.Size = New System.Drawing.Size(80, 20)
        Me.txt中文字.TabIndex = 7
        '
        'cbo規格_数値
        '
        Me.cbo規格_数値.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo規格_数値.FormattingEnabled = True
        Me.cbo規格_数値.Location = New System.Drawing.Point(284, 80)
        Me.cbo規格_数値.MaxDropDownItems = 20
        Me.cbo規格_数値.Name = "cbo規格_数値"
        Me.cbo規格_数値.Size = New System.Drawing.Size(56, 21)
        Me.cbo規格_数値.TabIndex = 3
        '
        'cbo規格_頭
        '
        Me.cbo規格_頭.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo規格_頭.FormattingEnabled = True
        Me.cbo規格_頭.Location = New System.Drawing.Point(224, 80)
        Me.cbo規格_頭.MaxDropDownItems = 20
        Me.cbo規格_頭.Name = "cbo規格_頭"
        Me.cbo規格_頭.Size = New System.Drawing.Size(56, 21)
        Me.cbo規格_頭.TabIndex = 2
        '
        'lbl後文字
        '
        Me.lbl後文字.AutoSize = True
        Me.lbl後文字.Location = New System.Drawing.Point(247, 51)
        Me.lbl後文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl後文字.Name = "lbl後文字"
        Me.lbl後文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl後文字.TabIndex = 198
        Me.lbl後文字.Text = "後文字"
        Me.lbl後文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl前文字
        '
        Me.lbl前文字.AutoSize = True
        Me.lbl前文字.Location = New System.Drawing.Point(23, 51)
        Me.lbl前文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl前文字.Name = "lbl前文字"
        Me.lbl前文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl前文字.TabIndex = 197
        Me.lbl前文字.Text = "前文字"
        Me.lbl前文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl距離
        '
        Me.lbl距離.AutoSize = True
        Me.lbl距離.Location = New System.Drawing.Point(188, 132)
        Me.lbl距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl距離.Name = "lbl距離"
        Me.lbl距離.Size = New System.Drawing.Size(33, 13)
        Me.lbl距離.TabIndex = 196
        Me.lbl距離.Text = "距離"
        Me.lbl距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl距離_h
        '
        Me.lbl距離_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl距離_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl距離_h.Location = New System.Drawing.Point(224, 128)
        Me.lbl距離_h.Name = "lbl距離_h"
        Me.lbl距離_h.Size = New System.Drawing.Size(65, 20)
        Me.lbl距離_h.TabIndex = 195
        Me.lbl距離_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl規格
        '
        Me.lbl規格.AutoSize = True
        Me.lbl規格.Location = New System.Drawing.Point(188, 83)
        Me.lbl規格.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl規格.Name = "lbl規格"
        Me.lbl規格.Size = New System.Drawing.Size(33, 13)
        Me.lbl規格.TabIndex = 194
        Me.lbl規格.Text = "規格"
        Me.lbl規格.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl上数値
        '
        Me.lbl上数値.AutoSize = True
        Me.lbl上数値.Location = New System.Drawing.Point(295, 107)
        Me.lbl上数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上数値.Name = "lbl上数値"
        Me.lbl上数値.Size = New System.Drawing.Size(46, 13)
        Me.lbl上数値.TabIndex = 193
        Me.lbl上数値.Text = "上数値"
        Me.lbl上数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl下数値
        '
        Me.lbl下数値.AutoSize = True
        Me.lbl下数値.Location = New System.Drawing.Point(295, 131)
        Me.lbl下数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下数値.Name = "lbl下数値"
        Me.lbl下数値.Size = New System.Drawing.Size(46, 13)
        Me.lbl下数値.TabIndex = 192
        Me.lbl下数値.Text = "下数値"
        Me.lbl下数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl公差
        '
        Me.lbl公差.AutoSize = True
        Me.lbl公差.Location = New System.Drawing.Point(188, 115)
        Me.lbl公差.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl公差.Name = "lbl公差"
        Me.lbl公差.Size = New System.Drawing.Size(33, 13)
        Me.lbl公差.TabIndex = 190
        Me.lbl公差.Text = "公差"
        Me.lbl公差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp公差入力
        '
        Me.grp公差入力.Controls.Add(Me.rdo公差入力_2)
        Me.grp公差入力.Controls.Add(Me.rdo公差入力_1)
        Me.grp公差入力.Location = New System.Drawing.Point(88, 80)
        Me.grp公差入力.Name = "grp公差入力"
        Me.grp公差入力.Size = New System.Drawing.Size(90, 69)
        Me.grp公差入力.TabIndex = 1
        Me.grp公差入力.TabStop = False
        Me.grp公差入力.Text = "公差入力"
        '
        'rdo公差入力_2
        '
        Me.rdo公差入力_2.AutoSize = True
        Me.rdo公差入力_2.Checked = True
        Me.rdo公差入力_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo公差入力_2.Name = "rdo公差入力_2"
        Me.rdo公差入力_2.Size = New System.Drawing.Size(77, 17)
        Me.rdo公差入力_2.TabIndex = 1
        Me.rdo公差入力_2.TabStop = True
        Me.rdo公差入力_2.Text = "直接入力"
        Me.rdo公差入力_2.UseVisualStyleBackColor = True
        '
        'rdo公差入力_1
        '
        Me.rdo公差入力_1.AutoSize = True
        Me.rdo公差入力_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo公差入力_1.Name = "rdo公差入力_1"
        Me.rdo公差入力_1.Size = New System.Drawing.Size(77, 17)
        Me.rdo公差入力_1.TabIndex = 0
        Me.rdo公差入力_1.Text = "規格入力"
        '
        'txt上数値
        '
        Me.txt上数値.Location = New System.Drawing.Point(344, 104)
        Me.txt上数値.Name = "txt上数値"
        Me.txt上数値.Size = New System.Drawing.Size(56, 20)
        Me.txt上数値.TabIndex = 5
        '
        'txt下数値
        '
        Me.txt下数値.Location = New System.Drawing.Point(344, 128)
        Me.txt下数値.Name = "txt下数値"
        Me.txt下数値.Size = New System.Drawing.Size(56, 20)
        Me.txt下数値.TabIndex = 6
        '
        'cbo公差
        '
        Me.cbo公差.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo公差.FormattingEnabled = True
        Me.cbo公差.Location = New System.Drawing.Point(224, 112)
        Me.cbo公差.Name = "cbo公差"
        Me.cbo公差.Size = New System.Drawing.Size(64, 21)
        Me.cbo公差.TabIndex = 4
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(328, 176)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 15
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'cbo前文字
        '
        Me.cbo前文字.FormattingEnabled = True
        Me.cbo前文字.Location = New System.Drawing.Point(72, 48)
        Me.cbo前文字.MaxDropDownItems = 20
        Me.cbo前文字.Name = "cbo前文字"
        Me.cbo前文字.Size = New System.Drawing.Size(160, 21)
        Me.cbo前文字.TabIndex = 0
        '
        'cbo後文字
        '
        Me.cbo後文字.FormattingEnabled = True
        Me.cbo後文字.Location = New System.Drawing.Point(296, 48)
        Me.cbo後文字.MaxDropDownItems = 20
        Me.cbo後文字.Name = "cbo後文字"
        Me.cbo後文字.Size = New System.Drawing.Size(160, 21)
        Me.cbo後文字.TabIndex = 8
        '
        'frm寸法ミニ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(481, 217)
        Me.Controls.Add(Me.cbo前文字)
        Me.Controls.Add(Me.cbo後文字)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl下数値_h)
        Me.Controls.Add(Me.lbl上数値_h)
        Me.Controls.Add(Me.lbl中文字)
        Me.Controls.Add(Me.txt中文字)
        Me.Controls.Add(Me.cbo規格_数値)
        Me.Controls.Add(Me.cbo規格_頭)
        Me.Controls.Add(Me.lbl後文字)
        Me.Controls.Add(Me.lbl前文字)
        Me.Controls.Add(Me.lbl距離)
        Me.Controls.Add(Me.lbl距離_h)
        Me.Controls.Add(Me.lbl規格)
        Me.Controls.Add(Me.lbl上数値)
        Me.Controls.Add(Me.lbl下数値)
        Me.Controls.Add(Me.lbl公差)
        Me.Controls.Add(Me.grp公差入力)
        Me.Controls.Add(Me.txt上数値)
        Me.Controls.Add(Me.txt下数値)
        Me.Controls.Add(Me.cbo公差)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm寸法ミニ"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "寸法"
        Me.grp公差入力.ResumeLayout(False)
        Me.grp公差入力.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl下数値_h As System.Windows.Forms.Label
    Friend WithEvents lbl上数値_h As System.Windows.Forms.Label
    Friend WithEvents lbl中文字 As System.Windows.Forms.Label
    Friend WithEvents txt中文字 As System.Windows.Forms.TextBox
    Friend WithEvents cbo規格_数値 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo規格_頭 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl後文字 As System.Windows.Forms.Label
    Friend WithEvents lbl前文字 As System.Windows.Forms.Label
    Friend WithEvents lbl距離 As System.Windows.Forms.Label
    Friend WithEvents lbl距離_h As System.Windows.Forms.Label
    Friend WithEvents lbl規格 As System.Windows.Forms.Label
    Friend WithEvents lbl上数値 As System.Windows.Forms.Label
    Friend WithEvents lbl下数値 As System.Windows.Forms.Label
    Friend WithEvents lbl公差 As System.Windows.Forms.Label
    Friend WithEvents grp公差入力 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo公差入力_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo公差入力_1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt上数値 As System.Windows.Forms.TextBox
    Friend WithEvents txt下数値 As System.Windows.Forms.TextBox
    Friend WithEvents cbo公差 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents cbo前文字 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo後文字 As System.Windows.Forms.ComboBox
End Class
