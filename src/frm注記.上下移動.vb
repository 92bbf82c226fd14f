' Moves the selected row of the notes grid up or down by swapping its "番号" value (column 2) with
' the neighbouring row's, then moves the cursor to follow it and commits the edit with UpdateData.
' Both handlers refuse to move a row that is still being added, or a row already at the top or
' bottom.
Partial Public Class frm注記
    Inherits System.Windows.Forms.Form

    Private Sub btn上移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn上移動.Click
        Dim temp As Integer

        If tdbg注記その他.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "上移動")
            Exit Sub
        End If

        If tdbg注記その他.Row = 0 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "上移動")
            Exit Sub
        End If

        temp = tdbg注記その他.Columns(2).Value

        tdbg注記その他.Columns(2).Value = tdbg注記その他(tdbg注記その他.Row - 1, "番号")

        tdbg注記その他(tdbg注記その他.Row - 1, "番号") = temp

        ' This assumes 番号 equals the row index plus one: with row 3 holding 4, it lands on row 2.
        tdbg注記その他.Row = temp - 2

        tdbg注記その他.UpdateData()
    End Sub
    Private Sub btn下移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn下移動.Click
        Dim temp As Integer

        If tdbg注記その他.AddNewMode <> C1.Win.C1TrueDBGrid.AddNewModeEnum.NoAddNew Then
            Result = MsgBox("未入力行は移動できません", MsgBoxStyle.Information, "下移動")
            Exit Sub
        End If

        ' The last valid row index is the view's Count minus one.
        If tdbg注記その他.Row = mvie注記その他.Count - 1 Then
            Result = MsgBox("これ以上は移動できません", MsgBoxStyle.Exclamation, "下移動")
            Exit Sub
        End If

        temp = tdbg注記その他.Columns(2).Value

        tdbg注記その他.Columns(2).Value = tdbg注記その他(tdbg注記その他.Row + 1, "番号")

        tdbg注記その他(tdbg注記その他.Row + 1, "番号") = temp

        ' With the same numbering, row 3 holding 4 moves the cursor to row 4.
        tdbg注記その他.Row = temp

        tdbg注記その他.UpdateData()
    End Sub
End Class
