<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmハッチング設定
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
        Me.cboパターン = New System.Windows.Forms.ComboBox
        Me.lblパターン = New System.Windows.Forms.Label
        Me.lbl角度 = New System.Windows.Forms.Label
        Me.txt角度 = New System.Windows.Forms.TextBox
        Me.lbl尺度 = New System.Windows.Forms.Label
        Me.txt尺度 = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.cbo下巻パターン = New System.Windows.Forms.ComboBox
        Me.lbl下巻パターン = New System.Windows.Forms.Label
        Me.lbl下巻角度 = New System.Windows.Forms.Label
        Me.txt下巻角度 = New System.Windows.Forms.TextBox
        Me.lbl下巻尺度 = New System.Windows.Forms.Label
        Me.txt下巻尺度 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル = New System.Windows.Forms.Label
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboパターン
        '
        Me.cboパターン.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cboパターン.CausesValidation = False
        Me.cboパターン.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboパターン.FormattingEnabled = True
        Me.cboパターン.Location = New System.Drawing.Point(80, 72)
        Me.cboパターン.MaxDropDownItems = 20
        Me.cboパターン.Name = "cboパターン"
        Me.cboパターン.Size = New System.Drawing.Size(112, 21)
        Me.cboパターン.TabIndex = 0
        '
        'lblパターン
        '
        Me.lblパターン.AutoSize = True
        Me.lblパターン.Location = New System.Drawing.Point(23, 75)
        Me.lblパターン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblパターン.Name = "lblパターン"
        Me.lblパターン.Size = New System.Drawing.Size(54, 13)
        Me.lblパターン.TabIndex = 54
        Me.lblパターン.Text = "パターン"
        Me.lblパターン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl角度
        '
        Me.lbl角度.AutoSize = True
        Me.lbl角度.Location = New System.Drawing.Point(44, 99)
        Me.lbl角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角度.Name = "lbl角度"
        Me.lbl角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl角度.TabIndex = 52
        Me.lbl角度.Text = "角度"
        Me.lbl角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角度
        '
        Me.txt角度.Location = New System.Drawing.Point(80, 96)
        Me.txt角度.Name = "txt角度"
        Me.txt角度.Size = New System.Drawing.Size(48, 20)
        Me.txt角度.TabIndex = 1
        '
        'lbl尺度
        '
        Me.lbl尺度.AutoSize = True
        Me.lbl尺度.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl尺度.Location = New System.Drawing.Point(44, 123)
        Me.lbl尺度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl尺度.Name = "lbl尺度"
        Me.lbl尺度.Size = New System.Drawing.Size(33, 13)
        Me.lbl尺度.TabIndex = 53
        Me.lbl尺度.Text = "尺度"
        Me.lbl尺度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt尺度
        '
        Me.txt尺度.Location = New System.Drawing.Point(80, 120)
        Me.txt尺度.Name = "txt尺度"
        Me.txt尺度.Size = New System.Drawing.Size(48, 20)
        Me.txt尺度.TabIndex = 2
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(137, 19)
        Me.lblタイトル.TabIndex = 50
        Me.lblタイトル.Text = "ハッチング設定"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(80, 256)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 6
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'cbo下巻パターン
        '
        Me.cbo下巻パターン.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo下巻パターン.CausesValidation = False
        Me.cbo下巻パターン.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo下巻パターン.Enabled = False
        Me.cbo下巻パターン.FormattingEnabled = True
        Me.cbo下巻パターン.Location = New System.Drawing.Point(80, 176)
        Me.cbo下巻パターン.MaxDropDownItems = 20
        Me.cbo下巻パターン.Name = "cbo下巻パターン"
        Me.cbo下巻パターン.Size = New System.Drawing.Size(112, 21)
        Me.cbo下巻パターン.TabIndex = 3
        '
        'lbl下巻パターン
        '
        Me.lbl下巻パターン.AutoSize = True
        Me.lbl下巻パターン.Enabled = False
        Me.lbl下巻パターン.Location = New System.Drawing.Point(23, 179)
        Me.lbl下巻パターン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下巻パターン.Name = "lbl下巻パターン"
        Me.lbl下巻パターン.Size = New System.Drawing.Size(54, 13)
        Me.lbl下巻パターン.TabIndex = 60
        Me.lbl下巻パターン.Text = "パターン"
        Me.lbl下巻パターン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl下巻角度
        '
        Me.lbl下巻角度.AutoSize = True
        Me.lbl下巻角度.Enabled = False
        Me.lbl下巻角度.Location = New System.Drawing.Point(44, 203)
        Me.lbl下巻角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下巻角度.Name = "lbl下巻角度"
        Me.lbl下巻角度.Size = New System.Drawing.Size(33, 13)
        Me.lbl下巻角度.TabIndex = 58
        Me.lbl下巻角度.Text = "角度"
        Me.lbl下巻角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下巻角度
        '
        Me.txt下巻角度.Enabled = False
        Me.txt下巻角度.Location = New System.Drawing.Point(80, 200)
        Me.txt下巻角度.Name = "txt下巻角度"
        Me.txt下巻角度.Size = New System.Drawing.Size(48, 20)
        Me.txt下巻角度.TabIndex = 4
        '
        'lbl下巻尺度
        '
        Me.lbl下巻尺度.AutoSize = True
        Me.lbl下巻尺度.Enabled = False
        Me.lbl下巻尺度.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl下巻尺度.Location = New System.Drawing.Point(44, 227)
        Me.lbl下巻尺度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下巻尺度.Name = "lbl下巻尺度"
        Me.lbl下巻尺度.Size = New System.Drawing.Size(33, 13)
        Me.lbl下巻尺度.TabIndex = 59
        Me.lbl下巻尺度.Text = "尺度"
        Me.lbl下巻尺度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下巻尺度
        '
        Me.txt下巻尺度.Enabled = False
        Me.txt下巻尺度.Location = New System.Drawing.Point(80, 224)
        Me.txt下巻尺度.Name = "txt下巻尺度"
        Me.txt下巻尺度.Size = New System.Drawing.Size(48, 20)
        Me.txt下巻尺度.TabIndex = 5
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(72, 48)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(55, 16)
        Me.lbl項目タイトル.TabIndex = 330
        Me.lbl項目タイトル.Text = "ゴム巻"
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Enabled = False
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(72, 152)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(72, 16)
        Me.lbl項目タイトル2.TabIndex = 331
        Me.lbl項目タイトル2.Text = "ゴム下巻"
        '
        'frmハッチング設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(217, 297)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.cbo下巻パターン)
        Me.Controls.Add(Me.lbl下巻パターン)
        Me.Controls.Add(Me.lbl下巻角度)
        Me.Controls.Add(Me.txt下巻角度)
        Me.Controls.Add(Me.lbl下巻尺度)
        Me.Controls.Add(Me.txt下巻尺度)
        Me.Controls.Add(Me.cboパターン)
        Me.Controls.Add(Me.lblパターン)
        Me.Controls.Add(Me.lbl角度)
        Me.Controls.Add(Me.txt角度)
        Me.Controls.Add(Me.lbl尺度)
        Me.Controls.Add(Me.txt尺度)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmハッチング設定"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ハッチング設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboパターン As System.Windows.Forms.ComboBox
    Friend WithEvents lblパターン As System.Windows.Forms.Label
    Friend WithEvents lbl角度 As System.Windows.Forms.Label
    Friend WithEvents txt角度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl尺度 As System.Windows.Forms.Label
    Friend WithEvents txt尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents cbo下巻パターン As System.Windows.Forms.ComboBox
    Friend WithEvents lbl下巻パターン As System.Windows.Forms.Label
    Friend WithEvents lbl下巻角度 As System.Windows.Forms.Label
    Friend WithEvents txt下巻角度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下巻尺度 As System.Windows.Forms.Label
    Friend WithEvents txt下巻尺度 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
End Class
