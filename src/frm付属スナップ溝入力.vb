''' <summary>
''' A form for entering a snap ring groove on a shaft, flange or roll figure: the user picks a
''' diameter position, a direction, a distance with tolerance, and whether a snap ring and a bearing
''' are output. frmLoad reads the figure's dimensions into mstuスナップ位置 and fills cbo軸径番号 with one
''' item per array slot, so a combo index and an array index always refer to the same position.
''' データ読込 then loads the saved groove record, and 状態変更 recomputes which controls are enabled, the
''' bearing shown and the warning text. Control changes come back to 状態変更 through 変更, or through
''' テキスト更新 for the distance box. Both buttons save with データ書込 before opening the next form and
''' closing this one.
''' </summary>
Public Class frm付属スナップ溝入力
    ' TM_図形.種類
    Private Enum 図形名 As Byte
        軸 = gcon図形_軸
        フランジ = gcon図形_フランジ
        ロール = gcon図形_ロール
    End Enum

    ''' <summary>
    ''' Its connection string is set at the start of frmLoad, before any adapter fills from it.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection         'データベースとの接続
    ''' <summary>
    ''' Holds the one groove record loaded by データ読込; データ書込 edits row 0 of this same table and writes
    ''' it back, so the dataset must live from load until the write.
    ''' </summary>
    Private setクララ As New DataSet                        'クララデータベース
    ''' <summary>
    ''' Created in データ読込 and reused by データ書込 for Update, so a write is only possible after a
    ''' successful read.
    ''' </summary>
    Private adaスナップ As New OleDb.OleDbDataAdapter       'スナップ用アダプタ
    ''' <summary>
    ''' Set in frmLoad from the figure type to TM_軸スナップ, TM_フランジスナップ or TM_ロールスナップ; both the read
    ''' and the write query this table.
    ''' </summary>
    Private mstrテーブル名 As String                        'スナップリングテーブル名（軸・穴で異なる）
    ''' <summary>
    ''' Indexed by cbo軸径番号.SelectedIndex. Shafts get one slot per TM_軸径 row plus one spare from
    ''' ReDim. Flanges use slots 0 to 2 and rolls use slots 0 to 4. Absent positions keep bln存在
    ''' False.
    ''' </summary>
    Public mstuスナップ位置() As スナップ位置               '軸径番号、内径番号
    Structure スナップ位置
        Dim bln存在 As Boolean  '存在するかどうか
        Dim blnテーパ As Boolean  'テーパがあるかどうか
        ''' <summary>
        ''' Absent flange and roll positions get 0 here and are shown as 無し in the combo.
        ''' </summary>
        Dim sng径 As Single     '連結した時に繋がる側の径
        ''' <summary>
        ''' For shafts it holds the TM_軸径 length, and for other figures the usable length worked out
        ''' in frmLoad; 状態変更 compares it with the groove width and with the distance.
        ''' </summary>
        Dim sng長さ As Single   '軸、穴の場合使いません
    End Structure
    ''' <summary>
    ''' Starts True so that 変更, fired while frmLoad and データ読込 fill the combos and checkboxes, does
    ''' nothing. Only the end of a successful データ読込 clears it.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True       'イベントコード動作防止用
    ''' <summary>
    ''' Set by any keystroke in the three text boxes; テキスト更新 only parses and reformats while it is
    ''' True, so leaving an untouched box changes nothing.
    ''' </summary>
    Private mbln編集中 As Boolean = False            'テキスト変更中を示す
    ''' <summary>
    ''' Name of the text box that last got a mouse click; it lets the first click select all the
    ''' text while later clicks place the caret normally.
    ''' </summary>
    Private mstrTarget As String                    'テキストボックス入力検出用（最後にクリックしたテキストボックス）
    ''' <summary>
    ''' Committed distance, clamped by テキスト更新 to 0.001–9999.999; 状態変更 subtracts the ring thickness
    ''' from it to get the bearing length.
    ''' </summary>
    Private msng距離 As Single                      '距離
    ''' <summary>
    ''' Committed upper tolerance, clamped to ±99.9999; 変更 resets it to 0.2 or 0.15 whenever the
    ''' position changes.
    ''' </summary>
    Private msng上数値 As Single                     '上数値
    ''' <summary>
    ''' Committed lower tolerance, same range as the upper one; 変更 resets it to 0.1 or 0.05.
    ''' </summary>
    Private msng下数値 As Single                     '下数値

#Region "状態変更"
    '******************************************************************************
    '処理概要  ： コマンドボタンの使用可、不可を選択に応じて変更する
    '引き数    ： なし
    '戻り値    ： なし
    '******************************************************************************
    Private Sub 状態変更()
        Dim blnスナップリング使用 As Boolean
        Dim blnベアリング使用 As Boolean
        Dim blne上数値 As Boolean
        Dim blne下数値 As Boolean
        Dim sng厚さ As Single
        Dim sng幅 As Single
        Dim sng公称 As Single
        Dim sng上数値 As Single
        Dim sng下数値 As Single
        Dim sng金属外径 As Single
        Dim sng金属内径 As Single
        Dim sng金属総幅 As Single
        Dim str呼び As String = ""
        Dim str軸穴 As String
        Dim str処理結果 As String = ""
        Dim blnベアリング専用 As Boolean
        Dim blnベアリングシール付き As Boolean
        Dim sng外径 As Single

        ' cbo公差 items are added in frmLoad as 無し, 一つ, 上下. The upper value is enabled for every
        ' choice but none, and the lower value only for the two-sided choice.
        If cbo公差.SelectedIndex <> gcon上下公差_無し Then
            blne上数値 = True
        Else
            blne上数値 = False
        End If
        lbl上数値.Enabled = blne上数値
        txt上数値.Enabled = blne上数値

        If cbo公差.SelectedIndex = gcon上下公差_上下 Then
            blne下数値 = True
        Else
            blne下数値 = False
        End If
        lbl下数値.Enabled = blne下数値
        txt下数値.Enabled = blne下数値

        ' Flanges and rolls take the hole-side path: their warnings speak of 基準位置, and the bearing
        ' search is called with its dedicated flag set to True.
        If gstu選択データ.byt図形種類 = 図形名.軸 Then
            str軸穴 = "軸"
            blnベアリング専用 = False
        Else
            str軸穴 = "基準位置"
            blnベアリング専用 = True
        End If

        ' The checks run in order: the position exists, it is not tapered, a ring fits its
        ' diameter, and the groove width fits its length. The first failure sets the message and
        ' leaves the snap ring unusable.
        blnスナップリング使用 = False
        If mstuスナップ位置(cbo軸径番号.SelectedIndex).bln存在 = False Then
            str処理結果 = "存在しない基準位置です"
        ElseIf mstuスナップ位置(cbo軸径番号.SelectedIndex).blnテーパ Then
            str処理結果 = str軸穴 & "がテーパになっています"
        Else
            If gstu選択データ.byt図形種類 = 図形名.軸 Then
                ' The return value tells whether a ring matched the diameter; sng幅 and sng厚さ
                ' passed here are read further down for the width check and the bearing length.
                blnスナップリング使用 = 軸用スナップ検索(mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径, sng公称, sng上数値, sng下数値, sng幅, sng金属総幅, sng金属外径, sng金属内径, sng厚さ)
            Else
                blnスナップリング使用 = 穴用スナップ検索(mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径, sng公称, sng上数値, sng下数値, sng幅, sng金属総幅, sng金属外径, sng金属内径, sng厚さ)
            End If
            If blnスナップリング使用 = False Then
                str処理結果 = str軸穴 & "がスナップリング溝に適合しない径です"
            ElseIf sng幅 > mstuスナップ位置(cbo軸径番号.SelectedIndex).sng長さ Then
                str処理結果 = "溝幅が" & str軸穴 & "の長さを越えています"
                blnスナップリング使用 = False
            End If
        End If
        chkスナップリング出力.Enabled = blnスナップリング使用

        blnベアリング使用 = False
        blnベアリングシール付き = False
        ' blne上数値 is reused here as the bearing-allowed flag. A bearing can only be offered when a
        ' usable snap ring is also checked for output, so at this point str処理結果 is still empty.
        If blnスナップリング使用 = True And chkスナップリング出力.Checked Then
            blne上数値 = True
        Else
            blne上数値 = False
        End If
        chkベアリング出力.Enabled = blne上数値
        If blne上数値 And chkベアリング出力.Checked Then
            ベアリング候補検索(blnベアリング専用, mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径)
            If gint適合ベアリング数 > 0 Then
                blnベアリング使用 = True
                blnベアリングシール付き = ベアリング検索(blnベアリング専用, mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径, msng距離 - sng厚さ, str呼び, sng外径)
            End If
            ' Hands the ring thickness to the bearing candidate form; データ読込 later adds it back to
            ' the chosen bearing length to rebuild the distance.
            gstuベアリング渡し.sngスナップリング幅 = sng厚さ
            If blnベアリング使用 = False Then
                str処理結果 = str軸穴 & "がベアリングに適合しない径です"
            ElseIf blnベアリングシール付き = False Then
                str処理結果 = "距離に適合するベアリングがありません"
            End If
        End If
        ' The bearing labels and the candidate button are enabled only when at least one bearing
        ' fits the diameter and the bearing checkbox is on.
        btn候補検索.Enabled = blnベアリング使用
        lbl項目タイトル.Enabled = blnベアリング使用
        lbl呼び.Enabled = blnベアリング使用
        lbl呼び_h.Enabled = blnベアリング使用
        lbl外径.Enabled = blnベアリング使用
        lbl外径_h.Enabled = blnベアリング使用
        lbl内径.Enabled = blnベアリング使用
        lbl内径_h.Enabled = blnベアリング使用
        lbl長さ.Enabled = blnベアリング使用
        lbl長さ_h.Enabled = blnベアリング使用
        If blnベアリングシール付き Then
            lbl呼び_h.Text = str呼び
            ' For a shaft the position diameter is the bearing bore and the searched value is its
            ' outside; for a hole the two are swapped.
            If gstu選択データ.byt図形種類 = 図形名.軸 Then
                lbl外径_h.Text = sng外径
                lbl内径_h.Text = mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径
            Else
                lbl外径_h.Text = mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径
                lbl内径_h.Text = sng外径
            End If
            ' Shows the same distance-minus-thickness length that was passed to ベアリング検索.
            lbl長さ_h.Text = (msng距離 - sng厚さ)
        Else
            lbl呼び_h.Text = ""
            lbl外径_h.Text = ""
            lbl内径_h.Text = ""
            lbl長さ_h.Text = ""
        End If

        ' Checked only when no earlier message was set. Position length 30 with distance 30 warns,
        ' and distance 29.9 does not.
        If str処理結果 = "" And mstuスナップ位置(cbo軸径番号.SelectedIndex).sng長さ <= msng距離 Then
            str処理結果 = "距離が" & str軸穴 & "の長さ以上になっています"
        End If
        lbl注意.Text = str処理結果
    End Sub

#End Region

#Region "戻るボタン処理"
    '******************************************************************************
    '処理概要  ： 前の画面に戻る時、現在の画面でデータ書き込む処理を起動する
    '引き数    ： sender    As System.Object     : イベントの発生元
    '          ： e         As System.EventArgs  : イベントに関連するデータ
    '戻り値    ： なし
    '******************************************************************************
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' The record is saved first, so the groove list form opened next reads the values just
        ' entered.
        Me.Cursor = Cursors.WaitCursor
        データ書込()                                  'データ書込
        Dim objNewFrm As New frm付属スナップ溝
        objNewFrm.Show()                              '次のウィンドウ処理の起動
        Me.Close()                                     '現在のウィンドウは閉じる
    End Sub
#End Region

#Region "初期処理"    
    '******************************************************************************
    '処理概要  ： 起動時に実行される処理
    '引き数    ： sender    As System.Object     : イベントの発生元
    '          ： e         As System.EventArgs  : イベントに関連するデータ
    '戻り値    ： なし
    '******************************************************************************
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim adaデータ As OleDb.OleDbDataAdapter     '全長データ取り出し用アダプタ
        Dim objHelp As HelpProvider                 'ヘルププロバイダオブジェクト作成
        Dim inti As Integer
        Dim recデータ As DataRowView
        Dim dtsクララ As New DataSet
        Dim sng全長 As Single
        Dim dvwデータ As New DataView

        'ヘルププロバイダオブジェクトの初期化
        objHelp = New HelpProvider
        'ヘルププロバイダオブジェクトのHelpNamespaceプロパティにヘルプファイルのパスをセットする
        objHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        'このコントロールに対してヘルプを表示するために使用するメソッドを設定
        objHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        'このコントロールに対してヘルプコンテキストIDを設定
        objHelp.SetHelpKeyword(Me, "200030")

        ' Must be set before any Fill below; each Fill opens and closes the connection itself.
        Connection.ConnectionString = gstr接続文字列       ' データーベースに接続
        ' Flanges and rolls pick a reference position rather than a shaft step, so the labels
        ' change to 基準位置 and 左側/右側.
        If gstu選択データ.byt図形種類 <> 図形名.軸 Then
            lbl軸径番号.Text = "基準位置"
            rdo基準方向_1.Text = "左側"
            rdo基準方向_2.Text = "右側"
        End If

        Select Case gstu選択データ.byt図形種類
            Case 図形名.軸
                mstrテーブル名 = "TM_軸スナップ"
                lblタイトル.Text = "軸スナップリング溝入力"
                ' Loads every step of this shaft figure; the figure number is concatenated into
                ' the SQL text.
                adaデータ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
                adaデータ.Fill(dtsクララ, "TM_軸径")
                dvwデータ.Table = dtsクララ.Tables("TM_軸径")
                ' Sorting by 番号 fixes the combo order. データ書込 stores the combo index plus 1 as 軸径番号
                ' and データ読込 selects 軸径番号 minus 1.
                dvwデータ.Sort = "番号"
                ' ReDim to Count gives Count + 1 slots; the last one stays empty with bln存在 False.
                ReDim mstuスナップ位置(dvwデータ.Count)
                '軸径番号コンボボックスリストに軸データをセットする
                If dvwデータ.Count > 0 Then '軸径がある時
                    For inti = 0 To dvwデータ.Count - 1
                        mstuスナップ位置(inti).bln存在 = True
                        mstuスナップ位置(inti).sng径 = dvwデータ(inti).Item("先端側径")
                        mstuスナップ位置(inti).sng長さ = dvwデータ(inti).Item("長さ")
                        ' A step counts as tapered when its tip and root diameters differ, so
                        ' φ20-φ20×15 is straight and φ20-φ25×15 is tapered.
                        If dvwデータ(inti).Item("先端側径") = dvwデータ(inti).Item("根元側径") Then
                            mstuスナップ位置(inti).blnテーパ = False
                        Else
                            mstuスナップ位置(inti).blnテーパ = True
                        End If
                        cbo軸径番号.Items.Add(dvwデータ(inti).Item("番号") & " φ" & dvwデータ(inti).Item("先端側径") & _
                                              "-φ" & dvwデータ(inti).Item("根元側径") & "×" & dvwデータ(inti).Item("長さ"))
                    Next
                End If
            Case 図形名.フランジ
                mstrテーブル名 = "TM_フランジスナップ"
                lblタイトル.Text = "フランジスナップリング溝入力"
                adaデータ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
                adaデータ.Fill(dtsクララ, "TM_フランジ")
                dvwデータ.Table = dtsクララ.Tables("TM_フランジ")
                ' Uses the first row of the flange figure; an empty result would fail here, and
                ' frmLoad has no handler for it.
                recデータ = dvwデータ(0)
                ' Four slots are allocated and slots 0 to 2 are filled, matching the three combo
                ' items added below.
                ReDim mstuスナップ位置(3)
                ' First-stage length: the first-stage length itself with a two-stage bore,
                ' otherwise the full length minus any counterbore. For example, 全長 50 with a
                ' 10-long counterbore gives 40.
                sng全長 = recデータ("全長")
                If recデータ("二段内径使用") = True Then
                    sng全長 = recデータ("一段目長さ")
                ElseIf recデータ("中繰り使用") = True Then
                    sng全長 = sng全長 - recデータ("中繰り長さ")
                End If
                mstuスナップ位置(0).bln存在 = True
                mstuスナップ位置(0).sng径 = recデータ("内径")
                mstuスナップ位置(0).sng長さ = sng全長
                mstuスナップ位置(0).blnテーパ = False
                cbo軸径番号.Items.Add("一段目 φ" & recデータ("内径") & "×" & sng全長)

                mstuスナップ位置(1).blnテーパ = False
                ' A 無し item is still added when the stage is absent, so the combo always has three
                ' items and the saved 基準位置 index keeps its meaning.
                mstuスナップ位置(1).bln存在 = recデータ("二段内径使用")
                If recデータ("二段内径使用") = True Then
                    ' Second stage is whatever is left after the first stage, minus any
                    ' counterbore; 全長 50, first stage 20 and counterbore 10 give 20.
                    sng全長 = recデータ("全長") - recデータ("一段目長さ")
                    If recデータ("中繰り使用") = True Then
                        sng全長 = sng全長 - recデータ("中繰り長さ")
                    End If
                    mstuスナップ位置(1).sng径 = recデータ("二段目内径")
                    mstuスナップ位置(1).sng長さ = sng全長
                    cbo軸径番号.Items.Add("二段目 φ" & recデータ("二段目内径") & "×" & sng全長)
                Else
                    mstuスナップ位置(1).sng径 = 0
                    mstuスナップ位置(1).sng長さ = 0
                    cbo軸径番号.Items.Add("二段目 無し")
                End If
                mstuスナップ位置(2).bln存在 = recデータ("中繰り使用")
                ' The counterbore counts as tapered when 前段から斜め is set, and 状態変更 then refuses a
                ' groove there.
                mstuスナップ位置(2).blnテーパ = recデータ("前段から斜め")
                If recデータ("中繰り使用") = True Then
                    mstuスナップ位置(2).sng径 = recデータ("中繰り径")
                    mstuスナップ位置(2).sng長さ = recデータ("中繰り長さ")
                    cbo軸径番号.Items.Add("中繰り φ" & recデータ("中繰り径") & "×" & recデータ("中繰り長さ"))
                Else
                    mstuスナップ位置(2).sng径 = 0
                    mstuスナップ位置(2).sng長さ = 0
                    cbo軸径番号.Items.Add("中繰り 無し")
                End If

            Case Else
                mstrテーブル名 = "TM_ロールスナップ"
                lblタイトル.Text = "ロールスナップリング溝入力"
                adaデータ = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
                adaデータ.Fill(dtsクララ, "TM_ロール")
                dvwデータ.Table = dtsクララ.Tables("TM_ロール")
                recデータ = dvwデータ(0)
                ' Six slots, of which 0 to 4 are used: bore, left bevel, left second bevel, right
                ' bevel and right second bevel.
                ReDim mstuスナップ位置(5)
                ' Bore length is the roll length minus every bevel in use. For example, 100 − 10
                ' (left) − 5 (left second) − 8 (right) gives 77.
                sng全長 = recデータ("長さ")
                If recデータ("左開先使用") = True Then
                    sng全長 = sng全長 - recデータ("左開先長さ")
                    If recデータ("左二段目開先使用") = True Then
                        sng全長 = sng全長 - recデータ("左二段目開先長さ")
                    End If
                End If
                If recデータ("右開先使用") = True Then
                    sng全長 = sng全長 - recデータ("右開先長さ")
                    If recデータ("右二段目開先使用") = True Then
                        sng全長 = sng全長 - recデータ("右二段目開先長さ")
                    End If
                End If
                mstuスナップ位置(0).bln存在 = True
                mstuスナップ位置(0).sng径 = recデータ("内径")
                mstuスナップ位置(0).sng長さ = sng全長
                mstuスナップ位置(0).blnテーパ = False
                cbo軸径番号.Items.Add("内径 φ" & recデータ("内径") & "×" & sng全長)
                mstuスナップ位置(1).blnテーパ = False
                mstuスナップ位置(1).bln存在 = recデータ("左開先使用")
                If recデータ("左開先使用") = True Then
                    mstuスナップ位置(1).sng径 = recデータ("左開先径")
                    mstuスナップ位置(1).sng長さ = recデータ("左開先長さ")
                    cbo軸径番号.Items.Add("左開先 φ" & recデータ("左開先径") & "×" & recデータ("左開先長さ"))
                Else
                    mstuスナップ位置(1).sng径 = 0
                    mstuスナップ位置(1).sng長さ = 0
                    cbo軸径番号.Items.Add("左開先 無し")
                End If
                mstuスナップ位置(2).blnテーパ = False
                ' A second bevel counts only when its first bevel is also in use; otherwise the
                ' slot is marked absent.
                If recデータ("左開先使用") = True And recデータ("左二段目開先使用") = True Then
                    mstuスナップ位置(2).bln存在 = True
                    mstuスナップ位置(2).sng径 = recデータ("左二段目開先径")
                    mstuスナップ位置(2).sng長さ = recデータ("左二段目開先長さ")
                    cbo軸径番号.Items.Add("左二段目 φ" & recデータ("左二段目開先径") & "×" & recデータ("左二段目開先長さ"))
                Else
                    mstuスナップ位置(2).bln存在 = False
                    mstuスナップ位置(2).sng径 = 0
                    mstuスナップ位置(2).sng長さ = 0
                    cbo軸径番号.Items.Add("左二段目 無し")
                End If
                mstuスナップ位置(3).blnテーパ = False
                mstuスナップ位置(3).bln存在 = recデータ("右開先使用")
                If recデータ("右開先使用") = True Then
                    mstuスナップ位置(3).sng径 = recデータ("右開先径")
                    mstuスナップ位置(3).sng長さ = recデータ("右開先長さ")
                    cbo軸径番号.Items.Add("右開先 φ" & recデータ("右開先径") & "×" & recデータ("右開先長さ"))
                Else
                    mstuスナップ位置(3).sng径 = 0
                    mstuスナップ位置(3).sng長さ = 0
                    cbo軸径番号.Items.Add("右開先 無し")
                End If
                mstuスナップ位置(4).blnテーパ = False
                If recデータ("右開先使用") = True And recデータ("右二段目開先使用") = True Then
                    mstuスナップ位置(4).bln存在 = True
                    mstuスナップ位置(4).sng径 = recデータ("右二段目開先径")
                    mstuスナップ位置(4).sng長さ = recデータ("右二段目開先長さ")
                    cbo軸径番号.Items.Add("右二段目 φ" & recデータ("右二段目開先径") & "×" & recデータ("右二段目開先長さ"))
                Else
                    mstuスナップ位置(4).bln存在 = False
                    mstuスナップ位置(4).sng径 = 0
                    mstuスナップ位置(4).sng長さ = 0
                    cbo軸径番号.Items.Add("右二段目 無し")
                End If
        End Select

        ' The item order is what gets stored as 距離_公差, and 状態変更 compares against it.
        With cbo公差.Items
            .Add("無し")
            .Add("一つ")
            .Add("上下")
        End With
        mstrTarget = ""

        '以前の状態の読み込み
        データ読込()

        '状態変更
        状態変更()

        ' Cleared because setting the text boxes during データ読込 raised TextChanged; otherwise the
        ' first Enter would reparse unchanged text.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    '******************************************************************************
    '処理概要  ： データベースよりデータを読み込む
    '引き数    ： なし
    '戻り値    ： なし
    '備考      ： 起動時に実行
    '******************************************************************************
    Private Sub データ読込()
        Dim recデータ As DataRowView
        Dim dvwデータ As New DataView

        ' Blocks 変更 while the saved selections are applied, so the default tolerances in 変更 don't
        ' overwrite the stored ones.
        mblnイベント停止 = True
        Try
            'スナップテーブルを読込む
            adaスナップ = New OleDb.OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & " WHERE 通し番号 = " & gstu選択データ.lng図形サブ通し番号, Connection)
            ' Reads the record for the current sub serial number. A missing row or any database
            ' error goes to the Catch, which shows the message and ends the application.
            adaスナップ.Fill(setクララ, mstrテーブル名)

            dvwデータ.Table = setクララ.Tables(mstrテーブル名)
            recデータ = dvwデータ(0)
            msng距離 = recデータ("距離")
            msng上数値 = recデータ("距離_上数値")
            msng下数値 = recデータ("距離_下数値")
            If gstu選択データ.byt図形種類 = 図形名.軸 Then
                ' Shafts store a 1-based step number and other figures a 0-based position index;
                ' データ書込 reverses both.
                cbo軸径番号.SelectedIndex = recデータ("軸径番号") - 1
            Else
                cbo軸径番号.SelectedIndex = recデータ("基準位置")
            End If
            ' True selects the first direction button and False the second; データ書込 saves
            ' rdo基準方向_1.Checked back to this field.
            If recデータ("基準方向") = True Then
                rdo基準方向_1.Checked = True
            Else
                rdo基準方向_2.Checked = True
            End If
            ' When returning from bearing selection with the flag set, the distance becomes
            ' bearing length plus ring width (18.8 + 1.2 gives 20). The flag is then cleared so it
            ' applies only once.
            If gstuベアリング渡し.bln距離更新 = True Then
                msng距離 = gstuベアリング渡し.sng長さ + gstuベアリング渡し.sngスナップリング幅
                gstuベアリング渡し.bln距離更新 = False
            End If
            ' Shows up to four decimals with no trailing zeros, so 20.5 is displayed as "20.5".
            txt距離.Text = msng距離.ToString("0.####")
            cbo公差.SelectedIndex = recデータ("距離_公差")
            txt上数値.Text = msng上数値.ToString("0.####")
            txt下数値.Text = msng下数値.ToString("0.####")
            chkスナップリング出力.Checked = recデータ("スナップリング使用")
            chkベアリング出力.Checked = recデータ("ベアリング使用")

            ' Reached only when every field loaded; after an error the program has already ended.
            mblnイベント停止 = False
        Catch ex As Exception
            result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
#End Region

#Region "データ書込"
    '******************************************************************************
    '処理概要  ： データベースへのデータの書き込み
    '引き数    ： なし
    '戻り値    ： なし
    '******************************************************************************
    Private Sub データ書込()
        Dim dvwデータ As New DataView
        Dim recデータ As DataRowView
        Dim cmbComBuilder As New OleDb.OleDbCommandBuilder

        Try
            'テーブル中のレコードの変更
            dvwデータ.Table = setクララ.Tables(mstrテーブル名)
            ' Edits the same row 0 that データ読込 read; the modified row is what Update sends.
            recデータ = dvwデータ(0)

            If gstu選択データ.byt図形種類 = 図形名.軸 Then
                recデータ("軸径番号") = cbo軸径番号.SelectedIndex + 1
            Else
                recデータ("基準位置") = cbo軸径番号.SelectedIndex
            End If
            recデータ("基準方向") = rdo基準方向_1.Checked
            ' Saves the committed fields, not the text box text; typed text reaches these fields
            ' only through テキスト更新.
            recデータ("距離") = msng距離
            recデータ("距離_公差") = cbo公差.SelectedIndex
            recデータ("距離_上数値") = msng上数値
            recデータ("距離_下数値") = msng下数値
            recデータ("スナップリング使用") = chkスナップリング出力.Checked
            recデータ("ベアリング使用") = chkベアリング出力.Checked


            'データをデータベースへ戻す
            cmbComBuilder.DataAdapter() = adaスナップ
            ' The command builder attached just above supplies the update command for this
            ' adapter's SELECT.
            adaスナップ.Update(setクララ, mstrテーブル名)

        Catch ex As Exception
            result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

#End Region

#Region "Enter/Leaveによるタブ管理"

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles chkスナップリング出力.KeyPress, chkベアリング出力.KeyPress, txt上数値.KeyPress, txt下数値.KeyPress, rdo基準方向_2.KeyPress, rdo基準方向_1.KeyPress, txt距離.KeyPress, _
                cbo軸径番号.KeyPress, cbo公差.KeyPress
        ' Enter acts like Tab. In a text box it first commits the value, then selects the whole
        ' text, and a second Enter on fully selected text moves on. Other controls move on at
        ' once. Marking it handled stops the key's default processing.
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                If TypeOf sender Is TextBox Then
                    Dim txtControl As TextBox = DirectCast(sender, TextBox)
                    テキスト更新(sender)
                    ' An empty box has selection length 0 equal to its text length, so one Enter
                    ' moves on.
                    If txtControl.SelectionLength <> Len(txtControl.Text) Then  '文が選択されていない時
                        txtControl.SelectionStart = 0                              '文の先頭にカーソル
                        txtControl.SelectionLength = Len(txtControl.Text)          '文を選択する
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If
                e.Handled = True
        End Select
    End Sub
#End Region

#Region "テキストボックス処理"
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt上数値.Enter, txt距離.Enter, txt下数値.Enter
        Dim txtControl As TextBox = DirectCast(sender, TextBox)
        ' Selects the whole value on focus so typing replaces it.
        txtControl.SelectAll()
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt上数値.MouseDown, txt距離.MouseDown, txt下数値.MouseDown
        Dim txtControl As TextBox = DirectCast(sender, TextBox)

        ' Only the first click into a box selects all; later clicks in the same box place the
        ' caret normally until it loses focus.
        If mstrTarget <> txtControl.Name Then   '選択されているテキスト以外
            mstrTarget = txtControl.Name            '今クリックされたテキストを記録
            txtControl.SelectAll()                  '選択する
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt上数値.Leave, txt距離.Leave, txt下数値.Leave
        Dim txtControl As TextBox = DirectCast(sender, TextBox)
        If mstrTarget = txtControl.Name Then    '選択されているテキストであれば
            mstrTarget = ""                         'クリック情報をクリア
        End If
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt上数値.TextChanged, txt距離.TextChanged, txt下数値.TextChanged
        ' Marks unsaved typing so テキスト更新 knows to commit it.
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt上数値.Validating, txt距離.Validating, txt下数値.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Commits a text box into its field, clamped to range, and rewrites the text formatted;
    ''' non-numeric text leaves the old field value and the rewrite restores it.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txtControl As TextBox = DirectCast(sender, TextBox)
        Dim sng数値 As Single

        Const sngMax距離 As Single = 9999.999F
        Const sngMin距離 As Single = 0.001F
        Const sngMax上下数値 As Single = 99.9999F
        Const sngMin上下数値 As Single = -99.9999F

        ' Nothing happens unless the box was typed in since the last commit.
        If mbln編集中 Then
            Select Case DirectCast(sender, TextBox).Name
                Case "txt距離"
                    If IsNumeric(txtControl.Text) Then               '数値であれば
                        ' The text is converted to a number for these comparisons: "12000" becomes
                        ' 9999.999, "0" becomes 0.001, and "abc" keeps the previous distance.
                        If txtControl.Text > sngMax距離 Then             '  最大値を越えていれば
                            msng距離 = sngMax距離                           '    距離に最大値を入力
                        ElseIf txtControl.Text < sngMin距離 Then         '  最小値を下回ったら
                            msng距離 = sngMin距離                           '    距離に最小値を入力
                        Else                                             '  間ならば
                            msng距離 = txtControl.Text                      '    距離に数値を入力
                        End If
                    End If
                    txtControl.Text = msng距離.ToString("0.####")
                    '状態全体の更新
                    状態変更()
                Case Else
                    If DirectCast(sender, TextBox).Name = "txt上数値" Then
                        ' Starts from the stored value, so invalid text restores it; for example,
                        ' "150" is clamped to 99.9999.
                        sng数値 = msng上数値
                    Else
                        sng数値 = msng下数値
                    End If
                    If IsNumeric(txtControl.Text) Then               '数値であれば
                        If txtControl.Text > sngMax上下数値 Then             '  最大値を越えていれば
                            sng数値 = sngMax上下数値                            '    に最大値を入力
                        ElseIf txtControl.Text < sngMin上下数値 Then         '  最小値を下回ったら
                            sng数値 = sngMin上下数値                            '    に最小値を入力
                        Else                                             '  間ならば
                            sng数値 = txtControl.Text                           '    に数値を入力
                        End If
                    End If
                    txtControl.Text = sng数値.ToString("0.####")
                    If DirectCast(sender, TextBox).Name = "txt上数値" Then
                        msng上数値 = sng数値
                    Else
                        msng下数値 = sng数値
                    End If
            End Select
            ' Cleared after the rewrite above, because that rewrite raises TextChanged and sets
            ' the flag again.
            mbln編集中 = False
        End If
    End Sub

#End Region

#Region "タブ管理"
    '******************************************************************************
    '処理概要  ： タブキーと同様の機能
    '引数      ： sender        As Object       : イベントの発生元
    '戻り値    ： なし
    '******************************************************************************
    Private Sub タブ管理(ByVal sender As Object)
        ' Focus order: position, the checked direction button, distance, tolerance, upper value,
        ' lower value, snap ring, bearing, then back to the position. Disabled value boxes can't
        ' take focus and are skipped.
        If sender Is Me.cbo軸径番号 Then
            If rdo基準方向_1.Checked Then
                rdo基準方向_1.Focus()
            Else
                rdo基準方向_2.Focus()
            End If
        ElseIf sender Is Me.rdo基準方向_1 Or sender Is Me.rdo基準方向_2 Then
            txt距離.Focus()
        ElseIf sender Is Me.txt距離 Then
            cbo公差.Focus()
        ElseIf sender Is Me.cbo公差 Then
            If txt上数値.CanFocus Then
                txt上数値.Focus()
            Else
                chkスナップリング出力.Focus()
            End If
        ElseIf sender Is Me.txt上数値 Then
            If txt下数値.CanFocus Then
                txt下数値.Focus()
            Else
                chkスナップリング出力.Focus()
            End If
        ElseIf sender Is Me.txt下数値 Then
            chkスナップリング出力.Focus()
        ElseIf sender Is Me.chkスナップリング出力 Then
            chkベアリング出力.Focus()
        ElseIf sender Is Me.chkベアリング出力 Then
            cbo軸径番号.Focus()
        End If
    End Sub
#End Region

#Region "コントロール変更処理"
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkスナップリング出力.CheckedChanged, chkベアリング出力.CheckedChanged, cbo軸径番号.SelectedIndexChanged, cbo公差.SelectedIndexChanged
        ' Ignored during loading; after load every change ends in 状態変更.
        If mblnイベント停止 = False Then

            If sender Is Me.cbo軸径番号 Then   '位置が変わった場合（スナップリング候補検索中は動かない）
                '全体の公差の初期値設定
                If mstuスナップ位置(cbo軸径番号.SelectedIndex).bln存在 And mstuスナップ位置(cbo軸径番号.SelectedIndex).sng径 >= 50 Then
                    ' Writing these texts raises TextChanged, but the fields are also set directly
                    ' below, so they already hold the new values.
                    txt上数値.Text = 0.2
                    txt下数値.Text = 0.1
                    msng上数値 = 0.2F
                    msng下数値 = 0.1F
                Else
                    txt上数値.Text = 0.15
                    txt下数値.Text = 0.05
                    msng上数値 = 0.15F
                    msng下数値 = 0.05F
                End If
            End If

            状態変更()
        End If
    End Sub
#End Region

#Region "候補検索"
    Private Sub btn候補検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn候補検索.Click
        データ書込()                                    'データベースへの書込
        Me.Enabled = False                              'この画面への操作を禁止
        Me.Cursor = Cursors.WaitCursor                  'カーソルを砂時計に（時間がかかる時用）
        Dim objNewFrm As New frmベアリング候補
        objNewFrm.Show()                                'ベアリング候補検索画面起動
        Me.Close()                                     '現在のウィンドウは閉じる
    End Sub

#End Region

End Class
