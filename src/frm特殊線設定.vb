' Edits the settings of one special line: a width and an extra length for the shortening line and,
' when gstu特殊線.bln断面曲線有り is set, a width and an extra length for the section curve. Load copies
' the values from gstu特殊線 into private fields and text boxes. Each box commits its text to a field
' through テキスト更新 on the Enter key or on Validating, clamping and reformatting it. Only the back
' button copies the fields back to gstu特殊線 and closes the form, while Paint draws a fixed sketch
' of both line types.
Option Explicit On
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.Win.C1TrueDBGrid

Public Class frm特殊線設定
    ''' <summary>
    ''' Raised while データ読込 fills the text boxes and lowered when it finishes.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged and cleared after a commit, so テキスト更新 re-parses a box only after its
    ''' text has changed.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the box that last took a mouse-down select-all, so only the first click into a box
    ''' selects everything and later clicks place the caret normally.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' Working copies of the four values; they reach gstu特殊線 only through データ書込.
    ''' </summary>
    Private msng短縮線_幅 As Single
    Private msng短縮線_余分長さ As Single
    Private msng断面曲線_幅 As Single
    Private msng断面曲線_余分長さ As Single

#Region "ボタンイベント関連"
    ''' <summary>
    ''' 戻るボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' A button click normally validates the focused box first, so a pending edit is already in
        ' the fields when データ書込 copies them.
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        Me.Close()
    End Sub
#End Region

#Region "フォーム関連"

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm特殊線設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' F1 on this form opens the given topic of the help file beside the executable.
        Dim hp As New HelpProvider
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "202060")

        lblタイトル.Text = gstu特殊線.str名称
        mstrTarget = ""

        データ読込()
        ' With a section curve the second column of controls is shown and the button moves right;
        ' otherwise the form is narrowed to 263 so only the shortening-line column remains.
        If gstu特殊線.bln断面曲線有り Then
            lbl項目タイトル2.Visible = True
            lbl断面曲線_幅.Visible = True
            txt断面曲線_幅.Visible = True
            lbl断面曲線_余分長さ.Visible = True
            txt断面曲線_余分長さ.Visible = True
            btn戻る.Left = 328
        Else
            Me.Width = 263
        End If
        ' Filling the boxes raised TextChanged, so the flag is reset here; otherwise leaving a box
        ' untouched would re-parse it.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Copies the shared values into the fields and shows them. The section-curve fields are loaded
    ''' only when that curve exists.
    ''' </summary>
    Private Sub データ読込()
        mblnイベント停止 = True

        msng短縮線_幅 = gstu特殊線.sng短縮線_幅
        msng短縮線_余分長さ = gstu特殊線.sng短縮線_余分長さ

        ' "0.####" shows up to four decimals without trailing zeros, e.g. 1.5 shows as "1.5" and 2
        ' shows as "2".
        txt短縮線_幅.Text = msng短縮線_幅.ToString("0.####")
        txt短縮線_余分長さ.Text = msng短縮線_余分長さ.ToString("0.####")

        If gstu特殊線.bln断面曲線有り Then
            msng断面曲線_幅 = gstu特殊線.sng断面曲線_幅
            msng断面曲線_余分長さ = gstu特殊線.sng断面曲線_余分長さ

            txt断面曲線_幅.Text = msng断面曲線_幅.ToString("0.####")
            txt断面曲線_余分長さ.Text = msng断面曲線_余分長さ.ToString("0.####")
        End If

        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Section-curve values are written back only when the curve exists, so otherwise the shared
    ''' values stay as they were.
    ''' </summary>
    Private Sub データ書込()
        gstu特殊線.sng短縮線_幅 = msng短縮線_幅
        gstu特殊線.sng短縮線_余分長さ = msng短縮線_余分長さ

        If gstu特殊線.bln断面曲線有り Then
            gstu特殊線.sng断面曲線_幅 = msng断面曲線_幅
            gstu特殊線.sng断面曲線_余分長さ = msng断面曲線_余分長さ
        End If
    End Sub

#End Region

#Region "テキスト関連"

    ''' <summary>
    ''' Handles only Enter (13). The first press commits the text and selects it all; a second
    ''' press, with everything already selected, moves focus via タブ管理. Handled stops the default key
    ''' handling.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
                txt短縮線_幅.KeyPress, _
                txt短縮線_余分長さ.KeyPress, _
                txt断面曲線_幅.KeyPress, _
                txt断面曲線_余分長さ.KeyPress

        Dim intAsc As Short
        intAsc = Asc(e.KeyChar)

        Select Case intAsc
            Case 13
                Dim txt As TextBox
                txt = CType(sender, TextBox)
                テキスト更新(sender)
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                txt短縮線_幅.Enter, _
                txt短縮線_余分長さ.Enter, _
                txt断面曲線_幅.Enter, _
                txt断面曲線_余分長さ.Enter

        Dim txt As TextBox
        txt = CType(sender, TextBox)
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting on mouse-down only when mstrTarget changes keeps a second click from undoing the
    ''' user's caret placement.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
                txt短縮線_幅.MouseDown, _
                txt短縮線_余分長さ.MouseDown, _
                txt断面曲線_幅.MouseDown, _
                txt断面曲線_余分長さ.MouseDown
        Dim txt As TextBox
        txt = CType(sender, TextBox)

        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                txt短縮線_幅.Leave, _
                txt短縮線_余分長さ.Leave, _
                txt断面曲線_幅.Leave, _
                txt断面曲線_余分長さ.Leave
        Dim txt As TextBox
        txt = CType(sender, TextBox)

        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub
    ''' <summary>
    ''' Fires for programmatic changes too, including those made by データ読込 and テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txt短縮線_幅.TextChanged, _
            txt短縮線_余分長さ.TextChanged, _
            txt断面曲線_幅.TextChanged, _
            txt断面曲線_余分長さ.TextChanged
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Commits the value whenever focus leaves a box, so typed text is never left unparsed.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
                txt短縮線_幅.Validating, _
                txt短縮線_余分長さ.Validating, _
                txt断面曲線_幅.Validating, _
                txt断面曲線_余分長さ.Validating
        テキスト更新(sender)
    End Sub


    ''' <summary>
    ''' Parses one box into its field. Widths clamp to 0.001–99.999 and extra lengths to 0–99.999;
    ''' non-numeric text keeps the previous field value. For example, "120" becomes 99.999, and
    ''' "abc" with a previous 1.5 is redisplayed as "1.5".
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txt As TextBox
        Dim sngValue As Single

        txt = CType(sender, TextBox)

        If mbln編集中 Then
            Select Case txt.Name
                Case "txt短縮線_幅", "txt断面曲線_幅"
                    Select Case txt.Name
                        Case "txt短縮線_幅"
                            sngValue = msng短縮線_幅
                        Case Else
                            sngValue = msng断面曲線_幅
                    End Select
                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 99.999! Then
                            sngValue = 99.999
                        ElseIf CDbl(txt.Text) < 0.001! Then
                            sngValue = 0.001
                        Else
                            sngValue = CType(txt.Text, Single)
                        End If
                    End If

                    ' Rewriting the text raises TextChanged and sets mbln編集中 again; the reset at
                    ' the end of the method must therefore come after this.
                    txt.Text = sngValue.ToString("0.####")

                    Select Case txt.Name
                        Case "txt短縮線_幅"
                            msng短縮線_幅 = sngValue
                        Case Else
                            msng断面曲線_幅 = sngValue
                    End Select

                ' Covers both extra-length boxes, whose lower limit is 0 rather than 0.001.
                Case Else

                    Select Case txt.Name
                        Case "txt短縮線_余分長さ"
                            sngValue = msng短縮線_余分長さ
                        Case Else
                            sngValue = msng断面曲線_余分長さ
                    End Select

                    If IsNumeric(txt.Text) Then
                        If CDbl(txt.Text) > 99.999! Then
                            sngValue = 99.999
                        ElseIf CDbl(txt.Text) < 0 Then
                            sngValue = 0
                        Else
                            sngValue = CType(txt.Text, Single)
                        End If
                    End If

                    txt.Text = sngValue.ToString("0.####")

                    Select Case txt.Name
                        Case "txt短縮線_余分長さ"
                            msng短縮線_余分長さ = sngValue
                        Case Else
                            msng断面曲線_余分長さ = sngValue
                    End Select

            End Select

            mbln編集中 = False
        End If

    End Sub

    ''' <summary>
    ''' Cycles focus through the boxes in order. A hidden section-curve box cannot take focus, so
    ''' the shortening pair then wraps onto itself.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is txt短縮線_幅 Then
            txt短縮線_余分長さ.Focus()
        ElseIf sender Is txt短縮線_余分長さ Then
            If txt断面曲線_幅.CanFocus Then
                txt断面曲線_幅.Focus()
            Else
                txt短縮線_幅.Focus()
            End If
        ElseIf sender Is txt断面曲線_幅 Then
            txt断面曲線_余分長さ.Focus()
        ElseIf sender Is txt断面曲線_余分長さ Then
            txt短縮線_幅.Focus()
        End If
    End Sub
#End Region


#Region "画面登録処理"
    ''' <summary>
    ''' Draws the sketch at fixed pixel coordinates. On the left is a band whose edges break between
    ''' x 65 and 75, with a dimension over the gap and an extra-length marker. On the right, only
    ''' with a section curve, a band is cut by a curve.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim point2() As Point
        Dim g As System.Drawing.Graphics = Me.CreateGraphics()
        Dim myPen1 As New Pen(Color.Black, 1)
        Dim dashPen As New Pen(Color.Red, 1)
        Dim dotPen As New Pen(Color.Green, 1)

        Dim ptTest0 As Point
        Dim ptTest1 As Point
        Dim ptTest2 As Point
        Dim ptTest3 As Point
        Dim Y外枠Y1 As Single = 127.0
        Dim Y1, Y2, Y3, Y寸法補助, Y曲線寸法補助 As Single
        Dim Y外枠Y2 As Single = 187.0
        Dim Y曲線下 As Single
        Dim X1, X2, X3, X4, X6, X7, X8, X9 As Single
        Dim X線余分X1, X線余分X2, X線余分X3, X線余分X4 As Single
        Dim X寸法端X1, X寸法端X2, X寸法端X3, X寸法端X4 As Single
        ' Edge lines extend 10 beyond the band: 117 above and 197 below.
        Dim Y端線上 As Single = Y外枠Y1 - 10
        Dim Y端線下 As Single = Y外枠Y2 + 10

        X1 = 40.0
        X2 = 100.0
        X3 = 65.0
        X4 = 75.0
        X6 = 272.0
        X7 = 332.0
        X8 = 297.0
        X9 = 307.0

        Y1 = 145.0
        Y曲線下 = 169.0
        ' Dimension line at y 102 with ticks from 95 down to 110; on the curve side, the left tick
        ' stops at 138 near the curve.
        Y2 = Y端線上 - 15
        Y3 = Y2 - 7
        Y寸法補助 = Y端線上 - 7
        Y曲線寸法補助 = Y1 - 7

        ' Extra-length marker at x 115 (122 for its tick ends); the extension lines start at 82
        ' and 107, just right of the gap and the band end.
        X線余分X1 = X2 + 15
        X線余分X2 = X線余分X1 + 7
        X寸法端X1 = X4 + 7
        X寸法端X2 = X2 + 7

        X線余分X3 = X7 + 15
        X線余分X4 = X線余分X3 + 7
        X寸法端X3 = X9 + 7
        X寸法端X4 = X7 + 7

        '断面曲線用の点
        ptTest0 = New Point(CInt(X9), CInt(Y端線上))
        ptTest1 = New Point(CInt(X8), CInt(Y1))
        ptTest3 = New Point(CInt(X9), CInt(Y曲線下))
        ptTest2 = New Point(CInt(X8), CInt(Y端線下))
        point2 = {ptTest0, ptTest1, ptTest3, ptTest2}

        ' Red dashes for the center line (10 on, 4 off) and green dash-dots for the gap edges.
        dashPen.DashPattern = New Single() {10, 4}
        dotPen.DashPattern = New Single() {10, 4, 2, 4}

        '外枠 上下
        g.DrawLine(myPen1, X1, Y外枠Y1, X3, Y外枠Y1)
        g.DrawLine(myPen1, X4, Y外枠Y1, X2, Y外枠Y1)
        g.DrawLine(myPen1, X1, Y外枠Y2, X3, Y外枠Y2)
        g.DrawLine(myPen1, X4, Y外枠Y2, X2, Y外枠Y2)

        '端確認枠 縦
        g.DrawLine(dotPen, X3, Y端線上, X3, Y端線下)
        g.DrawLine(dotPen, X4, Y端線上, X4, Y端線下)

        '中心線 横
        g.DrawLine(dashPen, X1, 157, X2, 157)

        '寸法ライン作成
        g.DrawLine(myPen1, X3, Y2, X4, Y2)
        '縦
        g.DrawLine(myPen1, X3, Y3, X3, Y寸法補助)
        g.DrawLine(myPen1, X4, Y3, X4, Y寸法補助)

        '線余分ライン作成
        g.DrawLine(myPen1, X線余分X1, Y端線上, X線余分X1, Y外枠Y1)
        g.DrawLine(myPen1, X寸法端X1, Y端線上, X線余分X2, Y端線上)
        g.DrawLine(myPen1, X寸法端X2, Y外枠Y1, X線余分X2, Y外枠Y1)

        '断面曲線があれば
        If gstu特殊線.bln断面曲線有り = True Then
            g.DrawLine(myPen1, X6, Y外枠Y1, X7, Y外枠Y1)
            g.DrawLine(myPen1, X6, Y外枠Y2, X7, Y外枠Y2)
            g.DrawCurve(myPen1, point2, 0.7F)
            g.DrawLine(dashPen, X6, 157, X7, 157)

            '寸法ライン作成
            g.DrawLine(myPen1, X8, Y2, X9, Y2)
            g.DrawLine(myPen1, X8, Y3, X8, Y曲線寸法補助)
            g.DrawLine(myPen1, X9, Y3, X9, Y寸法補助)

            '線余分ライン作成
            g.DrawLine(myPen1, X線余分X3, Y端線上, X線余分X3, Y外枠Y1)
            g.DrawLine(myPen1, X寸法端X3, Y端線上, X線余分X4, Y端線上)
            g.DrawLine(myPen1, X寸法端X4, Y外枠Y1, X線余分X4, Y外枠Y1)
        End If
        ' Pens and the Graphics object are created on every paint, so they are released here.
        dashPen.Dispose()
        dotPen.Dispose()
        myPen1.Dispose()
        g.Dispose()

    End Sub
#End Region

End Class
