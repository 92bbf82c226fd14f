<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmメインメニュー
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
    Friend WithEvents pic写真 As System.Windows.Forms.PictureBox
    Friend WithEvents lblタイトル1 As System.Windows.Forms.Label
    Friend WithEvents lblタイトル2 As System.Windows.Forms.Label
    Friend WithEvents btnスパイラルフィン As System.Windows.Forms.Button
    Friend WithEvents btn流水路 As System.Windows.Forms.Button
    Friend WithEvents btn表面図柄 As System.Windows.Forms.Button
    Friend WithEvents btnボックス As System.Windows.Forms.Button
    Friend WithEvents btn仕上記号 As System.Windows.Forms.Button
    Friend WithEvents btn寸法関連 As System.Windows.Forms.Button
    Friend WithEvents btn軸関連 As System.Windows.Forms.Button
    Friend WithEvents btn部品 As System.Windows.Forms.Button
    Friend WithEvents btn図面作成 As System.Windows.Forms.Button
    Friend WithEvents btnネジ穴 As System.Windows.Forms.Button
    Friend WithEvents btn角処理 As System.Windows.Forms.Button
    Friend WithEvents btnハッチング As System.Windows.Forms.Button
    Friend WithEvents btn溶接 As System.Windows.Forms.Button
    Friend WithEvents btn特殊線 As System.Windows.Forms.Button
    Friend WithEvents btn垂線 As System.Windows.Forms.Button
    Friend WithEvents btn文字 As System.Windows.Forms.Button
    Friend WithEvents btn情報 As System.Windows.Forms.Button
    Friend WithEvents btn終了 As System.Windows.Forms.Button
    Friend WithEvents btnオプション As System.Windows.Forms.Button
    Friend WithEvents btnヘルプ As System.Windows.Forms.Button
    Friend WithEvents btnバージョン As System.Windows.Forms.Button
    Friend WithEvents btnバックアップ読込 As System.Windows.Forms.Button
    Friend WithEvents btnレジストキー入力 As System.Windows.Forms.Button
    Friend WithEvents btn変換出力 As System.Windows.Forms.Button
    Friend WithEvents btn連続印刷 As System.Windows.Forms.Button
    Friend WithEvents btnバランスウェイト As System.Windows.Forms.Button

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmメインメニュー))
        Me.pic写真 = New System.Windows.Forms.PictureBox
        Me.lblタイトル1 = New System.Windows.Forms.Label
        Me.lblタイトル2 = New System.Windows.Forms.Label
        Me.btnスパイラルフィン = New System.Windows.Forms.Button
        Me.btn流水路 = New System.Windows.Forms.Button
        Me.btn表面図柄 = New System.Windows.Forms.Button
        Me.btnボックス = New System.Windows.Forms.Button
        Me.btn仕上記号 = New System.Windows.Forms.Button
        Me.btn寸法関連 = New System.Windows.Forms.Button
        Me.btn軸関連 = New System.Windows.Forms.Button
        Me.btn部品 = New System.Windows.Forms.Button
        Me.btn図面作成 = New System.Windows.Forms.Button
        Me.btnネジ穴 = New System.Windows.Forms.Button
        Me.btn角処理 = New System.Windows.Forms.Button
        Me.btnハッチング = New System.Windows.Forms.Button
        Me.btn溶接 = New System.Windows.Forms.Button
        Me.btn特殊線 = New System.Windows.Forms.Button
        Me.btn垂線 = New System.Windows.Forms.Button
        Me.btn文字 = New System.Windows.Forms.Button
        Me.btn情報 = New System.Windows.Forms.Button
        Me.btn終了 = New System.Windows.Forms.Button
        Me.btnオプション = New System.Windows.Forms.Button
        Me.btnヘルプ = New System.Windows.Forms.Button
        Me.btnバージョン = New System.Windows.Forms.Button
        Me.btnバックアップ読込 = New System.Windows.Forms.Button
        Me.btnレジストキー入力 = New System.Windows.Forms.Button
        Me.btn変換出力 = New System.Windows.Forms.Button
        Me.btn連続印刷 = New System.Windows.Forms.Button
        Me.btnバランスウェイト = New System.Windows.Forms.Button
        CType(Me.pic写真, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic写真
        '
        Me.pic写真.Image = My.Resources.Resources.kurara14
        Me.pic写真.Location = New System.Drawing.Point(136, 48)
        Me.pic写真.Name = "pic写真"
        Me.pic写真.Size = New System.Drawing.Size(400, 300)
        Me.pic写真.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic写真.TabIndex = 1
        Me.pic写真.TabStop = False
        '
        'lblタイトル1
        '
        Me.lblタイトル1.AutoSize = True
        Me.lblタイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル1.Location = New System.Drawing.Point(136, 16)
        Me.lblタイトル1.Name = "lblタイトル1"
        Me.lblタイトル1.Size = New System.Drawing.Size(255, 19)
        Me.lblタイトル1.TabIndex = 2
        Me.lblタイトル1.Text = "AutoCAD＆LT用作図ツール"
        '
        'lblタイトル2
        '
        Me.lblタイトル2.AutoSize = True
        Me.lblタイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル2.Location = New System.Drawing.Point(392, 11)
        Me.lblタイトル2.Name = "lblタイトル2"
        Me.lblタイトル2.Size = New System.Drawing.Size(67, 24)
        Me.lblタイトル2.TabIndex = 3
        Me.lblタイトル2.Text = "クララ"
        '
        'btnスパイラルフィン
        '
        Me.btnスパイラルフィン.Location = New System.Drawing.Point(16, 296)
        Me.btnスパイラルフィン.Name = "btnスパイラルフィン"
        Me.btnスパイラルフィン.Size = New System.Drawing.Size(111, 27)
        Me.btnスパイラルフィン.TabIndex = 8
        Me.btnスパイラルフィン.Text = "スパイラルフィン"
        Me.btnスパイラルフィン.UseVisualStyleBackColor = True
        '
        'btn流水路
        '
        Me.btn流水路.Location = New System.Drawing.Point(16, 264)
        Me.btn流水路.Name = "btn流水路"
        Me.btn流水路.Size = New System.Drawing.Size(111, 27)
        Me.btn流水路.TabIndex = 7
        Me.btn流水路.Text = "流水路"
        Me.btn流水路.UseVisualStyleBackColor = True
        '
        'btn表面図柄
        '
        Me.btn表面図柄.Location = New System.Drawing.Point(16, 232)
        Me.btn表面図柄.Name = "btn表面図柄"
        Me.btn表面図柄.Size = New System.Drawing.Size(111, 27)
        Me.btn表面図柄.TabIndex = 6
        Me.btn表面図柄.Text = "表面図柄"
        Me.btn表面図柄.UseVisualStyleBackColor = True
        '
        'btnボックス
        '
        Me.btnボックス.Location = New System.Drawing.Point(16, 200)
        Me.btnボックス.Name = "btnボックス"
        Me.btnボックス.Size = New System.Drawing.Size(111, 27)
        Me.btnボックス.TabIndex = 5
        Me.btnボックス.Text = "ボックス"
        Me.btnボックス.UseVisualStyleBackColor = True
        '
        'btn仕上記号
        '
        Me.btn仕上記号.Location = New System.Drawing.Point(16, 168)
        Me.btn仕上記号.Name = "btn仕上記号"
        Me.btn仕上記号.Size = New System.Drawing.Size(111, 27)
        Me.btn仕上記号.TabIndex = 4
        Me.btn仕上記号.Text = "仕上記号"
        Me.btn仕上記号.UseVisualStyleBackColor = True
        '
        'btn寸法関連
        '
        Me.btn寸法関連.Location = New System.Drawing.Point(16, 136)
        Me.btn寸法関連.Name = "btn寸法関連"
        Me.btn寸法関連.Size = New System.Drawing.Size(111, 27)
        Me.btn寸法関連.TabIndex = 3
        Me.btn寸法関連.Text = "寸法関連"
        Me.btn寸法関連.UseVisualStyleBackColor = True
        '
        'btn軸関連
        '
        Me.btn軸関連.Location = New System.Drawing.Point(16, 104)
        Me.btn軸関連.Name = "btn軸関連"
        Me.btn軸関連.Size = New System.Drawing.Size(111, 27)
        Me.btn軸関連.TabIndex = 2
        Me.btn軸関連.Text = "軸関連"
        Me.btn軸関連.UseVisualStyleBackColor = True
        '
        'btn部品
        '
        Me.btn部品.Location = New System.Drawing.Point(16, 72)
        Me.btn部品.Name = "btn部品"
        Me.btn部品.Size = New System.Drawing.Size(111, 27)
        Me.btn部品.TabIndex = 1
        Me.btn部品.Text = "部 品"
        Me.btn部品.UseVisualStyleBackColor = True
        '
        'btn図面作成
        '
        Me.btn図面作成.Location = New System.Drawing.Point(16, 40)
        Me.btn図面作成.Name = "btn図面作成"
        Me.btn図面作成.Size = New System.Drawing.Size(111, 27)
        Me.btn図面作成.TabIndex = 0
        Me.btn図面作成.Text = "図面作成"
        Me.btn図面作成.UseVisualStyleBackColor = True
        '
        'btnネジ穴
        '
        Me.btnネジ穴.Location = New System.Drawing.Point(16, 328)
        Me.btnネジ穴.Name = "btnネジ穴"
        Me.btnネジ穴.Size = New System.Drawing.Size(111, 27)
        Me.btnネジ穴.TabIndex = 9
        Me.btnネジ穴.Text = "ネジ穴"
        Me.btnネジ穴.UseVisualStyleBackColor = True
        '
        'btn角処理
        '
        Me.btn角処理.Location = New System.Drawing.Point(544, 40)
        Me.btn角処理.Name = "btn角処理"
        Me.btn角処理.Size = New System.Drawing.Size(111, 27)
        Me.btn角処理.TabIndex = 10
        Me.btn角処理.Text = "角処理"
        Me.btn角処理.UseVisualStyleBackColor = True
        '
        'btnハッチング
        '
        Me.btnハッチング.Location = New System.Drawing.Point(544, 72)
        Me.btnハッチング.Name = "btnハッチング"
        Me.btnハッチング.Size = New System.Drawing.Size(111, 27)
        Me.btnハッチング.TabIndex = 11
        Me.btnハッチング.Text = "ハッチング"
        Me.btnハッチング.UseVisualStyleBackColor = True
        '
        'btn溶接
        '
        Me.btn溶接.Location = New System.Drawing.Point(544, 104)
        Me.btn溶接.Name = "btn溶接"
        Me.btn溶接.Size = New System.Drawing.Size(111, 27)
        Me.btn溶接.TabIndex = 12
        Me.btn溶接.Text = "溶 接"
        Me.btn溶接.UseVisualStyleBackColor = True
        '
        'btn特殊線
        '
        Me.btn特殊線.Location = New System.Drawing.Point(544, 168)
        Me.btn特殊線.Name = "btn特殊線"
        Me.btn特殊線.Size = New System.Drawing.Size(111, 27)
        Me.btn特殊線.TabIndex = 14
        Me.btn特殊線.Text = "特殊線"
        Me.btn特殊線.UseVisualStyleBackColor = True
        '
        'btn垂線
        '
        Me.btn垂線.Location = New System.Drawing.Point(544, 200)
        Me.btn垂線.Name = "btn垂線"
        Me.btn垂線.Size = New System.Drawing.Size(111, 27)
        Me.btn垂線.TabIndex = 15
        Me.btn垂線.Text = "垂 線"
        Me.btn垂線.UseVisualStyleBackColor = True
        '
        'btn文字
        '
        Me.btn文字.Location = New System.Drawing.Point(544, 232)
        Me.btn文字.Name = "btn文字"
        Me.btn文字.Size = New System.Drawing.Size(111, 27)
        Me.btn文字.TabIndex = 16
        Me.btn文字.Text = "文 字"
        Me.btn文字.UseVisualStyleBackColor = True
        '
        'btn情報
        '
        Me.btn情報.Location = New System.Drawing.Point(544, 264)
        Me.btn情報.Name = "btn情報"
        Me.btn情報.Size = New System.Drawing.Size(111, 27)
        Me.btn情報.TabIndex = 17
        Me.btn情報.Text = "情 報"
        Me.btn情報.UseVisualStyleBackColor = True
        '
        'btn終了
        '
        Me.btn終了.Location = New System.Drawing.Point(480, 360)
        Me.btn終了.Name = "btn終了"
        Me.btn終了.Size = New System.Drawing.Size(72, 27)
        Me.btn終了.TabIndex = 29
        Me.btn終了.Text = "終 了"
        Me.btn終了.UseVisualStyleBackColor = True
        '
        'btnオプション
        '
        Me.btnオプション.Location = New System.Drawing.Point(120, 360)
        Me.btnオプション.Name = "btnオプション"
        Me.btnオプション.Size = New System.Drawing.Size(78, 27)
        Me.btnオプション.TabIndex = 25
        Me.btnオプション.Text = "オプション"
        Me.btnオプション.UseVisualStyleBackColor = True
        '
        'btnヘルプ
        '
        Me.btnヘルプ.Location = New System.Drawing.Point(208, 360)
        Me.btnヘルプ.Name = "btnヘルプ"
        Me.btnヘルプ.Size = New System.Drawing.Size(60, 27)
        Me.btnヘルプ.TabIndex = 26
        Me.btnヘルプ.Text = "ヘルプ"
        Me.btnヘルプ.UseVisualStyleBackColor = True
        '
        'btnバージョン
        '
        Me.btnバージョン.Location = New System.Drawing.Point(272, 360)
        Me.btnバージョン.Name = "btnバージョン"
        Me.btnバージョン.Size = New System.Drawing.Size(78, 27)
        Me.btnバージョン.TabIndex = 27
        Me.btnバージョン.Text = "バージョン"
        Me.btnバージョン.UseVisualStyleBackColor = True
        '
        'btnバックアップ読込
        '
        Me.btnバックアップ読込.Location = New System.Drawing.Point(360, 360)
        Me.btnバックアップ読込.Name = "btnバックアップ読込"
        Me.btnバックアップ読込.Size = New System.Drawing.Size(111, 27)
        Me.btnバックアップ読込.TabIndex = 28
        Me.btnバックアップ読込.Text = "バックアップ読込"
        Me.btnバックアップ読込.UseVisualStyleBackColor = True
        '
        'btnレジストキー入力
        '
        Me.btnレジストキー入力.Location = New System.Drawing.Point(464, 8)
        Me.btnレジストキー入力.Name = "btnレジストキー入力"
        Me.btnレジストキー入力.Size = New System.Drawing.Size(111, 27)
        Me.btnレジストキー入力.TabIndex = 30
        Me.btnレジストキー入力.Text = "レジストキー入力"
        Me.btnレジストキー入力.UseVisualStyleBackColor = True
        '
        'btn変換出力
        '
        Me.btn変換出力.Location = New System.Drawing.Point(544, 296)
        Me.btn変換出力.Name = "btn変換出力"
        Me.btn変換出力.Size = New System.Drawing.Size(111, 27)
        Me.btn変換出力.TabIndex = 18
        Me.btn変換出力.Text = "変換出力"
        Me.btn変換出力.UseVisualStyleBackColor = True
        '
        'btn連続印刷
        '
        Me.btn連続印刷.Location = New System.Drawing.Point(544, 328)
        Me.btn連続印刷.Name = "btn連続印刷"
        Me.btn連続印刷.Size = New System.Drawing.Size(111, 27)
        Me.btn連続印刷.TabIndex = 19
        Me.btn連続印刷.Text = "連続印刷"
        Me.btn連続印刷.UseVisualStyleBackColor = True
        '
        'btnバランスウェイト
        '
        Me.btnバランスウェイト.Location = New System.Drawing.Point(544, 136)
        Me.btnバランスウェイト.Name = "btnバランスウェイト"
        Me.btnバランスウェイト.Size = New System.Drawing.Size(111, 27)
        Me.btnバランスウェイト.TabIndex = 13
        Me.btnバランスウェイト.Text = "バランスウェイト"
        Me.btnバランスウェイト.UseVisualStyleBackColor = True
        '
        'frmメインメニュー
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(671, 401)
        Me.Controls.Add(Me.btnバランスウェイト)
        Me.Controls.Add(Me.btn連続印刷)
        Me.Controls.Add(Me.btn変換出力)
        Me.Controls.Add(Me.btnレジストキー入力)
        Me.Controls.Add(Me.btnバックアップ読込)
        Me.Controls.Add(Me.btnバージョン)
        Me.Controls.Add(Me.btnヘルプ)
        Me.Controls.Add(Me.btnオプション)
        Me.Controls.Add(Me.btn終了)
        Me.Controls.Add(Me.btnネジ穴)
        Me.Controls.Add(Me.btn角処理)
        Me.Controls.Add(Me.btnハッチング)
        Me.Controls.Add(Me.btn溶接)
        Me.Controls.Add(Me.btn特殊線)
        Me.Controls.Add(Me.btn垂線)
        Me.Controls.Add(Me.btn文字)
        Me.Controls.Add(Me.btn情報)
        Me.Controls.Add(Me.btn図面作成)
        Me.Controls.Add(Me.btn部品)
        Me.Controls.Add(Me.btn軸関連)
        Me.Controls.Add(Me.btn寸法関連)
        Me.Controls.Add(Me.btn仕上記号)
        Me.Controls.Add(Me.btnボックス)
        Me.Controls.Add(Me.btn表面図柄)
        Me.Controls.Add(Me.btn流水路)
        Me.Controls.Add(Me.btnスパイラルフィン)
        Me.Controls.Add(Me.lblタイトル2)
        Me.Controls.Add(Me.lblタイトル1)
        Me.Controls.Add(Me.pic写真)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmメインメニュー"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.pic写真, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
