Option Explicit On

Imports System.Data.OleDb

Public Class frm付属穴

    ''' <summary>
    ''' Each column constant is a grid column index and must match the order in which データ読込 adds the
    ''' columns. The bound *_値 columns hold the stored PCD, hole count and start angle. The unbound
    ''' 呼び, PCD, 穴数 and 開始角度 columns show text that tdbg付属穴_UnboundColumnFetch computes from the
    ''' bound ones.
    ''' </summary>
    Const mconCol_通し番号 As Integer = 0
    Const mconCol_図形番号 As Integer = 1
    Const mconCol_番号 As Integer = 2
    Const mconCol_軸径番号 As Integer = 3
    Const mconCol_種類 As Integer = 4
    Const mconCol_形状 As Integer = 5
    Const mconCol_基準サイズ As Integer = 6
    Const mconCol_呼び As Integer = 7
    Const mconCol_PCD_値 As Integer = 8
    Const mconCol_PCD As Integer = 9
    Const mconCol_穴数_値 As Integer = 10
    Const mconCol_穴数 As Integer = 11
    Const mconCol_開始角度_値 As Integer = 12
    Const mconCol_開始角度 As Integer = 13
    Const mconCol_向き As Integer = 14
    ''' <summary>
    ''' This is the per-drawing row limit that the copy button checks; 状態変更 applies the same limit
    ''' of 10 as a literal.
    ''' </summary>
    Const mcon行数 As Integer = 10

    ''' <summary>
    ''' This connection is shared by every adapter on the form. ada付属穴 is rebuilt on each データ読込 and
    ''' reused by データ書込 and the new-row path, so its SELECT decides which rows an Update can touch.
    ''' </summary>
    Private Connection As New OleDbConnection
    Private setクララ As New DataSet
    Private ada付属穴 As OleDbDataAdapter
    ''' <summary>
    ''' This view over setクララ, sorted by 番号, is the grid's data source; rows added or deleted
    ''' through it stay pending until データ書込.
    ''' </summary>
    Private vie付属穴 As New DataView

    Private mstrテーブル名 As String

    ''' <summary>
    ''' Sets button availability from the grid row count. With 0 rows, 入力, 削除 and コピー are disabled;
    ''' with 10 or more, 新規 and コピー are disabled. With 3 rows, every button is enabled.
    ''' </summary>
    Private Sub 状態変更()
        Dim blnデータ有 As Boolean

        If tdbg付属穴.RowCount = 0 Then
            blnデータ有 = False
        Else
            blnデータ有 = True
        End If

        btn入力.Enabled = blnデータ有
        btn削除.Enabled = blnデータ有
        If tdbg付属穴.RowCount >= 10 Then
            btn新規.Enabled = False
        Else
            btn新規.Enabled = True
        End If
        If tdbg付属穴.RowCount = 0 Or tdbg付属穴.RowCount >= 10 Then
            btnコピー.Enabled = False
        Else
            btnコピー.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' mstrテーブル名 must be set before データ読込 runs, because that method builds its query from it; 状態変更
    ''' then runs on the loaded row count.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New HelpProvider
        Dim col図形 As New C1.Win.C1TrueDBGrid.C1DataColumn
        obj.HelpNamespace = Application.StartupPath & "\kurara.chm"
        obj.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        obj.SetHelpKeyword(Me, "200050")

        '-- テーブル名取得
        Connection.ConnectionString = gstr接続文字列

        lbl番号_h.Text = CStr(gstu選択データ.lng図形番号)
        lbl図形名_h.Text = gstu選択データ.str図形名

        ' Shafts use TM_軸穴 and flanges use TM_フランジ穴; any other drawing type falls through to
        ' TM_ロール穴.
        Select Case gstu選択データ.byt図形種類
            Case gcon図形_軸
                mstrテーブル名 = "TM_軸穴"
                lblタイトル.Text = "軸穴"
            Case gcon図形_フランジ
                mstrテーブル名 = "TM_フランジ穴"
                lblタイトル.Text = "フランジ穴"
            Case Else
                mstrテーブル名 = "TM_ロール穴"
                lblタイトル.Text = "ロール穴"
        End Select

        データ読込()

        状態変更()

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads the current drawing's holes and rebuilds the whole grid: its columns, bindings,
    ''' lookup lists, layout and selected row. Copy calls it again to show the new row, so each call
    ''' must start from cleared columns and data.
    ''' </summary>
    Private Sub データ読込()
        Dim adp As OleDbDataAdapter
        Dim dts As New System.Data.DataSet
        Dim lngRow As Integer
        Dim rowCurrent As DataRowView
        Dim i As Integer
        Dim col値 As C1.Win.C1TrueDBGrid.ValueItemCollection
        Dim vie軸径番号 As New DataView

        ' Removes rows from an earlier load so that the Fill below holds only this drawing's
        ' current rows.
        setクララ.Clear()

        ' Only holes whose 図形番号 matches the selected drawing are loaded, so 番号 runs within one
        ' drawing while 通し番号 is table-wide.
        ada付属穴 = New OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & " WHERE 図形番号 = " & CStr(gstu選択データ.lng図形番号), Connection)
        ada付属穴.Fill(setクララ, mstrテーブル名)

        vie付属穴.Table = setクララ.Tables(mstrテーブル名)
        ' Sorting by 番号 makes grid row i match the renumbering done in btn削除_Click.
        vie付属穴.Sort = "番号"

        ' The columns are added in exactly the order of the mconCol constants; inserting or
        ' reordering one shifts every index that uses them.
        With tdbg付属穴.Columns
            .Clear()
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("通し番号", GetType(Long)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("図形番号", GetType(Long)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(Short)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("軸径番号", GetType(Byte)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("種類", GetType(Byte)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("形状", GetType(Byte)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("基準サイズ", GetType(Short)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("呼び", GetType(String)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("PCD_値", GetType(Single)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("PCD", GetType(Single)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("穴数_値", GetType(Byte)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("穴数", GetType(Byte)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("開始角度_値", GetType(Single)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("開始角度", GetType(Single)))
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("向き", GetType(String)))
        End With

        With tdbg付属穴
            '列１
            .Columns(mconCol_通し番号).DataField = "通し番号"
            .Columns(mconCol_図形番号).DataField = "図形番号"
            .Columns(mconCol_番号).DataField = "番号"
            If gstu選択データ.byt図形種類 = 1 Then
                .Columns(mconCol_軸径番号).DataField = "軸径番号"
            End If
            .Columns(mconCol_種類).DataField = "種類"
            .Columns(mconCol_形状).DataField = "形状"
            .Columns(mconCol_基準サイズ).DataField = "基準サイズ"
            ' The *_値 columns bind to the stored fields PCD, 穴数 and 開始角度. The same-named display
            ' columns have no DataField and are filled per row by the fetch event.
            .Columns(mconCol_PCD_値).DataField = "PCD"

            .Columns(mconCol_穴数_値).DataField = "穴数"
            .Columns(mconCol_開始角度_値).DataField = "開始角度"
            .Columns(mconCol_向き).DataField = "向き"

            ' The final True keeps the columns defined above instead of generating new ones from
            ' the table schema.
            .SetDataBinding(vie付属穴, "", True)

            .AlternatingRows = True
            .AllowSort = False
            .AllowColMove = False
            .AllowColSelect = False
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
            .WrapCellPointer = True
            .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
            .EvenRowStyle.BackColor = Color.Honeydew
            .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
            .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
            .Height = 168
            ' The shaft width is 141 wider, which makes room for the 140-wide 軸径番号 column that
            ' only shafts bind.
            If gstu選択データ.byt図形種類 = 1 Then
                .Width = 573
            Else
                .Width = 432
            End If
        End With

        ' For shafts, stored 軸径番号 values are mapped to shaft-diameter entries of the same drawing.
        ' With Translate on, a row with 軸径番号 1 shows text such as "1 φ20-φ15×100" built from that
        ' entry's 先端側径, 根元側径 and 長さ.
        If gstu選択データ.byt図形種類 = 1 Then
            ' コンボボックス
            col値 = tdbg付属穴.Columns(mconCol_軸径番号).ValueItems.Values
            adp = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & CStr(gstu選択データ.lng図形番号), Connection)

            adp.Fill(dts, "TM_軸径")

            vie軸径番号.Table = dts.Tables("TM_軸径")
            vie軸径番号.Sort = "番号"

            If vie軸径番号.Count > 0 Then
                For i = 0 To vie軸径番号.Count - 1
                    rowCurrent = vie軸径番号.Item(i)
                    col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(rowCurrent.Item("番号")), rowCurrent.Item("番号") & " φ" & rowCurrent.Item("先端側径") & "-φ" & rowCurrent.Item("根元側径") & "×" & rowCurrent.Item("長さ")))
                Next
            End If
            tdbg付属穴.Columns(mconCol_軸径番号).ValueItems.Translate = True
        End If

        ' The 種類 codes 0–7 map to hole-type names; codes 6 and 7 also drive the special cases in
        ' the fetch event.
        col値 = tdbg付属穴.Columns(mconCol_種類).ValueItems.Values
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(0), "ネジ穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(1), "貫通ネジ穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(2), "下穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(3), "貫通穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(4), "沈め穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(5), "皿ビス沈め穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(6), "テーパプラグ穴"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(7), "センター穴"))
        tdbg付属穴.Columns(mconCol_種類).ValueItems.Translate = True

        col値 = tdbg付属穴.Columns(mconCol_向き).ValueItems.Values
        ' 向き is stored as a Boolean: True shows 左 and False shows 右, and new rows start as False.
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(True), "左"))
        col値.Add(New C1.Win.C1TrueDBGrid.ValueItem(CStr(False), "右"))
        tdbg付属穴.Columns(mconCol_向き).ValueItems.Translate = True

        ' Every column is locked, fixed-width and greyed, so the grid only selects rows; edits
        ' happen in frm付属穴入力.
        With tdbg付属穴.Splits(0)
            'ロック、背景色、幅
            For lngRow = 0 To tdbg付属穴.Columns.Count - 1
                .DisplayColumns(lngRow).AllowSizing = False
                .DisplayColumns(lngRow).Locked = True
                .DisplayColumns(lngRow).Style.BackColor = System.Drawing.SystemColors.ButtonFace
            Next

            .DisplayColumns(mconCol_番号).Visible = True
            If gstu選択データ.byt図形種類 = 1 Then
                .DisplayColumns(mconCol_軸径番号).Visible = True
            End If
            .DisplayColumns(mconCol_種類).Visible = True
            .DisplayColumns(mconCol_呼び).Visible = True
            .DisplayColumns(mconCol_PCD).Visible = True
            .DisplayColumns(mconCol_穴数).Visible = True
            .DisplayColumns(mconCol_開始角度).Visible = True
            .DisplayColumns(mconCol_向き).Visible = True

            .DisplayColumns(mconCol_穴数).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
            .DisplayColumns(mconCol_穴数).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far

            .DisplayColumns(mconCol_番号).Width = 35
            .DisplayColumns(mconCol_軸径番号).Width = 140
            .DisplayColumns(mconCol_種類).Width = 100
            .DisplayColumns(mconCol_呼び).Width = 100
            .DisplayColumns(mconCol_PCD).Width = 40
            .DisplayColumns(mconCol_穴数).Width = 35
            .DisplayColumns(mconCol_開始角度).Width = 60
            .DisplayColumns(mconCol_向き).Width = 35
        End With

        '<横位置>
        tdbg付属穴.Left = CInt((Width - tdbg付属穴.Width) * 0.5)

        ' Reselects the hole last chosen, matched by 通し番号. If no row matches, the loop ends with
        ' lngRow equal to RowCount.
        If gstu選択データ.lng図形サブ通し番号 > 0 Then
            For lngRow = 0 To tdbg付属穴.RowCount - 1
                If tdbg付属穴(lngRow, mconCol_通し番号) = gstu選択データ.lng図形サブ通し番号 Then
                    Exit For
                End If
            Next
            tdbg付属穴.Row = lngRow
        End If

    End Sub

    ''' <summary>
    ''' The command builder derives insert, update and delete commands from ada付属穴's SELECT, and
    ''' Update sends every pending change in setクララ. Any error shows a message and then ends the
    ''' application.
    ''' </summary>
    Private Sub データ書込()
        Dim cmb As New OleDbCommandBuilder

        Try
            cmb.DataAdapter = ada付属穴
            ada付属穴.Update(setクララ, mstrテーブル名)
        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the current row and then renumbers the remaining rows 1..n in display order.
    ''' Deleting 2 from 1,2,3,4 leaves 1,2,3. The change is saved through データ書込.
    ''' </summary>
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim i As Integer

        If MsgBoxResult.No = MsgBox(Me.tdbg付属穴.Columns(mconCol_番号).Value & "番穴を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        Me.Enabled = False
        Try
            Me.tdbg付属穴.Delete()

            For i = 0 To tdbg付属穴.RowCount - 1
                tdbg付属穴.Item(i, mconCol_番号) = i + 1
            Next
            状態変更()
        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        データ書込()

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the selected hole as a new row of the same drawing, then reloads the grid with the
    ''' copy selected. The local vie付属穴 here holds only the source row read back from the database,
    ''' not the grid's view.
    ''' </summary>
    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim adp As OleDbDataAdapter
        Dim dts As New DataSet
        Dim vie付属穴 As New DataView
        Dim cmb As New OleDbCommandBuilder
        Dim lng数値 As Long
        Dim lng数値2 As Integer
        Dim lng通し番号 As Long
        Dim rowCurrent As DataRowView
        Dim i As Integer

        If MsgBoxResult.No = MsgBox(Me.tdbg付属穴.Columns(mconCol_番号).Value & "番穴をコピーしますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "コピー") Then
            Exit Sub
        End If

        ' The source row is remembered by 通し番号 because データ読込 rebuilds the grid afterwards.
        lng数値 = CLng(tdbg付属穴.Columns(mconCol_通し番号).Value)        'コピー図形の通し番号を保存
        lng通し番号 = 番号検索(mstrテーブル名, "通し番号")
        lng数値2 = CInt(絞込み番号検索(mstrテーブル名, "番号", "図形番号", gstu選択データ.lng図形番号))

        ' lng数値2 becomes the copy's 番号, so any value above mcon行数 stops the copy before anything
        ' is written.
        If lng数値2 > mcon行数 Then
            Result = MsgBox("図形が" & mcon行数 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        If lng通し番号 > 9999 Then
            Result = MsgBox("通しの図形が" & 9999 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        ' Pending grid edits are saved first, so the source row read below reflects them.
        Me.Enabled = False
        データ書込()

        ' This query reads the single source row; after AddNew it stays at index 0 and the new row
        ' follows it.
        adp = New OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & " WHERE 通し番号 = " & CStr(lng数値), Connection)

        adp.Fill(dts, mstrテーブル名)
        vie付属穴.Table = dts.Tables(mstrテーブル名)

        rowCurrent = vie付属穴.AddNew()
        For i = 0 To vie付属穴.Table.Columns.Count - 1
            ' Every field is copied, including 図形番号, so the copy belongs to the same drawing; only
            ' the two keys are replaced next.
            rowCurrent.Item(i) = vie付属穴.Item(0).Item(i)
        Next

        rowCurrent.Item("通し番号") = lng通し番号
        rowCurrent.Item("番号") = lng数値2
        rowCurrent.EndEdit()

        cmb.DataAdapter = adp
        adp.Update(dts, mstrテーブル名)

        ' Storing the new 通し番号 here lets データ読込 select the copy when the grid is rebuilt.
        gstu選択データ.lng図形サブ通し番号 = lng通し番号

        データ読込()

        状態変更()

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' All three buttons save pending changes first, then open another form and close this one.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn新規.Click, btn入力.Click, btn戻る.Click
        Dim lng通し番号 As Long
        Dim intNo As Integer
        Dim csbTable As New OleDbCommandBuilder

        'データの書込み
        データ書込()

        ' 新規 adds a hole with default values, saves it at once, and opens the input form on it
        ' through lng図形サブ通し番号.
        If sender Is btn新規 Then

            '通し番号を求める
            lng通し番号 = 番号検索(mstrテーブル名, "通し番号")

            intNo = CInt(絞込み番号検索(mstrテーブル名, "番号", "図形番号", gstu選択データ.lng図形番号))

            Dim rowCurrent As DataRowView = vie付属穴.AddNew()
            rowCurrent.Item("通し番号") = lng通し番号
            rowCurrent.Item("図形番号") = gstu選択データ.lng図形番号
            rowCurrent.Item("番号") = intNo
            ' Only shafts get a 軸径番号, defaulting to the first shaft diameter.
            If gstu選択データ.byt図形種類 = 1 Then
                rowCurrent.Item("軸径番号") = 1
            End If
            rowCurrent.Item("向き") = False
            rowCurrent.Item("PCD") = 50
            rowCurrent.Item("穴数") = 4
            rowCurrent.Item("開始角度") = 0

            ' Type 0 is ネジ穴, so the new row's 呼び shows "M" followed by gstuネジサイズ(0).sngネジ径.
            rowCurrent.Item("種類") = CType(0, Byte)
            rowCurrent.Item("形状") = CType(0, Byte)
            rowCurrent.Item("基準サイズ") = 0
            rowCurrent.Item("数値1") = 2
            rowCurrent.Item("数値2") = 1.6
            rowCurrent.Item("数値3") = 2.5
            rowCurrent.Item("数値4") = 5
            rowCurrent.Item("ネジ方向表記") = CType(0, Byte)          '<ネジ方向表記>
            rowCurrent.Item("ピッチ表記") = CType(0, Byte)            '<ピッチ表記>
            rowCurrent.Item("ピッチ選択") = 0  'Default

            rowCurrent.EndEdit()
            csbTable.DataAdapter = ada付属穴
            ada付属穴.Update(setクララ, mstrテーブル名)

            gstu選択データ.lng図形サブ通し番号 = lng通し番号
            Dim frm入力 As New frm付属穴入力
            frm入力.Show()

        ElseIf sender Is btn入力 Then
            ' The input form works on the hole identified by the current row's 通し番号.
            gstu選択データ.lng図形サブ通し番号 = CLng(Me.tdbg付属穴.Columns(mconCol_通し番号).Value)
            Dim frm入力 As New frm付属穴入力
            frm入力.Show()
        Else
            ' Returns to the drawing form for the current drawing type, using the same three-way
            ' choice as frmLoad.
            Select Case gstu選択データ.byt図形種類
                Case gcon図形_軸
                    Dim frm軸 As New frm軸
                    frm軸.Show()
                Case gcon図形_フランジ
                    Dim frmフランジ As New frmフランジ
                    frmフランジ.Show()
                Case Else
                    Dim frmロール As New frmロール
                    frmロール.Show()
            End Select
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does the same as 入力, but checks for an empty grid itself, since double-click is not covered
    ''' by 状態変更.
    ''' </summary>
    Private Sub tdbg付属穴_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg付属穴.DoubleClick
        If tdbg付属穴.RowCount > 0 Then
            gstu選択データ.lng図形サブ通し番号 = CLng(Me.tdbg付属穴.Columns(mconCol_通し番号).Value)
            Dim frm入力 As New frm付属穴入力
            frm入力.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the unbound columns row by row. 呼び comes from lookup tables indexed by 基準サイズ: type 6
    ''' uses the taper-plug table; type 7 uses the centre-hole table chosen by 形状 (4→B, 5→C,
    ''' otherwise A); every other type shows "M" plus the thread diameter.
    ''' </summary>
    Private Sub tdbg付属穴_UnboundColumnFetch(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.UnboundColumnFetchEventArgs) Handles tdbg付属穴.UnboundColumnFetch
        Select Case e.Col
            Case mconCol_呼び
                Select Case tdbg付属穴(e.Row, mconCol_種類)
                    Case 6
                        e.Value = gstuテーパプラグ(CInt(tdbg付属穴(e.Row, mconCol_基準サイズ))).str名称
                    Case 7
                        Select Case tdbg付属穴(e.Row, mconCol_形状)
                            Case 4
                                e.Value = gstuセンター穴B(CInt(tdbg付属穴(e.Row, mconCol_基準サイズ))).str名称
                            Case 5
                                e.Value = gstuセンター穴C(CInt(tdbg付属穴(e.Row, mconCol_基準サイズ))).str名称
                            Case Else
                                e.Value = gstuセンター穴A(CInt(tdbg付属穴(e.Row, mconCol_基準サイズ))).str名称
                        End Select
                    Case Else
                        e.Value = "M" & CStr(gstuネジサイズ(CInt(tdbg付属穴(e.Row, mconCol_基準サイズ))).sngネジ径)
                End Select

            Case mconCol_PCD
                ' Centre holes (type 7) always show PCD 0, one hole and start angle 0, whatever
                ' values are stored.
                If tdbg付属穴(e.Row, mconCol_種類) = 7 Then
                    e.Value = "0"
                Else
                    e.Value = CStr(tdbg付属穴(e.Row, mconCol_PCD_値))
                End If

            Case mconCol_穴数
                If tdbg付属穴(e.Row, mconCol_種類) = 7 Then
                    e.Value = "1"
                Else
                    e.Value = CStr(tdbg付属穴(e.Row, mconCol_穴数_値))
                End If

            ' This branch fills the 開始角度 column, the last unbound display column.
            Case Else
                If tdbg付属穴(e.Row, mconCol_種類) = 7 Then
                    e.Value = "0"
                Else
                    e.Value = CStr(tdbg付属穴(e.Row, mconCol_開始角度_値))
                End If
        End Select
    End Sub

End Class
