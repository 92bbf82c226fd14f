' Shows and edits a roll figure's dimensions and finishes. On load it sets up F1 help, sets the
' connection string, shows the selected figure's number and name, then reads data and fills the
' dimension and finish text boxes from the module fields. The back button writes the edited data
' and reference points before opening frmロール and closing this form.
Partial Public Class frmロール寸法
    Inherits System.Windows.Forms.Form

#Region " 戻る "
    '///戻るボタン///
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        '戻る動作をaccessと統一するため 15.02.19 save

        '更新の状態によらず元に戻る
        Me.Cursor = Cursors.WaitCursor

        '編集データ書込
        Call データ書込()

        '基準点座標書込
        基準点書込()

        '前のフォームへ
        Dim OBJ As New frmロール

        ' Both writes have already run, so frmロール opens only after this form's edits are saved.
        OBJ.Show()
        Me.Close()

    End Sub

#End Region

#Region " Form Load "

    ''' <summary>
    ''' F1 on this form opens topic ID "101010" in kurara.chm, which is looked up in the
    ''' application's startup folder.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ヘルプファイルから"101010"を表示
        'ヘルプファイルを指定
        Dim objHelp As New HelpProvider

        'Visual Basic アプリケーションの通常の場所にある .chm の名前を使用してヘルプ ファイルを指定します
        'この場合、アプリケーションは同じ場所にインストールされているため、Application.StartupPath が使われています
        objHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"

        '目次の101010を表示します (ゴム・路盛・路面)
        objHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)

        '表示する目次を指定します
        objHelp.SetHelpKeyword(Me, "101010")

        'Connectionプロパティに値をセット
        Connection.ConnectionString = gstr接続文字列

        ' mstrTarget is reset to empty on every load, before any data is read.
        mstrTarget = ""

        '図形名・番号表示
        lbl番号_h.Text = CStr(gstu選択データ.lng図形番号)       '開いている図形が何かを表示
        lbl図形名_h.Text = gstu選択データ.str図形名

        'データ読込
        Call データ読込()

        '寸法
        txt寸法_ゴム巻径.Text = 寸法文(mstuゴム巻径寸法)
        ' Each dimension box is filled from its module field through 寸法文, so データ読込 must run first.
        txt寸法_ゴム下巻径.Text = 寸法文(mstuゴム下巻径寸法)
        txt寸法_ゴム巻長さ.Text = 寸法文(mstuゴム巻長さ寸法)
        txt寸法_外径.Text = 寸法文(mstu外径寸法)
        txt寸法_内径.Text = 寸法文(mstu内径寸法)
        txt寸法_長さ.Text = 寸法文(mstu長さ寸法)
        txt寸法_左開先径.Text = 寸法文(mstu左開先径寸法)
        txt寸法_左開先長さ.Text = 寸法文(mstu左開先長さ寸法)
        txt寸法_左二段目開先径.Text = 寸法文(mstu左二段目開先径寸法)
        txt寸法_左二段目開先長さ.Text = 寸法文(mstu左二段目開先長さ寸法)
        txt寸法_右開先径.Text = 寸法文(mstu右開先径寸法)
        txt寸法_右開先長さ.Text = 寸法文(mstu右開先長さ寸法)
        txt寸法_右二段目開先径.Text = 寸法文(mstu右二段目開先径寸法)
        txt寸法_右二段目開先長さ.Text = 寸法文(mstu右二段目開先長さ寸法)

        '仕上
        txt仕上_ゴム巻径.Text = 仕上文(mstuゴム巻径仕上)
        ' Only diameters get a finish box; the lengths have none, so 仕上文 is called for eight
        ' fields against fourteen dimensions.
        txt仕上_ゴム下巻径.Text = 仕上文(mstuゴム下巻径仕上)
        txt仕上_外径.Text = 仕上文(mstu外径仕上)
        txt仕上_内径.Text = 仕上文(mstu内径仕上)
        txt仕上_左開先径.Text = 仕上文(mstu左開先径仕上)
        txt仕上_左二段目開先径.Text = 仕上文(mstu左二段目開先径仕上)
        txt仕上_右開先径.Text = 仕上文(mstu右開先径仕上)
        txt仕上_右二段目開先径.Text = 仕上文(mstu右二段目開先径仕上)

        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
