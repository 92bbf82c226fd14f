Partial Class frm注記
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declares controls used by the frm注記 form as its share of the partial class: check boxes,
    ''' text boxes beside unit combo boxes, labels, three buttons, and a group box with two radio
    ''' buttons. Each is a Friend WithEvents field, so any code in the assembly can reach it.
    ''' Assigning a new control to a field moves its Handles-clause handlers onto that control.
    ''' </summary>
    Friend WithEvents chk芯金使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chkゴム使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk総重量使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txtゴム As System.Windows.Forms.TextBox
    Friend WithEvents cboゴム単位 As System.Windows.Forms.ComboBox
    Friend WithEvents txt総重量 As System.Windows.Forms.TextBox
    Friend WithEvents cbo総重量単位 As System.Windows.Forms.ComboBox
    Friend WithEvents chk慣性モーメント使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt慣性モーメント As System.Windows.Forms.TextBox
    Friend WithEvents cbo慣性モーメント単位 As System.Windows.Forms.ComboBox
    Friend WithEvents chkWベンド使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chkたわみ量使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk内筒ヤング率使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chkパイプヤング率使用 As System.Windows.Forms.CheckBox
    Friend WithEvents txt内筒ヤング率 As System.Windows.Forms.TextBox
    Friend WithEvents cbo内筒ヤング率単位 As System.Windows.Forms.ComboBox
    Friend WithEvents txtパイプヤング率 As System.Windows.Forms.TextBox
    Friend WithEvents cboパイプヤング率単位 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A TextBox exposes its contents only as a string, so numeric use of this value needs parsing
    ''' that can fail on empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txt荷重 As System.Windows.Forms.TextBox
    Friend WithEvents cbo荷重単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl荷重 As System.Windows.Forms.Label
    Friend WithEvents btnコピー As System.Windows.Forms.Button
    Friend WithEvents btn上移動 As System.Windows.Forms.Button
    Friend WithEvents btn下移動 As System.Windows.Forms.Button
    Friend WithEvents lbl全体たわみ量 As System.Windows.Forms.Label
    Friend WithEvents lbl全体たわみ量_h As System.Windows.Forms.Label
    Friend WithEvents lbl等分布荷重 As System.Windows.Forms.Label
    Friend WithEvents lbl荷重幅 As System.Windows.Forms.Label
    Friend WithEvents txt荷重幅 As System.Windows.Forms.TextBox
    Friend WithEvents grp荷重幅指定 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' WinForms radio buttons are mutually exclusive only among buttons sharing the same parent
    ''' container, not because they are declared beside the group box.
    ''' </summary>
    Friend WithEvents rdo荷重幅指定_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo荷重幅指定_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl精度表番号 As System.Windows.Forms.Label
End Class
