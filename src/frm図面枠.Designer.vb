<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm図面枠
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim lbl作成日付 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm図面枠))
        Me.lbl作図者 = New System.Windows.Forms.Label
        Me.btn下移動 = New System.Windows.Forms.Button
        Me.btn上移動 = New System.Windows.Forms.Button
        Me.btnコピー = New System.Windows.Forms.Button
        Me.chk2段製品名使用 = New System.Windows.Forms.CheckBox
        Me.lbl縮尺 = New System.Windows.Forms.Label
        Me.txt縮尺 = New System.Windows.Forms.TextBox
        Me.lbl更新日付 = New System.Windows.Forms.Label
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox
        Me.lbl基準点1 = New System.Windows.Forms.Label
        Me.tdbg部品 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn削除 = New System.Windows.Forms.Button
        Me.btn挿入 = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.chk1本あたり数量使用 = New System.Windows.Forms.CheckBox
        Me.lbl製品名1 = New System.Windows.Forms.Label
        Me.txt製品名1 = New System.Windows.Forms.TextBox
        Me.chk部品使用 = New System.Windows.Forms.CheckBox
        Me.lbl製作数_単位 = New System.Windows.Forms.Label
        Me.txt製作数 = New System.Windows.Forms.TextBox
        Me.chk製作数使用 = New System.Windows.Forms.CheckBox
        Me.chk納入仕様図使用 = New System.Windows.Forms.CheckBox
        Me.lbl図形名 = New System.Windows.Forms.Label
        Me.lbl図形名_h = New System.Windows.Forms.Label
        Me.lbl番号 = New System.Windows.Forms.Label
        Me.lbl番号_h = New System.Windows.Forms.Label
        Me.lblTopLine = New System.Windows.Forms.Label
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.grp図面向き = New System.Windows.Forms.GroupBox
        Me.rdo図面向き_2 = New System.Windows.Forms.RadioButton
        Me.rdo図面向き_1 = New System.Windows.Forms.RadioButton
        Me.grp部品向き = New System.Windows.Forms.GroupBox
        Me.rdo部品向き_2 = New System.Windows.Forms.RadioButton
        Me.rdo部品向き_1 = New System.Windows.Forms.RadioButton
        Me.lbl製品名2 = New System.Windows.Forms.Label
        Me.txt製品名2 = New System.Windows.Forms.TextBox
        Me.lbl設計者 = New System.Windows.Forms.Label
        Me.txt設計者 = New System.Windows.Forms.TextBox
        Me.txt作図者 = New System.Windows.Forms.TextBox
        Me.lbl図面番号 = New System.Windows.Forms.Label
        Me.txt図面番号 = New System.Windows.Forms.TextBox
        Me.lbl相手先名 = New System.Windows.Forms.Label
        Me.lbl自社名1 = New System.Windows.Forms.Label
        Me.lbl自社名2 = New System.Windows.Forms.Label
        Me.chk2段自社名使用 = New System.Windows.Forms.CheckBox
        Me.btn枠部品 = New System.Windows.Forms.Button
        Me.chk2段作図者使用 = New System.Windows.Forms.CheckBox
        Me.chk2段設計者使用 = New System.Windows.Forms.CheckBox
        Me.txt設計者2 = New System.Windows.Forms.TextBox
        Me.txt作図者2 = New System.Windows.Forms.TextBox
        Me.txt検図者2 = New System.Windows.Forms.TextBox
        Me.chk2段検図者使用 = New System.Windows.Forms.CheckBox
        Me.lbl検図者 = New System.Windows.Forms.Label
        Me.txt検図者 = New System.Windows.Forms.TextBox
        Me.btn検索_検図者 = New System.Windows.Forms.Button
        Me.btn検索_作図者 = New System.Windows.Forms.Button
        Me.btn検索_設計者 = New System.Windows.Forms.Button
        Me.cbo相手先名 = New System.Windows.Forms.ComboBox
        Me.cbo自社名1 = New System.Windows.Forms.ComboBox
        Me.cbo自社名2 = New System.Windows.Forms.ComboBox
        Me.dtp作成日付 = New System.Windows.Forms.DateTimePicker
        Me.dtp更新日付 = New System.Windows.Forms.DateTimePicker
        Me.btn相手先検索 = New System.Windows.Forms.Button
        Me.btn自社検索1 = New System.Windows.Forms.Button
        Me.btn自社検索2 = New System.Windows.Forms.Button
        Me.cbo改段行数 = New System.Windows.Forms.ComboBox
        Me.lbl改段行数 = New System.Windows.Forms.Label
        lbl作成日付 = New System.Windows.Forms.Label
        CType(Me.tdbg部品, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp図面向き.SuspendLayout()
        Me.grp部品向き.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl作成日付
        '
        lbl作成日付.AutoSize = True
        lbl作成日付.Location = New System.Drawing.Point(170, 195)
        lbl作成日付.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl作成日付.Name = "lbl作成日付"
        lbl作成日付.Size = New System.Drawing.Size(59, 13)
        lbl作成日付.TabIndex = 345
        lbl作成日付.Text = "作成日付"
        lbl作成日付.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl作図者
        '
        Me.lbl作図者.AutoSize = True
        Me.lbl作図者.Location = New System.Drawing.Point(415, 83)
        Me.lbl作図者.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl作図者.Name = "lbl作図者"
        Me.lbl作図者.Size = New System.Drawing.Size(46, 13)
        Me.lbl作図者.TabIndex = 355
        Me.lbl作図者.Text = "作図者"
        Me.lbl作図者.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn下移動
        '
        Me.btn下移動.Location = New System.Drawing.Point(118, 440)
        Me.btn下移動.Name = "btn下移動"
        Me.btn下移動.Size = New System.Drawing.Size(30, 25)
        Me.btn下移動.TabIndex = 55
        Me.btn下移動.Text = "▼"
        Me.btn下移動.UseVisualStyleBackColor = True
        '
        'btn上移動
        '
        Me.btn上移動.Location = New System.Drawing.Point(80, 440)
        Me.btn上移動.Name = "btn上移動"
        Me.btn上移動.Size = New System.Drawing.Size(30, 25)
        Me.btn上移動.TabIndex = 54
        Me.btn上移動.Text = "▲"
        Me.btn上移動.UseVisualStyleBackColor = True
        '
        'btnコピー
        '
        Me.btnコピー.Location = New System.Drawing.Point(304, 440)
        Me.btnコピー.Name = "btnコピー"
        Me.btnコピー.Size = New System.Drawing.Size(64, 25)
        Me.btnコピー.TabIndex = 57
        Me.btnコピー.Text = "コピー"
        Me.btnコピー.UseVisualStyleBackColor = True
        '
        'chk2段製品名使用
        '
        Me.chk2段製品名使用.Location = New System.Drawing.Point(232, 136)
        Me.chk2段製品名使用.Name = "chk2段製品名使用"
        Me.chk2段製品名使用.Size = New System.Drawing.Size(88, 24)
        Me.chk2段製品名使用.TabIndex = 19
        Me.chk2段製品名使用.Text = "2段製品名"
        '
        'lbl縮尺
        '
        Me.lbl縮尺.AutoSize = True
        Me.lbl縮尺.Location = New System.Drawing.Point(44, 83)
        Me.lbl縮尺.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縮尺.Name = "lbl縮尺"
        Me.lbl縮尺.Size = New System.Drawing.Size(33, 13)
        Me.lbl縮尺.TabIndex = 347
        Me.lbl縮尺.Text = "縮尺"
        Me.lbl縮尺.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt縮尺
        '
        Me.txt縮尺.Location = New System.Drawing.Point(80, 80)
        Me.txt縮尺.Name = "txt縮尺"
        Me.txt縮尺.Size = New System.Drawing.Size(48, 20)
        Me.txt縮尺.TabIndex = 1
        '
        'lbl更新日付
        '
        Me.lbl更新日付.AutoSize = True
        Me.lbl更新日付.Location = New System.Drawing.Point(170, 219)
        Me.lbl更新日付.Name = "lbl更新日付"
        Me.lbl更新日付.Size = New System.Drawing.Size(59, 13)
        Me.lbl更新日付.TabIndex = 346
        Me.lbl更新日付.Text = "更新日付"
        Me.lbl更新日付.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準点1
        '
        Me.cbo基準点1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点1.CausesValidation = False
        Me.cbo基準点1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点1.FormattingEnabled = True
        Me.cbo基準点1.Location = New System.Drawing.Point(80, 56)
        Me.cbo基準点1.MaxDropDownItems = 10
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(84, 21)
        Me.cbo基準点1.TabIndex = 0
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(23, 59)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(54, 13)
        Me.lbl基準点1.TabIndex = 344
        Me.lbl基準点1.Text = "基準点１"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdbg部品
        '
        Me.tdbg部品.CaptionHeight = 16
        Me.tdbg部品.GroupByCaption = "列でグループ化するには、ここに列ヘッダをドラッグします。"
        Me.tdbg部品.Images.Add(CType(resources.GetObject("tdbg部品.Images"), System.Drawing.Image))
        Me.tdbg部品.Location = New System.Drawing.Point(64, 296)
        Me.tdbg部品.Name = "tdbg部品"
        Me.tdbg部品.PreviewInfo.Caption = "印刷プレビューウィンドウ"
        Me.tdbg部品.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbg部品.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.tdbg部品.PreviewInfo.ZoomFactor = 75
        Me.tdbg部品.PrintInfo.PageSettings = CType(resources.GetObject("tdbg部品.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.tdbg部品.RowHeight = 14
        Me.tdbg部品.Size = New System.Drawing.Size(587, 138)
        Me.tdbg部品.TabIndex = 53
        Me.tdbg部品.Text = "C1TrueDBGrid1"
        Me.tdbg部品.PropBag = resources.GetString("tdbg部品.PropBag")
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(224, 480)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 80
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(448, 440)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(64, 25)
        Me.btn削除.TabIndex = 59
        Me.btn削除.Text = "削 除"
        Me.btn削除.UseVisualStyleBackColor = True
        '
        'btn挿入
        '
        Me.btn挿入.Location = New System.Drawing.Point(376, 440)
        Me.btn挿入.Name = "btn挿入"
        Me.btn挿入.Size = New System.Drawing.Size(64, 25)
        Me.btn挿入.TabIndex = 58
        Me.btn挿入.Text = "挿 入"
        Me.btn挿入.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(304, 480)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 81
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(384, 480)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 82
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(464, 480)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 83
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'chk1本あたり数量使用
        '
        Me.chk1本あたり数量使用.Location = New System.Drawing.Point(160, 272)
        Me.chk1本あたり数量使用.Name = "chk1本あたり数量使用"
        Me.chk1本あたり数量使用.Size = New System.Drawing.Size(144, 24)
        Me.chk1本あたり数量使用.TabIndex = 51
        Me.chk1本あたり数量使用.Text = "ロール1本あたり数量"
        '
        'lbl製品名1
        '
        Me.lbl製品名1.AutoSize = True
        Me.lbl製品名1.Location = New System.Drawing.Point(176, 115)
        Me.lbl製品名1.Name = "lbl製品名1"
        Me.lbl製品名1.Size = New System.Drawing.Size(53, 13)
        Me.lbl製品名1.TabIndex = 343
        Me.lbl製品名1.Text = "製品名1"
        Me.lbl製品名1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt製品名1
        '
        Me.txt製品名1.Location = New System.Drawing.Point(232, 112)
        Me.txt製品名1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt製品名1.Name = "txt製品名1"
        Me.txt製品名1.Size = New System.Drawing.Size(152, 20)
        Me.txt製品名1.TabIndex = 18
        '
        'chk部品使用
        '
        Me.chk部品使用.Location = New System.Drawing.Point(96, 272)
        Me.chk部品使用.Name = "chk部品使用"
        Me.chk部品使用.Size = New System.Drawing.Size(56, 24)
        Me.chk部品使用.TabIndex = 50
        Me.chk部品使用.Text = "部品"
        '
        'lbl製作数_単位
        '
        Me.lbl製作数_単位.AutoSize = True
        Me.lbl製作数_単位.Location = New System.Drawing.Point(356, 84)
        Me.lbl製作数_単位.Name = "lbl製作数_単位"
        Me.lbl製作数_単位.Size = New System.Drawing.Size(20, 13)
        Me.lbl製作数_単位.TabIndex = 339
        Me.lbl製作数_単位.Text = "本"
        Me.lbl製作数_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt製作数
        '
        Me.txt製作数.Location = New System.Drawing.Point(304, 80)
        Me.txt製作数.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt製作数.Name = "txt製作数"
        Me.txt製作数.Size = New System.Drawing.Size(48, 20)
        Me.txt製作数.TabIndex = 17
        '
        'chk製作数使用
        '
        Me.chk製作数使用.Location = New System.Drawing.Point(232, 80)
        Me.chk製作数使用.Name = "chk製作数使用"
        Me.chk製作数使用.Size = New System.Drawing.Size(66, 24)
        Me.chk製作数使用.TabIndex = 16
        Me.chk製作数使用.Text = "製作数"
        '
        'chk納入仕様図使用
        '
        Me.chk納入仕様図使用.Location = New System.Drawing.Point(232, 56)
        Me.chk納入仕様図使用.Name = "chk納入仕様図使用"
        Me.chk納入仕様図使用.Size = New System.Drawing.Size(94, 24)
        Me.chk納入仕様図使用.TabIndex = 15
        Me.chk納入仕様図使用.Text = "納入仕様図"
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(279, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 336
        Me.lbl図形名.Text = "図形名"
        Me.lbl図形名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図形名_h
        '
        Me.lbl図形名_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl図形名_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl図形名_h.Location = New System.Drawing.Point(328, 10)
        Me.lbl図形名_h.Name = "lbl図形名_h"
        Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl図形名_h.TabIndex = 335
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(180, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 334
        Me.lbl番号.Text = "番号"
        Me.lbl番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl番号_h
        '
        Me.lbl番号_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl番号_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl番号_h.Location = New System.Drawing.Point(216, 10)
        Me.lbl番号_h.Name = "lbl番号_h"
        Me.lbl番号_h.Size = New System.Drawing.Size(48, 20)
        Me.lbl番号_h.TabIndex = 333
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(721, 1)
        Me.lblTopLine.TabIndex = 332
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
        Me.lblタイトル.TabIndex = 331
        Me.lblタイトル.Text = "図面枠"
        '
        'grp図面向き
        '
        Me.grp図面向き.Controls.Add(Me.rdo図面向き_2)
        Me.grp図面向き.Controls.Add(Me.rdo図面向き_1)
        Me.grp図面向き.Location = New System.Drawing.Point(56, 112)
        Me.grp図面向き.Name = "grp図面向き"
        Me.grp図面向き.Size = New System.Drawing.Size(98, 45)
        Me.grp図面向き.TabIndex = 2
        Me.grp図面向き.TabStop = False
        Me.grp図面向き.Text = "図面向き"
        '
        'rdo図面向き_2
        '
        Me.rdo図面向き_2.AutoSize = True
        Me.rdo図面向き_2.Checked = True
        Me.rdo図面向き_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo図面向き_2.Name = "rdo図面向き_2"
        Me.rdo図面向き_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo図面向き_2.TabIndex = 4
        Me.rdo図面向き_2.TabStop = True
        Me.rdo図面向き_2.Text = "横"
        Me.rdo図面向き_2.UseVisualStyleBackColor = True
        '
        'rdo図面向き_1
        '
        Me.rdo図面向き_1.AutoSize = True
        Me.rdo図面向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo図面向き_1.Name = "rdo図面向き_1"
        Me.rdo図面向き_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo図面向き_1.TabIndex = 3
        Me.rdo図面向き_1.Text = "縦"
        Me.rdo図面向き_1.UseVisualStyleBackColor = True
        '
        'grp部品向き
        '
        Me.grp部品向き.Controls.Add(Me.rdo部品向き_2)
        Me.grp部品向き.Controls.Add(Me.rdo部品向き_1)
        Me.grp部品向き.Location = New System.Drawing.Point(64, 168)
        Me.grp部品向き.Name = "grp部品向き"
        Me.grp部品向き.Size = New System.Drawing.Size(80, 69)
        Me.grp部品向き.TabIndex = 5
        Me.grp部品向き.TabStop = False
        Me.grp部品向き.Text = "部品向き"
        '
        'rdo部品向き_2
        '
        Me.rdo部品向き_2.AutoSize = True
        Me.rdo部品向き_2.Checked = True
        Me.rdo部品向き_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo部品向き_2.Name = "rdo部品向き_2"
        Me.rdo部品向き_2.Size = New System.Drawing.Size(64, 17)
        Me.rdo部品向き_2.TabIndex = 7
        Me.rdo部品向き_2.TabStop = True
        Me.rdo部品向き_2.Text = "横並び"
        Me.rdo部品向き_2.UseVisualStyleBackColor = True
        '
        'rdo部品向き_1
        '
        Me.rdo部品向き_1.AutoSize = True
        Me.rdo部品向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo部品向き_1.Name = "rdo部品向き_1"
        Me.rdo部品向き_1.Size = New System.Drawing.Size(64, 17)
        Me.rdo部品向き_1.TabIndex = 6
        Me.rdo部品向き_1.Text = "縦並び"
        '
        'lbl製品名2
        '
        Me.lbl製品名2.AutoSize = True
        Me.lbl製品名2.Location = New System.Drawing.Point(184, 163)
        Me.lbl製品名2.Name = "lbl製品名2"
        Me.lbl製品名2.Size = New System.Drawing.Size(53, 13)
        Me.lbl製品名2.TabIndex = 352
        Me.lbl製品名2.Text = "製品名2"
        Me.lbl製品名2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt製品名2
        '
        Me.txt製品名2.Location = New System.Drawing.Point(240, 160)
        Me.txt製品名2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt製品名2.Name = "txt製品名2"
        Me.txt製品名2.Size = New System.Drawing.Size(152, 20)
        Me.txt製品名2.TabIndex = 20
        '
        'lbl設計者
        '
        Me.lbl設計者.AutoSize = True
        Me.lbl設計者.Location = New System.Drawing.Point(415, 107)
        Me.lbl設計者.Name = "lbl設計者"
        Me.lbl設計者.Size = New System.Drawing.Size(46, 13)
        Me.lbl設計者.TabIndex = 356
        Me.lbl設計者.Text = "設計者"
        Me.lbl設計者.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt設計者
        '
        Me.txt設計者.Location = New System.Drawing.Point(464, 104)
        Me.txt設計者.Name = "txt設計者"
        Me.txt設計者.Size = New System.Drawing.Size(56, 20)
        Me.txt設計者.TabIndex = 38
        '
        'txt作図者
        '
        Me.txt作図者.Location = New System.Drawing.Point(464, 80)
        Me.txt作図者.Name = "txt作図者"
        Me.txt作図者.Size = New System.Drawing.Size(56, 20)
        Me.txt作図者.TabIndex = 34
        '
        'lbl図面番号
        '
        Me.lbl図面番号.AutoSize = True
        Me.lbl図面番号.Location = New System.Drawing.Point(402, 139)
        Me.lbl図面番号.Name = "lbl図面番号"
        Me.lbl図面番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl図面番号.TabIndex = 358
        Me.lbl図面番号.Text = "図面番号"
        Me.lbl図面番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図面番号
        '
        Me.txt図面番号.Location = New System.Drawing.Point(464, 136)
        Me.txt図面番号.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt図面番号.Name = "txt図面番号"
        Me.txt図面番号.Size = New System.Drawing.Size(152, 20)
        Me.txt図面番号.TabIndex = 42
        '
        'lbl相手先名
        '
        Me.lbl相手先名.AutoSize = True
        Me.lbl相手先名.Location = New System.Drawing.Point(402, 171)
        Me.lbl相手先名.Name = "lbl相手先名"
        Me.lbl相手先名.Size = New System.Drawing.Size(59, 13)
        Me.lbl相手先名.TabIndex = 360
        Me.lbl相手先名.Text = "相手先名"
        Me.lbl相手先名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl自社名1
        '
        Me.lbl自社名1.AutoSize = True
        Me.lbl自社名1.Location = New System.Drawing.Point(408, 195)
        Me.lbl自社名1.Name = "lbl自社名1"
        Me.lbl自社名1.Size = New System.Drawing.Size(53, 13)
        Me.lbl自社名1.TabIndex = 362
        Me.lbl自社名1.Text = "自社名1"
        Me.lbl自社名1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl自社名2
        '
        Me.lbl自社名2.AutoSize = True
        Me.lbl自社名2.Location = New System.Drawing.Point(416, 243)
        Me.lbl自社名2.Name = "lbl自社名2"
        Me.lbl自社名2.Size = New System.Drawing.Size(53, 13)
        Me.lbl自社名2.TabIndex = 365
        Me.lbl自社名2.Text = "自社名2"
        Me.lbl自社名2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk2段自社名使用
        '
        Me.chk2段自社名使用.Location = New System.Drawing.Point(464, 216)
        Me.chk2段自社名使用.Name = "chk2段自社名使用"
        Me.chk2段自社名使用.Size = New System.Drawing.Size(88, 24)
        Me.chk2段自社名使用.TabIndex = 47
        Me.chk2段自社名使用.Text = "2段自社名"
        '
        'btn枠部品
        '
        Me.btn枠部品.Location = New System.Drawing.Point(208, 440)
        Me.btn枠部品.Name = "btn枠部品"
        Me.btn枠部品.Size = New System.Drawing.Size(64, 25)
        Me.btn枠部品.TabIndex = 56
        Me.btn枠部品.Text = "枠部品"
        Me.btn枠部品.UseVisualStyleBackColor = True
        '
        'chk2段作図者使用
        '
        Me.chk2段作図者使用.Location = New System.Drawing.Point(528, 80)
        Me.chk2段作図者使用.Name = "chk2段作図者使用"
        Me.chk2段作図者使用.Size = New System.Drawing.Size(48, 24)
        Me.chk2段作図者使用.TabIndex = 35
        Me.chk2段作図者使用.Text = "2段"
        '
        'chk2段設計者使用
        '
        Me.chk2段設計者使用.Location = New System.Drawing.Point(528, 104)
        Me.chk2段設計者使用.Name = "chk2段設計者使用"
        Me.chk2段設計者使用.Size = New System.Drawing.Size(48, 24)
        Me.chk2段設計者使用.TabIndex = 39
        Me.chk2段設計者使用.Text = "2段"
        '
        'txt設計者2
        '
        Me.txt設計者2.Location = New System.Drawing.Point(576, 104)
        Me.txt設計者2.Name = "txt設計者2"
        Me.txt設計者2.Size = New System.Drawing.Size(48, 20)
        Me.txt設計者2.TabIndex = 40
        '
        'txt作図者2
        '
        Me.txt作図者2.Location = New System.Drawing.Point(576, 80)
        Me.txt作図者2.Name = "txt作図者2"
        Me.txt作図者2.Size = New System.Drawing.Size(48, 20)
        Me.txt作図者2.TabIndex = 36
        '
        'txt検図者2
        '
        Me.txt検図者2.Location = New System.Drawing.Point(576, 56)
        Me.txt検図者2.Name = "txt検図者2"
        Me.txt検図者2.Size = New System.Drawing.Size(48, 20)
        Me.txt検図者2.TabIndex = 32
        '
        'chk2段検図者使用
        '
        Me.chk2段検図者使用.Location = New System.Drawing.Point(528, 56)
        Me.chk2段検図者使用.Name = "chk2段検図者使用"
        Me.chk2段検図者使用.Size = New System.Drawing.Size(56, 24)
        Me.chk2段検図者使用.TabIndex = 31
        Me.chk2段検図者使用.Text = "2段"
        '
        'lbl検図者
        '
        Me.lbl検図者.Location = New System.Drawing.Point(415, 59)
        Me.lbl検図者.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl検図者.Name = "lbl検図者"
        Me.lbl検図者.Size = New System.Drawing.Size(46, 13)
        Me.lbl検図者.TabIndex = 392
        Me.lbl検図者.Text = "検図者"
        Me.lbl検図者.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt検図者
        '
        Me.txt検図者.Location = New System.Drawing.Point(464, 56)
        Me.txt検図者.Name = "txt検図者"
        Me.txt検図者.Size = New System.Drawing.Size(56, 20)
        Me.txt検図者.TabIndex = 30
        '
        'btn検索_検図者
        '
        Me.btn検索_検図者.Location = New System.Drawing.Point(626, 54)
        Me.btn検索_検図者.Name = "btn検索_検図者"
        Me.btn検索_検図者.Size = New System.Drawing.Size(43, 23)
        Me.btn検索_検図者.TabIndex = 33
        Me.btn検索_検図者.Text = "検索"
        Me.btn検索_検図者.UseVisualStyleBackColor = True
        '
        'btn検索_作図者
        '
        Me.btn検索_作図者.Location = New System.Drawing.Point(626, 78)
        Me.btn検索_作図者.Name = "btn検索_作図者"
        Me.btn検索_作図者.Size = New System.Drawing.Size(43, 23)
        Me.btn検索_作図者.TabIndex = 37
        Me.btn検索_作図者.Text = "検索"
        Me.btn検索_作図者.UseVisualStyleBackColor = True
        '
        'btn検索_設計者
        '
        Me.btn検索_設計者.Location = New System.Drawing.Point(626, 102)
        Me.btn検索_設計者.Name = "btn検索_設計者"
        Me.btn検索_設計者.Size = New System.Drawing.Size(43, 23)
        Me.btn検索_設計者.TabIndex = 41
        Me.btn検索_設計者.Text = "検索"
        Me.btn検索_設計者.UseVisualStyleBackColor = True
        '
        'cbo相手先名
        '
        Me.cbo相手先名.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo相手先名.CausesValidation = False
        Me.cbo相手先名.FormattingEnabled = True
        Me.cbo相手先名.Location = New System.Drawing.Point(464, 168)
        Me.cbo相手先名.MaxDropDownItems = 20
        Me.cbo相手先名.Name = "cbo相手先名"
        Me.cbo相手先名.Size = New System.Drawing.Size(184, 21)
        Me.cbo相手先名.TabIndex = 43
        '
        'cbo自社名1
        '
        Me.cbo自社名1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo自社名1.CausesValidation = False
        Me.cbo自社名1.FormattingEnabled = True
        Me.cbo自社名1.Location = New System.Drawing.Point(464, 192)
        Me.cbo自社名1.MaxDropDownItems = 20
        Me.cbo自社名1.Name = "cbo自社名1"
        Me.cbo自社名1.Size = New System.Drawing.Size(184, 21)
        Me.cbo自社名1.TabIndex = 45
        '
        'cbo自社名2
        '
        Me.cbo自社名2.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo自社名2.CausesValidation = False
        Me.cbo自社名2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo自社名2.FormattingEnabled = True
        Me.cbo自社名2.Location = New System.Drawing.Point(472, 240)
        Me.cbo自社名2.MaxDropDownItems = 20
        Me.cbo自社名2.Name = "cbo自社名2"
        Me.cbo自社名2.Size = New System.Drawing.Size(184, 21)
        Me.cbo自社名2.TabIndex = 48
        '
        'dtp作成日付
        '
        Me.dtp作成日付.CustomFormat = ""
        Me.dtp作成日付.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp作成日付.Location = New System.Drawing.Point(232, 192)
        Me.dtp作成日付.Name = "dtp作成日付"
        Me.dtp作成日付.ShowCheckBox = True
        Me.dtp作成日付.Size = New System.Drawing.Size(112, 20)
        Me.dtp作成日付.TabIndex = 21
        '
        'dtp更新日付
        '
        Me.dtp更新日付.CustomFormat = ""
        Me.dtp更新日付.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp更新日付.Location = New System.Drawing.Point(232, 216)
        Me.dtp更新日付.Name = "dtp更新日付"
        Me.dtp更新日付.ShowCheckBox = True
        Me.dtp更新日付.Size = New System.Drawing.Size(112, 20)
        Me.dtp更新日付.TabIndex = 22
        '
        'btn相手先検索
        '
        Me.btn相手先検索.Location = New System.Drawing.Point(648, 167)
        Me.btn相手先検索.Name = "btn相手先検索"
        Me.btn相手先検索.Size = New System.Drawing.Size(43, 23)
        Me.btn相手先検索.TabIndex = 44
        Me.btn相手先検索.Text = "検索"
        Me.btn相手先検索.UseVisualStyleBackColor = True
        '
        'btn自社検索1
        '
        Me.btn自社検索1.Location = New System.Drawing.Point(648, 191)
        Me.btn自社検索1.Name = "btn自社検索1"
        Me.btn自社検索1.Size = New System.Drawing.Size(43, 23)
        Me.btn自社検索1.TabIndex = 46
        Me.btn自社検索1.Text = "検索"
        Me.btn自社検索1.UseVisualStyleBackColor = True
        '
        'btn自社検索2
        '
        Me.btn自社検索2.Location = New System.Drawing.Point(656, 239)
        Me.btn自社検索2.Name = "btn自社検索2"
        Me.btn自社検索2.Size = New System.Drawing.Size(43, 23)
        Me.btn自社検索2.TabIndex = 49
        Me.btn自社検索2.Text = "検索"
        Me.btn自社検索2.UseVisualStyleBackColor = True
        '
        'cbo改段行数
        '
        Me.cbo改段行数.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo改段行数.CausesValidation = False
        Me.cbo改段行数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo改段行数.FormattingEnabled = True
        Me.cbo改段行数.Location = New System.Drawing.Point(368, 272)
        Me.cbo改段行数.Name = "cbo改段行数"
        Me.cbo改段行数.Size = New System.Drawing.Size(56, 21)
        Me.cbo改段行数.TabIndex = 52
        '
        'lbl改段行数
        '
        Me.lbl改段行数.AutoSize = True
        Me.lbl改段行数.Location = New System.Drawing.Point(306, 275)
        Me.lbl改段行数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl改段行数.Name = "lbl改段行数"
        Me.lbl改段行数.Size = New System.Drawing.Size(59, 13)
        Me.lbl改段行数.TabIndex = 394
        Me.lbl改段行数.Text = "改段行数"
        Me.lbl改段行数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm図面枠
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(721, 521)
        Me.Controls.Add(Me.cbo改段行数)
        Me.Controls.Add(Me.lbl改段行数)
        Me.Controls.Add(Me.btn自社検索2)
        Me.Controls.Add(Me.btn自社検索1)
        Me.Controls.Add(Me.btn相手先検索)
        Me.Controls.Add(Me.dtp更新日付)
        Me.Controls.Add(Me.dtp作成日付)
        Me.Controls.Add(Me.cbo自社名2)
        Me.Controls.Add(Me.cbo自社名1)
        Me.Controls.Add(Me.cbo相手先名)
        Me.Controls.Add(Me.btn検索_設計者)
        Me.Controls.Add(Me.btn検索_作図者)
        Me.Controls.Add(Me.btn検索_検図者)
        Me.Controls.Add(Me.txt検図者2)
        Me.Controls.Add(Me.chk2段検図者使用)
        Me.Controls.Add(Me.lbl検図者)
        Me.Controls.Add(Me.txt検図者)
        Me.Controls.Add(Me.txt設計者2)
        Me.Controls.Add(Me.txt作図者2)
        Me.Controls.Add(Me.chk2段設計者使用)
        Me.Controls.Add(Me.chk2段作図者使用)
        Me.Controls.Add(Me.btn枠部品)
        Me.Controls.Add(Me.lbl自社名2)
        Me.Controls.Add(Me.chk2段自社名使用)
        Me.Controls.Add(Me.lbl自社名1)
        Me.Controls.Add(Me.lbl相手先名)
        Me.Controls.Add(Me.lbl図面番号)
        Me.Controls.Add(Me.txt図面番号)
        Me.Controls.Add(Me.lbl設計者)
        Me.Controls.Add(Me.txt設計者)
        Me.Controls.Add(Me.lbl作図者)
        Me.Controls.Add(Me.txt作図者)
        Me.Controls.Add(Me.lbl製品名2)
        Me.Controls.Add(Me.txt製品名2)
        Me.Controls.Add(Me.grp部品向き)
        Me.Controls.Add(Me.grp図面向き)
        Me.Controls.Add(Me.btn下移動)
        Me.Controls.Add(Me.btn上移動)
        Me.Controls.Add(Me.btnコピー)
        Me.Controls.Add(Me.chk2段製品名使用)
        Me.Controls.Add(Me.lbl縮尺)
        Me.Controls.Add(Me.txt縮尺)
        Me.Controls.Add(Me.lbl更新日付)
        Me.Controls.Add(lbl作成日付)
        Me.Controls.Add(Me.cbo基準点1)
        Me.Controls.Add(Me.lbl基準点1)
        Me.Controls.Add(Me.tdbg部品)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.btn挿入)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.chk1本あたり数量使用)
        Me.Controls.Add(Me.lbl製品名1)
        Me.Controls.Add(Me.txt製品名1)
        Me.Controls.Add(Me.chk部品使用)
        Me.Controls.Add(Me.lbl製作数_単位)
        Me.Controls.Add(Me.txt製作数)
        Me.Controls.Add(Me.chk製作数使用)
        Me.Controls.Add(Me.chk納入仕様図使用)
        Me.Controls.Add(Me.lbl図形名)
        Me.Controls.Add(Me.lbl図形名_h)
        Me.Controls.Add(Me.lbl番号)
        Me.Controls.Add(Me.lbl番号_h)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm図面枠"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        CType(Me.tdbg部品, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp図面向き.ResumeLayout(False)
        Me.grp図面向き.PerformLayout()
        Me.grp部品向き.ResumeLayout(False)
        Me.grp部品向き.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn下移動 As System.Windows.Forms.Button
    Friend WithEvents btn上移動 As System.Windows.Forms.Button
    Friend WithEvents btnコピー As System.Windows.Forms.Button
    Friend WithEvents chk2段製品名使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl縮尺 As System.Windows.Forms.Label
    Friend WithEvents txt縮尺 As System.Windows.Forms.TextBox
    Friend WithEvents lbl更新日付 As System.Windows.Forms.Label
    Friend WithEvents cbo基準点1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl基準点1 As System.Windows.Forms.Label
    Friend WithEvents tdbg部品 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents btn挿入 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents chk1本あたり数量使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl製品名1 As System.Windows.Forms.Label
    Friend WithEvents txt製品名1 As System.Windows.Forms.TextBox
    Friend WithEvents chk部品使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl製作数_単位 As System.Windows.Forms.Label
    Friend WithEvents txt製作数 As System.Windows.Forms.TextBox
    Friend WithEvents chk製作数使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk納入仕様図使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents grp図面向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo図面向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo図面向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp部品向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo部品向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo部品向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl製品名2 As System.Windows.Forms.Label
    Friend WithEvents txt製品名2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl設計者 As System.Windows.Forms.Label
    Friend WithEvents txt設計者 As System.Windows.Forms.TextBox
    Friend WithEvents txt作図者 As System.Windows.Forms.TextBox
    Friend WithEvents lbl図面番号 As System.Windows.Forms.Label
    Friend WithEvents txt図面番号 As System.Windows.Forms.TextBox
    Friend WithEvents lbl相手先名 As System.Windows.Forms.Label
    Friend WithEvents lbl自社名1 As System.Windows.Forms.Label
    Friend WithEvents lbl自社名2 As System.Windows.Forms.Label
    Friend WithEvents chk2段自社名使用 As System.Windows.Forms.CheckBox
    Friend WithEvents btn枠部品 As System.Windows.Forms.Button
    Friend WithEvents chk2段作図者使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2段設計者使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt設計者2 As System.Windows.Forms.TextBox
    Friend WithEvents txt作図者2 As System.Windows.Forms.TextBox
    Friend WithEvents txt検図者2 As System.Windows.Forms.TextBox
    Friend WithEvents chk2段検図者使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt検図者 As System.Windows.Forms.TextBox
    Friend WithEvents btn検索_検図者 As System.Windows.Forms.Button
    Friend WithEvents btn検索_作図者 As System.Windows.Forms.Button
    Friend WithEvents btn検索_設計者 As System.Windows.Forms.Button
    Friend WithEvents cbo相手先名 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo自社名1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo自社名2 As System.Windows.Forms.ComboBox
    Friend WithEvents dtp作成日付 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp更新日付 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl作図者 As System.Windows.Forms.Label
    Friend WithEvents lbl検図者 As System.Windows.Forms.Label
    Friend WithEvents btn相手先検索 As System.Windows.Forms.Button
    Friend WithEvents btn自社検索1 As System.Windows.Forms.Button
    Friend WithEvents btn自社検索2 As System.Windows.Forms.Button
    Friend WithEvents cbo改段行数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl改段行数 As System.Windows.Forms.Label
End Class
