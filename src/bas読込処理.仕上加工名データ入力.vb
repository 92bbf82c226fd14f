' Fills two global string tables at indices 0 to 24: one with short finishing-process codes, the
' other with Japanese process names at matching indices, so one index selects both; calling it
' again rewrites the same values.
Option Strict Off
Option Explicit On
Partial Module bas読込処理
    Public Sub 仕上加工名データ入力()
        ' Index 0 is an empty string in both tables, so it yields blank output.
        gstr仕上加工出力(0) = ""
        gstr仕上加工出力(1) = "G"
        gstr仕上加工出力(2) = "BF"
        gstr仕上加工出力(3) = "SP"
        ' Indices 4 to 6 join codes 1 to 3 with "+", e.g. 1 "G" and 2 "BF" give "G+BF".
        gstr仕上加工出力(4) = "G+BF"
        gstr仕上加工出力(5) = "G+SP"
        gstr仕上加工出力(6) = "G+BF+SP"
        gstr仕上加工出力(7) = "L"
        gstr仕上加工出力(8) = "D"
        gstr仕上加工出力(9) = "B"
        gstr仕上加工出力(10) = "M"
        gstr仕上加工出力(11) = "P"
        gstr仕上加工出力(12) = "SH"
        gstr仕上加工出力(13) = "BR"
        gstr仕上加工出力(14) = "SW"
        gstr仕上加工出力(15) = "TC"
        gstr仕上加工出力(16) = "GBL"
        gstr仕上加工出力(17) = "GH"
        gstr仕上加工出力(18) = "FL"
        gstr仕上加工出力(19) = "FR"
        gstr仕上加工出力(20) = "FF"
        gstr仕上加工出力(21) = "C"
        gstr仕上加工出力(22) = "CD"
        gstr仕上加工出力(23) = "FD"
        gstr仕上加工出力(24) = "RL"

        ' Each name must share its code's index, e.g. 1 pairs "G" with 研磨, so add or move entries
        ' in both tables together.
        gstr仕上加工言葉出力(0) = ""
        gstr仕上加工言葉出力(1) = "研磨"
        gstr仕上加工言葉出力(2) = "バフ"
        gstr仕上加工言葉出力(3) = "スーパー"
        gstr仕上加工言葉出力(4) = "研磨+バフ"
        gstr仕上加工言葉出力(5) = "研磨+スーパー"
        gstr仕上加工言葉出力(6) = "研磨+バフ+スーパー"
        gstr仕上加工言葉出力(7) = "旋削"
        gstr仕上加工言葉出力(8) = "穴あけ"
        gstr仕上加工言葉出力(9) = "中ぐり"
        gstr仕上加工言葉出力(10) = "フライス削り"
        gstr仕上加工言葉出力(11) = "平削り"
        gstr仕上加工言葉出力(12) = "形削り"
        gstr仕上加工言葉出力(13) = "ブローチ削り"
        gstr仕上加工言葉出力(14) = "のこ引き"
        gstr仕上加工言葉出力(15) = "歯切り"
        gstr仕上加工言葉出力(16) = "ベルト研磨"
        gstr仕上加工言葉出力(17) = "ホーニング"
        gstr仕上加工言葉出力(18) = "ラップ仕上げ"
        gstr仕上加工言葉出力(19) = "リーマ仕上げ"
        gstr仕上加工言葉出力(20) = "やすり仕上げ"
        gstr仕上加工言葉出力(21) = "鋳造"
        gstr仕上加工言葉出力(22) = "ダイカスト"
        gstr仕上加工言葉出力(23) = "型鍛造"
        gstr仕上加工言葉出力(24) = "転造"

    End Sub

End Module
