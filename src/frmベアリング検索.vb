' Searches the global bearing table gstuベアリング by any mix of outer diameter, inner diameter and
' width typed into three text boxes, and lists the matches in a True DBGrid. When the user picks a
' row, the form writes its type group and position into TM_ベアリング, then opens frmベアリング. The typed
' values pass through テキスト更新, which runs on Enter or Validating and sets a value and a blank flag
' for each criterion. データ読込 runs at load and on each 検索 click; it fills the shared gstu適合ベアリング and
' gint適合ベアリング数. Two hidden grid columns carry each match's array indices forward to データ書込.
Option Explicit On

Public Class frmベアリング検索
    'FileName = Kurara  "frmベアリング検索.vb"

    Private Const mconCol_呼び As Integer = 0
    Private Const mconCol_外径 As Integer = 1
    Private Const mconCol_内径 As Integer = 2
    Private Const mconCol_長さ As Integer = 3
    Private Const mconCol_重量 As Integer = 4
    Private Const mconCol_型種類 As Integer = 5
    Private Const mconCol_番号 As Integer = 6

    Private Const mcon行数 As Integer = 20

    ''' <summary>
    ''' Set True while データ読込 rebuilds the grid and set back to False once it finishes, including
    ''' when no rows match.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by every TextChanged. テキスト更新 reparses a box only while this is True, so an Enter
    ''' followed by Validating does not convert the same text twice.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Name of the text box a mouse click has already entered, so that only the first click in that
    ''' box selects all its text.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' For each criterion, the NULL flag True means the box is blank and the criterion is ignored.
    ''' The Single value beside it is used only when the flag is False.
    ''' </summary>
    Private mbln外径NULL As Boolean
    Private msng外径 As Single
    Private mbln内径NULL As Boolean
    Private msng内径 As Single
    Private mbln幅NULL As Boolean
    Private msng幅 As Single

    ''' <summary>
    ''' Resets all three criteria to blank before the first データ読込. The grid therefore opens empty
    ''' and 入力 starts disabled.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'FileName = Kurara  "frmベアリング検索.vb"

        Dim objhlp As New HelpProvider

        ' F1 on the form opens topic 101010 of kurara.chm, found in the application's startup
        ' folder.
        objhlp.HelpNamespace = Application.StartupPath + "\kurara.chm"
        objhlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        objhlp.SetHelpKeyword(Me, "101010")

        mstrTarget = ""
        mbln外径NULL = True
        mbln内径NULL = True
        mbln幅NULL = True

        mbln編集中 = False
        データ読込()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the grid, then scans every type group for rows whose set criteria all match exactly.
    ''' It copies the hits into gstu適合ベアリング and shows them with their indices in the hidden columns.
    ''' </summary>
    Private Sub データ読込()
        'FileName = Kurara  frmベアリング検索.vb"

        Dim bln適合 As Boolean
        Dim byt種類 As Byte
        Dim byt数量 As Byte
        ' These arrays run parallel to gstu適合ベアリング, indexed by match number. They hold each
        ' match's type group and its position within that group.
        Dim byt型種類(999) As Byte
        Dim byt型番号(999) As Byte

        Dim int行 As Integer
        Dim dtaView As New DataView

        mblnイベント停止 = True

        ' Deletes the top row until none remain, so results from the previous search never mix
        ' with new ones.
        Do While tdbgベアリング.RowCount > 0
            tdbgベアリング.Row = 0
            tdbgベアリング.Delete()
        Loop

        Try
            ' The columns are added once: this runs again on every 検 索.
            If tdbgベアリング.Columns.Count = 0 Then
            With tdbgベアリング.Columns
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("呼び", GetType(System.String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("外径", GetType(System.Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("内径", GetType(System.Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("幅", GetType(System.Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("重量", GetType(System.Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("型種類", GetType(System.Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Byte)))
            End With
            End If

            With tdbgベアリング
                '各行背景色の設定を行う
                .SetDataBinding()               'グリッドの再表示
                .AlternatingRows = True         '各行背景色設定ＯＮ
                .EvenRowStyle.BackColor = Color.Honeydew    '偶数行背景色をﾊｲﾗｲﾄ

                .AllowAddNew = False

                'グリッド機能使用の制限
                .AllowSort = False              'ソートの使用を禁止
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None  '行サイズの変更を禁止
                .AllowColMove = False           '列移動の使用を禁止
                .AllowColSelect = False         '列選択の使用を禁止
                .WrapCellPointer = True         'カーソル移動の設定
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None 'カーソルの複数選択を不能にする
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None 'スクロールバーの設定
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always 'スクロールバーの設定
                .Height = 318
                .Width = 261        'tdbg.Font.Sizeに*2を掛けたら整数値でないと警告でる
            End With

            With tdbgベアリング.Splits(0)
                '列幅の調整
                Dim int列 As Integer
                ' Every column is locked, so the grid serves only for choosing a row.
                For int列 = 0 To tdbgベアリング.Columns.Count - 1
                    .DisplayColumns(int列).AllowSizing = False
                    .DisplayColumns(int列).Locked = True
                    .DisplayColumns(int列).Style.BackColor = System.Drawing.SystemColors.ButtonFace
                Next

                '列の表示設定
                .DisplayColumns(mconCol_呼び).Visible = True
                .DisplayColumns(mconCol_外径).Visible = True
                .DisplayColumns(mconCol_内径).Visible = True
                .DisplayColumns(mconCol_長さ).Visible = True
                .DisplayColumns(mconCol_重量).Visible = True
                .DisplayColumns(mconCol_型種類).Visible = False
                .DisplayColumns(mconCol_番号).Visible = False

                '列の表示幅設定
                .DisplayColumns(mconCol_呼び).Width = 50        'tdbgから幅設定
                .DisplayColumns(mconCol_外径).Width = 40        'tdbgから幅設定
                .DisplayColumns(mconCol_内径).Width = 40        'tdbgから幅設定
                .DisplayColumns(mconCol_長さ).Width = 40        'tdbgから幅設定
                .DisplayColumns(mconCol_重量).Width = 50        'tdbgから幅設定
            End With

            '検索処理ここから---------------------------------------------------------------------------------------------------------

            '検索用ベアリングカウンタ初期化
            gint適合ベアリング数 = 0

            ' With all three boxes blank, nothing is searched and the count stays 0. The grid does
            ' not list the whole table.
            If mbln外径NULL = False Or _
               mbln内径NULL = False Or _
               mbln幅NULL = False Then

                '検索処理
                For byt種類 = 0 To 15
                    ' The upper bound gbytベアリング数(byt種類) is itself visited, so it acts as the last
                    ' index of the group.
                    For byt数量 = 0 To gbytベアリング数(byt種類)
                        ' The criteria are combined with AND, using exact Single equality.
                        ' Example: outer diameter 35, inner blank, width 11 matches only rows with
                        ' sng外径 = 35 and sng長さ = 11. The width box is compared against sng長さ.
                        bln適合 = True
                        '外径
                        If mbln外径NULL = False Then
                            If gstuベアリング(byt種類, byt数量).sng外径 <> msng外径 Then
                                bln適合 = False
                            End If
                        End If
                        '内径
                        If mbln内径NULL = False And bln適合 = True Then
                            If gstuベアリング(byt種類, byt数量).sng内径 <> msng内径 Then
                                bln適合 = False
                            End If
                        End If
                        '長さ
                        If mbln幅NULL = False And bln適合 = True Then
                            If gstuベアリング(byt種類, byt数量).sng長さ <> msng幅 Then
                                bln適合 = False
                            End If
                        End If

                        '検索部
                        If bln適合 = True Then
                            With gstu適合ベアリング(gint適合ベアリング数)
                                .str呼び = gstuベアリング(byt種類, byt数量).str呼び
                                .sng外径 = gstuベアリング(byt種類, byt数量).sng外径
                                .sng内径 = gstuベアリング(byt種類, byt数量).sng内径
                                .sng長さ = gstuベアリング(byt種類, byt数量).sng長さ
                                .sng重量 = gstuベアリング(byt種類, byt数量).sng重量
                            End With
                            ' The indices are saved with the match so that データ書込 can identify the
                            ' bearing without searching again.
                            byt型種類(gint適合ベアリング数) = byt種類          '型種、番号を先に保存しておく
                            byt型番号(gint適合ベアリング数) = byt数量
                            gint適合ベアリング数 += 1
                        End If
                    Next
                Next
            End If

            ' Exit Try leaves 入力 disabled and skips filling the grid, but mblnイベント停止 is still
            ' cleared after End Try.
            If gint適合ベアリング数 = 0 Then
                btn入力.Enabled = False
                Exit Try
            Else
                btn入力.Enabled = True
                tdbgベアリング.AddRows(gint適合ベアリング数)
                For int行 = 0 To gint適合ベアリング数 - 1
                    tdbgベアリング(int行, mconCol_呼び) = gstu適合ベアリング(int行).str呼び
                    ' Values go in as "0.####" text: 6.35 shows as 6.35 and 10 shows as 10, with
                    ' no trailing zeros.
                    tdbgベアリング(int行, mconCol_外径) = gstu適合ベアリング(int行).sng外径.ToString("0.####")
                    tdbgベアリング(int行, mconCol_内径) = gstu適合ベアリング(int行).sng内径.ToString("0.####")
                    tdbgベアリング(int行, mconCol_長さ) = gstu適合ベアリング(int行).sng長さ.ToString("0.####")
                    tdbgベアリング(int行, mconCol_重量) = gstu適合ベアリング(int行).sng重量.ToString("0.####")
                    tdbgベアリング(int行, mconCol_型種類) = byt型種類(int行)
                    tdbgベアリング(int行, mconCol_番号) = byt型番号(int行)
                Next
            End If

            '検索処理ここまで---------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            ' Any exception shows its message and then End stops the whole application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Loads the TM_ベアリング rows with 作図番号 = 1 and edits the first one. 作図種類 gets the current grid
    ''' row's type group, and that group's 呼び_ column gets its position. A table with no such row
    ''' throws on Item(0) and ends the application through the Catch.
    ''' </summary>
    Private Sub データ書込()
        'FileName = Kurara  frmベアリング検索.vb"

        Dim cnn As New System.Data.OleDb.OleDbConnection
        Dim dts As New System.Data.DataSet
        Dim dta As New System.Data.OleDb.OleDbDataAdapter
        Dim dtv As New DataView
        Dim dtr As DataRowView
        Dim cmd As New System.Data.OleDb.OleDbCommandBuilder

        Try
            cnn.ConnectionString = gstr接続文字列
            dta = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_ベアリング WHERE 作図番号 = 1;", cnn)
            dta.Fill(dts, "TM_ベアリング")

            dtv.Table = dts.Tables("TM_ベアリング")

            dtr = dtv.Item(0)
            dtr.Item("作図種類") = tdbgベアリング.Columns(mconCol_型種類).Value
            ' Example: a selected row with type 2 and number 5 sets 作図種類 = 2 and 呼び_6300 = 5. The
            ' other 呼び_ columns keep their stored values.
            Select Case tdbgベアリング.Columns(mconCol_型種類).Value
                Case 0
                    dtr.Item("呼び_6000") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 1
                    dtr.Item("呼び_6200") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 2
                    dtr.Item("呼び_6300") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 3
                    dtr.Item("呼び_6400") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 4
                    dtr.Item("呼び_6800") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 5
                    dtr.Item("呼び_6900") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 6
                    dtr.Item("呼び_7000") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 7
                    dtr.Item("呼び_7200") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 8
                    dtr.Item("呼び_7300") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 9
                    dtr.Item("呼び_5200") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 10
                    dtr.Item("呼び_5300") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 11
                    dtr.Item("呼び_51100") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 12
                    dtr.Item("呼び_51200") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 13
                    dtr.Item("呼び_51300") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 14
                    dtr.Item("呼び_51400") = tdbgベアリング.Columns(mconCol_番号).Value
                Case 15
                    dtr.Item("呼び_2900") = tdbgベアリング.Columns(mconCol_番号).Value
            End Select
            ' The command builder must be linked to the adapter before Update, so that it can
            ' generate the UPDATE command from the SELECT.
            cmd.DataAdapter = dta
            dta.Update(dts, "TM_ベアリング")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter first commits the typed value. If the text is not fully selected, Enter selects all of
    ''' it; a second Enter, with everything selected, moves to the next field. Setting Text in
    ''' テキスト更新 clears the selection, so typing 35 and pressing Enter selects "35", and Enter again
    ''' moves to txt内径.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt外径.KeyPress, txt内径.KeyPress, txt幅.KeyPress
        'FileName = Kurara  frmベアリング検索.vb"

        Dim int文字コード As Short = Asc(e.KeyChar)
        Select Case int文字コード
            Case 13     'Enter
                Dim txtWork As TextBox
                txtWork = CType(sender, TextBox)

                テキスト更新(sender)

                If txtWork.SelectionLength <> Len(txtWork.Text) Then
                    txtWork.SelectionStart = 0
                    txtWork.SelectionLength = Len(txtWork.Text)
                Else
                    タブ管理(sender)
                End If
                ' Marks the key handled, so the Enter character is not passed on to the text box.
                e.Handled = True        '１文字も表示しない
        End Select
    End Sub

    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt外径.Enter, txt内径.Enter, txt幅.Enter
        'FileName = Kurara frmベアリング検索.vb"

        Dim txtWork As TextBox
        txtWork = CType(sender, TextBox)
        txtWork.SelectAll()
    End Sub

    ''' <summary>
    ''' A click that follows a move into the box selects all its text once. Later clicks in the same
    ''' box are left alone until Leave clears mstrTarget.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt外径.MouseDown, txt内径.MouseDown, txt幅.MouseDown
        'FileName = Kurara  frmベアリング検索.vb"

        Dim txtWork As TextBox
        txtWork = CType(sender, TextBox)
        If mstrTarget <> txtWork.Name Then
            mstrTarget = txtWork.Name
            txtWork.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt幅.Leave, txt内径.Leave, txt外径.Leave
        'FileName = Kurara  frmベアリング検索.vb"
        Dim txtWork As TextBox
        txtWork = CType(sender, TextBox)
        If mstrTarget = txtWork.Name Then
            mstrTarget = ""
        End If
    End Sub

    ''' <summary>
    ''' Programmatic changes count as well, including the Text rewrite inside テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt外径.TextChanged, txt内径.TextChanged, txt幅.TextChanged
        'FileName = Kurara  frmベアリング検索.vb"

        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt外径.Validating, txt内径.Validating, txt幅.Validating
        'FileName = Kurara  frmベアリング検索.vb"

        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' A blank box sets the NULL flag. Otherwise the number is clamped to 0.001–9999.999 and the
    ''' box is rewritten as "0.####". Example: 12345 becomes 9999.999, and 0 or -3 becomes 0.001.
    ''' Non-numeric text leaves the stored value unchanged and puts that value back in the box.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        'FileName = Kurara  frmベアリング検索.vb"

        Dim txtWork As TextBox
        txtWork = CType(sender, TextBox)

        If mbln編集中 = True Then
            Select Case txtWork.Name
                Case "txt外径"
                    If txtWork.Text = "" Then
                        mbln外径NULL = True
                        txtWork.Text = ""
                    Else
                        mbln外径NULL = False
                        If IsNumeric(txtWork.Text) = True Then
                            If CDbl(txtWork.Text) > CSng(9999.999) Then
                                msng外径 = 9999.999
                            ElseIf CDbl(txtWork.Text) < CSng(0.001) Then
                                msng外径 = CSng(0.001)
                            Else
                                msng外径 = CSng(txtWork.Text)
                            End If
                        End If
                        txtWork.Text = msng外径.ToString("0.####")
                    End If
                Case "txt内径"
                    If txtWork.Text = "" Then
                        mbln内径NULL = True
                        txtWork.Text = ""
                    Else
                        mbln内径NULL = False
                        If IsNumeric(txtWork.Text) = True Then
                            If CDbl(txtWork.Text) > CSng(9999.999) Then
                                msng内径 = 9999.999
                            ElseIf CDbl(txtWork.Text) < CSng(0.001) Then
                                msng内径 = CSng(0.001)
                            Else
                                msng内径 = CSng(txtWork.Text)
                            End If
                        End If
                        txtWork.Text = msng内径.ToString("0.####")
                    End If
                Case "txt幅"
                    If txtWork.Text = "" Then
                        mbln幅NULL = True
                        txtWork.Text = ""
                    Else
                        mbln幅NULL = False
                        If IsNumeric(txtWork.Text) = True Then
                            If CDbl(txtWork.Text) > CSng(9999.999) Then
                                msng幅 = 9999.999
                            ElseIf CDbl(txtWork.Text) < CSng(0.001) Then
                                msng幅 = CSng(0.001)
                            Else
                                msng幅 = CSng(txtWork.Text)
                            End If
                        End If
                        txtWork.Text = msng幅.ToString("0.####")
                    End If
            End Select
            ' Cleared after the Text assignment, because that assignment itself raised TextChanged
            ' and set the flag again.
            mbln編集中 = False
        End If
    End Sub

    ''' <summary>
    ''' Moves focus along the fixed order outer diameter, inner diameter, width, grid.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        'FileName = Kurara  frmベアリング検索.vb"

        If sender Is Me.txt外径 Then
            Me.txt内径.Focus()
        ElseIf sender Is Me.txt内径 Then
            Me.txt幅.Focus()
        ElseIf sender Is Me.txt幅 Then
            Me.tdbgベアリング.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the 重量 cell of the last row sends focus back to txt外径, closing the input cycle.
    ''' </summary>
    Private Sub tdbgベアリング_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbgベアリング.KeyPress
        'FileName = Kurara  frmベアリング検索.vb"

        If tdbgベアリング.Col = mconCol_重量 And tdbgベアリング.Row = tdbgベアリング.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = Chr(13) Then      'Enterキー
                Me.txt外径.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both buttons open frmベアリング and close this form, but only 入力 writes the selection. 入力 is
    ''' enabled only when the search found at least one row.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn入力.Click, btn戻る.Click
        'FileName = Kurara  frmベアリング検索.vb"

        Dim btnWork As Button

        btnWork = CType(sender, Button)
        Me.Cursor = Cursors.WaitCursor

        If btnWork.Name = "btn入力" Then
            データ書込()
        End If

        Dim frmBearingN As New frmベアリング
        frmBearingN.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking a result row does the same as 入力: it writes the current row and moves on.
    ''' </summary>
    Private Sub tdbgベアリング_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbgベアリング.DoubleClick
        'FileName = Kurara  frmベアリング検索.vb"

        If gint適合ベアリング数 = 0 Then
            Exit Sub
        End If

        データ書込()

        Dim frmBearingN As New frmベアリング
        frmBearingN.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the button takes focus from the text box, which raises its Validating event first.
    ''' Any pending edit is therefore committed before the search runs.
    ''' </summary>
    Private Sub btn検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn検索.Click
        'FileName = Kurara  frmベアリング検索.vb"

        データ読込()
    End Sub
End Class
