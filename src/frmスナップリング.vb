Option Strict Off
Option Explicit On

Partial Public Class frmスナップリング
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load handler for the snap-ring form. It fills every selection list and the three standard
    ''' tables (hole C, shaft C, E) before the saved entries are read. Each nominal combo is
    ''' parallel to its table: combo item index i is row i of the matching table. Items and rows
    ''' must therefore be added in the same order and in the same number.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' F1 on this form opens topic 102020 of kurara.chm in the application's startup folder.
        ' With HelpNavigator.TopicId the keyword string is taken as that numeric topic ID, not as
        ' a search word.
        Dim HelpProvider As New System.Windows.Forms.HelpProvider
        ' The file name is joined to StartupPath with a literal backslash. The help file is
        ' therefore looked for beside the executable, whatever the current directory is.
        HelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "102020")

        ' Byte counters are wide enough because the largest row index used is 90. i_Renamed is
        ' reused for the E width-tolerance loops near the end.
        Dim i_Renamed As Byte
        ' s is the counter for every band loop over the three tables. When a For loop ends, its
        ' counter is one past the upper bound. After "For s = 0 To 90" s holds 91, well within
        ' Byte range.
        Dim s As Byte

        ' コンボボックス作成
        cbo一括寸法.Items.Add("指定無し")
        ' Item 0 is "指定無し", so entry k of gstu一括寸法 lands at combo index k + 1. Mapping a selection
        ' back to gstu一括寸法 has to subtract one.
        If gbyt一括寸法数 > 0 Then
            ' The guard skips the loop when the count is zero, so an upper bound of −1 is never
            ' computed. With a count of 3, entries 0, 1 and 2 become combo items 1, 2 and 3.
            For i_Renamed = 0 To gbyt一括寸法数 - 1 : cbo一括寸法.Items.Add(gstu一括寸法(i_Renamed).str名称) : Next
        End If

        ' Three families, each a groove entry followed by a ring entry: indices 0 and 1 are hole
        ' C, 2 and 3 are shaft C, 4 and 5 are E.
        With cbo図形種類.Items
            ' Because each family is a groove/ring pair, integer division by 2 gives the family
            ' and Mod 2 gives the part. For example, index 5 gives 5 \ 2 = 2 (E) and 5 Mod 2 = 1
            ' (ring); index 2 gives family 1 (shaft C) and part 0 (groove).
            .Add("穴用Ｃ形溝")
            .Add("穴用Ｃ形スナップ")
            .Add("軸用Ｃ形溝")
            .Add("軸用Ｃ形スナップ")
            .Add("Ｅ形溝")
            .Add("Ｅ形スナップ")
        End With

        ' 91 nominals, with item i matching row i of mstu穴用C型寸法 (item 0 is "6", item 90 is "300").
        ' This list differs from the shaft list. It lacks 3, 4, 5, 23, 27 and 29, and has 37, 39,
        ' 46, 92, 98, 102, 108 and 112. The same text therefore sits at different indices in the
        ' two combos.
        With cbo呼び_穴C.Items
            ' Item text is the whole-number nominal with no unit, and it equals 基準径 of the row at
            ' the same index. For example, item 17 reads "24" and row 17 has 基準径 24.0.
            .Add("6")
            .Add("7")
            .Add("8")
            .Add("9")
            .Add("10")
            .Add("11")
            .Add("12")
            .Add("13")
            .Add("14")
            .Add("15")
            .Add("16")
            .Add("17")
            .Add("18")
            .Add("19")
            .Add("20")
            .Add("21")
            .Add("22")
            ' From here on, equal nominals sit at different indices in the two combos. Nominal 24
            ' is item 17 here and item 21 in cbo呼び_軸C, so a hole index must never be used to read
            ' mstu軸用C型寸法.
            .Add("24")
            .Add("25")
            .Add("26")
            .Add("28")
            .Add("30")
            .Add("32")
            .Add("34")
            .Add("35")
            .Add("36")
            ' "37" is item 26 and exists only in this list. Selecting it has no counterpart row in
            ' the shaft table.
            .Add("37")
            .Add("38")
            .Add("39")
            .Add("40")
            .Add("42")
            .Add("45")
            .Add("46")
            .Add("47")
            .Add("48")
            .Add("50")
            .Add("52")
            .Add("55")
            .Add("56")
            .Add("58")
            .Add("60")
            .Add("62")
            .Add("63")
            .Add("65")
            .Add("68")
            .Add("70")
            .Add("72")
            .Add("75")
            .Add("78")
            .Add("80")
            .Add("82")
            .Add("85")
            .Add("88")
            .Add("90")
            ' "92" (item 54) is hole-only. The next shared nominal, 95, is item 55 here but item
            ' 57 in the shaft combo.
            .Add("92")
            .Add("95")
            .Add("98")
            .Add("100")
            .Add("102")
            .Add("105")
            .Add("108")
            .Add("110")
            .Add("112")
            .Add("115")
            .Add("120")
            .Add("125")
            .Add("130")
            .Add("135")
            .Add("140")
            .Add("145")
            .Add("150")
            .Add("155")
            .Add("160")
            .Add("165")
            .Add("170")
            .Add("175")
            .Add("180")
            .Add("185")
            .Add("190")
            .Add("195")
            .Add("200")
            ' From "210" (item 81) the list steps by 10 up to item 90, "300". 90 is the highest
            ' row filled in mstu穴用C型寸法 and the upper bound of every hole band loop below.
            .Add("210")
            .Add("220")
            .Add("230")
            .Add("240")
            .Add("250")
            .Add("260")
            .Add("270")
            .Add("280")
            .Add("290")
            .Add("300")
        End With


        '穴用Ｃ形溝「mstu穴用C型寸法」を設定します。
        i_Renamed = 0 : mstu穴用C型寸法(i_Renamed).sng基準径 = 6.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 6.25 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 6.7 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 1.6 '6の呼びの場合
        ' Each row holds the nominal 基準径 plus 溝底径, スナップ径 and スナップ先端. Widths and tolerances are
        ' added afterwards by index band. In every hole row 溝底径 is above 基準径 and スナップ径 is above
        ' 溝底径, e.g. nominal 6: 6.0 < 6.25 < 6.7.
        i_Renamed = 1 : mstu穴用C型寸法(i_Renamed).sng基準径 = 7.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 7.3 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 7.7 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 1.7 ' 7の呼びの場合
        ' Row 2 (nominal 8) traced through the bands below: groove width 0.5 with +0.1 gives 0.5
        ' to 0.6, and 溝底径 8.4 with +0.06 gives 8.40 to 8.46. スナップ径 8.8 ±0.18 gives 8.62 to 8.98,
        ' and ring width is 0.4.
        i_Renamed = 2 : mstu穴用C型寸法(i_Renamed).sng基準径 = 8.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 8.4 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 8.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 1.7 ' 8の呼びの場合
        ' Row 3 (nominal 9) is the only hole row whose width is set on its own, 0.7 groove and 0.6
        ' ring. Its 溝底径 9.4 +0.06 gives 9.40 to 9.46, and スナップ径 9.8 ±0.18 gives 9.62 to 9.98.
        i_Renamed = 3 : mstu穴用C型寸法(i_Renamed).sng基準径 = 9.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 9.4 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 9.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 2.2 ' 9の呼びの場合
        i_Renamed = 4 : mstu穴用C型寸法(i_Renamed).sng基準径 = 10.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 10.4 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 10.7 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 2.8 ' 10の呼びの場合
        i_Renamed = 5 : mstu穴用C型寸法(i_Renamed).sng基準径 = 11.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 11.4 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 11.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.0 ' 11の呼びの場合
        i_Renamed = 6 : mstu穴用C型寸法(i_Renamed).sng基準径 = 12.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 12.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 13.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.1 ' 12の呼びの場合
        i_Renamed = 7 : mstu穴用C型寸法(i_Renamed).sng基準径 = 13.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 13.6 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 14.1 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.1 ' 13の呼びの場合
        i_Renamed = 8 : mstu穴用C型寸法(i_Renamed).sng基準径 = 14.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 14.6 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 15.1 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.6 ' 14の呼びの場合
        i_Renamed = 9 : mstu穴用C型寸法(i_Renamed).sng基準径 = 15.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 15.7 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 16.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.6 ' 15の呼びの場合
        i_Renamed = 10 : mstu穴用C型寸法(i_Renamed).sng基準径 = 16.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 16.8 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 17.3 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.7 ' 16の呼びの場合
        i_Renamed = 11 : mstu穴用C型寸法(i_Renamed).sng基準径 = 17.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 17.8 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 18.3 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 3.8 ' 17の呼びの場合
        ' Row 12 (nominal 18) starts the 溝底径 +0.21 band while still inside the 1.15 width band
        ' (rows 4 to 16). 溝底径 19.0 to 19.21, width 1.15 to 1.29, スナップ径 19.5 ±0.2 gives 19.3 to
        ' 19.7.
        i_Renamed = 12 : mstu穴用C型寸法(i_Renamed).sng基準径 = 18.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 19.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 19.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.0 ' 18の呼びの場合
        i_Renamed = 13 : mstu穴用C型寸法(i_Renamed).sng基準径 = 19.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 20.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 20.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.0 ' 19の呼びの場合
        i_Renamed = 14 : mstu穴用C型寸法(i_Renamed).sng基準径 = 20.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 21.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 21.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.0 ' 20の呼びの場合
        i_Renamed = 15 : mstu穴用C型寸法(i_Renamed).sng基準径 = 21.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 22.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 22.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.1 ' 21の呼びの場合
        i_Renamed = 16 : mstu穴用C型寸法(i_Renamed).sng基準径 = 22.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 23.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 23.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.1 ' 22の呼びの場合
        i_Renamed = 17 : mstu穴用C型寸法(i_Renamed).sng基準径 = 24.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 25.2 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 25.9 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.3 ' 24の呼びの場合
        i_Renamed = 18 : mstu穴用C型寸法(i_Renamed).sng基準径 = 25.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 26.2 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 26.9 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.4 ' 25の呼びの場合
        i_Renamed = 19 : mstu穴用C型寸法(i_Renamed).sng基準径 = 26.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 27.2 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 27.9 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.6 ' 26の呼びの場合
        i_Renamed = 20 : mstu穴用C型寸法(i_Renamed).sng基準径 = 28.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 29.4 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 30.1 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.6 ' 28の呼びの場合
        i_Renamed = 21 : mstu穴用C型寸法(i_Renamed).sng基準径 = 30.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 31.4 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 32.1 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 4.7 ' 30の呼びの場合
        i_Renamed = 22 : mstu穴用C型寸法(i_Renamed).sng基準径 = 32.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 33.7 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 34.4 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.2 ' 32の呼びの場合
        i_Renamed = 23 : mstu穴用C型寸法(i_Renamed).sng基準径 = 34.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 35.7 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 36.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.2 ' 34の呼びの場合
        ' Row 24 (nominal 35) traced: 溝底径 37.0 +0.25 gives 37.0 to 37.25. The groove width 1.65
        ' +0.14 gives 1.65 to 1.79, and スナップ径 37.8 ±0.25 gives 37.55 to 38.05.
        i_Renamed = 24 : mstu穴用C型寸法(i_Renamed).sng基準径 = 35.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 37.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 37.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.2 ' 35の呼びの場合
        i_Renamed = 25 : mstu穴用C型寸法(i_Renamed).sng基準径 = 36.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 38.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 38.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.2 ' 36の呼びの場合
        i_Renamed = 26 : mstu穴用C型寸法(i_Renamed).sng基準径 = 37.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 39.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 39.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.2 ' 37の呼びの場合
        i_Renamed = 27 : mstu穴用C型寸法(i_Renamed).sng基準径 = 38.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 40.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 40.8 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.3 ' 38の呼びの場合
        i_Renamed = 28 : mstu穴用C型寸法(i_Renamed).sng基準径 = 39.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 41.2 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 42.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.4 ' 39の呼びの場合
        i_Renamed = 29 : mstu穴用C型寸法(i_Renamed).sng基準径 = 40.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 42.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 43.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.7 ' 40の呼びの場合
        i_Renamed = 30 : mstu穴用C型寸法(i_Renamed).sng基準径 = 42.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 44.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 45.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.8 ' 42の呼びの場合
        i_Renamed = 31 : mstu穴用C型寸法(i_Renamed).sng基準径 = 45.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 47.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 48.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.9 ' 45の呼びの場合
        i_Renamed = 32 : mstu穴用C型寸法(i_Renamed).sng基準径 = 46.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 48.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 49.7 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 5.7 ' 46の呼びの場合
        i_Renamed = 33 : mstu穴用C型寸法(i_Renamed).sng基準径 = 47.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 49.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 50.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.1 ' 47の呼びの場合
        i_Renamed = 34 : mstu穴用C型寸法(i_Renamed).sng基準径 = 48.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 50.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 51.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.2 ' 48の呼びの場合
        i_Renamed = 35 : mstu穴用C型寸法(i_Renamed).sng基準径 = 50.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 53.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 54.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.5 ' 50の呼びの場合
        i_Renamed = 36 : mstu穴用C型寸法(i_Renamed).sng基準径 = 52.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 55.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 56.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.5 ' 52の呼びの場合
        i_Renamed = 37 : mstu穴用C型寸法(i_Renamed).sng基準径 = 55.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 58.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 59.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.5 ' 55の呼びの場合
        i_Renamed = 38 : mstu穴用C型寸法(i_Renamed).sng基準径 = 56.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 59.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 60.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.6 ' 56の呼びの場合
        i_Renamed = 39 : mstu穴用C型寸法(i_Renamed).sng基準径 = 58.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 61.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 62.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.8 ' 58の呼びの場合
        i_Renamed = 40 : mstu穴用C型寸法(i_Renamed).sng基準径 = 60.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 63.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 64.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.8 ' 60の呼びの場合
        i_Renamed = 41 : mstu穴用C型寸法(i_Renamed).sng基準径 = 62.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 65.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 66.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.9 ' 62の呼びの場合
        i_Renamed = 42 : mstu穴用C型寸法(i_Renamed).sng基準径 = 63.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 66.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 67.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 6.9 ' 63の呼びの場合
        i_Renamed = 43 : mstu穴用C型寸法(i_Renamed).sng基準径 = 65.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 68.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 69.2 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 7.0 ' 65の呼びの場合
        i_Renamed = 44 : mstu穴用C型寸法(i_Renamed).sng基準径 = 68.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 71.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 72.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 7.4 ' 68の呼びの場合
        i_Renamed = 45 : mstu穴用C型寸法(i_Renamed).sng基準径 = 70.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 73.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 74.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 7.4 ' 70の呼びの場合
        i_Renamed = 46 : mstu穴用C型寸法(i_Renamed).sng基準径 = 72.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 75.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 76.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 7.4 ' 72の呼びの場合
        i_Renamed = 47 : mstu穴用C型寸法(i_Renamed).sng基準径 = 75.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 78.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 79.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 7.8 ' 75の呼びの場合
        i_Renamed = 48 : mstu穴用C型寸法(i_Renamed).sng基準径 = 78.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 81.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 82.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.0 ' 78の呼びの場合
        i_Renamed = 49 : mstu穴用C型寸法(i_Renamed).sng基準径 = 80.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 83.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 85.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.0 ' 80の呼びの場合
        i_Renamed = 50 : mstu穴用C型寸法(i_Renamed).sng基準径 = 82.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 85.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 87.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.0 ' 82の呼びの場合
        i_Renamed = 51 : mstu穴用C型寸法(i_Renamed).sng基準径 = 85.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 88.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 90.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.0 ' 85の呼びの場合
        i_Renamed = 52 : mstu穴用C型寸法(i_Renamed).sng基準径 = 88.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 91.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 93.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.2 ' 88の呼びの場合
        i_Renamed = 53 : mstu穴用C型寸法(i_Renamed).sng基準径 = 90.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 93.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 95.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.3 ' 90の呼びの場合
        i_Renamed = 54 : mstu穴用C型寸法(i_Renamed).sng基準径 = 92.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 95.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 97.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.3 ' 92の呼びの場合
        i_Renamed = 55 : mstu穴用C型寸法(i_Renamed).sng基準径 = 95.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 98.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 100.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.5 ' 95の呼びの場合
        i_Renamed = 56 : mstu穴用C型寸法(i_Renamed).sng基準径 = 98.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 101.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 103.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.7 ' 98の呼びの場合
        i_Renamed = 57 : mstu穴用C型寸法(i_Renamed).sng基準径 = 100.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 103.5 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 105.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 8.8 ' 100の呼びの場合
        ' Row 58 (nominal 102) is the first row of both the 4.2 width band and the +0.54 溝底径 band.
        ' 溝底径 106.0 to 106.54, width 4.2 +0.18 gives 4.38, スナップ径 108.0 ±0.55 gives 107.45 to
        ' 108.55.
        i_Renamed = 58 : mstu穴用C型寸法(i_Renamed).sng基準径 = 102.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 106.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 108.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 9.0 ' 102の呼びの場合
        i_Renamed = 59 : mstu穴用C型寸法(i_Renamed).sng基準径 = 105.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 109.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 112.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 9.1 ' 105の呼びの場合
        i_Renamed = 60 : mstu穴用C型寸法(i_Renamed).sng基準径 = 108.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 112.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 115.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 9.5 ' 108の呼びの場合
        i_Renamed = 61 : mstu穴用C型寸法(i_Renamed).sng基準径 = 110.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 114.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 117.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 10.2 ' 110の呼びの場合
        i_Renamed = 62 : mstu穴用C型寸法(i_Renamed).sng基準径 = 112.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 116.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 119.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 10.2 ' 112の呼びの場合
        i_Renamed = 63 : mstu穴用C型寸法(i_Renamed).sng基準径 = 115.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 119.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 122.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 10.2 ' 115の呼びの場合
        i_Renamed = 64 : mstu穴用C型寸法(i_Renamed).sng基準径 = 120.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 124.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 127.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 10.7 ' 120の呼びの場合
        i_Renamed = 65 : mstu穴用C型寸法(i_Renamed).sng基準径 = 125.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 129.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 132.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 10.7 ' 125の呼びの場合
        i_Renamed = 66 : mstu穴用C型寸法(i_Renamed).sng基準径 = 130.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 134.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 137.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 10.7 ' 130の呼びの場合
        i_Renamed = 67 : mstu穴用C型寸法(i_Renamed).sng基準径 = 135.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 139.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 142.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 11.0 ' 135の呼びの場合
        i_Renamed = 68 : mstu穴用C型寸法(i_Renamed).sng基準径 = 140.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 144.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 147.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 11.0 ' 140の呼びの場合
        i_Renamed = 69 : mstu穴用C型寸法(i_Renamed).sng基準径 = 145.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 149.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 152.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 11.0 ' 145の呼びの場合
        ' Row 70 (nominal 150) falls in the asymmetric ring band. スナップ径 158.0 +1.26/−0.63 gives
        ' 157.37 to 159.26, 溝底径 155.0 +0.63 gives 155.63, and groove width 4.2 +0.2 gives 4.4.
        i_Renamed = 70 : mstu穴用C型寸法(i_Renamed).sng基準径 = 150.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 155.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 158.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 11.8 ' 150の呼びの場合
        i_Renamed = 71 : mstu穴用C型寸法(i_Renamed).sng基準径 = 155.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 160.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 164.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 11.8 ' 155の呼びの場合
        i_Renamed = 72 : mstu穴用C型寸法(i_Renamed).sng基準径 = 160.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 165.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 169.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 12.5 ' 160の呼びの場合
        i_Renamed = 73 : mstu穴用C型寸法(i_Renamed).sng基準径 = 165.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 170.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 174.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 12.7 ' 165の呼びの場合
        i_Renamed = 74 : mstu穴用C型寸法(i_Renamed).sng基準径 = 170.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 175.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 179.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 12.0 ' 170の呼びの場合
        i_Renamed = 75 : mstu穴用C型寸法(i_Renamed).sng基準径 = 175.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 180.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 184.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 12.5 ' 175の呼びの場合
        i_Renamed = 76 : mstu穴用C型寸法(i_Renamed).sng基準径 = 180.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 185.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 189.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 13.0 ' 180の呼びの場合
        i_Renamed = 77 : mstu穴用C型寸法(i_Renamed).sng基準径 = 185.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 190.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 194.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 13.5 ' 185の呼びの場合
        i_Renamed = 78 : mstu穴用C型寸法(i_Renamed).sng基準径 = 190.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 195.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 199.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 13.5 ' 190の呼びの場合
        i_Renamed = 79 : mstu穴用C型寸法(i_Renamed).sng基準径 = 195.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 200.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 204.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 13.5 ' 195の呼びの場合
        i_Renamed = 80 : mstu穴用C型寸法(i_Renamed).sng基準径 = 200.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 205.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 209.5 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 14.0 ' 200の呼びの場合
        i_Renamed = 81 : mstu穴用C型寸法(i_Renamed).sng基準径 = 210.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 216.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 222.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 14.0 ' 210の呼びの場合
        i_Renamed = 82 : mstu穴用C型寸法(i_Renamed).sng基準径 = 220.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 226.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 232.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 14.0 ' 220の呼びの場合
        i_Renamed = 83 : mstu穴用C型寸法(i_Renamed).sng基準径 = 230.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 236.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 242.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 14.0 ' 230の呼びの場合
        i_Renamed = 84 : mstu穴用C型寸法(i_Renamed).sng基準径 = 240.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 246.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 252.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 14.0 ' 240の呼びの場合
        i_Renamed = 85 : mstu穴用C型寸法(i_Renamed).sng基準径 = 250.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 256.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 262.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 14.0 ' 250の呼びの場合
        i_Renamed = 86 : mstu穴用C型寸法(i_Renamed).sng基準径 = 260.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 268.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 275.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 16.0 ' 260の呼びの場合
        i_Renamed = 87 : mstu穴用C型寸法(i_Renamed).sng基準径 = 270.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 278.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 285.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 16.0 ' 270の呼びの場合
        i_Renamed = 88 : mstu穴用C型寸法(i_Renamed).sng基準径 = 280.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 288.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 295.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 16.0 ' 280の呼びの場合
        i_Renamed = 89 : mstu穴用C型寸法(i_Renamed).sng基準径 = 290.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 298.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 305.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 16.0 ' 290の呼びの場合
        ' Row 90 (nominal 300) is the last hole row. 溝底径 308.0 to 308.81, groove width 5.2 to
        ' 5.45, and スナップ径 315.0 +1.62/−0.81 gives 314.19 to 316.62.
        i_Renamed = 90 : mstu穴用C型寸法(i_Renamed).sng基準径 = 300.0# : mstu穴用C型寸法(i_Renamed).sng溝底径 = 308.0 : mstu穴用C型寸法(i_Renamed).sngスナップ径 = 315.0 : mstu穴用C型寸法(i_Renamed).sngスナップ先端 = 16.0 ' 300の呼びの場合

        '溝幅
        For s = 0 To 2 : mstu穴用C型寸法(s).sng溝幅 = 0.5 : mstu穴用C型寸法(s).sngスナップ幅 = 0.4# : Next s
        ' Width bands are index ranges, not diameters: rows 4 to 16 are nominals 10 to 22.
        ' Inserting or removing a row shifts every band after it, so each loop range here and in
        ' the tolerance blocks has to move with it. Together the ranges cover rows 0 to 90 once
        ' each, with no gap. In every row the groove is 0.1 to 0.2 wider than the ring, e.g. 1.15
        ' against 1.0.
        mstu穴用C型寸法(3).sng溝幅 = 0.7# : mstu穴用C型寸法(3).sngスナップ幅 = 0.6#
        ' Hole groove 1.15 and ring 1.0 for nominals 10 to 22. The shaft table gives 1.15 to
        ' nominals 9 to 17 instead, so nominal 20 is 1.15 here but 1.35 there.
        For s = 4 To 16 : mstu穴用C型寸法(s).sng溝幅 = 1.15# : mstu穴用C型寸法(s).sngスナップ幅 = 1 : Next s
        ' Rows 17 to 22 are nominals 24 to 32.
        For s = 17 To 22 : mstu穴用C型寸法(s).sng溝幅 = 1.35# : mstu穴用C型寸法(s).sngスナップ幅 = 1.2# : Next s
        ' Rows 23 to 27 are nominals 34 to 38.
        For s = 23 To 27 : mstu穴用C型寸法(s).sng溝幅 = 1.65# : mstu穴用C型寸法(s).sngスナップ幅 = 1.5# : Next s
        ' Rows 28 to 34 are nominals 39 to 48.
        For s = 28 To 34 : mstu穴用C型寸法(s).sng溝幅 = 1.9# : mstu穴用C型寸法(s).sngスナップ幅 = 1.75 : Next s
        ' Rows 35 to 42 are nominals 50 to 63.
        For s = 35 To 42 : mstu穴用C型寸法(s).sng溝幅 = 2.2# : mstu穴用C型寸法(s).sngスナップ幅 = 2 : Next s
        ' Rows 43 to 50 are nominals 65 to 82.
        For s = 43 To 50 : mstu穴用C型寸法(s).sng溝幅 = 2.7# : mstu穴用C型寸法(s).sngスナップ幅 = 2.5 : Next s
        ' Rows 51 to 57 are nominals 85 to 100.
        For s = 51 To 57 : mstu穴用C型寸法(s).sng溝幅 = 3.2# : mstu穴用C型寸法(s).sngスナップ幅 = 3 : Next s
        ' Rows 58 to 80 are nominals 102 to 200, the longest width band in the hole table at 23
        ' rows.
        For s = 58 To 80 : mstu穴用C型寸法(s).sng溝幅 = 4.2# : mstu穴用C型寸法(s).sngスナップ幅 = 4 : Next s
        ' Rows 81 to 90 are nominals 210 to 300. This loop closes the width cover at the table's
        ' last row.
        For s = 81 To 90 : mstu穴用C型寸法(s).sng溝幅 = 5.2# : mstu穴用C型寸法(s).sngスナップ幅 = 5 : Next s

        '溝底径
        For s = 0 To 90 : mstu穴用C型寸法(s).sng溝底径_下 = 0 : mstu穴用C型寸法(s).sng溝幅_下 = 0 : Next s
        ' Hole grooves take only plus tolerances. Both lower deviations were just zeroed for all
        ' 91 rows, so only the upper values vary. Nominal 6: 溝底径 6.25 with +0.04/0 gives 6.25 to
        ' 6.29.
        mstu穴用C型寸法(0).sng溝底径_上 = 0.04
        ' Rows 1 to 3 are nominals 7 to 9. The 溝底径 bands have their own limits, separate from the
        ' width bands above, so each field's loops must be edited on their own.
        For s = 1 To 3 : mstu穴用C型寸法(s).sng溝底径_上 = 0.06# : Next s
        ' Rows 4 to 11 are nominals 10 to 17.
        For s = 4 To 11 : mstu穴用C型寸法(s).sng溝底径_上 = 0.11 : Next s
        ' Rows 12 to 20 are nominals 18 to 28.
        For s = 12 To 20 : mstu穴用C型寸法(s).sng溝底径_上 = 0.21 : Next s
        ' Rows 21 to 33 are nominals 30 to 47.
        For s = 21 To 33 : mstu穴用C型寸法(s).sng溝底径_上 = 0.25 : Next s
        ' Rows 34 to 47 are nominals 48 to 75.
        For s = 34 To 47 : mstu穴用C型寸法(s).sng溝底径_上 = 0.3 : Next s
        ' Rows 48 to 57 are nominals 78 to 100.
        For s = 48 To 57 : mstu穴用C型寸法(s).sng溝底径_上 = 0.35 : Next s
        ' Rows 58 to 63 are nominals 102 to 115.
        For s = 58 To 63 : mstu穴用C型寸法(s).sng溝底径_上 = 0.54 : Next s
        ' Rows 64 to 75 are nominals 120 to 175.
        For s = 64 To 75 : mstu穴用C型寸法(s).sng溝底径_上 = 0.63 : Next s
        ' Rows 76 to 84 are nominals 180 to 240.
        For s = 76 To 84 : mstu穴用C型寸法(s).sng溝底径_上 = 0.72 : Next s
        ' Rows 85 to 90 are nominals 250 to 300. Together with row 0 and the loops above, every
        ' hole row gets exactly one upper value.
        For s = 85 To 90 : mstu穴用C型寸法(s).sng溝底径_上 = 0.81 : Next s

        '溝幅
        For s = 0 To 3 : mstu穴用C型寸法(s).sng溝幅_上 = 0.1 : Next s
        ' Upper groove-width deviation by band, with the lower side zeroed above. Row 0 (nominal
        ' 6): width 0.5 with +0.1/0 gives 0.5 to 0.6.
        For s = 4 To 50 : mstu穴用C型寸法(s).sng溝幅_上 = 0.14 : Next s
        ' Rows 51 to 65 are nominals 85 to 125. The band mixes widths 3.2 (rows 51 to 57) and 4.2
        ' (rows 58 to 65).
        For s = 51 To 65 : mstu穴用C型寸法(s).sng溝幅_上 = 0.18 : Next s
        ' Rows 66 to 80 are nominals 130 to 200.
        For s = 66 To 80 : mstu穴用C型寸法(s).sng溝幅_上 = 0.2 : Next s
        ' Rows 81 to 90 are nominals 210 to 300, the same rows as the 5.2 width band.
        For s = 81 To 90 : mstu穴用C型寸法(s).sng溝幅_上 = 0.25 : Next s

        '---スナップ径(だきあう部分)---
        For s = 0 To 10 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.18 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.18 : Next s
        ' The ring diameter tolerance is symmetric up to row 65 (nominal 125). Row 0: 6.7 ±0.18
        ' gives 6.52 to 6.88. From row 66 (nominal 130) the upper deviation is twice the lower
        ' one, e.g. +1.26/−0.63.
        For s = 11 To 19 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.2 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.2 : Next s
        ' Rows 20 to 27 are nominals 28 to 38.
        For s = 20 To 27 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.25 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.25 : Next s
        ' Rows 28 to 31 are nominals 39 to 45.
        For s = 28 To 31 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.4 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.4 : Next s
        ' Rows 32 to 47 are nominals 46 to 75.
        For s = 32 To 47 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.45 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.45 : Next s
        ' Rows 48 to 62 are nominals 78 to 112.
        For s = 48 To 62 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.55 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.55 : Next s
        ' Rows 63 to 65 are nominals 115 to 125, the last symmetric band.
        For s = 63 To 65 : mstu穴用C型寸法(s).sngスナップ径_上 = 0.65 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.65 : Next s
        ' Rows 66 to 74 are nominals 130 to 170.
        For s = 66 To 74 : mstu穴用C型寸法(s).sngスナップ径_上 = 1.26 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.63 : Next s
        ' Rows 75 to 83 are nominals 175 to 230.
        For s = 75 To 83 : mstu穴用C型寸法(s).sngスナップ径_上 = 1.44 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.72 : Next s
        ' Rows 84 to 90 are nominals 240 to 300.
        For s = 84 To 90 : mstu穴用C型寸法(s).sngスナップ径_上 = 1.62 : mstu穴用C型寸法(s).sngスナップ径_下 = -0.81 : Next s

        '呼びコンボに値を設定
        With cbo呼び_軸C.Items
            ' 89 nominals from 3 to 300, with item i matching row i of mstu軸用C型寸法 (item 88 is
            ' "300").
            .Add("3")
            .Add("4")
            .Add("5")
            .Add("6")
            .Add("7")
            .Add("8")
            .Add("9")
            .Add("10")
            .Add("11")
            .Add("12")
            .Add("13")
            .Add("14")
            .Add("15")
            .Add("16")
            .Add("17")
            .Add("18")
            .Add("19")
            .Add("20")
            .Add("21")
            .Add("22")
            ' "23" (item 20), like "27" and "29", exists only in this list. They are each a row of
            ' mstu軸用C型寸法 and must stay paired with rows 20, 24 and 26.
            .Add("23")
            .Add("24")
            .Add("25")
            .Add("26")
            .Add("27")
            .Add("28")
            .Add("29")
            .Add("30")
            .Add("32")
            .Add("34")
            .Add("35")
            .Add("36")
            .Add("38")
            .Add("40")
            .Add("42")
            .Add("45")
            .Add("47")
            .Add("48")
            .Add("50")
            .Add("52")
            .Add("55")
            .Add("56")
            .Add("58")
            .Add("60")
            .Add("62")
            .Add("63")
            .Add("65")
            .Add("68")
            .Add("70")
            .Add("72")
            .Add("75")
            .Add("78")
            .Add("80")
            .Add("82")
            .Add("85")
            .Add("88")
            .Add("90")
            ' "95" is item 57 here and item 55 in the hole combo. This list has no 92, 98, 102,
            ' 108 or 112 between 90 and 115.
            .Add("95")
            .Add("100")
            .Add("105")
            .Add("110")
            .Add("115")
            .Add("120")
            .Add("125")
            .Add("130")
            .Add("135")
            .Add("140")
            .Add("145")
            .Add("150")
            .Add("155")
            .Add("160")
            .Add("165")
            .Add("170")
            .Add("175")
            .Add("180")
            .Add("185")
            .Add("190")
            .Add("195")
            .Add("200")
            ' From "210" (item 79) to "300" (item 88), each item sits two places earlier than the
            ' same text in the hole combo, which ends at item 90.
            .Add("210")
            .Add("220")
            .Add("230")
            .Add("240")
            .Add("250")
            .Add("260")
            .Add("270")
            .Add("280")
            .Add("290")
            .Add("300")
        End With

        '軸用Ｃ形溝
        i_Renamed = 0 : mstu軸用C型寸法(i_Renamed).sng基準径 = 3.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 2.85 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 2.7 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 1.7 '呼び3の場合
        ' Shaft rows run the other way from hole rows: 溝底径 is below 基準径 and スナップ径 is below 溝底径,
        ' e.g. nominal 3: 3.0 > 2.85 > 2.7. Only some rows carry a trailing nominal note; the
        ' index alone ties a row to its combo item.
        i_Renamed = 1 : mstu軸用C型寸法(i_Renamed).sng基準径 = 4.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 3.8 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 3.7 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 2.2 '呼び4の場合
        i_Renamed = 2 : mstu軸用C型寸法(i_Renamed).sng基準径 = 5.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 4.8 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 4.7 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 2.4 '呼び5の場合
        i_Renamed = 3 : mstu軸用C型寸法(i_Renamed).sng基準径 = 6.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 5.7 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 5.6 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 2.8 '呼び6の場合
        i_Renamed = 4 : mstu軸用C型寸法(i_Renamed).sng基準径 = 7.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 6.7 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 6.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.0 '呼び7の場合
        i_Renamed = 5 : mstu軸用C型寸法(i_Renamed).sng基準径 = 8.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 7.6 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 7.4 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.0 '呼び8の場合
        i_Renamed = 6 : mstu軸用C型寸法(i_Renamed).sng基準径 = 9.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 8.6 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 8.4 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.2 '呼び9の場合
        ' Row 7 (nominal 10) gets the single −0.09 groove-bottom value. 溝底径 9.51 to 9.6, width
        ' 1.15 to 1.29, and スナップ径 9.3 ±0.15 gives 9.15 to 9.45.
        i_Renamed = 7 : mstu軸用C型寸法(i_Renamed).sng基準径 = 10.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 9.6 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 9.3 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.0 '呼び10の場合
        i_Renamed = 8 : mstu軸用C型寸法(i_Renamed).sng基準径 = 11.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 10.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 10.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.1 '呼び11の場合
        i_Renamed = 9 : mstu軸用C型寸法(i_Renamed).sng基準径 = 12.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 11.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 11.1 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.2 '呼び12の場合
        i_Renamed = 10 : mstu軸用C型寸法(i_Renamed).sng基準径 = 13.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 12.4 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 12.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.3 '呼び13の場合
        i_Renamed = 11 : mstu軸用C型寸法(i_Renamed).sng基準径 = 14.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 13.4 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 12.9 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.4 '呼び14の場合
        i_Renamed = 12 : mstu軸用C型寸法(i_Renamed).sng基準径 = 15.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 14.3 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 13.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.5 '呼び15の場合
        i_Renamed = 13 : mstu軸用C型寸法(i_Renamed).sng基準径 = 16.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 15.2 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 14.7 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.6 '呼び16の場合
        i_Renamed = 14 : mstu軸用C型寸法(i_Renamed).sng基準径 = 17.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 16.2 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 15.7 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.7 '呼び17の場合
        i_Renamed = 15 : mstu軸用C型寸法(i_Renamed).sng基準径 = 18.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 17.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 16.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.8 '呼び18の場合
        i_Renamed = 16 : mstu軸用C型寸法(i_Renamed).sng基準径 = 19.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 18.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 17.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.8 '呼び19の場合
        i_Renamed = 17 : mstu軸用C型寸法(i_Renamed).sng基準径 = 20.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 19.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 18.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 3.9 '呼び20の場合
        i_Renamed = 18 : mstu軸用C型寸法(i_Renamed).sng基準径 = 21.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 20.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 19.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.0 '呼び21の場合
        i_Renamed = 19 : mstu軸用C型寸法(i_Renamed).sng基準径 = 22.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 21.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 20.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.1 '呼び22の場合
        ' Row 20 (nominal 23, shaft-only) traced: 溝底径 22.0 −0.21 gives 21.79 to 22.0, width 1.35
        ' +0.14 gives 1.49, and スナップ径 21.4 ±0.2 gives 21.2 to 21.6.
        i_Renamed = 20 : mstu軸用C型寸法(i_Renamed).sng基準径 = 23.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 22.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 21.4 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.5 '呼び23の場合
        i_Renamed = 21 : mstu軸用C型寸法(i_Renamed).sng基準径 = 24.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 22.9 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 22.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.2 '呼び24の場合
        i_Renamed = 22 : mstu軸用C型寸法(i_Renamed).sng基準径 = 25.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 23.9 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 23.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.3 '呼び25の場合
        i_Renamed = 23 : mstu軸用C型寸法(i_Renamed).sng基準径 = 26.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 24.9 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 24.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.4 '呼び26の場合
        i_Renamed = 24 : mstu軸用C型寸法(i_Renamed).sng基準径 = 27.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 25.8 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 25.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.5 '呼び27の場合
        i_Renamed = 25 : mstu軸用C型寸法(i_Renamed).sng基準径 = 28.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 26.6 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 25.9 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.6 '呼び28の場合
        i_Renamed = 26 : mstu軸用C型寸法(i_Renamed).sng基準径 = 29.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 27.6 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 26.9 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.7 '呼び29の場合
        i_Renamed = 27 : mstu軸用C型寸法(i_Renamed).sng基準径 = 30.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 28.6 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 27.9 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 4.8 '呼び30の場合
        i_Renamed = 28 : mstu軸用C型寸法(i_Renamed).sng基準径 = 32.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 30.3 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 29.6 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 5.0
        i_Renamed = 29 : mstu軸用C型寸法(i_Renamed).sng基準径 = 34.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 32.3 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 31.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 5.3
        i_Renamed = 30 : mstu軸用C型寸法(i_Renamed).sng基準径 = 35.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 33.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 32.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 5.4
        i_Renamed = 31 : mstu軸用C型寸法(i_Renamed).sng基準径 = 36.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 34.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 33.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 5.4
        i_Renamed = 32 : mstu軸用C型寸法(i_Renamed).sng基準径 = 38.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 36.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 35.2 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 5.6
        i_Renamed = 33 : mstu軸用C型寸法(i_Renamed).sng基準径 = 40.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 38.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 37.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 5.8
        i_Renamed = 34 : mstu軸用C型寸法(i_Renamed).sng基準径 = 42.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 39.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 38.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 6.2
        i_Renamed = 35 : mstu軸用C型寸法(i_Renamed).sng基準径 = 45.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 42.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 41.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 6.3
        i_Renamed = 36 : mstu軸用C型寸法(i_Renamed).sng基準径 = 47.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 44.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 43.4 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 6.6
        i_Renamed = 37 : mstu軸用C型寸法(i_Renamed).sng基準径 = 48.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 45.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 44.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 6.5
        i_Renamed = 38 : mstu軸用C型寸法(i_Renamed).sng基準径 = 50.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 47.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 45.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 6.7
        i_Renamed = 39 : mstu軸用C型寸法(i_Renamed).sng基準径 = 52.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 49.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 47.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 6.8
        i_Renamed = 40 : mstu軸用C型寸法(i_Renamed).sng基準径 = 55.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 52.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 50.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.0 '55の呼びの場合
        i_Renamed = 41 : mstu軸用C型寸法(i_Renamed).sng基準径 = 56.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 53.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 51.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.0
        i_Renamed = 42 : mstu軸用C型寸法(i_Renamed).sng基準径 = 58.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 55.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 53.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.1
        i_Renamed = 43 : mstu軸用C型寸法(i_Renamed).sng基準径 = 60.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 57.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 55.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.2 ' 60の呼び
        i_Renamed = 44 : mstu軸用C型寸法(i_Renamed).sng基準径 = 62.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 59.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 57.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.2
        i_Renamed = 45 : mstu軸用C型寸法(i_Renamed).sng基準径 = 63.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 60.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 58.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.3
        i_Renamed = 46 : mstu軸用C型寸法(i_Renamed).sng基準径 = 65.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 62.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 60.8 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.4 '65の呼びの場合
        i_Renamed = 47 : mstu軸用C型寸法(i_Renamed).sng基準径 = 68.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 65.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 63.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.8
        i_Renamed = 48 : mstu軸用C型寸法(i_Renamed).sng基準径 = 70.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 67.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 65.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.8 ' 70の呼び
        i_Renamed = 49 : mstu軸用C型寸法(i_Renamed).sng基準径 = 72.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 69.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 67.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.9
        i_Renamed = 50 : mstu軸用C型寸法(i_Renamed).sng基準径 = 75.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 72.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 70.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 7.9
        i_Renamed = 51 : mstu軸用C型寸法(i_Renamed).sng基準径 = 78.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 75.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 73.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 8.1
        i_Renamed = 52 : mstu軸用C型寸法(i_Renamed).sng基準径 = 80.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 76.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 74.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 8.2
        i_Renamed = 53 : mstu軸用C型寸法(i_Renamed).sng基準径 = 82.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 78.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 76.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 8.3
        i_Renamed = 54 : mstu軸用C型寸法(i_Renamed).sng基準径 = 85.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 81.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 79.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 8.4 ' 85の呼び
        i_Renamed = 55 : mstu軸用C型寸法(i_Renamed).sng基準径 = 88.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 84.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 82.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 8.6
        i_Renamed = 56 : mstu軸用C型寸法(i_Renamed).sng基準径 = 90.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 86.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 84.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 8.7
        ' Row 57 (nominal 95): 溝底径 91.5 −0.35 gives 91.15 to 91.5, and スナップ径 89.5 ±0.55 gives
        ' 88.95 to 90.05. Hole row 55 for the same nominal has 98.5 with +0.35 instead.
        i_Renamed = 57 : mstu軸用C型寸法(i_Renamed).sng基準径 = 95.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 91.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 89.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 9.1
        i_Renamed = 58 : mstu軸用C型寸法(i_Renamed).sng基準径 = 100.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 96.5 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 94.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 9.5 ' 100の呼び
        i_Renamed = 59 : mstu軸用C型寸法(i_Renamed).sng基準径 = 105.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 101.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 98.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 9.8
        i_Renamed = 60 : mstu軸用C型寸法(i_Renamed).sng基準径 = 110.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 106.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 103.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 10.0
        i_Renamed = 61 : mstu軸用C型寸法(i_Renamed).sng基準径 = 115.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 111.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 108.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 10.5
        i_Renamed = 62 : mstu軸用C型寸法(i_Renamed).sng基準径 = 120.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 116.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 113.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 10.9
        i_Renamed = 63 : mstu軸用C型寸法(i_Renamed).sng基準径 = 125.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 121.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 118.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 11.3
        i_Renamed = 64 : mstu軸用C型寸法(i_Renamed).sng基準径 = 130.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 126.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 123.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 11.5
        i_Renamed = 65 : mstu軸用C型寸法(i_Renamed).sng基準径 = 135.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 131.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 128.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 11.5 '135の呼びの場合
        i_Renamed = 66 : mstu軸用C型寸法(i_Renamed).sng基準径 = 140.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 136.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 133.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 11.8 ' 140の呼び
        i_Renamed = 67 : mstu軸用C型寸法(i_Renamed).sng基準径 = 145.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 141.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 138.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 11.8
        ' Row 68 (nominal 150) lies in the band whose minus side is doubled. スナップ径 142.0
        ' +0.63/−1.26 gives 140.74 to 142.63, and 溝底径 145.0 −0.63 gives 144.37 to 145.0.
        i_Renamed = 68 : mstu軸用C型寸法(i_Renamed).sng基準径 = 150.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 145.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 142.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 12.3
        i_Renamed = 69 : mstu軸用C型寸法(i_Renamed).sng基準径 = 155.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 150.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 146.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 12.7
        i_Renamed = 70 : mstu軸用C型寸法(i_Renamed).sng基準径 = 160.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 155.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 151.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 12.9 ' 160の呼び
        i_Renamed = 71 : mstu軸用C型寸法(i_Renamed).sng基準径 = 165.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 160.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 155.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 13.1
        i_Renamed = 72 : mstu軸用C型寸法(i_Renamed).sng基準径 = 170.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 165.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 160.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 12.9
        i_Renamed = 73 : mstu軸用C型寸法(i_Renamed).sng基準径 = 175.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 170.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 165.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 12.9
        i_Renamed = 74 : mstu軸用C型寸法(i_Renamed).sng基準径 = 180.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 175.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 170.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 13.5
        i_Renamed = 75 : mstu軸用C型寸法(i_Renamed).sng基準径 = 185.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 180.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 175.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 13.5
        i_Renamed = 76 : mstu軸用C型寸法(i_Renamed).sng基準径 = 190.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 185.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 180.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 77 : mstu軸用C型寸法(i_Renamed).sng基準径 = 195.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 190.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 185.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 78 : mstu軸用C型寸法(i_Renamed).sng基準径 = 200.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 195.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 190.5 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 79 : mstu軸用C型寸法(i_Renamed).sng基準径 = 210.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 204.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 198.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 80 : mstu軸用C型寸法(i_Renamed).sng基準径 = 220.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 214.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 208.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 81 : mstu軸用C型寸法(i_Renamed).sng基準径 = 230.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 224.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 218.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 82 : mstu軸用C型寸法(i_Renamed).sng基準径 = 240.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 234.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 228.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 83 : mstu軸用C型寸法(i_Renamed).sng基準径 = 250.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 244.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 238.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 14.0
        i_Renamed = 84 : mstu軸用C型寸法(i_Renamed).sng基準径 = 260.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 252.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 245.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 16.0
        i_Renamed = 85 : mstu軸用C型寸法(i_Renamed).sng基準径 = 270.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 262.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 255.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 16.0
        i_Renamed = 86 : mstu軸用C型寸法(i_Renamed).sng基準径 = 280.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 272.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 265.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 16.0
        i_Renamed = 87 : mstu軸用C型寸法(i_Renamed).sng基準径 = 290.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 282.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 275.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 16.0
        ' Row 88 (nominal 300) is the last shaft row and the upper bound of every shaft loop. 溝底径
        ' 291.19 to 292.0, width 5.2 to 5.45, スナップ径 283.38 to 285.81.
        i_Renamed = 88 : mstu軸用C型寸法(i_Renamed).sng基準径 = 300.0# : mstu軸用C型寸法(i_Renamed).sng溝底径 = 292.0 : mstu軸用C型寸法(i_Renamed).sngスナップ径 = 285.0 : mstu軸用C型寸法(i_Renamed).sngスナップ先端 = 16.0

        '溝幅
        mstu軸用C型寸法(0).sng溝幅 = 0.35 : mstu軸用C型寸法(0).sngスナップ幅 = 0.25
        ' Same band scheme as the hole table, here over rows 0 to 88. Rows 0 to 3 each have their
        ' own width; row 0 (nominal 3) has groove 0.35 and ring 0.25. The groove stays 0.1 to 0.2
        ' wider than the ring.
        mstu軸用C型寸法(1).sng溝幅 = 0.5 : mstu軸用C型寸法(1).sngスナップ幅 = 0.4
        ' Row 2 is nominal 5.
        mstu軸用C型寸法(2).sng溝幅 = 0.7 : mstu軸用C型寸法(2).sngスナップ幅 = 0.6#
        ' Row 3 is nominal 6. Rows 0 to 3 have the only widths set without a loop.
        mstu軸用C型寸法(3).sng溝幅 = 0.8 : mstu軸用C型寸法(3).sngスナップ幅 = 0.7#
        ' Rows 4 and 5 are nominals 7 and 8.
        For s = 4 To 5 : mstu軸用C型寸法(s).sng溝幅 = 0.9# : mstu軸用C型寸法(s).sngスナップ幅 = 0.8# : Next s
        ' Rows 6 to 14 are nominals 9 to 17.
        For s = 6 To 14 : mstu軸用C型寸法(s).sng溝幅 = 1.15# : mstu軸用C型寸法(s).sngスナップ幅 = 1 : Next s
        ' Rows 15 to 24 are nominals 18 to 27.
        For s = 15 To 24 : mstu軸用C型寸法(s).sng溝幅 = 1.35# : mstu軸用C型寸法(s).sngスナップ幅 = 1.2# : Next s
        ' Rows 25 to 30 are nominals 28 to 35.
        For s = 25 To 30 : mstu軸用C型寸法(s).sng溝幅 = 1.65# : mstu軸用C型寸法(s).sngスナップ幅 = 1.5# : Next s
        ' Rows 31 to 37 are nominals 36 to 48.
        For s = 31 To 37 : mstu軸用C型寸法(s).sng溝幅 = 1.9# : mstu軸用C型寸法(s).sngスナップ幅 = 1.75# : Next s
        ' Rows 38 to 45 are nominals 50 to 63.
        For s = 38 To 45 : mstu軸用C型寸法(s).sng溝幅 = 2.2# : mstu軸用C型寸法(s).sngスナップ幅 = 2 : Next s
        ' Rows 46 to 53 are nominals 65 to 82.
        For s = 46 To 53 : mstu軸用C型寸法(s).sng溝幅 = 2.7# : mstu軸用C型寸法(s).sngスナップ幅 = 2.5# : Next s
        ' Rows 54 to 58 are nominals 85 to 100.
        For s = 54 To 58 : mstu軸用C型寸法(s).sng溝幅 = 3.2 : mstu軸用C型寸法(s).sngスナップ幅 = 3 : Next s
        ' Rows 59 to 78 are nominals 105 to 200.
        For s = 59 To 78 : mstu軸用C型寸法(s).sng溝幅 = 4.2 : mstu軸用C型寸法(s).sngスナップ幅 = 4 : Next s
        ' Rows 79 to 88 are nominals 210 to 300.
        For s = 79 To 88 : mstu軸用C型寸法(s).sng溝幅 = 5.2 : mstu軸用C型寸法(s).sngスナップ幅 = 5 : Next s

        '溝底径
        For s = 0 To 88 : mstu軸用C型寸法(s).sng溝底径_上 = 0.0# : mstu軸用C型寸法(s).sng溝幅_下 = 0.0# : Next s
        ' Shaft grooves take only minus tolerances on 溝底径, since the upper deviation was just
        ' zeroed for every row. Nominal 3: 2.85 with 0/−0.04 gives 2.81 to 2.85. Row 7 (nominal
        ' 10) stands alone at −0.09, between the −0.06 and −0.11 bands.
        For s = 0 To 3 : mstu軸用C型寸法(s).sng溝底径_下 = -0.04# : Next s
        ' Rows 4 to 6 are nominals 7 to 9.
        For s = 4 To 6 : mstu軸用C型寸法(s).sng溝底径_下 = -0.06# : Next s
        mstu軸用C型寸法(7).sng溝底径_下 = -0.09
        ' Rows 8 to 16 are nominals 11 to 19.
        For s = 8 To 16 : mstu軸用C型寸法(s).sng溝底径_下 = -0.11# : Next s
        ' Rows 17 to 27 are nominals 20 to 30.
        For s = 17 To 27 : mstu軸用C型寸法(s).sng溝底径_下 = -0.21# : Next s
        ' Rows 28 to 39 are nominals 32 to 52.
        For s = 28 To 39 : mstu軸用C型寸法(s).sng溝底径_下 = -0.25 : Next s
        ' Rows 40 to 53 are nominals 55 to 82.
        For s = 40 To 53 : mstu軸用C型寸法(s).sng溝底径_下 = -0.3# : Next s
        ' Rows 54 to 58 are nominals 85 to 100.
        For s = 54 To 58 : mstu軸用C型寸法(s).sng溝底径_下 = -0.35 : Next s
        ' Rows 59 to 62 are nominals 105 to 120.
        For s = 59 To 62 : mstu軸用C型寸法(s).sng溝底径_下 = -0.54# : Next s
        ' Rows 63 to 75 are nominals 125 to 185.
        For s = 63 To 75 : mstu軸用C型寸法(s).sng溝底径_下 = -0.63# : Next s
        ' Rows 76 to 83 are nominals 190 to 250.
        For s = 76 To 83 : mstu軸用C型寸法(s).sng溝底径_下 = -0.72# : Next s
        ' Rows 84 to 88 are nominals 260 to 300.
        For s = 84 To 88 : mstu軸用C型寸法(s).sng溝底径_下 = -0.81# : Next s

        '溝幅
        For s = 0 To 5 : mstu軸用C型寸法(s).sng溝幅_上 = 0.1 : Next s
        ' Upper groove-width deviations, with the lower side zeroed above. The band limits differ
        ' from the hole table because the same nominal sits at a different index.
        For s = 6 To 53 : mstu軸用C型寸法(s).sng溝幅_上 = 0.14 : Next s
        ' Rows 54 to 63 are nominals 85 to 125, the same nominal span as the hole band of +0.18.
        For s = 54 To 63 : mstu軸用C型寸法(s).sng溝幅_上 = 0.18 : Next s
        ' Rows 64 to 78 are nominals 130 to 200.
        For s = 64 To 78 : mstu軸用C型寸法(s).sng溝幅_上 = 0.2 : Next s
        ' Rows 79 to 88 are nominals 210 to 300.
        For s = 79 To 88 : mstu軸用C型寸法(s).sng溝幅_上 = 0.25 : Next s

        '---スナップ径(だきあう部分)---
        For s = 0 To 2 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.04# : mstu軸用C型寸法(s).sngスナップ径_下 = -0.15 : Next s
        ' Rows 0 to 6 have a smaller plus than minus side (nominal 3: 2.7 with +0.04/−0.15 gives
        ' 2.55 to 2.74). Rows 7 to 63 are symmetric. From row 64 (nominal 130) the lower deviation
        ' is twice the upper one, the mirror of the hole table.
        For s = 3 To 6 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.06# : mstu軸用C型寸法(s).sngスナップ径_下 = -0.2 : Next s
        ' Rows 7 and 8 are nominals 10 and 11, the first symmetric band.
        For s = 7 To 8 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.15# : mstu軸用C型寸法(s).sngスナップ径_下 = -0.15 : Next s
        ' Rows 9 to 16 are nominals 12 to 19.
        For s = 9 To 16 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.18 : mstu軸用C型寸法(s).sngスナップ径_下 = -0.18 : Next s
        ' Rows 17 to 28 are nominals 20 to 32.
        For s = 17 To 28 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.2 : mstu軸用C型寸法(s).sngスナップ径_下 = -0.2 : Next s
        ' Rows 29 to 32 are nominals 34 to 38.
        For s = 29 To 32 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.25 : mstu軸用C型寸法(s).sngスナップ径_下 = -0.25 : Next s
        ' Rows 33 to 39 are nominals 40 to 52.
        For s = 33 To 39 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.4 : mstu軸用C型寸法(s).sngスナップ径_下 = -0.4 : Next s
        ' Rows 40 to 54 are nominals 55 to 85.
        For s = 40 To 54 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.45 : mstu軸用C型寸法(s).sngスナップ径_下 = -0.45 : Next s
        ' Rows 55 to 63 are nominals 88 to 125.
        For s = 55 To 63 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.55 : mstu軸用C型寸法(s).sngスナップ径_下 = -0.55 : Next s
        ' Rows 64 to 74 are nominals 130 to 180.
        For s = 64 To 74 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.63 : mstu軸用C型寸法(s).sngスナップ径_下 = -1.26 : Next s
        ' Rows 75 to 84 are nominals 185 to 260.
        For s = 75 To 84 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.72 : mstu軸用C型寸法(s).sngスナップ径_下 = -1.44 : Next s
        ' Rows 85 to 88 are nominals 270 to 300.
        For s = 85 To 88 : mstu軸用C型寸法(s).sngスナップ径_上 = 0.81 : mstu軸用C型寸法(s).sngスナップ径_下 = -1.62 : Next s

        '---------------------------------------------------第3種 E形寸法-------------------------------------


        '呼びコンボに値を設定
        With cbo呼び_E.Items
            ' 23 ranges, with item i matching row i of mstuE型寸法. The ranges overlap, and items 10
            ' and 11 carry the same text "4以上 5未満". Those two rows differ only in 溝底径 (3.05 and
            ' 3.25) and スナップ径 (3.0 and 3.2). A lookup by text would always land on item 10, so
            ' selection has to go by index.
            .Add("0.8以上 1未満") : .Add("0.9以上 1.2未満")
            ' Items 2 to 6 are appended after items 0 and 1. A diameter of 1.35 fits both item 2
            ' (1 to 1.4) and item 3 (1.3 to 1.7), so a value alone does not pick one row.
            .Add("1以上 1.4未満") : .Add("1.3以上 1.7未満") : .Add("1.4以上 2未満") : .Add("2以上 2.5未満") : .Add("2.5以上 3未満")
            ' Items 7 to 11. Item 6 (2.5 to 3) and item 7 (2.5 to 3.2) share the same lower bound,
            ' and item 8 overlaps item 9 from 3.2 up to 4.
            .Add("2.5以上 3.2未満") : .Add("3以上 4未満") : .Add("3.2以上 4未満") : .Add("4以上 5未満") : .Add("4以上 5未満")
            ' Items 12 to 16.
            .Add("5以上 7未満") : .Add("6以上 8未満") : .Add("7以上 9未満") : .Add("8以上 11未満") : .Add("9以上 12未満")
            ' Items 17 to 21.
            .Add("10以上 14未満") : .Add("11以上 15未満") : .Add("13以上 18未満") : .Add("16以上 24未満") : .Add("20以上 31未満")
            ' Item 22 is the last. It is the 23rd entry, matching rows 0 to 22 of mstuE型寸法.
            .Add("25以上 38未満")
        End With

        ' 基準径 and 基準径上限 are the bounds shown in the combo text, lower inclusive and upper
        ' exclusive (以上/未満): row 0 is 0.8 ≤ d < 1.0. In every row 溝底径 lies below 基準径 and just
        ' above スナップ径, e.g. 0.65 against 0.8 and 0.6.
        i_Renamed = 0 : mstuE型寸法(i_Renamed).sng基準径 = 0.8# : mstuE型寸法(i_Renamed).sng基準径上限 = 1.0# : mstuE型寸法(i_Renamed).sng溝底径 = 0.65# : mstuE型寸法(i_Renamed).sngスナップ径 = 0.6# : mstuE型寸法(i_Renamed).sngスナップ先端 = 1.5 '0.8以上1未満の場合
        i_Renamed = 1 : mstuE型寸法(i_Renamed).sng基準径 = 0.9# : mstuE型寸法(i_Renamed).sng基準径上限 = 1.2# : mstuE型寸法(i_Renamed).sng溝底径 = 0.7 : mstuE型寸法(i_Renamed).sngスナップ径 = 0.67# : mstuE型寸法(i_Renamed).sngスナップ先端 = 2.0 '0.9以上 1.2未満の場合
        i_Renamed = 2 : mstuE型寸法(i_Renamed).sng基準径 = 1.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 1.4# : mstuE型寸法(i_Renamed).sng溝底径 = 0.82 : mstuE型寸法(i_Renamed).sngスナップ径 = 0.8# : mstuE型寸法(i_Renamed).sngスナップ先端 = 2.0 '1以上1.4未満の場合
        i_Renamed = 3 : mstuE型寸法(i_Renamed).sng基準径 = 1.3# : mstuE型寸法(i_Renamed).sng基準径上限 = 1.7# : mstuE型寸法(i_Renamed).sng溝底径 = 1.0 : mstuE型寸法(i_Renamed).sngスナップ径 = 0.98# : mstuE型寸法(i_Renamed).sngスナップ先端 = 2.8 '1.3以上1.7未満の場合
        i_Renamed = 4 : mstuE型寸法(i_Renamed).sng基準径 = 1.4# : mstuE型寸法(i_Renamed).sng基準径上限 = 2.0# : mstuE型寸法(i_Renamed).sng溝底径 = 1.23 : mstuE型寸法(i_Renamed).sngスナップ径 = 1.2# : mstuE型寸法(i_Renamed).sngスナップ先端 = 3.0 '1.4以上2未満の場合
        i_Renamed = 5 : mstuE型寸法(i_Renamed).sng基準径 = 2.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 2.5# : mstuE型寸法(i_Renamed).sng溝底径 = 1.53 : mstuE型寸法(i_Renamed).sngスナップ径 = 1.5# : mstuE型寸法(i_Renamed).sngスナップ先端 = 4.0 '2以上2.5未満の場合
        i_Renamed = 6 : mstuE型寸法(i_Renamed).sng基準径 = 2.5# : mstuE型寸法(i_Renamed).sng基準径上限 = 3.0# : mstuE型寸法(i_Renamed).sng溝底径 = 1.93 : mstuE型寸法(i_Renamed).sngスナップ径 = 1.9# : mstuE型寸法(i_Renamed).sngスナップ先端 = 4.5 '2.5以上3未満の場合
        i_Renamed = 7 : mstuE型寸法(i_Renamed).sng基準径 = 2.5# : mstuE型寸法(i_Renamed).sng基準径上限 = 3.2# : mstuE型寸法(i_Renamed).sng溝底径 = 2.05 : mstuE型寸法(i_Renamed).sngスナップ径 = 2.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 5.0 '2.5以上3.2未満の場合
        ' Row 8 (3 to 4): groove width 0.5 +0.05 gives 0.5 to 0.55, and スナップ径 2.3 with 0/−0.09
        ' gives 2.21 to 2.3.
        i_Renamed = 8 : mstuE型寸法(i_Renamed).sng基準径 = 3.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 4.0# : mstuE型寸法(i_Renamed).sng溝底径 = 2.35 : mstuE型寸法(i_Renamed).sngスナップ径 = 2.3# : mstuE型寸法(i_Renamed).sngスナップ先端 = 6.0 '3以上4未満の場合
        i_Renamed = 9 : mstuE型寸法(i_Renamed).sng基準径 = 3.2# : mstuE型寸法(i_Renamed).sng基準径上限 = 4.0# : mstuE型寸法(i_Renamed).sng溝底径 = 2.55 : mstuE型寸法(i_Renamed).sngスナップ径 = 2.5# : mstuE型寸法(i_Renamed).sngスナップ先端 = 6.0 '3.2以上4未満の場合
        ' Row 10 is the first of the two "4以上 5未満" rows. 溝底径 3.05 +0.06 gives 3.05 to 3.11, スナップ径
        ' 3.0 0/−0.09 gives 2.91 to 3.0, and width 0.7 +0.1 gives 0.7 to 0.8.
        i_Renamed = 10 : mstuE型寸法(i_Renamed).sng基準径 = 4.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 5.0# : mstuE型寸法(i_Renamed).sng溝底径 = 3.05 : mstuE型寸法(i_Renamed).sngスナップ径 = 3.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 7.0 '4以上5未満の場合
        ' Row 11 also falls in different tolerance bands from row 10. 溝底径_上 is 0.075 (3.25 to
        ' 3.325) and スナップ径_下 is −0.12 (3.08 to 3.2), against 0.06 and −0.09 in row 10.
        i_Renamed = 11 : mstuE型寸法(i_Renamed).sng基準径 = 4.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 5.0# : mstuE型寸法(i_Renamed).sng溝底径 = 3.25 : mstuE型寸法(i_Renamed).sngスナップ径 = 3.2# : mstuE型寸法(i_Renamed).sngスナップ先端 = 7.0 '4以上5未満の場合
        i_Renamed = 12 : mstuE型寸法(i_Renamed).sng基準径 = 5.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 7.0# : mstuE型寸法(i_Renamed).sng溝底径 = 4.05 : mstuE型寸法(i_Renamed).sngスナップ径 = 4.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 9.0 '5以上7未満の場合
        i_Renamed = 13 : mstuE型寸法(i_Renamed).sng基準径 = 6.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 8.0# : mstuE型寸法(i_Renamed).sng溝底径 = 5.05 : mstuE型寸法(i_Renamed).sngスナップ径 = 5.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 11.0 '6以上8未満の場合
        i_Renamed = 14 : mstuE型寸法(i_Renamed).sng基準径 = 7.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 9.0# : mstuE型寸法(i_Renamed).sng溝底径 = 6.05 : mstuE型寸法(i_Renamed).sngスナップ径 = 6.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 12.0 '7以上9未満の場合
        i_Renamed = 15 : mstuE型寸法(i_Renamed).sng基準径 = 8.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 11.0# : mstuE型寸法(i_Renamed).sng溝底径 = 7.1 : mstuE型寸法(i_Renamed).sngスナップ径 = 7.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 14.0 '8以上11未満の場合
        i_Renamed = 16 : mstuE型寸法(i_Renamed).sng基準径 = 9.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 12.0# : mstuE型寸法(i_Renamed).sng溝底径 = 8.1 : mstuE型寸法(i_Renamed).sngスナップ径 = 8.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 16.0 '9以上12未満の場合
        i_Renamed = 17 : mstuE型寸法(i_Renamed).sng基準径 = 10.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 14.0# : mstuE型寸法(i_Renamed).sng溝底径 = 9.1 : mstuE型寸法(i_Renamed).sngスナップ径 = 9.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 18.0 '10以上14未満の場合
        i_Renamed = 18 : mstuE型寸法(i_Renamed).sng基準径 = 11.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 15.0# : mstuE型寸法(i_Renamed).sng溝底径 = 10.15 : mstuE型寸法(i_Renamed).sngスナップ径 = 10.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 20.0 '11以上15未満の場合
        i_Renamed = 19 : mstuE型寸法(i_Renamed).sng基準径 = 13.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 18.0# : mstuE型寸法(i_Renamed).sng溝底径 = 12.15 : mstuE型寸法(i_Renamed).sngスナップ径 = 12.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 23.0 '13以上18未満の場合
        i_Renamed = 20 : mstuE型寸法(i_Renamed).sng基準径 = 16.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 24.0# : mstuE型寸法(i_Renamed).sng溝底径 = 15.15 : mstuE型寸法(i_Renamed).sngスナップ径 = 15.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 29.0 '16以上24未満の場合
        i_Renamed = 21 : mstuE型寸法(i_Renamed).sng基準径 = 20.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 31.0# : mstuE型寸法(i_Renamed).sng溝底径 = 19.15 : mstuE型寸法(i_Renamed).sngスナップ径 = 19.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 37.0 '20以上31未満の場合
        ' Row 22 (25 to 38): groove width 2.2 +0.14 gives 2.2 to 2.34, and 溝底径 24.15 +0.13 gives
        ' 24.15 to 24.28. スナップ径 24.0 0/−0.21 gives 23.79 to 24.0.
        i_Renamed = 22 : mstuE型寸法(i_Renamed).sng基準径 = 25.0# : mstuE型寸法(i_Renamed).sng基準径上限 = 38.0# : mstuE型寸法(i_Renamed).sng溝底径 = 24.15 : mstuE型寸法(i_Renamed).sngスナップ径 = 24.0# : mstuE型寸法(i_Renamed).sngスナップ先端 = 44.0 '25以上38未満の場合

        '溝幅(取付け隙間へ仕上げ)
        For s = 0 To 3 : mstuE型寸法(s).sng溝幅 = 0.3# : mstuE型寸法(s).sngスナップ幅 = 0.2# : Next s
        ' Width bands as in the C tables, here over rows 0 to 22. The groove is again 0.1 to 0.2
        ' wider than the ring.
        mstuE型寸法(4).sng溝幅 = 0.4# : mstuE型寸法(4).sngスナップ幅 = 0.3#
        ' Rows 5 to 9 are the ranges starting at 2, 2.5, 2.5, 3 and 3.2.
        For s = 5 To 9 : mstuE型寸法(s).sng溝幅 = 0.5# : mstuE型寸法(s).sngスナップ幅 = 0.4# : Next s
        ' Rows 10 to 13 are both "4以上 5未満" rows plus 5 to 7 and 6 to 8.
        For s = 10 To 13 : mstuE型寸法(s).sng溝幅 = 0.7# : mstuE型寸法(s).sngスナップ幅 = 0.6# : Next s
        ' Rows 14 to 17 are the ranges starting at 7, 8, 9 and 10.
        For s = 14 To 17 : mstuE型寸法(s).sng溝幅 = 0.9# : mstuE型寸法(s).sngスナップ幅 = 0.8# : Next s
        ' Rows 18 and 19 are 11 to 15 and 13 to 18.
        For s = 18 To 19 : mstuE型寸法(s).sng溝幅 = 1.15# : mstuE型寸法(s).sngスナップ幅 = 1 : Next s
        ' Rows 20 and 21 are 16 to 24 and 20 to 31.
        For s = 20 To 21 : mstuE型寸法(s).sng溝幅 = 1.65# : mstuE型寸法(s).sngスナップ幅 = 1.5# : Next s
        ' Row 22 (25 to 38) is set alone and closes the cover of rows 0 to 22.
        mstuE型寸法(22).sng溝幅 = 2.2# : mstuE型寸法(22).sngスナップ幅 = 2

        '溝底径―
        For s = 0 To 22 : mstuE型寸法(s).sng溝底径_下 = 0.0# : mstuE型寸法(s).sng溝幅_下 = 0.0# : Next s
        '溝底径(取付け隙間へ仕上げ)
        For s = 0 To 3 : mstuE型寸法(s).sng溝底径_上 = 0.05# : Next s '4未満の場合
        ' Unlike the shaft C table, E grooves take a plus tolerance on 溝底径, with the lower side
        ' zeroed above. Row 8 (3 ≤ d < 4): 2.35 with +0.06/0 gives 2.35 to 2.41.
        For s = 4 To 10 : mstuE型寸法(s).sng溝底径_上 = 0.06# : Next s
        ' Rows 11 to 14 are the second "4以上 5未満" row through 7 to 9.
        For s = 11 To 14 : mstuE型寸法(s).sng溝底径_上 = 0.075 : Next s
        ' Rows 15 to 18 are the ranges starting at 8, 9, 10 and 11.
        For s = 15 To 18 : mstuE型寸法(s).sng溝底径_上 = 0.09# : Next s
        ' Row 19 (13 to 18): 溝底径 12.15 +0.11 gives 12.15 to 12.26.
        mstuE型寸法(19).sng溝底径_上 = 0.11
        ' Row 20 (16 to 24): 15.15 to 15.26.
        mstuE型寸法(20).sng溝底径_上 = 0.11
        ' Row 21 (20 to 31): 19.15 +0.13 gives 19.15 to 19.28.
        mstuE型寸法(21).sng溝底径_上 = 0.13
        ' Row 22 (25 to 38) is the last row to receive an upper 溝底径 value.
        mstuE型寸法(22).sng溝底径_上 = 0.13
        'スナップ径
        mstuE型寸法(0).sngスナップ径_上 = 0.04# : mstuE型寸法(0).sngスナップ径_下 = -0.04# '3未満の場合
        ' The loop starts at 1, so row 0 keeps the +0.04 written just before it.
        For s = 1 To 22 : mstuE型寸法(s).sngスナップ径_上 = 0.0# : Next s

        ' Rows 1 to 22 have a zero upper side, so the ring diameter can only go down. Row 1: 0.67
        ' with 0/−0.08 gives 0.59 to 0.67.
        For s = 1 To 2 : mstuE型寸法(s).sngスナップ径_下 = -0.08# : Next s
        ' Rows 3 to 10, from 1.3 to 1.7 through the first "4以上 5未満" row. Row 10: 3.0 gives 2.91 to
        ' 3.0.
        For s = 3 To 10 : mstuE型寸法(s).sngスナップ径_下 = -0.09# : Next s
        ' Rows 11 to 14. This band starts at the second "4以上 5未満" row, the same split as in 溝底径_上.
        For s = 11 To 14 : mstuE型寸法(s).sngスナップ径_下 = -0.12# : Next s
        ' Rows 15 to 18, the ranges starting at 8 to 11.
        For s = 15 To 18 : mstuE型寸法(s).sngスナップ径_下 = -0.15 : Next s
        ' Rows 19 and 20. Row 20: 15.0 −0.18 gives 14.82 to 15.0.
        For s = 19 To 20 : mstuE型寸法(s).sngスナップ径_下 = -0.18 : Next s
        ' Rows 21 and 22, the last E rows.
        For s = 21 To 22 : mstuE型寸法(s).sngスナップ径_下 = -0.21 : Next s

        '寸法方向コンボに値を設定
        With cbo寸法方向.Items
            ' Indices 0 to 3 are upper right, upper left, lower left and lower right, going
            ' counter-clockwise from upper right.
            .Add("右上")
            .Add("左上")
            .Add("左下")
            .Add("右下")
        End With

        'コンボに値を設定
        With cbo公差.Items
            ' Indices 0 to 2 are none, one value, and separate upper and lower values.
            .Add("無し")
            .Add("一つ")
            .Add("上下")
        End With


        ' The E upper groove-width deviations are set here, apart from the other E tolerances, but
        ' still before データ読込 is called. The lower side was zeroed together with 溝底径_下. Row 0: 0.3
        ' with +0.05/0 gives 0.3 to 0.35.
        For i_Renamed = 0 To 9
            mstuE型寸法(i_Renamed).sng溝幅_上 = 0.05#
        Next i_Renamed
        ' Rows 10 to 17 are both "4以上 5未満" rows up to 10 to 14. This band covers widths 0.7 and
        ' 0.9. Row 14: 0.9 gives 0.9 to 1.0.
        For i_Renamed = 10 To 17
            mstuE型寸法(i_Renamed).sng溝幅_上 = 0.1#
        Next i_Renamed
        ' Rows 18 to 22 are 11 to 15 up to 25 to 38. This band covers widths 1.15, 1.65 and 2.2.
        ' Row 20: 1.65 gives 1.65 to 1.79.
        For i_Renamed = 18 To 22
            mstuE型寸法(i_Renamed).sng溝幅_上 = 0.14#
        Next i_Renamed

        ' The shaft and E nominal combos take the hole combo's Top, so all three sit on one row.
        ' Left is not touched here.
        cbo呼び_軸C.Top = cbo呼び_穴C.Top
        cbo呼び_E.Top = cbo呼び_穴C.Top
        ' Only Left is aligned, to the E base-diameter input.
        lbl基準径_h.Left = txt基準径_E入力.Left


        ' Assigned from gstr接続文字列 before データ読込 is called.
        Connection.ConnectionString = gstr接続文字列

        ' mstrTarget is emptied before the first データ読込(False).
        mstrTarget = ""
        ' Every combo list and all three tables are complete by this point, since they were all
        ' filled earlier in this handler.
        Call データ読込(False)
        ' 状態変更 runs after データ読込, so it works on whatever state that call left in the form.
        Call 状態変更()
        ' Reset after データ読込 and 状態変更, so the form finishes loading with mbln編集中 False whatever
        ' those calls set.
        mbln編集中 = False

        ' The cursor goes back to the default once loading is done.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


End Class
