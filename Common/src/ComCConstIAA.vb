Option Strict On
''' <summary>
''' Holds the fixed names, keys and message IDs shared across the tool. Const values are copied into
''' every assembly that uses them when that assembly is built, so changing one here means rebuilding
''' those assemblies too. The Shared fields further down (P_strTempPath, the paths, the colours,
''' strInvalidChars) are writable and read at run time, so an assignment anywhere changes them for
''' the whole process. C_SAVE_PATH is read from the Desktop folder once, when the class is first
''' initialised. strInvalidChars is also built once: the Regex.Replace puts a backslash before every
''' listed character except '_' (a word character, which takes none), and the result is wrapped in
''' [ ], giving a class that matches any one of them.
''' The listed ';' and '%' appear twice, which changes nothing inside a class.
''' </summary>
Public Class ComCConstIAA
    ' ブーリアン
    Public Const C_TRUE As Short = 0                        ' TRUE
    ''' <summary>
    ''' These flags are Short codes, with C_TRUE = 0 and C_FALSE = -1, the reverse of CShort(True) =
    ''' -1 in Visual Basic. Compare stored flags against these constants, and do not convert them
    ''' with CBool or mix them with Boolean literals.
    ''' </summary>
    Public Const C_FALSE As Short = -1                      ' FALSE

    '項目名
    Public Const C_ARTICLE As String = "Article"
    '定数_IECINIファイル名
    Public Const C_IEC_INIFILE As String = "Article.INI"
    '定数_言語ファイル名
    Public Const C_LAN_CH_FILE_NAME As String = "Article_chn.ini"
    ''' <summary>
    ''' The language files share one pattern: C_ARTICLE &amp; "_" &amp; suffix &amp; ".ini". For
    ''' example, "Article" &amp; "_" &amp; "jpn" &amp; ".ini" gives "Article_jpn.ini".
    ''' </summary>
    Public Const C_LAN_JP_FILE_NAME As String = "Article_jpn.ini"
    Public Const C_LAN_EN_FILE_NAME As String = "Article_eng.ini"

    ' 定数_LOG定義ファイル名
    Public Const C_LOG_SET_NAME As String = "log4net.config"
    ''' <summary>
    ''' The three form settings files share the "_DevelopsForm.ini" ending and differ only in the
    ''' letter after "A_".
    ''' </summary>
    Public Const C_P_DEVELOPSFORM As String = "A_P_DevelopsForm.ini"
    Public Const C_A_DEVELOPSFORM As String = "A_A_DevelopsForm.ini"
    Public Const C_C_DEVELOPSFORM As String = "A_C_DevelopsForm.ini"

    '制御情報セクション名
    Public Const C_SEC_CTRL As String = "Control"
    '実行モードキー
    Public Const C_KEY_EXECUTE_MODE As String = "ExecuteMode"

    'DB接続情報セクション名
    Public Const C_SEC_DBCONF As String = "ConnectionInfo"
    'DB名キー
    Public Const C_KEY_DB_NAME As String = "DbName"

    '言語ファイルセクション
    Public Const C_SEC_LANGEFILE As String = "LangInfo"
    '言語キー
    Public Const C_KEY_LAN_NAME As String = "LangChice"

    'MESSAGEセクション
    Public Const C_SEC_MSG As String = "MESSAGE"

    'Functionセクション
    Public Const C_SEC_FUNCTION_ID As String = "FunctionID"
    Public Const C_KEY_FUNCTION_ID_IAA01 As String = "IAA01"

    '--XMLファイルチェックボックス
    Public Const C_SEC_XMLVALIDATIONCHK As String = "XMLValidationChk"          'セクション名
    ''' <summary>
    ''' The section and the key carry the same text but are separate constants, passed separately.
    ''' Rename only the one that changes in the settings file.
    ''' </summary>
    Public Const C_KEY_XMLVALIDATIONCHK As String = "XMLValidationChk"          'キー名

    '--規制情報キー名
    '--OS規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_01 As String = "REGULATION_TYPE_01"          'セクション名
    ''' <summary>
    ''' Each regulation type 01 to 09 uses its own section holding one key of the same name. The
    ''' number is the only thing telling the types apart, so renumbering moves a setting to a
    ''' different type.
    ''' </summary>
    Public Const C_KEY_REGULATION_TYPE_01 As String = "REGULATION_TYPE_01"          'キー名
    '--国内法規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_02 As String = "REGULATION_TYPE_02"          'セクション名
    ''' <summary>
    ''' Same section-and-key pairing as type 01.
    ''' </summary>
    Public Const C_KEY_REGULATION_TYPE_02 As String = "REGULATION_TYPE_02"          'キー名
    '--国際規制・基準規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_03 As String = "REGULATION_TYPE_03"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_03 As String = "REGULATION_TYPE_03"          'キー名
    '--地域制限情報キー名
    Public Const C_SEC_REGULATION_TYPE_04 As String = "REGULATION_TYPE_04"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_04 As String = "REGULATION_TYPE_04"          'キー名
    '--法規制物質すそ切り情報キー名
    Public Const C_SEC_REGULATION_TYPE_05 As String = "REGULATION_TYPE_05"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_05 As String = "REGULATION_TYPE_05"          'キー名
    '--一般論規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_06 As String = "REGULATION_TYPE_06"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_06 As String = "REGULATION_TYPE_06"          'キー名
    '--ELV対応状況申告書規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_07 As String = "REGULATION_TYPE_07"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_07 As String = "REGULATION_TYPE_07"          'キー名
    '--EC declaration規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_08 As String = "REGULATION_TYPE_08"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_08 As String = "REGULATION_TYPE_08"          'キー名
    '--その他規制情報キー名
    Public Const C_SEC_REGULATION_TYPE_09 As String = "REGULATION_TYPE_09"          'セクション名
    Public Const C_KEY_REGULATION_TYPE_09 As String = "REGULATION_TYPE_09"          'キー名

    'WEBSITEセクション
    Public Const C_SEC_WEBSITE As String = "WEBSITE"
    'URLキー
    Public Const C_KEY_WEBSITE As String = "WEBSITE"

    'TIMINGセクション
    Public Const C_SEC_TIMING As String = "TIMING"
    'Timingキー
    Public Const C_KEY_TIMING As String = "TIMING"

    'XSDファイル名
    Public Const C_KEY_IEC_XSD_NAME As String = "IEC62474_Schema_X5.00_20140924.xsd"
    ''' <summary>
    ''' The schema names are bare file names with no folder; the location they are loaded from comes
    ''' from elsewhere.
    ''' </summary>
    Public Const C_KEY_XMLDSIG_XSD_NAME As String = "xmldsig-core-schema.xsd"

    'ハードコーディングしたバージョン番号
    Public Const C_HARDCODING_VERSION As String = "chemSHERPAA0.00.01"

    'パスセクション
    Public Const C_SEC_PATH As String = "Path"
    'Excelテンプレと帳票テンプレの格納先
    Public Const C_EXCEL_TEMPLATE As String = "EXCEL\"
    'Excel_A_BaseInfoテンプレ
    Public Const C_TEMPLATE_A_BASE_CHN As String = "A_BaseInfo_Template_chn.xlsx"
    ''' <summary>
    ''' C_EXCEL_TEMPLATE already ends in a backslash, so a template name appends straight onto it:
    ''' "EXCEL\" &amp; C_TEMPLATE_A_BASE_ENG gives "EXCEL\A_BaseInfo_Template_eng.xlsx".
    ''' </summary>
    Public Const C_TEMPLATE_A_BASE_ENG As String = "A_BaseInfo_Template_eng.xlsx"
    Public Const C_TEMPLATE_A_BASE_JPN As String = "A_BaseInfo_Template_jpn.xlsx"
    'Excel_A_IngredientInfoテンプレ
    Public Const C_TEMPLATE_INGREDIENT_CHN As String = "A_IngredientInfo_Template_chn.xlsx"
    ''' <summary>
    ''' Same three-suffix set as the base-info templates: one file per language, and all three must
    ''' exist under the template folder name.
    ''' </summary>
    Public Const C_TEMPLATE_INGREDIENT_ENG As String = "A_IngredientInfo_Template_eng.xlsx"
    Public Const C_TEMPLATE_INGREDIENT_JPN As String = "A_IngredientInfo_Template_jpn.xlsx"
    'Excel_A_RegulationInfoテンプレ
    Public Const C_TEMPLATE_REGULATION_CHN As String = "A_Regulation_Template_chn.xlsx"
    ''' <summary>
    ''' The regulation template uses "A_Regulation_", not "A_RegulationInfo_", even though its
    ''' heading says RegulationInfo; the file names must match these strings exactly.
    ''' </summary>
    Public Const C_TEMPLATE_REGULATION_ENG As String = "A_Regulation_Template_eng.xlsx"
    Public Const C_TEMPLATE_REGULATION_JPN As String = "A_Regulation_Template_jpn.xlsx"

    ''' <summary>
    ''' These are key names only; the section they are read from is supplied separately.
    ''' </summary>
    Public Const C_KEY_ARTICLE_HOME As String = "IecArticleHOME"
    Public Const C_KEY_DATA_PATH As String = "DataPATH"

    '定数_全角空白1文字
    Public Const C_EMPTY_ALLHALF As String = vbTab
    ''' <summary>
    ''' Despite the heading, both C_EMPTY_ALLHALF and this constant hold one tab character (vbTab,
    ''' character code 9), not a half-width or full-width space, so splitting, trimming or padding
    ''' with either acts on tabs.
    ''' </summary>
    Public Const C_EMPTY_HALF As String = vbTab

    '----------------------------------------------
    '言語
    '-- 言語キー
    Public Const C_KEY_LAN_CH As String = "Chinese"
    ''' <summary>
    ''' Each language appears in three forms that must stay in step: this key name, a two-letter
    ''' code in C_LAN_CH/JP/EN, and a file suffix (chn, jpn, eng) in the language-file and template
    ''' names. Adding a language means adding all three.
    ''' </summary>
    Public Const C_KEY_LAN_JP As String = "Japanese"
    Public Const C_KEY_LAN_EN As String = "English"

    '-- 言語記号
    Public Const C_LAN_CH As String = "CN"
    Public Const C_LAN_JP As String = "JP"
    ''' <summary>
    ''' The English code is "US", not "EN"; any code that matches language codes must use this exact
    ''' value.
    ''' </summary>
    Public Const C_LAN_EN As String = "US"

    '--FORM
    Public Const C_FORM As String = "FORM"

    '--LOGKEY
    Public Const C_LOG_INFO As String = "InfoLogger"
    ''' <summary>
    ''' Loggers are looked up by these strings, so they must match logger names declared in the file
    ''' named by C_LOG_SET_NAME. With log4net, a name the config does not declare still returns a
    ''' logger, which takes the root logger's settings instead of failing.
    ''' </summary>
    Public Const C_LOG_DEBUG As String = "DebugLogger"
    Public Const C_LOG_WARN As String = "WarnLogger"
    Public Const C_LOG_ERROR As String = "ErrorLogger"
    Public Const C_LOG_FATAL As String = "FatalLogger"
    '--LOGLEVEL
    Public Const C_LOGLEVEL_INFO As String = "INFO"
    ''' <summary>
    ''' Level names are upper case, the same spelling log4net uses for its levels.
    ''' </summary>
    Public Const C_LOGLEVEL_DEBUG As String = "DEBUG"
    Public Const C_LOGLEVEL_WARN As String = "WARN"
    Public Const C_LOGLEVEL_ERROR As String = "ERROR"
    Public Const C_LOGLEVEL_FATAL As String = "FATAL"

    '定数_アプリケーションのメッセージ
    '--アプリケーションエラー
    Public Const C_MSG_AERR1 As String = "このプログラムは既に起動されています。"
    ''' <summary>
    ''' These texts are literal Japanese strings, not IDs looked up in a language file.
    ''' </summary>
    Public Const C_MSG_AERR2 As String = "環境設定ファイルの内容の取得に失敗しました。"

    '定数_メッセージ項目コード
    Public Const C_MSG_ITEM_ERROR As String = "ERROR"
    ''' <summary>
    ''' These hold the same text as the matching C_LOGLEVEL_* values but are separate constants;
    ''' changing one set does not change the other.
    ''' </summary>
    Public Const C_MSG_ITEM_WARN As String = "WARN"
    Public Const C_MSG_ITEM_INFO As String = "INFO"

    '文字列
    Public Const C_KONNMS As String = ","
    Public Const C_RAINN As String = "-"
    Public Const C_TAG As String = "@"
    Public Const C_KASEN As String = "_"
    Public Const C_SHASEN As String = "/"
    Public Const C_UNIT_G As String = "g"

    'Xmlファイルステータス
    Public Const C_XML_STATUS_TEMP As String = "2"
    ''' <summary>
    ''' Status codes are strings, so compare them as text; Option Strict On rejects comparing them
    ''' directly with an integer.
    ''' </summary>
    Public Const C_XML_STATUS_ERROR As String = "3"

    'エラーメッセージの名称
    Public Const C_CONNM_TITLE1 As String = "lbl_Title1"


    '--エラーメッセージのテンプレ
    Public Shared P_strTempPath As String

    'シートのメッセージ
    'AERR1 : [ファイル取得エラー]　　　xmlファイル読込時、ファイルの取得出来なかった時。
    Public Const C_MSGID_AERR1 As String = "AERR1"
    'AERR2 : [ファイル未設定エラー]　    xmlファイル読込時、ファイルの設定されていない時。
    Public Const C_MSGID_AERR2 As String = "AERR2"
    'AERR3 : [InfoMap設定エラー]　    InfoMap設定時、エラー
    Public Const C_MSGID_AERR3 As String = "AERR3"
    'AERR4 : [プログラムデータセットエラー]　    画面のデータセット時、エラー
    Public Const C_MSGID_AERR4 As String = "AERR4"
    'AE00001 : [入力必須チェックエラー]
    Public Const C_MSGID_AE00001 As String = "AE00001"
    'AE00002 : [入力桁数エラー]
    Public Const C_MSGID_AE00002 As String = "AE00002"
    'AE00003 : [入力禁止文字エラー]
    Public Const C_MSGID_AE00003 As String = "AE00003"
    'AE00004 : [入力形式エラーメッセージ]
    Public Const C_MSGID_AE00004 As String = "AE00004"
    'AE00005 : [入力順序エラー]
    Public Const C_MSGID_AE00005 As String = "AE00005"
    'AE00006 : [メモ欄1000バイト制限エラーメッセージ]
    Public Const C_MSGID_AE00006 As String = "AE00006"
    'AE00007 : [必要字数エラーメッセージ]
    Public Const C_MSGID_AE00007 As String = "AE00007"
    'AE00008 : [かな必須エラーメッセージ]
    Public Const C_MSGID_AE00008 As String = "AE00008"
    'AE00009 : [数字必須エラーメッセージ]
    Public Const C_MSGID_AE00009 As String = "AE00009"
    'AE00010 : [データなしエラー]
    Public Const C_MSGID_AE00010 As String = "AE00010"
    'AE00011 : [存在しない商品基本情報が入力されたとき]
    Public Const C_MSGID_AE00011 As String = "AE00011"
    'AE00012 : [存在しない成分マスタが入力されたとき]
    Public Const C_MSGID_AE00012 As String = "AE00012"
    'AE00013 : [内容量選択エラー]
    Public Const C_MSGID_AE00013 As String = "AE00013"
    'AE00014 : [整数有効桁数エラー]
    Public Const C_MSGID_AE00014 As String = "AE00014"
    'AE00015 : [小数点有効桁数エラー]
    Public Const C_MSGID_AE00015 As String = "AE00015"
    'AE00016 : [負の数エラー]
    Public Const C_MSGID_AE00016 As String = "AE00016"
    'AE00017 : [検体基本情報のデータなし]
    Public Const C_MSGID_AE00017 As String = "AE00017"
    'AE00018 : [同一検体区別が重複]
    Public Const C_MSGID_AE00018 As String = "AE00018"
    'AE00019 : [関連検体情報入力エラー]
    Public Const C_MSGID_AE00019 As String = "AE00019"
    'AE00020 : [定義済関連資料が選択されていない場合]
    Public Const C_MSGID_AE00020 As String = "AE00020"
    'AE00021 : [削除確認]
    Public Const C_MSGID_AE00021 As String = "AE00021"
    'AE00022 : [保存完了]
    Public Const C_MSGID_AE00022 As String = "AE00022"
    'AE00023 : [保存エラー]
    Public Const C_MSGID_AE00023 As String = "AE00023"
    'AE00024 : [初期表示エラー]
    Public Const C_MSGID_AE00024 As String = "AE00024"
    'AE00025 : [関連検体情報が検体区別として選択されている場合]
    Public Const C_MSGID_AE00025 As String = "AE00025"
    'AE00026 : [選択押下時未選択の時]
    Public Const C_MSGID_AE00026 As String = "AE00026"
    'AE00027 : [名称が未選択のとき]
    Public Const C_MSGID_AE00027 As String = "AE00027"
    'AE00028 : [製品の成分情報で選択されていない検体が選択されている場合]
    Public Const C_MSGID_AE00028 As String = "AE00028"
    'AE00029 : [ファイル指定画面で「開く」ボタンが押された時]
    Public Const C_MSGID_AE00029 As String = "AE00029"
    'AE00030 : [ファイル保存時にXML出力を押された時]
    Public Const C_MSGID_AE00030 As String = "AE00030"
    'AE00031 : [ファイル出力成功]
    Public Const C_MSGID_AE00031 As String = "AE00031"
    'AE00032 : [ファイル出力失敗]
    Public Const C_MSGID_AE00032 As String = "AE00032"
    'AE00033 : [保存エラー]
    Public Const C_MSGID_AE00033 As String = "AE00033"
    'AE00034 : [ファイル有無の確認]
    Public Const C_MSGID_AE00034 As String = "AE00034"
    'AE00035 : 閉じる前のメッセージ
    Public Const C_MSGID_AE00035 As String = "AE00035"
    'AE00036 : 新規作成前のメッセージ
    Public Const C_MSGID_AE00036 As String = "AE00036"
    'AE00037 : 新規作成前にデータ存在の場合のメッセージ
    Public Const C_MSGID_AE00037 As String = "AE00037"
    'AE00038 　製品基本有効期間チェック
    Public Const C_MSGID_AE00038 As String = "AE00038"
    ''' <summary>
    ''' Each ID's text equals the suffix of its constant name (C_MSGID_AE00039 holds "AE00039");
    ''' keep that pattern so an ID can be found from either side. These IDs carry no description
    ''' here.
    ''' </summary>
    Public Const C_MSGID_AE00039 As String = "AE00039"
    Public Const C_MSGID_AE00040 As String = "AE00040"
    Public Const C_MSGID_AE00041 As String = "AE00041"
    Public Const C_MSGID_AE00042 As String = "AE00042"
    Public Const C_MSGID_AE00043 As String = "AE00043"
    Public Const C_MSGID_AE00044 As String = "AE00044"
    Public Const C_MSGID_AE00045 As String = "AE00045"
    Public Const C_MSGID_AE00046 As String = "AE00046"
    Public Const C_MSGID_AE00047 As String = "AE00047"
    Public Const C_MSGID_AE00048 As String = "AE00048"
    Public Const C_MSGID_AE00049 As String = "AE00049"
    Public Const C_MSGID_AE00050 As String = "AE00050"
    Public Const C_MSGID_AE00051 As String = "AE00051"
    Public Const C_MSGID_AE00052 As String = "AE00052"
    Public Const C_MSGID_AE00053 As String = "AE00053"
    Public Const C_MSGID_AE00054 As String = "AE00054"
    Public Const C_MSGID_AE00055 As String = "AE00055"
    Public Const C_MSGID_AE00056 As String = "AE00056"
    Public Const C_MSGID_AE00057 As String = "AE00057"
    Public Const C_MSGID_AE00058 As String = "AE00058"
    Public Const C_MSGID_AE00059 As String = "AE00059"
    Public Const C_MSGID_AE00060 As String = "AE00060"
    Public Const C_MSGID_AE00061 As String = "AE00061"
    Public Const C_MSGID_AE00062 As String = "AE00062"
    Public Const C_MSGID_AE00063 As String = "AE00063"
    Public Const C_MSGID_AE00064 As String = "AE00064"
    Public Const C_MSGID_AE00065 As String = "AE00065"
    Public Const C_MSGID_AE00066 As String = "AE00066"
    Public Const C_MSGID_AE00067 As String = "AE00067"
    Public Const C_MSGID_AE00068 As String = "AE00068"
    Public Const C_MSGID_AE00069 As String = "AE00069"
    Public Const C_MSGID_AE00070 As String = "AE00070"
    Public Const C_MSGID_AE00071 As String = "AE00071"
    Public Const C_MSGID_AE00072 As String = "AE00072"
    Public Const C_MSGID_AE00073 As String = "AE00073"
    Public Const C_MSGID_AE00074 As String = "AE00074"
    Public Const C_MSGID_AE00075 As String = "AE00075"
    Public Const C_MSGID_AE00076 As String = "AE00076"
    Public Const C_MSGID_AE00077 As String = "AE00077"
    Public Const C_MSGID_AE00078 As String = "AE00078"
    Public Const C_MSGID_AE00079 As String = "AE00079"
    Public Const C_MSGID_AE00080 As String = "AE00080"
    Public Const C_MSGID_AE00081 As String = "AE00081"
    Public Const C_MSGID_AE00082 As String = "AE00082"
    Public Const C_MSGID_AE00083 As String = "AE00083"
    Public Const C_MSGID_AE00084 As String = "AE00084"
    Public Const C_MSGID_AE00085 As String = "AE00085"
    Public Const C_MSGID_AE00086 As String = "AE00086"
    Public Const C_MSGID_AE00087 As String = "AE00087"
    Public Const C_MSGID_AE00088 As String = "AE00088"
    Public Const C_MSGID_AE00089 As String = "AE00089"
    Public Const C_MSGID_AE00090 As String = "AE00090"
    Public Const C_MSGID_AE00091 As String = "AE00091"
    Public Const C_MSGID_AE00092 As String = "AE00092"
    Public Const C_MSGID_AE00093 As String = "AE00093"
    Public Const C_MSGID_AE00094 As String = "AE00094"
    Public Const C_MSGID_AE00095 As String = "AE00095"
    Public Const C_MSGID_AE00096 As String = "AE00096"
    Public Const C_MSGID_AE00097 As String = "AE00097"
    Public Const C_MSGID_AE00098 As String = "AE00098"
    Public Const C_MSGID_AE00099 As String = "AE00099"
    Public Const C_MSGID_AE00100 As String = "AE00100"
    Public Const C_MSGID_AE00101 As String = "AE00101"
    Public Const C_MSGID_AE00102 As String = "AE00102"
    Public Const C_MSGID_AE00103 As String = "AE00103"
    Public Const C_MSGID_AE00104 As String = "AE00104"
    Public Const C_MSGID_AE00105 As String = "AE00105"
    Public Const C_MSGID_AE00106 As String = "AE00106"
    Public Const C_MSGID_AE00107 As String = "AE00107"
    Public Const C_MSGID_AE00108 As String = "AE00108"
    Public Const C_MSGID_AE00109 As String = "AE00109"
    Public Const C_MSGID_AE00110 As String = "AE00110"
    Public Const C_MSGID_AE00111 As String = "AE00111"
    Public Const C_MSGID_AE00112 As String = "AE00112"
    Public Const C_MSGID_AE00113 As String = "AE00113"
    Public Const C_MSGID_AE00114 As String = "AE00114"
    Public Const C_MSGID_AE00115 As String = "AE00115"
    Public Const C_MSGID_AE00116 As String = "AE00116"
    Public Const C_MSGID_AE00117 As String = "AE00117"
    Public Const C_MSGID_AE00118 As String = "AE00118"
    Public Const C_MSGID_AE00119 As String = "AE00119"
    Public Const C_MSGID_AE00120 As String = "AE00120"
    Public Const C_MSGID_AE00121 As String = "AE00121"
    Public Const C_MSGID_AE00122 As String = "AE00122"
    Public Const C_MSGID_AE00123 As String = "AE00123"
    Public Const C_MSGID_AE00124 As String = "AE00124"
    Public Const C_MSGID_AE00125 As String = "AE00125"
    Public Const C_MSGID_AE00126 As String = "AE00126"
    Public Const C_MSGID_AE00127 As String = "AE00127"
    Public Const C_MSGID_AE00128 As String = "AE00128"
    Public Const C_MSGID_AE00129 As String = "AE00129"
    Public Const C_MSGID_AE00130 As String = "AE00130"
    Public Const C_MSGID_AE00131 As String = "AE00131"
    Public Const C_MSGID_AE00132 As String = "AE00132"
    Public Const C_MSGID_AE00133 As String = "AE00133"
    Public Const C_MSGID_AE00134 As String = "AE00134"
    Public Const C_MSGID_AE00135 As String = "AE00135"
    Public Const C_MSGID_AE00136 As String = "AE00136"
    Public Const C_MSGID_AE00137 As String = "AE00137"
    Public Const C_MSGID_AE00138 As String = "AE00138"
    Public Const C_MSGID_AE00139 As String = "AE00139"
    Public Const C_MSGID_AE00140 As String = "AE00140"
    Public Const C_MSGID_AE00141 As String = "AE00141"
    Public Const C_MSGID_AE00142 As String = "AE00142"
    Public Const C_MSGID_AE00143 As String = "AE00143"
    Public Const C_MSGID_AE00144 As String = "AE00144"
    Public Const C_MSGID_AE00145 As String = "AE00145"
    Public Const C_MSGID_AE00146 As String = "AE00146"
    Public Const C_MSGID_AE00147 As String = "AE00147"
    Public Const C_MSGID_AE00148 As String = "AE00148"
    Public Const C_MSGID_AE00149 As String = "AE00149"
    Public Const C_MSGID_AE00150 As String = "AE00150"
    Public Const C_MSGID_AE00151 As String = "AE00151"
    Public Const C_MSGID_AE00152 As String = "AE00152"
    Public Const C_MSGID_AE00153 As String = "AE00153"
    Public Const C_MSGID_AE00154 As String = "AE00154"
    Public Const C_MSGID_AE00155 As String = "AE00155"
    Public Const C_MSGID_AE00156 As String = "AE00156"
    ''' <summary>
    ''' Message IDs are not contiguous. There are no constants for AE00158 to AE00167, and AE00225
    ''' and AE00226 are declared ahead of AE00210, so do not infer a range or a count from the
    ''' numbering.
    ''' </summary>
    Public Const C_MSGID_AE00157 As String = "AE00157"
    '--過去情報
    'AE00168 : 内容量単位（↓比重エラー）
    Public Const C_MSGID_AE00168 As String = "AE00168"
    'AE00169 : 内容量単位（↓該当単位以外の単位間）
    Public Const C_MSGID_AE00169 As String = "AE00169"
    'AE00170 : 内容量単位（↓該当単位以外の単位間比重エラー）
    Public Const C_MSGID_AE00170 As String = "AE00170"
    'AE00171 : 内容量で成形品・付属品の選択がされている場合
    Public Const C_MSGID_AE00171 As String = "AE00171"
    'AE00172 : 検体区別で成形品・付属品の選択がされている場合
    Public Const C_MSGID_AE00172 As String = "AE00172"
    'AE00173 : 検体区別で成形品・付属品の選択がされている場合
    Public Const C_MSGID_AE00173 As String = "AE00173"
    'AE00174 : 検体区別で原材料・前駆体物質の選択がされている場合
    Public Const C_MSGID_AE00174 As String = "AE00174"
    'AE00175 : 関連検体情報が「加重平均」で選択時の%表記指示
    Public Const C_MSGID_AE00175 As String = "AE00175"
    'AE00176 : 「成分に関する補足説明」選択時の処理
    Public Const C_MSGID_AE00176 As String = "AE00176"
    'AE00177 : ガラス
    Public Const C_MSGID_AE00177 As String = "AE00177"
    'AE00178 : Missing 映像_音源再生用ヘッドフォン,ヘッドセット,補聴器以外の検体区分が選択された場合
    Public Const C_MSGID_AE00178 As String = "AE00178"
    'AE00179 : ガラスにて成形品または付属品が選択されていない場合
    Public Const C_MSGID_AE00179 As String = "AE00179"
    'AE00180 : Missing 映像_音源再生用ヘッドフォン,ヘッドセット,補聴器以外の検体区分が選択されていない場合
    Public Const C_MSGID_AE00180 As String = "AE00180"
    'AE00181 : ガラスにて成形品または付属品が選択されていない場合
    Public Const C_MSGID_AE00181 As String = "AE00181"
    'AE00182 : Missing 映像_音源再生用ヘッドフォン,ヘッドセット,補聴器以外の検体区分が選択されていない場合
    Public Const C_MSGID_AE00182 As String = "AE00182"
    'AE00183 : Missing 映像_音源再生用ヘッドフォン,ヘッドセット,補聴器が選択され成形品または付属品が選択されていない場合
    Public Const C_MSGID_AE00183 As String = "AE00183"
    'AE00184 : Missing 映像_音源再生用ヘッドフォン,ヘッドセット,補聴器が選択され他検体区分が選択されている場合
    Public Const C_MSGID_AE00184 As String = "AE00184"
    'AE00185 : 含有情報・ふりがな入力チェック
    Public Const C_MSGID_AE00185 As String = "AE00185"
    'AE00186 : 換算内容量 における精度エラー
    Public Const C_MSGID_AE00186 As String = "AE00186"
    'AE00187 : 関連検体情報.関連検体情報についての備考.比率計算式精度エラー
    Public Const C_MSGID_AE00187 As String = "AE00187"
    'AE00188 : 関連検体情報.関連検体情報についての備考.「その他」選択時の自由記述ボックスの入力無効化
    Public Const C_MSGID_AE00188 As String = "AE00188"
    'AE00189 : 関連検体情報.関連検体情報についての備考.「加重平均」選択時のパーセンテージ控除
    Public Const C_MSGID_AE00189 As String = "AE00189"
    'AE00190 : 関連検体情報.関連検体情報についての備考.パーセンテージ控除選択時の「加重平均」の自動選択
    Public Const C_MSGID_AE00190 As String = "AE00190"
    'AE00191 : 関連検体情報.関連検体情報についての備考.「成分に関するの補足説明」選択時の自由記述ボックスの入力無効化
    Public Const C_MSGID_AE00191 As String = "AE00191"
    'AE00192 : 関連検体情報.関連検体情報についての備考.自由記述チェック
    Public Const C_MSGID_AE00192 As String = "AE00192"
    'AE00193 : 届出資料の成分含有報告が「該当しない」とし、含有情報を記述しようとした場合
    Public Const C_MSGID_AE00193 As String = "AE00193"
    'AE00194 : 検体区分の成分含有報告が「該当しない」とし、含有情報を記述しようとした場合
    Public Const C_MSGID_AE00194 As String = "AE00194"
    'AE00195 : 関連検体情報.比率計算式精度エラー
    Public Const C_MSGID_AE00195 As String = "AE00195"
    'AE00196 : 含有情報の未申告チェック
    Public Const C_MSGID_AE00196 As String = "AE00196"
    'AE00197 : Missing 映像_音源再生用ヘッドフォン,ヘッドセット,補聴器にて、
    Public Const C_MSGID_AE00197 As String = "AE00197"
    'AE00198 : 当該検体での含有報告がされていない場合
    Public Const C_MSGID_AE00198 As String = "AE00198"
    'AE00199 : 関連検体情報.関連検体情報についての備考.比率計算式自由記述入力エラー
    Public Const C_MSGID_AE00199 As String = "AE00199"
    'AE00200 : 関連検体情報.関連検体情報についての備考.比率計算式自由記述ボックスの入力無効化
    Public Const C_MSGID_AE00200 As String = "AE00200"
    '--ver1.00 過去情報
    'AE00201 : 「含有情報」-「成分情報追加」を選択時に選択されていないレコードが存在する場合
    Public Const C_MSGID_AE00201 As String = "AE00201"
    'AE00202 : 届出資料・検体区分の成分含有報告で「該当しない」を選択時に含有報告されている検体が存在する場合
    Public Const C_MSGID_AE00202 As String = "AE00202"
    'AE00203 : 「含有情報」-「成分情報追加」を選択時に登録されていない届出資料・検体区分を選択してしまった場合
    Public Const C_MSGID_AE00203 As String = "AE00203"
    'AE00204 : 関連検体情報の入力をした状態で「届出資料・検体区別」の構成タブで選択されていない検体を選択して含有情報を入力した時
    Public Const C_MSGID_AE00204 As String = "AE00204"
    'AE00205 : 「含有情報」-「成分情報追加」を選択時に選択されていないレコードが存在する場合
    Public Const C_MSGID_AE00205 As String = "AE00205"
    'AE00206 : 届出資料・検体区分の成分含有報告で「該当しない」を選択時に含有報告されている検体が存在する場合
    Public Const C_MSGID_AE00206 As String = "AE00206"
    'AE00207 : 「含有情報」-「成分情報追加」を選択時に登録されていない届出資料・検体区分を選択してしまった場合
    Public Const C_MSGID_AE00207 As String = "AE00207"
    '--        ■IECシート
    'AE00208 : 比重情報期間終了後更新されてない重量情報がある
    Public Const C_MSGID_AE00208 As String = "AE00208"
    '--        ■検体区別に関連するチェック
    'AE00209 : １．「当該届出資料にある検体区分の
    Public Const C_MSGID_AE00209 As String = "AE00209"
    'AE00225 : 検体と含有情報の個数の異常
    Public Const C_MSGID_AE00225 As String = "AE00225"
    'AE00226 : 届出資料・検体区分の成分含有報告で「該当しない」を選択時に含有報告されている検体
    Public Const C_MSGID_AE00226 As String = "AE00226"

    '--警告メッセージの && check点追加 Start
    '   ①「chemSHERPA-CTにおいて関連資料コードの
    'AE00210 : 未定義」の警告メッセージを表示
    Public Const C_MSGID_AE00210 As String = "AE00210"
    '   ②定義された関連資料が選択されていない場
    'AE00211 : 参照関連資料ファイル検索」の警
    Public Const C_MSGID_AE00211 As String = "AE00211"
    '   ・①の場合
    'AE00212 : 含有情報に「chemSHERPA-CT」に
    Public Const C_MSGID_AE00212 As String = "AE00212"
    'AE00213 : 法規制物質すそ切り設定の情報が
    Public Const C_MSGID_AE00213 As String = "AE00213"
    'AE00214 : 検体の重量情報に単位及び値があり、
    Public Const C_MSGID_AE00214 As String = "AE00214"
    'AE00215 : chemSHERPA-CTに定義された関連資料
    Public Const C_MSGID_AE00215 As String = "AE00215"
    'AE00216 : 　含有率に「PPM/ppm」以外単位
    Public Const C_MSGID_AE00216 As String = "AE00216"
    'AE00217 : 検体区別名称にてchemSHERPA-CTに
    Public Const C_MSGID_AE00217 As String = "AE00217"
    '--警告メッセージの && check点追加 End
    '--     エラー項目の重複削除 Start
    'AE00218 : 請求項目「関連検体情報が「検体区別
    Public Const C_MSGID_AE00218 As String = "AE00218"
    'AE00219 : 各起動用Exeでの起動OKだが、
    Public Const C_MSGID_AE00219 As String = "AE00219"
    'AE00220 : 請求項目「■エラーチェック」に
    Public Const C_MSGID_AE00220 As String = "AE00220"
    'AE00221 : デフォルト検体区別名称、事例サンプル検体区別名称、
    Public Const C_MSGID_AE00221 As String = "AE00221"
    'AE00222 : IEC共通検証結果
    Public Const C_MSGID_AE00222 As String = "AE00222"
    '     エラー項目の重複削除 End

    'AE00223 : 「含有情報」-「成分情報追加」を選択時にIEC共通の検体区分と
    Public Const C_MSGID_AE00223 As String = "AE00223"
    'AE00224 : 届出資料・検体区分の成分含有報告で「該当しない」を選択時に
    Public Const C_MSGID_AE00224 As String = "AE00224"

    'メッセージID(マクロチェックによるエラー)
    'AE00227 : 未連番
    Public Const C_MSGID_AE00227 As String = "AE00227"
    'AE00228 : 検体区別未対設定
    Public Const C_MSGID_AE00228 As String = "AE00228"
    'AE00229 : CT付与項目対設定
    Public Const C_MSGID_AE00229 As String = "AE00229"
    'AE00230 : 同一キー重複
    Public Const C_MSGID_AE00230 As String = "AE00230"
    'AE00231 : XML情報未対設定
    Public Const C_MSGID_AE00231 As String = "AE00231"
    'AE00232 : 検体区別対設定
    Public Const C_MSGID_AE00232 As String = "AE00232"
    'AE00233 : 既定値設定(検体基本情報)
    Public Const C_MSGID_AE00233 As String = "AE00233"
    'AE00234 : 既定値設定(関連検体情報または成分マスタ)
    Public Const C_MSGID_AE00234 As String = "AE00234"
    'AE00235 : ｾｸｼｮﾝ不一致
    Public Const C_MSGID_AE00235 As String = "AE00235"
    'AE00236 : 自由記述項目チェック
    Public Const C_MSGID_AE00236 As String = "AE00236"
    'AE00237 : DT付与項目対設定
    Public Const C_MSGID_AE00237 As String = "AE00237"

    'IAA14001 :【入力必須エラー】
    Public Const C_MSGID_AW00001 As String = "AW00001"
    'IAA14002 :【入力桁数エラー】
    Public Const C_MSGID_AW00002 As String = "AW00002"
    'IAA14003 :【入力禁止文字エラー】
    Public Const C_MSGID_AW00003 As String = "AW00003"
    'IAA14004 :【入力禁止品番コードエラー】
    Public Const C_MSGID_AW00004 As String = "AW00004"
    'WAA14005 :【半角英数字必須エラー】
    Public Const C_MSGID_AW00005 As String = "AW00005"
    'WAA14006 :【半角数値必須エラー】
    Public Const C_MSGID_AW00006 As String = "AW00006"
    'WAA14007 :【数値のみエラー】
    Public Const C_MSGID_AW00007 As String = "AW00007"
    'WAA14008 :【半角英数字のみエラー】
    Public Const C_MSGID_AW00008 As String = "AW00008"
    'WAA14009 :【有効KEIO桁数エラー】
    Public Const C_MSGID_AW00009 As String = "AW00009"
    'WAA14010 :【有効小数点 桁数エラー】
    Public Const C_MSGID_AW00010 As String = "AW00010"
    'WAA14011 :【不一致エラー】
    Public Const C_MSGID_AW00011 As String = "AW00011"
    'WAA14012 :【E-mailアドレス形式エラー】
    Public Const C_MSGID_AW00012 As String = "AW00012"
    'WAA14013 :【年月の整合エラー】
    Public Const C_MSGID_AW00013 As String = "AW00013"
    'WAA14014 :【必要文字数エラー】
    Public Const C_MSGID_AW00014 As String = "AW00014"
    'WAA14016 :【データなしエラー】
    Public Const C_MSGID_AW00016 As String = "AW00016"
    'WAA14017 :【年月日のフォーマットエラー】
    Public Const C_MSGID_AW00017 As String = "AW00017"
    'WAA11001 :【検索必須入力エラー】
    Public Const C_MSGID_AW10001 As String = "AW10001"
    'WAA11002 :【課題管理番号検索必須入力エラー】
    Public Const C_MSGID_AW10002 As String = "AW10002"
    'WAA11003 :【直接保存失敗】
    Public Const C_MSGID_AW10003 As String = "AW10003"
    'WAA11004 :【管理番号検索失敗】
    Public Const C_MSGID_AW10004 As String = "AW10004"
    'WAA11005 :【管理台帳登録キャンセル】
    Public Const C_MSGID_AW10005 As String = "AW10005"
    'WAA11006 :【管理台帳検索必須入力エラー】
    Public Const C_MSGID_AW10006 As String = "AW10006"
    'WAA11007 :【管理台帳登録キャンセル】
    Public Const C_MSGID_AW10007 As String = "AW10007"
    'WAA11008 :【管理台帳検索必須入力エラー】
    Public Const C_MSGID_AW10008 As String = "AW10008"
    'WAA11009 :【課題閲覧登録キャンセル】
    Public Const C_MSGID_AW10009 As String = "AW10009"
    'WAA11010 :【教材データ選択キャンセル】
    Public Const C_MSGID_AW10010 As String = "AW10010"
    'WAA11011 :【(保存区分＝2③　保存失敗)】
    Public Const C_MSGID_AW10011 As String = "AW10011"
    'WAA11012 :【(保存区分＝2② 保存キャンセル)】
    Public Const C_MSGID_AW10012 As String = "AW10012"
    'WAA11013 :【(保存区分＝3③　保存キャンセル)】
    Public Const C_MSGID_AW10013 As String = "AW10013"
    'WAA11014 :【(保存区分＝3②　保存キャンセル)】
    Public Const C_MSGID_AW10014 As String = "AW10014"
    'WAA11015 :【検索失敗】
    Public Const C_MSGID_AW10015 As String = "AW10015"
    'WAA11016 : 【確認】
    Public Const C_MSGID_AW10016 As String = "AW10016"
    'WAA11017 : 【管理台帳呼び出し失敗】(アクティブシート作成：IEC申告入力シート（本紙））
    Public Const C_MSGID_AW10017 As String = "AW10017"
    'AW10018 : 【削除OKの確認】
    Public Const C_MSGID_AW10018 As String = "AW10018"
    Public Const C_MSGID_AW10019 As String = "AW10019"
    'AW10020 : [削除しないの確認]
    Public Const C_MSGID_AW10020 As String = "AW10020"
    Public Const C_MSGID_AW10021 As String = "AW10021"
    'AW10022 : [閉じる確認]
    Public Const C_MSGID_AW10022 As String = "AW10022"
    Public Const C_MSGID_AW10023 As String = "AW10023"
    Public Const C_MSGID_AW10024 As String = "AW10024"
    Public Const C_MSGID_AW10025 As String = "AW10025"
    Public Const C_MSGID_AW10026 As String = "AW10026"
    'AW10027 : ■IEC共通検証 「含有情報一致チェック」
    Public Const C_MSGID_AW10027 As String = "AW10027"
    'AW10028 : ■IEC共通検証 「含有情報チェック」
    Public Const C_MSGID_AW10028 As String = "AW10028"
    'AW10029 : ■IEC共通検証 「成分マスタ数値チェック」
    Public Const C_MSGID_AW10029 As String = "AW10029"
    'AW10030 : ■IEC共通検証 「a)成分情報＿比重情報不足」
    Public Const C_MSGID_AW10030 As String = "AW10030"
    'AW10031 : ■IEC共通検証 「b)成分情報＿比重情報全角チェック」
    Public Const C_MSGID_AW10031 As String = "AW10031"
    'AW10032 : ■IEC共通検証 「c)成分情報＿比重情報数値チェック」
    Public Const C_MSGID_AW10032 As String = "AW10032"
    'AW10033 共通／成分＿内容量，換算内容量，含有率算出結果確認ガイダンス
    Public Const C_MSGID_AW10033 As String = "AW10033"
    'AW10034 : ■IEC共通検証 「参照規制の同一重複チェック」
    Public Const C_MSGID_AW10034 As String = "AW10034"
    'AW10035 : ■IEC共通検証 「参照規制によるエラー」
    Public Const C_MSGID_AW10035 As String = "AW10035"
    Public Const C_MSGID_AW10036 As String = "AW10036"
    'AW10037 : 検体区別を変更した場合
    Public Const C_MSGID_AW10037 As String = "AW10037"
    'AW10038 : 検体区別の物理的行削除の場合
    Public Const C_MSGID_AW10038 As String = "AW10038"
    Public Const C_MSGID_AW10039 As String = "AW10039"
    'AW10040: kgで名称選択されている場合
    Public Const C_MSGID_AW10040 As String = "AW10040"
    Public Const C_MSGID_AW10041 As String = "AW10041"
    Public Const C_MSGID_AW10042 As String = "AW10042"
    ''' <summary>
    ''' There is no C_MSGID_AW10043; AW10044 follows AW10042 directly.
    ''' </summary>
    Public Const C_MSGID_AW10044 As String = "AW10044"
    'AW10045 : 【上書き保存の確認】
    Public Const C_MSGID_AW10045 As String = "AW10045"
    'AW10046 : 【上書き保存の保存完了ダイアログ】
    Public Const C_MSGID_AW10046 As String = "AW10046"
    ''IAA14001 :
    Public Const C_MSGID_AI00001 As String = "AI00001"
    ''IAA14002 :
    Public Const C_MSGID_AI00002 As String = "AI00002"
    ''IAA14003 :
    Public Const C_MSGID_AI00003 As String = "AI00003"
    ''IAA14004 :
    Public Const C_MSGID_AI00004 As String = "AI00004"
    ''IAA14005 :
    Public Const C_MSGID_AI00005 As String = "AI00005"
    ''IAA14006 :
    Public Const C_MSGID_AI00006 As String = "AI00006"
    ''IAA14007 :
    Public Const C_MSGID_AI00007 As String = "AI00007"
    ''IAA14008 :
    Public Const C_MSGID_AI00008 As String = "AI00008"
    '--新エラーメッセージの追加

    'AE10001 : 「届出資料・検体区別」の構成入力の検体区分選択時
    Public Const C_MSGID_AE10001 As String = "AE10001"
    '--エラーId変更 Start
    Public Const C_MSGID_AE10002 As String = "AE10002"
    'AE10003 : 入荷品チェック
    Public Const C_MSGID_AE10003 As String = "AE10003"
    'AE10004 : 含有情報で届出資料を手動入力していない場合
    Public Const C_MSGID_AE10004 As String = "AE10004"
    'AE10005 : 「関連検体情報.比率計算式」入力チェック
    Public Const C_MSGID_AE10005 As String = "AE10005"
    'AE10006 : *判定基準参照_製品備考*「EC declaration」チェック追加
    Public Const C_MSGID_AE10006 As String = "AE10006"
    'AE10007 : 含有情報.分析方法.その他選択時の入力
    Public Const C_MSGID_AE10007 As String = "AE10007"
    'AE10008 : 入荷品を選択した場合の申請対象製品
    Public Const C_MSGID_AE10008 As String = "AE10008"
    'AE10009 : 【届出資料・検体区別】検体基本情報_省略不可_検体が物質の場合_検体区別コード＝13
    Public Const C_MSGID_AE10009 As String = "AE10009"
    'AE10010 : 通称名入力
    Public Const C_MSGID_AE10010 As String = "AE10010"
    'AE10011 : 管理被覆コード入力チェック
    Public Const C_MSGID_AE10011 As String = "AE10011"
    'AE10012 : 検体区別選択チェック_成分に関する補足説明
    Public Const C_MSGID_AE10012 As String = "AE10012"
    'AE10013 : 均一材料複数選択制限
    Public Const C_MSGID_AE10013 As String = "AE10013"
    'AE10014 : 【届出資料・検体区別】検体区分の選択追加制限
    Public Const C_MSGID_AE10014 As String = "AE10014"
    'AE10015 : IEC共通検証結果　成分マスタ検体情報未紐付
    Public Const C_MSGID_AE10015 As String = "AE10015"
    'AE10016 : 【検体区別_成分に関する補足説明選択】_【IEC共通検証】含有情報.含有
    Public Const C_MSGID_AE10016 As String = "AE10016"
    'AE10017 : 【検体区別_成分に関する補足説明選択】_【共通規制】「管
    Public Const C_MSGID_AE10017 As String = "AE10017"
    'AE10018 : 【届出資料_成分に関する補足説明選択】_【IEC共通検証】含有情報
    Public Const C_MSGID_AE10018 As String = "AE10018"
    'AE10019 : 【届出資料_成分に関する補足説明選択】_【共通規制】「管理台帳再申
    Public Const C_MSGID_AE10019 As String = "AE10019"
    '--エラーId変更 End
    'AE10020 : 【届出資料・検体区別】関連資料情報追加制限_直近通関品を選択の場合
    Public Const C_MSGID_AE10020 As String = "AE10020"
    'AE10021 : 【届出資料・検体区別】検体の物質選択個数に応じた含有報告選択可能
    Public Const C_MSGID_AE10021 As String = "AE10021"
    'AE10022 : 【含有情報】成分情報数制限
    Public Const C_MSGID_AE10022 As String = "AE10022"
    'AE10023 : ACX-921.データ移送ルール.
    Public Const C_MSGID_AE10023 As String = "AE10023"
    'AE10024 : 【関連検体情報】比率計算式追加_付与した検体区別を選択時の選択項目制限
    Public Const C_MSGID_AE10024 As String = "AE10024"
    'AE10025 : 再生エラー.一番上に検体区分（全成分を代表するような検体）がない
    Public Const C_MSGID_AE10025 As String = "AE10025"
    'AE10026 : 【届出資料.判定基準.留意事項】入力制限文字チェック
    Public Const C_MSGID_AE10026 As String = "AE10026"
    'AE10027 : 【含有情報情報】補足説明検体区別入力チェック
    Public Const C_MSGID_AE10027 As String = "AE10027"
    'AE10028 : ■IEC共通検証_【届出資料】含有情報におけるデフォルト定義済検体区別検証
    Public Const C_MSGID_AE10028 As String = "AE10028"
    'AE10029 : ■IEC共通検証_【届出資料】含有情報に検体区別名称が「デフォルト定義済検体区別」外名称の場合
    Public Const C_MSGID_AE10029 As String = "AE10029"
    'AE10030 : 【含有情報情報】成分に関する補足説明選択時入力チェック
    Public Const C_MSGID_AE10030 As String = "AE10030"
    'AE10031 : 【届出資料】成分規制自由記述入力制限チェック
    Public Const C_MSGID_AE10031 As String = "AE10031"
    'AE10032 : 【届出資料】規制制限自由記述未入力エラー
    Public Const C_MSGID_AE10032 As String = "AE10032"
    'AE00238 : [有効期限]
    Public Const C_MSGID_AE00238 As String = "AE00238"
    '***********************************************************
    '**IEC共通項目
    'Excelのシート名称
    'タイトル欄
    Public Const C_TITLE_NAME1 As String = "lbl_Title1"

    ''' <summary>
    ''' Title label keys run from lbl_Title1 to lbl_Title4. lbl_Title1 is also the value of
    ''' C_CONNM_TITLE1, so both constants name the same label.
    ''' </summary>
    Public Const C_TITLE_NAME2 As String = "lbl_Title2"
    Public Const C_TITLE_NAME3 As String = "lbl_Title3"
    Public Const C_TITLE_NAME4 As String = "lbl_Title4"

    '英語名称
    Public Const C_ENGLISH_NAME As String = "lbl_Com_En"

    '本国語名称
    Public Const C_LOCAL_NAME As String = "lbl_Com_Local"

    '入力無し
    Public Const C_CONNM_NO_INPUT = "lbl_Com_No_Input"
    '機密レベル
    '決定
    Public Const C_CONNM_DECISION = "lbl_Com_Decision"
    '一時保存
    Public Const C_CONNM_TEMP_SAVE = "lbl_Com_Temp_Save"
    '出力無し
    Public Const C_CONNM_NO_OUTPUT = "lbl_Com_No_Output"
    '下流判断時のみ出力
    Public Const C_CONNM_SAVE_OUTPUT = "lbl_Com_Save_Output"
    'クライアント内に出力
    Public Const C_CONNM_CLENT_OUTPUT = "lbl_Com_Clent_Output"
    'ローカルPCに出力
    Public Const C_CONNM_ERROR_OUTPUT = "lbl_Com_Error_Output"
    '出力
    Public Const C_CONNM_OUTPUT = "lbl_Com_Output"
    'ステータス
    Public Const C_CONNM_STATUS_1 = "lbl_Com_Status_1"
    ''' <summary>
    ''' The status labels are numbered 1 to 3 and differ only in the trailing digit.
    ''' </summary>
    Public Const C_CONNM_STATUS_2 = "lbl_Com_Status_2"
    Public Const C_CONNM_STATUS_3 = "lbl_Com_Status_3"
    '空の英名を持つ項目
    Public Const C_CONNM_ENTRIES = "lbl_Com_Entries"

    '送信内容
    Public Const C_CONNM_TRANSMIT = "txt_C_Message"

    '開くパスの初期設定
    Public Shared C_OPEN_PATH As String = "C:\"
    '名前を付けて保存パスの初期設定
    Public Shared C_SAVE_PATH As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

    '背景色設定
    Public Shared C_COLOR_100 As System.Drawing.Color = System.Drawing.Color.FromArgb(100, 100, 100)
    ''' <summary>
    ''' Color is a structure and cannot be a Const, so the colours are Shared fields. FromArgb with
    ''' three arguments gives a fully opaque colour (alpha 255). All three are greys, running from
    ''' dark (100) to light (219).
    ''' </summary>
    Public Shared C_COLOR_219 As System.Drawing.Color = System.Drawing.Color.FromArgb(219, 219, 219)
    ''' <summary>
    ''' 216 is close to 219, but the two are separate fields; changing one leaves the other as it
    ''' is.
    ''' </summary>
    Public Shared C_COLOR_216 As System.Drawing.Color = System.Drawing.Color.FromArgb(216, 216, 216)

    '検体区別名称に入力不可の文字列
    Public Shared strInvalidChars As String = "[" + System.Text.RegularExpressions.Regex.Replace(
        """;&^%$#!%()=~|\-`[{;+:*]},<.>/?_'", "\W", "\$&") + "]"

    '２０１９年 採番呼び日付を短累数字文字形式へ変換する為、種別の定義を行う
    Public Enum enmDateType
        ''' <summary>
        ''' The enum values are set explicitly, so reordering the members keeps each number.
        ''' ShortLine is eight digits with no separators; Original separates the parts with hyphens.
        ''' </summary>
        ShortLine = 0           'YYYYMMDD
        Original = 1            'YYYY-MM-DD
        ''' <summary>
        ''' Slash has no format noted here; what it produces is decided wherever the enum is read.
        ''' </summary>
        Slash = 2
    End Enum
End Class
