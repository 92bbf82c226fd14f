' Edits the box's diameter and length dimension text, and the shared dimension style, all stored
' in the single TM_ボックス row whose 作図番号 is 1. Load reads that row into three structures and shows
' the two dimensions as text through 寸法文. The dimension buttons copy a structure into a global
' (gstu寸法渡し or gstu寸法), open a modal dialog, then copy the global back, so the dialogs and this
' form share data only through those globals. The return button writes the structures back to the
' same row, calls 基準点書込, and opens frmボックス before closing this form.
Imports System.Data.OleDb

Public Class frmボックス寸法
    Private Connection As New OleDbConnection
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False

    '選択されたコントロール
    Private mstrTarget As String

    'データ構造
    Dim mstu径寸法 As 寸法渡し
    Dim mstu長さ寸法 As 寸法渡し
    ''' <summary>
    ''' Holds the style settings (text size, arrows, offsets) shared by both dimensions, edited
    ''' through frm寸法設定.
    ''' </summary>
    Dim mstu寸法 As 寸法

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' The cursor is not reset here because this form closes at the end of the handler.
        Me.Cursor = Cursors.WaitCursor
        'データ書込み
        データ書込()
        '基準点書込み(X座標,Y座標)
        基準点書込()

        ' The next form is shown before Close, so the application always has an open window.
        Dim newFrm As frmボックス = New 作図ツール.frmボックス
        newFrm.Show()
        Me.Close()

    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '######################################################################
        ' 処理概要 : 初期設定を行う
        '######################################################################

        ' ------------------------------------------------------------------------------------------
        ' ヘルプファイル設定
        ' ------------------------------------------------------------------------------------------
        Dim HelpProvider1 As New HelpProvider
        HelpProvider1.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider1.SetHelpKeyword(Me, "101010")

        ' The connection string must be set before データ読込, which opens a query on Connection.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""

        データ読込()

        '値の表示
        txt寸法_径.Text = bas共通処理.寸法文(mstu径寸法)
        txt寸法_長さ.Text = bas共通処理.寸法文(mstu長さ寸法)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub データ読込()
        '######################################################################
        ' 処理概要 : データベース、テーブルからデータを読み込む
        '######################################################################

        'データセットの生成
        Dim ds As New DataSet
        'データアダプタの生成
        Dim da As New OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView

        Try
            da = New OleDbDataAdapter("SELECT * FROM TM_ボックス WHERE 作図番号 = 1;", Connection)
            da.Fill(ds, "TM_ボックス")
            dv.Table = ds.Tables("TM_ボックス")
            drv = dv(0)

            '配管作成時の寸法は入力不可とする
            If drv("一括寸法") > 0 Then
                Me.btn寸法.Enabled = False
            End If

            ' 名称 is a fixed label for the dialogs, and no column is read for it. 径 and 長さ are
            ' loaded into sng距離, but データ書込 never writes them back.
            mstu径寸法.str名称 = "径寸法"

            mstu径寸法.sng距離 = drv("径")
            ' Null text columns become empty strings here. データ書込 turns empty strings back into
            ' DBNull, so a null column stays null after a save.
            mstu径寸法.str前文字 = IIf(IsDBNull(drv("径寸法_前文字")), "", drv("径寸法_前文字"))
            mstu径寸法.str中文字 = IIf(IsDBNull(drv("径寸法_中文字")), "", drv("径寸法_中文字"))
            mstu径寸法.str後文字 = IIf(IsDBNull(drv("径寸法_後文字")), "", drv("径寸法_後文字"))
            mstu径寸法.bln公差入力 = drv("径寸法_公差入力")
            ' The diameter's classification is fixed to the shaft constant rather than read from
            ' the row, and it is not saved.
            mstu径寸法.byt規格_分類 = gcon規格_分類_軸
            mstu径寸法.byt規格_頭 = drv("径寸法_規格_頭")
            mstu径寸法.byt規格_数値 = drv("径寸法_規格_数値")
            mstu径寸法.byt公差 = drv("径寸法_公差")
            mstu径寸法.sng上数値 = drv("径寸法_上数値")
            mstu径寸法.sng下数値 = drv("径寸法_下数値")

            mstu長さ寸法.str名称 = "長さ寸法"

            mstu長さ寸法.sng距離 = drv("長さ")
            mstu長さ寸法.str前文字 = IIf(IsDBNull(drv("長さ寸法_前文字")), "", drv("長さ寸法_前文字"))
            mstu長さ寸法.str中文字 = IIf(IsDBNull(drv("長さ寸法_中文字")), "", drv("長さ寸法_中文字"))
            mstu長さ寸法.str後文字 = IIf(IsDBNull(drv("長さ寸法_後文字")), "", drv("長さ寸法_後文字"))
            '長さは、公差入力不可
            mstu長さ寸法.bln公差入力 = False
            mstu長さ寸法.byt規格_分類 = gcon規格_分類_無し
            mstu長さ寸法.byt公差 = drv("長さ寸法_公差")
            mstu長さ寸法.sng上数値 = drv("長さ寸法_上数値")
            mstu長さ寸法.sng下数値 = drv("長さ寸法_下数値")

            ' *********************************************************************
            ' * ボックス寸法設定
            ' *********************************************************************
            mstu寸法.str名称 = "ボックス寸法設定"
            mstu寸法.bln公差有り = True
            mstu寸法.sng文字サイズ = drv("寸法_文字サイズ")
            mstu寸法.sng文字サイズ尺度 = drv("寸法_文字サイズ尺度")
            mstu寸法.sng文字オフセット = drv("寸法_文字オフセット")
            mstu寸法.byt矢印種類 = drv("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = drv("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = drv("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = drv("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = drv("寸法_延長線長さ")

        Catch ue As Exception
            ' Any read error, including an empty table where dv(0) fails, shows the message and
            ' then End stops the whole application.
            Result = MsgBox(ue.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

    Private Sub データ書込()

        '######################################################################
        ' 処理概要 : データベース、テーブルへデータを書き込む
        '######################################################################

        'データセットの生成
        Dim ds As New DataSet
        'データアダプタの生成
        Dim da As New OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim myCmdBuilder As OleDbCommandBuilder = New OleDbCommandBuilder()

        Try
            ' The row is read again from the table rather than reusing data from load, and every
            ' edited field is copied onto it.
            da = New OleDbDataAdapter("SELECT * FROM TM_ボックス WHERE 作図番号 = 1;", Connection)
            da.Fill(ds, "TM_ボックス")
            dv.Table = ds.Tables("TM_ボックス")
            drv = dv(0)

            drv("径寸法_前文字") = IIf(mstu径寸法.str前文字 = "", DBNull.Value, mstu径寸法.str前文字)
            drv("径寸法_中文字") = IIf(mstu径寸法.str中文字 = "", DBNull.Value, mstu径寸法.str中文字)
            drv("径寸法_後文字") = IIf(mstu径寸法.str後文字 = "", DBNull.Value, mstu径寸法.str後文字)

            drv("径寸法_公差入力") = mstu径寸法.bln公差入力
            drv("径寸法_規格_頭") = mstu径寸法.byt規格_頭
            drv("径寸法_規格_数値") = mstu径寸法.byt規格_数値
            drv("径寸法_公差") = mstu径寸法.byt公差
            drv("径寸法_上数値") = mstu径寸法.sng上数値
            drv("径寸法_下数値") = mstu径寸法.sng下数値

            drv("長さ寸法_前文字") = IIf(mstu長さ寸法.str前文字 = "", DBNull.Value, mstu長さ寸法.str前文字)
            drv("長さ寸法_中文字") = IIf(mstu長さ寸法.str中文字 = "", DBNull.Value, mstu長さ寸法.str中文字)
            drv("長さ寸法_後文字") = IIf(mstu長さ寸法.str後文字 = "", DBNull.Value, mstu長さ寸法.str後文字)

            drv("長さ寸法_公差") = mstu長さ寸法.byt公差
            drv("長さ寸法_上数値") = mstu長さ寸法.sng上数値
            drv("長さ寸法_下数値") = mstu長さ寸法.sng下数値

            drv("寸法_文字サイズ") = mstu寸法.sng文字サイズ
            drv("寸法_文字サイズ尺度") = mstu寸法.sng文字サイズ尺度
            drv("寸法_文字オフセット") = mstu寸法.sng文字オフセット
            drv("寸法_矢印種類") = mstu寸法.byt矢印種類
            drv("寸法_矢印サイズ") = mstu寸法.sng矢印サイズ
            drv("寸法_寸法線延長長さ") = mstu寸法.sng寸法線延長長さ
            drv("寸法_起点オフセット") = mstu寸法.sng起点オフセット
            drv("寸法_延長線長さ") = mstu寸法.sng延長線長さ

            ' Attaching the command builder lets da.Update generate an UPDATE from the SELECT, so
            ' only the edited columns of that one row change.
            myCmdBuilder.DataAdapter = da

            da.Update(ds, "TM_ボックス")

        Catch ue As Exception
            Result = MsgBox(ue.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

    ''' <summary>
    ''' On the first Enter, the box's whole text is selected. Once the whole text is selected, Enter
    ''' moves to the other box. For example, with "25" and the caret at the end, SelectionLength 0
    ''' differs from 2, so the text is selected. A second Enter finds 2 equal to 2 and calls タブ管理.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txt寸法_長さ.KeyPress, txt寸法_径.KeyPress
        '######################################################################
        ' 処理概要 : コントロールのキー入力処理
        '######################################################################
        Dim nKeyAscii As Short

        nKeyAscii = Asc(e.KeyChar)

        Select Case nKeyAscii

            Case 13
                If TypeOf sender Is TextBox Then
                    With CType(sender, TextBox)
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            タブ管理(sender)
                        End If
                    End With
                Else
                    タブ管理(sender)
                End If
                ' Marking the key handled stops the TextBox from also processing the Enter
                ' character.
                e.Handled = True

        End Select

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt寸法_長さ.Enter, txt寸法_径.Enter
        Dim txt As TextBox

        txt = CType(sender, TextBox)
        txt.SelectAll()

    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles txt寸法_長さ.MouseDown, txt寸法_径.MouseDown
        Dim txt As TextBox
        txt = sender

        ' The text is selected only when the click lands in a different box than last time, so
        ' later clicks can still place the caret.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt寸法_長さ.Leave, txt寸法_径.Leave
        Dim txt As TextBox
        txt = sender

        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub

    ''' <summary>
    ''' Toggles focus between the two dimension boxes. Any other sender leaves focus unchanged.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is txt寸法_径 Then
            txt寸法_長さ.Focus()
        ElseIf sender Is txt寸法_長さ Then
            txt寸法_径.Focus()
        End If

    End Sub

    Private Sub cmd寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btn寸法_径.Click, btn寸法_長さ.Click

        Dim cmd As Button
        Dim str寸法ビット As String
        Dim frm As frm寸法ミニ

        cmd = sender
        ' The dimension is chosen by the button's Name. Any button other than btn寸法_径 is treated
        ' as the length.
        str寸法ビット = cmd.Name

        Select Case str寸法ビット
            Case "btn寸法_径"
                gstu寸法渡し = mstu径寸法
            Case Else
                gstu寸法渡し = mstu長さ寸法
        End Select

        frm = New frm寸法ミニ
        ' frm寸法ミニ works on gstu寸法渡し, so it must be loaded before ShowDialog and read after it.
        frm.ShowDialog()
        frm.Dispose()

        ' The global is copied back and the text redrawn whatever the dialog's result, because no
        ' DialogResult is checked.
        Select Case str寸法ビット
            Case "btn寸法_径"
                mstu径寸法 = gstu寸法渡し
                txt寸法_径.Text = 寸法文(gstu寸法渡し)
            Case Else
                mstu長さ寸法 = gstu寸法渡し
                txt寸法_長さ.Text = 寸法文(gstu寸法渡し)
        End Select

    End Sub

    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn寸法.Click

        ' Same hand-off as the dimension buttons: frm寸法設定 edits gstu寸法, and the result is copied
        ' back after the modal dialog closes.
        gstu寸法 = mstu寸法

        'フォームオープン
        Dim frm As New frm寸法設定
        '選択した寸法設定を図面へ反映
        frm.ShowDialog()
        frm.Dispose()

        'データ受取り
        mstu寸法 = gstu寸法

    End Sub

End Class
