<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠会社検索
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠会社検索))
        Me.btn履歴入力 = New System.Windows.Forms.Button
        Me.btn入力 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn検索 = New System.Windows.Forms.Button
        Me.lbl社名 = New System.Windows.Forms.Label
        Me.txt社名 = New System.Windows.Forms.TextBox
        Me.lbl社名検索方向 = New System.Windows.Forms.Label
        Me.cbo社名検索方向 = New System.Windows.Forms.ComboBox
        Me.lbl読み = New System.Windows.Forms.Label
        Me.txt読み = New System.Windows.Forms.TextBox
        Me.lbl読み検索方向 = New System.Windows.Forms.Label
        Me.cbo読み検索方向 = New System.Windows.Forms.ComboBox
        Me.lblレコード件数 = New System.Windows.Forms.Label
        Me.lblレコード件数_h = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.tdbg履歴 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.tdbg会社 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.tdbg履歴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbg会社, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn履歴入力
        '
        Me.btn履歴入力.Location = New System.Drawing.Point(784, 306)
        Me.btn履歴入力.Name = "btn履歴入力"
        Me.btn履歴入力.Size = New System.Drawing.Size(64, 25)
        Me.btn履歴入力.TabIndex = 218
        Me.btn履歴入力.Text = "入 力"
        Me.btn履歴入力.UseVisualStyleBackColor = True
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(344, 536)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 216
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(672, 536)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 219
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn検索
        '
        Me.btn検索.Location = New System.Drawing.Point(224, 104)
        Me.btn検索.Name = "btn検索"
        Me.btn検索.Size = New System.Drawing.Size(64, 25)
        Me.btn検索.TabIndex = 214
        Me.btn検索.Text = "検 索"
        Me.btn検索.UseVisualStyleBackColor = True
        '
        'lbl社名
        '
        Me.lbl社名.AutoSize = True
        Me.lbl社名.Location = New System.Drawing.Point(260, 51)
        Me.lbl社名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl社名.Name = "lbl社名"
        Me.lbl社名.Size = New System.Drawing.Size(33, 13)
        Me.lbl社名.TabIndex = 226
        Me.lbl社名.Text = "社名"
        Me.lbl社名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt社名
        '
        Me.txt社名.Location = New System.Drawing.Point(296, 48)
        Me.txt社名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt社名.Name = "txt社名"
        Me.txt社名.Size = New System.Drawing.Size(136, 20)
        Me.txt社名.TabIndex = 212
        '
        'lbl社名検索方向
        '
        Me.lbl社名検索方向.AutoSize = True
        Me.lbl社名検索方向.Location = New System.Drawing.Point(234, 75)
        Me.lbl社名検索方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl社名検索方向.Name = "lbl社名検索方向"
        Me.lbl社名検索方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl社名検索方向.TabIndex = 225
        Me.lbl社名検索方向.Text = "検索方向"
        Me.lbl社名検索方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo社名検索方向
        '
        Me.cbo社名検索方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo社名検索方向.FormattingEnabled = True
        Me.cbo社名検索方向.Location = New System.Drawing.Point(296, 72)
        Me.cbo社名検索方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo社名検索方向.Name = "cbo社名検索方向"
        Me.cbo社名検索方向.Size = New System.Drawing.Size(96, 21)
        Me.cbo社名検索方向.TabIndex = 213
        '
        'lbl読み
        '
        Me.lbl読み.AutoSize = True
        Me.lbl読み.Location = New System.Drawing.Point(52, 51)
        Me.lbl読み.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl読み.Name = "lbl読み"
        Me.lbl読み.Size = New System.Drawing.Size(33, 13)
        Me.lbl読み.TabIndex = 224
        Me.lbl読み.Text = "読み"
        Me.lbl読み.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt読み
        '
        Me.txt読み.Location = New System.Drawing.Point(88, 48)
        Me.txt読み.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt読み.Name = "txt読み"
        Me.txt読み.Size = New System.Drawing.Size(136, 20)
        Me.txt読み.TabIndex = 210
        '
        'lbl読み検索方向
        '
        Me.lbl読み検索方向.AutoSize = True
        Me.lbl読み検索方向.Location = New System.Drawing.Point(26, 75)
        Me.lbl読み検索方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl読み検索方向.Name = "lbl読み検索方向"
        Me.lbl読み検索方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl読み検索方向.TabIndex = 223
        Me.lbl読み検索方向.Text = "検索方向"
        Me.lbl読み検索方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo読み検索方向
        '
        Me.cbo読み検索方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo読み検索方向.FormattingEnabled = True
        Me.cbo読み検索方向.Location = New System.Drawing.Point(88, 72)
        Me.cbo読み検索方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo読み検索方向.Name = "cbo読み検索方向"
        Me.cbo読み検索方向.Size = New System.Drawing.Size(96, 21)
        Me.cbo読み検索方向.TabIndex = 211
        '
        'lblレコード件数
        '
        Me.lblレコード件数.AutoSize = True
        Me.lblレコード件数.Location = New System.Drawing.Point(409, 115)
        Me.lblレコード件数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblレコード件数.Name = "lblレコード件数"
        Me.lblレコード件数.Size = New System.Drawing.Size(76, 13)
        Me.lblレコード件数.TabIndex = 222
        Me.lblレコード件数.Text = "レコード件数"
        Me.lblレコード件数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblレコード件数_h
        '
        Me.lblレコード件数_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblレコード件数_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblレコード件数_h.Location = New System.Drawing.Point(488, 112)
        Me.lblレコード件数_h.Name = "lblレコード件数_h"
        Me.lblレコード件数_h.Size = New System.Drawing.Size(48, 20)
        Me.lblレコード件数_h.TabIndex = 221
        Me.lblレコード件数_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 220
        Me.lblタイトル.Text = "会社検索"
        '
        'tdbg履歴
        '
        Me.tdbg履歴.CaptionHeight = 16
        Me.tdbg履歴.Enabled = False
        Me.tdbg履歴.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg履歴.Images.Add(CType(resources.GetObject("tdbg履歴.Images"), System.Drawing.Image))
        Me.tdbg履歴.Location = New System.Drawing.Point(592, 136)
        Me.tdbg履歴.Name = "tdbg履歴"
        Me.tdbg履歴.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg履歴.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg履歴.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg履歴.PreviewInfo.ZoomFactor = 75
        Me.tdbg履歴.PrintInfo.PageSettings = CType(resources.GetObject("tdbg履歴.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg履歴.RowHeight = 14
        Me.tdbg履歴.Size = New System.Drawing.Size(357, 163)
        Me.tdbg履歴.TabIndex = 217
        Me.tdbg履歴.Text = "C1TrueDBGrid1"
        Me.tdbg履歴.PropBag = resources.GetString("tdbg履歴.PropBag")
        '
        'tdbg会社
        '
        Me.tdbg会社.CaptionHeight = 16
        Me.tdbg会社.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg会社.Images.Add(CType(resources.GetObject("tdbg会社.Images"), System.Drawing.Image))
        Me.tdbg会社.Location = New System.Drawing.Point(8, 136)
        Me.tdbg会社.Name = "tdbg会社"
        Me.tdbg会社.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg会社.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg会社.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg会社.PreviewInfo.ZoomFactor = 75
        Me.tdbg会社.PrintInfo.PageSettings = CType(resources.GetObject("tdbg会社.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg会社.RowHeight = 14
        Me.tdbg会社.Size = New System.Drawing.Size(574, 392)
        Me.tdbg会社.TabIndex = 215
        Me.tdbg会社.Text = "C1TrueDBGrid1"
        Me.tdbg会社.PropBag = resources.GetString("tdbg会社.PropBag")
        '
        'frm枠会社検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(961, 577)
        Me.Controls.Add(Me.btn履歴入力)
        Me.Controls.Add(Me.tdbg履歴)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn検索)
        Me.Controls.Add(Me.lbl社名)
        Me.Controls.Add(Me.txt社名)
        Me.Controls.Add(Me.lbl社名検索方向)
        Me.Controls.Add(Me.cbo社名検索方向)
        Me.Controls.Add(Me.lbl読み)
        Me.Controls.Add(Me.txt読み)
        Me.Controls.Add(Me.lbl読み検索方向)
        Me.Controls.Add(Me.cbo読み検索方向)
        Me.Controls.Add(Me.tdbg会社)
        Me.Controls.Add(Me.lblレコード件数)
        Me.Controls.Add(Me.lblレコード件数_h)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠会社検索"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg履歴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbg会社, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn履歴入力 As System.Windows.Forms.Button
    Friend WithEvents tdbg履歴 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn検索 As System.Windows.Forms.Button
    Friend WithEvents lbl社名 As System.Windows.Forms.Label
    Friend WithEvents txt社名 As System.Windows.Forms.TextBox
    Friend WithEvents lbl社名検索方向 As System.Windows.Forms.Label
    Friend WithEvents cbo社名検索方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl読み As System.Windows.Forms.Label
    Friend WithEvents txt読み As System.Windows.Forms.TextBox
    Friend WithEvents lbl読み検索方向 As System.Windows.Forms.Label
    Friend WithEvents cbo読み検索方向 As System.Windows.Forms.ComboBox
    Friend WithEvents tdbg会社 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents lblレコード件数 As System.Windows.Forms.Label
    Friend WithEvents lblレコード件数_h As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
