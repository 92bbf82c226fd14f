' Turns dimension tolerances and surface-finish records into annotation text, and adds shared
' database, geometry and string helpers. Both dimension routines take a tolerance kind with upper
' and lower values. One splits it into prefix, override and suffix strings that use \H height and
' \S stacking codes. The other builds a flat text with bracketed tolerances. Finish text is joined
' with "+", and its layout follows the global option gstuオプション.byt図面内仕上記号. The database routines
' connect with gstr接続文字列 and read through an OleDbDataAdapter into a sorted DataView; on any error
' they show the message and end the program.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Module bas共通処理

    '********************************************************************************
    '机能      :寸法公差より寸法入力用文字列を出力する

    '返り値    :なし
    '********************************************************************************
    Public Sub 寸法出力作成(ByVal stu寸法公差 As 寸法公差, ByVal sng文字サイズ尺度 As Single, ByRef strバック前文字 As String, ByRef strバック上書き As String, ByRef strバック後文字 As String)

        ' Fills three strings by reference from one tolerance record. With 数値置き換え使用 on, prefix,
        ' replacement value, tolerance and suffix all go into strバック上書き, and strバック前文字 stays
        ' empty. With it off, the prefix goes to strバック前文字, tolerance and suffix go to strバック後文字,
        ' and strバック上書き comes back empty. sng文字サイズ尺度 must be non-zero, because its reciprocal
        ' restores the height.
        Dim str上数値 As String
        Dim str下数値 As String
        Dim byt上文字数 As Byte
        Dim byt下文字数 As Byte
        Dim i As Byte

        ' Every output starts empty, so a record without tolerance or suffix returns empty strings
        ' instead of whatever the caller passed in.
        strバック前文字 = "" : strバック上書き = "" : strバック後文字 = ""
        str上数値 = "" : str下数値 = ""
        strバック後文字 = "" : strバック上書き = ""

        With stu寸法公差
            If .bln数値置き換え使用 = True Then
                ' The replacement value is rounded to three decimals: 12.34567 gives
                ' Round(12345.67) = 12346, times 0.001 = 12.346.
                strバック上書き = .str前文字 & Math.Round(.sng置き換え * 1000) * 0.001
            Else
                strバック前文字 = .str前文字
            End If

            ' Any non-zero tolerance kind adds text: first the middle text, then a height code
            ' that shrinks the tolerance by the scale factor.
            If .byt公差 Then
                strバック上書き = strバック上書き & .str中文字 & "\H" & sng文字サイズ尺度 & "x;"
                If .byt公差 = gcon上下公差_一つ Then
                    ' A single symmetric tolerance uses the absolute upper value, so -0.1 and 0.1
                    ' both print as ±0.1.
                    strバック上書き = strバック上書き & "±" & Math.Abs(.sng上数値)
                Else
                    strバック上書き = strバック上書き & "\S"
                    ' Counts the digits after the decimal point in each value, so the two stacked
                    ' values can be padded to the same width.
                    str上数値 = Format(.sng上数値, "")
                    byt上文字数 = InStr(1, str上数値, ".", CompareMethod.Text)
                    If byt上文字数 > 0 Then
                        byt上文字数 = Len(str上数値) - byt上文字数
                    End If
                    str下数値 = Format(.sng下数値, "")
                    byt下文字数 = InStr(1, str下数値, ".", CompareMethod.Text)
                    If byt下文字数 > 0 Then
                        byt下文字数 = Len(str下数値) - byt下文字数
                    End If
                    ' Worked case: upper 0.1 has 1 decimal and lower -0.05 has 2, so the upper
                    ' becomes "0.10". A value with no point first gets a "." before its zeros.
                    If byt上文字数 <> byt下文字数 Then
                        If byt上文字数 > byt下文字数 Then
                            If byt下文字数 = 0 Then str下数値 = str下数値 & "."
                            For i = 1 To byt上文字数 - byt下文字数
                                str下数値 = str下数値 & "0"
                            Next i
                        Else
                            If byt上文字数 = 0 Then str上数値 = str上数値 & "."
                            For i = 1 To byt下文字数 - byt上文字数
                                str上数値 = str上数値 & "0"
                            Next i
                        End If
                    End If
                    ' Only positive values get an explicit "+", since negatives already carry "-".
                    ' Upper 0.1 with lower -0.05 gives \S+0.10^-0.05;.
                    If .sng上数値 > 0 Then str上数値 = "+" & str上数値
                    If .sng下数値 > 0 Then str下数値 = "+" & str下数値
                    ' A zero side is written as " 0" whatever padding was computed for it, so zero
                    ' never shows decimals.
                    If .sng上数値 = 0 Then
                        strバック上書き = strバック上書き & " 0"
                    Else
                        strバック上書き = strバック上書き & str上数値
                    End If
                    strバック上書き = strバック上書き & "^"
                    If .sng下数値 = 0 Then
                        strバック上書き = strバック上書き & " 0"
                    Else
                        strバック上書き = strバック上書き & str下数値
                    End If
                    strバック上書き = strバック上書き & ";"
                End If
                ' Restores the height with the reciprocal rounded to three decimals: scale 0.7
                ' gives Round(1428.57) = 1429, so \H1.429x;.
                strバック上書き = strバック上書き & "\H" & Math.Round(1 / sng文字サイズ尺度 * 1000) * 0.001 & "x;"
            End If
            strバック上書き = strバック上書き & .str後文字
            ' Without replacement, the built text (only tolerance and suffix, since no number was
            ' put in front) moves to the suffix output, and the override is cleared.
            If .bln数値置き換え使用 = False Then
                strバック後文字 = strバック上書き
                strバック上書き = ""
            End If
        End With

    End Sub


    '********************************************************************************
    '機能      :寸法渡し構造体より寸法文字列を作成する

    '返り値    :寸法文字列
    '********************************************************************************
    Public Function 寸法文(ByVal stu寸法渡し As 寸法渡し) As String

        ' Builds one line: prefix, distance to three decimals, middle text, tolerance in brackets,
        ' suffix. Distance 25.0004 with upper 0.1 and lower -0.05 of the 上下 kind gives
        ' "25[+0.1][-0.05]".
        Dim stu寸法 As 寸法公差
        Dim strA As String

        stu寸法.str前文字 = "" : stu寸法.str中文字 = "" : stu寸法.str後文字 = ""
        stu寸法.bln数値置き換え使用 = False : stu寸法.sng置き換え = 0 : stu寸法.byt公差 = gcon上下公差_無し
        stu寸法.sng上数値 = 0 : stu寸法.sng下数値 = 0

        ' With 公差入力 set, the tolerance comes from 規格公差, called with the standard's classification,
        ' head and number codes and the distance. Otherwise the kind and both values are copied
        ' from the input.
        If stu寸法渡し.bln公差入力 = True Then
            Call 規格公差(stu寸法渡し.byt規格_分類, stu寸法渡し.byt規格_頭, stu寸法渡し.byt規格_数値, stu寸法渡し.sng距離, stu寸法)
        Else
            stu寸法.byt公差 = stu寸法渡し.byt公差
            stu寸法.sng上数値 = stu寸法渡し.sng上数値
            stu寸法.sng下数値 = stu寸法渡し.sng下数値
        End If

        With stu寸法渡し
            ' Round gives whole thousandths; the multiplication turns the text back into a number,
            ' so 25.0004 becomes 25000 and then 25.
            strA = .str前文字 & CStr(Math.Round(.sng距離 * 1000)) * 0.001

            If stu寸法.byt公差 Then
                strA = strA & .str中文字 & "["
                ' A one-value tolerance prints "[±v]" with v as stored, sign kept. Otherwise the
                ' upper value gets "+" only when positive, and zero prints as plain "0".
                If stu寸法.byt公差 = gcon上下公差_一つ Then
                    strA = strA & "±" & stu寸法.sng上数値
                Else
                    If stu寸法.sng上数値 > 0 Then
                        strA = strA & "+" & stu寸法.sng上数値
                    Else
                        strA = strA & stu寸法.sng上数値
                    End If
                End If
                strA = strA & "]"
                ' Only the 上下 kind adds a second bracket for the lower value; any other non-zero
                ' kind stops after the first bracket.
                If stu寸法.byt公差 = gcon上下公差_上下 Then
                    strA = strA & "["
                    If stu寸法.sng下数値 > 0 Then
                        strA = strA & "+" & stu寸法.sng下数値
                    Else
                        strA = strA & stu寸法.sng下数値
                    End If
                    strA = strA & "]"
                End If
            End If
            strA = strA & .str後文字
        End With

        寸法文 = strA

    End Function

    '********************************************************************************
    '机能      :仕上構造体より文字列に変換する

    '返り値    :仕上文字列
    '********************************************************************************
    Public Function 仕上文(ByVal stu仕上 As 仕上渡し) As String

        ' Joins finish items with "+". The layout is chosen by the global option, not by the
        ' record.
        Dim strA As String

        With stu仕上
            ' An unused finish returns "無し" and skips all option handling.
            If .bln使用 = False Then
                strA = "無し"
                GoTo Exit仕上文
            End If
            Select Case gstuオプション.byt図面内仕上記号
                ' Leads with the symbol count plus one, e.g. count 1 gives "2". The wavy-line
                ' notation replaces that number entirely.
                Case gcon図面内仕上記号_JIS70
                    strA = Format(.byt記号数 + 1, "")
                    Select Case .byt表記
                        Case gcon仕上表記_波線
                            strA = "～"
                        Case gcon仕上表記_G, gcon仕上表記_GとS
                            strA = strA & "+G"
                        Case gcon仕上表記_バフ
                            strA = strA & "+バフ"
                        Case gcon仕上表記_S
                            strA = strA & "+" & .sng粗さ & "S"
                    End Select
                    ' GとS gets "+G" from the Select above and the roughness here, so count 1 with
                    ' roughness 6.3 gives "2+G+6.3S".
                    If .byt表記 = gcon仕上表記_GとS Then
                        strA = strA & "+" & .sng粗さ & "S"
                    End If
                Case gcon図面内仕上記号_JIS94
                    ' The removal class comes first; any value other than the two listed is
                    ' written as removal not specified.
                    Select Case .byt記号数
                        Case gcon指示記号_除去有り
                            strA = "除去有+"
                        Case gcon指示記号_除去無し
                            strA = "除去無+"
                        Case Else
                            strA = "除去不問+"
                    End Select
                    ' Here byt上パラメータ works as a count: non-zero adds the upper value, and 2 or
                    ' more adds "-lower" to form a range such as 1.6-3.2.
                    If .byt上パラメータ Then
                        strA = strA & Format(.sng上数値, "")
                        If .byt上パラメータ >= 2 Then
                            strA = strA & "-" & Format(.sng下数値, "")
                        End If
                        strA = strA & "+"
                    End If
                    If .bln削り代出力 Then
                        strA = strA & "削" & .sng粗さ & "+"
                    End If
                    Select Case .byt筋目方向
                        Case gcon筋目方向_平行
                            strA = strA & "=+"
                        Case gcon筋目方向_直角
                            strA = strA & "⊥+"
                        Case gcon筋目方向_交差
                            strA = strA & "X+"
                        Case gcon筋目方向_多方向
                            strA = strA & "M+"
                        Case gcon筋目方向_同心円状
                            strA = strA & "C+"
                        Case gcon筋目方向_放射状
                            strA = strA & "R+"
                        Case gcon筋目方向_粒子状
                            strA = strA & "P+"
                    End Select
                    Select Case .byt表記
                        Case gcon加工方法_G
                            strA = strA & "G+"
                        Case gcon加工方法_L
                            strA = strA & "L+"
                        Case gcon加工方法_D
                            strA = strA & "D+"
                        Case gcon加工方法_B
                            strA = strA & "B+"
                        Case gcon加工方法_M
                            strA = strA & "M+"
                        Case gcon加工方法_P
                            strA = strA & "P+"
                        Case gcon加工方法_SH
                            strA = strA & "SH+"
                        Case gcon加工方法_BR
                            strA = strA & "BR+"
                        Case gcon加工方法_SW
                            strA = strA & "SW+"
                        Case gcon加工方法_TC
                            strA = strA & "TC+"
                        Case gcon加工方法_GBL
                            strA = strA & "GBL+"
                        Case gcon加工方法_GH
                            strA = strA & "GH+"
                        Case gcon加工方法_FL
                            strA = strA & "FL+"
                        Case gcon加工方法_FR
                            strA = strA & "FR+"
                        Case gcon加工方法_FF
                            strA = strA & "FF+"
                        Case gcon加工方法_C
                            strA = strA & "C+"
                        Case gcon加工方法_CD
                            strA = strA & "CD+"
                        Case gcon加工方法_FD
                            strA = strA & "FD+"
                        Case gcon加工方法_RL
                            strA = strA & "RL+"
                    End Select
                    ' Every item in this branch ends in "+", so with no lower note the cut removes
                    ' that trailing "+". 除去有り, one value 1.6, 直角 and G gives "除去有+1.6+⊥+G".
                    If .str上記述 <> "" Then
                        strA = strA & .str上記述 & "+"
                    End If
                    If .str下記述 <> "" Then
                        strA = strA & .str下記述
                    Else
                        strA = Left(strA, Len(strA) - 1)
                    End If
                ' Removal class, allowance and lay come first as above. After the lay, roughness
                ' is labelled by parameter kind (Ra, Rz, Rzjis or free text).
                Case Else
                    Select Case .byt記号数
                        Case gcon指示記号_除去有り
                            strA = "除去有+"
                        Case gcon指示記号_除去無し
                            strA = "除去無+"
                        Case Else
                            strA = "除去不問+"
                    End Select
                    If .bln削り代出力 Then strA = strA & "削" & .sng粗さ & "+"
                    Select Case .byt筋目方向
                        Case gcon筋目方向_平行
                            strA = strA & "=+"
                        Case gcon筋目方向_直角
                            strA = strA & "⊥+"
                        Case gcon筋目方向_交差
                            strA = strA & "X+"
                        Case gcon筋目方向_多方向
                            strA = strA & "M+"
                        Case gcon筋目方向_同心円状
                            strA = strA & "C+"
                        Case gcon筋目方向_放射状
                            strA = strA & "R+"
                        Case gcon筋目方向_粒子状
                            strA = strA & "P+"
                    End Select

                    Select Case .byt上パラメータ
                        Case gconパラメータ_Ra
                            strA = strA & "Ra" & Format(.sng上数値, "") & "+"
                        Case gconパラメータ_Rz
                            strA = strA & "Rz" & Format(.sng上数値, "") & "+"
                        Case gconパラメータ_Rzjis
                            strA = strA & "Rzjis" & Format(.sng上数値, "") & "+"
                        Case gconパラメータ_記述
                            ' Free text is added only when non-empty, so an empty note adds no
                            ' "+".
                            If .str上記述 <> "" Then strA = strA & .str上記述 & "+"
                    End Select
                    Select Case .byt下パラメータ
                        Case gconパラメータ_Ra
                            strA = strA & "Ra" & Format(.sng下数値, "") & "+"
                        Case gconパラメータ_Rz
                            strA = strA & "Rz" & Format(.sng下数値, "") & "+"
                        Case gconパラメータ_Rzjis
                            strA = strA & "Rzjis" & Format(.sng下数値, "") & "+"
                        Case gconパラメータ_記述
                            If .str下記述 <> "" Then strA = strA & .str下記述 & "+"
                    End Select
                    ' The method code is the last item, so it gets no "+".
                    Select Case .byt表記
                        Case gcon加工方法_G
                            strA = strA & "G"
                        Case gcon加工方法_L
                            strA = strA & "L"
                        Case gcon加工方法_D
                            strA = strA & "D"
                        Case gcon加工方法_B
                            strA = strA & "B"
                        Case gcon加工方法_M
                            strA = strA & "M"
                        Case gcon加工方法_P
                            strA = strA & "P"
                        Case gcon加工方法_SH
                            strA = strA & "SH"
                        Case gcon加工方法_BR
                            strA = strA & "BR"
                        Case gcon加工方法_SW
                            strA = strA & "SW"
                        Case gcon加工方法_TC
                            strA = strA & "TC"
                        Case gcon加工方法_GBL
                            strA = strA & "GBL"
                        Case gcon加工方法_GH
                            strA = strA & "GH"
                        Case gcon加工方法_FL
                            strA = strA & "FL"
                        Case gcon加工方法_FR
                            strA = strA & "FR"
                        Case gcon加工方法_FF
                            strA = strA & "FF"
                        Case gcon加工方法_C
                            strA = strA & "C"
                        Case gcon加工方法_CD
                            strA = strA & "CD"
                        Case gcon加工方法_FD
                            strA = strA & "FD"
                        Case gcon加工方法_RL
                            strA = strA & "RL"
                    End Select
                    ' Drops the "+" left when no method matched, e.g. "除去無+Ra3.2+" becomes
                    ' "除去無+Ra3.2".
                    If Right(strA, 1) = "+" Then strA = Left(strA, Len(strA) - 1)
            End Select

        End With

Exit仕上文:

        仕上文 = strA

    End Function

    '********************************************************************************
    '机能      :CADバージョンを記録する

    '返り値    :なし
    '********************************************************************************
    Public Sub CADバージョン記録()

        ' Stores in row 番号 = 1 of TM_全体オプション which CAD generation ran: 1 when gbln2007以降 is set, 2
        ' otherwise.
        Dim dbADO_Con As New OleDbConnection
        Dim mobj_rs As New DataSet
        Dim mobj_dv As New DataView
        Dim objAdapter As OleDbDataAdapter
        Dim objCB As New OleDbCommandBuilder

        Try
            dbADO_Con.ConnectionString = gstr接続文字列

            objAdapter = New OleDbDataAdapter("SELECT * FROM TM_全体オプション WHERE 番号 = 1;", dbADO_Con)
            ' Fill opens and closes the connection itself. If the row is missing, mobj_dv(0)
            ' throws and the handler ends the program.
            objAdapter.Fill(mobj_rs, "TM_全体オプション")
            mobj_dv.Table = mobj_rs.Tables("TM_全体オプション")
            If gbln2007以降 = True Then
                mobj_dv(0).Item("前回CADバージョン") = 1
            Else
                mobj_dv(0).Item("前回CADバージョン") = 2
            End If
            ' The command builder derives the UPDATE from the SELECT, which needs a primary key on
            ' the table; Update then writes back the changed row.
            objCB.DataAdapter = objAdapter
            objAdapter.Update(mobj_rs, "TM_全体オプション")
        Catch ex As Exception
            ' Any failure shows the message, and End stops the application, so callers never
            ' receive an exception.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Returns the smallest positive number not yet used in str番号名 of strテーブル名, or 1 when no row
    ''' matches. Both names go into the SQL text as given, so they must be valid identifiers.
    ''' </summary>
    Public Function 番号検索(ByVal strテーブル名 As String, ByVal str番号名 As String) As Long

        Dim lng番号 As Long
        Dim lng該当 As Long
        Dim dbADO_Con As New OleDbConnection
        Dim mobj_rs As New DataSet
        Dim mobj_dv As New DataView
        Dim objAdapter As OleDbDataAdapter

        Try
            dbADO_Con.ConnectionString = gstr接続文字列
            objAdapter = New OleDbDataAdapter("SELECT * FROM " & strテーブル名 & " WHERE " & str番号名 & " > 0", dbADO_Con)
            objAdapter.Fill(mobj_rs, strテーブル名)
            mobj_dv.Table = mobj_rs.Tables(strテーブル名)
            mobj_dv.Sort = str番号名
            ' Sorted ascending. The search assumes distinct whole numbers, so a value equal to its
            ' index + 1 means there is no gap up to that index.
            lng番号 = 1

            If mobj_dv.Count > 0 Then
                lng該当 = mobj_dv.Count - 1
                ' If the largest value equals the row count, 1..n are all taken and the answer is
                ' n + 1: values 1, 2, 3 give 4.
                If mobj_dv(lng該当).Item(str番号名) = mobj_dv.Count Then
                    lng番号 = mobj_dv(lng該当).Item(str番号名) + 1
                Else
                    ' A single row whose value is not 1 leaves the result at 1.
                    If mobj_dv.Count > 1 Then
                        ' Binary search for the first index whose value is not index + 1. For 1,
                        ' 2, 4, 5: index 1 holds 2, so A = 2; index 2 holds 4, so B = 2; the
                        ' result is 3.
                        Dim A As Long = 0
                        Dim B As Long = mobj_dv.Count - 1
                        lng該当 = Int(B * 0.5)
                        Do
                            If mobj_dv(lng該当).Item(str番号名) = lng該当 + 1 Then
                                A = lng該当 + 1
                            Else
                                B = lng該当
                            End If
                            ' When the bounds meet, a match means the gap lies just after this
                            ' index (index + 2), otherwise at it (index + 1). Values 2, 3 stop at
                            ' index 0 and give 1.
                            If A >= B Then
                                If mobj_dv(lng該当).Item(str番号名) = lng該当 + 1 Then
                                    lng番号 = lng該当 + 2
                                Else
                                    lng番号 = lng該当 + 1
                                End If
                                Exit Do
                            End If
                            lng該当 = Int((B - A) * 0.5) + A
                        Loop
                    End If
                End If
            End If
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        番号検索 = lng番号

    End Function

    ''' <summary>
    ''' Same gap search as 番号検索, limited to rows whose str絞込み項目 equals lng絞込み番号, so numbering is per
    ''' group and has no "&gt; 0" filter.
    ''' </summary>
    Public Function 絞込み番号検索(ByVal strテーブル名 As String, ByVal str番号名 As String, ByVal str絞込み項目 As String _
                                          , ByVal lng絞込み番号 As Long) As Long

        Dim lng番号 As Long
        Dim lng該当 As Long
        Dim dbADO_Con As New OleDbConnection
        Dim mobj_rs As New DataSet
        Dim mobj_dv As New DataView
        Dim objAdapter As OleDbDataAdapter

        Try
            dbADO_Con.ConnectionString = gstr接続文字列
            objAdapter = New OleDbDataAdapter("SELECT * FROM " & strテーブル名 & " WHERE " & str絞込み項目 & " = " & lng絞込み番号, dbADO_Con)
            objAdapter.Fill(mobj_rs, strテーブル名)
            mobj_dv.Table = mobj_rs.Tables(strテーブル名)
            mobj_dv.Sort = str番号名
            lng番号 = 1

            If mobj_dv.Count > 0 Then
                lng該当 = mobj_dv.Count - 1
                If mobj_dv(lng該当).Item(str番号名) = mobj_dv.Count Then
                    lng番号 = mobj_dv(lng該当).Item(str番号名) + 1
                Else
                    If mobj_dv.Count > 1 Then
                        Dim A As Long = 0
                        Dim B As Long = mobj_dv.Count - 1
                        lng該当 = Int(B * 0.5)
                        Do
                            If mobj_dv(lng該当).Item(str番号名) = lng該当 + 1 Then
                                A = lng該当 + 1
                            Else
                                B = lng該当
                            End If
                            If A >= B Then
                                If mobj_dv(lng該当).Item(str番号名) = lng該当 + 1 Then
                                    lng番号 = lng該当 + 2
                                Else
                                    lng番号 = lng該当 + 1
                                End If
                                Exit Do
                            End If
                            lng該当 = Int((B - A) * 0.5) + A
                        Loop
                    End If
                End If
            End If
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        絞込み番号検索 = lng番号

    End Function
    '********************************************************************************
    '机能      :2点お間の距離を計算する

    '返り値    :距離
    '********************************************************************************
    Public Function 距離計算(ByVal dblX1 As Double, ByVal dblZ1 As Double, ByVal dblX2 As Double, ByVal dblZ2 As Double) As Double

        ' Distance in the X-Z plane. Axis differences of 0.00001 or less count as zero, so
        ' near-aligned points use one axis and near-coincident points give 0. (0,0) to (3,4) gives
        ' 5.
        Dim dblR As Double

        If Math.Abs(dblX1 - dblX2) <= 0.00001 And Math.Abs(dblZ1 - dblZ2) <= 0.00001 Then
            dblR = 0
        ElseIf Math.Abs(dblX1 - dblX2) <= 0.00001 Then
            dblR = Math.Abs(dblZ1 - dblZ2)
        ElseIf Math.Abs(dblZ1 - dblZ2) <= 0.00001 Then
            dblR = Math.Abs(dblX1 - dblX2)
        Else
            dblR = Math.Sqrt(Math.Abs(((dblZ2 - dblZ1) ^ 2) + ((dblX2 - dblX1) ^ 2)))
        End If

        距離計算 = dblR

    End Function

    ''' <summary>
    ''' Newton iteration for a root of cValue(0) + cValue(1)·x + … + cValue(nc)·x^nc from nearX, so
    ''' cValue needs indexes 0..nc. Returns x once |value| &lt; |neZero|, or 0 if the slope drops
    ''' below 0.00001 or limit steps pass.
    ''' </summary>
    Public Function Newton(ByVal nc As Long, ByVal cValue() As Double, ByVal limit As Long, ByVal neZero As Double, ByVal nearX As Double) As Double

        Dim nAns As Double
        Dim epsilon As Double
        Dim i As Long
        Dim dY As Double
        Dim Y As Double
        Dim dx As Double
        Dim k As Long

        epsilon = 0.00001
        i = 0

        For i = 0 To limit - 1
            Y = 0
            dY = 0
            ' Evaluates value and derivative in one pass; nearX ^ 0 is 1 even at x = 0, so the
            ' constant term always counts.
            For k = 0 To nc
                Y = Y + cValue(k) * nearX ^ k
                If k <> 0 Then
                    dY = dY + k * cValue(k) * nearX ^ (k - 1)
                End If
            Next

            If Math.Abs(Y) < Math.Abs(neZero) Then
                nAns = nearX
                GoTo Exit_Newton
            End If
            dx = dY

            If Math.Abs(dx) < epsilon Then
                GoTo Exit_Newton
            End If

            ' dY is reused as the tangent's intercept, so the new x = -(Y - dx·x)/dx = x - Y/dx.
            ' For x² - 2 from x = 1: Y = -1, slope 2, next x = 1.5.
            dY = Y - (dx * nearX)
            nearX = -dY / dx

        Next i
        nAns = 0
Exit_Newton:
        Newton = nAns
        Exit Function
    End Function

    Public Function 後ろ空白削除(ByVal str文字列 As String) As String

        後ろ空白削除 = str文字列
        Do While Right(後ろ空白削除, 1) = " " Or Right(後ろ空白削除, 1) = "　"
            後ろ空白削除 = Left(後ろ空白削除, Len(後ろ空白削除) - 1)
        Loop

    End Function

    ''' <summary>
    ''' Degrees of (RX,RZ) around the centre: 0 towards +Z, 90 towards +X, 180 towards -Z, 270
    ''' towards -X. Points within 0.00001 of an axis get these exact values, and a point on the
    ''' centre gives 180.
    ''' </summary>
    Public Function 度数算出(ByVal dblRX As Double, ByVal dblRZ As Double, ByVal dblR中心X As Double, ByVal dblR中心Z As Double) As Double

        Dim dblR As Double

        If Math.Abs(dblRX - dblR中心X) <= 0.00001 Then
            If dblRZ > dblR中心Z Then
                dblR = 0
            Else
                dblR = 180
            End If
        ElseIf Math.Abs(dblRZ - dblR中心Z) <= 0.00001 Then
            If dblRX > dblR中心X Then
                dblR = 90
            Else
                dblR = 270
            End If
        Else
            ' Atan of dX/dZ stays within ±90°, so the tests shift it by quadrant: Z below the
            ' centre adds gconPi, and X left with Z above adds 2·gconPi. dX = 1, dZ = -1 gives
            ' Atan(-1) + gconPi, which is 135° when gconPi is π.
            dblR = Math.Atan((dblRX - dblR中心X) / (dblRZ - dblR中心Z))
            If dblRX > dblR中心X And dblRZ < dblR中心Z Or dblRX < dblR中心X And dblRZ < dblR中心Z Then
                dblR = gconPi + dblR
            ElseIf dblRX < dblR中心X And dblRZ > dblR中心Z Then
                dblR = (gconPi * 2) + dblR
            End If
            dblR = dblR * (180 / gconPi)
        End If

        度数算出 = dblR

    End Function

End Module
