' Writes the dimension, finish-symbol and drawing-style settings held in the form's mstu… members
' back into one row of the TM_ロール寸法 table, the row whose 図形番号 equals gstu選択データ.lng図形番号. データ書込
' opens the shared Connection, then builds and runs four UPDATE statements in a fixed order: the
' plain and length dimensions, the left and right groove (開先) dimensions, the finish symbols, and
' the text, arrow and symbol sizes. Each statement is assembled by string concatenation: text
' members are quoted or sent as NULL, and every other member is spliced in as its string form. The
' connection is closed in the Finally block once all four statements have run or one of them has
' thrown.
Partial Public Class frmロール寸法
    Inherits System.Windows.Forms.Form

#Region "更新処理"
    '''--------------------------------------------------------------------------------
    '''　機能     :作図マスターデータベースを更新
    '''--------------------------------------------------------------------------------
    Private Sub データ書込()

        ' Holds the command for whichever of the four UPDATE statements is current. A fresh
        ' OleDbCommand bound to Connection is assigned before each ExecuteNonQuery, so only the
        ' connection carries over from one statement to the next.
        Dim myCmd As OleDb.OleDbCommand
        Dim myDataset As New DataSet
        Dim myAdapter As New System.Data.OleDb.OleDbDataAdapter
        ' Rebuilt from scratch for each of the four statements. It is reset to "UPDATE [TM_ロール寸法]
        ' SET ", the first column of the section is appended without a comma, each later one is
        ' appended with a leading ", ", and the WHERE clause closes it, so a column added at the
        ' start of a section must take over the comma-less form. Text members all follow one rule:
        ' an empty string becomes the bare keyword NULL; otherwise single quotes are doubled and
        ' the value is wrapped in quotes, so O'Ring is written as 'O''Ring'. Because VB compares
        ' Nothing as equal to "", a member left as Nothing is also written as NULL.
        Dim strSQL As String

        ' Opened before the Try, so an exception from Open itself skips the Finally and Close is
        ' not reached from here; once Open succeeds, Close is always reached. OleDbConnection.Open
        ' throws InvalidOperationException when the connection is already open, so Connection must
        ' be closed when データ書込 is called.
        Connection.Open()
        ' Nothing is caught here, so an exception from building or running any statement reaches
        ' the caller after the Finally block has closed the connection.
        Try

        '寸法    
        strSQL = "UPDATE [TM_ロール寸法] SET "

        'ゴム巻径寸法_前文字
        strSQL = strSQL & "ゴム巻径寸法_前文字 = " & IIf(mstuゴム巻径寸法.str前文字 = "", "NULL", "'" & Replace(mstuゴム巻径寸法.str前文字, "'", "''") & "'")

        'ゴム巻径寸法_中文字
        strSQL = strSQL & ", ゴム巻径寸法_中文字 = " & IIf(mstuゴム巻径寸法.str中文字 = "", "NULL", "'" & Replace(mstuゴム巻径寸法.str中文字, "'", "''") & "'")

        'ゴム巻径寸法_後文字
        strSQL = strSQL & ", ゴム巻径寸法_後文字 = " & IIf(mstuゴム巻径寸法.str後文字 = "", "NULL", "'" & Replace(mstuゴム巻径寸法.str後文字, "'", "''") & "'")

        'ゴム巻径寸法_公差入力
        strSQL = strSQL & ", ゴム巻径寸法_公差入力 = " & mstuゴム巻径寸法.bln公差入力

        'ゴム巻径寸法_規格_頭
        strSQL = strSQL & ", ゴム巻径寸法_規格_頭 = " & mstuゴム巻径寸法.byt規格_頭

        'ゴム巻径寸法_規格_数値
        strSQL = strSQL & ", ゴム巻径寸法_規格_数値 = " & mstuゴム巻径寸法.byt規格_数値

        'ゴム巻径寸法_公差
        strSQL = strSQL & ", ゴム巻径寸法_公差 = " & mstuゴム巻径寸法.byt公差

        'ゴム巻径寸法_上数値
        strSQL = strSQL & ", ゴム巻径寸法_上数値 = " & mstuゴム巻径寸法.sng上数値

        'ゴム巻径寸法_下数値
        strSQL = strSQL & ", ゴム巻径寸法_下数値 = " & mstuゴム巻径寸法.sng下数値


        'ゴム下巻径寸法_前文字
        strSQL = strSQL & ", ゴム下巻径寸法_前文字 = " & IIf(mstuゴム下巻径寸法.str前文字 = "", "NULL", "'" & Replace(mstuゴム下巻径寸法.str前文字, "'", "''") & "'")

        'ゴム下巻径寸法_中文字
        strSQL = strSQL & ", ゴム下巻径寸法_中文字 = " & IIf(mstuゴム下巻径寸法.str中文字 = "", "NULL", "'" & Replace(mstuゴム下巻径寸法.str中文字, "'", "''") & "'")

        'ゴム下巻径寸法_後文字
        strSQL = strSQL & ", ゴム下巻径寸法_後文字 = " & IIf(mstuゴム下巻径寸法.str後文字 = "", "NULL", "'" & Replace(mstuゴム下巻径寸法.str後文字, "'", "''") & "'")

        'ゴム下巻径寸法_公差入力
        strSQL = strSQL & ", ゴム下巻径寸法_公差入力 = " & mstuゴム下巻径寸法.bln公差入力

        'ゴム下巻径寸法_規格_頭
        strSQL = strSQL & ", ゴム下巻径寸法_規格_頭 = " & mstuゴム下巻径寸法.byt規格_頭

        'ゴム下巻径寸法_規格_数値
        strSQL = strSQL & ", ゴム下巻径寸法_規格_数値 = " & mstuゴム下巻径寸法.byt規格_数値

        'ゴム下巻径寸法_公差
        strSQL = strSQL & ", ゴム下巻径寸法_公差 = " & mstuゴム下巻径寸法.byt公差

        'ゴム下巻径寸法_上数値
        strSQL = strSQL & ", ゴム下巻径寸法_上数値 = " & mstuゴム下巻径寸法.sng上数値

        'ゴム下巻径寸法_下数値
        strSQL = strSQL & ", ゴム下巻径寸法_下数値 = " & mstuゴム下巻径寸法.sng下数値


        'ゴム巻長さ寸法_前文字
        strSQL = strSQL & ", ゴム巻長さ寸法_前文字 = " & IIf(mstuゴム巻長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstuゴム巻長さ寸法.str前文字, "'", "''") & "'")

        'ゴム巻長さ寸法_中文字
        strSQL = strSQL & ", ゴム巻長さ寸法_中文字 = " & IIf(mstuゴム巻長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstuゴム巻長さ寸法.str中文字, "'", "''") & "'")

        'ゴム巻長さ寸法_後文字
        strSQL = strSQL & ", ゴム巻長さ寸法_後文字 = " & IIf(mstuゴム巻長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstuゴム巻長さ寸法.str後文字, "'", "''") & "'")

        'ゴム巻長さ寸法_公差
        strSQL = strSQL & ", ゴム巻長さ寸法_公差 = " & mstuゴム巻長さ寸法.byt公差

        'ゴム巻長さ寸法_上数値
        strSQL = strSQL & ", ゴム巻長さ寸法_上数値 = " & mstuゴム巻長さ寸法.sng上数値

        'ゴム巻長さ寸法_下数値
        strSQL = strSQL & ", ゴム巻長さ寸法_下数値 = " & mstuゴム巻長さ寸法.sng下数値


        '外径寸法
        '外径寸法_前文字
        strSQL = strSQL & ", 外径寸法_前文字 = " & IIf(mstu外径寸法.str前文字 = "", "NULL", "'" & Replace(mstu外径寸法.str前文字, "'", "''") & "'")

        '外径寸法_中文字
        strSQL = strSQL & ", 外径寸法_中文字 = " & IIf(mstu外径寸法.str中文字 = "", "NULL", "'" & Replace(mstu外径寸法.str中文字, "'", "''") & "'")

        '外径寸法_後文字
        strSQL = strSQL & ", 外径寸法_後文字 = " & IIf(mstu外径寸法.str後文字 = "", "NULL", "'" & Replace(mstu外径寸法.str後文字, "'", "''") & "'")

        '外径寸法_公差入力
        strSQL = strSQL & ", 外径寸法_公差入力 = " & mstu外径寸法.bln公差入力

        '外径寸法_規格_頭
        strSQL = strSQL & ", 外径寸法_規格_頭 = " & mstu外径寸法.byt規格_頭

        '外径寸法_規格_数値
        strSQL = strSQL & ", 外径寸法_規格_数値 = " & mstu外径寸法.byt規格_数値

        '外径寸法_公差
        strSQL = strSQL & ", 外径寸法_公差 = " & mstu外径寸法.byt公差

        '外径寸法_上数値
        strSQL = strSQL & ", 外径寸法_上数値 = " & mstu外径寸法.sng上数値

        '外径寸法_下数値
        strSQL = strSQL & ", 外径寸法_下数値 = " & mstu外径寸法.sng下数値


        '内径寸法
        '内径寸法_前文字
        strSQL = strSQL & ", 内径寸法_前文字 = " & IIf(mstu内径寸法.str前文字 = "", "NULL", "'" & Replace(mstu内径寸法.str前文字, "'", "''") & "'")

        '内径寸法_中文字
        strSQL = strSQL & ", 内径寸法_中文字 = " & IIf(mstu内径寸法.str中文字 = "", "NULL", "'" & Replace(mstu内径寸法.str中文字, "'", "''") & "'")

        '内径寸法_後文字
        strSQL = strSQL & ", 内径寸法_後文字 = " & IIf(mstu内径寸法.str後文字 = "", "NULL", "'" & Replace(mstu内径寸法.str後文字, "'", "''") & "'")

        '内径寸法_公差入力
        strSQL = strSQL & ", 内径寸法_公差入力 = " & mstu内径寸法.bln公差入力

        '内径寸法_規格_頭
        strSQL = strSQL & ", 内径寸法_規格_頭 = " & mstu内径寸法.byt規格_頭

        '内径寸法_規格_数値
        strSQL = strSQL & ", 内径寸法_規格_数値 = " & mstu内径寸法.byt規格_数値

        '内径寸法_公差
        strSQL = strSQL & ", 内径寸法_公差 = " & mstu内径寸法.byt公差

        '内径寸法_上数値
        strSQL = strSQL & ", 内径寸法_上数値 = " & mstu内径寸法.sng上数値

        '内径寸法_下数値
        strSQL = strSQL & ", 内径寸法_下数値 = " & mstu内径寸法.sng下数値


        '長さ寸法
        '長さ寸法_前文字
        strSQL = strSQL & ", 長さ寸法_前文字 = " & IIf(mstu長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu長さ寸法.str前文字, "'", "''") & "'")

        '長さ寸法_中文字
        strSQL = strSQL & ", 長さ寸法_中文字 = " & IIf(mstu長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu長さ寸法.str中文字, "'", "''") & "'")

        '長さ寸法_後文字
        strSQL = strSQL & ", 長さ寸法_後文字 = " & IIf(mstu長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu長さ寸法.str後文字, "'", "''") & "'")

        '長さ寸法_公差
        strSQL = strSQL & ", 長さ寸法_公差 = " & mstu長さ寸法.byt公差

        '長さ寸法_上数値
        strSQL = strSQL & ", 長さ寸法_上数値 = " & mstu長さ寸法.sng上数値

        '長さ寸法_下数値
        strSQL = strSQL & ", 長さ寸法_下数値 = " & mstu長さ寸法.sng下数値

        '終了
        strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

        ' Runs the first statement, covering the prefix, middle and suffix text, the
        ' tolerance-input flag, the standard head and number, the tolerance, and the upper and
        ' lower values for ゴム巻径, ゴム下巻径, 外径 and 内径. ゴム巻長さ and 長さ get the same set minus the
        ' tolerance-input flag and the standard head and number. A Boolean member lands in the
        ' text as the word True or False, and numeric members as their string form; for a 図形番号 of
        ' 1203, the statement ends " WHERE 図形番号 = 1203;".
        myCmd = New OleDb.OleDbCommand(strSQL, Connection)
        ' The affected-row count returned by ExecuteNonQuery is discarded, so a 図形番号 with no
        ' matching row updates nothing and raises no error. The four statements are not wrapped in
        ' a transaction, so if a later one throws, the changes made here have already been
        ' applied.
        myCmd.ExecuteNonQuery()

        '寸法(開先径)    
        strSQL = "UPDATE [TM_ロール寸法] SET "

        '左開先径寸法
        '左開先径寸法_前文字
        strSQL = strSQL & "左開先径寸法_前文字 = " & IIf(mstu左開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu左開先径寸法.str前文字, "'", "''") & "'")

        '左開先径寸法_中文字
        strSQL = strSQL & ", 左開先径寸法_中文字 = " & IIf(mstu左開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu左開先径寸法.str中文字, "'", "''") & "'")

        '左開先径寸法_後文字
        strSQL = strSQL & ", 左開先径寸法_後文字 = " & IIf(mstu左開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu左開先径寸法.str後文字, "'", "''") & "'")

        '左開先径寸法_公差入力
        strSQL = strSQL & ", 左開先径寸法_公差入力 = " & mstu左開先径寸法.bln公差入力

        '左開先径寸法_規格_頭
        strSQL = strSQL & ", 左開先径寸法_規格_頭 = " & mstu左開先径寸法.byt規格_頭

        '左開先径寸法_規格_数値
        strSQL = strSQL & ", 左開先径寸法_規格_数値 = " & mstu左開先径寸法.byt規格_数値

        '左開先径寸法_公差
        strSQL = strSQL & ", 左開先径寸法_公差 = " & mstu左開先径寸法.byt公差

        '左開先径寸法_上数値
        strSQL = strSQL & ", 左開先径寸法_上数値 = " & mstu左開先径寸法.sng上数値

        '左開先径寸法_下数値
        strSQL = strSQL & ", 左開先径寸法_下数値 = " & mstu左開先径寸法.sng下数値


        '左開先長さ寸法
        '左開先長さ寸法_前文字
        strSQL = strSQL & ", 左開先長さ寸法_前文字 = " & IIf(mstu左開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu左開先長さ寸法.str前文字, "'", "''") & "'")

        '左開先長さ寸法_中文字
        strSQL = strSQL & ", 左開先長さ寸法_中文字 = " & IIf(mstu左開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu左開先長さ寸法.str中文字, "'", "''") & "'")

        '左開先長さ寸法_後文字
        strSQL = strSQL & ", 左開先長さ寸法_後文字 = " & IIf(mstu左開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu左開先長さ寸法.str後文字, "'", "''") & "'")

        '左開先長さ寸法_公差
        strSQL = strSQL & ", 左開先長さ寸法_公差 = " & mstu左開先長さ寸法.byt公差

        '左開先長さ寸法_上数値
        strSQL = strSQL & ", 左開先長さ寸法_上数値 = " & mstu左開先長さ寸法.sng上数値

        '左開先長さ寸法_下数値
        strSQL = strSQL & ", 左開先長さ寸法_下数値 = " & mstu左開先長さ寸法.sng下数値


        '左二開先径寸法
        '左二開先径寸法_前文字
        strSQL = strSQL & ", 左二開先径寸法_前文字 = " & IIf(mstu左二段目開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu左二段目開先径寸法.str前文字, "'", "''") & "'")

        '左二開先径寸法_中文字
        strSQL = strSQL & ", 左二開先径寸法_中文字 = " & IIf(mstu左二段目開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu左二段目開先径寸法.str中文字, "'", "''") & "'")

        '左二開先径寸法_後文字
        strSQL = strSQL & ", 左二開先径寸法_後文字 = " & IIf(mstu左二段目開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu左二段目開先径寸法.str後文字, "'", "''") & "'")

        '左二開先径寸法_公差入力
        strSQL = strSQL & ", 左二開先径寸法_公差入力 = " & mstu左二段目開先径寸法.bln公差入力

        '左二開先径寸法_規格_頭
        strSQL = strSQL & ", 左二開先径寸法_規格_頭 = " & mstu左二段目開先径寸法.byt規格_頭

        '左二開先径寸法_規格_数値
        strSQL = strSQL & ", 左二開先径寸法_規格_数値 = " & mstu左二段目開先径寸法.byt規格_数値

        '左二開先径寸法_公差
        strSQL = strSQL & ", 左二開先径寸法_公差 = " & mstu左二段目開先径寸法.byt公差

        '左二開先径寸法_上数値
        strSQL = strSQL & ", 左二開先径寸法_上数値 = " & mstu左二段目開先径寸法.sng上数値

        '左二開先径寸法_下数値
        strSQL = strSQL & ", 左二開先径寸法_下数値 = " & mstu左二段目開先径寸法.sng下数値


        '左二開先長さ寸法
        '左二開先長さ寸法_前文字
        strSQL = strSQL & ", 左二開先長さ寸法_前文字 = " & IIf(mstu左二段目開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu左二段目開先長さ寸法.str前文字, "'", "''") & "'")

        '左二開先長さ寸法_中文字
        strSQL = strSQL & ", 左二開先長さ寸法_中文字 = " & IIf(mstu左二段目開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu左二段目開先長さ寸法.str中文字, "'", "''") & "'")

        '左二開先長さ寸法_後文字
        strSQL = strSQL & ", 左二開先長さ寸法_後文字 = " & IIf(mstu左二段目開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu左二段目開先長さ寸法.str後文字, "'", "''") & "'")

        '左二開先長さ寸法_公差
        strSQL = strSQL & ", 左二開先長さ寸法_公差 = " & mstu左二段目開先長さ寸法.byt公差

        '左二開先長さ寸法_上数値
        strSQL = strSQL & ", 左二開先長さ寸法_上数値 = " & mstu左二段目開先長さ寸法.sng上数値

        '左二開先長さ寸法_下数値
        strSQL = strSQL & ", 左二開先長さ寸法_下数値 = " & mstu左二段目開先長さ寸法.sng下数値


        '右開先径寸法
        '右開先径寸法_前文字
        strSQL = strSQL & ", 右開先径寸法_前文字 = " & IIf(mstu右開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu右開先径寸法.str前文字, "'", "''") & "'")

        '右開先径寸法_中文字
        strSQL = strSQL & ", 右開先径寸法_中文字 = " & IIf(mstu右開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu右開先径寸法.str中文字, "'", "''") & "'")

        '右開先径寸法_後文字
        strSQL = strSQL & ", 右開先径寸法_後文字 = " & IIf(mstu右開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu右開先径寸法.str後文字, "'", "''") & "'")

        '右開先径寸法_公差入力
        strSQL = strSQL & ", 右開先径寸法_公差入力 = " & mstu右開先径寸法.bln公差入力

        '右開先径寸法_規格_頭
        strSQL = strSQL & ", 右開先径寸法_規格_頭 = " & mstu右開先径寸法.byt規格_頭

        '右開先径寸法_規格_数値
        strSQL = strSQL & ", 右開先径寸法_規格_数値 = " & mstu右開先径寸法.byt規格_数値

        '右開先径寸法_公差
        strSQL = strSQL & ", 右開先径寸法_公差 = " & mstu右開先径寸法.byt公差

        '右開先径寸法_上数値
        strSQL = strSQL & ", 右開先径寸法_上数値 = " & mstu右開先径寸法.sng上数値

        '右開先径寸法_下数値
        strSQL = strSQL & ", 右開先径寸法_下数値 = " & mstu右開先径寸法.sng下数値


        '右開先長さ寸法
        '右開先長さ寸法_前文字
        strSQL = strSQL & ", 右開先長さ寸法_前文字 = " & IIf(mstu右開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu右開先長さ寸法.str前文字, "'", "''") & "'")

        '右開先長さ寸法_中文字
        strSQL = strSQL & ", 右開先長さ寸法_中文字 = " & IIf(mstu右開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu右開先長さ寸法.str中文字, "'", "''") & "'")

        '右開先長さ寸法_後文字
        strSQL = strSQL & ", 右開先長さ寸法_後文字 = " & IIf(mstu右開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu右開先長さ寸法.str後文字, "'", "''") & "'")

        '右開先長さ寸法_公差
        strSQL = strSQL & ", 右開先長さ寸法_公差 = " & mstu右開先長さ寸法.byt公差

        '右開先長さ寸法_上数値
        strSQL = strSQL & ", 右開先長さ寸法_上数値 = " & mstu右開先長さ寸法.sng上数値

        '右開先長さ寸法_下数値
        strSQL = strSQL & ", 右開先長さ寸法_下数値 = " & mstu右開先長さ寸法.sng下数値


        '右二開先径寸法
        '右二開先径寸法_前文字
        strSQL = strSQL & ", 右二開先径寸法_前文字 = " & IIf(mstu右二段目開先径寸法.str前文字 = "", "NULL", "'" & Replace(mstu右二段目開先径寸法.str前文字, "'", "''") & "'")

        '右二開先径寸法_中文字
        strSQL = strSQL & ", 右二開先径寸法_中文字 = " & IIf(mstu右二段目開先径寸法.str中文字 = "", "NULL", "'" & Replace(mstu右二段目開先径寸法.str中文字, "'", "''") & "'")

        '右二開先径寸法_後文字
        strSQL = strSQL & ", 右二開先径寸法_後文字 = " & IIf(mstu右二段目開先径寸法.str後文字 = "", "NULL", "'" & Replace(mstu右二段目開先径寸法.str後文字, "'", "''") & "'")

        '右二開先径寸法_公差入力
        strSQL = strSQL & ", 右二開先径寸法_公差入力 = " & mstu右二段目開先径寸法.bln公差入力

        '右二開先径寸法_規格_頭
        strSQL = strSQL & ", 右二開先径寸法_規格_頭 = " & mstu右二段目開先径寸法.byt規格_頭

        '右二開先径寸法_規格_数値
        strSQL = strSQL & ", 右二開先径寸法_規格_数値 = " & mstu右二段目開先径寸法.byt規格_数値

        '右二開先径寸法_公差
        strSQL = strSQL & ", 右二開先径寸法_公差 = " & mstu右二段目開先径寸法.byt公差

        '右二開先径寸法_上数値
        strSQL = strSQL & ", 右二開先径寸法_上数値 = " & mstu右二段目開先径寸法.sng上数値

        '右二開先径寸法_下数値
        strSQL = strSQL & ", 右二開先径寸法_下数値 = " & mstu右二段目開先径寸法.sng下数値


        '右二開先長さ寸法
        '右二開先長さ寸法_前文字
        strSQL = strSQL & ", 右二開先長さ寸法_前文字 = " & IIf(mstu右二段目開先長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu右二段目開先長さ寸法.str前文字, "'", "''") & "'")

        '右二開先長さ寸法_中文字
        strSQL = strSQL & ", 右二開先長さ寸法_中文字 = " & IIf(mstu右二段目開先長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu右二段目開先長さ寸法.str中文字, "'", "''") & "'")

        '右二開先長さ寸法_後文字
        strSQL = strSQL & ", 右二開先長さ寸法_後文字 = " & IIf(mstu右二段目開先長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu右二段目開先長さ寸法.str後文字, "'", "''") & "'")

        '右二開先長さ寸法_公差
        strSQL = strSQL & ", 右二開先長さ寸法_公差 = " & mstu右二段目開先長さ寸法.byt公差

        '右二開先長さ寸法_上数値
        strSQL = strSQL & ", 右二開先長さ寸法_上数値 = " & mstu右二段目開先長さ寸法.sng上数値

        '右二開先長さ寸法_下数値
        strSQL = strSQL & ", 右二開先長さ寸法_下数値 = " & mstu右二段目開先長さ寸法.sng下数値

        '終了
        strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

        ' Runs the second statement, covering the groove dimensions on the left, left second step,
        ' right and right second step. Each is split into a diameter group of nine columns and a
        ' length group of six. The second-step columns are named 左二/右二, while their members are
        ' mstu左二段目…/mstu右二段目…, so renaming either side means keeping the pairing by hand. It
        ' targets the same row, by the same 図形番号, as the first statement.
        myCmd = New OleDb.OleDbCommand(strSQL, Connection)
        ' Executes on the same open Connection. If this throws, the first statement's update
        ' remains and the third and fourth statements never run.
        myCmd.ExecuteNonQuery()

        '仕上
        '仕上記号（ゴム巻径）
        strSQL = "UPDATE [TM_ロール寸法] SET "

        'ゴム巻径_仕上使用
        strSQL = strSQL & "ゴム巻径_仕上げ使用 = " & mstuゴム巻径仕上.bln使用

        'ゴム巻径_記号数
        strSQL = strSQL & ", ゴム巻径_記号数 = " & mstuゴム巻径仕上.byt記号数

        'ゴム巻径_表記
        strSQL = strSQL & ", ゴム巻径_表記 = " & mstuゴム巻径仕上.byt表記

        'ゴム巻径_粗さ
        strSQL = strSQL & ", ゴム巻径_粗さ = " & mstuゴム巻径仕上.sng粗さ

        'ゴム巻径_筋目方向
        strSQL = strSQL & ", ゴム巻径_筋目方向 = " & mstuゴム巻径仕上.byt筋目方向

        'ゴム巻径_削り代出力
        strSQL = strSQL & ", ゴム巻径_削り代出力 = " & mstuゴム巻径仕上.bln削り代出力

        'ゴム巻径_上パラメータ
        strSQL = strSQL & ", ゴム巻径_上パラメータ = " & mstuゴム巻径仕上.byt上パラメータ

        'ゴム巻径_上数値
        strSQL = strSQL & ", ゴム巻径_上数値 = " & mstuゴム巻径仕上.sng上数値

        'ゴム巻径_上記述
        strSQL = strSQL & ", ゴム巻径_上記述 = " & IIf(mstuゴム巻径仕上.str上記述 = "", "NULL", "'" & Replace(mstuゴム巻径仕上.str上記述, "'", "''") & "'")

        'ゴム巻径_下パラメータ
        strSQL = strSQL & ", ゴム巻径_下パラメータ = " & mstuゴム巻径仕上.byt下パラメータ

        'ゴム巻径_下数値
        strSQL = strSQL & ", ゴム巻径_下数値 = " & mstuゴム巻径仕上.sng下数値

        'ゴム巻径_下記述
        strSQL = strSQL & ", ゴム巻径_下記述 = " & IIf(mstuゴム巻径仕上.str下記述 = "", "NULL", "'" & Replace(mstuゴム巻径仕上.str下記述, "'", "''") & "'")


        '仕上記号（ゴム下巻径）
        'ゴム下巻径_仕上使用
        strSQL = strSQL & ", ゴム下巻径_仕上げ使用 = " & mstuゴム下巻径仕上.bln使用

        'ゴム下巻径_記号数
        strSQL = strSQL & ", ゴム下巻径_記号数 = " & mstuゴム下巻径仕上.byt記号数

        'ゴム下巻径_表記
        strSQL = strSQL & ", ゴム下巻径_表記 = " & mstuゴム下巻径仕上.byt表記

        'ゴム下巻径_粗さ
        strSQL = strSQL & ", ゴム下巻径_粗さ = " & mstuゴム下巻径仕上.sng粗さ

        'ゴム下巻径_筋目方向
        strSQL = strSQL & ", ゴム下巻径_筋目方向 = " & mstuゴム下巻径仕上.byt筋目方向

        'ゴム下巻径_削り代出力
        strSQL = strSQL & ", ゴム下巻径_削り代出力 = " & mstuゴム下巻径仕上.bln削り代出力

        'ゴム下巻径_上パラメータ
        strSQL = strSQL & ", ゴム下巻径_上パラメータ = " & mstuゴム下巻径仕上.byt上パラメータ

        'ゴム下巻径_上数値
        strSQL = strSQL & ", ゴム下巻径_上数値 = " & mstuゴム下巻径仕上.sng上数値

        'ゴム下巻径_上記述
        strSQL = strSQL & ", ゴム下巻径_上記述 = " & IIf(mstuゴム下巻径仕上.str上記述 = "", "NULL", "'" & Replace(mstuゴム下巻径仕上.str上記述, "'", "''") & "'")

        'ゴム下巻径_下パラメータ
        strSQL = strSQL & ", ゴム下巻径_下パラメータ = " & mstuゴム下巻径仕上.byt下パラメータ

        'ゴム下巻径_下数値
        strSQL = strSQL & ", ゴム下巻径_下数値 = " & mstuゴム下巻径仕上.sng下数値

        'ゴム下巻径_下記述
        strSQL = strSQL & ", ゴム下巻径_下記述 = " & IIf(mstuゴム下巻径仕上.str下記述 = "", "NULL", "'" & Replace(mstuゴム下巻径仕上.str下記述, "'", "''") & "'")


        '仕上記号（外径）
        '外径_仕上使用
        strSQL = strSQL & ", 外径_仕上げ使用 = " & mstu外径仕上.bln使用

        '外径_記号数
        strSQL = strSQL & ", 外径_記号数 = " & mstu外径仕上.byt記号数

        '外径_表記
        strSQL = strSQL & ", 外径_表記 = " & mstu外径仕上.byt表記

        '外径_粗さ
        strSQL = strSQL & ", 外径_粗さ = " & mstu外径仕上.sng粗さ

        '外径_筋目方向
        strSQL = strSQL & ", 外径_筋目方向 = " & mstu外径仕上.byt筋目方向

        '外径_削り代出力
        strSQL = strSQL & ", 外径_削り代出力 = " & mstu外径仕上.bln削り代出力

        '外径_上パラメータ
        strSQL = strSQL & ", 外径_上パラメータ = " & mstu外径仕上.byt上パラメータ

        '外径_上数値
        strSQL = strSQL & ", 外径_上数値 = " & mstu外径仕上.sng上数値

        '外径_上記述
        strSQL = strSQL & ", 外径_上記述 = " & IIf(mstu外径仕上.str上記述 = "", "NULL", "'" & Replace(mstu外径仕上.str上記述, "'", "''") & "'")

        '外径_下パラメータ
        strSQL = strSQL & ", 外径_下パラメータ = " & mstu外径仕上.byt下パラメータ

        '外径_下数値
        strSQL = strSQL & ", 外径_下数値 = " & mstu外径仕上.sng下数値

        '外径_下記述
        strSQL = strSQL & ", 外径_下記述 = " & IIf(mstu外径仕上.str下記述 = "", "NULL", "'" & Replace(mstu外径仕上.str下記述, "'", "''") & "'")


        '仕上記号（内径）
        '内径_仕上使用
        strSQL = strSQL & ", 内径_仕上げ使用 = " & mstu内径仕上.bln使用

        '内径_記号数
        strSQL = strSQL & ", 内径_記号数 = " & mstu内径仕上.byt記号数

        '内径_表記
        strSQL = strSQL & ", 内径_表記 = " & mstu内径仕上.byt表記

        '内径_粗さ
        strSQL = strSQL & ", 内径_粗さ = " & mstu内径仕上.sng粗さ

        '内径_筋目方向
        strSQL = strSQL & ", 内径_筋目方向 = " & mstu内径仕上.byt筋目方向

        '内径_削り代出力
        strSQL = strSQL & ", 内径_削り代出力 = " & mstu内径仕上.bln削り代出力

        '内径_上パラメータ
        strSQL = strSQL & ", 内径_上パラメータ = " & mstu内径仕上.byt上パラメータ

        '内径_上数値
        strSQL = strSQL & ", 内径_上数値 = " & mstu内径仕上.sng上数値

        '内径_上記述
        strSQL = strSQL & ", 内径_上記述 = " & IIf(mstu内径仕上.str上記述 = "", "NULL", "'" & Replace(mstu内径仕上.str上記述, "'", "''") & "'")

        '内径_下パラメータ
        strSQL = strSQL & ", 内径_下パラメータ = " & mstu内径仕上.byt下パラメータ

        '内径_下数値
        strSQL = strSQL & ", 内径_下数値 = " & mstu内径仕上.sng下数値

        '内径_下記述
        strSQL = strSQL & ", 内径_下記述 = " & IIf(mstu内径仕上.str下記述 = "", "NULL", "'" & Replace(mstu内径仕上.str下記述, "'", "''") & "'")


        '仕上記号（左開先径）
        '左開先径_仕上使用
        strSQL = strSQL & ", 左開先径_仕上げ使用 = " & mstu左開先径仕上.bln使用

        '左開先径_記号数
        strSQL = strSQL & ", 左開先径_記号数 = " & mstu左開先径仕上.byt記号数

        '左開先径_表記
        strSQL = strSQL & ", 左開先径_表記 = " & mstu左開先径仕上.byt表記

        '左開先径_粗さ
        strSQL = strSQL & ", 左開先径_粗さ = " & mstu左開先径仕上.sng粗さ

        '左開先径_筋目方向
        strSQL = strSQL & ", 左開先径_筋目方向 = " & mstu左開先径仕上.byt筋目方向

        '左開先径_削り代出力
        strSQL = strSQL & ", 左開先径_削り代出力 = " & mstu左開先径仕上.bln削り代出力

        '左開先径_上パラメータ
        strSQL = strSQL & ", 左開先径_上パラメータ = " & mstu左開先径仕上.byt上パラメータ

        '左開先径_上数値
        strSQL = strSQL & ", 左開先径_上数値 = " & mstu左開先径仕上.sng上数値

        '左開先径_上記述
        strSQL = strSQL & ", 左開先径_上記述 = " & IIf(mstu左開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu左開先径仕上.str上記述, "'", "''") & "'")

        '左開先径_下パラメータ
        strSQL = strSQL & ", 左開先径_下パラメータ = " & mstu左開先径仕上.byt下パラメータ

        '左開先径_下数値
        strSQL = strSQL & ", 左開先径_下数値 = " & mstu左開先径仕上.sng下数値

        '左開先径_下記述
        strSQL = strSQL & ", 左開先径_下記述 = " & IIf(mstu左開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu左開先径仕上.str下記述, "'", "''") & "'")


        '仕上記号（左二開先）
        '左二開先径_仕上使用
        strSQL = strSQL & ", 左二開先径_仕上げ使用 = " & mstu左二段目開先径仕上.bln使用

        '左二開先径_記号数
        strSQL = strSQL & ", 左二開先径_記号数 = " & mstu左二段目開先径仕上.byt記号数

        '左二開先径_表記
        strSQL = strSQL & ", 左二開先径_表記 = " & mstu左二段目開先径仕上.byt表記

        '左二開先径_粗さ
        strSQL = strSQL & ", 左二開先径_粗さ = " & mstu左二段目開先径仕上.sng粗さ

        '左二開先径_筋目方向
        strSQL = strSQL & ", 左二開先径_筋目方向 = " & mstu左二段目開先径仕上.byt筋目方向

        '左二開先径_削り代出力
        strSQL = strSQL & ", 左二開先径_削り代出力 = " & mstu左二段目開先径仕上.bln削り代出力

        '左二開先径_上パラメータ
        strSQL = strSQL & ", 左二開先径_上パラメータ = " & mstu左二段目開先径仕上.byt上パラメータ

        '左二開先径_上数値
        strSQL = strSQL & ", 左二開先径_上数値 = " & mstu左二段目開先径仕上.sng上数値

        '左二開先径_上記述
        strSQL = strSQL & ", 左二開先径_上記述 = " & IIf(mstu左二段目開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu左二段目開先径仕上.str上記述, "'", "''") & "'")

        '左二開先径_下パラメータ
        strSQL = strSQL & ", 左二開先径_下パラメータ = " & mstu左二段目開先径仕上.byt下パラメータ

        '左二開先径_下数値
        strSQL = strSQL & ", 左二開先径_下数値 = " & mstu左二段目開先径仕上.sng下数値

        '左二開先径_下記述
        strSQL = strSQL & ", 左二開先径_下記述 = " & IIf(mstu左二段目開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu左二段目開先径仕上.str下記述, "'", "''") & "'")


        '仕上記号（右開先径）
        '右開先径_仕上使用
        strSQL = strSQL & ", 右開先径_仕上げ使用 = " & mstu右開先径仕上.bln使用

        '右開先径_記号数
        strSQL = strSQL & ", 右開先径_記号数 = " & mstu右開先径仕上.byt記号数

        '右開先径_表記
        strSQL = strSQL & ", 右開先径_表記 = " & mstu右開先径仕上.byt表記

        '右開先径_粗さ
        strSQL = strSQL & ", 右開先径_粗さ = " & mstu右開先径仕上.sng粗さ

        '右開先径_筋目方向
        strSQL = strSQL & ", 右開先径_筋目方向 = " & mstu右開先径仕上.byt筋目方向

        '右開先径_削り代出力
        strSQL = strSQL & ", 右開先径_削り代出力 = " & mstu右開先径仕上.bln削り代出力

        '右開先径_上パラメータ
        strSQL = strSQL & ", 右開先径_上パラメータ = " & mstu右開先径仕上.byt上パラメータ

        '右開先径_上数値
        strSQL = strSQL & ", 右開先径_上数値 = " & mstu右開先径仕上.sng上数値

        '右開先径_上記述
        strSQL = strSQL & ", 右開先径_上記述 = " & IIf(mstu右開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu右開先径仕上.str上記述, "'", "''") & "'")

        '右開先径_下パラメータ
        strSQL = strSQL & ", 右開先径_下パラメータ = " & mstu右開先径仕上.byt下パラメータ

        '右開先径_下数値
        strSQL = strSQL & ", 右開先径_下数値 = " & mstu右開先径仕上.sng下数値

        '右開先径_下記述
        strSQL = strSQL & ", 右開先径_下記述 = " & IIf(mstu右開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu右開先径仕上.str下記述, "'", "''") & "'")


        '仕上記号（右二開先径）
        '右二開先径_仕上使用
        strSQL = strSQL & ", 右二開先径_仕上げ使用 = " & mstu右二段目開先径仕上.bln使用

        '右二開先径_記号数
        strSQL = strSQL & ", 右二開先径_記号数 = " & mstu右二段目開先径仕上.byt記号数

        '右二開先径_表記
        strSQL = strSQL & ", 右二開先径_表記 = " & mstu右二段目開先径仕上.byt表記

        '右二開先径_粗さ
        strSQL = strSQL & ", 右二開先径_粗さ = " & mstu右二段目開先径仕上.sng粗さ

        '右二開先径_筋目方向
        strSQL = strSQL & ", 右二開先径_筋目方向 = " & mstu右二段目開先径仕上.byt筋目方向

        '右二開先径_削り代出力
        strSQL = strSQL & ", 右二開先径_削り代出力 = " & mstu右二段目開先径仕上.bln削り代出力

        '右二開先径_上パラメータ
        strSQL = strSQL & ", 右二開先径_上パラメータ = " & mstu右二段目開先径仕上.byt上パラメータ

        '右二開先径_上数値
        strSQL = strSQL & ", 右二開先径_上数値 = " & mstu右二段目開先径仕上.sng上数値

        '右二開先径_上記述
        strSQL = strSQL & ", 右二開先径_上記述 = " & IIf(mstu右二段目開先径仕上.str上記述 = "", "NULL", "'" & Replace(mstu右二段目開先径仕上.str上記述, "'", "''") & "'")

        '右二開先径_下パラメータ
        strSQL = strSQL & ", 右二開先径_下パラメータ = " & mstu右二段目開先径仕上.byt下パラメータ

        '右二開先径_下数値
        strSQL = strSQL & ", 右二開先径_下数値 = " & mstu右二段目開先径仕上.sng下数値

        '右二開先径_下記述
        strSQL = strSQL & ", 右二開先径_下記述 = " & IIf(mstu右二段目開先径仕上.str下記述 = "", "NULL", "'" & Replace(mstu右二段目開先径仕上.str下記述, "'", "''") & "'")


        '終了
        strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

        ' Runs the third statement: twelve finish-symbol columns each for ゴム巻径, ゴム下巻径, 外径, 内径,
        ' 左開先径, 左二開先径, 右開先径 and 右二開先径, 96 in all. The use flag is written to a column spelled
        ' 仕上げ使用, while the member is bln使用. Only the upper and lower description (記述) columns
        ' follow the empty-to-NULL text rule; the flags, counts, notation, direction, parameters,
        ' roughness and values are appended directly, so a zero is stored as 0 rather than NULL.
        myCmd = New OleDb.OleDbCommand(strSQL, Connection)
        ' Failure here behaves like the earlier executes: the first two statements stay applied,
        ' and the style statement below does not run.
        myCmd.ExecuteNonQuery()


        'その他
        strSQL = "UPDATE [TM_ロール寸法] SET "
        '寸法文字サイズ
        strSQL = strSQL & "寸法_文字サイズ = " & mstu寸法.sng文字サイズ
        '寸法文字サイズ尺度
        strSQL = strSQL & ", 寸法_文字サイズ尺度 = " & mstu寸法.sng文字サイズ尺度
        '寸法文字オフセット
        strSQL = strSQL & ", 寸法_文字オフセット = " & mstu寸法.sng文字オフセット
        '寸法矢印種類
        strSQL = strSQL & ", 寸法_矢印種類 = " & mstu寸法.byt矢印種類
        '寸法矢印サイズ
        strSQL = strSQL & ", 寸法_矢印サイズ = " & mstu寸法.sng矢印サイズ

        '寸法寸法線延長長さ
        strSQL = strSQL & ", 寸法_寸法線延長長さ = " & mstu寸法.sng寸法線延長長さ
        '寸法起点オフセット
        strSQL = strSQL & ", 寸法_起点オフセット = " & mstu寸法.sng起点オフセット
        '寸法延長線長さ
        strSQL = strSQL & ", 寸法_延長線長さ = " & mstu寸法.sng延長線長さ

        '引出線文字サイズ
        strSQL = strSQL & ", 引出線_文字サイズ = " & mstu引出線.sng文字サイズ
        '引出線文字サイズ尺度
        strSQL = strSQL & ", 引出線_文字サイズ尺度 = " & mstu引出線.sng文字サイズ尺度
        '引出線文字オフセット
        strSQL = strSQL & ", 引出線_文字オフセット = " & mstu引出線.sng文字オフセット
        '引出線矢印種類
        strSQL = strSQL & ", 引出線_矢印種類 = " & mstu引出線.byt矢印種類
        '引出線矢印サイズ
        strSQL = strSQL & ", 引出線_矢印サイズ = " & mstu引出線.sng矢印サイズ

        '面取寸法文字サイズ
        strSQL = strSQL & ", 面取り寸法_文字サイズ = " & mstu面取り寸法.sng文字サイズ
        '面取寸法文字オフセット
        strSQL = strSQL & ", 面取り寸法_文字オフセット = " & mstu面取り寸法.sng文字オフセット
        '面取寸法矢印種類
        strSQL = strSQL & ", 面取り寸法_矢印種類 = " & mstu面取り寸法.byt矢印種類
        '面取寸法矢印サイズ
        strSQL = strSQL & ", 面取り寸法_矢印サイズ = " & mstu面取り寸法.sng矢印サイズ

        '仕上文字サイズ
        strSQL = strSQL & ", 仕上_文字サイズ = " & mstu仕上記号.sng文字サイズ
        '仕上文字オフセット
        strSQL = strSQL & ", 仕上_文字オフセット = " & mstu仕上記号.sng文字オフセット
        '仕上記号サイズ
        strSQL = strSQL & ", 仕上_記号サイズ = " & mstu仕上記号.sng記号サイズ

        '終了
        strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

        ' Runs the last statement with the drawing-style values from mstu寸法, mstu引出線, mstu面取り寸法
        ' and mstu仕上記号. None of these members goes through the empty-to-NULL rule; each is
        ' appended as it stands. The groups differ in shape: only 寸法 carries the dimension-line
        ' extension, origin offset and extension-line lengths; 面取り寸法 has no size scale; and 仕上記号
        ' has a symbol size in place of arrow settings.
        myCmd = New OleDb.OleDbCommand(strSQL, Connection)
        ' After this statement, the Finally block closes Connection. Nothing is returned to the
        ' caller about how many rows any of the four statements touched.
        myCmd.ExecuteNonQuery()

        Finally
        ' Reached whether or not any of the four statements throws.
        Connection.Close()
        End Try

    End Sub

#End Region

End Class
