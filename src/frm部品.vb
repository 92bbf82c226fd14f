''' <summary>
''' Parts menu form: each button opens the matching parts form, or the main menu for the back
''' button, and then closes this one, while loading attaches F1 help to a fixed topic.
''' </summary>
Public Class frm部品

    ''' <summary>
    ''' The form is picked by comparing the sender by reference, so btn戻る and any sender not tested
    ''' below fall through to Else and open the main menu.
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnネジ.Click, btn戻る.Click, btnスナップリング.Click, btnベアリング.Click, btnアダプタナット.Click, btnアダプタワッシャ.Click, btnワッシャ.Click, btnOリング.Click

        'カーソルを待つカーソルにする
        Me.Cursor = Cursors.WaitCursor

        'ネジボタンが押されたら
        If sender Is btnネジ Then
            Dim frm As New frmネジ
            ' Show is modeless, so execution continues straight on to Me.Close once the new form
            ' appears.
            frm.Show()
        ElseIf sender Is btnスナップリング Then
            Dim frm As New frmスナップリング
            frm.Show()
        ElseIf sender Is btnベアリング Then
            Dim frm As New frmベアリング
            frm.Show()
        ElseIf sender Is btnアダプタナット Then
            Dim frm As New frmアダプタナット
            frm.Show()
        ElseIf sender Is btnアダプタワッシャ Then
            Dim frm As New frmアダプタワッシャ
            frm.Show()
        ElseIf sender Is btnワッシャ Then
            Dim frm As New frmワッシャ
            frm.Show()
        ElseIf sender Is btnOリング Then
            Dim frm As New frmOリング
            frm.Show()
        Else
            Dim frm As New frmメインメニュー
            frm.Show()

        End If
        'Closeする
        Me.Close()


    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルプ関連の処理
        Dim hp = New HelpProvider
        ' The help path is built from the executable's folder, so kurara.chm must sit beside it.
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        ' TopicId navigation makes F1 open the topic whose ID is set as the keyword on the next
        ' line.
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "102000")

        'カーソルを元に戻す
        Me.Cursor = Cursors.Default
    End Sub
End Class
