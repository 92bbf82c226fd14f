''' <summary>
''' Edits the settings for leader arrows drawn with one or two short labels, stores them in table
''' TM_面指定矢印, and sends the matching leader and text commands to a CAD session. Load fills the
''' lists, reads row 作図番号 1 into the controls and the msng fields, and sets which controls are
''' enabled; the reset button reloads from row 作図番号 0 instead. Each text box is checked on Enter or
''' when it loses focus, clamped into range and copied into its msng field. Those fields are what
''' データ書込 saves and what btn作図 draws with. Both the back and draw buttons save before doing anything
''' else, and the form paints a fixed preview sketch.
''' </summary>
Public Class frm面指定矢印

#Region "宣言"
    ''' <summary>
    ''' The connection string is set in Load; the data adapters below open and close the connection
    ''' themselves on Fill and Update.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection 'データベースへの参照を取得するためのオブジェクト
    ''' <summary>
    ''' Starts as True and is set again while データ読込 fills the controls, so 変更 ignores the selection
    ''' and check changes that loading causes; it is cleared only when loading succeeds.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True '処理中にイベントを実行させないためのフラグ
    ''' <summary>
    ''' Set by any text change and cleared once テキスト更新 has checked the box, so a box that was only
    ''' focused is not reformatted. The flag is shared by all boxes.
    ''' </summary>
    Private mbln編集中 As Boolean = False '処理中にイベントを実行させないためのフラグ

    ''' <summary>
    ''' Name of the text box that was last clicked into; テキスト_MouseDown uses it to select all only
    ''' on the first click, and テキスト_Leave clears it.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' Validated numeric values; they, not the raw box text, are what gets saved and drawn, so
    ''' invalid input falls back to the last good value.
    ''' </summary>
    Private msng矢印サイズ As Single
    Private msng矢印長さ As Single
    Private msng文字サイズ As Single
    Private msng上距離 As Single
    Private msng下距離 As Single
#End Region

    ''' <summary>
    ''' Index 0 of cbo一括寸法 means no batch setting, so only then are arrow type and size editable;
    ''' otherwise btn作図 takes them from the batch entry. In single mode the second label and both
    ''' distances are disabled and the first label's caption becomes 文字.
    ''' </summary>
    Private Sub 状態変更()
        Dim bln無 As Boolean

        If cbo一括寸法.SelectedIndex = 0 Then bln無 = True Else bln無 = False

        lbl矢印種類.Enabled = bln無
        cbo矢印種類.Enabled = bln無
        lbl矢印サイズ.Enabled = bln無
        txt矢印サイズ.Enabled = bln無

        If rdo作図数_1.Checked = True Then
            lbl上文字.Text = "文字"
            bln無 = False
        Else
            lbl上文字.Text = "上文字"
            bln無 = True
        End If
        lbl上距離.Enabled = bln無
        txt上距離.Enabled = bln無
        lbl下距離.Enabled = bln無
        txt下距離.Enabled = bln無
        lbl下文字.Enabled = bln無
        txt下文字.Enabled = bln無
    End Sub

    ''' <summary>
    ''' The wait cursor is not reset here because the form closes right after the save and the
    ''' switch to the dimension menu.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ''カーソルを砂時計にする
        Me.Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()
        Dim frm寸法 As New frm寸法関連
        ''操作画面（メニュー）表示
        frm寸法.Show()
        ''このフォームを閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' Help is tied to the form by topic ID through the help file in the startup folder.
    ''' </summary>
    Private Sub frm面指定矢印_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intI As Integer
        Dim hp As New HelpProvider
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "104040")

        ' Item 0 is the no-batch entry, so list index k (k ≥ 1) maps to gstu一括寸法(k - 1); btn作図
        ' relies on this offset.
        cbo一括寸法.Items.Add("指定無し")
        For intI = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(intI).str名称)
        Next intI

        '矢印名称を設定（先頭は空白）
        For intI = 0 To 19
            ' Exactly 20 arrow names are added, so a stored 矢印種類 must lie in 0–19.
            cbo矢印種類.Items.Add(gstr矢印名(intI))
        Next intI

        '-------------------------- データベース処理 ----------------------------
        '接続文字列の設定
        Connection.ConnectionString = gstr接続文字列

        ' Clearing it means the first click into any box after load selects its whole text.
        mstrTarget = ""

        データ読込(False)

        状態変更()

        ' Cleared after loading because filling the text boxes raised TextChanged, which would
        ' otherwise mark every box as edited.
        mbln編集中 = False

        'カーソルを戻す          
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads one settings row into the msng fields and the controls. Passing True reads the default
    ''' row (作図番号 0); passing False reads the working row (作図番号 1). Reset values become permanent
    ''' only when データ書込 later writes them into row 1. Any error, including an empty result, shows
    ''' the message and ends the application.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim adpOleDbAdapter As New OleDb.OleDbDataAdapter '要素の点列
        Dim dstTargetDataSet As DataSet = New DataSet() '対象のデータセット
        Dim dtvTarget As DataView = New DataView '対象のデータセット（初期値はa＝new〜と同じ扱い）
        Dim lng作図番号 As Long
        Dim objRow As DataRowView

        mblnイベント停止 = True

        '------------------------------------------------------------------------
        Try '例外処理開始

            ' Row 0 holds the defaults used by the reset button, and row 1 holds the user's saved
            ' settings.
            If bln初期化 Then lng作図番号 = 0 Else lng作図番号 = 1


            '選択クエリの読込
            ''AdODBオブジェクトに該当データを割り当てる
            adpOleDbAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_面指定矢印 WHERE 作図番号 = " & lng作図番号, Connection)

            ''割り当てたデータをデータセットにセットする
            adpOleDbAdapter.Fill(dstTargetDataSet, "TM_面指定矢印")
            dtvTarget.Table = dstTargetDataSet.Tables("TM_面指定矢印")

            ' Only the first matching row is used; if no row matches, this throws and the Catch
            ' ends the program.
            objRow = dtvTarget.Item(0) '最初のレコードにアドレスをセット

            msng矢印サイズ = objRow("矢印サイズ")
            msng矢印長さ = objRow("矢印長さ")
            msng文字サイズ = objRow("文字サイズ")
            msng上距離 = objRow("上距離")
            msng下距離 = objRow("下距離")

            ' The stored index must fall within the list built in Load; 0 selects the no-batch
            ' entry.
            cbo一括寸法.SelectedIndex = objRow("一括寸法") '先頭をデフォルト

            ' The Boolean columns map True to the first radio button of each pair and False to the
            ' second, which is the same mapping データ書込 writes back.
            If objRow("出力方向") = True Then
                rdo出力方向_1.Checked = True
            Else
                rdo出力方向_2.Checked = True
            End If

            If objRow("作図数") = True Then
                rdo作図数_1.Checked = True
            Else
                rdo作図数_2.Checked = True
            End If

            cbo矢印種類.SelectedIndex = objRow("矢印種類")

            ' The "0.####" format shows up to four decimals and drops trailing zeros, for example
            ' 2.50 → "2.5".
            txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")
            txt矢印長さ.Text = msng矢印長さ.ToString("0.####")
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            ' A null label column shows as an empty box; データ書込 turns an empty box back into a
            ' null.
            txt上文字.Text = IIf(IsDBNull(objRow("上文字")), "", objRow("上文字"))
            txt上距離.Text = msng上距離.ToString("0.####")
            txt下距離.Text = msng下距離.ToString("0.####")
            txt下文字.Text = IIf(IsDBNull(objRow("下文字")), "", objRow("下文字"))

            mblnイベント停止 = False

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, _
             "異常終了")    '「OK」ボタンのみ
            End
        End Try

    End Sub

    ''' <summary>
    ''' Always updates row 作図番号 1, even after a reset has loaded row 0. The command builder
    ''' generates the UPDATE from the SELECT, so the table needs a key for Update to succeed. Any
    ''' error ends the program.
    ''' </summary>
    Private Sub データ書込()

        Dim dstAxisPointDataSet As DataSet = New DataSet() '点列のデータセット

        Dim adpOleDbAdapter1 As New OleDb.OleDbDataAdapter '要素の点列
        Dim dtvAxisPoint As DataView = New DataView '対象の座標点

        Dim cbdCommandBuilder As New OleDb.OleDbCommandBuilder
        Dim objRow As DataRowView

        Try     '例外処理開始
            ''ドライブから座標点データを引き出し
            adpOleDbAdapter1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_面指定矢印 WHERE 作図番号 = 1;", Connection)

            ''引き出したデータをデータセットにセットする
            adpOleDbAdapter1.Fill(dstAxisPointDataSet, "TM_面指定矢印")
            dtvAxisPoint.Table = dstAxisPointDataSet.Tables("TM_面指定矢印")

            ''対応しているビューのアドレスをセット
            objRow = dtvAxisPoint.Item(0)

            ' The list index is stored as it stands, so with a batch entry selected it is the
            ' entry number + 1.
            objRow("一括寸法") = cbo一括寸法.SelectedIndex
            objRow("出力方向") = rdo出力方向_1.Checked
            objRow("作図数") = rdo作図数_1.Checked
            objRow("矢印種類") = cbo矢印種類.SelectedIndex
            ' The validated fields are written rather than the text, so a box that still holds
            ' unchecked text saves its last accepted value.
            objRow("矢印サイズ") = msng矢印サイズ
            objRow("矢印長さ") = msng矢印長さ
            objRow("文字サイズ") = msng文字サイズ
            objRow("上文字") = IIf(txt上文字.Text = "", DBNull.Value, txt上文字.Text)
            objRow("上距離") = msng上距離
            objRow("下距離") = msng下距離
            objRow("下文字") = IIf(txt下文字.Text = "", DBNull.Value, txt下文字.Text)

            ' 変更をデータベースに反映するために
            ' DataAdapterに更新コマンドを指定する
            cbdCommandBuilder.DataAdapter = adpOleDbAdapter1

            ' 変更をデータベースに反映する
            ' 更新終了
            adpOleDbAdapter1.Update(dstAxisPointDataSet, "TM_面指定矢印")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, _
             "異常終了")    '「OK」ボタンのみ
            End
        End Try

    End Sub

#Region "フォーカス・値チェック関連"
    ''' <summary>
    ''' Enter in a text box first validates it. If the text is not fully selected, it is selected;
    ''' if it already is, focus moves on. So one Enter after typing selects the text and a second
    ''' one advances. For other controls, Enter moves focus at once.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo矢印種類.KeyPress, txt矢印長さ.KeyPress, rdo作図数_1.KeyPress, rdo作図数_2.KeyPress, txt文字サイズ.KeyPress, txt下文字.KeyPress, txt上文字.KeyPress, txt上距離.KeyPress, txt下距離.KeyPress, txt矢印サイズ.KeyPress, rdo出力方向_1.KeyPress, rdo出力方向_2.KeyPress, cbo一括寸法.KeyPress
        Dim txt As TextBox
        Dim sht As Short = Asc(e.KeyChar)

        If sht = 13 Then
            If TypeOf sender Is TextBox Then
                txt = CType(sender, TextBox)

                テキスト更新(sender) 'フォーカス無で値チェックコード処理を行う

                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marks the key as handled so the Enter character is not processed further by the
            ' control.
            e.Handled = True

        End If
    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt矢印長さ.Enter, txt矢印サイズ.Enter, txt上文字.Enter, txt文字サイズ.Enter, txt下文字.Enter, txt上距離.Enter, txt下距離.Enter
        Dim txt As TextBox = CType(sender, TextBox)

        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' On the first click into a box its whole text is selected; later clicks in the same box place
    ''' the caret normally until the box is left.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt矢印長さ.MouseDown, txt矢印サイズ.MouseDown, txt上文字.MouseDown, txt文字サイズ.MouseDown, txt下文字.MouseDown, txt上距離.MouseDown, txt下距離.MouseDown
        Dim txtボックス As TextBox = CType(sender, TextBox)

        If mstrTarget <> txtボックス.Name Then '途中の状態に対してでない場合

            mstrTarget = txtボックス.Name
            txtボックス.SelectAll()
        End If

    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt矢印長さ.Leave, txt矢印サイズ.Leave, txt上文字.Leave, txt文字サイズ.Leave, txt下文字.Leave, txt上距離.Leave, txt下距離.Leave
        Dim txtボックス As TextBox = CType(sender, TextBox)

        If mstrTarget = txtボックス.Name Then mstrTarget = ""

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt矢印長さ.TextChanged, txt矢印サイズ.TextChanged, txt上文字.TextChanged, txt文字サイズ.TextChanged, txt下文字.TextChanged, txt上距離.TextChanged, txt下距離.TextChanged
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt矢印長さ.Validating, txt矢印サイズ.Validating, txt上文字.Validating, txt文字サイズ.Validating, txt下文字.Validating, txt上距離.Validating, txt下距離.Validating
        テキスト更新(sender) 'フォーカス喪失で値チェックコードを行う

    End Sub

    '先頭の0を削除するとともに、数値の大小チェックを行うべくメッセージを表示する
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txtボックス As TextBox
        Dim sng As Single

        txtボックス = CType(sender, TextBox)

        If mbln編集中 = True Then
            'フォーカスを移動すると値が退避されて編集中処理をぬける
            'もし、問題がある場合に、その理由を表示してあげる（編集中フラグをはずしておかないと連続でメッセージが表示される）

            Select Case txtボックス.Name
                ' The label boxes have no stored field; their text itself is what gets saved and
                ' drawn.
                Case "txt上文字", "txt下文字"
                    txtボックス.Text = Strings.Left(txtボックス.Text, 3)

                Case "txt文字サイズ", "txt矢印サイズ"
                    Select Case txtボックス.Name
                        Case "txt文字サイズ"
                            sng = msng文字サイズ
                        Case Else
                            sng = msng矢印サイズ
                    End Select
                    If IsNumeric(txtボックス.Text) Then
                        ' The text is converted to a number for these comparisons. For example,
                        ' "150" becomes 99, "0.5" becomes 1, and "abc" keeps the previous size.
                        If txtボックス.Text > 99 Then
                            sng = 99
                        ElseIf txtボックス.Text < 1 Then
                            sng = 1
                        Else
                            sng = txtボックス.Text
                        End If
                    End If
                    txtボックス.Text = sng.ToString("0.####")

                    Select Case txtボックス.Name
                        Case "txt文字サイズ"
                            msng文字サイズ = sng
                        Case Else
                            msng矢印サイズ = sng
                    End Select

                Case "txt矢印長さ"
                    If IsNumeric(txtボックス.Text) Then
                        ' For example, "0" becomes 0.001 and "1234" becomes 999.999; 12.345678 is
                        ' shown as "12.3457".
                        If txtボックス.Text > 999.999F Then
                            msng矢印長さ = 999.999
                        ElseIf txtボックス.Text < 0.001F Then
                            msng矢印長さ = 0.001
                        Else
                            msng矢印長さ = txtボックス.Text
                        End If
                    End If
                    txtボックス.Text = msng矢印長さ.ToString("0.####")

                ' Only the upper and lower distance boxes reach this branch, so any name other
                ' than txt上距離 is treated as the lower distance.
                Case Else
                    Select Case txtボックス.Name
                        Case "txt上距離"
                            sng = msng上距離
                        Case Else
                            sng = msng下距離
                    End Select
                    If IsNumeric(txtボックス.Text) Then
                        If txtボックス.Text > 9999.999F Then
                            sng = 9999.999
                        ElseIf txtボックス.Text < 0.001F Then
                            sng = 0.001
                        Else
                            sng = txtボックス.Text
                        End If
                    End If
                    txtボックス.Text = sng.ToString("0.####")

                    Select Case txtボックス.Name
                        Case "txt上距離"
                            msng上距離 = sng
                        Case Else
                            msng下距離 = sng
                    End Select

            End Select

            ' Cleared so the next Validating or Enter does not recheck unchanged text.
            mbln編集中 = False
        End If
    End Sub

    'フォーカス管理
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is cbo一括寸法 Then
            If rdo出力方向_1.Checked = True Then rdo出力方向_1.Focus() Else rdo出力方向_2.Focus()
        ElseIf sender Is rdo出力方向_1 Or sender Is rdo出力方向_2 Then
            If rdo作図数_1.Checked = True Then rdo作図数_1.Focus() Else rdo作図数_2.Focus()
        ElseIf sender Is rdo作図数_1 Or sender Is rdo作図数_2 Then
            If cbo矢印種類.CanFocus = True Then cbo矢印種類.Focus() Else txt矢印長さ.Focus()
        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()
        ElseIf sender Is txt矢印サイズ Then
            txt矢印長さ.Focus()
        ElseIf sender Is txt矢印長さ Then
            txt文字サイズ.Focus()
        ElseIf sender Is txt文字サイズ Then
            txt上文字.Focus()
        ElseIf sender Is txt上文字 Then
            If txt上距離.CanFocus = True Then txt上距離.Focus() Else cbo一括寸法.Focus()
        ElseIf sender Is txt上距離 Then
            txt下距離.Focus()
        ElseIf sender Is txt下距離 Then
            txt下文字.Focus()
        ElseIf sender Is txt下文字 Then
            'これ以上は無い
            cbo一括寸法.Focus()
        End If
    End Sub
#End Region

#Region "表示"
    ''' <summary>
    ''' Redraws the preview because the lower arrow's color depends on the single or double choice,
    ''' then updates which controls are enabled.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo一括寸法.SelectedIndexChanged, rdo作図数_1.CheckedChanged, rdo作図数_2.CheckedChanged
        If mblnイベント停止 = True Then Exit Sub
        Me.Invalidate()

        状態変更()
    End Sub

    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim grfGraphics As System.Drawing.Graphics = Me.CreateGraphics()
        Dim pen赤破線 As System.Drawing.Pen
        Dim penDrawingPen As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        pen赤破線 = New System.Drawing.Pen(System.Drawing.Color.Red, 1)
        Dim brsDrawingBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)

        Dim x右 As Single = 290
        Dim y面上 As Single
        Dim y面下 As Single
        Dim y上矢印 As Single
        Dim y下矢印 As Single
        Dim y上線 As Single
        Dim y下線 As Single
        Dim y上矢先上 As Single: Dim y上矢先下 As Single
        Dim y下矢先上 As Single: Dim y下矢先下 As Single
        Dim y上縦始 As Single: Dim y上縦終 As Single
        Dim y下縦始 As Single: Dim y下縦終 As Single
        Dim x引始 As Single: Dim y引始 As Single
        Dim x引終 As Single: Dim y引終 As Single
        Dim x破線始 As Single
        Dim x矢先 As Single = 175

        y面上 = 245
        y面下 = 325
        y上矢印 = y面上 - 20
        y下矢印 = y面下 + 20
        y上線 = y上矢印 - 20
        y下線 = y面下 + 30

        y上矢先上 = y上矢印 - 3
        y上矢先下 = y上矢印 + 3
        y下矢先上 = y下矢印 - 3
        y下矢先下 = y下矢印 + 3
        y上縦始 = y上線 - 7
        y上縦終 = y面上 - 7
        y下縦始 = y面下 + 7
        y下縦終 = y下線 + 7

        x破線始 = 175
        Dim x左文字 As Single = 160
        Dim x短線終 As Single
        Dim x短線始 As Single = x破線始 - 7
        x短線終 = x左文字 - 7

        ' The arrow lines extend to the right edge of the upper label box so they reach the labels
        ' beside the sketch.
        Dim x数終 As Single = txt上文字.Left + txt上文字.Width

        '直線を点線で設定（パターンを設定）
        pen赤破線.DashPattern = New Single() {10, 4}

        '縦直線
        grfGraphics.DrawLine(penDrawingPen, 190, y面上, 190, y面下)
        '上直線
        grfGraphics.DrawLine(penDrawingPen, 190, y面上, x右, y面上)
        '下直線
        grfGraphics.DrawLine(penDrawingPen, 190, y面下, x右, y面下)
        grfGraphics.DrawLine(penDrawingPen, 190, y上縦始, 190, y上縦終)

        ' In single mode the line from the reference-point button runs horizontally along the
        ' upper arrow. In double mode it runs from the button's lower-left corner down to y 278,
        ' near the middle of the face.
        If rdo作図数_1.Checked = True Then
            x引始 = btn基準点1.Left
            y引始 = y上矢印
            x引終 = 195.25
            y引終 = y上矢印
        Else
            x引始 = btn基準点1.Left + 2
            y引始 = btn基準点1.Top + btn基準点1.Height - 2
            x引終 = 195.25
            y引終 = 278
        End If
        grfGraphics.DrawLine(penDrawingPen, x引始, y引始, x引終, y引終)

        grfGraphics.DrawLine(penDrawingPen, 190, y上線, x右, y上線)
        grfGraphics.DrawLine(penDrawingPen, 190, y上矢印, x数終, y上矢印)
        grfGraphics.DrawLine(penDrawingPen, 190, y上矢印, x矢先, y上矢先上)
        grfGraphics.DrawLine(penDrawingPen, 190, y上矢印, x矢先, y上矢先下)

        ' The pen turns gray only after the upper half has been drawn, so in single mode the lower
        ' arrow and its extension appear disabled.
        If rdo作図数_1.Checked = True Then
            penDrawingPen.Color = Color.Gray '灰色
        End If

        grfGraphics.DrawLine(penDrawingPen, 190, y下縦終, 190, y下縦始)
        grfGraphics.DrawLine(penDrawingPen, 190, y下線, x右, y下線)
        grfGraphics.DrawLine(penDrawingPen, 190, y下矢印, x数終, y下矢印)
        grfGraphics.DrawLine(penDrawingPen, 190, y下矢印, x矢先, y下矢先上)
        grfGraphics.DrawLine(penDrawingPen, 190, y下矢印, x矢先, y下矢先下)

        ' The short tick and the vertical line at x 160 join the two arrow levels, showing the
        ' upper and lower distances measured from the center line.
        grfGraphics.DrawLine(penDrawingPen, x短線始, 285, x短線終, 285)
        grfGraphics.DrawLine(penDrawingPen, x左文字, y上矢印, x左文字, y下矢印)

        '破線（赤の点線）
        grfGraphics.DrawLine(pen赤破線, x破線始, 285, x右, 285)

        pen赤破線.Dispose()
        penDrawingPen.Dispose()
        brsDrawingBrush.Dispose()
        grfGraphics.Dispose()
    End Sub
#End Region

#Region "ボタン"
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Reloads the default row into the form without saving it; it is saved to row 1 only when
        ' the back or draw button is pressed.
        If MsgBoxResult.No = MsgBox("初期化しますか？", vbYesNo + vbQuestion, "初期化") Then Exit Sub

        データ読込(True)
        状態変更()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Saves first, then builds the leader geometry from the global reference point. The arrow tail
    ''' is the reference X minus the length (first direction) or plus it (second direction). For
    ''' example, with base (100, 50), length 10, upper distance 5, lower distance 3 and the first
    ''' direction, the tail X is 90. The single leader sits at Y 50; in double mode the leaders sit
    ''' at Y 55 and Y 47.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        データ書込()
        基準点書込()

        Dim c As String
        Dim lngCAD As Long
        Dim blnResult As Boolean

        Dim sng文字Y As Single
        Dim sng文字下Y As Single

        Dim sng矢印始X As Single

        If rdo出力方向_1.Checked = True Then
            sng矢印始X = gsng基準点1X - msng矢印長さ
        Else
            sng矢印始X = gsng基準点1X + msng矢印長さ
        End If


        If rdo作図数_1.Checked = True Then
            sng文字Y = gsng基準点1Y
        Else
            sng文字Y = gsng基準点1Y + msng上距離
            sng文字下Y = gsng基準点1Y - msng下距離
        End If

        lngCAD = 命令準備()

        ' A return value of 0 means no command target is available, so nothing is sent.
        If lngCAD = 0 Then Exit Sub

        Dim stu寸法 As 寸法

        ' With a batch entry selected, arrow type and size come from that entry (list index − 1),
        ' and the form's own values are ignored.
        If cbo一括寸法.SelectedIndex = 0 Then
            stu寸法.str名称 = ""
            stu寸法.byt矢印種類 = cbo矢印種類.SelectedIndex
            stu寸法.sng矢印サイズ = msng矢印サイズ
        Else
            stu寸法.str名称 = ""
            stu寸法.byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt寸法_矢印種類
            stu寸法.sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng寸法_矢印サイズ
        End If

        ' The text style and dimension settings must both succeed before anything is sent; if
        ' either fails, no leader is drawn.
        blnResult = 文字スタイル設定(lngCAD, gconスタイル_寸法)
        If blnResult = False Then Exit Sub

        blnResult = 設定出力_寸法(lngCAD, stu寸法, 設定出力寸法_面指定)
        If blnResult = False Then Exit Sub


        ' The leader runs from (reference X, text Y) to (tail X, text Y). vbCr acts as Enter after
        ' each point, and Chr(27), Escape, ends the command before it prompts for annotation.
        c = "_QLEADER" & vbCr & _
            gsng基準点1X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & _
            sng矢印始X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & Chr(27)

        MSG送信(lngCAD, c)

        If txt上文字.Text <> "" Then '上（下）文字がある場合

            ' The justification depends on the arrow direction, so the text sits on the outer side
            ' of the tail.
            If rdo出力方向_1.Checked = True Then
                c = "MR"
            Else
                c = "ML"
            End If
            ' The text is placed at the leader tail with the J option (MR or ML) and the H option
            ' (text size). The same point is given as the second corner, and the label is followed
            ' by two Enters to finish the command.
            c = "-MTEXT" & vbCr & _
                sng矢印始X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & _
                "J" & vbCr & _
                c & vbCr & _
                "H" & vbCr & _
                msng文字サイズ.ToString("0.####") & vbCr & _
                sng矢印始X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & _
                txt上文字.Text & vbCr & vbCr
            MSG送信(lngCAD, c)
        End If

        ' The second leader and its label are drawn only in double mode, at the reference Y minus
        ' the lower distance.
        If rdo作図数_2.Checked = True Then
            sng文字下Y = gsng基準点1Y - msng下距離
            c = "_QLEADER" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & sng文字下Y.ToString("0.####") & vbCr & _
                sng矢印始X.ToString("0.####") & "," & sng文字下Y.ToString("0.####") & vbCr & Chr(27)

            MSG送信(lngCAD, c)

            If txt下文字.Text <> "" Then '上（下）文字がある場合
                If rdo出力方向_1.Checked = True Then
                    c = "MR"
                Else
                    c = "ML"
                End If
                c = "-MTEXT" & vbCr & _
                    sng矢印始X.ToString("0.####") & "," & sng文字下Y.ToString("0.####") & vbCr & _
                    "J" & vbCr & _
                    c & vbCr & _
                    "H" & vbCr & _
                    msng文字サイズ.ToString("0.####") & vbCr & _
                    sng矢印始X.ToString("0.####") & "," & sng文字下Y.ToString("0.####") & vbCr & _
                    txt下文字.Text & vbCr & vbCr
                MSG送信(lngCAD, c)
            End If
        End If

    End Sub


    ''' <summary>
    ''' The form is disabled while 基準点指定 runs for point 1, so its controls cannot be used meanwhile,
    ''' and is enabled again afterwards.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        Me.Enabled = False

        基準点指定(Me, 1)

        Me.Enabled = True
    End Sub
#End Region

End Class
