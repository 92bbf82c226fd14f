<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm連続印刷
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm連続印刷))
        Me.lbl用紙サイズ = New System.Windows.Forms.Label
        Me.lbl注記2 = New System.Windows.Forms.Label
        Me.btn削除 = New System.Windows.Forms.Button
        Me.lbl注記 = New System.Windows.Forms.Label
        Me.btn取得_出力デバイス = New System.Windows.Forms.Button
        Me.lbl出力デバイス = New System.Windows.Forms.Label
        Me.cbo出力デバイス = New System.Windows.Forms.ComboBox
        Me.btn印刷 = New System.Windows.Forms.Button
        Me.cbo用紙サイズ = New System.Windows.Forms.ComboBox
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.lblファイル数 = New System.Windows.Forms.Label
        Me.lblファイル数_h = New System.Windows.Forms.Label
        Me.lst印刷 = New System.Windows.Forms.ListBox
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn参照 = New System.Windows.Forms.Button
        Me.lbl印刷ファイル = New System.Windows.Forms.Label
        Me.btn取得_用紙サイズ = New System.Windows.Forms.Button
        Me.btnクリア = New System.Windows.Forms.Button
        Me.btn保存ダイアログオン = New System.Windows.Forms.Button
        Me.lbl保存ダイアログ1 = New System.Windows.Forms.Label
        Me.lbl保存ダイアログ2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl用紙サイズ
        '
        Me.lbl用紙サイズ.AutoSize = True
        Me.lbl用紙サイズ.Location = New System.Drawing.Point(130, 51)
        Me.lbl用紙サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl用紙サイズ.Name = "lbl用紙サイズ"
        Me.lbl用紙サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl用紙サイズ.TabIndex = 686
        Me.lbl用紙サイズ.Text = "用紙サイズ"
        Me.lbl用紙サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl注記2
        '
        Me.lbl注記2.AutoSize = True
        Me.lbl注記2.Location = New System.Drawing.Point(120, 584)
        Me.lbl注記2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注記2.Name = "lbl注記2"
        Me.lbl注記2.Size = New System.Drawing.Size(400, 13)
        Me.lbl注記2.TabIndex = 685
        Me.lbl注記2.Text = "削除のファイル選択はCtrl+クリックで追加、Shift+クリックで範囲選択です"
        Me.lbl注記2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(928, 120)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(43, 23)
        Me.btn削除.TabIndex = 7
        Me.btn削除.Text = "削除"
        Me.btn削除.UseVisualStyleBackColor = True
        '
        'lbl注記
        '
        Me.lbl注記.AutoSize = True
        Me.lbl注記.Location = New System.Drawing.Point(120, 568)
        Me.lbl注記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注記.Name = "lbl注記"
        Me.lbl注記.Size = New System.Drawing.Size(312, 13)
        Me.lbl注記.TabIndex = 684
        Me.lbl注記.Text = "ファイルを直接ドラッグ＆ドロップする事でも追加出来ます"
        Me.lbl注記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn取得_出力デバイス
        '
        Me.btn取得_出力デバイス.Location = New System.Drawing.Point(480, 23)
        Me.btn取得_出力デバイス.Name = "btn取得_出力デバイス"
        Me.btn取得_出力デバイス.Size = New System.Drawing.Size(43, 23)
        Me.btn取得_出力デバイス.TabIndex = 1
        Me.btn取得_出力デバイス.Text = "取得"
        Me.btn取得_出力デバイス.UseVisualStyleBackColor = True
        '
        'lbl出力デバイス
        '
        Me.lbl出力デバイス.AutoSize = True
        Me.lbl出力デバイス.Location = New System.Drawing.Point(117, 27)
        Me.lbl出力デバイス.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl出力デバイス.Name = "lbl出力デバイス"
        Me.lbl出力デバイス.Size = New System.Drawing.Size(80, 13)
        Me.lbl出力デバイス.TabIndex = 683
        Me.lbl出力デバイス.Text = "出力デバイス"
        Me.lbl出力デバイス.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo出力デバイス
        '
        Me.cbo出力デバイス.FormattingEnabled = True
        Me.cbo出力デバイス.Location = New System.Drawing.Point(200, 24)
        Me.cbo出力デバイス.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo出力デバイス.MaxDropDownItems = 20
        Me.cbo出力デバイス.Name = "cbo出力デバイス"
        Me.cbo出力デバイス.Size = New System.Drawing.Size(280, 21)
        Me.cbo出力デバイス.TabIndex = 0
        '
        'btn印刷
        '
        Me.btn印刷.Location = New System.Drawing.Point(656, 568)
        Me.btn印刷.Name = "btn印刷"
        Me.btn印刷.Size = New System.Drawing.Size(73, 27)
        Me.btn印刷.TabIndex = 10
        Me.btn印刷.Text = "印 刷"
        Me.btn印刷.UseVisualStyleBackColor = True
        '
        'cbo用紙サイズ
        '
        Me.cbo用紙サイズ.FormattingEnabled = True
        Me.cbo用紙サイズ.Location = New System.Drawing.Point(200, 48)
        Me.cbo用紙サイズ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo用紙サイズ.MaxDropDownItems = 20
        Me.cbo用紙サイズ.Name = "cbo用紙サイズ"
        Me.cbo用紙サイズ.Size = New System.Drawing.Size(280, 21)
        Me.cbo用紙サイズ.TabIndex = 2
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(568, 568)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(73, 27)
        Me.btn初期化.TabIndex = 9
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'lblファイル数
        '
        Me.lblファイル数.AutoSize = True
        Me.lblファイル数.Location = New System.Drawing.Point(734, 67)
        Me.lblファイル数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblファイル数.Name = "lblファイル数"
        Me.lblファイル数.Size = New System.Drawing.Size(63, 13)
        Me.lblファイル数.TabIndex = 681
        Me.lblファイル数.Text = "ファイル数"
        Me.lblファイル数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblファイル数_h
        '
        Me.lblファイル数_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblファイル数_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblファイル数_h.Location = New System.Drawing.Point(800, 64)
        Me.lblファイル数_h.Name = "lblファイル数_h"
        Me.lblファイル数_h.Size = New System.Drawing.Size(48, 20)
        Me.lblファイル数_h.TabIndex = 680
        Me.lblファイル数_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lst印刷
        '
        Me.lst印刷.AllowDrop = True
        Me.lst印刷.FormattingEnabled = True
        Me.lst印刷.HorizontalScrollbar = True
        Me.lst印刷.Location = New System.Drawing.Point(96, 88)
        Me.lst印刷.Name = "lst印刷"
        Me.lst印刷.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst印刷.Size = New System.Drawing.Size(832, 472)
        Me.lst印刷.TabIndex = 5
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(744, 568)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(73, 27)
        Me.btn戻る.TabIndex = 11
        Me.btn戻る.Text = "戻る"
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
        Me.lblタイトル.TabIndex = 679
        Me.lblタイトル.Text = "連続印刷"
        '
        'btn参照
        '
        Me.btn参照.Location = New System.Drawing.Point(928, 87)
        Me.btn参照.Name = "btn参照"
        Me.btn参照.Size = New System.Drawing.Size(43, 23)
        Me.btn参照.TabIndex = 6
        Me.btn参照.Text = "参照"
        Me.btn参照.UseVisualStyleBackColor = True
        '
        'lbl印刷ファイル
        '
        Me.lbl印刷ファイル.AutoSize = True
        Me.lbl印刷ファイル.Location = New System.Drawing.Point(17, 91)
        Me.lbl印刷ファイル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl印刷ファイル.Name = "lbl印刷ファイル"
        Me.lbl印刷ファイル.Size = New System.Drawing.Size(76, 13)
        Me.lbl印刷ファイル.TabIndex = 678
        Me.lbl印刷ファイル.Text = "印刷ファイル"
        Me.lbl印刷ファイル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn取得_用紙サイズ
        '
        Me.btn取得_用紙サイズ.Location = New System.Drawing.Point(480, 47)
        Me.btn取得_用紙サイズ.Name = "btn取得_用紙サイズ"
        Me.btn取得_用紙サイズ.Size = New System.Drawing.Size(43, 23)
        Me.btn取得_用紙サイズ.TabIndex = 3
        Me.btn取得_用紙サイズ.Text = "取得"
        Me.btn取得_用紙サイズ.UseVisualStyleBackColor = True
        '
        'btnクリア
        '
        Me.btnクリア.Location = New System.Drawing.Point(928, 156)
        Me.btnクリア.Name = "btnクリア"
        Me.btnクリア.Size = New System.Drawing.Size(47, 23)
        Me.btnクリア.TabIndex = 8
        Me.btnクリア.Text = "クリア"
        Me.btnクリア.UseVisualStyleBackColor = True
        '
        'btn保存ダイアログオン
        '
        Me.btn保存ダイアログオン.Location = New System.Drawing.Point(560, 16)
        Me.btn保存ダイアログオン.Name = "btn保存ダイアログオン"
        Me.btn保存ダイアログオン.Size = New System.Drawing.Size(120, 27)
        Me.btn保存ダイアログオン.TabIndex = 4
        Me.btn保存ダイアログオン.Text = "保存ダイアログオン"
        Me.btn保存ダイアログオン.UseVisualStyleBackColor = True
        '
        'lbl保存ダイアログ1
        '
        Me.lbl保存ダイアログ1.AutoSize = True
        Me.lbl保存ダイアログ1.Location = New System.Drawing.Point(688, 16)
        Me.lbl保存ダイアログ1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保存ダイアログ1.Name = "lbl保存ダイアログ1"
        Me.lbl保存ダイアログ1.Size = New System.Drawing.Size(287, 13)
        Me.lbl保存ダイアログ1.TabIndex = 688
        Me.lbl保存ダイアログ1.Text = "印刷途中のトラブルによりCAD側で保存ダイアログが"
        Me.lbl保存ダイアログ1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl保存ダイアログ2
        '
        Me.lbl保存ダイアログ2.AutoSize = True
        Me.lbl保存ダイアログ2.Location = New System.Drawing.Point(688, 32)
        Me.lbl保存ダイアログ2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保存ダイアログ2.Name = "lbl保存ダイアログ2"
        Me.lbl保存ダイアログ2.Size = New System.Drawing.Size(183, 13)
        Me.lbl保存ダイアログ2.TabIndex = 689
        Me.lbl保存ダイアログ2.Text = "出なくなった場合にご利用下さい"
        Me.lbl保存ダイアログ2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm連続印刷
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(993, 609)
        Me.Controls.Add(Me.lbl保存ダイアログ2)
        Me.Controls.Add(Me.lbl保存ダイアログ1)
        Me.Controls.Add(Me.btn保存ダイアログオン)
        Me.Controls.Add(Me.btnクリア)
        Me.Controls.Add(Me.btn取得_用紙サイズ)
        Me.Controls.Add(Me.lbl用紙サイズ)
        Me.Controls.Add(Me.lbl注記2)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.lbl注記)
        Me.Controls.Add(Me.btn取得_出力デバイス)
        Me.Controls.Add(Me.lbl出力デバイス)
        Me.Controls.Add(Me.cbo出力デバイス)
        Me.Controls.Add(Me.btn印刷)
        Me.Controls.Add(Me.cbo用紙サイズ)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.lblファイル数)
        Me.Controls.Add(Me.lblファイル数_h)
        Me.Controls.Add(Me.lst印刷)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn参照)
        Me.Controls.Add(Me.lbl印刷ファイル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm連続印刷"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl用紙サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl注記2 As System.Windows.Forms.Label
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents lbl注記 As System.Windows.Forms.Label
    Friend WithEvents btn取得_出力デバイス As System.Windows.Forms.Button
    Friend WithEvents lbl出力デバイス As System.Windows.Forms.Label
    Friend WithEvents cbo出力デバイス As System.Windows.Forms.ComboBox
    Friend WithEvents btn印刷 As System.Windows.Forms.Button
    Friend WithEvents cbo用紙サイズ As System.Windows.Forms.ComboBox
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents lblファイル数 As System.Windows.Forms.Label
    Friend WithEvents lblファイル数_h As System.Windows.Forms.Label
    Friend WithEvents lst印刷 As System.Windows.Forms.ListBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn参照 As System.Windows.Forms.Button
    Friend WithEvents lbl印刷ファイル As System.Windows.Forms.Label
    Friend WithEvents btn取得_用紙サイズ As System.Windows.Forms.Button
    Friend WithEvents btnクリア As System.Windows.Forms.Button
    Friend WithEvents btn保存ダイアログオン As System.Windows.Forms.Button
    Friend WithEvents lbl保存ダイアログ1 As System.Windows.Forms.Label
    Friend WithEvents lbl保存ダイアログ2 As System.Windows.Forms.Label
End Class
