' Draws a precision table (精度表) for one figure number into the window given by LthWnd. It reads
' that figure's row from TM_精度表 and places the table relative to a base point, using widths and
' height already computed by the check function and passed in through stu精度表チェック用. Before anything
' is sent it pads the roundness, cylindricity and static run-out values to one shared count of
' decimals, then checks for cancellation. It then switches to text style 6 and sends one _LINE or
' -MTEXT command string at a time through MSG送信, working down the table row by row, and finally
' switches back to text style 4. It returns False when the row is missing, the user cancels, or a
' style switch fails, and True only when every step has completed.
Option Compare Text

Partial Module bas出力

    '機能説明：精度表を出力する
    '
    '返送値　：True - 正常終了　False - 異常終了またはキャンセル
    '
    '引数　　：LthWnd      - (Input)ウィンドウハンドル
    '　　　　：sng基準X     - (Input)基準点X座標
    '　　　　：sng基準Y     - (Input)基準点Y座標
    '　　　　：lng図形番号   - (Input)図形番号
    '　　　　：stu精度表チェック用-(Input)チェック関数から渡される計算用の値
    '
    Public Function 精度表出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stu精度表チェック用 As bas共通変数.精度表チェック用) As Boolean
        Dim adp精度表 As System.Data.OleDb.OleDbDataAdapter
        Dim bln入力種類 As Boolean     '動バランスの入力種類 True：等級 False：直接入力
        Dim bln円筒度使用 As Boolean
        Dim bln動バランス使用 As Boolean
        Dim bln回転時使用 As Boolean
        Dim bln目標値と保証値 As Boolean
        Dim bln真円度使用 As Boolean
        Dim bln静バランス使用 As Boolean
        Dim bln静止時使用 As Boolean
        ' Loop counter for appending padding zeros; a Byte is enough because the zero count is a
        ' difference of two Byte digit counts.
        Dim i As Byte
        Dim byt保証円筒度単位 As Byte
        Dim byt保証真円度単位 As Byte
        Dim byt保証静止時単位 As Byte
        Dim byt円筒度単位 As Byte
        Dim byt動バランス単位 As Byte
        Dim byt回転時単位 As Byte
        Dim byt基準点１ As Byte
        Dim byt桁数 As Byte
        ' Largest number of digits after the decimal point among the roundness, cylindricity and
        ' static values (and their guarantee values when both columns are shown); it starts at 0
        ' and only ever grows.
        Dim byt単位 As Byte
        ' Sequence number printed in the first column of each data row; it starts at 1 and goes up
        ' once per numbered row, so paired rows such as static/rotation or static/dynamic balance
        ' share a single number.
        Dim byt各単位 As Byte
        Dim byt真円度単位 As Byte
        Dim byt等級 As Byte
        Dim byt静止時単位 As Byte
        Dim strCmd As String
        Dim strLINE As String
        Dim db接続 As New OleDb.OleDbConnection
        Dim ok As Boolean
        Dim drvTable As DataRowView
        Dim dstTable As New DataSet
        Dim sngタイトルX As Single       '「精度表」の中心X座標
        Dim sngタイトル末端X As Single   '「精度表」下線の右端X座標
        Dim sng副項目開始X As Single     '副項目文字列の左下X座標
        Dim sng保証値X As Single       '「保証値」の中心X座標
        Dim sng保証値末端X As Single    '「保証値」下線の右端X座標
        Dim sng保証値開始X As Single    '「保証値」下線の左端X座標
        Dim sng保証円筒度 As Single
        Dim sng保証真円度 As Single
        Dim sng保証静止時 As Single
        Dim sng円筒度 As Single
        Dim sng動バランス1 As Single
        Dim sng動バランス2 As Single
        Dim sng回転時1 As Single
        Dim sng回転時2 As Single
        Dim sng開始X As Single      '精度表の左端X座標
        Dim sng開始Y As Single      '精度表の上端Y座標
        Dim sng寸法X As Single      '番号の中心X座標
        Dim sng文字オフセット As Single
        Dim sng文字サイズ As Single
        Dim sng端点X As Single          '精度表横方向の大きさ
        Dim sng真円度目標値X As Single   '目標値文字列の右下X座標
        Dim sng項目開始X As Single      '「、」の左下X座標
        Dim sng数値開始Y As Single      '行の下線Y座標
        Dim sng単位開始Y As Single      '行の文字列Y座標
        Dim sng目標値開始X As Single    '目標値文字列の右下X座標
        Dim sng目標値X As Single       '「目標値」の中心X座標
        Dim sng目標値末端X As Single    '「目標値」下線の右端X座標
        Dim sng目標値上端X As Single    '「目標値」下線の左端X座標
        Dim sng真円度 As Single
        Dim sng数値文字列開始X As Single   '数値文字列の右端X座標
        Dim sng端点Y As Single          '精度表縦方向の大きさ
        Dim sng縮尺 As Single
        Dim sng文字間隔 As Single
        Dim sng静バランス As Single
        Dim sng静止時 As Single
        Dim sng真円度項目開始X As Single   '項目文字列の左下X座標
        Dim str保証円筒度文字列 As String
        Dim str保証真円度文字列 As String
        Dim str保証静止時文字列 As String
        Dim str円筒度文字列 As String
        Dim str真円度文字列 As String
        Dim str静止時文字列 As String
        Dim strCmd3 As String
        ' Prefix written in front of the static balance value; empty when the 静バランス sub-label is
        ' drawn in its own column instead.
        Dim str静バランス見出し As String
        Dim dvwTable As New DataView

        'データベースへの接続準備
        db接続.ConnectionString = bas共通変数.gstr接続文字列

        '精度表データアダプタを作成
        adp精度表 = New System.Data.OleDb.OleDbDataAdapter("SELECT * " & _
                "FROM TM_精度表 " & _
                "WHERE 図形番号 = " & lng図形番号 & ";", db接続)


        'データセットオブジェクトに設定テーブルを登録
        adp精度表.Fill(dstTable, "TM_精度表")

        'データビューオブジェクトに設定テーブルを登録
        dvwTable.Table = dstTable.Tables("TM_精度表")

        ' Fill opens and closes the connection on its own, and the figure number is joined
        ' straight into the SQL text. When no row matches, a critical message box is shown, its
        ' result is kept in the shared Result variable, and the function returns False before
        ' anything is drawn.
        If dvwTable.Count = 0 Then
            '異常終了処理
            bas共通変数.Result = MsgBox("精度表テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            精度表出力 = False
            Exit Function
        End If

        ' Only the first matching row is used; any further rows with the same figure number are
        ' ignored.
        drvTable = dvwTable.Item(0)

        '変数初期化
        byt単位 = 0
        ' Row numbering starts at 1 for the first data row; the title row below is not numbered.
        byt各単位 = 1

        ' Each column value is converted implicitly to the type of its local variable, so every
        ' column read here must hold a value convertible to Boolean, Byte or Single.
        With drvTable
            byt基準点１ = .Item("基準点1")                  '基準点１
            sng文字サイズ = .Item("文字サイズ")           '文字サイズ
            sng文字オフセット = .Item("文字オフセット")         '文字オフセット
            sng縮尺 = .Item("縮尺")                  '縮尺
            bln目標値と保証値 = .Item("目標値と保証値")         '目標値と保証値
            bln真円度使用 = .Item("真円度使用")            '真円度使用
            sng真円度 = .Item("真円度")              '真円度
            byt真円度単位 = .Item("真円度単位")            '真円度単位
            sng保証真円度 = .Item("保証真円度")           '保証真円度
            byt保証真円度単位 = .Item("保証真円度単位")         '保証真円度単位
            bln円筒度使用 = .Item("円筒度使用")            '円筒度使用
            sng円筒度 = .Item("円筒度")              '円筒度
            byt円筒度単位 = .Item("円筒度単位")            '円筒度単位
            sng保証円筒度 = .Item("保証円筒度")           '保証円筒度
            byt保証円筒度単位 = .Item("保証円筒度単位")         '保証円筒度単位
            bln静止時使用 = .Item("静止時使用")            '静止時使用
            sng静止時 = .Item("静止時")              '静止時
            byt静止時単位 = .Item("静止時単位")            '静止時単位
            sng保証静止時 = .Item("保証静止時")           '保証静止時
            byt保証静止時単位 = .Item("保証静止時単位")         '保証静止時単位
            bln回転時使用 = .Item("回転時使用")            '回転時使用
            sng回転時1 = .Item("回転時1")             '回転時１
            byt回転時単位 = .Item("回転時単位")            '回転時単位
            sng回転時2 = .Item("回転時2")             '回転時２
            bln静バランス使用 = .Item("静バランス使用")          '静バランス使用
            sng静バランス = .Item("静バランス")           '静バランス
            bln動バランス使用 = .Item("動バランス使用")          '動バランス使用
            bln入力種類 = .Item("入力種類")                '動バランスの入力種類
            sng動バランス1 = .Item("動バランス1")           '動バランス１
            byt動バランス単位 = .Item("動バランス単位")          '動バランス単位
            byt等級 = .Item("等級")                '等級
            sng動バランス2 = .Item("動バランス2")          '動バランス２

            ' For an attached output the base-point code is forced to 0, so the given coordinates
            ' become the table's top-left corner no matter what the row says.
            If stu精度表チェック用.bln付属出力 Then        '付属出力であるときは、基準点に０指定
                byt基準点１ = 0
            End If

        End With



        ' The table height and width are not recomputed here; they come from the check function,
        ' so the number of rows drawn below must agree with what that function counted.
        sng端点Y = stu精度表チェック用.sng計算縦幅      '計算した精度表縦方向の大きさを得る
        sng端点X = stu精度表チェック用.sng計算横幅     '計算した精度表横方向の大きさを得る


        ' Row pitch is text size times scale; for example size 2.5 at scale 2 gives a pitch of 5
        ' between row underlines.
        sng文字間隔 = sng文字サイズ * sng縮尺  '行間隔

        '基準点位置にしたがって精度表の開始座標を設定

        sng開始X = sng基準X
        sng開始Y = sng基準Y

        ' The base-point code says which point of the table the given coordinates stand for. Codes
        ' 0–2 mean the top edge and 3–5 and 6–8 the middle and bottom; within each group the left
        ' edge, the centre and the right edge. X is shifted left and Y shifted up, because rows
        ' are drawn downward from the start Y. Example: base (100,50), width 80, height 30, code 4
        ' gives start (60,65). A code above 8 leaves the start unchanged, like 0.
        Select Case byt基準点１
            Case 0
            Case 1
                sng開始X = sng開始X - (sng端点X * 0.5)
            Case 2
                sng開始X = sng開始X - sng端点X
            Case 3
                sng開始Y = sng開始Y + (sng端点Y * 0.5)
            Case 4
                sng開始X = sng開始X - (sng端点X * 0.5)
                sng開始Y = sng開始Y + (sng端点Y * 0.5)
            Case 5
                sng開始X = sng開始X - (sng端点X)
                sng開始Y = sng開始Y + (sng端点Y * 0.5)
            Case 6
                sng開始Y = sng開始Y + sng端点Y
            Case 7
                sng開始X = sng開始X - (sng端点X * 0.5)
                sng開始Y = sng開始Y + (sng端点Y)
            Case 8
                sng開始X = sng開始X - (sng端点X)
                sng開始Y = sng開始Y + (sng端点Y)
        End Select

        ' Columns from left to right: the row-number column (number centred in its width), the "、"
        ' column of width 点幅, the item-name column of width 項目幅, then the sub-item text. The title
        ' is centred over タイトル幅 starting at the item-name column. For example, start X 60 with 行数幅
        ' 6 gives the number centred at 63 and "、" at 66.
        sng寸法X = CType(sng開始X + stu精度表チェック用.sng行数幅 * 0.5, Single)
        sng項目開始X = CType(sng開始X + stu精度表チェック用.sng行数幅, Single)
        sng真円度項目開始X = CType(sng項目開始X + stu精度表チェック用.sng点幅, Single)
        sng副項目開始X = CType(sng真円度項目開始X + stu精度表チェック用.sng項目幅, Single)
        sngタイトルX = CType(sng真円度項目開始X + stu精度表チェック用.sngタイトル幅 * 0.5, Single)
        sngタイトル末端X = CType(sng真円度項目開始X + stu精度表チェック用.sngタイトル幅, Single)
        ' Value columns are right-aligned against the table's right edge. The guarantee value ends
        ' at the right edge, and the target value ends at right edge − 数値幅 + 目標値幅. Example: right
        ' edge 180, 数値幅 60, 目標値幅 30 gives the target right edge 150, and its heading is centred at
        ' 135.
        sng数値文字列開始X = CType(sng開始X + sng端点X, Single)
        sng目標値開始X = CType(sng数値文字列開始X - stu精度表チェック用.sng数値幅 + stu精度表チェック用.sng目標値幅, Single)
        sng目標値X = CType(sng目標値開始X - stu精度表チェック用.sng目標値幅 * 0.5, Single)
        ' The 目標値 and 保証値 heading underlines are both タイトル幅 long and centred under their headings;
        ' with the target centre at 135 and タイトル幅 20, the underline runs from 125 to 145.
        sng目標値上端X = CType(sng目標値開始X - (stu精度表チェック用.sng目標値幅 * 0.5) - (stu精度表チェック用.sngタイトル幅 * 0.5), Single)
        sng目標値末端X = CType(sng目標値上端X + stu精度表チェック用.sngタイトル幅, Single)
        sng保証値X = CType(sng数値文字列開始X - stu精度表チェック用.sng保証値幅 * 0.5, Single)

        sng保証値開始X = CType(sng数値文字列開始X - (stu精度表チェック用.sng保証値幅 * 0.5) - (stu精度表チェック用.sngタイトル幅 * 0.5), Single)
        sng保証値末端X = CType(sng保証値開始X + stu精度表チェック用.sngタイトル幅, Single)
        ' The first row's underline sits one pitch below the top edge, and its text baseline sits
        ' 文字オフセット above that underline; every later row repeats this pair one pitch lower.
        sng数値開始Y = CType(sng開始Y - (sng文字間隔), Single)
        sng単位開始Y = CType(sng数値開始Y + sng文字オフセット, Single)

        '文字列用変数をクリア
        str真円度文字列 = ""
        str保証真円度文字列 = ""
        str円筒度文字列 = ""
        str保証円筒度文字列 = ""
        str静止時文字列 = ""
        str保証静止時文字列 = ""
        strCmd3 = ""

        '真円度使用チェックがＯＮの時
        If bln真円度使用 = True Then
            ' Counting decimals: InStr gives the 1-based position of ".", and the length minus
            ' that position is the number of digits after it. For "0.25" the position is 2 and the
            ' length 4, giving 2; a string with no point gives 0. The larger count is kept in
            ' byt単位.
            str真円度文字列 = CType(sng真円度, String)

            byt桁数 = CType(InStr(1, str真円度文字列, "."), Byte)
            If byt桁数 > 0 Then
                byt桁数 = CType(Len(str真円度文字列) - byt桁数, Byte)
            End If
            If byt桁数 > byt単位 Then       '単位文字列の桁数を決定する
                byt単位 = byt桁数
            End If
            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                str保証真円度文字列 = CType(sng保証真円度, String)
                byt桁数 = CType(InStr(1, str保証真円度文字列, "."), Byte)
                If byt桁数 > 0 Then
                    byt桁数 = CType(Len(str保証真円度文字列) - byt桁数, Byte)
                End If
                If byt桁数 > byt単位 Then   '単位文字列の桁数を決定する
                    byt単位 = byt桁数
                End If
            End If
        End If

        '円筒度使用チェックがＯＮの時
        If bln円筒度使用 = True Then
            ' Cylindricity and its guarantee value feed the same shared maximum as roundness, so
            ' all three numeric rows end up with matching decimals.
            str円筒度文字列 = CType(sng円筒度, String)

            byt桁数 = CType(InStr(1, str円筒度文字列, "."), Byte)
            If byt桁数 > 0 Then
                byt桁数 = CType(Len(str円筒度文字列) - byt桁数, Byte)
            End If
            If byt桁数 > byt単位 Then
                byt単位 = byt桁数
            End If

            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                str保証円筒度文字列 = CType(sng保証円筒度, String)
                byt桁数 = CType(InStr(1, str保証円筒度文字列, "."), Byte)
                If byt桁数 > 0 Then
                    byt桁数 = CType(Len(str保証円筒度文字列) - byt桁数, Byte)
                End If
                If byt桁数 > byt単位 Then   '単位文字列の桁数を決定する
                    byt単位 = byt桁数
                End If
            End If
        End If

        '静止時使用チェックがＯＮの時
        If bln静止時使用 = True Then
            ' Static run-out values go into the same maximum; the rotation and balance values do
            ' not take part and are formatted separately with "0.####".
            str静止時文字列 = CType(sng静止時, String)
            byt桁数 = CType(InStr(1, str静止時文字列, "."), Byte)
            If byt桁数 > 0 Then
                byt桁数 = CType(Len(str静止時文字列) - byt桁数, Byte)
            End If
            If byt桁数 > byt単位 Then
                byt単位 = byt桁数
            End If

            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                str保証静止時文字列 = CType(sng保証静止時, String)
                byt桁数 = CType(InStr(1, str保証静止時文字列, "."), Byte)
                If byt桁数 > 0 Then
                    byt桁数 = CType(Len(str保証静止時文字列) - byt桁数, Byte)
                End If
                If byt桁数 > byt単位 Then   '単位文字列の桁数を決定する
                    byt単位 = byt桁数
                End If
            End If
        End If

        ' Padding runs only when some value has decimals; when byt単位 is 0 the integer strings stay
        ' as they are, without a trailing point.
        If byt単位 > 0 Then '書式を決定する
            If bln真円度使用 = True Then
                ' A string with no point gets "." appended and keeps a count of 0, so it receives
                ' byt単位 zeros. With byt単位 = 2, "5" becomes "5." and then "5.00", and "0.3" (count
                ' 1) becomes "0.30".
                byt桁数 = CType(InStr(1, str真円度文字列, "."), Byte)
                If byt桁数 = 0 Then
                    str真円度文字列 = str真円度文字列 & "."
                Else
                    byt桁数 = CType(Len(str真円度文字列) - byt桁数, Byte)
                End If
                If byt単位 > byt桁数 Then
                    For i = 1 To byt単位 - byt桁数
                        str真円度文字列 = str真円度文字列 & "0"
                    Next
                End If
                ' Guarantee strings are padded only when the target/guarantee pair is shown,
                ' matching the condition under which their digits were counted above.
                If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                    byt桁数 = CType(InStr(1, str保証真円度文字列, "."), Byte)
                    If byt桁数 = 0 Then
                        str保証真円度文字列 = str保証真円度文字列 & "."
                    Else
                        byt桁数 = CType(Len(str保証真円度文字列) - byt桁数, Byte)
                    End If
                    If byt単位 > byt桁数 Then
                        For i = 1 To byt単位 - byt桁数
                            str保証真円度文字列 = str保証真円度文字列 & "0"
                        Next
                    End If
                End If
            End If

            ' Same padding for cylindricity and its guarantee value, against the same byt単位.
            If bln円筒度使用 = True Then
                byt桁数 = CType(InStr(1, str円筒度文字列, "."), Byte)
                If byt桁数 = 0 Then
                    str円筒度文字列 = str円筒度文字列 & "."
                Else
                    byt桁数 = CType(Len(str円筒度文字列) - byt桁数, Byte)
                End If
                If byt単位 > byt桁数 Then
                    For i = 1 To byt単位 - byt桁数
                        str円筒度文字列 = str円筒度文字列 & "0"
                    Next
                End If

                If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                    byt桁数 = CType(InStr(1, str保証円筒度文字列, "."), Byte)
                    If byt桁数 = 0 Then
                        str保証円筒度文字列 = str保証円筒度文字列 & "."
                    Else
                        byt桁数 = CType(Len(str保証円筒度文字列) - byt桁数, Byte)
                    End If
                    If byt単位 > byt桁数 Then
                        For i = 1 To byt単位 - byt桁数
                            str保証円筒度文字列 = str保証円筒度文字列 & "0"
                        Next
                    End If
                End If
            End If

            ' Same padding for the static run-out value and its guarantee value.
            If bln静止時使用 = True Then
                byt桁数 = CType(InStr(1, str静止時文字列, "."), Byte)
                If byt桁数 = 0 Then
                    str静止時文字列 = str静止時文字列 & "."
                Else
                    byt桁数 = CType(Len(str静止時文字列) - byt桁数, Byte)
                End If
                If byt単位 > byt桁数 Then
                    For i = 1 To byt単位 - byt桁数
                        str静止時文字列 = str静止時文字列 & "0"
                    Next
                End If

                If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                    byt桁数 = CType(InStr(1, str保証静止時文字列, "."), Byte)
                    If byt桁数 = 0 Then
                        str保証静止時文字列 = str保証静止時文字列 & "."
                    Else
                        byt桁数 = CType(Len(str保証静止時文字列) - byt桁数, Byte)
                    End If
                    If byt単位 > byt桁数 Then
                        For i = 1 To byt単位 - byt桁数
                            str保証静止時文字列 = str保証静止時文字列 & "0"
                        Next
                    End If
                End If
            End If
        End If

        ' Lets pending input be processed before drawing begins, so a cancel request can set
        ' gblnキャンセル. Because the check comes before the first command, a cancel here returns False
        ' with nothing drawn and no message shown.
        Call SleepWait(0)
        If (GetInputState() <> 0) Then
            Windows.Forms.Application.DoEvents()
        End If
        If bas共通変数.gblnキャンセル = True Then
            Return False
        End If

        ' Every command string starts with this prefix or with "-MTEXT". Each answer inside a
        ' command ends with vbCr, and the extra vbCr at the end closes the command.
        strLINE = "_LINE" & vbCr 'コマンド

        '文字スタイルを切り換える
        ok = 文字スタイル設定(LthWnd, 6)
        ' Text style 6 must be active before any text is placed; if the switch fails, the function
        ' returns False before anything is drawn.
        If ok = False Then
            Return False
        End If
        '下線セット
        strCmd = strLINE & sng真円度項目開始X.ToString("0.####") & "," & sng数値開始Y.ToString("0.####") & vbCr & _
                            sngタイトル末端X.ToString("0.####") & "," & sng数値開始Y.ToString("0.####") & vbCr & vbCr
        ' The title row: an underline from the item-name column across タイトル幅, then the title text
        ' centred on it at the first baseline.
        Call MSG送信(LthWnd, strCmd)

        ' In each -MTEXT string, J is followed by BC, BL or BR to anchor the text bottom-centre,
        ' bottom-left or bottom-right, matching the centre, left and right X values computed
        ' above. H is followed by the text size, and the point is given twice before the text.
        strCmd = "-MTEXT" & vbCr & _
                                sngタイトルX.ToString("0.####") & "," & _
                                sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                sngタイトルX.ToString("0.####") & "," & _
                                sng単位開始Y.ToString("0.####") & vbCr & _
                                "精度表" & vbCr & vbCr
        Call MSG送信(LthWnd, strCmd)


        ' Headings appear only when both the target and guarantee columns are requested and at
        ' least one of the three rows that has two value columns is enabled. The rotation and
        ' balance rows carry a single value and never need them.
        If (bln目標値と保証値 = True) And (bln真円度使用 = True Or bln円筒度使用 = True Or bln静止時使用 = True) Then

            '下線セット
            strCmd = strLINE & _
                                  sng目標値上端X.ToString("0.####") & "," & _
                                  sng数値開始Y.ToString("0.####") & vbCr & _
                                  sng目標値末端X.ToString("0.####") & "," & _
                                  sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "目標値" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            '下線セット
            strCmd = strLINE & _
                              sng保証値開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng保証値末端X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng保証値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng保証値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "保証値" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
        End If    '目標値と保証値出力チェックＯＮ


        ' Steps to the second row whatever happened above, because the title always takes the
        ' first row.
        sng数値開始Y = sng数値開始Y - (sng文字間隔)
        sng単位開始Y = sng数値開始Y + (sng文字オフセット)

        ' Each enabled row follows the same pattern: a full-width underline, then the row number,
        ' "、", the item name and the value(s), then one pitch down and, for most rows, the next
        ' number.
        If bln真円度使用 = True Then       '真円度の出力
            '下線セット
            strCmd = strLINE & _
                              sng開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng数値文字列開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    CType(byt各単位, String) & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "、" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "真円度" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            ' Unit code 0 gives μm and 1 gives mm. Any other code leaves strCmd3 with whatever it
            ' last held (empty at the first use).
            Select Case byt真円度単位
                Case 0
                    strCmd3 = "μm"
                Case 1
                    strCmd3 = "mm"
            End Select

            ' With both columns shown, the target value is right-aligned at the target column
            ' edge; otherwise the single value sits at the table's right edge. The variable is
            ' reused for every row despite its name.
            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                sng真円度目標値X = sng目標値開始X
            Else
                sng真円度目標値X = sng数値文字列開始X
            End If
            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    str真円度文字列 & strCmd3 & "以内" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            ' The guarantee value uses its own unit code and is right-aligned at the table's right
            ' edge.
            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                Select Case byt保証真円度単位
                    Case 0
                        strCmd3 = "μm"
                    Case 1
                        strCmd3 = "mm"
                End Select
                strCmd = "-MTEXT" & vbCr & _
                                        sng数値文字列開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng数値文字列開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        str保証真円度文字列 & strCmd3 & "以内" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
            End If
            ' Moving to the next row: the number and both Y positions advance together, so a later
            ' row never overlaps this one.
            byt各単位 = CType(byt各単位 + 1, Byte)
            sng数値開始Y = sng数値開始Y - (sng文字間隔)
            sng単位開始Y = sng数値開始Y + (sng文字オフセット)
        End If      '真円度のチェック

        ' Cylindricity row, built exactly like the roundness row with its own unit codes and
        ' padded strings.
        If bln円筒度使用 = True Then       '円筒度の出力
            '下線セット
            strCmd = strLINE & _
                              sng開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng数値文字列開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    CType(byt各単位, String) & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "、" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "円筒度" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            Select Case byt円筒度単位
                Case 0
                    strCmd3 = "μm"
                Case 1
                    strCmd3 = "mm"
            End Select

            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                sng真円度目標値X = sng目標値開始X
            Else
                sng真円度目標値X = sng数値文字列開始X
            End If
            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    str円筒度文字列 & strCmd3 & "以内" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                Select Case byt保証円筒度単位
                    Case 0
                        strCmd3 = "μm"
                    Case 1
                        strCmd3 = "mm"
                End Select
                strCmd = "-MTEXT" & vbCr & _
                                        sng数値文字列開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng数値文字列開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        str保証円筒度文字列 & strCmd3 & "以内" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
            End If
            byt各単位 = CType(byt各単位 + 1, Byte)
            sng数値開始Y = sng数値開始Y - (sng文字間隔)
            sng単位開始Y = sng数値開始Y + (sng文字オフセット)
        End If      '円筒度のチェック

        ' Static run-out row, labelled 振れ. When the rotation row is also enabled, 静止時 is added in
        ' the sub-item column, and the rotation row below reuses this row's number and 振れ label.
        If bln静止時使用 = True Then       '静止時の振れの出力
            '下線セット
            strCmd = strLINE & _
                              sng開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng数値文字列開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    CType(byt各単位, String) & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "、" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "振れ" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            ' The 静止時 sub-label is needed only to tell this row apart from a following rotation
            ' row.
            If bln回転時使用 = True Then          '回転時使用にチェックがあるとき
                strCmd = "-MTEXT" & vbCr & _
                                        sng副項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng副項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        "静止時" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
            End If

            Select Case byt静止時単位
                Case 0
                    strCmd3 = "μm"
                Case 1
                    strCmd3 = "mm"
            End Select

            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                sng真円度目標値X = sng目標値開始X
            Else
                sng真円度目標値X = sng数値文字列開始X
            End If
            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度目標値X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    str静止時文字列 & strCmd3 & "以内" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            If bln目標値と保証値 = True Then    '目標値と保証値にチェックがある時
                Select Case byt保証静止時単位
                    Case 0
                        strCmd3 = "μm"
                    Case 1
                        strCmd3 = "mm"
                End Select
                strCmd = "-MTEXT" & vbCr & _
                                        sng数値文字列開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng数値文字列開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        str保証静止時文字列 & strCmd3 & "以内" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
            End If
            ' The number is advanced here; the rotation row then skips its own increment when the
            ' static row has drawn one.
            byt各単位 = CType(byt各単位 + 1, Byte)

            sng数値開始Y = sng数値開始Y - (sng文字間隔)
            sng単位開始Y = sng数値開始Y + (sng文字オフセット)
        End If      '静止時のチェック


        ' Rotation row. The values are formatted with "0.####" instead of the shared padding, so 5
        ' μm at 3000 gives "5μm以内/0～3000rpm".
        If bln回転時使用 = True Then       '回転時の出力
            '下線セット
            strCmd = strLINE & _
                              sng開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng数値文字列開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            ' Without a static row, the rotation row takes its own number, "、" and 振れ label.
            If bln静止時使用 = False Then      '静止時使用にチェックがないとき
                strCmd = "-MTEXT" & vbCr & _
                                        sng寸法X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng寸法X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        CType(byt各単位, String) & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
                strCmd = "-MTEXT" & vbCr & _
                                        sng項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        "、" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
                strCmd = "-MTEXT" & vbCr & _
                                        sng真円度項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng真円度項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        "振れ" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
            End If

            strCmd = "-MTEXT" & vbCr & _
                                    sng副項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng副項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "回転時" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            ' Same unit mapping as the other rows; the value is right-aligned at the table's right
            ' edge even when the target/guarantee columns are shown.
            Select Case byt回転時単位
                Case 0
                    strCmd3 = "μm"
                Case 1
                    strCmd3 = "mm"
            End Select
            strCmd = "-MTEXT" & vbCr & _
                                    sng数値文字列開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng数値文字列開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    sng回転時1.ToString("0.####") & strCmd3 & "以内/0～" & _
                                    sng回転時2.ToString("0.####") & "rpm" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            sng数値開始Y = sng数値開始Y - (sng文字間隔)
            sng単位開始Y = sng数値開始Y + (sng文字オフセット)

            ' The number advances only when this row drew one itself; otherwise the static row has
            ' already advanced it.
            If bln静止時使用 = False Then
                byt各単位 = CType(byt各単位 + 1, Byte)
            End If
        End If      '回転時のチェック

        ' Static balance row, labelled アンバランス量 and always numbered.
        If bln静バランス使用 = True Then     '静バランスの出力
            '下線セット
            strCmd = strLINE & _
                              sng開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng数値文字列開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng寸法X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    CType(byt各単位, String) & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "、" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)
            strCmd = "-MTEXT" & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng真円度項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "アンバランス量" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            ' When a rotation or dynamic balance row is also enabled, 静バランス goes in the sub-item
            ' column and the value has no prefix; otherwise the prefix goes into the value, so
            ' 12.5 prints as "静バランス12.5g以内".
            If bln回転時使用 = True Or bln動バランス使用 = True Then
                strCmd = "-MTEXT" & vbCr & _
                                        sng副項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng副項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        "静バランス" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
                str静バランス見出し = ""
            Else
                str静バランス見出し = "静バランス"
            End If

            ' The balance value is always in grams and formatted with "0.####", independent of
            ' byt単位.
            strCmd = "-MTEXT" & vbCr & _
                                    sng数値文字列開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng数値文字列開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    str静バランス見出し & sng静バランス.ToString("0.####") & "g以内" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            byt各単位 = CType(byt各単位 + 1, Byte)
            sng数値開始Y = sng数値開始Y - (sng文字間隔)
            sng単位開始Y = sng数値開始Y + (sng文字オフセット)
        End If      '静バランスのチェック

        ' Dynamic balance row. It shares the static balance row's number and アンバランス量 label when
        ' that row is present, and always writes 動バランス in the sub-item column.
        If bln動バランス使用 = True Then       '動バランスの出力
            '下線セット
            strCmd = strLINE & _
                              sng開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & _
                              sng数値文字列開始X.ToString("0.####") & "," & _
                              sng数値開始Y.ToString("0.####") & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            If bln静バランス使用 = False Then      '静バランス使用にチェックがないとき
                strCmd = "-MTEXT" & vbCr & _
                                        sng寸法X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BC" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng寸法X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        CType(byt各単位, String) & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
                strCmd = "-MTEXT" & vbCr & _
                                        sng項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        "、" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
                strCmd = "-MTEXT" & vbCr & _
                                        sng真円度項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                        "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                        sng真円度項目開始X.ToString("0.####") & "," & _
                                        sng単位開始Y.ToString("0.####") & vbCr & _
                                        "アンバランス量" & vbCr & vbCr
                Call MSG送信(LthWnd, strCmd)
            End If

            strCmd = "-MTEXT" & vbCr & _
                                    sng副項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BL" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng副項目開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & _
                                    "動バランス" & vbCr & vbCr
            Call MSG送信(LthWnd, strCmd)

            ' This string is left open: the value text and the closing vbCr pair are appended by
            ' whichever branch follows.
            strCmd = "-MTEXT" & vbCr & _
                                    sng数値文字列開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr & "J" & vbCr & _
                                    "BR" & vbCr & "H" & vbCr & sng文字サイズ.ToString("0.####") & vbCr & _
                                    sng数値文字列開始X.ToString("0.####") & "," & _
                                    sng単位開始Y.ToString("0.####") & vbCr
            ' Grade input maps codes 0–9 onto the listed G values, and any other code becomes
            ' G4000. Example: grade 3 at 1500 prints "G6.3/1500rpm"; 動バランス1 and its unit are not
            ' used on this path.
            If bln入力種類 = True Then      'コードを調べてG表示に切り替える
                Select Case byt等級
                    Case 0
                        strCmd3 = "G0.4"
                    Case 1
                        strCmd3 = "G1"
                    Case 2
                        strCmd3 = "G2.5"
                    Case 3
                        strCmd3 = "G6.3"
                    Case 4
                        strCmd3 = "G16"
                    Case 5
                        strCmd3 = "G40"
                    Case 6
                        strCmd3 = "G100"
                    Case 7
                        strCmd3 = "G250"
                    Case 8
                        strCmd3 = "G630"
                    Case 9
                        strCmd3 = "G1600"
                    Case Else
                        strCmd3 = "G4000"
                End Select
                strCmd = strCmd & strCmd3 & "/" & _
                                        sng動バランス2.ToString("0.####") & "rpm" & vbCr & vbCr
            Else                            '単位を変えて直接入力
                ' Direct input: unit 0 is g, 1 is μm, anything else is mm. Values 2 g at 3600
                ' print "2g/3600rpm以下".
                Select Case byt動バランス単位
                    Case 0
                        strCmd3 = "g"
                    Case 1
                        strCmd3 = "μm"
                    Case Else
                        strCmd3 = "mm"
                End Select
                strCmd = strCmd & sng動バランス1.ToString("0.####") & strCmd3 & "/" & _
                                sng動バランス2.ToString("0.####") & "rpm以下" & vbCr & vbCr
            End If
            Call MSG送信(LthWnd, strCmd)

            ' Advances the position after the last row; the number advances only when this row
            ' drew one.
            sng数値開始Y = sng数値開始Y - (sng文字間隔)
            sng単位開始Y = sng数値開始Y + (sng文字オフセット)
            If bln静バランス使用 = False Then
                byt各単位 = CType(byt各単位 + 1, Byte)
            End If
        End If      '動バランスのチェック

        'デフォルトの文字スタイルに切り換える
        ok = 文字スタイル設定(LthWnd, 4)
        ' Switches back to text style 4 after all drawing; a failure still returns False even
        ' though the whole table has been sent.
        If ok = False Then
            Return False
        End If


        ' True is reached only after the title, every enabled row and the style restore have all
        ' completed.
        Return True

    End Function
End Module
