' Draws a complete drawing frame into a CAD session from one TM_図面枠 row chosen by the figure
' number. Each piece is built as command-line text (LINE, -MTEXT, POINT, layer settings) and sent
' to the window LthWnd through MSG送信. Every size is a fixed base value multiplied by the row's
' scale, and the outer border is placed from the given base point using a 3×3 anchor code. The
' title block at the lower right is split into stacked rows whose heights add up to the block
' height. Each text field is shrunk in 0.1 steps, measured by 文字幅計算, until it fits its cell. An
' optional parts table, notes stacked above the title block and up to eight reference points
' follow, and the function returns True only after the text style is switched back to the
' dimension style.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module bas出力
    ''' <summary>
    ''' LthWnd is passed unchanged to every MSG送信 and 文字スタイル設定 call. (sng基準X, sng基準Y) is the point
    ''' the frame is anchored to, and lng図形番号 selects the rows of both TM_図面枠 and TM_図面枠部品. Any exit
    ''' before the final assignment returns False, the default value of a Boolean function.
    ''' </summary>
    Public Function 図面枠出力(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long) As Boolean

        ' The connection is never opened here; OleDbDataAdapter.Fill opens a closed connection for
        ' the duration of the fill and closes it again.
        Dim 図枠接続 As New OleDb.OleDbConnection

        Dim adp図面枠, adp図面枠部品 As OleDb.OleDbDataAdapter

        ' Two-line flags, read from the frame row, each switch a field between one full-height
        ' line and two smaller stacked lines.
        Dim bln一本数量使用 As Boolean
        Dim bln二段作図者使用 As Boolean
        Dim bln二段検図者使用 As Boolean
        Dim bln二段自社名使用 As Boolean
        Dim bln二段製品名使用 As Boolean
        Dim bln二段設計者使用 As Boolean
        Dim bln図面向き As Boolean
        Dim bln納入仕様図使用 As Boolean
        Dim bln製作数使用 As Boolean
        Dim bln部品使用 As Boolean
        Dim bln部品向き As Boolean

        ' Anchor code from column 基準点1, 0 to 8, read in rows top/middle/bottom and columns
        ' left/centre/right; see the Select Case below.
        Dim byt基準点 As Byte
        ' Number of part rows per parts-table column before the table wraps into a new column to
        ' the left.
        Dim byt改段行数 As Byte

        Dim strコマンド As String
        Dim strコマンドプロント As String

        Dim frmダミー画面 As frmダミー

        ' Count of parts-table columns; for the side table this is the ceiling of the part count
        ' divided by byt改段行数.
        Dim int改段数 As Integer
        Dim int製作数 As Integer
        Dim int部品行数 As Integer
        Dim lng行 As Long

        Dim blnチェックフラグ1 As Boolean

        Dim drv部品 As DataRowView
        ' Both TM_図面枠 and TM_図面枠部品 are filled into this one DataSet under their own table names.
        Dim objデータセット As New DataSet

        Dim sng縮尺 As Single
        Dim sng図面横幅 As Single
        Dim sng図面縦幅 As Single
        Dim sng名称枠横幅 As Single
        Dim sng名称枠高さ As Single
        Dim sng氏名欄高さ As Single
        Dim sng社名欄高さ As Single
        Dim sng作成枠横幅 As Single
        Dim sng部品枠横幅 As Single
        Dim sng品名欄高さ As Single
        Dim sng項目幅 As Single
        Dim sng日付欄幅 As Single
        Dim sng日付見出高さ As Single
        Dim sng氏名見出幅 As Single
        Dim sng氏名欄幅 As Single
        Dim sng行間 As Single
        Dim sng部品品名幅 As Single
        Dim sng上部余白 As Single
        Dim sng注記間隔 As Single
        Dim sng品名見出移動量 As Single
        Dim sng氏名見出移動量 As Single
        Dim sng品名二段間隔 As Single
        Dim sng品名ずれ量 As Single
        Dim sng氏名二段間隔 As Single
        Dim sng品名見出文字高さ As Single
        Dim sng見出文字高さ As Single
        Dim sng品名文字高さ As Single
        Dim sng日付見出文字高さ As Single
        Dim sng日付文字高さ As Single
        Dim sng氏名文字高さ As Single
        Dim sng二段氏名文字高さ As Single
        Dim sng図番文字高さ As Single
        Dim sng社名文字高さ As Single
        Dim sng番号文字高さ As Single
        Dim sng部品文字高さ As Single
        Dim sng氏名幅 As Single
        Dim sng図番幅 As Single
        Dim sng注記文字高さ As Single
        Dim sng製作数文字高さ As Single
        Dim sng納入仕様図文字高さ As Single
        Dim sng囲み余白 As Single
        Dim sng文字余白 As Single

        Dim sng横幅 As Single
        Dim sng縦幅 As Single

        Dim sng枠左端 As Single
        Dim sng枠右端 As Single
        Dim sng枠下端 As Single
        Dim sng枠上端 As Single

        Dim sng名称枠左端 As Single
        Dim sng名称枠上端 As Single
        Dim sng名称枠中央X As Single
        Dim sng名称枠上部Y As Single

        Dim sng品名欄下 As Single
        Dim sng氏名欄下 As Single
        Dim sng相手先欄下 As Single
        Dim sng自社名欄下 As Single

        Dim sng品名見出右 As Single
        Dim sng日付欄左 As Single
        Dim sng作成見出下 As Single
        Dim sng更新見出下 As Single

        Dim sng検図者欄左 As Single
        Dim sng作図見出左 As Single
        Dim sng作図者欄左 As Single
        Dim sng設計見出左 As Single
        Dim sng設計者欄左 As Single
        Dim sng図番見出左 As Single
        Dim sng図番欄左 As Single

        Dim sng文字X As Single
        Dim sng文字Y As Single
        Dim sng文字X1 As Single
        Dim sng文字Y1 As Single
        Dim sng文字X2 As Single
        Dim sng文字Y2 As Single

        Dim sng文字高さ As Single
        Dim sng文字幅 As Single
        Dim sng実文字高さ As Single
        Dim sng文字幅率 As Single
        Dim sng許容幅 As Single

        ' Y of the current parts-table row line and of the previous one; rows are stacked upward
        ' from the table header.
        Dim sng行Y As Single
        Dim sng前行Y As Single

        Dim sng部品表幅 As Single
        Dim sng部品枠左端 As Single
        Dim sng品番右端 As Single
        Dim sng品名右端 As Single
        Dim sng数量右端 As Single
        Dim sng部品枠右端 As Single
        Dim sng部品枠下端 As Single
        Dim sng部品枠幅 As Single

        Dim str日付書式 As String
        Dim str名称 As String
        Dim str区切り As String

        Dim str図面枠作成日付 As String
        Dim str図面枠更新日付 As String
        Dim str図面枠検図者 As String
        Dim str二段図面枠検図者 As String
        Dim str図面枠作図者 As String
        Dim str二段図面枠作図者 As String
        Dim str図面枠設計者 As String
        Dim str二段図面枠設計者 As String
        Dim str図面枠品名 As String
        Dim str二段図面枠品名 As String
        Dim str図面枠図面番号 As String
        Dim str図面枠相手先 As String
        Dim str図面枠自社 As String
        Dim str二段図面枠自社 As String

        Dim str品名 As String
        Dim str備考 As String

        Dim objDV As DataView = New DataView
        Dim objDV_部品 As DataView = New DataView

        図枠接続.ConnectionString = gstr接続文字列

        ' One frame definition per figure number; the number is concatenated into the SQL text as
        ' a Long.
        adp図面枠 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠 WHERE 図形番号 = " & lng図形番号 & ";", 図枠接続)

        adp図面枠.Fill(objデータセット, "TM_図面枠")

        objDV.Table = objデータセット.Tables("TM_図面枠")

        ' An empty result means no frame row exists for the number, so nothing is drawn and the
        ' function returns False.
        If objDV.Count = 0 Then
            Result = MsgBox("図面枠テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

        ' Only the first matching row is used, even if the table holds more than one for the
        ' figure number.
        With objDV.Item(0)
            sng縮尺 = .Item("縮尺")
            bln図面向き = .Item("図面向き")
            bln部品向き = .Item("部品向き")
            byt基準点 = .Item("基準点1")
            bln納入仕様図使用 = .Item("納入仕様図使用")
            bln製作数使用 = .Item("製作数使用")
            int製作数 = .Item("製作数")
            bln一本数量使用 = .Item("一本あたり数量使用")
            ' Null text columns become empty strings; later each field is drawn only when its
            ' string is not empty.
            str図面枠品名 = VB.IIf(IsDBNull(.Item("製品名1")), "", .Item("製品名1"))
            bln二段製品名使用 = .Item("二段製品名使用")
            str二段図面枠品名 = VB.IIf(IsDBNull(.Item("製品名2")), "", .Item("製品名2"))

            ' Date separator option: 0 gives ".", 1 gives "/", and any other value gives no
            ' separator at all.
            If gstuオプション.byt図面枠日付区切り = 0 Then
                str日付書式 = "."
            ElseIf gstuオプション.byt図面枠日付区切り = 1 Then
                str日付書式 = "/"
            Else
                str日付書式 = ""
            End If

            ' With fixed digits the pattern becomes "yyyy" sep "MM" sep "dd", so month and day are
            ' zero-padded; otherwise "M" and "d" drop the leading zero.
            If gstuオプション.bln図面枠日付桁数固定 = True Then
                str日付書式 = "yyyy" & str日付書式 & "MM" & str日付書式 & "dd"
            Else
                str日付書式 = "yyyy" & str日付書式 & "M" & str日付書式 & "d"
            End If

            ' A null date leaves the string empty, so the matching date cell is left blank.
            If IsDBNull(.Item("作成日付")) Then
                str図面枠作成日付 = ""
            Else
                str図面枠作成日付 = Format(.Item("作成日付"), str日付書式)
            End If
            If IsDBNull(.Item("更新日付")) Then
                str図面枠更新日付 = ""
            Else
                str図面枠更新日付 = Format(.Item("更新日付"), str日付書式)
            End If

            str図面枠検図者 = VB.IIf(IsDBNull(.Item("検図者")), "", .Item("検図者"))
            ' Each person field has a second-line value and a flag; the second value is drawn only
            ' when its flag is set and the value is not empty.
            bln二段検図者使用 = .Item("二段検図者使用")
            str二段図面枠検図者 = VB.IIf(IsDBNull(.Item("検図者2")), "", .Item("検図者2"))
            str図面枠作図者 = VB.IIf(IsDBNull(.Item("作図者")), "", .Item("作図者"))
            bln二段作図者使用 = .Item("二段作図者使用")
            str二段図面枠作図者 = VB.IIf(IsDBNull(.Item("作図者2")), "", .Item("作図者2"))
            str図面枠設計者 = VB.IIf(IsDBNull(.Item("設計者")), "", .Item("設計者"))
            bln二段設計者使用 = .Item("二段設計者使用")
            str二段図面枠設計者 = VB.IIf(IsDBNull(.Item("設計者2")), "", .Item("設計者2"))
            str図面枠図面番号 = VB.IIf(IsDBNull(.Item("図面番号")), "", .Item("図面番号"))
            str図面枠相手先 = VB.IIf(IsDBNull(.Item("相手先")), "", .Item("相手先"))
            str図面枠自社 = VB.IIf(IsDBNull(.Item("自社名1")), "", .Item("自社名1"))
            bln二段自社名使用 = .Item("二段自社名使用")

            str二段図面枠自社 = VB.IIf(IsDBNull(.Item("自社名2")), "", .Item("自社名2"))

            sng縮尺 = .Item("縮尺")
            bln部品使用 = .Item("部品使用")

            ' The stored value is an offset: a stored 0 gives 5 rows per column and a stored 3
            ' gives 8. The sum must fit in a Byte.
            byt改段行数 = 5 + .Item("改段行数")

        End With

        ' Yields briefly and, only when input is waiting, pumps the message queue so a cancel
        ' request can set gblnキャンセル before drawing starts.
        Call SleepWait(0)

        If GetInputState() <> 0 Then Application.DoEvents()

        ' A cancel at this point exits before anything is sent or shown, returning False.
        If gblnキャンセル = True Then Exit Function


        ' Base frame size plus the per-option corrections, scaled. For example, scale 1 with no
        ' correction gives 406 × 283, and scale 2 gives 812 × 566.
        sng図面横幅 = (406.0F + gstuオプション.int図面枠横幅補正) * sng縮尺
        sng図面縦幅 = (283.0F + gstuオプション.int図面枠縦幅補正) * sng縮尺

        ' Title-block width and the height of the person-name row; the name row is always 10 units
        ' high before scaling.
        sng名称枠横幅 = 94.4F * sng縮尺
        sng氏名欄高さ = 10 * sng縮尺

        ' The block heights are chosen so the rows fill the block exactly. The single layout is 18
        ' + 10 + 10 + 10 = 48, and the two-company layout is 18 + 10 + 8 + 8 + 8 = 52.
        If bln二段自社名使用 = True Then
            sng名称枠高さ = 52 * sng縮尺
            sng社名欄高さ = 8 * sng縮尺
        Else
            sng名称枠高さ = 48 * sng縮尺
            sng社名欄高さ = 10 * sng縮尺
        End If

        ' 94.3 is the parts-table width used when the frame is portrait, and 100 is used
        ' otherwise; see the parts section.
        sng作成枠横幅 = 94.3F * sng縮尺
        sng部品枠横幅 = 100 * sng縮尺
        sng品名欄高さ = 18 * sng縮尺
        sng項目幅 = 10 * sng縮尺
        sng日付欄幅 = 20 * sng縮尺
        sng日付見出高さ = 4 * sng縮尺
        sng氏名見出幅 = 5 * sng縮尺
        sng氏名欄幅 = 10 * sng縮尺
        ' sng行間 is the height of one parts-table row and of each date cell in the date column.
        sng行間 = 5 * sng縮尺
        sng部品品名幅 = 30 * sng縮尺
        sng上部余白 = 1.5F * sng縮尺
        sng注記間隔 = 3 * sng縮尺
        ' The negative offsets place the second heading character below the first inside the same
        ' cell: 6.3 for the product-name heading and 4.5 for the name headings.
        sng品名見出移動量 = -6.3F * sng縮尺
        sng氏名見出移動量 = -4.5F * sng縮尺
        sng品名二段間隔 = 3 * sng縮尺
        sng品名ずれ量 = 5 * sng縮尺
        ' Offsets between the two lines of a two-line field: ±3 for the product name and ±2.4 for
        ' person names, both measured from the cell centre.
        sng氏名二段間隔 = 2.4F * sng縮尺
        sng品名見出文字高さ = 4.5F * sng縮尺
        sng見出文字高さ = 3.2F * sng縮尺
        sng品名文字高さ = 4 * sng縮尺
        sng日付見出文字高さ = 2.8F * sng縮尺
        sng日付文字高さ = 4 * sng縮尺
        sng氏名文字高さ = 4 * sng縮尺
        sng二段氏名文字高さ = 3.5F * sng縮尺
        sng図番文字高さ = 3.5F * sng縮尺
        sng社名文字高さ = 4 * sng縮尺
        sng番号文字高さ = 4 * sng縮尺
        sng部品文字高さ = 3 * sng縮尺
        sng氏名幅 = 9.5F * sng縮尺
        sng図番幅 = 43 * sng縮尺
        sng注記文字高さ = 3 * sng縮尺
        sng製作数文字高さ = 5 * sng縮尺
        sng納入仕様図文字高さ = 5 * sng縮尺
        ' sng囲み余白 is the gap between boxed note text and its box, and sng文字余白 is the margin
        ' subtracted from a cell width before text is fitted.
        sng囲み余白 = 0.5F * sng縮尺
        sng文字余白 = 1 * sng縮尺

        ' The dummy form stays shown while commands are sent, and every exit taken after this
        ' point closes it first.
        frmダミー画面 = New frmダミー

        frmダミー画面.Show()

        ' When bln図面向き is True, the frame is portrait and the base width and height swap roles.
        If bln図面向き = True Then
            sng横幅 = sng図面縦幅
            sng縦幅 = sng図面横幅
        Else
            sng横幅 = sng図面横幅
            sng縦幅 = sng図面縦幅
        End If

        sng枠左端 = sng基準X
        sng枠上端 = sng基準Y

        ' The base point starts as the top-left corner and is shifted by the chosen anchor. For
        ' example, code 4 on a 406 × 283 frame at (0,0) gives left −203 and top 141.5. Any value
        ' other than 0–7 is treated as 8, the bottom-right anchor.
        Select Case byt基準点

            Case 0
            Case 1
                sng枠左端 = sng枠左端 - sng横幅 * 0.5
            Case 2
                sng枠左端 = sng枠左端 - sng横幅
            Case 3
                sng枠上端 = sng枠上端 + sng縦幅 * 0.5
            Case 4
                sng枠左端 = sng枠左端 - sng横幅 * 0.5
                sng枠上端 = sng枠上端 + sng縦幅 * 0.5
            Case 5
                sng枠左端 = sng枠左端 - sng横幅
                sng枠上端 = sng枠上端 + sng縦幅 * 0.5
            Case 6
                sng枠上端 = sng枠上端 + sng縦幅
            Case 7
                sng枠左端 = sng枠左端 - sng横幅 * 0.5
                sng枠上端 = sng枠上端 + sng縦幅
            Case Else '8
                sng枠左端 = sng枠左端 - sng横幅
                sng枠上端 = sng枠上端 + sng縦幅
        End Select

        ' Y increases upward, so the bottom edge is the top minus the height; with the example
        ' above, right = 203 and bottom = −141.5.
        sng枠右端 = sng枠左端 + sng横幅
        sng枠下端 = sng枠上端 - sng縦幅

        ' The title block sits in the lower-right corner: its left edge is the frame's right edge
        ' minus its width, and its top edge is the frame's bottom edge plus its height.
        sng名称枠左端 = sng枠右端 - sng名称枠横幅
        sng名称枠上端 = sng枠下端 + sng名称枠高さ
        sng名称枠中央X = sng名称枠左端 + sng名称枠横幅 * 0.5
        ' Base Y for the notes stacked above the title block; it is raised later when a parts
        ' table is placed on top of the block.
        sng名称枠上部Y = sng名称枠上端 + sng上部余白

        ' Row bottoms, from the top: product name (18), person names (10), customer (社名欄高さ), and
        ' first own-company line (社名欄高さ). The second company line, when used, takes the remaining
        ' height down to the frame bottom.
        sng品名欄下 = sng名称枠上端 - sng品名欄高さ
        sng氏名欄下 = sng品名欄下 - sng氏名欄高さ
        sng相手先欄下 = sng氏名欄下 - sng社名欄高さ
        sng自社名欄下 = sng相手先欄下 - sng社名欄高さ

        sng品名見出右 = sng名称枠左端 + sng項目幅
        ' The date column is 20 wide at the right of the product-name row. It holds a 4-high
        ' heading, a 5-high date, another 4-high heading and a 5-high date, which fill the 18-unit
        ' row exactly.
        sng日付欄左 = sng枠右端 - sng日付欄幅
        sng作成見出下 = sng名称枠上端 - sng日付見出高さ
        sng更新見出下 = sng作成見出下 - sng日付見出高さ - sng行間

        ' The name row alternates a 5-wide heading column and a 10-wide name column three times,
        ' then a fourth heading column. The drawing-number cell takes the rest: 94.4 − 4×5 − 3×10
        ' = 44.4 before scaling.
        sng検図者欄左 = sng名称枠左端 + sng氏名見出幅
        sng作図見出左 = sng検図者欄左 + sng氏名欄幅
        sng作図者欄左 = sng作図見出左 + sng氏名見出幅
        sng設計見出左 = sng作図者欄左 + sng氏名欄幅
        sng設計者欄左 = sng設計見出左 + sng氏名見出幅
        sng図番見出左 = sng設計者欄左 + sng氏名欄幅
        sng図番欄左 = sng図番見出左 + sng氏名見出幅

        ' Optionally makes the configured layer current (-LAYER, Set) and sets the linetype scale
        ' for the lines that follow.
        If gstuオプション.bln図形線レイヤー使用 = True Then
            strコマンド = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)
            strコマンド = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If


        'メインボックス

        strコマンドプロント = "_LINE" & vbCr

        ' Each LINE command gives two points and then an extra carriage return, which ends the
        ' command after a single segment. All coordinates are written with at most four decimals.
        strコマンド = strコマンドプロント & sng枠左端.ToString("0.####") & "," & sng枠上端.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng枠上端.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)
        strコマンド = strコマンドプロント & sng枠左端.ToString("0.####") & "," & sng枠下端.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng枠下端.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)
        strコマンド = strコマンドプロント & sng枠左端.ToString("0.####") & "," & sng枠上端.ToString("0.####") & vbCr & sng枠左端.ToString("0.####") & "," & sng枠下端.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)
        strコマンド = strコマンドプロント & sng枠右端.ToString("0.####") & "," & sng枠上端.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng枠下端.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '名称欄 外枠

        strコマンド = strコマンドプロント & sng名称枠左端.ToString("0.####") & "," & sng名称枠上端.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng名称枠上端.ToString("0.####") & vbCr & vbCr
        ' Top and left edges of the title block; its right and bottom edges are shared with the
        ' outer border.
        MSG送信(LthWnd, strコマンド)
        strコマンド = strコマンドプロント & sng名称枠左端.ToString("0.####") & "," & sng名称枠上端.ToString("0.####") & vbCr & sng名称枠左端.ToString("0.####") & "," & sng枠下端.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '名称欄 横

        strコマンド = strコマンドプロント & sng名称枠左端.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & vbCr
        ' Row dividers across the full block width; the fourth divider exists only in the
        ' two-company layout.
        MSG送信(LthWnd, strコマンド)
        strコマンド = strコマンドプロント & sng名称枠左端.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)
        strコマンド = strコマンドプロント & sng名称枠左端.ToString("0.####") & "," & sng相手先欄下.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng相手先欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        If bln二段自社名使用 = True Then
            strコマンド = strコマンドプロント & sng名称枠左端.ToString("0.####") & "," & sng自社名欄下.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng自社名欄下.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)
        End If

        '作成 更新欄 横
        strコマンド = strコマンドプロント & sng日付欄左.ToString("0.####") & "," & sng作成見出下.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng作成見出下.ToString("0.####") & vbCr & vbCr
        ' Three short dividers in the date column: below the creation heading, below the creation
        ' date (5 lower), and below the update heading.
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng日付欄左.ToString("0.####") & "," & (sng作成見出下 - sng行間).ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & (sng作成見出下 - sng行間).ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng日付欄左.ToString("0.####") & "," & sng更新見出下.ToString("0.####") & vbCr & sng枠右端.ToString("0.####") & "," & sng更新見出下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '品名欄 縦

        strコマンド = strコマンドプロント & sng品名見出右.ToString("0.####") & "," & sng名称枠上端.ToString("0.####") & vbCr & sng品名見出右.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & vbCr
        ' Vertical lines closing the product-name heading column on the left and the date column
        ' on the right, spanning only the product-name row.
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng日付欄左.ToString("0.####") & "," & sng名称枠上端.ToString("0.####") & vbCr & sng日付欄左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '氏名欄 縦

        strコマンド = strコマンドプロント & sng検図者欄左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng検図者欄左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        ' Seven vertical dividers of the name row, spanning from the product-name row bottom down
        ' to the name-row bottom.
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng作図見出左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng作図見出左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng作図者欄左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng作図者欄左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng設計見出左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng設計見出左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng設計者欄左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng設計者欄左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng図番見出左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng図番見出左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = strコマンドプロント & sng図番欄左.ToString("0.####") & "," & sng品名欄下.ToString("0.####") & vbCr & sng図番欄左.ToString("0.####") & "," & sng氏名欄下.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        ' The frame text style must be current before any MTEXT is sent; if it cannot be set, the
        ' function closes the form and returns False without writing text.
        blnチェックフラグ1 = 文字スタイル設定(LthWnd, gconスタイル_図面枠)

        If blnチェックフラグ1 = False Then
            frmダミー画面.Close()
            Exit Function
        End If

        '名称欄 見出し

        sng文字X = sng名称枠左端 + sng項目幅 * 0.5
        ' Each two-character heading is split into two MTEXT objects with bottom-centre
        ' justification. The second object is moved down by the heading offset so the characters
        ' read top to bottom.
        sng文字Y = sng名称枠上端 - sng品名欄高さ * 0.5

        ' -MTEXT sequence: insertion point, J then the justification, H then the height, the same
        ' point again as the opposite corner, the text, and a blank line to finish. Giving the
        ' same point twice leaves a zero-width box, so the text does not wrap.
        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng品名見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "品" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        sng文字Y1 = sng文字Y + sng品名見出移動量

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng品名見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "名" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        ''作成行
        sng文字X = sng枠右端 - sng日付欄幅 * 0.5
        ' Creation heading is centred in the top 4-unit strip of the date column.
        sng文字Y = sng名称枠上端 - sng日付見出高さ * 0.5
        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng日付見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "作 成" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '更新行

        sng文字Y = sng更新見出下 + sng日付見出高さ * 0.5

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng日付見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "更 新" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '検図欄
        sng文字X = sng名称枠左端 + sng氏名見出幅 * 0.5
        ' sng文字Y is the centre of the name row; sng文字Y1 is lower by the heading offset and is
        ' shared by all four name headings.
        sng文字Y = sng品名欄下 - sng氏名欄高さ * 0.5

        sng文字Y1 = sng文字Y + sng氏名見出移動量

        ' When the checker option is off, the first heading column shows an alternate pair of
        ' characters instead of the checker heading; the field below is still drawn from the 検図者
        ' column.
        If gstuオプション.bln検図者使用 = False Then
            str名称 = "尺"
        Else
            str名称 = "検"
        End If

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str名称 & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        If gstuオプション.bln検図者使用 = False Then
            str名称 = "度"
        Else
            str名称 = "図"
        End If

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & str名称 & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        ''作図欄

        sng文字X = sng作図見出左 + sng氏名見出幅 * 0.5

        ' Heading columns are 5 wide, so each heading's X is its column's left edge plus 2.5
        ' units, scaled.
        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "作" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "図" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '設計欄

        sng文字X = sng設計見出左 + sng氏名見出幅 * 0.5

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "設" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "計" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        '図番欄

        sng文字X = sng図番見出左 + sng氏名見出幅 * 0.5

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "図" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)

        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "番" & vbCr & vbCr
        MSG送信(LthWnd, strコマンド)


        ''品名
        sng文字X = sng名称枠左端 + sng項目幅 + (sng名称枠横幅 - sng項目幅 - sng日付欄幅) * 0.5
        ' The product name is centred between the heading column and the date column. At scale 1
        ' its centre X is left + 10 + 32.2, and it may use 94.4 − 10 − 20 − 1 = 63.4 units of
        ' width.
        sng文字Y = sng名称枠上端 - sng品名欄高さ * 0.5

        If str図面枠品名 <> "" Then

            sng文字高さ = sng品名文字高さ
            sng文字X1 = sng文字X
            sng文字Y1 = sng文字Y

            ' In two-line mode, the first line is raised 3 units above the row centre and the
            ' second line is lowered by the same amount.
            If bln二段製品名使用 = True Then sng文字Y1 = sng文字Y + sng品名二段間隔

            sng許容幅 = sng名称枠横幅 - sng項目幅 - sng日付欄幅 - sng文字余白

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠品名)

            ' A fitting first line in two-line mode keeps full height and is shifted left so the
            ' two lines are staggered. The shift is 5 units, or half the spare width if that is
            ' smaller. For example, 63.4 allowed and 60 wide gives 1.7, and 40 wide gives 5.
            If sng文字幅 <= sng許容幅 And bln二段製品名使用 Then
                If (sng許容幅 - sng文字幅) * 0.5 - sng品名ずれ量 < 0 Then
                    sng文字X1 = sng文字X - (sng許容幅 - sng文字幅) * 0.5
                Else
                    sng文字X1 = sng文字X - sng品名ずれ量
                End If
            Else
                ' In every other case this loop lowers the height by 0.1 until the measured width
                ' fits. A single line that already fits leaves the loop at once.
                Do Until sng文字幅 <= sng許容幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠品名)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & str図面枠品名 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        '二段品名
        If bln二段製品名使用 And str二段図面枠品名 <> "" Then

            ' If a first line was drawn, the second starts from that line's possibly reduced
            ' height, so it is never taller than the first.
            If str図面枠品名 = "" Then sng文字高さ = sng品名文字高さ

            sng文字X1 = sng文字X
            sng文字Y1 = sng文字Y - sng品名二段間隔

            sng許容幅 = sng名称枠横幅 - sng項目幅 - sng日付欄幅 - sng文字余白

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠品名)

            ' The second line is staggered the opposite way, to the right, by the same rule of 5
            ' units or half the spare width.
            If sng文字幅 <= sng許容幅 Then
                If (sng許容幅 - sng文字幅) * 0.5 - sng品名ずれ量 < 0 Then
                    sng文字X1 = sng文字X + (sng許容幅 - sng文字幅) * 0.5
                Else
                    sng文字X1 = sng文字X + sng品名ずれ量
                End If
            Else
                Do Until sng文字幅 <= sng許容幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠品名)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & str二段図面枠品名 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ''作成日付

        If str図面枠作成日付 <> "" Then

            ' Creation date is centred in the 5-unit cell under its heading.
            sng文字X = sng枠右端 - sng日付欄幅 * 0.5
            sng文字Y = sng作成見出下 - sng行間 * 0.5

            sng文字高さ = sng日付文字高さ
            ' The date allowance is the column width minus a fixed 1, a value that is not
            ' multiplied by the scale.
            sng許容幅 = sng日付欄幅 - 1

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠作成日付)

            ' Dates are drawn at 0.8 width (the \W0.8; code below), so the fit test uses 80% of
            ' the measured width. For example, a measured 25 at height 4 counts as 20, which is
            ' over 19, so the height drops.
            Do Until sng文字幅 * 0.8F <= sng許容幅
                sng文字高さ = sng文字高さ - 0.1
                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠作成日付)
            Loop

            ' \W0.8; is an MTEXT inline width factor that applies to the whole date string.
            strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str図面枠作成日付 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ''更新日付

        If str図面枠更新日付 <> "" Then

            sng文字X = sng枠右端 - sng日付欄幅 * 0.5
            sng文字Y = sng更新見出下 - sng行間 * 0.5

            sng文字高さ = sng日付文字高さ
            sng許容幅 = sng日付欄幅 - 1

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠更新日付)

            Do Until sng文字幅 * 0.8F <= sng許容幅
                sng文字高さ = sng文字高さ - 0.1
                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠更新日付)
            Loop

            strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str図面枠更新日付 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If


        ''検図者

        sng文字Y = sng品名欄下 - sng氏名欄高さ * 0.5
        ' Centre of the checker name cell; sng文字Y is reused below for the drawer, designer and
        ' drawing-number cells in the same row.
        sng文字X = sng検図者欄左 + sng氏名欄幅 * 0.5

        If str図面枠検図者 <> "" Then

            sng文字X1 = sng文字X
            sng文字Y1 = sng文字Y
            ' Names may use 9.5 − 1 = 8.5 units. Shrinking starts only above 8.5, but each loop
            ' stops once the width is at most 9.5.
            sng許容幅 = sng氏名幅 - 1
            sng文字高さ = sng氏名文字高さ

            ' With the checker option off, one MTEXT holds both names. They share one height,
            ' shrunk first for the first name and then further for the second if needed.
            If gstuオプション.bln検図者使用 = False Then

                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠検図者)

                If sng文字幅 > sng許容幅 Then
                    Do Until sng文字幅 <= sng氏名幅
                        sng文字高さ = sng文字高さ - 0.1
                        sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠検図者)
                    Loop
                End If

                If bln二段検図者使用 = True Then
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠検図者)

                    If sng文字幅 > sng許容幅 Then
                        Do Until sng文字幅 <= sng氏名幅
                            sng文字高さ = sng文字高さ - 0.1
                            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠検図者)
                        Loop
                    End If
                End If

                strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr

                If bln二段検図者使用 = True Then
                    ' \S stacks the two names in one object. "#" is used when both are single
                    ' characters, and "/" otherwise; both are MTEXT stack separators. \A1; sets
                    ' centre alignment for the stacked text.
                    If str図面枠検図者.Length = 1 And str二段図面枠検図者.Length = 1 Then
                        str区切り = "#"
                    Else
                        str区切り = "/"
                    End If
                    strコマンド = strコマンド & "\A1;\S" & str図面枠検図者 & str区切り & str二段図面枠検図者 & ";" & vbCr & vbCr
                Else
                    strコマンド = strコマンド & "\A1;" & str図面枠検図者 & vbCr & vbCr
                End If

                MSG送信(LthWnd, strコマンド)

            Else

                ' With the checker option on and two-line mode, the first name moves up 2.4 units
                ' and uses the smaller two-line height. The second name is drawn separately below.
                If gstuオプション.bln検図者使用 And bln二段検図者使用 Then
                    sng文字Y1 = sng文字Y + sng氏名二段間隔
                    sng文字高さ = sng二段氏名文字高さ
                End If

                ' Names drawn with the 0.8 width factor are fitted on 80% of their measured width,
                ' the same as dates.
                sng文字幅率 = 0.8F

                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠検図者)

                If sng文字幅 * sng文字幅率 > sng許容幅 Then
                    Do Until sng文字幅 * sng文字幅率 <= sng氏名幅
                        sng文字高さ = sng文字高さ - 0.1
                        sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠検図者)
                    Loop
                End If

                strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str図面枠検図者 & vbCr & vbCr
                MSG送信(LthWnd, strコマンド)

            End If

        End If


        ' The second checker name is drawn only on the option-on path; on the option-off path it
        ' is already inside the stacked text above.
        If gstuオプション.bln検図者使用 And bln二段検図者使用 And str二段図面枠検図者 <> "" Then
            sng文字X1 = sng文字X
            sng文字Y1 = sng文字Y - sng氏名二段間隔
            sng文字高さ = sng二段氏名文字高さ
            sng許容幅 = sng氏名幅 - 1
            sng文字幅率 = 0.8F

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠検図者)

            If sng文字幅 * sng文字幅率 > sng許容幅 Then
                Do Until sng文字幅 * sng文字幅率 <= sng氏名幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠検図者)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str二段図面枠検図者 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If


        ''作図者

        sng文字X = sng作図者欄左 + sng氏名欄幅 * 0.5

        ' Drawer and designer cells follow one pattern: the first line is at the cell centre, or
        ' 2.4 higher at 3.5 height in two-line mode. The second line is 2.4 lower and fitted on
        ' its own.
        If str図面枠作図者 <> "" Then

            sng文字X1 = sng文字X

            If bln二段作図者使用 = True Then
                sng文字Y1 = sng文字Y + sng氏名二段間隔
                sng文字高さ = sng二段氏名文字高さ
            Else
                sng文字Y1 = sng文字Y
                sng文字高さ = sng氏名文字高さ
            End If

            sng許容幅 = sng氏名幅 - 1
            sng文字幅率 = 0.8F

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠作図者)

            If sng文字幅 * sng文字幅率 > sng許容幅 Then
                Do Until sng文字幅 * sng文字幅率 <= sng氏名幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠作図者)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str図面枠作図者 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If


        ' The second line starts again at the two-line height rather than reusing the first line's
        ' reduced height, so both lines are fitted separately.
        If bln二段作図者使用 And str二段図面枠作図者 <> "" Then
            sng文字X1 = sng文字X
            sng文字Y1 = sng文字Y - sng氏名二段間隔
            sng文字高さ = sng二段氏名文字高さ
            sng許容幅 = sng氏名幅 - 1
            sng文字幅率 = 0.8F

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠作図者)

            If sng文字幅 * sng文字幅率 > sng許容幅 Then
                Do Until sng文字幅 * sng文字幅率 <= sng氏名幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠作図者)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str二段図面枠作図者 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If


        ''設計者

        sng文字X = sng設計者欄左 + sng氏名欄幅 * 0.5

        If str図面枠設計者 <> "" Then

            sng文字X1 = sng文字X

            If bln二段設計者使用 = True Then
                sng文字Y1 = sng文字Y + sng氏名二段間隔
                sng文字高さ = sng二段氏名文字高さ
            Else
                sng文字Y1 = sng文字Y
                sng文字高さ = sng氏名文字高さ
            End If

            sng許容幅 = sng氏名幅 - 1
            sng文字幅率 = 0.8F

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠設計者)

            If sng文字幅 * sng文字幅率 > sng許容幅 Then
                Do Until sng文字幅 * sng文字幅率 <= sng氏名幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠設計者)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str図面枠設計者 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        If bln二段設計者使用 And str二段図面枠設計者 <> "" Then
            sng文字X1 = sng文字X
            sng文字Y1 = sng文字Y - sng氏名二段間隔
            sng文字高さ = sng二段氏名文字高さ
            sng許容幅 = sng氏名幅 - 1
            sng文字幅率 = 0.8F

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠設計者)

            If sng文字幅 * sng文字幅率 > sng許容幅 Then
                Do Until sng文字幅 * sng文字幅率 <= sng氏名幅
                    sng文字高さ = sng文字高さ - 0.1
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠設計者)
                Loop
            End If

            strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "\W" & (0.8F).ToString("0.####") & ";" & str二段図面枠設計者 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ''図面番号

        If str図面枠図面番号 <> "" Then

            ' Centre of the drawing-number cell: its left edge plus half of 94.4 − 4×5 − 3×10 =
            ' 44.4 units, scaled. The text may use 43 − 1 = 42 units.
            sng文字X = sng図番欄左 + (sng名称枠横幅 - sng氏名見出幅 * 4 - sng氏名欄幅 * 3) * 0.5
            sng文字高さ = sng図番文字高さ
            sng許容幅 = sng図番幅 - 1

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠図面番号)

            Do Until sng文字幅 <= sng許容幅
                sng文字高さ = sng文字高さ - 0.1
                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠図面番号)
            Loop

            strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str図面枠図面番号 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ''相手先
        If str図面枠相手先 <> "" Then

            ' A non-empty honorific option is appended after a space before the width is measured,
            ' so the fit covers the full string.
            If gstuオプション.str相手先敬称 <> "" Then
                str図面枠相手先 = str図面枠相手先 & " " & gstuオプション.str相手先敬称
            End If

            sng文字X = sng名称枠左端 + sng名称枠横幅 * 0.5
            sng文字Y = sng氏名欄下 - sng社名欄高さ * 0.5

            sng文字高さ = sng社名文字高さ
            ' Company lines may use the whole block width less the text margin: 93.4 units at
            ' scale 1.
            sng許容幅 = sng名称枠横幅 - sng文字余白

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠相手先)

            Do Until sng文字幅 <= sng許容幅
                sng文字高さ = sng文字高さ - 0.1
                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠相手先)
            Loop

            strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str図面枠相手先 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If


        ''自社名 1
        If str図面枠自社 <> "" Then

            sng文字X = sng名称枠左端 + sng名称枠横幅 * 0.5
            ' The first company line is centred in the row below the customer row; in the single
            ' layout this row reaches the frame bottom.
            sng文字Y = sng相手先欄下 - sng社名欄高さ * 0.5

            sng文字高さ = sng社名文字高さ
            sng許容幅 = sng名称枠横幅 - sng文字余白

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠自社)

            Do Until sng文字幅 <= sng許容幅
                sng文字高さ = sng文字高さ - 0.1
                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str図面枠自社)
            Loop

            strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str図面枠自社 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ''自社名 2
        If bln二段自社名使用 And str二段図面枠自社 <> "" Then

            sng文字X = sng名称枠左端 + sng名称枠横幅 * 0.5
            ' The second company line fills the last 8-unit row, which ends at the frame bottom.
            sng文字Y = sng自社名欄下 - sng社名欄高さ * 0.5

            sng文字高さ = sng社名文字高さ
            sng許容幅 = sng名称枠横幅 - sng文字余白

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠自社)

            Do Until sng文字幅 <= sng許容幅
                sng文字高さ = sng文字高さ - 0.1
                sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str二段図面枠自社)
            Loop

            strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str二段図面枠自社 & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ' Second cancel point, after the title block is complete and before any parts rows are
        ' read.
        Call SleepWait(0)

        If GetInputState() <> 0 Then Application.DoEvents()

        If gblnキャンセル = True Then
            frmダミー画面.Close()
            Exit Function
        End If

        If bln部品使用 = True Then

            '部品欄

            adp図面枠部品 = New OleDb.OleDbDataAdapter("SELECT * FROM TM_図面枠部品 WHERE 図形番号 = " & lng図形番号 & ";", 図枠接続)

            ' Parts rows are loaded only when the frame row enables them, and they use the same
            ' connection and DataSet.
            adp図面枠部品.Fill(objデータセット, "TM_図面枠部品")

            objDV_部品.Table = objデータセット.Tables("TM_図面枠部品")
            ' Rows are ordered by the 番号 field, so later column breaks depend on 番号 values rather
            ' than on row positions.
            objDV_部品.Sort = "番号"

            ' With no part rows nothing is drawn for the table, but the per-roll note below can
            ' still be written.
            If objDV_部品.Count > 0 Then

                int部品行数 = objDV_部品.Count

                ' bln部品向き False puts the table to the left of the title block, starting at the
                ' frame bottom. True puts a single table column on top of the block, with the same
                ' width.
                If bln部品向き = False Then

                    If bln図面向き = True Then
                        sng部品表幅 = sng作成枠横幅
                    Else
                        sng部品表幅 = sng部品枠横幅
                    End If

                    sng部品枠幅 = sng部品表幅
                    sng部品枠左端 = sng名称枠左端 - sng部品枠幅
                    sng部品枠下端 = sng枠下端

                    ' Number of columns is the ceiling of count / rows. For example, 23 parts with
                    ' 10 rows per column gives Int(2.3) = 2, and 2×10 < 23 raises it to 3.
                    int改段数 = CInt(Int(int部品行数 / byt改段行数))

                    If int改段数 * byt改段行数 < int部品行数 Then int改段数 = int改段数 + 1

                    ' The first column's height is capped at one column's worth of rows; later
                    ' columns recompute their own counts in the loop.
                    If int部品行数 > byt改段行数 Then int部品行数 = byt改段行数

                Else

                    sng部品枠幅 = sng名称枠横幅
                    sng部品枠左端 = sng名称枠左端
                    sng部品枠下端 = sng名称枠上端

                    ' The table on top of the title block never wraps, so all parts go in one
                    ' column.
                    int改段数 = 1

                    ' Raises the note base above the on-top table: rows plus its header row, times
                    ' 5, plus the 1.5 margin.
                    sng名称枠上部Y = sng名称枠上端 + (int部品行数 + 1) * sng行間 + sng上部余白

                End If

                ' Column layout: number 10, product name 30, quantity 10, and remarks taking the
                ' rest of the table width.
                sng品番右端 = sng部品枠左端 + sng項目幅
                sng品名右端 = sng品番右端 + sng部品品名幅
                sng数量右端 = sng品名右端 + sng項目幅
                sng部品枠右端 = sng部品枠左端 + sng部品枠幅

                ' First pass draws only the frame of each column: the vertical lines, the header
                ' divider and the header labels. Each column is placed one table width further
                ' left than the one before.
                For lng行 = 1 To int改段数

                    ' Column top: one 5-unit row per part plus the header row above the bottom
                    ' edge; the table grows upward from its header.
                    sng行Y = sng部品枠下端 + (int部品行数 + 1) * sng行間

                    ' The left edge line is sent for every column in landscape, but only for the
                    ' first column in portrait.
                    If Not bln図面向き Or lng行 = 1 Then

                        strコマンド = strコマンドプロント & sng部品枠左端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                        & sng部品枠左端.ToString("0.####") & "," & sng部品枠下端.ToString("0.####") & vbCr & vbCr
                        MSG送信(LthWnd, strコマンド)

                    End If

                    strコマンド = strコマンドプロント & sng品番右端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                    & sng品番右端.ToString("0.####") & "," & sng部品枠下端.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    strコマンド = strコマンドプロント & sng品名右端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                    & sng品名右端.ToString("0.####") & "," & sng部品枠下端.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    strコマンド = strコマンドプロント & sng数量右端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                    & sng数量右端.ToString("0.####") & "," & sng部品枠下端.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    strコマンド = strコマンドプロント & sng部品枠右端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                    & sng部品枠右端.ToString("0.####") & "," & sng部品枠下端.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    ' The header is the bottom row of each column, and this divider closes it on
                    ' top.
                    sng行Y = sng部品枠下端 + sng行間

                    strコマンド = strコマンドプロント & sng部品枠左端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                    & sng部品枠右端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    sng文字Y = sng行Y - sng行間 * 0.5
                    sng文字X = sng部品枠左端 + sng項目幅 * 0.5

                    strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "品番" & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    sng文字X = sng品番右端 + sng部品品名幅 * 0.5

                    strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "品　名" & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    sng文字X = sng品名右端 + sng項目幅 * 0.5

                    strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "数量" & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    '備考

                    sng文字X = sng数量右端 + (sng部品枠幅 - sng項目幅 * 2 - sng部品品名幅) * 0.5

                    strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng見出文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "備　考" & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    ' Moves the geometry one table width left for the next column.
                    sng部品枠左端 = sng部品枠左端 - sng部品枠幅
                    sng品番右端 = sng部品枠左端 + sng項目幅
                    sng品名右端 = sng品番右端 + sng部品品名幅
                    sng数量右端 = sng品名右端 + sng項目幅
                    sng部品枠右端 = sng部品枠左端 + sng部品枠幅

                    ' Rows left for the next column after lng行 full columns, capped at one column.
                    ' For example, 23 parts and 10 rows give 13 and then 3.
                    int部品行数 = objDV_部品.Count - lng行 * byt改段行数

                    If int部品行数 > byt改段行数 Then int部品行数 = byt改段行数

                    Call SleepWait(0)

                    If GetInputState() <> 0 Then Application.DoEvents()

                    ' Cancel is checked after each column frame; the form is closed before
                    ' returning False.
                    If gblnキャンセル = True Then
                        frmダミー画面.Close()
                        Exit Function
                    End If

                Next lng行

                ' The first-pass loop has moved the geometry left, so the first column's position
                ' is restored before rows are filled.
                If bln部品向き = True Then
                    sng部品枠幅 = sng名称枠横幅
                    sng部品枠左端 = sng名称枠左端
                Else
                    sng部品枠幅 = sng部品表幅
                    sng部品枠左端 = sng名称枠左端 - sng部品枠幅
                End If

                sng品番右端 = sng部品枠左端 + sng項目幅
                sng品名右端 = sng品番右端 + sng部品品名幅
                sng数量右端 = sng品名右端 + sng項目幅
                sng部品枠右端 = sng部品枠左端 + sng部品枠幅

                ' Row lines start from the top of the header row.
                sng前行Y = sng部品枠下端 + sng行間

                For lng行 = 0 To objDV_部品.Count - 1

                    drv部品 = objDV_部品.Item(lng行)

                    str品名 = VB.IIf(IsDBNull(drv部品("品名")), "", drv部品("品名"))
                    str備考 = VB.IIf(IsDBNull(drv部品("備考")), "", drv部品("備考"))

                    ' Side-table wrapping is driven by the 番号 value. With 10 rows, 番号 11 starts
                    ' the second column and 21 the third; the position shifts left and the row Y
                    ' restarts at the header top.
                    If Not bln部品向き AndAlso (drv部品("番号") = byt改段行数 + 1 Or drv部品("番号") = byt改段行数 * 2 + 1) Then
                        sng部品枠左端 = sng部品枠左端 - sng部品枠幅
                        sng品番右端 = sng部品枠左端 + sng項目幅
                        sng品名右端 = sng品番右端 + sng部品品名幅
                        sng数量右端 = sng品名右端 + sng項目幅
                        sng部品枠右端 = sng部品枠左端 + sng部品枠幅
                        sng前行Y = sng枠下端 + sng行間
                    End If

                    ' Each part row is 5 units above the previous one, and its top line spans the
                    ' full column width.
                    sng行Y = sng前行Y + sng行間

                    strコマンド = strコマンドプロント & sng部品枠左端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr _
                    & sng部品枠右端.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    sng文字Y = sng行Y - sng行間 * 0.5
                    sng文字X = sng部品枠左端 + sng項目幅 * 0.5

                    ' The 番号 value is written into the number cell exactly as stored in the field.
                    strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng番号文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & drv部品("番号") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    If str品名 <> "" Then

                        sng文字X = sng品番右端 + sng部品品名幅 * 0.5
                        sng文字高さ = sng部品文字高さ
                        ' Product names fit the 30-unit column less the text margin, shrinking
                        ' from height 3.
                        sng許容幅 = sng部品品名幅 - sng文字余白

                        sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str品名)

                        Do Until sng文字幅 <= sng許容幅
                            sng文字高さ = sng文字高さ - 0.1
                            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str品名)
                        Loop

                        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str品名 & vbCr & vbCr
                        MSG送信(LthWnd, strコマンド)

                    End If

                    sng文字X = sng品名右端 + sng項目幅 * 0.5
                    sng文字高さ = sng番号文字高さ

                    ' The quantity is fitted on Str(), which adds a leading space for non-negative
                    ' numbers. The drawn text is the raw field value.
                    sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, Str(drv部品("数量")))
                    sng許容幅 = sng項目幅 - sng文字余白

                    Do Until sng文字幅 <= sng許容幅
                        sng文字高さ = sng文字高さ - 0.1
                        sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, Str(drv部品("数量")))
                    Loop

                    strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & drv部品("数量") & vbCr & vbCr
                    MSG送信(LthWnd, strコマンド)

                    If str備考 <> "" Then

                        sng文字X = sng数量右端 + (sng部品枠幅 - sng項目幅 * 2 - sng部品品名幅) * 0.5
                        sng文字高さ = sng部品文字高さ
                        ' The remarks allowance is whatever width is left after the number,
                        ' product name and quantity columns, minus the margin.
                        sng許容幅 = sng部品枠幅 - sng項目幅 * 2 - sng部品品名幅 - sng文字余白

                        sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str備考)

                        Do Until sng文字幅 <= sng許容幅
                            sng文字高さ = sng文字高さ - 0.1
                            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng文字高さ, str備考)
                        Loop

                        strコマンド = "-MTEXT" & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & "J" & vbCr & "MC" & vbCr & "H" & vbCr & sng文字高さ.ToString("0.####") & vbCr & sng文字X.ToString("0.####") & "," & sng文字Y.ToString("0.####") & vbCr & str備考 & vbCr & vbCr
                        MSG送信(LthWnd, strコマンド)

                    End If

                    ' This row's top becomes the base for the next row.
                    sng前行Y = sng行Y

                    Call SleepWait(0)

                    If GetInputState() <> 0 Then Application.DoEvents()

                    If gblnキャンセル = True Then
                        frmダミー画面.Close()
                        Exit Function
                    End If

                Next lng行

            End If

            ''-- 一本あたり数量の注記

            If bln一本数量使用 = True Then

                ' The per-roll note goes above the on-top table at the raised note base. For a
                ' side table, it is centred over the first column.
                If bln部品向き = True Then
                    sng文字X1 = sng名称枠中央X
                    sng文字Y1 = sng名称枠上部Y
                Else
                    sng文字X1 = sng名称枠左端 - sng部品表幅 * 0.5

                    int部品行数 = objDV_部品.Count

                    ' For placing the note, the side table is counted as at most one column high.
                    If int部品行数 > byt改段行数 Then int部品行数 = byt改段行数

                    ' The note's bottom sits 1.5 units above the first column's top; with 10 rows
                    ' at scale 1 that is 56.5 above the frame bottom.
                    sng文字Y1 = sng枠下端 + (int部品行数 + 1) * sng行間 + sng上部余白
                End If

                ' Bottom-centre justification makes the given Y the text baseline, so the note
                ' sits just above the table.
                strコマンド = "-MTEXT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng注記文字高さ.ToString("0.####") & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & "下記数量はロール１本あたりの数量を示す" & vbCr & vbCr
                MSG送信(LthWnd, strコマンド)

            End If

        End If

        ' The notes over the title block stack upward from this Y, and each one advances it by the
        ' height it used.
        sng行Y = sng名称枠上部Y

        ' Only the per-roll note placed over the title block pushes the stack up, by its measured
        ' height plus 3 units. Otherwise the start is the block top plus 3, since the 1.5 margin
        ' is removed again.
        If bln部品使用 And bln部品向き And bln一本数量使用 Then
            sng実文字高さ = 文字高さ計算(gconスタイル_図面枠, sng注記文字高さ, "下記数量はロール１本あたりの数量を示す")
            sng行Y = sng行Y + sng実文字高さ + sng注記間隔
        Else
            sng行Y += sng注記間隔 - sng上部余白
        End If

        '納入仕様図
        If bln納入仕様図使用 = True Then

            ' Text centred on the title block's middle X with its baseline at sng行Y.
            strコマンド = "-MTEXT" & vbCr & sng名称枠中央X.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng納入仕様図文字高さ.ToString("0.####") & vbCr & sng名称枠中央X.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & "納入仕様図" & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            ' Measured width and height of the text at this size give the box size.
            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng納入仕様図文字高さ, "納入仕様図")
            sng実文字高さ = 文字高さ計算(gconスタイル_図面枠, sng納入仕様図文字高さ, "納入仕様図")

            ' Box of four separate lines, 0.5 outside the text on each side: bottom at baseline −
            ' 0.5 and top at baseline + height + 0.5.
            sng文字X1 = sng名称枠中央X - sng文字幅 * 0.5 - sng囲み余白
            sng文字Y1 = sng行Y - sng囲み余白
            sng文字X2 = sng名称枠中央X + sng文字幅 * 0.5 + sng囲み余白
            sng文字Y2 = sng行Y - sng囲み余白

            strコマンド = strコマンドプロント & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & sng文字X2.ToString("0.####") & "," & sng文字Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            sng文字X1 = sng名称枠中央X - sng文字幅 * 0.5 - sng囲み余白
            sng文字Y1 = sng行Y + sng実文字高さ + sng囲み余白
            sng文字X2 = sng名称枠中央X + sng文字幅 * 0.5 + sng囲み余白
            sng文字Y2 = sng行Y + sng実文字高さ + sng囲み余白

            strコマンド = strコマンドプロント & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & sng文字X2.ToString("0.####") & "," & sng文字Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            sng文字X1 = sng名称枠中央X - sng文字幅 * 0.5 - sng囲み余白
            sng文字Y1 = sng行Y + sng実文字高さ + sng囲み余白
            sng文字X2 = sng名称枠中央X - sng文字幅 * 0.5 - sng囲み余白
            sng文字Y2 = sng行Y - sng囲み余白

            strコマンド = strコマンドプロント & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & sng文字X2.ToString("0.####") & "," & sng文字Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            sng文字X1 = sng名称枠中央X + sng文字幅 * 0.5 + sng囲み余白
            sng文字Y1 = sng行Y + sng実文字高さ + sng囲み余白
            sng文字X2 = sng名称枠中央X + sng文字幅 * 0.5 + sng囲み余白
            sng文字Y2 = sng行Y - sng囲み余白

            strコマンド = strコマンドプロント & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & sng文字X2.ToString("0.####") & "," & sng文字Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            ' Next note starts 3 units above this text's measured top.
            sng行Y = sng行Y + sng実文字高さ + sng注記間隔
        End If

        '製作数量
        If bln製作数使用 = True Then

            ' The quantity text joins the label, the integer from 製作数 and the unit into one
            ' string, centred like the notes above.
            strコマンド = "-MTEXT" & vbCr & sng名称枠中央X.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & "J" & vbCr & "BC" & vbCr & "H" & vbCr & sng製作数文字高さ.ToString("0.####") & vbCr & sng名称枠中央X.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & "製作数" & int製作数 & "本" & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            sng文字幅 = 文字幅計算(gconスタイル_図面枠, sng製作数文字高さ, "製作数" & int製作数 & "本")
            sng実文字高さ = 文字高さ計算(gconスタイル_図面枠, sng製作数文字高さ, "製作数" & int製作数 & "本")

            ' Two lines the width of the text, one on the baseline and one 0.5 below it, underline
            ' the quantity.
            sng文字X1 = sng名称枠中央X - sng文字幅 * 0.5
            sng文字X2 = sng名称枠中央X + sng文字幅 * 0.5

            strコマンド = strコマンドプロント & sng文字X1.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & sng文字X2.ToString("0.####") & "," & sng行Y.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

            sng文字X1 = sng名称枠中央X - sng文字幅 * 0.5
            sng文字Y1 = sng行Y - sng囲み余白
            sng文字X2 = sng名称枠中央X + sng文字幅 * 0.5
            sng文字Y2 = sng行Y - sng囲み余白

            strコマンド = strコマンドプロント & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr & sng文字X2.ToString("0.####") & "," & sng文字Y2.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strコマンド)

        End If

        ''基準点
        If gstuオプション.bln点出力(0) = True Then
            ' bln点出力 indexes: 0 top-left, 1 top-middle, 2 top-right, 3 left-middle, 4
            ' right-middle, 5 bottom-left, 6 bottom-middle, 7 bottom-right. Each point is pushed
            ' outward by the side offsets. Index 4 here is right-middle, not the centre as in the
            ' anchor codes.
            sng文字X1 = sng枠左端 - gstuオプション.sng左幅
            sng文字Y1 = sng枠上端 + gstuオプション.sng上幅
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(1) = True Then
            ' Middle points use the frame's own centre on that axis and receive no offset along
            ' it.
            sng文字X1 = sng枠左端 + sng横幅 * 0.5
            sng文字Y1 = sng枠上端 + gstuオプション.sng上幅
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(2) = True Then
            sng文字X1 = sng枠右端 + gstuオプション.sng右幅
            sng文字Y1 = sng枠上端 + gstuオプション.sng上幅
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(3) = True Then
            sng文字X1 = sng枠左端 - gstuオプション.sng左幅
            sng文字Y1 = sng枠上端 - sng縦幅 * 0.5
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(4) = True Then
            sng文字X1 = sng枠右端 + gstuオプション.sng右幅
            sng文字Y1 = sng枠上端 - sng縦幅 * 0.5
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(5) = True Then
            sng文字X1 = sng枠左端 - gstuオプション.sng左幅
            sng文字Y1 = sng枠下端 - gstuオプション.sng下幅
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(6) = True Then
            sng文字X1 = sng枠左端 + sng横幅 * 0.5
            sng文字Y1 = sng枠下端 - gstuオプション.sng下幅
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If
        If gstuオプション.bln点出力(7) = True Then
            sng文字X1 = sng枠右端 + gstuオプション.sng右幅
            sng文字Y1 = sng枠下端 - gstuオプション.sng下幅
            strコマンド = "_POINT" & vbCr & sng文字X1.ToString("0.####") & "," & sng文字Y1.ToString("0.####") & vbCr
            MSG送信(LthWnd, strコマンド)
        End If

        ' Closes the form before the style change, which is the last command sent.
        frmダミー画面.Close()

        ' Puts the dimension text style back; if that fails the frame is fully drawn but the
        ' function still returns False.
        blnチェックフラグ1 = 文字スタイル設定(LthWnd, gconスタイル_寸法)

        If blnチェックフラグ1 = False Then
            Exit Function
        End If

        図面枠出力 = True

    End Function

End Module
