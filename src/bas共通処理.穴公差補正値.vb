Partial Module bas共通処理
    '概要：穴公差による寸法補正を計算する
    ' 　lng公差等級:JISの公差等級　byt寸法区分:補正を行う寸法の範囲
    Private Function 穴公差補正値(ByVal lng公差等級 As Long, ByVal byt寸法区分 As Byte) As Single
        ' The size codes are the numbers 1 to 24, and every Case list below is written against
        ' them. Renumbering a constant silently moves that size into another correction band.
        Const cint3角以下 As Byte = 1
        Const cint想度 As Byte = 2
        ' The constants are Byte to match the byt寸法区分 parameter, so every code must stay within 0
        ' to 255.
        Const cint4 As Byte = 3
        Const cint5 As Byte = 4
        Const cint6 As Byte = 5
        Const cint8 As Byte = 6
        Const cint8以下 As Byte = 7
        Const cint8ｰ14 As Byte = 8
        Const cint8ｰ18 As Byte = 9
        Const cint8ｰ24 As Byte = 10
        Const cint8ｰ30 As Byte = 11
        Const cint8ｰ40 As Byte = 12
        Const cint8ｰ50 As Byte = 13
        Const cint8ｰ65 As Byte = 14
        Const cint8ｰ80 As Byte = 15
        Const cint8in100 As Byte = 16
        Const cint8ｰ120 As Byte = 17
        Const cint8ｰ140 As Byte = 18
        Const cint8ｰ160 As Byte = 19
        Const cint8ｰ180 As Byte = 20
        Const cint8ｰ200 As Byte = 21
        Const cint8ｰ225 As Byte = 22
        Const cint8ｰ250 As Byte = 23
        Const cint8ｰ315 As Byte = 24
        ' Stays 0 unless both the grade and the size code match a row, so a size code of 0 or
        ' above 24 also gives no correction.
        Dim sng補正値 As Single
        sng補正値 = 0

        ' Only grades 2 to 7 have rows, so any other grade, including 0 or a negative value, falls
        ' through and returns 0 rather than raising an error.
        Select Case lng公差等級
            Case 2
                Select Case byt寸法区分
                    Case cint3角以下, cint想度, cint4, cint5
                        ' The results are Single, so a value such as 0.0015 is held as the nearest
                        ' float. Widened to Double, it does not equal the Double literal 0.0015.
                        sng補正値 = 0.001
                    Case cint6, cint8, cint8以下, cint8ｰ14
                        sng補正値 = 0.0015
                    Case cint8ｰ18, cint8ｰ24, cint8ｰ30, cint8ｰ40
                        sng補正値 = 0.002
                    Case cint8ｰ50, cint8ｰ65, cint8ｰ80, cint8in100, cint8ｰ120, cint8ｰ140
                        sng補正値 = 0.003
                    Case cint8ｰ160, cint8ｰ180, cint8ｰ200, cint8ｰ225
                        sng補正値 = 0.004
                    Case cint8ｰ250, cint8ｰ315
                        sng補正値 = 0.005
                End Select
            Case 3
                Select Case byt寸法区分
                    Case cint3角以下, cint想度
                        sng補正値 = 0.0015
                    Case cint4, cint5, cint6, cint8
                        sng補正値 = 0.002
                    Case cint8以下, cint8ｰ14, cint8ｰ18, cint8ｰ24
                        sng補正値 = 0.003
                    ' For grade 3, ten consecutive size codes share 0.004, which makes this band
                    ' wider than any band in the other grades.
                    Case cint8ｰ30, cint8ｰ40, cint8ｰ50, cint8ｰ65, cint8ｰ80, cint8in100, cint8ｰ120, cint8ｰ140, cint8ｰ160, cint8ｰ180
                        sng補正値 = 0.004
                    Case cint8ｰ200, cint8ｰ225, cint8ｰ250, cint8ｰ315
                        sng補正値 = 0.005
                End Select
            Case 4
                Select Case byt寸法区分
                    Case cint3角以下
                        sng補正値 = 0.001
                    Case cint想度
                        sng補正値 = 0.002
                    Case cint4, cint5, cint6, cint8
                        sng補正値 = 0.003
                    Case cint8以下, cint8ｰ14
                        sng補正値 = 0.004
                    Case cint8ｰ18, cint8ｰ24, cint8ｰ30, cint8ｰ40
                        sng補正値 = 0.005
                    Case cint8ｰ50, cint8ｰ65, cint8ｰ80, cint8in100, cint8ｰ120, cint8ｰ140
                        sng補正値 = 0.006
                    Case cint8ｰ160, cint8ｰ180, cint8ｰ200, cint8ｰ225, cint8ｰ250, cint8ｰ315
                        sng補正値 = 0.007
                End Select
            ' Worked example: grade 5 with size code 16 (cint8in100) returns 0.009. Within each
            ' grade, the correction never decreases as the size code grows.
            Case 5
                Select Case byt寸法区分
                    Case cint3角以下, cint想度, cint4, cint5
                        sng補正値 = 0.003
                    Case cint6, cint8
                        sng補正値 = 0.004
                    Case cint8以下, cint8ｰ14
                        sng補正値 = 0.005
                    Case cint8ｰ18, cint8ｰ24
                        sng補正値 = 0.006
                    Case cint8ｰ30, cint8ｰ40, cint8ｰ50, cint8ｰ65, cint8ｰ80
                        sng補正値 = 0.007
                    Case cint8in100, cint8ｰ120, cint8ｰ140, cint8ｰ160, cint8ｰ180
                        sng補正値 = 0.009
                    Case cint8ｰ200, cint8ｰ225
                        sng補正値 = 0.011
                    Case cint8ｰ250, cint8ｰ315
                        sng補正値 = 0.013
                End Select
            Case 6
                Select Case byt寸法区分
                    Case cint3角以下
                        sng補正値 = 0.004
                    Case cint想度
                        sng補正値 = 0.006
                    Case cint4, cint5
                        sng補正値 = 0.007
                    Case cint6, cint8
                        sng補正値 = 0.008
                    Case cint8以下, cint8ｰ14
                        sng補正値 = 0.009
                    Case cint8ｰ18, cint8ｰ24
                        sng補正値 = 0.011
                    Case cint8ｰ30, cint8ｰ40
                        sng補正値 = 0.013
                    Case cint8ｰ50, cint8ｰ65, cint8ｰ80
                        sng補正値 = 0.015
                    Case cint8in100, cint8ｰ120, cint8ｰ140
                        sng補正値 = 0.017
                    Case cint8ｰ160, cint8ｰ180
                        sng補正値 = 0.02
                    Case cint8ｰ200, cint8ｰ225
                        sng補正値 = 0.021
                    Case cint8ｰ250, cint8ｰ315
                        sng補正値 = 0.023
                End Select
            Case 7
                Select Case byt寸法区分
                    Case cint3角以下
                        sng補正値 = 0.006
                    Case cint想度
                        sng補正値 = 0.007
                    Case cint4, cint5
                        sng補正値 = 0.009
                    Case cint6, cint8
                        sng補正値 = 0.012
                    Case cint8以下, cint8ｰ14
                        sng補正値 = 0.014
                    Case cint8ｰ18, cint8ｰ24
                        sng補正値 = 0.016
                    Case cint8ｰ30, cint8ｰ40
                        sng補正値 = 0.019
                    Case cint8ｰ50, cint8ｰ65, cint8ｰ80
                        sng補正値 = 0.023
                    Case cint8in100, cint8ｰ120, cint8ｰ140
                        sng補正値 = 0.026
                    Case cint8ｰ160, cint8ｰ180
                        sng補正値 = 0.029
                    Case cint8ｰ200, cint8ｰ225
                        sng補正値 = 0.032
                    Case cint8ｰ250, cint8ｰ315
                        sng補正値 = 0.034
                End Select
        End Select

        穴公差補正値 = sng補正値

    End Function
End Module
