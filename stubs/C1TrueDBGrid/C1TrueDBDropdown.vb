' Stand-in for ComponentOne True DBGrid's C1TrueDBDropdown (C1.Win.C1TrueDBGrid), written for this build.
' An unbound list (rows from AddRow) that a grid column shows under its current cell; picking a
' row enters the value of the list's first column in that cell.
Option Strict Off

Imports System.ComponentModel

Namespace C1.Win.C1TrueDBGrid

    Public Class C1TrueDBDropdown
        Inherits Control
        Implements ISupportInitialize, IColumnOwner, IInnerGridHost

        Private WithEvents mGrid As InnerGrid
        Private ReadOnly mColumns As C1DataColumnCollection
        Private ReadOnly mDisplayColumns As C1DisplayColumnCollection
        Private ReadOnly mStore As New List(Of Object())
        Private ReadOnly mImages As New List(Of Image)
        Private ReadOnly mRowDivider As New GridLines
        Private ReadOnly mHScroll As New GridScrollBar
        Private ReadOnly mVScroll As New GridScrollBar
        Private mColumnHeaders As Boolean = True
        Private mTarget As C1TrueDBGrid
        Private mTargetCol As Integer = -1
        Private mShowing As Boolean

        Public Sub New()
            mColumns = New C1DataColumnCollection(Me)
            mDisplayColumns = New C1DisplayColumnCollection(mColumns)
            mGrid = New InnerGrid(Me)
            mGrid.Dock = DockStyle.Fill
            mGrid.ReadOnly = True
            mGrid.RowHeadersVisible = False
            mGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Controls.Add(mGrid)
            TabStop = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Designer-only settings: accepted and kept.
        Public Property AllowColMove() As Boolean
        ''' <summary>
        ''' In this stub these designer settings, including AlternatingRows and the row and heading
        ''' styles, are only stored and never change how the list is drawn, unlike the library,
        ''' where they set the list's look.
        ''' </summary>
        Public Property AllowColSelect() As Boolean
        Public Property AllowRowSizing() As RowSizingEnum
        Public Property AlternatingRows() As Boolean
        Public Property CaptionHeight() As Integer
        Public Property ColumnCaptionHeight() As Integer
        Public Property ColumnFooterHeight() As Integer
        Public Property FetchRowStyles() As Boolean
        Public Property RowSubDividerColor() As Color
        Public Property ScrollTips() As Boolean
        Public Property PropBag() As String
        Public Property CaptionStyle() As Style = New Style
        Public Property EvenRowStyle() As Style = New Style
        Public Property FooterStyle() As Style = New Style
        Public Property HeadingStyle() As Style = New Style
        Public Property HighLightRowStyle() As Style = New Style
        Public Property OddRowStyle() As Style = New Style
        Public Property RecordSelectorStyle() As Style = New Style
        Public Property Style() As Style = New Style

        Public Property RowHeight() As Integer
            Get
                Return mGrid.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                If value >= 2 Then mGrid.RowTemplate.Height = value
            End Set
        End Property

        Public ReadOnly Property Images() As List(Of Image)
            Get
                Return mImages
            End Get
        End Property

        Public ReadOnly Property RowDivider() As GridLines
            Get
                Return mRowDivider
            End Get
        End Property

        Public ReadOnly Property HScrollBar() As GridScrollBar
            Get
                Return mHScroll
            End Get
        End Property

        Public ReadOnly Property VScrollBar() As GridScrollBar
            Get
                Return mVScroll
            End Get
        End Property

        Public Property ColumnHeaders() As Boolean
            Get
                Return mColumnHeaders
            End Get
            Set(ByVal value As Boolean)
                mColumnHeaders = value
                mGrid.ColumnHeadersVisible = value
            End Set
        End Property

        Public ReadOnly Property Columns() As C1DataColumnCollection
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property DisplayColumns() As C1DisplayColumnCollection
            Get
                Return mDisplayColumns
            End Get
        End Property

        ' The list keeps its own rows.
        Public Sub SetDataBinding()
            mStore.Clear()
        End Sub

        ' One row: the column values in order, separated by ";".
        Public Sub AddRow(ByVal line As String)
            Dim parts As String() = If(line, "").Split(";"c)
            Dim values(Math.Max(mColumns.Count, parts.Length) - 1) As Object
            For i As Integer = 0 To parts.Length - 1
                Dim s As String = parts(i).Trim()
                values(i) = s
                If i < mColumns.Count AndAlso mColumns(i).DataType IsNot GetType(String) Then
                    Try
                        values(i) = Convert.ChangeType(s, mColumns(i).DataType)
                    Catch ex As Exception
                        values(i) = s
                    End Try
                End If
            Next
            mStore.Add(values)
        End Sub

        Private Function GetColumnValue(ByVal column As C1DataColumn) As Object Implements IColumnOwner.GetColumnValue
            Dim r As Integer = If(mGrid.CurrentCell Is Nothing, -1, mGrid.CurrentCell.RowIndex)
            If r < 0 OrElse r >= mStore.Count OrElse column.Index >= mStore(r).Length Then Return DBNull.Value
            Return mStore(r)(column.Index)
        End Function

        Private Sub SetColumnValue(ByVal column As C1DataColumn, ByVal value As Object) Implements IColumnOwner.SetColumnValue
            Dim r As Integer = If(mGrid.CurrentCell Is Nothing, -1, mGrid.CurrentCell.RowIndex)
            If r < 0 OrElse r >= mStore.Count OrElse column.Index >= mStore(r).Length Then Return
            mStore(r)(column.Index) = value
        End Sub

        Private Sub LayoutChanged() Implements IColumnOwner.LayoutChanged
        End Sub

        Private ReadOnly Property DefaultColumnVisible() As Boolean Implements IColumnOwner.DefaultColumnVisible
            Get
                Return True
            End Get
        End Property

        Private Sub FillList()
            mGrid.Rows.Clear()
            mGrid.Columns.Clear()
            For i As Integer = 0 To mColumns.Count - 1
                Dim gc As New DataGridViewTextBoxColumn() With {.CellTemplate = New TextCell()}
                gc.HeaderText = mColumns(i).Caption
                gc.SortMode = DataGridViewColumnSortMode.NotSortable
                gc.Visible = mColumns(i).Display.Visible
                gc.MinimumWidth = 2
                If mColumns(i).Display.Width >= 2 Then gc.Width = mColumns(i).Display.Width
                mGrid.Columns.Add(gc)
            Next
            If mGrid.Columns.Count = 0 Then Return
            For Each values As Object() In mStore
                Dim cells(mColumns.Count - 1) As Object
                For i As Integer = 0 To mColumns.Count - 1
                    If i < values.Length Then cells(i) = mColumns(i).DisplayText(values(i))
                Next
                mGrid.Rows.Add(cells)
            Next
        End Sub

        ' Shows the list under a grid cell, with the row of the cell's value selected.
        Friend Sub ShowList(ByVal grid As C1TrueDBGrid, ByVal col As Integer, ByVal cellOnScreen As Rectangle, ByVal current As Object)
            mTarget = grid
            mTargetCol = col
            FillList()
            If Parent Is Nothing Then Return
            Dim p As Point = Parent.PointToClient(New Point(cellOnScreen.Left, cellOnScreen.Bottom))
            If p.Y + Height > Parent.ClientSize.Height Then p.Y = Math.Max(0, Parent.PointToClient(cellOnScreen.Location).Y - Height)
            Location = p
            Dim wanted As String = Convert.ToString(current)
            For r As Integer = 0 To mStore.Count - 1
                If mStore(r).Length > 0 AndAlso Convert.ToString(mStore(r)(0)) = wanted AndAlso mGrid.Columns.Count > 0 Then
                    mGrid.CurrentCell = mGrid.Rows(r).Cells(FirstVisible())
                End If
            Next
            mShowing = True
            Visible = True
            BringToFront()
            mGrid.Focus()
        End Sub

        Private Function FirstVisible() As Integer
            For c As Integer = 0 To mGrid.Columns.Count - 1
                If mGrid.Columns(c).Visible Then Return c
            Next
            Return 0
        End Function

        Private Sub CloseList()
            If Not mShowing Then Return
            mShowing = False
            Visible = False
        End Sub

        Private Sub Pick(ByVal r As Integer)
            If r < 0 OrElse r >= mStore.Count Then Return
            Dim target As C1TrueDBGrid = mTarget
            Dim col As Integer = mTargetCol
            Dim value As Object = If(mStore(r).Length > 0, mStore(r)(0), Nothing)
            CloseList()
            If target IsNot Nothing Then target.DropDownPicked(col, value)
        End Sub

        Private Sub mGrid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles mGrid.CellClick
            If mShowing AndAlso e.RowIndex >= 0 Then Pick(e.RowIndex)
        End Sub

        Private Sub mGrid_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles mGrid.Leave
            CloseList()
        End Sub

        Private Function HandleGridKey(ByVal keyData As Keys) As Boolean Implements IInnerGridHost.HandleGridKey
            If Not mShowing Then Return False
            Select Case keyData
                Case Keys.Enter
                    If mGrid.CurrentCell IsNot Nothing Then Pick(mGrid.CurrentCell.RowIndex)
                    Return True
                Case Keys.Escape
                    Dim target As C1TrueDBGrid = mTarget
                    CloseList()
                    If target IsNot Nothing Then target.Focus()
                    Return True
            End Select
            Return False
        End Function
    End Class

End Namespace
