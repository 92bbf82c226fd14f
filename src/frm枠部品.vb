' Lets the user pick a part name and remark from global lists, then adds that part as a row of
' TM_図面枠部品 for the figure in gstu選択データ. On load the name combo is filled from gstr枠部品名, and the
' remark combo is rebuilt from gstr枠部品備考 whenever the selected name changes. Add appends the part
' after the figure's existing parts. Insert places it at the selected part's position and moves
' the later parts down by one. Every button then opens frm図面枠 and closes this form.
Option Explicit On

Public Class frm枠部品
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged events raised while load fills cbo品名 do not rebuild
    ''' the remarks; load clears it at the end.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True

    Private Sub 状態変更()
        cbo備考.Items.Clear()
        ' With no parts, cbo品名.SelectedIndex is -1, so the part-count check stops the remark-count
        ' array from being indexed with -1.
        If gbyt枠部品数 > 0 AndAlso gbyt枠部品備考数(cbo品名.SelectedIndex) > 0 Then
            ' For a part with 3 remarks, n runs 0 to 2.
            For n As Byte = 0 To CByte(gbyt枠部品備考数(cbo品名.SelectedIndex) - 1)
                cbo備考.Items.Add(gstr枠部品備考(cbo品名.SelectedIndex, n))
            Next
            cbo備考.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim n As Byte
        Dim objHelpProvider As New HelpProvider

        mblnイベント停止 = True

        objHelpProvider.HelpNamespace = Application.StartupPath + "\kurara.chm"
        objHelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        objHelpProvider.SetHelpKeyword(Me, "203020")    'ヘルプトピックID

        If gbyt枠部品数 > 0 Then
            For n = 0 To CByte(gbyt枠部品数 - 1)
                cbo品名.Items.Add(gstr枠部品名(n))
            Next
            cbo品名.SelectedIndex = 0
        End If
        'イベント停止中のため、状態変更()を直接呼び出す
        Call 状態変更()
        If cbo備考.Items.Count > 0 Then cbo備考.SelectedIndex = 0

        mblnイベント停止 = False

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub 図面枠に部品書込(ByVal bln追加 As Boolean)
        Dim cnnAccess As New OleDb.OleDbConnection
        Dim lng通し番号 As Long
        Dim lng番号 As Long
        Dim i As Long
        Dim dtsAccess As New DataSet
        Dim adoAccess As New OleDb.OleDbDataAdapter
        Dim rowAccess As System.Data.DataRowView
        Dim dtvAccess As New System.Data.DataView
        Dim cbdAccess As New OleDb.OleDbCommandBuilder

        '通し番号を新しいレコード用に取得
        lng通し番号 = 番号検索("TM_図面枠部品", "通し番号")

        ' The new row's serial has already been fetched from 番号検索 before any branch runs.
        cnnAccess.ConnectionString = gstr接続文字列

        ' Add takes its order number from 絞込み番号検索, limited to this figure. Insert reuses the
        ' selected part's number: if that part is number 4, rows numbered 4, 5 and 6 become 5, 6
        ' and 7, and the new row takes 4.
        If bln追加 Then
            lng番号 = 絞込み番号検索("TM_図面枠部品", "番号", "図形番号", gstu選択データ.lng図形番号)
        Else
            adoAccess = _
            New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠部品 WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " ORDER BY 番号;", cnnAccess)
            adoAccess.Fill(dtsAccess, "TM_図面枠部品")
            dtvAccess.Table = dtsAccess.Tables("TM_図面枠部品")
            If (dtvAccess.Count > 0) Then
                '選択部品の番号を取得
                For i = 0 To (dtvAccess.Count - 1)
                    ' If no row matches the selected serial, lng番号 stays 0, so the shift below
                    ' applies to every row numbered 0 or more.
                    If dtvAccess(CInt(i)).Item("通し番号") = gstu選択データ.lng図面枠部品通し番号 Then
                        lng番号 = CLng(dtvAccess(CInt(i)).Item("番号"))
                        Exit For
                    End If
                Next
                dtsAccess.Clear()
                '選択部品の番号以降を一つ増やす
                adoAccess = _
                New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠部品 WHERE 図形番号 = " & gstu選択データ.lng図形番号 & " AND 番号 >= " & lng番号 & ";", cnnAccess)
                adoAccess.Fill(dtsAccess, "TM_図面枠部品")
                dtvAccess.Table = dtsAccess.Tables("TM_図面枠部品")
                For i = 0 To (dtvAccess.Count - 1)
                    rowAccess = dtvAccess(CInt(i))
                    rowAccess.Item("番号") = rowAccess.Item("番号") + 1
                    rowAccess.EndEdit()
                    ' The command builder derives the update command from the adapter's SELECT,
                    ' and the change is written back on each pass.
                    cbdAccess.DataAdapter = adoAccess
                    adoAccess.Update(dtsAccess, "TM_図面枠部品")
                Next
            End If
        End If

        ' The table is cleared so that the refill holds only this figure's current rows.
        dtsAccess.Clear()

        adoAccess = _
        New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠部品 WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";", cnnAccess)
        adoAccess.Fill(dtsAccess, "TM_図面枠部品")
        dtvAccess.Table = dtsAccess.Tables("TM_図面枠部品")

        rowAccess = dtvAccess.AddNew
        rowAccess.Item("通し番号") = lng通し番号
        rowAccess.Item("図形番号") = gstu選択データ.lng図形番号
        rowAccess.Item("番号") = lng番号
        ' The combo text is stored, so a typed name or remark is saved even when it is not in the
        ' list.
        rowAccess.Item("品名") = cbo品名.Text
        rowAccess.Item("数量") = 1
        rowAccess.Item("備考") = cbo備考.Text
        rowAccess.EndEdit()
        cbdAccess.DataAdapter = adoAccess
        adoAccess.Update(dtsAccess, "TM_図面枠部品")

        ' The new row becomes the selected part in the shared selection data.
        gstu選択データ.lng図面枠部品通し番号 = lng通し番号
    End Sub

    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo品名.KeyPress, cbo備考.KeyPress
        Dim shtKey As Short

        shtKey = Asc(e.KeyChar)
        Select Case shtKey
            ' Enter moves focus to the other combo and marks the key handled, which stops the
            ' default handling.
            Case 13 'Enter
                Call タブ管理(sender)
                e.Handled = True
        End Select
    End Sub

    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo品名 Then
            cbo備考.Focus()
        ElseIf sender Is cbo備考 Then
            cbo品名.Focus()
        End If
    End Sub

    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo品名.SelectedIndexChanged
        If Not mblnイベント停止 Then
            Call 状態変更()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons; 戻る writes nothing but still reopens frm図面枠.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn追加.Click, btn戻る.Click, btn挿入.Click
        Me.Cursor = Cursors.WaitCursor

        If sender Is btn追加 Then
            Call 図面枠に部品書込(True)
        ElseIf sender Is btn挿入 Then
            Call 図面枠に部品書込(False)
        End If

        Dim objFrm枠 As New frm図面枠
        objFrm枠.Show()
        Me.Close()
    End Sub
End Class
