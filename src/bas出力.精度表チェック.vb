' Reads the first TM_精度表 row for one 図形番号 and works out the text layout that row will need. It
' counts the enabled items, pads the 真円度, 円筒度 and 静止時 values (and their guarantee values) to a
' shared number of decimals, and then measures label, sub-label and value strings with 文字幅計算 while
' a frmダミー instance is open. The column widths, total width and total height go back through the
' ByRef structure. Missing data or an empty item list gives a message box and False; otherwise the
' result is True.
Option Strict Off
Option Explicit On

Partial Module bas出力

    ''' <summary>
    ''' lng図形番号 selects the table row. stu精度表チェック用 is both input (bln付属出力, the sng付属 values,
    ''' strエラー場所) and output (every sng計算 and width field set at the end). Those output fields are
    ''' written only on the True path.
    ''' </summary>
    Public Function 精度表チェック(ByVal lng図形番号 As Long, ByRef stu精度表チェック用 As bas共通変数.精度表チェック用) As Boolean

        Dim cn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dv As New DataView
        Dim drv As DataRowView

        Dim bln真円度 As Boolean
        Dim bln円筒度 As Boolean
        Dim bln静止時 As Boolean
        Dim bln回転時 As Boolean
        Dim bln静的 As Boolean
        Dim bln動的 As Boolean
        Dim bln保証値 As Boolean
        '動的入力種類
        Dim bln入力種類 As Boolean

        Dim byt測定方式 As Byte

        Dim byt項目数 As Byte
        Dim byt小数点以下 As Byte
        Dim byt最大小数点以下 As Byte
        Dim byt連続 As Byte
        Dim byt真円度単位 As Byte
        Dim byt保証真円度単位 As Byte
        Dim byt円筒度単位 As Byte
        Dim byt保証円筒度単位 As Byte
        Dim byt静止時単位 As Byte
        Dim byt保証静止時単位 As Byte
        Dim byt回転時単位 As Byte
        Dim byt動バランス単位 As Byte
        Dim byt等級 As Byte

        Dim sng真円度 As Single
        Dim sng保証真円度 As Single
        Dim sng円筒度 As Single
        Dim sng保証円筒度 As Single
        Dim sng静止時 As Single
        Dim sng保証静止時 As Single
        Dim sng回転時1 As Single
        Dim sng回転時2 As Single
        Dim sng静バランス As Single
        Dim sng動バランス1 As Single
        Dim sng動バランス2 As Single

        Dim sng文字サイズ As Single
        Dim sng文字オフセット As Single
        Dim sng縮尺 As Single

        Dim sngタイトル幅 As Single
        Dim sng番号幅 As Single
        Dim sng点幅 As Single
        Dim sng項目幅 As Single
        Dim sng副項目幅 As Single
        Dim sng数値幅 As Single
        Dim sng制限幅 As Single
        Dim sng保証幅 As Single
        Dim sng目標値 As Single
        Dim sng保証値 As Single

        Dim sng文字幅 As Single

        Dim frm仮 As frmダミー
        Dim str As String

        Dim str真円度 As String
        Dim str保証真円度 As String
        Dim str円筒度 As String
        Dim str保証円筒度 As String
        Dim str静止時 As String
        Dim str保証静止時 As String

        cn.ConnectionString = gstr接続文字列
        ' Every column is read for the matching 図形番号. Fill opens and closes the still-closed
        ' connection itself, so no explicit Open or Close is needed here.
        da = New OleDb.OleDbDataAdapter("SELECT * FROM TM_精度表 WHERE 図形番号 = " & lng図形番号 & ";", cn)
        da.Fill(ds, "TM_精度表")
        dv.Table = ds.Tables("TM_精度表")

        ' With no matching row, a critical message is shown and False is returned before anything
        ' is written to the structure.
        If dv.Count = 0 Then
            Result = MsgBox("精度表テーブルに異常があります", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or _
                            MsgBoxStyle.DefaultButton1, "異常終了")
            Return False
        End If

        ' Only the first matching row is used, even if several rows share the same 図形番号.
        drv = dv.Item(0)

        ' Each column goes through CByte, CSng or CBool with nothing catching failures. A null or
        ' out-of-range value therefore throws here instead of returning False.
        byt測定方式 = CByte(drv.Item("基準点1"))
        sng文字サイズ = CSng(drv.Item("文字サイズ"))
        sng文字オフセット = CSng(drv.Item("文字オフセット"))
        sng縮尺 = CSng(drv.Item("縮尺"))
        bln保証値 = CBool(drv.Item("目標値と保証値"))
        bln真円度 = CBool(drv.Item("真円度使用"))
        sng真円度 = CSng(drv.Item("真円度"))
        byt真円度単位 = CByte(drv.Item("真円度単位"))
        sng保証真円度 = CSng(drv.Item("保証真円度"))
        byt保証真円度単位 = CByte(drv.Item("保証真円度単位"))
        bln円筒度 = CBool(drv.Item("円筒度使用"))
        sng円筒度 = CSng(drv.Item("円筒度"))
        byt円筒度単位 = CByte(drv.Item("円筒度単位"))
        sng保証円筒度 = CSng(drv.Item("保証円筒度"))
        byt保証円筒度単位 = CByte(drv.Item("保証円筒度単位"))
        bln静止時 = CBool(drv.Item("静止時使用"))
        sng静止時 = CSng(drv.Item("静止時"))
        byt静止時単位 = CByte(drv.Item("静止時単位"))
        sng保証静止時 = CSng(drv.Item("保証静止時"))
        byt保証静止時単位 = CByte(drv.Item("保証静止時単位"))
        bln回転時 = CBool(drv.Item("回転時使用"))
        sng回転時1 = CSng(drv.Item("回転時1"))
        byt回転時単位 = CByte(drv.Item("回転時単位"))
        sng回転時2 = CSng(drv.Item("回転時2"))
        bln静的 = CBool(drv.Item("静バランス使用"))
        sng静バランス = CSng(drv.Item("静バランス"))
        bln動的 = CBool(drv.Item("動バランス使用"))
        bln入力種類 = CBool(drv.Item("入力種類"))
        sng動バランス1 = CSng(drv.Item("動バランス1"))
        byt動バランス単位 = CByte(drv.Item("動バランス単位"))
        byt等級 = CByte(drv.Item("等級"))
        sng動バランス2 = CSng(drv.Item("動バランス2"))
        ' When bln付属出力 is set, the size, offset and scale come from the caller instead of the
        ' table. Every width and the height below use these values.
        If stu精度表チェック用.bln付属出力 Then
            sng文字サイズ = stu精度表チェック用.sng付属文字サイズ
            sng文字オフセット = stu精度表チェック用.sng付属文字オフセット
            sng縮尺 = stu精度表チェック用.sng付属縮尺
        End If
        ' Reset the item counter and the running maximum of decimals before the three
        ' decimal-counting blocks accumulate into them.
        byt項目数 = 0
        byt最大小数点以下 = 0
        str真円度 = ""
        str保証真円度 = ""
        str円筒度 = ""
        str保証円筒度 = ""
        str静止時 = ""
        str保証静止時 = ""
        sng目標値 = 0
        sng保証値 = 0
        If bln真円度 = True Then
            ' The Single is turned into text implicitly. InStr gives the 1-based position of ".",
            ' or 0 when there is none. For "0.005", InStr is 2 and Len is 5, so the decimal count
            ' is 5 - 2 = 3. For "2", InStr is 0 and the count stays 0.
            str真円度 = sng真円度
            byt小数点以下 = InStr(1, str真円度, ".", CompareMethod.Text)
            If byt小数点以下 > 0 Then
                byt小数点以下 = Len(str真円度) - byt小数点以下
            End If
            If byt最大小数点以下 < byt小数点以下 Then
                byt最大小数点以下 = byt小数点以下
            End If
            ' Guarantee values count toward the maximum only when 目標値と保証値 is set, and only for
            ' items that are themselves enabled.
            If bln保証値 = True Then
                str保証真円度 = sng保証真円度
                byt小数点以下 = InStr(1, str保証真円度, ".", CompareMethod.Text)
                If byt小数点以下 > 0 Then
                    byt小数点以下 = Len(str保証真円度) - byt小数点以下
                End If
                If byt最大小数点以下 < byt小数点以下 Then
                    byt最大小数点以下 = byt小数点以下
                End If
            End If
            byt項目数 += 1
        End If
        If bln円筒度 = True Then
            str円筒度 = sng円筒度
            byt小数点以下 = InStr(1, str円筒度, ".", CompareMethod.Text)
            If byt小数点以下 > 0 Then
                byt小数点以下 = Len(str円筒度) - byt小数点以下
            End If
            If byt最大小数点以下 < byt小数点以下 Then
                byt最大小数点以下 = byt小数点以下
            End If
            If bln保証値 = True Then
                str保証円筒度 = sng保証円筒度
                byt小数点以下 = InStr(1, str保証円筒度, ".", CompareMethod.Text)
                If byt小数点以下 > 0 Then
                    byt小数点以下 = Len(str保証円筒度) - byt小数点以下
                End If
                If byt最大小数点以下 < byt小数点以下 Then
                    byt最大小数点以下 = byt小数点以下
                End If
            End If
            byt項目数 += 1
        End If

        If bln静止時 = True Then
            str静止時 = sng静止時
            byt小数点以下 = InStr(1, str静止時, ".", CompareMethod.Text)
            If byt小数点以下 > 0 Then
                byt小数点以下 = Len(str静止時) - byt小数点以下
            End If
            If byt最大小数点以下 < byt小数点以下 Then
                byt最大小数点以下 = byt小数点以下
            End If
            If bln保証値 = True Then
                str保証静止時 = sng保証静止時
                byt小数点以下 = InStr(1, str保証静止時, ".", CompareMethod.Text)
                If byt小数点以下 > 0 Then
                    byt小数点以下 = Len(str保証静止時) - byt小数点以下
                End If
                If byt最大小数点以下 < byt小数点以下 Then
                    byt最大小数点以下 = byt小数点以下
                End If
            End If
            byt項目数 += 1
        End If

        ' 回転時, 静バランス and 動バランス add rows to the count but take no part in decimal alignment. Their
        ' numbers are printed as converted.
        If bln回転時 = True Then
            byt項目数 += 1
        End If
        If bln静的 = True Then
            byt項目数 += 1
        End If
        If bln動的 = True Then
            byt項目数 += 1
        End If

        ' No enabled item at all gives an information message titled with the caller's strエラー場所,
        ' and returns False.
        If byt項目数 = 0 Then
            Result = MsgBox("出力項目がありません", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly Or _
                            MsgBoxStyle.DefaultButton1, stu精度表チェック用.strエラー場所)
            Return False
        End If
        ' Second pass: every aligned string is padded to byt最大小数点以下 decimals. With a maximum of 3,
        ' "0.5" becomes "0.500" and "2" becomes "2.000".
        If byt最大小数点以下 > 0 Then '小数点以下最大が０でなし
            If bln真円度 = True Then
                byt小数点以下 = InStr(1, str真円度, ".", CompareMethod.Text)
                ' When there is no dot, one is appended and the count stays 0, so the loop below
                ' appends the full maximum of zeros.
                If byt小数点以下 = 0 Then
                    str真円度 &= "."
                Else
                    byt小数点以下 = Len(str真円度) - byt小数点以下
                End If
                If byt最大小数点以下 > byt小数点以下 Then
                    For byt連続 = 1 To byt最大小数点以下 - byt小数点以下
                        str真円度 &= "0"
                    Next
                End If
                If bln保証値 = True Then
                    byt小数点以下 = InStr(1, str保証真円度, ".", CompareMethod.Text)
                    If byt小数点以下 = 0 Then
                        str保証真円度 &= "."
                    Else
                        byt小数点以下 = Len(str保証真円度) - byt小数点以下
                    End If
                    If byt最大小数点以下 > byt小数点以下 Then
                        For byt連続 = 1 To byt最大小数点以下 - byt小数点以下
                            str保証真円度 &= "0"
                        Next
                    End If
                End If
            End If
            If bln円筒度 = True Then
                byt小数点以下 = InStr(1, str円筒度, ".", CompareMethod.Text)
                If byt小数点以下 = 0 Then
                    str円筒度 &= "."
                Else
                    byt小数点以下 = Len(str円筒度) - byt小数点以下
                End If
                If byt最大小数点以下 > byt小数点以下 Then
                    For byt連続 = 1 To byt最大小数点以下 - byt小数点以下
                        str円筒度 &= "0"
                    Next
                End If
                If bln保証値 = True Then
                    byt小数点以下 = InStr(1, str保証円筒度, ".", CompareMethod.Text)
                    If byt小数点以下 = 0 Then
                        str保証円筒度 &= "."
                    Else
                        byt小数点以下 = Len(str保証円筒度) - byt小数点以下
                    End If
                    If byt最大小数点以下 > byt小数点以下 Then
                        For byt連続 = 1 To byt最大小数点以下 - byt小数点以下
                            str保証円筒度 &= "0"
                        Next
                    End If
                End If
            End If
            If bln静止時 = True Then
                byt小数点以下 = InStr(1, str静止時, ".", CompareMethod.Text)
                If byt小数点以下 = 0 Then
                    str静止時 &= "."
                Else
                    byt小数点以下 = Len(str静止時) - byt小数点以下
                End If
                If byt最大小数点以下 > byt小数点以下 Then
                    For byt連続 = 1 To byt最大小数点以下 - byt小数点以下
                        str静止時 &= "0"
                    Next
                End If
                If bln保証値 = True Then
                    byt小数点以下 = InStr(1, str保証静止時, ".", CompareMethod.Text)
                    If byt小数点以下 = 0 Then
                        str保証静止時 &= "."
                    Else
                        byt小数点以下 = Len(str保証静止時) - byt小数点以下
                    End If
                    If byt最大小数点以下 > byt小数点以下 Then
                        For byt連続 = 1 To byt最大小数点以下 - byt小数点以下
                            str保証静止時 &= "0"
                        Next
                    End If
                End If
            End If
        End If
        ' All 文字幅計算 calls below run between this Show and the Close near the end of the function.
        frm仮 = New frmダミー
        frm仮.Show()

        ' The title width, the width of a two-digit row number "99" and the width of the "、"
        ' separator are measured once and returned separately.
        sngタイトル幅 = 文字幅計算(6, sng文字サイズ, "精度表")
        sng番号幅 = 文字幅計算(6, sng文字サイズ, "99")
        sng点幅 = 文字幅計算(6, sng文字サイズ, "、")
        sng項目幅 = 0
        If bln真円度 Or bln円筒度 Then
            sng項目幅 = 文字幅計算(6, sng文字サイズ, "　真円度")
        End If
        If bln静止時 Or bln回転時 Then
            sng文字幅 = 文字幅計算(6, sng文字サイズ, "　振れ")
            If sng項目幅 < sng文字幅 Then
                sng項目幅 = sng文字幅
            End If
        End If
        If bln静的 Or bln動的 Then
            sng文字幅 = 文字幅計算(6, sng文字サイズ, "　アンバランス量")
            If sng項目幅 < sng文字幅 Then
                sng項目幅 = sng文字幅
            End If
        End If
        ' From here on, sng文字幅 holds the label column width, and sng項目幅 is reused, first for the
        ' sub-label column and then for the value column.
        sng文字幅 = sng項目幅
        sng項目幅 = 0
        If bln回転時 = True Then
            sng項目幅 = 文字幅計算(6, sng文字サイズ, "　回転時")
        End If
        If bln動的 = True Then
            sng副項目幅 = 文字幅計算(6, sng文字サイズ, "　動バランス")
            If sng項目幅 < sng副項目幅 Then
                sng項目幅 = sng副項目幅
            End If
        End If

        sng副項目幅 = sng項目幅

        ' The value column is the widest full value string across all enabled items.
        sng項目幅 = 0
        If bln真円度 = True Then
            ' Unit code 0 prints μm and any other code prints mm. The same rule is used for every
            ' 真円度, 円筒度, 静止時 and 回転時 unit below.
            Select Case byt真円度単位
                Case 0
                    str = "μm"
                Case Else
                    str = "mm"
            End Select
            str = str真円度 & str & "以内"
            sng項目幅 = 文字幅計算(6, sng文字サイズ, str)
            ' With guarantee values, a row is measured as target text plus a full-width space plus
            ' guarantee text. sng目標値 and sng保証値 separately track the widest target text and the
            ' widest guarantee text across the three aligned items.
            If bln保証値 = True Then
                sng目標値 = sng項目幅
                Select Case byt保証真円度単位
                    Case 0
                        str = "μm"
                    Case Else
                        str = "mm"
                End Select
                str = str保証真円度 & str & "以内"
                sng制限幅 = 文字幅計算(6, sng文字サイズ, str)
                sng保証値 = sng制限幅
                str = "　" & str
                sng項目幅 = sng項目幅 + 文字幅計算(6, sng文字サイズ, str)
            End If
        End If
        If bln円筒度 Then
            Select Case byt円筒度単位
                Case 0
                    str = "μm"
                Case Else
                    str = "mm"
            End Select
            str = str円筒度 & str & "以内"
            sng制限幅 = 文字幅計算(6, sng文字サイズ, str)
            ' Each item's width only raises the running maximum; it never replaces a wider earlier
            ' value.
            If sng項目幅 < sng制限幅 Then
                sng項目幅 = sng制限幅
            End If
            If bln保証値 = True Then
                If sng目標値 < sng制限幅 Then
                    sng目標値 = sng制限幅
                End If
                Select Case byt保証円筒度単位
                    Case 0
                        str = "μm"
                    Case Else
                        str = "mm"
                End Select
                str = str保証円筒度 & str & "以内"
                sng保証幅 = 文字幅計算(6, sng文字サイズ, str)
                If sng保証値 < sng保証幅 Then
                    sng保証値 = sng保証幅
                End If
                str = "　" & str
                sng制限幅 = sng制限幅 + 文字幅計算(6, sng文字サイズ, str)
                If sng項目幅 < sng制限幅 Then
                    sng項目幅 = sng制限幅
                End If
            End If
        End If
        If bln静止時 Then
            Select Case byt静止時単位
                Case 0
                    str = "μm"
                Case Else
                    str = "mm"
            End Select
            str = str静止時 & str & "以内"
            sng制限幅 = 文字幅計算(6, sng文字サイズ, str)
            If sng項目幅 < sng制限幅 Then
                sng項目幅 = sng制限幅
            End If
            If bln保証値 = True Then
                If sng目標値 < sng制限幅 Then
                    sng目標値 = sng制限幅
                End If
                Select Case byt保証静止時単位
                    Case 0
                        str = "μm"
                    Case Else
                        str = "mm"
                End Select
                str = str保証静止時 & str & "以内"
                sng保証幅 = 文字幅計算(6, sng文字サイズ, str)
                If sng保証値 < sng保証幅 Then
                    sng保証値 = sng保証幅
                End If
                str = "　" & str
                sng制限幅 = sng制限幅 + 文字幅計算(6, sng文字サイズ, str)
                If sng項目幅 < sng制限幅 Then
                    sng項目幅 = sng制限幅
                End If
            End If
        End If

        If bln回転時 Then
            Select Case byt回転時単位
                Case 0
                    str = "μm"
                Case Else
                    str = "mm"
            End Select
            ' For example, 5 with unit 0 and 3000 measures the text "5μm以内/0～3000rpm".
            str = sng回転時1 & str & "以内/0～" & sng回転時2 & "rpm"
            sng数値幅 = 文字幅計算(6, sng文字サイズ, str)
            If sng項目幅 < sng数値幅 Then
                sng項目幅 = sng数値幅
            End If
        End If
        If bln静的 = True Then
            ' When 動バランス is also enabled, only the number with "g以内" is measured. Otherwise the
            ' "静バランス" prefix is part of the measured text.
            If bln動的 = True Then
                str = sng静バランス & "g以内"
            Else
                str = "静バランス" & sng静バランス & "g以内"
            End If
            sng数値幅 = 文字幅計算(6, sng文字サイズ, str)
            If sng項目幅 < sng数値幅 Then
                sng項目幅 = sng数値幅
            End If
        End If
        If bln動的 = True Then
            ' When 入力種類 is set, the 等級 code picks one of the fixed grade strings, and any code
            ' above 9 falls to "G4000". Otherwise the 動バランス1 value is shown with a unit: code 0 is
            ' g, 1 is μm, anything else is mm.
            If bln入力種類 = True Then
                Select Case byt等級
                    Case 0
                        str = "G0.4"
                    Case 1
                        str = "G1"
                    Case 2
                        str = "G2.5"
                    Case 3
                        str = "G6.3"
                    Case 4
                        str = "G16"
                    Case 5
                        str = "G40"
                    Case 6
                        str = "G100"
                    Case 7
                        str = "G250"
                    Case 8
                        str = "G630"
                    Case 9
                        str = "G1600"
                    Case Else
                        str = "G4000"
                End Select
                ' The two trailing vbCr characters are part of the string passed to 文字幅計算.
                str = str & "/" & sng動バランス2 & "rpm" & vbCr & vbCr
            Else
                Select Case byt動バランス単位
                    Case 0
                        str = "g"
                    Case 1
                        str = "μm"
                    Case Else
                        str = "mm"
                End Select
                str = sng動バランス1 & str & "/" & sng動バランス2 & "rpm以下" & vbCr & vbCr
            End If
            sng数値幅 = 文字幅計算(6, sng文字サイズ, str)
            If sng項目幅 < sng数値幅 Then
                sng項目幅 = sng数値幅
            End If
        End If
        ' The widest value string becomes the value column width returned to the caller.
        sng数値幅 = sng項目幅
        frm仮.Close()
        ' The total width is the sum of the row number, separator, label, sub-label and value
        ' column widths.
        stu精度表チェック用.sng計算横幅 = sng番号幅 + sng点幅 + sng文字幅 + sng副項目幅 + sng数値幅
        ' The height is one row more than the item count, each row being size times scale. Three
        ' items, size 2.5 and scale 1 give 4 × 2.5 = 10.
        stu精度表チェック用.sng計算縦幅 = (byt項目数 + 1) * (sng文字サイズ * sng縮尺)
        ' These fields give the caller each column width separately, along with the widest target
        ' and guarantee texts.
        stu精度表チェック用.sngタイトル幅 = sngタイトル幅
        stu精度表チェック用.sng行数幅 = sng番号幅
        stu精度表チェック用.sng点幅 = sng点幅
        stu精度表チェック用.sng項目幅 = sng文字幅
        stu精度表チェック用.sng数値幅 = sng数値幅
        stu精度表チェック用.sng目標値幅 = sng目標値
        stu精度表チェック用.sng保証値幅 = sng保証値
        Return True

    End Function

End Module
