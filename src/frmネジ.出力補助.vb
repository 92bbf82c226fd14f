' Draws one line segment in a CAD window by building a "_LINE" command string and passing it to
' MSG送信; when not in 単品 mode the segment is moved by half msngPCD from gsng基準点1Y, and a second
' copy can be sent below it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmネジ
    Inherits System.Windows.Forms.Form


    Private Sub 出力補助(ByVal LthWnd As Long, ByVal bln単品 As Boolean, ByVal int複数符号 As Integer, ByVal bln上下出力 As Boolean, ByVal sng開始_X As Single, ByVal sng開始_Y As Single, ByVal sng終了_X As Single, ByVal sng終了_Y As Single)
        Dim strCad As String
        Dim sng開始_YC As Single
        Dim sng終了_YC As Single
        Dim sng開始_Y差分 As Single = 0
        Dim sng終了_Y差分 As Single = 0

        If bln単品 = True Then
            sng開始_YC = sng開始_Y
            sng終了_YC = sng終了_Y
        Else
            ' Y values become offsets from gsng基準点1Y before being re-placed; e.g. Y=12, base 10,
            ' PCD 40, sign 1 gives 10+20+2=32.
            sng開始_Y差分 = sng開始_Y - gsng基準点1Y
            sng終了_Y差分 = sng終了_Y - gsng基準点1Y
            sng開始_YC = gsng基準点1Y + int複数符号 * msngPCD * 0.5 + sng開始_Y差分
            sng終了_YC = gsng基準点1Y + int複数符号 * msngPCD * 0.5 + sng終了_Y差分
        End If

        strCad = "_LINE" & vbCr & sng開始_X.ToString("0.####") & "," & sng開始_YC.ToString("0.####") & vbCr & sng終了_X.ToString("0.####") & "," & sng終了_YC.ToString("0.####") & vbCr & vbCr
        MSG送信(LthWnd, strCad)

        ' The second copy always uses minus half PCD, whatever int複数符号 is.
        If bln単品 = False And bln上下出力 = True Then
            sng開始_YC = gsng基準点1Y - msngPCD * 0.5 + sng開始_Y差分
            sng終了_YC = gsng基準点1Y - msngPCD * 0.5 + sng終了_Y差分
            strCad = "_LINE" & vbCr & sng開始_X.ToString("0.####") & "," & sng開始_YC.ToString("0.####") & vbCr & sng終了_X.ToString("0.####") & "," & sng終了_YC.ToString("0.####") & vbCr & vbCr
            MSG送信(LthWnd, strCad)
        End If
    End Sub

End Class
