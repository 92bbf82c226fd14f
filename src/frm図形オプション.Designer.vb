<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm図形オプション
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
        Dim lbl寸法値水平位置 As System.Windows.Forms.Label
        Dim lbl寸法値垂直位置 As System.Windows.Forms.Label
        Dim lbl寸法値向き As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm図形オプション))
        Me.cbo図面内仕上記号 = New System.Windows.Forms.ComboBox
        Me.lbl図面内仕上記号 = New System.Windows.Forms.Label
        Me.lbl図面枠縦幅補正 = New System.Windows.Forms.Label
        Me.txt図面枠縦幅補正 = New System.Windows.Forms.TextBox
        Me.chk左上使用 = New System.Windows.Forms.CheckBox
        Me.chk上中使用 = New System.Windows.Forms.CheckBox
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl項目タイトル1 = New System.Windows.Forms.Label
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label
        Me.lbl図面枠横幅補正 = New System.Windows.Forms.Label
        Me.txt図面枠横幅補正 = New System.Windows.Forms.TextBox
        Me.lbl上幅 = New System.Windows.Forms.Label
        Me.txt上幅 = New System.Windows.Forms.TextBox
        Me.lbl左幅 = New System.Windows.Forms.Label
        Me.txt左幅 = New System.Windows.Forms.TextBox
        Me.lbl右幅 = New System.Windows.Forms.Label
        Me.txt右幅 = New System.Windows.Forms.TextBox
        Me.lbl下幅 = New System.Windows.Forms.Label
        Me.txt下幅 = New System.Windows.Forms.TextBox
        Me.chk右上使用 = New System.Windows.Forms.CheckBox
        Me.chk左中使用 = New System.Windows.Forms.CheckBox
        Me.chk右中使用 = New System.Windows.Forms.CheckBox
        Me.chk左下使用 = New System.Windows.Forms.CheckBox
        Me.chk下中使用 = New System.Windows.Forms.CheckBox
        Me.chk右下使用 = New System.Windows.Forms.CheckBox
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.btn戻る = New System.Windows.Forms.Button
        Me.grp寸法接尾0省略 = New System.Windows.Forms.GroupBox
        Me.rdo寸法接尾0省略_2 = New System.Windows.Forms.RadioButton
        Me.rdo寸法接尾0省略_1 = New System.Windows.Forms.RadioButton
        Me.lbl寸法精度 = New System.Windows.Forms.Label
        Me.grp寸法接頭0省略 = New System.Windows.Forms.GroupBox
        Me.rdo寸法接頭0省略_2 = New System.Windows.Forms.RadioButton
        Me.rdo寸法接頭0省略_1 = New System.Windows.Forms.RadioButton
        Me.cbo寸法精度 = New System.Windows.Forms.ComboBox
        Me.cbo寸法値水平位置 = New System.Windows.Forms.ComboBox
        Me.cbo寸法値垂直位置 = New System.Windows.Forms.ComboBox
        Me.cbo寸法値向き = New System.Windows.Forms.ComboBox
        Me.chk寸法線内側出力 = New System.Windows.Forms.CheckBox
        Me.lbl項目タイトル4 = New System.Windows.Forms.Label
        Me.lbl項目タイトル3 = New System.Windows.Forms.Label
        Me.chk自動中文字入力 = New System.Windows.Forms.CheckBox
        Me.btn部品 = New System.Windows.Forms.Button
        Me.chk仕上記号で出力 = New System.Windows.Forms.CheckBox
        Me.lbl項目タイトル5 = New System.Windows.Forms.Label
        Me.lbl角処理縦線閾値 = New System.Windows.Forms.Label
        Me.txt角処理縦線閾値 = New System.Windows.Forms.TextBox
        Me.btn前後文字 = New System.Windows.Forms.Button
        Me.btn一括寸法 = New System.Windows.Forms.Button
        Me.lbl図面枠日付区切り = New System.Windows.Forms.Label
        Me.cbo図面枠日付区切り = New System.Windows.Forms.ComboBox
        Me.chk図面枠日付桁数固定 = New System.Windows.Forms.CheckBox
        Me.btn相手先 = New System.Windows.Forms.Button
        Me.btn自社 = New System.Windows.Forms.Button
        Me.btn氏名 = New System.Windows.Forms.Button
        Me.chk検図者使用 = New System.Windows.Forms.CheckBox
        Me.lbl相手先敬称 = New System.Windows.Forms.Label
        Me.cbo相手先敬称 = New System.Windows.Forms.ComboBox
        lbl寸法値水平位置 = New System.Windows.Forms.Label
        lbl寸法値垂直位置 = New System.Windows.Forms.Label
        lbl寸法値向き = New System.Windows.Forms.Label
        Me.grp寸法接尾0省略.SuspendLayout()
        Me.grp寸法接頭0省略.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl寸法値水平位置
        '
        lbl寸法値水平位置.AutoSize = True
        lbl寸法値水平位置.Location = New System.Drawing.Point(19, 243)
        lbl寸法値水平位置.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl寸法値水平位置.Name = "lbl寸法値水平位置"
        lbl寸法値水平位置.Size = New System.Drawing.Size(98, 13)
        lbl寸法値水平位置.TabIndex = 163
        lbl寸法値水平位置.Text = "寸法値水平位置"
        lbl寸法値水平位置.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法値垂直位置
        '
        lbl寸法値垂直位置.AutoSize = True
        lbl寸法値垂直位置.Location = New System.Drawing.Point(19, 219)
        lbl寸法値垂直位置.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl寸法値垂直位置.Name = "lbl寸法値垂直位置"
        lbl寸法値垂直位置.Size = New System.Drawing.Size(98, 13)
        lbl寸法値垂直位置.TabIndex = 162
        lbl寸法値垂直位置.Text = "寸法値垂直位置"
        lbl寸法値垂直位置.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl寸法値向き
        '
        lbl寸法値向き.AutoSize = True
        lbl寸法値向き.Location = New System.Drawing.Point(48, 195)
        lbl寸法値向き.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl寸法値向き.Name = "lbl寸法値向き"
        lbl寸法値向き.Size = New System.Drawing.Size(69, 13)
        lbl寸法値向き.TabIndex = 161
        lbl寸法値向き.Text = "寸法値向き"
        lbl寸法値向き.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo図面内仕上記号
        '
        Me.cbo図面内仕上記号.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo図面内仕上記号.CausesValidation = False
        Me.cbo図面内仕上記号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図面内仕上記号.FormattingEnabled = True
        Me.cbo図面内仕上記号.Location = New System.Drawing.Point(120, 368)
        Me.cbo図面内仕上記号.Name = "cbo図面内仕上記号"
        Me.cbo図面内仕上記号.Size = New System.Drawing.Size(123, 21)
        Me.cbo図面内仕上記号.TabIndex = 15
        '
        'lbl図面内仕上記号
        '
        Me.lbl図面内仕上記号.AutoSize = True
        Me.lbl図面内仕上記号.Location = New System.Drawing.Point(19, 371)
        Me.lbl図面内仕上記号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図面内仕上記号.Name = "lbl図面内仕上記号"
        Me.lbl図面内仕上記号.Size = New System.Drawing.Size(98, 13)
        Me.lbl図面内仕上記号.TabIndex = 37
        Me.lbl図面内仕上記号.Text = "図面内仕上記号"
        Me.lbl図面内仕上記号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl図面枠縦幅補正
        '
        Me.lbl図面枠縦幅補正.AutoSize = True
        Me.lbl図面枠縦幅補正.Location = New System.Drawing.Point(322, 107)
        Me.lbl図面枠縦幅補正.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図面枠縦幅補正.Name = "lbl図面枠縦幅補正"
        Me.lbl図面枠縦幅補正.Size = New System.Drawing.Size(59, 13)
        Me.lbl図面枠縦幅補正.TabIndex = 31
        Me.lbl図面枠縦幅補正.Text = "縦幅補正"
        Me.lbl図面枠縦幅補正.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図面枠縦幅補正
        '
        Me.txt図面枠縦幅補正.Location = New System.Drawing.Point(384, 104)
        Me.txt図面枠縦幅補正.Name = "txt図面枠縦幅補正"
        Me.txt図面枠縦幅補正.Size = New System.Drawing.Size(48, 20)
        Me.txt図面枠縦幅補正.TabIndex = 18
        '
        'chk左上使用
        '
        Me.chk左上使用.Location = New System.Drawing.Point(312, 248)
        Me.chk左上使用.Name = "chk左上使用"
        Me.chk左上使用.Size = New System.Drawing.Size(54, 24)
        Me.chk左上使用.TabIndex = 40
        Me.chk左上使用.Text = "左上"
        '
        'chk上中使用
        '
        Me.chk上中使用.Location = New System.Drawing.Point(448, 248)
        Me.chk上中使用.Name = "chk上中使用"
        Me.chk上中使用.Size = New System.Drawing.Size(54, 24)
        Me.chk上中使用.TabIndex = 41
        Me.chk上中使用.Text = "上中"
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(16, 13)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(134, 19)
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "図形オプション"
        '
        'lbl項目タイトル1
        '
        Me.lbl項目タイトル1.AutoSize = True
        Me.lbl項目タイトル1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル1.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル1.Location = New System.Drawing.Point(112, 344)
        Me.lbl項目タイトル1.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル1.Name = "lbl項目タイトル1"
        Me.lbl項目タイトル1.Size = New System.Drawing.Size(76, 16)
        Me.lbl項目タイトル1.TabIndex = 38
        Me.lbl項目タイトル1.Text = "仕上記号"
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(416, 80)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(59, 16)
        Me.lbl項目タイトル2.TabIndex = 39
        Me.lbl項目タイトル2.Text = "図面枠"
        '
        'lbl図面枠横幅補正
        '
        Me.lbl図面枠横幅補正.AutoSize = True
        Me.lbl図面枠横幅補正.Location = New System.Drawing.Point(322, 131)
        Me.lbl図面枠横幅補正.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図面枠横幅補正.Name = "lbl図面枠横幅補正"
        Me.lbl図面枠横幅補正.Size = New System.Drawing.Size(59, 13)
        Me.lbl図面枠横幅補正.TabIndex = 41
        Me.lbl図面枠横幅補正.Text = "横幅補正"
        Me.lbl図面枠横幅補正.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt図面枠横幅補正
        '
        Me.txt図面枠横幅補正.Location = New System.Drawing.Point(384, 128)
        Me.txt図面枠横幅補正.Name = "txt図面枠横幅補正"
        Me.txt図面枠横幅補正.Size = New System.Drawing.Size(48, 20)
        Me.txt図面枠横幅補正.TabIndex = 19
        '
        'lbl上幅
        '
        Me.lbl上幅.AutoSize = True
        Me.lbl上幅.Location = New System.Drawing.Point(412, 283)
        Me.lbl上幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl上幅.Name = "lbl上幅"
        Me.lbl上幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl上幅.TabIndex = 44
        Me.lbl上幅.Text = "上幅"
        Me.lbl上幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt上幅
        '
        Me.txt上幅.Location = New System.Drawing.Point(448, 280)
        Me.txt上幅.Name = "txt上幅"
        Me.txt上幅.Size = New System.Drawing.Size(48, 20)
        Me.txt上幅.TabIndex = 43
        '
        'lbl左幅
        '
        Me.lbl左幅.AutoSize = True
        Me.lbl左幅.Location = New System.Drawing.Point(372, 307)
        Me.lbl左幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左幅.Name = "lbl左幅"
        Me.lbl左幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl左幅.TabIndex = 46
        Me.lbl左幅.Text = "左幅"
        Me.lbl左幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左幅
        '
        Me.txt左幅.Location = New System.Drawing.Point(408, 304)
        Me.txt左幅.Name = "txt左幅"
        Me.txt左幅.Size = New System.Drawing.Size(48, 20)
        Me.txt左幅.TabIndex = 45
        '
        'lbl右幅
        '
        Me.lbl右幅.AutoSize = True
        Me.lbl右幅.Location = New System.Drawing.Point(468, 307)
        Me.lbl右幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右幅.Name = "lbl右幅"
        Me.lbl右幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl右幅.TabIndex = 48
        Me.lbl右幅.Text = "右幅"
        Me.lbl右幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右幅
        '
        Me.txt右幅.Location = New System.Drawing.Point(504, 304)
        Me.txt右幅.Name = "txt右幅"
        Me.txt右幅.Size = New System.Drawing.Size(48, 20)
        Me.txt右幅.TabIndex = 46
        '
        'lbl下幅
        '
        Me.lbl下幅.AutoSize = True
        Me.lbl下幅.Location = New System.Drawing.Point(412, 331)
        Me.lbl下幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl下幅.Name = "lbl下幅"
        Me.lbl下幅.Size = New System.Drawing.Size(33, 13)
        Me.lbl下幅.TabIndex = 50
        Me.lbl下幅.Text = "下幅"
        Me.lbl下幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt下幅
        '
        Me.txt下幅.Location = New System.Drawing.Point(448, 328)
        Me.txt下幅.Name = "txt下幅"
        Me.txt下幅.Size = New System.Drawing.Size(48, 20)
        Me.txt下幅.TabIndex = 48
        '
        'chk右上使用
        '
        Me.chk右上使用.Location = New System.Drawing.Point(568, 248)
        Me.chk右上使用.Name = "chk右上使用"
        Me.chk右上使用.Size = New System.Drawing.Size(54, 24)
        Me.chk右上使用.TabIndex = 42
        Me.chk右上使用.Text = "右上"
        '
        'chk左中使用
        '
        Me.chk左中使用.Location = New System.Drawing.Point(312, 304)
        Me.chk左中使用.Name = "chk左中使用"
        Me.chk左中使用.Size = New System.Drawing.Size(54, 24)
        Me.chk左中使用.TabIndex = 44
        Me.chk左中使用.Text = "左中"
        '
        'chk右中使用
        '
        Me.chk右中使用.Location = New System.Drawing.Point(568, 304)
        Me.chk右中使用.Name = "chk右中使用"
        Me.chk右中使用.Size = New System.Drawing.Size(54, 24)
        Me.chk右中使用.TabIndex = 47
        Me.chk右中使用.Text = "右中"
        '
        'chk左下使用
        '
        Me.chk左下使用.Location = New System.Drawing.Point(312, 360)
        Me.chk左下使用.Name = "chk左下使用"
        Me.chk左下使用.Size = New System.Drawing.Size(54, 24)
        Me.chk左下使用.TabIndex = 49
        Me.chk左下使用.Text = "左下"
        '
        'chk下中使用
        '
        Me.chk下中使用.Location = New System.Drawing.Point(448, 360)
        Me.chk下中使用.Name = "chk下中使用"
        Me.chk下中使用.Size = New System.Drawing.Size(54, 24)
        Me.chk下中使用.TabIndex = 50
        Me.chk下中使用.Text = "下中"
        '
        'chk右下使用
        '
        Me.chk右下使用.Location = New System.Drawing.Point(568, 360)
        Me.chk右下使用.Name = "chk右下使用"
        Me.chk右下使用.Size = New System.Drawing.Size(54, 24)
        Me.chk右下使用.TabIndex = 51
        Me.chk右下使用.Text = "右下"
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(320, 400)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 52
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(400, 400)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 53
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'grp寸法接尾0省略
        '
        Me.grp寸法接尾0省略.Controls.Add(Me.rdo寸法接尾0省略_2)
        Me.grp寸法接尾0省略.Controls.Add(Me.rdo寸法接尾0省略_1)
        Me.grp寸法接尾0省略.Location = New System.Drawing.Point(160, 104)
        Me.grp寸法接尾0省略.Name = "grp寸法接尾0省略"
        Me.grp寸法接尾0省略.Size = New System.Drawing.Size(130, 45)
        Me.grp寸法接尾0省略.TabIndex = 2
        Me.grp寸法接尾0省略.TabStop = False
        Me.grp寸法接尾0省略.Text = "接尾0表記省略"
        '
        'rdo寸法接尾0省略_2
        '
        Me.rdo寸法接尾0省略_2.AutoSize = True
        Me.rdo寸法接尾0省略_2.Checked = True
        Me.rdo寸法接尾0省略_2.Location = New System.Drawing.Point(65, 19)
        Me.rdo寸法接尾0省略_2.Name = "rdo寸法接尾0省略_2"
        Me.rdo寸法接尾0省略_2.Size = New System.Drawing.Size(59, 17)
        Me.rdo寸法接尾0省略_2.TabIndex = 6
        Me.rdo寸法接尾0省略_2.TabStop = True
        Me.rdo寸法接尾0省略_2.Text = "しない"
        Me.rdo寸法接尾0省略_2.UseVisualStyleBackColor = True
        '
        'rdo寸法接尾0省略_1
        '
        Me.rdo寸法接尾0省略_1.AutoSize = True
        Me.rdo寸法接尾0省略_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo寸法接尾0省略_1.Name = "rdo寸法接尾0省略_1"
        Me.rdo寸法接尾0省略_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo寸法接尾0省略_1.TabIndex = 5
        Me.rdo寸法接尾0省略_1.Text = "する"
        '
        'lbl寸法精度
        '
        Me.lbl寸法精度.AutoSize = True
        Me.lbl寸法精度.Location = New System.Drawing.Point(84, 75)
        Me.lbl寸法精度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl寸法精度.Name = "lbl寸法精度"
        Me.lbl寸法精度.Size = New System.Drawing.Size(33, 13)
        Me.lbl寸法精度.TabIndex = 131
        Me.lbl寸法精度.Text = "精度"
        Me.lbl寸法精度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp寸法接頭0省略
        '
        Me.grp寸法接頭0省略.Controls.Add(Me.rdo寸法接頭0省略_2)
        Me.grp寸法接頭0省略.Controls.Add(Me.rdo寸法接頭0省略_1)
        Me.grp寸法接頭0省略.Location = New System.Drawing.Point(24, 104)
        Me.grp寸法接頭0省略.Name = "grp寸法接頭0省略"
        Me.grp寸法接頭0省略.Size = New System.Drawing.Size(130, 45)
        Me.grp寸法接頭0省略.TabIndex = 1
        Me.grp寸法接頭0省略.TabStop = False
        Me.grp寸法接頭0省略.Text = "接頭0表記省略"
        '
        'rdo寸法接頭0省略_2
        '
        Me.rdo寸法接頭0省略_2.AutoSize = True
        Me.rdo寸法接頭0省略_2.Checked = True
        Me.rdo寸法接頭0省略_2.Location = New System.Drawing.Point(65, 19)
        Me.rdo寸法接頭0省略_2.Name = "rdo寸法接頭0省略_2"
        Me.rdo寸法接頭0省略_2.Size = New System.Drawing.Size(59, 17)
        Me.rdo寸法接頭0省略_2.TabIndex = 3
        Me.rdo寸法接頭0省略_2.TabStop = True
        Me.rdo寸法接頭0省略_2.Text = "しない"
        Me.rdo寸法接頭0省略_2.UseVisualStyleBackColor = True
        '
        'rdo寸法接頭0省略_1
        '
        Me.rdo寸法接頭0省略_1.AutoSize = True
        Me.rdo寸法接頭0省略_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo寸法接頭0省略_1.Name = "rdo寸法接頭0省略_1"
        Me.rdo寸法接頭0省略_1.Size = New System.Drawing.Size(48, 17)
        Me.rdo寸法接頭0省略_1.TabIndex = 2
        Me.rdo寸法接頭0省略_1.Text = "する"
        '
        'cbo寸法精度
        '
        Me.cbo寸法精度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法精度.FormattingEnabled = True
        Me.cbo寸法精度.Location = New System.Drawing.Point(120, 72)
        Me.cbo寸法精度.MaxDropDownItems = 10
        Me.cbo寸法精度.Name = "cbo寸法精度"
        Me.cbo寸法精度.Size = New System.Drawing.Size(96, 21)
        Me.cbo寸法精度.TabIndex = 0
        '
        'cbo寸法値水平位置
        '
        Me.cbo寸法値水平位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法値水平位置.FormattingEnabled = True
        Me.cbo寸法値水平位置.Location = New System.Drawing.Point(120, 240)
        Me.cbo寸法値水平位置.Name = "cbo寸法値水平位置"
        Me.cbo寸法値水平位置.Size = New System.Drawing.Size(120, 21)
        Me.cbo寸法値水平位置.TabIndex = 6
        '
        'cbo寸法値垂直位置
        '
        Me.cbo寸法値垂直位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法値垂直位置.FormattingEnabled = True
        Me.cbo寸法値垂直位置.Location = New System.Drawing.Point(120, 216)
        Me.cbo寸法値垂直位置.Name = "cbo寸法値垂直位置"
        Me.cbo寸法値垂直位置.Size = New System.Drawing.Size(120, 21)
        Me.cbo寸法値垂直位置.TabIndex = 5
        '
        'cbo寸法値向き
        '
        Me.cbo寸法値向き.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo寸法値向き.FormattingEnabled = True
        Me.cbo寸法値向き.Location = New System.Drawing.Point(120, 192)
        Me.cbo寸法値向き.Name = "cbo寸法値向き"
        Me.cbo寸法値向き.Size = New System.Drawing.Size(120, 21)
        Me.cbo寸法値向き.TabIndex = 4
        '
        'chk寸法線内側出力
        '
        Me.chk寸法線内側出力.Location = New System.Drawing.Point(120, 272)
        Me.chk寸法線内側出力.Name = "chk寸法線内側出力"
        Me.chk寸法線内側出力.Size = New System.Drawing.Size(168, 24)
        Me.chk寸法線内側出力.TabIndex = 7
        Me.chk寸法線内側出力.Text = "常に内側の寸法線を出力"
        '
        'lbl項目タイトル4
        '
        Me.lbl項目タイトル4.AutoSize = True
        Me.lbl項目タイトル4.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル4.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル4.Location = New System.Drawing.Point(112, 48)
        Me.lbl項目タイトル4.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル4.Name = "lbl項目タイトル4"
        Me.lbl項目タイトル4.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル4.TabIndex = 165
        Me.lbl項目タイトル4.Text = "寸法"
        '
        'lbl項目タイトル3
        '
        Me.lbl項目タイトル3.AutoSize = True
        Me.lbl項目タイトル3.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル3.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル3.Location = New System.Drawing.Point(312, 224)
        Me.lbl項目タイトル3.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル3.Name = "lbl項目タイトル3"
        Me.lbl項目タイトル3.Size = New System.Drawing.Size(127, 16)
        Me.lbl項目タイトル3.TabIndex = 166
        Me.lbl項目タイトル3.Text = "印刷補正点出力"
        '
        'chk自動中文字入力
        '
        Me.chk自動中文字入力.Location = New System.Drawing.Point(120, 160)
        Me.chk自動中文字入力.Name = "chk自動中文字入力"
        Me.chk自動中文字入力.Size = New System.Drawing.Size(120, 24)
        Me.chk自動中文字入力.TabIndex = 3
        Me.chk自動中文字入力.Text = "自動中文字入力"
        '
        'btn部品
        '
        Me.btn部品.Location = New System.Drawing.Point(528, 180)
        Me.btn部品.Name = "btn部品"
        Me.btn部品.Size = New System.Drawing.Size(56, 25)
        Me.btn部品.TabIndex = 27
        Me.btn部品.Text = "部品"
        Me.btn部品.UseVisualStyleBackColor = True
        '
        'chk仕上記号で出力
        '
        Me.chk仕上記号で出力.Location = New System.Drawing.Point(120, 392)
        Me.chk仕上記号で出力.Name = "chk仕上記号で出力"
        Me.chk仕上記号で出力.Size = New System.Drawing.Size(96, 24)
        Me.chk仕上記号で出力.TabIndex = 16
        Me.chk仕上記号で出力.Text = "記号で出力"
        '
        'lbl項目タイトル5
        '
        Me.lbl項目タイトル5.AutoSize = True
        Me.lbl項目タイトル5.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル5.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル5.Location = New System.Drawing.Point(416, 16)
        Me.lbl項目タイトル5.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル5.Name = "lbl項目タイトル5"
        Me.lbl項目タイトル5.Size = New System.Drawing.Size(95, 16)
        Me.lbl項目タイトル5.TabIndex = 167
        Me.lbl項目タイトル5.Text = "軸とフランジ"
        '
        'lbl角処理縦線閾値
        '
        Me.lbl角処理縦線閾値.AutoSize = True
        Me.lbl角処理縦線閾値.Location = New System.Drawing.Point(323, 43)
        Me.lbl角処理縦線閾値.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl角処理縦線閾値.Name = "lbl角処理縦線閾値"
        Me.lbl角処理縦線閾値.Size = New System.Drawing.Size(98, 13)
        Me.lbl角処理縦線閾値.TabIndex = 169
        Me.lbl角処理縦線閾値.Text = "角処理縦線閾値"
        Me.lbl角処理縦線閾値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt角処理縦線閾値
        '
        Me.txt角処理縦線閾値.Location = New System.Drawing.Point(424, 40)
        Me.txt角処理縦線閾値.Name = "txt角処理縦線閾値"
        Me.txt角処理縦線閾値.Size = New System.Drawing.Size(48, 20)
        Me.txt角処理縦線閾値.TabIndex = 17
        '
        'btn前後文字
        '
        Me.btn前後文字.Location = New System.Drawing.Point(96, 304)
        Me.btn前後文字.Name = "btn前後文字"
        Me.btn前後文字.Size = New System.Drawing.Size(72, 25)
        Me.btn前後文字.TabIndex = 8
        Me.btn前後文字.Text = "前後文字"
        Me.btn前後文字.UseVisualStyleBackColor = True
        '
        'btn一括寸法
        '
        Me.btn一括寸法.Location = New System.Drawing.Point(176, 304)
        Me.btn一括寸法.Name = "btn一括寸法"
        Me.btn一括寸法.Size = New System.Drawing.Size(72, 25)
        Me.btn一括寸法.TabIndex = 9
        Me.btn一括寸法.Text = "一括寸法"
        Me.btn一括寸法.UseVisualStyleBackColor = True
        '
        'lbl図面枠日付区切り
        '
        Me.lbl図面枠日付区切り.AutoSize = True
        Me.lbl図面枠日付区切り.Location = New System.Drawing.Point(442, 107)
        Me.lbl図面枠日付区切り.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図面枠日付区切り.Name = "lbl図面枠日付区切り"
        Me.lbl図面枠日付区切り.Size = New System.Drawing.Size(67, 13)
        Me.lbl図面枠日付区切り.TabIndex = 171
        Me.lbl図面枠日付区切り.Text = "日付区切り"
        Me.lbl図面枠日付区切り.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo図面枠日付区切り
        '
        Me.cbo図面枠日付区切り.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図面枠日付区切り.FormattingEnabled = True
        Me.cbo図面枠日付区切り.Location = New System.Drawing.Point(512, 104)
        Me.cbo図面枠日付区切り.MaxDropDownItems = 10
        Me.cbo図面枠日付区切り.Name = "cbo図面枠日付区切り"
        Me.cbo図面枠日付区切り.Size = New System.Drawing.Size(64, 21)
        Me.cbo図面枠日付区切り.TabIndex = 21
        '
        'chk図面枠日付桁数固定
        '
        Me.chk図面枠日付桁数固定.Location = New System.Drawing.Point(488, 128)
        Me.chk図面枠日付桁数固定.Name = "chk図面枠日付桁数固定"
        Me.chk図面枠日付桁数固定.Size = New System.Drawing.Size(104, 24)
        Me.chk図面枠日付桁数固定.TabIndex = 22
        Me.chk図面枠日付桁数固定.Text = "日付桁数固定"
        '
        'btn相手先
        '
        Me.btn相手先.Location = New System.Drawing.Point(392, 180)
        Me.btn相手先.Name = "btn相手先"
        Me.btn相手先.Size = New System.Drawing.Size(64, 25)
        Me.btn相手先.TabIndex = 25
        Me.btn相手先.Text = "相手先"
        Me.btn相手先.UseVisualStyleBackColor = True
        '
        'btn自社
        '
        Me.btn自社.Location = New System.Drawing.Point(464, 180)
        Me.btn自社.Name = "btn自社"
        Me.btn自社.Size = New System.Drawing.Size(56, 25)
        Me.btn自社.TabIndex = 26
        Me.btn自社.Text = "自社"
        Me.btn自社.UseVisualStyleBackColor = True
        '
        'btn氏名
        '
        Me.btn氏名.Location = New System.Drawing.Point(328, 180)
        Me.btn氏名.Name = "btn氏名"
        Me.btn氏名.Size = New System.Drawing.Size(56, 25)
        Me.btn氏名.TabIndex = 24
        Me.btn氏名.Text = "氏名"
        Me.btn氏名.UseVisualStyleBackColor = True
        '
        'chk検図者使用
        '
        Me.chk検図者使用.Location = New System.Drawing.Point(488, 152)
        Me.chk検図者使用.Name = "chk検図者使用"
        Me.chk検図者使用.Size = New System.Drawing.Size(96, 24)
        Me.chk検図者使用.TabIndex = 23
        Me.chk検図者使用.Text = "検図者使用"
        '
        'lbl相手先敬称
        '
        Me.lbl相手先敬称.AutoSize = True
        Me.lbl相手先敬称.Location = New System.Drawing.Point(309, 155)
        Me.lbl相手先敬称.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl相手先敬称.Name = "lbl相手先敬称"
        Me.lbl相手先敬称.Size = New System.Drawing.Size(72, 13)
        Me.lbl相手先敬称.TabIndex = 173
        Me.lbl相手先敬称.Text = "相手先敬称"
        Me.lbl相手先敬称.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo相手先敬称
        '
        Me.cbo相手先敬称.FormattingEnabled = True
        Me.cbo相手先敬称.Location = New System.Drawing.Point(384, 152)
        Me.cbo相手先敬称.MaxDropDownItems = 10
        Me.cbo相手先敬称.Name = "cbo相手先敬称"
        Me.cbo相手先敬称.Size = New System.Drawing.Size(64, 21)
        Me.cbo相手先敬称.TabIndex = 20
        '
        'frm図形オプション
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(641, 441)
        Me.Controls.Add(Me.lbl相手先敬称)
        Me.Controls.Add(Me.cbo相手先敬称)
        Me.Controls.Add(Me.chk検図者使用)
        Me.Controls.Add(Me.btn氏名)
        Me.Controls.Add(Me.btn自社)
        Me.Controls.Add(Me.btn相手先)
        Me.Controls.Add(Me.chk図面枠日付桁数固定)
        Me.Controls.Add(Me.lbl図面枠日付区切り)
        Me.Controls.Add(Me.cbo図面枠日付区切り)
        Me.Controls.Add(Me.btn一括寸法)
        Me.Controls.Add(Me.btn前後文字)
        Me.Controls.Add(Me.lbl角処理縦線閾値)
        Me.Controls.Add(Me.txt角処理縦線閾値)
        Me.Controls.Add(Me.lbl項目タイトル5)
        Me.Controls.Add(Me.chk仕上記号で出力)
        Me.Controls.Add(Me.btn部品)
        Me.Controls.Add(Me.chk自動中文字入力)
        Me.Controls.Add(Me.lbl項目タイトル3)
        Me.Controls.Add(Me.lbl項目タイトル4)
        Me.Controls.Add(Me.chk寸法線内側出力)
        Me.Controls.Add(lbl寸法値水平位置)
        Me.Controls.Add(Me.cbo寸法値水平位置)
        Me.Controls.Add(lbl寸法値垂直位置)
        Me.Controls.Add(Me.cbo寸法値垂直位置)
        Me.Controls.Add(lbl寸法値向き)
        Me.Controls.Add(Me.cbo寸法値向き)
        Me.Controls.Add(Me.grp寸法接尾0省略)
        Me.Controls.Add(Me.lbl寸法精度)
        Me.Controls.Add(Me.grp寸法接頭0省略)
        Me.Controls.Add(Me.cbo寸法精度)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.chk右下使用)
        Me.Controls.Add(Me.chk下中使用)
        Me.Controls.Add(Me.chk左下使用)
        Me.Controls.Add(Me.chk右中使用)
        Me.Controls.Add(Me.chk左中使用)
        Me.Controls.Add(Me.chk右上使用)
        Me.Controls.Add(Me.lbl下幅)
        Me.Controls.Add(Me.txt下幅)
        Me.Controls.Add(Me.lbl右幅)
        Me.Controls.Add(Me.txt右幅)
        Me.Controls.Add(Me.lbl左幅)
        Me.Controls.Add(Me.txt左幅)
        Me.Controls.Add(Me.lbl上幅)
        Me.Controls.Add(Me.txt上幅)
        Me.Controls.Add(Me.lbl図面枠横幅補正)
        Me.Controls.Add(Me.txt図面枠横幅補正)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl項目タイトル1)
        Me.Controls.Add(Me.cbo図面内仕上記号)
        Me.Controls.Add(Me.lbl図面内仕上記号)
        Me.Controls.Add(Me.lbl図面枠縦幅補正)
        Me.Controls.Add(Me.txt図面枠縦幅補正)
        Me.Controls.Add(Me.chk左上使用)
        Me.Controls.Add(Me.chk上中使用)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm図形オプション"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp寸法接尾0省略.ResumeLayout(False)
        Me.grp寸法接尾0省略.PerformLayout()
        Me.grp寸法接頭0省略.ResumeLayout(False)
        Me.grp寸法接頭0省略.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo図面内仕上記号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl図面内仕上記号 As System.Windows.Forms.Label
    Friend WithEvents lbl図面枠縦幅補正 As System.Windows.Forms.Label
    Friend WithEvents txt図面枠縦幅補正 As System.Windows.Forms.TextBox
    Friend WithEvents chk左上使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk上中使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents lbl図面枠横幅補正 As System.Windows.Forms.Label
    Friend WithEvents txt図面枠横幅補正 As System.Windows.Forms.TextBox
    Friend WithEvents lbl上幅 As System.Windows.Forms.Label
    Friend WithEvents txt上幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl左幅 As System.Windows.Forms.Label
    Friend WithEvents txt左幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl右幅 As System.Windows.Forms.Label
    Friend WithEvents txt右幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl下幅 As System.Windows.Forms.Label
    Friend WithEvents txt下幅 As System.Windows.Forms.TextBox
    Friend WithEvents chk右上使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk左中使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk右中使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk左下使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk下中使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk右下使用 As System.Windows.Forms.CheckBox
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents grp寸法接尾0省略 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo寸法接尾0省略_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo寸法接尾0省略_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl寸法精度 As System.Windows.Forms.Label
    Friend WithEvents grp寸法接頭0省略 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo寸法接頭0省略_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo寸法接頭0省略_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo寸法精度 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo寸法値水平位置 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo寸法値垂直位置 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo寸法値向き As System.Windows.Forms.ComboBox
    Friend WithEvents chk寸法線内側出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl項目タイトル4 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル3 As System.Windows.Forms.Label
    Friend WithEvents chk自動中文字入力 As System.Windows.Forms.CheckBox
    Friend WithEvents btn部品 As System.Windows.Forms.Button
    Friend WithEvents chk仕上記号で出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl項目タイトル5 As System.Windows.Forms.Label
    Friend WithEvents lbl角処理縦線閾値 As System.Windows.Forms.Label
    Friend WithEvents txt角処理縦線閾値 As System.Windows.Forms.TextBox
    Friend WithEvents btn前後文字 As System.Windows.Forms.Button
    Friend WithEvents btn一括寸法 As System.Windows.Forms.Button
    Friend WithEvents lbl図面枠日付区切り As System.Windows.Forms.Label
    Friend WithEvents cbo図面枠日付区切り As System.Windows.Forms.ComboBox
    Friend WithEvents chk図面枠日付桁数固定 As System.Windows.Forms.CheckBox
    Friend WithEvents btn相手先 As System.Windows.Forms.Button
    Friend WithEvents btn自社 As System.Windows.Forms.Button
    Friend WithEvents btn氏名 As System.Windows.Forms.Button
    Friend WithEvents chk検図者使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl相手先敬称 As System.Windows.Forms.Label
    Friend WithEvents cbo相手先敬称 As System.Windows.Forms.ComboBox
End Class
