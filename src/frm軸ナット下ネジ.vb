' Lists the TM_軸ナット下ネジ rows of the currently selected figure in a read-only grid and lets the user
' delete, copy, create or open one for editing. Load sets the connection string, then データ読込 fills
' the shared DataSet setクララ through adaナット下ネジ and binds its sorted view to the grid, and 状態変更
' enables the buttons from the row count. Every change is written back through データ書込, which needs
' the adapter that データ読込 created. gstu選択データ.lng図形サブ通し番号 carries the chosen row's 通し番号 to the input
' form and picks the row to reselect after a reload.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid

Public Class frm軸ナット下ネジ
    ''' <summary>
    ''' Grid column indexes, in the same order データ読込 adds the columns; キー深さ and キー幅 have no
    ''' DataField and are filled by UnboundColumnFetch from the matching _値 columns.
    ''' </summary>
    Private Const mconCol_通し番号 As Integer = 0
    Private Const mconCol_図形番号 As Integer = 1
    Private Const mconCol_番号 As Integer = 2
    Private Const mconCol_軸径番号 As Integer = 3
    Private Const mconCol_基準方向 As Integer = 4
    Private Const mconCol_ネジ長さ As Integer = 5
    Private Const mconCol_ワッシャ下キー使用 As Integer = 6
    Private Const mconCol_キー深さ_値 As Integer = 7
    Private Const mconCol_キー深さ As Integer = 8
    Private Const mconCol_キー幅_値 As Integer = 9
    Private Const mconCol_キー幅 As Integer = 10
    ''' <summary>
    ''' Upper limit of rows per figure: 状態変更 turns off 新規 and コピー at this count, and the copy
    ''' handler refuses a next 番号 above it.
    ''' </summary>
    Private Const mcon行数 As Integer = 10
    ''' <summary>
    ''' The connection gets its string in frmLoad; the adapter is replaced on every データ読込, while the
    ''' DataSet and DataView are shared with the grid binding and the write-back.
    ''' </summary>
    Private Connection As OleDbConnection = New OleDbConnection
    Private adaナット下ネジ As OleDbDataAdapter
    Private setクララ As DataSet = New DataSet
    Private vieナット下ネジ As DataView = New DataView

    '************************************************************
    '   処理名  :状態変更
    '   機能    :画面状態変更
    '   備考    :使用するタイミングはグリッド読込後
    '************************************************************
    Private Sub 状態変更()
        Dim bln行有り As Boolean

        ' 行数がゼロならば行数なしにする
        If Me.tdbgナット下ネジ.RowCount = 0 Then
            bln行有り = False
        Else
            bln行有り = True
        End If
        ' データがあれば入力を有効にする
        Me.btn入力.Enabled = bln行有り
        ' データがあれば削除を有効にする
        Me.btn削除.Enabled = bln行有り

        ' 行数がmcon行数の時は入力ができない
        If Me.tdbgナット下ネジ.RowCount >= mcon行数 Then
            Me.btn新規.Enabled = False
        Else
            Me.btn新規.Enabled = True
        End If

        ' 行数がゼロ・mcon行数の時はコピーができない
        If Me.tdbgナット下ネジ.RowCount() = 0 Or _
           Me.tdbgナット下ネジ.RowCount >= mcon行数 Then
            Me.btnコピー.Enabled = False
        Else
            Me.btnコピー.Enabled = True
        End If

    End Sub

    '*******************************************************************************
    '    関数名: private Sub frmLoad(sender As Object, ByVal e As System.EventArgs)
    '
    '      機能: ロードイベント
    '      
    '      備考:
    '      
    '      引数: sender   As Object
    '            e        As EventArgs
    '      
    '      返値: なし
    '
    '*******************************************************************************
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hlp As System.Windows.Forms.HelpProvider = New System.Windows.Forms.HelpProvider()

        ' The help file is looked up beside the executable and opened at a fixed topic id.
        hlp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "200000")

        ' The string must be set before データ読込, because every adapter in this form uses this
        ' connection; Fill opens and closes a closed connection by itself.
        Connection.ConnectionString = gstr接続文字列

        Me.lbl番号_h.Text = gstu選択データ.lng図形番号
        Me.lbl図形名_h.Text = gstu選択データ.str図形名

        'データ表示
        データ読込()
        状態変更()

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub データ読込()
        Dim ada軸径 As OleDbDataAdapter
        Dim i As Integer
        Dim vie軸径 As DataView = New DataView
        Dim set軸径 As DataSet = New DataSet
        Dim drw軸径 As DataRowView
        Dim vis3_列項目リスト As ValueItemCollection

        ' Clearing first keeps a reload after copy from stacking the refilled rows on top of the
        ' old ones.
        setクララ.Clear()

        ' Only rows of the selected figure are loaded, so the shared adapter's Update only touches
        ' that figure's rows.
        adaナット下ネジ = New OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        adaナット下ネジ.Fill(setクララ, "TM_軸ナット下ネジ")
        vieナット下ネジ.Table = setクララ.Tables("TM_軸ナット下ネジ")
        ' Sorting by 番号 makes grid row order, and therefore the renumbering after a delete, follow
        ' 番号 and not the key.
        vieナット下ネジ.Sort = "番号"

        '列項目設定
        With Me.tdbgナット下ネジ.Columns
            ' Columns are rebuilt on every reload, which also discards the value lists added
            ' below, so they are not duplicated.
            .Clear()
            .Add(New C1DataColumn("通し番号", GetType(System.Int64)))
            .Add(New C1DataColumn("図形番号", GetType(System.Int64)))
            .Add(New C1DataColumn("番号", GetType(System.Int16)))
            .Add(New C1DataColumn("軸径番号", GetType(System.Byte)))
            .Add(New C1DataColumn("基準方向", GetType(System.String)))
            .Add(New C1DataColumn("ネジ長さ", GetType(System.Single)))
            ' Captions differ from data fields: this column is bound to ワッシャ下キー使用, and the 溝深さ and
            ' 溝幅 columns stay unbound.
            .Add(New C1DataColumn("菊座溝", GetType(System.String)))
            .Add(New C1DataColumn("キー深さ_値", GetType(System.Single)))
            .Add(New C1DataColumn("溝深さ", GetType(System.Single)))
            .Add(New C1DataColumn("キー幅_値", GetType(System.Single)))
            .Add(New C1DataColumn("溝幅", GetType(System.Single)))
        End With

        With Me.tdbgナット下ネジ
            .Columns(mconCol_通し番号).DataField = "通し番号"
            .Columns(mconCol_図形番号).DataField = "図形番号"
            .Columns(mconCol_番号).DataField = "番号"
            .Columns(mconCol_軸径番号).DataField = "軸径番号"
            .Columns(mconCol_基準方向).DataField = "基準方向"
            .Columns(mconCol_ネジ長さ).DataField = "ネジ長さ"
            .Columns(mconCol_ワッシャ下キー使用).DataField = "ワッシャ下キー使用"
            .Columns(mconCol_キー深さ_値).DataField = "キー深さ"
            .Columns(mconCol_キー幅_値).DataField = "キー幅"

            ' The True argument keeps the columns defined above instead of generating them from
            ' the table.
            .SetDataBinding(Me.vieナット下ネジ, "", True)

            'グリット設定
            .AlternatingRows = True                      '各行の色を変える
            .AllowSort = False                           '列のソートの無効
            .AllowColMove = False                        '列の移動無効
            .AllowColSelect = False                      '列の選択無効
            .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None                   '行サイズの変更無効
            .WrapCellPointer = True                      '表示した列の後左へ進む時
            .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None                    '複数行選択禁止
            .EvenRowStyle.BackColor = Color.Honeydew     '偶数行の色

            .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic       '水平スクロールバー自動表示
            .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic       '垂直スクロールバー自動表示

            .Height = 168
            .Width = 472

        End With

        'リストボックスにVMからデータを読込む
        vis3_列項目リスト = Me.tdbgナット下ネジ.Columns(mconCol_軸径番号).ValueItems.Values
        '列を選択
        ada軸径 = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        ada軸径.Fill(set軸径, "TM_軸径")
        vie軸径.Table = set軸径.Tables("TM_軸径")
        vie軸径.Sort = "番号"
        If vie軸径.Count > 0 Then
            For i = 0 To vie軸径.Count - 1
                drw軸径 = vie軸径.Item(i)
                vis3_列項目リスト.Add(New C1.Win.C1TrueDBGrid.ValueItem(drw軸径("番号"), drw軸径("番号") & " φ" & drw軸径("先端側径") & "-φ" & drw軸径("根元側径") & "×" & drw軸径("長さ")))
            Next i
        End If
        ' Translate shows the item text in the cell while the bound value stays the shaft number.
        Me.tdbgナット下ネジ.Columns(mconCol_軸径番号).ValueItems.Translate = True

        'リストボックスにVMからデータを読込む
        With Me.tdbgナット下ネジ.Columns(mconCol_基準方向).ValueItems.Values
            ' 基準方向 is stored as a boolean, True shown as 先端側 and False as 根元側.
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(True, "先端側"))
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(False, "根元側"))
        End With
        Me.tdbgナット下ネジ.Columns(mconCol_基準方向).ValueItems.Translate = True

        'リストボックスにVMからデータを読込む
        With Me.tdbgナット下ネジ.Columns(mconCol_ワッシャ下キー使用).ValueItems.Values
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(True, "使う"))
            .Add(New C1.Win.C1TrueDBGrid.ValueItem(False, "使わない"))
        End With
        Me.tdbgナット下ネジ.Columns(mconCol_ワッシャ下キー使用).ValueItems.Translate = True

        '列幅と表示非表示設定
        With Me.tdbgナット下ネジ.Splits(0)
            ' Every column is locked and fixed in width, so the grid only selects; values are
            ' changed in the input form.
            For i = 0 To Me.tdbgナット下ネジ.Columns.Count - 1
                .DisplayColumns(i).AllowSizing = False
                .DisplayColumns(i).Locked = True
                .DisplayColumns(i).Style.BackColor = SystemColors.ButtonFace
            Next
            .DisplayColumns(mconCol_番号).Visible = True
            .DisplayColumns(mconCol_軸径番号).Visible = True
            .DisplayColumns(mconCol_基準方向).Visible = True
            .DisplayColumns(mconCol_ネジ長さ).Visible = True
            .DisplayColumns(mconCol_ワッシャ下キー使用).Visible = True
            .DisplayColumns(mconCol_キー深さ).Visible = True
            .DisplayColumns(mconCol_キー幅).Visible = True

            .DisplayColumns(mconCol_番号).Width = 35
            .DisplayColumns(mconCol_軸径番号).Width = 140
            .DisplayColumns(mconCol_基準方向).Width = 65
            .DisplayColumns(mconCol_ネジ長さ).Width = 55
            .DisplayColumns(mconCol_ワッシャ下キー使用).Width = 60
            .DisplayColumns(mconCol_キー深さ).Width = 45
            .DisplayColumns(mconCol_キー幅).Width = 45
        End With

        'コントロール設定
        'データが存在し図形サブ通し番号が0より大きい場合
        If gstu選択データ.lng図形サブ通し番号 > 0 Then
            For i = 0 To Me.tdbgナット下ネジ.RowCount - 1
                If Me.tdbgナット下ネジ(i, mconCol_通し番号) = gstu選択データ.lng図形サブ通し番号 Then
                    Exit For
                End If
            Next
            Me.tdbgナット下ネジ.Row = i
        End If

    End Sub
    Private Sub データ書込()
        ' The command builder derives insert, update and delete commands from the adapter's
        ' SELECT, and Update sends every pending row change in setクララ; on failure the message is
        ' shown and End stops the application.
        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder
        Try
            cb.DataAdapter = adaナット下ネジ
            adaナット下ネジ.Update(setクララ, "TM_軸ナット下ネジ")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '************************************************************
    '   処理名  :btn削除_Click
    '   機能    :選択されている項目を削除、前のデータにうつる
    '   備考    :
    '************************************************************
    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim i As Integer

        ' The prompt names the current row's 番号; answering No leaves everything unchanged.
        If MsgBoxResult.No = MsgBox(Me.tdbgナット下ネジ.Columns(mconCol_番号).Value & "番ナット下ネジを削除しますか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "削除") Then
            Exit Sub
        End If

        Me.Enabled = False
        Try
            ' After removing the current row, the remaining rows are renumbered 1..n in sort
            ' order, e.g. deleting 2 from 1,2,3 leaves 1,3, which become 1,2; データ書込 then sends the
            ' delete and the renumbering together.
            Me.tdbgナット下ネジ.Delete()
            For i = 0 To Me.tdbgナット下ネジ.RowCount - 1
                Me.tdbgナット下ネジ(i, mconCol_番号) = i + 1
            Next
            状態変更()
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        データ書込()
        Me.Enabled = True

    End Sub
    Private Sub btnコピー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim ada As OleDbDataAdapter
        Dim [set] As DataSet = New DataSet
        Dim vie As DataView = New DataView
        Dim i As Integer
        Dim lng追加通し番号 As Long
        Dim int追加番号 As Integer
        Dim drw As DataRowView
        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder

        Dim lng元通し番号 As Long

        If MsgBoxResult.No = MsgBox(Me.tdbgナット下ネジ.Columns(mconCol_番号).Value & "番穴をコピーしますか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "コピー") Then
            Exit Sub
        End If

        ' The source key is taken before the write and the reload change the grid's current row.
        lng元通し番号 = Me.tdbgナット下ネジ.Columns(mconCol_通し番号).Value

        'データーベースの座標番号に追加
        lng追加通し番号 = 番号検索("TM_軸ナット下ネジ", "通し番号")
        int追加番号 = 絞込み番号検索("TM_軸ナット下ネジ", "番号", "図形番号", gstu選択データ.lng図形番号)

        If int追加番号 > mcon行数 Then
            Result = MsgBox("図形が" & mcon行数 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        If lng追加通し番号 > gcon付属通し番号最大値 Then
            Result = MsgBox("通しの図形が" & gcon付属通し番号最大値 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        Me.Enabled = False

        データ書込()

        ada = New OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ WHERE 通し番号 = " & lng元通し番号, Connection)
        ada.Fill([set], "TM_軸ナット下ネジ")
        vie.Table = [set].Tables("TM_軸ナット下ネジ")

        ' Every column value of the source row is copied into the new row, then only the key and
        ' 番号 are replaced.
        drw = vie.AddNew()
        For i = 0 To vie.Table.Columns.Count - 1
            drw(i) = vie.Item(0)(i)
        Next
        drw("通し番号") = lng追加通し番号
        drw("番号") = int追加番号
        drw.EndEdit()

        ' This local adapter with its own command builder inserts the copy; the global key then
        ' points at it so データ読込 selects the new row.
        cb.DataAdapter = ada
        ada.Update([set], "TM_軸ナット下ネジ")

        gstu選択データ.lng図形サブ通し番号 = lng追加通し番号
        データ読込()
        状態変更()

        Me.Enabled = True

    End Sub
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn入力.Click, _
                                                                                      btn新規.Click, _
                                                                                      btn戻る.Click
        Dim dr As DataRowView
        Dim frm As Form
        Dim cb As OleDbCommandBuilder
        Dim sng幅延長長さ As Single
        Dim sng先端径 As Single
        Dim sngキー深さ As Single
        Dim sngキー幅 As Single
        Dim sngキー長さ As Single
        Dim sngピッチ As Single

        データ書込()

        If sender Is Me.btn新規 Then
            Dim int番号 As Integer
            Dim lng通し番号 As Long
            Dim ds2 As DataSet
            Dim ad2 As OleDbDataAdapter
            Dim vie2 As DataView
            Dim dr2 As DataRowView
            Dim sng延長長さ As Single

            cb = New OleDbCommandBuilder
            ds2 = New DataSet
            vie2 = New DataView

            ' A new row starts with thread length 20 and key sizes that ナット下データ gives back for the
            ' tip diameter of shaft 番号 1 of this figure; that shaft row must exist, since Item(0)
            ' takes the first result.
            sng延長長さ = 20
            ad2 = New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " AND 番号 = 1;", Connection)
            ad2.Fill(ds2, "TM_軸径")
            vie2.Table = ds2.Tables("TM_軸径")

            dr2 = vie2.Item(0)
            sng先端径 = dr2("先端側径")

            ナット下データ(sng先端径, sngキー幅, sngキー深さ, sngピッチ)
            ' With キー幅 6, キー長さ = 20 + 3 + 1 = 24 and 延長長さ = 3 + 1 = 4.
            sngキー長さ = sng延長長さ + sngキー幅 * 0.5 + 1
            sng幅延長長さ = sngキー幅 * 0.5 + 1

            lng通し番号 = 番号検索("TM_軸ナット下ネジ", "通し番号")
            int番号 = 絞込み番号検索("TM_軸ナット下ネジ", "番号", "図形番号", gstu選択データ.lng図形番号)

            ' The row is added through the shared view, so the shared adapter's Update inserts it;
            ' ピッチ, キー長さ, キー延長 and 延長長さ are set here though the grid does not show them.
            dr = Me.vieナット下ネジ.AddNew()

            dr("通し番号") = lng通し番号
            dr("図形番号") = gstu選択データ.lng図形番号
            dr("番号") = int番号
            dr("軸径番号") = 1
            dr("ピッチ") = sngピッチ
            dr("基準方向") = True
            dr("ネジ長さ") = sng延長長さ
            dr("ワッシャ下キー使用") = False
            dr("キー深さ") = sngキー深さ
            dr("キー幅") = sngキー幅
            dr("キー長さ") = sngキー長さ
            dr("キー延長") = False
            dr("延長長さ") = sng幅延長長さ
            dr.EndEdit()

            cb.DataAdapter = adaナット下ネジ
            adaナット下ネジ.Update(setクララ, "TM_軸ナット下ネジ")

            ' The input form finds the row to edit through this global key.
            gstu選択データ.lng図形サブ通し番号 = lng通し番号

            'ナット下ネジ入力フォームを開く
            frm = New frm軸ナット下ネジ入力
            frm.Show()

        ElseIf sender Is Me.btn入力 Then
            gstu選択データ.lng図形サブ通し番号 = Me.tdbgナット下ネジ.Columns(mconCol_通し番号).Value

            'ナット下ネジ入力フォームを開く
            frm = New frm軸ナット下ネジ入力
            frm.Show()
        Else
            frm = New frm軸
            frm.Show()
        End If

        ' Each branch opens the next form and then closes this one.
        Me.Close()

    End Sub

    '************************************************************
    '   処理名  :tdbgナット下ネジ_DoubleClick
    '   機能    :図形が選択された時にナット下ネジ入力へ飛ぶ
    '   備考    :
    '************************************************************
    Private Sub tdbgナット下ネジ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbgナット下ネジ.DoubleClick
        Dim frm As Form

        'データが存在する場合
        If Me.tdbgナット下ネジ.RowCount > 0 Then
            gstu選択データ.lng図形サブ通し番号 = Me.tdbgナット下ネジ.Columns(mconCol_通し番号).Value

            'ナット下ネジ入力フォームを開く
            frm = New frm軸ナット下ネジ入力
            frm.Show()

            Me.Close()
        End If

    End Sub

    '*************************************************************
    '   処理名  :tdbg付属穴_UnboundColumnFetch(sender,e)
    '   機能    :計算列を処理する
    '   備考    :
    '*************************************************************
    Private Sub tdbg付属穴_UnboundColumnFetch(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.UnboundColumnFetchEventArgs) Handles tdbgナット下ネジ.UnboundColumnFetch

        ' Both unbound columns are blank when ワッシャ下キー使用 is False, and otherwise show the stored
        ' depth or width as text.
        Select Case e.Col
            Case mconCol_キー深さ
                If Me.tdbgナット下ネジ(e.Row, mconCol_ワッシャ下キー使用) = False Then
                    e.Value = ""
                Else
                    e.Value = CStr(Me.tdbgナット下ネジ(e.Row, mconCol_キー深さ_値))
                End If
            Case mconCol_キー幅
                If Me.tdbgナット下ネジ(e.Row, mconCol_ワッシャ下キー使用) = False Then
                    e.Value = ""
                Else
                    e.Value = CStr(Me.tdbgナット下ネジ(e.Row, mconCol_キー幅_値))
                End If
        End Select


    End Sub

End Class
