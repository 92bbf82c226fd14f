<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm付属穴入力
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

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm付属穴入力))
        Me.lbl種類 = New System.Windows.Forms.Label()
        Me.lblピッチ_h = New System.Windows.Forms.Label()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lblピッチ = New System.Windows.Forms.Label()
        Me.lbl軸径番号 = New System.Windows.Forms.Label()
        Me.cbo軸径番号 = New System.Windows.Forms.ComboBox()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.lbl基準サイズ = New System.Windows.Forms.Label()
        Me.cbo基準サイズ = New System.Windows.Forms.ComboBox()
        Me.cbo種類 = New System.Windows.Forms.ComboBox()
        Me.cbo基準サイズ_センターB = New System.Windows.Forms.ComboBox()
        Me.cbo基準サイズ_皿ビス = New System.Windows.Forms.ComboBox()
        Me.cbo基準サイズ_センターC = New System.Windows.Forms.ComboBox()
        Me.cbo基準サイズ_テーパ = New System.Windows.Forms.ComboBox()
        Me.cbo基準サイズ_センターA = New System.Windows.Forms.ComboBox()
        Me.lblPCD = New System.Windows.Forms.Label()
        Me.txtPCD = New System.Windows.Forms.TextBox()
        Me.lbl穴数 = New System.Windows.Forms.Label()
        Me.txt穴数 = New System.Windows.Forms.TextBox()
        Me.lbl開始角度 = New System.Windows.Forms.Label()
        Me.txt開始角度 = New System.Windows.Forms.TextBox()
        Me.grp向き = New System.Windows.Forms.GroupBox()
        Me.rdo向き_2 = New System.Windows.Forms.RadioButton()
        Me.rdo向き_1 = New System.Windows.Forms.RadioButton()
        Me.lbl形状 = New System.Windows.Forms.Label()
        Me.cbo形状 = New System.Windows.Forms.ComboBox()
        Me.lbl数値4 = New System.Windows.Forms.Label()
        Me.txt数値4 = New System.Windows.Forms.TextBox()
        Me.lbl数値3 = New System.Windows.Forms.Label()
        Me.txt数値3 = New System.Windows.Forms.TextBox()
        Me.lbl数値2 = New System.Windows.Forms.Label()
        Me.txt数値2 = New System.Windows.Forms.TextBox()
        Me.lbl数値1 = New System.Windows.Forms.Label()
        Me.txt数値1 = New System.Windows.Forms.TextBox()
        Me.lblネジ方向表記 = New System.Windows.Forms.Label()
        Me.cboネジ方向表記 = New System.Windows.Forms.ComboBox()
        Me.lblピッチ表記 = New System.Windows.Forms.Label()
        Me.cboピッチ表記 = New System.Windows.Forms.ComboBox()
        Me.cboピッチ = New System.Windows.Forms.ComboBox()
        Me.grp向き.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl種類
        '
        Me.lbl種類.AutoSize = True
        Me.lbl種類.Location = New System.Drawing.Point(52, 79)
        Me.lbl種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl種類.Name = "lbl種類"
        Me.lbl種類.Size = New System.Drawing.Size(33, 13)
        Me.lbl種類.TabIndex = 247
        Me.lbl種類.Text = "種類"
        Me.lbl種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblピッチ_h
        '
        Me.lblピッチ_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblピッチ_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblピッチ_h.Location = New System.Drawing.Point(328, 168)
        Me.lblピッチ_h.Name = "lblピッチ_h"
        Me.lblピッチ_h.Size = New System.Drawing.Size(56, 20)
        Me.lblピッチ_h.TabIndex = 233
        Me.lblピッチ_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(280, 232)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 22
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lblピッチ
        '
        Me.lblピッチ.AutoSize = True
        Me.lblピッチ.Location = New System.Drawing.Point(284, 171)
        Me.lblピッチ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ.Name = "lblピッチ"
        Me.lblピッチ.Size = New System.Drawing.Size(41, 13)
        Me.lblピッチ.TabIndex = 232
        Me.lblピッチ.Text = "ピッチ"
        Me.lblピッチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl軸径番号
        '
        Me.lbl軸径番号.AutoSize = True
        Me.lbl軸径番号.Location = New System.Drawing.Point(26, 51)
        Me.lbl軸径番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl軸径番号.Name = "lbl軸径番号"
        Me.lbl軸径番号.Size = New System.Drawing.Size(59, 13)
        Me.lbl軸径番号.TabIndex = 230
        Me.lbl軸径番号.Text = "軸径番号"
        Me.lbl軸径番号.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo軸径番号
        '
        Me.cbo軸径番号.CausesValidation = False
        Me.cbo軸径番号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo軸径番号.FormattingEnabled = True
        Me.cbo軸径番号.Location = New System.Drawing.Point(88, 48)
        Me.cbo軸径番号.Name = "cbo軸径番号"
        Me.cbo軸径番号.Size = New System.Drawing.Size(152, 21)
        Me.cbo軸径番号.TabIndex = 0
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(49, 19)
        Me.lblタイトル.TabIndex = 229
        Me.lblタイトル.Text = "軸穴"
        '
        'lbl基準サイズ
        '
        Me.lbl基準サイズ.AutoSize = True
        Me.lbl基準サイズ.Location = New System.Drawing.Point(52, 107)
        Me.lbl基準サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準サイズ.Name = "lbl基準サイズ"
        Me.lbl基準サイズ.Size = New System.Drawing.Size(33, 13)
        Me.lbl基準サイズ.TabIndex = 245
        Me.lbl基準サイズ.Text = "呼び"
        Me.lbl基準サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準サイズ
        '
        Me.cbo基準サイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ.FormattingEnabled = True
        Me.cbo基準サイズ.Location = New System.Drawing.Point(88, 104)
        Me.cbo基準サイズ.MaxDropDownItems = 20
        Me.cbo基準サイズ.Name = "cbo基準サイズ"
        Me.cbo基準サイズ.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ.TabIndex = 3
        '
        'cbo種類
        '
        Me.cbo種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo種類.FormattingEnabled = True
        Me.cbo種類.Location = New System.Drawing.Point(88, 76)
        Me.cbo種類.Name = "cbo種類"
        Me.cbo種類.Size = New System.Drawing.Size(120, 21)
        Me.cbo種類.TabIndex = 1
        '
        'cbo基準サイズ_センターB
        '
        Me.cbo基準サイズ_センターB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_センターB.FormattingEnabled = True
        Me.cbo基準サイズ_センターB.Location = New System.Drawing.Point(120, 132)
        Me.cbo基準サイズ_センターB.MaxDropDownItems = 20
        Me.cbo基準サイズ_センターB.Name = "cbo基準サイズ_センターB"
        Me.cbo基準サイズ_センターB.Size = New System.Drawing.Size(120, 21)
        Me.cbo基準サイズ_センターB.TabIndex = 7
        '
        'cbo基準サイズ_皿ビス
        '
        Me.cbo基準サイズ_皿ビス.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_皿ビス.FormattingEnabled = True
        Me.cbo基準サイズ_皿ビス.Location = New System.Drawing.Point(104, 104)
        Me.cbo基準サイズ_皿ビス.MaxDropDownItems = 20
        Me.cbo基準サイズ_皿ビス.Name = "cbo基準サイズ_皿ビス"
        Me.cbo基準サイズ_皿ビス.Size = New System.Drawing.Size(78, 21)
        Me.cbo基準サイズ_皿ビス.TabIndex = 5
        '
        'cbo基準サイズ_センターC
        '
        Me.cbo基準サイズ_センターC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_センターC.FormattingEnabled = True
        Me.cbo基準サイズ_センターC.Location = New System.Drawing.Point(136, 132)
        Me.cbo基準サイズ_センターC.MaxDropDownItems = 20
        Me.cbo基準サイズ_センターC.Name = "cbo基準サイズ_センターC"
        Me.cbo基準サイズ_センターC.Size = New System.Drawing.Size(104, 21)
        Me.cbo基準サイズ_センターC.TabIndex = 8
        '
        'cbo基準サイズ_テーパ
        '
        Me.cbo基準サイズ_テーパ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_テーパ.FormattingEnabled = True
        Me.cbo基準サイズ_テーパ.Location = New System.Drawing.Point(120, 104)
        Me.cbo基準サイズ_テーパ.MaxDropDownItems = 20
        Me.cbo基準サイズ_テーパ.Name = "cbo基準サイズ_テーパ"
        Me.cbo基準サイズ_テーパ.Size = New System.Drawing.Size(88, 21)
        Me.cbo基準サイズ_テーパ.TabIndex = 4
        '
        'cbo基準サイズ_センターA
        '
        Me.cbo基準サイズ_センターA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準サイズ_センターA.FormattingEnabled = True
        Me.cbo基準サイズ_センターA.Location = New System.Drawing.Point(104, 132)
        Me.cbo基準サイズ_センターA.MaxDropDownItems = 20
        Me.cbo基準サイズ_センターA.Name = "cbo基準サイズ_センターA"
        Me.cbo基準サイズ_センターA.Size = New System.Drawing.Size(104, 21)
        Me.cbo基準サイズ_センターA.TabIndex = 6
        '
        'lblPCD
        '
        Me.lblPCD.AutoSize = True
        Me.lblPCD.Location = New System.Drawing.Point(53, 135)
        Me.lblPCD.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblPCD.Name = "lblPCD"
        Me.lblPCD.Size = New System.Drawing.Size(32, 13)
        Me.lblPCD.TabIndex = 254
        Me.lblPCD.Text = "PCD"
        Me.lblPCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPCD
        '
        Me.txtPCD.Location = New System.Drawing.Point(88, 132)
        Me.txtPCD.Name = "txtPCD"
        Me.txtPCD.Size = New System.Drawing.Size(56, 20)
        Me.txtPCD.TabIndex = 9
        '
        'lbl穴数
        '
        Me.lbl穴数.AutoSize = True
        Me.lbl穴数.Location = New System.Drawing.Point(52, 159)
        Me.lbl穴数.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl穴数.Name = "lbl穴数"
        Me.lbl穴数.Size = New System.Drawing.Size(33, 13)
        Me.lbl穴数.TabIndex = 256
        Me.lbl穴数.Text = "穴数"
        Me.lbl穴数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt穴数
        '
        Me.txt穴数.Location = New System.Drawing.Point(88, 156)
        Me.txt穴数.Name = "txt穴数"
        Me.txt穴数.Size = New System.Drawing.Size(56, 20)
        Me.txt穴数.TabIndex = 10
        '
        'lbl開始角度
        '
        Me.lbl開始角度.AutoSize = True
        Me.lbl開始角度.Location = New System.Drawing.Point(26, 183)
        Me.lbl開始角度.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl開始角度.Name = "lbl開始角度"
        Me.lbl開始角度.Size = New System.Drawing.Size(59, 13)
        Me.lbl開始角度.TabIndex = 258
        Me.lbl開始角度.Text = "開始角度"
        Me.lbl開始角度.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt開始角度
        '
        Me.txt開始角度.Location = New System.Drawing.Point(88, 180)
        Me.txt開始角度.Name = "txt開始角度"
        Me.txt開始角度.Size = New System.Drawing.Size(56, 20)
        Me.txt開始角度.TabIndex = 11
        '
        'grp向き
        '
        Me.grp向き.Controls.Add(Me.rdo向き_2)
        Me.grp向き.Controls.Add(Me.rdo向き_1)
        Me.grp向き.Location = New System.Drawing.Point(80, 208)
        Me.grp向き.Name = "grp向き"
        Me.grp向き.Size = New System.Drawing.Size(98, 45)
        Me.grp向き.TabIndex = 12
        Me.grp向き.TabStop = False
        Me.grp向き.Text = "穴の向き"
        '
        'rdo向き_2
        '
        Me.rdo向き_2.AutoSize = True
        Me.rdo向き_2.Checked = True
        Me.rdo向き_2.Location = New System.Drawing.Point(52, 19)
        Me.rdo向き_2.Name = "rdo向き_2"
        Me.rdo向き_2.Size = New System.Drawing.Size(38, 17)
        Me.rdo向き_2.TabIndex = 14
        Me.rdo向き_2.TabStop = True
        Me.rdo向き_2.Text = "右"
        Me.rdo向き_2.UseVisualStyleBackColor = True
        '
        'rdo向き_1
        '
        Me.rdo向き_1.AutoSize = True
        Me.rdo向き_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo向き_1.Name = "rdo向き_1"
        Me.rdo向き_1.Size = New System.Drawing.Size(38, 17)
        Me.rdo向き_1.TabIndex = 13
        Me.rdo向き_1.Text = "左"
        Me.rdo向き_1.UseVisualStyleBackColor = True
        '
        'lbl形状
        '
        Me.lbl形状.AutoSize = True
        Me.lbl形状.Location = New System.Drawing.Point(52, 203)
        Me.lbl形状.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl形状.Name = "lbl形状"
        Me.lbl形状.Size = New System.Drawing.Size(33, 13)
        Me.lbl形状.TabIndex = 261
        Me.lbl形状.Text = "形状"
        Me.lbl形状.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo形状
        '
        Me.cbo形状.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo形状.FormattingEnabled = True
        Me.cbo形状.Location = New System.Drawing.Point(88, 200)
        Me.cbo形状.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo形状.Name = "cbo形状"
        Me.cbo形状.Size = New System.Drawing.Size(96, 21)
        Me.cbo形状.TabIndex = 2
        '
        'lbl数値4
        '
        Me.lbl数値4.Location = New System.Drawing.Point(245, 123)
        Me.lbl数値4.Name = "lbl数値4"
        Me.lbl数値4.Size = New System.Drawing.Size(80, 13)
        Me.lbl数値4.TabIndex = 269
        Me.lbl数値4.Text = "数値4"
        Me.lbl数値4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt数値4
        '
        Me.txt数値4.Location = New System.Drawing.Point(328, 120)
        Me.txt数値4.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt数値4.Name = "txt数値4"
        Me.txt数値4.Size = New System.Drawing.Size(56, 20)
        Me.txt数値4.TabIndex = 18
        '
        'lbl数値3
        '
        Me.lbl数値3.Location = New System.Drawing.Point(245, 99)
        Me.lbl数値3.Name = "lbl数値3"
        Me.lbl数値3.Size = New System.Drawing.Size(80, 13)
        Me.lbl数値3.TabIndex = 268
        Me.lbl数値3.Text = "数値3"
        Me.lbl数値3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt数値3
        '
        Me.txt数値3.Location = New System.Drawing.Point(328, 96)
        Me.txt数値3.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt数値3.Name = "txt数値3"
        Me.txt数値3.Size = New System.Drawing.Size(56, 20)
        Me.txt数値3.TabIndex = 17
        '
        'lbl数値2
        '
        Me.lbl数値2.Location = New System.Drawing.Point(245, 75)
        Me.lbl数値2.Name = "lbl数値2"
        Me.lbl数値2.Size = New System.Drawing.Size(80, 13)
        Me.lbl数値2.TabIndex = 267
        Me.lbl数値2.Text = "数値2"
        Me.lbl数値2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt数値2
        '
        Me.txt数値2.Location = New System.Drawing.Point(328, 72)
        Me.txt数値2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt数値2.Name = "txt数値2"
        Me.txt数値2.Size = New System.Drawing.Size(56, 20)
        Me.txt数値2.TabIndex = 16
        '
        'lbl数値1
        '
        Me.lbl数値1.Location = New System.Drawing.Point(245, 52)
        Me.lbl数値1.Name = "lbl数値1"
        Me.lbl数値1.Size = New System.Drawing.Size(80, 13)
        Me.lbl数値1.TabIndex = 266
        Me.lbl数値1.Text = "数値1"
        Me.lbl数値1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt数値1
        '
        Me.txt数値1.Location = New System.Drawing.Point(328, 48)
        Me.txt数値1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt数値1.Name = "txt数値1"
        Me.txt数値1.Size = New System.Drawing.Size(56, 20)
        Me.txt数値1.TabIndex = 15
        '
        'lblネジ方向表記
        '
        Me.lblネジ方向表記.AutoSize = True
        Me.lblネジ方向表記.Location = New System.Drawing.Point(242, 196)
        Me.lblネジ方向表記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblネジ方向表記.Name = "lblネジ方向表記"
        Me.lblネジ方向表記.Size = New System.Drawing.Size(83, 13)
        Me.lblネジ方向表記.TabIndex = 273
        Me.lblネジ方向表記.Text = "ネジ方向表記"
        Me.lblネジ方向表記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboネジ方向表記
        '
        Me.cboネジ方向表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboネジ方向表記.FormattingEnabled = True
        Me.cboネジ方向表記.Location = New System.Drawing.Point(328, 192)
        Me.cboネジ方向表記.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboネジ方向表記.Name = "cboネジ方向表記"
        Me.cboネジ方向表記.Size = New System.Drawing.Size(72, 21)
        Me.cboネジ方向表記.TabIndex = 21
        '
        'lblピッチ表記
        '
        Me.lblピッチ表記.AutoSize = True
        Me.lblピッチ表記.Location = New System.Drawing.Point(258, 148)
        Me.lblピッチ表記.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblピッチ表記.Name = "lblピッチ表記"
        Me.lblピッチ表記.Size = New System.Drawing.Size(67, 13)
        Me.lblピッチ表記.TabIndex = 272
        Me.lblピッチ表記.Text = "ピッチ表記"
        Me.lblピッチ表記.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboピッチ表記
        '
        Me.cboピッチ表記.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboピッチ表記.FormattingEnabled = True
        Me.cboピッチ表記.Location = New System.Drawing.Point(328, 144)
        Me.cboピッチ表記.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboピッチ表記.Name = "cboピッチ表記"
        Me.cboピッチ表記.Size = New System.Drawing.Size(88, 21)
        Me.cboピッチ表記.TabIndex = 19
        '
        'cboピッチ
        '
        Me.cboピッチ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboピッチ.FormattingEnabled = True
        Me.cboピッチ.Location = New System.Drawing.Point(344, 168)
        Me.cboピッチ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboピッチ.Name = "cboピッチ"
        Me.cboピッチ.Size = New System.Drawing.Size(72, 21)
        Me.cboピッチ.TabIndex = 20
        '
        'frm付属穴入力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(441, 273)
        Me.Controls.Add(Me.cbo基準サイズ_センターC)
        Me.Controls.Add(Me.cbo基準サイズ_センターB)
        Me.Controls.Add(Me.cbo基準サイズ_センターA)
        Me.Controls.Add(Me.cbo基準サイズ_テーパ)
        Me.Controls.Add(Me.cboピッチ)
        Me.Controls.Add(Me.lblネジ方向表記)
        Me.Controls.Add(Me.cboネジ方向表記)
        Me.Controls.Add(Me.lblピッチ表記)
        Me.Controls.Add(Me.cboピッチ表記)
        Me.Controls.Add(Me.lbl数値4)
        Me.Controls.Add(Me.txt数値4)
        Me.Controls.Add(Me.lbl数値3)
        Me.Controls.Add(Me.txt数値3)
        Me.Controls.Add(Me.lbl数値2)
        Me.Controls.Add(Me.txt数値2)
        Me.Controls.Add(Me.lbl数値1)
        Me.Controls.Add(Me.txt数値1)
        Me.Controls.Add(Me.lbl形状)
        Me.Controls.Add(Me.cbo形状)
        Me.Controls.Add(Me.grp向き)
        Me.Controls.Add(Me.lbl開始角度)
        Me.Controls.Add(Me.txt開始角度)
        Me.Controls.Add(Me.lbl穴数)
        Me.Controls.Add(Me.txt穴数)
        Me.Controls.Add(Me.lblPCD)
        Me.Controls.Add(Me.txtPCD)
        Me.Controls.Add(Me.cbo基準サイズ_皿ビス)
        Me.Controls.Add(Me.lbl種類)
        Me.Controls.Add(Me.cbo種類)
        Me.Controls.Add(Me.lbl基準サイズ)
        Me.Controls.Add(Me.cbo基準サイズ)
        Me.Controls.Add(Me.lblピッチ_h)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblピッチ)
        Me.Controls.Add(Me.lbl軸径番号)
        Me.Controls.Add(Me.cbo軸径番号)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm付属穴入力"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp向き.ResumeLayout(False)
        Me.grp向き.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblピッチ_h As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblピッチ As System.Windows.Forms.Label
    Friend WithEvents lbl軸径番号 As System.Windows.Forms.Label
    Friend WithEvents cbo軸径番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl基準サイズ As System.Windows.Forms.Label
    Friend WithEvents cbo基準サイズ As System.Windows.Forms.ComboBox
    Friend WithEvents cbo種類 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_センターB As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_皿ビス As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_センターC As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_テーパ As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_センターA As System.Windows.Forms.ComboBox
    Friend WithEvents lblPCD As System.Windows.Forms.Label
    Friend WithEvents txtPCD As System.Windows.Forms.TextBox
    Friend WithEvents lbl穴数 As System.Windows.Forms.Label
    Friend WithEvents txt穴数 As System.Windows.Forms.TextBox
    Friend WithEvents lbl開始角度 As System.Windows.Forms.Label
    Friend WithEvents txt開始角度 As System.Windows.Forms.TextBox
    Friend WithEvents grp向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl形状 As System.Windows.Forms.Label
    Friend WithEvents cbo形状 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl数値4 As System.Windows.Forms.Label
    Friend WithEvents txt数値4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl数値3 As System.Windows.Forms.Label
    Friend WithEvents txt数値3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl数値2 As System.Windows.Forms.Label
    Friend WithEvents txt数値2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl数値1 As System.Windows.Forms.Label
    Friend WithEvents txt数値1 As System.Windows.Forms.TextBox
    Friend WithEvents lblネジ方向表記 As System.Windows.Forms.Label
    Friend WithEvents cboネジ方向表記 As System.Windows.Forms.ComboBox
    Friend WithEvents lblピッチ表記 As System.Windows.Forms.Label
    Friend WithEvents cboピッチ表記 As System.Windows.Forms.ComboBox
    Friend WithEvents cboピッチ As System.Windows.Forms.ComboBox
    Friend WithEvents lbl種類 As System.Windows.Forms.Label
End Class
