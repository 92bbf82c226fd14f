Partial Class frmネジ穴
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is WithEvents, so any Handles clause in the class follows whatever control the
    ''' field holds; assigning a new control moves those handlers to it, and Nothing detaches them.
    ''' </summary>
    Friend WithEvents txt下穴深さ As System.Windows.Forms.TextBox
    Friend WithEvents txt穴数 As System.Windows.Forms.TextBox
    Friend WithEvents lbl形状 As System.Windows.Forms.Label
    Friend WithEvents cbo形状 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Friend scope lets any code in the same assembly read or replace these combo boxes.
    ''' </summary>
    Friend WithEvents cbo基準サイズ_センターC As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_センターB As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_センターA As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_テーパ As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_皿ビス As System.Windows.Forms.ComboBox
    Friend WithEvents lbl基準サイズ As System.Windows.Forms.Label
    Friend WithEvents cbo基準サイズ As System.Windows.Forms.ComboBox

    Friend WithEvents lbl引出線横余分 As System.Windows.Forms.Label
    Friend WithEvents txt引出線横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl引出線縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt引出線縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk引出線使用 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' RadioButtons with default AutoCheck that share a parent are mutually exclusive, so if both
    ''' rdo引出線方向 buttons sit in grp引出線方向, checking one unchecks the other.
    ''' </summary>
    Friend WithEvents grp引出線方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo引出線方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo引出線方向_1 As System.Windows.Forms.RadioButton

    Friend WithEvents lblピッチ表記 As System.Windows.Forms.Label
    Friend WithEvents cboピッチ表記 As System.Windows.Forms.ComboBox
    Friend WithEvents lblピッチ As System.Windows.Forms.Label
    Friend WithEvents lblピッチ_h As System.Windows.Forms.Label
    Friend WithEvents cboピッチ As System.Windows.Forms.ComboBox
    Friend WithEvents lblネジ方向表記 As System.Windows.Forms.Label
    Friend WithEvents cboネジ方向表記 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' The same exclusivity holds for rdo基準点2_1 and rdo基準点2_2 when both are placed inside grp基準点2.
    ''' </summary>
    Friend WithEvents grp基準点2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準点2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準点2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn基準点2 As System.Windows.Forms.Button

    Friend WithEvents lblネジ底径 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox holds only text, so any numeric use of txtネジ底径 needs parsing.
    ''' </summary>
    Friend WithEvents txtネジ底径 As System.Windows.Forms.TextBox
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox

End Class
