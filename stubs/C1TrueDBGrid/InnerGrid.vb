' Stand-in for ComponentOne True DBGrid (C1.Win.C1TrueDBGrid), written for this build:
' the DataGridView that the grid and the dropdown host. It only hands keys to its host.
Option Strict Off

Namespace C1.Win.C1TrueDBGrid

    Friend Interface IInnerGridHost
        ' True when the host has dealt with the key.
        Function HandleGridKey(ByVal keyData As Keys) As Boolean
    End Interface

    Friend Class InnerGrid
        Inherits DataGridView

        Private ReadOnly mHost As IInnerGridHost
        ' The character that started the last edit (Chr(0) for mouse / F2).
        Friend LastKeyChar As Char = ChrW(0)
        ' A key already dealt with on its key-down: its WM_CHAR, if any, is not raised again.
        Friend SwallowChar As Char = ChrW(0)

        Friend Sub New(ByVal host As IInnerGridHost)
            mHost = host
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AllowUserToOrderColumns = False
            MultiSelect = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            RowHeadersWidth = 20
            RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            EnableHeadersVisualStyles = False
            BackgroundColor = SystemColors.AppWorkspace
            StandardTab = False
        End Sub

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If mHost.HandleGridKey(keyData) Then Return True
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If mHost.HandleGridKey(e.KeyData) Then Return True
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ' The inner grid starts an edit on the key-down (Mono and .NET alike), before the character
        ' exists, so the character that starts an edit is taken from the key.
        Protected Overrides Function ProcessKeyEventArgs(ByRef m As Message) As Boolean
            Const WM_KEYDOWN As Integer = &H100
            If m.Msg = WM_KEYDOWN Then
                SwallowChar = ChrW(0)
                If Not IsCurrentCellInEditMode Then
                    LastKeyChar = KeyToChar(CType(CInt(m.WParam.ToInt64() And &HFFFF), Keys), Control.ModifierKeys)
                End If
            End If
            Return MyBase.ProcessKeyEventArgs(m)
        End Function

        Private Shared Function KeyToChar(ByVal key As Keys, ByVal modifiers As Keys) As Char
            Dim shift As Boolean = (modifiers And Keys.Shift) = Keys.Shift
            If key >= Keys.D0 AndAlso key <= Keys.D9 AndAlso Not shift Then Return ChrW(AscW("0"c) + (key - Keys.D0))
            If key >= Keys.NumPad0 AndAlso key <= Keys.NumPad9 Then Return ChrW(AscW("0"c) + (key - Keys.NumPad0))
            If key >= Keys.A AndAlso key <= Keys.Z Then Return ChrW(If(shift, AscW("A"c), AscW("a"c)) + (key - Keys.A))
            Select Case key
                Case Keys.Space
                    Return " "c
                Case Keys.OemMinus, Keys.Subtract
                    Return "-"c
                Case Keys.OemPeriod, Keys.Decimal
                    Return "."c
            End Select
            Return ChrW(0)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            LastKeyChar = ChrW(0)
            MyBase.OnMouseDown(e)
        End Sub
    End Class

    ' The text cell of the grid and the dropdown. Mono's own lays its text out with LineLimit
    ' (TextBoxControl without SingleLine) in the cell less 3 pixels, so in a row lower than a line of
    ' the font (the screens' 14-17) it draws none: the text is drawn here on one line.
    Friend Class TextCell
        Inherits DataGridViewTextBoxCell

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer,
                                      ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String,
                                      ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle,
                         paintParts And Not DataGridViewPaintParts.ContentForeground)
            If IsInEditMode OrElse (paintParts And DataGridViewPaintParts.ContentForeground) = 0 OrElse formattedValue Is Nothing Then Return
            Dim b As Rectangle = BorderWidths(advancedBorderStyle)
            Dim r As New Rectangle(cellBounds.X + b.X, cellBounds.Y + b.Y, cellBounds.Width - b.Right - 2, cellBounds.Height - b.Bottom)
            Dim flags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter
            If (cellStyle.Alignment And (DataGridViewContentAlignment.TopRight Or DataGridViewContentAlignment.MiddleRight Or DataGridViewContentAlignment.BottomRight)) <> 0 Then
                flags = flags Or TextFormatFlags.Right
            ElseIf (cellStyle.Alignment And (DataGridViewContentAlignment.TopCenter Or DataGridViewContentAlignment.MiddleCenter Or DataGridViewContentAlignment.BottomCenter)) <> 0 Then
                flags = flags Or TextFormatFlags.HorizontalCenter
            End If
            Dim fore As Color = If((cellState And DataGridViewElementStates.Selected) <> 0, cellStyle.SelectionForeColor, cellStyle.ForeColor)
            TextRenderer.DrawText(graphics, formattedValue.ToString(), cellStyle.Font, r, fore, flags)
        End Sub
    End Class

End Namespace
