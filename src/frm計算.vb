''' <summary>
''' Shows the weight, moment of inertia and torque results held in shared global values as label
''' text, each in two units, when the form loads, and wires F1 to a help topic. For a roll with a
''' positive rubber weight it also enables and fills a core and rubber weight breakdown. The back
''' button opens the input form for the selected shape and closes this one.
''' </summary>
Public Class frm計算
    
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルププロバイダーの設定
        Dim hp As New HelpProvider
        ' The help file is looked for in the executable's folder, and F1 opens topic ID 204000.
        hp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "204000")
        '重量の表示
        lbl重量1_h.Text = gdbl重量.ToString("0.####")
        ' gconNtokg converts kgf to N.
        lbl重量2_h.Text = (gdbl重量 * gconNtokg).ToString("0.####")
        '慣性モーメントGの表示
        lbl慣性モーメントG1_h.Text = (gdbl慣性モーメント * 40000.0#).ToString("0.####")
        ' Both G values scale the J value; for example 0.5 shows as 20000 and 2, and "0.####"
        ' trims trailing zeros.
        lbl慣性モーメントG2_h.Text = (gdbl慣性モーメント * 4.0#).ToString("0.####")
        '慣性モーメントJの表示
        lbl慣性モーメントJ1_h.Text = (gdbl慣性モーメント * 10000.0#).ToString("0.####")
        lbl慣性モーメントJ2_h.Text = gdbl慣性モーメント.ToString("0.####")
        'トルクの表示
        lblトルク1_h.Text = gdblトルク.ToString("0.####")
        lblトルク2_h.Text = (gdblトルク * gconNtokg).ToString("0.####")
        'ユーザー定義のゴムの表示
        If gstu選択データ.byt図形種類 = gcon図形_ロール And gdblゴム重量 > 0.0# Then
            lbl重量.Text = "総重量"
            lbl芯金重量.Enabled = True
            lbl芯金重量1_h.Enabled = True
            lbl芯金重量1_単位.Enabled = True
            lbl芯金重量2_h.Enabled = True
            lbl芯金重量2_単位.Enabled = True
            lblゴム重量.Enabled = True
            lblゴム重量1_h.Enabled = True
            lblゴム重量1_単位.Enabled = True
            lblゴム重量2_h.Enabled = True
            lblゴム重量2_単位.Enabled = True
            lbl芯金重量1_h.Text = gdbl芯金重量.ToString("0.####")
            lbl芯金重量2_h.Text = (gdbl芯金重量 * gconNtokg).ToString("0.####")
            lblゴム重量1_h.Text = gdblゴム重量.ToString("0.####")
            lblゴム重量2_h.Text = (gdblゴム重量 * gconNtokg).ToString("0.####")
        End If

    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor
        ' Any shape other than shaft or flange returns to the roll form.
        Select Case gstu選択データ.byt図形種類
            Case Is = gcon図形_軸
                Dim f As New frm軸
                f.Show()
            Case Is = gcon図形_フランジ
                Dim f As New frmフランジ
                f.Show()
            Case Else
                Dim f As New frmロール計算
                f.Show()
        End Select
        ' The next form is already shown, so closing this one leaves a window open.
        Me.Close()
    End Sub
End Class
