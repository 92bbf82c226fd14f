' Declares, as one part of the frmロール form, the WinForms controls it uses: labels paired with text
' boxes, check boxes, combo boxes, and radio buttons alongside group boxes. Every field is Friend
' WithEvents, so other code in the assembly can reach it, and handlers with Handles clauses bind
' whenever the field is assigned; until then it holds Nothing.
Partial Public Class frmロール
    Inherits System.Windows.Forms.Form
    Friend WithEvents txt外径 As System.Windows.Forms.TextBox
    Friend WithEvents lblゴム巻長さ As System.Windows.Forms.Label
    Friend WithEvents txtゴム巻長さ As System.Windows.Forms.TextBox
    Friend WithEvents lblゴム巻径 As System.Windows.Forms.Label
    Friend WithEvents txtゴム巻径 As System.Windows.Forms.TextBox
    Friend WithEvents chk左開先使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl図間距離 As System.Windows.Forms.Label
    Friend WithEvents txt図間距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl作図種類 As System.Windows.Forms.Label
    Friend WithEvents cbo作図種類 As System.Windows.Forms.ComboBox
    Friend WithEvents grp出力向き As System.Windows.Forms.GroupBox
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents grp本体内部 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons clear each other only when they share one parent container, so rdo本体内部_1 and
    ''' rdo本体内部_2 act as a pair only if both sit in the same container.
    ''' </summary>
    Friend WithEvents rdo本体内部_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo本体内部_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp軸形状 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The same parent-container rule makes rdo軸形状_1 and rdo軸形状_2 a pair.
    ''' </summary>
    Friend WithEvents rdo軸形状_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo軸形状_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl短縮長さ As System.Windows.Forms.Label
    Friend WithEvents txt短縮長さ As System.Windows.Forms.TextBox
    Friend WithEvents chk短縮表示 As System.Windows.Forms.CheckBox
    Friend WithEvents lblバルーン余分 As System.Windows.Forms.Label
    Friend WithEvents txtバルーン余分 As System.Windows.Forms.TextBox
    Friend WithEvents chkバルーン使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chkハッチング As System.Windows.Forms.CheckBox
    Friend WithEvents cbo左フランジ番号 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo左軸番号 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo右軸番号 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo右フランジ番号 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the radio buttons, these three check boxes are independent, so any mix of them may be
    ''' checked.
    ''' </summary>
    Friend WithEvents chk溶接左パイプ As System.Windows.Forms.CheckBox
    Friend WithEvents chk溶接左外 As System.Windows.Forms.CheckBox
    Friend WithEvents chk溶接左内 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl左溶接 As System.Windows.Forms.Label
End Class
