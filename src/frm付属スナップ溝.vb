''' <summary>
''' Lists the snap-ring grooves of the currently selected shape in a read-only grid and offers new,
''' edit, copy, delete and back actions on them. On load, the shape kind in gstu選択データ picks the
''' groove table (axis, flange or roll). データ読込 then fills setクララ through adaスナップリング溝, binds it to
''' the grid through a view sorted by 番号, and builds the grid's display lists from the shape's own
''' dimension table. Each button handler saves pending grid changes with データ書込 before it acts, and
''' 状態変更 re-enables the buttons from the row count, which is capped at mcon行数. Editing is done in
''' frm付属スナップ溝入力, which is opened after the chosen row's 通し番号 is stored in gstu選択データ.lng図形サブ通し番号.
''' </summary>
Public Class frm付属スナップ溝

    '新規SQL用
    Private Connection As New OleDb.OleDbConnection()

    'DB更新用
    Private Const mconCol_通し番号 As Integer = 0
    Private Const mconCol_図形番号 As Integer = 1
    Private Const mconCol_番号 As Integer = 2
    Private Const mconCol_軸径番号 As Integer = 3
    Private Const mconCol_基準方向 As Integer = 4
    Private Const mconCol_距離 As Integer = 5
    Private Const mconCol_スナップリング使用 As Integer = 6
    Private Const mconCol_ベアリング使用 As Integer = 7


    ''' <summary>
    ''' Upper limit on grooves per shape: 状態変更 disables 新規 at this row count, and コピー refuses when
    ''' the 番号 found for the copy exceeds it.
    ''' </summary>
    Private Const mcon行数 As Integer = 10
    ''' <summary>
    ''' Holds the groove rows of mstrテーブル名 under that table name; データ読込 refills it and データ書込 sends
    ''' its changes, so both must run against the same mstrテーブル名.
    ''' </summary>
    Private setクララ As New DataSet

    ''' <summary>
    ''' Built in データ読込 with the SELECT for the current shape; データ書込 and the 新規 path reuse it so
    ''' their command builder can derive the update commands from that query.
    ''' </summary>
    Private adaスナップリング溝 As OleDb.OleDbDataAdapter
    Private vieスナップリング溝 As New DataView
    Private mstrテーブル名 As String

    ''' <summary>
    ''' Set only by データ読込 from the shape's diameter and never reset to False in this form; it only
    ''' chooses the default 距離 tolerance values for a new groove.
    ''' </summary>
    Private mbln径50以上 As Boolean = False

    ''' <summary>
    ''' Enables the buttons from the grid's row count. For example, with 0 rows only 新規 is enabled,
    ''' with 3 rows all four are enabled, and with 10 rows 新規 and コピー are both disabled.
    ''' </summary>
    Private Sub 状態変更()
        Dim mbln As Boolean

        If tdbgスナップリング溝.RowCount = 0 Then
            mbln = False
        Else
            mbln = True
        End If
        btn入力.Enabled = mbln
        btn削除.Enabled = mbln

        If tdbgスナップリング溝.RowCount >= mcon行数 Then
            btn新規.Enabled = False
        Else
            btn新規.Enabled = True
        End If

        If tdbgスナップリング溝.RowCount = 0 Or tdbgスナップリング溝.RowCount >= 10 Then
            btnコピー.Enabled = False
        Else
            btnコピー.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs once when the form opens; the table name must be chosen here before データ読込, because the
    ''' load and every later save use mstrテーブル名.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ヘルププロバイダのインスタンスを生成し、各プロパティに値を設定する
        Dim objHelp As New HelpProvider
        Dim mcolInside As New C1.Win.C1TrueDBGrid.C1DataColumn

        ' Links F1 help on this form to the chm file next to the executable.
        objHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        objHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        objHelp.SetHelpKeyword(Me, "200030")

        Connection.ConnectionString = gstr接続文字列

        lbl番号_h.Text = CStr(gstu選択データ.lng図形番号)
        lbl図形名_h.Text = gstu選択データ.str図形名

        '図形番号毎に処理を分ける
        Select Case gstu選択データ.byt図形種類

            Case gcon図形_軸
                mstrテーブル名 = "TM_軸スナップ"
                lblタイトル.Text = "軸スナップリング溝"

            Case gcon図形_フランジ
                mstrテーブル名 = "TM_フランジスナップ"
                lblタイトル.Text = "フランジスナップリング溝"

            ' Any shape kind other than axis or flange is handled as a roll, here and in データ読込 and
            ' the 戻る branch.
            Case Else
                mstrテーブル名 = "TM_ロールスナップ"
                lblタイトル.Text = "ロールスナップリング溝"

        End Select

        データ読込()

        状態変更()

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads the groove rows and rebuilds the grid from scratch, so it can be called again after
    ''' a copy. It then reads the shape's own table to build the labels for column 3 and sets
    ''' mbln径50以上. Finally, it moves the current row to the row whose 通し番号 matches
    ''' gstu選択データ.lng図形サブ通し番号.
    ''' </summary>
    Private Sub データ読込()
        Dim madaサブTBL As OleDb.OleDbDataAdapter
        Dim i As Integer
        Dim lst As C1.Win.C1TrueDBGrid.ValueItemCollection
        Dim sng長さ As Single

        Dim setサブ As New DataSet
        Dim vieサブ As New DataView

        Dim drvサブ As DataRowView


        ' Emptying the DataSet first keeps a second load from adding the same rows again to the
        ' existing table.
        setクララ.Clear()

        adaスナップリング溝 = New OleDb.OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & _
                                                        " WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

        adaスナップリング溝.Fill(setクララ, mstrテーブル名)

        vieスナップリング溝.Table = setクララ.Tables(mstrテーブル名)
        ' The grid shows rows in 番号 order, which the delete handler relies on when it renumbers
        ' rows by their position.
        vieスナップリング溝.Sort = "番号"

        'TrueDBGridデータセット
        With tdbgスナップリング溝.Columns
            ' Clearing the columns lets a reload rebuild the columns and their value lists without
            ' stacking duplicates.
            .Clear()
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("通し番号", GetType(System.Int64)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("図形番号", GetType(System.Int64)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int16)))

            ' Column 3 is bound to the axis-diameter number for axes, and to a reference position
            ' for flanges and rolls.
            If gstu選択データ.byt図形種類 = gcon図形_軸 Then
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("軸径番号", GetType(System.Byte)))
            Else
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("基準位置", GetType(System.Byte)))
            End If

            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("基準方向", GetType(System.String)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("距離", GetType(System.Single)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("スナップリング", GetType(System.String)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("ベアリング", GetType(System.String)))
        End With

        With tdbgスナップリング溝
            .Columns(mconCol_通し番号).DataField = "通し番号"
            .Columns(mconCol_図形番号).DataField = "図形番号"
            .Columns(mconCol_番号).DataField = "番号"

            If gstu選択データ.byt図形種類 = gcon図形_軸 Then
                .Columns(3).DataField = "軸径番号"
            Else
                .Columns(3).DataField = "基準位置"
            End If
            .Columns(mconCol_基準方向).DataField = "基準方向"
            .Columns(mconCol_距離).DataField = "距離"
            .Columns(mconCol_スナップリング使用).DataField = "スナップリング使用"
            .Columns(mconCol_ベアリング使用).DataField = "ベアリング使用"

            ' Binds through the sorted view, so the grid's row indexes follow 番号 rather than the
            ' database order.
            .SetDataBinding(vieスナップリング溝, "", True)

            .AlternatingRows = True
            .AllowSort = False             'ソートを許可するか
            .AllowColMove = False          '列の移動
            .AllowColSelect = False
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
            .WrapCellPointer = True
            .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None

            .EvenRowStyle.BackColor = Color.Honeydew
            .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
            .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic

            .Height = 168
            .Width = 466
        End With

        'ValueItemによる列の入力制御
        lst = tdbgスナップリング溝.Columns(3).ValueItems.Values


        '図形番号毎に処理を分ける
        Select Case gstu選択データ.byt図形種類

            Case gcon図形_軸
                madaサブTBL = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 " & _
                                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

                madaサブTBL.Fill(setサブ, "TM_軸径")

                vieサブ.Table = setサブ.Tables("TM_軸径")
                vieサブ.Sort = "番号"

                If vieサブ.Count > 0 Then

                    ' 軸径が50以上かフラグを設定 
                    If vieサブ.Item(i)("先端側径") >= 50 Then
                        mbln径50以上 = True
                    End If

                    ' Each diameter row becomes a list item keyed by its 番号 text, so the stored
                    ' 軸径番号 is shown as its number followed by the tip diameter, root diameter and
                    ' length.
                    For i = 0 To vieサブ.Count - 1
                        drvサブ = vieサブ.Item(i)
                        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(drvサブ("番号")), _
                               drvサブ("番号") & " φ" & drvサブ("先端側径") & "-φ" & drvサブ("根元側径") & "×" & drvサブ("長さ")))
                    Next i

                End If


            Case gcon図形_フランジ
                madaサブTBL = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ " & _
                                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

                madaサブTBL.Fill(setサブ, "TM_フランジ")

                vieサブ.Table = setサブ.Tables("TM_フランジ")
                ' Only the first row of the flange table for this shape is used.
                drvサブ = vieサブ.Item(0)


                ' フランジ内径が50mm以上かを設定
                If drvサブ("内径") >= 50 Then
                    mbln径50以上 = True
                End If

                ' Length of the first bore. For example, with 全長 100: if 二段内径使用 is set and 一段目長さ
                ' is 40, the length is 40, and 中繰り長さ is not subtracted. If only 中繰り使用 is set with
                ' 中繰り長さ 10, the length is 90.
                sng長さ = drvサブ("全長")

                If drvサブ("二段内径使用") = True Then
                    sng長さ = drvサブ("一段目長さ")
                ElseIf drvサブ("中繰り使用") = True Then
                    sng長さ = sng長さ - drvサブ("中繰り長さ")
                End If

                ' The flange reference positions are always keys 0 to 2, with 無し shown for a part
                ' the flange does not have.
                lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(0), "一段目 φ" & drvサブ("内径") & "×" & sng長さ))

                If drvサブ("二段内径使用") = True Then
                    ' Second bore length. For example, with 全長 100, 一段目長さ 40 and 中繰り長さ 10, the
                    ' length is 100 - 40 - 10 = 50.
                    sng長さ = drvサブ("全長") - drvサブ("一段目長さ")

                    If drvサブ("中繰り使用") = True Then
                        sng長さ = sng長さ - drvサブ("中繰り長さ")
                    End If
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(1), "二段目 φ" & drvサブ("二段目内径") & "×" & sng長さ))
                Else
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(1), "二段目 無し"))
                End If

                If drvサブ("中繰り使用") = True Then
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(2), "中繰り φ" & drvサブ("中繰り径") & "×" & drvサブ("中繰り長さ")))
                Else
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(2), "中繰り 無し"))
                End If

            Case Else
                madaサブTBL = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール " & _
                                                     "WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

                madaサブTBL.Fill(setサブ, "TM_ロール")

                vieサブ.Table = setサブ.Tables("TM_ロール")
                drvサブ = vieサブ.Item(0)


                ' ロール内径が50mm以上かを設定
                If drvサブ("内径") >= 50 Then
                    mbln径50以上 = True
                End If

                ' The plain bore length is the roll length minus each bevel in use. For example,
                ' with 長さ 200, a left bevel of 15 with a second step of 5, and a right bevel of
                ' 10, the length is 200 - 15 - 5 - 10 = 170.
                sng長さ = drvサブ("長さ")

                If drvサブ("左開先使用") = True Then
                    sng長さ = sng長さ - drvサブ("左開先長さ")
                    If drvサブ("左二段目開先使用") = True Then
                        sng長さ = sng長さ - drvサブ("左二段目開先長さ")
                    End If
                End If
                If drvサブ("右開先使用") = True Then
                    sng長さ = sng長さ - drvサブ("右開先長さ")
                    If drvサブ("右二段目開先使用") = True Then
                        sng長さ = sng長さ - drvサブ("右二段目開先長さ")
                    End If
                End If

                lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(0), "内径 φ" & drvサブ("内径") & "×" & sng長さ))

                If drvサブ("左開先使用") = True Then
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(1), "左開先 φ" & drvサブ("左開先径") & "×" & drvサブ("左開先長さ")))
                Else
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(1), "左開先 無し"))
                End If

                ' A second step is only listed when its first-step bevel is also in use; otherwise
                ' key 2 (or key 4 on the right) shows 無し.
                If drvサブ("左開先使用") = True And drvサブ("左二段目開先使用") = True Then
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(2), "左二段目 φ" & drvサブ("左二段目開先径") & _
                                                              "×" & drvサブ("左二段目開先長さ")))
                Else
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(2), "左二段目 無し"))
                End If

                If drvサブ("右開先使用") = True Then
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(3), "右開先 φ" & drvサブ("右開先径") & "×" & drvサブ("右開先長さ")))
                Else
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(3), "右開先 無し"))
                End If

                If drvサブ("右開先使用") = True And drvサブ("右二段目開先使用") = True Then
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(4), "右二段目 φ" & drvサブ("右二段目開先径") & _
                                                              "×" & drvサブ("右二段目開先長さ")))
                Else
                    lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(4), "右二段目 無し"))
                End If

        End Select

        ' With Translate on, the grid shows the list text in place of the stored key.
        tdbgスナップリング溝.Columns(3).ValueItems.Translate = True


        lst = tdbgスナップリング溝.Columns(mconCol_基準方向).ValueItems.Values

        ' Stored Boolean values are matched through their CStr text, so True shows 先端側 and False
        ' shows 根元側.
        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(True), "先端側"))
        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(False), "根元側"))

        tdbgスナップリング溝.Columns(mconCol_基準方向).ValueItems.Translate = True


        lst = tdbgスナップリング溝.Columns(mconCol_スナップリング使用).ValueItems.Values

        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(True), "使う"))
        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(False), "使わない"))

        tdbgスナップリング溝.Columns(mconCol_スナップリング使用).ValueItems.Translate = True


        lst = tdbgスナップリング溝.Columns(mconCol_ベアリング使用).ValueItems.Values

        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(True), "使う"))
        lst.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(False), "使わない"))

        tdbgスナップリング溝.Columns(mconCol_ベアリング使用).ValueItems.Translate = True

        With tdbgスナップリング溝.Splits(0)
            ' Every column is locked and greyed out, so the grid cannot be edited; all changes go
            ' through the input form or the buttons.
            For i = 0 To tdbgスナップリング溝.Columns.Count - 1
                .DisplayColumns(i).AllowSizing = False
                .DisplayColumns(i).Locked = True
                .DisplayColumns(i).Style.BackColor = SystemColors.ButtonFace
            Next

            .DisplayColumns(2).Visible = True
            .DisplayColumns(3).Visible = True
            .DisplayColumns(4).Visible = True
            .DisplayColumns(5).Visible = True
            .DisplayColumns(6).Visible = True
            .DisplayColumns(7).Visible = True

            .DisplayColumns(2).Width = 35
            .DisplayColumns(3).Width = 140
            .DisplayColumns(4).Width = 65
            .DisplayColumns(5).Width = 45
            .DisplayColumns(6).Width = 85
            .DisplayColumns(7).Width = 70

        End With

        ' Moves the grid's current row to the row with the matching 通し番号. The row's value is
        ' compared for each row in 番号 order, and the loop stops at the first match.
        If gstu選択データ.lng図形サブ通し番号 > 0 Then
            For i = 0 To tdbgスナップリング溝.RowCount - 1

                If tdbgスナップリング溝.Item(i, mconCol_通し番号) = gstu選択データ.lng図形サブ通し番号 Then
                    Exit For
                End If

            Next

            tdbgスナップリング溝.Row = i

        End If

    End Sub


    '変更データの書込を行う
    Private Sub データ書込()
        ' OleDbCommandBuilder builds the INSERT, UPDATE and DELETE commands from the adapter's
        ' SELECT statement; the update and delete commands need the table's key columns to be
        ' returned by that query.
        Dim cmdCmdBuilder As New OleDb.OleDbCommandBuilder
        Try
            cmdCmdBuilder.DataAdapter = adaスナップリング溝
            adaスナップリング溝.Update(setクララ, mstrテーブル名)
        Catch mExcept As Exception
            ' After the message, End stops the whole application, so a failed save never returns
            ' to the caller.
            Result = MsgBox(mExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, removes the current row, renumbers the remaining rows to 1..n in grid
    ''' order, and then saves the deletion and the new numbers together.
    ''' </summary>
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim i As Integer

        If MsgBoxResult.No = MsgBox(tdbgスナップリング溝.Columns(mconCol_番号).Value & "番スナップリング溝を削除しますか？", _
                          CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "削除") Then
            Exit Sub
        End If

        Me.Enabled = False

        Try
            ' Deleting only changes the bound DataSet; the database changes at the データ書込 call
            ' below.
            tdbgスナップリング溝.Delete()

            '全レコードの番号を振り直す
            For i = 0 To tdbgスナップリング溝.RowCount - 1
                ' For example, deleting row 2 of rows 1, 2 and 3 leaves two rows numbered 1 and 2.
                tdbgスナップリング溝.Item(i, mconCol_番号) = i + 1
            Next

            状態変更()
        Catch mExcept As Exception
            Result = MsgBox(mExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        データ書込()
        ' The form is disabled during the delete so that no other button can run before the save
        ' finishes.
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the current groove as a new row of the same shape. It reads the source row again from
    ''' the database, keeps all its fields except 通し番号 and 番号, inserts it through its own adapter,
    ''' and then reloads with the copy selected.
    ''' </summary>
    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim i As Integer
        Dim madaサブTBL As OleDb.OleDbDataAdapter
        Dim setサブ As New DataSet
        Dim vieサブ As New DataView
        Dim drvサブ As DataRowView
        Dim cmdCmdBuilder As New OleDb.OleDbCommandBuilder
        Dim mlng番号 As Integer
        Dim mlng通し番号 As Long
        Dim mlngコピー元通し番号 As Long

        If MsgBoxResult.No = (MsgBox(tdbgスナップリング溝.Columns(mconCol_番号).Value & "番スナップリング溝をコピーしますか？", _
                          CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), "コピー")) Then
            Exit Sub
        End If

        ' The source key is taken before anything else, while the current row is still the one the
        ' user confirmed.
        mlngコピー元通し番号 = tdbgスナップリング溝.Columns(mconCol_通し番号).Value

        'データ件数等は初期化前にチェック
        mlng通し番号 = 番号検索(mstrテーブル名, "通し番号")
        mlng番号 = 絞込み番号検索(mstrテーブル名, "番号", "図形番号", gstu選択データ.lng図形番号)

        ' The number values from 番号検索 and 絞込み番号検索 become the new row's 番号 and 通し番号, and both are
        ' checked against their limits before anything is written.
        If mlng番号 > mcon行数 Then
            Result = MsgBox("図形が" & mcon行数 & _
                   "件を超えています" & vbCrLf & _
                   "不用な図形を削除して下さい", _
                       MsgBoxStyle.Information, "コピー")
            Exit Sub
        End If

        If mlng通し番号 > 9999 Then
            Result = MsgBox("通しの図形が" & 9999 & "件を超えています" & vbCrLf & _
                            "不用な図形を削除して下さい", _
                  MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        Me.Enabled = False

        データ書込()

        ' Pending grid edits were saved just above, so the source row read here by 通し番号 includes
        ' them.
        madaサブTBL = New OleDb.OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & _
                                                  " WHERE 通し番号 = " & mlngコピー元通し番号, Connection)

        madaサブTBL.Fill(setサブ, mstrテーブル名)

        vieサブ.Table = setサブ.Tables(mstrテーブル名)

        ' AddNew appends to the same table, so vieサブ(0) still points to the source row while its
        ' fields are copied.
        drvサブ = vieサブ.AddNew

        For i = 0 To vieサブ.Table.Columns.Count - 1
            drvサブ(i) = vieサブ(0)(i)
        Next

        ' Overwriting the key and the per-shape number after the copy keeps the new row from
        ' duplicating the source's 通し番号 or 番号.
        drvサブ("通し番号") = mlng通し番号
        drvサブ("番号") = mlng番号

        drvサブ.EndEdit()

        cmdCmdBuilder.DataAdapter = madaサブTBL

        madaサブTBL.Update(setサブ, mstrテーブル名)

        ' Setting this before データ読込 makes the reload select the new copy in the grid.
        gstu選択データ.lng図形サブ通し番号 = mlng通し番号

        データ読込()
        状態変更()
        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' Handles 戻る, 新規 and 入力 together. Each path first saves pending grid changes, then opens the
    ''' next form and closes this one, so edits are not lost when the form changes.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click, btn新規.Click, btn入力.Click
        Dim cmdコマンド As New OleDb.OleDbCommandBuilder
        Dim mlng番号 As Integer
        Dim mlng通し番号 As Long
        Dim drw As DataRowView

        データ書込()


        If sender Is btn新規 Then
            'データ件数等は初期化前にチェック
            mlng通し番号 = 番号検索(mstrテーブル名, "通し番号")
            mlng番号 = 絞込み番号検索(mstrテーブル名, "番号", "図形番号", gstu選択データ.lng図形番号)

            ' The new row is filled with defaults and saved at once, so it already exists in the
            ' database when the input form opens.
            drw = vieスナップリング溝.AddNew
            drw("通し番号") = mlng通し番号
            drw("図形番号") = gstu選択データ.lng図形番号
            drw("番号") = mlng番号

            If gstu選択データ.byt図形種類 = gcon図形_軸 Then
                drw("軸径番号") = 1
            Else
                drw("基準位置") = 0
            End If

            drw("基準方向") = False
            ' Default 距離 is 22, with tolerance values that depend on mbln径50以上: 0.2 and 0.1 at 50
            ' or over, otherwise 0.15 and 0.05.
            drw("距離") = 22

            drw("距離_公差") = CByte(2)
            If mbln径50以上 Then
                drw("距離_上数値") = 0.2
                drw("距離_下数値") = 0.1
            Else
                drw("距離_上数値") = 0.15
                drw("距離_下数値") = 0.05
            End If


            drw("スナップリング使用") = False
            drw("ベアリング使用") = False
            drw.EndEdit()

            cmdコマンド.DataAdapter = adaスナップリング溝

            ' This save uses the same adapter and DataSet as データ書込, so only the newly added row is
            ' still pending here.
            adaスナップリング溝.Update(setクララ, mstrテーブル名)

            gstu選択データ.lng図形サブ通し番号 = mlng通し番号

            gstuベアリング渡し.bln距離更新 = False

            '入力画面へ
            Dim mfrm入力 As New frm付属スナップ溝入力
            mfrm入力.Show()

        ElseIf sender Is btn入力 Then

            gstu選択データ.lng図形サブ通し番号 = tdbgスナップリング溝.Columns(mconCol_通し番号).Value

            gstuベアリング渡し.bln距離更新 = False

            '入力画面へ
            Dim mfrm入力 As New frm付属スナップ溝入力
            mfrm入力.Show()

        Else

            ' 戻る reopens the form for the shape kind that this form was opened for.
            Select Case gstu選択データ.byt図形種類
                Case gcon図形_軸
                    Dim frm As New frm軸
                    frm.Show()
                Case gcon図形_フランジ
                    Dim frm As New frmフランジ
                    frm.Show()
                Case Else
                    Dim frm As New frmロール
                    frm.Show()
            End Select

        End If

        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the input form for the double-clicked row. Unlike the 入力 button, this path does not
    ''' call データ書込 or reset gstuベアリング渡し.bln距離更新.
    ''' </summary>
    Private Sub tdbgスナップリング溝_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbgスナップリング溝.DoubleClick
        If tdbgスナップリング溝.RowCount > 0 Then
            gstu選択データ.lng図形サブ通し番号 = tdbgスナップリング溝.Columns(mconCol_通し番号).Value

            Dim mfrm入力 As New frm付属スナップ溝入力
            mfrm入力.Show()
            Me.Close()
        End If
    End Sub

End Class
