<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm変換出力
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm変換出力))
        Me.btn変換 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn参照 = New System.Windows.Forms.Button
        Me.lbl変換ファイル = New System.Windows.Forms.Label
        Me.lst変換 = New System.Windows.Forms.ListBox
        Me.lblファイル数 = New System.Windows.Forms.Label
        Me.lblファイル数_h = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.grp記録形式 = New System.Windows.Forms.GroupBox
        Me.rdo記録形式_2 = New System.Windows.Forms.RadioButton
        Me.rdo記録形式_1 = New System.Windows.Forms.RadioButton
        Me.btn出力フォルダ参照 = New System.Windows.Forms.Button
        Me.lbl出力フォルダ = New System.Windows.Forms.Label
        Me.txt出力フォルダ = New System.Windows.Forms.TextBox
        Me.lblDXFバージョン = New System.Windows.Forms.Label
        Me.cboDXFバージョン = New System.Windows.Forms.ComboBox
        Me.btn取得 = New System.Windows.Forms.Button
        Me.lbl注記 = New System.Windows.Forms.Label
        Me.btn削除 = New System.Windows.Forms.Button
        Me.lbl注記2 = New System.Windows.Forms.Label
        Me.lblDWGバージョン = New System.Windows.Forms.Label
        Me.cboDWGバージョン = New System.Windows.Forms.ComboBox
        Me.btnクリア = New System.Windows.Forms.Button
        Me.lbl保存ダイアログ2 = New System.Windows.Forms.Label
        Me.lbl保存ダイアログ1 = New System.Windows.Forms.Label
        Me.btn保存ダイアログオン = New System.Windows.Forms.Button
        Me.grp記録形式.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn変換
        '
        Me.btn変換.Location = New System.Drawing.Point(656, 584)
        Me.btn変換.Name = "btn変換"
        Me.btn変換.Size = New System.Drawing.Size(73, 27)
        Me.btn変換.TabIndex = 12
        Me.btn変換.Text = "変 換"
        Me.btn変換.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(744, 584)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(73, 27)
        Me.btn戻る.TabIndex = 13
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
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
        Me.lblタイトル.TabIndex = 535
        Me.lblタイトル.Text = "変換出力"
        '
        'btn参照
        '
        Me.btn参照.Location = New System.Drawing.Point(928, 103)
        Me.btn参照.Name = "btn参照"
        Me.btn参照.Size = New System.Drawing.Size(43, 23)
        Me.btn参照.TabIndex = 8
        Me.btn参照.Text = "参照"
        Me.btn参照.UseVisualStyleBackColor = True
        '
        'lbl変換ファイル
        '
        Me.lbl変換ファイル.AutoSize = True
        Me.lbl変換ファイル.Location = New System.Drawing.Point(17, 107)
        Me.lbl変換ファイル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl変換ファイル.Name = "lbl変換ファイル"
        Me.lbl変換ファイル.Size = New System.Drawing.Size(76, 13)
        Me.lbl変換ファイル.TabIndex = 534
        Me.lbl変換ファイル.Text = "変換ファイル"
        Me.lbl変換ファイル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lst変換
        '
        Me.lst変換.AllowDrop = True
        Me.lst変換.FormattingEnabled = True
        Me.lst変換.HorizontalScrollbar = True
        Me.lst変換.Location = New System.Drawing.Point(96, 104)
        Me.lst変換.Name = "lst変換"
        Me.lst変換.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst変換.Size = New System.Drawing.Size(832, 472)
        Me.lst変換.TabIndex = 7
        '
        'lblファイル数
        '
        Me.lblファイル数.AutoSize = True
        Me.lblファイル数.Location = New System.Drawing.Point(734, 83)
        Me.lblファイル数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblファイル数.Name = "lblファイル数"
        Me.lblファイル数.Size = New System.Drawing.Size(63, 13)
        Me.lblファイル数.TabIndex = 539
        Me.lblファイル数.Text = "ファイル数"
        Me.lblファイル数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblファイル数_h
        '
        Me.lblファイル数_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblファイル数_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblファイル数_h.Location = New System.Drawing.Point(800, 80)
        Me.lblファイル数_h.Name = "lblファイル数_h"
        Me.lblファイル数_h.Size = New System.Drawing.Size(48, 20)
        Me.lblファイル数_h.TabIndex = 538
        Me.lblファイル数_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(568, 584)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(73, 27)
        Me.btn初期化.TabIndex = 11
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'grp記録形式
        '
        Me.grp記録形式.Controls.Add(Me.rdo記録形式_2)
        Me.grp記録形式.Controls.Add(Me.rdo記録形式_1)
        Me.grp記録形式.Location = New System.Drawing.Point(112, 24)
        Me.grp記録形式.Name = "grp記録形式"
        Me.grp記録形式.Size = New System.Drawing.Size(74, 69)
        Me.grp記録形式.TabIndex = 0
        Me.grp記録形式.TabStop = False
        Me.grp記録形式.Text = "記録形式"
        '
        'rdo記録形式_2
        '
        Me.rdo記録形式_2.AutoSize = True
        Me.rdo記録形式_2.Checked = True
        Me.rdo記録形式_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo記録形式_2.Name = "rdo記録形式_2"
        Me.rdo記録形式_2.Size = New System.Drawing.Size(54, 17)
        Me.rdo記録形式_2.TabIndex = 2
        Me.rdo記録形式_2.TabStop = True
        Me.rdo記録形式_2.Text = "DWG"
        Me.rdo記録形式_2.UseVisualStyleBackColor = True
        '
        'rdo記録形式_1
        '
        Me.rdo記録形式_1.AutoSize = True
        Me.rdo記録形式_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo記録形式_1.Name = "rdo記録形式_1"
        Me.rdo記録形式_1.Size = New System.Drawing.Size(51, 17)
        Me.rdo記録形式_1.TabIndex = 1
        Me.rdo記録形式_1.Text = "DXF"
        '
        'btn出力フォルダ参照
        '
        Me.btn出力フォルダ参照.Location = New System.Drawing.Point(640, 63)
        Me.btn出力フォルダ参照.Name = "btn出力フォルダ参照"
        Me.btn出力フォルダ参照.Size = New System.Drawing.Size(43, 23)
        Me.btn出力フォルダ参照.TabIndex = 5
        Me.btn出力フォルダ参照.Text = "参照"
        Me.btn出力フォルダ参照.UseVisualStyleBackColor = True
        '
        'lbl出力フォルダ
        '
        Me.lbl出力フォルダ.AutoSize = True
        Me.lbl出力フォルダ.Location = New System.Drawing.Point(216, 67)
        Me.lbl出力フォルダ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl出力フォルダ.Name = "lbl出力フォルダ"
        Me.lbl出力フォルダ.Size = New System.Drawing.Size(77, 13)
        Me.lbl出力フォルダ.TabIndex = 544
        Me.lbl出力フォルダ.Text = "出力フォルダ"
        Me.lbl出力フォルダ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt出力フォルダ
        '
        Me.txt出力フォルダ.Location = New System.Drawing.Point(296, 64)
        Me.txt出力フォルダ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt出力フォルダ.Name = "txt出力フォルダ"
        Me.txt出力フォルダ.Size = New System.Drawing.Size(344, 20)
        Me.txt出力フォルダ.TabIndex = 4
        '
        'lblDXFバージョン
        '
        Me.lblDXFバージョン.AutoSize = True
        Me.lblDXFバージョン.Location = New System.Drawing.Point(204, 35)
        Me.lblDXFバージョン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblDXFバージョン.Name = "lblDXFバージョン"
        Me.lblDXFバージョン.Size = New System.Drawing.Size(89, 13)
        Me.lblDXFバージョン.TabIndex = 660
        Me.lblDXFバージョン.Text = "DXFバージョン"
        Me.lblDXFバージョン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDXFバージョン
        '
        Me.cboDXFバージョン.FormattingEnabled = True
        Me.cboDXFバージョン.Location = New System.Drawing.Point(296, 32)
        Me.cboDXFバージョン.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboDXFバージョン.MaxDropDownItems = 20
        Me.cboDXFバージョン.Name = "cboDXFバージョン"
        Me.cboDXFバージョン.Size = New System.Drawing.Size(120, 21)
        Me.cboDXFバージョン.TabIndex = 1
        '
        'btn取得
        '
        Me.btn取得.Location = New System.Drawing.Point(416, 31)
        Me.btn取得.Name = "btn取得"
        Me.btn取得.Size = New System.Drawing.Size(43, 23)
        Me.btn取得.TabIndex = 3
        Me.btn取得.Text = "取得"
        Me.btn取得.UseVisualStyleBackColor = True
        '
        'lbl注記
        '
        Me.lbl注記.AutoSize = True
        Me.lbl注記.Location = New System.Drawing.Point(120, 584)
        Me.lbl注記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注記.Name = "lbl注記"
        Me.lbl注記.Size = New System.Drawing.Size(312, 13)
        Me.lbl注記.TabIndex = 661
        Me.lbl注記.Text = "ファイルを直接ドラッグ＆ドロップする事でも追加出来ます"
        Me.lbl注記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(928, 136)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(43, 23)
        Me.btn削除.TabIndex = 9
        Me.btn削除.Text = "削除"
        Me.btn削除.UseVisualStyleBackColor = True
        '
        'lbl注記2
        '
        Me.lbl注記2.AutoSize = True
        Me.lbl注記2.Location = New System.Drawing.Point(120, 600)
        Me.lbl注記2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注記2.Name = "lbl注記2"
        Me.lbl注記2.Size = New System.Drawing.Size(400, 13)
        Me.lbl注記2.TabIndex = 663
        Me.lbl注記2.Text = "削除のファイル選択はCtrl+クリックで追加、Shift+クリックで範囲選択です"
        Me.lbl注記2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDWGバージョン
        '
        Me.lblDWGバージョン.AutoSize = True
        Me.lblDWGバージョン.Location = New System.Drawing.Point(201, 19)
        Me.lblDWGバージョン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblDWGバージョン.Name = "lblDWGバージョン"
        Me.lblDWGバージョン.Size = New System.Drawing.Size(92, 13)
        Me.lblDWGバージョン.TabIndex = 665
        Me.lblDWGバージョン.Text = "DWGバージョン"
        Me.lblDWGバージョン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDWGバージョン
        '
        Me.cboDWGバージョン.FormattingEnabled = True
        Me.cboDWGバージョン.Location = New System.Drawing.Point(296, 16)
        Me.cboDWGバージョン.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboDWGバージョン.MaxDropDownItems = 20
        Me.cboDWGバージョン.Name = "cboDWGバージョン"
        Me.cboDWGバージョン.Size = New System.Drawing.Size(120, 21)
        Me.cboDWGバージョン.TabIndex = 2
        '
        'btnクリア
        '
        Me.btnクリア.Location = New System.Drawing.Point(928, 172)
        Me.btnクリア.Name = "btnクリア"
        Me.btnクリア.Size = New System.Drawing.Size(47, 23)
        Me.btnクリア.TabIndex = 10
        Me.btnクリア.Text = "クリア"
        Me.btnクリア.UseVisualStyleBackColor = True
        '
        'lbl保存ダイアログ2
        '
        Me.lbl保存ダイアログ2.AutoSize = True
        Me.lbl保存ダイアログ2.Location = New System.Drawing.Point(688, 32)
        Me.lbl保存ダイアログ2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保存ダイアログ2.Name = "lbl保存ダイアログ2"
        Me.lbl保存ダイアログ2.Size = New System.Drawing.Size(183, 13)
        Me.lbl保存ダイアログ2.TabIndex = 692
        Me.lbl保存ダイアログ2.Text = "出なくなった場合にご利用下さい"
        Me.lbl保存ダイアログ2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl保存ダイアログ1
        '
        Me.lbl保存ダイアログ1.AutoSize = True
        Me.lbl保存ダイアログ1.Location = New System.Drawing.Point(688, 16)
        Me.lbl保存ダイアログ1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保存ダイアログ1.Name = "lbl保存ダイアログ1"
        Me.lbl保存ダイアログ1.Size = New System.Drawing.Size(287, 13)
        Me.lbl保存ダイアログ1.TabIndex = 691
        Me.lbl保存ダイアログ1.Text = "変換途中のトラブルによりCAD側で保存ダイアログが"
        Me.lbl保存ダイアログ1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn保存ダイアログオン
        '
        Me.btn保存ダイアログオン.Location = New System.Drawing.Point(560, 16)
        Me.btn保存ダイアログオン.Name = "btn保存ダイアログオン"
        Me.btn保存ダイアログオン.Size = New System.Drawing.Size(120, 27)
        Me.btn保存ダイアログオン.TabIndex = 6
        Me.btn保存ダイアログオン.Text = "保存ダイアログオン"
        Me.btn保存ダイアログオン.UseVisualStyleBackColor = True
        '
        'frm変換出力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(993, 625)
        Me.Controls.Add(Me.lbl保存ダイアログ2)
        Me.Controls.Add(Me.lbl保存ダイアログ1)
        Me.Controls.Add(Me.btn保存ダイアログオン)
        Me.Controls.Add(Me.btnクリア)
        Me.Controls.Add(Me.lblDWGバージョン)
        Me.Controls.Add(Me.cboDWGバージョン)
        Me.Controls.Add(Me.lbl注記2)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.lbl注記)
        Me.Controls.Add(Me.btn取得)
        Me.Controls.Add(Me.lblDXFバージョン)
        Me.Controls.Add(Me.cboDXFバージョン)
        Me.Controls.Add(Me.btn出力フォルダ参照)
        Me.Controls.Add(Me.lbl出力フォルダ)
        Me.Controls.Add(Me.txt出力フォルダ)
        Me.Controls.Add(Me.grp記録形式)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.lblファイル数)
        Me.Controls.Add(Me.lblファイル数_h)
        Me.Controls.Add(Me.lst変換)
        Me.Controls.Add(Me.btn変換)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn参照)
        Me.Controls.Add(Me.lbl変換ファイル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm変換出力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp記録形式.ResumeLayout(False)
        Me.grp記録形式.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn変換 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn参照 As System.Windows.Forms.Button
    Friend WithEvents lbl変換ファイル As System.Windows.Forms.Label
    Friend WithEvents lst変換 As System.Windows.Forms.ListBox
    Friend WithEvents lblファイル数 As System.Windows.Forms.Label
    Friend WithEvents lblファイル数_h As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents grp記録形式 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo記録形式_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo記録形式_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn出力フォルダ参照 As System.Windows.Forms.Button
    Friend WithEvents lbl出力フォルダ As System.Windows.Forms.Label
    Friend WithEvents txt出力フォルダ As System.Windows.Forms.TextBox
    Friend WithEvents lblDXFバージョン As System.Windows.Forms.Label
    Friend WithEvents cboDXFバージョン As System.Windows.Forms.ComboBox
    Friend WithEvents btn取得 As System.Windows.Forms.Button
    Friend WithEvents lbl注記 As System.Windows.Forms.Label
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents lbl注記2 As System.Windows.Forms.Label
    Friend WithEvents lblDWGバージョン As System.Windows.Forms.Label
    Friend WithEvents cboDWGバージョン As System.Windows.Forms.ComboBox
    Friend WithEvents btnクリア As System.Windows.Forms.Button
    Friend WithEvents lbl保存ダイアログ2 As System.Windows.Forms.Label
    Friend WithEvents lbl保存ダイアログ1 As System.Windows.Forms.Label
    Friend WithEvents btn保存ダイアログオン As System.Windows.Forms.Button
End Class
