<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmロール角処理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmロール角処理))
        Me.lbl右開先奥角の大きさ = New System.Windows.Forms.Label()
        Me.txt右開先奥角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl右開先奥角処理 = New System.Windows.Forms.Label()
        Me.cbo右開先奥角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl中央右角の大きさ = New System.Windows.Forms.Label()
        Me.txt中央右角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl中央右角処理 = New System.Windows.Forms.Label()
        Me.cbo中央右角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl右内角の大きさ = New System.Windows.Forms.Label()
        Me.txt右内角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl右内角処理 = New System.Windows.Forms.Label()
        Me.cbo右内角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl右外角の大きさ = New System.Windows.Forms.Label()
        Me.txt右外角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl右外角処理 = New System.Windows.Forms.Label()
        Me.cbo右外角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl中央左角の大きさ = New System.Windows.Forms.Label()
        Me.txt中央左角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl中央左角処理 = New System.Windows.Forms.Label()
        Me.cbo中央左角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl左開先奥角の大きさ = New System.Windows.Forms.Label()
        Me.txt左開先奥角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl左開先奥角処理 = New System.Windows.Forms.Label()
        Me.cbo左開先奥角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl左内角の大きさ = New System.Windows.Forms.Label()
        Me.txt左内角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl左内角処理 = New System.Windows.Forms.Label()
        Me.cbo左内角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl左外角の大きさ = New System.Windows.Forms.Label()
        Me.txt左外角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl左外角処理 = New System.Windows.Forms.Label()
        Me.cbo左外角処理 = New System.Windows.Forms.ComboBox()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.lbl図形名 = New System.Windows.Forms.Label()
        Me.lbl図形名_h = New System.Windows.Forms.Label()
        Me.lbl番号 = New System.Windows.Forms.Label()
        Me.lbl番号_h = New System.Windows.Forms.Label()
        Me.lblTopLine = New System.Windows.Forms.Label()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.lblゴム巻左角の大きさ = New System.Windows.Forms.Label()
        Me.txtゴム巻左角の大きさ = New System.Windows.Forms.TextBox()
        Me.lblゴム巻左角処理 = New System.Windows.Forms.Label()
        Me.cboゴム巻左角処理 = New System.Windows.Forms.ComboBox()
        Me.lblゴム巻右角の大きさ = New System.Windows.Forms.Label()
        Me.txtゴム巻右角の大きさ = New System.Windows.Forms.TextBox()
        Me.lblゴム巻右角処理 = New System.Windows.Forms.Label()
        Me.cboゴム巻右角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl項目タイトル2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl左二段目開先奥角の大きさ = New System.Windows.Forms.Label()
        Me.txt左二段目開先奥角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl左二段目開先奥角処理 = New System.Windows.Forms.Label()
        Me.cbo左二段目開先奥角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl左二段目開先手前角の大きさ = New System.Windows.Forms.Label()
        Me.txt左二段目開先手前角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl左二段目開先手前角処理 = New System.Windows.Forms.Label()
        Me.cbo左二段目開先手前角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl右二段目開先奥角の大きさ = New System.Windows.Forms.Label()
        Me.txt右二段目開先奥角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl右二段目開先奥角処理 = New System.Windows.Forms.Label()
        Me.cbo右二段目開先奥角処理 = New System.Windows.Forms.ComboBox()
        Me.lbl右二段目開先手前角の大きさ = New System.Windows.Forms.Label()
        Me.txt右二段目開先手前角の大きさ = New System.Windows.Forms.TextBox()
        Me.lbl右二段目開先手前角処理 = New System.Windows.Forms.Label()
        Me.cbo右二段目開先手前角処理 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lbl右開先奥角の大きさ
        '
        Me.lbl右開先奥角の大きさ.AutoSize = True
        Me.lbl右開先奥角の大きさ.Location = New System.Drawing.Point(613, 171)
        Me.lbl右開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右開先奥角の大きさ.Name = "lbl右開先奥角の大きさ"
        Me.lbl右開先奥角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右開先奥角の大きさ.TabIndex = 352
        Me.lbl右開先奥角の大きさ.Text = "大きさ"
        Me.lbl右開先奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右開先奥角の大きさ
        '
        Me.txt右開先奥角の大きさ.Location = New System.Drawing.Point(656, 168)
        Me.txt右開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右開先奥角の大きさ.Name = "txt右開先奥角の大きさ"
        Me.txt右開先奥角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右開先奥角の大きさ.TabIndex = 27
        '
        'lbl右開先奥角処理
        '
        Me.lbl右開先奥角処理.AutoSize = True
        Me.lbl右開先奥角処理.Location = New System.Drawing.Point(607, 147)
        Me.lbl右開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右開先奥角処理.Name = "lbl右開先奥角処理"
        Me.lbl右開先奥角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl右開先奥角処理.TabIndex = 351
        Me.lbl右開先奥角処理.Text = "開先奥"
        Me.lbl右開先奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右開先奥角処理
        '
        Me.cbo右開先奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右開先奥角処理.FormattingEnabled = True
        Me.cbo右開先奥角処理.Location = New System.Drawing.Point(656, 144)
        Me.cbo右開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右開先奥角処理.Name = "cbo右開先奥角処理"
        Me.cbo右開先奥角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右開先奥角処理.TabIndex = 26
        '
        'lbl中央右角の大きさ
        '
        Me.lbl中央右角の大きさ.AutoSize = True
        Me.lbl中央右角の大きさ.Location = New System.Drawing.Point(445, 283)
        Me.lbl中央右角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中央右角の大きさ.Name = "lbl中央右角の大きさ"
        Me.lbl中央右角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl中央右角の大きさ.TabIndex = 350
        Me.lbl中央右角の大きさ.Text = "大きさ"
        Me.lbl中央右角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中央右角の大きさ
        '
        Me.txt中央右角の大きさ.Location = New System.Drawing.Point(488, 280)
        Me.txt中央右角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt中央右角の大きさ.Name = "txt中央右角の大きさ"
        Me.txt中央右角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt中央右角の大きさ.TabIndex = 33
        '
        'lbl中央右角処理
        '
        Me.lbl中央右角処理.AutoSize = True
        Me.lbl中央右角処理.Location = New System.Drawing.Point(439, 260)
        Me.lbl中央右角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中央右角処理.Name = "lbl中央右角処理"
        Me.lbl中央右角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl中央右角処理.TabIndex = 349
        Me.lbl中央右角処理.Text = "中央右"
        Me.lbl中央右角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo中央右角処理
        '
        Me.cbo中央右角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo中央右角処理.FormattingEnabled = True
        Me.cbo中央右角処理.Location = New System.Drawing.Point(488, 256)
        Me.cbo中央右角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo中央右角処理.Name = "cbo中央右角処理"
        Me.cbo中央右角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo中央右角処理.TabIndex = 32
        '
        'lbl右内角の大きさ
        '
        Me.lbl右内角の大きさ.AutoSize = True
        Me.lbl右内角の大きさ.Location = New System.Drawing.Point(725, 171)
        Me.lbl右内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右内角の大きさ.Name = "lbl右内角の大きさ"
        Me.lbl右内角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右内角の大きさ.TabIndex = 348
        Me.lbl右内角の大きさ.Text = "大きさ"
        Me.lbl右内角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右内角の大きさ
        '
        Me.txt右内角の大きさ.Location = New System.Drawing.Point(768, 168)
        Me.txt右内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右内角の大きさ.Name = "txt右内角の大きさ"
        Me.txt右内角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右内角の大きさ.TabIndex = 25
        '
        'lbl右内角処理
        '
        Me.lbl右内角処理.AutoSize = True
        Me.lbl右内角処理.Location = New System.Drawing.Point(732, 147)
        Me.lbl右内角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右内角処理.Name = "lbl右内角処理"
        Me.lbl右内角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl右内角処理.TabIndex = 347
        Me.lbl右内角処理.Text = "内径"
        Me.lbl右内角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右内角処理
        '
        Me.cbo右内角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右内角処理.FormattingEnabled = True
        Me.cbo右内角処理.Location = New System.Drawing.Point(768, 144)
        Me.cbo右内角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右内角処理.Name = "cbo右内角処理"
        Me.cbo右内角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右内角処理.TabIndex = 24
        '
        'lbl右外角の大きさ
        '
        Me.lbl右外角の大きさ.AutoSize = True
        Me.lbl右外角の大きさ.Location = New System.Drawing.Point(613, 107)
        Me.lbl右外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右外角の大きさ.Name = "lbl右外角の大きさ"
        Me.lbl右外角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右外角の大きさ.TabIndex = 346
        Me.lbl右外角の大きさ.Text = "大きさ"
        Me.lbl右外角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右外角の大きさ
        '
        Me.txt右外角の大きさ.Location = New System.Drawing.Point(656, 104)
        Me.txt右外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右外角の大きさ.Name = "txt右外角の大きさ"
        Me.txt右外角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右外角の大きさ.TabIndex = 23
        '
        'lbl右外角処理
        '
        Me.lbl右外角処理.AutoSize = True
        Me.lbl右外角処理.Location = New System.Drawing.Point(620, 84)
        Me.lbl右外角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右外角処理.Name = "lbl右外角処理"
        Me.lbl右外角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl右外角処理.TabIndex = 345
        Me.lbl右外角処理.Text = "外径"
        Me.lbl右外角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右外角処理
        '
        Me.cbo右外角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右外角処理.FormattingEnabled = True
        Me.cbo右外角処理.Location = New System.Drawing.Point(656, 80)
        Me.cbo右外角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右外角処理.Name = "cbo右外角処理"
        Me.cbo右外角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右外角処理.TabIndex = 22
        '
        'lbl中央左角の大きさ
        '
        Me.lbl中央左角の大きさ.AutoSize = True
        Me.lbl中央左角の大きさ.Location = New System.Drawing.Point(293, 283)
        Me.lbl中央左角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中央左角の大きさ.Name = "lbl中央左角の大きさ"
        Me.lbl中央左角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl中央左角の大きさ.TabIndex = 344
        Me.lbl中央左角の大きさ.Text = "大きさ"
        Me.lbl中央左角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt中央左角の大きさ
        '
        Me.txt中央左角の大きさ.Location = New System.Drawing.Point(336, 280)
        Me.txt中央左角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt中央左角の大きさ.Name = "txt中央左角の大きさ"
        Me.txt中央左角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt中央左角の大きさ.TabIndex = 13
        '
        'lbl中央左角処理
        '
        Me.lbl中央左角処理.AutoSize = True
        Me.lbl中央左角処理.Location = New System.Drawing.Point(287, 259)
        Me.lbl中央左角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl中央左角処理.Name = "lbl中央左角処理"
        Me.lbl中央左角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl中央左角処理.TabIndex = 343
        Me.lbl中央左角処理.Text = "中央左"
        Me.lbl中央左角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo中央左角処理
        '
        Me.cbo中央左角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo中央左角処理.FormattingEnabled = True
        Me.cbo中央左角処理.Location = New System.Drawing.Point(336, 256)
        Me.cbo中央左角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo中央左角処理.Name = "cbo中央左角処理"
        Me.cbo中央左角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo中央左角処理.TabIndex = 12
        '
        'lbl左開先奥角の大きさ
        '
        Me.lbl左開先奥角の大きさ.AutoSize = True
        Me.lbl左開先奥角の大きさ.Location = New System.Drawing.Point(141, 171)
        Me.lbl左開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左開先奥角の大きさ.Name = "lbl左開先奥角の大きさ"
        Me.lbl左開先奥角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左開先奥角の大きさ.TabIndex = 342
        Me.lbl左開先奥角の大きさ.Text = "大きさ"
        Me.lbl左開先奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左開先奥角の大きさ
        '
        Me.txt左開先奥角の大きさ.Location = New System.Drawing.Point(184, 168)
        Me.txt左開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左開先奥角の大きさ.Name = "txt左開先奥角の大きさ"
        Me.txt左開先奥角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左開先奥角の大きさ.TabIndex = 7
        '
        'lbl左開先奥角処理
        '
        Me.lbl左開先奥角処理.AutoSize = True
        Me.lbl左開先奥角処理.Location = New System.Drawing.Point(135, 148)
        Me.lbl左開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左開先奥角処理.Name = "lbl左開先奥角処理"
        Me.lbl左開先奥角処理.Size = New System.Drawing.Size(46, 13)
        Me.lbl左開先奥角処理.TabIndex = 341
        Me.lbl左開先奥角処理.Text = "開先奥"
        Me.lbl左開先奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左開先奥角処理
        '
        Me.cbo左開先奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左開先奥角処理.FormattingEnabled = True
        Me.cbo左開先奥角処理.Location = New System.Drawing.Point(184, 144)
        Me.cbo左開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左開先奥角処理.Name = "cbo左開先奥角処理"
        Me.cbo左開先奥角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左開先奥角処理.TabIndex = 6
        '
        'lbl左内角の大きさ
        '
        Me.lbl左内角の大きさ.AutoSize = True
        Me.lbl左内角の大きさ.Location = New System.Drawing.Point(29, 171)
        Me.lbl左内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左内角の大きさ.Name = "lbl左内角の大きさ"
        Me.lbl左内角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左内角の大きさ.TabIndex = 340
        Me.lbl左内角の大きさ.Text = "大きさ"
        Me.lbl左内角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左内角の大きさ
        '
        Me.txt左内角の大きさ.Location = New System.Drawing.Point(72, 168)
        Me.txt左内角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左内角の大きさ.Name = "txt左内角の大きさ"
        Me.txt左内角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左内角の大きさ.TabIndex = 5
        '
        'lbl左内角処理
        '
        Me.lbl左内角処理.AutoSize = True
        Me.lbl左内角処理.Location = New System.Drawing.Point(36, 147)
        Me.lbl左内角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左内角処理.Name = "lbl左内角処理"
        Me.lbl左内角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl左内角処理.TabIndex = 339
        Me.lbl左内角処理.Text = "内径"
        Me.lbl左内角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左内角処理
        '
        Me.cbo左内角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左内角処理.FormattingEnabled = True
        Me.cbo左内角処理.Location = New System.Drawing.Point(72, 144)
        Me.cbo左内角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左内角処理.Name = "cbo左内角処理"
        Me.cbo左内角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左内角処理.TabIndex = 4
        '
        'lbl左外角の大きさ
        '
        Me.lbl左外角の大きさ.AutoSize = True
        Me.lbl左外角の大きさ.Location = New System.Drawing.Point(141, 107)
        Me.lbl左外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左外角の大きさ.Name = "lbl左外角の大きさ"
        Me.lbl左外角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左外角の大きさ.TabIndex = 338
        Me.lbl左外角の大きさ.Text = "大きさ"
        Me.lbl左外角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左外角の大きさ
        '
        Me.txt左外角の大きさ.Location = New System.Drawing.Point(184, 104)
        Me.txt左外角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左外角の大きさ.Name = "txt左外角の大きさ"
        Me.txt左外角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左外角の大きさ.TabIndex = 3
        '
        'lbl左外角処理
        '
        Me.lbl左外角処理.AutoSize = True
        Me.lbl左外角処理.Location = New System.Drawing.Point(148, 84)
        Me.lbl左外角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左外角処理.Name = "lbl左外角処理"
        Me.lbl左外角処理.Size = New System.Drawing.Size(33, 13)
        Me.lbl左外角処理.TabIndex = 337
        Me.lbl左外角処理.Text = "外径"
        Me.lbl左外角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左外角処理
        '
        Me.cbo左外角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左外角処理.FormattingEnabled = True
        Me.cbo左外角処理.Location = New System.Drawing.Point(184, 80)
        Me.cbo左外角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左外角処理.Name = "cbo左外角処理"
        Me.cbo左外角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左外角処理.TabIndex = 2
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(576, 280)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 34
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'lbl図形名
        '
        Me.lbl図形名.AutoSize = True
        Me.lbl図形名.Location = New System.Drawing.Point(271, 13)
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
        Me.lbl図形名_h.Location = New System.Drawing.Point(320, 10)
        Me.lbl図形名_h.Name = "lbl図形名_h"
        Me.lbl図形名_h.Size = New System.Drawing.Size(186, 20)
        Me.lbl図形名_h.TabIndex = 335
        Me.lbl図形名_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl番号
        '
        Me.lbl番号.AutoSize = True
        Me.lbl番号.Location = New System.Drawing.Point(172, 13)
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
        Me.lbl番号_h.Location = New System.Drawing.Point(208, 10)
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
        Me.lblTopLine.Size = New System.Drawing.Size(849, 1)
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
        Me.lblタイトル.Size = New System.Drawing.Size(124, 19)
        Me.lblタイトル.TabIndex = 331
        Me.lblタイトル.Text = "ロール角処理"
        '
        'lblゴム巻左角の大きさ
        '
        Me.lblゴム巻左角の大きさ.AutoSize = True
        Me.lblゴム巻左角の大きさ.Location = New System.Drawing.Point(29, 107)
        Me.lblゴム巻左角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム巻左角の大きさ.Name = "lblゴム巻左角の大きさ"
        Me.lblゴム巻左角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lblゴム巻左角の大きさ.TabIndex = 356
        Me.lblゴム巻左角の大きさ.Text = "大きさ"
        Me.lblゴム巻左角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム巻左角の大きさ
        '
        Me.txtゴム巻左角の大きさ.Location = New System.Drawing.Point(72, 104)
        Me.txtゴム巻左角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム巻左角の大きさ.Name = "txtゴム巻左角の大きさ"
        Me.txtゴム巻左角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム巻左角の大きさ.TabIndex = 1
        '
        'lblゴム巻左角処理
        '
        Me.lblゴム巻左角処理.AutoSize = True
        Me.lblゴム巻左角処理.Location = New System.Drawing.Point(27, 84)
        Me.lblゴム巻左角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム巻左角処理.Name = "lblゴム巻左角処理"
        Me.lblゴム巻左角処理.Size = New System.Drawing.Size(42, 13)
        Me.lblゴム巻左角処理.TabIndex = 355
        Me.lblゴム巻左角処理.Text = "ゴム巻"
        Me.lblゴム巻左角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboゴム巻左角処理
        '
        Me.cboゴム巻左角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム巻左角処理.FormattingEnabled = True
        Me.cboゴム巻左角処理.Location = New System.Drawing.Point(72, 80)
        Me.cboゴム巻左角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboゴム巻左角処理.Name = "cboゴム巻左角処理"
        Me.cboゴム巻左角処理.Size = New System.Drawing.Size(56, 21)
        Me.cboゴム巻左角処理.TabIndex = 0
        '
        'lblゴム巻右角の大きさ
        '
        Me.lblゴム巻右角の大きさ.AutoSize = True
        Me.lblゴム巻右角の大きさ.Location = New System.Drawing.Point(725, 107)
        Me.lblゴム巻右角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム巻右角の大きさ.Name = "lblゴム巻右角の大きさ"
        Me.lblゴム巻右角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lblゴム巻右角の大きさ.TabIndex = 360
        Me.lblゴム巻右角の大きさ.Text = "大きさ"
        Me.lblゴム巻右角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtゴム巻右角の大きさ
        '
        Me.txtゴム巻右角の大きさ.Location = New System.Drawing.Point(768, 104)
        Me.txtゴム巻右角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtゴム巻右角の大きさ.Name = "txtゴム巻右角の大きさ"
        Me.txtゴム巻右角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txtゴム巻右角の大きさ.TabIndex = 21
        '
        'lblゴム巻右角処理
        '
        Me.lblゴム巻右角処理.AutoSize = True
        Me.lblゴム巻右角処理.Location = New System.Drawing.Point(723, 84)
        Me.lblゴム巻右角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム巻右角処理.Name = "lblゴム巻右角処理"
        Me.lblゴム巻右角処理.Size = New System.Drawing.Size(42, 13)
        Me.lblゴム巻右角処理.TabIndex = 359
        Me.lblゴム巻右角処理.Text = "ゴム巻"
        Me.lblゴム巻右角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboゴム巻右角処理
        '
        Me.cboゴム巻右角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboゴム巻右角処理.FormattingEnabled = True
        Me.cboゴム巻右角処理.Location = New System.Drawing.Point(768, 80)
        Me.cboゴム巻右角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cboゴム巻右角処理.Name = "cboゴム巻右角処理"
        Me.cboゴム巻右角処理.Size = New System.Drawing.Size(56, 21)
        Me.cboゴム巻右角処理.TabIndex = 20
        '
        'lbl項目タイトル2
        '
        Me.lbl項目タイトル2.AutoSize = True
        Me.lbl項目タイトル2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl項目タイトル2.ForeColor = System.Drawing.Color.Blue
        Me.lbl項目タイトル2.Location = New System.Drawing.Point(72, 56)
        Me.lbl項目タイトル2.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lbl項目タイトル2.Name = "lbl項目タイトル2"
        Me.lbl項目タイトル2.Size = New System.Drawing.Size(42, 16)
        Me.lbl項目タイトル2.TabIndex = 361
        Me.lbl項目タイトル2.Text = "左側"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(768, 56)
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 16)
        Me.Label5.TabIndex = 362
        Me.Label5.Text = "右側"
        '
        'lbl左二段目開先奥角の大きさ
        '
        Me.lbl左二段目開先奥角の大きさ.AutoSize = True
        Me.lbl左二段目開先奥角の大きさ.Location = New System.Drawing.Point(293, 227)
        Me.lbl左二段目開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左二段目開先奥角の大きさ.Name = "lbl左二段目開先奥角の大きさ"
        Me.lbl左二段目開先奥角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左二段目開先奥角の大きさ.TabIndex = 370
        Me.lbl左二段目開先奥角の大きさ.Text = "大きさ"
        Me.lbl左二段目開先奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左二段目開先奥角の大きさ
        '
        Me.txt左二段目開先奥角の大きさ.Location = New System.Drawing.Point(336, 224)
        Me.txt左二段目開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左二段目開先奥角の大きさ.Name = "txt左二段目開先奥角の大きさ"
        Me.txt左二段目開先奥角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左二段目開先奥角の大きさ.TabIndex = 11
        '
        'lbl左二段目開先奥角処理
        '
        Me.lbl左二段目開先奥角処理.AutoSize = True
        Me.lbl左二段目開先奥角処理.Location = New System.Drawing.Point(254, 203)
        Me.lbl左二段目開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左二段目開先奥角処理.Name = "lbl左二段目開先奥角処理"
        Me.lbl左二段目開先奥角処理.Size = New System.Drawing.Size(79, 13)
        Me.lbl左二段目開先奥角処理.TabIndex = 369
        Me.lbl左二段目開先奥角処理.Text = "2段目開先奥"
        Me.lbl左二段目開先奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左二段目開先奥角処理
        '
        Me.cbo左二段目開先奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左二段目開先奥角処理.FormattingEnabled = True
        Me.cbo左二段目開先奥角処理.Location = New System.Drawing.Point(336, 200)
        Me.cbo左二段目開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左二段目開先奥角処理.Name = "cbo左二段目開先奥角処理"
        Me.cbo左二段目開先奥角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左二段目開先奥角処理.TabIndex = 10
        '
        'lbl左二段目開先手前角の大きさ
        '
        Me.lbl左二段目開先手前角の大きさ.AutoSize = True
        Me.lbl左二段目開先手前角の大きさ.Location = New System.Drawing.Point(141, 227)
        Me.lbl左二段目開先手前角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左二段目開先手前角の大きさ.Name = "lbl左二段目開先手前角の大きさ"
        Me.lbl左二段目開先手前角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl左二段目開先手前角の大きさ.TabIndex = 368
        Me.lbl左二段目開先手前角の大きさ.Text = "大きさ"
        Me.lbl左二段目開先手前角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt左二段目開先手前角の大きさ
        '
        Me.txt左二段目開先手前角の大きさ.Location = New System.Drawing.Point(184, 224)
        Me.txt左二段目開先手前角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt左二段目開先手前角の大きさ.Name = "txt左二段目開先手前角の大きさ"
        Me.txt左二段目開先手前角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt左二段目開先手前角の大きさ.TabIndex = 9
        '
        'lbl左二段目開先手前角処理
        '
        Me.lbl左二段目開先手前角処理.AutoSize = True
        Me.lbl左二段目開先手前角処理.Location = New System.Drawing.Point(89, 204)
        Me.lbl左二段目開先手前角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl左二段目開先手前角処理.Name = "lbl左二段目開先手前角処理"
        Me.lbl左二段目開先手前角処理.Size = New System.Drawing.Size(92, 13)
        Me.lbl左二段目開先手前角処理.TabIndex = 367
        Me.lbl左二段目開先手前角処理.Text = "2段目開先手前"
        Me.lbl左二段目開先手前角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo左二段目開先手前角処理
        '
        Me.cbo左二段目開先手前角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo左二段目開先手前角処理.FormattingEnabled = True
        Me.cbo左二段目開先手前角処理.Location = New System.Drawing.Point(184, 200)
        Me.cbo左二段目開先手前角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo左二段目開先手前角処理.Name = "cbo左二段目開先手前角処理"
        Me.cbo左二段目開先手前角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo左二段目開先手前角処理.TabIndex = 8
        '
        'lbl右二段目開先奥角の大きさ
        '
        Me.lbl右二段目開先奥角の大きさ.AutoSize = True
        Me.lbl右二段目開先奥角の大きさ.Location = New System.Drawing.Point(445, 227)
        Me.lbl右二段目開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右二段目開先奥角の大きさ.Name = "lbl右二段目開先奥角の大きさ"
        Me.lbl右二段目開先奥角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右二段目開先奥角の大きさ.TabIndex = 378
        Me.lbl右二段目開先奥角の大きさ.Text = "大きさ"
        Me.lbl右二段目開先奥角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右二段目開先奥角の大きさ
        '
        Me.txt右二段目開先奥角の大きさ.Location = New System.Drawing.Point(488, 224)
        Me.txt右二段目開先奥角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右二段目開先奥角の大きさ.Name = "txt右二段目開先奥角の大きさ"
        Me.txt右二段目開先奥角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右二段目開先奥角の大きさ.TabIndex = 31
        '
        'lbl右二段目開先奥角処理
        '
        Me.lbl右二段目開先奥角処理.AutoSize = True
        Me.lbl右二段目開先奥角処理.Location = New System.Drawing.Point(406, 203)
        Me.lbl右二段目開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右二段目開先奥角処理.Name = "lbl右二段目開先奥角処理"
        Me.lbl右二段目開先奥角処理.Size = New System.Drawing.Size(79, 13)
        Me.lbl右二段目開先奥角処理.TabIndex = 377
        Me.lbl右二段目開先奥角処理.Text = "2段目開先奥"
        Me.lbl右二段目開先奥角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右二段目開先奥角処理
        '
        Me.cbo右二段目開先奥角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右二段目開先奥角処理.FormattingEnabled = True
        Me.cbo右二段目開先奥角処理.Location = New System.Drawing.Point(488, 200)
        Me.cbo右二段目開先奥角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右二段目開先奥角処理.Name = "cbo右二段目開先奥角処理"
        Me.cbo右二段目開先奥角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右二段目開先奥角処理.TabIndex = 30
        '
        'lbl右二段目開先手前角の大きさ
        '
        Me.lbl右二段目開先手前角の大きさ.AutoSize = True
        Me.lbl右二段目開先手前角の大きさ.Location = New System.Drawing.Point(613, 227)
        Me.lbl右二段目開先手前角の大きさ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右二段目開先手前角の大きさ.Name = "lbl右二段目開先手前角の大きさ"
        Me.lbl右二段目開先手前角の大きさ.Size = New System.Drawing.Size(40, 13)
        Me.lbl右二段目開先手前角の大きさ.TabIndex = 376
        Me.lbl右二段目開先手前角の大きさ.Text = "大きさ"
        Me.lbl右二段目開先手前角の大きさ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt右二段目開先手前角の大きさ
        '
        Me.txt右二段目開先手前角の大きさ.Location = New System.Drawing.Point(656, 224)
        Me.txt右二段目開先手前角の大きさ.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txt右二段目開先手前角の大きさ.Name = "txt右二段目開先手前角の大きさ"
        Me.txt右二段目開先手前角の大きさ.Size = New System.Drawing.Size(56, 20)
        Me.txt右二段目開先手前角の大きさ.TabIndex = 29
        '
        'lbl右二段目開先手前角処理
        '
        Me.lbl右二段目開先手前角処理.AutoSize = True
        Me.lbl右二段目開先手前角処理.Location = New System.Drawing.Point(561, 204)
        Me.lbl右二段目開先手前角処理.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl右二段目開先手前角処理.Name = "lbl右二段目開先手前角処理"
        Me.lbl右二段目開先手前角処理.Size = New System.Drawing.Size(92, 13)
        Me.lbl右二段目開先手前角処理.TabIndex = 375
        Me.lbl右二段目開先手前角処理.Text = "2段目開先手前"
        Me.lbl右二段目開先手前角処理.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo右二段目開先手前角処理
        '
        Me.cbo右二段目開先手前角処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo右二段目開先手前角処理.FormattingEnabled = True
        Me.cbo右二段目開先手前角処理.Location = New System.Drawing.Point(656, 200)
        Me.cbo右二段目開先手前角処理.Margin = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.cbo右二段目開先手前角処理.Name = "cbo右二段目開先手前角処理"
        Me.cbo右二段目開先手前角処理.Size = New System.Drawing.Size(56, 21)
        Me.cbo右二段目開先手前角処理.TabIndex = 28
        '
        'frmロール角処理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(849, 321)
        Me.Controls.Add(Me.lbl右二段目開先奥角の大きさ)
        Me.Controls.Add(Me.txt右二段目開先奥角の大きさ)
        Me.Controls.Add(Me.lbl右二段目開先奥角処理)
        Me.Controls.Add(Me.cbo右二段目開先奥角処理)
        Me.Controls.Add(Me.lbl右二段目開先手前角の大きさ)
        Me.Controls.Add(Me.txt右二段目開先手前角の大きさ)
        Me.Controls.Add(Me.lbl右二段目開先手前角処理)
        Me.Controls.Add(Me.cbo右二段目開先手前角処理)
        Me.Controls.Add(Me.lbl左二段目開先奥角の大きさ)
        Me.Controls.Add(Me.txt左二段目開先奥角の大きさ)
        Me.Controls.Add(Me.lbl左二段目開先奥角処理)
        Me.Controls.Add(Me.cbo左二段目開先奥角処理)
        Me.Controls.Add(Me.lbl左二段目開先手前角の大きさ)
        Me.Controls.Add(Me.txt左二段目開先手前角の大きさ)
        Me.Controls.Add(Me.lbl左二段目開先手前角処理)
        Me.Controls.Add(Me.cbo左二段目開先手前角処理)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl項目タイトル2)
        Me.Controls.Add(Me.lblゴム巻右角の大きさ)
        Me.Controls.Add(Me.txtゴム巻右角の大きさ)
        Me.Controls.Add(Me.lblゴム巻右角処理)
        Me.Controls.Add(Me.cboゴム巻右角処理)
        Me.Controls.Add(Me.lblゴム巻左角の大きさ)
        Me.Controls.Add(Me.txtゴム巻左角の大きさ)
        Me.Controls.Add(Me.lblゴム巻左角処理)
        Me.Controls.Add(Me.cboゴム巻左角処理)
        Me.Controls.Add(Me.lbl右開先奥角の大きさ)
        Me.Controls.Add(Me.txt右開先奥角の大きさ)
        Me.Controls.Add(Me.lbl右開先奥角処理)
        Me.Controls.Add(Me.cbo右開先奥角処理)
        Me.Controls.Add(Me.lbl中央右角の大きさ)
        Me.Controls.Add(Me.txt中央右角の大きさ)
        Me.Controls.Add(Me.lbl中央右角処理)
        Me.Controls.Add(Me.cbo中央右角処理)
        Me.Controls.Add(Me.lbl右内角の大きさ)
        Me.Controls.Add(Me.txt右内角の大きさ)
        Me.Controls.Add(Me.lbl右内角処理)
        Me.Controls.Add(Me.cbo右内角処理)
        Me.Controls.Add(Me.lbl右外角の大きさ)
        Me.Controls.Add(Me.txt右外角の大きさ)
        Me.Controls.Add(Me.lbl右外角処理)
        Me.Controls.Add(Me.cbo右外角処理)
        Me.Controls.Add(Me.lbl中央左角の大きさ)
        Me.Controls.Add(Me.txt中央左角の大きさ)
        Me.Controls.Add(Me.lbl中央左角処理)
        Me.Controls.Add(Me.cbo中央左角処理)
        Me.Controls.Add(Me.lbl左開先奥角の大きさ)
        Me.Controls.Add(Me.txt左開先奥角の大きさ)
        Me.Controls.Add(Me.lbl左開先奥角処理)
        Me.Controls.Add(Me.cbo左開先奥角処理)
        Me.Controls.Add(Me.lbl左内角の大きさ)
        Me.Controls.Add(Me.txt左内角の大きさ)
        Me.Controls.Add(Me.lbl左内角処理)
        Me.Controls.Add(Me.cbo左内角処理)
        Me.Controls.Add(Me.lbl左外角の大きさ)
        Me.Controls.Add(Me.txt左外角の大きさ)
        Me.Controls.Add(Me.lbl左外角処理)
        Me.Controls.Add(Me.cbo左外角処理)
        Me.Controls.Add(Me.btn戻る)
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
        Me.Name = "frmロール角処理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl右開先奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右開先奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右開先奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右開先奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中央右角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt中央右角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl中央右角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo中央右角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl右内角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右内角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右内角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右内角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl右外角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右外角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右外角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右外角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中央左角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt中央左角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl中央左角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo中央左角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl左開先奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左開先奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左開先奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左開先奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl左内角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左内角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左内角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左内角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl左外角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左外角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左外角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左外角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lblゴム巻左角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txtゴム巻左角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lblゴム巻左角処理 As System.Windows.Forms.Label
    Friend WithEvents cboゴム巻左角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lblゴム巻右角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txtゴム巻右角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lblゴム巻右角処理 As System.Windows.Forms.Label
    Friend WithEvents cboゴム巻右角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl左二段目開先奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左二段目開先奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左二段目開先奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左二段目開先奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl左二段目開先手前角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt左二段目開先手前角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左二段目開先手前角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo左二段目開先手前角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl右二段目開先奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右二段目開先奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右二段目開先奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右二段目開先奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl右二段目開先手前角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt右二段目開先手前角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右二段目開先手前角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo右二段目開先手前角処理 As System.Windows.Forms.ComboBox
End Class
