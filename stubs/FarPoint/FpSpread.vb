' Stand-in for the FpSpread control of FarPoint Spread for Windows Forms (namespace
' FarPoint.Win.Spread, assembly FarPoint.Win.Spread), with its event arguments, hit test, input
' map and search. Written from the program's calls only.
' The control draws the column header, row numbers and cells of its active sheet with GDI+,
' scrolls, and lets the user click, double-click, select, type into cells (a TextBox over the
' cell), tick check boxes and pick combo items. Locked cells and read-only sheets are not edited.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Enum BorderCollapse
        Collapse
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Never
    End Enum

    Public Enum ScrollBarTrackPolicy
        Both
    End Enum

    Public Enum SelectionBlockOptions
        Cells
    End Enum

    Public Enum TextTipPolicy
        Fixed
        Floating
    End Enum

    Public Enum HitTestType
        None
        ColumnHeader
        Viewport
    End Enum

    Public Enum VerticalPosition
        Nearest
    End Enum

    Public Enum HorizontalPosition
        Nearest
    End Enum

    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum

    Public Enum SearchFoundFlags
        None
        CellFound
    End Enum

    Public Class CellClickEventArgs
        Inherits EventArgs
        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer
        Private ReadOnly mColumnHeader As Boolean

        Friend Sub New(ByVal row As Integer, ByVal column As Integer, ByVal columnHeader As Boolean)
            mRow = row
            mColumn = column
            mColumnHeader = columnHeader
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

        ''' <summary>True for a click in the column header (Row is then the header row).</summary>
        Public ReadOnly Property ColumnHeader As Boolean
            Get
                Return mColumnHeader
            End Get
        End Property
    End Class

    Public Class EnterCellEventArgs
        Inherits EventArgs
        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer

        Friend Sub New(ByVal row As Integer, ByVal column As Integer)
            mRow = row
            mColumn = column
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
    End Class

    Public Class SubEditorOpeningEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Class HeaderHitTestInformation
        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer

        Friend Sub New(ByVal row As Integer, ByVal column As Integer)
            mRow = row
            mColumn = column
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
    End Class

    Public Class HitTestInformation
        Private ReadOnly mType As HitTestType
        Private ReadOnly mHeaderInfo As HeaderHitTestInformation

        Friend Sub New(ByVal type As HitTestType, ByVal headerInfo As HeaderHitTestInformation)
            mType = type
            mHeaderInfo = headerInfo
        End Sub

        Public ReadOnly Property Type As HitTestType
            Get
                Return mType
            End Get
        End Property

        ''' <summary>Header row and column for a column-header hit, otherwise Nothing.</summary>
        Public ReadOnly Property HeaderInfo As HeaderHitTestInformation
            Get
                Return mHeaderInfo
            End Get
        End Property
    End Class

    ''' <summary>A key with its modifier keys.</summary>
    Public Class Keystroke
        Friend ReadOnly KeyData As Keys

        Public Sub New(ByVal keyCode As Keys, ByVal modifiers As Keys)
            KeyData = keyCode Or modifiers
        End Sub
    End Class

    ''' <summary>Actions a key can be mapped to.</summary>
    Public NotInheritable Class SpreadActions
        Public Shared ReadOnly ClipboardCutDataOnly As Object = New SpreadActions
        Public Shared ReadOnly ClipboardPasteValues As Object = New SpreadActions
        Public Shared ReadOnly MoveToNextRow As Object = New SpreadActions
        Public Shared ReadOnly StartEditing As Object = New SpreadActions
        Friend Shared ReadOnly ClipboardCopy As Object = New SpreadActions

        Private Sub New()
        End Sub
    End Class

    ''' <summary>Key to action table of the control.</summary>
    Public Class InputMap
        Friend ReadOnly Map As New Dictionary(Of Keys, Object)

        Public Sub Put(ByVal keystroke As Keystroke, ByVal action As Object)
            Map(keystroke.KeyData) = action
        End Sub
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event EnterCell As EventHandler(Of EnterCellEventArgs)
        Public Event SubEditorOpening As EventHandler(Of SubEditorOpeningEventArgs)

        Private ReadOnly mSheets As SheetViewCollection
        Private ReadOnly mMaps As New Dictionary(Of InputMapMode, InputMap)
        Private ReadOnly mVScroll As New VScrollBar
        Private ReadOnly mHScroll As New HScrollBar
        Private mTopRow As Integer
        Private mLeftX As Integer
        Private mEditor As Control
        Private mEditRow As Integer
        Private mEditColumn As Integer
        Private mEditOriginal As String
        Private mAnchorRow As Integer
        Private mAnchorColumn As Integer
        Private mDragging As Boolean
        Private mBorderStyle As BorderStyle = BorderStyle.Fixed3D
        Private mHPolicy As ScrollBarPolicy
        Private mVPolicy As ScrollBarPolicy
        Private mUpdatingScroll As Boolean

        Public Sub New()
            mSheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.AppWorkspace
            mMaps(InputMapMode.WhenFocused) = New InputMap
            mMaps(InputMapMode.WhenAncestorOfFocused) = New InputMap
            Dim m As InputMap = mMaps(InputMapMode.WhenFocused)
            m.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)
            m.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
            m.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
            m.Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)
            m.Put(New Keystroke(Keys.C, Keys.Control), SpreadActions.ClipboardCopy)
            mVScroll.Dock = DockStyle.Right
            mHScroll.Dock = DockStyle.Bottom
            mVScroll.Visible = False
            mHScroll.Visible = False
            AddHandler mVScroll.ValueChanged, AddressOf ScrollChanged
            AddHandler mHScroll.ValueChanged, AddressOf ScrollChanged
            Controls.Add(mVScroll)
            Controls.Add(mHScroll)
        End Sub

#Region "public members"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            SheetChanged(Nothing)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return mSheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheetIndex As Integer
            Get
                ' The index is fixed at 0 and cannot be set, so the first sheet is always the
                ' active one. In Spread this property is read-write and follows the sheet the user
                ' or program makes active.
                Return 0
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As SheetView
            Get
                If mSheets.Count = 0 Then Return Nothing
                Return mSheets(ActiveSheetIndex)
            End Get
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                mBorderStyle = value
                SheetChanged(Nothing)
            End Set
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return mHPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                mHPolicy = value
                SheetChanged(Nothing)
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return mVPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                mVPolicy = value
                SheetChanged(Nothing)
            End Set
        End Property

        ''' <summary>True while a cell editor is open; False ends editing and keeps the text.</summary>
        Public Property EditMode As Boolean
            Get
                Return mEditor IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    If ActiveSheet IsNot Nothing Then BeginEdit(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex, Nothing)
                Else
                    CommitEdit()
                End If
            End Set
        End Property

        ''' <summary>
        ''' These six properties are only stored, and nothing in this stub reads them. In Spread
        ''' they change how borders, edit-mode text, scroll-bar dragging, selection, the sheet tab
        ''' strip and text tips behave.
        ''' </summary>
        Public Property BorderCollapse As BorderCollapse
        Public Property EditModeReplace As Boolean
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy
        Public Property SelectionBlockOptions As SelectionBlockOptions
        Public Property TabStripRatio As Double
        Public Property TextTipPolicy As TextTipPolicy

        Public Function GetInputMap(ByVal mode As InputMapMode) As InputMap
            Return mMaps(mode)
        End Function

        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestInformation
            Dim kind As Integer, r As Integer, c As Integer
            Locate(x, y, kind, r, c)
            If kind = HitHeader Then Return New HitTestInformation(HitTestType.ColumnHeader, New HeaderHitTestInformation(r, c))
            ' A viewport hit carries no row or column here. In Spread, the hit information for a
            ' viewport hit also gives the cell under the point.
            If kind = HitCell Then Return New HitTestInformation(HitTestType.Viewport, Nothing)
            ' A click on the row numbers comes back as None in this stub, because Locate's
            ' row-header kind falls through to this line. Spread reports a row-header hit as its
            ' own hit type.
            Return New HitTestInformation(HitTestType.None, Nothing)
        End Function

        ''' <summary>Scrolls so that the active cell is in view.</summary>
        Public Sub ShowActiveCell(ByVal verticalPosition As VerticalPosition, ByVal horizontalPosition As HorizontalPosition)
            Dim s As SheetView = ActiveSheet
            If s IsNot Nothing Then EnsureVisible(s.ActiveRowIndex, s.ActiveColumnIndex)
        End Sub

        ''' <summary>Scrolls the columns so that the given column is the first scrolled one.</summary>
        Public Sub SetViewportLeftColumn(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer, ByVal column As Integer)
            Dim s As SheetView = ActiveSheet
            ' Both viewport index arguments are ignored, since this stub has a single viewport.
            ' Spread scrolls the viewport those indexes name.
            If s Is Nothing OrElse column < 0 OrElse column >= s.ColumnCount Then Return
            Dim x As Integer = 0
            For c As Integer = Math.Max(0, s.FrozenColumnCount) To column - 1
                x += ColWidth(s, c)
            Next
            mLeftX = x
            SheetChanged(Nothing)
        End Sub

        ''' <summary>Looks for text in the cells of a sheet, row by row from the start cell to the
        ''' end cell (backwards when asked). Returns CellFound with the cell, or None.</summary>
        Public Function Search(ByVal sheetIndex As Integer, ByVal searchString As String, ByVal matchWholeWord As Boolean,
                               ByVal matchCase As Boolean, ByVal useRegExp As Boolean, ByVal searchBackwards As Boolean,
                               ByVal visibleCellsOnly As Boolean, ByVal searchHeaders As Boolean, ByVal searchFooters As Boolean,
                               ByVal lookInFormulas As Boolean, ByVal startRow As Integer, ByVal startColumn As Integer,
                               ByVal endRow As Integer, ByVal endColumn As Integer,
                               ByRef foundRow As Integer, ByRef foundColumn As Integer) As SearchFoundFlags
            ' searchHeaders, searchFooters and lookInFormulas are ignored, and only the formatted
            ' text of data cells is searched. Spread also looks in headers, footers or formulas
            ' when those flags are True.
            If sheetIndex < 0 OrElse sheetIndex >= mSheets.Count OrElse String.IsNullOrEmpty(searchString) Then Return SearchFoundFlags.None
            Dim s As SheetView = mSheets(sheetIndex)
            Dim cols As Integer = s.ColumnCount
            If cols = 0 Then Return SearchFoundFlags.None
            Dim cmp As StringComparison = If(matchCase, StringComparison.CurrentCulture, StringComparison.CurrentCultureIgnoreCase)
            Dim rx As Regex = Nothing
            If useRegExp Then rx = New Regex(searchString, If(matchCase, RegexOptions.None, RegexOptions.IgnoreCase))
            Dim first As Integer = Math.Max(0, startRow) * cols + Math.Max(0, startColumn)
            Dim last As Integer = Math.Min(endRow * cols + endColumn, s.RowCount * cols - 1)
            Dim [step] As Integer = 1
            If searchBackwards Then
                Dim t As Integer = first : first = last : last = t : [step] = -1
            End If
            Dim i As Integer = first
            While (i - last) * [step] <= 0
                Dim r As Integer = i \ cols, c As Integer = i Mod cols
                If Not visibleCellsOnly OrElse s.Columns(c).Visible Then
                    Dim text As String = s.FormatText(s.Data, r, c)
                    Dim hit As Boolean
                    If rx IsNot Nothing Then
                        hit = rx.IsMatch(text)
                    ElseIf matchWholeWord Then
                        hit = String.Equals(text.Trim(), searchString, cmp)
                    Else
                        hit = text.IndexOf(searchString, cmp) >= 0
                    End If
                    If hit Then
                        foundRow = r
                        foundColumn = c
                        Return SearchFoundFlags.CellFound
                    End If
                End If
                i += [step]
            End While
            Return SearchFoundFlags.None
        End Function
#End Region

#Region "geometry"
        Private Const HitNone As Integer = 0
        Private Const HitHeader As Integer = 1
        Private Const HitCell As Integer = 2
        Private Const HitRowHeader As Integer = 3

        Friend Sub SheetChanged(ByVal sheet As SheetView)
            If sheet IsNot Nothing AndAlso sheet IsNot ActiveSheet Then Return
            Invalidate()
        End Sub

        Private Function BorderWidth() As Integer
            If mBorderStyle = BorderStyle.None Then Return 0
            If mBorderStyle = BorderStyle.Fixed3D Then Return 2
            Return 1
        End Function

        ''' <summary>Area for the header and cells (client area without border and scroll bars).</summary>
        Private Function View() As Rectangle
            Dim b As Integer = BorderWidth()
            Dim w As Integer = ClientSize.Width - 2 * b - If(mVScroll.Visible, mVScroll.Width, 0)
            Dim h As Integer = ClientSize.Height - 2 * b - If(mHScroll.Visible, mHScroll.Height, 0)
            Return New Rectangle(b, b, Math.Max(0, w), Math.Max(0, h))
        End Function

        Private Shared Function ColWidth(ByVal s As SheetView, ByVal c As Integer) As Integer
            If Not s.Columns(c).Visible Then Return 0
            Return CInt(s.Columns(c).Width)
        End Function

        Private Shared Function RowHeaderWidth(ByVal s As SheetView) As Integer
            If Not s.RowHeader.Visible Then Return 0
            Return CInt(s.RowHeader.Columns(0).Width)
        End Function

        Private Shared Function HeaderHeight(ByVal s As SheetView) As Integer
            If Not s.ColumnHeader.Visible Then Return 0
            Dim h As Integer = 0
            For r As Integer = 0 To s.HeaderArea.RowCount - 1
                h += s.HeaderArea.RowHeight(r)
            Next
            Return h
        End Function

        Private Shared Function FrozenCount(ByVal s As SheetView) As Integer
            Return Math.Max(0, Math.Min(s.FrozenColumnCount, s.ColumnCount))
        End Function

        ''' <summary>Left x of every column in client coordinates, and the right edge of the frozen part.</summary>
        Private Function ColumnXs(ByVal s As SheetView, ByRef frozenRight As Integer) As Integer()
            Dim v As Rectangle = View()
            Dim xs(s.ColumnCount - 1) As Integer
            Dim x As Integer = v.Left + RowHeaderWidth(s)
            Dim fc As Integer = FrozenCount(s)
            For c As Integer = 0 To s.ColumnCount - 1
                If c = fc Then
                    frozenRight = x
                    x -= mLeftX
                End If
                xs(c) = x
                x += ColWidth(s, c)
            Next
            If fc >= s.ColumnCount Then frozenRight = x
            Return xs
        End Function

        Private Function CellBounds(ByVal s As SheetView, ByVal r As Integer, ByVal c As Integer) As Rectangle
            Dim fr As Integer
            Dim xs As Integer() = ColumnXs(s, fr)
            If r < mTopRow OrElse c < 0 OrElse c >= s.ColumnCount Then Return Rectangle.Empty
            Dim y As Integer = View().Top + HeaderHeight(s)
            For i As Integer = mTopRow To r - 1
                y += s.Data.RowHeight(i)
            Next
            Return New Rectangle(xs(c), y, ColWidth(s, c), s.Data.RowHeight(r))
        End Function

        Private Sub Locate(ByVal x As Integer, ByVal y As Integer, ByRef kind As Integer, ByRef row As Integer, ByRef column As Integer)
            kind = HitNone : row = -1 : column = -1
            Dim s As SheetView = ActiveSheet
            If s Is Nothing Then Return
            Dim v As Rectangle = View()
            If Not v.Contains(x, y) Then Return
            Dim fr As Integer
            Dim xs As Integer() = ColumnXs(s, fr)
            For c As Integer = 0 To s.ColumnCount - 1
                If c >= FrozenCount(s) AndAlso x < fr Then Continue For
                If x >= xs(c) AndAlso x < xs(c) + ColWidth(s, c) Then column = c : Exit For
            Next
            Dim top As Integer = v.Top
            Dim hh As Integer = HeaderHeight(s)
            If y < top + hh Then
                If column < 0 Then Return
                For r As Integer = 0 To s.HeaderArea.RowCount - 1
                    top += s.HeaderArea.RowHeight(r)
                    If y < top Then row = r : Exit For
                Next
                Dim span As CellRange = s.HeaderArea.FindSpan(row, column)
                If span IsNot Nothing Then row = span.Row : column = span.Column
                kind = HitHeader
                Return
            End If
            top += hh
            For r As Integer = mTopRow To s.RowCount - 1
                top += s.Data.RowHeight(r)
                If y < top Then row = r : Exit For
                If top > v.Bottom Then Exit For
            Next
            If row < 0 Then Return
            If x < v.Left + RowHeaderWidth(s) Then
                kind = HitRowHeader
            ElseIf column >= 0 Then
                kind = HitCell
            End If
        End Sub

        Private Sub UpdateScrollBars()
            Dim s As SheetView = ActiveSheet
            If s Is Nothing OrElse mUpdatingScroll Then Return
            mUpdatingScroll = True
            Try
                Dim b As Integer = BorderWidth()
                Dim total As Integer = 0
                For c As Integer = FrozenCount(s) To s.ColumnCount - 1
                    total += ColWidth(s, c)
                Next
                Dim fixedW As Integer = RowHeaderWidth(s)
                For c As Integer = 0 To FrozenCount(s) - 1
                    fixedW += ColWidth(s, c)
                Next
                Dim rowsH As Integer = 0
                For r As Integer = 0 To s.RowCount - 1
                    rowsH += s.Data.RowHeight(r)
                Next
                Dim availW As Integer = ClientSize.Width - 2 * b - fixedW
                Dim availH As Integer = ClientSize.Height - 2 * b - HeaderHeight(s)
                Dim needH As Boolean = mHPolicy <> ScrollBarPolicy.Never AndAlso total > availW
                Dim needV As Boolean = mVPolicy <> ScrollBarPolicy.Never AndAlso rowsH > availH - If(needH, mHScroll.Height, 0)
                If needV AndAlso Not needH Then needH = mHPolicy <> ScrollBarPolicy.Never AndAlso total > availW - mVScroll.Width
                mHScroll.Visible = needH
                mVScroll.Visible = needV
                Dim viewW As Integer = Math.Max(1, availW - If(needV, mVScroll.Width, 0))
                If needH Then
                    mHScroll.Minimum = 0
                    mHScroll.Maximum = total
                    mHScroll.LargeChange = viewW
                    mHScroll.SmallChange = 20
                End If
                mLeftX = Math.Max(0, Math.Min(mLeftX, total - viewW))
                If Not needH AndAlso mHPolicy <> ScrollBarPolicy.Never Then mLeftX = 0
                If needH Then mHScroll.Value = Math.Min(mLeftX, mHScroll.Maximum)
                ' The last top row that still fills the view.
                Dim viewH As Integer = Math.Max(1, availH - If(needH, mHScroll.Height, 0))
                Dim maxTop As Integer = s.RowCount
                Dim acc As Integer = 0
                While maxTop > 0 AndAlso acc + s.Data.RowHeight(maxTop - 1) <= viewH
                    acc += s.Data.RowHeight(maxTop - 1)
                    maxTop -= 1
                End While
                mTopRow = Math.Max(0, Math.Min(mTopRow, maxTop))
                If needV Then
                    mVScroll.Minimum = 0
                    mVScroll.LargeChange = Math.Max(1, s.RowCount - maxTop)
                    mVScroll.Maximum = maxTop + mVScroll.LargeChange - 1
                    mVScroll.SmallChange = 1
                    mVScroll.Value = mTopRow
                Else
                    mTopRow = 0
                End If
            Finally
                mUpdatingScroll = False
            End Try
        End Sub

        Private Sub ScrollChanged(ByVal sender As Object, ByVal e As EventArgs)
            If mUpdatingScroll Then Return
            CommitEdit()
            mTopRow = mVScroll.Value
            mLeftX = mHScroll.Value
            Invalidate()
        End Sub

        Private Sub EnsureVisible(ByVal r As Integer, ByVal c As Integer)
            Dim s As SheetView = ActiveSheet
            If s Is Nothing OrElse r < 0 OrElse r >= s.RowCount Then Return
            If r < mTopRow Then mTopRow = r
            Dim v As Rectangle = View()
            Do
                Dim rc As Rectangle = CellBounds(s, r, Math.Max(0, Math.Min(c, s.ColumnCount - 1)))
                If rc.Bottom <= v.Bottom OrElse mTopRow >= r Then Exit Do
                mTopRow += 1
            Loop
            If c >= FrozenCount(s) AndAlso c < s.ColumnCount Then
                Dim fr As Integer
                Dim xs As Integer() = ColumnXs(s, fr)
                If xs(c) < fr Then
                    mLeftX -= fr - xs(c)
                ElseIf xs(c) + ColWidth(s, c) > v.Right Then
                    mLeftX += Math.Min(xs(c) + ColWidth(s, c) - v.Right, xs(c) - fr)
                End If
            End If
            Invalidate()
        End Sub
#End Region

#Region "painting"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            UpdateScrollBars()
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim s As SheetView = ActiveSheet
            If s IsNot Nothing Then PaintSheet(g, s)
            If mBorderStyle = BorderStyle.FixedSingle Then
                ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            ElseIf mBorderStyle = BorderStyle.Fixed3D Then
                ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintSheet(ByVal g As Graphics, ByVal s As SheetView)
            Dim v As Rectangle = View()
            Dim fr As Integer
            Dim xs As Integer() = ColumnXs(s, fr)
            Dim fc As Integer = FrozenCount(s)
            Dim hh As Integer = HeaderHeight(s)
            Dim rhw As Integer = RowHeaderWidth(s)
            Dim headerBack As Color = If(s.ColumnHeader.DefaultStyle.BackColor.IsEmpty, SystemColors.Control, s.ColumnHeader.DefaultStyle.BackColor)
            ' Scrolled columns are drawn first, clipped to the right of the frozen ones.
            For pass As Integer = 0 To 1
                Dim clip As Rectangle
                If pass = 0 Then
                    clip = Rectangle.FromLTRB(fr, v.Top, v.Right, v.Bottom)
                Else
                    clip = Rectangle.FromLTRB(v.Left + rhw, v.Top, fr, v.Bottom)
                End If
                If clip.Width <= 0 OrElse clip.Height <= 0 Then Continue For
                g.SetClip(clip)
                Dim c0 As Integer = If(pass = 0, fc, 0)
                Dim c1 As Integer = If(pass = 0, s.ColumnCount - 1, fc - 1)
                ' column header
                If hh > 0 Then
                    Dim y As Integer = v.Top
                    For r As Integer = 0 To s.HeaderArea.RowCount - 1
                        Dim h As Integer = s.HeaderArea.RowHeight(r)
                        For c As Integer = c0 To c1
                            If ColWidth(s, c) = 0 Then Continue For
                            Dim span As CellRange = s.HeaderArea.FindSpan(r, c)
                            Dim rc As New Rectangle(xs(c), y, ColWidth(s, c), h)
                            Dim content As Boolean = True
                            If span IsNot Nothing Then
                                ' A merged block is drawn once per pass, from its first visible column
                                ' there; the part away from its anchor gets no text.
                                Dim firstHere As Integer = -1
                                For sc As Integer = Math.Max(c0, span.Column) To Math.Min(c1, span.Column + span.ColumnCount - 1)
                                    If ColWidth(s, sc) > 0 Then firstHere = sc : Exit For
                                Next
                                If span.Row <> r OrElse c <> firstHere Then Continue For
                                content = span.Column >= c0
                                rc.Width = 0
                                For sc As Integer = c To Math.Min(c1, span.Column + span.ColumnCount - 1)
                                    rc.Width += ColWidth(s, sc)
                                Next
                                For sr As Integer = r + 1 To Math.Min(span.Row + span.RowCount, s.HeaderArea.RowCount) - 1
                                    rc.Height += s.HeaderArea.RowHeight(sr)
                                Next
                            End If
                            DrawCell(g, s, s.HeaderArea, content, r, c, rc, headerBack, False)
                        Next
                        y += h
                    Next
                    Dim k As Integer = s.ColumnHeaderAutoSortIndex
                    If k >= c0 AndAlso k <= c1 AndAlso ColWidth(s, k) > 0 AndAlso s.Columns(k).ShowSortIndicator Then
                        ' △ ascending, ▽ descending, in the sorted column's last header row
                        Dim x As Integer = xs(k) + ColWidth(s, k) - 12
                        Dim ty As Integer = v.Top + hh - (s.HeaderArea.RowHeight(s.HeaderArea.RowCount - 1) + 5) \ 2
                        Dim up As Boolean = s.Columns(k).SortIndicator = SortIndicator.Ascending
                        g.DrawPolygon(SystemPens.ControlText, {New Point(x, If(up, ty + 5, ty)), New Point(x + 8, If(up, ty + 5, ty)), New Point(x + 4, If(up, ty, ty + 5))})
                    End If
                End If
                g.SetClip(Rectangle.FromLTRB(clip.Left, v.Top + hh, clip.Right, v.Bottom))
                Dim yy As Integer = v.Top + hh
                For r As Integer = mTopRow To s.RowCount - 1
                    If yy > v.Bottom Then Exit For
                    Dim h As Integer = s.Data.RowHeight(r)
                    For c As Integer = c0 To c1
                        If ColWidth(s, c) = 0 Then Continue For
                        Dim rc As New Rectangle(xs(c), yy, ColWidth(s, c), h)
                        If rc.Right < clip.Left OrElse rc.Left > clip.Right Then Continue For
                        DrawCell(g, s, s.Data, True, r, c, rc, Color.White, IsSelected(s, r, c))
                        If r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex Then
                            Using p As New Pen(Color.Black, 2)
                                g.DrawRectangle(p, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                            End Using
                        End If
                    Next
                    yy += h
                Next
            Next
            ' row numbers and corner
            If rhw > 0 Then
                g.SetClip(v)
                Dim fmt As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Dim yy As Integer = v.Top + hh
                For r As Integer = mTopRow To s.RowCount - 1
                    If yy > v.Bottom Then Exit For
                    Dim rc As New Rectangle(v.Left, yy, rhw, s.Data.RowHeight(r))
                    Using br As New SolidBrush(headerBack)
                        g.FillRectangle(br, rc)
                    End Using
                    g.DrawRectangle(SystemPens.ControlDark, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                    g.DrawString((r + 1).ToString(), Font, SystemBrushes.ControlText, rc, fmt)
                    yy += rc.Height
                Next
                If hh > 0 Then
                    Using br As New SolidBrush(headerBack)
                        g.FillRectangle(br, v.Left, v.Top, rhw, hh)
                    End Using
                    g.DrawRectangle(SystemPens.ControlDark, v.Left, v.Top, rhw - 1, hh - 1)
                End If
            End If
            g.ResetClip()
        End Sub

        Private Shared Function IsSelected(ByVal s As SheetView, ByVal r As Integer, ByVal c As Integer) As Boolean
            For Each sel As CellRange In s.Selections
                If sel.Contains(r, c) Then Return True
            Next
            Return False
        End Function

        Private Sub DrawCell(ByVal g As Graphics, ByVal s As SheetView, ByVal area As CellArea, ByVal content As Boolean,
                             ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle, ByVal back As Color, ByVal selected As Boolean)
            Dim cd As CellData = area.GetCell(r, c)
            If cd IsNot Nothing AndAlso Not cd.BackColor.IsEmpty Then
                back = cd.BackColor
            ElseIf Not area.IsHeader AndAlso Not s.Columns(c).BackColor.IsEmpty Then
                back = s.Columns(c).BackColor
            End If
            Using br As New SolidBrush(back)
                g.FillRectangle(br, rc)
            End Using
            If selected Then
                Dim sc As Color = If(s.SelectionBackColor.IsEmpty, SystemColors.Highlight, s.SelectionBackColor)
                Using br As New SolidBrush(Color.FromArgb(70, sc))
                    g.FillRectangle(br, rc)
                End Using
            End If
            g.DrawRectangle(If(area.IsHeader, SystemPens.ControlDark, Pens.LightGray), rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            If Not content Then Return
            Dim font As Font = If(cd IsNot Nothing AndAlso cd.Font IsNot Nothing, cd.Font, Me.Font)
            Dim fore As Color = If(cd IsNot Nothing AndAlso Not cd.ForeColor.IsEmpty, cd.ForeColor, ForeColor)
            Dim ct As BaseCellType = s.EffectiveCellType(area, r, c)
            Dim inner As Rectangle = Rectangle.Inflate(rc, -2, -1)
            Dim align As CellHorizontalAlignment = s.HAlign(area, r, c)
            If TypeOf ct Is CheckBoxCellType Then
                Dim caption As String = DirectCast(ct, CheckBoxCellType).Caption
                Dim box As New Rectangle(inner.Left + (inner.Width - 13) \ 2, inner.Top + (inner.Height - 13) \ 2, 13, 13)
                If Not String.IsNullOrEmpty(caption) Then box.X = inner.Left
                ControlPaint.DrawCheckBox(g, box, If(CheckBoxCellType.IsChecked(area.GetValue(r, c)), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                If Not String.IsNullOrEmpty(caption) Then
                    DrawText(g, caption, font, fore, Rectangle.FromLTRB(box.Right + 2, inner.Top, inner.Right, inner.Bottom), CellHorizontalAlignment.Left, True, False)
                End If
                Return
            End If
            If TypeOf ct Is ButtonCellType Then
                ControlPaint.DrawButton(g, Rectangle.Inflate(rc, -1, -1), If(s.IsLocked(area, r, c), ButtonState.Pushed, ButtonState.Normal))
                DrawText(g, DirectCast(ct, ButtonCellType).Text, font, SystemColors.ControlText, inner, CellHorizontalAlignment.Center, True, False)
                Return
            End If
            If TypeOf ct Is ComboBoxCellType Then
                Dim a As New Rectangle(inner.Right - 12, inner.Top + inner.Height \ 2 - 2, 8, 4)
                g.FillPolygon(SystemBrushes.ControlDark, New Point() {New Point(a.Left, a.Top), New Point(a.Right, a.Top), New Point(a.Left + 4, a.Bottom)})
                inner.Width -= 14
            End If
            Dim wrap As Boolean = area.IsHeader
            Dim ellipsis As Boolean = False
            Dim gc As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = TryCast(ct, GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType)
            If gc IsNot Nothing Then
                wrap = gc.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.CharWrap
                ellipsis = gc.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            End If
            DrawText(g, s.FormatText(area, r, c), font, fore, inner, align, wrap, ellipsis)
        End Sub

        Private Shared Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal fore As Color, ByVal rc As Rectangle,
                                    ByVal align As CellHorizontalAlignment, ByVal wrap As Boolean, ByVal ellipsis As Boolean)
            If String.IsNullOrEmpty(text) OrElse rc.Width <= 0 OrElse rc.Height <= 0 Then Return
            Using fmt As New StringFormat
                fmt.LineAlignment = StringAlignment.Center
                Select Case align
                    Case CellHorizontalAlignment.Center : fmt.Alignment = StringAlignment.Center
                    Case CellHorizontalAlignment.Right : fmt.Alignment = StringAlignment.Far
                    Case Else : fmt.Alignment = StringAlignment.Near
                End Select
                If Not wrap Then fmt.FormatFlags = StringFormatFlags.NoWrap
                fmt.Trimming = If(ellipsis, StringTrimming.EllipsisCharacter, StringTrimming.Character)
                Using br As New SolidBrush(fore)
                    g.DrawString(text, font, br, rc, fmt)
                End Using
            End Using
        End Sub
#End Region

#Region "mouse and keyboard"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If CanFocus AndAlso Not Focused Then Focus()
            CommitEdit()
            MyBase.OnMouseDown(e)
            Dim s As SheetView = ActiveSheet
            ' Only the left button is handled here, so other buttons raise no CellClick. Spread
            ' raises CellClick for right clicks as well and reports the button in its event
            ' arguments.
            If s Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim kind As Integer, r As Integer, c As Integer
            Locate(e.X, e.Y, kind, r, c)
            Select Case kind
                Case HitHeader
                    ' Header cells are not changed here; the program's handlers do that. A click on
                    ' one column's own header sorts the rows by it where the column allows that.
                    If e.Clicks >= 2 Then
                        RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(r, c, True))
                    Else
                        RaiseEvent CellClick(Me, New CellClickEventArgs(r, c, True))
                        Dim span As CellRange = s.HeaderArea.FindSpan(r, c)
                        If s.Columns(c).AllowAutoSort AndAlso (span Is Nothing OrElse span.ColumnCount = 1) Then s.AutoSort(c)
                    End If
                Case HitRowHeader
                    MoveActive(r, Math.Max(0, s.ActiveColumnIndex))
                    s.Selections.Clear()
                    s.Selections.Add(New CellRange(r, 0, 1, s.ColumnCount))
                    mAnchorRow = r : mAnchorColumn = 0
                    Invalidate()
                Case HitCell
                    If e.Clicks >= 2 Then
                        RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(r, c, False))
                        If IsHandleCreated AndAlso s.ActiveRowIndex = r AndAlso s.ActiveColumnIndex = c Then BeginEdit(r, c, Nothing)
                        Return
                    End If
                    If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                        ExtendSelection(r, c)
                    Else
                        If (ModifierKeys And Keys.Control) <> Keys.Control Then s.Selections.Clear()
                        s.Selections.Add(New CellRange(r, c, 1, 1))
                        mAnchorRow = r : mAnchorColumn = c
                        MoveActive(r, c)
                        mDragging = True
                    End If
                    RaiseEvent CellClick(Me, New CellClickEventArgs(r, c, False))
                    Dim ct As BaseCellType = s.EffectiveCellType(s.Data, r, c)
                    If TypeOf ct Is CheckBoxCellType AndAlso CanEdit(s, r, c) Then
                        s.Data.SetValue(r, c, Not CheckBoxCellType.IsChecked(s.Data.GetValue(r, c)))
                    ElseIf TypeOf ct Is ComboBoxCellType Then
                        BeginEdit(r, c, Nothing)
                    End If
                    Invalidate()
            End Select
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not mDragging OrElse e.Button <> MouseButtons.Left Then Return
            Dim kind As Integer, r As Integer, c As Integer
            Locate(e.X, e.Y, kind, r, c)
            If kind = HitCell Then ExtendSelection(r, c)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            mDragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not mVScroll.Visible Then Return
            CommitEdit()
            Dim v As Integer = mVScroll.Value - Math.Sign(e.Delta) * 3
            mVScroll.Value = Math.Max(mVScroll.Minimum, Math.Min(v, mVScroll.Maximum - mVScroll.LargeChange + 1))
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            CommitEdit()
            MyBase.OnResize(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim s As SheetView = ActiveSheet
            If e.Handled OrElse s Is Nothing Then Return
            Dim action As Object = Nothing
            If Not mMaps(InputMapMode.WhenFocused).Map.TryGetValue(e.KeyData, action) Then
                mMaps(InputMapMode.WhenAncestorOfFocused).Map.TryGetValue(e.KeyData, action)
            End If
            Dim r As Integer = s.ActiveRowIndex, c As Integer = s.ActiveColumnIndex
            e.Handled = True
            If action Is SpreadActions.StartEditing Then
                BeginEdit(r, c, Nothing)
            ElseIf action Is SpreadActions.MoveToNextRow Then
                Navigate(r + 1, c, False)
            ElseIf action Is SpreadActions.ClipboardPasteValues Then
                Paste(s)
            ElseIf action Is SpreadActions.ClipboardCopy Then
                Copy(s, False)
            ElseIf action Is SpreadActions.ClipboardCutDataOnly Then
                Copy(s, True)
            Else
                Select Case e.KeyCode
                    Case Keys.Up : Navigate(r - 1, c, e.Shift)
                    Case Keys.Down : Navigate(r + 1, c, e.Shift)
                    Case Keys.Left : Navigate(r, PrevVisible(s, c, -1), e.Shift)
                    Case Keys.Right : Navigate(r, PrevVisible(s, c, 1), e.Shift)
                    ' Page Up and Page Down move a fixed ten rows in this stub. Spread moves by
                    ' the number of rows in view.
                    Case Keys.PageUp : Navigate(r - 10, c, e.Shift)
                    Case Keys.PageDown : Navigate(r + 10, c, e.Shift)
                    Case Keys.Home : Navigate(If(e.Control, 0, r), 0, e.Shift)
                    Case Keys.End : Navigate(If(e.Control, s.RowCount - 1, r), s.ColumnCount - 1, e.Shift)
                    Case Keys.Space
                        If TypeOf s.EffectiveCellType(s.Data, r, c) Is CheckBoxCellType AndAlso CanEdit(s, r, c) Then
                            s.Data.SetValue(r, c, Not CheckBoxCellType.IsChecked(s.Data.GetValue(r, c)))
                        Else
                            e.Handled = False
                        End If
                    Case Keys.F4
                        OpenSubEditor(s, r, c)
                    Case Keys.Delete
                        For Each cr As CellRange In SelectedOrActive(s)
                            ClearUnlocked(s, cr)
                        Next
                    Case Else
                        e.Handled = False
                End Select
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim s As SheetView = ActiveSheet
            If e.Handled OrElse s Is Nothing OrElse mEditor IsNot Nothing Then Return
            If Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c AndAlso TypeOf s.EffectiveCellType(s.Data, s.ActiveRowIndex, s.ActiveColumnIndex) Is CheckBoxCellType Then Return
            BeginEdit(s.ActiveRowIndex, s.ActiveColumnIndex, e.KeyChar.ToString())
            e.Handled = True
        End Sub

        Private Shared Function PrevVisible(ByVal s As SheetView, ByVal c As Integer, ByVal dir As Integer) As Integer
            Dim n As Integer = c + dir
            While n >= 0 AndAlso n < s.ColumnCount AndAlso Not s.Columns(n).Visible
                n += dir
            End While
            If n < 0 OrElse n >= s.ColumnCount Then Return c
            Return n
        End Function

        Private Sub Navigate(ByVal r As Integer, ByVal c As Integer, ByVal extend As Boolean)
            Dim s As SheetView = ActiveSheet
            r = Math.Max(0, Math.Min(r, s.RowCount - 1))
            c = Math.Max(0, Math.Min(c, s.ColumnCount - 1))
            If r < 0 OrElse c < 0 Then Return
            If extend Then
                ExtendSelection(r, c)
                s.SetActive(r, c)
            Else
                s.Selections.Clear()
                s.Selections.Add(New CellRange(r, c, 1, 1))
                mAnchorRow = r : mAnchorColumn = c
                MoveActive(r, c)
            End If
            EnsureVisible(r, c)
        End Sub

        Private Sub ExtendSelection(ByVal r As Integer, ByVal c As Integer)
            Dim s As SheetView = ActiveSheet
            If s.Selections.Count > 0 Then s.Selections.RemoveAt(s.Selections.Count - 1)
            s.Selections.Add(New CellRange(Math.Min(r, mAnchorRow), Math.Min(c, mAnchorColumn),
                                           Math.Abs(r - mAnchorRow) + 1, Math.Abs(c - mAnchorColumn) + 1))
            Invalidate()
        End Sub

        ''' <summary>Makes (r, c) the active cell and raises EnterCell when it changes.</summary>
        Private Sub MoveActive(ByVal r As Integer, ByVal c As Integer)
            Dim s As SheetView = ActiveSheet
            If s.ActiveRowIndex = r AndAlso s.ActiveColumnIndex = c Then Return
            s.SetActive(r, c)
            RaiseEvent EnterCell(Me, New EnterCellEventArgs(r, c))
        End Sub

        Private Shared Function SelectedOrActive(ByVal s As SheetView) As CellRange()
            If s.Selections.Count > 0 Then Return s.GetSelections()
            Return New CellRange() {New CellRange(s.ActiveRowIndex, s.ActiveColumnIndex, 1, 1)}
        End Function

        Private Shared Function CanEdit(ByVal s As SheetView, ByVal r As Integer, ByVal c As Integer) As Boolean
            Return s.OperationMode <> OperationMode.ReadOnly AndAlso r >= 0 AndAlso r < s.RowCount AndAlso
                   c >= 0 AndAlso c < s.ColumnCount AndAlso s.Columns(c).Visible AndAlso Not s.IsLocked(s.Data, r, c)
        End Function

        Private Shared Sub ClearUnlocked(ByVal s As SheetView, ByVal cr As CellRange)
            For r As Integer = cr.Row To cr.Row + cr.RowCount - 1
                For c As Integer = cr.Column To cr.Column + cr.ColumnCount - 1
                    If CanEdit(s, r, c) Then s.Data.SetValue(r, c, Nothing)
                Next
            Next
        End Sub

        Private Shared Sub Copy(ByVal s As SheetView, ByVal cut As Boolean)
            Dim cr As CellRange = SelectedOrActive(s)(0)
            Dim sb As New System.Text.StringBuilder
            For r As Integer = cr.Row To cr.Row + cr.RowCount - 1
                For c As Integer = cr.Column To cr.Column + cr.ColumnCount - 1
                    If c > cr.Column Then sb.Append(ControlChars.Tab)
                    sb.Append(s.FormatText(s.Data, r, c))
                Next
                sb.Append(ControlChars.CrLf)
            Next
            Try
                Clipboard.SetText(sb.ToString())
            Catch ex As Exception
                Return
            End Try
            If cut Then ClearUnlocked(s, cr)
        End Sub

        Private Shared Sub Paste(ByVal s As SheetView)
            Dim text As String
            Try
                text = Clipboard.GetText()
            Catch ex As Exception
                Return
            End Try
            If String.IsNullOrEmpty(text) Then Return
            Dim lines As String() = text.Replace(ControlChars.CrLf, ControlChars.Lf).TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)
            For i As Integer = 0 To lines.Length - 1
                Dim parts As String() = lines(i).Split(ControlChars.Tab)
                For j As Integer = 0 To parts.Length - 1
                    Dim r As Integer = s.ActiveRowIndex + i, c As Integer = s.ActiveColumnIndex + j
                    If Not CanEdit(s, r, c) Then Continue For
                    Dim ct As BaseCellType = s.EffectiveCellType(s.Data, r, c)
                    Dim v As Object = parts(j)
                    If ct IsNot Nothing AndAlso Not ct.TryParse(parts(j), v) Then Continue For
                    If ct Is Nothing AndAlso parts(j) = "" Then v = Nothing
                    s.Data.SetValue(r, c, v)
                Next
            Next
        End Sub
#End Region

#Region "editing"
        Private Sub BeginEdit(ByVal r As Integer, ByVal c As Integer, ByVal initial As String)
            Dim s As SheetView = ActiveSheet
            CommitEdit()
            If s Is Nothing OrElse Not CanEdit(s, r, c) Then Return
            Dim ct As BaseCellType = s.EffectiveCellType(s.Data, r, c)
            If TypeOf ct Is CheckBoxCellType OrElse TypeOf ct Is ButtonCellType Then Return
            EnsureVisible(r, c)
            Dim rc As Rectangle = CellBounds(s, r, c)
            If rc.IsEmpty Then Return
            Dim cd As CellData = s.Data.GetCell(r, c)
            Dim f As Font = If(cd IsNot Nothing AndAlso cd.Font IsNot Nothing, cd.Font, Font)
            mEditRow = r
            mEditColumn = c
            mEditOriginal = s.FormatText(s.Data, r, c)
            If TypeOf ct Is ComboBoxCellType Then
                Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Bounds = rc, .Font = f}
                cb.Items.AddRange(DirectCast(ct, ComboBoxCellType).Items)
                cb.SelectedIndex = cb.Items.IndexOf(mEditOriginal)
                AddHandler cb.SelectionChangeCommitted, Sub() CommitEdit()
                AddHandler cb.Leave, Sub() CommitEdit()
                AddHandler cb.KeyDown, AddressOf EditorKeyDown
                mEditor = cb
                Controls.Add(cb)
                cb.BringToFront()
                cb.Focus()
                cb.DroppedDown = True
            Else
                Dim tb As New TextBox With {.BorderStyle = BorderStyle.None, .Font = f, .Text = If(initial, mEditOriginal)}
                tb.Bounds = New Rectangle(rc.X + 2, rc.Y + Math.Max(1, (rc.Height - tb.PreferredHeight) \ 2), Math.Max(4, rc.Width - 4), Math.Min(rc.Height - 2, tb.PreferredHeight))
                AddHandler tb.KeyDown, AddressOf EditorKeyDown
                AddHandler tb.KeyPress, Sub(sender As Object, ke As KeyPressEventArgs)
                                            If ct IsNot Nothing AndAlso Not ct.AcceptsChar(ke.KeyChar) Then ke.Handled = True
                                        End Sub
                AddHandler tb.Leave, Sub() CommitEdit()
                mEditor = tb
                Controls.Add(tb)
                tb.BringToFront()
                tb.Focus()
                If initial Is Nothing Then tb.SelectAll() Else tb.SelectionStart = tb.Text.Length
            End If
        End Sub

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Escape
                    e.Handled = True
                    CloseEditor()
                Case Keys.Enter
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Dim r As Integer = mEditRow, c As Integer = mEditColumn
                    CommitEdit()
                    Navigate(r + 1, c, False)
                Case Keys.Up, Keys.Down
                    If TypeOf sender Is TextBox Then
                        e.Handled = True
                        Dim r As Integer = mEditRow, c As Integer = mEditColumn
                        CommitEdit()
                        Navigate(If(e.KeyCode = Keys.Up, r - 1, r + 1), c, False)
                    End If
            End Select
        End Sub

        ''' <summary>Writes the editor's text into the cell (when the cell type accepts it) and closes it.</summary>
        Private Sub CommitEdit()
            If mEditor Is Nothing Then Return
            Dim s As SheetView = ActiveSheet
            Dim text As String = mEditor.Text
            If TypeOf mEditor Is ComboBox AndAlso DirectCast(mEditor, ComboBox).SelectedIndex < 0 Then text = mEditOriginal
            If s IsNot Nothing AndAlso text <> mEditOriginal AndAlso mEditRow < s.RowCount AndAlso mEditColumn < s.ColumnCount Then
                Dim ct As BaseCellType = s.EffectiveCellType(s.Data, mEditRow, mEditColumn)
                Dim v As Object = text
                If ct Is Nothing Then
                    If text = "" Then v = Nothing
                    s.Data.SetValue(mEditRow, mEditColumn, v)
                ElseIf ct.TryParse(text, v) Then
                    s.Data.SetValue(mEditRow, mEditColumn, v)
                End If
            End If
            CloseEditor()
        End Sub

        Private Sub CloseEditor()
            Dim ed As Control = mEditor
            If ed Is Nothing Then Return
            mEditor = Nothing
            Dim hadFocus As Boolean = ed.Focused
            Controls.Remove(ed)
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ed.Dispose)) Else ed.Dispose()
            If hadFocus Then Focus()
            Invalidate()
        End Sub

        ''' <summary>F4 on a date cell: raises SubEditorOpening and, unless cancelled, shows a calendar.</summary>
        Private Sub OpenSubEditor(ByVal s As SheetView, ByVal r As Integer, ByVal c As Integer)
            If Not TypeOf s.EffectiveCellType(s.Data, r, c) Is DateTimeCellType OrElse Not CanEdit(s, r, c) Then Return
            Dim args As New SubEditorOpeningEventArgs
            RaiseEvent SubEditorOpening(Me, args)
            If args.Cancel Then Return
            Dim rc As Rectangle = CellBounds(s, r, c)
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            Dim cur As Object = s.Data.GetValue(r, c)
            If TypeOf cur Is DateTime Then cal.SetDate(CDate(cur))
            Dim host As New ToolStripControlHost(cal)
            Dim dd As New ToolStripDropDown
            dd.Items.Add(host)
            AddHandler cal.DateSelected, Sub(sender As Object, de As DateRangeEventArgs)
                                             s.Data.SetValue(r, c, de.Start)
                                             dd.Close()
                                         End Sub
            dd.Show(Me, New Point(rc.Left, rc.Bottom))
        End Sub
#End Region

    End Class

End Namespace
