Imports System.IO
Imports System.Xml
Imports Common
Imports Xunit
Imports IAA = Common.CommonXMLFileIAA

''' <summary>
''' The library's jobs for a caller other than the Chemical program: the Article XML calls of
''' CommonXMLFileIAA (write, update, read, convert, check) and Common's other public calls.
''' </summary>
Public Class CommonLibraryTests

    ''' <summary>Loads the library settings from Chemical.INI beside the tests; a fresh temp folder.</summary>
    Private Shared Function NewFolder() As String
        ' Pointing the current directory at the test binaries' folder makes any relative path the
        ' library opens, such as its Chemical.INI, resolve there. The setting is process-wide, so
        ' every test that calls NewFolder shares it.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        CommonLog.Loggers.Out()
        ' The GUID in "N" format (32 hex digits, no hyphens) gives each call its own folder, so no
        ' test reads another test's files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "libtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' NewProductDataTableRow only creates a detached row with the table's schema; it is never
    ''' added to the table. The read-back asserts compare against these literal values.
    ''' </summary>
    Private Shared Function Product() As CommonDataSet.ProductDataTableRow
        Dim p = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        p.製品名 = "Bracket" : p.製品品番 = "BR-100" : p.シリーズ品名 = "BR" : p.報告単位 = "each"
        p.製品名依頼者情報 = "Client bracket" : p.製品品番依頼者情報 = "CB-1"
        p.発行日 = "2019-04-01" : p.改訂履歴 = "1" : p.質量 = "12.5" : p.質量単位 = "g"
        p.メーカ名 = "ACME" : p.コメント = "note"
        Return p
    End Function

    ''' <summary>
    ''' Both rows are identical except for the CAS number, so the order of this array decides which
    ''' row later asserts reach as index 0 and 1. Unlike Product, the rows are added to the table
    ''' that the library writes.
    ''' </summary>
    Private Shared Function Elements() As CommonDataSet.IngredientInfoDataTableDataTable
        Dim t As New CommonDataSet.IngredientInfoDataTableDataTable()
        For Each cas As String In {"7439-92-1", "7440-43-9"}
            Dim r = t.NewIngredientInfoDataTableRow()
            r.NewClassNo = 1 : r.NewPartsNo = 1 : r.NewQualiNo = 1
            r.階層名称 = "Body" : r.階層員数 = "1" : r.部品名称 = "Plate" : r.部品員数 = "2"
            r.材質分類ID = "M-001" : r.材質分類記号 = "SUS" : r.材質公的規格 = "JIS" : r.材質コメント = "mat"
            r.材質質量 = "10" : r.材質単位 = "g" : r.CAS番号 = cas : r.物質コメント = "sc" : r.含有率 = "0.05"
            t.Rows.Add(r)
        Next
        Return t
    End Function

    ''' <summary>
    ''' 規制CAS番号 here is G0001 rather than a digit-and-hyphen CAS number.
    ''' ArticleXmlRegulationEntriesReplaced expects the reader to report 物質コード種別 G for it and C for
    ''' a real CAS number.
    ''' </summary>
    Private Shared Function Regulations() As CommonDataSet.RegulationDataTableDataTable
        Dim t As New CommonDataSet.RegulationDataTableDataTable()
        Dim r = t.NewRegulationDataTableRow()
        r.規制エリアID = "IEC62474" : r.規制新スキーム報告ID = "NS0001" : r.規制CAS番号 = "G0001"
        r.規制含有判定 = "Y" : r.規制含有率 = "500" : r.規制含有量 = "6" : r.単位 = "mg"
        r.規制コメント = "rc" : r.規制用途コード = "" : r.規制使用用途 = "use" : r.規制使用部位 = "part"
        t.Rows.Add(r)
        Return t
    End Function

    <Fact>
    Public Sub ArticleXmlWrittenReadsBackTheSameValues()
        Dim dir = NewFolder()
        Dim file = Path.Combine(dir, "a.xml")
        Dim b As New IAA.struBaseInfo : b.subNew() : b.依頼者情報入力フラグ = "1"
        Dim c As New IAA.struClientInfo : c.subNew() : c.依頼者情報入力フラグ = "1" : c.会社名英 = "Client Co" : c.整理番号 = "R-7"
        Dim cf As New IAA.struConfirmerInfo : cf.subNew() : cf.承認者名英 = "Ann" : cf.承認日 = "2019-04-02"
        Dim pb As New IAA.struPublisherInfo : pb.subNew() : pb.会社名英 = "ACME" : pb.発行者英 = "Bob" : pb.作成日 = "2019-04-01"
        Dim msg As String = ""
        Dim els = Elements()
        ' Only the first element gets an exemption code. It is read back through a differently
        ' named column, EVL用途コード, at the end of the test.
        els(0).ELV_Inapplicability = "1(a)"
        ' The Boolean result is asserted, and msg, which the call fills on failure, becomes the
        ' assert message, so a failing write shows the library's message code.
        Assert.True(IAA.funcblnWriteXml(file, b, c, cf, pb, Product(), els, Regulations(), msg), msg)
        ' A file from another tool may give a substance only the Exemptions node that it uses.
        Dim doc As New XmlDocument()
        doc.Load(file)
        Dim sub1 As XmlNode = doc.GetElementsByTagName("Substance")(0)
        ' Last throws if the substance has no Exemptions child. The reader is still expected to
        ' return 1(a) afterwards, so the code must be found in an Exemptions node that remains.
        sub1.RemoveChild(sub1.ChildNodes.Cast(Of XmlNode)().Last(Function(n) n.LocalName = "Exemptions"))
        doc.Save(file)

        ' These structs are declared without New or subNew. The asserts below read them, so each
        ' Get call must fill them through its parameters.
        Dim b2 As IAA.struBaseInfo, c2 As IAA.struClientInfo, pb2 As IAA.struPublisherInfo, cf2 As IAA.struConfirmerInfo
        Dim p2 As CommonDataSet.ProductDataTableRow = Nothing
        Dim reg As New CommonDataSet.RegulationDataTableDataTable(), el As New CommonDataSet.IngredientInfoDataTableDataTable()
        Assert.True(IAA.funcblnGetBaseInfo(file, b2, msg), msg)
        Assert.True(IAA.funcblnGetClientInfo(file, c2, msg), msg)
        Assert.True(IAA.funcblnGetPubAndConInfo(file, pb2, cf2, msg), msg)
        Assert.True(IAA.funcblnGetProductInfo(file, p2, msg), msg)
        Assert.True(IAA.funcblnGetRegulationInfo(file, reg, msg), msg)
        Assert.True(IAA.funcblnGetElementInfo(file, el, msg), msg)
        Assert.Equal("1", b2.依頼者情報入力フラグ)
        Assert.Equal("Client Co", c2.会社名英) : Assert.Equal("R-7", c2.整理番号)
        Assert.Equal("ACME", pb2.会社名英) : Assert.Equal("Bob", pb2.発行者英) : Assert.Equal("Ann", cf2.承認者名英)
        Assert.Equal("Bracket", p2.製品名) : Assert.Equal("BR-100", p2.製品品番) : Assert.Equal("12.5", p2.質量)
        Assert.Equal(1, reg.Rows.Count)
        Assert.Equal("G0001", reg(0).規制CAS番号) : Assert.Equal("500", reg(0).規制含有率) : Assert.Equal("Y", reg(0).規制含有判定)
        ' The two rows come back in the order Elements wrote them: the first CAS number is at
        ' index 0 and the second row's 含有率 is at index 1.
        Assert.Equal(2, el.Rows.Count)
        Assert.Equal("7439-92-1", el(0).CAS番号) : Assert.Equal("Plate", el(0).部品名称) : Assert.Equal("0.05", el(1).含有率)
        Assert.Equal("1(a)", el(0).EVL用途コード)
        ' The schema check runs on the hand-edited file, which shows that the trimmed form is
        ' still valid. On failure, the If shows the library's stored error text, or an empty
        ' string when none was stored.
        Assert.True(IAA.funcblnSchemaCheck(file), If(CommonUtils.errorContent Is Nothing, "", CommonUtils.errorContent.Message))
    End Sub


    ''' <summary>A minimal declaration written by A1: no request, no regulation rows, no composition.</summary>
    Private Shared Function WriteBlank(ByVal dir As String) As String
        ' The file name is fixed, so a second call with the same folder overwrites the file.
        ' ArticleXmlSchemaCheckFailsOnAnyViolation relies on this to get a fresh copy at the same
        ' path.
        Dim file = Path.Combine(dir, "u.xml")
        Dim msg As String = ""
        ' The structs are default values without subNew, and Nothing stands for the element table;
        ' the write must still succeed with no composition at all.
        Assert.True(IAA.funcblnWriteXml(file, New IAA.struBaseInfo, New IAA.struClientInfo, New IAA.struConfirmerInfo,
                                        New IAA.struPublisherInfo, Product(),
                                        Nothing, New CommonDataSet.RegulationDataTableDataTable(), msg), msg)
        Return file
    End Function

    <Fact>
    Public Sub ArticleXmlHeaderPartiesAndProductUpdatedInPlace()
        Dim file = WriteBlank(NewFolder())
        Dim msg As String = ""
        Dim c As New IAA.struClientInfo : c.subNew() : c.依頼者情報入力フラグ = "1" : c.会社名英 = "Client Co" : c.依頼者名英 = "Cid"
        Dim pb As New IAA.struPublisherInfo : pb.subNew() : pb.会社名英 = "ACME" : pb.発行者英 = "Bob"
        Dim cf As New IAA.struConfirmerInfo : cf.subNew() : cf.承認者名英 = "Ann"
        ' 統合バージョン is set only here and not in Product, so its read-back shows that the update
        ' wrote it. 質量 is left untouched and must survive the in-place update.
        Dim p = Product() : p.統合バージョン = "2.00.00" : p.製品名 = "Bracket 2"
        ' funcblnSetBaseInfo receives no struct, yet the read-back still expects schema version
        ' X6.01.
        Assert.True(IAA.funcblnSetBaseInfo(file, msg), msg)
        ' The base-info struct passed here is empty. Only c sets 依頼者情報入力フラグ to 1, and the base
        ' info read back must carry that flag.
        Assert.True(IAA.funcblnSetClientInfo(file, New IAA.struBaseInfo, c, pb, msg), msg)
        Assert.True(IAA.funcblnSetConfirmerInfo(file, pb, cf, msg), msg)
        Assert.True(IAA.funcblnSetProductInfo(file, p, msg), msg)

        Dim b2 As IAA.struBaseInfo, c2 As IAA.struClientInfo, pb2 As IAA.struPublisherInfo, cf2 As IAA.struConfirmerInfo
        Dim p2 As CommonDataSet.ProductDataTableRow = Nothing
        Assert.True(IAA.funcblnGetBaseInfo(file, b2, msg), msg)
        Assert.True(IAA.funcblnGetClientInfo(file, c2, msg), msg)
        Assert.True(IAA.funcblnGetPubAndConInfo(file, pb2, cf2, msg), msg)
        Assert.True(IAA.funcblnGetProductInfo(file, p2, msg), msg)
        Assert.Equal("1", b2.依頼者情報入力フラグ) : Assert.Equal("X6.01", b2.スキーマバージョン)
        Assert.Equal("Client Co", c2.会社名英) : Assert.Equal("Cid", c2.依頼者名英)
        Assert.Equal("ACME", pb2.会社名英) : Assert.Equal("Bob", pb2.発行者英) : Assert.Equal("Ann", cf2.承認者名英)
        Assert.Equal("Bracket 2", p2.製品名) : Assert.Equal("12.5", p2.質量) : Assert.Equal("2.00.00", p2.統合バージョン)
        ' a file that is not a declaration: AE00198
        Dim bad = Path.Combine(Path.GetDirectoryName(file), "bad.xml")
        ' <x/> is well-formed XML but has none of the declaration's nodes, so the update must fail
        ' with a message code instead of throwing.
        System.IO.File.WriteAllText(bad, "<x/>")
        Assert.False(IAA.funcblnSetClientInfo(bad, New IAA.struBaseInfo, c, pb, msg))
        Assert.Equal("AE00198", msg)
        ' Besides the code in msg, the failure must leave its exception in the shared
        ' CommonUtils.errorContent.
        Assert.NotNull(CommonUtils.errorContent)
        CommonUtils.errorContent = Nothing ' the caller's next message would show it
    End Sub

    <Fact>
    Public Sub ArticleXmlRegulationEntriesReplaced()
        Dim file = WriteBlank(NewFolder())
        Dim msg As String = ""
        Dim reg = Regulations()
        Dim r = reg.NewRegulationDataTableRow()
        ' Copying ItemArray gives the second row every column of the first, such as area ID, unit
        ' and use; only the four values set on the next line differ.
        r.ItemArray = reg(0).ItemArray
        r.規制新スキーム報告ID = "NS0006" : r.規制CAS番号 = "117-81-7" : r.規制含有率 = "1200" : r.規制含有判定 = "N"
        reg.Rows.Add(r)
        ' The blank file was written with an empty regulation table, so the two rows read back
        ' come only from this call.
        Assert.True(IAA.funcblnSetRegulationInfo(file, reg, msg), msg)
        Dim back As New CommonDataSet.RegulationDataTableDataTable()
        Assert.True(IAA.funcblnGetRegulationInfo(file, back, msg), msg)
        Assert.Equal(2, back.Rows.Count)
        ' 物質コード種別 is never set in the table passed in. The reader derives it: G for G0001 and C
        ' for the CAS number 117-81-7.
        Assert.Equal("G0001", back(0).規制CAS番号) : Assert.Equal("G", back(0).物質コード種別) : Assert.Equal("500", back(0).規制含有率)
        Assert.Equal("117-81-7", back(1).規制CAS番号) : Assert.Equal("C", back(1).物質コード種別) : Assert.Equal("1200", back(1).規制含有率)
        Assert.Equal("N", back(1).規制含有判定)
    End Sub

    <Fact>
    Public Sub ArticleXmlCompositionReplacedThenAppended()
        Dim file = WriteBlank(NewFolder())
        Dim msg As String = ""
        ' This set call replaces whatever composition the blank file had with the two rows from
        ' Elements.
        Assert.True(IAA.funcblnSetElementInfo(file, Elements(), msg), msg)
        Dim more = Elements()
        ' Only the first row remains in more, with a new CAS number and part name, so the append
        ' adds exactly one substance.
        more(0).CAS番号 = "117-81-7" : more(0).部品名称 = "Cover" : more.Rows.RemoveAt(1)
        Assert.True(IAA.funcblnAddElementInfo(file, more, msg), msg)
        Dim back As New CommonDataSet.IngredientInfoDataTableDataTable()
        Assert.True(IAA.funcblnGetElementInfo(file, back, msg), msg)
        ' The order shows that the append keeps the two earlier substances ahead of the new one
        ' rather than replacing them.
        Assert.Equal({"7439-92-1", "7440-43-9", "117-81-7"}, back.Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("CAS番号"))).ToArray())
        ' 材質名称 is never set in Elements; the reader is expected to return SUS, the value given as
        ' 材質分類記号.
        Assert.Equal("Cover", back(2).部品名称) : Assert.Equal("SUS", back(0).材質名称)
        Assert.True(IAA.funcblnSchemaCheck(file))
    End Sub

    ''' <summary>An AIS (JAMP) file: each property is an element whose second child holds the value.</summary>
    Private Shared Function Ais(ByVal version As String) As String
        ' p builds one property as its tag, an empty n element, and a v element holding the value.
        Dim p = Function(tag As String, v As String) "<" & tag & "><n/><v>" & v & "</v></" & tag & ">"
        ' The version argument goes into KJE136, so the same builder yields both the accepted file
        ' and the rejected one. KJA027 to KJA030 each hold one EDK entry nested in the one before,
        ' so the file yields a single composition row.
        Return "<AIS><LANG>en</LANG><KJA017>" & p("KJE136", version) & p("KJE098", "REF-1") & p("KJE016", "2019-05-01") & "</KJA017>" &
               "<KJA018>" & p("KJE012", "Maker Co") & p("KJE138", "0060") & p("KJE011", "123456789") & "</KJA018>" &
               "<KJA026>" & p("KJE101", "Maker Co") & p("KJE172", "Relay") & p("KJE018", "RL/1") & p("KJE177", "PC") & p("KJE023", "3.5") & "</KJA026>" &
               "<KJA027><EDK027-001>" & p("KJE055", "Relay body") & p("KJE057", "1.0") & "</EDK027-001>" &
               "<KJA028><EDK028-001>" & p("KJE059", "Spring") & p("KJE185", "2") & "</EDK028-001>" &
               "<KJA029><EDK029-001>" & p("KJE187", "B01") & p("KJE189", "01") & p("KJE128", "1.5") & "</EDK029-001>" &
               "<KJA030><EDK030-001>" & p("KJE071", "12656-85-8") & p("KJE131", "500") & "</EDK030-001></KJA030>" &
               "</KJA029></KJA028></KJA027></AIS>"
    End Function

    <Fact>
    Public Sub AisFileConvertedToArticleXml()
        Dim dir = NewFolder()
        ' The converter writes its Article XML into a Work subfolder under this shared temp path,
        ' so the path must point at the fresh folder before the call.
        ComCConstIAA.P_strTempPath = dir
        Dim file = Path.Combine(dir, "in.xml")
        System.IO.File.WriteAllText(file, Ais("Ver.4.1"))
        Dim pb As IAA.struPublisherInfo, p As CommonDataSet.ProductDataTableRow = Nothing
        Dim errs As New CommonDataSet.ErrorDataTableDataTable(), msg As String = ""
        Assert.True(IAA.funcblnAISConvert(file, pb, p, errs, msg), msg)
        Assert.Equal("Maker Co", pb.会社名英) : Assert.Equal("REF-1", pb.整理番号)
        ' The slash in RL/1 comes back as an underscore in the product number, and 成分情報入力状況 is
        ' expected to be 2.
        Assert.Equal("Relay", p.製品名) : Assert.Equal("RL_1", p.製品品番) : Assert.Equal("3.5", p.質量) : Assert.Equal("2", p.成分情報入力状況)
        ' The output name is Article_, then the product number with the slash replaced, then
        ' _001.xml.
        Assert.Equal(Path.Combine(dir, "Work", "Article_RL_1_001.xml"), p.XMLパス)
        Dim el As New CommonDataSet.IngredientInfoDataTableDataTable()
        Assert.True(IAA.funcblnGetElementInfo(p.XMLパス, el, msg), msg)
        Assert.Equal(1, el.Rows.Count)
        ' Neither 7758-97-6 nor M-001 appears in the input; the test expects the converter to
        ' supply both in place of the file's CAS number 12656-85-8.
        Assert.Equal("7758-97-6", el(0).CAS番号) : Assert.Equal("Spring", el(0).部品名称) : Assert.Equal("M-001", el(0).材質分類ID)
        ' KJE131 held 500, and 含有率 comes back as 0.05, one ten-thousandth of that value.
        Assert.Equal("0.05", el(0).含有率)
        ' broken inputs: wrong version, wrong extension
        System.IO.File.WriteAllText(file, Ais("Ver.3.0"))
        ' Only the KJE136 value differs from the accepted file, and Ver.3.0 must be refused with
        ' AE10002.
        Assert.False(IAA.funcblnAISConvert(file, pb, p, errs, msg)) : Assert.Equal("AE10002", msg)
        ' in.txt was never written; the call must fail with AE10008, a different code from the one
        ' for the version failure.
        Assert.False(IAA.funcblnAISConvert(Path.ChangeExtension(file, ".txt"), pb, p, errs, msg)) : Assert.Equal("AE10008", msg)
    End Sub

    ''' <summary>A JGPSSI file: tab-separated records; two products, the first with a use (600) of lead (group A01).</summary>
    Private Shared Function Jgp(ByVal version As String) As String
        ' Each record is one line whose first field is its type, and the empty strings hold
        ' positions so that later fields land in the right column. The 300 and 600 records follow
        ' the first 200 record, so only that product carries the lead entry.
        Return t("100", "0", version, "REF-9", "2019/06/01", "", "", "", "2019/06/02") &
               t("110", "Dept", "Carl", "03-1", "", "c@x", "", "", "", "Maker Co", "Tokyo", "Sales", "Pete", "03-2", "", "p@x", "", "", "", "Client Co", "111", "222", "pc", "cc") &
               t("120", "部", "カール", "メーカ", "東京", "営業", "ピート", "依頼元", "コメント", "備考") &
               t("200", "C-1", "Client relay", "", "", "", "Maker Co", "RL-1", "", "", "", "piece", "2", "", "", "", "", "", "", "", "", "1", "2019/06/03") &
               t("300", "A01", "", "10") &
               t("600", "U001", "solder", "pin", "", "50") &
               t("200", "C-2", "Client switch", "", "", "", "Maker Co", "SW-2", "", "", "", "piece", "4", "", "", "", "", "", "", "", "", "1", "2019/06/03")
    End Function

    ''' <summary>
    ''' t joins its fields with tabs and ends the record with CR LF. For example, t("300", "A01",
    ''' "", "10") gives 300, A01, an empty field and 10, separated by three tabs.
    ''' </summary>
    Private Shared Function t(ByVal ParamArray f() As String) As String
        Return String.Join(vbTab, f) & vbCrLf
    End Function

    <Fact>
    Public Sub JgpssiFileConvertedToOneArticleXmlPerProduct()
        Dim dir = NewFolder()
        ComCConstIAA.P_strTempPath = dir
        Dim file = Path.Combine(dir, "in.jgp4")
        ' The 120 record carries Japanese text, and 会社名ローカル is expected back as 依頼元, so the
        ' converter must decode the file in this same encoding.
        System.IO.File.WriteAllText(file, Jgp("4.00"), System.Text.Encoding.GetEncoding(51932)) ' EUC-JP
        Dim c As IAA.struClientInfo, pb As IAA.struPublisherInfo
        Dim products As New CommonDataSet.ProductDataTableDataTable(), errs As New CommonDataSet.ErrorDataTableDataTable(), msg As String = ""
        Assert.True(IAA.funcblnJGPSSIConvert(file, c, pb, products, errs, msg), msg)
        ' Slash-separated dates from the 100 record come back hyphen-separated, and the client
        ' company is taken from the 110 record.
        Assert.Equal("REF-9", c.整理番号) : Assert.Equal("2019-06-01", c.依頼日) : Assert.Equal("Client Co", c.会社名英)
        Assert.Equal("Maker Co", pb.会社名英) : Assert.Equal("2019-06-02", pb.作成日) : Assert.Equal("依頼元", c.会社名ローカル)
        Assert.Equal(2, products.Rows.Count)
        ' Both 200 records become products, in file order. Only the first has regulation data, and
        ' its 規制情報入力状況 is expected to be 2.
        Assert.Equal("RL-1", products(0).製品品番) : Assert.Equal("SW-2", products(1).製品品番) : Assert.Equal("2", products(0).規制情報入力状況)
        ' Unlike the AIS case, the hyphen in RL-1 is kept in the file name.
        Assert.Equal(Path.Combine(dir, "Work", "Article_RL-1_001.xml"), products(0).XMLパス)
        Dim reg As New CommonDataSet.RegulationDataTableDataTable()
        Assert.True(IAA.funcblnGetRegulationInfo(products(0).XMLパス, reg, msg), msg)
        ' Select returns an array of DataRow, and indexing 0 throws if no row has G0001, which
        ' fails the test at this point.
        Dim lead = CType(reg.Select("規制CAS番号 = 'G0001'")(0), CommonDataSet.RegulationDataTableRow)
        ' The values 50 and solder come from the 600 record. The expected use code appears nowhere
        ' in the input, so the converter must supply it.
        Assert.Equal("50", lead.規制含有率) : Assert.Equal("solder", lead.規制使用用途) : Assert.Equal("EU RoHS-6(a)", lead.規制用途コード)
        ' broken inputs: version, extension
        System.IO.File.WriteAllText(file, Jgp("3.00"))
        Assert.False(IAA.funcblnJGPSSIConvert(file, c, pb, products, errs, msg)) : Assert.Equal("AE10011", msg)
        ' in.txt does not exist, and the call must fail with AE10009.
        Assert.False(IAA.funcblnJGPSSIConvert(Path.ChangeExtension(file, ".txt"), c, pb, products, errs, msg)) : Assert.Equal("AE10009", msg)
    End Sub

    <Fact>
    Public Sub ArticleXmlSchemaCheckFailsOnAnyViolation()
        Dim file = WriteBlank(NewFolder())
        ' The unmodified blank file must pass first, so each later failure comes from the single
        ' edit made before it.
        Assert.True(IAA.funcblnSchemaCheck(file))
        Dim doc As New XmlDocument()
        doc.Load(file)
        ' A non-numeric mass attribute must break the schema.
        CType(doc.GetElementsByTagName("Mass")(0), XmlElement).SetAttribute("mass", "heavy")
        doc.Save(file)
        Assert.False(IAA.funcblnSchemaCheck(file))
        ' WriteBlank overwrites the same u.xml, so the document reloads a clean copy before the
        ' second edit.
        doc.Load(WriteBlank(Path.GetDirectoryName(file)))
        ' The new element is created in the root's namespace, so the failure comes from an element
        ' the schema does not allow there, not from a namespace mismatch.
        doc.DocumentElement.AppendChild(doc.CreateElement("Note", doc.DocumentElement.NamespaceURI))
        doc.Save(file)
        Assert.False(IAA.funcblnSchemaCheck(file))
        ' A missing file must give False rather than throw.
        Assert.False(IAA.funcblnSchemaCheck(file & ".missing"))
    End Sub

    <Fact>
    Public Sub ChemicalXmlSubstancesAppended()
        Dim file = Path.Combine(NewFolder(), "c.xml")
        Dim p = New CommonDataSet.C_ProductDataTableDataTable().NewC_ProductDataTableRow()
        p.製品名 = "Relay" : p.製品品番 = "RL-1"
        Dim msg As String = ""
        ' The Chemical XML writer takes a C_ProductDataTableRow and default structs, but it uses
        ' the same composition table as the Article XML.
        Assert.True(CommonXMLFileDORTELOR.funcblnWriteXml(file, New CommonXMLFileDORTELOR.struBaseInfo, New CommonXMLFileDORTELOR.struClientInfo,
                                                           New CommonXMLFileDORTELOR.struConfirmerInfo, New CommonXMLFileDORTELOR.struPublisherInfo,
                                                           p, Elements(), msg), msg)
        Dim more = Elements()
        more(0).CAS番号 = "117-81-7" : more.Rows.RemoveAt(1)
        Assert.True(CommonXMLFileDORTELOR.funcblnAddElementInfo(file, more, msg), msg)
        Dim back As New CommonDataSet.IngredientInfoDataTableDataTable()
        Assert.True(CommonXMLFileDORTELOR.funcblnGetElementInfo(file, back, msg), msg)
        Assert.Equal({"7439-92-1", "7440-43-9", "117-81-7"}, back.Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("CAS番号"))).ToArray())
    End Sub

    <Fact>
    Public Sub InputChecksAndNullSafeConversions()
        Assert.True(CommonUtils.P_FuncblnCheckNumDate("2019-04-01"))
        ' An empty string counts as a valid date. Apart from that, only hyphen-separated numeric
        ' dates with a real month pass.
        Assert.True(CommonUtils.P_FuncblnCheckNumDate(""))
        Assert.False(CommonUtils.P_FuncblnCheckNumDate("2019/04/01"))
        Assert.False(CommonUtils.P_FuncblnCheckNumDate("2019-13-01"))
        Assert.True(CommonUtils.P_FuncblnCheckEn("Acme Ltd."))
        ' Half-width katakana, hiragana and the apostrophe are refused, while letters, a space and
        ' a period pass.
        Assert.False(CommonUtils.P_FuncblnCheckEn("ｱｸﾒ"))
        Assert.False(CommonUtils.P_FuncblnCheckEn("かな"))
        Assert.False(CommonUtils.P_FuncblnCheckEn("O'Neil"))
        Assert.True(CommonUtils.P_FuncblnCheckIllegalstring("Sample A1"))
        ' A slash, a closing bracket and an underscore are each refused, while letters, digits and
        ' a space pass.
        Assert.False(CommonUtils.P_FuncblnCheckIllegalstring("A/B"))
        Assert.False(CommonUtils.P_FuncblnCheckIllegalstring("A]B"))
        Assert.False(CommonUtils.P_FuncblnCheckIllegalstring("A_B"))
        ' DBNull becomes an empty string, and Nothing or non-numeric text becomes 0 instead of
        ' throwing.
        Assert.Equal("", CommonUtils.P_FuncGetString(DBNull.Value))
        Assert.Equal("x", CommonUtils.P_FuncGetString("x"))
        Assert.Equal(0, CommonUtils.P_FuncGetInt(Nothing))
        Assert.Equal(0, CommonUtils.P_FuncGetInt("abc"))
        Assert.Equal(12, CommonUtils.P_FuncGetInt("12"))
    End Sub

    <Fact>
    Public Sub ErrorRowCarriesKindTextAndCode()
        ' Only the side effects are needed here, the current directory and the settings; the
        ' folder itself is unused.
        NewFolder()
        Dim errs As DataTable = New CommonDataSet.ErrorDataTableDataTable()
        OnUi(Sub() CommonUtils.P_SubSetMsg("AW10011", "IEC62474-D-0003", "", "", "Form", "3", "Item", errs))
        Dim r = CType(errs.Rows(0), CommonDataSet.ErrorDataTableRow)
        ' The expected kind is looked up with the same MESSAGE and WARN keys, so the assert holds
        ' in whichever language the INI selects.
        Assert.Equal(New CommonLanguageManager().funcstrTranslatestr("MESSAGE", "WARN", "?"), r.種別)
        Assert.Equal("Form", r.画面名) : Assert.Equal("3", r.行番号) : Assert.Equal("Item", r.項目名) : Assert.Equal("AW10011", r.エラーID)
        ' The error text only has to contain the second argument; the rest of it is not checked.
        Assert.Contains("IEC62474-D-0003", r.エラー内容)
    End Sub

    <Fact>
    Public Sub FileHelpersRemoveListAndDetectLocks()
        Dim dir = NewFolder()
        Dim io As New CommonFileIo()
        For Each n In {"a.txt", "b.xml"}
            System.IO.File.WriteAllText(Path.Combine(dir, n), "x")
        Next
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        ' Only .txt files are removed; b.xml and the subfolder sub must survive.
        Assert.True(io.funcBoolRemoveFolder(dir, ".txt"))
        ' The list holds full paths of files only, so the subfolder does not appear.
        Assert.Equal({Path.Combine(dir, "b.xml")}, io.funcListGetAllFile(dir))
        Assert.True(Directory.Exists(Path.Combine(dir, "sub")))
        ' A missing folder gives Nothing, not an empty list.
        Assert.Null(io.funcListGetAllFile(Path.Combine(dir, "none")))
        Dim xml = Path.Combine(dir, "b.xml")
        Assert.False(CommonFileIo.isFileLocked(xml))
        ' Opening with FileShare.None makes any other open fail, and isFileLocked must report the
        ' file as locked while the stream is open.
        Using fs As New FileStream(xml, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Assert.True(CommonFileIo.isFileLocked(xml))
        End Using
        ' A read-only file also counts as locked. The attribute is reset afterwards so that the
        ' file can be written again.
        System.IO.File.SetAttributes(xml, FileAttributes.ReadOnly)
        Assert.True(CommonFileIo.isFileLocked(xml))
        System.IO.File.SetAttributes(xml, FileAttributes.Normal)
        ' Worked example: the prefix, then _Error_, the timestamp and P1, then the number 2 shown
        ' as 003, which is one above the argument, padded to three digits.
        Assert.Equal(CommonUtils.P_strFunctionIdIAA01 & "_Error_20190102030405_P1_003.xml", CommonUtils.P_StrErrorFileNm("P1", "20190102030405", 2))
    End Sub

    <Fact>
    Public Sub DatabaseCreatedWrittenAndReadWithParameters()
        Dim db As New SQLiteDBHelper(Path.Combine(NewFolder(), "t.db"))
        db.subCreateDB()
        db.subOpenDB()
        Dim n As Integer
        db.subExecuteSql("CREATE TABLE T (A TEXT NOT NULL DEFAULT 'x')", n)
        ' DEFAULT VALUES inserts one row with A set to x by the column default, so the
        ' affected-row count in n must be 1.
        db.subExecuteSql("INSERT INTO T DEFAULT VALUES", n)
        Assert.Equal(1, n)
        Dim reader As System.Data.SQLite.SQLiteDataReader = Nothing
        ' @a is bound as a parameter rather than spliced into the SQL, and it matches the default
        ' value x.
        db.subExecuteReader("SELECT COUNT(*) FROM T WHERE A = @a", {New System.Data.SQLite.SQLiteParameter("@a", "x")}, reader)
        Assert.True(reader.Read())
        ' SQLite returns COUNT(*) as a 64-bit integer, so the expected value is 1L; the reader is
        ' closed before the database.
        Assert.Equal(1L, reader.GetInt64(0))
        reader.Close()
        db.subCloseDB()
    End Sub

End Class
