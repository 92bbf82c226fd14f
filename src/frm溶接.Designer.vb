Option Strict On
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm溶接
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm溶接))
        Me.cbo方向 = New System.Windows.Forms.ComboBox()
        Me.lbl方向 = New System.Windows.Forms.Label()
        Me.btn基準点1 = New System.Windows.Forms.Button()
        Me.btn初期化 = New System.Windows.Forms.Button()
        Me.btn作図 = New System.Windows.Forms.Button()
        Me.lbl図形種類 = New System.Windows.Forms.Label()
        Me.cbo図形種類 = New System.Windows.Forms.ComboBox()
        Me.lblサイズ = New System.Windows.Forms.Label()
        Me.txtサイズ = New System.Windows.Forms.TextBox()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.cbo方向2 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cbo方向
        '
        Me.cbo方向.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo方向.CausesValidation = False
        Me.cbo方向.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo方向.FormattingEnabled = True
        Me.cbo方向.Location = New System.Drawing.Point(88, 72)
        Me.cbo方向.Name = "cbo方向"
        Me.cbo方向.Size = New System.Drawing.Size(88, 21)
        Me.cbo方向.TabIndex = 1
        '
        'lbl方向
        '
        Me.lbl方向.AutoSize = True
        Me.lbl方向.Location = New System.Drawing.Point(17, 75)
        Me.lbl方向.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl方向.Name = "lbl方向"
        Me.lbl方向.Size = New System.Drawing.Size(68, 13)
        Me.lbl方向.TabIndex = 37
        Me.lbl方向.Text = "溶接の向き"
        Me.lbl方向.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn基準点1
        '
        Me.btn基準点1.Location = New System.Drawing.Point(224, 40)
        Me.btn基準点1.Name = "btn基準点1"
        Me.btn基準点1.Size = New System.Drawing.Size(64, 25)
        Me.btn基準点1.TabIndex = 4
        Me.btn基準点1.Text = "基準点1"
        Me.btn基準点1.UseVisualStyleBackColor = True
        '
        'btn初期化
        '
        Me.btn初期化.Location = New System.Drawing.Point(128, 176)
        Me.btn初期化.Name = "btn初期化"
        Me.btn初期化.Size = New System.Drawing.Size(64, 25)
        Me.btn初期化.TabIndex = 5
        Me.btn初期化.Text = "初期化"
        Me.btn初期化.UseVisualStyleBackColor = True
        '
        'btn作図
        '
        Me.btn作図.Location = New System.Drawing.Point(203, 176)
        Me.btn作図.Name = "btn作図"
        Me.btn作図.Size = New System.Drawing.Size(64, 25)
        Me.btn作図.TabIndex = 6
        Me.btn作図.Text = "作 図"
        Me.btn作図.UseVisualStyleBackColor = True
        '
        'lbl図形種類
        '
        Me.lbl図形種類.AutoSize = True
        Me.lbl図形種類.Location = New System.Drawing.Point(26, 51)
        Me.lbl図形種類.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl図形種類.Name = "lbl図形種類"
        Me.lbl図形種類.Size = New System.Drawing.Size(59, 13)
        Me.lbl図形種類.TabIndex = 25
        Me.lbl図形種類.Text = "作図種類"
        Me.lbl図形種類.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo図形種類
        '
        Me.cbo図形種類.CausesValidation = False
        Me.cbo図形種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo図形種類.FormattingEnabled = True
        Me.cbo図形種類.Location = New System.Drawing.Point(88, 48)
        Me.cbo図形種類.MaxDropDownItems = 10
        Me.cbo図形種類.Name = "cbo図形種類"
        Me.cbo図形種類.Size = New System.Drawing.Size(112, 21)
        Me.cbo図形種類.TabIndex = 0
        '
        'lblサイズ
        '
        Me.lblサイズ.AutoSize = True
        Me.lblサイズ.Location = New System.Drawing.Point(52, 99)
        Me.lblサイズ.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblサイズ.Name = "lblサイズ"
        Me.lblサイズ.Size = New System.Drawing.Size(33, 13)
        Me.lblサイズ.TabIndex = 31
        Me.lblサイズ.Text = "半径"
        Me.lblサイズ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtサイズ
        '
        Me.txtサイズ.Location = New System.Drawing.Point(88, 96)
        Me.txtサイズ.Name = "txtサイズ"
        Me.txtサイズ.Size = New System.Drawing.Size(56, 20)
        Me.txtサイズ.TabIndex = 3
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
        Me.lblタイトル.TabIndex = 22
        Me.lblタイトル.Text = "溶接"
        '
        'btn戻る
        '
        Me.btn戻る.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn戻る.Location = New System.Drawing.Point(280, 176)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.Size = New System.Drawing.Size(64, 25)
        Me.btn戻る.TabIndex = 7
        Me.btn戻る.Text = "戻 る"
        Me.btn戻る.UseVisualStyleBackColor = True
        '
        'cbo方向2
        '
        Me.cbo方向2.AutoCompleteCustomSource.AddRange(New String() {"左上", "上中心", "右上"})
        Me.cbo方向2.CausesValidation = False
        Me.cbo方向2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo方向2.FormattingEnabled = True
        Me.cbo方向2.Location = New System.Drawing.Point(112, 72)
        Me.cbo方向2.Name = "cbo方向2"
        Me.cbo方向2.Size = New System.Drawing.Size(88, 21)
        Me.cbo方向2.TabIndex = 2
        '
        'frm溶接
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn戻る
        Me.ClientSize = New System.Drawing.Size(458, 217)
        Me.Controls.Add(Me.cbo方向2)
        Me.Controls.Add(Me.cbo方向)
        Me.Controls.Add(Me.lbl方向)
        Me.Controls.Add(Me.btn基準点1)
        Me.Controls.Add(Me.btn初期化)
        Me.Controls.Add(Me.btn作図)
        Me.Controls.Add(Me.lbl図形種類)
        Me.Controls.Add(Me.cbo図形種類)
        Me.Controls.Add(Me.lblサイズ)
        Me.Controls.Add(Me.txtサイズ)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.btn戻る)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm溶接"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo方向 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl方向 As System.Windows.Forms.Label
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents lbl図形種類 As System.Windows.Forms.Label
    Friend WithEvents cbo図形種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lblサイズ As System.Windows.Forms.Label
    Friend WithEvents txtサイズ As System.Windows.Forms.TextBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents cbo方向2 As System.Windows.Forms.ComboBox
End Class
