' Saves the shaft form's settings to the database and gives its numeric text boxes a shared
' keyboard and mouse behaviour. データ書込 builds two UPDATE statements on TM_軸 from control states and
' the form's msng and mstu fields. Both statements target the row whose 図形番号 equals
' gstu選択データ.lng図形番号, and afterwards the method sends the pending TM_軸径 rows of msetクララ through
' mada軸径. The event handlers share mstrTarget, the name of the text box last selected by a click,
' and mbln編集中, which any text edit sets. The commit key press and Validating both pass a box to
' テキスト更新, while タブ管理 moves focus onward.
Imports System.ComponentModel

Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

#Region "定数"
#End Region
#Region "変数"

    '図面設定項目

    '部材選択項目

    '詳細設定項目

    '基準線項目

    '寸法項目

    '仕上げ項目

    '寸法項目
#End Region

    ''' <summary>
    ''' Writes the on-screen settings back to the selected record. For numbers and finishing data it
    ''' stores the msng and mstu fields as they stand at call time, not the text of the boxes, so a
    ''' value not yet copied into those fields is not saved. Any exception shows its message and
    ''' then ends the whole program through End, so a caller never gets control back after a
    ''' failure.
    ''' </summary>
    Private Sub データ書込()
        ' The builder starts unattached and is tied to mada軸径 only after both UPDATE statements
        ' have run. Once attached, it supplies the insert, update and delete commands that the
        ' adapter's Update call needs, derived from the adapter's select command.
        Dim lcmdBuilder As New OleDb.OleDbCommandBuilder
        Dim lcmdUpdate As OleDb.OleDbCommand
        Dim lstr変更SQL As String
        Try
            ' One open connection serves both UPDATE commands and is closed before the adapter
            ' update runs.
            Connection.Open()
            lstr変更SQL = "UPDATE TM_軸 SET "
            ' Boolean values are concatenated as the words True or False, so the SQL carries them
            ' as literals. Only rdo出力向き_1 is stored, and the other direction is represented by
            ' False.
            lstr変更SQL = lstr変更SQL & "軸の向き = " & rdo出力向き_1.Checked
            ' Each combo box is stored by SelectedIndex, so the column holds a position in the
            ' list. With nothing selected the index is -1, and -1 is written as is.
            lstr変更SQL = lstr変更SQL & ", 作図種類 = " & cbo作図種類.SelectedIndex
            lstr変更SQL = lstr変更SQL & ", 図間距離 = " & msng図間距離
            lstr変更SQL = lstr変更SQL & ", 材質番号 = " & cbo材質.SelectedIndex
            lstr変更SQL = lstr変更SQL & ", 比重 = " & msng比重
            lstr変更SQL = lstr変更SQL & ", 先端穴使用 = " & chk先端穴使用.Checked
            lstr変更SQL = lstr変更SQL & ", 先端穴径 = " & msng先端穴径
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ = " & msng先端穴長さ
            lstr変更SQL = lstr変更SQL & ", 先端穴先角処理 = " & cbo先端穴先角処理.SelectedIndex
            lstr変更SQL = lstr変更SQL & ", 先端穴先角の大きさ = " & msng先端穴先角の大きさ
            lstr変更SQL = lstr変更SQL & ", 先端穴奥角処理 = " & cbo先端穴奥角処理.SelectedIndex
            lstr変更SQL = lstr変更SQL & ", 先端穴奥角の大きさ = " & msng先端穴奥角の大きさ
            lstr変更SQL = lstr変更SQL & ", 中繰り使用 = " & chk中繰り使用.Checked
            lstr変更SQL = lstr変更SQL & ", 中繰り径 = " & msng中繰り径
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ = " & msng中繰り長さ
            lstr変更SQL = lstr変更SQL & ", 中繰り先角処理 = " & cbo中繰り先角処理.SelectedIndex
            lstr変更SQL = lstr変更SQL & ", 中繰り先角の大きさ = " & msng中繰り先角の大きさ
            lstr変更SQL = lstr変更SQL & ", 中繰り奥角処理 = " & cbo中繰り奥角処理.SelectedIndex
            lstr変更SQL = lstr変更SQL & ", 中繰り奥角の大きさ = " & msng中繰り奥角の大きさ
            lstr変更SQL = lstr変更SQL & ", ドリル先端 = " & chkドリル先端.Checked
            lstr変更SQL = lstr変更SQL & ", ドリル深さ = " & msngドリル深さ
            lstr変更SQL = lstr変更SQL & ", 基準線使用 = " & chk基準線使用.Checked
            lstr変更SQL = lstr変更SQL & ", 余分長さ = " & msng余分長さ
            lstr変更SQL = lstr変更SQL & ", 寸法使用 = " & chk寸法使用.Checked
            lstr変更SQL = lstr変更SQL & ", 寸法開始縦余分 = " & msng寸法開始縦余分
            lstr変更SQL = lstr変更SQL & ", 寸法開始横余分 = " & msng寸法開始横余分
            lstr変更SQL = lstr変更SQL & ", 寸法間余分 = " & msng寸法間余分
            lstr変更SQL = lstr変更SQL & ", 一括寸法 = " & cbo一括寸法.SelectedIndex
            '仕上げ
            lstr変更SQL = lstr変更SQL & ", 先端穴径_仕上げ使用 = " & mstu先端穴径仕上.bln使用
            ' The finishing fields for the tip hole diameter come from the mstu先端穴径仕上 structure.
            ' Byte and Single members are written as plain numbers, and the two Boolean members
            ' are written as True or False like the check boxes.
            lstr変更SQL = lstr変更SQL & ", 先端穴径_記号数 = " & mstu先端穴径仕上.byt記号数
            lstr変更SQL = lstr変更SQL & ", 先端穴径_表記 = " & mstu先端穴径仕上.byt表記
            lstr変更SQL = lstr変更SQL & ", 先端穴径_粗さ = " & mstu先端穴径仕上.sng粗さ
            lstr変更SQL = lstr変更SQL & ", 先端穴径_筋目方向 = " & mstu先端穴径仕上.byt筋目方向
            lstr変更SQL = lstr変更SQL & ", 先端穴径_削り代出力 = " & mstu先端穴径仕上.bln削り代出力
            lstr変更SQL = lstr変更SQL & ", 先端穴径_上パラメータ = " & mstu先端穴径仕上.byt上パラメータ
            lstr変更SQL = lstr変更SQL & ", 先端穴径_上数値 = " & mstu先端穴径仕上.sng上数値
            ' Text columns follow one pattern. An empty string becomes the bare NULL keyword;
            ' otherwise every apostrophe is doubled and the text is wrapped in quotes. For
            ' example, O'Ring becomes 'O''Ring'. Because VB string comparison treats Nothing as
            ' equal to "", an unset string also stores NULL.
            lstr変更SQL = lstr変更SQL & ", 先端穴径_上記述 = " & IIf(mstu先端穴径仕上.str上記述 = "", "NULL", "'" & Replace(mstu先端穴径仕上.str上記述, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 先端穴径_下パラメータ = " & mstu先端穴径仕上.byt下パラメータ
            lstr変更SQL = lstr変更SQL & ", 先端穴径_下数値 = " & mstu先端穴径仕上.sng下数値
            lstr変更SQL = lstr変更SQL & ", 先端穴径_下記述 = " & IIf(mstu先端穴径仕上.str下記述 = "", "NULL", "'" & Replace(mstu先端穴径仕上.str下記述, "'", "''") & "'")

            ' The counterbore finishing block repeats the tip hole block column for column under
            ' the 中繰り径_ prefix, so a new finishing column must be added to both.
            lstr変更SQL = lstr変更SQL & ", 中繰り径_仕上げ使用 = " & mstu中繰り径仕上.bln使用
            lstr変更SQL = lstr変更SQL & ", 中繰り径_記号数 = " & mstu中繰り径仕上.byt記号数
            lstr変更SQL = lstr変更SQL & ", 中繰り径_表記 = " & mstu中繰り径仕上.byt表記
            lstr変更SQL = lstr変更SQL & ", 中繰り径_粗さ = " & mstu中繰り径仕上.sng粗さ
            lstr変更SQL = lstr変更SQL & ", 中繰り径_筋目方向 = " & mstu中繰り径仕上.byt筋目方向
            lstr変更SQL = lstr変更SQL & ", 中繰り径_削り代出力 = " & mstu中繰り径仕上.bln削り代出力
            lstr変更SQL = lstr変更SQL & ", 中繰り径_上パラメータ = " & mstu中繰り径仕上.byt上パラメータ
            lstr変更SQL = lstr変更SQL & ", 中繰り径_上数値 = " & mstu中繰り径仕上.sng上数値
            lstr変更SQL = lstr変更SQL & ", 中繰り径_上記述 = " & IIf(mstu中繰り径仕上.str上記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str上記述, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 中繰り径_下パラメータ = " & mstu中繰り径仕上.byt下パラメータ
            lstr変更SQL = lstr変更SQL & ", 中繰り径_下数値 = " & mstu中繰り径仕上.sng下数値
            lstr変更SQL = lstr変更SQL & ", 中繰り径_下記述 = " & IIf(mstu中繰り径仕上.str下記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str下記述, "'", "''") & "'")
            '寸法
            '先端穴径寸法
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_前文字 = " & IIf(mstu先端穴径寸法.str前文字 = "", "NULL", "'" & Replace(mstu先端穴径寸法.str前文字, "'", "''") & "'")
            ' Each dimension text is split into a part before, in the middle and after; each part
            ' gets the NULL-or-quoted treatment independently, so any of them may be stored as
            ' NULL.
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_中文字 = " & IIf(mstu先端穴径寸法.str中文字 = "", "NULL", "'" & Replace(mstu先端穴径寸法.str中文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_後文字 = " & IIf(mstu先端穴径寸法.str後文字 = "", "NULL", "'" & Replace(mstu先端穴径寸法.str後文字, "'", "''") & "'")
            ' Diameter dimensions also store the tolerance-input flag and the two 規格 bytes. The
            ' length dimensions further down write only 公差 and the upper and lower values.
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_公差入力 = " & mstu先端穴径寸法.bln公差入力
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_規格_頭 = " & mstu先端穴径寸法.byt規格_頭
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_規格_数値 = " & mstu先端穴径寸法.byt規格_数値
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_公差 = " & mstu先端穴径寸法.byt公差
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_上数値 = " & mstu先端穴径寸法.sng上数値
            lstr変更SQL = lstr変更SQL & ", 先端穴径寸法_下数値 = " & mstu先端穴径寸法.sng下数値

            '先端穴長さ寸法
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ寸法_前文字 = " & IIf(mstu先端穴長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu先端穴長さ寸法.str前文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ寸法_中文字 = " & IIf(mstu先端穴長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu先端穴長さ寸法.str中文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ寸法_後文字 = " & IIf(mstu先端穴長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu先端穴長さ寸法.str後文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ寸法_公差 = " & mstu先端穴長さ寸法.byt公差
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ寸法_上数値 = " & mstu先端穴長さ寸法.sng上数値
            lstr変更SQL = lstr変更SQL & ", 先端穴長さ寸法_下数値 = " & mstu先端穴長さ寸法.sng下数値

            ' The WHERE clause matches on the shape number alone. If no row has that number,
            ' ExecuteNonQuery affects zero rows, and the method carries on because the count is
            ' not checked.
            lstr変更SQL = lstr変更SQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"
            lcmdUpdate = New OleDb.OleDbCommand(lstr変更SQL, Connection)
            lcmdUpdate.ExecuteNonQuery()

            '2001.06.06 追加------------------------------------------------------------------------------------
            lstr変更SQL = "UPDATE [TM_軸] SET "
            '中繰り径寸法
            lstr変更SQL = lstr変更SQL & "中繰り径寸法_前文字 = " & IIf(mstu中繰り径寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str前文字, "'", "''") & "'")
            ' This second statement is a fresh SET list, so its first column has no leading comma.
            ' Every later column is joined with ", " exactly as in the first statement.
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_中文字 = " & IIf(mstu中繰り径寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str中文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_後文字 = " & IIf(mstu中繰り径寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str後文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_公差入力 = " & mstu中繰り径寸法.bln公差入力
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_規格_頭 = " & mstu中繰り径寸法.byt規格_頭
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_規格_数値 = " & mstu中繰り径寸法.byt規格_数値
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_公差 = " & mstu中繰り径寸法.byt公差
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_上数値 = " & mstu中繰り径寸法.sng上数値
            lstr変更SQL = lstr変更SQL & ", 中繰り径寸法_下数値 = " & mstu中繰り径寸法.sng下数値
            '中繰り長さ寸法
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ寸法_前文字 = " & IIf(mstu中繰り長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str前文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ寸法_中文字 = " & IIf(mstu中繰り長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str中文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ寸法_後文字 = " & IIf(mstu中繰り長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str後文字, "'", "''") & "'")
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ寸法_公差 = " & mstu中繰り長さ寸法.byt公差
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ寸法_上数値 = " & mstu中繰り長さ寸法.sng上数値
            lstr変更SQL = lstr変更SQL & ", 中繰り長さ寸法_下数値 = " & mstu中繰り長さ寸法.sng下数値
            '寸法関連
            lstr変更SQL = lstr変更SQL & ", 寸法_文字サイズ = " & mstu寸法.sng文字サイズ
            lstr変更SQL = lstr変更SQL & ", 寸法_文字サイズ尺度 = " & mstu寸法.sng文字サイズ尺度
            lstr変更SQL = lstr変更SQL & ", 寸法_文字オフセット = " & mstu寸法.sng文字オフセット
            lstr変更SQL = lstr変更SQL & ", 寸法_矢印種類 = " & mstu寸法.byt矢印種類
            lstr変更SQL = lstr変更SQL & ", 寸法_矢印サイズ = " & mstu寸法.sng矢印サイズ
            lstr変更SQL = lstr変更SQL & ", 寸法_寸法線延長長さ = " & mstu寸法.sng寸法線延長長さ
            lstr変更SQL = lstr変更SQL & ", 寸法_起点オフセット = " & mstu寸法.sng起点オフセット
            lstr変更SQL = lstr変更SQL & ", 寸法_延長線長さ = " & mstu寸法.sng延長線長さ

            '引出線
            lstr変更SQL = lstr変更SQL & ", 引出線_文字サイズ = " & mstu引出線.sng文字サイズ
            lstr変更SQL = lstr変更SQL & ", 引出線_文字サイズ尺度 = " & mstu引出線.sng文字サイズ尺度
            lstr変更SQL = lstr変更SQL & ", 引出線_文字オフセット = " & mstu引出線.sng文字オフセット
            lstr変更SQL = lstr変更SQL & ", 引出線_矢印種類 = " & mstu引出線.byt矢印種類
            lstr変更SQL = lstr変更SQL & ", 引出線_矢印サイズ = " & mstu引出線.sng矢印サイズ
            '面取り寸法
            lstr変更SQL = lstr変更SQL & ", 面取り寸法_文字サイズ = " & mstu面取り寸法.sng文字サイズ
            lstr変更SQL = lstr変更SQL & ", 面取り寸法_文字オフセット = " & mstu面取り寸法.sng文字オフセット
            lstr変更SQL = lstr変更SQL & ", 面取り寸法_矢印種類 = " & mstu面取り寸法.byt矢印種類
            lstr変更SQL = lstr変更SQL & ", 面取り寸法_矢印サイズ = " & mstu面取り寸法.sng矢印サイズ
            '仕上記号
            lstr変更SQL = lstr変更SQL & ", 仕上_文字サイズ = " & mstu仕上記号.sng文字サイズ
            lstr変更SQL = lstr変更SQL & ", 仕上_文字オフセット = " & mstu仕上記号.sng文字オフセット
            lstr変更SQL = lstr変更SQL & ", 仕上_記号サイズ = " & mstu仕上記号.sng記号サイズ

            ' This uses the same WHERE clause as the first statement, so the two commands together
            ' fill one row of TM_軸.
            lstr変更SQL = lstr変更SQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"
            lcmdUpdate = New OleDb.OleDbCommand(lstr変更SQL, Connection)
            ' After this command the connection is closed before mada軸径.Update runs. A data
            ' adapter opens a closed connection for the duration of its Update and closes it
            ' again, so the adapter does not rely on the connection still being open.
            lcmdUpdate.ExecuteNonQuery()
            '---------------------------------------------------------------------------------------------------

            Connection.Close()

            'Updateメソッドをもつ OleDbCommandBuilder をつくる
            lcmdBuilder.DataAdapter = mada軸径
            '先に作っておいた DataAdapter の Update メソッドで、データセットの内容を
            ' DataTable に反映する。
            mada軸径.Update(msetクララ, "TM_軸径")

        Catch ex As Exception
            ' Result receives the button pressed on the critical message box. End follows at once
            ' and terminates the program.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Shared by every input control on the form. Only one key is given special meaning; all other
    ''' keys reach the control unchanged.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                                                Handles rdo出力向き_1.KeyPress, rdo出力向き_2.KeyPress, _
                                                                cbo作図種類.KeyPress, cbo材質.KeyPress, _
                                                                txt図間距離.KeyPress, txt比重.KeyPress, _
                                                                chk先端穴使用.KeyPress, chk中繰り使用.KeyPress, _
                                                                txt先端穴長さ.KeyPress, txt先端穴径.KeyPress, _
                                                                cbo先端穴先角処理.KeyPress, txt先端穴先角の大きさ.KeyPress, _
                                                                cbo先端穴奥角処理.KeyPress, txt先端穴奥角の大きさ.KeyPress, _
                                                                txt中繰り長さ.KeyPress, txt中繰り径.KeyPress, _
                                                                cbo中繰り先角処理.KeyPress, txt中繰り先角の大きさ.KeyPress, _
                                                                cbo中繰り奥角処理.KeyPress, txt中繰り奥角の大きさ.KeyPress, _
                                                                chkドリル先端.KeyPress, txtドリル深さ.KeyPress, _
                                                                chk基準線使用.KeyPress, txt余分長さ.KeyPress, _
                                                                chk寸法使用.KeyPress, txt寸法開始横余分.KeyPress, txt寸法開始縦余分.KeyPress, _
                                                                txt寸法間余分.KeyPress, cbo一括寸法.KeyPress
        ' Asc gives the character code of the pressed key. The only code acted on is the one equal
        ' to mconCol_径寸法_規格_頭, and every other code falls to the empty Case Else.
        Select Case Asc(e.KeyChar)
            Case mconCol_径寸法_規格_頭
                '選択オブジェクトがテキストの場合
                If TypeOf (sender) Is TextBox Then
                    ' In a text box the key works in two presses. The first press commits the text
                    ' through テキスト更新 and selects all of it; a second press with the whole text
                    ' still selected moves on through タブ管理. For example, with "12.5" and the caret
                    ' at the end, SelectionLength is 0 against a length of 4, so the first press
                    ' selects. On the next press the selection length equals 4, so focus moves.
                    With CType(sender, TextBox)
                        テキスト更新(sender)
                        ' If the box is empty, the length and the selection length are both 0, so
                        ' a single press moves focus on without a select step.
                        If .SelectionLength <> Len(.Text) Then
                            '文字列の先頭から、文字列の末尾まで選択
                            .SelectionStart = 0
                            ' Len of the text gives the character count, so the selection covers
                            ' the whole value.
                            .SelectionLength = Len(.Text)
                        Else
                            '次に進む
                            タブ管理(sender)
                        End If
                    End With
                Else
                    タブ管理(sender)
                End If
                ' Marking the key as handled stops the control from processing the character
                ' itself, so it is neither inserted into the text nor given the control's default
                ' response.
                e.Handled = True
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Entering a box by keyboard selects its whole text, so typed input replaces the old value
    ''' instead of adding to it.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                    Handles txt比重.Enter, txt図間距離.Enter, _
                                                                    txt先端穴径.Enter, txt先端穴長さ.Enter, _
                                                                    txt先端穴先角の大きさ.Enter, txt先端穴奥角の大きさ.Enter, _
                                                                    txt中繰り径.Enter, txt中繰り長さ.Enter, _
                                                                    txt中繰り先角の大きさ.Enter, txt中繰り奥角の大きさ.Enter, _
                                                                    txtドリル深さ.Enter, txt余分長さ.Enter, _
                                                                    txt寸法開始横余分.Enter, txt寸法開始縦余分.Enter, txt寸法間余分.Enter
        '文字列の先頭から、文字列の末尾まで選択
        CType(sender, TextBox).SelectAll()

    End Sub

    ''' <summary>
    ''' A mouse click selects the whole text only the first time a box is clicked after gaining the
    ''' mouse target. Later clicks in the same box leave the selection to the mouse, so the user can
    ''' place the caret.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                                        Handles txt比重.MouseDown, txt図間距離.MouseDown, _
                                                                        txt先端穴径.MouseDown, txt先端穴長さ.MouseDown, _
                                                                        txt先端穴先角の大きさ.MouseDown, txt先端穴奥角の大きさ.MouseDown, _
                                                                        txt中繰り径.MouseDown, txt中繰り長さ.MouseDown, _
                                                                        txt中繰り先角の大きさ.MouseDown, txt中繰り奥角の大きさ.MouseDown, _
                                                                        txtドリル深さ.MouseDown, txt余分長さ.MouseDown, _
                                                                        txt寸法開始横余分.MouseDown, txt寸法開始縦余分.MouseDown, txt寸法間余分.MouseDown
        ' mstrTarget holds the name of the box that last took a click selection. Comparing names
        ' here stops a repeat SelectAll while the user clicks inside the same box.
        With CType(sender, TextBox)
            If mstrTarget <> .Name Then
                'Targetとちがう場合だけの話
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles txt比重.Leave, txt図間距離.Leave, _
                                                                        txt先端穴径.Leave, txt先端穴長さ.Leave, _
                                                                        txt先端穴先角の大きさ.Leave, txt先端穴奥角の大きさ.Leave, _
                                                                        txt中繰り径.Leave, txt中繰り長さ.Leave, _
                                                                        txt中繰り先角の大きさ.Leave, txt中繰り奥角の大きさ.Leave, _
                                                                        txtドリル深さ.Leave, txt余分長さ.Leave, _
                                                                        txt寸法開始横余分.Leave, txt寸法開始縦余分.Leave, txt寸法間余分.Leave
        ' Clearing mstrTarget when its box loses focus means the next click after returning to
        ' that box selects all again. Leaving a different box leaves the target unchanged.
        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                'Targetのとき
                mstrTarget = ""
            End If
        End With
    End Sub
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                    Handles txt比重.TextChanged, txt図間距離.TextChanged, _
                                                                    txt先端穴径.TextChanged, txt先端穴長さ.TextChanged, _
                                                                    txt先端穴先角の大きさ.TextChanged, txt先端穴奥角の大きさ.TextChanged, _
                                                                    txt中繰り径.TextChanged, txt中繰り長さ.TextChanged, _
                                                                    txt中繰り先角の大きさ.TextChanged, txt中繰り奥角の大きさ.TextChanged, _
                                                                    txtドリル深さ.TextChanged, txt余分長さ.TextChanged, _
                                                                    txt寸法開始横余分.TextChanged, txt寸法開始縦余分.TextChanged, txt寸法間余分.TextChanged
        ' TextChanged fires for programmatic Text assignments as well as typing, so the flag is
        ' raised by any change to these boxes. This file only ever sets it to True.
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Every exit from a box passes its text through テキスト更新. e.Cancel is never set here, so
    ''' validation never keeps focus in the box.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                        Handles txt比重.Validating, txt図間距離.Validating, _
                                                                        txt先端穴径.Validating, txt先端穴長さ.Validating, _
                                                                        txt先端穴先角の大きさ.Validating, txt先端穴奥角の大きさ.Validating, _
                                                                        txt中繰り径.Validating, txt中繰り長さ.Validating, _
                                                                        txt中繰り先角の大きさ.Validating, txt中繰り奥角の大きさ.Validating, _
                                                                        txtドリル深さ.Validating, txt余分長さ.Validating, _
                                                                        txt寸法開始横余分.Validating, txt寸法開始縦余分.Validating, txt寸法間余分.Validating
        テキスト更新(sender)
    End Sub

End Class
