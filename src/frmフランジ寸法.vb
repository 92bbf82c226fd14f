' Loads the selected shape's stored dimension and finish values into text boxes when the form
' opens. The back button saves the current edits and reference point, then opens a new frmフランジ and
' closes this form.
Imports System.Data.OleDb

Partial Public Class frmフランジ寸法
	Inherits System.Windows.Forms.Form



#Region "戻る"

	''' <summary>
	''' The wait cursor is never reset here, because this form closes at the end of the handler.
	''' </summary>
	Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
		Cursor = Windows.Forms.Cursors.WaitCursor
		'現在の編集結果退避
		データ書込()
		基準点書込()
		Dim n As frmフランジ '戻るフォーム 
		n = New frmフランジ
		n.Show()
		Close()
	End Sub
#End Region

#Region " frmLoad "

	Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim h As New HelpProvider
		h.HelpNamespace = Application.StartupPath & "\kurara.chm"
		h.SetHelpNavigator(Me, HelpNavigator.TopicId)
		h.SetHelpKeyword(Me, "101010")


		Connection.ConnectionString = gstr接続文字列
		mstrTarget = ""
		lbl番号_h.Text = gstu選択データ.lng図形番号
		lbl図形名_h.Text = gstu選択データ.str図形名
		'寸法を読込む
		データ読込()

		' These assignments read fields filled by データ読込, so they must stay after that call.
		txt寸法_外径.Text = 寸法文(mstu外径寸法)
		txt寸法_内径.Text = 寸法文(mstu内径寸法)
		txt寸法_全長.Text = 寸法文(mstu全長寸法)
		txt寸法_鍔径.Text = 寸法文(mstu鍔径寸法)
		txt寸法_鍔長さ.Text = 寸法文(mstu鍔長さ寸法)
		txt寸法_ハメ込み長さ.Text = 寸法文(mstuハメ込み長さ寸法)
		txt寸法_一段目長さ.Text = 寸法文(mstu一段目長さ寸法)
		txt寸法_二段目内径.Text = 寸法文(mstu二段目内径寸法)
		txt寸法_二段目長さ.Text = 寸法文(mstu二段目長さ寸法)
		txt寸法_中繰り径.Text = 寸法文(mstu中繰り径寸法)
		txt寸法_中繰り長さ.Text = 寸法文(mstu中繰り長さ寸法)


		txt仕上_外径.Text = 仕上文(mstu外径仕上)
		txt仕上_内径.Text = 仕上文(mstu内径仕上)
		txt仕上_左側面.Text = 仕上文(mstu左側面仕上)
		txt仕上_右側面.Text = 仕上文(mstu右側面仕上)
		txt仕上_鍔径.Text = 仕上文(mstu鍔径仕上)
		txt仕上_二段目内径.Text = 仕上文(mstu二段目内径仕上)
		txt仕上_中繰り径.Text = 仕上文(mstu中繰り径仕上)

		Cursor = Windows.Forms.Cursors.Default
	End Sub
#End Region

End Class
