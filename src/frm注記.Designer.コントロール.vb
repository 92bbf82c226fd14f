Partial Class frm注記
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control field is declared WithEvents, so any handler in this class whose Handles clause
    ''' names the field follows whatever instance the field holds: assigning a new control moves the
    ''' handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents btn読込 As System.Windows.Forms.Button
    ''' <summary>
    ''' This field's type comes from the C1TrueDBGrid library, not System.Windows.Forms, so the
    ''' project must reference that assembly for the form to compile.
    ''' </summary>
    Friend WithEvents tdbg注記その他 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents btn挿入 As System.Windows.Forms.Button
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or replace these controls, not just
    ''' code inside this form.
    ''' </summary>
    Friend WithEvents chkその他使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk各隅部使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl荷重付加 As System.Windows.Forms.Label
    Friend WithEvents lbl重量 As System.Windows.Forms.Label
    Friend WithEvents cboたわみ量単位 As System.Windows.Forms.ComboBox
    Friend WithEvents txt芯金 As System.Windows.Forms.TextBox
    Friend WithEvents cbo芯金単位 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl隅部 As System.Windows.Forms.Label
    Friend WithEvents txt隅部 As System.Windows.Forms.TextBox
    Friend WithEvents lbl角部 As System.Windows.Forms.Label
    Friend WithEvents txt角部 As System.Windows.Forms.TextBox
    Friend WithEvents chk各角部使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk左右対称使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lblたわみ量 As System.Windows.Forms.Label
    Friend WithEvents txtたわみ量 As System.Windows.Forms.TextBox
    Friend WithEvents lbl中央部たわみ量 As System.Windows.Forms.Label
    Friend WithEvents txt中央部たわみ量 As System.Windows.Forms.TextBox
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents cbo基準点1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl基準点1 As System.Windows.Forms.Label
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents lbl文字オフセット As System.Windows.Forms.Label
    Friend WithEvents txt文字オフセット As System.Windows.Forms.TextBox
    Friend WithEvents lbl縮尺 As System.Windows.Forms.Label
    ''' <summary>
    ''' These lines only declare the fields, and each one stays Nothing until a control is assigned
    ''' to it, so using one before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents txt縮尺 As System.Windows.Forms.TextBox
End Class
