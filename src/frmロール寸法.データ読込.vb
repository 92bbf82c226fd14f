' Loads the roll geometry and its saved dimension, leader, chamfer and finish settings for the
' figure number in gstu選択データ, so the form's controls match the roll's shape. データ読込 runs two
' queries in a fixed order over one shared DataSet. The first query reads TM_ロール; its sizes are
' kept in locals, and its flags switch the label, text box and button of each dimension and finish
' entry on or off. The second query reads TM_ロール寸法, whose row fills the mstu structures. Each
' dimension structure pairs a size from the first table with the text, tolerance and standard
' settings from the second. The mstu structures are fields of the form, so their values outlive
' this call.
Partial Public Class frmロール寸法
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 登録されているデータを読み込む
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub データ読込()
        ' One DataSet holds both tables: TM_ロール is filled first, and TM_ロール寸法 is added later under
        ' its own name, so the second fill does not replace the first table.
        Dim dsGetData As New DataSet              '//データセット
        Dim daGetData As New OleDb.OleDbDataAdapter         '//データアダプタ

        ' The view wraps one table at a time, and drvGetData always reads row 0 of whichever table
        ' the view wraps at that moment.
        Dim dvGetData As New DataView                 '//データビュー
        Dim drvGetData As DataRowView                   '//データ行

        Dim b As Boolean

        ' Sizes from TM_ロール are copied into these locals because drvGetData is later switched to
        ' the TM_ロール寸法 row, after which these columns can no longer be read through it.
        Dim sngゴム巻径 As Single
        Dim sngゴム上巻径 As Single
        Dim sngゴム下巻径 As Single

        Dim sngゴム上巻長さ As Single

        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng長さ As Single

        Dim sng左開先径 As Single
        Dim sng左開先長さ As Single

        Dim sng左二段目開先径 As Single
        Dim sng左二段目開先長さ As Single

        Dim sng右開先径 As Single
        Dim sng右開先長さ As Single

        Dim sng右二段目開先径 As Single
        Dim sng右二段目開先長さ As Single

        'ロールｼﾃｰﾌﾞﾙ読込み
        daGetData = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール " & _
                                               "WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        ' The figure number is joined into the SQL text as a number; for lng図形番号 = 15 the query is
        ' SELECT * FROM TM_ロール WHERE 図形番号 = 15.
        daGetData.Fill(dsGetData, "TM_ロール")
        dvGetData.Table = dsGetData.Tables("TM_ロール")

        ' Only the first matching row is used; if no row has this figure number, Item(0) raises an
        ' exception and nothing after this point runs.
        drvGetData = dvGetData.Item(0)
        ' sngゴム巻径 comes from the ゴム巻 column and is used below only as a selector (zero, nonzero,
        ' or exactly 2); the upper wrap size itself is the ゴム巻径 column, read into sngゴム上巻径.
        sngゴム巻径 = drvGetData.Item("ゴム巻")
        sngゴム上巻径 = drvGetData.Item("ゴム巻径")
        sngゴム下巻径 = drvGetData.Item("ゴム下巻径")
        sngゴム上巻長さ = drvGetData.Item("ゴム巻長さ")

        ' These Singles take the column values by implicit conversion, so a null in any of these
        ' columns raises a cast error instead of giving zero.
        sng外径 = drvGetData.Item("外径")
        sng内径 = drvGetData.Item("内径")
        sng長さ = drvGetData.Item("長さ")

        sng左開先径 = drvGetData.Item("左開先径")
        sng左開先長さ = drvGetData.Item("左開先長さ")

        sng左二段目開先径 = drvGetData.Item("左二段目開先径")
        sng左二段目開先長さ = drvGetData.Item("左二段目開先長さ")

        sng右開先径 = drvGetData.Item("右開先径")
        sng右開先長さ = drvGetData.Item("右開先長さ")

        sng右二段目開先径 = drvGetData.Item("右二段目開先径")
        sng右二段目開先長さ = drvGetData.Item("右二段目開先長さ")

        ' A positive 一括寸法 turns off the four setting buttons; the method only ever sets them
        ' False, so in every other case they keep the state they had before the call.
        If drvGetData.Item("一括寸法") > 0 Then
            btn寸法.Enabled = False
            btn引出線.Enabled = False
            btn面取り寸法.Enabled = False
            btn仕上記号.Enabled = False
        End If

        'ゴム巻径
        If sngゴム巻径 <> 0 Then b = True Else b = False
        ' Any nonzero ゴム巻 enables the nine rubber wrap diameter, length and finish controls; with
        ' 0 they are all disabled.
        lbl寸法_ゴム巻径.Enabled = b
        txt寸法_ゴム巻径.Enabled = b
        btn寸法_ゴム巻径.Enabled = b

        lbl寸法_ゴム巻長さ.Enabled = b
        txt寸法_ゴム巻長さ.Enabled = b
        btn寸法_ゴム巻長さ.Enabled = b

        lbl仕上_ゴム巻径.Enabled = b
        txt仕上_ゴム巻径.Enabled = b
        btn仕上_ゴム巻径.Enabled = b

        'ゴム下巻径
        If sngゴム巻径 = 2 Then
            b = True
        Else
            ' For any value other than 2, including 1, both captions are reset to the single wrap
            ' text and the lower wrap entries are disabled; for 2 the captions are left as they
            ' are. Example: ゴム巻 = 1 enables the controls above but disables the six below, while
            ' ゴム巻 = 2 enables both sets.
            lbl寸法_ゴム巻径.Text = "ゴム巻径"
            lbl仕上_ゴム巻径.Text = "ゴム巻径"
            b = False
        End If
        lbl寸法_ゴム下巻径.Enabled = b
        txt寸法_ゴム下巻径.Enabled = b
        btn寸法_ゴム下巻径.Enabled = b
        lbl仕上_ゴム下巻径.Enabled = b
        txt仕上_ゴム下巻径.Enabled = b
        btn仕上_ゴム下巻径.Enabled = b

        '内径
        If drvGetData.Item("本体内部") = True Then b = True Else b = False
        ' The inner diameter controls follow 本体内部 alone; every bevel group below also requires it,
        ' so with 本体内部 False all inner entries are disabled whatever the bevel flags say.
        lbl寸法_内径.Enabled = b
        txt寸法_内径.Enabled = b
        btn寸法_内径.Enabled = b
        lbl仕上_内径.Enabled = b
        txt仕上_内径.Enabled = b
        btn仕上_内径.Enabled = b

        '左開先径
        If drvGetData.Item("本体内部") = True And drvGetData.Item("左開先使用") = True Then b = True Else b = False
        ' A bevel group needs its parent flags as well as its own, and And evaluates every
        ' operand. Example: with 本体内部 True, 左開先使用 True and 左二段目開先使用 False, the left bevel
        ' diameter, length and finish controls are enabled, and the second-step group below is
        ' disabled.
        lbl寸法_左開先径.Enabled = b
        txt寸法_左開先径.Enabled = b
        btn寸法_左開先径.Enabled = b

        lbl寸法_左開先長さ.Enabled = b
        txt寸法_左開先長さ.Enabled = b
        btn寸法_左開先長さ.Enabled = b

        lbl仕上_左開先径.Enabled = b
        txt仕上_左開先径.Enabled = b
        btn仕上_左開先径.Enabled = b

        '左二段目開先径
        If drvGetData.Item("本体内部") = True And drvGetData.Item("左開先使用") = True And drvGetData.Item("左二段目開先使用") = True Then b = True Else b = False
        ' All three flags must be True, so this group can be on only when the first left bevel
        ' group is also on.
        lbl寸法_左二段目開先径.Enabled = b
        txt寸法_左二段目開先径.Enabled = b
        btn寸法_左二段目開先径.Enabled = b
        lbl寸法_左二段目開先長さ.Enabled = b
        txt寸法_左二段目開先長さ.Enabled = b
        btn寸法_左二段目開先長さ.Enabled = b
        lbl仕上_左二段目開先径.Enabled = b
        txt仕上_左二段目開先径.Enabled = b
        btn仕上_左二段目開先径.Enabled = b

        '右開先径
        If drvGetData.Item("本体内部") = True And drvGetData.Item("右開先使用") = True Then b = True Else b = False
        ' The right side repeats the left-side rule with its own 右開先使用 flag, so the two sides are
        ' switched independently of each other.
        lbl寸法_右開先径.Enabled = b
        txt寸法_右開先径.Enabled = b
        btn寸法_右開先径.Enabled = b

        lbl寸法_右開先長さ.Enabled = b
        txt寸法_右開先長さ.Enabled = b
        btn寸法_右開先長さ.Enabled = b

        lbl仕上_右開先径.Enabled = b
        txt仕上_右開先径.Enabled = b
        btn仕上_右開先径.Enabled = b

        '右二段目開先径
        If drvGetData.Item("本体内部") = True And drvGetData.Item("右開先使用") = True And drvGetData.Item("右二段目開先使用") = True Then b = True Else b = False
        ' As on the left, the second-step group needs 本体内部, 右開先使用 and its own flag all True.
        lbl寸法_右二段目開先径.Enabled = b
        txt寸法_右二段目開先径.Enabled = b
        btn寸法_右二段目開先径.Enabled = b

        lbl寸法_右二段目開先長さ.Enabled = b
        txt寸法_右二段目開先長さ.Enabled = b
        btn寸法_右二段目開先長さ.Enabled = b
        lbl仕上_右二段目開先径.Enabled = b
        txt仕上_右二段目開先径.Enabled = b
        btn仕上_右二段目開先径.Enabled = b

        'ロール寸法ﾃｰﾌﾞﾙ読込み
        daGetData = New OleDb.OleDbDataAdapter("SELECT * FROM TM_ロール寸法 " & _
                                               "WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
        ' dsGetData is reused, so this adds a second table named TM_ロール寸法 next to TM_ロール; the same
        ' figure number links the two rows.
        daGetData.Fill(dsGetData, "TM_ロール寸法")
        dvGetData.Table = dsGetData.Tables("TM_ロール寸法")
        ' From here on drvGetData is the TM_ロール寸法 row, every Item read below names a column of
        ' that table, and sizes from TM_ロール come only from the locals. A missing row again throws
        ' at Item(0), after the controls above have already been switched.
        drvGetData = dvGetData.Item(0)

        If sngゴム巻径 = 2 Then
            'ゴム上巻径寸法
            mstuゴム巻径寸法.str名称 = "ゴム上巻径寸法"
        Else
            'ゴム巻径寸法
            mstuゴム巻径寸法.str名称 = "ゴム巻径寸法"
        End If
        ' The name depends on the same selector: ゴム巻 = 2 gives the upper wrap name and any other
        ' value gives the single wrap name. In both cases the distance is the ゴム巻径 column.
        mstuゴム巻径寸法.sng距離 = sngゴム上巻径
        ' IIf with IsDBNull turns a null text column into an empty string; IIf evaluates both
        ' branches, so the column is read twice either way.
        mstuゴム巻径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("ゴム巻径寸法_前文字")), "", drvGetData.Item("ゴム巻径寸法_前文字"))
        mstuゴム巻径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("ゴム巻径寸法_中文字")), "", drvGetData.Item("ゴム巻径寸法_中文字"))
        mstuゴム巻径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("ゴム巻径寸法_後文字")), "", drvGetData.Item("ゴム巻径寸法_後文字"))
        ' Flags, codes and numbers have no null check, so these columns must hold values; a null
        ' would fail in the implicit conversion to Boolean, Byte or Single.
        mstuゴム巻径寸法.bln公差入力 = drvGetData.Item("ゴム巻径寸法_公差入力")
        ' byt規格_分類 is set by the code, not read from the table: 0 for the rubber wrap and outer
        ' diameters, 1 for the inner and bevel diameters, and 2 for every length dimension.
        mstuゴム巻径寸法.byt規格_分類 = 0
        mstuゴム巻径寸法.byt規格_頭 = drvGetData.Item("ゴム巻径寸法_規格_頭")
        mstuゴム巻径寸法.byt規格_数値 = drvGetData.Item("ゴム巻径寸法_規格_数値")
        mstuゴム巻径寸法.byt公差 = drvGetData.Item("ゴム巻径寸法_公差")
        mstuゴム巻径寸法.sng上数値 = drvGetData.Item("ゴム巻径寸法_上数値")
        mstuゴム巻径寸法.sng下数値 = drvGetData.Item("ゴム巻径寸法_下数値")

        '---------------------------------------
        'ゴム下巻径寸法
        mstuゴム下巻径寸法.str名称 = "ゴム下巻径寸法"
        ' The lower wrap dimension is filled even when ゴム巻 is not 2 and its controls are disabled,
        ' so it always holds the stored values.
        mstuゴム下巻径寸法.sng距離 = sngゴム下巻径
        mstuゴム下巻径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("ゴム下巻径寸法_前文字")), "", drvGetData.Item("ゴム下巻径寸法_前文字"))
        mstuゴム下巻径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("ゴム下巻径寸法_中文字")), "", drvGetData.Item("ゴム下巻径寸法_中文字"))
        mstuゴム下巻径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("ゴム下巻径寸法_後文字")), "", drvGetData.Item("ゴム下巻径寸法_後文字"))
        mstuゴム下巻径寸法.bln公差入力 = drvGetData.Item("ゴム下巻径寸法_公差入力")
        mstuゴム下巻径寸法.byt規格_分類 = 0
        mstuゴム下巻径寸法.byt規格_頭 = drvGetData.Item("ゴム下巻径寸法_規格_頭")
        mstuゴム下巻径寸法.byt規格_数値 = drvGetData.Item("ゴム下巻径寸法_規格_数値")
        mstuゴム下巻径寸法.byt公差 = drvGetData.Item("ゴム下巻径寸法_公差")
        mstuゴム下巻径寸法.sng上数値 = drvGetData.Item("ゴム下巻径寸法_上数値")
        mstuゴム下巻径寸法.sng下数値 = drvGetData.Item("ゴム下巻径寸法_下数値")

        '---------------------------------------
        'ゴム巻長さ寸法
        mstuゴム巻長さ寸法.str名称 = "ゴム巻長さ寸法"
        ' The distance is the ゴム巻長さ column, taken through the local filled from the first table.
        mstuゴム巻長さ寸法.sng距離 = sngゴム上巻長さ
        mstuゴム巻長さ寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("ゴム巻長さ寸法_前文字")), "", drvGetData.Item("ゴム巻長さ寸法_前文字"))
        mstuゴム巻長さ寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("ゴム巻長さ寸法_中文字")), "", drvGetData.Item("ゴム巻長さ寸法_中文字"))
        mstuゴム巻長さ寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("ゴム巻長さ寸法_後文字")), "", drvGetData.Item("ゴム巻長さ寸法_後文字"))
        ' Length dimensions set bln公差入力 False and 分類 2 and never assign byt規格_頭 or byt規格_数値, so
        ' those two fields keep whatever the structure already held.
        mstuゴム巻長さ寸法.bln公差入力 = False
        mstuゴム巻長さ寸法.byt規格_分類 = 2
        mstuゴム巻長さ寸法.byt公差 = drvGetData.Item("ゴム巻長さ寸法_公差")
        mstuゴム巻長さ寸法.sng上数値 = drvGetData.Item("ゴム巻長さ寸法_上数値")
        mstuゴム巻長さ寸法.sng下数値 = drvGetData.Item("ゴム巻長さ寸法_下数値")

        '---------------------------------------
        '外径寸法
        mstu外径寸法.str名称 = "外径寸法"
        ' No controls for the outer diameter or the overall length are switched above; their
        ' structures are filled the same way in every case.
        mstu外径寸法.sng距離 = sng外径
        mstu外径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("外径寸法_前文字")), "", drvGetData.Item("外径寸法_前文字"))
        mstu外径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("外径寸法_中文字")), "", drvGetData.Item("外径寸法_中文字"))
        mstu外径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("外径寸法_後文字")), "", drvGetData.Item("外径寸法_後文字"))
        mstu外径寸法.bln公差入力 = drvGetData.Item("外径寸法_公差入力")
        mstu外径寸法.byt規格_分類 = 0
        mstu外径寸法.byt規格_頭 = drvGetData.Item("外径寸法_規格_頭")
        mstu外径寸法.byt規格_数値 = drvGetData.Item("外径寸法_規格_数値")
        mstu外径寸法.byt公差 = drvGetData.Item("外径寸法_公差")
        mstu外径寸法.sng上数値 = drvGetData.Item("外径寸法_上数値")
        mstu外径寸法.sng下数値 = drvGetData.Item("外径寸法_下数値")

        '---------------------------------------
        '内径寸法
        mstu内径寸法.str名称 = "内径寸法"
        mstu内径寸法.sng距離 = sng内径
        mstu内径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("内径寸法_前文字")), "", drvGetData.Item("内径寸法_前文字"))
        mstu内径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("内径寸法_中文字")), "", drvGetData.Item("内径寸法_中文字"))
        mstu内径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("内径寸法_後文字")), "", drvGetData.Item("内径寸法_後文字"))
        mstu内径寸法.bln公差入力 = drvGetData.Item("内径寸法_公差入力")
        ' The inner diameter shares 分類 1 with the four bevel diameters; the outer diameter uses 0.
        mstu内径寸法.byt規格_分類 = 1
        mstu内径寸法.byt規格_頭 = drvGetData.Item("内径寸法_規格_頭")
        mstu内径寸法.byt規格_数値 = drvGetData.Item("内径寸法_規格_数値")
        mstu内径寸法.byt公差 = drvGetData.Item("内径寸法_公差")
        mstu内径寸法.sng上数値 = drvGetData.Item("内径寸法_上数値")
        mstu内径寸法.sng下数値 = drvGetData.Item("内径寸法_下数値")

        '---------------------------------------
        '長さ寸法
        mstu長さ寸法.str名称 = "長さ寸法"
        ' The overall length follows the length pattern: no tolerance input and 分類 2.
        mstu長さ寸法.sng距離 = sng長さ
        mstu長さ寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("長さ寸法_前文字")), "", drvGetData.Item("長さ寸法_前文字"))
        mstu長さ寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("長さ寸法_中文字")), "", drvGetData.Item("長さ寸法_中文字"))
        mstu長さ寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("長さ寸法_後文字")), "", drvGetData.Item("長さ寸法_後文字"))
        mstu長さ寸法.bln公差入力 = False
        mstu長さ寸法.byt規格_分類 = 2
        mstu長さ寸法.byt公差 = drvGetData.Item("長さ寸法_公差")
        mstu長さ寸法.sng上数値 = drvGetData.Item("長さ寸法_上数値")
        mstu長さ寸法.sng下数値 = drvGetData.Item("長さ寸法_下数値")

        '---------------------------------------
        '左開先径寸法
        mstu左開先径寸法.str名称 = "左開先径寸法"
        ' Bevel structures assign str中文字 last instead of third; the order of these independent
        ' assignments does not change the result.
        mstu左開先径寸法.sng距離 = sng左開先径
        mstu左開先径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("左開先径寸法_前文字")), "", drvGetData.Item("左開先径寸法_前文字"))
        mstu左開先径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("左開先径寸法_後文字")), "", drvGetData.Item("左開先径寸法_後文字"))
        mstu左開先径寸法.bln公差入力 = drvGetData.Item("左開先径寸法_公差入力")
        mstu左開先径寸法.byt規格_分類 = 1
        mstu左開先径寸法.byt規格_頭 = drvGetData.Item("左開先径寸法_規格_頭")
        mstu左開先径寸法.byt規格_数値 = drvGetData.Item("左開先径寸法_規格_数値")
        mstu左開先径寸法.byt公差 = drvGetData.Item("左開先径寸法_公差")
        mstu左開先径寸法.sng上数値 = drvGetData.Item("左開先径寸法_上数値")
        mstu左開先径寸法.sng下数値 = drvGetData.Item("左開先径寸法_下数値")
        mstu左開先径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("左開先径寸法_中文字")), "", drvGetData.Item("左開先径寸法_中文字"))

        '---------------------------------------
        '左開先長さ寸法
        mstu左開先長さ寸法.str名称 = "左開先長さ寸法"
        mstu左開先長さ寸法.sng距離 = sng左開先長さ
        mstu左開先長さ寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("左開先長さ寸法_前文字")), "", drvGetData.Item("左開先長さ寸法_前文字"))
        mstu左開先長さ寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("左開先長さ寸法_後文字")), "", drvGetData.Item("左開先長さ寸法_後文字"))
        mstu左開先長さ寸法.bln公差入力 = False
        mstu左開先長さ寸法.byt規格_分類 = 2
        mstu左開先長さ寸法.byt公差 = drvGetData.Item("左開先長さ寸法_公差")
        mstu左開先長さ寸法.sng上数値 = drvGetData.Item("左開先長さ寸法_上数値")
        mstu左開先長さ寸法.sng下数値 = drvGetData.Item("左開先長さ寸法_下数値")
        mstu左開先長さ寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("左開先長さ寸法_中文字")), "", drvGetData.Item("左開先長さ寸法_中文字"))

        '---------------------------------------
        '左二段目開先径寸法
        mstu左二段目開先径寸法.str名称 = "左二段目開先径寸法"
        mstu左二段目開先径寸法.sng距離 = sng左二段目開先径
        ' The second-step columns use the shorter prefix 左二開先径寸法_ while the field keeps the full
        ' name, so a column rename must be matched here by hand.
        mstu左二段目開先径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("左二開先径寸法_前文字")), "", drvGetData.Item("左二開先径寸法_前文字"))
        mstu左二段目開先径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("左二開先径寸法_後文字")), "", drvGetData.Item("左二開先径寸法_後文字"))
        mstu左二段目開先径寸法.bln公差入力 = drvGetData.Item("左二開先径寸法_公差入力")
        mstu左二段目開先径寸法.byt規格_分類 = 1
        mstu左二段目開先径寸法.byt規格_頭 = drvGetData.Item("左二開先径寸法_規格_頭")
        mstu左二段目開先径寸法.byt規格_数値 = drvGetData.Item("左二開先径寸法_規格_数値")
        mstu左二段目開先径寸法.byt公差 = drvGetData.Item("左二開先径寸法_公差")
        mstu左二段目開先径寸法.sng上数値 = drvGetData.Item("左二開先径寸法_上数値")
        mstu左二段目開先径寸法.sng下数値 = drvGetData.Item("左二開先径寸法_下数値")
        mstu左二段目開先径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("左二開先径寸法_中文字")), "", drvGetData.Item("左二開先径寸法_中文字"))

        '---------------------------------------
        '左二段目開先長さ寸法
        mstu左二段目開先長さ寸法.str名称 = "左二段目開先長さ寸法"
        mstu左二段目開先長さ寸法.sng距離 = sng左二段目開先長さ
        mstu左二段目開先長さ寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("左二開先長さ寸法_前文字")), "", drvGetData.Item("左二開先長さ寸法_前文字"))
        mstu左二段目開先長さ寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("左二開先長さ寸法_後文字")), "", drvGetData.Item("左二開先長さ寸法_後文字"))
        mstu左二段目開先長さ寸法.bln公差入力 = False
        mstu左二段目開先長さ寸法.byt規格_分類 = 2
        mstu左二段目開先長さ寸法.byt公差 = drvGetData.Item("左二開先長さ寸法_公差")
        mstu左二段目開先長さ寸法.sng上数値 = drvGetData.Item("左二開先長さ寸法_上数値")
        mstu左二段目開先長さ寸法.sng下数値 = drvGetData.Item("左二開先長さ寸法_下数値")
        mstu左二段目開先長さ寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("左二開先長さ寸法_中文字")), "", drvGetData.Item("左二開先長さ寸法_中文字"))

        '---------------------------------------
        '右開先径寸法
        mstu右開先径寸法.str名称 = "右開先径寸法"
        mstu右開先径寸法.sng距離 = sng右開先径
        mstu右開先径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("右開先径寸法_前文字")), "", drvGetData.Item("右開先径寸法_前文字"))
        mstu右開先径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("右開先径寸法_後文字")), "", drvGetData.Item("右開先径寸法_後文字"))
        mstu右開先径寸法.bln公差入力 = drvGetData.Item("右開先径寸法_公差入力")
        mstu右開先径寸法.byt規格_分類 = 1
        mstu右開先径寸法.byt規格_頭 = drvGetData.Item("右開先径寸法_規格_頭")
        mstu右開先径寸法.byt規格_数値 = drvGetData.Item("右開先径寸法_規格_数値")
        mstu右開先径寸法.byt公差 = drvGetData.Item("右開先径寸法_公差")
        mstu右開先径寸法.sng上数値 = drvGetData.Item("右開先径寸法_上数値")
        mstu右開先径寸法.sng下数値 = drvGetData.Item("右開先径寸法_下数値")
        mstu右開先径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("右開先径寸法_中文字")), "", drvGetData.Item("右開先径寸法_中文字"))

        '---------------------------------------
        '右開先長さ寸法
        mstu右開先長さ寸法.str名称 = "右開先長さ寸法"
        mstu右開先長さ寸法.sng距離 = sng右開先長さ
        mstu右開先長さ寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("右開先長さ寸法_前文字")), "", drvGetData.Item("右開先長さ寸法_前文字"))
        mstu右開先長さ寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("右開先長さ寸法_後文字")), "", drvGetData.Item("右開先長さ寸法_後文字"))
        mstu右開先長さ寸法.bln公差入力 = False
        mstu右開先長さ寸法.byt規格_分類 = 2
        mstu右開先長さ寸法.byt公差 = drvGetData.Item("右開先長さ寸法_公差")
        mstu右開先長さ寸法.sng上数値 = drvGetData.Item("右開先長さ寸法_上数値")
        mstu右開先長さ寸法.sng下数値 = drvGetData.Item("右開先長さ寸法_下数値")
        mstu右開先長さ寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("右開先長さ寸法_中文字")), "", drvGetData.Item("右開先長さ寸法_中文字"))

        '---------------------------------------
        '右二段目開先径寸法
        mstu右二段目開先径寸法.str名称 = "右二段目開先径寸法"
        ' The right second-step columns use the same shortened prefix, 右二開先径寸法_.
        mstu右二段目開先径寸法.sng距離 = sng右二段目開先径
        mstu右二段目開先径寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("右二開先径寸法_前文字")), "", drvGetData.Item("右二開先径寸法_前文字"))
        mstu右二段目開先径寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("右二開先径寸法_後文字")), "", drvGetData.Item("右二開先径寸法_後文字"))
        mstu右二段目開先径寸法.bln公差入力 = drvGetData.Item("右二開先径寸法_公差入力")
        mstu右二段目開先径寸法.byt規格_分類 = 1
        mstu右二段目開先径寸法.byt規格_頭 = drvGetData.Item("右二開先径寸法_規格_頭")
        mstu右二段目開先径寸法.byt規格_数値 = drvGetData.Item("右二開先径寸法_規格_数値")
        mstu右二段目開先径寸法.byt公差 = drvGetData.Item("右二開先径寸法_公差")
        mstu右二段目開先径寸法.sng上数値 = drvGetData.Item("右二開先径寸法_上数値")
        mstu右二段目開先径寸法.sng下数値 = drvGetData.Item("右二開先径寸法_下数値")
        mstu右二段目開先径寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("右二開先径寸法_中文字")), "", drvGetData.Item("右二開先径寸法_中文字"))

        '---------------------------------------
        '右二段目開先長さ寸法
        mstu右二段目開先長さ寸法.str名称 = "右二段目開先長さ寸法"
        mstu右二段目開先長さ寸法.sng距離 = sng右二段目開先長さ
        mstu右二段目開先長さ寸法.str前文字 = IIf(IsDBNull(drvGetData.Item("右二開先長さ寸法_前文字")), "", drvGetData.Item("右二開先長さ寸法_前文字"))
        mstu右二段目開先長さ寸法.str後文字 = IIf(IsDBNull(drvGetData.Item("右二開先長さ寸法_後文字")), "", drvGetData.Item("右二開先長さ寸法_後文字"))
        mstu右二段目開先長さ寸法.bln公差入力 = False
        mstu右二段目開先長さ寸法.byt規格_分類 = 2
        mstu右二段目開先長さ寸法.byt公差 = drvGetData.Item("右二開先長さ寸法_公差")
        mstu右二段目開先長さ寸法.sng上数値 = drvGetData.Item("右二開先長さ寸法_上数値")
        mstu右二段目開先長さ寸法.sng下数値 = drvGetData.Item("右二開先長さ寸法_下数値")
        mstu右二段目開先長さ寸法.str中文字 = IIf(IsDBNull(drvGetData.Item("右二開先長さ寸法_中文字")), "", drvGetData.Item("右二開先長さ寸法_中文字"))

        '---------------------------------------
        'ゴム巻径
        mstuゴム巻径仕上.bln使用 = drvGetData.Item("ゴム巻径_仕上げ使用")
        ' Finish settings are read only for the eight diameter surfaces; the length dimensions
        ' have none. In each group only the two descriptions are null-guarded, and the other ten
        ' columns must hold values.
        mstuゴム巻径仕上.byt記号数 = drvGetData.Item("ゴム巻径_記号数")
        mstuゴム巻径仕上.byt表記 = drvGetData.Item("ゴム巻径_表記")
        mstuゴム巻径仕上.sng粗さ = drvGetData.Item("ゴム巻径_粗さ")
        mstuゴム巻径仕上.byt筋目方向 = drvGetData.Item("ゴム巻径_筋目方向")
        mstuゴム巻径仕上.bln削り代出力 = drvGetData.Item("ゴム巻径_削り代出力")
        mstuゴム巻径仕上.byt上パラメータ = drvGetData.Item("ゴム巻径_上パラメータ")
        mstuゴム巻径仕上.sng上数値 = drvGetData.Item("ゴム巻径_上数値")
        mstuゴム巻径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("ゴム巻径_上記述")), "", drvGetData.Item("ゴム巻径_上記述"))
        mstuゴム巻径仕上.byt下パラメータ = drvGetData.Item("ゴム巻径_下パラメータ")
        mstuゴム巻径仕上.sng下数値 = drvGetData.Item("ゴム巻径_下数値")
        mstuゴム巻径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("ゴム巻径_下記述")), "", drvGetData.Item("ゴム巻径_下記述"))

        'ゴム下巻径
        mstuゴム下巻径仕上.bln使用 = drvGetData.Item("ゴム下巻径_仕上げ使用")
        ' These are loaded whether or not the lower wrap controls were enabled above.
        mstuゴム下巻径仕上.byt記号数 = drvGetData.Item("ゴム下巻径_記号数")
        mstuゴム下巻径仕上.byt表記 = drvGetData.Item("ゴム下巻径_表記")
        mstuゴム下巻径仕上.sng粗さ = drvGetData.Item("ゴム下巻径_粗さ")
        mstuゴム下巻径仕上.byt筋目方向 = drvGetData.Item("ゴム下巻径_筋目方向")
        mstuゴム下巻径仕上.bln削り代出力 = drvGetData.Item("ゴム下巻径_削り代出力")
        mstuゴム下巻径仕上.byt上パラメータ = drvGetData.Item("ゴム下巻径_上パラメータ")
        mstuゴム下巻径仕上.sng上数値 = drvGetData.Item("ゴム下巻径_上数値")
        mstuゴム下巻径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("ゴム下巻径_上記述")), "", drvGetData.Item("ゴム下巻径_上記述"))
        mstuゴム下巻径仕上.byt下パラメータ = drvGetData.Item("ゴム下巻径_下パラメータ")
        mstuゴム下巻径仕上.sng下数値 = drvGetData.Item("ゴム下巻径_下数値")
        mstuゴム下巻径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("ゴム下巻径_下記述")), "", drvGetData.Item("ゴム下巻径_下記述"))

        '外径
        mstu外径仕上.bln使用 = drvGetData.Item("外径_仕上げ使用")
        mstu外径仕上.byt記号数 = drvGetData.Item("外径_記号数")
        mstu外径仕上.byt表記 = drvGetData.Item("外径_表記")
        mstu外径仕上.sng粗さ = drvGetData.Item("外径_粗さ")
        mstu外径仕上.byt筋目方向 = drvGetData.Item("外径_筋目方向")
        mstu外径仕上.bln削り代出力 = drvGetData.Item("外径_削り代出力")
        mstu外径仕上.byt上パラメータ = drvGetData.Item("外径_上パラメータ")
        mstu外径仕上.sng上数値 = drvGetData.Item("外径_上数値")
        mstu外径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("外径_上記述")), "", drvGetData.Item("外径_上記述"))
        mstu外径仕上.byt下パラメータ = drvGetData.Item("外径_下パラメータ")
        mstu外径仕上.sng下数値 = drvGetData.Item("外径_下数値")
        mstu外径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("外径_下記述")), "", drvGetData.Item("外径_下記述"))

        '内径
        mstu内径仕上.bln使用 = drvGetData.Item("内径_仕上げ使用")
        mstu内径仕上.byt記号数 = drvGetData.Item("内径_記号数")
        mstu内径仕上.byt表記 = drvGetData.Item("内径_表記")
        mstu内径仕上.sng粗さ = drvGetData.Item("内径_粗さ")
        mstu内径仕上.byt筋目方向 = drvGetData.Item("内径_筋目方向")
        mstu内径仕上.bln削り代出力 = drvGetData.Item("内径_削り代出力")
        mstu内径仕上.byt上パラメータ = drvGetData.Item("内径_上パラメータ")
        mstu内径仕上.sng上数値 = drvGetData.Item("内径_上数値")
        mstu内径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("内径_上記述")), "", drvGetData.Item("内径_上記述"))
        mstu内径仕上.byt下パラメータ = drvGetData.Item("内径_下パラメータ")
        mstu内径仕上.sng下数値 = drvGetData.Item("内径_下数値")
        mstu内径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("内径_下記述")), "", drvGetData.Item("内径_下記述"))

        '左開先径
        mstu左開先径仕上.bln使用 = drvGetData.Item("左開先径_仕上げ使用")
        mstu左開先径仕上.byt記号数 = drvGetData.Item("左開先径_記号数")
        mstu左開先径仕上.byt表記 = drvGetData.Item("左開先径_表記")
        mstu左開先径仕上.sng粗さ = drvGetData.Item("左開先径_粗さ")
        mstu左開先径仕上.byt筋目方向 = drvGetData.Item("左開先径_筋目方向")
        mstu左開先径仕上.bln削り代出力 = drvGetData.Item("左開先径_削り代出力")
        mstu左開先径仕上.byt上パラメータ = drvGetData.Item("左開先径_上パラメータ")
        mstu左開先径仕上.sng上数値 = drvGetData.Item("左開先径_上数値")
        mstu左開先径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("左開先径_上記述")), "", drvGetData.Item("左開先径_上記述"))
        mstu左開先径仕上.byt下パラメータ = drvGetData.Item("左開先径_下パラメータ")
        mstu左開先径仕上.sng下数値 = drvGetData.Item("左開先径_下数値")
        mstu左開先径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("左開先径_下記述")), "", drvGetData.Item("左開先径_下記述"))

        '左二段目開先径
        mstu左二段目開先径仕上.bln使用 = drvGetData.Item("左二開先径_仕上げ使用")
        ' The second-step finish columns use the 左二開先径_ prefix, matching the shortened dimension
        ' prefix.
        mstu左二段目開先径仕上.byt記号数 = drvGetData.Item("左二開先径_記号数")
        mstu左二段目開先径仕上.byt表記 = drvGetData.Item("左二開先径_表記")
        mstu左二段目開先径仕上.sng粗さ = drvGetData.Item("左二開先径_粗さ")
        mstu左二段目開先径仕上.byt筋目方向 = drvGetData.Item("左二開先径_筋目方向")
        mstu左二段目開先径仕上.bln削り代出力 = drvGetData.Item("左二開先径_削り代出力")
        mstu左二段目開先径仕上.byt上パラメータ = drvGetData.Item("左二開先径_上パラメータ")
        mstu左二段目開先径仕上.sng上数値 = drvGetData.Item("左二開先径_上数値")
        mstu左二段目開先径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("左二開先径_上記述")), "", drvGetData.Item("左二開先径_上記述"))
        mstu左二段目開先径仕上.byt下パラメータ = drvGetData.Item("左二開先径_下パラメータ")
        mstu左二段目開先径仕上.sng下数値 = drvGetData.Item("左二開先径_下数値")
        mstu左二段目開先径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("左二開先径_下記述")), "", drvGetData.Item("左二開先径_下記述"))

        '右開先径
        mstu右開先径仕上.bln使用 = drvGetData.Item("右開先径_仕上げ使用")
        mstu右開先径仕上.byt記号数 = drvGetData.Item("右開先径_記号数")
        mstu右開先径仕上.byt表記 = drvGetData.Item("右開先径_表記")
        mstu右開先径仕上.sng粗さ = drvGetData.Item("右開先径_粗さ")
        mstu右開先径仕上.byt筋目方向 = drvGetData.Item("右開先径_筋目方向")
        mstu右開先径仕上.bln削り代出力 = drvGetData.Item("右開先径_削り代出力")
        mstu右開先径仕上.byt上パラメータ = drvGetData.Item("右開先径_上パラメータ")
        mstu右開先径仕上.sng上数値 = drvGetData.Item("右開先径_上数値")
        mstu右開先径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("右開先径_上記述")), "", drvGetData.Item("右開先径_上記述"))
        mstu右開先径仕上.byt下パラメータ = drvGetData.Item("右開先径_下パラメータ")
        mstu右開先径仕上.sng下数値 = drvGetData.Item("右開先径_下数値")
        mstu右開先径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("右開先径_下記述")), "", drvGetData.Item("右開先径_下記述"))

        '右二段目開先径
        mstu右二段目開先径仕上.bln使用 = drvGetData.Item("右二開先径_仕上げ使用")
        mstu右二段目開先径仕上.byt記号数 = drvGetData.Item("右二開先径_記号数")
        mstu右二段目開先径仕上.byt表記 = drvGetData.Item("右二開先径_表記")
        mstu右二段目開先径仕上.sng粗さ = drvGetData.Item("右二開先径_粗さ")
        mstu右二段目開先径仕上.byt筋目方向 = drvGetData.Item("右二開先径_筋目方向")
        mstu右二段目開先径仕上.bln削り代出力 = drvGetData.Item("右二開先径_削り代出力")
        mstu右二段目開先径仕上.byt上パラメータ = drvGetData.Item("右二開先径_上パラメータ")
        mstu右二段目開先径仕上.sng上数値 = drvGetData.Item("右二開先径_上数値")
        mstu右二段目開先径仕上.str上記述 = IIf(IsDBNull(drvGetData.Item("右二開先径_上記述")), "", drvGetData.Item("右二開先径_上記述"))
        mstu右二段目開先径仕上.byt下パラメータ = drvGetData.Item("右二開先径_下パラメータ")
        mstu右二段目開先径仕上.sng下数値 = drvGetData.Item("右二開先径_下数値")
        mstu右二段目開先径仕上.str下記述 = IIf(IsDBNull(drvGetData.Item("右二開先径_下記述")), "", drvGetData.Item("右二開先径_下記述"))

        'ロール寸法設定
        mstu寸法.str名称 = "ロール寸法設定"
        ' bln公差有り is set True for both the dimension and leader settings rather than read from the
        ' table; the chamfer and finish mark settings below never set it.
        mstu寸法.bln公差有り = True
        mstu寸法.sng文字サイズ = drvGetData.Item("寸法_文字サイズ")
        mstu寸法.sng文字サイズ尺度 = drvGetData.Item("寸法_文字サイズ尺度")
        mstu寸法.sng文字オフセット = drvGetData.Item("寸法_文字オフセット")
        mstu寸法.byt矢印種類 = drvGetData.Item("寸法_矢印種類")
        mstu寸法.sng矢印サイズ = drvGetData.Item("寸法_矢印サイズ")
        ' Only the dimension settings read the extension length, origin offset and extension line
        ' length; the leader settings stop at the arrow size.
        mstu寸法.sng寸法線延長長さ = drvGetData.Item("寸法_寸法線延長長さ")
        mstu寸法.sng起点オフセット = drvGetData.Item("寸法_起点オフセット")
        mstu寸法.sng延長線長さ = drvGetData.Item("寸法_延長線長さ")

        'ロール引出線設定
        mstu引出線.str名称 = "ロール引出線設定"
        mstu引出線.bln公差有り = True
        mstu引出線.sng文字サイズ = drvGetData.Item("引出線_文字サイズ")
        mstu引出線.sng文字サイズ尺度 = drvGetData.Item("引出線_文字サイズ尺度")
        mstu引出線.sng文字オフセット = drvGetData.Item("引出線_文字オフセット")
        mstu引出線.byt矢印種類 = drvGetData.Item("引出線_矢印種類")
        mstu引出線.sng矢印サイズ = drvGetData.Item("引出線_矢印サイズ")

        'ロール面取り寸法設定
        mstu面取り寸法.str名称 = "ロール面取り寸法設定"
        ' The chamfer settings read no size scale, unlike the dimension and leader settings.
        mstu面取り寸法.sng文字サイズ = drvGetData.Item("面取り寸法_文字サイズ")
        mstu面取り寸法.sng文字オフセット = drvGetData.Item("面取り寸法_文字オフセット")
        mstu面取り寸法.byt矢印種類 = drvGetData.Item("面取り寸法_矢印種類")
        mstu面取り寸法.sng矢印サイズ = drvGetData.Item("面取り寸法_矢印サイズ")

        'ロール仕上記号設定
        mstu仕上記号.str名称 = "ロール仕上記号設定"
        ' The finish mark settings read a symbol size and no arrow columns.
        mstu仕上記号.sng文字サイズ = drvGetData.Item("仕上_文字サイズ")
        mstu仕上記号.sng文字オフセット = drvGetData.Item("仕上_文字オフセット")
        mstu仕上記号.sng記号サイズ = drvGetData.Item("仕上_記号サイズ")

    End Sub
End Class
