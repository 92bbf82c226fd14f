' Edits and draws a rolling bearing cross-section. The settings live in one row of TM_ベアリング (作図番号
' = 1): the reference-side option, the selected type, a remembered size index for each of the 16
' types in mbytベアリング, and the move-reference flag. データ読込 copies them into the controls, and データ書込
' copies them back before every navigation or drawing. Choosing a type rebuilds the size list from
' the global gstuベアリング table and restores that type's remembered size; choosing a size updates the
' dimension labels. The Paint handler sketches a fixed preview whose leader line follows the
' reference button, and the draw button turns the chosen size into line command strings sent
' through the handle from 命令準備.
Imports System.Data.OleDb
Public Class frmベアリング

    '// フォーム変数

    '// 【ベアリング】 [0]=6000 [1]=6200 [2]=6300 [3]=6400 [4]=6800 [5]=6900
    '//                [6]=7000 [7]=7200 [8]=7300 [9]=5200 [10]=5300 [11]=51100
    '           [12]=51200 [13]=51300 [14]=51400 [15]=2900
    Dim mbytベアリング(15) As Byte

    '// モジュールレベル変数
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged and CheckedChanged events fired while the controls
    ''' are being filled are ignored by 変更. データ読込 sets it again on entry and clears it on success,
    ''' and ベアリング種類変更 clears it once the size list is rebuilt.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False
    Private mstrTarget As String    ' 変更先（検索）

    '// 「基準点１」状態変更
    Private Sub 状態変更()
        ' Moves the reference button to x 72 for the first option and x 250 otherwise. frmPaint
        ' reads the button position to draw its leader line, so a repaint must follow any move.
        If rdo基準点1_1.Checked Then
            btn基準点1.Left = 72
        Else
            btn基準点1.Left = 250
        End If
    End Sub

    '// ベアリング種類 変更
    Private Sub ベアリング種類変更()
        Dim bytIndex1 As Byte
        Dim bytIndex2 As Byte
        ' The type index selects the row of gstuベアリング and gbytベアリング数 and the slot of mbytベアリング, so
        ' the type list order must match those tables.
        bytIndex2 = cbo作図種類.SelectedIndex           '     [0]=6000ベアリング
        '         [1]=6200ベアリング	[2]=6300ベアリング      [3]=6400ベアリング	[4]=6800ベアリング
        '         [5]=6900ベアリング	[6]=7000ベアリング      [7]=7200ベアリング	[8]=7300ベアリング
        '         [9]=5200ベアリング	[10]=5300ベアリング    [11]=51100スラスト	[12]=51200スラスト
        '         [13]=51300スラスト	[14]=51400スラスト [15]=2900ベアリング

        cbo呼び.Items.Clear()


        '// ベアリング呼び
        For bytIndex1 = 0 To gbytベアリング数(bytIndex2)
            ' The loop bound is inclusive, so gbytベアリング数 holds the last index, not the count. Each
            ' entry reads as 呼び, then 外径×内径×長さ, each with up to four decimals and no trailing
            ' zeros; for example, 35 and 15.5 appear as "35" and "15.5".
            cbo呼び.Items.Add(gstuベアリング(bytIndex2, bytIndex1).str呼び & " " & _
                                gstuベアリング(bytIndex2, bytIndex1).sng外径.ToString("0.####") & "×" & _
                                gstuベアリング(bytIndex2, bytIndex1).sng内径.ToString("0.####") & "×" & _
                                gstuベアリング(bytIndex2, bytIndex1).sng長さ.ToString("0.####"))
        Next
        ' Restores the size last chosen for this type, so switching from 6200 to 6300 and back
        ' brings the earlier 6200 size back. The stored index must lie within the list just built.
        cbo呼び.SelectedIndex = mbytベアリング(bytIndex2)
        ' Cleared only after the list is rebuilt. When the flag is already False on entry, the
        ' SelectedIndex assignment above fires 変更, which refreshes the dimension labels.
        mblnイベント停止 = False

    End Sub

    '// 戻る ボタンが押されたとき
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click, btn検索.Click
        ' Handles both the back and search buttons; the button Name decides which form opens next.
        Dim btn As Button = sender

        ' カーソル砂時計
        Me.Cursor = Cursors.WaitCursor      ' カーソル砂時計
        データ書込()
        基準点書込()

        ' Both settings writes run before this switch, so the next form and any later load see the
        ' current choices. This form closes only after the next one is shown.
        Select Case btn.Name
            Case "btn戻る"
                Dim frm As New frm部品
                frm.Show()
            Case Else
                Dim frm As New frmベアリング検索
                frm.Show()
        End Select
        Me.Close()

    End Sub

    '// フォームロード
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hp As New System.Windows.Forms.HelpProvider
        Dim bytIndex As Byte

        ' Help opens the topic id set below in the help file that sits beside the executable.
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "102030")    'ヘルプトピックID

        ' Adds the 16 type names in index order, matching mbytベアリング slots 0 to 15.
        For bytIndex = 0 To 15
            cbo作図種類.Items.Add(gstrベアリング名(bytIndex))
        Next

        ' The connection is shared by データ読込 and データ書込, and adapter Fill and Update open and close
        ' it themselves. The type list must exist before データ読込 sets its SelectedIndex, and
        ' ベアリング種類変更 needs the restored mbytベアリング values.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        データ読込(False)
        ベアリング種類変更()

        状態変更()
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub

    '// アクセスデータベース読込
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim ds As New DataSet
        Dim dacommand As New OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim lng作図番号 As Long

        ' Set for the whole read so that the control assignments below don't trigger 変更 while
        ' mbytベアリング is only partly loaded.
        mblnイベント停止 = True     '//===================

        Try
            ' Row 0 holds the initial settings used by the reset button and row 1 the user's saved
            ' settings; only row 1 is ever written back.
            If bln初期化 Then                   ' 旧型状態
                lng作図番号 = 0                 ' 旧型状態
            Else                                ' 旧型状態
                lng作図番号 = 1                 ' 旧型状態
            End If                              ' 旧型状態

            dacommand = New OleDbDataAdapter("SELECT * FROM TM_ベアリング WHERE 作図番号 = " & lng作図番号, Connection)
            dacommand.Fill(ds, "TM_ベアリング")
            dv.Table = ds.Tables("TM_ベアリング")
            ' Only the first matching row is used. If no row matches, this throws and the handler
            ' below ends the program.
            drv = dv(0)

            ' 旧型状態
            If drv.Item("基準点1") = True Then
                rdo基準点1_1.Checked = True
            Else
                rdo基準点1_2.Checked = True
            End If
            cbo作図種類.SelectedIndex = drv.Item("作図種類")
            ' Each remembered size index is stored as a Byte, so the column values must lie
            ' between 0 and 255.
            mbytベアリング(0) = drv.Item("呼び_6000")
            mbytベアリング(1) = drv.Item("呼び_6200")
            mbytベアリング(2) = drv.Item("呼び_6300")
            mbytベアリング(3) = drv.Item("呼び_6400")
            mbytベアリング(4) = drv.Item("呼び_6800")
            mbytベアリング(5) = drv.Item("呼び_6900")
            mbytベアリング(6) = drv.Item("呼び_7000")
            mbytベアリング(7) = drv.Item("呼び_7200")
            mbytベアリング(8) = drv.Item("呼び_7300")
            mbytベアリング(9) = drv.Item("呼び_5200")
            mbytベアリング(10) = drv.Item("呼び_5300")
            mbytベアリング(11) = drv.Item("呼び_51100")
            mbytベアリング(12) = drv.Item("呼び_51200")
            mbytベアリング(13) = drv.Item("呼び_51300")
            mbytベアリング(14) = drv.Item("呼び_51400")
            mbytベアリング(15) = drv.Item("呼び_2900")
            chk基準点移動.Checked = drv.Item("基準点移動")

            mblnイベント停止 = False        '//===================

        Catch ex As Exception
            ' On any read failure the message is shown and End stops the whole application, not
            ' just this form.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '// アクセスデータベース書込
    Private Sub データ書込()
        Dim ds As New DataSet
        Dim dacommand As New OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim cb As New OleDbCommandBuilder

        Try
            ' Always targets row 1, so reset defaults loaded from row 0 persist only when this
            ' runs.
            dacommand = New OleDbDataAdapter("SELECT * FROM TM_ベアリング WHERE 作図番号 = 1;", Connection)

            dacommand.Fill(ds, "TM_ベアリング")
            dv.Table = ds.Tables("TM_ベアリング")
            drv = dv(0)

            drv.Item("基準点1") = rdo基準点1_1.Checked
            drv.Item("作図種類") = cbo作図種類.SelectedIndex
            drv.Item("呼び_6000") = mbytベアリング(0)
            drv.Item("呼び_6200") = mbytベアリング(1)
            drv.Item("呼び_6300") = mbytベアリング(2)
            drv.Item("呼び_6400") = mbytベアリング(3)
            drv.Item("呼び_6800") = mbytベアリング(4)
            drv.Item("呼び_6900") = mbytベアリング(5)
            drv.Item("呼び_7000") = mbytベアリング(6)
            drv.Item("呼び_7200") = mbytベアリング(7)
            drv.Item("呼び_7300") = mbytベアリング(8)
            drv.Item("呼び_5200") = mbytベアリング(9)
            drv.Item("呼び_5300") = mbytベアリング(10)
            drv.Item("呼び_51100") = mbytベアリング(11)
            drv.Item("呼び_51200") = mbytベアリング(12)
            drv.Item("呼び_51300") = mbytベアリング(13)
            drv.Item("呼び_51400") = mbytベアリング(14)
            drv.Item("呼び_2900") = mbytベアリング(15)
            drv.Item("基準点移動") = chk基準点移動.Checked

            ' The command builder derives the UPDATE from the SELECT * query and must be attached
            ' before Update is called.
            cb.DataAdapter = dacommand
            dacommand.Update(ds, "TM_ベアリング")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '// Enterキー押された時の処理
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
                        rdo基準点1_1.KeyPress, rdo基準点1_2.KeyPress, _
                        cbo作図種類.KeyPress, cbo呼び.KeyPress, chk基準点移動.KeyPress

        ' Keys.Enter equals 13, the character code of a carriage return, so Enter can be detected
        ' from KeyChar.
        Dim intKey As Short = Asc(e.KeyChar)

        If intKey = Keys.Enter Then     '// 13 Enterキー入力チェック
            タブ管理(sender)            '// タブの制御を行う。
            ' Marking the key as handled stops the default beep.
            e.Handled = True            '// 音消し
        End If

    End Sub

    '// TAB順設定
    Private Sub タブ管理(ByVal sender As Object)

        ' Focus cycles from radio to type, to size, to the checkbox, and then back to whichever
        ' radio is checked.
        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            cbo作図種類.Focus()
        ElseIf sender Is cbo作図種類 Then
            cbo呼び.Focus()
        ElseIf sender Is cbo呼び Then
            chk基準点移動.Focus()
        ElseIf sender Is chk基準点移動 Then
            If rdo基準点1_1.Checked Then
                rdo基準点1_1.Focus()
            Else
                rdo基準点1_2.Focus()
            End If
        End If

    End Sub

    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                    rdo基準点1_1.CheckedChanged, rdo基準点1_2.CheckedChanged, cbo作図種類.SelectedIndexChanged, _
                    cbo呼び.SelectedIndexChanged

        ' Ignores changes made while loading or while the size list is being rebuilt.
        If mblnイベント停止 Then Exit Sub

        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            状態変更()
            ' Invalidate schedules frmPaint, so the leader line follows the moved button.
            Me.Invalidate()
        End If
        If sender Is cbo作図種類 Then
            ベアリング種類変更()
        End If
        If sender Is cbo呼び Then
            ' Remembers the size for the current type so that ベアリング種類変更 can restore it, then shows
            ' that size's dimensions. The width label takes the sng長さ field.
            mbytベアリング(cbo作図種類.SelectedIndex) = cbo呼び.SelectedIndex
            lbl外径_h.Text = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng外径
            lbl内径_h.Text = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng内径
            lbl幅_h.Text = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng長さ
            lbl重量_h.Text = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng重量
        End If

    End Sub

    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        ' The preview uses fixed client coordinates: the section spans x 180 to 210, with outer
        ' edges at y 144 and 244, bore edges at 174 and 214, and its centre at y 194.
        Dim g As Graphics = Me.CreateGraphics()
        Dim pn As New Pen(Color.Black, 1)
        Dim pn1 As New Pen(Color.Red, 1)
        Dim sngX2 As Single
        Dim sngY1 As Single
        Dim sngY2 As Single
        Dim sngY3 As Single
        Dim sngY4 As Single
        Dim sngX時計止め1 As Single
        Dim sngX時計止め2 As Single
        Dim sngX外径 As Single        ' 寸法１
        Dim sngX外径1 As Single
        Dim sngX外径2 As Single
        Dim sngX内径 As Single        ' 寸法２
        Dim sngX内径1 As Single
        Dim sngX内径2 As Single
        Dim sngY幅 As Single
        Dim sngY幅1 As Single
        Dim sngY幅2 As Single
        Dim sng基準X As Single
        Dim sng基準Y As Single
        Dim sng文字X As Single
        Dim sng文字Y As Single

        sngX2 = 210 '// 外枠
        sngY2 = 174
        sngY3 = 214
        sngY1 = sngY2 - 30
        sngY4 = sngY3 + 30
        sngX時計止め1 = 170
        sngX時計止め2 = sngX2 + 10
        ' The outer-diameter dimension line sits at x 125 with extension lines from 173 to 118.
        ' The inner one sits at x 300 (210 + 90) with extensions from 217 to 307, and the width
        ' line sits at y 260 with ticks from 251 to 267.
        sngX外径 = 125
        sngX外径1 = 173
        sngX外径2 = sngX外径 - 7

        sngX内径 = sngX2 + 90
        sngX内径1 = sngX2 + 7
        sngX内径2 = sngX内径 + 7
        sngY幅 = sngY4 + 16
        sngY幅1 = sngY4 + 7
        sngY幅2 = sngY幅 + 7

        pn1.DashPattern = New Single() {10, 4}
        ' With the first option checked, the leader runs from the button's bottom-right corner to
        ' (175, 187). Otherwise it runs from the bottom-left corner to (215, 187), just outside
        ' the other face.
        If rdo基準点1_1.Checked Then
            sng文字X = btn基準点1.Left + btn基準点1.Width
            sng基準X = 175
        Else
            sng文字X = btn基準点1.Left
            sng基準X = sngX2 + 5
        End If
        sng文字Y = btn基準点1.Top + btn基準点1.Height
        sng基準Y = 187

        g.DrawLine(pn, 180, sngY1, 180, sngY2)
        g.DrawLine(pn, 180, sngY4, 180, sngY3)
        g.DrawLine(pn, sngX2, sngY1, sngX2, sngY2)
        g.DrawLine(pn, sngX2, sngY4, sngX2, sngY3)
        g.DrawLine(pn, 180, sngY1, sngX2, sngY1)
        g.DrawLine(pn, 180, sngY4, sngX2, sngY4)
        g.DrawLine(pn, 180, sngY2, sngX2, sngY2)
        g.DrawLine(pn, 180, sngY3, sngX2, sngY3)

        ' Each pair of diagonals draws an X across one of the two rectangles between the outer and
        ' bore edges.
        g.DrawLine(pn, sngX2, sngY1, 180, sngY2)
        g.DrawLine(pn, sngX2, sngY4, 180, sngY3)
        g.DrawLine(pn, 180, sngY1, sngX2, sngY2)
        g.DrawLine(pn, 180, sngY4, sngX2, sngY3)

        g.DrawLine(pn, sngX外径, sngY1, sngX外径, sngY4)            ' 寸法１
        g.DrawLine(pn, sngX外径1, sngY1, sngX外径2, sngY1)
        g.DrawLine(pn, sngX外径1, sngY4, sngX外径2, sngY4)
        g.DrawLine(pn, sngX内径, sngY2, sngX内径, sngY3)            ' 寸法２
        g.DrawLine(pn, sngX内径1, sngY2, sngX内径2, sngY2)
        g.DrawLine(pn, sngX内径1, sngY3, sngX内径2, sngY3)
        g.DrawLine(pn, 180, sngY幅, sngX2, sngY幅)
        g.DrawLine(pn, 180, sngY幅1, 180, sngY幅2)
        g.DrawLine(pn, sngX2, sngY幅1, sngX2, sngY幅2)
        g.DrawLine(pn, sng文字X, sng文字Y, sng基準X, sng基準Y)
        ' A red long-dash line at y 194, midway between the bore edges at 174 and 214.
        g.DrawLine(pn1, sngX時計止め1, 194, sngX時計止め2, 194)

        ' Switches to a shorter dash for the two face lines drawn between the bore edges.
        pn1.DashPattern = New Single() {5, 3}
        g.DrawLine(pn1, 180, sngY2, 180, sngY3)
        g.DrawLine(pn1, sngX2, sngY2, sngX2, sngY3)

        pn.Dispose()
        pn1.Dispose()
        g.Dispose()

    End Sub

    '// 初期化処理
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Cancelling changes nothing. Confirming reloads the row-0 defaults into the controls
        ' only, without writing them to the database.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "初期化") Then Exit Sub
        データ読込(True)
        ベアリング種類変更()
        状態変更()
        ' A repaint is needed because 状態変更 may have moved the reference button.
        Me.Invalidate()

    End Sub

    '// 作図処理
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim str文字列 As String
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng幅 As Single
        Dim sng基準X As Single
        Dim sng基準Y1 As Single
        Dim sng基準Y2 As Single
        Dim sng第1Y1 As Single
        Dim sng第1Y2 As Single
        Dim lngHandle As Long

        データ書込()
        基準点書込()
        sng外径 = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng外径
        sng内径 = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng内径 '//内径
        sng幅 = gstuベアリング(cbo作図種類.SelectedIndex, cbo呼び.SelectedIndex).sng長さ
        ' The section extends by the width toward +X for the first option and toward −X otherwise;
        ' for example, a reference X of 100 with width 11 gives 基準X of 111 or 89.
        If rdo基準点1_1.Checked Then
            sng基準X = gsng基準点1X + sng幅 '//幅
        Else '//右
            sng基準X = gsng基準点1X - sng幅 '//幅
        End If
        ' Outer and bore edges lie symmetrically about the reference Y. With outer 35 and inner 15
        ' at Y 50, the edges are at 67.5 and 32.5, and at 57.5 and 42.5.
        sng基準Y1 = gsng基準点1Y + (sng外径 * 0.5)
        sng基準Y2 = gsng基準点1Y - (sng外径 * 0.5)
        sng第1Y1 = gsng基準点1Y + (sng内径 * 0.5)
        sng第1Y2 = gsng基準点1Y - (sng内径 * 0.5)
        lngHandle = 命令準備()
        ' A zero handle ends the method here with nothing drawn, but the settings were already
        ' saved above.
        If lngHandle = 0 Then Exit Sub

        ' Each command is _LINE, the start point, the end point and a blank line, separated by
        ' carriage returns. These first four draw the face segments of the upper and lower ring
        ' sections.
        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng基準Y1.ToString("0.####") & vbCr & _
                                    gsng基準点1X.ToString("0.####") & "," & sng第1Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng基準Y2.ToString("0.####") & vbCr & _
                                    gsng基準点1X.ToString("0.####") & "," & sng第1Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)


        str文字列 = "_LINE" & vbCr & sng基準X.ToString("0.####") & "," & sng基準Y1.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng第1Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & sng基準X.ToString("0.####") & "," & sng基準Y2.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng第1Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        ' The next four draw the outer and bore edges across the full width, closing the two
        ' rectangles.
        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng基準Y1.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng基準Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng基準Y2.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng基準Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng第1Y1.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng第1Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng第1Y2.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng第1Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        ' These four draw the diagonals that put an X in each rectangle.
        str文字列 = "_LINE" & vbCr & sng基準X.ToString("0.####") & "," & sng基準Y1.ToString("0.####") & vbCr & _
                                    gsng基準点1X.ToString("0.####") & "," & sng第1Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & sng基準X.ToString("0.####") & "," & sng基準Y2.ToString("0.####") & vbCr & _
                                    gsng基準点1X.ToString("0.####") & "," & sng第1Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng基準Y1.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng第1Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        str文字列 = "_LINE" & vbCr & gsng基準点1X.ToString("0.####") & "," & sng基準Y2.ToString("0.####") & vbCr & _
                                    sng基準X.ToString("0.####") & "," & sng第1Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, str文字列)

        ' When checked, the global reference X moves to the far face, so a later draw that uses
        ' gsng基準点1X starts where this one ended.
        If chk基準点移動.Checked Then
            gsng基準点1X = sng基準X
        End If

    End Sub
    '//=====================================================================
    ' 機能      : 基準点１指定
    ' 返り値    : なし
    ' 機能説明  : なし
    ' 備考      : なし
    '//=====================================================================
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' The form is disabled while 基準点指定 runs and re-enabled after it returns.
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        Me.Enabled = True
    End Sub

End Class
