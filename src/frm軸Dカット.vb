' Shows the D-cut rows of the figure chosen in gstu選択データ in a read-only grid and lets the user
' delete, copy, add or open a row for editing. データ読込 fills setクララ through adaDカット, binds vieDカット
' to the grid and sets up the lookup text. データ書込 later saves through that same adapter, so the
' load must run first. 状態変更 enables the buttons from the grid's row count. The chosen row travels
' to the next form through gstu選択データ.lng図形サブ通し番号, and each navigation closes this form after
' showing the next one.
Imports System.Data.OleDb
Imports System.Windows.Forms

Imports C1.Win.C1TrueDBGrid


Public Class frm軸Dカット
    ''' <summary>
    ''' Grid column indexes. They must match the order of the Add calls in データ読込, because columns
    ''' are addressed by these positions.
    ''' </summary>
    Const mconCol_通し番号 As Integer = 0
    Const mconCol_図形番号 As Integer = 1
    Const mconCol_番号 As Integer = 2
    Const mconCol_軸径番号 As Integer = 3
    Const mconCol_基準方向 As Integer = 4
    Const mconCol_片側のみ As Integer = 5
    Const mconCol_底幅 As Integer = 6
    Const mconCol_長さ As Integer = 7

    ''' <summary>
    ''' Most D-cuts allowed per figure. It gates the 新規 and コピー buttons and the copy limit check.
    ''' </summary>
    Const mcon行数 As Integer = 10

    Dim Connection As New OleDbConnection()
    Dim setクララ As New DataSet()
    ''' <summary>
    ''' Rebuilt on every データ読込. Its SELECT is also the source for the update commands that データ書込
    ''' generates.
    ''' </summary>
    Dim adaDカット As OleDbDataAdapter
    Dim vieDカット As New DataView()

    ''' <summary>
    ''' Default source for the bottom width of a new row. It is set only when the figure has at
    ''' least one shaft step.
    ''' </summary>
    Dim msng最初の先端側径 As Single

    ''' <summary>
    ''' Sets the buttons from the row count. With 0 rows, 入力, 削除 and コピー are off. With 10 or more,
    ''' 新規 and コピー are off. So 10 rows leave only 入力 and 削除 usable.
    ''' </summary>
    Private Sub 状態変更()
        Dim b図形 As Boolean


        If tdbgDカット.RowCount = 0 Then
            b図形 = False
        Else
            b図形 = True
        End If

        ' データが存在しないときは操作ボタンを使用不可
        btn入力.Enabled = b図形
        btn削除.Enabled = b図形

        ' Dカットが"10個"の時は「新規」ボタンを使用不可
        If tdbgDカット.RowCount >= mcon行数 Then
            btn新規.Enabled = False
        Else
            btn新規.Enabled = True
        End If

        ' Dカットが"10個"の時は「コピー」ボタンを使用不可
        If tdbgDカット.RowCount = 0 Or tdbgDカット.RowCount >= mcon行数 Then
            btnコピー.Enabled = False
        Else
            btnコピー.Enabled = True
        End If
    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim hlp As New System.Windows.Forms.HelpProvider()
        Dim colAbc As New C1.Win.C1TrueDBGrid.C1DataColumn()

        ' ヘルプファイル kurara.chm を関連付ける
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "200020")

        ' Must be set before データ読込, whose adapters open this connection.
        Connection.ConnectionString = gstr接続文字列

        lbl番号_h.Text = gstu選択データ.lng図形番号
        lbl図形名_h.Text = gstu選択データ.str図形名

        データ読込()
        状態変更()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub データ読込()
        Dim lngCnt As Integer
        Dim fig As OleDb.OleDbDataAdapter
        Dim setPublic As New DataSet
        Dim drv As DataRowView
        Dim vie軸径 As New DataView

        ' Clears rows left from an earlier load so the refill after a copy does not duplicate
        ' them.
        setクララ.Clear()

        ' テーブルをアダプタに結び付け
        adaDカット = New OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & CStr(gstu選択データ.lng図形番号), Connection)
        ' データセットに読み込み
        adaDカット.Fill(setクララ, "TM_軸Dカット")
        ' D-VIEWに表を結び付け 
        vieDカット.Table = setクララ.Tables("TM_軸Dカット")
        ' ソートをかける
        vieDカット.Sort = "番号"

        ' Removing the columns also discards their old ValueItems, so a reload does not stack the
        ' lookup entries twice.
        tdbgDカット.Columns.Clear()
        With tdbgDカット.Columns
            ' データソースにバイトがなくて追加する場合はテーブル定義を使用します。
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("通し番号", GetType(Long)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("図形番号", GetType(Long)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(Int16)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("軸径番号", GetType(Byte)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("基準方向", GetType(String)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("片側のみ", GetType(String)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("底幅", GetType(Single)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ", GetType(Single)))
        End With

        ' C1TrueDBGridの設定
        With tdbgDカット
            .Columns(mconCol_通し番号).DataField = "通し番号"
            .Columns(mconCol_図形番号).DataField = "図形番号"
            .Columns(mconCol_番号).DataField = "番号"
            .Columns(mconCol_軸径番号).DataField = "軸径番号"
            .Columns(mconCol_基準方向).DataField = "基準方向"
            .Columns(mconCol_片側のみ).DataField = "片側のみ"
            .Columns(mconCol_底幅).DataField = "底幅"
            .Columns(mconCol_長さ).DataField = "長さ"

            ' The third argument keeps the columns defined above instead of letting the grid
            ' generate its own from the view.
            .SetDataBinding(vieDカット, "", True)
            .AlternatingRows = True
            .AllowSort = False
            .AllowColMove = False
            .AllowColSelect = False
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
            .WrapCellPointer = True
            .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
            .EvenRowStyle.BackColor = Color.Honeydew
            .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None
            .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None
            .Height = 168
            .Width = 411
        End With

        ' 軸径番号
        With tdbgDカット.Columns(mconCol_軸径番号).ValueItems.Values
            ' テーブルをアダプタに結び付け
            fig = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & CStr(gstu選択データ.lng図形番号), Connection)
            ' データセットに読み込み
            fig.Fill(setPublic, "TM_軸径")
            ' D-VIEWに表を結び付け
            vie軸径.Table = setPublic.Tables("TM_軸径")
            ' ソートをかける
            vie軸径.Sort = "番号"

            ' With no shaft steps, the lookup list stays empty and the grid shows the raw 軸径番号.
            If vie軸径.Count > 0 Then
                ' vie軸径 is sorted by 番号, so this is the tip-side diameter of the lowest-numbered
                ' shaft step. It keeps its earlier value when the figure has no shaft steps.
                msng最初の先端側径 = vie軸径.Item(0)("先端側径")

                For lngCnt = 0 To vie軸径.Count - 1
                    drv = vie軸径.Item(lngCnt)
                    ' The value is the step number and the text summarizes it. For example, number
                    ' 1 with tip 20, root 25 and length 30 shows as "1 φ20-φ25×30".
                    .Add(New C1.Win.C1TrueDBGrid.ValueItem(drv("番号"), drv("番号") & " φ" & drv("先端側径") & "-φ" & drv("根元側径") & "×" & drv("長さ")))
                Next
            End If

            ' Translate makes the cell show the item text in place of the stored number.
            tdbgDカット.Columns(mconCol_軸径番号).ValueItems.Translate = True
        End With

        ' 基準方向
        With tdbgDカット.Columns(mconCol_基準方向).ValueItems.Values
            ' Stored booleans appear as their labels through Translate.
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(True, "先端側"))
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(False, "根元側"))
            tdbgDカット.Columns(mconCol_基準方向).ValueItems.Translate = True
        End With

        ' 片側のみ
        With tdbgDカット.Columns(mconCol_片側のみ).ValueItems.Values
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(True, "片面切削"))
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(False, "両面切削"))
            tdbgDカット.Columns(mconCol_片側のみ).ValueItems.Translate = True
        End With

        ' 使用していないセルの選択不能・背景色をSystemColors.ButtonFaceに設定する

        With tdbgDカット.Splits(0)
            ' Every column is locked, so nothing is edited in this grid. Changes go through the
            ' input form.
            For lngCnt = 0 To tdbgDカット.Columns.Count - 1
                .DisplayColumns(lngCnt).AllowSizing = False
                .DisplayColumns(lngCnt).Locked = True
                .DisplayColumns(lngCnt).Style.BackColor = SystemColors.ButtonFace
            Next

            .DisplayColumns(mconCol_番号).Visible = True
            .DisplayColumns(mconCol_軸径番号).Visible = True
            .DisplayColumns(mconCol_基準方向).Visible = True
            .DisplayColumns(mconCol_片側のみ).Visible = True
            .DisplayColumns(mconCol_底幅).Visible = True
            .DisplayColumns(mconCol_長さ).Visible = True

            .DisplayColumns(mconCol_番号).Width = 35
            .DisplayColumns(mconCol_軸径番号).Width = 140
            .DisplayColumns(mconCol_基準方向).Width = 65
            .DisplayColumns(mconCol_片側のみ).Width = 65
            .DisplayColumns(mconCol_底幅).Width = 40
            .DisplayColumns(mconCol_長さ).Width = 40
        End With

        With tdbgDカット
            ' 図形作図設定部品から呼ばれた時、既存の前回入力した番号にカーソルを移動する
            If gstu選択データ.lng図形サブ通し番号 > 0 Then
                ' Finds the row whose serial was last selected. If none matches, the loop finishes
                ' with lngCnt equal to RowCount.
                For lngCnt = 0 To tdbgDカット.RowCount - 1
                    ' 通し番号検索
                    If tdbgDカット.Item(lngCnt, mconCol_通し番号) = gstu選択データ.lng図形サブ通し番号 Then
                        Exit For
                    End If
                Next
                tdbgDカット.Row = lngCnt
            End If
        End With
    End Sub


    Private Sub データ書込()
        ' The command builder generates insert, update and delete commands from adaDカット's SELECT.
        ' adaDカット must already exist from データ読込. On any error the message is shown and End stops
        ' the whole application.
        Dim cmb As New OleDbCommandBuilder()

        Try
            ' DataSetの更新を DataBaseに反映ｃｍｂ
            cmb.DataAdapter = adaDカット

            ' DataBaseを更新
            adaDカット.Update(setクララ, "TM_軸Dカット")
        Catch ex As Exception
            ' エラーメッセージを出力する
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub


    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim lngCnt As Integer

        If MsgBoxResult.No = MsgBox(tdbgDカット.Columns(mconCol_番号).Value & "番Dカットを削除しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "削除") Then
            Exit Sub
        End If

        ' Blocks further clicks while the grid and database are changing.
        Me.Enabled = False

        Try
            tdbgDカット.Delete()

            ' Renumbers the remaining rows 1..N in view order. Deleting number 2 of 1, 2, 3 leaves
            ' 1, 2. データ書込 below then saves both the deletion and the new numbers.
            For lngCnt = 0 To tdbgDカット.RowCount - 1
                tdbgDカット.Item(lngCnt, mconCol_番号) = lngCnt + 1
            Next

            状態変更()
        Catch ex As Exception
            ' エラーメッセージを出力する
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        データ書込()

        Me.Enabled = True
    End Sub

    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim rowRecord As DataRowView
        Dim lngCnt As Integer
        Dim int番号 As Integer
        Dim lngNo As Long
        Dim intBan As Long
        Dim dat軸Dカット As OleDbDataAdapter
        Dim setデータ As New DataSet
        Dim viwデータ As New DataView
        Dim cmdビルダー As New OleDbCommandBuilder()

        If MsgBoxResult.No = MsgBox(tdbgDカット.Columns(mconCol_番号).Value & "番Dカットをコピーしますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "コピー") Then
            Exit Sub
        End If

        ' 通し番号
        lngNo = tdbgDカット.Columns(mconCol_通し番号).Value

        ' Dカット通し番号を採番する
        intBan = 番号検索("TM_軸Dカット", "通し番号")

        ' Dカット番号を採番する
        int番号 = CInt(絞込み番号検索("TM_軸Dカット", "番号", "図形番号", gstu選択データ.lng図形番号))

        ' The number obtained for this figure is checked against the 10-row limit. A result of 11
        ' stops the copy.
        If int番号 > mcon行数 Then
            Result = MsgBox("図形が" & mcon行数 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        If intBan > 9999 Then
            Result = MsgBox("通しの図形が" & 9999 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        Me.Enabled = False

        データ書込()

        ' データ参照
        dat軸Dカット = New OleDbDataAdapter("SELECT * FROM TM_軸Dカット WHERE 通し番号 = " & lngNo, Connection)
        dat軸Dカット.Fill(setデータ, "TM_軸Dカット")
        viwデータ.Table = setデータ.Tables("TM_軸Dカット")

        ' The source is the only row fetched, so viwデータ(0) is the original. The new row follows it
        ' at the end of the unsorted view.
        rowRecord = viwデータ.AddNew()

        ' 既存のデータをD-VIEW末尾に書き写す
        For lngCnt = 0 To viwデータ.Table.Columns.Count - 1
            rowRecord.Item(lngCnt) = viwデータ(0).Item(lngCnt)
        Next

        ' Overwrites the copied keys so the duplicate gets a fresh serial and a per-figure number.
        rowRecord.Item("通し番号") = intBan
        rowRecord.Item("番号") = int番号
        rowRecord.EndEdit()

        ' DataSetの更新を DataBaseに反映
        cmdビルダー.DataAdapter = dat軸Dカット

        ' DataBaseを更新
        dat軸Dカット.Update(setデータ, "TM_軸Dカット")
        ' Makes データ読込 move the cursor onto the new copy.
        gstu選択データ.lng図形サブ通し番号 = intBan

        データ読込()
        状態変更()

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves first in every branch, then either adds a row, edits the current one, or returns, and
    ''' finally closes this form.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn入力.Click, btn戻る.Click, btn新規.Click
        データ書込()

        If sender Is Me.btn新規 Then
            Dim cmdビルダー As New OleDbCommandBuilder()

            Dim drv As DataRowView
            Dim lngNo As Long
            Dim intBan As Integer

            ' 通し番号
            lngNo = 番号検索("TM_軸Dカット", "通し番号")

            ' 番号
            intBan = CInt(絞込み番号検索("TM_軸Dカット", "番号", "図形番号", gstu選択データ.lng図形番号))

            ' New row defaults: shaft step 1, 先端側, 両面切削 and length 15. 状態変更 keeps this button
            ' disabled at 10 rows.
            drv = vieDカット.AddNew()
            drv("通し番号") = lngNo
            drv("図形番号") = gstu選択データ.lng図形番号
            drv("番号") = intBan
            drv("軸径番号") = 1
            drv("基準方向") = True
            drv("片側のみ") = False

            ' Bottom width is the first tip diameter minus 5, clamped at 0. A diameter of 12 gives
            ' 7, and 3 gives 0.
            If msng最初の先端側径 - 5 >= 0 Then
                drv("底幅") = msng最初の先端側径 - 5
            Else
                drv("底幅") = 0
            End If

            drv("長さ") = 15
            drv.EndEdit()

            ' DataSetの更新を DataBaseに反映ｃｍｂ
            cmdビルダー.DataAdapter = adaDカット

            ' DataBaseを更新
            adaDカット.Update(setクララ, "TM_軸Dカット")

            gstu選択データ.lng図形サブ通し番号 = lngNo

            Dim frmDカット入力 As New frm軸Dカット入力()
            frmDカット入力.Show()
        ElseIf sender Is Me.btn入力 Then
            ' Hands the selected row's serial to the input form through the shared selection.
            gstu選択データ.lng図形サブ通し番号 = tdbgDカット.Columns(mconCol_通し番号).Value

            Dim frmDカット As New frm軸Dカット入力()
            frmDカット.Show()
        Else
            Dim frm軸 As New frm軸
            frm軸.Show()
        End If

        Me.Close()
    End Sub

    Private Sub tdbgDカット_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbgDカット.DoubleClick
        ' Guards against an empty grid, which has no current serial to pass on.
        If tdbgDカット.RowCount <= 0 Then
            Exit Sub
        End If

        gstu選択データ.lng図形サブ通し番号 = tdbgDカット.Columns(mconCol_通し番号).Value

        Dim frmDカット As New frm軸Dカット入力()
        frmDカット.Show()

        Me.Close()
    End Sub
End Class
