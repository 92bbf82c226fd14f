' Loads startup settings into shared globals. オプションちょっと読込 reads the row with 番号 = 1 from
' TM_全体オプション and then from TM_図形オプション into gstuオプション. 材質読込 fills the parallel gstr材質名 and gsng比重
' arrays from TS_材質. The two data-input subs fill fixed pairs of display-name and output-name
' tables. Each database loader builds its own connection from gstr接続文字列, so that string must be
' set before any of them runs, and any exception while reading shows a critical message box and
' ends the program with End.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Module bas読込処理
	
    ''' <summary>
    ''' Reads both option tables in a fixed order. The second Try reuses cn, whose connection string
    ''' is set only in the first, and it derives layer flags from values the first block stored, so
    ''' the blocks cannot be swapped or run alone.
    ''' </summary>
    Public Sub オプションちょっと読込()
        '-------------------------------------------------------------------------------
        '   機能        全体オプションlテーブルをちょっとする
        '   備考        初回起動時実行
        '   変更履歴    
        '-------------------------------------------------------------------------------
        '変数定義
        Dim da As OleDbDataAdapter
        Dim cn As New OleDbConnection 'コネクション
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView

        Try
            cn.ConnectionString = gstr接続文字列
            da = New OleDbDataAdapter("SELECT * FROM TM_全体オプション WHERE 番号 = 1;", cn)
            ' Fill opens and closes the connection itself, so no explicit Open or Close is needed.
            ' An empty result leaves the table with no rows, so dv(0) below throws and control
            ' lands in the Catch.
            da.Fill(ds, "TM_全体オプション")
            dv.Table = ds.Tables("TM_全体オプション")
            drv = dv(0)
            ' A 前回CADバージョン of exactly 1 sets gbln2007以降; any other value, such as 0 or 2, clears
            ' it.
            If dv(0)("前回CADバージョン") = 1 Then
                gbln2007以降 = True
            Else
                gbln2007以降 = False
            End If
            ' With Option Strict Off these values are converted implicitly. A DBNull in a column
            ' read without IsDBNull throws an invalid-cast error and ends the program through the
            ' Catch, while the IIf-wrapped text columns turn DBNull into an empty string.
            gstuオプション.bytCADバージョン = drv("CADバージョン")
            gstuオプション.blnフォント文字幅計測 = drv("フォント文字幅計測")
            gstuオプション.bln既存レイヤー使用 = drv("既存レイヤー使用")
            gstuオプション.str図形線レイヤー名 = VB.IIf(IsDBNull(drv("図形線レイヤー名")), "", drv("図形線レイヤー名"))
            gstuオプション.sng図形線線種尺度 = drv("線種尺度_図形線")
            gstuオプション.str基準線レイヤー名 = VB.IIf(IsDBNull(drv("基準線レイヤー名")), "", drv("基準線レイヤー名"))
            gstuオプション.sng基準線線種尺度 = drv("線種尺度_基準線")
            gstuオプション.str短縮線レイヤー名 = VB.IIf(IsDBNull(drv("短縮線レイヤー名")), "", drv("短縮線レイヤー名"))
            gstuオプション.sng短縮線線種尺度 = drv("線種尺度_短縮線")
            gstuオプション.str図面内部線レイヤー名 = VB.IIf(IsDBNull(drv("図面内部線レイヤー名")), "", drv("図面内部線レイヤー名"))
            gstuオプション.sng図面内部線線種尺度 = drv("線種尺度_図面内部線")
            gstuオプション.str寸法線レイヤー名 = VB.IIf(IsDBNull(drv("寸法線レイヤー名")), "", drv("寸法線レイヤー名"))
            gstuオプション.sng寸法線線種尺度 = drv("線種尺度_寸法線")
            gstuオプション.blnレイヤーチェック = drv("レイヤーチェック")
            gstuオプション.byt写真 = drv("写真")
            gstuオプション.strパス = VB.IIf(IsDBNull(drv("パス")), "", drv("パス"))
            gstuオプション.bln自動サイズ調整 = drv("自動サイズ調整")
            gstuオプション.blnスタイル使用 = drv("既存文字スタイル使用")
            gstuオプション.strフォント = VB.IIf(IsDBNull(drv("フォント")), "", drv("フォント"))
            ' Index n of strスタイル名 and of strフォント名 comes from the same column suffix, running from
            ' _バルーン at 0 to _図面枠 at 7, so both arrays must keep this order.
            gstuオプション.strスタイル名(0) = VB.IIf(IsDBNull(drv("スタイル名_バルーン")), "", drv("スタイル名_バルーン"))
            gstuオプション.strスタイル名(1) = VB.IIf(IsDBNull(drv("スタイル名_文字")), "", drv("スタイル名_文字"))
            gstuオプション.strスタイル名(2) = VB.IIf(IsDBNull(drv("スタイル名_引出線")), "", drv("スタイル名_引出線"))
            gstuオプション.strスタイル名(3) = VB.IIf(IsDBNull(drv("スタイル名_面取り寸法")), "", drv("スタイル名_面取り寸法"))
            gstuオプション.strスタイル名(4) = VB.IIf(IsDBNull(drv("スタイル名_寸法")), "", drv("スタイル名_寸法"))
            gstuオプション.strスタイル名(5) = VB.IIf(IsDBNull(drv("スタイル名_仕上記号")), "", drv("スタイル名_仕上記号"))
            gstuオプション.strスタイル名(6) = VB.IIf(IsDBNull(drv("スタイル名_注記")), "", drv("スタイル名_注記"))
            gstuオプション.strスタイル名(7) = VB.IIf(IsDBNull(drv("スタイル名_図面枠")), "", drv("スタイル名_図面枠"))
            gstuオプション.strフォント名(0) = VB.IIf(IsDBNull(drv("フォント名_バルーン")), "", drv("フォント名_バルーン"))
            gstuオプション.strフォント名(1) = VB.IIf(IsDBNull(drv("フォント名_文字")), "", drv("フォント名_文字"))
            gstuオプション.strフォント名(2) = VB.IIf(IsDBNull(drv("フォント名_引出線")), "", drv("フォント名_引出線"))
            gstuオプション.strフォント名(3) = VB.IIf(IsDBNull(drv("フォント名_面取り寸法")), "", drv("フォント名_面取り寸法"))
            gstuオプション.strフォント名(4) = VB.IIf(IsDBNull(drv("フォント名_寸法")), "", drv("フォント名_寸法"))
            gstuオプション.strフォント名(5) = VB.IIf(IsDBNull(drv("フォント名_仕上記号")), "", drv("フォント名_仕上記号"))
            gstuオプション.strフォント名(6) = VB.IIf(IsDBNull(drv("フォント名_注記")), "", drv("フォント名_注記"))
            gstuオプション.strフォント名(7) = VB.IIf(IsDBNull(drv("フォント名_図面枠")), "", drv("フォント名_図面枠"))
            gstuオプション.sng指定待ち時間 = drv("指定待ち時間")
            gstuオプション.sng反応待ち時間 = drv("反応待ち時間")
            gstuオプション.sng処理待ち時間 = drv("処理待ち時間")
        Catch ex As Exception
            ' The message box result is stored in Result, then End stops the application at once
            ' without returning to the caller.
            Result = MsgBox("全体オプションテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try
        Try
            ' The same DataSet and DataView are reused: the new table is added under its own name
            ' and dv is pointed at it, and dv(0) again throws if no row has 番号 = 1.
            da = New OleDbDataAdapter("SELECT * FROM TM_図形オプション WHERE 番号 = 1;", cn)
            da.Fill(ds, "TM_図形オプション")
            dv.Table = ds.Tables("TM_図形オプション")
            drv = dv(0)
            gstuオプション.byt図面内仕上記号 = drv("図面内仕上記号")
            gstuオプション.bln仕上記号で出力 = drv("仕上記号で出力")
            gstuオプション.sng角処理縦線閾値 = drv("角処理縦線閾値")
            gstuオプション.int図面枠縦幅補正 = drv("図面枠縦幅補正")
            gstuオプション.int図面枠横幅補正 = drv("図面枠横幅補正")
            gstuオプション.str相手先敬称 = VB.IIf(IsDBNull(drv("相手先敬称")), "", drv("相手先敬称"))
            gstuオプション.byt図面枠日付区切り = drv("図面枠日付区切り")
            gstuオプション.bln図面枠日付桁数固定 = drv("図面枠日付桁数固定")
            gstuオプション.bln検図者使用 = drv("検図者使用")
            gstuオプション.sng上幅 = drv("上幅")
            gstuオプション.sng左幅 = drv("左幅")
            gstuオプション.sng右幅 = drv("右幅")
            gstuオプション.sng下幅 = drv("下幅")
            ' bln点出力 index 0 to 7 follows the column order 左上, 上中, 右上, 左中, 右中, 左下, 下中, 右下.
            gstuオプション.bln点出力(0) = drv("左上使用")
            gstuオプション.bln点出力(1) = drv("上中使用")
            gstuオプション.bln点出力(2) = drv("右上使用")
            gstuオプション.bln点出力(3) = drv("左中使用")
            gstuオプション.bln点出力(4) = drv("右中使用")
            gstuオプション.bln点出力(5) = drv("左下使用")
            gstuオプション.bln点出力(6) = drv("下中使用")
            gstuオプション.bln点出力(7) = drv("右下使用")
            ' All five layer-use flags are cleared first, so each is True only when the checks
            ' below set it.
            gstuオプション.bln図形線レイヤー使用 = False
            gstuオプション.bln基準線レイヤー使用 = False
            gstuオプション.bln短縮線レイヤー使用 = False
            gstuオプション.bln図面内部線レイヤー使用 = False
            gstuオプション.bln寸法線レイヤー使用 = False
            ' The other four flags depend on 図形線 having a name. For example, with 既存レイヤー使用 True,
            ' 図形線 "A" and 寸法線 "", the flags for 図形線 and each other named layer become True while
            ' 寸法線 stays False. With 図形線 empty, all five stay False even if other layers are named.
            If gstuオプション.bln既存レイヤー使用 And gstuオプション.str図形線レイヤー名 <> "" Then
                gstuオプション.bln図形線レイヤー使用 = True
                If gstuオプション.str基準線レイヤー名 <> "" Then
                    gstuオプション.bln基準線レイヤー使用 = True
                End If
                If gstuオプション.str短縮線レイヤー名 <> "" Then
                    gstuオプション.bln短縮線レイヤー使用 = True
                End If
                If gstuオプション.str図面内部線レイヤー名 <> "" Then
                    gstuオプション.bln図面内部線レイヤー使用 = True
                End If
                If gstuオプション.str寸法線レイヤー名 <> "" Then
                    gstuオプション.bln寸法線レイヤー使用 = True
                End If
            End If
            ' This must come after the first block, which loaded blnレイヤーチェック; when 既存レイヤー使用 is
            ' False the check is switched off whatever value is stored.
            If gstuオプション.bln既存レイヤー使用 = False Then
                gstuオプション.blnレイヤーチェック = False
            End If
            gstuオプション.byt寸法精度 = drv("寸法精度")
            gstuオプション.bln接頭0省略 = drv("寸法接頭0省略")
            gstuオプション.bln接尾0省略 = drv("寸法接尾0省略")
            gstuオプション.bln自動中文字入力 = drv("自動中文字入力")
            gstuオプション.byt寸法値向き = drv("寸法値向き")
            gstuオプション.byt寸法値垂直位置 = drv("寸法値垂直位置")
            gstuオプション.byt寸法値水平位置 = drv("寸法値水平位置")
            gstuオプション.bln寸法線内側出力 = drv("寸法線内側出力")
        Catch ex As Exception
            Result = MsgBox("図形オプションテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Reads every TS_材質 row into the name and specific-gravity arrays so that both share one index
    ''' per material.
    ''' </summary>
    Public Sub 材質読込()
        '-------------------------------------------------------------------------------
        '機能： 材質テーブルを読み込む
        '   備考        
        '   変更履歴    
        '-------------------------------------------------------------------------------
        '変数宣言
        Dim da As OleDbDataAdapter
        Dim byt1 As Integer
        Dim cn As New OleDbConnection
        Dim ds As New DataSet
        Dim dv As New DataView

        Try
            cn.ConnectionString = gstr接続文字列
            da = New OleDbDataAdapter("SELECT * FROM TS_材質", cn)
            da.Fill(ds, "TS_材質")
            dv.Table = ds.Tables("TS_材質")
            ' Sorting by 材質番号 makes the array index follow ascending material number rather than
            ' table order.
            dv.Sort = "材質番号"
            ' CByte throws an overflow above 255 rows, and the Catch turns this into the error
            ' message and program end.
            gbyt材質数 = CByte(dv.Count)
            ' ReDim with the count as upper bound gives count + 1 elements. For example, 3 rows
            ' fill indexes 0 to 2 and leave index 3 at its default.
            ReDim gstr材質名(gbyt材質数)
            ReDim gsng比重(gbyt材質数)
            For byt1 = 0 To dv.Count - 1
                ' A DBNull name or gravity fails the implicit conversion and ends the program
                ' through the Catch.
                gstr材質名(byt1) = dv(byt1)("材質名")
                gsng比重(byt1) = dv(byt1)("比重")
            Next byt1
        Catch ex As Exception
            Result = MsgBox("材質テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Fills two parallel tables: index i of gstrハッチング名 holds the display name and the same index
    ''' of gstrハッチング出力 holds the pattern name used for output. For example, index 7 pairs 三角網目 with
    ''' NET3. Both arrays need at least 19 elements, 0 to 18.
    ''' </summary>
    Public Sub ハッチングデータ入力()
        '-------------------------------------------------------------------------------
        '   機能        ハッチング名を入力する
        '   備考        
        '   変更履歴    
        '-------------------------------------------------------------------------------
        gstrハッチング名(0) = "斜線"
        gstrハッチング名(1) = "二重斜線"
        gstrハッチング名(2) = "四重斜線"
        gstrハッチング名(3) = "点線交互斜線"
        gstrハッチング名(4) = "破線交互斜線"
        gstrハッチング名(5) = "破線斜線"
        gstrハッチング名(6) = "網目"
        gstrハッチング名(7) = "三角網目"
        gstrハッチング名(8) = "ジグザグ"
        gstrハッチング名(9) = "点線"
        gstrハッチング名(10) = "ブロック"
        gstrハッチング名(11) = "砂利"
        gstrハッチング名(12) = "六角"
        gstrハッチング名(13) = "星"
        gstrハッチング名(14) = "四角"
        gstrハッチング名(15) = "蜂の巣"
        gstrハッチング名(16) = "十字"
        gstrハッチング名(17) = "点"
        gstrハッチング名(18) = "角"

        ' The output names do not follow their own sequence; for example, index 2 is ANSI34 and
        ' index 3 is ANSI33. Entries must therefore be matched by index, not by name order.
        gstrハッチング出力(0) = "ANSI31"
        gstrハッチング出力(1) = "ANSI32"
        gstrハッチング出力(2) = "ANSI34"
        gstrハッチング出力(3) = "ANSI33"
        gstrハッチング出力(4) = "ANSI35"
        gstrハッチング出力(5) = "ANSI36"
        gstrハッチング出力(6) = "ANSI37"
        gstrハッチング出力(7) = "NET3"
        gstrハッチング出力(8) = "ZIGZAG"
        gstrハッチング出力(9) = "DASH"
        gstrハッチング出力(10) = "BRICK"
        gstrハッチング出力(11) = "GRAVEL"
        gstrハッチング出力(12) = "HEX"
        gstrハッチング出力(13) = "STARS"
        gstrハッチング出力(14) = "SQUARE"
        gstrハッチング出力(15) = "HONEY"
        gstrハッチング出力(16) = "CROSS"
        gstrハッチング出力(17) = "DOTS"
        gstrハッチング出力(18) = "ANGLE"
    End Sub

    ''' <summary>
    ''' Uses the same index pairing as the hatch tables, for 20 entries from 0 to 19. For example,
    ''' index 19 pairs なし with _NONE, so both arrays need at least 20 elements.
    ''' </summary>
    Public Sub 矢印データ入力()
        '-------------------------------------------------------------------------------
        '   機能        矢印名を入力する
        '   備考        
        '   変更履歴    
        '-------------------------------------------------------------------------------
        gstr矢印名(0) = "塗り潰し矢印"
        gstr矢印名(1) = "空矢印"
        gstr矢印名(2) = "開矢印"
        gstr矢印名(3) = "閉矢印"
        gstr矢印名(4) = "30度開矢印"
        gstr矢印名(5) = "直角矢印"
        gstr矢印名(6) = "黒丸"
        gstr矢印名(7) = "小黒丸"
        gstr矢印名(8) = "白丸1"
        gstr矢印名(9) = "白丸2"
        gstr矢印名(10) = "空白丸"
        gstr矢印名(11) = "小空白丸"
        gstr矢印名(12) = "四角"
        gstr矢印名(13) = "塗り潰し四角"
        gstr矢印名(14) = "ティック大"
        gstr矢印名(15) = "ティック"
        gstr矢印名(16) = "塗り潰しデータム"
        gstr矢印名(17) = "空白データム"
        gstr矢印名(18) = "波形"
        gstr矢印名(19) = "なし"

        gstr矢印出力(0) = "."
        gstr矢印出力(1) = "_CLOSEDBLANK"
        gstr矢印出力(2) = "_OPEN"
        gstr矢印出力(3) = "_CLOSED"
        gstr矢印出力(4) = "_OPEN30"
        gstr矢印出力(5) = "_OPEN90"
        gstr矢印出力(6) = "_DOT"
        gstr矢印出力(7) = "_DOTSMALL"
        gstr矢印出力(8) = "_ORIGIN"
        gstr矢印出力(9) = "_ORIGIN2"
        gstr矢印出力(10) = "_DOTBLANK"
        gstr矢印出力(11) = "_SMALL"
        gstr矢印出力(12) = "_BOXBLANK"
        gstr矢印出力(13) = "_BOXFILLED"
        gstr矢印出力(14) = "_ARCHTICK"
        gstr矢印出力(15) = "_OBLIQUE"
        gstr矢印出力(16) = "_DATUMFILLED"
        gstr矢印出力(17) = "_DATUMBLANK"
        gstr矢印出力(18) = "_INTEGRAL"
        gstr矢印出力(19) = "_NONE"
    End Sub

End Module
