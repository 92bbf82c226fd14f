' Lets the user pick a shaft, flange or roll figure from the database, run the check and
' calculation for its kind, and view the weight and moment of inertia in a chosen unit. On load,
' the figure combo box is filled along with two arrays that hold each figure's number and kind.
' Calculation results are kept in shared globals, and 状態変更 rebuilds every displayed value from
' those globals whenever a unit changes. The 入力 button writes the displayed texts and unit indexes
' into TM_注記, and both buttons then open frm注記 and close this form.
Option Explicit On 

Imports System.Data.OleDb
Public Class frm計算読込
    ' TM_図形.種類
    Private Enum enm形状 As Byte
        軸 = gcon図形_軸
        フランジ = gcon図形_フランジ
        ロール = gcon図形_ロール
    End Enum
    ''' <summary>
    ''' Parallel to the cbo読込図形 items, so combo index i gives the figure number and kind at index i
    ''' in both arrays.
    ''' </summary>
    Private mlng図形番号() As Long
    Private mbyt種類() As Byte

    Private Connection As New OleDb.OleDbConnection

    ''' <summary>
    ''' Starts True so SelectedIndexChanged events raised while the form loads are ignored, and 状態変更
    ''' sets it again so its own SelectedIndex changes do not re-enter it.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Set True only after a check and calculation succeed, and it enables the result controls.
    ''' </summary>
    Private mbln読込済み As Boolean
    ''' <summary>
    ''' True only for a roll whose rubber weight is above zero, and it gates the core and rubber
    ''' controls and the columns written to TM_注記.
    ''' </summary>
    Private mbln芯金ゴム有り As Boolean
    Private mstrTarget As String

    ''' <summary>
    ''' Enables result controls and formats each stored value for its selected unit, taking weights
    ''' as kgf and inertia as kg·m2 (J). For example, 2.5 kgf shows as 2500 in gf and 0.0025 in tf,
    ''' and J = 0.01 kg·m2 shows as GD2 = 4J = 0.04 kgf·m2, or 400 kgf·cm2.
    ''' </summary>
    Private Sub 状態変更()
        mblnイベント停止 = True
        lbl重量.Enabled = mbln読込済み
        lbl総重量.Enabled = mbln読込済み
        lbl総重量_h.Enabled = mbln読込済み
        cbo総重量単位.Enabled = mbln読込済み
        lbl慣性モーメント.Enabled = mbln読込済み
        lbl慣性モーメント_h.Enabled = mbln読込済み
        cbo慣性モーメント単位.Enabled = mbln読込済み
        btn入力.Enabled = mbln読込済み

        ' The core and rubber weights apply only when both a result exists and the roll has
        ' rubber.
        lbl芯金重量.Enabled = mbln読込済み And mbln芯金ゴム有り
        lbl芯金重量_h.Enabled = mbln読込済み And mbln芯金ゴム有り
        cbo芯金単位.Enabled = mbln読込済み And mbln芯金ゴム有り
        lblゴム重量.Enabled = mbln読込済み And mbln芯金ゴム有り
        lblゴム重量_h.Enabled = mbln読込済み And mbln芯金ゴム有り
        cboゴム単位.Enabled = mbln読込済み And mbln芯金ゴム有り

        Select Case cbo芯金単位.SelectedIndex
            Case 0      ' gf
                lbl芯金重量_h.Text = (gdbl芯金重量 * 1000).ToString("0.####")
            Case 1      ' kgf
                lbl芯金重量_h.Text = (gdbl芯金重量).ToString("0.####")
            Case 2      ' tf
                lbl芯金重量_h.Text = (gdbl芯金重量 * 0.001).ToString("0.####")
            Case Else   ' N
                ' The N case converts the kgf value by multiplying by the constant gconNtokg.
                lbl芯金重量_h.Text = (gdbl芯金重量 * gconNtokg).ToString("0.####")
        End Select
        Select Case cboゴム単位.SelectedIndex
            Case 0      ' gf
                lblゴム重量_h.Text = (gdblゴム重量 * 1000).ToString("0.####")
            Case 1      ' kgf
                lblゴム重量_h.Text = (gdblゴム重量).ToString("0.####")
            Case 2      ' tf
                lblゴム重量_h.Text = (gdblゴム重量 * 0.001).ToString("0.####")
            Case Else   ' N
                lblゴム重量_h.Text = (gdblゴム重量 * gconNtokg).ToString("0.####")
        End Select

        Select Case cbo総重量単位.SelectedIndex
            Case 0      ' gf
                lbl総重量_h.Text = (gdbl重量 * 1000).ToString("0.####")
            Case 1      ' kgf
                lbl総重量_h.Text = (gdbl重量).ToString("0.####")
            Case 2      ' tf
                lbl総重量_h.Text = (gdbl重量 * 0.001).ToString("0.####")
            Case Else   ' N
                lbl総重量_h.Text = (gdbl重量 * gconNtokg).ToString("0.####")
        End Select
        Select Case cbo慣性モーメント単位.SelectedIndex
            Case 0      ' kgf･cm2
                lbl慣性モーメント_h.Text = (gdbl慣性モーメント * 40000).ToString("0.####")
            Case 1      ' kgf･m2
                lbl慣性モーメント_h.Text = (gdbl慣性モーメント * 4).ToString("0.####")
            Case 2      ' kg･cm2
                lbl慣性モーメント_h.Text = (gdbl慣性モーメント * 10000).ToString("0.####")
            Case Else   ' kg･m2
                lbl慣性モーメント_h.Text = (gdbl慣性モーメント).ToString("0.####")
        End Select
        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Handles both buttons: 入力 first saves the results to TM_注記, and either button then opens
    ''' frm注記 and closes this form.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click, btn入力.Click
        '＜＜＜　ボタン　＞＞＞

        Dim b As Button

        b = DirectCast(sender, Button)
        Me.Cursor = Cursors.WaitCursor

        If sender Is btn入力 Then
            データ書込()
        End If

        With New frm注記
            .Show()
        End With

        ' フォーム破棄
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '＜＜＜　フォームロード時　＞＞＞
        Dim Dataset As New DataSet
        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim View As New DataView
        Dim HelpProv As HelpProvider
        Dim Row As DataRowView
        Dim i As Integer

        HelpProv = New HelpProvider
        HelpProv.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProv.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProv.SetHelpKeyword(Me, "205000")

        ' 接続文字列設定
        Connection.ConnectionString = gstr接続文字列

        '　図形番号、種類名、図形名の読込
        strSQL = "SELECT TM_図形.*, TS_図形種類.種類名 FROM TM_図形 LEFT JOIN TS_図形種類 ON TM_図形.種類 = TS_図形種類.種類" & _
                 " WHERE TM_図形.種類 = " & enm形状.軸 & " OR TM_図形.種類 = " & enm形状.フランジ & " OR TM_図形.種類 = " & enm形状.ロール & " ORDER BY [図形番号];"

        ' Loads only the three figure kinds, ordered by figure number. The left join adds each
        ' figure's kind name without dropping figures that have no matching TS_図形種類 row.
        Adapter = New OleDb.OleDbDataAdapter(strSQL, Connection)
        Adapter.Fill(Dataset, "TM_図形")
        View.Table = Dataset.Tables("TM_図形")

        If View.Count > 0 Then
            ' ReDim with View.Count gives Count+1 elements because VB takes the upper bound, so
            ' the last slot stays unused.
            ReDim mlng図形番号(View.Count)
            ReDim mbyt種類(View.Count)
            For i = 0 To View.Count - 1
                Row = View(i)
                mlng図形番号(i) = CLng(Row.Item("図形番号"))    ' 内部データ保管
                mbyt種類(i) = CByte(Row.Item("種類"))
                ' Display text is number, kind name and figure name separated by spaces, and its
                ' position matches the arrays' index.
                cbo読込図形.Items.Add(Row.Item("図形番号") & " " & Row.Item("種類名") & " " & Row.Item("図形名")) ' 表示データ
            Next
        End If

        With cbo芯金単位.Items
            .Add("gf")
            .Add("kgf")
            .Add("tf")
            .Add("N")
        End With
        With cboゴム単位.Items
            .Add("gf")
            .Add("kgf")
            .Add("tf")
            .Add("N")
        End With
        With cbo総重量単位.Items
            .Add("gf")
            .Add("kgf")
            .Add("tf")
            .Add("N")
        End With
        With cbo慣性モーメント単位.Items
            .Add("kgf･cm2(GD2)")
            .Add("kgf･m2(GD2)")
            .Add("kg･cm2(J)")
            .Add("kg･m2(J)")
        End With

        ' Setting the unit indexes below raises SelectedIndexChanged, but suppression is still on,
        ' so 状態変更 runs once explicitly afterwards and leaves the events enabled.
        mbln読込済み = False
        mbln芯金ゴム有り = False
        cbo芯金単位.SelectedIndex = 1       ' kgf
        cboゴム単位.SelectedIndex = 1       ' kgf
        cbo総重量単位.SelectedIndex = 1     ' kgf
        cbo慣性モーメント単位.SelectedIndex = 0     ' kgf･cm2(GD2)

        mstrTarget = ""     ' クリア

        状態変更()

        mbln編集中 = False     ' フォームロード中終了

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Updates the TM_注記 row of gstu選択データ.lng図形番号, which is the globally selected figure and not
    ''' the combo selection.
    ''' </summary>
    Private Sub データ書込()
        Dim Dataset As New DataSet
        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim View As New DataView
        Dim Builder As New OleDb.OleDbCommandBuilder
        Dim Row As DataRowView

        Try

            ' データ読込
            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_注記 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
            Adapter.Fill(Dataset, "TM_注記")
            View.Table = Dataset.Tables("TM_注記")
            ' Takes the first matching row; if there is none, the resulting exception goes to the
            ' Catch block.
            Row = View.Item(0)

            ' Both usage flags follow the one core/rubber flag. When it is False the core and
            ' rubber values and units are left as they were and only the flags are cleared.
            Row.Item("芯金使用") = mbln芯金ゴム有り
            Row.Item("ゴム使用") = mbln芯金ゴム有り
            If mbln芯金ゴム有り Then
                ' Values are saved as the label text already converted to the chosen unit,
                ' together with that unit's combo index, so the two must be read as a pair.
                Row.Item("芯金") = lbl芯金重量_h.Text
                Row.Item("芯金単位") = cbo芯金単位.SelectedIndex
                Row.Item("ゴム") = lblゴム重量_h.Text
                Row.Item("ゴム単位") = cboゴム単位.SelectedIndex
            End If
            Row.Item("総重量使用") = True
            Row.Item("総重量") = lbl総重量_h.Text
            Row.Item("総重量単位") = cbo総重量単位.SelectedIndex
            Row.Item("慣性モーメント使用") = True
            Row.Item("慣性モーメント") = lbl慣性モーメント_h.Text
            Row.Item("慣性モーメント単位") = cbo慣性モーメント単位.SelectedIndex

            Row.EndEdit()

            ' The command builder derives the UPDATE from the SELECT, which needs TM_注記 to have a
            ' primary key.
            Builder.DataAdapter = Adapter
            Adapter.Update(Dataset, "TM_注記")          ' データベース更新

        Catch ex As Exception
            ' End stops the whole application after the message.
            Result = MsgBox("注記テーブルに異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next combo box in a fixed cycle, and Handled suppresses the key's
    ''' default handling.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo読込図形.KeyPress, _
                                                                                                        cbo芯金単位.KeyPress, cboゴム単位.KeyPress, _
                                                                                                        cbo総重量単位.KeyPress, cbo慣性モーメント単位.KeyPress
        '＜＜＜　キー押された　＞＞＞
        Select Case Asc(e.KeyChar)
            Case Keys.Enter     ' リターン
                タブ管理(sender)
                e.Handled = True
        End Select
    End Sub

    Private Sub タブ管理(ByVal sender As Object)
        '＜＜＜　タブ管理　＞＞＞
        If sender Is cbo読込図形 Then
            ' The core unit box is disabled unless a roll with rubber is loaded, so focus only
            ' moves when it can take it.
            If cbo芯金単位.CanFocus Then cbo芯金単位.Focus()
        ElseIf sender Is cbo芯金単位 Then
            cboゴム単位.Focus()
        ElseIf sender Is cboゴム単位 Then
            cbo総重量単位.Focus()
        ElseIf sender Is cbo総重量単位 Then
            cbo慣性モーメント単位.Focus()
        ElseIf sender Is cbo慣性モーメント単位 Then
            cbo読込図形.Focus()
        Else
            ' 該当がない場合
        End If
    End Sub

    ''' <summary>
    ''' Ignored while events are suppressed, and otherwise any selection change redraws all values.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo読込図形.SelectedIndexChanged, _
                                                                             cbo芯金単位.SelectedIndexChanged, _
                                                                                cboゴム単位.SelectedIndexChanged, _
                                                                                  cbo総重量単位.SelectedIndexChanged, _
                                                                                cbo慣性モーメント単位.SelectedIndexChanged
        '<<<　DB項目に変更がある場合　＞＞＞
        If mblnイベント停止 Then Exit Sub

        状態変更()

    End Sub

    ''' <summary>
    ''' Checks the selected figure, then calculates it by kind. The form stays disabled and a
    ''' progress form is shown until the work ends, fails or is cancelled through gblnキャンセル.
    ''' </summary>
    Private Sub btn読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn読込.Click
        Dim f重量 As Double
        Dim f慣性モーメント As Double
        Dim fトルク As Double
        Dim h中断 As frm処理中
        Dim blnRet As Boolean
        Dim stuフランジ As フランジチェック用
        Dim stuロール As ロールチェック用
        Dim stu軸 As 軸チェック用

        If cbo読込図形.SelectedIndex = -1 Then
            Result = MsgBox("図形が選択されていません", MsgBoxStyle.Information, "読込")
            Exit Sub
        End If

        Me.Enabled = False

        gblnキャンセル = False

        h中断 = New frm処理中
        h中断.Show()

        ' Kind codes 1 to 3 pick the routine. Any other code leaves blnRet False, so the method
        ' exits at the shared check below.
        Select Case mbyt種類(cbo読込図形.SelectedIndex)
            Case 1  ' 軸
                With stu軸
                    .Initialize()
                    .strエラー場所 = "計算読込"
                    .bln付属出力 = False
                    .bln一体成型 = False
                    .blnシャフト = False
                    .strエラー付加 = ""
                End With

                blnRet = 軸チェック(mlng図形番号(cbo読込図形.SelectedIndex), stu軸)
                ' A failed check or a cancel restores the form without calculating. The progress
                ' form is closed here only when there was no cancel.
                If (Not blnRet) Or gblnキャンセル = True Then
                    If gblnキャンセル = False Then h中断.Close()
                    Me.Enabled = True
                    Exit Sub
                End If

                ' The shaft calculation takes an extra argument, passed here as 0.
                blnRet = 軸計算(mlng図形番号(cbo読込図形.SelectedIndex), stu軸, 0, f重量, f慣性モーメント, fトルク)
            Case 2  ' フランジ
                With stuフランジ
                    .strエラー場所 = "計算読込"
                    .bln付属出力 = False
                    .bln左フランジ = True
                    .strエラー付加 = ""
                End With

                blnRet = フランジチェック(mlng図形番号(cbo読込図形.SelectedIndex), stuフランジ)
                If (Not blnRet) Or gblnキャンセル = True Then
                    If gblnキャンセル = False Then h中断.Close()
                    Me.Enabled = True
                    Exit Sub
                End If

                blnRet = フランジ計算(mlng図形番号(cbo読込図形.SelectedIndex), stuフランジ, f重量, f慣性モーメント, fトルク)
            Case 3  ' ロール
                With stuロール
                    .Initialize()
                    .strエラー場所 = "計算読込"
                    .strエラー付加 = ""
                End With

                blnRet = ロールチェック(mlng図形番号(cbo読込図形.SelectedIndex), stuロール)
                If (Not blnRet) Or gblnキャンセル = True Then
                    If gblnキャンセル = False Then h中断.Close()
                    Me.Enabled = True
                    Exit Sub
                End If

                blnRet = ロール計算(mlng図形番号(cbo読込図形.SelectedIndex), stuロール, f重量, f慣性モーメント, fトルク)

        End Select

        If gblnキャンセル = False Then h中断.Close()
        ' A failed calculation or a cancel leaves the previous results and the loaded flag
        ' unchanged.
        If Not blnRet Or gblnキャンセル Then
            Me.Enabled = True
            Exit Sub
        End If

        ' These globals are what 状態変更 formats and what 入力 indirectly saves.
        gdbl重量 = f重量
        gdbl慣性モーメント = f慣性モーメント
        gdblトルク = fトルク

        mbln読込済み = True

        ' Uses gdblゴム重量 as it stands after the calculation. The label is renamed 総重量 only in this
        ' branch and is not reset otherwise.
        If mbyt種類(cbo読込図形.SelectedIndex) = enm形状.ロール And gdblゴム重量 > 0 Then
            mbln芯金ゴム有り = True
            lbl総重量.Text = "総重量"
            lbl芯金重量_h.Text = gdbl芯金重量.ToString("0.####")
            lblゴム重量_h.Text = gdblゴム重量.ToString("0.####")
            cbo芯金単位.SelectedIndex = 1
            cboゴム単位.SelectedIndex = 1
        Else
            mbln芯金ゴム有り = False
        End If
        lbl総重量_h.Text = gdbl重量.ToString("0.####")
        cbo総重量単位.SelectedIndex = 1
        ' Shows kgf and kgf·cm2 (GD2) first. Setting the indexes now raises 変更, because events are
        ' enabled, and the explicit 状態変更 call formats all values again consistently.
        lbl慣性モーメント_h.Text = (gdbl慣性モーメント * 40000).ToString("0.####")
        cbo慣性モーメント単位.SelectedIndex = 0
        状態変更()

        Me.Enabled = True

    End Sub
End Class
