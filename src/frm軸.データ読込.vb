' Loads one shaft drawing's settings from TM_軸 into form fields, controls and dimension and finish
' structures, then binds the TM_軸径 rows for the same figure number to the tdbg軸径 grid and lays out
' its columns. The figure number always comes from gstu選択データ.lng図形番号. With bln初期化 True, the code
' first deletes that figure's rows from six TM_軸… tables and reads its settings from the TM_軸 row
' whose figure number is 0, so the form starts from those values with an empty diameter grid.
' mblnイベント停止 stays True for the whole load. Any exception shows its message and ends the
' application.
Option Strict Off
Option Explicit On

Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

#Region "データ読込(bln初期化)"
    ''' <summary>
    ''' bln初期化 True discards the selected figure's saved detail rows and loads settings from the
    ''' figure-0 row; False reloads the selected figure's own TM_軸 and TM_軸径 rows without changing
    ''' the database.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim dst As New DataSet
        Dim adp As New OleDb.OleDbDataAdapter

        Dim strSQL As String

        Dim cdv As New DataView
        Dim cbd As New OleDb.OleDbCommandBuilder
        Dim com As OleDb.OleDbCommand
        Dim i As Integer

        Dim drv As DataRowView

        ' Raised before any control is assigned, because setting Checked, SelectedIndex and Text
        ' raises change events. Handlers that test this flag can then skip those events. It is
        ' cleared only after a successful load.
        mblnイベント停止 = True
        Try

            If bln初期化 = True Then
                ' The connection is opened explicitly here so that all six deletes run on one open
                ' connection. The later Fill calls open and close a closed connection themselves.
                Connection.Open()
                ' Jet/Access SQL accepts the DELETE * form. OleDb binds parameters by position to
                ' each ?, so the name given to AddWithValue is only a label; the single value here
                ' fills the single placeholder.
                com = New OleDb.OleDbCommand("DELETE * FROM TM_軸径 WHERE 図形番号 = ?;", Connection)
                com.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                com.ExecuteNonQuery()
                com = New OleDb.OleDbCommand("DELETE * FROM TM_軸ナット下ネジ WHERE 図形番号 = ?;", Connection)
                com.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                com.ExecuteNonQuery()
                com = New OleDb.OleDbCommand("DELETE * FROM TM_軸キー WHERE 図形番号 = ?;", Connection)
                com.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                com.ExecuteNonQuery()
                com = New OleDb.OleDbCommand("DELETE * FROM TM_軸Dカット WHERE 図形番号 = ?;", Connection)
                com.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                com.ExecuteNonQuery()
                com = New OleDb.OleDbCommand("DELETE * FROM TM_軸スナップ WHERE 図形番号 = ?;", Connection)
                com.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                com.ExecuteNonQuery()
                com = New OleDb.OleDbCommand("DELETE * FROM TM_軸穴 WHERE 図形番号 = ?;", Connection)
                com.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                com.ExecuteNonQuery()
                Connection.Close()
                ' On initialization, settings come from the row with figure number 0 rather than
                ' the selected figure. That row must exist, or the read of item 0 below fails.
                strSQL = "SELECT * FROM TM_軸 WHERE 図形番号 = 0;"
            Else
                strSQL = "SELECT * FROM TM_軸 WHERE 図形番号 = ?;"
            End If

            adp = New OleDb.OleDbDataAdapter(strSQL, Connection)
            If bln初期化 = False Then
                ' The parameter is added only in the non-initializing case, because only that SQL
                ' text contains a placeholder; the figure-0 query has none.
                adp.SelectCommand.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
            End If

            adp.Fill(dst, "TM_軸")

            cdv.Table = dst.Tables("TM_軸")

            ' Only the first row is used. If the query returns no rows, Item(0) throws, and the
            ' Catch ends the program.
            drv = cdv.Item(0)

            '図形
            msng図間距離 = drv.Item("図間距離")

            ' Option Strict Off lets each Object from the row convert implicitly to the field's
            ' type. A DBNull in any of these non-string columns throws an invalid cast and reaches
            ' the Catch.
            msng比重 = drv.Item("比重")
            msng先端穴径 = drv.Item("先端穴径")
            msng先端穴長さ = drv.Item("先端穴長さ")
            msng先端穴先角の大きさ = drv.Item("先端穴先角の大きさ")
            msng先端穴奥角の大きさ = drv.Item("先端穴奥角の大きさ")
            msng中繰り径 = drv.Item("中繰り径")
            msng中繰り長さ = drv.Item("中繰り長さ")
            msng中繰り先角の大きさ = drv.Item("中繰り先角の大きさ")
            msng中繰り奥角の大きさ = drv.Item("中繰り奥角の大きさ")
            msngドリル深さ = drv.Item("ドリル深さ")


            msng余分長さ = drv.Item("余分長さ")

            msng寸法開始縦余分 = drv.Item("寸法開始縦余分")
            msng寸法開始横余分 = drv.Item("寸法開始横余分")
            msng寸法間余分 = drv.Item("寸法間余分")


            ' A True 軸の向き selects the first output-direction option; False or zero selects the
            ' second.
            If drv.Item("軸の向き") = True Then
                rdo出力向き_1.Checked = True
            Else
                rdo出力向き_2.Checked = True
            End If
            ' Each stored code is used directly as a list position, so it must lie between -1 and
            ' the item count minus one. Otherwise SelectedIndex throws.
            cbo作図種類.SelectedIndex = drv.Item("作図種類")

            ' "0.####" keeps at most four decimals and drops trailing zeros, so 12.5 shows as
            ' "12.5", 3 as "3" and 1.23456 as "1.2346".
            txt図間距離.Text = msng図間距離.ToString("0.####")

            cbo材質.SelectedIndex = drv.Item("材質番号")
            txt比重.Text = msng比重.ToString("0.####")

            chk先端穴使用.Checked = drv.Item("先端穴使用")
            txt先端穴径.Text = msng先端穴径.ToString("0.####")
            txt先端穴長さ.Text = msng先端穴長さ.ToString("0.####")
            cbo先端穴先角処理.SelectedIndex = drv.Item("先端穴先角処理")
            txt先端穴先角の大きさ.Text = msng先端穴先角の大きさ.ToString("0.####")
            cbo先端穴奥角処理.SelectedIndex = drv.Item("先端穴奥角処理")
            txt先端穴奥角の大きさ.Text = msng先端穴奥角の大きさ.ToString("0.####")
            chk中繰り使用.Checked = drv.Item("中繰り使用")
            txt中繰り径.Text = msng中繰り径.ToString("0.####")
            txt中繰り長さ.Text = msng中繰り長さ.ToString("0.####")
            cbo中繰り先角処理.SelectedIndex = drv.Item("中繰り先角処理")
            txt中繰り先角の大きさ.Text = msng中繰り先角の大きさ.ToString("0.####")
            cbo中繰り奥角処理.SelectedIndex = drv.Item("中繰り奥角処理")
            txt中繰り奥角の大きさ.Text = msng中繰り奥角の大きさ.ToString("0.####")
            chkドリル先端.Checked = drv.Item("ドリル先端")
            txtドリル深さ.Text = msngドリル深さ.ToString("0.####")

            chk基準線使用.Checked = drv.Item("基準線使用")

            txt余分長さ.Text = msng余分長さ.ToString("0.####")


            chk寸法使用.Checked = drv.Item("寸法使用")
            txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
            txt寸法開始横余分.Text = msng寸法開始横余分.ToString("0.####")
            txt寸法間余分.Text = msng寸法間余分.ToString("0.####")

            cbo一括寸法.SelectedIndex = drv.Item("一括寸法")

            '先端穴径仕上
            mstu先端穴径仕上.bln使用 = drv.Item("先端穴径_仕上げ使用")
            mstu先端穴径仕上.byt記号数 = drv.Item("先端穴径_記号数")
            mstu先端穴径仕上.byt表記 = drv.Item("先端穴径_表記")
            mstu先端穴径仕上.sng粗さ = drv.Item("先端穴径_粗さ")
            mstu先端穴径仕上.byt筋目方向 = drv.Item("先端穴径_筋目方向")
            mstu先端穴径仕上.bln削り代出力 = drv.Item("先端穴径_削り代出力")
            mstu先端穴径仕上.byt上パラメータ = drv.Item("先端穴径_上パラメータ")
            mstu先端穴径仕上.sng上数値 = drv.Item("先端穴径_上数値")
            ' String columns may be DBNull, so they are mapped to an empty string. Both IIf
            ' branches are evaluated, but reading the item twice is harmless.
            mstu先端穴径仕上.str上記述 = IIf(IsDBNull(drv.Item("先端穴径_上記述")), "", drv.Item("先端穴径_上記述"))
            mstu先端穴径仕上.byt下パラメータ = drv.Item("先端穴径_下パラメータ")
            mstu先端穴径仕上.sng下数値 = drv.Item("先端穴径_下数値")
            mstu先端穴径仕上.str下記述 = IIf(IsDBNull(drv.Item("先端穴径_下記述")), "", drv.Item("先端穴径_下記述"))

            '中繰り径仕上
            mstu中繰り径仕上.bln使用 = drv.Item("中繰り径_仕上げ使用")
            mstu中繰り径仕上.byt記号数 = drv.Item("中繰り径_記号数")
            mstu中繰り径仕上.byt表記 = drv.Item("中繰り径_表記")
            mstu中繰り径仕上.sng粗さ = drv.Item("中繰り径_粗さ")
            mstu中繰り径仕上.byt筋目方向 = drv.Item("中繰り径_筋目方向")
            mstu中繰り径仕上.bln削り代出力 = drv.Item("中繰り径_削り代出力")
            mstu中繰り径仕上.byt上パラメータ = drv.Item("中繰り径_上パラメータ")
            mstu中繰り径仕上.sng上数値 = drv.Item("中繰り径_上数値")
            mstu中繰り径仕上.str上記述 = IIf(IsDBNull(drv.Item("中繰り径_上記述")), "", drv.Item("中繰り径_上記述"))
            mstu中繰り径仕上.byt下パラメータ = drv.Item("中繰り径_下パラメータ")
            mstu中繰り径仕上.sng下数値 = drv.Item("中繰り径_下数値")
            mstu中繰り径仕上.str下記述 = IIf(IsDBNull(drv.Item("中繰り径_下記述")), "", drv.Item("中繰り径_下記述"))

            '先端穴径寸法
            mstu先端穴径寸法.sng距離 = CSng((Math.Round(msng先端穴径 * 1000) * 0.001))
            mstu先端穴径寸法.str前文字 = IIf(IsDBNull(drv.Item("先端穴径寸法_前文字")), "", drv.Item("先端穴径寸法_前文字"))
            mstu先端穴径寸法.str後文字 = IIf(IsDBNull(drv.Item("先端穴径寸法_後文字")), "", drv.Item("先端穴径寸法_後文字"))
            mstu先端穴径寸法.bln公差入力 = drv.Item("先端穴径寸法_公差入力")
            ' The classification is fixed in code, not read from the row: 1 for both diameter
            ' dimensions and 2 for both length dimensions below.
            mstu先端穴径寸法.byt規格_分類 = 1
            mstu先端穴径寸法.byt規格_頭 = drv.Item("先端穴径寸法_規格_頭")
            mstu先端穴径寸法.byt規格_数値 = drv.Item("先端穴径寸法_規格_数値")
            mstu先端穴径寸法.byt公差 = drv.Item("先端穴径寸法_公差")
            mstu先端穴径寸法.sng上数値 = drv.Item("先端穴径寸法_上数値")
            mstu先端穴径寸法.sng下数値 = drv.Item("先端穴径寸法_下数値")
            mstu先端穴径寸法.str中文字 = IIf(IsDBNull(drv.Item("先端穴径寸法_中文字")), "", drv.Item("先端穴径寸法_中文字"))

            '先端穴長さ寸法
            mstu先端穴長さ寸法.sng距離 = CSng((Math.Round(msng先端穴長さ * 1000) * 0.001))
            mstu先端穴長さ寸法.str前文字 = IIf(IsDBNull(drv.Item("先端穴長さ寸法_前文字")), "", drv.Item("先端穴長さ寸法_前文字"))
            mstu先端穴長さ寸法.str後文字 = IIf(IsDBNull(drv.Item("先端穴長さ寸法_後文字")), "", drv.Item("先端穴長さ寸法_後文字"))
            ' Length dimensions never take tolerance input and read no 規格_頭 or 規格_数値 columns.
            ' Those fields keep whatever values they already held.
            mstu先端穴長さ寸法.bln公差入力 = False
            mstu先端穴長さ寸法.byt規格_分類 = 2
            mstu先端穴長さ寸法.byt公差 = drv.Item("先端穴長さ寸法_公差")
            mstu先端穴長さ寸法.sng上数値 = drv.Item("先端穴長さ寸法_上数値")
            mstu先端穴長さ寸法.sng下数値 = drv.Item("先端穴長さ寸法_下数値")
            mstu先端穴長さ寸法.str中文字 = IIf(IsDBNull(drv.Item("先端穴長さ寸法_中文字")), "", drv.Item("先端穴長さ寸法_中文字"))

            '中繰り径寸法
            mstu中繰り径寸法.sng距離 = CSng((Math.Round(msng中繰り径 * 1000) * 0.001))
            mstu中繰り径寸法.str前文字 = IIf(IsDBNull(drv.Item("中繰り径寸法_前文字")), "", drv.Item("中繰り径寸法_前文字"))
            mstu中繰り径寸法.str後文字 = IIf(IsDBNull(drv.Item("中繰り径寸法_後文字")), "", drv.Item("中繰り径寸法_後文字"))
            mstu中繰り径寸法.bln公差入力 = drv.Item("中繰り径寸法_公差入力")
            mstu中繰り径寸法.byt規格_分類 = 1
            mstu中繰り径寸法.byt規格_頭 = drv.Item("中繰り径寸法_規格_頭")
            mstu中繰り径寸法.byt規格_数値 = drv.Item("中繰り径寸法_規格_数値")
            mstu中繰り径寸法.byt公差 = drv.Item("中繰り径寸法_公差")
            mstu中繰り径寸法.sng上数値 = drv.Item("中繰り径寸法_上数値")
            mstu中繰り径寸法.sng下数値 = drv.Item("中繰り径寸法_下数値")
            mstu中繰り径寸法.str中文字 = IIf(IsDBNull(drv.Item("中繰り径寸法_中文字")), "", drv.Item("中繰り径寸法_中文字"))

            '中繰り長さ寸法
            mstu中繰り長さ寸法.sng距離 = CSng((Math.Round(msng中繰り長さ * 1000) * 0.001))
            mstu中繰り長さ寸法.str前文字 = IIf(IsDBNull(drv.Item("中繰り長さ寸法_前文字")), "", drv.Item("中繰り長さ寸法_前文字"))
            mstu中繰り長さ寸法.str後文字 = IIf(IsDBNull(drv.Item("中繰り長さ寸法_後文字")), "", drv.Item("中繰り長さ寸法_後文字"))
            mstu中繰り長さ寸法.bln公差入力 = False
            mstu中繰り長さ寸法.byt規格_分類 = 2
            mstu中繰り長さ寸法.byt公差 = drv.Item("中繰り長さ寸法_公差")
            mstu中繰り長さ寸法.sng上数値 = drv.Item("中繰り長さ寸法_上数値")
            mstu中繰り長さ寸法.sng下数値 = drv.Item("中繰り長さ寸法_下数値")
            mstu中繰り長さ寸法.str中文字 = IIf(IsDBNull(drv.Item("中繰り長さ寸法_中文字")), "", drv.Item("中繰り長さ寸法_中文字"))


            ' The remaining style groups for dimensions, leader lines, chamfer dimensions and
            ' finish symbols are copied from the same row and shown in no control here.
            mstu寸法.sng文字サイズ = drv.Item("寸法_文字サイズ")
            mstu寸法.sng文字サイズ尺度 = drv.Item("寸法_文字サイズ尺度")
            mstu寸法.sng文字オフセット = drv.Item("寸法_文字オフセット")
            mstu寸法.byt矢印種類 = drv.Item("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = drv.Item("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = drv.Item("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = drv.Item("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = drv.Item("寸法_延長線長さ")

            mstu引出線.sng文字サイズ = drv.Item("引出線_文字サイズ")
            mstu引出線.sng文字サイズ尺度 = drv.Item("引出線_文字サイズ尺度")
            mstu引出線.sng文字オフセット = drv.Item("引出線_文字オフセット")
            mstu引出線.byt矢印種類 = drv.Item("引出線_矢印種類")
            mstu引出線.sng矢印サイズ = drv.Item("引出線_矢印サイズ")


            mstu面取り寸法.sng文字サイズ = drv.Item("面取り寸法_文字サイズ")
            mstu面取り寸法.sng文字オフセット = drv.Item("面取り寸法_文字オフセット")
            mstu面取り寸法.byt矢印種類 = drv.Item("面取り寸法_矢印種類")
            mstu面取り寸法.sng矢印サイズ = drv.Item("面取り寸法_矢印サイズ")



            mstu仕上記号.sng文字サイズ = drv.Item("仕上_文字サイズ")
            mstu仕上記号.sng文字オフセット = drv.Item("仕上_文字オフセット")
            mstu仕上記号.sng記号サイズ = drv.Item("仕上_記号サイズ")


            '軸径
            msetクララ.Clear()
            ' The adapter is kept in a form field, not a local, so the loaded rows stay tied to
            ' the adapter that read them.
            mada軸径 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = ?;", Connection)
            mada軸径.SelectCommand.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
            mada軸径.Fill(msetクララ, "TM_軸径")

            mvie軸径.Table = msetクララ.Tables("TM_軸径")
            ' The view orders rows by 番号, so the grid shows rows in that order whatever their
            ' order in the table.
            mvie軸径.Sort = "番号"

            With tdbg軸径.Columns
                ' Columns are rebuilt on every load. The DataField assignments below address
                ' columns by position, so the order of these Add calls fixes what each index and
                ' mconCol constant refers to.
                .Clear()
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("通し番号", GetType(Long)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("図形番号", GetType(Long)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("番号", GetType(Short)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("先端側径", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("根元側径", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("先端角", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("大きさ", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("根元角", GetType(Byte)))
                ' Two columns share the caption 大きさ. They are told apart only by the DataFields
                ' set below (先端角の大きさ and 根元角の大きさ), so column lookups must use indexes, not this
                ' caption.
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("大きさ", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_前文字", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_後文字", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_公差入力", GetType(Boolean)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_規格_頭", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_規格_数値", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_公差", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_上数値", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_下数値", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法_中文字", GetType(String)))
                ' 径寸法, 長さ寸法 and 仕上記号 get no DataField below, so they are not tied to any table
                ' field; they are locked further down.
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径寸法", GetType(String)))

                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法_前文字", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法_後文字", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法_公差", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法_上数値", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法_下数値", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法_中文字", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("長さ寸法", GetType(String)))


                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_仕上げ使用", GetType(Boolean)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_記号数", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_表記", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_粗さ", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_筋目方向", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_削り代出力", GetType(Boolean)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_上パラメータ", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_上数値", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_上記述", GetType(String)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_下パラメータ", GetType(Byte)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_下数値", GetType(Single)))
                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("径_下記述", GetType(String)))

                .Add(New C1.Win.C1TrueDBGrid.C1DataColumn("仕上記号", GetType(String)))
            End With
            With tdbg軸径
                ' Columns 0 to 9 are bound by literal index and the rest by constants. Each index
                ' must equal the column's position in the Add sequence above, or a field lands
                ' under the wrong column.
                .Columns(0).DataField = "通し番号"
                .Columns(1).DataField = "図形番号"
                .Columns(2).DataField = "番号"
                .Columns(3).DataField = "先端側径"
                .Columns(4).DataField = "根元側径"
                .Columns(5).DataField = "長さ"
                .Columns(6).DataField = "先端角処理"
                .Columns(7).DataField = "先端角の大きさ"
                .Columns(8).DataField = "根元角処理"
                .Columns(9).DataField = "根元角の大きさ"
                .Columns(mconCol_径寸法_前文字).DataField = "径寸法_前文字"
                .Columns(mconCol_径寸法_後文字).DataField = "径寸法_後文字"
                .Columns(mconCol_径寸法_公差入力).DataField = "径寸法_公差入力"
                .Columns(mconCol_径寸法_規格_頭).DataField = "径寸法_規格_頭"
                .Columns(mconCol_径寸法_規格_数値).DataField = "径寸法_規格_数値"
                .Columns(mconCol_径寸法_公差).DataField = "径寸法_公差"
                .Columns(16).DataField = "径寸法_上数値"
                .Columns(mconCol_径寸法_下数値).DataField = "径寸法_下数値"
                .Columns(mconCol_径寸法_中文字).DataField = "径寸法_中文字"

                .Columns(mconCol_長さ寸法_前文字).DataField = "長さ寸法_前文字"
                .Columns(mconCol_長さ寸法_後文字).DataField = "長さ寸法_後文字"
                .Columns(mconCol_長さ寸法_公差).DataField = "長さ寸法_公差"
                .Columns(mconCol_長さ寸法_上数値).DataField = "長さ寸法_上数値"
                .Columns(mconCol_長さ寸法_下数値).DataField = "長さ寸法_下数値"
                .Columns(mconCol_長さ寸法_中文字).DataField = "長さ寸法_中文字"


                .Columns(mconCol_径_仕上げ使用).DataField = "径_仕上げ使用"
                .Columns(mconCol_径_記号数).DataField = "径_記号数"
                .Columns(mconCol_径_表記).DataField = "径_表記"
                .Columns(mconCol_径_粗さ).DataField = "径_粗さ"
                .Columns(mconCol_径_筋目方向).DataField = "径_筋目方向"
                .Columns(mconCol_径_削り代出力).DataField = "径_削り代出力"
                .Columns(mconCol_径_上パラメータ).DataField = "径_上パラメータ"
                .Columns(mconCol_径_上数値).DataField = "径_上数値"
                .Columns(mconCol_径_上記述).DataField = "径_上記述"
                .Columns(mconCol_径_下パラメータ).DataField = "径_下パラメータ"
                .Columns(mconCol_径_下数値).DataField = "径_下数値"
                .Columns(mconCol_径_下記述).DataField = "径_下記述"

                ' The grid is bound to the sorted view, so grid edits change the rows held in
                ' msetクララ.
                .SetDataBinding(mvie軸径, "", True)
                .AlternatingRows = True
                .EvenRowStyle.BackColor = Color.Honeydew
                ' Users can append rows through the grid's new-row line, while sorting, column
                ' moves and resizing are all turned off.
                .AllowAddNew = True
                .AllowSort = False
                .AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
                .AllowColMove = False
                .AllowColSelect = False
                .WrapCellPointer = True
                .MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
                .HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
                .VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Always


                ' One tdbd角処理 drop-down serves both corner-processing columns, 6 and 8. The widths
                ' and scroll bar styles set through column 6 therefore apply to the shared
                ' drop-down that column 8 also shows.
                .Columns(6).DropDown = tdbd角処理
                .Columns(6).DropDown.DisplayColumns(0).Width = 45
                .Columns(6).DropDown.DisplayColumns(1).Width = 60
                .Columns(6).DropDown.HScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
                .Columns(6).DropDown.VScrollBar.Style = C1.Win.C1TrueDBGrid.ScrollBarStyleEnum.Automatic
                .Columns(8).DropDown = tdbd角処理
                .Height = 138
                .Width = 740

            End With

            With tdbg軸径.Splits(0)
                ' Column sizing is disabled for every column in the first split, including columns
                ' that are not made visible below.
                For i = 0 To (tdbg軸径.Columns.Count - 1)
                    .DisplayColumns(i).AllowSizing = False
                Next

                ' Only 番号, the two diameters, the length, the two corner pairs and the three
                ' composed text columns are made visible here. The other columns keep the
                ' visibility the grid gives them.
                .DisplayColumns(2).Visible = True
                .DisplayColumns(3).Visible = True
                .DisplayColumns(4).Visible = True
                .DisplayColumns(5).Visible = True
                .DisplayColumns(6).Visible = True
                .DisplayColumns(7).Visible = True
                .DisplayColumns(8).Visible = True
                .DisplayColumns(9).Visible = True
                .DisplayColumns(mconCol_径寸法).Visible = True
                .DisplayColumns(mconCol_長さ寸法).Visible = True
                .DisplayColumns(mconCol_仕上記号).Visible = True

                ' 番号 and the three composed text columns are locked and shaded with the
                ' button-face colour, so users can see they cannot be typed into.
                .DisplayColumns(2).Locked = True
                .DisplayColumns(2).Style.BackColor = SystemColors.ButtonFace
                .DisplayColumns(mconCol_径寸法).Locked = True
                .DisplayColumns(mconCol_径寸法).Style.BackColor = SystemColors.ButtonFace
                .DisplayColumns(mconCol_長さ寸法).Locked = True
                .DisplayColumns(mconCol_長さ寸法).Style.BackColor = SystemColors.ButtonFace
                .DisplayColumns(mconCol_仕上記号).Locked = True
                .DisplayColumns(mconCol_仕上記号).Style.BackColor = SystemColors.ButtonFace

                ' The two corner-processing columns, which show the drop-down values, are
                ' right-aligned in both header and cells.
                .DisplayColumns(6).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .DisplayColumns(6).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .DisplayColumns(8).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
                .DisplayColumns(8).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far

                .DisplayColumns(2).Width = mconCol_径_上パラメータ
                .DisplayColumns(3).Width = 60
                .DisplayColumns(4).Width = 60
                .DisplayColumns(5).Width = 50
                .DisplayColumns(6).Width = 45
                .DisplayColumns(7).Width = 40
                .DisplayColumns(8).Width = 45
                .DisplayColumns(9).Width = 40
                .DisplayColumns(mconCol_径寸法).Width = 140
                .DisplayColumns(mconCol_長さ寸法).Width = 80
                .DisplayColumns(mconCol_仕上記号).Width = 100
            End With

        Catch ex As Exception
            ' Any failure during the load, whether from the database, a bad cast or an
            ' out-of-range list index, is reported here. End then stops the whole process, so the
            ' form is never left half-filled.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        ' Reached only on success. After this, control changes made by the user raise their
        ' handlers normally.
        mblnイベント停止 = False
    End Sub
#End Region
End Class
