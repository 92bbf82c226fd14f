<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmクラウン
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmクラウン))
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.lblR = New System.Windows.Forms.Label
        Me.txtR = New System.Windows.Forms.TextBox
        Me.lbl計算目的 = New System.Windows.Forms.Label
        Me.cbo計算目的 = New System.Windows.Forms.ComboBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lbl中央径 = New System.Windows.Forms.Label
        Me.txt中央径 = New System.Windows.Forms.TextBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl端径 = New System.Windows.Forms.Label
        Me.txt端径 = New System.Windows.Forms.TextBox
        Me.grp径方向 = New System.Windows.Forms.GroupBox
        Me.rdo径方向_2 = New System.Windows.Forms.RadioButton
        Me.rdo径方向_1 = New System.Windows.Forms.RadioButton
        Me.grp径方向.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(112, 288)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 6
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'lblR
        '
        Me.lblR.AutoSize = True
        Me.lblR.Location = New System.Drawing.Point(166, 139)
        Me.lblR.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(15, 13)
        Me.lblR.TabIndex = 398
        Me.lblR.Text = "R"
        Me.lblR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtR
        '
        Me.txtR.Location = New System.Drawing.Point(184, 136)
        Me.txtR.Name = "txtR"
        Me.txtR.Size = New System.Drawing.Size(112, 20)
        Me.txtR.TabIndex = 3
        '
        'lbl計算目的
        '
        Me.lbl計算目的.AutoSize = True
        Me.lbl計算目的.Location = New System.Drawing.Point(26, 51)
        Me.lbl計算目的.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl計算目的.Name = "lbl計算目的"
        Me.lbl計算目的.Size = New System.Drawing.Size(59, 13)
        Me.lbl計算目的.TabIndex = 397
        Me.lbl計算目的.Text = "計算目的"
        Me.lbl計算目的.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo計算目的
        '
        Me.cbo計算目的.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo計算目的.FormattingEnabled = True
        Me.cbo計算目的.Location = New System.Drawing.Point(88, 48)
        Me.cbo計算目的.Name = "cbo計算目的"
        Me.cbo計算目的.Size = New System.Drawing.Size(72, 21)
        Me.cbo計算目的.TabIndex = 0
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(192, 288)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 7
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(137, 99)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 396
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(160, 96)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(72, 20)
        Me.txt幅.TabIndex = 2
        '
        'lbl中央径
        '
        Me.lbl中央径.AutoSize = True
        Me.lbl中央径.Location = New System.Drawing.Point(111, 219)
        Me.lbl中央径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中央径.Name = "lbl中央径"
        Me.lbl中央径.Size = New System.Drawing.Size(46, 13)
        Me.lbl中央径.TabIndex = 395
        Me.lbl中央径.Text = "中央径"
        Me.lbl中央径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中央径
        '
        Me.txt中央径.Location = New System.Drawing.Point(160, 216)
        Me.txt中央径.Name = "txt中央径"
        Me.txt中央径.Size = New System.Drawing.Size(72, 20)
        Me.txt中央径.TabIndex = 4
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(73, 19)
        Me.lblタイトル.TabIndex = 394
        Me.lblタイトル.Text = "クラウン"
        '
        'lbl端径
        '
        Me.lbl端径.AutoSize = True
        Me.lbl端径.Location = New System.Drawing.Point(124, 251)
        Me.lbl端径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl端径.Name = "lbl端径"
        Me.lbl端径.Size = New System.Drawing.Size(33, 13)
        Me.lbl端径.TabIndex = 400
        Me.lbl端径.Text = "端径"
        Me.lbl端径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt端径
        '
        Me.txt端径.Location = New System.Drawing.Point(160, 248)
        Me.txt端径.Name = "txt端径"
        Me.txt端径.Size = New System.Drawing.Size(72, 20)
        Me.txt端径.TabIndex = 5
        '
        'grp径方向
        '
        Me.grp径方向.Controls.Add(Me.rdo径方向_2)
        Me.grp径方向.Controls.Add(Me.rdo径方向_1)
        Me.grp径方向.Location = New System.Drawing.Point(176, 32)
        Me.grp径方向.Name = "grp径方向"
        Me.grp径方向.Size = New System.Drawing.Size(97, 45)
        Me.grp径方向.TabIndex = 1
        Me.grp径方向.TabStop = False
        Me.grp径方向.Text = "径方向"
        '
        'rdo径方向_2
        '
        Me.rdo径方向_2.AutoSize = True
        Me.rdo径方向_2.Checked = True
        Me.rdo径方向_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo径方向_2.Name = "rdo径方向_2"
        Me.rdo径方向_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo径方向_2.TabIndex = 2
        Me.rdo径方向_2.TabStop = True
        Me.rdo径方向_2.Text = "凹"
        Me.rdo径方向_2.UseVisualStyleBackColor = True
        '
        'rdo径方向_1
        '
        Me.rdo径方向_1.AutoSize = True
        Me.rdo径方向_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo径方向_1.Name = "rdo径方向_1"
        Me.rdo径方向_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo径方向_1.TabIndex = 1
        Me.rdo径方向_1.Text = "凸"
        '
        'frmクラウン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(361, 329)
        Me.Controls.Add(Me.grp径方向)
        Me.Controls.Add(Me.lbl端径)
        Me.Controls.Add(Me.txt端径)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.txtR)
        Me.Controls.Add(Me.lbl計算目的)
        Me.Controls.Add(Me.cbo計算目的)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.lbl中央径)
        Me.Controls.Add(Me.txt中央径)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmクラウン"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp径方向.ResumeLayout(False)
        Me.grp径方向.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents txtR As System.Windows.Forms.TextBox
    Friend WithEvents lbl計算目的 As System.Windows.Forms.Label
    Friend WithEvents cbo計算目的 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl中央径 As System.Windows.Forms.Label
    Friend WithEvents txt中央径 As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl端径 As System.Windows.Forms.Label
    Friend WithEvents txt端径 As System.Windows.Forms.TextBox
    Friend WithEvents grp径方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo径方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo径方向_1 As System.Windows.Forms.RadioButton
End Class
