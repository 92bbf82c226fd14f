<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm精度表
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
        Dim lbl文字サイズ As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm精度表))
        Me.rdo入力種類_2 = New System.Windows.Forms.RadioButton()
        Me.rdo入力種類_1 = New System.Windows.Forms.RadioButton()
        Me.chk真円度使用 = New System.Windows.Forms.CheckBox()
        Me.grp入力種類 = New System.Windows.Forms.GroupBox()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lbl真円度単位 = New System.Windows.Forms.Label()
        Me.txt真円度 = New System.Windows.Forms.TextBox()
        Me.cbo真円度単位 = New System.Windows.Forms.ComboBox()
        Me.lbl図形名 = New System.Windows.Forms.Label()
        Me.lbl図形名_h = New System.Windows.Forms.Label()
        Me.lbl番号 = New System.Windows.Forms.Label()
        Me.lbl番号_h = New System.Windows.Forms.Label()
        Me.lblTopLine = New System.Windows.Forms.Label()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.cbo基準点1 = New System.Windows.Forms.ComboBox()
        Me.lbl基準点1 = New System.Windows.Forms.Label()
        Me.lbl縮尺 = New System.Windows.Forms.Label()
        Me.txt縮尺 = New System.Windows.Forms.TextBox()
        Me.lbl文字オフセット = New System.Windows.Forms.Label()
        Me.txt文字オフセット = New System.Windows.Forms.TextBox()
        Me.txt文字サイズ = New System.Windows.Forms.TextBox()
        Me.chk円筒度使用 = New System.Windows.Forms.CheckBox()
        Me.lbl円筒度単位 = New System.Windows.Forms.Label()
        Me.txt円筒度 = New System.Windows.Forms.TextBox()
        Me.cbo円筒度単位 = New System.Windows.Forms.ComboBox()
        Me.chk静止時使用 = New System.Windows.Forms.CheckBox()
        Me.lbl静止時単位 = New System.Windows.Forms.Label()
        Me.txt静止時 = New System.Windows.Forms.TextBox()
        Me.cbo静止時単位 = New System.Windows.Forms.ComboBox()
        Me.chk回転時使用 = New System.Windows.Forms.CheckBox()
        Me.lbl回転時単位1 = New System.Windows.Forms.Label()
        Me.txt回転時1 = New System.Windows.Forms.TextBox()
        Me.cbo回転時単位 = New System.Windows.Forms.ComboBox()
        Me.chk静バランス使用 = New System.Windows.Forms.CheckBox()
        Me.lbl静バランス単位 = New System.Windows.Forms.Label()
        Me.txt静バランス = New System.Windows.Forms.TextBox()
        Me.chk動バランス使用 = New System.Windows.Forms.CheckBox()
        Me.lbl動バランス単位1 = New System.Windows.Forms.Label()
        Me.txt動バランス1 = New System.Windows.Forms.TextBox()
        Me.cbo動バランス単位 = New System.Windows.Forms.ComboBox()
        Me.lbl振れ = New System.Windows.Forms.Label()
        Me.txt回転時2 = New System.Windows.Forms.TextBox()
        Me.lbl回転時単位2 = New System.Windows.Forms.Label()
        Me.lblアンバランス量 = New System.Windows.Forms.Label()
        Me.lbl動バランス単位2 = New System.Windows.Forms.Label()
        Me.txt動バランス2 = New System.Windows.Forms.TextBox()
        Me.cbo等級 = New System.Windows.Forms.ComboBox()
        Me.chk目標値と保証値 = New System.Windows.Forms.CheckBox()
        Me.lbl項目タイトル = New System.Windows.Forms.Label()
        Me.lbl保証静止時単位 = New System.Windows.Forms.Label()
        Me.txt保証静止時 = New System.Windows.Forms.TextBox()
        Me.cbo保証静止時単位 = New System.Windows.Forms.ComboBox()
        Me.lbl保証円筒度単位 = New System.Windows.Forms.Label()
        Me.txt保証円筒度 = New System.Windows.Forms.TextBox()
        Me.cbo保証円筒度単位 = New System.Windows.Forms.ComboBox()
        Me.lbl保証真円度単位 = New System.Windows.Forms.Label()
        Me.txt保証真円度 = New System.Windows.Forms.TextBox()
        Me.cbo保証真円度単位 = New System.Windows.Forms.ComboBox()
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label()
        lbl文字サイズ = New System.Windows.Forms.Label()
        Me.grp入力種類.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl文字サイズ
        '
        lbl文字サイズ.AutoSize = True
        lbl文字サイズ.Location = New System.Drawing.Point(42, 91)
        lbl文字サイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        lbl文字サイズ.Name = "lbl文字サイズ"
        lbl文字サイズ.Size = New System.Drawing.Size(67, 13)
        lbl文字サイズ.TabIndex = 447
        lbl文字サイズ.Text = "文字サイズ"
        lbl文字サイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdo入力種類_2
        '
        Me.rdo入力種類_2.AutoSize = True
        Me.rdo入力種類_2.Checked = True
        Me.rdo入力種類_2.Location = New System.Drawing.Point(9, 43)
        Me.rdo入力種類_2.Name = "rdo入力種類_2"
        Me.rdo入力種類_2.Size = New System.Drawing.Size(77, 17)
        Me.rdo入力種類_2.TabIndex = 1
        Me.rdo入力種類_2.TabStop = True
        Me.rdo入力種類_2.Text = "直接入力"
        Me.rdo入力種類_2.UseVisualStyleBackColor = True
        '
        'rdo入力種類_1
        '
        Me.rdo入力種類_1.AutoSize = True
        Me.rdo入力種類_1.Location = New System.Drawing.Point(9, 19)
        Me.rdo入力種類_1.Name = "rdo入力種類_1"
        Me.rdo入力種類_1.Size = New System.Drawing.Size(77, 17)
        Me.rdo入力種類_1.TabIndex = 0
        Me.rdo入力種類_1.Text = "規格入力"
        '
        'chk真円度使用
        '
        Me.chk真円度使用.Location = New System.Drawing.Point(240, 104)
        Me.chk真円度使用.Name = "chk真円度使用"
        Me.chk真円度使用.Size = New System.Drawing.Size(72, 24)
        Me.chk真円度使用.TabIndex = 11
        Me.chk真円度使用.Text = "真円度"
        '
        'grp入力種類
        '
        Me.grp入力種類.Controls.Add(Me.rdo入力種類_2)
        Me.grp入力種類.Controls.Add(Me.rdo入力種類_1)
        Me.grp入力種類.Location = New System.Drawing.Point(328, 264)
        Me.grp入力種類.Name = "grp入力種類"
        Me.grp入力種類.Size = New System.Drawing.Size(94, 69)
        Me.grp入力種類.TabIndex = 33
        Me.grp入力種類.TabStop = False
        Me.grp入力種類.Text = "入力種類"
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(208, 352)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 40
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(288, 352)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 41
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(368, 352)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 42
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(448, 352)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 43
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl真円度単位
        '
        Me.lbl真円度単位.AutoSize = True
        Me.lbl真円度単位.Location = New System.Drawing.Point(456, 107)
        Me.lbl真円度単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl真円度単位.Name = "lbl真円度単位"
        Me.lbl真円度単位.Size = New System.Drawing.Size(33, 13)
        Me.lbl真円度単位.TabIndex = 414
        Me.lbl真円度単位.Text = "以内"
        Me.lbl真円度単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt真円度
        '
        Me.txt真円度.Location = New System.Drawing.Point(328, 104)
        Me.txt真円度.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt真円度.Name = "txt真円度"
        Me.txt真円度.Size = New System.Drawing.Size(56, 20)
        Me.txt真円度.TabIndex = 12
        '
        'cbo真円度単位
        '
        Me.cbo真円度単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo真円度単位.FormattingEnabled = True
        Me.cbo真円度単位.Location = New System.Drawing.Point(388, 104)
        Me.cbo真円度単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo真円度単位.Name = "cbo真円度単位"
        Me.cbo真円度単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo真円度単位.TabIndex = 13
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(279, 13)
        Me.lbl図形名.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形名.Name = "lbl図形名"
        Me.lbl図形名.Size = New System.Drawing.Size(46, 13)
        Me.lbl図形名.TabIndex = 406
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
        Me.lbl図形名_h.TabIndex = 405
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(180, 13)
        Me.lbl番号.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl番号.Name = "lbl番号"
        Me.lbl番号.Size = New System.Drawing.Size(33, 13)
        Me.lbl番号.TabIndex = 404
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
        Me.lbl番号_h.TabIndex = 403
        Me.lbl番号_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine
        '
        Me.lblTopLine.BackColor = System.Drawing.Color.Black
        Me.lblTopLine.Location = New System.Drawing.Point(0, 40)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(713, 1)
        Me.lblTopLine.TabIndex = 402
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
        Me.lblタイトル.TabIndex = 401
        Me.lblタイトル.Text = "精度表"
        '
        'cbo基準点1
        '
        Me.cbo基準点1.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo基準点1.CausesValidation = False
        Me.cbo基準点1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準点1.FormattingEnabled = True
        Me.cbo基準点1.Location = New System.Drawing.Point(112, 56)
        Me.cbo基準点1.Name = "cbo基準点1"
        Me.cbo基準点1.Size = New System.Drawing.Size(84, 21)
        Me.cbo基準点1.TabIndex = 0
        '
        'lbl基準点1
        '
        Me.lbl基準点1.AutoSize = True
        Me.lbl基準点1.Location = New System.Drawing.Point(55, 59)
        Me.lbl基準点1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準点1.Name = "lbl基準点1"
        Me.lbl基準点1.Size = New System.Drawing.Size(54, 13)
        Me.lbl基準点1.TabIndex = 443
        Me.lbl基準点1.Text = "基準点１"
        Me.lbl基準点1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl縮尺
        '
        Me.lbl縮尺.AutoSize = True
        Me.lbl縮尺.Location = New System.Drawing.Point(63, 139)
        Me.lbl縮尺.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl縮尺.Name = "lbl縮尺"
        Me.lbl縮尺.Size = New System.Drawing.Size(46, 13)
        Me.lbl縮尺.TabIndex = 449
        Me.lbl縮尺.Text = "行尺度"
        Me.lbl縮尺.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt縮尺
        '
        Me.txt縮尺.Location = New System.Drawing.Point(112, 136)
        Me.txt縮尺.Name = "txt縮尺"
        Me.txt縮尺.Size = New System.Drawing.Size(48, 20)
        Me.txt縮尺.TabIndex = 3
        '
        'lbl文字オフセット
        '
        Me.lbl文字オフセット.AutoSize = True
        Me.lbl文字オフセット.Location = New System.Drawing.Point(23, 115)
        Me.lbl文字オフセット.Name = "lbl文字オフセット"
        Me.lbl文字オフセット.Size = New System.Drawing.Size(86, 13)
        Me.lbl文字オフセット.TabIndex = 448
        Me.lbl文字オフセット.Text = "文字オフセット"
        Me.lbl文字オフセット.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt文字オフセット
        '
        Me.txt文字オフセット.Location = New System.Drawing.Point(112, 112)
        Me.txt文字オフセット.Name = "txt文字オフセット"
        Me.txt文字オフセット.Size = New System.Drawing.Size(48, 20)
        Me.txt文字オフセット.TabIndex = 2
        '
        'txt文字サイズ
        '
        Me.txt文字サイズ.Location = New System.Drawing.Point(112, 88)
        Me.txt文字サイズ.Name = "txt文字サイズ"
        Me.txt文字サイズ.Size = New System.Drawing.Size(48, 20)
        Me.txt文字サイズ.TabIndex = 1
        '
        'chk円筒度使用
        '
        Me.chk円筒度使用.Location = New System.Drawing.Point(240, 136)
        Me.chk円筒度使用.Name = "chk円筒度使用"
        Me.chk円筒度使用.Size = New System.Drawing.Size(72, 24)
        Me.chk円筒度使用.TabIndex = 16
        Me.chk円筒度使用.Text = "円筒度"
        '
        'lbl円筒度単位
        '
        Me.lbl円筒度単位.AutoSize = True
        Me.lbl円筒度単位.Location = New System.Drawing.Point(456, 139)
        Me.lbl円筒度単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl円筒度単位.Name = "lbl円筒度単位"
        Me.lbl円筒度単位.Size = New System.Drawing.Size(33, 13)
        Me.lbl円筒度単位.TabIndex = 453
        Me.lbl円筒度単位.Text = "以内"
        Me.lbl円筒度単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt円筒度
        '
        Me.txt円筒度.Location = New System.Drawing.Point(328, 136)
        Me.txt円筒度.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt円筒度.Name = "txt円筒度"
        Me.txt円筒度.Size = New System.Drawing.Size(56, 20)
        Me.txt円筒度.TabIndex = 17
        '
        'cbo円筒度単位
        '
        Me.cbo円筒度単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo円筒度単位.FormattingEnabled = True
        Me.cbo円筒度単位.Location = New System.Drawing.Point(388, 136)
        Me.cbo円筒度単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo円筒度単位.Name = "cbo円筒度単位"
        Me.cbo円筒度単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo円筒度単位.TabIndex = 18
        '
        'chk静止時使用
        '
        Me.chk静止時使用.Location = New System.Drawing.Point(240, 168)
        Me.chk静止時使用.Name = "chk静止時使用"
        Me.chk静止時使用.Size = New System.Drawing.Size(72, 24)
        Me.chk静止時使用.TabIndex = 21
        Me.chk静止時使用.Text = "静止時"
        '
        'lbl静止時単位
        '
        Me.lbl静止時単位.AutoSize = True
        Me.lbl静止時単位.Location = New System.Drawing.Point(456, 171)
        Me.lbl静止時単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl静止時単位.Name = "lbl静止時単位"
        Me.lbl静止時単位.Size = New System.Drawing.Size(33, 13)
        Me.lbl静止時単位.TabIndex = 457
        Me.lbl静止時単位.Text = "以内"
        Me.lbl静止時単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt静止時
        '
        Me.txt静止時.Location = New System.Drawing.Point(328, 168)
        Me.txt静止時.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt静止時.Name = "txt静止時"
        Me.txt静止時.Size = New System.Drawing.Size(56, 20)
        Me.txt静止時.TabIndex = 22
        '
        'cbo静止時単位
        '
        Me.cbo静止時単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo静止時単位.FormattingEnabled = True
        Me.cbo静止時単位.Location = New System.Drawing.Point(388, 168)
        Me.cbo静止時単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo静止時単位.Name = "cbo静止時単位"
        Me.cbo静止時単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo静止時単位.TabIndex = 23
        '
        'chk回転時使用
        '
        Me.chk回転時使用.Location = New System.Drawing.Point(240, 200)
        Me.chk回転時使用.Name = "chk回転時使用"
        Me.chk回転時使用.Size = New System.Drawing.Size(72, 24)
        Me.chk回転時使用.TabIndex = 26
        Me.chk回転時使用.Text = "回転時"
        '
        'lbl回転時単位1
        '
        Me.lbl回転時単位1.AutoSize = True
        Me.lbl回転時単位1.Location = New System.Drawing.Point(456, 203)
        Me.lbl回転時単位1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl回転時単位1.Name = "lbl回転時単位1"
        Me.lbl回転時単位1.Size = New System.Drawing.Size(60, 13)
        Me.lbl回転時単位1.TabIndex = 461
        Me.lbl回転時単位1.Text = "以内/0～"
        Me.lbl回転時単位1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt回転時1
        '
        Me.txt回転時1.Location = New System.Drawing.Point(328, 200)
        Me.txt回転時1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt回転時1.Name = "txt回転時1"
        Me.txt回転時1.Size = New System.Drawing.Size(56, 20)
        Me.txt回転時1.TabIndex = 27
        '
        'cbo回転時単位
        '
        Me.cbo回転時単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo回転時単位.FormattingEnabled = True
        Me.cbo回転時単位.Location = New System.Drawing.Point(388, 200)
        Me.cbo回転時単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo回転時単位.Name = "cbo回転時単位"
        Me.cbo回転時単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo回転時単位.TabIndex = 28
        '
        'chk静バランス使用
        '
        Me.chk静バランス使用.Location = New System.Drawing.Point(240, 232)
        Me.chk静バランス使用.Name = "chk静バランス使用"
        Me.chk静バランス使用.Size = New System.Drawing.Size(85, 24)
        Me.chk静バランス使用.TabIndex = 30
        Me.chk静バランス使用.Text = "静バランス"
        '
        'lbl静バランス単位
        '
        Me.lbl静バランス単位.AutoSize = True
        Me.lbl静バランス単位.Location = New System.Drawing.Point(388, 235)
        Me.lbl静バランス単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl静バランス単位.Name = "lbl静バランス単位"
        Me.lbl静バランス単位.Size = New System.Drawing.Size(39, 13)
        Me.lbl静バランス単位.TabIndex = 465
        Me.lbl静バランス単位.Text = "g以内"
        Me.lbl静バランス単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt静バランス
        '
        Me.txt静バランス.Location = New System.Drawing.Point(328, 232)
        Me.txt静バランス.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt静バランス.Name = "txt静バランス"
        Me.txt静バランス.Size = New System.Drawing.Size(56, 20)
        Me.txt静バランス.TabIndex = 31
        '
        'chk動バランス使用
        '
        Me.chk動バランス使用.Location = New System.Drawing.Point(240, 280)
        Me.chk動バランス使用.Name = "chk動バランス使用"
        Me.chk動バランス使用.Size = New System.Drawing.Size(85, 24)
        Me.chk動バランス使用.TabIndex = 32
        Me.chk動バランス使用.Text = "動バランス"
        '
        'lbl動バランス単位1
        '
        Me.lbl動バランス単位1.AutoSize = True
        Me.lbl動バランス単位1.Location = New System.Drawing.Point(560, 283)
        Me.lbl動バランス単位1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl動バランス単位1.Name = "lbl動バランス単位1"
        Me.lbl動バランス単位1.Size = New System.Drawing.Size(14, 13)
        Me.lbl動バランス単位1.TabIndex = 469
        Me.lbl動バランス単位1.Text = "/"
        Me.lbl動バランス単位1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt動バランス1
        '
        Me.txt動バランス1.Location = New System.Drawing.Point(432, 280)
        Me.txt動バランス1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt動バランス1.Name = "txt動バランス1"
        Me.txt動バランス1.Size = New System.Drawing.Size(56, 20)
        Me.txt動バランス1.TabIndex = 34
        '
        'cbo動バランス単位
        '
        Me.cbo動バランス単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo動バランス単位.FormattingEnabled = True
        Me.cbo動バランス単位.Location = New System.Drawing.Point(492, 280)
        Me.cbo動バランス単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo動バランス単位.Name = "cbo動バランス単位"
        Me.cbo動バランス単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo動バランス単位.TabIndex = 36
        '
        'lbl振れ
        '
        Me.lbl振れ.AutoSize = True
        Me.lbl振れ.Location = New System.Drawing.Point(201, 171)
        Me.lbl振れ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl振れ.Name = "lbl振れ"
        Me.lbl振れ.Size = New System.Drawing.Size(33, 13)
        Me.lbl振れ.TabIndex = 470
        Me.lbl振れ.Text = "振れ"
        Me.lbl振れ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt回転時2
        '
        Me.txt回転時2.Location = New System.Drawing.Point(520, 200)
        Me.txt回転時2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt回転時2.Name = "txt回転時2"
        Me.txt回転時2.Size = New System.Drawing.Size(56, 20)
        Me.txt回転時2.TabIndex = 30
        '
        'lbl回転時単位2
        '
        Me.lbl回転時単位2.AutoSize = True
        Me.lbl回転時単位2.Location = New System.Drawing.Point(580, 203)
        Me.lbl回転時単位2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl回転時単位2.Name = "lbl回転時単位2"
        Me.lbl回転時単位2.Size = New System.Drawing.Size(28, 13)
        Me.lbl回転時単位2.TabIndex = 472
        Me.lbl回転時単位2.Text = "rpm"
        Me.lbl回転時単位2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblアンバランス量
        '
        Me.lblアンバランス量.AutoSize = True
        Me.lblアンバランス量.Location = New System.Drawing.Point(146, 235)
        Me.lblアンバランス量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblアンバランス量.Name = "lblアンバランス量"
        Me.lblアンバランス量.Size = New System.Drawing.Size(88, 13)
        Me.lblアンバランス量.TabIndex = 473
        Me.lblアンバランス量.Text = "アンバランス量"
        Me.lblアンバランス量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl動バランス単位2
        '
        Me.lbl動バランス単位2.AutoSize = True
        Me.lbl動バランス単位2.Location = New System.Drawing.Point(638, 283)
        Me.lbl動バランス単位2.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl動バランス単位2.Name = "lbl動バランス単位2"
        Me.lbl動バランス単位2.Size = New System.Drawing.Size(54, 13)
        Me.lbl動バランス単位2.TabIndex = 475
        Me.lbl動バランス単位2.Text = "rpm以下"
        Me.lbl動バランス単位2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt動バランス2
        '
        Me.txt動バランス2.Location = New System.Drawing.Point(578, 280)
        Me.txt動バランス2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt動バランス2.Name = "txt動バランス2"
        Me.txt動バランス2.Size = New System.Drawing.Size(56, 20)
        Me.txt動バランス2.TabIndex = 37
        '
        'cbo等級
        '
        Me.cbo等級.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo等級.FormattingEnabled = True
        Me.cbo等級.Location = New System.Drawing.Point(432, 304)
        Me.cbo等級.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo等級.MaxDropDownItems = 12
        Me.cbo等級.Name = "cbo等級"
        Me.cbo等級.Size = New System.Drawing.Size(64, 21)
        Me.cbo等級.TabIndex = 35
        '
        'chk目標値と保証値
        '
        Me.chk目標値と保証値.Location = New System.Drawing.Point(240, 56)
        Me.chk目標値と保証値.Name = "chk目標値と保証値"
        Me.chk目標値と保証値.Size = New System.Drawing.Size(120, 24)
        Me.chk目標値と保証値.TabIndex = 10
        Me.chk目標値と保証値.Text = "目標値と保証値"
        '
        'lbl項目タイトル
        '
        Me.lbl項目タイトル.AutoSize = True
        Me.lbl項目タイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル.Location = New System.Drawing.Point(328, 80)
        Me.lbl項目タイトル.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル.Name = "lbl項目タイトル"
        Me.lbl項目タイトル.Size = New System.Drawing.Size(59, 16)
        Me.lbl項目タイトル.TabIndex = 477
        Me.lbl項目タイトル.Text = "目標値"
        '
        'lbl保証静止時単位
        '
        Me.lbl保証静止時単位.AutoSize = True
        Me.lbl保証静止時単位.Location = New System.Drawing.Point(632, 171)
        Me.lbl保証静止時単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保証静止時単位.Name = "lbl保証静止時単位"
        Me.lbl保証静止時単位.Size = New System.Drawing.Size(33, 13)
        Me.lbl保証静止時単位.TabIndex = 486
        Me.lbl保証静止時単位.Text = "以内"
        Me.lbl保証静止時単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt保証静止時
        '
        Me.txt保証静止時.Location = New System.Drawing.Point(504, 168)
        Me.txt保証静止時.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt保証静止時.Name = "txt保証静止時"
        Me.txt保証静止時.Size = New System.Drawing.Size(56, 20)
        Me.txt保証静止時.TabIndex = 24
        '
        'cbo保証静止時単位
        '
        Me.cbo保証静止時単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo保証静止時単位.FormattingEnabled = True
        Me.cbo保証静止時単位.Location = New System.Drawing.Point(564, 168)
        Me.cbo保証静止時単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo保証静止時単位.Name = "cbo保証静止時単位"
        Me.cbo保証静止時単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo保証静止時単位.TabIndex = 25
        '
        'lbl保証円筒度単位
        '
        Me.lbl保証円筒度単位.AutoSize = True
        Me.lbl保証円筒度単位.Location = New System.Drawing.Point(632, 139)
        Me.lbl保証円筒度単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保証円筒度単位.Name = "lbl保証円筒度単位"
        Me.lbl保証円筒度単位.Size = New System.Drawing.Size(33, 13)
        Me.lbl保証円筒度単位.TabIndex = 485
        Me.lbl保証円筒度単位.Text = "以内"
        Me.lbl保証円筒度単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt保証円筒度
        '
        Me.txt保証円筒度.Location = New System.Drawing.Point(504, 136)
        Me.txt保証円筒度.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt保証円筒度.Name = "txt保証円筒度"
        Me.txt保証円筒度.Size = New System.Drawing.Size(56, 20)
        Me.txt保証円筒度.TabIndex = 19
        '
        'cbo保証円筒度単位
        '
        Me.cbo保証円筒度単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo保証円筒度単位.FormattingEnabled = True
        Me.cbo保証円筒度単位.Location = New System.Drawing.Point(564, 136)
        Me.cbo保証円筒度単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo保証円筒度単位.Name = "cbo保証円筒度単位"
        Me.cbo保証円筒度単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo保証円筒度単位.TabIndex = 20
        '
        'lbl保証真円度単位
        '
        Me.lbl保証真円度単位.AutoSize = True
        Me.lbl保証真円度単位.Location = New System.Drawing.Point(632, 107)
        Me.lbl保証真円度単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl保証真円度単位.Name = "lbl保証真円度単位"
        Me.lbl保証真円度単位.Size = New System.Drawing.Size(33, 13)
        Me.lbl保証真円度単位.TabIndex = 484
        Me.lbl保証真円度単位.Text = "以内"
        Me.lbl保証真円度単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt保証真円度
        '
        Me.txt保証真円度.Location = New System.Drawing.Point(504, 104)
        Me.txt保証真円度.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt保証真円度.Name = "txt保証真円度"
        Me.txt保証真円度.Size = New System.Drawing.Size(56, 20)
        Me.txt保証真円度.TabIndex = 14
        '
        'cbo保証真円度単位
        '
        Me.cbo保証真円度単位.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo保証真円度単位.FormattingEnabled = True
        Me.cbo保証真円度単位.Location = New System.Drawing.Point(564, 104)
        Me.cbo保証真円度単位.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo保証真円度単位.Name = "cbo保証真円度単位"
        Me.cbo保証真円度単位.Size = New System.Drawing.Size(64, 21)
        Me.cbo保証真円度単位.TabIndex = 15
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(504, 80)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(7, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(59, 16)
        Me.lbl項目タイトル2.TabIndex = 487
        Me.lbl項目タイトル2.Text = "保証値"
        '
        'frm精度表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(713, 393)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lbl保証静止時単位)
        Me.Controls.Add(Me.txt保証静止時)
        Me.Controls.Add(Me.cbo保証静止時単位)
        Me.Controls.Add(Me.lbl保証円筒度単位)
        Me.Controls.Add(Me.txt保証円筒度)
        Me.Controls.Add(Me.cbo保証円筒度単位)
        Me.Controls.Add(Me.lbl保証真円度単位)
        Me.Controls.Add(Me.txt保証真円度)
        Me.Controls.Add(Me.cbo保証真円度単位)
        Me.Controls.Add(Me.lbl項目タイトル)
        Me.Controls.Add(Me.chk目標値と保証値)
        Me.Controls.Add(Me.cbo等級)
        Me.Controls.Add(Me.lbl動バランス単位2)
        Me.Controls.Add(Me.txt動バランス2)
        Me.Controls.Add(Me.lblアンバランス量)
        Me.Controls.Add(Me.lbl回転時単位2)
        Me.Controls.Add(Me.txt回転時2)
        Me.Controls.Add(Me.lbl振れ)
        Me.Controls.Add(Me.chk動バランス使用)
        Me.Controls.Add(Me.lbl動バランス単位1)
        Me.Controls.Add(Me.txt動バランス1)
        Me.Controls.Add(Me.cbo動バランス単位)
        Me.Controls.Add(Me.chk静バランス使用)
        Me.Controls.Add(Me.lbl静バランス単位)
        Me.Controls.Add(Me.txt静バランス)
        Me.Controls.Add(Me.chk回転時使用)
        Me.Controls.Add(Me.lbl回転時単位1)
        Me.Controls.Add(Me.txt回転時1)
        Me.Controls.Add(Me.cbo回転時単位)
        Me.Controls.Add(Me.chk静止時使用)
        Me.Controls.Add(Me.lbl静止時単位)
        Me.Controls.Add(Me.txt静止時)
        Me.Controls.Add(Me.cbo静止時単位)
        Me.Controls.Add(Me.chk円筒度使用)
        Me.Controls.Add(Me.lbl円筒度単位)
        Me.Controls.Add(Me.txt円筒度)
        Me.Controls.Add(Me.cbo円筒度単位)
        Me.Controls.Add(Me.lbl縮尺)
        Me.Controls.Add(Me.txt縮尺)
        Me.Controls.Add(Me.lbl文字オフセット)
        Me.Controls.Add(Me.txt文字オフセット)
        Me.Controls.Add(lbl文字サイズ)
        Me.Controls.Add(Me.txt文字サイズ)
        Me.Controls.Add(Me.cbo基準点1)
        Me.Controls.Add(Me.lbl基準点1)
        Me.Controls.Add(Me.chk真円度使用)
        Me.Controls.Add(Me.grp入力種類)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lbl真円度単位)
        Me.Controls.Add(Me.txt真円度)
        Me.Controls.Add(Me.cbo真円度単位)
        Me.Controls.Add(Me.lbl図形名)
        Me.Controls.Add(Me.lbl図形名_h)
        Me.Controls.Add(Me.lbl番号)
        Me.Controls.Add(Me.lbl番号_h)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm精度表"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.grp入力種類.ResumeLayout(False)
        Me.grp入力種類.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo入力種類_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo入力種類_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chk真円度使用 As System.Windows.Forms.CheckBox
    Friend WithEvents grp入力種類 As System.Windows.Forms.GroupBox
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl真円度単位 As System.Windows.Forms.Label
    Friend WithEvents txt真円度 As System.Windows.Forms.TextBox
    Friend WithEvents cbo真円度単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo基準点1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl基準点1 As System.Windows.Forms.Label
    Friend WithEvents lbl縮尺 As System.Windows.Forms.Label
    Friend WithEvents txt縮尺 As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents chk円筒度使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl円筒度単位 As System.Windows.Forms.Label
    Friend WithEvents txt円筒度 As System.Windows.Forms.TextBox
    Friend WithEvents cbo円筒度単位 As System.Windows.Forms.ComboBox
    Friend WithEvents chk静止時使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl静止時単位 As System.Windows.Forms.Label
    Friend WithEvents txt静止時 As System.Windows.Forms.TextBox
    Friend WithEvents cbo静止時単位 As System.Windows.Forms.ComboBox
    Friend WithEvents chk回転時使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl回転時単位1 As System.Windows.Forms.Label
    Friend WithEvents txt回転時1 As System.Windows.Forms.TextBox
    Friend WithEvents cbo回転時単位 As System.Windows.Forms.ComboBox
    Friend WithEvents chk静バランス使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl静バランス単位 As System.Windows.Forms.Label
    Friend WithEvents txt静バランス As System.Windows.Forms.TextBox
    Friend WithEvents chk動バランス使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl動バランス単位1 As System.Windows.Forms.Label
    Friend WithEvents txt動バランス1 As System.Windows.Forms.TextBox
    Friend WithEvents cbo動バランス単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl振れ As System.Windows.Forms.Label
    Friend WithEvents txt回転時2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl回転時単位2 As System.Windows.Forms.Label
    Friend WithEvents lblアンバランス量 As System.Windows.Forms.Label
    Friend WithEvents lbl動バランス単位2 As System.Windows.Forms.Label
    Friend WithEvents txt動バランス2 As System.Windows.Forms.TextBox
    Friend WithEvents cbo等級 As System.Windows.Forms.ComboBox
    Friend WithEvents chk目標値と保証値 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    Friend WithEvents lbl保証静止時単位 As System.Windows.Forms.Label
    Friend WithEvents txt保証静止時 As System.Windows.Forms.TextBox
    Friend WithEvents cbo保証静止時単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl保証円筒度単位 As System.Windows.Forms.Label
    Friend WithEvents txt保証円筒度 As System.Windows.Forms.TextBox
    Friend WithEvents cbo保証円筒度単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl保証真円度単位 As System.Windows.Forms.Label
    Friend WithEvents txt保証真円度 As System.Windows.Forms.TextBox
    Friend WithEvents cbo保証真円度単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
End Class
