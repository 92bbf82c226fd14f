Partial Class frmスナップリング
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that any procedure whose Handles clause names one of these fields
    ''' receives its events; assigning a new control to the field moves those handlers to it. Friend
    ''' lets other code in the same assembly read or replace the controls.
    ''' </summary>
    Friend WithEvents rdo溝位置_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo溝位置_2 As System.Windows.Forms.RadioButton
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A GroupBox is a container, so radio buttons placed inside the same box are mutually
    ''' exclusive with each other and not with those in other boxes.
    ''' </summary>
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl距離 As System.Windows.Forms.Label
    Friend WithEvents lbl呼び As System.Windows.Forms.Label
    Friend WithEvents lbl基準径 As System.Windows.Forms.Label
    Friend WithEvents lbl寸法方向 As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents grp溝位置 As System.Windows.Forms.GroupBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo呼び_穴C As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TextBox values arrive as String, so any code using them as numbers must parse them and cope
    ''' with empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txt距離 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox reports its choice through SelectedIndex, which is -1 while nothing is selected.
    ''' </summary>
    Friend WithEvents cbo図形種類 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo寸法方向 As System.Windows.Forms.ComboBox
    Friend WithEvents txt基準径_E入力 As System.Windows.Forms.TextBox
    Friend WithEvents grpリング方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoリング方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoリング方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grpスナップ状態 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoスナップ状態_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoスナップ状態_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl寸法間余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法間余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始横余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A CheckBox exposes its state through Checked and raises CheckedChanged when the state flips.
    ''' </summary>
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents cbo呼び_E As System.Windows.Forms.ComboBox
    Friend WithEvents cbo呼び_軸C As System.Windows.Forms.ComboBox
    Friend WithEvents lbl溝底径_h As System.Windows.Forms.Label
    Friend WithEvents lbl溝底径 As System.Windows.Forms.Label
    Friend WithEvents lbl溝底径_上 As System.Windows.Forms.Label
End Class
