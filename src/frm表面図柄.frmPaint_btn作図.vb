' Draws a schematic preview of the selected surface pattern and then checks the input and starts
' the real drawing; cbo図柄 index 0 is thread cutting, 1 grooving and 2 drilling. The Paint handler
' rebuilds the whole sketch from fixed pixel coordinates on every paint, reading only cbo図柄, cbo形状
' and cboネジ種類, so a changed selection appears once the form is invalidated, as the reset button
' does after reloading data. The draw button disables the form and writes the form data and
' reference point. It then runs the checks for the chosen pattern and, if they pass and the
' optional layer check succeeds, calls ネジ切り, 溝切り or 穴開け before enabling the form again.
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

    '作図で使う変数

#Region " フォームデータ操作 "
#Region " フォーム上への図面の描画 "
    'フォームのpaintイベントで該当する図面を描画する
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Drawing goes through CreateGraphics, so this Graphics and both pens are disposed at the
        ' end of the handler; His is the solid black outline pen and Sen the red pen that is made
        ' dashed below.
        Dim Gr As System.Drawing.Graphics = Me.CreateGraphics
        Dim His, Sen As System.Drawing.Pen
        His = New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Sen = New System.Drawing.Pen(System.Drawing.Color.Red, 1)

        ' All values are form pixels with y growing downward; the _h and _v suffixes do not fix
        ' the axis, e.g. sng1_h = 190 is the top edge y and sng2_v = 270 the bottom edge y.
        Dim sng1_h, sng2_v, sng11_h, sng21_v, sng5_v5, sng8_v8, sng_開先幅_h, sng_開先幅1_h, sng_開先幅2_h, sng_底幅1_h, sng_底幅2_h, sng_底幅3_h, sng4_h, sng32_v As Single
        Dim sng地上げ_v, sng_開先角1_v, sng_開先角1_h, sng_開先角2_v, sng_家幅_h As Single
        Dim sng1軸中心1_v, sng1軸中心_v, sng1軸中心2_v As Single
        Dim sng2軸中心1_v, sng2軸中心_v, sng2軸中心2_v As Single
        Dim sng3軸中心_v, sng3軸中心2_v As Single
        Dim sng_真ん中_h As Single
        Dim sng_図中心_h, sng_円上_v, sng_円下_v As Single

        ' The part outline spans y 190 to 270, and its middle, y 230, is also the x of the middle
        ' pattern position held in sng_真ん中_h.
        sng1_h = 190
        sng2_v = 270
        sng_真ん中_h = 230

        Dim sng_真ん中_v As Single
        ' The part outline spans x 150 to 310; the red centre line drawn last runs 10 px beyond
        ' each end, from 140 to 320.
        sng_開先幅1_h = 150
        sng_開先幅2_h = 310
        sng11_h = sng_開先幅1_h - 10
        sng21_v = sng_開先幅2_h + 10
        ' x 380 carries the right-hand vertical dimension, and its extension lines run from 317 to
        ' 387, starting 7 px clear of the outline.
        sng_開先幅_h = sng_開先幅2_h + 70
        sng5_v5 = sng_開先幅2_h + 7
        sng8_v8 = sng_開先幅_h + 7

        ' The top dimension sits at y 130 with ticks from 123 to 183; the thread pitch dimension
        ' uses y 173 with ticks from 166 to 183.
        sng1軸中心1_v = sng1_h - 60
        sng1軸中心_v = sng1軸中心1_v - 7
        sng1軸中心2_v = sng1_h - 7
        sng32_v = 26
        sng_家幅_h = 18
        sng地上げ_v = 8
        sng2軸中心1_v = sng1_h - 17
        sng2軸中心_v = sng2軸中心1_v - 7
        sng2軸中心2_v = sng1_h - 7

        ' The three pattern positions are x 190, 230 and 270, 40 px apart, and their centre lines
        ' run from y 183 to 277.
        sng_底幅1_h = sng_真ん中_h - 40
        sng_底幅2_h = sng_真ん中_h
        sng_底幅3_h = sng_真ん中_h + 40
        sng3軸中心_v = sng1_h - 7
        sng3軸中心2_v = sng2_v + 7

        ' sng_開先角1_h = 183 − 14 = 169 is the y of the start-distance dimension; y 203 and 257 are
        ' the outer hole rows, and the right-hand profile detail is centred on x 510 with edges at
        ' 480 and 540.
        sng_開先角1_h = sng3軸中心_v - 14
        sng_開先角1_v = 203
        sng_開先角2_v = 257
        sng_真ん中_v = 200
        sng_図中心_h = sng_開先幅2_h + 200
        sng_円上_v = sng_図中心_h - 30
        sng_円下_v = sng_図中心_h + 30

        ' 16 px is the thread sketch unit: each slanted line covers 16 px horizontally and they
        ' repeat every 32 px.
        sng4_h = 16

        Dim sng_開先幅_v, sng_開先幅1_v, sng_開先幅2_v, sng_底幅1_v, sng_底幅2_v, sng_家1_v, sng_家2_v As Single
        Dim sng03x_h, sng04x_h, sng1_v, sng3_v, sng5_v8 As Single

        Dim i As Short

        ' Dashes of 10 px on and 4 px off give Sen its centre-line style.
        Sen.DashPattern = New Single() {10, 4}

        ' For grooving, the top and bottom edges are drawn as four segments that leave 26 px gaps
        ' around each position (177 to 203 around x 190), and the groove sketches below fill those
        ' gaps. Other patterns get a plain 160×80 rectangle, exactly x 150–310 by y 190–270, plus
        ' a leader line.
        If cbo図柄.SelectedIndex = 1 Then
            Gr.DrawLine(His, sng_開先幅1_h, sng1_h, sng_開先幅1_h, sng2_v)
            Gr.DrawLine(His, sng_開先幅2_h, sng1_h, sng_開先幅2_h, sng2_v)
            sng_開先幅_v = sng_底幅1_h - sng32_v * 0.5
            Gr.DrawLine(His, sng_開先幅1_h, sng1_h, sng_開先幅_v, sng1_h)
            Gr.DrawLine(His, sng_開先幅1_h, sng2_v, sng_開先幅_v, sng2_v)
            sng_開先幅_v = sng_底幅1_h + sng32_v * 0.5
            sng_底幅1_v = sng_底幅2_h - sng32_v * 0.5
            Gr.DrawLine(His, sng_開先幅_v, sng1_h, sng_底幅1_v, sng1_h)
            Gr.DrawLine(His, sng_開先幅_v, sng2_v, sng_底幅1_v, sng2_v)
            sng_開先幅_v = sng_底幅2_h + sng32_v * 0.5
            sng_底幅1_v = sng_底幅3_h - sng32_v * 0.5
            Gr.DrawLine(His, sng_開先幅_v, sng1_h, sng_底幅1_v, sng1_h)
            Gr.DrawLine(His, sng_開先幅_v, sng2_v, sng_底幅1_v, sng2_v)
            sng_開先幅_v = sng_底幅3_h + sng32_v * 0.5
            Gr.DrawLine(His, sng_開先幅_v, sng1_h, sng_開先幅2_h, sng1_h)
            Gr.DrawLine(His, sng_開先幅_v, sng2_v, sng_開先幅2_h, sng2_v)
        Else
            Gr.DrawRectangle(His, sng_開先幅1_h, sng1_h, 160, 80)
            Gr.DrawLine(His, sng_開先幅1_h + 25, 237, sng_開先幅1_h - 15, sng2_v + 10)
        End If

        ' Vertical dimension line at x 380 across the part height, with its two extension lines.
        Gr.DrawLine(His, sng_開先幅_h, sng1_h, sng_開先幅_h, sng2_v)
        Gr.DrawLine(His, sng5_v5, sng1_h, sng8_v8, sng1_h)
        Gr.DrawLine(His, sng5_v5, sng2_v, sng8_v8, sng2_v)

        ' Width dimension across the whole part at y 130, with ticks at both ends.
        Gr.DrawLine(His, sng_開先幅1_h, sng1軸中心1_v, sng_開先幅2_h, sng1軸中心1_v)
        Gr.DrawLine(His, sng_開先幅1_h, sng1軸中心_v, sng_開先幅1_h, sng1軸中心2_v)
        Gr.DrawLine(His, sng_開先幅2_h, sng1軸中心_v, sng_開先幅2_h, sng1軸中心2_v)

        ' Short horizontal leader at y 200, left of the part.
        Gr.DrawLine(His, sng_開先幅1_h - 7, 200, sng_開先幅1_h - 25, 200)

        ' Grooving and drilling share the start-distance dimension from x 190 back to 27 and the
        ' dashed centre lines at all three positions; thread cutting gets neither.
        If cbo図柄.SelectedIndex <> 0 Then
            Gr.DrawLine(His, sng_底幅1_h, sng_開先角1_h, sng_開先幅1_h - 123, sng_開先角1_h)

            Gr.DrawLine(His, sng_底幅1_h, sng3軸中心_v - 7, sng_底幅1_h, sng_開先角1_h - 7)
            Gr.DrawLine(His, sng_底幅2_h, sng_開先角1_h, sng_底幅3_h, sng_開先角1_h)
            Gr.DrawLine(His, sng_底幅2_h, sng3軸中心_v - 7, sng_底幅2_h, sng_開先角1_h - 7)
            Gr.DrawLine(His, sng_底幅3_h, sng3軸中心_v - 7, sng_底幅3_h, sng_開先角1_h - 7)

            Gr.DrawLine(Sen, sng_底幅1_h, sng3軸中心_v, sng_底幅1_h, sng3軸中心2_v)
            Gr.DrawLine(Sen, sng_底幅2_h, sng3軸中心_v, sng_底幅2_h, sng3軸中心2_v)
            Gr.DrawLine(Sen, sng_底幅3_h, sng3軸中心_v, sng_底幅3_h, sng3軸中心2_v)
        End If

        ' Thread and groove show a cross-section detail on the right, opening from x 480 to 540 at
        ' y 200 with its width dimension at y 186; drilling skips it.
        If cbo図柄.SelectedIndex <> 2 Then
            Gr.DrawLine(His, sng_円上_v, sng_真ん中_v, sng_円上_v - 15, sng_真ん中_v)
            Gr.DrawLine(His, sng_円下_v, sng_真ん中_v, sng_円下_v + 15, sng_真ん中_v)
            Gr.DrawLine(His, sng_円上_v, sng_真ん中_v - 14, sng_円下_v, sng_真ん中_v - 14)

            Gr.DrawLine(His, sng_円上_v, sng_真ん中_v - 7, sng_円上_v, sng_真ん中_v - 21)
            Gr.DrawLine(His, sng_円下_v, sng_真ん中_v - 7, sng_円下_v, sng_真ん中_v - 21)

            ' Depth dimension at x 620 from y 200 down to 230, which is where every profile below
            ' bottoms out.
            Gr.DrawLine(His, sng_円下_v + 80, sng_真ん中_v, sng_円下_v + 80, 230)
            Gr.DrawLine(His, sng_円下_v + 15 + 7, sng_真ん中_v, sng_円下_v + 80 + 7, sng_真ん中_v)

            ' cbo形状 picks the profile: 0 is a trapezoid with a 40 px bottom at y 230, 1 a V
            ' meeting at (510, 230), and any other index a half circle.
            Select Case cbo形状.SelectedIndex
                Case 0
                    Gr.DrawLine(His, sng_図中心_h - 20, 230, sng_図中心_h + 20, 230)
                    Gr.DrawLine(His, sng_円上_v, sng_真ん中_v, sng_図中心_h - 20, 230)
                    Gr.DrawLine(His, sng_円下_v, sng_真ん中_v, sng_図中心_h + 20, 230)

                    ' Bottom-width dimension at y 244, drawn for the trapezoid only.
                    Gr.DrawLine(His, sng_図中心_h - 20, 244, sng_図中心_h + 20, 244)
                    Gr.DrawLine(His, sng_図中心_h - 20, 237, sng_図中心_h - 20, 251)
                    Gr.DrawLine(His, sng_図中心_h + 20, 237, sng_図中心_h + 20, 251)

                    Gr.DrawLine(His, sng_図中心_h + 20 + 7, 230, sng_円下_v + 80 + 7, 230)
                Case 1
                    Gr.DrawLine(His, sng_円上_v, sng_真ん中_v, sng_図中心_h, 230)
                    Gr.DrawLine(His, sng_円下_v, sng_真ん中_v, sng_図中心_h, 230)

                    Gr.DrawLine(His, sng_図中心_h + 7, 230, sng_円下_v + 80 + 7, 230)
                Case Else
                    '丸
                    Gr.DrawArc(His, sng_円上_v, sng_真ん中_v - 30, 60, 60, 0, 180)
                    Gr.DrawLine(His, sng_図中心_h + 15, 230, sng_円下_v + 80 + 7, 230)
                    Gr.DrawLine(His, sng_図中心_h + 15, 235, sng_円下_v + 25 + 7, 247)
            End Select

        End If

        ' Main sketch for the selected pattern.
        Select Case cbo図柄.SelectedIndex
            Case 0
                'ねじ切り
                sng_開先幅_v = sng_真ん中_h + sng4_h * 3.3
                sng_開先幅1_v = sng2_v + 7
                sng_底幅1_v = sng_開先幅_v + 5
                sng_開先幅2_v = sng_開先幅1_v + 25
                Gr.DrawLine(His, sng_開先幅_v, sng_開先幅1_v, sng_開先幅_v, sng_開先幅2_v)

                ' The lead-in line from (150, 230) to (158, 270) is drawn for every thread type
                ' except index 1. Index 2 also mirrors it about x 230 using x' = 2·230 − x, giving
                ' (310, 230) to (302, 270).
                If cboネジ種類.SelectedIndex <> 1 Then
                    sng_開先幅_v = sng_開先幅1_h
                    sng_底幅1_v = sng_開先幅1_h + sng4_h * 0.5
                    Gr.DrawLine(His, sng_開先幅_v, 230, sng_底幅1_v, sng2_v)
                    If cboネジ種類.SelectedIndex = 2 Then
                        sng03x_h = sng_真ん中_h - sng_開先幅_v + sng_真ん中_h
                        sng04x_h = sng_真ん中_h - sng_底幅1_v + sng_真ん中_h
                        Gr.DrawLine(His, sng03x_h, 230, sng04x_h, sng2_v)
                    End If
                End If

                ' The four slanted lines start at x 174, 206, 238 and 270, each 16 px wide. Any
                ' index other than 0 adds the mirrored line, so types 1 and 2 show crossing lines.
                sng_開先幅_v = sng_開先幅1_h + sng4_h * 1.5
                sng_底幅1_v = sng_開先幅_v + sng4_h
                For i = 1 To 4
                    ' Not binds tighter than Or, so this reads (index <> 1) Or i = 4: type 1 draws
                    ' only the fourth line, from 270 to 286.
                    If Not cboネジ種類.SelectedIndex = 1 Or i = 4 Then
                        Gr.DrawLine(His, sng_開先幅_v, sng1_h, sng_底幅1_v, sng2_v)
                        If Not cboネジ種類.SelectedIndex = 0 Then
                            sng03x_h = sng_真ん中_h - sng_開先幅_v + sng_真ん中_h
                            sng04x_h = sng_真ん中_h - sng_底幅1_v + sng_真ん中_h
                            Gr.DrawLine(His, sng03x_h, sng1_h, sng04x_h, sng2_v)
                        End If
                    End If
                    sng_開先幅_v = sng_開先幅_v + sng4_h * 2
                    sng_底幅1_v = sng_開先幅_v + sng4_h
                Next
                ' After the loop x is 302, so the closing half line runs from (302, 190) to (310,
                ' 230) and ends at the part edge.
                sng_底幅1_v = sng_開先幅_v + sng4_h * 0.5
                Gr.DrawLine(His, sng_開先幅_v, sng1_h, sng_底幅1_v, 230)
                If Not cboネジ種類.SelectedIndex = 0 Then
                    sng03x_h = sng_真ん中_h - sng_開先幅_v + sng_真ん中_h
                    sng04x_h = sng_真ん中_h - sng_底幅1_v + sng_真ん中_h
                    Gr.DrawLine(His, sng03x_h, sng1_h, sng04x_h, 230)
                End If

                ' Pitch dimension between x 270 and 302 at y 173, matching the loop's 32 px step.
                sng1_v = sng_開先幅_v
                sng3_v = sng_開先幅_v - sng4_h * 2
                Gr.DrawLine(His, sng3_v, sng2軸中心1_v, sng1_v, sng2軸中心1_v)
                Gr.DrawLine(His, sng3_v, sng2軸中心_v, sng3_v, sng2軸中心2_v)
                Gr.DrawLine(His, sng1_v, sng2軸中心_v, sng1_v, sng2軸中心2_v)
                ' Type 1 only: short lines from y 244 to 270 at x 248.4–254 and their mirror at
                ' 211.6–206, an upper arc of 38.4 px diameter centred on x 230 with its box
                ' starting at y 230, and a vertical line through x 230 down to y 297.
                If cboネジ種類.SelectedIndex = 1 Then
                    sng_開先幅_v = sng_開先幅1_h + sng4_h * 6.15
                    sng_底幅1_v = sng_開先幅1_h + sng4_h * 6.5
                    Gr.DrawLine(His, sng_開先幅_v, 244, sng_底幅1_v, sng2_v)
                    sng03x_h = sng_真ん中_h - sng_開先幅_v + sng_真ん中_h
                    sng04x_h = sng_真ん中_h - sng_底幅1_v + sng_真ん中_h
                    Gr.DrawLine(His, sng03x_h, 244, sng04x_h, sng2_v)

                    sng5_v8 = sng4_h * 2.4
                    sng_開先幅_v = sng_真ん中_h - sng5_v8 * 0.5
                    Gr.DrawArc(His, sng_開先幅_v, 230, sng5_v8, sng5_v8, 190, 160)
                    Gr.DrawLine(His, sng_真ん中_h, 237, sng_真ん中_h, sng2_v + 27)
                End If

                ' Arc with its box at (271.6, 255), 30 px square, starting at 180° and sweeping
                ' 75°; it is drawn for every thread type.
                sng_開先幅_v = sng_真ん中_h + sng4_h * 2.6
                Gr.DrawArc(His, sng_開先幅_v, 255, 30, 30, 180, 75)
            Case 1
                '溝切り

                Gr.DrawLine(His, sng_円下_v + 5, sng_真ん中_v - 7, sng_円下_v + 20, sng_真ん中_v - 37)

                ' Grooves are inset 8 px from the top and bottom edges, so they end at y 198 and
                ' 262.
                sng_開先幅1_v = sng1_h + sng地上げ_v
                sng_開先幅2_v = sng2_v - sng地上げ_v
                ' Each pass sketches one groove at x 190, 230 or 270 with a 26 px opening and, for
                ' the trapezoid, an 18 px bottom; at x 190 the opening is 177–203 and the bottom
                ' 181–199.
                For i = 1 To 3
                    Select Case i
                        Case 1
                            sng_開先幅_v = sng_底幅1_h
                        Case 2
                            sng_開先幅_v = sng_底幅2_h
                        Case 3
                            sng_開先幅_v = sng_底幅3_h
                    End Select
                    sng_底幅1_v = sng_開先幅_v - sng32_v * 0.5
                    sng_底幅2_v = sng_開先幅_v + sng32_v * 0.5
                    sng_家1_v = sng_開先幅_v - sng_家幅_h * 0.5
                    sng_家2_v = sng_開先幅_v + sng_家幅_h * 0.5
                    Select Case cbo形状.SelectedIndex
                        Case 0
                            Gr.DrawLine(His, sng_家1_v, sng_開先幅1_v, sng_家2_v, sng_開先幅1_v)
                            Gr.DrawLine(His, sng_家1_v, sng_開先幅2_v, sng_家2_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_底幅1_v, sng1_h, sng_家1_v, sng_開先幅1_v)
                            Gr.DrawLine(His, sng_底幅1_v, sng2_v, sng_家1_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_底幅2_v, sng1_h, sng_家2_v, sng_開先幅1_v)
                            Gr.DrawLine(His, sng_底幅2_v, sng2_v, sng_家2_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_家1_v, sng_開先幅1_v, sng_家1_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_家2_v, sng_開先幅1_v, sng_家2_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_図中心_h + 27, 235, sng_円下_v + 23 + 7, 247)
                        Case 1
                            Gr.DrawLine(His, sng_底幅1_v, sng1_h, sng_開先幅_v, sng_開先幅1_v)
                            Gr.DrawLine(His, sng_底幅1_v, sng2_v, sng_開先幅_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_底幅2_v, sng1_h, sng_開先幅_v, sng_開先幅1_v)
                            Gr.DrawLine(His, sng_底幅2_v, sng2_v, sng_開先幅_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_開先幅_v, sng_開先幅1_v, sng_開先幅_v, sng_開先幅2_v)
                            Gr.DrawLine(His, sng_図中心_h + 10, 235, sng_円下_v + 23 + 7, 247)
                        Case Else
                            '丸
                            Gr.DrawArc(His, sng_底幅1_v, sng1_h - sng地上げ_v, sng32_v, sng地上げ_v * 2, 0, 180)
                            Gr.DrawArc(His, sng_底幅1_v, sng2_v - sng地上げ_v, sng32_v, sng地上げ_v * 2, 180, 180)
                    End Select
                    ' Both walls of the opening are drawn full height, closing the gaps left in
                    ' the outline.
                    Gr.DrawLine(His, sng_底幅1_v, sng1_h, sng_底幅1_v, sng2_v)
                    Gr.DrawLine(His, sng_底幅2_v, sng1_h, sng_底幅2_v, sng2_v)
                Next

            Case 2
                '穴開け
                Gr.DrawLine(His, sng_底幅1_h - 7, sng_開先角2_v + 7, sng_底幅1_h - 10, sng2_v + 30)
                ' Each position gets three holes: an 18×14 ellipse centred on y 203, an 18 px
                ' circle centred on y 230, and an 18×14 ellipse centred on y 257. The red lines
                ' below mark the two outer rows.
                Gr.DrawEllipse(His, sng_底幅1_h - 9, sng_開先角1_v - 7, 18, 14)
                Gr.DrawEllipse(His, sng_底幅2_h - 9, sng_開先角1_v - 7, 18, 14)
                Gr.DrawEllipse(His, sng_底幅3_h - 9, sng_開先角1_v - 7, 18, 14)
                Gr.DrawEllipse(His, sng_底幅1_h - 9, 221, 18, 18)
                Gr.DrawEllipse(His, sng_底幅2_h - 9, 221, 18, 18)
                Gr.DrawEllipse(His, sng_底幅3_h - 9, 221, 18, 18)
                Gr.DrawEllipse(His, sng_底幅1_h - 9, sng_開先角2_v - 7, 18, 14)
                Gr.DrawEllipse(His, sng_底幅2_h - 9, sng_開先角2_v - 7, 18, 14)
                Gr.DrawEllipse(His, sng_底幅3_h - 9, sng_開先角2_v - 7, 18, 14)

                Gr.DrawLine(Sen, sng_底幅1_h - 20, sng_開先角1_v, sng_底幅3_h + 20, sng_開先角1_v)
                Gr.DrawLine(Sen, sng_底幅1_h - 20, sng_開先角2_v, sng_底幅3_h + 20, sng_開先角2_v)
        End Select

        ' Red dashed centre line at y 230 across the part, running 10 px past each end.
        Gr.DrawLine(Sen, sng11_h, 230, sng21_v, 230)


        ' Releases the pens and the Graphics created at the start of the handler.
        His.Dispose()
        Sen.Dispose()
        Gr.Dispose()
    End Sub
#End Region

    '初期化ボタン

    'イベントプロシージャ
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        'MsgBoxで選択　｜　Yesなら
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "初期化") Then Exit Sub

        'データ読込メソッドの呼び出し　｜　コントロールの状態設定のメソッドの呼び出し
        データ読込(True)
        状態変更()

        'フォームの再描画
        Me.Invalidate()

    End Sub
#End Region

    ' 作図実行ボタン
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        ' bln上げ carries the thread direction used in the thread checks; blnX receives the layer
        ' check result.
        Dim bln上げ As Boolean
        Dim blnX As Boolean

        'フレームを使用不能にする
        Me.Enabled = False

        'データを書き込む
        データ書込()

        '基準点の書き込み
        基準点書込()

        ' The combo indices are copied once, so all checks and the final dispatch see the same
        ' selection.
        Dim byt図柄 As Byte
        byt図柄 = cbo図柄.SelectedIndex
        Dim byt種類 As Byte
        byt種類 = cboネジ種類.SelectedIndex
        Dim byt形状 As Byte
        byt形状 = cbo形状.SelectedIndex
        Dim byt開先角 As Byte
        byt開先角 = cbo開先角.SelectedIndex
        Dim byt底角 As Byte
        byt底角 = cbo底角.SelectedIndex

        ' Pattern-specific range checks. Every failure shows a message, re-enables the form and
        ' leaves, because the form was disabled above and every exit from this handler must undo
        ' that. データ書込 and 基準点書込 have already run at this point, even when a check rejects the
        ' input.
        Select Case byt図柄 'ボタンの状態によって
            Case 1
                ' The last groove lies at start + pitch × (rows − 1): start 10, pitch 20 and 3
                ' rows put it at 50, so a length of 45 is rejected.
                If msng開始距離 + msngピッチ * (msrt列数 - 1) > msng長さ Then
                    Result = MsgBox("溝切り範囲を長さより小さくして下さい", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf msrt列数 > 1 And msng開先幅 > msngピッチ Then
                    Result = MsgBox("溝同士が当たっています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                End If
            Case 2    'ボタンの状態によって
                ' The drilling checks run in this order: a nonzero hole size, smaller than 径, not
                ' reaching the next row along the pitch, the 条数 holes fitting within the
                ' circumference 径·π, and the last row within the length.
                If msng中心半径 = 0 Then
                    Result = MsgBox("穴径を0より大きくして下さい", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf msng中心半径 >= msng径 Then
                    Result = MsgBox("穴径を径より小さくして下さい", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf msrt列数 > 1 And msng中心半径 >= msngピッチ Then
                    Result = MsgBox("横の穴同士が当たっています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf msng中心半径 * msrt条数 >= msng径 * gconPi Then
                    Result = MsgBox("円周上の穴同士が当たっています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf msng開始距離 + msngピッチ * (msrt列数 - 1) > msng長さ Then
                    Result = MsgBox("穴開け範囲を長さより小さくして下さい", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                End If
        End Select
        ' Thread and groove share these checks: twice the depth reaching 径 is rejected, and a
        ' trapezoid (形状 0) needs its opening at least as wide as its bottom.
        Select Case byt図柄
            Case 0, 1
                If msng深さ * 2 >= msng径 Then
                    Result = MsgBox("深さが深過ぎます", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf byt形状 = 0 And msng開先幅 < msng底幅 Then
                    Result = MsgBox("開先幅が底幅より小さくなっています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                End If
        End Select

        Dim dbl詳径, dbl底幅, dbl開先幅, dbl深さ, dbl条ピッチ As Double
        dbl詳径 = msng径 * 0.5

        Dim dblRa, dblP As Double
        Dim dblα, dblX, dblY, dblX1 As Double
        Dim dblキワ1X, dblキワ1Y, dblキワ2X, dblキワ2Y, dblC1, dblC2 As Double
        Dim dbl交点X, dbl交点Y, dbl交点2X, dbl交点2Y As Double
        Dim rdbl半径h As Double

        Select Case byt図柄
            Case 0
                'ネジ切り

                If byt種類 = 2 Then
                    ' Thread type 2 is fixed to bln上げ = False; the other types follow rdo図柄上下反転_1.
                    bln上げ = False
                Else
                    bln上げ = rdo図柄上下反転_1.Checked
                End If

                ' dblRa is a slope: circumference over lead when rdo優先事項_1 is checked, otherwise 径
                ' over half the lead. dblP = 径 / dblRa therefore equals リード/π or リード/2.
                If rdo優先事項_1.Checked Then
                    dblRa = msng径 * gconPi / msngリード
                Else
                    dblRa = msng径 / (msngリード * 0.5)
                End If
                dblP = msng径 / dblRa
                Dim dblRa2 As Double
                ' dblRa2 applies the same dblP to the root diameter 径 − 2·深さ; 径 20, 深さ 2 and P 5
                ' give dblRa 4 and dblRa2 3.2. A round profile (形状 2) reduces the diameter only by
                ' the depth beyond half the opening, and not at all when the depth is within it.
                If byt形状 = 2 Then
                    If msng深さ > msng開先幅 * 0.5 Then
                        dblRa2 = (msng径 - (msng深さ - msng開先幅 * 0.5) * 2) / dblP
                    Else
                        dblRa2 = dblRa
                    End If
                Else
                    dblRa2 = (msng径 - msng深さ * 2) / dblP
                End If
                ' Both slopes are negated when bln上げ is False; the overlap test below uses only
                ' absolute values, so its outcome does not depend on this sign.
                If bln上げ = False Then
                    dblRa = -dblRa
                    dblRa2 = -dblRa2
                End If

                ' α and α2 are the slopes perpendicular to the thread line at the top diameter and
                ' at the root.
                dblα = -1 / dblRa
                Dim dblα2 As Double
                dblα2 = -1 / dblRa2

                ' Axial spacing between adjacent starts: a lead of 6 with 2 starts gives 3.
                dbl条ピッチ = msngリード / msrt条数

                ' Finds the point at distance 開先幅/2 from the origin along the perpendicular, then
                ' C1, the intercept of the thread-direction line through that point. dblX1 =
                ' |C1/Ra| is where that line crosses the axis, which is the half width measured
                ' along the axis. With dblRa 1 and 開先幅 2 the point is (0.707, −0.707), C1 is
                ' −1.414 and dblX1 is 1.414, a full axial width of 2.83.
                dbl交点X = System.Math.Sqrt(System.Math.Abs((msng開先幅 * 0.5) ^ 2 / (dblα ^ 2 + 1)))
                dbl交点Y = dblα * dbl交点X
                dblC1 = dbl交点Y - dblRa * dbl交点X

                '共通計算
                dblX1 = System.Math.Abs(-dblC1 / dblRa)

                Dim dblX2 As Double
                ' Root half width on the root slope: from 底幅 for a trapezoid, from 開先幅 for a round
                ' profile; a V (any other 形状) has none and contributes 0.
                Select Case byt形状
                    Case 0, 2
                        If byt形状 = 0 Then
                            dbl交点X = System.Math.Sqrt(System.Math.Abs((msng底幅 * 0.5) ^ 2 / (dblα2 ^ 2 + 1)))
                        Else
                            dbl交点X = System.Math.Sqrt(System.Math.Abs((msng開先幅 * 0.5) ^ 2 / (dblα2 ^ 2 + 1)))
                        End If
                        dbl交点Y = dblα2 * dbl交点X
                        dblC2 = dbl交点Y - dblRa2 * dbl交点X
                        dblX2 = System.Math.Abs(-dblC2 / dblRa2)
                    Case Else
                        dblX2 = 0
                End Select
                ' Either band being at least as wide as the start spacing counts as overlap; with
                ' the 2.83 width above, a 条ピッチ of 2.5 is rejected.
                If dblX2 * 2 >= dbl条ピッチ Or dblX1 * 2 >= dbl条ピッチ Then
                    Result = MsgBox("ネジ同士が重なっています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                End If
            Case 1
                '溝切り
                dbl開先幅 = msng開先幅 * 0.5
                dbl底幅 = msng底幅 * 0.5
                Select Case byt形状
                    Case 0
                        dblX = dbl開先幅
                        dblキワ1X = dbl開先幅
                        dblキワ1Y = 0
                        dblキワ2X = dbl底幅
                        dblキワ2Y = msng深さ
                        dblY = dbl底幅
                        ' A straight flank (開先幅 equal to 底幅) is handled with plain offsets,
                        ' because the flank slope, 深さ over half the width difference, would divide
                        ' by zero.
                        If byt開先角 <> 0 Then
                            If msng開先幅 = msng底幅 Then
                                dblX = dblX + msng開先角の大きさ
                                dblキワ1Y = msng開先角の大きさ
                            Else
                                ' Ra is the flank slope: depth 3 with opening 10 and bottom 4
                                ' gives 1. Type 1 moves dblX out by msng開先角の大きさ and moves キワ1 the
                                ' same distance down the flank; a size of 1.414 at slope 1 shifts
                                ' it 1 across and 1 down.
                                dblRa = msng深さ / ((msng開先幅 - msng底幅) * 0.5)
                                If byt開先角 = 1 Then
                                    dblX = dblX + msng開先角の大きさ
                                    dbl交点X = System.Math.Sqrt(System.Math.Abs(msng開先角の大きさ ^ 2 / (dblRa ^ 2 + 1)))
                                    dbl交点Y = dblRa * dbl交点X
                                    dblキワ1X = dblキワ1X - dbl交点X
                                    dblキワ1Y = dbl交点Y
                                Else
                                    ' Other types shift the flank line by the size along its
                                    ' normal (intercept C1) and move dblX out to where that
                                    ' shifted line reaches the level −size. キワ1 is then set back
                                    ' from dblX by the normal offset.
                                    dblα = -1 / dblRa
                                    dbl交点X = System.Math.Sqrt(System.Math.Abs(msng開先角の大きさ ^ 2 / (dblα ^ 2 + 1)))
                                    dbl交点Y = dblα * dbl交点X
                                    dblC1 = dbl交点Y - dblRa * dbl交点X
                                    dblX = dblX + (-msng開先角の大きさ - dblC1) / dblRa
                                    dblキワ1X = dblX - dbl交点X
                                    dblキワ1Y = msng開先角の大きさ + dbl交点Y
                                End If
                            End If
                        End If
                        ' The bottom corner follows the edge logic. Type 1 moves キワ2 up the flank
                        ' by the size and shortens dblY by the size. Other types use the normal
                        ' offset with the sign of 交点X reversed, so it is measured from the bottom.
                        If byt底角 <> 0 Then
                            If msng開先幅 = msng底幅 Then
                                dblキワ2Y = dblキワ2Y - msng底角の大きさ
                                dblY = dblY - msng底角の大きさ
                            Else
                                dblRa = msng深さ / ((msng開先幅 - msng底幅) * 0.5)
                                If byt底角 = 1 Then
                                    dbl交点X = System.Math.Sqrt(System.Math.Abs(msng底角の大きさ ^ 2 / (dblRa ^ 2 + 1)))
                                    dbl交点Y = dblRa * dbl交点X
                                    dblキワ2X = dblキワ2X + dbl交点X
                                    dblキワ2Y = dblキワ2Y - dbl交点Y
                                    dblY = dblY - msng底角の大きさ
                                Else
                                    dblα = -1 / dblRa
                                    dbl交点X = -System.Math.Sqrt(System.Math.Abs(msng底角の大きさ ^ 2 / (dblα ^ 2 + 1)))
                                    dbl交点Y = dblα * dbl交点X
                                    dblC1 = dbl交点Y - dblRa * dbl交点X
                                    dblY = dblY + (msng底角の大きさ - dblC1) / dblRa
                                    dblキワ2X = dblY - dbl交点X
                                    dblキワ2Y = dblキワ2Y - msng底角の大きさ + dbl交点Y
                                End If
                            End If
                        End If
                    Case 1

                        ' V groove: the flank runs from the half opening at the surface to the
                        ' centre at full depth, so its slope is 深さ over the half opening and キワ2
                        ' starts at (0, 深さ).
                        dblX = dbl開先幅
                        dblキワ1X = dbl開先幅
                        dblキワ1Y = 0
                        dblキワ2X = 0
                        dblキワ2Y = msng深さ
                        If byt開先角 <> 0 Then
                            dblRa = msng深さ / dbl開先幅
                            If byt開先角 = 1 Then
                                dblX = dblX + msng開先角の大きさ
                                dbl交点X = System.Math.Sqrt(System.Math.Abs(msng開先角の大きさ ^ 2 / (dblRa ^ 2 + 1)))
                                dbl交点Y = dblRa * dbl交点X
                                dblキワ1X = dblキワ1X - dbl交点X
                                dblキワ1Y = dbl交点Y
                            Else
                                dblα = -1 / dblRa
                                dbl交点X = System.Math.Sqrt(System.Math.Abs(msng開先角の大きさ ^ 2 / (dblα ^ 2 + 1)))
                                dbl交点Y = dblα * dbl交点X
                                dblC1 = dbl交点Y - dblRa * dbl交点X
                                dblX = dblX + (-msng開先角の大きさ - dblC1) / dblRa
                                dblキワ1X = dblX - dbl交点X
                                dblキワ1Y = msng開先角の大きさ + dbl交点Y
                            End If
                        End If
                        If byt底角 <> 0 Then
                            dblRa = msng深さ / dbl開先幅
                            If byt底角 = 1 Then

                                dbl交点X = System.Math.Sqrt(System.Math.Abs(msng底角の大きさ ^ 2 / (dblRa ^ 2 + 1)))
                                dbl交点Y = dblRa * dbl交点X
                                dblキワ2X = dblキワ2X + dbl交点X
                                dblキワ2Y = dblキワ2Y - dbl交点Y
                            Else
                                dblα = -1 / dblRa
                                dbl交点X = -System.Math.Sqrt(System.Math.Abs(msng底角の大きさ ^ 2 / (dblα ^ 2 + 1)))
                                dbl交点Y = dblα * dbl交点X
                                ' For the V, the intercept of the shifted flank is taken from the
                                ' full depth, giving the level at which the bottom feature meets
                                ' the flank.
                                dbl深さ = msng深さ - (dbl交点Y - dblRa * dbl交点X)
                                dblキワ2X = -dbl交点X
                                dblキワ2Y = dbl深さ + dbl交点Y
                            End If
                        End If
                    Case 2
                        '円状
                        rdbl半径h = CDbl(lbl半径_h.Text)
                        dbl深さ = msng深さ - rdbl半径h
                        dblX = dbl開先幅
                        dblキワ1X = dbl開先幅
                        dblキワ1Y = 0
                        dblキワ2X = dbl開先幅
                        If dbl深さ > 0 Then
                            dblキワ2Y = dbl深さ
                        Else
                            dblキワ2Y = 0
                        End If
                        If byt開先角 <> 0 Then
                            ' An edge feature no deeper than the straight wall above the arc is a
                            ' plain offset, as for the trapezoid.
                            If msng開先角の大きさ <= dblキワ2Y Then
                                dblX = dblX + msng開先角の大きさ
                                dblキワ1Y = msng開先角の大きさ
                            Else
                                If byt開先角 = 1 Then
                                    Dim dbl開先円半径 As Double
                                    ' The size is compared with 距離計算's result for (0, 0, 深さ, half
                                    ' opening); a size that reaches it ends with an error and also
                                    ' closes frm処理中.
                                    dbl開先円半径 = 距離計算(0, 0, msng深さ, msng開先幅 * 0.5)
                                    '開先角が円弧中央より大きい場合はエラー
                                    If msng開先角の大きさ >= dbl開先円半径 Then
                                        Result = MsgBox("開先角の大きさが円弧中央以上になっています", MsgBoxStyle.Information, "表面図柄")
                                        Me.Enabled = True
                                        frm処理中.Close()
                                        Exit Sub
                                    End If
                                    dbl交点X = msng開先幅 * 0.5
                                    dbl交点Y = dbl深さ
                                    dblX = dblX + msng開先角の大きさ

                                    Dim a, b, c As Double
                                    ' These are the coefficients of a quadratic in 交点X, and the
                                    ' smaller root is taken. 交点Y = √(size² − X²) places the point
                                    ' at distance msng開先角の大きさ from the local origin, and both キワ
                                    ' points are set to it.
                                    a = 4 * (dbl交点X ^ 2 + dbl交点Y ^ 2)
                                    b = 4 * dbl交点X * (rdbl半径h ^ 2 - dbl交点X ^ 2 - msng開先角の大きさ ^ 2 - dbl交点Y ^ 2)
                                    c = msng開先角の大きさ ^ 2 * (dbl交点X ^ 2 - dbl交点Y ^ 2 - rdbl半径h ^ 2) + dbl交点X ^ 2 * dbl交点Y ^ 2 - dbl交点X ^ 2 * rdbl半径h ^ 2 - dbl交点Y ^ 2 * rdbl半径h ^ 2

                                    c = c * 2 + dbl交点X ^ 4 + dbl交点Y ^ 4 + msng開先角の大きさ ^ 4 + rdbl半径h ^ 4
                                    dbl交点X = (-b - System.Math.Sqrt(System.Math.Abs(b ^ 2 - 4 * a * c))) / (2 * a)

                                    dbl交点Y = System.Math.Sqrt(System.Math.Abs(msng開先角の大きさ ^ 2 - dbl交点X ^ 2))
                                    dblキワ1X = dblキワ1X - dbl交点X
                                    dblキワ1Y = dbl交点Y
                                    dblキワ2X = dblキワ1X
                                    dblキワ2Y = dblキワ1Y
                                Else
                                    ' Uses a circle of radius msng開先角の大きさ, centred that far below
                                    ' the surface, touching the groove arc from outside. Its
                                    ' centre is r + size from the arc centre, which is the origin
                                    ' here at dbl深さ below the surface. dblRa is the slope between
                                    ' the two centres, 交点2 is where that line meets the arc at
                                    ' distance r, and adding dbl深さ turns its y back into a depth.
                                    dbl交点Y = msng開先角の大きさ - dbl深さ
                                    dbl交点X = System.Math.Sqrt(System.Math.Abs((rdbl半径h + msng開先角の大きさ) ^ 2 - dbl交点Y ^ 2))
                                    dblRa = dbl交点Y / dbl交点X
                                    dbl交点2X = System.Math.Sqrt(System.Math.Abs(rdbl半径h ^ 2 / (dblRa ^ 2 + 1)))
                                    dbl交点2Y = dblRa * dbl交点2X
                                    dblX = dbl交点X
                                    dblキワ1X = dbl交点2X
                                    dblキワ1Y = dbl交点2Y + dbl深さ
                                    dblキワ2X = dblキワ1X
                                    dblキワ2Y = dblキワ1Y
                                End If
                            End If

                        End If
                End Select


                '問題の確認
                If dblX > msng開始距離 Then
                    Result = MsgBox("溝が基準側端面を超えています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf dblX > msng長さ - (msng開始距離 + (msrt列数 - 1) * msngピッチ) Then
                    Result = MsgBox("溝が反対側端面を超えています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf msrt列数 > 1 And dblX * 2 > msngピッチ Then
                    Result = MsgBox("開先角同士が当たっています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf dblキワ1Y > msng深さ Then
                    Result = MsgBox("開先角が溝の深さを越えています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub
                ElseIf byt形状 = 0 AndAlso dblY < 0 Then
                    Result = MsgBox("溝底角が溝底幅を超えています", MsgBoxStyle.Information, "表面図柄")
                    Me.Enabled = True
                    Exit Sub

                End If

                ' For trapezoid and V, the bottom feature must stay below the surface and below
                ' the point where the edge feature ends.
                Select Case byt形状
                    Case 0, 1
                        If dblキワ2Y < 0 Then
                            Result = MsgBox("溝底角が溝の深さを越えています", MsgBoxStyle.Information, "表面図柄")
                            Me.Enabled = True
                            Exit Sub
                        ElseIf dblキワ2Y < dblキワ1Y Then
                            Result = MsgBox("溝底角と開先角が当たっています", MsgBoxStyle.Information, "表面図柄")
                            Me.Enabled = True
                            Exit Sub
                        End If
                End Select


        End Select

        ' The optional layer check runs only after every input check has passed; a False result
        ' returns with the form re-enabled and nothing drawn.
        If gstuオプション.blnレイヤーチェック = True Then
            blnX = basCAD処理.レイヤーチェック(True, True, False, False, False)
            If blnX = False Then Me.Enabled = True : Exit Sub
        End If

        ' Dispatches to the routine for the selected pattern; an index outside 0–2 draws nothing
        ' and only re-enables the form.
        Select Case byt図柄
            Case 0    'ボタンの状態によって
                ネジ切り()

            Case 1    'ボタンの状態によって
                溝切り()

            Case 2    'ボタンの状態によって
                穴開け()
        End Select

        'フレームを使用可能にする
        Me.Enabled = True

    End Sub


End Class
