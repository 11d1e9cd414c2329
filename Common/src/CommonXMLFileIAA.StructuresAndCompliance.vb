' Defines four value types that hold imported project, requester, publisher and approver text,
' plus a shared function that turns regulation XML elements into rows of a regulation data table.
' Each structure's subNew sets every one of its string fields to String.Empty. The function
' handles one element at a time. It splits "@"-joined attributes, resolves the area, substance,
' group-name, regulation and use-list rows from the internal SQLite database, and appends one row
' per element. Each lookup table is filled on first need and then reused for the rest of the call.
' Option Strict Off matters here, because the mass percent is taken from an attribute string and
' multiplied without an explicit conversion.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class CommonXMLFileIAA

#Region "インポート専用構造体"

    ''' <summary>
    ''' プロジェクト基本情報入力区間の情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struBaseInfo
        ''' <summary>
        ''' 依頼者情報入力フラグ
        ''' </summary>
        ''' <remarks></remarks>
        Public 依頼者情報入力フラグ As String

        ''' <summary>
        ''' スキーマバージョン
        ''' </summary>
        ''' <remarks></remarks>
        Public スキーマバージョン As String

        ''' <summary>
        ''' 物質リストバージョン
        ''' </summary>
        ''' <remarks></remarks>
        Public 物質リストバージョン As String

        ''' <summary>
        ''' ツールバージョンID
        ''' </summary>
        ''' <remarks></remarks>
        Public ツールバージョンID As String

        ''' <summary>
        ''' ツールバージョンAU
        ''' </summary>
        ''' <remarks></remarks>
        Public ツールバージョンAU As String

        ''' <summary>
        ''' フィールドロック
        ''' </summary>
        ''' <remarks>1:ロック,0:アンロック</remarks>
        Public フィールドロック As String

        ''' <summary>
        ''' 選択言語
        ''' </summary>
        ''' <remarks>vi,ja,zh</remarks>
        Public 言語フラグ As String

        ''' <summary>
        ''' インスタンス化する
        ''' </summary>
        ''' <remarks></remarks>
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

    ''' <summary>
    ''' 依頼情報の情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struClientInfo
        ''' <summary>
        ''' 依頼日
        ''' </summary>
        ''' <remarks></remarks>
        Public 依頼日 As String

        ''' <summary>
        ''' 整理番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 整理番号 As String

        ''' <summary>
        ''' 回答期限
        ''' </summary>
        ''' <remarks></remarks>
        Public 回答期限 As String

        ''' <summary>
        ''' 会社名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 会社名英 As String

        ''' <summary>
        ''' 機関ID
        ''' </summary>
        ''' <remarks></remarks>
        Public 機関ID As String

        ''' <summary>
        ''' 会社ID
        ''' </summary>
        ''' <remarks></remarks>
        Public 会社ID As String

        ''' <summary>
        ''' 依頼者名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 依頼者名英 As String

        ''' <summary>
        ''' 役職英
        ''' </summary>
        ''' <remarks></remarks>
        Public 役職英 As String

        ''' <summary>
        ''' emailアドレス
        ''' </summary>
        ''' <remarks></remarks>
        Public emailアドレス As String

        ''' <summary>
        ''' 電話番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 電話番号 As String

        ''' <summary>
        ''' 内線番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 内線番号 As String

        ''' <summary>
        ''' 番地英
        ''' </summary>
        ''' <remarks></remarks>
        Public 番地英 As String

        ''' <summary>
        ''' 市町村英
        ''' </summary>
        ''' <remarks></remarks>
        Public 市町村英 As String

        ''' <summary>
        ''' 都道府県英
        ''' </summary>
        ''' <remarks></remarks>
        Public 都道府県英 As String

        ''' <summary>
        ''' 国
        ''' </summary>
        ''' <remarks></remarks>
        Public 国 As String

        ''' <summary>
        ''' 郵便番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 郵便番号 As String

        ''' <summary>
        ''' コメント英
        ''' </summary>
        ''' <remarks></remarks>
        Public コメント英 As String

        ''' <summary>
        ''' 依頼者情報入力フラグ
        ''' </summary>
        ''' <remarks></remarks>
        Public 依頼者情報入力フラグ As String

        ''' <summary>
        ''' 会社名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 会社名ローカル As String

        ''' <summary>
        ''' 依頼者名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 依頼者名ローカル As String

        ''' <summary>
        ''' 部署名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 部署名英 As String

        ''' <summary>
        ''' 部署名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 部署名ローカル As String

        ''' <summary>
        ''' 役職ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 役職ローカル As String

        ''' <summary>
        ''' エリア
        ''' </summary>
        ''' <remarks></remarks>
        Public エリア As String

        ''' <summary>
        ''' 伝達事項
        ''' </summary>
        ''' <remarks></remarks>
        Public 伝達事項 As String

        ''' <summary>
        ''' 番地ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 番地ローカル As String

        ''' <summary>
        ''' 市町村ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 市町村ローカル As String

        ''' <summary>
        ''' 都道府県ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 都道府県ローカル As String

        ''' <summary>
        ''' コメントローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public コメントローカル As String

        ''' <summary>
        ''' インスタンス化する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub subNew()
            回答期限 = String.Empty
            依頼日 = String.Empty
            整理番号 = String.Empty
            会社名英 = String.Empty
            機関ID = String.Empty
            会社ID = String.Empty
            依頼者名英 = String.Empty
            役職英 = String.Empty
            ' A freshly declared structure instance holds Nothing in each string field, and only a
            ' call to subNew turns them into empty strings; all 29 fields of struClientInfo are
            ' covered, so any field added to the structure must also be assigned here.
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

    ''' <summary>
    ''' 発行者の情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struPublisherInfo
        ''' <summary>
        ''' 作成日
        ''' </summary>
        ''' <remarks></remarks>
        Public 作成日 As String

        ''' <summary>
        ''' 整理番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 整理番号 As String

        ''' <summary>
        ''' 会社名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 会社名英 As String

        ''' <summary>
        ''' 機関ID
        ''' </summary>
        ''' <remarks></remarks>
        Public 機関ID As String

        ''' <summary>
        ''' 会社ID
        ''' </summary>
        ''' <remarks></remarks>
        Public 会社ID As String

        ''' <summary>
        ''' 発行者英
        ''' </summary>
        ''' <remarks></remarks>
        Public 発行者英 As String

        ''' <summary>
        ''' 役職英
        ''' </summary>
        ''' <remarks></remarks>
        Public 役職英 As String

        ''' <summary>
        ''' emailアドレス
        ''' </summary>
        ''' <remarks></remarks>
        Public emailアドレス As String

        ''' <summary>
        ''' 電話番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 電話番号 As String

        ''' <summary>
        ''' 内線番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 内線番号 As String

        ''' <summary>
        ''' 番地英
        ''' </summary>
        ''' <remarks></remarks>
        Public 番地英 As String

        ''' <summary>
        ''' 市町村英
        ''' </summary>
        ''' <remarks></remarks>
        Public 市町村英 As String

        ''' <summary>
        ''' 都道府県英
        ''' </summary>
        ''' <remarks></remarks>
        Public 都道府県英 As String

        ''' <summary>
        ''' 国
        ''' </summary>
        ''' <remarks></remarks>
        Public 国 As String

        ''' <summary>
        ''' 郵便番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 郵便番号 As String

        ''' <summary>
        ''' コメント英
        ''' </summary>
        ''' <remarks></remarks>
        Public コメント英 As String

        ''' <summary>
        ''' 会社名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 会社名ローカル As String

        ''' <summary>
        ''' 発行者名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 発行者名ローカル As String

        ''' <summary>
        ''' 部署名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 部署名英 As String

        ''' <summary>
        ''' 部署名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 部署名ローカル As String

        ''' <summary>
        ''' 役職ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 役職ローカル As String

        ''' <summary>
        ''' コメントローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public コメントローカル As String

        ''' <summary>
        ''' エリア
        ''' </summary>
        ''' <remarks></remarks>
        Public エリア As String

        ''' <summary>
        ''' 番地ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 番地ローカル As String

        ''' <summary>
        ''' 市町村ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 市町村ローカル As String

        ''' <summary>
        ''' 都道府県ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 都道府県ローカル As String

        ''' <summary>
        ''' インスタンス化する
        ''' </summary>
        ''' <remarks></remarks>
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
            ' The assignments follow a different order from the field declarations, but all 26
            ' fields of struPublisherInfo are covered; keep that one-to-one match when adding or
            ' removing a field.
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

    ''' <summary>
    ''' 承認者の情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struConfirmerInfo
        ''' <summary>
        ''' 承認者名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 承認者名英 As String

        ''' <summary>
        ''' 役職英
        ''' </summary>
        ''' <remarks></remarks>
        Public 役職英 As String

        ''' <summary>
        ''' emailアドレス
        ''' </summary>
        ''' <remarks></remarks>
        Public emailアドレス As String

        ''' <summary>
        ''' 電話番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 電話番号 As String

        ''' <summary>
        ''' 内線番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 内線番号 As String

        ''' <summary>
        ''' 番地英
        ''' </summary>
        ''' <remarks></remarks>
        Public 番地英 As String

        ''' <summary>
        ''' 市町村英
        ''' </summary>
        ''' <remarks></remarks>
        Public 市町村英 As String

        ''' <summary>
        ''' 都道府県英
        ''' </summary>
        ''' <remarks></remarks>
        Public 都道府県英 As String

        ''' <summary>
        ''' 国
        ''' </summary>
        ''' <remarks></remarks>
        Public 国 As String

        ''' <summary>
        ''' 郵便番号
        ''' </summary>
        ''' <remarks></remarks>
        Public 郵便番号 As String

        ''' <summary>
        ''' コメント英
        ''' </summary>
        ''' <remarks></remarks>
        Public コメント英 As String

        ''' <summary>
        ''' 承認日
        ''' </summary>
        ''' <remarks></remarks>
        Public 承認日 As String

        ''' <summary>
        ''' 承認者名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 承認者名ローカル As String

        ''' <summary>
        ''' 部署名英
        ''' </summary>
        ''' <remarks></remarks>
        Public 部署名英 As String

        ''' <summary>
        ''' 部署名ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 部署名ローカル As String

        ''' <summary>
        ''' 役職ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 役職ローカル As String

        ''' <summary>
        ''' 番地ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 番地ローカル As String

        ''' <summary>
        ''' 市町村ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 市町村ローカル As String

        ''' <summary>
        ''' 都道府県ローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public 都道府県ローカル As String

        ''' <summary>
        ''' コメントローカル
        ''' </summary>
        ''' <remarks></remarks>
        Public コメントローカル As String

        ''' <summary>
        ''' インスタンス化する
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub subNew()
            承認者名英 = String.Empty
            役職英 = String.Empty
            ' All 20 fields of struConfirmerInfo are reset here, in the same order as their
            ' declarations.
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

#Region "固定値"





#End Region

#Region "依頼回答書読込"
    ''' <summary>
    ''' 規制情報を取得します。
    ''' </summary>
    ''' <param name="arrNodeList">規制情報一覧Node</param>
    ''' <param name="nsMgr">Namespace</param>
    ''' <param name="SQLite">内部DB</param>
    ''' <param name="dtbComplianceInfo">規制情報一覧</param>
    ''' <param name="strMsg">Err情報</param>
    ''' <returns>規制情報を取得出来た場合、Trueを返す</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnGetComplianceInfo(ByVal arrNodeList As XmlNodeList, ByVal nsMgr As XmlNamespaceManager, ByVal SQLite As SQLiteDBHelper, ByRef dtbComplianceInfo As CommonDataSet.RegulationDataTableDataTable, ByRef strMsg As String) As Boolean

        ' Holds the Exemptions children of the current regulation element; each one may contribute
        ' at most one use code to the comma list built in strAppStr.
        Dim nodList As XmlNodeList
        ' Only the first Exemption under each Exemptions element is read; its identity attribute
        ' is the use ID matched against the use list.
        Dim nodRuleInfo As XmlNode 'スキーマ要素のemissionedProduct

        ' Reused: first for the element's own UniqueID (report key and authority), then for the
        ' UniqueID of each Exemptions child.
        Dim nodUniqueID As XmlNode
        Dim nodThreshold As XmlNode
        Dim nodMassPercent As XmlNode
        ' Receives the comment attribute split on "@", expected as comment, content and unit.
        Dim strArrComment() As String '規制コメント　規制含有量　単位
        Dim strAppStr As String '規制使用用途
        Dim strNewSchamIECKey As String '規制新スキーム報告ID
        Dim strAboveThresholdLevel As String = String.Empty '規制含有判定
        ' Receives the threshold report attribute split on "@", expected as use and part.
        Dim strArrAppPart() As String
        Dim strIECreportID As String
        Dim strChemicalCd As String
        Dim strAuthority As String
        Dim strExceptionsUseID As String
        Dim strExceptionsRuleID As String


        ' Result of the group-name or substance lookup; only its first row is read.
        Dim drArrs() As DataRow
        ' Regulation rows whose abbreviation matches the prefix taken from an exemption UniqueID.
        Dim drArr() As DataRow
        ' Reused for two lookups: area rows for the current element, then use-list rows for each
        ' exemption.
        Dim drArrByChemical() As DataRow

        '一覧の規制情報項目
        Dim drExeeptionsInfo As CommonDataSet.RegulationDataTableRow
        ' These five tables start empty and are filled from SQLite only when their row count is
        ' zero, so each query runs at most once per call and serves every later element; they are
        ' local and are not kept between calls.
        Dim tmpdtbRegulationList As DataTable
        Dim tmpdtbAreaInfo As DataTable
        Dim dtbUseListInfo As DataTable
        Dim dtbSubstanceInfo As DataTable
        Dim dtbSubstanceGroupNmInfo As DataTable

        strAppStr = String.Empty
        strNewSchamIECKey = String.Empty
        strAuthority = String.Empty
        strChemicalCd = String.Empty
        strIECreportID = String.Empty
        strExceptionsUseID = String.Empty
        strExceptionsRuleID = String.Empty

        dtbUseListInfo = New DataTable
        tmpdtbRegulationList = New DataTable
        tmpdtbAreaInfo = New DataTable
        dtbSubstanceGroupNmInfo = New DataTable
        dtbSubstanceInfo = New DataTable

        Dim booIsNs As Boolean = False
        Dim booIsIEC As Boolean = False

        '規制情報一覧(Region)
        For Each arrComplianceInfoNode As XmlElement In arrNodeList

            '規制情報
            drExeeptionsInfo = dtbComplianceInfo.NewRegulationDataTableRow

            ' Per-element reset. Without it, an element whose area lookup finds nothing would
            ' inherit the previous element's IEC report ID, and strAppStr would keep adding use
            ' codes across elements.
            strExceptionsUseID = String.Empty
            strExceptionsRuleID = String.Empty
            strAppStr = String.Empty
            strNewSchamIECKey = String.Empty
            strChemicalCd = String.Empty
            strIECreportID = String.Empty
            strAuthority = String.Empty

            With drExeeptionsInfo
                '規制コメント
                '@戴区切り
                strArrComment = arrComplianceInfoNode.Attributes(C_TAB_COMMENT).Value.Split("@")
                ' Exactly three parts are accepted: "abc@12@ppm" gives comment abc, content 12 and
                ' unit ppm, while "abc@12" or a four-part value blanks all three columns.
                If strArrComment.Length = 3 Then
                    .規制コメント = strArrComment(0)
                    .規制含有量 = strArrComment(1) '規制含有量
                    .単位 = strArrComment(2) '単位
                Else
                    .規制コメント = String.Empty
                    .規制含有量 = String.Empty
                    .単位 = String.Empty
                End If

                'スキーマ要素のうち、規制新スキーム報告ID設定
                nodUniqueID = arrComplianceInfoNode.SelectNodes("ns:UniqueID", nsMgr).Item(0)
                'UniqueIDの規制新スキーム報告IDを取得
                strNewSchamIECKey = nodUniqueID.Attributes(C_TAB_IDENTITY).Value
                ' The identity and authority attributes of the element's first UniqueID together
                ' form the key for the area lookup that follows.
                .規制新スキーム報告ID = strNewSchamIECKey
                strAuthority = nodUniqueID.Attributes(C_TAB_AUTHORITY).Value
                'M_AREA_INFOの一覧は無い場合、DBより取得する
                If tmpdtbAreaInfo.Rows.Count <= 0 Then
                    ' A second element reuses the loaded rows. If the query returns nothing, the
                    ' function stops with AE00198, and rows already added for earlier elements
                    ' stay in dtbComplianceInfo.
                    SQLite.subExecuteDataTable(C_AREA_SQL, Nothing, tmpdtbAreaInfo)
                    If tmpdtbAreaInfo.Rows.Count <= 0 Then
                        strMsg = "AE00198"
                        Return False
                    End If
                End If

                ' Single quotes are doubled so the DataTable.Select literal stays intact, turning
                ' O'Neil into 'O''Neil'; when several area rows match, only the first is used.
                drArrByChemical = tmpdtbAreaInfo.Select("NS_REPORT_ID = '" & strNewSchamIECKey.Replace("'", "''") & "' AND AREA_ID = '" & strAuthority.Replace("'", "''") & "'")

                ' When no area row matches, the CAS number, sort order, code type and substance
                ' name stay unset and the IEC report ID stays empty, but the row is still added
                ' further down.
                If drArrByChemical.Length > 0 Then
                    'REPORT_ID (REPORT_IDは新スキーマの場合、IECReportId)
                    strIECreportID = drArrByChemical(0)(C_IECREPORT_ID).ToString

                    '【OFFICE】物質情報を取得する
                    strChemicalCd = drArrByChemical(0)(C_CHEMICAL_CD).ToString  ' 規制CAS番号
                    ' The chemical code from the area row is both stored as the CAS number and
                    ' used as the search key for the substance or group name.
                    .規制CAS番号 = strChemicalCd

                    ' Set through the column indexer, so the raw database value is copied without
                    ' string conversion.
                    .Item("並び順") = drArrByChemical(0)(C_SORT_NO)
                    .物質コード種別 = drArrByChemical(0)(C_CHEMICAL_TYPE).ToString
                    ' The code type decides the name source: "G" searches the group-name table by
                    ' USE_ID, "C" searches the substance table by CHEMICAL_CD, and any other type
                    ' blanks the substance name.
                    If "G".Equals(.物質コード種別) Then
                        ' Lazy load as for the area table; an empty group-name table ends the
                        ' whole function with AE00198.
                        If dtbSubstanceGroupNmInfo.Rows.Count <= 0 Then
                            SQLite.subExecuteDataTable(C_SUBSTANCEGROUPNM_SQL, Nothing, dtbSubstanceGroupNmInfo)
                            If dtbSubstanceGroupNmInfo.Rows.Count <= 0 Then
                                strMsg = "AE00198"
                                Return False
                            End If
                        End If

                        'CAS NUmberでの検索
                        drArrs = dtbSubstanceGroupNmInfo.Select("USE_ID = '" & strChemicalCd.Replace("'", "''") & "'")
                        ' No match leaves the substance name unset rather than blank.
                        If drArrs.Length > 0 Then
                            '#8522 START
                            Select Case CommonUtils.P_strLanName
                                ' The column used for the name depends on
                                ' CommonUtils.P_strLanName; a language value other than the three
                                ' listed leaves the substance name unset.
                                Case "Chinese"
                                    .規制物質 = drArrs(0)(C_GROUP_NMC).ToString
                                Case "Japanese"
                                    .規制物質 = drArrs(0)(C_GROUP_NMJ).ToString
                                Case "English"
                                    .規制物質 = drArrs(0)(C_GROUP_NME).ToString
                            End Select
                            '#8522 END
                        End If
                    ElseIf "C".Equals(.物質コード種別) Then
                        ' Lazy load of the substance table, with the same AE00198 exit when it is
                        ' empty.
                        If dtbSubstanceInfo.Rows.Count <= 0 Then
                            SQLite.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstanceInfo)
                            If dtbSubstanceInfo.Rows.Count <= 0 Then
                                strMsg = "AE00198"
                                Return False
                            End If
                        End If

                        'CAS NUmberでの検索
                        drArrs = dtbSubstanceInfo.Select("CHEMICAL_CD = '" & strChemicalCd.Replace("'", "''") & "'")
                        ' Only the first substance row with the matching chemical code is read.
                        If drArrs.Length > 0 Then
                            '#8522 START
                            Select Case CommonUtils.P_strLanName
                                ' Same language choice as for group names, but taken from the
                                ' substance name columns.
                                Case "Chinese"
                                    .規制物質 = drArrs(0)(C_SUBSTANCE_NMC).ToString
                                Case "Japanese"
                                    .規制物質 = drArrs(0)(C_SUBSTANCE_NMJ).ToString
                                Case "English"
                                    .規制物質 = drArrs(0)(C_SUBSTANCE_NME).ToString
                            End Select
                            '#8522 END
                        End If
                    Else
                        ' Reached for any code type other than "G" or "C", including an empty one.
                        .規制物質 = String.Empty
                    End If
                End If

                'IEC Report
                .IEC報告ID = strIECreportID
                'スキーマ要素のうち、含有率設定
                nodMassPercent = arrComplianceInfoNode.SelectNodes("ns:MassPercent", nsMgr).Item(0)
                '#5312 START
                If Not String.IsNullOrWhiteSpace(nodMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) AndAlso Not "0".Equals(nodMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) Then
                    ' With Option Strict Off, the attribute string is converted to a number at run
                    ' time, multiplied, and converted back for the column, so "0.5" is stored as
                    ' 5000; text that is not numeric fails that conversion.
                    .規制含有率 = nodMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value * 10000 '100000 -> #8542
                Else
                    ' Blank text and the literal "0" both end up here, so a zero percentage is
                    ' stored the same way as an absent one.
                    .規制含有率 = String.Empty
                End If
                '#5312 END

                'スキーマ要素の「すべてのEXEMPTIONのUniqueID」に該当するAbovetheThresholdを設定
                'quantityContainedTypeのvalueへの設定は行わない
                nodThreshold = arrComplianceInfoNode.SelectNodes("ns:Threshold", nsMgr).Item(0)
                '#8614 START

                strAboveThresholdLevel = nodThreshold.Attributes(C_TAB_ABOVELEVEL).Value

                ' The two boolean constants become "Y" and "N", and a third constant is mapped to
                ' its entry value; any other text is stored unchanged.
                If C_VALUE_TRUE.Equals(strAboveThresholdLevel) Then
                    strAboveThresholdLevel = "Y"
                ElseIf C_VALUE_FALSE.Equals(strAboveThresholdLevel) Then
                    strAboveThresholdLevel = "N"
                ElseIf C_TAB_ABOVELEVEL_EY.Equals(strAboveThresholdLevel) Then '#8614
                    strAboveThresholdLevel = C_TAB_ABOVELEVEL_ENTRY
                End If

                ' The mapped threshold level is written whether or not the area lookup succeeded.
                .規制含有判定 = strAboveThresholdLevel

                ' Expected as "use@part"; exactly two parts fill the use and part columns, and any
                ' other count blanks both.
                strArrAppPart = nodThreshold.Attributes(C_TAB_REPORTAPP).Value.Split("@")
                '@を区分線として、前部を使用用途、後部を使用部位として取得する
                If strArrAppPart.Length = 2 Then
                    '使用用途
                    .規制使用用途 = strArrAppPart(0)
                    '使用部位
                    .規制使用部位 = strArrAppPart(1)
                Else
                    ' Blanked so the row never carries a half-filled use/part pair.
                    .規制使用用途 = String.Empty
                    .規制使用部位 = String.Empty
                End If

                'Exception配下の全てのexemptionを全て調べる
                'その中でUniqueIDの最初の「_」前の文字の
                'abbと
                'M_USELISTにあるREGULATION_IDと
                'の一致したUSE_IDを該当規制の規制用途コードとして設定する
                nodList = arrComplianceInfoNode.SelectNodes("ns:Exemptions", nsMgr)
                ' Every Exemptions child is examined; none stops the loop early, so all matching
                ' use codes are collected in document order.
                For Each nodRuleExeption As XmlNode In nodList
                    'UniqueIDが同じのabbとvalueを同じオブジェクトへの結合では、最初の一つ目を使用する
                    nodRuleInfo = nodRuleExeption.SelectNodes("ns:Exemption", nsMgr).Item(0)
                    ' An empty identity here skips the use-list lookup for this exemption.
                    strExceptionsUseID = nodRuleInfo.Attributes(C_TAB_IDENTITY).Value
                    '規制情報
                    nodUniqueID = nodRuleExeption.SelectNodes("ns:UniqueID", nsMgr).Item(0)
                    '規制Abb取得
                    If Not String.IsNullOrEmpty(nodUniqueID.Attributes(C_TAB_IDENTITY).Value) Then
                        ' Keeps the text before the first underscore: "ABC_12_X" gives "ABC", and
                        ' an identity with no underscore is kept whole.
                        strExceptionsRuleID = nodUniqueID.Attributes(C_TAB_IDENTITY).Value.Split("_"c)(0)
                    Else
                        ' An empty UniqueID identity gives an empty abbreviation, which also skips
                        ' the lookup.
                        strExceptionsRuleID = String.Empty
                    End If
                    '規制用途
                    If Not String.IsNullOrEmpty(strExceptionsUseID) AndAlso Not String.IsNullOrEmpty(strExceptionsRuleID) Then
                        'USELISTの一覧は無い場合、DBより取得する
                        If dtbUseListInfo.Rows.Count <= 0 Then
                            ' The use list is queried only when an exemption has both IDs, so a
                            ' document without such exemptions never runs this query.
                            SQLite.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseListInfo)
                            If dtbUseListInfo.Rows.Count <= 0 Then
                                strMsg = "AE00198"
                                Return False
                            End If
                        End If
                        'REGULATIONの一覧は無い場合、DBより取得する
                        If tmpdtbRegulationList.Rows.Count <= 0 Then
                            ' Same lazy load for the regulation list; either empty table ends the
                            ' function with AE00198.
                            SQLite.subExecuteDataTable(C_REGULATION_SQL, Nothing, tmpdtbRegulationList)
                            If tmpdtbRegulationList.Rows.Count <= 0 Then
                                strMsg = "AE00198"
                                Return False
                            End If
                        End If

                        'USELISTの一覧にある場合、規制用途コードとして設定する
                        drArr = tmpdtbRegulationList.Select("REGULATION_ABB = '" & strExceptionsRuleID.Replace("'", "''") & "'")
                        ' The abbreviation is first turned into a regulation ID through the first
                        ' matching regulation row. The use list is then filtered by that ID and
                        ' the use ID together.
                        If drArr.Length > 0 Then
                            drArrByChemical = dtbUseListInfo.Select("USE_ID = '" & strExceptionsUseID.Replace("'", "''") & "' AND REGULATION_ID = '" & drArr(0)(C_REGULATION_ID).ToString.Replace("'", "''") & "'")
                            ' Each match is appended with a leading comma and an
                            ' "abbreviation-display text" pair; two matches produce
                            ' ",ABC-x,DEF-y".
                            If drArrByChemical.Length > 0 Then
                                '#8665 START
                                strAppStr = strAppStr & "," & strExceptionsRuleID & "-" & drArrByChemical(0)(C_DISPLAY_STRING).ToString
                                '#8665 END
                            End If
                        End If
                    End If
                Next

                '#8665 START
                If Not String.IsNullOrEmpty(strAppStr) Then
                    ' Dropping the first character removes the leading comma, leaving
                    ' "ABC-x,DEF-y". With no matches the column keeps its default. The row is then
                    ' added through its ItemArray, which puts a new row holding these values into
                    ' the table while drExeeptionsInfo itself stays detached.
                    .規制用途コード = strAppStr.Substring(1)
                End If
                '#8665 END

                dtbComplianceInfo.Rows.Add(drExeeptionsInfo.ItemArray)
            End With

        Next
        '最後の規制情報一覧はRegulationは存在せずにIEC ReportIDは無しの対象_#8644
        If dtbComplianceInfo.Rows.Count = 1 Then
            ' This applies only when exactly one row was produced and its IEC report ID is empty,
            ' for example a single element whose area key found nothing. With two or more rows,
            ' rows with empty IDs are kept.
            If String.IsNullOrEmpty(dtbComplianceInfo.Item(0).IEC報告ID) Then
                ' Clearing the table leaves the caller with no regulation rows while still
                ' reporting success.
                dtbComplianceInfo.Clear()
            End If
        End If
        ' Also reached when the node list is empty; strMsg is left untouched on success and is set
        ' only on the AE00198 exits.
        Return True
    End Function

#End Region

End Class
