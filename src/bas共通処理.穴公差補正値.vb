' Looks up a hole-tolerance size correction from two small integers: a tolerance grade and a code
' for the size range being corrected. It is a pure table lookup built from two nested Select Case
' levels. The outer level picks a grade from 2 to 7 and the inner level picks a size code from 1
' to 24, so it reads and keeps no module state and needs no call order. Any grade or code outside
' those ranges falls through both levels and yields 0.
Partial Module bas共通処理
    '概要：穴公差による寸法補正を計算する
    ' 　lng公差等級:JISの公差等級　byt寸法区分:補正を行う寸法の範囲
    Private Function 穴公差補正値(ByVal lng公差等級 As Long, ByVal byt寸法区分 As Byte) As Single
        ' Size codes run without gaps from 1 for the 3-6 range up to 24 for the 450-500 range.
        ' Callers must pass these same numbers, because 0, or 25 and above, matches no inner Case.
        Const cint3_6 As Byte = 1
        Const cint6_10 As Byte = 2
        Const cint10_14 As Byte = 3
        Const cint14_18 As Byte = 4
        Const cint18_24 As Byte = 5
        Const cint24_30 As Byte = 6
        Const cint30_40 As Byte = 7
        Const cint40_50 As Byte = 8
        Const cint50_65 As Byte = 9
        Const cint65_80 As Byte = 10
        Const cint80_100 As Byte = 11
        Const cint100_120 As Byte = 12
        Const cint120_140 As Byte = 13
        Const cint140_160 As Byte = 14
        Const cint160_180 As Byte = 15
        Const cint180_200 As Byte = 16
        Const cint200_225 As Byte = 17
        Const cint225_250 As Byte = 18
        Const cint250_280 As Byte = 19
        Const cint280_315 As Byte = 20
        Const cint315_355 As Byte = 21
        Const cint355_400 As Byte = 22
        Const cint400_450 As Byte = 23
        Const cint450_500 As Byte = 24
        Dim sng補正値 As Single
        ' Every table entry is above zero, so a return of 0 always means the inputs matched no
        ' Case, for example grade 1, grade 8 or size code 0.
        sng補正値 = 0

        ' Only the exact grades 2 through 7 select a table. No inner Select has a Case Else, so an
        ' unlisted code keeps the zero default.
        Select Case lng公差等級
            Case 2
                Select Case byt寸法区分
                    Case cint3_6, cint6_10, cint10_14, cint14_18
                        ' The literals are Double values stored into a Single, so the result is
                        ' the nearest Single to 0.001 rather than exactly that decimal.
                        sng補正値 = 0.001
                    Case cint18_24, cint24_30, cint30_40, cint40_50
                        sng補正値 = 0.0015
                    Case cint50_65, cint65_80, cint80_100, cint100_120
                        sng補正値 = 0.002
                    Case cint120_140, cint140_160, cint160_180, cint180_200, cint200_225, cint225_250
                        sng補正値 = 0.003
                    Case cint250_280, cint280_315, cint315_355, cint355_400
                        sng補正値 = 0.004
                    Case cint400_450, cint450_500
                        sng補正値 = 0.005
                End Select
            Case 3
                Select Case byt寸法区分
                    Case cint3_6, cint6_10
                        sng補正値 = 0.0015
                    Case cint10_14, cint14_18, cint18_24, cint24_30
                        sng補正値 = 0.002
                    Case cint30_40, cint40_50, cint50_65, cint65_80
                        sng補正値 = 0.003
                    ' Grade 3 gives one value, 0.004, across ten consecutive codes, from 11
                    ' (80-100) through 20 (280-315).
                    Case cint80_100, cint100_120, cint120_140, cint140_160, cint160_180, cint180_200, cint200_225, cint225_250, cint250_280, cint280_315
                        sng補正値 = 0.004
                    Case cint315_355, cint355_400, cint400_450, cint450_500
                        sng補正値 = 0.005
                End Select
            Case 4
                Select Case byt寸法区分
                    ' Here codes 1 and 2 get separate values, 0.001 and 0.002, while grades 2, 3
                    ' and 5 give both ranges the same value.
                    Case cint3_6
                        sng補正値 = 0.001
                    Case cint6_10
                        sng補正値 = 0.002
                    Case cint10_14, cint14_18, cint18_24, cint24_30
                        sng補正値 = 0.003
                    Case cint30_40, cint40_50
                        sng補正値 = 0.004
                    Case cint50_65, cint65_80, cint80_100, cint100_120
                        sng補正値 = 0.005
                    Case cint120_140, cint140_160, cint160_180, cint180_200, cint200_225, cint225_250
                        sng補正値 = 0.006
                    Case cint250_280, cint280_315, cint315_355, cint355_400, cint400_450, cint450_500
                        sng補正値 = 0.007
                End Select
            ' Worked example: grade 5 with size code 16 (cint180_200) returns 0.009. Within each
            ' grade, the correction never decreases as the size code grows.
            Case 5
                Select Case byt寸法区分
                    Case cint3_6, cint6_10, cint10_14, cint14_18
                        sng補正値 = 0.003
                    Case cint18_24, cint24_30
                        sng補正値 = 0.004
                    Case cint30_40, cint40_50
                        sng補正値 = 0.005
                    Case cint50_65, cint65_80
                        sng補正値 = 0.006
                    Case cint80_100, cint100_120, cint120_140, cint140_160, cint160_180
                        sng補正値 = 0.007
                    Case cint180_200, cint200_225, cint225_250, cint250_280, cint280_315
                        sng補正値 = 0.009
                    Case cint315_355, cint355_400
                        sng補正値 = 0.011
                    Case cint400_450, cint450_500
                        sng補正値 = 0.013
                End Select
            ' From grade 6 upward the ranges are split more finely, mostly in pairs. For example,
            ' code 17 (200-225) returns 0.017 and code 19 (250-280) returns 0.02.
            Case 6
                Select Case byt寸法区分
                    Case cint3_6
                        sng補正値 = 0.004
                    Case cint6_10
                        sng補正値 = 0.006
                    Case cint10_14, cint14_18
                        sng補正値 = 0.007
                    Case cint18_24, cint24_30
                        sng補正値 = 0.008
                    Case cint30_40, cint40_50
                        sng補正値 = 0.009
                    Case cint50_65, cint65_80
                        sng補正値 = 0.011
                    Case cint80_100, cint100_120
                        sng補正値 = 0.013
                    Case cint120_140, cint140_160, cint160_180
                        sng補正値 = 0.015
                    Case cint180_200, cint200_225, cint225_250
                        sng補正値 = 0.017
                    Case cint250_280, cint280_315
                        sng補正値 = 0.02
                    Case cint315_355, cint355_400
                        sng補正値 = 0.021
                    Case cint400_450, cint450_500
                        sng補正値 = 0.023
                End Select
            ' Grade 7 returns the largest value of all grades at every size code, for example
            ' 0.034 for code 24 against 0.023 for grade 6.
            Case 7
                Select Case byt寸法区分
                    Case cint3_6
                        sng補正値 = 0.006
                    Case cint6_10
                        sng補正値 = 0.007
                    Case cint10_14, cint14_18
                        sng補正値 = 0.009
                    Case cint18_24, cint24_30
                        sng補正値 = 0.012
                    Case cint30_40, cint40_50
                        sng補正値 = 0.014
                    Case cint50_65, cint65_80
                        sng補正値 = 0.016
                    Case cint80_100, cint100_120
                        sng補正値 = 0.019
                    Case cint120_140, cint140_160, cint160_180
                        sng補正値 = 0.023
                    Case cint180_200, cint200_225, cint225_250
                        sng補正値 = 0.026
                    Case cint250_280, cint280_315
                        sng補正値 = 0.029
                    Case cint315_355, cint355_400
                        sng補正値 = 0.032
                    ' In every grade the two largest ranges share one Case, so codes 23 and 24
                    ' always return the same correction for a given grade.
                    Case cint400_450, cint450_500
                        sng補正値 = 0.034
                End Select
        End Select

        穴公差補正値 = sng補正値

    End Function
End Module
