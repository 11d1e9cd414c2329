' Reads ingredient data from an XML document into a flat table, and converts a tab-separated
' survey file into client, publisher and product data. Option Strict Off allows untyped values
' from ArrayList items and data rows to be assigned without explicit casts.
' funcblnGetXmlElementData walks class, part, material and substance elements plus regulation
' entries. It keeps one row buffer whose fields each level overwrites, and adds a copy of it at
' the deepest level reached. Names, CAS numbers and regulation display strings come from lookup
' tables loaded lazily from a SQLite database that stays open for the walk. funcblnJGPSSIConvert
' validates the file header, fills the client and publisher structures, and passes the remaining
' lines to two further routines in a fixed order.
Option Strict Off

Imports System.IO
Imports System.Xml

Partial Public Class CommonXMLFileIAA
    ''' <summary>
    '''1.標準資材・一般製品資材票のXMLファイルドキュメントから、データを取得し、IngredientInfoのデータテーブルを返す
    '''(新フォーマット用　【方針１－１】)
    '''(2013/06/08 追加)
    ''' </summary>
    ''' <param name="xmlDoc">データを取得する、XMLファイルドキュメント</param>
    ''' <param name="dtbEle">データを設定される、IngredientInfoのデータテーブル</param>
    ''' <returns>True：データを取得完了<br></br>False：データを取得失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnGetXmlElementData(ByVal xmlDoc As XmlDocument,
                                              ByRef dtbEle As CommonDataSet.IngredientInfoDataTableDataTable,
                                              ByRef strMsg As String) As Boolean

        ' Logged at entry; the matching end entry in Finally records blnAllEndFlg, so it shows
        ' False whenever the function left before the merge.
        CommonLog.Loggers.Out.Info("funcblnGetXmlElementData(XmlDocument,DataTable,String) start")

        'xmlドキュメントのXmlNode
        'ノードリスト
        Dim xmlNodeList, xmlNodeP, xmlNodeQ As XmlNodeList

        ' Reset per substance and set when a regulation entry with law ID EU02 or EU01 is met;
        ' once both are True the regulation loop ends early.
        Dim blnRetELV As Boolean = False           'ELV Inapplicabilityの取得可否
        Dim blnRetRoHS As Boolean = False          'RoHS Inapplicabilityの取得可否
        ' Row buffer for one class element; it is never added itself. Each
        ' Rows.Add(reDataRow.ItemArray) adds a new row holding a copy of its current values, so
        ' fields set at an outer level repeat on every row produced beneath it.
        Dim reDataRow As CommonDataSet.IngredientInfoDataTableRow
        Dim aryrowFindRows, aryrowSelectRows As DataRow()

        '標準資材・一般製品資材票のデータテーブル
        Dim dtbRet As New CommonDataSet.IngredientInfoDataTableDataTable

        ' Lookup tables filled from SQLite on first use and reused for the rest of the call. An
        ' empty table counts as not yet loaded, and if the query still returns no rows the
        ' function stops with AE10007.
        Dim dtbConMAT As New DataTable

        Dim dtbUseList As New DataTable
        Dim dtbMATLST As New DataTable
        Dim dtbSubstance As New DataTable
        Dim dtbCONCAS As New DataTable

        ' Counters run across the whole document rather than restarting per parent, so NewClassNo,
        ' NewPartsNo and NewQualiNo number items 1, 2, 3 in document order.
        Dim intClassMax As Integer
        Dim intPartMax As Integer
        Dim intMaterialMax As Integer

        Dim xmlNodePRTJOI As XmlNodeList
        Dim xmlNodePart As XmlNodeList
        Dim xmlNodeMat, xmlNodeMaterial, xmlNodeReg, xmlNodeMaterialL As XmlNodeList
        Dim xmlNodeChemJ3k, xmlNodeChem As XmlNodeList

        Dim sqlDBHelper As SQLiteDBHelper = Nothing

        Dim strMATID As String = String.Empty
        Dim strCLSID As String = String.Empty

        Dim strUse As String = String.Empty
        Dim strLawID As String = String.Empty


        Dim strCOMP_BOM_ID As String = String.Empty
        Dim strJAMP_CAS_NO As String = String.Empty


        ' Holds the prefix attribute of the mass value; it selects the unit in the Select Case
        ' below.
        Dim strWT As String = String.Empty
        Dim strWT_PREFIX As String = String.Empty

        Dim strWTU As String = String.Empty
        ' Becomes True only after the merge into dtbEle and is used only for the end log entry;
        ' the return value comes from the Return statements.
        Dim blnAllEndFlg As Boolean = False

        Try

            'システムマトリックスのXMLファイルドキュメントのドキュメント要素
            xmlNodeList = xmlDoc.DocumentElement.GetElementsByTagName(C_CLASS_027)

            ' With no matching class elements the database is never opened, and an empty table is
            ' merged, so the call still returns True.
            If xmlNodeList.Count > 0 Then
                ' Opened once before the walk; Finally closes it, including on every early Return
                ' False from a failed lookup load.
                sqlDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                sqlDBHelper.subOpenDB()
                For Each Element As XmlElement In xmlNodeList

                    '建機Noごとに、１行をデータテーブルに設定
                    reDataRow = dtbRet.NewIngredientInfoDataTableRow

                    ' Scratch strings are reset for each class element.
                    strCOMP_BOM_ID = String.Empty
                    strJAMP_CAS_NO = String.Empty

                    strWT = String.Empty
                    strWTU = String.Empty

                    strMATID = String.Empty
                    strCLSID = String.Empty


                    ' GetElementsByTagName searches descendants at any depth, so the Count = 1
                    ' test also counts matches inside nested elements. Zero or several matches
                    ' leave this level's fields unset for the row.
                    xmlNodeMat = Element.GetElementsByTagName(C_SUB_CLASS_027)

                    If xmlNodeMat.Count = 1 Then
                        xmlNodeP = CType(xmlNodeMat(0), XmlElement).GetElementsByTagName(C_PROPERTY_055)
                        If xmlNodeP.Count = 1 Then

                            ' Each property value is taken from the second child node of the
                            ' property element (FirstChild.NextSibling). A property with fewer
                            ' than two child nodes raises an exception, which the Catch turns into
                            ' AE10007.
                            reDataRow.階層名称 = xmlNodeP(0).FirstChild.NextSibling.InnerText

                        End If

                        xmlNodeP = CType(xmlNodeMat(0), XmlElement).GetElementsByTagName(C_PROPERTY_057)
                        If xmlNodeP.Count = 1 Then

                            reDataRow.階層員数 = xmlNodeP(0).FirstChild.NextSibling.InnerText

                            ' Trims a zero fractional part. For example, '2.00' splits into '2'
                            ' and '00'; CInt('00') is 0, so the value becomes '2'. '2.50' keeps
                            ' its fraction because CInt('50') is 50.
                            If IsNumeric(reDataRow.階層員数) Then
                                If reDataRow.階層員数.Contains(".") Then
                                    Dim strZero As String = String.Empty
                                    strZero = reDataRow.階層員数.Split(".")(1)
                                    If CInt(strZero) = 0 Then
                                        reDataRow.階層員数 = reDataRow.階層員数.Split(".")(0)
                                    End If
                                End If
                            End If

                        End If

                    End If

                    ' Assigned even when the sub-element was missing, so every class element uses
                    ' up one number.
                    intClassMax += 1
                    reDataRow.NewClassNo = intClassMax

                    ' A class without part elements still yields one row carrying only class
                    ' fields (Else branch near the end of the class loop).
                    xmlNodePart = Element.GetElementsByTagName(C_CLASS_028)

                    If xmlNodePart.Count > 0 Then

                        For Each ElementP As XmlElement In xmlNodePart

                            ' Part fields are cleared for each part because reDataRow still holds
                            ' the previous part's values.
                            reDataRow.部品員数 = String.Empty
                            reDataRow.部品名称 = String.Empty
                            xmlNodeMaterial = ElementP.GetElementsByTagName(C_SUB_CLASS_028)

                            If xmlNodeMaterial.Count = 1 Then
                                xmlNodeP = CType(xmlNodeMaterial(0), XmlElement).GetElementsByTagName(C_PROPERTY_059)
                                If xmlNodeP.Count = 1 Then

                                    reDataRow.部品名称 = xmlNodeP(0).FirstChild.NextSibling.InnerText

                                End If

                                xmlNodeP = CType(xmlNodeMaterial(0), XmlElement).GetElementsByTagName(C_PROPERTY_185)
                                If xmlNodeP.Count = 1 Then

                                    ' Same zero-fraction trimming as for 階層員数.
                                    reDataRow.部品員数 = xmlNodeP(0).FirstChild.NextSibling.InnerText

                                    If IsNumeric(reDataRow.部品員数) Then
                                        If reDataRow.部品員数.Contains(".") Then
                                            Dim strZero As String = String.Empty
                                            strZero = reDataRow.部品員数.Split(".")(1)
                                            If CInt(strZero) = 0 Then
                                                reDataRow.部品員数 = reDataRow.部品員数.Split(".")(0)
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                            ' Counted whether or not the part sub-element was found.
                            intPartMax += 1
                            reDataRow.NewPartsNo = intPartMax

                            xmlNodePRTJOI = ElementP.GetElementsByTagName(C_CLASS_029)

                            If xmlNodePRTJOI.Count > 0 Then

                                '部品詳細情報の複数リストから材質詳細情報を取得します
                                For Each ElementPRTJOI As XmlElement In xmlNodePRTJOI

                                    ' Material fields are cleared before each material so values
                                    ' from the previous material of this part do not reach its
                                    ' rows.
                                    reDataRow.材質コメント = String.Empty

                                    reDataRow.材質質量 = String.Empty
                                    reDataRow.材質単位 = String.Empty

                                    reDataRow.材質公的規格 = String.Empty
                                    reDataRow.材質用途 = String.Empty

                                    reDataRow.材質分類ID = String.Empty
                                    reDataRow.材質分類記号 = String.Empty
                                    reDataRow.材質名称 = String.Empty

                                    strMATID = String.Empty
                                    strCLSID = String.Empty

                                    xmlNodeMaterialL = ElementPRTJOI.GetElementsByTagName(C_SUB_CLASS_029)

                                    If xmlNodeMaterialL.Count = 1 Then
                                        xmlNodeP = CType(xmlNodeMaterialL(0), XmlElement).GetElementsByTagName(C_PROPERTY_187)
                                        If xmlNodeP.Count = 1 Then
                                            strMATID = xmlNodeP(0).FirstChild.NextSibling.InnerText
                                        End If

                                        xmlNodeP = CType(xmlNodeMaterialL(0), XmlElement).GetElementsByTagName(C_PROPERTY_189)
                                        If xmlNodeP.Count = 1 Then
                                            strCLSID = xmlNodeP(0).FirstChild.NextSibling.InnerText
                                        End If

                                        ' The lookup runs only when both the material ID and the
                                        ' class ID were read; otherwise the lookup-driven fields
                                        ' stay empty and no warning is recorded.
                                        If String.IsNullOrEmpty(strMATID) = False AndAlso
                                            String.IsNullOrEmpty(strCLSID) = False Then
                                            ' Loaded lazily on first need; an empty result ends
                                            ' the call with AE10007.
                                            If dtbConMAT.Rows.Count <= 0 Then
                                                sqlDBHelper.subExecuteDataTable(C_CONMAT_SQL, Nothing, dtbConMAT)
                                                If dtbConMAT.Rows.Count <= 0 Then
                                                    strMsg = "AE10007"
                                                    Return False
                                                End If
                                            End If
                                            ' Only the first matching conversion row for this
                                            ' material and class pair is used.
                                            aryrowFindRows = dtbConMAT.Select("JAMP_MATERIAL_ID ='" & strMATID & "' AND " &
                                                                            "JAMP_CLASS_ID ='" & strCLSID & "'")
                                            '品質マテ用途、材質分類ID, 材質分類記号をデータセットに設定します
                                            If aryrowFindRows.Length > 0 Then
                                                ' 材質用途 and 材質分類ID both receive the C_MATERIAL_ID
                                                ' column and 材質分類記号 the C_CLASS_ID column; these two
                                                ' values then key the dtbMATLST lookup.
                                                reDataRow.材質用途 = aryrowFindRows(0)(C_MATERIAL_ID).ToString
                                                reDataRow.材質分類ID = aryrowFindRows(0)(C_MATERIAL_ID).ToString
                                                reDataRow.材質分類記号 = aryrowFindRows(0)(C_CLASS_ID).ToString
                                                If dtbMATLST.Rows.Count <= 0 Then
                                                    sqlDBHelper.subExecuteDataTable(C_MATLST_SQL, Nothing, dtbMATLST)
                                                    If dtbMATLST.Rows.Count <= 0 Then
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If

                                                '品質マテ用途、材質分類ID, 材質分類記号から該当する行を取得します
                                                aryrowSelectRows = dtbMATLST.Select("MATERIAL_ID = '" & reDataRow.材質分類ID & "' AND " &
                                                                     "CLASS_ID = '" & reDataRow.材質分類記号 & "'")

                                                '品質マテ情報が確認できた場合
                                                If aryrowSelectRows.Length > 0 Then
                                                    ' The name column follows CommonUtils.P_strLanName;
                                                    ' any value other than the three languages leaves
                                                    ' 材質名称 as cleared above.
                                                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                                                        reDataRow.材質名称 = aryrowSelectRows(0)(C_MATERIAL_NMC).ToString
                                                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                                        reDataRow.材質名称 = aryrowSelectRows(0)(C_MATERIAL_NMJ).ToString
                                                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                                        reDataRow.材質名称 = aryrowSelectRows(0)(C_MATERIAL_NME).ToString
                                                    End If
                                                Else
                                                    ' The warning row number dtbRet.Rows.Count + 1 is
                                                    ' the number the row being built will get when
                                                    ' added, e.g. 4 when three rows already exist.
                                                    reDataRow.材質名称 = String.Empty
                                                    'エラー情報を取得する
                                                    subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_QUALITYMATERIAL, "AW10004", C_CONNM_QMNM, "", -1, -1, "")
                                                End If

                                            Else
                                                'エラー情報を取得する
                                                subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_QUALITYMATERIAL, "AW10004", C_CONNM_QMUSE, "", -1, -1, "")
                                                ' With no conversion row, three warnings are
                                                ' recorded against the same row number, for use,
                                                ' class and name.
                                                subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_QUALITYMATERIAL, "AW10005", C_CONNM_QMCL, "", -1, -1, "")
                                                subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_QUALITYMATERIAL, "AW10004", C_CONNM_QMNM, "", -1, -1, "")
                                            End If
                                        End If

                                        ' When this property is absent, 材質公的規格 is explicitly
                                        ' emptied.
                                        xmlNodeP = CType(xmlNodeMaterialL(0), XmlElement).GetElementsByTagName(C_PROPERTY_190)
                                        If xmlNodeP.Count = 1 Then
                                            reDataRow.材質公的規格 = xmlNodeP(0).FirstChild.NextSibling.InnerText
                                        Else
                                            reDataRow.材質公的規格 = String.Empty
                                        End If


                                        ' Mass and unit are written only when this property
                                        ' exists; otherwise both stay empty from the reset above.
                                        xmlNodeP = CType(xmlNodeMaterialL(0), XmlElement).GetElementsByTagName(C_PROPERTY_128)
                                        If xmlNodeP.Count = 1 Then
                                            strWT = xmlNodeP(0).FirstChild.NextSibling.InnerText
                                            ' A missing prefix attribute means grams; the prefix
                                            ' is forced empty so the Select Case takes the
                                            ' empty-string branch.
                                            If xmlNodeP(0).FirstChild.NextSibling.Attributes(C_PREFIX) Is Nothing Then
                                                strWTU = "g"
                                                strWT_PREFIX = String.Empty
                                            Else
                                                strWT_PREFIX = xmlNodeP(0).FirstChild.NextSibling.Attributes(C_PREFIX).InnerText
                                            End If

                                            '単位を判定する
                                            Select Case strWT_PREFIX
                                                ' A prefix matching none of these cases leaves strWT
                                                ' as the raw text and strWTU at whatever it held
                                                ' before.
                                                Case "k" '単位はkの場合、kgとする
                                                    strWTU = C_MASSUNIT_KG
                                                Case "m" '単位はmの場合、mgとする
                                                    strWTU = "mg"
                                                Case "" '単位は空の場合、gとする
                                                    strWTU = "g"
                                                ' A micro prefix records AW10002 and converts to
                                                ' milligrams: a raw 1500 becomes 1500 × 0.001 = 1.5,
                                                ' formatted with C_DEC_FORMAT. Non-numeric text
                                                ' makes CDec throw and the call fails with AE10007.
                                                Case C_MICRO '単位はμの場合、 μgをmgに変換する
                                                    'エラー情報を取得する
                                                    subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_QUALITYMATERIAL, "AW10002", C_CONNM_QMUNIT, "", -1, -1, "")
                                                    strWTU = "mg"
                                                    strWT = (CDec(xmlNodeP(0).FirstChild.NextSibling.InnerText) * 0.001D).ToString(C_DEC_FORMAT)
                                            End Select

                                            reDataRow.材質質量 = strWT
                                            reDataRow.材質単位 = strWTU

                                        End If

                                        xmlNodeP = CType(xmlNodeMaterialL(0), XmlElement).GetElementsByTagName(C_PROPERTY_296)
                                        If xmlNodeP.Count = 1 Then
                                            reDataRow.材質コメント = xmlNodeP(0).FirstChild.NextSibling.InnerText
                                        End If

                                    End If

                                    ' Counted whether or not the material sub-element was found.
                                    intMaterialMax += 1
                                    reDataRow.NewQualiNo = intMaterialMax

                                    ' A material without substance elements still yields one row,
                                    ' with the substance fields cleared in the Else branch.
                                    xmlNodeChemJ3k = ElementPRTJOI.GetElementsByTagName(C_CLASS_030)

                                    If xmlNodeChemJ3k.Count > 0 Then


                                        For Each ElementChemJ3k As XmlElement In xmlNodeChemJ3k
                                            ' Substance fields are cleared before each substance
                                            ' so the previous substance's values do not carry into
                                            ' this row.
                                            reDataRow.物質コメント = String.Empty

                                            reDataRow.含有率 = String.Empty

                                            reDataRow.CAS番号 = String.Empty

                                            reDataRow.物質群 = String.Empty

                                            reDataRow.ELV_Inapplicability = String.Empty
                                            reDataRow.RoHS_Inapplicability = String.Empty

                                            xmlNodeChem = ElementChemJ3k.GetElementsByTagName(C_SUB_CLASS_030)

                                            ' Flags and IDs reset per substance so regulation
                                            ' detection and the CAS lookup start fresh.
                                            blnRetELV = False
                                            blnRetRoHS = False
                                            strCOMP_BOM_ID = String.Empty
                                            strJAMP_CAS_NO = String.Empty
                                            If xmlNodeChem.Count = 1 Then
                                                xmlNodeP = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_071)
                                                If xmlNodeP.Count = 1 Then

                                                    strCOMP_BOM_ID = xmlNodeP(0).FirstChild.NextSibling.InnerText

                                                End If
                                                xmlNodeP = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_070)
                                                If xmlNodeP.Count = 1 Then

                                                    strJAMP_CAS_NO = xmlNodeP(0).FirstChild.NextSibling.InnerText

                                                End If
                                                ' With no C_PROPERTY_071 value the conversion lookup
                                                ' is skipped: CAS番号 becomes empty and 物質群 takes the
                                                ' C_PROPERTY_070 text directly.
                                                If String.IsNullOrEmpty(strCOMP_BOM_ID) Then
                                                    reDataRow.CAS番号 = strCOMP_BOM_ID
                                                    reDataRow.物質群 = strJAMP_CAS_NO
                                                Else
                                                    If dtbCONCAS.Rows.Count <= 0 Then
                                                        sqlDBHelper.subExecuteDataTable(C_CONCAS_SQL, Nothing, dtbCONCAS)
                                                        If dtbCONCAS.Rows.Count <= 0 Then
                                                            strMsg = "AE10007"
                                                            Return False
                                                        End If
                                                    End If
                                                    ' Maps the value through dtbCONCAS; the converted
                                                    ' C_NEWCAS_NO becomes CAS番号 and is the key into
                                                    ' dtbSubstance for the group name.
                                                    aryrowFindRows = dtbCONCAS.Select("JAMP_CAS_NO ='" & strCOMP_BOM_ID & "'")
                                                    If aryrowFindRows.Length > 0 Then
                                                        reDataRow.CAS番号 = aryrowFindRows(0)(C_NEWCAS_NO).ToString
                                                        If dtbSubstance.Rows.Count <= 0 Then
                                                            sqlDBHelper.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                                                            If dtbSubstance.Rows.Count <= 0 Then
                                                                strMsg = "AE10007"
                                                                Return False
                                                            End If
                                                        End If
                                                        aryrowSelectRows = dtbSubstance.Select("CHEMICAL_CD ='" & aryrowFindRows(0)(C_NEWCAS_NO).ToString & "'")
                                                        If aryrowSelectRows.Length > 0 Then
                                                            If CommonUtils.P_strLanName.Equals("Chinese") Then
                                                                reDataRow.物質群 = aryrowSelectRows(0)(C_SUBSTANCE_NMC).ToString
                                                            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                                                reDataRow.物質群 = aryrowSelectRows(0)(C_SUBSTANCE_NMJ).ToString
                                                            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                                                reDataRow.物質群 = aryrowSelectRows(0)(C_SUBSTANCE_NME).ToString
                                                            End If
                                                        Else
                                                            ' Code not found in dtbSubstance: the C_PROPERTY_070
                                                            ' text is used as the group.
                                                            reDataRow.物質群 = strJAMP_CAS_NO
                                                        End If
                                                    Else
                                                        ' No conversion row: both raw values are kept as
                                                        ' read.
                                                        reDataRow.CAS番号 = strCOMP_BOM_ID
                                                        reDataRow.物質群 = strJAMP_CAS_NO
                                                    End If
                                                End If

                                                xmlNodeP = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_131)
                                                If xmlNodeP.Count = 1 Then
                                                    ' Scaled by 0.0001 before formatting, e.g. 2500
                                                    ' becomes 0.25. Non-numeric text makes CDec throw
                                                    ' and the whole call fails with AE10007.
                                                    reDataRow.含有率 = (CDec(xmlNodeP(0).FirstChild.NextSibling.InnerText) * 0.0001D).ToString(C_DEC_FORMAT)
                                                End If

                                                xmlNodeP = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_191)
                                                If xmlNodeP.Count = 1 Then
                                                    reDataRow.物質コメント = xmlNodeP(0).FirstChild.NextSibling.InnerText
                                                End If

                                            End If


                                            ' Regulation entries under this substance decide the
                                            ' ELV and RoHS columns; the row is added only after
                                            ' this loop.
                                            xmlNodeReg = ElementChemJ3k.GetElementsByTagName(C_CLASS_031)

                                            If xmlNodeReg.Count > 0 Then
                                                For Each ElementReg As XmlElement In xmlNodeReg
                                                    strLawID = String.Empty
                                                    xmlNodeChem = ElementReg.GetElementsByTagName(C_SUB_CLASS_031)

                                                    If xmlNodeChem.Count = 1 Then

                                                        'Law 規制名：EU(C_PROPERTY_192)
                                                        xmlNodeP = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_192)
                                                        If xmlNodeP.Count = 1 Then

                                                            strLawID = xmlNodeP(0).FirstChild.NextSibling.InnerText

                                                            ' EU02 fills ELV_Inapplicability from dtbUseList
                                                            ' rows of regulation type P_strRegulation_Type_03.
                                                            ' The flag is set even when no use property follows.
                                                            If "EU02".Equals(strLawID) Then

                                                                blnRetELV = True

                                                                xmlNodeQ = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_195)
                                                                If xmlNodeQ.Count > 0 Then
                                                                    ' dtbUseList is shared by the EU02 and EU01 branches
                                                                    ' and loaded at most once per call.
                                                                    If dtbUseList.Rows.Count <= 0 Then
                                                                        sqlDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)
                                                                        If dtbUseList.Rows.Count <= 0 Then
                                                                            strMsg = "AE10007"
                                                                            Return False
                                                                        End If
                                                                    End If
                                                                    ' Only the first C_PROPERTY_195 match is read,
                                                                    ' although any count above zero enters this branch.
                                                                    strUse = xmlNodeQ(0).FirstChild.NextSibling.InnerText

                                                                    '使用したUseIDにより、用途略称を取得します
                                                                    aryrowSelectRows = dtbUseList.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 & "' AND " &
                                                                                                             "USE_ID = '" & strUse & "'")

                                                                    If aryrowSelectRows.Length > 0 Then
                                                                        reDataRow.ELV_Inapplicability = aryrowSelectRows(0)(C_DISPLAY_STRING).ToString
                                                                    Else
                                                                        ' An unmatched use ID records AW10006 and leaves the
                                                                        ' column as it was.
                                                                        subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_LAWHEADER, "AW10006", C_CONNM_LR03, String.Empty, -1, -1, "")
                                                                    End If
                                                                End If

                                                            End If

                                                            ' Mirrors the EU02 branch, but fills
                                                            ' RoHS_Inapplicability using
                                                            ' P_strRegulation_Type_04.
                                                            If "EU01".Equals(strLawID) Then

                                                                blnRetRoHS = True

                                                                xmlNodeQ = CType(xmlNodeChem(0), XmlElement).GetElementsByTagName(C_PROPERTY_195)
                                                                If xmlNodeQ.Count > 0 Then
                                                                    If dtbUseList.Rows.Count <= 0 Then
                                                                        sqlDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)
                                                                        If dtbUseList.Rows.Count <= 0 Then
                                                                            strMsg = "AE10007"
                                                                            Return False
                                                                        End If
                                                                    End If

                                                                    strUse = xmlNodeQ(0).FirstChild.NextSibling.InnerText

                                                                    '使用したUseIDにより、用途略称を取得します
                                                                    aryrowSelectRows = dtbUseList.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 & "' AND " &
                                                                                                             "USE_ID = '" & strUse & "'")

                                                                    If aryrowSelectRows.Length > 0 Then
                                                                        reDataRow.RoHS_Inapplicability = aryrowSelectRows(0)(C_DISPLAY_STRING).ToString
                                                                    Else
                                                                        subSetErrInfo((dtbRet.Rows.Count + 1).ToString, C_FORM_NM_IAB01, C_CONNM_LAWHEADER, "AW10006", C_CONNM_LR04, String.Empty, -1, -1, "")
                                                                    End If
                                                                End If

                                                            End If

                                                            ' After both law IDs have been seen for this
                                                            ' substance, later regulation entries are skipped;
                                                            ' until then a repeated law ID is processed again.
                                                            If blnRetRoHS = True AndAlso
                                                                blnRetELV = True Then
                                                                Exit For
                                                            End If

                                                        End If
                                                    End If
                                                Next
                                            End If

                                            'xmlNodeList.Item(i)から、材質用データをデータテーブルに追加します
                                            dtbRet.Rows.Add(reDataRow.ItemArray)
                                        Next

                                    Else
                                        ' No substances: the substance columns are emptied and one
                                        ' row is added for this material.
                                        reDataRow.物質コメント = String.Empty
                                        reDataRow.含有率 = String.Empty
                                        reDataRow.CAS番号 = String.Empty
                                        reDataRow.物質群 = String.Empty
                                        reDataRow.ELV_Inapplicability = String.Empty
                                        reDataRow.RoHS_Inapplicability = String.Empty

                                        'xmlNodeList.Item(i)から、材質用データをデータテーブルに追加します
                                        dtbRet.Rows.Add(reDataRow.ItemArray)
                                    End If

                                Next 'XmlNodeList材質詳細情報

                            Else
                                ' No materials: the material columns are cleared and one row is
                                ' added for this part.
                                reDataRow.材質コメント = String.Empty
                                reDataRow.材質質量 = String.Empty
                                reDataRow.材質単位 = String.Empty

                                reDataRow.材質公的規格 = String.Empty
                                reDataRow.材質用途 = String.Empty
                                reDataRow.材質分類ID = String.Empty
                                reDataRow.材質分類記号 = String.Empty
                                reDataRow.材質名称 = String.Empty

                                'xmlNodeList.Item(i)から、材質用データをデータテーブルに追加します
                                dtbRet.Rows.Add(reDataRow.ItemArray)
                            End If

                        Next ' XmlNodeList部品詳細情報

                    Else
                        ' No parts: one row is added for this class, with the part fields emptied.
                        reDataRow.部品員数 = String.Empty
                        reDataRow.部品名称 = String.Empty
                        'xmlNodeList.Item(i)から、材質用データをデータテーブルに追加します
                        dtbRet.Rows.Add(reDataRow.ItemArray)

                    End If

                Next 'XmlNodeList建機抜粋部品詳細情報
            End If
            ' AcceptChanges marks the collected rows Unchanged before Merge. With preserveChanges
            ' True and MissingSchemaAction.Ignore, columns that dtbEle lacks are dropped, and rows
            ' are matched by primary key if dtbEle has one.
            dtbRet.AcceptChanges()
            dtbEle.Merge(dtbRet, True, MissingSchemaAction.Ignore)


            '取得完了
            blnAllEndFlg = True

        Catch ex As Exception

            'ログ「{0}.{1} ERROR」
            CommonLog.Loggers.Out.Error(ex.ToString())

            ' Any exception is logged, stored in CommonUtils.errorContent, and reported as
            ' AE10007.
            CommonUtils.errorContent = ex
            strMsg = "AE10007"
            Return False

        Finally

            ' sqlDBHelper is still Nothing when there were no class elements, hence the guard.
            If Not sqlDBHelper Is Nothing Then
                sqlDBHelper.subCloseDB()
            End If

            CommonLog.Loggers.Out.Info("funcblnGetXmlElementData(XmlDocument,DataTable,String) end Return =" & blnAllEndFlg)

        End Try

        ' Reached only when the Try finished without a Return; every failure path has already
        ' returned False.
        Return True

    End Function

    ''' <summary>
    '''JGPIDO_XXX.zipファイルを変換する
    ''' </summary>
    ''' <param name="strXmlPath">ファイルパス</param>
    ''' <param name="struClientData">依頼者情報</param>
    ''' <param name="struPublisherData">発行者情報</param>
    ''' <param name="dtbProductData">製品抜粋情報</param>
    ''' <param name="dtbErrRtn">エラー情報</param>
    ''' <param name="strErrMsg">エラーIDを返す</param>
    ''' <returns>True:Error情報を取得する<br></br>
    ''' False:Error情報を取得しない</returns>
    ''' <remarks>
    '''1.JGPSSI XXXファイルを読み込み、依頼者情報、発行者情報、製品抜粋情報を取得する
    '''2.エラー内容はエラー情報を入る
    ''' </remarks>
    Public Shared Function funcblnJGPSSIConvert(ByVal strXmlPath As String,
                                             ByRef struClientData As CommonXMLFileIAA.struClientInfo,
                                             ByRef struPublisherData As CommonXMLFileIAA.struPublisherInfo,
                                             ByRef dtbProductData As CommonDataSet.ProductDataTableDataTable,
                                             ByRef dtbErrRtn As CommonDataSet.ErrorDataTableDataTable,
                                             ByRef strErrMsg As String) As Boolean

        ' Logged at entry; the end entry in Finally records blnRet.
        CommonLog.Loggers.Out.Info("funcblnJGPSSIConvert(String,struClientInfo,struPublisherInfo,DataTable,DataTable,String) start")

        ' One reader serves both the header scan and the body read. The body read starts where the
        ' header loop stopped, so the two loops must stay in this order.
        Dim srMainReader As StreamReader = Nothing              'メインデータ取得用

        ' Accumulates the tab-split fields of every header line read, not just the last one.
        Dim arylstHead As New ArrayList                             'ヘッダデータ内容リスト
        ' Each line after the header becomes one string array of its tab-separated fields.
        Dim lstlstData As New List(Of String())                 '詳細データ内容リスト
        Dim blnRet As Boolean
        Dim dtbXmlInfo As New CommonDataSet.RegulationDataTableDataTable

        blnRet = False

        With New CommonFileIo                       'ファイル情報クラス

            Dim enc As Text.Encoding = Nothing

            Try

                'JGPファイル（.jgp4）以外の場合、エラー情報を取得し、False(変換失敗)を返す
                If Path.GetExtension(strXmlPath) <> C_EXTENSION_JGP4 Then
                    ' Path.GetExtension returns the extension with its leading period, and that
                    ' result is compared with C_EXTENSION_JGP4 as is.
                    strErrMsg = "AE10009"
                    Return False
                End If

                'ヘッダファイルの読み込み
                enc = funcencodingGetFileEncoding(strXmlPath)
                ' The encoding returned by funcencodingGetFileEncoding for this path is used for
                ' every line read.
                srMainReader = New StreamReader(strXmlPath, enc)

                ' Stops when element 0 of arylstHead equals C_LINECODE_100. Because fields
                ' accumulate, element 0 is always the first field of the first line read; if it
                ' does not match, the whole file is consumed here and the body list stays empty.
                Do While srMainReader.EndOfStream = False

                    '1行読み込み
                    arylstHead.AddRange(srMainReader.ReadLine.Split(vbTab))

                    'レコード識別コード（10行目）リストレコードを頭出し
                    If arylstHead.Count > 0 AndAlso
                        C_LINECODE_100.Equals(arylstHead(0)) Then
                        Exit Do
                    End If

                Loop
                ''レコード識別10000行があります, 抜粋ヘッダー情報が10010行からあります

                'ヘッダー内容のチェック
                'JGPSSI行と一致するかいなか
                If arylstHead.Count > 2 Then
                    'バージョン
                    If Not String.IsNullOrEmpty(arylstHead(2)) AndAlso
                        CStr(arylstHead(2)).Length = 4 AndAlso
                        C_JGPSSI_VERSION_XX.Equals(CStr(arylstHead(2)).Substring(0, 2)) Then
                        'OK
                    Else
                        ' Reached when element 2 is empty, is not four characters long, or does
                        ' not start with the two characters of C_JGPSSI_VERSION_XX.
                        strErrMsg = "AE10011"
                        Return False
                    End If

                Else
                    ' Fewer than three header fields means the version cannot be checked.
                    strErrMsg = "AE10010"
                    Return False
                End If

                '登録区分（4行目）
                If Not "0".Equals(arylstHead(1)) AndAlso
                    Not "2".Equals(arylstHead(1)) AndAlso
                    Not "1".Equals(arylstHead(1)) Then
                    ' Element 1 must be exactly '0', '1' or '2'; any other value is rejected with
                    ' AE10012.
                    strErrMsg = "AE10012"
                    Return False
                End If

                With struClientData

                    ' Set to '1' before either field is checked, so it is set even when both
                    ' fields are missing.
                    .依頼者情報入力フラグ = "1"
                    '依頼者やり取り票番号（7行目）
                    If arylstHead.Count > 3 Then
                        ' A missing field is not fatal: it records an AW10007 warning with row '-'
                        ' and conversion continues.
                        .整理番号 = CStr(arylstHead(3))
                    Else
                        'エラー情報を取得する
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_LBLCONNM_REFERENCENO, "AW10007", String.Empty, C_CONNM_C_REFERENCENO, -1, -1, "")
                    End If

                    '依頼年月日（8行目）
                    If arylstHead.Count > 4 Then
                        ' The date in element 4 is reformatted by P_FuncDateFormat using the Slash
                        ' and ShortLine date types.
                        .依頼日 = CommonUtils.P_FuncDateFormat(CStr(arylstHead(4)), ComCConstIAA.enmDateType.Slash, ComCConstIAA.enmDateType.ShortLine)
                    Else
                        'エラー情報を取得する
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_LBLCONNM_REQUESTDATE, "AW10007", String.Empty, C_CONNM_REQUESTDATE, -1, -1, "")
                    End If

                End With

                With struPublisherData

                    '作成年月日（12行目）
                    If arylstHead.Count > 8 Then
                        ' Requires at least nine header fields, since the date is element 8.
                        .作成日 = CommonUtils.P_FuncDateFormat(CStr(arylstHead(8)), ComCConstIAA.enmDateType.Slash, ComCConstIAA.enmDateType.ShortLine)
                    Else
                        'エラー情報を取得する
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_CREATIONDATE, "AW10007", String.Empty, C_CONNM_P_CREATIONDATE, -1, -1, "")
                    End If

                End With

                'メインファイルの読み込み
                Do While srMainReader.EndOfStream = False
                    '1行読み込み
                    lstlstData.Add(srMainReader.ReadLine.Split(vbTab))

                Loop

                ''レコード識別コードの数字により、すべてのデータを設定
                If funcblnJGPSSIGetCliAndPub(lstlstData, struClientData, struPublisherData, strErrMsg) = False Then
                    ' Both routines receive the same body lines, in this order. A False from
                    ' either ends the conversion with whatever strErrMsg then holds.
                    Return False
                End If

                ''測定単位フラグの設定による製品抜粋項目のデータは取得する
                If funcblnJGPSSIGetDetail(lstlstData, struClientData, struPublisherData, dtbProductData, strErrMsg) = False Then
                    Return False
                End If

                ' dtbErrInfo is merged into dtbErrRtn only on this success path; on failure its
                ' contents are not passed back.
                dtbErrRtn.Merge(dtbErrInfo, True, MissingSchemaAction.Ignore)

                ' Set only after both parsing steps succeeded and the merge completed.
                blnRet = True

            Catch ex As Exception
                'ログ「{0}.{1} ERROR」
                CommonLog.Loggers.Out.Error(ex.ToString())

                ' Exceptions, including errors opening or reading the file, are logged, stored in
                ' CommonUtils.errorContent, and reported as AE10007.
                CommonUtils.errorContent = ex
                strErrMsg = "AE10007"
                Return False
            Finally

                ' The reader is still Nothing when the extension check returned before opening the
                ' file.
                If Not srMainReader Is Nothing Then
                    srMainReader.Close()
                End If

                ' Clear and Dispose run on every exit, including the early returns, so nothing
                ' placed in dtbErrInfo stays there after this call.
                dtbErrInfo.Clear()
                dtbErrInfo.Dispose()

                CommonLog.Loggers.Out.Info("funcblnJGPSSIConvert(String,struClientInfo,struPublisherInfo,DataTable,DataTable,String) end Return =" & blnRet)

            End Try

        End With
        ' True only when every check and both parsing steps succeeded.
        Return blnRet

    End Function


End Class
