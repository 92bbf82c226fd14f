' Saves the flange drawing settings held by the form into the TM_フランジ row whose 図形番号 matches
' gstu選択データ.lng図形番号. データ書込 opens the shared Connection and builds two UPDATE statements by string
' concatenation from control states and the form's m-prefixed fields and structures. It runs each
' statement with ExecuteNonQuery and then closes the connection. The first statement writes the
' shape, corner and surface-finish columns up to the second-stage inner diameter. The second
' writes the bore finish, the dimension text and tolerance groups, and the annotation style
' groups. Any exception ends the program after a message box.
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports System.Drawing.Printing
Imports JRO

Partial Public Class frmフランジ
    Inherits Form

#Region "メソッド ============================================================"
    'データを書き込む
    Private Sub データ書込()
        ' One Try covers opening the connection, both UPDATEs and closing. A failure anywhere in
        ' that span jumps straight to the Catch. No transaction joins the two statements, so if
        ' the first succeeds and the second throws, the first statement's columns are already
        ' changed in the row.
        Try
            'データベースオープン
            Call Connection.Open()

            'レコード更新(SQL文)
            Dim strSQL As String

            'コマンドオブジェクト
            Dim cmd As OleDbCommand
            '-----------------------------------------------------------------------------------------------------------------------------------
            '図形データベース更新
            '-----------------------------------------------------------------------------------------------------------------------------------
            strSQL = "UPDATE [TM_フランジ] SET "
            ' The whole SET list is built by appending to strSQL. Every appended piece after this
            ' first one starts with ", " so the list stays comma-separated. CStr on a Boolean
            ' gives "True" or "False", which is written into the SQL text unquoted as a boolean
            ' keyword.
            strSQL = strSQL & "基準点1 = " & CStr(rdo出力向き_1.Checked)
            ' SelectedIndex is stored as the zero-based position in the combo box, not as the item
            ' text. Reordering the combo's items would change what stored rows mean. With no
            ' selection, -1 is written.
            strSQL = strSQL & ", 作図種類 = " & CStr(cbo作図種類.SelectedIndex)
            ' Single fields go in unquoted through CStr. For example, msng図間距離 = 12.5 appends ",
            ' 図間距離 = 12.5". The value is written exactly as held in the field, with no range check
            ' here.
            strSQL = strSQL & ", 図間距離 = " & CStr(msng図間距離)
            ' 材質番号 is likewise the combo index, so the material list order must match the order
            ' the index was saved with.
            strSQL = strSQL & ", 材質番号 = " & CStr(cbo材質.SelectedIndex)
            strSQL = strSQL & ", 比重 = " & CStr(msng比重)

            ' The flange columns are written whatever chk鍔使用 holds. When the box is unchecked, 鍔径
            ' and 鍔長さ still overwrite the row with the current field values.
            strSQL = strSQL & ", 鍔使用 = " & CStr(chk鍔使用.Checked)
            strSQL = strSQL & ", 鍔径 = " & CStr(msng鍔径)
            strSQL = strSQL & ", 鍔長さ = " & CStr(msng鍔長さ)
            ' Outer diameter, inner diameter and overall length have no enable flag and are always
            ' written.
            strSQL = strSQL & ", 外径 = " & CStr(msng外径)
            strSQL = strSQL & ", 内径 = " & CStr(msng内径)
            strSQL = strSQL & ", 全長 = " & CStr(msng全長)
            ' The second-stage bore follows the same pattern: the flag plus 二段目内径 and 一段目長さ are
            ' all written, whether or not the flag is set.
            strSQL = strSQL & ", 二段内径使用 = " & CStr(chk2段内径使用.Checked)
            strSQL = strSQL & ", 二段目内径 = " & CStr(msng2段目内径)
            strSQL = strSQL & ", 一段目長さ = " & CStr(msng1段目長さ)
            ' The counterbore flag and its diameter and length are saved together in the same way.
            strSQL = strSQL & ", 中繰り使用 = " & CStr(chk中繰り使用.Checked)
            strSQL = strSQL & ", 中繰り径 = " & CStr(msng中繰り径)
            strSQL = strSQL & ", 中繰り長さ = " & CStr(msng中繰り長さ)
            ' Each of these checkbox states is stored as its own boolean column, next to the
            ' length and spacing values read from fields.
            strSQL = strSQL & ", 前段から斜め = " & CStr(chk前段から斜め.Checked)
            strSQL = strSQL & ", 基準線使用 = " & CStr(chk基準線使用.Checked)
            strSQL = strSQL & ", 余分長さ = " & CStr(msng余分長さ)
            strSQL = strSQL & ", 寸法使用 = " & CStr(chk寸法使用.Checked)
            strSQL = strSQL & ", 寸法開始縦余分 = " & CStr(msng寸法開始縦余分)
            strSQL = strSQL & ", 寸法開始横余分 = " & CStr(msng寸法開始横余分)
            strSQL = strSQL & ", 寸法間余分 = " & CStr(msng寸法間余分)
            ' 一括寸法 stores another combo index, with the same ordering rule as 作図種類 and 材質番号.
            strSQL = strSQL & ", 一括寸法 = " & CStr(cbo一括寸法.SelectedIndex)
            ' Each corner is stored as a pair: the Byte field holds a treatment code and the
            ' Single field holds its size. There are eleven such pairs, running to 右内角. Both
            ' values of a pair are written even when the code does not need a size.
            strSQL = strSQL & ", 左外角処理 = " & CStr(mbyt左外角処理)
            strSQL = strSQL & ", 左外角の大きさ = " & CStr(msng左外角の大きさ)
            strSQL = strSQL & ", 鍔右外角処理 = " & CStr(mbyt鍔右外角処理)
            strSQL = strSQL & ", 鍔右外角の大きさ = " & CStr(msng鍔右外角の大きさ)
            strSQL = strSQL & ", 鍔右内角処理 = " & CStr(mbyt鍔右内角処理)
            strSQL = strSQL & ", 鍔右内角の大きさ = " & CStr(msng鍔右内角の大きさ)
            strSQL = strSQL & ", 右外角処理 = " & CStr(mbyt右外角処理)
            strSQL = strSQL & ", 右外角の大きさ = " & CStr(msng右外角の大きさ)
            strSQL = strSQL & ", 左内角処理 = " & CStr(mbyt左内角処理)
            strSQL = strSQL & ", 左内角の大きさ = " & CStr(msng左内角の大きさ)
            strSQL = strSQL & ", 一段目奥角処理 = " & CStr(mbyt1段目奥角処理)
            strSQL = strSQL & ", 一段目奥角の大きさ = " & CStr(msng1段目奥角の大きさ)
            strSQL = strSQL & ", 二段目左角処理 = " & CStr(mbyt2段目左角処理)
            strSQL = strSQL & ", 二段目左角の大きさ = " & CStr(msng2段目左角の大きさ)
            strSQL = strSQL & ", 二段目右角処理 = " & CStr(mbyt2段目右角処理)
            strSQL = strSQL & ", 二段目右角の大きさ = " & CStr(msng2段目右角の大きさ)
            strSQL = strSQL & ", 中繰り奥角処理 = " & CStr(mbyt中繰り奥角処理)
            strSQL = strSQL & ", 中繰り奥角の大きさ = " & CStr(msng中繰り奥角の大きさ)
            strSQL = strSQL & ", 右内角処理 = " & CStr(mbyt右内角処理)
            strSQL = strSQL & ", 右内角の大きさ = " & CStr(msng右内角の大きさ)

            ' Each surface finish structure expands into twelve columns named with the surface
            ' prefix and a suffix. The suffixes are 仕上げ使用, 記号数, 表記, 粗さ, 筋目方向, 削り代出力, then 上 and 下
            ' each with パラメータ, 数値 and 記述. The same order repeats below for each surface.
            strSQL = strSQL & ", 鍔径_仕上げ使用 = " & CStr(mstu鍔径仕上.bln使用)
            strSQL = strSQL & ", 鍔径_記号数 = " & CStr(mstu鍔径仕上.byt記号数)
            strSQL = strSQL & ", 鍔径_表記 = " & CStr(mstu鍔径仕上.byt表記)
            strSQL = strSQL & ", 鍔径_粗さ = " & CStr(mstu鍔径仕上.sng粗さ)
            strSQL = strSQL & ", 鍔径_筋目方向 = " & CStr(mstu鍔径仕上.byt筋目方向)
            strSQL = strSQL & ", 鍔径_削り代出力 = " & CStr(mstu鍔径仕上.bln削り代出力)
            strSQL = strSQL & ", 鍔径_上パラメータ = " & CStr(mstu鍔径仕上.byt上パラメータ)
            strSQL = strSQL & ", 鍔径_上数値 = " & CStr(mstu鍔径仕上.sng上数値)
            ' Text fields go through one rule. An empty string becomes the unquoted keyword NULL.
            ' Any other value is wrapped in single quotes after each ' is doubled, so O'Ring is
            ' written as 'O''Ring'. In VB, a Nothing string also compares equal to "", so it is
            ' stored as NULL too.
            strSQL = strSQL & ", 鍔径_上記述 = " & IIf(mstu鍔径仕上.str上記述 = "", "NULL", "'" & Replace(mstu鍔径仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 鍔径_下パラメータ = " & CStr(mstu鍔径仕上.byt下パラメータ)
            strSQL = strSQL & ", 鍔径_下数値 = " & CStr(mstu鍔径仕上.sng下数値)
            strSQL = strSQL & ", 鍔径_下記述 = " & IIf(mstu鍔径仕上.str下記述 = "", "NULL", "'" & Replace(mstu鍔径仕上.str下記述, "'", "''") & "'")

            ' The outer-diameter finish repeats the twelve-column pattern from mstu外径仕上.
            strSQL = strSQL & ", 外径_仕上げ使用 = " & CStr(mstu外径仕上.bln使用)
            strSQL = strSQL & ", 外径_記号数 = " & CStr(mstu外径仕上.byt記号数)
            strSQL = strSQL & ", 外径_表記 = " & CStr(mstu外径仕上.byt表記)
            strSQL = strSQL & ", 外径_粗さ = " & CStr(mstu外径仕上.sng粗さ)
            strSQL = strSQL & ", 外径_筋目方向 = " & CStr(mstu外径仕上.byt筋目方向)
            strSQL = strSQL & ", 外径_削り代出力 = " & CStr(mstu外径仕上.bln削り代出力)
            strSQL = strSQL & ", 外径_上パラメータ = " & CStr(mstu外径仕上.byt上パラメータ)
            strSQL = strSQL & ", 外径_上数値 = " & CStr(mstu外径仕上.sng上数値)
            strSQL = strSQL & ", 外径_上記述 = " & IIf(mstu外径仕上.str上記述 = "", "NULL", "'" & Replace(mstu外径仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 外径_下パラメータ = " & CStr(mstu外径仕上.byt下パラメータ)
            strSQL = strSQL & ", 外径_下数値 = " & CStr(mstu外径仕上.sng下数値)
            strSQL = strSQL & ", 外径_下記述 = " & IIf(mstu外径仕上.str下記述 = "", "NULL", "'" & Replace(mstu外径仕上.str下記述, "'", "''") & "'")

            ' The inner-diameter finish is written from mstu内径仕上 with the same twelve columns.
            strSQL = strSQL & ", 内径_仕上げ使用 = " & CStr(mstu内径仕上.bln使用)
            strSQL = strSQL & ", 内径_記号数 = " & CStr(mstu内径仕上.byt記号数)
            strSQL = strSQL & ", 内径_表記 = " & CStr(mstu内径仕上.byt表記)
            strSQL = strSQL & ", 内径_粗さ = " & CStr(mstu内径仕上.sng粗さ)
            strSQL = strSQL & ", 内径_筋目方向 = " & CStr(mstu内径仕上.byt筋目方向)
            strSQL = strSQL & ", 内径_削り代出力 = " & CStr(mstu内径仕上.bln削り代出力)
            strSQL = strSQL & ", 内径_上パラメータ = " & CStr(mstu内径仕上.byt上パラメータ)
            strSQL = strSQL & ", 内径_上数値 = " & CStr(mstu内径仕上.sng上数値)
            strSQL = strSQL & ", 内径_上記述 = " & IIf(mstu内径仕上.str上記述 = "", "NULL", "'" & Replace(mstu内径仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 内径_下パラメータ = " & CStr(mstu内径仕上.byt下パラメータ)
            strSQL = strSQL & ", 内径_下数値 = " & CStr(mstu内径仕上.sng下数値)
            strSQL = strSQL & ", 内径_下記述 = " & IIf(mstu内径仕上.str下記述 = "", "NULL", "'" & Replace(mstu内径仕上.str下記述, "'", "''") & "'")

            ' The left side face finish uses the 左側面 prefix.
            strSQL = strSQL & ", 左側面_仕上げ使用 = " & CStr(mstu左側面仕上.bln使用)
            strSQL = strSQL & ", 左側面_記号数 = " & CStr(mstu左側面仕上.byt記号数)
            strSQL = strSQL & ", 左側面_表記 = " & CStr(mstu左側面仕上.byt表記)
            strSQL = strSQL & ", 左側面_粗さ = " & CStr(mstu左側面仕上.sng粗さ)
            strSQL = strSQL & ", 左側面_筋目方向 = " & CStr(mstu左側面仕上.byt筋目方向)
            strSQL = strSQL & ", 左側面_削り代出力 = " & CStr(mstu左側面仕上.bln削り代出力)
            strSQL = strSQL & ", 左側面_上パラメータ = " & CStr(mstu左側面仕上.byt上パラメータ)
            strSQL = strSQL & ", 左側面_上数値 = " & CStr(mstu左側面仕上.sng上数値)
            strSQL = strSQL & ", 左側面_上記述 = " & IIf(mstu左側面仕上.str上記述 = "", "NULL", "'" & Replace(mstu左側面仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 左側面_下パラメータ = " & CStr(mstu左側面仕上.byt下パラメータ)
            strSQL = strSQL & ", 左側面_下数値 = " & CStr(mstu左側面仕上.sng下数値)
            strSQL = strSQL & ", 左側面_下記述 = " & IIf(mstu左側面仕上.str下記述 = "", "NULL", "'" & Replace(mstu左側面仕上.str下記述, "'", "''") & "'")

            ' The right side face finish uses the 右側面 prefix.
            strSQL = strSQL & ", 右側面_仕上げ使用 = " & CStr(mstu右側面仕上.bln使用)
            strSQL = strSQL & ", 右側面_記号数 = " & CStr(mstu右側面仕上.byt記号数)
            strSQL = strSQL & ", 右側面_表記 = " & CStr(mstu右側面仕上.byt表記)
            strSQL = strSQL & ", 右側面_粗さ = " & CStr(mstu右側面仕上.sng粗さ)
            strSQL = strSQL & ", 右側面_筋目方向 = " & CStr(mstu右側面仕上.byt筋目方向)
            strSQL = strSQL & ", 右側面_削り代出力 = " & CStr(mstu右側面仕上.bln削り代出力)
            strSQL = strSQL & ", 右側面_上パラメータ = " & CStr(mstu右側面仕上.byt上パラメータ)
            strSQL = strSQL & ", 右側面_上数値 = " & CStr(mstu右側面仕上.sng上数値)
            strSQL = strSQL & ", 右側面_上記述 = " & IIf(mstu右側面仕上.str上記述 = "", "NULL", "'" & Replace(mstu右側面仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 右側面_下パラメータ = " & CStr(mstu右側面仕上.byt下パラメータ)
            strSQL = strSQL & ", 右側面_下数値 = " & CStr(mstu右側面仕上.sng下数値)
            strSQL = strSQL & ", 右側面_下記述 = " & IIf(mstu右側面仕上.str下記述 = "", "NULL", "'" & Replace(mstu右側面仕上.str下記述, "'", "''") & "'")

            ' The second-stage inner diameter finish ends the first statement. It is written even
            ' when chk2段内径使用 is off.
            strSQL = strSQL & ", 二段目内径_仕上げ使用 = " & CStr(mstu二段目内径仕上.bln使用)
            strSQL = strSQL & ", 二段目内径_記号数 = " & CStr(mstu二段目内径仕上.byt記号数)
            strSQL = strSQL & ", 二段目内径_表記 = " & CStr(mstu二段目内径仕上.byt表記)
            strSQL = strSQL & ", 二段目内径_粗さ = " & CStr(mstu二段目内径仕上.sng粗さ)
            strSQL = strSQL & ", 二段目内径_筋目方向 = " & CStr(mstu二段目内径仕上.byt筋目方向)
            strSQL = strSQL & ", 二段目内径_削り代出力 = " & CStr(mstu二段目内径仕上.bln削り代出力)
            strSQL = strSQL & ", 二段目内径_上パラメータ = " & CStr(mstu二段目内径仕上.byt上パラメータ)
            strSQL = strSQL & ", 二段目内径_上数値 = " & CStr(mstu二段目内径仕上.sng上数値)
            strSQL = strSQL & ", 二段目内径_上記述 = " & IIf(mstu二段目内径仕上.str上記述 = "", "NULL", "'" & Replace(mstu二段目内径仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 二段目内径_下パラメータ = " & CStr(mstu二段目内径仕上.byt下パラメータ)
            strSQL = strSQL & ", 二段目内径_下数値 = " & CStr(mstu二段目内径仕上.sng下数値)
            strSQL = strSQL & ", 二段目内径_下記述 = " & IIf(mstu二段目内径仕上.str下記述 = "", "NULL", "'" & Replace(mstu二段目内径仕上.str下記述, "'", "''") & "'")

            ' The WHERE key is the figure number of the globally selected record, appended as a
            ' number. Only that row changes. If no row has that number, the UPDATE affects zero
            ' rows and raises no error.
            strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            'コマンド初期化
            cmd = New OleDbCommand(strSQL, Connection)

            ' The affected-row count returned by ExecuteNonQuery is discarded, so a missing row
            ' goes unnoticed. The second statement reuses cmd and strSQL, and runs only after this
            ' one has finished.
            Call cmd.ExecuteNonQuery()
            '-----------------------------------------------------------------------------------------------------------------------------------
            'データを更新
            strSQL = "UPDATE [TM_フランジ] SET "

            ' The second statement's SET list starts here without a leading comma, because this is
            ' its first assignment.
            strSQL = strSQL & "中繰り径_仕上げ使用 = " & CStr(mstu中繰り径仕上.bln使用)
            strSQL = strSQL & ", 中繰り径_記号数 = " & CStr(mstu中繰り径仕上.byt記号数)
            strSQL = strSQL & ", 中繰り径_表記 = " & CStr(mstu中繰り径仕上.byt表記)
            strSQL = strSQL & ", 中繰り径_粗さ = " & CStr(mstu中繰り径仕上.sng粗さ)
            strSQL = strSQL & ", 中繰り径_筋目方向 = " & CStr(mstu中繰り径仕上.byt筋目方向)
            strSQL = strSQL & ", 中繰り径_削り代出力 = " & CStr(mstu中繰り径仕上.bln削り代出力)
            strSQL = strSQL & ", 中繰り径_上パラメータ = " & CStr(mstu中繰り径仕上.byt上パラメータ)
            strSQL = strSQL & ", 中繰り径_上数値 = " & CStr(mstu中繰り径仕上.sng上数値)
            strSQL = strSQL & ", 中繰り径_上記述 = " & IIf(mstu中繰り径仕上.str上記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str上記述, "'", "''") & "'")
            strSQL = strSQL & ", 中繰り径_下パラメータ = " & CStr(mstu中繰り径仕上.byt下パラメータ)
            strSQL = strSQL & ", 中繰り径_下数値 = " & CStr(mstu中繰り径仕上.sng下数値)
            strSQL = strSQL & ", 中繰り径_下記述 = " & IIf(mstu中繰り径仕上.str下記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str下記述, "'", "''") & "'")

            ' Dimension text groups store the text before, between and after the number. These
            ' three use the same empty-to-NULL and quote-doubling rule as the finish notes.
            strSQL = strSQL & ", 鍔径寸法_前文字 = " & IIf(mstu鍔径寸法.str前文字 = "", "NULL", "'" & Replace(mstu鍔径寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 鍔径寸法_中文字 = " & IIf(mstu鍔径寸法.str中文字 = "", "NULL", "'" & Replace(mstu鍔径寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 鍔径寸法_後文字 = " & IIf(mstu鍔径寸法.str後文字 = "", "NULL", "'" & Replace(mstu鍔径寸法.str後文字, "'", "''") & "'")
            ' Diameter dimensions carry the extra columns 公差入力, 規格_頭 and 規格_数値, so each diameter
            ' group writes nine columns.
            strSQL = strSQL & ", 鍔径寸法_公差入力 = " & CStr(mstu鍔径寸法.bln公差入力)
            strSQL = strSQL & ", 鍔径寸法_規格_頭 = " & CStr(mstu鍔径寸法.byt規格_頭)
            strSQL = strSQL & ", 鍔径寸法_規格_数値 = " & CStr(mstu鍔径寸法.byt規格_数値)
            strSQL = strSQL & ", 鍔径寸法_公差 = " & CStr(mstu鍔径寸法.byt公差)
            strSQL = strSQL & ", 鍔径寸法_上数値 = " & CStr(mstu鍔径寸法.sng上数値)
            strSQL = strSQL & ", 鍔径寸法_下数値 = " & CStr(mstu鍔径寸法.sng下数値)

            ' Length dimensions such as 鍔長さ have no 公差入力 or 規格 columns. Each length group writes
            ' six columns: the three texts, then 公差, 上数値 and 下数値.
            strSQL = strSQL & ", 鍔長さ寸法_前文字 = " & IIf(mstu鍔長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu鍔長さ寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 鍔長さ寸法_中文字 = " & IIf(mstu鍔長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu鍔長さ寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 鍔長さ寸法_後文字 = " & IIf(mstu鍔長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu鍔長さ寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 鍔長さ寸法_公差 = " & CStr(mstu鍔長さ寸法.byt公差)
            strSQL = strSQL & ", 鍔長さ寸法_上数値 = " & CStr(mstu鍔長さ寸法.sng上数値)
            strSQL = strSQL & ", 鍔長さ寸法_下数値 = " & CStr(mstu鍔長さ寸法.sng下数値)

            ' The outer diameter dimension uses the nine-column diameter layout.
            strSQL = strSQL & ", 外径寸法_前文字 = " & IIf(mstu外径寸法.str前文字 = "", "NULL", "'" & Replace(mstu外径寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 外径寸法_中文字 = " & IIf(mstu外径寸法.str中文字 = "", "NULL", "'" & Replace(mstu外径寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 外径寸法_後文字 = " & IIf(mstu外径寸法.str後文字 = "", "NULL", "'" & Replace(mstu外径寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 外径寸法_公差入力 = " & CStr(mstu外径寸法.bln公差入力)
            strSQL = strSQL & ", 外径寸法_規格_頭 = " & CStr(mstu外径寸法.byt規格_頭)
            strSQL = strSQL & ", 外径寸法_規格_数値 = " & CStr(mstu外径寸法.byt規格_数値)
            strSQL = strSQL & ", 外径寸法_公差 = " & CStr(mstu外径寸法.byt公差)
            strSQL = strSQL & ", 外径寸法_上数値 = " & CStr(mstu外径寸法.sng上数値)
            strSQL = strSQL & ", 外径寸法_下数値 = " & CStr(mstu外径寸法.sng下数値)

            ' The inner diameter dimension uses the same nine-column layout.
            strSQL = strSQL & ", 内径寸法_前文字 = " & IIf(mstu内径寸法.str前文字 = "", "NULL", "'" & Replace(mstu内径寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 内径寸法_中文字 = " & IIf(mstu内径寸法.str中文字 = "", "NULL", "'" & Replace(mstu内径寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 内径寸法_後文字 = " & IIf(mstu内径寸法.str後文字 = "", "NULL", "'" & Replace(mstu内径寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 内径寸法_公差入力 = " & CStr(mstu内径寸法.bln公差入力)
            strSQL = strSQL & ", 内径寸法_規格_頭 = " & CStr(mstu内径寸法.byt規格_頭)
            strSQL = strSQL & ", 内径寸法_規格_数値 = " & CStr(mstu内径寸法.byt規格_数値)
            strSQL = strSQL & ", 内径寸法_公差 = " & CStr(mstu内径寸法.byt公差)
            strSQL = strSQL & ", 内径寸法_上数値 = " & CStr(mstu内径寸法.sng上数値)
            strSQL = strSQL & ", 内径寸法_下数値 = " & CStr(mstu内径寸法.sng下数値)

            ' The overall length dimension uses the six-column length layout.
            strSQL = strSQL & ", 全長寸法_前文字 = " & IIf(mstu全長寸法.str前文字 = "", "NULL", "'" & Replace(mstu全長寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 全長寸法_中文字 = " & IIf(mstu全長寸法.str中文字 = "", "NULL", "'" & Replace(mstu全長寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 全長寸法_後文字 = " & IIf(mstu全長寸法.str後文字 = "", "NULL", "'" & Replace(mstu全長寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 全長寸法_公差 = " & CStr(mstu全長寸法.byt公差)
            strSQL = strSQL & ", 全長寸法_上数値 = " & CStr(mstu全長寸法.sng上数値)
            strSQL = strSQL & ", 全長寸法_下数値 = " & CStr(mstu全長寸法.sng下数値)

            ' The fit length dimension is also a six-column length group, read from mstuハメ込み長さ寸法.
            strSQL = strSQL & ", ハメ込み長さ寸法_前文字 = " & IIf(mstuハメ込み長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstuハメ込み長さ寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", ハメ込み長さ寸法_中文字 = " & IIf(mstuハメ込み長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstuハメ込み長さ寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", ハメ込み長さ寸法_後文字 = " & IIf(mstuハメ込み長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstuハメ込み長さ寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", ハメ込み長さ寸法_公差 = " & CStr(mstuハメ込み長さ寸法.byt公差)
            strSQL = strSQL & ", ハメ込み長さ寸法_上数値 = " & CStr(mstuハメ込み長さ寸法.sng上数値)
            strSQL = strSQL & ", ハメ込み長さ寸法_下数値 = " & CStr(mstuハメ込み長さ寸法.sng下数値)

            ' The second-stage inner diameter dimension is a nine-column diameter group.
            strSQL = strSQL & ", 二段目内径寸法_前文字 = " & IIf(mstu二段目内径寸法.str前文字 = "", "NULL", "'" & Replace(mstu二段目内径寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 二段目内径寸法_中文字 = " & IIf(mstu二段目内径寸法.str中文字 = "", "NULL", "'" & Replace(mstu二段目内径寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 二段目内径寸法_後文字 = " & IIf(mstu二段目内径寸法.str後文字 = "", "NULL", "'" & Replace(mstu二段目内径寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 二段目内径寸法_公差入力 = " & CStr(mstu二段目内径寸法.bln公差入力)
            strSQL = strSQL & ", 二段目内径寸法_規格_頭 = " & CStr(mstu二段目内径寸法.byt規格_頭)
            strSQL = strSQL & ", 二段目内径寸法_規格_数値 = " & CStr(mstu二段目内径寸法.byt規格_数値)
            strSQL = strSQL & ", 二段目内径寸法_公差 = " & CStr(mstu二段目内径寸法.byt公差)
            strSQL = strSQL & ", 二段目内径寸法_上数値 = " & CStr(mstu二段目内径寸法.sng上数値)
            strSQL = strSQL & ", 二段目内径寸法_下数値 = " & CStr(mstu二段目内径寸法.sng下数値)

            ' The first-stage length dimension is a six-column length group.
            strSQL = strSQL & ", 一段目長さ寸法_前文字 = " & IIf(mstu一段目長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu一段目長さ寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 一段目長さ寸法_中文字 = " & IIf(mstu一段目長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu一段目長さ寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 一段目長さ寸法_後文字 = " & IIf(mstu一段目長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu一段目長さ寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 一段目長さ寸法_公差 = " & CStr(mstu一段目長さ寸法.byt公差)
            strSQL = strSQL & ", 一段目長さ寸法_上数値 = " & CStr(mstu一段目長さ寸法.sng上数値)
            strSQL = strSQL & ", 一段目長さ寸法_下数値 = " & CStr(mstu一段目長さ寸法.sng下数値)

            ' The second-stage length dimension is a six-column length group.
            strSQL = strSQL & ", 二段目長さ寸法_前文字 = " & IIf(mstu二段目長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu二段目長さ寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 二段目長さ寸法_中文字 = " & IIf(mstu二段目長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu二段目長さ寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 二段目長さ寸法_後文字 = " & IIf(mstu二段目長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu二段目長さ寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 二段目長さ寸法_公差 = " & CStr(mstu二段目長さ寸法.byt公差)
            strSQL = strSQL & ", 二段目長さ寸法_上数値 = " & CStr(mstu二段目長さ寸法.sng上数値)
            strSQL = strSQL & ", 二段目長さ寸法_下数値 = " & CStr(mstu二段目長さ寸法.sng下数値)

            ' The counterbore diameter dimension is a nine-column diameter group.
            strSQL = strSQL & ", 中繰り径寸法_前文字 = " & IIf(mstu中繰り径寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 中繰り径寸法_中文字 = " & IIf(mstu中繰り径寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 中繰り径寸法_後文字 = " & IIf(mstu中繰り径寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str後文字, "'", "''") & "'")
            strSQL = strSQL & ", 中繰り径寸法_公差入力 = " & CStr(mstu中繰り径寸法.bln公差入力)
            strSQL = strSQL & ", 中繰り径寸法_規格_頭 = " & CStr(mstu中繰り径寸法.byt規格_頭)
            strSQL = strSQL & ", 中繰り径寸法_規格_数値 = " & CStr(mstu中繰り径寸法.byt規格_数値)
            strSQL = strSQL & ", 中繰り径寸法_公差 = " & CStr(mstu中繰り径寸法.byt公差)
            strSQL = strSQL & ", 中繰り径寸法_上数値 = " & CStr(mstu中繰り径寸法.sng上数値)
            strSQL = strSQL & ", 中繰り径寸法_下数値 = " & CStr(mstu中繰り径寸法.sng下数値)

            ' The counterbore length dimension is a length group. Its three text columns are
            ' written here and its tolerance columns follow.
            strSQL = strSQL & ", 中繰り長さ寸法_前文字 = " & IIf(mstu中繰り長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str前文字, "'", "''") & "'")
            strSQL = strSQL & ", 中繰り長さ寸法_中文字 = " & IIf(mstu中繰り長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str中文字, "'", "''") & "'")
            strSQL = strSQL & ", 中繰り長さ寸法_後文字 = " & IIf(mstu中繰り長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str後文字, "'", "''") & "'")

            ' These tolerance columns finish the last six-column length group before the style
            ' settings.
            strSQL = strSQL & ", 中繰り長さ寸法_公差 = " & CStr(mstu中繰り長さ寸法.byt公差)
            strSQL = strSQL & ", 中繰り長さ寸法_上数値 = " & CStr(mstu中繰り長さ寸法.sng上数値)
            strSQL = strSQL & ", 中繰り長さ寸法_下数値 = " & CStr(mstu中繰り長さ寸法.sng下数値)

            ' Annotation style settings are shared by the whole drawing, not tied to one feature.
            ' The 寸法 group stores text size, text scale, text offset, arrow type and size, and
            ' three line-length offsets.
            strSQL = strSQL & ", 寸法_文字サイズ = " & CStr(mstu寸法.sng文字サイズ)
            strSQL = strSQL & ", 寸法_文字サイズ尺度 = " & CStr(mstu寸法.sng文字サイズ尺度)
            strSQL = strSQL & ", 寸法_文字オフセット = " & CStr(mstu寸法.sng文字オフセット)
            strSQL = strSQL & ", 寸法_矢印種類 = " & CStr(mstu寸法.byt矢印種類)
            strSQL = strSQL & ", 寸法_矢印サイズ = " & CStr(mstu寸法.sng矢印サイズ)
            strSQL = strSQL & ", 寸法_寸法線延長長さ = " & CStr(mstu寸法.sng寸法線延長長さ)
            strSQL = strSQL & ", 寸法_起点オフセット = " & CStr(mstu寸法.sng起点オフセット)
            strSQL = strSQL & ", 寸法_延長線長さ = " & CStr(mstu寸法.sng延長線長さ)

            ' The leader group keeps the first five dimension-style settings: text size, scale,
            ' offset and arrow type and size.
            strSQL = strSQL & ", 引出線_文字サイズ = " & CStr(mstu引出線.sng文字サイズ)
            strSQL = strSQL & ", 引出線_文字サイズ尺度 = " & CStr(mstu引出線.sng文字サイズ尺度)
            strSQL = strSQL & ", 引出線_文字オフセット = " & CStr(mstu引出線.sng文字オフセット)
            strSQL = strSQL & ", 引出線_矢印種類 = " & CStr(mstu引出線.byt矢印種類)
            strSQL = strSQL & ", 引出線_矢印サイズ = " & CStr(mstu引出線.sng矢印サイズ)

            ' The chamfer-dimension style has no text scale column. Only four values are written.
            strSQL = strSQL & ", 面取り寸法_文字サイズ = " & CStr(mstu面取り寸法.sng文字サイズ)
            strSQL = strSQL & ", 面取り寸法_文字オフセット = " & CStr(mstu面取り寸法.sng文字オフセット)
            strSQL = strSQL & ", 面取り寸法_矢印種類 = " & CStr(mstu面取り寸法.byt矢印種類)
            strSQL = strSQL & ", 面取り寸法_矢印サイズ = " & CStr(mstu面取り寸法.sng矢印サイズ)

            ' The finish-symbol style writes its text size, text offset and symbol size.
            strSQL = strSQL & ", 仕上_文字サイズ = " & CStr(mstu仕上記号.sng文字サイズ)
            strSQL = strSQL & ", 仕上_文字オフセット = " & CStr(mstu仕上記号.sng文字オフセット)
            strSQL = strSQL & ", 仕上_記号サイズ = " & CStr(mstu仕上記号.sng記号サイズ)

            ' Uses the same figure number as the first statement, so both UPDATEs land on one row.
            strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            'コマンド初期化
            cmd = New OleDbCommand(strSQL, Connection)

            '更新処理
            Call cmd.ExecuteNonQuery()

            'データベースクローズ
            Connection.Close()

        Catch ex As Exception
            ' The message box return is stored in Result. End then stops the whole application at
            ' once, so no code in any caller runs after a failed save.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
#End Region
End Class
