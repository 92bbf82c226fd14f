' Shows a menu screen whose one click handler opens the arc-groove form, the crown form or the
' main menu by sender, then closes itself; loading attaches a help topic.
Imports System.Drawing.Printing

Public Class frm情報
    ''' <summary>
    ''' ボタン押下時
    ''' </summary>
    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnクラウン.Click, btn円弧溝.Click, btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        'sender判定して処理実行
        If sender Is btn円弧溝 Then
            Dim frm円弧溝 As New frm円弧溝
            frm円弧溝.Show()

        ElseIf sender Is btnクラウン Then
            Dim frmクラウン As New frmクラウン
            frmクラウン.Show()
        Else
            Dim frmメインメニュー As New frmメインメニュー
            frmメインメニュー.Show()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' 起動時呼び出し
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルププロバイダ生成
        Dim hpHelp As New HelpProvider
        'ヘルプファイル指定
        hpHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        ' With TopicId navigation, the keyword below is read as a help topic ID and shown when F1
        ' is pressed on this form.
        hpHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        '検索する目次の方の項目を指定
        hpHelp.SetHelpKeyword(Me, "118000")

        Me.Cursor = Cursors.Default
    End Sub
End Class
