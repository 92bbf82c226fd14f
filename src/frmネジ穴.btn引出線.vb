' Edits this form's leader-line data in a modal dialog, passing it in and back through a shared
' global.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmネジ穴
	Inherits System.Windows.Forms.Form
	
	'＜引出線情報格納変数＞
    Private Sub btn引出線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn引出線.Click
        bas共通変数.gstu寸法 = mstu引出線
        Dim c As frm引出線設定 = New frm引出線設定
        c.ShowDialog()
        c.Dispose()
        ' Read back only after the dialog closes, so whatever it left in the global becomes this
        ' form's data.
        mstu引出線 = bas共通変数.gstu寸法
    End Sub
End Class
