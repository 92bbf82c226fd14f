''' <summary>
''' Edits the corner treatment of one flange record in the TM_フランジ table, picked by
''' gstu選択データ.lng図形番号. Each of ten corners has a combo offering "無し", "Ｃ面" or "Ｒ面" and a size text
''' box. On load the form fills the combos, reads the row, and enables or disables combos from the
''' row's 二段内径使用, 鍔使用, 中繰り使用 and 前段から斜め flags. Typed sizes are clamped and kept in the msng fields.
''' On 戻る the combo indexes and those fields are written back with one UPDATE, and the form hands
''' over to frmフランジ.
''' </summary>
Public Class frmフランジ角処理
    ''' <summary>
    ''' Shared by データ読込, where the data adapter opens and closes it around Fill, and by データ書込, which
    ''' opens and closes it explicitly.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection            '  データベース用接続オブジェクト生成
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged events raised while データ読込 assigns combo indexes do
    ''' not run 状態変更; データ読込 clears it when it finishes.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' One flag shared by all ten size boxes: set by any TextChanged, cleared by テキスト更新 once it has
    ''' stored a value.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the size box last clicked, so that only the first click into a box selects all its
    ''' text.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' Committed sizes, one per corner; データ書込 saves these and not the text box contents, so a typed
    ''' value reaches the database only after テキスト更新 has stored it.
    ''' </summary>
    Private msng左外角の大きさ As Single
    Private msng鍔右外角の大きさ As Single
    Private msng鍔右内角の大きさ As Single
    Private msng右外角の大きさ As Single
    Private msng左内角の大きさ As Single
    Private msng1段目奥角の大きさ As Single
    Private msng2段目左角の大きさ As Single
    Private msng2段目右角の大きさ As Single
    Private msng中繰り奥角の大きさ As Single
    Private msng右内角の大きさ As Single

    ''' <summary>
    ''' Enables each size label and box only when its combo is past index 0 ("無し"). For the five
    ''' conditional corners the combo must also be enabled, so a disabled combo with, say, index 1
    ''' still leaves its size box off. It relies on the combo Enabled states set in データ読込, so it
    ''' must run after that.
    ''' </summary>
    Private Sub 状態変更()
        Dim aブール値 As Boolean

        '左外角
        If cbo左外角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl左外角の大きさ.Enabled = aブール値
        txt左外角の大きさ.Enabled = aブール値
        '左内角
        If cbo左内角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl左内角の大きさ.Enabled = aブール値
        txt左内角の大きさ.Enabled = aブール値
        '一段目奥角
        If cbo1段目奥角処理.Enabled And cbo1段目奥角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl1段目奥角の大きさ.Enabled = aブール値
        txt1段目奥角の大きさ.Enabled = aブール値
        '二段目左角
        If cbo2段目左角処理.Enabled And cbo2段目左角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl2段目左角の大きさ.Enabled = aブール値
        txt2段目左角の大きさ.Enabled = aブール値
        '中繰り奥角
        If cbo中繰り奥角処理.Enabled And cbo中繰り奥角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl中繰り奥角の大きさ.Enabled = aブール値
        txt中繰り奥角の大きさ.Enabled = aブール値
        '二段目右角
        If cbo2段目右角処理.Enabled And cbo2段目右角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl2段目右角の大きさ.Enabled = aブール値
        txt2段目右角の大きさ.Enabled = aブール値
        '右外角
        If cbo右外角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl右外角の大きさ.Enabled = aブール値
        txt右外角の大きさ.Enabled = aブール値
        '右内角
        If cbo右内角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl右内角の大きさ.Enabled = aブール値
        txt右内角の大きさ.Enabled = aブール値
        '鍔右外角
        If cbo鍔右外角処理.Enabled And cbo鍔右外角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl鍔右外角の大きさ.Enabled = aブール値
        txt鍔右外角の大きさ.Enabled = aブール値
        '鍔右内角
        If cbo鍔右内角処理.Enabled And cbo鍔右内角処理.SelectedIndex <> 0 Then
            aブール値 = True
        Else
            aブール値 = False
        End If
        lbl鍔右内角の大きさ.Enabled = aブール値
        txt鍔右内角の大きさ.Enabled = aブール値
    End Sub

    ''' <summary>
    ''' Order matters here: combo items are added before データ読込 assigns SelectedIndex, and 状態変更 runs
    ''' after the read has set the combo Enabled states.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim HelpProv As New HelpProvider
        With HelpProv
            .HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
            ' F1 on the form opens kurara.chm from the startup folder at the topic keyed by the id
            ' below.
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, CStr(101010))
        End With
        ' Every combo gets the same three items, so the stored 処理 values map to indexes 0 to 2 and
        ' index 0 always means no treatment.
        With Me.cbo左外角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo左内角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo1段目奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo2段目左角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo中繰り奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo2段目右角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo右外角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo右内角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo鍔右外角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        With Me.cbo鍔右内角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        'データベースと接続する。
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        データ読込()
        ' Needed explicitly because the index assignments during データ読込 were ignored by 変更 while
        ' mblnイベント停止 was True.
        Call 状態変更()
        Me.lbl番号_h.Text = gstu選択データ.lng図形番号
        Me.lbl図形名_h.Text = gstu選択データ.str図形名
        ' Assigning the size boxes' Text in データ読込 raised TextChanged and set the flag; clearing it
        ' keeps the loaded values from being treated as user edits.
        mbln編集中 = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the msng fields, the combos and the size boxes from the selected figure's row, then
    ''' sets which conditional combos are usable. Any failure, including no matching row at
    ''' dv.Item(0) or a 処理 value outside 0 to 2, shows the message and ends the application.
    ''' </summary>
    Private Sub データ読込()
        Dim dsImages As New DataSet
        Dim daImages As New OleDb.OleDbDataAdapter
        Dim dv As New DataView
        Dim drv As DataRowView
        Dim blnステータス本中繰り As Boolean

        mblnイベント停止 = True
        Try
            daImages = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
            daImages.Fill(dsImages, "TM_フランジ")
            dv.Table = dsImages.Tables("TM_フランジ")
            drv = dv.Item(0)
            msng左外角の大きさ = drv.Item("左外角の大きさ")
            msng左内角の大きさ = drv.Item("左内角の大きさ")
            msng1段目奥角の大きさ = drv.Item("一段目奥角の大きさ")
            msng2段目左角の大きさ = drv.Item("二段目左角の大きさ")
            msng中繰り奥角の大きさ = drv.Item("中繰り奥角の大きさ")
            msng2段目右角の大きさ = drv.Item("二段目右角の大きさ")
            msng右外角の大きさ = drv.Item("右外角の大きさ")
            msng右内角の大きさ = drv.Item("右内角の大きさ")
            msng鍔右外角の大きさ = drv.Item("鍔右外角の大きさ")
            msng鍔右内角の大きさ = drv.Item("鍔右内角の大きさ")
            Me.cbo左外角処理.SelectedIndex = drv.Item("左外角処理")
            ' "0.####" drops trailing zeros and keeps at most four decimals, so 1.25 shows "1.25"
            ' and 3 shows "3".
            Me.txt左外角の大きさ.Text = msng左外角の大きさ.ToString("0.####")
            Me.cbo左内角処理.SelectedIndex = drv.Item("左内角処理")
            Me.txt左内角の大きさ.Text = msng左内角の大きさ.ToString("0.####")
            Me.cbo1段目奥角処理.SelectedIndex = drv.Item("一段目奥角処理")
            Me.txt1段目奥角の大きさ.Text = msng1段目奥角の大きさ.ToString("0.####")
            Me.cbo2段目左角処理.SelectedIndex = drv.Item("二段目左角処理")
            Me.txt2段目左角の大きさ.Text = msng2段目左角の大きさ.ToString("0.####")
            Me.cbo中繰り奥角処理.SelectedIndex = drv.Item("中繰り奥角処理")
            Me.txt中繰り奥角の大きさ.Text = msng中繰り奥角の大きさ.ToString("0.####")
            Me.cbo2段目右角処理.SelectedIndex = drv.Item("二段目右角処理")
            Me.txt2段目右角の大きさ.Text = msng2段目右角の大きさ.ToString("0.####")
            Me.cbo右外角処理.SelectedIndex = drv.Item("右外角処理")
            Me.txt右外角の大きさ.Text = msng右外角の大きさ.ToString("0.####")
            Me.cbo右内角処理.SelectedIndex = drv.Item("右内角処理")
            Me.txt右内角の大きさ.Text = msng右内角の大きさ.ToString("0.####")
            Me.cbo鍔右外角処理.SelectedIndex = drv.Item("鍔右外角処理")
            Me.txt鍔右外角の大きさ.Text = msng鍔右外角の大きさ.ToString("0.####")
            Me.cbo鍔右内角処理.SelectedIndex = drv.Item("鍔右内角処理")
            Me.txt鍔右内角の大きさ.Text = msng鍔右内角の大きさ.ToString("0.####")
            ' The second-step left corner only applies when a second inner diameter is used.
            Me.lbl2段目左角処理.Enabled = drv.Item("二段内径使用")
            Me.cbo2段目左角処理.Enabled = drv.Item("二段内径使用")
            ' Both flange-lip corners share the 鍔使用 flag, so they are enabled or disabled
            ' together.
            Me.lbl鍔右外角処理.Enabled = drv.Item("鍔使用")
            Me.cbo鍔右外角処理.Enabled = drv.Item("鍔使用")
            Me.lbl鍔右内角処理.Enabled = drv.Item("鍔使用")
            Me.cbo鍔右内角処理.Enabled = drv.Item("鍔使用")
            ' The counterbore back corner is usable only with a counterbore that does not run
            ' diagonally from the previous step.
            If drv.Item("中繰り使用") = True And drv.Item("前段から斜め") = False Then
                blnステータス本中繰り = True
            Else
                blnステータス本中繰り = False
            End If
            lbl中繰り奥角処理.Enabled = blnステータス本中繰り
            cbo中繰り奥角処理.Enabled = blnステータス本中繰り
            ' The first-step back corner exists if either a second inner diameter or a counterbore
            ' is used.
            If drv.Item("二段内径使用") = True Or drv.Item("中繰り使用") = True Then
                blnステータス本中繰り = True
            Else
                blnステータス本中繰り = False
            End If
            lbl1段目奥角処理.Enabled = blnステータス本中繰り
            cbo1段目奥角処理.Enabled = blnステータス本中繰り
            ' The second-step right corner needs both, so it is only ever enabled when the
            ' second-step left combo is also enabled; タブ管理 relies on this.
            If drv.Item("二段内径使用") = True And drv.Item("中繰り使用") = True Then
                blnステータス本中繰り = True
            Else
                blnステータス本中繰り = False
            End If
            lbl2段目右角処理.Enabled = blnステータス本中繰り
            cbo2段目右角処理.Enabled = blnステータス本中繰り
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        ' Only reached on success, since the Catch ends the application.
        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Saves all ten treatment indexes and committed sizes into the selected figure's row. On any
    ''' error it shows the message and ends the application.
    ''' </summary>
    Private Sub データ書込()
        Dim cmd As OleDb.OleDbCommand
        Dim buf As String

        'Aceess データベースを開く
        Try
            Connection.Open()
            ' Sizes come from the msng fields, so an edit still uncommitted in a text box is not
            ' included.
            buf = "UPDATE [TM_フランジ] SET " & _
                  "左外角処理 = " & Me.cbo左外角処理.SelectedIndex & _
                ", 左外角の大きさ = " & msng左外角の大きさ & _
                ", 左内角処理 = " & Me.cbo左内角処理.SelectedIndex & _
                ", 左内角の大きさ = " & msng左内角の大きさ & _
                ", 右外角処理 = " & Me.cbo右外角処理.SelectedIndex & _
                ", 右外角の大きさ = " & msng右外角の大きさ & _
                ", 右内角処理 = " & Me.cbo右内角処理.SelectedIndex & _
                ", 右内角の大きさ = " & msng右内角の大きさ & _
                ", 一段目奥角処理 = " & Me.cbo1段目奥角処理.SelectedIndex & _
                ", 一段目奥角の大きさ = " & msng1段目奥角の大きさ & _
                ", 中繰り奥角処理 = " & Me.cbo中繰り奥角処理.SelectedIndex & _
                ", 中繰り奥角の大きさ = " & msng中繰り奥角の大きさ & _
                ", 二段目左角処理 = " & Me.cbo2段目左角処理.SelectedIndex & _
                ", 二段目左角の大きさ = " & msng2段目左角の大きさ & _
                ", 二段目右角処理 = " & Me.cbo2段目右角処理.SelectedIndex & _
                ", 二段目右角の大きさ = " & msng2段目右角の大きさ & _
                ", 鍔右外角処理 = " & Me.cbo鍔右外角処理.SelectedIndex & _
                ", 鍔右外角の大きさ = " & msng鍔右外角の大きさ & _
                ", 鍔右内角処理 = " & Me.cbo鍔右内角処理.SelectedIndex & _
                ", 鍔右内角の大きさ = " & msng鍔右内角の大きさ & _
                " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"
            cmd = New OleDb.OleDbCommand(buf, Connection)
            cmd.ExecuteNonQuery()
            Connection.Close()
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt左外角の大きさ.KeyPress, txt右外角の大きさ.KeyPress, txt左内角の大きさ.KeyPress, txt右内角の大きさ.KeyPress, txt2段目左角の大きさ.KeyPress, txt2段目右角の大きさ.KeyPress, txt中繰り奥角の大きさ.KeyPress, txt1段目奥角の大きさ.KeyPress, txt鍔右外角の大きさ.KeyPress, txt鍔右内角の大きさ.KeyPress, cbo2段目左角処理.KeyPress, cbo中繰り奥角処理.KeyPress, cbo1段目奥角処理.KeyPress, cbo2段目右角処理.KeyPress, cbo左外角処理.KeyPress, cbo左内角処理.KeyPress, cbo右外角処理.KeyPress, cbo右内角処理.KeyPress, cbo鍔右外角処理.KeyPress, cbo鍔右内角処理.KeyPress
        ' Only Enter is handled; every other key falls through to the control unchanged.
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ' For a size box, the first Enter after typing commits the value and selects all
                ' the text, because テキスト更新 rewrites Text; a second Enter, with everything
                ' selected, moves focus on.
                If TypeOf sender Is TextBox Then
                    With CType(sender, TextBox)
                        Call テキスト更新(sender)
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            Call タブ管理(sender)
                        End If
                    End With
                Else
                    ' On a combo, Enter moves straight to the next control in タブ管理's order.
                    Call タブ管理(sender)
                End If
                ' Marks the Enter key as handled so the control does no default processing of it.
                e.Handled = True
        End Select
    End Sub

    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt左外角の大きさ.Enter, txt右外角の大きさ.Enter, txt左内角の大きさ.Enter, txt右内角の大きさ.Enter, txt2段目左角の大きさ.Enter, txt2段目右角の大きさ.Enter, txt中繰り奥角の大きさ.Enter, txt1段目奥角の大きさ.Enter, txt鍔右外角の大きさ.Enter, txt鍔右内角の大きさ.Enter
        ' Selecting everything on entry lets a new value be typed over the old one.
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt左外角の大きさ.MouseDown, txt右外角の大きさ.MouseDown, txt左内角の大きさ.MouseDown, txt右内角の大きさ.MouseDown, txt2段目左角の大きさ.MouseDown, txt2段目右角の大きさ.MouseDown, txt中繰り奥角の大きさ.MouseDown, txt1段目奥角の大きさ.MouseDown, txt鍔右外角の大きさ.MouseDown, txt鍔右内角の大きさ.MouseDown
        With CType(sender, TextBox)
            ' Only the first click into a box selects all; later clicks in the same box place the
            ' caret normally.
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左外角の大きさ.Leave, txt右外角の大きさ.Leave, txt左内角の大きさ.Leave, txt右内角の大きさ.Leave, txt2段目左角の大きさ.Leave, txt2段目右角の大きさ.Leave, txt中繰り奥角の大きさ.Leave, txt1段目奥角の大きさ.Leave, txt鍔右外角の大きさ.Leave, txt鍔右内角の大きさ.Leave
        With CType(sender, TextBox)
            ' Clearing the name makes the next click after returning to this box select all again.
            If mstrTarget = .Name Then
                'テキストボックスから離れても全選択にしたい
                mstrTarget = ""
            End If
        End With
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt左外角の大きさ.TextChanged, txt右外角の大きさ.TextChanged, txt左内角の大きさ.TextChanged, txt右内角の大きさ.TextChanged, txt2段目左角の大きさ.TextChanged, txt2段目右角の大きさ.TextChanged, txt中繰り奥角の大きさ.TextChanged, txt1段目奥角の大きさ.TextChanged, txt鍔右外角の大きさ.TextChanged, txt鍔右内角の大きさ.TextChanged
        'テキストボックスの内容が変化している事を記憶
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt左外角の大きさ.Validating, txt右外角の大きさ.Validating, txt左内角の大きさ.Validating, txt右内角の大きさ.Validating, txt2段目左角の大きさ.Validating, txt2段目右角の大きさ.Validating, txt中繰り奥角の大きさ.Validating, txt1段目奥角の大きさ.Validating, txt鍔右外角の大きさ.Validating, txt鍔右内角の大きさ.Validating
        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Commits a size box when the shared edit flag is set. It starts from the box's stored value,
    ''' so text that is not numeric reverts to it. Numeric text is clamped: "12345" becomes
    ''' 9999.999, "-3" becomes 0, "2.5" is kept. The result is shown with "0.####" and stored back
    ''' into the matching msng field.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim sng As Single
        With CType(sender, TextBox)
            If mbln編集中 = True Then
                ' The box is picked by control name; any name not listed falls to the 鍔右内角 field,
                ' in both this Select and the one below.
                Select Case .Name
                    Case "txt左外角の大きさ" : sng = msng左外角の大きさ
                    Case "txt左内角の大きさ" : sng = msng左内角の大きさ
                    Case "txt1段目奥角の大きさ" : sng = msng1段目奥角の大きさ
                    Case "txt2段目左角の大きさ" : sng = msng2段目左角の大きさ
                    Case "txt中繰り奥角の大きさ" : sng = msng中繰り奥角の大きさ
                    Case "txt2段目右角の大きさ" : sng = msng2段目右角の大きさ
                    Case "txt右外角の大きさ" : sng = msng右外角の大きさ
                    Case "txt右内角の大きさ" : sng = msng右内角の大きさ
                    Case "txt鍔右外角の大きさ" : sng = msng鍔右外角の大きさ
                    Case Else : sng = msng鍔右内角の大きさ
                End Select

                If IsNumeric(.Text) Then
                    If CDbl(.Text) > 9999.999F Then
                        sng = 9999.999
                    ElseIf CDbl(.Text) < 0 Then
                        sng = 0
                    Else
                        sng = .Text
                    End If
                End If
                ' Setting Text raises TextChanged and sets the flag again, which is why the flag
                ' is cleared only after this line.
                .Text = sng.ToString("0.####")
                Select Case .Name
                    Case "txt左外角の大きさ" : msng左外角の大きさ = sng
                    Case "txt左内角の大きさ" : msng左内角の大きさ = sng
                    Case "txt1段目奥角の大きさ" : msng1段目奥角の大きさ = sng
                    Case "txt2段目左角の大きさ" : msng2段目左角の大きさ = sng
                    Case "txt中繰り奥角の大きさ" : msng中繰り奥角の大きさ = sng
                    Case "txt2段目右角の大きさ" : msng2段目右角の大きさ = sng
                    Case "txt右外角の大きさ" : msng右外角の大きさ = sng
                    Case "txt右内角の大きさ" : msng右内角の大きさ = sng
                    Case "txt鍔右外角の大きさ" : msng鍔右外角の大きさ = sng
                    Case Else : msng鍔右内角の大きさ = sng
                End Select
                mbln編集中 = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Moves focus in a fixed loop: 左外, 鍔右外, 鍔右内, 右外, 左内, 1段目奥, 2段目左, 2段目右, 中繰り奥, 右内, then back to
    ''' 左外. Each combo first goes to its own size box when that box can take focus. Controls that
    ''' cannot take focus, such as disabled ones, are skipped by falling through to the next
    ''' candidate.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo左外角処理 Then
            If txt左外角の大きさ.CanFocus Then
                Me.txt左外角の大きさ.Focus()
            ElseIf Me.cbo鍔右外角処理.CanFocus Then
                Me.cbo鍔右外角処理.Focus()
            Else
                Me.cbo右外角処理.Focus()
            End If
        ElseIf sender Is txt左外角の大きさ Then
            If Me.cbo鍔右外角処理.CanFocus Then
                Me.cbo鍔右外角処理.Focus()
            Else
                Me.cbo右外角処理.Focus()
            End If
        ElseIf sender Is cbo鍔右外角処理 Then
            If txt鍔右外角の大きさ.CanFocus Then
                Me.txt鍔右外角の大きさ.Focus()
            Else
                Me.cbo鍔右内角処理.Focus()
            End If
        ElseIf sender Is txt鍔右外角の大きさ Then
            Me.cbo鍔右内角処理.Focus()
        ElseIf sender Is cbo鍔右内角処理 Then
            If txt鍔右内角の大きさ.CanFocus Then
                Me.txt鍔右内角の大きさ.Focus()
            Else
                Me.cbo右外角処理.Focus()
            End If
        ElseIf sender Is txt鍔右内角の大きさ Then
            Me.cbo右外角処理.Focus()
        ElseIf sender Is cbo右外角処理 Then
            If txt右外角の大きさ.CanFocus Then
                Me.txt右外角の大きさ.Focus()
            Else
                Me.cbo左内角処理.Focus()
            End If
        ElseIf sender Is txt右外角の大きさ Then
            Me.cbo左内角処理.Focus()
        ElseIf sender Is cbo左内角処理 Then
            If txt左内角の大きさ.CanFocus Then
                Me.txt左内角の大きさ.Focus()
            ElseIf Me.cbo1段目奥角処理.CanFocus Then
                Me.cbo1段目奥角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is txt左内角の大きさ Then
            If Me.cbo1段目奥角処理.CanFocus Then
                Me.cbo1段目奥角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is cbo1段目奥角処理 Then
            If txt1段目奥角の大きさ.CanFocus Then
                Me.txt1段目奥角の大きさ.Focus()
            ElseIf Me.cbo2段目左角処理.CanFocus Then
                Me.cbo2段目左角処理.Focus()
            ElseIf Me.cbo中繰り奥角処理.CanFocus Then
                Me.cbo中繰り奥角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is txt1段目奥角の大きさ Then
            If Me.cbo2段目左角処理.CanFocus Then
                Me.cbo2段目左角処理.Focus()
            ElseIf Me.cbo中繰り奥角処理.CanFocus Then
                Me.cbo中繰り奥角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is cbo2段目左角処理 Then
            If txt2段目左角の大きさ.CanFocus Then
                Me.txt2段目左角の大きさ.Focus()
            ElseIf Me.cbo2段目右角処理.CanFocus Then
                Me.cbo2段目右角処理.Focus()
            Else
                ' When 2段目右 is unusable but 2段目左 is usable, no counterbore is in use, so 中繰り奥 is
                ' unusable as well and can be skipped.
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is txt2段目左角の大きさ Then
            If Me.cbo2段目右角処理.CanFocus Then
                Me.cbo2段目右角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is cbo2段目右角処理 Then
            If txt2段目右角の大きさ.CanFocus Then
                Me.txt2段目右角の大きさ.Focus()
            ElseIf Me.cbo中繰り奥角処理.CanFocus Then
                Me.cbo中繰り奥角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is txt2段目右角の大きさ Then
            If Me.cbo中繰り奥角処理.CanFocus Then
                Me.cbo中繰り奥角処理.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is cbo中繰り奥角処理 Then
            If txt中繰り奥角の大きさ.CanFocus Then
                Me.txt中繰り奥角の大きさ.Focus()
            Else
                Me.cbo右内角処理.Focus()
            End If
        ElseIf sender Is txt中繰り奥角の大きさ Then
            Me.cbo右内角処理.Focus()
        ElseIf sender Is cbo右内角処理 Then
            If txt右内角の大きさ.CanFocus Then
                Me.txt右内角の大きさ.Focus()
            Else
                Me.cbo左外角処理.Focus()
            End If
        ElseIf sender Is txt右内角の大きさ Then
            Me.cbo左外角処理.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the size box enable states on every combo change made by the user, but not while
    ''' データ読込 is filling the form.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo1段目奥角処理.SelectedIndexChanged, cbo2段目左角処理.SelectedIndexChanged, cbo2段目右角処理.SelectedIndexChanged, cbo中繰り奥角処理.SelectedIndexChanged, cbo右内角処理.SelectedIndexChanged, cbo左外角処理.SelectedIndexChanged, cbo右外角処理.SelectedIndexChanged, cbo左内角処理.SelectedIndexChanged, cbo鍔右外角処理.SelectedIndexChanged, cbo鍔右内角処理.SelectedIndexChanged
        If mblnイベント停止 = True Then Exit Sub
        Call 状態変更()
    End Sub

    ''' <summary>
    ''' Saves before leaving, then opens a new frmフランジ and closes this form; the shown code has no
    ''' path that closes the form without saving.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        With CType(sender, Button)
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Call データ書込()
            Dim FormA = New 作図ツール.frmフランジ
            FormA.Show()
            Me.Close()
        End With
    End Sub
End Class
