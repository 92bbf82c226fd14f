''' <summary>
''' Lets the user edit the ordered remark lines of the selected frame part in a grid, and saves them
''' to the TM_枠部品備考 table. On load the part name is looked up, データ読込 fills a DataSet through an
''' adapter and binds a view sorted by 順番 to the grid, and 状態変更 sets which buttons and new-row entry
''' are allowed. データ書込 reuses the adapter that データ読込 creates, so loading must run before any save.
''' Saves happen when a new row starts, after a deletion and on the back button. The move buttons
''' swap 順番 values between adjacent rows and depend on 順番 running 1, 2, 3 in view order.
''' </summary>
Public Class frm枠部品備考入力
#Region "定数"
    ''' <summary>
    ''' Column indices follow the order in which データ読込 adds the grid columns; btn削除_Click also
    ''' hard-codes 2 as the 順番 index.
    ''' </summary>
    Const mconCol_通し番号 = 0
    Const mconCol_枠部品番号 = 1
    Const mconCol_順番 = 2
    Const mconCol_備考 = 3
    Const mcon行数 = 30 '表示行数
#End Region
#Region "変数"
    Private Connection As New OleDb.OleDbConnection
    Private setクララ As New DataSet
    Private ada備考 As OleDb.OleDbDataAdapter
    Private vie備考 As New DataView
#End Region
    Private Sub 状態変更()
        Dim blnENB As Boolean
        ' Moving and deleting need at least one row, and new rows can be added only while there
        ' are fewer than 250.
        blnENB = tdbg備考.RowCount > 0
        Me.btn上移動.Enabled = blnENB
        Me.btn下移動.Enabled = blnENB
        Me.btn削除.Enabled = blnENB
        blnENB = tdbg備考.RowCount < 250
        Me.tdbg備考.AllowAddNew = blnENB
    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim HelpProvider As New System.Windows.Forms.HelpProvider
        HelpProvider.HelpNamespace = Application.StartupPath() & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "207050")

        Dim i As Integer
        Dim q As String = ""

        ' Searches the global part number array in order; if nothing matches, the label is left
        ' empty.
        For i = 0 To gbyt枠部品数 - 1 Step 1
            If gstu選択データ.byt枠部品番号 = gbyt枠部品番号(i) Then
                q = gstr枠部品名(i)
                Exit For
            End If
        Next
        Me.lbl品名_h.Text = q

        Call データ読込()
        Call 状態変更()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub データ読込()
        Dim ExErr As Exception

        Try
            Connection.ConnectionString = gstr接続文字列
            ' The byte part number is concatenated into the SQL, so only this part's remarks are
            ' loaded.
            ada備考 = New OleDb.OleDbDataAdapter _
                ("SELECT * FROM TM_枠部品備考 WHERE 枠部品番号 = " _
                    & gstu選択データ.byt枠部品番号, Connection)

            ada備考.Fill(setクララ, "TM_枠部品備考")
            vie備考.Table = setクララ.Tables("TM_枠部品備考")
            ' Sorting by 順番 makes a grid row's index follow its order, which the move buttons
            ' depend on.
            vie備考.Sort = "順番"
            With tdbg備考.Columns
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("通し番号", GetType(Integer)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("枠部品番号", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("備考", GetType(String)))
            End With
            With tdbg備考
                .Columns(mconCol_通し番号).DataField = "通し番号"
                .Columns(mconCol_枠部品番号).DataField = "枠部品番号"
                .Columns(mconCol_順番).DataField = "順番"
                .Columns(mconCol_備考).DataField = "備考"

                .SetDataBinding(Me.vie備考, "", True)

                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowAddNew = True
                .AllowSort = False
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None

                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always
                .Height = 468
                .Width = 237
            End With
            With tdbg備考.Splits(0)
                .DisplayColumns(mconCol_備考).Visible = True
                .DisplayColumns(mconCol_備考).AllowSizing = False
                .DisplayColumns(mconCol_備考).Width = 200
            End With
        Catch ExErr
            ' Any load error shows its message, and End then stops the whole application.
            Result = MsgBox(ExErr.Message, vbCritical, "異常終了")
            End
        End Try
    End Sub

    Private Sub データ書込()
        ' The command builder derives insert, update and delete commands from the adapter's
        ' SELECT, and Update then writes every pending row change in the table.
        Dim builder備考 As New OleDb.OleDbCommandBuilder

        Try
            builder備考.DataAdapter = Me.ada備考
            ada備考.Update(Me.setクララ, "TM_枠部品備考")
        Catch ExErr As Exception
            ' A failed save also ends the application after the message.
            Result = MsgBox(ExErr.Message, vbCritical, "異常終了")
            End
        End Try
    End Sub

    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor

        ' Changes are saved before the parts are reloaded and the part entry form is opened.
        Call データ書込()
        Call 枠部品読込()

        Dim frm枠部品入力 As New frm枠部品入力
        frm枠部品入力.Show()
        Me.Close()
    End Sub

    Private Sub tdbg備考_AfterInsert(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg備考.AfterInsert
        Call 状態変更()
    End Sub

    Private Sub tdbg備考_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg備考.AfterColUpdate
        Dim p As String

        ' A blank cell becomes DBNull. Other text is cut to 20 characters before each CRLF becomes
        ' one space, so the result never exceeds 20 characters. For example, 25 typed characters
        ' keep only the first 20.
        If Me.tdbg備考.Columns(e.ColIndex).Value = "" Then
            Me.tdbg備考.Columns(e.ColIndex).Value = DBNull.Value
        Else
            p = Strings.Left(CType(Me.tdbg備考.Columns(e.ColIndex).Value, String), 20)
            Me.tdbg備考.Columns(e.ColIndex).Value = p.Replace(vbCrLf, " ")
        End If
        Me.tdbg備考.Update()
    End Sub

    Private Sub tdbg備考_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg備考.OnAddNew

        ' Pending edits are saved before the new row's serial number and order are fetched. The
        ' order lookup is narrowed to the current part number.
        Call データ書込()

        With Me.tdbg備考
            .Columns(mconCol_通し番号).Value = 番号検索("TM_枠部品備考", "通し番号")
            .Columns(mconCol_枠部品番号).Value = gstu選択データ.byt枠部品番号
            .Columns(mconCol_順番).Value = 絞込み番号検索("TM_枠部品備考", "順番", "枠部品番号", gstu選択データ.byt枠部品番号)
        End With
        Call 状態変更()
    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim i As Integer

        If Me.tdbg備考.AddNewMode Then
            Result = MsgBox("未入力備考は削除出来ません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If
        If MsgBoxResult.No = MsgBox("(" & Me.tdbg備考.Columns(mconCol_備考).Value & ")を削除しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        Me.tdbg備考.Delete()

        ' Renumbers 順番 as 1 to n in the current view order. For example, deleting the middle row
        ' of orders 1, 2 and 3 leaves 1 and 2.
        For i = 0 To Me.tdbg備考.RowCount - 1 Step 1
            Me.tdbg備考(i, 2) = i + 1
        Next

        Call データ書込()
        Call 状態変更()
    End Sub

    Private Sub btn上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn上移動.Click
        Dim p As Integer

        If Me.tdbg備考.AddNewMode Then
            Result = MsgBox("未入力備考は移動出来ません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If
        If Me.tdbg備考.Row = 0 Then
            Result = MsgBox("これ以上移動出来ません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        ' Example: the row at index 3 with 順番 4 swaps values with the row above it and becomes 3.
        ' After the view re-sorts, Row = p - 2 = 2 keeps the cursor on the moved row, and
        ' UpdateData commits the edit.
        p = CInt(Me.tdbg備考.Columns(mconCol_順番).Value)
        Me.tdbg備考.Columns(mconCol_順番).Value = Me.tdbg備考.Item(Me.tdbg備考.Row - 1, "順番")
        Me.tdbg備考.Item(Me.tdbg備考.Row - 1, "順番") = p
        Me.tdbg備考.Row = p - 2
        Me.tdbg備考.UpdateData()
    End Sub

    Private Sub btn下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn下移動.Click
        Dim p As Integer

        If Me.tdbg備考.AddNewMode Then
            Result = MsgBox("未入力備考は移動出来ません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If
        ' The view count excludes the add-new row, so this test catches the last saved row.
        If Me.tdbg備考.Row = Me.vie備考.Count - 1 Then
            Result = MsgBox("これ以上移動出来ません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        ' Example: the row at index 3 with 順番 4 becomes 5 and moves down, so Row = p = 4 follows
        ' it.
        p = CInt(Me.tdbg備考.Columns(mconCol_順番).Value)
        Me.tdbg備考.Columns(mconCol_順番).Value = Me.tdbg備考.Item(Me.tdbg備考.Row + 1, "順番")
        Me.tdbg備考.Item(Me.tdbg備考.Row + 1, "順番") = p
        Me.tdbg備考.Row = p
        Me.tdbg備考.UpdateData()
    End Sub
End Class
