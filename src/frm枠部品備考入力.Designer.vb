<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm枠部品備考入力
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm枠部品備考入力))
        Me.btn削除 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.tdbg備考 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.lbl品名 = New System.Windows.Forms.Label
        Me.lbl品名_h = New System.Windows.Forms.Label
        Me.btn下移動 = New System.Windows.Forms.Button
        Me.btn上移動 = New System.Windows.Forms.Button
        CType(Me.tdbg備考, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(96, 556)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(64, 25)
        Me.btn削除.TabIndex = 1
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
        Me.lblタイトル.Size = New System.Drawing.Size(149, 19)
        Me.lblタイトル.TabIndex = 33
        Me.lblタイトル.Text = "枠部品備考入力"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(176, 556)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 2
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'tdbg備考
        '
        Me.tdbg備考.CaptionHeight = 16
        Me.tdbg備考.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg備考.Images.Add(CType(resources.GetObject("tdbg備考.Images"), System.Drawing.Image))
        Me.tdbg備考.Location = New System.Drawing.Point(48, 80)
        Me.tdbg備考.Name = "tdbg備考"
        Me.tdbg備考.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg備考.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg備考.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg備考.PreviewInfo.ZoomFactor = 75
        Me.tdbg備考.PrintInfo.PageSettings = CType(resources.GetObject("tdbg備考.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg備考.RowHeight = 14
        Me.tdbg備考.Size = New System.Drawing.Size(237, 468)
        Me.tdbg備考.TabIndex = 0
        Me.tdbg備考.Text = "C1TrueDBGrid1"
        Me.tdbg備考.PropBag = resources.GetString("tdbg備考.PropBag")
        '
        'lbl品名
        '
        Me.lbl品名.AutoSize = True
        Me.lbl品名.Location = New System.Drawing.Point(52, 51)
        Me.lbl品名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl品名.Name = "lbl品名"
        Me.lbl品名.Size = New System.Drawing.Size(33, 13)
        Me.lbl品名.TabIndex = 224
        Me.lbl品名.Text = "品名"
        Me.lbl品名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl品名_h
        '
        Me.lbl品名_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl品名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl品名_h.Location = New System.Drawing.Point(88, 48)
        Me.lbl品名_h.Name = "lbl品名_h"
        Me.lbl品名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl品名_h.TabIndex = 223
        Me.lbl品名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn下移動
        '
        Me.btn下移動.Location = New System.Drawing.Point(12, 520)
        Me.btn下移動.Name = "btn下移動"
        Me.btn下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn下移動.TabIndex = 4
        Me.btn下移動.Text = "▼"
        Me.btn下移動.UseVisualStyleBackColor = True
        '
        'btn上移動
        '
        Me.btn上移動.Location = New System.Drawing.Point(12, 488)
        Me.btn上移動.Name = "btn上移動"
        Me.btn上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn上移動.TabIndex = 3
        Me.btn上移動.Text = "▲"
        Me.btn上移動.UseVisualStyleBackColor = True
        '
        'frm枠部品備考入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(309, 596)
        Me.Controls.Add(Me.btn下移動)
        Me.Controls.Add(Me.btn上移動)
        Me.Controls.Add(Me.lbl品名)
        Me.Controls.Add(Me.lbl品名_h)
        Me.Controls.Add(Me.tdbg備考)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm枠部品備考入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg備考, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tdbg備考 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl品名 As System.Windows.Forms.Label
    Friend WithEvents lbl品名_h As System.Windows.Forms.Label
    Friend WithEvents btn下移動 As System.Windows.Forms.Button
    Friend WithEvents btn上移動 As System.Windows.Forms.Button
End Class
