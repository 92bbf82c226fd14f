' Reads the flange master row for a figure number and uses its drawing kind to decide which of the
' front, side and back views to draw, or only the side view when accessory output is requested. It
' then calls the per-view output functions in the order front, side, back, passing the same
' window, base point and check structure to each. Between views it lets pending input run and
' stops if the global cancel flag is set.
Option Strict Off
Option Explicit On
Partial Module bas出力
	Public Function フランジ出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuフランジチェック As フランジチェック用) As Boolean

        Dim adoDataAdapter As System.Data.OleDb.OleDbDataAdapter

        Dim bln正面チェック As Boolean, bln側面チェック As Boolean, bln裏面チェック As Boolean

        Dim clsDB As New System.Data.OleDb.OleDbConnection

        Dim byt作図種類 As Byte
        Dim bln戻り値 As Boolean

        Dim dYS As New DataSet
        Dim dYV As New DataView
        Dim obj As New System.Data.OleDb.OleDbCommandBuilder
        Dim row As DataRowView

        clsDB.ConnectionString = gstr接続文字列

        ' Only the first row of this result is read below; any other rows for the same figure
        ' number are ignored.
        adoDataAdapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & lng図形番号 & ";", clsDB)
        adoDataAdapter.Fill(dYS, "TM_フランジ")
        dYV.Table = dYS.Tables("TM_フランジ")

        ' An empty result shows the error box and returns False before any view is drawn.
        If dYV.Count = 0 Then
            '異常です
            Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")

            Return False

        End If

        row = dYV.Item(0)

        byt作図種類 = row("作図種類")

        ' Accessory output forces a side-only drawing, whatever the stored drawing kind.
        If stuフランジチェック.bln付属出力 Then
            bln正面チェック = False
            bln側面チェック = True
            bln裏面チェック = False
        Else
            ' The three flags are set independently, so a combined kind such as 全図 matches all
            ' three Select blocks.
            Select Case byt作図種類
                Case gcon作図種類_正面図, gcon作図種類_正面図と側面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                    '正面を書く必要がある
                    bln正面チェック = True
                Case Else
                    bln正面チェック = False
            End Select

            Select Case byt作図種類
                Case gcon作図種類_側面図, gcon作図種類_正面図と側面図, gcon作図種類_側面図と裏面図, gcon作図種類_全図
                    bln側面チェック = True
                Case Else
                    bln側面チェック = False
            End Select

            Select Case byt作図種類
                Case gcon作図種類_裏面図, gcon作図種類_側面図と裏面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                    bln裏面チェック = True
                Case Else
                    bln裏面チェック = False
            End Select
        End If


        If bln正面チェック Then
            bln戻り値 = フランジ出力_正面(LthWnd, sng基準X, sng基準Y, lng図形番号, stuフランジチェック)
            If Not bln戻り値 Then Return False
        End If
        ' Processing pending input here is what lets the cancel flag change during output; Exit
        ' Function then returns False, because the return value was never assigned.
        If GetInputState() Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル Then Exit Function


        If bln側面チェック Then
            bln戻り値 = フランジ出力_側面(LthWnd, sng基準X, sng基準Y, lng図形番号, stuフランジチェック)
            If Not bln戻り値 Then Return False
        End If
        If GetInputState() Then System.Windows.Forms.Application.DoEvents()
        If gblnキャンセル Then Exit Function

        If bln裏面チェック Then
            bln戻り値 = フランジ出力_裏面(LthWnd, sng基準X, sng基準Y, lng図形番号, stuフランジチェック)
            If Not bln戻り値 Then Return False
        End If

        ' Reached only when every selected view succeeded and no cancel was seen.
        Return True

    End Function

End Module
