' Stand-in for ComponentOne True DBGrid (C1.Win.C1TrueDBGrid), written for this build:
' columns, value items, splits, display columns, styles and the designer-only helper objects.
Option Strict Off

Imports System.ComponentModel

Namespace C1.Win.C1TrueDBGrid

    ' What a grid or a dropdown offers to its columns.
    Friend Interface IColumnOwner
        Function GetColumnValue(ByVal column As C1DataColumn) As Object
        Sub SetColumnValue(ByVal column As C1DataColumn, ByVal value As Object)
        Sub LayoutChanged()
        ReadOnly Property DefaultColumnVisible() As Boolean
    End Interface

    Public Class C1DataColumn
        Friend Owner As IColumnOwner
        Friend Index As Integer = -1
        Friend ReadOnly Display As C1DisplayColumn
        Private mCaption As String = ""
        Private mDataField As String = ""
        Private mDataType As Type = GetType(String)
        Private ReadOnly mValueItems As ValueItems
        Private mDropDown As C1TrueDBDropdown
        Private mDataChanged As Boolean

        Public Sub New()
            Display = New C1DisplayColumn(Me)
            mValueItems = New ValueItems(Me)
        End Sub

        Public Sub New(ByVal caption As String, ByVal dataType As Type)
            Me.New()
            mCaption = If(caption, "")
            If dataType IsNot Nothing Then mDataType = dataType
        End Sub

        Public Property Caption() As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property DataField() As String
            Get
                Return mDataField
            End Get
            Set(ByVal value As String)
                mDataField = If(value, "")
                Changed()
            End Set
        End Property

        Public ReadOnly Property DataType() As Type
            Get
                Return mDataType
            End Get
        End Property

        ' The current row's value (see the owner for what "current" means while editing).
        Public Property Value() As Object
            Get
                If Owner Is Nothing Then Return DBNull.Value
                Return Owner.GetColumnValue(Me)
            End Get
            Set(ByVal value As Object)
                If Owner IsNot Nothing Then Owner.SetColumnValue(Me, value)
            End Set
        End Property

        Public ReadOnly Property ValueItems() As ValueItems
            Get
                Return mValueItems
            End Get
        End Property

        Public Property DataChanged() As Boolean
            Get
                Return mDataChanged
            End Get
            Set(ByVal value As Boolean)
                mDataChanged = value
            End Set
        End Property

        Public Property DropDown() As C1TrueDBDropdown
            Get
                Return mDropDown
            End Get
            Set(ByVal value As C1TrueDBDropdown)
                mDropDown = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.LayoutChanged()
        End Sub

        ' The text shown for a raw value: the matching value item when Translate is on.
        Friend Function DisplayText(ByVal raw As Object) As String
            If raw Is Nothing OrElse raw Is DBNull.Value Then Return ""
            Dim s As String = Convert.ToString(raw)
            If mValueItems.Translate Then
                For Each vi As ValueItem In mValueItems.Values.Items
                    If String.Equals(vi.Value, s, StringComparison.OrdinalIgnoreCase) Then
                        Return Convert.ToString(vi.DisplayValue)
                    End If
                Next
            End If
            Return s
        End Function
    End Class

    Public Class C1DataColumnCollection

        Private ReadOnly mOwner As IColumnOwner
        Private ReadOnly mList As New List(Of C1DataColumn)

        Friend Sub New(ByVal owner As IColumnOwner)
            mOwner = owner
        End Sub

        Public Function Add(ByVal column As C1DataColumn) As Integer
            column.Owner = mOwner
            column.Index = mList.Count
            column.Display.Visible = mOwner.DefaultColumnVisible
            mList.Add(column)
            mOwner.LayoutChanged()
            Return column.Index
        End Function

        Public Sub Clear()
            For Each c As C1DataColumn In mList
                c.Owner = Nothing
                c.Index = -1
            Next
            mList.Clear()
            mOwner.LayoutChanged()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As C1DataColumn
            Get
                Return mList(index)
            End Get
        End Property

        ' By caption first, then by data field.
        Default Public ReadOnly Property Item(ByVal name As String) As C1DataColumn
            Get
                Dim i As Integer = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("列 """ & name & """ がありません。")
                Return mList(i)
            End Get
        End Property

        Friend Function IndexOf(ByVal name As String) As Integer
            For i As Integer = 0 To mList.Count - 1
                If mList(i).Caption = name Then Return i
            Next
            For i As Integer = 0 To mList.Count - 1
                If mList(i).DataField = name Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class ValueItems
        Private ReadOnly mColumn As C1DataColumn
        Private ReadOnly mValues As ValueItemCollection
        Private mTranslate As Boolean
        Private mPresentation As PresentationEnum = PresentationEnum.Normal

        Friend Sub New(ByVal column As C1DataColumn)
            mColumn = column
            mValues = New ValueItemCollection(column)
        End Sub

        Public ReadOnly Property Values() As ValueItemCollection
            Get
                Return mValues
            End Get
        End Property

        Public Property Translate() As Boolean
            Get
                Return mTranslate
            End Get
            Set(ByVal value As Boolean)
                mTranslate = value
                mColumn.Changed()
            End Set
        End Property

        Public Property Presentation() As PresentationEnum
            Get
                Return mPresentation
            End Get
            Set(ByVal value As PresentationEnum)
                mPresentation = value
                mColumn.Changed()
            End Set
        End Property
    End Class

    Public Class ValueItemCollection

        Private ReadOnly mColumn As C1DataColumn
        Private ReadOnly mList As New List(Of ValueItem)

        Friend Sub New(ByVal column As C1DataColumn)
            mColumn = column
        End Sub

        Public Function Add(ByVal item As ValueItem) As Integer
            mList.Add(item)
            mColumn.Changed()
            Return mList.Count - 1
        End Function

        Friend ReadOnly Property Items() As List(Of ValueItem)
            Get
                Return mList
            End Get
        End Property
    End Class

    Public Class ValueItem
        Private mValue As String = ""
        Private mDisplay As Object = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As String, ByVal displayValue As Object)
            mValue = If(value, "")
            mDisplay = displayValue
        End Sub

        Public Property Value() As String
            Get
                Return mValue
            End Get
            Set(ByVal v As String)
                mValue = If(v, "")
            End Set
        End Property

        Public Property DisplayValue() As Object
            Get
                Return mDisplay
            End Get
            Set(ByVal v As Object)
                mDisplay = v
            End Set
        End Property
    End Class

    Public Class Style
        Private mBackColor As Color = Color.Empty
        Private mForeColor As Color = Color.Empty
        Private mAlign As AlignHorzEnum = AlignHorzEnum.General
        Friend Event Changed As EventHandler

        Public Property BackColor() As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property HorizontalAlignment() As AlignHorzEnum
            Get
                Return mAlign
            End Get
            Set(ByVal value As AlignHorzEnum)
                mAlign = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

    Public Class C1DisplayColumn
        Private ReadOnly mColumn As C1DataColumn
        Private mVisible As Boolean
        Private mWidth As Integer = 60
        Private mLocked As Boolean
        Private mAllowSizing As Boolean = True
        Private WithEvents mStyle As New Style
        Private WithEvents mHeadingStyle As New Style

        Friend Sub New(ByVal column As C1DataColumn)
            mColumn = column
        End Sub

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                mColumn.Changed()
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                mColumn.Changed()
            End Set
        End Property

        Public Property Locked() As Boolean
            Get
                Return mLocked
            End Get
            Set(ByVal value As Boolean)
                mLocked = value
                mColumn.Changed()
            End Set
        End Property

        Public Property AllowSizing() As Boolean
            Get
                Return mAllowSizing
            End Get
            Set(ByVal value As Boolean)
                mAllowSizing = value
                mColumn.Changed()
            End Set
        End Property

        Public ReadOnly Property Style() As Style
            Get
                Return mStyle
            End Get
        End Property

        Public ReadOnly Property HeadingStyle() As Style
            Get
                Return mHeadingStyle
            End Get
        End Property

        Private Sub StyleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mStyle.Changed, mHeadingStyle.Changed
            mColumn.Changed()
        End Sub
    End Class

    Public Class C1DisplayColumnCollection

        Private ReadOnly mColumns As C1DataColumnCollection

        Friend Sub New(ByVal columns As C1DataColumnCollection)
            mColumns = columns
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mColumns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As C1DisplayColumn
            Get
                Return mColumns(index).Display
            End Get
        End Property
    End Class

    Public Class Split
        Private ReadOnly mDisplayColumns As C1DisplayColumnCollection
        Private ReadOnly mRows As SplitRows

        Friend Sub New(ByVal grid As C1TrueDBGrid, ByVal columns As C1DataColumnCollection)
            mDisplayColumns = New C1DisplayColumnCollection(columns)
            mRows = New SplitRows(grid)
        End Sub

        Public ReadOnly Property DisplayColumns() As C1DisplayColumnCollection
            Get
                Return mDisplayColumns
            End Get
        End Property

        Public ReadOnly Property Rows() As SplitRows
            Get
                Return mRows
            End Get
        End Property
    End Class

    ' Split.Rows: only its Count (the data rows, without the add-new line) is used.
    Public Class SplitRows
        Private ReadOnly mGrid As C1TrueDBGrid
        Friend Sub New(ByVal grid As C1TrueDBGrid)
            mGrid = grid
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return mGrid.RowCount
            End Get
        End Property
    End Class

    Public Class SplitCollection
        Private ReadOnly mSplit As Split
        Friend Sub New(ByVal split As Split)
            mSplit = split
        End Sub
        ' Only split 0 exists.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Split
            Get
                ' Any index other than 0 throws here, because this stub holds exactly one split
                ' and gives no way to add another, whereas the real grid can be divided into
                ' several splits.
                If index <> 0 Then Throw New ArgumentOutOfRangeException("index")
                Return mSplit
            End Get
        End Property
    End Class

    Public Class GridScrollBar
        Private mStyle As ScrollBarStyleEnum = ScrollBarStyleEnum.Automatic
        Friend Event Changed As EventHandler
        Public Property Style() As ScrollBarStyleEnum
            Get
                Return mStyle
            End Get
            Set(ByVal value As ScrollBarStyleEnum)
                mStyle = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ' Designer-only objects: accepted and kept, never used for anything.
    Public Class PreviewInfo
        Public Property Caption() As String
        Public Property Location() As Point
        Public Property Size() As Size
        Public Property ZoomFactor() As Double
    End Class

    Public Class PrintInfo
        Public Property PageSettings() As System.Drawing.Printing.PageSettings
    End Class

    Public Class GridLines
        Public Property Color() As Color
        Public Property Style() As LineStyleEnum
    End Class

End Namespace
