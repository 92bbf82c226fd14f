' Holds the drawing settings for screws, bolts, taper plugs and roll pins in one saved row of
' TM_ネジ, and shows and edits them on a form. frmLoad fills the lists from the global size tables
' and then calls データ読込, which copies the row into the m-prefixed fields and the controls while
' mblnイベント停止 keeps 変更_SelectedIndexChanged quiet. Typed values go through テキスト更新, which clamps
' them into the fields and rewrites the text, on Validating and on Enter. データ書込 writes the fields
' and control states back to the row with 作図番号 = 1. The Enter key moves focus through タブ管理 instead
' of through the normal Tab order.
Partial Public Class frmネジ
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    Friend WithEvents txt穴数 As System.Windows.Forms.TextBox
    Friend WithEvents cbo基準サイズ_ホロ As System.Windows.Forms.ComboBox
    Friend WithEvents grp出力方向 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力方向_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力方向_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chk断面図使用 As System.Windows.Forms.CheckBox
    Friend WithEvents cbo基準サイズ_六角 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_テーパ沈み As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_皿 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo基準サイズ_テーパ浮き As System.Windows.Forms.ComboBox
    Friend WithEvents chk下出力 As System.Windows.Forms.CheckBox
    Friend WithEvents chkスプリングワッシャ As System.Windows.Forms.CheckBox
    Friend WithEvents chk平ワッシャ As System.Windows.Forms.CheckBox
    Friend WithEvents cbo基準サイズ_ロールピン As System.Windows.Forms.ComboBox

#End Region

    ''' <summary>
    ''' Name of the text box that last got its select-all from a mouse click. A second click in the
    ''' same box then places the caret instead of selecting everything again, until Leave clears the
    ''' name.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' These fields hold the last accepted value of each numeric entry. テキスト更新 keeps them when the
    ''' text is not numeric, and データ書込 writes these fields rather than the text boxes.
    ''' </summary>
    Private msng余分長さ As Single
    Private msngヘッド長さ As Single
    Private msngヘッド径 As Single
    Private msng首下長さ As Single
    Private msngネジ径 As Single
    Private msng底径 As Single
    Private msng山無し長さ As Single
    Private msngPCD As Single
    ''' <summary>
    ''' テキスト更新 keeps this between 1 and 99.
    ''' </summary>
    Private mbyt穴数 As Byte
    Private msng開始角度 As Single

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim HelpProvider As New HelpProvider()
        HelpProvider.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "102010")

        ' The item order is the index order: データ読込 and データ書込 store SelectedIndex, and タブ管理 maps
        ' indexes 0 to 6 onto the size combos in this same order.
        With cbo図形種類.Items
            .Add("CSボルト")
            .Add("六角ボルト")
            .Add("皿ビス")
            .Add("ホロセット")
            .Add("テーパプラグ(浮き)")
            .Add("テーパプラグ(沈み)")
            .Add("ロールピン")
        End With
        ' SelectedIndex 0 and 1 stand for "1" and "2", and the index, not the text, is what gets
        ' saved.
        cbo使用点数.Items.Add("1")
        cbo使用点数.Items.Add("2")
        Dim i As Byte
        For i = 0 To gbytネジサイズ数 - 1
            cbo基準サイズ_CS.Items.Add("M" & gstuネジサイズ(i).sngネジ径)
        Next i
        For i = 0 To gbyt六角サイズ数 - 1
            cbo基準サイズ_六角.Items.Add("M" & gstu六角サイズ(i).sngネジ径)
        Next i
        For i = 0 To gbytネジサイズ皿ビス数 - 1
            cbo基準サイズ_皿.Items.Add("M" & gstuネジサイズ皿ビス(i).sngネジ径)
        Next i
        For i = 0 To gbytホロセット数 - 1
            cbo基準サイズ_ホロ.Items.Add("M" & gstuホロセットサイズ(i).sngネジ径)
        Next i
        ' Both taper lists take their names from gstuテーパプラグ; only the item count differs.
        For i = 0 To gbytテーパプラグ数 - 1
            cbo基準サイズ_テーパ浮き.Items.Add(gstuテーパプラグ(i).str名称)
        Next i
        For i = 0 To gbytテーパプラグ沈み数 - 1
            cbo基準サイズ_テーパ沈み.Items.Add(gstuテーパプラグ(i).str名称)
        Next i
        For i = 0 To gbytロールピン数 - 1
            cbo基準サイズ_ロールピン.Items.Add("φ" & gstuロールピン(i).sng外径)
        Next i

        'ネジサイズコンボボックスの場所を統合
        cbo基準サイズ_六角.Left = cbo基準サイズ_CS.Left
        cbo基準サイズ_六角.Top = cbo基準サイズ_CS.Top
        cbo基準サイズ_皿.Left = cbo基準サイズ_CS.Left
        cbo基準サイズ_皿.Top = cbo基準サイズ_CS.Top
        cbo基準サイズ_ホロ.Left = cbo基準サイズ_CS.Left
        cbo基準サイズ_ホロ.Top = cbo基準サイズ_CS.Top
        cbo基準サイズ_テーパ浮き.Left = cbo基準サイズ_CS.Left
        cbo基準サイズ_テーパ浮き.Top = cbo基準サイズ_CS.Top
        cbo基準サイズ_テーパ沈み.Left = cbo基準サイズ_CS.Left
        cbo基準サイズ_テーパ沈み.Top = cbo基準サイズ_CS.Top
        cbo基準サイズ_ロールピン.Left = cbo基準サイズ_CS.Left
        cbo基準サイズ_ロールピン.Top = cbo基準サイズ_CS.Top

        ' Must come before データ読込, which queries through Connection.
        Connection.ConnectionString = gstr接続文字列
        ' An empty name means the first click in any text box selects all of its text.
        mstrTarget = ""
        データ読込(False)
        状態変更()
        長さ候補()

        ' Filling the text boxes during データ読込 raised TextChanged, which set this flag. Clearing it
        ' here keeps テキスト更新 from reparsing the loaded values before the user edits anything.
        mbln編集中 = False

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' When bln初期化 is True it reads the row with 作図番号 0, otherwise row 1, the row データ書込 writes. Any
    ''' failure, including a missing row, shows the message and then ends the application.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim DS As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim lngNum As Long

        ' Stops 変更_SelectedIndexChanged from reacting to the selections set below. It is cleared
        ' only at the end of the Try block, which is enough because the Catch ends the program.
        mblnイベント停止 = True
        Try
            If bln初期化 Then lngNum = 0 Else lngNum = 1
            ' lngNum can only be 0 or 1 here, so the query text is either "= 0" or "= 1".
            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ネジ WHERE 作図番号 = " & lngNum, Connection)
            DA.Fill(DS, "TM_ネジ")
            DV.Table = DS.Tables("TM_ネジ")

            Dim dr As DataRowView
            ' If no row matches, Item(0) throws and control goes to the Catch.
            dr = DV.Item(0)
            msng余分長さ = dr.Item("余分長さ")
            msngヘッド長さ = dr.Item("ヘッド長さ")
            msngヘッド径 = dr.Item("ヘッド径")
            msng首下長さ = dr.Item("首下長さ")
            msngネジ径 = dr.Item("ネジ径")
            msng底径 = dr.Item("底径")
            msng山無し長さ = dr.Item("山無し長さ")
            msngPCD = dr.Item("PCD")
            mbyt穴数 = dr.Item("穴数")
            msng開始角度 = dr.Item("開始角度")

            ' Each stored index must exist in its list. For example, a stored 7 for 図形種類 throws,
            ' because frmLoad adds items 0 to 6 only.
            cbo図形種類.SelectedIndex = dr.Item("図形種類")
            cbo基準サイズ_CS.SelectedIndex = dr.Item("基準サイズ_CS")
            cbo基準サイズ_六角.SelectedIndex = dr.Item("基準サイズ_六角")
            cbo基準サイズ_皿.SelectedIndex = dr.Item("基準サイズ_皿")
            cbo基準サイズ_ホロ.SelectedIndex = dr.Item("基準サイズ_ホロ")
            cbo基準サイズ_テーパ浮き.SelectedIndex = dr.Item("基準サイズ_テーパ浮き")
            cbo基準サイズ_テーパ沈み.SelectedIndex = dr.Item("基準サイズ_テーパ沈み")
            cbo基準サイズ_ロールピン.SelectedIndex = dr.Item("基準サイズ_ロールピン")

            ' Each Boolean column picks one button of a pair: True checks _1 and False checks _2.
            ' データ書込 saves _1.Checked, so the choice survives a round trip.
            If dr.Item("作図向き") = True Then rdo作図向き_1.Checked = True Else rdo作図向き_2.Checked = True
            If dr.Item("作図数") = True Then rdo作図数_1.Checked = True Else rdo作図数_2.Checked = True
            cbo使用点数.SelectedIndex = dr.Item("使用点数")
            If dr.Item("出力方向") = True Then rdo出力方向_1.Checked = True Else rdo出力方向_2.Checked = True
            chk断面図使用.Checked = dr.Item("断面図使用")
            chk基準線使用.Checked = dr.Item("基準線使用")

            ' "0.####" shows up to four decimals with no trailing zeros. For example, 12.5 shows
            ' as "12.5" and 3.14159 shows as "3.1416".
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            chkスプリングワッシャ.Checked = dr.Item("スプリングワッシャ")
            chk平ワッシャ.Checked = dr.Item("平ワッシャ")
            txtヘッド長さ.Text = msngヘッド長さ.ToString("0.####")
            txtヘッド径.Text = msngヘッド径.ToString("0.####")
            ' 首下長さ goes into the combo's Text as a free value, not as a list selection.
            cbo首下長さ.Text = msng首下長さ.ToString("0.####")
            txtネジ径.Text = msngネジ径.ToString("0.####")
            txt底径.Text = msng底径.ToString("0.####")
            txt山無し長さ.Text = msng山無し長さ.ToString("0.####")
            txtPCD.Text = msngPCD.ToString("0.####")
            txt穴数.Text = mbyt穴数
            txt開始角度.Text = msng開始角度.ToString("0.####")
            chk上出力.Checked = dr.Item("上出力")
            chk下出力.Checked = dr.Item("下出力")

            ' Set back here only on success, so later control changes are handled again.
            mblnイベント停止 = False
        Catch ex As Exception
            ' End stops the whole application once the message box is closed.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Always updates row 作図番号 = 1. It saves combo indexes and check states straight from the
    ''' controls, and numeric values from the fields, so any text that テキスト更新 has not yet accepted
    ''' is not saved.
    ''' </summary>
    Private Sub データ書込()
        Dim DS As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim Builder As New OleDb.OleDbCommandBuilder

        Try
            ' SELECT * brings back the table's key column, which the command builder needs to
            ' generate the UPDATE.
            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ネジ WHERE 作図番号 = 1;", Connection)
            DA.Fill(DS, "TM_ネジ")
            DV.Table = DS.Tables("TM_ネジ")

            Dim dr As DataRowView
            dr = DV.Item(0)
            dr.Item("図形種類") = cbo図形種類.SelectedIndex
            dr.Item("基準サイズ_CS") = cbo基準サイズ_CS.SelectedIndex
            dr.Item("基準サイズ_六角") = cbo基準サイズ_六角.SelectedIndex
            dr.Item("基準サイズ_皿") = cbo基準サイズ_皿.SelectedIndex
            dr.Item("基準サイズ_ホロ") = cbo基準サイズ_ホロ.SelectedIndex
            dr.Item("基準サイズ_テーパ浮き") = cbo基準サイズ_テーパ浮き.SelectedIndex
            dr.Item("基準サイズ_テーパ沈み") = cbo基準サイズ_テーパ沈み.SelectedIndex
            dr.Item("基準サイズ_ロールピン") = cbo基準サイズ_ロールピン.SelectedIndex
            dr.Item("作図向き") = rdo作図向き_1.Checked
            dr.Item("作図数") = rdo作図数_1.Checked
            dr.Item("使用点数") = cbo使用点数.SelectedIndex
            dr.Item("出力方向") = rdo出力方向_1.Checked
            dr.Item("断面図使用") = chk断面図使用.Checked
            dr.Item("基準線使用") = chk基準線使用.Checked
            ' The field values written here are already clamped by テキスト更新, for example 首下長さ lies
            ' between 0.001 and 9999.999.
            dr.Item("余分長さ") = msng余分長さ
            dr.Item("スプリングワッシャ") = chkスプリングワッシャ.Checked
            dr.Item("平ワッシャ") = chk平ワッシャ.Checked
            dr.Item("ヘッド長さ") = msngヘッド長さ
            dr.Item("ヘッド径") = msngヘッド径
            dr.Item("首下長さ") = msng首下長さ
            dr.Item("ネジ径") = msngネジ径
            dr.Item("底径") = msng底径
            dr.Item("山無し長さ") = msng山無し長さ
            dr.Item("PCD") = msngPCD
            dr.Item("上出力") = chk上出力.Checked
            dr.Item("下出力") = chk下出力.Checked
            dr.Item("穴数") = mbyt穴数
            dr.Item("開始角度") = msng開始角度

            ' The builder must be attached to the adapter before Update, so that Update has a
            ' generated update command to run.
            Builder.DataAdapter = DA
            ' Sends only the changes to the one row that was filled and edited above.
            DA.Update(DS, "TM_ネジ")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    '-Enter（cr）キーをTabキーに
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
     txt余分長さ.KeyPress, txtヘッド径.KeyPress, txt開始角度.KeyPress, txtPCD.KeyPress, txtヘッド長さ.KeyPress, cbo首下長さ.KeyPress, txt底径.KeyPress, cbo図形種類.KeyPress, cbo使用点数.KeyPress, _
    txtネジ径.KeyPress, txt山無し長さ.KeyPress, txt穴数.KeyPress, cbo基準サイズ_ホロ.KeyPress, rdo出力方向_1.KeyPress, rdo出力方向_2.KeyPress, chk断面図使用.KeyPress, cbo基準サイズ_六角.KeyPress, cbo基準サイズ_テーパ沈み.KeyPress, cbo基準サイズ_皿.KeyPress, cbo基準サイズ_テーパ浮き.KeyPress, chk下出力.KeyPress, chkスプリングワッシャ.KeyPress, chk平ワッシャ.KeyPress, cbo基準サイズ_ロールピン.KeyPress, _
    chk上出力.KeyPress, chk基準線使用.KeyPress, rdo作図向き_1.KeyPress, rdo作図向き_2.KeyPress, rdo作図数_1.KeyPress, rdo作図数_2.KeyPress, cbo基準サイズ_CS.KeyPress

        ' 13 is the carriage return that the Enter key produces. Any other key falls through and
        ' is not marked handled.
        Select Case Asc(e.KeyChar)
            Case 13
                ' In a text box, the first Enter checks the value and selects all of it, and a
                ' second Enter with everything still selected moves on. For example, type "12",
                ' press Enter to get "12" selected, then press Enter again to go to the next
                ' control.
                If TypeOf (sender) Is TextBox Then
                    '最初に更新（評価）
                    Dim txt As TextBox = CType(sender, TextBox)
                    テキスト更新(sender)
                    '文字列が全選択されていなければ、全選択する（２度押しを許可しない）
                    If txt.SelectionLength <> Len(txt.Text) Then
                        txt.SelectionStart = 0
                        txt.SelectionLength = Len(txt.Text)
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If

                ' Marking the key handled stops the control's default handling of Enter.
                e.Handled = True
        End Select
    End Sub

    '-文字列全選択
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt余分長さ.Enter, txtヘッド径.Enter, txt開始角度.Enter, txtPCD.Enter, txtヘッド長さ.Enter, _
     txt底径.Enter, txtネジ径.Enter, txt山無し長さ.Enter, txt穴数.Enter
        ' Selects all when focus arrives, whether by keyboard or by the focus calls in タブ管理.
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub
    '-文字列全選択
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
     Handles txt余分長さ.MouseDown, txtヘッド径.MouseDown, txt開始角度.MouseDown, txtPCD.MouseDown, txtヘッド長さ.MouseDown, _
     txt底径.MouseDown, txtネジ径.MouseDown, txt山無し長さ.MouseDown, txt穴数.MouseDown

        With CType(sender, TextBox)
            ' The first click in a box selects all and stores its name. Later clicks in the same
            ' box leave the selection to the mouse.
            If mstrTarget <> .Name Then   '２度クリックで選択しないように
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears the stored name only if it belongs to the box being left, so the next visit starts
    ''' with a select-all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt余分長さ.Leave, txtヘッド径.Leave, txt開始角度.Leave, txtPCD.Leave, txtヘッド長さ.Leave, _
     txt底径.Leave, txtネジ径.Leave, txt山無し長さ.Leave, txt穴数.Leave
        Dim txt As TextBox = CType(sender, TextBox)
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub
    '-文字列が変更されたら
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles txt余分長さ.TextChanged, txt穴数.TextChanged, _
     txtヘッド長さ.TextChanged, txtヘッド径.TextChanged, cbo首下長さ.TextChanged, _
     txt底径.TextChanged, txtネジ径.TextChanged, txt山無し長さ.TextChanged, _
     txt開始角度.TextChanged, txtPCD.TextChanged
        ' Any change, including the text written back by テキスト更新 or データ読込, sets this flag, which
        ' lets テキスト更新 run.
        mbln編集中 = True
    End Sub
    '-文字列の評価・更新
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
     Handles txt余分長さ.Validating, txt穴数.Validating, _
     txtヘッド長さ.Validating, txtヘッド径.Validating, cbo首下長さ.Validating, _
     txt底径.Validating, txtネジ径.Validating, txt山無し長さ.Validating, _
     txt開始角度.Validating, txtPCD.Validating

        テキスト更新(sender)
    End Sub
    ''' <summary>
    ''' Clamps the text to the range for its field, or keeps the old field value if the text is not
    ''' numeric. It then writes the formatted field value back into the box. For example, "abc" in
    ''' txtPCD shows the previous PCD again. Apart from text boxes, only cbo首下長さ calls this, through
    ''' Validating.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        ' Does nothing until some text has changed since the form finished loading.
        If mbln編集中 = False Then Exit Sub

        Dim sng As Single
        If TypeOf (sender) Is TextBox Then
            Dim txt As TextBox = CType(sender, TextBox)
            Select Case txt.Name
                Case "txt穴数"
                    ' Out-of-range values are clamped, for example "150" becomes 99 and "0.5"
                    ' becomes 1. In-range text is converted to Byte with VB rounding, so "12.6" is
                    ' stored as 13.
                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 99 Then
                            mbyt穴数 = 99
                        ElseIf CDbl(txt.Text) < 1 Then
                            mbyt穴数 = 1
                        Else
                            mbyt穴数 = txt.Text
                        End If
                    End If
                    ' Written back even when the input was not numeric, which restores the last
                    ' accepted count.
                    txt.Text = mbyt穴数
                ' Clamped to 0 through 360, for example "-10" becomes 0 and "400" becomes 360.
                Case "txt開始角度"
                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 360 Then
                            msng開始角度 = 360
                        ElseIf CDbl(txt.Text) < 0 Then
                            msng開始角度 = 0
                        Else
                            msng開始角度 = txt.Text
                        End If
                    End If
                    txt.Text = msng開始角度.ToString("0.####")
                ' These two lengths may be 0, while the five values handled under Case Else have a
                ' minimum of 0.001. sng starts from the current field, so text that is not numeric
                ' keeps the old value.
                Case "txt余分長さ", "txt山無し長さ"
                    Select Case txt.Name
                        Case "txt余分長さ"
                            sng = msng余分長さ
                        Case Else
                            sng = msng山無し長さ
                    End Select
                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 9999.999F Then
                            sng = 9999.999F
                        ElseIf CDbl(txt.Text) < 0 Then
                            sng = 0
                        Else
                            sng = txt.Text
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txt余分長さ"
                            msng余分長さ = sng
                        Case Else
                            msng山無し長さ = sng
                    End Select
                ' Only txtヘッド長さ, txtヘッド径, txtネジ径, txt底径 and txtPCD reach this branch, so the inner
                ' Case Else sees txtPCD alone.
                Case Else
                    Select Case txt.Name
                        Case "txtヘッド長さ"
                            sng = msngヘッド長さ
                        Case "txtヘッド径"
                            sng = msngヘッド径
                        Case "txtネジ径"
                            sng = msngネジ径
                        Case "txt底径"
                            sng = msng底径
                        Case Else
                            sng = msngPCD
                    End Select
                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 9999.999F Then
                            sng = 9999.999F
                        ElseIf CDbl(txt.Text) < 0.001F Then
                            sng = 0.001F
                        Else
                            sng = txt.Text
                        End If
                    End If
                    txt.Text = sng.ToString("0.####")
                    Select Case txt.Name
                        Case "txtヘッド長さ"
                            msngヘッド長さ = sng
                        Case "txtヘッド径"
                            msngヘッド径 = sng
                        Case "txtネジ径"
                            msngネジ径 = sng
                        Case "txt底径"
                            msng底径 = sng
                        Case Else
                            msngPCD = sng
                    End Select
            End Select
        Else
            ' The same 0.001 to 9999.999 clamp as above, applied to the combo's free text.
            With CType(sender, ComboBox)
                If IsNumeric(.Text) Then
                    If CDbl(.Text) > 9999.999F Then
                        msng首下長さ = 9999.999F
                    ElseIf CDbl(.Text) < 0.001F Then
                        msng首下長さ = 0.001F
                    Else
                        msng首下長さ = .Text
                    End If
                End If
                .Text = msng首下長さ.ToString("0.####")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Chooses the next control in a fixed order for the Enter key, skipping any control whose
    ''' CanFocus is False. For each radio pair it focuses the button that is already checked. The
    ''' last controls go back to cbo図形種類.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        ' Goes to the size combo that matches the shape, using the item order set in frmLoad.
        ' Index -1 (nothing selected) falls to Case Else, the roll-pin combo.
        If sender Is cbo図形種類 Then
            Select Case cbo図形種類.SelectedIndex
                Case 0
                    cbo基準サイズ_CS.Focus()
                Case 1
                    cbo基準サイズ_六角.Focus()
                Case 2
                    cbo基準サイズ_皿.Focus()
                Case 3
                    cbo基準サイズ_ホロ.Focus()
                Case 4
                    cbo基準サイズ_テーパ浮き.Focus()
                Case 5
                    cbo基準サイズ_テーパ沈み.Focus()
                Case Else
                    cbo基準サイズ_ロールピン.Focus()
            End Select
        ElseIf sender Is cbo基準サイズ_CS Or _
               sender Is cbo基準サイズ_六角 Or sender Is cbo基準サイズ_皿 Or sender Is cbo基準サイズ_ホロ Or _
               sender Is cbo基準サイズ_テーパ浮き Or sender Is cbo基準サイズ_テーパ沈み Or _
               sender Is cbo基準サイズ_ロールピン Then
            If rdo作図向き_1.Checked Then
                rdo作図向き_1.Focus()
            Else
                rdo作図向き_2.Focus()
            End If
        ElseIf sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Then
            If rdo作図数_1.Checked Then
                rdo作図数_1.Focus()
            Else
                rdo作図数_2.Focus()
            End If
        ElseIf sender Is rdo作図数_1 Or sender Is rdo作図数_2 Then
            ' Tries the candidates in order until one can take focus, ending at chk基準線使用.
            If cbo使用点数.CanFocus Then
                cbo使用点数.Focus()
            ElseIf rdo出力方向_1.CanFocus Then
                If rdo出力方向_1.Checked Then
                    rdo出力方向_1.Focus()
                Else
                    rdo出力方向_2.Focus()
                End If
            ElseIf chk断面図使用.CanFocus Then
                chk断面図使用.Focus()
            Else
                chk基準線使用.Focus()
            End If
        ElseIf sender Is cbo使用点数 Then
            ' This branch tests the group box's CanFocus rather than the buttons'.
            If grp出力方向.CanFocus Then
                If rdo出力方向_1.Checked Then
                    rdo出力方向_1.Focus()
                Else
                    rdo出力方向_2.Focus()
                End If
            ElseIf chk断面図使用.CanFocus Then
                chk断面図使用.Focus()
            Else
                chk基準線使用.Focus()
            End If
        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Then
            If chk断面図使用.CanFocus Then
                chk断面図使用.Focus()
            Else
                chk基準線使用.Focus()
            End If
        ElseIf sender Is chk断面図使用 Then
            chk基準線使用.Focus()
        ElseIf sender Is chk基準線使用 Then
            If txt余分長さ.CanFocus Then
                txt余分長さ.Focus()
            ElseIf chkスプリングワッシャ.CanFocus Then
                chkスプリングワッシャ.Focus()
            ElseIf txtヘッド長さ.CanFocus Then
                txtヘッド長さ.Focus()
            ElseIf txtヘッド径.CanFocus Then
                txtヘッド径.Focus()
            Else
                cbo首下長さ.Focus()
            End If
        ElseIf sender Is txt余分長さ Then
            If chkスプリングワッシャ.CanFocus Then
                chkスプリングワッシャ.Focus()
            ElseIf txtヘッド長さ.CanFocus Then
                txtヘッド長さ.Focus()
            ElseIf txtヘッド径.CanFocus Then
                txtヘッド径.Focus()
            ElseIf cbo首下長さ.CanFocus Then
                cbo首下長さ.Focus()
            Else
                txtネジ径.Focus()
            End If
        ElseIf sender Is chkスプリングワッシャ Then
            chk平ワッシャ.Focus()
        ElseIf sender Is chk平ワッシャ Then
            If txtヘッド長さ.CanFocus Then
                txtヘッド長さ.Focus()
            ElseIf txtヘッド径.CanFocus Then
                txtヘッド径.Focus()
            Else
                cbo首下長さ.Focus()
            End If
        ElseIf sender Is txtヘッド長さ Then
            If txtヘッド径.CanFocus Then
                txtヘッド径.Focus()
            Else
                cbo首下長さ.Focus()
            End If
        ElseIf sender Is txtヘッド径 Then
            If cbo首下長さ.CanFocus Then
                cbo首下長さ.Focus()
            ElseIf txtPCD.CanFocus Then
                txtPCD.Focus()
            Else
                ' When neither of the later fields can take focus, the order goes back to the
                ' first control.
                cbo図形種類.Focus()
            End If
        ElseIf sender Is cbo首下長さ Then
            If txt山無し長さ.CanFocus Then
                txt山無し長さ.Focus()
            Else
                txtネジ径.Focus()
            End If
        ElseIf sender Is txt山無し長さ Then
            txtネジ径.Focus()
        ElseIf sender Is txtネジ径 Then
            txt底径.Focus()
        ElseIf sender Is txt底径 Then
            If txtPCD.CanFocus Then
                txtPCD.Focus()
            Else
                cbo図形種類.Focus()
            End If
        ElseIf sender Is txtPCD Then
            If txt穴数.CanFocus Then
                txt穴数.Focus()
            Else
                chk上出力.Focus()
            End If
        ElseIf sender Is txt穴数 Then
            txt開始角度.Focus()
        ElseIf sender Is chk上出力 Then
            chk下出力.Focus()
        ElseIf sender Is txt開始角度 Or sender Is chk下出力 Then
            ' Both end points of the order go back to the shape combo.
            cbo図形種類.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reacts to shape, size, point-count, orientation, count and reference-line changes, but not
    ''' while データ読込 is filling the controls. Switching a radio pair raises CheckedChanged on both
    ''' buttons, so that path runs twice per switch.
    ''' </summary>
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles cbo図形種類.SelectedIndexChanged, _
     cbo基準サイズ_CS.SelectedIndexChanged, cbo基準サイズ_六角.SelectedIndexChanged, cbo基準サイズ_皿.SelectedIndexChanged, _
     cbo基準サイズ_テーパ浮き.SelectedIndexChanged, cbo基準サイズ_テーパ沈み.SelectedIndexChanged, _
     cbo基準サイズ_ホロ.SelectedIndexChanged, cbo基準サイズ_ロールピン.SelectedIndexChanged, _
     cbo使用点数.SelectedIndexChanged, _
     rdo作図向き_1.CheckedChanged, rdo作図向き_2.CheckedChanged, rdo作図数_2.CheckedChanged, rdo作図数_1.CheckedChanged, _
     chk基準線使用.CheckedChanged

        If mblnイベント停止 Then Exit Sub

        If sender Is cbo図形種類 Or sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Or _
           sender Is rdo作図数_1 Or sender Is rdo作図数_2 Or sender Is cbo使用点数 Then
            ' Only these layout choices ask the form to repaint itself.
            Me.Invalidate()
        End If
        If sender Is cbo図形種類 Or sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Or _
           sender Is rdo作図数_1 Or sender Is rdo作図数_2 Or sender Is cbo使用点数 Or sender Is chk基準線使用 Then
            状態変更()
        End If
        If sender Is cbo図形種類 Or sender Is cbo基準サイズ_CS Or _
           sender Is cbo基準サイズ_六角 Or sender Is cbo基準サイズ_皿 Or sender Is cbo基準サイズ_ホロ Or _
           sender Is cbo基準サイズ_テーパ浮き Or sender Is cbo基準サイズ_テーパ沈み Or _
           sender Is cbo基準サイズ_ロールピン Then
            基準サイズ変更()
            ' The two taper-plug combos call 基準サイズ変更 but not 長さ候補.
            If sender Is cbo図形種類 Or _
               sender Is cbo基準サイズ_CS Or sender Is cbo基準サイズ_六角 Or sender Is cbo基準サイズ_皿 Or _
               sender Is cbo基準サイズ_ホロ Or sender Is cbo基準サイズ_ロールピン Then
                長さ候補()
            End If
        End If
    End Sub
End Class
