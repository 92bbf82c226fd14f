' Edits the balloon drawing settings stored in table TM_バルーン and starts a balloon drawing from
' them. The row with 作図番号 1 holds the working values and is loaded when the form opens; the row
' with 作図番号 0 holds the defaults and is loaded only on reset. Text box input is clamped into the
' msng fields, and those fields (not the raw text) are written back to row 1 when the user returns
' or draws. The combo boxes decide which inputs are enabled and which reference-point button
' shows. The paint handler draws a schematic whose second-point line and line colour follow the
' point-count selection.
Option Strict On

Imports System.Data.OleDb

Public Class frmバルーン

    ''' <summary>
    ''' Never opened here: OleDbDataAdapter.Fill and Update open a closed connection themselves and
    ''' close it again afterwards.
    ''' </summary>
    Private Connection As New OleDbConnection    'DBへの接続用

    ''' <summary>
    ''' Starts True so that SelectedIndexChanged events raised while データ読込 fills the combos do not
    ''' run 状態変更 before every control has its value.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged; テキスト更新 does nothing while it is False, so a box is only reparsed and
    ''' clamped after its text has actually changed.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that has already been clicked since focus entered it; cleared on Leave
    ''' so the next entry selects all again.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' These five fields hold the last accepted (clamped) values; データ書込 saves them and btn作図 draws
    ''' with them, so a text box's raw text never reaches the database.
    ''' </summary>
    Private msng文字サイズ As Single
    Private msngバルーン半径 As Single
    Private msng矢印サイズ As Single
    Private msng横距離 As Single
    Private msng縦距離 As Single

    '-----------------------------------------------------------------------
    '機能：状態変更
    '引数：なし
    '戻値：処理なし
    '-----------------------------------------------------------------------
    Private Sub 状態変更()
        Dim blnFlag As Boolean

        ' Index 0 is "指定無し": only then are the individual style inputs editable; any other index
        ' means the preset supplies text size, shape, radius and arrow.
        If cbo一括寸法.SelectedIndex = 0 Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl文字サイズ.Enabled = blnFlag
        txt文字サイズ.Enabled = blnFlag
        lblバルーン形状.Enabled = blnFlag
        cboバルーン形状.Enabled = blnFlag
        lblバルーン半径.Enabled = blnFlag
        txtバルーン半径.Enabled = blnFlag
        lbl矢印種類.Enabled = blnFlag
        cbo矢印種類.Enabled = blnFlag
        lbl矢印サイズ.Enabled = blnFlag
        txt矢印サイズ.Enabled = blnFlag

        ' Index 0 is the one-point mode: the end point comes from the two distances, so they are
        ' enabled and the second-point button is hidden; in two-point mode the distances are
        ' disabled and the button shows.
        If cbo使用点数.SelectedIndex = 0 Then
            blnFlag = True
        Else
            blnFlag = False
        End If
        lbl横距離.Enabled = blnFlag
        txt横距離.Enabled = blnFlag
        lbl縦距離.Enabled = blnFlag
        txt縦距離.Enabled = blnFlag
        btn基準点2.Visible = CBool(IIf(blnFlag, False, True))
    End Sub

    '-----------------------------------------------------------------------
    '機能：戻るボタンが押された時の処理
    '引数：sender  ,e    :ボタンクリック
    '戻値：Clickイベント
    '-----------------------------------------------------------------------
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        '------------------
        '他のフォームを表示
        '------------------
        Dim myForm As frm寸法関連

        ' Both writes finish before the next form is shown, so it reads the saved row.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        基準点書込()

        myForm = New frm寸法関連
        myForm.Show()
        Me.Close()
    End Sub

    '-----------------------------------------------------------------------
    '機能：フォームロード時の処理
    '引数：sender  ,e    :ボタンクリック
    '戻値：Loadイベント
    '-----------------------------------------------------------------------
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ドキュメント
        Dim myHp As New HelpProvider
        ' The help file is looked up next to the executable; the topic ID is passed as given.
        myHp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        myHp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        myHp.SetHelpKeyword(Me, "104050")

        Dim intCnt As Byte

        'コンボボックス(一括寸法)
        cbo一括寸法.Items.Add("指定無し")
        ' Combo index n (n ≥ 1) maps to gstu一括寸法(n - 1) because index 0 is taken by "指定無し"; btn作図
        ' relies on this offset.
        For intCnt = CByte(0) To CByte(gbyt一括寸法数 - 1)
            cbo一括寸法.Items.Add(gstu一括寸法(intCnt).str名称)
        Next intCnt

        'コンボボックス(使用点数)
        cbo使用点数.Items.Add("1")
        ' Index 0 is one point and index 1 is two points; the stored 使用点数 is this index.
        cbo使用点数.Items.Add("2")

        'コンボボックス(バルーン形状)
        With cboバルーン形状.Items
            ' The stored バルーン形状 column is the index into these three entries.
            .Add("丸")
            .Add("三角")
            .Add("四角")
        End With

        'コンボボックス(矢印種類)
        For intCnt = CByte(0) To CByte(19)
            ' Twenty arrow names; the stored 矢印種類 is the index into this list.
            cbo矢印種類.Items.Add(gstr矢印名(intCnt))
        Next intCnt

        '------------------
        'ＤＢ接続（ 開始 ）
        '------------------

        Connection.ConnectionString = gstr接続文字列

        '---------------
        'データ表示処理
        '---------------

        mstrTarget = ""     'テキスト用変数初期化
        データ読込(False)   'データの読込

        状態変更()

        ' Filling the text boxes in データ読込 raised TextChanged, so the flag is cleared here to stop
        ' the first Validating from reparsing values that were just loaded.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    '-----------------------------------------------------------------------
    '機能： データ読込
    '引数： データ初期化が必要かどうか
    '戻値： なし
    '-----------------------------------------------------------------------
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim myDataSet As New DataSet                                   'データセットオブジェクト
        Dim myAdapter As New OleDbDataAdapter                          'データアダプタオブジェクト
        Dim myView As New DataView                                     'データビューオブジェクト
        Dim lngNo As Long
        Dim myData As DataRowView

        ' Suspends the SelectedIndexChanged handler; it is re-enabled only after every control is
        ' filled, so callers must run 状態変更 themselves afterwards.
        mblnイベント停止 = True

        '-------------
        '例外処理 開始
        '-------------
        Try

            ' Reset reads the default row (作図番号 0); a normal load reads the working row (作図番号 1).
            If bln初期化 = True Then
                lngNo = 0
            Else
                lngNo = 1
            End If

            '---------------------------------
            'データベースから項目を取得（開始）
            '---------------------------------

            '項目の取得(データセットに格納)
            myAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_バルーン WHERE 作図番号 = " & lngNo, Connection)
            ' Fill opens and closes the connection around the query.
            myAdapter.Fill(myDataSet, "TM_バルーン")

            'ビューにデータセットの項目表を格納
            myView.Table = myDataSet.Tables("TM_バルーン")

            '-------------------------------
            'データベースから項目を取得（終了）
            '-------------------------------

            myData = myView(0)

            ' Only the first matching row is used; if the query returns no row, myView(0) throws
            ' and the catch below ends the program.
            msng文字サイズ = CSng(myData("文字サイズ"))
            msngバルーン半径 = CSng(myData("バルーン半径"))
            msng矢印サイズ = CSng(myData("矢印サイズ"))
            msng横距離 = CSng(myData("横距離"))
            msng縦距離 = CSng(myData("縦距離"))

            ' These integers go straight into SelectedIndex, so a stored value outside the combo's
            ' item range throws and ends the program.
            cbo一括寸法.SelectedIndex = CInt(myData("一括寸法"))
            cbo使用点数.SelectedIndex = CInt(myData("使用点数"))

            ' "0.####" drops trailing zeros and keeps at most four decimals, e.g. 2.5 shows as
            ' "2.5" and 3 as "3".
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            ' A null 内容 shows as an empty box; データ書込 turns an empty box back into DBNull, so the
            ' two stay symmetric.
            txt内容.Text = CStr(IIf(IsDBNull(myData("内容")), "", myData("内容")))
            cboバルーン形状.SelectedIndex = CInt(myData("バルーン形状"))
            txtバルーン半径.Text = msngバルーン半径.ToString("0.####")
            cbo矢印種類.SelectedIndex = CInt(myData("矢印種類"))
            txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")
            txt横距離.Text = msng横距離.ToString("0.####")
            txt縦距離.Text = msng縦距離.ToString("0.####")

            ' Reached only when every assignment succeeded.
            mblnイベント停止 = False

            '-------------
            '例外処理 終了
            '-------------
        Catch ex As Exception
            ' After the message, End stops the whole application rather than leaving the form with
            ' partial data.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------
    '機能：　データ書込
    '引数：　なし
    '戻値：　なし
    '-----------------------------------------------------------------------
    Private Sub データ書込()
        ' Each write re-reads row 1, changes it in memory and sends it back, so row 0 is never
        ' modified by this form.
        Dim myAdapter As New OleDbDataAdapter                            'データアダプターオブジェクト
        Dim myCommand As New OleDbCommandBuilder                         'データコマンドオブジェクト
        Dim myDataSet As New DataSet                                     'データセットオブジェクト
        Dim myView As New DataView                                       'データビューオブジェクト
        Dim myData As DataRowView

        '------------------------------
        '例外処理（エラー処理）の開始
        '------------------------------
        Try
            '----------------
            'データ更新の開始
            '----------------

            '項目の更新(テーブルのデータセット格納)
            myAdapter = New OleDbDataAdapter("SELECT * FROM TM_バルーン WHERE 作図番号 = 1;", Connection)
            myAdapter.Fill(myDataSet, "TM_バルーン")
            myView.Table = myDataSet.Tables("TM_バルーン")

            ' All columns of the working row are overwritten, including those of disabled
            ' controls, which keep their last values.
            myData = myView.Item(0)
            myData("一括寸法") = cbo一括寸法.SelectedIndex
            myData("使用点数") = cbo使用点数.SelectedIndex
            myData("文字サイズ") = msng文字サイズ
            ' An empty box is saved as DBNull rather than an empty string.
            myData("内容") = IIf(txt内容.Text = "", System.DBNull.Value, txt内容.Text)
            myData("バルーン形状") = cboバルーン形状.SelectedIndex
            myData("バルーン半径") = msngバルーン半径
            myData("矢印種類") = cbo矢印種類.SelectedIndex
            myData("矢印サイズ") = msng矢印サイズ
            myData("横距離") = msng横距離
            myData("縦距離") = msng縦距離

            ' Attaching the command builder lets the adapter derive the UPDATE statement from the
            ' SELECT; without it Update would have no command for the modified row.
            myCommand.DataAdapter = myAdapter

            myAdapter.Update(myDataSet, "TM_バルーン")

            '----------------
            'データ更新の終了
            '----------------

            '------------------------------
            '例外処理（エラー処理）の終了
            '------------------------------
        Catch ex As Exception
            ' As in データ読込, a failure ends the application after the message.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    '-----------------------------------------------------------------------
    '機能：Enterキーが押された時の処理
    '引数：sender  ,e    :キー入力
    '戻値：なし
    '-----------------------------------------------------------------------
    Private Sub コントロール_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt文字サイズ.KeyPress, txt縦距離.KeyPress, txt内容.KeyPress, txtバルーン半径.KeyPress, txt矢印サイズ.KeyPress, txt横距離.KeyPress, cbo一括寸法.KeyPress, cbo使用点数.KeyPress, cboバルーン形状.KeyPress, cbo矢印種類.KeyPress
        ' The first Enter in a text box applies the value and selects the whole text; a second
        ' Enter, with everything already selected, moves on. Combo boxes move on at once.
        If (CShort(Asc(e.KeyChar))) = System.Windows.Forms.Keys.Enter Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                Dim txt As System.Windows.Forms.TextBox
                txt = CType(sender, System.Windows.Forms.TextBox)
                テキスト更新(sender)
                ' Example: after typing "12" the selection length is 0, not 2, so the text is
                ' selected; on the next Enter both are 2 and focus moves. An empty box has 0 = 0
                ' and moves immediately.
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If

            ' Marks the key handled so the Enter character is not passed on to the control.
            e.Handled = True
        End If
    End Sub

    '-----------------------------------------------------------------------
    '機能：テキストボックスに入った時に全選択する
    '引数：txtボックスのenter
    '戻値：なし
    '-----------------------------------------------------------------------
    Private Sub テキスト_Enter(sender As Object, e As System.EventArgs) Handles txt文字サイズ.Enter, txt縦距離.Enter, txt内容.Enter, txtバルーン半径.Enter, txt矢印サイズ.Enter, txt横距離.Enter
        Dim txt As System.Windows.Forms.TextBox
        txt = CType(sender, System.Windows.Forms.TextBox)
        ' Entering by keyboard selects the whole value so typing replaces it.
        txt.SelectAll()
    End Sub

    '-----------------------------------------------------------------------
    '機能：テキストボックスでmouseの行く先
    '引数：なし
    '戻値：なし
    '-----------------------------------------------------------------------
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt文字サイズ.MouseDown, txt縦距離.MouseDown, txt内容.MouseDown, txtバルーン半径.MouseDown, txt矢印サイズ.MouseDown, txt横距離.MouseDown

        Dim txt As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

        ' Only the first click after entering selects all; later clicks in the same box keep
        ' normal caret placement.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    '-----------------------------------------------------------------------
    '機能：テキストボックスでmouseの行く先
    '引数：なし
    '戻値：なし
    '-----------------------------------------------------------------------
    Private Sub テキスト_Leave(sender As Object, e As System.EventArgs) Handles txt文字サイズ.Leave, txt縦距離.Leave, txt内容.Leave, txtバルーン半径.Leave, txt矢印サイズ.Leave, txt横距離.Leave
        Dim txt As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub

    Private Sub テキスト_TextChanged(sender As Object, e As System.EventArgs) Handles txt文字サイズ.TextChanged, txt縦距離.TextChanged, txt内容.TextChanged, txtバルーン半径.TextChanged, txt矢印サイズ.TextChanged, txt横距離.TextChanged
        ' Also fires when code sets Text, including the clamped text written back by テキスト更新.
        mbln編集中 = True
    End Sub

    '-----------------------------------------------------------------------
    '機能：テキストボックスの更新処理
    '引数：txtbox
    '戻値 なし
    '-----------------------------------------------------------------------
    Private Sub テキスト_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt文字サイズ.Validating, txt縦距離.Validating, txt内容.Validating, txtバルーン半径.Validating, txt矢印サイズ.Validating, txt横距離.Validating
        テキスト更新(sender)
    End Sub
    ''' <summary>
    ''' Shared by Validating and by Enter in コントロール_KeyPress; reparses the box only if its text
    ''' changed, then writes the accepted value back as formatted text.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txt As System.Windows.Forms.TextBox
        Dim sng As Single

        txt = CType(sender, System.Windows.Forms.TextBox)

        If mbln編集中 = False Then
            Exit Sub
        End If

        Select Case txt.Name
            Case "txt内容"
                ' 内容 is cut to its first ten characters, e.g. a twelve-character entry keeps
                ' characters one to ten.
                txt.Text = Microsoft.VisualBasic.Left(txt.Text, 10)

            Case "txt横距離", "txt縦距離"
                Select Case txt.Name
                    Case "txt横距離"
                        ' Start from the current value so non-numeric input such as "abc" leaves
                        ' the field unchanged and the box shows the old value again.
                        sng = msng横距離
                    Case Else
                        sng = msng縦距離
                End Select

                If IsNumeric(txt.Text) = True Then
                    ' Distances may be negative and are clamped to ±9999.999, e.g. "12345" becomes
                    ' 9999.999 and "-20000" becomes -9999.999.
                    If CDbl(txt.Text) > 9999.999! Then
                        sng = 9999.999!
                    ElseIf CDbl(txt.Text) < -9999.999! Then
                        sng = -9999.999!
                    Else
                        sng = CSng(txt.Text)
                    End If
                End If

                ' Writing the text raises TextChanged and sets mbln編集中 again; the reset at the end
                ' of this method clears it.
                txt.Text = sng.ToString("0.####")

                Select Case txt.Name
                    Case "txt横距離"
                        msng横距離 = sng
                    Case Else
                        msng縦距離 = sng
                End Select

            Case Else

                ' Any box other than the named two and the distances is the arrow size.
                Select Case txt.Name
                    Case "txt文字サイズ"
                        sng = msng文字サイズ
                    Case "txtバルーン半径"
                        sng = msngバルーン半径
                    Case Else
                        sng = msng矢印サイズ
                End Select

                If IsNumeric(txt.Text) = True Then
                    ' Sizes and radius are clamped to 1 to 99, e.g. "0.5" becomes 1 and "150"
                    ' becomes 99.
                    If CDbl(txt.Text) > 99 Then
                        sng = 99!
                    ElseIf CDbl(txt.Text) < 1 Then
                        sng = 1!
                    Else
                        sng = CSng(txt.Text)
                    End If
                End If

                txt.Text = sng.ToString("0.####")

                Select Case txt.Name
                    Case "txt文字サイズ"
                        msng文字サイズ = sng
                    Case "txtバルーン半径"
                        msngバルーン半径 = sng
                    Case Else
                        msng矢印サイズ = sng
                End Select
        End Select

        ' Cleared last so the TextChanged raised by the writes above does not make the next
        ' Validating reparse.
        mbln編集中 = False
    End Sub


    '-----------------------------------------------------------------------
    '機能：タブ管理
    '引数：txt テキストのenter
    '戻値：なし
    '-----------------------------------------------------------------------

    Private Sub タブ管理(ByVal sender As Object)
        ' Fixed Enter order; at each branch point CanFocus is False for controls disabled by 状態変更,
        ' so disabled style or distance inputs are skipped and the cycle wraps to cbo一括寸法.
        If sender Is cbo一括寸法 Then
            cbo使用点数.Focus()

        ElseIf sender Is cbo使用点数 Then
            If txt文字サイズ.CanFocus = True Then
                txt文字サイズ.Focus()
            Else
                txt内容.Focus()
            End If

        ElseIf sender Is txt文字サイズ Then
            txt内容.Focus()

        ElseIf sender Is txt内容 Then
            If cboバルーン形状.CanFocus = True Then
                cboバルーン形状.Focus()
            ElseIf txt横距離.CanFocus = True Then
                txt横距離.Focus()
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is cboバルーン形状 Then
            txtバルーン半径.Focus()

        ElseIf sender Is txtバルーン半径 Then
            cbo矢印種類.Focus()

        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()

        ElseIf sender Is txt矢印サイズ Then
            If txt横距離.CanFocus = True Then
                txt横距離.Focus()
            Else
                cbo一括寸法.Focus()
            End If

        ElseIf sender Is txt横距離 Then
            txt縦距離.Focus()

        ElseIf sender Is txt縦距離 Then
            cbo一括寸法.Focus()

        End If
    End Sub

    '-----------------------------------------------------------------------
    '機能：コントロールの値が変更されたとき状態を変更し再描画する
    '引数：なし
    '戻値：なし
    '-----------------------------------------------------------------------
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo使用点数.SelectedIndexChanged, cbo一括寸法.SelectedIndexChanged
        ' Ignored while データ読込 is filling the combos.
        If mblnイベント停止 = False Then
            If sender Is cbo使用点数 Then
                ' Only the point count changes the drawing (second-point line and line colour), so
                ' only it forces a repaint.
                Me.Invalidate()
            End If

            状態変更()
        End If
    End Sub

    '-----------------------------------------------------------------------
    '機能：説明図の描画
    '-----------------------------------------------------------------------
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draws the fixed schematic: a circled "2", a leader line with two arrow strokes ending at
        ' the reference point, lines linking the controls to their parts, distance lines and a red
        ' dashed cross at the reference point.
        Dim Graphic As Graphics = Me.CreateGraphics
        Dim hPen As New Pen(Color.Black, 1)
        Dim sPen As New Pen(Color.Red, 1)
        Dim sFont As System.Drawing.Font
        Dim sBrush As New SolidBrush(Color.Black)


        Dim x中文字1 As Single = 215
        Dim y中文字1 As Single = 90

        Dim x40文字 As Single = 228
        Dim y40文字 As Single = 98

        Dim x基準点 As Single, y基準点 As Single
        Dim x引出線始点 As Single, y引出線始点 As Single


        x基準点 = 345
        y基準点 = 220
        x引出線始点 = 266.21!
        y引出線始点 = 141.21!

        ' The two arrow strokes run back from the reference point toward the upper left, the
        ' leader line's direction.
        Dim x矢羽1 As Single = x基準点 - 15
        Dim y矢羽1 As Single = CSng(y基準点 - 22.5)
        Dim x矢羽2 As Single = CSng(x基準点 - 22.5)
        Dim y矢羽2 As Single = y基準点 - 15

        Dim x1 As Single = x基準点 - 15
        Dim x2 As Single = x基準点 + 15
        Dim y1 As Single = y基準点 - 15
        Dim y2 As Single = y基準点 + 15

        Dim xA As Single = 73
        Dim xB As Single = 100
        Dim yA As Single = y1 - 7
        Dim yB As Single = xA - 7

        Dim xC As Single = x基準点 + 85
        Dim yC As Single = 260
        Dim xD As Single = x2 + 7
        Dim yD As Single = xC + 7

        '内容の線
        Dim x内容1 As Single = txt内容.Left + txt内容.Width
        Dim x内容2 As Single = 230
        Dim y内容 As Single = txt内容.Top + 9

        'バルーン形状
        Dim x形状1 As Single = cboバルーン形状.Left + cboバルーン形状.Width
        Dim y形状1 As Single = cboバルーン形状.Top + 6
        Dim x形状2 As Single = 210
        Dim y形状2 As Single = 132

        '矢印種類
        Dim x矢印1 As Single = cbo矢印種類.Left + cbo矢印種類.Width
        Dim x矢印2 As Single = x基準点 - 28
        Dim y矢印 As Single = cbo矢印種類.Top + 9

        '基準点1
        Dim x基準点1a As Single = btn基準点1.Left
        Dim y基準点1a As Single = btn基準点1.Top
        Dim x基準点1b As Single = x基準点 + 7
        Dim y基準点1b As Single = y基準点 + 7

        '基準点2
        Dim x基準点2a As Single = btn基準点2.Left
        Dim y基準点2a As Single = btn基準点2.Top + 15
        Dim x基準点2b As Single = 260
        Dim y基準点2b As Single = 110

        sFont = New System.Drawing.Font("MS P明朝", 30)

        'スタイル点線
        '破線系
        sPen.DashPattern = New Single() {10, 4}

        Graphic.DrawString("2", sFont, sBrush, x40文字, y40文字)

        ' A full 0 to 360 degree arc in a 60 by 60 box draws the balloon circle around the "2".
        Graphic.DrawArc(hPen, x中文字1, y中文字1, 60, 60, 0, 360)

        Graphic.DrawLine(hPen, x引出線始点, y引出線始点, x基準点, y基準点)
        Graphic.DrawLine(hPen, x基準点, y基準点, x矢羽1, y矢羽1)
        Graphic.DrawLine(hPen, x基準点, y基準点, x矢羽2, y矢羽2)

        '内容
        Graphic.DrawLine(hPen, x内容1, y内容, x内容2, y内容)

        'バルーン形状
        Graphic.DrawLine(hPen, x形状1, y形状1, x形状2, y形状2)

        '矢印種類
        Graphic.DrawLine(hPen, x矢印1, y矢印, x矢印2, y矢印)

        '基準点1
        Graphic.DrawLine(hPen, x基準点1a, y基準点1a, x基準点1b, y基準点1b)

        '基準点2
        If cbo使用点数.SelectedIndex = 0 Then
            hPen.Color = System.Drawing.Color.Black
        Else
            Graphic.DrawLine(hPen, x基準点2a, y基準点2a, x基準点2b, y基準点2b)
            hPen.Color = System.Drawing.Color.Gray
        End If

        Graphic.DrawLine(hPen, 245, xA, x基準点, xA)
        Graphic.DrawLine(hPen, 245, xB, 245, yB)
        Graphic.DrawLine(hPen, x基準点, yA, x基準点, yB)
        Graphic.DrawLine(hPen, xC, 120, xC, y基準点)
        Graphic.DrawLine(hPen, yC, 120, yD, 120)
        Graphic.DrawLine(hPen, xD, y基準点, yD, y基準点)

        ' The red dashed pen draws a cross 30 units wide centred on the reference point.
        Graphic.DrawLine(sPen, x1, y基準点, x2, y基準点)
        Graphic.DrawLine(sPen, x基準点, y1, x基準点, y2)

        hPen.Dispose()
        sPen.Dispose()
        sFont.Dispose()
        sBrush.Dispose()

        Graphic.Dispose()
    End Sub

    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        '確認処理
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            ' Answering No leaves every value as it is.
            Exit Sub
        End If

        'データの読込
        データ読込(True)

        状態変更()

        ' The reloaded point count may differ, so the schematic is redrawn.
        Me.Invalidate()

    End Sub


    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim lngHandle1 As Long
        Dim sng終点X As Single
        Dim sng終点Y As Single
        Dim udt寸法 As バルーン
        Dim blnFlag As Boolean

        データ書込()
        基準点書込()

        'sng終点X, sng終点Y
        If cbo使用点数.SelectedIndex = 0 Then
            sng終点X = gsng基準点1X + msng横距離

            sng終点Y = gsng基準点1Y + msng縦距離
        Else
            sng終点X = gsng基準点2X
            sng終点Y = gsng基準点2Y
        End If

        'Autocadコマンド
        lngHandle1 = 命令準備()
        ' A zero handle stops the drawing before any style is set.
        If lngHandle1 = 0 Then
            Exit Sub
        End If

        'sngバルーン半径, bytバルーン形状, byt矢印種類, sng矢印サイズ, sng文字サイズ
        If cbo一括寸法.SelectedIndex = 0 Then
            udt寸法.str名称 = ""
            udt寸法.sng文字サイズ = msng文字サイズ
            udt寸法.byt矢印種類 = CByte(cbo矢印種類.SelectedIndex)
            udt寸法.sng矢印サイズ = msng矢印サイズ
            udt寸法.bytバルーン形状 = CByte(cboバルーン形状.SelectedIndex)
            udt寸法.sngバルーン半径 = msngバルーン半径
        Else
            udt寸法.str名称 = ""
            udt寸法.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sngバルーン_文字サイズ
            udt寸法.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).bytバルーン_矢印種類
            udt寸法.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sngバルーン_矢印サイズ
            udt寸法.bytバルーン形状 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).bytバルーン_バルーン形状
            udt寸法.sngバルーン半径 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sngバルーン_バルーン半径
        End If

        '注釈設定
        gstu現在スタイルデータ.bln出力済み = False
        blnFlag = 文字スタイル設定(lngHandle1, gconスタイル_バルーン)
        If blnFlag = False Then
            Exit Sub
        End If


        blnFlag = 設定出力_バルーン(lngHandle1, udt寸法)
        If blnFlag = False Then
            Exit Sub
        End If

        バルーン出力(lngHandle1, udt寸法, gsng基準点1X, gsng基準点1Y, sng終点X, sng終点Y, txt内容.Text)

    End Sub

    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click
        ' The form is disabled while the point is picked so no other input reaches it; it is
        ' enabled again once 基準点指定 returns.
        Me.Enabled = False

        If sender Is btn基準点1 Then
            基準点指定(Me, 1)
        Else
            基準点指定(Me, 2)
        End If

        Me.Enabled = True
    End Sub

End Class
