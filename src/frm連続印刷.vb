' Keeps a list of drawing files for batch printing, with an output device and paper size, and
' hands each listed file to 連続印刷 in turn. The device and paper size are read from the TM_連続印刷 row
' whose 作図番号 is 1 when the form loads, or from row 0 when reset. They are written back to row 1
' before printing and when leaving through btn戻る. Files enter the list by drag and drop or through
' an open dialog, and paths already listed are skipped. The two drop-downs can be filled by
' sending a -PLOT key sequence to the CAD session through 命令準備 and MSG送信, then passing the reply
' to 出力デバイス取得 or 用紙サイズ取得.
Option Explicit On
Public Class frm連続印刷
    ''' <summary>
    ''' Shared by データ読込 and データ書込. Its connection string is set in frmLoad, so neither may run
    ''' before the form has loaded. Fill and Update open and close it themselves.
    ''' </summary>
    Dim Connection As New System.Data.OleDb.OleDbConnection     'データベース接続用

    ''' <summary>
    ''' Set True for the whole of データ読込 and set back to False only when that load succeeds.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True                     'イベント停止用フラグ
    ''' <summary>
    ''' Set by any text change in the two drop-downs and cleared by テキスト更新, so trimming runs once
    ''' per edit.
    ''' </summary>
    Dim mbln編集中 As Boolean = False                          '編集中フラグ

    'ファイル保存場所を取得
    Dim mstrTarget As String        'A4図面枠ファイル保存場所

    '=====================================================================================
    '  処 理 名   ： フォームロード処理                        作成日     ： 01/08/06
    '  関 数 名   ： frmLoad
    '  備    考    ：
    '=====================================================================================
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ヘルプの設定
        With New HelpProvider
            .HelpNamespace = Application.StartupPath & "\" & "kurara.chm"
            ' With TopicId navigation, the keyword set next is used as a topic ID, not as a search
            ' word.
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "120000")
        End With

        '接続文字列を設定する
        Connection.ConnectionString = gstr接続文字列

        '初期値設定
        mstrTarget = ""


        '登録されているデータを表示------------------------------------------------------------------
        データ読込(False)
        ' The file list always starts empty, so there is nothing to delete yet.
        Me.btn削除.Enabled = False
        Me.lblファイル数_h.Text = CStr(0)

        ' Setting the drop-down texts in データ読込 raised TextChanged and set this flag. Clearing it
        ' stops the first Validating from treating loaded values as an edit.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    '=====================================================================================
    '  処 理 名   ： データ読込処理                            作成日     ： 01/08/06
    '  関 数 名   ： データ読込
    '  備    考    ：
    '=====================================================================================
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim DataSet1 As New Data.DataSet           'データセット
        Dim OleDbDataAdapter1 As New Data.OleDb.OleDbDataAdapter  'データアダプタ
        Dim DataView1 As New DataView               'データビュー
        Dim DataRowView1 As DataRowView             'データロウビュー

        Dim lng作図番号 As Long                        '作図番号

        mblnイベント停止 = True

        Try
            If bln初期化 Then
                ' Row 0 holds the defaults used by the reset button. Row 1 holds the working
                ' settings, which データ書込 always saves to.
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If

            OleDbDataAdapter1 = New Data.OleDb.OleDbDataAdapter _
            ("SELECT * FROM TM_連続印刷 WHERE 作図番号 = " & CStr(lng作図番号), Connection)
            OleDbDataAdapter1.Fill(DataSet1, "TM_連続印刷")

            DataView1.Table = DataSet1.Tables("TM_連続印刷")

            ' Takes the first matching row. If no row has this 作図番号, Item(0) throws and control
            ' goes to the Catch.
            DataRowView1 = DataView1.Item(0)

            With DataRowView1
                ' A DBNull column becomes an empty string, so an unset device shows as a blank
                ' box.
                cbo出力デバイス.Text = CStr(IIf(IsDBNull(.Item("出力デバイス")), "", .Item("出力デバイス")))
                cbo用紙サイズ.Text = CStr(IIf(IsDBNull(.Item("用紙サイズ")), "", .Item("用紙サイズ")))
            End With

            mblnイベント停止 = False

        Catch 例外 As Exception
            ' Any failure here, such as no connection, no table or no row, shows the message. End
            ' then stops the whole application, not only this form.
            Result = MsgBox(例外.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    '=====================================================================================
    '  処 理 名   ： データ書き込み                            作成日     ： 01/08/06
    '  関 数 名   ： データ書込
    '  備    考    ：
    '=====================================================================================
    Private Sub データ書込()
        Dim DataSet1 As New Data.DataSet           'データセット
        Dim OleDbDataAdapter1 As New Data.OleDb.OleDbDataAdapter  'データアダプタ
        Dim DataView1 As New DataView              'データビュー
        Dim DataRowView1 As DataRowView            'データロウビュー
        Dim OleDbCommandBuilder1 As New Data.OleDb.OleDbCommandBuilder  'データコマンド

        Try
            ' Always targets row 1, even after a reset loaded row 0. A reset therefore copies the
            ' defaults into the working row on the next save.
            OleDbDataAdapter1 = New Data.OleDb.OleDbDataAdapter _
            ("SELECT * FROM TM_連続印刷 WHERE 作図番号 = 1;", Connection)
            OleDbDataAdapter1.Fill(DataSet1, "TM_連続印刷")

            DataView1.Table = DataSet1.Tables("TM_連続印刷")

            ' Row 1 must already exist, because this only edits it and never inserts a row.
            DataRowView1 = DataView1.Item(0)

            With DataRowView1
                ' An empty box is stored as DBNull. データ読込 turns DBNull back into an empty string,
                ' so a blank value survives a save and reload.
                .Item("出力デバイス") = IIf(cbo出力デバイス.Text = "", System.DBNull.Value, cbo出力デバイス.Text)
                .Item("用紙サイズ") = IIf(cbo用紙サイズ.Text = "", System.DBNull.Value, cbo用紙サイズ.Text)
            End With

            ' Binding the builder to the adapter lets it generate the UPDATE command from the
            ' SELECT, which needs a key column in the table.
            OleDbCommandBuilder1.DataAdapter = OleDbDataAdapter1

            OleDbDataAdapter1.Update(DataSet1, "TM_連続印刷")

        Catch 例外 As Exception
            Result = MsgBox(例外.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    'リストボックスでのドラッグアンドドロップ-----------------------------------------------------
    Private Sub lst変換_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lst印刷.DragEnter
        'ドラッグしているデータ(e.Data)に対応するデータフォーマットが
        '存在するか調べ、存在する場合の処理
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'FileDropフォーマットの場合

            'ドラッグされているデータを、ドロップ
            '可能な状態にする
            e.Effect = DragDropEffects.Copy
        Else
            '対応していないデータ
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lst印刷_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lst印刷.DragDrop
        ' DragEnter accepts only FileDrop data, so the dropped data is expected to be an array of
        ' path strings.
        Dim filenames() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        Dim bln追加 As Boolean
        Dim lngI As Integer

        For Each drop_item As String In filenames
            bln追加 = True

            ' A path that is not an existing file, such as a folder, is skipped. So is a path that
            ' matches a listed entry by exact string comparison.
            If System.IO.File.Exists(drop_item) Then

                '既に存在しているデータか調査
                For lngI = 0 To lst印刷.Items.Count - 1

                    If drop_item = lst印刷.Items(lngI) Then

                        bln追加 = False
                        Exit For

                    End If

                Next lngI


            Else
                bln追加 = False
            End If

            '範囲外でなければ追加
            If bln追加 Then
                Me.lst印刷.Items.Add((drop_item))
            End If

        Next drop_item

        ' The count label and delete button are refreshed after every drop, as in btn参照_Click.
        Me.lblファイル数_h.Text = CStr(Me.lst印刷.Items.Count)

        If Me.lst印刷.Items.Count = 0 Then
            Me.btn削除.Enabled = False
        Else
            Me.btn削除.Enabled = True
        End If

    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles lst印刷.KeyPress, cbo用紙サイズ.KeyPress, cbo出力デバイス.KeyPress
        ' Only Enter (code 13) is acted on. All other keys pass through unchanged.
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            ' None of the controls wired to this handler is a TextBox, so for them the Else branch
            ' runs and Enter only moves focus.
            If TypeOf sender Is TextBox Then

                With CType(sender, TextBox)


                    'テキスト更新
                    テキスト更新(sender)

                    ' The first Enter selects the whole text. A second Enter, with all text
                    ' already selected, moves to the next control.
                    If .SelectionLength <> Len(.Text) Then
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    Else
                        タブ管理(sender)
                    End If

                End With
            Else
                タブ管理(sender)
            End If

            ' Marks Enter as handled so the control does not process it further.
            e.Handled = True

        End If

    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo用紙サイズ.TextChanged _
    , cbo出力デバイス.TextChanged

        '編集中フラグセット
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo用紙サイズ.Validating _
    , cbo出力デバイス.Validating

        'テキスト更新
        テキスト更新(sender)
    End Sub


    ''' <summary>
    ''' Trims only after an edit. TextBox text is cut to 250 characters, and any other sender is
    ''' cast to ComboBox and cut to 100. Example: a 120-character device name typed into cbo出力デバイス
    ''' keeps its first 100 characters when focus leaves.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)

        If mbln編集中 = True Then

            If TypeOf sender Is TextBox Then

                With CType(sender, TextBox)
                    .Text = Strings.Left(.Text, 250)
                End With

            Else
                With CType(sender, ComboBox)
                    .Text = Strings.Left(.Text, 100)
                End With
            End If

            ' Cleared after the assignment above, because setting .Text raises TextChanged again
            ' and sets the flag back to True.
            mbln編集中 = False
        End If

    End Sub


    Private Sub タブ管理(ByVal sender As Object)

        ' Enter cycles focus from device to paper size, then to the file list, then back to
        ' device. Any other sender leaves focus where it is.
        If sender Is Me.cbo出力デバイス Then
            '出力デバイス → 用紙サイズ
            Me.cbo用紙サイズ.Focus()
        ElseIf sender Is Me.cbo用紙サイズ Then
            '用紙サイズ → 印刷ファイル
            Me.lst印刷.Focus()
        ElseIf sender Is Me.lst印刷 Then
            '印刷ファイル → 出力デバイス
            Me.cbo出力デバイス.Focus()
        End If

    End Sub

    '=====================================================================================
    '  処 理 名   ： フォーム移動処理                          作成日     ： 01/08/06
    '  関 数 名   ： フォーム移動
    '  備    考    ：
    '=====================================================================================
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn戻る.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '書き込み---------------------------------------------------------------------------------
        データ書込()

        'メインフォームを表示
        Dim frm As New frmメインメニュー
        ' The save runs before the menu opens. If saving fails, the application ends inside データ書込
        ' and the menu never appears.
        frm.Show()

        '戻るフォームを閉じる
        Me.Close()

    End Sub

    '=====================================================================================
    '  処 理 名   ： 参照ボタン処理                            作成日     ： 01/08/06
    '  関 数 名   ： btn参照_Click
    '  備    考    ：
    '=====================================================================================
    Private Sub btn参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn参照.Click
        Dim DB取得ダイアログ As New OpenFileDialog()
        Dim str元パス情報 As String

        Dim bln重複 As Boolean
        Dim lngI As Integer

        'ファイルダイアログの設定
        With DB取得ダイアログ
            .Title = "読込ファイル"
            ' The DWG filter comes first, so it is selected when the dialog opens.
            .Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.DWG)|*.DWG|全てのﾌｧｲﾙ(*.*)|*.*"
            .Multiselect = True                                     '複数選択有り
        End With

        'ダイアログ表示
        If DB取得ダイアログ.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor


            'ファイル名に対する処理
            For Each str元パス情報 In DB取得ダイアログ.FileNames
                '選択されたファイル名を表示-------------------------------------------------------------
                bln重複 = True

                '既に存在しているデータか調査
                For lngI = 0 To lst印刷.Items.Count - 1

                    ' Same duplicate check as drag and drop, but without File.Exists, since paths
                    ' come from the dialog.
                    If str元パス情報 = lst印刷.Items(lngI) Then

                        bln重複 = False
                        Exit For

                    End If

                Next lngI


                '範囲外でなければ追加
                If bln重複 Then
                    Me.lst印刷.Items.Add(str元パス情報)
                End If
            Next

            Me.Cursor = Cursors.Default
        End If

        ' Runs even when the dialog is cancelled, so the label and button always match the list.
        Me.lblファイル数_h.Text = CStr(Me.lst印刷.Items.Count)

        If Me.lst印刷.Items.Count = 0 Then
            Me.btn削除.Enabled = False
        Else
            Me.btn削除.Enabled = True
        End If
    End Sub

    '=====================================================================================
    '  処 理 名   ： 印刷ボタン                                作成日     ： 01/06/06
    '  関 数 名   ： btn印刷_Click
    '  備    考    ：
    '=====================================================================================
    Private Sub btn印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn印刷.Click

        Dim bln異常 As Boolean
        Dim lng番号 As Integer
        Dim bln初回 As Boolean
        Dim bln最終 As Boolean
        Dim bln初期設定 As Boolean
        Dim bln中断 As Boolean
        Dim bln出力 As Boolean

        ' An empty list stops before anything is saved or sent.
        If Me.lst印刷.Items.Count = 0 Then
            Result = MsgBox("ファイルを選択して下さい", MsgBoxStyle.Information, "印刷")
            Exit Sub
        End If

        If MsgBox(CStr(Me.lst印刷.Items.Count) & "件のファイルを印刷しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "印刷") = MsgBoxResult.No Then
            Exit Sub
        End If

        'データの書き込み
        データ書込()

        '作図作業
        Me.Enabled = False

        ' These three flags are set once here and passed to every 連続印刷 call. They are not reset
        ' inside the loop.
        bln初期設定 = False
        bln中断 = False
        bln出力 = False

        For lng番号 = 0 To Me.lst印刷.Items.Count - 1
            ' bln初回 and bln最終 mark the first and last file. Three files give (True, False),
            ' (False, False), (False, True). A single file gets True for both on the same call.
            If lng番号 = 0 Then
                bln初回 = True
            Else
                bln初回 = False
            End If

            If lng番号 = Me.lst印刷.Items.Count - 1 Then
                bln最終 = True
            Else
                bln最終 = False
            End If

            bln異常 = 連続印刷(CStr(Me.lst印刷.Items(lng番号)) _
                                , Me.cbo出力デバイス.Text _
                                , Me.cbo用紙サイズ.Text, bln初回, bln最終, bln初期設定, bln中断, bln出力)

            ' A False return from 連続印刷 stops the batch. The form is re-enabled and no summary is
            ' shown.
            If bln異常 = False Then
                Me.Enabled = True
                Me.Activate()
                Exit Sub
            End If

        Next lng番号

        Me.Activate()

        ' After a full loop, lng番号 equals Items.Count. Example: three files leave it at 3, which
        ' is the count reported.
        Result = MsgBox(CStr(lng番号) & "件のファイルを印刷しました", MsgBoxStyle.Information, "印刷")

        Me.Enabled = True
    End Sub

    '=====================================================================================
    '  処 理 名   ： 初期化ボタン処理                          作成日     ： 01/08/06
    '  関 数 名   ： btn初期化_Click
    '  備    考    ：
    '=====================================================================================
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        If MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") = MsgBoxResult.No Then
            Exit Sub
        End If

        'データの読み込み
        データ読込(True)

        ' The reset loads the row-0 defaults into the boxes but does not save them. They reach row
        ' 1 on the next print or return.
        Me.lst印刷.Items.Clear()
        Me.lblファイル数_h.Text = CStr(0)
        Me.btn削除.Enabled = False

        Me.Invalidate()
    End Sub

    '=====================================================================================
    '  処 理 名   ： 出力デバイス取得                          作成日     ： 04/03/12
    '  関 数 名   ： btn取得_出力デバイス_Click
    '  備    考    ：
    '=====================================================================================
    Private Sub btn取得_出力デバイス_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn取得_出力デバイス.Click
        Dim bln応答 As Boolean
        Dim bln異常 As Boolean
        Dim byt戻り As Byte

        Dim str指定 As String
        Dim strエラーメッセージ As String = ""
        Dim lng番号 As Long
        Dim strデバイス() As String
        ' Starts with one element so the array is not Nothing when it is passed to 出力デバイス取得.
        ReDim strデバイス(0)

        'CADへの命令準備
        lng番号 = 命令準備()

        ' A return of 0 from 命令準備 means commands cannot be sent, and the click is abandoned here.
        If lng番号 = 0 Then
            Exit Sub
        End If

        ' Chr(13) ends each reply as Enter would. After -PLOT and Y, a bare Enter takes the
        ' default at the next prompt and ? answers the prompt after that. Chr(27), which is Esc,
        ' then cancels the command.
        str指定 = "-PLOT" & Chr(13) & "Y" & Chr(13)         'PLOTコマンド選択・スタイル使用
        MSG送信(lng番号, str指定)

        str指定 = Chr(13)
        MSG送信(lng番号, str指定)

        str指定 = "?" & Chr(13)
        MSG送信(lng番号, str指定)

        MSG送信(lng番号, Chr(27))

        '応答待ち
        bln異常 = 指定待ち(gcon指定待ち_確認_コマンド, str指定, bln応答)

        ' A False result ends the click. With bln応答 set, the CAD side answered but the sequence
        ' did not complete. Otherwise no session answered, so the user is asked to start one.
        If bln異常 = False Then
            If bln応答 Then
                byt戻り = MsgBox("PLOTの設定が完了出来ません", MsgBoxStyle.Information, "出力デバイス取得")
                Exit Sub
            Else
                byt戻り = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "出力デバイス取得")
                Exit Sub
            End If
        End If

        ' The reply captured in str指定 is passed on to fill strデバイス. A False return leaves the
        ' drop-down untouched.
        bln異常 = 出力デバイス取得(str指定, strデバイス)
        If bln異常 = False Then
            byt戻り = MsgBox("変数を取得できません", MsgBoxStyle.Information, "出力デバイス取得")
            Exit Sub
        End If

        '取得データの表示
        Me.cbo出力デバイス.Items.Clear()

        Dim str出力装置 As String
        For Each str出力装置 In strデバイス
            Me.cbo出力デバイス.Items.Add(str出力装置)
        Next

        ' The reported count is the array length, which equals the number of entries added above.
        byt戻り = MsgBox(CStr(strデバイス.Length) & "つの出力デバイスを取得しました", MsgBoxStyle.Information, "出力デバイス取得")
    End Sub

    '=====================================================================================
    '  処 理 名   ： 用紙サイズ既定値取得                      作成日     ： 04/03/12
    '  関 数 名   ： btn取得_用紙サイズ_Click
    '  備    考    ：
    '=====================================================================================
    Private Sub btn取得_用紙サイズ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn取得_用紙サイズ.Click
        Dim bln応答 As Boolean
        Dim bln異常 As Boolean
        Dim byt戻り As Byte
        Dim str指定 As String
        Dim strエラーメッセージ As String = ""
        Dim lng番号 As Long
        Dim str用紙サイズ() As String
        ReDim str用紙サイズ(0)

        'CADへの命令準備
        lng番号 = 命令準備()

        If lng番号 = 0 Then
            Exit Sub
        End If

        str指定 = "-PLOT" & Chr(13) & "Y" & Chr(13)         'PLOTコマンド選択・スタイル使用
        MSG送信(lng番号, str指定)

        str指定 = Chr(13)
        MSG送信(lng番号, str指定)

        ' Unlike the device button, this sends the chosen device name as an extra reply, so the
        ' sizes belong to that device. An empty box sends only Enter, which takes the default.
        str指定 = Me.cbo出力デバイス.Text & Chr(13)
        MSG送信(lng番号, str指定)

        str指定 = "?" & Chr(13)
        MSG送信(lng番号, str指定)

        MSG送信(lng番号, Chr(27))

        '応答待ち
        bln異常 = 指定待ち(gcon指定待ち_確認_コマンド, str指定, bln応答)

        If bln異常 = False Then
            If bln応答 Then
                byt戻り = MsgBox("PLOTの設定が完了出来ません", MsgBoxStyle.Information, "出力デバイス取得")
                Exit Sub
            Else
                byt戻り = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "出力デバイス取得")
                Exit Sub
            End If
        End If

        ' Same pattern as the device button. The reply is parsed into str用紙サイズ, and a False return
        ' leaves the existing choices in place.
        bln異常 = 用紙サイズ取得(str指定, str用紙サイズ)
        If bln異常 = False Then
            byt戻り = MsgBox("変数を取得できません", MsgBoxStyle.Information, "出力デバイス取得")
            Exit Sub
        End If

        '取得データの表示
        Me.cbo用紙サイズ.Items.Clear()

        Dim str用紙 As String
        For Each str用紙 In str用紙サイズ
            Me.cbo用紙サイズ.Items.Add(str用紙)
        Next

        byt戻り = MsgBox(CStr(str用紙サイズ.Length) & "つの出力デバイスを取得しました", MsgBoxStyle.Information, "出力デバイス取得")
    End Sub


    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click

        ' SelectedIndex gives the lowest selected index, so items are removed one at a time from
        ' the top. Example: with items 1 and 3 selected, item 1 goes first, the former item 3
        ' shifts to index 2 and is removed next.
        While Me.lst印刷.SelectedIndices.Count <> 0
            Me.lst印刷.Items.RemoveAt(Me.lst印刷.SelectedIndex)
        End While

        Me.lblファイル数_h.Text = CStr(Me.lst印刷.Items.Count)

        ' Only disabling is needed here, because removal can never make an empty list non-empty.
        If Me.lst印刷.Items.Count = 0 Then
            Me.btn削除.Enabled = False
        End If
    End Sub

    Private Sub btnクリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnクリア.Click
        ' Empties the list without confirmation and leaves the saved device and paper size
        ' untouched.
        Me.lst印刷.Items.Clear()
        Me.lblファイル数_h.Text = CStr(Me.lst印刷.Items.Count)
    End Sub

    Private Sub btn保存ダイアログオン_Click(sender As System.Object, e As System.EventArgs) Handles btn保存ダイアログオン.Click
        Dim byt戻り As Byte
        Dim lngコマンド_ID As Long

        lngコマンド_ID = 命令準備()

        ' Same 命令準備 guard as the retrieval buttons. A return of 0 aborts silently.
        If lngコマンド_ID = 0 Then
            Exit Sub
        End If

        保存ダイアログオン(lngコマンド_ID)

        ' The message appears as soon as 保存ダイアログオン returns.
        byt戻り = MsgBox("出力完了", MsgBoxStyle.Information, "バージョン取得")

    End Sub
End Class
