' Holds the private constants that the other parts of CommonXMLFileIAA draw on, plus a shared
' routine that checks an XML file against schema files kept in the application data folder. The
' constants fall into groups: SELECT statements over master tables, the column names their rows
' are read by, class, property and unit codes, form and control names, XML element and attribute
' names, and format, encoding and flag values. Because the class is Partial, every other part of
' it sees these Private members too. funcblnSchemaCheck builds a schema set from two .xsd files,
' reads the target file from start to end with validation on, and relies on ValidationCallBack to
' turn the first validation error or warning into an exception. The result is True only for a file
' that passes completely; failure details go to the log and to CommonUtils.errorContent, not to
' the caller.
Imports System.Xml
Imports System.IO
Imports System.Xml.XPath

Partial Public Class CommonXMLFileIAA
#Region "Const"
    ''' <summary>
    ''' Each query constant selects fixed columns with no WHERE clause, so running it returns every
    ''' row of its table. The selected column names are the keys that result rows are read by, so
    ''' they must stay in step with the column-name constants further down.
    ''' </summary>
    Private Const C_CONMAT_SQL As String = _
                                       "SELECT NS_MATERIAL_ID      , NS_CLASS_ID     , JAMP_MATERIAL_ID     , JAMP_CLASS_ID  FROM M_CONV_MATERIAL"

    Private Const C_VERSION_SQL As String = _
                                       "SELECT VER_XSD       , VER_SUBSTANCE_LIST      , VER_TOOL      , VER_ALL   FROM M_VERSION"

    ''' <summary>
    ''' The name and symbol columns come in E, J and C variants, and C_MATERIAL_NME/NMJ/NMC and
    ''' C_CLASS_SYMBOL_E/J/C hold exactly these column names, so renaming a column here means
    ''' changing its matching constant as well.
    ''' </summary>
    Private Const C_MATLST_SQL As String = _
                                       "SELECT MATERIAL_APP_NAME_E     , MATERIAL_APP_NAME_J     , MATERIAL_APP_NAME_C     , CLASS_SYMBOL_E     , CLASS_SYMBOL_J     , CLASS_SYMBOL_C     , MATERIAL_ID     , CLASS_ID     , IEC_MATERIAL_ID  FROM M_MATERIAL_LIST "

    Private Const C_CONCAS_SQL As String = _
                                                "SELECT NS_CAS_NO     , JAMP_CAS_NO  FROM M_CONV_CAS "

    Private Const C_SUBSTANCE_SQL As String = _
                                           "SELECT CHEMICAL_CD        , SUBSTANCE_NAME_E        , SUBSTANCE_NAME_J        , SUBSTANCE_NAME_C     FROM M_SUBSTANCE "

    Private Const C_SUBSTANCEGROUPNM_SQL As String = _
                                           "SELECT USE_ID        , GROUP_NAME_E        , GROUP_NAME_J        , GROUP_NAME_C     FROM M_SUBSTANCEGROUP_NAME "

    Private Const C_USELIST_SQL As String = _
                                           " SELECT REGULATION_ID       , USE_ID       , DESCRIPTION       , DISPLAY_STRING       , USE_NAME_E       , USE_NAME_J       , USE_NAME_C       , APP_TYPE     FROM M_USE_LIST "


    ''' <summary>
    ''' Reads M_AREA_INFO with one column set, while C_AREA_DETAIL_SQL reads the same table with
    ''' another. A row from this query has no REGULATION_NAME_E, and a row from the detail query has
    ''' no DENOMINATOR or SORT_NO. REPORTING_TRESHOLD_NAME_E is spelled exactly as C_TRESHOLD_NAME_E
    ''' holds it.
    ''' </summary>
    Private Const C_AREA_SQL As String = _
                                           " SELECT AREA_ID      , NS_REPORT_ID      , REPORT_ID      , DENOMINATOR      , CHEMICAL_CD      , CHEMICAL_TYPE      , SORT_NO      , REPORTING_TRESHOLD_NAME_E FROM M_AREA_INFO "

    Private Const C_REGULATION_SQL As String = _
                                           " SELECT REGULATION_ID    , REGULATION_ABB    , REGULATION_VER FROM M_REGULATION "

    Private Const C_SUBSTANCEGROUP_SQL As String = _
                                           " SELECT NS_REPORT_ID      , JGPSSI_SUBSTANCEGROUP   FROM M_CONV_SUBSTANCEGROUP "
    Private Const C_COMPOUND_SQL As String = _
                                           " SELECT NS_REPORT_ID  , JGPSSI_CASNO FROM M_CONV_COMPOUND "
    Private Const C_AREA_DETAIL_SQL As String = _
                                           " SELECT AREA_ID      , NS_REPORT_ID      , REPORT_ID      , REGULATION_NAME_E      , REGULATION_NAME_J      , REGULATION_NAME_C      , REPORT_APP_E      , REPORT_APP_J      , REPORT_APP_C      , CHEMICAL_CD   FROM M_AREA_INFO "
    ''' <summary>
    ''' The select list uses the spelling YN_FALG, so any code reading that column by name has to
    ''' use the same spelling.
    ''' </summary>
    Private Const C_CON_USEYN_SQL As String = _
                                           " SELECT USE_ID    , YN_FALG    , AREA_ID    , NS_REPORT_ID FROM M_CONV_USE_YN "
    Private Const C_CON_USE_SQL As String = _
                                           " SELECT REGULATION_ID  , USE_ID  , JGP_USE FROM M_CONV_USE "

    Private Const C_VERSION_0 As String = "Ver.4.0"
    Private Const C_VERSION_1 As String = "Ver.4.1"
    ''' <summary>
    ''' Class codes and sub-class codes. Each C_SUB_CLASS_0nn repeats the number of a C_CLASS_0nn
    ''' with a -001 suffix, for example KJA027 and EDK027-001, but 017, 018, 019 and 026 have no
    ''' sub-class constant.
    ''' </summary>
    Private Const C_CLASS_017 As String = "KJA017"
    Private Const C_CLASS_026 As String = "KJA026"
    Private Const C_CLASS_018 As String = "KJA018"
    Private Const C_CLASS_019 As String = "KJA019"
    Private Const C_CLASS_027 As String = "KJA027"
    Private Const C_CLASS_028 As String = "KJA028"
    Private Const C_CLASS_029 As String = "KJA029"
    Private Const C_CLASS_030 As String = "KJA030"
    Private Const C_CLASS_031 As String = "KJA031"
    Private Const C_SUB_CLASS_027 As String = "EDK027-001"
    Private Const C_SUB_CLASS_028 As String = "EDK028-001"
    Private Const C_SUB_CLASS_029 As String = "EDK029-001"
    Private Const C_SUB_CLASS_030 As String = "EDK030-001"
    Private Const C_SUB_CLASS_031 As String = "EDK031-001"
    ''' <summary>
    ''' Property codes are listed in no numeric order (136 comes before 098, and 296 comes after
    ''' 128), so their order here carries no meaning.
    ''' </summary>
    Private Const C_PROPERTY_136 As String = "KJE136"
    Private Const C_PROPERTY_098 As String = "KJE098"
    Private Const C_PROPERTY_181 As String = "KJE181"
    Private Const C_PROPERTY_016 As String = "KJE016"
    Private Const C_PROPERTY_017 As String = "KJE017"
    Private Const C_PROPERTY_014 As String = "KJE014"
    Private Const C_PROPERTY_012 As String = "KJE012"
    Private Const C_PROPERTY_297 As String = "KJE297"
    Private Const C_PROPERTY_138 As String = "KJE138"
    Private Const C_PROPERTY_011 As String = "KJE011"
    Private Const C_PROPERTY_143 As String = "KJE143"
    Private Const C_PROPERTY_144 As String = "KJE144"
    Private Const C_PROPERTY_145 As String = "KJE145"
    Private Const C_PROPERTY_147 As String = "KJE147"
    Private Const C_PROPERTY_101 As String = "KJE101"
    Private Const C_PROPERTY_172 As String = "KJE172"
    Private Const C_PROPERTY_018 As String = "KJE018"
    Private Const C_PROPERTY_173 As String = "KJE173"
    Private Const C_PROPERTY_174 As String = "KJE174"
    Private Const C_PROPERTY_177 As String = "KJE177"
    Private Const C_PROPERTY_023 As String = "KJE023"
    Private Const C_PROPERTY_055 As String = "KJE055"
    Private Const C_PROPERTY_057 As String = "KJE057"
    Private Const C_PROPERTY_059 As String = "KJE059"
    Private Const C_PROPERTY_185 As String = "KJE185"
    Private Const C_PROPERTY_187 As String = "KJE187"
    Private Const C_PROPERTY_189 As String = "KJE189"
    Private Const C_PROPERTY_190 As String = "KJE190"
    Private Const C_PROPERTY_128 As String = "KJE128"
    Private Const C_PROPERTY_296 As String = "KJE296"
    Private Const C_PROPERTY_070 As String = "KJE070"
    Private Const C_PROPERTY_071 As String = "KJE071"
    Private Const C_PROPERTY_131 As String = "KJE131"
    Private Const C_PROPERTY_191 As String = "KJE191"
    Private Const C_PROPERTY_192 As String = "KJE192"
    Private Const C_PROPERTY_195 As String = "KJE195"
    ''' <summary>
    ''' Upper-case unit codes. They are a separate set from the lower-case unit text further down
    ''' (m, m2, cm3 and so on). VB string equality is case-sensitive under the default Option
    ''' Compare Binary, so MTR never equals m.
    ''' </summary>
    Private Const C_UNIT_PC As String = "PC"
    Private Const C_UNIT_MTR As String = "MTR"
    Private Const C_UNIT_MTK As String = "MTK"
    Private Const C_UNIT_MTQ As String = "MTQ"
    Private Const C_UNIT_CMT As String = "CMT"
    Private Const C_UNIT_CMK As String = "CMK"
    Private Const C_UNIT_CMQ As String = "CMQ"
    ''' <summary>
    ''' Single-letter prefixes k and m, the empty string and the word micro sit beside the full
    ''' units kg, g and mg. C_MASSUNIT_M has the same text as C_UNIT_M, so an equality test on text
    ''' alone cannot tell the two apart.
    ''' </summary>
    Private Const C_MASSUNIT_K As String = "k"
    Private Const C_MASSUNIT_M As String = "m"
    Private Const C_EMPTY As String = ""
    Private Const C_MICRO As String = "micro"
    Private Const C_MASSUNIT_KG As String = "kg"
    Private Const C_MASSUNIT_G As String = "g"
    Private Const C_MASSUNIT_MG As String = "mg"
    ''' <summary>
    ''' The first character is not an ASCII letter, so ug written with a plain u does not equal this
    ''' value.
    ''' </summary>
    Private Const C_UNIT_UG As String = "μg"
    Private Const C_NUM_1 As String = "1"
    ''' <summary>
    ''' Line codes are held as strings, so they compare as text: 100 matches only 100, not 0100 or a
    ''' number.
    ''' </summary>
    Private Const C_LINECODE_100 As String = "100"
    Private Const C_LINECODE_110 As String = "110"
    Private Const C_LINECODE_120 As String = "120"
    Private Const C_LINECODE_200 As String = "200"
    Private Const C_LINECODE_300 As String = "300"
    Private Const C_LINECODE_600 As String = "600"
    Private Const C_LINECODE_700 As String = "700"
    ''' <summary>
    ''' Holds only a digit and a point, with no Ver. prefix. A prefix test on a bare version such as
    ''' 4.1 matches it, but an equality test against C_VERSION_0 or C_VERSION_1 never does.
    ''' </summary>
    Private Const C_JGPSSI_VERSION_XX As String = "4."
    Private Const C_JGPSSI_LAN_JP As String = "0"
    Private Const C_JGPSSI_LAN_EN As String = "1"
    Private Const C_JGPSSI_LAN_CH As String = "2"
    
    ''' <summary>
    ''' Form and control names are plain strings, so the compiler cannot check them against the
    ''' forms. Renaming a form or control means changing its constant by hand.
    ''' </summary>
    Private Const C_FORM_NM_IAA01 As String = "A_BasicInfo"
    Private Const C_FORM_NM_IAB01 As String = "A_IngredientInfo"
    Private Const C_FORM_NM_IAC01 As String = "A_Regulation"
    Private Const C_FORM_NM_IMA01 As String = "A_PublishAuthorizerInfo"
    Private Const C_FORM_NM_IMB01 As String = "A_ClientInfo"

    Private Const C_CONNM_CREATIONDATE As String = "lbl_P_CreationDate"
    Private Const C_CONNM_PUBLISHDATE As String = "lbl_P_PublishDate"
    Private Const C_CONNM_CLIENTCOMMENT As String = "lbl_ClientComment"
    Private Const C_CONNM_PUBLISHCOMMENT As String = "lbl_PublishComment"
    Private Const C_CONNM_C_COMPANYNAME As String = "lbl_C_CompanyName"
    Private Const C_CONNM_PUBLISHERNAME As String = "lbl_PublisherName"
    Private Const C_CONNM_REFERENCENO As String = "lbl_P_ReferenceNo"
    Private Const C_LBLCONNM_REFERENCENO As String = "lbl_C_ReferenceNo"
    Private Const C_LBLCONNM_REQUESTDATE As String = "lbl_RequestDate"
    Private Const C_CONNM_PRODUCTNO As String = "lbl_C_ProductNo"
    Private Const C_CONNM_PRODUCTNAME As String = "lbl_C_ProductName"
    Private Const C_CONNM_P_PRODUCTNO As String = "lbl_P_ProductNo"
    Private Const C_CONNM_P_PRODUCTNAME As String = "lbl_P_ProductName"
    Private Const C_CONNM_SERIESNAME As String = "lbl_SeriesName"
    Private Const C_CONNM_MAKERNAME As String = "lbl_MakerName"
    Private Const C_CONNM_MASS As String = "lbl_Mass"
    Private Const C_CONNM_MASSUNIT As String = "lbl_MassUnit"
    Private Const C_CONNM_REPORTINGUNIT As String = "lbl_ReportingUnit"
    Private Const C_CONNM_CHANGEDATE As String = "lbl_P_ChangeDate"
    Private Const C_CONNM_AMENDMENTHISTRY As String = "lbl_AmendmentHistry"
    Private Const C_CONNM_P_COMMENT As String = "lbl_P_Comment"
    Private Const C_CONNM_C_COMPANYID As String = "lbl_C_CompanyID"
    Private Const C_CONNM_TELNO As String = "lbl_C_TelNo"
    ''' <summary>
    ''' The text is lbl_C_Maiil, so only a control named exactly that way is matched.
    ''' </summary>
    Private Const C_CONNM_C_MAIIL As String = "lbl_C_Maiil"
    Private Const C_CONNM_C_DEPARTMENTNAME As String = "lbl_C_DepartmentName"
    Private Const C_CONNM_CLIENTNAME As String = "lbl_ClientName"
    ''' <summary>
    ''' The C_CONNM_ prefix is used for both lbl_ and txt_ values, while C_LBLCONNM_ marks some
    ''' labels whose C_CONNM_ name belongs to a text box. For example, this is lbl_P_TelNo while
    ''' C_CONNM_P_TELNO is txt_P_TelNo, so check the value, not the constant name.
    ''' </summary>
    Private Const C_LBLCONNM_P_TELNO As String = "lbl_P_TelNo"
    Private Const C_CONNM_COMPANYNAME As String = "lbl_P_CompanyName"
    Private Const C_CONNM_ORGANIZATIONID As String = "lbl_P_OrganizationID"
    Private Const C_CONNM_COMPANYID As String = "lbl_P_CompanyID"
    Private Const C_CONNM_DEPARTNAME As String = "lbl_P_DepartmentName"
    Private Const C_CONNM_CITIESTOWNSVILLAGES As String = "lbl_P_CitiesTownsVillages"
    Private Const C_CONNM_MAIL As String = "lbl_P_Mail"
    Private Const C_CONNM_REGULATIONID As String = "lbl_RegulationId"
    Private Const C_CONNM_CONTENT As String = "lbl_Content"
    Private Const C_CONNM_MAXCONTENT As String = "lbl_MaxContent"
    Private Const C_CONNM_USE As String = "lbl_Use"
    Private Const C_CONNM_USEPART As String = "lbl_UsePart"
    Private Const C_CONNM_USECODE As String = "lbl_UseCode"
    Private Const C_CONNM_COMMENT As String = "lbl_Comment"

    Private Const C_CONNM_CLASS As String = "txt_Class"
    Private Const C_CONNM_CLSNM As String = "txt_Name_Class"
    Private Const C_CONNM_CLSNUM As String = "txt_Number_Class"
    Private Const C_CONNM_PARTS As String = "txt_Parts"
    Private Const C_CONNM_PARTSNM As String = "txt_Name_Parts"
    Private Const C_CONNM_PARTSNUM As String = "txt_Number_Parts"
    Private Const C_CONNM_QUALITYMATERIAL As String = "txt_QualityMaterial"
    Private Const C_CONNM_QMUSE As String = "txt_Use_l_QualityMaterial"
    Private Const C_CONNM_QMCL As String = "txt_ClassLetter_QualityMaterial"
    Private Const C_CONNM_QMNM As String = "txt_Name_QualityMaterial"
    Private Const C_CONNM_QMMS As String = "txt_Mass_QualityMaterial"
    Private Const C_CONNM_QMUNIT As String = "txt_Unit_QualityMaterial"
    Private Const C_CONNM_QMFS As String = "txt_OfficialStandard"
    Private Const C_CONNM_QMMEMO As String = "txt_Comment_QualityMaterial"
    Private Const C_CONNM_SUBSTANCE As String = "txt_Substance"
    Private Const C_CONNM_CASNO As String = "txt_CasNo"
    Private Const C_CONNM_SBNM As String = "txt_Substance_Name"
    Private Const C_CONNM_SBMEMO As String = "txt_Comment_Substance"
    Private Const C_CONNM_SUB_CONTENT As String = "txt_Content"
    Private Const C_CONNM_LR03 As String = "txt_LR03_Inapplicability"
    Private Const C_CONNM_LR04 As String = "txt_LR04_Inapplicability"
    Private Const C_CONNM_LAWHEADER As String = "txt_LawHeader"

    Private Const C_CONNM_P_REFERENCENO As String = "txt_P_ReferenceNo"
    Private Const C_CONNM_C_REFERENCENO As String = "txt_C_ReferenceNo"
    Private Const C_CONNM_P_CREATIONDATE As String = "txt_P_CreationDate"
    Private Const C_CONNM_REQUESTDATE As String = "txt_RequestDate"
    Private Const C_CONNM_PUBLISHCOMMENT_E As String = "txt_PublishComment_E"
    Private Const C_CONNM_PUBLISHCOMMENT_L As String = "txt_PublishComment_L"
    Private Const C_TXTCONNM_PUBLISHERNAME_L As String = "txt_PublisherName_L"

    ''' <summary>
    ''' Integer positions that run from 2 to 11 and then from 13 to 15, so position 12 and anything
    ''' below 2 have no constant here.
    ''' </summary>
    Private Const C_COLNO_C_PRODUCTNM As Integer = 2
    Private Const C_COLNO_C_PRODUCTNO As Integer = 3
    Private Const C_COLNO_PRODUCTNAME As Integer = 4
    Private Const C_COLNO_PRODUCTNO As Integer = 5
    Private Const C_COLNO_MAKERNAME As Integer = 6
    Private Const C_COLNO_MASS As Integer = 7
    Private Const C_COLNO_MASSUNIT As Integer = 8
    Private Const C_COLNO_SERIESNAME As Integer = 9
    Private Const C_COLNO_REPORTINGUNIT As Integer = 10
    Private Const C_COLNO_COMMENT As Integer = 11
    Private Const C_COLNO_PUBLISHDATE As Integer = 13
    Private Const C_COLNO_CHANGEDATE As Integer = 14
    Private Const C_COLNO_AMENDMENTHISTRY As Integer = 15

    Private Const C_CONNM_C_DEPARTMENTNAME_E As String = "txt_C_DepartmentName_E"
    Private Const C_CONNM_CLIENTNAME_E As String = "txt_ClientName_E"
    Private Const C_CONNM_C_TELNO As String = "txt_C_TelNo"
    Private Const C_CONNM_C_MAIL As String = "txt_C_Mail"
    Private Const C_CONNM_C_COMPANYNAME_E As String = "txt_C_CompanyName_E"
    Private Const C_CONNM_C_ORGANIZATIONID As String = "txt_C_OrganizationID"
    Private Const C_TXTCONNM_C_COMPANYID As String = "txt_C_CompanyID"
    Private Const C_CONNM_CLIENTCOMMENT_E As String = "txt_ClientComment_E"
    Private Const C_CONNM_CLIENTCOMMENT_L As String = "txt_ClientComment_L"

    Private Const C_CONNM_C_DEPARTMENTNAME_L As String = "txt_C_DepartmentName_L"
    Private Const C_CONNM_CLIENTNAME_L As String = "txt_ClientName_L"
    Private Const C_CONNM_C_COMPANYNAME_L As String = "txt_C_CompanyName_L"
    Private Const C_CONNM_P_COMPANYNAME_E As String = "txt_P_CompanyName_E"
    Private Const C_CONNM_P_COMPANYNAME_L As String = "txt_P_CompanyName_L"
    Private Const C_CONNM_P_ORGANIZATIONID As String = "txt_P_OrganizationID"
    Private Const C_CONNM_P_COMPANYID As String = "txt_P_CompanyID"
    Private Const C_CONNM_P_DEPARTMENTNAME_L As String = "txt_P_DepartmentName_L"
    Private Const C_CONNM_P_DEPARTMENTNAME_E As String = "txt_P_DepartmentName_E"
    Private Const C_CONNM_P_CITIESTOWNSVILLAGES_L As String = "txt_P_CitiesTownsVillages_L"
    Private Const C_CONNM_P_CITIESTOWNSVILLAGES_E As String = "txt_P_CitiesTownsVillages_E"
    Private Const C_CONNM_P_TELNO As String = "txt_P_TelNo"
    Private Const C_CONNM_P_MAIL As String = "txt_P_Mail"
    ''' <summary>
    ''' Same text as C_TXTCONNM_PUBLISHERNAME_L, just as C_TXTCONNM_COMPANYNAME_L below equals
    ''' C_CONNM_C_COMPANYNAME_L. Changing one constant of such a pair without the other makes code
    ''' using them point at different controls.
    ''' </summary>
    Private Const C_CONNM_PUBLISHERNAME_L As String = "txt_PublisherName_L"
    Private Const C_TXTCONNM_COMPANYNAME_L As String = "txt_C_CompanyName_L"
    Private Const C_CONNM_PUBLISHERNAME_E As String = "txt_PublisherName_E"
    'TAG NAME
    Private Const C_TAB_ABOVELEVEL As String = "aboveThresholdLevel"
    Private Const C_TAB_NUMBEROFUNITS As String = "numberOfUnits"
    Private Const C_TAB_MATERIALCLASSID As String = "materialClassID"
    Private Const C_TAB_THRESHOLD As String = "Threshold"
    Private Const C_TAB_REPORTTHRESHOLD As String = "reportingThreshold"
    Private Const C_TAB_REPORTAPP As String = "reportableApplication"
    Private Const C_TAB_TOOLNAMEVERSIONID As String = "ToolNameVersionID"
    Private Const C_TAB_REQUEST As String = "Request"
    Private Const C_TAB_REQUESTCOMPANY As String = "RequestCompany"
    Private Const C_TAB_UNIQUEID As String = "UniqueID"
    Private Const C_TAB_CONTACT As String = "Contact"
    ''' <summary>
    ''' response and Response (C_TAB_P_RESPONSE) differ only in case. XML names are case-sensitive,
    ''' so they name two different elements. The same holds for Mass and mass, version and Version,
    ''' and MassPercent and massPercent.
    ''' </summary>
    Private Const C_TAB_RESPONSE As String = "response"
    Private Const C_TAB_P_RESPONSE As String = "Response"
    Private Const C_TAB_SUPPLYCOMPANY As String = "SupplyCompany"
    Private Const C_TAB_AUTHORIZER As String = "Authorizer"
    Private Const C_TAB_MAIN As String = "Main"
    Private Const C_TAB_PRODUCT As String = "Product"
    Private Const C_TAB_PRODUCTID As String = "ProductID"
    Private Const C_TAB_MASS As String = "Mass"
    Private Const C_TAB_SUBSTANCEGROUP As String = "SubstanceGroup"
    Private Const C_TAB_QUERYLIST As String = "QueryList"
    Private Const C_TAB_QUERY As String = "Query"
    Private Const C_TAB_STATEMENT As String = "statement"
    Private Const C_TAB_MASSPERCENT As String = "MassPercent"
    Private Const C_TAB_VALMASSPERCENT As String = "massPercent"
    Private Const C_TAB_MATMASSPERCENT As String = "MatMassPercent"
    Private Const C_TAB_EXEMPTIONS As String = "Exemptions"
    Private Const C_TAB_EXEMPTION As String = "Exemption"
    Private Const C_TAB_PRODUCTPART As String = "ProductPart"
    Private Const C_TAB_MATERIAL As String = "Material"
    Private Const C_TAB_SUBSTANCE As String = "Substance"
    Private Const C_TAB_IDENTIFIER As String = "identifier"
    Private Const C_TAB_UNITTYPE As String = "unitType"
    ''' <summary>
    ''' Prepending this to a tag constant gives a qualified name; for example, C_NAMESPACE &amp;
    ''' C_TAB_MAIN yields ns:Main. An XPath query using such a name resolves only when an
    ''' XmlNamespaceManager binds the ns prefix to a namespace.
    ''' </summary>
    Private Const C_NAMESPACE As String = "ns:"
    ''' <summary>
    ''' These are column names as selected by C_AREA_SQL, kept in that query's spelling. The
    ''' DENOMINATOR values 1, 2 and 99 below are held as strings, not numbers.
    ''' </summary>
    Private Const C_DENOMINATORE As String = "DENOMINATOR"
    Private Const C_TRESHOLD_NAME_E As String = "REPORTING_TRESHOLD_NAME_E"

    Private Const C_CLASS_SYMBOL_C As String = "CLASS_SYMBOL_C"
    Private Const C_CLASS_SYMBOL_E As String = "CLASS_SYMBOL_E"
    Private Const C_CLASS_SYMBOL_J As String = "CLASS_SYMBOL_J"
    Private Const C_IEC_MATERIAL_ID As String = "IEC_MATERIAL_ID"
    Private Const C_REGULATION_VER As String = "REGULATION_VER"


    ''' <summary>
    ''' Both are namespace-declaration attribute names, one for the default namespace and one for
    ''' the xsi prefix. They pair with the URI constants C_URL_XMLNS and C_URL_XSI further down.
    ''' </summary>
    Private Const C_TAB_XMLNS As String = "xmlns"
    Private Const C_TAB_XSI As String = "xmlns:xsi"
    Private Const C_TAB_FIELDLOCK As String = "fieldLock"
    Private Const C_TAB_MODE As String = "mode"
    Private Const C_TAB_BUSINESSINFO As String = "BusinessInfo"
    Private Const C_TAB_DATE As String = "date"
    Private Const C_TAB_DOCID As String = "docID"
    Private Const C_TAB_NAME As String = "name"
    Private Const C_TAB_TITLE As String = "title"
    Private Const C_TAB_EMAIL As String = "email"
    Private Const C_TAB_PHONE As String = "phone"
    Private Const C_TAB_INTERNALADDRESS As String = "internalAddress"
    Private Const C_TAB_STREET As String = "street"
    Private Const C_TAB_CITY As String = "city"
    Private Const C_TAB_STATEPROVINCE As String = "stateProvince"
    Private Const C_TAB_COUNTRY As String = "country"
    Private Const C_TAB_POSTALCODE As String = "postalCode"
    Private Const C_TAB_COMMENT As String = "comment"
    Private Const C_TAB_AUTHORITY As String = "authority"
    Private Const C_TAB_IDENTITY As String = "identity"
    Private Const C_TAB_DESCRIPTION As String = "description"
    Private Const C_TAB_RESPONDBYDATE As String = "respondByDate"
    Private Const C_TAB_PRODUCTFAMILYNAME As String = "productFamilyName"
    Private Const C_TAB_EFFECTIVEDATE As String = "effectiveDate"
    Private Const C_TAB_VERSION As String = "version"
    Private Const C_TAB_REQUESTERNAME As String = "requesterName"
    Private Const C_TAB_REQUESTERIDENTIFIER As String = "requesterIdentifier"
    Private Const C_TAB_MASSVALUE As String = "mass"
    Private Const C_TAB_UNITOFMEASURE As String = "unitOfMeasure"
    Private Const C_TAB_ALLVERSION As String = "Version"
    Private Const C_TAB_LANGUAGE As String = "language"
    ''' <summary>
    ''' Three parallel sets of element names with the R_, A_ and P_ prefixes, but they do not match
    ''' field for field. R_ and P_ have companyName and area, which A_ lacks, only A_ has date, and
    ''' only R_ has notification.
    ''' </summary>
    Private Const C_TAB_REQUEST_FLG As String = "Request_flg"
    Private Const C_TAB_R_COMPANYNAME As String = "R_companyName"
    Private Const C_TAB_R_NAME As String = "R_name"
    Private Const C_TAB_R_POST_ENG As String = "R_post_eng"
    Private Const C_TAB_R_POST_LOCAL As String = "R_post_local"
    Private Const C_TAB_R_TITLE As String = "R_title"
    Private Const C_TAB_R_AREA As String = "R_area"
    Private Const C_TAB_R_NOTIFICATION As String = "R_notification"
    Private Const C_TAB_R_ADDRESS As String = "R_address"
    Private Const C_TAB_R_CITY As String = "R_city"
    Private Const C_TAB_R_STATEPROVINCE As String = "R_stateProvince"
    Private Const C_TAB_R_COMMENT As String = "R_comment"
    Private Const C_TAB_P_COMPANYNAME As String = "P_companyName"
    Private Const C_TAB_A_DATE As String = "A_date"
    Private Const C_TAB_A_NAME As String = "A_name"
    Private Const C_TAB_A_POST_ENG As String = "A_post_eng"
    Private Const C_TAB_A_POST_LOCAL As String = "A_post_local"
    Private Const C_TAB_A_TITLE As String = "A_title"
    Private Const C_TAB_A_ADDRESS As String = "A_address"
    Private Const C_TAB_A_CITY As String = "A_city"
    Private Const C_TAB_A_STATEPROVINCE As String = "A_stateProvince"
    Private Const C_TAB_A_COMMENT As String = "A_comment"
    Private Const C_TAB_P_NAME As String = "P_name"
    Private Const C_TAB_P_POST_ENG As String = "P_post_eng"
    Private Const C_TAB_P_POST_LOCAL As String = "P_post_local"
    Private Const C_TAB_P_TITLE As String = "P_title"
    Private Const C_TAB_P_COMMENT As String = "P_comment"
    Private Const C_TAB_P_AREA As String = "P_area"
    Private Const C_TAB_P_ADDRESS As String = "P_address"
    Private Const C_TAB_P_CITY As String = "P_city"
    Private Const C_TAB_P_STATEPROVINCE As String = "P_stateProvince"
    Private Const C_TAB_MAKERNAME As String = "makerName"
    Private Const C_TAB_PRODUCTCOMMENT As String = "productComment"
    Private Const C_TAB_PRODUCTSTATUS As String = "productStatus"
    Private Const C_TAB_PRODUCTREGSTATUS As String = "productRegStatus"
    Private Const C_TAB_DECISIONREGDATE As String = "decisionRegDate"
    Private Const C_TAB_PRODUCTCOMPSTATUS As String = "productCompStatus"
    Private Const C_TAB_DECISIONINGDATE As String = "decisionIngDate"
    ''' <summary>
    ''' The LR03 and LR04 suffixes in these names line up with the txt_LR03_Inapplicability and
    ''' txt_LR04_Inapplicability control names above.
    ''' </summary>
    Private Const C_REGULATIONABB_LR04 As String = "RoHS"
    Private Const C_REGULATIONABB_LR03 As String = "ELV"
    Private Const C_TAB_REVISIONDATE As String = "RevisionDate"
    Private Const C_SUBSTANCEGROUP_NO_A17 As String = "A17"
    Private Const C_CAS As String = "CAS"
    Private Const C_DENOMINATORE_1 As String = "1"
    Private Const C_DENOMINATORE_2 As String = "2"
    Private Const C_DENOMINATORE_99 As String = "99"

    ''' <summary>
    ''' Same text as C_EXTENSION_XML. Under the default Option Compare Binary a name ending in .XML
    ''' is not equal to either one.
    ''' </summary>
    Private Const C_EXTENSION_IEC As String = ".xml"
    Private Const C_ALLZERO As String = "000"
    Private Const C_TAB_ABOVELEVEL_Y As String = "Y"
    Private Const C_TAB_ABOVELEVEL_N As String = "N"
    Private Const C_TAB_ABOVELEVEL_EY As String = "EY"
    Private Const C_TAB_ABOVELEVEL_ENTRY As String = "Entry Y"
    Private Const C_NEWCAS_NO As String = "NS_CAS_NO"
    Private Const C_SUBSTANCE_NMC As String = "SUBSTANCE_NAME_C"
    Private Const C_SUBSTANCE_NMJ As String = "SUBSTANCE_NAME_J"
    Private Const C_SUBSTANCE_NME As String = "SUBSTANCE_NAME_E"
    Private Const C_GROUP_NME As String = "GROUP_NAME_E"
    Private Const C_GROUP_NMJ As String = "GROUP_NAME_J"
    Private Const C_GROUP_NMC As String = "GROUP_NAME_C"
    Private Const C_DISPLAY_STRING As String = "DISPLAY_STRING"
    Private Const C_DESCRIPTION As String = "DESCRIPTION"
    Private Const C_MATERIAL_ID As String = "NS_MATERIAL_ID"
    Private Const C_CLASS_ID As String = "NS_CLASS_ID"
    Private Const C_MATERIAL_NME As String = "MATERIAL_APP_NAME_E"
    Private Const C_MATERIAL_NMJ As String = "MATERIAL_APP_NAME_J"
    Private Const C_MATERIAL_NMC As String = "MATERIAL_APP_NAME_C"

    Private Const C_REGULATION_ABB As String = "REGULATION_ABB"

    ''' <summary>
    ''' Leading zeros are part of these values, so converting the number 60 to a string gives 60,
    ''' which does not equal 0060.
    ''' </summary>
    Private Const C_OFFICE_060 As String = "0060"
    Private Const C_OFFICE_147 As String = "0147"

    Private Const C_AGENCYID_DUNS As String = "DUNS"
    Private Const C_AGENCYID_CII As String = "CII"
    Private Const C_UNIT As String = "unit"
    Private Const C_PREFIX As String = "prefix"
    Private Const C_UNIT_MG As String = "mg"
    Private Const C_CLASS_LANG As String = "LANG"
    ''' <summary>
    ''' Two-letter ISO 639-1 language codes, in lower case as that standard writes them.
    ''' </summary>
    Private Const C_LANG_EN As String = "en"
    Private Const C_LANG_JA As String = "ja"
    Private Const C_LANG_ZH As String = "zh"
    Private Const C_REGULATION_TYPE_LR02 As String = "LR02"
    Private Const C_REGULATION_TYPE_LR03 As String = "LR03"
    Private Const C_SORT_NO As String = "SORT_NO"

    Private Const C_URL_XMLNS As String = "http://std.iec.ch/iec62474"
    ''' <summary>
    ''' C_UNIT_KO_EN and C_UNIT_EACH hold the same text, so a comparison against either behaves the
    ''' same. C_UNIT_KO is non-ASCII and survives a round trip only if the file is read with the
    ''' encoding it was written in.
    ''' </summary>
    Private Const C_UNIT_KO As String = "個"
    Private Const C_UNIT_KO_EN As String = "each"
    Private Const C_UNIT_EACH As String = "each"
    Private Const C_UNIT_M As String = "m"
    Private Const C_UNIT_M3 As String = "m3"
    Private Const C_UNIT_M2 As String = "m2"
    Private Const C_UNIT_CM As String = "cm"
    Private Const C_UNIT_CM2 As String = "cm2"
    Private Const C_UNIT_CM3 As String = "cm3"

    Private Const C_UNIT_PIECE As String = "piece"
    Private Const C_UNIT_MM As String = "mm"
    Private Const C_UNIT_MM2 As String = "mm2"
    Private Const C_UNIT_CC As String = "cc"
    Private Const C_UNIT_LITER As String = "liter"
    Private Const C_UNIT_L As String = "l"

    ''' <summary>
    ''' Caret spellings sit beside the plain ones above (cm^2 next to cm2, m^3 next to m3), and a
    ''' comparison against one form does not match the other.
    ''' </summary>
    Private Const C_UNIT_CMAND2 As String = "cm^2"
    Private Const C_UNIT_MAND2 As String = "m^2"
    Private Const C_UNIT_CMAND3 As String = "cm^3"
    Private Const C_UNIT_MAND3 As String = "m^3"

    Private Const C_URL_XSI As String = "http://www.w3.org/2001/XMLSchema-instance"
    Private Const C_EXTENSION_XML As String = ".xml"
    Private Const C_EXTENSION_JGP4 As String = ".jgp4"
    ''' <summary>
    ''' C_CLIENT_Y and C_CLIENT_N below hold the same 1 and 0, so the two pairs are interchangeable
    ''' by value.
    ''' </summary>
    Private Const C_CLIENTFLG_Y As String = "1"
    Private Const C_CLIENTFLG_N As String = "0"
    Private Const C_REPORT_ID As String = "NS_REPORT_ID"
    Private Const C_IECREPORT_ID As String = "REPORT_ID"
    Private Const C_CHEMICAL_TYPE As String = "CHEMICAL_TYPE"
    Private Const C_AREA_CODE As String = "IEC62474"
    Private Const C_REGULATION_NMC As String = "REGULATION_NAME_C"
    Private Const C_REGULATION_NMJ As String = "REGULATION_NAME_J"
    Private Const C_REGULATION_NME As String = "REGULATION_NAME_E"
    Private Const C_CHEMICAL_CD As String = "CHEMICAL_CD"
    Private Const C_REPORT_APPC As String = "REPORT_APP_C"
    Private Const C_REPORT_APPJ As String = "REPORT_APP_J"
    Private Const C_REPORT_APPE As String = "REPORT_APP_E"
    Private Const C_USE_ID As String = "USE_ID"
    Private Const C_REGULATION_ID As String = "REGULATION_ID"

    Private Const C_OPERATE_GROUP_NM As String = "SHERPA-IT"

    Private Const C_FLG_DISTRIBUTE As String = "Distribute"
    Private Const C_FLG_REQUESTREPLY As String = "Request/Reply"
    Private Const C_CLIENT_Y As String = "1"
    Private Const C_CLIENT_N As String = "0"
    ''' <summary>
    ''' Lower-case forms, which are the lexical forms an XML Schema boolean accepts. .NET
    ''' Boolean.ToString returns True or False capitalised, so code writing XML needs these
    ''' constants rather than ToString.
    ''' </summary>
    Private Const C_VALUE_FALSE As String = "false"
    Private Const C_VALUE_TRUE As String = "true"
    Private Const C_FLODER_WORK As String = "Work"
    ''' <summary>
    ''' Two encoding names. Text decoded with the wrong one garbles non-ASCII values such as
    ''' C_SPACEALL or C_UNIT_KO.
    ''' </summary>
    Private Const C_ENCODING_SHIFTJIS As String = "Shift-JIS"
    Private Const C_ENCODING_UTF8 As String = "UTF-8"
    ''' <summary>
    ''' A custom numeric format: at least one integer digit and up to four decimals, with trailing
    ''' zeros dropped. For example, 1.50000 gives 1.5, 0.123456 gives 0.1235, and 0.4 gives 0.4
    ''' rather than .4; C_DEC_FORMAT_8 allows up to eight decimals in the same way.
    ''' </summary>
    Private Const C_DEC_FORMAT As String = "0.####"
    Private Const C_DEC_FORMAT_8 As String = "0.########"
    Private Const C_ZERO As String = "0"
    ''' <summary>
    ''' An ASCII space, while C_SPACEALL below is the full-width ideographic space. Trim with no
    ''' arguments removes both, but an equality test against one never matches the other.
    ''' </summary>
    Private Const C_SPACE As String = " "
    Private Const C_SPACEALL As String = "　"
    Private Const C_POINT As String = "."
    Private Const C_CHEMICAL_TYPE_G As String = "G"
    Private Const C_CHEMICAL_TYPE_C As String = "C"

    Private Const C_PROCOMPSTATUS_2 As String = "2"

#End Region
    ''' <summary>
    ''' Shared, so a single table exists for the whole application domain and is seen by every
    ''' caller of the class, on every thread.
    ''' </summary>
    Shared dtbErrInfo As New CommonDataSet.ErrorDataTableDataTable()

    ''' <summary>
    ''' Shared instance created once, when the class is first used, and reused by all members of the
    ''' class.
    ''' </summary>
    Shared clsLanManager As New CommonLanguageManager
    ''' <summary>
    ''' Schema validation check
    ''' </summary>
    ''' <param name="strXmlPath">path</param>
    ''' <returns>true : OK/ false : NG</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnSchemaCheck(ByVal strXmlPath As String) As Boolean
        ' The start and end log lines bracket each call; the Finally block writes the end line
        ' with the final result, on failure as well as success.
        CommonLog.Loggers.Out().Info("funcblnSchemaCheck(String) start")
        ' Starts as Nothing so the Finally block can tell whether the reader was ever created
        ' before it tries to close it.
        Dim objReader As XmlReader = Nothing
        ' Stays False unless the whole file has been read, so the end log line shows False on
        ' every failure path.
        Dim blnReturn As Boolean = False
        Try
            Dim xmlReadSettings As New XmlReaderSettings

            ' Passing Nothing as the namespace makes the schema set use the schema's own target
            ' namespace. The path is built by concatenation, so it relies on P_strDataPath ending
            ' with a directory separator.
            xmlReadSettings.Schemas.Add(Nothing, CommonUtils.P_strDataPath & "IEC62474_Schema_X5.00_20140924.xsd")

            ' A separate settings object is used only for loading the second schema. With the
            ' default DtdProcessing.Prohibit a reader throws on a DOCTYPE, whereas Ignore lets
            ' this schema file load even if it carries one.
            Dim xmlResolverSettings As New XmlReaderSettings
            xmlResolverSettings.DtdProcessing = DtdProcessing.Ignore
            Using xmlSchemaReader As XmlReader = XmlReader.Create(CommonUtils.P_strDataPath & "xmldsig-core-schema.xsd", xmlResolverSettings)
                ' Add reads and compiles the schema from the reader right away, so the Using block
                ' can dispose the reader as soon as Add returns.
                xmlReadSettings.Schemas.Add(Nothing, xmlSchemaReader)
            End Using

            ' Without Schema validation the reader would only check well-formedness and never
            ' consult the schema set built above.
            xmlReadSettings.ValidationType = ValidationType.Schema
            ' Inline schemas are processed and warnings are reported. Because warnings are reported,
            ' a warning also reaches ValidationCallBack and fails the check just like an error.
            xmlReadSettings.ValidationFlags = Schema.XmlSchemaValidationFlags.ProcessInlineSchema Or Schema.XmlSchemaValidationFlags.ReportValidationWarnings

            ' Comments and whitespace are skipped as nodes; validation still covers every element
            ' and attribute.
            xmlReadSettings.IgnoreComments = True
            xmlReadSettings.IgnoreWhitespace = True
            xmlReadSettings.CloseInput = True

            ' With a handler attached, validation problems go to it instead of being thrown by the
            ' reader. ValidationCallBack rethrows them, so the first problem stops reading and
            ' lands in the Catch below.
            AddHandler xmlReadSettings.ValidationEventHandler, AddressOf ValidationCallBack
            ' A missing or unreadable file throws here or on the first Read, and is handled by the
            ' same Catch, which returns False.
            objReader = XmlReader.Create(strXmlPath, xmlReadSettings)

            ' Validation happens only as the reader advances, so the empty loop drives it to the
            ' end of the file; stopping early would leave the rest of the file unchecked.
            Do While objReader.Read()
            Loop
            ' Reached only when every node was read without the callback or the parser throwing.
            blnReturn = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.Message)
            CommonUtils.errorContent = ex
            ' The Return inside Catch still runs Finally, which closes the reader and logs Return
            ' =False, since blnReturn was never set.
            Return False
        Finally
            ' objReader is still Nothing when the failure happened while the schemas were loading,
            ' before the reader was created.
            If objReader IsNot Nothing Then
                objReader.Close()
            End If
            CommonLog.Loggers.Out().Info("funcblnSchemaCheck(String) end Return =" & blnReturn)
        End Try
        ' Reached only after a full successful read, when blnReturn is True.
        Return blnReturn
    End Function

    ''' <summary>
    ''' Attached through AddHandler to a new settings object on each call, so handlers do not pile
    ''' up across calls.
    ''' </summary>
    Private Shared Sub ValidationCallBack(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        ' Rethrows the reported XmlSchemaException, which carries the line and position of the
        ' problem, out through Read into the Catch of funcblnSchemaCheck. Warnings are thrown the
        ' same way as errors.
        Throw e.Exception
    End Sub

End Class
