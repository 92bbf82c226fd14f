' Edits the settings of one drawing part stored as a single row of the TM_流水路 table in an OLE DB
' database. On load, the row is copied into module variables, the on-screen controls and three
' settings structures. 状態変更 then enables or disables the dependent controls according to the
' checkboxes. When the back button is pressed, データ書込 copies the module variables and control
' states back into row 作図番号 = 1 and saves it, then the main menu reopens. Connection must be
' configured before either database method runs.
Imports System.Data.OleDb

Partial Public Class frm流水路
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each checkbox switches one group of labels, text boxes and buttons on or off. The one bln使用
    ''' variable is recomputed before every group, so each group depends only on its own condition.
    ''' </summary>
    Private Sub 状態変更()
        Dim bln使用 As Boolean

        If Me.chk短縮表示.Checked = True Then
            bln使用 = True
        Else
            bln使用 = False
        End If

        Me.lbl短縮長さ.Enabled = bln使用
        Me.txt短縮長さ.Enabled = bln使用
        Me.btn特殊線.Enabled = bln使用

        If Me.chk基準線使用.Checked = True Then
            bln使用 = True
        Else
            bln使用 = False
        End If

        Me.lbl余分長さ.Enabled = bln使用
        Me.txt余分長さ.Enabled = bln使用

        If Me.chk寸法使用.Checked = True Then
            bln使用 = True
        Else
            bln使用 = False
        End If

        Me.lbl寸法開始縦余分.Enabled = bln使用
        Me.txt寸法開始縦余分.Enabled = bln使用
        Me.lbl寸法開始横余分.Enabled = bln使用
        Me.txt寸法開始横余分.Enabled = bln使用
        Me.lbl寸法間余分.Enabled = bln使用
        Me.txt寸法間余分.Enabled = bln使用

        ' Item 0 of cbo一括寸法 is 指定無し, added first in frmLoad. The individual dimension and leader
        ' buttons are therefore enabled only when dimensions are on and no batch dimension set is
        ' chosen.
        If Me.chk寸法使用.Checked = True And Me.cbo一括寸法.SelectedIndex = 0 Then
            bln使用 = True
        Else
            bln使用 = False
        End If

        Me.btn寸法.Enabled = bln使用
        Me.btn引出線.Enabled = bln使用

        If Me.chk縦壁使用.Checked = True Then
            bln使用 = True
        Else
            bln使用 = False
        End If

        Me.lbl縦壁厚さ.Enabled = bln使用
        Me.txt縦壁厚さ.Enabled = bln使用
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Me.Cursor = Cursors.WaitCursor

        ' The settings are saved before the form closes, so the module variables are still alive
        ' when they are written; a failed save ends the application before the menu opens.
        Call データ書込()
        Call bas共通処理.基準点書込()

        Dim frmMenu As New frmメインメニュー
        frmMenu.Show()
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルプ使用
        Dim hpHelp As New HelpProvider
        ' The help file is looked up beside the executable, and pressing help on this form opens
        ' topic ID 108000.
        hpHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hpHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hpHelp.SetHelpKeyword(Me, "108000")
        '一括寸法指定名称コンボボックスの生成
        Me.cbo一括寸法.Items.Add("指定無し")
        Dim byt As Integer
        ' The combo list is one entry longer than gstu一括寸法, so a stored index n greater than zero
        ' refers to gstu一括寸法(n - 1). For example, index 2 selects gstu一括寸法(1).
        For byt = 0 To gbyt一括寸法数 - 1
            Me.cbo一括寸法.Items.Add(gstu一括寸法(byt).str名称)
        Next
        ''接続
        Connection.ConnectionString = gstr接続文字列
        ''編集した作図部品の識別コード初期化
        mstrTarget = ""
        ''データの読込
        Call データ読込(False)
        ''状態変更
        Call 状態変更()
        '基準点２入力状態初期化
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passing True reads row 作図番号 = 0 instead of row 1. Because データ書込 always writes row 1, this
    ''' reloads the row-0 values into the form, and a later save copies them over row 1.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim da As New OleDbDataAdapter
        Dim lngNo As Long
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView

        'イベント停止
        mblnイベント停止 = True

        ' Any failure here, including a missing row or a column value that cannot convert, shows
        ' the message and then ends the whole application with End.
        Try

            If bln初期化 = True Then
                lngNo = 0
            Else
                lngNo = 1
            End If

            ' lngNo is numeric, so the concatenated SQL contains only the digits 0 or 1.
            da = New OleDbDataAdapter _
                  ("SELECT * FROM TM_流水路 WHERE 作図番号 = " & lngNo, Connection)
            da.Fill(ds, "TM_流水路")
            dv.Table = ds.Tables("TM_流水路")

            ' Only the first matching row is used; if no row matches, dv(0) throws and the Catch
            ' block ends the application.
            drv = dv(0)

            ''モジュール変数へセット
            msng文字サイズ = drv.Item("文字サイズ")
            msng外径 = drv.Item("外径")
            msngヤキバメ径 = drv.Item("ヤキバメ径")
            msng底径 = drv.Item("底径")
            msng内径 = drv.Item("内径")
            msng短縮長さ = drv.Item("短縮長さ")
            msng余分長さ = drv.Item("余分長さ")
            msng寸法開始縦余分 = drv.Item("寸法開始縦余分")
            msng寸法開始横余分 = drv.Item("寸法開始横余分")
            msng寸法間余分 = drv.Item("寸法間余分")
            msng長さ = drv.Item("長さ")
            msng縦壁厚さ = drv.Item("縦壁厚さ")
            msng開き幅 = drv.Item("開き幅")
            msng横壁厚さ = drv.Item("横壁厚さ")
            msng穴径 = drv.Item("穴径")
            msng穴位置幅 = drv.Item("穴位置幅")
            ' Column values are assigned with implicit conversion, so a DBNull in any of these
            ' columns raises an exception.
            mbyt組数 = drv.Item("組数")
            ''一括寸法
            Me.cbo一括寸法.SelectedIndex = drv.Item("一括寸法")
            ''基準点１
            If drv.Item("基準点1") = True Then
                Me.rdo基準点1_1.Checked = True
            Else
                Me.rdo基準点1_2.Checked = True
            End If
            ''画面表示
            Me.txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            Me.txt外径.Text = msng外径.ToString("0.####")
            Me.txtヤキバメ径.Text = msngヤキバメ径.ToString("0.####")
            Me.txt底径.Text = msng底径.ToString("0.####")
            Me.txt内径.Text = msng内径.ToString("0.####")
            Me.chk短縮表示.Checked = drv.Item("短縮表示")
            Me.txt短縮長さ.Text = msng短縮長さ.ToString("0.####")
            Me.chk基準線使用.Checked = drv.Item("基準線使用")
            Me.txt余分長さ.Text = msng余分長さ.ToString("0.####")
            Me.chk寸法使用.Checked = drv.Item("寸法使用")
            Me.txt寸法開始縦余分.Text = msng寸法開始縦余分.ToString("0.####")
            Me.txt寸法開始横余分.Text = msng寸法開始横余分.ToString("0.####")
            Me.txt寸法間余分.Text = msng寸法間余分.ToString("0.####")
            Me.txt長さ.Text = msng長さ.ToString("0.####")
            Me.chk縦壁使用.Checked = drv.Item("縦壁使用")
            Me.txt縦壁厚さ.Text = msng縦壁厚さ.ToString("0.####")
            Me.txt開き幅.Text = msng開き幅.ToString("0.####")
            Me.txt横壁厚さ.Text = msng横壁厚さ.ToString("0.####")
            Me.txt穴径.Text = msng穴径.ToString("0.####")
            Me.txt穴位置幅.Text = msng穴位置幅.ToString("0.####")
            Me.txt組数.Text = mbyt組数
            ''モジュール型変数へセット
            '寸法
            mstu寸法.str名称 = "流水路寸法設定"
            mstu寸法.bln公差有り = False
            mstu寸法.sng文字サイズ = drv.Item("寸法_文字サイズ")
            mstu寸法.sng文字オフセット = drv.Item("寸法_文字オフセット")
            mstu寸法.byt矢印種類 = drv.Item("寸法_矢印種類")
            mstu寸法.sng矢印サイズ = drv.Item("寸法_矢印サイズ")
            mstu寸法.sng寸法線延長長さ = drv.Item("寸法_寸法線延長長さ")
            mstu寸法.sng起点オフセット = drv.Item("寸法_起点オフセット")
            mstu寸法.sng延長線長さ = drv.Item("寸法_延長線長さ")
            '引出線
            mstu引出線.str名称 = "流水路引出線設定"
            mstu引出線.bln公差有り = False
            mstu引出線.sng文字サイズ = drv.Item("引出線_文字サイズ")
            mstu引出線.sng文字オフセット = drv.Item("引出線_文字オフセット")
            mstu引出線.byt矢印種類 = drv.Item("引出線_矢印種類")
            mstu引出線.sng矢印サイズ = drv.Item("引出線_矢印サイズ")
            '短縮線
            mstu特殊線.str名称 = "流水路特殊線"
            mstu特殊線.bln断面曲線有り = False
            mstu特殊線.sng短縮線_幅 = drv.Item("短縮線_幅")
            mstu特殊線.sng短縮線_余分長さ = drv.Item("短縮線_余分長さ")

            ''イベント許可
            mblnイベント停止 = False

        Catch ex As System.Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Always targets row 作図番号 = 1. Values come from the module variables and structures, not from
    ''' the text boxes, so edited numbers reach the database only once they are in those variables.
    ''' </summary>
    Private Sub データ書込()
        Dim da As New OleDbDataAdapter
        Dim drv As DataRowView
        Dim ds As New DataSet
        Dim dv As New DataView
        ' The command builder generates the UPDATE statement from the SELECT. This requires the
        ' table to have a primary key or unique column.
        Dim cb As New OleDbCommandBuilder

        Try
            da = New OleDbDataAdapter _
                  ("SELECT * FROM TM_流水路 WHERE 作図番号 = 1;", Connection)
            da.Fill(ds, "TM_流水路")
            dv.Table = ds.Tables("TM_流水路")
            drv = dv(0)
            ''各項目へモジュール変数をセット
            ''一括寸法
            drv.Item("一括寸法") = Me.cbo一括寸法.SelectedIndex
            '基準点１
            drv.Item("基準点1") = Me.rdo基準点1_1.Checked
            '文字サイズ
            drv.Item("文字サイズ") = msng文字サイズ
            '外径
            drv.Item("外径") = msng外径
            'ヤキバメ径
            drv.Item("ヤキバメ径") = msngヤキバメ径
            '底径
            drv.Item("底径") = msng底径
            '内径
            drv.Item("内径") = msng内径
            '短縮表示
            drv.Item("短縮表示") = Me.chk短縮表示.Checked
            '短縮長さ
            drv.Item("短縮長さ") = msng短縮長さ
            '基準線使用
            drv.Item("基準線使用") = Me.chk基準線使用.Checked
            '余分長さ
            drv.Item("余分長さ") = msng余分長さ
            '寸法使用
            drv.Item("寸法使用") = Me.chk寸法使用.Checked
            '寸法開始縦余分
            drv.Item("寸法開始縦余分") = msng寸法開始縦余分
            '寸法開始横余分
            drv.Item("寸法開始横余分") = msng寸法開始横余分
            '寸法間余分
            drv.Item("寸法間余分") = msng寸法間余分
            '長さ
            drv.Item("長さ") = msng長さ
            '縦壁使用
            drv.Item("縦壁使用") = Me.chk縦壁使用.Checked
            '縦壁厚さ
            drv.Item("縦壁厚さ") = msng縦壁厚さ
            '開き幅
            drv.Item("開き幅") = msng開き幅
            '横壁厚さ
            drv.Item("横壁厚さ") = msng横壁厚さ
            '穴径
            drv.Item("穴径") = msng穴径
            '穴位置幅
            drv.Item("穴位置幅") = msng穴位置幅
            '組数
            drv.Item("組数") = mbyt組数
            '寸法_文字サイズ
            drv.Item("寸法_文字サイズ") = mstu寸法.sng文字サイズ
            '寸法_文字オフセット
            drv.Item("寸法_文字オフセット") = mstu寸法.sng文字オフセット
            '寸法_矢印種類
            drv.Item("寸法_矢印種類") = mstu寸法.byt矢印種類
            '寸法_矢印サイズ
            drv.Item("寸法_矢印サイズ") = mstu寸法.sng矢印サイズ
            '寸法_寸法線延長長さ
            drv.Item("寸法_寸法線延長長さ") = mstu寸法.sng寸法線延長長さ
            '寸法_起点オフセット
            drv.Item("寸法_起点オフセット") = mstu寸法.sng起点オフセット
            '寸法_延長線長さ
            drv.Item("寸法_延長線長さ") = mstu寸法.sng延長線長さ
            '引出線_文字サイズ
            drv.Item("引出線_文字サイズ") = mstu引出線.sng文字サイズ
            '引出線_文字オフセット
            drv.Item("引出線_文字オフセット") = mstu引出線.sng文字オフセット
            '引出線_矢印種類
            drv.Item("引出線_矢印種類") = mstu引出線.byt矢印種類
            '引出線_矢印サイズ
            drv.Item("引出線_矢印サイズ") = mstu引出線.sng矢印サイズ
            '短縮線_幅
            drv.Item("短縮線_幅") = mstu特殊線.sng短縮線_幅
            '短縮線_余分長さ
            drv.Item("短縮線_余分長さ") = mstu特殊線.sng短縮線_余分長さ
            ''
            cb.DataAdapter = da
            ' Only the row changed above is sent, as one UPDATE. An error shows a message and then
            ' ends the application, like データ読込.
            da.Update(ds, "TM_流水路")

        Catch ex As System.Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

End Class
