Partial Class frmネジ穴
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents attaches any handler whose Handles clause names this field to whatever
    ''' RadioButton is assigned to it; assigning a different control moves those handlers from the
    ''' old control to the new one.
    ''' </summary>
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblPCD As System.Windows.Forms.Label
    Friend WithEvents btn基準点1_2 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1_1 As System.Windows.Forms.Button
    Friend WithEvents chk下出力 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents lblネジ深さ As System.Windows.Forms.Label
    Friend WithEvents lbl穴数 As System.Windows.Forms.Label
    Friend WithEvents lbl底径 As System.Windows.Forms.Label
    Friend WithEvents lblネジ径 As System.Windows.Forms.Label
    Friend WithEvents lbl開始角度 As System.Windows.Forms.Label
    Friend WithEvents lbl下穴深さ As System.Windows.Forms.Label
    Friend WithEvents lbl使用点数 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend lets other code in the same assembly reach these buttons, not only this form; the
    ''' field stays Nothing until a control is assigned, so access before then throws
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents grp作図向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo作図向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo作図向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp作図数 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo作図数_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo作図数_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked on a CheckBox is a Boolean that starts False unless it is set otherwise.
    ''' </summary>
    Friend WithEvents chk上出力 As System.Windows.Forms.CheckBox
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBox.Text returns a String, so numeric use of these values requires conversion.
    ''' </summary>
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents txtネジ径 As System.Windows.Forms.TextBox
    Friend WithEvents txtネジ深さ As System.Windows.Forms.TextBox
    Friend WithEvents txt開始角度 As System.Windows.Forms.TextBox
    Friend WithEvents txtPCD As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected in either of these ComboBoxes.
    ''' </summary>
    Friend WithEvents cbo図形種類 As System.Windows.Forms.ComboBox
    Friend WithEvents txt底径 As System.Windows.Forms.TextBox
    Friend WithEvents cbo使用点数 As System.Windows.Forms.ComboBox
End Class
