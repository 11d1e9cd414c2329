' Stand-in for Microsoft Excel driven through COM (Microsoft.Office.Interop.Excel, ProgID
' "Excel.Application"), which does not exist under Mono on Linux. Only the members that
' Common.CommonExcel uses are here. The work is done on the .xlsx file with ClosedXML: open a
' workbook, write cells and blocks, insert copies of rows, delete rows, set row heights and save.
' Showing, selecting and printing have no counterpart without Excel.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlCutCopyMode
        xlCopy = 1
        xlCut = 2
    End Enum

    Public Enum XlPasteType
        xlPasteAll = -4104
    End Enum

    Public Enum XlPasteSpecialOperation
        xlPasteSpecialOperationNone = -4142
    End Enum

    ''' <summary>The Excel program: its open workbooks and the range on the clipboard.</summary>
    <ProgId("Excel.Application")>
    Public Class Application

        Private ReadOnly objWorkbooks As Workbooks

        Public Sub New()
            objWorkbooks = New Workbooks(Me)
        End Sub

        ''' <summary>There is no window; the value is only kept.</summary>
        Public Property Visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return objWorkbooks
            End Get
        End Property

        ''' <summary>The workbook opened last and still open.</summary>
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return objWorkbooks.Last()
            End Get
        End Property

        ''' <summary>The range of the last Copy, until CutCopyMode is set.</summary>
        Friend Property CopySource As Range

        ''' <summary>Setting any value ends copy mode, as setting it in Excel clears the marquee.</summary>
        Public Property CutCopyMode As XlCutCopyMode
            Get
                Return If(CopySource Is Nothing, CType(0, XlCutCopyMode), XlCutCopyMode.xlCopy)
            End Get
            Set(value As XlCutCopyMode)
                CopySource = Nothing
            End Set
        End Property

        ''' <summary>A range of the active sheet of the active workbook.</summary>
        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Dim wb As Workbook = ActiveWorkbook
                If wb Is Nothing Then
                    Throw New COMException("No workbook is open.")
                End If
                Return wb.ActiveSheet.Range(Cell1)
            End Get
        End Property

        ''' <summary>Closes the open workbooks without saving them.</summary>
        Public Sub Quit()
            For Each wb As Workbook In objWorkbooks.ToArray()
                wb.Close(False)
            Next
            CopySource = Nothing
        End Sub

    End Class

    Public Class Workbooks

        Private ReadOnly objApp As Application
        Private ReadOnly lstOpen As New List(Of Workbook)

        Friend Sub New(app As Application)
            objApp = app
        End Sub

        Public Function Open(Filename As String) As Workbook
            Dim wb As New Workbook(objApp, New XLWorkbook(Filename))
            lstOpen.Add(wb)
            Return wb
        End Function

        Friend Function Last() As Workbook
            Return If(lstOpen.Count = 0, Nothing, lstOpen(lstOpen.Count - 1))
        End Function

        Friend Function ToArray() As Workbook()
            Return lstOpen.ToArray()
        End Function

        Friend Sub Remove(wb As Workbook)
            lstOpen.Remove(wb)
        End Sub

    End Class

    Public Class Workbook

        Private ReadOnly objApp As Application
        Friend ReadOnly Book As XLWorkbook

        Friend Sub New(app As Application, xlBook As XLWorkbook)
            objApp = app
            Book = xlBook
        End Sub

        Friend ReadOnly Property Application As Application
            Get
                Return objApp
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Friend ReadOnly Property ActiveSheet As Worksheet
            Get
                Dim ws As IXLWorksheet = Book.Worksheets.FirstOrDefault(Function(s) s.TabActive)
                Return New Worksheet(Me, If(ws, Book.Worksheet(1)))
            End Get
        End Property

        ''' <summary>Writes the workbook back to the file it was opened from.</summary>
        Public Sub Save()
            Book.Save()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then
                Save()
            End If
            Book.Dispose()
            objApp.Workbooks.Remove(Me)
        End Sub

    End Class

    ''' <summary>The worksheets of a workbook, by 1-based position or by name.</summary>
    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly objBook As Workbook

        Friend Sub New(wb As Workbook)
            objBook = wb
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    Return New Worksheet(objBook, objBook.Book.Worksheet(CStr(Index)))
                End If
                Return New Worksheet(objBook, objBook.Book.Worksheet(CInt(Index)))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return objBook.Book.Worksheets.Select(Function(s) New Worksheet(objBook, s)).ToList().GetEnumerator()
        End Function

    End Class

    Public Class Worksheet

        Friend ReadOnly Workbook As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(wb As Workbook, ws As IXLWorksheet)
            Workbook = wb
            Sheet = ws
        End Sub

        Public Property Name As String
            Get
                Return Sheet.Name
            End Get
            Set(value As String)
                Sheet.Name = value
            End Set
        End Property

        ''' <summary>An A1-style address: "B3", "G3:K9", whole rows "15:16" or whole columns "A:C".</summary>
        Public ReadOnly Property Range(Cell1 As Object) As Range
            Get
                Return Excel.Range.Parse(Me, CStr(Cell1))
            End Get
        End Property

        Public Sub PrintPreview()
            Throw New NotSupportedException("Print preview needs Excel.")
        End Sub

        Public Sub PrintOut()
            Throw New NotSupportedException("Printing needs Excel.")
        End Sub

    End Class

    ''' <summary>A rectangle of cells, rows and columns 1-based; whole rows or columns reach the sheet's edge.</summary>
    Public Class Range

        Private Const MAX_ROW As Integer = 1048576
        Private Const MAX_COLUMN As Integer = 16384

        Private ReadOnly objSheet As Worksheet
        Private ReadOnly intRow1, intColumn1, intRow2, intColumn2 As Integer

        Private Sub New(ws As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
            objSheet = ws
            intRow1 = Math.Min(row1, row2)
            intRow2 = Math.Max(row1, row2)
            intColumn1 = Math.Min(column1, column2)
            intColumn2 = Math.Max(column1, column2)
        End Sub

        Friend Shared Function Parse(ws As Worksheet, address As String) As Range
            Dim parts As String() = address.Replace("$", "").Split(":"c)
            If parts.Length > 2 Then
                Throw New COMException("Bad range address: " & address)
            End If
            Dim first As Integer() = ParseCell(parts(0), address)
            Dim last As Integer() = ParseCell(parts(parts.Length - 1), address)
            ' A part without a row ("A") means the whole column, without a column ("15") the whole row.
            Return New Range(ws, If(first(0) = 0, 1, first(0)), If(first(1) = 0, 1, first(1)),
                             If(last(0) = 0, MAX_ROW, last(0)), If(last(1) = 0, MAX_COLUMN, last(1)))
        End Function

        ''' <summary>"AB12" gives {12, 28}; a missing row or column is 0.</summary>
        Private Shared Function ParseCell(text As String, address As String) As Integer()
            Dim s As String = text.Trim().ToUpperInvariant()
            Dim column As Integer = 0
            Dim i As Integer = 0
            While i < s.Length AndAlso s(i) >= "A"c AndAlso s(i) <= "Z"c
                column = column * 26 + (AscW(s(i)) - AscW("A"c) + 1)
                i += 1
            End While
            Dim row As Integer = 0
            If i < s.Length AndAlso Not Integer.TryParse(s.Substring(i), row) Then
                Throw New COMException("Bad range address: " & address)
            End If
            If (column = 0 AndAlso row = 0) OrElse column > MAX_COLUMN OrElse row < 0 OrElse row > MAX_ROW Then
                Throw New COMException("Bad range address: " & address)
            End If
            Return New Integer() {row, column}
        End Function

        Private ReadOnly Property IsEntireRows As Boolean
            Get
                Return intColumn1 = 1 AndAlso intColumn2 = MAX_COLUMN
            End Get
        End Property

        Private ReadOnly Property IsEntireColumns As Boolean
            Get
                Return intRow1 = 1 AndAlso intRow2 = MAX_ROW
            End Get
        End Property

        Private ReadOnly Property RowCount As Integer
            Get
                Return intRow2 - intRow1 + 1
            End Get
        End Property

        Private ReadOnly Property XlRange As IXLRange
            Get
                Return objSheet.Sheet.Range(intRow1, intColumn1, intRow2, intColumn2)
            End Get
        End Property

        ''' <summary>
        ''' A 2-D array fills the range from its top-left corner; cells beyond the array get #N/A, as
        ''' in Excel. Any other value goes into every cell. Nothing, DBNull and "" empty the cell.
        ''' Strings stay text (Excel would turn number-like strings into numbers).
        ''' </summary>
        Public WriteOnly Property Value As Object
            Set(value As Object)
                Dim arr As Array = TryCast(value, Array)
                For r As Integer = intRow1 To intRow2
                    For c As Integer = intColumn1 To intColumn2
                        Dim cell As IXLCell = objSheet.Sheet.Cell(r, c)
                        If arr Is Nothing OrElse arr.Rank <> 2 Then
                            SetCell(cell, value)
                        ElseIf r - intRow1 < arr.GetLength(0) AndAlso c - intColumn1 < arr.GetLength(1) Then
                            SetCell(cell, arr.GetValue(arr.GetLowerBound(0) + r - intRow1, arr.GetLowerBound(1) + c - intColumn1))
                        Else
                            cell.Value = XLError.NoValueAvailable
                        End If
                    Next
                Next
            End Set
        End Property

        Private Shared Sub SetCell(cell As IXLCell, value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value).Length = 0) Then
                cell.Value = Blank.Value
            Else
                cell.Value = XLCellValue.FromObject(value, Globalization.CultureInfo.InvariantCulture)
            End If
        End Sub

        Public Function Resize(Optional RowSize As Object = Nothing, Optional ColumnSize As Object = Nothing) As Range
            Dim rows As Integer = If(RowSize Is Nothing, RowCount, CInt(RowSize))
            Dim columns As Integer = If(ColumnSize Is Nothing, intColumn2 - intColumn1 + 1, CInt(ColumnSize))
            Return New Range(objSheet, intRow1, intColumn1, intRow1 + rows - 1, intColumn1 + columns - 1)
        End Function

        ''' <summary>Puts the range on the clipboard for Insert and PasteSpecial.</summary>
        Public Function Copy() As Object
            objSheet.Workbook.Application.CopySource = Me
            Return True
        End Function

        ''' <summary>
        ''' Shifts cells down to make room for as many rows as the range has; whole rows when the range
        ''' or the range on the clipboard is whole rows. With a range on the clipboard, the new cells
        ''' take copies of it (content, format, row height).
        ''' </summary>
        Public Function Insert() As Object
            Dim source As Range = objSheet.Workbook.Application.CopySource
            Dim n As Integer = RowCount
            Dim wholeRows As Boolean = IsEntireRows OrElse (source IsNot Nothing AndAlso source.IsEntireRows)
            If wholeRows Then
                objSheet.Sheet.Row(intRow1).InsertRowsAbove(n)
            Else
                XlRange.InsertRowsAbove(n)
            End If
            If source IsNot Nothing Then
                ' The clipboard range moves down with the cells when it was at or below the insertion.
                If source.objSheet.Sheet Is objSheet.Sheet AndAlso source.intRow1 >= intRow1 AndAlso
                   (wholeRows OrElse (source.intColumn1 <= intColumn2 AndAlso source.intColumn2 >= intColumn1)) Then
                    source = New Range(source.objSheet, source.intRow1 + n, source.intColumn1, source.intRow2 + n, source.intColumn2)
                    objSheet.Workbook.Application.CopySource = source
                End If
                Dim column As Integer = If(wholeRows, 1, intColumn1)
                Dim target As New Range(objSheet, intRow1, column, intRow1 + n - 1, If(wholeRows, MAX_COLUMN, intColumn2))
                target.PasteFrom(source)
            End If
            Return True
        End Function

        ''' <summary>Copies source over this range, repeated down and across to fill it.</summary>
        Private Sub PasteFrom(source As Range)
            If source.IsEntireRows Then
                For r As Integer = intRow1 To intRow2
                    Dim fromRow As Integer = source.intRow1 + (r - intRow1) Mod source.RowCount
                    source.objSheet.Sheet.Row(fromRow).CopyTo(objSheet.Sheet.Row(r))
                    objSheet.Sheet.Row(r).Height = source.objSheet.Sheet.Row(fromRow).Height
                Next
                Return
            End If
            Dim width As Integer = source.intColumn2 - source.intColumn1 + 1
            For r As Integer = intRow1 To intRow2 Step source.RowCount
                For c As Integer = intColumn1 To intColumn2 Step width
                    source.XlRange.CopyTo(objSheet.Sheet.Cell(r, c))
                Next
            Next
        End Sub

        ''' <summary>Removes the cells; whole rows or columns close up, other cells move up.</summary>
        Public Sub Delete()
            If IsEntireRows Then
                objSheet.Sheet.Rows(intRow1, intRow2).Delete()
            ElseIf IsEntireColumns Then
                objSheet.Sheet.Columns(intColumn1, intColumn2).Delete()
            Else
                XlRange.Delete(XLShiftDeletedCells.ShiftCellsUp)
            End If
        End Sub

        ''' <summary>Height in points of every row of the range.</summary>
        Public WriteOnly Property RowHeight As Object
            Set(value As Object)
                For r As Integer = intRow1 To intRow2
                    objSheet.Sheet.Row(r).Height = CDbl(value)
                Next
            End Set
        End Property

        ''' <summary>Pastes the range on the clipboard over this range (everything, no operation).</summary>
        Public Sub PasteSpecial(Optional Paste As XlPasteType = XlPasteType.xlPasteAll,
                                Optional Operation As XlPasteSpecialOperation = XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            Dim source As Range = objSheet.Workbook.Application.CopySource
            If source Is Nothing Then
                Throw New COMException("Nothing to paste.")
            End If
            PasteFrom(source)
        End Sub

        ''' <summary>There is no window to select in.</summary>
        Public Function [Select]() As Object
            Return True
        End Function

    End Class

End Namespace
