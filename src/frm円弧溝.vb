' Calculates a circular-arc groove: of radius R, depth and width, the combo box picks the one to
' derive and the user enters the other two. Values are loaded from the row with 作図番号 = 1 of TM_円弧溝
' on load. They are clamped into the three fields when a text box is committed by Enter or
' Validating, recomputed by 計算, and written back to the same row when 戻る is clicked. 初期化 reloads
' the form from the row with 作図番号 = 0. Two flags gate the events: mblnイベント停止 hides combo changes
' made while loading, and mbln編集中 keeps untouched text boxes from being committed.
Option Explicit On 

Imports System.Windows.Forms
Imports C1.Win.C1TrueDBGrid
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Data.OleDb

Public Class frm円弧溝

#Region " 宣言部 "

    ''' <summary>
    ''' Indexes of cbo計算目的; they match the order in which frmLoad adds R, 深さ and 幅, so SelectedIndex
    ''' is compared against them directly.
    ''' </summary>
    Private Const mcon計算目的_R As Byte = 0
    Private Const mcon計算目的_深さ As Byte = 1
    Private Const mcon計算目的_幅 As Byte = 2

    ''' <summary>
    ''' Only its connection string is set here; the data adapters in データ読込 and データ書込 open and close
    ''' it around Fill and Update.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection  '' OLE DB API のラッパー

    ''' <summary>
    ''' Starts True so the combo handler ignores changes until the first データ読込 succeeds; データ読込
    ''' raises it again while it assigns SelectedIndex.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True       '' イベント禁止
    ''' <summary>
    ''' Set by every TextChanged, including changes made by code, and cleared only at the end of
    ''' frmLoad; テキスト更新 does nothing while it is False.
    ''' </summary>
    Private mbln編集中 As Boolean = False         '' 編集中

    ''' <summary>
    ''' Name of the text box last pressed with the mouse; MouseDown selects all text only when this
    ''' differs, and Leave clears it.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' Working values behind the three text boxes; 計算 reads and writes them and データ書込 saves them. R
    ''' is Double while depth and width are Single, so derived depth and width are cast back to
    ''' Single.
    ''' </summary>
    Private mdblR As Double                     '' R
    Private msng深さ As Single                    '' 深さ
    Private msng幅 As Single                    '' 幅

#End Region

#Region " 初期処理 "

    '------------------------------------------------------------------------
    ' 処理概要 : フォームを再描画する時に発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : 線を描く
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint


        '' 描画領域を作成する
        Dim grpCanvas As Graphics = Me.CreateGraphics

        '' 描くに使うペンを作成する
        Dim penBlack As New Pen(System.Drawing.Color.Black, 1)
        Dim penStep As New Pen(System.Drawing.Color.Red, 1)

        ' The sketch uses fixed pixel coordinates around a centre at (230, 120) with radius 60,
        ' independent of the entered values; the circle's bounding box starts at (170, 60) with
        ' size 120.
        Dim flt半径 As Single = 60
        Dim flt半幅 As Single = 60

        Dim fltUpDownDistance As Single = 230 - flt半径
        Dim fltYNumSpace As Single = 120 - flt半径
        Dim fltLeftRightDown As Single = 120 + flt半径

        ' Axis lines overshoot the circle by 7 pixels on each side: the X axis runs from 163 to
        ' 297 at y = 120, the Y axis from 53 to 187 at x = 230.
        Dim fltStartX As Single = fltUpDownDistance - 7
        Dim fltEndX As Single = 230 + flt半径 + 7
        Dim fltStart2Y As Single = fltYNumSpace - 7
        Dim fltEnd2Y As Single = fltLeftRightDown + 7

        ' With the circle's bottom at 180, the chord line is drawn at y = 165 from x = 170 to 290.
        Dim fltNumXAxis As Single = fltLeftRightDown - 15          '' X軸値点の高さ

        Dim fltCut1Y As Single = 230 - flt半幅
        Dim fltCut2Y As Single = 230 + flt半幅

        Dim fltEND3yHight As Single = fltLeftRightDown + 20         '' ３番目のRの終点のY軸方向
        Dim fltStar4HighY As Single = fltEND3yHight + 7           '' ４番目のRの起点のY軸高さ
        Dim fltbetween2y As Single = fltNumXAxis + 7           '' R値点 と 仮 2Ｙ

        Dim fltXAxis1Start As Single = fltUpDownDistance - 30           '' R値点 と 仮 3Ｙ
        Dim fltXAxis1End As Single = fltXAxis1Start - 7

        Dim fltNumXAxisEnd As Single = fltCut1Y - 7
        Dim fltHighR As Single = 216           '' R高さ起点


        Dim fltBetween4xStart As Single = 152
        Dim fltBetween4xEnd As Single = fltBetween4xStart - 5

        '' 円
        '' (x, y, R, R, 0, 360)
        penStep.DashPattern = New Single() {10, 4}


        '' ステップ
        Dim flt深さステップ As Single = CType((230 - Math.Sqrt(Math.Abs(flt半径 ^ 2 - (flt半径 - 15) ^ 2))), Single)
        Dim flt幅ステップ As Single = CType((230 + Math.Sqrt(Math.Abs(flt半径 ^ 2 - (flt半径 - 15) ^ 2))), Single)

        '' R線
        Dim fltRSinY1 As Single = CType((230 - Math.Sqrt(Math.Abs(flt半径 ^ 2 - 1024))), Single)
        Dim fltRSinY2Start As Single = fltRSinY1 - 158
        Dim fltRSinY2End As Single = fltRSinY1 - 18

        '' 描画
        grpCanvas.DrawArc(penBlack, fltUpDownDistance, fltYNumSpace, 120, 120, 0, 360)            '' 円
        grpCanvas.DrawLine(penStep, fltStartX, 120, fltEndX, 120)   '' Ｘ軸
        grpCanvas.DrawLine(penStep, 230, fltStart2Y, 230, fltEnd2Y) '' Ｙ軸

        grpCanvas.DrawLine(penBlack, fltCut1Y, fltNumXAxis, fltCut2Y, fltNumXAxis)            '' X軸
        grpCanvas.DrawLine(penBlack, flt深さステップ, fltEND3yHight, flt幅ステップ, fltEND3yHight)            '' ステップ
        grpCanvas.DrawLine(penBlack, flt深さステップ, fltbetween2y, flt深さステップ, fltStar4HighY) '' R線
        grpCanvas.DrawLine(penBlack, flt幅ステップ, fltbetween2y, flt幅ステップ, fltStar4HighY)   '' R線

        grpCanvas.DrawLine(penBlack, fltXAxis1Start, fltNumXAxis, fltXAxis1Start, fltLeftRightDown)  '' Ｙ軸R延長線
        grpCanvas.DrawLine(penBlack, fltXAxis1End, fltNumXAxis, fltNumXAxisEnd, fltNumXAxis)  '' Ｘ軸R延長線
        grpCanvas.DrawLine(penBlack, fltXAxis1End, fltLeftRightDown, fltHighR, fltLeftRightDown)  '' R延長線

        grpCanvas.DrawLine(penBlack, fltRSinY2Start, fltBetween4xStart, fltRSinY1, fltBetween4xStart)              '' R
        grpCanvas.DrawLine(penBlack, fltRSinY1, fltBetween4xStart, fltRSinY2End, fltBetween4xEnd)  '' R値読点縦線

        penBlack.Dispose()
        penStep.Dispose()
        grpCanvas.Dispose()


    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : ロード時に発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : 画面表示項目設定
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''
        '' ヘルプ設定
        ''
        Dim hlp As New HelpProvider
        ' The help file is looked up next to the executable; the keyword below selects the topic
        ' by id.
        hlp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "118010")

        ''
        '' カーソル移動コンボ
        ''
        With Me.cbo計算目的.Items
            ' Insertion order defines the index constants: R = 0, 深さ = 1, 幅 = 2.
            .Add("R")
            .Add("深さ")
            .Add("幅")
        End With

        Me.Connection.ConnectionString = gstr接続文字列
        ' mstrTarget starts empty so the first mouse press in any text box selects its text. データ読込
        ' must run before 状態変更 and 計算 because both depend on the SelectedIndex it sets.
        mstrTarget = ""

        '' データ読込
        データ読込(False)

        状態変更()

        '' 計算
        計算()

        ' Loading and 計算 assign Text, which fires TextChanged and sets the flag; clearing it here
        ' means leaving an untouched text box does not rewrite its value.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : データ読込
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : なし
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter
        Dim dv As New DataView
        Dim lng作図番号 As Long
        Dim drv As DataRowView

        ' Suppresses 変更_SelectedIndexChanged while SelectedIndex is assigned below; it is cleared
        ' only on success, since a failure ends the program.
        mblnイベント停止 = True
        Try
            ' True reads the row with 作図番号 = 0, used by 初期化; False reads the working row 1 that
            ' データ書込 updates.
            If bln初期化 Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If

            '' ＳＱＬ文
            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_円弧溝 WHERE 作図番号 = " & lng作図番号, Connection)
            da.Fill(ds, "TM_円弧溝")
            dv.Table = ds.Tables("TM_円弧溝")

            ' Only the first matching row is used; if there is none, Item(0) throws and the Catch
            ' path ends the application.
            drv = dv.Item(0)

            ' Column values are converted implicitly to the field types; the stored 計算目的 value
            ' becomes the combo index and must lie in 0 to 2.
            mdblR = drv.Item("R")
            msng深さ = drv.Item("深さ")
            msng幅 = drv.Item("幅")

            cbo計算目的.SelectedIndex = drv.Item("計算目的")

            ' Format "0.####" shows up to four decimals without trailing zeros, so 5.123456
            ' becomes "5.1235" and 5 becomes "5".
            txtR.Text = mdblR.ToString("0.####")
            txt深さ.Text = msng深さ.ToString("0.####")
            txt幅.Text = msng幅.ToString("0.####")

            mblnイベント停止 = False

        Catch oExcept As Exception
            ' Any error is shown and End then stops the whole application immediately.
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : データ書込
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : なし
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub データ書込()

        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim cb As New OleDb.OleDbCommandBuilder

        Try

            ' Always targets row 1, so values reloaded from row 0 by 初期化 are saved into row 1 and
            ' row 0 stays as it was.
            da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_円弧溝 WHERE 作図番号 = 1;", Connection)

            da.Fill(ds, "TM_円弧溝")
            dv.Table = ds.Tables("TM_円弧溝")

            '' 更新する行を取得
            drv = dv.Item(0)

            ' Stores the fields, not the text boxes, so edits count only once テキスト更新 has committed
            ' them.
            drv.Item(("計算目的")) = cbo計算目的.SelectedIndex
            drv.Item(("R")) = mdblR
            drv.Item(("深さ")) = msng深さ
            drv.Item(("幅")) = msng幅

            ' Attaching the command builder lets it generate the UPDATE command from the SELECT,
            ' so Update writes the modified row back.
            cb.DataAdapter = da
            da.Update(ds, "TM_円弧溝")
        Catch oExcept As Exception
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : コントロールにフォーカスがある状態でキーが押されると発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : ENTER キーでタブストップ対象コントロール間のフォーカス移動を行う
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo計算目的.KeyPress, txtR.KeyPress, txt深さ.KeyPress, txt幅.KeyPress
        Dim intCode As Short

        intCode = Asc(e.KeyChar)
        ' Asc gives 13 for the Enter character, the same value as Keys.Enter.
        If intCode = System.Windows.Forms.Keys.Enter Then

            ''
            '' テキストボックスの場合
            ''
            If TypeOf sender Is TextBox Then
                ' Enter first commits the text through テキスト更新; if the text is then not fully
                ' selected it is selected and focus stays, and only a fully selected text lets
                ' focus move on.
                Dim oTextBox As TextBox = CType(sender, TextBox)

                ''
                '' 値更新
                ''
                テキスト更新(sender)

                ''
                '' キーが押されたときの制御
                ''
                If oTextBox.SelectionLength <> Len(oTextBox.Text) Then

                    '' 文字列が選択されていない場合は選択してフォーカスをとどめる
                    oTextBox.SelectionStart = 0
                    oTextBox.SelectionLength = Len(oTextBox.Text)

                Else

                    '' タブ管理
                    Call タブ管理(sender)

                End If
            Else
                Call タブ管理(sender)
            End If

            ' Marks the key as handled so the control does not process the Enter character
            ' further.
            e.Handled = True
        End If


    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : テキストボックスがフォーカスを取得する時に発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : 文字選択
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt深さ.Enter, txtR.Enter, txt幅.Enter

        Dim oTextBox As TextBox = CType(sender, TextBox)

        ' Selecting everything on entry lets typed input replace the old value.
        oTextBox.SelectAll()

    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : マウスでテキストボックスがクリックされた時に発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : 文字選択
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt深さ.MouseDown, txtR.MouseDown, txt幅.MouseDown

        Dim oTextBox As TextBox = CType(sender, TextBox)

        ' Only the first mouse press in a box reselects all text; later presses in the same box
        ' keep normal caret placement.
        If mstrTarget <> oTextBox.Name Then

            '' フォーカス制御用フィールド変数格納 
            mstrTarget = oTextBox.Name

            '' テキストボックス上の文字列選択
            oTextBox.SelectAll()

        End If
    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : テキストボックスがフォーカスを失う時に発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : フォーカス制御
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt深さ.Leave, txtR.Leave, txt幅.Leave

        Dim oTextBox As TextBox = CType(sender, TextBox)

        ' Clears the target only when the box being left is the one recorded.
        If oTextBox.Name = mstrTarget Then
            mstrTarget = ""                 '' フォーカス制御用フィールド変数解放

        End If
    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : Textプロパティの値が変更されたときに発生します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : コントロールのテキストプロパティに変更がかかり次第発生する
    '            イベントなので場所によっては、データがはいっていない状態で
    '            発生するのでmblm編集中で管理 True → 編集中
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt深さ.TextChanged, txtR.TextChanged, txt幅.TextChanged

        ' Any change marks editing, and nothing in this form resets the flag after load.
        mbln編集中 = True

    End Sub

#End Region

#Region " 終了処理 "

    '------------------------------------------------------------------------
    ' 処理概要 : 入力規則検証のため、コントロールが検証されていることを示します。
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : 値格納
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt深さ.Validating, txtR.Validating, txt幅.Validating

        テキスト更新(sender)


    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : txtの値更新
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : なし
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub テキスト更新(ByVal sender As Object)

        ' Shared by the Enter key path and Validating; it picks the field by the box's name,
        ' rewrites the text in the standard format and then recalculates.
        Dim oTextBox As TextBox = CType(sender, TextBox)

        If Not mbln編集中 Then Exit Sub


        ' In every case, non-numeric text leaves the field unchanged and the text is rewritten
        ' from the field, restoring the previous value.
        Select Case oTextBox.Name
            Case "txtR"
                ''
                '' R
                ''
                '' 最大値　：　1.00000000000E+10
                '' 最小値　：　0

                '' 数値チェック
                If IsNumeric(oTextBox.Text) Then
                    ' R is clamped to 0 through 1e10: "-3" becomes 0 and "2e12" becomes
                    ' 10000000000.
                    If CType(oTextBox.Text, Double) > 10000000000.0 Then
                        mdblR = 10000000000.0
                    ElseIf CType(oTextBox.Text, Double) < 0 Then
                        mdblR = 0
                    Else
                        mdblR = CType(oTextBox.Text, Double)
                    End If
                End If
                '' 値を格納
                oTextBox.Text = mdblR.ToString("0.####")

            Case "txt深さ"
                ''
                '' 深さ
                ''
                '' 最大値　：　0 ≦ 数値 ≦ 10000 (0～
                '' 数値チェック
                If IsNumeric(oTextBox.Text) Then
                    ' Depth is clamped to 0 through 10000 and stored as Single.
                    If CType(oTextBox.Text, Double) > 10000 Then
                        msng深さ = 10000
                    ElseIf CType(oTextBox.Text, Double) < 0 Then
                        msng深さ = 0
                    Else
                        msng深さ = CType(oTextBox.Text, Single)
                    End If
                End If
                '' 値を格納
                oTextBox.Text = msng深さ.ToString("0.####")

            ' Any other name is handled as the width box; only txt深さ, txtR and txt幅 reach this
            ' method.
            Case Else
                ''
                '' 幅
                ''
                '' 最大値　：　0 ≦ 数値 ≦ 9999.999 (0～
                '' 数値チェック
                If IsNumeric(oTextBox.Text) Then
                    ' Width is clamped to 0 through 9999.999, with the limit written as a Single
                    ' literal compared against the Double input.
                    If CType(oTextBox.Text, Double) > 9999.999F Then
                        msng幅 = 9999.999
                    ElseIf CType(oTextBox.Text, Double) < 0 Then
                        msng幅 = 0
                    Else
                        msng幅 = CType(oTextBox.Text, Single)
                    End If
                End If
                '' 値を格納
                oTextBox.Text = msng幅.ToString("0.####")

        End Select

        計算()
    End Sub

#End Region

#Region " コントロールイベント "

    '------------------------------------------------------------------------
    ' 処理概要 : タブ管理
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : なし
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub タブ管理(ByVal sender As Object)

        ' Fixed focus cycle: combo, R, depth, width, then back to the combo; any other sender does
        ' nothing.
        If sender Is cbo計算目的 Then
            txtR.Focus()
            Exit Sub
        End If

        If sender Is txtR Then
            txt深さ.Focus()
            Exit Sub
        End If

        If sender Is txt深さ Then
            txt幅.Focus()
            Exit Sub
        End If

        If sender Is txt幅 Then
            cbo計算目的.Focus()
            Exit Sub
        End If

    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : SelectedIndexChangedイベントハンドラ
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : SelectedIndexChangedイベントハンドラ
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub 変更_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo計算目的.SelectedIndexChanged
        ' Ignores index changes made while データ読込 fills the form.
        If mblnイベント停止 Then Exit Sub

        ' Repaints the sketch and updates which box is read-only; this handler does not call 計算
        ' itself.
        Me.Invalidate()
        状態変更()

    End Sub
#End Region

#Region " 計算 "

    '------------------------------------------------------------------------
    ' 処理概要 : 計算
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : なし
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub 計算()

        ' Derives the value chosen in the combo from the other two, using half-width h = 幅 / 2,
        ' and writes it to its text box, which also fires TextChanged.
        Select Case Me.cbo計算目的.SelectedIndex

            Case mcon計算目的_R

                ' Zero depth or width gives R = 0; a depth greater than half the width is capped
                ' at R = h, a half circle.
                If msng深さ = 0 Or msng幅 = 0 Then
                    mdblR = 0
                ElseIf msng深さ > msng幅 * 0.5 Then
                    mdblR = msng幅 * 0.5
                Else
                    ' This equals (h² + d²) / (2d): depth 2 and width 8 give h = 4 and R = |(4 -
                    ' 16) / 4| + 2 = 5.
                    mdblR = Math.Abs(((msng深さ ^ 2) - ((msng幅 * 0.5) ^ 2)) / (2 * msng深さ)) + msng深さ
                End If

                txtR.Text = mdblR.ToString("0.####")

            Case mcon計算目的_深さ
                ' A half-width of about zero, or one wider than R, yields depth 0.
                If msng幅 * 0.5 <= 0.00001 Or msng幅 * 0.5 > mdblR Then
                    msng深さ = 0
                Else
                    ' Depth is R - sqrt(R² - h²): R = 5 and width 8 give 5 - sqrt(25 - 16) = 2.
                    msng深さ = CType(mdblR - Math.Sqrt(Math.Abs(mdblR ^ 2 - (msng幅 * 0.5) ^ 2)), Single)
                End If

                txt深さ.Text = msng深さ.ToString("0.####")
            Case Else

                ' A depth of about zero gives width 0; a depth of at least R gives the full
                ' diameter 2R.
                If msng深さ <= 0.00001 Then
                    msng幅 = 0
                ElseIf msng深さ >= mdblR Then
                    msng幅 = CType(mdblR * 2, Single)
                Else
                    ' Width is 2·sqrt(R² - (R - d)²): R = 5 and depth 2 give 2·sqrt(25 - 9) = 8.
                    msng幅 = CType(Math.Sqrt(Math.Abs(mdblR ^ 2 - (mdblR - msng深さ) ^ 2)) * 2, Single)
                End If

                txt幅.Text = msng幅.ToString("0.####")


        End Select

    End Sub

    '------------------------------------------------------------------------
    ' 処理概要 : SelectedIndexChanged イベント下請け
    '
    ' 戻り値   : なし
    '
    ' 機能説明 : コントロールの使用不可使用可判定
    '
    ' 備考     : なし
    '------------------------------------------------------------------------
    Private Sub 状態変更()

        Dim bln入力不可 As Boolean

        ' The box holding the derived value becomes read-only and the other two stay editable; for
        ' index 1 only txt深さ is read-only, and with no selection (-1) all three stay editable.
        If cbo計算目的.SelectedIndex = mcon計算目的_R Then
            bln入力不可 = True
        Else
            bln入力不可 = False
        End If

        With txtR
            .ReadOnly = bln入力不可

        End With

        If cbo計算目的.SelectedIndex = mcon計算目的_深さ Then
            bln入力不可 = True
        Else
            bln入力不可 = False
        End If

        With txt深さ
            .ReadOnly = bln入力不可

        End With

        If cbo計算目的.SelectedIndex = mcon計算目的_幅 Then
            bln入力不可 = True
        Else
            bln入力不可 = False
        End If

        With txt幅
            .ReadOnly = bln入力不可

        End With


    End Sub
#End Region


    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' Saves the current fields to row 1 before opening frm情報 and closing this form.
        Me.Cursor = Cursors.WaitCursor                      '' ウェイトカーソル
        データ書込()                                         ''  データ書き込み
        Dim oNextForm As New frm情報
        oNextForm.Show()           '' 次フォームを表示
        Me.Close()                                          '' 本フォームを閉じる
    End Sub

    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' No leaves everything as it is; Yes reloads fields, text boxes and combo from row 0,
        ' resets the read-only states and repaints, and those values reach row 1 only when 戻る
        ' saves.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then Exit Sub
        データ読込(True)
        状態変更()
        ''  描画クリア
        Me.Invalidate()
    End Sub
End Class
