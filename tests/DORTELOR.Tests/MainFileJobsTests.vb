Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Common
Imports Xunit

''' <summary>
''' The file jobs of the main window: open, add import, MSDSplus convert, quote into a row,
''' temporary save, save (request) and save (approval) through C_RecognitionChk.
''' </summary>
Public Class MainFileJobsTests

    ''' <summary>
    ''' Reflection reaches the window's non-public instance methods subClear and subDataGridView
    ''' through these flags; without NonPublic the lookups in Fresh would return Nothing and Invoke
    ''' would fail.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    <Fact>
    Public Sub TemporarySaveThenOpenBringsTheRowsBack()
        ' Fresh resets the shared main window to five empty rows and empties the message and
        ' answer queues, so findings from earlier tests can't satisfy the Saw checks below.
        Dim frm = Fresh(5)
        Dim shci = Path.Combine(NewDir(), "temp.shci")
        OnUi(Sub()
                 Member(frm, "txt_P_ReferenceNo").Text = "REF-T1"
                 Member(frm, "txt_P_CreationDate").Text = "2024-01-15"
                 ' SetRow fills name, number and maker in columns 3 to 5 and ticks column 0, so
                 ' both rows take part in the save.
                 For i = 0 To 1
                     SetRow(frm, i, "Name" & i, "P/00" & i, "Maker" & i)
                 Next
                 ' Each row's version takes its own input status: only row 1 has confirmed ingredients.
                 Sheet(frm).Cells(1, 17).Value = "1"
                 ' The package path is queued before the click that needs it; the save takes this
                 ' path as its destination.
                 FileAnswers.Enqueue(shci)
                 Click(frm, "btn_save")
                 ' Row 0 has no value in column 17, so its column 14 is expected to gain the
                 ' "(SubstanceVer:-)" suffix, while row 1, marked "1", keeps its version text free
                 ' of it.
                 Assert.EndsWith("(SubstanceVer:-)", Cell(frm, 0, 14))
                 Assert.DoesNotContain("SubstanceVer:-", Cell(frm, 1, 14))
             End Sub)
        ' Entries hides the 14-digit time stamp, so the names compare as fixed strings; the
        ' expected names show "P/000" stored as "P_000" and each entry ending in its own counter,
        ' 001 then 002.
        Assert.Equal({"DORTELOR01_Temp_#_P_000_001.xml", "DORTELOR01_Temp_#_P_001_002.xml"}, Entries(shci))
        Assert.True(Saw("CI00007"))

        ' The returned form is dropped: the steps below keep using frm, which this call has
        ' cleared back to five empty rows, so the reopen can't pass on leftover state.
        Fresh(5)
        OnUi(Sub()
                 FileAnswers.Enqueue(shci)
                 ' Opening the package replaces the sheet, cutting it from five rows to the two
                 ' the package holds.
                 Click(frm, "mem_OpenNewScheme")
                 Assert.Equal(2, Sheet(frm).RowCount)
                 ' The rows come back in the order the folder lists the unpacked files.
                 Dim rows = {0, 1}.Select(Function(i) Cell(frm, i, 3) & "|" & Cell(frm, i, 4) & "|" & Cell(frm, i, 5)).OrderBy(Function(r) r)
                 ' Each row is joined as name|number|maker, e.g. "Name0|P/000|Maker0", so a value
                 ' landing in the wrong column shows as a mismatch.
                 Assert.Equal({"Name0|P/000|Maker0", "Name1|P/001|Maker1"}, rows)
                 ' Column 15 of a reopened row points at an unpacked copy on disk, not at the
                 ' package itself.
                 Assert.True(File.Exists(Cell(frm, 1, 15)))
                 Assert.Equal("REF-T1", Member(frm, "txt_P_ReferenceNo").Text)
                 Assert.Equal("2", Cell(frm, 0, 19))
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenRejectsAForeignFileAndKeepsTheSheet()
        Dim frm = Fresh(1)
        Dim dir = NewDir()
        Dim foreign = Path.Combine(dir, "foreign.xml")
        ' The foreign file is a valid product file whose tool identity has "-C" swapped for "-AI"
        ' in the version constant, so only the identity differs from what the program writes.
        File.WriteAllText(foreign, ChemXml("P-X", "1").Replace(ComCConstDORTELOR.C_HARDCODING_VERSION, ComCConstDORTELOR.C_HARDCODING_VERSION.Replace("-C", "-AI")))
        Dim newer = Path.Combine(dir, "newer.xml")
        ' The newer file differs only in the tool version after "@", raised from 1.00.00 to
        ' 9.00.00.
        File.WriteAllText(newer, ChemXml("P-N", "1").Replace("@1.00.00""", "@9.00.00"""))
        OnUi(Sub()
                 SetRow(frm, 0, "Keep", "K-1", "")
                 ' Both files are tried in turn against the same kept row; after each refusal row
                 ' 0 must still show K-1.
                 For Each f In {foreign, newer}
                     FileAnswers.Enqueue(f)
                     Click(frm, "mem_OpenNewScheme")
                     Assert.Equal("K-1", Cell(frm, 0, 4))
                 Next
             End Sub)
        ' Both refusal codes must have been shown; CE00042 is also the code the other
        ' newer-version cases expect.
        Assert.True(Saw("CE00040"))
        Assert.True(Saw("CE00042"))
    End Sub

    <Fact>
    Public Sub AddImportAppendsRowsUpTo100()
        Dim frm = Fresh(1)
        Dim dir = NewDir()
        ' The package holds two product files, P-A and P-B, zipped under their bare file names.
        Dim pack = Zip(Path.Combine(dir, "add.shci"), Chem(dir, "P-A", "2"), Chem(dir, "P-B", "2"))
        Dim newer = Path.Combine(dir, "newer.xml")
        File.WriteAllText(newer, ChemXml("P-N", "2").Replace("@1.00.00""", "@9.00.00"""))
        OnUi(Sub()
                 FileAnswers.Enqueue(Chem(dir, "K-1", "2"))
                 ' Opening first gives a sheet of one known row, K-1; each add then appends after
                 ' the last filled row, giving K-1, P-S, P-A, P-B.
                 Click(frm, "mem_OpenNewScheme")
                 FileAnswers.Enqueue(Chem(dir, "P-S", "2"))
                 Click(frm, "mem_AddNewScheme")
                 FileAnswers.Enqueue(pack)
                 Click(frm, "mem_AddNewScheme")
                 Assert.Equal({"K-1", "P-S", "P-A", "P-B"}, {Cell(frm, 0, 4), Cell(frm, 1, 4), Cell(frm, 2, 4), Cell(frm, 3, 4)})
                 ' Each row keeps its own working copy of the file it came from.
                 For i = 0 To 3
                     ' The working copy named in column 15 must carry the row's own product number
                     ' as identifier, e.g. identifier="P-S" for row 1.
                     Assert.Contains("identifier=""" & Cell(frm, i, 4) & """", File.ReadAllText(Cell(frm, i, 15)))
                 Next
                 ' A file of a newer integrated version is refused before it fills the next row.
                 FileAnswers.Enqueue(newer)
                 Click(frm, "mem_AddNewScheme")
                 Assert.Equal("", Cell(frm, 4, 4))
             End Sub)
        Assert.True(Saw("CE00042"))

        ' The window is reset to 100 rows with only row 98 filled, leaving one free row for a
        ' two-file package.
        Fresh(100)
        OnUi(Sub()
                 SetRow(frm, 98, "Last", "L-98", "")
                 FileAnswers.Enqueue(pack)
                 Click(frm, "mem_AddNewScheme")
                 Assert.Equal(100, Sheet(frm).RowCount)
                 ' Row 99 stays empty: with one free row and two files nothing is added, not even
                 ' the first file, and the row count stays at 100.
                 Assert.Equal("", Cell(frm, 99, 4))
             End Sub)
        Assert.True(Saw("CE00190"))
    End Sub

    <Fact>
    Public Sub MsdsPlusConvertFillsTheFirstRow()
        ' Three rows to start; the conversion is expected to leave exactly one.
        Dim frm = Fresh(3)
        Dim dir = NewDir()
        Dim good = Path.Combine(dir, "msds.xml")
        ' MsdsXml writes the version into the first property; the good file carries "Ver.4.1" and
        ' the old one "Ver.3.0", all else equal.
        File.WriteAllText(good, MsdsXml("Ver.4.1"))
        Dim old = Path.Combine(dir, "old.xml")
        File.WriteAllText(old, MsdsXml("Ver.3.0"))
        OnUi(Sub()
                 FileAnswers.Enqueue(good)
                 Click(frm, "mem_AddMSDSplusScheme")
                 Assert.Equal(1, Sheet(frm).RowCount)
                 ' The number "PA/01" from the source file arrives as "PA_01", and column 17 reads
                 ' "2".
                 Assert.Equal({"Paint", "PA_01", "MakerM", "2"}, {Cell(frm, 0, 3), Cell(frm, 0, 4), Cell(frm, 0, 5), Cell(frm, 0, 17)})
                 Assert.Equal("MSDS-REF", Member(frm, "txt_P_ReferenceNo").Text)
                 Assert.Equal("Conv Co", Member(frm, "txt_P_CompanyName_E").Text)
                 ' The second substance has no CAS number and keeps its own name.
                 Assert.Contains("7439-92-1", File.ReadAllText(Cell(frm, 0, 15)))
                 Assert.Contains("Resin", File.ReadAllText(Cell(frm, 0, 15)))

                 FileAnswers.Enqueue(old)
                 Click(frm, "mem_AddMSDSplusScheme")
                 ' After the old-version file the row still holds PA_01, so a refused conversion
                 ' leaves the sheet untouched.
                 Assert.Equal("PA_01", Cell(frm, 0, 4))
             End Sub)
        Assert.True(Saw("CE00052"))
    End Sub

    <Fact>
    Public Sub CreatedDataQuoteReplacesTheSelectedRowOnly()
        Dim frm = Fresh(2)
        Dim dir = NewDir()
        Dim one = Chem(dir, "P-Q", "2")
        Dim two = Zip(Path.Combine(dir, "two.shci"), Chem(dir, "P-1", "2"), Chem(dir, "P-2", "2"))
        Dim newer = Path.Combine(dir, "newer.xml")
        File.WriteAllText(newer, ChemXml("P-N", "2").Replace("@1.00.00""", "@9.00.00"""))
        OnUi(Sub()
                 ' With no row ticked and no file queued, the quote is expected to stop with
                 ' CE00055.
                 Click(frm, "btn_CreatedDataQuota")
                 Assert.True(Saw("CE00055"))

                 SetRow(frm, 0, "A", "A-1", "")
                 SetRow(frm, 1, "B", "B-1", "")
                 ' Row 0 is unticked again after SetRow, so row 1 is the only selected row and the
                 ' quote must land there.
                 Sheet(frm).Cells(0, 0).Value = False
                 ' Column 2 of the target row is set to show the quote keeps it: afterwards it
                 ' still reads RQ-1 while columns 4 and 15 change.
                 Sheet(frm).Cells(1, 2).Value = "RQ-1"
                 FileAnswers.Enqueue(one)
                 Click(frm, "btn_CreatedDataQuota")
                 Assert.Equal({"A-1", "P-Q", "RQ-1"}, {Cell(frm, 0, 4), Cell(frm, 1, 4), Cell(frm, 1, 2)})
                 Assert.True(File.Exists(Cell(frm, 1, 15)))
                 ' The new working copy's file name includes the quoted product number.
                 Assert.Contains("P-Q", Path.GetFileName(Cell(frm, 1, 15)))

                 FileAnswers.Enqueue(two)
                 ' A package with two products can't fill one row, so the row keeps P-Q; CE00049
                 ' is checked at the end.
                 Click(frm, "btn_CreatedDataQuota")
                 Assert.Equal("P-Q", Cell(frm, 1, 4))

                 ' A file of a newer integrated version is refused before it touches the row.
                 FileAnswers.Enqueue(newer)
                 Click(frm, "btn_CreatedDataQuota")
                 Assert.Equal("P-Q", Cell(frm, 1, 4))
             End Sub)
        Assert.True(Saw("CE00049"))
        Assert.True(Saw("CE00042"))
    End Sub

    <Fact>
    Public Sub SaveRequestWritesTheRequestPackageOnlyWithRequesterData()
        Dim frm = Fresh(1)
        Dim dir = NewDir()
        Dim shci = Path.Combine(dir, "request.shci")
        OnUi(Sub()
                 ' True makes ChemXml write mode="Request/Reply" and the request comment
                 ' "1@Purchase", the requester form of the file.
                 FileAnswers.Enqueue(Chem(dir, "P-R", "2", True))
                 Click(frm, "mem_OpenNewScheme")
                 Assert.True(CType(Member(frm, "chk_ClientInfoInputted"), CheckBox).Checked)
                 ' Row 0 is ticked so the request package gets exactly one entry for it.
                 Sheet(frm).Cells(0, 0).Value = True
                 FileAnswers.Enqueue(shci)
                 Click(frm, "btn_saveClient")
                 Assert.Equal("3", Cell(frm, 0, 18))

                 ' Emptying the requester reference number makes the second save refuse; the
                 ' queued never.shci path must not become a file.
                 Member(frm, "txt_C_ReferenceNo").Text = ""
                 FileAnswers.Enqueue(Path.Combine(dir, "never.shci"))
                 Click(frm, "btn_saveClient")
                 ' The refusal leaves the error list window open; it is closed here so it does not
                 ' stay open into later tests.
                 CloseErrorList()
             End Sub)
        ' One entry only, for the ticked row, named with Request and its time stamp shown as #.
        Assert.Equal({"DORTELOR01_Request_#_P-R_001.xml"}, Entries(shci))
        Assert.Contains("mode=""Request/Reply""", EntryText(shci))
        Assert.False(File.Exists(Path.Combine(dir, "never.shci")))
        ' The refused save may leave never.shci unread in the queue; clearing it stops that path
        ' answering a later prompt.
        FileAnswers.Clear()
    End Sub

    <Fact>
    Public Sub SaveApprovalWritesThePackageAndExcelThroughTheApprovalWindow()
        Dim frm = Fresh(1)
        Dim dir = NewDir()
        Dim shci = Path.Combine(dir, "approved.shci")
        OnUi(Sub()
                 FileAnswers.Enqueue(Chem(dir, "P-OK", "1"))
                 Click(frm, "mem_OpenNewScheme")
                 Sheet(frm).Cells(0, 0).Value = True
                 FileAnswers.Enqueue(shci)
                 ' The handler runs on the approval window the click opens: it ticks the Excel box
                 ' and presses output, so the save goes on with no one at the keyboard.
                 OnNextDialog.Enqueue(Sub(f)
                                          CType(Member(f, "chkExcel"), CheckBox).Checked = True
                                          Click(f, "btn_Output")
                                      End Sub)
                 Click(frm, "btn_saveAdmit")
                 Assert.Equal("5", Cell(frm, 0, 18))
             End Sub)
        Assert.Equal({"DORTELOR01_#_P-OK_001.xml"}, Entries(shci))
        ' The Excel archive is written next to the package, named from its base name plus
        ' "_EXCEL.zip": approved.shci gives approved_EXCEL.zip.
        Assert.True(File.Exists(Path.Combine(dir, "approved_EXCEL.zip")))

        ' Without an approval date the approval is refused and a temporary package is offered.
        Dim temp = Path.Combine(dir, "unapproved.shci")
        OnUi(Sub()
                 ' Clearing the approval date on the same loaded row drives the refusal path.
                 Member(frm, "txt_ApprovalDate").Text = ""
                 FileAnswers.Enqueue(temp)
                 Click(frm, "btn_saveAdmit")
                 CloseErrorList()
                 Assert.Equal("2", Cell(frm, 0, 18))
             End Sub)
        Assert.True(Saw("CW00019"))
        ' The fallback package uses the Temp naming, the same form as the temporary save in the
        ' first test.
        Assert.Equal({"DORTELOR01_Temp_#_P-OK_001.xml"}, Entries(temp))
    End Sub

    ' ---- helpers ----

    ''' <summary>The main window with a cleared sheet of rowCount rows, as the program's start leaves it.</summary>
    Private Shared Function Fresh(ByVal rowCount As Integer) As Form
        ' MainForm is called outside OnUi, while every change to the window runs inside it.
        Dim frm As Form = MainForm()
        OnUi(Sub()
                 CType(Member(frm, "chk_ClientInfoInputted"), CheckBox).Checked = False
                 ' subClear runs before subDataGridView, so the sheet is rebuilt with rowCount
                 ' rows after the clear; the requester box is unticked first.
                 frm.GetType().GetMethod("subClear", Flags).Invoke(frm, Nothing)
                 frm.GetType().GetMethod("subDataGridView", Flags).Invoke(frm, New Object() {rowCount})
                 CommonUtils.P_SubEnable(frm)
                 ' The queues are emptied last, so a message or prompt raised by the reset itself
                 ' is not counted by the test that follows.
                 Shown.Clear()
                 Answers.Clear()
                 FileAnswers.Clear()
             End Sub)
        Return frm
    End Function

    Private Shared Function Sheet(ByVal frm As Form) As Object
        ' Returned as Object, so callers reach Cells, RowCount and Value by late binding and this
        ' file needs no grid library types.
        Return Member(frm, "BasicSpread_Sheet")
    End Function

    Private Shared Function Cell(ByVal frm As Form, ByVal row As Integer, ByVal col As Integer) As String
        ' A cell with no value gives Nothing from CStr, turned into "" here, so tests compare
        ' empty cells with "" instead of Nothing.
        Return If(CStr(Sheet(frm).Cells(row, col).Value), "")
    End Function

    ''' <summary>Types a product row and ticks it.</summary>
    Private Shared Sub SetRow(ByVal frm As Form, ByVal row As Integer, ByVal name As String, ByVal no As String, ByVal maker As String)
        Dim s = Sheet(frm)
        ' Columns 3, 4 and 5 take name, product number and maker; column 0 is the tick that
        ' selects the row for the row jobs.
        s.Cells(row, 3).Value = name
        s.Cells(row, 4).Value = no
        s.Cells(row, 5).Value = maker
        s.Cells(row, 0).Value = True
    End Sub

    Private Shared Sub CloseErrorList()
        ' ToList takes a snapshot first, since closing a form removes it from
        ' Application.OpenForms while it is being walked.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "C_ContentsError").ToList()
            f.Close()
        Next
    End Sub

    Private Shared Function Saw(ByVal code As String) As Boolean
        Dim text As String = ""
        ' The message text for the code is read from the program's own table, so the check follows
        ' any change to the wording.
        CommonUtils.P_FuncMsgGet(code, text)
        ' Only the text before the first "%" is matched, so values filled in at run time don't
        ' matter: a text "Saved %1 rows" is looked for as "Saved ".
        Dim head = text.Split("%"c)(0)
        Return Shown.Any(Function(s) s.Contains(head))
    End Function

    Private Shared Function NewDir() As String
        ' A GUID in "N" form gives a new folder per call, so packages and product files of
        ' different tests never share a path.
        Dim d = Path.Combine(Path.GetTempPath(), "files_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Entry names of a package, with the 14-digit time stamp shown as #.</summary>
    Private Shared Function Entries(ByVal zipPath As String) As String()
        Using z = ZipFile.OpenRead(zipPath)
            ' Each run of 14 digits becomes "#", so "A_12345678901234_B.xml" reads "A_#_B.xml";
            ' the names are then sorted so the check does not depend on archive order.
            Return z.Entries.Select(Function(e) Regex.Replace(e.Name, "\d{14}", "#")).OrderBy(Function(n) n).ToArray()
        End Using
    End Function

    Private Shared Function EntryText(ByVal zipPath As String) As String
        ' Only the first entry is read, which suits the single-entry packages the request test
        ' checks.
        Using z = ZipFile.OpenRead(zipPath), r As New StreamReader(z.Entries(0).Open())
            Return r.ReadToEnd()
        End Using
    End Function

    Private Shared Function Zip(ByVal zipPath As String, ByVal ParamArray files As String()) As String
        Using z = ZipFile.Open(zipPath, ZipArchiveMode.Create)
            For Each f In files
                ' Entries take the bare file name, so the package holds e.g. "P-A.xml" with no
                ' folder part.
                z.CreateEntryFromFile(f, Path.GetFileName(f))
            Next
        End Using
        Return zipPath
    End Function

    Private Shared Function Chem(ByVal dir As String, ByVal no As String, ByVal inputStatus As String, Optional ByVal requester As Boolean = False) As String
        ' The file is named after the product number, so "P-S" writes P-S.xml in the given folder.
        Dim p = Path.Combine(dir, no & ".xml")
        File.WriteAllText(p, ChemXml(no, inputStatus, requester))
        Return p
    End Function

    ''' <summary>A product file as the program writes it: publisher, authorizer, optional requester, one product.</summary>
    Private Shared Function ChemXml(ByVal no As String, ByVal inputStatus As String, Optional ByVal requester As Boolean = False) As String
        ' One contact attribute string, closing its own element with "/>", is shared by the
        ' requester contact, the authorizer and the publisher.
        Dim contact = " email=""x@example.com"" phone=""03-1111-2222"" internalAddress="""" street="""" city="""" stateProvince="""" country=""JP"" postalCode="""" comment="""" />"
        ' The product comment begins with inputStatus and "@"-separated fields; the tool identity
        ' is the version constant plus "@1.00.00", with authority the part before the first "-",
        ' and the newer-version tests replace "@1.00.00" in this output.
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<Main schemaDatabaseVersion=""X6.01"" substanceDatabaseVersion=""1.00"" xmlns=""http://std.iec.ch/iec62474"">" &
            "<BusinessInfo fieldLock=""false"" mode=""" & If(requester, "Request/Reply", "Distribute") & """>" &
            "<Request date=""2024-01-10"" docID=""CREF-1"" comment=""" & If(requester, "1@Purchase", "0@") & """>" &
            "<Contact name=""Client Person"" title=""Buyer""" & contact & "<RequestCompany name=""Client Co"" /></Request>" &
            "<Response date=""2024-01-15"" docID=""REF-" & no & """ comment=""Quality@Quality@2024-01-20"">" &
            "<Authorizer name=""Auth Person"" title=""Manager""" & contact &
            "<Contact name=""Pub Person"" title=""Staff""" & contact &
            "<SupplyCompany name=""Supplier Co"" /></Response></BusinessInfo>" &
            "<Product productFamilyName=""S1"" comment=""" & inputStatus & "@2024-01-12 10:00:00@2@0@@Maker1"">" &
            "<ProductID name=""Name " & no & """ identifier=""" & no & """ effectiveDate=""2024-01-01"" version=""1"" requesterName="""" requesterIdentifier="""" />" &
            "</Product><ToolNameVersionID identity=""" & ComCConstDORTELOR.C_HARDCODING_VERSION & "@1.00.00"" authority=""" & ComCConstDORTELOR.C_HARDCODING_VERSION.Split("-"c)(0) & """ /></Main>"
    End Function

    ''' <summary>An MSDSplus file as the converter reads it: each property holds a name node and then its value.</summary>
    Private Shared Function MsdsXml(ByVal version As String) As String
        ' p builds one property: p("KJE224", "MSDS-REF") gives
        ' "<KJE224><n>KJE224</n><v>MSDS-REF</v></KJE224>".
        Dim p = Function(tag As String, v As String) "<" & tag & "><n>" & tag & "</n><v>" & v & "</v></" & tag & ">"
        ' The second substance block leaves out the property that holds "7439-92-1" in the first,
        ' so the converted file must carry its name, Resin, instead.
        Return "<?xml version=""1.0"" encoding=""utf-8""?><MSDSplus><LANG>ja</LANG>" &
            "<KJA034>" & p("KJE225", version) & p("KJE224", "MSDS-REF") & p("KJE227", "2024-02-01") & "</KJA034>" &
            "<KJA035>" & p("KJE235", "Conv Co") & p("KJE297", "変換社") & "</KJA035>" &
            "<KJA036>" & p("KJE237", "QA") & p("KJE239", "03-1234-5678") & p("KJE241", "qa@example.com") & "</KJA036>" &
            "<KJA042>" & p("KJE101", "MakerM") & p("KJE265", "Paint") & p("KJE264", "PA/01") & p("KJE271", "L1") & "</KJA042>" &
            "<KJA043><EDK043-001>" & p("KJE273", "7439-92-1") & p("KJE272", "Lead") & p("KJE274", "1000") & p("KJE275", "c") & "</EDK043-001></KJA043>" &
            "<KJA043><EDK043-001>" & p("KJE272", "Resin") & p("KJE274", "500") & "</EDK043-001></KJA043>" &
            "</MSDSplus>"
    End Function
End Class
