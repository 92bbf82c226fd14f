' Stand-in for ComponentOne True DBGrid (C1.Win.C1TrueDBGrid), written for this build:
' the enums, event-argument classes and event delegates the program uses.
Option Strict Off

Namespace C1.Win.C1TrueDBGrid

    Public Enum AddNewModeEnum
        NoAddNew = 0
        None = 0
        AddNewCurrent = 1
        AddNewPending = 2
    End Enum

    Public Enum RowSizingEnum
        None = 0
        AllRows = 1
        IndividualRows = 2
    End Enum

    Public Enum MultiSelectEnum
        None = 0
        [Simple] = 1
        Extended = 2
    End Enum

    Public Enum ScrollBarStyleEnum
        None = 0
        Always = 1
        Automatic = 2
        Classic = 3
    End Enum

    Public Enum AlignHorzEnum
        General = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum LineStyleEnum
        None = 0
        [Single] = 1
        [Double] = 2
    End Enum

    Public Enum PresentationEnum
        Normal = 0
        CheckBox = 1
    End Enum

    Public Class ColEventArgs
        Inherits EventArgs
        Private ReadOnly mCol As Integer
        Public Sub New(ByVal colIndex As Integer)
            mCol = colIndex
        End Sub
        Public ReadOnly Property ColIndex() As Integer
            Get
                Return mCol
            End Get
        End Property
    End Class

    Public Class BeforeColUpdateEventArgs
        Inherits EventArgs
        Private ReadOnly mCol As Integer
        Private ReadOnly mOld As Object
        Public Cancel As Boolean
        Public Sub New(ByVal colIndex As Integer, ByVal oldValue As Object)
            mCol = colIndex
            mOld = oldValue
        End Sub
        Public ReadOnly Property ColIndex() As Integer
            Get
                Return mCol
            End Get
        End Property
        Public ReadOnly Property OldValue() As Object
            Get
                Return mOld
            End Get
        End Property
    End Class

    Public Class BeforeColEditEventArgs
        Inherits EventArgs
        Private ReadOnly mCol As Integer
        Private ReadOnly mKey As Char
        Public Cancel As Boolean
        Public Sub New(ByVal colIndex As Integer, ByVal keyChar As Char)
            mCol = colIndex
            mKey = keyChar
        End Sub
        Public ReadOnly Property ColIndex() As Integer
            Get
                Return mCol
            End Get
        End Property
        Public ReadOnly Property KeyChar() As Char
            Get
                Return mKey
            End Get
        End Property
    End Class

    Public Class RowColChangeEventArgs
        Inherits EventArgs
        Private ReadOnly mLastRow As Integer
        Private ReadOnly mLastCol As Integer
        Public Sub New(ByVal lastRow As Integer, ByVal lastCol As Integer)
            mLastRow = lastRow
            mLastCol = lastCol
        End Sub
        Public ReadOnly Property LastRow() As Integer
            Get
                Return mLastRow
            End Get
        End Property
        Public ReadOnly Property LastCol() As Integer
            Get
                Return mLastCol
            End Get
        End Property
    End Class

    Public Class UnboundColumnFetchEventArgs
        Inherits EventArgs
        Private ReadOnly mRow As Integer
        Private ReadOnly mCol As Integer
        Public Value As Object
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            mRow = row
            mCol = col
            Value = ""
        End Sub
        Public ReadOnly Property Row() As Integer
            Get
                Return mRow
            End Get
        End Property
        Public ReadOnly Property Col() As Integer
            Get
                Return mCol
            End Get
        End Property
    End Class

    Public Delegate Sub ColEventHandler(ByVal sender As Object, ByVal e As ColEventArgs)
    Public Delegate Sub BeforeColUpdateEventHandler(ByVal sender As Object, ByVal e As BeforeColUpdateEventArgs)
    Public Delegate Sub BeforeColEditEventHandler(ByVal sender As Object, ByVal e As BeforeColEditEventArgs)
    Public Delegate Sub RowColChangeEventHandler(ByVal sender As Object, ByVal e As RowColChangeEventArgs)
    Public Delegate Sub UnboundColumnFetchEventHandler(ByVal sender As Object, ByVal e As UnboundColumnFetchEventArgs)

End Namespace

Namespace C1.Win.C1TrueDBGrid.Util
    ' The program imports this namespace once and uses nothing from it.
    Friend Class UtilNamespace
    End Class
End Namespace
