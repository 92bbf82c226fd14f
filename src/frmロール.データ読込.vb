Partial Public Class frmロール
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form's fields and module fields from one TM_ロール row and one TM_ロール寸法 row. With
    ''' bln初期化 set, both reads use the default rows with 図形番号 = 0 instead of the selected drawing's
    ''' rows.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        ' Only the variables that are assigned below take part in loading: dv1 and dr for the
        ' current row, [is] for the combo searches, das and cmd for database access, and
        ' strDataSource for the SQL text.
        Dim r As Long, [is] As Integer, row As Long, dt1 As DataTable, dr1 As DataRowView
        ' The DataSet is created fresh on each call. Table names from an earlier load therefore
        ' never collide, and the TM_ロール and TM_ロール寸法 tables sit side by side in it until the
        ' method returns.
        Dim dst As DataSet = New DataSet
        Dim das As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        ' cmd is assigned only on the initialization path, where it runs the two DELETE statements
        ' at the end.
        Dim cmd As OleDb.OleDbCommand
        ' One DataView serves both tables. Its Table property is switched from TM_ロール to TM_ロール寸法
        ' between the reads, so dv1(0) always refers to whichever table was attached last.
        Dim dv1 As DataView = New DataView
        Dim dr As DataRowView
        ' strDataSource holds the SQL text for the TM_ロール query first and is then overwritten with
        ' the TM_ロール寸法 query. The two queries follow the same pattern and differ only in the table
        ' name.
        Dim strDataSource As String

        ' The flag is raised before any control is touched and cleared only at the end. Every
        ' Checked, SelectedIndex and Text assignment below therefore runs with it set.
        mblnイベント停止 = True
        ' Any exception from the queries, the casts, the combo indexes or the deletes propagates
        ' to the caller. The Finally still clears mblnイベント停止, so a failed load does not leave the
        ' flag raised for later user input.
        Try

        ' The same bln初期化 test is repeated for the TM_ロール寸法 query. Both reads therefore use the
        ' same drawing number, or both use the default row 0.
        If bln初期化 Then
            ' The literal 0 means the initialization path never consults gstu選択データ for reading. It
            ' still uses gstu選択データ for the deletes at the end.
            strDataSource = "SELECT * FROM TM_ロール WHERE 図形番号 = 0"
        Else
            ' The drawing number is joined into the SQL text as a number. The same number selects
            ' the TM_ロール寸法 row below.
            strDataSource = "SELECT * FROM TM_ロール WHERE 図形番号 = " & gstu選択データ.lng図形番号
        End If
        ' Fill opens and closes the connection itself when it is closed. Both reads therefore
        ' leave Connection in the state it was found.
        das = New OleDb.OleDbDataAdapter(strDataSource, Connection)
        ' The two tables are filled into the same DataSet under different names, so the second
        ' Fill does not replace this one.
        das.Fill(dst, "TM_ロール")

        ' No Sort or RowFilter is set on the view, so dv1(0) is the first row in the order the
        ' query returned it. The query has no ORDER BY, so if several rows share a 図形番号, the
        ' database decides which one is read.
        dv1.Table = dst.Tables("TM_ロール")
        ' Only the first row is used. If no row matches the drawing number, or the default row 0
        ' is missing, this index throws.
        dr = dv1(0) 'DataRow
        ' dr.Item returns Object, and each assignment converts it implicitly. A DBNull in any
        ' numeric or boolean column throws an InvalidCastException. Only text columns below are
        ' guarded with IsDBNull.
        msng図間距離 = dr.Item("図間距離")
        ' Each msng field receives the column value by implicit conversion to Single. A Double
        ' column is narrowed to about seven significant digits. The text boxes below are formatted
        ' from these fields, not from the row, so field and display start from the same narrowed
        ' value.
        msngゴム巻径 = dr.Item("ゴム巻径")
        msngゴム下巻径 = dr.Item("ゴム下巻径")
        msngゴム巻長さ = dr.Item("ゴム巻長さ")
        msng外径 = dr.Item("外径")
        msng内径 = dr.Item("内径")
        msng長さ = dr.Item("長さ")
        msng短縮長さ = dr.Item("短縮長さ")
        msng左開先径 = dr.Item("左開先径")
        msng左開先長さ = dr.Item("左開先長さ")
        msng左二段目開先径 = dr.Item("左二段目開先径")
        msng左二段目開先長さ = dr.Item("左二段目開先長さ")
        msng右開先径 = dr.Item("右開先径")
        msng右開先長さ = dr.Item("右開先長さ")
        msng右二段目開先径 = dr.Item("右二段目開先径")
        msng右二段目開先長さ = dr.Item("右二段目開先長さ")
        msng余分長さ = dr.Item("余分長さ")
        msngバルーン余分 = dr.Item("バルーン余分")
        msng寸法開始縦余分 = dr.Item("寸法開始縦余分")
        msng寸法開始横余分 = dr.Item("寸法開始横余分")
        msng寸法間余分 = dr.Item("寸法間余分")
        msng溶接半径 = dr.Item("溶接半径")
        ' CByte throws an OverflowException for values outside 0 to 255.
        mbyt材質番号 = CByte(dr.Item("材質番号"))
        msng比重 = dr.Item("比重")
        ' The rubber and rubber-underlay material numbers pass through the same CByte conversion
        ' as 材質番号, with the same 0 to 255 limit. Each 比重 value after them is narrowed to Single.
        mbytゴム材質番号 = CByte(dr.Item("ゴム材質番号"))
        msngゴム比重 = dr.Item("ゴム比重")
        mbytゴム下巻材質番号 = CByte(dr.Item("ゴム下巻材質番号"))
        msngゴム下巻比重 = dr.Item("ゴム下巻比重")
        ' A stored False selects the second button. Checking one button of a group unchecks the
        ' other.
        If dr.Item("基準点1") = True Then
            ' The value is compared as an Object against True by late binding. Only a value that
            ' compares equal to True selects rdo出力向き_1.
            Me.rdo出力向き_1.Checked = True
        Else
            Me.rdo出力向き_2.Checked = True
        End If
        ' SelectedIndex must lie between -1 and the item count minus 1, otherwise it throws. The
        ' stored value must match the combo's item order.
        Me.cbo作図種類.SelectedIndex = dr.Item("作図種類")
        ' This field is rounded to three decimals, unlike the "0.####" fields below. For example,
        ' 12.34567 becomes Math.Round(12345.67) = 12346, times 0.001 = 12.346. Math.Round rounds
        ' halves to even, so 0.0125 gives 12.5, which rounds to 12, which gives 0.012.
        txt図間距離.Text = CStr(Math.Round(msng図間距離 * 1000) * 0.001)
        ' 本体内部 and 軸形状 follow the same rule as 基準点1. A stored True checks the _1 button, and any
        ' other value checks the _2 button of that pair.
        If dr.Item("本体内部") = True Then
            Me.rdo本体内部_1.Checked = True
        Else
            Me.rdo本体内部_2.Checked = True
        End If
        If dr.Item("軸形状") = True Then
            Me.rdo軸形状_1.Checked = True
        Else
            Me.rdo軸形状_2.Checked = True
        End If
        ' cboゴム巻 follows the same index rule as cbo作図種類. The stored integer is used directly as a
        ' position in the combo's item list.
        Me.cboゴム巻.SelectedIndex = dr.Item("ゴム巻")
        ' "0.####" shows up to four decimals and drops trailing zeros. For example, 25.5 shows as
        ' "25.5" and 30 shows as "30".
        txtゴム巻径.Text = msngゴム巻径.ToString("0.####")
        txtゴム下巻径.Text = msngゴム下巻径.ToString("0.####")
        txtゴム巻長さ.Text = msngゴム巻長さ.ToString("0.####")
        ' Checked takes a Boolean, so the Object is converted implicitly. A numeric column
        ' converts nonzero to True and zero to False, and DBNull throws.
        Me.chkハッチング.Checked = dr.Item("ハッチング")
        txt外径.Text = msng外径.ToString("0.####")
        txt内径.Text = msng内径.ToString("0.####")
        txt長さ.Text = msng長さ.ToString("0.####")
        ' The check box and its length text are loaded independently. txt短縮長さ is filled even when
        ' 短縮表示 is stored as False, so the value survives if the user later checks the box.
        Me.chk短縮表示.Checked = dr.Item("短縮表示")
        txt短縮長さ.Text = msng短縮長さ.ToString("0.####")
        ' For each of the four groove groups, the 使用 check box is set first, then its diameter and
        ' length texts. The texts are filled whether or not the box is checked.
        Me.chk左開先使用.Checked = dr.Item("左開先使用")
        txt左開先径.Text = msng左開先径.ToString("0.####")
        txt左開先長さ.Text = msng左開先長さ.ToString("0.####")
        Me.chk左二段目開先使用.Checked = dr.Item("左二段目開先使用")
        txt左二段目開先径.Text = msng左二段目開先径.ToString("0.####")
        txt左二段目開先長さ.Text = msng左二段目開先長さ.ToString("0.####")
        Me.chk右開先使用.Checked = dr.Item("右開先使用")
        txt右開先径.Text = msng右開先径.ToString("0.####")
        txt右開先長さ.Text = msng右開先長さ.ToString("0.####")
        Me.chk右二段目開先使用.Checked = dr.Item("右二段目開先使用")
        txt右二段目開先径.Text = msng右二段目開先径.ToString("0.####")
        txt右二段目開先長さ.Text = msng右二段目開先長さ.ToString("0.####")
        ' 基準線使用 and バルーン使用 are each followed by their margin text, filled unconditionally in the
        ' same way.
        Me.chk基準線使用.Checked = dr.Item("基準線使用")
        txt余分長さ.Text = msng余分長さ.ToString("0.####")
        Me.chkバルーン使用.Checked = dr.Item("バルーン使用")
        txtバルーン余分.Text = msngバルーン余分.ToString("0.####")
        ' The three dimension margin texts are filled regardless of 寸法使用.
        Me.chk寸法使用.Checked = dr.Item("寸法使用")
        Me.txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
        Me.txt寸法開始横余分.Text = msng寸法開始横余分.ToString("0.####")
        Me.txt寸法間余分.Text = msng寸法間余分.ToString("0.####")
        ' cbo一括寸法 also takes the stored integer as a position, so it is subject to the same range
        ' limit of -1 to the item count minus 1.
        Me.cbo一括寸法.SelectedIndex = dr.Item("一括寸法")
        ' Index 0 stays selected when the count is zero or no entry matches a stored number. Each
        ' combo index is used as an index into the matching number array, so the combo items must
        ' be in the same order.
        Me.cbo左フランジ番号.SelectedIndex = 0
        Me.cbo右フランジ番号.SelectedIndex = 0
        Me.cbo左軸番号.SelectedIndex = 0
        Me.cbo右軸番号.SelectedIndex = 0
        If mintフランジ図形数 > 0 Then
            ' The loop is inclusive up to the count, so the array needs count + 1 entries. Exit
            ' For keeps the first matching index when a number repeats.
            For [is] = 0 To mintフランジ図形数
                ' For example, with mintフランジ図形数 = 2 and mlngフランジ図形番号 holding 0, 5 and 8, a stored
                ' 左フランジ番号 of 8 stops the loop at [is] = 2 and selects item 2. A stored 7 matches
                ' nothing and leaves item 0.
                If mlngフランジ図形番号([is]) = dr.Item("左フランジ番号") Then
                    ' [is] can reach mintフランジ図形数, so the combo must also hold at least count + 1
                    ' items, or setting SelectedIndex throws.
                    Me.cbo左フランジ番号.SelectedIndex = [is]
                    Exit For
                End If
            Next [is]
            ' The right flange searches the same number array independently, so the left and right
            ' sides may select different entries or the same one.
            For [is] = 0 To mintフランジ図形数
                If mlngフランジ図形番号([is]) = dr.Item("右フランジ番号") Then
                    Me.cbo右フランジ番号.SelectedIndex = [is]
                    Exit For
                End If
            Next [is]
        End If
        If mint軸図形数 > 0 Then
            For [is] = 0 To mint軸図形数
                ' The shaft combos repeat the flange search against mlng軸図形番号 and mint軸図形数. For
                ' example, with count 1 and numbers 0 and 3, a stored 左軸番号 of 3 selects item 1.
                If mlng軸図形番号([is]) = dr.Item("左軸番号") Then
                    Me.cbo左軸番号.SelectedIndex = [is]
                    Exit For
                End If
            Next [is]
            For [is] = 0 To mint軸図形数
                If mlng軸図形番号([is]) = dr.Item("右軸番号") Then
                    Me.cbo右軸番号.SelectedIndex = [is]
                    Exit For
                End If
            Next [is]
        End If
        ' The six welding check boxes are converted like the other check boxes. The weld radius
        ' text is filled after them, whatever they hold.
        Me.chk溶接左パイプ.Checked = dr.Item("溶接左パイプ")
        Me.chk溶接左外.Checked = dr.Item("溶接左外")
        Me.chk溶接左内.Checked = dr.Item("溶接左内")
        Me.chk溶接右パイプ.Checked = dr.Item("溶接右パイプ")
        Me.chk溶接右外.Checked = dr.Item("溶接右外")
        Me.chk溶接右内.Checked = dr.Item("溶接右内")
        txt溶接半径.Text = msng溶接半径.ToString("0.####")

        ' The names are fixed strings and are not read from the row.
        mstuバルーン.str名称 = "ロールバルーン設定"
        ' The Byte fields of the balloon settings are filled by implicit conversion, which throws
        ' an OverflowException outside 0 to 255, just as CByte does. The Single fields are
        ' narrowed as above.
        mstuバルーン.bytバルーン形状 = dr.Item("バルーン_バルーン形状")
        mstuバルーン.sng文字サイズ = dr.Item("バルーン_文字サイズ")
        mstuバルーン.sngバルーン半径 = dr.Item("バルーン_バルーン半径")
        mstuバルーン.byt矢印種類 = dr.Item("バルーン_矢印種類")
        mstuバルーン.sng矢印サイズ = dr.Item("バルーン_矢印サイズ")

        'TM_ロールハッチング名称, TM_ロールハッチングパターン, TM_ロールハッチング角度, TM_ロールハッチング尺度,(TM_ロールハッチング文字サイズ)
        mstuロールハッチング.str名称 = "ロールハッチング設定"
        ' The main and underlay hatching each read their own pattern, angle and scale, so they can
        ' differ.
        mstuロールハッチング.bytパターン = dr.Item("ハッチング_パターン")
        mstuロールハッチング.sng角度 = dr.Item("ハッチング_角度")
        mstuロールハッチング.sng尺度 = dr.Item("ハッチング_尺度")
        mstuロールハッチング.byt下巻パターン = dr.Item("下巻ハッチング_パターン")
        mstuロールハッチング.sng下巻角度 = dr.Item("下巻ハッチング_角度")
        mstuロールハッチング.sng下巻尺度 = dr.Item("下巻ハッチング_尺度")
        'TM_ロール特殊線名称, TM_ロール特殊線断面曲線有り, TM_ロール特殊線短縮線_幅, TM_ロール特殊線短縮線_余分長さ, TM_ロール特殊線断面曲線_幅, TM_ロール特殊線断面曲線_余分長さ)
        mstu特殊線.str名称 = "ロール特殊線設定"
        ' This is always True, whatever the row holds. The other special-line values come from the
        ' row.
        mstu特殊線.bln断面曲線有り = True
        ' The four special-line sizes come from the row, although the flag set above them is
        ' fixed.
        mstu特殊線.sng短縮線_幅 = dr.Item("短縮線_幅")
        mstu特殊線.sng短縮線_余分長さ = dr.Item("短縮線_余分長さ")
        mstu特殊線.sng断面曲線_幅 = dr.Item("断面曲線_幅")
        mstu特殊線.sng断面曲線_余分長さ = dr.Item("断面曲線_余分長さ")

        '追加
        mbytゴム巻左角処理 = CByte(dr.Item("ゴム巻左角処理"))
        msngゴム巻左角の大きさ = dr.Item("ゴム巻左角の大きさ")
        mbytゴム巻右角処理 = CByte(dr.Item("ゴム巻右角処理"))
        msngゴム巻右角の大きさ = dr.Item("ゴム巻右角の大きさ")
        mbyt左外角処理 = CByte(dr.Item("左外角処理"))
        msng左外角の大きさ = dr.Item("左外角の大きさ")
        mbyt右外角処理 = CByte(dr.Item("右外角処理"))
        msng右外角の大きさ = dr.Item("右外角の大きさ")
        mbyt左内角処理 = CByte(dr.Item("左内角処理"))
        msng左内角の大きさ = dr.Item("左内角の大きさ")
        mbyt左開先奥角処理 = CByte(dr.Item("左開先奥角処理"))
        msng左開先奥角の大きさ = dr.Item("左開先奥角の大きさ")
        mbyt左二段目開先手前角処理 = CByte(dr.Item("左二段目開先手前角処理"))
        msng左二段目開先手前角の大きさ = dr.Item("左二段目開先手前角の大きさ")
        mbyt左二段目開先奥角処理 = CByte(dr.Item("左二段目開先奥角処理"))
        msng左二段目開先奥角の大きさ = dr.Item("左二段目開先奥角の大きさ")
        mbyt中央左角処理 = CByte(dr.Item("中央左角処理"))
        msng中央左角の大きさ = dr.Item("中央左角の大きさ")
        mbyt右内角処理 = CByte(dr.Item("右内角処理"))
        msng右内角の大きさ = dr.Item("右内角の大きさ")
        mbyt右開先奥角処理 = CByte(dr.Item("右開先奥角処理"))
        msng右開先奥角の大きさ = dr.Item("右開先奥角の大きさ")
        mbyt右二段目開先手前角処理 = CByte(dr.Item("右二段目開先手前角処理"))
        msng右二段目開先手前角の大きさ = dr.Item("右二段目開先手前角の大きさ")
        mbyt右二段目開先奥角処理 = CByte(dr.Item("右二段目開先奥角処理"))
        msng右二段目開先奥角の大きさ = dr.Item("右二段目開先奥角の大きさ")
        mbyt中央右角処理 = CByte(dr.Item("中央右角処理"))
        msng中央右角の大きさ = dr.Item("中央右角の大きさ")

        'TM_ロール寸法読み込み
        If bln初期化 Then
            ' As with the first query, initialization reads the row with 図形番号 = 0 instead of the
            ' selected drawing.
            strDataSource = "SELECT * FROM TM_ロール寸法 WHERE 図形番号 = 0"
        Else
            strDataSource = "SELECT * FROM TM_ロール寸法 WHERE 図形番号 = " & gstu選択データ.lng図形番号
        End If
        ' A new adapter is created for the second query and, like the first, opens and closes the
        ' connection itself.
        das = New OleDb.OleDbDataAdapter(strDataSource, Connection)
        das.Fill(dst, "TM_ロール寸法")
        ' The view now points at the TM_ロール寸法 table, and dr is replaced below. Every read from
        ' here to the end comes from that row, including the finish symbol and text style
        ' settings.
        dv1.Table = dst.Tables("TM_ロール寸法")
        ' If TM_ロール寸法 has no row for the number, this index throws. By then, every control and
        ' field from TM_ロール has already been replaced, so the form is left partly loaded, and the
        ' Finally still clears the flag.
        dr = dv1(0) 'DataRow
        '☆寸法関係読み込み
        mstuゴム巻径寸法.str前文字 = IIf(IsDBNull(dr.Item("ゴム巻径寸法_前文字")) = True, "", dr.Item("ゴム巻径寸法_前文字"))
        ' IIf evaluates both arms before choosing, which is harmless because reading a column
        ' twice has no side effect. DBNull becomes an empty string, and any other value is
        ' converted to String for the field.
        mstuゴム巻径寸法.str中文字 = IIf(IsDBNull(dr.Item("ゴム巻径寸法_中文字")) = True, "", dr.Item("ゴム巻径寸法_中文字"))
        mstuゴム巻径寸法.str後文字 = IIf(IsDBNull(dr.Item("ゴム巻径寸法_後文字")) = True, "", dr.Item("ゴム巻径寸法_後文字"))
        mstuゴム巻径寸法.bln公差入力 = dr.Item("ゴム巻径寸法_公差入力")
        mstuゴム巻径寸法.byt規格_頭 = dr.Item("ゴム巻径寸法_規格_頭")
        mstuゴム巻径寸法.byt規格_数値 = dr.Item("ゴム巻径寸法_規格_数値")
        ' 公差, 上数値 and 下数値 are read for every dimension, both diameter and length. Only the
        ' diameter dimensions also read 公差入力, 規格_頭 and 規格_数値.
        mstuゴム巻径寸法.byt公差 = dr.Item("ゴム巻径寸法_公差")
        mstuゴム巻径寸法.sng上数値 = dr.Item("ゴム巻径寸法_上数値")
        mstuゴム巻径寸法.sng下数値 = dr.Item("ゴム巻径寸法_下数値")
        mstuゴム下巻径寸法.str前文字 = IIf(IsDBNull(dr.Item("ゴム下巻径寸法_前文字")) = True, "", dr.Item("ゴム下巻径寸法_前文字"))
        mstuゴム下巻径寸法.str中文字 = IIf(IsDBNull(dr.Item("ゴム下巻径寸法_中文字")) = True, "", dr.Item("ゴム下巻径寸法_中文字"))
        mstuゴム下巻径寸法.str後文字 = IIf(IsDBNull(dr.Item("ゴム下巻径寸法_後文字")) = True, "", dr.Item("ゴム下巻径寸法_後文字"))
        mstuゴム下巻径寸法.bln公差入力 = dr.Item("ゴム下巻径寸法_公差入力")
        mstuゴム下巻径寸法.byt規格_頭 = dr.Item("ゴム下巻径寸法_規格_頭")
        mstuゴム下巻径寸法.byt規格_数値 = dr.Item("ゴム下巻径寸法_規格_数値")
        mstuゴム下巻径寸法.byt公差 = dr.Item("ゴム下巻径寸法_公差")
        mstuゴム下巻径寸法.sng上数値 = dr.Item("ゴム下巻径寸法_上数値")
        mstuゴム下巻径寸法.sng下数値 = dr.Item("ゴム下巻径寸法_下数値")
        mstuゴム巻長さ寸法.str前文字 = IIf(IsDBNull(dr.Item("ゴム巻長さ寸法_前文字")) = True, "", dr.Item("ゴム巻長さ寸法_前文字"))
        mstuゴム巻長さ寸法.str中文字 = IIf(IsDBNull(dr.Item("ゴム巻長さ寸法_中文字")) = True, "", dr.Item("ゴム巻長さ寸法_中文字"))
        mstuゴム巻長さ寸法.str後文字 = IIf(IsDBNull(dr.Item("ゴム巻長さ寸法_後文字")) = True, "", dr.Item("ゴム巻長さ寸法_後文字"))
        ' Length dimensions read no 公差入力, 規格_頭 or 規格_数値 columns. Those fields keep whatever they
        ' held before this call.
        mstuゴム巻長さ寸法.byt公差 = dr.Item("ゴム巻長さ寸法_公差")
        mstuゴム巻長さ寸法.sng上数値 = dr.Item("ゴム巻長さ寸法_上数値")
        mstuゴム巻長さ寸法.sng下数値 = dr.Item("ゴム巻長さ寸法_下数値")
        mstu外径寸法.str前文字 = IIf(IsDBNull(dr.Item("外径寸法_前文字")) = True, "", dr.Item("外径寸法_前文字"))
        mstu外径寸法.str中文字 = IIf(IsDBNull(dr.Item("外径寸法_中文字")) = True, "", dr.Item("外径寸法_中文字"))
        mstu外径寸法.str後文字 = IIf(IsDBNull(dr.Item("外径寸法_後文字")) = True, "", dr.Item("外径寸法_後文字"))
        mstu外径寸法.bln公差入力 = dr.Item("外径寸法_公差入力")
        mstu外径寸法.byt規格_頭 = dr.Item("外径寸法_規格_頭")
        mstu外径寸法.byt規格_数値 = dr.Item("外径寸法_規格_数値")
        mstu外径寸法.byt公差 = dr.Item("外径寸法_公差")
        mstu外径寸法.sng上数値 = dr.Item("外径寸法_上数値")
        mstu外径寸法.sng下数値 = dr.Item("外径寸法_下数値")
        mstu内径寸法.str前文字 = IIf(IsDBNull(dr.Item("内径寸法_前文字")) = True, "", dr.Item("内径寸法_前文字"))
        mstu内径寸法.str中文字 = IIf(IsDBNull(dr.Item("内径寸法_中文字")) = True, "", dr.Item("内径寸法_中文字"))
        mstu内径寸法.str後文字 = IIf(IsDBNull(dr.Item("内径寸法_後文字")) = True, "", dr.Item("内径寸法_後文字"))
        mstu内径寸法.bln公差入力 = dr.Item("内径寸法_公差入力")
        mstu内径寸法.byt規格_頭 = dr.Item("内径寸法_規格_頭")
        mstu内径寸法.byt規格_数値 = dr.Item("内径寸法_規格_数値")
        mstu内径寸法.byt公差 = dr.Item("内径寸法_公差")
        mstu内径寸法.sng上数値 = dr.Item("内径寸法_上数値")
        mstu内径寸法.sng下数値 = dr.Item("内径寸法_下数値")
        ' 長さ寸法, 左開先長さ寸法, 右開先長さ寸法 and both second-stage length dimensions follow the six-column
        ' length pattern, like ゴム巻長さ寸法.
        mstu長さ寸法.str前文字 = IIf(IsDBNull(dr.Item("長さ寸法_前文字")) = True, "", dr.Item("長さ寸法_前文字"))
        mstu長さ寸法.str中文字 = IIf(IsDBNull(dr.Item("長さ寸法_中文字")) = True, "", dr.Item("長さ寸法_中文字"))
        mstu長さ寸法.str後文字 = IIf(IsDBNull(dr.Item("長さ寸法_後文字")) = True, "", dr.Item("長さ寸法_後文字"))
        mstu長さ寸法.byt公差 = dr.Item("長さ寸法_公差")
        mstu長さ寸法.sng上数値 = dr.Item("長さ寸法_上数値")
        mstu長さ寸法.sng下数値 = dr.Item("長さ寸法_下数値")
        mstu左開先径寸法.str前文字 = IIf(IsDBNull(dr.Item("左開先径寸法_前文字")) = True, "", dr.Item("左開先径寸法_前文字"))
        mstu左開先径寸法.str中文字 = IIf(IsDBNull(dr.Item("左開先径寸法_中文字")) = True, "", dr.Item("左開先径寸法_中文字"))
        mstu左開先径寸法.str後文字 = IIf(IsDBNull(dr.Item("左開先径寸法_後文字")) = True, "", dr.Item("左開先径寸法_後文字"))
        mstu左開先径寸法.bln公差入力 = dr.Item("左開先径寸法_公差入力")
        mstu左開先径寸法.byt規格_頭 = dr.Item("左開先径寸法_規格_頭")
        mstu左開先径寸法.byt規格_数値 = dr.Item("左開先径寸法_規格_数値")
        mstu左開先径寸法.byt公差 = dr.Item("左開先径寸法_公差")
        mstu左開先径寸法.sng上数値 = dr.Item("左開先径寸法_上数値")
        mstu左開先径寸法.sng下数値 = dr.Item("左開先径寸法_下数値")
        mstu左開先長さ寸法.str前文字 = IIf(IsDBNull(dr.Item("左開先長さ寸法_前文字")) = True, "", dr.Item("左開先長さ寸法_前文字"))
        mstu左開先長さ寸法.str中文字 = IIf(IsDBNull(dr.Item("左開先長さ寸法_中文字")) = True, "", dr.Item("左開先長さ寸法_中文字"))
        mstu左開先長さ寸法.str後文字 = IIf(IsDBNull(dr.Item("左開先長さ寸法_後文字")) = True, "", dr.Item("左開先長さ寸法_後文字"))
        mstu左開先長さ寸法.byt公差 = dr.Item("左開先長さ寸法_公差")
        mstu左開先長さ寸法.sng上数値 = dr.Item("左開先長さ寸法_上数値")
        mstu左開先長さ寸法.sng下数値 = dr.Item("左開先長さ寸法_下数値")
        mstu右開先径寸法.str前文字 = IIf(IsDBNull(dr.Item("右開先径寸法_前文字")) = True, "", dr.Item("右開先径寸法_前文字"))
        mstu右開先径寸法.str中文字 = IIf(IsDBNull(dr.Item("右開先径寸法_中文字")) = True, "", dr.Item("右開先径寸法_中文字"))
        mstu右開先径寸法.str後文字 = IIf(IsDBNull(dr.Item("右開先径寸法_後文字")) = True, "", dr.Item("右開先径寸法_後文字"))
        mstu右開先径寸法.bln公差入力 = dr.Item("右開先径寸法_公差入力")
        mstu右開先径寸法.byt規格_頭 = dr.Item("右開先径寸法_規格_頭")
        mstu右開先径寸法.byt規格_数値 = dr.Item("右開先径寸法_規格_数値")
        mstu右開先径寸法.byt公差 = dr.Item("右開先径寸法_公差")
        mstu右開先径寸法.sng上数値 = dr.Item("右開先径寸法_上数値")
        mstu右開先径寸法.sng下数値 = dr.Item("右開先径寸法_下数値")
        mstu右開先長さ寸法.str前文字 = IIf(IsDBNull(dr.Item("右開先長さ寸法_前文字")) = True, "", dr.Item("右開先長さ寸法_前文字"))
        mstu右開先長さ寸法.str中文字 = IIf(IsDBNull(dr.Item("右開先長さ寸法_中文字")) = True, "", dr.Item("右開先長さ寸法_中文字"))
        mstu右開先長さ寸法.str後文字 = IIf(IsDBNull(dr.Item("右開先長さ寸法_後文字")) = True, "", dr.Item("右開先長さ寸法_後文字"))
        mstu右開先長さ寸法.byt公差 = dr.Item("右開先長さ寸法_公差")
        mstu右開先長さ寸法.sng上数値 = dr.Item("右開先長さ寸法_上数値")
        mstu右開先長さ寸法.sng下数値 = dr.Item("右開先長さ寸法_下数値")
        ' The column and field prefixes here are 左二開先 and 右二開先, not the 左二段目開先 spelling used for
        ' the TM_ロール columns and controls. A renamed column must match this exact text.
        mstu左二開先径寸法.str前文字 = IIf(IsDBNull(dr.Item("左二開先径寸法_前文字")) = True, "", dr.Item("左二開先径寸法_前文字"))
        mstu左二開先径寸法.str中文字 = IIf(IsDBNull(dr.Item("左二開先径寸法_中文字")) = True, "", dr.Item("左二開先径寸法_中文字"))
        mstu左二開先径寸法.str後文字 = IIf(IsDBNull(dr.Item("左二開先径寸法_後文字")) = True, "", dr.Item("左二開先径寸法_後文字"))
        mstu左二開先径寸法.bln公差入力 = dr.Item("左二開先径寸法_公差入力")
        mstu左二開先径寸法.byt規格_頭 = dr.Item("左二開先径寸法_規格_頭")
        mstu左二開先径寸法.byt規格_数値 = dr.Item("左二開先径寸法_規格_数値")
        mstu左二開先径寸法.byt公差 = dr.Item("左二開先径寸法_公差")
        mstu左二開先径寸法.sng上数値 = dr.Item("左二開先径寸法_上数値")
        mstu左二開先径寸法.sng下数値 = dr.Item("左二開先径寸法_下数値")
        mstu左二開先長さ寸法.str前文字 = IIf(IsDBNull(dr.Item("左二開先長さ寸法_前文字")) = True, "", dr.Item("左二開先長さ寸法_前文字"))
        mstu左二開先長さ寸法.str中文字 = IIf(IsDBNull(dr.Item("左二開先長さ寸法_中文字")) = True, "", dr.Item("左二開先長さ寸法_中文字"))
        mstu左二開先長さ寸法.str後文字 = IIf(IsDBNull(dr.Item("左二開先長さ寸法_後文字")) = True, "", dr.Item("左二開先長さ寸法_後文字"))
        mstu左二開先長さ寸法.byt公差 = dr.Item("左二開先長さ寸法_公差")
        mstu左二開先長さ寸法.sng上数値 = dr.Item("左二開先長さ寸法_上数値")
        mstu左二開先長さ寸法.sng下数値 = dr.Item("左二開先長さ寸法_下数値")
        mstu右二開先径寸法.str前文字 = IIf(IsDBNull(dr.Item("右二開先径寸法_前文字")) = True, "", dr.Item("右二開先径寸法_前文字"))
        mstu右二開先径寸法.str中文字 = IIf(IsDBNull(dr.Item("右二開先径寸法_中文字")) = True, "", dr.Item("右二開先径寸法_中文字"))
        mstu右二開先径寸法.str後文字 = IIf(IsDBNull(dr.Item("右二開先径寸法_後文字")) = True, "", dr.Item("右二開先径寸法_後文字"))
        mstu右二開先径寸法.bln公差入力 = dr.Item("右二開先径寸法_公差入力")
        mstu右二開先径寸法.byt規格_頭 = dr.Item("右二開先径寸法_規格_頭")
        mstu右二開先径寸法.byt規格_数値 = dr.Item("右二開先径寸法_規格_数値")
        mstu右二開先径寸法.byt公差 = dr.Item("右二開先径寸法_公差")
        mstu右二開先径寸法.sng上数値 = dr.Item("右二開先径寸法_上数値")
        mstu右二開先径寸法.sng下数値 = dr.Item("右二開先径寸法_下数値")
        mstu右二開先長さ寸法.str前文字 = IIf(IsDBNull(dr.Item("右二開先長さ寸法_前文字")) = True, "", dr.Item("右二開先長さ寸法_前文字"))
        mstu右二開先長さ寸法.str中文字 = IIf(IsDBNull(dr.Item("右二開先長さ寸法_中文字")) = True, "", dr.Item("右二開先長さ寸法_中文字"))
        mstu右二開先長さ寸法.str後文字 = IIf(IsDBNull(dr.Item("右二開先長さ寸法_後文字")) = True, "", dr.Item("右二開先長さ寸法_後文字"))
        mstu右二開先長さ寸法.byt公差 = dr.Item("右二開先長さ寸法_公差")
        mstu右二開先長さ寸法.sng上数値 = dr.Item("右二開先長さ寸法_上数値")
        mstu右二開先長さ寸法.sng下数値 = dr.Item("右二開先長さ寸法_下数値")

        '仕上記号関係読み込み
        mstuゴム巻径仕上.bln使用 = dr.Item("ゴム巻径_仕上げ使用")
        ' Each finish block reads twelve columns in the same order: 仕上げ使用 into bln使用, then 記号数,
        ' 表記, 粗さ, 筋目方向 and 削り代出力, then 上 and 下 parameter, value and text. Only 上記述 and 下記述 are
        ' guarded against DBNull.
        mstuゴム巻径仕上.byt記号数 = dr.Item("ゴム巻径_記号数")
        mstuゴム巻径仕上.byt表記 = dr.Item("ゴム巻径_表記")
        mstuゴム巻径仕上.sng粗さ = dr.Item("ゴム巻径_粗さ")
        mstuゴム巻径仕上.byt筋目方向 = dr.Item("ゴム巻径_筋目方向")
        mstuゴム巻径仕上.bln削り代出力 = dr.Item("ゴム巻径_削り代出力")
        mstuゴム巻径仕上.byt上パラメータ = dr.Item("ゴム巻径_上パラメータ")
        mstuゴム巻径仕上.sng上数値 = dr.Item("ゴム巻径_上数値")
        ' As in the dimension blocks, a DBNull text becomes an empty string. The numeric
        ' neighbours throw on DBNull.
        mstuゴム巻径仕上.str上記述 = IIf(IsDBNull(dr.Item("ゴム巻径_上記述")) = True, "", dr.Item("ゴム巻径_上記述"))
        mstuゴム巻径仕上.byt下パラメータ = dr.Item("ゴム巻径_下パラメータ")
        mstuゴム巻径仕上.sng下数値 = dr.Item("ゴム巻径_下数値")
        mstuゴム巻径仕上.str下記述 = IIf(IsDBNull(dr.Item("ゴム巻径_下記述")) = True, "", dr.Item("ゴム巻径_下記述"))
        mstuゴム下巻径仕上.bln使用 = dr.Item("ゴム下巻径_仕上げ使用")
        mstuゴム下巻径仕上.byt記号数 = dr.Item("ゴム下巻径_記号数")
        mstuゴム下巻径仕上.byt表記 = dr.Item("ゴム下巻径_表記")
        mstuゴム下巻径仕上.sng粗さ = dr.Item("ゴム下巻径_粗さ")
        mstuゴム下巻径仕上.byt筋目方向 = dr.Item("ゴム下巻径_筋目方向")
        mstuゴム下巻径仕上.bln削り代出力 = dr.Item("ゴム下巻径_削り代出力")
        mstuゴム下巻径仕上.byt上パラメータ = dr.Item("ゴム下巻径_上パラメータ")
        mstuゴム下巻径仕上.sng上数値 = dr.Item("ゴム下巻径_上数値")
        mstuゴム下巻径仕上.str上記述 = IIf(IsDBNull(dr.Item("ゴム下巻径_上記述")) = True, "", dr.Item("ゴム下巻径_上記述"))
        mstuゴム下巻径仕上.byt下パラメータ = dr.Item("ゴム下巻径_下パラメータ")
        mstuゴム下巻径仕上.sng下数値 = dr.Item("ゴム下巻径_下数値")
        mstuゴム下巻径仕上.str下記述 = IIf(IsDBNull(dr.Item("ゴム下巻径_下記述")) = True, "", dr.Item("ゴム下巻径_下記述"))
        mstu外径仕上.bln使用 = dr.Item("外径_仕上げ使用")
        mstu外径仕上.byt記号数 = dr.Item("外径_記号数")
        mstu外径仕上.byt表記 = dr.Item("外径_表記")
        mstu外径仕上.sng粗さ = dr.Item("外径_粗さ")
        mstu外径仕上.byt筋目方向 = dr.Item("外径_筋目方向")
        mstu外径仕上.bln削り代出力 = dr.Item("外径_削り代出力")
        mstu外径仕上.byt上パラメータ = dr.Item("外径_上パラメータ")
        mstu外径仕上.sng上数値 = dr.Item("外径_上数値")
        mstu外径仕上.str上記述 = IIf(IsDBNull(dr.Item("外径_上記述")) = True, "", dr.Item("外径_上記述"))
        mstu外径仕上.byt下パラメータ = dr.Item("外径_下パラメータ")
        mstu外径仕上.sng下数値 = dr.Item("外径_下数値")
        mstu外径仕上.str下記述 = IIf(IsDBNull(dr.Item("外径_下記述")) = True, "", dr.Item("外径_下記述"))
        mstu内径仕上.bln使用 = dr.Item("内径_仕上げ使用")
        mstu内径仕上.byt記号数 = dr.Item("内径_記号数")
        mstu内径仕上.byt表記 = dr.Item("内径_表記")
        mstu内径仕上.sng粗さ = dr.Item("内径_粗さ")
        mstu内径仕上.byt筋目方向 = dr.Item("内径_筋目方向")
        mstu内径仕上.bln削り代出力 = dr.Item("内径_削り代出力")
        mstu内径仕上.byt上パラメータ = dr.Item("内径_上パラメータ")
        mstu内径仕上.sng上数値 = dr.Item("内径_上数値")
        mstu内径仕上.str上記述 = IIf(IsDBNull(dr.Item("内径_上記述")) = True, "", dr.Item("内径_上記述"))
        mstu内径仕上.byt下パラメータ = dr.Item("内径_下パラメータ")
        mstu内径仕上.sng下数値 = dr.Item("内径_下数値")
        mstu内径仕上.str下記述 = IIf(IsDBNull(dr.Item("内径_下記述")) = True, "", dr.Item("内径_下記述"))
        mstu左開先径仕上.bln使用 = dr.Item("左開先径_仕上げ使用")
        mstu左開先径仕上.byt記号数 = dr.Item("左開先径_記号数")
        mstu左開先径仕上.byt表記 = dr.Item("左開先径_表記")
        mstu左開先径仕上.sng粗さ = dr.Item("左開先径_粗さ")
        mstu左開先径仕上.byt筋目方向 = dr.Item("左開先径_筋目方向")
        mstu左開先径仕上.bln削り代出力 = dr.Item("左開先径_削り代出力")
        mstu左開先径仕上.byt上パラメータ = dr.Item("左開先径_上パラメータ")
        mstu左開先径仕上.sng上数値 = dr.Item("左開先径_上数値")
        mstu左開先径仕上.str上記述 = IIf(IsDBNull(dr.Item("左開先径_上記述")) = True, "", dr.Item("左開先径_上記述"))
        mstu左開先径仕上.byt下パラメータ = dr.Item("左開先径_下パラメータ")
        mstu左開先径仕上.sng下数値 = dr.Item("左開先径_下数値")
        mstu左開先径仕上.str下記述 = IIf(IsDBNull(dr.Item("左開先径_下記述")) = True, "", dr.Item("左開先径_下記述"))
        mstu右開先径仕上.bln使用 = dr.Item("右開先径_仕上げ使用")
        mstu右開先径仕上.byt記号数 = dr.Item("右開先径_記号数")
        mstu右開先径仕上.byt表記 = dr.Item("右開先径_表記")
        mstu右開先径仕上.sng粗さ = dr.Item("右開先径_粗さ")
        mstu右開先径仕上.byt筋目方向 = dr.Item("右開先径_筋目方向")
        mstu右開先径仕上.bln削り代出力 = dr.Item("右開先径_削り代出力")
        mstu右開先径仕上.byt上パラメータ = dr.Item("右開先径_上パラメータ")
        mstu右開先径仕上.sng上数値 = dr.Item("右開先径_上数値")
        mstu右開先径仕上.str上記述 = IIf(IsDBNull(dr.Item("右開先径_上記述")) = True, "", dr.Item("右開先径_上記述"))
        mstu右開先径仕上.byt下パラメータ = dr.Item("右開先径_下パラメータ")
        mstu右開先径仕上.sng下数値 = dr.Item("右開先径_下数値")
        mstu右開先径仕上.str下記述 = IIf(IsDBNull(dr.Item("右開先径_下記述")) = True, "", dr.Item("右開先径_下記述"))
        mstu左二開先径仕上.bln使用 = dr.Item("左二開先径_仕上げ使用")
        mstu左二開先径仕上.byt記号数 = dr.Item("左二開先径_記号数")
        mstu左二開先径仕上.byt表記 = dr.Item("左二開先径_表記")
        mstu左二開先径仕上.sng粗さ = dr.Item("左二開先径_粗さ")
        mstu左二開先径仕上.byt筋目方向 = dr.Item("左二開先径_筋目方向")
        mstu左二開先径仕上.bln削り代出力 = dr.Item("左二開先径_削り代出力")
        mstu左二開先径仕上.byt上パラメータ = dr.Item("左二開先径_上パラメータ")
        mstu左二開先径仕上.sng上数値 = dr.Item("左二開先径_上数値")
        mstu左二開先径仕上.str上記述 = IIf(IsDBNull(dr.Item("左二開先径_上記述")) = True, "", dr.Item("左二開先径_上記述"))
        mstu左二開先径仕上.byt下パラメータ = dr.Item("左二開先径_下パラメータ")
        mstu左二開先径仕上.sng下数値 = dr.Item("左二開先径_下数値")
        mstu左二開先径仕上.str下記述 = IIf(IsDBNull(dr.Item("左二開先径_下記述")) = True, "", dr.Item("左二開先径_下記述"))
        mstu右二開先径仕上.bln使用 = dr.Item("右二開先径_仕上げ使用")
        mstu右二開先径仕上.byt記号数 = dr.Item("右二開先径_記号数")
        mstu右二開先径仕上.byt表記 = dr.Item("右二開先径_表記")
        mstu右二開先径仕上.sng粗さ = dr.Item("右二開先径_粗さ")
        mstu右二開先径仕上.byt筋目方向 = dr.Item("右二開先径_筋目方向")
        mstu右二開先径仕上.bln削り代出力 = dr.Item("右二開先径_削り代出力")
        mstu右二開先径仕上.byt上パラメータ = dr.Item("右二開先径_上パラメータ")
        mstu右二開先径仕上.sng上数値 = dr.Item("右二開先径_上数値")
        mstu右二開先径仕上.str上記述 = IIf(IsDBNull(dr.Item("右二開先径_上記述")) = True, "", dr.Item("右二開先径_上記述"))
        mstu右二開先径仕上.byt下パラメータ = dr.Item("右二開先径_下パラメータ")
        mstu右二開先径仕上.sng下数値 = dr.Item("右二開先径_下数値")
        mstu右二開先径仕上.str下記述 = IIf(IsDBNull(dr.Item("右二開先径_下記述")) = True, "", dr.Item("右二開先径_下記述"))
        ' 左側面 and 右側面 have finish blocks but no dimension block above. No length dimension has a
        ' finish block.
        mstu左側面仕上.bln使用 = dr.Item("左側面_仕上げ使用")
        mstu左側面仕上.byt記号数 = dr.Item("左側面_記号数")
        mstu左側面仕上.byt表記 = dr.Item("左側面_表記")
        mstu左側面仕上.sng粗さ = dr.Item("左側面_粗さ")
        mstu左側面仕上.byt筋目方向 = dr.Item("左側面_筋目方向")
        mstu左側面仕上.bln削り代出力 = dr.Item("左側面_削り代出力")
        mstu左側面仕上.byt上パラメータ = dr.Item("左側面_上パラメータ")
        mstu左側面仕上.sng上数値 = dr.Item("左側面_上数値")
        mstu左側面仕上.str上記述 = IIf(IsDBNull(dr.Item("左側面_上記述")) = True, "", dr.Item("左側面_上記述"))
        mstu左側面仕上.byt下パラメータ = dr.Item("左側面_下パラメータ")
        mstu左側面仕上.sng下数値 = dr.Item("左側面_下数値")
        mstu左側面仕上.str下記述 = IIf(IsDBNull(dr.Item("左側面_下記述")) = True, "", dr.Item("左側面_下記述"))
        mstu右側面仕上.bln使用 = dr.Item("右側面_仕上げ使用")
        mstu右側面仕上.byt記号数 = dr.Item("右側面_記号数")
        mstu右側面仕上.byt表記 = dr.Item("右側面_表記")
        mstu右側面仕上.sng粗さ = dr.Item("右側面_粗さ")
        mstu右側面仕上.byt筋目方向 = dr.Item("右側面_筋目方向")
        mstu右側面仕上.bln削り代出力 = dr.Item("右側面_削り代出力")
        mstu右側面仕上.byt上パラメータ = dr.Item("右側面_上パラメータ")
        mstu右側面仕上.sng上数値 = dr.Item("右側面_上数値")
        mstu右側面仕上.str上記述 = IIf(IsDBNull(dr.Item("右側面_上記述")) = True, "", dr.Item("右側面_上記述"))
        mstu右側面仕上.byt下パラメータ = dr.Item("右側面_下パラメータ")
        mstu右側面仕上.sng下数値 = dr.Item("右側面_下数値")
        mstu右側面仕上.str下記述 = IIf(IsDBNull(dr.Item("右側面_下記述")) = True, "", dr.Item("右側面_下記述"))

        ' The general dimension style reads eight values. It is the only style here with line
        ' extension, origin offset and extension line lengths.
        mstu寸法.sng文字サイズ = dr.Item("寸法_文字サイズ")
        mstu寸法.sng文字サイズ尺度 = dr.Item("寸法_文字サイズ尺度")
        mstu寸法.sng文字オフセット = dr.Item("寸法_文字オフセット")
        mstu寸法.byt矢印種類 = dr.Item("寸法_矢印種類")
        mstu寸法.sng矢印サイズ = dr.Item("寸法_矢印サイズ")
        mstu寸法.sng寸法線延長長さ = dr.Item("寸法_寸法線延長長さ")
        mstu寸法.sng起点オフセット = dr.Item("寸法_起点オフセット")
        mstu寸法.sng延長線長さ = dr.Item("寸法_延長線長さ")

        ' The leader style reads five values: text size, text scale, text offset, arrow type and
        ' arrow size.
        mstu引出線.sng文字サイズ = dr.Item("引出線_文字サイズ")
        mstu引出線.sng文字サイズ尺度 = dr.Item("引出線_文字サイズ尺度")
        mstu引出線.sng文字オフセット = dr.Item("引出線_文字オフセット")
        mstu引出線.byt矢印種類 = dr.Item("引出線_矢印種類")
        mstu引出線.sng矢印サイズ = dr.Item("引出線_矢印サイズ")

        ' The chamfer dimension style has no text size scale, unlike the general and leader
        ' styles.
        mstu面取り寸法.sng文字サイズ = dr.Item("面取り寸法_文字サイズ")
        mstu面取り寸法.sng文字オフセット = dr.Item("面取り寸法_文字オフセット")
        mstu面取り寸法.byt矢印種類 = dr.Item("面取り寸法_矢印種類")
        mstu面取り寸法.sng矢印サイズ = dr.Item("面取り寸法_矢印サイズ")

        '仕上記号関係読み込み
        mstu仕上記号.sng文字サイズ = dr.Item("仕上_文字サイズ")
        ' The finish symbol style reads three Single values, all from the TM_ロール寸法 row.
        mstu仕上記号.sng文字オフセット = dr.Item("仕上_文字オフセット")
        mstu仕上記号.sng記号サイズ = dr.Item("仕上_記号サイズ")

        '初期化時にはTM_ロール穴・TM_ロールスナップの該当データを削除する。
        If bln初期化 Then
            ' Open throws if the connection is already open. The two deletes share no transaction,
            ' so if the second one fails, the first stays committed; Close still runs.
            Connection.Open()
            Try
                ' The deletes use gstu選択データ.lng図形番号, not 0. Initialization therefore loads
                ' defaults from row 0 while removing the hole and snap rows of the selected
                ' drawing.
                cmd = New OleDb.OleDbCommand("DELETE * FROM [TM_ロール穴] WHERE [図形番号] = " & gstu選択データ.lng図形番号 & ";", Connection)
                ' The affected row count is not checked, so a drawing with no hole rows deletes
                ' nothing and continues to the snap table.
                cmd.ExecuteNonQuery()
                cmd = New OleDb.OleDbCommand("DELETE * FROM [TM_ロールスナップ] WHERE [図形番号] = " & gstu選択データ.lng図形番号 & ";", Connection)
                cmd.ExecuteNonQuery()
            Finally
                ' Close runs whether or not the deletes succeed. A failure then passes to the
                ' outer Finally, which clears the flag and rethrows to the caller.
                Connection.Close()
            End Try
        End If

        Finally
        ' This is cleared only here, after the optional deletes, so those deletes also run with
        ' the flag set.
        mblnイベント停止 = False
        End Try

    End Sub

End Class
