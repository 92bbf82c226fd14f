' Saves the settings of the currently selected roll figure back to the database by overwriting
' existing rows. The values come from the form's controls and from module-level fields that other
' parts of the form fill in. They go out as five UPDATE statements over the shared Connection: two
' on TM_ロール and three on TM_ロール寸法, each keyed on gstu選択データ.lng図形番号. Flange and shaft figure
' numbers are found by mapping combo-box positions onto the matching number arrays, and every text
' field is quoted, or written as NULL when empty. Any failure shows the exception message and ends
' the application.
Imports System.Math
Imports System.Data.OleDb

Partial Public Class frmロール
    Inherits System.Windows.Forms.Form

#Region " データベースの処理 "

    '----------------------------------------------------------------------
    '　機能： 現在の図形を上書き保存する
    '
    '　引数： なし
    '
    '　戻値： なし
    '----------------------------------------------------------------------
	Private Sub データ書込()
        ' cmdCommand is reassigned for each of the five statements. strDEA is rebuilt from scratch
        ' before each one, so no text carries over from the previous statement.
        Dim cmdCommand As OleDb.OleDbCommand
        ' The four figure numbers start at 0 and stay 0 when the matching list is empty. A roll
        ' with no flange or shaft figures available therefore stores 0 in 左/右フランジ番号 and 左/右軸番号.
        Dim lng左フランジ As Long = 0
        Dim lng右フランジ As Long = 0
        Dim lng左軸 As Long = 0
        Dim lng右軸 As Long = 0
        Dim strDEA As String

        ' With a count of 0 the combo boxes have nothing to index, so they are skipped. With a
        ' positive count each combo must have a selection, because a SelectedIndex of -1 is
        ' outside any array. This block runs before the Try, so such an error would not reach the
        ' handler below. Example: count 3, mlngフランジ図形番号 = {12, 15, 20} and the left combo at
        ' position 1 gives lng左フランジ = 15.
        If mintフランジ図形数 > 0 Then
            lng左フランジ = mlngフランジ図形番号(cbo左フランジ番号.SelectedIndex)    'コンボボックスの位置と図形配列は位置が同じ
            lng右フランジ = mlngフランジ図形番号(cbo右フランジ番号.SelectedIndex)    'コンボボックスの位置と図形配列は位置が同じ
        End If
        ' Shafts are checked separately from flanges, so a roll can store real flange numbers with
        ' 0 for both shafts, or the reverse.
        If mint軸図形数 > 0 Then
            lng左軸 = mlng軸図形番号(cbo左軸番号.SelectedIndex)        'コンボボックスの位置と図形配列は位置が同じ
            lng右軸 = mlng軸図形番号(cbo右軸番号.SelectedIndex)        'コンボボックスの位置と図形配列は位置が同じ
        End If

        ' Opening the connection and all five statements sit inside this Try, so a failure at any
        ' point goes to the single handler at the end.
        Try
            ' Connection is a shared member, not created here. It is opened once for all five
            ' commands and closed only after the last one. It must be closed when this method is
            ' called, because opening an already open OleDbConnection raises an exception.
            Connection.Open()

            'SQL文の設定
            strDEA = "UPDATE [TM_ロール] SET "
            ' Boolean values are joined into the SQL as the text True or False. Only the first
            ' radio button of each group is stored, so False means some other button of that group
            ' was selected.
            strDEA = strDEA & "基準点1 = " & rdo出力向き_1.Checked
            ' The combo's position is stored as a plain integer code. Reordering the combo's items
            ' would change what stored values mean, and -1 would be written if nothing is
            ' selected.
            strDEA = strDEA & ", 作図種類 = " & cbo作図種類.SelectedIndex
            ' Single fields are joined as their string form, without quotes, so the database
            ' receives them as numeric literals.
            strDEA = strDEA & ", 図間距離 = " & msng図間距離
            strDEA = strDEA & ", 本体内部 = " & rdo本体内部_1.Checked
            strDEA = strDEA & ", 軸形状 = " & rdo軸形状_1.Checked
            strDEA = strDEA & ", ゴム巻 = " & cboゴム巻.SelectedIndex
            ' The ゴム巻 sizes are written whatever cboゴム巻 is set to, so values entered earlier are
            ' kept in the row even when they are not used.
            strDEA = strDEA & ", ゴム巻径 = " & msngゴム巻径
            strDEA = strDEA & ", ゴム下巻径 = " & msngゴム下巻径
            strDEA = strDEA & ", ゴム巻長さ = " & msngゴム巻長さ
            ' chkハッチング stores only the on/off flag here; the hatching pattern, angle and scale go
            ' out in the second statement.
            strDEA = strDEA & ", ハッチング = " & chkハッチング.Checked
            strDEA = strDEA & ", 外径 = " & msng外径
            strDEA = strDEA & ", 内径 = " & msng内径
            strDEA = strDEA & ", 長さ = " & msng長さ
            ' 短縮長さ is saved whether or not 短縮表示 is checked.
            strDEA = strDEA & ", 短縮表示 = " & chk短縮表示.Checked
            strDEA = strDEA & ", 短縮長さ = " & msng短縮長さ
            ' Each 開先 group stores its use flag and its 径/長さ as independent columns, so the sizes
            ' survive when the flag is off.
            strDEA = strDEA & ", 左開先使用 = " & chk左開先使用.Checked
            strDEA = strDEA & ", 左開先径 = " & msng左開先径
            strDEA = strDEA & ", 左開先長さ = " & msng左開先長さ
            ' The second-stage 開先 columns follow the same flag-then-sizes pattern as the first
            ' stage, on each side.
            strDEA = strDEA & ", 左二段目開先使用 = " & chk左二段目開先使用.Checked
            strDEA = strDEA & ", 左二段目開先径 = " & msng左二段目開先径
            strDEA = strDEA & ", 左二段目開先長さ = " & msng左二段目開先長さ
            strDEA = strDEA & ", 右開先使用 = " & chk右開先使用.Checked
            strDEA = strDEA & ", 右開先径 = " & msng右開先径
            strDEA = strDEA & ", 右開先長さ = " & msng右開先長さ
            strDEA = strDEA & ", 右二段目開先使用 = " & chk右二段目開先使用.Checked
            strDEA = strDEA & ", 右二段目開先径 = " & msng右二段目開先径
            strDEA = strDEA & ", 右二段目開先長さ = " & msng右二段目開先長さ
            ' Each of the 基準線, バルーン and 寸法 flags is followed by the margin values it goes with.
            ' The margins are saved even while the flag is off.
            strDEA = strDEA & ", 基準線使用 = " & chk基準線使用.Checked
            strDEA = strDEA & ", 余分長さ = " & msng余分長さ
            strDEA = strDEA & ", バルーン使用 = " & chkバルーン使用.Checked
            strDEA = strDEA & ", バルーン余分 = " & msngバルーン余分
            strDEA = strDEA & ", 寸法使用 = " & chk寸法使用.Checked
            strDEA = strDEA & ", 寸法開始縦余分 = " & msng寸法開始縦余分
            strDEA = strDEA & ", 寸法開始横余分 = " & msng寸法開始横余分
            strDEA = strDEA & ", 寸法間余分 = " & msng寸法間余分
            ' Like cbo作図種類, cbo一括寸法 is saved by its position in the list, not by its text.
            strDEA = strDEA & ", 一括寸法 = " & cbo一括寸法.SelectedIndex
            ' These are the figure numbers looked up from the combo boxes above, or 0 when no
            ' figures of that kind exist.
            strDEA = strDEA & ", 左フランジ番号 = " & lng左フランジ
            strDEA = strDEA & ", 左軸番号 = " & lng左軸
            ' Each side has three independent weld checkboxes. 溶接半径 below is one value shared by
            ' both sides.
            strDEA = strDEA & ", 溶接左パイプ = " & chk溶接左パイプ.Checked
            strDEA = strDEA & ", 溶接左外 = " & chk溶接左外.Checked
            strDEA = strDEA & ", 溶接左内 = " & chk溶接左内.Checked
            strDEA = strDEA & ", 右フランジ番号 = " & lng右フランジ
            strDEA = strDEA & ", 右軸番号 = " & lng右軸
            strDEA = strDEA & ", 溶接右パイプ = " & chk溶接右パイプ.Checked
            strDEA = strDEA & ", 溶接右外 = " & chk溶接右外.Checked
            strDEA = strDEA & ", 溶接右内 = " & chk溶接右内.Checked
            strDEA = strDEA & ", 溶接半径 = " & msng溶接半径
            ' Material numbers are Byte codes, each followed by its 比重. Both are saved exactly as
            ' held, with no check that the 比重 matches the chosen material.
            strDEA = strDEA & ", 材質番号 = " & mbyt材質番号
            strDEA = strDEA & ", 比重 = " & msng比重
            strDEA = strDEA & ", ゴム材質番号 = " & mbytゴム材質番号
            strDEA = strDEA & ", ゴム比重 = " & msngゴム比重
            strDEA = strDEA & ", ゴム下巻材質番号 = " & mbytゴム下巻材質番号
            strDEA = strDEA & ", ゴム下巻比重 = " & msngゴム下巻比重
            ' The key comes from gstu選択データ, and the same key ends all five statements, so every
            ' statement changes the row(s) of the same figure. These are UPDATEs only: if no row
            ' has this number, zero rows change and no error occurs, so the rows must already
            ' exist.
            strDEA = strDEA & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            ' ExecuteNonQuery's affected-row count is not used, so a missing row goes unnoticed.
            cmdCommand = New OleDb.OleDbCommand(strDEA, Connection)
            cmdCommand.ExecuteNonQuery()

            'SQL文の設定
            strDEA = "UPDATE [TM_ロール] SET "
            ' This second statement on TM_ロール sets only columns that the first one did not touch,
            ' so their order does not matter. Each 角処理 is a Byte code paired with a Single 角の大きさ
            ' for the same corner.
            strDEA = strDEA & "ゴム巻左角処理 = " & mbytゴム巻左角処理
            strDEA = strDEA & ", ゴム巻左角の大きさ = " & msngゴム巻左角の大きさ
            strDEA = strDEA & ", ゴム巻右角処理 = " & mbytゴム巻右角処理
            strDEA = strDEA & ", ゴム巻右角の大きさ = " & msngゴム巻右角の大きさ
            strDEA = strDEA & ", 左外角処理 = " & mbyt左外角処理
            strDEA = strDEA & ", 左外角の大きさ = " & msng左外角の大きさ
            strDEA = strDEA & ", 右外角処理 = " & mbyt右外角処理
            strDEA = strDEA & ", 右外角の大きさ = " & msng右外角の大きさ
            strDEA = strDEA & ", 左内角処理 = " & mbyt左内角処理
            strDEA = strDEA & ", 左内角の大きさ = " & msng左内角の大きさ
            strDEA = strDEA & ", 右内角処理 = " & mbyt右内角処理
            strDEA = strDEA & ", 右内角の大きさ = " & msng右内角の大きさ
            ' 開先奥角 covers the far corner of each first-stage 開先. The second-stage 開先 has both a 手前
            ' and a 奥 corner pair on each side.
            strDEA = strDEA & ", 左開先奥角処理 = " & mbyt左開先奥角処理
            strDEA = strDEA & ", 左開先奥角の大きさ = " & msng左開先奥角の大きさ
            strDEA = strDEA & ", 右開先奥角処理 = " & mbyt右開先奥角処理
            strDEA = strDEA & ", 右開先奥角の大きさ = " & msng右開先奥角の大きさ
            strDEA = strDEA & ", 左二段目開先手前角処理 = " & mbyt左二段目開先手前角処理
            strDEA = strDEA & ", 左二段目開先手前角の大きさ = " & msng左二段目開先手前角の大きさ
            strDEA = strDEA & ", 右二段目開先手前角処理 = " & mbyt右二段目開先手前角処理
            strDEA = strDEA & ", 右二段目開先手前角の大きさ = " & msng右二段目開先手前角の大きさ
            strDEA = strDEA & ", 左二段目開先奥角処理 = " & mbyt左二段目開先奥角処理
            strDEA = strDEA & ", 左二段目開先奥角の大きさ = " & msng左二段目開先奥角の大きさ
            strDEA = strDEA & ", 右二段目開先奥角処理 = " & mbyt右二段目開先奥角処理
            strDEA = strDEA & ", 右二段目開先奥角の大きさ = " & msng右二段目開先奥角の大きさ
            ' The 中央 corner pair closes the corner list before the balloon, hatching and
            ' special-line style settings that follow.
            strDEA = strDEA & ", 中央左角処理 = " & mbyt中央左角処理
            strDEA = strDEA & ", 中央左角の大きさ = " & msng中央左角の大きさ
            strDEA = strDEA & ", 中央右角処理 = " & mbyt中央右角処理
            strDEA = strDEA & ", 中央右角の大きさ = " & msng中央右角の大きさ
            ' The balloon style is copied field by field from mstuバルーン; its shape and arrow type
            ' are Byte codes and its sizes are Single.
            strDEA = strDEA & ", バルーン_バルーン形状 = " & mstuバルーン.bytバルーン形状
            strDEA = strDEA & ", バルーン_文字サイズ = " & mstuバルーン.sng文字サイズ
            strDEA = strDEA & ", バルーン_バルーン半径 = " & mstuバルーン.sngバルーン半径
            strDEA = strDEA & ", バルーン_矢印種類 = " & mstuバルーン.byt矢印種類
            strDEA = strDEA & ", バルーン_矢印サイズ = " & mstuバルーン.sng矢印サイズ
            ' mstuロールハッチング holds two sets of pattern, angle and scale: one for the body and one
            ' for the 下巻 layer.
            strDEA = strDEA & ", ハッチング_パターン = " & mstuロールハッチング.bytパターン
            strDEA = strDEA & ", ハッチング_角度 = " & mstuロールハッチング.sng角度
            strDEA = strDEA & ", ハッチング_尺度 = " & mstuロールハッチング.sng尺度
            strDEA = strDEA & ", 下巻ハッチング_パターン = " & mstuロールハッチング.byt下巻パターン
            strDEA = strDEA & ", 下巻ハッチング_角度 = " & mstuロールハッチング.sng下巻角度
            strDEA = strDEA & ", 下巻ハッチング_尺度 = " & mstuロールハッチング.sng下巻尺度
            ' The width and extra-length values for the 短縮線 and 断面曲線 come from mstu特殊線.
            strDEA = strDEA & ", 短縮線_幅 = " & mstu特殊線.sng短縮線_幅
            strDEA = strDEA & ", 短縮線_余分長さ = " & mstu特殊線.sng短縮線_余分長さ
            strDEA = strDEA & ", 断面曲線_幅 = " & mstu特殊線.sng断面曲線_幅
            strDEA = strDEA & ", 断面曲線_余分長さ = " & mstu特殊線.sng断面曲線_余分長さ
            ' This uses the same key as the first statement, so both TM_ロール updates hit the same
            ' row(s).
            strDEA = strDEA & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            ' This is the second of the five commands, run on the same open connection.
            cmdCommand = New OleDb.OleDbCommand(strDEA, Connection)
            cmdCommand.ExecuteNonQuery()

            'SQL文の設定
            strDEA = "UPDATE [TM_ロール寸法] SET "
            'ゴム巻径
            strDEA = strDEA & "ゴム巻径寸法_前文字 = " & IIf(mstuゴム巻径寸法.str前文字 = "", "NULL", "'" & Replace(mstuゴム巻径寸法.str前文字, "'", "''") & "'")
            ' Every text column follows one rule: an empty string is written as SQL NULL, and any
            ' other text is wrapped in single quotes with each ' doubled. Example: A'B becomes
            ' 'A''B'. IIf evaluates both branches, so Replace runs even when the result is NULL.
            strDEA = strDEA & ", ゴム巻径寸法_中文字 = " & IIf(mstuゴム巻径寸法.str中文字 = "", "NULL", "'" & Replace(mstuゴム巻径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", ゴム巻径寸法_後文字 = " & IIf(mstuゴム巻径寸法.str後文字 = "", "NULL", "'" & Replace(mstuゴム巻径寸法.str後文字, "'", "''") & "'")
            ' Diameter groups carry 公差入力 plus 規格_頭 and 規格_数値. Length groups (ゴム巻長さ, 長さ, 開先長さ)
            ' write only their three texts, 公差 and the 上/下数値.
            strDEA = strDEA & ", ゴム巻径寸法_公差入力 = " & mstuゴム巻径寸法.bln公差入力
            strDEA = strDEA & ", ゴム巻径寸法_規格_頭 = " & mstuゴム巻径寸法.byt規格_頭
            strDEA = strDEA & ", ゴム巻径寸法_規格_数値 = " & mstuゴム巻径寸法.byt規格_数値
            strDEA = strDEA & ", ゴム巻径寸法_公差 = " & mstuゴム巻径寸法.byt公差
            ' The upper and lower tolerance numbers are written as unquoted Single literals, like
            ' the sizes in TM_ロール.
            strDEA = strDEA & ", ゴム巻径寸法_上数値 = " & mstuゴム巻径寸法.sng上数値
            strDEA = strDEA & ", ゴム巻径寸法_下数値 = " & mstuゴム巻径寸法.sng下数値
            'ゴム下巻径
            strDEA = strDEA & ", ゴム下巻径寸法_前文字 = " & IIf(mstuゴム下巻径寸法.str前文字 = "", "NULL", "'" & Replace(mstuゴム下巻径寸法.str前文字, "'", "''") & "'")
            ' The ゴム下巻径 group repeats the full diameter-group column set with its own mstu
            ' structure.
            strDEA = strDEA & ", ゴム下巻径寸法_中文字 = " & IIf(mstuゴム下巻径寸法.str中文字 = "", "NULL", "'" & Replace(mstuゴム下巻径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", ゴム下巻径寸法_後文字 = " & IIf(mstuゴム下巻径寸法.str後文字 = "", "NULL", "'" & Replace(mstuゴム下巻径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", ゴム下巻径寸法_公差入力 = " & mstuゴム下巻径寸法.bln公差入力
            strDEA = strDEA & ", ゴム下巻径寸法_規格_頭 = " & mstuゴム下巻径寸法.byt規格_頭
            strDEA = strDEA & ", ゴム下巻径寸法_規格_数値 = " & mstuゴム下巻径寸法.byt規格_数値
            strDEA = strDEA & ", ゴム下巻径寸法_公差 = " & mstuゴム下巻径寸法.byt公差
            strDEA = strDEA & ", ゴム下巻径寸法_上数値 = " & mstuゴム下巻径寸法.sng上数値
            strDEA = strDEA & ", ゴム下巻径寸法_下数値 = " & mstuゴム下巻径寸法.sng下数値
            'ゴム巻長さ
            strDEA = strDEA & ", ゴム巻長さ寸法_前文字 = " & IIf(mstuゴム巻長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstuゴム巻長さ寸法.str前文字, "'", "''") & "'")
            strDEA = strDEA & ", ゴム巻長さ寸法_中文字 = " & IIf(mstuゴム巻長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstuゴム巻長さ寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", ゴム巻長さ寸法_後文字 = " & IIf(mstuゴム巻長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstuゴム巻長さ寸法.str後文字, "'", "''") & "'")
            ' This is a length group, so there is no 公差入力 or 規格 column here, unlike the diameter
            ' group just above.
            strDEA = strDEA & ", ゴム巻長さ寸法_公差 = " & mstuゴム巻長さ寸法.byt公差
            strDEA = strDEA & ", ゴム巻長さ寸法_上数値 = " & mstuゴム巻長さ寸法.sng上数値
            strDEA = strDEA & ", ゴム巻長さ寸法_下数値 = " & mstuゴム巻長さ寸法.sng下数値
            '外径
            strDEA = strDEA & ", 外径寸法_前文字 = " & IIf(mstu外径寸法.str前文字 = "", "NULL", "'" & Replace(mstu外径寸法.str前文字, "'", "''") & "'")
            ' The 外径 and 内径 groups use the full diameter-group set.
            strDEA = strDEA & ", 外径寸法_中文字 = " & IIf(mstu外径寸法.str中文字 = "", "NULL", "'" & Replace(mstu外径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 外径寸法_後文字 = " & IIf(mstu外径寸法.str後文字 = "", "NULL", "'" & Replace(mstu外径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 外径寸法_公差入力 = " & mstu外径寸法.bln公差入力
            strDEA = strDEA & ", 外径寸法_規格_頭 = " & mstu外径寸法.byt規格_頭
            strDEA = strDEA & ", 外径寸法_規格_数値 = " & mstu外径寸法.byt規格_数値
            strDEA = strDEA & ", 外径寸法_公差 = " & mstu外径寸法.byt公差
            strDEA = strDEA & ", 外径寸法_上数値 = " & mstu外径寸法.sng上数値
            strDEA = strDEA & ", 外径寸法_下数値 = " & mstu外径寸法.sng下数値
            '内径
            strDEA = strDEA & ", 内径寸法_前文字 = " & IIf(mstu内径寸法.str前文字 = "", "NULL", "'" & Replace(mstu内径寸法.str前文字, "'", "''") & "'")
            strDEA = strDEA & ", 内径寸法_中文字 = " & IIf(mstu内径寸法.str中文字 = "", "NULL", "'" & Replace(mstu内径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 内径寸法_後文字 = " & IIf(mstu内径寸法.str後文字 = "", "NULL", "'" & Replace(mstu内径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 内径寸法_公差入力 = " & mstu内径寸法.bln公差入力
            strDEA = strDEA & ", 内径寸法_規格_頭 = " & mstu内径寸法.byt規格_頭
            strDEA = strDEA & ", 内径寸法_規格_数値 = " & mstu内径寸法.byt規格_数値
            strDEA = strDEA & ", 内径寸法_公差 = " & mstu内径寸法.byt公差
            strDEA = strDEA & ", 内径寸法_上数値 = " & mstu内径寸法.sng上数値
            strDEA = strDEA & ", 内径寸法_下数値 = " & mstu内径寸法.sng下数値
            '長さ
            strDEA = strDEA & ", 長さ寸法_前文字 = " & IIf(mstu長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu長さ寸法.str前文字, "'", "''") & "'")
            ' The 長さ group uses the shorter length-group set.
            strDEA = strDEA & ", 長さ寸法_中文字 = " & IIf(mstu長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu長さ寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 長さ寸法_後文字 = " & IIf(mstu長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu長さ寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 長さ寸法_公差 = " & mstu長さ寸法.byt公差
            strDEA = strDEA & ", 長さ寸法_上数値 = " & mstu長さ寸法.sng上数値
            strDEA = strDEA & ", 長さ寸法_下数値 = " & mstu長さ寸法.sng下数値
            '左開先径
            strDEA = strDEA & ", 左開先径寸法_前文字 = " & IIf(mstu左開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu左開先径寸法.str前文字, "'", "''") & "'")
            ' The first-stage 開先 groups alternate diameter set, then length set, for the left side
            ' and then the right side.
            strDEA = strDEA & ", 左開先径寸法_中文字 = " & IIf(mstu左開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu左開先径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 左開先径寸法_後文字 = " & IIf(mstu左開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu左開先径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 左開先径寸法_公差入力 = " & mstu左開先径寸法.bln公差入力
            strDEA = strDEA & ", 左開先径寸法_規格_頭 = " & mstu左開先径寸法.byt規格_頭
            strDEA = strDEA & ", 左開先径寸法_規格_数値 = " & mstu左開先径寸法.byt規格_数値
            strDEA = strDEA & ", 左開先径寸法_公差 = " & mstu左開先径寸法.byt公差
            strDEA = strDEA & ", 左開先径寸法_上数値 = " & mstu左開先径寸法.sng上数値
            strDEA = strDEA & ", 左開先径寸法_下数値 = " & mstu左開先径寸法.sng下数値
            '左開先長さ
            strDEA = strDEA & ", 左開先長さ寸法_前文字 = " & IIf(mstu左開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu左開先長さ寸法.str前文字, "'", "''") & "'")
            strDEA = strDEA & ", 左開先長さ寸法_中文字 = " & IIf(mstu左開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu左開先長さ寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 左開先長さ寸法_後文字 = " & IIf(mstu左開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu左開先長さ寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 左開先長さ寸法_公差 = " & mstu左開先長さ寸法.byt公差
            strDEA = strDEA & ", 左開先長さ寸法_上数値 = " & mstu左開先長さ寸法.sng上数値
            strDEA = strDEA & ", 左開先長さ寸法_下数値 = " & mstu左開先長さ寸法.sng下数値
            '右開先径
            strDEA = strDEA & ", 右開先径寸法_前文字 = " & IIf(mstu右開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu右開先径寸法.str前文字, "'", "''") & "'")
            strDEA = strDEA & ", 右開先径寸法_中文字 = " & IIf(mstu右開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu右開先径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 右開先径寸法_後文字 = " & IIf(mstu右開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu右開先径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 右開先径寸法_公差入力 = " & mstu右開先径寸法.bln公差入力
            strDEA = strDEA & ", 右開先径寸法_規格_頭 = " & mstu右開先径寸法.byt規格_頭
            strDEA = strDEA & ", 右開先径寸法_規格_数値 = " & mstu右開先径寸法.byt規格_数値
            strDEA = strDEA & ", 右開先径寸法_公差 = " & mstu右開先径寸法.byt公差
            strDEA = strDEA & ", 右開先径寸法_上数値 = " & mstu右開先径寸法.sng上数値
            strDEA = strDEA & ", 右開先径寸法_下数値 = " & mstu右開先径寸法.sng下数値
            '右開先長さ
            strDEA = strDEA & ", 右開先長さ寸法_前文字 = " & IIf(mstu右開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu右開先長さ寸法.str前文字, "'", "''") & "'")
            strDEA = strDEA & ", 右開先長さ寸法_中文字 = " & IIf(mstu右開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu右開先長さ寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 右開先長さ寸法_後文字 = " & IIf(mstu右開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu右開先長さ寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 右開先長さ寸法_公差 = " & mstu右開先長さ寸法.byt公差
            strDEA = strDEA & ", 右開先長さ寸法_上数値 = " & mstu右開先長さ寸法.sng上数値
            strDEA = strDEA & ", 右開先長さ寸法_下数値 = " & mstu右開先長さ寸法.sng下数値

            '左二段目開先径
            strDEA = strDEA & ", 左二開先径寸法_前文字 = " & IIf(mstu左二開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu左二開先径寸法.str前文字, "'", "''") & "'")
            ' The second-stage columns use the shorter prefix 左二開先/右二開先, as do the mstu fields.
            ' Each column must stay matched to its own structure when this list is edited.
            strDEA = strDEA & ", 左二開先径寸法_中文字 = " & IIf(mstu左二開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu左二開先径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 左二開先径寸法_後文字 = " & IIf(mstu左二開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu左二開先径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 左二開先径寸法_公差入力 = " & mstu左二開先径寸法.bln公差入力
            strDEA = strDEA & ", 左二開先径寸法_規格_頭 = " & mstu左二開先径寸法.byt規格_頭
            strDEA = strDEA & ", 左二開先径寸法_規格_数値 = " & mstu左二開先径寸法.byt規格_数値
            strDEA = strDEA & ", 左二開先径寸法_公差 = " & mstu左二開先径寸法.byt公差
            strDEA = strDEA & ", 左二開先径寸法_上数値 = " & mstu左二開先径寸法.sng上数値
            strDEA = strDEA & ", 左二開先径寸法_下数値 = " & mstu左二開先径寸法.sng下数値
            '左二段目開先長さ
            strDEA = strDEA & ", 左二開先長さ寸法_前文字 = " & IIf(mstu左二開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu左二開先長さ寸法.str前文字, "'", "''") & "'")
            strDEA = strDEA & ", 左二開先長さ寸法_中文字 = " & IIf(mstu左二開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu左二開先長さ寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 左二開先長さ寸法_後文字 = " & IIf(mstu左二開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu左二開先長さ寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 左二開先長さ寸法_公差 = " & mstu左二開先長さ寸法.byt公差
            strDEA = strDEA & ", 左二開先長さ寸法_上数値 = " & mstu左二開先長さ寸法.sng上数値
            strDEA = strDEA & ", 左二開先長さ寸法_下数値 = " & mstu左二開先長さ寸法.sng下数値
            '右二段目開先径
            strDEA = strDEA & ", 右二開先径寸法_前文字 = " & IIf(mstu右二開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu右二開先径寸法.str前文字, "'", "''") & "'")
            ' The right second-stage diameter group uses the full diameter-group set, like every
            ' other 径 group.
            strDEA = strDEA & ", 右二開先径寸法_中文字 = " & IIf(mstu右二開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu右二開先径寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 右二開先径寸法_後文字 = " & IIf(mstu右二開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu右二開先径寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 右二開先径寸法_公差入力 = " & mstu右二開先径寸法.bln公差入力
            strDEA = strDEA & ", 右二開先径寸法_規格_頭 = " & mstu右二開先径寸法.byt規格_頭
            strDEA = strDEA & ", 右二開先径寸法_規格_数値 = " & mstu右二開先径寸法.byt規格_数値
            strDEA = strDEA & ", 右二開先径寸法_公差 = " & mstu右二開先径寸法.byt公差
            strDEA = strDEA & ", 右二開先径寸法_上数値 = " & mstu右二開先径寸法.sng上数値
            strDEA = strDEA & ", 右二開先径寸法_下数値 = " & mstu右二開先径寸法.sng下数値
            '右二段目開先長さ
            strDEA = strDEA & ", 右二開先長さ寸法_前文字 = " & IIf(mstu右二開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu右二開先長さ寸法.str前文字, "'", "''") & "'")
            ' The right second-stage length group is the last dimension group in this statement;
            ' it uses the length set.
            strDEA = strDEA & ", 右二開先長さ寸法_中文字 = " & IIf(mstu右二開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu右二開先長さ寸法.str中文字, "'", "''") & "'")
            strDEA = strDEA & ", 右二開先長さ寸法_後文字 = " & IIf(mstu右二開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu右二開先長さ寸法.str後文字, "'", "''") & "'")
            strDEA = strDEA & ", 右二開先長さ寸法_公差 = " & mstu右二開先長さ寸法.byt公差
            strDEA = strDEA & ", 右二開先長さ寸法_上数値 = " & mstu右二開先長さ寸法.sng上数値
            strDEA = strDEA & ", 右二開先長さ寸法_下数値 = " & mstu右二開先長さ寸法.sng下数値

            ' This is the first statement on TM_ロール寸法, with the same key. That table must also
            ' already hold a row for this figure, or these dimension values are silently not
            ' saved.
            strDEA = strDEA & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            cmdCommand = New OleDb.OleDbCommand(strDEA, Connection)
            ' This is the third of the five commands.
            cmdCommand.ExecuteNonQuery()

            'SQL文の設定
            strDEA = "UPDATE [TM_ロール寸法] SET "
            'ゴム巻径
            strDEA = strDEA & "ゴム巻径_仕上げ使用 = " & mstuゴム巻径仕上.bln使用
            ' Each 仕上 group writes the same twelve columns in a fixed order: use flag, 記号数, 表記,
            ' 粗さ, 筋目方向 and 削り代出力, then the 上 and 下 sets of パラメータ, 数値 and 記述.
            strDEA = strDEA & ", ゴム巻径_記号数 = " & mstuゴム巻径仕上.byt記号数
            strDEA = strDEA & ", ゴム巻径_表記 = " & mstuゴム巻径仕上.byt表記
            strDEA = strDEA & ", ゴム巻径_粗さ = " & mstuゴム巻径仕上.sng粗さ
            strDEA = strDEA & ", ゴム巻径_筋目方向 = " & mstuゴム巻径仕上.byt筋目方向
            strDEA = strDEA & ", ゴム巻径_削り代出力 = " & mstuゴム巻径仕上.bln削り代出力
            strDEA = strDEA & ", ゴム巻径_上パラメータ = " & mstuゴム巻径仕上.byt上パラメータ
            strDEA = strDEA & ", ゴム巻径_上数値 = " & mstuゴム巻径仕上.sng上数値
            ' 上記述 and 下記述 follow the same NULL-or-quoted rule as the dimension texts.
            strDEA = strDEA & ", ゴム巻径_上記述 = " & IIf(mstuゴム巻径仕上.str上記述 = "", "NULL", "'" & Replace(mstuゴム巻径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", ゴム巻径_下パラメータ = " & mstuゴム巻径仕上.byt下パラメータ
            strDEA = strDEA & ", ゴム巻径_下数値 = " & mstuゴム巻径仕上.sng下数値
            strDEA = strDEA & ", ゴム巻径_下記述 = " & IIf(mstuゴム巻径仕上.str下記述 = "", "NULL", "'" & Replace(mstuゴム巻径仕上.str下記述, "'", "''") & "'")
            'ゴム下巻径
            strDEA = strDEA & ", ゴム下巻径_仕上げ使用 = " & mstuゴム下巻径仕上.bln使用
            ' The ゴム下巻径 finish group has the same twelve columns as ゴム巻径, read from mstuゴム下巻径仕上.
            strDEA = strDEA & ", ゴム下巻径_記号数 = " & mstuゴム下巻径仕上.byt記号数
            strDEA = strDEA & ", ゴム下巻径_表記 = " & mstuゴム下巻径仕上.byt表記
            strDEA = strDEA & ", ゴム下巻径_粗さ = " & mstuゴム下巻径仕上.sng粗さ
            strDEA = strDEA & ", ゴム下巻径_筋目方向 = " & mstuゴム下巻径仕上.byt筋目方向
            strDEA = strDEA & ", ゴム下巻径_削り代出力 = " & mstuゴム下巻径仕上.bln削り代出力
            strDEA = strDEA & ", ゴム下巻径_上パラメータ = " & mstuゴム下巻径仕上.byt上パラメータ
            strDEA = strDEA & ", ゴム下巻径_上数値 = " & mstuゴム下巻径仕上.sng上数値
            strDEA = strDEA & ", ゴム下巻径_上記述 = " & IIf(mstuゴム下巻径仕上.str上記述 = "", "NULL", "'" & Replace(mstuゴム下巻径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", ゴム下巻径_下パラメータ = " & mstuゴム下巻径仕上.byt下パラメータ
            strDEA = strDEA & ", ゴム下巻径_下数値 = " & mstuゴム下巻径仕上.sng下数値
            strDEA = strDEA & ", ゴム下巻径_下記述 = " & IIf(mstuゴム下巻径仕上.str下記述 = "", "NULL", "'" & Replace(mstuゴム下巻径仕上.str下記述, "'", "''") & "'")
            '外径
            strDEA = strDEA & ", 外径_仕上げ使用 = " & mstu外径仕上.bln使用
            ' The 外径 and 内径 finish groups follow, in the same column order.
            strDEA = strDEA & ", 外径_記号数 = " & mstu外径仕上.byt記号数
            strDEA = strDEA & ", 外径_表記 = " & mstu外径仕上.byt表記
            strDEA = strDEA & ", 外径_粗さ = " & mstu外径仕上.sng粗さ
            strDEA = strDEA & ", 外径_筋目方向 = " & mstu外径仕上.byt筋目方向
            strDEA = strDEA & ", 外径_削り代出力 = " & mstu外径仕上.bln削り代出力
            strDEA = strDEA & ", 外径_上パラメータ = " & mstu外径仕上.byt上パラメータ
            strDEA = strDEA & ", 外径_上数値 = " & mstu外径仕上.sng上数値
            strDEA = strDEA & ", 外径_上記述 = " & IIf(mstu外径仕上.str上記述 = "", "NULL", "'" & Replace(mstu外径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 外径_下パラメータ = " & mstu外径仕上.byt下パラメータ
            strDEA = strDEA & ", 外径_下数値 = " & mstu外径仕上.sng下数値
            strDEA = strDEA & ", 外径_下記述 = " & IIf(mstu外径仕上.str下記述 = "", "NULL", "'" & Replace(mstu外径仕上.str下記述, "'", "''") & "'")
            '内径
            strDEA = strDEA & ", 内径_仕上げ使用 = " & mstu内径仕上.bln使用
            strDEA = strDEA & ", 内径_記号数 = " & mstu内径仕上.byt記号数
            strDEA = strDEA & ", 内径_表記 = " & mstu内径仕上.byt表記
            strDEA = strDEA & ", 内径_粗さ = " & mstu内径仕上.sng粗さ
            strDEA = strDEA & ", 内径_筋目方向 = " & mstu内径仕上.byt筋目方向
            strDEA = strDEA & ", 内径_削り代出力 = " & mstu内径仕上.bln削り代出力
            strDEA = strDEA & ", 内径_上パラメータ = " & mstu内径仕上.byt上パラメータ
            strDEA = strDEA & ", 内径_上数値 = " & mstu内径仕上.sng上数値
            strDEA = strDEA & ", 内径_上記述 = " & IIf(mstu内径仕上.str上記述 = "", "NULL", "'" & Replace(mstu内径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 内径_下パラメータ = " & mstu内径仕上.byt下パラメータ
            strDEA = strDEA & ", 内径_下数値 = " & mstu内径仕上.sng下数値
            strDEA = strDEA & ", 内径_下記述 = " & IIf(mstu内径仕上.str下記述 = "", "NULL", "'" & Replace(mstu内径仕上.str下記述, "'", "''") & "'")
            '左開先径
            strDEA = strDEA & ", 左開先径_仕上げ使用 = " & mstu左開先径仕上.bln使用
            ' The first-stage 開先径 finish groups are for left and right. The second-stage groups
            ' and the side faces go in the next statement.
            strDEA = strDEA & ", 左開先径_記号数 = " & mstu左開先径仕上.byt記号数
            strDEA = strDEA & ", 左開先径_表記 = " & mstu左開先径仕上.byt表記
            strDEA = strDEA & ", 左開先径_粗さ = " & mstu左開先径仕上.sng粗さ
            strDEA = strDEA & ", 左開先径_筋目方向 = " & mstu左開先径仕上.byt筋目方向
            strDEA = strDEA & ", 左開先径_削り代出力 = " & mstu左開先径仕上.bln削り代出力
            strDEA = strDEA & ", 左開先径_上パラメータ = " & mstu左開先径仕上.byt上パラメータ
            strDEA = strDEA & ", 左開先径_上数値 = " & mstu左開先径仕上.sng上数値
            strDEA = strDEA & ", 左開先径_上記述 = " & IIf(mstu左開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu左開先径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 左開先径_下パラメータ = " & mstu左開先径仕上.byt下パラメータ
            strDEA = strDEA & ", 左開先径_下数値 = " & mstu左開先径仕上.sng下数値
            strDEA = strDEA & ", 左開先径_下記述 = " & IIf(mstu左開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu左開先径仕上.str下記述, "'", "''") & "'")
            '右開先径
            strDEA = strDEA & ", 右開先径_仕上げ使用 = " & mstu右開先径仕上.bln使用
            strDEA = strDEA & ", 右開先径_記号数 = " & mstu右開先径仕上.byt記号数
            strDEA = strDEA & ", 右開先径_表記 = " & mstu右開先径仕上.byt表記
            strDEA = strDEA & ", 右開先径_粗さ = " & mstu右開先径仕上.sng粗さ
            strDEA = strDEA & ", 右開先径_筋目方向 = " & mstu右開先径仕上.byt筋目方向
            strDEA = strDEA & ", 右開先径_削り代出力 = " & mstu右開先径仕上.bln削り代出力
            strDEA = strDEA & ", 右開先径_上パラメータ = " & mstu右開先径仕上.byt上パラメータ
            strDEA = strDEA & ", 右開先径_上数値 = " & mstu右開先径仕上.sng上数値
            strDEA = strDEA & ", 右開先径_上記述 = " & IIf(mstu右開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu右開先径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 右開先径_下パラメータ = " & mstu右開先径仕上.byt下パラメータ
            strDEA = strDEA & ", 右開先径_下数値 = " & mstu右開先径仕上.sng下数値
            strDEA = strDEA & ", 右開先径_下記述 = " & IIf(mstu右開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu右開先径仕上.str下記述, "'", "''") & "'")

            ' This is the same key as the previous TM_ロール寸法 statement, so both statements update
            ' the same row(s) with disjoint columns.
            strDEA = strDEA & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            cmdCommand = New OleDb.OleDbCommand(strDEA, Connection)
            ' This is the fourth of the five commands.
            cmdCommand.ExecuteNonQuery()

            'SQL文の設定
            strDEA = "UPDATE [TM_ロール寸法] SET "
            '左二段目開先径
            strDEA = strDEA & "左二開先径_仕上げ使用 = " & mstu左二開先径仕上.bln使用
            ' This last statement finishes the finish groups with the second-stage 開先径 and the two
            ' side faces. It then stores the drawing-style settings for dimensions, leaders,
            ' chamfer dimensions and finish marks in the same row.
            strDEA = strDEA & ", 左二開先径_記号数 = " & mstu左二開先径仕上.byt記号数
            strDEA = strDEA & ", 左二開先径_表記 = " & mstu左二開先径仕上.byt表記
            strDEA = strDEA & ", 左二開先径_粗さ = " & mstu左二開先径仕上.sng粗さ
            strDEA = strDEA & ", 左二開先径_筋目方向 = " & mstu左二開先径仕上.byt筋目方向
            strDEA = strDEA & ", 左二開先径_削り代出力 = " & mstu左二開先径仕上.bln削り代出力
            strDEA = strDEA & ", 左二開先径_上パラメータ = " & mstu左二開先径仕上.byt上パラメータ
            strDEA = strDEA & ", 左二開先径_上数値 = " & mstu左二開先径仕上.sng上数値
            strDEA = strDEA & ", 左二開先径_上記述 = " & IIf(mstu左二開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu左二開先径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 左二開先径_下パラメータ = " & mstu左二開先径仕上.byt下パラメータ
            strDEA = strDEA & ", 左二開先径_下数値 = " & mstu左二開先径仕上.sng下数値
            strDEA = strDEA & ", 左二開先径_下記述 = " & IIf(mstu左二開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu左二開先径仕上.str下記述, "'", "''") & "'")
            '右二段目開先径
            strDEA = strDEA & ", 右二開先径_仕上げ使用 = " & mstu右二開先径仕上.bln使用
            strDEA = strDEA & ", 右二開先径_記号数 = " & mstu右二開先径仕上.byt記号数
            strDEA = strDEA & ", 右二開先径_表記 = " & mstu右二開先径仕上.byt表記
            strDEA = strDEA & ", 右二開先径_粗さ = " & mstu右二開先径仕上.sng粗さ
            strDEA = strDEA & ", 右二開先径_筋目方向 = " & mstu右二開先径仕上.byt筋目方向
            strDEA = strDEA & ", 右二開先径_削り代出力 = " & mstu右二開先径仕上.bln削り代出力
            strDEA = strDEA & ", 右二開先径_上パラメータ = " & mstu右二開先径仕上.byt上パラメータ
            strDEA = strDEA & ", 右二開先径_上数値 = " & mstu右二開先径仕上.sng上数値
            strDEA = strDEA & ", 右二開先径_上記述 = " & IIf(mstu右二開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu右二開先径仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 右二開先径_下パラメータ = " & mstu右二開先径仕上.byt下パラメータ
            strDEA = strDEA & ", 右二開先径_下数値 = " & mstu右二開先径仕上.sng下数値
            strDEA = strDEA & ", 右二開先径_下記述 = " & IIf(mstu右二開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu右二開先径仕上.str下記述, "'", "''") & "'")
            '左側面
            strDEA = strDEA & ", 左側面_仕上げ使用 = " & mstu左側面仕上.bln使用
            ' The 左側面 and 右側面 groups use the same twelve-column finish layout.
            strDEA = strDEA & ", 左側面_記号数 = " & mstu左側面仕上.byt記号数
            strDEA = strDEA & ", 左側面_表記 = " & mstu左側面仕上.byt表記
            strDEA = strDEA & ", 左側面_粗さ = " & mstu左側面仕上.sng粗さ
            strDEA = strDEA & ", 左側面_筋目方向 = " & mstu左側面仕上.byt筋目方向
            strDEA = strDEA & ", 左側面_削り代出力 = " & mstu左側面仕上.bln削り代出力
            strDEA = strDEA & ", 左側面_上パラメータ = " & mstu左側面仕上.byt上パラメータ
            strDEA = strDEA & ", 左側面_上数値 = " & mstu左側面仕上.sng上数値
            strDEA = strDEA & ", 左側面_上記述 = " & IIf(mstu左側面仕上.str上記述 = "", "NULL", "'" & Replace(mstu左側面仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 左側面_下パラメータ = " & mstu左側面仕上.byt下パラメータ
            strDEA = strDEA & ", 左側面_下数値 = " & mstu左側面仕上.sng下数値
            strDEA = strDEA & ", 左側面_下記述 = " & IIf(mstu左側面仕上.str下記述 = "", "NULL", "'" & Replace(mstu左側面仕上.str下記述, "'", "''") & "'")
            '右側面
            strDEA = strDEA & ", 右側面_仕上げ使用 = " & mstu右側面仕上.bln使用
            strDEA = strDEA & ", 右側面_記号数 = " & mstu右側面仕上.byt記号数
            strDEA = strDEA & ", 右側面_表記 = " & mstu右側面仕上.byt表記
            strDEA = strDEA & ", 右側面_粗さ = " & mstu右側面仕上.sng粗さ
            strDEA = strDEA & ", 右側面_筋目方向 = " & mstu右側面仕上.byt筋目方向
            strDEA = strDEA & ", 右側面_削り代出力 = " & mstu右側面仕上.bln削り代出力
            strDEA = strDEA & ", 右側面_上パラメータ = " & mstu右側面仕上.byt上パラメータ
            strDEA = strDEA & ", 右側面_上数値 = " & mstu右側面仕上.sng上数値
            strDEA = strDEA & ", 右側面_上記述 = " & IIf(mstu右側面仕上.str上記述 = "", "NULL", "'" & Replace(mstu右側面仕上.str上記述, "'", "''") & "'")
            strDEA = strDEA & ", 右側面_下パラメータ = " & mstu右側面仕上.byt下パラメータ
            strDEA = strDEA & ", 右側面_下数値 = " & mstu右側面仕上.sng下数値
            strDEA = strDEA & ", 右側面_下記述 = " & IIf(mstu右側面仕上.str下記述 = "", "NULL", "'" & Replace(mstu右側面仕上.str下記述, "'", "''") & "'")

            '寸法線移動分_20050125_S
            strDEA = strDEA & ", 寸法_文字サイズ = " & mstu寸法.sng文字サイズ
            ' The dimension style in mstu寸法 is saved per figure in TM_ロール寸法, so each roll keeps
            ' its own text, arrow and extension-line sizes.
            strDEA = strDEA & ", 寸法_文字サイズ尺度 = " & mstu寸法.sng文字サイズ尺度
            strDEA = strDEA & ", 寸法_文字オフセット = " & mstu寸法.sng文字オフセット
            strDEA = strDEA & ", 寸法_矢印種類 = " & mstu寸法.byt矢印種類
            strDEA = strDEA & ", 寸法_矢印サイズ = " & mstu寸法.sng矢印サイズ
            strDEA = strDEA & ", 寸法_寸法線延長長さ = " & mstu寸法.sng寸法線延長長さ
            strDEA = strDEA & ", 寸法_起点オフセット = " & mstu寸法.sng起点オフセット
            strDEA = strDEA & ", 寸法_延長線長さ = " & mstu寸法.sng延長線長さ

            '2005/5/11 寸法線移動分TM_寸法に引出線情報を追加 start
            strDEA = strDEA & ", 引出線_文字サイズ = " & mstu引出線.sng文字サイズ
            ' The leader style in mstu引出線 and the chamfer-dimension style in mstu面取り寸法 share the
            ' same kind of size and arrow fields. Only the leader style has 文字サイズ尺度.
            strDEA = strDEA & ", 引出線_文字サイズ尺度 = " & mstu引出線.sng文字サイズ尺度
            strDEA = strDEA & ", 引出線_文字オフセット = " & mstu引出線.sng文字オフセット
            strDEA = strDEA & ", 引出線_矢印種類 = " & mstu引出線.byt矢印種類
            strDEA = strDEA & ", 引出線_矢印サイズ = " & mstu引出線.sng矢印サイズ
            strDEA = strDEA & ", 面取り寸法_文字サイズ = " & mstu面取り寸法.sng文字サイズ
            strDEA = strDEA & ", 面取り寸法_文字オフセット = " & mstu面取り寸法.sng文字オフセット
            strDEA = strDEA & ", 面取り寸法_矢印種類 = " & mstu面取り寸法.byt矢印種類
            strDEA = strDEA & ", 面取り寸法_矢印サイズ = " & mstu面取り寸法.sng矢印サイズ
            '2005/5/11 寸法線移動分TM_寸法に引出線情報を追加 end

            '2005/5/24 寸法線移動分変数に入ってないのでDB登録処理追加
            strDEA = strDEA & ", 仕上_文字サイズ = " & mstu仕上記号.sng文字サイズ
            ' mstu仕上記号 supplies the text size, text offset and symbol size used for finish marks.
            strDEA = strDEA & ", 仕上_文字オフセット = " & mstu仕上記号.sng文字オフセット
            strDEA = strDEA & ", 仕上_記号サイズ = " & mstu仕上記号.sng記号サイズ

            ' This is the same key as every other statement.
            strDEA = strDEA & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            cmdCommand = New OleDb.OleDbCommand(strDEA, Connection)
            ' This is the fifth and last command; after it, all columns for this figure have been
            ' written.
            cmdCommand.ExecuteNonQuery()

            ' The connection is closed only after all five statements succeed.
            Connection.Close()

        Catch ex As Exception
            ' An exception from Open or from any of the five commands ends up here. The message is
            ' shown with a Critical icon and the reply is stored in Result. End then stops the
            ' whole application at once, so the caller never resumes after a failed save, and
            ' statements that ran before the failure stay applied.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

#End Region

End Class
