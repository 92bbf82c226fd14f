' Computes where a straight tube of a given half-width, running out from the centre at a given
' angle, crosses an outer and an inner concentric circle. It also lets the user edit three groups
' of settings through modal dialogs. The intersection routine returns its eight coordinates
' through ByRef arguments. It handles 0, 90, 180 and 270 degrees exactly and solves a
' line-and-circle quadratic for every other angle. Each settings button copies a form field into a
' shared global, shows its dialog, then reads the global back.
Partial Public Class frm流水路
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The right line is offset to the clockwise side of the heading (at 0 degrees its Y is minus
    ''' the half-width), and the left line to the other side. If the half-width exceeds a radius,
    ''' Math.Sqrt receives a negative value and the results are NaN.
    ''' </summary>
    Private Sub 二重円と筒の交点計算(ByVal sng基準角度 As Single, ByVal sng外円半径 As Single, ByVal sng内円半径 As Single, ByVal sng筒半径 As Single, ByRef sng右線外X As Single, ByRef sng右線外Y As Single, ByRef sng右線内X As Single, ByRef sng右線内Y As Single, ByRef sng左線外X As Single, ByRef sng左線外Y As Single, ByRef sng左線内X As Single, ByRef sng左線内Y As Single)
        'sng基準角度:基準角度,sng内円半径:二重円の内円,
        'sng外円半径:二重円の外円,
        'sng筒半径:筒の幅の半分の寸法

        Dim dbl1 As Double
        Dim dbl2 As Double
        Dim dbl傾き As Double
        Dim dblＹ交点 As Double
        Dim dbl傾き1 As Double
        Dim dblＹ交点1 As Double
        Dim dbl定数項 As Double
        Dim dbl12 As Double
        Dim dbl22 As Double
        Dim dbl3 As Double
        Dim int右符号 As Integer
        Dim int左符号 As Integer

        ' Select Case matches only these exact Single values, so nearby angles fall to the general
        ' branch.
        Select Case sng基準角度
            Case 0, 180
                ' Horizontal lines y = ±half-width meet a circle at x = sqrt(radius² -
                ' half-width²); for example, radius 5 and half-width 3 give 4.
                dbl1 = Math.Sqrt((sng外円半径 ^ 2) - (sng筒半径 ^ 2))
                dbl2 = Math.Sqrt((sng内円半径 ^ 2) - (sng筒半径 ^ 2))

                If sng基準角度 = 0 Then
                    int左符号 = -1
                    int右符号 = 1
                Else
                    int左符号 = 1
                    int右符号 = -1
                End If

                sng右線外Y = int左符号 * sng筒半径
                sng右線内Y = sng右線外Y
                sng左線外Y = -int左符号 * sng筒半径
                sng左線内Y = sng左線外Y

                sng右線外X = int右符号 * dbl1
                sng右線内X = int右符号 * dbl2
                ' Both lines share their X values because they mirror each other across the axis.
                sng左線外X = sng右線外X
                sng左線内X = sng右線内X
            Case 90, 270
                dbl1 = Math.Sqrt((sng外円半径 ^ 2) - (sng筒半径 ^ 2))
                dbl2 = Math.Sqrt((sng内円半径 ^ 2) - (sng筒半径 ^ 2))
                If sng基準角度 = 90 Then
                    int左符号 = 1
                    int右符号 = 1
                Else
                    int左符号 = -1
                    int右符号 = -1
                End If

                sng右線外X = int右符号 * sng筒半径
                sng右線内X = sng右線外X
                sng左線外X = -int右符号 * sng筒半径
                sng左線内X = sng左線外X

                sng右線外Y = int左符号 * dbl1
                sng右線内Y = int左符号 * dbl2
                sng左線外Y = sng右線外Y
                sng左線内Y = sng右線内Y
            Case Else
                ' The tangent of the heading (degrees scaled to radians) is the slope of both
                ' lines, and dbl傾き is the perpendicular slope used to step sideways off the centre
                ' line.
                dbl3 = Math.Tan(sng基準角度 * 0.017453294444444444)
                dbl傾き = -1 / dbl3

                If sng基準角度 > 0 And sng基準角度 < 180 Then
                    int右符号 = 1
                Else
                    int右符号 = -1
                End If

                ' int左符号 picks the quadratic root with positive X when the heading points right
                ' (between 270 and 90 degrees) and negative X otherwise.
                If sng基準角度 > 90 And sng基準角度 < 270 Then
                    int左符号 = -1
                Else
                    int左符号 = 1
                End If

                '右線上の点を求める
                dbl1 = int右符号 * Math.Sqrt(Math.Abs((sng筒半径 ^ 2) / ((dbl傾き ^ 2) + 1)))
                dbl12 = dbl傾き * dbl1
                dblＹ交点 = dbl12 - (dbl3 * dbl1)

                '右線上の外円との交点
                dbl傾き1 = 1 + (dbl3 ^ 2)
                dblＹ交点1 = 2 * dbl3 * dblＹ交点
                dbl定数項 = (dblＹ交点 ^ 2) - (sng外円半径 ^ 2)

                dbl1 = (-dblＹ交点1 + int左符号 * Math.Sqrt(dblＹ交点1 ^ 2 - 4 * dbl傾き1 * dbl定数項)) / (2 * dbl傾き1)
                dbl12 = dbl3 * dbl1 + dblＹ交点

                dbl定数項 = (dblＹ交点 ^ 2) - (sng内円半径 ^ 2)
                dbl2 = (-dblＹ交点1 + int左符号 * Math.Sqrt(dblＹ交点1 ^ 2 - 4 * dbl傾き1 * dbl定数項)) / (2 * dbl傾き1)
                dbl22 = dbl3 * dbl2 + dblＹ交点

                sng右線外X = dbl1
                sng右線外Y = dbl12
                sng右線内X = dbl2
                sng右線内Y = dbl22

                '左線上の点を求める
                dbl1 = -int右符号 * Math.Sqrt(Math.Abs((sng筒半径 ^ 2) / ((dbl傾き ^ 2) + 1)))
                dbl12 = dbl傾き * dbl1
                dblＹ交点 = dbl12 - (dbl3 * dbl1)

                '左線上の外円との交点
                dbl傾き1 = 1 + (dbl3 ^ 2)
                dblＹ交点1 = 2 * dbl3 * dblＹ交点
                dbl定数項 = (dblＹ交点 ^ 2) - (sng外円半径 ^ 2)

                dbl1 = (-dblＹ交点1 + int左符号 * Math.Sqrt(dblＹ交点1 ^ 2 - 4 * dbl傾き1 * dbl定数項)) / (2 * dbl傾き1)
                dbl12 = dbl3 * dbl1 + dblＹ交点

                dbl定数項 = (dblＹ交点 ^ 2) - (sng内円半径 ^ 2)
                dbl2 = (-dblＹ交点1 + int左符号 * Math.Sqrt(dblＹ交点1 ^ 2 - 4 * dbl傾き1 * dbl定数項)) / (2 * dbl傾き1)
                dbl22 = dbl3 * dbl2 + dblＹ交点

                sng左線外X = dbl1
                sng左線外Y = dbl12
                sng左線内X = dbl2
                sng左線内Y = dbl22
        End Select
    End Sub


    Private Sub btn寸法_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn寸法.Click
        ' The setting is staged in the shared field before the modal dialog opens and read back
        ' after it closes, so whatever the dialog leaves there becomes this form's value.
        gstu寸法 = mstu寸法
        Dim frmSub As New frm寸法設定
        frmSub.ShowDialog()
        frmSub.Dispose()
        mstu寸法 = gstu寸法
    End Sub

    Private Sub btn引出線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn引出線.Click
        ' The leader-line settings pass through the same shared field gstu寸法 as the dimension
        ' button.
        gstu寸法 = mstu引出線
        Dim frmSub As New frm引出線設定
        frmSub.ShowDialog()
        frmSub.Dispose()
        mstu引出線 = gstu寸法
    End Sub

    Private Sub btn特殊線_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn特殊線.Click
        ' This follows the same stage, show and copy-back order, using gstu特殊線.
        gstu特殊線 = mstu特殊線
        Dim frmSub As New frm特殊線設定
        frmSub.ShowDialog()
        frmSub.Dispose()
        mstu特殊線 = gstu特殊線
    End Sub

End Class
