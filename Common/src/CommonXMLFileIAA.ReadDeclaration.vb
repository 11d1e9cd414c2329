' Reads an imported declaration XML file into base, requester, publisher, approver, product and
' regulation data. Each public reader opens the file by path and pulls fixed attributes, either
' with a forward-only XmlReader or, for regulations, with XPath over an XmlDocument bound to the
' file's namespace. Each reader except funcblnGetRegulationInfo then calls the private query-list
' reader. That reader loads the same file again and fills the local-language, area and status
' fields, keyed by each query list's identity attribute. All readers return a Boolean and write
' their outputs only after every read has succeeded. On any exception they store it in
' CommonUtils.errorContent, set strMsg to "AE00198", and log the end result in Finally.
Imports System.Data.SQLite
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
Imports System.Xml

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports Common.CommonUtils


Partial Public Class CommonXMLFileIAA

    ' ''' <summary>
    '''依頼者情報１取得
    ''' </summary>
    ''' <param name="struBaseData">要求基本情報一覧 </param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnGetBaseInfo(ByVal strXmlPath As String, _
                                              ByRef struBaseData As struBaseInfo, _
                                              ByRef strMsg As String) As Boolean


        CommonLog.Loggers.Out().Info("funcblnGetBaseInfo(String,struBaseInfo,String) start")
        ' blnRet stays False on every early Return, so the end log written in Finally reports
        ' False for a failed query-list pass as well as for an exception.
        Dim blnRet As Boolean = False       'return値

        ' The result is built in this local and copied to struBaseData only at the end, so on any
        ' failure the caller's variable is left unchanged.
        Dim struBase As New struBaseInfo    '要求基本情報一覧変数
        Dim xmlReader As XmlReader = Nothing '取込ファイル
        Dim strMode As String = String.Empty    '依頼者情報入力フラグ比較用　モード
        Try
            ' subNew sets the defaults. A field filled from GetAttribute becomes Nothing when that
            ' attribute is absent, so its default does not survive; only fields never assigned
            ' below keep it.
            struBase.subNew() 'struBaseInfoを初期化する

            ' XmlReader only moves forward, so the three ReadToFollowing calls below must follow
            ' the element order of the file; a later call can never return to an earlier element.
            xmlReader = XmlReader.Create(strXmlPath)

            ''依頼者情報
            xmlReader.ReadToFollowing(C_TAB_MAIN)
            'スキーマバージョン
            struBase.スキーマバージョン = xmlReader.GetAttribute(C_TAB_SCHEMADATABASEVERSION)
            '物質リストバージョン
            struBase.物質リストバージョン = xmlReader.GetAttribute(C_TAB_SUBSTANCEDATABASEVERSION)

            ' Searches onward from the main element; every GetAttribute call reads from whichever
            ' element the reader currently sits on.
            xmlReader.ReadToFollowing(C_TAB_BUSINESSINFO)
            'フィールドロック
            struBase.フィールドロック = xmlReader.GetAttribute(C_TAB_FIELDLOCK)
            'モード
            strMode = xmlReader.GetAttribute(C_TAB_MODE)

            '依頼者情報入力フラグ
            If C_FLG_DISTRIBUTE.Equals(strMode) OrElse strMode Is Nothing OrElse String.IsNullOrEmpty(strMode.Trim()) Then
                ' If the mode attribute is absent or blank, the flag is set to "0". A mode that
                ' matches neither constant leaves the flag as subNew set it.
                struBase.依頼者情報入力フラグ = "0"
            ElseIf C_FLG_REQUESTREPLY.Equals(strMode) Then
                ' The flag becomes "1" only for the request-reply mode. funcblnGetClientInfo tests
                ' a flag of the same name, but it fills its own copy from the query list, not from
                ' this attribute.
                struBase.依頼者情報入力フラグ = "1"
            End If

            'ツールバージョン
            xmlReader.ReadToFollowing(C_TAB_TOOLNAMEVERSIONID)
            ' ツールバージョンID 
            struBase.ツールバージョンID = xmlReader.GetAttribute(C_TAB_IDENTITY)
            ' ツールバージョン権威（日本語）
            struBase.ツールバージョンAU = xmlReader.GetAttribute(C_TAB_AUTHORITY)

            'クエリリストの読み込み
            If funcblnGetQueryListInfo(strXmlPath, struBase, Nothing, Nothing, Nothing, Nothing, strMsg) = False Then
                ' Runs after the reader pass, so query-list values such as 言語フラグ are added to
                ' struBase. On failure strMsg already holds the callee's message, and Finally
                ' still closes the reader.
                Return False
            End If

            struBaseData = struBase


            blnRet = True

        Catch ex As Exception
            ' Any exception lands here, including a missing or malformed file reported by
            ' XmlReader.Create. The exception is kept in CommonUtils.errorContent and strMsg
            ' receives the code AE00198 for the caller.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            '取込リストの読込に失敗しました

            Return False
        Finally

            ' xmlReader is still Nothing when XmlReader.Create itself threw, hence the check
            ' before Close.
            If (xmlReader IsNot Nothing) Then
                xmlReader.Close()
            End If

            ' Finally runs after the Return statements in Try and Catch as well, so this end line
            ' is logged on every exit.
            CommonLog.Loggers.Out().Info("funcblnGetBaseInfo(String,struBaseInfo,String) end Return =" & blnRet)
        End Try

        Return blnRet

    End Function

    ' ''' <summary>
    '''依頼者情報取得
    ''' </summary>
    ''' <param name="struClienteData">要求基本情報一覧 </param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnGetClientInfo(ByVal strXmlPath As String, _
                                                ByRef struClienteData As struClientInfo, _
                                                ByRef strMsg As String) As Boolean


        CommonLog.Loggers.Out().Info("funcblnGetClientInfo(String,struClientInfo,String) start")
        Dim blnRet As Boolean = False       'return値

        ' Filled locally and copied to struClienteData only after every step has succeeded.
        Dim struClient As New struClientInfo    '要求発行者情報一覧変数 
        Dim xmlReader As XmlReader = Nothing '取込ファイル
        Try
            ' Fields that the branch below never reaches, because the flag is not "1", keep the
            ' values set here.
            struClient.subNew() 'struClientInfoを初期化する

            'クエリリストの読み込み
            If funcblnGetQueryListInfo(strXmlPath, Nothing, Nothing, Nothing, struClient, Nothing, strMsg) = False Then
                ' Unlike the other readers, the query-list pass runs first here, because it sets
                ' 依頼者情報入力フラグ and the test below depends on it.
                Return False
            End If

            '依頼者情報入力フラグ
            If "1".Equals(struClient.依頼者情報入力フラグ) Then

                ' The file is opened only when the flag is "1". For example, a query list giving
                ' "0" returns the local-language fields but no 依頼日, 整理番号 or English contact and
                ' company values; those keep their subNew defaults.
                xmlReader = XmlReader.Create(strXmlPath)

                ' 依頼者情報
                xmlReader.ReadToFollowing(C_TAB_REQUEST)

                '依頼日
                struClient.依頼日 = xmlReader.GetAttribute(C_TAB_DATE)
                ' 依頼者整理番号 
                struClient.整理番号 = xmlReader.GetAttribute(C_TAB_DOCID)

                ' 回答期限
                If xmlReader.GetAttribute(C_TAB_RESPONDBYDATE) IsNot Nothing Then  '要求時回答期限
                    ' 回答期限 is overwritten only when the attribute exists, so a file without it
                    ' keeps the subNew value instead of Nothing. The other attributes here are
                    ' assigned unconditionally.
                    struClient.回答期限 = xmlReader.GetAttribute(C_TAB_RESPONDBYDATE)
                End If

                ' 依頼者連絡先情報 -----------------------------------------
                xmlReader.ReadToFollowing(C_TAB_CONTACT)

                ' 依頼者名（英語）
                struClient.依頼者名英 = xmlReader.GetAttribute(C_TAB_NAME)

                ' 依頼者役職英 
                struClient.役職英 = xmlReader.GetAttribute(C_TAB_TITLE)

                ' 依頼者メールアドレス 
                struClient.emailアドレス = xmlReader.GetAttribute(C_TAB_EMAIL)

                ' 依頼者電話番号 
                struClient.電話番号 = xmlReader.GetAttribute(C_TAB_PHONE)
                ' 依頼者内線番号 
                struClient.内線番号 = xmlReader.GetAttribute(C_TAB_INTERNALADDRESS)

                ' 依頼者住所番地（英語） 
                struClient.番地英 = xmlReader.GetAttribute(C_TAB_STREET)

                ' 依頼者住所市町村（英語） 
                struClient.市町村英 = xmlReader.GetAttribute(C_TAB_CITY)

                ' 依頼者住所都道府県（英語） 
                struClient.都道府県英 = xmlReader.GetAttribute(C_TAB_STATEPROVINCE)

                ' 依頼者住所国 
                struClient.国 = xmlReader.GetAttribute(C_TAB_COUNTRY)

                ' 依頼者住所郵便番号 
                struClient.郵便番号 = xmlReader.GetAttribute(C_TAB_POSTALCODE)

                ' 依頼者コメント本文（英語） 
                struClient.コメント英 = xmlReader.GetAttribute(C_TAB_COMMENT)

                ' 依頼者会社情報 -----------------------------------------
                xmlReader.ReadToFollowing(C_TAB_REQUESTCOMPANY)

                ' 依頼者会社名（英語）
                struClient.会社名英 = xmlReader.GetAttribute(C_TAB_NAME)

                ' Takes the first unique-ID element that follows the requester company element, so
                ' the authority and identity come from the company's ID, not from any earlier
                ' element of that name.
                xmlReader.ReadToFollowing(C_TAB_UNIQUEID)
                'ID
                struClient.機関ID = xmlReader.GetAttribute(C_TAB_AUTHORITY)
                struClient.会社ID = xmlReader.GetAttribute(C_TAB_IDENTITY)

            End If

            ' The structure already holds both the query-list values and, when the flag was "1",
            ' the reader values.
            struClienteData = struClient

            blnRet = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            '取込リストの読込に失敗しました

            Return False
        Finally

            ' The reader exists only when the flag branch above opened it; otherwise there is
            ' nothing to close.
            If (xmlReader IsNot Nothing) Then
                xmlReader.Close()
            End If

            CommonLog.Loggers.Out().Info("funcblnGetClientInfo(String,struClientInfo,String) end Return =" & blnRet)
        End Try


        Return blnRet
    End Function

    ' ''' <summary>
    '''発行者情報・承認者情報取得
    ''' </summary>
    ''' <param name="struPublisherData">要求発行者情報一覧</param>
    ''' <param name="struConfirmerData">要求承認者情報一覧</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnGetPubAndConInfo(ByVal strXmlPath As String, _
                                                    ByRef struPublisherData As struPublisherInfo, _
                                                    ByRef struConfirmerData As struConfirmerInfo, _
                                                    ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,struPublisherInfo,struConfirmerInfo,String) start")
        Dim blnRet As Boolean = False       'return値

        ' Publisher and approver are filled in one pass and copied out together, so either both
        ' outputs change or neither does.
        Dim struPublisher As New struPublisherInfo    '要求発行者情報一覧変数
        Dim struConfirmer As New struConfirmerInfo
        Dim xmlReader As XmlReader = Nothing      '取込ファイル

        Try
            struPublisher.subNew() 'struPublisherInfoを初期化する
            struConfirmer.subNew() 'struConfirmerInfoを初期化する

            ' The reads run in file order: response, authorizer, contact, supplier company, unique
            ' ID. The contact element found after the authorizer supplies the publisher fields, so
            ' the file must place the publisher's contact after the authorizer.
            xmlReader = XmlReader.Create(strXmlPath)

            ' 発行者作成日
            xmlReader.ReadToFollowing(C_TAB_P_RESPONSE)
            ' 作成日 and 整理番号 come from the response element's date and document-ID attributes, the
            ' same names the requester reader takes from the request element.
            struPublisher.作成日 = xmlReader.GetAttribute(C_TAB_DATE)
            ' 発行者整理番号 
            struPublisher.整理番号 = xmlReader.GetAttribute(C_TAB_DOCID)

            ' 承認者情報 -----------------------------------------
            xmlReader.ReadToFollowing(C_TAB_AUTHORIZER)

            ' 承認者名（英語）
            struConfirmer.承認者名英 = xmlReader.GetAttribute(C_TAB_NAME)
            ' 承認者役職英
            struConfirmer.役職英 = xmlReader.GetAttribute(C_TAB_TITLE)
            ' 承認者メールアドレス
            struConfirmer.emailアドレス = xmlReader.GetAttribute(C_TAB_EMAIL)
            ' 承認者電話番号
            struConfirmer.電話番号 = xmlReader.GetAttribute(C_TAB_PHONE)
            ' 承認者内線番号 
            struConfirmer.内線番号 = xmlReader.GetAttribute(C_TAB_INTERNALADDRESS)
            ' 承認者住所番地（英語） 
            struConfirmer.番地英 = xmlReader.GetAttribute(C_TAB_STREET)
            ' 承認者住所市町村（英語） 
            struConfirmer.市町村英 = xmlReader.GetAttribute(C_TAB_CITY)
            ' 承認者住所都道府県（英語） 
            struConfirmer.都道府県英 = xmlReader.GetAttribute(C_TAB_STATEPROVINCE)
            ' 承認者住所国 
            struConfirmer.国 = xmlReader.GetAttribute(C_TAB_COUNTRY)
            ' 承認者住所郵便番号 
            struConfirmer.郵便番号 = xmlReader.GetAttribute(C_TAB_POSTALCODE)
            ' 承認者コメント本文（英語） 
            struConfirmer.コメント英 = xmlReader.GetAttribute(C_TAB_COMMENT)

            ' 発行者情報 -----------------------------------------
            xmlReader.ReadToFollowing(C_TAB_CONTACT)
            ' 発行者名（英語）
            struPublisher.発行者英 = xmlReader.GetAttribute(C_TAB_NAME)

            ' 発行者役職英 
            struPublisher.役職英 = xmlReader.GetAttribute(C_TAB_TITLE)
            ' 発行者メールアドレス 
            struPublisher.emailアドレス = xmlReader.GetAttribute(C_TAB_EMAIL)
            ' 発行者電話番号 
            struPublisher.電話番号 = xmlReader.GetAttribute(C_TAB_PHONE)
            ' 発行者内線番号 
            struPublisher.内線番号 = xmlReader.GetAttribute(C_TAB_INTERNALADDRESS)
            ' 発行者住所番地（英語） 
            struPublisher.番地英 = xmlReader.GetAttribute(C_TAB_STREET)
            ' 発行者住所市町村（英語） 
            struPublisher.市町村英 = xmlReader.GetAttribute(C_TAB_CITY)
            ' 発行者住所都道府県（英語） 
            struPublisher.都道府県英 = xmlReader.GetAttribute(C_TAB_STATEPROVINCE)
            ' 発行者住所国 
            struPublisher.国 = xmlReader.GetAttribute(C_TAB_COUNTRY)
            ' 発行者住所郵便番号 
            struPublisher.郵便番号 = xmlReader.GetAttribute(C_TAB_POSTALCODE)
            ' 発行者コメント本文（英語） 
            struPublisher.コメント英 = xmlReader.GetAttribute(C_TAB_COMMENT)

            ' 発行者会社情報 -----------------------------------------
            xmlReader.ReadToFollowing(C_TAB_SUPPLYCOMPANY)
            ' 発行者会社名英 
            struPublisher.会社名英 = xmlReader.GetAttribute(C_TAB_NAME)
            ' As in funcblnGetClientInfo, the IDs come from the first unique-ID element after the
            ' supplier company element.
            xmlReader.ReadToFollowing(C_TAB_UNIQUEID)
            'ID
            struPublisher.機関ID = xmlReader.GetAttribute(C_TAB_AUTHORITY)
            struPublisher.会社ID = xmlReader.GetAttribute(C_TAB_IDENTITY)

            'クエリリストの読み込み
            If funcblnGetQueryListInfo(strXmlPath, Nothing, struPublisher, struConfirmer, Nothing, Nothing, strMsg) = False Then
                ' Both structures are passed ByRef so the query-list pass can add the
                ' local-language names, approval date, area and address to them before they are
                ' copied out.
                Return False
            End If

            struPublisherData = struPublisher
            struConfirmerData = struConfirmer

            blnRet = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            '取込リストの読込に失敗しました

            Return False
        Finally

            ' Reached on success and on failure alike; the reader is Nothing only if
            ' XmlReader.Create threw.
            If (xmlReader IsNot Nothing) Then
                xmlReader.Close()
            End If

            CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,struPublisherInfo,struConfirmerInfo,String) end Return =" & blnRet)
        End Try

        Return blnRet

    End Function

    ''' <summary>
    '''製品情報取得
    ''' </summary>
    ''' <param name="drProductData">製品情報一覧Row </param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnGetProductInfo(ByVal strXmlPath As String, _
                                                    ByRef drProductData As CommonDataSet.ProductDataTableRow, _
                                                    ByRef strMsg As String) As Boolean

        ' The shared start and end log lines bracket every read below, including the query-list
        ' pass and the containment check.
        CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,DataRow,String) start")
        Dim blnRet As Boolean = False       'return値

        Dim xmlReader As XmlReader = Nothing      '取込ファイル

        Dim strUnitType As String = String.Empty

        ' The row comes from a local table and is never added to it. The caller receives a
        ' detached row with the product table's columns, and adding it to a table is left to the
        ' caller.
        Dim drNewProduct As CommonDataSet.ProductDataTableRow
        '製品情報一覧
        Dim dtbProduct As New CommonDataSet.ProductDataTableDataTable

        Try

            drNewProduct = dtbProduct.NewProductDataTableRow

            xmlReader = XmlReader.Create(strXmlPath)
            ' 製品情報 -----------------------------------------
            With drNewProduct
                ' The reader moves through the product, product ID and mass elements in that
                ' order; each group of attributes comes from the element just reached.
                xmlReader.ReadToFollowing(C_TAB_PRODUCT)
                ' 製品シリーズ名
                .シリーズ品名 = xmlReader.GetAttribute(C_TAB_PRODUCTFAMILYNAME)

                ' Holds the raw unit code from the file. The Select below maps the known codes to
                ' display units and passes any other code through unchanged.
                strUnitType = xmlReader.GetAttribute(C_TAB_UNITTYPE)
                '手入力列追加により　下記の処理を追記(20150825)
                '2015/10/27 英勝対応　space対応
                Select Case strUnitType
                    Case "each"
                        ' The "each" code becomes a label looked up by form and key through
                        ' clsLanManager, with "個" passed to the lookup alongside them.
                        .報告単位 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAA01, "lbl_Com_Entries", "個")
                    ' Example: a unit type equal to C_UNIT_CMAND2 is stored as C_UNIT_CM2. The
                    ' other three Case pairs map the same way.
                    Case C_UNIT_CMAND2
                        .報告単位 = C_UNIT_CM2
                    Case C_UNIT_MAND2
                        .報告単位 = C_UNIT_M2
                    Case C_UNIT_CMAND3
                        .報告単位 = C_UNIT_CM3
                    Case C_UNIT_MAND3
                        .報告単位 = C_UNIT_M3
                    Case Else
                        ' Unrecognised codes, and Nothing when the attribute is absent, are stored
                        ' exactly as read.
                        .報告単位 = strUnitType
                End Select

                xmlReader.ReadToFollowing(C_TAB_PRODUCTID)
                ' 製品名
                .製品名 = xmlReader.GetAttribute(C_TAB_NAME)
                ' 製品品番
                .製品品番 = xmlReader.GetAttribute(C_TAB_IDENTIFIER)
                ' 発行日 
                .発行日 = xmlReader.GetAttribute(C_TAB_EFFECTIVEDATE)
                ' 改訂履歴
                .改訂履歴 = xmlReader.GetAttribute(C_TAB_VERSION)
                ' 依頼者による表記
                .製品名依頼者情報 = xmlReader.GetAttribute(C_TAB_REQUESTERNAME)
                ' 依頼者による表記
                .製品品番依頼者情報 = xmlReader.GetAttribute(C_TAB_REQUESTERIDENTIFIER)

                ' The mass element must come after the product ID element in the file for these
                ' reads to find it.
                xmlReader.ReadToFollowing(C_TAB_MASS)
                ' 質量
                .質量 = xmlReader.GetAttribute(C_TAB_MASSVALUE)
                ' 単位
                .質量単位 = xmlReader.GetAttribute(C_TAB_UNITOFMEASURE)

                '含有判定
                .含有判定 = funcstrJudgeYN(strXmlPath)

            End With

            'クエリリストの読み込み
            If funcblnGetQueryListInfo(strXmlPath, Nothing, Nothing, Nothing, Nothing, drNewProduct, strMsg) = False Then
                ' Only the row is passed, with Nothing for the structures. This pass fills
                ' 統合バージョン, エリア, メーカ名, コメント and the input-status and confirmation-date columns.
                Return False
            End If

            ' The row is handed back only after the query-list pass succeeds; on failure
            ' drProductData is left as the caller had it.
            drProductData = drNewProduct

            blnRet = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            '取込リストの読込に失敗しました

            Return False
        Finally

            If (xmlReader IsNot Nothing) Then
                xmlReader.Close()
            End If

            CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,DataRow,String) end Return =" & blnRet)
        End Try

        Return blnRet

    End Function

    ''' <summary>
    '''クエリリスト取得(バグ239対応)
    ''' </summary>
    ''' <param name="struPublisherData">要求発行者情報一覧</param>
    ''' <param name="struConfirmerData">要求承認者情報一覧</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnGetQueryListInfo(ByVal strXmlPath As String, _
                                                    ByRef struBaseData As struBaseInfo, _
                                                    ByRef struPublisherData As struPublisherInfo, _
                                                    ByRef struConfirmerData As struConfirmerInfo, _
                                                    ByRef struClientData As struClientInfo, _
                                                    ByRef drProductData As CommonDataSet.ProductDataTableRow, _
                                                    ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcblnGetQueryListInfo(String,struBaseInfo,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) start")
        Dim blnRet As Boolean = False       'return値
        ' Holds every query-list element in the file, whatever its key.
        Dim xmlQueryListNodes As XmlNodeList   '取込ファイルのクエリリスト全件格納用

        Dim xmlquerylistnode As XmlNode 'クエリリストノード
        Dim strkey As String
        Dim xmlDocument As XmlDocument

        xmlDocument = New XmlDocument
        ' With no resolver, external DTDs or entities referenced by the file are not fetched
        ' during Load.
        xmlDocument.XmlResolver = Nothing

        Try
            ' Loads the whole file into memory, independently of any XmlReader the calling method
            ' still has open on the same path.
            xmlDocument.Load(strXmlPath)

            ' Matches every element with this tag name anywhere in the document, in document
            ' order.
            xmlQueryListNodes = xmlDocument.GetElementsByTagName(C_TAB_QUERYLIST)

            For Each xmlquerylistnode In xmlQueryListNodes

                ' The identity attribute is the dispatch key. If a query-list element lacks it,
                ' Attributes returns Nothing, .Value throws, and the method returns False with
                ' AE00198.
                strkey = xmlquerylistnode.Attributes(C_TAB_IDENTITY).Value

                ' Every branch reads the same place: the statement attribute of the element's
                ' first child node. A missing child or attribute throws and ends the whole pass.
                ' Keys matching no constant are skipped, and a repeated key overwrites the earlier
                ' value, so the last one in the document wins.
                If strkey = C_TAB_ALLVERSION Then
                    ' Product-row branches are guarded because the structure-only callers pass
                    ' Nothing for the row.
                    If drProductData IsNot Nothing Then
                        ' 統合バージョンの取得
                        drProductData.統合バージョン = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If
                ElseIf strkey = C_TAB_LANGUAGE Then
                    ' 言語
                    struBaseData.言語フラグ = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_REQUEST_FLG Then
                    ' 依頼者情報入力フラグ
                    struClientData.依頼者情報入力フラグ = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_COMPANYNAME Then
                    ' 依頼者会社名（ローカル）
                    struClientData.会社名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_NAME Then
                    ' 依頼者名（ローカル）
                    struClientData.依頼者名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_POST_ENG Then
                    ' 依頼者部署名(英)
                    struClientData.部署名英 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_POST_LOCAL Then
                    ' 依頼者部署名(ロー)
                    struClientData.部署名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_TITLE Then
                    ' 依頼者役職(ロー)
                    struClientData.役職ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_AREA Then
                    ' 依頼者エリア
                    struClientData.エリア = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_NOTIFICATION Then
                    ' 依頼者伝達事項
                    struClientData.伝達事項 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_ADDRESS Then
                    ' 依頼者番地(ロー)
                    struClientData.番地ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_CITY Then
                    ' 依頼者市町村(ロー)
                    struClientData.市町村ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_STATEPROVINCE Then
                    ' 依頼者都道府県(ロー)
                    struClientData.都道府県ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_R_COMMENT Then
                    ' 依頼者コメント(ロー)
                    struClientData.コメントローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_COMPANYNAME Then
                    ' 発行者会社名（ローカル）
                    struPublisherData.会社名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_DATE Then
                    ' 承認者承認日
                    struConfirmerData.承認日 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_NAME Then
                    ' 承認者名（ローカル）
                    struConfirmerData.承認者名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_POST_ENG Then
                    ' 承認者部署名(英)
                    struConfirmerData.部署名英 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_POST_LOCAL Then
                    ' 承認者部署名(ロー)
                    struConfirmerData.部署名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_TITLE Then
                    ' 承認者役職(ロー)
                    struConfirmerData.役職ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_ADDRESS Then
                    ' 承認者番地(ロー)
                    struConfirmerData.番地ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_CITY Then
                    ' 承認者市町村(ロー)
                    struConfirmerData.市町村ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_STATEPROVINCE Then
                    ' 承認者都道府県(ロー)
                    struConfirmerData.都道府県ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_A_COMMENT Then
                    ' 承認者コメント(ロー)
                    struConfirmerData.コメントローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_NAME Then
                    ' 発行者名（ローカル）
                    struPublisherData.発行者名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_POST_ENG Then
                    ' 発行者部署名(英)
                    struPublisherData.部署名英 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_POST_LOCAL Then
                    ' 発行者部署名(ロー)
                    struPublisherData.部署名ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_TITLE Then
                    ' 発行者役職(ロー)
                    struPublisherData.役職ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_COMMENT Then
                    ' 発行者コメント(ロー)
                    struPublisherData.コメントローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_AREA Then
                    '発行者エリア
                    struPublisherData.エリア = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    ' The publisher area is also copied into the product row, so
                    ' funcblnGetProductInfo takes エリア from this publisher key.
                    If drProductData IsNot Nothing Then
                        drProductData.エリア = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_P_ADDRESS Then
                    ' 発行者番地(ロー)
                    struPublisherData.番地ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_CITY Then
                    ' 発行者市町村(ロー)
                    struPublisherData.市町村ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_P_STATEPROVINCE Then
                    ' 発行者都道府県(ロー)
                    struPublisherData.都道府県ローカル = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value

                ElseIf strkey = C_TAB_MAKERNAME Then
                    ' メーカー名
                    If drProductData IsNot Nothing Then
                        drProductData.メーカ名 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_PRODUCTCOMMENT Then
                    If drProductData IsNot Nothing Then
                        drProductData.コメント = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_PRODUCTSTATUS Then
                    If drProductData IsNot Nothing Then
                        ' The status and date values are copied as strings exactly as they appear
                        ' in the file; nothing here parses or validates them.
                        drProductData.取込XMLステータス = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_REVISIONDATE Then
                    If drProductData IsNot Nothing Then
                        drProductData.改訂日 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_PRODUCTREGSTATUS Then
                    If drProductData IsNot Nothing Then
                        drProductData.規制情報入力状況 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_DECISIONREGDATE Then
                    If drProductData IsNot Nothing Then
                        drProductData.規制情報確定日時 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_PRODUCTCOMPSTATUS Then
                    If drProductData IsNot Nothing Then
                        drProductData.成分情報入力状況 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                ElseIf strkey = C_TAB_DECISIONINGDATE Then
                    If drProductData IsNot Nothing Then
                        drProductData.成分情報確定日時 = xmlquerylistnode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    End If

                End If
            Next

            ' Reached only when every query-list element was handled without an exception.
            blnRet = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            ' Callers pass strMsg straight through, so this code reaches their caller unchanged
            ' when they return False.
            strMsg = "AE00198"
            '取込リストの読込に失敗しました

            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnGetQueryListInfo(String,struBaseInfo,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) end Return =" & blnRet)
        End Try

        Return blnRet

    End Function

    ' ''' <summary>
    '''規制情報取得
    ''' </summary>
    ''' <param name="dtbRegulationData">規制情報一覧</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnGetRegulationInfo(ByVal strXmlPath As String, _
                                                    ByRef dtbRegulationData As CommonDataSet.RegulationDataTableDataTable, _
                                                    ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,DataTable,String) start")
        Dim blnRet As Boolean = False       'return値
        Dim xmlSubstanceGroupListNodes As XmlNodeList   '取込ファイルの物質グループ全件格納用
        Dim xmlSubstanceListNodes As XmlNodeList        '取込ファイルの基本単位の物質全件格納用

        Dim xmlProductsNodes As XmlNodeList 'xml中の製品のnodes

        Dim xmlnshandler As XmlNamespaceManager  'XML解析ハンドラ

        Dim sdhCLHD As SQLiteDBHelper = Nothing     'ヘルパークラス

        ' Rows from both compliance passes collect here first so they can be sorted together
        ' before reaching the caller's table.
        Dim dtbRegulationDataTemp As New CommonDataSet.RegulationDataTableDataTable

        Dim xmlDocument As XmlDocument

        Dim strNameSpaceURI As String  'xml名前空間url

        strNameSpaceURI = String.Empty

        xmlDocument = New XmlDocument
        ' As in the query-list reader, external resources are not resolved when the file loads.
        xmlDocument.XmlResolver = Nothing

        Try

            'SQLiteデータベースを操作するクラス（ヘルパークラス）のセットアップ
            sdhCLHD = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            '物質規制情報追加(単位)のデータベース取得
            sdhCLHD.subOpenDB()

            ' The database is opened before the file is parsed. Once the helper exists, Finally
            ' closes it on every path.
            xmlDocument.Load(strXmlPath)

            ' The group-list variable briefly holds the main elements. Only the first is used, so
            ' a file without one makes the index below throw and the method returns False.
            xmlSubstanceGroupListNodes = xmlDocument.GetElementsByTagName(C_TAB_MAIN)

            '変数設定
            strNameSpaceURI = xmlSubstanceGroupListNodes(0).Attributes(C_TAB_XMLNS).Value
            ' Binds the file's own namespace URI to the prefix ns, because XPath names without a
            ' prefix match only elements in no namespace; //Product alone would find nothing in a
            ' namespaced file.
            xmlnshandler = New XmlNamespaceManager(xmlDocument.NameTable)
            xmlnshandler.AddNamespace("ns", strNameSpaceURI)

            ' 全 Product ノードを取得する
            xmlProductsNodes = xmlDocument.SelectNodes("//ns:Product", xmlnshandler)

            '物質グループノード一覧
            xmlSubstanceGroupListNodes = xmlProductsNodes(0).SelectNodes("ns:SubstanceGroup", xmlnshandler)
            '物質グループ情報取得
            If funcblnGetComplianceInfo(xmlSubstanceGroupListNodes, xmlnshandler, sdhCLHD, _
                                        dtbRegulationDataTemp, strMsg) = False Then
                ' Only the first Product is read. Its direct SubstanceGroup children are passed
                ' first, and below its direct Substance children. Both passes share the open
                ' database and write into the same temporary table.
                Return False
            End If

            '基本単位指定物質ノード一覧
            xmlSubstanceListNodes = xmlProductsNodes(0).SelectNodes("ns:Substance", xmlnshandler)

            '基本単位指定物質情報取得
            If funcblnGetComplianceInfo(xmlSubstanceListNodes, xmlnshandler, sdhCLHD, _
                                        dtbRegulationDataTemp, strMsg) = False Then
                ' A failure here leaves the caller's table untouched, because nothing is merged
                ' until both passes have succeeded.
                Return False
            End If

            If dtbRegulationDataTemp.Rows.Count > 0 Then

                ' Orders by 物質コード種別 descending, then 規制CAS番号 and 並び順 ascending. Rows of a higher
                ' code type come first, and rows with the same type and CAS number stay in 並び順
                ' order.
                dtbRegulationDataTemp.DefaultView.Sort = "物質コード種別 DESC,規制CAS番号 ASC, 並び順 ASC"

                ' ToTable turns the sorted view into a new table, and Merge copies its rows into
                ' the caller's table. MissingSchemaAction.Ignore drops any column the caller's
                ' table lacks instead of adding it.
                dtbRegulationData.Merge(dtbRegulationDataTemp.DefaultView.ToTable, True, MissingSchemaAction.Ignore)
            Else
                ' With no regulation rows the caller's table still gains one row of default
                ' values, so every successful call adds at least one row.
                dtbRegulationData.Rows.Add()
            End If

            blnRet = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            '取込リストの読込に失敗しました

            Return False
        Finally
            ' sdhCLHD is Nothing only when the helper constructor threw, in which case there is no
            ' database to close.
            If sdhCLHD IsNot Nothing Then
                'データベースクローズ
                sdhCLHD.subCloseDB()
            End If


            CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,DataTable,String) end Return =" & blnRet)
        End Try

        Return blnRet
    End Function

End Class
