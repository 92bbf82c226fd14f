' Builds the short texts sent to the Data window for a shaft figure's nut-under thread, key and
' D-cut features, and sets the form up when it loads. Each text function queries one table by the
' selected figure number, uses only the first row returned, and checks it against the 軸径 grid row
' named by its 軸径番号 before formatting it. The load handler fills the combo boxes and the
' corner-processing dropdown, sets the connection string, then runs データ読込, 状態変更 and 軸径計算 in that
' order.
Option Explicit On

Imports C1.Win.C1TrueDBGrid

Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

    '
    '共有定数
    '
    '共有変数
    '
    'Dataウインドウ送り用文字列を作成
    Private Function ナット下ネジ文(ByVal byt番号 As Byte) As String
        Dim sdapTarget As OleDb.OleDbDataAdapter
        Dim bln不適合 As Boolean
        Dim rowv作業 As DataRowView
        Dim ds作業用 As New DataSet
        Dim ret作業 As String
        Dim dvw参照用 As New DataView
        ' The query selects by both figure number and 番号, so each call reads the thread entry for
        ' a single position.
        Dim str参照文 As String = "SELECT * FROM TM_軸ナット下ネジ WHERE 図形番号 = " & _
            gstu選択データ.lng図形番号 & " AND 番号 = " & byt番号 & ";"
        Dim str返値 As String

        sdapTarget = New OleDb.OleDbDataAdapter(str参照文, Connection)
        sdapTarget.Fill(ds作業用, "TM_軸ナット下ネジ")
        '
        '参照用データビューにテーブルを設定
        dvw参照用.Table = ds作業用.Tables("TM_軸ナット下ネジ")
        '
        ret作業 = "無し"
        ' Only the first row is used; with no row, or with 使用 not True, the result stays "無し".
        If dvw参照用.Count > 0 Then
            rowv作業 = dvw参照用(0)
            If rowv作業("使用") = True Then
                'チェック
                bln不適合 = False
                '軸径が前チェック対象かどうか
                If tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 3) = tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 4) Then
                    ' This is reached only when the row's cells in columns 3 and 4 are equal; 軸径番号
                    ' is one-based, so number 2 reads grid row 1. bln不適合 becomes True only when
                    ' that shared value is one of the listed constants or numbers.
                    Select Case tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 3)
                        Case mconCol_径寸法_前文字, mconCol_径寸法_公差入力, mconCol_径寸法_公差, mconCol_径寸法_下数値, mconCol_長さ寸法_前文字, _
                            mconCol_長さ寸法_中文字, mconCol_径_粗さ, mconCol_径_上記述, _
                            40, 45, 50, 55, 60, 65, 70, 75, 80, 85, 90, 95, 100, _
                            105, 110, 115, 120, 125, 130, 135, 140, 145, 150, 155, 160, _
                            165, 170, 180, 190, 200
                            bln不適合 = True
                    End Select
                End If
                ' With the flag set the full description is built; otherwise the result is "N番軸
                ' 不適合". Example: 軸径番号 2, 基準方向 True, ネジ長さ 15 and no key give "2番軸 左 15".
                If bln不適合 Then
                    ret作業 = rowv作業("軸径番号") & "番軸 "
                    If rowv作業("基準方向") = True Then
                        ret作業 &= "左 "
                    Else
                        ret作業 &= "右 "
                    End If
                    ret作業 &= rowv作業("ネジ長さ")
                    ' Key sizes are appended as width×length×depth, and the extension length is
                    ' added only when a key is used and キー延長 is True.
                    If rowv作業("ワッシャ下キー使用") = True Then
                        ret作業 &= " キー" & rowv作業("キー幅") & "×" & rowv作業("キー長さ") _
                            & "×" & rowv作業("キー深さ")
                        If rowv作業("キー延長") = True Then
                            ret作業 &= " 延長" & rowv作業("延長長さ")
                        End If
                    End If
                Else
                    ret作業 = rowv作業("軸径番号") & "番軸 不適合"
                End If
            End If
        End If

        'Dataウインドウ送り用文字列の返却
        str返値 = ret作業

        Return str返値
    End Function
    '
    'Dataウインドウ送り用文字列を作成
    Private Function キー文(ByVal byt番号 As Byte) As String
        Dim sdapTarget As OleDb.OleDbDataAdapter
        Dim rowv作業 As DataRowView
        Dim ds作業用 As New DataSet
        Dim ret作業 As String
        Dim dvw参照用 As New DataView
        Dim str参照文 As String = "SELECT * FROM TM_軸キー WHERE 図形番号 = " & _
            gstu選択データ.lng図形番号 & " AND 番号 = " & byt番号 & ";"
        Dim str返値 As String
        '
        sdapTarget = New OleDb.OleDbDataAdapter(str参照文, Connection)
        sdapTarget.Fill(ds作業用, "TM_軸キー")
        '
        '参照用データビューにテーブルを設定
        dvw参照用.Table = ds作業用.Tables("TM_軸キー")
        '
        ret作業 = "無し"
        ' If no row exists, or 使用 is not True, the result stays "無し".
        If dvw参照用.Count > 0 Then
            rowv作業 = dvw参照用(0)
            '読み込んだレコードのチェック
            If rowv作業("使用") = True Then
                '軸径が存在するかどうか
                If tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 3) = tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 4) Then
                    ret作業 = rowv作業("軸径番号") & "番軸 "
                    If rowv作業("基準方向") = True Then
                        ret作業 &= "左"
                    Else
                        ret作業 &= "右"
                    End If
                    ' And evaluates both sides, so 距離 is read even when 基準側円弧 is False. Example:
                    ' 軸径番号 1, 基準方向 False, 距離 0, 幅 5, 長さ 20, 深さ 3 give "1番軸 右 5×20×3".
                    If rowv作業("基準側円弧") = True And rowv作業("距離") > 0 Then
                        ret作業 &= "から" & rowv作業("距離")
                    End If
                    ret作業 &= " " & rowv作業("幅") & "×" & rowv作業("長さ") & "×" & rowv作業("深さ")
                Else
                    ret作業 = rowv作業("軸径番号") & "番軸 不適合"
                End If
            End If
        End If
        '
        'Dataウインドウ送り用文字列の返却
        str返値 = ret作業
        '
        Return str返値
    End Function
    '
    'Dataウインドウ送り用文字列を作成
    Private Function Dカット文() As String
        Dim sdapTarget As OleDb.OleDbDataAdapter
        Dim rowv作業 As DataRowView
        Dim ds作業用 As New DataSet
        Dim ret作業 As String
        Dim dvw参照用 As New DataView
        ' No 番号 filter is applied, so when a figure has several D-cut rows only the first one
        ' returned is reported.
        Dim str参照文 As String = "SELECT * FROM TM_軸Dカット WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"
        Dim str返値 As String

        sdapTarget = New OleDb.OleDbDataAdapter(str参照文, Connection)
        sdapTarget.Fill(ds作業用, "TM_軸Dカット")
        '
        '参照用データビューにテーブルを設定
        dvw参照用.Table = ds作業用.Tables("TM_軸Dカット")
        '
        ret作業 = "無し"
        If dvw参照用.Count > 0 Then
            rowv作業 = dvw参照用(0)
            '読み込んだレコードのチェック
            If rowv作業("使用") = True Then
                'チェック
                '順番のチェック
                If tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 3) = tdbg軸径.Item(CInt(rowv作業("軸径番号") - 1), 4) Then
                    ret作業 = rowv作業("軸径番号") & "番軸 "
                    If rowv作業("基準方向") = True Then
                        ret作業 &= "左 "
                    Else
                        ret作業 &= "右 "
                    End If
                    ' Example: 軸径番号 3, 左, one side only, 底幅 8, 長さ 12 give "3番軸 左 片 8×12".
                    If rowv作業("片側のみ") = True Then
                        ret作業 &= "片 "
                    End If
                    ret作業 &= rowv作業("底幅") & "×" & rowv作業("長さ")
                Else
                    ret作業 = rowv作業("軸径番号") & "番軸 不適合"
                End If
            End If
        End If
        '
        'Dataウインドウ送り用文字列の返却
        str返値 = ret作業
        '
        Return str返値
    End Function
    '
    'フォームクローズ
    Private Sub フォーム_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim frmTarget As Form = Nothing
        Dim frm As Form
        ' Later matches overwrite earlier ones, so only the last matching open form is closed; if
        ' none matches, nothing is closed.
        For Each frm In Application.OpenForms
            If frm.Name = "" Then
                frmTarget = frm
            End If
        Next

        If Not frmTarget Is Nothing Then
            frmTarget.Close()
        End If
    End Sub

    '
    '初期設定処理
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim byto As Integer
        Dim hlp As New HelpProvider
        'ヘルプファイル関連の設定
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "101010")
        '
        '一括寸法の追加
        cbo一括寸法.Items.Add("指定無し")
        ' "指定無し" occupies index 0, so each preset's combo index is its array index plus one.
        For byto = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(byto).str名称)
        Next
        '
        '作図種類の追加
        With cbo作図種類.Items
            ' The order of these seven entries fixes each view choice's SelectedIndex.
            .Add("正面図")
            .Add("側面図")
            .Add("裏面図")
            .Add("正面図と側面図")
            .Add("側面図と裏面図")
            .Add("正面図と裏面図")
            .Add("全図")
        End With
        '
        '先端先側穴角処理追加
        With cbo先端穴先角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        '
        '先端奥側穴角処理追加
        With cbo先端穴奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        '
        '中繰り先角処理追加
        With cbo中繰り先角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        '
        '中繰り奥角処理追加
        With cbo中繰り奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With
        '
        '材質コンボボックスへの追加
        For byto = 0 To gbyt材質数 - 1
            '追加
            cbo材質.Items.Add(gstr材質名(byto) & "(" & gsng比重(byto) & ")")
        Next

        ' Both columns must be added before SetDataBinding; each AddRow string gives the byte code
        ' and the name separated by a semicolon.
        Dim dbd As C1TrueDBDropdown = tdbd角処理
        '
        '角処理グリッドの初期設定
        dbd.Columns.Add(New C1DataColumn("角処理", GetType(Byte))) '--DataFieldに関連
        dbd.Columns.Add(New C1DataColumn("処理名", GetType(String))) '--DataFieldに関連
        dbd.SetDataBinding()
        dbd.ColumnHeaders = False
        dbd.AddRow("0; 無し")
        dbd.AddRow("1; Ｃ面")
        dbd.AddRow("2; Ｒ面")
        dbd.AddRow("3; 逆Ｒ面")
        dbd = Nothing

        ' The three text functions above fill their adapters through Connection, so it must carry
        ' this string before they run.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""
        '
        '各ラベルの設定
        lbl番号_h.Text = CStr(gstu選択データ.lng図形番号)
        lbl図形名_h.Text = gstu選択データ.str図形名
        '
        データ読込(False)
        状態変更()
        軸径計算()
        '
        mbln編集中 = False
        ' 編集中 is cleared only after the load calls, so the form starts out not editing whatever
        ' those calls set.
        Me.Cursor = Cursors.Default
    End Sub
End Class
