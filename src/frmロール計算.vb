' Edits the 材質番号 and 比重 settings of three parts of the TM_ロール record chosen by gstu選択データ.lng図形番号,
' then saves them and either runs the roll check and calculation or returns to frmロール. On load the
' three combo boxes are filled from the global gstr材質名/gsng比重 arrays, and データ読込 copies the stored
' row into the msng fields, combos and text boxes. テキスト更新 clamps and commits text-box edits into
' the msng fields, and choosing a material copies its rounded table value. データ書込 writes the msng
' fields and combo indexes back with an UPDATE before either button leaves the form. mblnイベント停止
' silences the combo handlers while loading, and mbln編集中 marks text not yet committed.
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.ComponentModel


Public Class frmロール計算

    ''' <summary>
    ''' Shared by データ読込, where the adapter's Fill opens and closes it, and データ書込, which opens and
    ''' closes it explicitly.
    ''' </summary>
    Private Connection As New System.Data.OleDb.OleDbConnection


    ''' <summary>
    ''' Starts True so the SelectedIndexChanged handlers ignore the index changes made while データ読込
    ''' fills the controls; otherwise they would overwrite the stored 比重 values with the material
    ''' table values.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by every TextChanged; テキスト更新 parses only while it is True, so a box nobody typed into
    ''' keeps its committed value.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that already got its select-all from a mouse click; cleared on Leave.
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' Committed values that データ書込 writes; the text boxes only display them.
    ''' </summary>
    Private msng比重 As Single
    Private msngゴム比重 As Single
    Private msngゴム下巻比重 As Single

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mobj_Help As New HelpProvider

        mobj_Help.HelpNamespace = Application.StartupPath & "\kurara.chm"
        mobj_Help.SetHelpNavigator(Me, HelpNavigator.TopicId)
        mobj_Help.SetHelpKeyword(Me, "101030")

        Dim i As ButtonState
        ' Item positions equal array indexes, so SelectedIndex serves both as the stored 材質番号 and
        ' as the index into gsng比重.
        For i = 0 To gbyt材質数 - 1
            cbo材質.Items.Add(gstr材質名(i) & "(" & gsng比重(i) & ")")
            cboゴム材質.Items.Add(gstr材質名(i) & "(" & gsng比重(i) & ")")
            cboゴム下巻材質.Items.Add(gstr材質名(i) & "(" & gsng比重(i) & ")")
        Next

        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""

        データ読込(False)
        ' Filling the text boxes in データ読込 raised TextChanged, so the flag is cleared to keep
        ' loaded values from counting as edits.
        mbln編集中 = False
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub データ読込(ByVal bln初期化 As Boolean)

        Dim dts_ロール As New DataSet
        Dim dta_ロール As New OleDbDataAdapter
        Dim dtv_ロール As New DataView
        Dim row As DataRowView
        Dim strSQL As String

        mblnイベント停止 = True
        Try
            If bln初期化 Then
                strSQL = "SELECT * FROM TM_ロール WHERE 図形番号 = 0"
            Else
                strSQL = "SELECT * FROM TM_ロール WHERE 図形番号 = " & gstu選択データ.lng図形番号
            End If

            dta_ロール = New OleDbDataAdapter(strSQL, Connection)
            dta_ロール.Fill(dts_ロール, "TM_ロール")
            dtv_ロール.Table = dts_ロール.Tables("TM_ロール")

            ' Needs at least one matching row; with none, Item(0) throws and the Catch shows the
            ' message and ends the application.
            row = dtv_ロール.Item(0)

            msng比重 = CType(row("比重"), Single)
            msngゴム比重 = row("ゴム比重")
            msngゴム下巻比重 = row("ゴム下巻比重")
            cbo材質.SelectedIndex = row("材質番号")
            txt比重.Text = msng比重.ToString("0.####")
            cboゴム材質.SelectedIndex = row("ゴム材質番号")
            txtゴム比重.Text = msngゴム比重.ToString("0.####")
            cboゴム下巻材質.SelectedIndex = row("ゴム下巻材質番号")
            txtゴム下巻比重.Text = msngゴム下巻比重.ToString("0.####")

            ' A nonzero ゴム巻 enables the first set of controls, and 2 also enables the second; for
            ' any value other than 2 the first labels are renamed, so 1 gives one enabled set with
            ' ゴム巻 labels.
            If row("ゴム巻") <> 0 Then
                lblゴム材質.Enabled = True
                cboゴム材質.Enabled = True
                lblゴム比重.Enabled = True
                txtゴム比重.Enabled = True
            End If
            If row("ゴム巻") = 2 Then
                lblゴム下巻材質.Enabled = True
                cboゴム下巻材質.Enabled = True
                lblゴム下巻比重.Enabled = True
                txtゴム下巻比重.Enabled = True
            Else
                lblゴム材質.Text = "ゴム巻材質"
                lblゴム比重.Text = "ゴム巻比重"
            End If

        Catch e As Exception
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        mblnイベント停止 = False

    End Sub

    Private Sub データ書込()

        Try

            'データベースを開く
            Connection.Open()

            'データを書き込む
            'インスタンスを生成するためのSQL文。１レコード分。
            Dim strSQL As String

            ' The combo indexes are stored as the 材質番号 columns and the msng fields as the 比重
            ' columns, for the row of the selected 図形番号.
            strSQL = "UPDATE [TM_ロール] SET "
            strSQL = strSQL & "材質番号 = " & cbo材質.SelectedIndex
            strSQL = strSQL & ", 比重 = " & msng比重
            strSQL = strSQL & ", ゴム材質番号 = " & cboゴム材質.SelectedIndex
            strSQL = strSQL & ", ゴム比重 = " & msngゴム比重
            strSQL = strSQL & ", ゴム下巻材質番号 = " & cboゴム下巻材質.SelectedIndex
            strSQL = strSQL & ", ゴム下巻比重 = " & msngゴム下巻比重
            strSQL = strSQL & " WHERE 図形番号 = " & gstu選択データ.lng図形番号 & ";"

            'インスタンスを生成
            Dim cmd As New OleDbCommand(strSQL, Connection)
            'コマンドの実行
            cmd.ExecuteNonQuery()

            'データベースを閉じる
            Connection.Close()

        Catch e As Exception
            Result = MsgBox(e.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub


    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    cbo材質.KeyPress, txtゴム比重.KeyPress, cboゴム下巻材質.KeyPress, cboゴム材質.KeyPress, txt比重.KeyPress, txtゴム下巻比重.KeyPress
        ' Enter in a text box commits the value and selects all text; a second Enter with
        ' everything selected moves on through タブ管理. In a combo box Enter moves on at once.
        ' Handled keeps the key from reaching the control.
        Select Case CShort(Asc(e.KeyChar))
            Case 13     'Enter
                If TypeOf sender Is TextBox Then
                    Dim Control As TextBox = CType(sender, TextBox)
                    テキスト更新(sender)
                    If Control.SelectionLength <> Len(Control.Text) Then
                        Control.SelectionStart = 0
                        Control.SelectionLength = Len(Control.Text)
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If
                e.Handled = True
        End Select
    End Sub
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
txt比重.Enter, txtゴム下巻比重.Enter, txtゴム比重.Enter

        Dim Control As TextBox = CType(sender, TextBox)
        Control.SelectAll()

    End Sub

    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
txt比重.MouseDown, txtゴム下巻比重.MouseDown, txtゴム比重.MouseDown

        Dim Control As TextBox = CType(sender, TextBox)

        ' Only the first click into a box selects all; later clicks while it keeps focus place the
        ' caret normally.
        If mstrTarget <> Control.Name Then
            mstrTarget = Control.Name
            Control.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
txt比重.Leave, txtゴム下巻比重.Leave, txtゴム比重.Leave

        Dim Control As TextBox = CType(sender, TextBox)
        If mstrTarget = Control.Name Then
            mstrTarget = ""
        End If
    End Sub

    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txt比重.TextChanged, txtゴム下巻比重.TextChanged, txtゴム比重.TextChanged

        mbln編集中 = True

    End Sub

    '値がコントロールから現在ポイントを移した時
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _
    txt比重.Validating, txtゴム下巻比重.Validating, txtゴム比重.Validating
        テキスト更新(sender)
    End Sub

    Private Sub テキスト更新(ByVal sender As Object)

        Dim sng As Single
        Dim txt As TextBox
        txt = CType(sender, TextBox)

        ' Skipped when nothing was typed since the last commit, so the Enter and Validating calls
        ' for one edit do the work once.
        If mbln編集中 Then

            ' Starting from the committed value means non-numeric text falls back to it, e.g.
            ' "abc" is replaced by the previous value.
            Select Case txt.Name
                Case "txt比重"
                    sng = msng比重
                Case "txtゴム比重"
                    sng = msngゴム比重
                Case Else
                    sng = msngゴム下巻比重
            End Select

            ' Range is 0.001 to 9999.999: "12000" becomes 9999.999, "0" or "-3" becomes 0.001,
            ' "7.85" stays 7.85.
            If IsNumeric(txt.Text) Then
                If CDbl(txt.Text) > 9999.999F Then
                    sng = 9999.999F
                ElseIf CDbl(txt.Text) < 0.001F Then
                    sng = 0.001F
                Else
                    sng = CSng(txt.Text)
                End If
            End If

            ' Rewriting the text raises TextChanged and sets the flag again, which is why it is
            ' cleared only at the end.
            txt.Text = sng.ToString("0.####")

            Select Case txt.Name
                Case "txt比重"
                    msng比重 = sng
                Case "txtゴム比重"
                    msngゴム比重 = sng
                Case Else
                    msngゴム下巻比重 = sng
            End Select

            mbln編集中 = False
        End If
    End Sub
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo材質 Then
            txt比重.Focus()
        ElseIf sender Is txt比重 Then
            ' CanFocus is False for a disabled control, so when the ゴム巻 sets are off, focus wraps
            ' back to cbo材質.
            If cboゴム材質.CanFocus Then
                cboゴム材質.Focus()
            Else
                cbo材質.Focus()
            End If
        ElseIf sender Is cboゴム材質 Then
            txtゴム比重.Focus()
        ElseIf sender Is txtゴム比重 Then
            If cboゴム下巻材質.CanFocus Then
                cboゴム下巻材質.Focus()
            Else
                cbo材質.Focus()
            End If
        ElseIf sender Is cboゴム下巻材質 Then
            txtゴム下巻比重.Focus()
        ElseIf sender Is txtゴム下巻比重 Then
            cbo材質.Focus()
        End If
    End Sub

    Private Sub cbo材質_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cbo材質.SelectedIndexChanged

        If mblnイベント停止 Then Exit Sub
        mblnイベント停止 = True

        ' The table value is rounded to three decimals: 7.8549 gives Round(7854.9) = 7855, times
        ' 0.001 = 7.855. The text is set unformatted; TextChanged marks it edited, so テキスト更新 later
        ' re-parses and reformats it.
        msng比重 = CDbl(CStr(Math.Round(gsng比重(cbo材質.SelectedIndex) * 1000))) * 0.001
        txt比重.Text = msng比重

        mblnイベント停止 = False

    End Sub

    Private Sub cboゴム材質_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cboゴム材質.SelectedIndexChanged

        If mblnイベント停止 Then Exit Sub
        mblnイベント停止 = True

        ' Same three-decimal rounding as for cbo材質.
        msngゴム比重 = CDbl(CStr(Math.Round(gsng比重(cboゴム材質.SelectedIndex) * 1000))) * 0.001
        txtゴム比重.Text = msngゴム比重

        mblnイベント停止 = False

    End Sub

    Private Sub cboゴム下巻材質_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cboゴム下巻材質.SelectedIndexChanged

        If mblnイベント停止 Then Exit Sub
        mblnイベント停止 = True

        ' Same three-decimal rounding as for cbo材質.
        msngゴム下巻比重 = CDbl(CStr(Math.Round(gsng比重(cboゴム下巻材質.SelectedIndex) * 1000))) * 0.001
        txtゴム下巻比重.Text = msngゴム下巻比重

        mblnイベント停止 = False

    End Sub

    Private Sub btn計算_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn計算.Click

        Dim flt重量 As Double
        Dim dbl慣性モーメント As Double
        Dim dblトルク As Double
        Dim frm_処理中 As frm処理中
        Dim frm_計算 As frm計算
        Dim bln戻り値 As Boolean
        Dim チェック用 As ロールチェック用

        データ書込()

        ' The form stays disabled while frm処理中 is shown, painted by DoEvents, during the check and
        ' calculation; each early exit re-enables it.
        Me.Enabled = False
        gblnキャンセル = False
        frm_処理中 = New frm処理中
        frm_処理中.Show()
        Application.DoEvents()

        チェック用.strエラー場所 = "ロール"
        チェック用.strエラー付加 = ""
        チェック用.Initialize()

        bln戻り値 = ロールチェック(gstu選択データ.lng図形番号, チェック用)
        If Not bln戻り値 Or gblnキャンセル Then
            ' frm_処理中 is closed here only while gblnキャンセル is still False.
            If Not gblnキャンセル Then frm_処理中.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub

        End If

        bln戻り値 = ロール計算(gstu選択データ.lng図形番号, チェック用, flt重量, dbl慣性モーメント, dblトルク)
        If Not gblnキャンセル Then frm_処理中.Close()
        If Not bln戻り値 Or gblnキャンセル Then
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub

        End If

        ' Results are handed to frm計算 through these globals, since it is opened just as this form
        ' closes.
        gdbl重量 = flt重量
        gdbl慣性モーメント = dbl慣性モーメント
        gdblトルク = dblトルク

        frm_計算 = New frm計算
        frm_計算.Show()
        Me.Close()

    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        ' Saving also happens when leaving without calculating, so edits persist on the way back
        ' to frmロール.
        Me.Cursor = Cursors.WaitCursor

        データ書込()

        Dim frm戻り先 As frmロール
        frm戻り先 = New frmロール
        frm戻り先.Show()

        Me.Close()

    End Sub
End Class
