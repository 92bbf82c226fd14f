''' <summary>
''' Routes the user from this screen: each button shows a new instance of frm全体オプション, frm図形オプション or
''' frmメインメニュー and then closes this form, while loading resets the cursor to default.
''' </summary>
Public Class frmオプション

#Region "ボタンイベント"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   ボタンイベント
    ''' </summary>
    ''' <history>
    ''' 2006/01/24   v1.0.0
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn全体オプション.Click, btn図形オプション.Click, btn戻る.Click
        Dim ofrm As Form
        'ウエイトカーソルに変更
        Me.Cursor = Cursors.WaitCursor

        ' One handler serves all three buttons, so sender is checked by reference, and any sender
        ' other than the first two, btn戻る included, leads to the main menu.
        If sender Is btn全体オプション Then
            ofrm = New frm全体オプション
            ofrm.Show()
        ElseIf sender Is btn図形オプション Then
            ofrm = New frm図形オプション
            ofrm.Show()
        Else
            ofrm = New frmメインメニュー
            ofrm.Show()
        End If

        ' The next form is shown before this one closes.
        Me.Close()

    End Sub
#End Region

#Region "フォームロードイベント"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   ロードイベント
    ''' </summary>
    ''' <history>
    ''' 2006/01/20   v1.0.0
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub frmLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'ウエイトカーソルを解除する
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
