' Reads a product composition XML file and flattens it into one ingredient row per substance,
' ready to merge into the caller's typed table. The function walks the first Product node's
' hierarchy parts, then their child parts, then each part's materials and each material's
' substances. It carries the values of every enclosing level on a single reused row and copies
' that row out once per substance. Codes found in the XML become display names through four SQLite
' lookup tables, each loaded at most once per call and only when first needed. Failures before the
' final merge return False with message code AE00198 and leave the caller's table untouched.
Imports System.Xml

Partial Public Class CommonXMLFileIAA

    ''' <summary>
    ''' 成分表データを取得
    ''' </summary>
    Public Shared Function funcblnGetElementInfo(ByVal strXmlPath As String,
                                                 ByRef dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable,
                                                 ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnGetElementInfo(strXmlPath,DataTable,String) start")
        ' Stays False unless every step up to and including the merge completes; it is what the
        ' final Return and the end log report.
        Dim blnElement As Boolean = False
        Dim nodeLsElementUseList As XmlNodeList
        Dim nodeLsSubstanceList As XmlNodeList
        Dim nodeLsProductList As XmlNodeList
        Dim nodeLsProductPart As XmlNodeList
        Dim drElement As CommonDataSet.IngredientInfoDataTableRow
        Dim dtbGetSub() As DataRow
        Dim dtbGetUse() As DataRow
        Dim dtbElementTemp As CommonDataSet.IngredientInfoDataTableDataTable
        ' The four lookup tables declared here start empty and are filled from SQLite on first
        ' use, so a file with no coded materials, substances or exemptions never queries them.
        Dim dtbUseList As DataTable
        Dim dtbRegulation() As DataRow
        Dim dtbMaerUseList As DataTable
        Dim dtbMaerialList As DataTable
        Dim dtbSettingSql As DataTable
        Dim mySQLiteDBHelper As SQLiteDBHelper = Nothing

        Try
            Dim strMATERIAL_APP_NAME As String = String.Empty '材質名称
            Dim strMATERIAL_CLASS_ID As String = String.Empty '材質ID
            Dim strMATERIAL_CLASS_NM As String = String.Empty '材質分類記号
            Dim strSUBSTANCE_NAME As String = String.Empty '物質群名称
            Dim strExemptionID As String = String.Empty
            Dim strNodeExemptionValue() As String = Nothing
            Dim strNodeValue() As String = Nothing
            Dim strMATERIAL_REGULATION_NAME As String = String.Empty
            Dim strMATERIAL_USE_ID As String = String.Empty
            dtbUseList = New DataTable
            dtbMaerUseList = New DataTable
            dtbMaerialList = New DataTable
            dtbSettingSql = New DataTable
            dtbElementTemp = New CommonDataSet.IngredientInfoDataTableDataTable
            Dim strIecNamespaceUri As String = String.Empty
            Dim Document As XmlDocument = New XmlDocument
            Dim nodeListProductListNode As New List(Of XmlNode)
            Dim nodeList As XmlNodeList = Nothing
            Dim blnBeCome As Boolean = Nothing

            '階層の行番号をセット
            Dim intClsCntElement As Integer = Nothing
            Dim intMtrCntElement As Integer = Nothing
            Dim intSubCntElement As Integer = Nothing

            ' The three counters are never reset inside the loops, so numbering runs across the
            ' whole file: with two hierarchy parts holding two child parts each, NewPartsNo goes
            ' 1, 2, 3, 4 rather than restarting at 1 for the second hierarchy.
            intClsCntElement = 0
            intMtrCntElement = 0
            intSubCntElement = 0
            ' Set when any substance has no Exemptions node; it is read only after the whole walk.
            blnBeCome = False

            ' The database is opened once for all lookups and closed in the Finally block.
            mySQLiteDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            mySQLiteDBHelper.subOpenDB()

            drElement = dtbElementTemp.NewIngredientInfoDataTableRow

            ' With no resolver, loading does not fetch external resources such as DTDs referenced
            ' by the file.
            Document.XmlResolver = Nothing
            Document.Load(strXmlPath)
            '命名区间Url取得
            nodeList = Document.GetElementsByTagName(C_TAB_MAIN)
            ' Takes the xmlns value of the first main element and registers it under the prefix
            ' ns, so the XPath queries below match whatever namespace URI the file declares. A
            ' file without that element or attribute throws and ends in the Catch.
            strIecNamespaceUri = nodeList(0).Attributes(C_TAB_XMLNS).Value
            Dim NamespaceMgr As XmlNamespaceManager = New XmlNamespaceManager(Document.NameTable)
            NamespaceMgr.AddNamespace("ns", strIecNamespaceUri)
            '製品ノード配下の階層、部品、材料、物質ノード取得
            Dim pnodeList As XmlNodeList = Document.SelectNodes("//ns:Product", NamespaceMgr)
            ' Only the first Product node is read; its direct ProductPart children form the
            ' hierarchy level and their own ProductPart children the part level.
            nodeLsProductPart = pnodeList(0).SelectNodes("ns:ProductPart", NamespaceMgr)

            For Each nodeProductPart As XmlNode In nodeLsProductPart
                nodeListProductListNode.Clear()
                ' Each hierarchy starts a fresh row, clearing values left by the previous one.
                ' Within a hierarchy the same row is reused, so fields set at outer levels are
                ' shared by every row copied from it.
                drElement = dtbElementTemp.NewIngredientInfoDataTableRow

                With drElement
                    ' Only the exact text 0 counts as no unit count and becomes blank; values such
                    ' as 0.0 are kept as written.
                    If ("0").Equals(nodeProductPart.Attributes(C_TAB_NUMBEROFUNITS).Value) Then
                        .階層員数 = String.Empty
                    Else
                        .階層員数 = nodeProductPart.Attributes(C_TAB_NUMBEROFUNITS).Value
                    End If

                    Dim pNodeClsName As XmlNode
                    ' The name comes from the first ProductID child; a part without one throws
                    ' when its attribute is read.
                    pNodeClsName = nodeProductPart.SelectNodes("ns:ProductID", NamespaceMgr)(0)
                    .階層名称 = pNodeClsName.Attributes(C_TAB_NAME).Value

                    intClsCntElement = (intClsCntElement + 1)
                    .NewClassNo = intClsCntElement

                    nodeLsProductList = nodeProductPart.SelectNodes("ns:ProductPart", NamespaceMgr)

                    For Each pnode As XmlNode In nodeLsProductList
                        .部品員数 = pnode.Attributes(C_TAB_NUMBEROFUNITS).Value

                        Dim pNodeSubName As XmlNode
                        pNodeSubName = pnode.SelectNodes("ns:ProductID", NamespaceMgr)(0)
                        .部品名称 = pNodeSubName.Attributes(C_TAB_NAME).Value
                        ' 材質ノードを取得
                        nodeLsElementUseList = pnode.SelectNodes("ns:Material", NamespaceMgr)
                        ' Incremented once per part even when the part has no materials. Parts
                        ' without materials or substances add no rows, which leaves gaps in the
                        ' numbering.
                        intMtrCntElement = (intMtrCntElement + 1)
                        .NewPartsNo = intMtrCntElement

                        For Each nodeElementUseList As XmlNode In nodeLsElementUseList
                            strMATERIAL_CLASS_NM = String.Empty
                            strMATERIAL_CLASS_ID = String.Empty
                            strMATERIAL_APP_NAME = String.Empty
                            strMATERIAL_USE_ID = String.Empty
                            ' The Comment attribute is expected as four @-separated fields: class
                            ' ID, class symbol, public standard and comment. For example,
                            ' 01@A@STD@note gives ID 01 and symbol A. Any other field count blanks
                            ' all four and, because strMATERIAL_USE_ID stays blank, skips the name
                            ' lookup.
                            strNodeValue = nodeElementUseList.Attributes(C_TAB_COMMENT).Value.Split("@"c)

                            If strNodeValue.Length = 4 Then
                                .材質分類ID = strNodeValue(0)
                                strMATERIAL_USE_ID = strNodeValue(0)
                                .材質分類記号 = strNodeValue(1)
                                strMATERIAL_CLASS_ID = strNodeValue(1)
                                .材質公的規格 = strNodeValue(2)
                                .材質コメント = strNodeValue(3)
                            Else
                                .材質分類ID = String.Empty
                                .材質分類記号 = String.Empty
                                .材質公的規格 = String.Empty
                                .材質コメント = String.Empty
                            End If

                            ' Both codes are needed for the lookup. While the material list is
                            ' empty it is queried, and an empty query result aborts the whole
                            ' read.
                            If Not String.IsNullOrWhiteSpace(strMATERIAL_USE_ID) AndAlso Not String.IsNullOrWhiteSpace(strMATERIAL_CLASS_ID) Then
                                If dtbMaerialList.Rows.Count <= 0 Then
                                    mySQLiteDBHelper.subExecuteDataTable(C_MATLST_SQL, Nothing, dtbMaerialList)

                                    If dtbMaerialList.Rows.Count <= 0 Then
                                        strMsg = "AE00198"
                                        Return False
                                    End If
                                End If
                                '材料区分エレメントValueより材料区分名称を取得する。
                                dtbGetUse = dtbMaerialList.Select("MATERIAL_ID ='" & strMATERIAL_USE_ID & "' AND CLASS_ID = '" & strMATERIAL_CLASS_ID & "'")

                                ' Only the first matching row is used, and the columns follow the
                                ' display language. A language other than the three listed, or no
                                ' match, leaves the material name and use blank.
                                If dtbGetUse.Length > 0 Then
                                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                                        strMATERIAL_CLASS_NM = dtbGetUse(0)(C_CLASS_SYMBOL_C).ToString
                                        strMATERIAL_APP_NAME = dtbGetUse(0)(C_MATERIAL_NMC).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                        strMATERIAL_CLASS_NM = dtbGetUse(0)(C_CLASS_SYMBOL_J).ToString
                                        strMATERIAL_APP_NAME = dtbGetUse(0)(C_MATERIAL_NMJ).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                        strMATERIAL_CLASS_NM = dtbGetUse(0)(C_CLASS_SYMBOL_E).ToString
                                        strMATERIAL_APP_NAME = dtbGetUse(0)(C_MATERIAL_NME).ToString
                                    End If
                                End If
                            End If
                            .材質名称 = strMATERIAL_CLASS_NM
                            .材質用途 = strMATERIAL_APP_NAME
                            ' Mass value and unit come from the first Mass child and are stored as
                            ' text.
                            Dim pNodeMass As XmlNode = nodeElementUseList.SelectNodes("ns:Mass", NamespaceMgr)(0)
                            .材質質量 = pNodeMass.Attributes(C_TAB_MASSVALUE).Value
                            .材質単位 = pNodeMass.Attributes(C_TAB_UNITOFMEASURE).Value
                            ' 物質ノードを取得
                            nodeLsSubstanceList = nodeElementUseList.SelectNodes("ns:Substance", NamespaceMgr)
                            ' Incremented once per material, so every substance row of one
                            ' material shares the same NewQualiNo.
                            intSubCntElement = (intSubCntElement + 1)
                            .NewQualiNo = intSubCntElement

                            For Each nodeSubstanceList As XmlNode In nodeLsSubstanceList
                                ' These fields are cleared for each substance so exemption results
                                ' from the previous substance do not carry into this row.
                                strSUBSTANCE_NAME = String.Empty
                                strExemptionID = String.Empty
                                .ELV_Inapplicability = String.Empty
                                .RoHS_Inapplicability = String.Empty
                                .RoHS用途コード = String.Empty
                                .EVL用途コード = String.Empty

                                strSUBSTANCE_NAME = nodeSubstanceList.Attributes(C_TAB_NAME).Value
                                ' The substance Comment is read as comment@flag: a flag of 1 marks
                                ' an optional-report substance and 0 clears the mark. Any other
                                ' field count gives a blank comment and False.
                                strNodeExemptionValue = nodeSubstanceList.Attributes(C_TAB_COMMENT).Value.Split("@"c)
                                Dim pNodeName As XmlNode

                                If strNodeExemptionValue.Length = 2 Then
                                    .物質コメント = strNodeExemptionValue(0)
                                    If ("1").Equals(strNodeExemptionValue(1)) Then
                                        .任意報告物質該当 = True
                                    ElseIf ("0").Equals(strNodeExemptionValue(1)) Then
                                        .任意報告物質該当 = False
                                    End If
                                Else
                                    .物質コメント = String.Empty
                                    .任意報告物質該当 = False
                                End If

                                ' The CAS number is the identity attribute of the first UniqueID
                                ' child.
                                pNodeName = nodeSubstanceList.SelectNodes("ns:UniqueID", NamespaceMgr)(0)
                                strExemptionID = pNodeName.Attributes(C_TAB_IDENTITY).Value
                                .CAS番号 = strExemptionID

                                ' The XML Name stays as the substance group name unless the CAS
                                ' number matches a CHEMICAL_CD row, in which case the name for the
                                ' current language replaces it.
                                If Not (String.IsNullOrEmpty(strExemptionID)) Then
                                    If dtbMaerUseList.Rows.Count <= 0 Then
                                        mySQLiteDBHelper.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbMaerUseList)

                                        If dtbMaerUseList.Rows.Count <= 0 Then
                                            strMsg = "AE00198"
                                            Return False
                                        End If
                                    End If
                                    dtbGetSub = dtbMaerUseList.Select("CHEMICAL_CD = '" & strExemptionID & "'")

                                    If dtbGetSub.Length > 0 Then

                                        If CommonUtils.P_strLanName.Equals("Chinese") Then
                                            strSUBSTANCE_NAME = dtbGetSub(0)(C_SUBSTANCE_NMC).ToString
                                        ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                            strSUBSTANCE_NAME = dtbGetSub(0)(C_SUBSTANCE_NMJ).ToString
                                        ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                            strSUBSTANCE_NAME = dtbGetSub(0)(C_SUBSTANCE_NME).ToString
                                        End If
                                    End If
                                End If

                                .物質群 = strSUBSTANCE_NAME
                                Dim pNodeValue As XmlNode = nodeSubstanceList.SelectNodes("ns:MatMassPercent", NamespaceMgr)(0)

                                ' Same rule as the unit count: only the exact text 0 is blanked.
                                If ("0").Equals(pNodeValue.Attributes(C_TAB_VALMASSPERCENT).Value) Then
                                    .含有率 = String.Empty
                                Else
                                    .含有率 = pNodeValue.Attributes(C_TAB_VALMASSPERCENT).Value
                                End If
                                '使用区分ノードを取得する
                                nodeLsElementUseList = nodeSubstanceList.SelectNodes("ns:Exemptions", NamespaceMgr)

                                ' Exemptions are read only when a substance has one or more
                                ' Exemptions nodes. With none, the ELV/RoHS fields stay
                                ' blank and the flag is set.
                                If nodeLsElementUseList.Count > 0 Then

                                    ' Reassigning nodeLsElementUseList above does not disturb the
                                    ' enclosing material loop, because For Each reads its
                                    ' collection once when the loop starts. With several
                                    ' Exemptions nodes, a later match for the same regulation
                                    ' overwrites an earlier one.
                                    For Each nodeUse As XmlNode In nodeLsElementUseList

                                        ' The Exemption identity is the use code; it reuses
                                        ' strMATERIAL_USE_ID, whose material lookup for this row
                                        ' has already run.
                                        pNodeName = nodeUse.SelectNodes("ns:Exemption", NamespaceMgr)(0)
                                        strMATERIAL_USE_ID = pNodeName.Attributes(C_TAB_IDENTITY).Value
                                        pNodeName = nodeUse.SelectNodes("ns:UniqueID", NamespaceMgr)(0)

                                        If Not (String.IsNullOrEmpty(pNodeName.Attributes(C_TAB_IDENTITY).Value)) Then
                                            ' The regulation abbreviation is the text before the
                                            ' first underscore of the UniqueID identity, so AB_12
                                            ' gives AB; an identity without an underscore is taken
                                            ' whole.
                                            strMATERIAL_REGULATION_NAME = pNodeName.Attributes(C_TAB_IDENTITY).Value.Split("_"c)(0)
                                        Else
                                            strMATERIAL_REGULATION_NAME = String.Empty
                                        End If

                                        If Not String.IsNullOrEmpty(strMATERIAL_USE_ID) _
                                            AndAlso Not String.IsNullOrEmpty(strMATERIAL_REGULATION_NAME) Then
                                            '指令値より規制情報を取得する
                                            If dtbUseList.Rows.Count <= 0 Then
                                                mySQLiteDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                                If dtbUseList.Rows.Count <= 0 Then
                                                    strMsg = "AE00198"
                                                    Return False
                                                End If
                                            End If

                                            If dtbSettingSql.Rows.Count <= 0 Then
                                                mySQLiteDBHelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbSettingSql)

                                                If dtbSettingSql.Rows.Count <= 0 Then
                                                    strMsg = "AE00198"
                                                    Return False
                                                End If
                                            End If

                                            ' The abbreviation maps to a regulation ID, which
                                            ' together with the use code selects the row holding
                                            ' the display string.
                                            dtbRegulation = dtbSettingSql.Select("REGULATION_ABB = '" & strMATERIAL_REGULATION_NAME & "'")

                                            If dtbRegulation.Length > 0 Then
                                                '物質の項目.使用区分コードより使用区分名称を取得する
                                                dtbGetUse = dtbUseList.Select("USE_ID = '" & strMATERIAL_USE_ID & _
                                                        "' AND REGULATION_ID = '" & dtbRegulation(0).Item(C_REGULATION_ID).ToString & "'")

                                                If dtbGetUse.Length > 0 Then

                                                    ' Type 03 fills the ELV columns and type 04 the RoHS
                                                    ' columns; a match under any other regulation is
                                                    ' found but stored nowhere.
                                                    If CommonUtils.P_strRegulation_Type_03.Equals(dtbGetUse(0).Item(C_REGULATION_ID)) Then
                                                        .ELV_Inapplicability = dtbGetUse(0).Item(C_DISPLAY_STRING).ToString
                                                        .EVL用途コード = strMATERIAL_USE_ID
                                                    ElseIf CommonUtils.P_strRegulation_Type_04.Equals(dtbGetUse(0).Item(C_REGULATION_ID)) Then
                                                        .RoHS_Inapplicability = dtbGetUse(0).Item(C_DISPLAY_STRING).ToString
                                                        .RoHS用途コード = strMATERIAL_USE_ID
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                Else
                                    ' Remembered for the single-row replacement after the walk.
                                    blnBeCome = True
                                End If
                                ' Adding the ItemArray copies the current values into a new row,
                                ' so later changes to the shared drElement do not alter rows
                                ' already added.
                                dtbElementTemp.Rows.Add(drElement.ItemArray)
                            Next
                        Next
                    Next
                End With
            Next

            ' When the whole file gives exactly one row and some substance had no
            ' Exemptions node, that row is replaced by a default row numbered 1/1/1. With two or
            ' more rows the flag has no effect.
            If dtbElementTemp.Rows.Count = 1 Then

                If blnBeCome Then
                    ' A fresh row's ItemArray carries only column defaults, which wipes every name
                    ' and value read from the file before the numbers are set.
                    dtbElementTemp(0).ItemArray = dtbElementTemp.NewIngredientInfoDataTableRow.ItemArray
                    dtbElementTemp(0).NewClassNo = 1
                    dtbElementTemp(0).NewPartsNo = 1
                    dtbElementTemp(0).NewQualiNo = 1
                End If
            End If

            ' With MissingSchemaAction.Ignore, columns absent from dtbElementData are dropped
            ' rather than added to the caller's table.
            dtbElementData.Merge(dtbElementTemp, True, MissingSchemaAction.Ignore)

            blnElement = True

        Catch ex As Exception
            ' Missing nodes or attributes surface here as exceptions, for example from indexing an
            ' empty node list. The exception is logged, kept in CommonUtils.errorContent and
            ' reported as AE00198.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            ' Runs on every exit, including the early Return False paths inside the loops, so the
            ' database is closed whenever it was opened.
            If mySQLiteDBHelper IsNot Nothing Then
                mySQLiteDBHelper.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetElementInfo(strXmlPath,DataTable,String) end Return =" & blnElement)
        End Try

        ' True only when the walk and the merge both finished.
        Return blnElement

    End Function

#Region "定数"





#End Region

End Class
