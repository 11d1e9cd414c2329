Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports ClosedXML.Excel
Imports Common
Imports Xunit

''' <summary>
''' File > Print > Excel output (IMJ01 through DORTELOR01Print and CommonExcel), and the Excel part
''' of Save (approval): the sheets made from the template must hold what was entered.
''' </summary>
Public Class ExcelOutputTests


    ''' <summary>
    ''' Builds a new CommonLanguageManager on each call and passes an empty third argument to
    ''' funcstrTranslatestr, so expected titles and labels follow the manager's current language
    ''' instead of fixed text.
    ''' </summary>
    Private Shared Function Tr(ByVal section As String, ByVal key As String) As String
        Return New CommonLanguageManager().funcstrTranslatestr(section, key, "")
    End Function

    ''' <summary>
    ''' Two ticked products (the first with two ingredients in its XML, the second without XML) and
    ''' an unticked third, publisher data entered through the publisher window, header text boxes.
    ''' </summary>
    Private Shared Sub EnterData(ByVal frm As DORTELOR.C_BasicInfo, ByVal dir As String, ByVal clientInfo As Boolean)
        ' The tick decides whether the requester rows survive on the sheet: False drops them and
        ' shifts the lower cells up two rows, True keeps them, which is how the two tests differ.
        Member(frm, "chk_ClientInfoInputted").Checked = clientInfo
        Dim sheet As Object = Member(frm, "BasicSpread_Sheet")
        ' With only one grid row, for example, subAddBasicSpreadRow(2) is called, so rows 0 to 2
        ' exist before they are indexed below.
        If sheet.RowCount < 3 Then frm.subAddBasicSpreadRow(3 - sheet.RowCount)
        ' Every row is unticked first, so the only rows output are the ones set below and none
        ' left over from an earlier test on the shared form.
        For i As Integer = 0 To sheet.RowCount - 1
            sheet.Cells(i, 0).Value = False
        Next

        ' The ingredient XML, written by the program's own writer as the ingredient screen does.
        Dim xml As String = Path.Combine(dir, "Chemical_PA-001_001.xml")
        ' The empty file is created and its handle closed before funcblnWriteXml runs, so the
        ' writer works on an existing path that no open handle holds.
        File.Create(xml).Close()
        Dim ing As New CommonDataSet.IngredientInfoDataTableDataTable
        Dim r1 = ing.NewIngredientInfoDataTableRow()
        r1.CAS番号 = "7439-92-1" : r1.含有率 = "10.5" : r1.物質コメント = "c1" : r1.任意報告物質該当 = True
        ing.Rows.Add(r1)
        Dim r2 = ing.NewIngredientInfoDataTableRow()
        r2.CAS番号 = "7440-43-9" : r2.含有率 = "2" : r2.物質コメント = "" : r2.任意報告物質該当 = False
        ing.Rows.Add(r2)
        Dim msg As String = String.Empty
        ' Only the ingredient table carries data; the header structures and the product row are
        ' empty. msg is the assertion's failure text, so a failed write reports the writer's own
        ' message.
        Assert.True(CommonXMLFileDORTELOR.funcblnWriteXml(xml, New CommonXMLFileDORTELOR.struBaseInfo, New CommonXMLFileDORTELOR.struClientInfo,
                    New CommonXMLFileDORTELOR.struConfirmerInfo, New CommonXMLFileDORTELOR.struPublisherInfo,
                    New CommonDataSet.C_ProductDataTableDataTable().NewC_ProductDataTableRow(), ing, msg), msg)

        ' Value c of each inner array goes to column cols(c), so the declaration text lands in
        ' column 10 and the XML path in column 15. The second row has no XML and the third stays
        ' unticked.
        Dim rows As Object()() = {
            New Object() {True, "ReqName", "ReqNo", "ProdA", "PA-001", "MakerX", "SerY", Tr("C_BasicInfo", "lbl_Status_Declation_A"), xml},
            New Object() {True, "", "", "ProdB", "PB-002", "MakerZ", "", "other", ""},
            New Object() {False, "", "", "ProdC", "PC-003", "", "", "", ""}}
        Dim cols As Integer() = {0, 1, 2, 3, 4, 5, 6, 10, 15}
        For i As Integer = 0 To 2
            For c As Integer = 0 To cols.Length - 1
                sheet.Cells(i, cols(c)).Value = rows(i)(c)
            Next
        Next

        Member(frm, "txt_P_ReferenceNo").Text = "REF-X1"
        Member(frm, "txt_P_CreationDate").Text = "2019-01-02"
        Member(frm, "txt_ApprovalDate").Text = "2019-01-03"
        Member(frm, "txt_PublishComment_E").Text = "pub comment"

        ' The menu click must come before the field read, because the publisher window is taken
        ' from cPublishAuthorizerInfo after it opens. The sheet assertions on these values come
        ' after btn_OK is clicked.
        Member(frm, "mem_PublishAuthorizerInfo").PerformClick()
        Dim pa As Object = Member(frm, "cPublishAuthorizerInfo")
        Member(pa, "txt_P_CompanyName_E").Text = "AcmeCo"
        Member(pa, "txt_P_CompanyName_L").Text = "アクメ"
        Member(pa, "txt_PublisherName_E").Text = "Pub Person"
        Member(pa, "txt_AuthorizerName_E").Text = "Auth Person"
        ' The country is chosen by value, and the test later compares against the shown Text
        ' instead of writing out the display name itself.
        Member(pa, "pul_P_Country").SelectedValue = "DE"
        Member(pa, "btn_OK").PerformClick()
    End Sub

    Private Shared Function NewTempDir() As String
        ' A GUID in "N" format keeps each call's folder apart from earlier runs and from the other
        ' test.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "exceltest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>The cells of one sheet as text, read back with ClosedXML.</summary>
    Private Shared Function Cells(ByVal file As String) As Func(Of String, String)
        ' Only the first worksheet is read. Keys join column letter and row number, such as "G11",
        ' and GetFormattedString keeps the text as the sheet shows it.
        Using wb As New XLWorkbook(file)
            Dim ws As IXLWorksheet = wb.Worksheet(1)
            Dim d As New Dictionary(Of String, String)
            For Each c As IXLCell In ws.CellsUsed()
                d(c.Address.ColumnLetter & c.Address.RowNumber) = c.GetFormattedString()
            Next
            ' The dictionary is filled before the workbook is disposed. The returned function
            ' gives "" for any cell not in CellsUsed, so an expected "" means an empty cell.
            Return Function(a) If(d.ContainsKey(a), d(a), "")
        End Using
    End Function

    Private Shared Function Unzip(ByVal zip As String, ByVal dir As String) As String()
        ZipFile.ExtractToDirectory(zip, dir)
        ' Sorting by path puts PA-001 before PB-002, so files(0) and files(1) follow the grid
        ' order.
        Return Directory.GetFiles(dir, "*.xlsx").OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub ExcelOutputSavesAndOpensOneFilledSheetPerTickedProduct()
        Dim frm = MainForm()
        Dim dir As String = NewTempDir()
        Dim zip As String = Path.Combine(dir, "out.zip")
        Dim country As String = Nothing, ver As String = Nothing
        ' This snapshot of the existing temp folders lets the Open step single out, by difference,
        ' the one folder it creates.
        Dim before As String() = Directory.GetDirectories(Path.GetTempPath(), "*_Temp_*")
        OnUi(Sub()
                 EnterData(frm, dir, False)
                 country = Member(Member(frm, "cPublishAuthorizerInfo"), "pul_P_Country").Text
                 ver = CStr(Member(frm, "strVer"))
                 ' Shown is cleared so the count below sees only this output. The queued action
                 ' presses Save in the next dialog, and FileAnswers supplies the zip path as the
                 ' chosen file.
                 Shown.Clear()
                 OnNextDialog.Enqueue(Sub(d) Member(d, "btn_Save").PerformClick())
                 FileAnswers.Enqueue(zip)
                 Member(frm, "mem_BasicInfoOutput").PerformClick()
             End Sub)
        Assert.Equal(1, Shown.Count)   ' CI00007

        Dim files As String() = Unzip(zip, Path.Combine(dir, "x"))
        ' Three rows give two sheets, because the unticked third product gets none. Each name ends
        ' with the product number and a three-digit running number.
        Assert.Equal(2, files.Length)
        Assert.EndsWith("_PA-001_001.xlsx", files(0))
        Assert.EndsWith("_PB-002_002.xlsx", files(1))

        ' No requester data: rows 15-16 are gone, so everything below moves up two rows.
        Dim a = Cells(files(0))
        Assert.Equal(Tr("C_BasicInfo", "lbl_Cyohyou_Title"), a("A1"))
        Assert.Equal({ver, ComCConstDORTELOR.C_HARDCODING_VERSION, CommonUtils.P_substanceMaxVersion, "REF-X1", "2019-01-02", "2019-01-03"},
                     {a("G3"), a("G4"), a("G5"), a("G6"), a("G7"), a("G8")})
        Assert.Equal({"ProdA", "PA-001", "MakerX", "SerY", ""}, {a("G11"), a("G12"), a("G13"), a("G14"), a("G15")})
        Assert.Equal({"AcmeCo", "アクメ", "Pub Person", country, "pub comment", "Auth Person"},
                     {a("G17"), a("G18"), a("G23"), a("G25"), a("G35"), a("G38")})
        Assert.Equal(Tr("C_IngredientInfo", "pul_DeclarationSubstanceM_1"), a("G41"))
        ' c runs from 0 to 13, and ChrW(AscW("B"c) + c) turns that into columns B to O; c = 5, for
        ' example, reads "G48".
        Assert.Equal({"Lead", "7439-92-1", "10.5%", "c1", "1", "", "○", "○", "○", "○", "", "", "○", "○"},
                     Enumerable.Range(0, 14).Select(Function(c) a(ChrW(AscW("B"c) + c) & "48")).ToArray())
        Assert.Equal({"Cadmium", "7440-43-9", "2%", "", ""}, {a("B49"), a("C49"), a("D49"), a("E49"), a("F49")})
        ' B50 is empty, which shows the table stopped after two ingredients. Product B below has
        ' none, and its fixed cells sit one row higher: G52 and G60 against G53 and G61.
        Assert.Equal({"", "2018.04", "D21.00"}, {a("B50"), a("G53"), a("G61")})

        Dim b = Cells(files(1))
        Assert.Equal({"ProdB", "PB-002", "MakerZ"}, {b("G11"), b("G12"), b("G13")})
        ' Without XML, product B gets the M_0 declaration label instead of M_1.
        Assert.Equal(Tr("C_IngredientInfo", "pul_DeclarationSubstanceM_0"), b("G41"))
        Assert.Equal({"", "", "2018.04", "D21.00"}, {b("B48"), b("C48"), b("G52"), b("G60")})

        ' Open: the same sheets unpacked into a new temp folder (no desktop here to show it).
        OnUi(Sub()
                 ' No file answer is queued, because Open writes the sheets to a new temp folder
                 ' instead of asking for a path.
                 OnNextDialog.Enqueue(Sub(d) Member(d, "btn_Open").PerformClick())
                 Member(frm, "mem_BasicInfoOutput").PerformClick()
             End Sub)
        ' Except removes the folders that existed before, and the file filter keeps only the
        ' folder holding this run's PB-002 sheet.
        Dim opened As String() = Directory.GetDirectories(Path.GetTempPath(), "*_Temp_*").Except(before) _
            .Where(Function(d) Directory.GetFiles(d, "*_PB-002_002.xlsx").Length > 0).ToArray()
        Assert.Single(opened)
        Dim names As String() = Directory.GetFiles(opened(0)).OrderBy(Function(f) f).ToArray()
        Assert.Equal(2, names.Length)
        Assert.Equal("ProdA", Cells(names(0))("G11"))
        Assert.EndsWith("_PB-002_002.xlsx", names(1))
        Directory.Delete(opened(0), True)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ApprovalExcelKeepsRequesterRowsAndTakesTheApprovalTitle()
        Dim frm = MainForm()
        Dim dir As String = NewTempDir()
        Dim zip As String = Path.Combine(dir, "approved_EXCEL.zip")
        Try
            OnUi(Sub()
                     EnterData(frm, dir, True)
                     Shown.Clear()
                     ' subExcelOutput is called directly with the zip path, so no save dialog is
                     ' involved.
                     Call New DORTELOR.C_RecognitionChk().subExcelOutput(zip)
                 End Sub)
            Dim files As String() = Unzip(zip, Path.Combine(dir, "x"))
            Assert.Equal(2, files.Length)
            Dim a = Cells(files(0))
            Assert.Equal(Tr("IMJ01", "lbl_Syounin_Title"), a("A1"))
            ' With the requester rows kept, everything from row 15 down sits two rows lower than
            ' on the print sheet. The first publisher cell moves from G17 to G19, the first
            ' ingredient from B48 to B50, and G53 to G55.
            Assert.Equal({"ProdA", "SerY", "ReqName", "ReqNo", "AcmeCo"}, {a("G11"), a("G14"), a("G15"), a("G16"), a("G19")})
            Assert.Equal({"Lead", "Cadmium", "2018.04"}, {a("B50"), a("B51"), a("G55")})
            ' Once output is done, the Work folder under the session temp path must be gone or
            ' empty.
            Assert.False(Directory.Exists(Path.Combine(ComCConstDORTELOR.P_strTempPath, "Work")) AndAlso
                         Directory.GetFiles(Path.Combine(ComCConstDORTELOR.P_strTempPath, "Work")).Length > 0)
        Finally
            ' The shared main form keeps its state between tests, so the tick is reset even when
            ' an assertion fails.
            OnUi(Sub() Member(frm, "chk_ClientInfoInputted").Checked = False)
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
