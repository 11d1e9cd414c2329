' Converts an IAA-structured XML file into publisher data, a product row and ingredient data, then
' writes an IEC file from them. funcblnAISConvert checks the extension, loads the document and
' checks the version and language. It then calls funcblnReadPubData, funcblnReadProData,
' funcblnGetXmlElementData and funcblnCreatIECFile in that order, stopping with False at the first
' step that fails. The class-level dtbErrInfo table is recreated for each call, merged into the
' caller's error table only when all three reads succeed, and cleared in Finally. Nearly every
' value is read the same way: the tag must match exactly once, and the text comes from the
' InnerText of its first child's next sibling.
Imports System.Xml

Partial Public Class CommonXMLFileIAA

#Region "IAA構造のXMLファイルの要素名を定義する"

    'バージョン

    '1.ContentInfo

    '梱包物情報
    '記載物情報

    'Template
    '部署

    '製品仕様書様式バージョン
    '整理番号
    '作成日
    '保守用連絡先（ローカル）
    '保守用連絡先
    '閲覧場所名（ローカル）
    '製造場所名（ローカル）
    '機関ID
    '識別子
    '閲覧場所属性_部署名（ローカル）
    '閲覧場所属性_住所_都市名（ローカル）
    '閲覧場所属性_通信先_電話番号
    '閲覧場所属性_通信先_Eメールアドレス

    '2.Product

    'メーカ名
    '製品名
    '製品品番
    'シリーズ品名
    'コメント
    '報告単位
    '質量

    'UNECECommonCodeListMeasurementUnit15B.xml
    'Unit Of Measurement Code
    '個数
    'メートル
    '平方メートル
    '立方メートル
    'ｾﾝﾁﾒｰﾄﾙ
    '平方ｾﾝﾁﾒｰﾄﾙ
    '立方ｾﾝﾁﾒｰﾄﾙ

    ' Measurement Unit Lightweight
    'kg

    'Form name
    '属性

    '変換元classアイテム名
    '英語
    '日本
    '中国語

#End Region

#Region "モジュール変数定義"

#End Region

#Region "モジュールメソッド群"
    ''' <summary>
    ''' Returns True only when funcblnCreatIECFile succeeds. The codes set here are AE10008 for a
    ''' wrong extension or a failed load, AE10001 when the packaging class or its version property
    ''' is missing, AE10002 for an unsupported version, AE10003 for a language problem and AE10007
    ''' for any unexpected exception. The helper functions may set other codes.
    ''' </summary>
    Public Shared Function funcblnAISConvert(ByVal strXmlPath As String,
                                             ByRef struPublisherData As struPublisherInfo,
                                             ByRef drProductData As CommonDataSet.ProductDataTableRow,
                                             ByRef dtbErrRtn As CommonDataSet.ErrorDataTableDataTable,
                                             ByRef strErrMsg As String) As Boolean
        CommonLog.Loggers.Out().Info("funcblnAISConvert(String,struPublisherInfo,DataRow,DataTable,String) start")

        Dim xmlDoc As New XmlDocument
        Dim xmlNodeList As XmlNodeList

        ' Filled by funcblnReadPubData and copied to the ByRef struPublisherData only after that
        ' read succeeds, so an earlier failure leaves the caller's value untouched.
        Dim struPubDetail As New struPublisherInfo
        Dim dstProductData As New CommonDataSet.ProductDataTableDataTable
        Dim dtbIngrInfo As New CommonDataSet.IngredientInfoDataTableDataTable

        Dim blnResult As Boolean = False
        Try
            ' funcblnReadProData assigns its own new row to this ByRef variable, so the row made
            ' here is replaced before it holds any data.
            Dim drProDataRow As CommonDataSet.ProductDataTableRow = dstProductData.NewProductDataTableRow()
            '一時テーブル用意
            dtbErrInfo = New CommonDataSet.ErrorDataTableDataTable()

            'Extよりチェック
            If Not ".xml".Equals(System.IO.Path.GetExtension(strXmlPath), System.StringComparison.OrdinalIgnoreCase) Then
                ' The extension check is ordinal and case-insensitive, so "a.XML" is accepted; any
                ' other extension is rejected with the same code as an unreadable file.
                strErrMsg = "AE10008"
                Return False
            End If

            Try
                ' With no resolver, Load does not fetch external resources such as DTDs or
                ' entities that the file references.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(strXmlPath)
            Catch ex As Exception
                ' Any load failure, such as a missing file or malformed XML, is reported with the
                ' same code as a wrong extension.
                strErrMsg = "AE10008"
                Return False
            End Try

            'バージョンチェック
            xmlNodeList = xmlDoc.GetElementsByTagName(C_CLASS_017)
            ' Exactly one packaging-info class element is required: zero or several both give
            ' AE10001. If the version property occurs several times inside it, only the first is
            ' checked.
            If xmlNodeList.Count = 1 Then '梱包物情報class
                Dim xmlNodeList2 As XmlNodeList = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_136) '仕様書様式バージョン
                If xmlNodeList2.Count < 1 Then
                    strErrMsg = "AE10001"
                    Return False
                Else
                    ' The version is the text of the property's second child node. If that node
                    ' does not exist, InnerText throws, and the outer Catch turns this into
                    ' AE10007 rather than AE10002.
                    If Not C_VERSION_0.Equals(xmlNodeList2(0).FirstChild.NextSibling.InnerText) AndAlso
                       Not C_VERSION_1.Equals(xmlNodeList2(0).FirstChild.NextSibling.InnerText) Then '仕様書様式バージョン
                        strErrMsg = "AE10002"
                        Return False
                    End If
                End If
            Else '梱包物情報class
                strErrMsg = "AE10001"
                Return False
            End If

            '言語チェック
            xmlNodeList = xmlDoc.GetElementsByTagName(C_CLASS_LANG)
            ' The language element must occur once, and its whole text must equal C_LANG_EN,
            ' C_LANG_JA or C_LANG_ZH exactly; the comparison is ordinal and case-sensitive.
            If xmlNodeList.Count = 1 Then
                If Not C_LANG_EN.Equals(xmlNodeList(0).InnerText) AndAlso
                   Not C_LANG_JA.Equals(xmlNodeList(0).InnerText) AndAlso
                   Not C_LANG_ZH.Equals(xmlNodeList(0).InnerText) Then
                    strErrMsg = "AE10003"
                    Return False
                End If
            Else
                strErrMsg = "AE10003"
                Return False
            End If

            'パブリッシャー情報をUI設定
            If funcblnReadPubData(xmlDoc, struPubDetail, strErrMsg) Then
                struPublisherData = struPubDetail
            Else

                Return False
            End If

            '製品情報をUI設定
            If funcblnReadProData(xmlDoc, drProDataRow, strErrMsg) Then
                ' The row from funcblnReadProData comes from NewProductDataTableRow and is never
                ' added to a table, so the caller receives a detached row.
                drProductData = drProDataRow
                'XMLから情報は全て入っているので、2にする。
                drProductData.成分情報入力状況 = "2"
            Else

                Return False
            End If

            'ファイル作成を個別でするため
            Dim dtbRegulation As New CommonDataSet.RegulationDataTableDataTable

            '成分情報をDataSet成分情報データに設定する
            If funcblnGetXmlElementData(xmlDoc, dtbIngrInfo, strErrMsg) Then
                dtbIngrInfo.Dispose()
            Else

                Return False
            End If

            'エラー処理
            dtbErrRtn.Merge(dtbErrInfo, True, System.Data.MissingSchemaAction.Ignore)

            '出力
            Dim _struBaseInfo As CommonXMLFileIAA.struBaseInfo = New CommonXMLFileIAA.struBaseInfo
            Dim _struClientInfo As CommonXMLFileIAA.struClientInfo = New CommonXMLFileIAA.struClientInfo
            ' The base info, client info and regulation table passed here are all newly created
            ' and empty. The outcome of this call alone decides whether blnResult becomes True.
            If funcblnCreatIECFile(_struBaseInfo, _struClientInfo, struPubDetail, drProductData, dtbIngrInfo, dtbRegulation, 1, _
                                   strErrMsg) Then
                blnResult = True
            Else

                Return False
            End If

        Catch ex As Exception
            ' Exceptions from the checks above, including null-node accesses while reading version
            ' text, end here: they are logged, kept in CommonUtils.errorContent and reported as
            ' AE10007.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strErrMsg = "AE10007"
            Return False
        Finally
            ' Finally also runs after every early Return. On those paths any collected error rows
            ' are discarded without ever being merged into dtbErrRtn.
            dtbErrInfo.Clear()
            dtbErrInfo.Dispose()
            ' blnResult stays False on every early exit, so the logged value matches the returned
            ' value.
            CommonLog.Loggers.Out().Info("funcblnAISConvert(String,struPublisherInfo,DataRow,DataTable,String) end Return =" & blnResult)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' IECファイルよりパブリッシャー情報取得
    ''' </summary>
    ''' <param name="xmlDoc"></param>
    ''' <param name="struPubDetail"></param>
    ''' <param name="strMsg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnReadPubData(ByVal xmlDoc As XmlDocument, _
                                               ByRef struPubDetail As struPublisherInfo, _
                                               ByRef strMsg As String) As Boolean

        ' Each field is set only when its tag matches exactly once. A missing or duplicated tag
        ' leaves the value from subNew in place. The temporary struct is copied to struPubDetail
        ' only at the end, so an exception leaves the caller's struct unchanged and sets AE10007.
        CommonLog.Loggers.Out().Info("funcblnReadPubData(XmlDocument,struPublisherInfo,String) start")

        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList
        Dim struPubTemp As New struPublisherInfo
        Dim blnResult As Boolean = False
        Dim strTemp As String = String.Empty

        Try
            'publicherより情報を取得
            struPubTemp.subNew()

            '梱包物情報
            '整理番号
            xmlNodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_098)
            ' The reference number and creation date are searched across the whole document, not
            ' inside a particular class.
            If xmlNodeList.Count = 1 Then
                struPubTemp.整理番号 = xmlNodeList(0).FirstChild.NextSibling.InnerText '整理番号
            End If
            '作成日
            xmlNodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_016)
            If xmlNodeList.Count = 1 Then
                struPubTemp.作成日 = xmlNodeList(0).FirstChild.NextSibling.InnerText '作成日
            End If

            'Templete
            xmlNodeList = xmlDoc.GetElementsByTagName(C_CLASS_018)
            ' The four company fields are looked up only inside the Template class. If that class
            ' is absent or repeated, none of them is read.
            If xmlNodeList.Count = 1 Then
                '閲覧場所名（ローカル）
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_012)
                If xmlNodeList2.Count = 1 Then
                    struPubTemp.会社名英 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '製造場所名（ローカル）
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_297)
                If xmlNodeList2.Count = 1 Then
                    struPubTemp.会社名ローカル = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                ' 機関ID
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_138)
                If xmlNodeList2.Count = 1 Then
                    strTemp = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                    ' Only two codes are recognized: C_OFFICE_060 becomes C_AGENCYID_DUNS and
                    ' C_OFFICE_147 becomes C_AGENCYID_CII. Any other text stores an empty string,
                    ' while a missing element leaves the default from subNew.
                    If C_OFFICE_060.Equals(strTemp) Then
                        struPubTemp.機関ID = C_AGENCYID_DUNS
                    ElseIf C_OFFICE_147.Equals(strTemp) Then
                        struPubTemp.機関ID = C_AGENCYID_CII
                    Else
                        struPubTemp.機関ID = String.Empty
                    End If
                End If
                '識別子（会社ID）
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_011)
                If xmlNodeList2.Count = 1 Then
                    struPubTemp.会社ID = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
            End If

            '部署
            xmlNodeList = xmlDoc.GetElementsByTagName(C_CLASS_019)
            ' The department, city, phone and email fields come only from inside the department
            ' class, with the same match-once rule.
            If xmlNodeList.Count = 1 Then
                '閲覧場所属性_部署名（ローカル）
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_143)
                If xmlNodeList2.Count = 1 Then
                    ' The same text fills both the local and the English department name, so both
                    ' fields show identical values; the city below is handled the same way.
                    struPubTemp.部署名ローカル = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                    struPubTemp.部署名英 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '閲覧場所属性_住所_都市名（ローカル）
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_144)
                If xmlNodeList2.Count = 1 Then
                    struPubTemp.市町村ローカル = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                    struPubTemp.市町村英 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '閲覧場所属性_通信先_電話番号
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_145)
                If xmlNodeList2.Count = 1 Then
                    struPubTemp.電話番号 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '閲覧場所属性_通信先_Eメールアドレス
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_147)
                If xmlNodeList2.Count = 1 Then
                    struPubTemp.emailアドレス = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
            End If
            ' This is reached only after every read above has completed without an exception.
            struPubDetail = struPubTemp

            ' True means no exception occurred, not that any field was found; a file with none of
            ' these tags still returns True.
            blnResult = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE10007"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnReadPubData(XmlDocument,struPublisherInfo,String) end Return =" & blnResult)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' IECファイルより製品情報取得
    ''' </summary>
    ''' <param name="xmlDoc"></param>
    ''' <param name="drProDataRow"></param>
    ''' <param name="strMsg"></param>
    ''' <returns></returns>
    ''' <remarks>drProDataRowに製品情報が入っている</remarks>
    Private Shared Function funcblnReadProData(ByVal xmlDoc As XmlDocument, _
                                               ByRef drProDataRow As CommonDataSet.ProductDataTableRow, _
                                               ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out().Info("funcBlnReadProData(XmlDocument,DataRow,String) start")

        Dim blnResult As Boolean = False
        ' This table only provides the schema for the new row. The row is never added to it, so it
        ' stays detached.
        Dim dtbProduct As New CommonDataSet.ProductDataTableDataTable
        Dim xmlNodeList As XmlNodeList
        Dim xmlNodeList2 As XmlNodeList
        Dim strRptUnit As String = String.Empty
        Dim strMassUnit As String = String.Empty

        Try
            'Class KJA026より製品情報を取得
            drProDataRow = dtbProduct.NewProductDataTableRow()
            ' 発行日
            xmlNodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_016)
            ' C_PROPERTY_016 is the same tag that funcblnReadPubData stores as 作成日, so the issue
            ' date here always matches that value.
            If xmlNodeList.Count = 1 Then
                drProDataRow.発行日 = xmlNodeList(0).FirstChild.NextSibling.InnerText
            End If
            ' 改定日
            xmlNodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_017)
            If xmlNodeList.Count = 1 Then
                drProDataRow.改訂日 = xmlNodeList(0).FirstChild.NextSibling.InnerText
            End If
            ' 改定履歴
            xmlNodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_014)
            If xmlNodeList.Count = 1 Then
                drProDataRow.改訂履歴 = xmlNodeList(0).FirstChild.NextSibling.InnerText
            End If

            xmlNodeList = xmlDoc.GetElementsByTagName(C_CLASS_026)
            ' The product fields are read only inside the single C_CLASS_026 element. If it is
            ' missing or repeated, they keep their defaults while the three dates above are still
            ' set.
            If xmlNodeList.Count = 1 Then
                'メーカー名
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_101)
                If xmlNodeList2.Count = 1 Then
                    drProDataRow.メーカ名 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '製品名
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_172)
                If xmlNodeList2.Count = 1 Then
                    drProDataRow.製品名 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '製品品番
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_018)
                If xmlNodeList2.Count = 1 Then
                    drProDataRow.製品品番 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                    ' The nine characters replaced here are those Windows forbids in file names,
                    ' each becoming an underscore: for example, "AB/12:3" becomes "AB_12_3".
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("\", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("/", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace(":", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("*", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("?", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("""", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("<", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace(">", "_")
                    drProDataRow.製品品番 = drProDataRow.製品品番.Replace("|", "_")
                End If
                '商品名
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_173)
                If xmlNodeList2.Count = 1 Then
                    drProDataRow.シリーズ品名 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                'コメント
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_174)
                If xmlNodeList2.Count = 1 Then
                    drProDataRow.コメント = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                End If
                '報告単位
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_177)
                If xmlNodeList2.Count = 1 Then
                    strRptUnit = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                    ' The unit code is compared exactly. The piece unit takes its text from
                    ' clsLanManager.funcstrTranslatestr, and any code matched by none of the Cases
                    ' leaves 報告単位 unset.
                    Select Case strRptUnit
                        Case C_UNIT_PC
                            drProDataRow.報告単位 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAA01, "lbl_Com_Entries", "個")
                        Case C_UNIT_MTR
                            ' This case stores the literal "m", while the area, volume and
                            ' centimetre cases use constants.
                            drProDataRow.報告単位 = "m"
                        Case C_UNIT_MTK
                            drProDataRow.報告単位 = C_UNIT_M2
                        Case C_UNIT_MTQ
                            drProDataRow.報告単位 = C_UNIT_M3
                        Case C_UNIT_CMT
                            drProDataRow.報告単位 = C_UNIT_CM
                        Case C_UNIT_CMK
                            drProDataRow.報告単位 = C_UNIT_CM2
                        Case C_UNIT_CMQ
                            drProDataRow.報告単位 = C_UNIT_CM3
                    End Select
                End If
                '質量
                xmlNodeList2 = CType(xmlNodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_023)
                If xmlNodeList2.Count = 1 Then
                    ' The mass is copied as text. Its unit comes from the C_PREFIX attribute on
                    ' the same value node.
                    drProDataRow.質量 = xmlNodeList2(0).FirstChild.NextSibling.InnerText
                    ' With no prefix attribute the unit is "g". A prefix of "k" gives
                    ' C_MASSUNIT_KG and "m" gives "mg", so a value "1.5" with prefix "k" yields 質量
                    ' "1.5" in C_MASSUNIT_KG. Any other prefix leaves 質量単位 unset.
                    If xmlNodeList2(0).FirstChild.NextSibling.Attributes(C_PREFIX) Is Nothing Then
                        drProDataRow.質量単位 = "g"
                    Else
                        strMassUnit = xmlNodeList2(0).FirstChild.NextSibling.Attributes(C_PREFIX).InnerText
                        Select Case strMassUnit
                            Case "k"
                                drProDataRow.質量単位 = C_MASSUNIT_KG
                            Case "m"
                                drProDataRow.質量単位 = "mg"
                        End Select
                    End If
                End If
            End If

            ' As in funcblnReadPubData, True reports only that no exception occurred. Absent
            ' elements simply leave their columns unset.
            blnResult = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE10007"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcBlnReadProData(XmlDocument,DataRow,String) end Return =" & blnResult)
        End Try

        Return blnResult

    End Function

#End Region

End Class
