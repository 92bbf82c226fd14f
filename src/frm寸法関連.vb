' Menu form for the dimension-related drawing tools: each handled button opens the matching tool
' form, or the main menu for the back button, and then closes this form. On load it attaches a
' help file from the application's startup folder, opened at a fixed topic ID, and resets the
' cursor.
Imports System.Windows.Forms.HelpProvider
Public Class frm寸法関連

    Private Sub フォーム移動(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click, _
      btn寸法.Click, btn面取り寸法.Click, btn引出線.Click, btn面指定矢印.Click, btnバルーン.Click
        Me.Cursor = Cursors.WaitCursor
        If sender Is btn寸法 Then
            Dim frm As New 作図ツール.frm寸法
            frm.Show()
        ElseIf sender Is btn面取り寸法 Then
            Dim frm As New 作図ツール.frm面取り寸法
            frm.Show()
        ElseIf sender Is btn引出線 Then
            Dim frm As New 作図ツール.frm引出線
            frm.Show()
        ElseIf sender Is btn面指定矢印 Then
            Dim frm As New 作図ツール.frm面指定矢印
            frm.Show()
        ElseIf sender Is btnバルーン Then
            Dim frm As New 作図ツール.frmバルーン
            frm.Show()
        Else
            ' Only btn戻る reaches this branch among the handled buttons, so it returns to the main
            ' menu.
            Dim frm As New 作図ツール.frmメインメニュー
            frm.Show()
        End If
        ' The next form is shown before this one closes.
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim HelpProvider1 As New System.Windows.Forms.HelpProvider()
        'HelpProviderオブジェクトのHelpNamespaceプロパティに、ヘルプファイルのパスを指定する
        HelpProvider1.HelpNamespace = System.Windows.Forms.Application.StartupPath & _
            "\kurara.chm"
        'HelpProviderオブジェクトのSetHelpNavigatorメソッドを呼び出して、HelpNavigator列挙体のTopicIdを設定する
        'そしてHelpProviderオブジェクトのSetHelpKeywordメソッドを呼び出して、
        HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        'スタートページのID（104000）を設定する
        HelpProvider1.SetHelpKeyword(Me, "104000")
        ' This undoes a wait cursor set on this form.
        Me.Cursor = Cursors.Default
    End Sub
End Class
