' Handles commands on the tdbg軸径 grid: editing a row's finish-symbol columns through a modal
' dialog, running draw and calculate actions after a shared validation step, duplicating a row,
' and swapping a row's 番号 with a neighbour. After a swap, it renumbers the matching 軸径番号 rows in
' five related tables. The draw, calculate and copy handlers and the finish-symbol routine disable
' the form while they work. The finish-symbol dialog exchanges data only through the global
' gstu仕上渡し, which is filled before ShowDialog and read back afterwards.
Option Explicit On

Imports C1.Win.C1TrueDBGrid
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Runtime.InteropServices
Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

#Region " 仕上記号 "

    ''' <summary>
    ''' Copies the current row's finish-symbol columns into gstu仕上渡し, shows one of three dialogs,
    ''' then writes whatever the structure holds after the dialog returns back into the same columns
    ''' and commits the row.
    ''' </summary>
    Private Sub 仕上記号入力()

        ' A row still in add-new mode has no stored record yet, so its finish symbol cannot be
        ' edited; other add-new modes are allowed through here, unlike the copy and move handlers.
        If tdbg軸径.AddNewMode = AddNewModeEnum.AddNewCurrent Then
            Result = MsgBox("未入力軸径の仕上記号を入力することはできません", MsgBoxStyle.Information, "仕上記号")
            Exit Sub
        End If

        ' The form stays disabled for the whole round trip, so the grid row cannot change while
        ' its values are out in gstu仕上渡し.
        Enabled = False

        データ書込()

        ' Every value is read from the current grid row after データ書込 has run, and each one is
        ' written back to the same column after the dialog.
        gstu仕上渡し.bln使用 = tdbg軸径.Columns(mconCol_径_仕上げ使用).Value
        gstu仕上渡し.byt記号数 = tdbg軸径.Columns(mconCol_径_記号数).Value
        gstu仕上渡し.byt表記 = tdbg軸径.Columns(mconCol_径_表記).Value
        gstu仕上渡し.sng粗さ = tdbg軸径.Columns(mconCol_径_粗さ).Value
        gstu仕上渡し.byt筋目方向 = tdbg軸径.Columns(mconCol_径_筋目方向).Value
        gstu仕上渡し.bln削り代出力 = tdbg軸径.Columns(mconCol_径_削り代出力).Value
        gstu仕上渡し.byt上パラメータ = tdbg軸径.Columns(mconCol_径_上パラメータ).Value
        gstu仕上渡し.sng上数値 = tdbg軸径.Columns(mconCol_径_上数値).Value
        gstu仕上渡し.str上記述 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_径_上記述).Value), "", tdbg軸径.Columns(mconCol_径_上記述).Value)
        gstu仕上渡し.byt下パラメータ = tdbg軸径.Columns(mconCol_径_下パラメータ).Value
        gstu仕上渡し.sng下数値 = tdbg軸径.Columns(mconCol_径_下数値).Value
        gstu仕上渡し.str下記述 = IIf(IsDBNull(tdbg軸径.Columns(mconCol_径_下記述).Value), "", tdbg軸径.Columns(mconCol_径_下記述).Value)

        ' Any option value other than the two JIS constants, including an unset one, selects the
        ' JIS01 dialog. Each dialog is disposed after ShowDialog because a form shown modally is
        ' not disposed when it closes.
        Select Case gstuオプション.byt図面内仕上記号
            Case gcon図面内仕上記号_JIS70
                Dim frm新 As New frm仕上記号JIS70ミニ
                frm新.ShowDialog()
                frm新.Dispose()
            Case gcon図面内仕上記号_JIS94
                Dim frm新 As New frm仕上記号JIS94ミニ
                frm新.ShowDialog()
                frm新.Dispose()
            Case Else
                Dim frm新 As New frm仕上記号JIS01ミニ
                frm新.ShowDialog()
                frm新.Dispose()
        End Select

        tdbg軸径.Columns(mconCol_径_仕上げ使用).Value = gstu仕上渡し.bln使用
        tdbg軸径.Columns(mconCol_径_記号数).Value = gstu仕上渡し.byt記号数
        tdbg軸径.Columns(mconCol_径_表記).Value = gstu仕上渡し.byt表記
        tdbg軸径.Columns(mconCol_径_粗さ).Value = gstu仕上渡し.sng粗さ
        tdbg軸径.Columns(mconCol_径_筋目方向).Value = gstu仕上渡し.byt筋目方向
        tdbg軸径.Columns(mconCol_径_削り代出力).Value = gstu仕上渡し.bln削り代出力
        tdbg軸径.Columns(mconCol_径_上パラメータ).Value = gstu仕上渡し.byt上パラメータ
        tdbg軸径.Columns(mconCol_径_上数値).Value = gstu仕上渡し.sng上数値
        tdbg軸径.Columns(mconCol_径_上記述).Value = IIf(gstu仕上渡し.str上記述 = "", DBNull.Value, gstu仕上渡し.str上記述)
        tdbg軸径.Columns(mconCol_径_下パラメータ).Value = gstu仕上渡し.byt下パラメータ
        tdbg軸径.Columns(mconCol_径_下数値).Value = gstu仕上渡し.sng下数値
        tdbg軸径.Columns(mconCol_径_下記述).Value = IIf(gstu仕上渡し.str下記述 = "", DBNull.Value, gstu仕上渡し.str下記述)

        ' Both calls are made so that the edited column values reach the bound data before the
        ' form is re-enabled.
        tdbg軸径.Update()
        tdbg軸径.UpdateData()

        Enabled = True

    End Sub

#End Region
#Region " btn作図_Click "

    ''' <summary>
    ''' Runs the drawing sequence: validate the shape, optionally check layers, obtain an
    ''' instruction number, then call 軸出力 at reference point gsng基準点1X/Y. A frm処理中 progress form
    ''' stays open throughout, and each exit closes it only when gblnキャンセル is still False.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click

        Dim strエラー場所 As String
        Dim strエラー付加 As String
        Dim bln付属出力 As Boolean

        Dim bln付属寸法出力 As Boolean
        Dim bln一体成型 As Boolean
        Dim blnバルーン使用 As Boolean
        Dim blnシャフト As Boolean
        Dim bln左軸 As Boolean
        Dim i As Integer
        Dim frm新 As frm処理中
        Dim blnレイヤーチェック As Boolean
        Dim blnレイヤーLimits As Boolean
        Dim blnレイヤークリア As Boolean
        Dim blnレイヤーフリーズ As Boolean
        Dim blnレイヤーオフ As Boolean
        Dim lng命令書No As Long
        Dim blnチェック As Boolean
        Dim stu軸チェック As 軸チェック用


        ' gblnキャンセル is reset first, so a cancel left over from an earlier run does not stop this
        ' one.
        Enabled = False
        gblnキャンセル = False
        frm新 = New frm処理中
        frm新.Show()
        ' DoEvents lets the progress form paint before the long synchronous work begins.
        Application.DoEvents()

        データ書込()
        基準点書込()

        ' The same stu軸チェック is passed to both 軸チェック and 軸出力, so the options set here apply to the
        ' check and the output alike. All extras are off, and only 左軸 follows the rdo出力向き_2
        ' choice.
        stu軸チェック.Initialize()

        stu軸チェック.strエラー場所 = "軸"
        stu軸チェック.strエラー付加 = ""
        stu軸チェック.bln付属出力 = False
        stu軸チェック.bln付属寸法出力 = False
        stu軸チェック.bln一体成型 = False
        stu軸チェック.blnバルーン使用 = False
        stu軸チェック.blnシャフト = False
        stu軸チェック.bln左軸 = rdo出力向き_2.Checked

        blnチェック = 軸チェック(gstu選択データ.lng図形番号, stu軸チェック)
        ' Or evaluates both sides, so either a failed check or a cancellation ends the run here.
        If blnチェック = False Or gblnキャンセル = True Then
            If gblnキャンセル = False Then frm新.Close()
            Enabled = True
            Exit Sub
        End If

        ' The layer check runs only when the option is on, with fixed flags: clearing is off and
        ' the limits, freeze and off checks are on.
        If gstuオプション.blnレイヤーチェック = True Then

            blnレイヤーチェック = True
            blnレイヤーLimits = True
            blnレイヤークリア = False
            blnレイヤーフリーズ = True
            blnレイヤーオフ = True

            blnチェック = レイヤーチェック(blnレイヤーチェック, blnレイヤーLimits, blnレイヤークリア, blnレイヤーフリーズ, blnレイヤーオフ)
            If blnチェック = False Then
                If gblnキャンセル = False Then frm新.Close()
                Enabled = True
                Exit Sub
            End If
        End If

        ' A return of 0 means no instruction number was obtained; that result, like a
        ' cancellation, stops the run before any output.
        lng命令書No = 命令準備()

        If lng命令書No = 0 Or gblnキャンセル = True Then
            If gblnキャンセル = False Then frm新.Close()
            Enabled = True
            Exit Sub
        End If

        ' The current style's output flag is cleared before each output run.
        gstu現在スタイルデータ.bln出力済み = False

        ' The handler finishes the same way whatever 軸出力 returns.
        blnチェック = 軸出力(lng命令書No, gsng基準点1X, gsng基準点1Y, gstu選択データ.lng図形番号, stu軸チェック)

        If gblnキャンセル = False Then frm新.Close()
        Enabled = True

    End Sub

#End Region
#Region " btn計算_Click "

    ''' <summary>
    ''' Repeats the draw handler's preparation and check, then calls 軸計算 and hands weight, inertia
    ''' and torque to frm計算 through globals. On success this form closes rather than being
    ''' re-enabled.
    ''' </summary>
    Private Sub btn計算_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn計算.Click

        Dim dbl慣性モーメント As Double
        Dim dblトルク As Double
        Dim dbl重量 As Double
        Dim frm新 As frm計算
        Dim frm新1 As frm処理中
        Dim blnチェック As Boolean

        Dim stu軸チェック As 軸チェック用

        Enabled = False
        gblnキャンセル = False
        frm新1 = New frm処理中
        frm新1.Show()
        Application.DoEvents()

        データ書込()
        基準点書込()

        ' Unlike the draw path, bln付属寸法出力 and blnバルーン使用 are not assigned here, so they keep
        ' whatever Initialize gives them.
        stu軸チェック.Initialize()
        stu軸チェック.strエラー場所 = "軸"
        stu軸チェック.strエラー付加 = ""
        stu軸チェック.bln付属出力 = False
        stu軸チェック.bln一体成型 = False
        stu軸チェック.blnシャフト = False
        stu軸チェック.bln左軸 = rdo出力向き_2.Checked

        blnチェック = 軸チェック(gstu選択データ.lng図形番号, stu軸チェック)
        If blnチェック = False Or gblnキャンセル = True Then
            If gblnキャンセル = False Then frm新1.Close()
            Enabled = True
            Exit Sub
        End If


        blnチェック = 軸計算(gstu選択データ.lng図形番号, stu軸チェック, 0, dbl重量, dbl慣性モーメント, dblトルク)

        ' The progress form is closed before the result is tested, so it is gone on both the
        ' failure path and the success path.
        If gblnキャンセル = False Then frm新1.Close()

        If blnチェック = False Or gblnキャンセル = True Then
            Enabled = True
            Exit Sub
        End If

        ' frm計算 takes its figures from these globals, so they must be set before it is shown.
        gdbl重量 = dbl重量
        gdbl慣性モーメント = dbl慣性モーメント
        gdblトルク = dblトルク

        frm新 = New frm計算
        frm新.Show()

        ' frm計算 is shown without a dialog, and this form then closes, leaving frm計算 as the open
        ' window.
        Close()

    End Sub

#End Region
#Region " btnコピー_Click "

    ''' <summary>
    ''' Duplicates the current row under a new 通し番号 and a new 番号 for the same 図形番号, then selects the
    ''' copy.
    ''' </summary>
    Private Sub btnコピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnコピー.Click

        Dim i As Integer
        Dim lng追加行 As Long
        Dim lng追加番号 As Long
        Dim lng軸径通し番号 As Long
        Dim cmd As New OleDb.OleDbCommandBuilder
        Dim dt As New DataView
        Dim drv As DataRowView

        ' Any mode other than NoAddNew is refused, which is stricter than the finish-symbol check.
        If tdbg軸径.AddNewMode <> AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力軸径はコピーできません", MsgBoxStyle.Information, "コピー")
            Exit Sub
        End If

        ' Columns(2) holds the row's 番号; the move handlers swap it with Item(..., "番号").
        If MsgBox(tdbg軸径.Columns(2).Value & "番軸径をコピーしますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "コピー") = MsgBoxResult.No Then Exit Sub

        ' The command builder derives insert, update and delete commands from mada軸径's select, so
        ' pending grid edits are saved before the source row is read from msetクララ.
        cmd.DataAdapter = mada軸径
        mada軸径.Update(msetクララ, "TM_軸径")

        ' Column 0 holds the 通し番号 that identifies the source row.
        lng軸径通し番号 = tdbg軸径.Columns(0).Value

        ' The new 通し番号 is taken from 番号検索 over the whole table, and the new 番号 comes from 絞込み番号検索
        ' limited to this 図形番号.
        lng追加行 = 番号検索("TM_軸径", "通し番号")
        lng追加番号 = 絞込み番号検索("TM_軸径", "番号", "図形番号", gstu選択データ.lng図形番号)

        ' A new 通し番号 above 9999 refuses the copy before the form is disabled.
        If lng追加行 > 9999 Then
            Result = MsgBox("軸径が" & 9999 & "件を超えています" & vbCrLf & "不用な軸径を削除して下さい", MsgBoxStyle.Information, "コピー")
            Exit Sub
        End If

        Enabled = False

        dt.Table = msetクララ.Tables("TM_軸径")
        ' Filtering on the source 通し番号 puts the source row at dt(0), and every column is copied
        ' from it.
        dt.RowFilter = "通し番号 = " & lng軸径通し番号

        drv = mvie軸径.AddNew
        For i = 0 To dt.Table.Columns.Count - 1
            drv(i) = dt(0)(i)
        Next
        ' The key columns are overwritten after the copy, so the new row does not repeat the
        ' source's 通し番号 or 番号.
        drv("通し番号") = lng追加行
        drv("番号") = lng追加番号

        ' EndEdit commits the new row into mvie軸径; no adapter Update follows in this method.
        drv.EndEdit()

        ' Finds the grid row whose column 0 equals the new 通し番号. If no row matches, the loop
        ' leaves i at RowCount.
        For i = 0 To tdbg軸径.RowCount - 1
            If tdbg軸径(i, 0) = lng追加行 Then
                Exit For
            End If
        Next

        tdbg軸径.Row = i

        状態変更()

        軸径計算()

        Enabled = True

    End Sub

#End Region
#Region " btn上移動_Click "

    ''' <summary>
    ''' Swaps the current row's 番号 with the row above and renumbers 軸径番号 in five tables to match.
    ''' For example, moving 番号 3 up gives the grid rows 番号 2 and 3 swapped, child rows with 軸径番号 3
    ''' become 2, and those with 2 become 3.
    ''' </summary>
    Private Sub btn上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn上移動.Click

        Dim i As Integer
        Dim lng移動行1 As Integer
        Dim cmd As OleDb.OleDbCommandBuilder
        Dim dst全 As New DataSet
        Dim dat移動 As OleDb.OleDbDataAdapter
        Dim dtv全 As New DataView

        cmd = New OleDb.OleDbCommandBuilder

        If tdbg軸径.AddNewMode <> AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力軸径は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        ' Row 0 has no row above it.
        If tdbg軸径.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        ' lng移動行1 keeps the moved row's original 番号 for the grid swap and the table queries.
        lng移動行1 = tdbg軸径.Columns(2).Value

        tdbg軸径.Columns(2).Value = tdbg軸径.Item(tdbg軸径.Row - 1, "番号")
        tdbg軸径.Item(tdbg軸径.Row - 1, "番号") = lng移動行1

        ' The code assumes 番号 equals row index + 1. Moving 番号 3 (row 2) up selects row 1, which is
        ' where the moved row now sits.
        tdbg軸径.Row = lng移動行1 - 2

        tdbg軸径.UpdateData()

        '軸穴

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴 " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 - 1 & _
                    ");", Connection)

        ' Only this 図形番号's rows with either of the two numbers are loaded. Each row is tested
        ' once, so each value moves exactly one step, and one Update saves both sides together.
        dat移動.Fill(dst全, "TM_軸穴")
        dtv全.Table = dst全.Tables("TM_軸穴")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                End If
            Next

            cmd.DataAdapter = dat移動
            ' The builder generates the UPDATE from the SELECT, which needs a key column in the
            ' table.
            dat移動.Update(dst全, "TM_軸穴")

        End If

        ' Reset empties the DataSet so that the next table fills fresh under its own name, and
        ' dtv全 is then pointed at it.
        dst全.Reset()

        '軸スナップ

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 - 1 & _
                    ");", Connection)

        ' Same swap for 軸スナップ rows.
        dat移動.Fill(dst全, "TM_軸スナップ")
        dtv全.Table = dst全.Tables("TM_軸スナップ")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸スナップ")

        End If

        dst全.Reset()

        '軸ナット下ねじ

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 - 1 & _
                    ");", Connection)

        ' Same swap for 軸ナット下ネジ rows.
        dat移動.Fill(dst全, "TM_軸ナット下ネジ")
        dtv全.Table = dst全.Tables("TM_軸ナット下ネジ")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                End If

            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸ナット下ネジ")

        End If

        dst全.Reset()

        '軸キー

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸キー " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 - 1 & _
                    ");", Connection)

        ' Same swap for 軸キー rows.
        dat移動.Fill(dst全, "TM_軸キー")
        dtv全.Table = dst全.Tables("TM_軸キー")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸キー")

        End If

        dst全.Reset()

        '軸Dカット

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 - 1 & _
                    ");", Connection)

        ' Same swap for 軸Dカット rows, the last of the five tables.
        dat移動.Fill(dst全, "TM_軸Dカット")
        dtv全.Table = dst全.Tables("TM_軸Dカット")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸Dカット")

        End If

        dst全.Reset()

    End Sub

#End Region
#Region " btn下移動_Click "

    ''' <summary>
    ''' Mirror of btn上移動_Click: swaps 番号 with the row below, and in the five tables moves lng移動行1 up
    ''' by one and lng移動行1 + 1 down by one.
    ''' </summary>
    Private Sub btn下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn下移動.Click

        Dim i As Integer
        Dim lng移動行1 As Integer
        Dim cmd As OleDb.OleDbCommandBuilder
        Dim dst全 As New DataSet
        Dim dat移動 As OleDb.OleDbDataAdapter
        Dim dtv全 As New DataView

        cmd = New OleDb.OleDbCommandBuilder

        If tdbg軸径.AddNewMode <> AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力軸径は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        ' The last row of mvie軸径 has nothing below it to swap with.
        If tdbg軸径.Row = mvie軸径.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        lng移動行1 = tdbg軸径.Columns(2).Value

        tdbg軸径.Columns(2).Value = tdbg軸径.Item(tdbg軸径.Row + 1, "番号")
        tdbg軸径.Item(tdbg軸径.Row + 1, "番号") = lng移動行1

        ' With 番号 equal to row index + 1, the old 番号 is the new index. For example, 番号 3 at row 2
        ' becomes 番号 4 and is selected at row 3.
        tdbg軸径.Row = lng移動行1

        tdbg軸径.UpdateData()

        '軸穴

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸穴 " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 + 1 & _
                    ");", Connection)

        dat移動.Fill(dst全, "TM_軸穴")
        dtv全.Table = dst全.Tables("TM_軸穴")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                ' The directions are reversed from the upward move: the moved row's children go up
                ' by one and its neighbour's children go down by one.
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸穴")

        End If

        dst全.Reset()

        '軸スナップ

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸スナップ " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 + 1 & _
                    ");", Connection)

        dat移動.Fill(dst全, "TM_軸スナップ")
        dtv全.Table = dst全.Tables("TM_軸スナップ")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸スナップ")

        End If

        dst全.Reset()

        '軸ナット下ねじ

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸ナット下ネジ " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 + 1 & _
                    ");", Connection)

        dat移動.Fill(dst全, "TM_軸ナット下ネジ")
        dtv全.Table = dst全.Tables("TM_軸ナット下ネジ")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸ナット下ネジ")

        End If

        dst全.Reset()

        '軸キー

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸キー " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 + 1 & _
                    ");", Connection)

        dat移動.Fill(dst全, "TM_軸キー")
        dtv全.Table = dst全.Tables("TM_軸キー")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸キー")

        End If

        dst全.Reset()

        '軸Dカット

        dat移動 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸Dカット " & _
                    "WHERE 図形番号 = " & gstu選択データ.lng図形番号 & _
                    " AND (軸径番号 = " & lng移動行1 & _
                    " OR 軸径番号 = " & lng移動行1 + 1 & _
                    ");", Connection)

        dat移動.Fill(dst全, "TM_軸Dカット")
        dtv全.Table = dst全.Tables("TM_軸Dカット")

        If dtv全.Count > 0 Then

            For i = 0 To dtv全.Count - 1
                If dtv全(i)("軸径番号") = lng移動行1 Then
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") + 1
                Else
                    dtv全(i)("軸径番号") = dtv全(i)("軸径番号") - 1
                End If
            Next

            cmd.DataAdapter = dat移動
            dat移動.Update(dst全, "TM_軸Dカット")

        End If

        ' Clears the DataSet after the last table is saved.
        dst全.Reset()

    End Sub

#End Region

End Class
