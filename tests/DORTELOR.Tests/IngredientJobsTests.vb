Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports Common
Imports DORTELOR
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>
''' Jobs of the ingredient screen C_IngredientInfo (with C_SubstanceGSelect and C_MessageInfo), reached
''' from the main window's 成分情報 button or a double click on column 10 of its grid.
''' </summary>
Public Class IngredientJobsTests

    ''' <summary>
    ''' NonPublic reaches the forms' private handlers, and IgnoreCase lets GetMethod match a handler
    ''' name whatever its case.
    ''' </summary>
    Private Const AllFlags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase

    ''' <summary>A click on a header cell of the ingredient grid, as the grid reports it.</summary>
    Private Shared Sub HeaderClick(ByVal frm As C_IngredientInfo, ByVal row As Integer, ByVal col As Integer)
        ' CellClickEventArgs is built through its non-public constructor from row, column and
        ' True; the double-click test passes False instead. The private handler is then invoked
        ' with the grid as sender. The tests use header (2, 0) for 選択, (2, 1) for 行追加 and (1, 4)
        ' for 一括.
        Dim args = CType(Activator.CreateInstance(GetType(CellClickEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {row, col, True}, Nothing), CellClickEventArgs)
        GetType(C_IngredientInfo).GetMethod("IngredientSpread_CellClick", AllFlags).Invoke(frm, New Object() {Member(frm, "IngredientSpread"), args})
    End Sub

    Private Shared Function Grid(ByVal frm As Form) As SheetView
        Return CType(Member(frm, "IngredientSpread_Sheet"), SheetView)
    End Function

    Private Shared Function MainSheet() As SheetView
        Return CType(Member(MainForm(), "BasicSpread_Sheet"), SheetView)
    End Function

    ''' <summary>Types product row 0 of the main window (the only ticked row), with no ingredient data yet.</summary>
    Private Shared Sub TypeProductRow(ByVal productNo As String)
        ' Columns 10, 11, 14, 15, 16, 17 and 20 are emptied so no ingredient state from an earlier
        ' test reaches the screen. The tests later find the XML path in column 15 and status
        ' values in columns 17 and 20.
        Dim sheet As SheetView = MainSheet()
        OnUi(Sub()
                 For r As Integer = 0 To sheet.RowCount - 1
                     sheet.Cells(r, 0).Value = False
                 Next
                 sheet.Cells(0, 0).Value = True
                 sheet.Cells(0, 3).Value = "Product " & productNo
                 sheet.Cells(0, 4).Value = productNo
                 For Each c As Integer In New Integer() {10, 11, 14, 15, 16, 17, 20}
                     sheet.Cells(0, c).Value = Nothing
                 Next
             End Sub)
    End Sub

    ''' <summary>The main window's 成分情報 button on the ticked row; returns the ingredient screen it shows.</summary>
    Private Shared Function OpenFromButton() As C_IngredientInfo
        Dim frm As C_IngredientInfo = Nothing
        OnUi(Sub()
                 Click(MainForm(), "btn_IngredientInfo")
                 ' Last() takes the newest instance when an earlier screen of the same type is
                 ' still listed.
                 frm = Application.OpenForms.OfType(Of C_IngredientInfo)().Last()
             End Sub)
        Assert.True(frm.Visible)
        Return frm
    End Function

    ''' <summary>Codes of the open error lists (C_ContentsError), as "code:row"; the lists are closed.</summary>
    Private Shared Function ErrorCodes() As List(Of String)
        Dim codes As New List(Of String)
        ' ToList copies OpenForms first, because Close removes forms from that collection during
        ' the loop. Column 5 gives the code and column 2 the row, so a message on grid row index 1
        ' reads "CE00162:2", and one not tied to a row reads "-".
        For Each f As C_ContentsError In Application.OpenForms.OfType(Of C_ContentsError)().ToList()
            For Each r As DataRow In CType(Member(f, "errorDataTable"), DataTable).Rows
                codes.Add(CStr(r(5)) & ":" & CStr(r(2)))
            Next
            ' Each list is closed as it is read, so the next call returns only the codes from the
            ' next check.
            f.Close()
        Next
        Return codes
    End Function

    ''' <summary>Runs a test with the session temp folder moved to a fresh folder, and leaves no ingredient screen open.</summary>
    Private Shared Sub InFreshTemp(ByVal body As Action(Of String))
        MainForm()
        Dim oldTemp As String = ComCConstDORTELOR.P_strTempPath
        Dim temp As String = Path.Combine(Path.GetTempPath(), "ing" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(temp)
        ' The working XML now lands in this fresh folder, and the main window's column 15 is later
        ' checked to start with it. The old path is put back in Finally.
        ComCConstDORTELOR.P_strTempPath = temp
        ' The queues are emptied so an answer left by an earlier test cannot be used by this one.
        Shown.Clear()
        Answers.Clear()
        OnNextDialog.Clear()
        Try
            body(temp)
        Finally
            ' Cleanup closes any remaining error lists, then leaves each open ingredient screen.
            ' P_boolNoDispMsgFlg is the flag that the notice's "don't show again" tick sets, and
            ' setting it True here means no notice dialog waits for an answer.
            OnUi(Sub()
                     ErrorCodes()
                     For Each f As C_IngredientInfo In Application.OpenForms.OfType(Of C_IngredientInfo)().ToList()
                         CommonUtils.P_boolNoDispMsgFlg = True
                         Click(f, "btn_BasicInfo")
                     Next
                 End Sub)
            ComCConstDORTELOR.P_strTempPath = oldTemp
        End Try
    End Sub

    Private Shared Function SubstanceNames(ByVal xmlPath As String) As String
        Dim doc As New XmlDocument()
        doc.Load(xmlPath)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("i", "http://std.iec.ch/iec62474")
        ' Each Product/Substance element in the IEC 62474 namespace gives its name attribute
        ' followed directly by its comment attribute, and the results are joined by commas. With
        ' no substances the result is "".
        Return String.Join(",", doc.SelectNodes("//i:Product/i:Substance", ns).Cast(Of XmlElement)().Select(Function(e) e.GetAttribute("name") & e.GetAttribute("comment")))
    End Function

    <Fact>
    Public Sub SubstancesChosenSavedShownOnTheMainWindowAndReadBack()
        InFreshTemp(
            Sub(temp)
                TypeProductRow("ING-1")
                ' False lets the notice show when the screen is left, so the handler queued for it
                ' below is actually used.
                CommonUtils.P_boolNoDispMsgFlg = False
                Dim frm As C_IngredientInfo = OpenFromButton()
                OnUi(Sub()
                         Dim g As SheetView = Grid(frm)
                         ' A new screen with no data starts with four blank rows.
                         Assert.Equal(4, g.RowCount)
                         ' 選択 on row 0: the picker finds the CAS and hands the substance back.
                         g.ActiveRowIndex = 0 : g.ActiveColumnIndex = 0
                         ' The picker searches by CAS and then selects. The substance's name, CAS
                         ' and a ○ in column 6 come back into row 0.
                         OnNextDialog.Enqueue(Sub(pick)
                                                 CType(Member(pick, "txt_SearchKey"), TextBox).Text = "7440-43-9"
                                                 Click(pick, "btn_RefersCasId")
                                                 Click(pick, "btn_Select")
                                             End Sub)
                         HeaderClick(frm, 2, 0)
                         Assert.Equal("Cadmium", g.Cells(0, 0).Text)
                         Assert.Equal("7440-43-9", g.Cells(0, 1).Text)
                         Assert.Equal("○", g.Cells(0, 6).Text)
                         ' With 99.5 in row 1, the contents add up to 0.5 + 99.5 = 100, and the
                         ' check below reports no error for them.
                         g.Cells(0, 2).Value = "0.5"
                         ' 行追加 inserts a blank row below the active row.
                         HeaderClick(frm, 2, 1)
                         Assert.Equal(5, g.RowCount)
                         Assert.Equal("", g.Cells(1, 0).Text)
                         g.Cells(1, 0).Value = "Water"
                         g.Cells(1, 1).Value = "7732-18-5"
                         g.Cells(1, 2).Value = "99.5"
                         ' 一括 ticks the rows without a regulation hit.
                         HeaderClick(frm, 1, 4)
                         ' Row 0 carries ○ in column 6 and stays unticked; Water has no hit and is
                         ' ticked.
                         Assert.False(CBool(g.Cells(0, 4).Value))
                         Assert.True(CBool(g.Cells(1, 4).Value))
                         ' "1" declares a listed substance. With "0" and a listed CAS, the check
                         ' raises CE00200, as the error test shows.
                         CType(Member(frm, "pul_DeclarationSubstanceM"), ComboBox).SelectedValue = "1"
                         Click(frm, "btn_ErrChk")
                         Assert.Empty(ErrorCodes())
                         Assert.Contains(Msg("CI00001"), Shown)
                         ' Back to the main window: draft save, then the notice, ticked "don't show again".
                         OnNextDialog.Enqueue(Sub(note)
                                                 CType(Member(note, "chk_ShowMsg"), CheckBox).Checked = True
                                                 Click(note, "btn_Ok")
                                             End Sub)
                         Click(frm, "btn_BasicInfo")
                     End Sub)
                Assert.Empty(OnNextDialog)
                Assert.True(CommonUtils.P_boolNoDispMsgFlg)
                Dim sheet As SheetView = MainSheet()
                OnUi(Sub()
                         Assert.True(DefaultInstance("C_BasicInfo").Visible)
                         ' After the save, the row gets "2" in column 17 and the declaration "1"
                         ' in column 20, and columns 10 and 11 are filled. The XML holds both
                         ' substances in grid order.
                         Assert.Equal("2", CStr(sheet.Cells(0, 17).Value))
                         Assert.Equal("1", CStr(sheet.Cells(0, 20).Value))
                         Assert.False(String.IsNullOrEmpty(CStr(sheet.Cells(0, 10).Value)))
                         Assert.False(String.IsNullOrEmpty(CStr(sheet.Cells(0, 11).Value)))
                         Assert.StartsWith(temp, CStr(sheet.Cells(0, 15).Value))
                         Assert.Equal("Cadmium@0,Water@1", SubstanceNames(CStr(sheet.Cells(0, 15).Value)))
                     End Sub)
                ' Opened again, the same rows come back from the working XML.
                frm = OpenFromButton()
                ' Reloaded from the XML, the grid has exactly the two saved rows, without the
                ' blank padding of a new screen.
                OnUi(Sub()
                         Dim g As SheetView = Grid(frm)
                         Assert.Equal(2, g.RowCount)
                         Assert.Equal("Water", g.Cells(1, 0).Text)
                         Assert.Equal("99.5", g.Cells(1, 2).Text)
                         Assert.True(CBool(g.Cells(1, 4).Value))
                         Assert.Equal("1", CStr(CType(Member(frm, "pul_DeclarationSubstanceM"), ComboBox).SelectedValue))
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub SubstancePickerNarrowsSearchesAndCancels()
        InFreshTemp(
            Sub(temp)
                TypeProductRow("ING-2")
                Dim frm As C_IngredientInfo = OpenFromButton()
                Dim seen As New List(Of String)
                OnUi(Sub()
                         Dim g As SheetView = Grid(frm)
                         ' 選択 needs the active cell in the name or CAS column.
                         g.ActiveRowIndex = 0 : g.ActiveColumnIndex = 2
                         ' Column 2 is neither the name nor the CAS column, so the click shows
                         ' CE00047 and no picker opens.
                         HeaderClick(frm, 2, 0)
                         Assert.Contains(Msg("CE00047"), Shown)
                         g.ActiveColumnIndex = 1
                         ' The picker handler only records what it sees into seen; the comparison
                         ' runs after OnUi returns, once the dialog is closed.
                         OnNextDialog.Enqueue(
                             Sub(pick)
                                 Dim dgv As DataGridView = CType(Member(pick, "dataGridView"), DataGridView)
                                 Dim key As TextBox = CType(Member(pick, "txt_SearchKey"), TextBox)
                                 ' The full row count is kept so the test can check that releasing
                                 ' the narrowing restores it.
                                 Dim all As Integer = dgv.RowCount
                                 Dim current As Func(Of String) = Function() CStr(dgv.CurrentRow.Cells(0).Value)
                                 ' With these two narrowing boxes ticked, the list shrinks to the
                                 ' two CAS numbers expected first in seen.
                                 CType(Member(pick, "chk_SubstanceNarrowDown1"), CheckBox).Checked = True
                                 CType(Member(pick, "chk_SubstanceNarrowDown5"), CheckBox).Checked = True
                                 Click(pick, "btn_NarrowDown")
                                 seen.Add(String.Join(" ", dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value))))
                                 Click(pick, "btn_Release")
                                 seen.Add(CStr(dgv.RowCount = all))
                                 ' Repeated English-name searches for "cadmium" step through the
                                 ' matches and wrap around: 7440-43-9, then 1306-19-0, then
                                 ' 7440-43-9 again.
                                 key.Text = "cadmium"
                                 Click(pick, "btn_RefersEName")
                                 seen.Add(current())
                                 Click(pick, "btn_RefersEName")
                                 seen.Add(current())
                                 Click(pick, "btn_RefersEName")
                                 seen.Add(current())
                                 ' An EC number search moves the current row to 7439-97-6.
                                 key.Text = "231-106-7"
                                 Click(pick, "btn_RefersEcNo")
                                 seen.Add(current())
                                 key.Text = "Lead"
                                 ' rad_SearchMethod2 changes how the key is matched, and "Lead"
                                 ' then lands on 7439-92-1.
                                 CType(Member(pick, "rad_SearchMethod2"), RadioButton).Checked = True
                                 Click(pick, "btn_RefersEName")
                                 seen.Add(current())
                                 ' A CAS search with no match raises CE00048, which is checked
                                 ' after the dialog.
                                 key.Text = "no such substance"
                                 Click(pick, "btn_RefersCasId")
                                 ' The local-name button may be hidden, so seen holds seven or
                                 ' eight entries; hence Take(7) and the conditional check of
                                 ' seen(7).
                                 If CType(Member(pick, "btn_RefersLName"), Button).Visible Then
                                     key.Text = "水銀"
                                     Click(pick, "btn_RefersLName")
                                     seen.Add(current())
                                 End If
                                 ' Cancel hands nothing back, so row 0 stays empty.
                                 Click(pick, "btn_Cancel")
                             End Sub)
                         HeaderClick(frm, 2, 0)
                         Assert.Equal("", g.Cells(0, 0).Text)
                     End Sub)
                Assert.Equal(New String() {"56-35-9 25637-99-4", "True", "7440-43-9", "1306-19-0", "7440-43-9", "7439-97-6", "7439-92-1"}, seen.Take(7).ToArray())
                Assert.Contains(Msg("CE00048"), Shown)
                If seen.Count > 7 Then Assert.Equal("7439-97-6", seen(7))
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshConfirmReleaseDeleteAndClearAll()
        InFreshTemp(
            Sub(temp)
                TypeProductRow("ING-3")
                Dim frm As C_IngredientInfo = OpenFromButton()
                ' TypeProductRow cleared column 15, so the path read here was set by opening the
                ' screen. The XML it names is checked as the grid changes.
                Dim xml As String = CStr(MainSheet().Cells(0, 15).Value)
                OnUi(Sub()
                         Dim g As SheetView = Grid(frm)
                         g.Cells(0, 0).Value = "typed name"
                         g.Cells(0, 1).Value = "7439-92-1"
                         g.Cells(0, 2).Value = "1"
                         g.Cells(1, 0).Value = "Water"
                         g.Cells(1, 1).Value = "7732-18-5"
                         g.Cells(1, 2).Value = "99"
                         g.Cells(1, 4).Value = True
                         ' 物質情報更新 takes name and regulation hits from the substance table by CAS.
                         Click(frm, "btn_UpdateSubstance")
                         ' The typed name in row 0 is replaced by "Lead" from CAS 7439-92-1, and
                         ' its hit shows as ○ in column 6.
                         Assert.Equal("Lead", g.Cells(0, 0).Text)
                         Assert.Equal("○", g.Cells(0, 6).Text)
                         Assert.Contains(Msg("CI00006"), Shown)
                         CType(Member(frm, "pul_DeclarationSubstanceM"), ComboBox).SelectedValue = "1"
                         ' 確定: written to the XML, read-only, the button turns into 確定解除.
                         Click(frm, "btn_Decision")
                         ' The first click confirms: it sets the decision time, disables 削除 and
                         ' writes both rows to the XML. A second click on the same button
                         ' releases.
                         Assert.Contains(Msg("CI00004"), Shown)
                         Assert.False(String.IsNullOrEmpty(CType(Member(frm, "txt_DecisionTime"), TextBox).Text))
                         Assert.False(CType(Member(frm, "btn_Delete"), Button).Enabled)
                         Assert.Equal("Lead@0,Water@1", SubstanceNames(xml))
                         ' 確定解除: draft again, editable.
                         Click(frm, "btn_Decision")
                         Assert.Equal("", CType(Member(frm, "txt_DecisionTime"), TextBox).Text)
                         Assert.True(CType(Member(frm, "btn_Delete"), Button).Enabled)
                         ' 削除 of the active row; Cancel keeps it.
                         g.ActiveRowIndex = 0
                         ' The queued Cancel answers the delete confirmation, so four rows stay.
                         ' With no answer queued, the second delete goes through and Water moves
                         ' up to row 0.
                         Answers.Enqueue(DialogResult.Cancel)
                         Click(frm, "btn_Delete")
                         Assert.Equal(4, g.RowCount)
                         Click(frm, "btn_Delete")
                         Assert.Equal(3, g.RowCount)
                         Assert.Equal("Water", g.Cells(0, 0).Text)
                         ' 全クリア: four blank rows, no substance left in the XML.
                         Click(frm, "btn_AllClear")
                         ' All clear resets the grid to four blank rows and also removes every
                         ' substance from the XML.
                         Assert.Contains(Msg("CI00005"), Shown)
                         Assert.Equal(4, g.RowCount)
                         Assert.Equal("", g.Cells(0, 0).Text)
                         Assert.Equal("", SubstanceNames(xml))
                         CommonUtils.P_boolNoDispMsgFlg = True
                         Click(frm, "btn_BasicInfo")
                         ' Leaving after the clear sets column 17 to "3" and empties column 16,
                         ' whereas a save with substances left "2" in column 17.
                         Assert.Equal("3", CStr(MainSheet().Cells(0, 17).Value))
                         Assert.Equal("", CStr(MainSheet().Cells(0, 16).Value))
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub ErrorRulesBlockConfirmAndLeaving()
        InFreshTemp(
            Sub(temp)
                TypeProductRow("ING-4")
                Dim frm As C_IngredientInfo = OpenFromButton()
                OnUi(Sub()
                         Dim g As SheetView = Grid(frm)
                         Dim decl As ComboBox = CType(Member(frm, "pul_DeclarationSubstanceM"), ComboBox)
                         ' Row 0 has content 0 and a tick; row 1 has a non-ASCII name and a CAS
                         ' outside the substance table. Row indexes show up one higher in the
                         ' codes, so row 0 reports as 1 and row 1 as 2, and "-" marks a message
                         ' for the whole screen.
                         g.Cells(0, 0).Value = "Lead" : g.Cells(0, 1).Value = "7439-92-1" : g.Cells(0, 2).Value = "0" : g.Cells(0, 4).Value = True
                         g.Cells(1, 0).Value = "鉛" : g.Cells(1, 1).Value = "123-45-6" : g.Cells(1, 2).Value = "1"
                         Click(frm, "btn_UpdateSubstance")
                         Click(frm, "btn_ErrChk")
                         Dim codes As List(Of String) = ErrorCodes()
                         ' The codes are asserted in the order the error lists produce them.
                         Assert.Equal(New String() {"CE00129:-", "CE00045:1", "CE00165:1", "CE00196:2", "CE00164:2"}, codes.ToArray())
                         ' Declared "contains none" with a listed CAS; declared "contains" with no hit.
                         decl.SelectedValue = "0"
                         ' Declaration "0" with Lead's CAS still listed gives only CE00200 on row
                         ' 1.
                         g.Cells(0, 2).Value = "1" : g.Cells(0, 4).Value = False
                         g.Cells(1, 0).Value = "Other" : g.Cells(1, 4).Value = True
                         Click(frm, "btn_ErrChk")
                         Assert.Equal(New String() {"CE00200:1"}, ErrorCodes().ToArray())
                         decl.SelectedValue = "1"
                         ' With row 0 emptied, only "Other" and its unknown CAS remain. 確定 is
                         ' refused with CE00198, leaving no decision time and no CI00004.
                         g.Cells(0, 1).Value = "" : g.Cells(0, 0).Value = "" : g.Cells(0, 2).Value = ""
                         Click(frm, "btn_UpdateSubstance")
                         Click(frm, "btn_Decision")
                         Assert.Equal(New String() {"CE00198:-"}, ErrorCodes().ToArray())
                         Assert.Equal("", CType(Member(frm, "txt_DecisionTime"), TextBox).Text)
                         Assert.DoesNotContain(Msg("CI00004"), Shown)
                         ' An '@' in a comment stops the draft save, so the screen stays open.
                         g.Cells(1, 3).Value = "a@b"
                         ' The flag keeps the notice away, so the only thing that can hold the
                         ' screen open is the failed save and its CE00162 on grid row index 1.
                         CommonUtils.P_boolNoDispMsgFlg = True
                         Click(frm, "btn_BasicInfo")
                         Assert.True(frm.Visible)
                         Assert.Equal(New String() {"CE00162:2"}, ErrorCodes().ToArray())
                         ' With "ab", the draft save succeeds and the main window shows again.
                         g.Cells(1, 3).Value = "ab"
                         Click(frm, "btn_BasicInfo")
                         Assert.True(DefaultInstance("C_BasicInfo").Visible)
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheDeclarationOpensReadOnly()
        InFreshTemp(
            Sub(temp)
                TypeProductRow("ING-5")
                Dim sheet As SheetView = MainSheet()
                Dim main As C_BasicInfo = MainForm()
                Dim frm As C_IngredientInfo = Nothing
                OnUi(Sub()
                         ' Columns 10, 17 and 20 mimic a row that already has saved ingredient
                         ' data, and the double click on column 10 opens that data.
                         sheet.Cells(0, 10).Value = "x"
                         sheet.Cells(0, 17).Value = "2"
                         sheet.Cells(0, 20).Value = "1"
                         ' The arguments are built as in HeaderClick but with False as the third
                         ' argument, and sent to the main grid's private double-click handler at
                         ' row 0, column 10.
                         Dim args = CType(Activator.CreateInstance(GetType(CellClickEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {0, 10, False}, Nothing), CellClickEventArgs)
                         GetType(C_BasicInfo).GetMethod("BasicSpread_CellDoubleClick", AllFlags).Invoke(main, New Object() {Member(main, "BasicSpread"), args})
                         frm = Application.OpenForms.OfType(Of C_IngredientInfo)().Last()
                         Assert.True(frm.Visible)
                         ' The main window hides while the ingredient screen is shown. The
                         ' confirm, clear and grid edit controls are locked, leaving only the way
                         ' back.
                         Assert.False(main.Visible)
                         Assert.False(CType(Member(frm, "btn_Decision"), Button).Enabled)
                         Assert.False(CType(Member(frm, "btn_AllClear"), Button).Enabled)
                         Assert.True(Grid(frm).Columns(0).Locked)
                         Assert.True(CType(Member(frm, "btn_BasicInfo"), Button).Enabled)
                         CommonUtils.P_boolNoDispMsgFlg = True
                         ' The flag is set so no notice waits for an answer on the way back;
                         ' afterwards column 17 keeps "2" and column 11 stays empty.
                         Click(frm, "btn_BasicInfo")
                         ' Nothing is handed back to the main window's row.
                         Assert.True(main.Visible)
                         Assert.Equal("2", CStr(sheet.Cells(0, 17).Value))
                         Assert.True(String.IsNullOrEmpty(CStr(sheet.Cells(0, 11).Value)))
                     End Sub)
            End Sub)
    End Sub
End Class
