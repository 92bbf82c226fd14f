''' <summary>
''' Shows the drawing options stored in row 番号 = 1 of TM_図形オプション, lets the user edit them, and
''' writes them back whenever one of the navigation buttons is pressed. frmLoad fills the combo
''' boxes, then データ読込 copies the row into the controls and into the numeric member fields. While the
''' user edits, テキスト更新 clamps the numeric text boxes into those fields, and データ書込 saves from the
''' fields rather than from the raw text. mblnイベント停止 keeps handlers quiet during loading, mbln編集中
''' limits clamping to text that has changed, and mstrTarget controls select-all on click.
''' </summary>
Public Class frm図形オプション

    Private Connection As New OleDb.OleDbConnection

    ''' <summary>
    ''' Stays True from construction until データ読込 succeeds, so a SelectedIndexChanged raised while
    ''' the combos are being filled does not run 状態変更.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True      'イベントが発生した際に制御を抜けないようにする為のフラグ
    ''' <summary>
    ''' Set by TextChanged and cleared by テキスト更新, so a value is clamped and reformatted once per
    ''' edit instead of on every Enter or Validating.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Holds the Name of the text box that last received a mouse-down. The first click selects all
    ''' of its text, and later clicks in the same box place the caret normally until Leave clears
    ''' it.
    ''' </summary>
    Private mstrTarget As String                    'フォーカスの管理
    ''' <summary>
    ''' These fields hold the last clamped numeric values, and データ書込 saves from them, so unvalidated
    ''' text never reaches the database.
    ''' </summary>
    Private msng角処理縦線閾値 As Single
    Private msrt図面枠縦幅補正 As Short
    Private msrt図面枠横幅補正 As Short
    Private msng上幅 As Single                      '上幅
    Private msng左幅 As Single                      '左幅
    Private msng右幅 As Single                      '右幅
    Private msng下幅 As Single                      '下幅

    ''' <summary>
    ''' Enables chk仕上記号で出力 only for indexes 0 and 1 of cbo図面内仕上記号 (the 01 and 94 standards), and
    ''' disables it for index 2. Its Checked value is kept either way and is still saved.
    ''' </summary>
    Private Sub 状態変更()
        Select Case cbo図面内仕上記号.SelectedIndex
            Case 0, 1
                chk仕上記号で出力.Enabled = True
            Case Else
                chk仕上記号で出力.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Shared by seven buttons. Current values are saved before the target form is opened, and this
    ''' form is closed last, so the next form starts from the stored row.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn前後文字.Click, btn一括寸法.Click, btn部品.Click, btn戻る.Click, btn氏名.Click, btn自社.Click, btn相手先.Click
        '保存
        'Me.Selectだけでは DB 内のデータを持ってきていないので
        '更新時に null が入ったりする

        ' ステータスバーに砂時計を表示する
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        データ書込()
        Call オプションちょっと読込()

        '[前後文字]ボタンが押された場合
        If sender Is btn前後文字 Then
            Dim c前後文字 As New frm寸法前後文字
            c前後文字.Show()

            '[一括寸法]ボタンが押された場合
        ElseIf sender Is btn一括寸法 Then
            ' Resets the shared selection number to 0 before the form opens.
            gstu選択データ.byt一括寸法番号 = 0
            Dim c一括寸法 As New frm一括寸法
            c一括寸法.Show()

            '[部品]ボタンが押された場合
        ElseIf sender Is btn部品 Then
            gstu選択データ.byt枠部品番号 = 0
            Dim c枠部品入力 As New frm枠部品入力
            c枠部品入力.Show()

            '[氏名]ボタンが押された場合
        ElseIf sender Is btn氏名 Then
            gstu選択データ.bln枠氏名_検索 = False      '氏名または検図者か判定
            gstu選択データ.int枠氏名番号 = 0           'テーブル主キーに設定されているフィールド


            Dim c枠氏名 As New frm枠氏名
            c枠氏名.Show()

            '[相手先]ボタンが押された場合
        ElseIf sender Is btn相手先 Then
            ' Both company buttons open frm枠会社, and they differ only in this flag: True for the
            ' customer button, False for the own-company button.
            gstu選択データ.bln枠会社_相手先 = True
            gstu選択データ.int会社番号 = 0

            Dim c枠会社 As New frm枠会社
            c枠会社.Show()

            '[自社]ボタンが押された場合
        ElseIf sender Is btn自社 Then
            gstu選択データ.bln枠会社_相手先 = False
            gstu選択データ.int会社番号 = 0

            Dim c枠会社 As New frm枠会社
            c枠会社.Show()

            '[戻る]ボタンが押された場合
        Else
            ' Only btn戻る reaches here, because the other six senders are each tested above.
            Dim c作図オプション As New frmオプション
            c作図オプション.Show()
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Item order in every combo box matters, because the database stores SelectedIndex rather than
    ''' the text, except for 相手先敬称.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim HP As New HelpProvider
        ' The help file is looked up next to the executable, and F1 opens the topic with this id.
        HP.HelpNamespace = Application.StartupPath & "\kurara.chm"

        HP.SetHelpNavigator(Me, HelpNavigator.TopicId)

        HP.SetHelpKeyword(Me, "207000")

        '寸法精度
        With Me.cbo寸法精度.Items
            ' Each index equals the number of decimal places, e.g. a stored 寸法精度 of 3 selects
            ' "0.000".
            .Add("0")
            .Add("0.0")
            .Add("0.00")
            .Add("0.000")
            .Add("0.0000")
            .Add("0.00000")
            .Add("0.000000")
            .Add("0.0000000")
            .Add("0.00000000")
        End With
        '寸法値向き
        With Me.cbo寸法値向き.Items
            .Add("常に水平")
            .Add("寸法線と同傾き")
            .Add("ISO標準")
        End With
        '寸法値垂直位置
        With Me.cbo寸法値垂直位置.Items
            .Add("中央")
            .Add("上")
            .Add("外側")
            .Add("JIS")
        End With
        '寸法値水平位置
        With Me.cbo寸法値水平位置.Items
            .Add("中央")
            .Add("基準点１寄り")
            .Add("基準点２寄り")
            .Add("基準点１上垂直")
            .Add("基準点２上垂直")
        End With
        '図面内仕上記号
        With Me.cbo図面内仕上記号.Items
            ' Index 2 here disables chk仕上記号で出力 through 状態変更.
            .Add("JIS B0601:'01")
            .Add("JIS B0601:'94")
            .Add("JIS B0601:'70")
        End With

        '相手先敬称
        With Me.cbo相手先敬称.Items
            ' 相手先敬称 is saved as text, so the user may also type a value not in this list; テキスト更新
            ' cuts it to 5 characters.
            .Add("殿")
            .Add("御中")
        End With

        '図面枠日付区切り
        With Me.cbo図面枠日付区切り.Items
            ' Stored as an index, so index 2 means no separator.
            .Add(".")
            .Add("/")
            .Add("無し")
        End With

        ' Set before データ読込, which needs it. The adapters open and close the connection themselves
        ' during Fill and Update.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        データ読込(False)

        状態変更()

        ' Filling the text boxes in データ読込 raises TextChanged, so the flag is cleared again here to
        ' avoid clamping untouched values.
        mbln編集中 = False

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' bln初期化 True reads row 番号 = 0 as defaults, otherwise row 1. Either way the values only go
    ''' into the controls and fields, and they reach the database when データ書込 later writes them to
    ''' row 1.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim daOle As New OleDb.OleDbDataAdapter
        Dim lng番号 As Long
        Dim drv作図オプション As DataRowView
        Dim ds作図オプション As New DataSet
        Dim dv作図オプション As New DataView

        mblnイベント停止 = True
        Try
            If bln初期化 Then
                lng番号 = 0
            Else
                lng番号 = 1
            End If

            ' lng番号 can only be 0 or 1 here, so the concatenated query has a fixed form.
            daOle = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図形オプション WHERE 番号 = " & lng番号, Me.Connection)

            daOle.Fill(ds作図オプション, "TM_図形オプション")
            dv作図オプション.Table = ds作図オプション.Tables("TM_図形オプション")
            ' Takes the first matching row. A missing row raises an exception, which the Catch
            ' reports before ending the program.
            drv作図オプション = dv作図オプション(0)

            msng角処理縦線閾値 = drv作図オプション.Item("角処理縦線閾値")
            msrt図面枠縦幅補正 = drv作図オプション.Item("図面枠縦幅補正")
            msrt図面枠横幅補正 = drv作図オプション.Item("図面枠横幅補正")
            msng上幅 = drv作図オプション.Item("上幅")
            msng左幅 = drv作図オプション.Item("左幅")
            msng右幅 = drv作図オプション.Item("右幅")
            msng下幅 = drv作図オプション.Item("下幅")

            ' Each combo index comes straight from the column, so a stored value outside the item
            ' range raises an exception and ends the program through the Catch.
            cbo寸法精度.SelectedIndex = CInt(drv作図オプション.Item("寸法精度"))

            If drv作図オプション.Item("寸法接頭0省略") = True Then
                rdo寸法接頭0省略_1.Checked = True
            Else
                rdo寸法接頭0省略_2.Checked = True
            End If
            If drv作図オプション.Item("寸法接尾0省略") = True Then
                rdo寸法接尾0省略_1.Checked = True
            Else
                rdo寸法接尾0省略_2.Checked = True
            End If

            chk自動中文字入力.Checked = drv作図オプション.Item("自動中文字入力")
            cbo寸法値向き.SelectedIndex = drv作図オプション.Item("寸法値向き")
            cbo寸法値垂直位置.SelectedIndex = drv作図オプション.Item("寸法値垂直位置")
            cbo寸法値水平位置.SelectedIndex = drv作図オプション.Item("寸法値水平位置")
            chk寸法線内側出力.Checked = drv作図オプション.Item("寸法線内側出力")
            cbo図面内仕上記号.SelectedIndex = drv作図オプション.Item("図面内仕上記号")
            chk仕上記号で出力.Checked = drv作図オプション.Item("仕上記号で出力")

            txt角処理縦線閾値.Text = msng角処理縦線閾値
            txt図面枠縦幅補正.Text = msrt図面枠縦幅補正
            txt図面枠横幅補正.Text = msrt図面枠横幅補正

            ' A DBNull column is shown as empty text, and データ書込 turns empty text back into DBNull.
            cbo相手先敬称.Text = IIf(IsDBNull(drv作図オプション.Item("相手先敬称")), "", drv作図オプション.Item("相手先敬称"))
            cbo図面枠日付区切り.SelectedIndex = drv作図オプション.Item("図面枠日付区切り")
            chk図面枠日付桁数固定.Checked = drv作図オプション.Item("図面枠日付桁数固定")
            chk検図者使用.Checked = drv作図オプション.Item("検図者使用")

            chk左上使用.Checked = drv作図オプション.Item("左上使用")
            chk上中使用.Checked = drv作図オプション.Item("上中使用")
            chk右上使用.Checked = drv作図オプション.Item("右上使用")
            chk左中使用.Checked = drv作図オプション.Item("左中使用")
            chk右中使用.Checked = drv作図オプション.Item("右中使用")
            chk左下使用.Checked = drv作図オプション.Item("左下使用")
            chk下中使用.Checked = drv作図オプション.Item("下中使用")
            chk右下使用.Checked = drv作図オプション.Item("右下使用")

            ' "0.####" shows up to four decimals without trailing zeros, e.g. 1.5 shows as "1.5"
            ' and 2 as "2".
            txt上幅.Text = msng上幅.ToString("0.####")
            txt左幅.Text = msng左幅.ToString("0.####")
            txt右幅.Text = msng右幅.ToString("0.####")
            txt下幅.Text = msng下幅.ToString("0.####")

            ' Event handling is re-enabled only after every control is loaded. On failure the
            ' program ends instead.
            mblnイベント停止 = False
        Catch ex As Exception
            ' Result is stored and then End terminates the whole application, not just this form.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Re-reads row 1 and overwrites every column from the controls and fields. The
    ''' OleDbCommandBuilder derives the UPDATE from the SELECT, which needs the table to have a
    ''' primary key or unique column.
    ''' </summary>
    Private Sub データ書込()
        Dim daOle As New OleDb.OleDbDataAdapter
        Dim drv作図オプション As DataRowView
        Dim ds作図オプション As New DataSet
        Dim dv作図オプション As New DataView
        Dim cbOLd As New OleDb.OleDbCommandBuilder

        Try
            daOle = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図形オプション WHERE 番号 = 1;", Me.Connection)

            daOle.Fill(ds作図オプション, "TM_図形オプション")
            dv作図オプション.Table = ds作図オプション.Tables("TM_図形オプション")

            drv作図オプション = dv作図オプション(0)

            drv作図オプション.Item("寸法精度") = cbo寸法精度.SelectedIndex
            drv作図オプション.Item("寸法接頭0省略") = rdo寸法接頭0省略_1.Checked
            drv作図オプション.Item("寸法接尾0省略") = rdo寸法接尾0省略_1.Checked
            drv作図オプション.Item("自動中文字入力") = chk自動中文字入力.Checked
            drv作図オプション.Item("寸法値向き") = cbo寸法値向き.SelectedIndex
            drv作図オプション.Item("寸法値垂直位置") = cbo寸法値垂直位置.SelectedIndex
            drv作図オプション.Item("寸法値水平位置") = cbo寸法値水平位置.SelectedIndex
            drv作図オプション.Item("寸法線内側出力") = chk寸法線内側出力.Checked
            drv作図オプション.Item("図面内仕上記号") = cbo図面内仕上記号.SelectedIndex
            drv作図オプション.Item("仕上記号で出力") = chk仕上記号で出力.Checked
            ' Numeric columns take the member fields, which hold clamped values, not the text
            ' boxes.
            drv作図オプション.Item("角処理縦線閾値") = msng角処理縦線閾値
            drv作図オプション.Item("図面枠縦幅補正") = msrt図面枠縦幅補正
            drv作図オプション.Item("図面枠横幅補正") = msrt図面枠横幅補正
            ' Reverses the load mapping: empty text is stored as DBNull.
            drv作図オプション.Item("相手先敬称") = IIf(cbo相手先敬称.Text = "", DBNull.Value, cbo相手先敬称.Text)
            drv作図オプション.Item("図面枠日付区切り") = cbo図面枠日付区切り.SelectedIndex
            drv作図オプション.Item("図面枠日付桁数固定") = chk図面枠日付桁数固定.Checked
            drv作図オプション.Item("検図者使用") = chk検図者使用.Checked

            drv作図オプション.Item("左上使用") = chk左上使用.Checked
            drv作図オプション.Item("上中使用") = chk上中使用.Checked
            drv作図オプション.Item("右上使用") = chk右上使用.Checked
            drv作図オプション.Item("左中使用") = chk左中使用.Checked
            drv作図オプション.Item("右中使用") = chk右中使用.Checked
            drv作図オプション.Item("左下使用") = chk左下使用.Checked
            drv作図オプション.Item("下中使用") = chk下中使用.Checked
            drv作図オプション.Item("右下使用") = chk右下使用.Checked

            drv作図オプション.Item("上幅") = msng上幅
            drv作図オプション.Item("左幅") = msng左幅
            drv作図オプション.Item("右幅") = msng右幅
            drv作図オプション.Item("下幅") = msng下幅

            ' Attaching the builder to the adapter lets Update generate the UPDATE command for the
            ' modified row.
            cbOLd.DataAdapter = daOle
            daOle.Update(ds作図オプション, "TM_図形オプション")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Enter works like Tab along the order in タブ管理. In a text box it first commits the value, and
    ''' if the text is not fully selected it selects it, so the focus moves only on the second
    ''' Enter.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo寸法精度.KeyPress, chk仕上記号で出力.KeyPress, chk寸法線内側出力.KeyPress, chk右上使用.KeyPress, chk右中使用.KeyPress, chk右下使用.KeyPress, chk上中使用.KeyPress, chk左上使用.KeyPress, chk左中使用.KeyPress, chk左下使用.KeyPress, chk下中使用.KeyPress, chk検図者使用.KeyPress, chk自動中文字入力.KeyPress, chk図面枠日付桁数固定.KeyPress, cbo寸法値垂直位置.KeyPress, cbo寸法値向き.KeyPress, cbo寸法値水平位置.KeyPress, rdo寸法接尾0省略_1.KeyPress, rdo寸法接尾0省略_2.KeyPress, rdo寸法接頭0省略_1.KeyPress, rdo寸法接頭0省略_2.KeyPress, cbo相手先敬称.KeyPress, cbo図面内仕上記号.KeyPress, cbo図面枠日付区切り.KeyPress, txt角処理縦線閾値.KeyPress, txt図面枠縦幅補正.KeyPress, txt図面枠横幅補正.KeyPress, txt上幅.KeyPress, txt左幅.KeyPress, txt下幅.KeyPress, txt右幅.KeyPress
        Dim x As Short

        ' Asc of the Enter key character is 13, the same value as Keys.Enter.
        x = Asc(e.KeyChar)
        If x = System.Windows.Forms.Keys.Enter Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                Dim y As System.Windows.Forms.TextBox
                y = CType(sender, System.Windows.Forms.TextBox)
                テキスト更新(sender)
                If y.SelectionLength <> Len(y.Text) Then
                    y.SelectionStart = 0
                    y.SelectionLength = Len(y.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marking the key handled stops the default beep and the default handling of Enter.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Selects all text on keyboard entry, so typing replaces the old value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt上幅.Enter, txt左幅.Enter, txt右幅.Enter, txt下幅.Enter, txt図面枠横幅補正.Enter, txt図面枠縦幅補正.Enter, txt角処理縦線閾値.Enter
        Dim txt As System.Windows.Forms.TextBox
        txt = CType(sender, System.Windows.Forms.TextBox)
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' A mouse click can undo the selection made on Enter, so the first click in a box selects all
    ''' again. Later clicks in the same box behave normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt上幅.MouseDown, txt左幅.MouseDown, txt右幅.MouseDown, txt下幅.MouseDown, txt図面枠横幅補正.MouseDown, txt図面枠縦幅補正.MouseDown, txt角処理縦線閾値.MouseDown
        Dim txt As System.Windows.Forms.TextBox
        txt = CType(sender, System.Windows.Forms.TextBox)
        If txt.Name <> mstrTarget Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt上幅.Leave, txt左幅.Leave, txt右幅.Leave, txt下幅.Leave, txt図面枠横幅補正.Leave, txt図面枠縦幅補正.Leave, txt角処理縦線閾値.Leave
        Dim txt As System.Windows.Forms.TextBox
        txt = CType(sender, System.Windows.Forms.TextBox)
        If txt.Name = mstrTarget Then
            mstrTarget = ""
        End If
    End Sub

    ''' <summary>
    ''' Any edit, including to the honorific combo, marks the value for clamping by テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt角処理縦線閾値.TextChanged, txt上幅.TextChanged, txt下幅.TextChanged, txt右幅.TextChanged, txt左幅.TextChanged, txt図面枠横幅補正.TextChanged, txt図面枠縦幅補正.TextChanged, cbo相手先敬称.TextChanged
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Losing focus commits and clamps the edited value, in the same way as Enter.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt角処理縦線閾値.Validating, txt上幅.Validating, txt下幅.Validating, txt右幅.Validating, txt左幅.Validating, txt図面枠横幅補正.Validating, txt図面枠縦幅補正.Validating, cbo相手先敬称.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Acts only when mbln編集中 is set. Non-numeric text is replaced by the previous stored value.
    ''' Numbers are clamped, written back to the field and reformatted in the box.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng幅 As Single
        Dim srt補正値 As Short
        Dim txt As System.Windows.Forms.TextBox
        Dim cbo As System.Windows.Forms.ComboBox

        If mbln編集中 = True Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                txt = CType(sender, System.Windows.Forms.TextBox)
                Select Case txt.Name
                    Case "txt図面枠縦幅補正", "txt図面枠横幅補正"
                        If txt.Name = "txt図面枠縦幅補正" Then
                            srt補正値 = msrt図面枠縦幅補正
                        Else
                            srt補正値 = msrt図面枠横幅補正
                        End If
                        ' Range 1 to 9999. E.g. "12345" becomes 9999 and "0.4" becomes 1. A
                        ' fractional value inside the range is rounded by the conversion to Short.
                        If IsNumeric(txt.Text) = True Then
                            If CDbl(txt.Text) > 9999 Then
                                srt補正値 = 9999
                            ElseIf CDbl(txt.Text) < 1 Then
                                srt補正値 = 1
                            Else
                                srt補正値 = txt.Text
                            End If
                        End If
                        ' A Short has no fraction, so this shows a plain whole number.
                        txt.Text = srt補正値.ToString("0.####")
                        If txt.Name = "txt図面枠縦幅補正" Then
                            msrt図面枠縦幅補正 = srt補正値
                        Else
                            msrt図面枠横幅補正 = srt補正値
                        End If

                    Case "txt角処理縦線閾値"
                        If IsNumeric(txt.Text) = True Then
                            ' Range 0 to 99.999. E.g. "150" becomes 99.999 and "-2" becomes 0.
                            If CDbl(txt.Text) > 99.999F Then
                                msng角処理縦線閾値 = 99.999
                            ElseIf CDbl(txt.Text) < 0 Then
                                msng角処理縦線閾値 = 0
                            Else
                                msng角処理縦線閾値 = txt.Text
                            End If
                        End If
                        txt.Text = msng角処理縦線閾値.ToString("0.####")

                    Case Else
                        Select Case txt.Name
                            Case "txt上幅"
                                sng幅 = msng上幅
                            Case "txt左幅"
                                sng幅 = msng左幅
                            Case "txt右幅"
                                sng幅 = msng右幅
                            Case Else
                                sng幅 = msng下幅
                        End Select

                        ' Widths range from 0.001 to 99.999, so "0" becomes 0.001. The Case Else
                        ' branch above treats every other box name as txt下幅.
                        If IsNumeric(txt.Text) = True Then
                            If CDbl(txt.Text) > 99.999F Then
                                sng幅 = 99.999
                            ElseIf CDbl(txt.Text) < 0.001F Then
                                sng幅 = 0.001
                            Else
                                sng幅 = txt.Text
                            End If
                        End If
                        txt.Text = sng幅.ToString("0.####")
                        Select Case txt.Name
                            Case "txt上幅"
                                msng上幅 = sng幅
                            Case "txt左幅"
                                msng左幅 = sng幅
                            Case "txt右幅"
                                msng右幅 = sng幅
                            Case Else
                                msng下幅 = sng幅
                        End Select
                End Select
            Else
                ' The only ComboBox that reaches here is cbo相手先敬称, through Validating, and its
                ' text is cut to at most 5 characters.
                cbo = CType(sender, System.Windows.Forms.ComboBox)
                cbo.Text = Microsoft.VisualBasic.Left(cbo.Text, 5)
            End If
            ' Cleared so that Enter followed by Validating does not process the same edit twice.
            mbln編集中 = False
        End If
    End Sub
    ''' <summary>
    ''' Moves focus in a fixed order and wraps from the last control back to cbo寸法精度. A radio pair
    ''' moves to whichever member is checked, and chk仕上記号で出力 is skipped when it is disabled.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo寸法精度 Then
            If rdo寸法接頭0省略_1.Checked = True Then
                rdo寸法接頭0省略_1.Focus()
            Else
                rdo寸法接頭0省略_2.Focus()
            End If
        ElseIf sender Is rdo寸法接頭0省略_1 Or sender Is rdo寸法接頭0省略_2 Then
            If rdo寸法接尾0省略_1.Checked = True Then
                rdo寸法接尾0省略_1.Focus()
            Else
                rdo寸法接尾0省略_2.Focus()
            End If
        ElseIf sender Is rdo寸法接尾0省略_1 Or sender Is rdo寸法接尾0省略_2 Then
            chk自動中文字入力.Focus()

        ElseIf sender Is chk自動中文字入力 Then
            cbo寸法値向き.Focus()
        ElseIf sender Is cbo寸法値向き Then
            cbo寸法値垂直位置.Focus()
        ElseIf sender Is cbo寸法値垂直位置 Then
            cbo寸法値水平位置.Focus()
        ElseIf sender Is cbo寸法値水平位置 Then
            chk寸法線内側出力.Focus()
        ElseIf sender Is chk寸法線内側出力 Then
            cbo図面内仕上記号.Focus()
        ElseIf sender Is cbo図面内仕上記号 Then
            If chk仕上記号で出力.CanFocus Then
                chk仕上記号で出力.Focus()
            Else
                txt角処理縦線閾値.Focus()
            End If
        ElseIf sender Is chk仕上記号で出力 Then
            txt角処理縦線閾値.Focus()

        ElseIf sender Is txt角処理縦線閾値 Then
            txt図面枠縦幅補正.Focus()
        ElseIf sender Is txt図面枠縦幅補正 Then
            txt図面枠横幅補正.Focus()
        ElseIf sender Is txt図面枠横幅補正 Then
            cbo相手先敬称.Focus()
        ElseIf sender Is cbo相手先敬称 Then
            cbo図面枠日付区切り.Focus()
        ElseIf sender Is cbo図面枠日付区切り Then
            chk図面枠日付桁数固定.Focus()
        ElseIf sender Is chk図面枠日付桁数固定 Then
            chk検図者使用.Focus()
        ElseIf sender Is chk検図者使用 Then
            chk左上使用.Focus()
        ElseIf sender Is chk左上使用 Then
            chk上中使用.Focus()
        ElseIf sender Is chk上中使用 Then
            chk右上使用.Focus()
        ElseIf sender Is chk右上使用 Then
            txt上幅.Focus()
        ElseIf sender Is txt上幅 Then
            chk左中使用.Focus()
        ElseIf sender Is chk左中使用 Then
            txt左幅.Focus()
        ElseIf sender Is txt左幅 Then
            txt右幅.Focus()
        ElseIf sender Is txt右幅 Then
            chk右中使用.Focus()
        ElseIf sender Is chk右中使用 Then
            txt下幅.Focus()
        ElseIf sender Is txt下幅 Then
            chk左下使用.Focus()
        ElseIf sender Is chk左下使用 Then
            chk下中使用.Focus()
        ElseIf sender Is chk下中使用 Then
            chk右下使用.Focus()
        ElseIf sender Is chk右下使用 Then
            cbo寸法精度.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Ignored while データ読込 is setting SelectedIndex. The enabled state is refreshed afterwards by
    ''' explicit 状態変更 calls.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo図面内仕上記号.SelectedIndexChanged
        If mblnイベント停止 = False Then
            状態変更()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, loads the default row 0 into the screen only. Row 1 changes when a
    ''' navigation button calls データ書込.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox("初期化しますか？", vbYesNo + vbQuestion, "初期化") Then
            Exit Sub
        End If
        データ読込(True)
        状態変更()
    End Sub
End Class
