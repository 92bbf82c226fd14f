' Fills the program's global lookup tables for screw, hole and bolt sizes from literal constants,
' and returns nothing, so writing these arrays is its only effect. One sub sets, in turn, the
' hole-type names, the per-diameter size records, the 2-D length tables with their per-row counts,
' the taper-plug records and the centre-hole records. No section reads what another section wrote.
' The local intCount is the only thing carried from block to block, and it is set back to 0 at the
' start of each length table. Code that reads these tables depends on this sub having run first,
' and running it again rewrites the same values into the same slots.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module bas読込処理

    ''' <summary>
    ''' Fills every table from literals, so the same call always gives the same contents. Slots
    ''' beyond the indices written here are left as they were. Each length table follows one
    ''' pattern: set intCount to 0, write the count for that row into the matching count array,
    ''' write that many lengths at columns 0 to count−1, then add 1 to intCount for the next row.
    ''' Row order therefore comes only from block order, so inserting a block shifts the index of
    ''' every row after it. A reader should bound column loops by the stored count, not by the
    ''' array's upper bound.
    ''' </summary>
    Public Sub ネジデータ入力()

        ' *****************************************************************************************
        ' ネジデータ入力
        '
        ' 処理概要:  ネジデータを定数をもとに読み込み
        '
        ' 所属モジュール:  bas読込処理モジュール
        '
        ' 戻り値:  なし
        '
        ' 機能説明:  ネジデータ定数 に基づき、ネジデータ を設定する
        '
        ' 備考:  なし
        '
        ' 履歴
        ' V1.00  2004/07/06  新規
        '
        ' *****************************************************************************************

        Dim intCount As Byte


        ' ネジ種類
        gstrネジ種類(0) = "ネジ穴"
        ' The hole-type labels fill indices 0 to 7. An index here selects a label only, and
        ' nothing in this sub ties it to a table. The last two labels share their words with the
        ' テーパプラグ and センター穴 tables filled near the end of the sub.
        gstrネジ種類(1) = "貫通ネジ穴"
        gstrネジ種類(2) = "下穴"
        gstrネジ種類(3) = "貫通穴"
        gstrネジ種類(4) = "沈め穴"
        gstrネジ種類(5) = "皿ビス沈め穴"
        gstrネジ種類(6) = "テーパプラグ穴"
        gstrネジ種類(7) = "センター穴"

        ' *** ねじ部品 ねじサイズ ***

        With gstuネジサイズ(0)
            ' Each gstuネジサイズ entry holds five diameters. In every one of the 18 entries they keep
            ' the order 下穴径 < ネジ径 < 沈め穴下径 < ヘッド径 < 沈め穴径. Here that is 1.6 < 2 < 2.6 < 3.8 < 5, and
            ' new or edited rows should keep the same order.
            .sngネジ径 = 2
            .sng下穴径 = 1.6
            .sngヘッド径 = 3.8
            .sng沈め穴径 = 5
            .sng沈め穴下径 = 2.6
        End With

        With gstuネジサイズ(1)
            ' Entries are stored in rising ネジ径 order: 2, 3, 4, 5, 6, 8, 10 and so on up to 36. A
            ' search that walks the indices upward therefore meets larger diameters as it goes.
            .sngネジ径 = 3
            .sng下穴径 = 2.5
            .sngヘッド径 = 5.5
            .sng沈め穴径 = 6.5
            .sng沈め穴下径 = 3.4
        End With

        With gstuネジサイズ(2)
            .sngネジ径 = 4
            .sng下穴径 = 3.3
            .sngヘッド径 = 7
            .sng沈め穴径 = 8
            .sng沈め穴下径 = 4.5
        End With

        With gstuネジサイズ(3)
            ' Worked example for index 3: 沈め穴径 9.5 − ヘッド径 8.5 leaves 1.0 between head and recess.
            ' 沈め穴下径 5.5 − ネジ径 5 leaves 0.5 of clearance, and ネジ径 5 − 下穴径 4.2 = 0.8.
            .sngネジ径 = 5
            .sng下穴径 = 4.2
            .sngヘッド径 = 8.5
            .sng沈め穴径 = 9.5
            .sng沈め穴下径 = 5.5
        End With

        With gstuネジサイズ(4)
            .sngネジ径 = 6
            .sng下穴径 = 5.1
            .sngヘッド径 = 10
            .sng沈め穴径 = 11
            .sng沈め穴下径 = 6.5
        End With

        With gstuネジサイズ(5)
            .sngネジ径 = 8
            .sng下穴径 = 6.8
            .sngヘッド径 = 13
            .sng沈め穴径 = 14
            .sng沈め穴下径 = 9
        End With

        With gstuネジサイズ(6)
            ' At index 6 the gap between 沈め穴径 and ヘッド径 grows to 1.5 (17.5 − 16). It is 2 for index
            ' 7 and most larger entries, so this gap is not one fixed value across the table.
            .sngネジ径 = 10
            .sng下穴径 = 8.6
            .sngヘッド径 = 16
            .sng沈め穴径 = 17.5
            .sng沈め穴下径 = 11
        End With

        With gstuネジサイズ(7)
            .sngネジ径 = 12
            .sng下穴径 = 10.3
            .sngヘッド径 = 18
            .sng沈め穴径 = 20
            .sng沈め穴下径 = 14
        End With

        With gstuネジサイズ(8)
            .sngネジ径 = 14
            .sng下穴径 = 12.1
            .sngヘッド径 = 21
            .sng沈め穴径 = 23
            .sng沈め穴下径 = 16
        End With

        With gstuネジサイズ(9)
            .sngネジ径 = 16
            .sng下穴径 = 14
            .sngヘッド径 = 24
            .sng沈め穴径 = 26
            .sng沈め穴下径 = 18
        End With

        With gstuネジサイズ(10)
            .sngネジ径 = 18
            .sng下穴径 = 15.5
            .sngヘッド径 = 27
            .sng沈め穴径 = 29
            .sng沈め穴下径 = 20
        End With

        With gstuネジサイズ(11)
            ' Index 11 sets 沈め穴径 to 31.2 against a ヘッド径 of 30, a gap of 1.2. Its neighbours at
            ' indices 10 and 12 each have a gap of 2.
            .sngネジ径 = 20
            .sng下穴径 = 17.5
            .sngヘッド径 = 30
            .sng沈め穴径 = 31.2
            .sng沈め穴下径 = 22
        End With

        With gstuネジサイズ(12)
            .sngネジ径 = 22
            .sng下穴径 = 19.5
            .sngヘッド径 = 33
            .sng沈め穴径 = 35
            .sng沈め穴下径 = 23
        End With

        With gstuネジサイズ(13)
            .sngネジ径 = 24
            .sng下穴径 = 21
            .sngヘッド径 = 36
            .sng沈め穴径 = 38
            .sng沈め穴下径 = 25
        End With

        With gstuネジサイズ(14)
            .sngネジ径 = 27
            .sng下穴径 = 24
            .sngヘッド径 = 40
            .sng沈め穴径 = 42
            .sng沈め穴下径 = 28
        End With

        With gstuネジサイズ(15)
            .sngネジ径 = 30
            .sng下穴径 = 26.5
            .sngヘッド径 = 45
            .sng沈め穴径 = 47
            .sng沈め穴下径 = 31
        End With

        With gstuネジサイズ(16)
            .sngネジ径 = 33
            .sng下穴径 = 29.5
            .sngヘッド径 = 50
            .sng沈め穴径 = 52
            .sng沈め穴下径 = 34
        End With

        With gstuネジサイズ(17)
            ' Index 17 is the last gstuネジサイズ entry written. The array must accept indices 0 to 17,
            ' or one of these With blocks throws IndexOutOfRangeException when it runs.
            .sngネジ径 = 36
            .sng下穴径 = 32
            .sngヘッド径 = 54
            .sng沈め穴径 = 56
            .sng沈め穴下径 = 37
        End With

        ' *** CSボルト ***

        ' M2
        intCount = 0
        ' First CS bolt row, index 0. Its count of 10 matches the ten lengths written at columns 0
        ' to 9. In every row of this table, and of the other length tables below, the stored count
        ' equals the number of columns written.
        gbytCSボルト長さ数(intCount) = 10            ' 配列数
        ' Within each row the lengths rise strictly from column 0. Here they go 3, 4, 5, 6, 8, 10,
        ' 12, 15, 16, 20, so a scan can stop at the first value past a target.
        gsngCSボルト長さ(intCount, 0) = 3
        gsngCSボルト長さ(intCount, 1) = 4
        gsngCSボルト長さ(intCount, 2) = 5
        gsngCSボルト長さ(intCount, 3) = 6
        gsngCSボルト長さ(intCount, 4) = 8
        gsngCSボルト長さ(intCount, 5) = 10
        gsngCSボルト長さ(intCount, 6) = 12
        gsngCSボルト長さ(intCount, 7) = 15
        gsngCSボルト長さ(intCount, 8) = 16
        gsngCSボルト長さ(intCount, 9) = 20

        ' M2.5
        intCount = intCount + 1
        ' intCount is now 1, so this block fills row 1. The count of 11 covers columns 0 to 10,
        ' one more column than row 0.
        gbytCSボルト長さ数(intCount) = 11            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 5
        gsngCSボルト長さ(intCount, 1) = 6
        gsngCSボルト長さ(intCount, 2) = 8
        gsngCSボルト長さ(intCount, 3) = 10
        gsngCSボルト長さ(intCount, 4) = 12
        gsngCSボルト長さ(intCount, 5) = 15
        gsngCSボルト長さ(intCount, 6) = 16
        gsngCSボルト長さ(intCount, 7) = 18
        gsngCSボルト長さ(intCount, 8) = 20
        gsngCSボルト長さ(intCount, 9) = 25
        gsngCSボルト長さ(intCount, 10) = 30

        ' M3
        intCount = intCount + 1
        ' Row 2 stores 12 lengths from 6 to 40. Its columns 0 to 9 repeat the lengths row 1 has at
        ' columns 2 to 11: 8, 10, 12, 15, 16, 18, 20, 25, 30.
        gbytCSボルト長さ数(intCount) = 12             ' 配列数
        gsngCSボルト長さ(intCount, 0) = 6
        gsngCSボルト長さ(intCount, 1) = 8
        gsngCSボルト長さ(intCount, 2) = 10
        gsngCSボルト長さ(intCount, 3) = 12
        gsngCSボルト長さ(intCount, 4) = 15
        gsngCSボルト長さ(intCount, 5) = 16
        gsngCSボルト長さ(intCount, 6) = 18
        gsngCSボルト長さ(intCount, 7) = 20
        gsngCSボルト長さ(intCount, 8) = 25
        gsngCSボルト長さ(intCount, 9) = 30
        gsngCSボルト長さ(intCount, 10) = 35
        gsngCSボルト長さ(intCount, 11) = 40

        ' M4
        intCount = intCount + 1
        ' Row 3 holds 14 lengths. The step between lengths widens from 2 or 3 at the short end to
        ' 5 above 25.
        gbytCSボルト長さ数(intCount) = 14            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 8
        gsngCSボルト長さ(intCount, 1) = 10
        gsngCSボルト長さ(intCount, 2) = 12
        gsngCSボルト長さ(intCount, 3) = 15
        gsngCSボルト長さ(intCount, 4) = 16
        gsngCSボルト長さ(intCount, 5) = 18
        gsngCSボルト長さ(intCount, 6) = 20
        gsngCSボルト長さ(intCount, 7) = 22
        gsngCSボルト長さ(intCount, 8) = 25
        gsngCSボルト長さ(intCount, 9) = 30
        gsngCSボルト長さ(intCount, 10) = 35
        gsngCSボルト長さ(intCount, 11) = 40
        gsngCSボルト長さ(intCount, 12) = 45
        gsngCSボルト長さ(intCount, 13) = 50

        ' M5
        intCount = intCount + 1
        ' Row 4 has 15 lengths, from 10 to 60. Past 25 each length is 5 more than the one before.
        gbytCSボルト長さ数(intCount) = 15            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 10
        gsngCSボルト長さ(intCount, 1) = 12
        gsngCSボルト長さ(intCount, 2) = 15
        gsngCSボルト長さ(intCount, 3) = 16
        gsngCSボルト長さ(intCount, 4) = 18
        gsngCSボルト長さ(intCount, 5) = 20
        gsngCSボルト長さ(intCount, 6) = 22
        gsngCSボルト長さ(intCount, 7) = 25
        gsngCSボルト長さ(intCount, 8) = 30
        gsngCSボルト長さ(intCount, 9) = 35
        gsngCSボルト長さ(intCount, 10) = 40
        gsngCSボルト長さ(intCount, 11) = 45
        gsngCSボルト長さ(intCount, 12) = 50
        gsngCSボルト長さ(intCount, 13) = 55
        gsngCSボルト長さ(intCount, 14) = 60

        ' M6
        intCount = intCount + 1
        ' Row 5 stores 17 lengths. Its last step, from 70 to 80, is 10 rather than 5.
        gbytCSボルト長さ数(intCount) = 17            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 12
        gsngCSボルト長さ(intCount, 1) = 15
        gsngCSボルト長さ(intCount, 2) = 16
        gsngCSボルト長さ(intCount, 3) = 18
        gsngCSボルト長さ(intCount, 4) = 20
        gsngCSボルト長さ(intCount, 5) = 22
        gsngCSボルト長さ(intCount, 6) = 25
        gsngCSボルト長さ(intCount, 7) = 30
        gsngCSボルト長さ(intCount, 8) = 35
        gsngCSボルト長さ(intCount, 9) = 40
        gsngCSボルト長さ(intCount, 10) = 45
        gsngCSボルト長さ(intCount, 11) = 50
        gsngCSボルト長さ(intCount, 12) = 55
        gsngCSボルト長さ(intCount, 13) = 60
        gsngCSボルト長さ(intCount, 14) = 65
        gsngCSボルト長さ(intCount, 15) = 70
        gsngCSボルト長さ(intCount, 16) = 80

        ' M8
        intCount = intCount + 1
        ' Row 6 also has a count of 17, but it runs from 16 to 100. Equal counts do not mean equal
        ' lengths, so each row must be read with its own values.
        gbytCSボルト長さ数(intCount) = 17            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 16
        gsngCSボルト長さ(intCount, 1) = 20
        gsngCSボルト長さ(intCount, 2) = 22
        gsngCSボルト長さ(intCount, 3) = 25
        gsngCSボルト長さ(intCount, 4) = 30
        gsngCSボルト長さ(intCount, 5) = 35
        gsngCSボルト長さ(intCount, 6) = 40
        gsngCSボルト長さ(intCount, 7) = 45
        gsngCSボルト長さ(intCount, 8) = 50
        gsngCSボルト長さ(intCount, 9) = 55
        gsngCSボルト長さ(intCount, 10) = 60
        gsngCSボルト長さ(intCount, 11) = 65
        gsngCSボルト長さ(intCount, 12) = 70
        gsngCSボルト長さ(intCount, 13) = 75
        gsngCSボルト長さ(intCount, 14) = 80
        gsngCSボルト長さ(intCount, 15) = 90
        gsngCSボルト長さ(intCount, 16) = 100

        ' M10
        intCount = intCount + 1
        ' Row 7 has 18 lengths, the first row to reach 18. The second dimension of gsngCSボルト長さ
        ' must therefore allow column 17 by this point.
        gbytCSボルト長さ数(intCount) = 18            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 20
        gsngCSボルト長さ(intCount, 1) = 22
        gsngCSボルト長さ(intCount, 2) = 25
        gsngCSボルト長さ(intCount, 3) = 30
        gsngCSボルト長さ(intCount, 4) = 35
        gsngCSボルト長さ(intCount, 5) = 40
        gsngCSボルト長さ(intCount, 6) = 45
        gsngCSボルト長さ(intCount, 7) = 50
        gsngCSボルト長さ(intCount, 8) = 55
        gsngCSボルト長さ(intCount, 9) = 60
        gsngCSボルト長さ(intCount, 10) = 65
        gsngCSボルト長さ(intCount, 11) = 70
        gsngCSボルト長さ(intCount, 12) = 75
        gsngCSボルト長さ(intCount, 13) = 80
        gsngCSボルト長さ(intCount, 14) = 90
        gsngCSボルト長さ(intCount, 15) = 100
        gsngCSボルト長さ(intCount, 16) = 110
        gsngCSボルト長さ(intCount, 17) = 120

        ' M12
        intCount = intCount + 1
        gbytCSボルト長さ数(intCount) = 18            ' 配列数
        ' Row 8 keeps the count of 18 but starts at 25 instead of 20, ending at 140 after steps of
        ' 10 from 80.
        gsngCSボルト長さ(intCount, 0) = 25
        gsngCSボルト長さ(intCount, 1) = 30
        gsngCSボルト長さ(intCount, 2) = 35
        gsngCSボルト長さ(intCount, 3) = 40
        gsngCSボルト長さ(intCount, 4) = 45
        gsngCSボルト長さ(intCount, 5) = 50
        gsngCSボルト長さ(intCount, 6) = 55
        gsngCSボルト長さ(intCount, 7) = 60
        gsngCSボルト長さ(intCount, 8) = 65
        gsngCSボルト長さ(intCount, 9) = 70
        gsngCSボルト長さ(intCount, 10) = 75
        gsngCSボルト長さ(intCount, 11) = 80
        gsngCSボルト長さ(intCount, 12) = 90
        gsngCSボルト長さ(intCount, 13) = 100
        gsngCSボルト長さ(intCount, 14) = 110
        gsngCSボルト長さ(intCount, 15) = 120
        gsngCSボルト長さ(intCount, 16) = 130
        gsngCSボルト長さ(intCount, 17) = 140


        ' M14
        intCount = intCount + 1
        ' Row 9 is the first with 20 lengths, so columns 0 to 19 are filled. Its columns 0 to 17
        ' hold the same lengths as row 8, and 150 and 160 are added at the end.
        gbytCSボルト長さ数(intCount) = 20            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 25
        gsngCSボルト長さ(intCount, 1) = 30
        gsngCSボルト長さ(intCount, 2) = 35
        gsngCSボルト長さ(intCount, 3) = 40
        gsngCSボルト長さ(intCount, 4) = 45
        gsngCSボルト長さ(intCount, 5) = 50
        gsngCSボルト長さ(intCount, 6) = 55
        gsngCSボルト長さ(intCount, 7) = 60
        gsngCSボルト長さ(intCount, 8) = 65
        gsngCSボルト長さ(intCount, 9) = 70
        gsngCSボルト長さ(intCount, 10) = 75
        gsngCSボルト長さ(intCount, 11) = 80
        gsngCSボルト長さ(intCount, 12) = 90
        gsngCSボルト長さ(intCount, 13) = 100
        gsngCSボルト長さ(intCount, 14) = 110
        gsngCSボルト長さ(intCount, 15) = 120
        gsngCSボルト長さ(intCount, 16) = 130
        gsngCSボルト長さ(intCount, 17) = 140
        gsngCSボルト長さ(intCount, 18) = 150
        gsngCSボルト長さ(intCount, 19) = 160


        ' M16
        intCount = intCount + 1
        ' Row 10 has 20 lengths, ending with steps of 20: 160, 180, 200.
        gbytCSボルト長さ数(intCount) = 20            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 30
        gsngCSボルト長さ(intCount, 1) = 35
        gsngCSボルト長さ(intCount, 2) = 40
        gsngCSボルト長さ(intCount, 3) = 45
        gsngCSボルト長さ(intCount, 4) = 50
        gsngCSボルト長さ(intCount, 5) = 55
        gsngCSボルト長さ(intCount, 6) = 60
        gsngCSボルト長さ(intCount, 7) = 65
        gsngCSボルト長さ(intCount, 8) = 70
        gsngCSボルト長さ(intCount, 9) = 80
        gsngCSボルト長さ(intCount, 10) = 90
        gsngCSボルト長さ(intCount, 11) = 100
        gsngCSボルト長さ(intCount, 12) = 110
        gsngCSボルト長さ(intCount, 13) = 120
        gsngCSボルト長さ(intCount, 14) = 130
        gsngCSボルト長さ(intCount, 15) = 140
        gsngCSボルト長さ(intCount, 16) = 150
        gsngCSボルト長さ(intCount, 17) = 160
        gsngCSボルト長さ(intCount, 18) = 180
        gsngCSボルト長さ(intCount, 19) = 200


        ' M18
        intCount = intCount + 1
        ' Row 11 stores the same 20 lengths as row 10, from 30 to 200.
        gbytCSボルト長さ数(intCount) = 20            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 30
        gsngCSボルト長さ(intCount, 1) = 35
        gsngCSボルト長さ(intCount, 2) = 40
        gsngCSボルト長さ(intCount, 3) = 45
        gsngCSボルト長さ(intCount, 4) = 50
        gsngCSボルト長さ(intCount, 5) = 55
        gsngCSボルト長さ(intCount, 6) = 60
        gsngCSボルト長さ(intCount, 7) = 65
        gsngCSボルト長さ(intCount, 8) = 70
        gsngCSボルト長さ(intCount, 9) = 80
        gsngCSボルト長さ(intCount, 10) = 90
        gsngCSボルト長さ(intCount, 11) = 100
        gsngCSボルト長さ(intCount, 12) = 110
        gsngCSボルト長さ(intCount, 13) = 120
        gsngCSボルト長さ(intCount, 14) = 130
        gsngCSボルト長さ(intCount, 15) = 140
        gsngCSボルト長さ(intCount, 16) = 150
        gsngCSボルト長さ(intCount, 17) = 160
        gsngCSボルト長さ(intCount, 18) = 180
        gsngCSボルト長さ(intCount, 19) = 200


        ' M20
        intCount = intCount + 1
        ' Row 12 has 18 lengths, from 40 to 200.
        gbytCSボルト長さ数(intCount) = 18            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 40
        gsngCSボルト長さ(intCount, 1) = 45
        gsngCSボルト長さ(intCount, 2) = 50
        gsngCSボルト長さ(intCount, 3) = 55
        gsngCSボルト長さ(intCount, 4) = 60
        gsngCSボルト長さ(intCount, 5) = 65
        gsngCSボルト長さ(intCount, 6) = 70
        gsngCSボルト長さ(intCount, 7) = 80
        gsngCSボルト長さ(intCount, 8) = 90
        gsngCSボルト長さ(intCount, 9) = 100
        gsngCSボルト長さ(intCount, 10) = 110
        gsngCSボルト長さ(intCount, 11) = 120
        gsngCSボルト長さ(intCount, 12) = 130
        gsngCSボルト長さ(intCount, 13) = 140
        gsngCSボルト長さ(intCount, 14) = 150
        gsngCSボルト長さ(intCount, 15) = 160
        gsngCSボルト長さ(intCount, 16) = 180
        gsngCSボルト長さ(intCount, 17) = 200


        intCount = intCount + 1
        ' Counting from row 0, this block fills row 13. It writes the same count and the same
        ' lengths as row 12, from 40 to 200.
        gbytCSボルト長さ数(intCount) = 18            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 40
        gsngCSボルト長さ(intCount, 1) = 45
        gsngCSボルト長さ(intCount, 2) = 50
        gsngCSボルト長さ(intCount, 3) = 55
        gsngCSボルト長さ(intCount, 4) = 60
        gsngCSボルト長さ(intCount, 5) = 65
        gsngCSボルト長さ(intCount, 6) = 70
        gsngCSボルト長さ(intCount, 7) = 80
        gsngCSボルト長さ(intCount, 8) = 90
        gsngCSボルト長さ(intCount, 9) = 100
        gsngCSボルト長さ(intCount, 10) = 110
        gsngCSボルト長さ(intCount, 11) = 120
        gsngCSボルト長さ(intCount, 12) = 130
        gsngCSボルト長さ(intCount, 13) = 140
        gsngCSボルト長さ(intCount, 14) = 150
        gsngCSボルト長さ(intCount, 15) = 160
        gsngCSボルト長さ(intCount, 16) = 180
        gsngCSボルト長さ(intCount, 17) = 200


        ' M22
        intCount = intCount + 1
        ' Row 14 has 20 lengths, from 50 up to 280. Above 200 the step becomes 20: 220, 240, 260,
        ' 280.
        gbytCSボルト長さ数(intCount) = 20            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 50
        gsngCSボルト長さ(intCount, 1) = 55
        gsngCSボルト長さ(intCount, 2) = 60
        gsngCSボルト長さ(intCount, 3) = 65
        gsngCSボルト長さ(intCount, 4) = 70
        gsngCSボルト長さ(intCount, 5) = 80
        gsngCSボルト長さ(intCount, 6) = 90
        gsngCSボルト長さ(intCount, 7) = 100
        gsngCSボルト長さ(intCount, 8) = 110
        gsngCSボルト長さ(intCount, 9) = 120
        gsngCSボルト長さ(intCount, 10) = 130
        gsngCSボルト長さ(intCount, 11) = 140
        gsngCSボルト長さ(intCount, 12) = 150
        gsngCSボルト長さ(intCount, 13) = 160
        gsngCSボルト長さ(intCount, 14) = 180
        gsngCSボルト長さ(intCount, 15) = 200
        gsngCSボルト長さ(intCount, 16) = 220
        gsngCSボルト長さ(intCount, 17) = 240
        gsngCSボルト長さ(intCount, 18) = 260
        gsngCSボルト長さ(intCount, 19) = 280


        ' M24
        intCount = intCount + 1
        ' Row 15 has 17 lengths, from 45 to 200. It starts at a lower length than row 14.
        gbytCSボルト長さ数(intCount) = 17            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 45
        gsngCSボルト長さ(intCount, 1) = 50
        gsngCSボルト長さ(intCount, 2) = 55
        gsngCSボルト長さ(intCount, 3) = 60
        gsngCSボルト長さ(intCount, 4) = 65
        gsngCSボルト長さ(intCount, 5) = 70
        gsngCSボルト長さ(intCount, 6) = 80
        gsngCSボルト長さ(intCount, 7) = 90
        gsngCSボルト長さ(intCount, 8) = 100
        gsngCSボルト長さ(intCount, 9) = 110
        gsngCSボルト長さ(intCount, 10) = 120
        gsngCSボルト長さ(intCount, 11) = 130
        gsngCSボルト長さ(intCount, 12) = 140
        gsngCSボルト長さ(intCount, 13) = 150
        gsngCSボルト長さ(intCount, 14) = 160
        gsngCSボルト長さ(intCount, 15) = 180
        gsngCSボルト長さ(intCount, 16) = 200


        ' M27
        intCount = intCount + 1
        ' Row 16 has 21 lengths, so columns 0 to 20 are written. It ends at 300.
        gbytCSボルト長さ数(intCount) = 21            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 60
        gsngCSボルト長さ(intCount, 1) = 65
        gsngCSボルト長さ(intCount, 2) = 70
        gsngCSボルト長さ(intCount, 3) = 80
        gsngCSボルト長さ(intCount, 4) = 90
        gsngCSボルト長さ(intCount, 5) = 100
        gsngCSボルト長さ(intCount, 6) = 110
        gsngCSボルト長さ(intCount, 7) = 120
        gsngCSボルト長さ(intCount, 8) = 130
        gsngCSボルト長さ(intCount, 9) = 140
        gsngCSボルト長さ(intCount, 10) = 150
        gsngCSボルト長さ(intCount, 11) = 160
        gsngCSボルト長さ(intCount, 12) = 170
        gsngCSボルト長さ(intCount, 13) = 180
        gsngCSボルト長さ(intCount, 14) = 190
        gsngCSボルト長さ(intCount, 15) = 200
        gsngCSボルト長さ(intCount, 16) = 220
        gsngCSボルト長さ(intCount, 17) = 240
        gsngCSボルト長さ(intCount, 18) = 260
        gsngCSボルト長さ(intCount, 19) = 280
        gsngCSボルト長さ(intCount, 20) = 300

        ' M30
        intCount = intCount + 1
        ' Row 17 has 22 lengths, the most of any row in this table. The second dimension of
        ' gsngCSボルト長さ must therefore allow column 21.
        gbytCSボルト長さ数(intCount) = 22            ' 配列数
        gsngCSボルト長さ(intCount, 0) = 55
        gsngCSボルト長さ(intCount, 1) = 60
        gsngCSボルト長さ(intCount, 2) = 65
        gsngCSボルト長さ(intCount, 3) = 70
        gsngCSボルト長さ(intCount, 4) = 80
        gsngCSボルト長さ(intCount, 5) = 90
        gsngCSボルト長さ(intCount, 6) = 100
        gsngCSボルト長さ(intCount, 7) = 110
        gsngCSボルト長さ(intCount, 8) = 120
        gsngCSボルト長さ(intCount, 9) = 130
        gsngCSボルト長さ(intCount, 10) = 140
        gsngCSボルト長さ(intCount, 11) = 150
        gsngCSボルト長さ(intCount, 12) = 160
        gsngCSボルト長さ(intCount, 13) = 170
        gsngCSボルト長さ(intCount, 14) = 180
        gsngCSボルト長さ(intCount, 15) = 190
        gsngCSボルト長さ(intCount, 16) = 200
        gsngCSボルト長さ(intCount, 17) = 220
        gsngCSボルト長さ(intCount, 18) = 240
        gsngCSボルト長さ(intCount, 19) = 260
        gsngCSボルト長さ(intCount, 20) = 280
        gsngCSボルト長さ(intCount, 21) = 300
        ' After this increment intCount is 18, the number of CS rows filled above (rows 0 to 17).
        ' The hex-bolt length section sets it back to 0 before using it again.
        intCount = intCount + 1

        ' *** 六角棒レンチ用六角ボルト ***

        ' M3
        With gstu六角サイズ(0)
            ' In each gstu六角サイズ entry, 底径 < ネジ径 < ヘッド径, and ヘッド長さ is less than ネジ径. Here that is
            ' 2.5 < 3 < 6.4, with a head length of 2. Fifteen entries are written, at indices 0 to
            ' 14.
            .sngネジ径 = 3
            .sng底径 = 2.5
            .sngヘッド径 = 6.4
            .sngヘッド長さ = 2
        End With

        ' M4
        With gstu六角サイズ(1)
            ' Index 1: ヘッド径 8.1 is a little over twice ネジ径 4, and ヘッド長さ 2.8 is 0.7 of it. The
            ' table stores these ratios as literals rather than computing them, so each row has to
            ' be edited on its own.
            .sngネジ径 = 4
            .sng底径 = 3.2
            .sngヘッド径 = 8.1
            .sngヘッド長さ = 2.8
        End With

        ' M5
        With gstu六角サイズ(2)
            .sngネジ径 = 5
            .sng底径 = 4.1
            .sngヘッド径 = 9.2
            .sngヘッド長さ = 3.5
        End With

        ' M6
        With gstu六角サイズ(3)
            .sngネジ径 = 6
            .sng底径 = 4.9
            .sngヘッド径 = 11.5
            .sngヘッド長さ = 4
        End With

        ' M8
        With gstu六角サイズ(4)
            .sngネジ径 = 8
            .sng底径 = 6.6
            .sngヘッド径 = 15
            .sngヘッド長さ = 5.5
        End With

        ' M10
        With gstu六角サイズ(5)
            ' Index 5: ネジ径 10 with 底径 8.4, a difference of 1.6, and a head 19.6 across and 7 long.
            .sngネジ径 = 10
            .sng底径 = 8.4
            .sngヘッド径 = 19.6
            .sngヘッド長さ = 7
        End With

        ' M12
        With gstu六角サイズ(6)
            .sngネジ径 = 12
            .sng底径 = 10.1
            .sngヘッド径 = 21.9
            .sngヘッド長さ = 8
        End With

        ' M14
        With gstu六角サイズ(7)
            .sngネジ径 = 14
            .sng底径 = 11.8
            .sngヘッド径 = 25.4
            .sngヘッド長さ = 9
        End With

        ' M16
        With gstu六角サイズ(8)
            .sngネジ径 = 16
            .sng底径 = 13.8
            .sngヘッド径 = 27.7
            .sngヘッド長さ = 10
        End With

        ' M18
        With gstu六角サイズ(9)
            .sngネジ径 = 18
            .sng底径 = 15.3
            .sngヘッド径 = 31.2
            .sngヘッド長さ = 12
        End With

        ' M20
        With gstu六角サイズ(10)
            .sngネジ径 = 20
            .sng底径 = 17.3
            .sngヘッド径 = 34.6
            .sngヘッド長さ = 13
        End With

        ' M22
        With gstu六角サイズ(11)
            .sngネジ径 = 22
            .sng底径 = 19.3
            .sngヘッド径 = 37
            .sngヘッド長さ = 14
        End With

        ' M24
        With gstu六角サイズ(12)
            .sngネジ径 = 24
            .sng底径 = 20.6
            .sngヘッド径 = 41.6
            .sngヘッド長さ = 15
        End With

        ' M30
        With gstu六角サイズ(13)
            ' Index 13 jumps from ネジ径 24 (index 12) to 30, with no entry between them. Code that
            ' assumes steps of equal size between indices would be wrong for this table.
            .sngネジ径 = 30
            .sng底径 = 26.2
            .sngヘッド径 = 45
            .sngヘッド長さ = 19
        End With

        ' M36
        With gstu六角サイズ(14)
            ' Index 14 is the last gstu六角サイズ entry: ネジ径 36, with the largest head in the table at
            ' 63.5 across and 23 long.
            .sngネジ径 = 36
            .sng底径 = 31.7
            .sngヘッド径 = 63.5
            .sngヘッド長さ = 23
        End With


        '   M3
        intCount = 0
        ' The hex-bolt length table starts at row 0 again, because intCount was reset just before.
        ' Row 0 stores 14 lengths from 6 to 35, written at columns 0 to 13.
        gbyt六角ボルト長さ数(intCount) = 14                   ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 6
        gsng六角ボルト長さ(intCount, 1) = 8
        gsng六角ボルト長さ(intCount, 2) = 10
        gsng六角ボルト長さ(intCount, 3) = 12
        gsng六角ボルト長さ(intCount, 4) = 14
        gsng六角ボルト長さ(intCount, 5) = 15
        gsng六角ボルト長さ(intCount, 6) = 16
        gsng六角ボルト長さ(intCount, 7) = 18
        gsng六角ボルト長さ(intCount, 8) = 20
        gsng六角ボルト長さ(intCount, 9) = 22
        gsng六角ボルト長さ(intCount, 10) = 25
        gsng六角ボルト長さ(intCount, 11) = 28
        gsng六角ボルト長さ(intCount, 12) = 30
        gsng六角ボルト長さ(intCount, 13) = 35

        '   M4
        intCount = intCount + 1
        ' Row 1 has 13 lengths, one fewer than row 0, running from 8 to 50.
        gbyt六角ボルト長さ数(intCount) = 13                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 8
        gsng六角ボルト長さ(intCount, 1) = 10
        gsng六角ボルト長さ(intCount, 2) = 12
        gsng六角ボルト長さ(intCount, 3) = 15
        gsng六角ボルト長さ(intCount, 4) = 16
        gsng六角ボルト長さ(intCount, 5) = 18
        gsng六角ボルト長さ(intCount, 6) = 20
        gsng六角ボルト長さ(intCount, 7) = 25
        gsng六角ボルト長さ(intCount, 8) = 30
        gsng六角ボルト長さ(intCount, 9) = 35
        gsng六角ボルト長さ(intCount, 10) = 40
        gsng六角ボルト長さ(intCount, 11) = 45
        gsng六角ボルト長さ(intCount, 12) = 50

        '   M5
        intCount = intCount + 1
        ' Row 2 repeats row 1 exactly: 13 lengths from 8 to 50.
        gbyt六角ボルト長さ数(intCount) = 13                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 8
        gsng六角ボルト長さ(intCount, 1) = 10
        gsng六角ボルト長さ(intCount, 2) = 12
        gsng六角ボルト長さ(intCount, 3) = 15
        gsng六角ボルト長さ(intCount, 4) = 16
        gsng六角ボルト長さ(intCount, 5) = 18
        gsng六角ボルト長さ(intCount, 6) = 20
        gsng六角ボルト長さ(intCount, 7) = 25
        gsng六角ボルト長さ(intCount, 8) = 30
        gsng六角ボルト長さ(intCount, 9) = 35
        gsng六角ボルト長さ(intCount, 10) = 40
        gsng六角ボルト長さ(intCount, 11) = 45
        gsng六角ボルト長さ(intCount, 12) = 50

        '   M6
        intCount = intCount + 1
        ' Row 3 has 17 lengths, from 10 to 75, the most in this table. The second dimension of
        ' gsng六角ボルト長さ must therefore allow column 16.
        gbyt六角ボルト長さ数(intCount) = 17                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 10
        gsng六角ボルト長さ(intCount, 1) = 12
        gsng六角ボルト長さ(intCount, 2) = 15
        gsng六角ボルト長さ(intCount, 3) = 16
        gsng六角ボルト長さ(intCount, 4) = 18
        gsng六角ボルト長さ(intCount, 5) = 20
        gsng六角ボルト長さ(intCount, 6) = 25
        gsng六角ボルト長さ(intCount, 7) = 30
        gsng六角ボルト長さ(intCount, 8) = 35
        gsng六角ボルト長さ(intCount, 9) = 40
        gsng六角ボルト長さ(intCount, 10) = 45
        gsng六角ボルト長さ(intCount, 11) = 50
        gsng六角ボルト長さ(intCount, 12) = 55
        gsng六角ボルト長さ(intCount, 13) = 60
        gsng六角ボルト長さ(intCount, 14) = 65
        gsng六角ボルト長さ(intCount, 15) = 70
        gsng六角ボルト長さ(intCount, 16) = 75

        '   M8
        intCount = intCount + 1
        ' Row 4 stores the same 17 lengths as row 3.
        gbyt六角ボルト長さ数(intCount) = 17                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 10
        gsng六角ボルト長さ(intCount, 1) = 12
        gsng六角ボルト長さ(intCount, 2) = 15
        gsng六角ボルト長さ(intCount, 3) = 16
        gsng六角ボルト長さ(intCount, 4) = 18
        gsng六角ボルト長さ(intCount, 5) = 20
        gsng六角ボルト長さ(intCount, 6) = 25
        gsng六角ボルト長さ(intCount, 7) = 30
        gsng六角ボルト長さ(intCount, 8) = 35
        gsng六角ボルト長さ(intCount, 9) = 40
        gsng六角ボルト長さ(intCount, 10) = 45
        gsng六角ボルト長さ(intCount, 11) = 50
        gsng六角ボルト長さ(intCount, 12) = 55
        gsng六角ボルト長さ(intCount, 13) = 60
        gsng六角ボルト長さ(intCount, 14) = 65
        gsng六角ボルト長さ(intCount, 15) = 70
        gsng六角ボルト長さ(intCount, 16) = 75

        '   M10
        intCount = intCount + 1
        ' Row 5 has 15 lengths, starting at 15 and ending at 75.
        gbyt六角ボルト長さ数(intCount) = 15                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 15
        gsng六角ボルト長さ(intCount, 1) = 16
        gsng六角ボルト長さ(intCount, 2) = 18
        gsng六角ボルト長さ(intCount, 3) = 20
        gsng六角ボルト長さ(intCount, 4) = 25
        gsng六角ボルト長さ(intCount, 5) = 30
        gsng六角ボルト長さ(intCount, 6) = 35
        gsng六角ボルト長さ(intCount, 7) = 40
        gsng六角ボルト長さ(intCount, 8) = 45
        gsng六角ボルト長さ(intCount, 9) = 50
        gsng六角ボルト長さ(intCount, 10) = 55
        gsng六角ボルト長さ(intCount, 11) = 60
        gsng六角ボルト長さ(intCount, 12) = 65
        gsng六角ボルト長さ(intCount, 13) = 70
        gsng六角ボルト長さ(intCount, 14) = 75

        '   M12
        intCount = intCount + 1
        ' Row 6 has 12 lengths, from 20 to 75 in steps of 5.
        gbyt六角ボルト長さ数(intCount) = 12                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 20
        gsng六角ボルト長さ(intCount, 1) = 25
        gsng六角ボルト長さ(intCount, 2) = 30
        gsng六角ボルト長さ(intCount, 3) = 35
        gsng六角ボルト長さ(intCount, 4) = 40
        gsng六角ボルト長さ(intCount, 5) = 45
        gsng六角ボルト長さ(intCount, 6) = 50
        gsng六角ボルト長さ(intCount, 7) = 55
        gsng六角ボルト長さ(intCount, 8) = 60
        gsng六角ボルト長さ(intCount, 9) = 65
        gsng六角ボルト長さ(intCount, 10) = 70
        gsng六角ボルト長さ(intCount, 11) = 75


        '   M14
        intCount = intCount + 1
        ' Row 7 has 15 lengths. Above 80 the step becomes 10: 90, 100.
        gbyt六角ボルト長さ数(intCount) = 15                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 20
        gsng六角ボルト長さ(intCount, 1) = 25
        gsng六角ボルト長さ(intCount, 2) = 30
        gsng六角ボルト長さ(intCount, 3) = 35
        gsng六角ボルト長さ(intCount, 4) = 40
        gsng六角ボルト長さ(intCount, 5) = 45
        gsng六角ボルト長さ(intCount, 6) = 50
        gsng六角ボルト長さ(intCount, 7) = 55
        gsng六角ボルト長さ(intCount, 8) = 60
        gsng六角ボルト長さ(intCount, 9) = 65
        gsng六角ボルト長さ(intCount, 10) = 70
        gsng六角ボルト長さ(intCount, 11) = 75
        gsng六角ボルト長さ(intCount, 12) = 80
        gsng六角ボルト長さ(intCount, 13) = 90
        gsng六角ボルト長さ(intCount, 14) = 100


        intCount = intCount + 1
        ' Counting from row 0, this block fills row 8. Its 15 lengths are the same as row 7's.
        gbyt六角ボルト長さ数(intCount) = 15                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 20
        gsng六角ボルト長さ(intCount, 1) = 25
        gsng六角ボルト長さ(intCount, 2) = 30
        gsng六角ボルト長さ(intCount, 3) = 35
        gsng六角ボルト長さ(intCount, 4) = 40
        gsng六角ボルト長さ(intCount, 5) = 45
        gsng六角ボルト長さ(intCount, 6) = 50
        gsng六角ボルト長さ(intCount, 7) = 55
        gsng六角ボルト長さ(intCount, 8) = 60
        gsng六角ボルト長さ(intCount, 9) = 65
        gsng六角ボルト長さ(intCount, 10) = 70
        gsng六角ボルト長さ(intCount, 11) = 75
        gsng六角ボルト長さ(intCount, 12) = 80
        gsng六角ボルト長さ(intCount, 13) = 90
        gsng六角ボルト長さ(intCount, 14) = 100


        '   M16
        intCount = intCount + 1
        ' Row 9 has 16 lengths, from 25 to 100 in even steps of 5, 85 and 95 included.
        gbyt六角ボルト長さ数(intCount) = 16                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 25
        gsng六角ボルト長さ(intCount, 1) = 30
        gsng六角ボルト長さ(intCount, 2) = 35
        gsng六角ボルト長さ(intCount, 3) = 40
        gsng六角ボルト長さ(intCount, 4) = 45
        gsng六角ボルト長さ(intCount, 5) = 50
        gsng六角ボルト長さ(intCount, 6) = 55
        gsng六角ボルト長さ(intCount, 7) = 60
        gsng六角ボルト長さ(intCount, 8) = 65
        gsng六角ボルト長さ(intCount, 9) = 70
        gsng六角ボルト長さ(intCount, 10) = 75
        gsng六角ボルト長さ(intCount, 11) = 80
        gsng六角ボルト長さ(intCount, 12) = 85
        gsng六角ボルト長さ(intCount, 13) = 90
        gsng六角ボルト長さ(intCount, 14) = 95
        gsng六角ボルト長さ(intCount, 15) = 100

        '   M18
        intCount = intCount + 1
        ' Row 10 has 15 lengths, from 30 to 100 in steps of 5.
        gbyt六角ボルト長さ数(intCount) = 15                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 30
        gsng六角ボルト長さ(intCount, 1) = 35
        gsng六角ボルト長さ(intCount, 2) = 40
        gsng六角ボルト長さ(intCount, 3) = 45
        gsng六角ボルト長さ(intCount, 4) = 50
        gsng六角ボルト長さ(intCount, 5) = 55
        gsng六角ボルト長さ(intCount, 6) = 60
        gsng六角ボルト長さ(intCount, 7) = 65
        gsng六角ボルト長さ(intCount, 8) = 70
        gsng六角ボルト長さ(intCount, 9) = 75
        gsng六角ボルト長さ(intCount, 10) = 80
        gsng六角ボルト長さ(intCount, 11) = 85
        gsng六角ボルト長さ(intCount, 12) = 90
        gsng六角ボルト長さ(intCount, 13) = 95
        gsng六角ボルト長さ(intCount, 14) = 100


        '   M20
        intCount = intCount + 1
        ' Row 11 has 13 lengths, stepping by 5 up to 80 and then by 10 to 100.
        gbyt六角ボルト長さ数(intCount) = 13                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 30
        gsng六角ボルト長さ(intCount, 1) = 35
        gsng六角ボルト長さ(intCount, 2) = 40
        gsng六角ボルト長さ(intCount, 3) = 45
        gsng六角ボルト長さ(intCount, 4) = 50
        gsng六角ボルト長さ(intCount, 5) = 55
        gsng六角ボルト長さ(intCount, 6) = 60
        gsng六角ボルト長さ(intCount, 7) = 65
        gsng六角ボルト長さ(intCount, 8) = 70
        gsng六角ボルト長さ(intCount, 9) = 75
        gsng六角ボルト長さ(intCount, 10) = 80
        gsng六角ボルト長さ(intCount, 11) = 90
        gsng六角ボルト長さ(intCount, 12) = 100


        '   M22
        intCount = intCount + 1
        ' Row 12 stores the same 13 lengths as row 11.
        gbyt六角ボルト長さ数(intCount) = 13                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 30
        gsng六角ボルト長さ(intCount, 1) = 35
        gsng六角ボルト長さ(intCount, 2) = 40
        gsng六角ボルト長さ(intCount, 3) = 45
        gsng六角ボルト長さ(intCount, 4) = 50
        gsng六角ボルト長さ(intCount, 5) = 55
        gsng六角ボルト長さ(intCount, 6) = 60
        gsng六角ボルト長さ(intCount, 7) = 65
        gsng六角ボルト長さ(intCount, 8) = 70
        gsng六角ボルト長さ(intCount, 9) = 75
        gsng六角ボルト長さ(intCount, 10) = 80
        gsng六角ボルト長さ(intCount, 11) = 90
        gsng六角ボルト長さ(intCount, 12) = 100


        '   M24
        intCount = intCount + 1
        ' Row 13 has 14 lengths, from 50 to 150. Past 80 the step is 10.
        gbyt六角ボルト長さ数(intCount) = 14                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 50
        gsng六角ボルト長さ(intCount, 1) = 55
        gsng六角ボルト長さ(intCount, 2) = 60
        gsng六角ボルト長さ(intCount, 3) = 65
        gsng六角ボルト長さ(intCount, 4) = 70
        gsng六角ボルト長さ(intCount, 5) = 75
        gsng六角ボルト長さ(intCount, 6) = 80
        gsng六角ボルト長さ(intCount, 7) = 90
        gsng六角ボルト長さ(intCount, 8) = 100
        gsng六角ボルト長さ(intCount, 9) = 110
        gsng六角ボルト長さ(intCount, 10) = 120
        gsng六角ボルト長さ(intCount, 11) = 130
        gsng六角ボルト長さ(intCount, 12) = 140
        gsng六角ボルト長さ(intCount, 13) = 150


        '   M30
        intCount = intCount + 1
        ' Row 14 has 10 lengths, from 70 to 150.
        gbyt六角ボルト長さ数(intCount) = 10                ' 配列数
        gsng六角ボルト長さ(intCount, 0) = 70
        gsng六角ボルト長さ(intCount, 1) = 75
        gsng六角ボルト長さ(intCount, 2) = 80
        gsng六角ボルト長さ(intCount, 3) = 90
        gsng六角ボルト長さ(intCount, 4) = 100
        gsng六角ボルト長さ(intCount, 5) = 110
        gsng六角ボルト長さ(intCount, 6) = 120
        gsng六角ボルト長さ(intCount, 7) = 130
        gsng六角ボルト長さ(intCount, 8) = 140
        gsng六角ボルト長さ(intCount, 9) = 150
        ' intCount is now 15, the number of hex-bolt length rows filled (rows 0 to 14). It is
        ' reset to 0 before the 皿ビス length table.
        intCount = intCount + 1

        ' *** 皿ビス M2～6 ***

        ' M2
        With gstuネジサイズ皿ビス(0)
            ' In each of the seven gstuネジサイズ皿ビス entries, ヘッド径 is exactly twice ネジ径: 4 = 2 × 2
            ' here. The entry at index i also has the same ネジ径 and 沈め穴下径 as gstuネジサイズ(i), for i
            ' from 0 to 6. Changing one of those tables without the other breaks that match.
            .sngネジ径 = 2
            .sng底径 = 1.6
            .sngヘッド径 = 4
            .sngヘッド長さ = 1.2
            .sng沈め穴下径 = 2.6
        End With

        ' M2.5
        With gstuネジサイズ皿ビス(1)
            ' Index 1: ヘッド径 6 = 2 × ネジ径 3, and 沈め穴下径 3.4 equals gstuネジサイズ(1).sng沈め穴下径.
            .sngネジ径 = 3
            .sng底径 = 2.5
            .sngヘッド径 = 6
            .sngヘッド長さ = 1.75
            .sng沈め穴下径 = 3.4
        End With

        ' M3
        With gstuネジサイズ皿ビス(2)
            .sngネジ径 = 4
            .sng底径 = 3.2
            .sngヘッド径 = 8
            .sngヘッド長さ = 2.3
            .sng沈め穴下径 = 4.5
        End With

        ' M4
        With gstuネジサイズ皿ビス(3)
            ' Index 3: ネジ径 5, 底径 4.1, ヘッド径 10 = 2 × 5, and a head length of 2.8.
            .sngネジ径 = 5
            .sng底径 = 4.1
            .sngヘッド径 = 10
            .sngヘッド長さ = 2.8
            .sng沈め穴下径 = 5.5
        End With

        ' M5
        With gstuネジサイズ皿ビス(4)
            .sngネジ径 = 6
            .sng底径 = 4.9
            .sngヘッド径 = 12
            .sngヘッド長さ = 3.4
            .sng沈め穴下径 = 6.5
        End With

        ' M6
        With gstuネジサイズ皿ビス(5)
            ' Index 5: ヘッド径 16 = 2 × ネジ径 8. 沈め穴下径 9 is the same value gstuネジサイズ(5) holds.
            .sngネジ径 = 8
            .sng底径 = 6.6
            .sngヘッド径 = 16
            .sngヘッド長さ = 4.4
            .sng沈め穴下径 = 9
        End With

        ' M8
        With gstuネジサイズ皿ビス(6)
            ' Index 6 is the last 皿ビス size entry. ネジ径 10 and 沈め穴下径 11 match gstuネジサイズ(6).
            .sngネジ径 = 10
            .sng底径 = 8.4
            .sngヘッド径 = 20
            .sngヘッド長さ = 5.4
            .sng沈め穴下径 = 11
        End With


        ' * 皿ビス *

        ' M2
        intCount = 0
        ' The 皿ビス length table starts at row 0. Unlike the other count arrays, these counts have
        ' no trailing note, but the rule is the same: 11 lengths at columns 0 to 10.
        gbyt皿ビス長さ数(intCount) = 11
        gsng皿ビス長さ(intCount, 0) = 4
        gsng皿ビス長さ(intCount, 1) = 5
        gsng皿ビス長さ(intCount, 2) = 6
        gsng皿ビス長さ(intCount, 3) = 8
        gsng皿ビス長さ(intCount, 4) = 10
        gsng皿ビス長さ(intCount, 5) = 12
        gsng皿ビス長さ(intCount, 6) = 14
        gsng皿ビス長さ(intCount, 7) = 15
        gsng皿ビス長さ(intCount, 8) = 16
        gsng皿ビス長さ(intCount, 9) = 18
        gsng皿ビス長さ(intCount, 10) = 20

        ' M2.5
        intCount = intCount + 1
        ' Row 1 adds 25 and 30 after the same run as row 0, for 12 lengths.
        gbyt皿ビス長さ数(intCount) = 12
        gsng皿ビス長さ(intCount, 0) = 5
        gsng皿ビス長さ(intCount, 1) = 6
        gsng皿ビス長さ(intCount, 2) = 8
        gsng皿ビス長さ(intCount, 3) = 10
        gsng皿ビス長さ(intCount, 4) = 12
        gsng皿ビス長さ(intCount, 5) = 14
        gsng皿ビス長さ(intCount, 6) = 15
        gsng皿ビス長さ(intCount, 7) = 16
        gsng皿ビス長さ(intCount, 8) = 18
        gsng皿ビス長さ(intCount, 9) = 20
        gsng皿ビス長さ(intCount, 10) = 25
        gsng皿ビス長さ(intCount, 11) = 30

        ' M3
        intCount = intCount + 1
        ' Row 2 has 13 lengths, from 6 to 40.
        gbyt皿ビス長さ数(intCount) = 13
        gsng皿ビス長さ(intCount, 0) = 6
        gsng皿ビス長さ(intCount, 1) = 8
        gsng皿ビス長さ(intCount, 2) = 10
        gsng皿ビス長さ(intCount, 3) = 12
        gsng皿ビス長さ(intCount, 4) = 14
        gsng皿ビス長さ(intCount, 5) = 15
        gsng皿ビス長さ(intCount, 6) = 16
        gsng皿ビス長さ(intCount, 7) = 18
        gsng皿ビス長さ(intCount, 8) = 20
        gsng皿ビス長さ(intCount, 9) = 25
        gsng皿ビス長さ(intCount, 10) = 30
        gsng皿ビス長さ(intCount, 11) = 35
        gsng皿ビス長さ(intCount, 12) = 40


        ' M4
        intCount = intCount + 1
        ' Row 3 stores 14 lengths, from 8 to 50.
        gbyt皿ビス長さ数(intCount) = 14
        gsng皿ビス長さ(intCount, 0) = 8
        gsng皿ビス長さ(intCount, 1) = 10
        gsng皿ビス長さ(intCount, 2) = 12
        gsng皿ビス長さ(intCount, 3) = 14
        gsng皿ビス長さ(intCount, 4) = 15
        gsng皿ビス長さ(intCount, 5) = 16
        gsng皿ビス長さ(intCount, 6) = 18
        gsng皿ビス長さ(intCount, 7) = 20
        gsng皿ビス長さ(intCount, 8) = 25
        gsng皿ビス長さ(intCount, 9) = 30
        gsng皿ビス長さ(intCount, 10) = 35
        gsng皿ビス長さ(intCount, 11) = 40
        gsng皿ビス長さ(intCount, 12) = 45
        gsng皿ビス長さ(intCount, 13) = 50

        ' M5
        intCount = intCount + 1
        ' Row 4 has 15 lengths, from 10 to 60, the most in this table together with row 5. The
        ' second dimension of gsng皿ビス長さ must therefore allow column 14.
        gbyt皿ビス長さ数(intCount) = 15
        gsng皿ビス長さ(intCount, 0) = 10
        gsng皿ビス長さ(intCount, 1) = 12
        gsng皿ビス長さ(intCount, 2) = 14
        gsng皿ビス長さ(intCount, 3) = 15
        gsng皿ビス長さ(intCount, 4) = 16
        gsng皿ビス長さ(intCount, 5) = 18
        gsng皿ビス長さ(intCount, 6) = 20
        gsng皿ビス長さ(intCount, 7) = 25
        gsng皿ビス長さ(intCount, 8) = 30
        gsng皿ビス長さ(intCount, 9) = 35
        gsng皿ビス長さ(intCount, 10) = 40
        gsng皿ビス長さ(intCount, 11) = 45
        gsng皿ビス長さ(intCount, 12) = 50
        gsng皿ビス長さ(intCount, 13) = 55
        gsng皿ビス長さ(intCount, 14) = 60

        ' M6
        intCount = intCount + 1
        ' Row 5 also has 15 lengths, but from 12 to 80, and it has no 14.
        gbyt皿ビス長さ数(intCount) = 15
        gsng皿ビス長さ(intCount, 0) = 12
        gsng皿ビス長さ(intCount, 1) = 15
        gsng皿ビス長さ(intCount, 2) = 16
        gsng皿ビス長さ(intCount, 3) = 20
        gsng皿ビス長さ(intCount, 4) = 25
        gsng皿ビス長さ(intCount, 5) = 30
        gsng皿ビス長さ(intCount, 6) = 35
        gsng皿ビス長さ(intCount, 7) = 40
        gsng皿ビス長さ(intCount, 8) = 45
        gsng皿ビス長さ(intCount, 9) = 50
        gsng皿ビス長さ(intCount, 10) = 55
        gsng皿ビス長さ(intCount, 11) = 60
        gsng皿ビス長さ(intCount, 12) = 65
        gsng皿ビス長さ(intCount, 13) = 70
        gsng皿ビス長さ(intCount, 14) = 80


        ' M8
        intCount = intCount + 1
        ' Row 6 has 14 lengths, from 20 to 100.
        gbyt皿ビス長さ数(intCount) = 14
        gsng皿ビス長さ(intCount, 0) = 20
        gsng皿ビス長さ(intCount, 1) = 25
        gsng皿ビス長さ(intCount, 2) = 30
        gsng皿ビス長さ(intCount, 3) = 35
        gsng皿ビス長さ(intCount, 4) = 40
        gsng皿ビス長さ(intCount, 5) = 45
        gsng皿ビス長さ(intCount, 6) = 50
        gsng皿ビス長さ(intCount, 7) = 55
        gsng皿ビス長さ(intCount, 8) = 60
        gsng皿ビス長さ(intCount, 9) = 65
        gsng皿ビス長さ(intCount, 10) = 70
        gsng皿ビス長さ(intCount, 11) = 80
        gsng皿ビス長さ(intCount, 12) = 90
        gsng皿ビス長さ(intCount, 13) = 100
        ' intCount is now 7, one past the last 皿ビス length row (row 6). The ホロセット length section
        ' sets it back to 0.
        intCount = intCount + 1


        ' *** ホロセット ***
        ' M2
        gstuホロセットサイズ(0).sngネジ径 = 2
        ' Only ネジ径 and 底径 are written for each ホロセット size, and here they are set field by field
        ' rather than with With. Entries 0 to 6 hold the same pairs as gstuネジサイズ皿ビス 0 to 6.
        ' Entries 1 to 13 hold the same pairs as gstu六角サイズ 0 to 12, one index lower: ネジ径 3 with 底径
        ' 2.5 sits at index 1 here and at index 0 there.
        gstuホロセットサイズ(0).sng底径 = 1.6

        ' M2.5
        gstuホロセットサイズ(1).sngネジ径 = 3
        gstuホロセットサイズ(1).sng底径 = 2.5

        ' M3
        gstuホロセットサイズ(2).sngネジ径 = 4
        gstuホロセットサイズ(2).sng底径 = 3.2

        ' M4
        gstuホロセットサイズ(3).sngネジ径 = 5
        gstuホロセットサイズ(3).sng底径 = 4.1

        ' M5
        gstuホロセットサイズ(4).sngネジ径 = 6
        gstuホロセットサイズ(4).sng底径 = 4.9

        ' M6
        gstuホロセットサイズ(5).sngネジ径 = 8
        gstuホロセットサイズ(5).sng底径 = 6.6

        ' M8
        gstuホロセットサイズ(6).sngネジ径 = 10
        ' Index 6 pairs ネジ径 10 with 底径 8.4, the same pair as gstuネジサイズ皿ビス(6) and gstu六角サイズ(5).
        gstuホロセットサイズ(6).sng底径 = 8.4

        ' M10
        gstuホロセットサイズ(7).sngネジ径 = 12
        gstuホロセットサイズ(7).sng底径 = 10.1

        ' M12
        gstuホロセットサイズ(8).sngネジ径 = 14
        gstuホロセットサイズ(8).sng底径 = 11.8

        ' M14
        gstuホロセットサイズ(9).sngネジ径 = 16
        gstuホロセットサイズ(9).sng底径 = 13.8

        ' M16
        gstuホロセットサイズ(10).sngネジ径 = 18
        gstuホロセットサイズ(10).sng底径 = 15.3

        ' M18
        gstuホロセットサイズ(11).sngネジ径 = 20
        gstuホロセットサイズ(11).sng底径 = 17.3

        ' M20
        gstuホロセットサイズ(12).sngネジ径 = 22
        gstuホロセットサイズ(12).sng底径 = 19.3

        ' M22
        gstuホロセットサイズ(13).sngネジ径 = 24
        ' Index 13 is the last ホロセット size entry: ネジ径 24 with 底径 20.6, as in gstu六角サイズ(12). The
        ' array must accept index 13.
        gstuホロセットサイズ(13).sng底径 = 20.6

        ' M2
        intCount = 0
        ' The ホロセット length table starts at row 0: 7 lengths from 2 to 10, at columns 0 to 6.
        gbytホロセット長さ数(intCount) = 7
        gsngホロセット長さ(intCount, 0) = 2
        gsngホロセット長さ(intCount, 1) = 3
        gsngホロセット長さ(intCount, 2) = 4
        gsngホロセット長さ(intCount, 3) = 5
        gsngホロセット長さ(intCount, 4) = 6
        gsngホロセット長さ(intCount, 5) = 8
        gsngホロセット長さ(intCount, 6) = 10

        ' M2.5
        intCount = intCount + 1
        ' Row 1 has 9 lengths, from 3 to 20.
        gbytホロセット長さ数(intCount) = 9
        gsngホロセット長さ(intCount, 0) = 3
        gsngホロセット長さ(intCount, 1) = 4
        gsngホロセット長さ(intCount, 2) = 5
        gsngホロセット長さ(intCount, 3) = 6
        gsngホロセット長さ(intCount, 4) = 8
        gsngホロセット長さ(intCount, 5) = 10
        gsngホロセット長さ(intCount, 6) = 12
        gsngホロセット長さ(intCount, 7) = 15
        gsngホロセット長さ(intCount, 8) = 20

        ' M3
        intCount = intCount + 1
        ' Row 2 has the same 9 lengths as row 1.
        gbytホロセット長さ数(intCount) = 9
        gsngホロセット長さ(intCount, 0) = 3
        gsngホロセット長さ(intCount, 1) = 4
        gsngホロセット長さ(intCount, 2) = 5
        gsngホロセット長さ(intCount, 3) = 6
        gsngホロセット長さ(intCount, 4) = 8
        gsngホロセット長さ(intCount, 5) = 10
        gsngホロセット長さ(intCount, 6) = 12
        gsngホロセット長さ(intCount, 7) = 15
        gsngホロセット長さ(intCount, 8) = 20

        ' M4
        intCount = intCount + 1
        ' Row 3 has 8 lengths, from 4 to 20.
        gbytホロセット長さ数(intCount) = 8
        gsngホロセット長さ(intCount, 0) = 4
        gsngホロセット長さ(intCount, 1) = 5
        gsngホロセット長さ(intCount, 2) = 6
        gsngホロセット長さ(intCount, 3) = 8
        gsngホロセット長さ(intCount, 4) = 10
        gsngホロセット長さ(intCount, 5) = 12
        gsngホロセット長さ(intCount, 6) = 15
        gsngホロセット長さ(intCount, 7) = 20

        ' M5
        intCount = intCount + 1
        ' Row 4 has 8 lengths, from 5 to 25.
        gbytホロセット長さ数(intCount) = 8
        gsngホロセット長さ(intCount, 0) = 5
        gsngホロセット長さ(intCount, 1) = 6
        gsngホロセット長さ(intCount, 2) = 8
        gsngホロセット長さ(intCount, 3) = 10
        gsngホロセット長さ(intCount, 4) = 12
        gsngホロセット長さ(intCount, 5) = 15
        gsngホロセット長さ(intCount, 6) = 20
        gsngホロセット長さ(intCount, 7) = 25

        ' M6
        intCount = intCount + 1
        ' Row 5 has 8 lengths, from 6 to 30.
        gbytホロセット長さ数(intCount) = 8
        gsngホロセット長さ(intCount, 0) = 6
        gsngホロセット長さ(intCount, 1) = 8
        gsngホロセット長さ(intCount, 2) = 10
        gsngホロセット長さ(intCount, 3) = 12
        gsngホロセット長さ(intCount, 4) = 15
        gsngホロセット長さ(intCount, 5) = 20
        gsngホロセット長さ(intCount, 6) = 25
        gsngホロセット長さ(intCount, 7) = 30

        ' M8
        intCount = intCount + 1
        ' Row 6 has 9 lengths, from 8 to 40.
        gbytホロセット長さ数(intCount) = 9
        gsngホロセット長さ(intCount, 0) = 8
        gsngホロセット長さ(intCount, 1) = 10
        gsngホロセット長さ(intCount, 2) = 12
        gsngホロセット長さ(intCount, 3) = 15
        gsngホロセット長さ(intCount, 4) = 20
        gsngホロセット長さ(intCount, 5) = 25
        gsngホロセット長さ(intCount, 6) = 30
        gsngホロセット長さ(intCount, 7) = 35
        gsngホロセット長さ(intCount, 8) = 40

        ' M10
        intCount = intCount + 1
        ' Row 7 has 10 lengths, from 10 to 50.
        gbytホロセット長さ数(intCount) = 10
        gsngホロセット長さ(intCount, 0) = 10
        gsngホロセット長さ(intCount, 1) = 12
        gsngホロセット長さ(intCount, 2) = 15
        gsngホロセット長さ(intCount, 3) = 20
        gsngホロセット長さ(intCount, 4) = 25
        gsngホロセット長さ(intCount, 5) = 30
        gsngホロセット長さ(intCount, 6) = 35
        gsngホロセット長さ(intCount, 7) = 40
        gsngホロセット長さ(intCount, 8) = 45
        gsngホロセット長さ(intCount, 9) = 50

        ' M12
        intCount = intCount + 1
        ' Row 8 has 7 lengths, from 15 to 45 in steps of 5.
        gbytホロセット長さ数(intCount) = 7
        gsngホロセット長さ(intCount, 0) = 15
        gsngホロセット長さ(intCount, 1) = 20
        gsngホロセット長さ(intCount, 2) = 25
        gsngホロセット長さ(intCount, 3) = 30
        gsngホロセット長さ(intCount, 4) = 35
        gsngホロセット長さ(intCount, 5) = 40
        gsngホロセット長さ(intCount, 6) = 45

        ' M14
        intCount = intCount + 1
        ' Row 9 repeats row 8's 7 lengths.
        gbytホロセット長さ数(intCount) = 7
        gsngホロセット長さ(intCount, 0) = 15
        gsngホロセット長さ(intCount, 1) = 20
        gsngホロセット長さ(intCount, 2) = 25
        gsngホロセット長さ(intCount, 3) = 30
        gsngホロセット長さ(intCount, 4) = 35
        gsngホロセット長さ(intCount, 5) = 40
        gsngホロセット長さ(intCount, 6) = 45

        ' M16
        intCount = intCount + 1
        ' Row 10 has 6 lengths, from 25 to 50.
        gbytホロセット長さ数(intCount) = 6
        gsngホロセット長さ(intCount, 0) = 25
        gsngホロセット長さ(intCount, 1) = 30
        gsngホロセット長さ(intCount, 2) = 35
        gsngホロセット長さ(intCount, 3) = 40
        gsngホロセット長さ(intCount, 4) = 45
        gsngホロセット長さ(intCount, 5) = 50

        ' M18
        intCount = intCount + 1
        ' Row 11 has 7 lengths, from 20 to 50.
        gbytホロセット長さ数(intCount) = 7
        gsngホロセット長さ(intCount, 0) = 20
        gsngホロセット長さ(intCount, 1) = 25
        gsngホロセット長さ(intCount, 2) = 30
        gsngホロセット長さ(intCount, 3) = 35
        gsngホロセット長さ(intCount, 4) = 40
        gsngホロセット長さ(intCount, 5) = 45
        gsngホロセット長さ(intCount, 6) = 50

        ' M20
        intCount = intCount + 1
        ' Row 12 holds only 3 lengths (40, 45, 50), the fewest of any row in the four length
        ' tables. Columns 3 and up of this row are not written here.
        gbytホロセット長さ数(intCount) = 3
        gsngホロセット長さ(intCount, 0) = 40
        gsngホロセット長さ(intCount, 1) = 45
        gsngホロセット長さ(intCount, 2) = 50

        ' M22
        intCount = intCount + 1
        ' Row 13 has 12 lengths, from 20 to 75, the most in this table. The second dimension of
        ' gsngホロセット長さ must therefore allow column 11.
        gbytホロセット長さ数(intCount) = 12
        gsngホロセット長さ(intCount, 0) = 20
        gsngホロセット長さ(intCount, 1) = 25
        gsngホロセット長さ(intCount, 2) = 30
        gsngホロセット長さ(intCount, 3) = 35
        gsngホロセット長さ(intCount, 4) = 40
        gsngホロセット長さ(intCount, 5) = 45
        gsngホロセット長さ(intCount, 6) = 50
        gsngホロセット長さ(intCount, 7) = 55
        gsngホロセット長さ(intCount, 8) = 60
        gsngホロセット長さ(intCount, 9) = 65
        gsngホロセット長さ(intCount, 10) = 70
        gsngホロセット長さ(intCount, 11) = 75
        ' intCount is now 14, the number of ホロセット length rows filled (rows 0 to 13).
        intCount = intCount + 1

        ' *** テーパプラグ ***

        With gstuテーパプラグ(0)
            ' In every gstuテーパプラグ entry, テーパ穴径 − テーパ底径 equals テーパ浮き穴径 − テーパ浮き底径. For index 0,
            ' 7.751 − 6.589 = 1.162 and 7.912 − 6.75 = 1.162. Entries come in groups that share
            ' this difference: 1.162 for indices 0 and 1, 1.712 for 2 and 3, 2.324 for 4 and 5,
            ' and 2.958 for 6 to 9.
            .sngテーパ穴径 = 7.751
            .sngテーパ底径 = 6.589
            .sngテーパ長さ = 7
            ' For indices 0 to 8 the 浮き diameters are larger than the main ones by the same amount
            ' at both ends. Here 7.912 − 7.751 = 6.75 − 6.589 = 0.161.
            .sngテーパ浮き穴径 = 7.912
            .sngテーパ浮き底径 = 6.75
            .sngテーパ浮き長さ = 7
            ' For every entry, テーパ沈み長さ is less than テーパ長さ (6 against 7 here). テーパ浮き長さ is at least
            ' テーパ長さ for indices 0 to 8.
            .sngテーパ沈み長さ = 6
            ' 下穴径 is below テーパ底径 in each entry. Here it is 6.2 against 6.589.
            .sng下穴径 = 6.2
            ' The three character fields split the size written after "Rc" in str名称. 前文字 is the
            ' whole-number part, and 上文字 and 下文字 are the two sides of the fraction. Here "Rc1/16"
            ' gives 上文字 "1" and 下文字 "16".
            .str名称 = "Rc1/16"
            .str名称前文字 = ""
            .str名称上文字 = "1"
            .str名称下文字 = "16"
        End With

        With gstuテーパプラグ(1)
            ' Index 1 has the same diameter drop of 1.162 as index 0: 9.756 − 8.594 and 9.98 −
            ' 8.818.
            .sngテーパ穴径 = 9.756
            .sngテーパ底径 = 8.594
            .sngテーパ長さ = 8
            .sngテーパ浮き穴径 = 9.98
            .sngテーパ浮き底径 = 8.818
            .sngテーパ浮き長さ = 8
            .sngテーパ沈み長さ = 7
            .sng下穴径 = 8.2
            .str名称 = "Rc1/8"
            .str名称前文字 = ""
            .str名称上文字 = "1"
            .str名称下文字 = "8"
        End With

        With gstuテーパプラグ(2)
            ' Index 2 starts the 1.712 group: 13.201 − 11.489 = 13.469 − 11.757 = 1.712.
            .sngテーパ穴径 = 13.201
            .sngテーパ底径 = 11.489
            .sngテーパ長さ = 10
            .sngテーパ浮き穴径 = 13.469
            .sngテーパ浮き底径 = 11.757
            .sngテーパ浮き長さ = 11
            .sngテーパ沈み長さ = 9
            .sng下穴径 = 11
            .str名称 = "Rc1/4"
            .str名称前文字 = ""
            .str名称上文字 = "1"
            .str名称下文字 = "4"
        End With

        With gstuテーパプラグ(3)
            ' Index 3: 16.706 − 14.994 = 1.712, the same as index 2. The 浮き diameters are 0.309
            ' larger.
            .sngテーパ穴径 = 16.706
            .sngテーパ底径 = 14.994
            .sngテーパ長さ = 11
            .sngテーパ浮き穴径 = 17.015
            .sngテーパ浮き底径 = 15.303
            .sngテーパ浮き長さ = 12
            .sngテーパ沈み長さ = 10
            .sng下穴径 = 14.5
            .str名称 = "Rc3/8"
            .str名称前文字 = ""
            .str名称上文字 = "3"
            .str名称下文字 = "8"
        End With

        With gstuテーパプラグ(4)
            ' Index 4 starts the 2.324 group: 21.011 − 18.687 = 21.382 − 19.058 = 2.324.
            .sngテーパ穴径 = 21.011
            .sngテーパ底径 = 18.687
            .sngテーパ長さ = 13
            .sngテーパ浮き穴径 = 21.382
            .sngテーパ浮き底径 = 19.058
            .sngテーパ浮き長さ = 15
            .sngテーパ沈み長さ = 12
            .sng下穴径 = 18
            .str名称 = "Rc1/2"
            .str名称前文字 = ""
            .str名称上文字 = "1"
            .str名称下文字 = "2"
        End With

        With gstuテーパプラグ(5)
            .sngテーパ穴径 = 26.497
            .sngテーパ底径 = 24.173
            .sngテーパ長さ = 15
            .sngテーパ浮き穴径 = 26.908
            .sngテーパ浮き底径 = 24.584
            .sngテーパ浮き長さ = 17
            .sngテーパ沈み長さ = 14
            .sng下穴径 = 23
            .str名称 = "Rc3/4"
            .str名称前文字 = ""
            .str名称上文字 = "3"
            .str名称下文字 = "4"
        End With

        With gstuテーパプラグ(6)
            ' Index 6 starts the 2.958 group, which runs through index 9: 33.318 − 30.36 = 2.958.
            .sngテーパ穴径 = 33.318
            .sngテーパ底径 = 30.36
            .sngテーパ長さ = 18
            .sngテーパ浮き穴径 = 33.787
            .sngテーパ浮き底径 = 30.829
            .sngテーパ浮き長さ = 19
            .sngテーパ沈み長さ = 16.5
            .sng下穴径 = 29
            ' "Rc1" has only a whole-number part, so 前文字 gets "1" and the two fraction fields get
            ' no digits.
            .str名称 = "Rc1"
            .str名称前文字 = "1"
            .str名称上文字 = ""
            .str名称下文字 = ""
        End With

        With gstuテーパプラグ(7)
            .sngテーパ穴径 = 41.979
            .sngテーパ底径 = 39.021
            .sngテーパ長さ = 20
            .sngテーパ浮き穴径 = 42.491
            .sngテーパ浮き底径 = 39.533
            .sngテーパ浮き長さ = 22
            .sngテーパ沈み長さ = 19
            .sng下穴径 = 38
            ' "Rc1+1/4" uses all three fields: 前文字 "1", 上文字 "1", 下文字 "4". The "+" in str名称 is not
            ' stored in any of them.
            .str名称 = "Rc1+1/4"
            .str名称前文字 = "1"
            .str名称上文字 = "1"
            .str名称下文字 = "4"
        End With

        With gstuテーパプラグ(8)
            .sngテーパ穴径 = 47.872
            .sngテーパ底径 = 44.914
            .sngテーパ長さ = 21
            .sngテーパ浮き穴径 = 48.384
            .sngテーパ浮き底径 = 45.426
            .sngテーパ浮き長さ = 22
            .sngテーパ沈み長さ = 20
            .sng下穴径 = 44
            .str名称 = "Rc1+1/2"
            .str名称前文字 = "1"
            .str名称上文字 = "1"
            .str名称下文字 = "2"
        End With

        With gstuテーパプラグ(9)
            .sngテーパ穴径 = 59.683
            .sngテーパ底径 = 56.725
            .sngテーパ長さ = 23
            ' Index 9 stores 0 in all three 浮き fields. A calculation that uses them for this entry
            ' gets a zero diameter and a zero length, while its main taper fields are filled
            ' normally.
            .sngテーパ浮き穴径 = 0
            .sngテーパ浮き底径 = 0
            .sngテーパ浮き長さ = 0
            .sngテーパ沈み長さ = 22
            .sng下穴径 = 55
            .str名称 = "Rc2"
            .str名称前文字 = "2"
            .str名称上文字 = ""
            .str名称下文字 = ""
        End With


        ' *** センター穴 ***

        gstrセンター穴形状(0) = "A型 60度"
        ' Six centre-hole shape labels fill indices 0 to 5: four A-type angles, then B and C. The
        ' three record tables below are filled separately, and no index here is tied to them.
        gstrセンター穴形状(1) = "A型 70度"
        gstrセンター穴形状(2) = "A型 75度"
        gstrセンター穴形状(3) = "A型 90度"
        gstrセンター穴形状(4) = "B型"
        gstrセンター穴形状(5) = "C型"

        ' *** センター穴 ***

        With gstuセンター穴A(0)
            ' In each gstuセンター穴A entry, str名称 is "CD" followed by 下穴径, "×" and テーパ穴径: 0.5 and 3
            ' give "CD0.5×3". Twelve entries are written, at indices 0 to 11.
            .sngテーパ穴径 = 3
            .sng下穴径 = 0.5
            .sng下穴長さ = 0.6
            .str名称 = "CD0.5×3"
        End With
        With gstuセンター穴A(1)
            .sngテーパ穴径 = 4
            .sng下穴径 = 1
            .sng下穴長さ = 1.3
            .str名称 = "CD1×4"
        End With
        With gstuセンター穴A(2)
            .sngテーパ穴径 = 5
            .sng下穴径 = 1.5
            .sng下穴長さ = 1.9
            .str名称 = "CD1.5×5"
        End With
        With gstuセンター穴A(3)
            ' Index 3 has the same テーパ穴径 (5) as index 2. Across the A table 下穴径 rises strictly,
            ' but テーパ穴径 does not, so only 下穴径 can serve as a strictly ordered key.
            .sngテーパ穴径 = 5
            .sng下穴径 = 2
            .sng下穴長さ = 2.6
            .str名称 = "CD2×5"
        End With
        With gstuセンター穴A(4)
            .sngテーパ穴径 = 6.3
            .sng下穴径 = 2.5
            .sng下穴長さ = 3.2
            .str名称 = "CD2.5×6.3"
        End With
        With gstuセンター穴A(5)
            .sngテーパ穴径 = 7.7
            .sng下穴径 = 3
            .sng下穴長さ = 3.9
            .str名称 = "CD3×7.7"
        End With
        With gstuセンター穴A(6)
            .sngテーパ穴径 = 8
            .sng下穴径 = 3.15
            .sng下穴長さ = 4.1
            .str名称 = "CD3.15×8"
        End With
        With gstuセンター穴A(7)
            ' In the A rows 下穴長さ stays close to 1.3 × 下穴径. Here 4 × 1.3 = 5.2, and for index 0 it
            ' is 0.6 against 0.5.
            .sngテーパ穴径 = 10
            .sng下穴径 = 4
            .sng下穴長さ = 5.2
            .str名称 = "CD4×10"
        End With
        With gstuセンター穴A(8)
            .sngテーパ穴径 = 11
            .sng下穴径 = 5
            .sng下穴長さ = 6.4
            .str名称 = "CD5×11"
        End With
        With gstuセンター穴A(9)
            .sngテーパ穴径 = 16
            .sng下穴径 = 6
            .sng下穴長さ = 7.7
            .str名称 = "CD6×16"
        End With
        With gstuセンター穴A(10)
            .sngテーパ穴径 = 20
            .sng下穴径 = 8
            .sng下穴長さ = 10.3
            .str名称 = "CD8×20"
        End With
        With gstuセンター穴A(11)
            .sngテーパ穴径 = 25
            .sng下穴径 = 10
            .sng下穴長さ = 12.9
            .str名称 = "CD10×25"
        End With

        With gstuセンター穴B(0)
            ' Each gstuセンター穴B entry also sets 中間径, which lies between 下穴径 and テーパ穴径 (1 < 2.12 < 4
            ' here). str名称 is "BCD" followed by 下穴径, "×" and テーパ穴径. Eleven entries are written, at
            ' indices 0 to 10.
            .sngテーパ穴径 = 4
            .sng中間径 = 2.12
            .sng下穴径 = 1
            .sng下穴長さ = 1.3
            .str名称 = "BCD1×4"
        End With
        With gstuセンター穴B(1)
            .sngテーパ穴径 = 5
            .sng中間径 = 2.65
            .sng下穴径 = 1.25
            .sng下穴長さ = 1.9
            .str名称 = "BCD1.25×5"
        End With
        With gstuセンター穴B(2)
            .sngテーパ穴径 = 6.3
            .sng中間径 = 3.35
            .sng下穴径 = 1.6
            .sng下穴長さ = 2.1
            .str名称 = "BCD1.6×6.3"
        End With
        With gstuセンター穴B(3)
            .sngテーパ穴径 = 8
            .sng中間径 = 4.25
            .sng下穴径 = 2
            .sng下穴長さ = 2.6
            .str名称 = "BCD2×8"
        End With
        With gstuセンター穴B(4)
            .sngテーパ穴径 = 10
            .sng中間径 = 5.3
            .sng下穴径 = 2.5
            .sng下穴長さ = 3.2
            .str名称 = "BCD2.5×10"
        End With
        With gstuセンター穴B(5)
            ' Index 5: 下穴径 3.15 < 中間径 6.7 < テーパ穴径 11.2, with the name "BCD3.15×11.2".
            .sngテーパ穴径 = 11.2
            .sng中間径 = 6.7
            .sng下穴径 = 3.15
            .sng下穴長さ = 4.1
            .str名称 = "BCD3.15×11.2"
        End With
        With gstuセンター穴B(6)
            .sngテーパ穴径 = 14
            .sng中間径 = 8.5
            .sng下穴径 = 4
            .sng下穴長さ = 5.2
            .str名称 = "BCD4×14"
        End With
        With gstuセンター穴B(7)
            .sngテーパ穴径 = 18
            .sng中間径 = 10.6
            .sng下穴径 = 5
            .sng下穴長さ = 6.4
            .str名称 = "BCD5×18"
        End With
        With gstuセンター穴B(8)
            .sngテーパ穴径 = 20
            .sng中間径 = 13.2
            .sng下穴径 = 6.3
            .sng下穴長さ = 8.1
            .str名称 = "BCD6.3×20"
        End With
        With gstuセンター穴B(9)
            .sngテーパ穴径 = 25
            .sng中間径 = 17
            .sng下穴径 = 8
            .sng下穴長さ = 10.3
            .str名称 = "BCD8×25"
        End With
        With gstuセンター穴B(10)
            .sngテーパ穴径 = 31.5
            .sng中間径 = 21.2
            .sng下穴径 = 10
            .sng下穴長さ = 14.2
            .str名称 = "BCD10×31.5"
        End With

        With gstuセンター穴C(0)
            ' gstuセンター穴C entries set テーパ穴径, 下穴径, 下穴長さ and str名称, but no 中間径. In each of them, the
            ' number right after "CCD" equals 下穴径: 1 here.
            .sngテーパ穴径 = 2.5
            .sng下穴径 = 1
            .sng下穴長さ = 1.3
            .str名称 = "CCD1×4"
        End With
        With gstuセンター穴C(1)
            .sngテーパ穴径 = 4
            .sng下穴径 = 1.5
            .sng下穴長さ = 1.9
            .str名称 = "CCD1.5×6"
        End With
        With gstuセンター穴C(2)
            .sngテーパ穴径 = 5
            .sng下穴径 = 2
            .sng下穴長さ = 2.6
            .str名称 = "CCD2×8"
        End With
        With gstuセンター穴C(3)
            .sngテーパ穴径 = 6.5
            .sng下穴径 = 2.5
            .sng下穴長さ = 3.2
            .str名称 = "CCD2.5×10"
        End With
        With gstuセンター穴C(4)
            .sngテーパ穴径 = 8
            .sng下穴径 = 3
            .sng下穴長さ = 3.9
            .str名称 = "CCD3×12"
        End With
        With gstuセンター穴C(5)
            .sngテーパ穴径 = 10
            .sng下穴径 = 4
            .sng下穴長さ = 5.2
            .str名称 = "CCD4×14"
        End With
        With gstuセンター穴C(6)
            .sngテーパ穴径 = 12
            .sng下穴径 = 5
            .sng下穴長さ = 6.4
            .str名称 = "CCD5×18"
        End With
        With gstuセンター穴C(7)
            ' Index 7 is the last C entry written (下穴径 6, 下穴長さ 7.7), so this table fills indices 0
            ' to 7.
            .sngテーパ穴径 = 15
            .sng下穴径 = 6
            .sng下穴長さ = 7.7
            .str名称 = "CCD6×22"
        End With

    End Sub

End Module
