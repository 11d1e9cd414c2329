Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Common
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' Grid and check jobs of the main window C_BasicInfo: error check (C_ContentsError / CI00001), delete
''' ticked rows, add rows through C_InputAddRowCount, Ctrl+F search through C_SpreadSearch, the
''' select-all header check box and the Delete key.
''' </summary>
Public Class MainGridJobsTests

    ''' <summary>
    ''' Non-public instance lookups are needed because OnKeyDown, OnMouseDown and OnMouseUp are
    ''' protected members of Control.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Ctl(ByVal o As Object, ByVal name As String) As Control
        Return CType(Member(o, name), Control)
    End Function

    Private Shared Function Sheet(ByVal frm As DORTELOR.C_BasicInfo) As SheetView
        ' Typed as SheetView, so this file uses the grid library's members directly rather than by
        ' late binding.
        Return CType(Member(frm, "BasicSpread_Sheet"), SheetView)
    End Function

    ''' <summary>Empty header fields, no requester, and a grid of five empty rows (as after start).</summary>
    Private Shared Sub ResetMain(ByVal frm As DORTELOR.C_BasicInfo)
        ' The department, post, mail and phone boxes sit on the nested object in
        ' cPublishAuthorizerInfo, so they are cleared through it, not on the window.
        Dim pai As Object = Member(frm, "cPublishAuthorizerInfo")
        For Each n As String In {"txt_P_ReferenceNo", "txt_P_CreationDate", "txt_ApprovalDate", "txt_P_CompanyName_E", "txt_PublisherName_E", "txt_PublishComment_E"}
            Ctl(frm, n).Text = ""
        Next
        For Each n As String In {"txt_P_DepartmentName_E", "txt_P_Post_E", "txt_P_Mail", "txt_P_TelNo"}
            Ctl(pai, n).Text = ""
        Next
        CType(Ctl(frm, "chk_ClientInfoInputted"), CheckBox).Checked = False
        ' Clearing and then adding five rows through subAddBasicSpreadRow gives rows set up by the
        ' window's own add path.
        Sheet(frm).Rows.Clear()
        frm.subAddBasicSpreadRow(5)
        ' Header cell (2,0) holds the select-all box; unticking it means every header click test
        ' starts from the same state.
        Sheet(frm).ColumnHeader.Cells(2, 0).Value = False
        ' FileAnswers is left alone here; none of the grid tests queue a file.
        Shown.Clear()
        Answers.Clear()
    End Sub

    Private Shared Sub Key(ByVal spread As Control, ByVal k As Keys)
        ' The method is looked up on Control, and Invoke on a virtual method still runs the
        ' spread's own override, so the key goes through the grid's handling as if typed.
        GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(spread, New Object() {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Codes and row numbers ("CE00131@-") listed by the open C_ContentsError; closes it.</summary>
    Private Shared Function ErrorList() As List(Of String)
        ' Only a visible error window counts, so one already closed is not read again.
        Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = "C_ContentsError" AndAlso x.Visible)
        ' Nothing means no error window opened; the no-findings test asserts exactly this.
        If f Is Nothing Then Return Nothing
        Dim dt As DataTable = CType(Member(f, "errorDataTable"), DataTable)
        ' Column 5 gives the code and column 2 the row number, joined as "CE00157@1"; header
        ' findings carry "-" as their row.
        Dim list As List(Of String) = dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(5)) & "@" & CStr(r(2))).ToList()
        ' Pressing the close button means the next check opens a new window instead of finding
        ' this one.
        CType(Ctl(f, "btn_Closes"), Button).PerformClick()
        Return list
    End Function

    <Fact>
    Public Sub ErrorCheckListsFindingsAndColoursTheCells()
        Dim frm = MainForm()
        OnUi(Sub()
                 ResetMain(frm)
                 Ctl(frm, "txt_P_ReferenceNo").Text = "REF-1"
                 ' The slash form of the creation date is expected to be reported (CE00131@-) and
                 ' colour its box yellow, while the reference box stays white.
                 Ctl(frm, "txt_P_CreationDate").Text = "2024/01/05"
                 Dim s As SheetView = Sheet(frm)
                 s.Cells(0, 3).Value = "Paint A"
                 ' Rows in the list are 1-based: the apostrophe in sheet row 0's number is listed
                 ' as CE00157@1 and cell (0,4) turns yellow.
                 s.Cells(0, 4).Value = "PN'1"
                 ' Sheet row 1 has a name but no product number and must give no finding at all,
                 ' so nothing ends in "@2".
                 s.Cells(1, 3).Value = "no number"
                 ' Sheet row 2 has a number but no name and is listed as row 3, with CE00027 and
                 ' CE00201.
                 s.Cells(2, 4).Value = "PN-2"
                 Click(frm, "btn_ErrChk")
                 Dim found As List(Of String) = ErrorList()
                 Assert.NotNull(found)
                 Assert.Contains("CE00131@-", found)
                 Assert.Contains("CE00157@1", found)
                 Assert.Contains("CE00027@3", found)
                 Assert.Contains("CE00201@3", found)
                 Assert.DoesNotContain("CE00001@-", found)
                 Assert.False(found.Any(Function(x) x.EndsWith("@2")))
                 Assert.Equal(Color.Yellow, Ctl(frm, "txt_P_CreationDate").BackColor)
                 Assert.Equal(Color.White, Ctl(frm, "txt_P_ReferenceNo").BackColor)
                 Assert.Equal(Color.Yellow, s.Cells(0, 4).BackColor)
                 Assert.NotEqual(Color.Yellow, s.Cells(2, 4).BackColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub ErrorCheckRulesAndTheNoFindingsMessage()
        Dim frm = MainForm()
        OnUi(Sub()
                 ResetMain(frm)
                 Dim pai As Object = Member(frm, "cPublishAuthorizerInfo")
                 Ctl(frm, "txt_P_ReferenceNo").Text = "REF-1"
                 Ctl(frm, "txt_P_CreationDate").Text = "2024-01-05"
                 Ctl(frm, "txt_P_CompanyName_E").Text = "ACME"
                 Ctl(frm, "txt_PublisherName_E").Text = "Taro"
                 Ctl(pai, "txt_P_DepartmentName_E").Text = "Quality"
                 Ctl(pai, "txt_P_Post_E").Text = "Manager"
                 Ctl(pai, "txt_P_Mail").Text = "a@b.example"
                 Ctl(pai, "txt_P_TelNo").Text = "+81-3-1234"
                 ' Every header field holds a valid value and no row is filled, so the check finds
                 ' nothing: no error window, only CI00001.
                 Click(frm, "btn_ErrChk")
                 Assert.Null(ErrorList())
                 Assert.Contains(Msg("CI00001"), Shown)

                 ' Lengths, half-width characters, date format and the rows' own rules.
                 Shown.Clear()
                 ' A 41-character reference, a 30th of February and a 13th month each add a header
                 ' finding.
                 Ctl(frm, "txt_P_ReferenceNo").Text = New String("R"c, 41)
                 Ctl(frm, "txt_P_CreationDate").Text = "2023-02-30"
                 Ctl(frm, "txt_ApprovalDate").Text = "2024-13-01"
                 Ctl(frm, "txt_P_CompanyName_E").Text = "ＡＣＭＥ"
                 ' Ticking the requester box brings the request and reply dates into the check;
                 ' both are given in forms other than the dash form the valid dates use.
                 CType(Ctl(frm, "chk_ClientInfoInputted"), CheckBox).Checked = True
                 Ctl(frm, "txt_RequestDate").Text = "2024-1-5"
                 Ctl(frm, "txt_ReplyDeadLine").Text = "2024/02/01"
                 Dim s As SheetView = Sheet(frm)
                 ' 129-character name, number and maker on sheet row 0 give the three findings
                 ' CE00121 to CE00123, all listed at row 1.
                 s.Cells(0, 3).Value = New String("n"c, 129)
                 s.Cells(0, 4).Value = New String("p"c, 129)
                 s.Cells(0, 5).Value = New String("m"c, 129)
                 s.Cells(1, 4).Value = "P2"
                 s.Cells(1, 7).Value = "2024-01-01"
                 ' Sheet row 1 carries the program's own version in column 14 and status "2", so
                 ' it gets no CW00002, while sheet row 0 with "0.00.01" does.
                 s.Cells(1, 14).Value = ComCConstDORTELOR.C_HARDCODING_VERSION
                 s.Cells(1, 17).Value = "2"
                 s.Cells(0, 14).Value = "0.00.01"
                 Click(frm, "btn_ErrChk")
                 Dim found As List(Of String) = ErrorList()
                 For Each expected As String In {"CE00056@-", "CE00131@-", "CE00030@-", "CE00132@-", "CE00121@1", "CE00122@1", "CE00123@1", "CE00201@2", "CE00036@2", "CE00015@-", "CE00031@-", "CE00032@-", "CE00017@-", "CW00002@1"}
                     Assert.Contains(expected, found)
                 Next
                 ' Unlike the nameless row in the previous test that had only a number, this
                 ' nameless row with a date, version and status gets no CE00027.
                 Assert.DoesNotContain("CE00027@2", found)
                 Assert.DoesNotContain("CW00002@2", found)
                 Assert.DoesNotContain(Msg("CI00001"), Shown)
                 ' The window is shared, so the invalid values are cleared before the next test.
                 ResetMain(frm)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTickedRowsAndTheirFiles()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "grid-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim xml As String = Path.Combine(dir, "row3.xml")
        File.WriteAllText(xml, "<x/>")
        Dim frm = MainForm()
        OnUi(Sub()
                 ResetMain(frm)
                 Dim s As SheetView = Sheet(frm)
                 s.Cells(0, 4).Value = "A"
                 s.Cells(1, 4).Value = "B"
                 s.Cells(2, 4).Value = "C"
                 ' Column 15 of sheet row 2 names this file, so deleting that row must remove it
                 ' from disk.
                 s.Cells(2, 15).Value = xml
                 Click(frm, "btn_Delete")
                 ' With nothing ticked the delete stops at CE00055 and leaves all five rows.
                 Assert.Contains(Msg("CE00055"), Shown)
                 Assert.Equal(5, s.RowCount)

                 s.Cells(0, 0).Value = True
                 s.Cells(2, 0).Value = True
                 ' The queued Cancel answers the confirmation, and the rows stay.
                 Answers.Enqueue(DialogResult.Cancel)
                 Click(frm, "btn_Delete")
                 Assert.Equal(5, s.RowCount)

                 Shown.Clear()
                 ' With no queued answer the confirmation goes ahead; CW00012 then CI00007 are the
                 ' only messages, in that order.
                 Click(frm, "btn_Delete")
                 Assert.Equal({Msg("CW00012"), Msg("CI00007")}, Shown.ToArray())
                 ' Rows A, B, C and two empty rows, minus ticked rows 0 and 2, leave B and two
                 ' empty rows: three in all, B on top.
                 Assert.Equal(3, s.RowCount)
                 Assert.Equal("B", CStr(s.Cells(0, 4).Value))
                 Assert.Null(s.Cells(1, 4).Value)
                 Assert.False(File.Exists(xml))
             End Sub)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub AddRowsThroughTheCountDialogUpToOneHundred()
        Dim frm = MainForm()
        Dim tries As New List(Of String)
        OnUi(Sub()
                 ResetMain(frm)
                 ' Row 4 is the last of five and holds "LAST", to show that added rows come after
                 ' the existing ones.
                 Sheet(frm).Cells(4, 4).Value = "LAST"
                 OnNextDialog.Enqueue(Sub(f)
                                           ' Tried in one dialog: empty, zero, 96 (5 + 96 = 101,
                                           ' over 100) and 95 (5 + 95 = 100); only the last passes
                                           ' and shows nothing.
                                           For Each count As String In {"", "0", "96", "95"}
                                               Ctl(f, "txt_AddLineCount").Text = count
                                               Shown.Clear()
                                               CType(Ctl(f, "btn_Ok"), Button).PerformClick()
                                               tries.Add(String.Join("|", Shown))
                                           Next
                                       End Sub)
                 Click(frm, "btn_AddRow")
                 Assert.Equal({Msg("CE00193"), Msg("CE00194"), Msg("CE00195"), ""}, tries.ToArray())
                 Dim s As SheetView = Sheet(frm)
                 Assert.Equal(100, s.RowCount)
                 Assert.Equal("LAST", CStr(s.Cells(4, 4).Value))

                 tries.Clear()
                 ' At 100 rows even one more is refused with CE00195; Cancel is then pressed to
                 ' leave the dialog.
                 OnNextDialog.Enqueue(Sub(f)
                                           Ctl(f, "txt_AddLineCount").Text = "1"
                                           Shown.Clear()
                                           CType(Ctl(f, "btn_Ok"), Button).PerformClick()
                                           tries.Add(String.Join("|", Shown))
                                           CType(Ctl(f, "btn_Cancel"), Button).PerformClick()
                                       End Sub)
                 Click(frm, "btn_AddRow")
                 Assert.Equal({Msg("CE00195")}, tries.ToArray())
                 Assert.Equal(100, s.RowCount)
                 ResetMain(frm)
             End Sub)
    End Sub

    <Fact>
    Public Sub CtrlFFindsTheNextMatchingCellAndWraps()
        Dim frm = MainForm()
        Dim hits As New List(Of String)
        OnUi(Sub()
                 ResetMain(frm)
                 Dim s As SheetView = Sheet(frm)
                 s.Cells(0, 3).Value = "Paint A"
                 s.Cells(2, 4).Value = "PN-2"
                 s.Cells(3, 3).Value = "paint b"
                 ' The search starts from the active cell (0,3).
                 s.ActiveRowIndex = 0
                 s.ActiveColumnIndex = 3
                 OnNextDialog.Enqueue(Sub(f)
                                           ' "PAINT" skips the active cell and lands on (3,3)
                                           ' "paint b", so case is ignored; "paint" from there
                                           ' wraps to (0,3); "zzz" matches nothing, shows a
                                           ' message and leaves the active cell at (0,3).
                                           For Each text As String In {"PAINT", "paint", "zzz"}
                                               Ctl(f, "txtSearch").Text = text
                                               Shown.Clear()
                                               CType(Ctl(f, "btn_Search"), Button).PerformClick()
                                               hits.Add(s.ActiveRowIndex & "," & s.ActiveColumnIndex & If(Shown.Count > 0, "!", ""))
                                           Next
                                       End Sub)
                 ' Ctrl+F goes to the grid control as a key press, which opens the search dialog
                 ' that the queued handler drives.
                 Key(Ctl(frm, "BasicSpread"), Keys.Control Or Keys.F)
                 Assert.Equal({"3,3", "0,3", "0,3!"}, hits.ToArray())
             End Sub)
    End Sub

    ''' <summary>A left click on the main grid's column header cell (row, column).</summary>
    Private Shared Sub HeaderClick(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer)
        Dim at As Point = Point.Empty
        ' The header area is scanned every 2 pixels, 200 down and across the full width, and the
        ' first point that hits header cell (row, column) is kept.
        For y As Integer = 0 To 200 Step 2
            For x As Integer = 0 To spread.Width Step 2
                Dim hit As HitTestInformation = spread.HitTest(x, y)
                If at.IsEmpty AndAlso hit.Type = HitTestType.ColumnHeader AndAlso hit.HeaderInfo.Row = row AndAlso hit.HeaderInfo.Column = column Then at = New Point(x, y)
            Next
        Next
        ' The test fails here when no scanned point hits the asked header cell.
        Assert.False(at.IsEmpty)
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)
        ' Down and up are sent at the same point, the pair that makes a click.
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(spread, New Object() {press})
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(spread, New Object() {press})
    End Sub

    <Fact>
    Public Sub HeaderClickSortsWholeRowsAscendingThenDescending()
        Dim frm = MainForm()
        OnUi(Sub()
                 ResetMain(frm)
                 Dim s As SheetView = Sheet(frm)
                 Dim spread As FpSpread = CType(Member(frm, "BasicSpread"), FpSpread)
                 ' The names start out of order, Cc, Aa, Bb, with matching numbers and file names
                 ' in columns 4 and 15 so whole rows can be checked.
                 Dim names As String() = {"Cc", "Aa", "Bb"}
                 For r As Integer = 0 To 2
                     s.Cells(r, 3).Value = names(r)
                     s.Cells(r, 4).Value = "No." & names(r)
                     s.Cells(r, 15).Value = names(r) & ".xml"
                 Next
                 Dim column = Function(c As Integer) Enumerable.Range(0, 3).Select(Function(r) CStr(s.Cells(r, c).Value)).ToArray()

                 ' Header row 1 of column 3 is the column caption; one click sorts ascending.
                 HeaderClick(spread, 1, 3)
                 Assert.Equal({"Aa", "Bb", "Cc"}, column(3))
                 Assert.Equal({"No.Aa", "No.Bb", "No.Cc"}, column(4))
                 Assert.Equal({"Aa.xml", "Bb.xml", "Cc.xml"}, column(15))
                 ' Empty rows 3 and 4 stay below the filled ones after the sort.
                 Assert.True(String.IsNullOrEmpty(CStr(s.Cells(3, 3).Value)))
                 Assert.Equal(3, s.ColumnHeaderAutoSortIndex)

                 ' A second click on the same caption turns the order to descending.
                 HeaderClick(spread, 1, 3)
                 Assert.Equal({"Cc", "Bb", "Aa"}, column(3))
                 Assert.Equal({"Cc.xml", "Bb.xml", "Aa.xml"}, column(15))
                 Assert.Equal(Model.SortIndicator.Descending, s.Columns(3).SortIndicator)

                 ' Neither the select-all column nor the product group header (over eight columns) sorts.
                 HeaderClick(spread, 0, 0)
                 HeaderClick(spread, 0, 3)
                 Assert.Equal({"Cc", "Bb", "Aa"}, column(3))
                 Assert.Equal(3, s.ColumnHeaderAutoSortIndex)
                 ResetMain(frm)
             End Sub)
    End Sub

    <Fact>
    Public Sub HeaderCheckBoxTicksRowsWithAProductNumberAndUnticksAll()
        Dim frm = MainForm()
        OnUi(Sub()
                 ResetMain(frm)
                 Dim s As SheetView = Sheet(frm)
                 ' Sheet rows 0 and 3 have numbers, row 1 only a name, rows 2 and 4 nothing.
                 s.Cells(0, 4).Value = "A"
                 s.Cells(1, 3).Value = "name only"
                 s.Cells(3, 4).Value = "D"
                 Dim spread As FpSpread = CType(Member(frm, "BasicSpread"), FpSpread)
                 ' The header click ticks only rows with a product number, giving True, False,
                 ' False, True, False, and leaves the header box ticked and unlocked.
                 HeaderClick(spread, 2, 0)
                 Dim ticked = Enumerable.Range(0, s.RowCount).Select(Function(r) CBool(s.Cells(r, 0).Value)).ToArray()
                 Assert.Equal({True, False, False, True, False}, ticked)
                 Assert.True(CBool(s.ColumnHeader.Cells(2, 0).Value))
                 Assert.False(s.ColumnHeader.Cells(2, 0).Locked)

                 ' Row 1 is ticked by hand to show the second click clears every tick, not only
                 ' those the first click set.
                 s.Cells(1, 0).Value = True
                 HeaderClick(spread, 2, 0)
                 Assert.False(Enumerable.Range(0, s.RowCount).Any(Function(r) CBool(s.Cells(r, 0).Value)))
                 Assert.False(CBool(s.ColumnHeader.Cells(2, 0).Value))
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteKeyClearsTheSelectedUnlockedCells()
        Dim frm = MainForm()
        OnUi(Sub()
                 ResetMain(frm)
                 Dim s As SheetView = Sheet(frm)
                 For r As Integer = 0 To 2
                     For c As Integer = 3 To 7
                         s.Cells(r, c).Value = "v" & r & c
                     Next
                 Next
                 Dim spread As Control = Ctl(frm, "BasicSpread")
                 ' Active cell (0,2); Right moves to (0,3), Shift+Down extends to (1,3) and
                 ' Shift+Right to (1,4), so the block is rows 0 to 1, columns 3 to 4.
                 s.ActiveRowIndex = 0
                 s.ActiveColumnIndex = 2
                 Key(spread, Keys.Right)
                 Key(spread, Keys.Shift Or Keys.Down)
                 Key(spread, Keys.Shift Or Keys.Right)
                 Key(spread, Keys.Delete)
                 ' The four cells of the block are cleared; (0,5) to its right and (2,3) below it
                 ' keep their values.
                 Assert.Null(s.Cells(0, 3).Value)
                 Assert.Null(s.Cells(1, 4).Value)
                 Assert.Equal("v05", CStr(s.Cells(0, 5).Value))
                 Assert.Equal("v23", CStr(s.Cells(2, 3).Value))

                 ' A selection that reaches a locked column (7) is left as it is.
                 s.ActiveRowIndex = 2
                 ' From (2,5), Right gives (2,6) and Shift+Right extends to (2,7), so the block is
                 ' (2,6) to (2,7).
                 s.ActiveColumnIndex = 5
                 Key(spread, Keys.Right)
                 Key(spread, Keys.Shift Or Keys.Right)
                 Key(spread, Keys.Delete)
                 ' Even the unlocked cell (2,6) keeps v26.
                 Assert.Equal("v26", CStr(s.Cells(2, 6).Value))
                 Assert.Equal("v27", CStr(s.Cells(2, 7).Value))
                 ResetMain(frm)
             End Sub)
    End Sub
End Class
