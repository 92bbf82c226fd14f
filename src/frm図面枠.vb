' Edits one drawing-frame record in TM_図面枠 and its part rows in TM_図面枠部品, both keyed by
' gstu選択データ.lng図形番号, and then navigates to other forms or starts drawing. Load fills the combo
' lists, calls データ読込 to bind the record to the controls and the parts to the grid, and then calls
' 状態変更 to set which controls are enabled. Text edits are truncated or clamped by テキスト更新 when the
' user presses Enter or leaves the box. Checkbox changes rerun 状態変更 unless mblnイベント停止 is set.
' Every navigation, company search and draw first calls データ書込, which saves the frame row and
' pushes pending grid changes through mada部品. The grid's add, delete, insert and copy actions each
' push partial updates through the same adapter.
Imports System.Drawing.Imaging
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.OleDb
Imports JRO


''' <summary>
''' The form state lives in msetクララ, mvie部品 and mada部品 for the parts, and in mint製作数 and msng縮尺 for
''' the two clamped numbers; all other frame values are read straight from the controls when saving.
''' </summary>
Public Class frm図面枠
    Inherits System.Windows.Forms.Form
    ' gstu選択データ.byt枠氏名検索種類
    Private Enum enu枠氏名種類 As Byte
        検図者 = gcon枠氏名検索_検図者
        作図者 = gcon枠氏名検索_作図者
        設計者 = gcon枠氏名検索_製作者
    End Enum

#Region "フィールド"
    ''' <summary>
    ''' Grid column indexes. They must match the order in which データ読込 adds the C1DataColumns,
    ''' because the grid code addresses cells by these numbers. The code also uses the literals 0
    ''' and 2 for 通し番号 and 番号.
    ''' </summary>
    Private Const mconCol_通し番号 As Integer = 0
    Private Const mconCol_図形番号 As Integer = 1
    Private Const mconCol_番号 As Integer = 2
    Private Const mconCol_品名 As Integer = 3
    Private Const mconCol_数量 As Integer = 4
    Private Const mconCol_備考 As Integer = 5
    Private Const mcon行数 As Integer = 8

    ''' <summary>
    ''' One connection is shared by every adapter and command. It is opened explicitly only for the
    ''' DELETE, because OleDbDataAdapter opens and closes a closed connection by itself on Fill and
    ''' Update.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Holds only the TM_図面枠部品 table. mvie部品, sorted by 番号, is the grid's data source, and mada部品
    ''' is rebuilt on each load and is the adapter used for every parts update.
    ''' </summary>
    Private msetクララ As New DataSet
    Private mada部品 As New OleDbDataAdapter
    Private mvie部品 As New DataView
    ''' <summary>
    ''' Starts as True so that CheckedChanged events raised while controls are being filled do not
    ''' run 状態変更 half way. データ読込 sets it again and clears it when it finishes.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged event. テキスト更新 normalizes a box only while this is True and then
    ''' clears it, so leaving a box that was not edited does nothing.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that already received a click since it last lost focus. Only the first
    ''' click into a box selects all of its text.
    ''' </summary>
    Private mstrTarget As String
    Private mlng図形番号() As Long
    Private mint図形数 As Integer
    ''' <summary>
    ''' Clamped to the range 0 to 10000 by テキスト更新; this value, not the box text, is saved to 製作数.
    ''' </summary>
    Private mint製作数 As Integer
    ''' <summary>
    ''' Clamped to the range 0.001 to 99.999 by テキスト更新; this value, not the box text, is saved to
    ''' 縮尺.
    ''' </summary>
    Private msng縮尺 As Single
#End Region

#Region "関数"

    ''' <summary>
    ''' Derives each control's enabled state from the checkboxes and the grid row count. It must run
    ''' after anything that changes a checkbox while events are suppressed, or that adds or removes
    ''' grid rows. Example: with 部品使用 checked and 0 rows, delete, move, insert and copy are off,
    ''' while 枠部品 stays on as long as 0 is below gcon図面枠部品最大値.
    ''' </summary>
    Private Sub 状態変更()
        Dim blnEnabled As Boolean
        Dim colBack As Color

        ' 数量
        If chk製作数使用.Checked = True Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        txt製作数.Enabled = blnEnabled
        lbl製作数_単位.Enabled = blnEnabled

        ' 2段製品名
        If chk2段製品名使用.Checked = True Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl製品名2.Enabled = blnEnabled
        txt製品名2.Enabled = blnEnabled

        ' 2段検図者
        If chk2段検図者使用.Checked = True Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        txt検図者2.Enabled = blnEnabled

        ' 2段作図者
        If chk2段作図者使用.Checked = True Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        txt作図者2.Enabled = blnEnabled

        ' 2段設計者
        If chk2段設計者使用.Checked = True Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        txt設計者2.Enabled = blnEnabled

        ' 2段自社名
        If chk2段自社名使用.Checked = True Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl自社名2.Enabled = blnEnabled
        cbo自社名2.Enabled = blnEnabled
        btn自社検索2.Enabled = blnEnabled

        ' 部品
        If chk部品使用.Checked = True Then
            blnEnabled = True
            ' The grid is only disabled, so the header and cell text of the visible columns are
            ' also drawn dark gray to show the off state, and black to show the on state.
            colBack = Color.Black
        Else
            blnEnabled = False
            colBack = Color.DarkGray
        End If
        chk1本あたり数量使用.Enabled = blnEnabled
        lbl改段行数.Enabled = blnEnabled
        cbo改段行数.Enabled = blnEnabled
        '
        tdbg部品.Enabled = blnEnabled
        With tdbg部品.Splits(0)
            '
            .DisplayColumns(mconCol_番号).HeadingStyle.ForeColor = colBack
            .DisplayColumns(mconCol_品名).HeadingStyle.ForeColor = colBack
            .DisplayColumns(mconCol_数量).HeadingStyle.ForeColor = colBack
            .DisplayColumns(mconCol_備考).HeadingStyle.ForeColor = colBack
            '
            .DisplayColumns(mconCol_番号).Style.ForeColor = colBack
            .DisplayColumns(mconCol_品名).Style.ForeColor = colBack
            .DisplayColumns(mconCol_数量).Style.ForeColor = colBack
            .DisplayColumns(mconCol_備考).Style.ForeColor = colBack
        End With
        '
        If chk部品使用.Checked = True And tdbg部品.RowCount > 0 Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        btn削除.Enabled = blnEnabled
        btn上移動.Enabled = blnEnabled
        btn下移動.Enabled = blnEnabled
        If chk部品使用.Checked = True And tdbg部品.RowCount < gcon図面枠部品最大値 Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        btn枠部品.Enabled = blnEnabled
        ' Insert and copy are limited to fewer than 30 existing rows here, separately from the
        ' gcon図面枠部品最大値 check used for 枠部品.
        If chk部品使用.Checked = True And tdbg部品.RowCount > 0 And tdbg部品.RowCount < 30 Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        btn挿入.Enabled = blnEnabled
        btnコピー.Enabled = blnEnabled
        ' This does not depend on 部品使用, so the new-row line disappears once the row count reaches
        ' gcon図面枠部品最大値, even while the grid is disabled.
        If tdbg部品.RowCount >= gcon図面枠部品最大値 Then
            tdbg部品.AllowAddNew = False
        Else
            tdbg部品.AllowAddNew = True
        End If

    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim helpProvider1 As New HelpProvider
        Dim i As Integer

        ' ヘルプ
        helpProvider1.HelpNamespace = Application.StartupPath & "\kurara.chm"
        helpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
        helpProvider1.SetHelpKeyword(Me, "101060")
        '
        With cbo基準点1.Items
            .Add("左上")
            .Add("上中心")
            .Add("右上")
            .Add("左中央")
            .Add("中央")
            .Add("右中央")
            .Add("左下")
            .Add("下中心")
            .Add("右下")
        End With
        ' The company names come from global arrays; both own-company combos get the same list.
        ' The combos stay editable, so free text is also saved.
        With cbo相手先名.Items
            For i = 0 To gint相手先レコード数 - 1
                .Add(gstu相手先(i).str社名)
            Next i
        End With
        With cbo自社名1.Items
            For i = 0 To gint自社レコード数 - 1
                .Add(gstu自社(i).str社名)
            Next i
        End With
        With cbo自社名2.Items
            For i = 0 To gint自社レコード数 - 1
                .Add(gstu自社(i).str社名)
            Next i
        End With
        ' The index, not the text, is saved as 改段行数, and btn作図 rebuilds the row count as 5 +
        ' index. The list must therefore stay contiguous from 5: index 0 means 5 and index 5 means
        ' 10.
        With cbo改段行数.Items
            .Add("5")
            .Add("6")
            .Add("7")
            .Add("8")
            .Add("9")
            .Add("10")
        End With

        ' データ接続
        Connection.ConnectionString = gstr接続文字列

        ' 検図者が無いときは名称を尺度に変える
        If gstuオプション.bln検図者使用 = False Then
            lbl検図者.Text = "尺度"
            txt検図者.Width -= 8
            chk2段検図者使用.Text = "分数"
            chk2段検図者使用.Left -= 8
            btn検索_検図者.Visible = False
        End If

        ' カーソルをリセット
        mstrTarget = ""

        '
        lbl番号_h.Text = gstu選択データ.lng図形番号
        lbl図形名_h.Text = gstu選択データ.str図形名
        '
        データ読込(False)

        '
        状態変更()

        ' コントロールを使用可能にする
        mbln編集中 = False
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the controls from one TM_図面枠 row and binds the grid to the figure's parts. With bln初期化
    ''' True, all of the figure's part rows are deleted in the database at once and the values are
    ''' read from the row with 図形番号 = 0 instead. The figure's own frame row changes only at the next
    ''' データ書込.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim setクララ As New DataSet
        Dim ada図面枠 As New OleDbDataAdapter
        Dim vie図面枠 As New DataView
        Dim com As OleDbCommand
        Dim str抽出文 As String
        Dim i As Integer
        Dim row図面枠 As DataRowView

        ' フラグ設定
        mblnイベント停止 = True

        Try
            ' 初期化用データ削除
            If bln初期化 Then
                Connection.Open()
                ' Executed directly against the database. Rows already loaded into msetクララ are
                ' discarded by the Clear below, so the grid reloads as empty.
                com = New OleDbCommand("DELETE * FROM TM_図面枠部品 WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", Connection)
                com.ExecuteNonQuery()
                Connection.Close()

                ' 抽出文
                str抽出文 = "SELECT * FROM TM_図面枠 WHERE 図形番号 = 0"

            Else
                ' 抽出文
                str抽出文 = "SELECT * FROM TM_図面枠 WHERE 図形番号 = " & gstu選択データ.lng図形番号

            End If

            '
            ada図面枠 = New OleDbDataAdapter(str抽出文, Connection)
            ada図面枠.Fill(setクララ, "TM_図面枠")
            vie図面枠.Table = setクララ.Tables("TM_図面枠")

            '
            row図面枠 = vie図面枠.Item(0)
            mint製作数 = row図面枠("製作数")
            msng縮尺 = row図面枠("縮尺")

            ' 基準点1
            cbo基準点1.SelectedIndex = row図面枠("基準点1")

            ' 縮尺
            txt縮尺.Text = msng縮尺.ToString("0.####")

            ' 図面向き
            If row図面枠("図面向き") = True Then
                rdo図面向き_1.Checked = True
            Else
                rdo図面向き_2.Checked = True
            End If

            ' 部品向き
            If row図面枠("部品向き") = True Then
                rdo部品向き_1.Checked = True
            Else
                rdo部品向き_2.Checked = True
            End If

            ' 納入仕様図使用
            chk納入仕様図使用.Checked = row図面枠("納入仕様図使用")

            ' 数量使用
            chk製作数使用.Checked = CBool(row図面枠("製作数使用"))

            '
            txt製作数.Text = mint製作数

            ' 製品名1
            txt製品名1.Text = IIf(IsDBNull(row図面枠("製品名1")), "", row図面枠("製品名1"))

            ' 2段製品名(1)/(2)
            chk2段製品名使用.Checked = row図面枠("二段製品名使用")
            txt製品名2.Text = IIf(IsDBNull(row図面枠("製品名2")), "", row図面枠("製品名2"))

            '
            If IsDBNull(row図面枠("作成日付")) Then
                dtp作成日付.Value = Today
                dtp作成日付.Checked = False
            Else
                dtp作成日付.Value = row図面枠("作成日付")
                dtp作成日付.Checked = True
            End If
            If IsDBNull(row図面枠("更新日付")) Then
                dtp更新日付.Value = Today
                dtp更新日付.Checked = False
            Else
                dtp更新日付.Value = row図面枠("更新日付")
                dtp更新日付.Checked = True
            End If

            ' 検図者
            txt検図者.Text = IIf(IsDBNull(row図面枠("検図者")), "", row図面枠("検図者"))
            chk2段検図者使用.Checked = row図面枠("二段検図者使用")
            txt検図者2.Text = IIf(IsDBNull(row図面枠("検図者2")), "", row図面枠("検図者2"))

            ' 作図者
            txt作図者.Text = IIf(IsDBNull(row図面枠("作図者")), "", row図面枠("作図者"))
            chk2段作図者使用.Checked = row図面枠("二段作図者使用")
            txt作図者2.Text = IIf(IsDBNull(row図面枠("作図者2")), "", row図面枠("作図者2"))

            ' 設計者
            txt設計者.Text = IIf(IsDBNull(row図面枠("設計者")), "", row図面枠("設計者"))
            chk2段設計者使用.Checked = row図面枠("二段設計者使用")
            txt設計者2.Text = IIf(IsDBNull(row図面枠("設計者2")), "", row図面枠("設計者2"))

            ' 図面番号
            txt図面番号.Text = IIf(IsDBNull(row図面枠("図面番号")), "", row図面枠("図面番号"))

            ' 相手先
            cbo相手先名.Text = IIf(IsDBNull(row図面枠("相手先")), "", row図面枠("相手先"))

            ' 自社名1(2)
            cbo自社名1.Text = IIf(IsDBNull(row図面枠("自社名1")), "", row図面枠("自社名1"))
            chk2段自社名使用.Checked = row図面枠("二段自社名使用")
            cbo自社名2.Text = IIf(IsDBNull(row図面枠("自社名2")), "", row図面枠("自社名2"))

            ' 部品
            chk部品使用.Checked = row図面枠("部品使用")
            chk1本あたり数量使用.Checked = row図面枠("一本あたり数量使用")
            ' Stored as an index into the 5 to 10 list filled at load.
            cbo改段行数.SelectedIndex = row図面枠("改段行数")

            'データセットの生成
            msetクララ.Clear()
            mada部品 = New OleDbDataAdapter("SELECT * FROM TM_図面枠部品 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
            mada部品.Fill(msetクララ, "TM_図面枠部品")
            'データビューの生成
            mvie部品.Table = msetクララ.Tables("TM_図面枠部品")
            ' Sorting by 番号 makes the grid's row order follow 番号. Delete, insert and the move
            ' buttons assume 番号 runs 1..n with 番号 = row index + 1.
            mvie部品.Sort = "番号"

            'データのグリッドへのバインド
            With Me.tdbg部品.Columns
                ' The columns are rebuilt on each load in the order the mconCol constants expect.
                ' DataField binds each column to the DataView column with the same name.
                .Clear()
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("通し番号", GetType(Long)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("図形番号", GetType(Long)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(Short)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("品名", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("数量", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("備考", GetType(String)))
            End With
            With Me.tdbg部品
                .Columns(0).DataField = "通し番号"
                .Columns(1).DataField = "図形番号"
                .Columns(2).DataField = "番号"
                .Columns(3).DataField = "品名"
                .Columns(4).DataField = "数量"
                .Columns(5).DataField = "備考"
                ' The third argument keeps the column layout defined above instead of letting the
                ' grid generate columns from the view.
                .SetDataBinding(mvie部品, "", True)
                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                .AllowAddNew = True
                .AllowSort = False
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.None
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always
                .Height = 138
                .Width = 565
            End With
            With Me.tdbg部品.Splits(0)
                For i = 0 To tdbg部品.Columns.Count - 1
                    .DisplayColumns(i).AllowSizing = False
                Next i
                ' Only these four columns are made visible here. 番号 is locked and shaded because
                ' it is maintained only by code: add, insert, copy, delete and the move buttons.
                .DisplayColumns(mconCol_番号).Visible = True
                .DisplayColumns(mconCol_品名).Visible = True
                .DisplayColumns(mconCol_数量).Visible = True
                .DisplayColumns(mconCol_備考).Visible = True
                .DisplayColumns(mconCol_番号).Locked = True
                .DisplayColumns(mconCol_番号).Style.BackColor = SystemColors.ButtonFace
                .DisplayColumns(mconCol_数量).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .DisplayColumns(mconCol_数量).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .DisplayColumns(mconCol_番号).Width = 35
                .DisplayColumns(mconCol_品名).Width = 200
                .DisplayColumns(mconCol_数量).Width = 40
                .DisplayColumns(mconCol_備考).Width = 250
            End With

            'カーソルの移動。
            If gstu選択データ.lng図面枠部品通し番号 > 0 Then
                For i = 0 To tdbg部品.RowCount - 1
                    If tdbg部品(i, 0) = gstu選択データ.lng図面枠部品通し番号 Then
                        Exit For
                    End If
                Next i
                If i < tdbg部品.RowCount Then tdbg部品.Row = i
            End If

        Catch exp As Exception
            ' End terminates the whole application after the message, so a failed load never
            ' leaves a half-filled form.
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        'フラグ戻し
        mblnイベント停止 = False

    End Sub

    ''' <summary>
    ''' Reloads the figure's frame row fresh, copies every control value into it and saves it, then
    ''' pushes all pending grid changes. Empty text is stored as DBNull, and the two numeric fields
    ''' come from mint製作数 and msng縮尺, so only clamped values are saved.
    ''' </summary>
    Private Sub データ書込()
        Dim ada図面枠 As New OleDbDataAdapter
        Dim bui As New OleDbCommandBuilder
        Dim row図面枠 As DataRowView
        Dim set図面枠 As New DataSet
        Dim vie図面枠 As New DataView

        '
        Try
            ada図面枠 = New OleDbDataAdapter("SELECT * FROM TM_図面枠 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
            ada図面枠.Fill(set図面枠, "TM_図面枠")
            vie図面枠.Table = set図面枠.Tables("TM_図面枠")

            'データ行の生成
            row図面枠 = vie図面枠(0)

            row図面枠("基準点1") = cbo基準点1.SelectedIndex
            row図面枠("縮尺") = msng縮尺
            row図面枠("図面向き") = rdo図面向き_1.Checked
            row図面枠("部品向き") = rdo部品向き_1.Checked
            row図面枠("納入仕様図使用") = chk納入仕様図使用.Checked
            row図面枠("製作数使用") = chk製作数使用.Checked
            row図面枠("製作数") = mint製作数
            row図面枠("製品名1") = IIf(txt製品名1.Text = "", DBNull.Value, txt製品名1.Text)
            row図面枠("二段製品名使用") = chk2段製品名使用.Checked
            row図面枠("製品名2") = IIf(txt製品名2.Text = "", DBNull.Value, txt製品名2.Text)
            If dtp作成日付.Checked = True Then
                row図面枠("作成日付") = dtp作成日付.Value
            Else
                row図面枠("作成日付") = DBNull.Value
            End If
            If dtp更新日付.Checked = True Then
                row図面枠("更新日付") = dtp更新日付.Value
            Else
                row図面枠("更新日付") = DBNull.Value
            End If
            row図面枠("検図者") = IIf(txt検図者.Text = "", DBNull.Value, txt検図者.Text)
            row図面枠("二段検図者使用") = chk2段検図者使用.Checked
            row図面枠("検図者2") = IIf(txt検図者2.Text = "", DBNull.Value, txt検図者2.Text)
            row図面枠("作図者") = IIf(txt作図者.Text = "", DBNull.Value, txt作図者.Text)
            row図面枠("二段作図者使用") = chk2段作図者使用.Checked
            row図面枠("作図者2") = IIf(txt作図者2.Text = "", DBNull.Value, txt作図者2.Text)
            row図面枠("設計者") = IIf(txt設計者.Text = "", DBNull.Value, txt設計者.Text)
            row図面枠("二段設計者使用") = chk2段設計者使用.Checked
            row図面枠("設計者2") = IIf(txt設計者2.Text = "", DBNull.Value, txt設計者2.Text)
            row図面枠("図面番号") = IIf(txt図面番号.Text = "", DBNull.Value, txt図面番号.Text)
            row図面枠("相手先") = IIf(cbo相手先名.Text = "", DBNull.Value, cbo相手先名.Text)
            row図面枠("自社名1") = IIf(cbo自社名1.Text = "", DBNull.Value, cbo自社名1.Text)
            row図面枠("二段自社名使用") = chk2段自社名使用.Checked
            row図面枠("自社名2") = IIf(cbo自社名2.Text = "", DBNull.Value, cbo自社名2.Text)
            row図面枠("部品使用") = chk部品使用.Checked
            row図面枠("一本あたり数量使用") = chk1本あたり数量使用.Checked
            row図面枠("改段行数") = cbo改段行数.SelectedIndex
            'データビューのエンドエディット
            row図面枠.EndEdit()
            '
            bui.DataAdapter = ada図面枠
            ada図面枠.Update(set図面枠, "TM_図面枠")

            '部品データの更新
            bui.DataAdapter = Me.mada部品
            ' The same builder is reattached to the parts adapter, so that inserts, edits and
            ' deletes made in the grid since the last update are written.
            mada部品.Update(msetクララ, "TM_図面枠部品")

        Catch exp As Exception
            Result = MsgBox(exp.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Turns Enter into field-to-field movement. For a text box, the first Enter normalizes the
    ''' text and selects all of it, and a second Enter, with everything selected, moves on. Other
    ''' controls move on at once. Setting Handled stops the Enter character from being processed
    ''' further.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
    Handles chk2段製品名使用.KeyPress, txt縮尺.KeyPress, cbo基準点1.KeyPress, _
            chk1本あたり数量使用.KeyPress, txt製品名1.KeyPress, txt製品名2.KeyPress, chk部品使用.KeyPress, _
            txt製作数.KeyPress, chk製作数使用.KeyPress, chk納入仕様図使用.KeyPress, _
            txt設計者.KeyPress, txt設計者2.KeyPress, dtp作成日付.KeyPress, dtp更新日付.KeyPress, _
            txt作図者.KeyPress, txt作図者2.KeyPress, _
            txt検図者.KeyPress, txt検図者2.KeyPress, chk2段検図者使用.KeyPress, _
            cbo相手先名.KeyPress, txt図面番号.KeyPress, cbo自社名1.KeyPress, cbo自社名2.KeyPress, _
            rdo図面向き_1.KeyPress, rdo図面向き_2.KeyPress, _
            rdo部品向き_1.KeyPress, rdo部品向き_2.KeyPress, _
            chk2段自社名使用.KeyPress, chk2段作図者使用.KeyPress, chk2段設計者使用.KeyPress, cbo改段行数.KeyPress
        Dim shtAsc As Short = Asc(e.KeyChar)

        Select Case shtAsc
            Case 13 ' Enter
                If TypeOf sender Is TextBox Then
                    With CType(sender, TextBox)
                        テキスト更新(sender)
                        ' Example: after typing "abc" with the caret at the end, SelectionLength
                        ' is 0, not 3, so the text is selected. The next Enter finds all 3
                        ' characters selected and calls タブ管理.
                        If .SelectionLength <> Len(.Text) Then
                            .SelectionStart = 0
                            .SelectionLength = Len(.Text)
                        Else
                            タブ管理(sender)
                        End If
                    End With
                Else
                    タブ管理(sender)
                End If
                e.Handled = True
        End Select

    End Sub

    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txt製品名1.Enter, txt製品名2.Enter, _
            txt図面番号.Enter, _
            txt検図者.Enter, txt作図者.Enter, txt設計者.Enter, _
            txt検図者2.Enter, txt作図者2.Enter, txt設計者2.Enter, _
            txt製作数.Enter, txt縮尺.Enter
        ' Selecting on focus lets the typed text replace the old value.
        With CType(sender, TextBox)
            .SelectAll()
        End With
    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
    Handles txt縮尺.MouseDown, txt製作数.MouseDown, txt製品名1.MouseDown, txt製品名2.MouseDown, _
            txt図面番号.MouseDown, _
            txt検図者.MouseDown, txt作図者.MouseDown, txt設計者.MouseDown, _
            txt検図者2.MouseDown, txt作図者2.MouseDown, txt設計者2.MouseDown
        With CType(sender, TextBox)
            ' The first click into a box selects all of its text. Later clicks place the caret
            ' normally until Leave clears mstrTarget.
            If mstrTarget <> .Name Then
                mstrTarget = .Name
                .SelectAll()
            End If
        End With
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt縮尺.Leave, txt製品名1.Leave, txt図面番号.Leave, txt製品名2.Leave, _
            txt検図者.Leave, txt作図者.Leave, txt設計者.Leave, _
            txt検図者2.Leave, txt作図者2.Leave, txt設計者2.Leave, _
           txt製作数.Leave
        With CType(sender, TextBox)
            If mstrTarget = .Name Then
                mstrTarget = ""
            End If
        End With
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles txt縮尺.TextChanged, txt製品名1.TextChanged, txt図面番号.TextChanged, _
            txt製品名2.TextChanged, _
            txt検図者.TextChanged, txt作図者.TextChanged, txt設計者.TextChanged, _
            txt検図者2.TextChanged, txt作図者2.TextChanged, txt設計者2.TextChanged, _
            txt製作数.TextChanged, cbo相手先名.TextChanged, _
            cbo自社名1.TextChanged, cbo自社名2.TextChanged
        ' Marks the pending edit for テキスト更新, which runs on Validating or Enter.
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txt縮尺.Validating, txt製品名1.Validating, txt図面番号.Validating, _
            txt製品名2.Validating, _
            txt検図者.Validating, txt作図者.Validating, txt設計者.Validating, _
            txt検図者2.Validating, txt作図者2.Validating, txt設計者2.Validating, _
            txt製作数.Validating, cbo相手先名.Validating, _
            cbo自社名1.Validating, cbo自社名2.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Normalizes the sender's text once per edit. Names are cut to 6 characters, product names to
    ''' 50, the drawing number to 20, and any combo text to 50. The quantity and scale boxes are
    ''' parsed and clamped. Non-numeric input leaves the stored number unchanged, and the box is
    ''' rewritten from it, so typing "abc" restores the previous value.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txtBox As TextBox
        Dim cboBox As ComboBox

        '
        If mbln編集中 Then
            ' テキストボックス
            If TypeOf sender Is TextBox Then
                txtBox = CType(sender, TextBox)
                Select Case txtBox.Name
                    Case "txt製品名1", "txt製品名2"
                        txtBox.Text = Microsoft.VisualBasic.Left(txtBox.Text, 50)
                    Case "txt検図者", "txt検図者2", "txt作図者", "txt作図者2", "txt設計者", "txt設計者2"
                        txtBox.Text = Microsoft.VisualBasic.Left(txtBox.Text, 6)
                    Case "txt図面番号"
                        txtBox.Text = Microsoft.VisualBasic.Left(txtBox.Text, 20)
                    Case "txt作成日付", "txt更新日付"
                        txtBox.Text = Microsoft.VisualBasic.Left(txtBox.Text, 10)
                    Case "txt製作数"
                        ' Example: "12.6" gives CInt = 13, "20000" gives 10000, and "-5" or
                        ' "0.0005" gives 0.
                        If IsNumeric(txtBox.Text) Then
                            If CDbl(txtBox.Text) > 9999.999F Then
                                mint製作数 = 10000
                            ElseIf CDbl(txtBox.Text) < 0.001F Then
                                mint製作数 = 0
                            Else
                                mint製作数 = CInt(txtBox.Text)
                            End If
                        End If
                        txtBox.Text = mint製作数
                    ' Among the boxes wired to this method, only txt縮尺 reaches this branch.
                    Case Else
                        If IsNumeric(txtBox.Text) Then
                            ' Example: "150" gives 99.999, "0" gives 0.001, and "0.25" gives 0.25,
                            ' which is shown as "0.25".
                            If CDbl(txtBox.Text) > 99.999F Then
                                msng縮尺 = 99.999
                            ElseIf CDbl(txtBox.Text) < 0.001F Then
                                msng縮尺 = 0.001
                            Else
                                msng縮尺 = CSng(txtBox.Text)
                            End If
                        End If
                        txtBox.Text = msng縮尺.ToString("0.####")
                End Select

                '　コンボボックス
            Else
                cboBox = CType(sender, ComboBox)
                cboBox.Text = Microsoft.VisualBasic.Left(cboBox.Text, 50)
            End If

            ' フラグ戻し
            mbln編集中 = False
        End If

    End Sub

    ''' <summary>
    ''' Moves focus along a fixed order, from the base point through the names and companies to the
    ''' grid. Optional second-line inputs are skipped when CanFocus is False, as happens when 状態変更
    ''' has disabled them. For each radio pair, the checked button gets the focus. A sender not in
    ''' the chain leaves the focus where it is.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)

        If sender Is cbo基準点1 Then
            If txt縮尺.CanFocus Then
                txt縮尺.Focus()
            Else
                If rdo図面向き_1.Checked Then
                    rdo図面向き_1.Focus()
                Else
                    rdo図面向き_2.Focus()
                End If
            End If
            ' 図面向き
        ElseIf sender Is txt縮尺 Then
            If rdo図面向き_1.Checked Then
                rdo図面向き_1.Focus()
            Else
                rdo図面向き_2.Focus()
            End If
            ' 部品向き
        ElseIf sender Is rdo図面向き_1 Or sender Is rdo図面向き_2 Then
            If rdo部品向き_1.Checked Then
                rdo部品向き_1.Focus()
            Else
                rdo部品向き_2.Focus()
            End If
        ElseIf sender Is rdo部品向き_1 Or sender Is rdo部品向き_2 Then
            chk納入仕様図使用.Focus()
        ElseIf sender Is chk納入仕様図使用 Then
            chk製作数使用.Focus()
        ElseIf sender Is chk製作数使用 Then
            If txt製作数.CanFocus Then
                txt製作数.Focus()
            Else
                txt製品名1.Focus()
            End If
        ElseIf sender Is txt製作数 Then
            txt製品名1.Focus()
        ElseIf sender Is txt製品名1 Then
            chk2段製品名使用.Focus()
        ElseIf sender Is chk2段製品名使用 Then
            If txt製品名2.CanFocus Then
                txt製品名2.Focus()
            Else
                dtp作成日付.Focus()
            End If
        ElseIf sender Is txt製品名2 Then
            dtp作成日付.Focus()
        ElseIf sender Is dtp作成日付 Then
            dtp更新日付.Focus()
        ElseIf sender Is dtp更新日付 Then
            txt検図者.Focus()
        ElseIf sender Is txt検図者 Then
            If chk2段検図者使用.CanFocus Then
                chk2段検図者使用.Focus()
            Else
                txt作図者.Focus()
            End If
        ElseIf sender Is chk2段検図者使用 Then
            If txt検図者2.CanFocus Then
                txt検図者2.Focus()
            Else
                txt作図者.Focus()
            End If
        ElseIf sender Is txt検図者2 Then
            txt作図者.Focus()
        ElseIf sender Is txt作図者 Then
            chk2段作図者使用.Focus()
        ElseIf sender Is chk2段作図者使用 Then
            If txt作図者2.CanFocus Then
                txt作図者2.Focus()
            Else
                txt設計者.Focus()
            End If
        ElseIf sender Is txt作図者2 Then
            txt設計者.Focus()
        ElseIf sender Is txt設計者 Then
            chk2段設計者使用.Focus()
        ElseIf sender Is chk2段設計者使用 Then
            If txt設計者2.CanFocus Then
                txt設計者2.Focus()
            Else
                txt図面番号.Focus()
            End If
        ElseIf sender Is txt設計者2 Then
            txt図面番号.Focus()
        ElseIf sender Is txt図面番号 Then
            cbo相手先名.Focus()
        ElseIf sender Is cbo相手先名 Then
            cbo自社名1.Focus()
        ElseIf sender Is cbo自社名1 Then
            chk2段自社名使用.Focus()
        ElseIf sender Is chk2段自社名使用 Then
            If cbo自社名2.CanFocus Then
                cbo自社名2.Focus()
            Else
                chk部品使用.Focus()
            End If
        ElseIf sender Is cbo自社名2 Then
            chk部品使用.Focus()
        ElseIf sender Is chk部品使用 Then
            chk1本あたり数量使用.Focus()
        ElseIf sender Is chk1本あたり数量使用 Then
            cbo改段行数.Focus()
        ElseIf sender Is cbo改段行数 Then
            tdbg部品.Focus()
        End If

    End Sub

    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles chk2段製品名使用.CheckedChanged, chk製作数使用.CheckedChanged, _
            chk2段作図者使用.CheckedChanged, chk2段設計者使用.CheckedChanged, _
            chk2段自社名使用.CheckedChanged, chk部品使用.CheckedChanged, _
            chk2段検図者使用.CheckedChanged
        ' Skipped during データ読込, which calls 状態変更 once the loading is done.
        If mblnイベント停止 = False Then
            状態変更()
        End If
    End Sub

#End Region

#Region "初期化ボタン"
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn初期化.Click
        ' On No, nothing is deleted. On Yes, the part rows are removed from the database
        ' immediately, before any save.
        If MsgBoxResult.No = MsgBox("初期化しますか？", _
                                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If
        データ読込(True)

        状態変更()

    End Sub

#End Region

#Region "基準点指定ボタン"
    Private Sub btn基準点1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn基準点1.Click
        '
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        '
        Me.Enabled = True

    End Sub
#End Region

#Region "部品グリッド"
    Private Sub tdbg部品_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles tdbg部品.KeyPress
        ' Enter on the last cell of the last grid row sends the focus back to the first field,
        ' closing the loop that タブ管理 follows.
        If tdbg部品.Col = tdbg部品.Splits(0).DisplayColumns.Count - 1 And _
                tdbg部品.Row = tdbg部品.Splits(0).Rows.Count - 1 Then
            If e.KeyChar = Chr(13) Then
                cbo基準点1.Focus()
            End If
        End If
    End Sub

    Private Sub tdbg部品_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) _
    Handles tdbg部品.BeforeColUpdate
        ' 数量
        If e.ColIndex = mconCol_数量 Then
            '
            If IsNumeric(tdbg部品.Columns(e.ColIndex).Value) = False Then
                e.Cancel = False
                tdbg部品.Columns(e.ColIndex).Value = e.OldValue
                tdbg部品.Columns(e.ColIndex).DataChanged = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tidies a cell after each edit. Empty names and remarks become DBNull. Names keep 20
    ''' characters and remarks 30, with each CRLF replaced by a space after the cut, so a cut value
    ''' holding a line break ends up shorter. The quantity is clamped to 1 to 9999, so 0 becomes 1
    ''' and 12000 becomes 9999.
    ''' </summary>
    Private Sub tdbg部品_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) _
    Handles tdbg部品.AfterColUpdate
        Dim int数量 As Integer
        Dim str不正文字 As String

        Select Case e.ColIndex
            Case mconCol_品名
                ' 空欄の場合
                If tdbg部品.Columns(e.ColIndex).Value = "" Then
                    tdbg部品.Columns(e.ColIndex).Value = DBNull.Value
                Else
                    str不正文字 = Microsoft.VisualBasic.Left(tdbg部品.Columns(e.ColIndex).Value, 20)
                    ' 改行を半角スペースに変換
                    tdbg部品.Columns(e.ColIndex).Value = str不正文字.Replace(vbCrLf, " ")
                End If

            Case mconCol_数量
                ' 数量の制限
                If tdbg部品.Columns(e.ColIndex).Value > 9999S Then
                    int数量 = 9999
                ElseIf tdbg部品.Columns(e.ColIndex).Value < 1S Then
                    int数量 = 1
                Else
                    int数量 = tdbg部品.Columns(e.ColIndex).Value
                End If
                tdbg部品.Columns(e.ColIndex).Value = int数量

            Case mconCol_備考
                ' 空欄の場合
                If tdbg部品.Columns(e.ColIndex).Value = "" Then
                    tdbg部品.Columns(e.ColIndex).Value = DBNull.Value
                Else
                    str不正文字 = Microsoft.VisualBasic.Left(tdbg部品.Columns(e.ColIndex).Value, 30)
                    ' 改行を半角スペースに変換
                    tdbg部品.Columns(e.ColIndex).Value = str不正文字.Replace(vbCrLf, " ")
                End If
        End Select

        'ロケーション設定
        tdbg部品.Update()

    End Sub

    ''' <summary>
    ''' Fills the keys of a row the user has just started in the grid. Pending changes are pushed to
    ''' the database first, so that 番号検索 and 絞込み番号検索 see every existing row. The new 通し番号 comes from
    ''' the whole table, and 番号 comes from the rows of this figure only. The quantity defaults to 1.
    ''' </summary>
    Private Sub tdbg部品_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbg部品.OnAddNew
        Dim bui As New OleDbCommandBuilder
        ' データ更新
        bui.DataAdapter = mada部品
        mada部品.Update(msetクララ, "TM_図面枠部品")
        With tdbg部品
            ' 通し番号設定
            .Columns(mconCol_通し番号).Value = 番号検索("TM_図面枠部品", "通し番号")
            .Columns(mconCol_図形番号).Value = gstu選択データ.lng図形番号
            .Columns(mconCol_番号).Value = 絞込み番号検索("TM_図面枠部品", "番号", "図形番号", gstu選択データ.lng図形番号)
            .Columns(mconCol_品名).Value = DBNull.Value
            .Columns(mconCol_数量).Value = 1
            .Columns(mconCol_備考).Value = DBNull.Value
            '
        End With
        '
        状態変更()

    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Dim int番号 As Short
        Dim int行 As Integer
        Dim bui As New OleDbCommandBuilder

        ' 未入力行は実行できない
        If tdbg部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力部品は削除できません", _
                            MsgBoxStyle.Information, "削除")
            Exit Sub
        End If

        ' 実行確認
        If MsgBoxResult.No = MsgBox("この部品を削除しますか？", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除") Then
            Exit Sub
        End If

        ' 削除行の番号を取得
        int番号 = tdbg部品.Columns(mconCol_番号).Value

        '
        tdbg部品.Delete() ' 行の削除
        ' Renumbers the 番号 column as 1..n in the current row order. Example: after deleting 番号 2
        ' from 1,2,3,4, the remaining rows become 1,2,3.
        For int行 = 0 To tdbg部品.RowCount - 1
            tdbg部品(int行, 2) = int行 + 1
        Next int行

        ' データ更新
        bui.DataAdapter = mada部品
        ' The deletion and the renumbering reach the database now, not at the next save.
        mada部品.Update(msetクララ, "TM_図面枠部品")
        ' 状態設定
        状態変更()

    End Sub

    ''' <summary>
    ''' Makes room for a new part at the current row. Pending changes are pushed first, and the
    ''' current row's 番号 k is read. Every row from index k-1 down is shifted by one, and a new row
    ''' with 番号 k is added, which sorts into the freed position. Example: with rows 1..4 and the
    ''' current row at 3, the rows at index 2 and 3 become 4 and 5, and the new row takes 3.
    ''' </summary>
    Private Sub btn挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn挿入.Click
        Dim int番号 As Short
        Dim lng通し番号 As Long
        Dim bui As New OleDbCommandBuilder
        Dim row部品 As DataRowView
        Dim i As Integer

        ' 未入力行は実行できない
        If tdbg部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力部品の前に挿入することはできません", _
                            MsgBoxStyle.Information, "挿入")
            Exit Sub
        End If
        Me.Enabled = False

        ' 挿入行の番号を取得
        bui.DataAdapter = mada部品
        mada部品.Update(msetクララ, "TM_図面枠部品")
        int番号 = tdbg部品.Columns(mconCol_番号).Value
        lng通し番号 = 番号検索("TM_図面枠部品", "通し番号")

        '
        For i = int番号 - 1 To tdbg部品.RowCount - 1
            tdbg部品(i, 2) += 1
        Next

        ' The new row is only in msetクララ until the next parts update.
        row部品 = mvie部品.AddNew
        ' 通し番号設定
        row部品("通し番号") = lng通し番号
        row部品("図形番号") = gstu選択データ.lng図形番号
        row部品("番号") = int番号
        row部品("品名") = DBNull.Value
        row部品("数量") = 1
        row部品("備考") = DBNull.Value
        row部品.EndEdit()

        ' 状態設定
        状態変更()
        Me.Enabled = True

    End Sub

#End Region

#Region "画面移動"
    ''' <summary>
    ''' Saves the frame, the parts and the base point, opens the target form and closes this one.
    ''' For 枠部品, the current part's 通し番号 is stored so that データ読込 can reselect it on return; 0 is
    ''' stored when the current row is new or has no key. Each name-search button sets the search
    ''' flag and the kind from enu枠氏名種類.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn枠部品.Click, btn検索_検図者.Click, _
    btn検索_作図者.Click, btn検索_設計者.Click, btn戻る.Click
        Dim btn As Button
        Dim frm図面作成 As frm図面作成
        Dim frm枠部品 As frm枠部品
        Dim frm枠氏名 As frm枠氏名

        '
        btn = CType(sender, Button)
        Me.Cursor = Cursors.WaitCursor

        ' ユーザ変更に書込
        データ書込()
        Call 基準点書込()

        Select Case btn.Name
            ' 戻る
            Case btn戻る.Name
                frm図面作成 = New frm図面作成
                frm図面作成.Show()
                ' 部品
            Case btn枠部品.Name
                ' VB's Or evaluates both sides, so the 通し番号 cell is read even on a new row.
                If tdbg部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Or _
                    IsDBNull(tdbg部品.Columns(mconCol_通し番号).Value) Then
                    gstu選択データ.lng図面枠部品通し番号 = 0
                Else
                    gstu選択データ.lng図面枠部品通し番号 = tdbg部品.Columns(mconCol_通し番号).Value
                End If
                frm枠部品 = New frm枠部品
                frm枠部品.Show()
                '検図者、作図者、設計者
            Case Else
                gstu選択データ.bln枠氏名_検索 = True
                Select Case btn.Name
                    Case Me.btn検索_検図者.Name
                        gstu選択データ.byt枠氏名検索種類 = enu枠氏名種類.検図者
                    Case Me.btn検索_作図者.Name
                        gstu選択データ.byt枠氏名検索種類 = enu枠氏名種類.作図者
                    Case Else
                        gstu選択データ.byt枠氏名検索種類 = enu枠氏名種類.設計者
                End Select
                frm枠氏名 = New frm枠氏名
                frm枠氏名.Show()
        End Select

        ' This form is closed rather than hidden, so returning always creates it afresh and
        ' reloads it.
        Me.Close()

    End Sub
#End Region

#Region "作図ボタン"
    ''' <summary>
    ''' Saves everything, checks that the parts fit the frame, and then runs the drawing with a
    ''' progress form. The progress form is closed here only when no cancel was flagged. The form is
    ''' re-enabled on every path after the checks.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn作図.Click
        Dim frm処理中 As frm処理中
        Dim lngCAD画層制御 As Long
        Dim bln正常終了 As Boolean
        Dim byt改段行数 As Byte
        Dim byt部品列数 As Byte
        Dim str文字列() As String

        ' ユーザ変更の書込
        データ書込()
        基準点書込()

        ' 部品の表示
        If rdo部品向き_2.Checked Then
            ' Parts are laid out in columns of 5 + index rows each, and the column count is
            ' rounded up. Example: 23 parts at index 2 give 7 rows, Int(23/7) = 3, and 3 × 7 = 21
            ' < 23, so 4 columns are needed. That exceeds both limits.
            byt改段行数 = 5 + cbo改段行数.SelectedIndex
            byt部品列数 = Int(tdbg部品.RowCount / byt改段行数)
            If byt部品列数 * byt改段行数 < tdbg部品.RowCount Then
                byt部品列数 = byt部品列数 + 1
            End If
            ' According to its message, the first orientation is the vertical frame, which allows
            ' 2 columns; the other allows 3.
            If rdo図面向き_1.Checked Then
                If byt部品列数 > 2 Then
                    str文字列 = New String() {"改段行数が", CStr(byt改段行数), _
                                             "では部品に", CStr(byt部品列数), "列必要ですが" & vbCrLf & "縦向き枠では2列までしか出力出来ません"}
                    Result = MsgBox(String.Concat(str文字列), MsgBoxStyle.Exclamation, "作図")
                    Exit Sub
                End If
            Else
                If byt部品列数 > 3 Then
                    str文字列 = New String() {"改段行数が", CStr(byt改段行数), _
                                             "では部品に", CStr(byt部品列数), "列必要ですが" & vbCrLf & "3列までしか出力出来ません"}
                    Result = MsgBox(String.Concat(str文字列), MsgBoxStyle.Exclamation, "作図")
                    Exit Sub
                End If
            End If
        End If

        ' 作図
        Me.Enabled = False
        gblnキャンセル = False
        '
        frm処理中 = New frm処理中
        frm処理中.Show()
        ' Lets the progress form paint before the long preparation starts.
        Application.DoEvents()
        ' 作図開始
        lngCAD画層制御 = 命令準備()
        ' A result of 0 from 命令準備, or a cancel during it, aborts before anything is drawn.
        If lngCAD画層制御 = 0 Or gblnキャンセル = True Then
            If gblnキャンセル = False Then
                frm処理中.Close()
            End If
            Me.Enabled = True
            Exit Sub
        End If
        '
        gstu現在スタイルデータ.bln出力済み = False
        bln正常終了 = 図面枠出力(lngCAD画層制御, gsng基準点1X, gsng基準点1Y, gstu選択データ.lng図形番号)
        ' 処理中断（出力モジュールで処理中止が選択された時）
        If gblnキャンセル = False Then
            frm処理中.Close()
        End If
        Me.Enabled = True

    End Sub
#End Region

#Region "変更ボタン"

    ''' <summary>
    ''' Duplicates the current part as a new row. Pending changes are pushed first so that the new
    ''' 通し番号 and 番号 take the existing rows into account. The copy is refused when the new 通し番号
    ''' exceeds gcon通し図面枠部品最大値. All columns are copied from the source row, with 通し番号 and 番号
    ''' replaced, and the new row is then selected in the grid.
    ''' </summary>
    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click
        Dim int番号 As Long
        Dim lng通し番号 As Long
        Dim lngコピー元通し番号 As Long
        Dim row部品 As DataRowView
        Dim vie部品 As New DataView
        Dim bui As New OleDbCommandBuilder
        Dim i As Integer

        ' 未入力行はコピーできない
        If tdbg部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力部品はコピーできません", _
                            MsgBoxStyle.Information, "コピー")
            Exit Sub
        End If

        '
        If MsgBoxResult.No = MsgBox("この部品をコピーしますか？", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "コピー") Then
            Exit Sub
        End If

        'データ更新
        bui.DataAdapter = mada部品
        mada部品.Update(msetクララ, "TM_図面枠部品")

        ' 通し番号設定
        lngコピー元通し番号 = tdbg部品.Columns(mconCol_通し番号).Value
        lng通し番号 = 番号検索("TM_図面枠部品", "通し番号")
        int番号 = 絞込み番号検索("TM_図面枠部品", "番号", "図形番号", gstu選択データ.lng図形番号)

        'データの数が最大数に達している時。
        If lng通し番号 > gcon通し図面枠部品最大値 Then
            Result = MsgBox("部品が" & CStr(gcon通し図面枠部品最大値) & "件を超えています" & vbCrLf & _
                             "不用な部品を削除して下さい", _
                             MsgBoxStyle.Exclamation, "コピー")
            Exit Sub
        End If

        '
        Me.Enabled = False

        'コピー元の抽出
        vie部品.Table = msetクララ.Tables("TM_図面枠部品")
        ' A second view over the same table finds the source row by key, independent of mvie部品's
        ' sort and position.
        vie部品.RowFilter = "通し番号 = " & lngコピー元通し番号

        row部品 = mvie部品.AddNew()
        'データのコピー
        For i = 0 To msetクララ.Tables("TM_図面枠部品").Columns.Count - 1
            ' Copying by column index also copies 図形番号, so the copy stays with the same figure.
            row部品(i) = vie部品(0)(i)
        Next i

        ' 通し番号設定
        row部品("通し番号") = lng通し番号
        row部品("番号") = int番号
        row部品.EndEdit()

        ' ロケーション設定
        For i = 0 To tdbg部品.RowCount - 1
            ' Finds the copy's grid position after the sort by 番号 has placed it.
            If tdbg部品(i, 0) = lng通し番号 Then
                Exit For
            End If
        Next i
        tdbg部品.Row = i
        ' 状態設定
        状態変更()
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Swaps 番号 with the row above. The view is sorted by 番号, so the two rows change places. Row is
    ''' then set to the moved part's new index, which is its old 番号 minus 2 when 番号 = index + 1.
    ''' Example: the row at index 2 with 番号 3 becomes 番号 2 and is selected at index 1. The swap
    ''' reaches the database at the next parts update.
    ''' </summary>
    Private Sub btn上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn上移動.Click
        Dim int番号 As Integer

        ' 未入力行は実行できない
        If tdbg部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力部品は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        '
        If tdbg部品.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", _
                            MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If

        'データ入れ替え
        int番号 = tdbg部品.Columns(mconCol_番号).Value
        tdbg部品.Columns(mconCol_番号).Value = tdbg部品(tdbg部品.Row - 1, "番号")
        tdbg部品(tdbg部品.Row - 1, "番号") = int番号

        'データ更新
        tdbg部品.Row = int番号 - 2
        ' Commits the pending cell edit to the data source.
        tdbg部品.UpdateData()

    End Sub
    ''' <summary>
    ''' Mirror of the upward move. Example: the row at index 2 with 番号 3 swaps with 番号 4 and is then
    ''' selected at index 3, its old 番号.
    ''' </summary>
    Private Sub btn下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn下移動.Click
        Dim int番号 As Integer

        ' 未入力行は実行できない
        If tdbg部品.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力部品は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        '
        If tdbg部品.Row = mvie部品.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", _
                            MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If

        'データ入れ替え
        int番号 = tdbg部品.Columns(mconCol_番号).Value
        tdbg部品.Columns(mconCol_番号).Value = tdbg部品(tdbg部品.Row + 1, "番号")
        tdbg部品(tdbg部品.Row + 1, "番号") = int番号

        'データ更新
        tdbg部品.Row = int番号
        tdbg部品.UpdateData()

    End Sub

#End Region

#Region "会社検索"
    ''' <summary>
    ''' Saves first, tells the modal search form whether it serves the customer field, and then
    ''' copies the chosen name into the combo of the button that was pressed. This happens only when
    ''' the dialog set bln変更, which is cleared beforehand, so a cancelled search leaves the text
    ''' unchanged.
    ''' </summary>
    Private Sub btn得意先検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn相手先検索.Click, btn自社検索1.Click, btn自社検索2.Click
        Dim frm枠会社検索 As frm枠会社検索

        ' ユーザ変更の書込
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        gstu選択データ.bln変更 = False
        If sender Is btn相手先検索 Then
            gstu選択データ.bln枠会社_相手先 = True
        Else
            gstu選択データ.bln枠会社_相手先 = False
        End If
        frm枠会社検索 = New frm枠会社検索
        frm枠会社検索.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its result has been read.
        frm枠会社検索.Dispose()
        '
        Me.Cursor = Cursors.Default
        If gstu選択データ.bln変更 Then
            If sender Is btn相手先検索 Then
                cbo相手先名.Text = gstu選択データ.str会社名
            ElseIf sender Is btn自社検索1 Then
                cbo自社名1.Text = gstu選択データ.str会社名
            Else
                cbo自社名2.Text = gstu選択データ.str会社名
            End If
        End If
    End Sub
#End Region

End Class
