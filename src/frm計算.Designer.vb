<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm計算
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm計算))
        Me.btn戻る = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lbl慣性モーメントG1_h = New System.Windows.Forms.Label
        Me.lbl慣性モーメントG = New System.Windows.Forms.Label
        Me.lbl重量1_h = New System.Windows.Forms.Label
        Me.lbl重量 = New System.Windows.Forms.Label
        Me.lblゴム重量1_h = New System.Windows.Forms.Label
        Me.lblゴム重量 = New System.Windows.Forms.Label
        Me.lbl芯金重量1_h = New System.Windows.Forms.Label
        Me.lbl芯金重量 = New System.Windows.Forms.Label
        Me.lbl芯金重量1_単位 = New System.Windows.Forms.Label
        Me.lblゴム重量1_単位 = New System.Windows.Forms.Label
        Me.lbl重量1_単位 = New System.Windows.Forms.Label
        Me.lbl慣性モーメントG1_単位 = New System.Windows.Forms.Label
        Me.lbl慣性モーメントG2_単位 = New System.Windows.Forms.Label
        Me.lbl慣性モーメントG2_h = New System.Windows.Forms.Label
        Me.lbl慣性モーメントJ2_単位 = New System.Windows.Forms.Label
        Me.lbl慣性モーメントJ2_h = New System.Windows.Forms.Label
        Me.lbl慣性モーメントJ1_単位 = New System.Windows.Forms.Label
        Me.lbl慣性モーメントJ1_h = New System.Windows.Forms.Label
        Me.lbl慣性モーメントJ = New System.Windows.Forms.Label
        Me.lblトルク2_単位 = New System.Windows.Forms.Label
        Me.lblトルク2_h = New System.Windows.Forms.Label
        Me.lblトルク1_単位 = New System.Windows.Forms.Label
        Me.lblトルク1_h = New System.Windows.Forms.Label
        Me.lblトルク = New System.Windows.Forms.Label
        Me.lbl重量2_単位 = New System.Windows.Forms.Label
        Me.lblゴム重量2_単位 = New System.Windows.Forms.Label
        Me.lbl芯金重量2_単位 = New System.Windows.Forms.Label
        Me.lbl重量2_h = New System.Windows.Forms.Label
        Me.lblゴム重量2_h = New System.Windows.Forms.Label
        Me.lbl芯金重量2_h = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(248, 192)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 203
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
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
        Me.lblタイトル.TabIndex = 204
        Me.lblタイトル.Text = "計算"
        '
        'lbl慣性モーメントG1_h
        '
        Me.lbl慣性モーメントG1_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl慣性モーメントG1_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl慣性モーメントG1_h.Location = New System.Drawing.Point(144, 104)
        Me.lbl慣性モーメントG1_h.Name = "lbl慣性モーメントG1_h"
        Me.lbl慣性モーメントG1_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl慣性モーメントG1_h.TabIndex = 225
        Me.lbl慣性モーメントG1_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl慣性モーメントG
        '
        Me.lbl慣性モーメントG.AutoSize = True
        Me.lbl慣性モーメントG.Location = New System.Drawing.Point(22, 107)
        Me.lbl慣性モーメントG.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメントG.Name = "lbl慣性モーメントG"
        Me.lbl慣性モーメントG.Size = New System.Drawing.Size(119, 13)
        Me.lbl慣性モーメントG.TabIndex = 224
        Me.lbl慣性モーメントG.Text = "慣性モーメント(GD2)"
        Me.lbl慣性モーメントG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl重量1_h
        '
        Me.lbl重量1_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl重量1_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl重量1_h.Location = New System.Drawing.Point(144, 80)
        Me.lbl重量1_h.Name = "lbl重量1_h"
        Me.lbl重量1_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl重量1_h.TabIndex = 223
        Me.lbl重量1_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl重量
        '
        Me.lbl重量.Location = New System.Drawing.Point(88, 83)
        Me.lbl重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl重量.Name = "lbl重量"
        Me.lbl重量.Size = New System.Drawing.Size(53, 13)
        Me.lbl重量.TabIndex = 222
        Me.lbl重量.Text = "重量"
        Me.lbl重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblゴム重量1_h
        '
        Me.lblゴム重量1_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblゴム重量1_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblゴム重量1_h.Enabled = False
        Me.lblゴム重量1_h.Location = New System.Drawing.Point(144, 56)
        Me.lblゴム重量1_h.Name = "lblゴム重量1_h"
        Me.lblゴム重量1_h.Size = New System.Drawing.Size(88, 20)
        Me.lblゴム重量1_h.TabIndex = 221
        Me.lblゴム重量1_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblゴム重量
        '
        Me.lblゴム重量.AutoSize = True
        Me.lblゴム重量.Enabled = False
        Me.lblゴム重量.Location = New System.Drawing.Point(86, 59)
        Me.lblゴム重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム重量.Name = "lblゴム重量"
        Me.lblゴム重量.Size = New System.Drawing.Size(55, 13)
        Me.lblゴム重量.TabIndex = 220
        Me.lblゴム重量.Text = "ゴム重量"
        Me.lblゴム重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl芯金重量1_h
        '
        Me.lbl芯金重量1_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl芯金重量1_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl芯金重量1_h.Enabled = False
        Me.lbl芯金重量1_h.Location = New System.Drawing.Point(144, 32)
        Me.lbl芯金重量1_h.Name = "lbl芯金重量1_h"
        Me.lbl芯金重量1_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl芯金重量1_h.TabIndex = 219
        Me.lbl芯金重量1_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl芯金重量
        '
        Me.lbl芯金重量.AutoSize = True
        Me.lbl芯金重量.Enabled = False
        Me.lbl芯金重量.Location = New System.Drawing.Point(82, 35)
        Me.lbl芯金重量.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl芯金重量.Name = "lbl芯金重量"
        Me.lbl芯金重量.Size = New System.Drawing.Size(59, 13)
        Me.lbl芯金重量.TabIndex = 218
        Me.lbl芯金重量.Text = "芯金重量"
        Me.lbl芯金重量.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl芯金重量1_単位
        '
        Me.lbl芯金重量1_単位.AutoSize = True
        Me.lbl芯金重量1_単位.Enabled = False
        Me.lbl芯金重量1_単位.Location = New System.Drawing.Point(235, 35)
        Me.lbl芯金重量1_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl芯金重量1_単位.Name = "lbl芯金重量1_単位"
        Me.lbl芯金重量1_単位.Size = New System.Drawing.Size(22, 13)
        Me.lbl芯金重量1_単位.TabIndex = 226
        Me.lbl芯金重量1_単位.Text = "kgf"
        Me.lbl芯金重量1_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblゴム重量1_単位
        '
        Me.lblゴム重量1_単位.AutoSize = True
        Me.lblゴム重量1_単位.Enabled = False
        Me.lblゴム重量1_単位.Location = New System.Drawing.Point(235, 59)
        Me.lblゴム重量1_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム重量1_単位.Name = "lblゴム重量1_単位"
        Me.lblゴム重量1_単位.Size = New System.Drawing.Size(22, 13)
        Me.lblゴム重量1_単位.TabIndex = 227
        Me.lblゴム重量1_単位.Text = "kgf"
        Me.lblゴム重量1_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl重量1_単位
        '
        Me.lbl重量1_単位.AutoSize = True
        Me.lbl重量1_単位.Location = New System.Drawing.Point(235, 83)
        Me.lbl重量1_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl重量1_単位.Name = "lbl重量1_単位"
        Me.lbl重量1_単位.Size = New System.Drawing.Size(22, 13)
        Me.lbl重量1_単位.TabIndex = 228
        Me.lbl重量1_単位.Text = "kgf"
        Me.lbl重量1_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメントG1_単位
        '
        Me.lbl慣性モーメントG1_単位.AutoSize = True
        Me.lbl慣性モーメントG1_単位.Location = New System.Drawing.Point(235, 107)
        Me.lbl慣性モーメントG1_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメントG1_単位.Name = "lbl慣性モーメントG1_単位"
        Me.lbl慣性モーメントG1_単位.Size = New System.Drawing.Size(51, 13)
        Me.lbl慣性モーメントG1_単位.TabIndex = 229
        Me.lbl慣性モーメントG1_単位.Text = "kgf・cm2"
        Me.lbl慣性モーメントG1_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメントG2_単位
        '
        Me.lbl慣性モーメントG2_単位.AutoSize = True
        Me.lbl慣性モーメントG2_単位.Location = New System.Drawing.Point(387, 107)
        Me.lbl慣性モーメントG2_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメントG2_単位.Name = "lbl慣性モーメントG2_単位"
        Me.lbl慣性モーメントG2_単位.Size = New System.Drawing.Size(45, 13)
        Me.lbl慣性モーメントG2_単位.TabIndex = 231
        Me.lbl慣性モーメントG2_単位.Text = "kgf・m2"
        Me.lbl慣性モーメントG2_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメントG2_h
        '
        Me.lbl慣性モーメントG2_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl慣性モーメントG2_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl慣性モーメントG2_h.Location = New System.Drawing.Point(296, 104)
        Me.lbl慣性モーメントG2_h.Name = "lbl慣性モーメントG2_h"
        Me.lbl慣性モーメントG2_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl慣性モーメントG2_h.TabIndex = 230
        Me.lbl慣性モーメントG2_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl慣性モーメントJ2_単位
        '
        Me.lbl慣性モーメントJ2_単位.AutoSize = True
        Me.lbl慣性モーメントJ2_単位.Location = New System.Drawing.Point(387, 131)
        Me.lbl慣性モーメントJ2_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメントJ2_単位.Name = "lbl慣性モーメントJ2_単位"
        Me.lbl慣性モーメントJ2_単位.Size = New System.Drawing.Size(42, 13)
        Me.lbl慣性モーメントJ2_単位.TabIndex = 236
        Me.lbl慣性モーメントJ2_単位.Text = "kg・m2"
        Me.lbl慣性モーメントJ2_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメントJ2_h
        '
        Me.lbl慣性モーメントJ2_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl慣性モーメントJ2_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl慣性モーメントJ2_h.Location = New System.Drawing.Point(296, 128)
        Me.lbl慣性モーメントJ2_h.Name = "lbl慣性モーメントJ2_h"
        Me.lbl慣性モーメントJ2_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl慣性モーメントJ2_h.TabIndex = 235
        Me.lbl慣性モーメントJ2_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl慣性モーメントJ1_単位
        '
        Me.lbl慣性モーメントJ1_単位.AutoSize = True
        Me.lbl慣性モーメントJ1_単位.Location = New System.Drawing.Point(235, 131)
        Me.lbl慣性モーメントJ1_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメントJ1_単位.Name = "lbl慣性モーメントJ1_単位"
        Me.lbl慣性モーメントJ1_単位.Size = New System.Drawing.Size(48, 13)
        Me.lbl慣性モーメントJ1_単位.TabIndex = 234
        Me.lbl慣性モーメントJ1_単位.Text = "kg・cm2"
        Me.lbl慣性モーメントJ1_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl慣性モーメントJ1_h
        '
        Me.lbl慣性モーメントJ1_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl慣性モーメントJ1_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl慣性モーメントJ1_h.Location = New System.Drawing.Point(144, 128)
        Me.lbl慣性モーメントJ1_h.Name = "lbl慣性モーメントJ1_h"
        Me.lbl慣性モーメントJ1_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl慣性モーメントJ1_h.TabIndex = 233
        Me.lbl慣性モーメントJ1_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl慣性モーメントJ
        '
        Me.lbl慣性モーメントJ.AutoSize = True
        Me.lbl慣性モーメントJ.Location = New System.Drawing.Point(42, 131)
        Me.lbl慣性モーメントJ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl慣性モーメントJ.Name = "lbl慣性モーメントJ"
        Me.lbl慣性モーメントJ.Size = New System.Drawing.Size(99, 13)
        Me.lbl慣性モーメントJ.TabIndex = 232
        Me.lbl慣性モーメントJ.Text = "慣性モーメント(J)"
        Me.lbl慣性モーメントJ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblトルク2_単位
        '
        Me.lblトルク2_単位.AutoSize = True
        Me.lblトルク2_単位.Location = New System.Drawing.Point(387, 155)
        Me.lblトルク2_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblトルク2_単位.Name = "lblトルク2_単位"
        Me.lblトルク2_単位.Size = New System.Drawing.Size(32, 13)
        Me.lblトルク2_単位.TabIndex = 241
        Me.lblトルク2_単位.Text = "N・m"
        Me.lblトルク2_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblトルク2_h
        '
        Me.lblトルク2_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblトルク2_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblトルク2_h.Location = New System.Drawing.Point(296, 152)
        Me.lblトルク2_h.Name = "lblトルク2_h"
        Me.lblトルク2_h.Size = New System.Drawing.Size(88, 20)
        Me.lblトルク2_h.TabIndex = 240
        Me.lblトルク2_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblトルク1_単位
        '
        Me.lblトルク1_単位.AutoSize = True
        Me.lblトルク1_単位.Location = New System.Drawing.Point(235, 155)
        Me.lblトルク1_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblトルク1_単位.Name = "lblトルク1_単位"
        Me.lblトルク1_単位.Size = New System.Drawing.Size(35, 13)
        Me.lblトルク1_単位.TabIndex = 239
        Me.lblトルク1_単位.Text = "kg・m"
        Me.lblトルク1_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblトルク1_h
        '
        Me.lblトルク1_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblトルク1_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblトルク1_h.Location = New System.Drawing.Point(144, 152)
        Me.lblトルク1_h.Name = "lblトルク1_h"
        Me.lblトルク1_h.Size = New System.Drawing.Size(88, 20)
        Me.lblトルク1_h.TabIndex = 238
        Me.lblトルク1_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblトルク
        '
        Me.lblトルク.AutoSize = True
        Me.lblトルク.Location = New System.Drawing.Point(104, 155)
        Me.lblトルク.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblトルク.Name = "lblトルク"
        Me.lblトルク.Size = New System.Drawing.Size(37, 13)
        Me.lblトルク.TabIndex = 237
        Me.lblトルク.Text = "トルク"
        Me.lblトルク.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl重量2_単位
        '
        Me.lbl重量2_単位.AutoSize = True
        Me.lbl重量2_単位.Location = New System.Drawing.Point(387, 83)
        Me.lbl重量2_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl重量2_単位.Name = "lbl重量2_単位"
        Me.lbl重量2_単位.Size = New System.Drawing.Size(16, 13)
        Me.lbl重量2_単位.TabIndex = 247
        Me.lbl重量2_単位.Text = "N"
        Me.lbl重量2_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblゴム重量2_単位
        '
        Me.lblゴム重量2_単位.AutoSize = True
        Me.lblゴム重量2_単位.Enabled = False
        Me.lblゴム重量2_単位.Location = New System.Drawing.Point(387, 59)
        Me.lblゴム重量2_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblゴム重量2_単位.Name = "lblゴム重量2_単位"
        Me.lblゴム重量2_単位.Size = New System.Drawing.Size(16, 13)
        Me.lblゴム重量2_単位.TabIndex = 246
        Me.lblゴム重量2_単位.Text = "N"
        Me.lblゴム重量2_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl芯金重量2_単位
        '
        Me.lbl芯金重量2_単位.AutoSize = True
        Me.lbl芯金重量2_単位.Enabled = False
        Me.lbl芯金重量2_単位.Location = New System.Drawing.Point(387, 35)
        Me.lbl芯金重量2_単位.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl芯金重量2_単位.Name = "lbl芯金重量2_単位"
        Me.lbl芯金重量2_単位.Size = New System.Drawing.Size(16, 13)
        Me.lbl芯金重量2_単位.TabIndex = 245
        Me.lbl芯金重量2_単位.Text = "N"
        Me.lbl芯金重量2_単位.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl重量2_h
        '
        Me.lbl重量2_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl重量2_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl重量2_h.Location = New System.Drawing.Point(296, 80)
        Me.lbl重量2_h.Name = "lbl重量2_h"
        Me.lbl重量2_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl重量2_h.TabIndex = 244
        Me.lbl重量2_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblゴム重量2_h
        '
        Me.lblゴム重量2_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblゴム重量2_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblゴム重量2_h.Enabled = False
        Me.lblゴム重量2_h.Location = New System.Drawing.Point(296, 56)
        Me.lblゴム重量2_h.Name = "lblゴム重量2_h"
        Me.lblゴム重量2_h.Size = New System.Drawing.Size(88, 20)
        Me.lblゴム重量2_h.TabIndex = 243
        Me.lblゴム重量2_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl芯金重量2_h
        '
        Me.lbl芯金重量2_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl芯金重量2_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl芯金重量2_h.Enabled = False
        Me.lbl芯金重量2_h.Location = New System.Drawing.Point(296, 32)
        Me.lbl芯金重量2_h.Name = "lbl芯金重量2_h"
        Me.lbl芯金重量2_h.Size = New System.Drawing.Size(88, 20)
        Me.lbl芯金重量2_h.TabIndex = 242
        Me.lbl芯金重量2_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm計算
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(465, 233)
        Me.Controls.Add(Me.lbl重量2_単位)
        Me.Controls.Add(Me.lblゴム重量2_単位)
        Me.Controls.Add(Me.lbl芯金重量2_単位)
        Me.Controls.Add(Me.lbl重量2_h)
        Me.Controls.Add(Me.lblゴム重量2_h)
        Me.Controls.Add(Me.lbl芯金重量2_h)
        Me.Controls.Add(Me.lblトルク2_単位)
        Me.Controls.Add(Me.lblトルク2_h)
        Me.Controls.Add(Me.lblトルク1_単位)
        Me.Controls.Add(Me.lblトルク1_h)
        Me.Controls.Add(Me.lblトルク)
        Me.Controls.Add(Me.lbl慣性モーメントJ2_単位)
        Me.Controls.Add(Me.lbl慣性モーメントJ2_h)
        Me.Controls.Add(Me.lbl慣性モーメントJ1_単位)
        Me.Controls.Add(Me.lbl慣性モーメントJ1_h)
        Me.Controls.Add(Me.lbl慣性モーメントJ)
        Me.Controls.Add(Me.lbl慣性モーメントG2_単位)
        Me.Controls.Add(Me.lbl慣性モーメントG2_h)
        Me.Controls.Add(Me.lbl慣性モーメントG1_単位)
        Me.Controls.Add(Me.lbl重量1_単位)
        Me.Controls.Add(Me.lblゴム重量1_単位)
        Me.Controls.Add(Me.lbl芯金重量1_単位)
        Me.Controls.Add(Me.lbl慣性モーメントG1_h)
        Me.Controls.Add(Me.lbl慣性モーメントG)
        Me.Controls.Add(Me.lbl重量1_h)
        Me.Controls.Add(Me.lbl重量)
        Me.Controls.Add(Me.lblゴム重量1_h)
        Me.Controls.Add(Me.lblゴム重量)
        Me.Controls.Add(Me.lbl芯金重量1_h)
        Me.Controls.Add(Me.lbl芯金重量)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.lblタイトル)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm計算"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントG1_h As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントG As System.Windows.Forms.Label
    Friend WithEvents lbl重量1_h As System.Windows.Forms.Label
    Friend WithEvents lbl重量 As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量1_h As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量 As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量1_h As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量 As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量1_単位 As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量1_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl重量1_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントG1_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントG2_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントG2_h As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントJ2_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントJ2_h As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントJ1_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントJ1_h As System.Windows.Forms.Label
    Friend WithEvents lbl慣性モーメントJ As System.Windows.Forms.Label
    Friend WithEvents lblトルク2_単位 As System.Windows.Forms.Label
    Friend WithEvents lblトルク2_h As System.Windows.Forms.Label
    Friend WithEvents lblトルク1_単位 As System.Windows.Forms.Label
    Friend WithEvents lblトルク1_h As System.Windows.Forms.Label
    Friend WithEvents lblトルク As System.Windows.Forms.Label
    Friend WithEvents lbl重量2_単位 As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量2_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量2_単位 As System.Windows.Forms.Label
    Friend WithEvents lbl重量2_h As System.Windows.Forms.Label
    Friend WithEvents lblゴム重量2_h As System.Windows.Forms.Label
    Friend WithEvents lbl芯金重量2_h As System.Windows.Forms.Label
End Class
