' Fills the program-wide O-ring lookup tables with fixed data: a display name per series, a
' per-series index bound, and for each ring a symbol, inner diameter, 径差 and 線径. The first
' subscript of gstrOリング名, gbytOリング数 and gstuOリング selects the series the same way in all three (0 =
' P, 1 = G, 2 = S), and the second subscript of gstuOリング runs from 0 up to the bound stored in
' gbytOリング数. Each row is filled in two passes: explicit assignments set str呼び and sng内径 entry by
' entry, then For loops over contiguous index ranges set sng径差 and sng線径 for a whole group at
' once. Nothing is read from input, so calling the routine again rewrites the same values. The
' arrays must already allow series index 2 and entry index 121, or the first out-of-range
' assignment throws IndexOutOfRangeException.
Option Strict Off
Option Explicit On

Partial Module bas読込処理
#Region "Oリングデータ入力 メソッド"
    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect is the writes into the three shared
    ''' arrays, so code that searches gstuOリング or shows gstrOリング名 sees whatever the arrays held
    ''' before until this has run.
    ''' </summary>
    Public Sub Oリングデータ入力()
        ' Loop counter for the 径差/線径 passes; a Byte is wide enough because the largest index
        ' written is 121, well under its limit of 255.
        Dim bytMm As Byte       '作業用データインデックス

        '=====================
        'gstrOリング名()の設定
        '=====================
        ' Pシリーズ
        gstrOリング名(0) = "Pシリーズ"

        ' Gシリーズ
        gstrOリング名(1) = "Gシリーズ"

        ' Sシリーズ
        gstrOリング名(2) = "Sシリーズ"

        '===================================
        'gstuOリング()の設定(Pシリーズのみ)
        '===================================
        '各シリーズ・呼び記号毎の「gstrOリング名」の要素数
        gbytOリング数(0) = 121
        ' Together with the P value just above, each stored number equals the highest entry index
        ' filled for that series rather than the entry count: P uses 0 to 121 (122 entries), G
        ' uses 0 to 45 (46 entries). A loop such as For i = 0 To gbytOリング数(s) therefore visits
        ' every entry, while one ending at gbytOリング数(s) - 1 would miss the last ring (P400, G300
        ' or S150).
        gbytOリング数(1) = 45
        ' S uses indices 0 to 65, i.e. 66 entries; if a ring is added to any row, this bound has
        ' to grow with it or the new last entry falls outside the range that readers of this value
        ' scan.
        gbytOリング数(2) = 65

        '呼び記号
        'Pシリーズ
        gstuOリング(0, 0).str呼び = "P3"
        ' Each entry gets its symbol and a numeric inner diameter; the number after the letter
        ' always equals sng内径, and a trailing A (as in P10A) keeps the same diameter as the plain
        ' symbol, so sng内径 alone does not identify a ring. Diameters rise with the index except at
        ' P48A and P50A.
        gstuOリング(0, 0).sng内径 = 3
        gstuOリング(0, 1).str呼び = "P4"
        gstuOリング(0, 1).sng内径 = 4
        gstuOリング(0, 2).str呼び = "P5"
        gstuOリング(0, 2).sng内径 = 5
        gstuOリング(0, 3).str呼び = "P6"
        gstuOリング(0, 3).sng内径 = 6
        gstuOリング(0, 4).str呼び = "P7"
        gstuOリング(0, 4).sng内径 = 7
        gstuOリング(0, 5).str呼び = "P8"
        gstuOリング(0, 5).sng内径 = 8
        gstuOリング(0, 6).str呼び = "P9"
        gstuOリング(0, 6).sng内径 = 9
        gstuOリング(0, 7).str呼び = "P10"
        gstuOリング(0, 7).sng内径 = 10
        ' P10A repeats P10's diameter of 10 but sits at index 8, the first index of the second
        ' 径差/線径 group, so it gets 4 and 2.4 while P10 at index 7 gets 3 and 1.9.
        gstuOリング(0, 8).str呼び = "P10A"
        gstuOリング(0, 8).sng内径 = 10
        gstuOリング(0, 9).str呼び = "P11"
        gstuOリング(0, 9).sng内径 = 11
        gstuOリング(0, 10).str呼び = "P11.2"
        gstuOリング(0, 10).sng内径 = 11.2
        gstuOリング(0, 11).str呼び = "P12"
        gstuOリング(0, 11).sng内径 = 12
        gstuOリング(0, 12).str呼び = "P12.5"
        gstuOリング(0, 12).sng内径 = 12.5
        gstuOリング(0, 13).str呼び = "P14"
        gstuOリング(0, 13).sng内径 = 14
        gstuOリング(0, 14).str呼び = "P15"
        gstuOリング(0, 14).sng内径 = 15
        gstuOリング(0, 15).str呼び = "P16"
        gstuOリング(0, 15).sng内径 = 16
        gstuOリング(0, 16).str呼び = "P18"
        gstuOリング(0, 16).sng内径 = 18
        gstuOリング(0, 17).str呼び = "P20"
        gstuOリング(0, 17).sng内径 = 20
        gstuOリング(0, 18).str呼び = "P21"
        gstuOリング(0, 18).sng内径 = 21
        gstuOリング(0, 19).str呼び = "P22"
        gstuOリング(0, 19).sng内径 = 22
        ' P22A likewise opens the third group at index 20 (6 and 3.5), while P22 at index 19 stays
        ' in the second (4 and 2.4).
        gstuOリング(0, 20).str呼び = "P22A"
        gstuOリング(0, 20).sng内径 = 22
        gstuOリング(0, 21).str呼び = "P22.4"
        gstuOリング(0, 21).sng内径 = 22.4
        gstuOリング(0, 22).str呼び = "P24"
        gstuOリング(0, 22).sng内径 = 24
        gstuOリング(0, 23).str呼び = "P25"
        gstuOリング(0, 23).sng内径 = 25
        gstuOリング(0, 24).str呼び = "P25.5"
        gstuOリング(0, 24).sng内径 = 25.5
        gstuOリング(0, 25).str呼び = "P26"
        gstuOリング(0, 25).sng内径 = 26
        gstuOリング(0, 26).str呼び = "P28"
        gstuOリング(0, 26).sng内径 = 28
        gstuOリング(0, 27).str呼び = "P29"
        gstuOリング(0, 27).sng内径 = 29
        gstuOリング(0, 28).str呼び = "P29.5"
        gstuOリング(0, 28).sng内径 = 29.5
        gstuOリング(0, 29).str呼び = "P30"
        gstuOリング(0, 29).sng内径 = 30
        gstuOリング(0, 30).str呼び = "P31"
        gstuOリング(0, 30).sng内径 = 31
        gstuOリング(0, 31).str呼び = "P31.5"
        gstuOリング(0, 31).sng内径 = 31.5
        gstuOリング(0, 32).str呼び = "P32"
        gstuOリング(0, 32).sng内径 = 32
        gstuOリング(0, 33).str呼び = "P34"
        gstuOリング(0, 33).sng内径 = 34
        gstuOリング(0, 34).str呼び = "P35"
        gstuOリング(0, 34).sng内径 = 35
        gstuOリング(0, 35).str呼び = "P35.5"
        gstuOリング(0, 35).sng内径 = 35.5
        gstuOリング(0, 36).str呼び = "P36"
        gstuOリング(0, 36).sng内径 = 36
        gstuOリング(0, 37).str呼び = "P38"
        gstuOリング(0, 37).sng内径 = 38
        gstuOリング(0, 38).str呼び = "P39"
        gstuOリング(0, 38).sng内径 = 39
        gstuOリング(0, 39).str呼び = "P40"
        gstuOリング(0, 39).sng内径 = 40
        gstuOリング(0, 40).str呼び = "P41"
        gstuOリング(0, 40).sng内径 = 41
        gstuOリング(0, 41).str呼び = "P42"
        gstuOリング(0, 41).sng内径 = 42
        gstuOリング(0, 42).str呼び = "P44"
        gstuOリング(0, 42).sng内径 = 44
        gstuOリング(0, 43).str呼び = "P45"
        gstuOリング(0, 43).sng内径 = 45
        gstuOリング(0, 44).str呼び = "P46"
        gstuOリング(0, 44).sng内径 = 46
        gstuOリング(0, 45).str呼び = "P48"
        gstuOリング(0, 45).sng内径 = 48
        gstuOリング(0, 46).str呼び = "P49"
        gstuOリング(0, 46).sng内径 = 49
        gstuOリング(0, 47).str呼び = "P50"
        gstuOリング(0, 47).sng内径 = 50
        ' P48A and P50A come after P50, so sng内径 drops from 50 at index 47 to 48 at index 48; code
        ' that assumes this row is sorted by diameter, e.g. stopping at the first diameter larger
        ' than a target, would stop before reaching them. Index 48 is where the fourth group (10
        ' and 5.7) begins, so P48 at index 45 and P48A here share a diameter but differ in 径差 and
        ' 線径.
        gstuOリング(0, 48).str呼び = "P48A"
        gstuOリング(0, 48).sng内径 = 48
        gstuOリング(0, 49).str呼び = "P50A"
        gstuOリング(0, 49).sng内径 = 50
        gstuOリング(0, 50).str呼び = "P52"
        gstuOリング(0, 50).sng内径 = 52
        gstuOリング(0, 51).str呼び = "P53"
        gstuOリング(0, 51).sng内径 = 53
        gstuOリング(0, 52).str呼び = "P55"
        gstuOリング(0, 52).sng内径 = 55
        gstuOリング(0, 53).str呼び = "P56"
        gstuOリング(0, 53).sng内径 = 56
        gstuOリング(0, 54).str呼び = "P58"
        gstuOリング(0, 54).sng内径 = 58
        gstuOリング(0, 55).str呼び = "P60"
        gstuOリング(0, 55).sng内径 = 60
        gstuOリング(0, 56).str呼び = "P62"
        gstuOリング(0, 56).sng内径 = 62
        gstuOリング(0, 57).str呼び = "P63"
        gstuOリング(0, 57).sng内径 = 63
        gstuOリング(0, 58).str呼び = "P65"
        gstuOリング(0, 58).sng内径 = 65
        gstuOリング(0, 59).str呼び = "P67"
        gstuOリング(0, 59).sng内径 = 67
        gstuOリング(0, 60).str呼び = "P70"
        gstuOリング(0, 60).sng内径 = 70
        gstuOリング(0, 61).str呼び = "P71"
        gstuOリング(0, 61).sng内径 = 71
        gstuOリング(0, 62).str呼び = "P75"
        gstuOリング(0, 62).sng内径 = 75
        gstuOリング(0, 63).str呼び = "P80"
        gstuOリング(0, 63).sng内径 = 80
        gstuOリング(0, 64).str呼び = "P85"
        gstuOリング(0, 64).sng内径 = 85
        gstuOリング(0, 65).str呼び = "P90"
        gstuOリング(0, 65).sng内径 = 90
        gstuOリング(0, 66).str呼び = "P95"
        gstuOリング(0, 66).sng内径 = 95
        gstuOリング(0, 67).str呼び = "P100"
        gstuOリング(0, 67).sng内径 = 100
        gstuOリング(0, 68).str呼び = "P102"
        gstuOリング(0, 68).sng内径 = 102
        gstuOリング(0, 69).str呼び = "P105"
        gstuOリング(0, 69).sng内径 = 105
        gstuOリング(0, 70).str呼び = "P110"
        gstuOリング(0, 70).sng内径 = 110
        gstuOリング(0, 71).str呼び = "P112"
        gstuOリング(0, 71).sng内径 = 112
        gstuOリング(0, 72).str呼び = "P115"
        gstuOリング(0, 72).sng内径 = 115
        gstuOリング(0, 73).str呼び = "P120"
        gstuOリング(0, 73).sng内径 = 120
        gstuOリング(0, 74).str呼び = "P125"
        gstuOリング(0, 74).sng内径 = 125
        gstuOリング(0, 75).str呼び = "P130"
        gstuOリング(0, 75).sng内径 = 130
        gstuOリング(0, 76).str呼び = "P132"
        gstuOリング(0, 76).sng内径 = 132
        gstuOリング(0, 77).str呼び = "P135"
        gstuOリング(0, 77).sng内径 = 135
        gstuOリング(0, 78).str呼び = "P140"
        gstuOリング(0, 78).sng内径 = 140
        gstuOリング(0, 79).str呼び = "P145"
        gstuOリング(0, 79).sng内径 = 145
        gstuOリング(0, 80).str呼び = "P150"
        gstuOリング(0, 80).sng内径 = 150
        ' P150A at index 81 opens the last P group (15 and 8.4), while P150 at index 80 stays in
        ' the 10 and 5.7 group.
        gstuOリング(0, 81).str呼び = "P150A"
        gstuOリング(0, 81).sng内径 = 150
        gstuOリング(0, 82).str呼び = "P155"
        gstuOリング(0, 82).sng内径 = 155
        gstuOリング(0, 83).str呼び = "P160"
        gstuOリング(0, 83).sng内径 = 160
        gstuOリング(0, 84).str呼び = "P165"
        gstuOリング(0, 84).sng内径 = 165
        gstuOリング(0, 85).str呼び = "P170"
        gstuOリング(0, 85).sng内径 = 170
        gstuOリング(0, 86).str呼び = "P175"
        gstuOリング(0, 86).sng内径 = 175
        gstuOリング(0, 87).str呼び = "P180"
        gstuOリング(0, 87).sng内径 = 180
        gstuOリング(0, 88).str呼び = "P185"
        gstuOリング(0, 88).sng内径 = 185
        gstuOリング(0, 89).str呼び = "P190"
        gstuOリング(0, 89).sng内径 = 190
        gstuOリング(0, 90).str呼び = "P195"
        gstuOリング(0, 90).sng内径 = 195
        gstuOリング(0, 91).str呼び = "P200"
        gstuOリング(0, 91).sng内径 = 200
        gstuOリング(0, 92).str呼び = "P205"
        gstuOリング(0, 92).sng内径 = 205
        gstuOリング(0, 93).str呼び = "P209"
        gstuOリング(0, 93).sng内径 = 209
        gstuOリング(0, 94).str呼び = "P210"
        gstuOリング(0, 94).sng内径 = 210
        gstuOリング(0, 95).str呼び = "P215"
        gstuOリング(0, 95).sng内径 = 215
        gstuOリング(0, 96).str呼び = "P220"
        gstuOリング(0, 96).sng内径 = 220
        gstuOリング(0, 97).str呼び = "P225"
        gstuOリング(0, 97).sng内径 = 225
        gstuOリング(0, 98).str呼び = "P230"
        gstuOリング(0, 98).sng内径 = 230
        gstuOリング(0, 99).str呼び = "P235"
        gstuOリング(0, 99).sng内径 = 235
        gstuOリング(0, 100).str呼び = "P240"
        gstuOリング(0, 100).sng内径 = 240
        gstuOリング(0, 101).str呼び = "P245"
        gstuOリング(0, 101).sng内径 = 245
        gstuOリング(0, 102).str呼び = "P250"
        gstuOリング(0, 102).sng内径 = 250
        gstuOリング(0, 103).str呼び = "P255"
        gstuOリング(0, 103).sng内径 = 255
        gstuOリング(0, 104).str呼び = "P260"
        gstuOリング(0, 104).sng内径 = 260
        gstuOリング(0, 105).str呼び = "P265"
        gstuOリング(0, 105).sng内径 = 265
        gstuOリング(0, 106).str呼び = "P270"
        gstuOリング(0, 106).sng内径 = 270
        gstuOリング(0, 107).str呼び = "P275"
        gstuOリング(0, 107).sng内径 = 275
        gstuOリング(0, 108).str呼び = "P280"
        gstuOリング(0, 108).sng内径 = 280
        gstuOリング(0, 109).str呼び = "P285"
        gstuOリング(0, 109).sng内径 = 285
        gstuOリング(0, 110).str呼び = "P290"
        gstuOリング(0, 110).sng内径 = 290
        gstuOリング(0, 111).str呼び = "P295"
        gstuOリング(0, 111).sng内径 = 295
        gstuOリング(0, 112).str呼び = "P300"
        gstuOリング(0, 112).sng内径 = 300
        gstuOリング(0, 113).str呼び = "P315"
        gstuOリング(0, 113).sng内径 = 315
        gstuOリング(0, 114).str呼び = "P320"
        gstuOリング(0, 114).sng内径 = 320
        gstuOリング(0, 115).str呼び = "P335"
        gstuOリング(0, 115).sng内径 = 335
        gstuOリング(0, 116).str呼び = "P340"
        gstuOリング(0, 116).sng内径 = 340
        gstuOリング(0, 117).str呼び = "P355"
        gstuOリング(0, 117).sng内径 = 355
        gstuOリング(0, 118).str呼び = "P360"
        gstuOリング(0, 118).sng内径 = 360
        gstuOリング(0, 119).str呼び = "P375"
        gstuOリング(0, 119).sng内径 = 375
        gstuOリング(0, 120).str呼び = "P385"
        gstuOリング(0, 120).sng内径 = 385
        ' Highest P index; it has to agree with gbytOリング数(0) = 121 and with the upper end of the
        ' last 径差/線径 loop below.
        gstuOリング(0, 121).str呼び = "P400"
        gstuOリング(0, 121).sng内径 = 400

        '径差・線径
        For bytMm = 0 To 7
            ' The five P ranges 0-7, 8-19, 20-47, 48-80 and 81-121 are contiguous with no gap or
            ' overlap, so every entry from P3 to P400 gets exactly one pair. Because grouping is
            ' by index, not by diameter, inserting a ring in the middle shifts every later entry
            ' across these boundaries unless the bounds are moved too. Example: index 5 (P8) falls
            ' in 0 To 7 and gets 径差 3, 線径 1.9.
            gstuOリング(0, bytMm).sng径差 = 3
            gstuOリング(0, bytMm).sng線径 = 1.9
        Next bytMm
        For bytMm = 8 To 19
            gstuOリング(0, bytMm).sng径差 = 4
            gstuOリング(0, bytMm).sng線径 = 2.4
        Next bytMm
        For bytMm = 20 To 47
            gstuOリング(0, bytMm).sng径差 = 6
            gstuOリング(0, bytMm).sng線径 = 3.5
        Next bytMm
        ' Example: index 60 (P70) lies in 48 To 80 and gets 10 and 5.7, the same pair the G row
        ' gives from G150 upward.
        For bytMm = 48 To 80
            gstuOリング(0, bytMm).sng径差 = 10
            gstuOリング(0, bytMm).sng線径 = 5.7
        Next bytMm
        ' This range ends at 121, the P bound; the Byte counter stops after 121 and exits at 122,
        ' still within its range.
        For bytMm = 81 To 121
            gstuOリング(0, bytMm).sng径差 = 15
            gstuOリング(0, bytMm).sng線径 = 8.4
        Next bytMm

        '===================================
        'gstuOリング()の設定(Gシリーズのみ)
        '===================================
        '呼び記号
        gstuOリング(1, 0).str呼び = "G25"
        ' The G row holds 46 entries from G25 to G300, stepping by 5 up to G200 at index 35 and by
        ' 10 after that; diameters here rise strictly with the index and there are no A entries.
        gstuOリング(1, 0).sng内径 = 25
        gstuOリング(1, 1).str呼び = "G30"
        gstuOリング(1, 1).sng内径 = 30
        gstuOリング(1, 2).str呼び = "G35"
        gstuOリング(1, 2).sng内径 = 35
        gstuOリング(1, 3).str呼び = "G40"
        gstuOリング(1, 3).sng内径 = 40
        gstuOリング(1, 4).str呼び = "G45"
        gstuOリング(1, 4).sng内径 = 45
        gstuOリング(1, 5).str呼び = "G50"
        gstuOリング(1, 5).sng内径 = 50
        gstuOリング(1, 6).str呼び = "G55"
        gstuOリング(1, 6).sng内径 = 55
        gstuOリング(1, 7).str呼び = "G60"
        gstuOリング(1, 7).sng内径 = 60
        gstuOリング(1, 8).str呼び = "G65"
        gstuOリング(1, 8).sng内径 = 65
        gstuOリング(1, 9).str呼び = "G70"
        gstuOリング(1, 9).sng内径 = 70
        gstuOリング(1, 10).str呼び = "G75"
        gstuOリング(1, 10).sng内径 = 75
        gstuOリング(1, 11).str呼び = "G80"
        gstuOリング(1, 11).sng内径 = 80
        gstuOリング(1, 12).str呼び = "G85"
        gstuOリング(1, 12).sng内径 = 85
        gstuOリング(1, 13).str呼び = "G90"
        gstuOリング(1, 13).sng内径 = 90
        gstuOリング(1, 14).str呼び = "G95"
        gstuOリング(1, 14).sng内径 = 95
        gstuOリング(1, 15).str呼び = "G100"
        gstuOリング(1, 15).sng内径 = 100
        gstuOリング(1, 16).str呼び = "G105"
        gstuOリング(1, 16).sng内径 = 105
        gstuOリング(1, 17).str呼び = "G110"
        gstuOリング(1, 17).sng内径 = 110
        gstuOリング(1, 18).str呼び = "G115"
        gstuOリング(1, 18).sng内径 = 115
        gstuOリング(1, 19).str呼び = "G120"
        gstuOリング(1, 19).sng内径 = 120
        gstuOリング(1, 20).str呼び = "G125"
        gstuOリング(1, 20).sng内径 = 125
        gstuOリング(1, 21).str呼び = "G130"
        gstuOリング(1, 21).sng内径 = 130
        gstuOリング(1, 22).str呼び = "G135"
        gstuOリング(1, 22).sng内径 = 135
        gstuOリング(1, 23).str呼び = "G140"
        gstuOリング(1, 23).sng内径 = 140
        gstuOリング(1, 24).str呼び = "G145"
        gstuOリング(1, 24).sng内径 = 145
        gstuOリング(1, 25).str呼び = "G150"
        gstuOリング(1, 25).sng内径 = 150
        gstuOリング(1, 26).str呼び = "G155"
        gstuOリング(1, 26).sng内径 = 155
        gstuOリング(1, 27).str呼び = "G160"
        gstuOリング(1, 27).sng内径 = 160
        gstuOリング(1, 28).str呼び = "G165"
        gstuOリング(1, 28).sng内径 = 165
        gstuOリング(1, 29).str呼び = "G170"
        gstuOリング(1, 29).sng内径 = 170
        gstuOリング(1, 30).str呼び = "G175"
        gstuOリング(1, 30).sng内径 = 175
        gstuOリング(1, 31).str呼び = "G180"
        gstuOリング(1, 31).sng内径 = 180
        gstuOリング(1, 32).str呼び = "G185"
        gstuOリング(1, 32).sng内径 = 185
        gstuOリング(1, 33).str呼び = "G190"
        gstuOリング(1, 33).sng内径 = 190
        gstuOリング(1, 34).str呼び = "G195"
        gstuOリング(1, 34).sng内径 = 195
        gstuOリング(1, 35).str呼び = "G200"
        gstuOリング(1, 35).sng内径 = 200
        gstuOリング(1, 36).str呼び = "G210"
        gstuOリング(1, 36).sng内径 = 210
        gstuOリング(1, 37).str呼び = "G220"
        gstuOリング(1, 37).sng内径 = 220
        gstuOリング(1, 38).str呼び = "G230"
        gstuOリング(1, 38).sng内径 = 230
        gstuOリング(1, 39).str呼び = "G240"
        gstuOリング(1, 39).sng内径 = 240
        gstuOリング(1, 40).str呼び = "G250"
        gstuOリング(1, 40).sng内径 = 250
        gstuOリング(1, 41).str呼び = "G260"
        gstuOリング(1, 41).sng内径 = 260
        gstuOリング(1, 42).str呼び = "G270"
        gstuOリング(1, 42).sng内径 = 270
        gstuOリング(1, 43).str呼び = "G280"
        gstuOリング(1, 43).sng内径 = 280
        gstuOリング(1, 44).str呼び = "G290"
        gstuOリング(1, 44).sng内径 = 290
        gstuOリング(1, 45).str呼び = "G300"
        gstuOリング(1, 45).sng内径 = 300

        '径差・線径
        For bytMm = 0 To 24
            ' Two G ranges, 0-24 and 25-45, cover the row; the split falls between G145 (index 24,
            ' 径差 5, 線径 3.1) and G150 (index 25, 径差 10, 線径 5.7).
            gstuOリング(1, bytMm).sng径差 = 5
            gstuOリング(1, bytMm).sng線径 = 3.1
        Next bytMm
        ' Ends at 45, matching gbytOリング数(1); entries of row 1 above index 45 are not written by
        ' this routine.
        For bytMm = 25 To 45
            gstuOリング(1, bytMm).sng径差 = 10
            gstuOリング(1, bytMm).sng線径 = 5.7
        Next bytMm

        '===================================
        'gstuOリング()の設定(Sシリーズのみ)
        '===================================
        '呼び記号
        gstuOリング(2, 0).str呼び = "S3"
        ' The S row has 66 entries, S3 to S150, in strictly rising diameter; several share
        ' diameters with P entries (S3 and P3 are both 3) but sit in a different row, so the
        ' series index has to be fixed before a diameter lookup.
        gstuOリング(2, 0).sng内径 = 3
        gstuOリング(2, 1).str呼び = "S4"
        gstuOリング(2, 1).sng内径 = 4
        gstuOリング(2, 2).str呼び = "S5"
        gstuOリング(2, 2).sng内径 = 5
        gstuOリング(2, 3).str呼び = "S6"
        gstuOリング(2, 3).sng内径 = 6
        gstuOリング(2, 4).str呼び = "S7"
        gstuOリング(2, 4).sng内径 = 7
        gstuOリング(2, 5).str呼び = "S8"
        gstuOリング(2, 5).sng内径 = 8
        gstuOリング(2, 6).str呼び = "S9"
        gstuOリング(2, 6).sng内径 = 9
        gstuOリング(2, 7).str呼び = "S10"
        gstuOリング(2, 7).sng内径 = 10
        gstuOリング(2, 8).str呼び = "S11.2"
        gstuOリング(2, 8).sng内径 = 11.2
        gstuOリング(2, 9).str呼び = "S12"
        gstuOリング(2, 9).sng内径 = 12
        gstuOリング(2, 10).str呼び = "S12.5"
        gstuOリング(2, 10).sng内径 = 12.5
        gstuOリング(2, 11).str呼び = "S14"
        gstuOリング(2, 11).sng内径 = 14
        gstuOリング(2, 12).str呼び = "S15"
        gstuOリング(2, 12).sng内径 = 15
        gstuOリング(2, 13).str呼び = "S16"
        gstuOリング(2, 13).sng内径 = 16
        gstuOリング(2, 14).str呼び = "S18"
        gstuOリング(2, 14).sng内径 = 18
        gstuOリング(2, 15).str呼び = "S20"
        gstuOリング(2, 15).sng内径 = 20
        gstuOリング(2, 16).str呼び = "S22"
        gstuOリング(2, 16).sng内径 = 22
        ' S22.4 at index 17 is the first entry of the second S group, so it gets 3 and 2 while S22
        ' at index 16 gets 2 and 1.5.
        gstuOリング(2, 17).str呼び = "S22.4"
        gstuOリング(2, 17).sng内径 = 22.4
        gstuOリング(2, 18).str呼び = "S24"
        gstuOリング(2, 18).sng内径 = 24
        gstuOリング(2, 19).str呼び = "S25"
        gstuOリング(2, 19).sng内径 = 25
        gstuOリング(2, 20).str呼び = "S26"
        gstuOリング(2, 20).sng内径 = 26
        gstuOリング(2, 21).str呼び = "S28"
        gstuOリング(2, 21).sng内径 = 28
        gstuOリング(2, 22).str呼び = "S29"
        gstuOリング(2, 22).sng内径 = 29
        gstuOリング(2, 23).str呼び = "S30"
        gstuOリング(2, 23).sng内径 = 30
        gstuOリング(2, 24).str呼び = "S31.5"
        gstuOリング(2, 24).sng内径 = 31.5
        gstuOリング(2, 25).str呼び = "S32"
        gstuOリング(2, 25).sng内径 = 32
        gstuOリング(2, 26).str呼び = "S34"
        gstuOリング(2, 26).sng内径 = 34
        gstuOリング(2, 27).str呼び = "S35"
        gstuOリング(2, 27).sng内径 = 35
        gstuOリング(2, 28).str呼び = "S35.5"
        gstuOリング(2, 28).sng内径 = 35.5
        gstuOリング(2, 29).str呼び = "S36"
        gstuOリング(2, 29).sng内径 = 36
        gstuOリング(2, 30).str呼び = "S38"
        gstuOリング(2, 30).sng内径 = 38
        gstuOリング(2, 31).str呼び = "S39"
        gstuOリング(2, 31).sng内径 = 39
        gstuOリング(2, 32).str呼び = "S40"
        gstuOリング(2, 32).sng内径 = 40
        gstuOリング(2, 33).str呼び = "S42"
        gstuOリング(2, 33).sng内径 = 42
        gstuOリング(2, 34).str呼び = "S44"
        gstuOリング(2, 34).sng内径 = 44
        gstuOリング(2, 35).str呼び = "S45"
        gstuOリング(2, 35).sng内径 = 45
        gstuOリング(2, 36).str呼び = "S46"
        gstuOリング(2, 36).sng内径 = 46
        gstuOリング(2, 37).str呼び = "S48"
        gstuOリング(2, 37).sng内径 = 48
        gstuOリング(2, 38).str呼び = "S50"
        gstuOリング(2, 38).sng内径 = 50
        gstuOリング(2, 39).str呼び = "S53"
        gstuOリング(2, 39).sng内径 = 53
        gstuOリング(2, 40).str呼び = "S55"
        gstuOリング(2, 40).sng内径 = 55
        gstuOリング(2, 41).str呼び = "S56"
        gstuOリング(2, 41).sng内径 = 56
        gstuOリング(2, 42).str呼び = "S60"
        gstuOリング(2, 42).sng内径 = 60
        gstuOリング(2, 43).str呼び = "S63"
        gstuOリング(2, 43).sng内径 = 63
        gstuOリング(2, 44).str呼び = "S65"
        gstuOリング(2, 44).sng内径 = 65
        gstuOリング(2, 45).str呼び = "S67"
        gstuOリング(2, 45).sng内径 = 67
        gstuOリング(2, 46).str呼び = "S70"
        gstuOリング(2, 46).sng内径 = 70
        gstuOリング(2, 47).str呼び = "S71"
        gstuOリング(2, 47).sng内径 = 71
        gstuOリング(2, 48).str呼び = "S75"
        gstuOリング(2, 48).sng内径 = 75
        gstuOリング(2, 49).str呼び = "S80"
        gstuOリング(2, 49).sng内径 = 80
        gstuOリング(2, 50).str呼び = "S85"
        gstuOリング(2, 50).sng内径 = 85
        gstuOリング(2, 51).str呼び = "S90"
        gstuOリング(2, 51).sng内径 = 90
        gstuOリング(2, 52).str呼び = "S95"
        gstuOリング(2, 52).sng内径 = 95
        gstuOリング(2, 53).str呼び = "S100"
        gstuOリング(2, 53).sng内径 = 100
        gstuOリング(2, 54).str呼び = "S105"
        gstuOリング(2, 54).sng内径 = 105
        gstuOリング(2, 55).str呼び = "S110"
        gstuOリング(2, 55).sng内径 = 110
        gstuOリング(2, 56).str呼び = "S112"
        gstuOリング(2, 56).sng内径 = 112
        gstuOリング(2, 57).str呼び = "S115"
        gstuOリング(2, 57).sng内径 = 115
        gstuOリング(2, 58).str呼び = "S120"
        gstuOリング(2, 58).sng内径 = 120
        gstuOリング(2, 59).str呼び = "S125"
        gstuOリング(2, 59).sng内径 = 125
        gstuOリング(2, 60).str呼び = "S130"
        gstuOリング(2, 60).sng内径 = 130
        gstuOリング(2, 61).str呼び = "S132"
        gstuOリング(2, 61).sng内径 = 132
        gstuOリング(2, 62).str呼び = "S135"
        gstuOリング(2, 62).sng内径 = 135
        gstuOリング(2, 63).str呼び = "S140"
        gstuOリング(2, 63).sng内径 = 140
        gstuOリング(2, 64).str呼び = "S145"
        gstuOリング(2, 64).sng内径 = 145
        gstuOリング(2, 65).str呼び = "S150"
        gstuOリング(2, 65).sng内径 = 150

        '径差・線径
        For bytMm = 0 To 16
            ' Example: index 10 (S12.5) falls in 0 To 16 and gets 径差 2, 線径 1.5, the smallest pair
            ' set anywhere in this routine.
            gstuOリング(2, bytMm).sng径差 = 2
            gstuOリング(2, bytMm).sng線径 = 1.5
        Next bytMm
        ' Runs to 65, the S bound, so the two ranges 0-16 and 17-65 together cover all 66 S
        ' entries.
        For bytMm = 17 To 65
            gstuOリング(2, bytMm).sng径差 = 3
            gstuOリング(2, bytMm).sng線径 = 2
        Next bytMm
    End Sub
#End Region
End Module
