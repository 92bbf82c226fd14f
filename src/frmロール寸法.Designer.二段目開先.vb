Partial Class frmロール寸法
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field starts as Nothing until a control is assigned, and WithEvents moves any
    ''' Handles-clause handlers in the class onto whatever control is assigned later. Friend lets
    ''' other code in the assembly read or replace the field.
    ''' </summary>
    Friend WithEvents lbl寸法_長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_長さ As System.Windows.Forms.TextBox
    ''' <summary>
    ''' From here the controls come in button, label and text box triples that share one suffix.
    ''' Note that 寸法_長さ above has a label and text box but no button. Keep the suffixes matching
    ''' across a triple when renaming.
    ''' </summary>
    Friend WithEvents btn寸法_内径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_内径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_内径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_外径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_外径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_外径 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each label with the _h suffix pairs with the unsuffixed label of the same stem.
    ''' </summary>
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    ''' <summary>
    ''' These four buttons have no label or text box sharing their name.
    ''' </summary>
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents btn面取り寸法 As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn仕上記号 As System.Windows.Forms.Button
    ''' <summary>
    ''' The 二段目開先 triples repeat for the 左 and 右 sides under both the 仕上 and 寸法 prefixes.
    ''' </summary>
    Friend WithEvents btn仕上_左二段目開先径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_左二段目開先径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_左二段目開先径 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_右二段目開先径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_右二段目開先径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_右二段目開先径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_左二段目開先長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_左二段目開先長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_左二段目開先長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_左二段目開先径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_左二段目開先径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_左二段目開先径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_右二段目開先長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_右二段目開先長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_右二段目開先長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_右二段目開先径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_右二段目開先径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_右二段目開先径 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The ゴム下巻径 triple follows the same button, label and text box pattern.
    ''' </summary>
    Friend WithEvents btn寸法_ゴム下巻径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_ゴム下巻径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_ゴム下巻径 As System.Windows.Forms.TextBox
End Class
