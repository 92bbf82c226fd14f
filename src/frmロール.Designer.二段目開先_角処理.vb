Partial Class frmロール
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls, and WithEvents lets any part
    ''' of this partial class attach handlers with Handles clauses; assigning a new control to one
    ''' of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents lbl右溶接 As System.Windows.Forms.Label
    Friend WithEvents chk溶接右内 As System.Windows.Forms.CheckBox
    Friend WithEvents chk溶接右外 As System.Windows.Forms.CheckBox
    Friend WithEvents chk溶接右パイプ As System.Windows.Forms.CheckBox
    Friend WithEvents lbl溶接半径 As System.Windows.Forms.Label
    Friend WithEvents txt溶接半径 As System.Windows.Forms.TextBox
    Friend WithEvents lbl左フランジ番号 As System.Windows.Forms.Label
    Friend WithEvents lbl右軸番号 As System.Windows.Forms.Label
    Friend WithEvents lbl右フランジ番号 As System.Windows.Forms.Label
    Friend WithEvents lbl左軸番号 As System.Windows.Forms.Label
    Friend WithEvents btnバルーン As System.Windows.Forms.Button
    Friend WithEvents btnハッチング As System.Windows.Forms.Button
    Friend WithEvents btn特殊線 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl一括寸法 As System.Windows.Forms.Label
    ''' <summary>
    ''' The left and right sides each get the same three controls for the second-stage bevel: a
    ''' labelled length box, a labelled diameter box and a checkbox. Both sides are declared in the
    ''' same order.
    ''' </summary>
    Friend WithEvents lbl左二段目開先長さ As System.Windows.Forms.Label
    Friend WithEvents txt左二段目開先長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl左二段目開先径 As System.Windows.Forms.Label
    Friend WithEvents txt左二段目開先径 As System.Windows.Forms.TextBox
    Friend WithEvents chk左二段目開先使用 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl右二段目開先長さ As System.Windows.Forms.Label
    Friend WithEvents txt右二段目開先長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl右二段目開先径 As System.Windows.Forms.Label
    Friend WithEvents txt右二段目開先径 As System.Windows.Forms.TextBox
    Friend WithEvents chk右二段目開先使用 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Holes, snap ring grooves and corner treatment each follow one pattern: a label ending in _h,
    ''' an input button, then a second label with the same base name.
    ''' </summary>
    Friend WithEvents lbl穴_h As System.Windows.Forms.Label
    Friend WithEvents btn穴入力 As System.Windows.Forms.Button
    Friend WithEvents lbl穴 As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング溝_h As System.Windows.Forms.Label
    Friend WithEvents btnスナップリング溝入力 As System.Windows.Forms.Button
    Friend WithEvents lblスナップリング溝 As System.Windows.Forms.Label
    Friend WithEvents lbl角処理_h As System.Windows.Forms.Label
    Friend WithEvents btn角処理入力 As System.Windows.Forms.Button
    Friend WithEvents lbl角処理 As System.Windows.Forms.Label
    Friend WithEvents lbl矢印種類 As System.Windows.Forms.Label
    ''' <summary>
    ''' The rubber-wrap combo box is declared right before the labelled text box for the under-wrap
    ''' diameter.
    ''' </summary>
    Friend WithEvents cboゴム巻 As System.Windows.Forms.ComboBox
    Friend WithEvents lblゴム下巻径 As System.Windows.Forms.Label
    Friend WithEvents txtゴム下巻径 As System.Windows.Forms.TextBox
End Class
