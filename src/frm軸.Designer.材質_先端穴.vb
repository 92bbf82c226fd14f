Partial Class frm軸
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets any part of this partial class bind handlers to these controls with Handles
    ''' clauses, and assigning a new control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons in one container check exclusively, so if both sit in grp出力向き, at most one of
    ''' rdo出力向き_1 and rdo出力向き_2 is checked.
    ''' </summary>
    Friend WithEvents grp出力向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl作図種類 As System.Windows.Forms.Label
    Friend WithEvents cbo作図種類 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl図間距離 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is a String, so numeric use of txt図間距離 or txt比重 needs parsing, which fails on
    ''' empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txt図間距離 As System.Windows.Forms.TextBox
    Friend WithEvents lblナット下ネジ As System.Windows.Forms.Label
    Friend WithEvents btnナット下ネジ入力 As System.Windows.Forms.Button
    Friend WithEvents btnキー入力 As System.Windows.Forms.Button
    Friend WithEvents lblキー As System.Windows.Forms.Label
    Friend WithEvents btnDカット入力 As System.Windows.Forms.Button
    Friend WithEvents lblDカット As System.Windows.Forms.Label
    Friend WithEvents lbl比重 As System.Windows.Forms.Label
    Friend WithEvents txt比重 As System.Windows.Forms.TextBox
    Friend WithEvents lbl材質 As System.Windows.Forms.Label
    Friend WithEvents cbo材質 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' chk先端穴使用 and chk中繰り使用 are independent CheckBoxes, so both, either or neither may be checked.
    ''' </summary>
    Friend WithEvents chk先端穴使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk中繰り使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl先端穴長さ As System.Windows.Forms.Label
    Friend WithEvents txt先端穴長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl先端穴径 As System.Windows.Forms.Label
    Friend WithEvents txt先端穴径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl先端穴先角処理 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox's SelectedIndex is -1 when nothing is selected, and code reading cbo先端穴先角処理 must
    ''' allow for that.
    ''' </summary>
    Friend WithEvents cbo先端穴先角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl先端穴先角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt先端穴先角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl先端穴奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt先端穴奥角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl先端穴奥角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo先端穴奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中繰り奥角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt中繰り奥角の大きさ As System.Windows.Forms.TextBox
End Class
