' Stand-in for the sheet model of FarPoint Spread for Windows Forms (namespace
' FarPoint.Win.Spread, assembly FarPoint.Win.Spread): SheetView with its cells, columns, rows,
' column header, selections and DataTable binding. Written from the program's calls only.
' Values are kept as given; a bound sheet reads and writes the DataTable rows directly, so its
' row count follows the table. Designer-only styling is kept and not drawn.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        Center
    End Enum

    Public Enum HeaderAutoText
        Blank
    End Enum

    Public Enum OperationMode
        Normal
        [ReadOnly]
    End Enum

    Public Enum SelectionStyles
        SelectionColors
    End Enum

    Public Enum GridLines
        Both
    End Enum

    Friend Class CellData
        Public Value As Object
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public Locked As Boolean?
        Public CellType As BaseCellType
        Public Border As FarPoint.Win.Border
        Public Padding As CellPadding
        Public ColumnSpan As Integer = 1
        Public RowSpan As Integer = 1
        Public HAlign As CellHorizontalAlignment?
        Public ImeMode As ImeMode = ImeMode.NoControl
        Public ParseFormatString As String
    End Class

    Friend Class RowData
        Public ReadOnly Cells As New Dictionary(Of Integer, CellData)
        Public Height As Single = -1

        Public Function GetCell(ByVal c As Integer, ByVal create As Boolean) As CellData
            Dim cd As CellData = Nothing
            If Not Cells.TryGetValue(c, cd) AndAlso create Then
                cd = New CellData
                Cells(c) = cd
            End If
            Return cd
        End Function
    End Class

    ''' <summary>Row store of the data area or of a header: per-row cell data, and for a bound
    ''' data area the DataTable behind it.</summary>
    Friend Class CellArea
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly IsHeader As Boolean
        Friend DefaultHeight As Single = 20
        Private ReadOnly mRows As New List(Of RowData)
        Private ReadOnly mBound As New Dictionary(Of DataRow, RowData)
        Private mCount As Integer

        Friend Sub New(ByVal sheet As SheetView, ByVal isHeader As Boolean, ByVal count As Integer)
            Me.Sheet = sheet
            Me.IsHeader = isHeader
            mCount = count
        End Sub

        Friend ReadOnly Property Table As DataTable
            Get
                If IsHeader Then Return Nothing
                Return Sheet.BoundTable
            End Get
        End Property

        Friend Property RowCount As Integer
            Get
                If Table IsNot Nothing Then Return Table.Rows.Count
                Return mCount
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(0, value)
                Dim t As DataTable = Table
                If t IsNot Nothing Then
                    While t.Rows.Count < value
                        t.Rows.Add(t.NewRow())
                    End While
                    While t.Rows.Count > value
                        t.Rows.RemoveAt(t.Rows.Count - 1)
                    End While
                Else
                    mCount = value
                    If mRows.Count > value Then mRows.RemoveRange(value, mRows.Count - value)
                End If
                Sheet.Changed()
            End Set
        End Property

        Friend Sub Reset(ByVal count As Integer)
            mRows.Clear()
            mBound.Clear()
            mCount = count
            DefaultHeight = 20
        End Sub

        Friend Function GetRow(ByVal r As Integer, ByVal create As Boolean) As RowData
            Dim t As DataTable = Table
            If t IsNot Nothing Then
                If r < 0 OrElse r >= t.Rows.Count Then Return If(create, New RowData, Nothing)
                Dim dr As DataRow = t.Rows(r)
                Dim rd As RowData = Nothing
                If Not mBound.TryGetValue(dr, rd) AndAlso create Then
                    rd = New RowData
                    mBound(dr) = rd
                End If
                Return rd
            End If
            If r < 0 Then Return If(create, New RowData, Nothing)
            If r >= mRows.Count Then
                If Not create Then Return Nothing
                While mRows.Count <= r
                    mRows.Add(New RowData)
                End While
            End If
            Return mRows(r)
        End Function

        Friend Function GetCell(ByVal r As Integer, ByVal c As Integer) As CellData
            Dim rd As RowData = GetRow(r, False)
            If rd Is Nothing Then Return Nothing
            Return rd.GetCell(c, False)
        End Function

        Friend Sub InsertRows(ByVal index As Integer, ByVal count As Integer)
            If count <= 0 Then Return
            index = Math.Max(0, Math.Min(index, RowCount))
            Dim t As DataTable = Table
            If t IsNot Nothing Then
                For i As Integer = 0 To count - 1
                    t.Rows.InsertAt(t.NewRow(), index + i)
                Next
            Else
                If index < mRows.Count Then
                    For i As Integer = 1 To count
                        mRows.Insert(index, New RowData)
                    Next
                End If
                mCount += count
            End If
            Sheet.Changed()
        End Sub

        Friend Sub RemoveRows(ByVal index As Integer, ByVal count As Integer)
            If index < 0 OrElse index >= RowCount OrElse count <= 0 Then Return
            count = Math.Min(count, RowCount - index)
            Dim t As DataTable = Table
            If t IsNot Nothing Then
                For i As Integer = 1 To count
                    t.Rows.RemoveAt(index)
                Next
            Else
                If index < mRows.Count Then mRows.RemoveRange(index, Math.Min(count, mRows.Count - index))
                mCount -= count
            End If
            Sheet.Changed()
        End Sub

        Friend Sub ClearRows()
            Dim t As DataTable = Table
            If t IsNot Nothing Then
                t.Rows.Clear()
            Else
                mRows.Clear()
                mCount = 0
            End If
            Sheet.Changed()
        End Sub

        Private Function BoundColumn(ByVal c As Integer) As DataColumn
            Dim t As DataTable = Table
            If t Is Nothing OrElse c < 0 OrElse c >= Sheet.Columns.Count Then Return Nothing
            Dim f As String = Sheet.Columns(c).DataField
            If String.IsNullOrEmpty(f) OrElse Not t.Columns.Contains(f) Then Return Nothing
            Return t.Columns(f)
        End Function

        Friend Function GetValue(ByVal r As Integer, ByVal c As Integer) As Object
            Dim dc As DataColumn = BoundColumn(c)
            If dc IsNot Nothing Then
                If r < 0 OrElse r >= Table.Rows.Count Then Return Nothing
                Dim dr As DataRow = Table.Rows(r)
                If dr.RowState = DataRowState.Deleted Then Return Nothing
                Dim v As Object = dr(dc)
                If TypeOf v Is DBNull Then Return Nothing
                Return v
            End If
            Dim cd As CellData = GetCell(r, c)
            If cd Is Nothing Then Return Nothing
            Return cd.Value
        End Function

        Friend Sub SetValue(ByVal r As Integer, ByVal c As Integer, ByVal value As Object)
            Dim dc As DataColumn = BoundColumn(c)
            If dc IsNot Nothing Then
                If r < 0 OrElse r >= Table.Rows.Count Then Return
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    ' An emptied text field is written as "" so that typed-row String
                    ' properties stay readable; other column types get DBNull.
                    If dc.DataType Is GetType(String) Then value = "" Else value = DBNull.Value
                End If
                Table.Rows(r)(dc) = value
            Else
                GetRow(r, True).GetCell(c, True).Value = value
            End If
            Sheet.Changed()
        End Sub

        ''' <summary>Puts the rows of an unbound area in the order of column c's values, blank
        ''' cells last either way. Whole rows move, with every column's cell data.</summary>
        Friend Sub SortRows(ByVal c As Integer, ByVal ascending As Boolean)
            ' A bound sheet is returned here unsorted in this stub, so a header click on a bound
            ' sheet only flips the sort indicator. The library also sorts a bound sheet's rows.
            If Table IsNot Nothing OrElse mCount = 0 Then Return
            GetRow(mCount - 1, True)
            Dim sign As Integer = If(ascending, 1, -1)
            Dim sorted As List(Of RowData) = mRows.Take(mCount).
                OrderBy(Function(rd) String.IsNullOrEmpty(Convert.ToString(rd.GetCell(c, False)?.Value))).
                ThenBy(Function(rd) rd.GetCell(c, False)?.Value, Comparer(Of Object).Create(Function(a, b) sign * CompareValues(a, b))).ToList()
            mRows.Clear()
            mRows.AddRange(sorted)
        End Sub

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            If a IsNot Nothing AndAlso b IsNot Nothing AndAlso a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then
                Return DirectCast(a, IComparable).CompareTo(b)
            End If
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture)
        End Function

        ''' <summary>The span containing (r, c), or Nothing.</summary>
        Friend Function FindSpan(ByVal r As Integer, ByVal c As Integer) As CellRange
            For ar As Integer = r To 0 Step -1
                Dim rd As RowData = GetRow(ar, False)
                If rd Is Nothing Then Continue For
                For Each kv As KeyValuePair(Of Integer, CellData) In rd.Cells
                    Dim cd As CellData = kv.Value
                    If (cd.ColumnSpan > 1 OrElse cd.RowSpan > 1) AndAlso kv.Key <= c AndAlso
                       kv.Key + cd.ColumnSpan > c AndAlso ar + cd.RowSpan > r Then
                        Return New CellRange(ar, kv.Key, cd.RowSpan, cd.ColumnSpan)
                    End If
                Next
            Next
            Return Nothing
        End Function

        Friend Function RowHeight(ByVal r As Integer) As Integer
            Dim rd As RowData = GetRow(r, False)
            If rd IsNot Nothing AndAlso rd.Height >= 0 Then Return CInt(rd.Height)
            Return CInt(DefaultHeight)
        End Function
    End Class

    Public Class CellPadding
        Public Property Left As Integer
        Public Property Right As Integer
    End Class

    ''' <summary>One cell of the data area or of the column header (a view on the store).</summary>
    Public Class Cell
        Private ReadOnly mArea As CellArea
        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer

        Friend Sub New(ByVal area As CellArea, ByVal row As Integer, ByVal column As Integer)
            mArea = area
            mRow = row
            mColumn = column
        End Sub

        Private Function Data() As CellData
            Return mArea.GetRow(mRow, True).GetCell(mColumn, True)
        End Function

        Private Sub Changed()
            mArea.Sheet.Changed()
        End Sub

        Private Function Col() As Column
            If mArea.IsHeader OrElse mColumn < 0 OrElse mColumn >= mArea.Sheet.Columns.Count Then Return Nothing
            Return mArea.Sheet.Columns(mColumn)
        End Function

        Public Property Value As Object
            Get
                Return mArea.GetValue(mRow, mColumn)
            End Get
            Set(ByVal value As Object)
                mArea.SetValue(mRow, mColumn, value)
            End Set
        End Property

        ''' <summary>The value as shown by the cell's (or its column's) cell type.</summary>
        Public Property Text As String
            Get
                Return mArea.Sheet.FormatText(mArea, mRow, mColumn)
            End Get
            Set(ByVal value As String)
                Dim ct As BaseCellType = mArea.Sheet.EffectiveCellType(mArea, mRow, mColumn)
                Dim v As Object = value
                If ct IsNot Nothing AndAlso Not ct.TryParse(If(value, ""), v) Then v = value
                mArea.SetValue(mRow, mColumn, v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Dim cd As CellData = mArea.GetCell(mRow, mColumn)
                If cd IsNot Nothing AndAlso Not cd.BackColor.IsEmpty Then Return cd.BackColor
                If Col() IsNot Nothing Then Return Col().BackColor
                Return Color.Empty
            End Get
            Set(ByVal value As Color)
                Data().BackColor = value
                Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Dim cd As CellData = mArea.GetCell(mRow, mColumn)
                If cd Is Nothing Then Return Color.Empty
                Return cd.ForeColor
            End Get
            Set(ByVal value As Color)
                Data().ForeColor = value
                Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Dim cd As CellData = mArea.GetCell(mRow, mColumn)
                If cd Is Nothing Then Return Nothing
                Return cd.Font
            End Get
            Set(ByVal value As Font)
                Data().Font = value
                Changed()
            End Set
        End Property

        ''' <summary>Locked cells are not edited by the user; unset means the column's setting.</summary>
        Public Property Locked As Boolean
            Get
                Return mArea.Sheet.IsLocked(mArea, mRow, mColumn)
            End Get
            Set(ByVal value As Boolean)
                Data().Locked = value
                Changed()
            End Set
        End Property

        ''' <summary>The cell's own cell type (Nothing when the cell has none).</summary>
        Public Property CellType As BaseCellType
            Get
                Dim cd As CellData = mArea.GetCell(mRow, mColumn)
                If cd Is Nothing Then Return Nothing
                Return cd.CellType
            End Get
            Set(ByVal value As BaseCellType)
                Data().CellType = value
                Changed()
            End Set
        End Property

        Public Property Border As FarPoint.Win.Border
            Get
                Return Data().Border
            End Get
            Set(ByVal value As FarPoint.Win.Border)
                Data().Border = value
            End Set
        End Property

        Public ReadOnly Property CellPadding As CellPadding
            Get
                Dim cd As CellData = Data()
                If cd.Padding Is Nothing Then cd.Padding = New CellPadding
                Return cd.Padding
            End Get
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return Data().ColumnSpan
            End Get
            Set(ByVal value As Integer)
                Data().ColumnSpan = Math.Max(1, value)
                Changed()
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return Data().RowSpan
            End Get
            Set(ByVal value As Integer)
                Data().RowSpan = Math.Max(1, value)
                Changed()
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return mArea.Sheet.HAlign(mArea, mRow, mColumn)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                Data().HAlign = value
                Changed()
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment

        Public Property ImeMode As ImeMode
            Get
                Return Data().ImeMode
            End Get
            Set(ByVal value As ImeMode)
                Data().ImeMode = value
            End Set
        End Property

        Public Property ParseFormatString As String
            Get
                Return Data().ParseFormatString
            End Get
            Set(ByVal value As String)
                Data().ParseFormatString = value
            End Set
        End Property
    End Class

    Public Class Cells
        Private ReadOnly mArea As CellArea

        Friend Sub New(ByVal area As CellArea)
            mArea = area
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(mArea, row, column)
            End Get
        End Property

        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Return New Cell(mArea, row, column)
        End Function
    End Class

    Public Class Column
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mIndex As Integer
        Private mBackColor As Color = Color.Empty
        Private mCellType As BaseCellType
        Private mDataField As String = ""
        Private mLocked As Boolean
        Private mVisible As Boolean = True
        Private mWidth As Single = 60
        Friend HAlign As CellHorizontalAlignment?

        Friend Sub New(ByVal sheet As SheetView, ByVal index As Integer)
            mSheet = sheet
            mIndex = index
        End Sub

        Private Sub Changed()
            If mSheet IsNot Nothing Then mSheet.Changed()
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return mIndex
            End Get
        End Property

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                Changed()
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return mCellType
            End Get
            Set(ByVal value As BaseCellType)
                mCellType = value
                Changed()
            End Set
        End Property

        ''' <summary>Name of the bound DataTable column shown in this column.</summary>
        Public Property DataField As String
            Get
                Return mDataField
            End Get
            Set(ByVal value As String)
                mDataField = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return mLocked
            End Get
            Set(ByVal value As Boolean)
                mLocked = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Public Property Width As Single
            Get
                Return mWidth
            End Get
            Set(ByVal value As Single)
                mWidth = Math.Max(0, value)
                Changed()
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(HAlign, CellHorizontalAlignment.Left)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                HAlign = value
                Changed()
            End Set
        End Property

        Public Property AllowAutoSort As Boolean
        Public Property ImeMode As ImeMode
        Public Property Label As String
        Public Property Resizable As Boolean = True
        Public Property ShowSortIndicator As Boolean
        Public Property SortIndicator As SortIndicator
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    Public Class Columns
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mList As New List(Of Column)
        Private ReadOnly mDefault As Column

        Friend Sub New(ByVal sheet As SheetView, ByVal count As Integer, ByVal width As Single)
            mSheet = sheet
            mDefault = New Column(Nothing, -1)
            Resize(count)
            For Each c As Column In mList
                c.Width = width
            Next
        End Sub

        Friend Sub Resize(ByVal count As Integer)
            While mList.Count > Math.Max(0, count)
                mList.RemoveAt(mList.Count - 1)
            End While
            While mList.Count < count
                mList.Add(New Column(mSheet, mList.Count))
            End While
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public ReadOnly Property [Default] As Column
            Get
                Return mDefault
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return mList(index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Column
            Return mList(index)
        End Function
    End Class

    Public Class Row
        Private ReadOnly mArea As CellArea
        Private ReadOnly mIndex As Integer

        Friend Sub New(ByVal area As CellArea, ByVal index As Integer)
            mArea = area
            mIndex = index
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return mIndex
            End Get
        End Property

        ''' <summary>Row height in pixels (the default row when Index is -1).</summary>
        Public Property Height As Single
            Get
                If mIndex < 0 Then Return mArea.DefaultHeight
                Return mArea.RowHeight(mIndex)
            End Get
            Set(ByVal value As Single)
                If mIndex < 0 Then mArea.DefaultHeight = value Else mArea.GetRow(mIndex, True).Height = value
                mArea.Sheet.Changed()
            End Set
        End Property

        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    Public Class Rows
        Private ReadOnly mArea As CellArea
        Private ReadOnly mDefault As Row

        Friend Sub New(ByVal area As CellArea)
            mArea = area
            mDefault = New Row(area, -1)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mArea.RowCount
            End Get
        End Property

        Public ReadOnly Property [Default] As Row
            Get
                Return mDefault
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Row
            Return New Row(mArea, index)
        End Function

        ''' <summary>Inserts count empty rows before index.</summary>
        Public Sub Add(ByVal index As Integer, ByVal count As Integer)
            mArea.InsertRows(index, count)
        End Sub

        Public Sub Clear()
            mArea.ClearRows()
        End Sub
    End Class

    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property Border As FarPoint.Win.Border
        Public Property NoteIndicatorColor As Color
        Public Property Parent As String
    End Class

    Public Class ColumnHeader
        Private ReadOnly mSheet As SheetView
        Private mVisible As Boolean = True

        Friend Sub New(ByVal sheet As SheetView)
            mSheet = sheet
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(mSheet.HeaderArea)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return mSheet.Columns
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return mSheet.HeaderArea.RowCount
            End Get
            Set(ByVal value As Integer)
                mSheet.HeaderArea.RowCount = value
            End Set
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(mSheet.HeaderArea)
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                mSheet.Changed()
            End Set
        End Property

        Public Property AutoText As HeaderAutoText
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class RowHeader
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mColumns As Columns
        Private mVisible As Boolean = True

        Friend Sub New(ByVal sheet As SheetView)
            mSheet = sheet
            mColumns = New Columns(sheet, 1, 36)
        End Sub

        Public ReadOnly Property Columns As Columns
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return mSheet.Rows
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                mSheet.Changed()
            End Set
        End Property

        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class ColumnFooter
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mArea As CellArea

        Friend Sub New(ByVal sheet As SheetView)
            mSheet = sheet
            mArea = New CellArea(sheet, True, 0)
        End Sub

        Public ReadOnly Property Columns As Columns
            Get
                Return mSheet.Columns
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(mArea)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class FilterBar
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class SheetSkin
        Private ReadOnly mName As String

        Public Sub New(ByVal name As String, ByVal backColor As Color, ByVal cellBackColor As Color, ByVal cellForeColor As Color,
                       ByVal gridLineColor As Color, ByVal gridLines As GridLines, ByVal headerBackColor As Color,
                       ByVal headerForeColor As Color, ByVal lockedBackColor As Color, ByVal lockedForeColor As Color,
                       ByVal selectionBackColor As Color, ByVal selectionForeColor As Color, ByVal scrollBarBackColor As Color,
                       ByVal scrollBarTrackColor As Color, ByVal flag1 As Boolean, ByVal flag2 As Boolean, ByVal flag3 As Boolean,
                       ByVal flag4 As Boolean, ByVal flag5 As Boolean, ByVal flag6 As Boolean, ByVal flag7 As Boolean,
                       ByVal flag8 As Boolean, ByVal style1 As String, ByVal style2 As String, ByVal style3 As String,
                       ByVal style4 As String, ByVal style5 As String)
            ' The stub keeps only the skin's name and does nothing with the colors, grid-line
            ' setting, flags or style names it is given, so applying a skin changes nothing in
            ' this stub; the library's skin carries all of these and they change how the sheet is
            ' drawn.
            mName = name
        End Sub
    End Class

    ''' <summary>One sheet: data cells, columns, column header, active cell, selections and the
    ''' optional DataTable binding.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend Owner As FpSpread
        Friend ReadOnly Data As CellArea
        Friend ReadOnly HeaderArea As CellArea
        Friend BoundTable As DataTable
        Friend ReadOnly Selections As New List(Of CellRange)
        Private mColumns As Columns
        Private ReadOnly mRows As Rows
        Private ReadOnly mColumnHeader As ColumnHeader
        Private ReadOnly mRowHeader As RowHeader
        Private ReadOnly mColumnFooter As ColumnFooter
        Private mDataSource As Object
        Private mActiveRow As Integer
        Private mActiveColumn As Integer
        Private mOperationMode As OperationMode

        Public Sub New()
            Data = New CellArea(Me, False, 10)
            HeaderArea = New CellArea(Me, True, 1)
            mColumns = New Columns(Me, 5, 60)
            mRows = New Rows(Data)
            mColumnHeader = New ColumnHeader(Me)
            mRowHeader = New RowHeader(Me)
            mColumnFooter = New ColumnFooter(Me)
        End Sub

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        ''' <summary>A header click on column c: sorts the rows by it, ascending first, then the
        ''' other way on each further click of the same column.</summary>
        Friend Sub AutoSort(ByVal c As Integer)
            Dim col As Column = Columns(c)
            If ColumnHeaderAutoSortIndex = c AndAlso col.SortIndicator = SortIndicator.Ascending Then
                col.SortIndicator = SortIndicator.Descending
            Else
                col.SortIndicator = SortIndicator.Ascending
            End If
            ColumnHeaderAutoSortIndex = c
            Data.SortRows(c, col.SortIndicator = SortIndicator.Ascending)
            Changed()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub

        ''' <summary>Back to an empty sheet with default size; the sheet stays in its control.</summary>
        Public Sub Reset()
            DataSource = Nothing
            Data.Reset(10)
            HeaderArea.Reset(1)
            mColumns = New Columns(Me, 5, 60)
            Selections.Clear()
            mActiveRow = 0
            mActiveColumn = 0
            Changed()
        End Sub

#Region "helpers used by cells and the control"
        Friend Function EffectiveCellType(ByVal area As CellArea, ByVal r As Integer, ByVal c As Integer) As BaseCellType
            Dim cd As CellData = area.GetCell(r, c)
            If cd IsNot Nothing AndAlso cd.CellType IsNot Nothing Then Return cd.CellType
            If Not area.IsHeader AndAlso c >= 0 AndAlso c < mColumns.Count Then Return mColumns(c).CellType
            Return Nothing
        End Function

        Friend Function FormatText(ByVal area As CellArea, ByVal r As Integer, ByVal c As Integer) As String
            Dim v As Object = area.GetValue(r, c)
            Dim ct As BaseCellType = EffectiveCellType(area, r, c)
            If ct IsNot Nothing Then Return ct.Format(v)
            If v Is Nothing Then Return ""
            Return Convert.ToString(v, Globalization.CultureInfo.CurrentCulture)
        End Function

        Friend Function IsLocked(ByVal area As CellArea, ByVal r As Integer, ByVal c As Integer) As Boolean
            Dim cd As CellData = area.GetCell(r, c)
            If cd IsNot Nothing AndAlso cd.Locked.HasValue Then Return cd.Locked.Value
            If Not area.IsHeader AndAlso c >= 0 AndAlso c < mColumns.Count Then Return mColumns(c).Locked
            Return False
        End Function

        Friend Function HAlign(ByVal area As CellArea, ByVal r As Integer, ByVal c As Integer) As CellHorizontalAlignment
            Dim cd As CellData = area.GetCell(r, c)
            If cd IsNot Nothing AndAlso cd.HAlign.HasValue Then Return cd.HAlign.Value
            If Not area.IsHeader AndAlso c >= 0 AndAlso c < mColumns.Count AndAlso mColumns(c).HAlign.HasValue Then Return mColumns(c).HAlign.Value
            If area.IsHeader Then Return CellHorizontalAlignment.Center
            Return CellHorizontalAlignment.Left
        End Function

        ''' <summary>Moves the active cell without touching the selections.</summary>
        Friend Sub SetActive(ByVal r As Integer, ByVal c As Integer)
            mActiveRow = r
            mActiveColumn = c
            Changed()
        End Sub

        Private Sub TableChanged(ByVal sender As Object, ByVal e As EventArgs)
            Changed()
        End Sub
#End Region

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return mColumnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return mRowHeader
            End Get
        End Property

        Public ReadOnly Property ColumnFooter As ColumnFooter
            Get
                Return mColumnFooter
            End Get
        End Property

        Public Property ColumnCount As Integer
            Get
                Return mColumns.Count
            End Get
            Set(ByVal value As Integer)
                mColumns.Resize(value)
                Changed()
            End Set
        End Property

        ''' <summary>Number of rows; for a bound sheet, the number of rows of the table.</summary>
        Public Property RowCount As Integer
            Get
                Return Data.RowCount
            End Get
            Set(ByVal value As Integer)
                Data.RowCount = value
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return mActiveRow
            End Get
            Set(ByVal value As Integer)
                mActiveRow = value
                Selections.Clear()
                Changed()
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return mActiveColumn
            End Get
            Set(ByVal value As Integer)
                mActiveColumn = value
                Selections.Clear()
                Changed()
            End Set
        End Property

        Public ReadOnly Property ActiveRow As Row
            Get
                Return New Row(Data, mActiveRow)
            End Get
        End Property

        Public ReadOnly Property ActiveColumn As Column
            Get
                If mActiveColumn >= 0 AndAlso mActiveColumn < mColumns.Count Then Return mColumns(mActiveColumn)
                Return New Column(Nothing, mActiveColumn)
            End Get
        End Property

        Public Property OperationMode As OperationMode
            Get
                Return mOperationMode
            End Get
            Set(ByVal value As OperationMode)
                mOperationMode = value
            End Set
        End Property

        Public Property AutoGenerateColumns As Boolean = True
        Public Property DataAutoHeadings As Boolean = True

        ''' <summary>Binds the sheet to a DataTable (Nothing unbinds). Columns show the table
        ''' columns named by their DataField; with AutoGenerateColumns the sheet takes all of them.</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                If BoundTable IsNot Nothing Then
                    RemoveHandler BoundTable.RowChanged, AddressOf TableChanged
                    RemoveHandler BoundTable.RowDeleted, AddressOf TableChanged
                    RemoveHandler BoundTable.TableCleared, AddressOf TableChanged
                End If
                mDataSource = value
                ' Only a DataTable binds in this stub. Any other source, such as a DataSet or
                ' DataView, is stored as DataSource but leaves BoundTable Nothing, so the sheet
                ' stays unbound and shows no data from it. The library's sheet can also take its
                ' rows from those sources.
                BoundTable = TryCast(value, DataTable)
                If BoundTable IsNot Nothing Then
                    AddHandler BoundTable.RowChanged, AddressOf TableChanged
                    AddHandler BoundTable.RowDeleted, AddressOf TableChanged
                    AddHandler BoundTable.TableCleared, AddressOf TableChanged
                    If AutoGenerateColumns Then
                        mColumns.Resize(BoundTable.Columns.Count)
                        For i As Integer = 0 To BoundTable.Columns.Count - 1
                            mColumns(i).DataField = BoundTable.Columns(i).ColumnName
                            If DataAutoHeadings Then HeaderArea.SetValue(HeaderArea.RowCount - 1, i, BoundTable.Columns(i).Caption)
                        Next
                    End If
                End If
                Selections.Clear()
                Changed()
            End Set
        End Property

        ''' <summary>Empties the values (and with dataOnly False also the styles) of a block.</summary>
        Public Sub ClearRange(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal dataOnly As Boolean)
            Dim r0 As Integer = Math.Max(0, row)
            Dim c0 As Integer = Math.Max(0, column)
            Dim r1 As Integer = Math.Min(Data.RowCount, row + rowCount) - 1
            Dim c1 As Integer = Math.Min(mColumns.Count, column + columnCount) - 1
            For r As Integer = r0 To r1
                For c As Integer = c0 To c1
                    If Not dataOnly Then
                        Dim rd As RowData = Data.GetRow(r, False)
                        If rd IsNot Nothing Then rd.Cells.Remove(c)
                    End If
                    Data.SetValue(r, c, Nothing)
                Next
            Next
            Changed()
        End Sub

        ''' <summary>Deletes rows; the rows below move up.</summary>
        Public Sub RemoveRows(ByVal row As Integer, ByVal count As Integer)
            Data.RemoveRows(row, count)
            Selections.Clear()
        End Sub

        Public Sub SetRowHeight(ByVal row As Integer, ByVal height As Integer)
            Data.GetRow(row, True).Height = height
            Changed()
        End Sub

        Public ReadOnly Property SelectionCount As Integer
            Get
                Return Selections.Count
            End Get
        End Property

        Public Function GetSelections() As CellRange()
            Return Selections.ToArray()
        End Function

        ''' <summary>The merged block of data cells containing (row, column), or Nothing.</summary>
        Public Function GetSpanCell(ByVal row As Integer, ByVal column As Integer) As CellRange
            Return Data.FindSpan(row, column)
        End Function

        Public Property FrozenColumnCount As Integer
        Public Property SelectionBackColor As Color = Color.Empty

        Public Property ActiveSkin As SheetSkin
        Public Property AllowGroup As Boolean
        Public Property AllowNoteEdit As Boolean
        Public Property ColumnHeaderAutoSortIndex As Integer
        Public Property ReferenceStyle As ReferenceStyle
        Public Property SelectionStyle As SelectionStyles
        Public Property SheetName As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property FilterBar As New FilterBar
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
    End Class

    Public Class SheetViewCollection
        Private ReadOnly mOwner As FpSpread
        Private ReadOnly mList As New List(Of SheetView)

        Friend Sub New(ByVal owner As FpSpread)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal sheets As SheetView())
            For Each s As SheetView In sheets
                s.Owner = mOwner
                mList.Add(s)
            Next
            mOwner.SheetChanged(Nothing)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SheetView
            Get
                Return mList(index)
            End Get
        End Property
    End Class

End Namespace
