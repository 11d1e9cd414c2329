' Builds the query-list part of the PI information file in two ways. One way streams every query
' entry through an XmlTextWriter; the other edits the Query children of an XmlDocument that is
' already loaded. The writer path reads the combined version from the SQLite database and maps the
' UI language name to a code. It then emits the client, publisher, approver and product entries in
' a fixed order. The two DOM methods find the first Main and Product elements, take the namespace
' from Main's xmlns attribute, and rewrite the Query under each QueryList whose identity attribute
' they recognise.
Imports System.Windows.Forms
Imports System.Xml

Partial Public Class CommonXMLFileIAA

#Region "定数定義"

    '情報照会用項目


#End Region

    ''' <summary>
    ''' QueryListノードを設定する（依頼者情報）
    ''' </summary>
    ''' <param name="docXml">PI情報ファイルを操作可能なXmlDocumentオブジェクト</param>
    ''' <param name="struClientData">依頼者情報構造体</param>
    ''' <param name="strMsg">出力文字列</param>
    ''' <returns>True：成功、False：失敗</returns>
    Private Shared Function funcblnSetQueryListClient(ByRef docXml As XmlDocument, _
                                            ByVal struClientData As struClientInfo, _
                                            ByRef strMsg As String) As Boolean
        ' Rewrites the Query child of every QueryList inside the first Product element whose
        ' identity is one of the twelve client identities. Each statement value comes from the
        ' matching field of struClientData. QueryList elements with any other identity are left as
        ' they are. The edits are made on docXml's own nodes, so the caller sees them through the
        ' same XmlDocument.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListClient(XmlDocument,struPublisherInfo,struConfirmerData,String) start")

        ' Set to True only at the end of the Try and used only by the end log line; the function's
        ' result comes from the Return statements.
        Dim blnReturn As Boolean = False

        Dim elmRoot As XmlElement

        Dim nodeQueryList As XmlNodeList
        Dim nodeProduct As XmlNodeList
        Dim nodeMain As XmlNodeList
        Dim elmQueryList As XmlElement
        Dim elmQuery As XmlElement
        Dim mainNode As XmlNode
        Dim strIdentity As String
        Dim strXmlns As String = String.Empty

        Try
            '製品情報格納データテーブル（Product）の取得
            nodeProduct = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            ' Only the first Product element in document order is edited; QueryList elements under
            ' any later Product are not touched. If there is no Product, the indexer yields
            ' Nothing and the GetElementsByTagName call below fails into the Catch.
            elmRoot = DirectCast(nodeProduct(0), XmlElement)
            'Attributeの取得
            nodeMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            mainNode = nodeMain(0)
            ' New Query elements are created in this namespace URI, the one Main declares. A Main
            ' without that attribute makes .Value throw, and the method returns False.
            strXmlns = nodeMain(0).Attributes(C_TAB_XMLNS).Value

            'ProductのElement取得
            nodeQueryList = elmRoot.GetElementsByTagName(C_TAB_QUERYLIST)
            ' GetElementsByTagName searches all descendants of Product, so QueryList elements
            ' nested at any depth are visited, not only direct children.
            For Each elmQueryList In nodeQueryList
                ' A QueryList without the identity attribute throws here, which aborts the whole
                ' loop and returns False, even if earlier QueryList elements were already
                ' rewritten.
                strIdentity = elmQueryList.Attributes(C_TAB_IDENTITY).Value
                Select Case strIdentity
                    Case C_TAB_REQUEST_FLG
                        ' Every case builds the same shape of Query: the statement attribute takes
                        ' one struClientData field and the response attribute is always
                        ' C_VALUE_TRUE. Only the source field differs between cases.
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.依頼者情報入力フラグ)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        ' Removes the current first child and appends the new Query at the end. A
                        ' QueryList holding exactly one Query therefore ends with only the new
                        ' one; if it held more children, the rest stay and the new Query lands
                        ' after them.
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_COMPANYNAME
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.会社名ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_NAME
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.依頼者名ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_POST_ENG
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.部署名英)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_POST_LOCAL
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.部署名ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_TITLE
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.役職ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_AREA
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.エリア)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_NOTIFICATION
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.伝達事項)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_ADDRESS
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.番地ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_CITY
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.市町村ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_STATEPROVINCE
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.都道府県ローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                    Case C_TAB_R_COMMENT
                        elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                        elmQuery.SetAttribute(C_TAB_STATEMENT, struClientData.コメントローカル)
                        elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        elmQueryList.RemoveChild(elmQueryList.FirstChild())
                        elmQueryList.AppendChild(elmQuery)
                End Select
            Next

            '製品情報格納データテーブル（Main）の取得
            nodeMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            mainNode = nodeMain(0)

            '製品情報格納データテーブル（Main）にRootのElementの設定
            nodeMain(0).ReplaceChild(elmRoot, nodeProduct(0))
            docXml.ReplaceChild(nodeMain(0), mainNode)

            blnReturn = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            ' strMsg is written only on failure; on success it keeps whatever value the caller
            ' passed in.
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(XmlDocument,struPublisherInfo,struConfirmerData,String) end Return =" & blnReturn)
        End Try

        ' Reached only when the Try completes; a failure has already returned False from the
        ' Catch, and the Finally logs in both cases.
        Return True
    End Function

    ''' <summary>
    ''' QueryListノードを設定する（製品情報）
    ''' </summary>
    ''' <param name="docXml">PI情報ファイルを操作可能なXmlDocumentオブジェクト</param>
    ''' <param name="drProductData">ブラウザデータ出力行</param>
    ''' <param name="strMsg">出力文字列</param>
    ''' <returns>True：成功、False：失敗</returns>
    Private Shared Function funcblnSetQueryListPro(ByRef docXml As XmlDocument, _
                                            ByVal drProductData As CommonDataSet.ProductDataTableRow, _
                                            ByRef strMsg As String) As Boolean
        ' Applies the same in-place Query rewrite as the client method to the nine product
        ' identities, with values taken from drProductData. When drProductData is Nothing, every
        ' case is skipped, so existing Query children stay unchanged. The lookups, the loop and
        ' the final replacements still run in that case.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListPro(XmlDocument,DataRow,String) start")

        ' As in the client method, this flag only feeds the end log line.
        Dim blnReturn As Boolean = False

        Dim elmRoot As XmlElement

        Dim nodeMain As XmlNodeList
        Dim nodeProduct As XmlNodeList
        Dim nodeQueryList As XmlNodeList
        Dim elmQueryList As XmlElement
        Dim elmQuery As XmlElement
        Dim mainNode As XmlNode
        Dim strIdentity As String
        Dim strXmlns As String = String.Empty

        Try
            'Attributeの取得
            nodeMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            mainNode = nodeMain(0)
            ' The namespace source is the same as in the client method. Reading Main before
            ' Product does not change the result, because neither lookup alters the document.
            strXmlns = nodeMain(0).Attributes(C_TAB_XMLNS).Value

            '製品情報格納データテーブル（Product）の取得
            nodeProduct = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            elmRoot = DirectCast(nodeProduct(0), XmlElement)

            'ProductのElement取得
            nodeQueryList = elmRoot.GetElementsByTagName(C_TAB_QUERYLIST)
            For Each elmQueryList In nodeQueryList
                strIdentity = elmQueryList.Attributes(C_TAB_IDENTITY).Value
                Select Case strIdentity
                    ' Here the combined version comes from the product row, whereas
                    ' funcblnSetQueryListInfo writes the same identity from the database version
                    ' query.
                    Case C_TAB_ALLVERSION
                        ' The Nothing check sits inside each case. With no row, identities are
                        ' still matched but no node is removed or added.
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.統合バージョン)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            ' As in the client method, the first child is removed and the new
                            ' Query is appended last.
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_MAKERNAME
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.メーカ名)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_REVISIONDATE
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.改訂日)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_PRODUCTCOMMENT
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.コメント)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_PRODUCTSTATUS
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.取込XMLステータス)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_PRODUCTREGSTATUS
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.規制情報入力状況)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_DECISIONREGDATE
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.規制情報確定日時)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_PRODUCTCOMPSTATUS
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.成分情報入力状況)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                    Case C_TAB_DECISIONINGDATE
                        If drProductData IsNot Nothing Then
                            elmQuery = docXml.CreateElement(C_TAB_QUERY, strXmlns)
                            elmQuery.SetAttribute(C_TAB_STATEMENT, drProductData.成分情報確定日時)
                            elmQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                            elmQueryList.RemoveChild(elmQueryList.FirstChild())
                            elmQueryList.AppendChild(elmQuery)
                        End If
                End Select
            Next

            '製品情報格納データテーブル（Main）にRootのElementの設定
            nodeMain(0).ReplaceChild(elmRoot, nodeProduct(0))
            docXml.ReplaceChild(mainNode, nodeMain(0))

            blnReturn = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetQueryListPro(XmlDocument,DataRow,String) end Return =" & blnReturn)
        End Try

        ' Reached only after the Try succeeds; every failure path has already returned False.
        Return True
    End Function

    ''' <summary>
    ''' 情報照会情報を書く
    ''' </summary>
    ''' <param name="wtWriter">PI情報ファイル名</param>
    ''' <param name="struPublisher">発行者情報構造体</param>
    ''' <param name="struConfirmer">承認者情報構造体</param>
    ''' <param name="struClient">依頼者情報構造体</param>
    ''' <param name="drProductData">データセット</param>
    ''' <param name="strMsg">出力文字列</param>
    ''' <returns>True：成功、False：失敗</returns>
    Private Shared Function funcblnSetQueryListInfo(ByRef wtWriter As XmlTextWriter, _
                                        ByVal struPublisher As struPublisherInfo, _
                                        ByVal struConfirmer As struConfirmerInfo, _
                                        ByVal struClient As struClientInfo, _
                                        ByVal drProductData As CommonDataSet.ProductDataTableRow, _
                                        ByRef strMsg As String) As Boolean
        ' Writes the complete query list to wtWriter instead of editing a DOM, so output order is
        ' the call order below. The order is: version, language, twelve client entries, publisher
        ' company name, nine approver entries, nine further publisher entries, then eight product
        ' entries. That makes 41 calls in all, each with C_VALUE_TRUE as the second value.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) start")

        Dim blnReturn As Boolean = False

        Dim dt As New DataTable
        ' Starts as Nothing so the Finally can tell whether the helper was created before closing
        ' it, for example when the constructor or path lookup throws.
        Dim sqlHelper As SQLiteDBHelper = Nothing
        Dim strLanCode As String = String.Empty

        Try
            ' The database path is a plain concatenation of the two CommonUtils settings, so
            ' P_strDataPath must already end with a separator if one is needed.
            sqlHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)

            sqlHelper.subOpenDB()

            'バージョン情報取得
            sqlHelper.subExecuteDataTable(C_VERSION_SQL, Nothing, dt)
            ' An empty version result ends the method with False before any entry is written. The
            ' Finally still closes the database and logs the end line.
            If dt.Rows.Count <= 0 Then
                '取得できなかった場合
                strMsg = "AE00198"
                Return False
            End If

            'バージョン情報
            If dt.Rows.Count > 0 Then
                ' Only the first row's VER_ALL column is used; any extra rows are ignored.
                ' ToString turns a DBNull value into an empty string.
                subWriteQueryList(wtWriter, C_TAB_ALLVERSION, C_VALUE_TRUE, dt.Rows(0).Item("VER_ALL").ToString())
            Else

                subWriteQueryList(wtWriter, C_TAB_ALLVERSION, C_VALUE_TRUE, String.Empty)
            End If


            '言語区分
            If CommonUtils.P_strLanName.Equals("Chinese") Then
                strLanCode = "CN"
            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                strLanCode = "JP"
            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                strLanCode = "US"
            End If
            subWriteQueryList(wtWriter, C_TAB_LANGUAGE, C_VALUE_TRUE, strLanCode)
            ' Client entries use the same twelve identities, in the same order, that
            ' funcblnSetQueryListClient matches when rewriting a loaded document.
            subWriteQueryList(wtWriter, C_TAB_REQUEST_FLG, C_VALUE_TRUE, struClient.依頼者情報入力フラグ)
            subWriteQueryList(wtWriter, C_TAB_R_COMPANYNAME, C_VALUE_TRUE, struClient.会社名ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_NAME, C_VALUE_TRUE, struClient.依頼者名ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_POST_ENG, C_VALUE_TRUE, struClient.部署名英)
            subWriteQueryList(wtWriter, C_TAB_R_POST_LOCAL, C_VALUE_TRUE, struClient.部署名ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_TITLE, C_VALUE_TRUE, struClient.役職ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_AREA, C_VALUE_TRUE, struClient.エリア)
            subWriteQueryList(wtWriter, C_TAB_R_NOTIFICATION, C_VALUE_TRUE, struClient.伝達事項)
            subWriteQueryList(wtWriter, C_TAB_R_ADDRESS, C_VALUE_TRUE, struClient.番地ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_CITY, C_VALUE_TRUE, struClient.市町村ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_STATEPROVINCE, C_VALUE_TRUE, struClient.都道府県ローカル)
            subWriteQueryList(wtWriter, C_TAB_R_COMMENT, C_VALUE_TRUE, struClient.コメントローカル)

            ' The publisher's company name is written apart from the other publisher fields, ahead
            ' of the approver block; moving this call changes the element order of the output.
            subWriteQueryList(wtWriter, C_TAB_P_COMPANYNAME, C_VALUE_TRUE, struPublisher.会社名ローカル)

            ' The approver block has nine entries and, unlike the client block, no area or
            ' notification entry.
            subWriteQueryList(wtWriter, C_TAB_A_DATE, C_VALUE_TRUE, struConfirmer.承認日)
            subWriteQueryList(wtWriter, C_TAB_A_NAME, C_VALUE_TRUE, struConfirmer.承認者名ローカル)
            subWriteQueryList(wtWriter, C_TAB_A_POST_ENG, C_VALUE_TRUE, struConfirmer.部署名英)
            subWriteQueryList(wtWriter, C_TAB_A_POST_LOCAL, C_VALUE_TRUE, struConfirmer.部署名ローカル)
            subWriteQueryList(wtWriter, C_TAB_A_TITLE, C_VALUE_TRUE, struConfirmer.役職ローカル)
            subWriteQueryList(wtWriter, C_TAB_A_ADDRESS, C_VALUE_TRUE, struConfirmer.番地ローカル)
            subWriteQueryList(wtWriter, C_TAB_A_CITY, C_VALUE_TRUE, struConfirmer.市町村ローカル)
            subWriteQueryList(wtWriter, C_TAB_A_STATEPROVINCE, C_VALUE_TRUE, struConfirmer.都道府県ローカル)
            subWriteQueryList(wtWriter, C_TAB_A_COMMENT, C_VALUE_TRUE, struConfirmer.コメントローカル)

            ' The remaining publisher entries include area but no notification. Together with the
            ' company name above, that makes ten publisher entries.
            subWriteQueryList(wtWriter, C_TAB_P_NAME, C_VALUE_TRUE, struPublisher.発行者名ローカル)
            subWriteQueryList(wtWriter, C_TAB_P_POST_ENG, C_VALUE_TRUE, struPublisher.部署名英)
            subWriteQueryList(wtWriter, C_TAB_P_POST_LOCAL, C_VALUE_TRUE, struPublisher.部署名ローカル)
            subWriteQueryList(wtWriter, C_TAB_P_TITLE, C_VALUE_TRUE, struPublisher.役職ローカル)
            subWriteQueryList(wtWriter, C_TAB_P_COMMENT, C_VALUE_TRUE, struPublisher.コメントローカル)
            subWriteQueryList(wtWriter, C_TAB_P_AREA, C_VALUE_TRUE, struPublisher.エリア)
            subWriteQueryList(wtWriter, C_TAB_P_ADDRESS, C_VALUE_TRUE, struPublisher.番地ローカル)
            subWriteQueryList(wtWriter, C_TAB_P_CITY, C_VALUE_TRUE, struPublisher.市町村ローカル)
            subWriteQueryList(wtWriter, C_TAB_P_STATEPROVINCE, C_VALUE_TRUE, struPublisher.都道府県ローカル)

            '製品情報はnothingの場合は、すべて空欄を入ります
            If drProductData IsNot Nothing Then
                With drProductData
                    ' The combined version is not taken from the row here; it was already written
                    ' from the database query above.
                    subWriteQueryList(wtWriter, C_TAB_MAKERNAME, C_VALUE_TRUE, .メーカ名)

                    subWriteQueryList(wtWriter, C_TAB_PRODUCTCOMMENT, C_VALUE_TRUE, .コメント)

                    subWriteQueryList(wtWriter, C_TAB_PRODUCTSTATUS, C_VALUE_TRUE, .取込XMLステータス)

                    subWriteQueryList(wtWriter, C_TAB_REVISIONDATE, C_VALUE_TRUE, .改訂日)


                    subWriteQueryList(wtWriter, C_TAB_PRODUCTREGSTATUS, C_VALUE_TRUE, .規制情報入力状況)

                    subWriteQueryList(wtWriter, C_TAB_DECISIONREGDATE, C_VALUE_TRUE, .規制情報確定日時)

                    subWriteQueryList(wtWriter, C_TAB_PRODUCTCOMPSTATUS, C_VALUE_TRUE, .成分情報入力状況)

                    subWriteQueryList(wtWriter, C_TAB_DECISIONINGDATE, C_VALUE_TRUE, .成分情報確定日時)
                End With
            Else
                subWriteQueryList(wtWriter, C_TAB_MAKERNAME, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_PRODUCTCOMMENT, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_PRODUCTSTATUS, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_REVISIONDATE, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_PRODUCTREGSTATUS, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_DECISIONREGDATE, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_PRODUCTCOMPSTATUS, C_VALUE_TRUE, String.Empty)
                subWriteQueryList(wtWriter, C_TAB_DECISIONINGDATE, C_VALUE_TRUE, String.Empty)
            End If

            blnReturn = True
        Catch ex As Exception
            ' Entries passed to wtWriter before an exception are not taken back here; the method
            ' only reports False and stores the exception.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            ' The helper is closed on every path, including the early return for an empty version
            ' result.
            If sqlHelper IsNot Nothing Then
                sqlHelper.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetQueryListInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) end Return =" & blnReturn)
        End Try

        ' Reached only after the Try succeeds; every failure path has already returned False.
        Return True
    End Function
End Class
