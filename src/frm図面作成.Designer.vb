<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm図面作成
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm図面作成))
        Me.btnコピー = New System.Windows.Forms.Button
        Me.btn削除 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn入力 = New System.Windows.Forms.Button
        Me.btn新規 = New System.Windows.Forms.Button
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblUnderLine = New System.Windows.Forms.Label
        Me.tdbg図形 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.tdbg図形, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnコピー
        '
        Me.btnコピー.Location = New System.Drawing.Point(192, 385)
        Me.btnコピー.Name = "btnコピー"
        Me.btnコピー.Size = New System.Drawing.Size(64, 25)
        Me.btnコピー.TabIndex = 3
        Me.btnコピー.Text = "コピー"
        Me.btnコピー.UseVisualStyleBackColor = True
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(264, 385)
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
        Me.lblタイトル.Size = New System.Drawing.Size(89, 19)
        Me.lblタイトル.TabIndex = 12
        Me.lblタイトル.Text = "図面作成"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(344, 385)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(112, 385)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 2
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btn新規
        '
        Me.btn新規.Location = New System.Drawing.Point(40, 385)
        Me.btn新規.Name = "btn新規"
        Me.btn新規.Size = New System.Drawing.Size(64, 25)
        Me.btn新規.TabIndex = 1
        Me.btn新規.Text = "新 規"
        Me.btn新規.UseVisualStyleBackColor = True
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(456, 1)
        Me.lblTopLine.TabIndex = 20
        '
        'lblUnderLine
        '
        Me.lblUnderLine.BackColor = System.Drawing.Color.Black
        Me.lblUnderLine.Location = New System.Drawing.Point(0, 375)
        Me.lblUnderLine.Name = "lblUnderLine"
        Me.lblUnderLine.Size = New System.Drawing.Size(456, 1)
        Me.lblUnderLine.TabIndex = 21
        '
        'tdbg図形
        '
        Me.tdbg図形.CaptionHeight = 16
        Me.tdbg図形.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg図形.Images.Add(CType(resources.GetObject("tdbg図形.Images"), System.Drawing.Image))
        Me.tdbg図形.Location = New System.Drawing.Point(8, 48)
        Me.tdbg図形.Name = "tdbg図形"
        Me.tdbg図形.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg図形.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg図形.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg図形.PreviewInfo.ZoomFactor = 75
        Me.tdbg図形.PrintInfo.PageSettings = CType(resources.GetObject("tdbg図形.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg図形.RowHeight = 14
        Me.tdbg図形.Size = New System.Drawing.Size(440, 320)
        Me.tdbg図形.TabIndex = 0
        Me.tdbg図形.Text = "C1TrueDBGrid1"
        Me.tdbg図形.PropBag = resources.GetString("tdbg図形.PropBag")
        '
        'frm図面作成
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(456, 426)
        Me.Controls.Add(Me.tdbg図形)
        Me.Controls.Add(Me.lblUnderLine)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.btn新規)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btnコピー)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm図面作成"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg図形, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnコピー As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btn新規 As System.Windows.Forms.Button
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblUnderLine As System.Windows.Forms.Label
    Friend WithEvents tdbg図形 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
