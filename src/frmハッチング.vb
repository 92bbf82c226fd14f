''' <summary>
''' Edits one set of hatching settings and turns it into a hatch command for a CAD window. The
''' settings are point count, pattern, scale, angle and boundary flag, stored in row 作図番号 = 1 of
''' TM_ハッチング. On load the form fills the combo lists, reads row 1 into the fields and controls, then
''' adjusts the point buttons; row 0 holds defaults that 初期化 reloads. Typed scale and angle reach
''' msng尺度/msng角度 only through テキスト更新, which clamps them. mbln編集中 marks uncommitted edits and
''' mblnイベント停止 mutes the point-count change handler while loading. Both leaving and drawing first
''' write the row back and call 基準点書込.
''' </summary>
Public Class frmハッチング

#Region "宣言部"
    '---フィールド---
    Private Connection As New System.Data.OleDb.OleDbConnection     'DB接続用

    ''' <summary>
    ''' Starts True so SelectedIndexChanged raised while the lists are filled and the row is loaded
    ''' is ignored; データ読込 clears it only after every control is set.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True                      'イベント制御用(True:停止 False:動作)
    ''' <summary>
    ''' Set by every TextChanged, including programmatic text assignments, and cleared at the end of
    ''' テキスト更新 and of frmLoad.
    ''' </summary>
    Private mbln編集中 As Boolean = False              'テキスト更新用
    ''' <summary>
    ''' Name of the text box last clicked, so a click selects all only on entering a different box;
    ''' Leave clears it.
    ''' </summary>
    Private mstrTarget As String                        'テキストの選択位置保管用

    ''' <summary>
    ''' Kept within 0 to 360 by テキスト更新; saved to the table and put into the command as entered, not
    ''' derived from the text box.
    ''' </summary>
    Private msng角度 As Single                          'ブロック回転角度
    ''' <summary>
    ''' Kept within 0.001 to 99.999 by テキスト更新.
    ''' </summary>
    Private msng尺度 As Single                          'ブロック尺度

#End Region

#Region "フォーム"

    ''' <summary>
    ''' Index 0, 1, 2 of cbo使用点数 means 2, 3, 4 points. With 2 points button 3 is hidden and button 2
    ''' takes its place; with 3 or 4 button 2 shares button 1's Top, and button 4 shows only for
    ''' index 2.
    ''' </summary>
    Private Sub 状態変更()
        '選択項目によって変わる状態の変更
        If cbo使用点数.SelectedIndex >= 1 Then
            btn基準点3.Visible = True
            btn基準点2.Top = btn基準点1.Top

        Else
            btn基準点3.Visible = False
            btn基準点2.Top = btn基準点3.Top
        End If

        If cbo使用点数.SelectedIndex = 2 Then
            btn基準点4.Visible = True

        Else
            btn基準点4.Visible = False
        End If

    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        'メインメニュー表示

        '処理中カーソル表示
        Cursor = Cursors.WaitCursor

        'DB書込み
        データ書込()
        '基準点書込
        bas共通処理.基準点書込()
        'メインメニュー表示
        Dim frmメインメニュー As New frmメインメニュー
        ' The settings and reference points are saved before this form closes, so the menu sees
        ' the current values.
        frmメインメニュー.Show()
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームロード時

        Dim hlpヘルプ As New HelpProvider

        'Ｆ１キーヘルプの設定
        hlpヘルプ.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlpヘルプ.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlpヘルプ.SetHelpKeyword(Me, "112000") 'ヘルプキーワード

        '使用点数選択値設定
        With cbo使用点数.Items
            ' Index equals count minus 2; that index, not the text, is what the 使用点数 column stores
            ' and what the command code tests.
            .Add("2")
            .Add("3")
            .Add("4")
        End With

        Dim lng As Long
        'パターン選択値設定
        For lng = 0 To 18
            ' Indices 0 to 18 of gstrハッチング名; the chosen index also selects from gstrハッチング出力 in
            ' btn作図_Click, so the two arrays share this order.
            cboパターン.Items.Add(gstrハッチング名(lng))
        Next

        'DB接続
        Connection.ConnectionString = gstr接続文字列

        'コントロール初期化
        mstrTarget = ""


        'データ読込
        データ読込(False)

        '選択項目によって変わる状態の変更
        状態変更()

        '編集フラグの初期化
        mbln編集中 = False

        'カーソル処理
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Draws a guide shape: a right triangle for 3 points, otherwise a 78 by 47 rectangle, plus
    ''' short diagonals at the corners that correspond to the reference points in use.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'フォーム描画時

        'グラフィックスの作成
        Dim g As Graphics = CreateGraphics()
        Dim p As New Pen(Color.Black, 1)

        Dim sng始点X, sng始点Y, sng終点X, sng終点Y As Single

        ' Triangle with bottom edge (103,190.5)-(181,190.5), right edge up to (181,143.5) and the
        ' diagonal joining the two ends.
        If cbo使用点数.SelectedIndex = 1 Then
            sng始点X = 103
            sng終点X = 181
            sng終点Y = 190.5
            sng始点Y = 143.5
            g.DrawLine(p, sng始点X, sng終点Y, sng終点X, sng終点Y)
            g.DrawLine(p, sng終点X, sng終点Y, sng終点X, sng始点Y)
            g.DrawLine(p, sng始点X, sng終点Y, sng終点X, sng始点Y)
        Else
            sng始点X = 103
            sng始点Y = 143.5
            g.DrawRectangle(p, sng始点X, sng始点Y, 78, 47)
        End If

        ' Lower-left corner line, drawn for every point count, from (96,197.5) to (86,207.5) just
        ' outside the shape corner (103,190.5).
        sng始点X = 96
        sng始点Y = 197.5
        sng終点X = sng始点X - 10
        sng終点Y = sng始点Y + 10
        g.DrawLine(p, sng始点X, sng始点Y, sng終点X, sng終点Y)

        sng始点X = 188
        sng始点Y = 136.5
        sng終点X = sng始点X + 10
        sng終点Y = sng始点Y - 10
        g.DrawLine(p, sng始点X, sng始点Y, sng終点X, sng終点Y)

        ' Lower-right corner line only when 3 or 4 points are used; the upper-left one below only
        ' for 4.
        If cbo使用点数.SelectedIndex >= 1 Then
            sng始点X = 188
            sng始点Y = 197.5
            sng終点X = sng始点X + 10
            sng終点Y = sng始点Y + 10
            g.DrawLine(p, sng始点X, sng始点Y, sng終点X, sng終点Y)
        End If
        If cbo使用点数.SelectedIndex = 2 Then

            sng始点X = 96
            sng始点Y = 136.5
            sng終点X = sng始点X - 10
            sng終点Y = sng始点Y - 10
            g.DrawLine(p, sng始点X, sng始点Y, sng終点X, sng終点Y)
        End If

        ' Horizontal stub at mid-height of the right edge: 143.5 + 47 / 2 = 167.
        sng始点X = 188
        sng終点X = sng始点X + 10
        sng始点Y = 167
        g.DrawLine(p, sng始点X, sng始点Y, sng終点X, sng始点Y)

        '変数開放
        p.Dispose()
        g.Dispose()
    End Sub

#End Region

#Region "データベース操作関連"

    ''' <summary>
    ''' bln初期化 True reads the defaults row 作図番号 = 0, False the working row 1. Any failure, including
    ''' an empty result making dv.Item(0) throw, shows the message and End stops the whole
    ''' application.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        'データ読込

        Dim lng番号 As Long
        'dataset生成
        Dim ds As New Data.DataSet()
        'dataAdapter生成
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        'dataview生成
        Dim dv As New DataView

        'テキストイベント停止中(初期化イベント)
        mblnイベント停止 = True

        'レコードの読込 
        Try
            '接続
            If bln初期化 Then
                lng番号 = 0

            Else
                lng番号 = 1
            End If

            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ハッチング WHERE 作図番号 = " & lng番号, Connection)

            'データセットの作成
            da.Fill(ds, "TM_ハッチング")

            Dim drv As DataRowView

            dv.Table = ds.Tables("TM_ハッチング")

            drv = dv.Item(0)

            '文字列宣言変数に読み込んだデータベースの値を格納
            msng角度 = drv.Item("角度")
            msng尺度 = drv.Item("尺度")
            ' Setting SelectedIndex raises 変更, which does nothing here because mblnイベント停止 is still
            ' True; callers run 状態変更 afterwards. A stored value outside the item range throws and
            ' ends the program.
            cbo使用点数.SelectedIndex = drv.Item("使用点数")
            cboパターン.SelectedIndex = drv.Item("パターン")
            ' Up to four decimals, no trailing zeros: 30 gives "30", 1.25 gives "1.25".
            txt角度.Text = msng角度.ToString("0.####")
            txt尺度.Text = msng尺度.ToString("0.####")
            chk枠線使用.Checked = drv.Item("枠線使用")

            'テキストイベント開始
            mblnイベント停止 = False

        Catch E As Exception
            Result = MsgBox(E.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Always reloads and updates row 1, so the defaults row 0 is never changed; values loaded from
    ''' row 0 by 初期化 reach the table only through here.
    ''' </summary>
    Private Sub データ書込()
        'データ書込

        'dataset生成
        Dim ds As New Data.DataSet()
        'dataAdapter生成
        Dim da As New Data.OleDb.OleDbDataAdapter
        'dataview生成
        Dim dv As New DataView
        'CommandBuilder生成
        Dim cb As New Data.OleDb.OleDbCommandBuilder

        'レコードの読込 
        Try
            '接続
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ハッチング WHERE 作図番号 = 1;", Connection)

            'データセットの作成
            da.Fill(ds, "TM_ハッチング")
            Dim drv As DataRowView

            dv.Table = ds.Tables("TM_ハッチング")

            drv = dv.Item(0)

            drv.Item("使用点数") = cbo使用点数.SelectedIndex
            drv.Item("パターン") = cboパターン.SelectedIndex
            drv.Item("角度") = msng角度
            drv.Item("尺度") = msng尺度
            drv.Item("枠線使用") = chk枠線使用.Checked

            ' Attaching the adapter lets the command builder generate the UPDATE that da.Update
            ' uses; this needs a key column in the selected table.
            cb.DataAdapter = da

            da.Update(ds, "TM_ハッチング")

        Catch E As Exception
            Result = MsgBox(E.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
#End Region

#Region "コントロールイベント"

    ''' <summary>
    ''' Enter on a text box first commits the text and selects it all; a second Enter, with the
    ''' whole text selected, moves focus. Example: "400" in txt角度 becomes "360" and is selected; the
    ''' next Enter goes to txt尺度. e.Handled stops the default Enter handling.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboパターン.KeyPress, cbo使用点数.KeyPress, txt角度.KeyPress, _
                                                                                                                txt尺度.KeyPress, chk枠線使用.KeyPress
        'コントロールのキー入力時
        Dim key As Int16

        key = Asc(e.KeyChar)
        If key = Keys.Enter Then
            If TypeOf sender Is TextBox Then
                With CType(sender, TextBox)
                    'テキスト処理
                    'テキスト更新
                    テキスト更新(sender)

                    If .SelectionLength <> Len(.Text) Then
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    Else
                        'テキスト内容全選択後の処理
                        タブ管理(sender)
                    End If
                End With
            Else
                'その他とコンボボックス類処理
                タブ管理(sender)
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt尺度.Enter, txt角度.Enter
        'テキストエンター時

        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub


    ''' <summary>
    ''' Only the first click into a box selects all, so later clicks can place the caret.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt尺度.MouseDown, txt角度.MouseDown
        'テキストマウスダウン時
        With CType(sender, TextBox)
            'テキストが切り替わっているか確認
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With

    End Sub

    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt尺度.Leave, txt角度.Leave
        'テキストリーブ時
        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt尺度.TextChanged, txt角度.TextChanged
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Commits text when focus leaves without Enter; e.Cancel is never set.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt尺度.Validating, txt角度.Validating
        'テキストバリデーション

        'テキスト更新
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Returns at once if nothing was typed since the last commit. Non-numeric text keeps the old
    ''' value and restores its text. Angle: "-5" gives 0, "370" gives 360. Any box not named txt角度
    ''' is scale: "150" gives 99.999, "0" gives 0.001.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As System.Object)
        'テキスト更新

        Dim strTextName As String

        With CType(sender, TextBox)
            '編集されていなかったら復帰
            If mbln編集中 = False Then Exit Sub
            strTextName = .Name
            Select Case strTextName
                Case "txt角度"
                    '入力値異常
                    If IsNumeric(.Text) Then
                        If CDbl(.Text) > 360 Then
                            msng角度 = 360
                        ElseIf CDbl(.Text) < 0 Then
                            msng角度 = 0
                        Else
                            msng角度 = .Text
                        End If
                    End If

                    ' Rewriting the text raises TextChanged again, which is why the flag is
                    ' cleared only at the end.
                    .Text = msng角度.ToString("0.####")
                Case Else
                    '入力値異常
                    If IsNumeric(.Text) Then
                        If CDbl(.Text) > 99.999F Then
                            msng尺度 = 99.999
                        ElseIf CDbl(.Text) < 0.001F Then
                            msng尺度 = 0.001
                        Else
                            msng尺度 = .Text
                        End If
                    End If
                    .Text = msng尺度.ToString("0.####")
            End Select
            mbln編集中 = False
        End With
    End Sub

    ''' <summary>
    ''' Focus cycles point count, pattern, angle, scale, boundary check box, then back to point
    ''' count.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As System.Object)
        'フォーカス移動管理

        If sender Is cbo使用点数 Then
            'コンボボックス処理
            cboパターン.Focus()
        ElseIf sender Is cboパターン Then
            txt角度.Focus()
        ElseIf sender Is txt角度 Then
            txt尺度.Focus()
        ElseIf sender Is txt尺度 Then
            chk枠線使用.Focus()
        ElseIf sender Is chk枠線使用 Then
            cbo使用点数.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Invalidate makes frmPaint redraw the guide shape for the new point count.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo使用点数.SelectedIndexChanged
        'コンボボックスセレクトインデックスチェンジ時

        If mblnイベント停止 = False Then
            Me.Invalidate()
            '選択項目によって変わる状態の変更
            状態変更()
        End If
    End Sub

#End Region

#Region "ボタンイベント"

    ''' <summary>
    ''' Reloads the defaults into the controls and fields only; nothing is written until leaving or
    ''' drawing.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        '初期化ボタンクリック時

        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then Exit Sub

        'データ読込
        データ読込(True)

        '選択項目によって変わる状態の変更
        状態変更()

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Saves the settings, then builds the command with fields separated by vbCr and sends it to
    ''' the window that 命令準備 returns; a result of 0 stops here after saving. With gbln2007以降 set it
    ''' uses "-HATCH" with the "P" and "W" options and ends with "C" and three vbCr; otherwise it
    ''' uses "_HATCH" with an empty entry before the boundary flag and ends with two.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        '作図ボタンクリック時

        Dim strコマンド As String
        Dim strハッチ枠線使用 As String
        Dim lng接続先 As Long

        'DB書込み
        データ書込()
        '基準点書込
        bas共通処理.基準点書込()

        If chk枠線使用.Checked = False Then
            strハッチ枠線使用 = "N"

        Else
            strハッチ枠線使用 = "Y"

        End If
        '命令の準備
        lng接続先 = 命令準備()

        If lng接続先 = 0 Then Exit Sub

        If gbln2007以降 Then
            strコマンド = "-HATCH" & vbCr & _
            "P" & vbCr & _
            gstrハッチング出力(cboパターン.SelectedIndex) & vbCr & _
            msng尺度.ToString("0.####") & vbCr & _
            msng角度.ToString("0.####") & vbCr & _
            "W" & vbCr & _
            strハッチ枠線使用 & vbCr & _
            gsng基準点1X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
            '使用点数による処理(3点目・4点目)
            If cbo使用点数.SelectedIndex >= 1 Then

                strコマンド = strコマンド & _
                gsng基準点2X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr & _
                gsng基準点3X.ToString("0.####") & "," & gsng基準点3Y.ToString("0.####") & vbCr
                If cbo使用点数.SelectedIndex = 2 Then

                    strコマンド = strコマンド & _
                    gsng基準点4X.ToString("0.####") & "," & gsng基準点4Y.ToString("0.####") & vbCr
                End If
            Else

                ' Two points are opposite corners of an axis-aligned rectangle: P1 (0,0) and P2
                ' (10,5) give 0,0 then 10,0, 10,5, 0,5, closed by "C".
                strコマンド = strコマンド & _
                gsng基準点2X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & _
                gsng基準点2X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr

            End If
            strコマンド = strコマンド & _
                    "C" & vbCr & vbCr & vbCr
        Else


            strコマンド = "_HATCH" & vbCr & _
            gstrハッチング出力(cboパターン.SelectedIndex) & vbCr & _
            msng尺度.ToString("0.####") & vbCr & _
             msng角度.ToString("0.####") & vbCr & vbCr & _
             strハッチ枠線使用 & vbCr & _
             gsng基準点1X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr
            '使用点数による処理(3点目・4点目)
            If cbo使用点数.SelectedIndex >= 1 Then

                strコマンド = strコマンド & _
                gsng基準点2X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr & _
                gsng基準点3X.ToString("0.####") & "," & gsng基準点3Y.ToString("0.####") & vbCr
                If cbo使用点数.SelectedIndex = 2 Then

                    strコマンド = strコマンド & _
                    gsng基準点4X.ToString("0.####") & "," & gsng基準点4Y.ToString("0.####") & vbCr
                End If
            Else

                strコマンド = strコマンド & _
                gsng基準点2X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & _
                gsng基準点2X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr

            End If
            strコマンド = strコマンド & _
            "C" & vbCr & vbCr

        End If

        'CADへの命令送信
        MSG送信(lng接続先, strコマンド)
    End Sub

    ''' <summary>
    ''' The form stays disabled while 基準点指定 runs; any sender other than buttons 1 to 3 is treated as
    ''' point 4.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点4.Click, btn基準点3.Click, btn基準点2.Click, btn基準点1.Click
        '基準点ボタンクリック時

        Me.Enabled = False
        If sender Is btn基準点1 Then
            基準点指定(Me, 1)
        ElseIf sender Is btn基準点2 Then
            基準点指定(Me, 2)
        ElseIf sender Is btn基準点3 Then
            基準点指定(Me, 3)
        Else
            基準点指定(Me, 4)
        End If
        Me.Enabled = True
    End Sub

#End Region

End Class
