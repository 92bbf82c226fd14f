<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm全体オプション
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm全体オプション))
        Me.cboCADバージョン = New System.Windows.Forms.ComboBox
        Me.lblCADバージョン = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.lbl写真 = New System.Windows.Forms.Label
        Me.cbo写真 = New System.Windows.Forms.ComboBox
        Me.txt図形線レイヤー名 = New System.Windows.Forms.TextBox
        Me.lbl指定待ち時間 = New System.Windows.Forms.Label
        Me.txt指定待ち時間 = New System.Windows.Forms.TextBox
        Me.chkレイヤーチェック = New System.Windows.Forms.CheckBox
        Me.chk既存レイヤー使用 = New System.Windows.Forms.CheckBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.txt線種尺度_図形線 = New System.Windows.Forms.TextBox
        Me.lblレイヤー名 = New System.Windows.Forms.Label
        Me.lbl線種尺度 = New System.Windows.Forms.Label
        Me.txt線種尺度_基準線 = New System.Windows.Forms.TextBox
        Me.lbl基準線レイヤー名 = New System.Windows.Forms.Label
        Me.txt基準線レイヤー名 = New System.Windows.Forms.TextBox
        Me.txt線種尺度_短縮線 = New System.Windows.Forms.TextBox
        Me.lbl短縮線レイヤー名 = New System.Windows.Forms.Label
        Me.txt短縮線レイヤー名 = New System.Windows.Forms.TextBox
        Me.txt線種尺度_図面内部線 = New System.Windows.Forms.TextBox
        Me.lbl図面内部線レイヤー = New System.Windows.Forms.Label
        Me.txt図面内部線レイヤー名 = New System.Windows.Forms.TextBox
        Me.txt線種尺度_寸法線 = New System.Windows.Forms.TextBox
        Me.lbl寸法線レイヤー名 = New System.Windows.Forms.Label
        Me.txt寸法線レイヤー名 = New System.Windows.Forms.TextBox
        Me.lblファイル = New System.Windows.Forms.Label
        Me.txtパス = New System.Windows.Forms.TextBox
        Me.chk既存文字スタイル使用 = New System.Windows.Forms.CheckBox
        Me.lblフォント = New System.Windows.Forms.Label
        Me.cboフォント = New System.Windows.Forms.ComboBox
        Me.lblフォント名 = New System.Windows.Forms.Label
        Me.lblスタイル名 = New System.Windows.Forms.Label
        Me.lblバルーン = New System.Windows.Forms.Label
        Me.txtスタイル名_バルーン = New System.Windows.Forms.TextBox
        Me.cboフォント名_バルーン = New System.Windows.Forms.ComboBox
        Me.cboフォント名_文字 = New System.Windows.Forms.ComboBox
        Me.lbl文字 = New System.Windows.Forms.Label
        Me.txtスタイル名_文字 = New System.Windows.Forms.TextBox
        Me.cboフォント名_寸法 = New System.Windows.Forms.ComboBox
        Me.lbl寸法 = New System.Windows.Forms.Label
        Me.txtスタイル名_寸法 = New System.Windows.Forms.TextBox
        Me.cboフォント名_仕上記号 = New System.Windows.Forms.ComboBox
        Me.lbl仕上記号 = New System.Windows.Forms.Label
        Me.txtスタイル名_仕上記号 = New System.Windows.Forms.TextBox
        Me.cboフォント名_注記 = New System.Windows.Forms.ComboBox
        Me.lbl注記 = New System.Windows.Forms.Label
        Me.txtスタイル名_注記 = New System.Windows.Forms.TextBox
        Me.cboフォント名_図面枠 = New System.Windows.Forms.ComboBox
        Me.lbl図面枠 = New System.Windows.Forms.Label
        Me.txtスタイル名_図面枠 = New System.Windows.Forms.TextBox
        Me.lbl項目タイトル = New System.Windows.Forms.Label
        Me.lbl反応待ち時間 = New System.Windows.Forms.Label
        Me.txt反応待ち時間 = New System.Windows.Forms.TextBox
        Me.btn参照 = New System.Windows.Forms.Button
        Me.lbl図形線レイヤー名 = New System.Windows.Forms.Label
        Me.cboフォント名_引出線 = New System.Windows.Forms.ComboBox
        Me.lbl引出線 = New System.Windows.Forms.Label
        Me.txtスタイル名_引出線 = New System.Windows.Forms.TextBox
        Me.cboフォント名_面取り寸法 = New System.Windows.Forms.ComboBox
        Me.lbl面取り寸法 = New System.Windows.Forms.Label
        Me.txtスタイル名_面取り寸法 = New System.Windows.Forms.TextBox
        Me.lbl処理待ち時間 = New System.Windows.Forms.Label
        Me.txt処理待ち時間 = New System.Windows.Forms.TextBox
        Me.chkフォント文字幅計測 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cboCADバージョン
        '
        Me.cboCADバージョン.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cboCADバージョン.CausesValidation = False
        Me.cboCADバージョン.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCADバージョン.FormattingEnabled = True
        Me.cboCADバージョン.Location = New System.Drawing.Point(112, 48)
        Me.cboCADバージョン.Name = "cboCADバージョン"
        Me.cboCADバージョン.Size = New System.Drawing.Size(95, 21)
        Me.cboCADバージョン.TabIndex = 0
        '
        'lblCADバージョン
        '
        Me.lblCADバージョン.AutoSize = True
        Me.lblCADバージョン.Location = New System.Drawing.Point(19, 51)
        Me.lblCADバージョン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblCADバージョン.Name = "lblCADバージョン"
        Me.lblCADバージョン.Size = New System.Drawing.Size(90, 13)
        Me.lblCADバージョン.TabIndex = 37
        Me.lblCADバージョン.Text = "CADバージョン"
        Me.lblCADバージョン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(280, 432)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 45
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'lbl写真
        '
        Me.lbl写真.AutoSize = True
        Me.lbl写真.Location = New System.Drawing.Point(76, 283)
        Me.lbl写真.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl写真.Name = "lbl写真"
        Me.lbl写真.Size = New System.Drawing.Size(33, 13)
        Me.lbl写真.TabIndex = 25
        Me.lbl写真.Text = "写真"
        Me.lbl写真.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo写真
        '
        Me.cbo写真.CausesValidation = False
        Me.cbo写真.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo写真.FormattingEnabled = True
        Me.cbo写真.Location = New System.Drawing.Point(112, 280)
        Me.cbo写真.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.cbo写真.MaxDropDownItems = 20
        Me.cbo写真.Name = "cbo写真"
        Me.cbo写真.Size = New System.Drawing.Size(113, 21)
        Me.cbo写真.TabIndex = 13
        '
        'txt図形線レイヤー名
        '
        Me.txt図形線レイヤー名.Location = New System.Drawing.Point(112, 128)
        Me.txt図形線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt図形線レイヤー名.Name = "txt図形線レイヤー名"
        Me.txt図形線レイヤー名.Size = New System.Drawing.Size(104, 20)
        Me.txt図形線レイヤー名.TabIndex = 2
        '
        'lbl指定待ち時間
        '
        Me.lbl指定待ち時間.AutoSize = True
        Me.lbl指定待ち時間.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl指定待ち時間.Location = New System.Drawing.Point(307, 347)
        Me.lbl指定待ち時間.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl指定待ち時間.Name = "lbl指定待ち時間"
        Me.lbl指定待ち時間.Size = New System.Drawing.Size(58, 13)
        Me.lbl指定待ち時間.TabIndex = 34
        Me.lbl指定待ち時間.Text = "指定待ち"
        Me.lbl指定待ち時間.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt指定待ち時間
        '
        Me.txt指定待ち時間.Location = New System.Drawing.Point(368, 344)
        Me.txt指定待ち時間.Name = "txt指定待ち時間"
        Me.txt指定待ち時間.Size = New System.Drawing.Size(65, 20)
        Me.txt指定待ち時間.TabIndex = 39
        '
        'chkレイヤーチェック
        '
        Me.chkレイヤーチェック.Location = New System.Drawing.Point(112, 248)
        Me.chkレイヤーチェック.Name = "chkレイヤーチェック"
        Me.chkレイヤーチェック.Size = New System.Drawing.Size(122, 24)
        Me.chkレイヤーチェック.TabIndex = 12
        Me.chkレイヤーチェック.Text = "レイヤーチェック"
        '
        'chk既存レイヤー使用
        '
        Me.chk既存レイヤー使用.Location = New System.Drawing.Point(112, 80)
        Me.chk既存レイヤー使用.Name = "chk既存レイヤー使用"
        Me.chk既存レイヤー使用.Size = New System.Drawing.Size(159, 24)
        Me.chk既存レイヤー使用.TabIndex = 1
        Me.chk既存レイヤー使用.Text = "既存のレイヤーを使用"
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(134, 19)
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "全体オプション"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(360, 432)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 46
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'txt線種尺度_図形線
        '
        Me.txt線種尺度_図形線.Location = New System.Drawing.Point(220, 128)
        Me.txt線種尺度_図形線.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.txt線種尺度_図形線.Name = "txt線種尺度_図形線"
        Me.txt線種尺度_図形線.Size = New System.Drawing.Size(58, 20)
        Me.txt線種尺度_図形線.TabIndex = 3
        '
        'lblレイヤー名
        '
        Me.lblレイヤー名.AutoSize = True
        Me.lblレイヤー名.Location = New System.Drawing.Point(112, 112)
        Me.lblレイヤー名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblレイヤー名.Name = "lblレイヤー名"
        Me.lblレイヤー名.Size = New System.Drawing.Size(66, 13)
        Me.lblレイヤー名.TabIndex = 39
        Me.lblレイヤー名.Text = "レイヤー名"
        Me.lblレイヤー名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl線種尺度
        '
        Me.lbl線種尺度.AutoSize = True
        Me.lbl線種尺度.Location = New System.Drawing.Point(220, 112)
        Me.lbl線種尺度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl線種尺度.Name = "lbl線種尺度"
        Me.lbl線種尺度.Size = New System.Drawing.Size(59, 13)
        Me.lbl線種尺度.TabIndex = 40
        Me.lbl線種尺度.Text = "線種尺度"
        Me.lbl線種尺度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt線種尺度_基準線
        '
        Me.txt線種尺度_基準線.Location = New System.Drawing.Point(220, 152)
        Me.txt線種尺度_基準線.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.txt線種尺度_基準線.Name = "txt線種尺度_基準線"
        Me.txt線種尺度_基準線.Size = New System.Drawing.Size(58, 20)
        Me.txt線種尺度_基準線.TabIndex = 5
        '
        'lbl基準線レイヤー名
        '
        Me.lbl基準線レイヤー名.AutoSize = True
        Me.lbl基準線レイヤー名.Location = New System.Drawing.Point(63, 155)
        Me.lbl基準線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準線レイヤー名.Name = "lbl基準線レイヤー名"
        Me.lbl基準線レイヤー名.Size = New System.Drawing.Size(46, 13)
        Me.lbl基準線レイヤー名.TabIndex = 42
        Me.lbl基準線レイヤー名.Text = "基準線"
        Me.lbl基準線レイヤー名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt基準線レイヤー名
        '
        Me.txt基準線レイヤー名.Location = New System.Drawing.Point(112, 152)
        Me.txt基準線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt基準線レイヤー名.Name = "txt基準線レイヤー名"
        Me.txt基準線レイヤー名.Size = New System.Drawing.Size(104, 20)
        Me.txt基準線レイヤー名.TabIndex = 4
        '
        'txt線種尺度_短縮線
        '
        Me.txt線種尺度_短縮線.Location = New System.Drawing.Point(220, 176)
        Me.txt線種尺度_短縮線.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.txt線種尺度_短縮線.Name = "txt線種尺度_短縮線"
        Me.txt線種尺度_短縮線.Size = New System.Drawing.Size(58, 20)
        Me.txt線種尺度_短縮線.TabIndex = 7
        '
        'lbl短縮線レイヤー名
        '
        Me.lbl短縮線レイヤー名.AutoSize = True
        Me.lbl短縮線レイヤー名.Location = New System.Drawing.Point(63, 179)
        Me.lbl短縮線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl短縮線レイヤー名.Name = "lbl短縮線レイヤー名"
        Me.lbl短縮線レイヤー名.Size = New System.Drawing.Size(46, 13)
        Me.lbl短縮線レイヤー名.TabIndex = 45
        Me.lbl短縮線レイヤー名.Text = "短縮線"
        Me.lbl短縮線レイヤー名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt短縮線レイヤー名
        '
        Me.txt短縮線レイヤー名.Location = New System.Drawing.Point(112, 176)
        Me.txt短縮線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt短縮線レイヤー名.Name = "txt短縮線レイヤー名"
        Me.txt短縮線レイヤー名.Size = New System.Drawing.Size(104, 20)
        Me.txt短縮線レイヤー名.TabIndex = 6
        '
        'txt線種尺度_図面内部線
        '
        Me.txt線種尺度_図面内部線.Location = New System.Drawing.Point(220, 200)
        Me.txt線種尺度_図面内部線.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.txt線種尺度_図面内部線.Name = "txt線種尺度_図面内部線"
        Me.txt線種尺度_図面内部線.Size = New System.Drawing.Size(58, 20)
        Me.txt線種尺度_図面内部線.TabIndex = 9
        '
        'lbl図面内部線レイヤー
        '
        Me.lbl図面内部線レイヤー.AutoSize = True
        Me.lbl図面内部線レイヤー.Location = New System.Drawing.Point(37, 203)
        Me.lbl図面内部線レイヤー.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図面内部線レイヤー.Name = "lbl図面内部線レイヤー"
        Me.lbl図面内部線レイヤー.Size = New System.Drawing.Size(72, 13)
        Me.lbl図面内部線レイヤー.TabIndex = 48
        Me.lbl図面内部線レイヤー.Text = "図面内部線"
        Me.lbl図面内部線レイヤー.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図面内部線レイヤー名
        '
        Me.txt図面内部線レイヤー名.Location = New System.Drawing.Point(112, 200)
        Me.txt図面内部線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt図面内部線レイヤー名.Name = "txt図面内部線レイヤー名"
        Me.txt図面内部線レイヤー名.Size = New System.Drawing.Size(104, 20)
        Me.txt図面内部線レイヤー名.TabIndex = 8
        '
        'txt線種尺度_寸法線
        '
        Me.txt線種尺度_寸法線.Location = New System.Drawing.Point(220, 224)
        Me.txt線種尺度_寸法線.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.txt線種尺度_寸法線.Name = "txt線種尺度_寸法線"
        Me.txt線種尺度_寸法線.Size = New System.Drawing.Size(58, 20)
        Me.txt線種尺度_寸法線.TabIndex = 11
        '
        'lbl寸法線レイヤー名
        '
        Me.lbl寸法線レイヤー名.AutoSize = True
        Me.lbl寸法線レイヤー名.Location = New System.Drawing.Point(63, 227)
        Me.lbl寸法線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法線レイヤー名.Name = "lbl寸法線レイヤー名"
        Me.lbl寸法線レイヤー名.Size = New System.Drawing.Size(46, 13)
        Me.lbl寸法線レイヤー名.TabIndex = 51
        Me.lbl寸法線レイヤー名.Text = "寸法線"
        Me.lbl寸法線レイヤー名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt寸法線レイヤー名
        '
        Me.txt寸法線レイヤー名.Location = New System.Drawing.Point(112, 224)
        Me.txt寸法線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt寸法線レイヤー名.Name = "txt寸法線レイヤー名"
        Me.txt寸法線レイヤー名.Size = New System.Drawing.Size(104, 20)
        Me.txt寸法線レイヤー名.TabIndex = 10
        '
        'lblファイル
        '
        Me.lblファイル.AutoSize = True
        Me.lblファイル.Location = New System.Drawing.Point(59, 307)
        Me.lblファイル.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblファイル.Name = "lblファイル"
        Me.lblファイル.Size = New System.Drawing.Size(50, 13)
        Me.lblファイル.TabIndex = 54
        Me.lblファイル.Text = "ファイル"
        Me.lblファイル.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtパス
        '
        Me.txtパス.Location = New System.Drawing.Point(112, 304)
        Me.txtパス.Name = "txtパス"
        Me.txtパス.Size = New System.Drawing.Size(132, 20)
        Me.txtパス.TabIndex = 14
        '
        'chk既存文字スタイル使用
        '
        Me.chk既存文字スタイル使用.Location = New System.Drawing.Point(368, 48)
        Me.chk既存文字スタイル使用.Name = "chk既存文字スタイル使用"
        Me.chk既存文字スタイル使用.Size = New System.Drawing.Size(172, 24)
        Me.chk既存文字スタイル使用.TabIndex = 21
        Me.chk既存文字スタイル使用.Text = "既存の文字スタイルを使用"
        '
        'lblフォント
        '
        Me.lblフォント.AutoSize = True
        Me.lblフォント.Location = New System.Drawing.Point(326, 75)
        Me.lblフォント.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblフォント.Name = "lblフォント"
        Me.lblフォント.Size = New System.Drawing.Size(47, 13)
        Me.lblフォント.TabIndex = 58
        Me.lblフォント.Text = "フォント"
        Me.lblフォント.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboフォント
        '
        Me.cboフォント.FormattingEnabled = True
        Me.cboフォント.Location = New System.Drawing.Point(376, 72)
        Me.cboフォント.MaxDropDownItems = 20
        Me.cboフォント.Name = "cboフォント"
        Me.cboフォント.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント.TabIndex = 22
        '
        'lblフォント名
        '
        Me.lblフォント名.AutoSize = True
        Me.lblフォント名.Location = New System.Drawing.Point(464, 104)
        Me.lblフォント名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblフォント名.Name = "lblフォント名"
        Me.lblフォント名.Size = New System.Drawing.Size(60, 13)
        Me.lblフォント名.TabIndex = 63
        Me.lblフォント名.Text = "フォント名"
        Me.lblフォント名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblスタイル名
        '
        Me.lblスタイル名.AutoSize = True
        Me.lblスタイル名.Location = New System.Drawing.Point(376, 104)
        Me.lblスタイル名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblスタイル名.Name = "lblスタイル名"
        Me.lblスタイル名.Size = New System.Drawing.Size(63, 13)
        Me.lblスタイル名.TabIndex = 62
        Me.lblスタイル名.Text = "スタイル名"
        Me.lblスタイル名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblバルーン
        '
        Me.lblバルーン.AutoSize = True
        Me.lblバルーン.Location = New System.Drawing.Point(317, 123)
        Me.lblバルーン.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblバルーン.Name = "lblバルーン"
        Me.lblバルーン.Size = New System.Drawing.Size(56, 13)
        Me.lblバルーン.TabIndex = 60
        Me.lblバルーン.Text = "バルーン"
        Me.lblバルーン.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_バルーン
        '
        Me.txtスタイル名_バルーン.Location = New System.Drawing.Point(376, 120)
        Me.txtスタイル名_バルーン.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_バルーン.Name = "txtスタイル名_バルーン"
        Me.txtスタイル名_バルーン.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_バルーン.TabIndex = 23
        '
        'cboフォント名_バルーン
        '
        Me.cboフォント名_バルーン.FormattingEnabled = True
        Me.cboフォント名_バルーン.Location = New System.Drawing.Point(464, 120)
        Me.cboフォント名_バルーン.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_バルーン.MaxDropDownItems = 20
        Me.cboフォント名_バルーン.Name = "cboフォント名_バルーン"
        Me.cboフォント名_バルーン.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_バルーン.TabIndex = 24
        '
        'cboフォント名_文字
        '
        Me.cboフォント名_文字.FormattingEnabled = True
        Me.cboフォント名_文字.Location = New System.Drawing.Point(464, 143)
        Me.cboフォント名_文字.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_文字.MaxDropDownItems = 20
        Me.cboフォント名_文字.Name = "cboフォント名_文字"
        Me.cboフォント名_文字.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_文字.TabIndex = 26
        '
        'lbl文字
        '
        Me.lbl文字.AutoSize = True
        Me.lbl文字.Location = New System.Drawing.Point(340, 147)
        Me.lbl文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字.Name = "lbl文字"
        Me.lbl文字.Size = New System.Drawing.Size(33, 13)
        Me.lbl文字.TabIndex = 66
        Me.lbl文字.Text = "文字"
        Me.lbl文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_文字
        '
        Me.txtスタイル名_文字.Location = New System.Drawing.Point(376, 144)
        Me.txtスタイル名_文字.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_文字.Name = "txtスタイル名_文字"
        Me.txtスタイル名_文字.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_文字.TabIndex = 25
        '
        'cboフォント名_寸法
        '
        Me.cboフォント名_寸法.FormattingEnabled = True
        Me.cboフォント名_寸法.Location = New System.Drawing.Point(464, 215)
        Me.cboフォント名_寸法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_寸法.MaxDropDownItems = 20
        Me.cboフォント名_寸法.Name = "cboフォント名_寸法"
        Me.cboフォント名_寸法.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_寸法.TabIndex = 32
        '
        'lbl寸法
        '
        Me.lbl寸法.AutoSize = True
        Me.lbl寸法.Location = New System.Drawing.Point(340, 219)
        Me.lbl寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法.Name = "lbl寸法"
        Me.lbl寸法.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法.TabIndex = 75
        Me.lbl寸法.Text = "寸法"
        Me.lbl寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_寸法
        '
        Me.txtスタイル名_寸法.Location = New System.Drawing.Point(376, 216)
        Me.txtスタイル名_寸法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_寸法.Name = "txtスタイル名_寸法"
        Me.txtスタイル名_寸法.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_寸法.TabIndex = 31
        '
        'cboフォント名_仕上記号
        '
        Me.cboフォント名_仕上記号.FormattingEnabled = True
        Me.cboフォント名_仕上記号.Location = New System.Drawing.Point(464, 239)
        Me.cboフォント名_仕上記号.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_仕上記号.MaxDropDownItems = 20
        Me.cboフォント名_仕上記号.Name = "cboフォント名_仕上記号"
        Me.cboフォント名_仕上記号.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_仕上記号.TabIndex = 34
        '
        'lbl仕上記号
        '
        Me.lbl仕上記号.AutoSize = True
        Me.lbl仕上記号.Location = New System.Drawing.Point(314, 243)
        Me.lbl仕上記号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl仕上記号.Name = "lbl仕上記号"
        Me.lbl仕上記号.Size = New System.Drawing.Size(59, 13)
        Me.lbl仕上記号.TabIndex = 78
        Me.lbl仕上記号.Text = "仕上記号"
        Me.lbl仕上記号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_仕上記号
        '
        Me.txtスタイル名_仕上記号.Location = New System.Drawing.Point(376, 240)
        Me.txtスタイル名_仕上記号.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_仕上記号.Name = "txtスタイル名_仕上記号"
        Me.txtスタイル名_仕上記号.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_仕上記号.TabIndex = 33
        '
        'cboフォント名_注記
        '
        Me.cboフォント名_注記.FormattingEnabled = True
        Me.cboフォント名_注記.Location = New System.Drawing.Point(464, 263)
        Me.cboフォント名_注記.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_注記.MaxDropDownItems = 20
        Me.cboフォント名_注記.Name = "cboフォント名_注記"
        Me.cboフォント名_注記.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_注記.TabIndex = 36
        '
        'lbl注記
        '
        Me.lbl注記.AutoSize = True
        Me.lbl注記.Location = New System.Drawing.Point(340, 267)
        Me.lbl注記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl注記.Name = "lbl注記"
        Me.lbl注記.Size = New System.Drawing.Size(33, 13)
        Me.lbl注記.TabIndex = 81
        Me.lbl注記.Text = "注記"
        Me.lbl注記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_注記
        '
        Me.txtスタイル名_注記.Location = New System.Drawing.Point(376, 264)
        Me.txtスタイル名_注記.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_注記.Name = "txtスタイル名_注記"
        Me.txtスタイル名_注記.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_注記.TabIndex = 35
        '
        'cboフォント名_図面枠
        '
        Me.cboフォント名_図面枠.FormattingEnabled = True
        Me.cboフォント名_図面枠.Location = New System.Drawing.Point(464, 287)
        Me.cboフォント名_図面枠.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_図面枠.MaxDropDownItems = 20
        Me.cboフォント名_図面枠.Name = "cboフォント名_図面枠"
        Me.cboフォント名_図面枠.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_図面枠.TabIndex = 38
        '
        'lbl図面枠
        '
        Me.lbl図面枠.AutoSize = True
        Me.lbl図面枠.Location = New System.Drawing.Point(326, 291)
        Me.lbl図面枠.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図面枠.Name = "lbl図面枠"
        Me.lbl図面枠.Size = New System.Drawing.Size(46, 13)
        Me.lbl図面枠.TabIndex = 84
        Me.lbl図面枠.Text = "図面枠"
        Me.lbl図面枠.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_図面枠
        '
        Me.txtスタイル名_図面枠.Location = New System.Drawing.Point(376, 288)
        Me.txtスタイル名_図面枠.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_図面枠.Name = "txtスタイル名_図面枠"
        Me.txtスタイル名_図面枠.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_図面枠.TabIndex = 37
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(360, 320)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル.TabIndex = 86
        Me.lbl項目タイトル.Text = "待機時間"
        '
        'lbl反応待ち時間
        '
        Me.lbl反応待ち時間.AutoSize = True
        Me.lbl反応待ち時間.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl反応待ち時間.Location = New System.Drawing.Point(307, 371)
        Me.lbl反応待ち時間.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl反応待ち時間.Name = "lbl反応待ち時間"
        Me.lbl反応待ち時間.Size = New System.Drawing.Size(58, 13)
        Me.lbl反応待ち時間.TabIndex = 88
        Me.lbl反応待ち時間.Text = "反応待ち"
        Me.lbl反応待ち時間.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt反応待ち時間
        '
        Me.txt反応待ち時間.Location = New System.Drawing.Point(368, 368)
        Me.txt反応待ち時間.Name = "txt反応待ち時間"
        Me.txt反応待ち時間.Size = New System.Drawing.Size(65, 20)
        Me.txt反応待ち時間.TabIndex = 40
        '
        'btn参照
        '
        Me.btn参照.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn参照.Location = New System.Drawing.Point(244, 303)
        Me.btn参照.Margin = New System.Windows.Forms.Padding(0)
        Me.btn参照.Name = "btn参照"
        Me.btn参照.Size = New System.Drawing.Size(45, 22)
        Me.btn参照.TabIndex = 15
        Me.btn参照.Text = "参照"
        Me.btn参照.UseVisualStyleBackColor = True
        '
        'lbl図形線レイヤー名
        '
        Me.lbl図形線レイヤー名.AutoSize = True
        Me.lbl図形線レイヤー名.Location = New System.Drawing.Point(63, 131)
        Me.lbl図形線レイヤー名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形線レイヤー名.Name = "lbl図形線レイヤー名"
        Me.lbl図形線レイヤー名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形線レイヤー名.TabIndex = 89
        Me.lbl図形線レイヤー名.Text = "図形線"
        Me.lbl図形線レイヤー名.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboフォント名_引出線
        '
        Me.cboフォント名_引出線.FormattingEnabled = True
        Me.cboフォント名_引出線.Location = New System.Drawing.Point(464, 167)
        Me.cboフォント名_引出線.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_引出線.MaxDropDownItems = 20
        Me.cboフォント名_引出線.Name = "cboフォント名_引出線"
        Me.cboフォント名_引出線.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_引出線.TabIndex = 28
        '
        'lbl引出線
        '
        Me.lbl引出線.AutoSize = True
        Me.lbl引出線.Location = New System.Drawing.Point(327, 171)
        Me.lbl引出線.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl引出線.Name = "lbl引出線"
        Me.lbl引出線.Size = New System.Drawing.Size(46, 13)
        Me.lbl引出線.TabIndex = 92
        Me.lbl引出線.Text = "引出線"
        Me.lbl引出線.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_引出線
        '
        Me.txtスタイル名_引出線.Location = New System.Drawing.Point(376, 168)
        Me.txtスタイル名_引出線.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_引出線.Name = "txtスタイル名_引出線"
        Me.txtスタイル名_引出線.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_引出線.TabIndex = 27
        '
        'cboフォント名_面取り寸法
        '
        Me.cboフォント名_面取り寸法.FormattingEnabled = True
        Me.cboフォント名_面取り寸法.Location = New System.Drawing.Point(464, 191)
        Me.cboフォント名_面取り寸法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboフォント名_面取り寸法.MaxDropDownItems = 20
        Me.cboフォント名_面取り寸法.Name = "cboフォント名_面取り寸法"
        Me.cboフォント名_面取り寸法.Size = New System.Drawing.Size(146, 21)
        Me.cboフォント名_面取り寸法.TabIndex = 30
        '
        'lbl面取り寸法
        '
        Me.lbl面取り寸法.AutoSize = True
        Me.lbl面取り寸法.Location = New System.Drawing.Point(306, 195)
        Me.lbl面取り寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl面取り寸法.Name = "lbl面取り寸法"
        Me.lbl面取り寸法.Size = New System.Drawing.Size(67, 13)
        Me.lbl面取り寸法.TabIndex = 95
        Me.lbl面取り寸法.Text = "面取り寸法"
        Me.lbl面取り寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtスタイル名_面取り寸法
        '
        Me.txtスタイル名_面取り寸法.Location = New System.Drawing.Point(376, 192)
        Me.txtスタイル名_面取り寸法.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtスタイル名_面取り寸法.Name = "txtスタイル名_面取り寸法"
        Me.txtスタイル名_面取り寸法.Size = New System.Drawing.Size(84, 20)
        Me.txtスタイル名_面取り寸法.TabIndex = 29
        '
        'lbl処理待ち時間
        '
        Me.lbl処理待ち時間.AutoSize = True
        Me.lbl処理待ち時間.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl処理待ち時間.Location = New System.Drawing.Point(307, 395)
        Me.lbl処理待ち時間.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl処理待ち時間.Name = "lbl処理待ち時間"
        Me.lbl処理待ち時間.Size = New System.Drawing.Size(58, 13)
        Me.lbl処理待ち時間.TabIndex = 97
        Me.lbl処理待ち時間.Text = "処理待ち"
        Me.lbl処理待ち時間.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt処理待ち時間
        '
        Me.txt処理待ち時間.Location = New System.Drawing.Point(368, 392)
        Me.txt処理待ち時間.Name = "txt処理待ち時間"
        Me.txt処理待ち時間.Size = New System.Drawing.Size(65, 20)
        Me.txt処理待ち時間.TabIndex = 41
        '
        'chkフォント文字幅計測
        '
        Me.chkフォント文字幅計測.Location = New System.Drawing.Point(368, 20)
        Me.chkフォント文字幅計測.Name = "chkフォント文字幅計測"
        Me.chkフォント文字幅計測.Size = New System.Drawing.Size(208, 24)
        Me.chkフォント文字幅計測.TabIndex = 20
        Me.chkフォント文字幅計測.Text = "フォントは文字幅計測だけに使用"
        '
        'frm全体オプション
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(633, 473)
        Me.Controls.Add(Me.chkフォント文字幅計測)
        Me.Controls.Add(Me.lbl処理待ち時間)
        Me.Controls.Add(Me.txt処理待ち時間)
        Me.Controls.Add(Me.cboフォント名_面取り寸法)
        Me.Controls.Add(Me.lbl面取り寸法)
        Me.Controls.Add(Me.txtスタイル名_面取り寸法)
        Me.Controls.Add(Me.cboフォント名_引出線)
        Me.Controls.Add(Me.lbl引出線)
        Me.Controls.Add(Me.txtスタイル名_引出線)
        Me.Controls.Add(Me.lbl図形線レイヤー名)
        Me.Controls.Add(Me.btn参照)
        Me.Controls.Add(Me.lbl反応待ち時間)
        Me.Controls.Add(Me.txt反応待ち時間)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.cboフォント名_図面枠)
        Me.Controls.Add(Me.lbl図面枠)
        Me.Controls.Add(Me.txtスタイル名_図面枠)
        Me.Controls.Add(Me.cboフォント名_注記)
        Me.Controls.Add(Me.lbl注記)
        Me.Controls.Add(Me.txtスタイル名_注記)
        Me.Controls.Add(Me.cboフォント名_仕上記号)
        Me.Controls.Add(Me.lbl仕上記号)
        Me.Controls.Add(Me.txtスタイル名_仕上記号)
        Me.Controls.Add(Me.cboフォント名_寸法)
        Me.Controls.Add(Me.lbl寸法)
        Me.Controls.Add(Me.txtスタイル名_寸法)
        Me.Controls.Add(Me.cboフォント名_文字)
        Me.Controls.Add(Me.lbl文字)
        Me.Controls.Add(Me.txtスタイル名_文字)
        Me.Controls.Add(Me.cboフォント名_バルーン)
        Me.Controls.Add(Me.lblフォント名)
        Me.Controls.Add(Me.lblスタイル名)
        Me.Controls.Add(Me.lblバルーン)
        Me.Controls.Add(Me.txtスタイル名_バルーン)
        Me.Controls.Add(Me.lblフォント)
        Me.Controls.Add(Me.cboフォント)
        Me.Controls.Add(Me.chk既存文字スタイル使用)
        Me.Controls.Add(Me.lblファイル)
        Me.Controls.Add(Me.txtパス)
        Me.Controls.Add(Me.txt線種尺度_寸法線)
        Me.Controls.Add(Me.lbl寸法線レイヤー名)
        Me.Controls.Add(Me.txt寸法線レイヤー名)
        Me.Controls.Add(Me.txt線種尺度_図面内部線)
        Me.Controls.Add(Me.lbl図面内部線レイヤー)
        Me.Controls.Add(Me.txt図面内部線レイヤー名)
        Me.Controls.Add(Me.txt線種尺度_短縮線)
        Me.Controls.Add(Me.lbl短縮線レイヤー名)
        Me.Controls.Add(Me.txt短縮線レイヤー名)
        Me.Controls.Add(Me.txt線種尺度_基準線)
        Me.Controls.Add(Me.lbl基準線レイヤー名)
        Me.Controls.Add(Me.txt基準線レイヤー名)
        Me.Controls.Add(Me.lbl線種尺度)
        Me.Controls.Add(Me.lblレイヤー名)
        Me.Controls.Add(Me.txt線種尺度_図形線)
        Me.Controls.Add(Me.cboCADバージョン)
        Me.Controls.Add(Me.lblCADバージョン)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.lbl写真)
        Me.Controls.Add(Me.cbo写真)
        Me.Controls.Add(Me.txt図形線レイヤー名)
        Me.Controls.Add(Me.lbl指定待ち時間)
        Me.Controls.Add(Me.txt指定待ち時間)
        Me.Controls.Add(Me.chkレイヤーチェック)
        Me.Controls.Add(Me.chk既存レイヤー使用)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm全体オプション"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCADバージョン As System.Windows.Forms.ComboBox
    Friend WithEvents lblCADバージョン As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents lbl写真 As System.Windows.Forms.Label
    Friend WithEvents cbo写真 As System.Windows.Forms.ComboBox
    Friend WithEvents txt図形線レイヤー名 As System.Windows.Forms.TextBox
    Friend WithEvents lbl指定待ち時間 As System.Windows.Forms.Label
    Friend WithEvents txt指定待ち時間 As System.Windows.Forms.TextBox
    Friend WithEvents chkレイヤーチェック As System.Windows.Forms.CheckBox
    Friend WithEvents chk既存レイヤー使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents txt線種尺度_図形線 As System.Windows.Forms.TextBox
    Friend WithEvents lblレイヤー名 As System.Windows.Forms.Label
    Friend WithEvents lbl線種尺度 As System.Windows.Forms.Label
    Friend WithEvents txt線種尺度_基準線 As System.Windows.Forms.TextBox
    Friend WithEvents lbl基準線レイヤー名 As System.Windows.Forms.Label
    Friend WithEvents txt基準線レイヤー名 As System.Windows.Forms.TextBox
    Friend WithEvents txt線種尺度_短縮線 As System.Windows.Forms.TextBox
    Friend WithEvents lbl短縮線レイヤー名 As System.Windows.Forms.Label
    Friend WithEvents txt短縮線レイヤー名 As System.Windows.Forms.TextBox
    Friend WithEvents txt線種尺度_図面内部線 As System.Windows.Forms.TextBox
    Friend WithEvents lbl図面内部線レイヤー As System.Windows.Forms.Label
    Friend WithEvents txt図面内部線レイヤー名 As System.Windows.Forms.TextBox
    Friend WithEvents txt線種尺度_寸法線 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法線レイヤー名 As System.Windows.Forms.Label
    Friend WithEvents txt寸法線レイヤー名 As System.Windows.Forms.TextBox
    Friend WithEvents lblファイル As System.Windows.Forms.Label
    Friend WithEvents txtパス As System.Windows.Forms.TextBox
    Friend WithEvents chk既存文字スタイル使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lblフォント As System.Windows.Forms.Label
    Friend WithEvents cboフォント As System.Windows.Forms.ComboBox
    Friend WithEvents lblフォント名 As System.Windows.Forms.Label
    Friend WithEvents lblスタイル名 As System.Windows.Forms.Label
    Friend WithEvents lblバルーン As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_バルーン As System.Windows.Forms.TextBox
    Friend WithEvents cboフォント名_バルーン As System.Windows.Forms.ComboBox
    Friend WithEvents cboフォント名_文字 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_文字 As System.Windows.Forms.TextBox
    Friend WithEvents cboフォント名_寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl寸法 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_寸法 As System.Windows.Forms.TextBox
    Friend WithEvents cboフォント名_仕上記号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl仕上記号 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_仕上記号 As System.Windows.Forms.TextBox
    Friend WithEvents cboフォント名_注記 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl注記 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_注記 As System.Windows.Forms.TextBox
    Friend WithEvents cboフォント名_図面枠 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl図面枠 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_図面枠 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    Friend WithEvents lbl反応待ち時間 As System.Windows.Forms.Label
    Friend WithEvents txt反応待ち時間 As System.Windows.Forms.TextBox
    Friend WithEvents btn参照 As System.Windows.Forms.Button
    Friend WithEvents lbl図形線レイヤー名 As System.Windows.Forms.Label
    Friend WithEvents cboフォント名_引出線 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl引出線 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_引出線 As System.Windows.Forms.TextBox
    Friend WithEvents cboフォント名_面取り寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl面取り寸法 As System.Windows.Forms.Label
    Friend WithEvents txtスタイル名_面取り寸法 As System.Windows.Forms.TextBox
    Friend WithEvents lbl処理待ち時間 As System.Windows.Forms.Label
    Friend WithEvents txt処理待ち時間 As System.Windows.Forms.TextBox
    Friend WithEvents chkフォント文字幅計測 As System.Windows.Forms.CheckBox
End Class
