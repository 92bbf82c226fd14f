' Edits one TM_一括寸法 row as a form of dimension, leader, chamfer, finish and balloon settings.
' Loading reads the row picked by gstu選択データ.byt一括寸法番号 into Single fields, then shows them as
' formatted text and list positions; the reset button loads the row with 番号 0 instead. Typed text
' reaches its field only through テキスト更新, which runs from Validating or the Enter key and clamps
' and reformats numbers. The back button writes the fields and list positions to the selected row,
' runs the follow-up calls, opens frm一括寸法 and closes this form. The flags mblnイベント停止 and mbln編集中
' keep the load from triggering state changes and limit re-parsing to boxes whose text actually
' changed.
Imports System.Data.OleDb

''' <summary>
''' Holds the working values for one row plus three flags; all data access goes through Connection,
''' whose connection string is set in frmLoad before the first query.
''' </summary>
Public Class frm一括寸法入力
    '
    ' 一括寸法入力処理
    '
    '============================================================================================================

    ' 宣言
    Dim Connection As New OleDbConnection               ' コネクション

    ''' <summary>
    ''' True while データ読込 fills the controls, so 変更 ignores the SelectedIndexChanged raised by
    ''' setting the arrow list; starting True also covers anything raised before the first load
    ''' completes.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged and cleared at the end of テキスト更新; テキスト更新 returns at once while it is
    ''' False, so leaving or pressing Enter in an unchanged box doesn't rewrite its text.
    ''' </summary>
    Dim mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box last clicked into; MouseDown selects all only when the click lands in a
    ''' different box, and Leave clears it so returning to a box selects all again. It starts as
    ''' txt名称's name, so clicks there don't select all until that box has been left once.
    ''' </summary>
    Dim mstrTarget As String

    ' データ
    Private msng寸法_文字サイズ As Single
    ''' <summary>
    ''' Working values, one per numeric text box, filled by データ読込, replaced by テキスト更新 after clamping
    ''' and written by データ書込; データ書込 reads these, not the boxes, so an entry is saved only once
    ''' テキスト更新 has run for it.
    ''' </summary>
    Private msng寸法_文字サイズ尺度 As Single
    Private msng寸法_文字オフセット As Single
    Private msng寸法_矢印サイズ As Single
    Private msng寸法_寸法線延長長さ As Single
    Private msng寸法_起点オフセット As Single
    Private msng寸法_延長線長さ As Single

    Private msng引出線_文字サイズ As Single
    Private msng引出線_文字サイズ尺度 As Single
    Private msng引出線_文字オフセット As Single
    Private msng引出線_矢印サイズ As Single

    Private msng面取り寸法_文字サイズ As Single
    Private msng面取り寸法_文字オフセット As Single
    Private msng面取り寸法_矢印サイズ As Single

    Private msng仕上_文字サイズ As Single
    Private msng仕上_文字オフセット As Single
    Private msng仕上_記号サイズ As Single

    Private msngバルーン_バルーン半径 As Single
    Private msngバルーン_文字サイズ As Single
    Private msngバルーン_矢印サイズ As Single

    '============================================================================================================
    '   処理名  状態変更
    '   機  能  コントロールの状態を変更する
    '   備  考  
    '============================================================================================================
    Private Sub 状態変更()
        ' Only the dimension arrow list drives a dependent control: positions 7, 14, 15, 18 and 19
        ' enable the extension length box and its label, any other position (including -1 with
        ' nothing selected) disables them. タブ管理 checks CanFocus on that box, so a disabled box is
        ' skipped when Enter moves on.
        Select Case cbo寸法_矢印種類.SelectedIndex()
            Case 7, 14, 15, 18, 19
                lbl寸法_寸法線延長長さ.Enabled = True
                txt寸法_寸法線延長長さ.Enabled = True
            Case Else
                lbl寸法_寸法線延長長さ.Enabled = False
                txt寸法_寸法線延長長さ.Enabled = False
        End Select

    End Sub

    '============================================================================================================
    '   処理名  初期化処理
    '   機  能  
    '   備  考  
    '============================================================================================================
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' F1 on the form opens the compiled help file beside the executable at the topic keyed by
        ' the given id.
        Dim hlpProvider As New HelpProvider
        Dim i As Byte

        hlpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlpProvider.SetHelpKeyword(Me, "207020")

        ' All four arrow lists get the same twenty names from gstr矢印名 indices 0 to 19, so a stored
        ' arrow type is a list position 0 to 19 in each; the balloon shape list holds three
        ' entries, stored as positions 0 to 2 (三角 is 1).
        For i = 0 To 19
            cbo寸法_矢印種類.Items.Add(gstr矢印名(i))
            cbo引出線_矢印種類.Items.Add(gstr矢印名(i))
            cbo面取り寸法_矢印種類.Items.Add(gstr矢印名(i))
            cboバルーン_矢印種類.Items.Add(gstr矢印名(i))
        Next
        With cboバルーン_バルーン形状.Items
            .Add("丸")
            .Add("三角")
            .Add("四角")
        End With

        ' Set before データ読込, the first code that queries through Connection.
        Connection.ConnectionString = gstr接続文字列        ' コネクション設定

        mstrTarget = txt名称.Name
        ' Loading assigns text and list positions, which raise TextChanged and
        ' SelectedIndexChanged; that is why 状態変更 is called explicitly afterwards and mbln編集中 is
        ' cleared at the end.
        Call データ読込(False)

        ' 状態により使用不可とするコントロールを設定する
        Call 状態変更()

        ' The load set mbln編集中 through TextChanged; clearing it means Validating reformats nothing
        ' until the user types.
        mbln編集中 = False
        Cursor = Cursors.Default
    End Sub

    '============================================================================================================
    '   処理名  データ読込処理
    '   機  能  寸法データの読込と処理を行う
    '   備  考  
    '           
    '============================================================================================================
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim rcdAdp As New OleDbDataAdapter    ' アダプタ
        Dim mtbl As New DataSet              ' テーブル
        Dim drv As DataRowView               ' ビューを行
        Dim VIEW As New DataView             ' ビューオブジェクト
        Dim strSQL As String                 ' SQL文(select)

        ' Raised before any control is touched so SelectedIndexChanged from the arrow list during
        ' the load doesn't call 状態変更 on half-loaded data.
        mblnイベント停止 = True

        Try
            ' With bln初期化 the row with 番号 0 supplies the values; only the form and fields change,
            ' and the selected row is still the save target. Example: after a reset, the back
            ' button writes row 0's values into the row numbered gstu選択データ.byt一括寸法番号.
            If (bln初期化 = True) Then
                ' 実際には存在しないデータを読込み、初期値を設定する
                strSQL = "SELECT * FROM TM_一括寸法 WHERE 番号 = " & "0"
            Else
                strSQL = "SELECT * FROM TM_一括寸法 WHERE 番号 = " & gstu選択データ.byt一括寸法番号
            End If

            ' アダプタの作成
            rcdAdp = New OleDbDataAdapter(strSQL, Connection)
            ' Fill opens and closes Connection itself when it is closed.
            rcdAdp.Fill(mtbl, "TM_一括寸法")    ' データセット作成
            VIEW.Table = mtbl.Tables("TM_一括寸法")
            ' Only the first returned row is used; if the query returns none, Item(0) throws and
            ' the Catch ends the application.
            drv = VIEW.Item(0)

            ' 処理
            msng寸法_文字サイズ = drv.Item("寸法_文字サイズ")
            ' Each column comes back as Object and is converted to Single on assignment; a DBNull
            ' in any numeric column throws into the Catch.
            msng寸法_文字サイズ尺度 = drv.Item("寸法_文字サイズ尺度")
            msng寸法_文字オフセット = drv.Item("寸法_文字オフセット")
            msng寸法_矢印サイズ = drv.Item("寸法_矢印サイズ")
            msng寸法_寸法線延長長さ = drv.Item("寸法_寸法線延長長さ")
            msng寸法_起点オフセット = drv.Item("寸法_起点オフセット")
            msng寸法_延長線長さ = drv.Item("寸法_延長線長さ")

            msng引出線_文字サイズ = drv.Item("引出線_文字サイズ")
            msng引出線_文字サイズ尺度 = drv.Item("引出線_文字サイズ尺度")
            msng引出線_文字オフセット = drv.Item("引出線_文字オフセット")
            msng引出線_矢印サイズ = drv.Item("引出線_矢印サイズ")

            msng面取り寸法_文字サイズ = drv.Item("面取り寸法_文字サイズ")
            msng面取り寸法_文字オフセット = drv.Item("面取り寸法_文字オフセット")
            msng面取り寸法_矢印サイズ = drv.Item("面取り寸法_矢印サイズ")

            msng仕上_文字サイズ = drv.Item("仕上_文字サイズ")
            msng仕上_文字オフセット = drv.Item("仕上_文字オフセット")
            msng仕上_記号サイズ = drv.Item("仕上_記号サイズ")

            msngバルーン_バルーン半径 = drv.Item("バルーン_バルーン半径")
            msngバルーン_文字サイズ = drv.Item("バルーン_文字サイズ")
            msngバルーン_矢印サイズ = drv.Item("バルーン_矢印サイズ")

            ' The name is the only column read with a null check; null shows as an empty box,
            ' matching データ書込, which stores an empty box as DBNull.
            txt名称.Text = IIf(IsDBNull(drv.Item("名称")), "", drv.Item("名称"))

            ' The format keeps up to four decimals and drops trailing zeros, e.g. 2.5 shows as
            ' 2.5, 3 as 3 and 1.23456 as 1.2346.
            txt寸法_文字サイズ.Text = msng寸法_文字サイズ.ToString("0.####")
            txt寸法_文字サイズ尺度.Text = msng寸法_文字サイズ尺度.ToString("0.####")
            txt寸法_文字オフセット.Text = msng寸法_文字オフセット.ToString("0.####")
            ' List positions are stored directly as column values; a value outside the list's
            ' range throws. Setting it raises 変更, which returns at once because mblnイベント停止 is
            ' still True.
            cbo寸法_矢印種類.SelectedIndex = drv.Item("寸法_矢印種類")
            txt寸法_矢印サイズ.Text = msng寸法_矢印サイズ.ToString("0.####")
            txt寸法_寸法線延長長さ.Text = msng寸法_寸法線延長長さ.ToString("0.####")
            txt寸法_起点オフセット.Text = msng寸法_起点オフセット.ToString("0.####")
            txt寸法_延長線長さ.Text = msng寸法_延長線長さ.ToString("0.####")

            txt引出線_文字サイズ.Text = msng引出線_文字サイズ.ToString("0.####")
            txt引出線_文字サイズ尺度.Text = msng引出線_文字サイズ尺度.ToString("0.####")
            txt引出線_文字オフセット.Text = msng引出線_文字オフセット.ToString("0.####")
            cbo引出線_矢印種類.SelectedIndex = drv.Item("引出線_矢印種類")
            txt引出線_矢印サイズ.Text = msng引出線_矢印サイズ.ToString("0.####")

            txt面取り寸法_文字サイズ.Text = msng面取り寸法_文字サイズ.ToString("0.####")
            txt面取り寸法_文字オフセット.Text = msng面取り寸法_文字オフセット.ToString("0.####")
            cbo面取り寸法_矢印種類.SelectedIndex = drv.Item("面取り寸法_矢印種類")
            txt面取り寸法_矢印サイズ.Text = msng面取り寸法_矢印サイズ.ToString("0.####")

            txt仕上_文字サイズ.Text = msng仕上_文字サイズ.ToString("0.####")
            txt仕上_文字オフセット.Text = msng仕上_文字オフセット.ToString("0.####")
            txt仕上_記号サイズ.Text = msng仕上_記号サイズ.ToString("0.####")

            cboバルーン_バルーン形状.SelectedIndex = drv.Item("バルーン_バルーン形状")
            txtバルーン_バルーン半径.Text = msngバルーン_バルーン半径.ToString("0.####")
            txtバルーン_文字サイズ.Text = msngバルーン_文字サイズ.ToString("0.####")
            cboバルーン_矢印種類.SelectedIndex = (drv.Item("バルーン_矢印種類"))
            txtバルーン_矢印サイズ.Text = msngバルーン_矢印サイズ.ToString("0.####")

        Catch expErr As Exception
            ' Any failure shows the message, then End stops the whole application, not just this
            ' form.
            Result = MsgBox(expErr.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        ' Reached only when every assignment succeeded; from here user changes to the arrow list
        ' call 状態変更 again.
        mblnイベント停止 = False

    End Sub

    '============================================================================================================
    '   処理名  データ書込処理
    '   機  能  寸法データの書込と処理を行う
    '   備  考  
    '
    '============================================================================================================
    Private Sub データ書込()
        Dim rcdAdp As New OleDbDataAdapter        ' アダプタ
        Dim mtbl As New DataSet              ' テーブル
        Dim drv As DataRowView               ' ビューを行
        Dim VIEW As New DataView             ' ビューオブジェクト
        Dim cmbSet As New OleDbCommandBuilder   ' コマンドビルダー

        Try
            ' アダプタの作成
            rcdAdp = New OleDbDataAdapter("SELECT * FROM TM_一括寸法 WHERE 番号 = " & gstu選択データ.byt一括寸法番号, Connection)
            rcdAdp.Fill(mtbl, "TM_一括寸法")
            VIEW.Table = mtbl.Tables("TM_一括寸法")
            drv = VIEW.Item(0)

            ' An empty name box is stored as DBNull, so a blank name round-trips to null and back
            ' to an empty box.
            drv.Item("名称") = IIf(txt名称.Text = "", DBNull.Value, txt名称.Text)

            ' Numeric columns take the working fields, not the box text; a value typed but never
            ' passed through テキスト更新 is not saved.
            drv.Item("寸法_文字サイズ") = msng寸法_文字サイズ
            drv.Item("寸法_文字サイズ尺度") = msng寸法_文字サイズ尺度
            drv.Item("寸法_文字オフセット") = msng寸法_文字オフセット
            ' Arrow and shape columns take list positions, e.g. the third balloon shape 四角 is
            ' saved as 2.
            drv.Item("寸法_矢印種類") = cbo寸法_矢印種類.SelectedIndex
            drv.Item("寸法_矢印サイズ") = msng寸法_矢印サイズ
            drv.Item("寸法_寸法線延長長さ") = msng寸法_寸法線延長長さ
            drv.Item("寸法_起点オフセット") = msng寸法_起点オフセット
            drv.Item("寸法_延長線長さ") = msng寸法_延長線長さ

            drv.Item("引出線_文字サイズ") = msng引出線_文字サイズ
            drv.Item("引出線_文字サイズ尺度") = msng引出線_文字サイズ尺度
            drv.Item("引出線_文字オフセット") = msng引出線_文字オフセット
            drv.Item("引出線_矢印種類") = cbo引出線_矢印種類.SelectedIndex
            drv.Item("引出線_矢印サイズ") = msng引出線_矢印サイズ

            drv.Item("面取り寸法_文字サイズ") = msng面取り寸法_文字サイズ
            drv.Item("面取り寸法_文字オフセット") = msng面取り寸法_文字オフセット
            drv.Item("面取り寸法_矢印種類") = cbo面取り寸法_矢印種類.SelectedIndex
            drv.Item("面取り寸法_矢印サイズ") = msng面取り寸法_矢印サイズ

            drv.Item("仕上_文字サイズ") = msng仕上_文字サイズ
            drv.Item("仕上_文字オフセット") = msng仕上_文字オフセット
            drv.Item("仕上_記号サイズ") = msng仕上_記号サイズ

            drv.Item("バルーン_バルーン形状") = cboバルーン_バルーン形状.SelectedIndex
            drv.Item("バルーン_バルーン半径") = msngバルーン_バルーン半径
            drv.Item("バルーン_文字サイズ") = msngバルーン_文字サイズ
            drv.Item("バルーン_矢印種類") = cboバルーン_矢印種類.SelectedIndex
            drv.Item("バルーン_矢印サイズ") = msngバルーン_矢印サイズ

            ' データセット更新
            drv.EndEdit()                       ' データセットの編集終了
            ' EndEdit has committed the edits to the DataSet; the builder attached to the adapter
            ' then generates the UPDATE from the SELECT, and Update sends the modified row through
            ' Connection.
            cmbSet.DataAdapter = rcdAdp         ' コマンドビルダー設定
            rcdAdp.Update(mtbl, "TM_一括寸法")

        Catch expErr As Exception
            ' As in データ読込, a failed write shows the message and ends the application, so nothing
            ' after the save runs.
            Result = MsgBox(expErr.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '============================================================================================================
    '   処理名  KeyPress処理（コントロール）
    '   機  能  コントロールに設定されたKeyPress時の処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                    Handles txt寸法_起点オフセット.KeyPress, txt寸法_文字サイズ尺度.KeyPress, _
                                                txt寸法_文字サイズ.KeyPress, txt寸法_延長線長さ.KeyPress, txt寸法_寸法線延長長さ.KeyPress, _
                                                txt寸法_文字オフセット.KeyPress, txt寸法_矢印サイズ.KeyPress, txt引出線_文字サイズ尺度.KeyPress, _
                                                txt引出線_文字サイズ.KeyPress, txt引出線_文字オフセット.KeyPress, _
                                                txt引出線_矢印サイズ.KeyPress, txt面取り寸法_文字サイズ.KeyPress, txt面取り寸法_文字オフセット.KeyPress, _
                                                txt面取り寸法_矢印サイズ.KeyPress, txt仕上_文字サイズ.KeyPress, txt仕上_文字オフセット.KeyPress, _
                                                txt仕上_記号サイズ.KeyPress, txtバルーン_バルーン半径.KeyPress, txtバルーン_文字サイズ.KeyPress, _
                                                txtバルーン_矢印サイズ.KeyPress, txt名称.KeyPress, cbo寸法_矢印種類.KeyPress, _
                                                cbo引出線_矢印種類.KeyPress, cbo面取り寸法_矢印種類.KeyPress, cboバルーン_矢印種類.KeyPress, _
                                                cboバルーン_バルーン形状.KeyPress

        Dim intKeyAsc As Short                              ' KeyAsc値格納変数
        Dim txtBox As TextBox

        intKeyAsc = Asc(e.KeyChar)                          ' キーコード取得

        ' Asc gives 13 for Enter, the same value as Keys.Enter, so only Enter is handled; every
        ' other key passes through unchanged.
        If intKeyAsc = Keys.Enter Then                     ' エンターキーの時

            ' Text boxes commit first through テキスト更新. If the whole text isn't highlighted, Enter
            ' highlights it; if it already is, Enter moves on through タブ管理. An empty box counts as
            ' fully highlighted (length 0 equals 0), so Enter there moves straight on.
            If TypeOf sender Is TextBox Then
                txtBox = sender

                Call テキスト更新(sender)

                If txtBox.SelectionLength <> Len(txtBox.Text) Then
                    txtBox.SelectionStart = 0
                    txtBox.SelectionLength = Len(txtBox.Text)
                Else
                    Call タブ管理(sender)
                End If

            Else
                ' Lists have no commit step; Enter just moves to the next control in タブ管理's order.
                Call タブ管理(sender)
            End If

            ' Marking the key handled keeps the Enter character from reaching the control itself.
            e.Handled = True

        End If

    End Sub


    '============================================================================================================
    '   処理名  Enter処理（テキスト）
    '   機  能  テキストコントロールに設定されたEnter(Got Focus)時の処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles txt寸法_起点オフセット.Enter, txt寸法_文字サイズ尺度.Enter, _
                                                txt寸法_文字サイズ.Enter, txt寸法_延長線長さ.Enter, txt寸法_寸法線延長長さ.Enter, _
                                                txt寸法_文字オフセット.Enter, txt寸法_矢印サイズ.Enter, txt引出線_文字サイズ尺度.Enter, _
                                                txt引出線_文字サイズ.Enter, txt引出線_文字オフセット.Enter, _
                                                txt引出線_矢印サイズ.Enter, txt面取り寸法_文字サイズ.Enter, txt面取り寸法_文字オフセット.Enter, _
                                                txt面取り寸法_矢印サイズ.Enter, txt仕上_文字サイズ.Enter, txt仕上_文字オフセット.Enter, _
                                                txt仕上_記号サイズ.Enter, txtバルーン_バルーン半径.Enter, txtバルーン_文字サイズ.Enter, _
                                                txtバルーン_矢印サイズ.Enter, txt名称.Enter
        Dim txt As TextBox

        ' Entering a box highlights its whole text so typing replaces it.
        txt = sender
        txt.SelectAll()
    End Sub

    '============================================================================================================
    '   処理名  MouseDown処理（テキスト）
    '   機  能  テキストコントロールに設定されたクリック時の処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                    Handles txt寸法_起点オフセット.MouseDown, txt寸法_文字サイズ尺度.MouseDown, txt寸法_文字サイズ.MouseDown, _
                                                txt寸法_延長線長さ.MouseDown, txt寸法_寸法線延長長さ.MouseDown, txt寸法_文字オフセット.MouseDown, _
                                                txt寸法_矢印サイズ.MouseDown, txt引出線_文字サイズ尺度.MouseDown, txt引出線_文字サイズ.MouseDown, _
                                                txt引出線_文字オフセット.MouseDown, txt引出線_矢印サイズ.MouseDown, txt面取り寸法_文字サイズ.MouseDown, txt面取り寸法_文字オフセット.MouseDown, _
                                                txt面取り寸法_矢印サイズ.MouseDown, txt仕上_文字サイズ.MouseDown, txt仕上_文字オフセット.MouseDown, _
                                                txt仕上_記号サイズ.MouseDown, txtバルーン_バルーン半径.MouseDown, txtバルーン_文字サイズ.MouseDown, _
                                                txtバルーン_矢印サイズ.MouseDown, txt名称.MouseDown
        Dim txt As TextBox

        txt = sender
        ' A click places the caret after Enter has selected everything, so the first click into a
        ' box re-selects all; later clicks in the same box position the caret normally because
        ' mstrTarget already matches.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If

    End Sub

    '============================================================================================================
    '   処理名  Leave処理（テキスト）
    '   機  能  テキストコントロールに設定されたフォーカス消失時の処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles txt寸法_起点オフセット.Leave, txt寸法_文字サイズ尺度.Leave, txt寸法_文字サイズ.Leave, _
                                                txt寸法_延長線長さ.Leave, txt寸法_寸法線延長長さ.Leave, txt寸法_文字オフセット.Leave, _
                                                txt寸法_矢印サイズ.Leave, txt引出線_文字サイズ尺度.Leave, txt引出線_文字サイズ.Leave, _
                                                txt引出線_文字オフセット.Leave, txt引出線_矢印サイズ.Leave, txt面取り寸法_文字サイズ.Leave, txt面取り寸法_文字オフセット.Leave, _
                                                txt面取り寸法_矢印サイズ.Leave, txt仕上_文字サイズ.Leave, txt仕上_文字オフセット.Leave, _
                                                txt仕上_記号サイズ.Leave, txtバルーン_バルーン半径.Leave, txtバルーン_文字サイズ.Leave, _
                                                txtバルーン_矢印サイズ.Leave, txt名称.Leave
        Dim txt As TextBox

        txt = sender
        ' Clears only when leaving the tracked box, so the next click back into it counts as a
        ' first click again.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub

    '============================================================================================================
    '   処理名  文字変更処理（テキスト）
    '   機  能  テキストコントロールに設定された文字列が変化した時の処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles txt寸法_起点オフセット.TextChanged, txt寸法_文字サイズ尺度.TextChanged, txt寸法_文字サイズ.TextChanged, _
                                                txt寸法_延長線長さ.TextChanged, txt寸法_寸法線延長長さ.TextChanged, txt寸法_文字オフセット.TextChanged, _
                                                txt寸法_矢印サイズ.TextChanged, txt引出線_文字サイズ尺度.TextChanged, txt引出線_文字サイズ.TextChanged, _
                                                txt引出線_文字オフセット.TextChanged, txt引出線_矢印サイズ.TextChanged, txt面取り寸法_文字サイズ.TextChanged, txt面取り寸法_文字オフセット.TextChanged, _
                                                txt面取り寸法_矢印サイズ.TextChanged, txt仕上_文字サイズ.TextChanged, txt仕上_文字オフセット.TextChanged, _
                                                txt仕上_記号サイズ.TextChanged, txtバルーン_バルーン半径.TextChanged, txtバルーン_文字サイズ.TextChanged, _
                                                txtバルーン_矢印サイズ.TextChanged, txt名称.TextChanged

        ' Any change, including the code's own text assignments, arms テキスト更新 for the next
        ' Validating or Enter.
        mbln編集中 = True
    End Sub

    '============================================================================================================
    '   処理名  Validating処理（テキスト）
    '   機  能  テキストコントロールに設定されたフォーカス消失時の処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                    Handles txt寸法_起点オフセット.Validating, txt寸法_文字サイズ尺度.Validating, txt寸法_文字サイズ.Validating, _
                                                txt寸法_延長線長さ.Validating, txt寸法_寸法線延長長さ.Validating, txt寸法_文字オフセット.Validating, _
                                                txt寸法_矢印サイズ.Validating, txt引出線_文字サイズ尺度.Validating, txt引出線_文字サイズ.Validating, _
                                                txt引出線_文字オフセット.Validating, txt引出線_矢印サイズ.Validating, txt面取り寸法_文字サイズ.Validating, txt面取り寸法_文字オフセット.Validating, _
                                                txt面取り寸法_矢印サイズ.Validating, txt仕上_文字サイズ.Validating, txt仕上_文字オフセット.Validating, _
                                                txt仕上_記号サイズ.Validating, txtバルーン_バルーン半径.Validating, txtバルーン_文字サイズ.Validating, _
                                                txtバルーン_矢印サイズ.Validating, txt名称.Validating

        ' Validating runs as focus leaves the box, committing the typed value before another
        ' control gets focus; this handler never sets e.Cancel, so focus always moves on.
        Call テキスト更新(sender)
    End Sub

    '============================================================================================================
    '   処理名  txtテキスト更新
    '   機  能  
    '   備  考  
    '============================================================================================================
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng値 As Single
        Dim txt As TextBox

        ' Nothing to commit unless some text changed since the last commit; the flag is shared by
        ' all boxes, and because a box is validated as it is left, a pending change normally
        ' belongs to the box in sender.
        If mbln編集中 = False Then
            Exit Sub
        End If

        txt = sender

        ' Fields are picked by control name, so renaming a box in the designer needs the same name
        ' changed in these Case lists; a box matching no Case only has the flag cleared.
        Select Case txt.Name
            ' 文字列データ入力コントロール
            Case "txt名称"
                ' Names are cut to their first 10 characters, e.g. a 12-character entry keeps only
                ' the first 10.
                txt.Text = Microsoft.VisualBasic.Left(txt.Text, 10)
            ' Sizes, scales and the balloon radius are kept within 0.001 to 99.999, so zero or
            ' negative values are never stored for them.
            Case "txt寸法_文字サイズ", "txt寸法_文字サイズ尺度", "txt寸法_矢印サイズ", "txt引出線_文字サイズ", "txt引出線_文字サイズ尺度", _
                 "txt引出線_矢印サイズ", "txt面取り寸法_文字サイズ", "txt面取り寸法_矢印サイズ", "txt仕上_文字サイズ", "txt仕上_記号サイズ", _
                 "txtバルーン_バルーン半径", "txtバルーン_文字サイズ", "txtバルーン_矢印サイズ"

                ' The current field value is the fallback: non-numeric text leaves it unchanged
                ' and it is written back into the box, e.g. typing abc over 2.5 restores 2.5.
                Select Case txt.Name
                    Case "txt寸法_文字サイズ"
                        sng値 = msng寸法_文字サイズ
                    Case "txt寸法_文字サイズ尺度"
                        sng値 = msng寸法_文字サイズ尺度
                    Case "txt寸法_矢印サイズ"
                        sng値 = msng寸法_矢印サイズ
                    Case "txt引出線_文字サイズ"
                        sng値 = msng引出線_文字サイズ
                    Case "txt引出線_文字サイズ尺度"
                        sng値 = msng引出線_文字サイズ尺度
                    Case "txt引出線_矢印サイズ"
                        sng値 = msng引出線_矢印サイズ
                    Case "txt面取り寸法_文字サイズ"
                        sng値 = msng面取り寸法_文字サイズ
                    Case "txt面取り寸法_矢印サイズ"
                        sng値 = msng面取り寸法_矢印サイズ
                    Case "txt仕上_文字サイズ"
                        sng値 = msng仕上_文字サイズ
                    Case "txt仕上_記号サイズ"
                        sng値 = msng仕上_記号サイズ
                    Case "txtバルーン_バルーン半径"
                        sng値 = msngバルーン_バルーン半径
                    Case "txtバルーン_文字サイズ"
                        sng値 = msngバルーン_文字サイズ
                    Case "txtバルーン_矢印サイズ"
                        sng値 = msngバルーン_矢印サイズ
                End Select

                ' Worked cases: 150 becomes 99.999, 0 or -1 becomes 0.001, and 3.14159 is stored
                ' as a Single and shown as 3.1416 through the format.
                If IsNumeric(txt.Text) = True Then
                    If CDbl(txt.Text) > CSng(99.999) Then
                        sng値 = 99.999
                    ElseIf CDbl(txt.Text) < CSng(0.001) Then
                        sng値 = 0.001
                    Else
                        sng値 = txt.Text
                    End If
                End If
                ' Writing the text raises TextChanged and sets mbln編集中 again; the reset at the end
                ' of the method must stay after this assignment, or every later Validating would
                ' reprocess the box.
                txt.Text = sng値.ToString("0.####")

                Select Case txt.Name
                    Case "txt寸法_文字サイズ"
                        msng寸法_文字サイズ = sng値
                    Case "txt寸法_文字サイズ尺度"
                        msng寸法_文字サイズ尺度 = sng値
                    Case "txt寸法_矢印サイズ"
                        msng寸法_矢印サイズ = sng値
                    Case "txt引出線_文字サイズ"
                        msng引出線_文字サイズ = sng値
                    Case "txt引出線_文字サイズ尺度"
                        msng引出線_文字サイズ尺度 = sng値
                    Case "txt引出線_矢印サイズ"
                        msng引出線_矢印サイズ = sng値
                    Case "txt面取り寸法_文字サイズ"
                        msng面取り寸法_文字サイズ = sng値
                    Case "txt面取り寸法_矢印サイズ"
                        msng面取り寸法_矢印サイズ = sng値
                    Case "txt仕上_文字サイズ"
                        msng仕上_文字サイズ = sng値
                    Case "txt仕上_記号サイズ"
                        msng仕上_記号サイズ = sng値
                    Case "txtバルーン_バルーン半径"
                        msngバルーン_バルーン半径 = sng値
                    Case "txtバルーン_文字サイズ"
                        msngバルーン_文字サイズ = sng値
                    Case "txtバルーン_矢印サイズ"
                        msngバルーン_矢印サイズ = sng値
                End Select

            ' Offsets and lengths may be zero: they are kept within 0 to 99.999, e.g. -2 becomes 0
            ' and 100 becomes 99.999; non-numeric text falls back to the stored value as above.
            Case "txt寸法_文字オフセット", "txt寸法_寸法線延長長さ", "txt寸法_起点オフセット", "txt寸法_延長線長さ", _
                 "txt引出線_文字オフセット", "txt面取り寸法_文字オフセット", "txt仕上_文字オフセット"

                Select Case txt.Name
                    Case "txt寸法_文字オフセット"
                        sng値 = msng寸法_文字オフセット
                    Case "txt寸法_寸法線延長長さ"
                        sng値 = msng寸法_寸法線延長長さ
                    Case "txt寸法_起点オフセット"
                        sng値 = msng寸法_起点オフセット
                    Case "txt寸法_延長線長さ"
                        sng値 = msng寸法_延長線長さ
                    Case "txt引出線_文字オフセット"
                        sng値 = msng引出線_文字オフセット
                    Case "txt面取り寸法_文字オフセット"
                        sng値 = msng面取り寸法_文字オフセット
                    Case "txt仕上_文字オフセット"
                        sng値 = msng仕上_文字オフセット
                End Select

                If IsNumeric(txt.Text) = True Then
                    If CDbl(txt.Text) > CSng(99.999) Then
                        sng値 = 99.999
                    ElseIf CDbl(txt.Text) < CDbl(0) Then
                        sng値 = 0
                    Else
                        sng値 = txt.Text
                    End If
                End If
                txt.Text = sng値.ToString("0.####")

                Select Case txt.Name
                    Case "txt寸法_文字オフセット"
                        msng寸法_文字オフセット = sng値
                    Case "txt寸法_寸法線延長長さ"
                        msng寸法_寸法線延長長さ = sng値
                    Case "txt寸法_起点オフセット"
                        msng寸法_起点オフセット = sng値
                    Case "txt寸法_延長線長さ"
                        msng寸法_延長線長さ = sng値
                    Case "txt引出線_文字オフセット"
                        msng引出線_文字オフセット = sng値
                    Case "txt面取り寸法_文字オフセット"
                        msng面取り寸法_文字オフセット = sng値
                    Case "txt仕上_文字オフセット"
                        msng仕上_文字オフセット = sng値
                End Select

        End Select

        ' Cleared for every box, including the name box and unmatched names, so the next commit
        ' waits for another change.
        mbln編集中 = False

    End Sub

    '============================================================================================================
    '   処理名  タブ管理
    '   機  能  
    '   備  考  
    '============================================================================================================
    Private Sub タブ管理(ByVal sender As Object)

        ' Follows a fixed field order that ends back at txt名称 and does not depend on the
        ' designer's TabIndex values; a sender not listed here leaves focus where it is.
        If sender Is txt名称 Then
            txt寸法_文字サイズ.Focus()
        ElseIf sender Is txt寸法_文字サイズ Then
            txt寸法_文字サイズ尺度.Focus()
        ElseIf sender Is txt寸法_文字サイズ尺度 Then
            txt寸法_文字オフセット.Focus()
        ElseIf sender Is txt寸法_文字オフセット Then
            cbo寸法_矢印種類.Focus()
        ElseIf sender Is cbo寸法_矢印種類 Then
            txt寸法_矢印サイズ.Focus()
        ElseIf sender Is txt寸法_矢印サイズ Then
            ' The extension length box is skipped when 状態変更 has disabled it, since a disabled
            ' control cannot take focus.
            If txt寸法_寸法線延長長さ.CanFocus = True Then
                txt寸法_寸法線延長長さ.Focus()
            Else
                txt寸法_起点オフセット.Focus()
            End If
        ElseIf sender Is txt寸法_寸法線延長長さ Then
            txt寸法_起点オフセット.Focus()
        ElseIf sender Is txt寸法_起点オフセット Then
            txt寸法_延長線長さ.Focus()
        ElseIf sender Is txt寸法_延長線長さ Then
            txt引出線_文字サイズ.Focus()
        ElseIf sender Is txt引出線_文字サイズ Then
            txt引出線_文字サイズ尺度.Focus()
        ElseIf sender Is txt引出線_文字サイズ尺度 Then
            txt引出線_文字オフセット.Focus()
        ElseIf sender Is txt引出線_文字オフセット Then
            cbo引出線_矢印種類.Focus()
        ElseIf sender Is cbo引出線_矢印種類 Then
            txt引出線_矢印サイズ.Focus()
        ElseIf sender Is txt引出線_矢印サイズ Then
            txt面取り寸法_文字サイズ.Focus()
        ElseIf sender Is txt面取り寸法_文字サイズ Then
            txt面取り寸法_文字オフセット.Focus()
        ElseIf sender Is txt面取り寸法_文字オフセット Then
            cbo面取り寸法_矢印種類.Focus()
        ElseIf sender Is cbo面取り寸法_矢印種類 Then
            txt面取り寸法_矢印サイズ.Focus()
        ElseIf sender Is txt面取り寸法_矢印サイズ Then
            txt仕上_文字サイズ.Focus()
        ElseIf sender Is txt仕上_文字サイズ Then
            txt仕上_文字オフセット.Focus()
        ElseIf sender Is txt仕上_文字オフセット Then
            txt仕上_記号サイズ.Focus()
        ElseIf sender Is txt仕上_記号サイズ Then
            cboバルーン_バルーン形状.Focus()
        ElseIf sender Is cboバルーン_バルーン形状 Then
            txtバルーン_バルーン半径.Focus()
        ElseIf sender Is txtバルーン_バルーン半径 Then
            txtバルーン_文字サイズ.Focus()
        ElseIf sender Is txtバルーン_文字サイズ Then
            cboバルーン_矢印種類.Focus()
        ElseIf sender Is cboバルーン_矢印種類 Then
            txtバルーン_矢印サイズ.Focus()
        ElseIf sender Is txtバルーン_矢印サイズ Then
            ' Wraps around from the last balloon box to the name box.
            txt名称.Focus()
        End If

    End Sub

    '============================================================================================================
    '   処理名  データ変更
    '   機  能  コントロールの状態を変更する
    '   備  考  
    '============================================================================================================
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cbo寸法_矢印種類.SelectedIndexChanged

        ' Ignores list changes raised while データ読込 sets SelectedIndex; user changes re-run 状態変更 so
        ' the extension length box follows the chosen arrow.
        If mblnイベント停止 = True Then
            Exit Sub
        End If

        Call 状態変更()
    End Sub


    '============================================================================================================
    '   処理名  初期化処理
    '   機  能  
    '   備  考  
    '============================================================================================================
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Only a Yes answer resets; No leaves the form as it is.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If

        ' Loads row 0's values into the form and fields only; the database changes only when the
        ' back button saves. 状態変更 runs afterwards because 変更 was blocked during the load. Unlike
        ' frmLoad, mbln編集中 stays set from the load's text changes, so the next Validating or Enter
        ' reformats the focused box once.
        Call データ読込(True)
        Call 状態変更()

    End Sub

    '============================================================================================================
    '   処理名  フォーム移動処理
    '   機  能  フォーム移動処理を行う
    '   備  考  
    '============================================================================================================
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles btn戻る.Click

        Dim btn As Button
        Dim frm一括 As frm一括寸法

        ' ボタン取得
        btn = sender

        ' The wait cursor covers the save and the following calls; the form closes at the end.
        Cursor = Cursors.WaitCursor

        ' データ書込
        Call データ書込()

        ' 基準点書込
        Call 基準点書込()

        ' 読込処理
        Call 一括寸法読込()

        ' フォーム表示
        frm一括 = New frm一括寸法
        ' The save runs before 基準点書込 and 一括寸法読込, and the new frm一括寸法 is shown before this form
        ' closes; an error in データ書込 ends the application before the new form appears.
        frm一括.Show()

        ' Closing this form only after showing the new one leaves frm一括寸法 as the open window.
        Me.Close()

    End Sub

End Class
