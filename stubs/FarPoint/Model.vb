' Stand-in for FarPoint.Win.Spread.Model of FarPoint Spread for Windows Forms (assembly
' FarPoint.Win.Spread): the cell range the sheet hands out for selections and spans, and two
' designer enums. Written from the program's calls only.
Namespace FarPoint.Win.Spread.Model

    ''' <summary>A block of cells: top-left row and column plus its size.</summary>
    Public Class CellRange
        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer
        Private ReadOnly mRowCount As Integer
        Private ReadOnly mColumnCount As Integer

        Friend Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            mRow = row
            mColumn = column
            mRowCount = rowCount
            mColumnCount = columnCount
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return mColumn
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return mRowCount
            End Get
        End Property

        Public ReadOnly Property ColumnCount As Integer
            Get
                Return mColumnCount
            End Get
        End Property

        Friend Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r >= mRow AndAlso r < mRow + mRowCount AndAlso c >= mColumn AndAlso c < mColumn + mColumnCount
        End Function
    End Class

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SortIndicator
        Ascending
        Descending
    End Enum

End Namespace
