' Lets the user pick a figure type and creates a new figure record before opening frm図面作成. Every
' button except btn戻る reserves the next figure number and inserts a header row into TM_図形. It also
' inserts a copy of the type's template row (図形番号 = 0) into the matching TM_ table, and into
' TM_ロール寸法 as well for rolls. The new number and type are stored in gstu選択データ before the drawing
' form opens. btn戻る skips all inserts but still opens frm図面作成.
Imports System.Data.OleDb

Public Class frm新規図形選択

    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click, btnフランジ.Click, btnロール.Click, btn注記.Click, btn精度表.Click, btn軸.Click, btn図面枠.Click

        ' The wait cursor stays on this form until it closes; frmLoad sets the default cursor when
        ' the form loads.
        Me.Cursor = Cursors.WaitCursor
        If sender Is btn戻る Then

        Else
            Dim ADP As OleDbDataAdapter '//宣言1
            Dim CMB As New OleDbCommandBuilder '//宣言2

            Dim ACN As New OleDbConnection '//宣言3

            Dim ADT As New DataSet '//宣言4
            Dim DTV As New DataView
            Dim ROW As DataRowView
            Dim bytNo As Byte
            Dim strTable As String, strTable1 As String
            Dim lng図形番号 As Long
            Dim Cnt1 As Integer
            '図面種別の特定
            If sender Is btn軸 Then                 '軸
                bytNo = gcon図形_軸
                strTable = "TM_軸"
                strTable1 = "軸"
            ElseIf sender Is btnフランジ Then       'フランジ
                bytNo = gcon図形_フランジ
                strTable = "TM_フランジ"
                strTable1 = "フランジ"
            ElseIf sender Is btnロール Then         'ロール
                bytNo = gcon図形_ロール
                strTable = "TM_ロール"
                strTable1 = "ロール"
            ElseIf sender Is btn注記 Then           '注記
                bytNo = gcon図形_注記
                strTable = "TM_注記"
                strTable1 = "注記"
            ElseIf sender Is btn精度表 Then         '精度表
                bytNo = gcon図形_精度表
                strTable = "TM_精度表"
                strTable1 = "精度表"
            Else
                '図面枠
                bytNo = gcon図形_図面枠
                strTable = "TM_図面枠"
                strTable1 = "図面枠"
            End If
            ' When 番号検索 returns a number above 999, the click exits after the message, before
            ' anything is inserted.
            lng図形番号 = 番号検索("TM_図形", "図形番号")
            If lng図形番号 > 999 Then
                Result = MsgBox("図形が" & CStr(999L) & "件を超えています" & vbNewLine & "不用な図形を削除して下さい", vbExclamation + vbOKOnly, "新規図形")
                Exit Sub
            End If
            Me.Enabled = False
            Try
                ACN.ConnectionString = gstr接続文字列 '//Connectionを設定
                ' The filter 図形番号 = 0 loads the table's columns plus the template row, not the
                ' whole table, so AddNew gets the right schema.
                ADP = New OleDbDataAdapter("SELECT * FROM TM_図形 WHERE 図形番号 = 0;", ACN)
                ADP.Fill(ADT, "TM_図形")
                DTV.Table = ADT.Tables("TM_図形")
                ROW = DTV.AddNew()
                ROW.Item("図形番号") = lng図形番号
                ROW.Item("種類") = bytNo
                ROW.EndEdit()
                ' The builder must be bound to the current adapter before Update, so it derives
                ' the INSERT from that adapter's SELECT. This is why it is rebound for each table.
                CMB.DataAdapter = ADP
                ADP.Update(ADT, "TM_図形")
                'TMテーブルの新規作成
                ADP = New OleDbDataAdapter("SELECT * FROM " & strTable & " WHERE 図形番号 = 0", ACN)
                ADP.Fill(ADT, strTable)
                DTV.Table = ADT.Tables(strTable)
                ROW = DTV.AddNew()
                ' Copies every column from the first row in the view, the 図形番号 0 template, so the
                ' new record starts with the template's values.
                For Cnt1 = 0 To DTV.Table.Columns.Count - 1
                    ROW.Item(Cnt1) = DTV.Item(0)(Cnt1)
                Next
                ' Replaces the copied template key 0 with the reserved number.
                ROW.Item("図形番号") = lng図形番号
                ROW.EndEdit()
                CMB.DataAdapter = ADP
                ADP.Update(ADT, strTable)
                If sender Is btnロール Then
                    strTable = "TM_ロール寸法"
                    'TMテーブルの新規作成
                    ADP = New OleDbDataAdapter("SELECT * FROM " & strTable & " WHERE 図形番号 = 0", ACN)
                    ADP.Fill(ADT, strTable)
                    DTV.Table = ADT.Tables(strTable)
                    ROW = DTV.AddNew()
                    For Cnt1 = 0 To DTV.Table.Columns.Count - 1
                        ROW.Item(Cnt1) = DTV.Item(0)(Cnt1)
                    Next
                    ROW.Item("図形番号") = lng図形番号
                    ROW.EndEdit()
                    CMB.DataAdapter = ADP
                    ADP.Update(ADT, strTable)
                End If
            Catch excExcept As Exception
                ' Any database error is shown, then End terminates the whole application.
                Result = MsgBox(excExcept.Message, vbCritical + vbOKOnly, "異常終了")
                End
            End Try
            ' Set only after every insert has succeeded. The btn戻る path leaves these values
            ' unchanged.
            gstu選択データ.lng図形番号 = lng図形番号
            gstu選択データ.byt図形種類 = bytNo
        End If
        Dim frm As frm図面作成        '//宣言5
        frm = New frm図面作成
        frm.Show()                 '//開く
        Me.Enabled = True       ' Mono closes no disabled form.
        Me.Close()

    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.Default
    End Sub

End Class
