''' <summary>
''' Edits the settings for a JIS '94-style surface finish symbol, shows a sample of it, and sends it
''' to the drawing output. On Load the combo boxes are filled, the saved row (作図番号 1) of
''' TM_仕上記号JIS94 is read into the msng fields and the controls, and 状態変更 sets which controls are
''' enabled or visible. Typed numbers pass through テキスト更新, which clamps them into the msng fields.
''' Combo and check changes pass through 変更, which may preset several values, calls 状態変更 again and
''' repaints the preview drawn by frmPaint. btn作図 and btn戻る both write the row back with データ書込
''' first, and mblnイベント停止 keeps 変更 quiet while code itself is setting control values.
''' </summary>
Public Class frm仕上記号JIS94
#Region "定数"
    ''' <summary>
    ''' Apex of the preview symbol in form pixels. frmPaint draws the V and the baseline from this
    ''' point, and 状態変更 positions btn基準点1 relative to its X.
    ''' </summary>
    Private Const mcon基準位置X As Single = 230
    Private Const mcon基準位置Y As Single = 298
#End Region
#Region "変数"
    ''' <summary>
    ''' Created without a connection string; frmLoad sets it before the first データ読込. The data
    ''' adapters open and close it themselves on Fill and Update.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Starts True so the SelectedIndex and Checked assignments made during Load do not run 変更.
    ''' データ読込 clears it only after every control is set, and 変更 sets it again while it cascades
    ''' preset values.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that last took a first click, so only that first MouseDown selects all.
    ''' An empty string means no box is tracked.
    ''' </summary>
    Private mstrTarget As String
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Private msng記号サイズ As Single
    Private msng文字サイズ As Single
    Private msng文字オフセット As Single
    Private msng上限値 As Single
    Private msng下限値 As Single
    Private msng削り代 As Single
    Private msng角度 As Single
#End Region
#Region "Load処理"
    ''' <summary>
    ''' The combo boxes must be filled before データ読込 sets their SelectedIndex from stored indexes,
    ''' and 状態変更 needs those indexes to be set.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim hp As New HelpProvider
        Dim i As Integer
#Region "ヘルプファイル登録"
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "105020")
#End Region
#Region "コンボボックス初期化"
        ' "指定無し" takes index 0, so any index n above 0 stands for gstu一括寸法(n - 1). 状態変更 and btn作図
        ' rely on this offset. With gbyt一括寸法数 = 0 the loop adds nothing and only "指定無し" is
        ' offered.
        cbo一括寸法.Items.Add("指定無し")
        For i = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
        Next
        With cbo使用点数
            .Items.Add("1")
            .Items.Add("2")
        End With
        With cbo基準点1
            .Items.Add("三角先端")
            .Items.Add("中央")
            .Items.Add("左")
            .Items.Add("右")
        End With
        ' 変更 compares this combo's SelectedIndex with the gcon仕上旧入力_ constants, so the item
        ' positions are what those constants index. The numbers in brackets are the upper limits
        ' 変更 presets.
        With cbo旧入力
            .Items.Add("使用しない")
            .Items.Add("▽(25)")
            .Items.Add("▽半(12.5)")
            .Items.Add("▽▽(6.3)")
            .Items.Add("▽▽半(3.2)")
            .Items.Add("▽▽▽(1.6)")
            .Items.Add("▽▽▽▽(0.2)")
            .Items.Add("～")
        End With
        With cboRa表示
            .Items.Add("無し")
            .Items.Add("上限値")
            .Items.Add("上下限値")
        End With
        With cbo指示記号
            .Items.Add("除去加工有り")
            .Items.Add("除去加工無し")
            .Items.Add("除去加工不問")
        End With
        With cbo筋目方向
            .Items.Add("無し")
            .Items.Add("＝:平行")
            .Items.Add("⊥:直角")
            .Items.Add("X:交差")
            .Items.Add("M:多方向")
            .Items.Add("C:同心円状")
            .Items.Add("R:放射状")
        End With
        With cbo加工方法
            .Items.Add("無し")
            ' Array entries 1 to 24 are added after "無し". Combo index i therefore equals array
            ' index i, and index 0 means no method.
            For i = 1 To 24
                .Items.Add(gstr仕上加工出力(i) & ":" & gstr仕上加工言葉出力(i))
            Next
        End With
#End Region
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        データ読込(False)
        状態変更()
        ' Cleared here because データ読込 assigns Text to the boxes, and each assignment raises
        ' TextChanged, which sets this flag.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "データ読込処理(データ設定)"
    ''' <summary>
    ''' bln初期化 True reads the row with 作図番号 0, and False reads row 1. データ書込 always writes row 1, so
    ''' a reset changes only the form until the next save. Only the first returned row is used; if
    ''' there is none, DV.Item(0) throws and the Catch ends the program.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim DS As New DataSet
        Dim DV As New DataView()
        Dim myRow As DataRowView
        Dim lng作図番号 As Long
#Region "データ取得"
        ' Set before any control is touched so the SelectedIndex changes below do not run 変更. On
        ' failure the program ends, so the flag is never left stuck.
        mblnイベント停止 = True
        Try
            If bln初期化 Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            adapter = New OleDb.OleDbDataAdapter( _
                "SELECT * FROM TM_仕上記号JIS94 WHERE 作図番号 = " & CStr(lng作図番号), _
                Connection)
            adapter.Fill(DS, "TM_仕上記号JIS94")
            'データビューテーブルに与えて、選択された結果で埋める
            DV.Table = DS.Tables("TM_仕上記号JIS94")
            ' Only the first matching row is used.
            myRow = DV.Item(0)
            With myRow
#End Region
#Region "データ取得表示"
                ' Column values convert implicitly to Single. A DBNull in a numeric column fails
                ' that conversion and lands in the Catch.
                msng記号サイズ = .Item("記号サイズ")
                msng文字サイズ = .Item("文字サイズ")
                msng文字オフセット = .Item("文字オフセット")
                msng上限値 = .Item("上限値")
                msng下限値 = .Item("下限値")
                msng削り代 = .Item("削り代")
                msng角度 = .Item("角度")
                ' Combos are stored as indexes. A stored value outside a combo's item range throws
                ' and ends the program through the Catch.
                cbo一括寸法.SelectedIndex = .Item("一括寸法")
                cbo使用点数.SelectedIndex = .Item("使用点数")
                ' True selects option 1, which mirrors データ書込 storing rdo二点指定方法_1.Checked.
                If .Item("二点指定方法") = True Then
                    rdo二点指定方法_1.Checked = True
                Else
                    rdo二点指定方法_2.Checked = True
                End If
                cbo基準点1.SelectedIndex = .Item("基準位置")
                txt記号サイズ.Text = msng記号サイズ.ToString("0.####")
                txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
                txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
                cboRa表示.SelectedIndex = .Item("Ra表示")
                txt上限値.Text = msng上限値.ToString("0.####")
                txt下限値.Text = msng下限値.ToString("0.####")
                cbo指示記号.SelectedIndex = .Item("指示記号")
                chk削り代出力.Checked = .Item("削り代出力")
                txt削り代.Text = msng削り代.ToString("0.####")
                cbo筋目方向.SelectedIndex = .Item("筋目方向")
                cbo加工方法.SelectedIndex = .Item("加工方法")
                chk記号で出力.Checked = .Item("記号で出力")
                'Null値許容問題
                txt追加表記1.Text = IIf(IsDBNull(.Item("追加表記1")), "", .Item("追加表記1"))  'Nullに対応
                txt追加表記2.Text = IIf(IsDBNull(.Item("追加表記2")), "", .Item("追加表記2"))
                txt角度.Text = msng角度.ToString("0.####")
                ' 旧入力 is not stored in the table, so every load starts it at 使用しない.
                cbo旧入力.SelectedIndex = gcon仕上旧入力_使用しない
                ' Cleared only after every control holds its loaded value, so 変更 sees a complete
                ' state.
                mblnイベント停止 = False
            End With
#End Region
            'エラー処理
        Catch x As Exception
            ' Any read failure shows the message, and End then stops the whole program.
            Result = MsgBox(x.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
#End Region
#Region "データ書込処理(データ出力)"
    ''' <summary>
    ''' Re-reads row 1, overwrites every stored column from the combos, checks, text boxes and msng
    ''' fields, and lets OleDbCommandBuilder generate the UPDATE. The builder can do this only if
    ''' the SELECT returns a key column.
    ''' </summary>
    Private Sub データ書込()
        Dim adapter As New OleDb.OleDbDataAdapter
        Dim DS As New DataSet
        Dim DV As New DataView()
        Dim myRow As DataRowView
        Dim cb As OleDb.OleDbCommandBuilder
#Region "変数設定＆コマンドビルダー設定"
        cb = New OleDb.OleDbCommandBuilder()
#End Region
        Try
            adapter = New OleDb.OleDbDataAdapter(
                "SELECT * FROM TM_仕上記号JIS94 WHERE 作図番号 = 1;",
                Connection)
            '選択した文章を取得してデータセットを作成
            adapter.Fill(DS, "TM_仕上記号JIS94")
            'データビューテーブルに与えて、選択された結果で埋める
            DV.Table = DS.Tables("TM_仕上記号JIS94")
            myRow = DV.Item(0)
            With myRow
#Region "データを代入"
                .Item("一括寸法") = cbo一括寸法.SelectedIndex
                .Item("使用点数") = cbo使用点数.SelectedIndex
                .Item("二点指定方法") = rdo二点指定方法_1.Checked
                .Item("基準位置") = cbo基準点1.SelectedIndex
                ' Numeric columns come from the msng fields. Text still in a box that テキスト更新 has
                ' not handled is therefore not saved.
                .Item("記号サイズ") = msng記号サイズ
                .Item("文字サイズ") = msng文字サイズ
                .Item("文字オフセット") = msng文字オフセット
                .Item("Ra表示") = cboRa表示.SelectedIndex
                .Item("上限値") = msng上限値
                .Item("下限値") = msng下限値
                .Item("指示記号") = cbo指示記号.SelectedIndex
                .Item("削り代出力") = chk削り代出力.Checked
                .Item("削り代") = msng削り代
                .Item("筋目方向") = cbo筋目方向.SelectedIndex
                .Item("加工方法") = cbo加工方法.SelectedIndex
                .Item("記号で出力") = chk記号で出力.Checked
                ' An empty box is stored as DBNull, which データ読込 turns back into an empty box.
                .Item("追加表記1") = IIf(txt追加表記1.Text = "", DBNull.Value, txt追加表記1.Text)
                .Item("追加表記2") = IIf(txt追加表記2.Text = "", DBNull.Value, txt追加表記2.Text)
                .Item("角度") = msng角度
#End Region
            End With
#Region "データ書込"
            ' Attaching the builder before Update lets it derive the UpdateCommand from the
            ' adapter's SELECT.
            cb.DataAdapter = adapter
            'DataSetオブジェクトの部分を、アップデートされたDataSetであることを
            'OleDbDataAdapteクラスのUpdateメソッドに対して指示している。'
            adapter.Update(DS, "TM_仕上記号JIS94")
#End Region
            'エラー処理
        Catch x As Exception
            ' A write failure ends the program, so callers such as btn戻る and btn作図 never continue
            ' after a failed save.
            Result = MsgBox(x.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
#End Region
#Region "コントロール_KeyPressイベント"
    ''' <summary>
    ''' Handles the Enter key, character 13. In a text box the first Enter commits the text with
    ''' テキスト更新 and selects it all; a second Enter, with the text already fully selected, moves on
    ''' through タブ管理. For example, typing 5 in txt文字サイズ and pressing Enter twice commits 5 and then
    ''' focuses txt文字オフセット. Other controls move on at once.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt下限値.KeyPress, txt記号サイズ.KeyPress, txt削り代.KeyPress, txt追加表記1.KeyPress, txt追加表記2.KeyPress, txt角度.KeyPress, txt文字オフセット.KeyPress, txt文字サイズ.KeyPress, txt上限値.KeyPress, rdo二点指定方法_2.KeyPress, rdo二点指定方法_1.KeyPress, chk記号で出力.KeyPress, chk削り代出力.KeyPress, cbo使用点数.KeyPress, cbo筋目方向.KeyPress, cbo指示記号.KeyPress, cbo旧入力.KeyPress, cbo基準点1.KeyPress, cbo加工方法.KeyPress, cboRa表示.KeyPress, cbo一括寸法.KeyPress
        Dim w_KeyChar As Short = Asc(e.KeyChar)
        If w_KeyChar = 13 Then
            If TypeOf (sender) Is TextBox Then
                Dim w_Text As TextBox = CType(sender, TextBox)
                テキスト更新(sender)
                ' An empty box has SelectionLength 0 equal to Len 0, so Enter in it moves on
                ' straight away.
                If w_Text.SelectionLength <> Len(w_Text.Text) Then
                    w_Text.SelectionStart = 0
                    w_Text.SelectionLength = Len(w_Text.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marks the key as handled so the control does no default Enter processing.
            e.Handled = True
        End If
    End Sub
#End Region
#Region "完成数_Enterイベント"
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt下限値.Enter, txt記号サイズ.Enter, txt削り代.Enter, txt追加表記1.Enter, txt追加表記2.Enter, txt角度.Enter, txt文字オフセット.Enter, txt文字サイズ.Enter, txt上限値.Enter
        Dim w_Text As TextBox = CType(sender, TextBox)
#Region "中身全選択"
        w_Text.SelectAll()
#End Region
    End Sub
#End Region
#Region "テキスト_MouseDownイベント"
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt下限値.MouseDown, txt記号サイズ.MouseDown, txt削り代.MouseDown, txt追加表記1.MouseDown, txt追加表記2.MouseDown, txt角度.MouseDown, txt文字オフセット.MouseDown, txt文字サイズ.MouseDown, txt上限値.MouseDown
        Dim w_Text As TextBox = CType(sender, TextBox)
#Region "初クリック時、中身全選択"
        ' Only the first MouseDown in a box different from mstrTarget selects all. Later clicks in
        ' the same box place the caret normally.
        If mstrTarget <> w_Text.Name Then
            mstrTarget = w_Text.Name
            w_Text.SelectAll()
        End If
#End Region
    End Sub
#End Region
#Region "テキスト_Leaveイベント"
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt下限値.Enter, txt記号サイズ.Enter, txt削り代.Enter, txt追加表記1.Enter, txt追加表記2.Enter, txt角度.Enter, txt文字オフセット.Enter, txt文字サイズ.Enter, txt上限値.Enter
        Dim w_Text As TextBox = CType(sender, TextBox)
#Region "Leave時ターゲットをクリア"
        ' Clears the tracked name only if it is this box, so the next first click in this box
        ' selects all again.
        If mstrTarget = w_Text.Name Then
            mstrTarget = ""
        End If
#End Region
    End Sub
#End Region
#Region "テキスト_TextChangedイベント"
    ''' <summary>
    ''' A text change in any of these text boxes lets テキスト更新 apply values, and nothing shown sets
    ''' the flag back to False after Load.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt下限値.TextChanged, txt記号サイズ.TextChanged, txt削り代.TextChanged, txt追加表記1.TextChanged, txt追加表記2.TextChanged, txt角度.TextChanged, txt文字オフセット.TextChanged, txt文字サイズ.TextChanged, txt上限値.TextChanged
#Region "変更True"
        mbln編集中 = True
#End Region
    End Sub
#End Region
#Region "テキスト_Validatedイベント"
    ''' <summary>
    ''' Commits the text whenever validation runs. e.Cancel is never set, so focus is never held
    ''' back.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt下限値.Validating, txt記号サイズ.Validating, txt削り代.Validating, txt追加表記1.Validating, txt追加表記2.Validating, txt角度.Validating, txt文字オフセット.Validating, txt文字サイズ.Validating, txt上限値.Validating
        テキスト更新(sender)
    End Sub
#End Region
#Region "テキスト更新処理"
    ''' <summary>
    ''' Clamps the box's text into its range, stores it in the matching msng field and rewrites the
    ''' box from that field. Non-numeric text leaves the field unchanged, so the box reverts to the
    ''' last value. For example, "abc" in txt角度 redisplays the old angle, and "200" becomes 180.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim w_Text As TextBox = CType(sender, TextBox)
        Dim sngWork As Single
        ' Does nothing unless a TextChanged has set mbln編集中.
        If mbln編集中 = True Then  ''増殖チェック
            Select Case w_Text.Name
                Case "txt追加表記1", "txt追加表記2"
#Region "追加表記"
                    ' Only truncates to 30 characters. No field holds these texts; データ書込 and btn作図
                    ' read the Text directly.
                    w_Text.Text = Microsoft.VisualBasic.Left(w_Text.Text, 30)
#End Region
                Case "txt文字オフセット"
#Region "文字オフセット"
                    If IsNumeric(w_Text.Text) = True Then
                        ' The range is 0 to 99.999, and zero is allowed here, unlike the sizes.
                        ' For example, "1.23456" is stored as about 1.23456 and redisplayed as
                        ' "1.2346".
                        If CDbl(w_Text.Text) > 99.999! Then
                            msng文字オフセット = 99.999
                        ElseIf CDbl(w_Text.Text) < 0 Then
                            msng文字オフセット = 0
                        Else
                            msng文字オフセット = CSng(w_Text.Text)
                        End If
                    End If
                    w_Text.Text = msng文字オフセット.ToString("0.####")
#End Region
                Case "txt角度"
#Region "角度"
                    ' The angle is clamped to -180 to 180 degrees. For example, "-200" becomes
                    ' -180.
                    If IsNumeric(w_Text.Text) = True Then
                        If CDbl(w_Text.Text) > 180 Then
                            msng角度 = 180
                        ElseIf CDbl(w_Text.Text) < -180 Then
                            msng角度 = -180
                        Else
                            msng角度 = CSng(w_Text.Text)
                        End If
                    End If
                    w_Text.Text = msng角度.ToString("0.####")
#End Region
                Case "txt記号サイズ", "txt文字サイズ"
#Region "記号サイズ・文字サイズ"
                    Select Case w_Text.Name
                        Case "txt記号サイズ"
                            ' sngWork starts from the current field, so non-numeric text restores
                            ' the old size.
                            sngWork = msng記号サイズ
                        Case Else
                            sngWork = msng文字サイズ
                    End Select
                    If IsNumeric(w_Text.Text) = True Then
                        If CDbl(w_Text.Text) > 99.999! Then
                            sngWork = 99.999
                        ElseIf CDbl(w_Text.Text) < 0.0001! Then
                            sngWork = 0.0001
                        Else
                            sngWork = CSng(w_Text.Text)
                        End If
                    End If
                    w_Text.Text = sngWork.ToString("0.####")
                    Select Case w_Text.Name
                        Case "txt記号サイズ"
                            msng記号サイズ = sngWork
                        Case Else
                            msng文字サイズ = sngWork
                    End Select
#End Region
                ' Covers the remaining wired boxes, 上限値, 下限値 and 削り代, by elimination. Any name
                ' other than the first two writes 削り代.
                Case Else
#Region "それ以外"
                    Select Case w_Text.Name
                        Case "txt上限値"
                            sngWork = msng上限値
                        Case "txt下限値"
                            sngWork = msng下限値
                        Case Else
                            sngWork = msng削り代
                    End Select
                    ' Same clamp as the sizes: 0.0001 to 99.999.
                    If IsNumeric(w_Text.Text) = True Then
                        If CDbl(w_Text.Text) > 99.999! Then
                            sngWork = 99.999
                        ElseIf CDbl(w_Text.Text) < 0.0001! Then
                            sngWork = 0.0001
                        Else
                            sngWork = CSng(w_Text.Text)
                        End If
                    End If
                    w_Text.Text = sngWork.ToString("0.####")
                    Select Case w_Text.Name
                        Case "txt上限値"
                            msng上限値 = sngWork
                        Case "txt下限値"
                            msng下限値 = sngWork
                        Case Else
                            msng削り代 = sngWork
                    End Select
#End Region
            End Select
        End If
    End Sub
#End Region
#Region "タブ管理処理"
    ''' <summary>
    ''' A fixed Enter-key order through the form, ending with txt角度 and wrapping back to cbo一括寸法.
    ''' CanFocus is False for disabled or hidden controls, so controls switched off by 状態変更 are
    ''' skipped.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo一括寸法 Then
            cbo使用点数.Focus()
        ElseIf sender Is cbo使用点数 Then
            ' The group is enabled only when 使用点数 is 2 (状態変更). Focus then goes to whichever option
            ' button is checked.
            If grp二点指定方法.CanFocus = True Then  '2点指定
                If rdo二点指定方法_1.Checked = True Then
                    rdo二点指定方法_1.Focus()
                Else
                    rdo二点指定方法_2.Focus()
                End If
            Else
                cbo基準点1.Focus()
            End If
        ElseIf sender Is rdo二点指定方法_1 Or sender Is rdo二点指定方法_2 Then
            If cbo基準点1.CanFocus = True Then
                cbo基準点1.Focus()
            ElseIf txt文字サイズ.CanFocus = True Then
                txt文字サイズ.Focus()
            Else
                cbo旧入力.Focus()
            End If
        ElseIf sender Is cbo基準点1 Then
            ' When a preset size is chosen, txt文字サイズ, txt文字オフセット and txt記号サイズ are all disabled, so
            ' the jump goes straight to cbo旧入力.
            If txt文字サイズ.CanFocus = True Then
                txt文字サイズ.Focus()
            Else
                cbo旧入力.Focus()
            End If
        ElseIf sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt記号サイズ.Focus()
        ElseIf sender Is txt記号サイズ Then
            cbo旧入力.Focus()
        ElseIf sender Is cbo旧入力 Then
            cboRa表示.Focus()
        ElseIf sender Is cboRa表示 Then
            If txt上限値.CanFocus = True Then
                txt上限値.Focus()
            Else
                cbo指示記号.Focus()
            End If
        ElseIf sender Is txt上限値 Then
            If txt下限値.CanFocus = True Then
                txt下限値.Focus()
            Else
                cbo指示記号.Focus()
            End If
        ElseIf sender Is txt下限値 Then
            cbo指示記号.Focus()
        ElseIf sender Is cbo指示記号 Then
            chk削り代出力.Focus()
        ElseIf sender Is chk削り代出力 Then
            If txt削り代.CanFocus = True Then
                txt削り代.Focus()
            Else
                cbo筋目方向.Focus()
            End If
        ElseIf sender Is txt削り代 Then
            cbo筋目方向.Focus()
        ElseIf sender Is cbo筋目方向 Then
            cbo加工方法.Focus()
        ElseIf sender Is cbo加工方法 Then
            chk記号で出力.Focus()
        ElseIf sender Is chk記号で出力 Then
            txt追加表記1.Focus()
        ElseIf sender Is txt追加表記1 Then
            txt追加表記2.Focus()
        ElseIf sender Is txt追加表記2 Then
            ' txt角度 is hidden in two-point mode, so the order wraps to the start.
            If txt角度.CanFocus = True Then
                txt角度.Focus()
            Else
                cbo一括寸法.Focus()
            End If
        ElseIf sender Is txt角度 Then
            cbo一括寸法.Focus()
        End If
    End Sub
#End Region
#Region "変更"
    ''' <summary>
    ''' Runs after a combo or check change unless mblnイベント停止 is set. A 旧入力 choice other than 使用しない
    ''' presets the newer settings: it clears 削り代出力, 筋目方向 and 加工方法, then sets 指示記号, Ra表示 and 上限値.
    ''' Enable states are then refreshed, and the preview is repainted only for controls it depends
    ''' on.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbo使用点数.SelectedIndexChanged, rdo二点指定方法_1.CheckedChanged, rdo二点指定方法_2.CheckedChanged, cbo旧入力.SelectedIndexChanged, cbo指示記号.SelectedIndexChanged, cbo基準点1.SelectedIndexChanged, chk削り代出力.CheckedChanged, cboRa表示.SelectedIndexChanged, cbo一括寸法.SelectedIndexChanged
        If mblnイベント停止 = False Then
            If sender Is cbo旧入力 Then
                If cbo旧入力.SelectedIndex <> gcon仕上旧入力_使用しない Then
                    ' Suppresses nested 変更 runs from the SelectedIndex and Checked assignments
                    ' below.
                    mblnイベント停止 = True
                    chk削り代出力.Checked = False
                    cbo筋目方向.SelectedIndex = gcon筋目方向_無し
                    cbo加工方法.SelectedIndex = gcon加工方法_無し
                    ' "～" means no removal and no Ra. Every triangle choice means removal with an
                    ' upper-limit Ra. For example, "▽▽(6.3)" gives 上限値 6.3.
                    If cbo旧入力.SelectedIndex = gcon仕上旧入力_除去無し Then  '～
                        cbo指示記号.SelectedIndex = gcon指示記号_除去無し
                        cboRa表示.SelectedIndex = gconRa表示_無し
                    Else
                        cbo指示記号.SelectedIndex = gcon指示記号_除去有り
                        cboRa表示.SelectedIndex = gconRa表示_上限値
                        Select Case cbo旧入力.SelectedIndex
                            Case gcon仕上旧入力_三角1
                                msng上限値 = 25
                            Case gcon仕上旧入力_三角1半
                                msng上限値 = 12.5
                            Case gcon仕上旧入力_三角2
                                msng上限値 = 6.3
                            Case gcon仕上旧入力_三角2半
                                msng上限値 = 3.2
                            Case gcon仕上旧入力_三角3
                                msng上限値 = 1.6
                            Case gcon仕上旧入力_三角4
                                msng上限値 = 0.2
                        End Select
                        ' Setting Text raises TextChanged, which sets mbln編集中, but the field
                        ' already holds the preset value.
                        txt上限値.Text = msng上限値
                    End If
                    mblnイベント停止 = False
                End If
            End If
            状態変更()
            If sender Is cbo使用点数 Or sender Is rdo二点指定方法_1 _
            Or sender Is rdo二点指定方法_2 Or sender Is cbo基準点1 _
            Or sender Is cbo旧入力 Or sender Is cbo指示記号 Then
                Invalidate()
            End If
        End If
    End Sub
#End Region
#Region "状態変更処理"
    Private Sub 状態変更()
        Dim bln As Boolean
        ' Index 0 (指定無し) makes the form's own sizes editable. A preset supplies them otherwise, so
        ' the three size boxes are disabled.
        If cbo一括寸法.SelectedIndex = 0 Then
            bln = True
        Else
            bln = False
        End If
        lbl文字サイズ.Enabled = bln
        txt文字サイズ.Enabled = bln
        lbl文字オフセット.Enabled = bln
        txt文字オフセット.Enabled = bln
        lbl記号サイズ.Enabled = bln
        txt記号サイズ.Enabled = bln

        ' Two points show btn基準点2 and hide the angle, because btn作図 derives the angle from the two
        ' points.
        If cbo使用点数.SelectedIndex = 0 Then
            bln = False
        Else
            bln = True
        End If
        grp二点指定方法.Enabled = bln
        btn基準点2.Visible = bln
        lbl角度.Visible = IIf(bln = True, False, True)
        txt角度.Visible = IIf(bln = True, False, True)

        ' The reference position applies with one point or with two-point option 1. Option 2 uses
        ' the midpoint, and btn作図 forces position 1.
        If cbo使用点数.SelectedIndex = 0 Or rdo二点指定方法_1.Checked = True Then
            bln = True
        Else
            bln = False
        End If
        lbl基準点1.Enabled = bln
        cbo基準点1.Enabled = bln

        If cbo使用点数.SelectedIndex = 0 Or rdo二点指定方法_1.Checked = True Then
            ' Moves btn基準点1 on the preview to match the chosen reference. For example, with a
            ' button width of 40, case 0 gives a Left of 230 - 40 - 22 = 168.
            Select Case cbo基準点1.SelectedIndex
                Case 0
                    btn基準点1.Left = mcon基準位置X - btn基準点1.Width - 22
                Case 1
                    btn基準点1.Left = 176
                Case 2
                    btn基準点1.Left = mcon基準位置X - btn基準点1.Width - 80
                Case Else
                    btn基準点1.Left = 260
            End Select
        Else
            btn基準点1.Left = mcon基準位置X - btn基準点1.Width - 92
        End If

        ' The upper-limit box is enabled for both 上限値 and 上下限値, and the lower-limit box only for
        ' 上下限値.
        If cboRa表示.SelectedIndex <> gconRa表示_無し Then
            bln = True
        Else
            bln = False
        End If
        lbl上限値.Enabled = bln
        txt上限値.Enabled = bln
        If cboRa表示.SelectedIndex = gconRa表示_上下限値 Then
            bln = True
        Else
            bln = False
        End If
        lbl下限値.Enabled = bln
        txt下限値.Enabled = bln

        If chk削り代出力.Checked = True Then
            bln = True
        Else
            bln = False
        End If
        lbl削り代.Enabled = bln
        txt削り代.Enabled = bln
    End Sub
#End Region
#Region "イベント定義"
#Region "btn戻る_Clickイベント"
    ''' <summary>
    ''' Saves first, then opens frm仕上記号 and closes this form. A failed save ends the program before
    ''' the new window is shown.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btn戻る.Click
#Region "マウスカーソル"
        Me.Cursor = Cursors.WaitCursor
#End Region
        データ書込()
#Region "ウィンドウ表示"
        Dim newWindow As New frm仕上記号
        newWindow.Show()
#End Region
        Me.Close()
    End Sub
#End Region
#Region "PaintAll"
    ''' <summary>
    ''' Draws a fixed sample symbol with fixed sample texts, plus leader lines from the symbol to
    ''' the related controls. Only the 指示記号 choice changes the symbol's shape. The leaders follow
    ''' the controls' positions, including btn基準点1.Left as set by 状態変更.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim w_g As Graphics = Me.CreateGraphics
        Dim w_p As New Pen(Color.Black, 1)
        Dim w_br As SolidBrush = New SolidBrush(Color.Black)
        Dim LeftX As Single, LeftY As Single, LeftPartX As Single
        Dim RightX As Single, UpRightX As Single, RightPartX As Single
        Dim UpCenterY As Single, UpCenterPartY As Single, UpLeftX As Single
        Dim DownPartY As Single
        Dim sngRaPartX As Single, sngRaPartY As Single, sngRaLeftX As Single
        Dim Ra記号位置Y As Single, sng筋目PartY As Single, sng削り代PartY As Single
        Dim sng対称移動 As Single
        Dim Font As System.Drawing.Font
#Region "変数設定他"
        ' The angle is 30 degrees, so this is 10 / tan 30° ≈ 17.32. That gives LeftX ≈ 212.68,
        ' RightX ≈ 247.32, UpRightX ≈ 264.64 and UpCenterY = 238.
        UpCenterPartY = 10 / Math.Tan(30 * gconラジアンへ変換)
        LeftY = 268
        LeftX = mcon基準位置X - UpCenterPartY
        RightX = mcon基準位置X + UpCenterPartY
        UpCenterY = LeftY - 30
        UpRightX = RightX + UpCenterPartY
        ' The top bar runs 85 pixels right of the upper arm's end, to about 349.64.
        UpLeftX = UpRightX + 85

        ' Used here as X coordinates: the baseline runs from 160 to 365 at the apex Y of 298.
        Ra記号位置Y = 160

        sng筋目PartY = 365

        sng削り代PartY = 20
        ' The circle's box starts at 230 - 10 = 220 and is 20 across, so the circle is centred on
        ' the apex X, from Y 268 to 288.
        sng対称移動 = mcon基準位置X - (sng削り代PartY * 0.5)

        Font = New System.Drawing.Font("MS P明朝", 20)
        With w_g
#End Region
#Region "仕上記号(JIS'94)の基本部"
            .DrawLine(w_p, mcon基準位置X, mcon基準位置Y, LeftX, LeftY)
            .DrawLine(w_p, mcon基準位置X, mcon基準位置Y, UpRightX, UpCenterY)
            .DrawLine(w_p, UpRightX, UpCenterY, UpLeftX, UpCenterY)
            .DrawLine(w_p, Ra記号位置Y, mcon基準位置Y, sng筋目PartY, mcon基準位置Y)

            ' 除去有り closes the V with a bar at LeftY, and 除去無し draws the circle. Any other index,
            ' such as 不問, draws neither.
            Select Case cbo指示記号.SelectedIndex
                Case gcon指示記号_除去有り
                    .DrawLine(w_p, LeftX, LeftY, RightX, LeftY)
                Case gcon指示記号_除去無し
                    .DrawArc(w_p, sng対称移動, LeftY, sng削り代PartY, sng削り代PartY, 0.0!, 360.0!)
            End Select

            RightPartX = UpRightX

            UpCenterPartY = UpCenterY - 32
            ' These sample strings are fixed and do not reflect the current values.
            .DrawString("G", Font, w_br, RightPartX, UpCenterPartY)
            LeftPartX = LeftX - 6
            DownPartY = LeftY - 58

            UpCenterPartY = LeftY - 32
            .DrawString("1.6", Font, w_br, LeftPartX, DownPartY)
            .DrawString("0.2", Font, w_br, LeftPartX, UpCenterPartY)
            LeftPartX = LeftX - 45
            Ra記号位置Y = 266
            .DrawString("0.1", Font, w_br, LeftPartX, Ra記号位置Y)
            RightPartX = RightX - 7
            .DrawString("⊥", Font, w_br, RightPartX, Ra記号位置Y)

            RightPartX = UpRightX + 10
            UpCenterPartY = LeftY - 30
            .DrawString("S0.8", Font, w_br, RightPartX, UpCenterPartY)
            UpCenterPartY = 264
            .DrawString("λc0.8", Font, w_br, RightPartX, UpCenterPartY)
#End Region
#Region "Ra表示の引出線部"
            sngRaLeftX = 215
            sngRaPartY = LeftY - 56
            ' Leader to the bottom-right corner of cboRa表示. The next leaders use the same pattern
            ' with other controls.
            sngRaPartX = cboRa表示.Left + cboRa表示.Width
            Ra記号位置Y = cboRa表示.Top + cboRa表示.Height
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "指示記号の引出線部"
            sngRaLeftX = 210
            sngRaPartY = LeftY - 5
            sngRaPartX = cbo指示記号.Left + cbo指示記号.Width
            Ra記号位置Y = cbo指示記号.Top + cbo指示記号.Height
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "削り代の引出線部"
            sngRaLeftX = LeftX - 48
            sngRaPartY = LeftY + 10
            sngRaPartX = chk削り代出力.Left + chk削り代出力.Width
            Ra記号位置Y = chk削り代出力.Top + 12
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "筋目方向の引出線部"
            sngRaLeftX = RightX + 12
            sngRaPartY = LeftY - 2
            sngRaPartX = RightX + 12
            Ra記号位置Y = lbl筋目方向.Top + lbl筋目方向.Height + 2
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "加工方法の引出線部"
            sngRaLeftX = UpRightX + 26
            sngRaPartY = UpCenterY - 27
            sngRaPartX = lbl加工方法.Left
            Ra記号位置Y = lbl加工方法.Top + 14
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "追加表記１の引出線部"
            sngRaLeftX = UpLeftX - 10
            sngRaPartY = UpCenterY + 15
            sngRaPartX = lbl追加表記1.Left
            Ra記号位置Y = lbl追加表記1.Top + 8
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "追加表記２の引出線部"
            sngRaLeftX = UpLeftX
            sngRaPartY = 276
            sngRaPartX = lbl追加表記2.Left
            Ra記号位置Y = lbl追加表記2.Top + 8
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "基準点１の引出線部"
            sngRaLeftX = btn基準点1.Left + btn基準点1.Width + 17
            sngRaPartY = 303
            sngRaPartX = btn基準点1.Left + btn基準点1.Width
            Ra記号位置Y = btn基準点1.Top
            .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
#End Region
#Region "角度の引出線部"

            ' With one point, a horizontal leader runs from just past the baseline end (373) to
            ' lbl角度. With two points, a leader runs from btn基準点2's top-left corner to (370, 303).
            If cbo使用点数.SelectedIndex = 0 Then     '1点
                sngRaLeftX = sng筋目PartY + 8
                sngRaPartY = 298
                sngRaPartX = lbl角度.Left - 3
                Ra記号位置Y = 298
                .DrawLine(w_p, sngRaLeftX, sngRaPartY, sngRaPartX, Ra記号位置Y)
            Else       '2点
                .DrawLine(w_p, btn基準点2.Left, btn基準点2.Top, sng筋目PartY + 5, 303)
            End If
#End Region
        End With
        ' The pen, brush, font and Graphics are created on every paint, so they are disposed here.
        w_p.Dispose()
        w_br.Dispose()
        Font.Dispose()
        w_g.Dispose()
    End Sub
#End Region
#Region "btn初期化_Clickイベント"
    ''' <summary>
    ''' After confirmation, loads the row numbered 0 into the form without saving; row 1 changes
    ''' only at the next データ書込. データ読込 suppresses 変更, so enable states and the preview are refreshed
    ''' explicitly.
    ''' </summary>
    Private Sub btn初期化_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox _
            ("初期化しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If
#Region "プロパティー初期化"
        データ読込(True)
#End Region
#Region "再作図"
        状態変更()
        Invalidate()
#End Region
    End Sub
#End Region
#Region "btn作図_Clickイベント"
    ''' <summary>
    ''' Saves the settings and stores the reference points, then derives the insertion point and
    ''' angle. It packs the values into 仕上渡し, sets the text style and calls the JIS94 output.
    ''' </summary>
    Private Sub btn作図_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn作図.Click
        Dim sng基準位置X As Single
        Dim sng基準位置Y As Single
        Dim byt基準点位置 As Byte
        Dim sng角度 As Single
        Dim lngCAD As Long
        Dim bln文字スタイル As Boolean
        Dim w_仕上渡し As 仕上渡し

        データ書込()
        基準点書込()
        ' By default the symbol sits at point 1 with the chosen reference position.
        sng基準位置X = gsng基準点1X
        sng基準位置Y = gsng基準点1Y
        byt基準点位置 = cbo基準点1.SelectedIndex

        If cbo使用点数.SelectedIndex = 0 Then  '１点
            sng角度 = msng角度
        Else    '２点
            ' A vertical pair gives 90 if Y1 < Y2 and -90 otherwise, and a horizontal pair gives 0
            ' or 180. Identical points abort after the save has already happened.
            If gsng基準点1X = gsng基準点2X Then
                If gsng基準点1Y = gsng基準点2Y Then    '座標が同じ場合
                    Result = MsgBox("基準点が同座標になっています", MsgBoxStyle.Information, "仕上記号JIS94")
                    Exit Sub
                Else
                    If gsng基準点1Y < gsng基準点2Y Then
                        sng角度 = 90
                    Else    '2点推定時基準点間角度-90é
                        sng角度 = -90
                    End If
                End If
            ElseIf gsng基準点1Y = gsng基準点2Y Then
                If gsng基準点1X < gsng基準点2X Then
                    sng角度 = 0
                Else    '2点推定時基準点間角度180é
                    sng角度 = 180
                End If
            Else
                ' 度数算出 takes point 2 before point 1, Y before X. Results above 180 wrap into the
                ' negative range; for example, 270 becomes -180 + 90 = -90.
                sng角度 = 度数算出(gsng基準点2Y, gsng基準点2X, gsng基準点1Y, gsng基準点1X)
                If sng角度 > 180 Then
                    sng角度 = -180 + (sng角度 - 180) '2点推定時基準点間角度＋ - 180é
                End If
            End If
            If rdo二点指定方法_1.Checked = False Then
                ' Option 2 places the symbol at the midpoint with reference position 1. For
                ' example, points (0, 0) and (10, 4) give (5, 2).
                sng基準位置X = ((gsng基準点2X - gsng基準点1X) * 0.5) + gsng基準点1X
                sng基準位置Y = ((gsng基準点2Y - gsng基準点1Y) * 0.5) + gsng基準点1Y
                byt基準点位置 = 1
            End If
        End If

        lngCAD = 命令準備()
        ' A zero from 命令準備 stops without output.
        If lngCAD = 0 Then
            Exit Sub
        End If
        With w_仕上渡し
            .byt記号数 = cbo指示記号.SelectedIndex
            .byt表記 = cbo加工方法.SelectedIndex
            .byt筋目方向 = cbo筋目方向.SelectedIndex
            .bln削り代出力 = chk削り代出力.Checked
            .sng粗さ = msng削り代
            .byt上パラメータ = cboRa表示.SelectedIndex
            .sng上数値 = msng上限値
            .sng下数値 = msng下限値
            .str上記述 = txt追加表記1.Text
            .str下記述 = txt追加表記2.Text
            ' With 指定無し the form's sizes are used; otherwise the preset at index - 1 supplies
            ' them. For example, index 2 reads gstu一括寸法(1).
            If cbo一括寸法.SelectedIndex = 0 Then
                .sng文字サイズ = msng文字サイズ
                .sng文字オフセット = msng文字オフセット
                .sng記号サイズ = msng記号サイズ
            Else
                .sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_文字サイズ
                .sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_文字オフセット
                .sng記号サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng仕上_記号サイズ
            End If
            .bln記号で出力 = chk記号で出力.Checked
        End With
        gstu現在スタイルデータ.bln出力済み = False
        ' A False result stops before any symbol is output.
        bln文字スタイル = 文字スタイル設定(lngCAD, gconスタイル_仕上記号)
        If bln文字スタイル = False Then
            Exit Sub    '-２パラメータ不正
        End If
        仕上記号JIS94出力(lngCAD, sng基準位置X, sng基準位置Y, byt基準点位置, w_仕上渡し, sng角度)
    End Sub
#End Region
#Region "btn基準点_Clickイベント"
    Private Sub btn基準点_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn基準点1.Click, btn基準点2.Click
        ' The form stays disabled while 基準点指定 runs. btn基準点1 picks point 1, and any other sender
        ' picks point 2.
        Me.Enabled = False
        If sender Is btn基準点1 Then
            基準点指定(Me, 1)
        Else
            基準点指定(Me, 2)
        End If
        Me.Enabled = True
    End Sub
#End Region
#End Region
End Class
