' This form edits the settings for a D-cut (a round shaft with one or two flat faces), shows a
' fixed schematic preview, and sends AutoCAD command strings that draw the cut and an optional
' linear dimension. Settings are read from row 作図番号 = 1 of TM_Dカット into module fields and
' controls, and written back to the same row before drawing or returning. Text edits are clamped
' and committed by テキスト更新, which also refreshes the derived flat width msng縦幅 through 縦幅計算.
' Control events are ignored while mblnイベント停止 is set, so loading values into controls does not
' trigger state or width updates.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Public Class frmDカット
    Inherits System.Windows.Forms.Form

    'データベース関連変数
    Private Connection As New OleDbConnection

    '内部処理用
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged on the four numeric boxes; テキスト更新 does nothing while it is False, so
    ''' unchanged text is never re-parsed or clamped.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that last received a mouse click, so only the first click into a box
    ''' selects all of its text.
    ''' </summary>
    Private mstrTarget As String

    '外部データ
    Private msng寸法開始縦余分 As Single
    Private msng径 As Single
    Private msng底幅 As Single
    Private msng長さ As Single

    ''' <summary>
    ''' Derived chord length of the flat face; recomputed by 縦幅計算 and used by btn作図 for the flat's
    ''' upper and lower Y.
    ''' </summary>
    Private msng縦幅 As Single

    ''' <summary>
    ''' Dimension style for this drawing, loaded from and saved to the 寸法_ columns and edited
    ''' through frm寸法設定.
    ''' </summary>
    Private mstu寸法 As 寸法

    ''' <summary>
    ''' Computes the flat's chord length from the diameter and bottom width and shows it; the result
    ''' stays 0 unless the diameter exceeds the bottom width, which btn作図 also requires.
    ''' </summary>
    Private Sub 縦幅計算()

        msng縦幅 = 0
        If msng径 > msng底幅 Then
            If chk片側のみ.Checked Then
                ' One flat only: the flat lies 底幅 − r from the centre. Example: 径 20, 底幅 16 → r
                ' 10, offset 6, sqrt(100 − 36) = 8, width 16.
                msng縦幅 = Math.Sqrt(Math.Abs((msng径 * 0.5) ^ 2 - (msng底幅 - msng径 * 0.5) ^ 2)) * 2
            Else
                ' Two flats: each lies 底幅/2 from the centre. Example: 径 20, 底幅 16 → sqrt(100 − 64)
                ' = 6, width 12.
                msng縦幅 = Math.Sqrt(Math.Abs((msng径 * 0.5) ^ 2 - (msng底幅 * 0.5) ^ 2)) * 2
            End If
        End If

        lbl縦幅_h.Text = msng縦幅.ToString("0.####")

    End Sub

    ''' <summary>
    ''' Enables controls from the current choices: length only for the front view (rdo作図向き_1), the
    ''' dimension inputs only when dimensions are used.
    ''' </summary>
    Private Sub 状態変更()

        Dim bln正面 As Boolean

        If rdo作図向き_1.Checked Then
            bln正面 = True
        Else
            bln正面 = False
        End If
        lbl長さ.Enabled = bln正面
        txt長さ.Enabled = bln正面

        If chk寸法使用.Checked Then
            bln正面 = True
        Else
            bln正面 = False
        End If
        lbl寸法開始縦余分.Enabled = bln正面
        txt寸法開始縦余分.Enabled = bln正面
        grp寸法方向.Enabled = bln正面
        ' The per-drawing dimension dialog is offered only when no preset is chosen, because a
        ' preset (index above 0) overrides those values in btn作図.
        If chk寸法使用.Checked And cbo一括寸法.SelectedIndex = 0 Then
            bln正面 = True
        Else
            bln正面 = False
        End If
        btn寸法.Enabled = bln正面

    End Sub

    ''' <summary>
    ''' Saves the settings and the reference point before opening the axis-related form and closing
    ''' this one.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn戻る.Click

        Me.Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        With New frm軸関連
            .Show()
        End With

        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the preset list, then loads the saved row; 状態変更 and 縦幅計算 run after loading because
    ''' events were suppressed during it.
    ''' </summary>
    Private Sub frmLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim Help As New HelpProvider
        Dim i As Byte

        Help.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        Help.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Help.SetHelpKeyword(Me, "103030")

        '一括寸法コンボボックス項目設定
        cbo一括寸法.Items.Add("指定無し")
        ' Item 0 is the "none" entry, so combo index i maps to preset gstu一括寸法(i − 1); the guard
        ' skips the loop when there are no presets.
        If gbyt一括寸法数 > 0 Then
            For i = 0 To gbyt一括寸法数 - 1
                cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
            Next
        End If

        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""
        データ読込(False)

        状態変更()

        縦幅計算()

        ' Loading set the text boxes' Text, which raised TextChanged, so the edit flag is cleared
        ' again here.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads one row of TM_Dカット: the defaults row 0 when bln初期化 is True, otherwise the working row
    ''' 1, and copies it into the fields, controls and mstu寸法.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim s As New DataSet
        Dim da As New OleDbDataAdapter
        Dim dv As New DataView
        Dim 作図番号 As Long
        Dim dr As DataRowView

        mblnイベント停止 = True

        Try

            If bln初期化 Then
                作図番号 = 0
            Else
                作図番号 = 1
            End If
            da = New OleDbDataAdapter("SELECT * FROM TM_Dカット WHERE 作図番号 = " & 作図番号, Connection)
            da.Fill(s, "TM_Dカット")

            dv.Table = s.Tables("TM_Dカット")

            ' Takes the first matching row; if the row is missing, indexing throws and the catch
            ' below ends the program.
            dr = dv(0)

            msng寸法開始縦余分 = dr("寸法開始縦余分")
            msng径 = dr("径")
            msng底幅 = dr("底幅")
            msng長さ = dr("長さ")
            ' The stored index is assumed to still fit the preset list built in frmLoad.
            cbo一括寸法.SelectedIndex = dr("一括寸法")
            If dr("出力方向") = True Then rdo出力方向_1.Checked = True Else rdo出力方向_2.Checked = True
            If dr("作図向き") = True Then rdo作図向き_1.Checked = True Else rdo作図向き_2.Checked = True
            chk寸法使用.Checked = dr("寸法使用")
            txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
            If dr("寸法方向") = True Then rdo寸法方向_1.Checked = True Else rdo寸法方向_2.Checked = True
            txt径.Text = msng径.ToString("0.####")
            txt底幅.Text = msng底幅.ToString("0.####")
            chk片側のみ.Checked = dr("片側のみ")
            txt長さ.Text = msng長さ.ToString("0.####")

            '寸法構造体の値をセット
            mstu寸法.str名称 = "Dカット寸法設定"
            mstu寸法.bln公差有り = False
            mstu寸法.sng文字サイズ = dr("寸法_文字サイズ")
            mstu寸法.sng文字オフセット = dr("寸法_文字オフセット")
            mstu寸法.byt矢印種類 = dr("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = dr("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = dr("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = dr("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = dr("寸法_延長線長さ")

            ' Reached only when every assignment succeeded; from here on, control events update
            ' state and width again.
            mblnイベント停止 = False

        Catch e As Exception
            ' Any load error is shown and then End terminates the whole application.
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current settings into row 1 of TM_Dカット, which is also where btn初期化's defaults end
    ''' up once saved.
    ''' </summary>
    Private Sub データ書込()

        Dim s As New DataSet
        Dim da As New OleDbDataAdapter
        Dim dv As New DataView
        Dim cb As New OleDbCommandBuilder
        Dim dr As DataRowView

        Try

            da = New OleDbDataAdapter("SELECT * FROM TM_Dカット WHERE 作図番号 = 1;", Connection)

            da.Fill(s, "TM_Dカット")

            dv.Table = s.Tables("TM_Dカット")

            dr = dv(0)
            dr("一括寸法") = cbo一括寸法.SelectedIndex
            dr("出力方向") = rdo出力方向_1.Checked
            dr("作図向き") = rdo作図向き_1.Checked
            dr("寸法使用") = chk寸法使用.Checked
            ' Numeric values come from the fields, not the text boxes, so only edits already
            ' committed by テキスト更新 are saved.
            dr("寸法開始縦余分") = msng寸法開始縦余分
            dr("寸法方向") = rdo寸法方向_1.Checked
            dr("径") = msng径
            dr("底幅") = msng底幅
            dr("片側のみ") = chk片側のみ.Checked
            dr("長さ") = msng長さ

            With mstu寸法
                dr("寸法_文字サイズ") = .sng文字サイズ
                dr("寸法_文字オフセット") = .sng文字オフセット
                dr("寸法_矢印種類") = .byt矢印種類
                dr("寸法_矢印サイズ") = .sng矢印サイズ
                dr("寸法_寸法線延長長さ") = .sng寸法線延長長さ
                dr("寸法_起点オフセット") = .sng起点オフセット
                dr("寸法_延長線長さ") = .sng延長線長さ
            End With

            ' The command builder must be attached before Update so that it can generate the
            ' UPDATE statement for the changed row.
            cb.DataAdapter = da
            da.Update(s, "TM_Dカット")

        Catch e As Exception
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Enter commits a text box's value and moves focus through タブ管理; other controls just move on.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt径.KeyPress, txt底幅.KeyPress, txt長さ.KeyPress, txt寸法開始縦余分.KeyPress, cbo一括寸法.KeyPress, rdo出力方向_1.KeyPress, rdo出力方向_2.KeyPress, rdo作図向き_1.KeyPress, rdo作図向き_2.KeyPress, chk寸法使用.KeyPress, rdo寸法方向_1.KeyPress, rdo寸法方向_2.KeyPress, chk片側のみ.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 13 Then
            If TypeOf eventSender Is TextBox Then
                Dim Box As TextBox = eventSender
                テキスト更新(eventSender)
                ' After a commit, a fully selected box means a second Enter, so focus advances;
                ' otherwise the text is selected so the next Enter advances.
                If Box.SelectionLength = Len(Box.Text) Then
                    タブ管理(eventSender)
                Else
                    Box.SelectionStart = 0
                    Box.SelectionLength = Len(Box.Text)
                End If
            Else
                タブ管理(eventSender)
            End If

            ' Marks Enter as handled so the key is not passed on to the control.
            eventArgs.Handled = True

        End If

    End Sub

    Private Sub テキスト_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt径.Enter, txt底幅.Enter, txt長さ.Enter, txt寸法開始縦余分.Enter
        Dim ctl As TextBox = eventSender
        ctl.SelectAll()
    End Sub

    ''' <summary>
    ''' Selects all on the first click into a box; later clicks in the same box, until it loses
    ''' focus, place the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txt径.MouseDown, txt底幅.MouseDown, txt長さ.MouseDown, txt寸法開始縦余分.MouseDown
        Dim ctl As TextBox = eventSender
        If mstrTarget = ctl.Name Then Exit Sub
        mstrTarget = ctl.Name
        ctl.SelectAll()
    End Sub

    ''' <summary>
    ''' Clearing the remembered box lets the next click into it select all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt径.Leave, txt底幅.Leave, txt長さ.Leave, txt寸法開始縦余分.Leave
        Dim ctl As TextBox = eventSender
        If mstrTarget = ctl.Name Then mstrTarget = ""
    End Sub

    Private Sub テキスト_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt径.TextChanged, txt底幅.TextChanged, txt長さ.TextChanged, txt寸法開始縦余分.TextChanged
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt径.Validating, txt底幅.Validating, txt長さ.Validating, txt寸法開始縦余分.Validating

        テキスト更新(eventSender)

    End Sub

    ''' <summary>
    ''' Parses, clamps and stores the text of one numeric box, then rewrites the box with the stored
    ''' value, so non-numeric text reverts to the previous value.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        Dim sng値 As Single
        Dim Box As TextBox = sender

        ' Nothing is parsed until some text has changed since loading; rewriting Text below raises
        ' TextChanged and sets the flag again.
        If mbln編集中 = False Then Exit Sub

        Select Case Box.Name
            Case "txt寸法開始縦余分"
                ' The dimension offset may be 0 and is clamped to 0…9999.999; for example, "-3"
                ' becomes 0.
                If IsNumeric(Box.Text) Then
                    If CDbl(Box.Text) > 9999.999! Then
                        msng寸法開始縦余分 = 9999.999
                    ElseIf CDbl(Box.Text) < 0 Then
                        msng寸法開始縦余分 = 0
                    Else
                        msng寸法開始縦余分 = Box.Text
                    End If
                End If
                Box.Text = msng寸法開始縦余分.ToString("0.####")
            Case Else
                ' The diameter, bottom width and length share one path: start from the current
                ' value, so invalid text keeps it.
                Select Case Box.Name
                    Case "txt径"
                        sng値 = msng径
                    Case "txt底幅"
                        sng値 = msng底幅
                    Case Else
                        sng値 = msng長さ
                End Select
                ' These sizes are clamped to 0.001…9999.999; for example, "0" becomes 0.001 and
                ' "12000" becomes 9999.999.
                If IsNumeric(Box.Text) Then
                    If CDbl(Box.Text) > 9999.999! Then
                        sng値 = 9999.999
                    ElseIf CDbl(Box.Text) < 0.001! Then
                        sng値 = 0.001
                    Else
                        sng値 = Box.Text
                    End If
                End If
                Box.Text = sng値.ToString("0.####")
                ' Case Else is txt長さ, matching the earlier selection; after storing, the flat
                ' width is recomputed from the new sizes.
                Select Case Box.Name
                    Case "txt径"
                        msng径 = sng値
                    Case "txt底幅"
                        msng底幅 = sng値
                    Case Else
                        msng長さ = sng値
                End Select
                縦幅計算()
        End Select

    End Sub

    ''' <summary>
    ''' Fixed Enter order: preset, output direction, view direction, use-dimension, dimension
    ''' offset, dimension direction, diameter, bottom width, one-side, length, then back to the
    ''' preset.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is cbo一括寸法 Then
            If rdo出力方向_1.Checked Then rdo出力方向_1.Focus() Else rdo出力方向_2.Focus()
        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Then
            If rdo作図向き_1.Checked Then rdo作図向き_1.Focus() Else rdo作図向き_2.Focus()
        ElseIf sender Is rdo作図向き_1 Or sender Is rdo作図向き_2 Then
            chk寸法使用.Focus()
        ElseIf sender Is chk寸法使用 Then
            ' CanFocus is False when 状態変更 disabled the box, so the dimension inputs are skipped
            ' when dimensions are off.
            If txt寸法開始縦余分.CanFocus Then txt寸法開始縦余分.Focus() Else txt径.Focus()
        ElseIf sender Is txt寸法開始縦余分 Then
            If rdo寸法方向_1.Checked Then rdo寸法方向_1.Focus() Else rdo寸法方向_2.Focus()
        ElseIf sender Is rdo寸法方向_1 Or sender Is rdo寸法方向_2 Then
            txt径.Focus()
        ElseIf sender Is txt径 Then
            txt底幅.Focus()
        ElseIf sender Is txt底幅 Then
            chk片側のみ.Focus()
        ElseIf sender Is chk片側のみ Then
            ' Length is disabled in the side view, so the order wraps to the output direction
            ' instead.
            If txt長さ.CanFocus Then
                txt長さ.Focus()
            ElseIf rdo出力方向_1.Checked Then
                rdo出力方向_1.Focus()
            Else
                rdo出力方向_2.Focus()
            End If
        ElseIf sender Is txt長さ Then
            cbo一括寸法.Focus()
        End If

    End Sub

    '選択項目が変更された場合に状態変更()へ制御を渡すイベント
    Private Sub 変更_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk寸法使用.CheckedChanged, rdo作図向き_2.CheckedChanged, cbo一括寸法.SelectedIndexChanged, rdo作図向き_1.CheckedChanged, chk片側のみ.CheckedChanged

        ' Ignores changes made while データ読込 is filling the controls.
        If mblnイベント停止 = True Then Exit Sub

        ' Only the view direction and one-side choices change the preview drawing, so only they
        ' repaint.
        If eventSender Is rdo作図向き_1 Or eventSender Is rdo作図向き_2 Or eventSender Is chk片側のみ Then Me.Invalidate()

        ' Every listed control except chk片側のみ feeds 状態変更; chk片側のみ is included as well, and every
        ' non-suppressed change recomputes the width because one-side alters the chord formula.
        If eventSender Is cbo一括寸法 Or eventSender Is rdo作図向き_1 Or eventSender Is rdo作図向き_2 Or eventSender Is chk寸法使用 Or eventSender Is chk片側のみ Then 状態変更()

        縦幅計算()

    End Sub

    ''' <summary>
    ''' Draws a fixed-size schematic (side view on the left, front view on the right), not to scale;
    ''' only the view, one-side and reference-point button positions change it.
    ''' </summary>
    Private Sub frmPaint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim g As Graphics

        '絵の作成
        g = Me.CreateGraphics

        Dim 描画黒 As New Pen(Color.Black, 1), 描画赤 As New Pen(Color.Red, 1)

        ' Side-view circle centre and radius in form pixels; the cut lines sit 8 px inside each
        ' side.
        Const 中心X As Single = 83
        Const 中心Y As Single = 249
        Dim 半径 As Single = 45

        Dim 側面左X As Single
        Dim 側面右X As Single
        Dim 中心線左X As Single
        Dim 中心線右X As Single
        Dim 中心線上Y As Single
        Dim 中心線下Y As Single
        Dim カット左X As Single
        Dim カット右X As Single

        側面左X = 中心X - 半径
        側面右X = 中心X + 半径
        中心線左X = 中心X - 半径 - 7
        中心線右X = 中心X + 半径 + 7
        中心線上Y = 中心Y - 半径 - 7
        中心線下Y = 中心Y + 半径 + 7
        カット左X = 中心X - 半径 + 8
        カット右X = 中心X + 半径 - 8

        Dim 正面左X As Single
        Dim 正面右X As Single
        Dim 外形上Y As Single
        Dim 外形下Y As Single
        Dim 正面カットX As Single
        Dim 正面中心線左X As Single

        正面左X = 側面右X + 146
        正面右X = 正面左X + 70
        外形上Y = 中心Y - 半径
        外形下Y = 中心Y + 半径
        正面カットX = 正面左X + 35
        正面中心線左X = 正面左X - 7

        Dim 径寸法Y As Single
        Dim 径補助線上Y As Single
        Dim 径補助線下Y As Single

        径寸法Y = 184
        径補助線上Y = 径寸法Y - 7
        径補助線下Y = 235

        Dim 底幅寸法Y As Single
        Dim 底幅補助線下Y As Single

        底幅寸法Y = 311
        底幅補助線下Y = 底幅寸法Y + 7

        Dim 正面寸法Y As Single
        Dim 正面補助線上Y As Single
        Dim 正面補助線下Y As Single

        正面寸法Y = 189
        正面補助線上Y = 正面寸法Y - 7
        正面補助線下Y = 外形上Y - 7

        Dim 縦幅寸法X As Single
        Dim 縦幅補助線右X As Single
        Dim 縦幅補助線左X As Single

        縦幅寸法X = 側面右X + 80
        縦幅補助線右X = 縦幅寸法X + 7
        縦幅補助線左X = カット右X + 7

        ''''''''基準点描画''''''''
        Dim 基準点X As Single
        Dim 基準点Y As Single
        Dim 引出X As Single
        Dim 引出Y As Single

        基準点Y = btn基準点1.Top + btn基準点1.Height
        引出Y = 244
        ''''''''''''''''''''''''''

        描画赤.DashPattern = New Single() {10, 4}

        ' Half height of the preview cut at 37 px from the centre: sqrt(45² − 37²) = sqrt(656) ≈
        ' 25.6 px, so the cut spans about Y 223 to 275.
        Dim カット半幅 As Single
        Dim カット上Y As Single
        Dim カット下Y As Single
        Dim 正面カット補助線下Y As Single
        Dim 底幅右補助線上Y As Single
        Dim 底幅左X As Single
        Dim 底幅左補助線上Y As Single

        カット半幅 = Math.Sqrt(Math.Abs((半径 - 8) ^ 2 - 半径 ^ 2))
        カット上Y = 中心Y - カット半幅
        カット下Y = 中心Y + カット半幅
        正面カット補助線下Y = カット上Y - 7
        底幅右補助線上Y = カット下Y + 7

        ' The leader runs from the reference-point button's right edge to the front view, or from
        ' its left edge to near the side-view centre.
        If rdo作図向き_1.Checked Then
            基準点X = btn基準点1.Left + btn基準点1.Width
            引出X = 正面左X - 5
        Else
            基準点X = btn基準点1.Left
            引出X = 88
        End If
        ' With one flat, the bottom-width dimension starts at the circle's left edge rather than
        ' at the left cut line.
        If chk片側のみ.Checked Then
            底幅左X = 側面左X
            底幅左補助線上Y = 263
        Else
            底幅左X = カット左X
            底幅左補助線上Y = カット下Y + 7
        End If

        '外形線
        g.DrawArc(描画黒, 側面左X, 外形上Y, 90, 90, 0, 360)
        g.DrawLine(描画黒, カット右X, カット上Y, カット右X, カット下Y)
        If chk片側のみ.Checked = False Then g.DrawLine(描画黒, カット左X, カット上Y, カット左X, カット下Y)

        '径
        g.DrawLine(描画黒, 側面左X, 径寸法Y, 側面右X, 径寸法Y)
        g.DrawLine(描画黒, 側面左X, 径補助線上Y, 側面左X, 径補助線下Y)
        g.DrawLine(描画黒, 側面右X, 径補助線上Y, 側面右X, 径補助線下Y)

        '底幅
        g.DrawLine(描画黒, 底幅左X, 底幅寸法Y, カット右X, 底幅寸法Y)
        g.DrawLine(描画黒, 底幅左X, 底幅左補助線上Y, 底幅左X, 底幅補助線下Y)
        g.DrawLine(描画黒, カット右X, 底幅右補助線上Y, カット右X, 底幅補助線下Y)

        '縦幅
        g.DrawLine(描画黒, 縦幅寸法X, カット上Y, 縦幅寸法X, カット下Y)
        g.DrawLine(描画黒, 縦幅補助線左X, カット上Y, 縦幅補助線右X, カット上Y)
        g.DrawLine(描画黒, 縦幅補助線左X, カット下Y, 縦幅補助線右X, カット下Y)

        '基準点
        g.DrawLine(描画黒, 基準点X, 基準点Y, 引出X, 引出Y)

        '中心線
        g.DrawLine(描画赤, 中心線左X, 中心Y, 中心線右X, 中心Y)
        g.DrawLine(描画赤, 中心X, 中心線上Y, 中心X, 中心線下Y)

        ' In the side-view mode, the front view that follows is drawn in gray.
        If rdo作図向き_2.Checked Then
            描画黒.Color = Color.Gray
            描画赤.Color = Color.Gray
        End If

        g.DrawLine(描画黒, 正面左X, 外形上Y, 正面左X, 外形下Y)
        g.DrawLine(描画黒, 正面左X, 外形上Y, 正面右X, 外形上Y)
        g.DrawLine(描画黒, 正面左X, 外形下Y, 正面右X, 外形下Y)

        g.DrawLine(描画黒, 正面カットX, カット上Y, 正面カットX, カット下Y)
        g.DrawLine(描画黒, 正面左X, カット上Y, 正面カットX, カット上Y)
        g.DrawLine(描画黒, 正面左X, カット下Y, 正面カットX, カット下Y)

        ' Crossed diagonals over the cut region of the front view mark the flat face.
        g.DrawLine(描画黒, 正面左X, カット上Y, 正面カットX, カット下Y)
        g.DrawLine(描画黒, 正面左X, カット下Y, 正面カットX, カット上Y)

        g.DrawLine(描画黒, 正面左X, 正面寸法Y, 正面カットX, 正面寸法Y)
        g.DrawLine(描画黒, 正面左X, 正面補助線上Y, 正面左X, 正面補助線下Y)
        g.DrawLine(描画黒, 正面カットX, 正面補助線上Y, 正面カットX, 正面カット補助線下Y)

        g.DrawLine(描画赤, 正面中心線左X, 中心Y, 正面右X, 中心Y)

        描画黒.Dispose()
        描画赤.Dispose()

        g.Dispose()

    End Sub

    ''' <summary>
    ''' Loads the defaults row 0 into the form after confirmation; they are saved to row 1 only when
    ''' the form next writes its data.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn初期化.Click

        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then Exit Sub
        データ読込(True)
        状態変更()
        縦幅計算()
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' The form is disabled while 基準点指定 runs for reference point 1, so it cannot be edited in the
    ''' meantime.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn基準点1.Click

        Me.Enabled = False
        基準点指定(Me, 1)
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Exchanges the dimension style through the global gstu寸法; whatever the modal dialog leaves
    ''' there becomes this form's style.
    ''' </summary>
    Private Sub btn寸法_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn寸法.Click

        gstu寸法 = mstu寸法

        With New frm寸法設定
            .ShowDialog()
            .Dispose()
        End With

        mstu寸法 = gstu寸法

    End Sub

    ''' <summary>
    ''' Validates, saves, computes coordinates from reference point 1, then sends AutoCAD commands
    ''' for the outline and, if chosen, a horizontal linear dimension.
    ''' </summary>
    Private Sub btn作図_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn作図.Click

        Dim layer, pline, firstonly, Element, floating As Boolean
        Dim blnチェック As Boolean
        Dim true_false As Boolean
        Dim コマンド文字列 As String
        Dim アクティブスペース As Long
        Dim Z1, Z2, Z3 As Single
        Dim 寸法 As 寸法
        Dim 第1点X, 第1点Y, 第2点X, 第2点Y, 第3点X, 第3点Y, 寸法終点X, 寸矢 As Single

        ' Requiring 径 > 底幅 guarantees a positive 縦幅 from 縦幅計算.
        If msng径 <= msng底幅 Then
            Result = MsgBox("径を底幅より大きくして下さい", MsgBoxStyle.Information, "Dカット")
            Exit Sub
        End If

        データ書込()
        基準点書込()

        寸法 = mstu寸法

        ' A chosen preset overrides the local style values in this copy only; mstu寸法 itself is
        ' left unchanged.
        If cbo一括寸法.SelectedIndex > 0 Then
            寸法.sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ
            寸法.sng文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字サイズ尺度
            寸法.sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_文字オフセット
            寸法.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            寸法.sng寸法線延長長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_寸法線延長長さ
            寸法.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
            寸法.sng起点オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_起点オフセット
            寸法.sng延長線長さ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_延長線長さ
        End If

        ' Z1 and Z2 are the flat's upper and lower edges, centred on the reference Y.
        Z1 = gsng基準点1Y + msng縦幅 * 0.5
        Z2 = gsng基準点1Y - msng縦幅 * 0.5

        ' Front view: the flat runs 長さ from the reference X, towards +X or −X depending on the
        ' output direction.
        If rdo作図向き_1.Checked Then
            第2点X = gsng基準点1X
            If rdo出力方向_2.Checked Then
                第3点X = gsng基準点1X + msng長さ
            Else
                第3点X = gsng基準点1X - msng長さ
            End If
        Else
            ' Side view: Z3 is the flat's distance from the centre and 寸矢 the opposite edge.
            ' Example: 径 20, 底幅 16 with one flat gives Z3 = 6, 寸矢 = 10; with two flats, both are
            ' 8.
            If chk片側のみ.Checked Then
                Z3 = msng底幅 - msng径 * 0.5
                寸矢 = msng径 * 0.5
            Else
                Z3 = msng底幅 * 0.5
                寸矢 = Z3
            End If
            If rdo出力方向_2.Checked Then
                第3点X = gsng基準点1X + Z3
                第2点X = gsng基準点1X - 寸矢
            Else
                第3点X = gsng基準点1X - Z3
                第2点X = gsng基準点1X + 寸矢
            End If
        End If

        ' When the option is on and レイヤーチェック returns False, nothing is drawn.
        If gstuオプション.blnレイヤーチェック Then

            layer = True
            pline = False
            firstonly = False
            Element = False
            floating = True

            blnチェック = レイヤーチェック(layer, pline, firstonly, Element, floating)

            If blnチェック = False Then
                Exit Sub
            End If

        End If

        'AutoCADにコマンドを送る準備
        アクティブスペース = 命令準備()
        ' 命令準備 returns 0 when no command target is available, which aborts the drawing.
        If アクティブスペース = 0 Then
            Exit Sub
        End If

        'レイヤー指定
        If gstuオプション.bln図形線レイヤー使用 Then
            コマンド文字列 = "-LAYER" & Chr(13) & "S" & Chr(13) & gstuオプション.str図形線レイヤー名 & Chr(13) & Chr(13)
            MSG送信(CInt(アクティブスペース), コマンド文字列)
            コマンド文字列 = "CELTSCALE" & Chr(13) & gstuオプション.sng図形線線種尺度.ToString("0.####") & Chr(13)
            MSG送信(CInt(アクティブスペース), コマンド文字列)
        End If

        '外形線
        If rdo作図向き_1.Checked Then
            コマンド文字列 = "_LINE" & Chr(13) & gsng基準点1X.ToString("0.####") & "," & Z1.ToString("0.####") & Chr(13) & _
                             第3点X.ToString("0.####") & "," & Z1.ToString("0.####") & Chr(13) & Chr(13)
            ' Each string ends with two Chr(13): one enters the last point and one ends the LINE
            ' command.
            MSG送信(CInt(アクティブスペース), コマンド文字列)
            コマンド文字列 = "_LINE" & Chr(13) & gsng基準点1X.ToString("0.####") & "," & Z2.ToString("0.####") & Chr(13) & _
                             第3点X.ToString("0.####") & "," & Z2.ToString("0.####") & Chr(13) & Chr(13)
            MSG送信(CInt(アクティブスペース), コマンド文字列)
            コマンド文字列 = "_LINE" & Chr(13) & gsng基準点1X.ToString("0.####") & "," & Z1.ToString("0.####") & Chr(13) & _
                             第3点X.ToString("0.####") & "," & Z2.ToString("0.####") & Chr(13) & Chr(13)
            MSG送信(CInt(アクティブスペース), コマンド文字列)
            コマンド文字列 = "_LINE" & Chr(13) & gsng基準点1X.ToString("0.####") & "," & Z2.ToString("0.####") & Chr(13) & _
                             第3点X.ToString("0.####") & "," & Z1.ToString("0.####") & Chr(13) & Chr(13)
            MSG送信(CInt(アクティブスペース), コマンド文字列)
        Else
            If chk片側のみ.Checked = False Then
                コマンド文字列 = "_LINE" & Chr(13) & 第2点X.ToString("0.####") & "," & Z1.ToString("0.####") & Chr(13) & _
                                 第2点X.ToString("0.####") & "," & Z2.ToString("0.####") & Chr(13) & Chr(13)
                MSG送信(CInt(アクティブスペース), コマンド文字列)
            End If
        End If

        コマンド文字列 = "_LINE" & Chr(13) & 第3点X.ToString("0.####") & "," & Z1.ToString("0.####") & Chr(13) & _
                         第3点X.ToString("0.####") & "," & Z2.ToString("0.####") & Chr(13) & Chr(13)
        MSG送信(CInt(アクティブスペース), コマンド文字列)

        ' Switches to the dimension layer, then sends the text style, dimension settings and style
        ' before the dimension itself; any False result stops the rest.
        If chk寸法使用.Checked Then
            '寸法設定
            If gstuオプション.bln寸法線レイヤー使用 Then
                コマンド文字列 = "-LAYER" & Chr(13) & "S" & Chr(13) & gstuオプション.str寸法線レイヤー名 & Chr(13) & Chr(13)
                MSG送信(CInt(アクティブスペース), コマンド文字列)
                コマンド文字列 = "CELTSCALE" & Chr(13) & gstuオプション.sng寸法線線種尺度.ToString("0.####") & Chr(13)
                MSG送信(CInt(アクティブスペース), コマンド文字列)
            End If
            ' Clearing this flag lets the style output functions send their current settings
            ' again.
            gstu現在スタイルデータ.bln出力済み = False

            true_false = 文字スタイル設定(アクティブスペース, 4)
            If true_false = False Then
                Exit Sub
            End If

            true_false = 設定出力_寸法サブ(アクティブスペース)
            If true_false = False Then
                Exit Sub
            End If

            ' The third argument, 0, is passed to 設定出力_寸法 unchanged; _DIMPOST with "<>" follows,
            ' so the dimension text has no prefix or suffix.
            true_false = 設定出力_寸法(アクティブスペース, 寸法, 0)
            If true_false = False Then
                Exit Sub
            End If

            コマンド文字列 = "_DIMPOST" & Chr(13) & "<>" & Chr(13)
            MSG送信(CInt(アクティブスペース), コマンド文字列)

            第1点X = 第2点X
            寸法終点X = 第3点X
            ' Picks the first point's height so that the horizontal distance measured is the
            ' length (front view) or the bottom width. Example: one flat, 径 20, 底幅 16 → points at
            ' X − 10 and X + 6, 16 apart.
            If rdo作図向き_1.Checked Then
                寸矢 = msng径 * 0.5
            ElseIf chk片側のみ.Checked Then
                寸矢 = 0
            Else
                寸矢 = msng縦幅 * 0.5
            End If
            ' The dimension line sits 径/2 plus the offset beyond the centre; below, it also moves
            ' down by the text size and offset.
            If rdo寸法方向_1.Checked Then
                第1点Y = gsng基準点1Y + 寸矢
                第2点Y = gsng基準点1Y + msng縦幅 * 0.5
                第3点Y = gsng基準点1Y + msng径 * 0.5 + msng寸法開始縦余分
            Else
                第1点Y = gsng基準点1Y - 寸矢
                第2点Y = gsng基準点1Y - msng縦幅 * 0.5
                第3点Y = gsng基準点1Y - msng径 * 0.5 - msng寸法開始縦余分 - 寸法.sng文字サイズ - 寸法.sng文字オフセット
            End If
            コマンド文字列 = "_DIMLINEAR" & Chr(13) & 第1点X.ToString("0.####") & "," & 第1点Y.ToString("0.####") & Chr(13) & 寸法終点X.ToString("0.####") & "," & _
                                                       第2点Y.ToString("0.####") & Chr(13) & "H" & Chr(13) & 第1点X.ToString("0.####") & "," & 第3点Y.ToString("0.####") & Chr(13)
            ' "H" forces a horizontal dimension whose position is the third point; the figure
            ' layer is restored afterwards.
            MSG送信(CInt(アクティブスペース), コマンド文字列)

            '元に戻す
            If gstuオプション.bln図形線レイヤー使用 Then
                コマンド文字列 = "-LAYER" & Chr(13) & "S" & Chr(13) & gstuオプション.str図形線レイヤー名 & Chr(13) & Chr(13)
                MSG送信(CInt(アクティブスペース), コマンド文字列)
                コマンド文字列 = "CELTSCALE" & Chr(13) & gstuオプション.sng図形線線種尺度.ToString("0.####") & Chr(13)
                MSG送信(CInt(アクティブスペース), コマンド文字列)
            End If
        End If

    End Sub

End Class
