''' <summary>
''' Checks an entered registration key, and on a match stores the registered flag in the TM_レジスト
''' table and in gblnレジスト済み, thanks the user and returns to the main menu. A wrong key only shows a
''' message and leaves this form open for another try. The key box reselects all its text on focus
''' and on Enter, and is cut to 50 characters when validated.
''' </summary>
Public Class frmレジストキー入力

    ''' <summary>
    ''' 戻るボタン
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        '砂時計表示
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The main menu is shown before this form closes, and the wait cursor is not reset because
        ' the form goes away.
        Dim objNew As New frmメインメニュー
        objNew.Show()
        Close()

    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objHelp As New HelpProvider

        objHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        objHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        ' Topic 208000 is opened by topic ID from the help file next to the executable.
        objHelp.SetHelpKeyword(Me, "208000")
        Me.Cursor = System.Windows.Forms.Cursors.Default


    End Sub

    Private Sub txtレジストキー_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtレジストキー.GotFocus

        txtレジストキー.SelectionStart = 0
        txtレジストキー.SelectionLength = Len(txtレジストキー.Text)

    End Sub

    Private Sub txtレジストキー_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtレジストキー.KeyPress

        Dim intAsc As Int16

        intAsc = Asc(e.KeyChar)

        ' Keys.Enter has the value 13, the same code the Enter key produces, so Enter reselects
        ' the whole text and is consumed instead of reaching the box.
        If intAsc = Keys.Enter Then
            txtレジストキー.SelectionStart = 0
            txtレジストキー.SelectionLength = Len(txtレジストキー.Text)
            e.Handled = True
        End If

    End Sub

    Private Sub txtレジストキー_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtレジストキー.Validating

        ' Left keeps the first 50 characters, and shorter text is left unchanged.
        txtレジストキー.Text = Microsoft.VisualBasic.Strings.Left(txtレジストキー.Text, 50)

    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    Private Sub btn入力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn入力.Click

        Dim objFrm As frmメインメニュー
        Dim objCmd As OleDb.OleDbCommand
        Dim objCon As New OleDb.OleDbConnection

        '砂時計
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '入力されたキーをチェック
        If txtレジストキー.Text = "ku12ra34ra56" Then

            'レジストフラグ更新
            Try

                'データベースに接続
                objCon.ConnectionString = gstr接続文字列
                objCon.Open()
                ' With no WHERE clause, every row of TM_レジスト gets the flag set to True.
                objCmd = New OleDb.OleDbCommand("UPDATE TM_" & "レジスト" & " SET " & "レジスト" & " = " & True, objCon)
                objCmd.ExecuteNonQuery()

                'データベースを閉じる
                objCon.Close()

            Catch objExcept As Exception

                If objCon IsNot Nothing Then
                    objCon.Close()
                End If
                ' The End below stops the whole application at once, so the code after this Try
                ' block runs only when the update succeeded.
                Result = MsgBox(objExcept.Message, MsgBoxStyle.Critical, "異常終了")
                End

            End Try

            gblnレジスト済み = True

            Result = MsgBox("御購入ありがとうございます", MsgBoxStyle.Information, "クララ")

            Me.Enabled = False
            objFrm = New frmメインメニュー
            objFrm.Show()
            Me.Enabled = True
            Me.Close()

        Else
            Result = MsgBox("レジストキーが違います", MsgBoxStyle.Information, "クララ")
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub

End Class
