' Lists the TM_軸キー records that belong to the figure in gstu選択データ.lng図形番号 in a read-only grid, and
' lets the user add, copy, delete or open a record for editing. The grid is bound to a DataView
' sorted by 番号. データ読込 creates adaキー and fills setクララ, so it must run before データ書込, which saves
' pending changes through that adapter. Before opening the editor form, the code stores the chosen
' record's 通し番号 in gstu選択データ.lng図形サブ通し番号, and データ読込 uses the same value to reselect a row. 状態変更
' follows each load or delete and matches the buttons to the row count.
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports C1.Win.C1TrueDBGrid

Public Class frm軸キー

    ''' <summary>
    ''' Grid column indexes, which must follow the order in which データ読込 adds the columns.
    ''' </summary>
    Private Const mconCol_通し番号 As Integer = 0
    Private Const mconCol_図形番号 As Integer = 1
    Private Const mconCol_番号 As Integer = 2
    Private Const mconCol_軸径番号 As Integer = 3
    Private Const mconCol_基準方向 As Integer = 4
    Private Const mconCol_基準側円弧 As Integer = 5
    Private Const mconCol_距離_値 As Integer = 6
    ''' <summary>
    ''' 距離 and 深さ get no DataField, so the grid leaves them unbound and tdbgキー_UnboundColumnFetch
    ''' supplies their text.
    ''' </summary>
    Private Const mconCol_距離 As Integer = 7
    Private Const mconCol_長さ As Integer = 8
    Private Const mconCol_幅 As Integer = 9
    Private Const mconCol_深さ As Integer = 10
    ''' <summary>
    ''' Upper limit for 番号 within one figure; btnコピー_Click refuses a copy whose next 番号 would exceed
    ''' it.
    ''' </summary>
    Private Const mcon行数 As Integer = 10

    ''' <summary>
    ''' The connection is shared by every adapter on the form.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' setクララ and adaキー are filled in データ読込 and reused by データ書込, so updates only reach rows that
    ''' the figure-filtered SELECT returned.
    ''' </summary>
    Private setクララ As New DataSet
    Private adaキー As OleDbDataAdapter
    Private vieキー As New DataView

    ''' <summary>
    ''' 入力 and 削除 need a current row, 新規 stops at 10 rows, and コピー needs both a source row and room.
    ''' With 3 rows all four are on; with 10, 新規 and コピー are off.
    ''' </summary>
    Private Sub 状態変更()

        Dim bln As Boolean

        If tdbgキー.RowCount = 0 Then
            bln = False
        Else
            bln = True
        End If

        btn入力.Enabled = bln
        btn削除.Enabled = bln
        If tdbgキー.RowCount >= 10 Then
            btn新規.Enabled = False
        Else
            btn新規.Enabled = True
        End If
        If tdbgキー.RowCount = 0 Or tdbgキー.RowCount >= 10 Then
            btnコピー.Enabled = False
        Else
            btnコピー.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Sets up help and the connection, shows the figure header, then loads the grid before setting
    ''' the buttons, since 状態変更 reads the row count.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim HelpProvider1 As New HelpProvider
        Dim col As New C1DataColumn

        HelpProvider1.HelpNamespace = Application.StartupPath + "\kurara.chm"
        HelpProvider1.SetHelpNavigator(Me, Windows.Forms.HelpNavigator.TopicId)
        HelpProvider1.SetHelpKeyword(Me, "200010")

        Connection.ConnectionString = gstr接続文字列
        lbl番号_h.Text = gstu選択データ.lng図形番号
        lbl図形名_h.Text = gstu選択データ.str図形名
        データ読込()
        状態変更()

        Cursor = Cursors.Default

    End Sub

    Private Sub データ読込()

        Dim adaYm直径日付 As OleDbDataAdapter
        Dim Ym直径選択 As New DataSet
        Dim Ym直径ソート As New DataView
        Dim i As Integer
        Dim rowYm直径 As DataRowView
        Dim vit As ValueItemCollection
        Dim spl As C1.Win.C1TrueDBGrid.Split

        ' Clearing the dataset and the grid columns lets a reload after a copy run without
        ' duplicating rows, columns or value items.
        setクララ.Clear()
        tdbgキー.Columns.Clear()

        ' Each load builds a new adapter for the current figure. The command builder in データ書込
        ' derives its write commands from this SELECT.
        adaキー = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        adaキー.Fill(setクララ, "TM_軸キー")

        vieキー.Table = setクララ.Tables("TM_軸キー")
        vieキー.Sort = "番号"

        With tdbgキー.Columns
            .Add(New C1DataColumn("通し番号", GetType(Long)))
            .Add(New C1DataColumn("図形番号", GetType(Long)))
            .Add(New C1DataColumn("番号", GetType(Short)))
            .Add(New C1DataColumn("軸径番号", GetType(Byte)))
            .Add(New C1DataColumn("基準方向", GetType(String)))
            .Add(New C1DataColumn("基準側円弧", GetType(String)))
            .Add(New C1DataColumn("距離_値", GetType(Single)))
            .Add(New C1DataColumn("距離", GetType(Single)))
            .Add(New C1DataColumn("長さ", GetType(Single)))
            .Add(New C1DataColumn("幅", GetType(Single)))
            .Add(New C1DataColumn("深さ", GetType(Single)))
        End With

        With tdbgキー
            .Columns(mconCol_通し番号).DataField = "通し番号"
            .Columns(mconCol_図形番号).DataField = "図形番号"
            .Columns(mconCol_番号).DataField = "番号"
            .Columns(mconCol_軸径番号).DataField = "軸径番号"
            .Columns(mconCol_基準方向).DataField = "基準方向"
            .Columns(mconCol_基準側円弧).DataField = "基準側円弧"
            ' 距離_値 carries the stored 距離 field, and the visible 距離 column is computed from it.
            .Columns(mconCol_距離_値).DataField = "距離"
            .Columns(mconCol_長さ).DataField = "長さ"
            .Columns(mconCol_幅).DataField = "幅"
            ' Passing True keeps the columns defined above instead of letting the grid generate
            ' columns from the table.
            .SetDataBinding(vieキー, "", True)
            .AlternatingRows = True
            .AllowSort = False
            .AllowColMove = False
            .AllowColSelect = False
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
            .WrapCellPointer = True
            .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
            .EvenRowStyle.BackColor = Color.Honeydew
            .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Classic
            .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Classic
            .Height = 168
            .Width = 508
        End With

        ' One value item per TM_軸径 row of the figure, keyed by its 番号. A row with 番号 2, 先端側径 20,
        ' 根元側径 25 and 長さ 40 displays as "2 φ20-φ25×40".
        vit = tdbgキー.Columns(mconCol_軸径番号).ValueItems.Values

        adaYm直径日付 = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        adaYm直径日付.Fill(Ym直径選択, "TM_軸径")
        Ym直径ソート.Table = Ym直径選択.Tables("TM_軸径")
        Ym直径ソート.Sort = "番号"

        If Ym直径ソート.Count > 0 Then
            For i = 0 To Ym直径ソート.Count - 1
                rowYm直径 = Ym直径ソート.Item(i)
                vit.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(rowYm直径.Item("番号")), rowYm直径.Item("番号") & " φ" & rowYm直径.Item("先端側径") & "-φ" & rowYm直径.Item("根元側径") & "×" & rowYm直径.Item("長さ")))
            Next
        End If

        ' With Translate on, the grid shows the item text in place of the stored number.
        Me.tdbgキー.Columns(mconCol_軸径番号).ValueItems.Translate = True

        ' The boolean fields are matched through CStr, so the keys are "True" and "False".
        vit = tdbgキー.Columns(mconCol_基準方向).ValueItems.Values
        vit.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(True), "先端側"))
        vit.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(False), "根元側"))
        Me.tdbgキー.Columns(mconCol_基準方向).ValueItems.Translate = True

        vit = tdbgキー.Columns(mconCol_基準側円弧).ValueItems.Values
        vit.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(True), "有り"))
        vit.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(False), "無し"))
        Me.tdbgキー.Columns(mconCol_基準側円弧).ValueItems.Translate = True

        ' Every column is locked and fixed in width; values are changed only in frm軸キー入力.
        spl = tdbgキー.Splits(0)
        For i = 0 To tdbgキー.Columns.Count - 1
            spl.DisplayColumns(i).AllowSizing = False
            spl.DisplayColumns(i).Locked = True
            spl.DisplayColumns(i).Style.BackColor = System.Drawing.SystemColors.ButtonFace
        Next

        spl.DisplayColumns(mconCol_番号).Visible = True
        spl.DisplayColumns(mconCol_軸径番号).Visible = True
        spl.DisplayColumns(mconCol_基準方向).Visible = True
        spl.DisplayColumns(mconCol_基準側円弧).Visible = True
        spl.DisplayColumns(mconCol_距離).Visible = True
        spl.DisplayColumns(mconCol_長さ).Visible = True
        spl.DisplayColumns(mconCol_幅).Visible = True
        spl.DisplayColumns(mconCol_深さ).Visible = True

        spl.DisplayColumns(mconCol_番号).Width = 35
        spl.DisplayColumns(mconCol_軸径番号).Width = 140
        spl.DisplayColumns(mconCol_基準方向).Width = 65
        spl.DisplayColumns(mconCol_基準側円弧).Width = 80
        spl.DisplayColumns(mconCol_距離).Width = 40
        spl.DisplayColumns(mconCol_長さ).Width = 40
        spl.DisplayColumns(mconCol_幅).Width = 40
        spl.DisplayColumns(mconCol_深さ).Width = 40

        ' Reselects the record last opened, added or copied. The loop stops with i on the row
        ' whose 通し番号 matches.
        If gstu選択データ.lng図形サブ通し番号 > 0 Then
            For i = 0 To tdbgキー.RowCount - 1
                If tdbgキー(i, mconCol_通し番号) = gstu選択データ.lng図形サブ通し番号 Then
                    Exit For
                End If
            Next
            tdbgキー.Row = i
        End If

    End Sub

    ''' <summary>
    ''' Attaching the command builder lets Update generate INSERT, UPDATE and DELETE from adaキー's
    ''' SELECT, then writes every pending change in setクララ. Any failure shows the message, and End
    ''' stops the whole application.
    ''' </summary>
    Private Sub データ書込()

        Dim cmd As New OleDbCommandBuilder

        Try
            cmd.DataAdapter = adaキー
            adaキー.Update(setクララ, "TM_軸キー")
        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click

        Dim i As Integer

        ' Asks for confirmation using the 番号 of the current row.
        If MsgBoxResult.No = MsgBox(tdbgキー.Columns(mconCol_番号).Value & "番キーを削除しますか？", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), "削除") Then Exit Sub

        ' The form stays disabled while the row is deleted, renumbered and saved.
        Enabled = False
        Try
            tdbgキー.Delete()
            ' Renumbers the remaining rows in sort order. Rows 1, 2 and 3 with 2 deleted become 1
            ' and 2, so 番号 stays contiguous.
            For i = 0 To tdbgキー.RowCount - 1
                tdbgキー(i, mconCol_番号) = i + 1
            Next
            状態変更()
        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        データ書込()
        Enabled = True

    End Sub

    Private Sub btnコピー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnコピー.Click

        Dim adaYm直径日付 As OleDbDataAdapter
        Dim Ym直径選択 As New DataSet
        Dim Ym直径ソート As New DataView
        Dim cmd As New OleDbCommandBuilder
        Dim i As Integer
        Dim j As Integer
        Dim lng通し番号 As Long
        Dim int番号 As Integer
        Dim lng元番号 As Long
        Dim rowYm直径 As DataRowView

        If MsgBoxResult.No = MsgBox(tdbgキー.Columns(mconCol_番号).Value & "番キーをコピーしますか？", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), "コピー") Then Exit Sub

        ' The source is identified by 通し番号, taken before any reload.
        lng元番号 = CLng(tdbgキー.Columns(mconCol_通し番号).Value)
        lng通し番号 = 番号検索("TM_軸キー", "通し番号")
        ' The new 通し番号 and the figure's next 番号 are looked up before the limits are checked.
        int番号 = 絞込み番号検索("TM_軸キー", "番号", "図形番号", gstu選択データ.lng図形番号)

        ' For example, a figure that already uses 番号 1 to 10 yields 11 here, and the copy is
        ' refused.
        If int番号 > mcon行数 Then
            Result = MsgBox("図形が" & mcon行数 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        If lng通し番号 > 9999 Then
            Result = MsgBox("通しの図形が" & 9999 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        ' Pending grid changes are saved first, so the source row read back from the database is
        ' current.
        Enabled = False
        データ書込()
        ' A separate adapter reads only the source row. A row is added and every column, 図形番号
        ' included, is copied from it.
        adaYm直径日付 = New OleDbDataAdapter("SELECT * FROM TM_軸キー WHERE 通し番号 = " & lng元番号, Connection)
        adaYm直径日付.Fill(Ym直径選択, "TM_軸キー")
        Ym直径ソート.Table = Ym直径選択.Tables("TM_軸キー")
        rowYm直径 = Ym直径ソート.AddNew
        For j = 0 To Ym直径ソート.Table.Columns.Count - 1
            ' Index 0 is the source row, because the view has no sort and AddNew places the new
            ' row after it.
            rowYm直径(j) = Ym直径ソート(0)(j)
        Next
        ' Only the key and the display number differ from the source.
        rowYm直径("通し番号") = lng通し番号
        rowYm直径("番号") = int番号
        rowYm直径.EndEdit()
        ' The builder gives this adapter an INSERT for the added row.
        cmd.DataAdapter = adaYm直径日付
        adaYm直径日付.Update(Ym直径選択, "TM_軸キー")
        ' Pointing the selection at the copy makes データ読込 highlight it after the reload.
        gstu選択データ.lng図形サブ通し番号 = lng通し番号
        データ読込()
        状態変更()
        Enabled = True

    End Sub

    ''' <summary>
    ''' All three buttons first save pending changes, then open the next form and close this one.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn新規.Click, btn入力.Click, btn戻る.Click

        データ書込()

        If sender Is btn新規 Then
            Dim cmd As New OleDbCommandBuilder
            Dim lng新通し番号 As Long
            Dim int新番号 As Integer

            ' The new row is inserted and saved here with default values, so the editor can find
            ' it by its 通し番号.
            lng新通し番号 = 番号検索("TM_軸キー", "通し番号")
            int新番号 = 絞込み番号検索("TM_軸キー", "番号", "図形番号", gstu選択データ.lng図形番号)

            Dim rowキー As DataRowView = vieキー.AddNew()

            rowキー("通し番号") = lng新通し番号
            rowキー("図形番号") = gstu選択データ.lng図形番号
            rowキー("番号") = int新番号
            rowキー("軸径番号") = 1
            rowキー("基準方向") = True
            rowキー("基準側円弧") = True
            rowキー("距離") = 5
            rowキー("長さ") = 15
            rowキー("幅") = 6
            ' 幅公差 is a table column loaded by SELECT * but has no grid column.
            rowキー("幅公差") = CByte(2)
            rowキー("深さ") = 5.5
            rowキー.EndEdit()

            cmd.DataAdapter = adaキー
            adaキー.Update(setクララ, "TM_軸キー")
            gstu選択データ.lng図形サブ通し番号 = lng新通し番号
            Dim frm新 As New frm軸キー入力()
            frm新.Show()
        ElseIf sender Is btn入力 Then
            ' The editor reads the current row's 通し番号 from the shared selection.
            gstu選択データ.lng図形サブ通し番号 = tdbgキー.Columns(mconCol_通し番号).Value
            Dim frm入力 As New frm軸キー入力()
            frm入力.Show()
        Else
            Dim frm戻る As New frm軸()
            frm戻る.Show()
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Does the same as 入力 without saving first, and does nothing on an empty grid.
    ''' </summary>
    Private Sub tdbgキー_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbgキー.DoubleClick

        If tdbgキー.RowCount > 0 Then
            gstu選択データ.lng図形サブ通し番号 = tdbgキー.Columns(mconCol_通し番号).Value
            Dim frm入力 As New frm軸キー入力()
            frm入力.Show()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Fills the unbound columns. 深さ shows the row's 深さ. 距離 is empty when 基準側円弧 is False, otherwise 距離_値 as text.
    ''' </summary>
    Private Sub tdbgキー_UnboundColumnFetch(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.UnboundColumnFetchEventArgs) Handles tdbgキー.UnboundColumnFetch

        ' 深さ is read from vieキー at e.Row, which works because the grid rows follow the view's
        ' order.
        If e.Col = mconCol_深さ Then
            e.Value = vieキー(e.Row)("深さ").ToString()
        ElseIf tdbgキー(e.Row, mconCol_基準側円弧) = False Then
            e.Value = ""
        Else
            e.Value = CStr(tdbgキー(e.Row, mconCol_距離_値))
        End If

    End Sub

End Class
