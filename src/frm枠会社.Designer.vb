<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠会社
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠会社))
        Me.btn新規 = New System.Windows.Forms.Button()
        Me.btn入力 = New System.Windows.Forms.Button()
        Me.btnコピー = New System.Windows.Forms.Button()
        Me.btn削除 = New System.Windows.Forms.Button()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lblUnderLine = New System.Windows.Forms.Label()
        Me.btn検索 = New System.Windows.Forms.Button()
        Me.lbl社名 = New System.Windows.Forms.Label()
        Me.txt社名 = New System.Windows.Forms.TextBox()
        Me.lbl社名検索方向 = New System.Windows.Forms.Label()
        Me.cbo社名検索方向 = New System.Windows.Forms.ComboBox()
        Me.lbl読み = New System.Windows.Forms.Label()
        Me.txt読み = New System.Windows.Forms.TextBox()
        Me.lbl読み検索方向 = New System.Windows.Forms.Label()
        Me.cbo読み検索方向 = New System.Windows.Forms.ComboBox()
        Me.tdbg枠会社 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.lblレコード件数 = New System.Windows.Forms.Label()
        Me.lblレコード件数_h = New System.Windows.Forms.Label()
        Me.lblTopLine = New System.Windows.Forms.Label()
        Me.lblタイトル = New System.Windows.Forms.Label()
        CType(Me.tdbg枠会社, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn新規
        '
        Me.btn新規.Location = New System.Drawing.Point(104, 552)
        Me.btn新規.Name = "btn新規"
        Me.btn新規.Size = New System.Drawing.Size(64, 25)
        Me.btn新規.TabIndex = 197
        Me.btn新規.Text = "新 規"
        Me.btn新規.UseVisualStyleBackColor = True
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(184, 552)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 198
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btnコピー
        '
        Me.btnコピー.Location = New System.Drawing.Point(264, 552)
        Me.btnコピー.Name = "btnコピー"
        Me.btnコピー.Size = New System.Drawing.Size(64, 25)
        Me.btnコピー.TabIndex = 199
        Me.btnコピー.Text = "コピー"
        Me.btnコピー.UseVisualStyleBackColor = True
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(336, 552)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(64, 25)
        Me.btn削除.TabIndex = 200
        Me.btn削除.Text = "削 除"
        Me.btn削除.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(416, 552)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 201
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblUnderLine
        '
        Me.lblUnderLine.BackColor = System.Drawing.Color.Black
        Me.lblUnderLine.Location = New System.Drawing.Point(0, 544)
        Me.lblUnderLine.Name = "lblUnderLine"
        Me.lblUnderLine.Size = New System.Drawing.Size(585, 1)
        Me.lblUnderLine.TabIndex = 210
        '
        'btn検索
        '
        Me.btn検索.Location = New System.Drawing.Point(208, 112)
        Me.btn検索.Name = "btn検索"
        Me.btn検索.Size = New System.Drawing.Size(64, 25)
        Me.btn検索.TabIndex = 195
        Me.btn検索.Text = "検 索"
        Me.btn検索.UseVisualStyleBackColor = True
        '
        'lbl社名
        '
        Me.lbl社名.AutoSize = True
        Me.lbl社名.Location = New System.Drawing.Point(260, 59)
        Me.lbl社名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl社名.Name = "lbl社名"
        Me.lbl社名.Size = New System.Drawing.Size(33, 13)
        Me.lbl社名.TabIndex = 209
        Me.lbl社名.Text = "社名"
        Me.lbl社名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt社名
        '
        Me.txt社名.Location = New System.Drawing.Point(296, 56)
        Me.txt社名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt社名.Name = "txt社名"
        Me.txt社名.Size = New System.Drawing.Size(136, 20)
        Me.txt社名.TabIndex = 192
        '
        'lbl社名検索方向
        '
        Me.lbl社名検索方向.AutoSize = True
        Me.lbl社名検索方向.Location = New System.Drawing.Point(234, 83)
        Me.lbl社名検索方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl社名検索方向.Name = "lbl社名検索方向"
        Me.lbl社名検索方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl社名検索方向.TabIndex = 208
        Me.lbl社名検索方向.Text = "検索方向"
        Me.lbl社名検索方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo社名検索方向
        '
        Me.cbo社名検索方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo社名検索方向.FormattingEnabled = True
        Me.cbo社名検索方向.Location = New System.Drawing.Point(296, 80)
        Me.cbo社名検索方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo社名検索方向.Name = "cbo社名検索方向"
        Me.cbo社名検索方向.Size = New System.Drawing.Size(96, 21)
        Me.cbo社名検索方向.TabIndex = 193
        '
        'lbl読み
        '
        Me.lbl読み.AutoSize = True
        Me.lbl読み.Location = New System.Drawing.Point(52, 59)
        Me.lbl読み.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl読み.Name = "lbl読み"
        Me.lbl読み.Size = New System.Drawing.Size(33, 13)
        Me.lbl読み.TabIndex = 207
        Me.lbl読み.Text = "読み"
        Me.lbl読み.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt読み
        '
        Me.txt読み.Location = New System.Drawing.Point(88, 56)
        Me.txt読み.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt読み.Name = "txt読み"
        Me.txt読み.Size = New System.Drawing.Size(136, 20)
        Me.txt読み.TabIndex = 190
        '
        'lbl読み検索方向
        '
        Me.lbl読み検索方向.AutoSize = True
        Me.lbl読み検索方向.Location = New System.Drawing.Point(26, 83)
        Me.lbl読み検索方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl読み検索方向.Name = "lbl読み検索方向"
        Me.lbl読み検索方向.Size = New System.Drawing.Size(59, 13)
        Me.lbl読み検索方向.TabIndex = 206
        Me.lbl読み検索方向.Text = "検索方向"
        Me.lbl読み検索方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo読み検索方向
        '
        Me.cbo読み検索方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo読み検索方向.FormattingEnabled = True
        Me.cbo読み検索方向.Location = New System.Drawing.Point(88, 80)
        Me.cbo読み検索方向.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo読み検索方向.Name = "cbo読み検索方向"
        Me.cbo読み検索方向.Size = New System.Drawing.Size(96, 21)
        Me.cbo読み検索方向.TabIndex = 191
        '
        'tdbg枠会社
        '
        Me.tdbg枠会社.CaptionHeight = 16
        Me.tdbg枠会社.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg枠会社.Images.Add(CType(resources.GetObject("tdbg枠会社.Images"), System.Drawing.Image))
        Me.tdbg枠会社.Location = New System.Drawing.Point(24, 144)
        Me.tdbg枠会社.Name = "tdbg枠会社"
        Me.tdbg枠会社.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg枠会社.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg枠会社.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg枠会社.PreviewInfo.ZoomFactor = 75
        Me.tdbg枠会社.PrintInfo.PageSettings = CType(resources.GetObject("tdbg枠会社.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg枠会社.RowHeight = 14
        Me.tdbg枠会社.Size = New System.Drawing.Size(538, 392)
        Me.tdbg枠会社.TabIndex = 196
        Me.tdbg枠会社.Text = "C1TrueDBGrid1"
        Me.tdbg枠会社.PropBag = resources.GetString("tdbg枠会社.PropBag")
        '
        'lblレコード件数
        '
        Me.lblレコード件数.AutoSize = True
        Me.lblレコード件数.Location = New System.Drawing.Point(433, 15)
        Me.lblレコード件数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblレコード件数.Name = "lblレコード件数"
        Me.lblレコード件数.Size = New System.Drawing.Size(76, 13)
        Me.lblレコード件数.TabIndex = 205
        Me.lblレコード件数.Text = "レコード件数"
        Me.lblレコード件数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblレコード件数_h
        '
        Me.lblレコード件数_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblレコード件数_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblレコード件数_h.Location = New System.Drawing.Point(512, 12)
        Me.lblレコード件数_h.Name = "lblレコード件数_h"
        Me.lblレコード件数_h.Size = New System.Drawing.Size(48, 20)
        Me.lblレコード件数_h.TabIndex = 204
        Me.lblレコード件数_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(585, 1)
        Me.lblTopLine.TabIndex = 203
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(69, 19)
        Me.lblタイトル.TabIndex = 202
        Me.lblタイトル.Text = "枠会社"
        '
        'frm枠会社
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(585, 593)
        Me.Controls.Add(Me.btn新規)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btnコピー)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblUnderLine)
        Me.Controls.Add(Me.btn検索)
        Me.Controls.Add(Me.lbl社名)
        Me.Controls.Add(Me.txt社名)
        Me.Controls.Add(Me.lbl社名検索方向)
        Me.Controls.Add(Me.cbo社名検索方向)
        Me.Controls.Add(Me.lbl読み)
        Me.Controls.Add(Me.txt読み)
        Me.Controls.Add(Me.lbl読み検索方向)
        Me.Controls.Add(Me.cbo読み検索方向)
        Me.Controls.Add(Me.tdbg枠会社)
        Me.Controls.Add(Me.lblレコード件数)
        Me.Controls.Add(Me.lblレコード件数_h)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠会社"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg枠会社, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn新規 As System.Windows.Forms.Button
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btnコピー As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblUnderLine As System.Windows.Forms.Label
    Friend WithEvents btn検索 As System.Windows.Forms.Button
    Friend WithEvents lbl社名 As System.Windows.Forms.Label
    Friend WithEvents txt社名 As System.Windows.Forms.TextBox
    Friend WithEvents lbl社名検索方向 As System.Windows.Forms.Label
    Friend WithEvents cbo社名検索方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl読み As System.Windows.Forms.Label
    Friend WithEvents txt読み As System.Windows.Forms.TextBox
    Friend WithEvents lbl読み検索方向 As System.Windows.Forms.Label
    Friend WithEvents cbo読み検索方向 As System.Windows.Forms.ComboBox
    Friend WithEvents tdbg枠会社 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents lblレコード件数 As System.Windows.Forms.Label
    Friend WithEvents lblレコード件数_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
