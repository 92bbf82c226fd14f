Partial Class frm表面図柄
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control is declared WithEvents, so methods of this partial class can attach to its
    ''' events with a Handles clause, and assigning a new control to the field moves those handlers
    ''' to it.
    ''' </summary>
    Friend WithEvents cboネジ種類 As System.Windows.Forms.ComboBox
    Friend WithEvents rdo図柄上下反転_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkボックス使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TextBox exposes only its string Text, so numeric use requires parsing, and an empty box
    ''' gives an empty string, not zero.
    ''' </summary>
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt長さ As System.Windows.Forms.TextBox
    Friend WithEvents txt径 As System.Windows.Forms.TextBox
    Friend WithEvents txtリード As System.Windows.Forms.TextBox
    Friend WithEvents txtピッチ As System.Windows.Forms.TextBox
    Friend WithEvents txt角度 As System.Windows.Forms.TextBox
    Friend WithEvents txt中心半径 As System.Windows.Forms.TextBox
    Friend WithEvents txt列数 As System.Windows.Forms.TextBox
    Friend WithEvents txt条数 As System.Windows.Forms.TextBox
    Friend WithEvents txt開始角度 As System.Windows.Forms.TextBox
    Friend WithEvents txt開始距離 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 while nothing is chosen.
    ''' </summary>
    Friend WithEvents cbo開先角 As System.Windows.Forms.ComboBox
    Friend WithEvents txt開先角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents cbo図柄 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo形状 As System.Windows.Forms.ComboBox
    Friend WithEvents rdoネジ傾き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt深さ As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents txt開先幅 As System.Windows.Forms.TextBox
End Class
