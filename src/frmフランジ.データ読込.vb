' Fills the flange form's member fields and controls from one row of the TM_フランジ table, choosing
' the row by figure number. With bln初期化 True it reads the row whose 図形番号 is 0 and then deletes the
' TM_フランジ穴 rows of the currently selected figure; otherwise it reads the selected figure's own
' row. Values go first into the msng/mbyt fields and the mstu structures, and the text boxes are
' then filled from those fields. mblnイベント停止 is True for the whole load. Any exception shows a
' message and ends the application.
Imports System.Data.OleDb

Partial Public Class frmフランジ
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' bln初期化 chooses where the values come from: True reads the shared row with 図形番号 0 and clears
    ''' the selected figure's hole rows, False reads the selected figure's own row;
    ''' gstu選択データ.lng図形番号 must already be set in both cases.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        ' ODS receives the filled table and DV is a view over it. Only the view's first row is
        ' read.
        Dim ODS As New DataSet
        Dim ODA As New OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim sqlstr As String

        Dim DV As New DataView
        Dim DR As DataRowView

        '項目1(タブ1)
        mblnイベント停止 = True
        ' mblnイベント停止 is raised before the Try and lowered only after it ends normally, so the
        ' controls' change events fire below while it is True.
        Try
            '全データの取得
            If bln初期化 Then
                ' The row with 図形番号 0 supplies the values used when a figure is initialized.
                sqlstr = "SELECT * FROM TM_フランジ WHERE 図形番号 = 0"
            Else
                ' The number is joined into the SQL text as a literal; for example, figure 42
                ' gives "SELECT * FROM TM_フランジ WHERE 図形番号 = 42".
                sqlstr = "SELECT * FROM TM_フランジ WHERE 図形番号 = " & gstu選択データ.lng図形番号
            End If
            'データの取得
            ODA = New OleDbDataAdapter(sqlstr, Me.Connection)
            ' Fill opens the connection when it is closed and closes it again afterwards, so no
            ' Open/Close is needed here, unlike the delete further down.
            ODA.Fill(ODS, "TM_フランジ")
            ' The DataSet table name given to Fill is the name looked up here; if the two differ,
            ' Tables returns Nothing.
            DV.Table = ODS.Tables("TM_フランジ")
            '基本データの取得
            DR = DV.Item(0)
            ' DR is the first row of the view, set just above. If no row matched, DV.Item(0)
            ' throws and control goes to the Catch. CSng also throws on a DBNull column, so every
            ' numeric column read here must hold a value.
            msng図間距離 = CSng(DR.Item("図間距離"))
            msng鍔径 = CSng(DR.Item("鍔径"))
            msng鍔長さ = CSng(DR.Item("鍔長さ"))
            msng外径 = CSng(DR.Item("外径"))
            msng内径 = CSng(DR.Item("内径"))
            msng全長 = CSng(DR.Item("全長"))
            msng2段目内径 = CSng(DR.Item("二段目内径"))
            msng1段目長さ = CSng(DR.Item("一段目長さ"))
            msng中繰り径 = CSng(DR.Item("中繰り径"))
            msng中繰り長さ = CSng(DR.Item("中繰り長さ"))
            msng余分長さ = CSng(DR.Item("余分長さ"))
            msng寸法開始縦余分 = CSng(DR.Item("寸法開始縦余分"))
            msng寸法開始横余分 = CSng(DR.Item("寸法開始横余分"))
            msng寸法間余分 = CSng(DR.Item("寸法間余分"))
            msng比重 = CSng(DR.Item("比重"))

            '面取り処理――――――――――――――――――――――――――――――――――――――――-
            mbyt左外角処理 = CByte(DR.Item("左外角処理"))
            ' Each chamfer corner is a pair of columns: a byte code for the processing kind and a
            ' Single size. CByte throws OverflowException for a stored value outside 0 to 255.
            msng左外角の大きさ = CSng(DR.Item("左外角の大きさ"))
            mbyt鍔右外角処理 = CByte(DR.Item("鍔右外角処理"))
            msng鍔右外角の大きさ = CSng(DR.Item("鍔右外角の大きさ"))
            mbyt鍔右内角処理 = CByte(DR.Item("鍔右内角処理"))
            msng鍔右内角の大きさ = CSng(DR.Item("鍔右内角の大きさ"))
            mbyt右外角処理 = CByte(DR.Item("右外角処理"))
            msng右外角の大きさ = CSng(DR.Item("右外角の大きさ"))
            mbyt左内角処理 = CByte(DR.Item("左内角処理"))
            msng左内角の大きさ = CSng(DR.Item("左内角の大きさ"))
            mbyt1段目奥角処理 = CByte(DR.Item("一段目奥角処理"))
            msng1段目奥角の大きさ = CSng(DR.Item("一段目奥角の大きさ"))
            mbyt2段目左角処理 = CByte(DR.Item("二段目左角処理"))
            msng2段目左角の大きさ = CSng(DR.Item("二段目左角の大きさ"))
            mbyt2段目右角処理 = CByte(DR.Item("二段目右角処理"))
            msng2段目右角の大きさ = CSng(DR.Item("二段目右角の大きさ"))
            mbyt中繰り奥角処理 = CByte(DR.Item("中繰り奥角処理"))
            msng中繰り奥角の大きさ = CSng(DR.Item("中繰り奥角の大きさ"))
            mbyt右内角処理 = CByte(DR.Item("右内角処理"))
            msng右内角の大きさ = CSng(DR.Item("右内角の大きさ"))

            'サーフェイスフィニッシュマーク――――――――――――――――――――――――――――――――――――――-
            '鍔径仕上げ
            mstu鍔径仕上.bln使用 = CBool(DR.Item("鍔径_仕上げ使用"))
            ' Each finish-mark structure is filled from columns named as the surface prefix, an
            ' underscore and the field name. For example, 外径 plus 粗さ gives 外径_粗さ. Only the 上記述 and
            ' 下記述 text columns may be null.
            mstu鍔径仕上.byt記号数 = CByte(DR.Item("鍔径_記号数"))
            mstu鍔径仕上.byt表記 = CByte(DR.Item("鍔径_表記"))
            mstu鍔径仕上.sng粗さ = CSng(DR.Item("鍔径_粗さ"))
            mstu鍔径仕上.byt筋目方向 = CByte(DR.Item("鍔径_筋目方向"))
            mstu鍔径仕上.bln削り代出力 = CBool(DR.Item("鍔径_削り代出力"))
            mstu鍔径仕上.byt上パラメータ = CByte(DR.Item("鍔径_上パラメータ"))
            mstu鍔径仕上.sng上数値 = CSng(DR.Item("鍔径_上数値"))
            ' IIf evaluates both branches, but reading a DBNull item raises no error, so a null
            ' description becomes "" and any other value passes through CStr.
            mstu鍔径仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("鍔径_上記述")), "", DR.Item("鍔径_上記述")))
            mstu鍔径仕上.byt下パラメータ = CByte(DR.Item("鍔径_下パラメータ"))
            mstu鍔径仕上.sng下数値 = CSng(DR.Item("鍔径_下数値"))
            mstu鍔径仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("鍔径_下記述")), "", DR.Item("鍔径_下記述")))
            '外径仕上げ
            mstu外径仕上.bln使用 = CBool(DR.Item("外径_仕上げ使用"))
            ' Same eleven columns as the 鍔径 block, with the 外径 prefix.
            mstu外径仕上.byt記号数 = CByte(DR.Item("外径_記号数"))
            mstu外径仕上.byt表記 = CByte(DR.Item("外径_表記"))
            mstu外径仕上.sng粗さ = CSng(DR.Item("外径_粗さ"))
            mstu外径仕上.byt筋目方向 = CByte(DR.Item("外径_筋目方向"))
            mstu外径仕上.bln削り代出力 = CBool(DR.Item("外径_削り代出力"))
            mstu外径仕上.byt上パラメータ = CByte(DR.Item("外径_上パラメータ"))
            mstu外径仕上.sng上数値 = CSng(DR.Item("外径_上数値"))
            mstu外径仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("外径_上記述")), "", DR.Item("外径_上記述")))
            mstu外径仕上.byt下パラメータ = CByte(DR.Item("外径_下パラメータ"))
            mstu外径仕上.sng下数値 = CSng(DR.Item("外径_下数値"))
            mstu外径仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("外径_下記述")), "", DR.Item("外径_下記述")))
            '内径仕上
            mstu内径仕上.bln使用 = CBool(DR.Item("内径_仕上げ使用"))
            ' Same pattern with the 内径 prefix.
            mstu内径仕上.byt記号数 = CByte(DR.Item("内径_記号数"))
            mstu内径仕上.byt表記 = CByte(DR.Item("内径_表記"))
            mstu内径仕上.sng粗さ = CSng(DR.Item("内径_粗さ"))
            mstu内径仕上.byt筋目方向 = CByte(DR.Item("内径_筋目方向"))
            mstu内径仕上.bln削り代出力 = CBool(DR.Item("内径_削り代出力"))
            mstu内径仕上.byt上パラメータ = CByte(DR.Item("内径_上パラメータ"))
            mstu内径仕上.sng上数値 = CSng(DR.Item("内径_上数値"))
            mstu内径仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("内径_上記述")), "", DR.Item("内径_上記述")))
            mstu内径仕上.byt下パラメータ = CByte(DR.Item("内径_下パラメータ"))
            mstu内径仕上.sng下数値 = CSng(DR.Item("内径_下数値"))
            mstu内径仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("内径_下記述")), "", DR.Item("内径_下記述")))
            '左側面仕上
            mstu左側面仕上.bln使用 = CBool(DR.Item("左側面_仕上げ使用"))
            ' Same pattern for the left side face.
            mstu左側面仕上.byt記号数 = CByte(DR.Item("左側面_記号数"))
            mstu左側面仕上.byt表記 = CByte(DR.Item("左側面_表記"))
            mstu左側面仕上.sng粗さ = CSng(DR.Item("左側面_粗さ"))
            mstu左側面仕上.byt筋目方向 = CByte(DR.Item("左側面_筋目方向"))
            mstu左側面仕上.bln削り代出力 = CBool(DR.Item("左側面_削り代出力"))
            mstu左側面仕上.byt上パラメータ = CByte(DR.Item("左側面_上パラメータ"))
            mstu左側面仕上.sng上数値 = CSng(DR.Item("左側面_上数値"))
            mstu左側面仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("左側面_上記述")), "", DR.Item("左側面_上記述")))
            mstu左側面仕上.byt下パラメータ = CByte(DR.Item("左側面_下パラメータ"))
            mstu左側面仕上.sng下数値 = CSng(DR.Item("左側面_下数値"))
            mstu左側面仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("左側面_下記述")), "", DR.Item("左側面_下記述")))
            '右側面仕上
            mstu右側面仕上.bln使用 = CBool(DR.Item("右側面_仕上げ使用"))
            ' Same pattern for the right side face.
            mstu右側面仕上.byt記号数 = CByte(DR.Item("右側面_記号数"))
            mstu右側面仕上.byt表記 = CByte(DR.Item("右側面_表記"))
            mstu右側面仕上.sng粗さ = CSng(DR.Item("右側面_粗さ"))
            mstu右側面仕上.byt筋目方向 = CByte(DR.Item("右側面_筋目方向"))
            mstu右側面仕上.bln削り代出力 = CBool(DR.Item("右側面_削り代出力"))
            mstu右側面仕上.byt上パラメータ = CByte(DR.Item("右側面_上パラメータ"))
            mstu右側面仕上.sng上数値 = CSng(DR.Item("右側面_上数値"))
            mstu右側面仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("右側面_上記述")), "", DR.Item("右側面_上記述")))
            mstu右側面仕上.byt下パラメータ = CByte(DR.Item("右側面_下パラメータ"))
            mstu右側面仕上.sng下数値 = CSng(DR.Item("右側面_下数値"))
            mstu右側面仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("右側面_下記述")), "", DR.Item("右側面_下記述")))
            '二段目内径仕上
            mstu二段目内径仕上.bln使用 = CBool(DR.Item("二段目内径_仕上げ使用"))
            ' Same pattern for the second-step bore.
            mstu二段目内径仕上.byt記号数 = CByte(DR.Item("二段目内径_記号数"))
            mstu二段目内径仕上.byt表記 = CByte(DR.Item("二段目内径_表記"))
            mstu二段目内径仕上.sng粗さ = CSng(DR.Item("二段目内径_粗さ"))
            mstu二段目内径仕上.byt筋目方向 = CByte(DR.Item("二段目内径_筋目方向"))
            mstu二段目内径仕上.bln削り代出力 = CBool(DR.Item("二段目内径_削り代出力"))
            mstu二段目内径仕上.byt上パラメータ = CByte(DR.Item("二段目内径_上パラメータ"))
            mstu二段目内径仕上.sng上数値 = CSng(DR.Item("二段目内径_上数値"))
            mstu二段目内径仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("二段目内径_上記述")), "", DR.Item("二段目内径_上記述")))
            mstu二段目内径仕上.byt下パラメータ = CByte(DR.Item("二段目内径_下パラメータ"))
            mstu二段目内径仕上.sng下数値 = CSng(DR.Item("二段目内径_下数値"))
            mstu二段目内径仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("二段目内径_下記述")), "", DR.Item("二段目内径_下記述")))
            '中繰り径仕上
            mstu中繰り径仕上.bln使用 = CBool(DR.Item("中繰り径_仕上げ使用"))
            ' Same pattern for the counterbore diameter.
            mstu中繰り径仕上.byt記号数 = CByte(DR.Item("中繰り径_記号数"))
            mstu中繰り径仕上.byt表記 = CByte(DR.Item("中繰り径_表記"))
            mstu中繰り径仕上.sng粗さ = CSng(DR.Item("中繰り径_粗さ"))
            mstu中繰り径仕上.byt筋目方向 = CByte(DR.Item("中繰り径_筋目方向"))
            mstu中繰り径仕上.bln削り代出力 = CBool(DR.Item("中繰り径_削り代出力"))
            mstu中繰り径仕上.byt上パラメータ = CByte(DR.Item("中繰り径_上パラメータ"))
            mstu中繰り径仕上.sng上数値 = CSng(DR.Item("中繰り径_上数値"))
            mstu中繰り径仕上.str上記述 = CStr(IIf(IsDBNull(DR.Item("中繰り径_上記述")), "", DR.Item("中繰り径_上記述")))
            mstu中繰り径仕上.byt下パラメータ = CByte(DR.Item("中繰り径_下パラメータ"))
            mstu中繰り径仕上.sng下数値 = CSng(DR.Item("中繰り径_下数値"))
            mstu中繰り径仕上.str下記述 = CStr(IIf(IsDBNull(DR.Item("中繰り径_下記述")), "", DR.Item("中繰り径_下記述")))

            '鍔径寸法
            mstu鍔径寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("鍔径寸法_前文字")), "", DR.Item("鍔径寸法_前文字")))
            ' Dimension text parts (前文字, 中文字, 後文字) follow the null-to-"" rule. The diameter
            ' dimensions (鍔径, 外径, 内径, 二段目内径, 中繰り径) also read 公差入力 and the two 規格 bytes.
            mstu鍔径寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("鍔径寸法_中文字")), "", DR.Item("鍔径寸法_中文字")))
            mstu鍔径寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("鍔径寸法_後文字")), "", DR.Item("鍔径寸法_後文字")))
            mstu鍔径寸法.bln公差入力 = CBool(DR.Item("鍔径寸法_公差入力"))
            mstu鍔径寸法.byt規格_頭 = CByte(DR.Item("鍔径寸法_規格_頭"))
            mstu鍔径寸法.byt規格_数値 = CByte(DR.Item("鍔径寸法_規格_数値"))
            mstu鍔径寸法.byt公差 = CByte(DR.Item("鍔径寸法_公差"))
            mstu鍔径寸法.sng上数値 = CSng(DR.Item("鍔径寸法_上数値"))
            mstu鍔径寸法.sng下数値 = CSng(DR.Item("鍔径寸法_下数値"))
            '鍔長さ寸法
            mstu鍔長さ寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("鍔長さ寸法_前文字")), "", DR.Item("鍔長さ寸法_前文字")))
            ' Length dimensions (鍔長さ, 全長, ハメ込み長さ, 一段目長さ, 二段目長さ, 中繰り長さ) read no 公差入力 or 規格 columns,
            ' only the text parts, 公差 and the upper and lower values.
            mstu鍔長さ寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("鍔長さ寸法_中文字")), "", DR.Item("鍔長さ寸法_中文字")))
            mstu鍔長さ寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("鍔長さ寸法_後文字")), "", DR.Item("鍔長さ寸法_後文字")))
            mstu鍔長さ寸法.byt公差 = CByte(DR.Item("鍔長さ寸法_公差"))
            mstu鍔長さ寸法.sng上数値 = CSng(DR.Item("鍔長さ寸法_上数値"))
            mstu鍔長さ寸法.sng下数値 = CSng(DR.Item("鍔長さ寸法_下数値"))
            '外径寸法
            mstu外径寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("外径寸法_前文字")), "", DR.Item("外径寸法_前文字")))
            mstu外径寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("外径寸法_中文字")), "", DR.Item("外径寸法_中文字")))
            mstu外径寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("外径寸法_後文字")), "", DR.Item("外径寸法_後文字")))
            mstu外径寸法.bln公差入力 = CBool(DR.Item("外径寸法_公差入力"))
            mstu外径寸法.byt規格_頭 = CByte(DR.Item("外径寸法_規格_頭"))
            mstu外径寸法.byt規格_数値 = CByte(DR.Item("外径寸法_規格_数値"))
            mstu外径寸法.byt公差 = CByte(DR.Item("外径寸法_公差"))
            mstu外径寸法.sng上数値 = CSng(DR.Item("外径寸法_上数値"))
            mstu外径寸法.sng下数値 = CSng(DR.Item("外径寸法_下数値"))
            '内径寸法
            mstu内径寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("内径寸法_前文字")), "", DR.Item("内径寸法_前文字")))
            mstu内径寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("内径寸法_中文字")), "", DR.Item("内径寸法_中文字")))
            mstu内径寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("内径寸法_後文字")), "", DR.Item("内径寸法_後文字")))
            mstu内径寸法.bln公差入力 = CBool(DR.Item("内径寸法_公差入力"))
            mstu内径寸法.byt規格_頭 = CByte(DR.Item("内径寸法_規格_頭"))
            mstu内径寸法.byt規格_数値 = CByte(DR.Item("内径寸法_規格_数値"))
            mstu内径寸法.byt公差 = CByte(DR.Item("内径寸法_公差"))
            mstu内径寸法.sng上数値 = CSng(DR.Item("内径寸法_上数値"))
            mstu内径寸法.sng下数値 = CSng(DR.Item("内径寸法_下数値"))
            '全長寸法
            mstu全長寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("全長寸法_前文字")), "", DR.Item("全長寸法_前文字")))
            mstu全長寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("全長寸法_中文字")), "", DR.Item("全長寸法_中文字")))
            mstu全長寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("全長寸法_後文字")), "", DR.Item("全長寸法_後文字")))
            mstu全長寸法.byt公差 = CByte(DR.Item("全長寸法_公差"))
            mstu全長寸法.sng上数値 = CSng(DR.Item("全長寸法_上数値"))
            mstu全長寸法.sng下数値 = CSng(DR.Item("全長寸法_下数値"))
            'ハメ込み長さ寸法
            mstuハメ込み長さ寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("ハメ込み長さ寸法_前文字")), "", DR.Item("ハメ込み長さ寸法_前文字")))
            mstuハメ込み長さ寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("ハメ込み長さ寸法_中文字")), "", DR.Item("ハメ込み長さ寸法_中文字")))
            mstuハメ込み長さ寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("ハメ込み長さ寸法_後文字")), "", DR.Item("ハメ込み長さ寸法_後文字")))
            mstuハメ込み長さ寸法.byt公差 = CByte(DR.Item("ハメ込み長さ寸法_公差"))
            mstuハメ込み長さ寸法.sng上数値 = CSng(DR.Item("ハメ込み長さ寸法_上数値"))
            mstuハメ込み長さ寸法.sng下数値 = CSng(DR.Item("ハメ込み長さ寸法_下数値"))
            '二段目内径寸法
            mstu二段目内径寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("二段目内径寸法_前文字")), "", DR.Item("二段目内径寸法_前文字")))
            mstu二段目内径寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("二段目内径寸法_中文字")), "", DR.Item("二段目内径寸法_中文字")))
            mstu二段目内径寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("二段目内径寸法_後文字")), "", DR.Item("二段目内径寸法_後文字")))
            mstu二段目内径寸法.bln公差入力 = CBool(DR.Item("二段目内径寸法_公差入力"))
            mstu二段目内径寸法.byt規格_頭 = CByte(DR.Item("二段目内径寸法_規格_頭"))
            mstu二段目内径寸法.byt規格_数値 = CByte(DR.Item("二段目内径寸法_規格_数値"))
            mstu二段目内径寸法.byt公差 = CByte(DR.Item("二段目内径寸法_公差"))
            mstu二段目内径寸法.sng上数値 = CSng(DR.Item("二段目内径寸法_上数値"))
            mstu二段目内径寸法.sng下数値 = CSng(DR.Item("二段目内径寸法_下数値"))
            '一段目長さ寸法
            mstu一段目長さ寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("一段目長さ寸法_前文字")), "", DR.Item("一段目長さ寸法_前文字")))
            mstu一段目長さ寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("一段目長さ寸法_中文字")), "", DR.Item("一段目長さ寸法_中文字")))
            mstu一段目長さ寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("一段目長さ寸法_後文字")), "", DR.Item("一段目長さ寸法_後文字")))
            mstu一段目長さ寸法.byt公差 = CByte(DR.Item("一段目長さ寸法_公差"))
            mstu一段目長さ寸法.sng上数値 = CSng(DR.Item("一段目長さ寸法_上数値"))
            mstu一段目長さ寸法.sng下数値 = CSng(DR.Item("一段目長さ寸法_下数値"))
            '二段目長さ寸法
            mstu二段目長さ寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("二段目長さ寸法_前文字")), "", DR.Item("二段目長さ寸法_前文字")))
            mstu二段目長さ寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("二段目長さ寸法_中文字")), "", DR.Item("二段目長さ寸法_中文字")))
            mstu二段目長さ寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("二段目長さ寸法_後文字")), "", DR.Item("二段目長さ寸法_後文字")))
            mstu二段目長さ寸法.byt公差 = CByte(DR.Item("二段目長さ寸法_公差"))
            mstu二段目長さ寸法.sng上数値 = CSng(DR.Item("二段目長さ寸法_上数値"))
            mstu二段目長さ寸法.sng下数値 = CSng(DR.Item("二段目長さ寸法_下数値"))
            '中繰り径寸法
            mstu中繰り径寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("中繰り径寸法_前文字")), "", DR.Item("中繰り径寸法_前文字")))
            mstu中繰り径寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("中繰り径寸法_中文字")), "", DR.Item("中繰り径寸法_中文字")))
            mstu中繰り径寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("中繰り径寸法_後文字")), "", DR.Item("中繰り径寸法_後文字")))
            mstu中繰り径寸法.bln公差入力 = CBool(DR.Item("中繰り径寸法_公差入力"))
            mstu中繰り径寸法.byt規格_頭 = CByte(DR.Item("中繰り径寸法_規格_頭"))
            mstu中繰り径寸法.byt規格_数値 = CByte(DR.Item("中繰り径寸法_規格_数値"))
            mstu中繰り径寸法.byt公差 = CByte(DR.Item("中繰り径寸法_公差"))
            mstu中繰り径寸法.sng上数値 = CSng(DR.Item("中繰り径寸法_上数値"))
            mstu中繰り径寸法.sng下数値 = CSng(DR.Item("中繰り径寸法_下数値"))
            '中繰り長さ寸法
            mstu中繰り長さ寸法.str前文字 = CStr(IIf(IsDBNull(DR.Item("中繰り長さ寸法_前文字")), "", DR.Item("中繰り長さ寸法_前文字")))
            mstu中繰り長さ寸法.str中文字 = CStr(IIf(IsDBNull(DR.Item("中繰り長さ寸法_中文字")), "", DR.Item("中繰り長さ寸法_中文字")))
            mstu中繰り長さ寸法.str後文字 = CStr(IIf(IsDBNull(DR.Item("中繰り長さ寸法_後文字")), "", DR.Item("中繰り長さ寸法_後文字")))
            mstu中繰り長さ寸法.byt公差 = CByte(DR.Item("中繰り長さ寸法_公差"))
            mstu中繰り長さ寸法.sng上数値 = CSng(DR.Item("中繰り長さ寸法_上数値"))
            mstu中繰り長さ寸法.sng下数値 = CSng(DR.Item("中繰り長さ寸法_下数値"))


            '基本編集範囲に表示
            If DR.Item("基準点1") = True Then rdo出力向き_1.Checked = True Else rdo出力向き_2.Checked = True

            ' The output direction radio above is chosen from the 基準点1 column: True checks
            ' rdo出力向き_1, anything else checks rdo出力向き_2. The stored 作図種類 is used directly as the
            ' combo index, and a value outside the item range throws ArgumentOutOfRangeException,
            ' which the Catch handles.
            cbo作図種類.SelectedIndex = CInt(DR.Item("作図種類"))
            ' The text boxes show the fields loaded above, so those assignments must come first.
            ' "0.####" keeps at most four decimals and drops trailing zeros: 30 gives "30", 12.5
            ' gives "12.5" and 1.23456 gives "1.2346".
            txt図間距離.Text = msng図間距離.ToString("0.####")
            ' Check boxes take their state straight from the row's flag columns. The matching
            ' sizes are still written to their text boxes whatever the flag says.
            chk鍔使用.Checked = CBool(DR.Item("鍔使用"))
            txt鍔径.Text = msng鍔径.ToString("0.####")
            txt鍔長さ.Text = msng鍔長さ.ToString("0.####")
            txt外径.Text = msng外径.ToString("0.####")
            txt内径.Text = msng内径.ToString("0.####")
            txt全長.Text = msng全長.ToString("0.####")
            chk2段内径使用.Checked = CBool(DR.Item("二段内径使用"))
            txt2段目内径.Text = msng2段目内径.ToString("0.####")
            txt1段目長さ.Text = msng1段目長さ.ToString("0.####")
            chk中繰り使用.Checked = CBool(DR.Item("中繰り使用"))
            txt中繰り径.Text = msng中繰り径.ToString("0.####")
            txt中繰り長さ.Text = msng中繰り長さ.ToString("0.####")
            chk前段から斜め.Checked = CBool(DR.Item("前段から斜め"))
            chk基準線使用.Checked = CBool(DR.Item("基準線使用"))
            txt余分長さ.Text = msng余分長さ.ToString("0.####")
            chk寸法使用.Checked = CBool(DR.Item("寸法使用"))
            txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
            txt寸法開始横余分.Text = msng寸法開始横余分.ToString("0.####")
            txt寸法間余分.Text = msng寸法間余分.ToString("0.####")
            ' As with 作図種類, the stored 一括寸法 and 材質番号 values must be valid item indexes of their
            ' combo boxes.
            cbo一括寸法.SelectedIndex = CInt(DR.Item("一括寸法"))
            cbo材質.SelectedIndex = CInt(DR.Item("材質番号"))
            txt比重.Text = msng比重.ToString("0.####")
            'テーブル表示用データ

            '寸法
            mstu寸法.sng文字サイズ = CSng(DR.Item("寸法_文字サイズ"))
            mstu寸法.sng文字サイズ尺度 = CSng(DR.Item("寸法_文字サイズ尺度"))
            mstu寸法.sng文字オフセット = CSng(DR.Item("寸法_文字オフセット"))
            mstu寸法.byt矢印種類 = CByte(DR.Item("寸法_矢印種類"))
            mstu寸法.sng矢印サイズ = CSng(DR.Item("寸法_矢印サイズ"))
            mstu寸法.sng寸法線延長長さ = CSng(DR.Item("寸法_寸法線延長長さ"))
            mstu寸法.sng起点オフセット = CSng(DR.Item("寸法_起点オフセット"))
            mstu寸法.sng延長線長さ = CSng(DR.Item("寸法_延長線長さ"))

            ' Leader settings read five of the eight columns used for dimensions.
            mstu引出線.sng文字サイズ = CSng(DR.Item("引出線_文字サイズ"))
            mstu引出線.sng文字サイズ尺度 = CSng(DR.Item("引出線_文字サイズ尺度"))
            mstu引出線.sng文字オフセット = CSng(DR.Item("引出線_文字オフセット"))
            mstu引出線.byt矢印種類 = CByte(DR.Item("引出線_矢印種類"))
            mstu引出線.sng矢印サイズ = CSng(DR.Item("引出線_矢印サイズ"))

            ' Chamfer dimension settings have no size scale column.
            mstu面取り寸法.sng文字サイズ = CSng(DR.Item("面取り寸法_文字サイズ"))
            mstu面取り寸法.sng文字オフセット = CSng(DR.Item("面取り寸法_文字オフセット"))
            mstu面取り寸法.byt矢印種類 = CByte(DR.Item("面取り寸法_矢印種類"))
            mstu面取り寸法.sng矢印サイズ = CSng(DR.Item("面取り寸法_矢印サイズ"))

            ' Finish-mark settings read a symbol size in addition to text size and offset.
            mstu仕上記号.sng文字サイズ = CSng(DR.Item("仕上_文字サイズ"))
            mstu仕上記号.sng文字オフセット = CSng(DR.Item("仕上_文字オフセット"))
            mstu仕上記号.sng記号サイズ = CSng(DR.Item("仕上_記号サイズ"))

            ' The hole rows are cleared only when initializing. The rows deleted belong to the
            ' selected figure, not to figure 0, from which the values were read.
            If bln初期化 = True Then
                ' ExecuteNonQuery needs an open connection, unlike Fill above, so the connection
                ' is opened here and closed right after the command.
                Connection.Open()
                ' The Jet/ACE OLE DB provider accepts this DELETE * form. The figure number is
                ' again joined into the text as a literal.
                cmd = New OleDbCommand("DELETE * FROM [TM_フランジ穴] WHERE [図形番号] = " & _
                       gstu選択データ.lng図形番号 & ";", Connection)
                cmd.ExecuteNonQuery()
                Connection.Close()
            End If

        Catch ex As Exception
            ' The exception text is shown in a critical message box titled 異常終了, and End then
            ' stops the whole application at once. The flag reset after the Try is therefore
            ' reached only on success.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        ' The flag is lowered only after every field and control has been set.
        mblnイベント停止 = False
    End Sub


End Class
