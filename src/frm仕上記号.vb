''' <summary>
''' Acts as a menu: each of the four buttons opens a new instance of the chosen JIS form or the main
''' menu, then closes this form. On load it ties kurara.chm from the executable's folder to the
''' form.
''' </summary>
Public Class frm仕上記号

    Private Sub ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJIS70.Click, btnJIS94.Click, btnJIS01.Click, btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        If sender Is btnJIS01 Then
            Dim formJIS01 As New frm仕上記号JIS01
            formJIS01.Show()
        ElseIf sender Is btnJIS94 Then
            Dim formJIS94 As New frm仕上記号JIS94
            formJIS94.Show()
        ElseIf sender Is btnJIS70 Then
            Dim formJIS70 As New frm仕上記号JIS70
            formJIS70.Show()
        Else
            ''この場所で、メインメニューのインスタンスを生成
            Dim formメインメニュー As New frmメインメニュー
            formメインメニュー.Show()
        End If
        Me.Close()
    End Sub

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルプファイル(*.chm)を関連付ける-------------------------
        Dim hp_help As New HelpProvider
        hp_help.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        ' With TopicId navigation, the keyword set next is used as a topic ID.
        hp_help.SetHelpNavigator(Me, HelpNavigator.TopicId)
        'INDEXのキーワードを指定
        hp_help.SetHelpKeyword(Me, "105000")

        Me.Cursor = Cursors.Default

    End Sub

End Class
