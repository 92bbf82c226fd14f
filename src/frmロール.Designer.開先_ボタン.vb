Partial Class frmロール
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every field here is Friend WithEvents, so any method in this class with a Handles clause
    ''' naming a field stays bound to whatever control that field currently holds.
    ''' </summary>
    Friend WithEvents lbl右開先長さ As System.Windows.Forms.Label
    Friend WithEvents txt右開先長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右開先径 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms radio buttons that share a parent container uncheck each other, so rdo出力向き_1
    ''' and rdo出力向き_2 act as one choice only if parented together.
    ''' </summary>
    Friend WithEvents rdo出力向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents txt右開先径 As System.Windows.Forms.TextBox
    Friend WithEvents rdo出力向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chk右開先使用 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each Button raises Click, which a Handles clause can bind through its WithEvents field.
    ''' </summary>
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn計算 As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl寸法間余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法間余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始横余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Checked and CheckedChanged on each CheckBox can be handled through WithEvents in the same
    ''' way.
    ''' </summary>
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl長さ As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox keeps its entry as a String in Text, so a numeric value must be converted before
    ''' calculation.
    ''' </summary>
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左開先長さ As System.Windows.Forms.Label
    Friend WithEvents txt左開先長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左開先径 As System.Windows.Forms.Label
    Friend WithEvents txt左開先径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents txt内径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
End Class
