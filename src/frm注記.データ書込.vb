' Saves the note settings edited on this form back to the TM_注記 row of the selected figure, and
' manages the grid of extra note lines stored in TM_注記その他. Numeric text boxes are parsed and
' clamped into form-level fields by テキスト更新, and データ書込 saves those fields rather than the raw box
' text. The Enter key walks a fixed focus chain in タブ管理. The grid's add, insert, delete and copy
' commands each push pending rows through mada注記その他 and keep the 番号 column in step. Leaving the
' form or drawing always runs データ書込 and then 基準点書込 first, so stored data matches the screen before
' any later step reads it.
Option Strict Off
Option Explicit On

Imports C1.Win.C1TrueDBGrid

Partial Public Class frm注記
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a new DataSet with the TM_注記 rows for gstu選択データ.lng図形番号 and overwrites only the first
    ''' of them. OleDbCommandBuilder then derives the UPDATE statement. Any exception, including an
    ''' empty result where mvieDATA(0) has no row, goes to the Catch.
    ''' </summary>
    Private Sub データ書込()

        Dim madoDATA As System.Data.OleDb.OleDbDataAdapter
        ' One builder serves both adapters in turn. It is reattached before each Update so that
        ' command generation targets the right table.
        Dim mcmdDATA As System.Data.OleDb.OleDbCommandBuilder

        Dim msetDATA As New System.Data.DataSet
        Dim mvieDATA As System.Data.DataView
        Dim mdatRow As DataRowView
        Dim lng精度表図形番号 As Long

        madoDATA = New System.Data.OleDb.OleDbDataAdapter
        mvieDATA = New System.Data.DataView
        mcmdDATA = New System.Data.OleDb.OleDbCommandBuilder
        ' The value stays 0 when the form has no precision table figures. Otherwise the combo's
        ' selected index is used as the position in mlng精度表図形番号, so the combo items must stay in
        ' the same order as that array.
        lng精度表図形番号 = 0

        If mint精度表図形数 > 0 Then
            lng精度表図形番号 = mlng精度表図形番号(cbo精度表番号.SelectedIndex)
        End If

        Try

            '注記テーブルのアダプタ
            madoDATA = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_注記 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

            '注記を開く
            madoDATA.Fill(msetDATA, "TM_注記")
            mvieDATA.Table = msetDATA.Tables("TM_注記")
            ' Only the first matching row is edited. Any further rows with the same 図形番号 are
            ' loaded but left unchanged.
            mdatRow = mvieDATA(0)

            ' Combo boxes are stored as SelectedIndex, not as their text, so reordering a combo's
            ' items changes the meaning of values already saved. Check boxes are stored as
            ' Boolean.
            mdatRow("基準点1") = cbo基準点1.SelectedIndex
            mdatRow("文字サイズ") = msng文字サイズ
            mdatRow("文字オフセット") = msng文字オフセット
            mdatRow("縮尺") = msng縮尺
            mdatRow("左右対称使用") = chk左右対称使用.Checked
            mdatRow("各角部使用") = chk各角部使用.Checked
            mdatRow("角部") = msng角部
            mdatRow("各隅部使用") = chk各隅部使用.Checked
            mdatRow("隅部") = msng隅部
            mdatRow("その他使用") = chkその他使用.Checked
            'Wベンド始
            mdatRow("芯金使用") = chk芯金使用.Checked
            mdatRow("芯金") = mdbl芯金
            mdatRow("芯金単位") = cbo芯金単位.SelectedIndex
            mdatRow("ゴム使用") = chkゴム使用.Checked
            mdatRow("ゴム") = mdblゴム
            mdatRow("ゴム単位") = cboゴム単位.SelectedIndex
            mdatRow("総重量使用") = chk総重量使用.Checked
            mdatRow("総重量") = mdbl総重量
            mdatRow("総重量単位") = cbo総重量単位.SelectedIndex
            mdatRow("慣性モーメント使用") = chk慣性モーメント使用.Checked
            mdatRow("慣性モーメント") = mdbl慣性モーメント
            mdatRow("慣性モーメント単位") = cbo慣性モーメント単位.SelectedIndex
            mdatRow("パイプヤング率使用") = chkパイプヤング率使用.Checked
            mdatRow("パイプヤング率") = mdblパイプヤング率
            mdatRow("パイプヤング率単位") = cboパイプヤング率単位.SelectedIndex
            mdatRow("内筒ヤング率使用") = chk内筒ヤング率使用.Checked
            mdatRow("内筒ヤング率") = mdbl内筒ヤング率
            mdatRow("内筒ヤング率単位") = cbo内筒ヤング率単位.SelectedIndex
            mdatRow("たわみ量使用") = chkたわみ量使用.Checked
            mdatRow("荷重") = mdbl荷重
            mdatRow("荷重単位") = cbo荷重単位.SelectedIndex
            ' Only whether rdo荷重幅指定_1 is checked is stored. False stands for rdo荷重幅指定_2.
            mdatRow("荷重幅指定") = rdo荷重幅指定_1.Checked
            mdatRow("荷重幅") = msng荷重幅
            mdatRow("Wベンド使用") = chkWベンド使用.Checked
            'Wベンド終
            mdatRow("たわみ量") = msngたわみ量
            mdatRow("たわみ量単位") = cboたわみ量単位.SelectedIndex
            'Wベンド始
            mdatRow("中央部たわみ量") = msng中央部たわみ量
            'Wベンド終
            mdatRow("精度表番号") = lng精度表図形番号
            mdatRow("位置関係") = cbo位置関係.SelectedIndex
            mdatRow("図間距離") = msng図間距離

            ' Ends the edit on the row so that it is marked Modified and Update sends it.
            mdatRow.EndEdit()

            '注記データ更新
            mcmdDATA.DataAdapter = madoDATA
            madoDATA.Update(msetDATA, "TM_注記")

            '注記その他データ更新
            mcmdDATA.DataAdapter = mada注記その他
            ' Also flushes any pending grid edits, so leaving the form saves the extra note lines
            ' together with the main row.
            mada注記その他.Update(msetクララ, "TM_注記その他")


        Catch ex As Exception
            ' Shows the error and then ends the whole application with End, so no caller code runs
            ' after a failed save.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Enter in a text box first commits it through テキスト更新. If the text is then not fully selected,
    ''' Enter only selects it all, and a second Enter moves on. Example: type 12 and press Enter,
    ''' and the value is clamped, reformatted and selected; press Enter again and focus moves to the
    ''' next control. Other controls move on with the first Enter.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkその他使用.KeyPress, chk各隅部使用.KeyPress, cboたわみ量単位.KeyPress, txt芯金.KeyPress, cbo芯金単位.KeyPress, txt隅部.KeyPress, txt角部.KeyPress, chk各角部使用.KeyPress, chk左右対称使用.KeyPress, txtたわみ量.KeyPress, txt中央部たわみ量.KeyPress, cbo基準点1.KeyPress, txt文字サイズ.KeyPress, txt文字オフセット.KeyPress, txt縮尺.KeyPress, chk芯金使用.KeyPress, chkゴム使用.KeyPress, chk総重量使用.KeyPress, txtゴム.KeyPress, cboゴム単位.KeyPress, txt総重量.KeyPress, cbo総重量単位.KeyPress, chk慣性モーメント使用.KeyPress, txt慣性モーメント.KeyPress, cbo慣性モーメント単位.KeyPress, chkWベンド使用.KeyPress, chkたわみ量使用.KeyPress, chk内筒ヤング率使用.KeyPress, chkパイプヤング率使用.KeyPress, txt内筒ヤング率.KeyPress, cbo内筒ヤング率単位.KeyPress, txtパイプヤング率.KeyPress, cboパイプヤング率単位.KeyPress, txt荷重.KeyPress, cbo荷重単位.KeyPress, txt荷重幅.KeyPress, rdo荷重幅指定_2.KeyPress, rdo荷重幅指定_1.KeyPress, cbo精度表番号.KeyPress, cbo位置関係.KeyPress, txt図間距離.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                Dim txt As System.Windows.Forms.TextBox = sender

                テキスト更新(sender)
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If

            ' Marks the key as handled so the Enter character is not processed further by the
            ' control.
            e.Handled = True
        End If
    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt芯金.Enter, txt隅部.Enter, txt角部.Enter, txtたわみ量.Enter, txt中央部たわみ量.Enter, txt文字サイズ.Enter, txt文字オフセット.Enter, txt縮尺.Enter, txtゴム.Enter, txt総重量.Enter, txt慣性モーメント.Enter, txt内筒ヤング率.Enter, txtパイプヤング率.Enter, txt荷重.Enter, txt荷重幅.Enter, txt図間距離.Enter
        Dim txt As System.Windows.Forms.TextBox = sender
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Selects all only on the first click after the box becomes mstrTarget. Later clicks in the
    ''' same box place the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt芯金.MouseDown, txt隅部.MouseDown, txt角部.MouseDown, txtたわみ量.MouseDown, txt中央部たわみ量.MouseDown, txt文字サイズ.MouseDown, txt文字オフセット.MouseDown, txt縮尺.MouseDown, txtゴム.MouseDown, txt総重量.MouseDown, txt慣性モーメント.MouseDown, txt内筒ヤング率.MouseDown, txtパイプヤング率.MouseDown, txt荷重.MouseDown, txt荷重幅.MouseDown, txt図間距離.MouseDown
        Dim txt As System.Windows.Forms.TextBox = sender
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt芯金.Leave, txt隅部.Leave, txt角部.Leave, txtたわみ量.Leave, txt中央部たわみ量.Leave, txt文字サイズ.Leave, txt文字オフセット.Leave, txt縮尺.Leave, txtゴム.Leave, txt総重量.Leave, txt慣性モーメント.Leave, txt内筒ヤング率.Leave, txtパイプヤング率.Leave, txt荷重.Leave, txt荷重幅.Leave, txt図間距離.Leave
        Dim txt As System.Windows.Forms.TextBox = sender
        ' Clearing the target means that the next click back into this box selects all again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt芯金.TextChanged, txt隅部.TextChanged, txt角部.TextChanged, txtたわみ量.TextChanged, txt中央部たわみ量.TextChanged, txt文字サイズ.TextChanged, txt文字オフセット.TextChanged, txt縮尺.TextChanged, txtゴム.TextChanged, txt総重量.TextChanged, txt慣性モーメント.TextChanged, txt内筒ヤング率.TextChanged, txtパイプヤング率.TextChanged, txt荷重.TextChanged, txt荷重幅.TextChanged, txt図間距離.TextChanged
        ' This also fires when テキスト更新 itself rewrites .Text, which is why that method clears the
        ' flag as its last step.
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Never sets e.Cancel. Bad input is replaced by the previous value, and focus is never held in
    ''' the box.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt芯金.Validating, txt隅部.Validating, txt角部.Validating, txtたわみ量.Validating, txt中央部たわみ量.Validating, txt文字サイズ.Validating, txt文字オフセット.Validating, txt縮尺.Validating, txtゴム.Validating, txt総重量.Validating, txt慣性モーメント.Validating, txt内筒ヤング率.Validating, txtパイプヤング率.Validating, txt荷重.Validating, txt荷重幅.Validating, txt図間距離.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Parses the box text and clamps it into the matching field. Text that is not numeric keeps
    ''' the field's old value. The box is then rewritten with the stored value. Example: "abc" in
    ''' txt縮尺 with msng縮尺 = 1 leaves 1 and shows "1", while "-3" gives 0.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim dbl As Double
        Dim sng As Single
        Dim txt As System.Windows.Forms.TextBox = sender

        ' Skips boxes that have not been typed in since the last commit, so Validating and Enter
        ' do not reformat untouched values.
        If Not mbln編集中 Then Exit Sub

        Select Case txt.Name

            ' 荷重幅 has a lower bound of 0.001 instead of 0. Example: "0.00005" becomes 0.001, and
            ' "20000" becomes 9999.999.
            Case "txt横幅", "txt荷重幅"
                With txt

                    If IsNumeric(.Text) = True Then
                        If CDbl(.Text) > 9999.999! Then
                            msng荷重幅 = 9999.999!
                        ElseIf CDbl(.Text) < 0.001! Then
                            msng荷重幅 = 0.001!
                        Else
                            msng荷重幅 = CSng(.Text)
                        End If
                    End If

                    ' The format shows at most four decimals without trailing zeros. Example: 2.50
                    ' is shown as "2.5", and 3 as "3".
                    .Text = msng荷重幅.ToString("0.####")
                End With

            ' These seven fields are Double with a range of 0 to 9999999999.999. The current value
            ' is loaded first so that non-numeric text falls back to it.
            Case "txt芯金", "txtゴム", "txt総重量", "txt慣性モーメント", "txtパイプヤング率", "txt内筒ヤング率", "txt荷重"
                With txt

                    Select Case .Name
                        Case "txt芯金"
                            dbl = mdbl芯金
                        Case "txtゴム"
                            dbl = mdblゴム
                        Case "txt総重量"
                            dbl = mdbl総重量
                        Case "txt慣性モーメント"
                            dbl = mdbl慣性モーメント
                        Case "txtパイプヤング率"
                            dbl = mdblパイプヤング率
                        Case "txt内筒ヤング率"
                            dbl = mdbl内筒ヤング率
                        ' Within this group, Case Else can only be txt荷重.
                        Case Else
                            dbl = mdbl荷重
                    End Select

                    If IsNumeric(.Text) = True Then
                        If CDbl(.Text) > 9999999999.999 Then
                            dbl = 9999999999.999
                        ElseIf CDbl(.Text) < 0 Then
                            dbl = 0
                        Else
                            dbl = CDbl(.Text)
                        End If
                    End If
                    .Text = dbl.ToString("0.####")

                    Select Case .Name
                        Case "txt芯金"
                            mdbl芯金 = dbl
                        Case "txtゴム"
                            mdblゴム = dbl
                        Case "txt総重量"
                            mdbl総重量 = dbl
                        Case "txt慣性モーメント"
                            mdbl慣性モーメント = dbl
                        Case "txtパイプヤング率"
                            mdblパイプヤング率 = dbl
                        Case "txt内筒ヤング率"
                            mdbl内筒ヤング率 = dbl
                        Case Else
                            mdbl荷重 = dbl
                    End Select
                End With

            ' All remaining boxes are Single with a range of 0 to 9999.999. Within this group,
            ' Case Else is txt図間距離.
            Case Else
                With txt

                    Select Case .Name
                        Case "txt文字サイズ"
                            sng = msng文字サイズ
                        Case "txt文字オフセット"
                            sng = msng文字オフセット
                        Case "txt縮尺"
                            sng = msng縮尺
                        Case "txt角部"
                            sng = msng角部
                        Case "txt隅部"
                            sng = msng隅部
                        Case "txtたわみ量"
                            sng = msngたわみ量
                        Case "txt中央部たわみ量"
                            sng = msng中央部たわみ量
                        Case Else
                            sng = msng図間距離
                    End Select

                    If IsNumeric(.Text) = True Then
                        If CDbl(.Text) > 9999.999! Then
                            sng = 9999.999!
                        ElseIf CDbl(.Text) < 0 Then
                            sng = 0
                        Else
                            sng = CSng(.Text)
                        End If
                    End If
                    .Text = sng.ToString("0.####")

                    Select Case .Name
                        Case "txt文字サイズ"
                            msng文字サイズ = sng
                        Case "txt文字オフセット"
                            msng文字オフセット = sng
                        Case "txt縮尺"
                            msng縮尺 = sng
                        Case "txt角部"
                            msng角部 = sng
                        Case "txt隅部"
                            msng隅部 = sng
                        Case "txtたわみ量"
                            msngたわみ量 = sng
                            '最大 - 中央を再計算
                            lbl全体たわみ量_h.Text = System.Math.Abs(msngたわみ量 - msng中央部たわみ量).ToString("0.####")
                        Case "txt中央部たわみ量"
                            msng中央部たわみ量 = sng
                            '最大 - 中央を再計算
                            lbl全体たわみ量_h.Text = System.Math.Abs(msngたわみ量 - msng中央部たわみ量).ToString("0.####")
                        Case Else
                            msng図間距離 = sng
                    End Select
                End With
        End Select

        ' Must come after the .Text assignments above, because each assignment raises TextChanged
        ' and sets the flag to True again.
        mbln編集中 = False

    End Sub

    ''' <summary>
    ''' Maps each control to a fixed successor. An optional text box is skipped when CanFocus is
    ''' False. The chain returns to cbo基準点1 after txt図間距離, or after cbo精度表番号 when cbo位置関係 cannot
    ''' take focus. A sender not listed here changes nothing.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        'なんて非効率なんだろう・・

        If sender Is cbo基準点1 Then
            txt文字サイズ.Focus()
        ElseIf sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt縮尺.Focus()
        ElseIf sender Is txt縮尺 Then
            chk左右対称使用.Focus()
        ElseIf sender Is chk左右対称使用 Then
            chk各角部使用.Focus()
        ElseIf sender Is chk各角部使用 Then
            If txt角部.CanFocus Then
                txt角部.Focus()
            Else
                chk各隅部使用.Focus()
            End If
        ElseIf sender Is txt角部 Then
            chk各隅部使用.Focus()
        ElseIf sender Is chk各隅部使用 Then
            If txt隅部.CanFocus Then
                txt隅部.Focus()
            Else
                chkその他使用.Focus()
            End If
        ElseIf sender Is txt隅部 Then
            chkその他使用.Focus()
        ElseIf sender Is chkその他使用 Then
            If tdbg注記その他.CanFocus Then
                ' Inside the grid, Enter is handled by tdbg注記その他_KeyPress, which continues the
                ' chain at chk芯金使用 from the last cell.
                tdbg注記その他.Focus()
            Else
                chk芯金使用.Focus()
            End If
            'Wベンド始
        ElseIf sender Is chk芯金使用 Then
            If txt芯金.CanFocus Then
                txt芯金.Focus()
            Else
                chkゴム使用.Focus()
            End If
        ElseIf sender Is txt芯金 Then
            cbo芯金単位.Focus()
        ElseIf sender Is cbo芯金単位 Then
            chkゴム使用.Focus()
        ElseIf sender Is chkゴム使用 Then
            If txtゴム.CanFocus Then
                txtゴム.Focus()
            Else
                chk総重量使用.Focus()
            End If
        ElseIf sender Is txtゴム Then
            cboゴム単位.Focus()
        ElseIf sender Is cboゴム単位 Then
            chk総重量使用.Focus()
        ElseIf sender Is chk総重量使用 Then
            If txt総重量.CanFocus Then
                txt総重量.Focus()
            Else
                chk慣性モーメント使用.Focus()
            End If
        ElseIf sender Is txt総重量 Then
            cbo総重量単位.Focus()
        ElseIf sender Is cbo総重量単位 Then
            chk慣性モーメント使用.Focus()
        ElseIf sender Is chk慣性モーメント使用 Then
            If txt慣性モーメント.CanFocus Then
                txt慣性モーメント.Focus()
            Else
                chkパイプヤング率使用.Focus()
            End If
        ElseIf sender Is txt慣性モーメント Then
            cbo慣性モーメント単位.Focus()
        ElseIf sender Is cbo慣性モーメント単位 Then
            chkパイプヤング率使用.Focus()
        ElseIf sender Is chkパイプヤング率使用 Then
            If txtパイプヤング率.CanFocus Then
                txtパイプヤング率.Focus()
            Else
                chk内筒ヤング率使用.Focus()
            End If
        ElseIf sender Is txtパイプヤング率 Then
            cboパイプヤング率単位.Focus()
        ElseIf sender Is cboパイプヤング率単位 Then
            chk内筒ヤング率使用.Focus()
        ElseIf sender Is chk内筒ヤング率使用 Then
            If txt内筒ヤング率.CanFocus Then
                txt内筒ヤング率.Focus()
            Else
                chkたわみ量使用.Focus()
            End If
        ElseIf sender Is txt内筒ヤング率 Then
            cbo内筒ヤング率単位.Focus()
        ElseIf sender Is cbo内筒ヤング率単位 Then
            chkたわみ量使用.Focus()
        ElseIf sender Is chkたわみ量使用 Then
            If txt荷重.CanFocus Then
                txt荷重.Focus()
            Else
                ' When txt荷重 cannot take focus, the chain jumps straight to cbo精度表番号, skipping the
                ' load, Wベンド and deflection controls.
                cbo精度表番号.Focus()
            End If
        ElseIf sender Is txt荷重 Then
            cbo荷重単位.Focus()
        ElseIf sender Is cbo荷重単位 Then
            ' Focus goes to whichever radio button is checked. _1 then leads to chkWベンド使用, and _2
            ' first visits txt荷重幅.
            If rdo荷重幅指定_1.Checked Then
                rdo荷重幅指定_1.Focus()
            Else
                rdo荷重幅指定_2.Focus()
            End If
        ElseIf sender Is rdo荷重幅指定_1 Or sender Is txt荷重幅 Then
            chkWベンド使用.Focus()
        ElseIf sender Is rdo荷重幅指定_2 Then
            txt荷重幅.Focus()
        ElseIf sender Is chkWベンド使用 Then
            txtたわみ量.Focus()
        ElseIf sender Is txtたわみ量 Then
            If txt中央部たわみ量.CanFocus Then
                txt中央部たわみ量.Focus()
            Else
                cboたわみ量単位.Focus()
            End If
        ElseIf sender Is txt中央部たわみ量 Then
            cboたわみ量単位.Focus()
        ElseIf sender Is cboたわみ量単位 Then
            cbo精度表番号.Focus()
        ElseIf sender Is cbo精度表番号 Then
            If cbo位置関係.CanFocus Then
                cbo位置関係.Focus()
            Else
                cbo基準点1.Focus()
            End If
        ElseIf sender Is cbo位置関係 Then
            txt図間距離.Focus()
        ElseIf sender Is txt図間距離 Then
            cbo基準点1.Focus()
            'Wベンド終
        End If
    End Sub

    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkその他使用.CheckedChanged, chk各隅部使用.CheckedChanged, chk各角部使用.CheckedChanged, chk芯金使用.CheckedChanged, chkゴム使用.CheckedChanged, chk総重量使用.CheckedChanged, chk慣性モーメント使用.CheckedChanged, chkWベンド使用.CheckedChanged, chkたわみ量使用.CheckedChanged, chk内筒ヤング率使用.CheckedChanged, chkパイプヤング率使用.CheckedChanged, rdo荷重幅指定_2.CheckedChanged, rdo荷重幅指定_1.CheckedChanged, cbo精度表番号.SelectedIndexChanged
        ' mblnイベント停止 lets code that sets these controls in bulk avoid running 状態変更 for each
        ' change.
        If Not mblnイベント停止 Then
            状態変更()
        End If
    End Sub

    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Answering No leaves the form as it is. Yes reloads the data through データ読込(True) and then
        ' refreshes control states.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If

        データ読込(True)
        状態変更()
    End Sub

    Private Sub btn基準点1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' Disables the form while 基準点指定 runs so that no other input is taken until the call
        ' returns.
        Me.Enabled = False
        基準点指定(Me, 1)
        Me.Enabled = True
    End Sub

    Private Sub tdbg注記その他_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg注記その他.AfterColUpdate
        Select Case e.ColIndex
            ' Columns 4 and 5 are the ones OnAddNew sets to DBNull. Empty text is stored as
            ' DBNull. Other text is cut to 50 characters and then has its line breaks replaced by
            ' spaces. Because truncation comes first, each two-character vbNewLine becomes one
            ' space, so a 50-character value with one break ends at 49 characters.
            Case 4, 5
                If tdbg注記その他.Columns(e.ColIndex).Value = "" Then
                    tdbg注記その他.Columns(e.ColIndex).Value = DBNull.Value
                Else
                    Dim rtn As String = Strings.Left(tdbg注記その他.Columns(e.ColIndex).Value, 50)
                    tdbg注記その他.Columns(e.ColIndex).Value = rtn.Replace(vbNewLine, " ")
                End If
        End Select

        ' Commits the grid row edit to its data source right away.
        tdbg注記その他.Update()
    End Sub

    Private Sub tdbg注記その他_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg注記その他.KeyPress
        ' Acts only on Enter in the last display column of the last row. That makes the grid one
        ' step in the タブ管理 chain.
        If tdbg注記その他.Col = tdbg注記その他.Splits(0).DisplayColumns.Count - 1 And tdbg注記その他.Row = tdbg注記その他.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = ControlChars.Cr Then
                chk芯金使用.Focus()
            End If
        End If
    End Sub

    Private Sub tdbg注記その他_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg注記その他.OnAddNew

        Dim mcmdDATA As System.Data.OleDb.OleDbCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder

        mcmdDATA.DataAdapter = mada注記その他
        ' Flushes pending rows first so that the number lookups below see every row already added.
        mada注記その他.Update(msetクララ, "TM_注記その他")

        With tdbg注記その他
            ' Fills columns 0 to 5 of the new row in this order: the value from 番号検索 over all of
            ' TM_注記その他, the current figure, the value from 絞込み番号検索 limited to this figure, True,
            ' DBNull and DBNull. btn挿入 builds its rows with the same fields.
            .Columns(0).Value = 番号検索("TM_注記その他", "通し番号")
            .Columns(1).Value = gstu選択データ.lng図形番号
            .Columns(2).Value = 絞込み番号検索("TM_注記その他", "番号", "図形番号", gstu選択データ.lng図形番号)
            .Columns(3).Value = True
            .Columns(4).Value = DBNull.Value
            .Columns(5).Value = DBNull.Value
        End With

        状態変更()
    End Sub

    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim i As Integer
        Dim intKey As Short
        Dim mcmdDATA As System.Data.OleDb.OleDbCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder

        ' A row still being added cannot be deleted. The same guard appears in insert and copy.
        If tdbg注記その他.AddNewMode <> 0 Then
            Result = MsgBox("未入力行は削除できません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If

        If MsgBoxResult.No = MsgBox("この行を削除しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "削除") Then
            Exit Sub
        End If

        intKey = tdbg注記その他.Columns(2).Value

        tdbg注記その他.Delete()

        ' Renumbers column 2 as 1 to RowCount so that 番号 stays contiguous. Example: deleting row 2
        ' of 1, 2, 3, 4 leaves 1, 2, 3. Insert relies on this, because it takes grid index i to
        ' hold 番号 i + 1.
        For i = 0 To tdbg注記その他.RowCount - 1
            tdbg注記その他.Item(i, 2) = i + 1
        Next

        mcmdDATA.DataAdapter = mada注記その他
        ' Writes both the deletion and the renumbering.
        mada注記その他.Update(msetクララ, "TM_注記その他")

        状態変更()
    End Sub

    Private Sub btn挿入_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn挿入.Click

        Dim i As Integer
        Dim intKey As Short
        Dim lng通し番号 As Long
        Dim mcmdDATA As System.Data.OleDb.OleDbCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder
        Dim datRow As DataRowView

        If tdbg注記その他.AddNewMode <> 0 Then
            Result = MsgBox("未入力行の前に挿入することはできません", MsgBoxStyle.Information, "挿入")
            Exit Sub

        End If

        ' The form stays disabled while rows are renumbered and added, so no other input reaches
        ' the grid midway.
        Me.Enabled = False

        '一度書込
        mcmdDATA.DataAdapter = mada注記その他
        mada注記その他.Update(msetクララ, "TM_注記その他")

        ' The new row takes the current row's 番号. Every row from grid index intKey - 1 onward
        ' moves up by one. Example: with rows 1 to 5 and the current 番号 = 3, indices 2 to 4 become
        ' 4, 5 and 6, and the new row takes 3.
        intKey = tdbg注記その他.Columns(2).Value
        lng通し番号 = 番号検索("TM_注記その他", "通し番号")

        For i = intKey - 1 To tdbg注記その他.RowCount - 1
            tdbg注記その他.Item(i, 2) += 1
        Next

        datRow = mvie注記その他.AddNew
        datRow("通し番号") = lng通し番号
        datRow("図形番号") = gstu選択データ.lng図形番号
        datRow("番号") = intKey
        datRow("行番号使用") = True
        datRow("左寄せ") = DBNull.Value
        datRow("右寄せ") = DBNull.Value
        ' No Update follows here. The added row reaches the database through a later
        ' mada注記その他.Update, such as the one in データ書込.
        datRow.EndEdit()

        状態変更()

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Both buttons save the settings and reference points before leaving. btn戻る opens frm図面作成, and
    ''' btn読込 opens frm計算読込. This form then closes, so the wait cursor is not reset.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn読込.Click, btn戻る.Click
        Dim btn As System.Windows.Forms.Button = sender
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        データ書込()
        Call 基準点書込()

        If sender Is btn戻る Then
            Dim frm As New frm図面作成
            frm.Show()
        Else
            Dim frm As New frm計算読込
            frm.Show()
        End If

        Me.Close()
    End Sub

    Private Sub btn作図_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn作図.Click

        Dim frm表示 As frm処理中
        Dim lngID As Long
        Dim blnチェック As Boolean
        Dim udtチェック As 注記チェック用

        Me.Enabled = False
        ' Clears the cancel flag before the progress form is shown. The checks below then read
        ' only cancellations that happen during this run.
        gblnキャンセル = False

        frm表示 = New frm処理中
        frm表示.Show()
        ' Lets the progress form paint before the long steps that follow.
        System.Windows.Forms.Application.DoEvents()

        データ書込()
        Call 基準点書込()

        'チェック
        udtチェック.strエラー場所 = "注記"
        blnチェック = 注記チェック(gstu選択データ.lng図形番号, udtチェック)

        ' Drawing stops when the check fails or the user cancels. The progress form is closed here
        ' only when the run was not cancelled.
        If blnチェック = False Or gblnキャンセル Then
            If gblnキャンセル = False Then
                frm表示.Close()
            End If
            Me.Enabled = True
            Exit Sub
        End If

        ' A returned ID of 0 is treated as failure, and drawing stops.
        lngID = 命令準備()

        If lngID = 0 Or gblnキャンセル Then
            If gblnキャンセル = False Then
                frm表示.Close()
            End If
            Me.Enabled = True
            Exit Sub
        End If

        ' Cleared before output so that bln出力済み reflects only this run.
        gstu現在スタイルデータ.bln出力済み = False
        '出力
        blnチェック = 注記出力(lngID, gsng基準点1X, gsng基準点1Y, gstu選択データ.lng図形番号, udtチェック)

        If gblnキャンセル = False Then
            frm表示.Close()
        End If

        Me.Enabled = True

    End Sub

    Private Sub btnコピー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim i As Integer
        Dim lng番号 As Long
        Dim intKey As Long
        Dim lng通し番号 As Long
        Dim datView As DataView = New DataView
        Dim mcmdDATA As System.Data.OleDb.OleDbCommandBuilder = New System.Data.OleDb.OleDbCommandBuilder
        Dim datRow As DataRowView

        If tdbg注記その他.AddNewMode <> 0 Then
            Result = MsgBox("未入力行はコピーできません", MsgBoxStyle.Information, "コピー")
            Exit Sub
        End If

        If MsgBoxResult.No = MsgBox("この行をコピーしますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "コピー") Then
            Exit Sub
        End If

        '一度DB更新
        mcmdDATA.DataAdapter = mada注記その他
        ' Flushes pending rows so the lookups below see every row, and so the source row is
        ' present in msetクララ.
        mada注記その他.Update(msetクララ, "TM_注記その他")

        'キー
        lng通し番号 = tdbg注記その他.Columns(0).Value

        ' The new 通し番号 is checked against 9999 before the form is disabled, so this early exit
        ' needs no re-enable.
        lng番号 = 番号検索("TM_注記その他", "通し番号")
        intKey = 絞込み番号検索("TM_注記その他", "番号", "図形番号", gstu選択データ.lng図形番号)

        If lng番号 > 9999 Then
            Result = MsgBox("行が" & 9999 & "件を超えています" & vbNewLine & _
                            "不用な行を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        Me.Enabled = False

        datView.Table = msetクララ.Tables("TM_注記その他")
        ' Finds the source row in the DataSet by its 通し番号 through a separate view, without moving
        ' the grid's own view.
        datView.RowFilter = "通し番号 = " & lng通し番号

        datRow = mvie注記その他.AddNew
        For i = 0 To msetクララ.Tables("TM_注記その他").Columns.Count - 1
            ' Copies every column by position. The two assignments that follow then give the copy
            ' its own 通し番号 and a 番号 for this figure.
            datRow(i) = datView(0)(i)
        Next
        datRow("通し番号") = lng番号
        datRow("番号") = intKey
        datRow.EndEdit()

        ' Finds the copied row in the grid by its new 通し番号 so that the selection moves to it.
        For i = 0 To tdbg注記その他.RowCount - 1
            If tdbg注記その他.Item(i, 0) = lng番号 Then
                Exit For
            End If
        Next

        tdbg注記その他.Row = i
        状態変更()

        Me.Enabled = True

    End Sub

End Class
