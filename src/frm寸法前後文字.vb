' A settings form for four ordered lists of text entries, stored in the tables TM_径寸法前文字,
' TM_径寸法後文字, TM_長さ寸法前文字 and TM_長さ寸法後文字 and edited in four matching grids. データ読込 fills a shared
' DataSet through one OleDbDataAdapter per table and binds each grid to a DataView sorted by 順番.
' Edits, adds, deletes and moves change those views; OnAddNew and the delete buttons push their
' table's changes to the database at once, and データ書込 pushes all four when the return button is
' clicked. 状態変更 must run after any change in row count so the buttons and the add-new row match
' each grid's contents.
Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb

Public Class frm寸法前後文字
    Inherits System.Windows.Forms.Form

    'グリットの列のインデックス
    Private Const mconCol_番号 As Integer = 0
    Private Const mconCol_順番 As Integer = 1
    Private Const mconCol_文字 As Integer = 2

    Private Const mcon行数 As Integer = 8

#Region "フィールド"
    '接続文字列
    Private Connection As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Holds the four tables, each filled by its own adapter under the table's own name, so each
    ''' Update call is given that name.
    ''' </summary>
    Private msetクララ As New DataSet

    ''' <summary>
    ''' One adapter and one view per table: データ読込 replaces each adapter, and the Update calls
    ''' elsewhere in the form use the current one. Each grid is bound to its view, so the view's
    ''' sort decides the order the grid shows.
    ''' </summary>
    Private mada径寸法前文字 As New OleDbDataAdapter
    Private mvie径寸法前文字 As New DataView
    Private mada径寸法後文字 As New OleDbDataAdapter
    Private mvie径寸法後文字 As New DataView
    Private mada長さ寸法前文字 As New OleDbDataAdapter
    Private mvie長さ寸法前文字 As New DataView
    Private mada長さ寸法後文字 As New OleDbDataAdapter
    Private mvie長さ寸法後文字 As New DataView
#End Region


    ''' <summary>
    ''' Refreshes the controls of all four grids from their current RowCount. A grid with zero rows
    ''' disables its delete, up and down buttons. A grid holding gcon寸法前後文字最大値 rows or more loses
    ''' its add-new row, which caps each list at that size.
    ''' </summary>
    Private Sub 状態変更()
        Dim bln有効 As Boolean

        If tdbg径寸法前文字.RowCount > 0 Then
            bln有効 = True
        Else
            bln有効 = False
        End If
        btn径寸法前文字削除.Enabled = bln有効
        btn径寸法前文字上移動.Enabled = bln有効
        btn径寸法前文字下移動.Enabled = bln有効

        ' RowCount counts only committed rows, so the add-new row turns off as soon as the limit
        ' is reached and comes back after a delete.
        If tdbg径寸法前文字.RowCount >= gcon寸法前後文字最大値 Then
            bln有効 = False
        Else
            bln有効 = True
        End If
        tdbg径寸法前文字.AllowAddNew = bln有効

        If tdbg径寸法後文字.RowCount > 0 Then
            bln有効 = True
        Else
            bln有効 = False
        End If
        btn径寸法後文字削除.Enabled = bln有効
        btn径寸法後文字上移動.Enabled = bln有効
        btn径寸法後文字下移動.Enabled = bln有効

        If tdbg径寸法後文字.RowCount >= gcon寸法前後文字最大値 Then
            bln有効 = False
        Else
            bln有効 = True
        End If
        tdbg径寸法後文字.AllowAddNew = bln有効

        If tdbg長さ寸法前文字.RowCount > 0 Then
            bln有効 = True
        Else
            bln有効 = False
        End If
        btn長さ寸法前文字削除.Enabled = bln有効
        btn長さ寸法前文字上移動.Enabled = bln有効
        btn長さ寸法前文字下移動.Enabled = bln有効

        If tdbg長さ寸法前文字.RowCount >= gcon寸法前後文字最大値 Then
            bln有効 = False
        Else
            bln有効 = True
        End If
        tdbg長さ寸法前文字.AllowAddNew = bln有効

        If tdbg長さ寸法後文字.RowCount > 0 Then
            bln有効 = True
        Else
            bln有効 = False
        End If
        btn長さ寸法後文字削除.Enabled = bln有効
        btn長さ寸法後文字上移動.Enabled = bln有効
        btn長さ寸法後文字下移動.Enabled = bln有効

        If tdbg長さ寸法後文字.RowCount >= gcon寸法前後文字最大値 Then
            bln有効 = False
        Else
            bln有効 = True
        End If
        tdbg長さ寸法後文字.AllowAddNew = bln有効
    End Sub

    ''' <summary>
    ''' Runs once when the form opens: it sets the connection string, loads the data without
    ''' resetting it, sets the buttons and restores the default cursor.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '------------------------------
        'ヘルプ用 2008-03-28
        Dim objHelp As New System.Windows.Forms.HelpProvider()
        ' The help file is looked up in the folder of the running executable, and the form opens
        ' it by topic ID.
        objHelp.HelpNamespace = Application.StartupPath() & "\kurara.chm"
        objHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        objHelp.SetHelpKeyword(Me, "207010")
        '------------------------------

        '初期化
        Connection.ConnectionString = bas共通変数.gstr接続文字列
        'データ設定
        データ読込(False)

        状態変更()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the four tables into msetクララ and rebuilds and binds the four grids. With bln初期化 True
    ''' it first empties all four tables in the database and writes fixed starting rows to three of
    ''' them. Any exception shows its message and then ends the whole application through End.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim objDa As OleDbDataAdapter
        Dim objCb As OleDbCommandBuilder
        Dim mcmd As OleDbCommand
        Dim mdrv As DataRowView
        Dim objDs As New DataSet
        Dim mvie As New DataView
        objCb = New OleDbCommandBuilder
        Try
            ' The reset path runs the DELETE statements on an explicitly opened connection and
            ' closes it again before any adapter is used.
            If bln初期化 Then
                Connection.Open()
                mcmd = New OleDbCommand("DELETE * FROM [TM_径寸法前文字];", Connection)
                mcmd.ExecuteNonQuery()
                mcmd = New OleDbCommand("DELETE * FROM [TM_径寸法後文字];", Connection)
                mcmd.ExecuteNonQuery()
                mcmd = New OleDbCommand("DELETE * FROM [TM_長さ寸法前文字];", Connection)
                mcmd.ExecuteNonQuery()
                mcmd = New OleDbCommand("DELETE * FROM [TM_長さ寸法後文字];", Connection)
                mcmd.ExecuteNonQuery()
                Connection.Close()


                ' Each seed block fills a temporary table, adds rows through a DataView, and lets
                ' Update insert them. 番号 and 順番 are given equal values counting from 1, so the
                ' seeded order matches the numbering that the move and delete handlers rely on.
                objDa = New OleDbDataAdapter("SELECT * FROM TM_径寸法前文字;", Connection)
                objDa.Fill(objDs, "TM_径寸法前文字")
                mvie.Table = objDs.Tables("TM_径寸法前文字")
                mdrv = mvie.AddNew()
                mdrv("番号") = 1
                mdrv("順番") = 1
                mdrv("文字") = "φ"
                mdrv.EndEdit()
                ' The command builder gives objDa an INSERT command generated from its SELECT;
                ' without it, Update on the added rows would have no command to run.
                objCb.DataAdapter = objDa
                objDa.Update(objDs, "TM_径寸法前文字")

                objDa = New OleDbDataAdapter("SELECT * FROM TM_径寸法後文字;", Connection)
                objDa.Fill(objDs, "TM_径寸法後文字")
                mvie.Table = objDs.Tables("TM_径寸法後文字")
                mdrv = mvie.AddNew()
                mdrv("番号") = 1
                mdrv("順番") = 1
                mdrv("文字") = "ヤキバメ"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 2
                mdrv("順番") = 2
                mdrv("文字") = "(外筒外径)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 3
                mdrv("順番") = 3
                mdrv("文字") = "(外筒内径)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 4
                mdrv("順番") = 4
                mdrv("文字") = "(内筒外径)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 5
                mdrv("順番") = 5
                mdrv("文字") = "(内筒内径)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 6
                mdrv("順番") = 6
                mdrv("文字") = "現合"
                mdrv.EndEdit()
                objCb.DataAdapter = objDa
                objDa.Update(objDs, "TM_径寸法後文字")

                ' TM_長さ寸法前文字 gets no seed block, so after a reset it stays empty, and its grid
                ' starts with zero rows and disabled buttons.
                objDa = New OleDbDataAdapter("SELECT * FROM TM_長さ寸法後文字;", Connection)
                objDa.Fill(objDs, "TM_長さ寸法後文字")
                mvie.Table = objDs.Tables("TM_長さ寸法後文字")
                mdrv = mvie.AddNew()
                mdrv("番号") = 1
                mdrv("順番") = 1
                mdrv("文字") = "(面長)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 2
                mdrv("順番") = 2
                mdrv("文字") = "(ベアリング内々間)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 3
                mdrv("順番") = 3
                mdrv("文字") = "(全長)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 4
                mdrv("順番") = 4
                mdrv("文字") = "(サクション幅)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 5
                mdrv("順番") = 5
                mdrv("文字") = "(インナーパイプ長)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 6
                mdrv("順番") = 6
                mdrv("文字") = "(内筒面長)"
                mdrv.EndEdit()
                mdrv = mvie.AddNew()
                mdrv("番号") = 7
                mdrv("順番") = 7
                mdrv("文字") = "(外筒面長)"
                mdrv.EndEdit()
                objCb.DataAdapter = objDa
                objDa.Update(objDs, "TM_長さ寸法後文字")

            End If
            ' Empties every table already in the DataSet so the Fill calls below do not add rows
            ' on top of those kept from an earlier load.
            msetクララ.Clear()

            ' Fill opens the closed connection itself and closes it afterwards, so no explicit
            ' Open is needed here.
            mada径寸法前文字 = New OleDbDataAdapter("SELECT * FROM TM_径寸法前文字;", Connection)
            mada径寸法前文字.Fill(msetクララ, "TM_径寸法前文字")
            mvie径寸法前文字.Table = msetクララ.Tables("TM_径寸法前文字")
            ' Sorting by 順番 makes the grid row position follow 順番. The move handlers swap 順番
            ' values and rely on this sort to put the rows in their new order.
            mvie径寸法前文字.Sort = "順番"

            ' Columns are cleared and added again on every load, so a reload after a reset leaves
            ' the same three columns and no duplicates.
            With tdbg径寸法前文字.Columns
                .Clear()
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("文字", GetType(System.String)))
            End With

            With Me.tdbg径寸法前文字
                ' Each grid column is mapped by DataField to the table column of the same name;
                ' the mconCol_ indices used elsewhere refer to this order.
                .Columns(0).DataField = "番号" : .Columns(1).DataField = "順番" : .Columns(2).DataField = "文字"
                .SetDataBinding(mvie径寸法前文字, "", True)

                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowAddNew = True
                ' Sorting from the grid is turned off so the displayed order can only come from
                ' 順番.
                .AllowSort = False
                .AllowRowSizing = RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = MultiSelectEnum.None
                .HScrollBar.Style = ScrollBarStyleEnum.None
                .VScrollBar.Style = ScrollBarStyleEnum.Always
                .Height = 138
                .Width = 187
            End With
            ' Only the 文字 display column is sized here; it is fixed at 150 pixels wide so it fits
            ' the fixed grid width.
            With Me.tdbg径寸法前文字.Splits.Item(0)
                .DisplayColumns(2).AllowSizing = False
                .DisplayColumns(2).Visible = True
                .DisplayColumns(2).Width = 150
            End With

            mada径寸法後文字 = New OleDbDataAdapter("SELECT * FROM TM_径寸法後文字;", Connection)
            mada径寸法後文字.Fill(msetクララ, "TM_径寸法後文字")
            mvie径寸法後文字.Table = msetクララ.Tables("TM_径寸法後文字")
            mvie径寸法後文字.Sort = "順番"

            With tdbg径寸法後文字.Columns
                .Clear()
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("文字", GetType(System.String)))
            End With

            With Me.tdbg径寸法後文字
                .Columns(0).DataField = "番号" : .Columns(1).DataField = "順番" : .Columns(2).DataField = "文字"
                .SetDataBinding(mvie径寸法後文字, "", True)

                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowAddNew = True
                .AllowSort = False
                .AllowRowSizing = RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = MultiSelectEnum.None
                .HScrollBar.Style = ScrollBarStyleEnum.None
                .VScrollBar.Style = ScrollBarStyleEnum.Always
                .Height = 138
                .Width = 187
            End With
            With Me.tdbg径寸法後文字.Splits.Item(0)
                .DisplayColumns(2).AllowSizing = False
                .DisplayColumns(2).Visible = True
                .DisplayColumns(2).Width = 150
            End With

            mada長さ寸法前文字 = New OleDbDataAdapter("SELECT * FROM TM_長さ寸法前文字;", Connection)
            mada長さ寸法前文字.Fill(msetクララ, "TM_長さ寸法前文字")
            mvie長さ寸法前文字.Table = msetクララ.Tables("TM_長さ寸法前文字")
            mvie長さ寸法前文字.Sort = "順番"

            With tdbg長さ寸法前文字.Columns
                .Clear()
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("文字", GetType(System.String)))
            End With

            With Me.tdbg長さ寸法前文字
                .Columns(0).DataField = "番号" : .Columns(1).DataField = "順番" : .Columns(2).DataField = "文字"
                .SetDataBinding(mvie長さ寸法前文字, "", True)

                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowAddNew = True
                .AllowSort = False
                .AllowRowSizing = RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = MultiSelectEnum.None
                .HScrollBar.Style = ScrollBarStyleEnum.None
                .VScrollBar.Style = ScrollBarStyleEnum.Always
                .Height = 138
                .Width = 187
            End With
            With Me.tdbg長さ寸法前文字.Splits.Item(0)
                .DisplayColumns(2).AllowSizing = False
                .DisplayColumns(2).Visible = True
                .DisplayColumns(2).Width = 150
            End With

            mada長さ寸法後文字 = New OleDbDataAdapter("SELECT * FROM TM_長さ寸法後文字;", Connection)
            mada長さ寸法後文字.Fill(msetクララ, "TM_長さ寸法後文字")
            mvie長さ寸法後文字.Table = msetクララ.Tables("TM_長さ寸法後文字")
            mvie長さ寸法後文字.Sort = "順番"

            With tdbg長さ寸法後文字.Columns
                .Clear()
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("順番", GetType(System.Int16)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("文字", GetType(System.String)))
            End With

            With Me.tdbg長さ寸法後文字
                .Columns(0).DataField = "番号" : .Columns(1).DataField = "順番" : .Columns(2).DataField = "文字"
                .SetDataBinding(mvie長さ寸法後文字, "", True)

                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowAddNew = True
                .AllowSort = False
                .AllowRowSizing = RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = MultiSelectEnum.None
                .HScrollBar.Style = ScrollBarStyleEnum.None
                .VScrollBar.Style = ScrollBarStyleEnum.Always
                .Height = 138
                .Width = 187
            End With
            With Me.tdbg長さ寸法後文字.Splits.Item(0)
                .DisplayColumns(2).AllowSizing = False
                .DisplayColumns(2).Visible = True
                .DisplayColumns(2).Width = 150
            End With

        Catch objExcept As Exception
            ' End stops the whole application after the message box, so a failed load never leaves
            ' a half-bound form open.
            Result = MsgBox(objExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    '保存作業
    Private Sub データ書込()
        ' Saves the pending changes of all four tables in turn. One command builder is attached to
        ' each adapter just before its Update, so each adapter gets INSERT, UPDATE and DELETE
        ' commands generated from its own SELECT. A failure ends the application, and updates
        ' already sent to earlier tables are not undone.
        Dim objCb As OleDbCommandBuilder
        objCb = New OleDbCommandBuilder

        Try

            ' The order of the four updates does not matter, since each touches only its own
            ' table.
            objCb.DataAdapter = mada径寸法前文字
            mada径寸法前文字.Update(msetクララ, "TM_径寸法前文字")

            objCb.DataAdapter = mada径寸法後文字
            mada径寸法後文字.Update(msetクララ, "TM_径寸法後文字")

            objCb.DataAdapter = mada長さ寸法前文字
            mada長さ寸法前文字.Update(msetクララ, "TM_長さ寸法前文字")

            objCb.DataAdapter = mada長さ寸法後文字
            mada長さ寸法後文字.Update(msetクララ, "TM_長さ寸法後文字")
        Catch objExcept As Exception
            Result = MsgBox(objExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then reloads with the reset flag. Every stored row in the four tables
    ''' is replaced by the seed rows, and any unsaved edits in the grids are dropped along with the
    ''' old DataSet contents.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox("初期化しますか？", _
        MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If

        データ読込(True)
        状態変更()
    End Sub

#Region "径寸法前文字"

    ''' <summary>
    ''' Cleans up an edited 文字 cell. An empty entry is stored as DBNull. Other text is cut to its
    ''' first 50 characters, and CRLF pairs are then turned into single spaces; the Update call then
    ''' commits the row to the view.
    ''' </summary>
    Private Sub tdbg径寸法前文字_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg径寸法前文字.AfterColUpdate
        Select Case e.ColIndex
            Case mconCol_文字
                If tdbg径寸法前文字.Columns(e.ColIndex).Value = "" Then
                    tdbg径寸法前文字.Columns(e.ColIndex).Value = System.DBNull.Value
                Else
                    Dim str値 As String
                    ' Cutting happens before replacement, so a CRLF counts as two characters. For
                    ' example, a 50-character entry holding one CRLF is kept whole and becomes 49
                    ' characters once the pair turns into a space.
                    str値 = Strings.Left(tdbg径寸法前文字.Columns(e.ColIndex).Value, 50)
                    tdbg径寸法前文字.Columns(e.ColIndex).Value = str値.Replace(vbCrLf, " ")
                End If

        End Select
        ' Commits the grid edit to the bound view; the database is written only later, by an add,
        ' a delete or データ書込.
        tdbg径寸法前文字.Update()

    End Sub

    Private Sub tdbg径寸法前文字_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg径寸法前文字.KeyPress
        ' Pressing Enter in the last column of the last row moves focus to the next grid. Across
        ' the four handlers the order is 径寸法前, 径寸法後, 長さ寸法前, 長さ寸法後 and back to 径寸法前.
        If tdbg径寸法前文字.Col = tdbg径寸法前文字.Splits(0).DisplayColumns.Count - 1 And tdbg径寸法前文字.Row = tdbg径寸法前文字.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = vbCr Then
                tdbg径寸法後文字.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user starts a new row. Pending changes of this table are written first, and
    ''' then the new row gets 番号 and 順番 values from 番号検索 for this table and an empty 文字. The buttons
    ''' are refreshed because the row count is about to change.
    ''' </summary>
    Private Sub tdbg径寸法前文字_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg径寸法前文字.OnAddNew
        Dim objCb As OleDbCommandBuilder
        objCb = New OleDbCommandBuilder
        objCb.DataAdapter = mada径寸法前文字

        ' Writing before 番号検索 runs means any lookup it makes against the database sees the current
        ' rows, including moves and edits not yet saved.
        mada径寸法前文字.Update(msetクララ, "TM_径寸法前文字")
        With tdbg径寸法前文字
            .Columns(mconCol_番号).Value = 番号検索("TM_径寸法前文字", "番号")
            .Columns(mconCol_順番).Value = 番号検索("TM_径寸法前文字", "順番")
            .Columns(mconCol_文字).Value = System.DBNull.Value
        End With
        状態変更()
    End Sub

#End Region
#Region "径寸法後文字"

    ''' <summary>
    ''' Same cleanup as the 径寸法前文字 grid: empty text becomes DBNull, and other text is cut to 50
    ''' characters with CRLF turned into a space.
    ''' </summary>
    Private Sub tdbg径寸法後文字_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg径寸法後文字.AfterColUpdate
        Select Case e.ColIndex
            Case mconCol_文字
                If tdbg径寸法後文字.Columns(e.ColIndex).Value = "" Then
                    tdbg径寸法後文字.Columns(e.ColIndex).Value = System.DBNull.Value
                Else
                Dim str値 As String
                    str値 = Strings.Left(tdbg径寸法後文字.Columns(e.ColIndex).Value, 50)
                tdbg径寸法後文字.Columns(e.ColIndex).Value = str値.Replace(vbCrLf, " ")
                End If
        End Select
        tdbg径寸法後文字.Update()

    End Sub

    Private Sub tdbg径寸法後文字_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg径寸法後文字.KeyPress
        If tdbg径寸法後文字.Col = tdbg径寸法後文字.Splits(0).DisplayColumns.Count - 1 And tdbg径寸法後文字.Row = tdbg径寸法後文字.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = vbCr Then
                ' Second step of the focus cycle: Enter on the last cell moves to the 長さ寸法前文字
                ' grid.
                tdbg長さ寸法前文字.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves this table, then numbers the new row through 番号検索 on TM_径寸法後文字, the same as the other
    ''' add handlers.
    ''' </summary>
    Private Sub tdbg径寸法後文字_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg径寸法後文字.OnAddNew
        Dim objCb As OleDbCommandBuilder
        objCb = New OleDbCommandBuilder
        objCb.DataAdapter = mada径寸法後文字

        mada径寸法後文字.Update(msetクララ, "TM_径寸法後文字")
        With tdbg径寸法後文字
            .Columns(mconCol_番号).Value = 番号検索("TM_径寸法後文字", "番号")
            .Columns(mconCol_順番).Value = 番号検索("TM_径寸法後文字", "順番")
            .Columns(mconCol_文字).Value = System.DBNull.Value
        End With
        状態変更()
    End Sub

#End Region
#Region "長さ寸法前文字"

    ''' <summary>
    ''' Applies the same 50-character cut and CRLF replacement to the 文字 column of the 長さ寸法前文字 grid.
    ''' </summary>
    Private Sub tdbg長さ寸法前文字_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg長さ寸法前文字.AfterColUpdate
        Select Case e.ColIndex
            Case mconCol_文字
                If tdbg長さ寸法前文字.Columns(e.ColIndex).Value = "" Then
                    tdbg長さ寸法前文字.Columns(e.ColIndex).Value = System.DBNull.Value
                Else

                Dim str値 As String
                    str値 = Strings.Left(tdbg長さ寸法前文字.Columns(e.ColIndex).Value, 50)
                tdbg長さ寸法前文字.Columns(e.ColIndex).Value = str値.Replace(vbCrLf, " ")
                End If
        End Select
        tdbg長さ寸法前文字.Update()


    End Sub


    Private Sub tdbg長さ寸法前文字_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg長さ寸法前文字.KeyPress

        If tdbg長さ寸法前文字.Col = tdbg長さ寸法前文字.Splits(0).DisplayColumns.Count - 1 And tdbg長さ寸法前文字.Row = tdbg長さ寸法前文字.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = vbCr Then
                ' Third step of the focus cycle: Enter on the last cell moves to the 長さ寸法後文字 grid.
                tdbg長さ寸法後文字.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes TM_長さ寸法前文字 before asking 番号検索 for the new row's 番号 and 順番.
    ''' </summary>
    Private Sub tdbg長さ寸法前文字_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg長さ寸法前文字.OnAddNew
        Dim objCb As OleDbCommandBuilder
        objCb = New OleDbCommandBuilder
        objCb.DataAdapter = mada長さ寸法前文字

        mada長さ寸法前文字.Update(msetクララ, "TM_長さ寸法前文字")
        With tdbg長さ寸法前文字
            .Columns(mconCol_番号).Value = 番号検索("TM_長さ寸法前文字", "番号")
            .Columns(mconCol_順番).Value = 番号検索("TM_長さ寸法前文字", "順番")
            .Columns(mconCol_文字).Value = System.DBNull.Value
        End With
        状態変更()
    End Sub

#End Region
#Region "長さ寸法後文字"

    ''' <summary>
    ''' Applies the same empty-to-DBNull rule and 50-character cut to the 長さ寸法後文字 grid.
    ''' </summary>
    Private Sub tdbg長さ寸法後文字_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles tdbg長さ寸法後文字.AfterColUpdate
        Select Case e.ColIndex
            Case mconCol_文字
                If tdbg長さ寸法後文字.Columns(e.ColIndex).Value = "" Then
                    tdbg長さ寸法後文字.Columns(e.ColIndex).Value = System.DBNull.Value
                Else
                Dim str値 As String
                    str値 = Strings.Left(tdbg長さ寸法後文字.Columns(e.ColIndex).Value, 50)
                tdbg長さ寸法後文字.Columns(e.ColIndex).Value = str値.Replace(vbCrLf, " ")
                End If
        End Select
        tdbg長さ寸法後文字.Update()

    End Sub

    Private Sub tdbg長さ寸法後文字_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbg長さ寸法後文字.KeyPress
        If tdbg長さ寸法後文字.Col = tdbg長さ寸法後文字.Splits(0).DisplayColumns.Count - 1 And tdbg長さ寸法後文字.Row = tdbg長さ寸法後文字.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = vbCr Then
                ' Last step of the focus cycle: Enter on the last cell wraps back to the first
                ' grid.
                tdbg径寸法前文字.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes TM_長さ寸法後文字 before asking 番号検索 for the new row's 番号 and 順番.
    ''' </summary>
    Private Sub tdbg長さ寸法後文字_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg長さ寸法後文字.OnAddNew
        Dim objCb As OleDbCommandBuilder
        objCb = New OleDbCommandBuilder
        objCb.DataAdapter = mada長さ寸法後文字

        mada長さ寸法後文字.Update(msetクララ, "TM_長さ寸法後文字")
        With tdbg長さ寸法後文字
            .Columns(mconCol_番号).Value = 番号検索("TM_長さ寸法後文字", "番号")
            .Columns(mconCol_順番).Value = 番号検索("TM_長さ寸法後文字", "順番")
            .Columns(mconCol_文字).Value = System.DBNull.Value
        End With
        状態変更()
    End Sub

#End Region

#Region "削除ボタン"
    ''' <summary>
    ''' Deletes the current row after confirmation, renumbers 順番, writes the table and refreshes the
    ''' buttons. A row still being added is refused, because it has nothing committed to delete.
    ''' </summary>
    Private Sub btn径寸法前文字削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法前文字削除.Click
        Dim objCb As OleDbCommandBuilder
        Dim intCount As Integer
        Dim lng順番 As Short

        objCb = New OleDbCommandBuilder

        If tdbg径寸法前文字.AddNewMode Then
            Result = MsgBox("未入力行は削除できません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If
        If MsgBoxResult.No = MsgBox("この行を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        lng順番 = tdbg径寸法前文字.Columns(mconCol_順番).Value

        ' Delete removes the current row from the bound view, so RowCount below already leaves it
        ' out.
        tdbg径寸法前文字.Delete()

        ' Renumbers 順番 from 1 in the displayed order so the values stay contiguous, which the move
        ' handlers need. For example, rows numbered 1, 2, 3 and 4 with row 2 deleted keep their
        ' order and become 1, 2 and 3.
        For intCount = 0 To tdbg径寸法前文字.RowCount - 1
            tdbg径寸法前文字(intCount, mconCol_順番) = intCount + 1
        Next

        objCb.DataAdapter = mada径寸法前文字


        ' Sends both the delete and the renumbered 順番 values to the database in one Update.
        mada径寸法前文字.Update(msetクララ, "TM_径寸法前文字")

        状態変更()
    End Sub

    ''' <summary>
    ''' Same delete flow for TM_径寸法後文字: refuse add-new rows, confirm, delete, renumber 順番 from 1,
    ''' write and refresh.
    ''' </summary>
    Private Sub btn径寸法後文字削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法後文字削除.Click
        Dim objCb As OleDbCommandBuilder
        Dim intCount As Integer
        Dim lng順番 As Short
        objCb = New OleDbCommandBuilder

        If tdbg径寸法後文字.AddNewMode Then
            Result = MsgBox("未入力行は削除できません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If
        If MsgBoxResult.No = MsgBox("この行を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        lng順番 = tdbg径寸法後文字.Columns(mconCol_順番).Value

        tdbg径寸法後文字.Delete()

        For intCount = 0 To tdbg径寸法後文字.RowCount - 1
            tdbg径寸法後文字(intCount, mconCol_順番) = intCount + 1
        Next

        objCb.DataAdapter = mada径寸法後文字

        mada径寸法後文字.Update(msetクララ, "TM_径寸法後文字")

        状態変更()
    End Sub

    ''' <summary>
    ''' Same delete flow for TM_長さ寸法前文字, keeping 順番 contiguous after the removal.
    ''' </summary>
    Private Sub btn長さ寸法前文字削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法前文字削除.Click
        Dim objCb As OleDbCommandBuilder
        Dim intCount As Integer
        Dim lng順番 As Short
        objCb = New OleDbCommandBuilder

        If tdbg長さ寸法前文字.AddNewMode Then
            Result = MsgBox("未入力行は削除できません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If
        If MsgBoxResult.No = MsgBox("この行を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        lng順番 = tdbg長さ寸法前文字.Columns(mconCol_順番).Value

        tdbg長さ寸法前文字.Delete()

        For intCount = 0 To tdbg長さ寸法前文字.RowCount - 1
            tdbg長さ寸法前文字(intCount, mconCol_順番) = intCount + 1
        Next

        objCb.DataAdapter = mada長さ寸法前文字

        mada長さ寸法前文字.Update(msetクララ, "TM_長さ寸法前文字")

        状態変更()
    End Sub

    ''' <summary>
    ''' Same delete flow for TM_長さ寸法後文字, keeping 順番 contiguous after the removal.
    ''' </summary>
    Private Sub btn長さ寸法後文字削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法後文字削除.Click
        Dim objCb As OleDbCommandBuilder
        Dim intCount As Integer
        Dim lng順番 As Short
        objCb = New OleDbCommandBuilder

        If tdbg長さ寸法後文字.AddNewMode Then
            Result = MsgBox("未入力行は削除できません", MsgBoxStyle.Information, "削除")
            Exit Sub
        End If
        If MsgBoxResult.No = MsgBox("この行を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        lng順番 = tdbg長さ寸法後文字.Columns(mconCol_順番).Value
        tdbg長さ寸法後文字.Delete()

        For intCount = 0 To tdbg長さ寸法後文字.RowCount - 1
            tdbg長さ寸法後文字(intCount, mconCol_順番) = intCount + 1
        Next

        objCb.DataAdapter = mada長さ寸法後文字

        mada長さ寸法後文字.Update(msetクララ, "TM_長さ寸法後文字")

        状態変更()
    End Sub

  

#End Region

#Region "戻るボタン"
    ''' <summary>
    ''' Return button: saves all four tables, calls 寸法前後文字読込, opens a new frm図形オプション and closes this
    ''' form. Saving comes first so that anything 寸法前後文字読込 reads from the database already includes
    ''' this form's edits.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim clickBtn As Button = CType(sender, Button)

        Me.Cursor = Cursors.WaitCursor

        データ書込()
        寸法前後文字読込()

        ' The next form is shown before this one closes, so it is already open when Close runs.
        Dim frm図形オプション As New frm図形オプション
        frm図形オプション.Show()
        Me.Close()
    End Sub

#End Region

#Region "移動ボタン"
    '上移動
    Private Sub btn径寸法前文字上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法前文字上移動.Click
        ' Moves the current row up by swapping its 順番 with the row above. This relies on 順番 being
        ' equal to the row position plus 1, which the seeding, the add numbering and the delete
        ' renumbering keep.
        If tdbg径寸法前文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If
        If tdbg径寸法前文字.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg径寸法前文字.Columns(mconCol_順番).Value
        ' Example: the current row is position 3 with 順番 4, and the row above has 順番 3. After the
        ' swap the current row holds 3 and the one above holds 4, and Row is set to 4 - 2 = 2, the
        ' position where the moved row lands.
        tdbg径寸法前文字.Columns(mconCol_順番).Value = tdbg径寸法前文字(tdbg径寸法前文字.Row - 1, "順番")
        tdbg径寸法前文字(tdbg径寸法前文字.Row - 1, "順番") = intCol
        tdbg径寸法前文字.Row = intCol - 2
        ' Commits the swapped values. The view is sorted by 順番, so the two rows change places on
        ' screen; the database is written only by a later add, delete or データ書込.
        tdbg径寸法前文字.UpdateData()

    End Sub
    '下移動    
    Private Sub btn径寸法前文字下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法前文字下移動.Click
        ' Moves the current row down by swapping its 順番 with the next row. The last position is
        ' found from the view's Count, so the add-new row is not counted.
        If tdbg径寸法前文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If
        If tdbg径寸法前文字.Row = mvie径寸法前文字.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg径寸法前文字.Columns(mconCol_順番).Value
        tdbg径寸法前文字.Columns(mconCol_順番).Value = tdbg径寸法前文字(tdbg径寸法前文字.Row + 1, "順番")
        tdbg径寸法前文字(tdbg径寸法前文字.Row + 1, "順番") = intCol
        ' Example: the current row is position 1 with 順番 2. It takes the next row's 3, and setting
        ' Row to the old 順番 2 follows it to position 2. This holds only while 順番 equals position
        ' plus 1.
        tdbg径寸法前文字.Row = intCol
        tdbg径寸法前文字.UpdateData()

    End Sub
    '上移動
    Private Sub btn径寸法後文字上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法後文字上移動.Click
        ' Up move for the 径寸法後文字 grid, using the same 順番 swap and the same Row = old 順番 - 2 step.
        If tdbg径寸法後文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If
        If tdbg径寸法後文字.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg径寸法後文字.Columns(mconCol_順番).Value
        tdbg径寸法後文字.Columns(mconCol_順番).Value = tdbg径寸法後文字(tdbg径寸法後文字.Row - 1, "順番")
        tdbg径寸法後文字(tdbg径寸法後文字.Row - 1, "順番") = intCol
        tdbg径寸法後文字.Row = intCol - 2
        tdbg径寸法後文字.UpdateData()

    End Sub
    '下移動    
    Private Sub btn径寸法後文字下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn径寸法後文字下移動.Click
        ' Down move for the 径寸法後文字 grid; the last position check uses mvie径寸法後文字.Count.
        If tdbg径寸法後文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If
        If tdbg径寸法後文字.Row = mvie径寸法後文字.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg径寸法後文字.Columns(mconCol_順番).Value
        tdbg径寸法後文字.Columns(mconCol_順番).Value = tdbg径寸法後文字(tdbg径寸法後文字.Row + 1, "順番")
        tdbg径寸法後文字(tdbg径寸法後文字.Row + 1, "順番") = intCol
        tdbg径寸法後文字.Row = intCol
        tdbg径寸法後文字.UpdateData()

    End Sub

    '上移動
    Private Sub btn長さ寸法前文字上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法前文字上移動.Click
        ' Up move for the 長さ寸法前文字 grid; the first row is refused because there is no row above it
        ' to swap with.
        If tdbg長さ寸法前文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If
        If tdbg長さ寸法前文字.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg長さ寸法前文字.Columns(mconCol_順番).Value
        tdbg長さ寸法前文字.Columns(mconCol_順番).Value = tdbg長さ寸法前文字(tdbg長さ寸法前文字.Row - 1, "順番")
        tdbg長さ寸法前文字(tdbg長さ寸法前文字.Row - 1, "順番") = intCol
        tdbg長さ寸法前文字.Row = intCol - 2
        tdbg長さ寸法前文字.UpdateData()

    End Sub
    '下移動    
    Private Sub btn長さ寸法前文字下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法前文字下移動.Click
        ' Down move for the 長さ寸法前文字 grid, swapping 順番 with the next row and then following the
        ' moved row.
        If tdbg長さ寸法前文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If
        If tdbg長さ寸法前文字.Row = mvie長さ寸法前文字.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg長さ寸法前文字.Columns(mconCol_順番).Value
        tdbg長さ寸法前文字.Columns(mconCol_順番).Value = tdbg長さ寸法前文字(tdbg長さ寸法前文字.Row + 1, "順番")
        tdbg長さ寸法前文字(tdbg長さ寸法前文字.Row + 1, "順番") = intCol
        tdbg長さ寸法前文字.Row = intCol
        tdbg長さ寸法前文字.UpdateData()

    End Sub
    '上移動
    Private Sub btn長さ寸法後文字上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法後文字上移動.Click
        ' Up move for the 長さ寸法後文字 grid, with the same checks and 順番 swap as the other grids.
        If tdbg長さ寸法後文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If
        If tdbg長さ寸法後文字.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg長さ寸法後文字.Columns(mconCol_順番).Value
        tdbg長さ寸法後文字.Columns(mconCol_順番).Value = tdbg長さ寸法後文字(tdbg長さ寸法後文字.Row - 1, "順番")
        tdbg長さ寸法後文字(tdbg長さ寸法後文字.Row - 1, "順番") = intCol
        tdbg長さ寸法後文字.Row = intCol - 2
        tdbg長さ寸法後文字.UpdateData()

    End Sub
    '下移動    
    Private Sub btn長さ寸法後文字下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn長さ寸法後文字下移動.Click
        ' Down move for the 長さ寸法後文字 grid; like every move, it is saved only by a later add, delete
        ' or データ書込.
        If tdbg長さ寸法後文字.AddNewMode Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If
        If tdbg長さ寸法後文字.Row = mvie長さ寸法後文字.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If
        Dim intCol As Integer
        intCol = tdbg長さ寸法後文字.Columns(mconCol_順番).Value
        tdbg長さ寸法後文字.Columns(mconCol_順番).Value = tdbg長さ寸法後文字(tdbg長さ寸法後文字.Row + 1, "順番")
        tdbg長さ寸法後文字(tdbg長さ寸法後文字.Row + 1, "順番") = intCol
        tdbg長さ寸法後文字.Row = intCol
        tdbg長さ寸法後文字.UpdateData()

    End Sub
#End Region



End Class
