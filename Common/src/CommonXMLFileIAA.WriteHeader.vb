' Writes a product report as XML in two ways: funcblnWriteXml streams a new file through one
' XmlTextWriter, while the public path-taking overloads reload an existing file into an
' XmlDocument, change the first matching elements and save it again. In the streaming pass the
' private overloads share the writer and leave elements open for later calls. So the private
' funcblnSetBaseInfo must run first to open Main and BusinessInfo, and anything inside
' BusinessInfo must come before the private funcblnSetConfirmerInfo, which closes it. Every method
' reports failure by returning False with a message code in its ByRef string; on an exception it
' also logs and stores the exception in errorContent. The version attributes placed on Main come
' from the first row of C_VERSION_SQL run against the SQLite database.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.Xml
Imports Common.CommonUtils

Partial Public Class CommonXMLFileIAA

#Region "定数宣言 "
    'DBバージョン情報取得SQL

    '   タグ
    Private Const C_TAB_SCHEMADATABASEVERSION As String = "schemaDatabaseVersion"        'schemaDatabaseVersion
    ''' <summary>
    ''' Along with C_TAB_SCHEMADATABASEVERSION, names an attribute of Main that both
    ''' funcblnSetBaseInfo overloads fill from the version query row, this one from its
    ''' VER_SUBSTANCE_LIST column.
    ''' </summary>
    Private Const C_TAB_SUBSTANCEDATABASEVERSION As String = "substanceDatabaseVersion"  'Substance Database Version

    '   属性

    '   その他定数
#End Region
    ''' <summary>
    ''' Builds the whole file at strXmlPath in one pass and returns True only when every step
    ''' succeeded. Each step returns False with its own code in strMsg, and the first False ends the
    ''' run at once; an exception anywhere sets strMsg to "AE00198". Because the writer creates the
    ''' file before any step runs, a failure can leave a partly written file behind.
    ''' </summary>
    Public Shared Function funcblnWriteXml(ByVal strXmlPath As String, _
                                           ByVal struBaseData As struBaseInfo, _
                                           ByVal struClientData As struClientInfo, _
                                           ByVal struConfirmerData As struConfirmerInfo, _
                                           ByVal struPublisherData As struPublisherInfo, _
                                           ByVal drProductData As CommonDataSet.ProductDataTableRow, _
                                           ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, _
                                           ByVal dtbRegulationData As CommonDataSet.RegulationDataTableDataTable, _
                                           ByRef strMsg As String) As Boolean
        ' Declared outside the Try so the Finally block can close the writer when a step fails
        ' midway.
        Dim XmlWriter As XmlTextWriter = Nothing
        funcblnWriteXml = False
        CommonLog.Loggers.Out().Info("funcblnWriteXml(String,struBaseInfo,struClientInfo,struConfirmerInfo,struPublisherInfo,DataTable,DataTable,DataTable,String) start")
        Try

            ' The writer creates or overwrites the file immediately, using the encoding named by
            ' C_ENCODING_UTF8.
            XmlWriter = New XmlTextWriter(strXmlPath, System.Text.Encoding.GetEncoding(C_ENCODING_UTF8))
            XmlWriter.WriteStartDocument()
            ' Set before any element is written, so the whole element tree comes out indented.
            XmlWriter.Formatting = Formatting.Indented

            ' Opens Main and BusinessInfo and leaves both open for the following calls; without a
            ' version row it writes nothing and the run stops here.
            If funcblnSetBaseInfo(XmlWriter, struBaseData, strMsg) = False Then
                Exit Function
            End If

            ' Request is written only when the client flag is "1", while the Mode attribute
            ' already written on BusinessInfo was chosen from struBaseData's flag. The two flags
            ' are read separately, so both need the same value for Mode to match whether Request
            ' is present.
            If struClientData.依頼者情報入力フラグ = "1" Then
                If funcblnSetClientInfo(XmlWriter, struClientData, struPublisherData, strMsg) = False Then
                    Exit Function
                End If
            End If

            ' Writes Response and then closes BusinessInfo, so Request has to be written before
            ' this call.
            If funcblnSetConfirmerInfo(XmlWriter, struPublisherData, struConfirmerData, strMsg) = False Then
                Exit Function
            End If

            ' Product, regulation and query list content are written after BusinessInfo is closed,
            ' while Main is still open, in this order.
            If funcblnSetProductInfo(XmlWriter, drProductData, strMsg) = False Then
                Exit Function
            End If

            If funcblnSetRegulationInfo(XmlWriter, dtbRegulationData, strMsg) = False Then
                Exit Function
            End If

            ' query list
            If funcblnSetQueryListInfo(XmlWriter, struPublisherData, struConfirmerData, struClientData, drProductData, strMsg) = False Then
                Exit Function
            End If

            ' Closes the innermost element still open after the query list step, writing an
            ' explicit end tag even when the element has no content.
            XmlWriter.WriteFullEndElement()

            ' tool name version
            If funcblnSetToolInfo(XmlWriter, strMsg) = False Then
                Exit Function
            End If

            ' A second explicit end tag after the tool information. The elements opened and closed
            ' across all steps must balance for the file to be well formed.
            XmlWriter.WriteFullEndElement()

            ' Closing flushes the writer and releases the file before funcblnSetElementInfo works
            ' on it by path. Setting the variable to Nothing stops the Finally block from closing
            ' it again.
            XmlWriter.Close()
            XmlWriter = Nothing

            ' Ingredient data is added in a separate step that works on the finished file once the
            ' writer is gone.
            If funcblnSetElementInfo(strXmlPath, dtbElementData, strMsg) = False Then
                Exit Function
            End If

            funcblnWriteXml = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' errorContent is shared by the whole class, so it holds only the most recent
            ' exception from any method.
            errorContent = ex
            'エラーで出力
            strMsg = "AE00198"
            Exit Function
        Finally
            ' Runs on every exit path, including the early Exit Function cases, so the file handle
            ' is released even when a step fails.
            If XmlWriter IsNot Nothing Then
                XmlWriter.Close()
            End If
            CommonLog.Loggers.Out().Info("funcblnWriteXml(String,struBaseInfo,struClientInfo,struConfirmerInfo,struPublisherInfo,DataTable,DataTable,DataTable,String) end Return =" & funcblnWriteXml)
        End Try
    End Function

    ''' <summary>
    ''' Patches an existing file instead of writing a new one. It sets the version, namespace and
    ''' schema-instance attributes on the first Main element and the identity of the first
    ''' ToolNameVersionID under it, then saves. Nothing reaches the disk unless every step succeeds,
    ''' so on False the file is as it was. Both elements must exist; a missing one raises an
    ''' exception, which is caught and reported as "AE00198".
    ''' </summary>
    Public Shared Function funcblnSetBaseInfo(ByVal strXmlPath As String, ByRef strErrMsg As String) As Boolean
        CommonLog.Loggers.Out().Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) start")
        funcblnSetBaseInfo = False
        Dim dtbSelect As New DataTable
        Dim SQLHlpr As SQLiteDBHelper = Nothing
        Dim strAppDir As String = String.Empty
        Dim dom As New XmlDocument
        Dim nodeList As XmlNodeList
        Dim nodeList1 As XmlNodeList
        Dim nodeElm As XmlElement
        Dim nodeElm1 As XmlElement

        Try
            ' The database is opened only to read the version row, and Finally closes it on every
            ' path, including the early Return False.
            SQLHlpr = New SQLiteDBHelper(P_strDataPath & P_strDbName)
            SQLHlpr.subOpenDB()
            SQLHlpr.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbSelect)
            ' An empty result is treated as an error, because the two version attributes could not
            ' be filled.
            If dtbSelect.Rows.Count <= 0 Then
                strErrMsg = "AE00198"
                Return False
            End If
            'XMLファイル読込
            Try
                ' A file that is missing or is not well-formed XML fails here with the same code,
                ' before anything is changed.
                dom.Load(strXmlPath)
            Catch ex As Exception
                strErrMsg = "AE00198"
                Return False
            End Try

            ' Only the first Main element in document order is used; any others are left
            ' untouched.
            nodeList = dom.GetElementsByTagName(C_TAB_MAIN)
            nodeElm = CType(nodeList.Item(0), XmlElement)

            ' SetAttribute replaces an existing attribute of the same name or adds a new one, so
            ' running this on a file that already has versions overwrites them.
            nodeElm.SetAttribute(C_TAB_SCHEMADATABASEVERSION,
                                 dtbSelect.Rows(0)("VER_XSD").ToString)

            nodeElm.SetAttribute(C_TAB_SUBSTANCEDATABASEVERSION,
                                 dtbSelect.Rows(0)("VER_SUBSTANCE_LIST").ToString)
            nodeElm.SetAttribute(C_TAB_XMLNS, C_URL_XMLNS)
            nodeElm.SetAttribute(C_TAB_XSI, C_URL_XSI)


            ' ToolNameVersionIDの設定
            nodeList1 = nodeElm.GetElementsByTagName(C_TAB_TOOLNAMEVERSIONID)
            nodeElm1 = CType(nodeList1.Item(0), XmlElement)

            ' The identity is a fixed literal, not a value read from the database.
            nodeElm1.SetAttribute(C_TAB_IDENTITY, "chemSHERPAA0.00.01")
            ' The attribute edit is already in the loaded tree. Replacing a node with itself keeps
            ' it in place, but ReplaceChild needs ToolNameVersionID to be a direct child of Main;
            ' otherwise it throws and the method returns False.
            nodeElm.ReplaceChild(nodeElm1, nodeList1.Item(0))

            ' Likewise needs Main to be a direct child of the document, which holds when Main is
            ' the root element.
            dom.ReplaceChild(nodeElm, nodeList.Item(0))
            ' Writes the whole edited tree back over the same path.
            dom.Save(strXmlPath)

            funcblnSetBaseInfo = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            'エラーで出力
            strErrMsg = "AE00198"
            Exit Function
        Finally
            If SQLHlpr IsNot Nothing Then
                SQLHlpr.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) end Return =" & funcblnSetBaseInfo)
        End Try
    End Function

    ''' <summary>
    ''' Writer counterpart used by funcblnWriteXml. It reads the same version row, then opens Main
    ''' with its four attributes and opens BusinessInfo inside it. Both elements stay open on
    ''' return: the confirmer step closes BusinessInfo and funcblnWriteXml closes the rest. If the
    ''' version query returns no rows, nothing is written and strMsg is "AE00198".
    ''' </summary>
    Private Shared Function funcblnSetBaseInfo(ByRef wtWriter As XmlTextWriter, ByVal struBaseData As struBaseInfo, ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) start")
        funcblnSetBaseInfo = False
        Dim dtbSelect As New DataTable
        Dim SQLHlpr As SQLiteDBHelper = Nothing
        Try
            SQLHlpr = New SQLiteDBHelper(P_strDataPath & P_strDbName)
            SQLHlpr.subOpenDB()
            SQLHlpr.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbSelect)
            If dtbSelect.Rows.Count <= 0 Then
                strMsg = "AE00198"
                Return False
            End If
            ' Attributes must directly follow WriteStartElement, before any child element, so all
            ' of Main's attributes are written here in one block.
            wtWriter.WriteStartElement(C_TAB_MAIN)
            wtWriter.WriteAttributeString(C_TAB_SCHEMADATABASEVERSION, dtbSelect.Rows(0)("VER_XSD").ToString())
            wtWriter.WriteAttributeString(C_TAB_SUBSTANCEDATABASEVERSION, dtbSelect.Rows(0)("VER_SUBSTANCE_LIST").ToString())
            wtWriter.WriteAttributeString(C_TAB_XMLNS, C_URL_XMLNS)
            wtWriter.WriteAttributeString(C_TAB_XSI, C_URL_XSI)

            wtWriter.WriteStartElement(C_TAB_BUSINESSINFO)
            wtWriter.WriteAttributeString(C_TAB_FIELDLOCK, C_VALUE_FALSE)      'fieldLock = "false"

            ' "0" gives Distribute, "1" gives Request/Reply, and any other value, including
            ' Nothing, gives an empty Mode. Equals is called on the literal, so a Nothing flag
            ' yields False instead of an exception.
            If "0".Equals(struBaseData.依頼者情報入力フラグ) Then
                wtWriter.WriteAttributeString(C_TAB_MODE, C_FLG_DISTRIBUTE)      'Mode ="Distribute"
            ElseIf "1".Equals(struBaseData.依頼者情報入力フラグ) Then
                wtWriter.WriteAttributeString(C_TAB_MODE, C_FLG_REQUESTREPLY)      'Mode ="Request/Reply"
            Else
                wtWriter.WriteAttributeString(C_TAB_MODE, String.Empty)
            End If

            funcblnSetBaseInfo = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            'エラーで出力
            strMsg = "AE00198"
            Exit Function
        Finally
            If SQLHlpr IsNot Nothing Then
                SQLHlpr.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) end Return =" & funcblnSetBaseInfo)
        End Try

    End Function

    ''' <summary>
    ''' Rewrites the request part of an existing file. It sets Mode on the first BusinessInfo and
    ''' removes that element's first Request. When the client flag is "1" it builds a new Request
    ''' just before Response; otherwise none is added and the client query list step gets Nothing.
    ''' The base and client query list steps then edit the same document, and the file is saved only
    ''' if both succeed.
    ''' </summary>
    Public Shared Function funcblnSetClientInfo(ByVal strXmlPath As String, _
                                                ByVal strBaseData As struBaseInfo, _
                                                ByVal struClientData As struClientInfo, _
                                                ByVal struPublisherData As struPublisherInfo, _
                                                ByRef strErrMsg As String) As Boolean
        CommonLog.Loggers.Out().Info("funcblnSetClientInfo(String,struBaseInfo,struClientInfo,String) start")
        funcblnSetClientInfo = False
        Dim strMode As String = String.Empty
        Dim strns As String = String.Empty
        Dim dom As New XmlDocument
        Dim nodeList As XmlNodeList
        Dim nodeList1 As XmlNodeList
        Dim nodeOld As XmlNodeList
        Dim nodeElm0 As XmlElement
        Dim nodeElm1 As XmlElement
        Dim nodeResponse As XmlNode
        Dim nsmgr As XmlNamespaceManager
        Try
            Try
                dom.Load(strXmlPath)
            Catch ex As Exception
                strErrMsg = "AE00198"
                Return False
            End Try

            '名前空間の設定
            nodeList1 = dom.GetElementsByTagName(C_TAB_MAIN)
            ' The default namespace is read from Main's xmlns attribute; a file without that
            ' attribute raises an exception here, which is caught as "AE00198".
            strns = nodeList1(0).Attributes(C_TAB_XMLNS).Value

            ' XPath cannot match elements in a default namespace by bare name, so the namespace is
            ' bound to the prefix "ns" and every query uses ns:.
            nsmgr = New XmlNamespaceManager(dom.NameTable)
            nsmgr.AddNamespace("ns", strns)
            nodeList = dom.SelectNodes("//ns:BusinessInfo", nsmgr)
            nodeElm0 = CType(nodeList.Item(0), XmlElement)

            ' Same mapping as in the writer overload, but taken from the client flag: "0" gives
            ' Distribute, "1" gives Request/Reply, anything else gives an empty Mode.
            If "0".Equals(struClientData.依頼者情報入力フラグ) Then
                strMode = C_FLG_DISTRIBUTE             'Mode ="Distribute"
            ElseIf "1".Equals(struClientData.依頼者情報入力フラグ) Then
                strMode = C_FLG_REQUESTREPLY             'Mode ="Request/Reply"
            Else
                strMode = String.Empty
            End If

            nodeElm0.SetAttribute(C_TAB_MODE, strMode)
            ' Searches only the direct children of BusinessInfo, and only the first Request found
            ' is removed below.
            nodeOld = nodeList(0).SelectNodes("ns:Request", nsmgr)
            ' Response is located before the removal so the new Request can be inserted just ahead
            ' of it; if BusinessInfo has no Response, InsertBefore with Nothing appends at the
            ' end.
            nodeResponse = nodeList(0).SelectSingleNode("ns:Response", nsmgr)

            If nodeOld.Count > 0 Then
                '既存のRequestを削除
                nodeElm0.RemoveChild(nodeOld(0))
            End If

            If "1".Equals(struClientData.依頼者情報入力フラグ) Then

                ' Created in Main's namespace, so the element serializes without a prefix or an
                ' extra xmlns and is found by the ns: queries.
                Dim nodeRequest As XmlElement = dom.CreateElement(C_TAB_REQUEST, strns)
                nodeRequest.SetAttribute(C_TAB_DATE, struClientData.依頼日) 'date="0000-00-00"
                nodeRequest.SetAttribute(C_TAB_DOCID, struClientData.整理番号)   'docID ="request Reguest No"

                ' respondByDate is written only when a deadline is given.
                If String.IsNullOrEmpty(struClientData.回答期限) Then
                    If Not nodeRequest.Attributes(C_TAB_RESPONDBYDATE) Is Nothing Then
                        nodeRequest.RemoveAttribute(C_TAB_RESPONDBYDATE)
                    End If
                Else
                    nodeRequest.SetAttribute(C_TAB_RESPONDBYDATE, struClientData.回答期限)
                End If

                Dim nodeContact As XmlElement = dom.CreateElement(C_TAB_CONTACT, strns) 'Contactの属性作成
                nodeContact.SetAttribute(C_TAB_NAME, struClientData.依頼者名英)
                nodeContact.SetAttribute(C_TAB_TITLE, struClientData.役職英)
                nodeContact.SetAttribute(C_TAB_EMAIL, struClientData.emailアドレス)
                nodeContact.SetAttribute(C_TAB_PHONE, struClientData.電話番号)
                nodeContact.SetAttribute(C_TAB_INTERNALADDRESS, struClientData.内線番号)
                nodeContact.SetAttribute(C_TAB_STREET, struClientData.番地英)
                nodeContact.SetAttribute(C_TAB_CITY, struClientData.市町村英)
                nodeContact.SetAttribute(C_TAB_STATEPROVINCE, struClientData.都道府県英)
                nodeContact.SetAttribute(C_TAB_COUNTRY, struClientData.国)
                nodeContact.SetAttribute(C_TAB_POSTALCODE, struClientData.郵便番号)
                nodeContact.SetAttribute(C_TAB_COMMENT, struClientData.コメント英)
                nodeRequest.AppendChild(nodeContact)

                Dim nodeRequestCompany As XmlElement = dom.CreateElement(C_TAB_REQUESTCOMPANY, strns) 'RequestCompanyの属性作成
                nodeRequestCompany.SetAttribute(C_TAB_NAME, struClientData.会社名英)

                Dim nodeUniqueID As XmlElement = dom.CreateElement(C_TAB_UNIQUEID, strns) 'UniqueIDの属性作成
                nodeUniqueID.SetAttribute(C_TAB_AUTHORITY, struClientData.機関ID)
                nodeUniqueID.SetAttribute(C_TAB_IDENTITY, struClientData.会社ID)
                nodeRequestCompany.AppendChild(nodeUniqueID)

                nodeRequest.AppendChild(nodeRequestCompany)
                ' Puts Request before Response, the same order the writer path produces.
                nodeElm0.InsertBefore(nodeRequest, nodeResponse)

                '値の挿入
                nodeElm1 = CType(nodeList1.Item(0), XmlElement)
                ' The edits are already in the tree; these self-replacements keep every node in
                ' place but require BusinessInfo to be a direct child of Main and Main a child of
                ' the document.
                nodeElm1.ReplaceChild(nodeElm0, nodeList.Item(0))
                dom.ReplaceChild(nodeElm1, nodeList1.Item(0))
                ' query list
                If funcblnSetQueryListBase(dom, strBaseData, strErrMsg) = False Then
                    ' The query list steps edit the same in-memory document; a failure returns
                    ' before Save, leaving the file unchanged.
                    Return False
                End If

                If funcblnSetQueryListClient(dom, struClientData, strErrMsg) = False Then
                    Return False
                End If
            Else
                'Mode=Distributeの場合状態の挿入
                nodeElm1 = CType(nodeList1.Item(0), XmlElement)
                nodeElm1.ReplaceChild(nodeElm0, nodeList.Item(0))
                dom.ReplaceChild(nodeElm1, nodeList1.Item(0))
                ' query list
                If funcblnSetQueryListBase(dom, strBaseData, strErrMsg) = False Then
                    Return False
                End If

                ' Nothing is passed instead of the client data, because no Request was written in
                ' this branch.
                If funcblnSetQueryListClient(dom, Nothing, strErrMsg) = False Then
                    Return False
                End If
            End If
            ' The file is written only after the node edits and both query list steps have
            ' succeeded.
            dom.Save(strXmlPath)
            funcblnSetClientInfo = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            'エラーで出力
            strErrMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetClientInfo(String,struBaseInfo,struClientInfo,String) end Return =" & funcblnSetClientInfo)
        End Try

    End Function
    ''' <summary>
    ''' Writes a complete Request inside the open BusinessInfo: date, docID and an optional
    ''' respondByDate, then Contact with the client's fields, then RequestCompany with its UniqueID.
    ''' It closes everything it opens, so BusinessInfo is again the open element on return.
    ''' </summary>
    Private Shared Function funcblnSetClientInfo(ByRef wtWriter As XmlTextWriter, ByVal struClientData As struClientInfo, ByVal struPublisherData As struPublisherInfo, ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcblnSetClientInfo(XmlTextWriter,struClientInfo,String) start")
        funcblnSetClientInfo = False
        Try
            wtWriter.WriteStartElement(C_TAB_REQUEST)
            wtWriter.WriteAttributeString(C_TAB_DATE, struClientData.依頼日)              'date ="2011-07-01"
            wtWriter.WriteAttributeString(C_TAB_DOCID, struClientData.整理番号)              'docID ="request Reguest No"
            ' The attribute is left out entirely when the deadline is Nothing or empty.
            If Not String.IsNullOrEmpty(struClientData.回答期限) Then
                wtWriter.WriteAttributeString(C_TAB_RESPONDBYDATE, struClientData.回答期限)   'RespondByDate value="0000-00-00"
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
            wtWriter.WriteEndElement()                         'Contact End
            wtWriter.WriteStartElement(C_TAB_REQUESTCOMPANY)
            wtWriter.WriteAttributeString(C_TAB_NAME, struClientData.会社名英)
            wtWriter.WriteStartElement(C_TAB_UNIQUEID)
            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, struClientData.機関ID)
            wtWriter.WriteAttributeString(C_TAB_IDENTITY, struClientData.会社ID)
            ' WriteFullEndElement writes explicit end tags for UniqueID and RequestCompany instead
            ' of self-closing them.
            wtWriter.WriteFullEndElement()                         'UniqueID  Full End
            wtWriter.WriteFullEndElement()                         'RequestCompany Full End
            wtWriter.WriteEndElement()                         'Request End
            funcblnSetClientInfo = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            'エラーで出力
            strMsg = "AE00198"
            Exit Function
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetClientInfo(XmlTextWriter,struClientInfo,String) end Return =" & funcblnSetClientInfo)
        End Try

    End Function

#Region "XMLファイルの承認者情報を設定する"
    ''' <summary>
    ''' Updates the Response part of an existing file with the publisher and confirmer data: date
    ''' and docID on Response, name and IDs on SupplyCompany, and every field of Authorizer and
    ''' Contact. Each element is the first of its name under Response and must already exist. If one
    ''' is missing, the cast yields Nothing and SetAttribute throws, which is caught as "AE00198".
    ''' The query list step then updates the same document, and the file is saved only when that
    ''' step succeeds.
    ''' </summary>
    Public Shared Function funcblnSetConfirmerInfo(ByVal strXmlPath As String, _
                                                   ByVal struPublisherData As struPublisherInfo, _
                                                   ByVal struConfirmerData As struConfirmerInfo, _
                                                   ByRef strErrMsg As String) As Boolean
        CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(String,struPublisherInfo,struConfirmerInfo,String) start")
        funcblnSetConfirmerInfo = False

        Dim dom As New XmlDocument
        Dim nodePResponse As XmlNodeList
        Dim nodeAu As XmlNodeList
        Dim nodeCon As XmlNodeList
        Dim nodeSC As XmlNodeList
        Dim nodeU As XmlNodeList
        Dim nodeElm As XmlElement
        Dim nodeElm1 As XmlElement
        Dim nodeElm2 As XmlElement
        Dim nodeBusiness As XmlNode
        Dim nodeRes As XmlNode
        Dim nodeList As XmlNodeList
        Dim SQLHlpr As SQLiteDBHelper = Nothing

        Try
            Try
                dom.Load(strXmlPath)
            Catch ex As Exception
                strErrMsg = "AE00198"
                Return False
            End Try

            'Responseタグの属性設定
            nodePResponse = dom.GetElementsByTagName(C_TAB_P_RESPONSE)

            ' GetElementsByTagName matches by qualified name, so these lookups need no namespace
            ' manager, unlike funcblnSetClientInfo.
            nodeElm = CType(nodePResponse.Item(0), XmlElement)
            nodeElm.SetAttribute(C_TAB_DATE, struPublisherData.作成日)                   'Response.date
            nodeElm.SetAttribute(C_TAB_DOCID, struPublisherData.整理番号)                'Response.docID

            'Response配下のSupplyCompanyタグの設定
            nodeSC = nodeElm.GetElementsByTagName(C_TAB_SUPPLYCOMPANY)            '属性生成
            ' The search starts at Response, so a SupplyCompany elsewhere in the file is not
            ' touched.
            nodeElm1 = CType(nodeSC.Item(0), XmlElement)
            nodeElm1.SetAttribute(C_TAB_NAME, struPublisherData.会社名英)         'SupplyCompany.name
            'SupplyCompany配下のUniqueIDタグの設定
            nodeU = nodeElm1.GetElementsByTagName(C_TAB_UNIQUEID)                  '属性生成
            nodeElm2 = CType(nodeU.Item(0), XmlElement)
            nodeElm2.SetAttribute(C_TAB_AUTHORITY, struPublisherData.機関ID)    'UniqueID.authority
            nodeElm2.SetAttribute(C_TAB_IDENTITY, struPublisherData.会社ID)      'UniqueID.identity

            ' These self-replacements change nothing, because the values are already set; each
            ' call still needs the element to be a direct child of the parent, otherwise it
            ' throws.
            nodeElm1.ReplaceChild(nodeElm2, nodeU.Item(0))                     'UniqueID 生成
            nodeElm.ReplaceChild(nodeElm1, nodeSC.Item(0))                     'SupplyCompany生成

            'Response配下のAuthorizerタクの設定
            nodeAu = nodeElm.GetElementsByTagName(C_TAB_AUTHORIZER)              '属性生成
            nodeElm1 = CType(nodeAu.Item(0), XmlElement)
            nodeElm1.SetAttribute(C_TAB_NAME, struConfirmerData.承認者名英)    'Authorizer.name
            nodeElm1.SetAttribute(C_TAB_TITLE, struConfirmerData.役職英)       'Authorizer.title
            nodeElm1.SetAttribute(C_TAB_EMAIL, struConfirmerData.emailアドレス)  'Authorizer.email
            nodeElm1.SetAttribute(C_TAB_PHONE, struConfirmerData.電話番号)       'Authorizer.phone
            nodeElm1.SetAttribute(C_TAB_INTERNALADDRESS, struConfirmerData.内線番号)    'Authorizer.internalAddress
            nodeElm1.SetAttribute(C_TAB_STREET, struConfirmerData.番地英)   'Authorizer.street
            nodeElm1.SetAttribute(C_TAB_CITY, struConfirmerData.市町村英)     'Authorizer.city
            nodeElm1.SetAttribute(C_TAB_STATEPROVINCE, struConfirmerData.都道府県英) 'Authorizer.stateProvince
            nodeElm1.SetAttribute(C_TAB_COUNTRY, struConfirmerData.国)         'Authorizer.country
            nodeElm1.SetAttribute(C_TAB_POSTALCODE, struConfirmerData.郵便番号)      'Authorizer.postalCode
            nodeElm1.SetAttribute(C_TAB_COMMENT, struConfirmerData.コメント英)     'Authorizer.comment
            nodeElm.ReplaceChild(nodeElm1, nodeAu.Item(0))                     'Authorizer生成

            'Response配下のContactタクの設定
            nodeCon = nodeElm.GetElementsByTagName(C_TAB_CONTACT)               '属性生成
            ' Searching from Response picks the publisher's Contact, not the Contact inside
            ' Request, which holds the client's data.
            nodeElm1 = CType(nodeCon.Item(0), XmlElement)
            nodeElm1.SetAttribute(C_TAB_NAME, struPublisherData.発行者英)      'Contact.name
            nodeElm1.SetAttribute(C_TAB_TITLE, struPublisherData.役職英)       'Contact.title
            nodeElm1.SetAttribute(C_TAB_EMAIL, struPublisherData.emailアドレス)    'Contact.email
            nodeElm1.SetAttribute(C_TAB_PHONE, struPublisherData.電話番号)       'Contact.phone
            nodeElm1.SetAttribute(C_TAB_INTERNALADDRESS, struPublisherData.内線番号)    'Contact.internalAddress
            nodeElm1.SetAttribute(C_TAB_STREET, struPublisherData.番地英)   'Contact.street
            nodeElm1.SetAttribute(C_TAB_CITY, struPublisherData.市町村英)     'Contact.city
            nodeElm1.SetAttribute(C_TAB_STATEPROVINCE, struPublisherData.都道府県英) 'Contact.stateProvince
            nodeElm1.SetAttribute(C_TAB_COUNTRY, struPublisherData.国)         'Contact.country
            nodeElm1.SetAttribute(C_TAB_POSTALCODE, struPublisherData.郵便番号)      'Contact.postalCode
            nodeElm1.SetAttribute(C_TAB_COMMENT, struPublisherData.コメント英)     'Contact.comment
            nodeElm.ReplaceChild(nodeElm1, nodeCon.Item(0))                    'Contact生成

            'BusinessInfoタクの設定
            nodeList = dom.GetElementsByTagName(C_TAB_BUSINESSINFO)
            ' The first BusinessInfo must be the direct parent of the first Response for this
            ' replace to succeed.
            nodeBusiness = nodeList.Item(0)
            nodeBusiness.ReplaceChild(nodeElm, nodePResponse.Item(0))

            'Mainタグの設定
            Dim list3 As XmlNodeList
            ' Main must be the direct parent of BusinessInfo and a child of the document; both
            ' replaces leave the nodes where they are.
            list3 = dom.GetElementsByTagName(C_TAB_MAIN)
            nodeRes = list3.Item(0)
            list3(0).ReplaceChild(nodeBusiness, nodeList.Item(0))
            dom.ReplaceChild(nodeRes, list3.Item(0))
            ' query list
            If funcblnSetQueryListPAC(dom, struPublisherData, struConfirmerData, strErrMsg) = False Then
                Return False
            End If

            '値の挿入
            dom.Save(strXmlPath)
            funcblnSetConfirmerInfo = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            'エラーで出力
            strErrMsg = "AE00198"
            Exit Function
        Finally
            If SQLHlpr IsNot Nothing Then
                SQLHlpr.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(String,struPublisherInfo,struConfirmerInfo,String) end Return =" & funcblnSetConfirmerInfo)
        End Try

    End Function
#End Region
    ''' <summary>
    ''' Writer counterpart. It writes Response with date and docID, then Authorizer from the
    ''' confirmer data, Contact from the publisher data, and SupplyCompany with its UniqueID. It
    ''' then closes Response and the BusinessInfo left open by funcblnSetBaseInfo. After it returns,
    ''' Main is the innermost open element, so later steps write at Main's level.
    ''' </summary>
    Private Shared Function funcblnSetConfirmerInfo(ByRef wtWriter As XmlTextWriter, ByVal struPublisherData As struPublisherInfo, _
                                                 ByVal struConfirmerData As struConfirmerInfo, _
                                                 ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,String) start")
        funcblnSetConfirmerInfo = False
        Try
            ' Children are written in the order Authorizer, Contact, SupplyCompany; the path-based
            ' update finds them by name, so it works on this order too.
            wtWriter.WriteStartElement(C_TAB_P_RESPONSE)                              'Response Start
            wtWriter.WriteAttributeString(C_TAB_DATE, struPublisherData.作成日)                  'date =0000-00-00
            wtWriter.WriteAttributeString(C_TAB_DOCID, struPublisherData.整理番号)               'docID =No of Response from publisher to requester

            wtWriter.WriteStartElement(C_TAB_AUTHORIZER)                    'Authorizer Start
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
            wtWriter.WriteEndElement()                         'Authorizer End

            wtWriter.WriteStartElement(C_TAB_CONTACT)                              'Contact Start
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
            wtWriter.WriteEndElement()                         'Contact End

            wtWriter.WriteStartElement(C_TAB_SUPPLYCOMPANY)                                       'SupplyCompany 
            wtWriter.WriteAttributeString(C_TAB_NAME, struPublisherData.会社名英)

            wtWriter.WriteStartElement(C_TAB_UNIQUEID)                              'UniqueID
            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, struPublisherData.機関ID)
            wtWriter.WriteAttributeString(C_TAB_IDENTITY, struPublisherData.会社ID)
            wtWriter.WriteEndElement()                         'UniqueID End

            wtWriter.WriteEndElement()                         'SupplyCompany End
            wtWriter.WriteEndElement()                         'Response End
            ' This end tag belongs to BusinessInfo, opened by the private funcblnSetBaseInfo;
            ' calling this method without that element open would close whichever element is open
            ' instead.
            wtWriter.WriteEndElement()                         'BusinessInfo End

            funcblnSetConfirmerInfo = True
        Catch ex As Exception
            'エラー値のセット
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            'エラーで出力
            strMsg = "AE00198"
            Exit Function
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,String) end Return =" & funcblnSetConfirmerInfo)
        End Try

    End Function
End Class
