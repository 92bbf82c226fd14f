<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOリング
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOリング))
        Me.lbl外径_h = New System.Windows.Forms.Label
        Me.lbl呼び = New System.Windows.Forms.Label
        Me.cbo型種類 = New System.Windows.Forms.ComboBox
        Me.lbl外径 = New System.Windows.Forms.Label
        Me.btn戻る = New System.Windows.Forms.Button
        Me.btn初期化 = New System.Windows.Forms.Button
        Me.lbl型種類 = New System.Windows.Forms.Label
        Me.btn作図 = New System.Windows.Forms.Button
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.cbo呼び = New System.Windows.Forms.ComboBox
        Me.lbl幅_h = New System.Windows.Forms.Label
        Me.lbl内径_h = New System.Windows.Forms.Label
        Me.lbl幅 = New System.Windows.Forms.Label
        Me.lbl内径 = New System.Windows.Forms.Label
        Me.btn基準点1 = New System.Windows.Forms.Button
        Me.lbl基準位置 = New System.Windows.Forms.Label
        Me.cbo基準位置 = New System.Windows.Forms.ComboBox
        Me.lblハメ状態 = New System.Windows.Forms.Label
        Me.cboハメ状態 = New System.Windows.Forms.ComboBox
        Me.lbl線径_h = New System.Windows.Forms.Label
        Me.lbl線径 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl外径_h
        '
        Me.lbl外径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl外径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl外径_h.Location = New System.Drawing.Point(96, 184)
        Me.lbl外径_h.Name = "lbl外径_h"
        Me.lbl外径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl外径_h.TabIndex = 320
        Me.lbl外径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl呼び
        '
        Me.lbl呼び.AutoSize = True
        Me.lbl呼び.Location = New System.Drawing.Point(188, 51)
        Me.lbl呼び.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl呼び.Name = "lbl呼び"
        Me.lbl呼び.Size = New System.Drawing.Size(33, 13)
        Me.lbl呼び.TabIndex = 315
        Me.lbl呼び.Text = "呼び"
        Me.lbl呼び.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo型種類
        '
        Me.cbo型種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo型種類.FormattingEnabled = True
        Me.cbo型種類.Location = New System.Drawing.Point(224, 24)
        Me.cbo型種類.MaxDropDownItems = 20
        Me.cbo型種類.Name = "cbo型種類"
        Me.cbo型種類.Size = New System.Drawing.Size(96, 21)
        Me.cbo型種類.TabIndex = 1
        '
        'lbl外径
        '
        Me.lbl外径.AutoSize = True
        Me.lbl外径.Location = New System.Drawing.Point(60, 187)
        Me.lbl外径.Name = "lbl外径"
        Me.lbl外径.Size = New System.Drawing.Size(33, 13)
        Me.lbl外径.TabIndex = 314
        Me.lbl外径.Text = "外径"
        Me.lbl外径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(256, 312)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 7
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(96, 312)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 5
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'lbl型種類
        '
        Me.lbl型種類.AutoSize = True
        Me.lbl型種類.Location = New System.Drawing.Point(175, 27)
        Me.lbl型種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl型種類.Name = "lbl型種類"
        Me.lbl型種類.Size = New System.Drawing.Size(46, 13)
        Me.lbl型種類.TabIndex = 313
        Me.lbl型種類.Text = "型種類"
        Me.lbl型種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(176, 312)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 6
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblタイトル.ForeColor = System.Drawing.Color.Blue
        Me.lblタイトル.Location = New System.Drawing.Point(14, 12)
        Me.lblタイトル.Margin = New System.Windows.Forms.Padding(6, 4, 3, 3)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(72, 19)
        Me.lblタイトル.TabIndex = 312
        Me.lblタイトル.Text = "Oリング"
        '
        'cbo呼び
        '
        Me.cbo呼び.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo呼び.FormattingEnabled = True
        Me.cbo呼び.Location = New System.Drawing.Point(224, 48)
        Me.cbo呼び.MaxDropDownItems = 25
        Me.cbo呼び.Name = "cbo呼び"
        Me.cbo呼び.Size = New System.Drawing.Size(168, 21)
        Me.cbo呼び.TabIndex = 2
        '
        'lbl幅_h
        '
        Me.lbl幅_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl幅_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl幅_h.Location = New System.Drawing.Point(168, 272)
        Me.lbl幅_h.Name = "lbl幅_h"
        Me.lbl幅_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl幅_h.TabIndex = 319
        Me.lbl幅_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl内径_h
        '
        Me.lbl内径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl内径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl内径_h.Location = New System.Drawing.Point(272, 184)
        Me.lbl内径_h.Name = "lbl内径_h"
        Me.lbl内径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl内径_h.TabIndex = 317
        Me.lbl内径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl幅
        '
        Me.lbl幅.AutoSize = True
        Me.lbl幅.Location = New System.Drawing.Point(145, 275)
        Me.lbl幅.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl幅.Name = "lbl幅"
        Me.lbl幅.Size = New System.Drawing.Size(20, 13)
        Me.lbl幅.TabIndex = 318
        Me.lbl幅.Text = "幅"
        Me.lbl幅.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl内径
        '
        Me.lbl内径.AutoSize = True
        Me.lbl内径.Location = New System.Drawing.Point(236, 187)
        Me.lbl内径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl内径.Name = "lbl内径"
        Me.lbl内径.Size = New System.Drawing.Size(33, 13)
        Me.lbl内径.TabIndex = 316
        Me.lbl内径.Text = "内径"
        Me.lbl内径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(72, 104)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 4
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'lbl基準位置
        '
        Me.lbl基準位置.AutoSize = True
        Me.lbl基準位置.Location = New System.Drawing.Point(18, 59)
        Me.lbl基準位置.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl基準位置.Name = "lbl基準位置"
        Me.lbl基準位置.Size = New System.Drawing.Size(59, 13)
        Me.lbl基準位置.TabIndex = 322
        Me.lbl基準位置.Text = "基準位置"
        Me.lbl基準位置.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo基準位置
        '
        Me.cbo基準位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo基準位置.FormattingEnabled = True
        Me.cbo基準位置.Location = New System.Drawing.Point(80, 56)
        Me.cbo基準位置.MaxDropDownItems = 25
        Me.cbo基準位置.Name = "cbo基準位置"
        Me.cbo基準位置.Size = New System.Drawing.Size(72, 21)
        Me.cbo基準位置.TabIndex = 0
        '
        'lblハメ状態
        '
        Me.lblハメ状態.AutoSize = True
        Me.lblハメ状態.Location = New System.Drawing.Point(166, 75)
        Me.lblハメ状態.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblハメ状態.Name = "lblハメ状態"
        Me.lblハメ状態.Size = New System.Drawing.Size(55, 13)
        Me.lblハメ状態.TabIndex = 324
        Me.lblハメ状態.Text = "ハメ状態"
        Me.lblハメ状態.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboハメ状態
        '
        Me.cboハメ状態.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboハメ状態.FormattingEnabled = True
        Me.cboハメ状態.Location = New System.Drawing.Point(224, 72)
        Me.cboハメ状態.MaxDropDownItems = 25
        Me.cboハメ状態.Name = "cboハメ状態"
        Me.cboハメ状態.Size = New System.Drawing.Size(80, 21)
        Me.cboハメ状態.TabIndex = 3
        '
        'lbl線径_h
        '
        Me.lbl線径_h.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lbl線径_h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl線径_h.Location = New System.Drawing.Point(272, 272)
        Me.lbl線径_h.Name = "lbl線径_h"
        Me.lbl線径_h.Size = New System.Drawing.Size(56, 20)
        Me.lbl線径_h.TabIndex = 326
        Me.lbl線径_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl線径
        '
        Me.lbl線径.AutoSize = True
        Me.lbl線径.Location = New System.Drawing.Point(236, 275)
        Me.lbl線径.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl線径.Name = "lbl線径"
        Me.lbl線径.Size = New System.Drawing.Size(33, 13)
        Me.lbl線径.TabIndex = 325
        Me.lbl線径.Text = "線径"
        Me.lbl線径.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmOリング
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(417, 353)
        Me.Controls.Add(Me.lbl線径_h)
        Me.Controls.Add(Me.lbl線径)
        Me.Controls.Add(Me.lblハメ状態)
        Me.Controls.Add(Me.cboハメ状態)
        Me.Controls.Add(Me.lbl基準位置)
        Me.Controls.Add(Me.cbo基準位置)
        Me.Controls.Add(Me.lbl外径_h)
        Me.Controls.Add(Me.lbl呼び)
        Me.Controls.Add(Me.cbo型種類)
        Me.Controls.Add(Me.lbl外径)
        Me.Controls.Add(Me.btn戻る)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.lbl型種類)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.cbo呼び)
        Me.Controls.Add(Me.lbl幅_h)
        Me.Controls.Add(Me.lbl内径_h)
        Me.Controls.Add(Me.lbl幅)
        Me.Controls.Add(Me.lbl内径)
        Me.Controls.Add(Me.btn基準点1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOリング"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl外径_h As System.Windows.Forms.Label
    Friend WithEvents lbl呼び As System.Windows.Forms.Label
    Friend WithEvents cbo型種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents lbl型種類 As System.Windows.Forms.Label
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo呼び As System.Windows.Forms.ComboBox
    Friend WithEvents lbl幅_h As System.Windows.Forms.Label
    Friend WithEvents lbl内径_h As System.Windows.Forms.Label
    Friend WithEvents lbl幅 As System.Windows.Forms.Label
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl基準位置 As System.Windows.Forms.Label
    Friend WithEvents cbo基準位置 As System.Windows.Forms.ComboBox
    Friend WithEvents lblハメ状態 As System.Windows.Forms.Label
    Friend WithEvents cboハメ状態 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl線径_h As System.Windows.Forms.Label
    Friend WithEvents lbl線径 As System.Windows.Forms.Label
End Class
