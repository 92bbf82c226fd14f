' Lists every figure in TM_図形 in a grid sorted by 図形番号 and lets the user rename, delete or copy a
' figure, or open it in the editor form that matches its 種類 code. Load builds the OleDb adapter
' and calls データ読込, which fills the shared DataSet and binds the grid through a DataView. 状態変更 then
' enables the buttons according to the row count. Grid edits stay in the DataSet until データ書込 sends
' them through a command builder, and the delete, copy and navigation handlers all call it.
' Deleting and copying also work on the per-type child tables directly over the same connection,
' and the shared gstu選択データ record carries the chosen figure to the next form.
Option Explicit On

Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid.Util

Public Class frm図面作成
    ''' <summary>
    ''' Grid column positions; データ読込 binds them to 図形番号, 図形名 and 種類 in this order, so changing one
    ''' means changing the Add order there as well.
    ''' </summary>
    Const mconCol_番号 As Integer = 0
    Const mconCol_図形名 As Integer = 1
    Const mconCol_種類 As Integer = 2
    Const mcon行数 As Integer = 20

    ''' <summary>
    ''' Shared by the load adapter, the command builder in データ書込 and the direct commands in the
    ''' delete and copy handlers; the delete handler opens and closes it around its own commands.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Holds the TM_図形 table that the grid edits, and its row states are what データ書込 sends back.
    ''' </summary>
    Private setクララ As New DataSet
    ''' <summary>
    ''' Created once on load with SELECT * so the command builder can derive its insert, update and
    ''' delete statements from it.
    ''' </summary>
    Private ada図形 As OleDbDataAdapter
    ''' <summary>
    ''' Sorted view that the grid binds to, so rows show in 図形番号 order whatever order the table was
    ''' filled in.
    ''' </summary>
    Private vie図形 As New DataView

    ''' <summary>
    ''' Button states follow the row count. With 0 rows there is nothing to open, delete or copy,
    ''' and at 999 or more no figure can be added or copied, the same limit the copy handler checks.
    ''' For example, 0 rows leaves only 新規 enabled, and 999 rows leaves 入力 and 削除 enabled but turns
    ''' 新規 and コピー off.
    ''' </summary>
    Private Sub 状態変更()
        Dim is有効 As Boolean
        If Me.tdbg図形.RowCount = 0 Then
            is有効 = False
        Else
            is有効 = True
        End If

        btn入力.Enabled = is有効
        btn削除.Enabled = is有効

        If Me.tdbg図形.RowCount >= 999 Then
            btn新規.Enabled() = False
        Else
            btn新規.Enabled() = True
        End If

        If Me.tdbg図形.RowCount = 0 Or Me.tdbg図形.RowCount >= 999 Then
            btnコピー.Enabled() = False
        Else
            btnコピー.Enabled() = True
        End If

    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hlpRef As New HelpProvider
        Dim col番号 As New C1DataColumn

        ' Help opens kurara.chm next to the executable at topic 101000.
        hlpRef.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlpRef.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlpRef.SetHelpKeyword(Me, "101000")                          'HELP、ここまで

        Try
            ' The adapter must exist before データ読込, which fills through it.
            Connection.ConnectionString = gstr接続文字列
            ada図形 = New OleDbDataAdapter("SELECT * FROM TM_図形", Connection)
            データ読込()

            状態変更()

        Catch ex As Exception
            ' A load failure is shown and End stops the whole application, not just this form.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub データ読込()
        Dim intCnt As Integer

        ' Fill adds to the rows already present, so clearing first keeps a reload, such as the one
        ' after a copy, from listing rows twice.
        Me.setクララ.Clear()

        ada図形.Fill(setクララ, "TM_図形")
        Me.vie図形.Table = setクララ.Tables("TM_図形")
        Me.vie図形.Sort = "図形番号"

        ' Columns are rebuilt on every call so repeated loads don't stack extra columns; the Add
        ' order must match the mconCol_ constants.
        With Me.tdbg図形.Columns
            .Clear()
            .Add(New C1DataColumn("番号", GetType(System.Int64)))
            .Add(New C1DataColumn("図形名", GetType(System.String)))
            .Add(New C1DataColumn("種類", GetType(System.Byte)))
        End With

        'C1TrueDBグリッド設定
        With Me.tdbg図形
            .Columns(mconCol_番号).DataField = "図形番号"
            .Columns(mconCol_図形名).DataField = "図形名"
            .Columns(mconCol_種類).DataField = "種類"
            ' Binding to the view rather than the table keeps the 図形番号 sort, while edits still
            ' land in setクララ.
            .SetDataBinding(vie図形, "", True)

            .AlternatingRows = True

            .AllowSort = False
            .AllowColMove = False
            .AllowColSelect = False
            .AllowRowSizing = 0
            .WrapCellPointer = True
            .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None

            '偶数の行のスタイルを設定。
            .EvenRowStyle.BackColor = Color.Honeydew
            .HScrollBar.Style = ScrollBarStyleEnum.None
            .VScrollBar.Style = ScrollBarStyleEnum.Always

            .Height = 318
            .Width = 440

        End With

        '種類項目を有効にする。
        Dim valueItems As C1.Win.C1TrueDBGrid.ValueItemCollection = Me.tdbg図形.Columns(mconCol_種類).ValueItems.Values
        valueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(gcon軸, "軸"))
        valueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(gconフランジ, "フランジ"))
        valueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(gconロール, "ロール"))
        valueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(gcon注記, "注記"))
        valueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(gcon精度表, "精度表"))
        valueItems.Add(New C1.Win.C1TrueDBGrid.ValueItem(6, "図面枠"))
        Me.tdbg図形.Columns(mconCol_種類).ValueItems.Translate = True

        With Me.tdbg図形.Splits(0)
            .DisplayColumns(mconCol_番号).AllowSizing = False
            .DisplayColumns(mconCol_図形名).AllowSizing = False
            .DisplayColumns(mconCol_種類).AllowSizing = False

            ' Only 図形名 stays editable; number and type are locked and greyed, so AfterColUpdate
            ' only handles name edits.
            .DisplayColumns(mconCol_番号).Locked = True
            .DisplayColumns(mconCol_番号).Style.BackColor = SystemColors.ButtonFace
            .DisplayColumns(mconCol_種類).Locked = True
            .DisplayColumns(mconCol_種類).Style.BackColor = SystemColors.ButtonFace

            .DisplayColumns(mconCol_番号).Visible = True
            .DisplayColumns(mconCol_図形名).Visible = True
            .DisplayColumns(mconCol_種類).Visible = True

            .DisplayColumns(mconCol_番号).Width = 35
            .DisplayColumns(mconCol_図形名).Width = 301
            .DisplayColumns(mconCol_種類).Width = 65

        End With

        '図形名指定で、カーソル位置を移動する。
        If gstu選択データ.lng図形番号 > 0 Then
            With Me.tdbg図形
                For intCnt = 0 To .RowCount - 1
                    If .Item(intCnt, mconCol_番号) = gstu選択データ.lng図形番号 Then
                        Exit For
                    End If
                Next

                .Row = intCnt
            End With
        End If

    End Sub

    Private Sub データ書込()
        ' The builder only has to be attached to the adapter; it generates the statements that
        ' Update uses for the added, edited and deleted rows of TM_図形.
        Dim cbd図形 As New OleDbCommandBuilder

        Try
            cbd図形.DataAdapter = ada図形
            ada図形.Update(Me.setクララ, "TM_図形")

        Catch ex As Exception
            ' A failed write is reported and ends the application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Removes the current figure in three steps on one open connection: references to it in other
    ''' tables are set to 0, its rows in the child tables chosen by 種類 are deleted, and then the
    ''' grid row is removed so that データ書込 deletes the TM_図形 row. The form stays disabled throughout.
    ''' </summary>
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim com共通 As OleDbCommand
        Dim rdr共通ロール As OleDbDataReader
        Dim lng図形番号 As Long
        Dim bln書込 As Boolean
        Dim byt種類 As Byte
        Dim str文字列 As String


        ' Answering No leaves everything untouched; the number shown comes from the current grid
        ' row.
        If MsgBoxResult.No = MsgBox(Me.tdbg図形.Columns(mconCol_番号).Value & "番図形を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "削除") Then
            Exit Sub
        End If
        Me.Enabled = False

        lng図形番号 = Me.tdbg図形.Columns(mconCol_番号).Value
        ' The type code decides both which references are cleared and which child tables are
        ' emptied.
        byt種類 = Me.tdbg図形.Columns(mconCol_種類).Value

        Try
            Connection.Open()

            '種類によって子データを削除する。
            '親番号を削用している部品があれば、書込む。
            If byt種類 = gcon軸 Or byt種類 = gconフランジ Then
                'ロールテーブル
                str文字列 = "SELECT * FROM TM_ロール WHERE 左フランジ番号 = " & lng図形番号 _
                & " OR 右フランジ番号 = " & lng図形番号 _
                & " OR 左軸番号 = " & lng図形番号 _
                & " OR 右軸番号 = " & lng図形番号 & ";"

                ' A shaft or flange can be used by rolls on either side, so every TM_ロール row
                ' naming this number in any of the four columns is read, and each matching column
                ' is set to 0.
                com共通 = New OleDbCommand(str文字列, Connection)
                rdr共通ロール = com共通.ExecuteReader
                Do While rdr共通ロール.Read
                    str文字列 = "UPDATE TM_ロール SET "
                    ' bln書込 records that a SET item has already been written, so later items get a
                    ' leading comma. Example: deleting figure 12 from a roll whose 左軸番号 and 右軸番号
                    ' are both 12 builds UPDATE TM_ロール SET 左軸番号 = 0 , 右軸番号 = 0 WHERE 図形番号 =
                    ' followed by that roll's own number.
                    bln書込 = False

                    If rdr共通ロール("左フランジ番号") = lng図形番号 Then
                        str文字列 = str文字列 & "左フランジ番号 = 0 "
                        bln書込 = True
                    End If

                    If rdr共通ロール("右フランジ番号") = lng図形番号 Then
                        If bln書込 Then
                            str文字列 = str文字列 & ", "
                        End If
                        str文字列 = str文字列 & "右フランジ番号 = 0 "
                        bln書込 = True
                    End If

                    If rdr共通ロール("左軸番号") = lng図形番号 Then
                        If bln書込 Then
                            str文字列 = str文字列 & ", "
                        End If
                        str文字列 = str文字列 & "左軸番号 = 0 "
                        bln書込 = True
                    End If

                    If rdr共通ロール("右軸番号") = lng図形番号 Then
                        If bln書込 Then
                            str文字列 = str文字列 & ", "
                        End If
                        str文字列 = str文字列 & "右軸番号 = 0 "
                        bln書込 = True
                    End If

                    If bln書込 Then
                        ' The roll row is identified by its own 図形番号, not by the deleted figure's
                        ' number.
                        str文字列 = str文字列 & " WHERE 図形番号 = " & rdr共通ロール("図形番号") & ";"

                        com共通 = New OleDbCommand(str文字列, Connection)
                        com共通.ExecuteNonQuery()
                    End If
                Loop
                rdr共通ロール.Close()

            ElseIf byt種類 = gcon精度表 Then
                '注記テーブルに使われているときは、書き込む
                str文字列 = "SELECT * FROM TM_注記 WHERE 精度表番号 = " & lng図形番号 & ";"
                ' A 精度表 can be referenced by notes; those notes keep their rows, but their 精度表番号
                ' becomes 0.
                com共通 = New OleDbCommand(str文字列, Connection)
                rdr共通ロール = com共通.ExecuteReader
                Do While rdr共通ロール.Read()
                    str文字列 = "UPDATE TM_注記 SET 精度表番号 = 0 WHERE 図形番号 = " _
                    & rdr共通ロール("図形番号") & ";"

                    com共通 = New OleDbCommand(str文字列, Connection)
                    com共通.ExecuteNonQuery()
                Loop
                rdr共通ロール.Close()

            End If

            '子図形の削除、ロールは軸、フランジを参照している
            '各種子図形の削除をする
            If byt種類 = gcon軸 Then
                '軸
                com共通 = New OleDbCommand("DELETE * FROM TM_軸 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                ' For a shaft, the main row and its six detail tables are removed, the same six
                ' tables that the copy handler duplicates.
                com共通.ExecuteNonQuery()

                '軸径
                com共通 = New OleDbCommand("DELETE * FROM TM_軸径 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                '軸穴
                com共通 = New OleDbCommand("DELETE * FROM TM_軸穴 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                '軸スナップ
                com共通 = New OleDbCommand("DELETE * FROM TM_軸スナップ WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                '軸ナット下ネジ
                com共通 = New OleDbCommand("DELETE * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                '軸キー
                com共通 = New OleDbCommand("DELETE * FROM TM_軸キー WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                '軸Dカット
                com共通 = New OleDbCommand("DELETE * FROM TM_軸Dカット WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

            ElseIf byt種類 = gconフランジ Then
                'フランジ情報
                com共通 = New OleDbCommand("DELETE * FROM TM_フランジ WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                'フランジ穴
                com共通 = New OleDbCommand("DELETE * FROM TM_フランジ穴 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                'フランジスナップ
                com共通 = New OleDbCommand("DELETE * FROM TM_フランジスナップ WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

            ElseIf byt種類 = gconロール Then
                'ロール情報
                com共通 = New OleDbCommand("DELETE * FROM TM_ロール WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                'ロール寸法
                com共通 = New OleDbCommand("DELETE * FROM TM_ロール寸法 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                'ロール穴寸法
                com共通 = New OleDbCommand("DELETE * FROM TM_ロール穴 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                'ロールスナップ寸法
                com共通 = New OleDbCommand("DELETE * FROM TM_ロールスナップ WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

            ElseIf byt種類 = gcon注記 Then
                '注記情報
                com共通 = New OleDbCommand("DELETE * FROM TM_注記 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

                '注記その他
                com共通 = New OleDbCommand("DELETE * FROM TM_注記その他 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

            ElseIf byt種類 = gcon精度表 Then
                '精度表情報
                com共通 = New OleDbCommand("DELETE * FROM TM_精度表 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()

            ElseIf byt種類 = 6 Then
                '図面枠情報
                com共通 = New OleDbCommand("DELETE * FROM TM_図面枠 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                ' Type 6 is the drawing frame, as the grid's value list labels it, and its parts
                ' table is cleared along with it.
                com共通.ExecuteNonQuery()

                '図面枠部品
                com共通 = New OleDbCommand("DELETE * FROM TM_図面枠部品 WHERE 図形番号 = " & lng図形番号 & ";", Connection)
                com共通.ExecuteNonQuery()
            End If

            ' The connection is closed before データ書込, whose adapter Update opens and closes it on
            ' its own.
            Connection.Close()
            ' Deleting the grid row only marks the TM_図形 row as deleted in setクララ; the database
            ' row is removed by データ書込 below.
            tdbg図形.Delete()

            状態変更()

        Catch ex As Exception
            ' An error in any step is shown and ends the application.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        データ書込()
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies the current figure under a new number: first the TM_図形 row, then the first row of its
    ''' type's main table, for rolls also the first TM_ロール寸法 row, and finally every row of each
    ''' child table with a fresh 通し番号. Each step fills a scratch DataSet, appends a row with AddNew
    ''' and writes it with Update, so only the appended rows are inserted.
    ''' </summary>
    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim ada共通 As OleDbDataAdapter
        Dim byt種類 As Byte
        Dim cbd作図 As OleDbCommandBuilder
        Dim ds作図図面クローン As DataSet
        Dim str親テーブル, str子テーブル, str図形名 As String
        Dim int行番号, int列番号, int項目番号, int選択項目数 As Integer
        Dim lng元番号, lng先番号, lng図面枠番号 As Long
        Dim drv共通 As DataRowView
        Dim vie共通 As DataView
        '親子それぞれに追加するリコードがあった場合は、そのまま書き込む
        '重複データは使えないため複写せず

        '作業用ワークセットを用意する
        ds作図図面クローン = New DataSet
        vie共通 = New DataView
        cbd作図 = New OleDbCommandBuilder

        If MsgBoxResult.No = MsgBox(Me.tdbg図形.Columns(mconCol_番号).Value & "番図形をコピーしますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "コピー") Then
            Exit Sub
        End If

        lng元番号 = Me.tdbg図形.Columns(mconCol_番号).Value
        str図形名 = IIf(IsDBNull(Me.tdbg図形.Columns(mconCol_図形名).Value), "", Me.tdbg図形.Columns(mconCol_図形名).Value)
        byt種類 = Me.tdbg図形.Columns(mconCol_種類).Value

        '図形は後から、参照している子データに新番号を書く必要がある
        '子データ追加の度に変更してもよいのだが、図形を追加する度にアクセスが発生する
        '作業中の子データでは"番号検索"関数が使えないため、空テーブルを検索し、空番号を割り当てる
        lng先番号 = 番号検索("TM_図形", "図形番号")
        ' The limit is checked before the form is disabled, so this exit needs no re-enable.
        If lng先番号 > 999 Then
            Result = MsgBox("図形が" & 999 & "件を超えています" & vbCrLf & "不用な図形を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If
        Me.Enabled = False
        データ書込()

        '図形データをコピー
        ada共通 = New OleDbDataAdapter("SELECT * FROM TM_図形 WHERE 図形番号 = 0;", Connection)
        ada共通.Fill(ds作図図面クローン, "TM_図形")
        vie共通.Table = ds作図図面クローン.Tables("TM_図形")
        '空行を追加
        drv共通 = vie共通.AddNew
        drv共通("図形番号") = lng先番号
        ' An empty name is stored as DBNull, just as AfterColUpdate does for a name cleared in the
        ' grid.
        drv共通("図形名") = IIf(str図形名 = "", System.DBNull.Value, str図形名)
        drv共通("種類") = byt種類
        drv共通.EndEdit()
        ' Attaching the builder gives this adapter its INSERT; it is reattached each time the
        ' adapter is replaced.
        cbd作図.DataAdapter = ada共通
        ada共通.Update(ds作図図面クローン, "TM_図形")

        '子データをコピー
        '子データテーブル名を設定(軸径テーブルや寸法テーブルはエディタ利用）
        If byt種類 = gcon軸 Then
            str親テーブル = "TM_軸"
        ElseIf byt種類 = gconフランジ Then
            str親テーブル = "TM_フランジ"
        ElseIf byt種類 = gconロール Then
            str親テーブル = "TM_ロール"
        ElseIf byt種類 = gcon注記 Then
            str親テーブル = "TM_注記"
        ElseIf byt種類 = gcon精度表 Then
            str親テーブル = "TM_精度表"
        Else
            ' Every other code, including 6 for the frame, uses TM_図面枠.
            str親テーブル = "TM_図面枠"
        End If

        ada共通 = New OleDbDataAdapter("SELECT * FROM " & str親テーブル & " WHERE 図形番号 = " & lng元番号, Connection)
        ada共通.Fill(ds作図図面クローン, str親テーブル)
        vie共通.Table = ds作図図面クローン.Tables(str親テーブル)
        '空行を追加
        drv共通 = vie共通.AddNew
        ' Only the first source row is copied, with every column, and then its 図形番号 is replaced;
        ' index 0 is still the source row because the added row sits after it.
        For int行番号 = 0 To vie共通.Table.Columns.Count - 1
            drv共通(int行番号) = vie共通(0)(int行番号)
        Next
        drv共通("図形番号") = lng先番号
        drv共通.EndEdit()
        cbd作図.DataAdapter = ada共通
        ada共通.Update(ds作図図面クローン, str親テーブル)

        ' A roll also has a TM_ロール寸法 row, copied the same way; the delete handler clears this
        ' table too.
        If byt種類 = gconロール Then
            ada共通 = New OleDbDataAdapter("SELECT * FROM TM_ロール寸法 WHERE 図形番号 = " & lng元番号, Connection)
            ada共通.Fill(ds作図図面クローン, "TM_ロール寸法")
            vie共通.Table = ds作図図面クローン.Tables("TM_ロール寸法")
            '空行を追加
            drv共通 = vie共通.AddNew
            For int行番号 = 0 To vie共通.Table.Columns.Count - 1
                drv共通(int行番号) = vie共通(0)(int行番号)
            Next
            drv共通("図形番号") = lng先番号
            drv共通.EndEdit()
            cbd作図.DataAdapter = ada共通
            ada共通.Update(ds作図図面クローン, "TM_ロール寸法")
        End If

        '子データ読込み、番号を新規に付け直す
        ds作図図面クローン.Reset()

        ' The Reset just before this drops the tables filled so far, so each child table is filled
        ' into an empty DataSet.
        Select Case byt種類
            ' 精度表 is not listed, so its copy ends with the main table row. The counts below give
            ' how many child tables each type has; for example, 6 for a shaft covers TM_軸径 through
            ' TM_軸Dカット.
            Case gcon軸, gconフランジ, gconロール, gcon注記, 6
                Select Case byt種類
                    Case gcon軸                                                     'Case1　軸
                        int選択項目数 = 6
                    Case gconフランジ                                               'Case2　フランジ
                        int選択項目数 = 2
                    Case gconロール                                                 'Case3　ロール
                        int選択項目数 = 2
                    Case gcon注記                                                   'Case4　注記
                        int選択項目数 = 1
                    Case Else                                                       'Case6　図面枠
                        int選択項目数 = 1
                End Select

                For int項目番号 = 0 To int選択項目数 - 1
                    Select Case byt種類
                        Case gcon軸
                            Select Case int項目番号
                                Case 0
                                    str子テーブル = "TM_軸径"
                                    str図形名 = "軸径"
                                Case 1
                                    str子テーブル = "TM_軸穴"
                                    str図形名 = "軸穴"
                                Case 2
                                    str子テーブル = "TM_軸スナップ"
                                    str図形名 = "軸スナップ"
                                Case 3
                                    str子テーブル = "TM_軸ナット下ネジ"
                                    str図形名 = "軸ナット下ネジ"
                                Case 4
                                    str子テーブル = "TM_軸キー"
                                    str図形名 = "軸キー"
                                Case Else
                                    str子テーブル = "TM_軸Dカット"
                                    str図形名 = "軸Dカット"
                            End Select
                        Case gconフランジ
                            Select Case int項目番号
                                Case 0
                                    str子テーブル = "TM_フランジ穴"
                                    str図形名 = "フランジ穴"
                                Case Else
                                    str子テーブル = "TM_フランジスナップ"
                                    str図形名 = "フランジスナップ"
                            End Select
                        Case gconロール
                            Select Case int項目番号
                                Case 0
                                    str子テーブル = "TM_ロール穴"
                                    str図形名 = "ロール穴"
                                Case Else
                                    str子テーブル = "TM_ロールスナップ"
                                    str図形名 = "ロールスナップ"
                            End Select
                        Case gcon注記
                            str子テーブル = "TM_注記その他"
                            str図形名 = "注記その他"
                        Case Else
                            str子テーブル = "TM_図面枠部品"
                            str図形名 = "図面枠部品"
                    End Select

                    ' Reads all child rows of the source figure.
                    ada共通 = New OleDbDataAdapter("SELECT * FROM " & str子テーブル & " WHERE 図形番号 = " & lng元番号, Connection)
                    ada共通.Fill(ds作図図面クローン, str子テーブル)
                    vie共通.Table = ds作図図面クローン.Tables(str子テーブル)
                    If vie共通.Count > 0 Then
                        ' The For limit is fixed on entry, so the copies appended inside the loop
                        ' are not revisited: with 3 source rows, indices 0 to 2 are copied and the
                        ' new rows at 3 to 5 are left alone.
                        For int行番号 = 0 To vie共通.Count - 1
                            ' A 通し番号 is requested for each row only after the previous copy has
                            ' been written by Update; above 9999 the copy stops.
                            lng図面枠番号 = 番号検索(str子テーブル, "通し番号")
                            If lng図面枠番号 > 9999 Then
                                Result = MsgBox("通しの" & str図形名 & "が" & 9999 & "件を超えています" _
                                & vbCrLf & "不用な" & str図形名 & "を削除して下さい", MsgBoxStyle.Exclamation, "コピー")
                                ' The form was disabled before copying, so it is re-enabled here;
                                ' rows already written by earlier Update calls stay in the
                                ' database.
                                Me.Enabled = True
                                Exit Sub
                            End If
                            'レコード　移送
                            drv共通 = vie共通.AddNew
                            For int列番号 = 0 To vie共通.Table.Columns.Count - 1

                                drv共通(int列番号) = vie共通(int行番号)(int列番号)
                            Next
                            ' Both keys of the copied row are replaced: 通し番号 with the new value
                            ' and 図形番号 with the new figure's number.
                            drv共通("通し番号") = lng図面枠番号
                            drv共通("図形番号") = lng先番号

                            drv共通.EndEdit()
                            cbd作図.DataAdapter = ada共通
                            ada共通.Update(ds作図図面クローン, str子テーブル)
                        Next
                        ' Reset clears this child table before the next one is filled.
                        ds作図図面クローン.Reset()
                    End If

                Next 'for
        End Select

        '後処理
        '作図メニュー用改修
        gstu選択データ.lng図形番号 = lng先番号

        データ読込()

        状態変更()
        ' By this point データ読込 has reloaded the grid and placed the cursor on the copy, because
        ' gstu選択データ.lng図形番号 was set to its number.
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Shared by the 新規, 入力 and 戻る buttons: each one saves grid edits, opens the next form and
    ''' closes this one.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn新規.Click, btn入力.Click, btn戻る.Click
        Dim frm軸 As frm軸
        Dim frmフランジ As frmフランジ
        Dim frmロール As frmロール
        Dim frm注記 As frm注記
        Dim frm精度表 As frm精度表
        Dim frm図面枠 As frm図面枠

        データ書込()

        ' sender tells the buttons apart, and anything that is neither 新規 nor 入力 is treated as 戻る.
        If sender Is Me.btn新規 Then
            Dim frm As New frm新規図形選択
            frm.Show()
        ElseIf sender Is btn入力 Then
            '現在のカーソル行の図形番号、図形名、種類をグローバル変数に移した後、各入力画面へ移動

            With Me.tdbg図形
                ' Bookmark is the current row, so the selected figure's number, type and name go
                ' into gstu選択データ for the form opened next.
                gstu選択データ.lng図形番号 = .Item(.Bookmark, mconCol_番号)
                gstu選択データ.byt図形種類 = .Item(.Bookmark, mconCol_種類)
                gstu選択データ.str図形名 = IIf(IsDBNull(.Item(.Bookmark, mconCol_図形名)) = True, "", .Item(.Bookmark, mconCol_図形名))
            End With

            Select Case gstu選択データ.byt図形種類
                Case gcon軸
                    frm軸 = New frm軸
                    frm軸.Show()
                Case gconフランジ
                    frmフランジ = New frmフランジ
                    frmフランジ.Show()
                Case gconロール
                    frmロール = New frmロール
                    frmロール.Show()
                Case gcon注記
                    frm注記 = New frm注記
                    frm注記.Show()
                Case gcon精度表
                    frm精度表 = New frm精度表
                    frm精度表.Show()
                Case Else
                    ' Any type outside the first five codes opens the frame editor, starting from
                    ' part number 0.
                    gstu選択データ.lng図面枠部品通し番号 = 0
                    frm図面枠 = New frm図面枠
                    frm図面枠.Show()
            End Select
        Else
            Dim frmMenu As New frmメインメニュー
            frmMenu.Show()
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Only 図形名 is editable, so this handles name edits: an empty entry becomes DBNull; otherwise
    ''' the text is cut to 50 characters and each CRLF becomes a space. Update then commits the row
    ''' to the view, and the database receives it at the next データ書込.
    ''' </summary>
    Private Sub tdbg図形_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg図形.AfterColUpdate
        If tdbg図形.Columns(e.ColIndex).Value = "" Then
            tdbg図形.Columns(e.ColIndex).Value = System.DBNull.Value
        Else
            Dim str文字列 As String
            ' Cutting before replacing keeps the result within 50 characters, since each
            ' two-character CRLF shrinks to one space; for example, A, CRLF, B is stored as A B.
            str文字列 = Strings.Left(tdbg図形.Columns(e.ColIndex).Value, 50)
            tdbg図形.Columns(e.ColIndex).Value = str文字列.Replace(vbCrLf, " ")     'デリミタが改行の場合に備えての作業
        End If
        tdbg図形.Update()

    End Sub

    Private Sub tdbg図形_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg図形.DoubleClick
        Dim frm軸 As frm軸
        Dim frmフランジ As frmフランジ
        Dim frmロール As frmロール
        Dim frm注記 As frm注記
        Dim frm精度表 As frm精度表
        Dim frm図面枠 As frm図面枠

        ' Double-clicking opens the current figure the same way as the 入力 button, but only when
        ' the grid has rows.
        If tdbg図形.RowCount > 0 Then
            With Me.tdbg図形
                gstu選択データ.lng図形番号 = .Item(.Bookmark, mconCol_番号)
                gstu選択データ.byt図形種類 = .Item(.Bookmark, mconCol_種類)
                gstu選択データ.str図形名 = IIf(IsDBNull(.Item(.Bookmark, mconCol_図形名)) = True, "", .Item(.Bookmark, mconCol_図形名))
            End With

            Select Case gstu選択データ.byt図形種類
                Case gcon軸
                    frm軸 = New frm軸
                    frm軸.Show()
                Case gconフランジ
                    frmフランジ = New frmフランジ
                    frmフランジ.Show()
                Case gconロール
                    frmロール = New frmロール
                    frmロール.Show()
                Case gcon注記
                    frm注記 = New frm注記
                    frm注記.Show()
                Case gcon精度表
                    frm精度表 = New frm精度表
                    frm精度表.Show()
                Case Else
                    frm図面枠 = New frm図面枠
                    frm図面枠.Show()
            End Select

            Me.Close()

        End If
    End Sub

End Class
