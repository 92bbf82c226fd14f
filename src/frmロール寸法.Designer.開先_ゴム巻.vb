Partial Class frmロール寸法
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です"
	''' <summary>
	''' Each dimension item here is a button, label and text box that share one name suffix.
	''' WithEvents lets Handles clauses bind events to these fields, and reassigning a field moves
	''' those handlers to the new control.
	''' </summary>
	Friend WithEvents btn仕上_右開先径 As System.Windows.Forms.Button
	Friend WithEvents lbl仕上_右開先径 As System.Windows.Forms.Label
	Friend WithEvents txt仕上_右開先径 As System.Windows.Forms.TextBox
	Friend WithEvents btn仕上_左開先径 As System.Windows.Forms.Button
	Friend WithEvents lbl仕上_左開先径 As System.Windows.Forms.Label
	Friend WithEvents txt仕上_左開先径 As System.Windows.Forms.TextBox
	Friend WithEvents btn仕上_ゴム巻径 As System.Windows.Forms.Button
	Friend WithEvents lbl仕上_ゴム巻径 As System.Windows.Forms.Label
	Friend WithEvents txt仕上_ゴム巻径 As System.Windows.Forms.TextBox
	''' <summary>
	''' The items under the 寸法 prefix follow the same triple pattern as the 仕上 ones above, with
	''' separate length and diameter entries for each side.
	''' </summary>
	Friend WithEvents btn寸法_右開先長さ As System.Windows.Forms.Button
	Friend WithEvents lbl寸法_右開先長さ As System.Windows.Forms.Label
	Friend WithEvents txt寸法_右開先長さ As System.Windows.Forms.TextBox
	Friend WithEvents btn寸法_右開先径 As System.Windows.Forms.Button
	Friend WithEvents lbl寸法_右開先径 As System.Windows.Forms.Label
	Friend WithEvents txt寸法_右開先径 As System.Windows.Forms.TextBox
	Friend WithEvents btn寸法_左開先長さ As System.Windows.Forms.Button
	Friend WithEvents lbl寸法_左開先長さ As System.Windows.Forms.Label
	Friend WithEvents txt寸法_左開先長さ As System.Windows.Forms.TextBox
	Friend WithEvents btn寸法_左開先径 As System.Windows.Forms.Button
	Friend WithEvents lbl寸法_左開先径 As System.Windows.Forms.Label
	Friend WithEvents txt寸法_左開先径 As System.Windows.Forms.TextBox
	Friend WithEvents btn寸法_ゴム巻長さ As System.Windows.Forms.Button
	Friend WithEvents lbl寸法_ゴム巻長さ As System.Windows.Forms.Label
	Friend WithEvents txt寸法_ゴム巻長さ As System.Windows.Forms.TextBox
	''' <summary>
	''' The return button and the title labels stand alone, without a paired text box.
	''' </summary>
	Friend WithEvents btn戻る As System.Windows.Forms.Button
	Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
	Friend WithEvents btn仕上_内径 As System.Windows.Forms.Button
	Friend WithEvents lbl仕上_内径 As System.Windows.Forms.Label
	Friend WithEvents txt仕上_内径 As System.Windows.Forms.TextBox
	Friend WithEvents btn仕上_外径 As System.Windows.Forms.Button
	Friend WithEvents lbl仕上_外径 As System.Windows.Forms.Label
	Friend WithEvents txt仕上_外径 As System.Windows.Forms.TextBox
	''' <summary>
	''' Because these controls are Friend, any code in the same assembly can reach them, not only
	''' this form.
	''' </summary>
	Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
	Friend WithEvents btn寸法_ゴム巻径 As System.Windows.Forms.Button
	Friend WithEvents lbl寸法_ゴム巻径 As System.Windows.Forms.Label
	Friend WithEvents txt寸法_ゴム巻径 As System.Windows.Forms.TextBox
	''' <summary>
	''' Like the other buttons, this one raises events that any method with a Handles clause naming
	''' it will receive.
	''' </summary>
	Friend WithEvents btn寸法_長さ As System.Windows.Forms.Button
#End Region
End Class
