' Edits the settings for a leader line of two to four points with annotation text, stores them in
' table TM_引出線 and sends them as command strings to a CAD session. Load fills the combo boxes,
' reads the row with 作図番号 = 1 through データ読込 and applies the enable and layout rules in 状態変更; the
' reset button rereads the row with 作図番号 = 0 instead. Numeric text boxes are committed into the
' msng fields by テキスト更新 on Validating or Enter, and データ書込 writes those fields plus the other
' controls back to row 1 before leaving the form or drawing. frmPaint draws a fixed preview whose
' shape follows the point count. btn作図 checks the reference points, pads the upper and lower text
' to the same width, builds strings of formatting codes and sends a leader command, then a
' separate text command when lower text exists.
Imports System.Data.OleDb
Public Class frm引出線
    ''' <summary>
    ''' Each value is a SelectedIndex of cbo使用点数, whose items are added in Load as "2", "3", "4", so
    ''' index 0, 1 and 2 mean two, three and four points. Comparisons such as "&gt; mcon使用点数_2点"
    ''' therefore mean "three or more points".
    ''' </summary>
    Private Const mcon使用点数_2点 As Byte = 0
    Private Const mcon使用点数_3点 As Byte = 1
    Private Const mcon使用点数_4点 As Byte = 2
    ''' <summary>
    ''' SelectedIndex values of the four format combo boxes, filled in Load in the order 上下, 分数, 斜め.
    ''' btn作図 maps them to the stack separators "^", "/" and "#", with any other index falling into
    ''' the "#" branch.
    ''' </summary>
    Private Const mcon形式_上下 As Byte = 0
    Private Const mcon形式_分数 As Byte = 1
    Private Const mcon形式_斜め As Byte = 2
    'foeアクセスする場合の用意
    Private Connection As New OleDbConnection
        ''' <summary>
        ''' While True, the SelectedIndexChanged handler 変更 does nothing. It starts True so events
        ''' raised while Load is still setting things up are ignored, and データ読込 sets it around its
        ''' control updates.
        ''' </summary>
        Private mblnイベント停止 As Boolean = True
        ''' <summary>
        ''' Set by any TextChanged on the edited text boxes and cleared by テキスト更新 after it commits,
        ''' so a box is only re-parsed and rewritten when its text actually changed since the last
        ''' commit.
        ''' </summary>
        Private mbln編集中 As Boolean = False
        ''' <summary>
        ''' Name of the text box that last got a mouse-down selection; テキスト_MouseDown compares
        ''' against it so only the first click into a box selects all, and テキスト_Leave clears it
        ''' again.
        ''' </summary>
        Private mstrTarget As String

        '現在のデータ
        Private msng文字サイズ, msng上下文字サイズ尺度, msng文字オフセット As Single
        Private msng矢印サイズ As Single
    ''' <summary>
    ''' Applies the enable and layout rules after either combo changes or data is loaded. Index 0 of
    ''' cbo一括寸法 is the "指定無し" entry added first in Load; any other index means btn作図 takes size,
    ''' offset and arrow settings from gstu一括寸法, so the individual inputs are disabled.
    ''' </summary>
    Private Sub 状態変更()
        Dim blnEnabled As Boolean

        If cbo一括寸法.SelectedIndex = 0 Then '一括寸法指定なし
            blnEnabled = True
        Else                                  '一括寸法指定あり
            blnEnabled = False
        End If
        lbl文字サイズ.Enabled = blnEnabled
        txt文字サイズ.Enabled = blnEnabled
        lbl上下文字サイズ尺度.Enabled = blnEnabled
        txt上下文字サイズ尺度.Enabled = blnEnabled
        lbl文字オフセット.Enabled = blnEnabled
        txt文字オフセット.Enabled = blnEnabled
        lbl矢印種類.Enabled = blnEnabled
        cbo矢印種類.Enabled = blnEnabled
        lbl矢印サイズ.Enabled = blnEnabled
        txt矢印サイズ.Enabled = blnEnabled

        ' btn基準点3 is shown for three or four points and btn基準点4 only for four, matching the points
        ' btn作図 sends.
        If cbo使用点数.SelectedIndex > mcon使用点数_2点 Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        btn基準点3.Visible = blnEnabled

        If cbo使用点数.SelectedIndex > mcon使用点数_3点 Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        btn基準点4.Visible = blnEnabled

        ' Moves the point buttons onto the preview that frmPaint draws for each point count; with
        ' two points, button 2 sits where button 3 sits in the three-point layout. btn基準点4 is not
        ' moved here; its Top is copied from btn基準点2 once in Load.
        Select Case cbo使用点数.SelectedIndex
            Case mcon使用点数_2点       '2点
                btn基準点2.Left = 272&
                btn基準点2.Top = 168&
            Case mcon使用点数_3点       '3点
                btn基準点2.Left = 228&
                btn基準点2.Top = 48&
                btn基準点3.Left = 272&
                btn基準点3.Top = 168&
            Case Else                   '4点
                btn基準点2.Left = 216&
                btn基準点2.Top = 48&
                btn基準点3.Left = 244&
                btn基準点3.Top = 210&
        End Select
    End Sub
    ''' <summary>
    ''' Saves the settings and reference points, then opens frm寸法関連 and closes this form. The
    ''' numeric values are written from the msng fields, so they must already be committed by テキスト更新
    ''' through Validating or Enter.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor

        'データ書込
        データ書込()
        '基準点書込
        基準点書込()

        ' The next form is shown before Close so the application keeps an open form while this one
        ' goes away.
        Dim frmBuff As New frm寸法関連
        frmBuff.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Order matters here: the combo boxes must hold their items before データ読込 sets SelectedIndex
    ''' values from the database, and 状態変更 must run after the loaded indexes are in place.
    ''' </summary>
    Private Sub frm引出線_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        'ヘルプファイルの設定
        Dim objHelpProvider As New HelpProvider
        objHelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        objHelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)

        'コンボボックスの設定
        objHelpProvider.SetHelpKeyword(Me, "104030")

        '一括寸法
        cbo一括寸法.Items.Add("指定無し")
        ' Index 0 is "指定無し", so combo index i + 1 corresponds to gstu一括寸法(i); btn作図 subtracts 1
        ' when it reads the entry. For example, selecting index 2 uses gstu一括寸法(1).
        For i = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
        Next i
        '使用点数
        With cbo使用点数.Items
            .Add("2")
            .Add("3")
            .Add("4")
        End With
        '矢印種類
        For i = 0 To 19
            ' Exactly 20 arrow names are listed, so a stored 矢印種類 outside 0 to 19 cannot be shown
            ' as a selection.
            cbo矢印種類.Items.Add(gstr矢印名(i))
        Next i
        '上下文字左
        With cbo上文字_左_形式.Items
            .Add("上下")
            .Add("分数")
            .Add("斜め")
        End With
        '上下文字右
        With cbo上文字_右_形式.Items
            .Add("上下")
            .Add("分数")
            .Add("斜め")
        End With
        '下上下文字左
        With cbo下文字_左_形式.Items
            .Add("上下")
            .Add("分数")
            .Add("斜め")
        End With
        '下上下文字右
        With cbo下文字_右_形式.Items
            .Add("上下")
            .Add("分数")
            .Add("斜め")
        End With
        ' Gives btn基準点4 the same Top as btn基準点2 before 状態変更 repositions button 2; the paint code
        ' then draws from btn基準点4's current Left and Top.
        btn基準点4.Top = btn基準点2.Top                    '初期位置を他の基準点と重ねる

        'foeアクセス設定
        Connection.ConnectionString = gstr接続文字列
        ' No text box has been clicked yet, so the first mouse-down into any box selects its whole
        ' text.
        mstrTarget = ""
        'データの読込
        データ読込(False)

        状態変更()
        ' Setting the text boxes in データ読込 raises TextChanged and sets mbln編集中, so it is cleared
        ' here. Otherwise the first Validating would re-parse a value nobody edited.
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' True reads the row with 作図番号 = 0, used by the reset button; False reads row 1, the row データ書込
    ''' always writes. The first row returned fills the msng fields and all controls.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        '初期化trueが初期化、falseが再読込
        'データセット、データアダプター、データビューの宣言
        Dim objDataSet As New DataSet
        Dim objDataAdapter As New OleDbDataAdapter
        Dim objDataView As New DataView

        Dim lng検索文 As Long
        Dim drawBuff As DataRowView     '一時処理データ行

        ' Setting SelectedIndex below would otherwise fire 変更, which repaints and re-runs 状態変更 on
        ' half-loaded values.
        mblnイベント停止 = True    'イベント停止

        Try                          '例外処理開始
            'foeからレコードの取り出し
            If bln初期化 Then
                ' The number is concatenated into the SQL text, so only the two literals 0 and 1
                ' ever reach the query.
                lng検索文 = 0
            Else
                lng検索文 = 1
            End If
            objDataAdapter = New OleDbDataAdapter("SELECT * FROM TM_引出線 WHERE 作図番号 = " & lng検索文, Connection)
            objDataAdapter.Fill(objDataSet, "TM_引出線")
            ' The DataAdapter opens and closes Connection itself during Fill. If the query returns
            ' no row, objDataView(0) throws and the Catch below ends the program.
            objDataView.Table = objDataSet.Tables("TM_引出線")

            '行単位で処理する為にRowViewオブジェクトにセット
            drawBuff = objDataView(0)
            'コントロールにデータをセット
            '文字サイズ
            msng文字サイズ = CSng(drawBuff("文字サイズ"))
            '上下文字サイズ尺度
            msng上下文字サイズ尺度 = CSng(drawBuff("上下文字サイズ尺度"))
            '文字オフセット
            msng文字オフセット = CSng(drawBuff("文字オフセット"))
            '矢印サイズ
            msng矢印サイズ = CSng(drawBuff("矢印サイズ"))

            '一括寸法
            cbo一括寸法.SelectedIndex = CInt(drawBuff("一括寸法"))
            '使用点数
            cbo使用点数.SelectedIndex = CInt(drawBuff("使用点数"))
            ' Values are shown with up to four decimals and no trailing zeros, e.g. 2.5 appears as
            ' "2.5" and 3 as "3"; テキスト更新 uses the same format when it rewrites a box.
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt上下文字サイズ尺度.Text = msng上下文字サイズ尺度.ToString("0.####")
            txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
            '矢印
            cbo矢印種類.SelectedIndex = CInt(drawBuff("矢印種類"))
            txt矢印サイズ.Text = msng矢印サイズ.ToString("0.####")
            '上文字_左
            txt上文字_左.Text = CStr(IIf(IsDBNull(drawBuff("上文字_左")), "", drawBuff("上文字_左")))
            ' Null text columns become empty boxes; the integer columns for combo indexes are read
            ' without a null check, so a null or out-of-range index lands in the Catch.
            cbo上文字_左_形式.SelectedIndex = CInt(drawBuff("上文字_左_形式"))
            txt上文字_左_上付き.Text = CStr(IIf(IsDBNull(drawBuff("上文字_左_上付き")), "", drawBuff("上文字_左_上付き")))
            txt上文字_左_下付き.Text = CStr(IIf(IsDBNull(drawBuff("上文字_左_下付き")), "", drawBuff("上文字_左_下付き")))
            '上文字_中
            txt上文字_中.Text = CStr(IIf(IsDBNull(drawBuff("上文字_中")), "", drawBuff("上文字_中")))
            '上文字_右
            cbo上文字_右_形式.SelectedIndex = CInt(drawBuff("上文字_右_形式"))
            txt上文字_右_上付き.Text = CStr(IIf(IsDBNull(drawBuff("上文字_右_上付き")), "", drawBuff("上文字_右_上付き")))
            txt上文字_右_下付き.Text = CStr(IIf(IsDBNull(drawBuff("上文字_右_下付き")), "", drawBuff("上文字_右_下付き")))
            txt上文字_右.Text = CStr(IIf(IsDBNull(drawBuff("上文字_右")), "", drawBuff("上文字_右")))
            '下文字_左
            txt下文字_左.Text = CStr(IIf(IsDBNull(drawBuff("下文字_左")), "", drawBuff("下文字_左")))
            cbo下文字_左_形式.SelectedIndex = CInt(drawBuff("下文字_左_形式"))
            txt下文字_左_上付き.Text = CStr(IIf(IsDBNull(drawBuff("下文字_左_上付き")), "", drawBuff("下文字_左_上付き")))
            txt下文字_左_下付き.Text = CStr(IIf(IsDBNull(drawBuff("下文字_左_下付き")), "", drawBuff("下文字_左_下付き")))
            '下文字_中
            txt下文字_中.Text = CStr(IIf(IsDBNull(drawBuff("下文字_中")), "", drawBuff("下文字_中")))
            '下文字_右
            cbo下文字_右_形式.SelectedIndex = CInt(drawBuff("下文字_右_形式"))
            txt下文字_右_上付き.Text = CStr(IIf(IsDBNull(drawBuff("下文字_右_上付き")), "", drawBuff("下文字_右_上付き")))
            txt下文字_右_下付き.Text = CStr(IIf(IsDBNull(drawBuff("下文字_右_下付き")), "", drawBuff("下文字_右_下付き")))
            txt下文字_右.Text = CStr(IIf(IsDBNull(drawBuff("下文字_右")), "", drawBuff("下文字_右")))
        Catch e As Exception                    '例外が発生した時
            ' Any failure while reading shows the message and then stops the whole application
            ' with End, so the line that re-enables events is reached only when the read succeeds.
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End                             'プログラムの終了
        End Try
        ' From here on 変更 reacts to combo changes again.
        mblnイベント停止 = False    'イベント再開
    End Sub

    ''' <summary>
    ''' Writes the current settings into the row with 作図番号 = 1, the row データ読込(False) reads. Empty
    ''' text boxes are stored as DBNull, the reverse of the read, so an empty field round-trips as
    ''' empty.
    ''' </summary>
    Private Sub データ書込()
        'データセット、データアダプター、データビューの宣言
        Dim objDataSet As New DataSet
        Dim objDataAdapter As New OleDbDataAdapter
        Dim objDataView As New DataView
        Dim objCommandBuilder As New OleDbCommandBuilder

        '行オブジェクト宣言
        Dim drawBuff As DataRowView     '一時処理データ行

        Try                             '例外処理開始
            'foeからレコードの取り出し
            objDataAdapter = New OleDbDataAdapter("SELECT * FROM TM_引出線 WHERE 作図番号 = 1;", Connection)
            ' Only row 1 is changed, so the defaults row with 作図番号 = 0 used by the reset button
            ' stays as it is.
            objDataAdapter.Fill(objDataSet, "TM_引出線")
            objDataView.Table = objDataSet.Tables("TM_引出線")

            '行単位で処理する為にRowViewオブジェクトにセット
            drawBuff = objDataView(0)

            '一括寸法
            drawBuff("一括寸法") = cbo一括寸法.SelectedIndex
            '使用点数
            drawBuff("使用点数") = cbo使用点数.SelectedIndex
            '文字サイズ
            drawBuff("文字サイズ") = msng文字サイズ
            '上下文字サイズ尺度
            drawBuff("上下文字サイズ尺度") = msng上下文字サイズ尺度
            '文字オフセット
            drawBuff("文字オフセット") = msng文字オフセット
            '矢印
            drawBuff("矢印種類") = cbo矢印種類.SelectedIndex
            ' The numeric columns come from the committed msng fields, while the combo indexes and
            ' free text come straight from the controls.
            drawBuff("矢印サイズ") = msng矢印サイズ
            '上文字_左
            drawBuff("上文字_左") = IIf(txt上文字_左.Text = "", DBNull.Value, txt上文字_左.Text)
            ' Format indexes are written even when the stacked text beside them is empty.
            drawBuff("上文字_左_形式") = cbo上文字_左_形式.SelectedIndex
            drawBuff("上文字_左_上付き") = IIf(txt上文字_左_上付き.Text = "", DBNull.Value, txt上文字_左_上付き.Text)
            drawBuff("上文字_左_下付き") = IIf(txt上文字_左_下付き.Text = "", DBNull.Value, txt上文字_左_下付き.Text)
            '上文字_中
            drawBuff("上文字_中") = IIf(txt上文字_中.Text = "", DBNull.Value, txt上文字_中.Text)
            '上文字_右
            drawBuff("上文字_右_形式") = cbo上文字_右_形式.SelectedIndex
            drawBuff("上文字_右_上付き") = IIf(txt上文字_右_上付き.Text = "", DBNull.Value, txt上文字_右_上付き.Text)
            drawBuff("上文字_右_下付き") = IIf(txt上文字_右_下付き.Text = "", DBNull.Value, txt上文字_右_下付き.Text)
            drawBuff("上文字_右") = IIf(txt上文字_右.Text = "", DBNull.Value, txt上文字_右.Text)
            '下文字_左
            drawBuff("下文字_左") = IIf(txt下文字_左.Text = "", DBNull.Value, txt下文字_左.Text)
            drawBuff("下文字_左_形式") = cbo下文字_左_形式.SelectedIndex
            drawBuff("下文字_左_上付き") = IIf(txt下文字_左_上付き.Text = "", DBNull.Value, txt下文字_左_上付き.Text)
            drawBuff("下文字_左_下付き") = IIf(txt下文字_左_下付き.Text = "", DBNull.Value, txt下文字_左_下付き.Text)
            '下文字_中
            drawBuff("下文字_中") = IIf(txt下文字_中.Text = "", DBNull.Value, txt下文字_中.Text)
            '下文字_右
            drawBuff("下文字_右_形式") = cbo下文字_右_形式.SelectedIndex
            drawBuff("下文字_右_上付き") = IIf(txt下文字_右_上付き.Text = "", DBNull.Value, txt下文字_右_上付き.Text)
            drawBuff("下文字_右_下付き") = IIf(txt下文字_右_下付き.Text = "", DBNull.Value, txt下文字_右_下付き.Text)
            drawBuff("下文字_右") = IIf(txt下文字_右.Text = "", DBNull.Value, txt下文字_右.Text)

            'foeに書込
            objCommandBuilder.DataAdapter = objDataAdapter
            ' The command builder generates the UPDATE for the changed row from the SELECT *
            ' adapter; a failure shows the message and ends the application, as in the read.
            objDataAdapter.Update(objDataSet, "TM_引出線")
        Catch e As Exception
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter on any data-entry control: on a text box it first commits the value, then a first
    ''' Enter selects all the text and a second Enter moves to the next field. Combo boxes move on
    ''' at once. Other keys pass through unchanged.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo使用点数.KeyPress, _
                                                                    cbo一括寸法.KeyPress, _
                                                                    txt文字サイズ.KeyPress, _
                                                                    txt上下文字サイズ尺度.KeyPress, _
                                                                    txt文字オフセット.KeyPress, _
                                                                    cbo矢印種類.KeyPress, _
                                                                    txt矢印サイズ.KeyPress, _
                                                                    txt上文字_左.KeyPress, _
                                                                    cbo上文字_左_形式.KeyPress, _
                                                                    txt上文字_左_上付き.KeyPress, _
                                                                    txt上文字_左_下付き.KeyPress, _
                                                                    txt上文字_中.KeyPress, _
                                                                    cbo上文字_右_形式.KeyPress, _
                                                                    txt上文字_右_上付き.KeyPress, _
                                                                    txt上文字_右_下付き.KeyPress, _
                                                                    txt上文字_右.KeyPress, _
                                                                    txt下文字_左.KeyPress, _
                                                                    cbo下文字_左_形式.KeyPress, _
                                                                    txt下文字_左_上付き.KeyPress, _
                                                                    txt下文字_左_下付き.KeyPress, _
                                                                    txt下文字_中.KeyPress, _
                                                                    cbo下文字_右_形式.KeyPress, _
                                                                    txt下文字_右_上付き.KeyPress, _
                                                                    txt下文字_右_下付き.KeyPress, _
                                                                    txt下文字_右.KeyPress

        Dim objKey As Short

        ' Asc of Enter's character is 13, equal to Keys.Enter, so the comparison detects the Enter
        ' key.
        objKey = Asc(e.KeyChar)

        'Keyの値を調べる
        If objKey = System.Windows.Forms.Keys.Enter Then
            If TypeOf sender Is TextBox Then
                With CType(sender, TextBox)

                    ' Commit first so the value is clamped and reformatted before the selection is
                    ' measured against its new length.
                    Call テキスト更新(sender)


                    '全選択
                    If .SelectionLength <> Len(.Text) Then
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    Else
                        'タブ管理
                        Call タブ管理(sender)
                    End If
                End With
            Else
                'タブ管理
                Call タブ管理(sender)
            End If
            ' Marks Enter as handled so the control does not process the key itself.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole text whenever a text box gains focus, so typing replaces the value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Enter, _
                                                                                                     txt上下文字サイズ尺度.Enter, _
                                                                                                     txt文字オフセット.Enter, _
                                                                                                     txt矢印サイズ.Enter, _
                                                                                                     txt上文字_左.Enter, _
                                                                                                     txt上文字_左_上付き.Enter, _
                                                                                                     txt上文字_左_下付き.Enter, _
                                                                                                     txt上文字_中.Enter, _
                                                                                                     txt上文字_右_上付き.Enter, _
                                                                                                     txt上文字_右_下付き.Enter, _
                                                                                                     txt上文字_右.Enter, _
                                                                                                     txt下文字_左.Enter, _
                                                                                                     txt下文字_左_上付き.Enter, _
                                                                                                     txt下文字_左_下付き.Enter, _
                                                                                                     txt下文字_中.Enter, _
                                                                                                     txt下文字_右_上付き.Enter, _
                                                                                                     txt下文字_右_下付き.Enter, _
                                                                                                     txt下文字_右.Enter
        Dim bufferObj As TextBox
        bufferObj = CType(sender, TextBox)

        bufferObj.SelectAll()
    End Sub

    ''' <summary>
    ''' The mouse-down that follows focus would otherwise place the caret and undo the select-all
    ''' from Enter; selecting only when the box differs from mstrTarget keeps later clicks free to
    ''' position the caret.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt文字サイズ.MouseDown, _
                                                                                                                   txt上下文字サイズ尺度.MouseDown, _
                                                                                                                   txt文字オフセット.MouseDown, _
                                                                                                                   txt矢印サイズ.MouseDown, _
                                                                                                                   txt上文字_左.MouseDown, _
                                                                                                                   txt上文字_左_上付き.MouseDown, _
                                                                                                                   txt上文字_左_下付き.MouseDown, _
                                                                                                                   txt上文字_中.MouseDown, _
                                                                                                                   txt上文字_右_上付き.MouseDown, _
                                                                                                                   txt上文字_右_下付き.MouseDown, _
                                                                                                                   txt上文字_右.MouseDown, _
                                                                                                                   txt下文字_左.MouseDown, _
                                                                                                                   txt下文字_左_上付き.MouseDown, _
                                                                                                                   txt下文字_左_下付き.MouseDown, _
                                                                                                                   txt下文字_中.MouseDown, _
                                                                                                                   txt下文字_右_上付き.MouseDown, _
                                                                                                                   txt下文字_右_下付き.MouseDown, _
                                                                                                                   txt下文字_右.MouseDown

        Dim bufferObj As TextBox
        bufferObj = CType(sender, TextBox)

        ' A second click into the same box, for example to place the caret, is left alone because
        ' the name already matches.
        If mstrTarget <> bufferObj.Name Then
            mstrTarget = bufferObj.Name
            bufferObj.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Forgets the box when it loses focus, so returning to it by mouse selects all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Leave, _
                                                                                            txt上下文字サイズ尺度.Leave, _
                                                                                            txt文字オフセット.Leave, _
                                                                                            txt矢印サイズ.Leave, _
                                                                                            txt上文字_左.Leave, _
                                                                                            txt上文字_左_上付き.Leave, _
                                                                                            txt上文字_左_下付き.Leave, _
                                                                                            txt上文字_中.Leave, _
                                                                                            txt上文字_右_上付き.Leave, _
                                                                                            txt上文字_右_下付き.Leave, _
                                                                                            txt上文字_右.Leave, _
                                                                                            txt下文字_左.Leave, _
                                                                                            txt下文字_左_上付き.Leave, _
                                                                                            txt下文字_左_下付き.Leave, _
                                                                                            txt下文字_中.Leave, _
                                                                                            txt下文字_右_上付き.Leave, _
                                                                                            txt下文字_右_下付き.Leave, _
                                                                                            txt下文字_右.Leave

        Dim bufferObj As TextBox
        bufferObj = CType(sender, TextBox)

        ' The name is cleared only for the box that set it.
        If mstrTarget = bufferObj.Name Then
            mstrTarget = ""
        End If

    End Sub

    ''' <summary>
    ''' Any text change, whether typed or set by code, marks the content for re-parsing on the next
    ''' commit.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.TextChanged, _
                                                                                                   txt上下文字サイズ尺度.TextChanged, _
                                                                                                   txt文字オフセット.TextChanged, _
                                                                                                   txt矢印サイズ.TextChanged, _
                                                                                                   txt上文字_左.TextChanged, _
                                                                                                   txt上文字_左_上付き.TextChanged, _
                                                                                                   txt上文字_左_下付き.TextChanged, _
                                                                                                   txt上文字_中.TextChanged, _
                                                                                                   txt上文字_右_上付き.TextChanged, _
                                                                                                   txt上文字_右_下付き.TextChanged, _
                                                                                                   txt上文字_右.TextChanged, _
                                                                                                   txt下文字_左.TextChanged, _
                                                                                                   txt下文字_左_上付き.TextChanged, _
                                                                                                   txt下文字_左_下付き.TextChanged, _
                                                                                                   txt下文字_中.TextChanged, _
                                                                                                   txt下文字_右_上付き.TextChanged, _
                                                                                                   txt下文字_右_下付き.TextChanged, _
                                                                                                   txt下文字_右.TextChanged
        ' テキスト更新's own rewrite of the text also lands here, which is why that method clears the
        ' flag only after it has rewritten the box.
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Commits the box when focus leaves it; it never sets e.Cancel, so an invalid entry does not
    ''' hold focus but is replaced by the last committed value.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字サイズ.Validating, _
                                                                                                                      txt上下文字サイズ尺度.Validating, _
                                                                                                                      txt文字オフセット.Validating, _
                                                                                                                      txt矢印サイズ.Validating, _
                                                                                                                      txt上文字_左.Validating, _
                                                                                                                      txt上文字_左_上付き.Validating, _
                                                                                                                      txt上文字_左_下付き.Validating, _
                                                                                                                      txt上文字_中.Validating, _
                                                                                                                      txt上文字_右_上付き.Validating, _
                                                                                                                      txt上文字_右_下付き.Validating, _
                                                                                                                      txt上文字_右.Validating, _
                                                                                                                     txt下文字_左.Validating, _
                                                                                                                     txt下文字_左_上付き.Validating, _
                                                                                                                     txt下文字_左_下付き.Validating, _
                                                                                                                     txt下文字_中.Validating, _
                                                                                                                     txt下文字_右_上付き.Validating, _
                                                                                                                     txt下文字_右_下付き.Validating, _
                                                                                                                     txt下文字_右.Validating

        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Commits one text box into the stored settings and rewrites its text in canonical form. Label
    ''' text boxes are cut to 50 characters. txt文字オフセット is clamped to 0 to 99.999, and txt文字サイズ,
    ''' txt矢印サイズ and txt上下文字サイズ尺度 to 1 to 99. A non-numeric entry leaves the stored value unchanged
    ''' and restores its text.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng数値 As Single
        Dim f As TextBox = DirectCast(sender, TextBox)

        ' Without a change since the last commit nothing is done, so repeated Validating and Enter
        ' calls are cheap and do not rewrite the box.
        If mbln編集中 = True Then
            Select Case f.Name
                Case "txt上文字_左", "txt上文字_左_上付き", "txt上文字_左_下付き", "txt上文字_中", _
                     "txt上文字_右_上付き", "txt上文字_右_下付き", "txt上文字_右", _
                     "txt下文字_左", "txt下文字_左_上付き", "txt下文字_左_下付き", "txt下文字_中", _
                     "txt下文字_右_上付き", "txt下文字_右_下付き", "txt下文字_右"
                    ' Only the first 50 characters are kept; a 60-character entry loses its last
                    ' 10.
                    f.Text = Microsoft.VisualBasic.Left(f.Text, 50)
                Case "txt文字オフセット"
                    ' Examples: "120" becomes 99.999, "-3" becomes 0 and "abc" keeps the previous
                    ' offset, whose text is then shown again.
                    If IsNumeric(f.Text) Then
                        If CDbl(f.Text) > 99.999F Then
                            msng文字オフセット = 99.999F
                        ElseIf CDbl(f.Text) < 0 Then
                            msng文字オフセット = 0.0F
                        Else
                            msng文字オフセット = CSng(f.Text)
                        End If
                    End If
                    f.Text = msng文字オフセット.ToString("0.####")
                ' Only the numeric boxes other than the offset reach this branch, so the inner
                ' Case Else means txt上下文字サイズ尺度.
                Case Else
                    'テキストボックス名を読み込む
                    Select Case f.Name
                        ' The current stored value is loaded first so a non-numeric entry falls
                        ' back to it.
                        Case "txt文字サイズ"
                            sng数値 = msng文字サイズ
                        Case "txt矢印サイズ"
                            sng数値 = msng矢印サイズ
                        Case Else
                            sng数値 = msng上下文字サイズ尺度
                    End Select

                    ' Examples: "150" becomes 99, "0.5" becomes 1 and "2.25" is kept. The lower
                    ' limit 1 keeps the ratio greater than zero when btn作図 takes its inverse.
                    If IsNumeric(f.Text) Then
                        If CDbl(f.Text) > 99 Then
                            sng数値 = 99
                        ElseIf CDbl(f.Text) < 1 Then
                            sng数値 = 1.0F
                        Else
                            sng数値 = CSng(f.Text)
                        End If
                    End If

                    ' Rewriting the text raises TextChanged again and sets mbln編集中.
                    f.Text = sng数値.ToString("0.####")

                    ' The result goes back into the field the value was read from.
                    Select Case f.Name
                        Case "txt文字サイズ"
                            msng文字サイズ = sng数値
                        Case "txt矢印サイズ"
                            msng矢印サイズ = sng数値
                        Case Else
                            msng上下文字サイズ尺度 = sng数値
                    End Select
            End Select
            ' Cleared after the rewrites above, because each rewrite raised TextChanged and set
            ' the flag again.
            mbln編集中 = False
        End If

    End Sub

    ''' <summary>
    ''' Fixed Enter order through the controls, from the bulk combo down to the lower right text and
    ''' back to the top. A sender not in the chain, such as btn基準点1, moves nothing.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo一括寸法 Then
            cbo使用点数.Focus()
        ElseIf sender Is cbo使用点数 Then
            ' When a bulk dimension is selected, 状態変更 disables the individual size controls, so
            ' the order jumps to the upper left text.
            If txt文字サイズ.CanFocus Then
                txt文字サイズ.Focus()
            Else
                txt上文字_左.Focus()
            End If
        ElseIf sender Is txt文字サイズ Then
            txt上下文字サイズ尺度.Focus()
        ElseIf sender Is txt上下文字サイズ尺度 Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            cbo矢印種類.Focus()
        ElseIf sender Is cbo矢印種類 Then
            txt矢印サイズ.Focus()
        ElseIf sender Is txt矢印サイズ Then
            txt上文字_左.Focus()
        ElseIf sender Is txt上文字_左 Then
            cbo上文字_左_形式.Focus()
        ElseIf sender Is cbo上文字_左_形式 Then
            txt上文字_左_上付き.Focus()
        ElseIf sender Is txt上文字_左_上付き Then
            txt上文字_左_下付き.Focus()
        ElseIf sender Is txt上文字_左_下付き Then
            txt上文字_中.Focus()
        ElseIf sender Is txt上文字_中 Then
            cbo上文字_右_形式.Focus()
        ElseIf sender Is cbo上文字_右_形式 Then
            txt上文字_右_上付き.Focus()
        ElseIf sender Is txt上文字_右_上付き Then
            txt上文字_右_下付き.Focus()
        ElseIf sender Is txt上文字_右_下付き Then
            txt上文字_右.Focus()
        ElseIf sender Is txt上文字_右 Then
            txt下文字_左.Focus()
        ElseIf sender Is txt下文字_左 Then
            cbo下文字_左_形式.Focus()
        ElseIf sender Is cbo下文字_左_形式 Then
            txt下文字_左_上付き.Focus()
        ElseIf sender Is txt下文字_左_上付き Then
            txt下文字_左_下付き.Focus()
        ElseIf sender Is txt下文字_左_下付き Then
            txt下文字_中.Focus()
        ElseIf sender Is txt下文字_中 Then
            cbo下文字_右_形式.Focus()
        ElseIf sender Is cbo下文字_右_形式 Then
            txt下文字_右_上付き.Focus()
        ElseIf sender Is txt下文字_右_上付き Then
            txt下文字_右_下付き.Focus()
        ElseIf sender Is txt下文字_右_下付き Then
            txt下文字_右.Focus()
        ElseIf sender Is txt下文字_右 Then
            ' The last field wraps around to the first one.
            cbo一括寸法.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Ignores changes while データ読込 is filling the controls; otherwise it repaints the preview and
    ''' reapplies the enable and layout rules for the new bulk or point count selection.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo使用点数.SelectedIndexChanged, _
                                                                                       cbo一括寸法.SelectedIndexChanged
        ' Invalidate only queues a repaint, so 状態変更 has moved the point buttons before frmPaint
        ' reads their positions.
        If Not mblnイベント停止 Then
            Me.Invalidate()
            状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Draws the preview on the form surface: the leader from its start at (180, 191) through one
    ''' to three more points, chosen by the point count, with an arrowhead at the start; a fixed
    ''' horizontal landing and sample frame; lines from the reference point buttons and labels to
    ''' their spots in the sample; and a red dashed cross at the start. The pens and the Graphics
    ''' object are created here and disposed at the end.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim r1, r2, r3, r4, r5, r6 As Double
        Dim g As Graphics = Me.CreateGraphics()
        Dim myPen2 As Pen
        Dim myPen1 As New Pen(Color.Black, 1)
        myPen2 = New Pen(Color.Red, 1)

        ' The leader starts at this fixed point; the arrowhead formula below uses the same
        ' numbers, 180 and 191, written directly.
        Const log基Ｘ1 As Single = 180.0F    '引出線始点X
        Const log基Ｙ1 As Single = 191.0F    '引出線始点Y
        Dim log右X As Single = 255.0F     '基準点１水平線始点、引出線始点
        Dim log水平線終点X As Single = log右X + 70.0F   '水平線終点
        Dim log基準点２Y As Single = 141.0F   '引出線終端
        Dim log基準点１Y As Single = 165.0F   '基準点１始点
        Dim log基準点１Y_印字 As Single = 195.0F    '基準点１終点
        Dim log基Ｘ As Single = 176.0F     '基準点１前
        Dim log基Ｘ_印字 As Single = 206.0F    '基準点１前

        ' Positions taken from labels and buttons make the connecting lines follow the designer
        ' layout; the other coordinates are fixed pixel values.
        Dim log文字基準点X As Single = lbl文字サイズ.Left   '初期文字基準点X
        Dim log文字基準点Y As Single = lbl文字サイズ.Top + lbl文字サイズ.Height + 2   '初期文字基準点Y
        Dim log印字見本位置X As Single = lblサンプル.Left + 30   '見本印字開始点X
        Dim log印字見本位置Y As Single = lblサンプル.Top      '見本印字開始点Y
        Dim log公差文字基準点X As Single = lbl上下文字サイズ尺度.Left   '公差文字基準点X
        Dim log公差文字基準点Y As Single = lbl上下文字サイズ尺度.Top + 7    '公差文字基準点Y
        Dim log公差印字見本位置X As Single = lblサブサンプル.Left + lblサブサンプル.Width     '公差見本印字開始点X
        Dim log公差印字見本位置Y As Single = lblサブサンプル.Top + 10      '公差見本印字開始点Y
        Dim log矢印終点X As Single = log水平線終点X + 45.0F   '見本矢印水平線ラスト地点
        Dim log矢印終点印字X As Single = lblサンプル.Left + lblサンプル.Width      '見本矢印印字ラスト地点
        Dim log矢印始点X As Single = log水平線終点X + 7.0F   '矢印開始点X
        Dim log矢印右端X As Single = log矢印終点X + 7.0F   '見本矢印右端X
        Dim log矢印終点印字Y As Single = lblサンプル.Top + lblサンプル.Height - 5  '見本矢印印字ラスト地点
        Dim log文字基準点2X As Single = btn基準点1.Left + btn基準点1.Width - 2   '初期文字基準点X
        Dim log文字基準点2Y As Single = btn基準点1.Top + btn基準点1.Height - 2   '初期文字基準点Y
        Dim log文字2始点X, log文字2始点Y, log文字3始点X, log文字3始点Y, log文字4始点X, log文字4始点Y As Single
        ' The line from button 1 always ends at this fixed point near the leader start.
        log文字2始点X = 173.0F
        log文字2始点Y = 184.0F
        log文字3始点X = btn基準点3.Left
        log文字3始点Y = btn基準点3.Top
        log文字4始点X = btn基準点4.Left
        log文字4始点Y = btn基準点4.Top

        Dim log文字4終点X, log文字4終点Y As Single
        log文字4終点X = log右X + 5.25
        log文字4終点Y = log基準点２Y + 7
        ' A 10 pixel dash followed by a 4 pixel gap, used only for the red cross.
        myPen2.DashPattern = New Single() {10, 4}

        '4点目
        Dim buf引出線終点1X, buf引出線終点1Y, buf引出線終点2X, buf引出線終点2Y As Single
        Dim log基Ｘ3, log基Ｙ3, log基Ｘ4, log基Ｙ4, log矢印終点印字2X, log矢印終点印字2Y As Single
        ' Sets the leader's intermediate end points for each count and where the lines from
        ' buttons 2 to 4 meet the drawing. With two points the only segment runs straight to (255,
        ' 141), so the second end point is not set and is not drawn.
        Select Case cbo使用点数.SelectedIndex
            Case mcon使用点数_2点       '2点
                buf引出線終点1X = 255
                buf引出線終点1Y = 141
                log基Ｘ4 = btn基準点2.Left
                log基Ｙ4 = btn基準点2.Top
                log矢印終点印字2X = log右X + 5.25
                log矢印終点印字2Y = log基準点２Y + 7
            Case mcon使用点数_3点       '3点
                buf引出線終点1X = 217.5F
                buf引出線終点1Y = 91
                buf引出線終点2X = 255.0F
                buf引出線終点2Y = 141.0F

                log基Ｘ4 = btn基準点2.Left + 2
                log基Ｙ4 = btn基準点2.Top + btn基準点2.Height - 2
                log矢印終点印字2X = buf引出線終点1X + 5.25
                log矢印終点印字2Y = buf引出線終点1Y - 7
                log基Ｘ3 = log右X + 5.25
                log基Ｙ3 = log基準点２Y + 7
            Case Else                   '4点
                buf引出線終点1X = 204.975F
                buf引出線終点1Y = 91
                buf引出線終点2X = 229.95F
                buf引出線終点2Y = 191

                log基Ｘ4 = btn基準点2.Left + 2
                log基Ｙ4 = btn基準点2.Top + btn基準点2.Height - 2
                log矢印終点印字2X = buf引出線終点1X + 5.25
                log矢印終点印字2Y = buf引出線終点1Y - 7
                log基Ｘ3 = buf引出線終点2X + 5.25
                log基Ｙ3 = buf引出線終点2Y + 7
        End Select
        '矢印
        r1 = (buf引出線終点1Y - 191) / (buf引出線終点1X - 180)
        ' r1 is the slope of the first segment from (180, 191). (r3, r2) is the offset 25 pixels
        ' along that segment toward larger X, and r5 is the perpendicular slope with r4 the X part
        ' of a 5 pixel step across it. For two points, r1 = -50/75 = -0.667, r3 = 20.80, r2 =
        ' -13.87, r5 = 1.5, r4 = 2.774 and r6 = 4.160.
        r3 = Math.Sqrt(Math.Abs(625 / (r1 ^ 2 + 1)))
        r2 = r1 * r3
        r5 = (-1) / r1
        r4 = Math.Sqrt(Math.Abs(25 / (r5 ^ 2 + 1)))
        r6 = r5 * r4

        Dim r矢印1X, r矢印1Y, r矢印2X, r矢印2Y As Single
        ' The first arrow wing ends 25 pixels along the leader and 5 pixels to one side; the
        ' two-point example gives (203.57, 181.29).
        r矢印1X = 180 + r3 + r4
        r矢印1Y = 191 + r2 + r6
        ' Negating r4 puts the second wing on the other side; the example gives (198.03, 172.97).
        ' Together with the start point the two wings form the arrowhead.
        r4 = (-1) * Math.Sqrt(Math.Abs(25 / (r5 ^ 2 + 1)))
        r6 = r5 * r4
        r矢印2X = 180 + r3 + r4
        r矢印2Y = 191 + r2 + r6


        '引出線
        g.DrawLine(myPen1, log基Ｘ1, log基Ｙ1, buf引出線終点1X, buf引出線終点1Y)
        ' The two wings are drawn from the start point, so they open from the tip at (180, 191).
        g.DrawLine(myPen1, log基Ｘ1, log基Ｙ1, r矢印1X, r矢印1Y)
        g.DrawLine(myPen1, log基Ｘ1, log基Ｙ1, r矢印2X, r矢印2Y)
        ' Three points add the segment from end point 1 to end point 2. Four points add one more
        ' to (255, 141), where the horizontal landing starts.
        If cbo使用点数.SelectedIndex > mcon使用点数_2点 Then       '3点以上
            g.DrawLine(myPen1, buf引出線終点1X, buf引出線終点1Y, buf引出線終点2X, buf引出線終点2Y)
            If cbo使用点数.SelectedIndex > mcon使用点数_3点 Then   '4点
                g.DrawLine(myPen1, buf引出線終点2X, buf引出線終点2Y, log右X, log基準点２Y)
            End If
        End If
        '矢印部分
        g.DrawLine(myPen1, log右X, log基準点２Y, log水平線終点X, log基準点２Y)
        ' The horizontal landing from x 255 to 325, and the lines from 370 and 332 to 377, draw
        ' the right end of the landing against the sample label.
        g.DrawLine(myPen1, log矢印終点X, log矢印終点印字Y, log矢印終点X, log基準点２Y)
        g.DrawLine(myPen1, log矢印終点印字X, log矢印終点印字Y, log矢印右端X, log矢印終点印字Y)
        g.DrawLine(myPen1, log矢印始点X, log基準点２Y, log矢印右端X, log基準点２Y)

        '見本
        g.DrawLine(myPen1, log文字基準点X, log文字基準点Y, log印字見本位置X, log印字見本位置Y)
        g.DrawLine(myPen1, log公差文字基準点X, log公差文字基準点Y, log公差印字見本位置X, log公差印字見本位置Y)
        g.DrawLine(myPen1, log文字基準点2X, log文字基準点2Y, log文字2始点X, log文字2始点Y)
        g.DrawLine(myPen1, log基Ｘ4, log基Ｙ4, log矢印終点印字2X, log矢印終点印字2Y)
        '見本
        If cbo使用点数.SelectedIndex > mcon使用点数_2点 Then       '3点以上
            ' The lines for buttons 3 and 4 are drawn only when those buttons are visible,
            ' matching 状態変更.
            g.DrawLine(myPen1, log文字3始点X, log文字3始点Y, log基Ｘ3, log基Ｙ3)
            If cbo使用点数.SelectedIndex > mcon使用点数_3点 Then   '4点
                g.DrawLine(myPen1, log文字4始点X, log文字4始点Y, log文字4終点X, log文字4終点Y)
            End If
        End If

        '赤線
        g.DrawLine(myPen2, log基準点１Y, log基Ｙ1, log基準点１Y_印字, log基Ｙ1)
        ' With the dashed line just above it, this forms a 30 pixel red cross centred on the
        ' leader start: horizontal at y 191 from x 165 to 195 and vertical at x 180 from y 176 to
        ' 206. The variable names swap X and Y, but the values are used as shown.
        g.DrawLine(myPen2, log基Ｘ1, log基Ｘ, log基Ｘ1, log基Ｘ_印字)


        myPen2.Dispose()
        myPen1.Dispose()
        g.Dispose()

    End Sub

    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Answering No leaves the current values untouched.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If
        データ読込(True)    '再描画

        状態変更()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws the leader in the CAD session. It picks the effective size, offset and arrow settings,
    ''' saves the form state, rejects empty upper text and coincident points, measures and pads the
    ''' upper and lower text to the same width, builds strings of formatting codes, then sends the
    ''' leader command with the upper text and, when lower text exists, a text command placed under
    ''' the leader end.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn作図.Click
        '寸法取得
        Dim bln下文字有り As Boolean
        Dim byt矢印種類 As Byte
        Dim strコマンド文字列 As String
        Dim ret As Long
        Dim bln結果 As Boolean
        Dim sng上下文字サイズ尺度, sng文字列長, sng下文字列長, sng文字オフセット, sng文字サイズ, sngbuff1, sngbuff2, sng矢印サイズ As Single

        '一括寸法
        If cbo一括寸法.SelectedIndex = 0 Then       '一括寸法指定なし
            ' With "指定無し" the committed msng values and the arrow combo are used; otherwise the
            ' matching entry of gstu一括寸法 supplies all five values, and the disabled controls are
            ' ignored.
            sng文字サイズ = msng文字サイズ
            sng上下文字サイズ尺度 = msng上下文字サイズ尺度
            sng文字オフセット = msng文字オフセット
            byt矢印種類 = cbo矢印種類.SelectedIndex
            sng矢印サイズ = msng矢印サイズ
        Else                                        '一括寸法指定あり
            ' Combo index minus 1 because index 0 is the "指定無し" entry added in Load.
            sng文字サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字サイズ
            sng上下文字サイズ尺度 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字サイズ尺度
            sng文字オフセット = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_文字オフセット
            byt矢印種類 = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).byt引出線_矢印種類
            sng矢印サイズ = gstu一括寸法(cbo一括寸法.SelectedIndex - 1).sng引出線_矢印サイズ
        End If

        'データ書込
        データ書込()
        '基準点書込
        基準点書込()


        Dim sng下文字上下文字サイズ尺度 As Single   '下文字分母用サイズ変更率
        Dim str上文字_左, str上文字_左_上付き, str上文字_左_下付き, str上文字_中 As String
        Dim str上文字_右_上付き, str上文字_右_下付き, str上文字_右 As String
        str上文字_左 = txt上文字_左.Text
        str上文字_左_上付き = txt上文字_左_上付き.Text
        str上文字_左_下付き = txt上文字_左_下付き.Text
        str上文字_中 = txt上文字_中.Text
        str上文字_右_上付き = txt上文字_右_上付き.Text
        str上文字_右_下付き = txt上文字_右_下付き.Text
        str上文字_右 = txt上文字_右.Text

        Dim str下文字_左, str下文字_左_上付き, str下文字_左_下付き, str下文字_中, str下文字_右, str下文字_右_上付き, str下文字_右_下付き As String
        str下文字_左 = txt下文字_左.Text
        str下文字_左_上付き = txt下文字_左_上付き.Text
        str下文字_左_下付き = txt下文字_左_下付き.Text
        str下文字_中 = txt下文字_中.Text
        str下文字_右_上付き = txt下文字_右_上付き.Text
        str下文字_右_下付き = txt下文字_右_下付き.Text
        str下文字_右 = txt下文字_右.Text
        Dim str下文字_左_形式 As String = ""

        If str上文字_左 = "" And str上文字_左_上付き = "" And str上文字_左_下付き = "" And _
            str上文字_中 = "" And str上文字_右_上付き = "" And str上文字_右_下付き = "" And _
            str上文字_右 = "" Then
            ' Reached only when all seven upper fields are empty; the leader always needs upper
            ' text, while lower text is optional.
            Result = MsgBox("文字がありません", vbInformation, "面取り寸法")
            Exit Sub
        End If

        ' Two points count as the same when X and Y each differ by no more than gcon計算誤差許容範囲; each
        ' pair of points in use is checked and the first match aborts with a message.
        If Math.Abs(gsng基準点1X - gsng基準点2X) <= gcon計算誤差許容範囲 And Math.Abs(gsng基準点1Y - gsng基準点2Y) <= gcon計算誤差許容範囲 Then
            Result = MsgBox("基準点１と２が同座標になっています", MsgBoxStyle.Information, "面取り寸法")
            Exit Sub
        End If
        ' Point 3 is checked only for three or more points and point 4 only for four, so leftover
        ' coordinates of unused points never block drawing.
        If cbo使用点数.SelectedIndex > mcon使用点数_2点 Then
            If Math.Abs(gsng基準点1X - gsng基準点3X) <= gcon計算誤差許容範囲 And Math.Abs(gsng基準点1Y - gsng基準点3Y) <= gcon計算誤差許容範囲 Then
                Result = MsgBox("基準点１と３が同座標になっています", MsgBoxStyle.Information, "面取り寸法")
                Exit Sub
            ElseIf Math.Abs(gsng基準点2X - gsng基準点3X) <= gcon計算誤差許容範囲 And Math.Abs(gsng基準点2Y - gsng基準点3Y) <= gcon計算誤差許容範囲 Then
                Result = MsgBox("基準点２と３が同座標になっています", MsgBoxStyle.Information, "面取り寸法")
                Exit Sub

            End If
            If cbo使用点数.SelectedIndex > mcon使用点数_3点 Then
                If Math.Abs(gsng基準点1X - gsng基準点4X) <= gcon計算誤差許容範囲 And Math.Abs(gsng基準点1Y - gsng基準点4Y) <= gcon計算誤差許容範囲 Then
                    Result = MsgBox("基準点１と４同座標になっています", MsgBoxStyle.Information, "面取り寸法")
                    Exit Sub
                ElseIf Math.Abs(gsng基準点2X - gsng基準点4X) <= gcon計算誤差許容範囲 And Math.Abs(gsng基準点2Y - gsng基準点4Y) <= gcon計算誤差許容範囲 Then
                    Result = MsgBox("基準点２と４が同座標になっています", MsgBoxStyle.Information, "面取り寸法")
                    Exit Sub
                ElseIf Math.Abs(gsng基準点3X - gsng基準点4X) <= gcon計算誤差許容範囲 And Math.Abs(gsng基準点3Y - gsng基準点4Y) <= gcon計算誤差許容範囲 Then
                    Result = MsgBox("基準点３と４が同座標になっています", MsgBoxStyle.Information, "面取り寸法")
                    Exit Sub
                End If
            End If
        End If
        '文字列長比較
        bln下文字有り = False
        ' Accumulates the padding that goes after the shorter of the two lines; it stays empty
        ' when there is no lower text or both widths are equal.
        Dim str空白 As String = ""
        Dim str区切り As String
        Dim stu寸法 As 寸法
        Dim frmBuff As frmダミー
        ' Widths are measured only when at least one lower field has text, because only then do
        ' the two lines have to line up.
        If str下文字_左 <> "" Or str下文字_左_上付き <> "" Or str下文字_左_下付き <> "" Or str下文字_中 <> "" Or _
            str下文字_右_上付き <> "" Or str下文字_右_下付き <> "" Or str下文字_右 <> "" Then
            bln下文字有り = True
            ' The dummy form is shown while 文字幅計算 runs and closed after the padding loop.
            frmBuff = New frmダミー

            'if算出
            frmBuff.Show()

            '上文字左
            sng文字列長 = 0
            ' Each line's width is the sum of its plain text at full size plus its stacked pair at
            ' size × ratio. For 上下 and 分数 the pair counts as the wider of its two parts, since
            ' they sit above each other.
            If str上文字_左 <> "" Then
                sng文字列長 = 文字幅計算(2, sng文字サイズ, str上文字_左)
            End If
            sngbuff1 = 0
            sngbuff2 = 0
            If str上文字_左_上付き <> "" Then
                sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str上文字_左_上付き)
            End If
            If str上文字_左_下付き <> "" Then
                sngbuff2 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str上文字_左_下付き)
            End If
            ' For example, with widths 3 for the upper part and 5 for the lower part, 上下 and 分数
            ' add 5.
            Select Case cbo上文字_左_形式.SelectedIndex
                Case mcon形式_上下, mcon形式_分数
                    If sngbuff2 > sngbuff1 Then
                        sngbuff1 = sngbuff2
                    End If
                    sng文字列長 = sng文字列長 + sngbuff1
                Case Else
                    ' For 斜め the upper part is re-measured with a leading space and both parts are
                    ' added side by side: a spaced width of 4 and a lower part of 5 add 9.
                    sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, " " & str上文字_左_上付き)
                    sng文字列長 = sng文字列長 + sngbuff1 + sngbuff2
            End Select

            '上文字中
            If str上文字_中 <> "" Then
                sng文字列長 = sng文字列長 + 文字幅計算(2, sng文字サイズ, str上文字_中)
            End If
            '上文字右
            sngbuff1 = 0
            sngbuff2 = 0
            If str上文字_右_上付き <> "" Then
                sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str上文字_右_上付き)
            End If
            If str上文字_右_下付き <> "" Then
                sngbuff2 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str上文字_右_下付き)
            End If
            Select Case cbo上文字_右_形式.SelectedIndex
                Case mcon形式_上下, mcon形式_分数
                    If sngbuff2 > sngbuff1 Then
                        sngbuff1 = sngbuff2
                    End If
                    sng文字列長 = sng文字列長 + sngbuff1
                Case Else
                    sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, " " & str上文字_右_上付き)
                    sng文字列長 = sng文字列長 + sngbuff1 + sngbuff2
            End Select

            If str上文字_右 <> "" Then
                sng文字列長 = sng文字列長 + 文字幅計算(2, sng文字サイズ, str上文字_右)
            End If

            '下文字左
            sng下文字列長 = 0
            ' The lower line is measured with the same rules as the upper one, into sng下文字列長.
            If str下文字_左 <> "" Then
                sng下文字列長 = 文字幅計算(2, sng文字サイズ, str下文字_左)
            End If
            sngbuff1 = 0
            sngbuff2 = 0
            If str下文字_左_上付き <> "" Then
                sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str下文字_左_上付き)
            End If
            If str下文字_左_下付き <> "" Then
                sngbuff2 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str下文字_左_下付き)
            End If
            Select Case cbo下文字_左_形式.SelectedIndex
                Case mcon形式_上下, mcon形式_分数
                    If sngbuff2 > sngbuff1 Then
                        sngbuff1 = sngbuff2
                    End If
                    sng下文字列長 = sng下文字列長 + sngbuff1
                Case Else
                    sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, " " & str下文字_左_上付き)
                    sng下文字列長 = sng下文字列長 + sngbuff1 + sngbuff2
            End Select
            '下文字中
            If str下文字_中 <> "" Then
                sng下文字列長 = sng下文字列長 + 文字幅計算(2, sng文字サイズ, str下文字_中)
            End If
            '下文字右
            sngbuff1 = 0
            sngbuff2 = 0
            If str下文字_右_上付き <> "" Then
                sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str下文字_右_上付き)
            End If
            If str下文字_右_下付き <> "" Then
                sngbuff2 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, str下文字_右_下付き)
            End If
            Select Case cbo下文字_右_形式.SelectedIndex
                Case mcon形式_上下, mcon形式_分数
                    If sngbuff2 > sngbuff1 Then
                        sngbuff1 = sngbuff2
                    End If
                    sng下文字列長 = sng下文字列長 + sngbuff1
                Case Else
                    sngbuff1 = 文字幅計算(2, sng文字サイズ * sng上下文字サイズ尺度, " " & str下文字_右_上付き)
                    sng下文字列長 = sng下文字列長 + sngbuff1 + sngbuff2
            End Select

            If str下文字_右 <> "" Then
                sng下文字列長 = sng下文字列長 + 文字幅計算(2, sng文字サイズ, str下文字_右)
            End If


            'スペース挿入
            If sng下文字列長 > sng文字列長 Then
                ' Adds one space per pass until the shorter width plus the measured padding
                ' reaches the longer one. The measured string is the spaces from before the pass
                ' plus "_", so str空白 always holds one more space than was measured.
                sngbuff1 = 0
                ' For example, upper width 10 and lower width 14: passes measure "_", " _", "  _"
                ' and so on until the width reaches 4, and str空白 then ends with one space more
                ' than that last measured string.
                Do Until (sng文字列長 + sngbuff1) >= sng下文字列長
                    strコマンド文字列 = str空白 + "_"
                    str空白 = str空白 + " "
                    sngbuff1 = 文字幅計算(2, sng文字サイズ, strコマンド文字列)
                Loop
            ElseIf sng下文字列長 < sng文字列長 Then
                sngbuff1 = 0
                Do Until (sng下文字列長 + sngbuff1) >= sng文字列長
                    strコマンド文字列 = str空白 + "_"
                    str空白 = str空白 + " "
                    sngbuff1 = 文字幅計算(2, sng文字サイズ, strコマンド文字列)
                Loop
            End If
            ' The final space becomes "\~", so the padding is the measured string with "\~" where
            ' the "_" was measured.
            If str空白.EndsWith(" ", StringComparison.CurrentCulture) Then
                str空白 = str空白.Substring(0, str空白.Length - 1) & "\~"
            End If

            ' Closed before any command is sent, once all widths are known.
            frmBuff.Close()
        End If

        '下文字縮尺を算出
        sng下文字上下文字サイズ尺度 = 1 / sng上下文字サイズ尺度

        '上文字のperand展開
        strコマンド文字列 = ""
        '上文字左を出力
        If (str上文字_左_下付き <> "" Or str上文字_右_下付き <> "") And (str上文字_左_上付き = "" And str上文字_右_上付き = "") Then
            ' The "\A0;" prefix is added only when the upper line has subscripts but no
            ' superscripts.
            strコマンド文字列 = "\A0;"     '強制開始文字
        End If
        ' Upper string layout: left text, stacked left pair, middle text, stacked right pair,
        ' right text. Each stack is "\S" top, separator, bottom ";", with "^" for 上下, "/" for 分数
        ' and "#" for 斜め, preceded by a "\H" ratio "x;" code.
        strコマンド文字列 = strコマンド文字列 & str上文字_左
        '上左付文字展開
        If str上文字_左_上付き <> "" Or str上文字_左_下付き <> "" Then
            ' The separator follows the left format combo.
            Select Case cbo上文字_左_形式.SelectedIndex
                Case mcon形式_上下      '上下
                    str区切り = "^"
                Case mcon形式_分数      '分数
                    str区切り = "/"
                Case Else               '斜め
                    str区切り = "#"
            End Select
            ' Example with ratio 0.5, left "R", pair "+0.1" over "-0.1" in 上下 and nothing else:
            ' "R\H0.5x;\S+0.1^-0.1;". No height reset follows because nothing comes after the
            ' stack.
            strコマンド文字列 = strコマンド文字列 & "\H" & sng上下文字サイズ尺度 & "x;\S" & str上文字_左_上付き & str区切り & str上文字_左_下付き & ";"

            '高さをもとに戻す
            If str上文字_中 <> "" Or (str上文字_右_上付き = "" And str上文字_右_下付き = "" And str上文字_右 <> "") Then
                ' The reset uses the ratio's inverse, computed above as 1 / ratio, so scaling by
                ' 0.5 and then by 2 brings the height back. The reset is emitted only when plain
                ' text follows directly; if the right stack comes next without middle text, the
                ' scaled height is kept for it.
                strコマンド文字列 = strコマンド文字列 & "\H" & sng下文字上下文字サイズ尺度 & "x;"
            End If
        End If


        '上文字_中の展開
        strコマンド文字列 = strコマンド文字列 & str上文字_中

        '上文字_右
        If str上文字_右_上付き <> "" Or str上文字_右_下付き <> "" Then

            '上中_右文字展開
            If (str上文字_中 = "" And str上文字_左_上付き = "" And str上文字_左_下付き = "") Or str上文字_中 <> "" Then
                ' The ratio is applied again only when the height is not already scaled: no left
                ' stack and no middle text, or middle text that followed a reset. This condition
                ' pairs with the reset above so each run of stacks is scaled once.
                strコマンド文字列 = strコマンド文字列 & "\H" & sng上下文字サイズ尺度 & "x;"
            End If
            Select Case cbo上文字_右_形式.SelectedIndex
                Case mcon形式_上下      '上下
                    str区切り = "^"
                Case mcon形式_分数      '分数
                    str区切り = "/"
                Case Else               '斜め
                    str区切り = "#"
            End Select
            ' The right stack uses its own format combo; the height is reset only if plain right
            ' text follows.
            strコマンド文字列 = strコマンド文字列 & "\S" & str上文字_右_上付き & str区切り & str上文字_右_下付き & ";"
            If str上文字_右 <> "" Then      '上文字_右の有無
                strコマンド文字列 = strコマンド文字列 & "\H" & sng下文字上下文字サイズ尺度 & "x;"
            End If

        End If
        ' Empty right text adds nothing, so the string can end on a stack.
        strコマンド文字列 = strコマンド文字列 & str上文字_右

        'スペース挿入（下文字が長い場合）
        If bln下文字有り And sng下文字列長 > sng文字列長 Then
            ' Pads the upper line when the lower one is wider, so both lines end at the same
            ' width.
            strコマンド文字列 = strコマンド文字列 & str空白
        End If


        If bln下文字有り = True Then
            '下文字のperand展開
            '下文字左を出力
            If (str下文字_左_上付き <> "" Or str下文字_右_上付き <> "") And (str下文字_左_下付き = "" And str下文字_右_下付き = "") Then
                ' The lower string starts with "\A2;" when it has superscripts but no subscripts,
                ' otherwise with "\A1;"; the rest follows the same layout and height rules as the
                ' upper string.
                str下文字_左_形式 = "\A2;"     '強制開始文字
            Else
                str下文字_左_形式 = "\A1;"
            End If
            ' The variable holds the whole lower text string, not just a format, and is sent only
            ' in the text command below.
            str下文字_左_形式 = str下文字_左_形式 & str下文字_左

            If str下文字_左_上付き <> "" Or str下文字_左_下付き <> "" Then

                '下左付文字展開
                Select Case cbo下文字_左_形式.SelectedIndex
                    Case mcon形式_上下      '上下
                        str区切り = "^"
                    Case mcon形式_分数      '分数
                        str区切り = "/"
                    Case Else               '斜め
                        str区切り = "#"
                End Select
                ' Same scaling as the upper line, using the lower left format combo.
                str下文字_左_形式 = str下文字_左_形式 & "\H" & sng上下文字サイズ尺度 & "x;\S" & str下文字_左_上付き & str区切り & str下文字_左_下付き & ";"

                '高さをもとに戻す
                If str下文字_中 <> "" Or (str下文字_右_上付き = "" And str下文字_右_下付き = "" And str下文字_右 <> "") Then
                    str下文字_左_形式 = str下文字_左_形式 & "\H" & sng下文字上下文字サイズ尺度 & "x;"
                End If
            End If

            '下文字_中の展開
            str下文字_左_形式 = str下文字_左_形式 & str下文字_中

            '下文字_右
            If str下文字_右_上付き <> "" Or str下文字_右_下付き <> "" Then

                '下中_右文字展開
                If (str下文字_中 = "" And str下文字_左_上付き = "" And str下文字_左_下付き = "") Or str下文字_中 <> "" Then
                    str下文字_左_形式 = str下文字_左_形式 & "\H" & sng上下文字サイズ尺度 & "x;"
                End If
                Select Case cbo下文字_右_形式.SelectedIndex
                    Case mcon形式_上下      '上下
                        str区切り = "^"
                    Case mcon形式_分数      '分数
                        str区切り = "/"
                    Case Else               '斜め
                        str区切り = "#"
                End Select
                str下文字_左_形式 = str下文字_左_形式 & "\S" & str下文字_右_上付き & str区切り & str下文字_右_下付き & ";"
                If str下文字_右 <> "" Then      '下文字_右の有無
                    str下文字_左_形式 = str下文字_左_形式 & "\H" & sng下文字上下文字サイズ尺度 & "x;"
                End If

            End If
            str下文字_左_形式 = str下文字_左_形式 & str下文字_右

            'スペース挿入（上文字が長い場合）
            If sng下文字列長 < sng文字列長 Then
                ' Pads the lower line when the upper one is wider; at most one of the two lines
                ' gets padding.
                str下文字_左_形式 = str下文字_左_形式 & str空白
            End If

        End If

        'CAD起動
        ret = 命令準備()
        ' A zero from 命令準備 aborts before any setting or command is sent; the settings and points
        ' were already saved above.
        If ret = 0 Then Exit Sub

        '設定出力
        stu寸法.str名称 = ""
        stu寸法.sng文字サイズ = sng文字サイズ
        stu寸法.sng文字オフセット = sng文字オフセット
        stu寸法.byt矢印種類 = byt矢印種類
        stu寸法.sng矢印サイズ = sng矢印サイズ
        ' The flag is cleared before 文字スタイル設定 and 設定出力_寸法 run; either one returning False stops
        ' the drawing.
        gstu現在スタイルデータ.bln出力済み = False
        bln結果 = 文字スタイル設定(ret, 2)
        If bln結果 = False Then Exit Sub
        bln結果 = 設定出力_寸法(ret, stu寸法, 1)
        If bln結果 = False Then Exit Sub


        Dim strMSG As String
        ' Points are sent as "x,y" with up to four decimals, each followed by vbCr. The empty line
        ' added after the last point ends point input, then the upper text string and two more
        ' vbCr follow.
        strMSG = "_LEADER" & vbCr & gsng基準点1X.ToString("0.####") & "," & gsng基準点1Y.ToString("0.####") & vbCr & gsng基準点2X.ToString("0.####") & "," & gsng基準点2Y.ToString("0.####") & vbCr
        Dim sng文字サイズ用X, sng文字サイズ用Y As Single   '引出線終端座標
        sng文字サイズ用X = gsng基準点2X
        sng文字サイズ用Y = gsng基準点2Y

        ' The text anchor follows the last point in use: point 2, 3 or 4 depending on the count.
        If cbo使用点数.SelectedIndex > mcon使用点数_2点 Then       '3点以上
            strMSG = strMSG & gsng基準点3X.ToString("0.####") & "," & gsng基準点3Y.ToString("0.####") & vbCr
            sng文字サイズ用X = gsng基準点3X
            sng文字サイズ用Y = gsng基準点3Y
            If cbo使用点数.SelectedIndex > mcon使用点数_3点 Then   '4点
                strMSG = strMSG & gsng基準点4X.ToString("0.####") & "," & gsng基準点4Y.ToString("0.####") & vbCr
                sng文字サイズ用X = gsng基準点4X
                sng文字サイズ用Y = gsng基準点4Y
            End If
        End If
        ' Only the upper text goes into the leader command; the lower text is placed separately
        ' below.
        strMSG = strMSG & vbCr & strコマンド文字列 & vbCr & vbCr
        MSG送信(ret, strMSG)

        ' The lower text is placed at the last point moved down by the offset and sideways away
        ' from point 1. For point 1 at (0, 0), last point (50, 20) and offset 1, the anchor is
        ' (51, 19) with TL alignment; a last point left of point 1 gives TR and moves the anchor
        ' left.
        If bln下文字有り = True Then
            '上文字列長があるほう
            sng文字サイズ用Y = sng文字サイズ用Y - sng文字オフセット
            ' Equal X counts as "right", so a vertical final segment puts the text to the right.
            If gsng基準点1X <= sng文字サイズ用X Then           '右
                strMSG = "TL"
                sng文字サイズ用X = sng文字サイズ用X + sng文字オフセット
            Else                                                '左
                strMSG = "TR"
                sng文字サイズ用X = sng文字サイズ用X - sng文字オフセット
            End If
            ' The text command gives the anchor, the J option with TL or TR, the H option with the
            ' text size, the same point again as the opposite corner, then the lower string and
            ' two vbCr.
            strMSG = "-MTEXT" & vbCr & sng文字サイズ用X.ToString("0.####") & "," & sng文字サイズ用Y.ToString("0.####") & vbCr & "J" & vbCr & strMSG & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & sng文字サイズ用X.ToString("0.####") & "," & sng文字サイズ用Y.ToString("0.####") & vbCr & str下文字_左_形式 & vbCr & vbCr
            MSG送信(ret, strMSG)
        End If

    End Sub

    ''' <summary>
    ''' The form is disabled while 基準点指定 runs for the clicked button's number, so no other control
    ''' can be used until it returns. Any sender other than buttons 1 to 3 is treated as point 4.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click, btn基準点2.Click, btn基準点3.Click, btn基準点4.Click
        ' Disabled here and enabled again at the end of this handler.
        Me.Enabled = False
        If sender Is btn基準点1 Then
            基準点指定(Me, 1)
        ElseIf sender Is btn基準点2 Then
            基準点指定(Me, 2)
        ElseIf sender Is btn基準点3 Then
            基準点指定(Me, 3)
        Else
            基準点指定(Me, 4)
        End If
        Me.Enabled = True
    End Sub

End Class
