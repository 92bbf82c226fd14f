' Handles the first reference-point button by calling 基準点指定 with this form and 1 while the form is
' disabled.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form
#Region "実行ボタン関連"

    '作図画面の基準点設定ボタン
    Private Sub btn基準点1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' Disabling first blocks further clicks and input on this form until 基準点指定 returns.
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        Me.Enabled = True
    End Sub


#End Region

End Class
