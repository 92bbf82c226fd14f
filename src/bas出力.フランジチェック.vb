' Validates one flange definition, looked up by figure number in TM_フランジ, and works out the sizes
' a later drawing step needs. The main row is checked for consistent diameters, lengths and corner
' treatments. The snap-ring grooves from TM_フランジスナップ and the holes from TM_フランジ穴 are then checked
' against that geometry, and each hole diameter is passed to フランジ穴判定. When dimensioning is on, it
' then measures the margins that dimension text and hole leaders add around the front, side and
' back views, and sums them into an overall width and height. Results go back through the ByRef
' structure; a failed rule shows a message box and returns False, and the global cancel flag is
' polled between stages.
Option Strict Off
Option Explicit On

Partial Module bas出力
    ''' <summary>
    ''' The caller fills stuフランジチェック with the message prefix and caption, the roll-output switch
    ''' with its roll diameters and lengths, and the shaft flags. On True the same structure carries
    ''' back diameters, step widths, dimension counts, leader rows, view reference offsets and the
    ''' overall size. On False some fields may already hold new values, because 内径有り, bearing data
    ''' and the main diameters are stored before later checks can still fail.
    ''' </summary>
    Public Function フランジチェック(ByVal lng図形番号 As Long, ByRef stuフランジチェック As bas共通変数.フランジチェック用) As Boolean

        '機能      : フランジのチェックをして寸法を計算する
        '返り値    : 正常に終了した場合(True),中断の場合(False)

        Dim adoコネクション As New OleDb.OleDbConnection
        Dim adoDataAdapter1 As OleDb.OleDbDataAdapter
        Dim adoDataAdapter2 As OleDb.OleDbDataAdapter
        Dim adoCommandBuilder As New OleDb.OleDbCommandBuilder
        Dim adoDataSet1 As New DataSet
        Dim dataView1 As New DataView
        Dim dataView2 As New DataView
        Dim dataRowView1 As DataRowView
        Dim stuTM_寸法 As bas共通変数.寸法
        Dim stu角処理 As 角処理用
        Dim stu角処理結果 As 角処理結果
        ' Holds five groove entries, indices 0 to 4, filled in 番号 order; later passes look back at
        ' lower indices to find grooves on the same step.
        Dim stuTM_フランジスナップ(4) As bas共通変数.スナップ渡し
        Dim stuTM_フランジ穴(9) As bas共通変数.ネジ穴出力
        ' Scratch lists rebuilt for each view from the holes that face it; position in these lists
        ' decides whether a hole's leader goes above or below the part.
        Dim lng穴番号(9) As Long
        Dim sng穴PCD(9) As Single
        ' Marks which drawing quadrant already holds a leader; only indices 1 to 4 are used, and
        ' they are reset before each front or back hole pass.
        Dim bln象限使用(4) As Boolean
        Dim frmダミー1 As frmダミー
        Dim lngl As Long
        Dim lngl2 As Long
        Dim bytb As Byte
        Dim bytb2 As Byte
        Dim bytb穴 As Byte
        Dim bytb穴PCD数 As Byte
        Dim byt象限 As Byte
        Dim bytスナップ数 As Byte
        Dim bln結果 As Boolean
        Dim bln判定 As Boolean
        Dim bln象限取得 As Boolean
        Dim strフランジ穴判定結果 As String = ""
        Dim strベアリング型式 As String = ""
        Dim strネジ表記1 As String = ""
        Dim strネジ表記2 As String = ""
        ' Each of these eleven flags turns True when the matching dimension carries a printable
        ' tolerance; a flagged dimension is later sized with the wider sng文字X間隔, either through
        ' the tolerance counts or directly in the upper and lower bands of the side view.
        Dim blnb上外径寸法 As Boolean = False
        Dim blnc上内径寸法 As Boolean = False
        Dim blne上全長寸法 As Boolean = False
        Dim blnf上鍔外径寸法 As Boolean = False
        Dim blng上ハメ込み摘要公差 As Boolean = False
        Dim blng上ハメ込み摘要寸法 As Boolean = False
        Dim blnp下内径寸法 As Boolean = False
        Dim blnr下中径寸法 As Boolean = False
        Dim blnb下外径寸法 As Boolean = False
        Dim blnc下内径寸法 As Boolean = False
        Dim blne下全長寸法 As Boolean = False
        Dim sng文字Y間隔 As Single
        Dim sng文字X間隔 As Single
        Dim sng寸法水平幅 As Single
        Dim sngデータ1 As Single
        Dim sngデータ2 As Single
        Dim sngデータ3 As Single
        Dim sng開先長さ As Single
        Dim sng二段目長さ As Single
        Dim sng中繰りまでのX As Single
        Dim sngハメ外長 As Single
        Dim sngハメ内長 As Single
        Dim sng最大径 As Single
        Dim sng最小径 As Single
        Dim sng開先最大径 As Single
        Dim sng中繰り最大径 As Single
        Dim sng外径長さ As Single
        Dim bln鍔適合 As Boolean
        Dim bln下寸法必要 As Boolean
        Dim byt内寸法数 As Byte
        Dim byt内許容寸法数 As Byte
        Dim byt外寸法数 As Byte
        Dim byt外許容寸法数 As Byte
        Dim byt外上引出線段数 As Byte
        Dim byt外下引出線段数 As Byte
        Dim byt内上引出線段数 As Byte
        Dim byt内下引出線段数 As Byte
        Dim sng側面外引出線余分 As Single
        Dim bln外径寸法使用 As Boolean
        Dim bln鍔径寸法使用 As Boolean
        Dim bln全長寸法使用 As Boolean
        Dim bln鍔長さ寸法使用 As Boolean
        Dim blnハメコミ長さ寸法使用 As Boolean
        Dim sngベアリング幅 As Single
        Dim sngベアリング内径 As Single
        Dim blnスナップ公差 As Boolean
        Dim blnベアリング使用 As Boolean
        Dim blnスナップ有り As Boolean
        Dim sngスナップ溝径 As Single
        Dim sngスナップ基準までの距離 As Single
        Dim sngスナップ基準寸法径 As Single
        Dim sngスナップ開始までの距離 As Single
        Dim sngスナップ終了までの距離 As Single
        Dim sngスナップ数値1 As Single
        Dim sngスナップ数値2 As Single
        Dim sngスナップ数値3 As Single
        Dim sngスナップ溝幅 As Single
        Dim sngスナップ数値5 As Single
        Dim sngスナップ数値6 As Single
        Dim sngスナップ数値7 As Single
        Dim sngスナップ数値8 As Single
        Dim sng上穴用余分 As Single
        Dim sng正面横幅 As Single
        Dim sng正面縦幅 As Single
        Dim sng側面横幅 As Single
        Dim sng側面縦幅 As Single
        Dim sng裏面横幅 As Single
        Dim sng裏面縦幅 As Single
        Dim sng計算横幅 As Single
        Dim sng計算縦幅 As Single
        Dim sng正面基準までの幅 As Single
        Dim sng側面基準までの幅 As Single
        Dim sng裏面基準までの幅 As Single
        Dim bln正面図 As Boolean
        Dim bln側面図 As Boolean
        Dim bln裏面図 As Boolean
        Dim bln正面基準側引出線 As Boolean
        Dim bln正面反対側引出線 As Boolean
        Dim bln裏面基準側引出線 As Boolean
        Dim bln裏面反対側引出線 As Boolean
        Dim bln内寸法あり As Boolean
        Dim bln外寸法あり As Boolean
        Dim sng文字高さ As Single
        Dim sng右側幅 As Single
        Dim sng左側幅 As Single
        Dim sng上側幅 As Single
        Dim sng下側幅 As Single
        Dim sng開始角度 As Single
        Dim sng角度 As Single
        Dim sng穴外端距離 As Single
        Dim sng計算幅 As Single
        Dim sng計算段差 As Single
        Dim sng引出線余白 As Single
        Dim sng引出線幅 As Single
        Dim sng引出線高さ As Single
        Dim sng外寸法幅 As Single
        Dim sng内寸法幅 As Single
        Dim sng外側段径1 As Single
        Dim sng外側段径2 As Single
        Dim sng外側段長1 As Single
        Dim sng外側段長2 As Single
        Dim sng内側段径1 As Single
        Dim sng内側段径2 As Single
        Dim sng内側段長1 As Single
        Dim sng内側段長2 As Single

        ' The data adapters open and close this connection themselves during Fill, so no explicit
        ' Open or Close is needed.
        adoコネクション.ConnectionString = bas共通変数.gstr接続文字列

        'フランジテーブルの定義
        adoDataAdapter1 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ" & " WHERE 図形番号 = " & CStr(lng図形番号) & ";", adoコネクション)
        adoDataAdapter1.Fill(adoDataSet1, "TM_フランジ")

        dataView1.Table = adoDataSet1.Tables("TM_フランジ")

        ' A missing flange row is reported as critical with a fixed caption; the later checks
        ' build their messages from strエラー付加 and strエラー場所 instead.
        If (dataView1.Count = 0) Then
            bas共通変数.Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

        ' Only the first matching row is used; with Option Strict Off each column below is
        ' converted implicitly from Object to the declared type.
        dataRowView1 = dataView1(0)

        Dim blnb基準点1 As Boolean = dataRowView1("基準点1")
        Dim bytb作図種類 As Byte = dataRowView1("作図種類")
        Dim sng図間距離 As Single = dataRowView1("図間距離")
        Dim sng外径 As Single = dataRowView1("外径")
        Dim sng内径 As Single = dataRowView1("内径")
        Dim sng全長 As Single = dataRowView1("全長")
        Dim blng鍔使用 As Boolean = dataRowView1("鍔使用")
        Dim sng鍔径 As Single = dataRowView1("鍔径")
        Dim sng鍔長さ As Single = dataRowView1("鍔長さ")
        Dim blnf二段内径使用 As Boolean = dataRowView1("二段内径使用")
        Dim sng二段目内径 As Single = dataRowView1("二段目内径")
        Dim sng一段目長さ As Single = dataRowView1("一段目長さ")
        Dim blnf中繰り使用 As Boolean = dataRowView1("中繰り使用")
        Dim sng中繰り径 As Single = dataRowView1("中繰り径")
        Dim sng中繰り長さ As Single = dataRowView1("中繰り長さ")
        Dim bln前段から斜め As Boolean = dataRowView1("前段から斜め")
        Dim bln基準線使用 As Boolean = dataRowView1("基準線使用")
        Dim sng余分長さ As Single = dataRowView1("余分長さ")
        Dim blna寸法使用 As Boolean = dataRowView1("寸法使用")
        Dim sng寸法開始縦余分 As Single = dataRowView1("寸法開始縦余分")
        Dim sng寸法開始横余分 As Single = dataRowView1("寸法開始横余分")
        Dim sng寸法間余分 As Single = dataRowView1("寸法間余分")
        Dim bytb材質番号 As Byte = dataRowView1("材質番号")
        Dim sng比重 As Single = dataRowView1("比重")
        Dim bytb左外角処理 As Byte = dataRowView1("左外角処理")
        Dim sng左外角の大きさ As Single = dataRowView1("左外角の大きさ")
        Dim bytb左内角処理 As Byte = dataRowView1("左内角処理")
        Dim sng左内角の大きさ As Single = dataRowView1("左内角の大きさ")
        Dim bytb右外角処理 As Byte = dataRowView1("右外角処理")
        Dim sng右外角の大きさ As Single = dataRowView1("右外角の大きさ")
        Dim bytb右内角処理 As Byte = dataRowView1("右内角処理")
        Dim sng右内角の大きさ As Single = dataRowView1("右内角の大きさ")
        Dim bytb一段目奥角処理 As Byte = dataRowView1("一段目奥角処理")
        Dim sng一段目奥角の大きさ As Single = dataRowView1("一段目奥角の大きさ")
        Dim bytb中繰り奥角処理 As Byte = dataRowView1("中繰り奥角処理")
        Dim sng中繰り奥角の大きさ As Single = dataRowView1("中繰り奥角の大きさ")
        Dim bytb二段目左角処理 As Byte = dataRowView1("二段目左角処理")
        Dim sng二段目左角の大きさ As Single = dataRowView1("二段目左角の大きさ")
        Dim bytb二段目右角処理 As Byte = dataRowView1("二段目右角処理")
        Dim sng二段目右角の大きさ As Single = dataRowView1("二段目右角の大きさ")
        Dim bytb鍔右外角処理 As Byte = dataRowView1("鍔右外角処理")
        Dim sng鍔右外角の大きさ As Single = dataRowView1("鍔右外角の大きさ")
        Dim bytb鍔右内角処理 As Byte = dataRowView1("鍔右内角処理")
        Dim sng鍔右内角の大きさ As Single = dataRowView1("鍔右内角の大きさ")
        ' A tolerance counts as printable in two ways: when a standard fit is entered, its head
        ' code must be neither 0 nor 12; otherwise the tolerance type must be 2 and the upper and
        ' lower values must not cancel. For example, upper 0.05 and lower -0.05 add to 0, so that
        ' diameter is sized as a plain dimension even though both values are set.
        If (dataRowView1("外径寸法_公差入力") = True) Then
            If (dataRowView1("外径寸法_規格_頭") <> 0) And (dataRowView1("外径寸法_規格_頭") <> 12) Then
                blnb上外径寸法 = True
            End If
        ElseIf (dataRowView1("外径寸法_公差") = 2) Then
            If (dataRowView1("外径寸法_上数値") + dataRowView1("外径寸法_下数値") <> 0) Then
                blnb上外径寸法 = True
            End If
        End If
        If (dataRowView1("内径寸法_公差入力") = True) Then
            If (dataRowView1("内径寸法_規格_頭") <> 0) And (dataRowView1("内径寸法_規格_頭") <> 12) Then
                blnc上内径寸法 = True
            End If
        ElseIf (dataRowView1("内径寸法_公差") = 2) Then
            If (dataRowView1("内径寸法_上数値") + dataRowView1("内径寸法_下数値") <> 0) Then
                blnc上内径寸法 = True
            End If
        End If
        ' Overall length has no standard-fit path, so only the type-2 numeric test applies; the
        ' same holds for each length further down.
        If (dataRowView1("全長寸法_公差") = 2) Then
            If (dataRowView1("全長寸法_上数値") + dataRowView1("全長寸法_下数値") <> 0) Then
                blne上全長寸法 = True
            End If
        End If
        If (dataRowView1("鍔径寸法_公差入力") = True) Then
            If (dataRowView1("鍔径寸法_規格_頭") <> 0) And (dataRowView1("鍔径寸法_規格_頭") <> 12) Then
                blnf上鍔外径寸法 = True
            End If
        ElseIf (dataRowView1("鍔径寸法_公差") = 2) Then
            If (dataRowView1("鍔径寸法_上数値") + dataRowView1("鍔径寸法_下数値") <> 0) Then
                blnf上鍔外径寸法 = True
            End If
        End If
        ' The collar-length tolerance sets blng上ハメ込み摘要公差 and the fit-length tolerance sets
        ' blng上ハメ込み摘要寸法; both are read only together, as one condition, when the upper band above
        ' the side view is sized.
        If (dataRowView1("鍔長さ寸法_公差") = 2) Then
            If (dataRowView1("鍔長さ寸法_上数値") + dataRowView1("鍔長さ寸法_下数値") <> 0) Then
                blng上ハメ込み摘要公差 = True
            End If
        End If
        If (dataRowView1("ハメ込み長さ寸法_公差") = 2) Then
            If (dataRowView1("ハメ込み長さ寸法_上数値") + dataRowView1("ハメ込み長さ寸法_下数値") <> 0) Then
                blng上ハメ込み摘要寸法 = True
            End If
        End If
        ' The first-step, second-step and counterbore length tolerances set blnp下内径寸法, blnb下外径寸法
        ' and blne下全長寸法; these three are read only as one condition that widens the lower band
        ' below the side view.
        If (dataRowView1("一段目長さ寸法_公差") = 2) Then
            If (dataRowView1("一段目長さ寸法_上数値") + dataRowView1("一段目長さ寸法_下数値") <> 0) Then
                blnp下内径寸法 = True
            End If
        End If
        ' The second-bore tolerance sets blnr下中径寸法, which is counted on whichever side of the side
        ' view that diameter ends up dimensioned.
        If (dataRowView1("二段目内径寸法_公差入力") = True) Then
            If (dataRowView1("二段目内径寸法_規格_頭") <> 0) And (dataRowView1("二段目内径寸法_規格_頭") <> 12) Then
                blnr下中径寸法 = True
            End If
        ElseIf (dataRowView1("二段目内径寸法_公差") = 2) Then
            If (dataRowView1("二段目内径寸法_上数値") + dataRowView1("二段目内径寸法_下数値") <> 0) Then
                blnr下中径寸法 = True
            End If
        End If
        If (dataRowView1("二段目長さ寸法_公差") = 2) Then
            If (dataRowView1("二段目長さ寸法_上数値") + dataRowView1("二段目長さ寸法_下数値") <> 0) Then
                blnb下外径寸法 = True
            End If
        End If
        ' The counterbore diameter tolerance sets blnc下内径寸法, counted on the inner side of the side
        ' view.
        If (dataRowView1("中繰り径寸法_公差入力") = True) Then
            If (dataRowView1("中繰り径寸法_規格_頭") <> 0) And (dataRowView1("中繰り径寸法_規格_頭") <> 12) Then
                blnc下内径寸法 = True
            End If
        ElseIf (dataRowView1("中繰り径寸法_公差") = 2) Then
            If (dataRowView1("中繰り径寸法_上数値") + dataRowView1("中繰り径寸法_下数値") <> 0) Then
                blnc下内径寸法 = True
            End If
        End If
        If (dataRowView1("中繰り長さ寸法_公差") = 2) Then
            If (dataRowView1("中繰り長さ寸法_上数値") + dataRowView1("中繰り長さ寸法_下数値") <> 0) Then
                blne下全長寸法 = True
            End If
        End If

        '寸法の利用情報を初期化
        stuTM_寸法.str名称 = ""
        ' The dimension style starts from the row's own columns; the branch below may replace part
        ' or all of it.
        stuTM_寸法.sng文字サイズ = dataRowView1("寸法_文字サイズ")
        stuTM_寸法.sng文字サイズ尺度 = dataRowView1("寸法_文字サイズ尺度")
        stuTM_寸法.sng文字オフセット = dataRowView1("寸法_文字オフセット")
        stuTM_寸法.byt矢印種類 = dataRowView1("寸法_矢印種類")
        stuTM_寸法.sng寸法線延長長さ = dataRowView1("寸法_寸法線延長長さ")
        stuTM_寸法.sng矢印サイズ = dataRowView1("寸法_矢印サイズ")
        stuTM_寸法.sng起点オフセット = dataRowView1("寸法_起点オフセット")
        stuTM_寸法.sng延長線長さ = dataRowView1("寸法_延長線長さ")

        ' Roll output replaces the whole style, name included, with the shared roll style.
        ' Otherwise a positive 一括寸法 selects a shared style by 1-based number, so 一括寸法 = 3 reads
        ' entry 2 of gstu一括寸法, and only the eight size and arrow fields are copied. A value of 0
        ' keeps the row's own style.
        If stuフランジチェック.bln付属出力 Then
            '使用標準寸法にセットする
            stuTM_寸法 = bas共通変数.gstuロール寸法
        ElseIf (dataRowView1("一括寸法") > 0) Then
            stuTM_寸法.sng文字サイズ = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_文字サイズ
            stuTM_寸法.sng文字サイズ尺度 = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_文字サイズ尺度
            stuTM_寸法.sng文字オフセット = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_文字オフセット
            stuTM_寸法.byt矢印種類 = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).byt寸法_矢印種類
            stuTM_寸法.sng寸法線延長長さ = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_寸法線延長長さ
            stuTM_寸法.sng矢印サイズ = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_矢印サイズ
            stuTM_寸法.sng起点オフセット = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_起点オフセット
            stuTM_寸法.sng延長線長さ = bas共通変数.gstu一括寸法(dataRowView1("一括寸法") - 1).sng寸法_延長線長さ
        End If

        ' Two text pitches drive every later margin sum: Y is one text line plus offset, X is the
        ' wider slot for a dimension with tolerance text. With size 2.5, scale 1 and offset 1, Y =
        ' 3.5 and X = (2.5 × 2 + 3.3) × 1 + 1 = 9.3.
        sng文字Y間隔 = stuTM_寸法.sng文字サイズ + stuTM_寸法.sng文字オフセット
        sng文字X間隔 = ((stuTM_寸法.sng文字サイズ * 2 + 3.3) * stuTM_寸法.sng文字サイズ尺度 + stuTM_寸法.sng文字オフセット)
        ' Horizontal start margin for inner-side dimensions; roll output overwrites it with the
        ' caller's margin before it is read.
        sng寸法水平幅 = sng寸法開始横余分

        ' Processing pending window messages lets a cancel control set gblnキャンセル while this long
        ' check runs; each later copy of this pair stops the function with False at the next stage
        ' boundary.
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If

        If (bas共通変数.gblnキャンセル = True) Then
            Return False
        End If

        ' A corner size of 0 turns its treatment into gcon角処理_無し before any range check, so a
        ' corner with no size is treated as absent.
        If (sng左外角の大きさ = 0) Then
            bytb左外角処理 = gcon角処理_無し
        End If
        If (sng左内角の大きさ = 0) Then
            bytb左内角処理 = gcon角処理_無し
        End If
        If (sng右外角の大きさ = 0) Then
            bytb右外角処理 = gcon角処理_無し
        End If
        If (sng右内角の大きさ = 0) Then
            bytb右内角処理 = gcon角処理_無し
        End If

        ' A zero bore means a solid part: the left inner corner has no edge to act on, and bln内径有り
        ' is written to the caller at once.
        If (sng内径 = 0) Then
            bytb左内角処理 = gcon角処理_無し
            stuフランジチェック.bln内径有り = False
        Else
            stuフランジチェック.bln内径有り = True
        End If

        ' The right inner corner sits on whichever bore reaches the right end: the counterbore if
        ' used, else the second bore, else the first bore. If that diameter is 0 the corner is
        ' cleared, and a counterbore of diameter 0 also loses its slant from the previous step.
        If (blnf中繰り使用 = True) Then
            If (sng中繰り径 = 0) Then
                bytb右内角処理 = gcon角処理_無し
                bln前段から斜め = False
            End If
        ElseIf (blnf二段内径使用 = True) Then
            If (sng二段目内径 = 0) Then
                bytb右内角処理 = gcon角処理_無し
            End If
        ElseIf (sng内径 = 0) Then
            bytb右内角処理 = gcon角処理_無し
        End If

        ' Each inner step corner is cleared when its size is 0 or its step is missing; the
        ' counterbore's inner corner is also cleared when the counterbore slants from the previous
        ' step.
        If (sng中繰り奥角の大きさ = 0 Or blnf中繰り使用 = False Or bln前段から斜め = True) Then
            bytb中繰り奥角処理 = gcon角処理_無し
        End If

        If (sng一段目奥角の大きさ = 0 Or (blnf中繰り使用 = False And blnf二段内径使用 = False)) Then
            bytb一段目奥角処理 = gcon角処理_無し
        End If

        If (sng二段目左角の大きさ = 0 Or blnf二段内径使用 = False Or sng二段目内径 = 0) Then
            bytb二段目左角処理 = gcon角処理_無し
        End If

        If (sng二段目右角の大きさ = 0 Or blnf中繰り使用 = False Or blnf二段内径使用 = False Or sng二段目内径 = 0) Then
            bytb二段目右角処理 = gcon角処理_無し
        End If

        ' Collar corners are cleared when there is no collar.
        If (sng鍔右外角の大きさ = 0 Or blng鍔使用 = False) Then
            bytb鍔右外角処理 = gcon角処理_無し
        End If

        If (sng鍔右内角の大きさ = 0 Or blng鍔使用 = False) Then
            bytb鍔右内角処理 = gcon角処理_無し
        End If

        ' Step lengths must leave room for the first bore: each used step must be shorter than 全長,
        ' and so must their sum. With 全長 50, 一段目長さ 20 and 中繰り長さ 30, each passes alone, but 20 + 30
        ' = 50 fails the sum check.
        sngデータ1 = 0
        If (blnf二段内径使用 = True) Then
            If (sng一段目長さ >= sng全長) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目長さを全長より短くして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            sngデータ1 = sngデータ1 + sng一段目長さ
        End If
        If (blnf中繰り使用 = True) Then
            If (sng中繰り長さ >= sng全長) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り長さを全長より短くして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            ' A slant needs a nonzero bore before the counterbore, so it is dropped when that
            ' preceding bore is 0.
            If (blnf二段内径使用 = True And sng二段目内径 = 0) Or (blnf二段内径使用 = False And sng内径 = 0) Then
                bln前段から斜め = False
            End If
            sngデータ1 = sngデータ1 + sng中繰り長さ
        End If
        If (sngデータ1 >= sng全長) Then
            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目長さと中繰り長さの合計を全長より短くして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
            Return False
        End If

        '一段目を取得
        sng開先長さ = sng全長
        If (blnf二段内径使用 = True) Then
            sng開先長さ = sng一段目長さ
        ElseIf (blnf中繰り使用 = True) Then
            sng開先長さ = sng開先長さ - sng中繰り長さ
        End If

        '二段目を取得
        sng二段目長さ = 0
        ' The second-step length is what remains after the first step and any counterbore, for
        ' example 50 − 20 − 15 = 15; it stays 0 without a second step.
        If (blnf二段内径使用 = True) Then
            sng二段目長さ = sng全長 - sng一段目長さ
            If (blnf中繰り使用 = True) Then
                sng二段目長さ = sng二段目長さ - sng中繰り長さ
            End If
        End If

        '中繰り前までの長さ
        sng中繰りまでのX = sng全長
        ' X position where the counterbore starts, measured from the left face: 50 − 15 = 35, or
        ' 全長 when there is no counterbore.
        If (blnf中繰り使用 = True) Then
            sng中繰りまでのX = sng中繰りまでのX - sng中繰り長さ
        End If

        ' Working results are reset before the collar logic. sng外径長さ starts as the full length and
        ' loses the collar length below, and the five 使用 flags start True so that roll output can
        ' only switch dimensions off.
        sngハメ外長 = 0
        sngハメ内長 = 0
        sng最大径 = sng外径
        sng最小径 = sng内径
        bln鍔適合 = False
        bln判定 = True
        bln下寸法必要 = False
        byt内寸法数 = 0
        byt内許容寸法数 = 0
        byt外寸法数 = 0
        byt外許容寸法数 = 0
        byt外上引出線段数 = 0
        byt外下引出線段数 = 0
        byt内上引出線段数 = 0
        byt内下引出線段数 = 0
        sng側面外引出線余分 = 0
        bln外径寸法使用 = True
        bln鍔径寸法使用 = True
        bln全長寸法使用 = True
        bln鍔長さ寸法使用 = True
        blnハメコミ長さ寸法使用 = True
        sngベアリング幅 = 0
        sng外径長さ = sng全長

        '鍔
        If (blng鍔使用 = True) Then
            '念のため鍔径と外径をチェック
            If (sng鍔径 <= sng外径) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔径を外径より大きくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If

            If (sng鍔長さ >= sng全長) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔長さを全長より短くして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If

            sng最大径 = sng鍔径
            If (sng開先長さ < sng鍔長さ) Then
                bln判定 = False
            End If

            sng外径長さ = sng外径長さ - sng鍔長さ
        Else
            ' Without a collar its length is zeroed, so later sums involving 鍔長さ add nothing.
            sng鍔長さ = 0
        End If

        If (bln判定 = True) Then
            If (sng内径 >= sng外径) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "内径を外径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        Else
            If (sng内径 >= sng鍔径) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "内径を鍔径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        sng開先最大径 = sng内径

        ' The wall test is repeated for the second bore using the length up to the counterbore
        ' start: if 一段目長さ + 二段目長さ still lies within the collar, 鍔径 is the limit, otherwise 外径.
        ' Equal first and second bore diameters are rejected because the step would not exist.
        If (blnf二段内径使用 = True) Then
            sngデータ1 = sng一段目長さ + sng二段目長さ
            bln判定 = True
            ' IIf returns Object, which is narrowed back to Single. 開先最大径 becomes the larger of
            ' the two bores, and 最小径 the smaller of the running minimum and the second bore.
            sng開先最大径 = IIf(sng内径 > sng二段目内径, sng内径, sng二段目内径)
            sng最小径 = IIf(sng最小径 < sng二段目内径, sng最小径, sng二段目内径)

            If blng鍔使用 AndAlso sngデータ1 < sng鍔長さ Then
                bln判定 = False
            End If

            If (bln判定 = True) Then
                If (sng二段目内径 >= sng外径) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目内径を外径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            Else
                If (sng二段目内径 >= sng鍔径) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目内径を鍔径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            End If

            If (sng二段目内径 = sng内径) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目内径が１段目内径と同じになっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' The counterbore must stay inside 外径 and differ from the bore it follows. 中繰り最大径 is the
        ' larger of the counterbore and that preceding bore; without a second step the first-bore
        ' maximum also takes the counterbore into account.
        If (blnf中繰り使用 = True) Then
            If (sng中繰り径 >= sng外径) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り径を外径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            If (blnf二段内径使用 = True) Then
                If (sng中繰り径 = sng二段目内径) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り径が２段目内径と同じになっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                sng中繰り最大径 = IIf(sng中繰り径 > sng二段目内径, sng中繰り径, sng二段目内径)
            Else
                If (sng中繰り径 = sng内径) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り径が内径と同じになっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                sng開先最大径 = IIf(sng内径 > sng中繰り径, sng内径, sng中繰り径)
                sng中繰り最大径 = IIf(sng中繰り径 > sng内径, sng中繰り径, sng内径)
            End If
            sng最小径 = IIf(sng最小径 < sng中繰り径, sng最小径, sng中繰り径)
        End If

        ' The left outer corner must fit the collar length, or 全長 without a collar, axially, and
        ' the wall between rim and bore radially. With 鍔径 100 and 内径 40 the wall is (100 − 40) ×
        ' 0.5 = 30, so a size of 31 is rejected.
        If (bytb左外角処理 > 0) Then
            If (blng鍔使用 = True) Then
                If (sng左外角の大きさ > sng鍔長さ) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理が鍔長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                If (sng左外角の大きさ > (sng鍔径 - sng内径) * 0.5) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理が内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            Else
                If (sng左外角の大きさ > sng全長) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理が全長を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                If (sng左外角の大きさ > (sng外径 - sng内径) * 0.5) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理が内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            End If
        End If

        ' The right outer corner lies on the 外径 part, so with a collar it must fit 外径長さ. Radially
        ' it is measured against the bore that reaches the right end, chosen in the same order as
        ' for the right inner corner.
        If (bytb右外角処理 > 0) Then
            If (blng鍔使用 = True) Then
                If (sng右外角の大きさ > sng外径長さ) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右外角処理が鍔にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            Else
                If (sng右外角の大きさ > sng全長) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右外角処理が全長を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            End If

            If (blnf中繰り使用 = True) Then
                sngデータ3 = sng中繰り径
            ElseIf (blnf二段内径使用 = True) Then
                sngデータ3 = sng二段目内径
            Else
                sngデータ3 = sng内径
            End If
            If (sng右外角の大きさ > (sng外径 - sngデータ3) * 0.5) Then
                If (blnf中繰り使用 = True) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右外角処理が中繰り径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                ElseIf (blnf二段内径使用 = True) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右外角処理が２段目内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Else
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右外角処理が内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                End If
                Return False
            End If
        End If

        ' The left inner corner sits at the left end of the first bore. Its size is limited
        ' axially by that bore's length, chosen as for 開先長さ, and radially by the wall up to 鍔径 or
        ' 外径; the message names the feature the corner would run into.
        If (bytb左内角処理 > 0) Then
            If (blnf二段内径使用 = True) Then
                sngデータ2 = sng一段目長さ
            ElseIf (blnf中繰り使用 = True) Then
                sngデータ2 = sng全長 - sng中繰り長さ
            Else
                sngデータ2 = sng全長
            End If
            If (sng左内角の大きさ > sngデータ2) Then
                If (blnf二段内径使用 = True) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理が２段目内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                ElseIf (blnf中繰り使用 = True) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理が中繰り径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Else
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理が全長を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                End If
                Return False
            End If

            If (blng鍔使用 = True) Then
                If (sng左内角の大きさ > (sng鍔径 - sng内径) * 0.5) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理が鍔径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            Else
                If (sng左内角の大きさ > (sng外径 - sng内径) * 0.5) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理が外径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            End If
        End If

        If (bytb右内角処理 > 0) Then
            ' A slanted counterbore has no square right inner edge, so the corner is computed by
            ' 角処理 from three points: the counterbore start at the preceding bore's radius, the
            ' right end at the counterbore radius, and the right end at the outer radius. The
            ' returned offsets must stay within 中繰り長さ axially and within (外径 − 中繰り径) / 2 radially.
            If (blnf中繰り使用 And bln前段から斜め) Then
                '前段から斜めの中繰り
                stu角処理.byt角処理 = bytb右内角処理
                stu角処理.sng大きさ = sng右内角の大きさ
                stu角処理.sng前X = sng中繰りまでのX
                If (blnf二段内径使用 = True) Then
                    stu角処理.sng前Y = sng二段目内径 * 0.5
                Else
                    stu角処理.sng前Y = sng内径 * 0.5
                End If
                stu角処理.sng現X = sng全長
                stu角処理.sng現Y = sng中繰り径 * 0.5
                stu角処理.sng後X = sng全長
                stu角処理.sng後Y = sng外径 * 0.5
                角処理(stu角処理, stu角処理結果)
                If (Math.Abs(stu角処理結果.sng前相対X) > sng中繰り長さ) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右内角処理が中繰り長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                If (stu角処理結果.sng後相対Y > (sng外径 - sng中繰り径) * 0.5) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右内角処理が外径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            Else
                ' In the square case, the axial limit is the length of whichever bore reaches the
                ' right end, and the radial limit is the wall from that bore out to 外径.
                If (blnf中繰り使用 = True) Then
                    sngデータ2 = sng中繰り長さ
                ElseIf (blnf二段内径使用 = True) Then
                    sngデータ2 = sng全長 - sng一段目長さ
                Else
                    sngデータ2 = sng全長
                End If

                If (sng右内角の大きさ > sngデータ2) Then
                    If (blnf中繰り使用 = True) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右内角処理が中繰り長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    ElseIf (blnf二段内径使用 = True) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右内角処理が２段目長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Else
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右内角処理が全長を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    End If
                    Return False
                End If

                If (blnf中繰り使用 = True) Then
                    sngデータ3 = sng中繰り径
                ElseIf (blnf二段内径使用 = True) Then
                    sngデータ3 = sng二段目内径
                Else
                    sngデータ3 = sng内径
                End If

                If (sng右内角の大きさ > (sng外径 - sngデータ3) * 0.5) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右内角処理が外径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            End If
        End If

        ' Collar right corners: the outer one must fit the collar length and the inner one the 外径
        ' length to its right; both must fit the radial step (鍔径 − 外径) / 2, which is 15 for 鍔径 120
        ' and 外径 90.
        If (bytb鍔右外角処理 > 0) Then
            If (sng鍔右外角の大きさ > sng鍔長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔右外角処理が鍔長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            If (sng鍔右外角の大きさ > (sng鍔径 - sng外径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔右外角処理が外径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        If (bytb鍔右内角処理 > 0) Then
            If (sng鍔右内角の大きさ > sng外径長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔右内角処理が外径長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            If (sng鍔右内角の大きさ > (sng鍔径 - sng外径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔右内角処理が鍔径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If

        If (bas共通変数.gblnキャンセル = True) Then
            Return False
        End If

        ' Two corners on the same edge must not overlap, so their sizes are summed against the
        ' length or wall they share. Without a collar, left and right outer corners of 30 and 25
        ' on 全長 50 give 55 and are rejected.
        If (bytb左外角処理 > 0 And bytb右外角処理 > 0 And blng鍔使用 = False) Then
            If (sng左外角の大きさ + sng右外角の大きさ > sng全長) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理と右外角処理が全長を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        If (bytb左外角処理 > 0 And bytb鍔右外角処理 > 0) Then
            If (sng左外角の大きさ + sng鍔右外角の大きさ > sng鍔長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理と鍔右外角処理が鍔長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        ' Outer and inner corners on the left face share the wall between the bore and the rim,
        ' which is the collar when one exists.
        If (bytb左外角処理 > 0 And bytb左内角処理 > 0) Then
            If (blng鍔使用 = True) Then
                sngデータ3 = sng鍔径
            Else
                sngデータ3 = sng外径
            End If
            If (sng左外角の大きさ + sng左内角の大きさ > (sngデータ3 - sng内径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左外角処理と左内角処理が径範囲を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        '鍔範囲
        If (bytb鍔右外角処理 > 0 And bytb鍔右内角処理 > 0) Then
            If (sng鍔右外角の大きさ + sng鍔右内角の大きさ > (sng鍔径 - sng外径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔右外角処理と鍔右内角処理が鍔範囲を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        If (bytb鍔右内角処理 > 0 And bytb右外角処理 > 0) Then
            If (sng鍔右内角の大きさ + sng右外角の大きさ > sng外径長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "鍔右内角処理と右外角処理が外径長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' On the right face, outer and inner corners share the wall from the right-end bore out to
        ' 外径.
        If (bytb右外角処理 > 0 And bytb右内角処理 > 0) Then
            If (blnf中繰り使用 = True) Then
                sngデータ3 = sng中繰り径
            ElseIf (blnf二段内径使用 = True) Then
                sngデータ3 = sng二段目内径
            Else
                sngデータ3 = sng内径
            End If
            If (sng右外角の大きさ + sng右内角の大きさ > (sng外径 - sngデータ3) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "右外角処理と右内角処理が径範囲を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' The left and right inner corners share one bore only when there are no steps; otherwise
        ' each is limited by its own step above.
        If (bytb左内角処理 > 0 And bytb右内角処理 > 0 And blnf二段内径使用 = False And blnf中繰り使用 = False) Then
            If (sng左内角の大きさ + sng右内角の大きさ > sng全長) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理と右内角処理が全長を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' For a slanted counterbore, the corner where the slant starts is computed here: the
        ' second-step right corner when a second bore exists, otherwise the first-step inner
        ' corner at x = 0. The points are the start of the preceding bore, the counterbore start
        ' at the same radius, and the right end at the counterbore radius. The result is read just
        ' below, under the same slant condition.
        If (blnf中繰り使用 And bln前段から斜め) Then
            If (blnf二段内径使用 = True) Then
                stu角処理.byt角処理 = bytb二段目右角処理
                stu角処理.sng大きさ = sng二段目右角の大きさ
                stu角処理.sng前X = sng一段目長さ
                stu角処理.sng前Y = sng二段目内径 * 0.5
            Else
                stu角処理.byt角処理 = bytb一段目奥角処理
                stu角処理.sng大きさ = sng一段目奥角の大きさ
                stu角処理.sng前X = 0
                stu角処理.sng前Y = sng内径 * 0.5
            End If
            stu角処理.sng現X = sng中繰りまでのX
            stu角処理.sng現Y = stu角処理.sng前Y
            stu角処理.sng後X = sng全長
            stu角処理.sng後Y = sng中繰り径 * 0.5
            角処理(stu角処理, stu角処理結果)
        End If

        ' First-step inner corner at the step into the next bore. With a slant, its computed axial
        ' reach must fit 中繰り長さ; otherwise its size must fit half the diameter difference to the
        ' next bore, taken as an absolute value because the next bore may be larger or smaller.
        ' Axially it must also fit the first bore's length.
        If (bytb一段目奥角処理 > 0) Then
            If (blnf中繰り使用 And bln前段から斜め) Then
                If (stu角処理結果.sng後相対X > sng中繰り長さ) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目奥角処理がフランジ範囲を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            Else
                If (blnf二段内径使用 = True) Then
                    sngデータ3 = sng二段目内径
                Else
                    sngデータ3 = sng中繰り径
                End If
                If (sng一段目奥角の大きさ > Math.Abs(sngデータ3 - sng内径) * 0.5) Then
                    If (blnf二段内径使用 = True) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目奥角処理が２段目内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Else
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目奥角処理が中繰り径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    End If
                    Return False
                End If
            End If

            If (blnf二段内径使用 = True) Then
                sngデータ2 = sng一段目長さ
            Else
                sngデータ2 = sng中繰りまでのX
            End If
            If (sng一段目奥角の大きさ > sngデータ2) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目奥角処理が１段目長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' Counterbore inner corner: radially limited by half the difference between the
        ' counterbore and the bore before it, and axially by 中繰り長さ.
        If (bytb中繰り奥角処理 > 0) Then
            If (blnf二段内径使用 = True) Then
                sngデータ3 = sng二段目内径
            Else
                sngデータ3 = sng内径
            End If
            If (sng中繰り奥角の大きさ > Math.Abs(sngデータ3 - sng中繰り径) * 0.5) Then
                If (blnf二段内径使用 = True) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り奥角処理が２段目内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Else
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り奥角処理が内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                End If
                Return False
            End If
            If (sng中繰り奥角の大きさ > sng中繰り長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り奥角処理が中繰り長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' The second-step left corner is checked radially against the first bore and axially
        ' against the second-step length, with 中繰り長さ subtracted only when a counterbore exists.
        If (bytb二段目左角処理 > 0) Then
            If (sng二段目左角の大きさ > Math.Abs(sng内径 - sng二段目内径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目左角処理が内径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            If (blnf中繰り使用 = True) Then
                sngデータ2 = sng全長 - sng一段目長さ - sng中繰り長さ
            Else
                sngデータ2 = sng全長 - sng一段目長さ
            End If
            If (sng二段目左角の大きさ > sngデータ2) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目左角処理が２段目長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' The second-step right corner is checked against the counterbore and the second-step
        ' length; 中繰り長さ is subtracted here without a test because this corner was cleared above
        ' unless a counterbore exists.
        If (bytb二段目右角処理 > 0) Then
            If (sng二段目右角の大きさ > Math.Abs(sng中繰り径 - sng二段目内径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目右角処理が中繰り径にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If

            sngデータ2 = sng全長 - sng一段目長さ - sng中繰り長さ
            If (sng二段目右角の大きさ > sngデータ2) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目右角処理が２段目長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        ' The remaining pairs on one step are summed against the step length or the radial step
        ' they share; an overlap is reported as かさなっています.
        If (bytb左内角処理 > 0 And bytb一段目奥角処理 > 0) Then
            If (blnf二段内径使用 = True) Then
                sngデータ2 = sng一段目長さ
            Else
                sngデータ2 = sng全長 - sng中繰り長さ
            End If
            If (sng左内角の大きさ + sng一段目奥角の大きさ > sngデータ2) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "左内角処理と１段目奥角処理がかさなっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        If (bytb一段目奥角処理 > 0 And bytb二段目左角処理 > 0) Then
            If (sng一段目奥角の大きさ + sng二段目左角の大きさ > Math.Abs(sng内径 - sng二段目内径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目奥角処理と２段目左角処理がかさなっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        If (bytb二段目左角処理 > 0 And bytb二段目右角処理 > 0) Then
            If (sng二段目左角の大きさ + sng二段目右角の大きさ > sng全長 - sng一段目長さ - sng中繰り長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目左角処理と２段目右角処理がかさなっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        If (bytb二段目右角処理 > 0 And bytb中繰り奥角処理 > 0) Then
            If (sng二段目右角の大きさ + sng中繰り奥角の大きさ > Math.Abs(sng中繰り径 - sng二段目内径) * 0.5) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目右角処理と中繰り奥角処理がかさなっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If
        If (bytb中繰り奥角処理 > 0 And bytb右内角処理 > 0) Then
            If (sng中繰り奥角の大きさ + sng右内角の大きさ > sng中繰り長さ) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り奥角処理と右内角処理がかさなっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
        End If

        'フランジのスナップリング溝の場所とサイズ
        adoDataAdapter2 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジスナップ" & " WHERE 図形番号 = " & CStr(lng図形番号) & " ORDER BY 番号;", adoコネクション)
        adoDataAdapter2.Fill(adoDataSet1, "TM_フランジスナップ")

        dataView2.Table = adoDataSet1.Tables("TM_フランジスナップ")

        ' Roll output accepts at most one groove; an empty groove table is allowed and simply
        ' skips the loop.
        If (stuフランジチェック.bln付属出力 And dataView2.Count > 1) Then
            '付属品の場合には一つしか使用できない
            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "ロール出力ではスナップリング溝は一つしか使用出来ません", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
            Return False
        End If

        bytスナップ数 = dataView2.Count

        blnスナップ公差 = False
        blnベアリング使用 = False
        blnスナップ有り = False

        ' For each groove: check its distance against its step and the corner on the far side,
        ' derive the reference point and diameter, look up the ring size, then check the near-side
        ' corner and clashes with earlier grooves on the same step.
        For lngl = 0 To (bytスナップ数 - 1)

            dataRowView1 = dataView2(lngl)

            blnスナップ有り = True

            stuTM_フランジスナップ(lngl).byt番号 = dataRowView1("番号")
            stuTM_フランジスナップ(lngl).byt基準位置 = dataRowView1("基準位置")
            stuTM_フランジスナップ(lngl).bln基準方向 = dataRowView1("基準方向")
            stuTM_フランジスナップ(lngl).sng距離 = dataRowView1("距離")
            stuTM_フランジスナップ(lngl).byt公差 = dataRowView1("距離_公差")
            stuTM_フランジスナップ(lngl).sng上数値 = dataRowView1("距離_上数値")
            stuTM_フランジスナップ(lngl).sng下数値 = dataRowView1("距離_下数値")
            stuTM_フランジスナップ(lngl).blnスナップリング使用 = dataRowView1("スナップリング使用")
            stuTM_フランジスナップ(lngl).blnベアリング使用 = dataRowView1("ベアリング使用")
            ' A bearing needs a snap ring, so the bearing flag is cleared when the ring is off.
            If stuTM_フランジスナップ(lngl).blnスナップリング使用 = False Then
                stuTM_フランジスナップ(lngl).blnベアリング使用 = False
            End If

            If (stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下) Then
                blnスナップ公差 = True
            End If

            ' These per-groove values are reset on each row; after the loop they hold the last
            ' groove's values, which are what the function finally reports.
            sngスナップ基準までの距離 = 0
            sngスナップ基準寸法径 = 0
            sngスナップ開始までの距離 = 0
            ' 基準位置 0 is the first bore, 1 the second bore, and any other value the counterbore.
            ' bln基準方向 True measures from the step's left end and False from its right end, as the
            ' start and end arithmetic further down and the 左側/右側 messages show.
            Select Case stuTM_フランジスナップ(lngl).byt基準位置
                Case 0
                    '一段目
                    If (stuTM_フランジスナップ(lngl).sng距離 >= sng開先長さ) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の距離が１段目の範囲を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                        Return False
                    End If

                    ' Measured from the left, the groove's far edge must clear the corner at the
                    ' right end of the first bore: the first-step inner corner when a step
                    ' follows, else the right inner corner. With 開先長さ 30 and that corner 2, a
                    ' distance over 28 fails. The reference is x = 0 at the rim diameter.
                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                        If (blnf二段内径使用 = True Or blnf中繰り使用 = True) Then
                            '二段目以降が存在するフランジの時
                            If (bytb一段目奥角処理 <> gcon角処理_無し) And (stuTM_フランジスナップ(lngl).sng距離 > sng開先長さ - sng一段目奥角の大きさ) Then
                                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が１段目奥角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                Return False
                            End If
                        Else
                            If (bytb右内角処理 <> gcon角処理_無し) And (stuTM_フランジスナップ(lngl).sng距離 > sng開先長さ - sng右内角の大きさ) Then
                                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が右内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                Return False
                            End If
                        End If
                        sngスナップ基準までの距離 = 0
                        If (blng鍔使用 = True) Then
                            sngスナップ基準寸法径 = sng鍔径
                        Else
                            sngスナップ基準寸法径 = sng外径
                        End If
                    Else
                        ' Measured from the right end of the first bore at x = 開先長さ. The reference
                        ' diameter is the larger of the first bore and the following bore, or 外径
                        ' when nothing follows.
                        If (bytb左内角処理 <> gcon角処理_無し) And (stuTM_フランジスナップ(lngl).sng距離 > sng開先長さ - sng左内角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が左内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        sngスナップ基準までの距離 = sng開先長さ
                        sngスナップ基準寸法径 = sng内径
                        If (blnf二段内径使用 = True) Then
                            If (sng内径 < sng二段目内径) Then
                                sngスナップ基準寸法径 = sng二段目内径
                            End If
                        ElseIf (blnf中繰り使用 = True) Then
                            If (sng内径 < sng中繰り径) Then
                                sngスナップ基準寸法径 = sng中繰り径
                            End If
                        Else
                            sngスナップ基準寸法径 = sng外径
                        End If
                    End If
                    ' The groove is cut in the first bore, so its diameter is 内径.
                    sngスナップ溝径 = sng内径
                Case 1
                    '二段目
                    If (blnf二段内径使用 = False) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の基準位置の２段目が存在しません", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                        Return False
                    End If
                    If (stuTM_フランジスナップ(lngl).sng距離 >= sng二段目長さ) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の距離が２段目の範囲を越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                        Return False
                    End If
                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                        If (blnf中繰り使用 = True) Then
                            If (bytb二段目右角処理 <> gcon角処理_無し) And (stuTM_フランジスナップ(lngl).sng距離 > sng二段目長さ - sng二段目右角の大きさ) Then
                                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が２段目右角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                Return False
                            End If
                        Else
                            If (bytb右内角処理 <> gcon角処理_無し) And (stuTM_フランジスナップ(lngl).sng距離 > sng二段目長さ - sng右内角の大きさ) Then
                                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が右内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                Return False
                            End If
                        End If
                        ' From the left, the reference is x = 開先長さ at the larger of the two bores.
                        ' From the right, it is x = 開先長さ + 二段目長さ at the larger of the second bore
                        ' and the counterbore, or at 外径 when no counterbore follows.
                        sngスナップ基準までの距離 = sng開先長さ
                        If (sng内径 < sng二段目内径) Then
                            sngスナップ基準寸法径 = sng二段目内径
                        Else
                            sngスナップ基準寸法径 = sng内径
                        End If
                    Else
                        If (bytb二段目左角処理 <> gcon角処理_無し) And (stuTM_フランジスナップ(lngl).sng距離 > sng二段目長さ - sng二段目左角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が２段目左角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        sngスナップ基準までの距離 = sng開先長さ + sng二段目長さ
                        sngスナップ基準寸法径 = sng二段目内径
                        If (blnf中繰り使用 = True) Then
                            If (sng二段目内径 < sng中繰り径) Then
                                sngスナップ基準寸法径 = sng中繰り径
                            End If
                        Else
                            sngスナップ基準寸法径 = sng外径
                        End If
                    End If
                    sngスナップ溝径 = sng二段目内径
                Case Else
                    '中繰り
                    If (blnf中繰り使用 = False) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の基準位置の中繰りが存在しません", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                        Return False
                    End If
                    If (stuTM_フランジスナップ(lngl).sng距離 >= sng中繰り長さ) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の距離が中繰り長さを越えています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                        Return False
                    End If
                    If (bln前段から斜め = True) Then
                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の基準位置の中繰りが斜めになっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                        Return False
                    End If

                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                        If (bytb右内角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 > sng中繰り長さ - sng右内角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝が右内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        ' From the left, the reference is the counterbore start 中繰りまでのX at the
                        ' larger of the counterbore and the bore before it. From the right, it is
                        ' the right face at 全長 with 外径 as the reference diameter.
                        sngスナップ基準までの距離 = sng中繰りまでのX
                        sngスナップ基準寸法径 = sng中繰り径
                        If (blnf二段内径使用 = True) Then
                            If (sng中繰り径 < sng二段目内径) Then
                                sngスナップ基準寸法径 = sng二段目内径
                            End If
                        ElseIf (sng中繰り径 < sng内径) Then
                            sngスナップ基準寸法径 = sng内径
                        End If
                    Else
                        If (bytb中繰り奥角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 > sng中繰り長さ - sng中繰り奥角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が中繰り奥角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        sngスナップ基準までの距離 = sng全長
                        sngスナップ基準寸法径 = sng外径
                    End If
                    sngスナップ溝径 = sng中繰り径
            End Select

            ' 穴用スナップ検索 returns nine values for a bore groove of this diameter; only the groove
            ' width, which is the fourth output, and 数値8 are used here. False means no ring
            ' matches that diameter.
            bln結果 = bas共通処理.穴用スナップ検索(sngスナップ溝径, sngスナップ数値1, sngスナップ数値2, sngスナップ数値3, sngスナップ溝幅, sngスナップ数値5, sngスナップ数値6, sngスナップ数値7, sngスナップ数値8)
            If (bln結果 = False) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリングは溝に適合しない径です", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            ' The distance runs to the groove's far edge, so it must exceed the groove width: with
            ' distance 12 and width 1.6, the groove spans 10.4 to 12 from the reference.
            If (sngスナップ溝幅 >= stuTM_フランジスナップ(lngl).sng距離) Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリングの溝幅が距離以上になっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If

            ' The bearing width is the distance minus 数値8; with distance 12 and 数値8 of 2, a
            ' bearing 10 wide is searched for below.
            sngベアリング幅 = stuTM_フランジスナップ(lngl).sng距離 - sngスナップ数値8

            ' Now that the width is known, the groove's near edge, at distance minus width, must
            ' clear the corner on the reference side. A left-referenced groove at 5 with width 1.6
            ' has its near edge at 3.4, so a left inner corner of 4 fails.
            Select Case stuTM_フランジスナップ(lngl).byt基準位置
                Case 0
                    '一段目
                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                        If (bytb左内角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng左内角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が左内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    ElseIf (blnf二段内径使用 = True Or blnf中繰り使用 = True) Then
                        '二段目以降が存在するフランジの時
                        If (bytb一段目奥角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng一段目奥角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が１段目奥角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    Else
                        If (bytb右内角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng右内角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が右内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    End If
                    ' Each earlier groove on the same step is compared. A second groove from the
                    ' same side is rejected, and grooves from opposite sides must have distances
                    ' summing below the step length: with 開先長さ 30, grooves at 10 and 20 from
                    ' opposite ends meet at 30 and are rejected.
                    If (lngl > 0) Then
                        '同じ段の溝を調査
                        For lngl2 = 0 To (lngl - 1)
                            If (stuTM_フランジスナップ(lngl2).byt基準位置 = 0) Then
                                If (stuTM_フランジスナップ(lngl).bln基準方向 = stuTM_フランジスナップ(lngl2).bln基準方向) Then
                                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目左側にスナップリング溝が二つあります", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    Else
                                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目右側にスナップリング溝が二つあります", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    End If
                                    Return False
                                End If
                                If ((stuTM_フランジスナップ(lngl).sng距離 + stuTM_フランジスナップ(lngl2).sng距離) >= sng開先長さ) Then
                                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "１段目の左右のスナップリング溝が交差しています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    Return False
                                End If
                            End If
                        Next
                    End If
                Case 1
                    '二段目
                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                        If (bytb二段目左角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng二段目左角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が２段目左角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    ElseIf (blnf中繰り使用 = True) Then
                        If (bytb二段目右角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng二段目右角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が２段目右角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    Else
                        If (bytb右内角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng右内角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が右内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    End If
                    ' The same duplicate and crossing rules applied to grooves on the second bore,
                    ' using 二段目長さ.
                    If (lngl > 0) Then
                        For lngl2 = 0 To (lngl - 1)
                            If (stuTM_フランジスナップ(lngl2).byt基準位置 = 1) Then
                                If (stuTM_フランジスナップ(lngl).bln基準方向 = stuTM_フランジスナップ(lngl2).bln基準方向) Then
                                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目左側にスナップリング溝が二つあります", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    Else
                                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目右側にスナップリング溝が二つあります", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    End If
                                    Return False
                                End If
                                If (stuTM_フランジスナップ(lngl).sng距離 + stuTM_フランジスナップ(lngl2).sng距離 >= sng二段目長さ) Then
                                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "２段目の左右のスナップリング溝が交差しています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    Return False
                                End If
                            End If
                        Next
                    End If
                Case Else
                    '中繰り
                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                        If (bytb中繰り奥角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng中繰り奥角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が中繰り奥角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    Else
                        If (bytb右内角処理 <> gcon角処理_無し And stuTM_フランジスナップ(lngl).sng距離 - sngスナップ溝幅 < sng右内角の大きさ) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "スナップリング溝が右内角処理にかかっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                    End If
                    ' The same rules for counterbore grooves, comparing only with earlier rows
                    ' whose 基準位置 is 2 and using 中繰り長さ.
                    If (lngl > 0) Then
                        For lngl2 = 0 To (lngl - 1)
                            If (stuTM_フランジスナップ(lngl2).byt基準位置 = 2) Then
                                If (stuTM_フランジスナップ(lngl).bln基準方向 = stuTM_フランジスナップ(lngl2).bln基準方向) Then
                                    If (stuTM_フランジスナップ(lngl).bln基準方向 = True) Then
                                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り左側にスナップリング溝が二つあります", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    Else
                                        bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰り右側にスナップリング溝が二つあります", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    End If
                                    Return False
                                End If
                                If (stuTM_フランジスナップ(lngl).sng距離 + stuTM_フランジスナップ(lngl2).sng距離 >= sng中繰り長さ) Then
                                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "中繰りの左右のスナップリング溝が交差しています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                                    Return False
                                End If
                            End If
                        Next
                    End If
            End Select

            ' Absolute groove edges from the left face. From the left, start = reference +
            ' distance and end = start − width; from the right, start = reference − distance and
            ' end = start + width. With reference 30, distance 12 and width 1.6 from the right,
            ' this gives 18 and 19.6.
            If stuTM_フランジスナップ(lngl).bln基準方向 Then
                sngスナップ開始までの距離 = sngスナップ基準までの距離 + stuTM_フランジスナップ(lngl).sng距離
                sngスナップ終了までの距離 = sngスナップ開始までの距離 - sngスナップ溝幅
            Else
                sngスナップ開始までの距離 = sngスナップ基準までの距離 - stuTM_フランジスナップ(lngl).sng距離
                sngスナップ終了までの距離 = sngスナップ開始までの距離 + sngスナップ溝幅
            End If

            If stuTM_フランジスナップ(lngl).blnベアリング使用 = True Then
                ' ベアリング検索 gets the groove diameter and the bearing width and returns a type and
                ' inner diameter. The inner diameter and width are stored for the caller straight
                ' away, so with several bearing grooves the last one wins.
                bln結果 = bas共通処理.ベアリング検索(True, sngスナップ溝径, sngベアリング幅, strベアリング型式, sngベアリング内径)
                If (bln結果 = False) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "適合するベアリングがありません", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                stuフランジチェック.sngベアリング内径 = sngベアリング内径
                stuフランジチェック.sngベアリング幅 = sngベアリング幅
                blnベアリング使用 = True
            End If

            ' With a shaft, each groove must be referenced from the right and must hold a ring or
            ' a bearing; since a bearing already requires a ring above, this amounts to requiring
            ' the ring.
            If stuフランジチェック.blnシャフト使用 Then
                If stuTM_フランジスナップ(lngl).bln基準方向 Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝の基準方向を右側にして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
                If stuTM_フランジスナップ(lngl).blnスナップリング使用 = False And stuTM_フランジスナップ(lngl).blnベアリング使用 = False Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & stuTM_フランジスナップ(lngl).byt番号 & "番スナップリング溝でベアリングかスナップリングを使用して下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If
            End If

        Next lngl

        ' Roll output splits the flange length into ハメ外長 and ハメ内長 by comparing its diameters with
        ' the roll's 内径 and 開先 diameters, and switches off its own dimensions that coincide with
        ' roll values. Diameters are compared with a 0.00001 margin, so "greater" here means
        ' greater by more than that.
        If stuフランジチェック.bln付属出力 Then
            sng余分長さ = stuフランジチェック.sng付属基準線余分長さ
            sng寸法水平幅 = stuフランジチェック.sng寸法開始横余分
            sng上穴用余分 = 0
            ' The largest flange diameter must exceed ロール内径 by more than the margin; equal or
            ' smaller is rejected.
            If Math.Abs(sng最大径 - stuフランジチェック.sngロール内径) <= 0.00001 Or sng最大径 < stuフランジチェック.sngロール内径 Then
                bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "最大径がパイプ内径以下になっています", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                Return False
            End If
            ' sng上穴用余分 totals the roll's 開先 lengths: with 開先長さ 5 and a second 開先 of 3, it is 8.
            If stuフランジチェック.blnロール開先使用 Then
                sng上穴用余分 = stuフランジチェック.sngロール開先長さ
                If stuフランジチェック.blnロール二段目開先使用 Then
                    sng上穴用余分 = sng上穴用余分 + stuフランジチェック.sngロール二段目開先長さ
                End If
                ' When 外径 is above the roll's 開先径, the whole length goes into ハメ外長.
                If (Math.Abs(sng外径 - stuフランジチェック.sngロール開先径) > 0.00001 And sng外径 > stuフランジチェック.sngロール開先径) Then
                    sngハメ外長 = sng全長
                ElseIf blng鍔使用 And Math.Abs(sng鍔径 - stuフランジチェック.sngロール開先径) > 0.00001 And sng鍔径 > stuフランジチェック.sngロール開先径 Then
                    bln判定 = False
                    If (Math.Abs(sng外径 - stuフランジチェック.sngロール内径) <= 0.00001 Or sng外径 < stuフランジチェック.sngロール内径) Then
                    ElseIf stuフランジチェック.blnロール二段目開先使用 And (Math.Abs(sng外径 - stuフランジチェック.sngロール二段目開先径) <= 0.00001 Or sng外径 < stuフランジチェック.sngロール二段目開先径) Then
                        If (Math.Abs(sng外径長さ - sng上穴用余分) > 0.00001 And sng外径長さ > sng上穴用余分) Then
                            sngハメ外長 = sng全長 - sng上穴用余分
                            sngハメ内長 = sng上穴用余分
                            bln判定 = True
                        ElseIf (Math.Abs(sng外径 - stuフランジチェック.sngロール二段目開先径) <= 0.00001) Then
                            bln外径寸法使用 = False
                        End If
                    ElseIf (Math.Abs(sng外径長さ - stuフランジチェック.sngロール開先長さ) > 0.00001 And sng外径長さ > stuフランジチェック.sngロール開先長さ) Then
                        sngハメ外長 = sng全長 - stuフランジチェック.sngロール開先長さ
                        sngハメ内長 = stuフランジチェック.sngロール開先長さ
                        bln判定 = True
                    ElseIf (Math.Abs(sng外径 - stuフランジチェック.sngロール開先径) <= 0.00001) Then
                        bln外径寸法使用 = False
                    End If
                    ' Fallback: the collar length counts as ハメ外長 and the 外径 length as ハメ内長. The 外径
                    ' dimension is dropped where 外径 matches ロール内径 in the cases tested, and the
                    ' collar dimension where 鍔径 equals ロール外径.
                    If (bln判定 = False) Then
                        sngハメ外長 = sng鍔長さ
                        sngハメ内長 = sng外径長さ
                        If bln外径寸法使用 Then
                            If stuフランジチェック.blnロール二段目開先使用 Then
                                If (Math.Abs(sng外径長さ - sng上穴用余分) > 0.00001 And sng外径長さ > sng上穴用余分 And Math.Abs(sng外径 - stuフランジチェック.sngロール内径) <= 0.00001) Then
                                    bln外径寸法使用 = False
                                End If
                            ElseIf (Math.Abs(sng外径長さ - stuフランジチェック.sngロール開先長さ) > 0.00001 And sng外径長さ > stuフランジチェック.sngロール開先長さ And Math.Abs(sng外径 - stuフランジチェック.sngロール内径) <= 0.00001) Then
                                bln外径寸法使用 = False
                            End If
                        End If
                        If (Math.Abs(sng鍔径 - stuフランジチェック.sngロール外径) <= 0.00001) Then
                            bln鍔径寸法使用 = False
                        End If
                    End If
                ElseIf stuフランジチェック.blnロール二段目開先使用 And Math.Abs(sng外径 - stuフランジチェック.sngロール二段目開先径) > 0.00001 And sng外径 > stuフランジチェック.sngロール二段目開先径 Or Not stuフランジチェック.blnロール二段目開先使用 And Math.Abs(sng外径 - stuフランジチェック.sngロール内径) > 0.00001 And sng外径 > stuフランジチェック.sngロール内径 Then
                    sngハメ外長 = sng全長 - stuフランジチェック.sngロール開先長さ
                    sngハメ内長 = stuフランジチェック.sngロール開先長さ
                    If blng鍔使用 And Math.Abs(sng鍔径 - stuフランジチェック.sngロール開先径) <= 0.00001 Then
                        bln鍔径寸法使用 = False
                    ElseIf (Math.Abs(sng外径 - stuフランジチェック.sngロール開先径) <= 0.00001) Then
                        bln外径寸法使用 = False
                    End If
                ElseIf stuフランジチェック.blnロール二段目開先使用 And Math.Abs(sng外径 - stuフランジチェック.sngロール内径) > 0.00001 And sng外径 > stuフランジチェック.sngロール内径 Then
                    ' 外径 lies between ロール内径 and the second 開先径. If the collar exceeds the second
                    ' 開先 and 外径長さ is shorter than it, ハメ外長 = 鍔長さ − 開先長さ; with 鍔長さ 10 and 開先長さ 4
                    ' that is 6, and ハメ内長 = 4 + 外径長さ. Otherwise the total 開先 length is inside.
                    If (blng鍔使用 And Math.Abs(sng鍔径 - stuフランジチェック.sngロール二段目開先径) > 0.00001 And sng鍔径 > stuフランジチェック.sngロール二段目開先径 And Math.Abs(sng外径長さ - stuフランジチェック.sngロール二段目開先長さ) > 0.00001 And sng外径長さ < stuフランジチェック.sngロール二段目開先長さ) Then
                        sngハメ外長 = -stuフランジチェック.sngロール開先長さ + sng鍔長さ
                        sngハメ内長 = stuフランジチェック.sngロール開先長さ + sng外径長さ
                        If (Math.Abs(sng鍔径 - stuフランジチェック.sngロール開先径) <= 0.00001) Then
                            bln鍔径寸法使用 = False
                        End If
                        If (Math.Abs(sng外径 - stuフランジチェック.sngロール二段目開先径) <= 0.00001) Then
                            bln外径寸法使用 = False
                        End If
                    Else
                        sngハメ外長 = sng全長 - sng上穴用余分
                        sngハメ内長 = sng上穴用余分
                        If blng鍔使用 And Math.Abs(sng鍔径 - stuフランジチェック.sngロール二段目開先径) <= 0.00001 Then
                            bln鍔径寸法使用 = False
                        ElseIf (Math.Abs(sng外径 - stuフランジチェック.sngロール二段目開先径) <= 0.00001) Then
                            bln外径寸法使用 = False
                        End If
                    End If
                Else
                    ' No 外径 case fits, so the collar carries the split, shifted by the first 開先
                    ' length or by the total 開先 length, and dimensions equal to the roll values
                    ' are dropped.
                    If stuフランジチェック.blnロール二段目開先使用 And Math.Abs(sng鍔径 - stuフランジチェック.sngロール二段目開先径) > 0.00001 And sng鍔径 > stuフランジチェック.sngロール二段目開先径 Then
                        sngハメ外長 = -stuフランジチェック.sngロール開先長さ + sng鍔長さ
                        sngハメ内長 = stuフランジチェック.sngロール開先長さ + sng外径長さ
                        If (Math.Abs(sng外径長さ - stuフランジチェック.sngロール二段目開先長さ) > 0.00001 And sng外径長さ > stuフランジチェック.sngロール二段目開先長さ) Then
                            bln外径寸法使用 = False
                        End If
                    Else
                        sngハメ外長 = -sng上穴用余分 + sng鍔長さ
                        sngハメ内長 = sng上穴用余分 + sng外径長さ
                        If (Math.Abs(sng外径 - stuフランジチェック.sngロール内径) <= 0.00001) Then
                            bln外径寸法使用 = False
                        End If
                    End If
                    If (Math.Abs(sng鍔径 - stuフランジチェック.sngロール開先径) <= 0.00001) Then
                        bln鍔径寸法使用 = False
                    End If
                End If
            ElseIf Math.Abs(sng外径 - stuフランジチェック.sngロール内径) > 0.00001 And sng外径 > stuフランジチェック.sngロール内径 Then
                sngハメ外長 = sng全長
            Else
                sngハメ外長 = sng鍔長さ
                sngハメ内長 = sng外径長さ
                If (Math.Abs(sng外径 - stuフランジチェック.sngロール内径) <= 0.00001) Then
                    bln外径寸法使用 = False
                End If
            End If

            ' A second bore or a counterbore needs the lower dimension row.
            If (blnf二段内径使用 Or blnf中繰り使用) Then
                bln下寸法必要 = True
            End If

            ' 鍔適合 is set when the collar is exactly the outside part and its diameter equals
            ' ロール外径, both within the margin.
            If (blng鍔使用 And Math.Abs(sngハメ外長 - sng鍔長さ) <= 0.00001 And Math.Abs(sng鍔径 - stuフランジチェック.sngロール外径) <= 0.00001) Then
                bln鍔適合 = True
            End If

            ' The overall length dimension is dropped when part of the length is inside and that
            ' part is shorter than 全長 or equals the 開先 length; within the parentheses And again
            ' binds before Or.
            If sngハメ内長 > 0 And (sngハメ内長 < sng全長 Or stuフランジチェック.blnロール開先使用 And Math.Abs(sngハメ内長 - stuフランジチェック.sngロール開先長さ) <= 0.00001) Then
                bln全長寸法使用 = False
            End If

            ' With a collar and 開先, the collar length and the fit length are dropped where they
            ' equal the 開先 length; these two tests use exact Single equality rather than the
            ' margin.
            If (blng鍔使用 And stuフランジチェック.blnロール開先使用) Then
                If (sngハメ内長 = sng全長 And sng鍔長さ = stuフランジチェック.sngロール開先長さ) Then
                    bln鍔長さ寸法使用 = False
                End If
                If (sngハメ内長 = sng外径長さ And sngハメ内長 = stuフランジチェック.sngロール開先長さ) Then
                    blnハメコミ長さ寸法使用 = False
                End If
            End If

        End If

        ' Geometry outputs are stored before the hole checks, which receive stuフランジチェック. sng最大径 in
        ' particular is read back from the structure when the roll-output leader margins are
        ' computed below.
        stuフランジチェック.sng最大径 = sng最大径
        stuフランジチェック.sng最小径 = sng最小径
        stuフランジチェック.sng開先幅 = sng開先長さ
        stuフランジチェック.sng開先最大径 = sng開先最大径
        stuフランジチェック.sng2段目幅 = sng二段目長さ
        stuフランジチェック.sng中繰りまでの幅 = sng中繰りまでのX
        stuフランジチェック.sng中繰り最大径 = sng中繰り最大径
        stuフランジチェック.bln鍔適合 = bln鍔適合

        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If

        If (bas共通変数.gblnキャンセル = True) Then
            Return False
        End If

        'フランジのボルト穴
        adoDataAdapter2 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_フランジ穴" & " WHERE 図形番号 = " & CStr(lng図形番号) & " ORDER BY PCD;", adoコネクション)
        adoDataAdapter2.Fill(adoDataSet1, "TM_フランジ穴")

        dataView2.Table = adoDataSet1.Tables("TM_フランジ穴")

        ' The hole array holds ten entries (indices 0 to 9).
        bytb穴 = dataView2.Count

        ' Each hole row is copied into the fixed array in query order.
        For lngl = 0 To (dataView2.Count - 1)

            dataRowView1 = dataView2(lngl)

            stuTM_フランジ穴(lngl).int番号 = dataRowView1("番号")
            stuTM_フランジ穴(lngl).bln向き = dataRowView1("向き")
            stuTM_フランジ穴(lngl).sngPCD = dataRowView1("PCD")
            stuTM_フランジ穴(lngl).byt穴数 = dataRowView1("穴数")
            stuTM_フランジ穴(lngl).sng開始角度 = dataRowView1("開始角度")
            stuTM_フランジ穴(lngl).byt種類 = dataRowView1("種類")
            stuTM_フランジ穴(lngl).byt形状 = dataRowView1("形状")
            stuTM_フランジ穴(lngl).byt基準サイズ = dataRowView1("基準サイズ")
            stuTM_フランジ穴(lngl).sng数値1 = dataRowView1("数値1")
            stuTM_フランジ穴(lngl).sng数値2 = dataRowView1("数値2")
            stuTM_フランジ穴(lngl).sng数値3 = dataRowView1("数値3")
            stuTM_フランジ穴(lngl).sng数値4 = dataRowView1("数値4")
            stuTM_フランジ穴(lngl).bytピッチ表記 = dataRowView1("ピッチ表記")
            stuTM_フランジ穴(lngl).bytピッチ選択 = dataRowView1("ピッチ選択")
            stuTM_フランジ穴(lngl).bytネジ方向表記 = dataRowView1("ネジ方向表記")

            ' A center hole is a single hole on the axis, so its PCD and count are forced to 0 and
            ' 1 whatever the row says.
            If (stuTM_フランジ穴(lngl).byt種類 = gcon穴_センター穴) Then
                stuTM_フランジ穴(lngl).sngPCD = 0
                stuTM_フランジ穴(lngl).byt穴数 = 1
            End If

        Next lngl

        ' Each hole type is checked for diameter order, then each of its diameters is passed to
        ' フランジ穴判定 with the PCD, the facing side, a through flag, a depth and a label that ends up
        ' in the message text. The first failure stops the whole check.
        If (bytb穴 > 0) Then

            bytb = 0
            Do While bytb < bytb穴

                Select Case stuTM_フランジ穴(bytb).byt種類

                    Case gcon穴_ネジ穴, gcon穴_貫通ネジ穴
                        ' Threaded holes: 数値1, the thread diameter, must exceed 数値2, the pilot.
                        ' Thread and pilot are tested with depths 数値3 and 数値4, and as through
                        ' holes only for the through type.
                        If (stuTM_フランジ穴(bytb).sng数値1 <= stuTM_フランジ穴(bytb).sng数値2) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "のネジ径を下穴径より大きくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        If (stuTM_フランジ穴(bytb).byt種類 = gcon穴_ネジ穴) Then
                            bln判定 = False
                        Else
                            bln判定 = True
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値1, bln判定, stuTM_フランジ穴(bytb).sng数値3, "ネジ穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値2, bln判定, stuTM_フランジ穴(bytb).sng数値4, "下穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                    Case gcon穴_下穴, gcon穴_貫通穴
                        ' A plain or through pilot hole has one diameter, 数値1, with depth 数値2.
                        If (stuTM_フランジ穴(bytb).byt種類 = gcon穴_下穴) Then
                            bln判定 = False
                        Else
                            bln判定 = True
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値1, bln判定, stuTM_フランジ穴(bytb).sng数値2, "下穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                    Case gcon穴_沈め穴
                        ' Counterbored hole: the head bore 数値1 is tested with depth 数値2, then the
                        ' pilot 数値3 as a through hole with depth 0.
                        If (stuTM_フランジ穴(bytb).sng数値3 >= stuTM_フランジ穴(bytb).sng数値1) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "の下穴径をヘッド径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値1, False, stuTM_フランジ穴(bytb).sng数値2, "ヘッド穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値3, True, 0, "下穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                    Case gcon穴_皿ビス沈め穴
                        ' Countersunk hole: the pilot 数値3 must be smaller than the taper 数値2.
                        If (stuTM_フランジ穴(bytb).sng数値3 >= stuTM_フランジ穴(bytb).sng数値2) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "の下穴径をテーパ穴径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                        ' The taper depth is taken as half the diameter difference: with 数値2 10
                        ' and 数値3 5.5 it is (10 − 5.5) × 0.5 = 2.25.
                        sngデータ2 = (stuTM_フランジ穴(bytb).sng数値2 - stuTM_フランジ穴(bytb).sng数値3) * 0.5

                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値2, False, sngデータ2, "テーパ穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値3, True, 0, "下穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                    Case gcon穴_テーパプラグ
                        ' Taper plug: the taper 数値1 is tested to depth 数値3, then 数値4 as a through
                        ' hole.
                        If (stuTM_フランジ穴(bytb).sng数値3 >= stuTM_フランジ穴(bytb).sng数値1) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "のネジ底径をテーパ穴径より小さくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値1, False, stuTM_フランジ穴(bytb).sng数値3, "テーパ穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値4, True, 0, "下穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                    Case gcon穴_センター穴
                        ' Center hole: the taper 数値1 is tested over depth 数値3 − 数値4 and the drill
                        ' 数値2 over the full depth 数値3; depth 8 with drill length 3 gives a taper
                        ' depth of 5.
                        If (stuTM_フランジ穴(bytb).sng数値1 <= stuTM_フランジ穴(bytb).sng数値2) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "のテーパ穴径をドリル径より大きくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        If (stuTM_フランジ穴(bytb).sng数値3 <= stuTM_フランジ穴(bytb).sng数値4) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "の深さをドリル長さより大きくして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値1, False, stuTM_フランジ穴(bytb).sng数値3 - stuTM_フランジ穴(bytb).sng数値4, "テーパ穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If
                        bln結果 = フランジ穴判定(lng図形番号, stuフランジチェック, stuTM_フランジ穴(bytb).sngPCD, stuTM_フランジ穴(bytb).bln向き, stuTM_フランジ穴(bytb).sng数値2, False, stuTM_フランジ穴(bytb).sng数値3, "ドリル穴", strフランジ穴判定結果)
                        If (bln結果 = False) Then
                            bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & strフランジ穴判定結果, MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                            Return False
                        End If

                End Select

                '単独穴は１つでなければならない
                If (stuTM_フランジ穴(bytb).sngPCD = 0 And stuTM_フランジ穴(bytb).byt穴数 > 1) Then
                    bas共通変数.Result = MsgBox(stuフランジチェック.strエラー付加 & "穴" & CStr(stuTM_フランジ穴(bytb).int番号) & "の穴数を1にして下さい", MsgBoxStyle.Information, stuフランジチェック.strエラー場所)
                    Return False
                End If

                ' Advance to the next hole, then poll for cancel before checking it.
                bytb = bytb + 1

                If basWinAPI.GetInputState() <> 0 Then
                    Application.DoEvents()
                End If

                If (bas共通変数.gblnキャンセル = True) Then
                    Return False
                End If

            Loop

        End If

        '図面の大きさを計算する
        sng正面横幅 = 0
        ' View widths and heights start at 0; each selected view then starts at its bare part size
        ' and gains margins below.
        sng正面縦幅 = 0
        sng側面横幅 = 0
        sng側面縦幅 = 0
        sng裏面横幅 = 0
        sng裏面縦幅 = 0
        sng計算横幅 = sng全長
        sng計算縦幅 = sng最大径
        sng正面基準までの幅 = 0
        sng側面基準までの幅 = 0
        sng裏面基準までの幅 = 0
        bln正面図 = False
        bln側面図 = False
        bln裏面図 = False
        bln正面反対側引出線 = False
        bln正面基準側引出線 = False
        bln内寸法あり = False
        bln外寸法あり = False
        bln裏面反対側引出線 = False
        bln裏面基準側引出線 = False

        ' Roll output draws only the side view and takes the dimension switch and margins from the
        ' caller instead of the row.
        If stuフランジチェック.bln付属出力 Then
            bln側面図 = True
            blna寸法使用 = stuフランジチェック.bln付属寸法出力
            sng寸法開始縦余分 = stuフランジチェック.sng寸法開始縦余分
            sng寸法開始横余分 = stuフランジチェック.sng寸法開始横余分
            sng寸法間余分 = stuフランジチェック.sng寸法間余分
        Else
            ' Three separate Select blocks let one drawing kind enable several views; front and
            ' back start as a square of the largest diameter, the side as 全長 by that diameter.
            Select Case bytb作図種類
                Case gcon作図種類_正面図, gcon作図種類_正面図と側面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                    bln正面図 = True
                    sng正面横幅 = sng最大径
                    sng正面縦幅 = sng最大径
            End Select
            Select Case bytb作図種類
                Case gcon作図種類_側面図, gcon作図種類_正面図と側面図, gcon作図種類_側面図と裏面図, gcon作図種類_全図
                    bln側面図 = True
                    sng側面横幅 = sng全長
                    sng側面縦幅 = sng最大径
            End Select
            Select Case bytb作図種類
                Case gcon作図種類_裏面図, gcon作図種類_側面図と裏面図, gcon作図種類_正面図と裏面図, gcon作図種類_全図
                    bln裏面図 = True
                    sng裏面横幅 = sng最大径
                    sng裏面縦幅 = sng最大径
            End Select
        End If

        If blna寸法使用 Then
            ' A temporary form is shown while text is measured; Finally closes it on each exit,
            ' including the Return False on cancel inside the Try.
            frmダミー1 = New frmダミー
            frmダミー1.Show()
            Try
            ' 文字高さ計算 measures a sample string in the leader style at the current text size; that
            ' height sizes the leader bands.
            sng文字高さ = bas共通処理.文字高さ計算(gconスタイル_引出線, stuTM_寸法.sng文字サイズ, "Cボ沈")

            ' Back view: collect the holes facing the back, where bln向き is True, give each a free
            ' quadrant for its leader, and measure how far the leader reaches past the part on
            ' that side.
            If bln裏面図 Then
                sng右側幅 = 0
                sng左側幅 = 0
                sng上側幅 = 0
                sng下側幅 = 0
                If (bytb穴 > 0) Then
                    bytb穴PCD数 = 0
                    ' Holes are gathered in ascending PCD order, as set by the ORDER BY. lng穴番号
                    ' and sng穴PCD each hold ten entries.
                    For bytb = 0 To bytb穴 - 1
                        If stuTM_フランジ穴(bytb).bln向き Then
                            lng穴番号(bytb穴PCD数) = stuTM_フランジ穴(bytb).int番号
                            sng穴PCD(bytb穴PCD数) = stuTM_フランジ穴(bytb).sngPCD
                            bytb穴PCD数 = bytb穴PCD数 + 1
                        End If
                    Next
                    For bytb = 1 To 4
                        bln象限使用(bytb) = False
                    Next
                    ' Each collected hole is processed once, in PCD order.
                    bytb = 0
                    Do While bytb < bytb穴PCD数
                        ' The hole is found again by 番号 with a linear search; bytb2 stops at the
                        ' matching index.
                        For bytb2 = 0 To bytb穴 - 1
                            If stuTM_フランジ穴(bytb2).int番号 = lng穴番号(bytb) Then
                                Exit For
                            End If
                        Next
                        ネジ穴引出線(stuTM_フランジ穴(bytb2), stuTM_寸法, strネジ表記1, strネジ表記2, sng引出線幅, sng引出線高さ)
                        sng開始角度 = stuTM_フランジ穴(bytb2).sng開始角度
                        ' Axis holes use a fixed start angle of 45.
                        If stuTM_フランジ穴(bytb2).sngPCD = 0 Then
                            sng開始角度 = 45
                        End If
                        '裏面なので左右反転
                        If sng開始角度 = 0 Then
                            sng開始角度 = 180
                        ElseIf sng開始角度 = 180 Then
                            sng開始角度 = 0
                        ElseIf sng開始角度 < 180 Then
                            sng開始角度 = 180 - sng開始角度
                        Else
                            sng開始角度 = 360 - sng開始角度 + 180
                        End If
                        byt象限 = 1
                        bln象限取得 = False
                        ' Quadrants are tried in the order 1, 2, 4, 3, and stepping from 3 to 5
                        ' ends the loop. The first unused quadrant for which 象限指定角度取得 returns
                        ' True, along with an angle, is claimed.
                        Do While byt象限 <= 4
                            If Not bln象限使用(byt象限) Then
                                bln象限取得 = bas共通処理.象限指定角度取得(stuTM_フランジ穴(bytb2).byt穴数, sng開始角度, byt象限, sng角度)
                                If bln象限取得 Then
                                    bln象限使用(byt象限) = True
                                    Exit Do
                                End If
                            End If
                            Select Case byt象限
                                Case 1
                                    byt象限 = 2
                                Case 2
                                    byt象限 = 4
                                Case 3
                                    byt象限 = 5
                                Case Else
                                    byt象限 = 3
                            End Select
                        Loop
                        ' When no quadrant succeeds, the start angle is used with the first free
                        ' quadrant in the same order, or quadrant 3 when all are taken; this
                        ' fallback does not mark the quadrant as used.
                        If Not bln象限取得 Then
                            sng角度 = sng開始角度
                            If Not bln象限使用(1) Then
                                byt象限 = 1
                            ElseIf Not bln象限使用(2) Then
                                byt象限 = 2
                            ElseIf Not bln象限使用(4) Then
                                byt象限 = 4
                            Else
                                byt象限 = 3
                            End If
                        End If
                        ' Outer edge of the hole from the center: half the PCD plus half its
                        ' largest diameter, which is 数値2 for countersinks and 数値1 otherwise. A
                        ' center hole sits on the axis, so only its own radius counts.
                        Select Case stuTM_フランジ穴(bytb2).byt種類
                            Case gcon穴_皿ビス沈め穴
                                sng穴外端距離 = stuTM_フランジ穴(bytb2).sngPCD * 0.5 + stuTM_フランジ穴(bytb2).sng数値2 * 0.5
                            Case gcon穴_センター穴
                                sng穴外端距離 = stuTM_フランジ穴(bytb2).sng数値1 * 0.5
                            Case Else
                                sng穴外端距離 = stuTM_フランジ穴(bytb2).sngPCD * 0.5 + stuTM_フランジ穴(bytb2).sng数値1 * 0.5
                        End Select
                        ' Horizontal overhang past the rim: edge reach × |cos angle| + margin +
                        ' leader width − radius. With edge 45 at 60°, margin 10, leader 20 and 最大径
                        ' 100: 22.5 + 10 + 20 − 50 = 2.5. The constant converts degrees for
                        ' Math.Cos; quadrants 1 and 4 widen the right side, 2 and 3 the left.
                        sng計算幅 = sng穴外端距離 * Math.Abs(Math.Cos(sng角度 * 0.017453294444444444)) + sng寸法開始横余分 + sng引出線幅 - sng最大径 * 0.5
                        Select Case byt象限
                            Case 1, 4
                                If sng右側幅 < sng計算幅 Then
                                    sng右側幅 = sng計算幅
                                End If
                            Case Else
                                If sng左側幅 < sng計算幅 Then
                                    sng左側幅 = sng計算幅
                                End If
                        End Select
                        Select Case byt象限
                            Case 1, 2
                                ' Any leader in an upper quadrant reserves one fixed band above,
                                ' and any in a lower quadrant one band below: half the vertical
                                ' margin plus two text rows.
                                sng上側幅 = sng寸法開始縦余分 * 0.5 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                            Case Else
                                sng下側幅 = sng寸法開始縦余分 * 0.5 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                        End Select
                        bytb = bytb + 1
                        If basWinAPI.GetInputState() <> 0 Then
                            Application.DoEvents()
                        End If
                        If (bas共通変数.gblnキャンセル = True) Then
                            Return False
                        End If
                    Loop
                    ' 穴PCD数 gives the number of PCD dimensions for back-facing holes, stacked on
                    ' the right. With 2 of them, margin 10, gap 3, Y pitch 3.5 and extension 2: 10
                    ' + 2 × 6.5 − 3 + 2 = 22.
                    bytb穴PCD数 = 穴PCD数("TM_フランジ穴", lng図形番号, True, False, 0)
                    If bytb穴PCD数 > 0 Then
                        sng計算幅 = sng寸法開始横余分 + bytb穴PCD数 * (sng寸法間余分 + sng文字Y間隔) - sng寸法間余分 + stuTM_寸法.sng延長線長さ
                        If sng右側幅 < sng計算幅 Then
                            sng右側幅 = sng計算幅
                        End If
                    End If
                End If
                ' Margins are added to the bare size. blnb基準点1 decides whether the left or right
                ' margin is the reference side, and the leader flags record which sides have
                ' margins, for the spacing between views.
                sng裏面縦幅 = sng裏面縦幅 + sng上側幅 + sng下側幅
                sng裏面横幅 = sng裏面横幅 + sng左側幅 + sng右側幅
                If Not blnb基準点1 Then
                    sng裏面基準までの幅 = sng左側幅
                    If sng左側幅 > 0 Then
                        bln裏面基準側引出線 = True
                    End If
                    If sng右側幅 > 0 Then
                        bln裏面反対側引出線 = True
                    End If
                Else
                    sng裏面基準までの幅 = sng右側幅
                    If sng右側幅 > 0 Then
                        bln裏面基準側引出線 = True
                    End If
                    If sng左側幅 > 0 Then
                        bln裏面反対側引出線 = True
                    End If
                End If
            End If

            If basWinAPI.GetInputState() <> 0 Then
                Application.DoEvents()
            End If
            If (bas共通変数.gblnキャンセル = True) Then
                Return False
            End If

            ' Side view. 外側段径1/2 and 外側段長1/2 describe the bores narrower than 内径 and their depths,
            ' so a hole whose PCD falls inside a step has its leader shifted in by that depth.
            ' With 内径 60, a second bore of 40 and 一段目長さ 20, a hole at PCD 50 is shifted by −20.
            If bln側面図 Then
                sng外側段径1 = sng内径
                sng外側段径2 = 0
                sngデータ3 = sng内径
                If blnf二段内径使用 And sng二段目内径 < sng内径 Then
                    sng外側段径2 = sng二段目内径
                    sng外側段長1 = sng一段目長さ
                    sngデータ3 = sng外側段径2
                End If
                If blnf中繰り使用 And sng中繰り径 < sngデータ3 Then
                    If sngデータ3 = sng内径 Then
                        sng外側段径2 = sng中繰り径
                        sng外側段長1 = sng全長 - sng中繰り長さ
                    Else
                        sng外側段長2 = sng全長 - sng中繰り長さ
                    End If
                End If
                ' 内側段径 and 内側段長 do the same for the other face: the counterbore or second bore
                ' first, then any narrower bore behind it.
                sng内側段径1 = sng内径
                sng内側段径2 = 0
                If blnf中繰り使用 Then
                    sng内側段径1 = sng中繰り径
                    If blnf二段内径使用 And sng二段目内径 < sng中繰り径 Then
                        sng内側段径2 = sng二段目内径
                        sng内側段長1 = sng中繰り長さ
                        If sng内径 < sng二段目内径 Then
                            sng内側段長2 = sng全長 - sng一段目長さ
                        End If
                    ElseIf sng内径 < sng中繰り径 Then
                        sng内側段径2 = sng内径
                        If blnf二段内径使用 Then
                            sng内側段長1 = sng全長 - sng一段目長さ
                        Else
                            sng内側段長1 = sng中繰り長さ
                        End If
                    End If
                ElseIf blnf二段内径使用 Then
                    sng内側段径1 = sng二段目内径
                    If sng内径 < sng二段目内径 Then
                        sng内側段径2 = sng内径
                        sng内側段長1 = sng全長 - sng一段目長さ
                    End If
                End If
                ' Dimensions are counted for the outer (外寸法) and inner (内寸法) sides of the side
                ' view, each with a tolerance sub-count because tolerance dimensions take
                ' sng文字X間隔.
                sng内寸法幅 = 0
                sng外寸法幅 = 0
                sng上側幅 = 0
                sng下側幅 = 0
                ' The rim diameter counts once: the collar when used and kept, else 外径 when kept;
                ' And binds before Or.
                If blng鍔使用 And bln鍔径寸法使用 Or Not blng鍔使用 And bln外径寸法使用 Then
                    byt外寸法数 = byt外寸法数 + 1
                    If blng鍔使用 And blnf上鍔外径寸法 Or Not blng鍔使用 And blnb上外径寸法 Then
                        byt外許容寸法数 = byt外許容寸法数 + 1
                    End If
                End If
                ' The bore dimension is counted unless a shaft fills it, plus one groove-position
                ' dimension on the first bore, preferring a left-referenced groove over a
                ' right-referenced one.
                If sng内径 > 0 And Not stuフランジチェック.bln軸有り Then
                    If blnc上内径寸法 Then
                        byt外許容寸法数 = byt外許容寸法数 + 1
                    End If
                    byt外寸法数 = byt外寸法数 + 1
                    If bytスナップ数 > 0 Then
                        bln判定 = False
                        For lngl = 0 To bytスナップ数 - 1
                            If stuTM_フランジスナップ(lngl).byt基準位置 = 0 And stuTM_フランジスナップ(lngl).bln基準方向 Then
                                bln判定 = True
                                If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                    byt外許容寸法数 = byt外許容寸法数 + 1
                                End If
                                byt外寸法数 = byt外寸法数 + 1
                                Exit For
                            End If
                        Next
                        If Not bln判定 Then
                            For lngl = 0 To bytスナップ数 - 1
                                If stuTM_フランジスナップ(lngl).byt基準位置 = 0 And Not stuTM_フランジスナップ(lngl).bln基準方向 Then
                                    If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                        byt外許容寸法数 = byt外許容寸法数 + 1
                                    End If
                                    byt外寸法数 = byt外寸法数 + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                ' The second bore is counted on this side only when it is smaller than 内径 and a
                ' counterbore exists; the same groove preference applies to the second-bore
                ' grooves.
                If blnf二段内径使用 And sng二段目内径 > 0 And blnf中繰り使用 And sng二段目内径 < sng内径 And Not stuフランジチェック.bln軸有り Then
                    If blnr下中径寸法 Then
                        byt外許容寸法数 = byt外許容寸法数 + 1
                    End If
                    byt外寸法数 = byt外寸法数 + 1
                    If bytスナップ数 > 0 Then
                        bln判定 = False
                        For lngl = 0 To bytスナップ数 - 1
                            If stuTM_フランジスナップ(lngl).byt基準位置 = 1 And stuTM_フランジスナップ(lngl).bln基準方向 Then
                                bln判定 = True
                                If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                    byt外許容寸法数 = byt外許容寸法数 + 1
                                End If
                                byt外寸法数 = byt外寸法数 + 1
                                Exit For
                            End If
                        Next
                        If Not bln判定 Then
                            For lngl = 0 To bytスナップ数 - 1
                                If stuTM_フランジスナップ(lngl).byt基準位置 = 1 And Not stuTM_フランジスナップ(lngl).bln基準方向 Then
                                    If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                        byt外許容寸法数 = byt外許容寸法数 + 1
                                    End If
                                    byt外寸法数 = byt外寸法数 + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                ' Outer width = margin + X pitch per tolerance dimension + Y pitch per plain one +
                ' gaps between them. With 3 dimensions, 1 toleranced, margin 10, X 9.3, Y 3.5 and
                ' gap 3: 10 + 9.3 + 7 + 6 = 32.3, plus the extension length when blnb基準点1 is True.
                If byt外寸法数 > 0 Then
                    sng外寸法幅 = sng外寸法幅 + sng寸法開始横余分 + byt外許容寸法数 * sng文字X間隔
                    sng外寸法幅 = sng外寸法幅 + (byt外寸法数 - byt外許容寸法数) * sng文字Y間隔
                    sng外寸法幅 = sng外寸法幅 + (byt外寸法数 - 1) * sng寸法間余分
                    If blnb基準点1 Then
                        sng外寸法幅 = sng外寸法幅 + stuTM_寸法.sng延長線長さ
                    End If
                End If
                ' Inner side: 外径 beside a collar, then the counterbore with one groove position
                ' that prefers a right-referenced groove.
                If blng鍔使用 And bln外径寸法使用 Then
                    If blnb上外径寸法 Then
                        byt内許容寸法数 = byt内許容寸法数 + 1
                    End If
                    byt内寸法数 = byt内寸法数 + 1
                End If
                If blnf中繰り使用 And sng中繰り径 > 0 And Not stuフランジチェック.bln軸有り Then
                    If blnc下内径寸法 Then
                        byt内許容寸法数 = byt内許容寸法数 + 1
                    End If
                    byt内寸法数 = byt内寸法数 + 1
                    If bytスナップ数 > 0 Then
                        bln判定 = False
                        For lngl = 0 To bytスナップ数 - 1
                            If stuTM_フランジスナップ(lngl).byt基準位置 = 2 And Not stuTM_フランジスナップ(lngl).bln基準方向 Then
                                bln判定 = True
                                If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                    byt内許容寸法数 = byt内許容寸法数 + 1
                                End If
                                byt内寸法数 = byt内寸法数 + 1
                                Exit For
                            End If
                        Next
                        If Not bln判定 Then
                            For lngl = 0 To bytスナップ数 - 1
                                If stuTM_フランジスナップ(lngl).byt基準位置 = 2 And stuTM_フランジスナップ(lngl).bln基準方向 Then
                                    If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                        byt内許容寸法数 = byt内許容寸法数 + 1
                                    End If
                                    byt内寸法数 = byt内寸法数 + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                ' The second bore is counted on the inner side when there is no counterbore or it
                ' is larger than 内径, the opposite of the outer-side rule in the counterbore case,
                ' with the same right-first groove preference.
                If blnf二段内径使用 And sng二段目内径 > 0 And Not stuフランジチェック.bln軸有り And (Not blnf中繰り使用 Or sng二段目内径 > sng内径) Then
                    If blnr下中径寸法 Then
                        byt内許容寸法数 = byt内許容寸法数 + 1
                    End If
                    byt内寸法数 = byt内寸法数 + 1
                    If bytスナップ数 > 0 Then
                        bln判定 = False
                        For lngl = 0 To bytスナップ数 - 1
                            If stuTM_フランジスナップ(lngl).byt基準位置 = 1 And Not stuTM_フランジスナップ(lngl).bln基準方向 Then
                                bln判定 = True
                                If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                    byt内許容寸法数 = byt内許容寸法数 + 1
                                End If
                                byt内寸法数 = byt内寸法数 + 1
                                Exit For
                            End If
                        Next
                        If Not bln判定 Then
                            For lngl = 0 To bytスナップ数 - 1
                                If stuTM_フランジスナップ(lngl).byt基準位置 = 1 And stuTM_フランジスナップ(lngl).bln基準方向 Then
                                    If stuTM_フランジスナップ(lngl).byt公差 = gcon上下公差_上下 Then
                                        byt内許容寸法数 = byt内許容寸法数 + 1
                                    End If
                                    byt内寸法数 = byt内寸法数 + 1
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                ' The same formula as the outer side, starting from sng寸法水平幅 and adding the
                ' extension once, and a second time when blnb基準点1 is False.
                If byt内寸法数 > 0 Then
                    sng内寸法幅 = sng内寸法幅 + sng寸法水平幅 + byt内許容寸法数 * sng文字X間隔
                    sng内寸法幅 = sng内寸法幅 + (byt内寸法数 - byt内許容寸法数) * sng文字Y間隔
                    sng内寸法幅 = sng内寸法幅 + (byt内寸法数 - 1) * sng寸法間余分 + stuTM_寸法.sng延長線長さ
                    If Not blnb基準点1 Then
                        sng内寸法幅 = sng内寸法幅 + stuTM_寸法.sng延長線長さ
                    End If
                End If
                ' Upper band rows: the overall length, the collar or fit length when there is a
                ' collar, the groove positions, and one more wide row added in each case; each row
                ' takes the X pitch when toleranced, else the Y pitch, with a gap between rows.
                If blne上全長寸法 Then
                    sng上側幅 = sng寸法開始縦余分 + sng文字X間隔
                Else
                    sng上側幅 = sng寸法開始縦余分 + sng文字Y間隔
                End If
                If blng鍔使用 Then
                    If blng上ハメ込み摘要公差 Or blng上ハメ込み摘要寸法 Then
                        sng上側幅 = sng上側幅 + sng寸法間余分 + sng文字X間隔
                    Else
                        sng上側幅 = sng上側幅 + sng寸法間余分 + sng文字Y間隔
                    End If
                End If
                If blnスナップ公差 Then
                    sng上側幅 = sng上側幅 + sng寸法間余分 + sng文字X間隔
                Else
                    sng上側幅 = sng上側幅 + sng寸法間余分 + sng文字Y間隔
                End If
                sng上側幅 = sng上側幅 + sng寸法間余分 + sng文字X間隔
                ' A lower row is needed only for step or counterbore lengths, and it is wide if
                ' any of them has a tolerance.
                If blnf二段内径使用 Or blnf中繰り使用 Then
                    If blnp下内径寸法 Or blnb下外径寸法 Or blne下全長寸法 Then
                        sng下側幅 = sng寸法開始縦余分 + sng文字X間隔 + stuTM_寸法.sng延長線長さ
                    Else
                        sng下側幅 = sng寸法開始縦余分 + sng文字Y間隔 + stuTM_寸法.sng延長線長さ
                    End If
                End If
                ' On the side view, front-facing holes get leaders here only when there is no
                ' front view, and back-facing holes only when there is no back view, so each
                ' hole's leader is measured in one view.
                If bytb穴 > 0 Then
                    If Not bln正面図 Then
                        bytb穴PCD数 = 0
                        For bytb = 0 To bytb穴 - 1
                            If Not stuTM_フランジ穴(bytb).bln向き Then
                                lng穴番号(bytb穴PCD数) = stuTM_フランジ穴(bytb).int番号
                                sng穴PCD(bytb穴PCD数) = stuTM_フランジ穴(bytb).sngPCD
                                bytb穴PCD数 = bytb穴PCD数 + 1
                            End If
                        Next
                        bytb = 0
                        Do While bytb < bytb穴PCD数
                            For bytb2 = 0 To bytb穴 - 1
                                If stuTM_フランジ穴(bytb2).int番号 = lng穴番号(bytb) Then
                                    Exit For
                                End If
                            Next
                            ネジ穴引出線(stuTM_フランジ穴(bytb2), stuTM_寸法, strネジ表記1, strネジ表記2, sng引出線幅, sng引出線高さ)
                            ' The outer-side leader reach is shifted in by the step depth at the
                            ' hole's PCD; it widens 外寸法幅 and is also kept as sng側面外引出線余分 for the
                            ' caller.
                            sng計算幅 = 0
                            If stuTM_フランジ穴(bytb2).sngPCD < sng外側段径2 Then
                                sng計算幅 = -sng外側段長2
                            ElseIf stuTM_フランジ穴(bytb2).sngPCD < sng外側段径1 Then
                                sng計算幅 = -sng外側段長1
                            End If
                            sng計算幅 = sng計算幅 + sng寸法開始横余分 + sng引出線幅
                            If sng外寸法幅 < sng計算幅 Then
                                sng外寸法幅 = sng計算幅
                            End If
                            If sng側面外引出線余分 < sng計算幅 Then
                                sng側面外引出線余分 = sng計算幅
                            End If
                            ' Positions 0 and 2 in PCD order go above the part, the others below.
                            ' A band is half the vertical margin plus two text rows, plus, in roll
                            ' output, half the amount by which the roll's largest diameter exceeds
                            ' the flange's.
                            Select Case bytb
                                Case 0, 2
                                    sng引出線余白 = 0
                                    If stuフランジチェック.bln付属出力 AndAlso stuフランジチェック.sngロール最大径 > stuフランジチェック.sng最大径 Then
                                        sng引出線余白 = (stuフランジチェック.sngロール最大径 - stuフランジチェック.sng最大径) * 0.5
                                    End If
                                    sng引出線余白 = sng引出線余白 + sng寸法開始縦余分 * 0.5 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                    If byt外上引出線段数 < 1 Then
                                        byt外上引出線段数 = 1
                                    End If
                                    ' For position 0, a second row is added only when position 2
                                    ' lies across a step and its leader start (its step shift plus
                                    ' margin, minus arrow size and text offset) falls within this
                                    ' hole's reach. For position 2, a second row is added unless
                                    ' the two lie across a step.
                                    If bytb = 0 Then
                                        If bytb穴PCD数 > 2 Then
                                            If sng穴PCD(2) > sng外側段径1 And stuTM_フランジ穴(bytb2).sngPCD < sng外側段径1 Or sng穴PCD(2) > sng外側段径2 And stuTM_フランジ穴(bytb2).sngPCD < sng外側段径2 Then
                                                sngデータ2 = 0
                                                If sng穴PCD(2) < sng外側段径2 Then
                                                    sngデータ2 = -sng外側段長2
                                                ElseIf sng穴PCD(2) < sng外側段径1 Then
                                                    sngデータ2 = -sng外側段長1
                                                End If
                                                sngデータ2 = sngデータ2 + sng寸法開始横余分 - stuTM_寸法.sng矢印サイズ - stuTM_寸法.sng文字オフセット
                                                If sngデータ2 <= sng計算幅 Then
                                                    sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                                    byt外上引出線段数 = 2
                                                End If
                                            End If
                                        End If
                                    Else
                                        If Not (stuTM_フランジ穴(bytb2).sngPCD > sng外側段径1 And sng穴PCD(0) < sng外側段径1 Or stuTM_フランジ穴(bytb2).sngPCD > sng外側段径2 And sng穴PCD(0) < sng外側段径2) Then
                                            sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                            byt外上引出線段数 = 2
                                        End If
                                    End If
                                    If sng上側幅 < sng引出線余白 Then
                                        sng上側幅 = sng引出線余白
                                    End If
                                Case Else
                                    sng引出線余白 = 0
                                    If stuフランジチェック.bln付属出力 AndAlso stuフランジチェック.sngロール最大径 > stuフランジチェック.sng最大径 Then
                                        sng引出線余白 = (stuフランジチェック.sngロール最大径 - stuフランジチェック.sng最大径) * 0.5
                                    End If
                                    sng引出線余白 = sng引出線余白 + sng寸法開始縦余分 * 0.5 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                    If byt外下引出線段数 < 1 Then
                                        byt外下引出線段数 = 1
                                    End If
                                    ' The lower band repeats the same two-row test for positions 1
                                    ' and 3.
                                    If bytb = 1 Then
                                        If bytb穴PCD数 > 3 Then
                                            If sng穴PCD(3) > sng外側段径1 And stuTM_フランジ穴(bytb2).sngPCD < sng外側段径1 Or sng穴PCD(3) > sng外側段径2 And stuTM_フランジ穴(bytb2).sngPCD < sng外側段径2 Then
                                                sngデータ2 = 0
                                                If sng穴PCD(3) < sng外側段径2 Then
                                                    sngデータ2 = -sng外側段長2
                                                ElseIf sng穴PCD(3) < sng外側段径1 Then
                                                    sngデータ2 = -sng外側段長1
                                                End If
                                                sngデータ2 = sngデータ2 + sng寸法開始横余分 - stuTM_寸法.sng矢印サイズ - stuTM_寸法.sng文字オフセット
                                                If sngデータ2 <= sng計算幅 Then
                                                    sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                                    byt外下引出線段数 = 2
                                                End If
                                            End If
                                        End If
                                    Else
                                        If Not (stuTM_フランジ穴(bytb2).sngPCD > sng外側段径1 And sng穴PCD(1) < sng外側段径1 Or stuTM_フランジ穴(bytb2).sngPCD > sng外側段径2 And sng穴PCD(1) < sng外側段径2) Then
                                            sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                            byt外下引出線段数 = 2
                                        End If
                                    End If
                                    If sng下側幅 < sng引出線余白 Then
                                        sng下側幅 = sng引出線余白
                                    End If
                            End Select
                            bytb = bytb + 1
                            If basWinAPI.GetInputState() <> 0 Then
                                Application.DoEvents()
                            End If
                            If (bas共通変数.gblnキャンセル = True) Then
                                Return False
                            End If
                        Loop
                        ' PCD dimensions for front-facing holes join the outer count, and the
                        ' width formula is run again so the larger of the leader reach and the
                        ' dimension stack is kept.
                        bytb穴PCD数 = 穴PCD数("TM_フランジ穴", lng図形番号, False, False, 0)
                        If bytb穴PCD数 > 0 Then
                            byt外寸法数 = byt外寸法数 + bytb穴PCD数
                            If byt外寸法数 > 0 Then
                                sngデータ2 = sng寸法開始横余分 + byt外許容寸法数 * sng文字X間隔
                                sngデータ2 = sngデータ2 + (byt外寸法数 - byt外許容寸法数) * sng文字Y間隔
                                sngデータ2 = sngデータ2 + (byt外寸法数 - 1) * sng寸法間余分
                            End If
                            If sng外寸法幅 < sngデータ2 Then
                                sng外寸法幅 = sngデータ2
                            End If
                        End If
                    End If
                    ' Inner side for back-facing holes, when no back view exists.
                    If Not bln裏面図 Then
                        bytb穴PCD数 = 0
                        For bytb = 0 To bytb穴 - 1
                            If stuTM_フランジ穴(bytb).bln向き Then
                                lng穴番号(bytb穴PCD数) = stuTM_フランジ穴(bytb).int番号
                                sng穴PCD(bytb穴PCD数) = stuTM_フランジ穴(bytb).sngPCD
                                bytb穴PCD数 = bytb穴PCD数 + 1
                            End If
                        Next
                        bytb = 0
                        Do While bytb < bytb穴PCD数
                            For bytb2 = 0 To bytb穴 - 1
                                If stuTM_フランジ穴(bytb2).int番号 = lng穴番号(bytb) Then
                                    Exit For
                                End If
                            Next
                            ネジ穴引出線(stuTM_フランジ穴(bytb2), stuTM_寸法, strネジ表記1, strネジ表記2, sng引出線幅, sng引出線高さ)
                            ' A PCD beyond 外径 sits on the collar face, so its leader is shifted by
                            ' 外径長さ; otherwise the inner steps decide the shift.
                            sng計算段差 = 0
                            If stuTM_フランジ穴(bytb2).sngPCD > sng外径 Then
                                sng計算段差 = -sng外径長さ
                            ElseIf stuTM_フランジ穴(bytb2).sngPCD < sng内側段径2 Then
                                sng計算段差 = -sng内側段長2
                            ElseIf stuTM_フランジ穴(bytb2).sngPCD < sng内側段径1 Then
                                sng計算段差 = -sng内側段長1
                            End If
                            sng計算幅 = sng計算段差 + sng寸法開始横余分 + sng引出線幅
                            If sng内寸法幅 < sng計算幅 Then
                                sng内寸法幅 = sng計算幅
                            End If
                            Select Case bytb
                                Case 0, 2
                                    sng引出線余白 = 0
                                    If stuフランジチェック.bln付属出力 AndAlso stuフランジチェック.sngロール最大径 > stuフランジチェック.sng最大径 Then
                                        sng引出線余白 = (stuフランジチェック.sngロール最大径 - stuフランジチェック.sng最大径) * 0.5
                                    End If
                                    sng引出線余白 = sng引出線余白 + sng寸法開始縦余分 * 0.5 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                    If byt内上引出線段数 < 1 Then
                                        byt内上引出線段数 = 1
                                    End If
                                    ' Two-row test as on the outer side, with two differences: a
                                    ' position-2 hole beyond 外径 whose shift does not exceed this
                                    ' hole's own is taken as clear, and for position 2 across a
                                    ' step a second row is added only when this hole sits beyond
                                    ' 外径 and the other leader starts within reach.
                                    If bytb = 0 Then
                                        If bytb穴PCD数 > 2 Then
                                            If sng穴PCD(2) > sng内側段径1 And stuTM_フランジ穴(bytb2).sngPCD < sng内側段径1 Or sng穴PCD(2) > sng内側段径2 And stuTM_フランジ穴(bytb2).sngPCD < sng内側段径2 Then
                                                sngデータ2 = 0
                                                bln判定 = True
                                                If sng穴PCD(2) > sng外径 Then
                                                    sngデータ2 = -sng外径長さ
                                                    If sngデータ2 <= sng計算段差 Then
                                                        bln判定 = False
                                                    End If
                                                ElseIf sng穴PCD(2) < sng内側段径2 Then
                                                    sngデータ2 = -sng内側段長2
                                                ElseIf sng穴PCD(2) < sng内側段径1 Then
                                                    sngデータ2 = -sng内側段長1
                                                End If
                                                If bln判定 Then
                                                    sngデータ2 = sngデータ2 + sng寸法開始横余分 - stuTM_寸法.sng矢印サイズ - stuTM_寸法.sng文字オフセット
                                                    If sngデータ2 <= sng計算幅 Then
                                                        sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                                        byt内上引出線段数 = 2
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        bln判定 = False
                                        If stuTM_フランジ穴(bytb2).sngPCD > sng内側段径1 And sng穴PCD(0) < sng内側段径1 Or stuTM_フランジ穴(bytb2).sngPCD > sng内側段径2 And sng穴PCD(0) < sng内側段径2 Then
                                            If stuTM_フランジ穴(bytb2).sngPCD > sng外径 Then
                                                sngデータ2 = 0
                                                If sng穴PCD(0) < sng内側段径2 Then
                                                    sngデータ2 = -sng内側段長2
                                                ElseIf sng穴PCD(0) < sng内側段径1 Then
                                                    sngデータ2 = -sng内側段長1
                                                End If
                                                sngデータ2 = sngデータ2 + sng寸法開始横余分 - stuTM_寸法.sng矢印サイズ - stuTM_寸法.sng文字オフセット
                                                If sngデータ2 < sng計算幅 Then
                                                    bln判定 = True
                                                End If
                                            End If
                                        Else
                                            bln判定 = True
                                        End If
                                        If bln判定 Then
                                            sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                            byt内上引出線段数 = 2
                                        End If
                                    End If
                                    If sng上側幅 < sng引出線余白 Then
                                        sng上側幅 = sng引出線余白
                                    End If
                                Case Else
                                    sng引出線余白 = 0
                                    If stuフランジチェック.bln付属出力 AndAlso stuフランジチェック.sngロール最大径 > stuフランジチェック.sng最大径 Then
                                        sng引出線余白 = (stuフランジチェック.sngロール最大径 - stuフランジチェック.sng最大径) * 0.5
                                    End If
                                    sng引出線余白 = sng引出線余白 + sng寸法開始縦余分 * 0.5 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                    If byt内下引出線段数 < 1 Then
                                        byt内下引出線段数 = 1
                                    End If
                                    ' The lower band repeats this inner-side test for positions 1
                                    ' and 3.
                                    If bytb = 1 Then
                                        If bytb穴PCD数 > 3 Then
                                            If sng穴PCD(3) > sng内側段径1 And stuTM_フランジ穴(bytb2).sngPCD < sng内側段径1 Or sng穴PCD(3) > sng内側段径2 And stuTM_フランジ穴(bytb2).sngPCD < sng内側段径2 Then
                                                sngデータ2 = 0
                                                bln判定 = True
                                                If sng穴PCD(3) > sng外径 Then
                                                    sngデータ2 = -sng外径長さ
                                                    If sngデータ2 <= sng計算段差 Then
                                                        bln判定 = False
                                                    End If
                                                ElseIf sng穴PCD(3) < sng内側段径2 Then
                                                    sngデータ2 = -sng内側段長2
                                                ElseIf sng穴PCD(3) < sng内側段径1 Then
                                                    sngデータ2 = -sng内側段長1
                                                End If
                                                If bln判定 Then
                                                    sngデータ2 = sngデータ2 + sng寸法開始横余分 - stuTM_寸法.sng矢印サイズ - stuTM_寸法.sng文字オフセット
                                                    If sngデータ2 <= sng計算幅 Then
                                                        sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                                        byt内下引出線段数 = 2
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        bln判定 = False
                                        If stuTM_フランジ穴(bytb2).sngPCD > sng内側段径1 And sng穴PCD(1) < sng内側段径1 Or stuTM_フランジ穴(bytb2).sngPCD > sng内側段径2 And sng穴PCD(1) < sng内側段径2 Then
                                            If stuTM_フランジ穴(bytb2).sngPCD > sng外径 Then
                                                sngデータ2 = 0
                                                If sng穴PCD(1) < sng内側段径2 Then
                                                    sngデータ2 = -sng内側段長2
                                                ElseIf sng穴PCD(1) < sng内側段径1 Then
                                                    sngデータ2 = -sng内側段長1
                                                End If
                                                sngデータ2 = sngデータ2 + sng寸法開始横余分 - stuTM_寸法.sng矢印サイズ - stuTM_寸法.sng文字オフセット
                                                If sngデータ2 < sng計算幅 Then
                                                    bln判定 = True
                                                End If
                                            End If
                                        Else
                                            bln判定 = True
                                        End If
                                        If bln判定 Then
                                            sng引出線余白 = sng引出線余白 + sng寸法間余分 + (sng文字高さ + stuTM_寸法.sng文字オフセット) * 2
                                            byt内下引出線段数 = 2
                                        End If
                                    End If
                                    If sng下側幅 < sng引出線余白 Then
                                        sng下側幅 = sng引出線余白
                                    End If
                            End Select
                            bytb = bytb + 1
                            If basWinAPI.GetInputState() <> 0 Then
                                Application.DoEvents()
                            End If
                            If (bas共通変数.gblnキャンセル = True) Then
                                Return False
                            End If
                        Loop
                        ' Back-facing PCD dimensions join the inner count, and the inner width is
                        ' recomputed the same way.
                        bytb穴PCD数 = 穴PCD数("TM_フランジ穴", lng図形番号, True, False, 0)
                        If bytb穴PCD数 > 0 Then
                            byt内寸法数 = byt内寸法数 + bytb穴PCD数
                            If byt内寸法数 > 0 Then
                                sngデータ2 = sng寸法水平幅 + byt内許容寸法数 * sng文字X間隔
                                sngデータ2 = sngデータ2 + (byt内寸法数 - byt内許容寸法数) * sng文字Y間隔
                                sngデータ2 = sngデータ2 + (byt内寸法数 - 1) * sng寸法間余分
                            End If
                            If sng内寸法幅 < sngデータ2 Then
                                sng内寸法幅 = sngデータ2
                            End If
                        End If
                    End If
                End If
                ' Side view size: bands above and below plus the outer and inner widths; its
                ' reference point sits just past the outer width.
                sng側面縦幅 = sng側面縦幅 + sng上側幅 + sng下側幅
                sng側面横幅 = sng側面横幅 + sng外寸法幅 + sng内寸法幅
                sng側面基準までの幅 = sng外寸法幅
                If sng内寸法幅 > 0 Then
                    bln内寸法あり = True
                End If
                If sng外寸法幅 > 0 Then
                    bln外寸法あり = True
                End If
            End If

            If basWinAPI.GetInputState() <> 0 Then
                Application.DoEvents()
            End If
            If (bas共通変数.gblnキャンセル = True) Then
                Return False
            End If

            ' The front view works like the back view on the front-facing holes, but keeps the
            ' row's start angle unchanged, also for axis holes, and sizes its upper and lower
            ' bands with the full vertical margin and the raw text size rather than the measured
            ' height.
            If bln正面図 Then
                sng右側幅 = 0
                sng左側幅 = 0
                sng上側幅 = 0
                sng下側幅 = 0
                If bytb穴 > 0 Then
                    bytb穴PCD数 = 0
                    For bytb = 0 To bytb穴 - 1
                        If Not stuTM_フランジ穴(bytb).bln向き Then
                            lng穴番号(bytb穴PCD数) = stuTM_フランジ穴(bytb).int番号
                            sng穴PCD(bytb穴PCD数) = stuTM_フランジ穴(bytb).sngPCD
                            bytb穴PCD数 = bytb穴PCD数 + 1
                        End If
                    Next
                    For bytb = 1 To 4
                        bln象限使用(bytb) = False
                    Next
                    bytb = 0
                    Do While bytb < bytb穴PCD数
                        byt象限 = 1
                        bln象限取得 = False
                        For bytb2 = 0 To bytb穴 - 1
                            If stuTM_フランジ穴(bytb2).int番号 = lng穴番号(bytb) Then
                                Exit For
                            End If
                        Next
                        ネジ穴引出線(stuTM_フランジ穴(bytb2), stuTM_寸法, strネジ表記1, strネジ表記2, sng引出線幅, sng引出線高さ)
                        Do While byt象限 <= 4
                            If Not bln象限使用(byt象限) Then
                                bln象限取得 = bas共通処理.象限指定角度取得(stuTM_フランジ穴(bytb2).byt穴数, stuTM_フランジ穴(bytb2).sng開始角度, byt象限, sng角度)
                                If bln象限取得 Then
                                    bln象限使用(byt象限) = True
                                    Exit Do
                                End If
                            End If
                            Select Case byt象限
                                Case 1
                                    byt象限 = 2
                                Case 2
                                    byt象限 = 4
                                Case 3
                                    byt象限 = 5
                                Case Else
                                    byt象限 = 3
                            End Select
                        Loop
                        If Not bln象限取得 Then
                            sng角度 = stuTM_フランジ穴(bytb2).sng開始角度
                            If Not bln象限使用(1) Then
                                byt象限 = 1
                            ElseIf Not bln象限使用(2) Then
                                byt象限 = 2
                            ElseIf Not bln象限使用(4) Then
                                byt象限 = 4
                            Else
                                byt象限 = 3
                            End If
                        End If
                        Select Case stuTM_フランジ穴(bytb2).byt種類
                            Case gcon穴_皿ビス沈め穴
                                sng穴外端距離 = stuTM_フランジ穴(bytb2).sngPCD * 0.5 + stuTM_フランジ穴(bytb2).sng数値2 * 0.5
                            Case gcon穴_センター穴
                                sng穴外端距離 = stuTM_フランジ穴(bytb2).sng数値1 * 0.5
                            Case Else
                                sng穴外端距離 = stuTM_フランジ穴(bytb2).sngPCD * 0.5 + stuTM_フランジ穴(bytb2).sng数値1 * 0.5
                        End Select
                        ' Same overhang formula as the back view, without the mirrored angle.
                        sng計算幅 = sng穴外端距離 * Math.Abs(Math.Cos(sng角度 * 0.017453294444444444)) + sng寸法開始横余分 + sng引出線幅 - sng最大径 * 0.5
                        Select Case byt象限
                            Case 1, 4
                                If sng右側幅 < sng計算幅 Then
                                    sng右側幅 = sng計算幅
                                End If
                            Case Else
                                If sng左側幅 < sng計算幅 Then
                                    sng左側幅 = sng計算幅
                                End If
                        End Select
                        Select Case byt象限
                            Case 1, 2
                                sng上側幅 = sng寸法開始縦余分 + (stuTM_寸法.sng文字サイズ + stuTM_寸法.sng文字オフセット) * 2
                            Case Else
                                sng下側幅 = sng寸法開始縦余分 + (stuTM_寸法.sng文字サイズ + stuTM_寸法.sng文字オフセット) * 2
                        End Select
                        bytb = bytb + 1
                        If basWinAPI.GetInputState() <> 0 Then
                            Application.DoEvents()
                        End If
                        If (bas共通変数.gblnキャンセル = True) Then
                            Return False
                        End If
                    Loop
                    bytb穴PCD数 = 穴PCD数("TM_フランジ穴", lng図形番号, False, False, 0)
                    If bytb穴PCD数 > 0 Then
                        ' The front PCD dimension stack on the right uses the same formula as the
                        ' back view.
                        sng計算幅 = sng寸法開始横余分 + bytb穴PCD数 * (sng寸法間余分 + sng文字Y間隔) - sng寸法間余分
                        sng計算幅 = sng計算幅 + stuTM_寸法.sng延長線長さ
                        If sng右側幅 < sng計算幅 Then
                            sng右側幅 = sng計算幅
                        End If
                    End If
                End If
                sng正面縦幅 = sng正面縦幅 + sng上側幅 + sng下側幅
                sng正面横幅 = sng正面横幅 + sng左側幅 + sng右側幅
                If Not blnb基準点1 Then
                    sng正面基準までの幅 = sng左側幅
                    If sng左側幅 > 0 Then
                        bln正面基準側引出線 = True
                    End If
                    If sng右側幅 > 0 Then
                        bln正面反対側引出線 = True
                    End If
                Else
                    sng正面基準までの幅 = sng右側幅
                    If sng右側幅 > 0 Then
                        bln正面基準側引出線 = True
                    End If
                    If sng左側幅 > 0 Then
                        bln正面反対側引出線 = True
                    End If
                End If
            End If
            Finally
                ' Runs after the measurement finishes and on any early return inside the Try.
                frmダミー1.Close()
            End Try
        End If

        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If (bas共通変数.gblnキャンセル = True) Then
            Return False
        End If

        ' The overall width lays the views left to right: front, side, back, with 図間距離 between
        ' them and 余分長さ where the facing sides lack leaders or dimensions. For example, front 150,
        ' gap 20 and a side view 80 wide put the side reference at 170 plus its outer width, for a
        ' running width of 250.
        If bln正面図 Then
            sng計算横幅 = sng正面横幅
            sng計算縦幅 = sng正面縦幅
            ' The front reference becomes its reference-side margin plus the radius.
            sng正面基準までの幅 = sng正面基準までの幅 + sng最大径 * 0.5
        Else
            sng計算横幅 = 0
            sng計算縦幅 = 0
        End If
        If bln側面図 Then
            If bln正面図 Then
                sng計算横幅 = sng計算横幅 + sng図間距離
                If Not bln正面反対側引出線 Or Not bln外寸法あり Then
                    sng計算横幅 = sng計算横幅 + sng余分長さ
                End If
            End If
            sng側面基準までの幅 = sng側面基準までの幅 + sng計算横幅
            sng計算横幅 = sng計算横幅 + sng側面横幅
            If sng計算縦幅 < sng側面縦幅 Then
                sng計算縦幅 = sng側面縦幅
            End If
        End If
        If bln裏面図 Then
            If bln正面図 Or bln側面図 Then
                sng計算横幅 = sng計算横幅 + sng図間距離
                ' With And before Or, 余分長さ is added when the side view has no inner dimensions, or
                ' when there is no side view and the front has no opposite-side leader, or when
                ' the back has no reference-side leader.
                If bln側面図 And Not bln内寸法あり Or Not bln側面図 And Not bln正面反対側引出線 Or Not bln裏面基準側引出線 Then
                    sng計算横幅 = sng計算横幅 + sng余分長さ
                End If
            End If
            ' Back reference: its chosen margin, plus everything to its left, plus the radius.
            sng裏面基準までの幅 = sng裏面基準までの幅 + sng計算横幅 + sng最大径 * 0.5
            sng計算横幅 = sng計算横幅 + sng裏面横幅
            If sng計算縦幅 < sng裏面縦幅 Then
                sng計算縦幅 = sng裏面縦幅
            End If
        End If

        ' These results are written only when every check has passed; the groove values are those
        ' of the last groove.
        stuフランジチェック.sngハメ外長 = sngハメ外長
        stuフランジチェック.sngハメ内長 = sngハメ内長
        stuフランジチェック.sng正面基準までの幅 = sng正面基準までの幅
        stuフランジチェック.sng側面基準までの幅 = sng側面基準までの幅
        stuフランジチェック.sng裏面基準までの幅 = sng裏面基準までの幅
        ' Vertical center shift = half the overall height minus the upper band and radius of the
        ' view measured last (front, else side, else back), or minus the radius alone without
        ' dimensioning. With height 120, band 15 and 最大径 100: 60 − 65 = −5.
        stuフランジチェック.sng縦中心補正 = sng計算縦幅 * 0.5 - (sng上側幅 + sng最大径 * 0.5)
        stuフランジチェック.sng全長 = sng全長
        stuフランジチェック.sng外径 = sng外径
        stuフランジチェック.bln鍔使用 = blng鍔使用
        stuフランジチェック.sng鍔径 = sng鍔径
        stuフランジチェック.sng鍔幅 = sng鍔長さ
        stuフランジチェック.bln下寸法必要 = bln下寸法必要
        stuフランジチェック.byt内寸法数 = byt内寸法数
        stuフランジチェック.byt内許容寸法数 = byt内許容寸法数
        stuフランジチェック.byt外寸法数 = byt外寸法数
        stuフランジチェック.byt外許容寸法数 = byt外許容寸法数
        stuフランジチェック.byt外上引出線段数 = byt外上引出線段数
        stuフランジチェック.byt外下引出線段数 = byt外下引出線段数
        stuフランジチェック.byt内上引出線段数 = byt内上引出線段数
        stuフランジチェック.byt内下引出線段数 = byt内下引出線段数
        stuフランジチェック.sng側面外引出線余分 = sng側面外引出線余分
        ' The overall width and height tell the caller how much space the selected views need,
        ' including all margins.
        stuフランジチェック.sng計算横幅 = sng計算横幅
        stuフランジチェック.sng計算縦幅 = sng計算縦幅
        stuフランジチェック.blnベアリング使用 = blnベアリング使用
        stuフランジチェック.sngベアリング内径 = sngベアリング内径
        stuフランジチェック.sngスナップ基準までの距離 = sngスナップ基準までの距離
        stuフランジチェック.sngスナップ基準寸法径 = sngスナップ基準寸法径
        stuフランジチェック.sngスナップ開始までの距離 = sngスナップ開始までの距離
        stuフランジチェック.sngスナップ終了までの距離 = sngスナップ終了までの距離
        stuフランジチェック.bln外径寸法使用 = bln外径寸法使用
        stuフランジチェック.bln鍔径寸法使用 = bln鍔径寸法使用
        stuフランジチェック.bln全長寸法使用 = bln全長寸法使用
        stuフランジチェック.bln鍔長さ寸法使用 = bln鍔長さ寸法使用
        stuフランジチェック.blnハメコミ長さ寸法使用 = blnハメコミ長さ寸法使用

        ' Reaching here means every geometry, groove and hole rule passed and no cancel was seen.
        Return True

    End Function

End Module
