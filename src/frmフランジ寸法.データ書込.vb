' Writes the flange settings held in the form's mstu structures back to one row of TM_フランジ, chosen
' by the figure number in bas共通変数.gstu選択データ. It does this with three separate UPDATE statements
' run in order over the shared Connection. The first sets dimension text, tolerance and value
' columns, the second sets finish columns, and the third sets dimension-style columns. Each
' statement is built by string concatenation: empty text becomes NULL, single quotes are doubled,
' and numbers and flags go in unquoted. The connection is opened once before the first statement
' and closed after the third, and any exception shows its message and ends the application.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class frmフランジ寸法
    Inherits System.Windows.Forms.Form

#Region " Privateメソッド "

    ''' <summary>
    ''' データを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub データ書込()

        Dim udrアダプタ As OleDbDataAdapter
        ' Each of the three statements gets a new command object, and all of them are bound to the
        ' same Connection.
        Dim ocmd As OleDbCommand
        Dim dsデータセット As DataSet
        ' One SQL buffer serves all three statements, and each statement starts by reassigning it
        ' to "UPDATE [TM_フランジ] SET " rather than appending to it. This keeps text from the
        ' previous statement out of the next one.
        Dim strSQL都度 As String

        dsデータセット = New DataSet
        udrアダプタ = New OleDbDataAdapter

        Try
            ' The connection is opened once here and stays open across all three ExecuteNonQuery
            ' calls. It is closed only after the third one succeeds, so every command below
            ' depends on it being open.
            Connection.Open()

            ' Only the first assignment after SET has no leading comma, and every later fragment
            ' starts with ", ". A column inserted at the very start must take over that comma-free
            ' form, or the SQL will contain a stray comma.
            strSQL都度 = "UPDATE [TM_フランジ] SET "
            '外径寸法設定
            strSQL都度 = strSQL都度 & "外径寸法_前文字 = " & VB.IIf(mstu外径寸法.str前文字 = "", "NULL", "'" & Replace(mstu外径寸法.str前文字, "'", "''") & "'")
            ' Text columns follow one pattern. An empty string becomes the bare keyword NULL, and
            ' so does Nothing, which VB treats as equal to "". Any other value has each single
            ' quote doubled and is then wrapped in quotes, so M'3 becomes 'M''3'. IIf is an
            ' ordinary function, so Replace runs even when NULL is the branch chosen.
            strSQL都度 = strSQL都度 & ", 外径寸法_中文字 = " & VB.IIf(mstu外径寸法.str中文字 = "", "NULL", "'" & Replace(mstu外径寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 外径寸法_後文字 = " & VB.IIf(mstu外径寸法.str後文字 = "", "NULL", "'" & Replace(mstu外径寸法.str後文字, "'", "''") & "'")
            ' A Boolean member is concatenated as the word True or False. A Byte member is written
            ' as plain decimal digits, so a 公差 of 2 yields "外径寸法_公差 = 2".
            strSQL都度 = strSQL都度 & ", 外径寸法_公差入力 = " & mstu外径寸法.bln公差入力
            strSQL都度 = strSQL都度 & ", 外径寸法_規格_頭 = " & mstu外径寸法.byt規格_頭
            strSQL都度 = strSQL都度 & ", 外径寸法_規格_数値 = " & mstu外径寸法.byt規格_数値
            strSQL都度 = strSQL都度 & ", 外径寸法_公差 = " & mstu外径寸法.byt公差
            ' Single values are inserted through VB's default string conversion with no quoting or
            ' format string. The SQL therefore receives exactly the text that conversion produces.
            strSQL都度 = strSQL都度 & ", 外径寸法_上数値 = " & mstu外径寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 外径寸法_下数値 = " & mstu外径寸法.sng下数値

            '内径寸法設定
            strSQL都度 = strSQL都度 & ", 内径寸法_前文字 = " & VB.IIf(mstu内径寸法.str前文字 = "", "NULL", "'" & Replace(mstu内径寸法.str前文字, "'", "''") & "'")
            ' 内径寸法 writes the same nine columns as 外径寸法, in the same order and with the same text
            ' handling.
            strSQL都度 = strSQL都度 & ", 内径寸法_中文字 = " & VB.IIf(mstu内径寸法.str中文字 = "", "NULL", "'" & Replace(mstu内径寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 内径寸法_後文字 = " & VB.IIf(mstu内径寸法.str後文字 = "", "NULL", "'" & Replace(mstu内径寸法.str後文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 内径寸法_公差入力 = " & mstu内径寸法.bln公差入力
            strSQL都度 = strSQL都度 & ", 内径寸法_規格_頭 = " & mstu内径寸法.byt規格_頭
            strSQL都度 = strSQL都度 & ", 内径寸法_規格_数値 = " & mstu内径寸法.byt規格_数値
            strSQL都度 = strSQL都度 & ", 内径寸法_公差 = " & mstu内径寸法.byt公差
            strSQL都度 = strSQL都度 & ", 内径寸法_上数値 = " & mstu内径寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 内径寸法_下数値 = " & mstu内径寸法.sng下数値

            '全長寸法設定
            strSQL都度 = strSQL都度 & ", 全長寸法_前文字 = " & VB.IIf(mstu全長寸法.str前文字 = "", "NULL", "'" & Replace(mstu全長寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 全長寸法_中文字 = " & VB.IIf(mstu全長寸法.str中文字 = "", "NULL", "'" & Replace(mstu全長寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 全長寸法_後文字 = " & VB.IIf(mstu全長寸法.str後文字 = "", "NULL", "'" & Replace(mstu全長寸法.str後文字, "'", "''") & "'")
            ' 全長寸法 writes only six columns: the three text parts, 公差, 上数値 and 下数値, with no 公差入力 or
            ' 規格 columns. 鍔長さ, ハメ込み長さ, 一段目長さ, 二段目長さ and 中繰り長さ use this same six-column shape.
            strSQL都度 = strSQL都度 & ", 全長寸法_公差 = " & mstu全長寸法.byt公差
            strSQL都度 = strSQL都度 & ", 全長寸法_上数値 = " & mstu全長寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 全長寸法_下数値 = " & mstu全長寸法.sng下数値

            '鍔径寸法設定
            strSQL都度 = strSQL都度 & ", 鍔径寸法_前文字 = " & VB.IIf(mstu鍔径寸法.str前文字 = "", "NULL", "'" & Replace(mstu鍔径寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 鍔径寸法_中文字 = " & VB.IIf(mstu鍔径寸法.str中文字 = "", "NULL", "'" & Replace(mstu鍔径寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 鍔径寸法_後文字 = " & VB.IIf(mstu鍔径寸法.str後文字 = "", "NULL", "'" & Replace(mstu鍔径寸法.str後文字, "'", "''") & "'")
            ' 鍔径寸法 goes back to the full nine-column form, which 二段目内径寸法 and 中繰り径寸法 also use.
            strSQL都度 = strSQL都度 & ", 鍔径寸法_公差入力 = " & mstu鍔径寸法.bln公差入力
            strSQL都度 = strSQL都度 & ", 鍔径寸法_規格_頭 = " & mstu鍔径寸法.byt規格_頭
            strSQL都度 = strSQL都度 & ", 鍔径寸法_規格_数値 = " & mstu鍔径寸法.byt規格_数値
            strSQL都度 = strSQL都度 & ", 鍔径寸法_公差 = " & mstu鍔径寸法.byt公差
            strSQL都度 = strSQL都度 & ", 鍔径寸法_上数値 = " & mstu鍔径寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 鍔径寸法_下数値 = " & mstu鍔径寸法.sng下数値

            '鍔長さ寸法設定
            strSQL都度 = strSQL都度 & ", 鍔長さ寸法_前文字 = " & VB.IIf(mstu鍔長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu鍔長さ寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 鍔長さ寸法_中文字 = " & VB.IIf(mstu鍔長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu鍔長さ寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 鍔長さ寸法_後文字 = " & VB.IIf(mstu鍔長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu鍔長さ寸法.str後文字, "'", "''") & "'")
            ' Uses the six-column shape, the same as 全長寸法.
            strSQL都度 = strSQL都度 & ", 鍔長さ寸法_公差 = " & mstu鍔長さ寸法.byt公差
            strSQL都度 = strSQL都度 & ", 鍔長さ寸法_上数値 = " & mstu鍔長さ寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 鍔長さ寸法_下数値 = " & mstu鍔長さ寸法.sng下数値

            'ハメ込み長さ寸法設定
            strSQL都度 = strSQL都度 & ", ハメ込み長さ寸法_前文字 = " & VB.IIf(mstuハメ込み長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstuハメ込み長さ寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", ハメ込み長さ寸法_中文字 = " & VB.IIf(mstuハメ込み長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstuハメ込み長さ寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", ハメ込み長さ寸法_後文字 = " & VB.IIf(mstuハメ込み長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstuハメ込み長さ寸法.str後文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", ハメ込み長さ寸法_公差 = " & mstuハメ込み長さ寸法.byt公差
            ' The upper and lower values are written unquoted, the same as in every other group.
            strSQL都度 = strSQL都度 & ", ハメ込み長さ寸法_上数値 = " & mstuハメ込み長さ寸法.sng上数値
            strSQL都度 = strSQL都度 & ", ハメ込み長さ寸法_下数値 = " & mstuハメ込み長さ寸法.sng下数値

            '二段目内径寸法設定
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_前文字 = " & VB.IIf(mstu二段目内径寸法.str前文字 = "", "NULL", "'" & Replace(mstu二段目内径寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_中文字 = " & VB.IIf(mstu二段目内径寸法.str中文字 = "", "NULL", "'" & Replace(mstu二段目内径寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_後文字 = " & VB.IIf(mstu二段目内径寸法.str後文字 = "", "NULL", "'" & Replace(mstu二段目内径寸法.str後文字, "'", "''") & "'")
            ' Uses the nine-column form, including 公差入力 and both 規格 columns.
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_公差入力 = " & mstu二段目内径寸法.bln公差入力
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_規格_頭 = " & mstu二段目内径寸法.byt規格_頭
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_規格_数値 = " & mstu二段目内径寸法.byt規格_数値
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_公差 = " & mstu二段目内径寸法.byt公差
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_上数値 = " & mstu二段目内径寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 二段目内径寸法_下数値 = " & mstu二段目内径寸法.sng下数値

            '一段目長さ寸法設定
            strSQL都度 = strSQL都度 & ", 一段目長さ寸法_前文字 = " & VB.IIf(mstu一段目長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu一段目長さ寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 一段目長さ寸法_中文字 = " & VB.IIf(mstu一段目長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu一段目長さ寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 一段目長さ寸法_後文字 = " & VB.IIf(mstu一段目長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu一段目長さ寸法.str後文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 一段目長さ寸法_公差 = " & mstu一段目長さ寸法.byt公差
            ' Uses the six-column shape again, without 公差入力 or 規格.
            strSQL都度 = strSQL都度 & ", 一段目長さ寸法_上数値 = " & mstu一段目長さ寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 一段目長さ寸法_下数値 = " & mstu一段目長さ寸法.sng下数値

            '二段目長さ寸法設定
            strSQL都度 = strSQL都度 & ", 二段目長さ寸法_前文字 = " & VB.IIf(mstu二段目長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu二段目長さ寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 二段目長さ寸法_中文字 = " & VB.IIf(mstu二段目長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu二段目長さ寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 二段目長さ寸法_後文字 = " & VB.IIf(mstu二段目長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu二段目長さ寸法.str後文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 二段目長さ寸法_公差 = " & mstu二段目長さ寸法.byt公差
            strSQL都度 = strSQL都度 & ", 二段目長さ寸法_上数値 = " & mstu二段目長さ寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 二段目長さ寸法_下数値 = " & mstu二段目長さ寸法.sng下数値

            '中繰り径寸法設定
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_前文字 = " & VB.IIf(mstu中繰り径寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_中文字 = " & VB.IIf(mstu中繰り径寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_後文字 = " & VB.IIf(mstu中繰り径寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str後文字, "'", "''") & "'")
            ' 中繰り径寸法 is the last nine-column group, and 中繰り長さ寸法 below is the last six-column group
            ' of this statement.
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_公差入力 = " & mstu中繰り径寸法.bln公差入力
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_規格_頭 = " & mstu中繰り径寸法.byt規格_頭
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_規格_数値 = " & mstu中繰り径寸法.byt規格_数値
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_公差 = " & mstu中繰り径寸法.byt公差
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_上数値 = " & mstu中繰り径寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 中繰り径寸法_下数値 = " & mstu中繰り径寸法.sng下数値

            '中繰り長さ寸法設定
            strSQL都度 = strSQL都度 & ", 中繰り長さ寸法_前文字 = " & VB.IIf(mstu中繰り長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str前文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 中繰り長さ寸法_中文字 = " & VB.IIf(mstu中繰り長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str中文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 中繰り長さ寸法_後文字 = " & VB.IIf(mstu中繰り長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str後文字, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 中繰り長さ寸法_公差 = " & mstu中繰り長さ寸法.byt公差
            strSQL都度 = strSQL都度 & ", 中繰り長さ寸法_上数値 = " & mstu中繰り長さ寸法.sng上数値
            strSQL都度 = strSQL都度 & ", 中繰り長さ寸法_下数値 = " & mstu中繰り長さ寸法.sng下数値

            ' The WHERE clause picks the row by the figure number from the shared selection
            ' structure, appended as a bare number. If no row carries that number, the UPDATE
            ' changes nothing and raises no error. The affected-row count returned by
            ' ExecuteNonQuery is discarded.
            strSQL都度 = strSQL都度 & " WHERE 図形番号 = " & bas共通変数.gstu選択データ.lng図形番号 & ";"

            ocmd = New OleDbCommand(strSQL都度, Connection)
            ' Each statement runs as soon as it is built, and no transaction wraps the three. If a
            ' later statement throws, the columns already written by the earlier ones stay
            ' changed.
            ocmd.ExecuteNonQuery()

            'フランジ工程部分
            strSQL都度 = "UPDATE [TM_フランジ] SET "
            '外径仕上
            strSQL都度 = strSQL都度 & "外径_仕上げ使用 = " & mstu外径仕上.bln使用
            ' Every finish group writes twelve columns in the same order. These are 仕上げ使用, 記号数,
            ' 表記, 粗さ, 筋目方向 and 削り代出力, followed by an upper and a lower set of パラメータ, 数値 and 記述.
            strSQL都度 = strSQL都度 & ", 外径_記号数 = " & mstu外径仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 外径_表記 = " & mstu外径仕上.byt表記
            strSQL都度 = strSQL都度 & ", 外径_粗さ = " & mstu外径仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 外径_筋目方向 = " & mstu外径仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 外径_削り代出力 = " & mstu外径仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 外径_上パラメータ = " & mstu外径仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 外径_上数値 = " & mstu外径仕上.sng上数値
            ' 上記述 and 下記述 are the only text columns in the finish groups. They follow the same
            ' empty-to-NULL and quote-doubling rule as the dimension text.
            strSQL都度 = strSQL都度 & ", 外径_上記述 = " & VB.IIf(mstu外径仕上.str上記述 = "", "NULL", "'" & Replace(mstu外径仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 外径_下パラメータ = " & mstu外径仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 外径_下数値 = " & mstu外径仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 外径_下記述 = " & VB.IIf(mstu外径仕上.str下記述 = "", "NULL", "'" & Replace(mstu外径仕上.str下記述, "'", "''") & "'")

            '内径仕上
            strSQL都度 = strSQL都度 & ", 内径_仕上げ使用 = " & mstu内径仕上.bln使用
            ' 内径 repeats the twelve columns of 外径. The column prefix is the structure name without
            ' mstu and 仕上, so mstu内径仕上 fills the 内径_ columns.
            strSQL都度 = strSQL都度 & ", 内径_記号数 = " & mstu内径仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 内径_表記 = " & mstu内径仕上.byt表記
            strSQL都度 = strSQL都度 & ", 内径_粗さ = " & mstu内径仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 内径_筋目方向 = " & mstu内径仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 内径_削り代出力 = " & mstu内径仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 内径_上パラメータ = " & mstu内径仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 内径_上数値 = " & mstu内径仕上.sng上数値
            strSQL都度 = strSQL都度 & ", 内径_上記述 = " & VB.IIf(mstu内径仕上.str上記述 = "", "NULL", "'" & Replace(mstu内径仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 内径_下パラメータ = " & mstu内径仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 内径_下数値 = " & mstu内径仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 内径_下記述 = " & VB.IIf(mstu内径仕上.str下記述 = "", "NULL", "'" & Replace(mstu内径仕上.str下記述, "'", "''") & "'")

            '左側面仕上
            strSQL都度 = strSQL都度 & ", 左側面_仕上げ使用 = " & mstu左側面仕上.bln使用
            ' 左側面 and 右側面 keep the same twelve-column layout.
            strSQL都度 = strSQL都度 & ", 左側面_記号数 = " & mstu左側面仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 左側面_表記 = " & mstu左側面仕上.byt表記
            strSQL都度 = strSQL都度 & ", 左側面_粗さ = " & mstu左側面仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 左側面_筋目方向 = " & mstu左側面仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 左側面_削り代出力 = " & mstu左側面仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 左側面_上パラメータ = " & mstu左側面仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 左側面_上数値 = " & mstu左側面仕上.sng上数値
            strSQL都度 = strSQL都度 & ", 左側面_上記述 = " & VB.IIf(mstu左側面仕上.str上記述 = "", "NULL", "'" & Replace(mstu左側面仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 左側面_下パラメータ = " & mstu左側面仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 左側面_下数値 = " & mstu左側面仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 左側面_下記述 = " & VB.IIf(mstu左側面仕上.str下記述 = "", "NULL", "'" & Replace(mstu左側面仕上.str下記述, "'", "''") & "'")

            '右側面仕上
            strSQL都度 = strSQL都度 & ", 右側面_仕上げ使用 = " & mstu右側面仕上.bln使用
            strSQL都度 = strSQL都度 & ", 右側面_記号数 = " & mstu右側面仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 右側面_表記 = " & mstu右側面仕上.byt表記
            strSQL都度 = strSQL都度 & ", 右側面_粗さ = " & mstu右側面仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 右側面_筋目方向 = " & mstu右側面仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 右側面_削り代出力 = " & mstu右側面仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 右側面_上パラメータ = " & mstu右側面仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 右側面_上数値 = " & mstu右側面仕上.sng上数値
            strSQL都度 = strSQL都度 & ", 右側面_上記述 = " & VB.IIf(mstu右側面仕上.str上記述 = "", "NULL", "'" & Replace(mstu右側面仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 右側面_下パラメータ = " & mstu右側面仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 右側面_下数値 = " & mstu右側面仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 右側面_下記述 = " & VB.IIf(mstu右側面仕上.str下記述 = "", "NULL", "'" & Replace(mstu右側面仕上.str下記述, "'", "''") & "'")

            '鍔径仕上
            strSQL都度 = strSQL都度 & ", 鍔径_仕上げ使用 = " & mstu鍔径仕上.bln使用
            ' 鍔径, 二段目内径 and 中繰り径 complete the seven finish groups written by this statement.
            strSQL都度 = strSQL都度 & ", 鍔径_記号数 = " & mstu鍔径仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 鍔径_表記 = " & mstu鍔径仕上.byt表記
            strSQL都度 = strSQL都度 & ", 鍔径_粗さ = " & mstu鍔径仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 鍔径_筋目方向 = " & mstu鍔径仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 鍔径_削り代出力 = " & mstu鍔径仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 鍔径_上パラメータ = " & mstu鍔径仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 鍔径_上数値 = " & mstu鍔径仕上.sng上数値
            strSQL都度 = strSQL都度 & ", 鍔径_上記述 = " & VB.IIf(mstu鍔径仕上.str上記述 = "", "NULL", "'" & Replace(mstu鍔径仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 鍔径_下パラメータ = " & mstu鍔径仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 鍔径_下数値 = " & mstu鍔径仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 鍔径_下記述 = " & VB.IIf(mstu鍔径仕上.str下記述 = "", "NULL", "'" & Replace(mstu鍔径仕上.str下記述, "'", "''") & "'")

            '二段目内径仕上
            strSQL都度 = strSQL都度 & ", 二段目内径_仕上げ使用 = " & mstu二段目内径仕上.bln使用
            strSQL都度 = strSQL都度 & ", 二段目内径_記号数 = " & mstu二段目内径仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 二段目内径_表記 = " & mstu二段目内径仕上.byt表記
            strSQL都度 = strSQL都度 & ", 二段目内径_粗さ = " & mstu二段目内径仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 二段目内径_筋目方向 = " & mstu二段目内径仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 二段目内径_削り代出力 = " & mstu二段目内径仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 二段目内径_上パラメータ = " & mstu二段目内径仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 二段目内径_上数値 = " & mstu二段目内径仕上.sng上数値
            strSQL都度 = strSQL都度 & ", 二段目内径_上記述 = " & VB.IIf(mstu二段目内径仕上.str上記述 = "", "NULL", "'" & Replace(mstu二段目内径仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 二段目内径_下パラメータ = " & mstu二段目内径仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 二段目内径_下数値 = " & mstu二段目内径仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 二段目内径_下記述 = " & VB.IIf(mstu二段目内径仕上.str下記述 = "", "NULL", "'" & Replace(mstu二段目内径仕上.str下記述, "'", "''") & "'")

            '中繰り径仕上
            strSQL都度 = strSQL都度 & ", 中繰り径_仕上げ使用 = " & mstu中繰り径仕上.bln使用
            strSQL都度 = strSQL都度 & ", 中繰り径_記号数 = " & mstu中繰り径仕上.byt記号数
            strSQL都度 = strSQL都度 & ", 中繰り径_表記 = " & mstu中繰り径仕上.byt表記
            strSQL都度 = strSQL都度 & ", 中繰り径_粗さ = " & mstu中繰り径仕上.sng粗さ
            strSQL都度 = strSQL都度 & ", 中繰り径_筋目方向 = " & mstu中繰り径仕上.byt筋目方向
            strSQL都度 = strSQL都度 & ", 中繰り径_削り代出力 = " & mstu中繰り径仕上.bln削り代出力
            strSQL都度 = strSQL都度 & ", 中繰り径_上パラメータ = " & mstu中繰り径仕上.byt上パラメータ
            strSQL都度 = strSQL都度 & ", 中繰り径_上数値 = " & mstu中繰り径仕上.sng上数値
            strSQL都度 = strSQL都度 & ", 中繰り径_上記述 = " & VB.IIf(mstu中繰り径仕上.str上記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str上記述, "'", "''") & "'")
            strSQL都度 = strSQL都度 & ", 中繰り径_下パラメータ = " & mstu中繰り径仕上.byt下パラメータ
            strSQL都度 = strSQL都度 & ", 中繰り径_下数値 = " & mstu中繰り径仕上.sng下数値
            strSQL都度 = strSQL都度 & ", 中繰り径_下記述 = " & VB.IIf(mstu中繰り径仕上.str下記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str下記述, "'", "''") & "'")
            ' This uses the same WHERE key as the first statement, so both updates land on the
            ' same row.
            strSQL都度 = strSQL都度 & " WHERE 図形番号 = " & bas共通変数.gstu選択データ.lng図形番号 & ";"

            ocmd = New OleDbCommand(strSQL都度, Connection)
            ' This is the second write to the row. It runs only if the first ExecuteNonQuery
            ' returned without throwing.
            ocmd.ExecuteNonQuery()


            '寸法設定部分
            strSQL都度 = "UPDATE [TM_フランジ] SET "
            ' The third statement holds only Single and Byte columns, so it needs no NULL handling
            ' or quote escaping. Every value goes in as an unquoted number.
            strSQL都度 = strSQL都度 & "寸法_文字サイズ = " & mstu寸法.sng文字サイズ
            strSQL都度 = strSQL都度 & ", 寸法_文字サイズ尺度 = " & mstu寸法.sng文字サイズ尺度
            strSQL都度 = strSQL都度 & ", 寸法_文字オフセット = " & mstu寸法.sng文字オフセット
            strSQL都度 = strSQL都度 & ", 寸法_矢印種類 = " & mstu寸法.byt矢印種類
            strSQL都度 = strSQL都度 & ", 寸法_矢印サイズ = " & mstu寸法.sng矢印サイズ
            strSQL都度 = strSQL都度 & ", 寸法_寸法線延長長さ = " & mstu寸法.sng寸法線延長長さ
            strSQL都度 = strSQL都度 & ", 寸法_起点オフセット = " & mstu寸法.sng起点オフセット
            strSQL都度 = strSQL都度 & ", 寸法_延長線長さ = " & mstu寸法.sng延長線長さ

            ' 引出線 writes five columns, leaving out the 寸法線延長長さ, 起点オフセット and 延長線長さ columns that 寸法
            ' has.
            strSQL都度 = strSQL都度 & ", 引出線_文字サイズ = " & mstu引出線.sng文字サイズ
            strSQL都度 = strSQL都度 & ", 引出線_文字サイズ尺度 = " & mstu引出線.sng文字サイズ尺度
            strSQL都度 = strSQL都度 & ", 引出線_文字オフセット = " & mstu引出線.sng文字オフセット
            strSQL都度 = strSQL都度 & ", 引出線_矢印種類 = " & mstu引出線.byt矢印種類
            strSQL都度 = strSQL都度 & ", 引出線_矢印サイズ = " & mstu引出線.sng矢印サイズ

            ' 面取り寸法 writes four columns, without 文字サイズ尺度.
            strSQL都度 = strSQL都度 & ", 面取り寸法_文字サイズ = " & mstu面取り寸法.sng文字サイズ
            strSQL都度 = strSQL都度 & ", 面取り寸法_文字オフセット = " & mstu面取り寸法.sng文字オフセット
            strSQL都度 = strSQL都度 & ", 面取り寸法_矢印種類 = " & mstu面取り寸法.byt矢印種類
            strSQL都度 = strSQL都度 & ", 面取り寸法_矢印サイズ = " & mstu面取り寸法.sng矢印サイズ

            ' The 仕上_ columns are filled from mstu仕上記号, so here the column prefix does not follow
            ' the structure name.
            strSQL都度 = strSQL都度 & ", 仕上_文字サイズ = " & mstu仕上記号.sng文字サイズ
            strSQL都度 = strSQL都度 & ", 仕上_文字オフセット = " & mstu仕上記号.sng文字オフセット
            strSQL都度 = strSQL都度 & ", 仕上_記号サイズ = " & mstu仕上記号.sng記号サイズ

            ' This uses the same figure-number key, so all three statements target one row.
            strSQL都度 = strSQL都度 & " WHERE 図形番号 = " & bas共通変数.gstu選択データ.lng図形番号 & ";"

            ocmd = New OleDbCommand(strSQL都度, Connection)
            ' This is the third and last write to the row.
            ocmd.ExecuteNonQuery()

            ' This line is reached only when all three statements succeed. On an exception,
            ' control jumps straight to Catch and this line is skipped.
            Connection.Close()

        Catch ex As Exception
            ' A failure while opening, building or executing shows the exception text in a
            ' critical message box titled 異常終了 and stores the pressed button in Result. End then
            ' terminates the whole application instead of returning to the caller.
            Result = VB.MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

#End Region


End Class
