' Builds the product section of an XML document from ingredient rows, creates the working XML file
' for one product row, records translated error rows, and reads a written XML back to give a Y/N
' judgment. funcblnSetProductNode walks rows that are grouped by class, part and material number.
' It nests them as outer ProductPart, inner ProductPart, Material and Substance elements, and
' places each finished outer part before the QueryList element. Material, substance and regulation
' details come from lookup tables that are loaded from the SQLite database once per call and then
' reused. Both subSetErrInfo overloads build an error row from translated labels and messages; the
' second one always writes to the class's shared dtbErrInfo table.
Imports System.Xml
Imports System.IO
Imports System.IO.Compression
Imports Common.CommonDataSet
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class CommonXMLFileIAA

#Region "クラス定数 "

#End Region

#Region "クラス変数 "

#End Region


#Region "プロパティ"

#End Region

#Region "Methods"

#Region "XMLファイルを新規作成する"

    ''' <summary>
    ''' 帳票出力データより、XMLファイルを作成する
    ''' </summary>
    ''' <param name="xmlDoc">Xmlドキュメント</param>
    ''' <param name="eleProductData">XmlElement製品データ</param>
    ''' <param name="dtbElementData">Datatable成分情報</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <param name="strNameSpace">strNameSpace</param>
    ''' <returns>成功： true ; 失敗 :false</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetProductNode(ByRef xmlDoc As XmlDocument,
                                                  ByRef eleProductData As XmlElement,
                                                  ByVal dtbElementData As IngredientInfoDataTableDataTable,
                                                  ByRef strErrMsg As String,
                                                  Optional strNameSpace As String = "") As Boolean
        CommonLog.Loggers.Out().Info("funcblnSetProductNode(XmlDocument,XmlElement,DataTable,String,String) start")
        'XMLにデータの保存
        ' 正常：True、異常：False
        Dim blnReturn As Boolean = False
        ' These hold the results of DataTable.Select on the cached lookup tables. Only the first
        ' matching row of each result is ever read.
        Dim drCount() As DataRow = Nothing
        Dim drStance() As DataRow = Nothing
        Dim drUse() As DataRow = Nothing
        ' These elements stay open across loop iterations: the outer ProductPart of the current
        ' class, the inner ProductPart of the current part, and the Material of the current
        ' material number. Each is appended to its parent only when the next group starts or the
        ' loop ends.
        Dim eleProductOwnPart As XmlElement = Nothing
        Dim eleProductPart As XmlElement = Nothing
        Dim eleProduct As XmlElement = Nothing
        Dim eleMaterial As XmlElement = Nothing
        Dim eleMass As XmlElement = Nothing
        Dim eleSubstance As XmlElement = Nothing
        Dim eleUniqueID As XmlElement = Nothing
        Dim eleExemptions As XmlElement = Nothing
        Dim eleExemption As XmlElement = Nothing

        Dim eleMatMassPercent As XmlElement = Nothing
        ' Anchor node: every finished outer ProductPart is inserted before it.
        Dim xmlNode As XmlNode
        Dim objDB As SQLiteDBHelper = Nothing
        ' Lookup tables start empty and are filled from the database the first time a row needs
        ' them, then reused for every later row. If a table is still empty after loading, the
        ' whole call fails.
        Dim dtbSubstance As New DataTable
        Dim dtbMatList As New DataTable
        Dim dtbUseId As New DataTable
        Dim dtbRegulation As New DataTable
        Dim blnFlg As Boolean = False ' 該当する規制の分類ID = False ; 等しい = True

        ' These hold the NewClassNo, NewPartsNo and NewQualiNo of the previous row, and 0 means no
        ' group is open at that level. A new group starts only when the key differs from the
        ' previous row's key, so the rows must arrive with equal keys next to each other.
        Dim lngChk_02 As Integer = 0
        Dim lngChk_08 As Integer = 0
        Dim lngChk_10 As Integer = 0 '2021/07/09 ADD

        Dim strRegulationID As String = String.Empty
        Dim strRegulationAbb As String = String.Empty
        Dim strRegulationIdName As String = String.Empty
        Dim strCd As String = String.Empty
        Dim strParent As String = String.Empty
        Dim dtrUse() As DataRow
        Try
            ' Gets the first QueryList element under the product data. XmlNodeList returns Nothing
            ' for a missing index, and InsertBefore with a Nothing reference appends at the end,
            ' so without a QueryList the parts go last.
            xmlNode = eleProductData.GetElementsByTagName(C_TAB_QUERYLIST)(0)
            ' With no rows, one placeholder tree is built with "0" or empty attributes, so the
            ' output keeps the same element shape as a real product.
            If dtbElementData Is Nothing OrElse (dtbElementData.Rows.Count < 1) Then
                'データがない場合一つの
                '製品データ要素を作る

                '製品部分
                eleProductOwnPart = xmlDoc.CreateElement(C_TAB_PRODUCTPART, strNameSpace)
                subCreateAttribute(eleProductOwnPart, C_TAB_NUMBEROFUNITS, "0")

                '部品部分
                eleProductPart = xmlDoc.CreateElement(C_TAB_PRODUCTPART, strNameSpace)
                subCreateAttribute(eleProductPart, C_TAB_NUMBEROFUNITS, "0")

                '部品ID
                eleProduct = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                subCreateAttribute(eleProduct, C_TAB_NAME, String.Empty)
                eleProductPart.AppendChild(eleProduct)

                '材質部分
                eleMaterial = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                subCreateAttribute(eleMaterial, C_TAB_NAME, String.Empty)
                subCreateAttribute(eleMaterial, C_TAB_MATERIALCLASSID, String.Empty)
                subCreateAttribute(eleMaterial, C_TAB_COMMENT, String.Empty)

                '物質部分
                eleSubstance = xmlDoc.CreateElement(C_TAB_SUBSTANCE, strNameSpace)
                subCreateAttribute(eleSubstance, C_TAB_NAME, String.Empty)
                subCreateAttribute(eleSubstance, C_TAB_COMMENT, String.Empty)

                '除外
                eleExemptions = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strNameSpace)

                eleExemption = xmlDoc.CreateElement(C_TAB_EXEMPTION, strNameSpace)
                subCreateAttribute(eleExemption, C_TAB_IDENTITY, String.Empty)
                subCreateAttribute(eleExemption, C_TAB_DESCRIPTION, String.Empty)
                eleExemptions.AppendChild(eleExemption)

                ' In the populated branch each Exemptions holds an Exemption followed by a
                ' UniqueID, and this placeholder copies that pairing.
                eleUniqueID = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                subCreateAttribute(eleUniqueID, C_TAB_IDENTITY, String.Empty)
                subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, String.Empty)

                eleExemptions.AppendChild(eleUniqueID)

                eleSubstance.AppendChild(eleExemptions)
                eleMatMassPercent = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT, strNameSpace)
                subCreateAttribute(eleMatMassPercent, C_TAB_VALMASSPERCENT, "0")
                eleSubstance.AppendChild(eleMatMassPercent)
                ''CAS番号
                eleUniqueID = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                subCreateAttribute(eleUniqueID, C_TAB_IDENTITY, String.Empty)
                subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, String.Empty)
                eleSubstance.AppendChild(eleUniqueID)
                eleMaterial.AppendChild(eleSubstance)

                '質量
                eleMass = xmlDoc.CreateElement(C_TAB_MASS, strNameSpace)
                subCreateAttribute(eleMass, C_TAB_MASSVALUE, "0")
                subCreateAttribute(eleMass, C_TAB_UNITOFMEASURE, "mg")
                eleMaterial.AppendChild(eleMass)

                eleProductPart.AppendChild(eleMaterial)
                eleProductOwnPart.AppendChild(eleProductPart)

                ' An outer ProductPart closes with its own ProductID and an empty Material after
                ' its inner parts, the same trailing pattern used when a class group closes below.
                eleProduct = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                subCreateAttribute(eleProduct, C_TAB_NAME, String.Empty)
                eleProductOwnPart.AppendChild(eleProduct)

                eleMaterial = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                subCreateAttribute(eleMaterial, C_TAB_NAME, String.Empty)
                subCreateAttribute(eleMaterial, C_TAB_MATERIALCLASSID, String.Empty)
                subCreateAttribute(eleMaterial, C_TAB_COMMENT, String.Empty)

                eleProductOwnPart.AppendChild(eleMaterial)

                eleProductData.InsertBefore(eleProductOwnPart, xmlNode)
            Else
                ' DBオブジェクトを生成する
                objDB = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                ' SQLiteDBオブジェクトを生成する
                objDB.subOpenDB()

                ' Each row yields exactly one Substance element, placed in the material, part and
                ' class groups selected by its three keys.
                For Each drElementData As IngredientInfoDataTableRow In dtbElementData
                    With drElementData
                        If Not lngChk_02.Equals(.NewClassNo) Then
                            ' A class change while a class is open closes everything. The pending
                            ' material goes into the current part, the part goes into the outer
                            ' part, the outer part gets its trailing ProductID and empty Material,
                            ' and the outer part is inserted before the QueryList.
                            If (lngChk_02 <> 0) Then
                                ' Append the last material and part to the product part element
                                eleProductPart.AppendChild(eleMaterial)
                                eleProductOwnPart.AppendChild(eleProductPart)
                                ' Create product Element
                                eleProduct = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                                ' strParent still holds the name of the class being closed,
                                ' because it is reassigned only after this block.
                                subCreateAttribute(eleProduct, C_TAB_NAME, strParent)
                                ' Append the product element to Product part element
                                eleProductOwnPart.AppendChild(eleProduct)
                                ' Create the material element of the product part
                                eleMaterial = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                                ' Set attribute for material element
                                subCreateAttribute(eleMaterial, C_TAB_NAME, String.Empty)
                                subCreateAttribute(eleMaterial, C_TAB_MATERIALCLASSID, String.Empty)
                                subCreateAttribute(eleMaterial, C_TAB_COMMENT, String.Empty)
                                ' Append the material element into the product part element
                                eleProductOwnPart.AppendChild(eleMaterial)
                                ' Insert the product part element into the product data
                                eleProductData.InsertBefore(eleProductOwnPart, xmlNode)
                                ' Resetting the lower keys makes the next row open a fresh part
                                ' and material, even when its NewPartsNo or NewQualiNo equals the
                                ' one just closed. For example, with rows (class 1, part 1) and
                                ' then (class 2, part 1), the second row still gets a new part
                                ' element.
                                lngChk_08 = 0
                                lngChk_10 = 0 '2021/07/09 ADD
                            End If
                            strParent = .階層名称
                            lngChk_02 = .NewClassNo
                            'Create the first product part element
                            eleProductOwnPart = xmlDoc.CreateElement(C_TAB_PRODUCTPART, strNameSpace)
                            ' An empty class count is written as "0". The part count below is
                            ' written as it is, with no default.
                            If String.IsNullOrEmpty(.階層員数) Then
                                subCreateAttribute(eleProductOwnPart, C_TAB_NUMBEROFUNITS, "0")
                            Else
                                subCreateAttribute(eleProductOwnPart, C_TAB_NUMBEROFUNITS, .階層員数)
                            End If
                        End If

                        If Not lngChk_08.Equals(.NewPartsNo) Then
                            'CHK of Part infomation
                            If (lngChk_08 <> 0) Then
                                'Add to Product part node
                                eleProductPart.AppendChild(eleMaterial)
                                eleProductOwnPart.AppendChild(eleProductPart)
                                lngChk_10 = 0 '2021/07/09 ADD
                            End If
                            lngChk_08 = .NewPartsNo
                            'Create the second product part element
                            eleProductPart = xmlDoc.CreateElement(C_TAB_PRODUCTPART, strNameSpace)
                            ' Set the childs part data
                            subCreateAttribute(eleProductPart, C_TAB_NUMBEROFUNITS, .部品員数)
                            ' Create the product element of the part
                            eleProduct = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                            subCreateAttribute(eleProduct, C_TAB_NAME, .部品名称)
                            eleProductPart.AppendChild(eleProduct)
                        End If

                        If Not lngChk_10.Equals(.NewQualiNo) Then
                            ' The previous material is appended only when it was not already
                            ' flushed by a part or class change, because those changes reset
                            ' lngChk_10 to 0.
                            If (lngChk_10 <> 0) Then
                                'Add to Product part node
                                eleProductPart.AppendChild(eleMaterial)
                            End If
                            lngChk_10 = .NewQualiNo
                            'CHK of Material Attribute
                            eleMaterial = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                            ' The material list is loaded on first use only. An empty result sets
                            ' AE00198 and returns False, and Finally still closes the database.
                            If dtbMatList.Rows.Count <= 0 Then
                                '' 規制物質一覧情報
                                objDB.subExecuteDataTable(C_MATLST_SQL, Nothing, dtbMatList)
                                If dtbMatList.Rows.Count <= 0 Then
                                    '' データの取得に失敗
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If

                            ' Single quotes are doubled so the values stay inside the Select
                            ' filter's string literals. A row must match both the material ID and
                            ' the class symbol. On a match, the first row supplies Name and
                            ' MaterialClassID; with no match, both attributes stay empty.
                            drCount = dtbMatList.Select("MATERIAL_ID = '" & Replace(.材質分類ID, "'", "''") & "' AND CLASS_ID = '" & Replace(.材質分類記号, "'", "''") & "'")
                            If drCount.Length > 0 Then
                                subCreateAttribute(eleMaterial, C_TAB_NAME, drCount(0)(C_CLASS_SYMBOL_E).ToString)
                                subCreateAttribute(eleMaterial, C_TAB_MATERIALCLASSID, drCount(0)(C_IEC_MATERIAL_ID).ToString)
                            Else
                                subCreateAttribute(eleMaterial, C_TAB_NAME, String.Empty)
                                subCreateAttribute(eleMaterial, C_TAB_MATERIALCLASSID, String.Empty)
                            End If
                            ' If any of the four material fields has a value, Comment joins all
                            ' four with "@". For example, ID "A", symbol empty, spec "S" and memo
                            ' empty give "A@@S@".
                            If (Not String.IsNullOrEmpty(.材質分類ID)) _
                                OrElse (Not String.IsNullOrEmpty(.材質分類記号)) _
                                    OrElse (Not String.IsNullOrEmpty(.材質公的規格)) _
                                        OrElse (Not String.IsNullOrEmpty(.材質コメント)) Then
                                'materialclassid@classsymbole@SPEC@MEMO
                                subCreateAttribute(eleMaterial, C_TAB_COMMENT, .材質分類ID + "@" + .材質分類記号 + "@" + .材質公的規格 + "@" + .材質コメント)
                            Else
                                subCreateAttribute(eleMaterial, C_TAB_COMMENT, String.Empty)
                            End If

                            '質量
                            eleMass = xmlDoc.CreateElement(C_TAB_MASS, strNameSpace)
                            subCreateAttribute(eleMass, C_TAB_MASSVALUE, .材質質量)
                            subCreateAttribute(eleMass, C_TAB_UNITOFMEASURE, .材質単位)
                            eleMaterial.AppendChild(eleMass)
                        End If

                        eleSubstance = xmlDoc.CreateElement(C_TAB_SUBSTANCE, strNameSpace)

                        ' The substance list is loaded once. An empty result fails with AE10007
                        ' instead of the AE00198 used by the other lookups.
                        If dtbSubstance.Rows.Count <= 0 Then
                            ' 物質一覧情報
                            objDB.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                            If dtbSubstance.Rows.Count <= 0 Then
                                '' データの取得に失敗
                                strErrMsg = "AE10007"
                                Return False
                            End If
                        End If

                        ' The substance is looked up by its CAS number in CHEMICAL_CD. The table's
                        ' name wins; if there is no match, the row's 物質群 value is used as the
                        ' name.
                        drStance = dtbSubstance.Select("CHEMICAL_CD = '" & Replace(.CAS番号, "'", "''") & "'")

                        If drStance.Length > 0 Then
                            subCreateAttribute(eleSubstance, C_TAB_NAME, drStance(0)(C_SUBSTANCE_NME).ToString)
                        Else
                            subCreateAttribute(eleSubstance, C_TAB_NAME, .物質群)
                        End If

                        ' 要求No.IAA-37の対応
                        subCreateAttribute(eleSubstance, C_TAB_COMMENT, .物質コメント & "@" & IIf(.任意報告物質該当, "1", "0").ToString)
                        ' ELV除外キーワードの処理
                        strRegulationID = String.Empty
                        strRegulationAbb = String.Empty
                        strRegulationIdName = String.Empty

                        eleExemptions = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strNameSpace)

                        eleExemption = xmlDoc.CreateElement(C_TAB_EXEMPTION, strNameSpace)
                        'C_TAB_DESCRIPTION = ELVの除外コメント
                        If Not String.IsNullOrEmpty(.ELV_Inapplicability) Then
                            ''２．データ検証
                            If dtbUseId.Rows.Count <= 0 Then
                                '規制情報
                                objDB.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseId)
                                If dtbUseId.Rows.Count <= 0 Then
                                    ' データの取得に失敗
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            ' Finds the use entry whose regulation type is P_strRegulation_Type_03
                            ' and whose DISPLAY_STRING equals the ELV keyword. With no match,
                            ' Identity and Description stay empty, but the regulation abbreviation
                            ' below can still be filled.
                            dtrUse = dtbUseId.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 &
                                                     "' AND DISPLAY_STRING = '" & Replace(.ELV_Inapplicability, "'", "''") & "'")
                            ' DataTable検索
                            If dtrUse.Length > 0 Then
                                strRegulationID = dtrUse(0)(C_USE_ID).ToString
                                strRegulationIdName = dtrUse(0)(C_DESCRIPTION).ToString
                            End If
                            ' The regulation table is shared with the RoHS block below, so it is
                            ' loaded at most once per call.
                            If dtbRegulation.Rows.Count <= 0 Then
                                '規制情報
                                objDB.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulation)
                                If dtbRegulation.Rows.Count <= 0 Then
                                    ' データの取得に失敗
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            ' DataTable検索
                            drUse = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 &
                                                         "'")

                            ' 該当のIDが含まれている場合
                            If drUse.Length > 0 Then
                                ' The UniqueID identity is built as abbreviation, underscore,
                                ' version, taken from the first regulation row of that type.
                                strRegulationAbb = drUse(0)(C_REGULATION_ABB).ToString & "_" & drUse(0)(C_REGULATION_VER).ToString
                            End If
                        End If

                        subCreateAttribute(eleExemption, C_TAB_IDENTITY, strRegulationID)
                        subCreateAttribute(eleExemption, C_TAB_DESCRIPTION, strRegulationIdName)
                        eleExemptions.AppendChild(eleExemption)

                        eleUniqueID = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        subCreateAttribute(eleUniqueID, C_TAB_IDENTITY, strRegulationAbb)
                        ' Authority is set to the group name constant only when a regulation
                        ' abbreviation was found; otherwise it is left empty.
                        If Not (String.IsNullOrEmpty(strRegulationAbb)) Then
                            subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, C_OPERATE_GROUP_NM)
                        Else
                            subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, String.Empty)
                        End If

                        eleExemptions.AppendChild(eleUniqueID)

                        eleSubstance.AppendChild(eleExemptions)
                        ' RoHS2除外キーワードの処理
                        strRegulationID = String.Empty
                        strRegulationAbb = String.Empty
                        strRegulationIdName = String.Empty

                        eleExemptions = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strNameSpace)

                        eleExemption = xmlDoc.CreateElement(C_TAB_EXEMPTION, strNameSpace)
                        If Not String.IsNullOrEmpty(.RoHS_Inapplicability) Then
                            ''２．データ検証
                            If dtbUseId.Rows.Count <= 0 Then
                                '規制情報
                                objDB.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseId)
                                If dtbUseId.Rows.Count <= 0 Then
                                    ' データの取得に失敗
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            dtrUse = dtbUseId.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 &
                                                     "' AND DISPLAY_STRING = '" & Replace(.RoHS_Inapplicability, "'", "''") & "'")
                            ' DataTable検索
                            If dtrUse.Length > 0 Then
                                strRegulationID = dtrUse(0)(C_USE_ID).ToString
                                strRegulationIdName = dtrUse(0)(C_DESCRIPTION).ToString
                            End If
                            If dtbRegulation.Rows.Count <= 0 Then
                                '規制情報
                                objDB.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulation)
                                If dtbRegulation.Rows.Count <= 0 Then
                                    ' データの取得に失敗
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            ' DataTable検索
                            drUse = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 &
                                                         "'")

                            ' 該当のIDが含まれている場合
                            If drUse.Length > 0 Then
                                strRegulationAbb = drUse(0)(C_REGULATION_ABB).ToString & "_" & drUse(0)(C_REGULATION_VER).ToString
                            End If
                        End If

                        subCreateAttribute(eleExemption, C_TAB_IDENTITY, strRegulationID)
                        subCreateAttribute(eleExemption, C_TAB_DESCRIPTION, strRegulationIdName)
                        eleExemptions.AppendChild(eleExemption)

                        eleUniqueID = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        subCreateAttribute(eleUniqueID, C_TAB_IDENTITY, strRegulationAbb)
                        If Not (String.IsNullOrEmpty(strRegulationAbb)) Then
                            subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, C_OPERATE_GROUP_NM)
                        Else
                            subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, String.Empty)
                        End If

                        eleExemptions.AppendChild(eleUniqueID)

                        eleSubstance.AppendChild(eleExemptions)

                        eleMatMassPercent = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT, strNameSpace)
                        ' An empty content rate is written as "0".
                        If String.IsNullOrEmpty(.含有率) Then
                            subCreateAttribute(eleMatMassPercent, C_TAB_VALMASSPERCENT, "0")
                        Else
                            subCreateAttribute(eleMatMassPercent, C_TAB_VALMASSPERCENT, .含有率)
                        End If
                        eleSubstance.AppendChild(eleMatMassPercent)

                        eleUniqueID = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        subCreateAttribute(eleUniqueID, C_TAB_IDENTITY, .CAS番号)
                        ' The CAS authority constant is set only when a CAS number is present, so
                        ' an empty CAS number gives an empty identity and an empty authority.
                        If String.IsNullOrEmpty(.CAS番号) Then
                            subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, String.Empty)
                        Else
                            subCreateAttribute(eleUniqueID, C_TAB_AUTHORITY, C_CAS)
                        End If
                        eleSubstance.AppendChild(eleUniqueID)

                        ' Inserting before the current material's Mass keeps substances in row
                        ' order and keeps Mass as the last child. This works because every
                        ' Material gets its own Mass in the same block that creates it.
                        eleMaterial.InsertBefore(eleSubstance, eleMass)
                    End With
                Next

                ' After the loop, the last open material, part and class are flushed with the same
                ' steps a class change uses.
                eleProductPart.AppendChild(eleMaterial)
                eleProductOwnPart.AppendChild(eleProductPart)
                eleProduct = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                subCreateAttribute(eleProduct, C_TAB_NAME, strParent)
                eleProductOwnPart.AppendChild(eleProduct)
                eleMaterial = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                subCreateAttribute(eleMaterial, C_TAB_NAME, String.Empty)
                subCreateAttribute(eleMaterial, C_TAB_MATERIALCLASSID, String.Empty)
                subCreateAttribute(eleMaterial, C_TAB_COMMENT, String.Empty)
                eleProductOwnPart.AppendChild(eleMaterial)
                eleProductData.InsertBefore(eleProductOwnPart, xmlNode)
            End If

            blnReturn = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            Return False
        Finally
            If objDB IsNot Nothing Then
                objDB.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetProductNode(XmlDocument,XmlElement,DataTable,String,String) end Return =" & blnReturn)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' XMLスキーマ名を書く
    ''' </summary>
    ''' <param name="wtWriter">ライター</param>
    ''' <param name="strIdentify">識別子</param>
    ''' <param name="strResponse">応答メッセージ</param>
    ''' <param name="strStatement">ステートメント</param>
    ''' <remarks></remarks>
    Private Shared Sub subWriteQueryList(ByRef wtWriter As XmlTextWriter,
                                                 ByVal strIdentify As String,
                                                 ByVal strResponse As String,
                                                 ByVal strStatement As String)

        ' XmlTextWriter needs attributes written right after their WriteStartElement and before
        ' any child content. The output is QueryList with Identity, containing one Query with
        ' Statement and Response.
        wtWriter.WriteStartElement(C_TAB_QUERYLIST)  ' <QueryList>
        ' 識別子追加
        wtWriter.WriteAttributeString(C_TAB_IDENTITY, strIdentify)
        '  <Query>
        wtWriter.WriteStartElement(C_TAB_QUERY)
        ' 命令ステートメント追加
        wtWriter.WriteAttributeString(C_TAB_STATEMENT, strStatement)
        ' 応答メッセージ追加
        wtWriter.WriteAttributeString(C_TAB_RESPONSE, strResponse)
        '  </Query>
        wtWriter.WriteEndElement()
        '  </QueryList>
        wtWriter.WriteEndElement()
    End Sub


    ''' <summary>
    ''' IECファイル作成処理
    ''' </summary>
    ''' <param name="struBaseData">基本情報</param>
    ''' <param name="struClientData">クライアント情報構造体</param>
    ''' <param name="struPubData">発行元情報構造体</param>
    ''' <param name="drProductData">帳票データ</param>
    ''' <param name="dtbEleData">成分情報データテーブル</param>
    ''' <param name="dtbRegulation">部品情報データテーブル</param>
    ''' <param name="intRowNo">行インデックス</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>成功:true 失敗:false</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnCreatIECFile(ByVal struBaseData As CommonXMLFileIAA.struBaseInfo,
                                      ByVal struClientData As CommonXMLFileIAA.struClientInfo,
                                      ByVal struPubData As CommonXMLFileIAA.struPublisherInfo,
                                      ByRef drProductData As ProductDataTableRow,
                                      ByVal dtbEleData As IngredientInfoDataTableDataTable,
                                      ByVal dtbRegulation As RegulationDataTableDataTable,
                                      ByVal intRowNo As Integer,
                                      ByRef strErrMsg As String) As Boolean
        ' The XML path is stored on the ByRef product row before writing, so the caller can read
        ' it back from drProductData.
        CommonLog.Loggers.Out().Info("funcblnCreatIECFile(XmlDocument,struClientInfo,struPublisherInfo,DataRow,DataTable,DataTable,Integer,String) start")
        Dim blnReturn As Boolean = False
        Dim strWorkPath As String = String.Empty
        Dim strFileName As String = String.Empty
        Dim strFilePath As String = String.Empty
        Dim strDate As String = String.Empty
        Dim dtmDate As DateTime
        Dim fileIo As New CommonFileIo
        Try
            '1 作業フォルダ設定
            strWorkPath = Path.Combine(ComCConstIAA.P_strTempPath, C_FLODER_WORK)
            '作業フォルダ有無チェック
            If Not fileIo.funcBoolExistsFolder(strWorkPath) Then
                fileIo.funcBoolCreateFolder(strWorkPath)
            End If

            dtmDate = Now()

            strDate = CommonUtils.P_FuncDateFormat(dtmDate.ToShortDateString(),
                                                  ComCConstIAA.enmDateType.Slash,
                                                  ComCConstIAA.enmDateType.Original)

            ' The name is "Article_", the product number, "_", the row number formatted with the
            ' C_ALLZERO pattern, and ".xml". Rows with the same product number and row number map
            ' to the same file.
            strFileName = String.Concat(New String() {"Article_", drProductData.製品品番, "_", intRowNo.ToString(C_ALLZERO),
                                                       ".xml"})

            '２ XMLファイル作成
            strFilePath = Path.Combine(strWorkPath, strFileName)
            ' A missing file is created empty and closed at once, so no open handle remains when
            ' the writer opens the path. An existing file with that name is reused.
            If Not fileIo.funcBoolExistsFile(strFilePath) Then
                File.Create(strFilePath).Close()
            End If
            drProductData.XMLパス = strFilePath
            '３ XMLファイル書き込み
            If Not funcblnWriteXml(drProductData.XMLパス, struBaseData, struClientData, Nothing, struPubData,
                                 drProductData, dtbEleData, dtbRegulation, strErrMsg) Then
                If fileIo.funcBoolRemoveAll(strWorkPath, True) Then
                    File.Delete(strWorkPath)
                End If
                strErrMsg = "AE10007"
                Return False
            End If

            blnReturn = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            Return False

        Finally
            CommonLog.Loggers.Out().Info("funcblnCreatIECFile(XmlDocument,struClientInfo,struPublisherInfo,DataRow,DataTable,DataTable,Integer,String) end Return =" & blnReturn)
        End Try
        Return blnReturn
    End Function


    ''' <summary>
    ''' エラー内容の設定
    ''' </summary>
    ''' <param name="strRowIdx">エラー行数</param>
    ''' <param name="strFormName">エラー内容設定用フォーム名称</param>
    ''' <param name="strItem">エラー内容設定用項目キー</param>
    ''' <param name="strErrCode">エラーコード</param>
    ''' <param name="strItemID">項目ID</param>
    ''' <remarks></remarks>
    Private Shared Sub subSetErrInfo(ByVal strRowIdx As String,
                           ByVal strFormName As String,
                           ByVal strItem As String,
                           ByVal strErrCode As String,
                           ByVal strItemID As String,
                           ByRef dtbError As ErrorDataTableDataTable)

        ' This overload writes to the table passed in, not to the shared dtbErrInfo. The screen
        ' name always comes from the C_FORM_NM_IAC01 title, while the item name is translated
        ' under strFormName.
        Dim drError As ErrorDataTableRow = Nothing
        Dim strErrMessage As String = String.Empty
        Dim strLevel As String = String.Empty
        Dim strTempItem As String = String.Empty
        drError = dtbError.NewErrorDataTableRow
        '種別
        CommonUtils.P_FuncMsgGet("WARN", strLevel)
        drError.種別 = strLevel
        drError.行番号 = strRowIdx
        drError.項目ID = strItemID
        drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAC01, "lbl_Title2", String.Empty)

        CommonUtils.P_FuncMsgGet(strErrCode, strErrMessage)
        strTempItem = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty)
        drError.項目名 = strTempItem

        drError.エラー内容 = strErrMessage
        drError.FormID = strFormName
        ' Rows.Add with ItemArray adds a new row holding a copy of the values, not the row object
        ' built above.
        dtbError.Rows.Add(drError.ItemArray)
    End Sub


    ''' <summary>
    ''' エラー内容の設定
    ''' </summary>
    ''' <param name="strRowIdx">エラー行数</param>
    ''' <param name="strFormName">エラー内容設定用フォーム名称</param>
    ''' <param name="strItem">エラー内容設定用項目キー</param>
    ''' <param name="strErrCode">エラーコード</param>
    ''' <param name="strLan">画面項目（IAAのみ）</param>
    ''' <param name="strItemID">項目ID</param>
    ''' <param name="intColumnNo">列番号</param>
    ''' <param name="intRowNo">行番号</param>
    ''' <remarks></remarks>
    Private Shared Sub subSetErrInfo(ByVal strRowIdx As String,
                           ByVal strFormName As String,
                           ByVal strItem As String,
                           ByVal strErrCode As String,
                           Optional ByVal strLan As String = "",
                           Optional ByVal strItemID As String = "",
                           Optional ByVal intColumnNo As Integer = -1,
                           Optional ByVal intRowNo As Integer = -1,
                           Optional ByVal strMsgVal As String = "")

        ' Unlike the overload above, this one always adds its row to the shared dtbErrInfo table.
        ' The screen name, item name and message are chosen by strFormName; a form that matches no
        ' branch still gets a row with only the severity, row index, FormID and an empty message.
        Dim drError As ErrorDataTableRow = Nothing
        Dim strErrMessage As String = String.Empty
        Dim strLevel As String = String.Empty
        Dim strTempItem As String = String.Empty
        Dim strTempLan As String = String.Empty
        drError = dtbErrInfo.NewErrorDataTableRow
        '種別
        CommonUtils.P_FuncMsgGet("WARN", strLevel)
        drError.種別 = strLevel
        drError.行番号 = strRowIdx
        ' For the IAA01 screen, ColumnNo and RowNo are set only when the caller passed values
        ' other than the -1 default. The item name is the translated item plus the translated
        ' strLan suffix.
        If C_FORM_NM_IAA01.Equals(strFormName) Then
            drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAA01, "lbl_Title2", String.Empty)
            If Not intColumnNo = -1 Then
                drError.ColumnNo = intColumnNo
            End If
            If Not intRowNo = -1 Then
                drError.RowNo = intRowNo
            End If

            drError.項目ID = strItemID

            If Not String.IsNullOrEmpty(strLan) Then
                strTempLan = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAA01, strLan, String.Empty)
            End If

            strTempItem = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) & strTempLan

            ' For the amendment history column, both half-width and full-width spaces are removed
            ' from the item name.
            If intColumnNo = C_COLNO_AMENDMENTHISTRY Then
                strTempItem = strTempItem.Replace(" ", String.Empty)
                strTempItem = strTempItem.Replace("　", String.Empty)
            End If

            drError.項目名 = strTempItem


            CommonUtils.P_FuncMsgGet(strErrCode, strErrMessage)

        ElseIf C_FORM_NM_IMA01.Equals(strFormName) _
            OrElse C_FORM_NM_IMB01.Equals(strFormName) Then

            drError.画面名 = clsLanManager.funcstrTranslatestr(strFormName, "lbl_Title2", String.Empty)

            drError.項目ID = strItemID


            If Not String.IsNullOrEmpty(strLan) Then
                strTempLan = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAA01, strLan, String.Empty)
            End If

            drError.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) & strTempLan

            CommonUtils.P_FuncMsgGet(strErrCode, strErrMessage)
        ElseIf C_FORM_NM_IAB01.Equals(strFormName) Then
            drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAB01, "lbl_Title2", String.Empty)

            ' For IAB01, strItem becomes a bracketed suffix. A nonempty item "X" gives left
            ' bracket, translated "X", right bracket, added after the translated strLan.
            If Not String.IsNullOrEmpty(strItem) Then
                strTempLan = CommonUtils.P_FuncLeftBrackets() & clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) & CommonUtils.P_FuncRightBrackets()
            End If

            ' For the two listed regulation keys, the item name gets a fixed regulation prefix,
            ' and that item name is also passed as a parameter to the message.
            If C_CONNM_LR03.Equals(strLan) Then
                drError.項目名 = C_REGULATIONABB_LR03 & clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) & strTempLan

                CommonUtils.P_FuncMsgGet(strErrCode, drError.項目名, String.Empty, String.Empty, strErrMessage)

            ElseIf C_CONNM_LR04.Equals(strLan) Then
                drError.項目名 = C_REGULATIONABB_LR04 & clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) & strTempLan

                CommonUtils.P_FuncMsgGet(strErrCode, drError.項目名, String.Empty, String.Empty, strErrMessage)
            Else
                drError.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) & strTempLan
                CommonUtils.P_FuncMsgGet(strErrCode, strErrMessage)
            End If
        ElseIf C_FORM_NM_IAC01.Equals(strFormName) Then
            drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAC01, "lbl_Title2", String.Empty)
            strTempLan = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty)

            ' For IAC01, strMsgVal is used as the message parameter only when it is not empty. The
            ' item name is the translated strLan followed by the translated strItem.
            If Not String.IsNullOrEmpty(strMsgVal) Then
                CommonUtils.P_FuncMsgGet(strErrCode, strMsgVal, String.Empty, String.Empty, strErrMessage)
            Else
                CommonUtils.P_FuncMsgGet(strErrCode, strErrMessage)
            End If
            drError.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) & strTempLan
        End If

        drError.エラー内容 = strErrMessage
        drError.FormID = strFormName
        dtbErrInfo.Rows.Add(drError.ItemArray)
    End Sub


    ''' <summary>
    ''' xml属性設定処理
    ''' </summary>
    ''' <param name="nodEdit">操作対象ノード</param>
    ''' <param name="strAttributeName">属性名</param>
    ''' <param name="strvalue">属性値</param>
    ''' <remarks>指定ノードに属性を設定する</remarks>
    Private Shared Sub subCreateAttribute(ByRef nodEdit As XmlElement,
                                ByVal strAttributeName As String,
                                ByVal strvalue As String)

        '①属性の作成 
        Dim curAttr As XmlAttribute = Nothing
        '②所属ドキュメントの取得
        Dim xmlDocTemp As XmlDocument = nodEdit.OwnerDocument
        '③新しい属性の作成 //作成する属性の名前を指定する 
        curAttr = xmlDocTemp.CreateAttribute(strAttributeName)
        '④新しい属性に値を設定する 
        curAttr.Value = strvalue
        '⑤属性の追加 //新しい属性を、指定したノードに追加する 
        nodEdit.Attributes.SetNamedItem(curAttr)
    End Sub

    ''' <summary>
    ''' 有害物質の含有をチェックする
    ''' </summary>
    ''' <param name="strXmlPath">制作済xml</param>
    ''' <returns>閾値超過あり:Y、全て閾値以下:N、それ以外:空文字</returns>
    ''' <remarks></remarks>
    Private Shared Function funcstrJudgeYN(ByVal strXmlPath As String) As String
        ' Loads a written XML file and returns "Y", "N" or an empty string from the Threshold
        ' attributes of the SubstanceGroup elements under the first Product element.
        Dim blnFlg As Boolean = False
        Dim bln1xBelowFlg As Boolean = False
        Dim dtbRegulation As New RegulationDataTableDataTable
        Dim drRegulation As RegulationDataTableRow
        Dim strJudge As String = String.Empty
        Dim strCheckType As String = String.Empty
        Dim subNodeList As XmlNodeList
        Dim subSecNodeList As XmlNodeList
        Dim xmlSubElement As XmlNode
        Dim ns As XmlNamespaceManager
        Dim objDB As SQLiteDBHelper = Nothing
        Dim strNameSpace As String = String.Empty
        Dim xmlDoc As New XmlDocument
        Dim intCount As Integer = 0
        Try
            ' DBオブジェクトを生成する
            objDB = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            ' SQLiteDBオブジェクトを生成する
            objDB.subOpenDB()
            xmlDoc.Load(strXmlPath)
            subNodeList = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' The namespace comes from the xmlns attribute of the first C_TAB_MAIN element. XPath
            ' 1.0 cannot match default-namespace elements without a prefix, so "ns" is bound to
            ' that namespace for every query below.
            strNameSpace = subNodeList(0).Attributes(C_TAB_XMLNS).Value

            ns = New XmlNamespaceManager(xmlDoc.NameTable)
            ns.AddNamespace("ns", strNameSpace)

            subNodeList = xmlDoc.SelectNodes("//ns:Product", ns)

            ' Only the first Product element is read; if there are others, they do not affect the
            ' result.
            subSecNodeList = subNodeList(0).SelectNodes("ns:SubstanceGroup", ns)

            ' 閾値情報を取得する
            For Each subSecElement As XmlElement In subSecNodeList
                drRegulation = dtbRegulation.NewRegulationDataTableRow
                ' Each group is judged by the C_TAB_ABOVELEVEL attribute of its first Threshold
                ' child.
                xmlSubElement = subSecElement.SelectNodes("ns:Threshold", ns)(0)
                strCheckType = xmlSubElement.Attributes(C_TAB_ABOVELEVEL).Value
                ' The first C_VALUE_TRUE stops the scan with "Y". Otherwise, "N" requires every
                ' group to carry C_VALUE_FALSE. For example, three groups with false, false and
                ' another value give a count of 2, not 3, so the result is empty. With no groups
                ' at all, 0 equals 0 and the result is "N".
                If C_VALUE_TRUE.Equals(strCheckType) Then
                    bln1xBelowFlg = True
                    Exit For
                ElseIf C_VALUE_FALSE.Equals(strCheckType) Then
                    intCount = intCount + 1
                End If
            Next

            If bln1xBelowFlg Then
                strJudge = "Y"
            ElseIf subSecNodeList.Count = intCount Then
                strJudge = "N"
            Else
                strJudge = String.Empty
            End If

        Catch ex As Exception
            ' Errors are not turned into a return value here; they go back to the caller, after
            ' Finally closes the database.
            Throw ex
        Finally
            If objDB IsNot Nothing Then
                objDB.subCloseDB()
            End If
        End Try

        funcstrJudgeYN = strJudge
    End Function

#End Region

#End Region

End Class
