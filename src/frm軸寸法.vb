' Edits the settings of one shaft row in TM_軸, the row whose 図形番号 equals gstu選択データ.lng図形番号. The
' row holds four dimension records for the tip hole and the bore, two finish-symbol records, and
' the shared dimension, leader, chamfer and finish-symbol settings. On load the row is read once
' into the form's mstu fields and shown as text built by 寸法文 and 仕上文; the text boxes are only
' written to, never read back. Each edit button places one mstu field in a global (gstu寸法渡し,
' gstu仕上渡し, gstu寸法 or gstu仕上記号), opens a modal dialog, and then copies the global back into that
' field. Nothing reaches the database until the return button runs データ書込 (two UPDATE statements),
' then 基準点書込, then opens frm軸 and closes this form.
Option Explicit On 

Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid

Public Class frm軸寸法


    ''' <summary>
    ''' Used by the adapter in データ読込 and by both UPDATE commands in データ書込. Its connection string is
    ''' set in frmLoad, so both methods depend on the form having loaded first.
    ''' </summary>
    Private Connection As New OleDbConnection()
    ''' <summary>
    ''' Receives the TM_軸 rows selected by 図形番号; only the first row of that table is ever read.
    ''' </summary>
    Dim setクララ As New DataSet
    Dim ada軸 As New OleDbDataAdapter
    Dim mblnイベント停止 As Boolean = True
    Dim mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box whose text a mouse click has already selected. テキスト_MouseDown sets it
    ''' and テキスト_Leave clears it.
    ''' </summary>
    Dim mstrTarget As String

    '軸寸法 --------------------------------------------------------------
    Dim mstu先端穴径寸法 As 寸法渡し
    ''' <summary>
    ''' The 先端穴径 and 中繰り径 records are diameters with 規格_分類 1 and standard head and number read from
    ''' the row. The two length records use 規格_分類 2 and always have bln公差入力 False.
    ''' </summary>
    Dim mstu先端穴長さ寸法 As 寸法渡し
    Dim mstu中繰り径寸法 As 寸法渡し
    Dim mstu中繰り長さ寸法 As 寸法渡し

    '軸仕上記号 --------------------------------------------------------
    Dim mstu先端穴径仕上 As 仕上渡し
    Dim mstu中繰り径仕上 As 仕上渡し

    ' 軸共通
    Dim mstu寸法 As 寸法
    ''' <summary>
    ''' mstu引出線 and mstu面取り寸法 share the type 寸法 with mstu寸法, and all three pass through the same
    ''' global gstu寸法 in their button handlers.
    ''' </summary>
    Dim mstu引出線 As 寸法
    Dim mstu面取り寸法 As 寸法
    Dim mstu仕上記号 As 仕上記号

    Dim mbln一括寸法 As Boolean


    '======================================================================
    '
    ' 機能：戻るボタン
    '
    '======================================================================
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' Both writes finish before frm軸 is created. If データ書込 fails, its Catch ends the
        ' application before 基準点書込 runs or frm軸 is shown.
        Me.Cursor = Cursors.WaitCursor

        'データの更新
        データ書込()

        '基準点の書込み
        基準点書込()

        ' 管理図面の軸ウィンドウを開く
        Dim frm As New frm軸
        ' frm軸 is shown modelessly, and this form then closes itself.
        frm.Show()

        'フォームのアンロード
        Me.Close()

    End Sub
    '======================================================================
    '
    ' 機能：初期処理
    '
    '======================================================================
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'ヘルプの設定
        Dim help As New HelpProvider
        ' F1 on this form opens kurara.chm from the application folder at topic id 207000.
        help.HelpNamespace = Application.StartupPath & "\kurara.chm"
        help.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        help.SetHelpKeyword(Me, "207000")

        ' This must be set before データ読込 runs, because its adapter uses this connection.
        Connection.ConnectionString = gstr接続文字列

        ' Starting empty means the first mouse click in any text box selects its whole content.
        mstrTarget = ""

        '番号と図形名をセット----------------------------------------------------------------------------
        lbl番号_h.Text = gstu選択データ.lng図形番号       'ウィンドウ上部 
        lbl図形名_h.Text = gstu選択データ.str図形名

        'データ取り込み----------------------------------------------------------------------------
        データ読込()

        'データを表示
        txt寸法_先端穴径.Text = 寸法文(mstu先端穴径寸法)
        ' These boxes only display text built from the records. Edits go through the buttons, and
        ' データ書込 saves the mstu fields, not the box contents.
        txt寸法_先端穴長さ.Text = 寸法文(mstu先端穴長さ寸法)
        txt寸法_中繰り径.Text = 寸法文(mstu中繰り径寸法)
        txt寸法_中繰り長さ.Text = 寸法文(mstu中繰り長さ寸法)

        txt仕上_先端穴径.Text = 仕上文(mstu先端穴径仕上)
        txt仕上_中繰り径.Text = 仕上文(mstu中繰り径仕上)

        Me.Cursor = Cursors.Default

    End Sub

    '======================================================================
    '
    ' 機能：データ読み込み
    '
    '======================================================================
    Private Sub データ読込()

        'レコード取得（指示データ）
        Dim rec As DataRowView
        ' Reused for both groups: first the tip-hole controls, then the bore controls.
        Dim bln表示 As Boolean
        Dim setクララView As New DataView

        Try
            ' Fill opens and closes the connection itself when it is closed, so no Open call is
            ' needed here. 図形番号 is concatenated into the SQL as a number.
            ada軸 = New OleDbDataAdapter("SELECT * FROM TM_軸 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
            ada軸.Fill(setクララ, "TM_軸")
            setクララView.Table = setクララ.Tables("TM_軸")
            ' Only the first matching row is used. With no match, Item(0) throws, and the Catch
            ' below ends the application.
            rec = setクララView.Item(0)

            ' A positive 一括寸法 disables the four buttons for the shared settings. Those settings
            ' are still loaded here and written back by データ書込 with the values read.
            If rec.Item("一括寸法") > 0 Then
                btn寸法.Enabled = False
                btn引出線.Enabled = False
                btn面取り寸法.Enabled = False
                btn仕上記号.Enabled = False
            End If

            ' 先端穴使用 enables or disables the label, text box and button of the tip-hole diameter,
            ' tip-hole length and tip-hole finish together, and 中繰り使用 does the same below for the
            ' bore. Disabled boxes report CanFocus False, which タブ管理 uses to skip them.
            If rec.Item("先端穴使用") = True Then
                bln表示 = True
            Else
                bln表示 = False
            End If

            lbl寸法_先端穴径.Enabled = bln表示
            txt寸法_先端穴径.Enabled = bln表示
            btn寸法_先端穴径.Enabled = bln表示

            lbl寸法_先端穴長さ.Enabled = bln表示
            txt寸法_先端穴長さ.Enabled = bln表示
            btn寸法_先端穴長さ.Enabled = bln表示

            lbl仕上_先端穴径.Enabled = bln表示
            txt仕上_先端穴径.Enabled = bln表示
            btn仕上_先端穴径.Enabled = bln表示

            If rec.Item("中繰り使用") = True Then
                bln表示 = True
            Else
                bln表示 = False
            End If

            lbl寸法_中繰り径.Enabled = bln表示
            txt寸法_中繰り径.Enabled = bln表示
            btn寸法_中繰り径.Enabled = bln表示

            lbl寸法_中繰り長さ.Enabled = bln表示
            txt寸法_中繰り長さ.Enabled = bln表示
            btn寸法_中繰り長さ.Enabled = bln表示

            lbl仕上_中繰り径.Enabled = bln表示
            txt仕上_中繰り径.Enabled = bln表示
            btn仕上_中繰り径.Enabled = bln表示

            '軸仕上記号 ------------------------------------------------------------------------------


            With mstu先端穴径仕上

                ' Columns read without an IsDBNull check must hold a value in the row. Converting
                ' DBNull to these members throws, which sends control to the Catch and ends the
                ' application.
                .bln使用 = rec.Item("先端穴径_仕上げ使用")             ' 規格を使う
                .byt記号数 = rec.Item("先端穴径_記号数")              '11, 粗さ記号の数 
                .byt表記 = rec.Item("先端穴径_表記")                '12, 表記
                .sng粗さ = rec.Item("先端穴径_粗さ")                '13,
                .byt筋目方向 = rec.Item("先端穴径_筋目方向")            '14, 筋目方向(∥,X,⊥,M,C,R,P)
                .bln削り代出力 = rec.Item("先端穴径_削り代出力")         '15, 削り代の有り無し
                .byt上パラメータ = rec.Item("先端穴径_上パラメータ")      '16, 上パラメータの選択
                .sng上数値 = rec.Item("先端穴径_上数値")               '17, 上数値の選択
                ' A NULL text column becomes "" here, and データ書込 turns "" back into NULL, so empty
                ' and NULL are stored the same way.
                .str上記述 = IIf(IsDBNull(rec.Item("先端穴径_上記述")), "", rec.Item("先端穴径_上記述"))           '18, 任意の上文字
                .byt下パラメータ = rec.Item("先端穴径_下パラメータ")      '19, 下パラメータの選択
                .sng下数値 = rec.Item("先端穴径_下数値")               '20, 下数値の選択
                .str下記述 = IIf(IsDBNull(rec.Item("先端穴径_下記述")), "", rec.Item("先端穴径_下記述"))           '21, 任意の下文字

            End With

            With mstu中繰り径仕上

                .bln使用 = rec.Item("中繰り径_仕上げ使用")             ' 規格を使う
                .byt記号数 = rec.Item("中繰り径_記号数")              '11, 粗さ記号の数 
                .byt表記 = rec.Item("中繰り径_表記")                '12, 表記
                .sng粗さ = rec.Item("中繰り径_粗さ")                '13,
                .byt筋目方向 = rec.Item("中繰り径_筋目方向")            '14, 筋目方向(∥,X,⊥,M,C,R,P)
                .bln削り代出力 = rec.Item("中繰り径_削り代出力")         '15, 削り代の有り無し
                .byt上パラメータ = rec.Item("中繰り径_上パラメータ")      '16, 上パラメータの選択
                .sng上数値 = rec.Item("中繰り径_上数値")               '17, 上数値の選択
                .str上記述 = IIf(IsDBNull(rec.Item("中繰り径_上記述")), "", rec.Item("中繰り径_上記述"))           '18, 任意の上文字
                .byt下パラメータ = rec.Item("中繰り径_下パラメータ")      '19, 下パラメータの選択
                .sng下数値 = rec.Item("中繰り径_下数値")               '20, 下数値の選択
                .str下記述 = IIf(IsDBNull(rec.Item("中繰り径_下記述")), "", rec.Item("中繰り径_下記述"))           '21, 任意の下文字

            End With

            'Set1 軸寸法 ------------------------------------------------------------------------------------

            With mstu先端穴径寸法

                ' 名称 is a fixed label, not a column. データ書込 saves neither 名称 nor 距離, only the
                ' texts, the tolerance and the standard fields.
                .str名称 = "先端穴径寸法"
                .sng距離 = rec.Item("先端穴径")
                .str前文字 = IIf(IsDBNull(rec.Item("先端穴径寸法_前文字")), "", rec.Item("先端穴径寸法_前文字"))
                .str後文字 = IIf(IsDBNull(rec.Item("先端穴径寸法_後文字")), "", rec.Item("先端穴径寸法_後文字"))
                .bln公差入力 = rec.Item("先端穴径寸法_公差入力")
                ' 規格_分類 1 marks a diameter record. Only these records read 公差入力, 規格_頭 and 規格_数値
                ' from the row.
                .byt規格_分類 = 1
                .byt規格_頭 = rec.Item("先端穴径寸法_規格_頭")
                .byt規格_数値 = rec.Item("先端穴径寸法_規格_数値")
                .byt公差 = rec.Item("先端穴径寸法_公差")
                .sng上数値 = rec.Item("先端穴径寸法_上数値")
                .sng下数値 = rec.Item("先端穴径寸法_下数値")
                .str中文字 = IIf(IsDBNull(rec.Item("先端穴径寸法_中文字")), "", rec.Item("先端穴径寸法_中文字"))

            End With

            With mstu先端穴長さ寸法

                .str名称 = "先端穴長さ寸法"
                .sng距離 = rec.Item("先端穴長さ")
                .str前文字 = IIf(IsDBNull(rec.Item("先端穴長さ寸法_前文字")), "", rec.Item("先端穴長さ寸法_前文字"))
                .str後文字 = IIf(IsDBNull(rec.Item("先端穴長さ寸法_後文字")), "", rec.Item("先端穴長さ寸法_後文字"))
                .bln公差入力 = False
                ' Length records get 規格_分類 2 and bln公差入力 False without reading the row, and 規格_頭
                ' and 規格_数値 are not set for them here.
                .byt規格_分類 = 2
                .byt公差 = rec.Item("先端穴長さ寸法_公差")
                .sng上数値 = rec.Item("先端穴長さ寸法_上数値")
                .sng下数値 = rec.Item("先端穴長さ寸法_下数値")
                .str中文字 = IIf(IsDBNull(rec.Item("先端穴長さ寸法_中文字")), "", rec.Item("先端穴長さ寸法_中文字"))

            End With

            With mstu中繰り径寸法

                .str名称 = "中繰り径寸法"
                .sng距離 = rec.Item("中繰り径")
                .str前文字 = IIf(IsDBNull(rec.Item("中繰り径寸法_前文字")), "", rec.Item("中繰り径寸法_前文字"))
                .str後文字 = IIf(IsDBNull(rec.Item("中繰り径寸法_後文字")), "", rec.Item("中繰り径寸法_後文字"))
                .bln公差入力 = rec.Item("中繰り径寸法_公差入力")
                .byt規格_分類 = 1
                .byt規格_頭 = rec.Item("中繰り径寸法_規格_頭")
                .byt規格_数値 = rec.Item("中繰り径寸法_規格_数値")
                .byt公差 = rec.Item("中繰り径寸法_公差")
                .sng上数値 = rec.Item("中繰り径寸法_上数値")
                .sng下数値 = rec.Item("中繰り径寸法_下数値")
                .str中文字 = IIf(IsDBNull(rec.Item("中繰り径寸法_中文字")), "", rec.Item("中繰り径寸法_中文字"))

            End With

            With mstu中繰り長さ寸法

                .str名称 = "中繰り長さ寸法"
                .sng距離 = rec.Item("中繰り長さ")
                .str前文字 = IIf(IsDBNull(rec.Item("中繰り長さ寸法_前文字")), "", rec.Item("中繰り長さ寸法_前文字"))
                .str後文字 = IIf(IsDBNull(rec.Item("中繰り長さ寸法_後文字")), "", rec.Item("中繰り長さ寸法_後文字"))
                .bln公差入力 = False
                .byt規格_分類 = 2
                .byt公差 = rec.Item("中繰り長さ寸法_公差")
                .sng上数値 = rec.Item("中繰り長さ寸法_上数値")
                .sng下数値 = rec.Item("中繰り長さ寸法_下数値")
                .str中文字 = IIf(IsDBNull(rec.Item("中繰り長さ寸法_中文字")), "", rec.Item("中繰り長さ寸法_中文字"))

            End With

            'Set2 軸共通各要素 -------------------------------------------------------------------------------
            With mstu寸法

                ' 名称 and 公差有り are fixed values set for the settings dialog; they do not come from
                ' columns.
                .str名称 = "軸寸法設定"
                .bln公差有り = True
                .sng文字サイズ = rec.Item("寸法_文字サイズ")
                .sng文字サイズ尺度 = rec.Item("寸法_文字サイズ尺度")
                .sng文字オフセット = rec.Item("寸法_文字オフセット")
                .byt矢印種類 = rec.Item("寸法_矢印種類")
                .sng矢印サイズ = rec.Item("寸法_矢印サイズ")
                .sng寸法線延長長さ = rec.Item("寸法_寸法線延長長さ")
                .sng起点オフセット = rec.Item("寸法_起点オフセット")
                .sng延長線長さ = rec.Item("寸法_延長線長さ")

            End With

            With mstu引出線

                .str名称 = "軸引出線設定"
                .bln公差有り = True
                .sng文字サイズ = rec.Item("引出線_文字サイズ")
                .sng文字サイズ尺度 = rec.Item("引出線_文字サイズ尺度")
                .sng文字オフセット = rec.Item("引出線_文字オフセット")
                .byt矢印種類 = rec.Item("引出線_矢印種類")
                .sng矢印サイズ = rec.Item("引出線_矢印サイズ")

            End With

            With mstu面取り寸法

                ' Only four settings are read for chamfer dimensions, fewer than for mstu寸法. The
                ' other members are not set here.
                .str名称 = "軸面取り寸法設定"
                .sng文字サイズ = rec.Item("面取り寸法_文字サイズ")
                .sng文字オフセット = rec.Item("面取り寸法_文字オフセット")
                .byt矢印種類 = rec.Item("面取り寸法_矢印種類")
                .sng矢印サイズ = rec.Item("面取り寸法_矢印サイズ")

            End With

            'Set3 軸仕上記号 -------------------------------------------------------------------------------

            With mstu仕上記号

                .sng文字サイズ = rec.Item("仕上_文字サイズ")
                .sng文字オフセット = rec.Item("仕上_文字オフセット")
                .sng記号サイズ = rec.Item("仕上_記号サイズ")

            End With

        Catch ex As System.Exception

            ' Any failure while reading shows the exception message titled 異常終了, and End then
            ' terminates the whole application, so the form never stays half loaded.
            Result = MsgBox(ex.Message, vbCritical, "異常終了")
            End


        End Try

    End Sub

    '======================================================================
    '
    ' 機能：データの更新
    '
    '======================================================================
    Private Sub データ書込()

        '<TM_軸>=======================================================

        Try
            Dim sql As String
            Dim cmd As OleDbCommand

            ' Opened explicitly because ExecuteNonQuery, unlike Fill, needs an open connection. It
            ' is closed only after the second UPDATE.
            Connection.Open()

            'sql文の設定 - TM_軸 --------------------------------------------------------------
            sql = "UPDATE TM_軸 SET "

            ' Values are concatenated directly into the SQL, so Booleans and numbers go in as
            ' their string form.
            sql = sql & "先端穴径_仕上げ使用 = " & mstu先端穴径仕上.bln使用              '10, 規格を使う 
            sql = sql & ", 先端穴径_記号数 = " & mstu先端穴径仕上.byt記号数            '11, 粗さ記号の数 
            sql = sql & ", 先端穴径_表記 = " & mstu先端穴径仕上.byt表記               '12, 表記
            sql = sql & ", 先端穴径_粗さ = " & mstu先端穴径仕上.sng粗さ               '13, 
            sql = sql & ", 先端穴径_筋目方向 = " & mstu先端穴径仕上.byt筋目方向           '14, 筋目方向(∥,X,⊥,M,C,R,P)
            sql = sql & ", 先端穴径_削り代出力 = " & mstu先端穴径仕上.bln削り代出力        '15, 削り代の有り無し
            sql = sql & ", 先端穴径_上パラメータ = " & mstu先端穴径仕上.byt上パラメータ     '16, 上パラメータの選択
            sql = sql & ", 先端穴径_上数値 = " & mstu先端穴径仕上.sng上数値              '17, 上数値の選択
            ' Empty text is written as NULL. Otherwise the text is quoted with each ' doubled, so
            ' O'Ring is written as 'O''Ring'.
            sql = sql & ", 先端穴径_上記述 = " & IIf(mstu先端穴径仕上.str上記述 = "", "NULL", "'" & Replace(mstu先端穴径仕上.str上記述, "'", "''") & "'")         '18, 上記述
            sql = sql & ", 先端穴径_下パラメータ = " & mstu先端穴径仕上.byt下パラメータ     '19, 下パラメータの選択
            sql = sql & ", 先端穴径_下数値 = " & mstu先端穴径仕上.sng下数値              '20, 下数値の選択
            sql = sql & ", 先端穴径_下記述 = " & IIf(mstu先端穴径仕上.str下記述 = "", "NULL", "'" & Replace(mstu先端穴径仕上.str下記述, "'", "''") & "'")         '21, 下記述

            sql = sql & ", 中繰り径_仕上げ使用 = " & mstu中繰り径仕上.bln使用              '10, 規格を使う 
            sql = sql & ", 中繰り径_記号数 = " & mstu中繰り径仕上.byt記号数            '11, 粗さ記号の数 
            sql = sql & ", 中繰り径_表記 = " & mstu中繰り径仕上.byt表記               '12, 表記
            sql = sql & ", 中繰り径_粗さ = " & mstu中繰り径仕上.sng粗さ               '13, 
            sql = sql & ", 中繰り径_筋目方向 = " & mstu中繰り径仕上.byt筋目方向           '14, 筋目方向(∥,X,⊥,M,C,R,P)
            sql = sql & ", 中繰り径_削り代出力 = " & mstu中繰り径仕上.bln削り代出力        '15, 削り代の有り無し
            sql = sql & ", 中繰り径_上パラメータ = " & mstu中繰り径仕上.byt上パラメータ     '16, 上パラメータの選択
            sql = sql & ", 中繰り径_上数値 = " & mstu中繰り径仕上.sng上数値              '17, 上数値の選択
            sql = sql & ", 中繰り径_上記述 = " & IIf(mstu中繰り径仕上.str上記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str上記述, "'", "''") & "'")         '18, 上記述
            sql = sql & ", 中繰り径_下パラメータ = " & mstu中繰り径仕上.byt下パラメータ     '19, 下パラメータの選択
            sql = sql & ", 中繰り径_下数値 = " & mstu中繰り径仕上.sng下数値              '20, 下数値の選択
            sql = sql & ", 中繰り径_下記述 = " & IIf(mstu中繰り径仕上.str下記述 = "", "NULL", "'" & Replace(mstu中繰り径仕上.str下記述, "'", "''") & "'")         '21, 下記述


            '軸寸法 ---------------------------------------------------------------------------- 
            ' '11, 名称(Fix)
            '12, 距離
            sql = sql & ", 先端穴径寸法_前文字 = " & IIf(mstu先端穴径寸法.str前文字 = "", "NULL", "'" & Replace(mstu先端穴径寸法.str前文字, "'", "''") & "'")                     '13, 前文字
            sql = sql & ", 先端穴径寸法_中文字 = " & IIf(mstu先端穴径寸法.str中文字 = "", "NULL", "'" & Replace(mstu先端穴径寸法.str中文字, "'", "''") & "'")                     '14, 中文字
            sql = sql & ", 先端穴径寸法_後文字 = " & IIf(mstu先端穴径寸法.str後文字 = "", "NULL", "'" & Replace(mstu先端穴径寸法.str後文字, "'", "''") & "'")                     '15, 後文字
            ' Only diameter records write 公差入力 and the two 規格 columns. The length records below
            ' skip them, matching what データ読込 fills in.
            sql = sql & ", 先端穴径寸法_公差入力 = " & mstu先端穴径寸法.bln公差入力                                                                     '16, 公差入力
            ' '17, 規格入力(Fix)
            sql = sql & ", 先端穴径寸法_規格_頭 = " & mstu先端穴径寸法.byt規格_頭                                                                       '18, 規格】頭
            sql = sql & ", 先端穴径寸法_規格_数値 = " & mstu先端穴径寸法.byt規格_数値                                                                   '19, 規格】数値
            sql = sql & ", 先端穴径寸法_公差 = " & mstu先端穴径寸法.byt公差                                                                             '20, 公差
            sql = sql & ", 先端穴径寸法_上数値 = " & mstu先端穴径寸法.sng上数値                                                                          '21, 上数値
            sql = sql & ", 先端穴径寸法_下数値 = " & mstu先端穴径寸法.sng下数値                                                                          '22, 下数値

            sql = sql & ", 先端穴長さ寸法_前文字 = " & IIf(mstu先端穴長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu先端穴長さ寸法.str前文字, "'", "''") & "'")                     '13, 前文字
            sql = sql & ", 先端穴長さ寸法_中文字 = " & IIf(mstu先端穴長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu先端穴長さ寸法.str中文字, "'", "''") & "'")                     '14, 中文字
            sql = sql & ", 先端穴長さ寸法_後文字 = " & IIf(mstu先端穴長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu先端穴長さ寸法.str後文字, "'", "''") & "'")                     '15, 後文字
            ' '17, 規格入力(Fix)
            ' '18, 規格】頭(Fix)
            ' '19, 規格】数値(Fix)
            sql = sql & ", 先端穴長さ寸法_公差 = " & mstu先端穴長さ寸法.byt公差                                                                         '20, 公差
            sql = sql & ", 先端穴長さ寸法_上数値 = " & mstu先端穴長さ寸法.sng上数値                                                                      '21, 上数値
            sql = sql & ", 先端穴長さ寸法_下数値 = " & mstu先端穴長さ寸法.sng下数値                                                                      '22, 下数値

            ' Both UPDATEs target the same row that データ読込 selected by 図形番号.
            sql = sql & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            ' The first statement covers both finish records and the two tip-hole dimension
            ' records.
            cmd = New OleDbCommand(sql, Connection)
            cmd.ExecuteNonQuery()

            'sql文の設定 - TM_軸 --------------------------------------------------------------
            sql = "UPDATE TM_軸 SET "

            ' '11, 名称(Fix)
            ' '12, 距離
            sql = sql & "中繰り径寸法_前文字 = " & IIf(mstu中繰り径寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str前文字, "'", "''") & "'")                     '13, 前文字
            ' The second statement covers the bore dimensions and every shared setting; its first
            ' assignment, just above, has no leading comma.
            sql = sql & ", 中繰り径寸法_中文字 = " & IIf(mstu中繰り径寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str中文字, "'", "''") & "'")                     '14, 中文字
            sql = sql & ", 中繰り径寸法_後文字 = " & IIf(mstu中繰り径寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り径寸法.str後文字, "'", "''") & "'")                     '15, 後文字
            sql = sql & ", 中繰り径寸法_公差入力 = " & mstu中繰り径寸法.bln公差入力                                                                     '16, 公差入力
            ' '17, 規格入力(Fix)
            sql = sql & ", 中繰り径寸法_規格_頭 = " & mstu中繰り径寸法.byt規格_頭                                                                       '18, 規格】頭
            sql = sql & ", 中繰り径寸法_規格_数値 = " & mstu中繰り径寸法.byt規格_数値                                                                   '19, 規格】数値
            sql = sql & ", 中繰り径寸法_公差 = " & mstu中繰り径寸法.byt公差                                                                             '20, 公差
            sql = sql & ", 中繰り径寸法_上数値 = " & mstu中繰り径寸法.sng上数値                                                                          '21, 上数値
            sql = sql & ", 中繰り径寸法_下数値 = " & mstu中繰り径寸法.sng下数値                                                                          '22, 下数値

            sql = sql & ", 中繰り長さ寸法_前文字 = " & IIf(mstu中繰り長さ寸法.str前文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str前文字, "'", "''") & "'")                     '13, 前文字
            sql = sql & ", 中繰り長さ寸法_中文字 = " & IIf(mstu中繰り長さ寸法.str中文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str中文字, "'", "''") & "'")                     '14, 中文字
            sql = sql & ", 中繰り長さ寸法_後文字 = " & IIf(mstu中繰り長さ寸法.str後文字 = "", "NULL", "'" & Replace(mstu中繰り長さ寸法.str後文字, "'", "''") & "'")                     '15, 後文字
            ' '17, 規格入力(Fix)
            ' '18, 規格】頭(Fix)
            ' '19, 規格】数値(Fix)
            sql = sql & ", 中繰り長さ寸法_公差 = " & mstu中繰り長さ寸法.byt公差                                                                         '20, 公差
            sql = sql & ", 中繰り長さ寸法_上数値 = " & mstu中繰り長さ寸法.sng上数値                                                                      '21, 上数値
            sql = sql & ", 中繰り長さ寸法_下数値 = " & mstu中繰り長さ寸法.sng下数値                                                                      '22, 下数値


            ' Written even when 一括寸法 disabled their buttons. In that case they hold exactly the
            ' values read at load.
            sql = sql & ", 寸法_文字サイズ = " & mstu寸法.sng文字サイズ
            sql = sql & ", 寸法_文字サイズ尺度 = " & mstu寸法.sng文字サイズ尺度
            sql = sql & ", 寸法_文字オフセット = " & mstu寸法.sng文字オフセット
            sql = sql & ", 寸法_矢印種類 = " & mstu寸法.byt矢印種類
            sql = sql & ", 寸法_矢印サイズ = " & mstu寸法.sng矢印サイズ
            sql = sql & ", 寸法_寸法線延長長さ = " & mstu寸法.sng寸法線延長長さ
            sql = sql & ", 寸法_起点オフセット = " & mstu寸法.sng起点オフセット
            sql = sql & ", 寸法_延長線長さ = " & mstu寸法.sng延長線長さ

            sql = sql & ", 引出線_文字サイズ = " & mstu引出線.sng文字サイズ
            sql = sql & ", 引出線_文字サイズ尺度 = " & mstu引出線.sng文字サイズ尺度
            sql = sql & ", 引出線_文字オフセット = " & mstu引出線.sng文字オフセット
            sql = sql & ", 引出線_矢印種類 = " & mstu引出線.byt矢印種類
            sql = sql & ", 引出線_矢印サイズ = " & mstu引出線.sng矢印サイズ

            sql = sql & ", 面取り寸法_文字サイズ = " & mstu面取り寸法.sng文字サイズ
            sql = sql & ", 面取り寸法_文字オフセット = " & mstu面取り寸法.sng文字オフセット
            sql = sql & ", 面取り寸法_矢印種類 = " & mstu面取り寸法.byt矢印種類
            sql = sql & ", 面取り寸法_矢印サイズ = " & mstu面取り寸法.sng矢印サイズ

            sql = sql & ", 仕上_文字サイズ = " & mstu仕上記号.sng文字サイズ
            sql = sql & ", 仕上_文字オフセット = " & mstu仕上記号.sng文字オフセット
            sql = sql & ", 仕上_記号サイズ = " & mstu仕上記号.sng記号サイズ

            sql = sql & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            cmd = New OleDbCommand(sql, Connection)
            cmd.ExecuteNonQuery()
            ' Reached only if both statements succeed; any failure goes to the Catch, which ends
            ' the application.
            Connection.Close()

        Catch ex As System.Exception

            ' Same handling as in データ読込: show the message, then terminate the application.
            Result = MsgBox(ex.Message, vbCritical, "異常終了")
            End

        End Try

    End Sub

    '補 助 2）入力項目にフォーカスが入った時の補助関数
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt寸法_先端穴径.Enter, _
        txt寸法_先端穴長さ.Enter, _
        txt寸法_中繰り径.Enter, _
        txt寸法_中繰り長さ.Enter, _
        txt仕上_先端穴径.Enter, _
        txt仕上_中繰り径.Enter
        '---------------------------------------------------------------------------------------
        Dim tはフォーカスを得るテキスト As System.Windows.Forms.TextBox

        ' Entering a box by keyboard or tab selects all of its text, so typing replaces the value
        ' shown.
        tはフォーカスを得るテキスト = CType(sender, System.Windows.Forms.TextBox)

        tはフォーカスを得るテキスト.SelectAll()

    End Sub

    ' フォーカスが入った時の補助関数 （MOUSEを押されたとき)
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles txt寸法_先端穴径.MouseDown, _
        txt寸法_先端穴長さ.MouseDown, _
        txt寸法_中繰り径.MouseDown, _
        txt寸法_中繰り長さ.MouseDown, _
        txt仕上_先端穴径.MouseDown, _
        txt仕上_中繰り径.MouseDown

        Dim objthis As System.Windows.Forms.TextBox
        objthis = CType(sender, System.Windows.Forms.TextBox)
        ' Only the first click after the box gains focus selects all. For example, clicking into
        ' txt寸法_先端穴径 selects everything and records its name; a second click in the same box
        ' matches mstrTarget and leaves the caret where it was clicked.
        If mstrTarget <> objthis.Name Then
            mstrTarget = objthis.Name
            objthis.SelectAll()
        End If

    End Sub

    ' テキストがフォーカス失った時のＬＥＡＶＥイベント
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt寸法_先端穴径.Leave, _
        txt寸法_先端穴長さ.Leave, _
        txt寸法_中繰り径.Leave, _
        txt寸法_中繰り長さ.Leave, _
        txt仕上_先端穴径.Leave, _
        txt仕上_中繰り径.Leave

        Dim objwk1 As System.Windows.Forms.TextBox
        objwk1 = CType(sender, System.Windows.Forms.TextBox)
        ' Clearing only when the leaving box is the recorded one means the next click into it
        ' selects all again.
        If mstrTarget = objwk1.Name Then
            mstrTarget = ""
        End If

    End Sub

    '==========================================================================================
    '
    '   KeyPressイベント時の補助関数
    '
    '
    '==========================================================================================
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txt寸法_先端穴径.KeyPress, _
        txt寸法_先端穴長さ.KeyPress, _
        txt寸法_中繰り径.KeyPress, _
        txt寸法_中繰り長さ.KeyPress, _
        txt仕上_先端穴径.KeyPress, _
        txt仕上_中繰り径.KeyPress

        'Returnキーが押されたか調べる
        Select Case Asc(e.KeyChar)
            ' 13 is the Return key. The first press selects all text if it is not already fully
            ' selected, and the next press moves focus. For example, with text "12.5" and the
            ' caret inside, SelectionLength 0 differs from 4, so all is selected; on the second
            ' press 4 equals 4, so タブ管理 runs. An empty box gives 0 equal to 0, so one press moves
            ' on.
            Case 13
                ' Every control wired to this handler is a text box, so the Else branch only moves
                ' focus without selecting.
                If TypeOf sender Is System.Windows.Forms.TextBox Then
                    Dim objwk As System.Windows.Forms.TextBox
                    objwk = CType(sender, System.Windows.Forms.TextBox)
                    If objwk.SelectionLength <> Len(objwk.Text) Then
                        objwk.SelectionStart = 0
                        objwk.SelectionLength = Len(objwk.Text)
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If

                ' Marks the key as handled so the text box does not process the Return character
                ' further.
                e.Handled = True
        End Select
    End Sub

    'Enterキーによるフォーカス移動------------------------------------------------------------------------------
    Private Sub タブ管理(ByVal sender As Object)

        ' Focus order is 寸法_先端穴径, 寸法_先端穴長さ, 寸法_中繰り径, 寸法_中繰り長さ, 仕上_先端穴径, 仕上_中繰り径, then back to the
        ' start. The CanFocus checks skip a group disabled by 先端穴使用 or 中繰り使用. For example, with
        ' the bore unused, Return in 先端穴長さ goes to 仕上_先端穴径, and Return there goes back to 寸法_先端穴径.
        If sender Is txt寸法_先端穴径 Then '------------------------------------------------
            txt寸法_先端穴長さ.Focus()
        ElseIf sender Is txt寸法_先端穴長さ Then '------------------------------------------------
            If txt寸法_中繰り径.CanFocus = True Then
                txt寸法_中繰り径.Focus()
            Else
                txt仕上_先端穴径.Focus()
            End If
        ElseIf sender Is txt寸法_中繰り径 Then '------------------------------------------------
            ' No check is needed here: if 中繰り径 has focus, the bore group is enabled, so 中繰り長さ is
            ' enabled too.
            txt寸法_中繰り長さ.Focus()
        ElseIf sender Is txt寸法_中繰り長さ Then
            If txt仕上_先端穴径.CanFocus = True Then
                txt仕上_先端穴径.Focus()
            Else
                txt仕上_中繰り径.Focus()
            End If
        ElseIf sender Is txt仕上_先端穴径 Then '------------------------------------------------------------
            If txt仕上_中繰り径.CanFocus = True Then
                txt仕上_中繰り径.Focus()
            Else
                txt寸法_先端穴径.Focus()
            End If
        ElseIf sender Is txt仕上_中繰り径 Then
            If txt寸法_先端穴径.CanFocus = True Then
                txt寸法_先端穴径.Focus()
            Else
                txt寸法_中繰り径.Focus()
            End If
        End If

    End Sub

    '======================================================================
    '
    ' 機能：寸法の設定
    '
    '======================================================================
    Private Sub cmd寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
                btn寸法_先端穴径.Click, _
                btn寸法_先端穴長さ.Click, _
                btn寸法_中繰り径.Click, _
                btn寸法_中繰り長さ.Click

        ' The button's Name selects the record, so names must match the Case strings. Any other
        ' name falls to Case Else and edits the 中繰り長さ record.
        Dim btn As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)

        Select Case btn.Name

            Case "btn寸法_先端穴径"
                ' The chosen record is placed in the global gstu寸法渡し before the dialog opens and
                ' read back from it after the dialog closes.
                gstu寸法渡し = mstu先端穴径寸法

            Case "btn寸法_先端穴長さ"
                gstu寸法渡し = mstu先端穴長さ寸法

            Case "btn寸法_中繰り径"
                gstu寸法渡し = mstu中繰り径寸法

            Case Else
                gstu寸法渡し = mstu中繰り長さ寸法

        End Select

        Dim frm As New frm寸法ミニ
        ' The dialog is modal, so the read-back below runs only after it closes. Whatever gstu寸法渡し
        ' then holds is taken back, however the dialog was closed.
        frm.ShowDialog()
        frm.Dispose()

        Select Case btn.Name

            Case "btn寸法_先端穴径"
                ' The box is rebuilt from the returned record with 寸法文, the same function used at
                ' load.
                mstu先端穴径寸法 = gstu寸法渡し
                txt寸法_先端穴径.Text = 寸法文(gstu寸法渡し)

            Case "btn寸法_先端穴長さ"
                mstu先端穴長さ寸法 = gstu寸法渡し
                txt寸法_先端穴長さ.Text = 寸法文(gstu寸法渡し)

            Case "btn寸法_中繰り径"
                mstu中繰り径寸法 = gstu寸法渡し
                txt寸法_中繰り径.Text = 寸法文(gstu寸法渡し)

            Case Else
                mstu中繰り長さ寸法 = gstu寸法渡し
                txt寸法_中繰り長さ.Text = 寸法文(gstu寸法渡し)

        End Select

    End Sub

    '----------------------------------- 軸 -------------------------------------------
    Private Sub cmd仕上_先端穴径_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn仕上_先端穴径.Click, _
            btn仕上_中繰り径.Click

        ' Same exchange pattern as cmd寸法_Click, through gstu仕上渡し, for one of the two finish
        ' records.
        If sender Is btn仕上_先端穴径 Then

            gstu仕上渡し = mstu先端穴径仕上

        Else

            gstu仕上渡し = mstu中繰り径仕上

        End If

        ' gstuオプション.byt図面内仕上記号 selects the dialog: 2 opens the JIS70 form, 1 the JIS94 form, and
        ' any other value, including 0, the JIS01 form. The record is read back from gstu仕上渡し
        ' whichever form was shown.
        Select Case gstuオプション.byt図面内仕上記号
            Case 2
                'JIS70
                Dim frm70 As New frm仕上記号JIS70ミニ
                frm70.ShowDialog()
                frm70.Dispose()
            Case 1
                'JIS94
                Dim frm94 As New frm仕上記号JIS94ミニ
                frm94.ShowDialog()
                frm94.Dispose()
            Case Else
                'JIS01
                Dim frm As New frm仕上記号JIS01ミニ
                frm.ShowDialog()
                frm.Dispose()
        End Select

        ' sender is tested again after the dialog; only btn仕上_中繰り径 reaches the Else.
        If sender Is btn仕上_先端穴径 Then

            mstu先端穴径仕上 = gstu仕上渡し
            txt仕上_先端穴径.Text = 仕上文(gstu仕上渡し)

        Else

            mstu中繰り径仕上 = gstu仕上渡し
            txt仕上_中繰り径.Text = 仕上文(gstu仕上渡し)

        End If

    End Sub

    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn寸法.Click

        ' gstu寸法 is shared by this handler and the 引出線 and 面取り寸法 handlers. Each fills it just
        ' before its own modal dialog and reads it right after, so their uses never overlap.
        gstu寸法 = mstu寸法
        Dim frm As New frm寸法設定
        frm.ShowDialog()
        frm.Dispose()
        mstu寸法 = gstu寸法

    End Sub

    Private Sub btn引出線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn引出線.Click

        ' Leader settings use the same global and type as the dimension settings but open
        ' frm引出線設定.
        gstu寸法 = mstu引出線
        Dim frm As New frm引出線設定
        frm.ShowDialog()
        frm.Dispose()
        mstu引出線 = gstu寸法

    End Sub

    Private Sub btn面取り寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn面取り寸法.Click

        ' Chamfer settings go through gstu寸法 as well, with frm面取り寸法設定 as the dialog.
        gstu寸法 = mstu面取り寸法
        Dim frm As New frm面取り寸法設定
        frm.ShowDialog()
        frm.Dispose()
        mstu面取り寸法 = gstu寸法

    End Sub

    Private Sub btn仕上記号_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn仕上記号.Click

        ' Finish-symbol settings use their own global, gstu仕上記号, and are copied back when the
        ' modal dialog closes.
        gstu仕上記号 = mstu仕上記号
        Dim frm As New frm仕上記号設定
        frm.ShowDialog()
        frm.Dispose()
        mstu仕上記号 = gstu仕上記号

    End Sub

End Class
