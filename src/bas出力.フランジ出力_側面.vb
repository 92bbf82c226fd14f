Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module bas出力
    '機能      :フランジの側面図を出力する
    '返り値    :True-正常終了、False-異常終了
    Public Function フランジ出力_側面(ByVal LthWnd As Long, ByVal sng基準X As Single, ByVal sng基準Y As Single, ByVal lng図形番号 As Long, ByVal stuフランジチェック As bas共通変数.フランジチェック用) As Boolean

        ''図形情報
        Dim bln基準点1 As Boolean
        ' Draws the side view of flange 図形番号 at (基準X, 基準Y) by sending text commands to the window
        ' LthWnd. It returns False when the flange row is missing or the user cancels.
        Dim byt作図種類 As Byte
        ' The locals below hold one TM_フランジ row. Diameters stay as full diameters and are halved
        ' with * 0.5 only where a Y offset from the axis is needed, so 外径 80 puts the outer lines
        ' at 基準Y ± 40. Lengths such as 全長, 鍔長さ, 一段目長さ and 中繰り長さ are distances along the axis. They
        ' are added straight onto the X coordinates sent to the CAD window.
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng全長 As Single
        Dim bln鍔使用 As Boolean
        Dim sng鍔径 As Single
        Dim sng鍔長さ As Single
        Dim bln二段内径使用 As Boolean
        Dim sng二段目内径 As Single
        Dim sng一段目長さ As Single
        Dim bln中繰り使用 As Boolean
        Dim sng中繰り径 As Single
        Dim sng中繰り長さ As Single
        ' When set together with a counterbore, the counterbore wall is drawn as a slope from the
        ' previous stage's radius to the counterbore radius, with no square shoulder. The corner
        ' handling, both shoulders and the counterbore line all branch on this flag.
        Dim bln前段から斜め As Boolean
        Dim bln基準線使用 As Boolean
        Dim sng余分長さ As Single
        Dim bln寸法使用 As Boolean

        ''角処理
        Dim byt左外角処理 As Byte
        ' Each corner is a type byte plus a size. Type 0 draws nothing, 1 draws a straight
        ' chamfer, and any other value takes the arc branch. The normalisation below keeps each
        ' pair consistent in both directions: a zero size forces type 0, and type 0 forces size 0.
        Dim sng左外角の大きさ As Single
        Dim byt左内角処理 As Byte
        Dim sng左内角の大きさ As Single
        Dim byt右外角処理 As Byte
        Dim sng右外角の大きさ As Single
        Dim byt右内角処理 As Byte
        Dim sng右内角の大きさ As Single
        Dim byt一段目奥角処理 As Byte
        Dim sng一段目奥角の大きさ As Single
        Dim byt中繰り奥角処理 As Byte
        Dim sng中繰り奥角の大きさ As Single
        Dim byt二段目左角処理 As Byte
        Dim sng二段目左角の大きさ As Single
        Dim byt二段目右角処理 As Byte
        Dim sng二段目右角の大きさ As Single
        Dim byt鍔右外角処理 As Byte
        Dim sng鍔右外角の大きさ As Single
        Dim byt鍔右内角処理 As Byte
        Dim sng鍔右内角の大きさ As Single

        ' Each flag is set further down to True when the neighbouring stage is wider, so the
        ' corner's inset point lies outside the stage radius instead of inside it. The flag moves
        ' 角Y1 up or down by the corner size and changes the arc's start and end order.
        Dim bln一段目奥角外側 As Boolean
        Dim bln中繰り奥角外側 As Boolean
        Dim bln二段目左角外側 As Boolean
        Dim bln二段目右角外側 As Boolean

        ''穴の段範囲
        Dim sng左段径1 As Single
        Dim sng左段径2 As Single
        Dim sng左段長さ2 As Single
        Dim sng左段長さ3 As Single
        Dim sng右段径1 As Single
        Dim sng右段径2 As Single
        Dim sng右段長さ2 As Single
        Dim sng右段長さ3 As Single

        ''スナップ
        Dim blnスナップ内径前 As Boolean
        Dim blnスナップ内径後 As Boolean
        Dim blnスナップ二段前 As Boolean
        Dim blnスナップ二段後 As Boolean
        Dim blnスナップ中繰前 As Boolean
        Dim blnスナップ中繰後 As Boolean
        ' These are groove-wall X pairs per stage and end, in drawing coordinates. X1 is the wall
        ' 距離 from the stage end and X2 the wall one groove width away. The stage lines use them as
        ' the boundaries of their gaps.
        Dim sng内径前溝X1 As Single
        Dim sng内径前溝X2 As Single
        Dim sng内径後溝X1 As Single
        Dim sng内径後溝X2 As Single
        Dim sng二段前溝X1 As Single
        Dim sng二段前溝X2 As Single
        Dim sng二段後溝X1 As Single
        Dim sng二段後溝X2 As Single
        Dim sng中繰前溝X1 As Single
        Dim sng中繰前溝X2 As Single
        Dim sng中繰後溝X1 As Single
        Dim sng中繰後溝X2 As Single
        ' The snap loop works on one row at a time through these scratch values. They hold the
        ' stage radius and end X chosen by 基準位置 and 基準方向, the sizes filled by the snap and bearing
        ' lookups, and the resulting groove and ring X positions.
        Dim sngスナップ穴半径 As Single
        Dim sngスナップ基準X As Single
        Dim sng溝径 As Single
        Dim sngスナップ値2 As Single
        Dim sngスナップ値3 As Single
        Dim sng溝幅 As Single
        Dim sngスナップ値5 As Single
        Dim sngスナップ値6 As Single
        Dim sngリング径 As Single
        Dim sngリング幅 As Single
        Dim sngベアリング外径 As Single
        Dim sng溝X1 As Single
        Dim sng溝X2 As Single
        Dim sngリングX As Single

        ''作図用
        Dim sng左X As Single
        Dim sng右X As Single
        Dim sngネジY As Single
        Dim int向き As Integer
        Dim int穴向き As Integer
        Dim sng開始X As Single
        Dim sng終了X As Single
        Dim sngX1 As Single
        Dim sngX2 As Single
        Dim sngX3 As Single
        Dim sngX4 As Single
        Dim sngY1 As Single
        Dim sngY2 As Single
        Dim sng半径1 As Single
        Dim sng半径2 As Single
        Dim sng半径3 As Single
        Dim sng角Y1 As Single
        Dim sng角Y2 As Single
        Dim sng円弧X As Single
        Dim sng円弧Y上 As Single
        Dim sng円弧Y下 As Single
        Dim sng始点X As Single
        Dim sng始点Y As Single
        Dim sng終点X As Single
        Dim sng終点Y As Single
        Dim sng退避X As Single
        Dim sngWork As Single
        Dim bln内側あり As Boolean
        Dim blnネジ基準線出力 As Boolean
        Dim bln戻り As Boolean

        ' 角処理 writes offsets relative to the corner point into these: 前相対X/Y, 後相対X/Y, 縦線相対Y and
        ' 円弧中心相対X/Y. stu角処理 describes the corner at the slope start, and stu中繰り右 the corner where
        ' the slope meets the right face. Both are filled only inside the sloped-counterbore
        ' branch, so elsewhere they keep their default zero values.
        Dim stu角処理 As 角処理結果
        Dim stu中繰り右 As 角処理結果
        Dim stu角処理用 As 角処理用
        ' Snap rows are stored by their position in the ordered query result, so entry lngi
        ' matches row lngi of dvスナップ.
        Dim stuスナップ(4) As bas共通変数.スナップ渡し
        ' There is one reference-line record per hole row, indexed like dv穴. The hole loop fills
        ' 向き, PCD and start X, ネジ穴出力 is handed the drawn flags and 距離, and the merge loop reads
        ' all of them afterwards.
        Dim stu基準線(9) As 穴基準線
        Dim stuネジ穴基準線 As 穴基準線
        Dim stu穴 As bas共通変数.ネジ穴出力

        ' All three adapters share cnn穴. DataAdapter.Fill opens a closed connection for its query
        ' and closes it again, so the connection is never opened explicitly here.
        Dim adpフランジ As OleDbDataAdapter
        Dim adpスナップ As OleDbDataAdapter
        Dim adp穴 As OleDbDataAdapter
        Dim cnn穴 As New OleDbConnection
        ' ds collects the three query results as separate tables, and each table is exposed
        ' through its own DataView.
        Dim ds As New DataSet
        Dim drv行 As DataRowView
        Dim dvスナップ As New DataView
        Dim dvフランジ As New DataView
        Dim dv穴 As New DataView

        ' lngi walks the snap rows and the hole rows. bytj and bytk are the outer and inner
        ' indices of the reference-line merge.
        Dim lngi As Long
        Dim byti As Byte
        Dim bytj As Byte
        Dim bytk As Byte
        Dim byt穴数 As Byte

        ' strCmd is rebuilt for every command sent to the CAD window, and nothing is batched.
        Dim strCmd As String
        Dim strLayerName As String
        Dim strベアリング名 As String = ""

        ' Slots start as already drawn on both sides, so a slot with no hole row never produces a
        ' reference line.
        For byti = 0 To 9
            stu基準線(byti).bln向き = True
            stu基準線(byti).sngPCD = 0
            stu基準線(byti).sng開始X = 0
            stu基準線(byti).sng距離 = 0
            stu基準線(byti).bln上出力済み = True
            stu基準線(byti).bln下出力済み = True
        Next

        ' Holds the line-command prefix that starts the groove, snap-ring and bearing lines.
        strLayerName = "_LINE" & vbCr

        ' gstr接続文字列 is a shared global, so all three queries read the same database.
        cnn穴.ConnectionString = gstr接続文字列

        '' SQL文字列の作成
        adpフランジ = New OleDbDataAdapter("SELECT * FROM TM_フランジ WHERE 図形番号 = " & lng図形番号 & ";", cnn穴)

        ' The query text is built by concatenating the numeric 図形番号. Fill then places the matching
        ' rows in the TM_フランジ table of ds.
        adpフランジ.Fill(ds, "TM_フランジ")
        dvフランジ.Table = ds.Tables("TM_フランジ")

        ' With no flange row, the method reports and stops before anything is sent to the CAD
        ' program.
        If dvフランジ.Count = 0 Then
            ' The message box is modal, so the method waits for the user to close it before
            ' returning False.
            Result = MsgBox("フランジテーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            Return False
        End If

        ' Only the first matching row is read, and any further rows with the same 図形番号 are
        ' ignored.
        drv行 = dvフランジ.Item(0)

        ''図形情報
        bln基準点1 = drv行.Item("基準点1")
        byt作図種類 = drv行.Item("作図種類")
        sng外径 = drv行.Item("外径")
        sng内径 = drv行.Item("内径")
        sng全長 = drv行.Item("全長")
        bln鍔使用 = drv行.Item("鍔使用")
        sng鍔径 = drv行.Item("鍔径")
        sng鍔長さ = drv行.Item("鍔長さ")
        bln二段内径使用 = drv行.Item("二段内径使用")
        sng二段目内径 = drv行.Item("二段目内径")
        sng一段目長さ = drv行.Item("一段目長さ")
        bln中繰り使用 = drv行.Item("中繰り使用")
        sng中繰り径 = drv行.Item("中繰り径")
        sng中繰り長さ = drv行.Item("中繰り長さ")
        bln前段から斜め = drv行.Item("前段から斜め")

        ''基準線
        bln基準線使用 = drv行.Item("基準線使用")
        ' 余分長さ extends lines past their natural ends: the axis line past both faces, and each hole
        ' reference line past both of its ends. Example: 左X 100, 右X 160, 余分長さ 5 and int向き 1 give
        ' an axis line from 95 to 165.
        sng余分長さ = drv行.Item("余分長さ")

        ''メイン図形角
        bln寸法使用 = drv行.Item("寸法使用")
        byt左外角処理 = drv行.Item("左外角処理")
        sng左外角の大きさ = drv行.Item("左外角の大きさ")
        byt左内角処理 = drv行.Item("左内角処理")
        sng左内角の大きさ = drv行.Item("左内角の大きさ")
        byt右外角処理 = drv行.Item("右外角処理")
        sng右外角の大きさ = drv行.Item("右外角の大きさ")
        byt右内角処理 = drv行.Item("右内角処理")
        sng右内角の大きさ = drv行.Item("右内角の大きさ")

        ''奥角
        byt一段目奥角処理 = drv行.Item("一段目奥角処理")
        sng一段目奥角の大きさ = drv行.Item("一段目奥角の大きさ")
        byt中繰り奥角処理 = drv行.Item("中繰り奥角処理")
        sng中繰り奥角の大きさ = drv行.Item("中繰り奥角の大きさ")
        byt二段目左角処理 = drv行.Item("二段目左角処理")
        sng二段目左角の大きさ = drv行.Item("二段目左角の大きさ")
        byt二段目右角処理 = drv行.Item("二段目右角処理")
        sng二段目右角の大きさ = drv行.Item("二段目右角の大きさ")

        ''鍔角
        byt鍔右外角処理 = drv行.Item("鍔右外角処理")
        sng鍔右外角の大きさ = drv行.Item("鍔右外角の大きさ")
        byt鍔右内角処理 = drv行.Item("鍔右内角処理")
        sng鍔右内角の大きさ = drv行.Item("鍔右内角の大きさ")

        '大きさが0の角処理は無しにする
        If sng左外角の大きさ = 0 Then
            byt左外角処理 = 0
        End If
        If sng左内角の大きさ = 0 Then
            byt左内角処理 = 0
        End If
        If sng右外角の大きさ = 0 Then
            byt右外角処理 = 0
        End If
        If sng右内角の大きさ = 0 Then
            byt右内角処理 = 0
        End If

        ' With no bore there is no left inner edge to finish, so the left inner corner is dropped
        ' whatever the table says.
        If sng内径 = 0 Then
            byt左内角処理 = 0
        End If

        ' The right inner corner belongs to whichever opening reaches the right face: the
        ' counterbore if used, else the second step, else the bore. A zero diameter there means no
        ' corner. A zero counterbore diameter also clears the slope.
        If bln中繰り使用 Then
            If sng中繰り径 = 0 Then
                byt右内角処理 = 0
                bln前段から斜め = False
            End If
        ElseIf bln二段内径使用 Then
            If sng二段目内径 = 0 Then
                byt右内角処理 = 0
            End If
        ElseIf sng内径 = 0 Then
            byt右内角処理 = 0
        End If

        ' A sloped counterbore has no back shoulder, so its back corner is dropped.
        If sng中繰り奥角の大きさ = 0 Or Not bln中繰り使用 Or bln前段から斜め Then
            byt中繰り奥角処理 = 0
        End If

        ' And binds tighter than Or. The first-stage back corner is dropped when its size is 0, or
        ' when neither a counterbore nor a second step follows the first stage.
        If sng一段目奥角の大きさ = 0 Or Not bln中繰り使用 And Not bln二段内径使用 Then
            byt一段目奥角処理 = 0
        End If

        ' The second-step left corner needs a second step that is in use and has a nonzero
        ' diameter.
        If sng二段目左角の大きさ = 0 Or Not bln二段内径使用 Or sng二段目内径 = 0 Then
            byt二段目左角処理 = 0
        End If

        ' The second-step right corner sits at the counterbore shoulder, so it needs both a
        ' counterbore and a second step.
        If sng二段目右角の大きさ = 0 Or Not bln中繰り使用 Or Not bln二段内径使用 Or sng二段目内径 = 0 Then
            byt二段目右角処理 = 0
        End If

        ' Collar corners exist only when a collar is used.
        If sng鍔右外角の大きさ = 0 Or Not bln鍔使用 Then
            byt鍔右外角処理 = 0
        End If

        If sng鍔右内角の大きさ = 0 Or Not bln鍔使用 Then
            byt鍔右内角処理 = 0
        End If

        '角処理が無しの場合は大きさを0にする
        If byt左外角処理 = 0 Then
            ' Zeroing every unused size lets later code add or subtract a size without checking
            ' the type first. The outer line start does this with 左外角の大きさ, and the collar lines
            ' with the collar corner sizes.
            sng左外角の大きさ = 0
        End If
        If byt左内角処理 = 0 Then
            sng左内角の大きさ = 0
        End If
        If byt右外角処理 = 0 Then
            sng右外角の大きさ = 0
        End If
        If byt右内角処理 = 0 Then
            sng右内角の大きさ = 0
        End If
        If byt一段目奥角処理 = 0 Then
            sng一段目奥角の大きさ = 0
        End If
        If byt二段目左角処理 = 0 Then
            sng二段目左角の大きさ = 0
        End If
        If byt二段目右角処理 = 0 Then
            sng二段目右角の大きさ = 0
        End If
        If byt中繰り奥角処理 = 0 Then
            sng中繰り奥角の大きさ = 0
        End If
        If byt鍔右外角処理 = 0 Then
            sng鍔右外角の大きさ = 0
        End If
        If byt鍔右内角処理 = 0 Then
            sng鍔右内角の大きさ = 0
        End If

        '角の向き
        bln一段目奥角外側 = False
        bln中繰り奥角外側 = False
        bln二段目左角外側 = False
        bln二段目右角外側 = False

        ' The first-stage back corner sits where the bore meets the next stage. It turns outward
        ' when that stage, the second step if used, else the counterbore, is wider than the bore.
        ' Example: bore 40 with second step 50 turns outward, while bore 40 with second step 30
        ' stays inward.
        If byt一段目奥角処理 > 0 Then
            If bln二段内径使用 Then
                If sng二段目内径 > sng内径 Then
                    bln一段目奥角外側 = True
                End If
            ElseIf sng中繰り径 > sng内径 Then
                bln一段目奥角外側 = True
            End If
        End If

        ' The counterbore back corner sits where the previous stage meets the counterbore. It
        ' turns outward when that previous stage, the second step if used, else the bore, is wider
        ' than the counterbore. Example: second step 30 with counterbore 50 stays inward.
        If byt中繰り奥角処理 > 0 Then
            If bln二段内径使用 Then
                If sng二段目内径 > sng中繰り径 Then
                    bln中繰り奥角外側 = True
                End If
            ElseIf sng内径 > sng中繰り径 Then
                bln中繰り奥角外側 = True
            End If
        End If

        ' The second-step left corner follows the bore, so it turns outward when the second step
        ' is narrower than the bore.
        If byt二段目左角処理 > 0 Then
            If sng二段目内径 < sng内径 Then
                bln二段目左角外側 = True
            End If
        End If

        ' The second-step right corner comes just before the counterbore, so it turns outward when
        ' the second step is narrower than the counterbore.
        If byt二段目右角処理 > 0 Then
            If sng二段目内径 < sng中繰り径 Then
                bln二段目右角外側 = True
            End If
        End If

        '穴の段範囲
        sng左段径1 = sng内径
        ' When no smaller stage exists, 左段径2 stays 0 and 左段長さ2 keeps its default 0, so any
        ' positive PCD inside the bore starts at the face.
        sng左段径2 = 0
        sngWork = sng内径
        ' A second step narrower than the bore is the next stage met from the left, starting 一段目長さ
        ' in. A wider one does not narrow the opening and is skipped.
        If bln二段内径使用 And sng二段目内径 < sng内径 Then
            sng左段径2 = sng二段目内径
            sng左段長さ2 = sng一段目長さ
            sngWork = sng左段径2
        End If
        ' sngWork is the smallest diameter met so far from the left. A narrower counterbore
        ' becomes the second stage, or the third when the second step already took 左段径2.
        If bln中繰り使用 And sng中繰り径 < sngWork Then
            If sngWork = sng内径 Then
                sng左段径2 = sng中繰り径
                ' The counterbore starts 中繰り長さ before the right face, so its depth from the left
                ' face is 全長 − 中繰り長さ. Example: 全長 60 and 中繰り長さ 15 give 45.
                sng左段長さ2 = sng全長 - sng中繰り長さ
            Else
                sng左段長さ3 = sng全長 - sng中繰り長さ
            End If
        End If

        sng右段径1 = sng内径
        sng右段径2 = 0
        ' Seen from the right face, the open diameter is the counterbore if used, else the second
        ' step, else the bore. The next smaller diameter inward becomes 右段径2.
        If bln中繰り使用 Then
            sng右段径1 = sng中繰り径
            If bln二段内径使用 And sng二段目内径 < sng中繰り径 Then
                sng右段径2 = sng二段目内径
                ' A second step narrower than the counterbore begins where the counterbore ends,
                ' 中繰り長さ in from the right face.
                sng右段長さ2 = sng中繰り長さ
                If sng内径 < sng二段目内径 Then
                    ' A bore narrower still becomes the third stage from the right, starting where
                    ' the second step ends, 全長 − 一段目長さ from the right face. Example: 全長 60 and
                    ' 一段目長さ 25 give 35.
                    sng右段長さ3 = sng全長 - sng一段目長さ
                End If
            ElseIf sng内径 < sng中繰り径 Then
                sng右段径2 = sng内径
                If bln二段内径使用 Then
                    ' When the bore is the next smaller stage, its depth from the right is where
                    ' the second step ends if one exists, else where the counterbore ends.
                    sng右段長さ2 = sng全長 - sng一段目長さ
                Else
                    sng右段長さ2 = sng中繰り長さ
                End If
            End If
        ElseIf bln二段内径使用 Then
            ' Without a counterbore, the second step is open at the right face, and a narrower
            ' bore starts 全長 − 一段目長さ in.
            sng右段径1 = sng二段目内径
            If sng内径 < sng二段目内径 Then
                sng右段径2 = sng内径
                sng右段長さ2 = sng全長 - sng一段目長さ
            End If
        End If

        '前段から斜めの角処理
        If bln中繰り使用 And bln前段から斜め Then
            If byt右内角処理 > 0 Then
                ' Right inner corner of the slope: from the slope start at the previous stage
                ' radius, through the right face at the counterbore radius, toward the outer edge
                ' of that face.
                stu角処理用.byt角処理 = byt右内角処理
                stu角処理用.sng大きさ = sng右内角の大きさ
                ' The X values given to 角処理 are distances from the left face, not drawing X, and
                ' the offsets that come back are scaled by int向き where they are drawn. Example: 全長
                ' 60 and 中繰り長さ 15 put the slope start at 45 and the right face at 60.
                stu角処理用.sng前X = sng全長 - sng中繰り長さ
                If bln二段内径使用 Then
                    stu角処理用.sng前Y = sng二段目内径 * 0.5
                Else
                    stu角処理用.sng前Y = sng内径 * 0.5
                End If
                stu角処理用.sng現X = sng全長
                stu角処理用.sng現Y = sng中繰り径 * 0.5
                stu角処理用.sng後X = sng全長
                stu角処理用.sng後Y = sng外径 * 0.5
                角処理(stu角処理用, stu中繰り右)
            End If
            ' And binds tighter than Or here. The corner at the slope start is the second-step
            ' right corner when a second step exists, otherwise the first-stage back corner.
            If bln二段内径使用 And byt二段目右角処理 > 0 Or Not bln二段内径使用 And byt一段目奥角処理 > 0 Then
                If bln二段内径使用 Then
                    stu角処理用.byt角処理 = byt二段目右角処理
                    stu角処理用.sng大きさ = sng二段目右角の大きさ
                    ' With a second step, the segment before the slope-start corner is the second
                    ' step, which begins 一段目長さ from the left face.
                    stu角処理用.sng前X = sng一段目長さ
                    stu角処理用.sng前Y = sng二段目内径 * 0.5
                Else
                    stu角処理用.byt角処理 = byt一段目奥角処理
                    stu角処理用.sng大きさ = sng一段目奥角の大きさ
                    ' Without a second step, that segment is the bore, which begins at the left
                    ' face.
                    stu角処理用.sng前X = 0
                    stu角処理用.sng前Y = sng内径 * 0.5
                End If
                ' This corner lies at the slope start, at the previous stage radius. The slope
                ' then runs to the right face at the counterbore radius.
                stu角処理用.sng現X = sng全長 - sng中繰り長さ
                stu角処理用.sng現Y = stu角処理用.sng前Y
                stu角処理用.sng後X = sng全長
                stu角処理用.sng後Y = sng中繰り径 * 0.5
                角処理(stu角処理用, stu角処理)
            End If
        End If

        ' Accessory output takes its settings from stuフランジチェック instead of the table: dimensions,
        ' hole reference lines and excess length. The axis reference line is never drawn, and the
        ' side comes from 左フランジ, so a left flange draws toward +X.
        blnネジ基準線出力 = bln基準線使用
        If stuフランジチェック.bln付属出力 Then
            bln寸法使用 = stuフランジチェック.bln付属寸法出力
            bln基準線使用 = False
            sng余分長さ = stuフランジチェック.sng付属基準線余分長さ
            blnネジ基準線出力 = stuフランジチェック.bln付属基準線出力
            If stuフランジチェック.bln左フランジ Then
                bln基準点1 = False
            Else
                bln基準点1 = True
            End If
        End If

        ' int向き mirrors the whole view. Every X below is 左X plus int向き times a distance from the
        ' left face. Example: 左X 100 and 全長 50 give 右X 150, or 50 when 基準点1 is set.
        If bln基準点1 Then
            int向き = -1
        Else
            int向き = 1
        End If

        ' sngネジY is the axis Y handed to ネジ穴出力 for every hole. All other Y values are built from
        ' 基準Y directly.
        sng左X = sng基準X
        sngネジY = sng基準Y
        ' Outside accessory output, the side view sits 側面基準までの幅 from the given reference point in
        ' the drawing direction.
        If Not stuフランジチェック.bln付属出力 Then
            sng左X += int向き * stuフランジチェック.sng側面基準までの幅
        End If

        ' Pending window messages, such as a cancel click, are handled before the flag is read. A
        ' cancel returns False and leaves everything already sent in the drawing.
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If gblnキャンセル Then
            Return False
        End If

        ' The layer and line-type scale are set once, and every later command is drawn with them.
        If gstuオプション.bln図形線レイヤー使用 Then
            ' The layer command and its entries go out as one string, separated by carriage
            ' returns, and the final empty entry closes the command. The line-type scale is
            ' formatted with at most four decimals, like every coordinate.
            strCmd = "-LAYER" & vbCr & "S" & vbCr & gstuオプション.str図形線レイヤー名 & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
            strCmd = "CELTSCALE" & vbCr & gstuオプション.sng図形線線種尺度.ToString("0.####") & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
        End If

        ''スナップ
        blnスナップ内径前 = False
        blnスナップ内径後 = False
        blnスナップ二段前 = False
        blnスナップ二段後 = False
        blnスナップ中繰前 = False
        blnスナップ中繰後 = False

        ' Rows are ordered by 番号. When two rows target the same stage and end, the one with the
        ' higher 番号 is processed last, and its groove X values are the ones the stage drawing
        ' uses.
        adpスナップ = New OleDbDataAdapter("SELECT * FROM TM_フランジスナップ WHERE 図形番号 = " & lng図形番号 & " ORDER BY 番号;", cnn穴)
        ' This table is added to the same ds as the flange table.
        adpスナップ.Fill(ds, "TM_フランジスナップ")
        dvスナップ.Table = ds.Tables("TM_フランジスナップ")

        ' Each snap row draws a groove, optionally a snap ring and a bearing, and records where
        ' its groove cuts the stage so the stage line below can leave a gap.
        For lngi = 0 To dvスナップ.Count - 1
            drv行 = dvスナップ.Item(lngi)
            ' Each column of the snap row is copied into this row's slot. The drawing below reads
            ' 基準位置, 基準方向, 距離 and the two usage flags from it.
            stuスナップ(lngi).byt基準位置 = drv行.Item("基準位置")
            stuスナップ(lngi).bln基準方向 = drv行.Item("基準方向")
            stuスナップ(lngi).sng距離 = drv行.Item("距離")
            stuスナップ(lngi).byt公差 = drv行.Item("距離_公差")
            stuスナップ(lngi).sng上数値 = drv行.Item("距離_上数値")
            stuスナップ(lngi).sng下数値 = drv行.Item("距離_下数値")
            stuスナップ(lngi).blnスナップリング使用 = drv行.Item("スナップリング使用")
            stuスナップ(lngi).blnベアリング使用 = drv行.Item("ベアリング使用")
            ' A bearing is drawn only together with its snap ring, so without the ring the bearing
            ' flag is cleared.
            If Not stuスナップ(lngi).blnスナップリング使用 Then
                stuスナップ(lngi).blnベアリング使用 = False
            End If

            ' 基準位置 selects the stage: 0 the bore, 1 the second step, anything else the
            ' counterbore. 基準方向 True measures from the stage's left end, False from its right end.
            ' Each case sets the flag that the stage drawing reads later.
            Select Case stuスナップ(lngi).byt基準位置
                Case 0
                    ' The stage radius drives the groove lookup. It also sets the hole-side ends
                    ' of the groove walls and of the bearing.
                    sngスナップ穴半径 = sng内径 * 0.5
                    If stuスナップ(lngi).bln基準方向 Then
                        sngスナップ基準X = sng左X
                        blnスナップ内径前 = True
                    Else
                        ' The bore's far end is 開先幅 from the left face. Example: 左X 100, int向き −1
                        ' and 開先幅 20 give an end at 80.
                        sngスナップ基準X = sng左X + int向き * stuフランジチェック.sng開先幅
                        blnスナップ内径後 = True
                    End If
                Case 1
                    sngスナップ穴半径 = sng二段目内径 * 0.5
                    If stuスナップ(lngi).bln基準方向 Then
                        ' The second step runs from 開先幅 to 中繰りまでの幅, so those are its two ends.
                        sngスナップ基準X = sng左X + int向き * stuフランジチェック.sng開先幅
                        blnスナップ二段前 = True
                    Else
                        sngスナップ基準X = sng左X + int向き * stuフランジチェック.sng中繰りまでの幅
                        blnスナップ二段後 = True
                    End If
                Case Else
                    sngスナップ穴半径 = sng中繰り径 * 0.5
                    If stuスナップ(lngi).bln基準方向 Then
                        ' The counterbore runs from 中繰りまでの幅 to the check's 全長, both measured from
                        ' 左X like the other ends.
                        sngスナップ基準X = sng左X + int向き * stuフランジチェック.sng中繰りまでの幅
                        blnスナップ中繰前 = True
                    Else
                        sngスナップ基準X = sng左X + int向き * stuフランジチェック.sng全長
                        blnスナップ中繰後 = True
                    End If
            End Select

            ' The groove and ring sizes used below come from this lookup by hole diameter, which
            ' is twice the radius.
            bln戻り = bas共通処理.穴用スナップ検索(sngスナップ穴半径 * 2, sng溝径, sngスナップ値2, sngスナップ値3, sng溝幅, sngスナップ値5, sngスナップ値6, sngリング径, sngリング幅)
            If stuスナップ(lngi).blnベアリング使用 Then
                ' The bearing search gets the hole diameter and 距離 less the ring width. Example:
                ' 距離 20 and ring width 1.5 give 18.5.
                bln戻り = bas共通処理.ベアリング検索(True, sngスナップ穴半径 * 2, stuスナップ(lngi).sng距離 - sngリング幅, strベアリング名, sngベアリング外径)
            End If

            If stuスナップ(lngi).bln基準方向 Then
                ' X1 is the groove wall 距離 from the stage end. X2 lies one groove width back
                ' toward that end, and the ring face one ring width back. Example: end 100, int向き
                ' 1, 距離 20, groove width 2, ring width 1.5 give X1 120, X2 118, ring face 118.5.
                sng溝X1 = sngスナップ基準X + int向き * stuスナップ(lngi).sng距離
                sng溝X2 = sng溝X1 - int向き * sng溝幅
                sngリングX = sng溝X1 - int向き * sngリング幅
                ' Only one groove per stage and side is kept. A later row for the same stage and
                ' side overwrites these X values.
                Select Case stuスナップ(lngi).byt基準位置
                    Case 0
                        sng内径前溝X1 = sng溝X1
                        sng内径前溝X2 = sng溝X2
                    Case 1
                        sng二段前溝X1 = sng溝X1
                        sng二段前溝X2 = sng溝X2
                    Case Else
                        sng中繰前溝X1 = sng溝X1
                        sng中繰前溝X2 = sng溝X2
                End Select
            Else
                ' Measured from the right end, the offsets mirror: X1 lies 距離 before the end, and
                ' X2 and the ring face lie past X1 toward the end.
                sng溝X1 = sngスナップ基準X - int向き * stuスナップ(lngi).sng距離
                ' Example: end 150, int向き 1, 距離 20, groove width 2 and ring width 1.5 give X1 130,
                ' X2 132 and a ring face at 131.5.
                sng溝X2 = sng溝X1 + int向き * sng溝幅
                sngリングX = sng溝X1 + int向き * sngリング幅
                Select Case stuスナップ(lngi).byt基準位置
                    Case 0
                        sng内径後溝X1 = sng溝X1
                        sng内径後溝X2 = sng溝X2
                    Case 1
                        sng二段後溝X1 = sng溝X1
                        sng二段後溝X2 = sng溝X2
                    Case Else
                        sng中繰後溝X1 = sng溝X1
                        sng中繰後溝X2 = sng溝X2
                End Select
            End If

            ' Half the groove diameter is the distance of the groove bottom from the axis. The
            ' walls and bottom lines are drawn at ± this value.
            sngWork = sng溝径 * 0.5
            ' Accessory output draws each groove wall only between the hole radius and the groove
            ' radius, above and below the axis. Otherwise each wall is one line across the whole
            ' groove diameter.
            If stuフランジチェック.bln付属出力 Then
                ' Example: axis Y 0, groove diameter 52 and hole diameter 50 give wall segments
                ' from 26 to 25 and from −26 to −25.
                sngY1 = sng基準Y + sngWork
                sngY2 = sng基準Y + sngスナップ穴半径
                ' A line command sends both end points as "x,y" text, plus an extra carriage
                ' return to end the command. "0.####" keeps at most four decimals, e.g. 12.34567
                ' becomes 12.3457.
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngWork
                sngY2 = sng基準Y - sngスナップ穴半径
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sngWork
                sngY2 = sng基準Y + sngスナップ穴半径
                strCmd = strLayerName & sng溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngWork
                sngY2 = sng基準Y - sngスナップ穴半径
                strCmd = strLayerName & sng溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            Else
                ' In the full view, one line spans the X1 wall from +groove radius to −groove
                ' radius.
                sngY1 = sng基準Y + sngWork
                sngY2 = sng基準Y - sngWork
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                ' With a bearing, the far wall spans the bearing's outer diameter instead.
                If stuスナップ(lngi).blnベアリング使用 Then
                    sngWork = sngベアリング外径 * 0.5
                End If
                strCmd = strLayerName & sng溝X2.ToString("0.####") & "," & (sng基準Y + sngWork).ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & (sng基準Y - sngWork).ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If

            ' sngWork is reset because the bearing branch may have changed it.
            sngWork = sng溝径 * 0.5
            ' The groove bottom is two horizontal lines from X1 to X2 at ± groove radius, closing
            ' each pair of walls.
            sngY1 = sng基準Y + sngWork
            strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
            sngY1 = sng基準Y - sngWork
            strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)

            ''スナップリング
            If stuスナップ(lngi).blnスナップリング使用 Then
                ' The snap ring is a rectangle from X1 to the ring face, between the groove radius
                ' and the ring radius, drawn on both sides of the axis.
                sng半径3 = sngリング径 * 0.5
                ' The ring's four vertical edges come first, at X1 and at the ring face, upper
                ' then lower. The four horizontal edges follow at the groove radius and at the
                ' ring radius.
                sngY1 = sng基準Y + sngWork
                sngY2 = sng基準Y + sng半径3
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngWork
                sngY2 = sng基準Y - sng半径3
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sngWork
                sngY2 = sng基準Y + sng半径3
                strCmd = strLayerName & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngWork
                sngY2 = sng基準Y - sng半径3
                strCmd = strLayerName & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sngWork
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngWork
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sng半径3
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径3
                strCmd = strLayerName & sng溝X1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If

            ''ベアリング
            If stuスナップ(lngi).blnベアリング使用 Then
                ' The bearing is a rectangle from the stage end to the ring face, between the hole
                ' radius and the bearing radius. Both diagonals are drawn on each side of the
                ' axis.
                sng半径3 = sngベアリング外径 * 0.5
                ' The rectangle edges come first: vertical ones at the stage end and at the ring
                ' face, then horizontal ones at the hole and bearing radii. The diagonals follow,
                ' two in each half.
                sngY1 = sng基準Y + sngスナップ穴半径
                sngY2 = sng基準Y + sng半径3
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngスナップ基準X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngスナップ穴半径
                sngY2 = sng基準Y - sng半径3
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngスナップ基準X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sngスナップ穴半径
                sngY2 = sng基準Y + sng半径3
                strCmd = strLayerName & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngスナップ穴半径
                sngY2 = sng基準Y - sng半径3
                strCmd = strLayerName & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sngスナップ穴半径
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngスナップ穴半径
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sng半径3
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径3
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                ' Each half gets two diagonals, one from hole radius at the stage end to bearing
                ' radius at the ring face and one the other way round. Together they form a cross
                ' inside the bearing rectangle.
                sngY1 = sng基準Y + sngスナップ穴半径
                sngY2 = sng基準Y + sng半径3
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sngスナップ穴半径
                sngY2 = sng基準Y - sng半径3
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y + sng半径3
                sngY2 = sng基準Y + sngスナップ穴半径
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径3
                sngY2 = sng基準Y - sngスナップ穴半径
                strCmd = strLayerName & sngスナップ基準X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngリングX.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                ' In the full view, the X2 wall was already drawn across the bearing diameter.
                ' These calls add the X2 segments between the groove radius and the hole radius on
                ' each side, which accessory output drew in the groove step.
                If Not stuフランジチェック.bln付属出力 Then
                    sngY1 = sng基準Y + sngWork
                    sngY2 = sng基準Y + sngスナップ穴半径
                    strCmd = strLayerName & sng溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    sngY1 = sng基準Y - sngWork
                    sngY2 = sng基準Y - sngスナップ穴半径
                    strCmd = strLayerName & sng溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng溝X2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If
        Next

        ''穴
        adp穴 = New OleDbDataAdapter("SELECT * FROM TM_フランジ穴 WHERE 図形番号 = " & lng図形番号 & " ORDER BY PCD;", cnn穴)
        ' Ordering by PCD means that index lngi, and so each stu基準線 slot, follows increasing PCD.
        adp穴.Fill(ds, "TM_フランジ穴")
        dv穴.Table = ds.Tables("TM_フランジ穴")
        ' byt穴数 bounds the reference-line merge loop. Slots beyond it keep their initial drawn
        ' flags.
        byt穴数 = dv穴.Count

        ' Right-face geometry is measured back from 右X with −int向き, so it mirrors correctly in
        ' either drawing direction.
        sng右X = sng左X + int向き * sng全長

        ''左端の縦線
        sng半径1 = stuフランジチェック.sng最大径 * 0.5
        If byt左外角処理 > 0 Then
            sng半径1 -= sng左外角の大きさ
        End If
        ' Accessory output with a bore leaves the face open between the bore edge and the outer
        ' edge, and each radius is trimmed by its corner. Example: bore 40 with a left inner
        ' corner of 1 gives 半径2 21.
        If stuフランジチェック.bln付属出力 And sng内径 > 0 Then
            sng半径2 = sng内径 * 0.5
            If byt左内角処理 > 0 Then
                sng半径2 += sng左内角の大きさ
            End If
            ' Equal radii mean the two corners meet and there is nothing to draw.
            If sng半径1 <> sng半径2 Then
                sngY1 = sng基準Y + sng半径1
                sngY2 = sng基準Y + sng半径2
                strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng左X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径1
                sngY2 = sng基準Y - sng半径2
                strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng左X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
        Else
            ' Otherwise the left face is one line through the axis, from +半径1 to −半径1, even when a
            ' bore exists.
            sngY1 = sng基準Y + sng半径1
            sngY2 = sng基準Y - sng半径1
            strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng左X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
        End If

        ''右端の縦線
        sng半径1 = sng外径 * 0.5
        If byt右外角処理 > 0 Then
            sng半径1 -= sng右外角の大きさ
        End If
        ' The right face is left open at the diameter of whichever opening reaches it:
        ' counterbore, else second step, else bore.
        bln内側あり = False
        If stuフランジチェック.bln付属出力 Then
            If bln中繰り使用 Then
                If sng中繰り径 > 0 Then
                    sng半径2 = sng中繰り径 * 0.5
                    bln内側あり = True
                End If
            ElseIf bln二段内径使用 Then
                If sng二段目内径 > 0 Then
                    sng半径2 = sng二段目内径 * 0.5
                    bln内側あり = True
                End If
            ElseIf sng内径 > 0 Then
                sng半径2 = sng内径 * 0.5
                bln内側あり = True
            End If
        End If
        If bln内側あり Then
            If byt右内角処理 > 0 Then
                If bln中繰り使用 And bln前段から斜め Then
                    ' With a sloped counterbore, the face ends at the offset from 角処理 rather than
                    ' at the plain corner size.
                    sng半径2 += stu中繰り右.sng後相対Y
                Else
                    sng半径2 += sng右内角の大きさ
                End If
            End If
            If sng半径1 <> sng半径2 Then
                sngY1 = sng基準Y + sng半径1
                sngY2 = sng基準Y + sng半径2
                strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng右X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径1
                sngY2 = sng基準Y - sng半径2
                strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng右X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
        Else
            ' With no open radius at the right face, which is always the case outside accessory
            ' output, the face is one line through the axis.
            sngY1 = sng基準Y + sng半径1
            sngY2 = sng基準Y - sng半径1
            strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng右X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
        End If

        ''外形の横線と鍔
        sng開始X = sng左X + int向き * sng左外角の大きさ
        If bln鍔使用 Then
            sng終了X = sng左X + int向き * (sng鍔長さ - sng鍔右外角の大きさ)
            sng半径1 = sng鍔径 * 0.5
            sng半径2 = sng外径 * 0.5
            ' Equal start and end X mean the corners use up the whole collar top, so nothing is
            ' drawn.
            If sng開始X <> sng終了X Then
                sngY1 = sng基準Y + sng半径1
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径1
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
            sng終了X = sng左X + int向き * sng鍔長さ
            sngY1 = sng基準Y + sng半径1 - sng鍔右外角の大きさ
            sngY2 = sng基準Y + sng半径2 + sng鍔右内角の大きさ
            ' The collar face runs from the collar radius less its outer corner to the outer
            ' radius plus its inner corner. When those meet, the face is skipped.
            If sngY1 <> sngY2 Then
                strCmd = "_LINE" & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径1 + sng鍔右外角の大きさ
                sngY2 = sng基準Y - sng半径2 - sng鍔右内角の大きさ
                strCmd = "_LINE" & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
            ' The outer diameter line resumes past the collar inner corner. Continuing the
            ' example, a collar inner corner of 1 starts it at 11.
            sng開始X = sng左X + int向き * (sng鍔長さ + sng鍔右内角の大きさ)
        End If
        ' The outer line ends one right outer corner short of 右X. Example: 右X 60, corner 2 and
        ' int向き 1 give 58.
        sng終了X = sng右X - int向き * sng右外角の大きさ
        sng半径1 = sng外径 * 0.5
        If sng開始X <> sng終了X Then
            sngY1 = sng基準Y + sng半径1
            strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
            sngY1 = sng基準Y - sng半径1
            strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
            basCAD処理.MSG送信(LthWnd, strCmd)
        End If

        ''左外角
        If byt左外角処理 > 0 Then
            ' X4 lies one corner size in from the face, 角Y1 one corner size in from the edge. The
            ' left edge is the check's maximum diameter, not 外径.
            sngX4 = sng左X + int向き * sng左外角の大きさ
            sng角Y1 = stuフランジチェック.sng最大径 * 0.5 - sng左外角の大きさ
            sng角Y2 = stuフランジチェック.sng最大径 * 0.5
            ' Type 1 is a straight chamfer line. Type 2 is an arc centered at the inset point (X4,
            ' 角Y1). Type 3 is an arc centered on the sharp corner itself.
            Select Case byt左外角処理
                ' A chamfer joins (左X, 角Y1) on the face to (X4, 角Y2) on the edge, and the same
                ' line is mirrored below the axis.
                Case 1
                    sngY1 = sng基準Y + sng角Y1
                    sngY2 = sng基準Y + sng角Y2
                    strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    sngY1 = sng基準Y - sng角Y1
                    sngY2 = sng基準Y - sng角Y2
                    strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                Case Else
                    ' With the centre at the inset point, the quarter arc rounds the corner off.
                    ' With the centre on the sharp corner, it cuts a quarter circle into the
                    ' corner.
                    If byt左外角処理 = 2 Then
                        sng円弧X = sngX4
                        sng円弧Y上 = sng基準Y + sng角Y1
                        sng円弧Y下 = sng基準Y - sng角Y1
                    Else
                        sng円弧X = sng左X
                        sng円弧Y上 = sng基準Y + sng角Y2
                        sng円弧Y下 = sng基準Y - sng角Y2
                    End If
                    ' The arc command takes a center, then start and end points, and sweeps
                    ' between them in one fixed rotation. The points swap when int向き mirrors the
                    ' view or when the type puts the center on the other side. And binds tighter
                    ' than Or.
                    If int向き = 1 And byt左外角処理 = 2 Or int向き = -1 And byt左外角処理 = 3 Then
                        sng始点X = sngX4
                        sng始点Y = sng基準Y + sng角Y2
                        sng終点X = sng左X
                        sng終点Y = sng基準Y + sng角Y1
                    Else
                        sng始点X = sng左X
                        sng始点Y = sng基準Y + sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y + sng角Y2
                    End If
                    ' Both end points lie exactly one corner size from the centre, so the command
                    ' describes a quarter circle of radius 左外角の大きさ. Arc strings end with one
                    ' carriage return, while line strings add a second one to end the line
                    ' command.
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    ' Reflecting the upper arc across the axis reverses its sense, so the lower
                    ' arc uses the opposite point order.
                    If int向き = 1 And byt左外角処理 = 2 Or int向き = -1 And byt左外角処理 = 3 Then
                        sng始点X = sng左X
                        sng始点Y = sng基準Y - sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y - sng角Y2
                    Else
                        sng始点X = sngX4
                        sng始点Y = sng基準Y - sng角Y2
                        sng終点X = sng左X
                        sng終点Y = sng基準Y - sng角Y1
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
            End Select
        End If

        ''鍔右外角
        If byt鍔右外角処理 > 0 Then
            ' X3 is the collar face, and X4 lies one corner size back toward the left face. 角Y1
            ' lies one size in from the collar edge, and 角Y2 on it.
            sngX3 = sng左X + int向き * sng鍔長さ
            sngX4 = sng左X + int向き * (sng鍔長さ - sng鍔右外角の大きさ)
            sng角Y1 = sng鍔径 * 0.5 - sng鍔右外角の大きさ
            sng角Y2 = sng鍔径 * 0.5
            Select Case byt鍔右外角処理
                Case 1
                    sngY1 = sng基準Y + sng角Y1
                    sngY2 = sng基準Y + sng角Y2
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    sngY1 = sng基準Y - sng角Y1
                    sngY2 = sng基準Y - sng角Y2
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                Case Else
                    If byt鍔右外角処理 = 2 Then
                        sng円弧X = sngX4
                        sng円弧Y上 = sng基準Y + sng角Y1
                        sng円弧Y下 = sng基準Y - sng角Y1
                    Else
                        sng円弧X = sngX3
                        sng円弧Y上 = sng基準Y + sng角Y2
                        sng円弧Y下 = sng基準Y - sng角Y2
                    End If
                    ' The conditions match the left outer corner's, but the points are listed the
                    ' other way round because this corner faces the other direction along the
                    ' axis.
                    If int向き = 1 And byt鍔右外角処理 = 2 Or int向き = -1 And byt鍔右外角処理 = 3 Then
                        sng始点X = sngX3
                        sng始点Y = sng基準Y + sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y + sng角Y2
                    Else
                        sng始点X = sngX4
                        sng始点Y = sng基準Y + sng角Y2
                        sng終点X = sngX3
                        sng終点Y = sng基準Y + sng角Y1
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    If int向き = 1 And byt鍔右外角処理 = 2 Or int向き = -1 And byt鍔右外角処理 = 3 Then
                        sng始点X = sngX4
                        sng始点Y = sng基準Y - sng角Y2
                        sng終点X = sngX3
                        sng終点Y = sng基準Y - sng角Y1
                    Else
                        sng始点X = sngX3
                        sng始点Y = sng基準Y - sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y - sng角Y2
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
            End Select
        End If

        ''鍔右内角
        If byt鍔右内角処理 > 0 Then
            ' This corner is where the collar face meets the outer diameter line. X4 lies one size
            ' past the collar face, 角Y1 one size out from the outer radius, and 角Y2 on the outer
            ' radius.
            sngX3 = sng左X + int向き * sng鍔長さ
            sngX4 = sngX3 + int向き * sng鍔右内角の大きさ
            sng角Y1 = sng外径 * 0.5 + sng鍔右内角の大きさ
            sng角Y2 = sng外径 * 0.5
            Select Case byt鍔右内角処理
                Case 1
                    sngY1 = sng基準Y + sng角Y1
                    sngY2 = sng基準Y + sng角Y2
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    sngY1 = sng基準Y - sng角Y1
                    sngY2 = sng基準Y - sng角Y2
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                Case Else
                    ' Every arc type here is centred at (X4, 角Y1), one size from both the collar
                    ' face and the outer line.
                    sng円弧X = sngX4
                    sng円弧Y上 = sng基準Y + sng角Y1
                    sng円弧Y下 = sng基準Y - sng角Y1
                    If int向き = 1 And byt鍔右内角処理 = 2 Then
                        sng始点X = sngX3
                        sng始点Y = sng基準Y + sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y + sng角Y2
                    Else
                        sng始点X = sngX4
                        sng始点Y = sng基準Y + sng角Y2
                        sng終点X = sngX3
                        sng終点Y = sng基準Y + sng角Y1
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    If int向き = 1 And byt鍔右内角処理 = 2 Then
                        sng始点X = sngX4
                        sng始点Y = sng基準Y - sng角Y2
                        sng終点X = sngX3
                        sng終点Y = sng基準Y - sng角Y1
                    Else
                        sng始点X = sngX3
                        sng始点Y = sng基準Y - sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y - sng角Y2
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
            End Select
        End If

        ''右外角
        If byt右外角処理 > 0 Then
            ' X4 lies one corner size back from the right face, and 角Y1 one size in from the outer
            ' radius.
            sngX4 = sng右X - int向き * sng右外角の大きさ
            sng角Y1 = sng外径 * 0.5 - sng右外角の大きさ
            sng角Y2 = sng外径 * 0.5
            Select Case byt右外角処理
                Case 1
                    sngY1 = sng基準Y + sng角Y1
                    sngY2 = sng基準Y + sng角Y2
                    strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    sngY1 = sng基準Y - sng角Y1
                    sngY2 = sng基準Y - sng角Y2
                    strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                Case Else
                    If byt右外角処理 = 2 Then
                        sng円弧X = sngX4
                        sng円弧Y上 = sng基準Y + sng角Y1
                        sng円弧Y下 = sng基準Y - sng角Y1
                    Else
                        sng円弧X = sng右X
                        sng円弧Y上 = sng基準Y + sng角Y2
                        sng円弧Y下 = sng基準Y - sng角Y2
                    End If
                    ' The swap rule is the same as for the left outer corner, with the points
                    ' listed from the right face.
                    If int向き = 1 And byt右外角処理 = 2 Or int向き = -1 And byt右外角処理 = 3 Then
                        sng始点X = sng右X
                        sng始点Y = sng基準Y + sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y + sng角Y2
                    Else
                        sng始点X = sngX4
                        sng始点Y = sng基準Y + sng角Y2
                        sng終点X = sng右X
                        sng終点Y = sng基準Y + sng角Y1
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    If int向き = 1 And byt右外角処理 = 2 Or int向き = -1 And byt右外角処理 = 3 Then
                        sng始点X = sngX4
                        sng始点Y = sng基準Y - sng角Y2
                        sng終点X = sng右X
                        sng終点Y = sng基準Y - sng角Y1
                    Else
                        sng始点X = sng右X
                        sng始点Y = sng基準Y - sng角Y1
                        sng終点X = sngX4
                        sng終点Y = sng基準Y - sng角Y2
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
            End Select
        End If

        ''１段目（内径）
        If sng内径 > 0 Then
            ' The bore line runs from the left face to 開先幅, the end of the bore, with its start
            ' moved in past the left inner corner.
            sng開始X = sng左X
            sng終了X = sng左X + int向き * stuフランジチェック.sng開先幅
            sng半径1 = sng内径 * 0.5
            If byt左内角処理 > 0 Then
                sng開始X += int向き * sng左内角の大きさ
            End If
            ' When another stage follows, the end is trimmed by the first-stage back corner. For a
            ' slope, 角処理's front offset is added as returned; otherwise the corner size is
            ' subtracted. With no following stage, the right inner corner trims it instead.
            If bln中繰り使用 Or bln二段内径使用 Then
                If byt一段目奥角処理 > 0 Then
                    If Not bln二段内径使用 And bln中繰り使用 And bln前段から斜め Then
                        sng終了X += int向き * stu角処理.sng前相対X
                    Else
                        sng終了X -= int向き * sng一段目奥角の大きさ
                    End If
                End If
            ElseIf byt右内角処理 > 0 Then
                sng終了X -= int向き * sng右内角の大きさ
            End If
            sngX1 = sng終了X
            ' A front groove leaves a gap from X2 to X1, a back groove from X1 to X2. sngX1 ends
            ' the first segment and sngX2 starts the next.
            If blnスナップ内径前 Or blnスナップ内径後 Then
                If blnスナップ内径前 Then
                    sngX1 = sng内径前溝X2
                    sngX2 = sng内径前溝X1
                Else
                    sngX1 = sng内径後溝X1
                    sngX2 = sng内径後溝X2
                End If
            End If
            sngY1 = sng基準Y + sng半径1
            sngY2 = sng基準Y - sng半径1
            ' Equal X means a corner or groove covers the whole segment, so nothing is drawn.
            If sng開始X <> sngX1 Then
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & sngX1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
            ' The second segment resumes at the groove's far wall and runs toward the stage end.
            If blnスナップ内径前 Or blnスナップ内径後 Then
                sngX1 = sngX2
                sngX2 = sng終了X
                ' With grooves at both ends, the middle segment stops at the back groove, and a
                ' third segment runs from that groove's far wall to the stage end.
                If blnスナップ内径前 And blnスナップ内径後 Then
                    ' Example with int向き 1: a bore from 100 to 140, front groove walls at 108 and
                    ' 110 and back groove walls at 128 and 130 give segments 100 to 108, 110 to
                    ' 128 and 130 to 140.
                    sngX2 = sng内径後溝X1
                End If
                If sngX1 <> sngX2 Then
                    strCmd = "_LINE" & vbCr & sngX1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    strCmd = "_LINE" & vbCr & sngX1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & sngX2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
                If blnスナップ内径前 And blnスナップ内径後 AndAlso sng内径後溝X2 <> sng終了X Then
                    strCmd = "_LINE" & vbCr & sng内径後溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    strCmd = "_LINE" & vbCr & sng内径後溝X2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If

            ' This is the shoulder at 開先幅 between the bore and the next stage. Each radius is
            ' pulled in by the corner on its side so the shoulder meets the corner ends.
            If bln二段内径使用 Or bln中繰り使用 Then
                sng開始X = sng左X + int向き * stuフランジチェック.sng開先幅
                sngX3 = sng開始X
                If bln二段内径使用 Then
                    ' Example: bore 40 and second step 50, with both corners of 1, give 半径1 24 and
                    ' 半径2 21. Accessory output then draws the shoulder from 21 to 24 on each side.
                    If sng二段目内径 > sng内径 Then
                        sng半径1 = sng二段目内径 * 0.5
                        sng半径2 = sng内径 * 0.5
                        If byt二段目左角処理 > 0 Then
                            sng半径1 -= sng二段目左角の大きさ
                        End If
                        If byt一段目奥角処理 > 0 Then
                            sng半径2 += sng一段目奥角の大きさ
                        End If
                    Else
                        ' When the second step is narrower, the bore radius is the outer end of
                        ' the shoulder, and each corner pulls its end toward the other.
                        sng半径1 = sng内径 * 0.5
                        sng半径2 = sng二段目内径 * 0.5
                        If byt一段目奥角処理 > 0 Then
                            sng半径1 -= sng一段目奥角の大きさ
                        End If
                        If byt二段目左角処理 > 0 Then
                            sng半径2 += sng二段目左角の大きさ
                        End If
                    End If
                ElseIf bln前段から斜め Then
                    ' For a slope, the shoulder is the corner's vertical edge from 角処理: 縦線相対Y for
                    ' type 2, otherwise the front offset, moved to 前相対X.
                    sng半径1 = sng内径 * 0.5
                    If byt一段目奥角処理 = 2 Then
                        sng半径1 += stu角処理.sng縦線相対Y
                    Else
                        sng半径1 += stu角処理.sng前相対Y
                        sngX3 = sng開始X + int向き * stu角処理.sng前相対X
                    End If
                Else
                    ' Without a second step, the shoulder is built the same way against the
                    ' counterbore.
                    If sng中繰り径 > sng内径 Then
                        sng半径1 = sng中繰り径 * 0.5
                        sng半径2 = sng内径 * 0.5
                        If byt中繰り奥角処理 > 0 Then
                            sng半径1 -= sng中繰り奥角の大きさ
                        End If
                        If byt一段目奥角処理 > 0 Then
                            sng半径2 += sng一段目奥角の大きさ
                        End If
                    Else
                        sng半径1 = sng内径 * 0.5
                        sng半径2 = sng中繰り径 * 0.5
                        If byt一段目奥角処理 > 0 Then
                            sng半径1 -= sng一段目奥角の大きさ
                        End If
                        If byt中繰り奥角処理 > 0 Then
                            sng半径2 += sng中繰り奥角の大きさ
                        End If
                    End If
                End If
                ' Accessory output draws only the ring between the two radii. The full view draws
                ' one line across ±半径1.
                If stuフランジチェック.bln付属出力 Then
                    ' With a slope and no second step, accessory output draws no shoulder here at
                    ' all.
                    If bln二段内径使用 Or Not bln前段から斜め Then
                        If sng半径1 <> sng半径2 Then
                            sngY1 = sng基準Y + sng半径1
                            sngY2 = sng基準Y + sng半径2
                            strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                            basCAD処理.MSG送信(LthWnd, strCmd)
                            sngY1 = sng基準Y - sng半径1
                            sngY2 = sng基準Y - sng半径2
                            strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                            basCAD処理.MSG送信(LthWnd, strCmd)
                        End If
                    End If
                Else
                    ' The full view draws the shoulder across the axis at ±半径1 only.
                    sngY1 = sng基準Y + sng半径1
                    sngY2 = sng基準Y - sng半径1
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    ' A sloped chamfer also gets a line across at its far end.
                    If Not bln二段内径使用 And bln前段から斜め And byt一段目奥角処理 = 1 Then
                        sngY1 = sng基準Y + (sng内径 * 0.5 + stu角処理.sng後相対Y)
                        sngY2 = sng基準Y - (sng内径 * 0.5 + stu角処理.sng後相対Y)
                        sngX3 = sng開始X + int向き * stu角処理.sng後相対X
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    End If
                End If
            End If

            ''左内角
            If byt左内角処理 > 0 Then
                ' 角Y1 lies one corner size out from the bore radius on the left face. The corner
                ' ends on the bore line, one size in from the face.
                sng角Y1 = sng内径 * 0.5 + sng左内角の大きさ
                sng角Y2 = sng内径 * 0.5
                Select Case byt左内角処理
                    Case 1
                        sngY1 = sng基準Y + sng角Y1
                        sngX4 = sng左X + int向き * sng左内角の大きさ
                        sngY2 = sng基準Y + sng角Y2
                        strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        sngY1 = sng基準Y - sng角Y1
                        sngY2 = sng基準Y - sng角Y2
                        strCmd = "_LINE" & vbCr & sng左X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    Case Else
                        ' Every arc type here is centred one size in from the face and one size
                        ' out from the bore radius.
                        sng円弧X = sng左X + int向き * sng左内角の大きさ
                        sng円弧Y上 = sng基準Y + sng角Y1
                        sng円弧Y下 = sng基準Y - sng角Y1
                        If int向き = 1 And byt左内角処理 = 2 Then
                            sng始点X = sng左X
                            sng始点Y = sng基準Y + sng角Y1
                            sng終点X = sng左X + int向き * sng左内角の大きさ
                            sng終点Y = sng基準Y + sng角Y2
                        Else
                            sng始点X = sng左X + int向き * sng左内角の大きさ
                            sng始点Y = sng基準Y + sng角Y2
                            sng終点X = sng左X
                            sng終点Y = sng基準Y + sng角Y1
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        If int向き = 1 And byt左内角処理 = 2 Then
                            sng始点X = sng左X + int向き * sng左内角の大きさ
                            sng始点Y = sng基準Y - sng角Y2
                            sng終点X = sng左X
                            sng終点Y = sng基準Y - sng角Y1
                        Else
                            sng始点X = sng左X
                            sng始点Y = sng基準Y - sng角Y1
                            sng終点X = sng左X + int向き * sng左内角の大きさ
                            sng終点Y = sng基準Y - sng角Y2
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                End Select
                ' In the full view, a chamfer at least as large as the option threshold gets a
                ' line across at its inner edge.
                If Not stuフランジチェック.bln付属出力 And byt左内角処理 = 1 And sng左内角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                    ' The line spans the bore diameter at the chamfer's inner end.
                    sngY1 = sng基準Y + sng内径 * 0.5
                    sngY2 = sng基準Y - sng内径 * 0.5
                    sngX3 = sng左X + int向き * sng左内角の大きさ
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If

            ''一段目奥角
            If byt一段目奥角処理 > 0 Then
                ' In the slope case with no second step, the points come from the 角処理 offsets
                ' added to 開先幅 and the bore radius. Otherwise X1 is 開先幅 and X2 one size back
                ' toward the left face. Example: 開先幅 20, size 2 and bore 40 turning outward give
                ' X1 20, X2 18, 角Y1 22 and 角Y2 20.
                If Not bln二段内径使用 And bln中繰り使用 And bln前段から斜め Then
                    sngX1 = stuフランジチェック.sng開先幅 + stu角処理.sng後相対X
                    sng角Y1 = sng内径 * 0.5 + stu角処理.sng後相対Y
                    sngX2 = stuフランジチェック.sng開先幅 + stu角処理.sng前相対X
                    sng角Y2 = sng内径 * 0.5 + stu角処理.sng前相対Y
                    sng円弧X = sng左X + int向き * (stuフランジチェック.sng開先幅 + stu角処理.sng円弧中心相対X)
                    sng円弧Y上 = sng基準Y + (sng内径 * 0.5 + stu角処理.sng円弧中心相対Y)
                    sng円弧Y下 = sng基準Y - (sng内径 * 0.5 + stu角処理.sng円弧中心相対Y)
                Else
                    sngX1 = stuフランジチェック.sng開先幅
                    sngX2 = sngX1 - sng一段目奥角の大きさ
                    sng角Y2 = sng内径 * 0.5
                    If bln一段目奥角外側 Then
                        sng角Y1 = sng角Y2 + sng一段目奥角の大きさ
                    Else
                        sng角Y1 = sng角Y2 - sng一段目奥角の大きさ
                    End If
                    sng円弧X = sng左X + int向き * sngX2
                    sng円弧Y上 = sng基準Y + sng角Y1
                    sng円弧Y下 = sng基準Y - sng角Y1
                End If
                Select Case byt一段目奥角処理
                    Case 1
                        ' The X values here are distances from the left face, so they are
                        ' converted with 左X and int向き before sending.
                        sngX3 = sng左X + int向き * sngX1
                        sngY1 = sng基準Y + sng角Y1
                        sngX4 = sng左X + int向き * sngX2
                        sngY2 = sng基準Y + sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        sngY1 = sng基準Y - sng角Y1
                        sngY2 = sng基準Y - sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    Case Else
                        ' An outward back corner sweeps the other way, so the points swap for
                        ' outward corners in +X and for inward corners in −X.
                        If int向き = 1 And bln一段目奥角外側 Or int向き = -1 And Not bln一段目奥角外側 Then
                            sng始点X = sng左X + int向き * sngX2
                            sng始点Y = sng基準Y + sng角Y2
                            sng終点X = sng左X + int向き * sngX1
                            sng終点Y = sng基準Y + sng角Y1
                        Else
                            sng始点X = sng左X + int向き * sngX1
                            sng始点Y = sng基準Y + sng角Y1
                            sng終点X = sng左X + int向き * sngX2
                            sng終点Y = sng基準Y + sng角Y2
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        If int向き = 1 And bln一段目奥角外側 Or int向き = -1 And Not bln一段目奥角外側 Then
                            sng始点X = sng左X + int向き * sngX1
                            sng始点Y = sng基準Y - sng角Y1
                            sng終点X = sng左X + int向き * sngX2
                            sng終点Y = sng基準Y - sng角Y2
                        Else
                            sng始点X = sng左X + int向き * sngX2
                            sng始点Y = sng基準Y - sng角Y2
                            sng終点X = sng左X + int向き * sngX1
                            sng終点Y = sng基準Y - sng角Y1
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                End Select
                ' The plain back-corner edge line is skipped for the slope case, which drew its
                ' own above.
                If Not (Not bln二段内径使用 And bln中繰り使用 And bln前段から斜め) Then
                    If Not stuフランジチェック.bln付属出力 And byt一段目奥角処理 = 1 And sng一段目奥角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                        sngY1 = sng基準Y + sng内径 * 0.5
                        sngY2 = sng基準Y - sng内径 * 0.5
                        ' The line sits at the bore-side end of the chamfer, 開先幅 less the corner
                        ' size.
                        sngX3 = sng左X + int向き * (stuフランジチェック.sng開先幅 - sng一段目奥角の大きさ)
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    End If
                End If
            End If
        End If

        basWinAPI.SleepWait(0)
        ' This is a cancel point between stages. Returning here leaves the first stage drawn.
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If gblnキャンセル Then
            Return False
        End If

        ''２段目
        If bln二段内径使用 And sng二段目内径 > 0 Then
            ' The second step runs from 開先幅 to 中繰りまでの幅, with its start moved in past its left
            ' corner. Its end is trimmed by its right corner before a counterbore, by 角処理's front
            ' offset for a slope, or by the right inner corner when no counterbore follows.
            sng開始X = sng左X + int向き * stuフランジチェック.sng開先幅
            sng終了X = sng左X + int向き * stuフランジチェック.sng中繰りまでの幅
            sng半径1 = sng二段目内径 * 0.5
            If byt二段目左角処理 > 0 Then
                sng開始X += int向き * sng二段目左角の大きさ
            End If
            If bln中繰り使用 Then
                If byt二段目右角処理 > 0 Then
                    If bln前段から斜め Then
                        sng終了X += int向き * stu角処理.sng前相対X
                    Else
                        sng終了X -= int向き * sng二段目右角の大きさ
                    End If
                End If
            ElseIf byt右内角処理 > 0 Then
                sng終了X -= int向き * sng右内角の大きさ
            End If
            sngX1 = sng終了X
            ' Grooves split this line exactly as they split the bore line.
            If blnスナップ二段前 Or blnスナップ二段後 Then
                If blnスナップ二段前 Then
                    sngX1 = sng二段前溝X2
                    sngX2 = sng二段前溝X1
                Else
                    sngX1 = sng二段後溝X1
                    sngX2 = sng二段後溝X2
                End If
            End If
            sngY1 = sng基準Y + sng半径1
            sngY2 = sng基準Y - sng半径1
            If sng開始X <> sngX1 Then
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & sngX1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
            If blnスナップ二段前 Or blnスナップ二段後 Then
                sngX1 = sngX2
                sngX2 = sng終了X
                If blnスナップ二段前 And blnスナップ二段後 Then
                    sngX2 = sng二段後溝X1
                End If
                If sngX1 <> sngX2 Then
                    strCmd = "_LINE" & vbCr & sngX1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    strCmd = "_LINE" & vbCr & sngX1.ToString("0.####") & "," & sngY2 & vbCr & sngX2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
                If blnスナップ二段前 And blnスナップ二段後 AndAlso sng二段後溝X2 <> sng終了X Then
                    strCmd = "_LINE" & vbCr & sng二段後溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    strCmd = "_LINE" & vbCr & sng二段後溝X2.ToString("0.####") & "," & sngY2 & vbCr & sng終了X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If

            ' With no bore, the first-stage block is skipped, so the face at 開先幅 across the second
            ' step is drawn here.
            If sng内径 = 0 Then
                sng開始X = sng左X + int向き * stuフランジチェック.sng開先幅
                sng半径1 = sng二段目内径 * 0.5
                If byt二段目左角処理 > 0 Then
                    sng半径1 -= sng二段目左角の大きさ
                End If
                sngY1 = sng基準Y + sng半径1
                sngY2 = sng基準Y - sng半径1
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng開始X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If

            ' This is the shoulder at 中繰りまでの幅 between the second step and the counterbore, built
            ' the same way as the first shoulder.
            If bln中繰り使用 Then
                ' The shoulder at 中繰りまでの幅 follows the same radius and corner rules as the first
                ' shoulder, with the second step in place of the bore.
                sng開始X = sng左X + int向き * stuフランジチェック.sng中繰りまでの幅
                sngX3 = sng開始X
                If bln前段から斜め Then
                    sng半径1 = sng二段目内径 * 0.5
                    If byt二段目右角処理 = 2 Then
                        sng半径1 += stu角処理.sng縦線相対Y
                    Else
                        sng半径1 += stu角処理.sng前相対Y
                        sngX3 = sng開始X + int向き * stu角処理.sng前相対X
                    End If
                ElseIf sng中繰り径 > sng二段目内径 Then
                    ' Example: second step 30 and counterbore 50, with corners of 1, give 半径1 24
                    ' and 半径2 16.
                    sng半径1 = sng中繰り径 * 0.5
                    sng半径2 = sng二段目内径 * 0.5
                    If byt中繰り奥角処理 > 0 Then
                        sng半径1 -= sng中繰り奥角の大きさ
                    End If
                    If byt二段目右角処理 > 0 Then
                        sng半径2 += sng二段目右角の大きさ
                    End If
                Else
                    sng半径1 = sng二段目内径 * 0.5
                    sng半径2 = sng中繰り径 * 0.5
                    If byt二段目右角処理 > 0 Then
                        sng半径1 -= sng二段目右角の大きさ
                    End If
                    If byt中繰り奥角処理 > 0 Then
                        sng半径2 += sng中繰り奥角の大きさ
                    End If
                End If
                ' As with the first shoulder, accessory output draws only the ring between the
                ' radii and skips the sloped case, while the full view draws one line across.
                If stuフランジチェック.bln付属出力 Then
                    If Not bln前段から斜め Then
                        If sng半径1 <> sng半径2 Then
                            sngY1 = sng基準Y + sng半径1
                            sngY2 = sng基準Y + sng半径2
                            strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2 & vbCr & vbCr
                            basCAD処理.MSG送信(LthWnd, strCmd)
                            sngY1 = sng基準Y - sng半径1
                            sngY2 = sng基準Y - sng半径2
                            strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                            basCAD処理.MSG送信(LthWnd, strCmd)
                        End If
                    End If
                Else
                    sngY1 = sng基準Y + sng半径1
                    sngY2 = sng基準Y - sng半径1
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    If bln前段から斜め And byt二段目右角処理 = 1 Then
                        sngY1 = sng基準Y + (sng二段目内径 * 0.5 + stu角処理.sng後相対Y)
                        sngY2 = sng基準Y - (sng二段目内径 * 0.5 + stu角処理.sng後相対Y)
                        sngX3 = sng開始X + int向き * stu角処理.sng後相対X
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    End If
                End If
            End If

            ''二段目左角
            If byt二段目左角処理 > 0 Then
                ' X1 is 開先幅 and X2 one size further in, since this corner sits at the start of the
                ' second step. 角Y1 moves out from or in toward the step radius, following the way
                ' the corner turns.
                sngX1 = stuフランジチェック.sng開先幅
                sngX2 = sngX1 + sng二段目左角の大きさ
                sng角Y2 = sng二段目内径 * 0.5
                If bln二段目左角外側 Then
                    sng角Y1 = sng角Y2 + sng二段目左角の大きさ
                Else
                    sng角Y1 = sng角Y2 - sng二段目左角の大きさ
                End If
                Select Case byt二段目左角処理
                    Case 1
                        sngX3 = sng左X + int向き * sngX1
                        sngY1 = sng基準Y + sng角Y1
                        sngX4 = sng左X + int向き * sngX2
                        sngY2 = sng基準Y + sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        sngX3 = sng左X + int向き * sngX1
                        sngY1 = sng基準Y - sng角Y1
                        sngX4 = sng左X + int向き * sngX2
                        sngY2 = sng基準Y - sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    Case Else
                        sng円弧X = sng左X + int向き * sngX2
                        sng円弧Y上 = sng基準Y + sng角Y1
                        sng円弧Y下 = sng基準Y - sng角Y1
                        ' The point order flips with int向き and flips again for an outward corner,
                        ' since each of these reverses the arc's sense.
                        If int向き = 1 And bln二段目左角外側 Or int向き = -1 And Not bln二段目左角外側 Then
                            sng始点X = sng左X + int向き * sngX1
                            sng始点Y = sng基準Y + sng角Y1
                            sng終点X = sng左X + int向き * sngX2
                            sng終点Y = sng基準Y + sng角Y2
                        Else
                            sng始点X = sng左X + int向き * sngX2
                            sng始点Y = sng基準Y + sng角Y2
                            sng終点X = sng左X + int向き * sngX1
                            sng終点Y = sng基準Y + sng角Y1
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        If int向き = 1 And bln二段目左角外側 Or int向き = -1 And Not bln二段目左角外側 Then
                            sng始点X = sng左X + int向き * sngX2
                            sng始点Y = sng基準Y - sng角Y2
                            sng終点X = sng左X + int向き * sngX1
                            sng終点Y = sng基準Y - sng角Y1
                        Else
                            sng始点X = sng左X + int向き * sngX1
                            sng始点Y = sng基準Y - sng角Y1
                            sng終点X = sng左X + int向き * sngX2
                            sng終点Y = sng基準Y - sng角Y2
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                End Select
                If Not stuフランジチェック.bln付属出力 And byt二段目左角処理 = 1 And sng二段目左角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                    sngY1 = sng基準Y + sng二段目内径 * 0.5
                    sngY2 = sng基準Y - sng二段目内径 * 0.5
                    ' The line sits one corner size past 開先幅, where the chamfer meets the
                    ' second-step line.
                    sngX3 = sng左X + int向き * (stuフランジチェック.sng開先幅 + sng二段目左角の大きさ)
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If

            ''二段目右角
            If byt二段目右角処理 > 0 Then
                ' In the slope case, the corner points come from the 角処理 offsets at the slope
                ' start.
                If bln前段から斜め Then
                    sngX1 = stuフランジチェック.sng中繰りまでの幅 + stu角処理.sng後相対X
                    sng角Y1 = sng二段目内径 * 0.5 + stu角処理.sng後相対Y
                    sngX2 = stuフランジチェック.sng中繰りまでの幅 + stu角処理.sng前相対X
                    sng角Y2 = sng二段目内径 * 0.5
                    sng円弧X = sng左X + int向き * (stuフランジチェック.sng中繰りまでの幅 + stu角処理.sng円弧中心相対X)
                    sng円弧Y上 = sng基準Y + (sng二段目内径 * 0.5 + stu角処理.sng円弧中心相対Y)
                    sng円弧Y下 = sng基準Y - (sng二段目内径 * 0.5 + stu角処理.sng円弧中心相対Y)
                Else
                    ' Without a slope, X1 is 中繰りまでの幅 and X2 lies one size back toward the left
                    ' face.
                    sngX1 = stuフランジチェック.sng中繰りまでの幅
                    sngX2 = sngX1 - sng二段目右角の大きさ
                    sng角Y2 = sng二段目内径 * 0.5
                    If bln二段目右角外側 Then
                        sng角Y1 = sng角Y2 + sng二段目右角の大きさ
                    Else
                        sng角Y1 = sng角Y2 - sng二段目右角の大きさ
                    End If
                    sng円弧X = sng左X + int向き * sngX2
                    sng円弧Y上 = sng基準Y + sng角Y1
                    sng円弧Y下 = sng基準Y - sng角Y1
                End If
                Select Case byt二段目右角処理
                    Case 1
                        sngX3 = sng左X + int向き * sngX1
                        sngY1 = sng基準Y + sng角Y1
                        sngX4 = sng左X + int向き * sngX2
                        sngY2 = sng基準Y + sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        sngX3 = sng左X + int向き * sngX1
                        sngY1 = sng基準Y - sng角Y1
                        sngX4 = sng左X + int向き * sngX2
                        sngY2 = sng基準Y - sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    Case Else
                        ' The right corner faces the opposite way from the left one, so this swap
                        ' condition is the inverse of the second-step left corner's.
                        If int向き = 1 And Not bln二段目右角外側 Or int向き = -1 And bln二段目右角外側 Then
                            sng始点X = sng左X + int向き * sngX1
                            sng始点Y = sng基準Y + sng角Y1
                            sng終点X = sng左X + int向き * sngX2
                            sng終点Y = sng基準Y + sng角Y2
                        Else
                            sng始点X = sng左X + int向き * sngX2
                            sng始点Y = sng基準Y + sng角Y2
                            sng終点X = sng左X + int向き * sngX1
                            sng終点Y = sng基準Y + sng角Y1
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        If int向き = 1 And Not bln二段目右角外側 Or int向き = -1 And bln二段目右角外側 Then
                            sng始点X = sng左X + int向き * sngX2
                            sng始点Y = sng基準Y - sng角Y2
                            sng終点X = sng左X + int向き * sngX1
                            sng終点Y = sng基準Y - sng角Y1
                        Else
                            sng始点X = sng左X + int向き * sngX1
                            sng始点Y = sng基準Y - sng角Y1
                            sng終点X = sng左X + int向き * sngX2
                            sng終点Y = sng基準Y - sng角Y2
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                End Select
                If Not bln前段から斜め And Not stuフランジチェック.bln付属出力 And byt二段目右角処理 = 1 And sng二段目右角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                    sngY1 = sng基準Y + sng二段目内径 * 0.5
                    sngY2 = sng基準Y - sng二段目内径 * 0.5
                    ' The line sits one corner size before 中繰りまでの幅.
                    sngX3 = sng左X + int向き * (stuフランジチェック.sng中繰りまでの幅 - sng二段目右角の大きさ)
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If
        End If

        ''中繰り
        If bln中繰り使用 And sng中繰り径 > 0 Then
            ' When the stage before the counterbore has diameter 0, its face is drawn here, unless
            ' the wall slopes in from that stage.
            If (Not bln二段内径使用 And sng内径 = 0 Or bln二段内径使用 And sng二段目内径 = 0) And Not bln前段から斜め Then
                sng開始X = sng左X + int向き * stuフランジチェック.sng中繰りまでの幅
                sng半径1 = sng中繰り径 * 0.5
                If byt中繰り奥角処理 > 0 Then
                    sng半径1 -= sng中繰り奥角の大きさ
                End If
                sngY1 = sng基準Y + sng半径1
                sngY2 = sng基準Y - sng半径1
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng開始X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
            ' With a slope, the line starts at the previous stage radius and ends at the
            ' counterbore radius, so both lines drawn below are tapered. Otherwise both radii are
            ' the counterbore's.
            If bln前段から斜め Then
                If bln二段内径使用 Then
                    sng半径1 = sng二段目内径 * 0.5
                Else
                    sng半径1 = sng内径 * 0.5
                End If
            Else
                sng半径1 = sng中繰り径 * 0.5
            End If
            sng半径2 = sng中繰り径 * 0.5
            ' Before trimming, the counterbore line runs from 中繰りまでの幅 to the right face.
            sng開始X = sng左X + int向き * stuフランジチェック.sng中繰りまでの幅
            sng終了X = sng右X
            ' With a slope, the line starts after the corner at the slope start. Otherwise it
            ' starts after the back corner.
            If bln前段から斜め Then
                If bln二段内径使用 And byt二段目右角処理 > 0 Or Not bln二段内径使用 And byt一段目奥角処理 > 0 Then
                    sng開始X += int向き * stu角処理.sng後相対X
                    sng半径1 += stu角処理.sng後相対Y
                End If
            ElseIf byt中繰り奥角処理 > 0 Then
                ' Without a slope, the line starts past the counterbore back corner.
                sng開始X += int向き * sng中繰り奥角の大きさ
            End If
            ' The right end is trimmed by the right inner corner: by the 角処理 offset for a slope,
            ' else by the corner size.
            If byt右内角処理 > 0 Then
                If bln前段から斜め Then
                    ' The stu中繰り右 offsets are relative to the right-face corner, so they shift the
                    ' end X from 右X and the end radius from the counterbore radius.
                    sng終了X += int向き * stu中繰り右.sng前相対X
                    sng半径2 += stu中繰り右.sng前相対Y
                Else
                    sng終了X -= int向き * sng右内角の大きさ
                End If
            End If
            sngX1 = sng終了X
            If blnスナップ中繰前 Or blnスナップ中繰後 Then
                If blnスナップ中繰前 Then
                    sngX1 = sng中繰前溝X2
                    sngX2 = sng中繰前溝X1
                Else
                    sngX1 = sng中繰後溝X1
                    sngX2 = sng中繰後溝X2
                End If
            End If
            ' This first segment goes from 半径1 at its start to 半径2 at its end, so with a slope it
            ' is the tapered wall. Example: a slope from second step 30 to counterbore 50, with no
            ' corners and no groove, runs from radius 15 at 中繰りまでの幅 to radius 25 at 右X.
            If sng開始X <> sngX1 Then
                sngY1 = sng基準Y + sng半径1
                sngY2 = sng基準Y + sng半径2
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
                sngY1 = sng基準Y - sng半径1
                sngY2 = sng基準Y - sng半径2
                strCmd = "_LINE" & vbCr & sng開始X.ToString("0.####") & "," & sngY1 & vbCr & sngX1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
            If blnスナップ中繰前 Or blnスナップ中繰後 Then
                sngX1 = sngX2
                sngX2 = sng終了X
                If blnスナップ中繰前 And blnスナップ中繰後 Then
                    sngX2 = sng中繰後溝X1
                End If
                sngY1 = sng基準Y + sng半径1
                sngY2 = sng基準Y - sng半径1
                If sngX1 <> sngX2 Then
                    strCmd = "_LINE" & vbCr & sngX1.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    strCmd = "_LINE" & vbCr & sngX1.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & sngX2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
                If blnスナップ中繰前 And blnスナップ中繰後 AndAlso sng中繰後溝X2 <> sng終了X Then
                    strCmd = "_LINE" & vbCr & sng中繰後溝X2.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    strCmd = "_LINE" & vbCr & sng中繰後溝X2.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & sng終了X.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If

            ''中繰り奥角
            If byt中繰り奥角処理 > 0 Then
                ' The counterbore back corner is measured from the right face, 中繰り長さ in from 右X.
                sngX1 = sng中繰り長さ
                sngX2 = sngX1 - sng中繰り奥角の大きさ
                sng角Y2 = sng中繰り径 * 0.5
                If bln中繰り奥角外側 Then
                    sng角Y1 = sng角Y2 + sng中繰り奥角の大きさ
                Else
                    sng角Y1 = sng角Y2 - sng中繰り奥角の大きさ
                End If
                Select Case byt中繰り奥角処理
                    Case 1
                        ' X3 and X4 are taken back from 右X. Example: 右X 60, 中繰り長さ 15, size 1 and
                        ' int向き 1 give X3 45 and X4 46.
                        sngX3 = sng右X - int向き * sngX1
                        sngY1 = sng基準Y + sng角Y1
                        sngX4 = sng右X - int向き * sngX2
                        sngY2 = sng基準Y + sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        sngX3 = sng右X - int向き * sngX1
                        sngY1 = sng基準Y - sng角Y1
                        sngX4 = sng右X - int向き * sngX2
                        sngY2 = sng基準Y - sng角Y2
                        strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                    Case Else
                        sng円弧X = sng右X - int向き * sngX2
                        sng円弧Y上 = sng基準Y + sng角Y1
                        sng円弧Y下 = sng基準Y - sng角Y1
                        ' The base order depends on int向き and the type, and the outward swap below
                        ' may reverse it again.
                        If int向き = 1 And byt中繰り奥角処理 = 2 Then
                            sng始点X = sng右X - int向き * sngX2
                            sng始点Y = sng基準Y + sng角Y2
                            sng終点X = sng右X - int向き * sngX1
                            sng終点Y = sng基準Y + sng角Y1
                        Else
                            sng始点X = sng右X - int向き * sngX1
                            sng始点Y = sng基準Y + sng角Y1
                            sng終点X = sng右X - int向き * sngX2
                            sng終点Y = sng基準Y + sng角Y2
                        End If
                        ' An outward counterbore back corner bends the other way, so start and end
                        ' swap to keep the arc on the correct side.
                        If bln中繰り奥角外側 Then
                            sng退避X = sng始点X
                            sngWork = sng始点Y
                            sng始点X = sng終点X
                            sng始点Y = sng終点Y
                            sng終点X = sng退避X
                            sng終点Y = sngWork
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                        If int向き = 1 And byt中繰り奥角処理 = 2 Then
                            sng始点X = sng右X - int向き * sngX1
                            sng始点Y = sng基準Y - sng角Y1
                            sng終点X = sng右X - int向き * sngX2
                            sng終点Y = sng基準Y - sng角Y2
                        Else
                            sng始点X = sng右X - int向き * sngX2
                            sng始点Y = sng基準Y - sng角Y2
                            sng終点X = sng右X - int向き * sngX1
                            sng終点Y = sng基準Y - sng角Y1
                        End If
                        If bln中繰り奥角外側 Then
                            sng退避X = sng始点X
                            sngWork = sng始点Y
                            sng始点X = sng終点X
                            sng始点Y = sng終点Y
                            sng終点X = sng退避X
                            sng終点Y = sngWork
                        End If
                        strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                        basCAD処理.MSG送信(LthWnd, strCmd)
                End Select
                If Not stuフランジチェック.bln付属出力 And byt中繰り奥角処理 = 1 And sng中繰り奥角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                    sngY1 = sng基準Y + sng中繰り径 * 0.5
                    sngY2 = sng基準Y - sng中繰り径 * 0.5
                    ' The line sits one corner size past 中繰りまでの幅 and spans the counterbore
                    ' diameter.
                    sngX3 = sng左X + int向き * (stuフランジチェック.sng中繰りまでの幅 + sng中繰り奥角の大きさ)
                    strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                End If
            End If
        End If

        ' This cancel point comes after the second step and the counterbore, and everything sent
        ' so far stays in the drawing.
        basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If gblnキャンセル Then
            Return False
        End If

        ''右内角
        bln内側あり = False
        ' The open radius at the right face follows the same choice as the right-face line:
        ' counterbore, else second step, else bore. It counts only when that diameter is nonzero.
        If bln中繰り使用 Then
            If sng中繰り径 > 0 Then
                bln内側あり = True
                sng角Y2 = sng中繰り径 * 0.5
            End If
        ElseIf bln二段内径使用 Then
            If sng二段目内径 > 0 Then
                bln内側あり = True
                sng角Y2 = sng二段目内径 * 0.5
            End If
        ElseIf sng内径 > 0 Then
            bln内側あり = True
            sng角Y2 = sng内径 * 0.5
        End If
        ' Only the opening at the right face gets a corner. With a slope, its points come from
        ' stu中繰り右. Otherwise it is the corner size in from the face and out from the radius.
        If bln内側あり AndAlso byt右内角処理 > 0 Then
            ' For a slope, 角Y1, 角Y2 and the end point X1 come from the stu中繰り右 offsets relative to
            ' the corner at the right face, and the arc centre comes from its centre offsets.
            If bln中繰り使用 And bln前段から斜め Then
                sng角Y1 = sng角Y2 + stu中繰り右.sng後相対Y
                sng角Y2 += stu中繰り右.sng前相対Y
                sngX1 = sng右X + int向き * stu中繰り右.sng前相対X
                sng円弧X = sng右X + int向き * stu中繰り右.sng円弧中心相対X
                sng円弧Y上 = sng基準Y + (sng中繰り径 * 0.5 + stu中繰り右.sng円弧中心相対Y)
                sng円弧Y下 = sng基準Y - (sng中繰り径 * 0.5 + stu中繰り右.sng円弧中心相対Y)
            Else
                ' Example: counterbore 50, size 1, 右X 60 and int向き 1 give 角Y2 25, 角Y1 26 and X1
                ' 59.
                sng角Y1 = sng角Y2 + sng右内角の大きさ
                sngX1 = sng右X - int向き * sng右内角の大きさ
                ' Type 2 is centred at the inset point (X1, 角Y1). Other arc types are centred on
                ' the sharp corner at (右X, 角Y2).
                If byt右内角処理 = 2 Then
                    sng円弧X = sngX1
                    sng円弧Y上 = sng基準Y + sng角Y1
                    sng円弧Y下 = sng基準Y - sng角Y1
                Else
                    sng円弧X = sng右X
                    sng円弧Y上 = sng基準Y + sng角Y2
                    sng円弧Y下 = sng基準Y - sng角Y2
                End If
            End If
            Select Case byt右内角処理
                ' The chamfer joins (右X, 角Y1) on the face to (X1, 角Y2) on the opening line.
                Case 1
                    sngY1 = sng基準Y + sng角Y1
                    sngX4 = sngX1
                    sngY2 = sng基準Y + sng角Y2
                    strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    sngY1 = sng基準Y - sng角Y1
                    sngY2 = sng基準Y - sng角Y2
                    strCmd = "_LINE" & vbCr & sng右X.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX4.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                Case Else
                    If int向き = 1 And byt右内角処理 = 2 Then
                        sng始点X = sngX1
                        sng始点Y = sng基準Y + sng角Y2
                        sng終点X = sng右X
                        sng終点Y = sng基準Y + sng角Y1
                    Else
                        sng始点X = sng右X
                        sng始点Y = sng基準Y + sng角Y1
                        sng終点X = sngX1
                        sng終点Y = sng基準Y + sng角Y2
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y上.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
                    If int向き = 1 And byt右内角処理 = 2 Then
                        sng始点X = sng右X
                        sng始点Y = sng基準Y - sng角Y1
                        sng終点X = sngX1
                        sng終点Y = sng基準Y - sng角Y2
                    Else
                        sng始点X = sngX1
                        sng始点Y = sng基準Y - sng角Y2
                        sng終点X = sng右X
                        sng終点Y = sng基準Y - sng角Y1
                    End If
                    strCmd = "_ARC" & vbCr & "C" & vbCr & sng円弧X.ToString("0.####") & "," & sng円弧Y下.ToString("0.####") & vbCr & sng始点X.ToString("0.####") & "," & sng始点Y.ToString("0.####") & vbCr & sng終点X.ToString("0.####") & "," & sng終点Y.ToString("0.####") & vbCr
                    basCAD処理.MSG送信(LthWnd, strCmd)
            End Select
            ' In the full view, a chamfer at or above the threshold gets a line across, one size
            ' in from the right face. It spans the counterbore diameter if a counterbore is used,
            ' else ±角Y2.
            If Not stuフランジチェック.bln付属出力 And byt右内角処理 = 1 And sng右内角の大きさ >= gstuオプション.sng角処理縦線閾値 Then
                sngY1 = sng基準Y + If(bln中繰り使用, sng中繰り径 * 0.5, sng角Y2)
                sngY2 = sng基準Y - If(bln中繰り使用, sng中繰り径 * 0.5, sng角Y2)
                sngX3 = sng右X - int向き * sng右内角の大きさ
                strCmd = "_LINE" & vbCr & sngX3.ToString("0.####") & "," & sngY1.ToString("0.####") & vbCr & sngX3.ToString("0.####") & "," & sngY2.ToString("0.####") & vbCr & vbCr
                basCAD処理.MSG送信(LthWnd, strCmd)
            End If
        End If

        ' This last cancel point comes before any hole is drawn.
        basWinAPI.SleepWait(0)
        If basWinAPI.GetInputState() <> 0 Then
            Application.DoEvents()
        End If
        If gblnキャンセル Then
            Return False
        End If

        ''ネジ穴
        If dv穴.Count > 0 Then
            For lngi = 0 To dv穴.Count - 1
                drv行 = dv穴.Item(lngi)
                ' The row's columns fill stu穴, which ネジ穴出力 reads. stu穴 is reused for every row, so
                ' each field is overwritten here.
                stu穴.int番号 = drv行.Item("番号")
                stu穴.bln向き = drv行.Item("向き")
                stu穴.sngPCD = drv行.Item("PCD")
                stu穴.byt穴数 = drv行.Item("穴数")
                stu穴.sng開始角度 = drv行.Item("開始角度")
                stu穴.byt種類 = drv行.Item("種類")
                stu穴.byt形状 = drv行.Item("形状")
                stu穴.byt基準サイズ = drv行.Item("基準サイズ")
                stu穴.sng数値1 = drv行.Item("数値1")
                stu穴.sng数値2 = drv行.Item("数値2")
                stu穴.sng数値3 = drv行.Item("数値3")
                stu穴.sng数値4 = drv行.Item("数値4")

                ' By default, a hole spans the full length between the faces.
                sng開始X = sng左X
                sng終了X = sng右X
                ' A PCD beyond the outer diameter can only pass through the collar, so the hole
                ' spans from the left face to 鍔長さ.
                If stu穴.sngPCD > sng外径 Then
                    sng終了X = sng左X + int向き * sng鍔長さ
                Else
                    ' Otherwise the hole starts where the material first reaches the PCD, seen
                    ' from the left face. That is the face itself when the PCD lies outside the
                    ' open diameter, else the depth of the next smaller stage. The empty branch
                    ' keeps the face. The right end works the same way from the right face.
                    If stu穴.sngPCD > sng左段径1 Then
                    ElseIf stu穴.sngPCD > sng左段径2 Then
                        ' Example: bore 40 with a second step 30 beginning 25 in. A PCD of 35 is
                        ' not above 40 but is above 30, so the hole starts 25 in from the left
                        ' face.
                        sng開始X = sng左X + int向き * sng左段長さ2
                    Else
                        sng開始X = sng左X + int向き * sng左段長さ3
                    End If
                    If stu穴.sngPCD > sng右段径1 Then
                    ElseIf stu穴.sngPCD > sng右段径2 Then
                        ' Example: counterbore 50 over 中繰り長さ 15, with a second step 30. A PCD of
                        ' 40 is above 30 but not above 50, so the hole ends 15 in from the right
                        ' face.
                        sng終了X = sng右X - int向き * sng右段長さ2
                    Else
                        sng終了X = sng右X - int向き * sng右段長さ3
                    End If
                End If

                ' 向き True drives the hole from the other face, so start and end swap.
                If stu穴.bln向き Then
                    sngX1 = sng開始X
                    sng開始X = sng終了X
                    sng終了X = sngX1
                End If

                ' The reference-line data is kept per row so the merge loop below can draw one
                ' shared line for rows that coincide.
                stu基準線(lngi).bln向き = stu穴.bln向き
                stu基準線(lngi).sngPCD = stu穴.sngPCD
                ' The stored start X is taken after the 向き swap, so it is the face the hole is
                ' driven from. The call gets that X and the span Math.Abs(開始X − 終了X), which is
                ' positive in either direction. Example: 開始X 160 and 終了X 100 give 60.
                stu基準線(lngi).sng開始X = sng開始X

                ' The direction is flipped only for the ネジ穴出力 call. stu基準線 above already holds the
                ' row's own direction, so the reference lines merged below combine that direction
                ' with int向き themselves.
                If bln基準点1 Then
                    If stu穴.bln向き Then
                        stu穴.bln向き = False
                    Else
                        stu穴.bln向き = True
                    End If
                End If

                ネジ穴出力(LthWnd, stu穴, sng開始X, sngネジY, Math.Abs(sng開始X - sng終了X), False, 0, 0, 0, blnネジ基準線出力, sng余分長さ, stu基準線(lngi).bln上出力済み, stu基準線(lngi).bln下出力済み, stu基準線(lngi).sng距離, False)

                ' A cancel between holes leaves the holes drawn so far in place.
                basWinAPI.SleepWait(0)
                ' Pending messages are handled before the cancel flag is read, as at the earlier
                ' cancel points.
                If basWinAPI.GetInputState() <> 0 Then
                    Application.DoEvents()
                End If
                If gblnキャンセル Then
                    Return False
                End If
            Next
        End If

        ''ネジ穴基準線
        If byt穴数 > 0 Then
            ' Rows with the same start X and PCD share one reference line per side. If any row in
            ' the group already has that side drawn, no line is drawn for that side. Otherwise the
            ' earliest row draws it with the longest 距離 in the group, and the later rows are
            ' marked as drawn. Example: two rows at PCD 80 with the same start X and 距離 12 and 20
            ' give one line of length 20 plus the excess at both ends.
            For bytj = 0 To byt穴数 - 1
                ' The earliest row of each group is copied into stuネジ穴基準線, so merging changes only
                ' this copy and the later rows' flags.
                stuネジ穴基準線.bln向き = stu基準線(bytj).bln向き
                stuネジ穴基準線.sngPCD = stu基準線(bytj).sngPCD
                stuネジ穴基準線.sng開始X = stu基準線(bytj).sng開始X
                stuネジ穴基準線.sng距離 = stu基準線(bytj).sng距離
                stuネジ穴基準線.bln上出力済み = stu基準線(bytj).bln上出力済み
                stuネジ穴基準線.bln下出力済み = stu基準線(bytj).bln下出力済み

                ' The last row has no later rows to compare against and is drawn from its own
                ' data.
                If bytj < byt穴数 - 1 Then
                    For bytk = bytj + 1 To byt穴数 - 1
                        ' Matching uses exact Single equality, so only rows whose start X and PCD
                        ' came out identical are merged.
                        If stuネジ穴基準線.sng開始X = stu基準線(bytk).sng開始X And stuネジ穴基準線.sngPCD = stu基準線(bytk).sngPCD Then
                            ' The upper side is considered only when at least one of the pair
                            ' still needs its line.
                            If Not stuネジ穴基準線.bln上出力済み Or Not stu基準線(bytk).bln上出力済み Then
                                ' A later row that already has its line marks the whole group as
                                ' drawn on this side.
                                If stu基準線(bytk).bln上出力済み Then
                                    stuネジ穴基準線.bln上出力済み = True
                                Else
                                    ' Otherwise the later row hands its line over to the group.
                                    ' The longer 距離 is kept while the group still needs the line,
                                    ' and the later row is marked drawn so it is not drawn again.
                                    If Not stuネジ穴基準線.bln上出力済み And stuネジ穴基準線.sng距離 < stu基準線(bytk).sng距離 Then
                                        stuネジ穴基準線.sng距離 = stu基準線(bytk).sng距離
                                    End If
                                    stu基準線(bytk).bln上出力済み = True
                                End If
                            End If
                            ' The lower side follows the same rules independently, so one side can
                            ' be drawn while the other is not.
                            If Not stuネジ穴基準線.bln下出力済み Or Not stu基準線(bytk).bln下出力済み Then
                                If stu基準線(bytk).bln下出力済み Then
                                    stuネジ穴基準線.bln下出力済み = True
                                Else
                                    If Not stuネジ穴基準線.bln下出力済み And stuネジ穴基準線.sng距離 < stu基準線(bytk).sng距離 Then
                                        stuネジ穴基準線.sng距離 = stu基準線(bytk).sng距離
                                    End If
                                    stu基準線(bytk).bln下出力済み = True
                                End If
                            End If
                        End If
                    Next
                End If

                ' int穴向き points along the hole: the drawing direction, reversed when the row's 向き
                ' is True. The line starts 余分長さ behind the start X and ends 余分長さ past 距離. Example:
                ' start 100, int穴向き 1, 距離 20, excess 3 give a line from 97 to 123.
                If Not stuネジ穴基準線.bln上出力済み Or Not stuネジ穴基準線.bln下出力済み Then
                    ' A row with 向き True runs its hole against the drawing direction.
                    If Not stuネジ穴基準線.bln向き Then
                        int穴向き = int向き
                    Else
                        int穴向き = -1 * int向き
                    End If
                    sng開始X = stuネジ穴基準線.sng開始X - int穴向き * sng余分長さ
                    sng終了X = stuネジ穴基準線.sng開始X + int穴向き * (stuネジ穴基準線.sng距離 + sng余分長さ)
                    If Not stuネジ穴基準線.bln上出力済み Then
                        ' The upper line sits half the PCD above the axis, and the lower line the
                        ' same distance below. ネジ線出力 gets the start and end X worked out above.
                        sng角Y1 = sng基準Y + stuネジ穴基準線.sngPCD * 0.5
                        ネジ線出力(LthWnd, stuネジ穴基準線.sng開始X, sng角Y1, sng開始X, 0, sng終了X, 0, False, False, 0, 0, 0, 1)
                    End If
                    If Not stuネジ穴基準線.bln下出力済み Then
                        sng角Y1 = sng基準Y - stuネジ穴基準線.sngPCD * 0.5
                        ネジ線出力(LthWnd, stuネジ穴基準線.sng開始X, sng角Y1, sng開始X, 0, sng終了X, 0, False, False, 0, 0, 0, 1)
                    End If
                End If
            Next
        End If

        ''基準線
        If bln基準線使用 Then
            基準線出力(LthWnd, 0, sng左X - int向き * sng余分長さ, sng基準Y, sng右X + int向き * sng余分長さ, sng基準Y, 0, 0)
        End If

        ''寸法
        If bln寸法使用 Then
            ' Dimensions come last, after all geometry and every cancel check.
            bln戻り = フランジ出力_側面寸法(LthWnd, sng基準X, sng基準Y, lng図形番号, stuフランジチェック)
        End If

        ' True is returned once all geometry, the hole lines and any requested axis line and
        ' dimensions have been sent.
        Return True

    End Function
End Module
