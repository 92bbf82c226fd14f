Partial Class frmフランジ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring the buttons WithEvents lets methods in this partial class bind to their Click
    ''' events with a Handles clause, and assigning a new control to a field moves those handlers to
    ''' it. Friend access lets any code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn計算 As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button

    Friend WithEvents lbl寸法間余分 As System.Windows.Forms.Label
    ''' <summary>
    ''' A text box holds its input as a string, so code that uses these values as numbers must parse
    ''' them and handle empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txt寸法間余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始横余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A CheckBox reports its state through the Boolean Checked property, and WithEvents allows a
    ''' handler to react to CheckedChanged.
    ''' </summary>
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox

    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label
    Friend WithEvents txt余分長さ As System.Windows.Forms.TextBox
    Friend WithEvents chk基準線使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl全長 As System.Windows.Forms.Label
    Friend WithEvents txt全長 As System.Windows.Forms.TextBox
    Friend WithEvents lbl1段目長さ As System.Windows.Forms.Label
    Friend WithEvents txt1段目長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl2段目内径 As System.Windows.Forms.Label
    Friend WithEvents txt2段目内径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl内径 As System.Windows.Forms.Label
    Friend WithEvents txt内径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl外径 As System.Windows.Forms.Label
    Friend WithEvents txt外径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl鍔長さ As System.Windows.Forms.Label
    Friend WithEvents txt鍔長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl鍔径 As System.Windows.Forms.Label
    Friend WithEvents txt鍔径 As System.Windows.Forms.TextBox
    Friend WithEvents chk2段内径使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk鍔使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl比重 As System.Windows.Forms.Label

End Class
