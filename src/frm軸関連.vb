''' <summary>
''' Acts as a sub-menu: each button opens one follow-on form and then closes this one, so only one
''' menu form stays open at a time. On load it links F1 help to a fixed help topic.
''' </summary>
Public Class frm軸関連

    ''' <summary>
    ''' ボタンをクリックしたときの処理
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnナット下ネジ.Click, btn戻る.Click, btnキー.Click, btnDカット.Click
        Cursor = Cursors.WaitCursor

        ' The button that raised the click is found by reference, and any sender not listed,
        ' meaning btn戻る, falls to the main menu.
        If sender Is btnナット下ネジ Then
            ' ナット下ネジ
            Dim frm As New frmナット下ネジ
            frm.Show()
        ElseIf sender Is btnキー Then
            ' キー
            Dim frm As New frmキー
            frm.Show()
        ElseIf sender Is btnDカット Then
            'Dカット
            Dim frm As New frmDカット
            frm.Show()
        Else
            ' メニューに戻る
            Dim frm As New frmメインメニュー
            frm.Show()
        End If

        ' 自分を消去
        Me.Close()
    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim help As New HelpProvider
        ' The help file is looked up beside the running executable.
        help.HelpNamespace = Application.StartupPath & "\kurara.chm"
        help.SetHelpNavigator(Me, HelpNavigator.TopicId)
        help.SetHelpKeyword(Me, "103000")

        ' Resets the cursor that a menu click may have left waiting.
        Cursor = Cursors.Default
    End Sub
End Class
