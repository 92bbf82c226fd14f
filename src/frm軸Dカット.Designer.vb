<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm軸Dカット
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm軸Dカット))
        Me.lblUnderLine = New System.Windows.Forms.Label
        Me.btn新規 = New System.Windows.Forms.Button
        Me.btn入力 = New System.Windows.Forms.Button
        Me.btnコピー = New System.Windows.Forms.Button
        Me.btn削除 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.tdbgDカット = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        CType(Me.tdbgDカット, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUnderLine
        '
        Me.lblUnderLine.BackColor = System.Drawing.Color.Black
        Me.lblUnderLine.Location = New System.Drawing.Point(0, 224)
        Me.lblUnderLine.Name = "lblUnderLine"
        Me.lblUnderLine.Size = New System.Drawing.Size(481, 1)
        Me.lblUnderLine.TabIndex = 146
        '
        'btn新規
        '
        Me.btn新規.Location = New System.Drawing.Point(56, 232)
        Me.btn新規.Name = "btn新規"
        Me.btn新規.Size = New System.Drawing.Size(64, 25)
        Me.btn新規.TabIndex = 1
        Me.btn新規.Text = "新 規"
        Me.btn新規.UseVisualStyleBackColor = True
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(128, 232)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 2
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btnコピー
        '
        Me.btnコピー.Location = New System.Drawing.Point(208, 232)
        Me.btnコピー.Name = "btnコピー"
        Me.btnコピー.Size = New System.Drawing.Size(64, 25)
        Me.btnコピー.TabIndex = 3
        Me.btnコピー.Text = "コピー"
        Me.btnコピー.UseVisualStyleBackColor = True
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(280, 232)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(64, 25)
        Me.btn削除.TabIndex = 4
        Me.btn削除.Text = "削 除"
        Me.btn削除.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(360, 232)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 5
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'tdbgDカット
        '
        Me.tdbgDカット.CaptionHeight = 16
        Me.tdbgDカット.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbgDカット.Images.Add(CType(resources.GetObject("tdbgDカット.Images"), System.Drawing.Image))
        Me.tdbgDカット.Location = New System.Drawing.Point(32, 48)
        Me.tdbgDカット.Name = "tdbgDカット"
        Me.tdbgDカット.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbgDカット.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbgDカット.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbgDカット.PreviewInfo.ZoomFactor = 75
        Me.tdbgDカット.PrintInfo.PageSettings = CType(resources.GetObject("tdbgDカット.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbgDカット.RowHeight = 14
        Me.tdbgDカット.Size = New System.Drawing.Size(411, 168)
        Me.tdbgDカット.TabIndex = 0
        Me.tdbgDカット.Text = "C1TrueDBGrid1"
        Me.tdbgDカット.PropBag = resources.GetString("tdbgDカット.PropBag")
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(223, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 145
        Me.lbl図形名.Text = "図形名"
        Me.lbl図形名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図形名_h
        '
        Me.lbl図形名_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl図形名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl図形名_h.Location = New System.Drawing.Point(272, 10)
        Me.lbl図形名_h.Name = "lbl図形名_h"
        Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl図形名_h.TabIndex = 144
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(124, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 143
        Me.lbl番号.Text = "番号"
        Me.lbl番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl番号_h
        '
        Me.lbl番号_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl番号_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl番号_h.Location = New System.Drawing.Point(160, 10)
        Me.lbl番号_h.Name = "lbl番号_h"
        Me.lbl番号_h.Size = New System.Drawing.Size(48, 20)
        Me.lbl番号_h.TabIndex = 142
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(481, 1)
        Me.lblTopLine.TabIndex = 141
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(88, 19)
        Me.lblタイトル.TabIndex = 140
        Me.lblタイトル.Text = "軸Dカット"
        '
        'frm軸Dカット
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(481, 273)
        Me.Controls.Add(Me.lblUnderLine)
        Me.Controls.Add(Me.btn新規)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btnコピー)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.tdbgDカット)
        Me.Controls.Add(Me.lbl図形名)
        Me.Controls.Add(Me.lbl図形名_h)
        Me.Controls.Add(Me.lbl番号)
        Me.Controls.Add(Me.lbl番号_h)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm軸Dカット"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbgDカット, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUnderLine As System.Windows.Forms.Label
    Friend WithEvents btn新規 As System.Windows.Forms.Button
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btnコピー As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents tdbgDカット As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
End Class
