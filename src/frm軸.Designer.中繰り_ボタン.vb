Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control here is a Friend WithEvents field, so code in the same assembly can reach it
    ''' and methods can bind to its events with Handles clauses; renaming a field means renaming
    ''' those clauses too.
    ''' </summary>
    Friend WithEvents lbl中繰り奥角処理 As System.Windows.Forms.Label
    ''' <summary>
    ''' Combo box following its label; the pattern of a label and then its input control repeats for
    ''' each setting below.
    ''' </summary>
    Friend WithEvents cbo中繰り奥角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中繰り先角の大きさ As System.Windows.Forms.Label
    Friend WithEvents txt中繰り先角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents lbl中繰り先角処理 As System.Windows.Forms.Label
    Friend WithEvents cbo中繰り先角処理 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl中繰り長さ As System.Windows.Forms.Label
    Friend WithEvents txt中繰り長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl中繰り径 As System.Windows.Forms.Label
    Friend WithEvents txt中繰り径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Check boxes sit among the inputs; their Checked state and CheckedChanged event are reached
    ''' through these fields.
    ''' </summary>
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl寸法開始横余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法間余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法間余分 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' If a new Button is assigned to a WithEvents field, Handles-bound Click handlers move from
    ''' the old instance to the new one.
    ''' </summary>
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn挿入 As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents btn径寸法 As System.Windows.Forms.Button
    Friend WithEvents btn長さ寸法 As System.Windows.Forms.Button
    Friend WithEvents btn仕上記号 As System.Windows.Forms.Button
    Friend WithEvents btn計算 As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Grid control from the ComponentOne TrueDBGrid library.
    ''' </summary>
    Friend WithEvents tdbg軸径 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Dropdown type from the same library, declared as its own field.
    ''' </summary>
    Friend WithEvents tdbd角処理 As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
End Class
