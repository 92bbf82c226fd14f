Partial Class frm流水路
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are declared WithEvents, any method in this class with a Handles clause
    ''' naming one of them is attached to whichever control the field holds, and assigning another
    ''' control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents rdo基準点1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents lbl穴径 As System.Windows.Forms.Label
    Friend WithEvents lbl横壁厚さ As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its prefix, lin長さ is declared as a Label, so code using it gets Label members.
    ''' </summary>
    Friend WithEvents lin長さ As System.Windows.Forms.Label
    Friend WithEvents lbl底径 As System.Windows.Forms.Label
    Friend WithEvents lbl縦壁厚さ As System.Windows.Forms.Label
    Friend WithEvents lbl穴位置幅 As System.Windows.Forms.Label
    Friend WithEvents lbl組数 As System.Windows.Forms.Label
    Friend WithEvents lbl開き幅 As System.Windows.Forms.Label
    Friend WithEvents lbl寸法間余分 As System.Windows.Forms.Label
    ''' <summary>
    ''' These buttons have Friend access, so code anywhere in the same assembly can reach them, not
    ''' only this form.
    ''' </summary>
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents chk縦壁使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt組数 As System.Windows.Forms.TextBox
    Friend WithEvents txt穴位置幅 As System.Windows.Forms.TextBox
    Friend WithEvents txt内径 As System.Windows.Forms.TextBox
    Friend WithEvents txtヤキバメ径 As System.Windows.Forms.TextBox
    Friend WithEvents txt縦壁厚さ As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two rdo基準点1 fields are separate RadioButton declarations; nothing in these lines groups
    ''' them.
    ''' </summary>
    Friend WithEvents rdo基準点1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp基準点1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt底径 As System.Windows.Forms.TextBox
    Friend WithEvents txt外径 As System.Windows.Forms.TextBox
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt開き幅 As System.Windows.Forms.TextBox
    Friend WithEvents txt寸法間余分 As System.Windows.Forms.TextBox
End Class
