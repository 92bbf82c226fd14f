<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmベアリング検索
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmベアリング検索))
        Me.tdbgベアリング = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn入力 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.txt幅 = New System.Windows.Forms.TextBox
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.txt内径 = New System.Windows.Forms.TextBox
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.txt外径 = New System.Windows.Forms.TextBox
        Me.btn検索 = New System.Windows.Forms.Button
        CType(Me.tdbgベアリング, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tdbgベアリング
        '
        Me.tdbgベアリング.CaptionHeight = 16
        Me.tdbgベアリング.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbgベアリング.Images.Add(CType(resources.GetObject("tdbgベアリング.Images"), System.Drawing.Image))
        Me.tdbgベアリング.Location = New System.Drawing.Point(16, 128)
        Me.tdbgベアリング.Name = "tdbgベアリング"
        Me.tdbgベアリング.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbgベアリング.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbgベアリング.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbgベアリング.PreviewInfo.ZoomFactor = 75
        Me.tdbgベアリング.PrintInfo.PageSettings = CType(resources.GetObject("tdbgベアリング.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbgベアリング.RowHeight = 14
        Me.tdbgベアリング.Size = New System.Drawing.Size(261, 318)
        Me.tdbgベアリング.TabIndex = 4
        Me.tdbgベアリング.Text = "C1TrueDBGrid1"
        Me.tdbgベアリング.PropBag = resources.GetString("tdbgベアリング.PropBag")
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
        Me.lblタイトル.TabIndex = 155
        Me.lblタイトル.Text = "ベアリング検索"
        '
        'btn入力
        '
        Me.btn入力.Location = New System.Drawing.Point(80, 453)
        Me.btn入力.Name = "btn入力"
        Me.btn入力.Size = New System.Drawing.Size(64, 25)
        Me.btn入力.TabIndex = 5
        Me.btn入力.Text = "入 力"
        Me.btn入力.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(160, 453)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 6
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(81, 99)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 233
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt幅
        '
        Me.txt幅.Location = New System.Drawing.Point(104, 96)
        Me.txt幅.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt幅.Name = "txt幅"
        Me.txt幅.Size = New System.Drawing.Size(56, 20)
        Me.txt幅.TabIndex = 2
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(68, 75)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 232
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt内径
        '
        Me.txt内径.Location = New System.Drawing.Point(104, 72)
        Me.txt内径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt内径.Name = "txt内径"
        Me.txt内径.Size = New System.Drawing.Size(56, 20)
        Me.txt内径.TabIndex = 1
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(68, 51)
        Me.lbl外径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 231
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt外径
        '
        Me.txt外径.Location = New System.Drawing.Point(104, 48)
        Me.txt外径.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt外径.Name = "txt外径"
        Me.txt外径.Size = New System.Drawing.Size(56, 20)
        Me.txt外径.TabIndex = 0
        '
        'btn検索
        '
        Me.btn検索.Location = New System.Drawing.Point(176, 70)
        Me.btn検索.Name = "btn検索"
        Me.btn検索.Size = New System.Drawing.Size(64, 25)
        Me.btn検索.TabIndex = 3
        Me.btn検索.Text = "検 索"
        Me.btn検索.UseVisualStyleBackColor = True
        '
        'frmベアリング検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(293, 494)
        Me.Controls.Add(Me.btn検索)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.txt幅)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.txt内径)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.txt外径)
        Me.Controls.Add(Me.btn入力)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.tdbgベアリング)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmベアリング検索"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbgベアリング, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tdbgベアリング As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn入力 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents txt幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents txt内径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents txt外径 As System.Windows.Forms.TextBox
    Friend WithEvents btn検索 As System.Windows.Forms.Button
End Class
