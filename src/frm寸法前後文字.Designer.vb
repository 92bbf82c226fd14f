<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm寸法前後文字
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm寸法前後文字))
        Me.tdbg径寸法前文字 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.tdbg径寸法後文字 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.btn径寸法前文字下移動 = New System.Windows.Forms.Button
        Me.btn径寸法前文字上移動 = New System.Windows.Forms.Button
        Me.btn径寸法前文字削除 = New System.Windows.Forms.Button
        Me.btn径寸法後文字削除 = New System.Windows.Forms.Button
        Me.btn径寸法後文字下移動 = New System.Windows.Forms.Button
        Me.btn径寸法後文字上移動 = New System.Windows.Forms.Button
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.lbl項目タイトル4 = New System.Windows.Forms.Label
        Me.lbl項目タイトル3 = New System.Windows.Forms.Label
        Me.btn長さ寸法後文字削除 = New System.Windows.Forms.Button
        Me.btn長さ寸法後文字下移動 = New System.Windows.Forms.Button
        Me.btn長さ寸法後文字上移動 = New System.Windows.Forms.Button
        Me.btn長さ寸法前文字削除 = New System.Windows.Forms.Button
        Me.btn長さ寸法前文字下移動 = New System.Windows.Forms.Button
        Me.btn長さ寸法前文字上移動 = New System.Windows.Forms.Button
        Me.tdbg長さ寸法後文字 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.tdbg長さ寸法前文字 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        CType(Me.tdbg径寸法前文字, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbg径寸法後文字, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbg長さ寸法後文字, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbg長さ寸法前文字, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tdbg径寸法前文字
        '
        Me.tdbg径寸法前文字.CaptionHeight = 16
        Me.tdbg径寸法前文字.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg径寸法前文字.Images.Add(CType(resources.GetObject("tdbg径寸法前文字.Images"), System.Drawing.Image))
        Me.tdbg径寸法前文字.Location = New System.Drawing.Point(24, 72)
        Me.tdbg径寸法前文字.Name = "tdbg径寸法前文字"
        Me.tdbg径寸法前文字.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg径寸法前文字.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg径寸法前文字.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg径寸法前文字.PreviewInfo.ZoomFactor = 75
        Me.tdbg径寸法前文字.PrintInfo.PageSettings = CType(resources.GetObject("tdbg径寸法前文字.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg径寸法前文字.RowHeight = 14
        Me.tdbg径寸法前文字.Size = New System.Drawing.Size(187, 138)
        Me.tdbg径寸法前文字.TabIndex = 0
        Me.tdbg径寸法前文字.Text = "C1TrueDBGrid1"
        Me.tdbg径寸法前文字.PropBag = resources.GetString("tdbg径寸法前文字.PropBag")
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(129, 19)
        Me.lblタイトル.TabIndex = 29
        Me.lblタイトル.Text = "寸法前後文字"
        '
        'tdbg径寸法後文字
        '
        Me.tdbg径寸法後文字.CaptionHeight = 16
        Me.tdbg径寸法後文字.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg径寸法後文字.Images.Add(CType(resources.GetObject("tdbg径寸法後文字.Images"), System.Drawing.Image))
        Me.tdbg径寸法後文字.Location = New System.Drawing.Point(232, 72)
        Me.tdbg径寸法後文字.Name = "tdbg径寸法後文字"
        Me.tdbg径寸法後文字.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg径寸法後文字.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg径寸法後文字.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg径寸法後文字.PreviewInfo.ZoomFactor = 75
        Me.tdbg径寸法後文字.PrintInfo.PageSettings = CType(resources.GetObject("tdbg径寸法後文字.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg径寸法後文字.RowHeight = 14
        Me.tdbg径寸法後文字.Size = New System.Drawing.Size(187, 138)
        Me.tdbg径寸法後文字.TabIndex = 4
        Me.tdbg径寸法後文字.Text = "C1TrueDBGrid1"
        Me.tdbg径寸法後文字.PropBag = resources.GetString("tdbg径寸法後文字.PropBag")
        '
        'btn径寸法前文字下移動
        '
        Me.btn径寸法前文字下移動.Location = New System.Drawing.Point(70, 216)
        Me.btn径寸法前文字下移動.Name = "btn径寸法前文字下移動"
        Me.btn径寸法前文字下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn径寸法前文字下移動.TabIndex = 2
        Me.btn径寸法前文字下移動.Text = "▼"
        Me.btn径寸法前文字下移動.UseVisualStyleBackColor = True
        '
        'btn径寸法前文字上移動
        '
        Me.btn径寸法前文字上移動.Location = New System.Drawing.Point(32, 216)
        Me.btn径寸法前文字上移動.Name = "btn径寸法前文字上移動"
        Me.btn径寸法前文字上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn径寸法前文字上移動.TabIndex = 1
        Me.btn径寸法前文字上移動.Text = "▲"
        Me.btn径寸法前文字上移動.UseVisualStyleBackColor = True
        '
        'btn径寸法前文字削除
        '
        Me.btn径寸法前文字削除.Location = New System.Drawing.Point(120, 216)
        Me.btn径寸法前文字削除.Name = "btn径寸法前文字削除"
        Me.btn径寸法前文字削除.Size = New System.Drawing.Size(64, 25)
        Me.btn径寸法前文字削除.TabIndex = 3
        Me.btn径寸法前文字削除.Text = "削 除"
        Me.btn径寸法前文字削除.UseVisualStyleBackColor = True
        '
        'btn径寸法後文字削除
        '
        Me.btn径寸法後文字削除.Location = New System.Drawing.Point(328, 216)
        Me.btn径寸法後文字削除.Name = "btn径寸法後文字削除"
        Me.btn径寸法後文字削除.Size = New System.Drawing.Size(64, 25)
        Me.btn径寸法後文字削除.TabIndex = 7
        Me.btn径寸法後文字削除.Text = "削 除"
        Me.btn径寸法後文字削除.UseVisualStyleBackColor = True
        '
        'btn径寸法後文字下移動
        '
        Me.btn径寸法後文字下移動.Location = New System.Drawing.Point(278, 216)
        Me.btn径寸法後文字下移動.Name = "btn径寸法後文字下移動"
        Me.btn径寸法後文字下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn径寸法後文字下移動.TabIndex = 6
        Me.btn径寸法後文字下移動.Text = "▼"
        Me.btn径寸法後文字下移動.UseVisualStyleBackColor = True
        '
        'btn径寸法後文字上移動
        '
        Me.btn径寸法後文字上移動.Location = New System.Drawing.Point(240, 216)
        Me.btn径寸法後文字上移動.Name = "btn径寸法後文字上移動"
        Me.btn径寸法後文字上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn径寸法後文字上移動.TabIndex = 5
        Me.btn径寸法後文字上移動.Text = "▲"
        Me.btn径寸法後文字上移動.UseVisualStyleBackColor = True
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(32, 48)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(110, 16)
        Me.lbl項目タイトル1.TabIndex = 166
        Me.lbl項目タイトル1.Text = "径寸法前文字"
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(240, 48)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(110, 16)
        Me.lbl項目タイトル2.TabIndex = 167
        Me.lbl項目タイトル2.Text = "径寸法後文字"
        '
        'lbl項目タイトル4
        '
        Me.lbl項目タイトル4.AutoSize = True
        Me.lbl項目タイトル4.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル4.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル4.Location = New System.Drawing.Point(240, 256)
        Me.lbl項目タイトル4.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル4.Name = "lbl項目タイトル4"
        Me.lbl項目タイトル4.Size = New System.Drawing.Size(123, 16)
        Me.lbl項目タイトル4.TabIndex = 177
        Me.lbl項目タイトル4.Text = "長さ寸法後文字"
        '
        'lbl項目タイトル3
        '
        Me.lbl項目タイトル3.AutoSize = True
        Me.lbl項目タイトル3.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル3.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル3.Location = New System.Drawing.Point(32, 256)
        Me.lbl項目タイトル3.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル3.Name = "lbl項目タイトル3"
        Me.lbl項目タイトル3.Size = New System.Drawing.Size(123, 16)
        Me.lbl項目タイトル3.TabIndex = 176
        Me.lbl項目タイトル3.Text = "長さ寸法前文字"
        '
        'btn長さ寸法後文字削除
        '
        Me.btn長さ寸法後文字削除.Location = New System.Drawing.Point(328, 424)
        Me.btn長さ寸法後文字削除.Name = "btn長さ寸法後文字削除"
        Me.btn長さ寸法後文字削除.Size = New System.Drawing.Size(64, 25)
        Me.btn長さ寸法後文字削除.TabIndex = 15
        Me.btn長さ寸法後文字削除.Text = "削 除"
        Me.btn長さ寸法後文字削除.UseVisualStyleBackColor = True
        '
        'btn長さ寸法後文字下移動
        '
        Me.btn長さ寸法後文字下移動.Location = New System.Drawing.Point(278, 424)
        Me.btn長さ寸法後文字下移動.Name = "btn長さ寸法後文字下移動"
        Me.btn長さ寸法後文字下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn長さ寸法後文字下移動.TabIndex = 14
        Me.btn長さ寸法後文字下移動.Text = "▼"
        Me.btn長さ寸法後文字下移動.UseVisualStyleBackColor = True
        '
        'btn長さ寸法後文字上移動
        '
        Me.btn長さ寸法後文字上移動.Location = New System.Drawing.Point(240, 424)
        Me.btn長さ寸法後文字上移動.Name = "btn長さ寸法後文字上移動"
        Me.btn長さ寸法後文字上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn長さ寸法後文字上移動.TabIndex = 13
        Me.btn長さ寸法後文字上移動.Text = "▲"
        Me.btn長さ寸法後文字上移動.UseVisualStyleBackColor = True
        '
        'btn長さ寸法前文字削除
        '
        Me.btn長さ寸法前文字削除.Location = New System.Drawing.Point(120, 424)
        Me.btn長さ寸法前文字削除.Name = "btn長さ寸法前文字削除"
        Me.btn長さ寸法前文字削除.Size = New System.Drawing.Size(64, 25)
        Me.btn長さ寸法前文字削除.TabIndex = 11
        Me.btn長さ寸法前文字削除.Text = "削 除"
        Me.btn長さ寸法前文字削除.UseVisualStyleBackColor = True
        '
        'btn長さ寸法前文字下移動
        '
        Me.btn長さ寸法前文字下移動.Location = New System.Drawing.Point(70, 424)
        Me.btn長さ寸法前文字下移動.Name = "btn長さ寸法前文字下移動"
        Me.btn長さ寸法前文字下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn長さ寸法前文字下移動.TabIndex = 10
        Me.btn長さ寸法前文字下移動.Text = "▼"
        Me.btn長さ寸法前文字下移動.UseVisualStyleBackColor = True
        '
        'btn長さ寸法前文字上移動
        '
        Me.btn長さ寸法前文字上移動.Location = New System.Drawing.Point(32, 424)
        Me.btn長さ寸法前文字上移動.Name = "btn長さ寸法前文字上移動"
        Me.btn長さ寸法前文字上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn長さ寸法前文字上移動.TabIndex = 9
        Me.btn長さ寸法前文字上移動.Text = "▲"
        Me.btn長さ寸法前文字上移動.UseVisualStyleBackColor = True
        '
        'tdbg長さ寸法後文字
        '
        Me.tdbg長さ寸法後文字.CaptionHeight = 16
        Me.tdbg長さ寸法後文字.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg長さ寸法後文字.Images.Add(CType(resources.GetObject("tdbg長さ寸法後文字.Images"), System.Drawing.Image))
        Me.tdbg長さ寸法後文字.Location = New System.Drawing.Point(232, 280)
        Me.tdbg長さ寸法後文字.Name = "tdbg長さ寸法後文字"
        Me.tdbg長さ寸法後文字.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg長さ寸法後文字.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg長さ寸法後文字.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg長さ寸法後文字.PreviewInfo.ZoomFactor = 75
        Me.tdbg長さ寸法後文字.PrintInfo.PageSettings = CType(resources.GetObject("tdbg長さ寸法後文字.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg長さ寸法後文字.RowHeight = 14
        Me.tdbg長さ寸法後文字.Size = New System.Drawing.Size(187, 138)
        Me.tdbg長さ寸法後文字.TabIndex = 12
        Me.tdbg長さ寸法後文字.Text = "C1TrueDBGrid1"
        Me.tdbg長さ寸法後文字.PropBag = resources.GetString("tdbg長さ寸法後文字.PropBag")
        '
        'tdbg長さ寸法前文字
        '
        Me.tdbg長さ寸法前文字.CaptionHeight = 16
        Me.tdbg長さ寸法前文字.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg長さ寸法前文字.Images.Add(CType(resources.GetObject("tdbg長さ寸法前文字.Images"), System.Drawing.Image))
        Me.tdbg長さ寸法前文字.Location = New System.Drawing.Point(24, 280)
        Me.tdbg長さ寸法前文字.Name = "tdbg長さ寸法前文字"
        Me.tdbg長さ寸法前文字.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg長さ寸法前文字.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg長さ寸法前文字.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg長さ寸法前文字.PreviewInfo.ZoomFactor = 75
        Me.tdbg長さ寸法前文字.PrintInfo.PageSettings = CType(resources.GetObject("tdbg長さ寸法前文字.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg長さ寸法前文字.RowHeight = 14
        Me.tdbg長さ寸法前文字.Size = New System.Drawing.Size(187, 138)
        Me.tdbg長さ寸法前文字.TabIndex = 8
        Me.tdbg長さ寸法前文字.Text = "C1TrueDBGrid1"
        Me.tdbg長さ寸法前文字.PropBag = resources.GetString("tdbg長さ寸法前文字.PropBag")
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(296, 464)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 21
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(216, 464)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 20
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'frm寸法前後文字
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(445, 505)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl項目タイトル4)
        Me.Controls.Add(Me.lbl項目タイトル3)
        Me.Controls.Add(Me.btn長さ寸法後文字削除)
        Me.Controls.Add(Me.btn長さ寸法後文字下移動)
        Me.Controls.Add(Me.btn長さ寸法後文字上移動)
        Me.Controls.Add(Me.btn長さ寸法前文字削除)
        Me.Controls.Add(Me.btn長さ寸法前文字下移動)
        Me.Controls.Add(Me.btn長さ寸法前文字上移動)
        Me.Controls.Add(Me.tdbg長さ寸法後文字)
        Me.Controls.Add(Me.tdbg長さ寸法前文字)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.btn径寸法後文字削除)
        Me.Controls.Add(Me.btn径寸法後文字下移動)
        Me.Controls.Add(Me.btn径寸法後文字上移動)
        Me.Controls.Add(Me.btn径寸法前文字削除)
        Me.Controls.Add(Me.btn径寸法前文字下移動)
        Me.Controls.Add(Me.btn径寸法前文字上移動)
        Me.Controls.Add(Me.tdbg径寸法後文字)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.tdbg径寸法前文字)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm寸法前後文字"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "寸法前後文字"
        CType(Me.tdbg径寸法前文字, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbg径寸法後文字, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbg長さ寸法後文字, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbg長さ寸法前文字, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tdbg径寸法前文字 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents tdbg径寸法後文字 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn径寸法前文字下移動 As System.Windows.Forms.Button
    Friend WithEvents btn径寸法前文字上移動 As System.Windows.Forms.Button
    Friend WithEvents btn径寸法前文字削除 As System.Windows.Forms.Button
    Friend WithEvents btn径寸法後文字削除 As System.Windows.Forms.Button
    Friend WithEvents btn径寸法後文字下移動 As System.Windows.Forms.Button
    Friend WithEvents btn径寸法後文字上移動 As System.Windows.Forms.Button
    Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル4 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル3 As System.Windows.Forms.Label
    Friend WithEvents btn長さ寸法後文字削除 As System.Windows.Forms.Button
    Friend WithEvents btn長さ寸法後文字下移動 As System.Windows.Forms.Button
    Friend WithEvents btn長さ寸法後文字上移動 As System.Windows.Forms.Button
    Friend WithEvents btn長さ寸法前文字削除 As System.Windows.Forms.Button
    Friend WithEvents btn長さ寸法前文字下移動 As System.Windows.Forms.Button
    Friend WithEvents btn長さ寸法前文字上移動 As System.Windows.Forms.Button
    Friend WithEvents tdbg長さ寸法後文字 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents tdbg長さ寸法前文字 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
End Class
