' Lets the user edit one shaft-key record of the selected figure and draws a sketch of the key
' slot. On load, the diameter combo is filled from TM_軸径, then the TM_軸キー row is read into fields
' and controls. Typed values are checked and stored by テキスト更新, and the Enter key moves focus in a
' fixed order through タブ管理. Changing the diameter or the arc checkbox refreshes the taper notice
' and repaints the sketch. The Back button writes the row back and opens frm軸キー.
Imports C1.Win.C1TrueDBGrid
Imports System
Imports System.Data
Imports System.ComponentModel.CancelEventArgs
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class frm軸キー入力
    ''静的変数定義
    '''''''''''''''''''''''''''''''''''''''''
    'データベース接続用オブジェクト
    Dim Connection As New OleDbConnection
    ''' <summary>
    ''' Holds the TM_軸キー table filled by データ読込 and saved by データ書込 through ada軸キー; both read and
    ''' write only the row at index 0.
    ''' </summary>
    Dim setクララ As New DataSet
    Dim ada軸キー As New OleDbDataAdapter
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged and Click events raised while データ読込 fills the
    ''' controls skip 変更; it is cleared only after every control is set.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by TextChanged and cleared by テキスト更新, so a value is re-parsed only when the text was
    ''' typed after the last commit.
    ''' </summary>
    Dim mbln編集中 As Boolean = False
    Dim mstrTarget As String                 '最後にクリックで反転させたテキストボックス
    ''' <summary>
    ''' These four values are what データ書込 saves; the text boxes only show them formatted.
    ''' </summary>
    Dim msng距離 As Single
    Dim msng長さ As Single
    Dim msng幅 As Single
    Dim msng深さ As Single
    ''' <summary>
    ''' Indexed by combo position: True when the tip and root diameters of that row differ.
    ''' </summary>
    Dim mblnテーパ() As Boolean
    Private Sub 状態変更()
        If mblnテーパ(cbo軸径番号.SelectedIndex) Then
            lbl注意.Text = "軸がテーパになっています"
        Else
            lbl注意.Text = ""
        End If
        If chk基準側円弧.Checked = True Then
            lbl距離.Enabled = True
            txt距離.Enabled = True
        Else
            lbl距離.Enabled = False
            txt距離.Enabled = False
        End If
    End Sub

    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' The record is saved before the list form opens, so that form sees the edited values.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        Dim frm As New frm軸キー
        frm.Show()
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ada軸径 As OleDbDataAdapter
        Dim setクララ軸径 As New DataSet
        Dim odv As New DataView
        Dim hp As New HelpProvider

        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "200010")

        Connection.ConnectionString = gstr接続文字列
        ada軸径 = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        ada軸径.Fill(setクララ軸径, "TM_軸径")
        odv.Table = setクララ軸径.Tables("TM_軸径")
        ' Sorting by 番号 keeps combo positions in number order; データ読込 and データ書込 convert between
        ' 軸径番号 and combo index by ±1, which assumes the numbers run 1, 2, 3… in that order.
        odv.Sort = "番号"
        ' ReDim gives Count+1 elements (0 to Count), so every combo index has a flag.
        ReDim mblnテーパ(odv.Count)
        If odv.Count > 0 Then
            For i = 0 To odv.Count - 1
                ' For example, 番号 1, 先端側径 20, 根元側径 25 and 長さ 40 give the item "1 φ20-φ25×40".
                cbo軸径番号.Items.Add(odv.Item(i)("番号") & " φ" & odv.Item(i)("先端側径") & "-φ" & odv.Item(i)("根元側径") & "×" & odv.Item(i)("長さ"))
                If odv.Item(i)("先端側径") = odv.Item(i)("根元側径") Then
                    mblnテーパ(i) = False
                Else
                    mblnテーパ(i) = True
                End If
            Next
        End If
        ' The 幅公差 value in the record is the index of these four items, stored and restored as is.
        With cbo幅公差.Items
            .Add("無し")
            .Add("SH用")
            .Add("新JIS")
            .Add("旧JIS")
        End With

        mstrTarget = ""
        データ読込()
        状態変更()
        ' Setting the text boxes in データ読込 raised TextChanged, so the flag is reset here; otherwise
        ' the first Validating would re-parse unchanged text.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub データ読込()
        Dim rec As DataRowView
        Dim odv As New DataView

        mblnイベント停止 = True
        Try
            ada軸キー = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 通し番号 = " & gstu選択データ.lng図形サブ通し番号 & ";", Connection)
            ada軸キー.Fill(setクララ, "TM_軸キー")
            odv.Table = setクララ.Tables("TM_軸キー")
            rec = odv.Item(0)
            msng距離 = CType(rec("距離"), Single)
            msng長さ = CType(rec("長さ"), Single)
            msng幅 = CType(rec("幅"), Single)
            msng深さ = CType(rec("深さ"), Single)
            ' 軸径番号 3 selects combo index 2.
            cbo軸径番号.SelectedIndex = rec("軸径番号") - 1
            If rec("基準方向") = True Then
                rdo基準方向_1.Checked = True
            Else
                rdo基準方向_2.Checked = True
            End If
            chk基準側円弧.Checked = CType(rec("基準側円弧"), Boolean)
            ' "0.####" drops trailing zeros: 12.5 shows as "12.5" and 3 as "3".
            txt距離.Text = msng距離.ToString("0.####")
            txt長さ.Text = msng長さ.ToString("0.####")
            txt幅.Text = msng幅.ToString("0.####")
            cbo幅公差.SelectedIndex = rec("幅公差")
            txt深さ.Text = msng深さ.ToString("0.####")
            mblnイベント停止 = False
        Catch ex As Exception
            ' Any read error shows the message and End stops the whole application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
    Private Sub データ書込()
        Dim ocb As OleDbCommandBuilder
        Dim rec As DataRowView
        Dim odv As New DataView

        ocb = New OleDbCommandBuilder
        Try
            odv.Table = setクララ.Tables("TM_軸キー")
            rec = odv.Item(0)
            ' Reverses the load mapping: combo index 2 is stored as 軸径番号 3.
            rec("軸径番号") = cbo軸径番号.SelectedIndex + 1
            rec("基準方向") = rdo基準方向_1.Checked
            rec("基準側円弧") = chk基準側円弧.Checked
            rec("距離") = msng距離
            rec("長さ") = msng長さ
            rec("幅") = msng幅
            rec("深さ") = msng深さ
            rec("幅公差") = cbo幅公差.SelectedIndex
            rec("深さ") = msng深さ
            ' The command builder generates the UPDATE command from the adapter's SELECT so that
            ' Update can write the changed row.
            ocb.DataAdapter = ada軸キー
            ada軸キー.Update(setクララ, "TM_軸キー")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo幅公差.KeyPress, txt長さ.KeyPress, txt深さ.KeyPress, txt距離.KeyPress, txt幅.KeyPress, rdo基準方向_2.KeyPress, rdo基準方向_1.KeyPress, cbo軸径番号.KeyPress, chk基準側円弧.KeyPress
        Dim kc As Short = Asc(e.KeyChar)
        ' Only the Enter key is handled; other keys pass through.
        If kc = 13 Then
            If TypeOf sender Is TextBox Then
                Dim tbx As TextBox = CType(sender, TextBox)
                テキスト更新(sender)
                ' The first Enter commits the value and selects all of it; a second Enter, with
                ' all text already selected, moves on. Setting Text in テキスト更新 clears the
                ' selection, so a commit always takes the first branch.
                If tbx.SelectionLength <> Len(tbx.Text) Then
                    tbx.SelectionStart = 0
                    tbx.SelectionLength = Len(tbx.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marking the key handled stops the beep a single-line box gives on Enter.
            e.Handled = True        'ビープ音停止
        End If
    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt長さ.Enter, txt幅.Enter, txt深さ.Enter, txt距離.Enter
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        txt.SelectAll()
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt長さ.MouseDown, txt幅.MouseDown, txt深さ.MouseDown, txt距離.MouseDown
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Only the first click after entering a box selects all; later clicks place the caret
        ' normally.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt長さ.Leave, txt幅.Leave, txt深さ.Leave, txt距離.Leave
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Clearing the name lets the next click after returning to this box select all again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt長さ.TextChanged, txt幅.TextChanged, txt深さ.TextChanged, txt距離.TextChanged
        mbln編集中 = True
    End Sub
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt長さ.Validating, txt幅.Validating, txt深さ.Validating, txt距離.Validating
        テキスト更新(sender)
    End Sub
    Private Sub テキスト更新(ByVal sender As Object)
        Dim tmp As Single

        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' With no typing since the last commit, the stored value and text are left as they are.
        If mbln編集中 = False Then Exit Sub
        Select Case txt.Name
            Case "txt距離"
                If IsNumeric(txt.Text) Then
                    If CType(txt.Text, Double) > 9999.999! Then
                        msng距離 = 9999.999
                    ElseIf CType(txt.Text, Double) < 0 Then
                        msng距離 = 0
                    Else
                        msng距離 = txt.Text
                    End If
                End If
                txt.Text = msng距離.ToString("0.####")
            ' 長さ, 幅 and 深さ share one path: the current value is copied into tmp, checked, then
            ' written back to the matching field.
            Case Else
                Select Case txt.Name
                    Case "txt長さ"
                        tmp = msng長さ
                    Case "txt幅"
                        tmp = msng幅
                    Case Else
                        tmp = msng深さ
                End Select
                If IsNumeric(txt.Text) Then
                    If CType(txt.Text, Double) > 9999.999! Then
                        tmp = 9999.999
                    ElseIf CType(txt.Text, Double) < 0.001! Then
                        tmp = 0.001
                    Else
                        tmp = txt.Text
                    End If
                End If
                txt.Text = tmp.ToString("0.####")
                Select Case txt.Name
                    Case "txt長さ"
                        msng長さ = tmp
                    Case "txt幅"
                        msng幅 = tmp
                    Case Else
                        msng深さ = tmp
                End Select
        End Select
        ' Reset after the reformatting, because setting Text raised TextChanged and set the flag
        ' again.
        mbln編集中 = False
    End Sub
    Private Sub タブ管理(ByVal sender As Object)
        ' Focus cycles combo → checked radio → checkbox → 距離 (or 長さ when 距離 is disabled) → 長さ → 幅
        ' → 幅公差 → 深さ → combo.
        If sender Is cbo軸径番号 Then
            If rdo基準方向_1.Checked Then rdo基準方向_1.Focus() Else rdo基準方向_2.Focus()
        ElseIf sender Is rdo基準方向_1 Or sender Is rdo基準方向_2 Then
            chk基準側円弧.Focus()
        ElseIf sender Is chk基準側円弧 Then
            If txt距離.CanFocus Then txt距離.Focus() Else txt長さ.Focus()
        ElseIf sender Is txt距離 Then
            txt長さ.Focus()
        ElseIf sender Is txt長さ Then
            txt幅.Focus()
        ElseIf sender Is txt幅 Then
            cbo幅公差.Focus()
        ElseIf sender Is cbo幅公差 Then
            txt深さ.Focus()
        ElseIf sender Is txt深さ Then
            cbo軸径番号.Focus()
        End If
    End Sub
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo軸径番号.SelectedIndexChanged, chk基準側円弧.Click
        ' Ignores events raised while データ読込 is filling the controls.
        If mblnイベント停止 Then Exit Sub
        状態変更()
        ' Invalidate raises Paint, so the sketch follows the arc checkbox.
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Draws the slot in fixed pixel positions: the body spans y 227 to 257, and its right end is a
    ''' half circle at x 210..240. Dimension lines show the length, width and reference distance; a
    ''' leader runs from below the arc checkbox to the slot's left corner.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics
        Dim p As Pen
        Dim pr As Pen
        Dim sngY35 As Single
        Dim sngY95 As Single
        Dim sngY117 As Single
        Dim sngY150 As Single
        Dim sngY170 As Single
        Dim sngY180 As Single
        Dim sngX45 As Single
        Dim sngX15 As Single
        Dim sngX23 As Single
        Dim sngX73 As Single
        Dim sngX87 As Single
        Dim sngX100 As Single
        Dim sngX105 As Single
        Dim sngX160 As Single
        Dim sngX190 As Single
        Dim sngX200 As Single
        Dim sngX239 As Single
        Dim sngX17_1 As Single
        Dim sngX19_1 As Single
        Dim sngX20_1 As Single

        g = Me.CreateGraphics()
        p = New Pen(Color.Black, 1)
        pr = New Pen(Color.Red, 1)

        sngY35 = 227
        sngY95 = 257
        sngX160 = 130
        sngX190 = sngX160 + 110
        sngX23 = sngX190 - 15
        sngX239 = sngX190 - 30
        sngX15 = 235
        sngX73 = 249
        sngX105 = sngX190 + 7
        sngY170 = sngY35 - 15
        sngY180 = sngY170 - 7
        sngY150 = sngY35
        sngX17_1 = sngX15 - 7
        sngX19_1 = sngX190 + 65
        sngX200 = sngX190
        sngX20_1 = sngX19_1 + 7
        ' The leader's start is taken from the checkbox's position, so it follows the checkbox if
        ' the layout moves.
        sngX100 = chk基準側円弧.Left + 75
        sngX87 = chk基準側円弧.Top + chk基準側円弧.Height
        sngX45 = sngX160 + 7
        sngY117 = sngY35 - 7
        pr.DashPattern = New Single() {10, 4}

        Dim sngX30 As Single
        Dim sngY160 As Single
        Dim sngX30d As Single
        Dim sngX30u As Single
        Dim sngY90 As Single
        Dim sngY175 As Single
        ' With the left arc, the straight edges start at the arc center (x 145) and the reference
        ' mark moves out to x 30. Without it, the edges start at x 130, the same point as the
        ' reference mark.
        If chk基準側円弧.Checked Then
            sngY160 = sngX160 + 15
            sngY90 = 30
            sngY175 = sngY35
        Else
            sngY160 = sngX160
            sngY90 = sngX160
            sngY175 = sngY35 - 7
        End If
        sngX30 = sngY90 - 7
        sngX30d = sngY90 + 7
        sngX30u = sngX30d + 7

        ' The short horizontal tick and the vertical line at sngY90 form the reference mark; the
        ' red dashed line drawn later is the center line running right from it.
        g.DrawLine(p, sngX30, 242, sngX30d, 242)
        g.DrawLine(p, sngY90, sngX15, sngY90, sngX73)
        g.DrawLine(p, sngY160, sngY35, sngX23, sngY35)
        g.DrawLine(p, sngY160, sngY95, sngX23, sngY95)
        g.DrawArc(p, sngX239, sngY35, 30, 30, -90, 180)
        If chk基準側円弧.Checked Then
            g.DrawArc(p, sngX160, sngY35, 30, 30, 90, 180)
        End If
        ' Length dimension at y 212, from x 130 to 240.
        g.DrawLine(p, sngX160, sngY170, sngX190, sngY170)
        g.DrawLine(p, sngX160, sngY180, sngX160, sngY175)
        g.DrawLine(p, sngX190, sngY180, sngX190, sngY150)
        ' Width dimension at x 305, between the top and bottom edges.
        g.DrawLine(p, sngX19_1, sngY35, sngX19_1, sngY95)
        g.DrawLine(p, sngX200, sngY35, sngX20_1, sngY35)
        g.DrawLine(p, sngX200, sngY95, sngX20_1, sngY95)
        g.DrawLine(p, sngX100, sngX87, sngX45, sngY117)
        ' The distance dimension is grey when the arc is off, matching the disabled 距離 box.
        If chk基準側円弧.Checked = False Then
            p.Color = Color.Gray
        End If
        g.DrawLine(p, 30, sngY170, sngX160, sngY170)
        g.DrawLine(p, 30, sngY180, 30, sngX17_1)

        g.DrawLine(pr, sngX30u, 242, sngX105, 242)

        p.Dispose()
        pr.Dispose()
        g.Dispose()

    End Sub

End Class
