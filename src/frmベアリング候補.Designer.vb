<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmベアリング候補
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmベアリング候補))
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lblスナップリング幅_h = New System.Windows.Forms.Label
        Me.lblスナップリング幅 = New System.Windows.Forms.Label
        Me.btn入力 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.tdbgベアリング候補 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.tdbgベアリング候補, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(134, 19)
        Me.lblタイトル.TabIndex = 97
        Me.lblタイトル.Text = "ベアリング候補"
        '
        'lblスナップリング幅_h
        '
        Me.lblスナップリング幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblスナップリング幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblスナップリング幅_h.Location = New System.Drawing.Point(176, 48)
        Me.lblスナップリング幅_h.Name = "lblスナップリング幅_h"
        Me.lblスナップリング幅_h.Size = New System.Drawing.Size(56, 20)
        Me.lblスナップリング幅_h.TabIndex = 151
        Me.lblスナップリング幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblスナップリング幅
        '
        Me.lblスナップリング幅.AutoSize = True
        Me.lblスナップリング幅.Location = New System.Drawing.Point(77, 51)
        Me.lblスナップリング幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblスナップリング幅.Name = "lblスナップリング幅"
        Me.lblスナップリング幅.Size = New System.Drawing.Size(96, 13)
        Me.lblスナップリング幅.TabIndex = 150
        Me.lblスナップリング幅.Text = "スナップリング幅"
        Me.lblスナップリング幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(96, 331)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 1
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(176, 331)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 2
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'tdbgベアリング候補
        '
        Me.tdbgベアリング候補.CaptionHeight = 16
        Me.tdbgベアリング候補.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbgベアリング候補.Images.Add(CType(resources.GetObject("tdbgベアリング候補.Images"), System.Drawing.Image))
        Me.tdbgベアリング候補.Location = New System.Drawing.Point(8, 80)
        Me.tdbgベアリング候補.Name = "tdbgベアリング候補"
        Me.tdbgベアリング候補.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbgベアリング候補.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbgベアリング候補.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbgベアリング候補.PreviewInfo.ZoomFactor = 75
        Me.tdbgベアリング候補.PrintInfo.PageSettings = CType(resources.GetObject("tdbgベアリング候補.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbgベアリング候補.RowHeight = 14
        Me.tdbgベアリング候補.Size = New System.Drawing.Size(296, 243)
        Me.tdbgベアリング候補.TabIndex = 0
        Me.tdbgベアリング候補.Text = "C1TrueDBGrid1"
        Me.tdbgベアリング候補.PropBag = resources.GetString("tdbgベアリング候補.PropBag")
        '
        'frmベアリング候補
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(313, 372)
        Me.Controls.Add(Me.tdbgベアリング候補)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblスナップリング幅_h)
        Me.Controls.Add(Me.lblスナップリング幅)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmベアリング候補"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbgベアリング候補, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング幅_h As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング幅 As System.Windows.Forms.Label
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button

#Region "ここから手書き"
    Friend WithEvents tdbgベアリング候補 As C1.Win.C1TrueDBGrid.C1TrueDBGrid

    Private Const mconCol_呼び = 0
    Private Const mconCol_外径 = 1
    Private Const mconCol_内径 = 2
    Private Const mconCol_長さ = 3
    Private Const mconCol_必要距離 = 4
    Private Const mcon行数 = 15



#End Region
End Class
