' Edits one D-cut record for the currently selected figure. On load it reads that figure's
' shaft-diameter rows from TM_軸径 into the combo box and the mstuDカット位置 array. It then reads row 0
' of TM_軸Dカット into the controls and the msng底幅/msng長さ fields. Text edits go through テキスト更新 and
' selection changes through 変更, and both end in 状態変更, which recomputes the shown 縦幅 and warning.
' The return button writes the controls back through the same adapter and dataset that データ読込
' filled, then opens frm軸Dカット and closes this form.
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb

Public Class frm軸Dカット入力

    ''' <summary>
    ''' Shared by both adapters; Fill and Update open and close it themselves.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Holds the TM_軸Dカット table filled by データ読込; データ書込 writes back through this same instance.
    ''' </summary>
    Private setクララ As New DataSet
    Private ada軸Dカット As New OleDbDataAdapter
    ''' <summary>
    ''' One entry per TM_軸径 row in 番号 order, indexed by the combo box's SelectedIndex.
    ''' </summary>
    Public mstuDカット位置() As Dカット位置

    ''' <summary>
    ''' sng径 holds the tip-side diameter; blnテーパ is True when the tip and root diameters differ.
    ''' </summary>
    Public Structure Dカット位置
        Dim sng径 As Single
        Dim sng長さ As Single
        Dim blnテーパ As Boolean
    End Structure

    ''' <summary>
    ''' While True, 変更 ignores combo and checkbox events; it starts True and is cleared only after
    ''' データ読込 succeeds.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any text change and cleared after a commit, so テキスト更新 only reparses a box whose text
    ''' changed.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Name of the text box that has already taken its first mouse click since it was entered;
    ''' empty when none.
    ''' </summary>
    Private mstrTarget As String
    Private msng底幅 As Single
    Private msng長さ As Single
    ''' <summary>
    ''' Computes the flat's chord height from the selected diameter D and bottom width W, and shows
    ''' the first warning that applies, checked in the order taper, width, length. With both sides
    ''' cut it is 2·√((D/2)²−(W/2)²), so D=20 and W=15 give 13.2288. With one side only it is
    ''' 2·√((D/2)²−(W−D/2)²), so the same values give 17.3205.
    ''' </summary>
    Private Sub 状態変更()
        Dim strMSG As String = ""
        Dim sng縦 As Single = 0

        If mstuDカット位置(cbo軸径番号.SelectedIndex).blnテーパ = True Then
            strMSG = "軸がテーパになっています"
        End If

        If mstuDカット位置(cbo軸径番号.SelectedIndex).sng径 > msng底幅 Then
            If chk片側のみ.Checked = True Then
                sng縦 = CSng(Math.Sqrt(Math.Abs((mstuDカット位置(cbo軸径番号.SelectedIndex).sng径 * 0.5) ^ 2 - (msng底幅 - mstuDカット位置(cbo軸径番号.SelectedIndex).sng径 * 0.5) ^ 2)) * 2)
            Else
                sng縦 = CSng(Math.Sqrt(Math.Abs((mstuDカット位置(cbo軸径番号.SelectedIndex).sng径 * 0.5) ^ 2 - (msng底幅 * 0.5) ^ 2)) * 2)
            End If
        Else
            ' When D is not larger than W the height stays 0, and this warning shows only if no
            ' taper warning was set.
            If strMSG = "" Then
                strMSG = "底幅が径以上になっています"
            End If
        End If
        ' Fires when the selected shaft row's length is shorter than the entered length, and only
        ' if no earlier warning was set.
        If strMSG = "" And mstuDカット位置(cbo軸径番号.SelectedIndex).sng長さ < msng長さ Then
            strMSG = "長さが軸長さより長くなっています"
        End If
        lbl注意.Text = strMSG
        lbl縦幅_h.Text = sng縦.ToString("0.####")
    End Sub

    ''' <summary>
    ''' Writes the edits back to the database, then replaces this form with a new frm軸Dカット.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        Dim frm As New frm軸Dカット
        frm.Show()
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim setDb As New DataSet
        Dim viwDb As New DataView
        Dim ol軸Db As OleDbDataAdapter
        Dim mdi As HelpProvider
        Dim i As Integer

        '***** CHM表示準備
        mdi = New HelpProvider
        ' The help file is looked up next to the executable and opened at a topic id.
        mdi.HelpNamespace = Application.StartupPath & "\kurara.chm"

        mdi.SetHelpNavigator(Me, HelpNavigator.TopicId)
        mdi.SetHelpKeyword(Me, "203000")     ' 軸Dカットメニュー

        Connection.ConnectionString = gstr接続文字列

        ' Only rows for the selected figure; the figure number is concatenated into the SQL as a
        ' number.
        ol軸Db = New OleDbDataAdapter("SELECT * FROM TM_軸径 " & "WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

        ol軸Db.Fill(setDb, "TM_軸径")

        viwDb.Table = setDb.Tables("TM_軸径")
        viwDb.Sort = "番号"

        ' ReDim takes an upper bound, so the array has one more slot than there are rows: 3 rows
        ' give indexes 0 to 3.
        ReDim mstuDカット位置(viwDb.Count)

        If viwDb.Count > 0 Then
            For i = 0 To viwDb.Count - 1
                ' Gives item text such as "1 φ20-φ18×50" for 番号 1, tip 20, root 18 and length 50.
                ' The item's index matches the array slot filled below.
                cbo軸径番号.Items.Add(viwDb(i).Item("番号") & " φ" & viwDb(i).Item("先端側径") & "-φ" & viwDb(i).Item("根元側径") & "×" & viwDb(i).Item("長さ"))

                mstuDカット位置(i).sng径 = CSng(viwDb(i).Item("先端側径"))
                mstuDカット位置(i).sng長さ = CSng(viwDb(i).Item("長さ"))
                If viwDb(i).Item("先端側径") = viwDb(i).Item("根元側径") Then
                    mstuDカット位置(i).blnテーパ = False
                Else
                    mstuDカット位置(i).blnテーパ = True
                End If
            Next
        End If

        mstrTarget = ""

        データ読込()
        状態変更()

        ' Loading sets the text boxes, which raises TextChanged; clearing the flag here keeps the
        ' first Validating from reparsing untouched values.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the first TM_軸Dカット row for the selected sub serial number into the fields and
    ''' controls. Events stay suppressed while the controls are set, so 変更 cannot overwrite the
    ''' stored bottom width with diameter − 5. Any failure shows the message and ends the
    ''' application.
    ''' </summary>
    Private Sub データ読込()
        Dim viw軸 As New DataView

        Dim row軸 As DataRowView

        mblnイベント停止 = True
        Try

            '軸Dカットテーブルオープン
            ada軸Dカット = New OleDbDataAdapter _
                                          ("SELECT * FROM TM_軸Dカット " & _
                                           "WHERE 通し番号 = " & gstu選択データ.lng図形サブ通し番号 & ";", Connection)
            ada軸Dカット.Fill(setクララ, "TM_軸Dカット")
            viw軸.Table = setクララ.Tables("TM_軸Dカット")

            row軸 = viw軸(0)
            msng底幅 = row軸("底幅")
            msng長さ = row軸("長さ")


            ' 軸径番号 is stored 1-based and the combo is 0-based, so a stored 1 selects the first
            ' item.
            cbo軸径番号.SelectedIndex = row軸("軸径番号") - 1
            If row軸("基準方向") = True Then
                rdo基準方向_1.Checked = True
            Else
                rdo基準方向_2.Checked = True
            End If

            chk片側のみ.Checked = row軸("片側のみ")

            txt底幅.Text = msng底幅.ToString("0.####")
            txt長さ.Text = msng長さ.ToString("0.####")

            mblnイベント停止 = False
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Copies the controls and fields into the row データ読込 filled. The command builder attached to
    ''' the adapter generates the update command that Update uses. Any failure shows the message and
    ''' ends the application.
    ''' </summary>
    Private Sub データ書込()
        Dim viw軸 As New DataView
        Dim row軸 As DataRowView
        Dim ocb As New OleDbCommandBuilder

        Try

            '入力内容を書込
            viw軸.Table = setクララ.Tables("TM_軸Dカット")
            row軸 = viw軸(0)


            row軸("軸径番号") = cbo軸径番号.SelectedIndex + 1
            row軸("基準方向") = rdo基準方向_1.Checked
            row軸("片側のみ") = chk片側のみ.Checked
            row軸("底幅") = msng底幅
            row軸("長さ") = msng長さ

            ocb.DataAdapter = ada軸Dカット
            ada軸Dカット.Update(setクララ, "TM_軸Dカット")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' In a text box, Enter commits the value. The first Enter selects all the text, and an Enter
    ''' while all of it is selected moves to the next control. Elsewhere, Enter moves focus at once.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdo基準方向_1.KeyPress, rdo基準方向_2.KeyPress, txt底幅.KeyPress, txt長さ.KeyPress, cbo軸径番号.KeyPress, chk片側のみ.KeyPress
        Dim Key As Short

        Key = Asc(e.KeyChar)
        Select Case Key
            Case System.Windows.Forms.Keys.Enter
                If TypeOf (sender) Is TextBox Then
                    Dim tbx As TextBox = CType(sender, TextBox)

                    テキスト更新(sender)

                    If tbx.SelectionLength <> Len(tbx.Text) Then
                        tbx.SelectionStart = 0
                        tbx.SelectionLength = Len(tbx.Text)
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If

                'Keyを処理済みにして制御が渡らないようにする
                e.Handled = True

        End Select

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt長さ.Enter, txt底幅.Enter
        Dim tbx As TextBox
        tbx = CType(sender, TextBox)
        tbx.SelectAll()
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt底幅.MouseDown, txt長さ.MouseDown
        Dim tbx As TextBox
        tbx = CType(sender, TextBox)

        ' Selects all only on the first click after entering, so later clicks can place the caret.
        If mstrTarget <> tbx.Name Then
            mstrTarget = tbx.Name
            tbx.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears the first-click marker so the next entry selects all again; txt底幅 uses Leave while
    ''' txt長さ uses LostFocus.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt底幅.Leave, txt長さ.LostFocus
        Dim tbx As TextBox
        tbx = CType(sender, TextBox)

        If mstrTarget = tbx.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキストボックス_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt底幅.TextChanged, txt長さ.TextChanged
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Commits the value when focus leaves the box.
    ''' </summary>
    Private Sub テキストボックス_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt底幅.Validating, txt長さ.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Parses the box's text into the matching field and rewrites the box with the formatted value.
    ''' The fallback starts as the current field value, so non-numeric text such as "abc" restores
    ''' the previous value. Numbers are clamped to 0.001..9999.999, so "12345" becomes 9999.999 and
    ''' "0" becomes 0.001.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim tbx As TextBox
        Dim sng数値 As Single

        tbx = CType(sender, TextBox)

        If mbln編集中 = False Then Exit Sub

        ' Any box other than txt底幅 is treated as the length box.
        Select Case tbx.Name
            Case "txt底幅"
                sng数値 = msng底幅
            Case Else
                sng数値 = msng長さ
        End Select

        If IsNumeric(tbx.Text) Then
            If tbx.Text > 9999.999F Then
                sng数値 = 9999.999
            ElseIf tbx.Text < 0.001F Then
                sng数値 = 0.001
            Else
                sng数値 = CSng(tbx.Text)
            End If
        End If
        tbx.Text = sng数値.ToString("0.####")

        Select Case tbx.Name
            Case "txt底幅"
                msng底幅 = sng数値
            Case Else
                msng長さ = sng数値
        End Select

        状態変更()
        mbln編集中 = False


    End Sub

    ''' <summary>
    ''' Fixed Enter order: combo, the checked radio button, checkbox, bottom width, length, then
    ''' back to the combo. Other senders leave focus where it is.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is cbo軸径番号 Then
            If rdo基準方向_1.Checked = True Then
                rdo基準方向_1.Focus()
            Else
                rdo基準方向_2.Focus()
            End If
        ElseIf sender Is rdo基準方向_1 Or sender Is rdo基準方向_2 Then
            chk片側のみ.Focus()

        ElseIf sender Is chk片側のみ Then
            txt底幅.Focus()
        ElseIf sender Is txt底幅 Then
            txt長さ.Focus()
        ElseIf sender Is txt長さ Then
            cbo軸径番号.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Choosing another diameter resets the bottom width to that diameter minus 5, so 20 gives 15.
    ''' Both the combo and the checkbox request a repaint, since the sketch depends on the one-side
    ''' flag, and then a recompute.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo軸径番号.SelectedIndexChanged, chk片側のみ.Click

        If mblnイベント停止 = True Then Exit Sub

        Me.Invalidate()
        If sender Is cbo軸径番号 Then
            msng底幅 = mstuDカット位置(cbo軸径番号.SelectedIndex).sng径 - 5
            txt底幅.Text = msng底幅.ToString("0.####")
        End If
        状態変更()
    End Sub

    ''' <summary>
    ''' Draws a fixed-pixel sketch from the current checkbox state: an 80-pixel circle for the shaft
    ''' section at (60,231), flat lines at x=70 and x=130, a side-view box from x=270, and dimension
    ''' lines.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = Me.CreateGraphics
        Dim Pen_K As New Pen(Color.Black, 1)
        Dim Pen_R As New Pen(Color.Red, 1)

        Dim sngY0 As Single = 231
        Dim sngY1 As Single = 311

        Dim sngX0 As Single = 60
        Dim sngX5 As Single = 140
        Dim sngX1 As Single = 270
        Dim sngX1_1 As Single = sngX1 + 50

        Dim sngW0 As Single = 246
        Dim sngW1 As Single = 296

        Dim sngWx1 As Single

        Dim sngX11 As Single = 70
        Dim sngX12 As Single = 130
        Dim sngX13 As Single = sngX1 + 30

        Dim sng縦幅y2 As Single
        Dim sng縦幅y1 As Single

        Dim sng縦幅x1 As Single
        Dim sng長x1 As Single
        Dim sng長y1 As Single

        Dim sngサイズ1w1 As Single
        Dim sngサイズ1w2 As Single
        Dim sng長さ線y1 As Single
        Dim sng長さ線y2 As Single


        Dim sng底幅x1 As Single
        Dim sng底幅x2 As Single
        Dim sng底幅w1 As Single
        Dim sng底幅w2 As Single


        sngサイズ1w1 = sngX0 - 7
        sngサイズ1w2 = sngX5 + 7
        sng長さ線y1 = sngY0 - 7
        sng長さ線y2 = sngY1 + 7

        sngWx1 = 220

        ' The horizontal dimension line sits 10 pixels below txt底幅, so moving that box moves the
        ' line.
        sng底幅x1 = txt底幅.Top + txt底幅.Height + 10
        sng底幅x2 = sng底幅x1 - 7
        sng底幅w1 = sngW0 - 7
        sng底幅w2 = sngX12 + 7

        sng縦幅y2 = sngY0 - 7

        sng縦幅x1 = sngX1 - 7

        sng長x1 = sngX1 - 7

        ' In one-side mode the left extension line starts at the circle's left edge, x=60, and the
        ' left flat line is not drawn. Otherwise it starts at x=70.
        If chk片側のみ.Checked = True Then
            sng長y1 = sngX0
            sng縦幅y1 = 257

        Else
            sng長y1 = sngX11
            sng縦幅y1 = sng底幅w1
        End If

        ' Red lines are dashed 10 pixels on, 4 off.
        Pen_R.DashPattern = New Single() {10, 4}
        '軸
        g.DrawArc(Pen_K, sngX0, sngY0, 80, 80, 0, 360)

        '底幅
        If chk片側のみ.Checked = False Then g.DrawLine(Pen_K, sngX11, sngW0, sngX11, sngW1)
        g.DrawLine(Pen_K, sngX12, sngW0, sngX12, sngW1)


        g.DrawLine(Pen_K, sngX1, sngY0, sngX1, sngY1)
        g.DrawLine(Pen_K, sngX1, sngY0, sngX1_1, sngY0)
        g.DrawLine(Pen_K, sngX1, sngY1, sngX1_1, sngY1)

        g.DrawLine(Pen_K, sngX1, sngW0, sngX13, sngW0)
        g.DrawLine(Pen_K, sngX1, sngW1, sngX13, sngW1)
        g.DrawLine(Pen_K, sngX13, sngW0, sngX13, sngW1)

        g.DrawLine(Pen_K, sngX1, sngW0, sngX13, sngW1)
        g.DrawLine(Pen_K, sngX1, sngW1, sngX13, sngW0)


        g.DrawLine(Pen_K, sng長y1, sng底幅x1, sngX12, sng底幅x1)

        g.DrawLine(Pen_K, sng長y1, sng底幅x2, sng長y1, sng縦幅y1)
        g.DrawLine(Pen_K, sngX12, sng底幅x2, sngX12, sng底幅w1)
        g.DrawLine(Pen_K, sngX1, sng底幅x1, sngX13, sng底幅x1)
        g.DrawLine(Pen_K, sngX1, sng底幅x2, sngX1, sng縦幅y2)
        g.DrawLine(Pen_K, sngX13, sng底幅x2, sngX13, sng底幅w1)



        'サイズ指示線
        g.DrawLine(Pen_K, sngWx1, sngW0, sngWx1, sngW1)
        g.DrawLine(Pen_K, sng底幅w2, sngW0, sng長x1, sngW0)
        g.DrawLine(Pen_K, sng底幅w2, sngW1, sng長x1, sngW1)

        '長さ
        g.DrawLine(Pen_R, sngサイズ1w1, 271, sngサイズ1w2, 271)
        g.DrawLine(Pen_R, 100, sng長さ線y1, 100, sng長さ線y2)

        '縦幅
        g.DrawLine(Pen_R, sng縦幅x1, 271, sngX1_1, 271)

        ' The pens and the Graphics created above are disposed at the end of each paint.
        Pen_K.Dispose()
        Pen_R.Dispose()
        g.Dispose()
    End Sub

End Class
