''' <summary>
''' Edits and draws an O-ring section. The user picks a reference position, an O-ring type, a
''' nominal size and a fit state, and the choices are kept in row 作図番号 = 1 of table TM_Oリング. Row 0
''' holds the defaults that the reset button reloads. The form paints a fixed-size preview and shows
''' dimensions taken from the gstuOリング table. The draw button turns the same table values and the
''' reference point gsng基準点1X/Y into _LINE, _ARC or _CIRCLE command strings sent through MSG送信.
''' mblnイベント停止 blocks the change handler while selections are set in code, and Oリング種類変更 clears it
''' only after the size list has been rebuilt. mbytOリング keeps the chosen size for each of the three
''' types.
''' </summary>
Public Class frmOリング
    ' 基準点指定の基準点番号
    Private Enum 作図 As Byte
        ''' <summary>
        ''' Passed to 基準点指定 by btn基準点_Click as the number of the reference point being picked.
        ''' </summary>
        namBP1 = 1
    End Enum

    '基準位置関連定数
    Private Const mcon基準位置_左 As Byte = 0
    ''' <summary>
    ''' These values equal the combo indices because frmLoad adds the items in the order 左, 右, 中央.
    ''' </summary>
    Private Const mcon基準位置_右 As Byte = 1
    Private Const mcon基準位置_中央 As Byte = 2

    ''' <summary>
    ''' These values equal the cboハメ状態 indices because frmLoad adds 内径, 外径, 内外径 in that order.
    ''' </summary>
    Private Const mconハメ状態_内径 As Byte = 0
    Private Const mconハメ状態_外径 As Byte = 1
    Private Const mconハメ状態_内外径 As Byte = 2

    '画面メンバー
    Private Connection As New OleDb.OleDbConnection     'コネクション
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged events raised while frmLoad and データ読込 set the
    ''' combos are ignored by 変更. It is cleared at the end of データ読込 and of Oリング種類変更.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True          'イベントを停止する
    Private mbln編集中 As Boolean = False               '編集処理が始まっているか？
    Private mstrTarget As String                        '検索対象

    '共通メンバー
    Private mbytOリング(2) As Byte


    ''' <summary>
    ''' Moves the reference-point button to match cbo基準位置. frmPaint anchors its leader line on this
    ''' button's Left and Width, so this must run before the form repaints. An index of -1 (nothing
    ''' selected) falls into Case Else and gives 80.
    ''' </summary>
    Private Sub 状態変更()

        Select Case Me.cbo基準位置.SelectedIndex

            Case Is = mcon基準位置_左

                Me.btn基準点1.Left = 72

            Case Is = mcon基準位置_右

                Me.btn基準点1.Left = 250

            Case Else

                Me.btn基準点1.Left = 80

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds cbo呼び for the selected type, then restores the size last chosen for that type. The
    ''' type index is used directly as the first index into gstuOリング, gbytOリング数 and mbytOリング.
    ''' </summary>
    Private Sub Oリング種類変更()

        Dim bytカウンタ As Byte
        Dim bytOリング種類 As Byte

        bytOリング種類 = CByte(Me.cbo型種類.SelectedIndex)

        Me.cbo呼び.Items.Clear()

        ' The loop runs from 0 to gbytOリング数(type) inclusive, so that entry is the last valid size
        ' index, not a count.
        For bytカウンタ = CByte(0) To gbytOリング数(CInt(bytOリング種類))

            With Me.cbo呼び.Items
                ' Each entry reads "<呼び>  outer×inner×wire", with outer = 内径 + 径差. For example, 内径
                ' 10, 径差 5 and 線径 2.5 give "…  15×10×2.5", because "0.####" drops trailing zeros.
                .Add(gstuOリング(bytOリング種類, bytカウンタ).str呼び & _
                      "  " & (gstuOリング(bytOリング種類, bytカウンタ).sng内径 + _
                      gstuOリング(bytOリング種類, bytカウンタ).sng径差).ToString("0.####") & _
                      "×" & _
                      gstuOリング(bytOリング種類, bytカウンタ).sng内径.ToString("0.####") & _
                      "×" & _
                      gstuOリング(bytOリング種類, bytカウンタ).sng線径.ToString("0.####"))
            End With

        Next

        ' Restores the remembered size; mbytOリング has three slots, so the type index must be 0 to
        ' 2. Setting SelectedIndex raises SelectedIndexChanged, which refreshes the dimension
        ' labels through 変更 only if events are already enabled.
        Me.cbo呼び.SelectedIndex = CInt(Me.mbytOリング(CInt(bytOリング種類)))

        ' Events are enabled only here, after the list holds valid items, so 変更 never reads sizes
        ' from an empty list.
        Me.mblnイベント停止 = False

    End Sub

#Region " フォーム処理 "

    ''' <summary>
    ''' Saves the settings first so they persist, then opens frm部品 and closes this form.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Dim btn As Button = CType(sender, Button)
        Dim frm As frm部品

        Me.Cursor = Cursors.WaitCursor

        'データ書き込み処理
        Call データ書込()
        Call 基準点書込()

        frm = New frm部品
        frm.Show()

        'フォームを閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' The order matters. The combos are filled and the connection string is set before データ読込
    ''' queries the database. Oリング種類変更 needs the type index that データ読込 loads, and 状態変更 needs the
    ''' loaded reference position.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim hlp As New HelpProvider
        Dim bytカウンタ As Byte


        ' F1 help opens topic 102070 in kurara.chm, found in the application folder.
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "102070")

        With Me.cbo基準位置.Items
            .Add("左")
            .Add("右")
            .Add("中央")
        End With

        ' The item index is the loop value minus gconOリング_P. Every other place in the form uses it
        ' as the array index, matching the three slots 呼び_P, 呼び_G and 呼び_S.
        For bytカウンタ = gconOリング_P To gconOリング_S
            Me.cbo型種類.Items.Add(gstrOリング名(bytカウンタ))
        Next

        With Me.cboハメ状態.Items
            .Add("内径")
            .Add("外径")
            .Add("内外径")
        End With

        '接続文字列初期化
        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""

        'データ読み込み処理
        Call データ読込(False)

        'Ｏリングの種類変更
        Call Oリング種類変更()

        '描画状態を変更する
        Call 状態変更()

        '編集中
        mbln編集中 = False

        '描画をもとに戻す
        Me.Cursor = Cursors.Default

    End Sub

    '********************************************************************************
    '*	Module Name			:データ読込
    '*	Function			:データの読込
    '*  Parameter           :bln初期化
    '*
    '********************************************************************************
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        ' The same four combos are set here, all with events stopped, so the dimension labels are
        ' not refreshed by this method itself.
        Dim intカウンタ As Integer                  'カウンタ
        Dim Dataset As New DataSet                  'データセット
        Dim Adapter As New OleDb.OleDbDataAdapter   'アダプタ
        Dim Drw作図 As DataRowView                  '作図データ行
        Dim Viwタイトル As New DataView             'タイトル表示用ビュー
        Dim lng作図番号 As Long                     '作図番号

        'イベントを止める
        Me.mblnイベント停止 = True


        ' bln初期化 True reads the defaults row (作図番号 0); False reads the user's saved row (作図番号 1),
        ' which is the only row データ書込 updates.
        Try

            '作図番号設定
            If bln初期化 Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If

            'タイトルデータの読み込み
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_Oリング WHERE 作図番号 = " & lng作図番号, Connection)
            Adapter.Fill(Dataset, "TM_Oリング")
            With Viwタイトル
                .Table = Dataset.Tables("TM_Oリング")
                ' Takes the first matching row. If the query returns no rows this throws and is
                ' handled by the Catch below.
                Drw作図 = .Item(0)

                '基準位置
                Me.cbo基準位置.SelectedIndex = CType(Drw作図.Item("基準位置"), Integer)

                '型種類
                Me.cbo型種類.SelectedIndex = CType(Drw作図.Item("型種類"), Integer)

                ' One remembered size index per type, in the same order as cbo型種類.
                Me.mbytOリング(0) = CType(Drw作図.Item("呼び_P"), Byte)
                Me.mbytOリング(1) = CType(Drw作図.Item("呼び_G"), Byte)
                Me.mbytOリング(2) = CType(Drw作図.Item("呼び_S"), Byte)

                'ハメ状態
                Me.cboハメ状態.SelectedIndex = CType(Drw作図.Item("ハメ状態"), Integer)
            End With

            'イベントを再開する
            Me.mblnイベント停止 = False

        Catch excpError As Exception

            ' Any failure while loading shows the message, and End then terminates the whole
            ' application, not just this form.
            Result = MsgBox(excpError.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

    ''' <summary>
    ''' Re-reads row 1, copies the current selections and the three per-type sizes into it, and
    ''' writes it back.
    ''' </summary>
    Private Sub データ書込()

        Dim intカウンタ As Integer                          'カウンタ
        Dim Dataset As New DataSet                          'データセット
        Dim Adapter As New OleDb.OleDbDataAdapter           'インタフェース
        Dim Drw作図 As DataRowView                          '作図データ行
        Dim Viwタイトル As New DataView                     'タイトル表示用ビュー
        Dim cbdビルダー As New OleDb.OleDbCommandBuilder    'コマンドビルダー

        Dim dteWork As Date

        Try

            '作図データの読み込み
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_Oリング WHERE 作図番号 = 1;", Connection)
            Adapter.Fill(Dataset, "TM_Oリング")
            With Viwタイトル
                .Table = Dataset.Tables("TM_Oリング")
                Drw作図 = .Item(0)

                '基準位置
                Drw作図.Item("基準位置") = Me.cbo基準位置.SelectedIndex
                '型種類
                Drw作図.Item("型種類") = Me.cbo型種類.SelectedIndex
                Drw作図.Item("呼び_P") = Me.mbytOリング(0)
                Drw作図.Item("呼び_G") = Me.mbytOリング(1)
                Drw作図.Item("呼び_S") = Me.mbytOリング(2)
                'ハメ状態
                Drw作図.Item("ハメ状態") = Me.cboハメ状態.SelectedIndex


            End With

            'UPDATE文の実行
            cbdビルダー.DataAdapter = Adapter
            ' The OleDbCommandBuilder builds the UPDATE from the SELECT, which needs the table to
            ' expose a primary key.
            Adapter.Update(Dataset, "TM_Oリング")

        Catch excpError As Exception

            ' As in データ読込, a failure ends the whole application.
            Result = MsgBox(excpError.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub

#End Region

#Region " 画面処理 "

    '********************************************************************************
    '*	Module Name			:コントロール_KeyPress
    '*	Function			:タブコントロール
    '*
    '*
    '********************************************************************************
    Private Sub コントロール_KeyPress(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles cbo型種類.KeyPress, cbo基準位置.KeyPress, cbo呼び.KeyPress, _
            cboハメ状態.KeyPress

        ' Enter (character 13) moves focus to the next combo, and Handled stops the key from being
        ' processed further.
        If (CShort(Asc(e.KeyChar)) = 13S) Then
            Call タブ管理(sender)
            e.Handled = True
        End If

    End Sub

    '********************************************************************************
    '*	Module Name			:タブ管理
    '*	Function			:タブ制御
    '*
    '*
    '********************************************************************************
    Private Sub タブ管理(ByVal sender As Object)

        ' Focus cycles 基準位置 → 型種類 → 呼び → ハメ状態 → back to 基準位置.
        If sender Is Me.cbo基準位置 Then

            Me.cbo型種類.Focus()

        ElseIf sender Is Me.cbo型種類 Then

            Me.cbo呼び.Focus()

        ElseIf sender Is Me.cbo呼び Then

            Me.cboハメ状態.Focus()

        ElseIf sender Is Me.cboハメ状態 Then

            Me.cbo基準位置.Focus()

        End If

    End Sub

#End Region


    '********************************************************************************
    '*	Module Name			:変更
    '*	Function			:コントロール値変更
    '*
    '*
    '********************************************************************************
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cbo型種類.SelectedIndexChanged, cbo呼び.SelectedIndexChanged, _
            cboハメ状態.SelectedIndexChanged, cbo基準位置.SelectedIndexChanged

        'イベントを止める？
        If Me.mblnイベント停止 Then

        Else

            '描画の再描画処理
            If sender Is Me.cbo基準位置 Then
                ' The button must be moved before the Invalidate below, because the repaint reads
                ' its position.
                Call 状態変更()
            End If

            If sender Is Me.cbo基準位置 Or sender Is Me.cboハメ状態 Then

                ' Only the reference position and the fit state change the preview, so only these
                ' two trigger a repaint.
                Me.Invalidate()

            End If

            ' Rebuilding the list sets cbo呼び.SelectedIndex, which can re-enter this handler for
            ' cbo呼び before the label update below runs.
            If sender Is Me.cbo型種類 Then
                'O リング形状変更
                Call Oリング種類変更()
            End If

            If sender Is Me.cbo型種類 Or sender Is Me.cbo呼び Or sender Is Me.cboハメ状態 Then

                Dim sng寸法 As Single

                ' Remembers the size for the current type, so switching types and back restores
                ' it; データ書込 then saves it.
                Me.mbytOリング(Me.cbo型種類.SelectedIndex) = CByte(Me.cbo呼び.SelectedIndex)

                'Oリング 呼び
                '外径　外径を線径の２倍にしちゃう
                If Me.cboハメ状態.SelectedIndex = mconハメ状態_外径 Or Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then
                    ' The outer diameter shown is 内径 + 径差 for an outer or inner-and-outer fit,
                    ' otherwise 内径 + 2×線径. With 内径 10, 径差 6 and 線径 2.5 this gives 16 and 15.
                    sng寸法 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng内径 + gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng径差
                Else
                    sng寸法 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng内径 + (gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径 * 2)
                End If

                Me.lbl外径_h.Text = sng寸法.ToString("0.####")

                '内径
                If Me.cboハメ状態.SelectedIndex = mconハメ状態_内径 Or Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then
                    ' The inner diameter shown is 内径 for an inner or inner-and-outer fit; for an
                    ' outer fit it is 内径 + 径差 − 2×線径, giving 16 − 5 = 11 in the example above.
                    sng寸法 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng内径
                Else
                    sng寸法 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng内径 + gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng径差 - (gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径 * 2)
                End If

                Me.lbl内径_h.Text = sng寸法.ToString("0.####")

                'Oリング幅　内外径なら寸法簡略図幅１.１
                If Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then
                    ' For an inner-and-outer fit the width is 線径 × 1.1, so 2.5 becomes 2.75.
                    sng寸法 = CType((gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径 * 1.1), Single)
                Else
                    sng寸法 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径
                End If

                Me.lbl幅_h.Text = sng寸法.ToString("0.####")

                'Oリング　線径
                Me.lbl線径_h.Text = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径.ToString("0.####")

            End If

        End If

    End Sub

    '********************************************************************************
    '*	Module Name			:形状描画
    '*	Function			:
    '*
    '*
    '********************************************************************************
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Paints a fixed schematic in pixels with CreateGraphics; the actual dimensions never
        ' change it. The two ring sections span y 144–174 and 214–244, and the centre line at y
        ' 194 lies midway between the 174 and 214 edges.
        Dim gr As Graphics
        Dim prw黒 As New Pen(Color.Black, 1)        '主線（黒色）
        Dim prw赤 As New Pen(Color.Red, 1)          '赤

        Dim sng右Ｘ As Single
        Dim sng管A径Ｙ As Single
        Dim sng管B径Ｙ As Single
        Dim sngレイＹ As Single
        Dim sng下端Ｙ As Single
        Dim sng内径Ｘ As Single
        Dim sng外径Ｘ As Single
        Dim sng中心線上Ｙ As Single
        Dim sng中心線下Ｙ As Single
        Dim sng中心線左Ｘ As Single
        Dim sng中心線右Ｘ As Single
        Dim sngサイドＸ As Single
        Dim sngサイド補助Ｘ As Single
        Dim sng基準寸法Ｘ As Single
        Dim sng外径寸法Ｘ As Single
        Dim sng幅Ｙ As Single
        Dim sng底Ｙ As Single
        Dim sng基準Ｘ As Single
        Dim sng基準Ｙ As Single
        Dim sng指示先Ｘ As Single
        Dim sng指示先Ｙ As Single
        Dim sng外径補助Ｘ As Single
        Dim sng内径補助Ｘ As Single
        Dim sng補助始Ｙ As Single

        '描画オブジェクト作成
        gr = Me.CreateGraphics

        '赤の点線定義
        prw赤.DashPattern = New Single() {10.0! _
            , 4.0! _
            }

        '座標決定
        sng右Ｘ = 210
        ' The section tops and bottoms sit 30 px outside the two edges (174 − 30 = 144, 214 + 30 =
        ' 244), matching the 30-px circles drawn below.
        sng管A径Ｙ = 174
        sng管B径Ｙ = 214
        sngレイＹ = sng管A径Ｙ - 30
        sng下端Ｙ = sng管B径Ｙ + 30
        sng内径Ｘ = 187.5!
        sng外径Ｘ = sng右Ｘ - 7.5
        sng中心線上Ｙ = sng管A径Ｙ - 15.0
        sng中心線下Ｙ = sng管B径Ｙ + 15.0
        sng中心線左Ｘ = 170
        sng中心線右Ｘ = sng右Ｘ + 10
        sngサイドＸ = 125
        sngサイド補助Ｘ = sngサイドＸ - 7
        sng基準寸法Ｘ = sng右Ｘ + 88
        sng外径寸法Ｘ = sng基準寸法Ｘ + 7
        sng幅Ｙ = sng下端Ｙ + 16
        sng底Ｙ = sng幅Ｙ + 7

        ' The leader starts at the button's bottom right corner for 左 and 中央, or its bottom left
        ' corner for 右. Its tip is the ring's left edge (175), its centre (190) or just past its
        ' right edge (215).
        Select Case Me.cbo基準位置.SelectedIndex

            Case Is = mcon基準位置_左

                sng基準Ｘ = Me.btn基準点1.Left + Me.btn基準点1.Width
                sng指示先Ｘ = 175

            Case Is = mcon基準位置_右

                sng基準Ｘ = Me.btn基準点1.Left
                sng指示先Ｘ = sng右Ｘ + 5

            Case Else

                sng基準Ｘ = Me.btn基準点1.Left + Me.btn基準点1.Width
                sng指示先Ｘ = 190

        End Select

        sng基準Ｙ = Me.btn基準点1.Top + Me.btn基準点1.Height

        sng指示先Ｙ = 187

        'Oリング
        If Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then

            ' The flattened section spans x 180–210: straight lines from 187.5 to 202.5, closed by
            ' the left half of an ellipse at 180–195 and the right half of one at 195–210.
            gr.DrawLine(prw黒, sng内径Ｘ, sngレイＹ, sng外径Ｘ, sngレイＹ)
            gr.DrawLine(prw黒, sng内径Ｘ, sng下端Ｙ, sng外径Ｘ, sng下端Ｙ)
            gr.DrawLine(prw黒, sng内径Ｘ, sng管A径Ｙ, sng外径Ｘ, sng管A径Ｙ)
            gr.DrawLine(prw黒, sng内径Ｘ, sng管B径Ｙ, sng外径Ｘ, sng管B径Ｙ)

            gr.DrawArc(prw黒, 180, sngレイＹ, 15, 30, 90, 180)
            gr.DrawArc(prw黒, 180, sng管B径Ｙ, 15, 30, 90, 180)

            gr.DrawArc(prw黒, 195, sngレイＹ, 15, 30, -90, 180)
            gr.DrawArc(prw黒, 195, sng管B径Ｙ, 15, 30, -90, 180)

            ' The extension lines start at the flattened section's outer edges (180 and 210),
            ' further out than in the circle case below.
            sng外径補助Ｘ = 180
            sng内径補助Ｘ = sng右Ｘ
            sng補助始Ｙ = sng中心線下Ｙ + 10.5

        Else

            ' Each section is drawn as a full circle of 30 px diameter.
            gr.DrawArc(prw黒, 180, sngレイＹ, 30, 30, 0, 360)
            gr.DrawArc(prw黒, 180, sng管B径Ｙ, 30, 30, 0, 360)

            sng外径補助Ｘ = 188
            sng内径補助Ｘ = 202
            sng補助始Ｙ = sng中心線下Ｙ + 7

        End If

        ' A vertical dimension line at x 125 with extension lines out to x 118 spans the outer
        ' size, from y 144 to 244.
        gr.DrawLine(prw黒, sngサイドＸ, sngレイＹ, sngサイドＸ, sng下端Ｙ)

        gr.DrawLine(prw黒, sng外径補助Ｘ, sngレイＹ, sngサイド補助Ｘ, sngレイＹ)
        gr.DrawLine(prw黒, sng外径補助Ｘ, sng下端Ｙ, sngサイド補助Ｘ, sng下端Ｙ)

        ' A vertical dimension line at x 298 spans the inner size, from y 174 to 214.
        gr.DrawLine(prw黒, sng基準寸法Ｘ, sng管A径Ｙ, sng基準寸法Ｘ, sng管B径Ｙ)
        gr.DrawLine(prw黒, sng内径補助Ｘ, sng管A径Ｙ, sng外径寸法Ｘ, sng管A径Ｙ)
        gr.DrawLine(prw黒, sng内径補助Ｘ, sng管B径Ｙ, sng外径寸法Ｘ, sng管B径Ｙ)

        ' The width dimension at y 260 runs between the extension lines at x 180 and x 210.
        gr.DrawLine(prw黒, 180, sng幅Ｙ, sng右Ｘ, sng幅Ｙ)
        gr.DrawLine(prw黒, 180, sng補助始Ｙ, 180, sng底Ｙ)
        gr.DrawLine(prw黒, sng右Ｘ, sng補助始Ｙ, sng右Ｘ, sng底Ｙ)

        gr.DrawLine(prw黒, sng基準Ｘ, sng基準Ｙ, sng指示先Ｘ, sng指示先Ｙ)
        ' The horizontal axis uses the 10-on, 4-off red dash set above.
        gr.DrawLine(prw赤, sng中心線左Ｘ, 194, sng中心線右Ｘ, 194)

        ' The two vertical centre lines use a shorter 5-on, 3-off dash.
        prw赤.DashPattern = New Single() {5.0! _
                                          , 3.0! _
                                         }
        gr.DrawLine(prw赤, 180, sng中心線上Ｙ, 180, sng中心線下Ｙ)
        gr.DrawLine(prw赤, sng右Ｘ, sng中心線上Ｙ, sng右Ｘ, sng中心線下Ｙ)

        'オブジェクト開放
        prw黒.Dispose()
        prw赤.Dispose()
        gr.Dispose()

    End Sub

    '********************************************************************************
    '*	Module Name			:btn初期化_Click
    '*	Function			:btn初期化_Click
    '*
    '*
    '********************************************************************************
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Answering No leaves everything unchanged.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question + _
                             MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        Else
            'データ読込
            Call データ読込(True)
        End If

        'Oリング 呼び
        Call Oリング種類変更()

        '描画状態を変更する
        Call 状態変更()

        ' データ読込(True) only loads the defaults into the controls. They reach the saved row only on
        ' the next データ書込, from the back or draw button.
        Me.Invalidate()

    End Sub

    '********************************************************************************
    '*	Module Name			:btn作図_Click
    '*	Function			:btn作図_Click
    '*
    '*
    '********************************************************************************
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click

        '基準点書込
        Call データ書込()
        ' The settings are saved before the geometry is computed and sent.
        Call 基準点書込()

        Dim lngＭＳＧ As Long                                  'ＭＳＧ送信変数
        Dim strＭＳＧ As String                                '送信文字列

        Dim sngＹ中央 As Single                                '拡張図エリア垂直座標
        Dim sngＹ上段 As Single                                '拡張図エリア垂直座標
        Dim sngＹ下段 As Single                                '拡張図エリア垂直座標
        Dim sngＹ上線 As Single                                '拡張図エリア垂直座標
        Dim sngＹ上内径 As Single                                '拡張図エリア垂直座標
        Dim sngＹ上外径 As Single                                '拡張図エリア垂直座標
        Dim sngＹ下線 As Single                                '拡張図エリア垂直座標
        Dim sngＹ下内径 As Single                                '拡張図エリア垂直座標
        Dim sngＹ下外径 As Single                                '拡張図エリア垂直座標
        Dim sngＹ底 As Single                                '拡張図エリア垂直座標
        Dim sngＸ線 As Single                                '中心座標
        Dim sngＸ小 As Single                                '円弧端座標
        Dim sngＸ中 As Single
        Dim sngＸ大 As Single                                '円弧端座標

        Dim sng力 As Single
        Dim sng幅中 As Single
        Dim sng径 As Single
        Dim sng傾 As Single
        Dim sng外径値 As Single
        Dim sng内径値 As Single

        '計画で初期化
        sng外径値 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng内径 + gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng径差
        ' The outer value starts as 内径 + 径差, the inner value as 内径, and 径 as the section radius,
        ' half of 線径.
        sng内径値 = gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng内径
        sng径 = CType((gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径 * 0.5), Single)
        ' For an inner fit, outer = inner + 4 × radius; for an outer fit, inner = outer − 4 ×
        ' radius. With 内径 10, 径差 6 and 線径 2.5 (radius 1.25), these give outer 15 or inner 11.
        Select Case Me.cboハメ状態.SelectedIndex
            Case Is = mconハメ状態_内径
                sng外径値 = sng内径値 + (sng径 * 4)
            Case Is = mconハメ状態_外径
                sng内径値 = sng外径値 - (sng径 * 4)
        End Select
        ' Y中央 is the mean diameter, midway between inner and outer; 10 and 15 give 12.5.
        sngＹ中央 = CType(((sng外径値 - sng内径値) * 0.5) + sng内径値, Single)

        If Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then
            sng径 = CType((sng径 - ((sngＹ中央 - sng内径値) * 0.5)) * 0.5 + sng径, Single)
            ' For an inner-and-outer fit, 径 becomes 0.55 × 線径, and 傾 is half the length of the
            ' flat sides. With 内径 10, 径差 5 and 線径 2.5: Y中央 is 12.5, the half thickness is 1.25, 径
            ' is 1.375, and 傾 = √(1.890625 − 1.5625) ≈ 0.573.
            sng径 = CType((gstuOリング(Me.cbo型種類.SelectedIndex, Me.cbo呼び.SelectedIndex).sng線径 * 0.55), Single)
            sng傾 = CType(Math.Sqrt((sng径 ^ 2) - ((sngＹ中央 - sng内径値) * 0.5) ^ 2), Single)
        End If

        ' For 左 or 右 the centre is shifted one radius inward, so the section's edge touches the
        ' reference point; for 中央 the centre sits on it.
        Select Case Me.cbo基準位置.SelectedIndex

            Case Is = mcon基準位置_左

                sngＸ線 = gsng基準点1X + sng径

            Case Is = mcon基準位置_右

                sngＸ線 = gsng基準点1X - sng径

            Case Else

                sngＸ線 = gsng基準点1X

        End Select

        ' The two section centres mirror each other about the reference Y at ± half the mean
        ' diameter; a reference Y of 100 and Y中央 12.5 give 106.25 and 93.75.
        sngＹ上線 = CType(gsng基準点1Y + (sngＹ中央 * 0.5), Single)
        sngＹ下線 = CType(gsng基準点1Y - (sngＹ中央 * 0.5), Single)

        If Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then
            ' The flat sides lie at ± half the outer and inner values, and run from Ｘ小 to Ｘ大, one
            ' 傾 either side of the centre.
            sngＹ上外径 = CType(gsng基準点1Y + (sng外径値 * 0.5), Single)
            sngＹ下外径 = CType(gsng基準点1Y - (sng外径値 * 0.5), Single)
            sngＹ上内径 = CType(gsng基準点1Y + (sng内径値 * 0.5), Single)
            sngＹ下内径 = CType(gsng基準点1Y - (sng内径値 * 0.5), Single)
            sngＸ大 = sngＸ線 + sng傾
            sngＸ小 = sngＸ線 - sng傾
        End If

        ' A return value of 0 from 命令準備 skips all sending.
        lngＭＳＧ = 命令準備()

        '文字列作成
        If lngＭＳＧ <> 0 Then

            If Me.cboハメ状態.SelectedIndex = mconハメ状態_内外径 Then
                ' Each command is a name followed by points separated by vbCr; this one sends the
                ' two ends of a flat side, then an extra vbCr.
                strＭＳＧ = "_LINE" & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ上内径.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ上内径.ToString("0.####") & vbCr & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_LINE" & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ下内径.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ下内径.ToString("0.####") & vbCr & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_LINE" & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ上外径.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ上外径.ToString("0.####") & vbCr & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_LINE" & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ下外径.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ下外径.ToString("0.####") & vbCr & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                ' Each arc sends the "C" option, the section centre, and two points on the same
                ' end of the flat sides. The start and end order alternates between the upper and
                ' lower sections.
                strＭＳＧ = "_ARC" & vbCr & "C" & vbCr & sngＸ線.ToString("0.####") & "," & sngＹ上線.ToString("0.####") & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ上外径.ToString("0.####") & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ上内径.ToString("0.####") & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_ARC" & vbCr & "C" & vbCr & sngＸ線.ToString("0.####") & "," & sngＹ下線.ToString("0.####") & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ下内径.ToString("0.####") & vbCr & sngＸ小.ToString("0.####") & "," & sngＹ下外径.ToString("0.####") & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_ARC" & vbCr & "C" & vbCr & sngＸ線.ToString("0.####") & "," & sngＹ上線.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ上内径.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ上外径.ToString("0.####") & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_ARC" & vbCr & "C" & vbCr & sngＸ線.ToString("0.####") & "," & sngＹ下線.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ下外径.ToString("0.####") & vbCr & sngＸ大.ToString("0.####") & "," & sngＹ下内径.ToString("0.####") & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

            Else
                ' For the other fits, each section is a circle given by its centre and the radius
                ' 径.
                strＭＳＧ = "_CIRCLE " & sngＸ線.ToString("0.####") & "," & sngＹ上線.ToString("0.####") & vbCr & sng径.ToString("0.####") & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

                strＭＳＧ = "_CIRCLE " & sngＸ線.ToString("0.####") & "," & sngＹ下線.ToString("0.####") & vbCr & sng径.ToString("0.####") & vbCr
                'ＭＳＧ送信
                Call MSG送信(CInt(lngＭＳＧ), strＭＳＧ)

            End If

        End If

    End Sub

    '********************************************************************************
    '*	Module Name			:btn基準点_Click
    '*	Function			:btn基準点_Click
    '*
    '*
    '********************************************************************************
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        ' The form stays disabled while 基準点指定 runs, so no other control can be used until it
        ' returns.
        Me.Enabled = False

        Call 基準点指定(Me, 作図.namBP1)

        Me.Enabled = True

    End Sub


End Class
