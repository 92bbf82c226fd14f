''' <summary>
''' Edits the settings row of the TM_全体オプション table. frmLoad fills the combo lists, loads row 番号 1
''' through データ読込 and sets which control groups are enabled through 状態変更. btn戻る writes the controls
''' back to that same row with データ書込, then opens frmオプション and closes this form. Numeric scales and
''' wait times live in the msng fields, and the text boxes only show formatted copies of them;
''' テキスト更新 checks an edit and stores it when Enter is pressed or focus leaves. mbln編集中 lets only
''' real edits through, and mblnイベント停止 stops checkbox and combo events from re-running 状態変更 while a
''' load is in progress.
''' </summary>
Public Class frm全体オプション

    '-------------------------------------------------------------------------------
    '   共通
    '-------------------------------------------------------------------------------
    Dim Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Starts True so that CheckedChanged and SelectedIndexChanged events raised before the first
    ''' load completes do not call 状態変更. データ読込 sets it True again and clears it only after every
    ''' control has been filled.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set True by テキスト_TextChanged and cleared at the end of テキスト更新, so a box is reprocessed only
    ''' after its text actually changed. frmLoad and btn初期化 also clear it, because loading values
    ''' raises TextChanged on every box.
    ''' </summary>
    Dim mbln編集中 As Boolean = False
    ''' <summary>
    ''' Holds the Name of the text box that last took a mouse click, so テキスト_MouseDown selects all
    ''' text only on the first click into a box. テキスト_Leave clears it when that box loses focus.
    ''' </summary>
    Dim mstrTarget As String

    '-------------------------------------------------------------------------------
    '   ローカル変数
    '-------------------------------------------------------------------------------
    Dim msng線種尺度_図形線 As Single
    ''' <summary>
    ''' Each line-type scale field holds the last accepted value for its box. テキスト更新 falls back to
    ''' it when the typed text is not numeric, and データ書込 saves the field rather than the box text.
    ''' </summary>
    Dim msng線種尺度_基準線 As Single
    Dim msng線種尺度_短縮線 As Single
    Dim msng線種尺度_図面内部線 As Single
    Dim msng線種尺度_寸法線 As Single
    ''' <summary>
    ''' The three wait times follow the same pattern as the scales: they are kept in the range 0.001
    ''' to 99.999 by テキスト更新 and written to the table from these fields.
    ''' </summary>
    Dim msng指定待ち時間 As Single
    Dim msng反応待ち時間 As Single
    Dim msng処理待ち時間 As Single

#Region "状態変更Sub"
    ''' <summary>
    ''' Enables or disables three control groups from the current checkbox and combo values. It is
    ''' called after each load and from 変更_SelectedIndexChanged. タブ管理 relies on these Enabled states
    ''' through CanFocus to skip disabled controls.
    ''' </summary>
    Private Sub 状態変更()


        Dim bln有効 As Boolean
        Dim blnスタイル As Boolean

        ' The layer names, the five scale boxes and chkレイヤーチェック are enabled only while chk既存レイヤー使用
        ' is checked.
        If chk既存レイヤー使用.Checked = True Then
            bln有効 = True
        Else
            bln有効 = False
        End If
        lblレイヤー名.Enabled = bln有効
        lbl線種尺度.Enabled = bln有効
        lbl図形線レイヤー名.Enabled = bln有効
        txt図形線レイヤー名.Enabled = bln有効
        txt線種尺度_図形線.Enabled = bln有効
        lbl基準線レイヤー名.Enabled = bln有効
        txt基準線レイヤー名.Enabled = bln有効
        txt線種尺度_基準線.Enabled = bln有効
        lbl短縮線レイヤー名.Enabled = bln有効
        txt短縮線レイヤー名.Enabled = bln有効
        txt線種尺度_短縮線.Enabled = bln有効
        lbl図面内部線レイヤー.Enabled = bln有効
        txt図面内部線レイヤー名.Enabled = bln有効
        txt線種尺度_図面内部線.Enabled = bln有効
        lbl寸法線レイヤー名.Enabled = bln有効
        txt寸法線レイヤー名.Enabled = bln有効
        txt線種尺度_寸法線.Enabled = bln有効
        chkレイヤーチェック.Enabled = bln有効
        ' The file path box and the browse button are enabled only when the selected photo index
        ' equals gcon写真_ファイル指定. Reordering the cbo写真 items therefore changes which entry unlocks
        ' them.
        If cbo写真.SelectedIndex = gcon写真_ファイル指定 Then
            bln有効 = True
        Else
            bln有効 = False
        End If
        lblファイル.Enabled = bln有効
        txtパス.Enabled = bln有効
        btn参照.Enabled = bln有効

        ' The two flags are always opposite. When existing text styles are used, the single
        ' cboフォント is disabled and the eight style-name and font rows are enabled; otherwise only
        ' cboフォント is enabled.
        If chk既存文字スタイル使用.Checked = True Then
            bln有効 = False
            blnスタイル = True
        Else
            bln有効 = True
            blnスタイル = False
        End If
        cboフォント.Enabled = bln有効
        lblスタイル名.Enabled = blnスタイル
        lblフォント名.Enabled = blnスタイル
        lblバルーン.Enabled = blnスタイル
        txtスタイル名_バルーン.Enabled = blnスタイル
        cboフォント名_バルーン.Enabled = blnスタイル
        lbl文字.Enabled = blnスタイル
        txtスタイル名_文字.Enabled = blnスタイル
        cboフォント名_文字.Enabled = blnスタイル
        lbl引出線.Enabled = blnスタイル
        txtスタイル名_引出線.Enabled = blnスタイル
        cboフォント名_引出線.Enabled = blnスタイル
        lbl面取り寸法.Enabled = blnスタイル
        txtスタイル名_面取り寸法.Enabled = blnスタイル
        cboフォント名_面取り寸法.Enabled = blnスタイル
        lbl寸法.Enabled = blnスタイル
        txtスタイル名_寸法.Enabled = blnスタイル
        cboフォント名_寸法.Enabled = blnスタイル
        lbl仕上記号.Enabled = blnスタイル
        txtスタイル名_仕上記号.Enabled = blnスタイル
        cboフォント名_仕上記号.Enabled = blnスタイル
        lbl注記.Enabled = blnスタイル
        txtスタイル名_注記.Enabled = blnスタイル
        cboフォント名_注記.Enabled = blnスタイル
        lbl図面枠.Enabled = blnスタイル
        txtスタイル名_図面枠.Enabled = blnスタイル
        cboフォント名_図面枠.Enabled = blnスタイル

    End Sub
#End Region

#Region "btnEventProc"
    '-------------------------------------------------------------------------------
    '   btn戻る_Click
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : データベース接続、閉じる
    '-------------------------------------------------------------------------------
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' Saves the settings, runs bas読込処理.オプションちょっと読込, shows a new frmオプション and closes this form,
        ' in that order. The write therefore completes before the read call runs.
        Dim frm新 As frmオプション

        Me.Cursor = Cursors.WaitCursor

        データ書込()
        bas読込処理.オプションちょっと読込()
        frm新 = New frmオプション
        frm新.Show()
        ' This form is closed only after the new form has been shown. The wait cursor set above is
        ' never reset because the form goes away.
        Me.Close()

    End Sub
#End Region

#Region "frmEventProc"
    '-------------------------------------------------------------------------------
    '   frmLoad
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : データベース接続、初期値読み込み、フォーム表示
    '   Updates   :
    '               09/08/18 ﾌｫﾝﾄ未設定のﾃﾞｰﾀに対応
    '               09/08/18 ﾌｫﾝﾄ文字幅計測オプション追加
    '               09/08/18 既存文字スタイル使用オプション追加
    '               09/08/18 ﾌｫﾝﾄはすべてShiftJIS2004適用
    '-------------------------------------------------------------------------------
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Attaches the help file in the application folder to this form and opens it at a topic id
        ' when help is requested.
        Dim hlp As New HelpProvider()
        Dim int As Integer
        Dim itm As System.Collections.IList

        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "206000")

        ' The position of each item is what gets stored. データ読込 sets SelectedIndex from the
        ' CADバージョン column and データ書込 writes SelectedIndex back, so adding or reordering entries
        ' changes what stored numbers mean.
        With cboCADバージョン
            itm = .Items
            itm.Add("自動判別")
            itm.Add("2007未満")
            itm.Add("2007以降")
        End With

        ' As with the CAD list, the stored 写真 column is an index into this list. The items must
        ' exist before データ読込 sets SelectedIndex, or an out-of-range index throws and ends the
        ' application through its Catch block.
        With cbo写真
            itm = .Items

            itm.Add("ランダム表示")
            itm.Add("クララ１")
            itm.Add("クララ２")
            itm.Add("クララ３")
            itm.Add("クララ４")
            itm.Add("クララ５")
            itm.Add("クララ６")
            itm.Add("クララ７")
            itm.Add("クララ８")
            itm.Add("クララ９")
            itm.Add("クララ１０")
            itm.Add("クララ１１")
            itm.Add("クララ１２")
            itm.Add("クララ１３")
            itm.Add("クララ１４")
            itm.Add("クララ１５")
            itm.Add("クララ１６")
            itm.Add("クララ１７")
            itm.Add("クララ１８")
            itm.Add("ちゃい１")
            itm.Add("ちゃい２")
            itm.Add("エル１")
            itm.Add("エル２")
            itm.Add("エル３")
            itm.Add("ファイル指定")

        End With

        ' Fills the general font combo and all eight per-style font combos from the global list,
        ' indices 0 to gintフォント数 - 1. If gintフォント数 is zero the lists stay empty, but saved names
        ' still show because データ読込 sets Text directly.
        For int = 0 To gintフォント数 - 1
            cboフォント.Items.Add(gstrフォント名(int))
            cboフォント名_バルーン.Items.Add(gstrフォント名(int))
            cboフォント名_文字.Items.Add(gstrフォント名(int))
            cboフォント名_引出線.Items.Add(gstrフォント名(int))
            cboフォント名_面取り寸法.Items.Add(gstrフォント名(int))
            cboフォント名_寸法.Items.Add(gstrフォント名(int))
            cboフォント名_仕上記号.Items.Add(gstrフォント名(int))
            cboフォント名_注記.Items.Add(gstrフォント名(int))
            cboフォント名_図面枠.Items.Add(gstrフォント名(int))
        Next

        ' The connection string must be set before データ読込. The adapters open and close the
        ' connection themselves during Fill and Update.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        データ読込(False)
        状態変更()
        ' Cleared after loading and 状態変更, because setting every box's Text during the load raised
        ' TextChanged and set the flag.
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "データ処理"

#Region "データ読込フラグあり"
    '-------------------------------------------------------------------------------
    '   データ読込
    '
    '       引数    ：
    '                   bln初期化 False:読込まない、True：読み込み
    '       戻り値  ：
    '           なし
    '   機能：
    '       データ読み込む
    '   備考：
    '   更新履歴：
    '               09/08/18 ﾌｫﾝﾄ未設定のﾃﾞｰﾀに対応
    '               09/08/18 ﾌｫﾝﾄ文字幅計測オプション追加
    '               09/08/18 既存文字スタイル使用オプション追加
    '               09/08/18 ﾌｫﾝﾄはすべてShiftJIS2004適用
    '-------------------------------------------------------------------------------
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        ' Loads one row of TM_全体オプション into the msng fields and the controls. The adapter, data set
        ' and view are local, so nothing stays bound to the table after the load.
        Dim adp As New OleDb.OleDbDataAdapter
        Dim lng番号 As Long


        Dim dtsTM_全体オプション As New DataSet
        Dim dtvTM_全体オプション As New DataView
        Dim drv全体オプション As DataRowView

        ' While True, the checkbox and combo assignments below do not re-trigger 状態変更. Callers run
        ' 状態変更 once afterwards.
        mblnイベント停止 = True

        Try

            ' True reads row 番号 0 and False reads row 番号 1. btn初期化 passes True to show the row-0
            ' values, and frmLoad passes False to show the row that データ書込 saves to.
            If bln初期化 = True Then
                lng番号 = 0
            Else
                lng番号 = 1
            End If

            ' lng番号 is only ever 0 or 1 here, so the concatenated WHERE clause is WHERE 番号 = 0 or
            ' WHERE 番号 = 1.
            adp = New OleDb.OleDbDataAdapter("SELECT * " & _
                                             "FROM TM_全体オプション " & _
                                             "WHERE 番号 = " & lng番号, Connection)
            adp.Fill(dtsTM_全体オプション, "TM_全体オプション")
            dtvTM_全体オプション.Table = dtsTM_全体オプション.Tables("TM_全体オプション")
            ' Takes the first matching row. If no row has that 番号, Item(0) throws; the Catch shows
            ' the message and ends the application.
            drv全体オプション = dtvTM_全体オプション.Item(0)

            ' Column values are converted implicitly to Single, Boolean and Integer. A null in any
            ' of these numeric or flag columns throws and reaches the same terminating Catch,
            ' unlike the text columns below.
            msng線種尺度_図形線 = drv全体オプション.Item("線種尺度_図形線")
            msng線種尺度_基準線 = drv全体オプション.Item("線種尺度_基準線")
            msng線種尺度_短縮線 = drv全体オプション.Item("線種尺度_短縮線")
            msng線種尺度_図面内部線 = drv全体オプション.Item("線種尺度_図面内部線")
            msng線種尺度_寸法線 = drv全体オプション.Item("線種尺度_寸法線")
            msng指定待ち時間 = drv全体オプション.Item("指定待ち時間")
            msng反応待ち時間 = drv全体オプション.Item("反応待ち時間")
            msng処理待ち時間 = drv全体オプション.Item("処理待ち時間")

            ' The stored integer becomes the selection directly, so it must lie within the item
            ' count added in frmLoad.
            cboCADバージョン.SelectedIndex = drv全体オプション.Item("CADバージョン")
            chk既存レイヤー使用.Checked = drv全体オプション.Item("既存レイヤー使用")
            ' Null text columns are shown as empty boxes. データ書込 turns empty boxes back into nulls,
            ' so a null round-trips unchanged.
            txt図形線レイヤー名.Text = IIf(IsDBNull(drv全体オプション.Item("図形線レイヤー名")) = True, "", drv全体オプション.Item("図形線レイヤー名"))
            txt基準線レイヤー名.Text = IIf(IsDBNull(drv全体オプション.Item("基準線レイヤー名")) = True, "", drv全体オプション.Item("基準線レイヤー名"))
            txt短縮線レイヤー名.Text = IIf(IsDBNull(drv全体オプション.Item("短縮線レイヤー名")) = True, "", drv全体オプション.Item("短縮線レイヤー名"))
            txt図面内部線レイヤー名.Text = IIf(IsDBNull(drv全体オプション.Item("図面内部線レイヤー名")) = True, "", drv全体オプション.Item("図面内部線レイヤー名"))
            txt寸法線レイヤー名.Text = IIf(IsDBNull(drv全体オプション.Item("寸法線レイヤー名")) = True, "", drv全体オプション.Item("寸法線レイヤー名"))
            ' The format keeps at most four decimals and drops trailing zeros: 1 shows as "1", 2.5
            ' as "2.5", and 1.23456 as "1.2346". The field keeps the unrounded value.
            txt線種尺度_図形線.Text = msng線種尺度_図形線.ToString("0.####")
            txt線種尺度_基準線.Text = msng線種尺度_基準線.ToString("0.####")
            txt線種尺度_短縮線.Text = msng線種尺度_短縮線.ToString("0.####")
            txt線種尺度_図面内部線.Text = msng線種尺度_図面内部線.ToString("0.####")
            txt線種尺度_寸法線.Text = msng線種尺度_寸法線.ToString("0.####")
            chkレイヤーチェック.Checked = drv全体オプション.Item("レイヤーチェック")
            cbo写真.SelectedIndex = drv全体オプション.Item("写真")
            txtパス.Text = IIf(IsDBNull(drv全体オプション.Item("パス")) = True, "", drv全体オプション.Item("パス"))
            ' Places the caret after the last character of the loaded path.
            txtパス.SelectionStart = Len(txtパス.Text)

            chkフォント文字幅計測.Checked = drv全体オプション.Item("フォント文字幅計測")

            chk既存文字スタイル使用.Checked = drv全体オプション.Item("既存文字スタイル使用")
            ' Text is assigned directly rather than through SelectedIndex, so a saved font name
            ' missing from the current font list is still displayed and kept.
            cboフォント.Text = IIf(IsDBNull(drv全体オプション.Item("フォント")) = True, "", drv全体オプション.Item("フォント"))
            txtスタイル名_バルーン.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_バルーン")) = True, "", drv全体オプション.Item("スタイル名_バルーン"))
            txtスタイル名_文字.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_文字")) = True, "", drv全体オプション.Item("スタイル名_文字"))
            txtスタイル名_引出線.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_引出線")) = True, "", drv全体オプション.Item("スタイル名_引出線"))
            txtスタイル名_面取り寸法.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_面取り寸法")) = True, "", drv全体オプション.Item("スタイル名_面取り寸法"))
            txtスタイル名_寸法.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_寸法")) = True, "", drv全体オプション.Item("スタイル名_寸法"))
            txtスタイル名_仕上記号.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_仕上記号")) = True, "", drv全体オプション.Item("スタイル名_仕上記号"))
            txtスタイル名_注記.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_注記")) = True, "", drv全体オプション.Item("スタイル名_注記"))
            txtスタイル名_図面枠.Text = IIf(IsDBNull(drv全体オプション.Item("スタイル名_図面枠")) = True, "", drv全体オプション.Item("スタイル名_図面枠"))
            cboフォント名_バルーン.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_バルーン")) = True, "", drv全体オプション.Item("フォント名_バルーン"))
            cboフォント名_文字.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_文字")) = True, "", drv全体オプション.Item("フォント名_文字"))
            cboフォント名_引出線.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_引出線")) = True, "", drv全体オプション.Item("フォント名_引出線"))
            cboフォント名_面取り寸法.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_面取り寸法")) = True, "", drv全体オプション.Item("フォント名_面取り寸法"))
            cboフォント名_寸法.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_寸法")) = True, "", drv全体オプション.Item("フォント名_寸法"))
            cboフォント名_仕上記号.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_仕上記号")) = True, "", drv全体オプション.Item("フォント名_仕上記号"))
            cboフォント名_注記.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_注記")) = True, "", drv全体オプション.Item("フォント名_注記"))
            cboフォント名_図面枠.Text = IIf(IsDBNull(drv全体オプション.Item("フォント名_図面枠")) = True, "", drv全体オプション.Item("フォント名_図面枠"))

            txt指定待ち時間.Text = msng指定待ち時間.ToString("0.####")
            txt反応待ち時間.Text = msng反応待ち時間.ToString("0.####")
            txt処理待ち時間.Text = msng処理待ち時間.ToString("0.####")


            ' Reached only when every assignment succeeded, so events resume only after the
            ' controls are fully filled.
            mblnイベント停止 = False

        Catch e As Exception
            '「アプリケーション異常終了」
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub
#End Region

#Region "データ書込み"
    '-------------------------------------------------------------------------------
    '   データ書込み
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : データベース更新
    '   Updates   :
    '               09/08/18 ﾌｫﾝﾄ未設定のﾃﾞｰﾀに対応
    '               09/08/18 ﾌｫﾝﾄ文字幅計測オプション追加
    '               09/08/18 既存文字スタイル使用オプション追加
    '               09/08/18 ﾌｫﾝﾄはすべてShiftJIS2004適用
    '-------------------------------------------------------------------------------
    Private Sub データ書込()

        ' Writes the controls and the msng fields into row 番号 1 of TM_全体オプション. It is called only
        ' from btn戻る.
        Dim adp As New OleDb.OleDbDataAdapter
        Dim cmb As New OleDb.OleDbCommandBuilder

        Dim dtsTM_全体オプション As New DataSet
        Dim dtvTM_全体オプション As New DataView
        Dim drv全体オプション As DataRowView

        Try
            ' Always targets row 1, the row frmLoad reads. After btn初期化 shows row 0 values, this
            ' is where they are saved.
            adp = New OleDb.OleDbDataAdapter("SELECT * FROM TM_全体オプション WHERE 番号 = 1;", Connection)
            adp.Fill(dtsTM_全体オプション, "TM_全体オプション")

            dtvTM_全体オプション.Table = dtsTM_全体オプション.Tables("TM_全体オプション")
            ' As in データ読込, a missing row makes Item(0) throw and ends the application through the
            ' Catch.
            drv全体オプション = dtvTM_全体オプション.Item(0)
            '==========================================================================================
            '   全体オプション
            '==========================================================================================
            drv全体オプション("CADバージョン") = cboCADバージョン.SelectedIndex
            ' Checkbox states and combo indices are stored as they are, mirroring the implicit
            ' conversions in データ読込.
            drv全体オプション("既存レイヤー使用") = chk既存レイヤー使用.Checked
            ' An empty box is written as a null, so empty text and null are treated as the same
            ' stored state.
            drv全体オプション("図形線レイヤー名") = IIf(txt図形線レイヤー名.Text = "", System.DBNull.Value, txt図形線レイヤー名.Text)
            drv全体オプション("基準線レイヤー名") = IIf(txt基準線レイヤー名.Text = "", System.DBNull.Value, txt基準線レイヤー名.Text)
            drv全体オプション("短縮線レイヤー名") = IIf(txt短縮線レイヤー名.Text = "", System.DBNull.Value, txt短縮線レイヤー名.Text)
            drv全体オプション("図面内部線レイヤー名") = IIf(txt図面内部線レイヤー名.Text = "", System.DBNull.Value, txt図面内部線レイヤー名.Text)
            drv全体オプション("寸法線レイヤー名") = IIf(txt寸法線レイヤー名.Text = "", System.DBNull.Value, txt寸法線レイヤー名.Text)
            ' Scales come from the msng fields, not the text boxes. Only values that passed
            ' テキスト更新, clamped to 0.001 to 99.999, reach the table.
            drv全体オプション("線種尺度_図形線") = msng線種尺度_図形線
            drv全体オプション("線種尺度_基準線") = msng線種尺度_基準線
            drv全体オプション("線種尺度_短縮線") = msng線種尺度_短縮線
            drv全体オプション("線種尺度_図面内部線") = msng線種尺度_図面内部線
            drv全体オプション("線種尺度_寸法線") = msng線種尺度_寸法線
            drv全体オプション("レイヤーチェック") = chkレイヤーチェック.Checked
            ' Stores the list position. It stays meaningful only while the cbo写真 item order in
            ' frmLoad is unchanged.
            drv全体オプション("写真") = cbo写真.SelectedIndex
            drv全体オプション("パス") = IIf(txtパス.Text = "", System.DBNull.Value, txtパス.Text)

            drv全体オプション("フォント文字幅計測") = chkフォント文字幅計測.Checked

            drv全体オプション("既存文字スタイル使用") = chk既存文字スタイル使用.Checked
            ' The general font and the per-style names and fonts follow the same empty-to-null
            ' rule as the layer names.
            drv全体オプション("フォント") = IIf(cboフォント.Text = "", System.DBNull.Value, cboフォント.Text)
            drv全体オプション("スタイル名_バルーン") = IIf(txtスタイル名_バルーン.Text = "", System.DBNull.Value, txtスタイル名_バルーン.Text)
            drv全体オプション("スタイル名_文字") = IIf(txtスタイル名_文字.Text = "", System.DBNull.Value, txtスタイル名_文字.Text)
            drv全体オプション("スタイル名_引出線") = IIf(txtスタイル名_引出線.Text = "", System.DBNull.Value, txtスタイル名_引出線.Text)
            drv全体オプション("スタイル名_面取り寸法") = IIf(txtスタイル名_面取り寸法.Text = "", System.DBNull.Value, txtスタイル名_面取り寸法.Text)
            drv全体オプション("スタイル名_寸法") = IIf(txtスタイル名_寸法.Text = "", System.DBNull.Value, txtスタイル名_寸法.Text)
            drv全体オプション("スタイル名_仕上記号") = IIf(txtスタイル名_仕上記号.Text = "", System.DBNull.Value, txtスタイル名_仕上記号.Text)
            drv全体オプション("スタイル名_注記") = IIf(txtスタイル名_注記.Text = "", System.DBNull.Value, txtスタイル名_注記.Text)
            drv全体オプション("スタイル名_図面枠") = IIf(txtスタイル名_図面枠.Text = "", System.DBNull.Value, txtスタイル名_図面枠.Text)
            drv全体オプション("フォント名_バルーン") = IIf(cboフォント名_バルーン.Text = "", System.DBNull.Value, cboフォント名_バルーン.Text)
            drv全体オプション("フォント名_文字") = IIf(cboフォント名_文字.Text = "", System.DBNull.Value, cboフォント名_文字.Text)
            drv全体オプション("フォント名_引出線") = IIf(cboフォント名_引出線.Text = "", System.DBNull.Value, cboフォント名_引出線.Text)
            drv全体オプション("フォント名_面取り寸法") = IIf(cboフォント名_面取り寸法.Text = "", System.DBNull.Value, cboフォント名_面取り寸法.Text)
            drv全体オプション("フォント名_寸法") = IIf(cboフォント名_寸法.Text = "", System.DBNull.Value, cboフォント名_寸法.Text)
            drv全体オプション("フォント名_仕上記号") = IIf(cboフォント名_仕上記号.Text = "", System.DBNull.Value, cboフォント名_仕上記号.Text)
            drv全体オプション("フォント名_注記") = IIf(cboフォント名_注記.Text = "", System.DBNull.Value, cboフォント名_注記.Text)
            drv全体オプション("フォント名_図面枠") = IIf(cboフォント名_図面枠.Text = "", System.DBNull.Value, cboフォント名_図面枠.Text)

            ' Wait times are also saved from the fields holding the last accepted value.
            drv全体オプション("指定待ち時間") = msng指定待ち時間
            drv全体オプション("反応待ち時間") = msng反応待ち時間
            drv全体オプション("処理待ち時間") = msng処理待ち時間


            ' The command builder derives the UPDATE command from the SELECT above. This requires
            ' the table to expose a primary key or unique column.
            cmb.DataAdapter = adp
            ' Sends the modified row back to the database. Any failure ends the application
            ' through the Catch.
            adp.Update(dtsTM_全体オプション, "TM_全体オプション")

            '「ファイル更新終了」

        Catch e As Exception
            '「アプリケーション異常終了」
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End

        End Try

    End Sub
#End Region

#End Region

    '-------------------------------------------------------------------------------
    '   コントロール_KeyPress
    '
    '   Parameters:   sender    イベントの発生源
    '                 e         イベント引数
    '   Returns   :
    '   Comments  : KeyPressイベント生起処理
    '               Enterキー制御
    '-------------------------------------------------------------------------------
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles cboCADバージョン.KeyPress, _
                chk既存レイヤー使用.KeyPress, _
                txt図形線レイヤー名.KeyPress, _
                txt線種尺度_図形線.KeyPress, _
                txt基準線レイヤー名.KeyPress, _
                txt線種尺度_基準線.KeyPress, _
                txt短縮線レイヤー名.KeyPress, _
                txt線種尺度_短縮線.KeyPress, _
                txt図面内部線レイヤー名.KeyPress, _
                txt線種尺度_図面内部線.KeyPress, _
                txt寸法線レイヤー名.KeyPress, _
                txt線種尺度_寸法線.KeyPress, _
                chkレイヤーチェック.KeyPress, _
                cbo写真.KeyPress, _
                txtパス.KeyPress, _
                chkフォント文字幅計測.KeyPress, _
                chk既存文字スタイル使用.KeyPress, _
                cboフォント.KeyPress, _
                txtスタイル名_バルーン.KeyPress, _
                cboフォント名_バルーン.KeyPress, _
                txtスタイル名_文字.KeyPress, _
                cboフォント名_文字.KeyPress, _
                txtスタイル名_引出線.KeyPress, _
                cboフォント名_引出線.KeyPress, _
                txtスタイル名_面取り寸法.KeyPress, _
                cboフォント名_面取り寸法.KeyPress, _
                txtスタイル名_寸法.KeyPress, _
                cboフォント名_寸法.KeyPress, _
                txtスタイル名_仕上記号.KeyPress, _
                cboフォント名_仕上記号.KeyPress, _
                txtスタイル名_注記.KeyPress, _
                cboフォント名_注記.KeyPress, _
                txtスタイル名_図面枠.KeyPress, _
                cboフォント名_図面枠.KeyPress, _
                txt指定待ち時間.KeyPress, _
                txt反応待ち時間.KeyPress, _
                txt処理待ち時間.KeyPress

        ' Handles Enter for every editable control so Enter behaves like a commit followed by
        ' moving to the next field. Other keys pass through untouched.
        Dim shtKey As Short

        shtKey = Asc(e.KeyChar)
        ' Character code 13 is the carriage return produced by the Enter key.
        If shtKey = 13 Then
            ' テキストボックス
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                Dim txt As System.Windows.Forms.TextBox

                txt = CType(sender, TextBox)
                ' The path box is not validated: テキスト更新 is never run for it, from here or from
                ' Validating.
                If sender IsNot txtパス Then
                    テキスト更新(sender)
                End If
                ' Two-step Enter: the first press commits the value and selects all text, and a
                ' second press, with everything selected, moves focus on. An empty box already has
                ' selection length equal to its length of zero, so Enter moves on at once.
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            ElseIf sender Is cboフォント Or _
                   sender Is cboフォント名_バルーン Or _
                   sender Is cboフォント名_文字 Or _
                   sender Is cboフォント名_引出線 Or _
                   sender Is cboフォント名_面取り寸法 Or _
                   sender Is cboフォント名_寸法 Or _
                   sender Is cboフォント名_仕上記号 Or _
                   sender Is cboフォント名_注記 Or _
                   sender Is cboフォント名_図面枠 Then
                Dim cbo As System.Windows.Forms.ComboBox

                ' The nine font combos follow the same commit-then-advance pattern as text boxes,
                ' including the copy of a font to rows sharing the same style name.
                cbo = CType(sender, ComboBox)
                テキスト更新(sender)
                If cbo.SelectionLength <> Len(cbo.Text) Then
                    cbo.SelectionStart = 0
                    cbo.SelectionLength = Len(cbo.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            ' Marking the key handled stops the control from processing the Enter character
            ' itself.
            e.Handled = True
        End If

    End Sub
#Region "テキストFocusEventProc"

    '-------------------------------------------------------------------------------
    '   テキスト_Enter
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : Enter時テキスト全選択
    '-------------------------------------------------------------------------------
    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txt図形線レイヤー名.Enter, _
                txt基準線レイヤー名.Enter, _
                txt短縮線レイヤー名.Enter, _
                txt図面内部線レイヤー名.Enter, _
                txt寸法線レイヤー名.Enter, _
                txt線種尺度_図形線.Enter, _
                txt線種尺度_基準線.Enter, _
                txt線種尺度_短縮線.Enter, _
                txt線種尺度_図面内部線.Enter, _
                txt線種尺度_寸法線.Enter, _
                txt指定待ち時間.Enter, _
                txt反応待ち時間.Enter, _
                txt処理待ち時間.Enter, _
                txtスタイル名_バルーン.Enter, _
                txtスタイル名_文字.Enter, _
                txtスタイル名_引出線.Enter, _
                txtスタイル名_面取り寸法.Enter, _
                txtスタイル名_寸法.Enter, _
                txtスタイル名_仕上記号.Enter, _
                txtスタイル名_注記.Enter, _
                txtスタイル名_図面枠.Enter

        ' Selects all text whenever one of these boxes gains focus, by keyboard or mouse. Typing
        ' then replaces the old value.
        Dim txt As System.Windows.Forms.TextBox

        ' The cast relies on the Handles list containing only TextBox controls.
        txt = sender
        txt.SelectAll()

    End Sub

    '-------------------------------------------------------------------------------
    '   テキスト_MouseDown
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : 前回と異なるテキストMouseDown 時にテキスト全選択
    '-------------------------------------------------------------------------------
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles txt図形線レイヤー名.MouseDown, _
                txt基準線レイヤー名.MouseDown, _
                txt短縮線レイヤー名.MouseDown, _
                txt図面内部線レイヤー名.MouseDown, _
                txt寸法線レイヤー名.MouseDown, _
                txt線種尺度_図形線.MouseDown, _
                txt線種尺度_基準線.MouseDown, _
                txt線種尺度_短縮線.MouseDown, _
                txt線種尺度_図面内部線.MouseDown, _
                txt線種尺度_寸法線.MouseDown, _
                txt指定待ち時間.MouseDown, _
                txt反応待ち時間.MouseDown, _
                txt処理待ち時間.MouseDown, _
                txtスタイル名_バルーン.MouseDown, _
                txtスタイル名_文字.MouseDown, _
                txtスタイル名_引出線.MouseDown, _
                txtスタイル名_面取り寸法.MouseDown, _
                txtスタイル名_寸法.MouseDown, _
                txtスタイル名_仕上記号.MouseDown, _
                txtスタイル名_注記.MouseDown, _
                txtスタイル名_図面枠.MouseDown

        ' The mouse click that gives focus would otherwise place the caret and undo the selection
        ' made on Enter. This reselects all text on the first click only.
        Dim txt As System.Windows.Forms.TextBox

        txt = sender
        ' Later clicks in the same box find mstrTarget equal to its name and keep normal caret
        ' placement until the box loses focus.
        If mstrTarget <> txt.Name Then
            mstrTarget = txt.Name
            txt.SelectAll()
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   テキスト_Leave
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : カーソル離れたらターゲットテキスト削除
    '-------------------------------------------------------------------------------
    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txt図形線レイヤー名.Leave, _
                txt基準線レイヤー名.Leave, _
                txt短縮線レイヤー名.Leave, _
                txt図面内部線レイヤー名.Leave, _
                txt寸法線レイヤー名.Leave, _
                txt線種尺度_図形線.Leave, _
                txt線種尺度_基準線.Leave, _
                txt線種尺度_短縮線.Leave, _
                txt線種尺度_図面内部線.Leave, _
                txt線種尺度_寸法線.Leave, _
                txt指定待ち時間.Leave, _
                txt反応待ち時間.Leave, _
                txt処理待ち時間.Leave, _
                txtスタイル名_バルーン.Leave, _
                txtスタイル名_文字.Leave, _
                txtスタイル名_引出線.Leave, _
                txtスタイル名_面取り寸法.Leave, _
                txtスタイル名_寸法.Leave, _
                txtスタイル名_仕上記号.Leave, _
                txtスタイル名_注記.Leave, _
                txtスタイル名_図面枠.Leave

        ' Forgets the clicked box when focus leaves it, so the next click into it selects all
        ' again.
        Dim txt As System.Windows.Forms.TextBox

        txt = sender
        ' Only the box that is currently the target clears it, so leaving another box never resets
        ' the target.
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If

    End Sub
#End Region

    '-------------------------------------------------------------------------------
    '   テキスト_TextChanged
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : データエリアでの編集作業を検知
    '-------------------------------------------------------------------------------
    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txt図形線レイヤー名.TextChanged, _
                txt基準線レイヤー名.TextChanged, _
                txt短縮線レイヤー名.TextChanged, _
                txt図面内部線レイヤー名.TextChanged, _
                txt寸法線レイヤー名.TextChanged, _
                txt線種尺度_図形線.TextChanged, _
                txt線種尺度_基準線.TextChanged, _
                txt線種尺度_短縮線.TextChanged, _
                txt線種尺度_図面内部線.TextChanged, _
                txt線種尺度_寸法線.TextChanged, _
                txt指定待ち時間.TextChanged, _
                txt反応待ち時間.TextChanged, _
                txt処理待ち時間.TextChanged, _
                txtスタイル名_バルーン.TextChanged, _
                txtスタイル名_文字.TextChanged, _
                txtスタイル名_引出線.TextChanged, _
                txtスタイル名_面取り寸法.TextChanged, _
                txtスタイル名_寸法.TextChanged, _
                txtスタイル名_仕上記号.TextChanged, _
                txtスタイル名_注記.TextChanged, _
                txtスタイル名_図面枠.TextChanged, _
                cboフォント名_面取り寸法.TextChanged, _
                cboフォント.TextChanged, _
                cboフォント名_バルーン.TextChanged, _
                cboフォント名_文字.TextChanged, _
                cboフォント名_引出線.TextChanged, _
                cboフォント名_寸法.TextChanged, _
                cboフォント名_仕上記号.TextChanged, _
                cboフォント名_注記.TextChanged, _
                cboフォント名_図面枠.TextChanged

        ' Any text change, including programmatic ones, marks the form as edited. テキスト更新 acts only
        ' while this is True.
        mbln編集中 = True

    End Sub

#Region "テキスト妥当性チェック"
    '-------------------------------------------------------------------------------
    '   テキスト_Validating
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : Enterかカーソルを離せばチェック開始
    '               数値になってない場合 前の値戻し
    '               テキストエリア不足の値切捨て、前の値
    '-------------------------------------------------------------------------------
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txt図形線レイヤー名.Validating, _
                txt基準線レイヤー名.Validating, _
                txt短縮線レイヤー名.Validating, _
                txt図面内部線レイヤー名.Validating, _
                txt寸法線レイヤー名.Validating, _
                txt線種尺度_図形線.Validating, _
                txt線種尺度_基準線.Validating, _
                txt線種尺度_短縮線.Validating, _
                txt線種尺度_図面内部線.Validating, _
                txt線種尺度_寸法線.Validating, _
                txt指定待ち時間.Validating, _
                txt反応待ち時間.Validating, _
                txt処理待ち時間.Validating, _
                txtスタイル名_バルーン.Validating, _
                txtスタイル名_文字.Validating, _
                txtスタイル名_引出線.Validating, _
                txtスタイル名_面取り寸法.Validating, _
                txtスタイル名_寸法.Validating, _
                txtスタイル名_仕上記号.Validating, _
                txtスタイル名_注記.Validating, _
                txtスタイル名_図面枠.Validating, _
                cboフォント.Validating, _
                cboフォント名_バルーン.Validating, _
                cboフォント名_文字.Validating, _
                cboフォント名_引出線.Validating, _
                cboフォント名_面取り寸法.Validating, _
                cboフォント名_寸法.Validating, _
                cboフォント名_仕上記号.Validating, _
                cboフォント名_注記.Validating, _
                cboフォント名_図面枠.Validating

        テキスト更新(sender)

    End Sub

    '-------------------------------------------------------------------------------
    '   テキスト_Validating
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : Enterかカーソルを離せばチェック開始
    '               数値になってない場合 前の値戻し
    '               テキストエリア不足の値切捨て、前の値
    '-------------------------------------------------------------------------------
    Private Sub テキスト更新(ByVal sender As System.Object)
        ' Commits the text of one text box or combo box. It clamps numbers, trims names to 50
        ' characters through 後ろ空白削除 and keeps fonts consistent between style rows that share a
        ' name. It is called from Validating and from Enter in コントロール_KeyPress.
        Dim bytIdx As Byte
        Dim sng値 As Single
        Dim str As String
        Dim str選択 As String
        Dim bln As Boolean
        Dim txt比較 As System.Windows.Forms.TextBox

        ' Nothing is done unless a TextChanged has occurred since the last commit. A second Enter
        ' or a focus change without edits leaves values alone.
        If mbln編集中 = True Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                Dim txt As System.Windows.Forms.TextBox

                txt = sender
                Select Case txt.Name
                    ' The eight numeric boxes share one path: read the previous value, parse and
                    ' clamp the text, reformat the box and store the result.
                    Case "txt線種尺度_図形線", "txt線種尺度_基準線", "txt線種尺度_短縮線", _
                         "txt線種尺度_図面内部線", "txt線種尺度_寸法線", _
                         "txt指定待ち時間", "txt反応待ち時間", "txt処理待ち時間"
                        ' Starts from the stored value, so non-numeric input leaves it unchanged.
                        ' Typing "abc" into a scale that held 1 turns the box back to "1".
                        Select Case txt.Name
                            Case "txt線種尺度_図形線"
                                sng値 = msng線種尺度_図形線
                            Case "txt線種尺度_基準線"
                                sng値 = msng線種尺度_基準線
                            Case "txt線種尺度_短縮線"
                                sng値 = msng線種尺度_短縮線
                            Case "txt線種尺度_図面内部線"
                                sng値 = msng線種尺度_図面内部線
                            Case "txt線種尺度_寸法線"
                                sng値 = msng線種尺度_寸法線
                            Case "txt指定待ち時間"
                                sng値 = msng指定待ち時間
                            Case "txt反応待ち時間"
                                sng値 = msng反応待ち時間
                            Case Else
                                sng値 = msng処理待ち時間
                        End Select
                        ' The string is compared with Single constants through implicit
                        ' conversion. "150" becomes 99.999, "0" or a negative becomes 0.001, and
                        ' "2.5" is kept as 2.5.
                        If IsNumeric(txt.Text) Then
                            If txt.Text > 99.999F Then
                                sng値 = 99.999F
                            ElseIf txt.Text < 0.001F Then
                                sng値 = 0.001F
                            Else
                                sng値 = txt.Text
                            End If
                        End If

                        ' Rewriting the box shows the accepted value in the same format データ読込
                        ' uses. It also raises TextChanged, which the reset at the end of this
                        ' method cancels.
                        txt.Text = sng値.ToString("0.####")

                        ' Stores the accepted value in the field matching the box. データ書込 saves
                        ' from here.
                        Select Case txt.Name
                            Case "txt線種尺度_図形線"
                                msng線種尺度_図形線 = sng値
                            Case "txt線種尺度_基準線"
                                msng線種尺度_基準線 = sng値
                            Case "txt線種尺度_短縮線"
                                msng線種尺度_短縮線 = sng値
                            Case "txt線種尺度_図面内部線"
                                msng線種尺度_図面内部線 = sng値
                            Case "txt線種尺度_寸法線"
                                msng線種尺度_寸法線 = sng値
                            Case "txt指定待ち時間"
                                msng指定待ち時間 = sng値
                            Case "txt反応待ち時間"
                                msng反応待ち時間 = sng値
                            Case Else
                                msng処理待ち時間 = sng値
                        End Select

                    ' Layer names are cut to their first 50 characters and passed through 後ろ空白削除.
                    ' No other check is made.
                    Case "txt図形線レイヤー名", "txt基準線レイヤー名", "txt短縮線レイヤー名", _
                         "txt図面内部線レイヤー名", "txt寸法線レイヤー名"

                        txt.Text = 後ろ空白削除(Strings.Left(txt.Text, 50))

                    Case Else
                        ' レイヤー名以外のテキスト
                        str = 後ろ空白削除(Strings.Left(txt.Text, 50))
                        txt.Text = str
                        ' Scans style rows 0 to 7 in the fixed order バルーン, 文字, 引出線, 面取り寸法, 寸法,
                        ' 仕上記号, 注記, 図面枠. The same index selects the matching font combo and
                        ' bln実行済み entry.
                        bytIdx = 0
                        Do
                            Select Case bytIdx
                                Case 0
                                    txt比較 = txtスタイル名_バルーン
                                Case 1
                                    txt比較 = txtスタイル名_文字
                                Case 2
                                    txt比較 = txtスタイル名_引出線
                                Case 3
                                    txt比較 = txtスタイル名_面取り寸法
                                Case 4
                                    txt比較 = txtスタイル名_寸法
                                Case 5
                                    txt比較 = txtスタイル名_仕上記号
                                Case 6
                                    txt比較 = txtスタイル名_注記
                                Case Else
                                    txt比較 = txtスタイル名_図面枠
                            End Select

                            ' The edited box is skipped so it never matches itself.
                            If txt比較 Is txt Then
                            Else
                                ' When another row already has the same style name, its font and
                                ' its bln実行済み flag are taken over. For example, naming 文字 the same
                                ' as バルーン copies cboフォント名_バルーン's text and flag 0 into row 1.
                                If txt比較.Text = str Then '    イベント発生するコントロール以外で テキトル名と一緒なら
                                    Select Case bytIdx
                                        Case 0
                                            str = cboフォント名_バルーン.Text
                                            bln = gstuオプション.bln実行済み(0)
                                        Case 1
                                            str = cboフォント名_文字.Text
                                            bln = gstuオプション.bln実行済み(1)
                                        Case 2
                                            str = cboフォント名_引出線.Text
                                            bln = gstuオプション.bln実行済み(2)
                                        Case 3
                                            str = cboフォント名_面取り寸法.Text
                                            bln = gstuオプション.bln実行済み(3)
                                        Case 4
                                            str = cboフォント名_寸法.Text
                                            bln = gstuオプション.bln実行済み(4)
                                        Case 5
                                            str = cboフォント名_仕上記号.Text
                                            bln = gstuオプション.bln実行済み(5)
                                        Case 6
                                            str = cboフォント名_注記.Text
                                            bln = gstuオプション.bln実行済み(6)
                                        Case Else
                                            str = cboフォント名_図面枠.Text
                                            bln = gstuオプション.bln実行済み(7)
                                    End Select
                                    ' Writes the copied font and flag into the edited box's own
                                    ' row, chosen by comparing sender with each style box.
                                    If sender Is txtスタイル名_バルーン Then
                                        cboフォント名_バルーン.Text = str
                                        gstuオプション.bln実行済み(0) = bln
                                    ElseIf sender Is txtスタイル名_文字 Then
                                        cboフォント名_文字.Text = str
                                        gstuオプション.bln実行済み(1) = bln
                                    ElseIf sender Is txtスタイル名_引出線 Then
                                        cboフォント名_引出線.Text = str
                                        gstuオプション.bln実行済み(2) = bln
                                    ElseIf sender Is txtスタイル名_面取り寸法 Then
                                        cboフォント名_面取り寸法.Text = str
                                        gstuオプション.bln実行済み(3) = bln
                                    ElseIf sender Is txtスタイル名_寸法 Then
                                        cboフォント名_寸法.Text = str
                                        gstuオプション.bln実行済み(4) = bln
                                    ElseIf sender Is txtスタイル名_仕上記号 Then
                                        cboフォント名_仕上記号.Text = str
                                        gstuオプション.bln実行済み(5) = bln
                                    ElseIf sender Is txtスタイル名_注記 Then
                                        cboフォント名_注記.Text = str
                                        gstuオプション.bln実行済み(6) = bln
                                    Else
                                        cboフォント名_図面枠.Text = str
                                        gstuオプション.bln実行済み(7) = bln
                                    End If
                                    ' Stops at the first matching row in scan order, so only the
                                    ' earliest duplicate supplies the font.
                                    Exit Do
                                End If
                            End If
                            bytIdx = bytIdx + 1
                        Loop Until bytIdx > 7
                End Select
            Else
                ' コンボボックス
                Dim txt As System.Windows.Forms.ComboBox
                ' Combo branch: the variable named txt holds the ComboBox sender, and cbo walks
                ' over the eight per-style font combos.
                Dim cbo As System.Windows.Forms.ComboBox

                txt = sender
                str = 後ろ空白削除(Strings.Left(txt.Text, 50))
                txt.Text = str

                ' The general cboフォント only gets the trim. It is not linked to any style row.
                If sender Is cboフォント Then
                Else
                    ' Finds the style name of the edited font's row and clears that row's bln実行済み
                    ' flag, since its font changed.
                    If sender Is cboフォント名_バルーン Then
                        str選択 = txtスタイル名_バルーン.Text
                        gstuオプション.bln実行済み(0) = False
                    ElseIf sender Is cboフォント名_文字 Then
                        str選択 = txtスタイル名_文字.Text
                        gstuオプション.bln実行済み(1) = False
                    ElseIf sender Is cboフォント名_引出線 Then
                        str選択 = txtスタイル名_引出線.Text
                        gstuオプション.bln実行済み(2) = False
                    ElseIf sender Is cboフォント名_面取り寸法 Then
                        str選択 = txtスタイル名_面取り寸法.Text
                        gstuオプション.bln実行済み(3) = False
                    ElseIf sender Is cboフォント名_寸法 Then
                        str選択 = txtスタイル名_寸法.Text
                        gstuオプション.bln実行済み(4) = False
                    ElseIf sender Is cboフォント名_仕上記号 Then
                        str選択 = txtスタイル名_仕上記号.Text
                        gstuオプション.bln実行済み(5) = False
                    ElseIf sender Is cboフォント名_注記 Then
                        str選択 = txtスタイル名_注記.Text
                        gstuオプション.bln実行済み(6) = False
                    Else
                        str選択 = txtスタイル名_図面枠.Text
                        gstuオプション.bln実行済み(7) = False
                    End If
                    ' Propagates the new font to every other row with the same style name. For
                    ' example, if バルーン and 注記 share a name, changing cboフォント名_バルーン sets
                    ' cboフォント名_注記 too and clears flags 0 and 6.
                    bytIdx = 0
                    Do
                        '   選択されたスタイル名をもつテキストボックスの選択
                        '   (テキストボックスの文字列変化処理で処理済みなので別処理必要なし)
                        Select Case bytIdx
                            Case 0
                                txt比較 = txtスタイル名_バルーン
                                cbo = cboフォント名_バルーン
                            Case 1
                                txt比較 = txtスタイル名_文字
                                cbo = cboフォント名_文字
                            Case 2
                                txt比較 = txtスタイル名_引出線
                                cbo = cboフォント名_引出線
                            Case 3
                                txt比較 = txtスタイル名_面取り寸法
                                cbo = cboフォント名_面取り寸法
                            Case 4
                                txt比較 = txtスタイル名_寸法
                                cbo = cboフォント名_寸法
                            Case 5
                                txt比較 = txtスタイル名_仕上記号
                                cbo = cboフォント名_仕上記号
                            Case 6
                                txt比較 = txtスタイル名_注記
                                cbo = cboフォント名_注記
                            Case Else
                                txt比較 = txtスタイル名_図面枠
                                cbo = cboフォント名_図面枠
                        End Select
                        ' The edited combo itself is skipped, since it already holds the new text.
                        If cbo Is txt Then
                        Else
                            ' There is no Exit Do here, so every matching row is updated, unlike
                            ' the style-name branch, which stops at the first match.
                            If txt比較.Text = str選択 Then ' テキストコンボボックス一致
                                cbo.Text = str
                                Select Case bytIdx
                                    Case 0
                                        gstuオプション.bln実行済み(0) = False
                                    Case 1
                                        gstuオプション.bln実行済み(1) = False
                                    Case 2
                                        gstuオプション.bln実行済み(2) = False
                                    Case 3
                                        gstuオプション.bln実行済み(3) = False
                                    Case 4
                                        gstuオプション.bln実行済み(4) = False
                                    Case 5
                                        gstuオプション.bln実行済み(5) = False
                                    Case 6
                                        gstuオプション.bln実行済み(6) = False
                                    Case Else
                                        gstuオプション.bln実行済み(7) = False
                                End Select
                            End If
                        End If
                        bytIdx = bytIdx + 1
                    Loop Until bytIdx > 7
                End If
            End If
            ' Must come after all Text assignments above, because each one raised TextChanged and
            ' set the flag again. Without this, every later Enter or focus change would reprocess
            ' the box.
            mbln編集中 = False
        End If
    End Sub
#End Region

#Region "タブ管理"
    '-------------------------------------------------------------------------------
    '   タブ管理
    '
    '   Parameters:   sender    イベントの発生源
    '   Returns   :
    '   Comments  : 次のコントロールをフォーカス
    '-------------------------------------------------------------------------------
    Private Sub タブ管理(ByVal sender As System.Object)
        ' Moves focus to the next control in a fixed cycle that ends back at cboCADバージョン. A sender
        ' not listed here leaves focus where it is.
        If sender Is cboCADバージョン Then
            chk既存レイヤー使用.Focus()
        ElseIf sender Is chk既存レイヤー使用 Then
            ' CanFocus is False while 状態変更 has the layer controls disabled, so focus jumps past
            ' the whole layer group to cbo写真.
            If txt図形線レイヤー名.CanFocus = True Then
                txt図形線レイヤー名.Focus()
            Else
                cbo写真.Focus()
            End If
        ElseIf sender Is txt図形線レイヤー名 Then
            txt線種尺度_図形線.Focus()
        ElseIf sender Is txt線種尺度_図形線 Then
            txt基準線レイヤー名.Focus()
        ElseIf sender Is txt基準線レイヤー名 Then
            txt線種尺度_基準線.Focus()
        ElseIf sender Is txt線種尺度_基準線 Then
            txt短縮線レイヤー名.Focus()
        ElseIf sender Is txt短縮線レイヤー名 Then
            txt線種尺度_短縮線.Focus()
        ElseIf sender Is txt線種尺度_短縮線 Then
            txt図面内部線レイヤー名.Focus()
        ElseIf sender Is txt図面内部線レイヤー名 Then
            txt線種尺度_図面内部線.Focus()
        ElseIf sender Is txt線種尺度_図面内部線 Then
            txt寸法線レイヤー名.Focus()
        ElseIf sender Is txt寸法線レイヤー名 Then
            txt線種尺度_寸法線.Focus()
        ElseIf sender Is txt線種尺度_寸法線 Then
            chkレイヤーチェック.Focus()
        ElseIf sender Is chkレイヤーチェック Then
            cbo写真.Focus()
        ElseIf sender Is cbo写真 Then
            ' The path box is skipped unless the file option enabled it in 状態変更.
            If txtパス.CanFocus = True Then
                txtパス.Focus()
            Else
                chkフォント文字幅計測.Focus()
            End If
        ElseIf sender Is txtパス Then
            chkフォント文字幅計測.Focus()
        ElseIf sender Is chkフォント文字幅計測 Then
            chk既存文字スタイル使用.Focus()
        ElseIf sender Is chk既存文字スタイル使用 Then
            ' With existing styles in use, cboフォント is disabled, so focus goes to the first
            ' style-name row instead.
            If cboフォント.CanFocus = True Then
                cboフォント.Focus()
            Else
                txtスタイル名_バルーン.Focus()
            End If
        ElseIf sender Is cboフォント Then
            ' From the general font, focus skips the style rows, which are disabled whenever
            ' cboフォント is enabled, and goes to the wait times.
            txt指定待ち時間.Focus()
        ElseIf sender Is txtスタイル名_バルーン Then
            cboフォント名_バルーン.Focus()
        ElseIf sender Is cboフォント名_バルーン Then
            txtスタイル名_文字.Focus()
        ElseIf sender Is txtスタイル名_文字 Then
            cboフォント名_文字.Focus()
        ElseIf sender Is cboフォント名_文字 Then
            txtスタイル名_引出線.Focus()
        ElseIf sender Is txtスタイル名_引出線 Then
            cboフォント名_引出線.Focus()
        ElseIf sender Is cboフォント名_引出線 Then
            txtスタイル名_面取り寸法.Focus()
        ElseIf sender Is txtスタイル名_面取り寸法 Then
            cboフォント名_面取り寸法.Focus()
        ElseIf sender Is cboフォント名_面取り寸法 Then
            txtスタイル名_寸法.Focus()
        ElseIf sender Is txtスタイル名_寸法 Then
            cboフォント名_寸法.Focus()
        ElseIf sender Is cboフォント名_寸法 Then
            txtスタイル名_仕上記号.Focus()
        ElseIf sender Is txtスタイル名_仕上記号 Then
            cboフォント名_仕上記号.Focus()
        ElseIf sender Is cboフォント名_仕上記号 Then
            txtスタイル名_注記.Focus()
        ElseIf sender Is txtスタイル名_注記 Then
            cboフォント名_注記.Focus()
        ElseIf sender Is cboフォント名_注記 Then
            txtスタイル名_図面枠.Focus()
        ElseIf sender Is txtスタイル名_図面枠 Then
            cboフォント名_図面枠.Focus()
        ElseIf sender Is cboフォント名_図面枠 Then
            txt指定待ち時間.Focus()
        ElseIf sender Is txt指定待ち時間 Then
            txt反応待ち時間.Focus()
        ElseIf sender Is txt反応待ち時間 Then
            txt処理待ち時間.Focus()
        ElseIf sender Is txt処理待ち時間 Then
            ' The last wait time wraps around to the first control of the form.
            cboCADバージョン.Focus()
        End If


    End Sub
#End Region

    '-------------------------------------------------------------------------------
    '   変更_SelectedIndexChanged
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : コンボボックス選択が変わればコントロール状態変更。
    '-------------------------------------------------------------------------------
    Private Sub 変更_SelectedIndexChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
        Handles cbo写真.SelectedIndexChanged, _
                chk既存レイヤー使用.CheckedChanged, _
                chk既存文字スタイル使用.CheckedChanged

        ' Re-evaluates the enabled groups when the photo choice or either checkbox changes, except
        ' while データ読込 is filling the controls.
        If mblnイベント停止 = False Then
            状態変更()
        End If

    End Sub

#Region "btn_click"

    '-------------------------------------------------------------------------------
    '   btn初期化_Click
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : 初期化
    '               初期状態に戻るか確認後に処理開始
    '-------------------------------------------------------------------------------
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        ' Only an explicit Yes continues. Closing the box or choosing No leaves the form
        ' unchanged.
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If
        データ読込(True)
        状態変更()
        ' Reloading row 0 raised TextChanged on the boxes, so the flag is cleared. The shown
        ' values reach the table only when btn戻る saves them into row 1.
        mbln編集中 = False

    End Sub

    '-------------------------------------------------------------------------------
    '   btn参照_Click
    '
    '   Parameters:
    '   Returns   :
    '   Comments  : 参照ボタンclickでファイル選択のダイアログ表示
    '-------------------------------------------------------------------------------
    Private Sub btn参照_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
        Handles btn参照.Click

        ' Lets the user pick an image file for the path box. Cancelling leaves the current path as
        ' it is.
        Dim dlg As OpenFileDialog

        dlg = New OpenFileDialog()
        dlg.Title = "読込ファイル"
        ' The first filter shows .JPG files, and the second shows all files, so other file types
        ' can still be chosen.
        dlg.Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.JPG)|*.JPG|全てのﾌｧｲﾙ(*.*)|*.*"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen full path is stored without trimming or validation, because テキスト更新 never
            ' runs for the path box.
            txtパス.Text = dlg.FileName
        End If

    End Sub

#End Region

End Class
