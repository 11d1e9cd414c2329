''' <summary>
''' Holds the shared constants used across the program: status codes (0 for success, -1 for error,
''' typed Short), INI file, section and key names, language names and codes, log4net logger names
''' and levels, screen label and button keys, and message ID strings. Most members are Const, so
''' their values are fixed at compile time and copied into each assembly that references them, and
''' those assemblies must be rebuilt after a value changes. The Shared fields are mutable
''' process-wide state, initialised when the class is first used. strInvalidChars builds a regex
''' character class by backslash-escaping every non-word character in its list, so '-' becomes '\-'
''' and cannot form a range.
''' </summary>
Public Class ComCConstDORTELOR

#Region "定数定義"

    ''' <summary>
    ''' 処理ステータス(正常終了)
    ''' </summary>
    ''' <remarks>@Integer</remarks>
    Public Const C_TRUE As Short = 0

    ''' <summary>
    ''' 処理ステータス(エラー発生)
    ''' </summary>
    ''' <remarks>@Integer</remarks>
    Public Const C_FALSE As Short = -1

    ''' <summary>
    ''' IECアプリケーション名
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_DORTELOR As String = "DORTELOR"

    ''' <summary>
    ''' 物質管理(化学)
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_CHEMICAL As String = "Chemical"

    ''' <summary>
    ''' 起動時情報(INIファイル)
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_IEC_INIFILE As String = C_CHEMICAL & ".INI"

    ''' <summary>
    ''' 中国語言語設定ファイル
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_LAN_CH_FILE_NAME As String = C_CHEMICAL & "_chn" & ".ini"

    ''' <summary>
    ''' 日文言語設定ファイル
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_LAN_JP_FILE_NAME As String = C_CHEMICAL & "_jpn" & ".ini"

    ''' <summary>
    ''' 英文言語設定ファイル
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_LAN_EN_FILE_NAME As String = C_CHEMICAL & "_eng" & ".ini"

    ''' <summary>
    ''' ログ設定ファイル名(log4net)
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_LOG_SET_NAME As String = "log4net" & ".config"

    ''' <summary>
    ''' 新規調剤取出フォーム
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_P_DEVELOPSFORM As String = "C_P_" & "DevelopsForm" & ".ini"
    ''' <summary>
    ''' Same naming pattern as C_P_DEVELOPSFORM with an A prefix; the concatenation is folded at
    ''' compile time into "C_A_DevelopsForm.ini".
    ''' </summary>
    Public Const C_A_DEVELOPSFORM As String = "C_A_" & "DevelopsForm" & ".ini"
    ''' <summary>
    ''' C prefix variant, giving "C_C_DevelopsForm.ini"; the A and C prefixes are the same leading
    ''' letters used by the form names and Excel template file names further down.
    ''' </summary>
    Public Const C_C_DEVELOPSFORM As String = "C_C_" & "DevelopsForm" & ".ini"

    ''' <summary>
    ''' 共通 - Controlセクション
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_CTRL As String = "Control"

    ''' <summary>
    ''' 共通 - Controlセクション - 実行モードキー
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_EXECUTE_MODE As String = "ExecuteMode"

    ''' <summary>
    ''' 共通 - ConnectionInfoセクション
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_DBCONF As String = "ConnectionInfo"

    ''' <summary>
    ''' 共通 - ConnectionInfoセクション - 接続先データベース名キー
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_DB_NAME As String = "DbName"

    ''' <summary>
    ''' 共通 - LangInfoセクション
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_LANGEFILE As String = "LangInfo"

    ''' <summary>
    ''' 共通 - LangInfoセクション - 言語名キー
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_LAN_NAME As String = "LangChice"

    ''' <summary>
    ''' 言語ファイル - MESSAGEセクション
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_MSG As String = "MESSAGE"

    ''' <summary>
    ''' FunctionIDセクション
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_FUNCTION_ID As String = "FunctionID"

    ''' <summary>
    ''' FunctionIDセクション - DORTELOR01キー
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_FUNCTION_ID_DORTELOR01 As String = "DORTELOR01"

    ''' <summary>
    ''' XML検証チェック セクション/キー
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_XMLVALIDATIONCHK As String = "XMLValidationChk"
    ''' <summary>
    ''' Section and key carry the same text, so this pair addresses an entry named XMLValidationChk
    ''' inside a section also named XMLValidationChk; changing one constant without the other breaks
    ''' that pairing.
    ''' </summary>
    Public Const C_KEY_XMLVALIDATIONCHK As String = "XMLValidationChk"

    ''' <summary>
    ''' 法規種類 セクション/キー
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_REGULATION_TYPE_01 As String = "REGULATION_TYPE_01"
    ''' <summary>
    ''' From 01 to 09, each section constant and its key constant hold the identical string. For
    ''' example, section REGULATION_TYPE_03 goes with key REGULATION_TYPE_03, and a tenth type would
    ''' follow the same two-constant pattern.
    ''' </summary>
    Public Const C_KEY_REGULATION_TYPE_01 As String = "REGULATION_TYPE_01"
    Public Const C_SEC_REGULATION_TYPE_02 As String = "REGULATION_TYPE_02"
    Public Const C_KEY_REGULATION_TYPE_02 As String = "REGULATION_TYPE_02"
    Public Const C_SEC_REGULATION_TYPE_03 As String = "REGULATION_TYPE_03"
    Public Const C_KEY_REGULATION_TYPE_03 As String = "REGULATION_TYPE_03"
    Public Const C_SEC_REGULATION_TYPE_04 As String = "REGULATION_TYPE_04"
    Public Const C_KEY_REGULATION_TYPE_04 As String = "REGULATION_TYPE_04"
    Public Const C_SEC_REGULATION_TYPE_05 As String = "REGULATION_TYPE_05"
    Public Const C_KEY_REGULATION_TYPE_05 As String = "REGULATION_TYPE_05"
    Public Const C_SEC_REGULATION_TYPE_06 As String = "REGULATION_TYPE_06"
    Public Const C_KEY_REGULATION_TYPE_06 As String = "REGULATION_TYPE_06"
    Public Const C_SEC_REGULATION_TYPE_07 As String = "REGULATION_TYPE_07"
    Public Const C_KEY_REGULATION_TYPE_07 As String = "REGULATION_TYPE_07"
    Public Const C_SEC_REGULATION_TYPE_08 As String = "REGULATION_TYPE_08"
    Public Const C_KEY_REGULATION_TYPE_08 As String = "REGULATION_TYPE_08"
    Public Const C_SEC_REGULATION_TYPE_09 As String = "REGULATION_TYPE_09"
    Public Const C_KEY_REGULATION_TYPE_09 As String = "REGULATION_TYPE_09"

    ''' <summary>
    ''' XMLスキーマファイル名
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_IEC_XSD_NAME As String = "IEC62474_Schema_X6.01_20150408.xsd"
    ''' <summary>
    ''' Companion schema file name to the IEC schema name above; both are bare file names with no
    ''' folder, so they must be combined with a directory before a file can be opened.
    ''' </summary>
    Public Const C_KEY_XMLDSIG_XSD_NAME As String = "xmldsig-core-schema.xsd"

    ''' <summary>
    ''' XMLSchema-instance名前空間
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_URL_XSI As String = "http://www.w3.org/2001/XMLSchema-instance"

    ''' <summary>
    ''' バージョン
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_HARDCODING_VERSION As String = "chemSHERPA-C1.06.00"
    Public Const C_MODIFY_VERSION As String = ""

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_SEC_PATH As String = "Path"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - エクセルテンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_EXCEL_TEMPLATE As String = "EXCEL" & "\"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 中国語A情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_A_BASE_CHN As String = "A_BaseInfo_Template_chn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 英文A情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_A_BASE_ENG As String = "A_BaseInfo_Template_eng.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 日文A情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_A_BASE_JPN As String = "A_BaseInfo_Template_jpn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 中国語成分情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_INGREDIENT_CHN As String = "A_IngredientInfo_Template_chn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 英文成分情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_INGREDIENT_ENG As String = "A_IngredientInfo_Template_eng.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 日文成分情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_INGREDIENT_JPN As String = "A_IngredientInfo_Template_jpn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 中国語適用法規テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_REGULATION_CHN As String = "A_Regulation_Template_chn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 英文適用法規テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_REGULATION_ENG As String = "A_Regulation_Template_eng.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 日文適用法規テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_REGULATION_JPN As String = "A_Regulation_Template_jpn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 中国語C情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_C_BASE_CHN As String = "C_BaseInfo_Template_chn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 英文C情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_C_BASE_ENG As String = "C_BaseInfo_Template_eng.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - 日文C情報テンプレート
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_TEMPLATE_C_BASE_JPN As String = "C_BaseInfo_Template_jpn.xlsx"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - IecArticleHOME
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_ARTICLE_HOME As String = "IecArticleHOME"

    ''' <summary>
    ''' 物質管理 INIファイル Pathセクション - DataPATH
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_DATA_PATH As String = "DataPATH"

    ''' <summary>
    ''' 言語名を設定
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_KEY_LAN_CH As String = "Chinese"
    ''' <summary>
    ''' Language names are paired by position with the short codes below: Chinese with CN, Japanese
    ''' with JP, English with US.
    ''' </summary>
    Public Const C_KEY_LAN_JP As String = "Japanese"
    Public Const C_KEY_LAN_EN As String = "English"

    ''' <summary>
    ''' Short language codes. English uses US rather than EN, so a comparison should use this
    ''' constant's value instead of a typed literal.
    ''' </summary>
    Public Const C_LAN_CH As String = "CN"
    Public Const C_LAN_JP As String = "JP"
    Public Const C_LAN_EN As String = "US"

    ''' <summary>
    ''' 新規登録系画面共通
    ''' </summary>
    ''' <remarks>@CString</remarks>
    Public Const C_FORM As String = "FORM"

    ''' <summary>
    ''' ログ設定 - ロガー名
    ''' </summary>
    ''' <remarks>@String</remarks>
    Public Const C_LOG_INFO As String = "InfoLogger"
    ''' <summary>
    ''' One logger name per level, each ending in Logger. The level part matches the C_LOGLEVEL_
    ''' constant of the same level; for example, WarnLogger pairs with WARN.
    ''' </summary>
    Public Const C_LOG_DEBUG As String = "DebugLogger"
    Public Const C_LOG_WARN As String = "WarnLogger"
    Public Const C_LOG_ERROR As String = "ErrorLogger"
    Public Const C_LOG_FATAL As String = "FatalLogger"

    ' ログレベル
    Public Const C_LOGLEVEL_INFO As String = "INFO"     '= 5　通常動作に関する内容
    ''' <summary>
    ''' The trailing numbers in these comments rank severity from 5 (INFO) down to 1 (FATAL), so a
    ''' lower number is more serious. The constants themselves hold only the level names as text,
    ''' not those numbers.
    ''' </summary>
    Public Const C_LOGLEVEL_DEBUG As String = "DEBUG"   '= 4　デバッグするための細かい内容
    Public Const C_LOGLEVEL_WARN As String = "WARN"     '= 3　エラーだけどアプリケーションが動作継続可能
    Public Const C_LOGLEVEL_ERROR As String = "ERROR"   '= 2　エラーでアプリケーションの動作継続に支障あり
    Public Const C_LOGLEVEL_FATAL As String = "FATAL"   '= 1　深刻なエラーでアプリケーションの動作継続が困難

    ''' <summary>
    ''' 日本語メッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_MSG_AERR1 As String = "このプログラムは既に起動されています。"
    ''' <summary>
    ''' Unlike the message IDs further down, these constants hold finished Japanese text, so they
    ''' can be shown without reading any language file. Their wording matches the descriptions given
    ''' for AERR1 and AERR2.
    ''' </summary>
    Public Const C_MSG_AERR2 As String = "環境設定ファイルの内容の取得に失敗しました。"
    ''' <summary>
    ''' Message category labels with the same text as the log level constants ERROR, WARN and INFO.
    ''' They are separate constants, so changing one set leaves the other unchanged.
    ''' </summary>
    Public Const C_MSG_ITEM_ERROR As String = "ERROR"
    Public Const C_MSG_ITEM_WARN As String = "WARN"
    Public Const C_MSG_ITEM_INFO As String = "INFO"

    ''' <summary>
    ''' One-character delimiter strings: C_KONNMS holds a comma, C_RAINN a hyphen, C_TAG an at sign
    ''' and C_KASEN an underscore. Being String rather than Char, they concatenate directly with
    ''' other strings.
    ''' </summary>
    Public Const C_KONNMS As String = ","
    Public Const C_RAINN As String = "-"
    Public Const C_TAG As String = "@"
    Public Const C_KASEN As String = "_"
    ''' <summary>
    ''' Form names. The constant suffixes (DORTELOR01, ICB01, IAC01) bear no textual relation to the
    ''' values, and the value prefixes C_ and A_ match the prefixes of the Excel template file
    ''' names.
    ''' </summary>
    Public Const C_FORM_NM_DORTELOR01 As String = "C_BasicInfo"
    Public Const C_FORM_NM_ICB01 As String = "C_IngredientInfo"
    Public Const C_FORM_NM_IAC01 As String = "A_Regulation"

    ''' <summary>
    ''' Two more form names in the same C_ and A_ value style, kept apart from the block above.
    ''' </summary>
    Public Const C_FORM_NM_IMA01 As String = "C_PublishAuthorizerInfo"
    Public Const C_FORM_NM_IMB01 As String = "A_ClientInfo"

    '自社情報
    Public Const C_CONNM_REFERENCENO As String = "lbl_P_ReferenceNo"
    ''' <summary>
    ''' Label keys for company information, with values using lbl_P_, lbl_C_ or plain lbl_ prefixes.
    ''' Keys are matched as exact strings, so the spelling of each value, such as
    ''' lbl_C_ConponyName_E, is what must be preserved when editing, not the spelling of the
    ''' constant name.
    ''' </summary>
    Public Const C_CONNM_CREATIONDATE As String = "lbl_P_CreationDate"
    Public Const C_CONNM_COMPANYNAME_E As String = "lbl_C_ConponyName_E"
    Public Const C_CONNM_COMPANYNAME_L As String = "lbl_C_ConponyName_L"
    Public Const C_CONNM_ORGANIZATIONID As String = "lbl_P_OrganizationID"
    Public Const C_CONNM_DEPARTNAME_E As String = "lbl_C_DepartmentName_E"
    Public Const C_CONNM_DEPARTNAME_L As String = "lbl_C_DepartmentName_L"
    Public Const C_CONNM_COMPANYID As String = "lbl_P_CompanyID"
    Public Const C_CONNM_CITIESTOWNSVILLAGES_E As String = "lbl_C_CitiesTownsVillages_E"
    Public Const C_CONNM_CITIESTOWNSVILLAGES_L As String = "lbl_C_CitiesTownsVillages_L"
    Public Const C_CONNM_TELNO As String = "lbl_C_TelNo"
    Public Const C_CONNM_MAIIL As String = "lbl_C_Maiil"
    Public Const C_CONNM_PUBLISHDATE As String = "lbl_P_PublishDate"
    Public Const C_CONNM_CHANGEDATE As String = "lbl_P_ChangeDate"
    ''' <summary>
    ''' This value is lbl_AmendmentHistry, a different string from the lbl_AmendmentHistory held by
    ''' C_AMENDMENT_HISTRY further down, so the two constants address two separate keys.
    ''' </summary>
    Public Const C_CONNM_AMENDMENTHISTRY As String = "lbl_AmendmentHistry"
    '製品情報
    Public Const C_CONNM_MAKERNAME As String = "lbl_MakerName"
    ''' <summary>
    ''' Product information label keys; as above, only the value strings take part in any lookup.
    ''' </summary>
    Public Const C_CONNM_PRODUCTNAME As String = "lbl_P_ProductName"
    Public Const C_CONNM_PRODUCTNO As String = "lbl_P_ProductNo"
    Public Const C_CONNM_SERIESNAME As String = "lbl_SeriesName"
    Public Const C_CONNM_COMMENT As String = "lbl_P_Comment"
    Public Const C_CONNM_REPORTINGUNIT As String = "lbl_ReportingUnit"
    Public Const C_CONNM_MASSUNIT As String = "lbl_MassUnit"
    Public Const C_CONNM_MASS As String = "lbl_Mass"

    ''' <summary>
    ''' Class and parts labels in Name and Number pairs, with the kind (Class or Parts) given as the
    ''' value suffix.
    ''' </summary>
    Public Const C_CONNM_CLSNM As String = "lbl_Name_Class"
    Public Const C_CONNM_CLSNUM As String = "lbl_Number_Class"
    Public Const C_CONNM_PARTSNM As String = "lbl_Name_Parts"
    Public Const C_CONNM_PARTSNUM As String = "lbl_Number_Parts"
    '物質管理
    Public Const C_CONNM_QMUSE As String = "lbl_Use_l_QualityMaterial"
    ''' <summary>
    ''' Quality-material labels share the _QualityMaterial suffix in their values, except
    ''' C_CONNM_QMFS, whose value is lbl_OfficialStandard.
    ''' </summary>
    Public Const C_CONNM_QMCL As String = "lbl_ClassLetter_QualityMaterial"
    Public Const C_CONNM_QMNM As String = "lbl_Name_QualityMaterial"
    Public Const C_CONNM_QMMS As String = "lbl_Mass_QualityMaterial"
    Public Const C_CONNM_QMUNIT As String = "lbl_Unit_QualityMaterial"
    Public Const C_CONNM_QMFS As String = "lbl_OfficialStandard"
    Public Const C_CONNM_QMMEMO As String = "lbl_Comment_QualityMaterial"
    '物質情報
    Public Const C_CONNM_CASNO As String = "lbl_CasNo"
    ''' <summary>
    ''' Substance labels; lbl_Comment_Substance follows the same Comment_ pattern as
    ''' lbl_Comment_QualityMaterial.
    ''' </summary>
    Public Const C_CONNM_SBNM As String = "lbl_Substance"
    Public Const C_CONNM_CONTENT As String = "lbl_Content"
    Public Const C_CONNM_SBMEMO As String = "lbl_Comment_Substance"

    ''' <summary>
    ''' Shared mutable field, and the only Shared field in this class without an initializer. It is
    ''' Nothing until some code assigns it, and every reader sees the one process-wide value.
    ''' </summary>
    Public Shared P_strTempPath As String

    '共通ラベル
    Public Const C_CONNM_NO_INPUT As String = "lbl_Com_No_Input"
    ''' <summary>
    ''' Common labels used across screens, all with the lbl_Com_ prefix; the three status labels are
    ''' numbered 1 to 3 in their values.
    ''' </summary>
    Public Const C_CONNM_DECISION As String = "lbl_Com_Decision"
    Public Const C_CONNM_TEMP_SAVE As String = "lbl_Com_Temp_Save"
    Public Const C_CONNM_NO_OUTPUT As String = "lbl_Com_No_Output"
    Public Const C_CONNM_SAVE_OUTPUT As String = "lbl_Com_Save_Output"
    Public Const C_CONNM_CLENT_OUTPUT As String = "lbl_Com_Clent_Output"
    Public Const C_CONNM_ERROR_OUTPUT As String = "lbl_Com_Error_Output"
    Public Const C_CONNM_OUTPUT As String = "lbl_Com_Output"
    Public Const C_CONNM_STATUS_1 As String = "lbl_Com_Status_1"
    Public Const C_CONNM_STATUS_2 As String = "lbl_Com_Status_2"
    Public Const C_CONNM_STATUS_3 As String = "lbl_Com_Status_3"

    '物質情報（A)
    Public Const C_STATUS_DECLARATION_A As String = "lbl_Status_Declation_A"
    ''' <summary>
    ''' Two status label keys that differ only in their final letter, A or N.
    ''' </summary>
    Public Const C_STATUS_DECLARATION_N As String = "lbl_Status_Declation_N"
    ''' <summary>
    ''' Amendment history label key; see the note on C_CONNM_AMENDMENTHISTRY about the two different
    ''' spellings.
    ''' </summary>
    Public Const C_AMENDMENT_HISTRY As String = "lbl_AmendmentHistory"
    Public Const C_TAKINGXML As String = "lbl_TakingXML"


    '15/11/26 Windows8対応 start 追加
    Public Const C_CONNM_TITLE1 As String = "lbl_Title1"
    ''' <summary>
    ''' C_CONNM_TITLE1 just above holds lbl_Title1, the same string as C_TITLE_NAME1 further down,
    ''' so both constants name one key. This constant and the next end in _Title instead.
    ''' </summary>
    Public Const C_TITLE_CHOHYOU As String = "lbl_Cyohyou_Title"
    Public Const C_TITLE_SYOUNIN As String = "lbl_Syounin_Title"
    '15/11/26 Windows8対応 end

    'メッセージID
    Public Const C_MSGID_AERR1 As String = "AERR1"         '-- 既にプログラムは起動されているか。
    Public Const C_MSGID_AERR2 As String = "AERR2"         '-- 環境設定ファイルの内容は取得できているか。
    Public Const C_MSGID_AERR3 As String = "AERR3"         '-- 環境設定ファイルで指定された言語ファイルは存在するか。
    Public Const C_MSGID_AERR4 As String = "AERR4"         '- ＤＢに接続できない
    '入力エラー
    Public Const C_MSGID_CE00001 As String = "CE00001"     '- 必須入力に未入力の項目が存在する。
    ''' <summary>
    ''' Formatting the described pattern with String.Format and the argument "abc" for {0} yields
    ''' 値が不正('abc').
    ''' </summary>
    Public Const C_MSGID_CE00002 As String = "CE00002"     '- 値が不正('{0}')。
    ''' <summary>
    ''' Takes two arguments: for the pattern {0}に値が不正('{1}'), the values "Mass" and "-5" give
    ''' Massに値が不正('-5').
    ''' </summary>
    Public Const C_MSGID_CE00003 As String = "CE00003"     '- {0}に値が不正('{1}')。
    Public Const C_MSGID_CE00004 As String = "CE00004"     '- Br(Total)のValueFromが0の調剤取出無し。
    Public Const C_MSGID_CE00005 As String = "CE00005"     '- Br(FR)のValueFromが0の調剤取出無し。
    Public Const C_MSGID_CE00006 As String = "CE00006"     '- 共重合で行の数が指定された調剤取出数と一致しない。
    Public Const C_MSGID_CE00007 As String = "CE00007"     '- 行数が指定された調剤取出数と一致しない。
    Public Const C_MSGID_CE00008 As String = "CE00008"     '- Al(CV)%が入力されていない％換算調剤取出無し。
    Public Const C_MSGID_CE00009 As String = "CE00009"     '- 55×10g,55ロットで既に仮登録(調剤取出)された製品ロットが含まれているため、仮登録できません。
    ''' <summary>
    ''' Described with four placeholders: a field name, the rejected value, and a lower and upper
    ''' bound. For example, {2}=1 and {3}=100 produce the range hint 1～100.
    ''' </summary>
    Public Const C_MSGID_CE00010 As String = "CE00010"     '- ~で{0}の不正な値('{1}')。({2}～{3}の範囲で入力してください。)
    ''' <summary>
    ''' Five placeholders. {4} follows {3} with nothing between them, so whatever is passed for it
    ''' is printed right after the upper bound.
    ''' </summary>
    Public Const C_MSGID_CE00011 As String = "CE00011"     '- {0}が不正な値('{1}')。({2}～{3}{4})
    ''' <summary>
    ''' {1}{2} are printed next to each other inside the quotes, so a value 10 and the text g appear
    ''' as '10g'.
    ''' </summary>
    Public Const C_MSGID_CE00012 As String = "CE00012"     '- ~で{0}の不正な形式('{1}')。({2}～{3})
    Public Const C_MSGID_CE00013 As String = "CE00013"     '- Als/Whの単位が不正。または{0}以下の値('{1}{2}')。
    Public Const C_MSGID_CE00014 As String = "CE00014"     '- ~で{0}の不正な形式('{1}')。({2}～{3}{4})
    Public Const C_MSGID_CE00015 As String = "CE00015"     '- Al(CV)%が未入力のAlの調剤取出が存在する。
    Public Const C_MSGID_CE00016 As String = "CE00016"     '- 開始行が'4'ではない調剤取出が存在する。(50×15 8Detailの製品で原液に対象ロットの適用が存在しない)
    Public Const C_MSGID_CE00017 As String = "CE00017"     '- 上のEx.nrNumberよりも大きい数値を入力してください(Tot.Br Concentration(%))。
    Public Const C_MSGID_CE00018 As String = "CE00018"     '- Als/Wh～Brと同じ行に入力されていない調剤取出が存在する。({0}開始行Als/Whの調剤取出に{0}'Br'Concの取出が存在するか確認してください。)
    Public Const C_MSGID_CE00019 As String = "CE00019"     '- 調剤工程の変更が行われている日付で条件が異なる調剤取出が存在するため調剤できません。
    ''' <summary>
    ''' The description uses {2}, {3} and {4} but not {0} or {1}. With String.Format, an argument
    ''' must still be supplied at indexes 0 and 1 for index 4 to exist.
    ''' </summary>
    Public Const C_MSGID_CE00020 As String = "CE00020"     '- ~まで{0}の不正な値({2}～{3}{4}の範囲で入力してください。)
    Public Const C_MSGID_CE00021 As String = "CE00021"     '- 設計枚数の原セルの製品ロットが原セルに対して指定されていない調剤取出が存在する。
    ''' <summary>
    ''' The limit of 50 sheets appears only in the message description; no constant in this class
    ''' holds that number.
    ''' </summary>
    Public Const C_MSGID_CE00022 As String = "CE00022"     '- 一度に調剤取出を行って良い上限数を越えている。(上限数:50枚)
    Public Const C_MSGID_CE00023 As String = "CE00023"     '- 50×15 8Detailの原液が存在していない調剤取出が存在する。(MgOtol)
    ''' <summary>
    ''' One placeholder, the name of the field whose value must not start with 0.
    ''' </summary>
    Public Const C_MSGID_CE00024 As String = "CE00024"     '- {0}の値は先頭が0ではない数値を入力してください。
    Public Const C_MSGID_CE00025 As String = "CE00025"     '- 行数が8行と一致する調剤取出が存在する。(MgOtol)
    Public Const C_MSGID_CE00026 As String = "CE00026"     '- 先頭が4となる行纏まりが存在する。(MgOtol)
    Public Const C_MSGID_CE00027 As String = "CE00027"     '- 禁止コンセンサス上限下限違反です。
    Public Const C_MSGID_CE00028 As String = "CE00028"     '- 禁止MgO上限下限指定違反です。
    Public Const C_MSGID_CE00029 As String = "CE00029"     '- 禁止コンセンサス計量値上下限指定違反です。
    Public Const C_MSGID_CE00030 As String = "CE00030"     '- 禁止MgO(E/F)%計量値上下限指定違反です。
    Public Const C_MSGID_CE00031 As String = "CE00031"     '- 既に入力画面OUTPUT済みです。
    Public Const C_MSGID_CE00032 As String = "CE00032"     '- 既に入力画面取込済みです。
    Public Const C_MSGID_CE00033 As String = "CE00033"     '- 前ステータスの画面出力が行われていません。
    Public Const C_MSGID_CE00034 As String = "CE00034"     '- 指示書の内容をもとに入力画面の画面出力を行ってください。
    Public Const C_MSGID_CE00035 As String = "CE00035"     '- 指示No(A001～)は必ず指定してください。
    Public Const C_MSGID_CE00036 As String = "CE00036"     '- 合計量は入力する必要はありません。
    Public Const C_MSGID_CE00037 As String = "CE00037"     '- 工程名(MgOslを含む工程)を入力してください。
    Public Const C_MSGID_CE00038 As String = "CE00038"     '- MgOの調剤取出を行えません。(該当工程内）
    Public Const C_MSGID_CE00039 As String = "CE00039"     '- 調節を行える行数を上回っています。
    Public Const C_MSGID_CE00040 As String = "CE00040"     '- 行数が上限枚数に達しています。
    Public Const C_MSGID_CE00041 As String = "CE00041"     '- 1000g実寸入力エラー。対象レコードが違います。
    Public Const C_MSGID_CE00042 As String = "CE00042"     '- 入力値が間違っています
    Public Const C_MSGID_CE00043 As String = "CE00043"     '- ポット名が間違っています。
    Public Const C_MSGID_CE00044 As String = "CE00044"     '- 登録用EXCELファイルの工程略称が「{1}無し無し」の工程別指定が存在しない。
    Public Const C_MSGID_CE00045 As String = "CE00045"     '- 工程の選択を行ってください。
    Public Const C_MSGID_CE00046 As String = "CE00046"     '- 工程コードを調剤工程マスタに登録してください。({0})
    Public Const C_MSGID_CE00047 As String = "CE00047"     '- 登録用EXCELファイルで選択された工程以外が存在する。
    Public Const C_MSGID_CE00048 As String = "CE00048"     '- 登録用EXCELシート設定が15項目と一致しない。
    Public Const C_MSGID_CE00049 As String = "CE00049"     '- データ不整合が発生しました。登録作業を中止します。
    Public Const C_MSGID_CE00050 As String = "CE00050"     '- 同じ画面を表示しています。
    Public Const C_MSGID_CE00051 As String = "CE00051"     '- メニュー画面に戻り、もう一度開き直してください。
    Public Const C_MSGID_CE00052 As String = "CE00052"     '- 0行をO行に訂正してください。
    Public Const C_MSGID_CE00053 As String = "CE00053"     '- 添付ファイル登録でエラーが発生しました。
    Public Const C_MSGID_CE00054 As String = "CE00054"     '- 印刷に失敗しました。
    Public Const C_MSGID_CE00055 As String = "CE00055"     '- 選択行のデータ削除に失敗しました。
    Public Const C_MSGID_CE00056 As String = "CE00056"     '- 選択行を削除してください。
    Public Const C_MSGID_CE00057 As String = "CE00057"     '- データが正しくありません。
    Public Const C_MSGID_CE00058 As String = "CE00058"     '- 工程から一つ選択してください。
    Public Const C_MSGID_CE00059 As String = "CE00059"     '- 出荷日があるため入力できません。
    Public Const C_MSGID_CE00060 As String = "CE00060"     '- 論理チェックが行われていない場合は、変換できません。
    Public Const C_MSGID_CE00061 As String = "CE00061"     '- 行が5を超えた場合は入力できません。
    Public Const C_MSGID_CE00062 As String = "CE00062"     '- パレット充填検査がNGなので製品出荷できません。
    Public Const C_MSGID_CE00063 As String = "CE00063"     '- パレット充填検査がまだ行われていないので製品出荷できません。
    Public Const C_MSGID_CE00064 As String = "CE00064"     '- 1～5までは入力することが出来ます。
    Public Const C_MSGID_CE00065 As String = "CE00065"     '- 登録されているロットは入力出来ません。
    Public Const C_MSGID_CE00066 As String = "CE00066"     '- 対象データが無いため更新できません。
    Public Const C_MSGID_CE00067 As String = "CE00067"     '- 重複データが存在するため更新できません。
    Public Const C_MSGID_CE00068 As String = "CE00068"     '- 登録されているロットは入力できません。
    Public Const C_MSGID_CE00069 As String = "CE00069"     '- 作成された出荷通知書類がありません。
    ''' <summary>
    ''' Same description as CE00069 above, just as CE00065 and CE00068 share one. Each is still its
    ''' own ID string.
    ''' </summary>
    Public Const C_MSGID_CE00070 As String = "CE00070"     '- 作成された出荷通知書類がありません。
    ''' <summary>
    ''' Sheet-numbered variants for sheets 1, 2 and 3, in three consecutive IDs.
    ''' </summary>
    Public Const C_MSGID_CE00071 As String = "CE00071"     '- シート１のデータはあらかじめクリアの後、ご登録ください。
    Public Const C_MSGID_CE00072 As String = "CE00072"     '- シート２のデータはあらかじめクリアの後、ご登録ください。
    Public Const C_MSGID_CE00073 As String = "CE00073"     '- シート３のデータはあらかじめクリアの後、ご登録ください。
    Public Const C_MSGID_CE00074 As String = "CE00074"     '- 該当オーダーの計量データが存在しません。
    Public Const C_MSGID_CE00075 As String = "CE00075"     '- 移管時にエラーが発生しました。
    Public Const C_MSGID_CE00076 As String = "CE00076"     '- Grossの値は0でないとTareの入力は出来ません。
    Public Const C_MSGID_CE00077 As String = "CE00077"     '- 計量値がすでに仮登録(調剤取出)された製品ロットは手入力できません。
    Public Const C_MSGID_CE00078 As String = "CE00078"     '- Tareの値(下限)は工場より入力してください。
    Public Const C_MSGID_CE00079 As String = "CE00079"     '- Tareの値（上限）は工場より入力してください。
    Public Const C_MSGID_CE00080 As String = "CE00080"     '- Netの値は0の入力はできません。
    Public Const C_MSGID_CE00081 As String = "CE00081"     '- 予定作業MG/要求重量/稼働ラインが設定されている最新データからしか行えません。
    Public Const C_MSGID_CE00082 As String = "CE00082"     '- Net方式以外の製品種類では編集出来ません。
    Public Const C_MSGID_CE00083 As String = "CE00083"     '- 予定作業MG/要求重量/稼働ラインが未設定の作業指示では、工程中止は行えません。
    Public Const C_MSGID_CE00084 As String = "CE00084"     '- 予定作業MG/要求重量/稼働ラインが設定されていない作業指示では、工程中止を行えません。
    Public Const C_MSGID_CE00085 As String = "CE00085"     '- 予定作業MG/要求重量/稼働ラインが未設定の作業指示では、工程中止解除は行えません。
    Public Const C_MSGID_CE00086 As String = "CE00086"     '- 予定作業MG/要求重量/稼働ラインが設定されていない作業指示では、工程中止解除を行えません。
    Public Const C_MSGID_CE00087 As String = "CE00087"     '- 中止状態のライン以外は指定できません。
    Public Const C_MSGID_CE00088 As String = "CE00088"     '- 先頭が1以外のレコードは指定できません。
    ''' <summary>
    ''' CE00089 to CE00096 each take one argument, shown in parentheses at the end of the message.
    ''' </summary>
    Public Const C_MSGID_CE00089 As String = "CE00089"     '- 製品のMasterが未登録のため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00090 As String = "CE00090"     '- 製品更新権限がないため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00091 As String = "CE00091"     '- 選択された製品の異物データが選択されたロットで存在しないため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00092 As String = "CE00092"     '- 選択された製品に購買が選択されているため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00093 As String = "CE00093"     '- 既に選択された製品、ロットで、該当するOrderのラインでの同心異形内部層が存在しているため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00094 As String = "CE00094"     '- ドラム寸法が最新の検査台帳と一致しないため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00095 As String = "CE00095"     '- DBとバックアップ元の誘電体寸法、ウレタン材質、主材、主材色、中層材質、中層色、補助材の何れかが一致しないため取込側で更新処理を行うことが出来ません。({0})
    Public Const C_MSGID_CE00096 As String = "CE00096"     '- DBの予定工程数がバックアップ元の工程数と一致しないため取込側で更新処理を行うことが出来ません。({0})
    ''' <summary>
    ''' Path-length message. MAX_PATH later in this class holds 150, and PATH_TOO_LONG_EXCEPTION
    ''' holds the full name of the framework exception type for the same condition.
    ''' </summary>
    Public Const C_MSGID_CE00097 As String = "CE00097"     '- ファイルパスが長すぎます。
    Public Const C_MSGID_CE00098 As String = "CE00098"     '- ファイル削除に失敗しました。
    Public Const C_MSGID_CE00099 As String = "CE00099"     '- 変更点検査結果選択時は詳細理由の指定が必須です。
    Public Const C_MSGID_CE00100 As String = "CE00100"     '- 管理値画面で入力したファイルが添付されていません。
    Public Const C_MSGID_CE00101 As String = "CE00101"     '- NG理由が入力されていません。
    Public Const C_MSGID_CE00102 As String = "CE00102"     '- 更新区分が未選択です。
    Public Const C_MSGID_CE00103 As String = "CE00103"     '- 中断指示書は、対象製品、ロット、日時が一致する場合のみ登録できます。
    Public Const C_MSGID_CE00104 As String = "CE00104"     '- 中断指示書は2016/1/1以降に作成された中断のみ作成・登録することができます。
    Public Const C_MSGID_CE00105 As String = "CE00105"     '- 中断処理をしていない作業指示書に対して登録できません。
    Public Const C_MSGID_CE00106 As String = "CE00106"     '- 中断指示書登録に失敗しました。
    Public Const C_MSGID_CE00107 As String = "CE00107"     '- 0はレートを再計算して下さい。
    Public Const C_MSGID_CE00108 As String = "CE00108"     '- 設定レート密度の値は不正です。
    Public Const C_MSGID_CE00109 As String = "CE00109"     '- 装填量は0です。
    Public Const C_MSGID_CE00110 As String = "CE00110"     '- レート選択を行ってください。
    Public Const C_MSGID_CE00111 As String = "CE00111"     '- 登録するデータが存在していないため、登録できません。
    Public Const C_MSGID_CE00112 As String = "CE00112"     '- データ取得エラー。
    Public Const C_MSGID_CE00113 As String = "CE00113"     '- PIECE数が変わってしまいます。
    Public Const C_MSGID_CE00114 As String = "CE00114"     '- 予定デバイスより先に変更出来るシーケンスはありません。
    Public Const C_MSGID_CE00115 As String = "CE00115"     '- 予定デバイスより後に変更出来るシーケンスはありません。
    Public Const C_MSGID_CE00116 As String = "CE00116"     '- 一番下の予定デバイスではありません。
    ''' <summary>
    ''' From CE00117 on, the trailing comments drop the leading '- ' marker used above; only the
    ''' comment style changes, not the ID pattern.
    ''' </summary>
    Public Const C_MSGID_CE00117 As String = "CE00117"     '出荷済みのためパレット情報の変更はできません。
    Public Const C_MSGID_CE00118 As String = "CE00118"     '出庫処理中のためパレット情報の変更はできません。
    Public Const C_MSGID_CE00119 As String = "CE00119"     '廃却中のためパレット情報の変更はできません。 
    Public Const C_MSGID_CE00120 As String = "CE00120"     '出庫処理中のためパレット入出庫操作が行えません。
    Public Const C_MSGID_CE00121 As String = "CE00121"     '出荷済みのためパレット入出庫操作を行うことができません。
    Public Const C_MSGID_CE00122 As String = "CE00122"     '入庫済みのパレットのライン計量値変更は出来ません。
    Public Const C_MSGID_CE00123 As String = "CE00123"     '廃却中のパレットのライン計量値変更は出来ません。
    Public Const C_MSGID_CE00124 As String = "CE00124"     '入庫済みのパレットのXML登録は行えません。
    Public Const C_MSGID_CE00125 As String = "CE00125"     '既存の品番と異なります。
    Public Const C_MSGID_CE00126 As String = "CE00126"     '有効期限がOver（{0}）しています。
    Public Const C_MSGID_CE00127 As String = "CE00127"     '品番が存在しないか、有効期限が切れています。品番を確認してください。
    Public Const C_MSGID_CE00128 As String = "CE00128"     '自由項目入力のチェックに失敗しました。
    Public Const C_MSGID_CE00129 As String = "CE00129"     'Ex.nrLot-Noの指定が長すぎます。(15文字以下で入力してください)
    Public Const C_MSGID_CE00130 As String = "CE00130"     '選択された調剤工程種類と行に、表示された調剤工程名が一致しません。
    Public Const C_MSGID_CE00131 As String = "CE00131"     '該当キーの管理値が登録されていません。
    Public Const C_MSGID_CE00132 As String = "CE00132"     '登録対象となるデータが存在しません。
    Public Const C_MSGID_CE00133 As String = "CE00133"     '計量器設定が行われていない行が存在します。
    Public Const C_MSGID_CE00134 As String = "CE00134"     '修正理由の入力がされていません。
    Public Const C_MSGID_CE00135 As String = "CE00135"     '対象レコードは別の検査への変更が行われています。
    Public Const C_MSGID_CE00136 As String = "CE00136"     '指定された期間に既に記号/点検者が設定されています。
    Public Const C_MSGID_CE00137 As String = "CE00137"     '修正区分が未選択です。
    Public Const C_MSGID_CE00138 As String = "CE00138"     '材質更新共通処理で更新対象となるデータの取得に失敗しました。
    Public Const C_MSGID_CE00139 As String = "CE00139"     '既存データが存在しないため更新出来ません。
    Public Const C_MSGID_CE00140 As String = "CE00140"     '排出升数とソフト排出指定量の組合せが不正です。
    Public Const C_MSGID_CE00141 As String = "CE00141"     '実寸入力の時間が他の実寸入力の時間と内容が異なります。
    Public Const C_MSGID_CE00142 As String = "CE00142"     '片方のチェックOFFは出来ません。
    Public Const C_MSGID_CE00143 As String = "CE00143"     '排出升数とソフト排出指定量の組合せが不正です。(先頭行)
    Public Const C_MSGID_CE00144 As String = "CE00144"     '片方のチェックOFFは出来ません。(先頭行)
    Public Const C_MSGID_CE00145 As String = "CE00145"     '排出升数が入力されている最終レコードのソフト排出指定量を超える事はできません。
    Public Const C_MSGID_CE00146 As String = "CE00146"     '入り数が0、または端数枚数が入り数を超えています。
    Public Const C_MSGID_CE00147 As String = "CE00147"     '予定工程1が発注に設定されていないのに工程発注が行われています。
    ''' <summary>
    ''' CE00148 to CE00150 describe the same condition for delete, create and update, in that order.
    ''' </summary>
    Public Const C_MSGID_CE00148 As String = "CE00148"     'Intervin out予定開始サイクルNOがNULL以外は削除出来ません。
    Public Const C_MSGID_CE00149 As String = "CE00149"     'Intervin out予定開始サイクルNOがNULL以外は作成出来ません。
    Public Const C_MSGID_CE00150 As String = "CE00150"     'Intervin out予定開始サイクルNOがNULL以外は更新出来ません。
    Public Const C_MSGID_CE00151 As String = "CE00151"     'サイクルNOが重複した鋳型Noは入力できません。
    Public Const C_MSGID_CE00152 As String = "CE00152"     '全てのキーノックアウトが発注に設定されているため発注する事は出来ません。
    Public Const C_MSGID_CE00153 As String = "CE00153"     '全てのチョークノックアウトが発注に設定されているため発注する事は出来ません。
    Public Const C_MSGID_CE00154 As String = "CE00154"     '全てのABCから選択されているため発注する事は出来ません。
    Public Const C_MSGID_CE00155 As String = "CE00155"     '全てのチルノックアウトが発注に設定されているため発注する事は出来ません。
    Public Const C_MSGID_CE00156 As String = "CE00156"     '全ての(捨てる)穴埋めが発注に設定されているため発注する事は出来ません。
    Public Const C_MSGID_CE00157 As String = "CE00157"     '工程発注込みでしか行えない工程が含まれているため発注できません。(キーノックアウト)
    Public Const C_MSGID_CE00158 As String = "CE00158"     '工程発注込みでしか行えない工程が含まれているため発注できません。(チョークノックアウト)
    Public Const C_MSGID_CE00159 As String = "CE00159"     '工程発注込みでしか行えない工程が含まれているため発注できません。(ABC)
    Public Const C_MSGID_CE00160 As String = "CE00160"     '工程発注込みでしか行えない工程が含まれているため発注できません。(チルノックアウト)
    Public Const C_MSGID_CE00161 As String = "CE00161"     '工程発注込みでしか行えない工程が含まれているため発注できません。((捨てる)穴埋め)
    Public Const C_MSGID_CE00162 As String = "CE00162"     'Intervin outの予定工程No1は発注に設定する事はできません。
    Public Const C_MSGID_CE00163 As String = "CE00163"     '工程Noが重複しているため変換出来ません。
    Public Const C_MSGID_CE00164 As String = "CE00164"     '行番号の指定が不正です。
    Public Const C_MSGID_CE00165 As String = "CE00165"     '行が存在しないため行番号を指定できません。
    Public Const C_MSGID_CE00166 As String = "CE00166"     '工程発注込みでしか行えない工程が含まれているため行頭からの作業指示書更新は行えません。
    Public Const C_MSGID_CE00167 As String = "CE00167"     '工程発注込みでしか行えない工程が含まれているため次工程ロット以降の作業指示書更新は行えません。
    Public Const C_MSGID_CE00168 As String = "CE00168"     '実寸入力枚数が0枚(入り数未満)です。
    Public Const C_MSGID_CE00169 As String = "CE00169"     '入数が0もしくは未入力の為計算出来ません。
    Public Const C_MSGID_CE00170 As String = "CE00170"     '端数枚数が0もしくは未入力の為計算出来ません。
    Public Const C_MSGID_CE00171 As String = "CE00171"     '発注種類が枚数の複数を含む為計算出来ません。
    Public Const C_MSGID_CE00172 As String = "CE00172"     '複数のサイクルNo跨ぎになっている為出げき出来ません。
    Public Const C_MSGID_CE00173 As String = "CE00173"     '発注サイクルNOの指定が範囲外です。
    Public Const C_MSGID_CE00174 As String = "CE00174"     '出げき枚数の指定が範囲外です。
    Public Const C_MSGID_CE00175 As String = "CE00175"     '工程発注込みしか出来ない工程の後ろの工程を中止することはできません。
    Public Const C_MSGID_CE00176 As String = "CE00176"     '発注に設定されている工程の後ろの工程を中止することはできません。
    Public Const C_MSGID_CE00177 As String = "CE00177"     '中止が解除されている工程の後ろに中止工程を設定する事は出来ません。
    Public Const C_MSGID_CE00178 As String = "CE00178"     '工程発注時は0残は不可です。
    Public Const C_MSGID_CE00179 As String = "CE00179"     '発注する時は発生去を1枚以上にして下さい。
    Public Const C_MSGID_CE00180 As String = "CE00180"     '開始日と終了日が逆転しています。
    Public Const C_MSGID_CE00181 As String = "CE00181"     '日付を指定しない場合は全てを指定してください。
    Public Const C_MSGID_CE00182 As String = "CE00182"     '発生数は0以上を設定してください。
    Public Const C_MSGID_CE00183 As String = "CE00183"     'Intervin out作成以外では削除出来ません。
    Public Const C_MSGID_CE00184 As String = "CE00184"     'Intervin out作成以外では編集出来ません。
    ''' <summary>
    ''' CE00185 to CE00188 require the shipping state before entering four different states, and
    ''' CE00189 to CE00192 undo those same four states in the same order.
    ''' </summary>
    Public Const C_MSGID_CE00185 As String = "CE00185"     '出荷中からでないと前処理状態には出来ません
    Public Const C_MSGID_CE00186 As String = "CE00186"     '出荷中からでないと包装処理状態にする事は出来ません
    Public Const C_MSGID_CE00187 As String = "CE00187"     '出荷中からでないと火度処理状態にする事は出来ません
    Public Const C_MSGID_CE00188 As String = "CE00188"     '出荷中からでないと施工中状態にする事は出来ません
    Public Const C_MSGID_CE00189 As String = "CE00189"     '前処理状態でないと解除する事は出来ません
    Public Const C_MSGID_CE00190 As String = "CE00190"     '包装処理状態でないと解除する事は出来ません
    Public Const C_MSGID_CE00191 As String = "CE00191"     '火度処理状態でないと解除する事は出来ません
    Public Const C_MSGID_CE00192 As String = "CE00192"     '施工中状態でないと解除する事は出来ません
    Public Const C_MSGID_CE00193 As String = "CE00193"     'サイクルカウンターはNULLを超えて出荷出来ません
    Public Const C_MSGID_CE00194 As String = "CE00194"     '工程発注状態でないと解除する事は出来ません
    Public Const C_MSGID_CE00195 As String = "CE00195"     'DTRを使用する場合混包装の設定は行えません
    Public Const C_MSGID_CE00196 As String = "CE00196"     '一つのPLTで予定と条件が異なるPCを出荷することはできません
    Public Const C_MSGID_CE00197 As String = "CE00197"     '数量入力が必須です。
    Public Const C_MSGID_CE00198 As String = "CE00198"     '表示出来るデータが存在しません
    Public Const C_MSGID_CE00199 As String = "CE00199"     '工程発注込みでしか行えない工程が含まれているため工程中止解除は行えません。(核の作成・繰縒り)
    Public Const C_MSGID_CE00200 As String = "CE00200" '入庫中に工程中止/中止解除ボタンは押さないで下さい。
    ''' <summary>
    ''' Close in wording to CE00001 but a separate ID. These last three entries also place the
    ''' description right after the value without aligning spaces.
    ''' </summary>
    Public Const C_MSGID_CE00201 As String = "CE00201" '必須入力に未入力の項目が存在します。
    ''' <summary>
    ''' One placeholder inside the message. The next unused number in this series would be CE00203.
    ''' </summary>
    Public Const C_MSGID_CE00202 As String = "CE00202" '長過ぎます{0}。

    '警告
    Public Const C_MSGID_CW00001 As String = "CW00001"     '- 変更された内容は保存されていませんがよろしいですか？
    ''' <summary>
    ''' This warning block holds CW00001 to CW00022, then CW00029 and CW00033, while the later
    ''' Warning block holds CW00023 to CW00028 and CW00030 to CW00032. Check both blocks before
    ''' adding an ID; CW00034 is the first number used in neither.
    ''' </summary>
    Public Const C_MSGID_CW00002 As String = "CW00002"     '- エラーファイルが作成されます。確認してください。
    Public Const C_MSGID_CW00003 As String = "CW00003"     '- 更新区分により処理対象のサイクルが異なります。よろしいですか?
    Public Const C_MSGID_CW00004 As String = "CW00004"     '- 変更対象のライン以外も変更されます。
    Public Const C_MSGID_CW00005 As String = "CW00005"     '- データが存在しません。
    Public Const C_MSGID_CW00006 As String = "CW00006"     '- 対象データは既に移管済みです。よろしいですか？
    Public Const C_MSGID_CW00007 As String = "CW00007"     '- 中断処理をすると修正されたデータは登録されません。よろしいですか？
    Public Const C_MSGID_CW00008 As String = "CW00008"     '- 該当データなしのため新規登録を行います。
    ''' <summary>
    ''' CW00009 and CW00010 share one description.
    ''' </summary>
    Public Const C_MSGID_CW00009 As String = "CW00009"     '- 既にレート計算が行われています。レートを再計算してください。
    Public Const C_MSGID_CW00010 As String = "CW00010"     '- 既にレート計算が行われています。レートを再計算してください。
    Public Const C_MSGID_CW00011 As String = "CW00011"     '- レート計算処理でエラーが発生しました。
    Public Const C_MSGID_CW00012 As String = "CW00012"     '- レートテーブルに既に存在する設定レート密度が選択されています。
    Public Const C_MSGID_CW00013 As String = "CW00013"     '- 採番マスタに該当品名が存在していません。
    ''' <summary>
    ''' CW00014 and CW00015 differ only in whether the start row or the end row is named.
    ''' </summary>
    Public Const C_MSGID_CW00014 As String = "CW00014"     '- 終了時間 > 開始時間で入力して下さい(開始行)。
    Public Const C_MSGID_CW00015 As String = "CW00015"     '- 終了時間 > 開始時間で入力して下さい(終了行)。
    Public Const C_MSGID_CW00016 As String = "CW00016"     '- 終了データ以外は実寸入力を行う事はできません。
    Public Const C_MSGID_CW00017 As String = "CW00017"     '- ポット別表示チェックがONではない場合は全ポットでの選択となります。
    Public Const C_MSGID_CW00018 As String = "CW00018"     '- 入出庫日が変更されました。
    Public Const C_MSGID_CW00019 As String = "CW00019"     '- 入出庫日が変更されました。REPACKが行われている場合修正しておいてください。
    Public Const C_MSGID_CW00020 As String = "CW00020"     '- 端数枚数に入り数より大きい数は入力できません。入り数を計算し直してください。
    Public Const C_MSGID_CW00021 As String = "CW00021"     'Routing情報が存在しません。
    Public Const C_MSGID_CW00022 As String = "CW00022"     '製品はすでにパレットから削除されています。
    Public Const C_MSGID_CW00029 As String = "CW00029"     '対象データが存在しません。
    Public Const C_MSGID_CW00033 As String = "CW00033"     '選択されたシートはありません。

    'エラー
    Public Const C_MSGID_CW10001 As String = "CW10001"     '- パスが見つかりませんでした。
    ''' <summary>
    ''' Despite the W in their prefix, CW10001 to CW10003 sit under the error heading together with
    ''' CE10001. The 10000 range keeps them apart from the 00000 series, and CW10001 and CW10002
    ''' share one description.
    ''' </summary>
    Public Const C_MSGID_CW10002 As String = "CW10002"     '- パスが見つかりませんでした。
    Public Const C_MSGID_CW10003 As String = "CW10003"     'エラーは無事処理を終了しました。
    Public Const C_MSGID_CE10001 As String = "CE10001"     'エラーが発生しました。

    '情報
    Public Const C_MSGID_CI00001 As String = "CI00001"     'キャンセルされました。
    ''' <summary>
    ''' Information IDs CI00001 to CI00008, for completion and cancellation notices.
    ''' </summary>
    Public Const C_MSGID_CI00002 As String = "CI00002"     'OUTPUT処理が終わりました。
    Public Const C_MSGID_CI00003 As String = "CI00003"     'INPUT処理が終わりました。
    Public Const C_MSGID_CI00004 As String = "CI00004"     '入力に成功しました。
    Public Const C_MSGID_CI00005 As String = "CI00005"     '更新されたので再表示します。
    Public Const C_MSGID_CI00006 As String = "CI00006"     '　　　印刷に成功し、発行されました。
    Public Const C_MSGID_CI00007 As String = "CI00007"     '処理に成功しました。取り込み予定の指示書は仮登録されました。
    Public Const C_MSGID_CI00008 As String = "CI00008"     '処理に成功しました。

    'Warning
    Public Const C_MSGID_CW00023 As String = "CW00023"     'パレット充填検査結果がOKでない品名があります。
    ''' <summary>
    ''' Second block of CW warnings; see the numbering note at the first warning block before adding
    ''' an ID.
    ''' </summary>
    Public Const C_MSGID_CW00024 As String = "CW00024"     'パレット充填検査が行われていません。
    Public Const C_MSGID_CW00025 As String = "CW00025"     '秤100％以下の製品を混包装で入庫することはできません。
    Public Const C_MSGID_CW00026 As String = "CW00026"     'パレットコードが重複しています。
    Public Const C_MSGID_CW00027 As String = "CW00027"     'パレット内の製品条件が異なります。
    Public Const C_MSGID_CW00028 As String = "CW00028"     '未入庫の製品が選択されています。出荷する場合はあらかじめ入庫してください。
    Public Const C_MSGID_CW00030 As String = "CW00030"     '管理値はありません。
    Public Const C_MSGID_CW00031 As String = "CW00031"     '既に登録済みデータが存在します。
    Public Const C_MSGID_CW00032 As String = "CW00032"     '異なるPLT、同一PCの品番が重複しているため更新できません。該当パレットをまとめてください。

    ''' <summary>
    ''' Six title label keys, numbered 1 to 6 in both name and value; lbl_Title1 is also held by
    ''' C_CONNM_TITLE1.
    ''' </summary>
    Public Const C_TITLE_NAME1 As String = "lbl_Title1"
    Public Const C_TITLE_NAME2 As String = "lbl_Title2"
    Public Const C_TITLE_NAME3 As String = "lbl_Title3"
    Public Const C_TITLE_NAME4 As String = "lbl_Title4"
    Public Const C_TITLE_NAME5 As String = "lbl_Title5"
    Public Const C_TITLE_NAME6 As String = "lbl_Title6"

    ''' <summary>
    ''' Button keys use a btn_ prefix rather than lbl_; the release variant is the longer value
    ''' btn_DecisionToRelease.
    ''' </summary>
    Public Const C_DECISION_RELEASE As String = "btn_DecisionToRelease"
    Public Const C_DECISION As String = "btn_Decision"

    ''' <summary>
    ''' English and local-language labels, matching the _E and _L value suffixes used on the company
    ''' and department labels.
    ''' </summary>
    Public Const C_ENGLISH_NAME As String = "lbl_English"
    Public Const C_LOCAL_NAME As String = "lbl_Local"

    ''' <summary>
    ''' Date display styles. With no explicit values, members number from 0 in declaration order
    ''' (ShortLine 0, Original 1, Slash 2), so inserting or reordering members changes the numbers
    ''' that any stored or compared value relies on.
    ''' </summary>
    Public Enum enmDateType
        ShortLine   '短い横線(-)付き
        Original    'オリジナルの表示形式
        Slash       'スラッシュ区切り(/)
    End Enum

    ''' <summary>
    ''' 最大パス長
    ''' </summary>
    Public Const MAX_PATH As Integer = 150

    ''' <summary>
    ''' 例外クラス
    ''' </summary>
    Public Const PATH_TOO_LONG_EXCEPTION As String = "System.IO.PathTooLongException"

    ''' <summary>
    ''' COMエラー：ActiveX
    ''' </summary>
    Public Const EXCEL_EXCEPTION As String = "ActiveX"
    '20151010 カスタムインポートダイアログ対応 start

    ''' <summary>
    ''' カスタムインポートダイアログデフォルトパス設定用
    ''' </summary>
    Public Shared C_OPEN_PATH As String = "C:\"

    ''' <summary>
    ''' カスタムエクスポートダイアログデフォルトパス設定用
    ''' </summary>
    Public Shared C_SAVE_PATH As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)

    '20151010 カスタムインポートダイアログ対応 end

    Public Shared C_COLOR_100 As System.Drawing.Color = System.Drawing.Color.FromArgb(100, 100, 100)
    ''' <summary>
    ''' Opaque grays built from equal red, green and blue channels, the number in each name being
    ''' that channel value; FromArgb with three arguments sets alpha to 255. These are Shared
    ''' fields, not constants, so an assignment anywhere changes them for the whole process.
    ''' </summary>
    Public Shared C_COLOR_230 As System.Drawing.Color = System.Drawing.Color.FromArgb(230, 230, 230)
    Public Shared C_COLOR_216 As System.Drawing.Color = System.Drawing.Color.FromArgb(216, 216, 216)

    '①禁則文字を定義する。
    '   使用できない文字を正規表現の文字クラスで定義する
    Public Shared strInvalidChars As String = "[" & System.Text.RegularExpressions.Regex.Replace("""" & ";&^%$#!%()=~|\-`[{;+:*]},<.>/?_", "\W", "\$&") & "]"


#End Region

End Class
