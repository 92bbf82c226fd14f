<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠氏名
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
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠氏名))
        Me.btn下移動 = New System.Windows.Forms.Button
        Me.btn上移動 = New System.Windows.Forms.Button
        Me.tdbg枠氏名 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.btn入力 = New System.Windows.Forms.Button
        Me.btn削除 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn新規 = New System.Windows.Forms.Button
        Me.btnコピー = New System.Windows.Forms.Button
        CType(Me.tdbg枠氏名, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn下移動
        '
        Me.btn下移動.Location = New System.Drawing.Point(59, 176)
        Me.btn下移動.Name = "btn下移動"
        Me.btn下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn下移動.TabIndex = 7
        Me.btn下移動.Text = "▼"
        Me.btn下移動.UseVisualStyleBackColor = True
        '
        'btn上移動
        '
        Me.btn上移動.Location = New System.Drawing.Point(59, 144)
        Me.btn上移動.Name = "btn上移動"
        Me.btn上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn上移動.TabIndex = 6
        Me.btn上移動.Text = "▲"
        Me.btn上移動.UseVisualStyleBackColor = True
        '
        'tdbg枠氏名
        '
        Me.tdbg枠氏名.CaptionHeight = 16
        Me.tdbg枠氏名.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg枠氏名.Images.Add(CType(resources.GetObject("tdbg枠氏名.Images"), System.Drawing.Image))
        Me.tdbg枠氏名.Location = New System.Drawing.Point(96, 40)
        Me.tdbg枠氏名.Name = "tdbg枠氏名"
        Me.tdbg枠氏名.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg枠氏名.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg枠氏名.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg枠氏名.PreviewInfo.ZoomFactor = 75
        Me.tdbg枠氏名.PrintInfo.PageSettings = CType(resources.GetObject("tdbg枠氏名.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg枠氏名.RowHeight = 14
        Me.tdbg枠氏名.Size = New System.Drawing.Size(187, 168)
        Me.tdbg枠氏名.TabIndex = 0
        Me.tdbg枠氏名.Text = "C1TrueDBGrid1"
        Me.tdbg枠氏名.PropBag = resources.GetString("tdbg枠氏名.PropBag")
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(88, 216)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 2
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(232, 216)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(64, 25)
        Me.btn削除.TabIndex = 4
        Me.btn削除.Text = "削 除"
        Me.btn削除.UseVisualStyleBackColor = True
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
        Me.lblタイトル.TabIndex = 36
        Me.lblタイトル.Text = "枠氏名"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(312, 216)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn新規
        '
        Me.btn新規.Location = New System.Drawing.Point(16, 216)
        Me.btn新規.Name = "btn新規"
        Me.btn新規.Size = New System.Drawing.Size(64, 25)
        Me.btn新規.TabIndex = 1
        Me.btn新規.Text = "新 規"
        Me.btn新規.UseVisualStyleBackColor = True
        '
        'btnコピー
        '
        Me.btnコピー.Location = New System.Drawing.Point(160, 216)
        Me.btnコピー.Name = "btnコピー"
        Me.btnコピー.Size = New System.Drawing.Size(64, 25)
        Me.btnコピー.TabIndex = 3
        Me.btnコピー.Text = "コピー"
        Me.btnコピー.UseVisualStyleBackColor = True
        '
        'frm枠氏名
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(393, 257)
        Me.Controls.Add(Me.btnコピー)
        Me.Controls.Add(Me.btn新規)
        Me.Controls.Add(Me.btn下移動)
        Me.Controls.Add(Me.btn上移動)
        Me.Controls.Add(Me.tdbg枠氏名)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠氏名"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg枠氏名, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn下移動 As System.Windows.Forms.Button
    Friend WithEvents btn上移動 As System.Windows.Forms.Button
    Friend WithEvents tdbg枠氏名 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn新規 As System.Windows.Forms.Button
    Friend WithEvents btnコピー As System.Windows.Forms.Button
End Class
