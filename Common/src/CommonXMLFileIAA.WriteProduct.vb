' Fills the product section of an XML document from a product data row, either by editing a file
' on disk or by writing elements through an XmlTextWriter, and rewrites query entries under the
' product node with a language code or with publisher and confirmer details. The file overload
' loads the document and sets attributes on the first product element, on its product ID child and
' on that child's mass child. It then hands the document to funcblnSetQueryListPro and saves only
' if that call succeeds. The query-list helpers work on a document that is already loaded and
' leave saving to their caller. Every method catches any exception, logs it, stores it in
' CommonUtils.errorContent, sets the message code "AE00198" and returns False.
Imports System.Xml

Partial Public Class CommonXMLFileIAA

    ''' <summary>
    ''' <p>Class Name: CommonXMLFileIAA</p>
    ''' <p>Method Name: funcblnSetProductInfo</p>
    ''' <p>AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</p>
    ''' <br>Note: AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</br>
    ''' <br></br>
    ''' <br>Date      :2018/01/31</br>
    ''' <br></br>
    ''' <param name="strXmlPath"></param>
    ''' <param name="drProductData"></param>
    ''' <param name="strErrMsg"></param>
    ''' <returns></returns>
    ''' </summary>
    Public Shared Function funcblnSetProductInfo(ByRef strXmlPath As String _
                                           , ByVal drProductData As CommonDataSet.ProductDataTableRow _
                                           , ByRef strErrMsg As String) As Boolean
        ' The Finally block logs blnReturn, which is still False on every early Return, so any
        ' failure is logged as "Return =False".
        CommonLog.Loggers.Out().Info("funcblnSetProductInfo(String,DataRow,String) start")
        ' blnReturn becomes True only after the file has been saved, in either branch.
        Dim blnReturn As Boolean = False

        Dim xdocXml As New XmlDocument()
        Dim xnlListChild As XmlNodeList
        Dim xnlListParen As XmlNodeList
        Dim xnlListProChild As XmlNodeList
        Dim xnlListMain As XmlNodeList
        Dim xNodParen As XmlNode
        Dim ProductParent As XmlElement
        Dim ProductChild As XmlElement
        Dim strUnit As String

        ' strUnit is used only in the data branch, where the Select below assigns it in every
        ' case.
        strUnit = String.Empty

        Try
            ' Load reads the whole file at strXmlPath. A missing or malformed file throws here and
            ' the method returns False with the file untouched. strXmlPath is passed ByRef but is
            ' never reassigned.
            xdocXml.Load(strXmlPath)

            ' A null row does not fail. The Else branch writes the same structure with every
            ' attribute empty, so the file ends up holding a blank product.
            If Not drProductData Is Nothing Then
                Dim dr As CommonDataSet.ProductDataTableRow = drProductData

                '製品
                xnlListParen = xdocXml.GetElementsByTagName(C_TAB_PRODUCT)
                ' GetElementsByTagName searches the whole document and only the first product
                ' element is used. If there is none, the indexer yields Nothing, SetAttribute
                ' below throws, and the catch block returns False.
                ProductParent = CType(xnlListParen(0), XmlElement)

                ' SetAttribute overwrites an attribute of the same name or adds it, so running
                ' this method twice leaves one attribute holding the latest value.
                ProductParent.SetAttribute(C_TAB_PRODUCTFAMILYNAME, dr.シリーズ品名)

                ' Maps the row's reporting unit to the value written to the file. "each" and "個"
                ' both become "each", and each area or volume constant maps to its paired output
                ' constant (C_UNIT_CM2 becomes C_UNIT_CMAND2, for example). Any other value, such
                ' as "kg", is written unchanged. The writer overload repeats this mapping, so both
                ' must be kept in step.
                Select Case dr.報告単位
                    Case "each"
                        strUnit = "each"
                    Case "個"
                        strUnit = "each"
                    Case C_UNIT_CM2
                        strUnit = C_UNIT_CMAND2
                    Case C_UNIT_M2
                        strUnit = C_UNIT_MAND2
                    Case C_UNIT_CM3
                        strUnit = C_UNIT_CMAND3
                    Case C_UNIT_M3
                        strUnit = C_UNIT_MAND3
                    Case Else
                        strUnit = dr.報告単位
                End Select

                ProductParent.SetAttribute(C_TAB_UNITTYPE, strUnit)

                '製品ID

                xnlListChild = ProductParent.GetElementsByTagName(C_TAB_PRODUCTID)
                ProductChild = CType(xnlListChild(0), XmlElement)

                ' Each row column is copied to one attribute of the product ID element. Any change
                ' to this set of columns must also be made in the empty branch below and in the
                ' writer overload.
                ProductChild.SetAttribute(C_TAB_NAME, dr.製品名)
                ProductChild.SetAttribute(C_TAB_IDENTIFIER, dr.製品品番)
                ProductChild.SetAttribute(C_TAB_EFFECTIVEDATE, dr.発行日)
                ProductChild.SetAttribute(C_TAB_VERSION, dr.改訂履歴)
                ProductChild.SetAttribute(C_TAB_REQUESTERNAME, dr.製品名依頼者情報)
                ProductChild.SetAttribute(C_TAB_REQUESTERIDENTIFIER, dr.製品品番依頼者情報)

                'Mass

                xnlListProChild = ProductChild.GetElementsByTagName(C_TAB_MASS)
                ' The mass element is the first match under the product ID element, and its value
                ' and unit come from the row's mass and mass-unit columns.
                Dim DateChild As XmlElement = CType(xnlListProChild(0), XmlElement)

                DateChild.SetAttribute(C_TAB_MASSVALUE, dr.質量)
                DateChild.SetAttribute(C_TAB_UNITOFMEASURE, dr.質量単位)

                ' SetAttribute has already changed the live nodes, so these ReplaceChild calls put
                ' each node back in its own place rather than bringing in new content. They
                ' succeed only when mass is a direct child of product ID and product ID is a
                ' direct child of product; otherwise ReplaceChild throws and the method returns
                ' False.
                ProductChild.ReplaceChild(DateChild, xnlListProChild(0))

                ProductParent.ReplaceChild(ProductChild, xnlListChild(0))

                '各文書毎の所属情報を設定する
                xnlListMain = xdocXml.GetElementsByTagName(C_TAB_MAIN)
                xNodParen = xnlListMain(0)
                ' The product element is reinserted under the first main element, and main is then
                ' reinserted at document level. This needs product to sit directly under main and
                ' main to be the document's root element.
                xnlListMain(0).ReplaceChild(ProductParent, xnlListParen(0))

                '親ノードを置き換えます
                xdocXml.ReplaceChild(xNodParen, xnlListMain(0))

                '質問情報の各項目毎に基本情報を設定する
                If Not funcblnSetQueryListPro(xdocXml, drProductData, strErrMsg) Then
                    ' A failure in funcblnSetQueryListPro returns before Save, so the file on disk
                    ' stays as it was and strErrMsg keeps whatever that call set.
                    Return False
                End If

                ' Save writes back to the path that was loaded, replacing the original file.
                xdocXml.Save(strXmlPath)

            Else
                '製品
                xnlListParen = xdocXml.GetElementsByTagName(C_TAB_PRODUCT)
                ' These are the same lookups as in the data branch, but every attribute is set to
                ' an empty string rather than removed, so the elements and attribute names stay in
                ' the file.
                ProductParent = CType(xnlListParen(0), XmlElement)

                ProductParent.SetAttribute(C_TAB_PRODUCTFAMILYNAME, String.Empty)
                ProductParent.SetAttribute(C_TAB_UNITTYPE, String.Empty)

                '製品ID

                xnlListChild = ProductParent.GetElementsByTagName(C_TAB_PRODUCTID)
                ProductChild = CType(xnlListChild(0), XmlElement)

                ProductChild.SetAttribute(C_TAB_NAME, String.Empty)
                ProductChild.SetAttribute(C_TAB_IDENTIFIER, String.Empty)
                ProductChild.SetAttribute(C_TAB_EFFECTIVEDATE, String.Empty)
                ProductChild.SetAttribute(C_TAB_VERSION, String.Empty)
                ProductChild.SetAttribute(C_TAB_REQUESTERNAME, String.Empty)
                ProductChild.SetAttribute(C_TAB_REQUESTERIDENTIFIER, String.Empty)

                'Mass

                xnlListProChild = ProductChild.GetElementsByTagName(C_TAB_MASS)
                Dim DateChild As XmlElement = CType(xnlListProChild(0), XmlElement)

                DateChild.SetAttribute(C_TAB_MASSVALUE, String.Empty)
                DateChild.SetAttribute(C_TAB_UNITOFMEASURE, String.Empty)

                ProductChild.ReplaceChild(DateChild, xnlListProChild(0))

                ProductParent.ReplaceChild(ProductChild, xnlListChild(0))

                '各文書毎の所属情報を設定する
                xnlListMain = xdocXml.GetElementsByTagName(C_TAB_MAIN)
                xNodParen = xnlListMain(0)
                xnlListMain(0).ReplaceChild(ProductParent, xnlListParen(0))

                '親ノードを置き換えます
                xdocXml.ReplaceChild(xNodParen, xnlListMain(0))

                '質問情報の各項目毎に基本情報を設定する
                Dim dtProduct As New CommonDataSet.ProductDataTableDataTable()

                Dim drPro As CommonDataSet.ProductDataTableRow
                ' A new row is created from a new, empty table so that funcblnSetQueryListPro
                ' still receives a row object. The row is never added to the table and holds only
                ' the table's column defaults.
                drPro = dtProduct.NewProductDataTableRow()
                If Not funcblnSetQueryListPro(xdocXml, drPro, strErrMsg) Then
                    Return False
                End If
                ' This branch saves too, so a blank product overwrites any earlier product data in
                ' the file.
                xdocXml.Save(strXmlPath)

            End If

            blnReturn = True

        Catch ex As Exception
            ' Any exception from loading, lookup, editing or saving ends here. The exception
            ' object is kept in CommonUtils.errorContent, and the caller gets the fixed code
            ' "AE00198" rather than the exception text.
            CommonLog.Loggers.Out().[Error](ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            Return False

        Finally
            ' Finally runs on every exit path, including the early Return False statements, so
            ' each start log line has a matching end line.
            CommonLog.Loggers.Out().Info("funcblnSetProductInfo(String,DataRow,String) end Return =" & blnReturn)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' <p>Class Name: CommonXMLFileIAA</p>
    ''' <p>Method Name: funcblnSetProductInfo</p>
    ''' <p>AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</p>
    ''' <br>Note: AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</br>
    ''' <br></br>
    ''' <br>Date      :2018/01/31</br>
    ''' <br></br>
    ''' <param name="wtWriter"></param>
    ''' <param name="drProductData"></param>
    ''' <param name="strMsg"></param>
    ''' <returns></returns>
    ''' </summary>
    Private Shared Function funcblnSetProductInfo(ByRef wtWriter As XmlTextWriter _
                                           , ByVal drProductData As CommonDataSet.ProductDataTableRow _
                                           , ByRef strMsg As String) As Boolean
        ' Writes the product element straight into an open XmlTextWriter instead of editing a
        ' loaded document. The caller must have the writer positioned where the product element
        ' belongs.
        CommonLog.Loggers.Out().Info("funcblnSetProductInfo(XmlTextWriter,DataRow,String) start")
        Dim blnReturn As Boolean
        Dim strUnit As String
        strUnit = String.Empty

        blnReturn = False

        Try
            If Not drProductData Is Nothing Then
                Dim dr As CommonDataSet.ProductDataTableRow = drProductData
                ' The product element is opened here but never closed by this method. The two
                ' WriteEndElement calls below close only mass and product ID, so the caller must
                ' finish the product content and close it.
                wtWriter.WriteStartElement(C_TAB_PRODUCT)
                ' Attributes must follow WriteStartElement before any child starts, because the
                ' writer attaches each attribute to the most recently opened element. Moving these
                ' lines after WriteStartElement(C_TAB_PRODUCTID) would put them on product ID.
                wtWriter.WriteAttributeString(C_TAB_PRODUCTFAMILYNAME, dr.シリーズ品名)

                ' This is the same unit mapping as the file overload; for example, "個" is written
                ' as "each" and unknown units pass through unchanged.
                Select Case dr.報告単位
                    Case "each"
                        strUnit = "each"
                    Case "個"
                        strUnit = "each"
                    Case C_UNIT_CM2
                        strUnit = C_UNIT_CMAND2
                    Case C_UNIT_M2
                        strUnit = C_UNIT_MAND2
                    Case C_UNIT_CM3
                        strUnit = C_UNIT_CMAND3
                    Case C_UNIT_M3
                        strUnit = C_UNIT_MAND3
                    Case Else
                        strUnit = dr.報告単位
                End Select

                wtWriter.WriteAttributeString(C_TAB_UNITTYPE, strUnit)
                ' Product ID opens inside product, so its attributes must be written here, before
                ' mass opens.
                wtWriter.WriteStartElement(C_TAB_PRODUCTID)
                wtWriter.WriteAttributeString(C_TAB_NAME, dr.製品名)
                wtWriter.WriteAttributeString(C_TAB_IDENTIFIER, dr.製品品番)
                wtWriter.WriteAttributeString(C_TAB_EFFECTIVEDATE, dr.発行日)
                wtWriter.WriteAttributeString(C_TAB_VERSION, dr.改訂履歴)
                wtWriter.WriteAttributeString(C_TAB_REQUESTERNAME, dr.製品名依頼者情報)
                wtWriter.WriteAttributeString(C_TAB_REQUESTERIDENTIFIER, dr.製品品番依頼者情報)

                ' Mass is nested inside product ID, giving product, then product ID, then mass:
                ' the same shape the file overload edits.
                wtWriter.WriteStartElement(C_TAB_MASS)
                wtWriter.WriteAttributeString(C_TAB_MASSVALUE, dr.質量)

                wtWriter.WriteAttributeString(C_TAB_UNITOFMEASURE, dr.質量単位)

                wtWriter.WriteEndElement()

                ' This closes product ID; product stays open for the caller.
                wtWriter.WriteEndElement()
            Else
                ' With no row, the same elements and attributes are written with empty values, so
                ' the shape of the output does not depend on whether data was supplied.
                wtWriter.WriteStartElement(C_TAB_PRODUCT)
                wtWriter.WriteAttributeString(C_TAB_PRODUCTFAMILYNAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_UNITTYPE, String.Empty)
                wtWriter.WriteStartElement(C_TAB_PRODUCTID)
                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_IDENTIFIER, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_EFFECTIVEDATE, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_VERSION, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_REQUESTERNAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_REQUESTERIDENTIFIER, String.Empty)

                wtWriter.WriteStartElement(C_TAB_MASS)
                wtWriter.WriteAttributeString(C_TAB_MASSVALUE, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_UNITOFMEASURE, String.Empty)
                ' The first WriteEndElement closes mass and the second closes product ID, leaving
                ' product open just as in the data branch.
                wtWriter.WriteEndElement()

                wtWriter.WriteEndElement()
            End If

            blnReturn = True

        Catch ex As Exception
            ' An exception after WriteStartElement leaves the writer with elements already
            ' started, so a False return means the writer's output is incomplete.
            CommonLog.Loggers.Out().[Error](ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            CommonLog.Loggers.Out().Info("funcblnSetProductInfo(XmlTextWriter,DataRow,String) end Return =" & blnReturn)
        End Try
        Return blnReturn

    End Function

    ''' <summary>
    ''' <p>Class Name: CommonXMLFileIAA</p>
    ''' <p>Method Name: funcblnSetQueryListBase</p>
    ''' <p>AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</p>
    ''' <br>Note: AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</br>
    ''' <br></br>
    ''' <br>Date      :2018/01/31</br>
    ''' <br></br>
    ''' <param name="docXml"></param>
    ''' <param name="struBaseData"></param>
    ''' <param name="strMsg"></param>
    ''' <returns></returns>
    ''' </summary>
    Private Shared Function funcblnSetQueryListBase(ByRef docXml As XmlDocument _
                                           , ByVal struBaseData As struBaseInfo _
                                           , ByRef strMsg As String) As Boolean
        ' Finds the first query list under the first product element whose identity equals
        ' C_TAB_LANGUAGE, and replaces that list's first child with a new query element carrying a
        ' language code.
        CommonLog.Loggers.Out().Info("funcblnSetQueryListBase(strXmlPath,struBaseInfo,String) start")

        Dim blnReturn As Boolean = False

        Dim xnlListChild As XmlNodeList
        Dim xnlListParen As XmlNodeList
        Dim xnlListProChild As XmlNodeList

        Dim newqueryChild As XmlElement
        Dim ProductParent As XmlElement
        Dim strbasic As String = String.Empty
        Dim xNodParen As XmlNode

        Dim strMainXmlns As String = String.Empty

        strbasic = String.Empty

        Try

            ' The first product element in the document is used. If there is none, ProductParent
            ' is Nothing and the query-list lookup below throws.
            xnlListChild = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            ProductParent = CType(xnlListChild(0), XmlElement)

            xnlListParen = docXml.GetElementsByTagName(C_TAB_MAIN)
            xNodParen = xnlListParen(0)
            ' The main element's xmlns value is read so that new query elements are created in the
            ' same namespace. If main has no xmlns attribute, Attributes returns Nothing, .Value
            ' throws, and the method returns False.
            strMainXmlns = xnlListParen(0).Attributes(C_TAB_XMLNS).Value

            ' GetElementsByTagName searches all descendants of product, so nested query lists are
            ' candidates as well.
            xnlListProChild = ProductParent.GetElementsByTagName(C_TAB_QUERYLIST)

            For Each Query As XmlElement In xnlListProChild
                ' Every list checked must carry the identity attribute. One without it throws here
                ' before a match is found, and the method returns False.
                If C_TAB_LANGUAGE.Equals(Query.Attributes(C_TAB_IDENTITY).Value) Then
                    newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                    ' Maps CommonUtils.P_strLanName to a code: "Chinese" gives "CN", "Japanese"
                    ' gives "JP" and "English" gives "US". Any other name leaves strbasic empty,
                    ' so an empty statement is written.
                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                        strbasic = "CN"
                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                        strbasic = "JP"
                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                        strbasic = "US"
                    End If

                    newqueryChild.SetAttribute(C_TAB_STATEMENT, strbasic)
                    ' The response attribute is set to C_VALUE_TRUE whatever the language.
                    newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    ' The first existing child is removed and the new query is appended at the
                    ' end. A list with one child ends up holding only the new query; a list with
                    ' three children keeps the other two first, with the new query third.
                    Query.RemoveChild(Query.FirstChild)
                    Query.AppendChild(newqueryChild)
                    ' Exit For stops after the first matching list, so a second language list
                    ' keeps its old content.
                    Exit For
                End If
            Next


            ' Reinserts product under main and main under the document, with the same direct-child
            ' requirements as in funcblnSetProductInfo.
            xnlListParen(0).ReplaceChild(ProductParent, xnlListChild(0))

            '親ノードを置き換えます
            docXml.ReplaceChild(xNodParen, xnlListParen(0))

            blnReturn = True

        Catch ex As Exception
            ' The exception is stored in CommonUtils.errorContent, and strMsg gets "AE00198" for
            ' the caller.
            CommonLog.Loggers.Out().[Error](ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            CommonLog.Loggers.Out().Info("funcblnSetQueryListBase(strXmlPath,struBaseInfo,String) end Return =" & blnReturn)
        End Try
        Return blnReturn

    End Function

    ''' <summary>
    ''' <p>Class Name: CommonXMLFileIAA</p>
    ''' <p>Method Name: funcblnSetQueryListPAC</p>
    ''' <p>AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</p>
    ''' <br>Note: AE供給者から製品情報を設定するため、Mainの下の製品情報を設定する</br>
    ''' <br></br>
    ''' <br>Date      :2018/01/31</br>
    ''' <br></br>
    ''' <param name="docXml"></param>
    ''' <param name="struPublisherData"></param>
    ''' <param name="struConfirmerData"></param>
    ''' <param name="strMsg"></param>
    ''' <returns></returns>
    ''' </summary>
    Private Shared Function funcblnSetQueryListPAC(ByRef docXml As XmlDocument _
                                                   , ByVal struPublisherData As struPublisherInfo _
                                                   , ByVal struConfirmerData As struConfirmerInfo _
                                                   , ByRef strMsg As String) As Boolean
        ' Rewrites the statement of each query list under the first product element according to
        ' its identity. The C_TAB_P_ identities take fields from struPublisherData and the
        ' C_TAB_A_ identities take fields from struConfirmerData.
        CommonLog.Loggers.Out().Info("funcblnSetQueryListPAC(XmlDocument,struPublisherInfo,struConfirmerInfo,String) start")

        Dim blnReturn As Boolean = False

        Dim xnlListChild As XmlNodeList
        Dim xnlListParen As XmlNodeList

        Dim newqueryChild As XmlElement
        Dim ProductParent As XmlElement

        Dim xNodParen As XmlNode

        Dim strMainXmlns As String = String.Empty

        Try

            xnlListParen = docXml.GetElementsByTagName(C_TAB_MAIN)
            xNodParen = xnlListParen(0)
            ' The main element's namespace is reused for new query elements, as in
            ' funcblnSetQueryListBase; a missing xmlns attribute makes this line throw.
            strMainXmlns = xnlListParen(0).Attributes(C_TAB_XMLNS).Value

            xnlListChild = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            ProductParent = CType(xnlListChild(0), XmlElement)

            Dim xnlListProChild As XmlNodeList
            xnlListProChild = ProductParent.GetElementsByTagName(C_TAB_QUERYLIST)

            ' Unlike funcblnSetQueryListBase, there is no Exit For, so every list whose identity
            ' matches a case is rewritten. Lists with any other identity are left untouched.
            For Each Query As XmlElement In xnlListProChild
                ' The identity value is compared with each constant in order and the first equal
                ' one is used. A list without an identity attribute throws here and stops the
                ' whole loop.
                Select Case Query.Attributes(C_TAB_IDENTITY).Value
                    Case C_TAB_P_COMPANYNAME
                        ' Each case builds the same query shape, with the statement taken from one
                        ' field and the response set to C_VALUE_TRUE. It then removes the list's
                        ' first child and appends the new query at the end.
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.会社名ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_DATE
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.承認日)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_NAME
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.承認者名ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_POST_ENG
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        ' This case uses the confirmer's English department name, while most other
                        ' confirmer cases use local-language fields.
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.部署名英)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_POST_LOCAL
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.部署名ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_TITLE
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.役職ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_ADDRESS
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.番地ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_CITY
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.市町村ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_STATEPROVINCE
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.都道府県ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_A_COMMENT
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struConfirmerData.コメントローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_NAME
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.発行者名ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_POST_ENG
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        ' This case uses the publisher's English department name, matching the
                        ' confirmer case above.
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.部署名英)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_POST_LOCAL
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.部署名ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_TITLE
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.役職ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_COMMENT
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.コメントローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_AREA
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        ' The area value comes from the publisher's area field, which has no
                        ' local-language variant here.
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.エリア)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_ADDRESS
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.番地ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_CITY
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.市町村ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                    Case C_TAB_P_STATEPROVINCE
                        newqueryChild = docXml.CreateElement(C_TAB_QUERY, strMainXmlns)
                        newqueryChild.SetAttribute(C_TAB_STATEMENT, struPublisherData.都道府県ローカル)
                        newqueryChild.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        Query.RemoveChild(Query.FirstChild)
                        Query.AppendChild(newqueryChild)

                End Select
            Next

            ' Reinserts product under main and main under the document; this fails unless product
            ' is a direct child of main and main is the root element.
            xnlListParen(0).ReplaceChild(ProductParent, xnlListChild(0))

            '親ノードを置き換えます
            docXml.ReplaceChild(xNodParen, xnlListParen(0))

            blnReturn = True

        Catch ex As Exception
            ' Any failure, including a missing product, main or identity attribute, ends here with
            ' "AE00198" in strMsg.
            CommonLog.Loggers.Out().[Error](ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            ' Logs the final result on every exit path, including the Return False in the catch
            ' block.
            CommonLog.Loggers.Out().Info("funcblnSetQueryListPAC(XmlDocument,struPublisherInfo,struConfirmerInfo,String) end Return =" & blnReturn)

        End Try
        Return blnReturn

    End Function

End Class
