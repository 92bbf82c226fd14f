' Stand-in for ComponentOne True DBGrid (C1.Win.C1TrueDBGrid.C1TrueDBGrid), written for this build.
' A Control hosting a DataGridView: one inner column per grid column (hidden ones kept, so every
' index is the grid's own), rows taken from a sorted DataView or from the grid's own storage.
' Code writes (Item, Columns(i).Value) go straight to the data and raise no editing events; user
' edits raise BeforeColEdit / BeforeColUpdate / AfterColUpdate and are kept in the row's edit
' buffer until the row is left, UpdateData/Update is called or the grid loses focus.
Option Strict Off

Imports System.ComponentModel

Namespace C1.Win.C1TrueDBGrid

    Public Class C1TrueDBGrid
        Inherits Control
        Implements ISupportInitialize, IColumnOwner, IInnerGridHost

        Private WithEvents mGrid As InnerGrid
        Private ReadOnly mColumns As C1DataColumnCollection
        Private ReadOnly mSplits As SplitCollection
        Private WithEvents mEvenRowStyle As New Style
        Private WithEvents mHScroll As New GridScrollBar
        Private WithEvents mVScroll As New GridScrollBar
        Private ReadOnly mImages As New List(Of Image)
        Private ReadOnly mPreviewInfo As New PreviewInfo
        Private ReadOnly mPrintInfo As New PrintInfo

        ' Source: a DataView, or the grid's own storage after SetDataBinding().
        Private WithEvents mView As DataView
        Private mUnbound As Boolean
        Private ReadOnly mStore As New List(Of Object())

        ' Position (grid row index / Columns index).
        Private mRow As Integer
        Private mCol As Integer

        ' Editing state.
        Private mNewRow As DataRowView          ' the pending add-new row, not yet in the table
        Private mInAddNew As Boolean            ' OnAddNew is running
        Private mEditRow As DataRow             ' the current row, with an uncommitted edit
        Private mEditCol As Integer = -1        ' the inner cell being edited
        Private mEditGridRow As Integer = -1
        Private mEditStart As Object            ' what the cell showed when its edit began
        Private mOldValue As Object             ' the row's value when the edit began
        Private mInColUpdate As Boolean         ' BeforeColUpdate / AfterColUpdate is running
        Private mAfterPhase As Boolean
        Private mColUpdateCol As Integer = -1
        Private mColValue As Object             ' the edited value while those events run
        Private mHookedEditor As Control

        ' Display.
        Private mSyncing As Boolean
        Private mDirty As Boolean
        Private mRefreshPosted As Boolean

        ' Settings.
        Private mAllowAddNew As Boolean
        Private mAlternatingRows As Boolean
        Private mWrapCellPointer As Boolean
        Private mAllowSort As Boolean = True
        Private mAllowColMove As Boolean = True
        Private mAllowColSelect As Boolean = True
        Private mAllowRowSizing As RowSizingEnum = RowSizingEnum.AllRows
        Private mMultiSelect As MultiSelectEnum = MultiSelectEnum.Simple
        Private mCaptionHeight As Integer
        Private mGroupByCaption As String = ""
        Private mPropBag As String

        Public Event OnAddNew As EventHandler
        Public Event AfterInsert As EventHandler
        Public Event AfterUpdate As EventHandler
        Public Event BeforeColEdit As BeforeColEditEventHandler
        Public Event BeforeColUpdate As BeforeColUpdateEventHandler
        Public Event AfterColUpdate As ColEventHandler
        Public Event RowColChange As RowColChangeEventHandler
        Public Event UnboundColumnFetch As UnboundColumnFetchEventHandler

        Public Sub New()
            mColumns = New C1DataColumnCollection(Me)
            mSplits = New SplitCollection(New Split(Me, mColumns))
            mGrid = New InnerGrid(Me)
            mGrid.Dock = DockStyle.Fill
            Controls.Add(mGrid)
            TabStop = False
            Size = New Size(200, 100)
        End Sub

#Region "ISupportInitialize and designer-only members"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property CaptionHeight() As Integer
            Get
                Return mCaptionHeight
            End Get
            Set(ByVal value As Integer)
                mCaptionHeight = value
            End Set
        End Property

        Public Property GroupByCaption() As String
            Get
                Return mGroupByCaption
            End Get
            Set(ByVal value As String)
                mGroupByCaption = value
            End Set
        End Property

        Public ReadOnly Property Images() As List(Of Image)
            Get
                Return mImages
            End Get
        End Property

        Public ReadOnly Property PreviewInfo() As PreviewInfo
            Get
                Return mPreviewInfo
            End Get
        End Property

        Public ReadOnly Property PrintInfo() As PrintInfo
            Get
                Return mPrintInfo
            End Get
        End Property

        ' Layout saved by the designer: kept, never read (columns come from code only).
        Public Property PropBag() As String
            Get
                Return mPropBag
            End Get
            Set(ByVal value As String)
                ' The layout string is only stored here, so it shapes nothing on screen.
                ' ComponentOne's grid instead rebuilds its splits, columns and styles from this
                ' saved layout when it loads.
                mPropBag = value
            End Set
        End Property

        Public Property RowHeight() As Integer
            Get
                Return mGrid.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                If value < 2 Then Return
                mGrid.RowTemplate.Height = value
                For Each r As DataGridViewRow In mGrid.Rows
                    r.Height = value
                Next
            End Set
        End Property
#End Region

#Region "Layout and behaviour settings"
        Public Property AllowAddNew() As Boolean
            Get
                Return mAllowAddNew
            End Get
            Set(ByVal value As Boolean)
                ' A row already being added stays pending; only the blank line comes or goes.
                mAllowAddNew = value
                RequestRefresh()
            End Set
        End Property

        Public Property AlternatingRows() As Boolean
            Get
                Return mAlternatingRows
            End Get
            Set(ByVal value As Boolean)
                mAlternatingRows = value
                mGrid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property EvenRowStyle() As Style
            Get
                Return mEvenRowStyle
            End Get
        End Property

        Public Property AllowSort() As Boolean
            Get
                Return mAllowSort
            End Get
            Set(ByVal value As Boolean)
                ' Columns are never sorted by the inner grid: the DataView's order is kept.
                mAllowSort = value
            End Set
        End Property

        Public Property AllowColMove() As Boolean
            Get
                Return mAllowColMove
            End Get
            Set(ByVal value As Boolean)
                ' The value is only stored. The inner grid's column reordering is turned off
                ' whatever is set, so even True lets no user drag a column, unlike ComponentOne's
                ' grid, which allows column moves when this is True.
                mAllowColMove = value
                mGrid.AllowUserToOrderColumns = False
            End Set
        End Property

        Public Property AllowColSelect() As Boolean
            Get
                Return mAllowColSelect
            End Get
            Set(ByVal value As Boolean)
                ' The value is only stored, and clicking a header never selects a column here.
                ' ComponentOne's grid selects the whole column on a header click when this is
                ' True.
                mAllowColSelect = value
            End Set
        End Property

        Public Property AllowRowSizing() As RowSizingEnum
            Get
                Return mAllowRowSizing
            End Get
            Set(ByVal value As RowSizingEnum)
                mAllowRowSizing = value
                ' Any value but None lets each row be dragged to its own height. ComponentOne's
                ' AllRows setting instead keeps every row at the same height when one is resized.
                mGrid.AllowUserToResizeRows = (value <> RowSizingEnum.None)
            End Set
        End Property

        Public Property WrapCellPointer() As Boolean
            Get
                Return mWrapCellPointer
            End Get
            Set(ByVal value As Boolean)
                mWrapCellPointer = value
            End Set
        End Property

        Public Property MultiSelect() As MultiSelectEnum
            Get
                Return mMultiSelect
            End Get
            Set(ByVal value As MultiSelectEnum)
                ' The inner grid always has a single current cell.
                mMultiSelect = value
            End Set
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

        Public ReadOnly Property Columns() As C1DataColumnCollection
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property Splits() As SplitCollection
            Get
                Return mSplits
            End Get
        End Property

        Private Sub ScrollBarChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mHScroll.Changed, mVScroll.Changed
            Dim h As Boolean = mHScroll.Style <> ScrollBarStyleEnum.None
            Dim v As Boolean = mVScroll.Style <> ScrollBarStyleEnum.None
            If h AndAlso v Then
                mGrid.ScrollBars = ScrollBars.Both
            ElseIf h Then
                mGrid.ScrollBars = ScrollBars.Horizontal
            ElseIf v Then
                mGrid.ScrollBars = ScrollBars.Vertical
            Else
                mGrid.ScrollBars = ScrollBars.None
            End If
        End Sub

        Private Sub EvenRowStyleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mEvenRowStyle.Changed
            mGrid.Invalidate()
        End Sub
#End Region

#Region "Binding"
        ' Binds to a DataView (or a table's default view). The columns added in code are kept:
        ' none are made from the source's fields.
        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String, ByVal holdFields As Boolean)
            ' The holdFields argument is ignored whatever its value. In ComponentOne's grid, False
            ' makes the grid regenerate its columns from the source's fields.
            DropPending()
            Dim dv As DataView = Nothing
            If TypeOf dataSource Is DataView Then
                dv = DirectCast(dataSource, DataView)
            ElseIf TypeOf dataSource Is DataTable Then
                dv = DirectCast(dataSource, DataTable).DefaultView
            ElseIf TypeOf dataSource Is DataSet AndAlso Not String.IsNullOrEmpty(dataMember) Then
                dv = DirectCast(dataSource, DataSet).Tables(dataMember).DefaultView
            End If
            mView = dv
            mUnbound = (dv Is Nothing)
            mRow = 0
            RequestRefresh()
        End Sub

        ' Unbound: the grid keeps its own rows, filled with AddRows and Item(row, col) = value.
        Public Sub SetDataBinding()
            DropPending()
            mView = Nothing
            mUnbound = True
            mRow = 0
            RequestRefresh()
        End Sub

        Public Function AddRows(ByVal count As Integer) As Integer
            Dim first As Integer = mStore.Count
            For i As Integer = 1 To count
                mStore.Add(New Object(Math.Max(mColumns.Count, 1) - 1) {})
            Next
            RequestRefresh()
            Return first
        End Function

        Private Sub mView_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles mView.ListChanged
            RequestRefresh()
        End Sub

        Private Sub DropPending()
            If mGrid.IsCurrentCellInEditMode Then mGrid.CancelEdit()
            mEditCol = -1
            If mNewRow IsNot Nothing Then
                If mNewRow.IsNew Then mNewRow.CancelEdit()
                mNewRow = Nothing
            End If
            If mEditRow IsNot Nothing Then
                If mEditRow.RowState <> DataRowState.Detached AndAlso mEditRow.HasVersion(DataRowVersion.Proposed) Then mEditRow.EndEdit()
                mEditRow = Nothing
            End If
        End Sub

        ' Forgets a pending row or edit that the data itself has ended (committed, cancelled, cleared).
        Private Sub CheckPending()
            If mNewRow IsNot Nothing AndAlso Not mNewRow.IsNew Then mNewRow = Nothing
            If mEditRow IsNot Nothing Then
                If mEditRow.RowState = DataRowState.Detached OrElse mEditRow.RowState = DataRowState.Deleted _
                   OrElse Not mEditRow.HasVersion(DataRowVersion.Proposed) Then mEditRow = Nothing
            End If
        End Sub
#End Region

#Region "Rows, position and cell values"
        ' Data rows: the view's rows (without the blank add-new line, and without the pending new
        ' row except while OnAddNew runs: its row limits count the row being added) or the stored rows.
        Public ReadOnly Property RowCount() As Integer
            Get
                CheckPending()
                If mView IsNot Nothing Then Return mView.Count - If(mNewRow IsNot Nothing AndAlso Not mInAddNew, 1, 0)
                If mUnbound Then Return mStore.Count
                Return 0
            End Get
        End Property

        ' Rows that hold data, the pending new row included.
        Private ReadOnly Property DataRowsShown() As Integer
            Get
                If mView IsNot Nothing Then Return mView.Count
                If mUnbound Then Return mStore.Count
                Return 0
            End Get
        End Property

        ' Lines in the inner grid: the data rows and, when adding is allowed and no row is
        ' pending, the blank add-new line.
        Private ReadOnly Property LinesShown() As Integer
            Get
                If mView IsNot Nothing Then Return mView.Count + If(mAllowAddNew AndAlso mNewRow Is Nothing, 1, 0)
                If mUnbound Then Return mStore.Count
                Return 0
            End Get
        End Property

        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                CheckPending()
                EndGridEdit()
                CommitRow()
                Dim last As Integer = LinesShown - 1
                If value > last Then value = last
                If value < 0 Then value = 0
                Dim lastRow As Integer = mRow
                mRow = value
                SyncCurrentCell()
                If lastRow <> mRow Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs(lastRow, mCol))
            End Set
        End Property

        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= mColumns.Count Then Return
                EndGridEdit()
                Dim lastCol As Integer = mCol
                mCol = value
                SyncCurrentCell()
                If lastCol <> mCol Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs(mRow, lastCol))
            End Set
        End Property

        ' The current row, used only as a row index for Item().
        Public ReadOnly Property Bookmark() As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property AddNewMode() As AddNewModeEnum
            Get
                CheckPending()
                If mNewRow IsNot Nothing Then Return AddNewModeEnum.AddNewPending
                If mView IsNot Nothing AndAlso mAllowAddNew AndAlso mRow >= RowCount Then Return AddNewModeEnum.AddNewCurrent
                Return AddNewModeEnum.NoAddNew
            End Get
        End Property

        ' The raw value (DBNull for null) of a row, row first. Writes go straight to the data.
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                CheckPending()
                Return GetCellValue(row, col)
            End Get
            Set(ByVal value As Object)
                CheckPending()
                WriteCell(row, col, value, False)
            End Set
        End Property

        Default Public Property Item(ByVal row As Integer, ByVal columnName As String) As Object
            Get
                Return Item(row, mColumns.IndexOf(columnName))
            End Get
            Set(ByVal value As Object)
                Item(row, mColumns.IndexOf(columnName)) = value
            End Set
        End Property

        Private Function RowView(ByVal row As Integer) As DataRowView
            If mView Is Nothing OrElse row < 0 OrElse row >= mView.Count Then Return Nothing
            Return mView(row)
        End Function

        Private Function IsBound(ByVal column As C1DataColumn) As Boolean
            Return mView IsNot Nothing AndAlso column.DataField <> "" AndAlso mView.Table IsNot Nothing _
                AndAlso mView.Table.Columns.Contains(column.DataField)
        End Function

        Private Function HasDataRow(ByVal row As Integer) As Boolean
            Return row >= 0 AndAlso row < DataRowsShown
        End Function

        Private Function StoreRow(ByVal row As Integer) As Object()
            Dim a As Object() = mStore(row)
            If a.Length < mColumns.Count Then
                ReDim Preserve a(mColumns.Count - 1)
                mStore(row) = a
            End If
            Return a
        End Function

        Private Function GetCellValue(ByVal row As Integer, ByVal col As Integer) As Object
            If col < 0 OrElse col >= mColumns.Count OrElse Not HasDataRow(row) Then Return Nothing
            Dim column As C1DataColumn = mColumns(col)
            If mView IsNot Nothing Then
                Dim rv As DataRowView = RowView(row)
                If IsBound(column) Then Return rv.Row(column.DataField)
                If rv.IsNew Then Return Nothing
                Return Fetch(row, col)
            End If
            Return StoreRow(row)(col)
        End Function

        Private Function Fetch(ByVal row As Integer, ByVal col As Integer) As Object
            Dim e As New UnboundColumnFetchEventArgs(row, col)
            RaiseEvent UnboundColumnFetch(Me, e)
            Return e.Value
        End Function

        Private Shared Function ForColumn(ByVal dc As DataColumn, ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc.DataType IsNot GetType(String) Then Return DBNull.Value
            Return value
        End Function

        ' Writes one value. buffered: into the current row's edit buffer (committed later);
        ' otherwise at once.
        Private Sub WriteCell(ByVal row As Integer, ByVal col As Integer, ByVal value As Object, ByVal buffered As Boolean)
            If col < 0 OrElse col >= mColumns.Count OrElse Not HasDataRow(row) Then Return
            Dim column As C1DataColumn = mColumns(col)
            If mView IsNot Nothing Then
                If Not IsBound(column) Then Return
                Dim rv As DataRowView = RowView(row)
                Dim dr As DataRow = rv.Row
                Dim dc As DataColumn = dr.Table.Columns(column.DataField)
                If rv.IsNew Then
                    dr(dc) = ForColumn(dc, value)
                ElseIf buffered Then
                    If mEditRow IsNot Nothing AndAlso mEditRow IsNot dr Then CommitRow()
                    If Not dr.HasVersion(DataRowVersion.Proposed) Then dr.BeginEdit()
                    mEditRow = dr
                    dr(dc) = ForColumn(dc, value)
                Else
                    dr(dc) = ForColumn(dc, value)
                    If dr Is mEditRow Then CommitRow()
                End If
            Else
                StoreRow(row)(col) = value
            End If
            RequestRefresh()
        End Sub

        ' Columns(i).Value: the current row's value; while the column's update events run, the
        ' value being edited.
        Private Function GetColumnValue(ByVal column As C1DataColumn) As Object Implements IColumnOwner.GetColumnValue
            CheckPending()
            If mInColUpdate AndAlso column.Index = mColUpdateCol Then Return mColValue
            If Not HasDataRow(mRow) Then Return DBNull.Value
            Return GetCellValue(mRow, column.Index)
        End Function

        Private Sub SetColumnValue(ByVal column As C1DataColumn, ByVal value As Object) Implements IColumnOwner.SetColumnValue
            CheckPending()
            If mInColUpdate AndAlso column.Index = mColUpdateCol Then
                mColValue = value
                If mAfterPhase Then WriteCell(mRow, column.Index, value, True)
                Return
            End If
            WriteCell(mRow, column.Index, value, True)
        End Sub

        Private ReadOnly Property DefaultColumnVisible() As Boolean Implements IColumnOwner.DefaultColumnVisible
            Get
                Return False
            End Get
        End Property

        Private Sub LayoutChanged() Implements IColumnOwner.LayoutChanged
            RequestRefresh()
        End Sub
#End Region

#Region "Commit, add-new, delete"
        ' Ends the inner cell edit (raising the column update events), then commits the row.
        Public Sub UpdateData()
            CheckPending()
            EndGridEdit()
            CommitRow()
            RefreshNow()
        End Sub

        Public Shadows Sub Update()
            CheckPending()
            EndGridEdit()
            CommitRow()
            RefreshNow()
            MyBase.Update()
        End Sub

        Public Sub Delete()
            CheckPending()
            If mGrid.IsCurrentCellInEditMode Then mGrid.CancelEdit()
            If mView IsNot Nothing Then
                If mNewRow IsNot Nothing AndAlso mRow >= RowCount Then
                    CancelNewRow()
                    Return
                End If
                Dim rv As DataRowView = RowView(mRow)
                If rv Is Nothing Then Return
                If mEditRow IsNot Nothing AndAlso mEditRow Is rv.Row Then
                    mEditRow.EndEdit()
                    mEditRow = Nothing
                End If
                rv.Delete()
            ElseIf mUnbound Then
                If mRow < 0 OrElse mRow >= mStore.Count Then Return
                mStore.RemoveAt(mRow)
            End If
            If mRow >= RowCount Then mRow = Math.Max(0, RowCount - 1)
            RefreshNow()
        End Sub

        Private Sub EndGridEdit()
            If mGrid.IsCurrentCellInEditMode AndAlso Not mInColUpdate Then mGrid.EndEdit()
        End Sub

        ' Commits the pending new row or the current row's edit to the data.
        Private Sub CommitRow()
            CheckPending()
            If mInAddNew Then Return
            If mNewRow IsNot Nothing Then
                Dim dr As DataRow = mNewRow.Row
                mNewRow.EndEdit()
                mNewRow = Nothing
                If mEditRow Is dr Then mEditRow = Nothing
                Dim i As Integer = IndexOfRow(dr)
                If i >= 0 Then mRow = i
                RequestRefresh()
                RaiseEvent AfterInsert(Me, EventArgs.Empty)
                RaiseEvent AfterUpdate(Me, EventArgs.Empty)
            ElseIf mEditRow IsNot Nothing Then
                Dim dr As DataRow = mEditRow
                mEditRow = Nothing
                dr.EndEdit()
                Dim i As Integer = IndexOfRow(dr)
                If i >= 0 Then mRow = i
                RequestRefresh()
                RaiseEvent AfterUpdate(Me, EventArgs.Empty)
            End If
        End Sub

        ' For commits the user causes: a row the data refuses is dropped with a message.
        Private Sub CommitRowByUser()
            Try
                CommitRow()
            Catch ex As Exception
                If mNewRow IsNot Nothing Then CancelNewRow()
                If mEditRow IsNot Nothing Then
                    If mEditRow.HasVersion(DataRowVersion.Proposed) Then mEditRow.CancelEdit()
                    mEditRow = Nothing
                End If
                MessageBox.Show(ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        Private Function IndexOfRow(ByVal dr As DataRow) As Integer
            If mView Is Nothing Then Return -1
            For i As Integer = 0 To mView.Count - 1
                If mView(i).Row Is dr Then Return i
            Next
            Return -1
        End Function

        ' The user starts typing on the blank line: a detached row becomes the current row and
        ' OnAddNew lets the program fill it.
        Private Function BeginAddNew() As Boolean
            If mView Is Nothing OrElse Not mAllowAddNew OrElse mNewRow IsNot Nothing Then Return False
            CommitRow()
            mNewRow = mView.AddNew()
            mRow = mView.Count - 1
            mInAddNew = True
            Try
                RaiseEvent OnAddNew(Me, EventArgs.Empty)
            Finally
                mInAddNew = False
            End Try
            Return True
        End Function

        Private Sub CancelNewRow()
            If mNewRow IsNot Nothing Then
                If mNewRow.IsNew Then mNewRow.CancelEdit()
                mNewRow = Nothing
            End If
            If mRow > LinesShown - 1 Then mRow = Math.Max(0, LinesShown - 1)
            RefreshNow()
        End Sub

        ' Runs BeforeColUpdate, stores the value in the row's edit buffer and runs AfterColUpdate.
        ' False: cancelled (the edit stays open).
        Private Function RunColUpdate(ByVal col As Integer, ByVal newValue As Object) As Boolean
            mInColUpdate = True
            mAfterPhase = False
            mColUpdateCol = col
            mColValue = newValue
            Try
                Dim bu As New BeforeColUpdateEventArgs(col, mOldValue)
                RaiseEvent BeforeColUpdate(Me, bu)
                If bu.Cancel Then Return False
                Try
                    WriteCell(mRow, col, mColValue, True)
                Catch ex As ArgumentException
                    ' The field cannot hold what was typed (text in a number field).
                    Return False
                Catch ex As FormatException
                    Return False
                Catch ex As InvalidCastException
                    Return False
                End Try
                mAfterPhase = True
                RaiseEvent AfterColUpdate(Me, New ColEventArgs(col))
                Return True
            Finally
                mInColUpdate = False
                mAfterPhase = False
                mColUpdateCol = -1
                mColValue = Nothing
            End Try
        End Function
#End Region

#Region "Inner grid events"
        Private Sub mGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mGrid.CurrentCellChanged
            If mSyncing Then Return
            Dim cc As DataGridViewCell = mGrid.CurrentCell
            If cc Is Nothing Then Return
            If cc.RowIndex = mRow AndAlso cc.ColumnIndex = mCol Then Return
            Dim lastRow As Integer = mRow
            Dim lastCol As Integer = mCol
            If cc.RowIndex <> mRow Then CommitRowByUser()
            mRow = cc.RowIndex
            mCol = cc.ColumnIndex
            RaiseEvent RowColChange(Me, New RowColChangeEventArgs(lastRow, lastCol))
        End Sub

        Private Sub mGrid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles mGrid.CellBeginEdit
            Dim key As Char = mGrid.LastKeyChar
            mGrid.LastKeyChar = ChrW(0)
            If mSyncing OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mColumns.Count Then
                e.Cancel = True
                Return
            End If
            Dim r As Integer = e.RowIndex
            Dim c As Integer = e.ColumnIndex
            mRow = r
            mCol = c
            Dim column As C1DataColumn = mColumns(c)
            If column.Display.Locked Then
                e.Cancel = True
                Return
            End If
            If Not PrepareRowForEdit(r) Then
                e.Cancel = True
                Return
            End If
            mOldValue = GetCellValue(mRow, c)
            Dim be As New BeforeColEditEventArgs(c, key)
            RaiseEvent BeforeColEdit(Me, be)
            If be.Cancel Then
                e.Cancel = True
                Return
            End If
            mEditCol = c
            mEditGridRow = mRow
            ShowValue(mGrid.Rows(mRow).Cells(c), column, GetCellValue(mRow, c))
            mEditStart = mGrid.Rows(mRow).Cells(c).Value
        End Sub

        ' The blank line becomes the pending new row; other lines must hold data.
        Private Function PrepareRowForEdit(ByVal r As Integer) As Boolean
            If mView IsNot Nothing AndAlso mNewRow Is Nothing AndAlso r >= mView.Count Then
                If Not BeginAddNew() Then Return False
                FillRow(mRow)
                Return True
            End If
            Return HasDataRow(r)
        End Function

        Private Sub mGrid_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles mGrid.CellValidating
            If mSyncing OrElse e.ColumnIndex <> mEditCol OrElse e.RowIndex <> mEditGridRow OrElse Not mGrid.IsCurrentCellInEditMode Then Return
            Dim text As String = If(e.FormattedValue Is Nothing, "", e.FormattedValue.ToString())
            If text = Convert.ToString(mEditStart) Then Return
            If Not RunColUpdate(e.ColumnIndex, text) Then e.Cancel = True
        End Sub

        Private Sub mGrid_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles mGrid.CellEndEdit
            mEditCol = -1
            mEditGridRow = -1
            If e.RowIndex >= 0 AndAlso e.RowIndex < mGrid.Rows.Count Then FillRow(e.RowIndex)
            RequestRefresh()
        End Sub

        Private Sub mGrid_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles mGrid.CellContentClick
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mColumns.Count Then Return
            If mColumns(e.ColumnIndex).ValueItems.Presentation = PresentationEnum.CheckBox Then ToggleCheck(e.ColumnIndex)
        End Sub

        ' A check-box cell: a click or Space toggles it, as an edit of that cell.
        Private Sub ToggleCheck(ByVal c As Integer)
            If Not Enabled OrElse mColumns(c).Display.Locked Then Return
            If Not PrepareRowForEdit(mRow) Then Return
            mOldValue = GetCellValue(mRow, c)
            Dim be As New BeforeColEditEventArgs(c, ChrW(0))
            RaiseEvent BeforeColEdit(Me, be)
            If be.Cancel Then Return
            RunColUpdate(c, Not AsBoolean(GetCellValue(mRow, c)))
            If mRow < mGrid.Rows.Count Then FillRow(mRow)
            RequestRefresh()
        End Sub

        Private Shared Function AsBoolean(ByVal v As Object) As Boolean
            If v Is Nothing OrElse v Is DBNull.Value Then Return False
            Try
                Return CBool(v)
            Catch ex As InvalidCastException
                Return False
            End Try
        End Function

        Private Sub mGrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles mGrid.EditingControlShowing
            If e.Control IsNot mHookedEditor Then
                If mHookedEditor IsNot Nothing Then
                    RemoveHandler mHookedEditor.KeyPress, AddressOf Editor_KeyPress
                    RemoveHandler mHookedEditor.KeyDown, AddressOf Editor_KeyDown
                End If
                mHookedEditor = e.Control
                AddHandler mHookedEditor.KeyPress, AddressOf Editor_KeyPress
                AddHandler mHookedEditor.KeyDown, AddressOf Editor_KeyDown
            End If
        End Sub

        Private Sub Editor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            ForwardKeyPress(e)
        End Sub

        ' Keys that end the edit reach the editing box itself under Mono; they are dealt with here.
        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            mGrid.SwallowChar = ChrW(0)
            Dim done As Boolean = False
            Select Case e.KeyData
                Case Keys.Enter
                    done = HandleEnter()
                Case Keys.Escape
                    mGrid.CancelEdit()
                    EndEditKeepFocus()
                    done = True
                Case Keys.Tab, Keys.Shift Or Keys.Tab
                    If EndEditKeepFocus() Then
                        If e.Shift Then MovePrevious() Else MoveNext(True)
                    End If
                    done = True
                Case Keys.Up, Keys.Down
                    If EndEditKeepFocus() AndAlso mGrid.CurrentCell IsNot Nothing Then
                        SetGridCurrent(mGrid.CurrentCell.RowIndex + If(e.KeyCode = Keys.Up, -1, 1), mGrid.CurrentCell.ColumnIndex)
                    End If
                    done = True
            End Select
            If done Then
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End Sub

        Private Sub mGrid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles mGrid.KeyPress
            ' While a cell is edited the editing box raises it.
            If mGrid.IsCurrentCellInEditMode Then Return
            ForwardKeyPress(e)
        End Sub

        Private Sub ForwardKeyPress(ByVal e As KeyPressEventArgs)
            If mGrid.SwallowChar <> ChrW(0) AndAlso e.KeyChar = mGrid.SwallowChar Then
                mGrid.SwallowChar = ChrW(0)
                e.Handled = True
                Return
            End If
            OnKeyPress(e)
        End Sub

        ' The program's handler may close its screen: it runs once the inner grid has done with the click.
        Private Sub mGrid_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles mGrid.DoubleClick
            BeginInvoke(New Action(Of EventArgs)(AddressOf PostedDoubleClick), e)
        End Sub

        Private Sub PostedDoubleClick(ByVal e As EventArgs)
            If IsDisposed Then Return
            ' As in PostedRefresh: Mono's BeginInvoke would drop the handler's exception silently.
            Try
                OnDoubleClick(e)
            Catch ex As Exception
                Application.OnThreadException(ex)
            End Try
        End Sub

        Private Sub mGrid_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles mGrid.Leave
            EndGridEdit()
            CommitRowByUser()
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            EndGridEdit()
            CommitRowByUser()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            mGrid.Focus()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            mDirty = True
            mRefreshPosted = False
            RequestRefresh()
        End Sub

        Private Function HandleGridKey(ByVal keyData As Keys) As Boolean Implements IInnerGridHost.HandleGridKey
            Select Case keyData
                Case Keys.Enter
                    Return HandleEnter()
                Case Keys.Escape
                    If Not mGrid.IsCurrentCellInEditMode AndAlso mNewRow IsNot Nothing Then
                        mGrid.SwallowChar = ChrW(27)
                        CancelNewRow()
                        Return True
                    End If
                Case Keys.F4, Keys.Alt Or Keys.Down
                    If mCol >= 0 AndAlso mCol < mColumns.Count AndAlso mColumns(mCol).DropDown IsNot Nothing Then
                        OpenDropDown()
                        Return True
                    End If
                Case Keys.Space
                    If Not mGrid.IsCurrentCellInEditMode AndAlso mCol >= 0 AndAlso mCol < mColumns.Count _
                       AndAlso mColumns(mCol).ValueItems.Presentation = PresentationEnum.CheckBox Then
                        mGrid.SwallowChar = " "c
                        ToggleCheck(mCol)
                        Return True
                    End If
            End Select
            Return False
        End Function

        ' Enter: KeyPress first (the program may move the focus away), then the edit ends and the
        ' cell pointer moves right, wrapping to the next row.
        Private Function HandleEnter() As Boolean
            Dim kp As New KeyPressEventArgs(ChrW(13))
            mGrid.SwallowChar = ChrW(13)
            OnKeyPress(kp)
            If kp.Handled OrElse Not ContainsFocus Then Return True
            If mGrid.IsCurrentCellInEditMode Then
                If Not EndEditKeepFocus() Then Return True
            End If
            MoveNext()
            Return True
        End Function

        ' Ends the edit from a key; the focus stays in the grid (the editing box goes away).
        Private Function EndEditKeepFocus() As Boolean
            Dim ok As Boolean = mGrid.EndEdit()
            If Not mGrid.Focused Then mGrid.Focus()
            Return ok
        End Function

        ' The next visible cell to the right, wrapping to the next row (WrapCellPointer, or always
        ' for Tab). Tab past the last cell leaves the grid.
        Private Sub MoveNext(Optional ByVal byTab As Boolean = False)
            Dim cc As DataGridViewCell = mGrid.CurrentCell
            If cc Is Nothing Then Return
            Dim r As Integer = cc.RowIndex
            For c As Integer = cc.ColumnIndex + 1 To mGrid.Columns.Count - 1
                If mGrid.Columns(c).Visible Then
                    SetGridCurrent(r, c)
                    Return
                End If
            Next
            If Not (mWrapCellPointer OrElse byTab) Then Return
            If r + 1 >= mGrid.Rows.Count Then
                ' A new row just committed brings the blank line back below it.
                If mNewRow IsNot Nothing Then CommitRowByUser()
                RefreshNow()
            End If
            If r + 1 < mGrid.Rows.Count Then
                SetGridCurrent(r + 1, FirstVisibleColumn())
            ElseIf byTab AndAlso Parent IsNot Nothing Then
                Parent.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Private Sub MovePrevious()
            Dim cc As DataGridViewCell = mGrid.CurrentCell
            If cc Is Nothing Then Return
            For c As Integer = cc.ColumnIndex - 1 To 0 Step -1
                If mGrid.Columns(c).Visible Then
                    SetGridCurrent(cc.RowIndex, c)
                    Return
                End If
            Next
            If cc.RowIndex > 0 Then
                For c As Integer = mGrid.Columns.Count - 1 To 0 Step -1
                    If mGrid.Columns(c).Visible Then
                        SetGridCurrent(cc.RowIndex - 1, c)
                        Return
                    End If
                Next
            End If
        End Sub

        Private Sub SetGridCurrent(ByVal r As Integer, ByVal c As Integer)
            If r < 0 OrElse c < 0 OrElse r >= mGrid.Rows.Count Then Return
            Try
                mGrid.CurrentCell = mGrid.Rows(r).Cells(c)
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Private Function FirstVisibleColumn() As Integer
            For c As Integer = 0 To mGrid.Columns.Count - 1
                If mGrid.Columns(c).Visible Then Return c
            Next
            Return -1
        End Function

        Private Sub mGrid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles mGrid.CellFormatting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mColumns.Count Then Return
            Dim st As Style = mColumns(e.ColumnIndex).Display.Style
            If st.BackColor <> Color.Empty Then
                e.CellStyle.BackColor = st.BackColor
            ElseIf mAlternatingRows AndAlso e.RowIndex Mod 2 = 1 AndAlso mEvenRowStyle.BackColor <> Color.Empty Then
                e.CellStyle.BackColor = mEvenRowStyle.BackColor
            End If
            If st.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = st.ForeColor
            If TypeOf mGrid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
            Select Case st.HorizontalAlignment
                Case AlignHorzEnum.Near
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case AlignHorzEnum.Center
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case AlignHorzEnum.Far
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case Else
                    Dim numeric As Boolean = TypeOf mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag Is Boolean _
                        AndAlso CBool(mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag)
                    e.CellStyle.Alignment = If(numeric, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft)
            End Select
        End Sub

        ' The current cell of a dropdown column shows a button.
        Private Sub mGrid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles mGrid.CellPainting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mColumns.Count Then Return
            If mColumns(e.ColumnIndex).DropDown Is Nothing OrElse mColumns(e.ColumnIndex).Display.Locked Then Return
            Dim cc As DataGridViewCell = mGrid.CurrentCell
            If cc Is Nothing OrElse cc.RowIndex <> e.RowIndex OrElse cc.ColumnIndex <> e.ColumnIndex Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim b As Rectangle = DropButtonRect(e.CellBounds)
            ControlPaint.DrawComboButton(e.Graphics, b, ButtonState.Normal)
            e.Handled = True
        End Sub

        Private Shared Function DropButtonRect(ByVal cell As Rectangle) As Rectangle
            Dim w As Integer = Math.Min(16, cell.Width)
            Return New Rectangle(cell.Right - w - 1, cell.Top + 1, w, cell.Height - 3)
        End Function

        Private Sub mGrid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles mGrid.CellMouseClick
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mColumns.Count Then Return
            If mColumns(e.ColumnIndex).DropDown Is Nothing Then Return
            Dim cellRect As Rectangle = mGrid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            If e.X >= cellRect.Width - 18 AndAlso e.RowIndex = mRow AndAlso e.ColumnIndex = mCol Then OpenDropDown()
        End Sub
#End Region

#Region "Dropdown columns"
        Private Sub OpenDropDown()
            If Not Enabled OrElse mCol < 0 OrElse mCol >= mColumns.Count Then Return
            Dim column As C1DataColumn = mColumns(mCol)
            If column.DropDown Is Nothing OrElse column.Display.Locked Then Return
            EndGridEdit()
            If mRow >= mGrid.Rows.Count Then Return
            Dim rect As Rectangle = mGrid.GetCellDisplayRectangle(mCol, mRow, False)
            column.DropDown.ShowList(Me, mCol, mGrid.RectangleToScreen(rect), GetCellValue(mRow, mCol))
        End Sub

        ' A row picked in the dropdown: its first column's value is entered in the cell, as if typed.
        Friend Sub DropDownPicked(ByVal col As Integer, ByVal value As Object)
            mGrid.Focus()
            If col <> mCol OrElse Not PrepareRowForEdit(mRow) Then Return
            mOldValue = GetCellValue(mRow, col)
            Dim be As New BeforeColEditEventArgs(col, ChrW(0))
            RaiseEvent BeforeColEdit(Me, be)
            If be.Cancel Then Return
            If Convert.ToString(value) <> Convert.ToString(GetCellValue(mRow, col)) Then RunColUpdate(col, value)
            RefreshNow()
        End Sub
#End Region

#Region "Display"
        Private Sub RequestRefresh()
            mDirty = True
            If mRefreshPosted OrElse Not IsHandleCreated Then Return
            mRefreshPosted = True
            Try
                BeginInvoke(New MethodInvoker(AddressOf PostedRefresh))
            Catch ex As InvalidOperationException
                mRefreshPosted = False
            End Try
        End Sub

        Private Sub PostedRefresh()
            mRefreshPosted = False
            ' A handler's exception (UnboundColumnFetch) goes where an event's exception would go;
            ' Mono's BeginInvoke would otherwise drop it silently.
            Try
                If mDirty Then RefreshNow()
            Catch ex As Exception
                Application.OnThreadException(ex)
            End Try
        End Sub

        ' Brings the inner grid in line with the columns and the data.
        Private Sub RefreshNow()
            If mGrid.IsCurrentCellInEditMode OrElse mInColUpdate OrElse mInAddNew Then
                mDirty = True
                Return
            End If
            CheckPending()
            mDirty = False
            mSyncing = True
            Try
                SyncColumns()
                SyncRows()
                For r As Integer = 0 To mGrid.Rows.Count - 1
                    FillRow(r)
                Next
            Finally
                mSyncing = False
            End Try
            If mRow > LinesShown - 1 Then mRow = Math.Max(0, LinesShown - 1)
            SyncCurrentCell()
            mGrid.Invalidate()
        End Sub

        Private Sub SyncColumns()
            For i As Integer = 0 To mColumns.Count - 1
                Dim column As C1DataColumn = mColumns(i)
                Dim wantCheck As Boolean = column.ValueItems.Presentation = PresentationEnum.CheckBox
                Dim gc As DataGridViewColumn = If(i < mGrid.Columns.Count, mGrid.Columns(i), Nothing)
                If gc Is Nothing OrElse (TypeOf gc Is DataGridViewCheckBoxColumn) <> wantCheck Then
                    Dim nc As DataGridViewColumn
                    If wantCheck Then
                        nc = New DataGridViewCheckBoxColumn()
                        nc.ReadOnly = True
                    Else
                        nc = New DataGridViewTextBoxColumn() With {.CellTemplate = New TextCell()}
                    End If
                    nc.SortMode = DataGridViewColumnSortMode.NotSortable
                    nc.MinimumWidth = 2
                    If gc Is Nothing Then
                        mGrid.Columns.Add(nc)
                    Else
                        mGrid.Columns.RemoveAt(i)
                        mGrid.Columns.Insert(i, nc)
                    End If
                    gc = nc
                End If
                Dim d As C1DisplayColumn = column.Display
                If gc.HeaderText <> column.Caption Then gc.HeaderText = column.Caption
                If gc.Visible <> d.Visible Then gc.Visible = d.Visible
                If d.Width >= 2 AndAlso gc.Width <> d.Width Then gc.Width = d.Width
                If Not wantCheck Then gc.ReadOnly = d.Locked
                gc.Resizable = If(d.AllowSizing, DataGridViewTriState.True, DataGridViewTriState.False)
                If d.HeadingStyle.ForeColor <> Color.Empty Then gc.HeaderCell.Style.ForeColor = d.HeadingStyle.ForeColor
                Select Case d.HeadingStyle.HorizontalAlignment
                    Case AlignHorzEnum.Near
                        gc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case AlignHorzEnum.Center
                        gc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case AlignHorzEnum.Far
                        gc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
            Next
            Do While mGrid.Columns.Count > mColumns.Count
                mGrid.Columns.RemoveAt(mGrid.Columns.Count - 1)
            Loop
        End Sub

        Private Sub SyncRows()
            If mGrid.Columns.Count = 0 Then Return
            Dim want As Integer = LinesShown
            If mGrid.Rows.Count > want Then
                If mGrid.CurrentCell IsNot Nothing AndAlso mGrid.CurrentCell.RowIndex >= want Then mGrid.CurrentCell = Nothing
                If want = 0 Then
                    mGrid.Rows.Clear()
                Else
                    Do While mGrid.Rows.Count > want
                        mGrid.Rows.RemoveAt(mGrid.Rows.Count - 1)
                    Loop
                End If
            End If
            If mGrid.Rows.Count < want Then mGrid.Rows.Add(want - mGrid.Rows.Count)
        End Sub

        ' Shows one line: raw values (translated through ValueItems), fetched values for the
        ' visible unbound columns, blanks on the add-new line.
        Private Sub FillRow(ByVal r As Integer)
            If r < 0 OrElse r >= mGrid.Rows.Count Then Return
            Dim isData As Boolean = HasDataRow(r)
            Dim rv As DataRowView = Nothing
            If isData AndAlso mView IsNot Nothing Then rv = RowView(r)
            Dim cells As DataGridViewCellCollection = mGrid.Rows(r).Cells
            For c As Integer = 0 To Math.Min(mColumns.Count, cells.Count) - 1
                Dim column As C1DataColumn = mColumns(c)
                If Not column.Display.Visible Then Continue For
                If r = mEditGridRow AndAlso c = mEditCol AndAlso mGrid.IsCurrentCellInEditMode Then Continue For
                Dim raw As Object = Nothing
                If isData Then
                    If rv IsNot Nothing Then
                        If IsBound(column) Then
                            raw = rv.Row(column.DataField)
                        ElseIf Not rv.IsNew Then
                            raw = Fetch(r, c)
                        End If
                    ElseIf mUnbound Then
                        raw = StoreRow(r)(c)
                    End If
                End If
                ShowValue(cells(c), column, raw)
            Next
        End Sub

        Private Shared Sub ShowValue(ByVal cell As DataGridViewCell, ByVal column As C1DataColumn, ByVal raw As Object)
            Dim v As Object
            If TypeOf cell Is DataGridViewCheckBoxCell Then
                v = AsBoolean(raw)
            Else
                v = column.DisplayText(raw)
                Dim numeric As Boolean = raw IsNot Nothing AndAlso Not TypeOf raw Is String AndAlso Not TypeOf raw Is Boolean _
                    AndAlso Not TypeOf raw Is DBNull AndAlso IsNumeric(raw)
                If Not Equals(cell.Tag, numeric) Then cell.Tag = numeric
            End If
            If Not Equals(cell.Value, v) Then cell.Value = v
        End Sub

        Private Sub SyncCurrentCell()
            If mGrid.IsCurrentCellInEditMode OrElse mGrid.Rows.Count = 0 Then Return
            Dim r As Integer = Math.Min(Math.Max(mRow, 0), mGrid.Rows.Count - 1)
            Dim c As Integer = mCol
            If c < 0 OrElse c >= mGrid.Columns.Count OrElse Not mGrid.Columns(c).Visible Then c = FirstVisibleColumn()
            If c < 0 Then Return
            mCol = c
            Dim cc As DataGridViewCell = mGrid.CurrentCell
            If cc IsNot Nothing AndAlso cc.RowIndex = r AndAlso cc.ColumnIndex = c Then Return
            mSyncing = True
            Try
                mGrid.CurrentCell = mGrid.Rows(r).Cells(c)
            Catch ex As InvalidOperationException
            Finally
                mSyncing = False
            End Try
        End Sub
#End Region

    End Class

End Namespace
