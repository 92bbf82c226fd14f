''' <summary>
''' Main menu that shows a picture, enables buttons by registration state and hands control to the
''' next screen. On load it sets F1 help, takes a picture from a user file or a bundled resource
''' according to gstuオプション.byt写真, and enables buttons from gblnレジスト済み and gbln期日過ぎ. It also zeroes
''' the selected shape number in gstu選択データ. Every navigation button goes through one shared handler,
''' which opens the matching form and then closes this menu. Exit runs maintenance first, and runs
''' optimisation and backup only when the copy is registered.
''' </summary>
Public Class frmメインメニュー
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim byt選択 As Byte

        'ヘルプの設定
        Dim HProv As New HelpProvider()
        HProv.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HProv.SetHelpNavigator(Me, HelpNavigator.TopicId)
        ' Pressing F1 on this form opens the compiled help file in the startup folder at the topic
        ' whose ID is the keyword "100000".
        HProv.SetHelpKeyword(Me, "100000")

        '写真設定
        byt選択 = gstuオプション.byt写真
        If byt選択 = gcon写真_ファイル指定 Then
            ' An empty path or a file that no longer exists leaves the picture box blank rather
            ' than raising an error.
            If gstuオプション.strパス = "" Then
                pic写真.Image = Nothing
            Else
                If Not My.Computer.FileSystem.FileExists(gstuオプション.strパス) Then
                    pic写真.Image = Nothing
                Else
                    Try
                        ' Image.FromFile keeps the file open for as long as the image is in use, so a
                        ' copy is shown and the loaded image is released straight away.
                        Using img As System.Drawing.Image = System.Drawing.Image.FromFile(gstuオプション.strパス)
                            pic写真.Image = New System.Drawing.Bitmap(img)
                        End Using
                    Catch ex As Exception
                        ' Any failure while loading the file, such as a file that is not an image,
                        ' also leaves the box blank, so a bad option never stops the menu from
                        ' opening.
                        pic写真.Image = Nothing
                    End Try
                End If
            End If
        Else
            If byt選択 = gcon写真_ランダム Then
                Randomize()
                ' Rnd returns a value from 0 up to but not including 1, so the draw is 1 to 23
                ' inclusive. For example, Rnd 0.5 gives Int(12.5) = 12 and shows kurara12, while
                ' 23 is reached only through Case Else.
                byt選択 = CByte(Int((23 * Rnd()) + 1))
            End If
            ' Values 1 to 22 map to fixed resources, whether they come from the stored option or
            ' from the random draw.
            Select Case byt選択
                Case 1
                    pic写真.Image = My.Resources.kurara01
                Case 2
                    pic写真.Image = My.Resources.kurara02
                Case 3
                    pic写真.Image = My.Resources.kurara03
                Case 4
                    pic写真.Image = My.Resources.kurara04
                Case 5
                    pic写真.Image = My.Resources.kurara05
                Case 6
                    pic写真.Image = My.Resources.kurara06
                Case 7
                    pic写真.Image = My.Resources.kurara07
                Case 8
                    pic写真.Image = My.Resources.kurara08
                Case 9
                    pic写真.Image = My.Resources.kurara09
                Case 10
                    pic写真.Image = My.Resources.kurara10
                Case 11
                    pic写真.Image = My.Resources.kurara11
                Case 12
                    pic写真.Image = My.Resources.kurara12
                Case 13
                    pic写真.Image = My.Resources.kurara13
                Case 14
                    pic写真.Image = My.Resources.kurara14
                Case 15
                    pic写真.Image = My.Resources.kurara15
                Case 16
                    pic写真.Image = My.Resources.kurara16
                Case 17
                    pic写真.Image = My.Resources.kurara17
                Case 18
                    pic写真.Image = My.Resources.kurara18
                Case 19
                    pic写真.Image = My.Resources.cha01
                Case 20
                    pic写真.Image = My.Resources.cha06
                Case 21
                    pic写真.Image = My.Resources.eru01
                Case 22
                    pic写真.Image = My.Resources.eru02
                Case Else
                    ' Any other value falls here, including 0, the random result 23, and any
                    ' stored value above 22.
                    pic写真.Image = My.Resources.eru03
            End Select
        End If

        ' A registered copy only hides key entry. An unregistered copy loses drawing creation and
        ' backup loading, and once past the deadline it also loses every drawing tool, information
        ' and options. Conversion output, continuous printing, key entry, help, version and exit
        ' stay usable.
        If gblnレジスト済み = True Then
            btnレジストキー入力.Visible = False
        Else
            btn図面作成.Enabled = False
            btnバックアップ読込.Enabled = False
            If gbln期日過ぎ = True Then
                btn部品.Enabled = False
                btn軸関連.Enabled = False
                btn寸法関連.Enabled = False
                btn仕上記号.Enabled = False
                btnボックス.Enabled = False
                btn表面図柄.Enabled = False
                btn流水路.Enabled = False
                btnスパイラルフィン.Enabled = False
                btnネジ穴.Enabled = False
                btn角処理.Enabled = False
                btnハッチング.Enabled = False
                btn溶接.Enabled = False
                btnバランスウェイト.Enabled = False
                btn特殊線.Enabled = False
                btn垂線.Enabled = False
                btn文字.Enabled = False
                btn情報.Enabled = False
                btnオプション.Enabled = False
            End If
        End If
        ' The shape number is cleared on every menu load, so a tool screen opened from here never
        ' starts with a previously selected shape number.
        gstu選択データ.lng図形番号 = 0
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub フォーム移動(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn図面作成.Click, btn部品.Click, btn軸関連.Click, btn寸法関連.Click, btn仕上記号.Click, btnボックス.Click, btn表面図柄.Click, btn流水路.Click, btnスパイラルフィン.Click, btnネジ穴.Click, btn角処理.Click, btnハッチング.Click, btn溶接.Click, btnバランスウェイト.Click, btn特殊線.Click, btn垂線.Click, btn文字.Click, btn情報.Click, btnオプション.Click, btn変換出力.Click, btn連続印刷.Click, btnレジストキー入力.Click
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the menu blocks further clicks while the next form is being constructed and
        ' shown.
        Me.Enabled = False
        If sender Is btn図面作成 Then
            ' Only a new drawing also clears the name and type. Other screens receive whatever
            ' name and type gstu選択データ still holds, with the number already zeroed at load.
            gstu選択データ.lng図形番号 = 0
            gstu選択データ.str図形名 = ""
            gstu選択データ.byt図形種類 = 0
            Dim frmAddObj As New frm図面作成
            frmAddObj.Show()
        ElseIf sender Is btn部品 Then
            Dim frmAddObj As New frm部品
            frmAddObj.Show()
        ElseIf sender Is btn軸関連 Then
            Dim frmAddObj As New frm軸関連
            frmAddObj.Show()
        ElseIf sender Is btn寸法関連 Then
            Dim frmAddObj As New frm寸法関連
            frmAddObj.Show()
        ElseIf sender Is btn仕上記号 Then
            Dim frmAddObj As New frm仕上記号
            frmAddObj.Show()
        ElseIf sender Is btnボックス Then
            Dim frmAddObj As New frmボックス
            frmAddObj.Show()
        ElseIf sender Is btn表面図柄 Then
            Dim frmAddObj As New frm表面図柄
            frmAddObj.Show()
        ElseIf sender Is btn流水路 Then
            Dim frmAddObj As New frm流水路
            frmAddObj.Show()
        ElseIf sender Is btnスパイラルフィン Then
            Dim frmAddObj As New frmスパイラルフィン
            frmAddObj.Show()
        ElseIf sender Is btnネジ穴 Then
            Dim frmAddObj As New frmネジ穴
            frmAddObj.Show()
        ElseIf sender Is btn角処理 Then
            Dim frmAddObj As New frm角処理
            frmAddObj.Show()
        ElseIf sender Is btnハッチング Then
            Dim frmAddObj As New frmハッチング
            frmAddObj.Show()
        ElseIf sender Is btn溶接 Then
            Dim frmAddObj As New frm溶接
            frmAddObj.Show()
        ElseIf sender Is btnバランスウェイト Then
            Dim frmAddObj As New frmバランスウェイト
            frmAddObj.Show()
        ElseIf sender Is btn特殊線 Then
            Dim frmAddObj As New frm特殊線
            frmAddObj.Show()
        ElseIf sender Is btn垂線 Then
            Dim frmAddObj As New frm垂線
            frmAddObj.Show()
        ElseIf sender Is btn文字 Then
            Dim frmAddObj As New frm文字
            frmAddObj.Show()
        ElseIf sender Is btn情報 Then
            Dim frmAddObj As New frm情報
            frmAddObj.Show()
        ElseIf sender Is btnオプション Then
            Dim frmAddObj As New frmオプション
            frmAddObj.Show()
        ElseIf sender Is btn変換出力 Then
            Dim frmAddObj As New frm変換出力
            frmAddObj.Show()
        ElseIf sender Is btn連続印刷 Then
            Dim frmAddObj As New frm連続印刷
            frmAddObj.Show()
        Else
            ' The only remaining button wired to this handler is registration key entry, so Else
            ' opens that form.
            Dim frmAddObj As New frmレジストキー入力
            frmAddObj.Show()
        End If
        ' The next screen is shown before this menu closes (enabled again: Mono closes no disabled form).
        Me.Enabled = True
        Me.Close()
    End Sub

    Private Sub btnヘルプ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnヘルプ.Click
        Help.ShowHelp(Me, Application.StartupPath & "\kurara.chm", HelpNavigator.TableOfContents)
    End Sub

    Private Sub btn終了_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn終了.Click
        ' Answering No returns with the menu open and nothing changed.
        If MsgBoxResult.No = MsgBox("クララを終了します", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "終了") Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        メンテナンス()
        ' Maintenance always runs before closing, but database optimisation and backup run only
        ' for a registered copy.
        If gblnレジスト済み = True Then
            データベース最適化とBK()
        End If
        Me.Enabled = True
        Me.Close()
    End Sub

    Private Sub btnバージョン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnバージョン.Click
        Dim frmAddObj As New frmバージョン
        ' ShowDialog blocks until the version window closes, and a form shown modally is not
        ' disposed when it closes, so it is disposed explicitly.
        frmAddObj.ShowDialog()
        frmAddObj.Dispose()
    End Sub

    Private Sub btnバックアップ読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnバックアップ読込.Click
        Dim dlg As New OpenFileDialog
        With dlg
            .Title = "バックアップ読込"
            ' The first filter entry is the default, so only .mdb files are listed unless the user
            ' switches to all files.
            .Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.mdb)|*.MDB|全てのﾌｧｲﾙ(*.*)|*.*"
        End With
        ' Cancelling the dialog does nothing. The chosen path goes to バックアップ読込, with a wait cursor
        ' for as long as the load takes.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            バックアップ読込(dlg.FileName)
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
