''' <summary>
''' Shared helpers for two desktop programs; the code tells them apart only by whether the assembly
''' name is "Article". P_FuncIniGet must run first, because it loads the INI settings into the
''' shared fields that later calls read. The message methods build the message-file path from
''' P_strLanName and P_strDataPath, and the file-name builders put P_strFunctionIdIAA01 at the front
''' of each name. The display methods get text through P_FuncMsgGet, pick an icon and a translated
''' title from the code's second character, and for certain codes delete the Temp folder and end the
''' process. The rest are KeyPress filters, string validators, error colouring, per-form font setup
''' and conversions for version text and decimal separators.
''' </summary>
Public Class CommonUtils

#Region "定数定義"
    ''' <summary>
    ''' Separator placed between the parts of each name that the P_Str...Nm methods build, for
    ''' example between the function ID, "Temp", the number and the time stamp.
    ''' </summary>
    Private Const C_LINE As String = "_"
    Private Const C_MD_LINE As String = "-"

    ''' <summary>IEC記事固定IEC拡張子</summary>
    Private Const C_IEC As String = ".xml"
    ''' <summary>IEC記事固定IEC拡張子(2つあり)</summary>
    Private Const C_IEC_DOUBLE As String = "*.xml|*.xml"

    ''' <summary>IEC記事固定shci拡張子</summary>
    Private Const C_SHICI As String = ".shci"
    ''' <summary>IEC記事固定IEC拡張子(2つあり)</summary>
    Private Const C_SHICI_DOUBLE As String = "*.shci|*.shci"

    ''' <summary>XML形式固定拡張子(2つあり)</summary>
    Private Const C_XML_DOUBLE As String = "*.xml|*.xml"

    ''' <summary>IEC・shci形式固定拡張子(それぞれ2つあり)</summary>
    Private Const C_IEC_SHICI As String = "*.shci|*.shci|*.xml|*.xml"

    ''' <summary>年月日時分秒のフォーマット</summary>
    Private Const C_DATE_FORMAT As String = "yyyyMMddHHmmss"
    ''' <summary>番号のフォーマット</summary>
    Private Const C_NO_FORMAT As String = "000"


    ''' <summary>一時作業フォルダ（TEMP）</summary>
    Private Const C_TEMP As String = "Temp"
    ''' <summary>依頼専用ファイルの共通名称</summary>
    Private Const C_REQUEST As String = "_Request_"
    ''' <summary>依頼専用ファイルの共通名称</summary>
    Private Const C_ERROR As String = "_Error_"
    ''' <summary>一時作業フォルダ（Work）</summary>
    Private Const C_WORK As String = "Work"

    ''' <summary>編集IEC/shciファイルの先頭フォーマット</summary>
    Private Const C_CHEMICAL_LINE As String = "Chemical_"

    ''' <summary>デフォルトのフォント</summary>
    Private Const C_FONT_DEFAULT As String = "メイリオ"

    ''' <summary>中国語表示のフォント</summary>
    Private Const C_FONT_CHN As String = "SimSun"

    ''' <summary>中国語表示のフォントサイズ</summary>
    Private Const C_FONT_SIZE_CHN As Single = 1

    ''' <summary>
    ''' DPI that P_SubSetItemHeight compares against. 120 DPI is the 125 percent Windows scaling
    ''' setting, and only at exactly this value is the combo item height changed.
    ''' </summary>
    Public Const C_DISPLAY_DPI_MIDDLE As Single = 120

    ''' <summary>
    ''' Combo box item height, in pixels, that P_SubSetItemHeight applies at 120 DPI. At any other
    ''' DPI the control keeps its own height.
    ''' </summary>
    Public Const C_ITEM_HEIGHT_MIDDLE As Integer = 24

    Public Const C_LBL_SEACHNOTFOUD As String = "lbl_NotFound"

    ''' <summary>
    ''' Marker that P_getConsolidatedVersion writes in place of a substance version.
    ''' P_getSubStanceVersion treats it like an empty version and returns P_substanceMaxVersion
    ''' instead.
    ''' </summary>
    Public Const P_STATUS_VER_NULL As String = "-"

    ''' <summary>
    ''' A fixed period, the same character that convertDecimalNumber uses as the neutral decimal
    ''' mark it converts to and from the culture separator.
    ''' </summary>
    Public Const DEF_DECIMAL_SEPARATOR As String = "."

    ''' <summary>
    ''' A fixed comma, which does not depend on the culture's group separator held in
    ''' SYS_THOUSANDS_SEPARATOR.
    ''' </summary>
    Public Const DEF_THOUSAND_SSEPARATOR As String = ","

    ''' <summary>
    ''' Value 1. Passed as the flag, it makes convertDecimalNumber turn periods into the culture's
    ''' decimal separator.
    ''' </summary>
    Public Const INPUT_FLG As Integer = 1

    ''' <summary>
    ''' Value 2. convertDecimalNumber treats it, like any value other than 1, as the request to turn
    ''' the culture separator back into a period.
    ''' </summary>
    Public Const OUTPUT_FLG As Integer = 2

#End Region
#Region "プロパティー定義"

    ''' <summary>
    ''' Iniファイルを使用します
    ''' Iniファイルのパス
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strIniFileName As String

    ''' <summary>
    ''' Iniファイルを使用します
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_DebugMode As String

    ''' <summary>データベース名称</summary>
    Public Shared P_strDbName As String
    ''' <summary>言語名称</summary>
    Public Shared P_strLanName As String
    ''' <summary>iecArticle_Homeのパス</summary>
    Public Shared P_strIecArticleHomePath As String


    ''' <summary>
    ''' メッセージファイルのパス
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strDataPath As String

    ''' <summary>
    ''' XML固有チェック用 
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_XMLValidationChk As String
    ''' <summary>
    ''' 記事管理機能(IAA01)の機能ID
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strFunctionIdIAA01 As String

    ''' <summary>
    ''' 規制type1
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_01 As String
    ''' <summary>
    ''' 規制type2
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_02 As String
    ''' <summary>
    ''' 規制type3
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_03 As String
    ''' <summary>
    ''' 規制type4
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_04 As String
    ''' <summary>
    ''' 規制type5
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_05 As String
    ''' <summary>
    ''' 規制type6
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_06 As String
    ''' <summary>
    ''' 規制type7
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_07 As String
    ''' <summary>
    ''' 規制type8
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_08 As String

    ''' <summary>
    ''' 規制type9
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strRegulation_Type_09 As String
    ''' <summary>
    ''' Read by P_FuncIniGet from the section and key both named WEBSITE. A missing or empty entry
    ''' makes the whole INI load return -1.
    ''' </summary>
    Public Shared P_strWebSite As String
    ''' <summary>
    ''' Read from section and key TIMING. It is the last entry P_FuncIniGet reads, so it is set only
    ''' when every earlier entry was found.
    ''' </summary>
    Public Shared P_strTiming As String

    ''' <summary>
    ''' AssemblyName
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_strApplicationFlg As String

    ''' <summary>
    ''' Fontのデフォルトサイズ
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_sinFont As Single = 9.75
    ''' <summary>
    ''' FormのHeigthの長さ　
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_intHeigth As Integer = 726
    ''' <summary>
    ''' FormのWidthの長さ　
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_intWidth As Integer = 1024
    ''' <summary>
    ''' Form単位の初期表示のフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_boolNoDispMsgFlg As Boolean = False
    ''' <summary>
    ''' Fontのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_dicInitFont As New Dictionary(Of String, List(Of Single))
    ''' <summary>
    ''' メッセージに付加するエラー内容
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared errorContent As Exception = Nothing
#End Region
#Region "関数定義"
    ' iniファイル取付処理 API定義
    ''' <summary>
    ''' iniファイル操作
    ''' </summary>
    ''' <param name="lpApplicationName">セクション(Windows 3.0以降対応)</param>
    ''' <param name="lpKeyName">キーワード(Windows 3.0以降対応)</param>
    ''' <param name="lpDefault">デフォルト値(Windows 3.0以降対応)</param>
    ''' <param name="lpReturnedString">データ</param>
    ''' <param name="nSize">バッファーサイズ(Windows 3.0以降対応)</param>
    ''' <param name="lpFileName">INIファイル (lpAppNamesをNothingにした場合、このパラメータはWindows 3.1.でのみサポート）</param>
    ''' <returns>0:リード失敗 0&lt;:リード成功</returns>
    ''' <remarks></remarks>
    Public Declare Auto Function funcGetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" _
                                       (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
                                        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
                                        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpDefault As String, _
                                        ByVal lpReturnedString As String, _
                                        ByVal nSize As Integer, _
                                        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpFileName As String) _
                                       As Integer

    ''' <summary>
    ''' iniファイル作成
    ''' </summary>
    ''' <param name="section">セクション(Windows 3.0以降対応)</param>
    ''' <param name="entry">キーワード(Windows 3.0以降対応)</param>
    ''' <param name="buf">データ</param>
    ''' <param name="ininm">INIファイル (lpAppNamesをNothingにした場合、このパラメータはWindows 3.1.でのみサポート）</param>
    ''' <returns>0:保護失敗 0&lt;:保護成功</returns>
    ''' <remarks></remarks>
    Public Declare Auto Function funcWritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" _
                                       (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal section As String, _
                                        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal entry As String, _
                                        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal buf As String, _
                                        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal ininm As String) _
                                       As Long

    ''' <summary>
    ''' iniファイルの初期情報を取得します
    ''' </summary>
    ''' <returns>0:取得成功 -1:取得失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncIniGet() As Integer
        ' Receives the API result, the number of characters copied. It is 0 when the key is
        ' missing or its value is empty, because the default passed is an empty string.
        Dim intRetVal As Integer
        Dim strWork As String = String.Empty
        ' A 256-character buffer that the API fills in place. It is reset before each read so
        ' every call starts with a fresh buffer that matches the size argument of 256.
        Dim strWorkPath As String = Space(256)

        '処理結果初期値セット
        P_FuncIniGet = -1

        ' The result was preset to -1, so every early exit below reports failure. Settings read
        ' before the failing entry stay in the shared fields, so callers must not rely on partly
        ' loaded values after a -1.
        Try

            '実行中アプリがArticleかわかるため
            P_strApplicationFlg = My.Application.Info.AssemblyName
            ' The assembly name decides which program this is. Any name other than "Article" is
            ' treated as Chemical and uses Chemical.INI, key DORTELOR01 and the Chemical message files.
            If "Article".Equals(P_strApplicationFlg) Then
                'Acticleの事、Iniファイルの名称
                P_strIniFileName = My.Application.Info.DirectoryPath & "\Article.INI"
            Else
                'Chemicalの事、Iniファイルの名称
                P_strIniFileName = My.Application.Info.DirectoryPath & "\Chemical.INI"
            End If


            '-------------------------------------------------------------------------------
            ' DB名称の取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            ' Reads DbName from section ConnectionInfo of the program's INI file, chosen just
            ' above from the assembly name.
            intRetVal = funcGetPrivateProfileString("ConnectionInfo" _
                                                  , "DbName" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            ' Exit Function returns the preset -1 here, the same outcome as the Return -1 used for
            ' later entries.
            If intRetVal <= 0 Then
                Exit Function
            End If
            ' The API ends the value with a null character. InStr finds its 1-based position and
            ' Left keeps what comes before it: for the value "ABC" the null is at position 4 and 3
            ' characters are kept.
            P_strDbName = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            'Debug 状態の取得　true,false
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("Control" _
                                                  , "ExecuteMode" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Exit Function
            End If
            ' Kept as the raw ExecuteMode text. Nothing here converts it to a Boolean.
            P_DebugMode = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 言語チェックの取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            ' Reads the language code from key LangChice in section LangInfo; the key is used
            ' exactly as spelled.
            intRetVal = funcGetPrivateProfileString("LangInfo" _
                                                  , "LangChice" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Exit Function
            End If
            strWork = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            ' Turns the INI code into the language name that other methods compare with. A code
            ' other than CN, JP or US leaves P_strLanName as it was, and P_FuncMsgGet then falls
            ' back to the English message file.
            Select Case strWork
                Case "CN"       '中国(簡体字)
                    P_strLanName = "Chinese"
                Case "JP"       '日本
                    P_strLanName = "Japanese"
                Case "US"       '英語
                    P_strLanName = "English"
            End Select

            '-------------------------------------------------------------------------------
            ' iecArticle_Homeのパスを取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            ' Home path for article data, read from section Path like the data path below.
            intRetVal = funcGetPrivateProfileString("Path" _
                                                  , "IecArticleHOME" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If
            P_strIecArticleHomePath = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            ' GetFullPath resolves a relative INI value against the process's current directory,
            ' so "..\Home" becomes the parent of the current directory followed by "Home".
            P_strIecArticleHomePath = System.IO.Path.GetFullPath(P_strIecArticleHomePath)

            '-------------------------------------------------------------------------------
            ' メッセージファイルのパスを取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            ' Folder that holds the message files P_FuncMsgGet opens.
            intRetVal = funcGetPrivateProfileString("Path" _
                                                  , "DataPATH" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strDataPath = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            ' GetFullPath makes the path absolute and keeps a trailing backslash. P_FuncMsgGet
            ' appends names such as "Article_jpn.ini" with no separator, so the INI value has to
            ' end with one.
            P_strDataPath = System.IO.Path.GetFullPath(P_strDataPath)

            '-------------------------------------------------------------------------------
            ' 記事管理機能(IAA01)の機能IDを取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)
            ' Article reads key IAA01 and every other assembly reads DORTELOR01. Both results land
            ' in P_strFunctionIdIAA01, which begins every generated Temp, Error and Request file
            ' name.
            If "Article".Equals(P_strApplicationFlg) Then
                intRetVal = funcGetPrivateProfileString("FunctionID" _
                                                  , "IAA01" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            Else
                intRetVal = funcGetPrivateProfileString("FunctionID" _
                                                 , "DORTELOR01" _
                                                 , "" _
                                                 , strWorkPath _
                                                 , 256 _
                                                 , P_strIniFileName)
            End If
            If intRetVal <= 0 Then
                Return -1
            End If
            P_strFunctionIdIAA01 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            '-------------------------------------------------------------------------------
            ' XML固有チェックを取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            ' Read from section and key XMLValidationChk and stored as raw text.
            intRetVal = funcGetPrivateProfileString("XMLValidationChk" _
                                                  , "XMLValidationChk" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If
            P_XMLValidationChk = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type1を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            ' Nine regulation types follow, each with a section and key of the same name. All nine
            ' must be present and non-empty for the load to return 0.
            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_01" _
                                                  , "REGULATION_TYPE_01" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_01 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type2を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_02" _
                                                  , "REGULATION_TYPE_02" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_02 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            '-------------------------------------------------------------------------------
            ' 規制type3を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_03" _
                                                  , "REGULATION_TYPE_03" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_03 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type4を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_04" _
                                                  , "REGULATION_TYPE_04" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_04 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type5を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_05" _
                                                  , "REGULATION_TYPE_05" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_05 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)


            '-------------------------------------------------------------------------------
            ' 規制type6を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_06" _
                                                  , "REGULATION_TYPE_06" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If
            P_strRegulation_Type_06 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type7を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_07" _
                                                  , "REGULATION_TYPE_07" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_07 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type8を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_08" _
                                                  , "REGULATION_TYPE_08" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_08 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

            '-------------------------------------------------------------------------------
            ' 規制type9を取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("REGULATION_TYPE_09" _
                                                  , "REGULATION_TYPE_09" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strRegulation_Type_09 = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            '-------------------------------------------------------------------------------
            ' WEBSITEを取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("WEBSITE" _
                                                  , "WEBSITE" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strWebSite = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            '-------------------------------------------------------------------------------
            ' Timingを取得
            '-------------------------------------------------------------------------------
            strWorkPath = Space(256)

            intRetVal = funcGetPrivateProfileString("TIMING" _
                                                  , "TIMING" _
                                                  , "" _
                                                  , strWorkPath _
                                                  , 256 _
                                                  , P_strIniFileName)
            If intRetVal <= 0 Then
                Return -1
            End If

            P_strTiming = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)

        Catch ex As Exception
            ' Rethrows, so the caller gets exceptions from the API call or from GetFullPath, such
            ' as one for an invalid path value, instead of a -1 result.
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncIniGet = 0

    End Function
    ''' <summary>
    ''' 初期情報を取得します
    ''' </summary>
    ''' <param name="strKey1"></param>
    ''' <param name="strKey2"></param>
    ''' <param name="strPaths"></param>
    ''' <param name="strValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncIniGetIniValue(ByVal strKey1 As String, ByVal strKey2 As String, ByVal strPaths As String, ByRef strValue As String) As Integer
        ' Stays 0 when strKey2 is Nothing, so the step that copies the value is skipped and
        ' strValue is left untouched.
        Dim intRetVal As Integer
        Dim strWorkPath As String = Space(256)

        ' The function result is 0 on every normal path, whether or not a value was found. Callers
        ' must preset strValue and check it afterwards to learn whether the key existed.
        P_FuncIniGetIniValue = 0
        intRetVal = 0

        Try

            ' Reads any section and key from any INI file named by strPaths, unlike P_FuncIniGet,
            ' which always reads P_strIniFileName.
            If Not IsNothing(strKey2) Then
                intRetVal = funcGetPrivateProfileString(strKey1 _
                                                     , strKey2 _
                                                     , "" _
                                                     , strWorkPath _
                                                     , Len(strWorkPath) _
                                                     , strPaths)
            End If

            ' A missing key or an empty value makes the API return 0, so strValue keeps whatever
            ' the caller put in it.
            If intRetVal > 0 Then
                strValue = Left(strWorkPath, InStr(strWorkPath, vbNullChar) - 1)
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return P_FuncIniGetIniValue

    End Function
    ''' <summary>
    ''' iniファイルに値を書き込みます
    ''' </summary>
    ''' <returns>書き込み結果</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FunclngWriterIni(ByVal strKey1 As String _
                                         , ByVal strKey2 As String _
                                         , ByVal strPaths As String _
                                         , ByRef strValue As String) As Long

        ' Returns 0 without writing when strValue is Nothing. Otherwise it returns the API result,
        ' which is nonzero on success.
        P_FunclngWriterIni = 0
        Try

            If Not IsNothing(strValue) Then

                ' WritePrivateProfileString creates the file, section or key as needed and
                ' replaces any existing value for that key.
                P_FunclngWriterIni = funcWritePrivateProfileString(strKey1 _
                                                                , strKey2 _
                                                                , strValue _
                                                                , strPaths)
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return P_FunclngWriterIni

    End Function
    ''' <summary>
    ''' メッセージモジュールから置き換え文字列をメッセージを取得します
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="strMsgRep1">置き換え文字列１</param>
    ''' <param name="strMsgRep2">置き換え文字列２</param>
    ''' <param name="strMsgRep3">置き換え文字列３</param>
    ''' <param name="strMsgStr">メッセージ情報</param>
    ''' <returns>処理結果 0:正常, 0以外:異常</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncMsgGet(ByVal strMsgCode As String _
                                   , ByVal strMsgRep1 As String _
                                   , ByVal strMsgRep2 As String _
                                   , ByVal strMsgRep3 As String _
                                   , ByRef strMsgStr As String) As Integer
        ' 1-based position of a placeholder in the message text, or 0 when it is absent.
        Dim intStartPos As Integer
        Dim intRetVal As Integer
        Dim strMsg As String
        Dim strWork As String
        Dim strMsgPath As String 'メッセージファイルのパス

        '処理結果初期値セット
        P_FuncMsgGet = -1

        'メッセージコード判定
        If strMsgCode = "" Then
            ' An empty code returns -1 at once, before any file is chosen or opened.
            Exit Function
        End If

        '言語チェックの取得
        Select Case P_strLanName
            ' The message file name is "Article_" or "Chemical_" plus chn, jpn or eng, joined
            ' directly to P_strDataPath.
            Case "Chinese"
                'iniで言語：chinaを利用中の場合はchinaのファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_chn.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_chn.ini"
                End If
            Case "Japanese"
                'iniで言語：日本語を利用中の場合は日本語のファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_jpn.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_jpn.ini"
                End If
            Case "English"
                'iniで言語：英語を利用中の場合は英語のファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_eng.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_eng.ini"
                End If
            ' Also reached when P_FuncIniGet found no language code it knows, or was never run.
            Case Else
                'それ以外の場合は英語のファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_eng.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_eng.ini"
                End If
        End Select

        Try

            ' The buffer holds 256 characters, and the API cuts any longer value to 255 characters
            ' plus the null.
            strMsg = Space(256)

            ' Looks the code up as a key in section MESSAGE of the chosen file.
            intRetVal = funcGetPrivateProfileString("MESSAGE" _
                                                  , strMsgCode _
                                                  , "" _
                                                  , strMsg _
                                                  , Len(strMsg) _
                                                  , strMsgPath)
            ' A missing code or an empty message returns -1 and leaves strMsgStr untouched.
            If intRetVal <= 0 Then
                'Messageファイルの情報取得に失敗しました。
                Exit Function
            End If
            ' Same null trimming as in P_FuncIniGet.
            strWork = Left(strMsg, InStr(strMsg, vbNullChar) - 1)

            '「（*）」が記載されている場合は、変数に置き換える
            intStartPos = InStr(strWork, "（*）")        'SACEのメッセージ内の対象単位一覧を埋め込む対応
            ' Only the first "（*）" is replaced. The token is three characters (full-width
            ' parentheses around an asterisk), hence the skip of 3. For "File （*） missing" and
            ' "a.xml", the token is found at 6 and the result is "File " & "a.xml" & " missing".
            If intStartPos > 0 Then
                ' An empty replacement leaves the placeholder visible in the text.
                If strMsgRep1 <> "" Then
                    strWork = Left(strWork, intStartPos - 1) & strMsgRep1 & Mid(strWork, intStartPos + 3)
                End If
            End If

            '「%%2」が記載されている場合は、変数に置き換える
            intStartPos = InStr(strWork, "%%2")
            ' "%%2" and "%%3" are also three characters and are also replaced only at their first
            ' occurrence. The replacements run in order, so text inserted for "（*）" that itself
            ' contains "%%2" is replaced in this step.
            If intStartPos > 0 Then
                If strMsgRep2 <> "" Then
                    strWork = Left(strWork, intStartPos - 1) & strMsgRep2 & Mid(strWork, intStartPos + 3)
                End If
            End If

            '「%%3」が記載されている場合は、変数に置き換える
            intStartPos = InStr(strWork, "%%3")
            If intStartPos > 0 Then
                If strMsgRep3 <> "" Then
                    strWork = Left(strWork, intStartPos - 1) & strMsgRep3 & Mid(strWork, intStartPos + 3)
                End If
            End If

            '取得メッセージコードのセット
            strMsgStr = strWork
        Catch ex As Exception
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncMsgGet = 0

    End Function


    ''' <summary>
    ''' メッセージモジュールから置き換え文字列メッセージを取得します
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="strMsgStr">メッセージ情報</param>
    ''' <returns>処理結果 0:正常, 0以外:異常</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncMsgGet(ByVal strMsgCode As String _
                                   , ByRef strMsgStr As String) As Integer
        ' Overload without placeholders. It picks the file and looks up the code the same way, but
        ' returns the text exactly as stored.
        Dim intRetVal As Integer
        Dim strMsg As String
        Dim strWork As String
        Dim strMsgPath As String 'メッセージファイルのパス

        '処理結果初期値セット
        P_FuncMsgGet = -1

        'メッセージコード判定
        If strMsgCode = "" Then
            Exit Function
        End If


        '言語チェックの取得
        Select Case P_strLanName
            Case "Chinese"
                'iniで言語：chinaを利用中の場合はchinaのファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_chn.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_chn.ini"
                End If
            Case "Japanese"
                'iniで言語：日本語を利用中の場合は日本語のファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_jpn.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_jpn.ini"
                End If
            Case "English"
                'iniで言語：英語を利用中の場合は英語のファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_eng.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_eng.ini"
                End If
            Case Else
                'それ以外の場合は英語のファイル取得
                If "Article".Equals(P_strApplicationFlg) Then
                    strMsgPath = P_strDataPath & "Article_eng.ini"
                Else
                    strMsgPath = P_strDataPath & "Chemical_eng.ini"
                End If
        End Select


        Try

            strMsg = Space(256)

            ' Same section MESSAGE lookup and 256-character limit as the five-argument overload.
            intRetVal = funcGetPrivateProfileString("MESSAGE" _
                                                  , strMsgCode _
                                                  , "" _
                                                  , strMsg _
                                                  , Len(strMsg) _
                                                  , strMsgPath)
            If intRetVal <= 0 Then
                'Messageファイルの情報取得に失敗しました。
                Exit Function
            End If
            ' Any placeholders in the stored text, such as "%%2", reach the caller unchanged.
            strWork = Left(strMsg, InStr(strMsg, vbNullChar) - 1)

            '取得メッセージコードのセット
            strMsgStr = strWork
        Catch ex As Exception
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncMsgGet = 0

    End Function

    ''' <summary>
    ''' メッセージ取得して、メッセージボックスを表示します
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="strMsgRep1">置き換え文字列１</param>
    ''' <param name="strMsgRep2">置き換え文字列２</param>
    ''' <param name="strMsgRep3">置き換え文字列３</param>
    ''' <param name="intButtons">メッセージポップアップ処理方法</param>
    ''' <param name="strTitle"></param>
    ''' <returns>処理結果 0:正常, 0以外:異常</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncMsgDisp(ByVal strMsgCode As String _
                            , ByVal strMsgRep1 As String _
                            , ByVal strMsgRep2 As String _
                            , ByVal strMsgRep3 As String _
                            , ByVal intButtons As Integer _
                            , Optional ByVal strTitle As String = "") As Integer

        ' Receives the MsgBox result, which becomes the return value: for example 1 for OK, 2 for
        ' Cancel, 6 for Yes and 7 for No. A return of -1 means no box was shown.
        Dim intRes As Integer 'メッセージボックスの結果

        Dim intPopupButtonStyle As Integer
        Dim strMsg As String = "" 'メッセージ内容
        Dim clsLnMessage As CommonLanguageManager
        Dim strPopupTitle As String
        Dim strCheckMsgCode As String = String.Empty

        'Input時チェック除外用ユーティリティインスタンス
        Dim clsFileIo As CommonFileIo
        ' Id of the current process, used only to end it after a shutdown message.
        Dim intProcid As Integer

        '処理結果初期値セット
        P_FuncMsgDisp = -1

        'メッセージデータ取得処理実行
        Try
            ' AERR1 and AERR2 never touch the message file; their text is fixed here. Every other
            ' code goes through P_FuncMsgGet with the three replacement values.
            Select Case Trim(strMsgCode)
                Case ""
                    Exit Function

                Case "AERR1"
                    strMsg = "このプログラムは既に起動されています。"
                Case "AERR2"
                    strMsg = "環境設定ファイルの内容の取得に失敗しました。"
                Case Else

                    '取得処理（正常ではない場合）
                    If P_FuncMsgGet(strMsgCode _
                                    , strMsgRep1 _
                                    , strMsgRep2 _
                                    , strMsgRep3 _
                                    , strMsg) = -1 Then
                        ' A code missing from the message file returns -1 and shows nothing.
                        Exit Function
                    End If
            End Select
            '********************************************
            '第二引数の区分を元に、メッセージボックスに設定する値を設定する
            '********************************************
            clsLnMessage = New CommonLanguageManager

            ' The code's second character picks icon and title. "AE00198" gives "E", so vbCritical
            ' (16) is added to the caller's buttons: with vbOKCancel (1) the style is 17. A code
            ' shorter than two characters throws here.
            Select Case strMsgCode.Substring(1, 1)
                Case "I"
                    intPopupButtonStyle = vbInformation + intButtons
                    ' Titles come from section MESSAGE, keys INFO, WARN and ERROR, through
                    ' CommonLanguageManager.
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "INFO", "")
                Case "W"
                    intPopupButtonStyle = vbExclamation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "WARN", "")
                Case "E"
                    intPopupButtonStyle = vbCritical + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "ERROR", "")
                ' Any other second character shows no icon and an empty title, unless strTitle
                ' supplies one.
                Case Else
                    intPopupButtonStyle = intButtons
                    strPopupTitle = ""
            End Select
            'メッセージボックス表示
            If strTitle = "" Then
                ' A non-empty strTitle replaces the translated title but not the icon.
                intRes = MsgBox(strMsg, intPopupButtonStyle, strPopupTitle)
            Else
                intRes = MsgBox(strMsg, intPopupButtonStyle, strTitle)
            End If

            ' The shutdown code is AE00198 for Article and CE00159 for any other program. Showing
            ' it ends the application once the user closes the box.
            If "Article".Equals(P_strApplicationFlg) Then
                strCheckMsgCode = "AE00198"
            Else
                strCheckMsgCode = "CE00159"
            End If
            ' Compared with the code exactly as the caller passed it.
            If strCheckMsgCode.Equals(strMsgCode) Then
                clsFileIo = New CommonFileIo
                '一時フォルダのTemp配下を全てすくりす
                If clsFileIo.funcBoolExistsFolder(ComCConstIAA.P_strTempPath) = True Then
                    '配下のフォルダも含めて、すくりす
                    clsFileIo.funcBoolRemoveAll(ComCConstIAA.P_strTempPath, True)
                End If

                '■自分に対して、プロセスをキル
                intProcid = Process.GetCurrentProcess().Id
                ' First everything under ComCConstIAA.P_strTempPath is deleted, folders included,
                ' then the process is killed. Kill ends it at once, so this call never returns to
                ' the caller and no later cleanup runs.
                Process.GetProcessById(intProcid).Kill()

            End If


        Catch ex As Exception
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncMsgDisp = intRes

    End Function


    ''' <summary>
    ''' メッセージ取得して、メッセージボックスを表示します
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="intButtons">メッセージポップアップ処理方法</param>
    ''' <param name="strTitle"></param>
    ''' <returns>処理結果 0:正常, 0以外:異常</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncMsgDisp(ByVal strMsgCode As String _
                                         , Optional ByVal intButtons As Integer = 0 _
                                         , Optional ByVal strTitle As String = "") As Integer
        ' Type of the pending exception in errorContent. It is kept after errorContent is cleared,
        ' so the PathTooLongException test further down can still see it.
        Dim errorContext As Type

        Dim intRes As Integer 'メッセージボックスの結果
        ' Message text of that exception, appended to the dialog text between dashed lines.
        Dim strOtherMessage As String
        Dim intPopupButtonStyle As Integer
        Dim strMsg As String = "" 'メッセージ内容
        Dim clsLnMessage As CommonLanguageManager
        Dim strPopupTitle As String
        Dim strCheckMsgCode As String = String.Empty '記事の場合、メッセージコード1
        ' Second shutdown code, set only for Article (AE00238). For other programs it stays empty,
        ' and the guarded test below skips it.
        Dim strCheckMsgCode2 As String = String.Empty '記事の場合、メッセージコード2
        Dim clsFileIo As CommonFileIo
        Dim intProcid As Integer

        errorContext = Nothing

        '処理結果初期値セット
        P_FuncMsgDisp = -1

        'メッセージデータ取得処理実行
        Try
            ' Same fixed AERR1 and AERR2 texts as the other overload. Here the lookup fills no
            ' placeholders.
            Select Case Trim(strMsgCode)
                Case ""
                    Exit Function

                Case "AERR1"
                    strMsg = "このプログラムは既に起動されています。"
                Case "AERR2"
                    strMsg = "環境設定ファイルの内容の取得に失敗しました。"
                Case Else

                    '取得処理（正常ではない場合）
                    If P_FuncMsgGet(strMsgCode _
                                    , strMsg) = -1 Then
                        ' Returns -1 without a box when the code is missing. errorContent is not
                        ' consumed then and stays pending for the next call.
                        Exit Function
                    End If
            End Select

            '*****エラー拡張処理*****
            If Not IsNothing(errorContent) Then
                ' errorContent is a shared field that a caller fills before calling. Of the
                ' display methods here, only this overload reads it, and it clears it after use so
                ' a later message does not repeat the same details.
                errorContext = errorContent.GetType()

                strOtherMessage = errorContent.Message


                ' If the exception has an empty message, this block is skipped, errorContent is
                ' not cleared, and it stays pending.
                If Not String.IsNullOrEmpty(strOtherMessage) Then
                    ' A message containing "ActiveX" swaps the requested message for CE00202's
                    ' text, with no exception details, and that code then also decides the icon.
                    ' If CE00202 is missing, the function returns -1 without showing anything and
                    ' errorContent stays set.
                    If strOtherMessage.Contains("ActiveX") Then
                        strMsgCode = "CE00202"

                        ' The CE00202 text replaces strMsg entirely, so whatever was fetched for
                        ' the original code is dropped.
                        If Not P_FuncMsgGet(strMsgCode, strMsg) = -1 Then
                            ' Jumps past the appending step to the line that clears errorContent.
                            GoTo ErrorOccured
                        Else
                            Exit Function
                        End If
                    End If

                    ' For the message "Save failed." and the exception text "Access denied", the
                    ' box shows the message, a blank line, a dashed line, "Access denied" and
                    ' another dashed line.
                    strMsg = strMsg + vbCrLf & vbCrLf & "----------------------" & vbCrLf & strOtherMessage & vbCrLf & "----------------------"

ErrorOccured:
                    'エラーコンテキクリア
                    errorContent = Nothing
                End If
            End If
            '********************************************
            '第二引数の区分を元に、メッセージボックスに設定する値を設定する
            '********************************************
            clsLnMessage = New CommonLanguageManager()
            ' Uses strMsgCode after any switch to CE00202, whose second character "E" gives the
            ' critical icon.
            Select Case strMsgCode.Substring(1, 1)
                Case "I"
                    intPopupButtonStyle = vbInformation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "INFO", "")
                Case "W"
                    intPopupButtonStyle = vbExclamation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "WARN", "")
                Case "E"
                    intPopupButtonStyle = vbCritical + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "ERROR", "")
                Case Else
                    intPopupButtonStyle = intButtons
                    strPopupTitle = ""
            End Select

            'メッセージボックス表示
            If strTitle = "" Then
                intRes = MsgBox(strMsg, intPopupButtonStyle, strPopupTitle)
            Else
                intRes = MsgBox(strMsg, intPopupButtonStyle, strTitle)
            End If

            ' Article has two shutdown codes, AE00198 and AE00238; other programs have only
            ' CE00159.
            If "Article".Equals(P_strApplicationFlg) Then
                strCheckMsgCode = "AE00198"
                strCheckMsgCode2 = "AE00238"
            Else
                strCheckMsgCode = "CE00159"
            End If
            If Not IsNothing(errorContext) Then

                ' A pending PathTooLongException empties the code, so no shutdown code can match
                ' and the program keeps running after the box. This happens only when errorContent
                ' was set before the call.
                If errorContext.FullName.Contains("System.IO.PathTooLongException") Then
                    ' パスが長すぎる場合はプログラムを停止しない
                    strMsgCode = String.Empty
                End If

            End If

            ' The IsNullOrEmpty guard matters. After a PathTooLongException strMsgCode is empty,
            ' and for non-Article programs strCheckMsgCode2 is empty too; without the guard those
            ' two empty strings would match and end the program.
            If strCheckMsgCode.Equals(strMsgCode) _
                OrElse (Not String.IsNullOrEmpty(strCheckMsgCode2) AndAlso strCheckMsgCode2.Equals(strMsgCode)) Then

                clsFileIo = New CommonFileIo
                '一時フォルダのTemp配下を全てすくりす
                If clsFileIo.funcBoolExistsFolder(ComCConstIAA.P_strTempPath) = True Then
                    '配下のフォルダも含めて、すくりす
                    clsFileIo.funcBoolRemoveAll(ComCConstIAA.P_strTempPath, True)
                End If

                '■自分に対して、プロセスをキル
                intProcid = Process.GetCurrentProcess().Id
                ' Same Temp cleanup and immediate self-kill as the other overload; the caller
                ' never gets a return value.
                Process.GetProcessById(intProcid).Kill()

            End If

        Catch ex As Exception
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncMsgDisp = intRes

    End Function
    ''' <summary>
    ''' メッセージ取得して、メッセージボックスを表示します(Noボタンデフォルト)
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="intButtons">メッセージポップアップ処理方法</param>
    ''' <param name="intDefaultButtons">デフォルトボタン</param>
    ''' <param name="strTitle"></param>
    ''' <returns>処理結果 0:正常, 0以外:異常</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncMsgDispWithDefaultNo(ByVal strMsgCode As String _
                                                   , ByVal intButtons As Integer _
                                                   , ByVal intDefaultButtons As Integer _
                                                   , Optional ByVal strTitle As String = "") As Integer

        ' Receives the MsgBox result, which is returned; -1 means no box was shown.
        Dim intRes As Integer 'メッセージボックスの結果

        Dim intPopupButtonStyle As Integer
        Dim strMsg As String = "" 'メッセージ内容
        Dim clsLnMessage As CommonLanguageManager
        Dim strPopupTitle As String

        '処理結果初期値セット
        P_FuncMsgDispWithDefaultNo = -1

        'メッセージデータ取得処理実行
        Try
            ' The lookup uses the two-argument P_FuncMsgGet, so placeholders in the text stay as
            ' stored.
            Select Case Trim(strMsgCode)
                Case ""
                    Exit Function

                Case "AERR1"
                    strMsg = "このプログラムは既に起動されています。"
                Case "AERR2"
                    strMsg = "環境設定ファイルの内容の取得に失敗しました。"
                Case Else

                    '取得処理（正常ではない場合）
                    If P_FuncMsgGet(strMsgCode _
                                    , strMsg) = -1 Then
                        Exit Function
                    End If
            End Select

            '********************************************
            '第二引数の区分を元に、メッセージボックスに設定する値を設定する
            '********************************************
            clsLnMessage = New CommonLanguageManager

            ' Icon and title come from the code's second character, as in P_FuncMsgDisp.
            Select Case strMsgCode.Substring(1, 1)
                Case "I"
                    intPopupButtonStyle = vbInformation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "INFO", "")
                Case "W"
                    intPopupButtonStyle = vbExclamation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "WARN", "")
                Case "E"
                    intPopupButtonStyle = vbCritical + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "ERROR", "")
                Case Else
                    intPopupButtonStyle = intButtons
                    strPopupTitle = ""
            End Select

            'メッセージボックス表示
            If strTitle = "" Then
                ' The default button is combined with Or. For example vbCritical (16) + vbYesNo
                ' (4) = 20, and Or vbDefaultButton2 (256) gives 276, which puts the focus on No.
                ' There is no shutdown check here, and errorContent is ignored.
                intRes = MsgBox(strMsg, intPopupButtonStyle Or intDefaultButtons, strPopupTitle)
            Else
                intRes = MsgBox(strMsg, intPopupButtonStyle Or intDefaultButtons, strTitle)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncMsgDispWithDefaultNo = intRes

    End Function
    ''' <summary>
    ''' メッセージ表示
    ''' </summary>
    ''' <param name="strOutputMsg">ポップアップに表示するメッセージ</param>
    ''' <param name="strMsgkbn">区分I/W/E</param>
    ''' <param name="strTitle">メッセージタイトル</param>
    ''' <param name="intButtons">ボタンの種類を変更したい場合に使用する（指定しない場合はOKボタンとキャンセルボタン）</param>
    ''' <returns>処理結果 0:正常, 0以外:異常</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncMsgDisp_MessageSpecified(ByVal strOutputMsg As String _
                            , ByVal strMsgkbn As String _
                            , Optional ByVal intButtons As Integer = vbOKCancel _
                            , Optional ByVal strTitle As String = "") As Integer

        Dim intRes As Integer 'メッセージボックスの結果

        Dim intPopupButtonStyle As Integer
        Dim strMsg As String = "" 'メッセージ内容
        Dim clsLnMessage As CommonLanguageManager
        Dim strPopupTitle As String

        '処理結果初期値セット
        P_FuncMsgDisp_MessageSpecified = -1

        'メッセージデータ取得処理実行
        Try
            ' The text is shown as given, with no message-file lookup, so this works even when
            ' P_FuncMsgGet would fail.
            strMsg = strOutputMsg

            '********************************************
            '第二引数の区分を元に、メッセージボックスに設定する値を設定する
            '********************************************
            clsLnMessage = New CommonLanguageManager

            ' The kind comes from strMsgkbn itself ("I", "W" or "E"), not from a code. With the
            ' default vbOKCancel (1), "W" gives 48 + 1 = 49.
            Select Case strMsgkbn
                Case "I"
                    intPopupButtonStyle = vbInformation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "INFO", "")
                Case "W"
                    intPopupButtonStyle = vbExclamation + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "WARN", "")
                Case "E"
                    intPopupButtonStyle = vbCritical + intButtons
                    strPopupTitle = clsLnMessage.funcstrTranslatestr("MESSAGE", "ERROR", "")
                Case Else
                    intPopupButtonStyle = intButtons
                    strPopupTitle = ""
            End Select

            'メッセージボックス表示
            If strTitle = "" Then
                ' Returns the MsgBox result. For example 2 means Cancel under the default buttons.
                intRes = MsgBox(strMsg, intPopupButtonStyle, strPopupTitle)
            Else
                intRes = MsgBox(strMsg, intPopupButtonStyle, strTitle)
            End If

        Catch ex As Exception
            Throw ex
        End Try

        '処理結果セット（正常）
        P_FuncMsgDisp_MessageSpecified = intRes

    End Function

    ''' <summary>
    ''' メッセージ場合にエラー内容リストに追加
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="strFormName">フォーム名</param>
    ''' <param name="strGiyBan">技術番号</param>
    ''' <param name="strKomokuName">項目編集</param>
    ''' <param name="dtErrorInfo">エラー内容DataTable</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetMsg(ByVal strMsgCode As String _
                             , ByVal strFormName As String _
                             , ByVal strGiyBan As String _
                             , ByVal strKomokuName As String _
                             , ByRef dtErrorInfo As DataTable)
        Dim strMsg As String = ""
        Dim clsLnMessage As CommonLanguageManager
        Dim strMsgKbn As String
        Dim drNewRow As DataRow

        Try
            ' A code missing from the message file shows AERR2's fixed text instead and adds no
            ' row.
            If P_FuncMsgGet(strMsgCode _
                                 , strMsg) = -1 Then
                ' "AERR2" has "E" as its second character, so it shows the critical icon with only
                ' an OK button (0).
                Call P_FuncMsgDisp("AERR2", 0)
                Exit Sub
            End If

            clsLnMessage = New CommonLanguageManager

            ' The kind column gets the translated INFO, WARN or ERROR title from the code's second
            ' character, or an empty string.
            Select Case strMsgCode.Substring(1, 1)
                Case "I"
                    strMsgKbn = clsLnMessage.funcstrTranslatestr("MESSAGE", "INFO", "")
                Case "W"
                    strMsgKbn = clsLnMessage.funcstrTranslatestr("MESSAGE", "WARN", "")
                Case "E"
                    strMsgKbn = clsLnMessage.funcstrTranslatestr("MESSAGE", "ERROR", "")
                Case Else
                    strMsgKbn = ""
            End Select
            ' The DataTable must have at least six columns, filled by position: kind, form name,
            ' technical number, item name, message text and code.
            drNewRow = dtErrorInfo.NewRow

            drNewRow.Item(0) = strMsgKbn
            drNewRow.Item(1) = strFormName
            drNewRow.Item(2) = strGiyBan
            drNewRow.Item(3) = strKomokuName
            drNewRow.Item(4) = strMsg
            drNewRow.Item(5) = strMsgCode

            ' Rows are added in call order with no duplicate check, so the same error added twice
            ' appears twice.
            dtErrorInfo.Rows.Add(drNewRow)

        Catch ex As Exception
            Throw ex
        End Try


    End Sub
    ''' <summary>
    ''' 置換文字のメッセージ場合にエラー内容リストに追加
    ''' </summary>
    ''' <param name="strMsgCode">メッセージコード</param>
    ''' <param name="strMsgRep1">置き換え文字列１</param>
    ''' <param name="strMsgRep2">置き換え文字列２</param>
    ''' <param name="strMsgRep3">置き換え文字列３</param>
    ''' <param name="strFormName">フォーム名</param>
    ''' <param name="strGiyBan">技術番号</param>
    ''' <param name="strKomokuName">項目編集</param>
    ''' <param name="dtErrorInfo">エラー内容DataTable</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetMsg(ByVal strMsgCode As String _
                             , ByVal strMsgRep1 As String _
                             , ByVal strMsgRep2 As String _
                             , ByVal strMsgRep3 As String _
                             , ByVal strFormName As String _
                             , ByVal strGiyBan As String _
                             , ByVal strKomokuName As String _
                             , ByRef dtErrorInfo As DataTable)
        Dim strMsg As String = ""
        Dim clsLnMessage As CommonLanguageManager
        Dim strMsgKbn As String
        Dim drNewRow As DataRow

        Try
            ' Same as the other overload, except the text goes through the three placeholder
            ' replacements before it is stored.
            If P_FuncMsgGet(strMsgCode _
                                 , strMsgRep1 _
                                 , strMsgRep2 _
                                 , strMsgRep3 _
                                 , strMsg) = -1 Then
                Call P_FuncMsgDisp("AERR2", 0)
                Exit Sub
            End If

            clsLnMessage = New CommonLanguageManager

            Select Case strMsgCode.Substring(1, 1)
                Case "I"
                    strMsgKbn = clsLnMessage.funcstrTranslatestr("MESSAGE", "INFO", "")
                Case "W"
                    strMsgKbn = clsLnMessage.funcstrTranslatestr("MESSAGE", "WARN", "")
                Case "E"
                    strMsgKbn = clsLnMessage.funcstrTranslatestr("MESSAGE", "ERROR", "")
                Case Else
                    strMsgKbn = ""
            End Select
            drNewRow = dtErrorInfo.NewRow

            drNewRow.Item(0) = strMsgKbn
            drNewRow.Item(1) = strFormName
            drNewRow.Item(2) = strGiyBan
            drNewRow.Item(3) = strKomokuName
            drNewRow.Item(4) = strMsg
            drNewRow.Item(5) = strMsgCode

            dtErrorInfo.Rows.Add(drNewRow)

        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    ''' <summary>
    '''  二重起動チェック処理
    ''' </summary>
    ''' <returns>取得結果 True:二重起動, False:二重起動ではない</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncInstance() As Boolean
        ' Process name of this program, which .NET reports as the executable name without ".exe".
        Dim strAppName As String

        ' ベース名取得
        strAppName = Process.GetCurrentProcess.ProcessName

        Try
            ' The running program is always in the list, so a count of 2 or more means another
            ' process with the same name exists. One earlier instance gives 2 and returns True.
            ' Any process with that name counts, whatever folder it runs from.
            If 1 < Process.GetProcessesByName(strAppName).Length Then
                '同じ名前のアプリケーションが起動している場合、True：二重起動
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try


        Return False

    End Function

    ''' <summary>
    ''' 半角数字チェック
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckNumOnly(ByRef e As KeyPressEventArgs)
        Try
            ' Digits pass. Any other key is blocked unless it is Backspace (8), Ctrl+V (22) or
            ' Ctrl+C (3), so editing and clipboard keys keep working.
            If Not e.KeyChar Like "[0-9]" Then
                If Not e.KeyChar = ChrW(8) _
                    AndAlso Not e.KeyChar = ChrW(22) _
                    AndAlso Not e.KeyChar = ChrW(3) Then
                    ' Handled = True stops the character from reaching the control's text.
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' 半角数字チェック
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckNumDate(ByRef e As KeyPressEventArgs)
        Try
            ' Same filter, with the hyphen also allowed, for dates typed in yyyy-MM-dd form. The
            ' order of the characters is not checked here.
            If Not e.KeyChar Like "[0-9]" Then
                If Not e.KeyChar = ChrW(8) _
                    AndAlso Not e.KeyChar = ChrW(22) _
                    AndAlso Not e.KeyChar = "-"c _
                    AndAlso Not e.KeyChar = ChrW(3) Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' 半角数字チェック
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckNum(ByRef e As KeyPressEventArgs)
        Try
            ' Also allows '.' and '-', so "-12.5" can be typed. The period is fixed here whatever
            ' the culture's decimal separator is, and these characters may repeat, as in "1..2-".
            If Not e.KeyChar Like "[0-9]" Then
                If Not e.KeyChar = "."c _
                    AndAlso Not e.KeyChar = "-"c _
                    AndAlso Not e.KeyChar = ChrW(8) _
                    AndAlso Not e.KeyChar = ChrW(22) _
                    AndAlso Not e.KeyChar = ChrW(3) Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 半角数字チェック
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckNumPlus(ByRef e As KeyPressEventArgs)
        Try
            ' Allows '-' and '+' besides digits but no decimal point, so only signed whole numbers
            ' can be typed.
            If Not e.KeyChar Like "[0-9]" Then
                If Not e.KeyChar = "-"c _
                    AndAlso Not e.KeyChar = ChrW(8) _
                    AndAlso Not e.KeyChar = ChrW(22) _
                    AndAlso Not e.KeyChar = ChrW(3) _
                    AndAlso Not e.KeyChar = "+" Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' 文字列が半角英数字かどうか
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckEngNum(ByRef e As KeyPressEventArgs)
        ' Blocks only kana and the two quote marks. Kanji, full-width Latin letters and other
        ' symbols still get through.
        Try

            '仮名(U+3040 – U+309F)
            'ひらがな(U+3040 – U+309F)
            If ("ぁ"c <= e.KeyChar AndAlso e.KeyChar <= "ゟ"c) OrElse e.KeyChar = "ー"c OrElse e.KeyChar = "゠"c Then
                ' The first test covers hiragana U+3041 to U+309F, plus the long vowel mark and
                ' U+30A0.
                e.Handled = True
            End If
            'カタカナ (U+30A0 – U+30FF)
            'カタカナ拡張 (U+31F0 – U+31FF)
            '補助記号 (U+3099 – U+309C)
            '半角カナ (U+FF65 – U+FF9F)
            If ("゠"c <= e.KeyChar AndAlso e.KeyChar <= "ヿ"c) _
                OrElse ("ㇰ"c <= e.KeyChar AndAlso e.KeyChar <= "ㇿ"c) _
                OrElse (ChrW(&H3099) <= e.KeyChar AndAlso e.KeyChar <= "゜"c) _
                OrElse ("･"c <= e.KeyChar AndAlso e.KeyChar <= "ﾟ"c) Then
                ' Half-width katakana is caught by its range. Shift_JIS stores it in one byte, so
                ' a byte-count test would not catch it.
                e.Handled = True
            End If
            '半角／全角記号
            ' Input時の半角・全角情報で、「'」「"」を入力禁止（ファイルとして使えない文字のため）
            If "'"c.Equals(e.KeyChar) OrElse """"c.Equals(e.KeyChar) Then
                e.Handled = True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' 半角チェック
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckCheckAllHalf(ByRef e As KeyPressEventArgs)
        Try
            ' Shift_JIS uses one byte for ASCII and half-width katakana and two for full-width
            ' characters: "A" gives 1 byte and "あ" gives 2. So two or more bytes blocks the key.
            Dim b1 As Byte() = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(e.KeyChar)

            If b1.Length >= 2 Then
                e.Handled = True

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' A-Z,0-9のチェック
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>Boolean,0-9,-,a-zでtrue</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncblnCheckCode(ByVal strCheck As String) As Boolean
        Try
            Dim chrCheck As Char

            ' Every character must be a digit, '+' or '-', tested through P_FuncCheckNumChar with
            ' blnCode True. Letters fail, and an empty string returns True.
            For Each chrCheck In strCheck.ToArray
                If Not P_FuncCheckNumChar(chrCheck, True) Then
                    Return False
                End If
            Next

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' -と０－９のチェック
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>Boolean,0-9,aでtrue</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncblnCheckNumber(ByVal strCheck As String) As Boolean
        Try
            Dim chrCheck As Char
            For Each chrCheck In strCheck.ToArray
                ' Accepts only ASCII codes 48 to 57 (digits) and 45 ('-'). So "12-34" returns
                ' True, "12.3" returns False, and an empty string returns True.
                If Asc(chrCheck) < 48 OrElse Asc(chrCheck) > 57 Then
                    If Asc(chrCheck) <> 45 Then
                        Return False
                    End If
                End If
            Next

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 数値のチェック(+)
    ''' </summary>
    ''' <param name="chrCheck">チェック内容</param>
    ''' <returns>Boolean,0-9,+,-,aでtrue</returns>
    ''' <remarks></remarks>
    Private Shared Function P_FuncCheckNumChar(ByVal chrCheck As Char, Optional ByVal blnCode As Boolean = False) As Boolean
        Try
            '数値のみの判定
            If blnCode Then
                ' Code mode: digits plus 43 ('+') and 45 ('-').
                If (Asc(chrCheck) >= 48 AndAlso Asc(chrCheck) <= 57) OrElse (Asc(chrCheck) = 43 OrElse Asc(chrCheck) = 45) Then
                    Return True
                End If
            Else
                ' Number mode: digits, '-' and the first character of the culture decimal
                ' separator. Under a comma culture ',' passes and '.' fails.
                If (Asc(chrCheck) >= 48 AndAlso Asc(chrCheck) <= 57) OrElse (Asc(chrCheck) = Asc(SYS_DECIMAL_SEPARATOR) OrElse Asc(chrCheck) = 45) Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 数値のみかどうかを確認
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>Boolean,数値ならtrue</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FunCheckNum(ByVal strCheck As String) As Boolean
        Try
            Dim chrCheck As Char
            ' Empty or Nothing counts as valid, so a required value must be checked for emptiness
            ' separately.
            If String.IsNullOrEmpty(strCheck) Then
                Return True

            End If
            For Each chrCheck In strCheck.ToArray

                'ユーザが入力した値を評価する判定
                If Not P_FuncCheckNumChar(chrCheck) Then
                    Return False
                End If
            Next


            ' The character test alone lets "1.2.3" through under a period culture. IsNumeric then
            ' rejects such strings, so both tests are needed.
            If Not IsNumeric(strCheck) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 半角チェック
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>boolean,半角ならtrue</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncCheckAllHalf(ByVal strCheck As String) As Boolean
        Try
            Dim chrCheck As Char
            Dim b1 As Byte()
            ' Nothing is treated as valid and returns True, the same as an empty string.
            If Not strCheck Is Nothing Then

                For Each chrCheck In strCheck


                    ' Each character is encoded on its own. Two or more Shift_JIS bytes means
                    ' full-width and fails; "Ａ" (full-width A) gives 2 bytes. The kana and quote
                    ' tests follow.
                    b1 = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(chrCheck)

                    '全角文字が含まれる場合、2バイト以上
                    If b1.Length >= 2 Then
                        '戻り値
                        Return False
                    End If

                    '仮名(U+3040 – U+309F)
                    'ひらがな(U+3040 – U+309F)
                    If ("ぁ"c <= chrCheck AndAlso chrCheck <= "ゟ"c) OrElse chrCheck = "ー"c OrElse chrCheck = "゠"c Then
                        '全角文字は入力禁止（入力には許容するがユーザの方が表示時に気づかない、Easy EXCELでも許容していないため）
                        Return False
                    End If
                    'カタカナ (U+30A0 – U+30FF)
                    'カタカナ拡張 (U+31F0 – U+31FF)
                    '補助記号 (U+3099 – U+309C)
                    '半角カナ (U+FF65 – U+FF9F)
                    If ("゠"c <= chrCheck AndAlso chrCheck <= "ヿ"c) _
                        OrElse ("ㇰ"c <= chrCheck AndAlso chrCheck <= "ㇿ"c) _
                        OrElse (ChrW(&H3099) <= chrCheck AndAlso chrCheck <= "゜"c) _
                        OrElse ("･"c <= chrCheck AndAlso chrCheck <= "ﾟ"c) Then
                        '全角文字は入力禁止（入力には許容するがユーザの方が表示時に気づかない、Easy EXCELでも許容していないため）
                        Return False
                    End If
                    '半角／全角記号

                    ' Input時の半角・全角情報で、「'」「"」を入力禁止（ファイルとして使えない文字のため）
                    If "'"c.Equals(chrCheck) OrElse """"c.Equals(chrCheck) Then
                        Return False
                    End If
                Next
                Return True
            Else
                Return True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 半角チェック(物質用)
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>boolean,半角ならtrue</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncCheckAllHalfforSubstance(ByVal strCheck As String) As Boolean
        ' Same tests as P_FuncCheckAllHalf, except that the quote marks ' and " are allowed.
        Try
            Dim chrCheck As Char
            Dim b1 As Byte()
            If Not strCheck Is Nothing Then

                For Each chrCheck In strCheck

                    b1 = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(chrCheck)

                    '全角文字が含まれる場合、2バイト以上
                    If b1.Length >= 2 Then
                        '戻り値
                        Return False
                    End If

                    '仮名(U+3040 – U+309F)
                    'ひらがな(U+3040 – U+309F)
                    If ("ぁ"c <= chrCheck AndAlso chrCheck <= "ゟ"c) OrElse chrCheck = "ー"c OrElse chrCheck = "゠"c Then
                        Return False
                    End If
                    'カタカナ (U+30A0 – U+30FF)
                    'カタカナ拡張 (U+31F0 – U+31FF)
                    '補助記号 (U+3099 – U+309C)
                    '半角カナ (U+FF65 – U+FF9F)
                    If ("゠"c <= chrCheck AndAlso chrCheck <= "ヿ"c) _
                        OrElse ("ㇰ"c <= chrCheck AndAlso chrCheck <= "ㇿ"c) _
                        OrElse (ChrW(&H3099) <= chrCheck AndAlso chrCheck <= "゜"c) _
                        OrElse ("･"c <= chrCheck AndAlso chrCheck <= "ﾟ"c) Then
                        Return False
                    End If
                Next
                Return True
            Else
                Return True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 半角のチェック(DabbuluColumns用)
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>True:半角値のみ False:半角値以外</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncCheckDabbuluAllHalf(ByVal strCheck As String) As Boolean
        ' There is no Shift_JIS byte test, so kanji and full-width Latin letters pass. Only kana
        ' and the single quote fail, and the double quote is allowed.
        Try
            '半角値のみの場合
            Dim chrCheck As Char
            If Not strCheck Is Nothing Then

                For Each chrCheck In strCheck

                    '仮名(U+3040 – U+309F)
                    'ひらがな(U+3040 – U+309F)
                    If ("ぁ"c <= chrCheck AndAlso chrCheck <= "ゟ"c) OrElse chrCheck = "ー"c OrElse chrCheck = "゠"c Then
                        '全角文字は入力禁止（入力には許容するがユーザの方が表示時に気づかない、Easy EXCELでも許容していないため）
                        Return False 'バリチェックエラー
                    End If
                    'カタカナ (U+30A0 – U+30FF)
                    'カタカナ拡張 (U+31F0 – U+31FF)
                    '補助記号 (U+3099 – U+309C)
                    '半角カナ (U+FF65 – U+FF9F)
                    If ("゠"c <= chrCheck AndAlso chrCheck <= "ヿ"c) _
                        OrElse ("ㇰ"c <= chrCheck AndAlso chrCheck <= "ㇿ"c) _
                        OrElse (ChrW(&H3099) <= chrCheck AndAlso chrCheck <= "゜"c) _
                        OrElse ("･"c <= chrCheck AndAlso chrCheck <= "ﾟ"c) Then
                        '全角文字は入力禁止（入力には許容するがユーザの方が表示時に気づかない、Easy EXCELでも許容していないため）
                        Return False 'バリチェックエラー
                    End If
                    '半角／全角記号
                    If "'"c.Equals(chrCheck) Then
                        Return False 'バリチェックエラー
                    End If
                Next
                Return True 'バリチェックOK
            Else
                Return True 'バリチェックOK
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    '''遵守される時間のチェック
    ''' </summary>
    ''' <param name="strCheck">遵守される時間</param>
    ''' <returns>遵守される時間を表記する書式に合わないか</returns>
    ''' <remarks></remarks>
    Public Shared Overloads Function P_FuncblnCheckNumDate(ByVal strCheck As String) As Boolean
        Try
            Dim chrCheck As Char

            If String.IsNullOrEmpty(strCheck) Then
                Return True
            End If
            ' Only digits and '-' may appear, so text separated by slashes fails here.
            For Each chrCheck In strCheck.ToArray
                '数値以外の判定
                If Asc(chrCheck) < 48 OrElse Asc(chrCheck) > 57 Then
                    '「-」の判定
                    If Asc(chrCheck) <> 45 Then
                        Return False
                    End If
                End If
            Next


            ' IsDate must also accept the text, so a month of 13 fails even though its characters
            ' are allowed. Empty or Nothing returns True at the top.
            If Not IsDate(strCheck) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 半角英数字チェック
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>True:半角英数字 False:半角英数字ではない</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncblnCheckEn(ByVal strCheck As String) As Boolean
        ' Same kana and quote tests as P_FuncCheckAllHalf, but with no byte test and no Nothing
        ' check. An empty string returns True.
        Try
            Dim chrCheck As Char
            For Each chrCheck In strCheck

                '仮名(U+3040 – U+309F)
                'ひらがな(U+3040 – U+309F)
                If ("ぁ"c <= chrCheck AndAlso chrCheck <= "ゟ"c) OrElse chrCheck = "ー"c OrElse chrCheck = "゠"c Then
                    '全角文字は入力禁止（入力には許容するがユーザの方が表示時に気づかない、Easy EXCELでも許容していないため）
                    Return False 'バリチェックエラー
                End If
                'カタカナ (U+30A0 – U+30FF)
                'カタカナ拡張 (U+31F0 – U+31FF)
                '補助記号 (U+3099 – U+309C)
                '半角カナ (U+FF65 – U+FF9F)
                If ("゠"c <= chrCheck AndAlso chrCheck <= "ヿ"c) _
                    OrElse ("ㇰ"c <= chrCheck AndAlso chrCheck <= "ㇿ"c) _
                    OrElse (ChrW(&H3099) <= chrCheck AndAlso chrCheck <= "゜"c) _
                    OrElse ("･"c <= chrCheck AndAlso chrCheck <= "ﾟ"c) Then
                    '全角文字は入力禁止（入力には許容するがユーザの方が表示時に気づかない、Easy EXCELでも許容していないため）
                    Return False 'バリチェックエラー
                End If
                '半角／全角記号
                If "'"c.Equals(chrCheck) OrElse """"c.Equals(chrCheck) Then
                    Return False 'バリチェックエラー
                End If
            Next
            Return True 'バリチェックOK
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' \/:*?&lt;&gt;|"をチェック
    ''' </summary>
    ''' <param name="strCheck">チェック内容</param>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncblnCheckIllegalstring(ByVal strCheck As String) As Boolean
        ' The pattern in ComCConstIAA.strInvalidChars is searched anywhere in the text, so one
        ' matching character is enough to return False.
        Try
            'strInvalidCharsで定義されている不正文字が含まれている場合、NGとする。
            If System.Text.RegularExpressions.Regex.Match(strCheck, ComCConstIAA.strInvalidChars).Success Then
                Return False 'バリチェックエラー
            End If
            Return True 'バリチェックOK
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Null 判定
    ''' </summary>
    ''' <param name="strChk">文字列</param>
    ''' <returns>取得結果 True:Nullではない  False:Null Or Empty</returns>
    ''' <remarks>判定対象がNothingかEmptyの場合はFalseを返します。</remarks>
    Public Shared Overloads Function P_FuncNullChk(ByVal strChk As String) As Boolean
        Try
            ' Returns True when there is content. Whitespace-only text such as " " counts as
            ' content.
            If String.IsNullOrEmpty(strChk) Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 値がNullということを確認した値、戻り転換
    ''' </summary>
    ''' <param name="strChk">文字列</param>
    ''' <returns>取得結果 ""  入力された値をそのままに要求</returns>
    ''' <remarks></remarks>
    Public Shared Overloads Function P_FuncGetString(ByVal strChk As Object) As String
        Try

            ' Database nulls and Nothing become "", so DataRow values can be joined or compared
            ' directly. Other values are converted to String implicitly, so 12 becomes "12".
            If IsDBNull(strChk) Or strChk Is Nothing Then
                Return String.Empty
            Else
                Return strChk
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 転換するかどうかを確認するのint
    ''' </summary>
    ''' <param name="intChk">転換するの文字列</param>
    ''' <returns>取得結果 0  入力された値をそのままに要求</returns>
    ''' <remarks></remarks>
    Public Shared Overloads Function P_FuncGetInt(ByVal intChk As Object) As Integer
        Try

            ' DBNull and Nothing give 0.
            If IsDBNull(intChk) Or intChk Is Nothing Then
                Return 0
            Else
                Return CType(intChk, Integer)
            End If
        Catch ex As Exception
            ' A failed conversion, such as for "abc", also gives 0, so a result of 0 cannot tell a
            ' real zero from bad data.
            Return 0

        End Try
    End Function

    ''' <summary>
    ''' 年月日チェック
    ''' </summary>
    ''' <param name="strChk">年月日文字列</param>
    ''' <returns>取得結果 True:日付形式エラー以外 False:日付形式エラー</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncDateChk(ByVal strChk As String) As Boolean
        Try
            ' Empty or Nothing counts as valid.
            If Not String.IsNullOrEmpty(strChk) Then
                ' Exactly 10 characters, the yyyy-MM-dd length. At this length the unanchored
                ' pattern can only match the whole string.
                If strChk.Length <> 10 Then
                    Return False
                End If

                Dim oReg As System.Text.RegularExpressions.Regex

                Dim strPattern As String = "\d{4}-\d{2}-\d{2}"

                oReg = New System.Text.RegularExpressions.Regex(strPattern)
                If oReg.IsMatch(strChk) Then
                    Try
                        ' CDate rejects impossible days, such as day 30 of month 02, which the
                        ' digit pattern alone lets through.
                        Dim dtmYMD As DateTime = CDate(strChk)
                    Catch ex As Exception
                        Return False
                    End Try
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 文字列の最大桁チェック
    ''' </summary>
    ''' <param name="strChk">チェック対象文字列</param>
    ''' <param name="intMaxCnt">最大文字数</param>
    ''' <returns>取得結果 True:桁数エラー以外 False:桁数エラー</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncTrussNumChk(ByVal strChk As String, ByVal intMaxCnt As Integer) As Boolean
        Try
            If Not String.IsNullOrEmpty(strChk) Then
                ' Counts UTF-16 characters, so a full-width character counts as 1. Empty text is
                ' always valid.
                If strChk.Length > intMaxCnt Then
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 数字桁数チェック
    ''' </summary>
    ''' <param name="strChk">数値</param>
    ''' <param name="intX">整数部</param>
    ''' <param name="intY">小数部</param>
    ''' <returns>取得結果 True:桁数エラー以外 False:桁数エラー</returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncNumCntChk(ByVal strChk As String, ByVal intX As Integer, ByVal intY As Integer) As Boolean
        Dim strNumCnt() As String
        Try
            If Not String.IsNullOrEmpty(strChk) Then
                ' Splits on the culture decimal separator. "123.45" with intX 3 and intY 2 gives
                ' the parts "123" and "45" and passes. Without a separator the whole length is
                ' counted: "1234" fails because 4 > 3, and so does "-123", because the sign
                ' counts.
                If strChk.Contains(SYS_DECIMAL_SEPARATOR) Then
                    strNumCnt = strChk.Split(CType(SYS_DECIMAL_SEPARATOR, Char))
                    ' Only the first two parts are compared, so anything after a second separator
                    ' is not measured.
                    If strNumCnt(0).Length <= intX AndAlso strNumCnt(1).Length <= intY Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If strChk.Length > intX Then
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Enter チェック
    ''' </summary>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubCheckEnter(ByRef e As KeyPressEventArgs)
        Try
            ' Marks the Enter key as handled so the control does not receive it. Every other key
            ' passes.
            If e.KeyChar = vbCr Then
                e.Handled = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Control以下のすべてのコントロールに対してエラー色を設定
    ''' </summary>
    ''' <param name="pControl">対象コントロール</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetErrorColor(ByVal pControl As Control)
        Try
            ' Colours only the control passed, not its children. Read-only text boxes and disabled
            ' check boxes get the darker RGB(209, 204, 0) and editable ones plain yellow. Labels
            ' are always yellow, and other control types are left unchanged.
            If TypeOf (pControl) Is TextBox Then
                Dim clsTextBox As TextBox = CType(pControl, TextBox)
                If clsTextBox.ReadOnly = True Then
                    clsTextBox.BackColor = Color.FromArgb(209, 204, 0)
                Else
                    clsTextBox.BackColor = Color.Yellow
                End If

            ElseIf TypeOf (pControl) Is Label Then
                Dim clsLabel As Label = CType(pControl, Label)
                clsLabel.BackColor = Color.Yellow

            ElseIf TypeOf (pControl) Is CheckBox Then
                Dim clsCheckBox As CheckBox = CType(pControl, CheckBox)
                If clsCheckBox.Enabled = True Then
                    clsCheckBox.BackColor = Color.Yellow
                Else
                    clsCheckBox.BackColor = Color.FromArgb(209, 204, 0)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' 日付形式を変換する
    ''' </summary>
    ''' <param name="strDate"></param>
    ''' <param name="enmInDateType"></param>
    ''' <param name="enmOutDateType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncDateFormat(ByVal strDate As String _
                                         , ByVal enmInDateType As ComCConstIAA.enmDateType _
                                         , ByVal enmOutDateType As ComCConstIAA.enmDateType) As String
        Dim strWork As String = String.Empty
        Dim strWorkDate As String = String.Empty

        Try

            'まずは日付に変換
            Select Case enmInDateType
                ' The input is first reduced to the 8-digit yyyyMMdd form in strWorkDate and then
                ' formatted for the output type. So yyyy-MM-dd becomes yyyyMMdd and then
                ' yyyy/MM/dd.
                Case ComCConstIAA.enmDateType.ShortLine
                    '一度単純に２０１２－０２－０３のような形式でないか判断
                    If strDate.Length = 10 AndAlso strDate.Contains("-") AndAlso IsDate(strDate) Then
                        ' Removing the hyphens from yyyy-MM-dd leaves 8 digits. A one-digit month,
                        ' as in yyyy-M-dd, is only 9 characters long and is already rejected
                        ' above.
                        strWorkDate = strDate.Replace("-", String.Empty)
                    Else
                        Return Nothing
                    End If
                Case ComCConstIAA.enmDateType.Slash
                    '一度単純に２０１２／０２／０３のような形式でないか判断
                    If strDate.Length = 10 AndAlso strDate.Contains("/") AndAlso IsDate(strDate) Then
                        strWorkDate = strDate.Replace("/", String.Empty)
                    Else
                        Return Nothing
                    End If
                ' Original is the 8-digit yyyyMMdd form. Slashes are inserted only so IsDate can
                ' check it; the unslashed text is what gets kept.
                Case ComCConstIAA.enmDateType.Original
                    If strDate.Length <> 8 Then
                        Return Nothing
                    End If

                    strWorkDate = strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)

                    If Not IsDate(strWorkDate) Then
                        Return Nothing
                    End If
                    strWorkDate = strDate
            End Select

            '今度を日付から目的の形に
            Select Case enmOutDateType
                ' Substring(0, 4), (4, 2) and (6, 2) depend on the 8-digit form built above.
                Case ComCConstIAA.enmDateType.ShortLine
                    strWork = strWorkDate.Substring(0, 4) & "-" & strWorkDate.Substring(4, 2) & "-" & strWorkDate.Substring(6, 2)
                Case ComCConstIAA.enmDateType.Slash
                    strWork = strWorkDate.Substring(0, 4) & "/" & strWorkDate.Substring(4, 2) & "/" & strWorkDate.Substring(6, 2)
                Case ComCConstIAA.enmDateType.Original
                    strWork = strWorkDate
            End Select

            '戻り値設定
            P_FuncDateFormat = strWork

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 指定セルにエラー背景色設定(DataGridView)
    ''' </summary>
    ''' <param name="pDataGridView">対象データグリッドビュー</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetErrorColor(ByVal pDataGridView As DataGridView, ByVal intRow As Integer, ByVal intCol As Integer, ByVal blnReadOnly As Boolean)
        Try
            ' Same colour rule as the Control overload, but the caller states read-only explicitly
            ' instead of the cell being inspected.
            If blnReadOnly = True Then
                ' The DataGridView indexer takes the column first and then the row, the opposite
                ' of this method's parameter order.
                pDataGridView(intCol, intRow).Style.BackColor = Color.FromArgb(209, 204, 0)
            Else
                pDataGridView(intCol, intRow).Style.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 指定セルにエラー背景色設定(FpSpread)
    ''' </summary>
    ''' <param name="pSheetView">対象シート</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetErrorColor(ByVal pSheetView As FarPoint.Win.Spread.SheetView, ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal blnReadOnly As Boolean = False)
        Try
            If blnReadOnly = True Then
                ' Spread's Cells take the row first, so the same intRow and intCol colour the
                ' matching cell. A cell counts as editable unless blnReadOnly is passed.
                pSheetView.Cells(intRow, intCol).BackColor = Color.FromArgb(209, 204, 0)
            Else
                pSheetView.Cells(intRow, intCol).BackColor = Color.Yellow
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' 左括弧を返却する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncLeftBrackets() As String
        Try
            ' English uses ASCII parentheses. Japanese, Chinese or any other set language uses
            ' full-width ones.
            If P_strLanName.Equals("English") Then
                Return "("
            End If
            Return "（"
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 右括弧を返却する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function P_FuncRightBrackets() As String
        Try
            ' Same language rule as P_FuncLeftBrackets, so the two always return a matching pair.
            If P_strLanName.Equals("English") Then
                Return ")"
            End If
            Return "）"
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' フォームdisableにする
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub P_SubDisable(ByRef form As System.Windows.Forms.Form)
        ' Used as a pair with P_SubEnable. The form ignores input and shows the wait cursor until
        ' P_SubEnable is called, so callers put that call in a Finally block to keep an exception
        ' from leaving the form locked.
        Try
            '画面を使用不可にする
            form.Enabled = False
            'マウスカーソルを砂時計にする
            form.Cursor = Cursors.WaitCursor
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' フォームenableにする
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub P_SubEnable(ByRef form As System.Windows.Forms.Form)
        ' Restores input and the default cursor. It does not restore whatever cursor was set
        ' before P_SubDisable.
        Try
            '画面をを使用可にする
            form.Enabled = True
            'マウスカーソルを元に戻す
            form.Cursor = Cursors.Default
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' ファイル名に使用できない文字を置換する
    ''' </summary>
    ''' <param name="filename">変換する文字列</param>
    ''' <returns>置換文字</returns>
    ''' <remarks></remarks>
    Public Shared Function P_StrProductAfterNm(ByVal filename As String) As String
        Dim strResult As String = String.Empty
        Try
            ' Nothing gives "" instead of an exception.
            If filename Is Nothing Then
                Return String.Empty
            End If
            ' Each of \ / : * ? " < > | becomes "_", so "A/B:C?" gives "A_B_C_".
            strResult = System.Text.RegularExpressions.Regex.Replace(filename, "[\\/:*?""<>|]", "_")

            Return strResult
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Temp作成用メソッド
    ''' </summary>
    ''' <param name="seiriban">
    ''' 整理番号
    ''' </param>
    ''' <param name="strNowTime">
    ''' 年月日（時間）形式文字列
    ''' </param>
    ''' <returns>
    ''' Temp生成目標パス
    ''' </returns>
    ''' <remarks>
    ''' Tempフォルダ配下のファイル編集を
    ''' TempフォルダがあるFolderの中にコピーし、保存する。
    ''' 依頼専用ファイルの生成がされます。
    ''' ２つ同じTempが作成される。
    ''' 中国の記事登録から呼ばれる場合は、発行元略称に消せない「*」がある場合は「_」に変換される
    ''' </remarks>
    Public Shared Function P_StrTempFileNm(ByVal seiriban As String, ByVal strNowTime As String) As String
        Dim strTempPath As String
        Try
            strTempPath = String.Empty

            ' With function ID F, number 12 and stamp T the result is "F_Temp_12_T", with no
            ' extension. The inputs are used unchanged, so callers must pass text already valid in
            ' a file name, for example after P_StrProductAfterNm.
            strTempPath = P_strFunctionIdIAA01 & C_LINE & C_TEMP & C_LINE & _
                          seiriban & C_LINE & strNowTime

            Return strTempPath
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Temp作成用メソッド(中国)
    ''' </summary>
    ''' <param name="seihinhinban">
    ''' 製品品番
    ''' </param>
    ''' <param name="strNowTime">
    ''' 年月日（時間）形式文字列
    ''' </param>
    ''' <param name="bango">
    ''' 番号
    ''' </param>
    ''' <returns>
    ''' 依頼専用ファイル名
    ''' </returns>
    ''' <remarks>
    ''' Workフォルダ配下のファイル名がReq_として編集して生成する。
    ''' 依頼専用ファイルの生成がされます。
    ''' 全てのiecファイルをコピーし、保存する。
    ''' 中国の記事登録から呼ばれる場合は、発行元略称に消せない「*」がある場合は「_」に変換される
    ''' </remarks>
    Public Shared Function P_StrTempFilesNm(ByVal seihinhinban As String, ByVal strNowTime As String, ByVal bango As Integer) As String
        Dim strTempFileNm As String
        Try
            strTempFileNm = String.Empty

            ' Here the stamp comes before the product number, the reverse of P_StrTempFileNm, and
            ' the counter is 1-based. bango 0 gives "F_Temp_T_P_001.xml" and bango 9 gives "_010".
            ' The "000" format pads but never cuts, so 999 gives "1000".
            strTempFileNm = P_strFunctionIdIAA01 & C_LINE & _
                            C_TEMP & C_LINE & strNowTime & C_LINE & seihinhinban & C_LINE & _
                            (bango + 1).ToString(C_NO_FORMAT) & C_IEC
            Return strTempFileNm
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 一時フォルダ（Work）ファイル名生成
    ''' </summary>
    ''' <param name="seihinhinban">製品品番</param>
    ''' <param name="bango">付番</param>
    ''' <returns>一時フォルダ（Work）ファイル名</returns>
    ''' <remarks></remarks>
    Public Shared Function P_StrRealTempFileNm(ByVal seihinhinban As String, ByVal bango As Integer) As String
        Dim strTempFileNm As String
        Try
            strTempFileNm = String.Empty
            ' Uses bango as it is, with no +1: product P and 1 give "Chemical_P_001.xml". The same
            ' counter passed here and to P_StrTempFilesNm therefore yields different numbers.
            strTempFileNm = C_CHEMICAL_LINE & seihinhinban & C_LINE & (bango).ToString(C_NO_FORMAT) & C_IEC
            Return strTempFileNm
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' エラーファイル名生成
    ''' </summary>
    ''' <param name="seihinhinban">製品品番</param>
    ''' <param name="strNowTime">日時</param>
    ''' <param name="bango">付番</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function P_StrErrorFileNm(ByVal seihinhinban As String, ByVal strNowTime As String, ByVal bango As Integer) As String
        Dim strTempFileNm As String


        ' C_ERROR supplies the underscores around "Error", so function ID F, stamp T, product P
        ' and bango 0 give "F_Error_T_P_001.xml".
        Try
            strTempFileNm = String.Empty

            ' The time part is the strNowTime passed in, so the name carries the same stamp as the
            ' other files built for that job.
            strTempFileNm = P_strFunctionIdIAA01 & C_ERROR & strNowTime & C_LINE & _
                           seihinhinban & C_LINE & _
                           (bango + 1).ToString(C_NO_FORMAT) & C_IEC

            Return strTempFileNm
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 依頼専用ファイル名生成(付番あり)
    ''' </summary>
    ''' <param name="seihinhinban">製品品番</param>
    ''' <param name="strNowTime">日時</param>
    ''' <param name="bango">付番</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function P_StrRequestFilesNm(ByVal seihinhinban As String, ByVal strNowTime As String, ByVal bango As Integer) As String
        Dim strTempFileNm As String


        Try
            strTempFileNm = String.Empty
            ' Same shape as the error name, with "_Request_" in place of "_Error_": bango 0 gives
            ' "F_Request_T_P_001.xml".
            strTempFileNm = P_strFunctionIdIAA01 & C_REQUEST & strNowTime & C_LINE & _
                           seihinhinban & C_LINE & _
                           (bango + 1).ToString(C_NO_FORMAT) & C_IEC
            Return strTempFileNm
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' 依頼専用ファイル名生成メソッド
    ''' </summary>
    ''' <param name="seihinhinban">
    ''' 製品品番
    ''' </param>
    ''' <param name="strNowTime">
    ''' 日時
    ''' </param>
    ''' <returns>
    ''' 
    ''' </returns>
    ''' <remarks>
    ''' ファイル名に_Request_が含まれるエラーファイル（xml形式）
    ''' 中国の記事登録から呼ばれる場合は、発行元略称に消せない「*」がある場合は「_」に変換される
    ''' </remarks>
    Public Shared Function P_StrRequestFileNm(ByVal seihinhinban As String, ByVal strNowTime As String) As String
        Dim strRequestFileNm As String
        Try
            strRequestFileNm = String.Empty
            ' Product before stamp, with no counter and no extension: "F_Request_P_T". The caller
            ' adds any extension.
            strRequestFileNm = P_strFunctionIdIAA01 & C_REQUEST & seihinhinban & C_LINE & strNowTime

            Return strRequestFileNm
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    '''  ComboBoxの要素は各言語の高さ違う。見やすい目的
    ''' </summary>
    ''' <param name="aCombo">Combobox</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetItemHeight(ByRef aCombo As ComboBox)
        Dim objGraphics As Graphics
        ' A throwaway PictureBox supplies a Graphics object for reading the screen DPI. Both are
        ' disposed at the end.
        Dim myPictureBox As New PictureBox()

        objGraphics = myPictureBox.CreateGraphics
        ' At 120 DPI the item height becomes 24. At 96 or 144 DPI the combo keeps its current
        ' height.
        If objGraphics.DpiX = C_DISPLAY_DPI_MIDDLE AndAlso objGraphics.DpiX = C_DISPLAY_DPI_MIDDLE Then
            aCombo.ItemHeight = C_ITEM_HEIGHT_MIDDLE
        End If
        objGraphics.Dispose()
        myPictureBox.Dispose()

    End Sub

    ''' <summary>
    ''' 各項目のフォントは中国語に合わせて、大きくする
    ''' </summary>
    ''' <param name="aForm">Form</param>
    ''' <remarks></remarks>
    Public Shared Sub P_SubSetControlFont(ByRef aForm As System.Windows.Forms.Form)
        Dim lst As New List(Of Single)
        Dim strLast As String = String.Empty
        Dim i As Integer
        Dim ratio As Single = 0

        Try
            ' The first call for a form name stores each top-level control's font size by index,
            ' and later calls reuse those sizes so repeated calls do not compound. The list is
            ' keyed by Name, so forms with the same Name share one list. The form must keep the
            ' same controls in the same order, or lst.Item(i) stops matching or runs out of range.
            If Not P_dicInitFont.ContainsKey(aForm.Name) Then
                P_dicInitFont.Add(aForm.Name, New List(Of Single))
                For i = 0 To aForm.Controls.Count - 1
                    P_dicInitFont(aForm.Name).Add(aForm.Controls(i).Font.Size)
                Next
            End If
            lst = P_dicInitFont(aForm.Name)

            ' Chinese switches the family to SimSun, and any other language uses the font in
            ' C_FONT_DEFAULT. C_FONT_SIZE_CHN is 1, so sizes stay as recorded: 9 pt stays 9 pt.
            If P_strLanName.Equals("Chinese") Then
                strLast = C_FONT_CHN
                ratio = C_FONT_SIZE_CHN
            Else
                strLast = C_FONT_DEFAULT
                ratio = 1
            End If

            For i = 0 To aForm.Controls.Count - 1
                ' Style and unit come from the control's current font; only the family and size
                ' change.
                aForm.Controls(i).Font = New Font(strLast, lst.Item(i) * ratio, aForm.Controls(i).Font.Style, aForm.Controls(i).Font.Unit)

                If TypeOf (aForm.Controls(i)) Is System.Windows.Forms.MenuStrip Then

                    Dim menuStrpi As System.Windows.Forms.MenuStrip = _
                        DirectCast(aForm.Controls(i), System.Windows.Forms.MenuStrip)

                    Dim j As Integer = 0
                    For j = 0 To menuStrpi.Items.Count - 1
                        ' Menu items get the MenuStrip's recorded size rather than a size of their
                        ' own.
                        menuStrpi.Items(j).Font = New Font(strLast, lst.Item(i) * ratio, menuStrpi.Items(j).Font.Style, menuStrpi.Items(j).Font.Unit)

                    Next
                End If

                If TypeOf (aForm.Controls(i)) Is FarPoint.Win.Spread.FpSpread Then

                    Dim clsFpSpread As FarPoint.Win.Spread.FpSpread = _
                        DirectCast(aForm.Controls(i), FarPoint.Win.Spread.FpSpread)
                    With clsFpSpread
                        Dim intForCntX As Integer = 0
                        Dim intForCntY As Integer = 0
                        Dim intForCnt As Integer = 0

                        For intForCnt = 0 To clsFpSpread.Sheets.Count - 1
                            '列ヘッダのフォントサイズ
                            For intForCntX = 0 To clsFpSpread.Sheets(intForCnt).ColumnHeader.RowCount - 1
                                For intForCntY = 0 To clsFpSpread.Sheets(intForCnt).ColumnHeader.Columns.Count - 1
                                    ' Column header cells get the spread control's recorded size,
                                    ' with the spread's own style and unit.
                                    clsFpSpread.Sheets(intForCnt).ColumnHeader.Cells(intForCntX, intForCntY).Font = _
                                        DirectCast(New Font(strLast, lst.Item(i) * ratio, clsFpSpread.Font.Style, clsFpSpread.Font.Unit) _
                                                 , System.Drawing.Font)

                                Next
                            Next
                            'テータのフォントサイズ
                            For intForCntX = 0 To clsFpSpread.Sheets(intForCnt).RowCount - 1
                                For intForCntY = 0 To clsFpSpread.Sheets(intForCnt).ColumnCount - 1
                                    ' Data cells instead use the spread's current font name at
                                    ' P_sinFont (9.75) times the ratio, so they do not follow the
                                    ' language's font family.
                                    clsFpSpread.Sheets(intForCnt).Cells(intForCntX, intForCntY).Font = _
                                        DirectCast(New Font(clsFpSpread.Font.Name, P_sinFont * ratio) _
                                                 , System.Drawing.Font)

                                Next
                            Next
                        Next
                    End With
                End If
                If TypeOf (aForm.Controls(i)) Is Windows.Forms.GroupBox Then

                    Dim clsGroupBox As Windows.Forms.GroupBox = DirectCast(aForm.Controls(i), Windows.Forms.GroupBox)

                    ' Children of a GroupBox, and children of a GroupBox nested one level inside
                    ' it, get the outer GroupBox's recorded size. Deeper levels are not touched.
                    For j As Integer = 0 To clsGroupBox.Controls.Count - 1
                        clsGroupBox.Controls(j).Font = New Font(strLast, lst.Item(i) * ratio, clsGroupBox.Controls(j).Font.Style, clsGroupBox.Controls(j).Font.Unit)

                        'GroupBoxの場合
                        If TypeOf (clsGroupBox.Controls(j)) Is Windows.Forms.GroupBox Then
                            Dim clsGroupBoxGroupBox As Windows.Forms.GroupBox = _
                                DirectCast(clsGroupBox.Controls(j), Windows.Forms.GroupBox)
                            Dim intAddcnt As Integer = 0
                            For intAddcnt = 0 To clsGroupBoxGroupBox.Controls.Count - 1
                                clsGroupBoxGroupBox.Controls(intAddcnt).Font = _
                                    New Font(strLast, lst.Item(i) * ratio, clsGroupBoxGroupBox.Controls(intAddcnt).Font.Style, clsGroupBoxGroupBox.Controls(intAddcnt).Font.Unit)

                            Next

                        End If
                    Next
                End If

                'DataGridViewにフォントの設定
                If TypeOf (aForm.Controls(i)) Is System.Windows.Forms.DataGridView Then
                    Dim dataGridView1 As DataGridView = _
                     DirectCast(aForm.Controls(i), System.Windows.Forms.DataGridView)

                    ' Only the default cell style changes; columns or cells that set their own
                    ' font keep it.
                    dataGridView1.DefaultCellStyle.Font = New Font(strLast, lst.Item(i) * ratio, dataGridView1.DefaultCellStyle.Font.Style, dataGridView1.DefaultCellStyle.Font.Unit)
                End If

            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' The culture decimal separator, "," for a culture that writes 1,5, used by the number checks
    ''' and by convertDecimalNumber. It is read once, when the class is initialized, so later
    ''' culture changes are not seen.
    ''' </summary>
    Public Shared SYS_DECIMAL_SEPARATOR As String = My.Application.Culture.NumberFormat.NumberDecimalSeparator

    ''' <summary>
    ''' The culture group separator, read once in the same way.
    ''' </summary>
    Public Shared SYS_THOUSANDS_SEPARATOR As String = My.Application.Culture.NumberFormat.NumberGroupSeparator

    ''' <summary>
    ''' 物質側通知情報で一番高いバージョン
    ''' </summary>
    Public Shared P_substanceMaxVersion As String = String.Empty

    ''' <summary>
    ''' 規制通知情報で一番高いバージョン
    ''' </summary>
    Public Shared P_substanceCurVersion As String = String.Empty

    ''' <summary>
    ''' クライアント情報を入力したことがあるかと
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared P_clientInfoInputtedFlg As Boolean = False

    ''' <summary>
    ''' バージョン情報からSubStance情報を抽出する
    ''' </summary>
    ''' <param name="strConsolidatedVersion">統合バージョン情報</param>
    ''' <returns>SubStance情報</returns>
    ''' <remarks></remarks>
    Public Shared Function P_getSubStanceVersion(ByVal strConsolidatedVersion As String) As String
        ' Starts empty, so any parse failure ends in the fallback below.
        Dim subStanceVersion As String = String.Empty
        Try
            If Not String.IsNullOrEmpty(strConsolidatedVersion) Then
                ' 統合バージョン情報の中に「(SubstanceVer:」の長さを考え
                Dim firstIndex As Integer = 0 ' バージョン情報の始まり
                Dim firstIndex1 As Integer = 0 ' バージョン情報の終わり
                Dim lastIndex As Integer = 0 ' 抽出した文字列の長さ

                ' Takes the text between the first ":" and the first ")". In "1.0
                ' (SubstanceVer:2.0)" the start is 18 and the end 21, so the 3 characters "2.0"
                ' are taken. The part before " (SubstanceVer:" must therefore contain neither
                ' character.
                firstIndex = strConsolidatedVersion.IndexOf(":") + 1
                firstIndex1 = strConsolidatedVersion.IndexOf(")")
                lastIndex = firstIndex1 - firstIndex
                ' With no ")" the length is negative and Substring throws. The handler only writes
                ' it to the console, so the fallback applies.
                subStanceVersion = strConsolidatedVersion.Substring(firstIndex, lastIndex)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try

        ' Empty or "-" returns P_substanceMaxVersion, so "1.0 (SubstanceVer:-)" yields the highest
        ' known version instead of "-".
        If String.IsNullOrEmpty(subStanceVersion) Or P_STATUS_VER_NULL.Equals(subStanceVersion) Then
            subStanceVersion = P_substanceMaxVersion
        End If


        Return subStanceVersion
    End Function

    ''' <summary>
    ''' 統一バージョン情報を生成する
    ''' </summary>
    ''' <param name="strVersion">情報１</param>
    ''' <param name="subStanceVersion">情報2</param>
    ''' <param name="strIngredientID">成分情報を区別するId</param>
    ''' <returns>統一バージョン情報</returns>
    ''' <remarks></remarks>
    Public Shared Function P_getConsolidatedVersion(ByVal strVersion As String, ByVal subStanceVersion As String, ByVal strIngredientID As String) As String

        Dim strMakeSubstanceVersion As String = subStanceVersion
        '混合物の場合。
        If String.IsNullOrEmpty(strIngredientID) Or "3".Equals(strIngredientID) Then
            ' An empty ingredient ID or "3" writes "-" in place of the given version.
            strMakeSubstanceVersion = P_STATUS_VER_NULL
        End If

        ' "1.0", "2.0" and "1" give "1.0 (SubstanceVer:2.0)", the form that P_getSubStanceVersion
        ' parses back.
        Return strVersion & " (SubstanceVer:" & _
                          strMakeSubstanceVersion & ")"
    End Function
    ''' <summary>
    ''' flag=1,「.」かえてシステムの小数点。
    ''' flag=2,システムの小数点かえて「.」。
    ''' </summary>
    ''' <param name="s">値</param>
    ''' <returns>カンマかピリオドの数字</returns>
    Public Shared Function convertDecimalNumber(ByVal s As Object, ByVal flag As Integer) As String
        Dim val As String
        ' Nothing and "" give "". String.Empty.Equals(s) is True only for a String, so a DBNull
        ' goes on and ends as "" through ToString.
        If (s Is Nothing) Or (String.Empty.Equals(s)) Then
            val = ""
        Else
            ' When the culture already uses a period, only spaces are removed, whatever the flag.
            If SYS_DECIMAL_SEPARATOR.Equals(".") Then
                val = Replace(s.ToString, " ", "")
            Else
                If flag = 1 Then

                    ' With flag 1 under a comma culture, "1 234.5" becomes "1234,5". Every period
                    ' is replaced, so periods written as group marks also turn into commas.
                    val = Replace(s.ToString, ".", SYS_DECIMAL_SEPARATOR)
                    val = Replace(val, " ", "")
                Else

                    ' Any flag other than 1 reverses the conversion: "1234,5" becomes "1234.5".
                    ' Spaces are removed here too, but a culture group separator that is not a
                    ' space is left in place.
                    val = Replace(s.ToString, SYS_DECIMAL_SEPARATOR, ".")
                    val = Replace(val, " ", "")
                End If
            End If
        End If
        Return val

    End Function
#End Region
End Class
