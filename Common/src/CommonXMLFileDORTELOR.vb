Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Xml
Imports System.Text
Imports System.IO

Public Class CommonXMLFileDORTELOR

#Region "定数定義"
    'SQL
    Private Const C_CONMAT_SQL As String = "SELECT NS_MATERIAL_ID " _
                                         & "     , NS_CLASS_ID" _
                                         & "     , JAMP_MATERIAL_ID" _
                                         & "     , JAMP_CLASS_ID" _
                                         & "  FROM M_CONV_MATERIAL"
    ''' <summary>
    ''' Joins M_VERSION to its own maximum VER_ALL, so only the newest version row or rows come
    ''' back. funcblnSetBaseInfo (both overloads) and funcGetToolIDInfo read Rows(0) of the result
    ''' and treat an empty result as failure with CE00159, before anything is written.
    ''' </summary>
    Private Const C_VERSION_SQL As String = "SELECT MB1.VER_XSD AS VER_XSD," _
                                        & "MB1.VER_SUBSTANCE_LIST AS VER_SUBSTANCE_LIST," _
                                        & "MB1.VER_TOOL AS VER_TOOL," _
                                        & "MB1.VER_ALL AS VER_ALL " _
                                        & "FROM M_VERSION MB1," _
                                        & "(SELECT MAX(VER_ALL) AS VER_ALL FROM M_VERSION) MB2 " _
                                        & "WHERE MB1.VER_ALL = MB2.VER_ALL"
    Private Const C_MATLST_SQL As String = "SELECT MATERIAL_APP_NAME_E " _
                                         & "    , MATERIAL_APP_NAME_J " _
                                         & "    , MATERIAL_APP_NAME_C " _
                                         & "    , CLASS_SYMBOL_E " _
                                         & "    , CLASS_SYMBOL_J " _
                                         & "    , CLASS_SYMBOL_C " _
                                         & "    , MATERIAL_ID " _
                                         & "    , CLASS_ID " _
                                         & " FROM M_MATERIAL_LIST "
    ''' <summary>
    ''' Loaded at most once per funcblnGetXmlElementData call into a lookup table. A CAS number from
    ''' the input that matches JAMP_CAS_NO is replaced by the NS_CAS_NO of the first matching row
    ''' before the substance name is looked up.
    ''' </summary>
    Private Const C_CONCAS_SQL As String = "SELECT NS_CAS_NO " _
                                         & "    , JAMP_CAS_NO " _
                                         & " FROM M_CONV_CAS "
    ''' <summary>
    ''' Only rows with CHEMICAL_TYPE 'C' are loaded, so CAS lookups against CHEMICAL_CD can match
    ''' only those rows. The regulation columns are aliased, but the methods below read only
    ''' CHEMICAL_CD and the three SUBSTANCE_NAME columns named by C_SUBSTANCE_NME, C_SUBSTANCE_NMJ
    ''' and C_SUBSTANCE_NMC.
    ''' </summary>
    Private Const C_SUBSTANCE_SQL As String = "SELECT CHEMICAL_CD " _
                                        & "       , SUBSTANCE_NAME_E " _
                                        & "       , SUBSTANCE_NAME_J " _
                                        & "       , SUBSTANCE_NAME_C " _
                                        & "       , REGULATION_TYPE_08 AS EU05 " _
                                        & "       , REGULATION_TYPE_06 AS EU03 " _
                                        & "       , REGULATION_TYPE_07 AS EU04 " _
                                        & "       , REGULATION_TYPE_09 AS EU06 " _
                                        & "       , REGULATION_TYPE_05 AS EU02 " _
                                        & "       , REGULATION_TYPE_04 AS RoHS該当 " _
                                        & "    FROM M_SUBSTANCE " _
                                        & "    WHERE CHEMICAL_TYPE = 'C' "
    Private Const C_USELIST_SQL As String = " SELECT REGULATION_ID " _
                                          & "       , USE_ID " _
                                          & "       , DISPLAY_STRING " _
                                          & "       , USE_NAME_E " _
                                          & "       , USE_NAME_J " _
                                          & "       , USE_NAME_C " _
                                          & "       , APP_TYPE " _
                                          & "    FROM M_USE_LIST "
    Private Const C_AREA_SQL As String = " SELECT AREA_ID " _
                                       & "      , NS_REPORT_ID " _
                                       & "      , REPORT_ID " _
                                       & "      , DENOMINATOR " _
                                       & "      , CHEMICAL_CD " _
                                       & "      , CHEMICAL_TYPE" _
                                       & " FROM M_AREA_INFO "
    Private Const C_REGULATION_SQL As String = " SELECT REGULATION_ID " _
                                             & " , REGULATION_ABB " _
                                             & " , REGULATION_VER" _
                                             & " FROM M_REGULATION "
    Private Const C_COMPOUND_SQL As String = " SELECT NS_REPORT_ID " _
                                           & " , JGPSSI_CASNO" _
                                           & " FROM M_CONV_COMPOUND "

    Private Const C_AREA_DETAIL_SQL As String = " SELECT AREA_ID " _
                                              & "      , NS_REPORT_ID " _
                                              & "      , REPORT_ID " _
                                              & "      , REGULATION_NAME_E " _
                                              & "      , REGULATION_NAME_J " _
                                              & "      , REGULATION_NAME_C " _
                                              & "      , REPORT_APP_E " _
                                              & "      , REPORT_APP_J " _
                                              & "      , REPORT_APP_C" _
                                              & " FROM M_AREA_INFO "

    Private Const C_CON_USEYN_SQL As String = " SELECT USE_ID " _
                                            & "      , YN_FALG " _
                                            & " FROM M_CONV_USE_YN "

    Private Const C_CON_USE_SQL As String = " SELECT REGULATION_ID " _
                                          & "      , USE_ID " _
                                          & "      , JGP_USE " _
                                          & " FROM M_CONV_USE "


    ''' <summary>
    ''' The two accepted texts for the C_PROPERTY_225 value under C_CLASS_034;
    ''' funcblnMSDSplusConvert compares them case-sensitively and rejects any other value with
    ''' CE00052 before reading anything else.
    ''' </summary>
    Private Const C_VERSION_0 As String = "Ver.4.0"
    Private Const C_VERSION_1 As String = "Ver.4.1"
    ''' <summary>
    ''' Element names looked up with GetElementsByTagName in the input document of
    ''' funcblnMSDSplusConvert. GetElementsByTagName compares the qualified name exactly, so a
    ''' prefixed element in the input would not match.
    ''' </summary>
    Private Const C_CLASS_034 As String = "KJA034"
    Private Const C_CLASS_035 As String = "KJA035"
    Private Const C_CLASS_036 As String = "KJA036"
    Private Const C_CLASS_042 As String = "KJA042"
    Private Const C_CLASS_043 As String = "KJA043"
    Private Const C_SUB_CLASS_034 As String = "EDK034-001"
    Private Const C_SUB_CLASS_043 As String = "EDK043-001"
    ''' <summary>
    ''' Property element names read inside the class elements above. Every reader in this class
    ''' takes a property's value from its second child node (FirstChild.NextSibling), never from the
    ''' first child, so a property with fewer than two child nodes makes the read throw.
    ''' </summary>
    Private Const C_PROPERTY_101 As String = "KJE101"
    Private Const C_PROPERTY_225 As String = "KJE225"
    Private Const C_PROPERTY_224 As String = "KJE224"
    Private Const C_PROPERTY_227 As String = "KJE227"
    Private Const C_PROPERTY_228 As String = "KJE228"
    Private Const C_PROPERTY_229 As String = "KJE229"
    Private Const C_PROPERTY_230 As String = "KJE230"
    Private Const C_PROPERTY_231 As String = "KJE231"
    Private Const C_PROPERTY_235 As String = "KJE235"
    Private Const C_PROPERTY_236 As String = "KJE236"
    Private Const C_PROPERTY_237 As String = "KJE237"
    Private Const C_PROPERTY_238 As String = "KJE238"
    Private Const C_PROPERTY_239 As String = "KJE239"
    Private Const C_PROPERTY_241 As String = "KJE241"
    Private Const C_PROPERTY_264 As String = "KJE264"
    Private Const C_PROPERTY_265 As String = "KJE265"
    Private Const C_PROPERTY_271 As String = "KJE271"
    Private Const C_PROPERTY_272 As String = "KJE272"
    Private Const C_PROPERTY_273 As String = "KJE273"
    Private Const C_PROPERTY_274 As String = "KJE274"
    Private Const C_PROPERTY_275 As String = "KJE275"
    Private Const C_PROPERTY_297 As String = "KJE297"
    ''' <summary>
    ''' Written as the second comment part of a Substance when 任意報告物質該当 is True; C_CLIENT_N is
    ''' written when it is False, and funcblnGetElementInfo maps "1" and "0" back to the flag.
    ''' </summary>
    Private Const C_NUM_1 As String = "1"
    ''' <summary>
    ''' Half-width and full-width spaces that subSetErrInfo strips from item names when the error
    ''' concerns column C_COLNO_AMENDMENTHISTRY.
    ''' </summary>
    Private Const C_SPACE As String = " "
    Private Const C_SPACEALL As String = "　"
    Private Const C_ENCODING_UTF8 As String = "UTF-8"
    ''' <summary>
    ''' Authority attribute of every Substance UniqueID written by funcblnSetProductNode; the
    ''' identity beside it is the CAS number.
    ''' </summary>
    Public Const C_CAS As String = "CAS"
    Public Const C_EXTENSION_IEC As String = ".xml"
    ''' <summary>
    ''' Column names of C_SUBSTANCE_SQL used to pick a substance name. funcblnGetXmlElementData
    ''' chooses among the three by CommonUtils.P_strLanName, while funcblnSetProductNode and
    ''' funcblnGetElementInfo always use the English column.
    ''' </summary>
    Private Const C_SUBSTANCE_NMC As String = "SUBSTANCE_NAME_C"
    Private Const C_SUBSTANCE_NMJ As String = "SUBSTANCE_NAME_J"
    Private Const C_SUBSTANCE_NME As String = "SUBSTANCE_NAME_E"

    ''↓ 追加 Start　errput.xmlにて使用
    Private Const C_CONNM_REFERENCENO As String = "lbl_P_ReferenceNo"
    Private Const C_CONNM_CREATIONDATE As String = "lbl_P_CreationDate"
    Private Const C_CONNM_PUBLISHDATE As String = "txt_P_PublishDate"
    Private Const C_CONNM_CHANGEDATE As String = "txt_P_ChangeDate"
    Private Const C_CONNM_AMENDMENTHISTRY As String = "txt_AmendmentHistry"
    Private Const C_CONNM_MAKERNAME As String = "txt_MakerName"
    Private Const C_CONNM_PRODUCTNAME As String = "txt_P_ProductName"
    Private Const C_CONNM_PRODUCTNO As String = "txt_P_ProductNo"
    Private Const C_CONNM_SERIESNAME As String = "lbl_SeriesName"

    Private Const C_CONNM_COMMENT As String = "lbl_P_Comment"
    Private Const C_CONNM_REPORTINGUNIT As String = "lbl_ReportingUnit"
    Private Const C_CONNM_MASS As String = "lbl_Mass"
    Private Const C_CONNM_MASSUNIT As String = "lbl_MassUnit"

    Private Const C_CONNM_COMPANYNAME As String = "lbl_P_CompanyName"
    Private Const C_CONNM_ORGANIZATIONID As String = "lbl_P_OrganizationID"
    Private Const C_CONNM_COMPANYID As String = "lbl_P_CompanyID"
    Private Const C_CONNM_DEPARTNAME As String = "lbl_P_DepartmentName"
    Private Const C_CONNM_CITIESTOWNSVILLAGES As String = "lbl_P_CitiesTownsVillages"
    Private Const C_CONNM_TELNO As String = "lbl_P_TelNo"
    Private Const C_CONNM_MAIL As String = "lbl_P_Mail"
    Private Const C_CONNM_P_PRODUCTNO As String = "lbl_P_ProductNo"
    Private Const C_CONNM_COMPANYNAME_L As String = "lbl_C_ConponyName_L"
    Private Const C_CONNM_CITIESTOWNSVILLAGES_E As String = "lbl_C_CitiesTownsVillages_E"
    Private Const C_CONNM_CITIESTOWNSVILLAGES_L As String = "lbl_C_CitiesTownsVillages_L"
    Private Const C_CONNM_PUBLISHCOMMENT As String = "lbl_PublishComment"
    Private Const C_CONNM_REQUESTDATE As String = "lbl_RequestDate"

    Private Const C_CONNM_SUBSTANCE As String = "txt_Substance"
    Private Const C_CONNM_CASNO As String = "txt_CasNo"
    Private Const C_CONNM_SBNM As String = "txt_Substance_Name"
    Private Const C_CONNM_CONTENT As String = "txt_MaxContent"
    Private Const C_CONNM_SBMEMO As String = "txt_Comment"
    ''↑ 追加 End

    Private Const C_NAMESPACE As String = "ns:"

    '''' <summary>コントロール名　C_BaseInfo</summary>----隠し文字　"txt_P_ReferenceNo"　"txt_P_CreationDate"
    Public Const C_CONNM_P_REFERENCENO As String = "txt_P_ReferenceNo"          '←Hidden
    Public Const C_CONNM_P_CREATIONDATE As String = "txt_P_CreationDate"
    Public Const C_CONNM_P_COMPANYNAME_E As String = "txt_P_CompanyName_E"
    Public Const C_CONNM_P_COMPANYNAME_L As String = "txt_P_CompanyName_L"
    Public Const C_CONNM_P_ORGANIZATIONID As String = "txt_P_OrganizationID"
    Public Const C_CONNM_P_COMPANYID As String = "txt_P_CompanyID"
    Public Const C_CONNM_P_DEPARTMENTNAME_L As String = "txt_P_DepartmentName_L"
    Public Const C_CONNM_P_CITIESTOWNSVILLAGES_L As String = "txt_P_CitiesTownsVillages_L"
    Public Const C_CONNM_P_TELNO As String = "txt_P_TelNo"
    Public Const C_CONNM_P_MAIL As String = "txt_P_Mail"
    Public Const C_CONNM_PUBLISHCOMMENT_L As String = "txt_PublishComment_L"




    ''' <summary>発行日画面性</summary>C_BaseInfo
    Public Const C_COLNO_PUBLISHDATE As Integer = 8
    Public Const C_COLNO_CHANGEDATE As Integer = 9
    ''' <summary>
    ''' subSetErrInfo compares intColumnNo with this value to decide whether spaces are stripped
    ''' from the translated item name.
    ''' </summary>
    Public Const C_COLNO_AMENDMENTHISTRY As Integer = 10
    Public Const C_COLNO_MAKERNAME As Integer = 6
    Public Const C_COLNO_PRODUCTNAME As Integer = 4
    Public Const C_COLNO_PRODUCTNO As Integer = 5
    Public Const C_COLNO_SERIESNAME As Integer = 9
    ''' <summary>
    ''' Office codes mapped to 機関ID in funcblnReadPubData: C_OFFICE_060 gives C_AGENCYID_DUNS,
    ''' C_OFFICE_147 gives C_AGENCYID_CII, and any other code leaves 機関ID empty.
    ''' </summary>
    Private Const C_OFFICE_060 As String = "0060"
    Private Const C_OFFICE_147 As String = "0147"
    Private Const C_AGENCYID_DUNS As String = "DUNS"
    Private Const C_AGENCYID_CII As String = "CII"
    Private Const C_UNIT As String = "unit"
    Private Const C_UNIT_MG As String = "mg"
    Private Const C_CLASS_LANG As String = "LANG"
    ''' <summary>
    ''' The only accepted texts of the single C_CLASS_LANG element; any other text, or zero or
    ''' several such elements, fails with CE00053.
    ''' </summary>
    Private Const C_LANG_EN As String = "en"
    Private Const C_LANG_JA As String = "ja"
    Private Const C_LANG_ZH As String = "zh"
    Private Const C_REGULATION_TYPE_LR02 As String = "LR02"
    Private Const C_REGULATION_TYPE_LR03 As String = "LR03"
    Private Const C_ZERO As String = "001"
    Private Const C_OPERATE_GROUP_NM As String = "SHERPA-IT"
    ''' <summary>
    ''' Written as the authority attribute of ToolNameVersionID by funcblnSetToolInfo and by the
    ''' path-based funcblnSetBaseInfo, next to the identity built in funcGetToolIDInfo.
    ''' </summary>
    Private Const C_TOOLSYSTEM_NM As String = "chemSHERPA"

    ''' <summary>タグ名</summary>
    Private Const C_TAB_REQUEST As String = "Request"
    Private Const C_TAB_REQUESTCOMPANY As String = "RequestCompany"
    Private Const C_TAB_UNIQUEID As String = "UniqueID"
    Private Const C_TAB_CONTACT As String = "Contact"
    Public Const C_TAB_TOOLNAMEVERSIONID As String = "ToolNameVersionID"
    ''' <summary>
    ''' C_TAB_RESPONSE is the lowercase response attribute of a Query element, while
    ''' C_TAB_P_RESPONSE is the Response element under BusinessInfo; the two differ only in case.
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

    ''' <summary>
    ''' A Product holds one QueryList per identity, each wrapping a single Query whose statement
    ''' attribute carries the value. The update methods replace that Query by removing the
    ''' QueryList's first child and appending a new one, and the reader takes the statement of the
    ''' first child.
    ''' </summary>
    Private Const C_TAB_QUERYLIST As String = "QueryList"
    Private Const C_TAB_QUERY As String = "Query"
    Private Const C_TAB_STATEMENT As String = "statement"

    ''' <summary>
    ''' MassPercent is the element name and massPercent the attribute carrying the content rate
    ''' inside each Substance.
    ''' </summary>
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
    ''' Values of BusinessInfo's mode attribute. Flag "0" writes C_FLG_DISTRIBUTE and flag "1"
    ''' writes C_FLG_REQUESTREPLY; funcblnGetBaseInfo maps them back and also treats an empty mode
    ''' as "0".
    ''' </summary>
    Private Const C_FLG_DISTRIBUTE As String = "Distribute"
    Private Const C_FLG_REQUESTREPLY As String = "Request/Reply"
    Private Const C_CLIENT_Y As String = "1"
    Private Const C_CLIENT_N As String = "0"
    Private Const C_VALUE_FALSE As String = "false"
    Private Const C_VALUE_TRUE As String = "true"
    Private Const C_TAB_SCHEMADATABASEVERSION As String = "schemaDatabaseVersion"

    Private Const C_TAB_SUBSTANCEDATABASEVERSION As String = "substanceDatabaseVersion"
    ''' <summary>
    ''' xmlns is written as a plain attribute on Main. Once the file is reloaded, every unprefixed
    ''' element belongs to that namespace, which is why the DOM methods bind the prefix ns to the
    ''' value read back from this attribute before using XPath.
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
    Private Const C_TAB_CITY As String = "city"
    Private Const C_TAB_STATEPROVINCE As String = "stateProvince"
    Private Const C_TAB_COUNTRY As String = "country"
    Private Const C_TAB_POSTALCODE As String = "postalCode"
    Private Const C_TAB_COMMENT As String = "comment"
    Private Const C_TAB_AUTHORITY As String = "authority"
    Private Const C_TAB_IDENTITY As String = "identity"
    Private Const C_TAB_STREET As String = "street"
    Private Const C_TAB_RESPONDBYDATE As String = "respondByDate"
    Private Const C_TAB_PRODUCTFAMILYNAME As String = "productFamilyName"
    ''' <summary>
    ''' unitType value set on Product only by the path-based funcblnSetProductInfo; the writer
    ''' overload does not write the attribute.
    ''' </summary>
    Private Const C_UNIT_EACH As String = "each"
    Private Const C_TAB_EFFECTIVEDATE As String = "effectiveDate"

    Private Const C_TAB_VERSION As String = "version"
    Private Const C_TAB_REQUESTERNAME As String = "requesterName"
    Private Const C_TAB_REQUESTERIDENTIFIER As String = "requesterIdentifier"
    Private Const C_TAB_MASSVALUE As String = "mass"
    Private Const C_TAB_UNITOFMEASURE As String = "unitOfMeasure"
    ''' <summary>
    ''' QueryList identity that funcblnGetQueryListInfo recognises but reads nothing from.
    ''' </summary>
    Private Const C_TAB_ALLVERSION As String = "Version"

    ''↓C_ClientInfo用
    '''' <summary>タグ名　C_ClientInfo</summary>----隠し文字　"txt_language"　"txt_Request_flg"
    Public Const C_TAB_LANGUAGE As String = "language"
    ''' <summary>
    ''' QueryList identity values. Every identity that funcblnSetQueryListInfo writes has a reading
    ''' branch in funcblnGetQueryListInfo and an update branch in funcblnSetQueryListBase,
    ''' funcblnSetQueryListClient or funcblnSetQueryListPAC, so a new entry needs all three changed
    ''' together.
    ''' </summary>
    Public Const C_TAB_REQUEST_FLG As String = "Request_flg"            '←Hidden
    Public Const C_TAB_R_COMPANYNAME As String = "R_companyName"
    Public Const C_TAB_R_NAME As String = "R_name"
    Public Const C_TAB_R_POST_ENG As String = "R_post_eng"
    Public Const C_TAB_R_POST_LOCAL As String = "R_division_local"
    Public Const C_TAB_R_TITLE As String = "R_title"
    Public Const C_TAB_R_AREA As String = "R_area"
    Public Const C_TAB_R_NOTIFICATION As String = "R_notification"
    Public Const C_TAB_R_ADDRESS As String = "R_address"
    Public Const C_TAB_R_CITY As String = "R_city"
    Public Const C_TAB_R_STATEPROVINCE As String = "R_stateProvince"
    Public Const C_TAB_R_COMMENT As String = "R_comment"
    Public Const C_TAB_P_COMPANYNAME As String = "P_companyName"
    Public Const C_TAB_A_DATE As String = "A_date"
    Public Const C_TAB_A_NAME As String = "A_name"
    Public Const C_TAB_A_POST_ENG As String = "A_post_eng"
    Public Const C_TAB_A_POST_LOCAL As String = "A_division_local"
    Public Const C_TAB_A_TITLE As String = "A_title"
    Public Const C_TAB_A_ADDRESS As String = "A_address"
    Public Const C_TAB_A_CITY As String = "A_city"
    Public Const C_TAB_A_STATEPROVINCE As String = "A_stateProvince"
    Public Const C_TAB_A_COMMENT As String = "A_comment"
    Public Const C_TAB_P_NAME As String = "P_name"
    Public Const C_TAB_P_POST_ENG As String = "P_post_eng"
    Public Const C_TAB_P_POST_LOCAL As String = "P_division_local"
    Public Const C_TAB_P_TITLE As String = "P_title"
    Public Const C_TAB_P_COMMENT As String = "P_comment"
    Public Const C_TAB_P_AREA As String = "P_area"
    Public Const C_TAB_P_ADDRESS As String = "P_address"
    Public Const C_TAB_P_CITY As String = "P_city"
    Public Const C_TAB_P_STATEPROVINCE As String = "P_stateProvince"

    ''↑C_ClientInfo用
    Public Const C_TAB_MAKERNAME As String = "makerName"

    ''' <summary>
    ''' Product-related identities that funcblnGetQueryListInfo matches without assigning anything.
    ''' </summary>
    Public Const C_TAB_REVISIONDATE As String = "RevisionDate"
    Public Const C_TAB_PRODUCTSTATUS As String = "productStatus"
    Public Const C_TAB_PRODUCTCOMMENT As String = "productComment"
    Public Const C_TAB_PRODUCTREGSTATUS As String = "productRegStatus"
    Public Const C_TAB_DECISIONREGDATE As String = "decisionRegDate"
    Public Const C_TAB_PRODUCTCOMPSTATUS As String = "productCompStatus"
    Public Const C_TAB_DECISIONINGDATE As String = "decisionIngDate"
    Public Const C_TAB_DECLARATIONSUBSTANCE As String = "declarationSubstance"

    ''' <summary>フォルダー名</summary>
    Private Const C_FLODER_WORK As String = "Work"

    Private Const C_REGULATIONABB_LR04 As String = "RoHS"
    Private Const C_REGULATIONABB_LR03 As String = "ELV"

    Private Shared sqlite As SQLiteDBHelper
#End Region
#Region "変数定義"

    ''' <summary>
    ''' Shared warning table. funcblnMSDSplusConvert replaces it with a new table at its start and
    ''' merges it into the caller's table; subSetErrInfo appends to whichever table is current, so
    ''' rows stay until the next replacement.
    ''' </summary>
    Private Shared dtbErrInfo As CommonDataSet.ErrorDataTableDataTable = New CommonDataSet.ErrorDataTableDataTable
    ''' <summary>
    ''' Shared translator that subSetErrInfo uses to turn form and item keys into display text.
    ''' </summary>
    Private Shared clsLanManager As CommonLanguageManager = New CommonLanguageManager

#End Region
    ''' <summary>
    ''' Namespace written into Main's xmlns attribute by both funcblnSetBaseInfo overloads; every
    ''' later element of the file belongs to it on reload.
    ''' </summary>
    Private Const C_URL_XMLNS As String = "http://std.iec.ch/iec62474"
    ''' <summary>
    ''' Format for the converted content rate: at most four decimal places and no trailing zeros, so
    ''' 1.2300 prints as 1.23 and 1.0000 as 1.
    ''' </summary>
    Private Const cstrDEC_FORMAT As String = "0.####"
    ''' <summary>
    ''' Input status codes. funcblnMSDSplusConvert puts C_PROCOMPSTATUS_2 on the converted row, and
    ''' both funcblnSetProductInfo overloads write C_PROCOMPSTATUS_3 as the first comment part when
    ''' the status is empty.
    ''' </summary>
    Private Const C_PROCOMPSTATUS_2 = "2"
    Private Const C_PROCOMPSTATUS_3 = "3"

#Region "構造体定義"
    ''' <summary>基本情報</summary>
    Structure struBaseInfo
        ''' <summary>依頼者情報入力フラグ</summary>
        Public 依頼者情報入力フラグ As String
        ''' <summary>スキーマバージョン</summary>
        Public スキーマバージョン As String
        ''' <summary>物質リストバージョン</summary>
        Public 物質リストバージョン As String
        ''' <summary>ツールバージョンID</summary>
        Public ツールバージョンID As String
        ''' <summary>ツールバージョンAU</summary>
        Public ツールバージョンAU As String
        ''' <summary>フィールドロック</summary>
        Public フィールドロック As String
        ''' <summary>言語フラグ</summary>
        Public 言語フラグ As String
        ''' <summary>
        ''' Sets every field to String.Empty. A struBaseInfo made with New and not initialised here,
        ''' or passed as Nothing, keeps every field Nothing instead, and the readers below call
        ''' subNew first so that absent values come back empty.
        ''' </summary>
        Public Sub subNew()
            依頼者情報入力フラグ = String.Empty
            スキーマバージョン = String.Empty
            物質リストバージョン = String.Empty
            ツールバージョンID = String.Empty
            ツールバージョンAU = String.Empty
            フィールドロック = String.Empty
            言語フラグ = String.Empty

        End Sub
    End Structure
    ''' <summary>依頼者情報</summary>
    Structure struClientInfo
        ''' <summary>依頼日</summary>
        Public 依頼日 As String
        ''' <summary>整理番号</summary>
        Public 整理番号 As String
        ''' <summary>回答期限</summary>
        Public 回答期限 As String
        ''' <summary>会社名（英語）</summary>
        Public 会社名英 As String
        ''' <summary>機関ID</summary>
        Public 機関ID As String
        ''' <summary>会社ID</summary>
        Public 会社ID As String
        ''' <summary>依頼者名（英語）</summary>
        Public 依頼者名英 As String
        ''' <summary>役職（英語）</summary>
        Public 役職英 As String
        ''' <summary>eメールアドレス</summary>
        Public emailアドレス As String
        ''' <summary>電話番号</summary>
        Public 電話番号 As String
        ''' <summary>内線番号</summary>
        Public 内線番号 As String
        ''' <summary>番地（英語）</summary>
        Public 番地英 As String
        ''' <summary>市町村（英語）</summary>
        Public 市町村英 As String
        ''' <summary>都道府県（英語）</summary>
        Public 都道府県英 As String
        ''' <summary>国</summary>
        Public 国 As String
        ''' <summary>郵便番号</summary>
        Public 郵便番号 As String
        ''' <summary>コメント（英語）</summary>
        Public コメント英 As String
        ''' <summary>依頼者情報入力フラグ</summary>
        Public 依頼者情報入力フラグ As String
        ''' <summary>会社名（ローカル言語）</summary>
        Public 会社名ローカル As String
        ''' <summary>依頼者名（ローカル言語）</summary>
        Public 依頼者名ローカル As String
        ''' <summary>部署名（英語）</summary>
        Public 部署名英 As String
        ''' <summary>部署名（ローカル言語）</summary>
        Public 部署名ローカル As String
        ''' <summary>役職（ローカル言語）</summary>
        Public 役職ローカル As String
        ''' <summary>エリア</summary>
        Public エリア As String
        ''' <summary>伝達事項</summary>
        Public 伝達事項 As String
        ''' <summary>番地（ローカル言語）</summary>
        Public 番地ローカル As String
        ''' <summary>市町村（ローカル言語）</summary>
        Public 市町村ローカル As String
        ''' <summary>都道府県（ローカル言語）</summary>
        Public 都道府県ローカル As String
        ''' <summary>コメント（ローカル言語）</summary>
        Public コメントローカル As String
        ''' <summary>
        ''' Sets all 29 fields to String.Empty. A struClientInfo passed as Nothing, as
        ''' funcblnMSDSplusConvert does through funcblnWriteXml, keeps every field Nothing, so those
        ''' values reach the writer as Nothing rather than as empty strings.
        ''' </summary>
        Public Sub subNew()
            回答期限 = String.Empty
            依頼日 = String.Empty
            整理番号 = String.Empty
            会社名英 = String.Empty
            機関ID = String.Empty
            会社ID = String.Empty
            依頼者名英 = String.Empty
            役職英 = String.Empty
            emailアドレス = String.Empty
            電話番号 = String.Empty
            内線番号 = String.Empty
            番地英 = String.Empty
            市町村英 = String.Empty
            都道府県英 = String.Empty
            国 = String.Empty
            郵便番号 = String.Empty
            コメント英 = String.Empty
            会社名ローカル = String.Empty
            依頼者名ローカル = String.Empty
            部署名英 = String.Empty
            部署名ローカル = String.Empty
            役職ローカル = String.Empty
            エリア = String.Empty
            伝達事項 = String.Empty
            番地ローカル = String.Empty
            市町村ローカル = String.Empty
            都道府県ローカル = String.Empty
            コメントローカル = String.Empty
            依頼者情報入力フラグ = String.Empty
        End Sub

    End Structure
    ''' <summary>発行者情報</summary>
    Structure struPublisherInfo


        ''' <summary>作成日</summary>
        Public 作成日 As String
        ''' <summary>整理番号</summary>
        Public 整理番号 As String
        ''' <summary>会社名（英語）</summary>
        Public 会社名英 As String
        ''' <summary>機関ID</summary>
        Public 機関ID As String
        ''' <summary>会社ID</summary>
        Public 会社ID As String
        ''' <summary>発行者（英語）</summary>
        Public 発行者英 As String
        ''' <summary>役職（英語）</summary>
        Public 役職英 As String
        ''' <summary>eメールアドレス</summary>
        Public emailアドレス As String
        ''' <summary>電話番号</summary>
        Public 電話番号 As String
        ''' <summary>内線番号</summary>
        Public 内線番号 As String
        ''' <summary>番地（英語）</summary>
        Public 番地英 As String
        ''' <summary>市町村（英語）</summary>
        Public 市町村英 As String
        ''' <summary>都道府県（英語）</summary>
        Public 都道府県英 As String
        ''' <summary>国</summary>
        Public 国 As String
        ''' <summary>郵便番号</summary>
        Public 郵便番号 As String
        ''' <summary>コメント（英語）</summary>
        Public コメント英 As String
        ''' <summary>会社名（ローカル言語）</summary>
        Public 会社名ローカル As String
        ''' <summary>発行者（ローカル言語）</summary>
        Public 発行者名ローカル As String
        ''' <summary>部署名（英語）</summary>
        Public 部署名英 As String
        ''' <summary>部署名（ローカル言語）</summary>
        Public 部署名ローカル As String
        ''' <summary>役職（ローカル言語）</summary>
        Public 役職ローカル As String
        ''' <summary>コメント（ローカル言語）</summary>
        Public コメントローカル As String
        ''' <summary>エリア</summary>
        Public エリア As String
        ''' <summary>番地（ローカル言語）</summary>
        Public 番地ローカル As String
        ''' <summary>市町村（ローカル言語）</summary>
        Public 市町村ローカル As String
        ''' <summary>都道府県（ローカル言語）</summary>
        Public 都道府県ローカル As String


        ''' <summary>
        ''' Clears all publisher fields. funcblnReadPubData calls this before filling, so any field
        ''' whose element is missing or repeated in the input ends up as String.Empty rather than
        ''' Nothing.
        ''' </summary>
        Public Sub subNew()

            都道府県ローカル = String.Empty
            番地ローカル = String.Empty
            発行者名ローカル = String.Empty
            整理番号 = String.Empty
            作成日 = String.Empty
            会社名英 = String.Empty
            機関ID = String.Empty
            会社ID = String.Empty
            部署名ローカル = String.Empty
            市町村ローカル = String.Empty
            部署名英 = String.Empty
            市町村英 = String.Empty
            電話番号 = String.Empty
            emailアドレス = String.Empty
            役職英 = String.Empty
            役職ローカル = String.Empty

            発行者英 = String.Empty
            会社名ローカル = String.Empty

            内線番号 = String.Empty
            番地英 = String.Empty
            都道府県英 = String.Empty
            国 = String.Empty
            郵便番号 = String.Empty
            コメント英 = String.Empty

            コメントローカル = String.Empty
            エリア = String.Empty


        End Sub
    End Structure
    ''' <summary>承認者情報</summary>
    Structure struConfirmerInfo

        ''' <summary>承認者名（英語）</summary>
        Public 承認者名英 As String
        ''' <summary>役職（英語）</summary>
        Public 役職英 As String
        ''' <summary>eメールアドレス</summary>
        Public emailアドレス As String
        ''' <summary>電話番号</summary>
        Public 電話番号 As String
        ''' <summary>内線番号</summary>
        Public 内線番号 As String
        ''' <summary>番地（英語）</summary>
        Public 番地英 As String
        ''' <summary>市町村（英語）</summary>
        Public 市町村英 As String
        ''' <summary>都道府県（英語）</summary>
        Public 都道府県英 As String
        ''' <summary>国</summary>
        Public 国 As String
        ''' <summary>郵便番号</summary>
        Public 郵便番号 As String
        ''' <summary>コメント（英語）</summary>
        Public コメント英 As String
        ''' <summary>承認日</summary>
        Public 承認日 As String
        ''' <summary>承認者名（ローカル言語）</summary>
        Public 承認者名ローカル As String
        ''' <summary>部署名（英語）</summary>
        Public 部署名英 As String
        ''' <summary>部署名（ローカル言語）</summary>
        Public 部署名ローカル As String
        ''' <summary>役職（ローカル言語）</summary>
        Public 役職ローカル As String
        ''' <summary>番地（ローカル言語）</summary>
        Public 番地ローカル As String
        ''' <summary>市町村（ローカル言語）</summary>
        Public 市町村ローカル As String
        ''' <summary>都道府県（ローカル言語）</summary>
        Public 都道府県ローカル As String
        ''' <summary>コメント（ローカル言語）</summary>
        Public コメントローカル As String
        ''' <summary>
        ''' Clears all approver fields. funcblnMSDSplusConvert passes no approver, so
        ''' funcblnWriteXml receives a default structure whose fields are Nothing, not the empty
        ''' strings set here.
        ''' </summary>
        Public Sub subNew()

            承認者名英 = String.Empty
            役職英 = String.Empty
            emailアドレス = String.Empty
            電話番号 = String.Empty
            内線番号 = String.Empty
            番地英 = String.Empty
            市町村英 = String.Empty
            都道府県英 = String.Empty
            国 = String.Empty
            郵便番号 = String.Empty
            コメント英 = String.Empty
            承認日 = String.Empty
            承認者名ローカル = String.Empty
            部署名英 = String.Empty
            部署名ローカル = String.Empty
            役職ローカル = String.Empty
            番地ローカル = String.Empty
            市町村ローカル = String.Empty
            都道府県ローカル = String.Empty
            コメントローカル = String.Empty
        End Sub
    End Structure
#End Region

#Region "メソッド定義"

    '--------------------------------------------------------------------------------------------------
    '<<IECスキーマチェック処理>>
    '[ID]             : funcblnSchemaCheck 
    '[概要]           : 確認対象XMLの検証
    '[引数]           : String strXmlPath  XMLパス
    '[戻り値]         : Boolean    True:検証OK False:検証NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnSchemaCheck(ByVal strXmlPath As String) As Boolean
        ' Validates the file at strXmlPath against two schemas from CommonUtils.P_strDataPath by
        ' reading it to the end with a validating XmlReader. Errors reach ValidationCallBack,
        ' which rethrows them, so the first schema error ends the read and lands in the catch
        ' below with False; warnings reach the callback but are ignored there. A missing input
        ' file or schema file also ends in the catch.
        CommonLog.Loggers.Out.Info("funcblnSchemaCheck(String) start")

        Dim xEleFolders As XmlReader = Nothing
        Dim bln As Boolean = False
        Try
            ''検証OK
            Dim setFiles As System.Xml.XmlReaderSettings

            setFiles = New System.Xml.XmlReaderSettings

            ' Nothing as the namespace argument makes the schema set use the target namespace
            ' declared inside the schema file itself.
            setFiles.Schemas.Add(Nothing, CommonUtils.P_strDataPath & "IEC62474_Schema_X6.01_20150408.xsd")

            Dim xmlReaderSet As Xml.XmlReaderSettings
            xmlReaderSet = New Xml.XmlReaderSettings()
            ' Ignore lets a schema file that carries a DOCTYPE load; under the default Prohibit
            ' setting the reader would throw on it.
            xmlReaderSet.DtdProcessing = System.Xml.DtdProcessing.Ignore

            ' XmlSchemaSet.Add reads the whole schema while the reader is still open, so disposing
            ' the reader at End Using leaves the schema in the set.
            Using xsdReader As XmlReader = Xml.XmlReader.Create(CommonUtils.P_strDataPath & "xmldsig-core-schema.xsd", xmlReaderSet)
                setFiles.Schemas.Add(Nothing, xsdReader)
            End Using

            setFiles.ValidationType = System.Xml.ValidationType.Schema

            ' ProcessInlineSchema also validates against schemas embedded in the document;
            ' ReportValidationWarnings routes warnings to the callback, which lets them pass.
            setFiles.ValidationFlags = Xml.Schema.XmlSchemaValidationFlags.ProcessInlineSchema Or Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings

            setFiles.IgnoreComments = True
            setFiles.IgnoreWhitespace = True
            setFiles.CloseInput = True

            ' With a handler attached, schema errors are delivered to ValidationCallBack instead
            ' of being thrown by the reader, so the callback's rethrow is what stops validation at
            ' the first error.
            AddHandler setFiles.ValidationEventHandler, AddressOf ValidationCallBack

            xEleFolders = XmlReader.Create(strXmlPath, setFiles)

            ' Reading every node is what drives validation; nothing is collected from the
            ' document.
            Do While xEleFolders.Read
            Loop
            bln = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.Message)
            CommonUtils.errorContent = ex
            ' Every failure, schema error or I/O problem, returns False; the exception itself is
            ' kept in CommonUtils.errorContent for the caller to show.
            Return False

        Finally
            ' CloseInput is True, so closing the reader also closes the file it opened from
            ' strXmlPath.
            If xEleFolders IsNot Nothing Then
                xEleFolders.Close()
            End If
            CommonLog.Loggers.Out.Info("funcblnSchemaCheck(String) end Return =" & bln)
        End Try
        Return bln

    End Function
    ''' <summary>
    ''' スキーマチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Shared Sub ValidationCallBack(ByVal sender As Object, ByVal e As Xml.Schema.ValidationEventArgs)
        ' Rethrows only Error-severity events, so the read loop in funcblnSchemaCheck stops and
        ' returns False; Warning events fall through and validation continues.
        Dim str As String

        str = e.Message
        If e.Severity = Xml.Schema.XmlSeverityType.Error Then
            Throw e.Exception
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------
    '<<MSDSplus変換処理>>
    '[ID]             : funcblnMSDSplusConvert 
    '[概要]           : MSDSplusの変換
    '[引数]           : String strXmlPath         XMLパス
    '                   struPublisherInfo struPubData   発行者情報
    '                   DataTable dtbErrRtn       エラー内容
    '                   String strErrMsg        エラーメッセージ
    '[戻り値]          : Boolean   True:変換OK False:変換NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnMSDSplusConvert(ByVal strXmlPath As String _
                                                         , ByRef struPubData As struPublisherInfo _
                                                         , ByRef drProduct As CommonDataSet.C_ProductDataTableRow _
                                                         , ByRef dtbErrRtn As CommonDataSet.ErrorDataTableDataTable _
                                                         , ByRef strErrMsg As String) As Boolean

        ' Converts the input XML at strXmlPath into a new declaration file under the Work folder.
        ' The order is fixed: load, check version and language, read publisher, product and
        ' ingredients, merge collected warnings into dtbErrRtn, then write. Each step returns
        ' False with its own code in strErrMsg and unexpected exceptions give CE10001. On success
        ' drProduct.XMLパス holds the written file and struPubData the publisher data.
        CommonLog.Loggers.Out.Info("funcblnMSDSplusConvert(String,struPublisherInfo,DataTable,DataTable,String) start")

        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim xmlNodeLists As XmlNodeList
        Dim xmlNodeList As XmlNodeList

        Dim dtbProduct As CommonDataSet.C_ProductDataTableDataTable = New CommonDataSet.C_ProductDataTableDataTable
        Dim dtbSub As CommonDataSet.IngredientInfoDataTableDataTable = New CommonDataSet.IngredientInfoDataTableDataTable
        Dim bln As Boolean = False
        Dim strToFolderID = String.Empty
        Dim strToFolderPath = String.Empty
        Dim strToFileName = String.Empty
        Dim strToXmlPath = String.Empty

        Dim fileIo As CommonFileIo = New CommonFileIo


        Try
            ' This row is replaced again inside funcblnReadProData, which builds its own row from
            ' its own table; the caller ends up with that second row.
            drProduct = dtbProduct.NewC_ProductDataTableRow
            ' Resets the shared warning table so that only rows gathered during this conversion
            ' are merged into dtbErrRtn at the end.
            dtbErrInfo = New CommonDataSet.ErrorDataTableDataTable

            ' With no XmlResolver, external entities and DTDs referenced by the input are not
            ' fetched while loading.
            xmlDoc.XmlResolver = Nothing
            Try
                ' A load failure of any kind maps to CE00054 and stops before any content check.
                xmlDoc.Load(strXmlPath)
            Catch ioxp As Exception
                strErrMsg = "CE00054"
                Return False
            End Try

            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_034)
            ' Exactly one C_CLASS_034 element is required, zero or several give CE00051. Inside it
            ' at least one C_PROPERTY_225 is required, and only the first one is checked.
            If xmlNodeLists.Count = 1 Then
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_225)
                If xmlNodeList.Count < 1 Then
                    strErrMsg = "CE00051"
                    Return False
                Else
                    ' The value is the text of the property's second child node; a property with a
                    ' single child makes NextSibling Nothing, and the resulting exception ends in
                    ' the outer catch with CE10001.
                    If C_VERSION_0.Equals(xmlNodeList(0).FirstChild.NextSibling.InnerText) OrElse
                         C_VERSION_1.Equals(xmlNodeList(0).FirstChild.NextSibling.InnerText) Then
                        '何もしない
                    Else
                        strErrMsg = "CE00052"
                        Return False
                    End If
                End If
            Else
                strErrMsg = "CE00051"
                Return False
            End If

            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_LANG)
            ' Same rule for the language: exactly one C_CLASS_LANG whose whole text equals one of
            ' the three constants, compared case-sensitively, so a text of "EN" or " en" fails
            ' with CE00053.
            If xmlNodeLists.Count = 1 Then
                If C_LANG_EN.Equals(xmlNodeLists(0).InnerText) OrElse
                   C_LANG_JA.Equals(xmlNodeLists(0).InnerText) OrElse
                   C_LANG_ZH.Equals(xmlNodeLists(0).InnerText) Then
                    '何もしない
                Else
                    strErrMsg = "CE00053"
                    Return False
                End If
            Else
                strErrMsg = "CE00053"
                Return False
            End If

            '発行者情報の取得
            If Not funcblnReadPubData(xmlDoc, struPubData, strErrMsg) Then
                ' funcblnReadPubData sets strErrMsg itself, CE10001 on an exception, so the code
                ' is passed through unchanged.
                Return False
            End If

            '製品品番、製品名情報の取得
            If Not funcblnReadProData(xmlDoc, drProduct, strErrMsg) Then
                Return False
            End If
            ' Marks the converted row with C_PROCOMPSTATUS_2; it becomes the first @-part of
            ' Product's comment written by funcblnSetProductInfo.
            drProduct.成分情報入力状況 = C_PROCOMPSTATUS_2

            '成分情報の取得
            If funcblnGetXmlElementData(xmlDoc, dtbSub, strErrMsg) = True Then
                dtbSub.Dispose()
            Else
                Return False
            End If

            ' Merges the warnings gathered in the shared dtbErrInfo into the caller's table;
            ' columns that dtbErrRtn lacks are ignored rather than added.
            dtbErrRtn.Merge(dtbErrInfo, True, MissingSchemaAction.Ignore)
            '基本情報設定
            '基本情報インスタンス生成
            Dim struBaseInfo As struBaseInfo = New struBaseInfo
            struBaseInfo.subNew()
            ' Flag "0" makes funcblnSetBaseInfo write mode Distribute. A converted file has no
            ' requester or approver data, so Nothing is passed for those structures further down.
            struBaseInfo.依頼者情報入力フラグ = "0"

            'ファイル生成
            Dim dtbRegulation As CommonDataSet.RegulationDataTableDataTable = New CommonDataSet.RegulationDataTableDataTable
            Dim strFolderPath As String
            ' ComCConstDORTELOR.P_strTempPath plus Work is created on first use; every conversion
            ' writes into this same folder.
            strFolderPath = Path.Combine(ComCConstDORTELOR.P_strTempPath, C_FLODER_WORK)
            If fileIo.funcBoolExistsFolder(strFolderPath) = False Then
                fileIo.funcBoolCreateFolder(strFolderPath)
            End If

            strToFolderID = CommonUtils.P_FuncDateFormat(Now.ToShortDateString, ComCConstIAA.enmDateType.Slash, ComCConstIAA.enmDateType.Original)

            ' The file name comes from the sanitised part number, e.g. 製品品番 AB/12 becomes AB_12 in
            ' funcblnReadProData and the file Chemical_AB_12_001.xml; converting the same part
            ' number again writes to the same path.
            strToFileName = "Chemical_" & drProduct.製品品番 & "_001.xml"
            strToFolderPath = Path.Combine(strFolderPath, strToFileName)
            If fileIo.funcBoolExistsFile(strToFolderPath) = False Then
                ' Creates an empty file when none exists; XmlTextWriter in funcblnWriteXml then
                ' overwrites it completely.
                IO.File.Create(strToFolderPath).Close()
            End If
            'ファイルパス設定
            drProduct.XMLパス = strToFolderPath
            '基本データをXMLに書込する
            If funcblnWriteXml(drProduct.XMLパス, struBaseInfo, Nothing, Nothing, struPubData, drProduct, dtbSub, strErrMsg) Then

                bln = True
            Else
                Return False

            End If


            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex


            ' Any unexpected exception, including a property without a second child node, surfaces
            ' as CE10001.
            strErrMsg = "CE10001"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnMSDSplusConvert(String,struPublisherInfo,DataTable,DataTable,String) end Return =" & bln)
        End Try
        Return bln

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<発行者情報読込>>
    '[ID]             : funcblnReadPubData 
    '[概要]           : 発行者情報をXMLから読み込み
    '[引数]           : XmlDocument xmlDoc         XML
    '                   struPublisherInfo struPubDetail 発行者情報
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnReadPubData(ByVal xmlDoc As XmlDocument _
                                             , ByRef struPubDetail As struPublisherInfo _
                                             , ByRef strMsg As String) As Boolean
        ' Fills a publisher structure from the input document and copies it to struPubDetail only
        ' when no exception occurs. Each field is set only when its element occurs exactly once,
        ' otherwise the String.Empty from subNew stays. Values come from the second child node of
        ' each property element, and most have CR and LF removed, so Line1, CR, LF, Line2 becomes
        ' Line1Line2.
        CommonLog.Loggers.Out.Info("funcblnReadPubData(XmlDocument,struPublisherInfo,String) start")
        Dim dtbRead As DataTable = New DataTable

        Dim bln As Boolean = False
        Try
            Dim struRead As struPublisherInfo
            struRead.subNew()
            Dim xmlNodeLists As XmlNodeList
            Dim xmlNodeList As XmlNodeList
            Dim office As String = String.Empty
            Dim strName As String = String.Empty
            '整理番号
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_PROPERTY_224)
            If xmlNodeLists.Count = 1 Then
                ' 整理番号 and 作成日 are searched in the whole document, not inside one of the class
                ' elements.
                struRead.整理番号 = xmlNodeLists(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
            End If
            '作成日
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_PROPERTY_227)
            If xmlNodeLists.Count = 1 Then
                ' Unlike most fields here, 作成日 is taken without removing CR or LF.
                struRead.作成日 = xmlNodeLists(0).FirstChild.NextSibling.InnerText
            End If

            '発行事業所情報
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_035)
            ' Company name, office code and company ID are read only from inside the single
            ' C_CLASS_035 element; with zero or several such elements all four stay empty.
            If xmlNodeLists.Count = 1 Then
                '会社名（英語）
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_235)
                If xmlNodeList.Count = 1 Then
                    struRead.会社名英 = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If
                '会社名（ローカル言語）
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_297)
                If xmlNodeList.Count = 1 Then
                    struRead.会社名ローカル = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If
                'office + 機関ID
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_230)
                If xmlNodeList.Count = 1 Then
                    office = xmlNodeList(0).FirstChild.NextSibling.InnerText
                    ' For example office 0060 gives C_AGENCYID_DUNS and 0147 gives C_AGENCYID_CII;
                    ' any other code, such as 0001, leaves 機関ID empty, which later drops the
                    ' UniqueID from SupplyCompany when 会社ID is empty too.
                    If C_OFFICE_060.Equals(office) Then
                        struRead.機関ID = C_AGENCYID_DUNS
                    ElseIf C_OFFICE_147.Equals(office) Then
                        struRead.機関ID = C_AGENCYID_CII
                    Else
                        struRead.機関ID = String.Empty
                    End If

                End If
                '会社ID
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_231)
                If xmlNodeList.Count = 1 Then
                    struRead.会社ID = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If

            End If

            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_036)
            ' Department, city, phone and e-mail come from the single C_CLASS_036 element only.
            If xmlNodeLists.Count = 1 Then
                '部署名
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_237)
                If xmlNodeList.Count = 1 Then
                    ' The same text is stored in the local and English department fields; the
                    ' English one is later packed into Response's comment, the local one into the
                    ' P_division_local QueryList.
                    struRead.部署名ローカル = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                    struRead.部署名英 = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If
                '市町村
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_238)
                If xmlNodeList.Count = 1 Then
                    ' City likewise fills both the local and English fields from one value.
                    struRead.市町村ローカル = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                    struRead.市町村英 = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If
                '電話番号
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_239)
                If xmlNodeList.Count = 1 Then
                    struRead.電話番号 = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If
                'eメールアドレス
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_241)
                If xmlNodeList.Count = 1 Then
                    struRead.emailアドレス = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If
            End If


            'コメント（ローカル言語）ーBaseLineの取得
            Dim strSub As String = String.Empty
            Dim struRead2 As String = String.Empty
            ' Reads the C_PROPERTY_225 value again, this time requiring exactly one match, for the
            ' local comment built below.
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_034)
            If xmlNodeLists.Count = 1 Then
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_225)
                If xmlNodeList.Count = 1 Then
                    strSub = xmlNodeList(0).FirstChild.NextSibling.InnerText

                End If
            End If
            ' The C_PROPERTY_271 value under the single C_CLASS_042 element supplies the second
            ' part of that comment.
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_042)
            If xmlNodeLists.Count = 1 Then
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_271)
                If xmlNodeList.Count = 1 Then
                    struRead2 = xmlNodeList(0).FirstChild.NextSibling.InnerText

                End If
            End If

            ' Builds コメントローカル from two fixed labels, each followed by its value, joined by one
            ' space; an absent value leaves just its label. The result is later written into the
            ' P_comment QueryList.
            struRead.コメントローカル = "MSDSPlus使用書式バージョン：" + strSub
            struRead.コメントローカル += Space(1) + "MSDSPlus物質リストバージョン：" + struRead2

            ' The filled structure reaches the caller only here; on failure struPubDetail keeps
            ' whatever it held before the call.
            struPubDetail = struRead
            bln = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            strMsg = "CE10001"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnReadPubData(XmlDocument,struPublisherInfo,String) end Return =" & bln)
        End Try
        Return bln

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<製品情報読込>>
    '[ID]             : funcblnReadProData 
    '[概要]           : 製品品番、製品名情報をXMLから読み込み
    '[引数]           : XmlDocument xmlDoc         XML
    '                   DataRow drProDataRow      取得した製品品番及び製品名
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnReadProData(ByVal xmlDoc As XmlDocument _
                                             , ByRef drProDataRow As CommonDataSet.C_ProductDataTableRow _
                                             , ByRef strMsg As String _
                                             ) As Boolean
        ' Builds a fresh product row from the input document and returns it through drProDataRow,
        ' replacing whatever row the caller passed. Dates and history are searched in the whole
        ' document, while maker, product name and part number come only from inside the single
        ' C_CLASS_042 element. A field whose element is missing or repeated is left unassigned.
        CommonLog.Loggers.Out.Info("funcblnReadProData(XmlDocument,DataRow,String) start")

        Dim protable As CommonDataSet.C_ProductDataTableDataTable = New CommonDataSet.C_ProductDataTableDataTable

        Dim bln As Boolean = False
        Dim SheetNm As String = String.Empty
        Try
            Dim xmlNodeLists As XmlNodeList
            Dim xmlNodeList As XmlNodeList
            drProDataRow = protable.NewC_ProductDataTableRow()

            '発行日
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_PROPERTY_227)
            If xmlNodeLists.Count = 1 Then
                ' C_PROPERTY_227 is the same element read as 作成日 in funcblnReadPubData, so 発行日 and
                ' 作成日 carry the same text.
                drProDataRow.発行日 = xmlNodeLists(0).FirstChild.NextSibling.InnerText
            End If
            '改訂日
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_PROPERTY_228)
            If xmlNodeLists.Count = 1 Then
                drProDataRow.改訂日 = xmlNodeLists(0).FirstChild.NextSibling.InnerText
            End If
            '改訂履歴
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_PROPERTY_229)
            If xmlNodeLists.Count = 1 Then
                drProDataRow.改訂履歴 = xmlNodeLists(0).FirstChild.NextSibling.InnerText
            End If


            '製造者・商品情報
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_CLASS_042)
            If xmlNodeLists.Count = 1 Then
                'メーカ名
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_101)
                If xmlNodeList.Count = 1 Then
                    drProDataRow.メーカ名 = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If

                '商品名称
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_265)
                If xmlNodeList.Count = 1 Then
                    drProDataRow.製品名 = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                End If

                '品番
                xmlNodeList = CType(xmlNodeLists(0), XmlElement).GetElementsByTagName(C_PROPERTY_264)
                If xmlNodeList.Count = 1 Then
                    ' The part number becomes part of the output file name, so each character
                    ' Windows forbids in file names is replaced with an underscore, e.g. A:B?C
                    ' becomes A_B_C, and CR and LF are then removed.
                    drProDataRow.製品品番 = xmlNodeList(0).FirstChild.NextSibling.InnerText
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("\", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("/", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace(":", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("*", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("?", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("""", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("<", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace(">", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("|", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace(vbCr, "").Replace(vbLf, "")
                End If
            End If

            bln = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            strMsg = "CE10001"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnReadProData(XmlDocument,DataRow,String) end Return =" & bln)
        End Try
        Return bln

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<成分情報読込>>
    '[ID]             : funcblnGetXmlElementData 
    '[概要]           : 成分情報をXMLから読み込み
    '[引数]           : XmlDocument xmlDoc         XML
    '                   DataTable dtbEle          成分情報
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnGetXmlElementData(ByVal xmlDoc As XmlDocument _
                                                   , ByRef dtbEle As CommonDataSet.IngredientInfoDataTableDataTable _
                                                   , ByRef strMsg As String) As Boolean
        ' Turns each C_CLASS_043 element of the input into one ingredient row and merges the rows
        ' into dtbEle. CAS numbers are translated through M_CONV_CAS and names looked up in
        ' M_SUBSTANCE, each table loaded at most once per call and only when a non-empty CAS first
        ' needs it. The connection opens only when at least one C_CLASS_043 exists. An empty
        ' lookup table, or any exception, stops with CE10001.
        CommonLog.Loggers.Out.Info("funcblnGetXmlElementData(XmlDocument,DataTable,String) start")
        Dim dtbRead As CommonDataSet.IngredientInfoDataTableDataTable = New CommonDataSet.IngredientInfoDataTableDataTable
        Dim dtbEleTmp As System.Data.DataTable = New DataTable
        Dim drRead As CommonDataSet.IngredientInfoDataTableRow
        Dim xmlNodeLists As XmlNodeList
        Dim xmlNodeList As XmlNodeList
        Dim drSub() As DataRow
        Dim dtbsub As DataTable
        Dim dtbUseID As DataTable = New DataTable
        Dim dtbsub2 As DataTable = New DataTable
        Dim dtbsub3 As DataTable = New DataTable
        Dim dtbEleCAS As DataTable = New DataTable
        Dim subCAS As String = String.Empty
        Dim CASConvert As String = String.Empty
        Dim CASConvert2 As String = String.Empty
        Dim NAMEConvert As String = String.Empty
        Dim NAMEConvert2 As String = String.Empty
        Dim bln As Boolean = False
        Dim intRowNo As Integer = 0
        Dim xmlNodeList0 As XmlNodeList = Nothing
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strNameSpace As String = String.Empty
        Dim xmlNodeListIngredientinfo As XmlNodeList
        Dim ItemName As String = String.Empty
        Dim CasNo As String = String.Empty
        Dim xmlDocNodeList As XmlNodeList
        Dim objEle As XmlElement

        Try

            '成分情報Element要素の取得
            xmlDocNodeList = xmlDoc.DocumentElement.GetElementsByTagName(C_CLASS_043)
            ' With no ingredient elements nothing is read, the connection is never opened, and an
            ' empty table is merged, which still counts as success.
            If xmlDocNodeList.Count > 0 Then

                '接続
                sqlite0 = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                ' Opened once for all elements; Finally closes it on every exit, including the
                ' early Returns inside the loop.
                sqlite0.subOpenDB()


                For Each objEle In xmlDocNodeList

                    ' A new row object is made per element but never attached to the table;
                    ' Rows.Add(ItemArray) at the end of the loop copies its values into a fresh
                    ' row.
                    drRead = dtbRead.NewIngredientInfoDataTableRow
                    CasNo = String.Empty
                    ItemName = String.Empty

                    xmlNodeListIngredientinfo = objEle.GetElementsByTagName(C_SUB_CLASS_043)
                    ' Only elements with exactly one C_SUB_CLASS_043 are read; any other element
                    ' still adds a row, holding only the defaults of a new row.
                    If xmlNodeListIngredientinfo.Count = 1 Then

                        'CAS
                        xmlNodeList = CType(xmlNodeListIngredientinfo(0), XmlElement).GetElementsByTagName(C_PROPERTY_273)
                        If xmlNodeList.Count = 1 Then

                            CasNo = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                        End If

                        '物質名称
                        xmlNodeList = CType(xmlNodeListIngredientinfo(0), XmlElement).GetElementsByTagName(C_PROPERTY_272)
                        If xmlNodeList.Count = 1 Then

                            ItemName = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                        End If

                        ' Without a CAS number the row keeps the empty CAS and the name read from
                        ' the file, and neither lookup table is consulted.
                        If String.IsNullOrEmpty(CasNo) Then
                            drRead.CAS番号 = CasNo
                            drRead.物質群 = ItemName
                        Else
                            ' Loads the CAS conversion table on first need; a table still empty
                            ' after loading is treated as a database problem and the whole read
                            ' fails.
                            If dtbEleCAS.Rows.Count <= 0 Then
                                '変換テーブル　CAS番号
                                sqlite0.subExecuteDataTable(C_CONCAS_SQL, Nothing, dtbEleCAS)
                                If dtbEleCAS.Rows.Count <= 0 Then
                                    strMsg = "CE10001"
                                    Return False
                                End If
                            End If
                            ' Matches the file's CAS exactly against JAMP_CAS_NO; when several
                            ' rows match, the first one wins.
                            drSub = dtbEleCAS.Select("JAMP_CAS_NO ='" & CasNo & "'")

                            If drSub.Length > 0 Then
                                drRead.CAS番号 = drSub(0)("NS_CAS_NO").ToString
                                If dtbsub2.Rows.Count <= 0 Then
                                    '物質情報
                                    sqlite0.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbsub2)
                                    If dtbsub2.Rows.Count <= 0 Then
                                        strMsg = "CE10001"
                                        Return False
                                    End If
                                End If
                                ' The filter is built from the conversion row's NS_CAS_NO before
                                ' drSub is reassigned to the substance matches.
                                drSub = dtbsub2.Select("CHEMICAL_CD ='" & drSub(0)("NS_CAS_NO").ToString & "'")
                                If drSub.Length > 0 Then
                                    ' The name column follows CommonUtils.P_strLanName; for any
                                    ' value other than the three listed, 物質群 is left unassigned.
                                    If CommonUtils.P_strLanName.Equals("Chinese") = True Then
                                        drRead.物質群 = drSub(0).Item(C_SUBSTANCE_NMC).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") = True Then
                                        drRead.物質群 = drSub(0).Item(C_SUBSTANCE_NMJ).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("English") = True Then
                                        drRead.物質群 = drSub(0).Item(C_SUBSTANCE_NME).ToString
                                    End If
                                Else
                                    ' The converted CAS is not in M_SUBSTANCE, so the name from
                                    ' the file is kept beside the converted number.
                                    drRead.物質群 = ItemName
                                End If
                            Else
                                ' 日付　2018/04/20　id101業務以外に対応
                                drRead.CAS番号 = CasNo
                                ' A CAS missing from the conversion table is kept exactly as read,
                                ' together with the file's own name.
                                drRead.物質群 = ItemName
                            End If

                        End If
                        '含有率
                        xmlNodeList = CType(xmlNodeListIngredientinfo(0), XmlElement).GetElementsByTagName(C_PROPERTY_274)
                        If xmlNodeList.Count = 1 Then
                            ' 含有率nullに修正 2017/10/29
                            If Not String.IsNullOrEmpty(xmlNodeList(0).FirstChild.NextSibling.InnerText) AndAlso
                               IsNumeric(xmlNodeList(0).FirstChild.NextSibling.InnerText) Then

                                ' The file value is scaled by 0.0001 and rounded to at most four
                                ' decimals: 12345 becomes 1.2345 and 10000 becomes 1. Empty or
                                ' non-numeric text leaves 含有率 empty instead.
                                Dim strtmp As String = (CDec(xmlNodeList(0).FirstChild.NextSibling.InnerText) * 0.0001D).ToString(cstrDEC_FORMAT)
                                ' CommonUtils.convertDecimalNumber then formats that text with 1
                                ' as its second argument, the same argument funcblnGetElementInfo
                                ' uses.
                                drRead.含有率 = CommonUtils.convertDecimalNumber(strtmp, 1)
                            Else
                                drRead.含有率 = String.Empty
                            End If


                        End If
                        'コメント
                        xmlNodeList = CType(xmlNodeListIngredientinfo(0), XmlElement).GetElementsByTagName(C_PROPERTY_275)
                        If xmlNodeList.Count = 1 Then
                            drRead.物質コメント = xmlNodeList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")

                        End If


                    End If
                    dtbRead.Rows.Add(drRead.ItemArray)
                Next
            End If
            dtbRead.AcceptChanges()
            ' preserveChanges True with MissingSchemaAction.Ignore merges the accepted rows into
            ' the caller's table and drops columns the target lacks.
            dtbEle.Merge(dtbRead, True, MissingSchemaAction.Ignore)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE10001"
            Return False
        Finally
            If sqlite0 IsNot Nothing Then
                ' Runs on every exit, so the connection opened above is released even after a
                ' failed lookup.
                sqlite0.subCloseDB()
            End If
        End Try

        CommonLog.Loggers.Out.Info("funcblnGetXmlElementData(XmlDocument,DataTable,String) end Return =" & True)
        Return True
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<schema確認書類にデータ設定処理>>
    '[ID]             : funcblnWriteXml 
    '[概要]            : schema確認書類に設定処理
    '[引数]           : String strXmlPath                   'XMLパス
    '                   struBaseInfo struBaseData          '基本情報
    '                   struClientInfo struClientData      '依頼者情報
    '                   struConfirmerInfo struConfirmerData　'承認者情報
    '                   struPublisherInfo struPublisherData '発行者情報
    '                   DataRow drProductData             '製品品番、製品名
    '                   DataTable dtbElementData          '成分情報
    '                   String strMsg                     'エラーメッセージ
    '[戻り値]          : Boolean True:設定成功 False:設定失敗
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnWriteXml(ByVal strXmlPath As String _
                                          , ByVal struBaseData As struBaseInfo _
                                          , ByVal struClientData As struClientInfo _
                                          , ByVal struConfirmerData As struConfirmerInfo _
                                          , ByVal struPublisherData As struPublisherInfo _
                                          , ByVal drProductData As CommonDataSet.C_ProductDataTableRow _
                                          , ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable _
                                          , ByRef strMsg As String) As Boolean


        ' Writes a complete declaration file in two phases. First one XmlTextWriter streams Main,
        ' BusinessInfo with Request and Response, Product with ProductID and its QueryList
        ' entries, and ToolNameVersionID; each helper leaves particular elements open, so the call
        ' order below must be kept. Then the writer is closed and funcblnSetElementInfo reloads
        ' the file to insert Substance elements. A failing step returns False with its own code;
        ' exceptions give CE00159.
        CommonLog.Loggers.Out.Info("funcblnWriteXml(String,struBaseInfo,struClientInfo,struConfirmerInfo,struPublisherInfo,DataTable,DataTable,String) start")
        Dim bnRet As Boolean = False

        Dim xtw As XmlTextWriter = Nothing
        Try


            ' UTF-8 without a byte order mark, the same encoding the path-based methods use when
            ' they save.
            Dim ecd As Encoding = New UTF8Encoding(False)

            xtw = New XmlTextWriter(strXmlPath, ecd)

            '基本情報設定

            xtw.WriteStartDocument()
            ' Formatting takes effect for everything written after this line, so the whole element
            ' tree is indented.
            xtw.Formatting = Formatting.Indented


            'base
            If funcblnSetBaseInfo(xtw, struBaseData, strMsg) = True Then

            Else
                ' On success Main and BusinessInfo are left open for the next helpers.
                Return False
            End If

            ' Writes Request and closes it; BusinessInfo stays open for Response.
            If funcblnSetClientInfo(xtw, struClientData, struPublisherData, strMsg) = True Then
            Else
                Return False
            End If

            'Pub
            If funcblnSetConfirmerInfo(xtw, struPublisherData, struConfirmerData, strMsg) = True Then
            Else
                ' funcblnSetConfirmerInfo writes Response and then closes both Response and
                ' BusinessInfo, so the Product written next becomes a direct child of Main.
                Return False
            End If
            ' Opens Product and writes ProductID; Product stays open so the QueryList entries land
            ' inside it.
            If funcblnSetProductInfo(xtw, drProductData, strMsg) = True Then
            Else
                Return False
            End If
            If funcblnSetQueryListInfo(xtw, struPublisherData, struConfirmerData, struClientData, drProductData, strMsg) = True Then
            Else
                Return False
            End If

            ' Closes Product, after which ToolNameVersionID is written as the last child of Main.
            xtw.WriteFullEndElement()
            If funcblnSetToolInfo(xtw, strMsg) = True Then
            Else
                Return False
            End If


            ' Closes Main, the last open element.
            xtw.WriteFullEndElement()
            ' The file must be closed before funcblnSetElementInfo opens and rewrites it.
            xtw.Close()

            ' Substances are inserted through the DOM after the file is complete, each placed
            ' before the first QueryList of Product.
            If funcblnSetElementInfo(strXmlPath, dtbElementData, strMsg) = True Then


            Else
                Return False
            End If
            bnRet = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            strMsg = "CE00159"
            Return False
        Finally
            If xtw IsNot Nothing Then
                ' Runs on the early Returns too, so the file handle is released even when the
                ' document was left incomplete.
                xtw.Close()
            End If
            CommonLog.Loggers.Out.Info("funcblnWriteXml(String,struBaseInfo,struClientInfo,struConfirmerInfo,struPublisherInfo,DataTable,DataTable,String) end Return =" & bnRet)
        End Try
        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<基本情報設定>>
    '[ID]             : funcblnSetBaseInfo 
    '[概要]           : 基本情報設定
    '[引数]           : XmlTextWriter wtWriter     XML構造
    '                   struBaseInfo struBaseData  基本情報
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnSetBaseInfo(ByVal strXmlPath As String _
                                              , ByRef strErrMsg As String) As Boolean
        ' Updates an existing file: reloads it, rewrites the version and namespace attributes of
        ' the first Main, and replaces its ToolNameVersionID with a freshly built one, then saves
        ' in UTF-8 without BOM. The versions come from the newest M_VERSION row. An empty table or
        ' a load failure gives CE00159, a failing tool-ID lookup leaves its own code.
        CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) start")
        Dim bnRet As Boolean = False
        Dim dtbRead As DataTable = New DataTable
        Dim xmlNodeLists As XmlNodeList
        Dim xmlNodeLists2 As XmlNodeList

        Dim eleFolders As XmlElement
        Dim nodeOld As XmlElement
        Dim bolRet As Boolean
        Dim sqlite0 As SQLiteDBHelper = Nothing

        Dim Commetnt As String = String.Empty

        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim Toolname As String = String.Empty
        Dim OutEnc As Encoding = New UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing

        Try

            sqlite0 = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite0.subOpenDB()
            '更新バージョンの取得
            sqlite0.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbRead)
            ' The version table is read before the file is loaded, so an empty table fails without
            ' touching the file.
            If dtbRead.Rows.Count <= 0 Then
                strErrMsg = "CE00159"
                bolRet = False
                Return False
            End If
            '基本情報
            Try
                xmlDoc.Load(strXmlPath)
            Catch ex As Exception
                strErrMsg = "CE00159"
                bolRet = False
                Return False
            End Try
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_TAB_MAIN)

            ' Only the first Main is edited; a file without Main fails in the catch with CE00159.
            eleFolders = CType(xmlNodeLists(0), XmlElement)

            ' Version attributes are overwritten with the database's current values, whatever the
            ' file held before.
            eleFolders.SetAttribute(C_TAB_SCHEMADATABASEVERSION, dtbRead.Rows(0)("VER_XSD").ToString)
            eleFolders.SetAttribute(C_TAB_SUBSTANCEDATABASEVERSION, dtbRead.Rows(0)("VER_SUBSTANCE_LIST").ToString)
            eleFolders.SetAttribute(C_TAB_XMLNS, C_URL_XMLNS)
            eleFolders.SetAttribute(C_TAB_XSI, "http://www.w3.org/2001/XMLSchema-instance")

            ' An existing ToolNameVersionID under Main is required; RemoveChild with Nothing
            ' throws and ends in the catch.
            xmlNodeLists2 = eleFolders.GetElementsByTagName(C_TAB_TOOLNAMEVERSIONID)
            nodeOld = CType(xmlNodeLists2(0), XmlElement)
            eleFolders.RemoveChild(nodeOld)

            ' Created in Main's own namespace so it serialises without an empty xmlns
            ' redeclaration; appending makes it the last child of Main, the position
            ' funcblnWriteXml also gives it.
            nodeOld = xmlDoc.CreateElement(C_TAB_TOOLNAMEVERSIONID, eleFolders.NamespaceURI)
            eleFolders.AppendChild(nodeOld)
            If funcGetToolIDInfo(Toolname, strErrMsg) = True Then
            Else
                bolRet = False
                Return False
            End If

            ' Identity is the tool literal and VER_ALL joined by @, as built in funcGetToolIDInfo.
            nodeOld.SetAttribute(C_TAB_IDENTITY, Toolname)
            nodeOld.SetAttribute(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)
            ' The edits above were made on live nodes, so the document already holds them; these
            ' calls put the same nodes back at their own positions.
            eleFolders.ReplaceChild(nodeOld, xmlNodeLists2(0))
            xmlDoc.ReplaceChild(eleFolders, xmlNodeLists(0))
            'XMLファイルに書き込む
            sw = New StreamWriter(strXmlPath, False, OutEnc)
            xmlDoc.Save(sw)
            '後処理
            sw.Close()
            sw.Dispose()

            '書き込む
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "CE00159"
            bolRet = False
            Return False
        Finally
            If sqlite0 IsNot Nothing Then
                sqlite0.subCloseDB()
            End If

            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If

            CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function

    ''' <summary>
    ''' Opens Main and BusinessInfo and leaves both open for the following writer helpers. Version
    ''' attributes come from the newest M_VERSION row, and mode follows 依頼者情報入力フラグ: "0" gives
    ''' Distribute, "1" gives Request/Reply, anything else an empty mode. An empty version table
    ''' gives CE00159 before anything is written.
    ''' </summary>
    Private Shared Function funcblnSetBaseInfo(ByRef wtWriter As XmlTextWriter _
                                                  , ByVal struBaseData As struBaseInfo _
                                                  , ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) start")
        Dim bnRet As Boolean = False
        Dim dtbRead As DataTable = New DataTable
        Dim sqlite0 As SQLiteDBHelper = Nothing

        Try

            sqlite0 = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite0.subOpenDB()
            '更新バージョンの取得
            sqlite0.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbRead)
            If dtbRead.Rows.Count <= 0 Then
                strMsg = "CE00159"
                bnRet = False
                Return False
            End If
            '基本情報
            wtWriter.WriteStartElement(C_TAB_MAIN)
            ' The attributes are written unprefixed; the xmlns value makes every later element
            ' belong to C_URL_XMLNS when the file is read back.
            wtWriter.WriteAttributeString(C_TAB_SCHEMADATABASEVERSION, dtbRead.Rows(0)("VER_XSD").ToString)
            wtWriter.WriteAttributeString(C_TAB_SUBSTANCEDATABASEVERSION, dtbRead.Rows(0)("VER_SUBSTANCE_LIST").ToString)
            wtWriter.WriteAttributeString(C_TAB_XMLNS, C_URL_XMLNS)
            wtWriter.WriteAttributeString(C_TAB_XSI, "http://www.w3.org/2001/XMLSchema-instance")

            wtWriter.WriteStartElement(C_TAB_BUSINESSINFO)
            ' fieldLock is always written as false, whatever struBaseData.フィールドロック holds.
            wtWriter.WriteAttributeString(C_TAB_FIELDLOCK, C_VALUE_FALSE)


            If "0".Equals(struBaseData.依頼者情報入力フラグ) Then
                wtWriter.WriteAttributeString(C_TAB_MODE, C_FLG_DISTRIBUTE)
            ElseIf "1".Equals(struBaseData.依頼者情報入力フラグ) Then
                wtWriter.WriteAttributeString(C_TAB_MODE, C_FLG_REQUESTREPLY)
            Else
                wtWriter.WriteAttributeString(C_TAB_MODE, String.Empty)
            End If

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            bnRet = False
            Return False
        Finally
            If sqlite0 IsNot Nothing Then
                sqlite0.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) end Return =" & bnRet)
        End Try

        Return False
    End Function

    '--------------------------------------------------------------------------------------------------
    '<<依頼者情報設定>>
    '[ID]             : funcblnSetClientInfo 
    '[概要]           : 依頼者情報設定
    '[引数]           : XmlTextWriter wtWriter          XML構造
    '                   struClientInfo struClientData   依頼者情報
    '                   String strMsg                  エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnSetClientInfo(ByVal strXmlPath As String _
                                                , ByVal strBaseData As struBaseInfo _
                                                , ByVal struClientData As struClientInfo _
                                                , ByVal struPublisherData As struPublisherInfo _
                                                , ByRef strErrMsg As String) As Boolean

        ' Reloads the file, sets BusinessInfo's mode from the requester flag, removes the first
        ' existing Request and, when the flag is "1", builds a new Request in front of Response.
        ' It then refreshes the language QueryList and the R_ QueryLists and saves the file.
        ' Unlike the writer overload, the mode here follows struClientData, not strBaseData, and
        ' strBaseData reaches only funcblnSetQueryListBase.
        CommonLog.Loggers.Out.Info("funcblnSetClientInfo(String,struBaseInfo,struClientInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeLists As XmlNodeList
        Dim xmlNodeLists1 As XmlNodeList
        Dim xmlNodeLists2 As XmlNodeList
        Dim xmlNodeLists3 As XmlNode
        Dim eleFolders As XmlElement
        Dim nodeOld As XmlElement
        Dim bolRet As Boolean

        Dim eleroot As XmlElement
        Dim eleUnique As XmlElement
        Dim ele As XmlElement
        Dim nodeOld1 As Xml.XmlNode
        Dim nsmgr As XmlNamespaceManager
        Dim strFlg As String = String.Empty
        Dim strNameSpace As String = String.Empty
        Dim listComent As List(Of String) = New List(Of String)
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim OutEnc As Encoding = New UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing

        Try

            Try
                xmlDoc.Load(strXmlPath)
            Catch ex As Exception
                strErrMsg = "CE00159"
                bolRet = False
                Return False
            End Try

            xmlNodeLists1 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' The namespace is read back from Main's xmlns attribute and bound to the prefix ns
            ' for the XPath queries; a Main without xmlns ends in the catch.
            strNameSpace = xmlNodeLists1(0).Attributes(C_TAB_XMLNS).Value

            nsmgr = New XmlNamespaceManager(xmlDoc.NameTable)
            nsmgr.AddNamespace("ns", strNameSpace)

            ' Only the first BusinessInfo found is edited.
            xmlNodeLists = xmlDoc.SelectNodes("//ns:BusinessInfo", nsmgr)

            eleroot = CType(xmlNodeLists(0), XmlElement)

            If "0".Equals(struClientData.依頼者情報入力フラグ) Then
                strFlg = C_FLG_DISTRIBUTE
            ElseIf "1".Equals(struClientData.依頼者情報入力フラグ) Then
                strFlg = C_FLG_REQUESTREPLY
            Else
                strFlg = String.Empty
            End If
            ' mode is rewritten on every call; a flag other than "0" or "1" makes it empty.
            eleroot.SetAttribute(C_TAB_MODE, strFlg)

            ' Response is looked up before Request is removed, because it is the reference point
            ' for inserting the new Request.
            xmlNodeLists2 = xmlNodeLists(0).SelectNodes("ns:Request", nsmgr)
            xmlNodeLists3 = xmlNodeLists(0).SelectSingleNode("ns:Response", nsmgr)


            ' The old Request is always removed, so a flag other than "1" leaves the file with no
            ' Request at all.
            If xmlNodeLists2.Count > 0 Then
                '<<固定>>
                eleroot.RemoveChild(xmlNodeLists2(0))
            End If

            If "1".Equals(struClientData.依頼者情報入力フラグ) Then

                ' New elements are created in the file's namespace so they serialise without an
                ' empty xmlns redeclaration.
                eleFolders = xmlDoc.CreateElement(C_TAB_REQUEST, strNameSpace)
                eleFolders.SetAttribute(C_TAB_DATE, struClientData.依頼日)
                eleFolders.SetAttribute(C_TAB_DOCID, struClientData.整理番号)
                listComent.Add(struClientData.依頼者情報入力フラグ)
                listComent.Add(struClientData.部署名英)

                ' Packs two values into one attribute: flag 1 and 部署名英 Sales give 1@Sales, which
                ' funcblnGetClientInfo splits back in the same order.
                eleFolders.SetAttribute(C_TAB_COMMENT, String.Join("@", listComent.ToArray))
                ' respondByDate is set only when 回答期限 has text, the same rule the writer overload
                ' follows.
                If String.IsNullOrEmpty(struClientData.回答期限) Then
                    If eleFolders.Attributes(C_TAB_RESPONDBYDATE) IsNot Nothing Then
                        eleFolders.RemoveAttribute(C_TAB_RESPONDBYDATE)
                    End If
                Else
                    eleFolders.SetAttribute(C_TAB_RESPONDBYDATE, struClientData.回答期限)
                End If


                '//////////////////////////////////////////'
                eleUnique = xmlDoc.CreateElement(C_TAB_CONTACT, strNameSpace)
                eleUnique.SetAttribute(C_TAB_NAME, struClientData.依頼者名英)
                eleUnique.SetAttribute(C_TAB_TITLE, struClientData.役職英)
                eleUnique.SetAttribute(C_TAB_EMAIL, struClientData.emailアドレス)
                eleUnique.SetAttribute(C_TAB_PHONE, struClientData.電話番号)
                eleUnique.SetAttribute(C_TAB_INTERNALADDRESS, struClientData.内線番号)
                eleUnique.SetAttribute(C_TAB_STREET, struClientData.番地英)
                eleUnique.SetAttribute(C_TAB_CITY, struClientData.市町村英)
                eleUnique.SetAttribute(C_TAB_STATEPROVINCE, struClientData.都道府県英)
                eleUnique.SetAttribute(C_TAB_COUNTRY, struClientData.国)
                eleUnique.SetAttribute(C_TAB_POSTALCODE, struClientData.郵便番号)
                eleUnique.SetAttribute(C_TAB_COMMENT, struClientData.コメント英)
                eleFolders.AppendChild(eleUnique)
                '//////////////////////////////////////////'
                eleUnique = xmlDoc.CreateElement(C_TAB_REQUESTCOMPANY, strNameSpace)
                eleUnique.SetAttribute(C_TAB_NAME, struClientData.会社名英)

                ele = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                ele.SetAttribute(C_TAB_AUTHORITY, struClientData.機関ID)
                ele.SetAttribute(C_TAB_IDENTITY, struClientData.会社ID)
                eleUnique.AppendChild(ele)
                ' UniqueID is appended and then taken out again when both IDs are empty, so an
                ' empty ID pair leaves RequestCompany without UniqueID.
                If String.IsNullOrEmpty(struClientData.機関ID) AndAlso String.IsNullOrEmpty(struClientData.会社ID) Then
                    eleUnique.RemoveChild(ele)
                End If
                ' Once RequestCompany is attached, the whole Request is placed in front of
                ' Response; with no Response it is appended at the end of BusinessInfo.
                eleFolders.AppendChild(eleUnique)
                '//////////////////////////////////////////'
                eleroot.InsertBefore(eleFolders, xmlNodeLists3)

                nodeOld1 = CType(xmlNodeLists1(0), XmlElement)
                nodeOld1.ReplaceChild(eleroot, xmlNodeLists(0))
                xmlDoc.ReplaceChild(nodeOld1, xmlNodeLists1(0))


                If funcblnSetQueryListBase(xmlDoc, strBaseData, strErrMsg) = True Then
                Else
                    bolRet = False
                    Return False
                End If


                If funcblnSetQueryListClient(xmlDoc, struClientData, strErrMsg) = True Then
                Else
                    Return False

                End If
            Else
                ' Without a flag of "1", only the QueryLists are refreshed; Nothing for the
                ' requester structure passes a default value whose fields are all Nothing.
                nodeOld1 = CType(xmlNodeLists1(0), XmlElement)
                nodeOld1.ReplaceChild(eleroot, xmlNodeLists(0))
                xmlDoc.ReplaceChild(nodeOld1, xmlNodeLists1(0))


                If funcblnSetQueryListBase(xmlDoc, strBaseData, strErrMsg) = True Then
                Else
                    bolRet = False
                    Return False
                End If
                If funcblnSetQueryListClient(xmlDoc, Nothing, strErrMsg) = True Then
                Else
                    Return False

                End If
            End If

            'XMLファイルに書き込む
            sw = New StreamWriter(strXmlPath, False, OutEnc)
            xmlDoc.Save(sw)
            '後処理
            sw.Close()
            sw.Dispose()

            '書き込む
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "CE00159"
            bolRet = False
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetClientInfo(String,struBaseInfo,struClientInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function

    ''' <summary>
    ''' Writes a complete Request inside the open BusinessInfo and closes it, whatever the flag
    ''' holds. The comment attribute packs the flag and 部署名英 as in the path overload. UniqueID is
    ''' written only when 機関ID or 会社ID has text, and respondByDate only when 回答期限 has text.
    ''' </summary>
    Private Shared Function funcblnSetClientInfo(ByRef wtWriter As XmlTextWriter _
                                                  , ByVal struClientData As struClientInfo _
                                                  , ByVal struPublisherData As struPublisherInfo _
                                                   , ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnSetClientInfo(XmlTextWriter,struClientInfo,String) start")
        Dim bnRet As Boolean = False

        Dim listComent As List(Of String) = New List(Of String)

        Try
            wtWriter.WriteStartElement(C_TAB_REQUEST)
            wtWriter.WriteAttributeString(C_TAB_DATE, struClientData.依頼日)
            wtWriter.WriteAttributeString(C_TAB_DOCID, struClientData.整理番号)
            listComent.Add(struClientData.依頼者情報入力フラグ)
            listComent.Add(struClientData.部署名英)
            ' String.Join treats Nothing elements as empty, so a default structure gives just @,
            ' which funcblnGetClientInfo splits into an empty flag and department and then skips
            ' the Request fields.
            wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", listComent.ToArray))
            If Not String.IsNullOrEmpty(struClientData.回答期限) Then
                wtWriter.WriteAttributeString(C_TAB_RESPONDBYDATE, struClientData.回答期限)
            End If

            wtWriter.WriteStartElement(C_TAB_CONTACT)
            wtWriter.WriteAttributeString(C_TAB_NAME, struClientData.依頼者名英)
            wtWriter.WriteAttributeString(C_TAB_TITLE, struClientData.役職英)
            wtWriter.WriteAttributeString(C_TAB_EMAIL, struClientData.emailアドレス)
            wtWriter.WriteAttributeString(C_TAB_PHONE, struClientData.電話番号)
            wtWriter.WriteAttributeString(C_TAB_INTERNALADDRESS, struClientData.内線番号)
            wtWriter.WriteAttributeString(C_TAB_STREET, struClientData.番地英)
            wtWriter.WriteAttributeString(C_TAB_CITY, struClientData.市町村英)
            wtWriter.WriteAttributeString(C_TAB_STATEPROVINCE, struClientData.都道府県英)
            wtWriter.WriteAttributeString(C_TAB_COUNTRY, struClientData.国)
            wtWriter.WriteAttributeString(C_TAB_POSTALCODE, struClientData.郵便番号)
            wtWriter.WriteAttributeString(C_TAB_COMMENT, struClientData.コメント英)
            wtWriter.WriteEndElement()

            wtWriter.WriteStartElement(C_TAB_REQUESTCOMPANY)
            wtWriter.WriteAttributeString(C_TAB_NAME, struClientData.会社名英)

            If Not String.IsNullOrEmpty(struClientData.機関ID) OrElse _
                Not String.IsNullOrEmpty(struClientData.会社ID) Then
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, struClientData.機関ID)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, struClientData.会社ID)
                wtWriter.WriteFullEndElement()
            End If

            ' Closes RequestCompany; the WriteEndElement after it closes Request, leaving
            ' BusinessInfo open.
            wtWriter.WriteFullEndElement()

            wtWriter.WriteEndElement()
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetClientInfo(XmlTextWriter,struClientInfo,String) end Return =" & bnRet)
        End Try

        Return False
    End Function


    '--------------------------------------------------------------------------------------------------
    '<<承認者・代行発行者情報設定>>
    '[ID]             : funcBlnSetConfirmerInfo 
    '[概要]           : 承認者・代行発行者情報設定
    '[引数]           : XmlTextWriter wtWriter                XML構造
    '                   struPublisherInfo struPublisherData  発行者情報
    '                   struConfirmerInfo struConfirmerData  承認者情報
    '                   String strMsg                       エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnSetConfirmerInfo(ByVal strXmlPath As String _
                                                   , ByVal struPublisherData As struPublisherInfo _
                                                   , ByVal struConfirmerData As struConfirmerInfo _
                                                   , ByRef strErrMsg As String) As Boolean
        ' Reloads the file and rewrites the first Response: its date, docID and packed comment,
        ' the SupplyCompany name and UniqueID, and the Authorizer and Contact attributes. It then
        ' refreshes the publisher and approver QueryLists and saves. Response, SupplyCompany,
        ' Authorizer and Contact must already exist; a missing one ends in the catch with CE00159.
        CommonLog.Loggers.Out.Info("funcBlnSetConfirmerInfo(String,struPublisherInfo,struConfirmerInfo,String) start")

        Dim bnRet As Boolean = False
        Dim dtbRead As DataTable = New DataTable
        Dim xmlNodeLists As XmlNodeList
        Dim xmlNodeLists1 As XmlNodeList
        Dim xmlNodeLists2 As XmlNodeList
        Dim xmlNodeLists3 As XmlNodeList
        Dim xmlNodeLists4 As XmlNodeList
        Dim xmlNodeLists5 As XmlNodeList
        Dim nodeOld As XmlNode
        Dim bolRet As Boolean
        Dim eleroot As XmlElement
        Dim eleUnique As XmlElement
        Dim ele As XmlElement
        Dim nodeOld1 As Xml.XmlNode
        Dim strNameSpace As String = String.Empty
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim listComent As List(Of String) = New List(Of String)
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim OutEnc As Encoding = New UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing

        Try

            Try
                xmlDoc.Load(strXmlPath)
            Catch ex As Exception

                strErrMsg = "CE00159"
                bolRet = False
                Return False
            End Try

            xmlNodeLists1 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' The namespace read from Main is used for any UniqueID created below.
            strNameSpace = xmlNodeLists1(0).Attributes(C_TAB_XMLNS).Value

            ' Only the first Response in the document is edited.
            xmlNodeLists2 = xmlDoc.GetElementsByTagName(C_TAB_P_RESPONSE)

            eleroot = CType(xmlNodeLists2(0), XmlElement)

            eleroot.SetAttribute(C_TAB_DATE, struPublisherData.作成日)
            eleroot.SetAttribute(C_TAB_DOCID, struPublisherData.整理番号)

            listComent.Add(struPublisherData.部署名英)
            listComent.Add(struConfirmerData.部署名英)
            listComent.Add(struConfirmerData.承認日)

            ' Three parts in fixed order, publisher department, approver department, approval
            ' date, e.g. Sales@QA@X; funcblnGetPubAndConInfo reads them back by position.
            eleroot.SetAttribute(C_TAB_COMMENT, String.Join("@", listComent.ToArray))
            '//////////////////////////////////////////'
            xmlNodeLists3 = eleroot.GetElementsByTagName(C_TAB_SUPPLYCOMPANY)

            ' Searched from Response downward, so these lookups never reach the Contact or
            ' UniqueID inside Request.
            eleUnique = CType(xmlNodeLists3(0), XmlElement)
            eleUnique.SetAttribute(C_TAB_NAME, struPublisherData.会社名英)

            xmlNodeLists4 = eleUnique.GetElementsByTagName(C_TAB_UNIQUEID)
            ' An existing UniqueID is updated in place; otherwise a new one is built in the file's
            ' namespace and appended.
            If xmlNodeLists4.Count = 0 Then
                ele = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
            Else
                ele = CType(xmlNodeLists4(0), XmlElement)
            End If

            ele.SetAttribute(C_TAB_AUTHORITY, struPublisherData.機関ID)
            ele.SetAttribute(C_TAB_IDENTITY, struPublisherData.会社ID)
            If xmlNodeLists4.Count = 0 Then
                eleUnique.AppendChild(ele)
            Else
                eleUnique.ReplaceChild(ele, xmlNodeLists4(0))
            End If
            ' When both IDs are empty the UniqueID is removed, whether it was just appended or
            ' already in the file.
            If String.IsNullOrEmpty(struPublisherData.機関ID) AndAlso String.IsNullOrEmpty(struPublisherData.会社ID) Then
                eleUnique.RemoveChild(ele)
            End If
            eleroot.ReplaceChild(eleUnique, xmlNodeLists3(0))

            '//////////////////////////////////////////'
            xmlNodeLists = eleroot.GetElementsByTagName(C_TAB_AUTHORIZER)
            eleUnique = CType(xmlNodeLists(0), XmlElement)
            eleUnique.SetAttribute(C_TAB_NAME, struConfirmerData.承認者名英)
            eleUnique.SetAttribute(C_TAB_TITLE, struConfirmerData.役職英)
            eleUnique.SetAttribute(C_TAB_EMAIL, struConfirmerData.emailアドレス)
            eleUnique.SetAttribute(C_TAB_PHONE, struConfirmerData.電話番号)
            eleUnique.SetAttribute(C_TAB_INTERNALADDRESS, struConfirmerData.内線番号)
            eleUnique.SetAttribute(C_TAB_STREET, struConfirmerData.番地英)
            eleUnique.SetAttribute(C_TAB_CITY, struConfirmerData.市町村英)
            eleUnique.SetAttribute(C_TAB_STATEPROVINCE, struConfirmerData.都道府県英)
            eleUnique.SetAttribute(C_TAB_COUNTRY, struConfirmerData.国)
            eleUnique.SetAttribute(C_TAB_POSTALCODE, struConfirmerData.郵便番号)
            eleUnique.SetAttribute(C_TAB_COMMENT, struConfirmerData.コメント英)

            eleroot.ReplaceChild(eleUnique, xmlNodeLists(0))
            '//////////////////////////////////////////'
            xmlNodeLists5 = eleroot.GetElementsByTagName(C_TAB_CONTACT)
            eleUnique = CType(xmlNodeLists5(0), XmlElement)
            eleUnique.SetAttribute(C_TAB_NAME, struPublisherData.発行者英)
            eleUnique.SetAttribute(C_TAB_TITLE, struPublisherData.役職英)
            eleUnique.SetAttribute(C_TAB_EMAIL, struPublisherData.emailアドレス)
            eleUnique.SetAttribute(C_TAB_PHONE, struPublisherData.電話番号)
            eleUnique.SetAttribute(C_TAB_INTERNALADDRESS, struPublisherData.内線番号)
            eleUnique.SetAttribute(C_TAB_STREET, struPublisherData.番地英)
            eleUnique.SetAttribute(C_TAB_CITY, struPublisherData.市町村英)
            eleUnique.SetAttribute(C_TAB_STATEPROVINCE, struPublisherData.都道府県英)
            eleUnique.SetAttribute(C_TAB_COUNTRY, struPublisherData.国)
            eleUnique.SetAttribute(C_TAB_POSTALCODE, struPublisherData.郵便番号)
            eleUnique.SetAttribute(C_TAB_COMMENT, struPublisherData.コメント英)
            eleroot.ReplaceChild(eleUnique, xmlNodeLists5(0))
            xmlNodeLists = xmlDoc.GetElementsByTagName(C_TAB_BUSINESSINFO)

            ' The following replacements put the same, already edited Response, BusinessInfo and
            ' Main back at their own positions.
            nodeOld1 = xmlNodeLists(0)
            nodeOld1.ReplaceChild(eleroot, xmlNodeLists2(0))
            xmlNodeLists1 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            nodeOld = xmlNodeLists1(0)

            xmlNodeLists1(0).ReplaceChild(nodeOld1, xmlNodeLists(0))
            xmlDoc.ReplaceChild(nodeOld, xmlNodeLists1(0))

            If funcblnSetQueryListPAC(xmlDoc, struPublisherData, struConfirmerData, strErrMsg) = True Then
            Else

                bolRet = False
                Return False
            End If

            'XMLファイルに書き込む
            sw = New StreamWriter(strXmlPath, False, OutEnc)
            xmlDoc.Save(sw)
            '後処理
            sw.Close()
            sw.Dispose()

            '書き込む
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            strErrMsg = "CE00159"
            bolRet = False
            Return False
        Finally
            If sqlite0 IsNot Nothing Then
                sqlite0.subCloseDB()
            End If
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out.Info("funcBlnSetConfirmerInfo(String,struPublisherInfo,struConfirmerInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    ''' <summary>
    ''' Writes Response with Authorizer, Contact and SupplyCompany in that order, then closes
    ''' Response and the enclosing BusinessInfo, so the next writer call starts directly under Main.
    ''' funcblnGetPubAndConInfo reads these children with forward-only ReadToFollowing in this same
    ''' order, so they cannot be reordered here alone.
    ''' </summary>
    Private Shared Function funcblnSetConfirmerInfo(ByRef wtWriter As XmlTextWriter _
                                                  , ByVal struPublisherData As struPublisherInfo _
                                                  , ByVal struConfirmerData As struConfirmerInfo _
                                                  , ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnSetConfirmerInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,String) start")
        Dim bnRet As Boolean = False
        Dim listComent As List(Of String) = New List(Of String)
        Try
            wtWriter.WriteStartElement(C_TAB_P_RESPONSE)
            wtWriter.WriteAttributeString(C_TAB_DATE, struPublisherData.作成日)
            wtWriter.WriteAttributeString(C_TAB_DOCID, struPublisherData.整理番号)

            listComent.Add(struPublisherData.部署名英)
            listComent.Add(struConfirmerData.部署名英)
            listComent.Add(struConfirmerData.承認日)

            ' Nothing values count as empty in String.Join, so a publisher department Sales with a
            ' default approver gives Sales@@, which still splits into three parts.
            wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", listComent.ToArray))

            wtWriter.WriteStartElement(C_TAB_AUTHORIZER)
            wtWriter.WriteAttributeString(C_TAB_NAME, struConfirmerData.承認者名英)
            wtWriter.WriteAttributeString(C_TAB_TITLE, struConfirmerData.役職英)
            wtWriter.WriteAttributeString(C_TAB_EMAIL, struConfirmerData.emailアドレス)
            wtWriter.WriteAttributeString(C_TAB_PHONE, struConfirmerData.電話番号)
            wtWriter.WriteAttributeString(C_TAB_INTERNALADDRESS, struConfirmerData.内線番号)
            wtWriter.WriteAttributeString(C_TAB_STREET, struConfirmerData.番地英)
            wtWriter.WriteAttributeString(C_TAB_CITY, struConfirmerData.市町村英)
            wtWriter.WriteAttributeString(C_TAB_STATEPROVINCE, struConfirmerData.都道府県英)
            wtWriter.WriteAttributeString(C_TAB_COUNTRY, struConfirmerData.国)
            wtWriter.WriteAttributeString(C_TAB_POSTALCODE, struConfirmerData.郵便番号)
            wtWriter.WriteAttributeString(C_TAB_COMMENT, struConfirmerData.コメント英)
            wtWriter.WriteEndElement()

            wtWriter.WriteStartElement(C_TAB_CONTACT)
            wtWriter.WriteAttributeString(C_TAB_NAME, struPublisherData.発行者英)
            wtWriter.WriteAttributeString(C_TAB_TITLE, struPublisherData.役職英)
            wtWriter.WriteAttributeString(C_TAB_EMAIL, struPublisherData.emailアドレス)
            wtWriter.WriteAttributeString(C_TAB_PHONE, struPublisherData.電話番号)
            wtWriter.WriteAttributeString(C_TAB_INTERNALADDRESS, struPublisherData.内線番号)
            wtWriter.WriteAttributeString(C_TAB_STREET, struPublisherData.番地英)
            wtWriter.WriteAttributeString(C_TAB_CITY, struPublisherData.市町村英)
            wtWriter.WriteAttributeString(C_TAB_STATEPROVINCE, struPublisherData.都道府県英)
            wtWriter.WriteAttributeString(C_TAB_COUNTRY, struPublisherData.国)
            wtWriter.WriteAttributeString(C_TAB_POSTALCODE, struPublisherData.郵便番号)
            wtWriter.WriteAttributeString(C_TAB_COMMENT, struPublisherData.コメント英)
            wtWriter.WriteEndElement()

            wtWriter.WriteStartElement(C_TAB_SUPPLYCOMPANY)
            wtWriter.WriteAttributeString(C_TAB_NAME, struPublisherData.会社名英)
            ' UniqueID is written only when at least one ID has text, matching the path overload,
            ' which removes it when both are empty.
            If Not String.IsNullOrEmpty(struPublisherData.機関ID) OrElse _
                Not String.IsNullOrEmpty(struPublisherData.会社ID) Then
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, struPublisherData.機関ID)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, struPublisherData.会社ID)
                wtWriter.WriteEndElement()
            End If
            wtWriter.WriteEndElement()

            ' The first call closes Response, the second closes BusinessInfo opened in
            ' funcblnSetBaseInfo.
            wtWriter.WriteEndElement()
            wtWriter.WriteEndElement()
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetConfirmerInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,String) end Return =" & bnRet)
        End Try

        Return False
    End Function

    '--------------------------------------------------------------------------------------------------
    '<<製品情報設定>>
    '[ID]             : funcblnSetProductInfo 
    '[概要]           : 製品品番、製品名・設定
    '[引数]           : XmlTextWriter wtWriter     XML構造
    '                   DataRow drProductData      製品品番及び製品名
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnSetProductInfo(ByRef strXmlPath As String _
                                                  , ByVal drProductData As CommonDataSet.C_ProductDataTableRow _
                                                  , ByRef strErrMsg As String) As Boolean
        ' Reloads the file and rewrites the first Product's attributes and its first ProductID
        ' from drProductData, then refreshes the product QueryLists and saves. The comment
        ' attribute packs six values with @ in a fixed order that funcblnGetProductInfo reads by
        ' position. A load failure or a missing Product or ProductID ends in the catch with
        ' CE00159.
        CommonLog.Loggers.Out.Info("funcblnSetProductInfo(String,DataRow,String) start")
        Dim bnRet As Boolean = False

        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList
        Dim xmlNodeList3 As XmlNodeList

        Dim eleProduct As XmlElement
        Dim eleProductID As XmlElement
        Dim nodeOld1 As Xml.XmlNode
        Dim listComent As List(Of String)
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim OutEnc As Encoding = New UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing
        listComent = New List(Of String)
        Try
            xmlDoc.Load(strXmlPath)

            Dim drProdute As CommonDataSet.C_ProductDataTableRow = drProductData


            xmlNodeList = xmlDoc.GetElementsByTagName(C_TAB_PRODUCT)


            ' Only the first Product and its first ProductID are edited.
            eleProduct = CType(xmlNodeList(0), XmlElement)
            eleProduct.SetAttribute(C_TAB_PRODUCTFAMILYNAME, drProdute.シリーズ品名)

            ' An empty input status is stored as C_PROCOMPSTATUS_3 so the first part is never
            ' blank; with all other fields empty the comment is 3@@@@@, which still splits into
            ' six parts.
            If String.IsNullOrEmpty(drProdute.成分情報入力状況) Then
                listComent.Add(C_PROCOMPSTATUS_3)
            Else
                listComent.Add(drProdute.成分情報入力状況)
            End If

            listComent.Add(drProdute.成分情報確定日時)
            listComent.Add(drProdute.取込XMLステータス)
            listComent.Add(drProdute.管理対象物質の含有有無)
            listComent.Add(drProdute.改訂日)
            listComent.Add(drProdute.メーカ名)

            eleProduct.SetAttribute(C_TAB_COMMENT, String.Join("@", listComent.ToArray))
            ' Only this overload sets unitType; the writer overload omits it.
            eleProduct.SetAttribute(C_TAB_UNITTYPE, C_UNIT_EACH)

            xmlNodeList2 = eleProduct.GetElementsByTagName(C_TAB_PRODUCTID)
            eleProductID = CType(xmlNodeList2(0), XmlElement)

            eleProductID.SetAttribute(C_TAB_NAME, drProdute.製品名)
            ' identifier holds 製品品番 as stored in the row, already stripped of file-name characters
            ' when it came from funcblnReadProData.
            eleProductID.SetAttribute(C_TAB_IDENTIFIER, drProdute.製品品番)
            ' effectiveDate carries 発行日 and version carries 改訂履歴; funcblnGetProductInfo maps them
            ' back by these attribute names.
            eleProductID.SetAttribute(C_TAB_EFFECTIVEDATE, drProdute.発行日)
            eleProductID.SetAttribute(C_TAB_VERSION, drProdute.改訂履歴)
            eleProductID.SetAttribute(C_TAB_REQUESTERNAME, drProdute.製品名依頼者情報)
            eleProductID.SetAttribute(C_TAB_REQUESTERIDENTIFIER, drProdute.製品品番依頼者情報)
            eleProduct.ReplaceChild(eleProductID, xmlNodeList2(0))
            xmlNodeList3 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            nodeOld1 = xmlNodeList3(0)

            xmlNodeList3(0).ReplaceChild(eleProduct, xmlNodeList(0))
            xmlDoc.ReplaceChild(nodeOld1, xmlNodeList3(0))

            If funcblnSetQueryListPro(xmlDoc, drProductData, strErrMsg) = True Then
            Else

                Return False
            End If

            'XMLファイルに書き込む
            sw = New StreamWriter(strXmlPath, False, OutEnc)
            xmlDoc.Save(sw)
            '後処理
            sw.Close()
            sw.Dispose()
            drProdute = Nothing
            '書き込む
            bnRet = True
            Return True

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            strErrMsg = "CE00159"
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetProductInfo(String,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function

    ''' <summary>
    ''' Opens Product, writes its attributes and a closed ProductID, and leaves Product open so
    ''' funcblnSetQueryListInfo can add QueryList entries before funcblnWriteXml closes it.
    ''' </summary>
    Private Shared Function funcblnSetProductInfo(ByRef wtWriter As XmlTextWriter _
                                                  , ByVal drProductData As CommonDataSet.C_ProductDataTableRow _
                                                  , ByRef strMsg As String) As Boolean
        CommonLog.Loggers.Out.Info("funcblnSetProductInfo(XmlTextWriter,DataRow,String) start")
        Dim Itemerr As String = String.Empty
        Dim bnRet As Boolean = False
        Dim listComent As List(Of String) = New List(Of String)

        Try
            Dim drProdute As CommonDataSet.C_ProductDataTableRow = drProductData

            wtWriter.WriteStartElement(C_TAB_PRODUCT)
            wtWriter.WriteAttributeString(C_TAB_PRODUCTFAMILYNAME, drProdute.シリーズ品名)

            If String.IsNullOrEmpty(drProdute.成分情報入力状況) Then
                listComent.Add(C_PROCOMPSTATUS_3)
            Else
                listComent.Add(drProdute.成分情報入力状況)
            End If

            listComent.Add(drProdute.成分情報確定日時)
            listComent.Add(drProdute.取込XMLステータス)
            listComent.Add(drProdute.管理対象物質の含有有無)
            listComent.Add(drProdute.改訂日)
            listComent.Add(drProdute.メーカ名)

            ' Same six-part comment as the path overload, with the same C_PROCOMPSTATUS_3 default
            ' for an empty status.
            wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", listComent.ToArray))

            wtWriter.WriteStartElement(C_TAB_PRODUCTID)
            wtWriter.WriteAttributeString(C_TAB_NAME, drProdute.製品名)
            wtWriter.WriteAttributeString(C_TAB_IDENTIFIER, drProdute.製品品番)
            wtWriter.WriteAttributeString(C_TAB_EFFECTIVEDATE, drProdute.発行日)
            wtWriter.WriteAttributeString(C_TAB_VERSION, drProdute.改訂履歴)
            wtWriter.WriteAttributeString(C_TAB_REQUESTERNAME, drProdute.製品名依頼者情報)
            wtWriter.WriteAttributeString(C_TAB_REQUESTERIDENTIFIER, drProdute.製品品番依頼者情報)
            wtWriter.WriteEndElement()

            drProdute = Nothing
            '書き込む
            bnRet = True
            Return True

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            strMsg = "CE00159"
            Return False
        Finally

            CommonLog.Loggers.Out.Info("funcblnSetProductInfo(XmlTextWriter,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容設定>>
    '[ID]             : funcblnSetQueryListBase 
    '[概要]           : 問い合わせ内容設定
    '[引数]           : XmlDocument docXml         XML
    '                   struBaseInfo struBaseData  基本情報
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetQueryListBase(ByRef docXml As XmlDocument _
                                                  , ByVal struBaseData As struBaseInfo _
                                                  , ByRef strMsg As String) As Boolean
        ' Replaces the Query of the first QueryList under the first Product whose identity is
        ' language with one whose statement is CN, JP or US according to CommonUtils.P_strLanName;
        ' any other language name gives an empty statement. Every other QueryList is left as it
        ' is, and struBaseData is not read.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListBase(XmlDocument,struBaseInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList

        Dim xmlNodeList4 As XmlNodeList
        Dim eleQueryList As XmlElement
        Dim eleQuery As XmlElement
        Dim nodeOld1 As XmlNode

        Dim strStatement As String = String.Empty
        Dim strNameSpace As String = String.Empty
        Try

            xmlNodeList = docXml.GetElementsByTagName(C_TAB_PRODUCT)

            eleQueryList = CType(xmlNodeList(0), XmlElement)

            xmlNodeList2 = docXml.GetElementsByTagName(C_TAB_MAIN)

            nodeOld1 = xmlNodeList2(0)
            strNameSpace = xmlNodeList2(0).Attributes(C_TAB_XMLNS).Value
            ' GetElementsByTagName finds QueryList elements at any depth below Product, in
            ' document order.
            xmlNodeList4 = eleQueryList.GetElementsByTagName(C_TAB_QUERYLIST)

            For Each Node As XmlElement In xmlNodeList4
                ' Every QueryList visited before the match must have an identity attribute; a
                ' missing one makes .Value fail and the method returns CE00159.
                If C_TAB_LANGUAGE.Equals(Node.Attributes(C_TAB_IDENTITY).Value) Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    If CommonUtils.P_strLanName.Equals("Chinese") = True Then
                        strStatement = "CN"
                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") = True Then
                        strStatement = "JP"
                    ElseIf CommonUtils.P_strLanName.Equals("English") = True Then
                        strStatement = "US"
                    End If
                    eleQuery.SetAttribute(C_TAB_STATEMENT, strStatement)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    ' Removing the first child assumes it is the old Query; a QueryList with no
                    ' child makes RemoveChild fail with CE00159.
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                    ' Stops at the first language entry; any later duplicate keeps its old Query.
                    Exit For
                End If
            Next

            ' Product was edited in place; these calls put the same Product and Main back at their
            ' own positions.
            xmlNodeList2(0).ReplaceChild(eleQueryList, xmlNodeList(0))
            docXml.ReplaceChild(nodeOld1, xmlNodeList2(0))

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetQueryListBase(XmlDocument,struBaseInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容設定>>
    '[ID]             : funcblnSetQueryListPAC 
    '[概要]           : 問い合わせ内容設定
    '[引数]           : XmlDocument docXml                  XML
    '                   struPublisherInfo struPublisherData 発行者情報
    '                   struConfirmerInfo struConfirmerData 承認者情報
    '                   String strMsg                      エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetQueryListPAC(ByRef docXml As XmlDocument _
                                                  , ByVal struPublisherData As struPublisherInfo _
                                                  , ByVal struConfirmerData As struConfirmerInfo _
                                                  , ByRef strMsg As String) As Boolean
        ' Walks every QueryList under the first Product and replaces the Query of each publisher
        ' (P_) or approver (A_) identity with one holding the matching local-language field.
        ' A_date, A_post_eng, A_comment, P_post_eng and P_area are matched but left unchanged, and
        ' any other identity is skipped.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListPAC(XmlDocument,struPublisherInfo,struConfirmerInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList
        Dim xmlNodeList4 As XmlNodeList
        Dim eleQueryList As XmlElement
        Dim eleQuery As XmlElement
        Dim nodeOld1 As XmlNode

        Dim strStatement As String = String.Empty
        Dim strIdentify As String = String.Empty
        Dim strNameSpace As String = String.Empty

        Try
            xmlNodeList2 = docXml.GetElementsByTagName(C_TAB_MAIN)

            nodeOld1 = xmlNodeList2(0)
            strNameSpace = xmlNodeList2(0).Attributes(C_TAB_XMLNS).Value

            xmlNodeList = docXml.GetElementsByTagName(C_TAB_PRODUCT)


            eleQueryList = CType(xmlNodeList(0), XmlElement)
            xmlNodeList4 = eleQueryList.GetElementsByTagName(C_TAB_QUERYLIST)

            For Each Node As XmlElement In xmlNodeList4
                strIdentify = Node.Attributes(C_TAB_IDENTITY).Value

                ' Each replacement builds a new Query in the file's namespace, drops the
                ' QueryList's first child and appends the new Query, so a QueryList that held one
                ' Query still holds exactly one.
                If strIdentify = C_TAB_P_COMPANYNAME Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.会社名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                    '承認日付
                ElseIf strIdentify = C_TAB_A_DATE Then
                ElseIf strIdentify = C_TAB_A_NAME Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.承認者名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_A_POST_ENG Then
                    '承認者部署英文
                ElseIf strIdentify = C_TAB_A_POST_LOCAL Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.部署名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_A_TITLE Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.役職ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_A_ADDRESS Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.番地ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_A_CITY Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.市町村ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_A_STATEPROVINCE Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.都道府県ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_A_COMMENT Then

                ElseIf strIdentify = C_TAB_P_NAME Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.発行者名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)

                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_P_POST_ENG Then
                ElseIf strIdentify = C_TAB_P_POST_LOCAL Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.部署名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_P_TITLE Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.役職ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_P_COMMENT Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.コメントローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_P_AREA Then

                ElseIf strIdentify = C_TAB_P_ADDRESS Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.番地ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_P_CITY Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.市町村ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_P_STATEPROVINCE Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.都道府県ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)

                End If

            Next

            xmlNodeList2(0).ReplaceChild(eleQueryList, xmlNodeList(0))
            docXml.ReplaceChild(nodeOld1, xmlNodeList2(0))

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetQueryListPAC(XmlDocument,struPublisherInfo,struConfirmerInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容設定>>
    '[ID]             : funcblnSetQueryListClient 
    '[概要]           : 問い合わせ内容設定
    '[引数]           : XmlDocument docXml                  XML
    '                   struClientInfo struClientData      依頼者情報
    '                   String strMsg                      エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetQueryListClient(ByRef docXml As XmlDocument _
                                                  , ByVal struClientData As struClientInfo _
                                                  , ByRef strMsg As String) As Boolean
        ' Same replacement pattern for the requester identities (R_), taking values from
        ' struClientData. Request_flg, R_post_eng, R_area and R_notification are matched but left
        ' unchanged, and other identities are skipped.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListClient(XmlDocument,struClientInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList
        Dim xmlNodeList4 As XmlNodeList
        Dim eleQueryList As XmlElement
        Dim eleQuery As XmlElement
        Dim nodeOld1 As XmlNode

        Dim strStatement As String = String.Empty
        Dim strIdentify As String = String.Empty
        Dim strNameSpace As String = String.Empty

        Try
            xmlNodeList2 = docXml.GetElementsByTagName(C_TAB_MAIN)


            nodeOld1 = xmlNodeList2(0)
            strNameSpace = xmlNodeList2(0).Attributes(C_TAB_XMLNS).Value

            xmlNodeList = docXml.GetElementsByTagName(C_TAB_PRODUCT)

            eleQueryList = CType(xmlNodeList(0), XmlElement)
            xmlNodeList4 = eleQueryList.GetElementsByTagName(C_TAB_QUERYLIST)

            For Each Node As XmlElement In xmlNodeList4
                strIdentify = Node.Attributes(C_TAB_IDENTITY).Value
                If strIdentify = C_TAB_REQUEST_FLG Then
                    '依頼者情報入力フラグ
                ElseIf strIdentify = C_TAB_R_COMPANYNAME Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.会社名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_NAME Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.依頼者名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_POST_ENG Then

                ElseIf strIdentify = C_TAB_R_POST_LOCAL Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.部署名ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_TITLE Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.役職ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_AREA Then

                ElseIf strIdentify = C_TAB_R_NOTIFICATION Then
                ElseIf strIdentify = C_TAB_R_ADDRESS Then
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.番地ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_CITY Then
                    '市町村（ローカル言語）
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.市町村ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_STATEPROVINCE Then
                    '都道府県（ローカル言語）
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.都道府県ローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                ElseIf strIdentify = C_TAB_R_COMMENT Then
                    'コメント（ローカル言語）
                    eleQuery = docXml.CreateElement(C_TAB_QUERY, strNameSpace)
                    eleQuery.SetAttribute(C_TAB_STATEMENT, struClientData.コメントローカル)
                    eleQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    Node.RemoveChild(Node.FirstChild)
                    Node.AppendChild(eleQuery)
                End If
            Next

            'XmlNodeListを再取得
            xmlNodeList2 = docXml.GetElementsByTagName(C_TAB_MAIN)

            ' Main is fetched again before Product is put back; it is the same Main node as
            ' before.
            nodeOld1 = xmlNodeList2(0)
            xmlNodeList2(0).ReplaceChild(eleQueryList, xmlNodeList(0))
            docXml.ReplaceChild(xmlNodeList2(0), nodeOld1)

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetQueryListClient(XmlDocument,struClientInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容設定>>
    '[ID]             : funcblnSetQueryListPro 
    '[概要]           : 問い合わせ内容設定
    '[引数]           : XmlDocument docXml                  XML
    '                   DataRow drProductData      製品情報
    '                   String strMsg                      エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetQueryListPro(ByRef docXml As XmlDocument _
                                                 , ByVal drProductData As CommonDataSet.C_ProductDataTableRow _
                                                 , ByRef strMsg As String) As Boolean
        ' Locates Main, the first Product and its QueryLists, then puts Product back in its place.
        ' No QueryList content is changed here, so the product QueryLists keep whatever the file
        ' already had, and drProductData is not read.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListPro(XmlDocument,DataRow,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList

        Dim xmlNodeList4 As XmlNodeList
        Dim eleQueryList As XmlElement
        Dim nodeOld1 As XmlNode

        Dim strStatement As String = String.Empty
        Dim strLangFlg As String = String.Empty
        Dim strIdentify As String = String.Empty
        Dim strNameSpace As String = String.Empty
        Try

            xmlNodeList2 = docXml.GetElementsByTagName(C_TAB_MAIN)


            nodeOld1 = xmlNodeList2(0)
            strNameSpace = xmlNodeList2(0).Attributes(C_TAB_XMLNS).Value


            xmlNodeList = docXml.GetElementsByTagName(C_TAB_PRODUCT)


            eleQueryList = CType(xmlNodeList(0), XmlElement)
            xmlNodeList4 = eleQueryList.GetElementsByTagName(C_TAB_QUERYLIST)

            xmlNodeList2(0).ReplaceChild(eleQueryList, xmlNodeList(0))
            docXml.ReplaceChild(nodeOld1, xmlNodeList2(0))
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetQueryListPro(XmlDocument,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容設定>>
    '[ID]             : funcblnSetQueryListInfo 
    '[概要]           : 問い合わせ内容設定
    '[引数]           : XmlTextWriter wtWriter                 XML構造
    '                   struPublisherInfo struPublisherData  発行者情報
    '                   struConfirmerInfo struConfirmerData  承認者情報
    '                   struClientInfo struClientData        依頼者情報
    '                   DataRow drProductData             製品品番及び製品名
    '                   String strMsg                      エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetQueryListInfo(ByRef wtWriter As XmlTextWriter _
                                                  , ByVal struPublisher As struPublisherInfo _
                                                  , ByVal struConfirmer As struConfirmerInfo _
                                                  , ByVal struClient As struClientInfo _
                                                  , ByVal drProductData As CommonDataSet.C_ProductDataTableRow _
                                                  , ByRef strMsg As String) As Boolean
        ' Writes 23 QueryList elements into the open Product in a fixed order: language, eight
        ' requester (R_) entries, publisher company, six approver (A_) entries and seven publisher
        ' (P_) entries. Every identity written here has a reading branch in
        ' funcblnGetQueryListInfo and an update branch in one of the path-based QueryList methods,
        ' so adding an entry means changing all three.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) start")
        Dim dtbRead As DataTable = New DataTable
        Dim bnRet As Boolean = False
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strStatement As String = String.Empty
        Try

            'QueryListBase
            '基本情報
            'Language
            If CommonUtils.P_strLanName.Equals("Chinese") = True Then
                ' Any language name other than the three listed leaves the statement empty.
                strStatement = "CN"
            ElseIf CommonUtils.P_strLanName.Equals("Japanese") = True Then
                strStatement = "JP"
            ElseIf CommonUtils.P_strLanName.Equals("English") = True Then
                strStatement = "US"
            End If
            ' The requester entries are written even when there is no requester data, e.g. with
            ' the default structure passed by funcblnMSDSplusConvert.
            subWriteQueryList(wtWriter, C_TAB_LANGUAGE, C_VALUE_TRUE, strStatement)
            'QueryListClient'
            'R_会社名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_COMPANYNAME, C_VALUE_TRUE, struClient.会社名ローカル)
            'R_依頼者名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_NAME, C_VALUE_TRUE, struClient.依頼者名ローカル)
            'R_部署名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_POST_LOCAL, C_VALUE_TRUE, struClient.部署名ローカル)
            'R_役職（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_TITLE, C_VALUE_TRUE, struClient.役職ローカル)

            'R_番地（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_ADDRESS, C_VALUE_TRUE, struClient.番地ローカル)
            '市町村（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_CITY, C_VALUE_TRUE, struClient.市町村ローカル)
            '都道府県（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_STATEPROVINCE, C_VALUE_TRUE, struClient.都道府県ローカル)
            'コメント（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_R_COMMENT, C_VALUE_TRUE, struClient.コメントローカル)

            'QueryListPAC
            '発行者　会社名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_COMPANYNAME, C_VALUE_TRUE, struPublisher.会社名ローカル)
            '承認者名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_A_NAME, C_VALUE_TRUE, struConfirmer.承認者名ローカル)
            '承認者　部署名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_A_POST_LOCAL, C_VALUE_TRUE, struConfirmer.部署名ローカル)
            '承認者　役職（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_A_TITLE, C_VALUE_TRUE, struConfirmer.役職ローカル)
            '承認者　番地（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_A_ADDRESS, C_VALUE_TRUE, struConfirmer.番地ローカル)
            '承認者　市町村（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_A_CITY, C_VALUE_TRUE, struConfirmer.市町村ローカル)
            '承認者　都道府県（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_A_STATEPROVINCE, C_VALUE_TRUE, struConfirmer.都道府県ローカル)
            '発行者名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_NAME, C_VALUE_TRUE, struPublisher.発行者名ローカル)

            '　発行者　部署名（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_POST_LOCAL, C_VALUE_TRUE, struPublisher.部署名ローカル)
            '発行者　役職（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_TITLE, C_VALUE_TRUE, struPublisher.役職ローカル)
            '　発行者　コメント（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_COMMENT, C_VALUE_TRUE, struPublisher.コメントローカル)
            '　発行者　番地（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_ADDRESS, C_VALUE_TRUE, struPublisher.番地ローカル)
            '　発行者　市町村（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_CITY, C_VALUE_TRUE, struPublisher.市町村ローカル)
            '発行者　都道府県（ローカル言語）
            subWriteQueryList(wtWriter, C_TAB_P_STATEPROVINCE, C_VALUE_TRUE, struPublisher.都道府県ローカル)

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally

            CommonLog.Loggers.Out.Info("funcblnSetQueryListInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<成分情報設定>>
    '[ID]             : funcblnSetElementInfo 
    '[概要]           : 成分情報設定
    '[引数]           : String strXmlPath                   'XMLパス
    '                   DataTable dtbEle                   成分情報
    '                   String strMsg                      エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnSetElementInfo(ByVal strXmlPath As String _
                                                  , ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable _
                                                  , ByRef strErrMsg As String) As Boolean
        ' Reloads the file, removes every Substance directly under the first Product and inserts
        ' one Substance per row of dtbElementData through funcblnSetProductNode, then saves. An
        ' empty or Nothing table therefore leaves Product with no Substance at all.
        CommonLog.Loggers.Out.Info("funcblnSetElementInfo(String,DataRow,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList
        Dim xmlNodeList4 As XmlNodeList
        Dim nodeOld1 As XmlNode
        Dim eleProduct As XmlElement
        Dim nsmgr As XmlNamespaceManager
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strNameSpace As String = String.Empty
        Dim childlist As List(Of Xml.XmlNode)
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim OutEnc As Encoding = New UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing
        childlist = New List(Of Xml.XmlNode)
        Try
            'Load Xml
            xmlDoc.Load(strXmlPath)

            xmlNodeList2 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            strNameSpace = xmlNodeList2(0).Attributes(C_TAB_XMLNS).Value

            nsmgr = New XmlNamespaceManager(xmlDoc.NameTable)
            nsmgr.AddNamespace("ns", strNameSpace)

            ' Selected with the ns prefix because Product sits in the namespace declared on Main.
            xmlNodeList = xmlDoc.SelectNodes("//ns:Product", nsmgr)

            eleProduct = CType(xmlNodeList(0), XmlElement)
            ' Only direct Substance children are removed; the relative path ns:Substance does not
            ' reach deeper descendants.
            xmlNodeList4 = xmlNodeList(0).SelectNodes("ns:Substance", nsmgr)
            For Each nodeChild As XmlNode In xmlNodeList4
                eleProduct.RemoveChild(nodeChild)
            Next


            If funcblnSetProductNode(xmlDoc, eleProduct, dtbElementData, strErrMsg, strNameSpace) = True Then

            Else
                Return False
            End If

            ' The same Product and Main are put back at their own positions after the insertions.
            nodeOld1 = xmlNodeList2(0)

            xmlNodeList2(0).ReplaceChild(eleProduct, xmlNodeList(0))
            xmlDoc.ReplaceChild(nodeOld1, xmlNodeList2(0))


            'XMLファイルに書き込む
            sw = New StreamWriter(strXmlPath, False, OutEnc)
            xmlDoc.Save(sw)
            '後処理
            sw.Close()
            sw.Dispose()

            '書き込む
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "CE00159"
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetElementInfo(String,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function

    ''' <summary>
    ''' Like funcblnSetElementInfo but keeps the existing Substance elements: new ones go before the
    ''' first QueryList, so they follow those already in the file. Use this to append rows,
    ''' funcblnSetElementInfo to replace them all.
    ''' </summary>
    Public Shared Function funcblnAddElementInfo(ByVal strXmlPath As String _
                                                 , ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable _
                                                 , ByRef strErrMsg As String) As Boolean
        CommonLog.Loggers.Out.Info("funcblnAddElementInfo(String,DataRow,String) start")
        Dim bnRet As Boolean = False
        Dim xmlNodeList2 As XmlNodeList
        Dim xmlNodeList As XmlNodeList
        Dim eleProduct As XmlElement
        Dim nodeOld As Xml.XmlNode
        Dim nsmgr As XmlNamespaceManager
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strNameSpace As String = String.Empty

        Dim xmlDoc As XmlDocument = New XmlDocument

        Dim OutEnc As Encoding = New UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing
        Try
            xmlDoc.Load(strXmlPath)
            'Load Element

            xmlNodeList2 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            strNameSpace = xmlNodeList2(0).Attributes(C_TAB_XMLNS).Value

            nsmgr = New XmlNamespaceManager(xmlDoc.NameTable)
            nsmgr.AddNamespace("ns", strNameSpace)

            xmlNodeList = xmlDoc.SelectNodes("//ns:Product", nsmgr)

            eleProduct = CType(xmlNodeList(0), XmlElement)

            If funcblnSetProductNode(xmlDoc, eleProduct, dtbElementData, strErrMsg, strNameSpace) = True Then

            Else
                Return False
            End If

            ' Main is fetched again after the insertion; it is the same node, put back in its own
            ' place.
            xmlNodeList2 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            nodeOld = xmlNodeList2(0)
            xmlNodeList2(0).ReplaceChild(eleProduct, xmlNodeList(0))
            xmlDoc.ReplaceChild(nodeOld, xmlNodeList2(0))

            'XMLファイルに書き込む
            sw = New StreamWriter(strXmlPath, False, OutEnc)
            xmlDoc.Save(sw)
            '後処理
            sw.Close()
            sw.Dispose()

            '書き込む
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "CE00159"
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out.Info("funcblnAddElementInfo(String,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<ツール情報設定>>
    '[ID]             : funcblnSetToolInfo 
    '[概要]           : ツール情報設定
    '[引数]           : XmlTextWriter wtWriter     XML構造
    '                   String strMsg             エラーメッセージ
    '[戻り値]          : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetToolInfo(ByRef wtWriter As XmlTextWriter _
                                                , ByRef strMsg As String) As Boolean
        ' Writes ToolNameVersionID directly under Main with the identity from funcGetToolIDInfo
        ' and C_TOOLSYSTEM_NM as authority. When the lookup fails, the element stays open and
        ' False is returned, which stops funcblnWriteXml before it closes Main.
        CommonLog.Loggers.Out.Info("funcblnSetToolInfo(XmlTextWriter,String) start")
        Dim bnRet As Boolean = False
        Dim Toolname As String = String.Empty

        Try

            'ツール情報タグ開始
            wtWriter.WriteStartElement(C_TAB_TOOLNAMEVERSIONID)

            'ツールバージョンの取得
            If funcGetToolIDInfo(Toolname, strMsg) = True Then

            Else
                Return False
            End If

            'ツールバージョン
            wtWriter.WriteAttributeString(C_TAB_IDENTITY, Toolname)
            'バージョン
            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)
            'ツール情報タグー終了
            wtWriter.WriteEndElement()

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetToolInfo(XmlTextWriter,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<ツールバージョン情報の取得>>
    '[ID]             : funcGetToolIDInfo 
    '[概要]           : ツールバージョン情報の取得
    '[引数]           : String strToolInfo      ツールバージョン
    '                   String strMsg          エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcGetToolIDInfo(ByRef strToolInfo As String _
                                            , ByRef strMsg As String) As Boolean
        ' Builds the tool identity as a fixed tool literal and the newest VER_ALL from M_VERSION
        ' joined by @, so VER_ALL V gives literal@V. funcblnGetBaseInfo checks the first part
        ' against a fixed 12-character prefix, and funcblnGetProductInfo takes the second part as
        ' 統合バージョン. An empty version table gives CE00159 and leaves strToolInfo unchanged.
        CommonLog.Loggers.Out.Info("funcGetToolIDInfo(String,String) start")
        Dim bnRet As Boolean = False
        Dim dtbRead As DataTable = New DataTable
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strToolVer As List(Of String) = New List(Of String)
        Dim strRet As String = String.Empty
        Try

            sqlite0 = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite0.subOpenDB()
            '更新バージョンの取得
            sqlite0.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbRead)
            If dtbRead.Rows.Count <= 0 Then
                strMsg = "CE00159"
                bnRet = False
                Return False
            End If

            ' The first part is a fixed literal; only the second part changes with the database
            ' contents.
            strToolVer.Add("chemSHERPA-C1.06.00")
            strToolVer.Add(dtbRead.Rows(0)("VER_ALL").ToString)
            strRet = String.Join("@", strToolVer.ToArray)

            strToolInfo = strRet
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            If sqlite0 IsNot Nothing Then
                sqlite0.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcGetToolIDInfo(String,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<基本情報の取得>>
    '[ID]             : funcblnGetBaseInfo 
    '[概要]           : 基本情報の取得
    '[引数]           : String strXmlPath         XMLパス
    '                   struBaseInfo struBaseData 基本情報
    '                   String strMsg             エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnGetBaseInfo(ByVal strXmlPath As String _
                                            , ByRef struBaseData As struBaseInfo _
                                            , ByRef strMsg As String) As Boolean

        ' Reads the base information forward-only with XmlReader: Main, then BusinessInfo, then
        ' ToolNameVersionID, in document order, so the ReadToFollowing calls cannot be reordered.
        ' The first @-part of the tool identity must begin with a fixed 12-character prefix, else
        ' CE00040. The language flag is filled by funcblnGetQueryListInfo, and the result reaches
        ' struBaseData only on success.
        CommonLog.Loggers.Out.Info("funcblnGetBaseInfo(strXmlPath,struBaseInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xtw As XmlReader = Nothing
        Dim strFlg As String = String.Empty
        Dim strKey() As String
        Dim struBase As struBaseInfo
        struBase = New struBaseInfo
        Try
            struBase.subNew()
            xtw = XmlReader.Create(strXmlPath)

            '基本情報
            xtw.ReadToFollowing(C_TAB_MAIN)
            ' GetAttribute returns Nothing for an absent attribute, so missing versions come back
            ' as Nothing rather than as the String.Empty from subNew.
            struBase.スキーマバージョン = xtw.GetAttribute(C_TAB_SCHEMADATABASEVERSION)
            struBase.物質リストバージョン = xtw.GetAttribute(C_TAB_SUBSTANCEDATABASEVERSION)

            xtw.ReadToFollowing(C_TAB_BUSINESSINFO)
            struBase.フィールドロック = xtw.GetAttribute(C_TAB_FIELDLOCK)
            strFlg = xtw.GetAttribute(C_TAB_MODE)
            ' Distribute, or an empty or blank mode, gives flag "0"; Request/Reply gives "1"; any
            ' other mode leaves the flag empty from subNew.
            If C_FLG_DISTRIBUTE.Equals(strFlg) OrElse String.IsNullOrEmpty(strFlg.Trim) Then
                struBase.依頼者情報入力フラグ = "0"
            ElseIf C_FLG_REQUESTREPLY.Equals(strFlg) Then
                struBase.依頼者情報入力フラグ = "1"
            End If

            xtw.ReadToFollowing(C_TAB_TOOLNAMEVERSIONID)
            ' Only the first @-part is kept here; the database version after @ is read by
            ' funcblnGetProductInfo.
            strKey = Split(xtw.GetAttribute(C_TAB_IDENTITY), "@")
            struBase.ツールバージョンID = strKey(0)
            struBase.ツールバージョンAU = xtw.GetAttribute(C_TAB_AUTHORITY)
            ' A first part shorter than 12 characters is rejected before Substring is reached, so
            ' Substring never sees a short string.
            If IsNothing(struBase.ツールバージョンID) OrElse struBase.ツールバージョンID.Length < 12 OrElse _
                    struBase.ツールバージョンID.Substring(0, 12) <> "chemSHERPA-C" Then
                strMsg = "CE00040"
                Return False
            End If
            '言語リスト
            If funcblnGetQueryListInfo(strXmlPath, struBase, Nothing, Nothing, Nothing, Nothing, strMsg) = True Then
            Else
                ' Only struBase is filled by that call; the Nothing arguments are passed as
                ' temporary values, so whatever it assigns to them is discarded.
                Return False
            End If
            struBaseData = struBase
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            If xtw IsNot Nothing Then
                xtw.Close()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetBaseInfo(strXmlPath,struBaseInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<依頼者情報の取得>>
    '[ID]             : funcblnGetClientInfo 
    '[概要]           : 依頼者情報の取得
    '[引数]           : String strXmlPath            XMLパス
    '                   struClientInfo struClienteData 依頼者情報
    '                   String strMsg                 エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnGetClientInfo(ByVal strXmlPath As String _
                                             , ByRef struClienteData As struClientInfo _
                                             , ByRef strMsg As String) As Boolean
        ' Fills a requester structure: local-language fields first from the QueryLists, then the
        ' flag and English department from Request's packed comment. When the flag is "1", the
        ' English requester fields come from Request, its Contact and RequestCompany through
        ' XmlReader, and the IDs from RequestCompany's UniqueID through the DOM. The structure
        ' reaches struClienteData only on success.
        CommonLog.Loggers.Out.Info("funcblnGetClientInfo(String,struClientInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xtw As XmlReader = Nothing
        Dim XmlNodes As XmlNodeList
        Dim XmlNodes2 As XmlNodeList
        Dim XmlNodes3 As XmlNodeList
        Dim XmlNodes1 As XmlNodeList

        Dim nsmgr As XmlNamespaceManager
        Dim strFlg As String = String.Empty
        Dim struClient As struClientInfo
        Dim strNameSpace As String = String.Empty
        Dim strKey() As String
        struClient = New struClientInfo
        Dim xmlDoc As XmlDocument = New XmlDocument

        Dim nodeCurrent As XmlNode

        Try
            struClient.subNew()
            If funcblnGetQueryListInfo(strXmlPath, Nothing, Nothing, Nothing, struClient, Nothing, strMsg) = True Then
            Else
                Return False
            End If

            'start 依頼者情報入力フラグ
            xtw = XmlReader.Create(strXmlPath)
            xtw.ReadToFollowing(C_TAB_REQUEST)
            ' Splits the comment written by funcblnSetClientInfo, e.g. 1@Sales gives flag 1 and
            ' department Sales; with fewer than two parts both stay empty and the flag check below
            ' fails.
            strKey = Split(xtw.GetAttribute(C_TAB_COMMENT), "@")
            If strKey.Length > 1 Then
                struClient.依頼者情報入力フラグ = strKey(0)
                struClient.部署名英 = strKey(1)

            End If


            ' Only flag "1" triggers reading the English requester fields; otherwise only the
            ' QueryList values and the comment parts are returned.
            If "1".Equals(struClient.依頼者情報入力フラグ) Then


                xmlDoc.XmlResolver = Nothing
                ' The DOM is loaded only for the UniqueID, while the reader stays positioned on
                ' Request for the attribute reads below.
                xmlDoc.Load(strXmlPath)

                XmlNodes1 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
                strNameSpace = XmlNodes1(0).Attributes(C_TAB_XMLNS).Value

                nsmgr = New XmlNamespaceManager(xmlDoc.NameTable)
                nsmgr.AddNamespace("ns", strNameSpace)

                XmlNodes = xmlDoc.SelectNodes("//ns:BusinessInfo", nsmgr)
                XmlNodes2 = XmlNodes(0).SelectNodes("ns:Request", nsmgr)
                XmlNodes3 = XmlNodes2(0).SelectNodes("ns:RequestCompany", nsmgr)

                Dim xeleUnique As XmlNodeList = XmlNodes3(0).SelectNodes("ns:UniqueID", nsmgr)


                '依頼日
                struClient.依頼日 = xtw.GetAttribute(C_TAB_DATE)
                '整理番号
                struClient.整理番号 = xtw.GetAttribute(C_TAB_DOCID)
                '回答期限
                If xtw.GetAttribute(C_TAB_RESPONDBYDATE) IsNot Nothing Then
                    ' Read only when the attribute exists, since the writers omit it when 回答期限 is
                    ' empty; otherwise the String.Empty from subNew stays.
                    struClient.回答期限 = xtw.GetAttribute(C_TAB_RESPONDBYDATE)
                End If


                ' The first Contact after Request is Request's own, because Request precedes
                ' Response in BusinessInfo.
                xtw.ReadToFollowing(C_TAB_CONTACT)

                '依頼者名（英語）
                struClient.依頼者名英 = xtw.GetAttribute(C_TAB_NAME)
                '役職（英語）
                struClient.役職英 = xtw.GetAttribute(C_TAB_TITLE)
                'eメールアドレス
                struClient.emailアドレス = xtw.GetAttribute(C_TAB_EMAIL)
                '電話番号
                struClient.電話番号 = xtw.GetAttribute(C_TAB_PHONE)
                '内線番号
                struClient.内線番号 = xtw.GetAttribute(C_TAB_INTERNALADDRESS)
                '番地（英語）
                struClient.番地英 = xtw.GetAttribute(C_TAB_STREET)
                '市町村（英語）
                struClient.市町村英 = xtw.GetAttribute(C_TAB_CITY)
                '都道府県（英語）
                struClient.都道府県英 = xtw.GetAttribute(C_TAB_STATEPROVINCE)
                '国
                struClient.国 = xtw.GetAttribute(C_TAB_COUNTRY)
                '郵便番号
                struClient.郵便番号 = xtw.GetAttribute(C_TAB_POSTALCODE)
                'コメント（英語）
                struClient.コメント英 = xtw.GetAttribute(C_TAB_COMMENT)


                xtw.ReadToFollowing(C_TAB_REQUESTCOMPANY)

                '会社名（英語）
                struClient.会社名英 = xtw.GetAttribute(C_TAB_NAME)

                ' UniqueID exists only when at least one ID was written; when it does, both
                ' authority and identity must be present on it.
                If xeleUnique.Count > 0 Then
                    nodeCurrent = xeleUnique(0)
                    '機関ID
                    struClient.機関ID = nodeCurrent.Attributes(C_TAB_AUTHORITY).Value
                    '会社ID
                    struClient.会社ID = nodeCurrent.Attributes(C_TAB_IDENTITY).Value
                End If


            End If
            struClienteData = struClient
            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            If xtw IsNot Nothing Then
                xtw.Close()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetClientInfo(String,struClientInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<発行者・承認者情報の取得>>
    '[ID]             : funcblnGetPubAndConInfo 
    '[概要]           : 発行者・承認者情報の取得
    '[引数]           : String strXmlPath                    XMLパス
    '                   struPublisherInfo struPublisherData  発行者情報
    '                   struConfirmerInfo struConfirmerData  承認者情報
    '                   String strMsg                       エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnGetPubAndConInfo(ByVal strXmlPath As String _
                                             , ByRef struPublisherData As struPublisherInfo _
                                             , ByRef struConfirmerData As struConfirmerInfo _
                                             , ByRef strMsg As String) As Boolean

        ' Reads publisher and approver data from Response: date, docID and the three-part comment
        ' first, then Authorizer, Contact and SupplyCompany with forward-only ReadToFollowing in
        ' the order the writer produces them. The SupplyCompany UniqueID comes through the DOM and
        ' the local-language fields through funcblnGetQueryListInfo; both structures are handed
        ' back only on success.
        CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(String,struPublisherInfo,struConfirmerInfo,String) start")
        Dim bnRet As Boolean = False
        Dim xtw As XmlReader = Nothing
        Dim XmlNodes As XmlNodeList
        Dim XmlNodes1 As XmlNodeList
        Dim XmlNodes2 As XmlNodeList
        Dim XmlNodes3 As XmlNodeList
        Dim XmlNodes4 As XmlNodeList
        Dim nsmgr As XmlNamespaceManager
        Dim strNameSpace As String = String.Empty
        Dim strKey() As String
        Dim struPub As struPublisherInfo
        Dim struCon As struConfirmerInfo
        struPub = New struPublisherInfo
        struCon = New struConfirmerInfo
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim nodeCurrent As Xml.XmlNode

        Try
            struPub.subNew()
            struCon.subNew()
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(strXmlPath)

            XmlNodes2 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            strNameSpace = XmlNodes2(0).Attributes(C_TAB_XMLNS).Value

            nsmgr = New XmlNamespaceManager(xmlDoc.NameTable)
            nsmgr.AddNamespace("ns", strNameSpace)

            XmlNodes = xmlDoc.SelectNodes("//ns:BusinessInfo", nsmgr)
            ' BusinessInfo, Response and SupplyCompany must exist; indexing an empty result gives
            ' Nothing, and the next call on it ends in the catch with CE00159.
            XmlNodes1 = XmlNodes(0).SelectNodes("ns:Response", nsmgr)
            XmlNodes3 = XmlNodes1(0).SelectNodes("ns:SupplyCompany", nsmgr)
            XmlNodes4 = XmlNodes3(0).SelectNodes("ns:UniqueID", nsmgr)

            ' The reader is opened after the DOM load; both read the same file independently.
            xtw = XmlReader.Create(strXmlPath)
            xtw.ReadToFollowing(C_TAB_P_RESPONSE)


            struPub.作成日 = xtw.GetAttribute(C_TAB_DATE)
            struPub.整理番号 = xtw.GetAttribute(C_TAB_DOCID)
            strKey = Split(xtw.GetAttribute(C_TAB_COMMENT), "@")
            ' The comment is expected in three parts, e.g. Sales@QA@X gives the publisher
            ' department, approver department and approval date in that order.
            If strKey.Length > 1 Then
                struPub.部署名英 = strKey(0)
                struCon.部署名英 = strKey(1)
                struCon.承認日 = strKey(2)
            End If

            ' ReadToFollowing moves forward only, so Authorizer, Contact and SupplyCompany must
            ' appear in this order inside Response.
            xtw.ReadToFollowing(C_TAB_AUTHORIZER)
            struCon.承認者名英 = xtw.GetAttribute(C_TAB_NAME)
            struCon.役職英 = xtw.GetAttribute(C_TAB_TITLE)
            struCon.emailアドレス = xtw.GetAttribute(C_TAB_EMAIL)
            struCon.電話番号 = xtw.GetAttribute(C_TAB_PHONE)
            struCon.内線番号 = xtw.GetAttribute(C_TAB_INTERNALADDRESS)
            struCon.番地英 = xtw.GetAttribute(C_TAB_STREET)
            struCon.市町村英 = xtw.GetAttribute(C_TAB_CITY)
            struCon.都道府県英 = xtw.GetAttribute(C_TAB_STATEPROVINCE)
            struCon.国 = xtw.GetAttribute(C_TAB_COUNTRY)
            struCon.郵便番号 = xtw.GetAttribute(C_TAB_POSTALCODE)
            struCon.コメント英 = xtw.GetAttribute(C_TAB_COMMENT)

            xtw.ReadToFollowing(C_TAB_CONTACT)
            struPub.発行者英 = xtw.GetAttribute(C_TAB_NAME)
            struPub.役職英 = xtw.GetAttribute(C_TAB_TITLE)
            struPub.emailアドレス = xtw.GetAttribute(C_TAB_EMAIL)
            struPub.電話番号 = xtw.GetAttribute(C_TAB_PHONE)
            struPub.内線番号 = xtw.GetAttribute(C_TAB_INTERNALADDRESS)
            struPub.番地英 = xtw.GetAttribute(C_TAB_STREET)
            struPub.市町村英 = xtw.GetAttribute(C_TAB_CITY)
            struPub.都道府県英 = xtw.GetAttribute(C_TAB_STATEPROVINCE)
            struPub.国 = xtw.GetAttribute(C_TAB_COUNTRY)
            struPub.郵便番号 = xtw.GetAttribute(C_TAB_POSTALCODE)
            struPub.コメント英 = xtw.GetAttribute(C_TAB_COMMENT)

            xtw.ReadToFollowing(C_TAB_SUPPLYCOMPANY)
            struPub.会社名英 = xtw.GetAttribute(C_TAB_NAME)

            If XmlNodes4.Count > 0 Then
                nodeCurrent = XmlNodes4(0)
                struPub.機関ID = nodeCurrent.Attributes(C_TAB_AUTHORITY).Value
                struPub.会社ID = nodeCurrent.Attributes(C_TAB_IDENTITY).Value
            End If
            If funcblnGetQueryListInfo(strXmlPath, Nothing, struPub, struCon, Nothing, Nothing, strMsg) = True Then
            Else
                Return False
            End If
            struPublisherData = struPub
            struConfirmerData = struCon

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            If xtw IsNot Nothing Then
                xtw.Close()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(String,struPublisherInfo,struConfirmerInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<製品品番・製品名の取得>>
    '[ID]             : funcblnGetProductInfo 
    '[概要]           : 製品品番・製品名の取得
    '[引数]           : String strXmlPath                    XMLパス
    '                   DataRow drProductData               製品品番及び製品名
    '                   String strMsg                       エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnGetProductInfo(ByVal strXmlPath As String _
                                                , ByRef drProductData As CommonDataSet.C_ProductDataTableRow _
                                                , ByRef strMsg As String) As Boolean
        ' Rebuilds a product row from the first Product and ProductID, splitting Product's
        ' six-part comment by position. 統合バージョン comes from the second part of the
        ' ToolNameVersionID identity, read with a second reader opened from the start of the file.
        ' The row reaches drProductData only on success.
        CommonLog.Loggers.Out.Info("funcblnGetProductInfo(String,struPublisherInfo,String) start")
        Dim bnRet As Boolean = False
        Dim drProdute As CommonDataSet.C_ProductDataTableRow

        Dim dtbProduct As CommonDataSet.C_ProductDataTableDataTable = New CommonDataSet.C_ProductDataTableDataTable
        Dim xtw As XmlReader = Nothing
        Dim xtw2 As XmlReader = Nothing
        Dim strFlg As String = String.Empty
        Dim Commetnt As String()
        Dim strToolUni As String = String.Empty
        Try
            drProdute = dtbProduct.NewC_ProductDataTableRow

            xtw = XmlReader.Create(strXmlPath)
            '製品情報
            '　製品品番、製品名の取得
            xtw.ReadToFollowing(C_TAB_PRODUCT)

            With drProdute
                .シリーズ品名 = xtw.GetAttribute(C_TAB_PRODUCTFAMILYNAME)
                Commetnt = Nothing
                Commetnt = Split(xtw.GetAttribute(C_TAB_COMMENT), "@")

                ' Six parts are written by funcblnSetProductInfo, e.g. 2@@@@@ gives status 2 and
                ' five empty fields; a comment without @ leaves these fields unassigned.
                If Commetnt.Length > 1 Then
                    .成分情報入力状況 = Commetnt(0)
                    .成分情報確定日時 = Commetnt(1)
                    .取込XMLステータス = Commetnt(2)
                    .管理対象物質の含有有無 = Commetnt(3)
                    .改訂日 = Commetnt(4)
                    .メーカ名 = Commetnt(5)
                End If

                xtw.ReadToFollowing(C_TAB_PRODUCTID)

                .製品名 = xtw.GetAttribute(C_TAB_NAME)
                .製品品番 = xtw.GetAttribute(C_TAB_IDENTIFIER)
                .発行日 = xtw.GetAttribute(C_TAB_EFFECTIVEDATE)
                .改訂履歴 = xtw.GetAttribute(C_TAB_VERSION)
                .製品名依頼者情報 = xtw.GetAttribute(C_TAB_REQUESTERNAME)
                .製品品番依頼者情報 = xtw.GetAttribute(C_TAB_REQUESTERIDENTIFIER)

            End With

            ' A fresh reader starts from the top of the file, independent of where the first
            ' reader stopped.
            xtw2 = XmlReader.Create(strXmlPath)
            xtw2.ReadToFollowing(C_TAB_MAIN)
            xtw2.ReadToFollowing(C_TAB_BUSINESSINFO)
            xtw2.ReadToFollowing(C_TAB_TOOLNAMEVERSIONID)
            Commetnt = Split(xtw2.GetAttribute(C_TAB_IDENTITY), "@")
            If Commetnt.Length > 1 Then
                drProdute.統合バージョン = Commetnt(1)
            End If

            If funcblnGetQueryListInfo(strXmlPath, Nothing, Nothing, Nothing, Nothing, drProdute, strMsg) = True Then
            Else
                Return False
            End If


            ' The QueryList pass assigns nothing to the row, since the product identities have
            ' empty branches, so the row is returned as read above.
            drProductData = drProdute

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally
            If xtw IsNot Nothing Then
                xtw.Close()
            End If
            If xtw2 IsNot Nothing Then
                xtw2.Close()
            End If

            CommonLog.Loggers.Out.Info("funcblnGetProductInfo(String,struPublisherInfo,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容>>
    '[ID]             : funcblnGetQueryListInfo 
    '[概要]           : 問い合わせ内容の取得
    '[引数]           : String strXmlPath                    XMLパス
    '                   struBaseInfo struBaseData 基本情報
    '                   struPublisherInfo struPublisherData 発行者情報
    '                   struConfirmerInfo struConfirmerData 承認者情報
    '                   struClientInfo struClientData       依頼者情報
    '                   DataRow drProductData      製品品番及び製品名
    '                   String strMsg                       エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnGetQueryListInfo(ByVal strXmlPath As String _
                                                 , ByRef struBaseData As struBaseInfo _
                                                 , ByRef struPublisherData As struPublisherInfo _
                                                 , ByRef struConfirmerData As struConfirmerInfo _
                                                 , ByRef struClientData As struClientInfo _
                                                 , ByRef drProductData As CommonDataSet.C_ProductDataTableRow _
                                                 , ByRef strMsg As String) As Boolean
        Dim XmlNodes As XmlNodeList
        ' Loads the file and, for each QueryList anywhere in it, copies the statement of its first
        ' child Query into the field that matches its identity. Callers pass Nothing for the
        ' structures they do not need; those arguments become temporary values, so their
        ' assignments are discarded. Identities without a branch, or with an empty branch, are
        ' ignored. A QueryList without identity, or whose first child lacks statement, ends in the
        ' catch with CE00159.
        CommonLog.Loggers.Out.Info("funcblnGetQueryListInfo(strXmlPath,struBaseData,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) start")
        Dim bnRet As Boolean = False
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim strFlg As String = String.Empty
        Dim strItemName As String = String.Empty
        Dim strNameSpace As String = String.Empty
        Dim strStatement As String = String.Empty
        Try
            ' No XmlResolver, so no external resources referenced by the file are fetched while
            ' loading.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(strXmlPath)

            XmlNodes = xmlDoc.GetElementsByTagName(C_TAB_QUERYLIST)

            ' Every QueryList in the document is visited, not only those under Product; a later
            ' duplicate identity overwrites the earlier value.
            For Each nodeCurrent As XmlNode In XmlNodes

                Dim strNode As String = nodeCurrent.Attributes(C_TAB_IDENTITY).Value
                If strNode = C_TAB_ALLVERSION Then

                ElseIf strNode = C_TAB_LANGUAGE Then

                    ' language holds the CN, JP or US code written by funcblnSetQueryListInfo or
                    ' funcblnSetQueryListBase.
                    struBaseData.言語フラグ = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    'end 言語フラグ
                ElseIf strNode = C_TAB_REQUEST_FLG Then
                    '依頼者情報入力フラグ

                    'start 依頼者情報
                ElseIf strNode = C_TAB_R_COMPANYNAME Then
                    '会社名（ローカル言語）
                    struClientData.会社名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                ElseIf strNode = C_TAB_R_NAME Then
                    '依頼者名（ローカル言語）
                    struClientData.依頼者名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_R_POST_ENG Then
                    '部署名（英語）

                ElseIf strNode = C_TAB_R_POST_LOCAL Then
                    '部署名（ローカル言語）
                    struClientData.部署名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_R_TITLE Then
                    '役職（ローカル言語）
                    struClientData.役職ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_R_AREA Then
                    'エリア
                ElseIf strNode = C_TAB_R_NOTIFICATION Then
                    '伝達事項

                ElseIf strNode = C_TAB_R_ADDRESS Then
                    '番地（ローカル言語）
                    struClientData.番地ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_R_CITY Then
                    '市町村（ローカル言語）
                    struClientData.市町村ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_R_STATEPROVINCE Then
                    '都道府県（ローカル言語）
                    struClientData.都道府県ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_R_COMMENT Then
                    'コメント（ローカル言語）
                    struClientData.コメントローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    'end 依頼者情報

                    'start 発行者情報

                ElseIf strNode = C_TAB_P_COMPANYNAME Then
                    '会社名（ローカル言語）
                    struPublisherData.会社名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_A_DATE Then
                    '承認日付
                ElseIf strNode = C_TAB_A_NAME Then
                    '承認者名（ローカル言語）
                    struConfirmerData.承認者名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                ElseIf strNode = C_TAB_A_POST_ENG Then
                    '承認者部署英文
                ElseIf strNode = C_TAB_A_POST_LOCAL Then
                    '　承認者　部署名（ローカル言語）
                    struConfirmerData.部署名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                ElseIf strNode = C_TAB_A_TITLE Then
                    '承認者　役職（ローカル言語）
                    struConfirmerData.役職ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_A_ADDRESS Then
                    '承認者　番地（ローカル言語）
                    struConfirmerData.番地ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_A_CITY Then
                    '承認者　市町村（ローカル言語）
                    struConfirmerData.市町村ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_A_STATEPROVINCE Then
                    '承認者　都道府県（ローカル言語）
                    struConfirmerData.都道府県ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_A_COMMENT Then
                    '承認者　コメント（ローカル言語）

                ElseIf strNode = C_TAB_P_NAME Then
                    '発行者名（ローカル言語）
                    struPublisherData.発行者名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                ElseIf strNode = C_TAB_P_POST_ENG Then
                    ' 発行者　部署名（英語）
                ElseIf strNode = C_TAB_P_POST_LOCAL Then

                    '　発行者　部署名（ローカル言語）
                    struPublisherData.部署名ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                ElseIf strNode = C_TAB_P_TITLE Then
                    '　発行者　役職（ローカル言語）
                    struPublisherData.役職ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value
                ElseIf strNode = C_TAB_P_COMMENT Then
                    '発行者　コメント（ローカル言語）
                    struPublisherData.コメントローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_P_AREA Then
                    '発行者　エリア

                ElseIf strNode = C_TAB_P_ADDRESS Then
                    '発行者　番地（ローカル言語）
                    struPublisherData.番地ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_P_CITY Then
                    '発行者　市町村（ローカル言語）
                    struPublisherData.市町村ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_P_STATEPROVINCE Then
                    '発行者　都道府県（ローカル言語）
                    struPublisherData.都道府県ローカル = nodeCurrent.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strNode = C_TAB_MAKERNAME Then
                    'メーカー名（ローカル言語）

                ElseIf strNode = C_TAB_PRODUCTSTATUS Then
                    '状根拠

                ElseIf strNode = C_TAB_PRODUCTCOMPSTATUS Then
                    '状根拠

                ElseIf strNode = C_TAB_DECISIONINGDATE Then
                    '状根拠
                ElseIf strNode = C_TAB_REVISIONDATE Then
                    '改訂日

                    'end 製品情報
                ElseIf strNode = C_TAB_DECLARATIONSUBSTANCE Then
                    '目標対象物質含有宣言※

                End If

            Next

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally

            CommonLog.Loggers.Out.Info("funcblnGetQueryListInfo(strXmlPath,struBaseData,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
    '--------------------------------------------------------------------------------------------------
    '<<成分情報取得>>
    '[ID]             : funcblnGetElementInfo 
    '[概要]           : 成分情報取得
    '[引数]           : String strXmlPath                    XMLパス
    '                   DataTable dtbElementData             成分情報
    '                   String strMsg                       エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Public Shared Function funcblnGetElementInfo(ByVal strXmlPath As String _
                                               , ByRef dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable _
                                               , ByRef strMsg As String) As Boolean
        ' Reads the Substance elements directly under the first Product into ingredient rows and
        ' merges them into dtbElementData. Each Substance needs a name, a comment, a UniqueID and
        ' a MassPercent; a missing one ends in the catch with CE00159. M_SUBSTANCE is loaded on
        ' the first non-empty CAS, and an empty result gives CE00159.
        CommonLog.Loggers.Out.Info("funcblnGetElementInfo(String,DataTable,String) start")
        Dim bnRet As Boolean = False
        Dim drRead As CommonDataSet.IngredientInfoDataTableRow
        Dim dtbelement As CommonDataSet.IngredientInfoDataTableDataTable

        Dim XmlNodes As XmlNodeList
        Dim XmlNodes2 As XmlNodeList
        Dim XmlNodes3 As XmlNodeList
        Dim drSub() As DataRow
        Dim strStatement As String = String.Empty
        Dim CASConvert As String = String.Empty
        Dim CASConvert2 As String = String.Empty
        Dim NAMEConvert As String = String.Empty
        Dim NAMEConvert2 As String = String.Empty

        Dim NodeCurrent As XmlNode
        Dim nsmgr As XmlNamespaceManager
        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strNameSpace As String = String.Empty
        Dim CasNo As String = String.Empty
        Dim CasName As String = String.Empty
        Dim CasName2 As String = String.Empty
        Dim CasNo2 As String = String.Empty
        Dim strUniqueID As String = String.Empty

        Dim dtbSubstance As DataTable = New DataTable
        Dim dtbsub1 As DataTable = New DataTable
        Dim dtbsub2 As DataTable = New DataTable
        Dim dtbsub3 As DataTable = New DataTable

        dtbelement = New CommonDataSet.IngredientInfoDataTableDataTable
        sqlite0 = Nothing
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim strRegAbb As String = String.Empty

        Dim intRowNo As Integer = 0
        Dim intLanRowNo As Integer = 0
        Dim intUseRowNo As Integer = 0
        Dim blnsub As Boolean = False
        Try
            ' Opened before the file is loaded and closed in Finally on every exit.
            sqlite0 = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite0.subOpenDB()

            ' One row object is reused for every Substance; Rows.Add(ItemArray) copies its current
            ' values into a new row each time.
            drRead = dtbelement.NewIngredientInfoDataTableRow

            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(strXmlPath)
            'Load Element

            XmlNodes3 = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            strNameSpace = XmlNodes3(0).Attributes(C_TAB_XMLNS).Value

            nsmgr = New XmlNamespaceManager(xmlDoc.NameTable)
            nsmgr.AddNamespace("ns", strNameSpace)

            XmlNodes = xmlDoc.SelectNodes("//ns:Product", nsmgr)
            ' Only Substance elements directly under the first Product are read, in document
            ' order.
            XmlNodes2 = XmlNodes(0).SelectNodes("ns:Substance", nsmgr)
            For Each Node As XmlNode In XmlNodes2

                CasName = String.Empty
                CasNo = String.Empty


                With drRead
                    CasName = Node.Attributes(C_TAB_NAME).Value
                    '物質コメント
                    Dim Comment As String = Node.Attributes(C_TAB_COMMENT).Value
                    ' The comment written by funcblnSetProductNode, e.g. abc@1 gives comment abc
                    ' and 任意報告物質該当 True. Any other number of parts clears both values and sets
                    ' blnsub.
                    Dim eles() As String = Comment.Split("@"c)
                    If eles.Length = 2 Then
                        .物質コメント = eles(0)

                        If "1".Equals(eles(1)) Then
                            .任意報告物質該当 = True
                        ElseIf "0".Equals(eles(1)) Then
                            .任意報告物質該当 = False
                        End If
                    Else
                        blnsub = True
                        .物質コメント = String.Empty
                        .任意報告物質該当 = False
                    End If
                    NodeCurrent = Node.SelectNodes("ns:UniqueID", nsmgr)(0)
                    ' The UniqueID identity is the CAS number written by funcblnSetProductNode;
                    ' only the first UniqueID is read.
                    CasNo = NodeCurrent.Attributes(C_TAB_IDENTITY).Value
                    .CAS番号 = CasNo
                    '変換テーブル　物質情報
                    If Not String.IsNullOrEmpty(CasNo) Then
                        If dtbSubstance.Rows.Count <= 0 Then
                            sqlite0.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                            If dtbSubstance.Rows.Count <= 0 Then
                                strMsg = "CE00159"
                                Return False
                            End If
                        End If
                        ' A CAS found in M_SUBSTANCE replaces the name attribute with the English
                        ' name, whatever the UI language; otherwise the name from the file stays.
                        drSub = dtbSubstance.Select("CHEMICAL_CD = '" & CasNo & "'")
                        If drSub.Length > 0 Then

                            CasName = drSub(0).Item(C_SUBSTANCE_NME).ToString
                        End If
                    End If
                    .物質群 = CasName

                    NodeCurrent = Node.SelectNodes("ns:MassPercent", nsmgr)(0)
                    ' massPercent of the first MassPercent is converted with 1 as the second
                    ' argument, while funcblnSetProductNode writes it with 2.
                    .含有率 = CommonUtils.convertDecimalNumber(NodeCurrent.Attributes(C_TAB_VALMASSPERCENT).Value, 1)
                    dtbelement.Rows.Add(drRead.ItemArray)

                End With
            Next

            ' A lone Substance row is replaced by an empty new row when any comment failed to
            ' split into two parts; with two or more rows nothing is reset.
            If dtbelement.Rows.Count = 1 Then
                If blnsub Then
                    dtbelement.Rows(0).ItemArray = dtbelement.NewIngredientInfoDataTableRow.ItemArray
                End If
            End If

            ' Rows merge into the caller's table; MissingSchemaAction.Ignore drops columns the
            ' target lacks.
            dtbElementData.Merge(dtbelement, True, MissingSchemaAction.Ignore)

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "CE00159"
            Return False
        Finally

            If sqlite0 IsNot Nothing Then
                sqlite0.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetElementInfo(String,DataTable,String) end Return =" & bnRet)
        End Try

        Return bnRet

    End Function
#Region "プライベート用処理"

    '--------------------------------------------------------------------------------------------------
    '<<成分情報設定>>
    '[ID]             : funcblnSetProductNode 
    '[概要]           : 成分情報設定
    '[引数]           : XmlDocument xmlDoc                 XML文書
    '                   XmlElement eleProductData         製品情報ノード
    '                   DataTable dtbElementData          成分情報データテーブル
    '                   String strErrMsg                  エラーメッセージ
    '[戻り値]         : Boolean   True:設定OK False:設定NG
    '--------------------------------------------------------------------------------------------------
    Private Shared Function funcblnSetProductNode(ByRef xmlDoc As XmlDocument _
                                                , ByRef eleProductData As XmlElement _
                                                , ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable _
                                                , ByRef strErrMsg As String _
                                                , Optional ByVal strNameSpace As String = "") As Boolean
        ' Builds one Substance element per row of dtbElementData and inserts each before the first
        ' QueryList of eleProductData, so substances come after ProductID and before the
        ' QueryLists, in table order. With no QueryList, InsertBefore with Nothing appends at the
        ' end. An empty or Nothing table changes nothing and opens no connection.
        CommonLog.Loggers.Out.Info("funcblnSetProductNode(XmlDocument,XmlElement,DataTable,String,String) start")
        Dim bnRet As Boolean = False

        Dim intRowNo As Integer = 0

        Dim eleSubstance As XmlElement

        Dim eleMassPercent As XmlElement

        Dim eleUnique As XmlElement

        Dim nodeQueryList As XmlNode

        Dim sqlite0 As SQLiteDBHelper = Nothing
        Dim strToolLangCode As String = String.Empty
        Dim strCasNo As String = String.Empty
        Dim strName As String = String.Empty
        Dim strTFlg As String = String.Empty
        Dim strFormKbn As String = String.Empty
        Dim strOuKbn As String = String.Empty
        Dim strNameSpace1 As String = String.Empty
        Dim dtbUseId As DataTable = New DataTable
        Dim dtbSubstance As DataTable = New DataTable
        Dim drSubstance() As DataRow
        Dim dtbDetailSub As DataTable = New DataTable

        Try

            'Get Query Node
            nodeQueryList = eleProductData.GetElementsByTagName(C_TAB_QUERYLIST)(0)

            ' nodeQueryList is fixed before the loop, so each new Substance lands after those
            ' inserted before it and after any Substance already in the file.
            If dtbElementData IsNot Nothing AndAlso dtbElementData.Rows.Count > 0 Then

                sqlite0 = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                sqlite0.subOpenDB()

                For Each row As CommonDataSet.IngredientInfoDataTableRow In dtbElementData
                    With row
                        ' strNameSpace must be the file's namespace; an element created with the
                        ' default empty string would serialise with an empty xmlns under Main's
                        ' default namespace.
                        eleSubstance = xmlDoc.CreateElement(C_TAB_SUBSTANCE, strNameSpace)
                        ' M_SUBSTANCE is loaded once, on the first row; an empty result fails with
                        ' CE10001 before any element is inserted.
                        If dtbSubstance.Rows.Count <= 0 Then
                            sqlite0.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                            If dtbSubstance.Rows.Count <= 0 Then
                                strErrMsg = "CE10001"
                                Return False
                            End If
                        End If
                        ' Name attribute: the English substance name when the CAS matches
                        ' CHEMICAL_CD, else 物質群 as stored in the row.
                        drSubstance = dtbSubstance.Select("CHEMICAL_CD = '" & .CAS番号 & "'")
                        If drSubstance.Length > 0 Then
                            subCreateAttribute(eleSubstance, C_TAB_NAME, drSubstance(0).Item(C_SUBSTANCE_NME).ToString)
                        Else
                            subCreateAttribute(eleSubstance, C_TAB_NAME, .物質群)
                        End If

                        ' Packs the comment and the flag, e.g. comment abc with 任意報告物質該当 True
                        ' gives abc@1 and with False abc@0; funcblnGetElementInfo splits it back.
                        subCreateAttribute(eleSubstance, C_TAB_COMMENT, .物質コメント & "@" & IIf(.任意報告物質該当, C_NUM_1, C_CLIENT_N).ToString)

                        eleMassPercent = xmlDoc.CreateElement(C_TAB_MASSPERCENT, strNameSpace)
                        ' 含有率 is formatted by CommonUtils.convertDecimalNumber with 2 as the
                        ' second argument.
                        subCreateAttribute(eleMassPercent, C_TAB_VALMASSPERCENT, CommonUtils.convertDecimalNumber(.含有率, 2))
                        eleSubstance.AppendChild(eleMassPercent)

                        eleUnique = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        ' The CAS number becomes the UniqueID identity with C_CAS as authority;
                        ' funcblnGetElementInfo reads the identity back as the CAS.
                        subCreateAttribute(eleUnique, C_TAB_IDENTITY, .CAS番号)
                        subCreateAttribute(eleUnique, C_TAB_AUTHORITY, C_CAS)
                        eleSubstance.AppendChild(eleUnique)

                    End With
                    eleProductData.InsertBefore(eleSubstance, nodeQueryList)
                Next

            End If

            bnRet = True
            Return True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "CE00159"
            Return False
        Finally
            If sqlite0 IsNot Nothing Then
                sqlite0.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetProductNode(XmlDocument,XmlElement,DataTable,String,String) end Return =" & bnRet)
        End Try

        Return bnRet
    End Function
    '--------------------------------------------------------------------------------------------------
    '<<問い合わせ内容設定>>
    '[ID]             : subWriteQueryList 
    '[概要]           : 問い合わせ内容設定
    '[引数]           : XmlTextWriter wtWriter      XML構造
    '                   String strIdentify       問い合わせ項目
    '                   String strResponse       返信フラグ
    '                   String strStatement      言語ID
    '[戻り値]          : なし
    '--------------------------------------------------------------------------------------------------
    Private Shared Sub subWriteQueryList(ByRef wtWriter As XmlTextWriter _
                                        , ByVal strIdentify As String _
                                        , ByVal strResponse As String _
                                        , ByVal strStatement As String)

        ' Writes one self-contained QueryList with a single Query child, e.g. R_name with value X
        ' gives QueryList identity R_name holding Query statement X response true. Both elements
        ' are closed again, so the caller's open element is unchanged.
        wtWriter.WriteStartElement(C_TAB_QUERYLIST)
        wtWriter.WriteAttributeString(C_TAB_IDENTITY, strIdentify)
        wtWriter.WriteStartElement(C_TAB_QUERY)
        wtWriter.WriteAttributeString(C_TAB_STATEMENT, strStatement)
        wtWriter.WriteAttributeString(C_TAB_RESPONSE, strResponse)
        wtWriter.WriteEndElement()

        wtWriter.WriteEndElement()
    End Sub

    Private Shared Sub subSetErrInfo(ByVal strRowIdx As String _
                                   , ByVal strFormName As String _
                                   , ByVal strItem As String _
                                   , ByVal strErrCode As String _
                                   , Optional ByVal strLan As String = "" _
                                   , Optional ByVal strItemID As String = "" _
                                   , Optional ByVal intColumnNo As Integer = -1 _
                                   , Optional ByVal intRowNo As Integer = -1)
        ' Adds one warning row to the shared dtbErrInfo. The type text comes from the WARN message
        ' and the error text from strErrCode; screen and item names are translated by
        ' clsLanManager according to strFormName. C_BasicInfo, C_PublishAuthorizerInfo and
        ' C_IngredientInfo get extra details, and any other form name gets only row index, type,
        ' error text and FormID.
        Dim drNew As CommonDataSet.ErrorDataTableRow
        Dim strMsg_id As String = String.Empty

        Dim strWARN As String = String.Empty
        Dim strTmp As String = String.Empty
        Dim SheetRegulationName As String = String.Empty

        drNew = dtbErrInfo.NewErrorDataTableRow
        CommonUtils.P_FuncMsgGet("WARN", strWARN)


        drNew.種別 = strWARN

        drNew.行番号 = strRowIdx
        If "C_BasicInfo".Equals(strFormName) Then
            drNew.画面名 = clsLanManager.funcstrTranslatestr("C_BasicInfo", "lbl_Title2", String.Empty)
            ' -1 is the not-given default, so column and row are set only when the caller passes
            ' them.
            If intColumnNo <> -1 Then
                drNew.ColumnNo = intColumnNo
            End If
            If intRowNo <> -1 Then
                drNew.RowNo = intRowNo
            End If

            drNew.項目ID = strItemID
            If Not String.IsNullOrEmpty(strLan) Then

                ' strLan is a key translated under C_BasicInfo and appended directly to the
                ' translated item name.
                strTmp = clsLanManager.funcstrTranslatestr("C_BasicInfo", strLan, String.Empty)
            End If
            SheetRegulationName = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) & strTmp
            ' For the C_COLNO_AMENDMENTHISTRY column, half- and full-width spaces are removed, so
            ' a translated name with spaces between its words becomes one run.
            If intColumnNo = C_COLNO_AMENDMENTHISTRY Then
                SheetRegulationName = SheetRegulationName.Replace(C_SPACE, String.Empty)
                SheetRegulationName = SheetRegulationName.Replace(C_SPACEALL, String.Empty)
            End If
            drNew.項目名 = SheetRegulationName

        ElseIf "C_PublishAuthorizerInfo".Equals(strFormName) Then
            drNew.画面名 = clsLanManager.funcstrTranslatestr("C_PublishAuthorizerInfo", "lbl_Title2", String.Empty)
            drNew.項目ID = strItemID
            If Not String.IsNullOrEmpty(strLan) Then

                strTmp = clsLanManager.funcstrTranslatestr("C_BasicInfo", strLan, String.Empty)
            End If
            drNew.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) & strTmp
        ElseIf "C_IngredientInfo".Equals(strFormName) Then
            drNew.画面名 = clsLanManager.funcstrTranslatestr("C_IngredientInfo", "lbl_Title2", String.Empty)
            ' Ingredient errors put the translated strLan inside the bracket characters supplied
            ' by CommonUtils after the item name.
            strTmp = CommonUtils.P_FuncLeftBrackets() & clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) & CommonUtils.P_FuncRightBrackets()


            drNew.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) & strTmp

        End If
        CommonUtils.P_FuncMsgGet(strErrCode, strMsg_id)

        drNew.エラー内容 = strMsg_id

        drNew.FormID = strFormName
        ' Rows.Add(ItemArray) adds a copy; drNew itself is never attached to the table.
        dtbErrInfo.Rows.Add(drNew.ItemArray)
    End Sub
    '--------------------------------------------------------------------------------------------------
    '<<エレメント属性設定>>
    '[ID]             : subCreateAttribute 
    '[概要]           : エレメント属性設定
    '[引数]           : XmlElement nodEdit         要素
    '                   String strAttributeName   属性名
    '                   String strvalue           属性値
    '[戻り値]          : なし
    '--------------------------------------------------------------------------------------------------
    Private Shared Sub subCreateAttribute(ByRef nodEdit As XmlElement, ByVal strAttributeName As String, ByVal strvalue As String)

        ' Creates the attribute from the element's own document and sets it through SetNamedItem,
        ' which replaces an existing attribute of the same name instead of adding a second one.
        Dim objAttr As XmlAttribute = Nothing
        Dim objXmlDoc As XmlDocument = nodEdit.OwnerDocument

        objAttr = objXmlDoc.CreateAttribute(strAttributeName)
        objAttr.Value = strvalue
        nodEdit.Attributes.SetNamedItem(objAttr)

    End Sub

#End Region

#End Region

End Class
