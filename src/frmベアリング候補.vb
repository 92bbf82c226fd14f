' Shows the candidate bearings held in the global array gstu適合ベアリング as a read-only grid, and adds
' a required distance to each one from the snap ring width in gstuベアリング渡し. The Input button or a
' double-click copies the current row back into gstuベアリング渡し and sets bln距離更新. The form then opens
' frm付属スナップ溝入力 and closes itself. The Back button also switches to that form, but it copies
' nothing.
Imports C1.Win.C1TrueDBGrid

Public Class frmベアリング候補


    '----------------------------------------------------------------------------
    'メソッド名：frmLoad
    '機能     　：初期処理を行う
    '返り値    　：
    '機能説明  　：
    '備考      　：
    '----------------------------------------------------------------------------
    Private Sub frmLoad( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
    Handles MyBase.Load

        Dim datCol As C1.Win.C1TrueDBGrid.C1DataColumn
        Dim hpReference As New System.Windows.Forms.HelpProvider
        datCol = New C1.Win.C1TrueDBGrid.C1DataColumn

        'ヘルプ参照の設定
        hpReference.HelpNamespace = Application.StartupPath & "\kurara.chm"
        'ヘルプ種類
        hpReference.SetHelpNavigator(Me, Windows.Forms.HelpNavigator.TopicId)
        '見出し
        '文字列部分にヘルプの見出し名を入れます
        hpReference.SetHelpKeyword(Me, "200040")

        ' The label shows the same snap ring width that is added to every required distance below.
        lblスナップリング幅_h.Text = gstuベアリング渡し.sngスナップリング幅

        With tdbgベアリング候補.Columns
            ' The Splits(0) settings below reach DisplayColumns by the mcon index constants, so
            ' these columns must be added in this order.
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("呼び", GetType(String)))        'mconCol_呼び = 0
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("外径", GetType(Single)))        'mconCol_外径 = 1
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("内径", GetType(Single)))        'mconCol_内径 = 2
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ", GetType(Single)))        'mconCol_長さ = 3
            .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("必要距離", GetType(Single)))        'mconCol_必要距離 = 4
        End With

        With tdbgベアリング候補
            ' No data source is given, so the rows come from AddRows and the cell assignments
            ' below.
            .SetDataBinding()                   '結合の設定

            .AlternatingRows = True
            .EvenRowStyle.BackColor = Color.Honeydew    '偶数行の背景色
            .AllowSort = False                  'ソート不可
            .AllowRowSizing = RowSizingEnum.None    '行の高さ変更不可
            .AllowColSelect = False             '列選択不可
            .WrapCellPointer = True             'セル移動時のラップ
            .MultiSelect = MultiSelectEnum.None        '複数選択不可
            .HScrollBar.Style = ScrollBarStyleEnum.None    '横スクロールバー(なし)
            .VScrollBar.Style = ScrollBarStyleEnum.Always      '縦スクロールバー(常に表示)

            .Height = 243
            .Width = 296
        End With

        With tdbgベアリング候補.Splits(0)
            'リスト情報
            .DisplayColumns(mconCol_呼び).Visible = True
            .DisplayColumns(mconCol_外径).Visible = True
            .DisplayColumns(mconCol_内径).Visible = True
            .DisplayColumns(mconCol_長さ).Visible = True
            .DisplayColumns(mconCol_必要距離).Visible = True

            .DisplayColumns(mconCol_呼び).AllowSizing = False
            .DisplayColumns(mconCol_外径).AllowSizing = False
            .DisplayColumns(mconCol_内径).AllowSizing = False
            .DisplayColumns(mconCol_長さ).AllowSizing = False
            .DisplayColumns(mconCol_必要距離).AllowSizing = False

            ' Every column is locked and greyed, so the grid serves only to pick a row.
            .DisplayColumns(mconCol_呼び).Locked = True
            .DisplayColumns(mconCol_呼び).Style.BackColor = SystemColors.Control

            .DisplayColumns(mconCol_外径).Locked = True
            .DisplayColumns(mconCol_外径).Style.BackColor = SystemColors.Control

            .DisplayColumns(mconCol_内径).Locked = True
            .DisplayColumns(mconCol_内径).Style.BackColor = SystemColors.Control

            .DisplayColumns(mconCol_長さ).Locked = True
            .DisplayColumns(mconCol_長さ).Style.BackColor = SystemColors.Control

            .DisplayColumns(mconCol_必要距離).Locked = True
            .DisplayColumns(mconCol_必要距離).Style.BackColor = SystemColors.Control

            .DisplayColumns(mconCol_呼び).Width = 60
            .DisplayColumns(mconCol_外径).Width = 45
            .DisplayColumns(mconCol_内径).Width = 45
            .DisplayColumns(mconCol_長さ).Width = 45
            .DisplayColumns(mconCol_必要距離).Width = 60

        End With

        '追加する行の数
        Dim i As Integer

        ' gint適合ベアリング数 must not exceed the length of gstu適合ベアリング. If it is zero, no rows are added
        ' and the loop is skipped.
        i = tdbgベアリング候補.AddRows(gint適合ベアリング数)

        For i = 0 To gint適合ベアリング数 - 1

            tdbgベアリング候補(i, "呼び") = gstu適合ベアリング(i).str呼び
            ' The format "0.####" keeps at most four decimals and drops trailing zeros, so 35
            ' shows as "35" and 12.34567 shows as "12.3457".
            tdbgベアリング候補(i, "外径") = gstu適合ベアリング(i).sng外径.ToString("0.####")
            tdbgベアリング候補(i, "内径") = gstu適合ベアリング(i).sng内径.ToString("0.####")
            tdbgベアリング候補(i, "長さ") = gstu適合ベアリング(i).sng長さ.ToString("0.####")
            ' The required distance is the length plus the snap ring width. For example, 12.5 +
            ' 1.2 shows as "13.7".
            tdbgベアリング候補(i, "必要距離") = (gstu適合ベアリング(i).sng長さ + gstuベアリング渡し.sngスナップリング幅).ToString("0.####")

        Next i


        ' The cursor goes back to the default once the grid is filled.
        Cursor = Cursors.Default

    End Sub

    '----------------------------------------------------------------------------
    'メソッド名：ボタン_Click
    '機能     　：ボタンがクリックされる
    '返り値    　：
    '機能説明  　：
    '備考      　：
    '----------------------------------------------------------------------------
    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click, btn入力.Click

        ' The Back button, or Input on an empty grid, skips the copy and leaves bln距離更新 as it was.
        ' Either way the next form is still opened.
        If sender Is btn入力 AndAlso tdbgベアリング候補.RowCount > 0 Then

            gstuベアリング渡し.bln距離更新 = True
            ' Value reads the row under the cell pointer. The formatted strings are converted back
            ' to Single when they are assigned to the numeric fields.
            gstuベアリング渡し.str呼び = tdbgベアリング候補.Columns("呼び").Value
            gstuベアリング渡し.sng外径 = tdbgベアリング候補.Columns("外径").Value
            gstuベアリング渡し.sng内径 = tdbgベアリング候補.Columns("内径").Value
            gstuベアリング渡し.sng長さ = tdbgベアリング候補.Columns("長さ").Value

        End If

        ' A new instance is shown modeless before this form closes.
        Dim frm As New frm付属スナップ溝入力

        frm.Show()

        Me.Close()
    End Sub
    '----------------------------------------------------------------------------
    'メソッド名：tdbgベアリング候補_DoubleClick
    '機能     　：ユーザーがグリッドをダブルクリックする
    '返り値    　：
    '機能説明  　：
    '備考      　：ダブルクリック処理
    '----------------------------------------------------------------------------
    Private Sub tdbgベアリング候補_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbgベアリング候補.DoubleClick

        ' Unlike the buttons, a double-click on an empty grid does nothing and the form stays
        ' open.
        If tdbgベアリング候補.RowCount > 0 Then
            gstuベアリング渡し.bln距離更新 = True
            gstuベアリング渡し.str呼び = tdbgベアリング候補.Columns("呼び").Value
            gstuベアリング渡し.sng外径 = tdbgベアリング候補.Columns("外径").Value
            gstuベアリング渡し.sng内径 = tdbgベアリング候補.Columns("内径").Value
            gstuベアリング渡し.sng長さ = tdbgベアリング候補.Columns("長さ").Value

            Dim frm As New frm付属スナップ溝入力

            frm.Show()

            Me.Close()


        End If


    End Sub

End Class
