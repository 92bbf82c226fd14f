' Edits the settings for a keyway drawing and turns them into drawing command strings. Values are
' read from and written to the TM_キー table (row 作図番号 = 1 for current values, 0 for defaults) and
' are cached in the msng fields. The text handlers clamp each typed value before caching it. The
' paint handler draws a fixed schematic preview that follows the option controls. 作図 saves the
' settings, works out the key outline, dimension and leader coordinates from the reference point
' and the cached sizes, and sends the commands in order through the handle from 命令準備.
Imports System.Data.OleDb
Public Class frmキー

#Region "プライベート変数"
    ''' <summary>
    ''' Only its connection string is set, in the load handler; the data adapters use it to open and
    ''' close the connection for each fill or update.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Starts True so that CheckedChanged and SelectedIndexChanged events raised while controls are
    ''' being filled do nothing; データ読込 clears it only after every value has been loaded without
    ''' error.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged on the numeric boxes and cleared only by the load handler; テキスト更新
    ''' does nothing while it is False, so a box that was never typed into is not parsed again.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that last took a mouse click, so only the first click into a box
    ''' selects all its text.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' Cached numeric settings. テキスト更新 clamps them and データ書込 writes them; the text boxes only show
    ''' them formatted with "0.####".
    ''' </summary>
    Private msng寸法開始縦余分 As Single
    Private msng引出線縦余分 As Single
    Private msng引出線横余分 As Single
    Private msng径 As Single
    Private msng距離 As Single
    Private msng長さ As Single
    Private msng幅 As Single
    Private msng深さ As Single
    ''' <summary>
    ''' Dimension and leader style sets. They are loaded from the 寸法_ and 引出線_ columns, edited
    ''' through the settings dialogs and written back with the row.
    ''' </summary>
    Private mstu寸法 As 寸法
    Private mstu引出線 As 寸法
#End Region

#Region "プライベートメソッド"

#Region "状態変更"
    ''' <summary>
    ''' Enables controls from the current options. Distance, length, base-side arc and the dimension
    ''' checkbox apply only to drawing direction 1. The dimension spacing and direction need that
    ''' direction plus 寸法使用 as well. The 寸法 and 引出線 buttons also need 一括寸法 index 0 ("指定無し"), because
    ''' a selected batch set replaces those styles at drawing time.
    ''' </summary>
    Private Sub 状態変更()
        Dim blnEnabled寸法シータイ As Boolean
        Dim blnEnabled寸法 As Boolean
        Dim blnEnabled引出線シータイ As Boolean
        Dim blnEnabled引出線 As Boolean

        If rdo作図向き_1.Checked Then
            blnEnabled寸法シータイ = True
        Else
            blnEnabled寸法シータイ = False
        End If

        lbl距離.Enabled = blnEnabled寸法シータイ
        txt距離.Enabled = blnEnabled寸法シータイ
        lbl長さ.Enabled = blnEnabled寸法シータイ
        txt長さ.Enabled = blnEnabled寸法シータイ

        chk基準側円弧.Enabled = blnEnabled寸法シータイ
        chk寸法使用.Enabled = blnEnabled寸法シータイ
        ' And is used here, not AndAlso, but both operands are plain property reads, so evaluating
        ' both has no side effect.
        If rdo作図向き_1.Checked And chk寸法使用.Checked Then
            blnEnabled寸法 = True
        Else
            blnEnabled寸法 = False
        End If

        lbl寸法開始縦余分.Enabled = blnEnabled寸法
        txt寸法開始縦余分.Enabled = blnEnabled寸法
        grp寸法方向.Enabled = blnEnabled寸法

        ' Same condition plus no batch set; when a batch set is chosen, editing mstu寸法 would have
        ' no effect on the output.
        If rdo作図向き_1.Checked And chk寸法使用.Checked And cbo一括寸法.SelectedIndex = 0 Then
            blnEnabled寸法 = True
        Else
            blnEnabled寸法 = False
        End If
        btn寸法.Enabled = blnEnabled寸法

        ' Leader controls depend only on 引出線使用, so they stay usable in both drawing directions.
        If chk引出線使用.Checked Then
            blnEnabled引出線シータイ = True
        Else
            blnEnabled引出線シータイ = False
        End If
        lbl引出線縦余分.Enabled = blnEnabled引出線シータイ
        txt引出線縦余分.Enabled = blnEnabled引出線シータイ
        lbl引出線横余分.Enabled = blnEnabled引出線シータイ
        txt引出線横余分.Enabled = blnEnabled引出線シータイ
        grp引出線方向.Enabled = blnEnabled引出線シータイ

        If chk引出線使用.Checked And cbo一括寸法.SelectedIndex = 0 Then
            blnEnabled引出線 = True
        Else
            blnEnabled引出線 = False
        End If
        btn引出線.Enabled = blnEnabled引出線
    End Sub
#End Region

#Region "戻る押下処理"
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' Current values and the reference point are saved before the axis-related form opens and
        ' this one closes, so leaving keeps the edits.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        基準点書込()

        Dim frm軸関連 As New frm軸関連
        frm軸関連.Show()

        Me.Close()
    End Sub
#End Region

#Region "フォームロード処理"
    Private Sub frmLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Ties F1 on this form to a topic id in the help file beside the executable.
        Dim ｈｅｌｐ As New HelpProvider
        ｈｅｌｐ.HelpNamespace = Application.StartupPath & "\kurara.chm"
        ｈｅｌｐ.SetHelpNavigator(Me, HelpNavigator.TopicId)
        ｈｅｌｐ.SetHelpKeyword(Me, "103020")

        Dim intCount1 As Byte

        '一括寸法
        cbo一括寸法.Items.Add("指定無し")
        If gbyt一括寸法数 > 0 Then
            For intCount1 = 0 To gbyt一括寸法数 - 1
                cbo一括寸法.Items.Add(gstu一括寸法(intCount1).str名称)
            Next
        End If

        'コンボボックス
        With cbo幅公差.Items
            .Add("無し")
            .Add("SH用")
            .Add("新JIS")
            .Add("旧JIS")
        End With

        Connection.ConnectionString = gstr接続文字列

        ' No text box is treated as clicked yet, so the first mouse click into any box selects its
        ' whole text.
        mstrTarget = ""

        'データ読込
        データ読込(False)
        状態変更()

        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "データ読込"
    ''' <summary>
    ''' Fills the cache fields, the controls and both style sets from one TM_キー row. bln初期化 = True
    ''' reads the default row 作図番号 = 0; False reads the working row 1. Any failure, including a
    ''' missing row or a stored combo index beyond the item count, shows the message and ends the
    ''' program through End.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim DataSet1 As New DataSet
        Dim DataAdapter1 As New OleDbDataAdapter
        Dim DataView1 As New DataView
        Dim lng作図番号 As Long
        Dim dv_row As DataRowView

        'イベント停止
        mblnイベント停止 = True

        Try

            ' The number is chosen from a Boolean and concatenated into the SQL, so only 0 or 1
            ' can appear in the WHERE clause.
            If bln初期化 Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If

            'データ取得
            DataAdapter1 = New OleDbDataAdapter("SELECT * FROM TM_キー WHERE 作図番号 = " & lng作図番号, Connection)
            DataAdapter1.Fill(DataSet1, "TM_キー")

            'データビューの作成
            DataView1.Table = DataSet1.Tables("TM_キー")
            ' Only the first matching row is used; an empty result makes this index throw and
            ' lands in the Catch.
            dv_row = DataView1(0)

            msng寸法開始縦余分 = CSng(dv_row("寸法開始縦余分"))
            msng引出線縦余分 = CSng(dv_row("引出線縦余分"))
            msng引出線横余分 = CSng(dv_row("引出線横余分"))
            msng径 = CSng(dv_row("径"))
            msng距離 = CSng(dv_row("距離"))
            msng長さ = CSng(dv_row("長さ"))
            msng幅 = CSng(dv_row("幅"))
            msng深さ = CSng(dv_row("深さ"))

            '一括寸法
            cbo一括寸法.SelectedIndex = CInt(dv_row("一括寸法"))

            ' Yes/No columns pick one radio of each pair; checking one radio in a group unchecks
            ' its partner.
            If dv_row("出力方向") = True Then
                rdo出力方向_1.Checked = True
            Else
                rdo出力方向_2.Checked = True
            End If

            If dv_row("作図向き") = True Then
                rdo作図向き_1.Checked = True
            Else
                rdo作図向き_2.Checked = True
            End If

            chk寸法使用.Checked = CBool(dv_row("寸法使用"))
            txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")

            If dv_row("寸法方向") = True Then
                rdo寸法方向_1.Checked = True
            Else
                rdo寸法方向_2.Checked = True
            End If

            chk引出線使用.Checked = CBool(dv_row("引出線使用"))
            txt引出線縦余分.Text = msng引出線縦余分.ToString("0.####")
            txt引出線横余分.Text = msng引出線横余分.ToString("0.####")

            If dv_row("引出線方向") = True Then
                rdo引出線方向_1.Checked = True
            Else
                rdo引出線方向_2.Checked = True
            End If

            txt径.Text = msng径.ToString("0.####")

            chk基準側円弧.Checked = CBool(dv_row("基準側円弧"))
            txt距離.Text = msng距離.ToString("0.####")

            txt長さ.Text = msng長さ.ToString("0.####")

            txt幅.Text = msng幅.ToString("0.####")
            cbo幅公差.SelectedIndex = CInt(dv_row("幅公差"))

            txt深さ.Text = msng深さ.ToString("0.####")

            ' The dimension style has no tolerance. Its name is fixed here rather than read from
            ' the row, and the leader style has no 文字サイズ尺度 column for this set.
            With mstu寸法
                .str名称 = "キー寸法設定"
                .bln公差有り = False
                .sng文字サイズ = CSng(dv_row("寸法_文字サイズ"))
                .sng文字オフセット = CSng(dv_row("寸法_文字オフセット"))
                .byt矢印種類 = CByte(dv_row("寸法_矢印種類"))
                .sng矢印サイズ = CSng(dv_row("寸法_矢印サイズ"))
                .sng寸法線延長長さ = CSng(dv_row("寸法_寸法線延長長さ"))
                .sng起点オフセット = CSng(dv_row("寸法_起点オフセット"))
                .sng延長線長さ = CSng(dv_row("寸法_延長線長さ"))
            End With

            With mstu引出線
                .str名称 = "キー引出線設定"
                ' The leader set is marked as having tolerance and also loads 文字サイズ尺度, which 作図
                ' uses to shrink the stacked tolerance text.
                .bln公差有り = True
                .sng文字サイズ = CSng(dv_row("引出線_文字サイズ"))
                .sng文字サイズ尺度 = CSng(dv_row("引出線_文字サイズ尺度"))
                .sng文字オフセット = CSng(dv_row("引出線_文字オフセット"))
                .byt矢印種類 = CByte(dv_row("引出線_矢印種類"))
                .sng矢印サイズ = CSng(dv_row("引出線_矢印サイズ"))
            End With

            ' Re-enabled only on success; after an error the program has already ended through
            ' End.
            mblnイベント停止 = False
        Catch objException As Exception
            Result = MsgBox(objException.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
#End Region

#Region "データ書込"
    ''' <summary>
    ''' Reads row 作図番号 = 1, overwrites every editable column from the controls and cache fields, and
    ''' saves it back. The command builder derives the UPDATE from the SELECT, which needs the
    ''' table's primary key to be in the selected columns. As in the loader, a missing row or a
    ''' failed update shows the message and ends the program.
    ''' </summary>
    Private Sub データ書込()
        Dim DataSet1 As New DataSet
        Dim DataAdapter1 As New OleDbDataAdapter
        Dim DataView1 As New DataView
        Dim CommandBuilder1 As New OleDbCommandBuilder
        Dim dv_row As System.Data.DataRowView

        Try

            '作図番号が1のデータを取得
            DataAdapter1 = New OleDbDataAdapter("SELECT * FROM TM_キー WHERE 作図番号 = 1;", Connection)
            DataAdapter1.Fill(DataSet1, "TM_キー")

            'データビュ－の作成
            DataView1.Table = DataSet1.Tables("TM_キー")
            dv_row = DataView1(0)

            ' The combo indexes are stored as numbers and the radio pairs as the state of their
            ' first button, matching how データ読込 decodes them.
            dv_row("一括寸法") = cbo一括寸法.SelectedIndex

            dv_row("出力方向") = rdo出力方向_1.Checked

            dv_row("作図向き") = rdo作図向き_1.Checked

            dv_row("寸法使用") = chk寸法使用.Checked

            ' The cached value is stored, not the box text, so an entry that was never validated
            ' is not saved.
            dv_row("寸法開始縦余分") = msng寸法開始縦余分

            dv_row("寸法方向") = rdo寸法方向_1.Checked

            dv_row("引出線使用") = chk引出線使用.Checked
            dv_row("引出線縦余分") = msng引出線縦余分
            dv_row("引出線横余分") = msng引出線横余分
            dv_row("引出線方向") = rdo引出線方向_1.Checked

            dv_row("径") = msng径

            dv_row("基準側円弧") = chk基準側円弧.Checked
            dv_row("距離") = msng距離

            dv_row("長さ") = msng長さ

            dv_row("幅") = msng幅
            dv_row("幅公差") = cbo幅公差.SelectedIndex

            dv_row("深さ") = msng深さ

            With mstu寸法
                dv_row("寸法_文字サイズ") = .sng文字サイズ
                dv_row("寸法_文字オフセット") = .sng文字オフセット
                dv_row("寸法_矢印種類") = .byt矢印種類
                dv_row("寸法_矢印サイズ") = .sng矢印サイズ
                dv_row("寸法_寸法線延長長さ") = .sng寸法線延長長さ
                dv_row("寸法_起点オフセット") = .sng起点オフセット
                dv_row("寸法_延長線長さ") = .sng延長線長さ
            End With

            With mstu引出線
                dv_row("引出線_文字サイズ") = .sng文字サイズ
                dv_row("引出線_文字サイズ尺度") = .sng文字サイズ尺度
                dv_row("引出線_文字オフセット") = .sng文字オフセット
                dv_row("引出線_矢印種類") = .byt矢印種類
                dv_row("引出線_矢印サイズ") = .sng矢印サイズ
            End With

            'データセットへ書込
            CommandBuilder1.DataAdapter = DataAdapter1

            ' Writes only the modified row back through the builder-generated command; the
            ' connection is opened and closed by the adapter.
            DataAdapter1.Update(DataSet1, "TM_キー")
        Catch objException As Exception
            Result = MsgBox(objException.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
#End Region

#Region "コントロールイベント"
    ''' <summary>
    ''' Enter (code 13) on any input moves focus along the order set in タブ管理. On a text box the
    ''' first Enter commits the value and selects the whole text; only a second Enter, with the text
    ''' fully selected, moves on. For example, typing "12" and pressing Enter shows "12" selected;
    ''' pressing Enter again moves to the next field.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt深さ.KeyPress, chk寸法使用.KeyPress, chk引出線使用.KeyPress, chk基準側円弧.KeyPress, txt長さ.KeyPress, txt距離.KeyPress, txt寸法開始縦余分.KeyPress, txt引出線縦余分.KeyPress, txt引出線横余分.KeyPress, txt径.KeyPress, txt幅.KeyPress, rdo作図向き_2.KeyPress, rdo作図向き_1.KeyPress, rdo出力方向_2.KeyPress, cbo幅公差.KeyPress, rdo引出線方向_2.KeyPress, rdo引出線方向_1.KeyPress, rdo寸法方向_2.KeyPress, rdo寸法方向_1.KeyPress, rdo出力方向_1.KeyPress, cbo一括寸法.KeyPress
        Dim intKeyAscii As Short = CShort(Asc(e.KeyChar))

        If intKeyAscii = 13 Then    'Enterキー押下

            If TypeOf sender Is TextBox Then
                With CType(sender, TextBox)

                    テキスト更新(sender)

                    ' Len of the text equals SelectionLength only when everything is selected,
                    ' including an empty box with length 0.
                    If .SelectionLength = Len(.Text) Then
                        タブ管理(sender)
                    Else
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    End If
                End With
            Else
                タブ管理(sender)
            End If

            ' Marks the key as handled so the Enter character is not processed further by the
            ' control.
            e.Handled = True
        End If
    End Sub
#End Region

#Region "テキスト エンター時処理"
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txt深さ.Enter, txt長さ.Enter, txt距離.Enter, txt寸法開始縦余分.Enter, txt引出線縦余分.Enter, txt引出線横余分.Enter, txt径.Enter, txt幅.Enter
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub
#End Region

#Region "テキスト マウスダウン処理"
    ''' <summary>
    ''' Selects all only on the first click into a box, tracked by name, so later clicks in the same
    ''' box place the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txt深さ.MouseDown, txt長さ.MouseDown, txt距離.MouseDown, txt寸法開始縦余分.MouseDown, txt引出線縦余分.MouseDown, txt引出線横余分.MouseDown, txt径.MouseDown, txt幅.MouseDown
        With CType(sender, TextBox)
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub
#End Region

#Region "テキスト リープ時処理"
    ''' <summary>
    ''' Forgetting the target on leave makes the next click after returning select all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt深さ.Leave, txt長さ.Leave, txt距離.Leave, txt寸法開始縦余分.Leave, txt引出線縦余分.Leave, txt引出線横余分.Leave, txt径.Leave, txt幅.Leave
        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With
    End Sub
#End Region

#Region "テキスト テキスト変更時処理"
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt深さ.TextChanged, txt長さ.TextChanged, txt距離.TextChanged, txt寸法開始縦余分.TextChanged, txt引出線縦余分.TextChanged, txt引出線横余分.TextChanged, txt径.TextChanged, txt幅.TextChanged
        mbln編集中 = True
    End Sub
#End Region

#Region "テキスト 検証完了時処理"
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt深さ.Validating, txt長さ.Validating, txt距離.Validating, txt寸法開始縦余分.Validating, txt引出線縦余分.Validating, txt引出線横余分.Validating, txt径.Validating, txt幅.Validating
        テキスト更新(sender)
    End Sub
#End Region

#Region "テキスト更新"
    ''' <summary>
    ''' Parses the box text, clamps it, writes it back formatted and stores it in the matching cache
    ''' field. 寸法開始縦余分, both 引出線 spacings and 距離 allow 0 to 9999.999. 径, 幅, 長さ and 深さ allow 0.001 to
    ''' 9999.999. Non-numeric text restores the previous value. Examples: "-2" in 距離 becomes 0, "0"
    ''' in 径 becomes 0.001, "12345" becomes 9999.999, "abc" shows the old value again.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng値 As Single
        With CType(sender, TextBox)
            If mbln編集中 Then
                Select Case .Name
                    ' Groups the fields that may be zero; the others are sizes that must stay
                    ' positive.
                    Case "txt寸法開始縦余分", "txt引出線縦余分", "txt引出線横余分", "txt距離"
                        Select Case .Name
                            Case "txt寸法開始縦余分" '寸法開始縦余分
                                sng値 = msng寸法開始縦余分

                            Case "txt引出線縦余分" '引出線縦余分
                                sng値 = msng引出線縦余分

                            Case "txt引出線横余分" '引出線横余分
                                sng値 = msng引出線横余分

                            ' Case Else here is reached only by txt距離, since the outer Case limits
                            ' the names to these four.
                            Case Else '距離
                                sng値 = msng距離
                        End Select

                        ' The bounds are compared as Double before CSng, so a huge entry is
                        ' clamped instead of overflowing the Single conversion.
                        If IsNumeric(.Text) Then
                            If CDbl(.Text) > 9999.999! Then
                                sng値 = 9999.999!
                            ElseIf CDbl(.Text) < 0.0 Then
                                sng値 = 0.0!
                            Else
                                sng値 = CSng(.Text)
                            End If
                        End If

                        ' Formats to at most four decimals, so 2.50 is shown as "2.5" and 3 as
                        ' "3"; this also replaces invalid text.
                        .Text = sng値.ToString("0.####")

                        Select Case .Name
                            Case "txt寸法開始縦余分" '寸法開始縦余分
                                msng寸法開始縦余分 = sng値

                            Case "txt引出線縦余分" '引出線縦余分
                                msng引出線縦余分 = sng値

                            Case "txt引出線横余分" '引出線横余分
                                msng引出線横余分 = sng値

                            Case Else '距離
                                msng距離 = sng値
                        End Select
                    Case Else
                        Select Case .Name
                            Case "txt径" '径
                                sng値 = msng径

                            Case "txt幅" '幅
                                sng値 = msng幅

                            Case "txt長さ" '長さ
                                sng値 = msng長さ

                            ' Reached by txt深さ, the only remaining handled box in this group.
                            Case Else '深さ
                                sng値 = msng深さ
                        End Select

                        If IsNumeric(.Text) Then
                            If CDbl(.Text) > 9999.999! Then
                                sng値 = 9999.999!
                            ElseIf CDbl(.Text) < 0.001! Then
                                sng値 = 0.001!
                            Else
                                sng値 = CSng(.Text)
                            End If
                        End If

                        .Text = sng値.ToString("0.####")

                        Select Case .Name
                            Case "txt径" '径
                                msng径 = sng値

                            Case "txt幅" '幅
                                msng幅 = sng値

                            Case "txt長さ" '長さ
                                msng長さ = sng値

                            Case Else '深さ
                                msng深さ = sng値
                        End Select
                End Select
            End If
        End With
    End Sub
#End Region

#Region "タブ管理"
    ''' <summary>
    ''' Fixed Enter navigation order: batch set, output direction, drawing direction, dimension
    ''' options, leader options, diameter, width, tolerance, depth, distance, length, base-side arc,
    ''' then back to the batch set. Radio pairs hand focus to whichever button is checked, and
    ''' CanFocus skips controls that 状態変更 disabled.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is cbo一括寸法 Then
            If rdo出力方向_1.Checked Then
                rdo出力方向_1.Focus()
            Else
                rdo出力方向_2.Focus()
            End If
        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Then
            If rdo作図向き_1.Checked Then
                rdo作図向き_1.Focus()
            Else
                rdo作図向き_2.Focus()
            End If
        ElseIf sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Then
            ' With drawing direction 2 the dimension checkbox is disabled, so Enter jumps straight
            ' to the leader options.
            If chk寸法使用.CanFocus Then
                chk寸法使用.Focus()
            Else
                chk引出線使用.Focus()
            End If
        ElseIf sender Is chk寸法使用 Then
            If txt寸法開始縦余分.CanFocus Then
                txt寸法開始縦余分.Focus()
            Else
                chk引出線使用.Focus()
            End If
        ElseIf sender Is txt寸法開始縦余分 Then
            If rdo寸法方向_1.Checked Then
                rdo寸法方向_1.Focus()
            Else
                rdo寸法方向_2.Focus()
            End If
        ElseIf sender Is rdo寸法方向_1 Or sender Is rdo寸法方向_2 Then
            chk引出線使用.Focus()
        ElseIf sender Is chk引出線使用 Then
            If txt引出線縦余分.CanFocus Then
                txt引出線縦余分.Focus()
            Else
                txt径.Focus()
            End If
        ElseIf sender Is txt引出線縦余分 Then
            txt引出線横余分.Focus()
        ElseIf sender Is txt引出線横余分 Then
            If rdo引出線方向_1.Checked Then
                rdo引出線方向_1.Focus()
            Else
                rdo引出線方向_2.Focus()
            End If
        ElseIf sender Is rdo引出線方向_1 Or sender Is rdo引出線方向_2 Then
            txt径.Focus()
        ElseIf sender Is txt径 Then
            txt幅.Focus()
        ElseIf sender Is txt幅 Then
            cbo幅公差.Focus()
        ElseIf sender Is cbo幅公差 Then
            txt深さ.Focus()
        ElseIf sender Is txt深さ Then
            ' Distance is disabled in drawing direction 2, so depth wraps back to the batch-set
            ' combo.
            If txt距離.CanFocus Then
                txt距離.Focus()
            Else
                cbo一括寸法.Focus()
            End If
        ElseIf sender Is txt距離 Then
            txt長さ.Focus()
        ElseIf sender Is txt長さ Then
            chk基準側円弧.Focus()
        ElseIf sender Is chk基準側円弧 Then
            cbo一括寸法.Focus()
        End If
    End Sub
#End Region

#Region "変更"
    ''' <summary>
    ''' Does nothing during loading. Drawing direction and base-side arc change the preview, so they
    ''' repaint it. The options that feed 状態変更 refresh which controls are enabled.
    ''' </summary>
    Private Sub 変更_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo作図向き_1.CheckedChanged, rdo作図向き_2.CheckedChanged, chk基準側円弧.CheckedChanged, cbo一括寸法.SelectedIndexChanged, chk寸法使用.CheckedChanged, chk引出線使用.CheckedChanged
        If mblnイベント停止 Then Exit Sub

        If sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Or sender Is chk基準側円弧 Then
            Me.Invalidate()
        End If

        If sender Is cbo一括寸法 Or sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Or sender Is chk寸法使用 Or sender Is chk引出線使用 Then
            状態変更()
        End If
    End Sub
#End Region

#Region "描画"
    ''' <summary>
    ''' Draws a fixed-size schematic, not a scaled drawing: a front view circle of radius 50 centred
    ''' at (85, 266) with the key slot, and a side view to its right. Worked values: circle x from
    ''' 35 to 135, slot bottom at x = 120, side view reference at x = 273, key from x = 373 to 468,
    ''' end arc starting at x = 438.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Drawing goes through a Graphics made from the form, not e.Graphics, and it is disposed
        ' at the end along with both pens.
        Dim grf As Graphics = Me.CreateGraphics
        Dim pen黒実線 As New Pen(Color.Black, 1)
        Dim pen赤破線 As New Pen(Color.Red, 1)

        '正面図
        Dim sng半径 As Single = 50
        Dim sng半幅 As Single = 15
        Dim sng円左X As Single = 85 - sng半径
        Dim sng円右X As Single = 85 + sng半径
        Dim sng円上Y As Single = 266 - sng半径
        Dim sng中心線左X As Single = 85 - sng半径 - 7
        Dim sng中心線右X As Single = 85 + sng半径 + 7
        Dim sng中心線上Y As Single = 266 - sng半径 - 7
        Dim sng中心線下Y As Single = 266 + sng半径 + 7
        Dim sngキー上Y As Single = 266 - sng半幅
        Dim sngキー下Y As Single = 266 + sng半幅
        Dim sngキー底X As Single = 85 + sng半径 - 15

        '側面図
        Dim sng側面基準X As Single = sng円右X + 138
        Dim sng基準中心線左X As Single = sng側面基準X - 7
        Dim sng基準中心線右X As Single = sng側面基準X + 7
        Dim sng基準中心線上Y As Single = 259
        Dim sng基準中心線下Y As Single = 273
        Dim sngキー始点X As Single = sng側面基準X + 100
        Dim sngキー終点X As Single = sngキー始点X + 95
        Dim sng終端円弧X As Single = sngキー終点X - 30
        Dim sng側面中心線左X As Single = sng基準中心線右X + 7
        Dim sng側面中心線右X As Single = sngキー終点X + 7
        Dim sng直線右X As Single = sngキー終点X - sng半幅

        '寸法
        Dim sng径寸法Y As Single = 191
        Dim sng径補助線上Y As Single = sng径寸法Y - 7
        Dim sng径補助線下Y As Single = 252
        Dim sng長さ寸法Y As Single = 223
        Dim sng寸法補助線上Y As Single = sng長さ寸法Y - 7
        Dim sng基準補助線下Y As Single = sng基準中心線上Y - 7
        Dim sng距離補助線下Y As Single
        Dim sng長さ補助線下Y As Single = 259
        Dim sng深さ寸法Y As Single = 344
        Dim sng深さ補助線下Y As Single = sng深さ寸法Y + 7
        Dim sng深さ補助線上Y As Single = sngキー下Y + 7
        Dim sng円補助線上Y As Single = 280
        Dim sng深さ寸法右X As Single = sng円右X + 100
        Dim sng幅寸法X As Single = sng円右X + 68
        Dim sng幅補助線右X As Single = sng幅寸法X + 7

        '基準点
        Dim sng基準点線始X As Single = btn基準点1.Left + btn基準点1.Width
        Dim sng基準点線始Y As Single = btn基準点1.Top + btn基準点1.Height
        Dim sng基準点線終X As Single = sng側面基準X - 5
        Dim sng基準点線終Y As Single = 261

        '基準側円弧
        Dim sng円弧指示X As Single = sngキー始点X + 5
        Dim sng円弧指示上Y As Single = chk基準側円弧.Top
        Dim sng円弧指示下Y As Single = sngキー下Y + 5

        pen赤破線.DashPattern = New Single() {10, 4}
        ' Point where the slot's top edge meets the circle: 85 + √(50² − 15²) = 85 + √2275 ≈
        ' 132.70, so the slot sides run from x = 120 to about 132.7.
        Dim sng接点X As Single = CSng(85 + Math.Sqrt(sng半径 ^ 2 - sng半幅 ^ 2))
        Dim sng幅補助線左X As Single = sng接点X + 7
        Dim sng直線左X As Single

        ' With a base-side arc the straight edges start a half width (15) after the key start so
        ' the left arc closes them. The distance extension line then reaches down to 259, like the
        ' length one; otherwise it stops 7 above the key top.
        If chk基準側円弧.Checked Then
            sng直線左X = sngキー始点X + sng半幅
            sng距離補助線下Y = sng長さ補助線下Y
        Else
            sng直線左X = sngキー始点X
            sng距離補助線下Y = sngキー上Y - 7
        End If

        sng基準点線始Y = btn基準点1.Top + btn基準点1.Height
        sng基準点線終Y = 261
        ' The reference-point leader runs from the button's right edge to the side view for
        ' direction 1, and from its left edge to the front view (x = 90) for direction 2.
        If rdo作図向き_1.Checked Then
            sng基準点線始X = btn基準点1.Left + btn基準点1.Width
            sng基準点線終X = sng側面基準X - 5
        Else
            sng基準点線始X = btn基準点1.Left
            sng基準点線終X = 90
        End If

        With grf
            '正面図
            .DrawArc(pen黒実線, sng円左X, sng円上Y, 100, 100, 0, 360)
            .DrawLine(pen黒実線, sngキー底X, sngキー上Y, sngキー底X, sngキー下Y)
            .DrawLine(pen黒実線, sngキー底X, sngキー上Y, sng接点X, sngキー上Y)
            .DrawLine(pen黒実線, sngキー底X, sngキー下Y, sng接点X, sngキー下Y)

            '径寸法
            .DrawLine(pen黒実線, sng円左X, sng径寸法Y, sng円右X, sng径寸法Y)
            .DrawLine(pen黒実線, sng円左X, sng径補助線上Y, sng円左X, sng径補助線下Y)
            .DrawLine(pen黒実線, sng円右X, sng径補助線上Y, sng円右X, sng径補助線下Y)

            '深さ寸法
            .DrawLine(pen黒実線, sngキー底X, sng深さ寸法Y, sng深さ寸法右X, sng深さ寸法Y)
            .DrawLine(pen黒実線, sngキー底X, sng深さ補助線上Y, sngキー底X, sng深さ補助線下Y)
            .DrawLine(pen黒実線, sng円右X, sng円補助線上Y, sng円右X, sng深さ補助線下Y)

            '幅寸法
            .DrawLine(pen黒実線, sng幅寸法X, sngキー上Y, sng幅寸法X, sngキー下Y)
            .DrawLine(pen黒実線, sng幅補助線左X, sngキー上Y, sng幅補助線右X, sngキー上Y)
            .DrawLine(pen黒実線, sng幅補助線左X, sngキー下Y, sng幅補助線右X, sngキー下Y)

            '基準点
            .DrawLine(pen黒実線, sng基準点線始X, sng基準点線始Y, sng基準点線終X, sng基準点線終Y)

            '中心線
            .DrawLine(pen赤破線, sng中心線左X, 266, sng中心線右X, 266)
            .DrawLine(pen赤破線, 85, sng中心線上Y, 85, sng中心線下Y)

            '正面図の時は側面図を灰色で表示
            If rdo作図向き_2.Checked Then
                pen黒実線.Color = Color.Gray
                pen赤破線.Color = Color.Gray
            End If

            '側面図
            .DrawLine(pen黒実線, sng基準中心線左X, 266, sng基準中心線右X, 266)
            .DrawLine(pen黒実線, sng側面基準X, sng基準中心線上Y, sng側面基準X, sng基準中心線下Y)
            .DrawLine(pen黒実線, sng直線左X, sngキー上Y, sng直線右X, sngキー上Y)
            .DrawLine(pen黒実線, sng直線左X, sngキー下Y, sng直線右X, sngキー下Y)
            ' The end arc always closes the far end. Its 30 by 30 box matches the slot width 2 ×
            ' 15, and the sweep of −90 to +90 degrees draws its right half.
            .DrawArc(pen黒実線, sng終端円弧X, sngキー上Y, 30, 30, -90, 180)
            If chk基準側円弧.Checked Then
                .DrawArc(pen黒実線, sngキー始点X, sngキー上Y, 30, 30, 90, 180)
            End If

            '距離・長さ寸法
            .DrawLine(pen黒実線, sng側面基準X, sng長さ寸法Y, sngキー終点X, sng長さ寸法Y)
            .DrawLine(pen黒実線, sng側面基準X, sng寸法補助線上Y, sng側面基準X, sng基準補助線下Y)
            .DrawLine(pen黒実線, sngキー始点X, sng寸法補助線上Y, sngキー始点X, sng距離補助線下Y)
            .DrawLine(pen黒実線, sngキー終点X, sng寸法補助線上Y, sngキー終点X, sng長さ補助線下Y)

            '基準側円弧指示線
            .DrawLine(pen黒実線, sng円弧指示X, sng円弧指示上Y, sng円弧指示X, sng円弧指示下Y)

            .DrawLine(pen赤破線, sng側面中心線左X, 266, sng側面中心線右X, 266)
        End With
        pen黒実線.Dispose()
        pen赤破線.Dispose()
        grf.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Asks for confirmation and then reloads the default row 0 into the controls and cache.
    ''' Nothing is written until データ書込 runs on 戻る or 作図.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        Dim edtMsgBoxResult As MsgBoxResult

        edtMsgBoxResult = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化")

        If edtMsgBoxResult = MsgBoxResult.No Then Exit Sub

        データ読込(True)
        状態変更()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The form is disabled while 基準点指定 runs for point 1, so its controls cannot be used until the
    ''' call returns.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        Me.Enabled = False
        基準点指定(Me, 1)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' The dialog exchanges data through the global gstu寸法: this copy goes in, and whatever is left
    ''' there after the modal dialog closes becomes the new dimension style.
    ''' </summary>
    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn寸法.Click
        gstu寸法 = mstu寸法
        Dim frm寸法設定 As New frm寸法設定
        frm寸法設定.ShowDialog()
        frm寸法設定.Dispose()
        mstu寸法 = gstu寸法
    End Sub

    ''' <summary>
    ''' The same global is used for the leader style, so the two dialogs must not be open at the
    ''' same time.
    ''' </summary>
    Private Sub btn引出線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn引出線.Click
        gstu寸法 = mstu引出線
        Dim frm引出線設定 As New frm引出線設定
        frm引出線設定.ShowDialog()
        frm引出線設定.Dispose()
        mstu引出線 = gstu寸法
    End Sub

    ''' <summary>
    ''' Saves the settings, checks them, works out coordinates from gsng基準点1X/Y and sends command
    ''' strings one step at a time. It stops without output if a check fails, the layer check fails,
    ''' 命令準備 returns 0 or a style setup returns False. Sign convention: 出力方向_2 gives +1 and extends
    ''' the key toward +X; 出力方向_1 gives −1. Y values such as 010Y and 110Y are the centre line ±
    ''' half the width.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim strCmd As String
        Dim lngHandle As Long
        Dim blnReSult As Boolean
        Dim intSign出力方向 As Integer
        Dim sng円外半径 As Single
        Dim sng半幅 As Single
        Dim sng文字幅 As Single
        Dim sng文字幅1 As Single
        Dim str幅公差表示 As String
        Dim str空白幅累計 As String
        Dim str空白 As String
        Dim stu寸法 As 寸法
        Dim stu引出線 As 寸法

        Dim sng基本000X As Single
        Dim sng基本000Y As Single
        Dim sng基本010X As Single
        Dim sng基本010Y As Single '幅の外
        Dim sng基本100Y As Single '寸法線位置
        Dim sng基本110X As Single
        Dim sng基本110Y As Single
        Dim sng基本210X As Single
        Dim sng基本210Y As Single

        Dim sng基本210TX As Single '文字挿入点位置 X座標
        Dim sng基本210TY As Single '文字挿入点位置 Y座標
        Dim str文字 As String
        Dim str文字位置 As String
        Dim sng高さ比 As Single

        Dim sng基本20X As Single
        Dim sng寸法起点Y As Single

        データ書込()
        基準点書込()

        ' Works on copies, so a batch set chosen below changes only this run's output and not the
        ' stored mstu styles.
        stu寸法 = mstu寸法
        stu引出線 = mstu引出線


        '一括寸法
        If cbo一括寸法.SelectedIndex > 0 Then
            stu寸法.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            stu寸法.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            stu寸法.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            stu寸法.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            stu寸法.sng寸法線延長長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            stu寸法.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            stu寸法.sng起点オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            stu寸法.sng延長線長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ

            stu引出線.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字サイズ
            stu引出線.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字オフセット
            stu引出線.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt引出線_矢印種類
            stu引出線.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_矢印サイズ
            stu引出線.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字サイズ尺度
        End If

        '長さと幅のチェック
        If rdo作図向き_1.Checked Then
            '断面図
            If msng長さ < msng幅 Then
                Result = MsgBox("長さを幅以上にして下さい", MsgBoxStyle.Information, "キー")
                Exit Sub
            End If
        Else
            '正面図
            If msng幅 >= msng径 Then
                Result = MsgBox("幅を径より小さくして下さい", MsgBoxStyle.Information, "キー")
                Exit Sub
            End If
        End If

        ' Key edges lie half a width above and below the reference Y. For example, 幅 = 6 at
        ' reference Y = 0 gives 010Y = 3 and 110Y = −3.
        sng基本010Y = gsng基準点1Y + msng幅 * 0.5
        sng基本110Y = gsng基準点1Y - msng幅 * 0.5

        If rdo出力方向_2.Checked Then
            intSign出力方向 = 1
        Else
            intSign出力方向 = -1
        End If

        sng円外半径 = msng径 * 0.5
        sng半幅 = msng幅 * 0.5


        ' Direction 1 example with reference (0, 0), sign +1, 距離 = 5, 長さ = 30, 幅 = 6: 000X = 5,
        ' 010X = 35, 20X = 20 (middle of the key), 110X = 35 − 3 = 32 (centre of the end arc), and
        ' 210X = 8 with a base-side arc, or 5 without one.
        If rdo作図向き_1.Checked Then
            sng基本000X = gsng基準点1X + intSign出力方向 * msng距離
            sng基本010X = sng基本000X + intSign出力方向 * msng長さ
            sng基本20X = sng基本000X + intSign出力方向 * (msng長さ * 0.5)
            sng基本110X = sng基本010X - intSign出力方向 * sng半幅
            If chk基準側円弧.Checked Then
                sng基本210X = sng基本000X + intSign出力方向 * sng半幅
            Else
                sng基本210X = sng基本000X
            End If

            ' For the downward choice the dimension line is lowered further by the text size plus
            ' its offset, so the text stays clear of the part outline.
            If rdo寸法方向_1.Checked Then
                '上向き
                sng基本000Y = gsng基準点1Y + sng円外半径 + msng寸法開始縦余分
                sng基本100Y = gsng基準点1Y + sng円外半径
            Else
                '下向き
                sng基本000Y = gsng基準点1Y - sng円外半径 - msng寸法開始縦余分 - stu寸法.sng文字サイズ - stu寸法.sng文字オフセット
                sng基本100Y = gsng基準点1Y - sng円外半径 - stu寸法.sng文字サイズ - stu寸法.sng文字オフセット
            End If

            If rdo引出線方向_1.Checked Then
                '上向き
                sng基本210Y = sng基本010Y
                sng基本210TY = gsng基準点1Y + sng円外半径 + msng引出線縦余分
            Else
                '下向き
                sng基本210Y = sng基本110Y
                sng基本210TY = gsng基準点1Y - sng円外半径 - msng引出線縦余分 - stu引出線.sng文字サイズ - stu引出線.sng文字オフセット
            End If
        Else
            ' Direction 2 example with 径 = 20, 幅 = 6, 深さ = 3: the slot bottom is at 210X = 10 − 3
            ' = 7, the slot meets the circle at 110X = √(100 − 9) ≈ 9.54, and the leader starts on
            ' the outer edge at 20X = 10. The check above keeps 幅 below 径, so the value under the
            ' root is positive.
            sng基本210X = gsng基準点1X + intSign出力方向 * (sng円外半径 - msng深さ)
            sng基本110X = gsng基準点1X + intSign出力方向 * Math.Sqrt(Math.Abs((sng円外半径 ^ 2 - sng半幅 ^ 2)))
            sng基本20X = gsng基準点1X + intSign出力方向 * sng円外半径
            sng基本210Y = gsng基準点1Y
            If rdo引出線方向_1.Checked Then
                '上向き
                sng基本210TY = gsng基準点1Y + stu引出線.sng文字サイズ + stu引出線.sng文字オフセット
            Else
                '下向き
                sng基本210TY = gsng基準点1Y - stu引出線.sng文字サイズ - stu引出線.sng文字オフセット
            End If
        End If

        ' The leader text point sits 引出線横余分 further out, in the output direction, from the leader
        ' start.
        sng基本210TX = sng基本20X + intSign出力方向 * msng引出線横余分

        If gstuオプション.blnレイヤーチェック Then
            If Not レイヤーチェック(True, False, False, False, True) Then Exit Sub
        End If

        lngHandle = 命令準備()

        If lngHandle = 0 Then Exit Sub

        '図形線レイヤー画層
        If gstuオプション.bln図形線レイヤー使用 Then
            strCmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(lngHandle, strCmd)

            strCmd = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(lngHandle, strCmd)
        End If

        ' Each command string ends in carriage returns that act as Enter. The doubled return ends
        ' _LINE after its single segment; coordinates are x,y pairs.
        strCmd = "_LINE" & vbCr _
        & sng基本210X.ToString("0.####") & "," _
        & sng基本010Y & vbCr _
        & sng基本110X.ToString("0.####") & "," _
        & sng基本010Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strCmd)

        strCmd = "_LINE" & vbCr _
        & sng基本210X.ToString("0.####") & "," _
        & sng基本110Y.ToString("0.####") & vbCr _
        & sng基本110X.ToString("0.####") & "," _
        & sng基本110Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strCmd)

        ' In direction 1 the slot ends are half circles of radius 幅/2. Their start and end points
        ' swap with the output direction, which flips which half of the circle is drawn so that
        ' each arc bulges away from the key body.
        If rdo作図向き_1.Checked Then
            If chk基準側円弧.Checked Then
                If rdo出力方向_2.Checked Then
                    strCmd = "_ARC" & vbCr & "C" & vbCr _
                    & sng基本210X.ToString("0.####") & "," _
                    & gsng基準点1Y.ToString("0.####") & vbCr _
                    & sng基本210X.ToString("0.####") & "," _
                    & sng基本010Y.ToString("0.####") & vbCr _
                    & sng基本210X.ToString("0.####") & "," _
                    & sng基本110Y.ToString("0.####") & vbCr
                Else
                    strCmd = "_ARC" & vbCr & "C" & vbCr _
                    & sng基本210X.ToString("0.####") & "," _
                    & gsng基準点1Y.ToString("0.####") & vbCr _
                    & sng基本210X.ToString("0.####") & "," _
                    & sng基本110Y.ToString("0.####") & vbCr _
                    & sng基本210X.ToString("0.####") & "," _
                    & sng基本010Y.ToString("0.####") & vbCr
                End If
                MSG送信(lngHandle, strCmd)
            End If

            If rdo出力方向_2.Checked Then
                strCmd = "_ARC" & vbCr & "C" & vbCr _
                & sng基本110X.ToString("0.####") & "," _
                & gsng基準点1Y.ToString("0.####") & vbCr _
                & sng基本110X.ToString("0.####") & "," _
                & sng基本110Y.ToString("0.####") & vbCr _
                & sng基本110X.ToString("0.####") & "," _
                & sng基本010Y.ToString("0.####") & vbCr
            Else
                strCmd = "_ARC" & vbCr & "C" & vbCr _
                & sng基本110X.ToString("0.####") & "," _
                & gsng基準点1Y.ToString("0.####") & vbCr _
                & sng基本110X.ToString("0.####") & "," _
                & sng基本010Y.ToString("0.####") & vbCr _
                & sng基本110X.ToString("0.####") & "," _
                & sng基本110Y.ToString("0.####") & vbCr
            End If
            MSG送信(lngHandle, strCmd)
        Else
            ' In direction 2 a single vertical line closes the slot bottom between the two edges.
            strCmd = "_LINE" & vbCr _
            & sng基本210X.ToString("0.####") & "," _
            & sng基本010Y.ToString("0.####") & vbCr _
            & sng基本210X.ToString("0.####") & "," _
            & sng基本110Y.ToString("0.####") & vbCr & vbCr
            MSG送信(lngHandle, strCmd)
        End If

        '寸法出力許可
        If chk寸法使用.Checked Or chk引出線使用.Checked Then
            ' Clearing 出力済み marks the current dimension style as not yet sent.
            gstu現在スタイルデータ.bln出力済み = False
        End If

        '寸法
        If rdo作図向き_1.Checked And chk寸法使用.Checked Then
            If gstuオプション.bln寸法線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                MSG送信(lngHandle, strCmd)

                strCmd = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngHandle, strCmd)
            End If

            ' The text style and dimension settings are sent before any dimension command, so the
            ' dimensions pick up this run's style.
            blnReSult = 文字スタイル設定(lngHandle, 4)

            If Not blnReSult Then Exit Sub

            blnReSult = 設定出力_寸法サブ(lngHandle)

            If Not blnReSult Then Exit Sub

            blnReSult = 設定出力_寸法(lngHandle, stu寸法, 0)

            If Not blnReSult Then Exit Sub

            '測定値の上書きが純粋な測定値である項目の寸法を出力
            strCmd = "_DIMPOST" & vbCr & "<>" & vbCr
            MSG送信(lngHandle, strCmd)

            ' With a base-side arc the first extension point is taken on the centre line, where
            ' the arc's centre lies; otherwise it is taken at the dimension line height 100Y.
            If chk基準側円弧.Checked Then
                sng寸法起点Y = gsng基準点1Y
            Else
                sng寸法起点Y = sng基本100Y
            End If


            '基本寸法の幅
            strCmd = "_DIMLINEAR" & vbCr _
            & sng基本000X.ToString("0.####") & "," _
            & sng寸法起点Y.ToString("0.####") & vbCr _
            & sng基本010X.ToString("0.####") & "," _
            & gsng基準点1Y.ToString("0.####") & vbCr _
            & "H" & vbCr _
            & sng基本000X.ToString("0.####") & "," _
            & sng基本000Y.ToString("0.####") & vbCr
            MSG送信(lngHandle, strCmd)

            ' The distance dimension is skipped when 距離 is 0, because both of its points would
            ' then share the same X.
            If msng距離 > 0 Then
                '基本寸法の距離
                strCmd = "_DIMLINEAR" & vbCr _
                & sng基本000X.ToString("0.####") & "," _
                & sng寸法起点Y.ToString("0.####") & vbCr _
                & gsng基準点1X.ToString("0.####") & "," _
                & sng基本100Y.ToString("0.####") & vbCr _
                & "H" & vbCr _
                & gsng基準点1X.ToString("0.####") & "," _
                & sng基本000Y.ToString("0.####") & vbCr
                MSG送信(lngHandle, strCmd)
            End If

            ' Switches back to the outline layer after the dimensions so that later geometry does
            ' not go onto the dimension layer.
            If gstuオプション.bln図形線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(lngHandle, strCmd)

                strCmd = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngHandle, strCmd)
            End If
        End If


        '引出線
        If chk引出線使用.Checked Then

            'ダミーフォームを作成
            Dim frmダミーフォーム As New frmダミー
            frmダミーフォーム.Show()
            '判定のための文字幅を計算
            Select Case cbo幅公差.SelectedIndex
                Case 0 To 1 'エンドミルの場合
                    str幅公差表示 = "エンドミル溝"
                Case Else 'それ以外
                    str幅公差表示 = "キー溝"
            End Select
            ' Measures the label that will go under the size text, "エンドミル溝" for tolerance index 0
            ' or 1 and "キー溝" otherwise. Its width is what the size line gets padded to.
            sng文字幅1 = 文字幅計算(2, stu引出線.sng文字サイズ, str幅公差表示)

            '「幅」の部分の幅と空白を求める
            sng文字幅 = 文字幅計算(2, stu引出線.sng文字サイズ, CStr(msng幅))

            ' The width estimate is built piece by piece: the width value, the N9 stack at reduced
            ' size for indexes 2 and 3, "×depth", then " SH用" or "+0.2". The stacked text is
            ' estimated with "N9" even for H8.
            Select Case cbo幅公差.SelectedIndex
                Case 2 To 3 '公差付加の場合
                    sng文字幅 = sng文字幅 + 文字幅計算(2, stu引出線.sng文字サイズ * stu引出線.sng文字サイズ尺度, "N9")
            End Select

            sng文字幅 = sng文字幅 + 文字幅計算(2, stu引出線.sng文字サイズ, "×" & CStr(msng深さ))

            Select Case cbo幅公差.SelectedIndex
                Case 1 'SH用の場合
                    sng文字幅 = sng文字幅 + 文字幅計算(2, stu引出線.sng文字サイズ, " SH用")
                Case 2 To 3 '公差付加の場合
                    sng文字幅 = sng文字幅 + 文字幅計算(2, stu引出線.sng文字サイズ, "+0.2")
            End Select

            ' When the label is wider, spaces are added one at a time until the size text plus
            ' spaces is at least as wide. Each candidate is measured with a trailing "_" so the
            ' spaces count toward the width. The last space is then replaced by the \~ code. If
            ' the label is narrower, no padding is added.
            str空白 = ""
            If sng文字幅1 > sng文字幅 Then
                str空白幅累計 = CStr(0)
                ' The running width is kept as a string and turned back into a number with CDbl on
                ' each pass.
                Do Until sng文字幅 + CDbl(str空白幅累計) >= sng文字幅1
                    strCmd = str空白 & "_"
                    str空白 = str空白 & " "
                    str空白幅累計 = CStr(文字幅計算(2, stu引出線.sng文字サイズ, strCmd))
                Loop
                str空白 = str空白.Substring(0, str空白.Length - 1) & "\~"
            End If
            'ダミーフォームを閉じる
            frmダミーフォーム.Close()

            '最後の"幅"の引出線への移動量($i0= 1/$i24)計算
            sng高さ比 = 1 / stu引出線.sng文字サイズ尺度


            If gstuオプション.bln寸法線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str寸法線レイヤー名 & vbCr & vbCr
                MSG送信(lngHandle, strCmd)

                strCmd = "CELTSCALE" & vbCr & gstuオプション.sng寸法線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngHandle, strCmd)
            End If
            '寸法設定
            blnReSult = 文字スタイル設定(lngHandle, 2)

            If Not blnReSult Then Exit Sub

            blnReSult = 設定出力_寸法(lngHandle, stu引出線, 1)

            If Not blnReSult Then Exit Sub

            '実行
            strCmd = "_LEADER" & vbCr _
            & sng基本20X.ToString("0.####") & "," _
            & sng基本210Y.ToString("0.####") & vbCr _
            & sng基本210TX.ToString("0.####") & "," _
            & sng基本210TY.ToString("0.####") & vbCr & vbCr
            MSG送信(lngHandle, strCmd)

            ' Builds the size annotation with inline formatting codes. Example with 幅 = 6, 深さ =
            ' 3.5, index 2 and scale 0.7: "6\H0.7x;\SN9^;\H1.4286x;×3.5\H0.7x;\S+0.2^
            ' 0;\H1.4286x;". Index 1 gives "6×3.5 SH用" and index 0 gives "6×3.5"; the padding
            ' spaces follow.
            str文字 = msng幅.ToString("0.####")
            If cbo幅公差.SelectedIndex = 2 Or cbo幅公差.SelectedIndex = 3 Then
                str文字 = str文字 & "\H" & stu引出線.sng文字サイズ尺度.ToString("0.####") & "x;\S"
                If cbo幅公差.SelectedIndex = 2 Then
                    str文字 = str文字 & "N9"
                Else
                    str文字 = str文字 & "H8"
                End If
                str文字 = str文字 & "^;\H" & sng高さ比.ToString("0.####") & "x;"
            End If
            str文字 = str文字 & "×" & msng深さ.ToString("0.####")
            Select Case cbo幅公差.SelectedIndex
                Case 0 '公差無し
                Case 1 'SH用
                    str文字 = str文字 & " SH用"
                Case Else '公差有り
                    str文字 = str文字 & "\H" & stu引出線.sng文字サイズ尺度.ToString("0.####") & "x;\S+0.2^ 0;\H" & sng高さ比.ToString("0.####") & "x;"
            End Select
            str文字 = str文字 & str空白 & vbCr & vbCr
            MSG送信(lngHandle, str文字)
            '幅寸法
            sng基本210TY = sng基本210TY - stu引出線.sng文字オフセット
            If rdo出力方向_2.Checked Then
                str文字位置 = "TL"
                sng基本210TX = sng基本210TX + stu引出線.sng文字オフセット
            Else
                str文字位置 = "TR"
                sng基本210TX = sng基本210TX - stu引出線.sng文字オフセット
            End If

            ' The insertion point is given twice: once as the first corner and again as the
            ' opposite corner after the justification and height options. \A0; sets the text
            ' alignment code before the label.
            strCmd = "-MTEXT" & vbCr _
            & sng基本210TX.ToString("0.####") & "," _
            & sng基本210TY.ToString("0.####") & vbCr _
            & "J" & vbCr _
            & str文字位置 & vbCr _
            & "H" & vbCr _
            & stu引出線.sng文字サイズ.ToString("0.####") & vbCr _
            & sng基本210TX.ToString("0.####") & "," _
            & sng基本210TY.ToString("0.####") & vbCr _
            & "\A0;"
            Select Case cbo幅公差.SelectedIndex
                Case 0 To 1 'エンドミル
                    str文字 = "エンドミル溝"
                Case Else
                    str文字 = "キー溝"
            End Select
            strCmd = strCmd & str文字 & vbCr & vbCr
            MSG送信(lngHandle, strCmd)

            ' Restores the outline layer and line type scale after the leader output, as the
            ' dimension block does.
            If gstuオプション.bln図形線レイヤー使用 Then
                strCmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
                MSG送信(lngHandle, strCmd)

                strCmd = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
                MSG送信(lngHandle, strCmd)
            End If
        End If

    End Sub

#End Region

End Class
