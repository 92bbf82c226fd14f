Partial Class frmフランジ寸法
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control field is declared WithEvents, so any method with a Handles clause naming it is
    ''' attached to whatever instance the field holds; assigning a new control moves those handlers
    ''' to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The 仕上 items use a button, a label and a text box per item, in the same order as the 寸法
    ''' items below.
    ''' </summary>
    Friend WithEvents btn仕上_内径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_内径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_内径 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_外径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_外径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_外径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The three controls of one 寸法 item share its suffix, for example 鍔径 in btn寸法_鍔径, lbl寸法_鍔径 and
    ''' txt寸法_鍔径.
    ''' </summary>
    Friend WithEvents btn寸法_鍔径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_鍔径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_鍔径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_全長 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_全長 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_全長 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_内径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_内径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_内径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_外径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_外径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_外径 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Because these fields are Friend, any code in the same assembly can read or set these header
    ''' labels and every other control here, not only the form itself.
    ''' </summary>
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    ''' <summary>
    ''' No field has an initializer, so each stays Nothing until assigned, and using its members
    ''' before then raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents btn寸法_二段目内径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_二段目内径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_二段目内径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_一段目長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_一段目長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_一段目長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_ハメ込み長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_ハメ込み長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_ハメ込み長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_鍔長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_鍔長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_鍔長さ As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Handlers bound to these fields through WithEvents stay inactive while the fields hold
    ''' Nothing.
    ''' </summary>
    Friend WithEvents btn寸法_中繰り長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_中繰り長さ As System.Windows.Forms.Label
End Class
