Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmフランジ寸法
    Inherits System.Windows.Forms.Form


    ' *******************************************************************************
    '   関数名        : データ読込
    '   機能説明      : TM_フランジテーブルからデータを読み込む
    '  
    '   返り値        : なし
    ' *******************************************************************************
    Private Sub データ読込()
        ' blnFlag is the on/off flag for each optional feature in turn: collar, second
        ' bore, counterbore, then first-step length.
        Dim blnFlag As Boolean
        ' The view starts with no table. It is bound only after the query has filled the data set,
        ' and it serves solely to hand out the first row as a DataRowView.
        Dim objFlangeDim As New DataView
        ' Every value below is read from this one row by column name. A renamed or missing column
        ' therefore raises ArgumentException and goes to the Catch.
        Dim rowFlangeDim As DataRowView
        ' One Try covers the query, the control switching and every structure load, so there is no
        ' partial recovery. The first read that fails jumps straight to the Catch.
        Try

            '------------------------------------------------
            ' TM_フランジテーブルからフランジデータを検索する
            '------------------------------------------------
            adaフランジ = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = ?", Connection)
            ' OleDb binds parameters by position, not by name, so this single value fills the lone
            ' "?" whatever name it is given. Adding a second "?" means adding its parameter in the
            ' same order.
            adaフランジ.SelectCommand.Parameters.AddWithValue("@図形番号", gstu選択データ.lng図形番号)
            ' Fill runs the query over Connection, opening it for the call if it is closed. It
            ' loads the matching rows into the table named TM_フランジ inside the form's data set
            ' setクララ, creating that table on first use.
            adaフランジ.Fill(setクララ, "TM_フランジ")
            ' Tables looks the table up by the same name Fill used. The two strings must stay
            ' identical, or the lookup returns Nothing.
            objFlangeDim.Table = setクララ.Tables("TM_フランジ")
            ' This is the first row of the view, which has no sort or filter. If no row matches
            ' 図形番号, this throws, and the Catch below ends the program.
            rowFlangeDim = objFlangeDim.Item(0)
            ' Bulk placement only disables the four annotation buttons. Nothing here re-enables
            ' them when the value is 0, so they keep whatever state they had.
            If rowFlangeDim.Item("一括寸法") > 0 Then
                ' The column value comes back as an Object and is compared late-bound with 0. Any
                ' positive count, such as 1 or 3, disables the four buttons.
                btn寸法.Enabled = False
                btn引出線.Enabled = False
                btn面取り寸法.Enabled = False
                btn仕上記号.Enabled = False
            End If
            '------------------------------------------------
            ' 鍔を使用するか調べる
            '------------------------------------------------
            If rowFlangeDim.Item("鍔使用") = True Then
                ' Each feature group sets blnFlag in both branches before using it, so no value
                ' carries over from the previous group into the next.
                blnFlag = True
            Else
                blnFlag = False
            End If

            ' Each optional feature switches its label, text box and button together, for both the
            ' dimension row and the finish row.
            lbl寸法_鍔径.Enabled = blnFlag
            ' The whole collar group is set from one value, so the label, entry and button of any
            ' one item always share the same enabled state.
            txt寸法_鍔径.Enabled = blnFlag
            btn寸法_鍔径.Enabled = blnFlag
            lbl寸法_鍔長さ.Enabled = blnFlag
            txt寸法_鍔長さ.Enabled = blnFlag
            btn寸法_鍔長さ.Enabled = blnFlag
            ' The fit-length controls follow the collar flag because that length is defined as 全長
            ' minus 鍔長さ, which is computed further down.
            lbl寸法_ハメ込み長さ.Enabled = blnFlag
            txt寸法_ハメ込み長さ.Enabled = blnFlag
            btn寸法_ハメ込み長さ.Enabled = blnFlag
            ' Of the three collar items, only the diameter has a finish control. The collar length
            ' and fit length have dimension controls only.
            lbl仕上_鍔径.Enabled = blnFlag
            txt仕上_鍔径.Enabled = blnFlag
            btn仕上_鍔径.Enabled = blnFlag

            '二段目内径の使用欄によって使用不可
            '------------------------------------------------
            ' ２段目内径を使用するか調べる
            '------------------------------------------------
            If rowFlangeDim.Item("二段内径使用") = True Then
                blnFlag = True
            Else
                blnFlag = False
            End If

            ' The second-bore group mirrors the collar group, with dimension controls for the
            ' diameter and length and a finish control for the diameter only.
            lbl寸法_二段目内径.Enabled = blnFlag
            txt寸法_二段目内径.Enabled = blnFlag
            btn寸法_二段目内径.Enabled = blnFlag
            ' 二段目長さ has no stored column of its own. Its value is derived further down from 全長,
            ' 一段目長さ and, with a counterbore, 中繰り長さ.
            lbl寸法_二段目長さ.Enabled = blnFlag
            txt寸法_二段目長さ.Enabled = blnFlag
            btn寸法_二段目長さ.Enabled = blnFlag
            lbl仕上_二段目内径.Enabled = blnFlag
            txt仕上_二段目内径.Enabled = blnFlag
            btn仕上_二段目内径.Enabled = blnFlag

            '------------------------------------------------
            ' 中繰りを使用するか調べる
            '------------------------------------------------
            If rowFlangeDim.Item("中繰り使用") = True Then
                blnFlag = True
            Else
                blnFlag = False
            End If

            ' When 中繰り使用 is False these controls are disabled, but the counterbore values are
            ' still read into their structures below.
            lbl寸法_中繰り径.Enabled = blnFlag
            txt寸法_中繰り径.Enabled = blnFlag
            btn寸法_中繰り径.Enabled = blnFlag
            ' The counterbore length also feeds the derived first-step and second-step lengths
            ' further down, so it matters even where its own field is only an input.
            lbl寸法_中繰り長さ.Enabled = blnFlag
            txt寸法_中繰り長さ.Enabled = blnFlag
            btn寸法_中繰り長さ.Enabled = blnFlag
            lbl仕上_中繰り径.Enabled = blnFlag
            txt仕上_中繰り径.Enabled = blnFlag
            btn仕上_中繰り径.Enabled = blnFlag

            '------------------------------------------------
            ' 二段内径または中繰り使用するか調べる
            '------------------------------------------------
            If rowFlangeDim.Item("二段内径使用") = True Or rowFlangeDim.Item("中繰り使用") = True Then
                ' The first-step length is enabled when the bore changes partway along, through a
                ' second bore or a counterbore. For example, 二段内径使用 True with 中繰り使用 False gives
                ' True, and both False gives False.
                blnFlag = True
            Else
                blnFlag = False
            End If

            lbl寸法_一段目長さ.Enabled = blnFlag
            txt寸法_一段目長さ.Enabled = blnFlag
            btn寸法_一段目長さ.Enabled = blnFlag

            '------------------------------------------------
            ' 外径寸法の読込
            '------------------------------------------------
            mstu外径寸法.str名称 = "外径寸法"
            ' Every dimension structure is filled the same way: a fixed display name, the distance
            ' from its geometry column, three optional text slots, then tolerance data. Each
            ' column value is converted implicitly to the type of its field.
            mstu外径寸法.sng距離 = rowFlangeDim.Item("外径")
            ' IIf always evaluates both branches, so it only suits values whose reading cannot
            ' fail. Only the text columns are guarded against DBNull this way. Every numeric and
            ' Boolean column read below must hold a value.
            mstu外径寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("外径寸法_前文字")) = True, "", rowFlangeDim.Item("外径寸法_前文字"))
            ' 前文字, 中文字 and 後文字 are the three text slots around the value. A null slot becomes an
            ' empty string rather than DBNull.
            mstu外径寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("外径寸法_中文字")) = True, "", rowFlangeDim.Item("外径寸法_中文字"))
            mstu外径寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("外径寸法_後文字")) = True, "", rowFlangeDim.Item("外径寸法_後文字"))
            ' Diameters take their tolerance-input flag from the row, while every length further
            ' down sets it to False.
            mstu外径寸法.bln公差入力 = rowFlangeDim.Item("外径寸法_公差入力")
            ' The classification is fixed by kind: outer diameters (外径, 鍔径) use 0, bore diameters
            ' (内径, 二段目内径, 中繰り径) use 1, and lengths use 2.
            mstu外径寸法.byt規格_分類 = gcon規格_分類_軸
            ' 規格_頭 and 規格_数値 are stored per dimension and are read only for diameters, alongside
            ' the fixed classification set above.
            mstu外径寸法.byt規格_頭 = rowFlangeDim.Item("外径寸法_規格_頭")
            mstu外径寸法.byt規格_数値 = rowFlangeDim.Item("外径寸法_規格_数値")
            ' The tolerance kind and the two limit values are read for every dimension, diameter
            ' or length, so these columns are required for all of them.
            mstu外径寸法.byt公差 = rowFlangeDim.Item("外径寸法_公差")
            mstu外径寸法.sng上数値 = rowFlangeDim.Item("外径寸法_上数値")
            mstu外径寸法.sng下数値 = rowFlangeDim.Item("外径寸法_下数値")

            '------------------------------------------------
            ' 内径寸法の読込
            '------------------------------------------------
            mstu内径寸法.str名称 = "内径寸法"
            ' The bore is read column for column like the outer diameter. It differs only in its
            ' hole classification.
            mstu内径寸法.sng距離 = rowFlangeDim.Item("内径")
            mstu内径寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("内径寸法_前文字")) = True, "", rowFlangeDim.Item("内径寸法_前文字"))
            mstu内径寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("内径寸法_中文字")) = True, "", rowFlangeDim.Item("内径寸法_中文字"))
            mstu内径寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("内径寸法_後文字")) = True, "", rowFlangeDim.Item("内径寸法_後文字"))
            mstu内径寸法.bln公差入力 = rowFlangeDim.Item("内径寸法_公差入力")
            mstu内径寸法.byt規格_分類 = gcon規格_分類_穴
            mstu内径寸法.byt規格_頭 = rowFlangeDim.Item("内径寸法_規格_頭")
            mstu内径寸法.byt規格_数値 = rowFlangeDim.Item("内径寸法_規格_数値")
            mstu内径寸法.byt公差 = rowFlangeDim.Item("内径寸法_公差")
            mstu内径寸法.sng上数値 = rowFlangeDim.Item("内径寸法_上数値")
            mstu内径寸法.sng下数値 = rowFlangeDim.Item("内径寸法_下数値")

            '------------------------------------------------
            ' 全長寸法の読込
            '------------------------------------------------
            mstu全長寸法.str名称 = "全長寸法"
            ' The overall length is read directly. It is also the base from which the fit,
            ' first-step and second-step lengths are derived further down.
            mstu全長寸法.sng距離 = rowFlangeDim.Item("全長")
            mstu全長寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("全長寸法_前文字")) = True, "", rowFlangeDim.Item("全長寸法_前文字"))
            mstu全長寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("全長寸法_中文字")) = True, "", rowFlangeDim.Item("全長寸法_中文字"))
            mstu全長寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("全長寸法_後文字")) = True, "", rowFlangeDim.Item("全長寸法_後文字"))
            ' Lengths always have tolerance input off and never read 規格_頭 or 規格_数値, so those
            ' fields keep whatever they held before.
            mstu全長寸法.bln公差入力 = False
            ' The none classification marks a length, and no 規格 columns are read with it.
            mstu全長寸法.byt規格_分類 = gcon規格_分類_無し
            ' Lengths still read their own tolerance kind and limits, even though their
            ' tolerance-input flag is forced off.
            mstu全長寸法.byt公差 = rowFlangeDim.Item("全長寸法_公差")
            mstu全長寸法.sng上数値 = rowFlangeDim.Item("全長寸法_上数値")
            mstu全長寸法.sng下数値 = rowFlangeDim.Item("全長寸法_下数値")

            '------------------------------------------------
            ' 鍔径寸法の読込
            '------------------------------------------------
            mstu鍔径寸法.str名称 = "鍔径寸法"
            ' Collar values are read even when 鍔使用 is False. Their columns must therefore be
            ' non-null for every flange, not just flanged ones.
            mstu鍔径寸法.sng距離 = rowFlangeDim.Item("鍔径")
            mstu鍔径寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("鍔径寸法_前文字")) = True, "", rowFlangeDim.Item("鍔径寸法_前文字"))
            mstu鍔径寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("鍔径寸法_中文字")) = True, "", rowFlangeDim.Item("鍔径寸法_中文字"))
            mstu鍔径寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("鍔径寸法_後文字")) = True, "", rowFlangeDim.Item("鍔径寸法_後文字"))
            mstu鍔径寸法.bln公差入力 = rowFlangeDim.Item("鍔径寸法_公差入力")
            ' The collar diameter is treated like the outer diameter, with the shaft
            ' classification and its own 規格 columns.
            mstu鍔径寸法.byt規格_分類 = gcon規格_分類_軸
            mstu鍔径寸法.byt規格_頭 = rowFlangeDim.Item("鍔径寸法_規格_頭")
            mstu鍔径寸法.byt規格_数値 = rowFlangeDim.Item("鍔径寸法_規格_数値")
            mstu鍔径寸法.byt公差 = rowFlangeDim.Item("鍔径寸法_公差")
            mstu鍔径寸法.sng上数値 = rowFlangeDim.Item("鍔径寸法_上数値")
            mstu鍔径寸法.sng下数値 = rowFlangeDim.Item("鍔径寸法_下数値")

            '------------------------------------------------
            ' 鍔長さ寸法の読込
            '------------------------------------------------
            mstu鍔長さ寸法.str名称 = "鍔長さ寸法"
            ' 鍔長さ is read directly here and is also subtracted from 全長 to give the fit length that
            ' follows.
            mstu鍔長さ寸法.sng距離 = rowFlangeDim.Item("鍔長さ")
            mstu鍔長さ寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("鍔長さ寸法_前文字")) = True, "", rowFlangeDim.Item("鍔長さ寸法_前文字"))
            mstu鍔長さ寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("鍔長さ寸法_中文字")) = True, "", rowFlangeDim.Item("鍔長さ寸法_中文字"))
            mstu鍔長さ寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("鍔長さ寸法_後文字")) = True, "", rowFlangeDim.Item("鍔長さ寸法_後文字"))
            mstu鍔長さ寸法.bln公差入力 = False
            mstu鍔長さ寸法.byt規格_分類 = gcon規格_分類_無し
            mstu鍔長さ寸法.byt公差 = rowFlangeDim.Item("鍔長さ寸法_公差")
            mstu鍔長さ寸法.sng上数値 = rowFlangeDim.Item("鍔長さ寸法_上数値")
            mstu鍔長さ寸法.sng下数値 = rowFlangeDim.Item("鍔長さ寸法_下数値")

            '------------------------------------------------
            ' ハメ込み長さ寸法の読込
            '------------------------------------------------
            mstuハメ込み長さ寸法.str名称 = "ハメ込み長さ寸法"
            ' The fit length is derived from the overall length minus the collar length, not read
            ' from a column. For example, 全長 50 and 鍔長さ 12 give 38.
            mstuハメ込み長さ寸法.sng距離 = rowFlangeDim.Item("全長") - rowFlangeDim.Item("鍔長さ")
            ' No range check follows the subtraction, so 全長 10 with 鍔長さ 12 stores −2.
            mstuハメ込み長さ寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("ハメ込み長さ寸法_前文字")) = True, "", rowFlangeDim.Item("ハメ込み長さ寸法_前文字"))
            mstuハメ込み長さ寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("ハメ込み長さ寸法_中文字")) = True, "", rowFlangeDim.Item("ハメ込み長さ寸法_中文字"))
            mstuハメ込み長さ寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("ハメ込み長さ寸法_後文字")) = True, "", rowFlangeDim.Item("ハメ込み長さ寸法_後文字"))
            mstuハメ込み長さ寸法.bln公差入力 = False
            mstuハメ込み長さ寸法.byt規格_分類 = gcon規格_分類_無し
            ' Although its distance is derived, the fit length still has its own text and
            ' tolerance columns in the table.
            mstuハメ込み長さ寸法.byt公差 = rowFlangeDim.Item("ハメ込み長さ寸法_公差")
            mstuハメ込み長さ寸法.sng上数値 = rowFlangeDim.Item("ハメ込み長さ寸法_上数値")
            mstuハメ込み長さ寸法.sng下数値 = rowFlangeDim.Item("ハメ込み長さ寸法_下数値")

            '------------------------------------------------
            ' 一段目長さ寸法の読込
            '------------------------------------------------
            mstu一段目長さ寸法.str名称 = "一段目長さ寸法"
            ' With a second bore, the first-step length is stored. Otherwise it is what remains
            ' after the counterbore, for example 全長 50 − 中繰り長さ 15 = 35. With neither option it is
            ' still computed here, though its field is disabled.
            If rowFlangeDim.Item("二段内径使用") = True Then
                ' The stored 一段目長さ is used unchanged only in the second-bore case. The same column
                ' also drives the second-step length below.
                mstu一段目長さ寸法.sng距離 = rowFlangeDim.Item("一段目長さ")
            Else
                mstu一段目長さ寸法.sng距離 = rowFlangeDim.Item("全長") - rowFlangeDim.Item("中繰り長さ")
            End If
            mstu一段目長さ寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("一段目長さ寸法_前文字")) = True, "", rowFlangeDim.Item("一段目長さ寸法_前文字"))
            mstu一段目長さ寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("一段目長さ寸法_中文字")) = True, "", rowFlangeDim.Item("一段目長さ寸法_中文字"))
            mstu一段目長さ寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("一段目長さ寸法_後文字")) = True, "", rowFlangeDim.Item("一段目長さ寸法_後文字"))
            mstu一段目長さ寸法.bln公差入力 = False
            mstu一段目長さ寸法.byt規格_分類 = gcon規格_分類_無し
            ' The tolerance columns are read the same way whichever branch above produced the
            ' distance.
            mstu一段目長さ寸法.byt公差 = rowFlangeDim.Item("一段目長さ寸法_公差")
            mstu一段目長さ寸法.sng上数値 = rowFlangeDim.Item("一段目長さ寸法_上数値")
            mstu一段目長さ寸法.sng下数値 = rowFlangeDim.Item("一段目長さ寸法_下数値")

            '------------------------------------------------
            ' 二段目内径寸法の読込
            '------------------------------------------------
            mstu二段目内径寸法.str名称 = "二段目内径寸法"
            ' The second bore's values are read regardless of 二段内径使用, so its numeric columns need
            ' values for every flange.
            mstu二段目内径寸法.sng距離 = rowFlangeDim.Item("二段目内径")
            mstu二段目内径寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("二段目内径寸法_前文字")) = True, "", rowFlangeDim.Item("二段目内径寸法_前文字"))
            mstu二段目内径寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("二段目内径寸法_中文字")) = True, "", rowFlangeDim.Item("二段目内径寸法_中文字"))
            mstu二段目内径寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("二段目内径寸法_後文字")) = True, "", rowFlangeDim.Item("二段目内径寸法_後文字"))
            mstu二段目内径寸法.bln公差入力 = rowFlangeDim.Item("二段目内径寸法_公差入力")
            ' The second bore uses the hole classification, like the main bore and the counterbore
            ' diameter.
            mstu二段目内径寸法.byt規格_分類 = gcon規格_分類_穴
            mstu二段目内径寸法.byt規格_頭 = rowFlangeDim.Item("二段目内径寸法_規格_頭")
            mstu二段目内径寸法.byt規格_数値 = rowFlangeDim.Item("二段目内径寸法_規格_数値")
            mstu二段目内径寸法.byt公差 = rowFlangeDim.Item("二段目内径寸法_公差")
            mstu二段目内径寸法.sng上数値 = rowFlangeDim.Item("二段目内径寸法_上数値")
            mstu二段目内径寸法.sng下数値 = rowFlangeDim.Item("二段目内径寸法_下数値")

            '------------------------------------------------
            ' 二段目長さ寸法の読込
            '------------------------------------------------
            mstu二段目長さ寸法.str名称 = "二段目長さ寸法"
            ' The second-step length is derived from the stored 一段目長さ. With a counterbore: 50 − 20
            ' − 15 = 15. Without one: 50 − 20 = 30. This is computed even when 二段内径使用 is False.
            If rowFlangeDim.Item("中繰り使用") = True Then
                ' Both branches subtract the stored 一段目長さ column, not the value just placed in
                ' mstu一段目長さ寸法.sng距離.
                mstu二段目長さ寸法.sng距離 = rowFlangeDim.Item("全長") - rowFlangeDim.Item("一段目長さ") - rowFlangeDim.Item("中繰り長さ")
            Else
                mstu二段目長さ寸法.sng距離 = rowFlangeDim.Item("全長") - rowFlangeDim.Item("一段目長さ")
            End If
            mstu二段目長さ寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("二段目長さ寸法_前文字")) = True, "", rowFlangeDim.Item("二段目長さ寸法_前文字"))
            mstu二段目長さ寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("二段目長さ寸法_中文字")) = True, "", rowFlangeDim.Item("二段目長さ寸法_中文字"))
            mstu二段目長さ寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("二段目長さ寸法_後文字")) = True, "", rowFlangeDim.Item("二段目長さ寸法_後文字"))
            mstu二段目長さ寸法.bln公差入力 = False
            mstu二段目長さ寸法.byt規格_分類 = gcon規格_分類_無し
            ' Like the other derived lengths, this one keeps its own stored tolerance kind and
            ' limits.
            mstu二段目長さ寸法.byt公差 = rowFlangeDim.Item("二段目長さ寸法_公差")
            mstu二段目長さ寸法.sng上数値 = rowFlangeDim.Item("二段目長さ寸法_上数値")
            mstu二段目長さ寸法.sng下数値 = rowFlangeDim.Item("二段目長さ寸法_下数値")

            '------------------------------------------------
            ' 中繰り径寸法の読込
            '------------------------------------------------
            mstu中繰り径寸法.str名称 = "中繰り径寸法"
            ' The counterbore diameter is a hole dimension with the full set of fields. It is read
            ' even when 中繰り使用 is False.
            mstu中繰り径寸法.sng距離 = rowFlangeDim.Item("中繰り径")
            mstu中繰り径寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("中繰り径寸法_前文字")) = True, "", rowFlangeDim.Item("中繰り径寸法_前文字"))
            mstu中繰り径寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("中繰り径寸法_後文字")) = True, "", rowFlangeDim.Item("中繰り径寸法_後文字"))
            ' The tolerance-input flag comes from the row, as for the other diameters.
            mstu中繰り径寸法.bln公差入力 = rowFlangeDim.Item("中繰り径寸法_公差入力")
            mstu中繰り径寸法.byt規格_分類 = gcon規格_分類_穴
            mstu中繰り径寸法.byt規格_頭 = rowFlangeDim.Item("中繰り径寸法_規格_頭")
            mstu中繰り径寸法.byt規格_数値 = rowFlangeDim.Item("中繰り径寸法_規格_数値")
            mstu中繰り径寸法.byt公差 = rowFlangeDim.Item("中繰り径寸法_公差")
            mstu中繰り径寸法.sng上数値 = rowFlangeDim.Item("中繰り径寸法_上数値")
            mstu中繰り径寸法.sng下数値 = rowFlangeDim.Item("中繰り径寸法_下数値")
            ' Reading 中文字 after the tolerance fields has the same effect as the earlier position
            ' used for the other dimensions, because every read is independent.
            mstu中繰り径寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("中繰り径寸法_中文字")) = True, "", rowFlangeDim.Item("中繰り径寸法_中文字"))

            '------------------------------------------------
            ' 中繰り長さ寸法の読込
            '------------------------------------------------
            mstu中繰り長さ寸法.str名称 = "中繰り長さ寸法"
            ' The counterbore length is read directly. The same column was already used to derive
            ' the first-step length and, with a counterbore, the second-step length.
            mstu中繰り長さ寸法.sng距離 = rowFlangeDim.Item("中繰り長さ")
            mstu中繰り長さ寸法.str前文字 = IIf(IsDBNull(rowFlangeDim.Item("中繰り長さ寸法_前文字")) = True, "", rowFlangeDim.Item("中繰り長さ寸法_前文字"))
            mstu中繰り長さ寸法.str後文字 = IIf(IsDBNull(rowFlangeDim.Item("中繰り長さ寸法_後文字")) = True, "", rowFlangeDim.Item("中繰り長さ寸法_後文字"))
            mstu中繰り長さ寸法.bln公差入力 = False
            ' As a length, the counterbore length gets the none classification and reads no 規格
            ' columns.
            mstu中繰り長さ寸法.byt規格_分類 = gcon規格_分類_無し
            mstu中繰り長さ寸法.byt公差 = rowFlangeDim.Item("中繰り長さ寸法_公差")
            mstu中繰り長さ寸法.sng上数値 = rowFlangeDim.Item("中繰り長さ寸法_上数値")
            mstu中繰り長さ寸法.sng下数値 = rowFlangeDim.Item("中繰り長さ寸法_下数値")
            mstu中繰り長さ寸法.str中文字 = IIf(IsDBNull(rowFlangeDim.Item("中繰り長さ寸法_中文字")) = True, "", rowFlangeDim.Item("中繰り長さ寸法_中文字"))

            '------------------------------------------------
            ' 外径仕上の読込
            '------------------------------------------------
            mstu外径仕上.bln使用 = rowFlangeDim.Item("外径_仕上げ使用")
            ' Assigning to a Byte field throws OverflowException for values outside 0–255, which
            ' ends the program through the Catch.
            mstu外径仕上.byt記号数 = rowFlangeDim.Item("外径_記号数")
            mstu外径仕上.byt表記 = rowFlangeDim.Item("外径_表記")
            ' Each finish structure reads the same twelve columns under its surface prefix, for
            ' example 外径_粗さ here and 内径_粗さ below. Only the two 記述 texts are guarded against
            ' DBNull.
            mstu外径仕上.sng粗さ = rowFlangeDim.Item("外径_粗さ")
            mstu外径仕上.byt筋目方向 = rowFlangeDim.Item("外径_筋目方向")
            mstu外径仕上.bln削り代出力 = rowFlangeDim.Item("外径_削り代出力")
            mstu外径仕上.byt上パラメータ = rowFlangeDim.Item("外径_上パラメータ")
            mstu外径仕上.sng上数値 = rowFlangeDim.Item("外径_上数値")
            ' A null upper description becomes an empty string. The neighbouring parameter and
            ' number beside it must still be non-null.
            mstu外径仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("外径_上記述")) = True, "", rowFlangeDim.Item("外径_上記述"))
            mstu外径仕上.byt下パラメータ = rowFlangeDim.Item("外径_下パラメータ")
            mstu外径仕上.sng下数値 = rowFlangeDim.Item("外径_下数値")
            mstu外径仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("外径_下記述")) = True, "", rowFlangeDim.Item("外径_下記述"))

            '------------------------------------------------
            ' 内径仕上の読込
            '------------------------------------------------
            mstu内径仕上.bln使用 = rowFlangeDim.Item("内径_仕上げ使用")
            ' The bore finish is read regardless of any option flag. Its use flag comes from
            ' 内径_仕上げ使用 in the row, not from the form.
            mstu内径仕上.byt記号数 = rowFlangeDim.Item("内径_記号数")
            mstu内径仕上.byt表記 = rowFlangeDim.Item("内径_表記")
            mstu内径仕上.sng粗さ = rowFlangeDim.Item("内径_粗さ")
            mstu内径仕上.byt筋目方向 = rowFlangeDim.Item("内径_筋目方向")
            mstu内径仕上.bln削り代出力 = rowFlangeDim.Item("内径_削り代出力")
            mstu内径仕上.byt上パラメータ = rowFlangeDim.Item("内径_上パラメータ")
            mstu内径仕上.sng上数値 = rowFlangeDim.Item("内径_上数値")
            mstu内径仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("内径_上記述")) = True, "", rowFlangeDim.Item("内径_上記述"))
            mstu内径仕上.byt下パラメータ = rowFlangeDim.Item("内径_下パラメータ")
            mstu内径仕上.sng下数値 = rowFlangeDim.Item("内径_下数値")
            mstu内径仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("内径_下記述")) = True, "", rowFlangeDim.Item("内径_下記述"))

            '------------------------------------------------
            ' 左側面仕上の読込
            '------------------------------------------------
            mstu左側面仕上.bln使用 = rowFlangeDim.Item("左側面_仕上げ使用")
            ' The two side faces have finish structures but no control switching above, so only
            ' the values stored in the row set them.
            mstu左側面仕上.byt記号数 = rowFlangeDim.Item("左側面_記号数")
            mstu左側面仕上.byt表記 = rowFlangeDim.Item("左側面_表記")
            mstu左側面仕上.sng粗さ = rowFlangeDim.Item("左側面_粗さ")
            mstu左側面仕上.byt筋目方向 = rowFlangeDim.Item("左側面_筋目方向")
            mstu左側面仕上.bln削り代出力 = rowFlangeDim.Item("左側面_削り代出力")
            mstu左側面仕上.byt上パラメータ = rowFlangeDim.Item("左側面_上パラメータ")
            mstu左側面仕上.sng上数値 = rowFlangeDim.Item("左側面_上数値")
            mstu左側面仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("左側面_上記述")) = True, "", rowFlangeDim.Item("左側面_上記述"))
            mstu左側面仕上.byt下パラメータ = rowFlangeDim.Item("左側面_下パラメータ")
            mstu左側面仕上.sng下数値 = rowFlangeDim.Item("左側面_下数値")
            mstu左側面仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("左側面_下記述")) = True, "", rowFlangeDim.Item("左側面_下記述"))

            '------------------------------------------------
            ' 右側面仕上の読込
            '------------------------------------------------
            mstu右側面仕上.bln使用 = rowFlangeDim.Item("右側面_仕上げ使用")
            ' The right side reads the same columns as the left side under its own prefix.
            mstu右側面仕上.byt記号数 = rowFlangeDim.Item("右側面_記号数")
            mstu右側面仕上.byt表記 = rowFlangeDim.Item("右側面_表記")
            mstu右側面仕上.sng粗さ = rowFlangeDim.Item("右側面_粗さ")
            mstu右側面仕上.byt筋目方向 = rowFlangeDim.Item("右側面_筋目方向")
            mstu右側面仕上.bln削り代出力 = rowFlangeDim.Item("右側面_削り代出力")
            mstu右側面仕上.byt上パラメータ = rowFlangeDim.Item("右側面_上パラメータ")
            mstu右側面仕上.sng上数値 = rowFlangeDim.Item("右側面_上数値")
            mstu右側面仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("右側面_上記述")) = True, "", rowFlangeDim.Item("右側面_上記述"))
            mstu右側面仕上.byt下パラメータ = rowFlangeDim.Item("右側面_下パラメータ")
            mstu右側面仕上.sng下数値 = rowFlangeDim.Item("右側面_下数値")
            mstu右側面仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("右側面_下記述")) = True, "", rowFlangeDim.Item("右側面_下記述"))

            '------------------------------------------------
            ' 鍔径仕上の読込
            '------------------------------------------------
            mstu鍔径仕上.bln使用 = rowFlangeDim.Item("鍔径_仕上げ使用")
            ' The collar finish is loaded even when 鍔使用 is False. Its controls were disabled
            ' above, but the stored values still fill the structure.
            mstu鍔径仕上.byt記号数 = rowFlangeDim.Item("鍔径_記号数")
            mstu鍔径仕上.byt表記 = rowFlangeDim.Item("鍔径_表記")
            mstu鍔径仕上.sng粗さ = rowFlangeDim.Item("鍔径_粗さ")
            mstu鍔径仕上.byt筋目方向 = rowFlangeDim.Item("鍔径_筋目方向")
            mstu鍔径仕上.bln削り代出力 = rowFlangeDim.Item("鍔径_削り代出力")
            mstu鍔径仕上.byt上パラメータ = rowFlangeDim.Item("鍔径_上パラメータ")
            mstu鍔径仕上.sng上数値 = rowFlangeDim.Item("鍔径_上数値")
            mstu鍔径仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("鍔径_上記述")) = True, "", rowFlangeDim.Item("鍔径_上記述"))
            mstu鍔径仕上.byt下パラメータ = rowFlangeDim.Item("鍔径_下パラメータ")
            mstu鍔径仕上.sng下数値 = rowFlangeDim.Item("鍔径_下数値")
            mstu鍔径仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("鍔径_下記述")) = True, "", rowFlangeDim.Item("鍔径_下記述"))

            '------------------------------------------------
            ' 二段目内径仕上の読込
            '------------------------------------------------
            mstu二段目内径仕上.bln使用 = rowFlangeDim.Item("二段目内径_仕上げ使用")
            ' The second-bore finish is likewise loaded whatever 二段内径使用 holds.
            mstu二段目内径仕上.byt記号数 = rowFlangeDim.Item("二段目内径_記号数")
            mstu二段目内径仕上.byt表記 = rowFlangeDim.Item("二段目内径_表記")
            mstu二段目内径仕上.sng粗さ = rowFlangeDim.Item("二段目内径_粗さ")
            mstu二段目内径仕上.byt筋目方向 = rowFlangeDim.Item("二段目内径_筋目方向")
            mstu二段目内径仕上.bln削り代出力 = rowFlangeDim.Item("二段目内径_削り代出力")
            mstu二段目内径仕上.byt上パラメータ = rowFlangeDim.Item("二段目内径_上パラメータ")
            mstu二段目内径仕上.sng上数値 = rowFlangeDim.Item("二段目内径_上数値")
            mstu二段目内径仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("二段目内径_上記述")) = True, "", rowFlangeDim.Item("二段目内径_上記述"))
            mstu二段目内径仕上.byt下パラメータ = rowFlangeDim.Item("二段目内径_下パラメータ")
            mstu二段目内径仕上.sng下数値 = rowFlangeDim.Item("二段目内径_下数値")
            mstu二段目内径仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("二段目内径_下記述")) = True, "", rowFlangeDim.Item("二段目内径_下記述"))

            '------------------------------------------------
            ' 中繰り径仕上の読込
            '------------------------------------------------
            mstu中繰り径仕上.bln使用 = rowFlangeDim.Item("中繰り径_仕上げ使用")
            ' The counterbore finish is the last of the seven finish structures, one per surface:
            ' outer diameter, bore, left side, right side, collar, second bore and counterbore.
            mstu中繰り径仕上.byt記号数 = rowFlangeDim.Item("中繰り径_記号数")
            mstu中繰り径仕上.byt表記 = rowFlangeDim.Item("中繰り径_表記")
            mstu中繰り径仕上.sng粗さ = rowFlangeDim.Item("中繰り径_粗さ")
            mstu中繰り径仕上.byt筋目方向 = rowFlangeDim.Item("中繰り径_筋目方向")
            mstu中繰り径仕上.bln削り代出力 = rowFlangeDim.Item("中繰り径_削り代出力")
            mstu中繰り径仕上.byt上パラメータ = rowFlangeDim.Item("中繰り径_上パラメータ")
            mstu中繰り径仕上.sng上数値 = rowFlangeDim.Item("中繰り径_上数値")
            mstu中繰り径仕上.str上記述 = IIf(IsDBNull(rowFlangeDim.Item("中繰り径_上記述")) = True, "", rowFlangeDim.Item("中繰り径_上記述"))
            mstu中繰り径仕上.byt下パラメータ = rowFlangeDim.Item("中繰り径_下パラメータ")
            mstu中繰り径仕上.sng下数値 = rowFlangeDim.Item("中繰り径_下数値")
            mstu中繰り径仕上.str下記述 = IIf(IsDBNull(rowFlangeDim.Item("中繰り径_下記述")) = True, "", rowFlangeDim.Item("中繰り径_下記述"))

            '***************************************************************
            '設定フォームの構造体　寸法設定　読込
            '***************************************************************
            mstu寸法.str名称 = "フランジ寸法設定"
            ' Tolerance display is always on for the dimension settings, whatever the stored row
            ' says.
            mstu寸法.bln公差有り = True
            ' The dimension style values come from columns prefixed 寸法_. Unlike the text slots
            ' above, none of these is guarded against DBNull.
            mstu寸法.sng文字サイズ = rowFlangeDim.Item("寸法_文字サイズ")
            mstu寸法.sng文字サイズ尺度 = rowFlangeDim.Item("寸法_文字サイズ尺度")
            mstu寸法.sng文字オフセット = rowFlangeDim.Item("寸法_文字オフセット")
            ' The arrow kind goes into a Byte field, so the stored code must lie between 0 and 255
            ' or the assignment throws.
            mstu寸法.byt矢印種類 = rowFlangeDim.Item("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = rowFlangeDim.Item("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = rowFlangeDim.Item("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = rowFlangeDim.Item("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = rowFlangeDim.Item("寸法_延長線長さ")

            '***************************************************************
            '設定フォームの構造体　引出線設定　読込
            '***************************************************************
            mstu引出線.str名称 = "フランジ引出線設定"
            ' Tolerance display is always on for the leader settings as well.
            mstu引出線.bln公差有り = True
            ' The leader settings read five style columns, fewer than the eight read for
            ' dimensions above.
            mstu引出線.sng文字サイズ = rowFlangeDim.Item("引出線_文字サイズ")
            mstu引出線.sng文字サイズ尺度 = rowFlangeDim.Item("引出線_文字サイズ尺度")
            mstu引出線.sng文字オフセット = rowFlangeDim.Item("引出線_文字オフセット")
            ' The arrow kind code follows the same Byte range rule as for dimensions.
            mstu引出線.byt矢印種類 = rowFlangeDim.Item("引出線_矢印種類")
            mstu引出線.sng矢印サイズ = rowFlangeDim.Item("引出線_矢印サイズ")

            '***************************************************************
            '設定フォームの構造体　面取り寸法設定　読込
            '***************************************************************
            mstu面取り寸法.str名称 = "フランジ面取り寸法設定"
            ' The chamfer settings read no scale or tolerance flag from the row, so those fields
            ' keep their previous values.
            mstu面取り寸法.sng文字サイズ = rowFlangeDim.Item("面取り寸法_文字サイズ")
            mstu面取り寸法.sng文字オフセット = rowFlangeDim.Item("面取り寸法_文字オフセット")
            ' The chamfer arrow settings are read from their own columns, independent of the
            ' dimension and leader arrows.
            mstu面取り寸法.byt矢印種類 = rowFlangeDim.Item("面取り寸法_矢印種類")
            mstu面取り寸法.sng矢印サイズ = rowFlangeDim.Item("面取り寸法_矢印サイズ")

            '***************************************************************
            '設定フォームの構造体　仕上記号設定　読込
            '***************************************************************
            mstu仕上記号.sng文字サイズ = rowFlangeDim.Item("仕上_文字サイズ")
            ' The finish-symbol settings read three columns, including a symbol size that none of
            ' the other setting groups reads.
            mstu仕上記号.sng文字オフセット = rowFlangeDim.Item("仕上_文字オフセット")
            mstu仕上記号.sng記号サイズ = rowFlangeDim.Item("仕上_記号サイズ")

        Catch ex As Exception
            ' Any failure in this load ends the whole application once the message is closed, not
            ' just this form. Such failures include a missing row, a DBNull in a numeric or
            ' Boolean column, a value too large for a Byte field, or a connection error.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

End Class
