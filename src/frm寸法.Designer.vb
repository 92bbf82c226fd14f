<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm寸法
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
        Dim lbl一括寸法 As System.Windows.Forms.Label
        Dim lbl寸法種類 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm寸法))
        Me.lbl前文字 = New System.Windows.Forms.Label
        Me.lbl距離 = New System.Windows.Forms.Label
        Me.lbl距離_h = New System.Windows.Forms.Label
        Me.lbl矢印サイズ = New System.Windows.Forms.Label
        Me.lbl規格 = New System.Windows.Forms.Label
        Me.lbl寸法線延長長さ = New System.Windows.Forms.Label
        Me.lbl延長線長さ = New System.Windows.Forms.Label
        Me.lbl上数値 = New System.Windows.Forms.Label
        Me.lbl下数値 = New System.Windows.Forms.Label
        Me.lbl文字オフセット = New System.Windows.Forms.Label
        Me.lbl置き換え = New System.Windows.Forms.Label
        Me.lbl公差 = New System.Windows.Forms.Label
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn作図 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.grp公差入力 = New System.Windows.Forms.GroupBox
        Me.rdo公差入力_2 = New System.Windows.Forms.RadioButton
        Me.rdo公差入力_1 = New System.Windows.Forms.RadioButton
        Me.chk寸法線出力 = New System.Windows.Forms.CheckBox
        Me.chk寸法補助線出力 = New System.Windows.Forms.CheckBox
        Me.txt文字サイズ = New System.Windows.Forms.TextBox
        Me.txt文字サイズ尺度 = New System.Windows.Forms.TextBox
        Me.txt延長線長さ = New System.Windows.Forms.TextBox
        Me.txt上数値 = New System.Windows.Forms.TextBox
        Me.txt下数値 = New System.Windows.Forms.TextBox
        Me.txt寸法線延長長さ = New System.Windows.Forms.TextBox
        Me.cbo規格_分類 = New System.Windows.Forms.ComboBox
        Me.cbo寸法種類 = New System.Windows.Forms.ComboBox
        Me.cbo公差 = New System.Windows.Forms.ComboBox
        Me.txt文字オフセット = New System.Windows.Forms.TextBox
        Me.txt置き換え = New System.Windows.Forms.TextBox
        Me.txt矢印サイズ = New System.Windows.Forms.TextBox
        Me.grp数値置き換え使用 = New System.Windows.Forms.GroupBox
        Me.rdo数値置き換え使用_2 = New System.Windows.Forms.RadioButton
        Me.rdo数値置き換え使用_1 = New System.Windows.Forms.RadioButton
        Me.lbl後文字 = New System.Windows.Forms.Label
        Me.cbo規格_頭 = New System.Windows.Forms.ComboBox
        Me.cbo規格_数値 = New System.Windows.Forms.ComboBox
        Me.lbl中文字 = New System.Windows.Forms.Label
        Me.txt中文字 = New System.Windows.Forms.TextBox
        Me.cbo寸法平面 = New System.Windows.Forms.ComboBox
        Me.grp基準点3使用 = New System.Windows.Forms.GroupBox
        Me.rdo基準点3使用_2 = New System.Windows.Forms.RadioButton
        Me.rdo基準点3使用_1 = New System.Windows.Forms.RadioButton
        Me.cbo矢印種類 = New System.Windows.Forms.ComboBox
        Me.lbl起点オフセット = New System.Windows.Forms.Label
        Me.txt起点オフセット = New System.Windows.Forms.TextBox
        Me.lblサンプル = New System.Windows.Forms.Label
        Me.lblサンプルサブ1 = New System.Windows.Forms.Label
        Me.lblサンプルサブ2 = New System.Windows.Forms.Label
        Me.btn基準点2 = New System.Windows.Forms.Button
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.btn基準点3 = New System.Windows.Forms.Button
        Me.btn更新 = New System.Windows.Forms.Button
        Me.lbl文字サイズ尺度 = New System.Windows.Forms.Label
        Me.lbl上数値_h = New System.Windows.Forms.Label
        Me.lbl下数値_h = New System.Windows.Forms.Label
        Me.lbl寸法平面 = New System.Windows.Forms.Label
        Me.cbo後文字 = New System.Windows.Forms.ComboBox
        Me.cbo前文字 = New System.Windows.Forms.ComboBox
        Me.cbo一括寸法 = New System.Windows.Forms.ComboBox
        Me.lbl文字サイズ = New System.Windows.Forms.Label
        Me.lbl矢印種類 = New System.Windows.Forms.Label
        lbl寸法種類 = New System.Windows.Forms.Label
        lbl一括寸法 = New System.Windows.Forms.Label
        Me.grp公差入力.SuspendLayout()
        Me.grp数値置き換え使用.SuspendLayout()
        Me.grp基準点3使用.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl寸法種類
        '
        lbl寸法種類.AutoSize = True
        lbl寸法種類.Location = New System.Drawing.Point(26, 51)
        lbl寸法種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl寸法種類.Name = "lbl寸法種類"
        lbl寸法種類.Size = New System.Drawing.Size(59, 13)
        lbl寸法種類.TabIndex = 121
        lbl寸法種類.Text = "寸法種類"
        lbl寸法種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl一括寸法
        '
        lbl一括寸法.AutoSize = True
        lbl一括寸法.Location = New System.Drawing.Point(106, 19)
        lbl一括寸法.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl一括寸法.Name = "lbl一括寸法"
        lbl一括寸法.Size = New System.Drawing.Size(59, 13)
        lbl一括寸法.TabIndex = 178
        lbl一括寸法.Text = "一括寸法"
        lbl一括寸法.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl前文字
        '
        Me.lbl前文字.AutoSize = True
        Me.lbl前文字.Location = New System.Drawing.Point(39, 115)
        Me.lbl前文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl前文字.Name = "lbl前文字"
        Me.lbl前文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl前文字.TabIndex = 141
        Me.lbl前文字.Text = "前文字"
        Me.lbl前文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl距離
        '
        Me.lbl距離.AutoSize = True
        Me.lbl距離.Location = New System.Drawing.Point(276, 196)
        Me.lbl距離.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl距離.Name = "lbl距離"
        Me.lbl距離.Size = New System.Drawing.Size(33, 13)
        Me.lbl距離.TabIndex = 139
        Me.lbl距離.Text = "距離"
        Me.lbl距離.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl距離_h
        '
        Me.lbl距離_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl距離_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl距離_h.Location = New System.Drawing.Point(312, 192)
        Me.lbl距離_h.Name = "lbl距離_h"
        Me.lbl距離_h.Size = New System.Drawing.Size(65, 20)
        Me.lbl距離_h.TabIndex = 138
        Me.lbl距離_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl矢印サイズ
        '
        Me.lbl矢印サイズ.AutoSize = True
        Me.lbl矢印サイズ.Location = New System.Drawing.Point(42, 283)
        Me.lbl矢印サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印サイズ.Name = "lbl矢印サイズ"
        Me.lbl矢印サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl矢印サイズ.TabIndex = 137
        Me.lbl矢印サイズ.Text = "矢印サイズ"
        Me.lbl矢印サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl規格
        '
        Me.lbl規格.AutoSize = True
        Me.lbl規格.Location = New System.Drawing.Point(276, 147)
        Me.lbl規格.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl規格.Name = "lbl規格"
        Me.lbl規格.Size = New System.Drawing.Size(33, 13)
        Me.lbl規格.TabIndex = 133
        Me.lbl規格.Text = "規格"
        Me.lbl規格.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法線延長長さ
        '
        Me.lbl寸法線延長長さ.AutoSize = True
        Me.lbl寸法線延長長さ.Location = New System.Drawing.Point(37, 307)
        Me.lbl寸法線延長長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法線延長長さ.Name = "lbl寸法線延長長さ"
        Me.lbl寸法線延長長さ.Size = New System.Drawing.Size(72, 13)
        Me.lbl寸法線延長長さ.TabIndex = 132
        Me.lbl寸法線延長長さ.Text = "寸法線余分"
        Me.lbl寸法線延長長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl延長線長さ
        '
        Me.lbl延長線長さ.AutoSize = True
        Me.lbl延長線長さ.Location = New System.Drawing.Point(331, 329)
        Me.lbl延長線長さ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl延長線長さ.Name = "lbl延長線長さ"
        Me.lbl延長線長さ.Size = New System.Drawing.Size(98, 13)
        Me.lbl延長線長さ.TabIndex = 129
        Me.lbl延長線長さ.Text = "寸法補助線余分"
        Me.lbl延長線長さ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl上数値
        '
        Me.lbl上数値.AutoSize = True
        Me.lbl上数値.Location = New System.Drawing.Point(383, 171)
        Me.lbl上数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上数値.Name = "lbl上数値"
        Me.lbl上数値.Size = New System.Drawing.Size(46, 13)
        Me.lbl上数値.TabIndex = 128
        Me.lbl上数値.Text = "上数値"
        Me.lbl上数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl下数値
        '
        Me.lbl下数値.AutoSize = True
        Me.lbl下数値.Location = New System.Drawing.Point(383, 195)
        Me.lbl下数値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下数値.Name = "lbl下数値"
        Me.lbl下数値.Size = New System.Drawing.Size(46, 13)
        Me.lbl下数値.TabIndex = 126
        Me.lbl下数値.Text = "下数値"
        Me.lbl下数値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(23, 331)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 125
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl置き換え
        '
        Me.lbl置き換え.AutoSize = True
        Me.lbl置き換え.Location = New System.Drawing.Point(38, 200)
        Me.lbl置き換え.Name = "lbl置き換え"
        Me.lbl置き換え.Size = New System.Drawing.Size(55, 13)
        Me.lbl置き換え.TabIndex = 124
        Me.lbl置き換え.Text = "置き換え"
        Me.lbl置き換え.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl公差
        '
        Me.lbl公差.AutoSize = True
        Me.lbl公差.Location = New System.Drawing.Point(276, 179)
        Me.lbl公差.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl公差.Name = "lbl公差"
        Me.lbl公差.Size = New System.Drawing.Size(33, 13)
        Me.lbl公差.TabIndex = 123
        Me.lbl公差.Text = "公差"
        Me.lbl公差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(112, 456)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 48
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(272, 456)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 50
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(352, 456)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 51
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
        Me.lblタイトル.Size = New System.Drawing.Size(49, 19)
        Me.lblタイトル.TabIndex = 122
        Me.lblタイトル.Text = "寸法"
        '
        'grp公差入力
        '
        Me.grp公差入力.Controls.Add(Me.rdo公差入力_2)
        Me.grp公差入力.Controls.Add(Me.rdo公差入力_1)
        Me.grp公差入力.Location = New System.Drawing.Point(176, 144)
        Me.grp公差入力.Name = "grp公差入力"
        Me.grp公差入力.Size = New System.Drawing.Size(90, 69)
        Me.grp公差入力.TabIndex = 13
        Me.grp公差入力.TabStop = False
        Me.grp公差入力.Text = "公差入力"
        '
        'rdo公差入力_2
        '
        Me.rdo公差入力_2.AutoSize = True
        Me.rdo公差入力_2.Checked = True
        Me.rdo公差入力_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo公差入力_2.Name = "rdo公差入力_2"
        Me.rdo公差入力_2.Size = New System.Drawing.Size(77, 17)
        Me.rdo公差入力_2.TabIndex = 2
        Me.rdo公差入力_2.TabStop = True
        Me.rdo公差入力_2.Text = "直接入力"
        Me.rdo公差入力_2.UseVisualStyleBackColor = True
        '
        'rdo公差入力_1
        '
        Me.rdo公差入力_1.AutoSize = True
        Me.rdo公差入力_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo公差入力_1.Name = "rdo公差入力_1"
        Me.rdo公差入力_1.Size = New System.Drawing.Size(77, 17)
        Me.rdo公差入力_1.TabIndex = 1
        Me.rdo公差入力_1.Text = "規格入力"
        '
        'chk寸法線出力
        '
        Me.chk寸法線出力.Location = New System.Drawing.Point(336, 352)
        Me.chk寸法線出力.Name = "chk寸法線出力"
        Me.chk寸法線出力.Size = New System.Drawing.Size(98, 24)
        Me.chk寸法線出力.TabIndex = 36
        Me.chk寸法線出力.Text = "寸法線出力"
        '
        'chk寸法補助線出力
        '
        Me.chk寸法補助線出力.Location = New System.Drawing.Point(336, 376)
        Me.chk寸法補助線出力.Name = "chk寸法補助線出力"
        Me.chk寸法補助線出力.Size = New System.Drawing.Size(124, 24)
        Me.chk寸法補助線出力.TabIndex = 37
        Me.chk寸法補助線出力.Text = "寸法補助線出力"
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(288, 48)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 3
        '
        'txt文字サイズ尺度
        '
        Me.txt文字サイズ尺度.Location = New System.Drawing.Point(288, 72)
        Me.txt文字サイズ尺度.Name = "txt文字サイズ尺度"
        Me.txt文字サイズ尺度.Size = New System.Drawing.Size(56, 20)
        Me.txt文字サイズ尺度.TabIndex = 4
        '
        'txt延長線長さ
        '
        Me.txt延長線長さ.Location = New System.Drawing.Point(432, 326)
        Me.txt延長線長さ.Name = "txt延長線長さ"
        Me.txt延長線長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt延長線長さ.TabIndex = 35
        '
        'txt上数値
        '
        Me.txt上数値.Location = New System.Drawing.Point(432, 168)
        Me.txt上数値.Name = "txt上数値"
        Me.txt上数値.Size = New System.Drawing.Size(56, 20)
        Me.txt上数値.TabIndex = 18
        '
        'txt下数値
        '
        Me.txt下数値.Location = New System.Drawing.Point(432, 192)
        Me.txt下数値.Name = "txt下数値"
        Me.txt下数値.Size = New System.Drawing.Size(56, 20)
        Me.txt下数値.TabIndex = 19
        '
        'txt寸法線延長長さ
        '
        Me.txt寸法線延長長さ.Location = New System.Drawing.Point(112, 304)
        Me.txt寸法線延長長さ.Name = "txt寸法線延長長さ"
        Me.txt寸法線延長長さ.Size = New System.Drawing.Size(48, 20)
        Me.txt寸法線延長長さ.TabIndex = 32
        '
        'cbo規格_分類
        '
        Me.cbo規格_分類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo規格_分類.FormattingEnabled = True
        Me.cbo規格_分類.Location = New System.Drawing.Point(312, 144)
        Me.cbo規格_分類.Name = "cbo規格_分類"
        Me.cbo規格_分類.Size = New System.Drawing.Size(56, 21)
        Me.cbo規格_分類.TabIndex = 14
        '
        'cbo寸法種類
        '
        Me.cbo寸法種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法種類.FormattingEnabled = True
        Me.cbo寸法種類.Location = New System.Drawing.Point(88, 48)
        Me.cbo寸法種類.Name = "cbo寸法種類"
        Me.cbo寸法種類.Size = New System.Drawing.Size(64, 21)
        Me.cbo寸法種類.TabIndex = 1
        '
        'cbo公差
        '
        Me.cbo公差.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo公差.FormattingEnabled = True
        Me.cbo公差.Location = New System.Drawing.Point(312, 176)
        Me.cbo公差.Name = "cbo公差"
        Me.cbo公差.Size = New System.Drawing.Size(64, 21)
        Me.cbo公差.TabIndex = 17
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(112, 328)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 33
        '
        'txt置き換え
        '
        Me.txt置き換え.Location = New System.Drawing.Point(96, 197)
        Me.txt置き換え.Name = "txt置き換え"
        Me.txt置き換え.Size = New System.Drawing.Size(56, 20)
        Me.txt置き換え.TabIndex = 12
        '
        'txt矢印サイズ
        '
        Me.txt矢印サイズ.Location = New System.Drawing.Point(112, 280)
        Me.txt矢印サイズ.Name = "txt矢印サイズ"
        Me.txt矢印サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt矢印サイズ.TabIndex = 31
        '
        'grp数値置き換え使用
        '
        Me.grp数値置き換え使用.Controls.Add(Me.rdo数値置き換え使用_2)
        Me.grp数値置き換え使用.Controls.Add(Me.rdo数値置き換え使用_1)
        Me.grp数値置き換え使用.Location = New System.Drawing.Point(32, 144)
        Me.grp数値置き換え使用.Name = "grp数値置き換え使用"
        Me.grp数値置き換え使用.Size = New System.Drawing.Size(130, 45)
        Me.grp数値置き換え使用.TabIndex = 11
        Me.grp数値置き換え使用.TabStop = False
        Me.grp数値置き換え使用.Text = "数値置き換え"
        '
        'rdo数値置き換え使用_2
        '
        Me.rdo数値置き換え使用_2.AutoSize = True
        Me.rdo数値置き換え使用_2.Checked = True
        Me.rdo数値置き換え使用_2.Location = New System.Drawing.Point(65, 19)
        Me.rdo数値置き換え使用_2.Name = "rdo数値置き換え使用_2"
        Me.rdo数値置き換え使用_2.Size = New System.Drawing.Size(59, 17)
        Me.rdo数値置き換え使用_2.TabIndex = 2
        Me.rdo数値置き換え使用_2.TabStop = True
        Me.rdo数値置き換え使用_2.Text = "しない"
        Me.rdo数値置き換え使用_2.UseVisualStyleBackColor = True
        '
        'rdo数値置き換え使用_1
        '
        Me.rdo数値置き換え使用_1.AutoSize = True
        Me.rdo数値置き換え使用_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo数値置き換え使用_1.Name = "rdo数値置き換え使用_1"
        Me.rdo数値置き換え使用_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo数値置き換え使用_1.TabIndex = 1
        Me.rdo数値置き換え使用_1.Text = "する"
        '
        'lbl後文字
        '
        Me.lbl後文字.AutoSize = True
        Me.lbl後文字.Location = New System.Drawing.Point(279, 115)
        Me.lbl後文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl後文字.Name = "lbl後文字"
        Me.lbl後文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl後文字.TabIndex = 146
        Me.lbl後文字.Text = "後文字"
        Me.lbl後文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo規格_頭
        '
        Me.cbo規格_頭.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo規格_頭.FormattingEnabled = True
        Me.cbo規格_頭.Location = New System.Drawing.Point(371, 144)
        Me.cbo規格_頭.MaxDropDownItems = 20
        Me.cbo規格_頭.Name = "cbo規格_頭"
        Me.cbo規格_頭.Size = New System.Drawing.Size(56, 21)
        Me.cbo規格_頭.TabIndex = 15
        '
        'cbo規格_数値
        '
        Me.cbo規格_数値.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo規格_数値.FormattingEnabled = True
        Me.cbo規格_数値.Location = New System.Drawing.Point(430, 144)
        Me.cbo規格_数値.MaxDropDownItems = 20
        Me.cbo規格_数値.Name = "cbo規格_数値"
        Me.cbo規格_数値.Size = New System.Drawing.Size(56, 21)
        Me.cbo規格_数値.TabIndex = 16
        '
        'lbl中文字
        '
        Me.lbl中文字.AutoSize = True
        Me.lbl中文字.Location = New System.Drawing.Point(263, 219)
        Me.lbl中文字.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中文字.Name = "lbl中文字"
        Me.lbl中文字.Size = New System.Drawing.Size(46, 13)
        Me.lbl中文字.TabIndex = 151
        Me.lbl中文字.Text = "中文字"
        Me.lbl中文字.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中文字
        '
        Me.txt中文字.Location = New System.Drawing.Point(312, 216)
        Me.txt中文字.Name = "txt中文字"
        Me.txt中文字.Size = New System.Drawing.Size(80, 20)
        Me.txt中文字.TabIndex = 20
        '
        'cbo寸法平面
        '
        Me.cbo寸法平面.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法平面.FormattingEnabled = True
        Me.cbo寸法平面.Location = New System.Drawing.Point(88, 72)
        Me.cbo寸法平面.Name = "cbo寸法平面"
        Me.cbo寸法平面.Size = New System.Drawing.Size(64, 21)
        Me.cbo寸法平面.TabIndex = 2
        '
        'grp基準点3使用
        '
        Me.grp基準点3使用.Controls.Add(Me.rdo基準点3使用_2)
        Me.grp基準点3使用.Controls.Add(Me.rdo基準点3使用_1)
        Me.grp基準点3使用.Location = New System.Drawing.Point(360, 48)
        Me.grp基準点3使用.Name = "grp基準点3使用"
        Me.grp基準点3使用.Size = New System.Drawing.Size(130, 45)
        Me.grp基準点3使用.TabIndex = 5
        Me.grp基準点3使用.TabStop = False
        Me.grp基準点3使用.Text = "基準点3使用"
        '
        'rdo基準点3使用_2
        '
        Me.rdo基準点3使用_2.AutoSize = True
        Me.rdo基準点3使用_2.Checked = True
        Me.rdo基準点3使用_2.Location = New System.Drawing.Point(65, 19)
        Me.rdo基準点3使用_2.Name = "rdo基準点3使用_2"
        Me.rdo基準点3使用_2.Size = New System.Drawing.Size(59, 17)
        Me.rdo基準点3使用_2.TabIndex = 2
        Me.rdo基準点3使用_2.TabStop = True
        Me.rdo基準点3使用_2.Text = "しない"
        Me.rdo基準点3使用_2.UseVisualStyleBackColor = True
        '
        'rdo基準点3使用_1
        '
        Me.rdo基準点3使用_1.AutoSize = True
        Me.rdo基準点3使用_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo基準点3使用_1.Name = "rdo基準点3使用_1"
        Me.rdo基準点3使用_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo基準点3使用_1.TabIndex = 1
        Me.rdo基準点3使用_1.Text = "する"
        '
        'cbo矢印種類
        '
        Me.cbo矢印種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo矢印種類.FormattingEnabled = True
        Me.cbo矢印種類.Location = New System.Drawing.Point(112, 256)
        Me.cbo矢印種類.MaxDropDownItems = 20
        Me.cbo矢印種類.Name = "cbo矢印種類"
        Me.cbo矢印種類.Size = New System.Drawing.Size(128, 21)
        Me.cbo矢印種類.TabIndex = 30
        '
        'lbl起点オフセット
        '
        Me.lbl起点オフセット.AutoSize = True
        Me.lbl起点オフセット.Location = New System.Drawing.Point(23, 367)
        Me.lbl起点オフセット.Name = "lbl起点オフセット"
        Me.lbl起点オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl起点オフセット.TabIndex = 164
        Me.lbl起点オフセット.Text = "起点オフセット"
        Me.lbl起点オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt起点オフセット
        '
        Me.txt起点オフセット.Location = New System.Drawing.Point(112, 364)
        Me.txt起点オフセット.Name = "txt起点オフセット"
        Me.txt起点オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt起点オフセット.TabIndex = 34
        '
        'lblサンプル
        '
        Me.lblサンプル.AutoSize = True
        Me.lblサンプル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプル.Location = New System.Drawing.Point(200, 312)
        Me.lblサンプル.Name = "lblサンプル"
        Me.lblサンプル.Size = New System.Drawing.Size(48, 19)
        Me.lblサンプル.TabIndex = 166
        Me.lblサンプル.Text = "φ47"
        '
        'lblサンプルサブ1
        '
        Me.lblサンプルサブ1.AutoSize = True
        Me.lblサンプルサブ1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプルサブ1.Location = New System.Drawing.Point(242, 306)
        Me.lblサンプルサブ1.Name = "lblサンプルサブ1"
        Me.lblサンプルサブ1.Size = New System.Drawing.Size(53, 16)
        Me.lblサンプルサブ1.TabIndex = 167
        Me.lblサンプルサブ1.Text = "+0.016"
        '
        'lblサンプルサブ2
        '
        Me.lblサンプルサブ2.AutoSize = True
        Me.lblサンプルサブ2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblサンプルサブ2.Location = New System.Drawing.Point(250, 322)
        Me.lblサンプルサブ2.Name = "lblサンプルサブ2"
        Me.lblサンプルサブ2.Size = New System.Drawing.Size(16, 16)
        Me.lblサンプルサブ2.TabIndex = 168
        Me.lblサンプルサブ2.Text = "0"
        '
        'btn基準点2
        '
        Me.btn基準点2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn基準点2.Location = New System.Drawing.Point(328, 408)
        Me.btn基準点2.Name = "btn基準点2"
        Me.btn基準点2.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点2.TabIndex = 46
        Me.btn基準点2.Text = "基準点2"
        Me.btn基準点2.UseVisualStyleBackColor = True
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(104, 408)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 45
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn基準点3
        '
        Me.btn基準点3.Location = New System.Drawing.Point(328, 288)
        Me.btn基準点3.Name = "btn基準点3"
        Me.btn基準点3.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点3.TabIndex = 47
        Me.btn基準点3.Text = "基準点3"
        Me.btn基準点3.UseVisualStyleBackColor = True
        '
        'btn更新
        '
        Me.btn更新.Location = New System.Drawing.Point(192, 440)
        Me.btn更新.Name = "btn更新"
        Me.btn更新.Size = New System.Drawing.Size(72, 41)
        Me.btn更新.TabIndex = 49
        Me.btn更新.Text = "出力済み寸法更新"
        Me.btn更新.UseVisualStyleBackColor = True
        '
        'lbl文字サイズ尺度
        '
        Me.lbl文字サイズ尺度.AutoSize = True
        Me.lbl文字サイズ尺度.Location = New System.Drawing.Point(166, 75)
        Me.lbl文字サイズ尺度.Name = "lbl文字サイズ尺度"
        Me.lbl文字サイズ尺度.Size = New System.Drawing.Size(119, 13)
        Me.lbl文字サイズ尺度.TabIndex = 173
        Me.lbl文字サイズ尺度.Text = "公差文字サイズ尺度"
        '
        'lbl上数値_h
        '
        Me.lbl上数値_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl上数値_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl上数値_h.Location = New System.Drawing.Point(432, 176)
        Me.lbl上数値_h.Name = "lbl上数値_h"
        Me.lbl上数値_h.Size = New System.Drawing.Size(64, 20)
        Me.lbl上数値_h.TabIndex = 174
        Me.lbl上数値_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl下数値_h
        '
        Me.lbl下数値_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl下数値_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl下数値_h.Location = New System.Drawing.Point(432, 200)
        Me.lbl下数値_h.Name = "lbl下数値_h"
        Me.lbl下数値_h.Size = New System.Drawing.Size(64, 20)
        Me.lbl下数値_h.TabIndex = 175
        Me.lbl下数値_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl寸法平面
        '
        Me.lbl寸法平面.AutoSize = True
        Me.lbl寸法平面.Location = New System.Drawing.Point(26, 75)
        Me.lbl寸法平面.Name = "lbl寸法平面"
        Me.lbl寸法平面.Size = New System.Drawing.Size(59, 13)
        Me.lbl寸法平面.TabIndex = 176
        Me.lbl寸法平面.Text = "寸法平面"
        Me.lbl寸法平面.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo後文字
        '
        Me.cbo後文字.FormattingEnabled = True
        Me.cbo後文字.Location = New System.Drawing.Point(328, 112)
        Me.cbo後文字.MaxDropDownItems = 20
        Me.cbo後文字.Name = "cbo後文字"
        Me.cbo後文字.Size = New System.Drawing.Size(160, 21)
        Me.cbo後文字.TabIndex = 21
        '
        'cbo前文字
        '
        Me.cbo前文字.FormattingEnabled = True
        Me.cbo前文字.Location = New System.Drawing.Point(88, 112)
        Me.cbo前文字.MaxDropDownItems = 20
        Me.cbo前文字.Name = "cbo前文字"
        Me.cbo前文字.Size = New System.Drawing.Size(160, 21)
        Me.cbo前文字.TabIndex = 10
        '
        'cbo一括寸法
        '
        Me.cbo一括寸法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo一括寸法.FormattingEnabled = True
        Me.cbo一括寸法.Location = New System.Drawing.Point(168, 16)
        Me.cbo一括寸法.Name = "cbo一括寸法"
        Me.cbo一括寸法.Size = New System.Drawing.Size(112, 21)
        Me.cbo一括寸法.TabIndex = 0
        '
        'lbl文字サイズ
        '
        Me.lbl文字サイズ.AutoSize = True
        Me.lbl文字サイズ.Location = New System.Drawing.Point(218, 51)
        Me.lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl文字サイズ.Name = "lbl文字サイズ"
        Me.lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        Me.lbl文字サイズ.TabIndex = 179
        Me.lbl文字サイズ.Text = "文字サイズ"
        Me.lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl矢印種類
        '
        Me.lbl矢印種類.AutoSize = True
        Me.lbl矢印種類.Location = New System.Drawing.Point(50, 259)
        Me.lbl矢印種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl矢印種類.Name = "lbl矢印種類"
        Me.lbl矢印種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl矢印種類.TabIndex = 180
        Me.lbl矢印種類.Text = "矢印種類"
        Me.lbl矢印種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm寸法
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(521, 497)
        Me.Controls.Add(Me.lbl矢印種類)
        Me.Controls.Add(Me.lbl文字サイズ)
        Me.Controls.Add(lbl一括寸法)
        Me.Controls.Add(Me.cbo一括寸法)
        Me.Controls.Add(Me.cbo前文字)
        Me.Controls.Add(Me.cbo後文字)
        Me.Controls.Add(Me.lbl寸法平面)
        Me.Controls.Add(Me.lbl下数値_h)
        Me.Controls.Add(Me.lbl上数値_h)
        Me.Controls.Add(Me.lbl文字サイズ尺度)
        Me.Controls.Add(Me.btn更新)
        Me.Controls.Add(Me.btn基準点3)
        Me.Controls.Add(Me.btn基準点2)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.lblサンプルサブ2)
        Me.Controls.Add(Me.lblサンプルサブ1)
        Me.Controls.Add(Me.lblサンプル)
        Me.Controls.Add(Me.lbl起点オフセット)
        Me.Controls.Add(Me.txt起点オフセット)
        Me.Controls.Add(Me.cbo矢印種類)
        Me.Controls.Add(Me.grp基準点3使用)
        Me.Controls.Add(Me.cbo寸法平面)
        Me.Controls.Add(Me.lbl中文字)
        Me.Controls.Add(Me.txt中文字)
        Me.Controls.Add(Me.cbo規格_数値)
        Me.Controls.Add(Me.cbo規格_頭)
        Me.Controls.Add(Me.lbl後文字)
        Me.Controls.Add(Me.grp数値置き換え使用)
        Me.Controls.Add(Me.lbl前文字)
        Me.Controls.Add(Me.lbl距離)
        Me.Controls.Add(Me.lbl距離_h)
        Me.Controls.Add(Me.lbl矢印サイズ)
        Me.Controls.Add(Me.lbl規格)
        Me.Controls.Add(Me.lbl寸法線延長長さ)
        Me.Controls.Add(Me.lbl延長線長さ)
        Me.Controls.Add(Me.lbl上数値)
        Me.Controls.Add(Me.lbl下数値)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.lbl置き換え)
        Me.Controls.Add(Me.lbl公差)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.grp公差入力)
        Me.Controls.Add(Me.chk寸法線出力)
        Me.Controls.Add(Me.chk寸法補助線出力)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ尺度)
        Me.Controls.Add(Me.txt延長線長さ)
        Me.Controls.Add(Me.txt上数値)
        Me.Controls.Add(Me.txt下数値)
        Me.Controls.Add(Me.txt寸法線延長長さ)
        Me.Controls.Add(Me.cbo規格_分類)
        Me.Controls.Add(lbl寸法種類)
        Me.Controls.Add(Me.cbo寸法種類)
        Me.Controls.Add(Me.cbo公差)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(Me.txt置き換え)
        Me.Controls.Add(Me.txt矢印サイズ)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm寸法"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp公差入力.ResumeLayout(False)
        Me.grp公差入力.PerformLayout()
        Me.grp数値置き換え使用.ResumeLayout(False)
        Me.grp数値置き換え使用.PerformLayout()
        Me.grp基準点3使用.ResumeLayout(False)
        Me.grp基準点3使用.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl前文字 As System.Windows.Forms.Label
    Friend WithEvents lbl距離 As System.Windows.Forms.Label
    Friend WithEvents lbl距離_h As System.Windows.Forms.Label
    Friend WithEvents lbl矢印サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl規格 As System.Windows.Forms.Label
    Friend WithEvents lbl寸法線延長長さ As System.Windows.Forms.Label
    Friend WithEvents lbl延長線長さ As System.Windows.Forms.Label
    Friend WithEvents lbl上数値 As System.Windows.Forms.Label
    Friend WithEvents lbl下数値 As System.Windows.Forms.Label
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents lbl置き換え As System.Windows.Forms.Label
    Friend WithEvents lbl公差 As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents grp公差入力 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo公差入力_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo公差入力_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chk寸法線出力 As System.Windows.Forms.CheckBox
    Friend WithEvents chk寸法補助線出力 As System.Windows.Forms.CheckBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ尺度 As System.Windows.Forms.TextBox
    Friend WithEvents txt延長線長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt上数値 As System.Windows.Forms.TextBox
    Friend WithEvents txt下数値 As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法線延長長さ As System.Windows.Forms.TextBox
    Friend WithEvents cbo規格_分類 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo寸法種類 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo公差 As System.Windows.Forms.ComboBox
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt置き換え As System.Windows.Forms.TextBox
    Friend WithEvents txt矢印サイズ As System.Windows.Forms.TextBox
    Friend WithEvents grp数値置き換え使用 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo数値置き換え使用_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo数値置き換え使用_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl後文字 As System.Windows.Forms.Label
    Friend WithEvents cbo規格_頭 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo規格_数値 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中文字 As System.Windows.Forms.Label
    Friend WithEvents txt中文字 As System.Windows.Forms.TextBox
    Friend WithEvents cbo寸法平面 As System.Windows.Forms.ComboBox
    Friend WithEvents grp基準点3使用 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準点3使用_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準点3使用_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo矢印種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl起点オフセット As System.Windows.Forms.Label
    Friend WithEvents txt起点オフセット As System.Windows.Forms.TextBox
    Friend WithEvents lblサンプル As System.Windows.Forms.Label
    Friend WithEvents lblサンプルサブ1 As System.Windows.Forms.Label
    Friend WithEvents lblサンプルサブ2 As System.Windows.Forms.Label
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn基準点3 As System.Windows.Forms.Button
    Friend WithEvents btn更新 As System.Windows.Forms.Button
    Friend WithEvents lbl文字サイズ尺度 As System.Windows.Forms.Label
    Friend WithEvents lbl上数値_h As System.Windows.Forms.Label
    Friend WithEvents lbl下数値_h As System.Windows.Forms.Label
    Friend WithEvents lbl寸法平面 As System.Windows.Forms.Label
    Friend WithEvents cbo後文字 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo前文字 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl文字サイズ As System.Windows.Forms.Label
    Friend WithEvents lbl矢印種類 As System.Windows.Forms.Label
End Class
