' Edits the dimension-drawing settings held in the shared gstu寸法 structure. On load the values are
' copied into private working fields and shown in the text boxes and the arrow-type combo. Edits
' stay in those fields until the return button copies them back to gstu寸法 and closes the form.
' Each text box commits through テキスト更新, reached from Validating or the Enter key, which parses,
' clamps, reformats and stores the value. The arrow type decides whether the extension-length box
' is enabled, and Enter moves focus through the boxes in a fixed cycle.
Option Strict On
Option Explicit On 
Imports System.ComponentModel


Public Class frm寸法設定

    ''' <summary>
    ''' Starts True so the SelectedIndexChanged raised when データ読込 sets the combo index does not run
    ''' 状態変更 during loading; データ読込 clears it, and Load then calls 状態変更 once itself.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' One flag shared by all text boxes: any TextChanged sets it and テキスト更新 clears it after
    ''' committing. While it is False, テキスト更新 does nothing, so leaving an unedited box neither
    ''' reformats it nor touches the fields.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the box last clicked into, so that only the first click after entering a box selects
    ''' its whole text.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' Working copies of the gstu寸法 values; データ書込 is the only place they are written back.
    ''' </summary>
    Private msng文字サイズ As Single
    Private msng文字サイズ尺度 As Single
    Private msng矢印サイズ As Single
    Private msng寸法線延長長さ As Single
    Private msng文字オフセット As Single
    Private msng起点オフセット As Single
    Private msng延長線長さ As Single

    ''' <summary>
    ''' The extension-length label and box are enabled only for the arrow indexes listed here and
    ''' disabled for all others; タブ管理 then skips the box because CanFocus is False.
    ''' </summary>
    Private Sub 状態変更()

        Dim bln寸法線延長Able As Boolean

        Select Case cbo矢印種類.SelectedIndex

            Case 7, 14, 15, 18, 19
                bln寸法線延長Able = True
            Case Else
                bln寸法線延長Able = False
        End Select

        lbl寸法線延長長さ.Enabled = bln寸法線延長Able
        txt寸法線延長長さ.Enabled = bln寸法線延長Able

    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Byte

        'ヘルプファイル設定
        Dim myHelp As New System.Windows.Forms.HelpProvider
        ' F1 on the form opens kurara.chm from the program folder at the topic whose id is given
        ' as the keyword.
        myHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        myHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        myHelp.SetHelpKeyword(Me, "202000")

        lblタイトル.Text = gstu寸法.str名称

        '	プロパティ設定
        For i = 0 To 19
            ' The combo gets indexes 0 to 19, so gstu寸法.byt矢印種類 must be in that range when データ読込
            ' assigns it to SelectedIndex.
            cbo矢印種類.Items.Add(gstr矢印名(i))
        Next i

        mstrTarget = ""

        データ読込()

        ' The tolerance scale label and box are made visible only here, when the dimension has a
        ' tolerance.
        If gstu寸法.bln公差有り Then
            lbl文字サイズ尺度.Visible = True
            txt文字サイズ尺度.Visible = True
        End If

        '	状態設定
        状態変更()

        ' Setting the text boxes in データ読込 raised TextChanged and set the flag; clearing it stops
        ' the first focus change from treating loaded text as an edit.
        mbln編集中 = False

        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

    Private Sub データ読込()

        mblnイベント停止 = True

        msng文字サイズ = gstu寸法.sng文字サイズ
        If gstu寸法.bln公差有り Then
            ' Without a tolerance the scale field keeps its default of 0, and データ書込 does not write
            ' it back either.
            msng文字サイズ尺度 = gstu寸法.sng文字サイズ尺度
        End If
        msng矢印サイズ = gstu寸法.sng矢印サイズ
        msng寸法線延長長さ = gstu寸法.sng寸法線延長長さ
        msng文字オフセット = gstu寸法.sng文字オフセット
        msng起点オフセット = gstu寸法.sng起点オフセット
        msng延長線長さ = gstu寸法.sng延長線長さ

        ' "0.####" keeps at most four decimals and drops trailing zeros: 2.5 shows as "2.5",
        ' 1.23456 as "1.2346".
        txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
        txt文字サイズ尺度.Text = msng文字サイズ尺度.ToString("0.####")
        cbo矢印種類.SelectedIndex = gstu寸法.byt矢印種類
        txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")
        txt寸法線延長長さ.Text = msng寸法線延長長さ.ToString("0.####")
        txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
        txt起点オフセット.Text = msng起点オフセット.ToString("0.####")
        txt延長線長さ.Text = msng延長線長さ.ToString("0.####")

        mblnイベント停止 = False

    End Sub

    ''' <summary>
    ''' Mirrors データ読込: every working field and the combo index go back to gstu寸法, the scale only
    ''' when a tolerance exists.
    ''' </summary>
    Private Sub データ書込()

        gstu寸法.sng文字サイズ = msng文字サイズ
        If gstu寸法.bln公差有り Then
            gstu寸法.sng文字サイズ尺度 = msng文字サイズ尺度
        End If
        gstu寸法.byt矢印種類 = CByte(cbo矢印種類.SelectedIndex)
        gstu寸法.sng矢印サイズ = msng矢印サイズ
        gstu寸法.sng寸法線延長長さ = msng寸法線延長長さ
        gstu寸法.sng文字オフセット = msng文字オフセット
        gstu寸法.sng起点オフセット = msng起点オフセット
        gstu寸法.sng延長線長さ = msng延長線長さ

    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txt起点オフセット.KeyPress, txt文字オフセット.KeyPress, txt延長線長さ.KeyPress, _
            txt文字サイズ.KeyPress, txt寸法線延長長さ.KeyPress, txt矢印サイズ.KeyPress, txt文字サイズ尺度.KeyPress, _
            cbo矢印種類.KeyPress

        ' Only the Enter key (13) is acted on; all other keys pass through unchanged.
        Dim KeyAsc As Short = CShort(Asc(e.KeyChar))

        If KeyAsc = 13 Then
            If TypeOf sender Is TextBox Then
                Dim t As TextBox
                t = DirectCast(sender, TextBox)
                テキスト更新(sender)
                ' The first Enter commits the value and selects the whole text; a second Enter,
                ' with the text still fully selected, moves focus on. In the combo, Enter moves
                ' focus at once.
                If Not (t.SelectionLength = Len(t.Text)) Then
                    t.SelectionStart = 0
                    t.SelectionLength = Len(t.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If

            ' Marks Enter as handled so the control does no default processing of it.
            e.Handled = True
        End If

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt起点オフセット.Enter, txt文字オフセット.Enter, txt延長線長さ.Enter, _
            txt文字サイズ.Enter, txt寸法線延長長さ.Enter, txt矢印サイズ.Enter, txt文字サイズ尺度.Enter

        Dim t As TextBox = DirectCast(sender, TextBox)
        t.SelectAll()
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles txt起点オフセット.MouseDown, txt文字オフセット.MouseDown, txt延長線長さ.MouseDown, _
            txt文字サイズ.MouseDown, txt寸法線延長長さ.MouseDown, txt矢印サイズ.MouseDown, txt文字サイズ尺度.MouseDown

        Dim t As TextBox = DirectCast(sender, TextBox)

        ' Only the first click after entering a box selects all; later clicks in the same box
        ' place the caret normally until Leave clears mstrTarget.
        If Not (mstrTarget = t.Name) Then
            mstrTarget = t.Name
            t.SelectAll()
        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt起点オフセット.Leave, txt文字オフセット.Leave, txt延長線長さ.Leave, _
            txt文字サイズ.Leave, txt寸法線延長長さ.Leave, txt矢印サイズ.Leave, txt文字サイズ尺度.Leave

        Dim t As TextBox = DirectCast(sender, TextBox)

        If mstrTarget = t.Name Then
            mstrTarget = ""
        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txt起点オフセット.TextChanged, txt文字オフセット.TextChanged, txt延長線長さ.TextChanged, txt矢印サイズ.TextChanged, _
            txt文字サイズ.TextChanged, txt寸法線延長長さ.TextChanged, txt文字サイズ尺度.TextChanged

        mbln編集中 = True

    End Sub

    ''' <summary>
    ''' Commits when focus leaves a box. e.Cancel is never set, so bad text never holds focus; it is
    ''' replaced by the stored value instead.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles txt起点オフセット.Validating, txt文字オフセット.Validating, txt延長線長さ.Validating, _
            txt文字サイズ.Validating, txt寸法線延長長さ.Validating, txt矢印サイズ.Validating, txt文字サイズ尺度.Validating

        テキスト更新(sender)

    End Sub

    ''' <summary>
    ''' Splits boxes by name into two range groups, reads the current stored value, replaces it with
    ''' the clamped number if the text is numeric, rewrites the text in the standard format and
    ''' stores the result in the matching field.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim sng文字列 As Single
        Dim t As TextBox = DirectCast(sender, TextBox)

        If mbln編集中 Then

            Select Case t.Name

                ' Example: with 文字サイズ stored as 3.5, typing "150" gives 99.999, "0" gives 0.001,
                ' "2.25" gives 2.25, and "abc" puts back "3.5".
                Case "txt文字サイズ", "txt文字サイズ尺度", "txt矢印サイズ"

                    Select Case t.Name
                        Case "txt文字サイズ"
                            sng文字列 = msng文字サイズ
                        Case "txt文字サイズ尺度"
                            sng文字列 = msng文字サイズ尺度
                        Case Else
                            sng文字列 = msng矢印サイズ
                    End Select			'	min=.001,	Max=99.999

                    ' Non-numeric text restores the last stored value. Above 99.999 becomes
                    ' 99.999, below 0.001 becomes 0.001.
                    If IsNumeric(t.Text) Then
                        If CDbl(t.Text) > 99.999! Then
                            sng文字列 = 99.999!
                        ElseIf CDbl(t.Text) < 0.001! Then
                            sng文字列 = 0.001!
                        Else
                            sng文字列 = CSng(t.Text)
                        End If
                    End If

                    ' Assigning Text raises TextChanged and sets mbln編集中 again; the flag is
                    ' cleared only at the end of this method for that reason.
                    t.Text = sng文字列.ToString("0.####")

                    Select Case t.Name
                        Case "txt文字サイズ"
                            msng文字サイズ = sng文字列
                        Case "txt文字サイズ尺度"
                            msng文字サイズ尺度 = sng文字列
                        Case Else
                            msng矢印サイズ = sng文字列
                    End Select

                Case Else	'  min=0	,Max=99.999

                    Select Case t.Name
                        Case "txt文字オフセット"
                            sng文字列 = msng文字オフセット
                        Case "txt起点オフセット"
                            sng文字列 = msng起点オフセット
                        Case "txt寸法線延長長さ"
                            sng文字列 = msng寸法線延長長さ
                        Case Else
                            sng文字列 = msng延長線長さ
                    End Select

                    ' Same handling with a lower limit of 0: "-2" becomes 0, "12.5" stays 12.5,
                    ' and non-numeric text restores the stored value.
                    If IsNumeric(t.Text) Then
                        If CDbl(t.Text) > 99.999! Then
                            sng文字列 = 99.999!
                        ElseIf CDbl(t.Text) < 0 Then
                            sng文字列 = 0!
                        Else
                            sng文字列 = CSng(t.Text)
                        End If
                    End If

                    t.Text = sng文字列.ToString("0.####")

                    Select Case t.Name
                        Case "txt文字オフセット"
                            msng文字オフセット = sng文字列
                        Case "txt起点オフセット"
                            msng起点オフセット = sng文字列
                        Case "txt寸法線延長長さ"
                            msng寸法線延長長さ = sng文字列
                        Case Else
                            msng延長線長さ = sng文字列
                    End Select

            End Select

            ' Cleared after the text assignments so the TextChanged they raise does not leave the
            ' flag set for the next focus change.
            mbln編集中 = False

        End If

    End Sub

    ''' <summary>
    ''' Fixed focus cycle used by Enter; boxes that cannot take focus are skipped by falling through
    ''' to the next one in the order.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is txt文字サイズ Then
            ' The scale box cannot take focus when it was not made visible for a tolerance, so
            ' focus goes straight to the arrow combo.
            If txt文字サイズ尺度.CanFocus Then
                txt文字サイズ尺度.Focus()
            Else
                cbo矢印種類.Focus()
            End If
        ElseIf sender Is txt文字サイズ尺度 Then
            cbo矢印種類.Focus()
        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()
        ElseIf sender Is txt矢印サイズ Then
            If txt寸法線延長長さ.CanFocus Then
                txt寸法線延長長さ.Focus()
            Else
                txt文字オフセット.Focus()
            End If
        ElseIf sender Is txt寸法線延長長さ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt起点オフセット.Focus()
        ElseIf sender Is txt起点オフセット Then
            txt延長線長さ.Focus()
        ElseIf sender Is txt延長線長さ Then
            ' The last box wraps round to the first, closing the cycle.
            txt文字サイズ.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Ignored while データ読込 is filling the form; otherwise each new arrow type re-evaluates the
    ''' extension-length enable state.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo矢印種類.SelectedIndexChanged
        If Not mblnイベント停止 Then
            状態変更()
        End If
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' Wait cursor while writing back; Load sets the default cursor again when the form next
        ' opens.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        データ書込()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws a fixed explanatory figure on the form with hard-coded pixel coordinates, several of
    ''' them derived from one another; nothing in it depends on the entered values.
    ''' </summary>
    Private Sub frm寸法サブ_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
       Handles MyBase.Paint
        Dim g As Graphics

        g = Me.CreateGraphics
        Dim p As New Pen(Color.Black, 1)

        '寸法線
        Dim sng寸法線左端X As Single = 248
        Dim sng寸法線右端X As Single = 335
        '文字
        Dim sng寸法値Y As Single = 188
        Dim sng文字サイズ尺度Y As Single = sng寸法値Y - 10
        Dim sng起点オフセットY As Single = 216
        '起点オフセット
        Dim sng起点オフセット寸法線上端Y As Single = sng寸法値Y - 3
        Dim sng起点オフセット寸法線下端Y As Single = sng寸法値Y + 3
        '文字矢印間
        Dim sng文字寸法線左端X As Single = 240
        Dim sng文字寸法線右端X As Single = sng寸法線右端X - 15
        '文字
        Dim sng部品表左端X As Single = 208
        Dim sng部品表右端X As Single = sng部品表左端X - 10
        Dim sng部品表上端Y As Single = 218
        '文字オフセット
        Dim sng寸法補助線左端X As Single = sng寸法線右端X + 16
        Dim sng寸法補助線右端X As Single = sng寸法補助線左端X + 10
        Dim sng寸法補助線上端Y As Single = sng寸法線右端X + 7
        Dim sng寸法補助線下端Y As Single = 232
        '寸法線近く
        Dim sng寸法値左端X As Single = sng寸法値Y - 7
        Dim sng寸法値右端X As Single = sng寸法値Y
        Dim sng延長線オフセット下端X As Single = sng寸法値Y - 10


        g.DrawLine(p, 225, 223, sng寸法線右端X, 223)                             '	段差丁寸法線
        g.DrawLine(p, 225, 223, 225, sng寸法線左端X)
        g.DrawLine(p, sng寸法線右端X, 223, sng寸法線右端X, sng寸法線左端X)

        g.DrawLine(p, 225, sng寸法値Y, sng寸法線右端X, sng寸法値Y)		'	直径寸法線
        g.DrawLine(p, 225, sng文字サイズ尺度Y, 225, sng起点オフセットY)
        g.DrawLine(p, sng寸法線右端X, sng文字サイズ尺度Y, sng寸法線右端X, sng起点オフセットY)

        g.DrawLine(p, 225, sng寸法値Y, sng文字寸法線左端X, sng起点オフセット寸法線上端Y)			'	文字オフセット寸法
        g.DrawLine(p, 225, sng寸法値Y, sng文字寸法線左端X, sng起点オフセット寸法線下端Y)
        g.DrawLine(p, sng寸法線右端X, sng寸法値Y, sng文字寸法線右端X, sng起点オフセット寸法線上端Y)
        g.DrawLine(p, sng寸法線右端X, sng寸法値Y, sng文字寸法線右端X, sng起点オフセット寸法線下端Y)
        g.DrawLine(p, sng部品表左端X, sng寸法値左端X, sng部品表左端X, sng寸法値右端X)  			'部品表の枠線
        g.DrawLine(p, sng部品表右端X, sng寸法値左端X, sng寸法補助線下端Y, sng寸法値左端X)
        g.DrawLine(p, sng部品表右端X, sng寸法値右端X, sng部品表上端Y, sng寸法値右端X)
        g.DrawLine(p, sng部品表左端X, sng起点オフセットY, sng部品表左端X, 223)  			'部品表の枠線
        g.DrawLine(p, sng部品表右端X, sng起点オフセットY, sng部品表上端Y, sng起点オフセットY)
        g.DrawLine(p, sng部品表右端X, 223, sng部品表上端Y, 223)
        g.DrawLine(p, sng寸法補助線左端X, sng延長線オフセット下端X, sng寸法補助線左端X, sng寸法値Y)	'寸法補助線オフセット
        g.DrawLine(p, sng寸法補助線上端Y, sng延長線オフセット下端X, sng寸法補助線右端X, sng延長線オフセット下端X)
        g.DrawLine(p, sng寸法補助線上端Y, sng寸法値Y, sng寸法補助線右端X, sng寸法値Y)

        ' The pen and the Graphics made by CreateGraphics are released after every paint.
        p.Dispose()
        g.Dispose()


    End Sub

End Class
