Imports System.Xml

Partial Public Class CommonXMLFileIAA


    ''' <param name="strXmlPath">IAAXMLTemplate_PJ.xml</param>
    Public Overloads Shared Function funcblnSetRegulationInfo(
                                        ByVal strXmlPath As String,
                                        ByVal dtbRegulationData As CommonDataSet.RegulationDataTableDataTable,
                                        ByRef strErrMsg As String) As Boolean

        ' Fills the Product element of the template at strXmlPath from dtbRegulationData and saves
        ' the file back to the same path. Returns True on success. On failure it returns False and
        ' sets strErrMsg to AE00198.
        CommonLog.Loggers.Out.Info("funcblnSetRegulationInfo(String,DataTable,String) start")
        ' Declared outside the Try so the Finally block can test it. It stays Nothing when the
        ' input has no rows, and then no database is opened or closed.
        Dim sqlhet As SQLiteDBHelper = Nothing

        ' Every step up to the save runs inside this Try. Lookup failures return early with
        ' AE00198, and any exception is turned into the same result by the Catch.
        Try

            ' The whole template is loaded into memory and edited there. The file on disk changes
            ' only at the final Save, so any early return leaves the template file as it was.
            Dim xmlDoc As New XmlDocument()
            Dim xmlNodes As XmlNodeList
            Dim xmlGrOuppNodes As XmlNodeList
            Dim xmlSubstancNodes As XmlNodeList
            Dim xmlMainNodes As XmlNodeList
            Dim rowArea() As DataRow
            Dim rowSubstanceGroupNm() As DataRow
            Dim rowRegulationInfo() As DataRow
            Dim rowRegulation() As DataRow
            ' These empty tables are lazy caches for the master queries. Each is filled from the
            ' database the first time a row needs it and then reused for every later row, so each
            ' query runs at most once per call.
            Dim dtbArea As New DataTable
            Dim dtbSubstanceGroupNm As New DataTable
            Dim dtbSubstance As New DataTable
            Dim dtbRegulationInfo As New DataTable
            Dim dtbRegulation As New DataTable
            Dim strUrl As String = String.Empty
            Dim strOrganizationName As String = String.Empty
            Dim strCmbAbove As String = String.Empty

            ' These strings carry the results of the per-code lookups. They are reset at the start
            ' of every row, and the last three are reset again for every exemption code.
            Dim strVarUseListCmbImpurityUsage As String = String.Empty
            Dim strVarUseListCmbImpurityUsageRegulationName As String = String.Empty
            Dim strVarSubstanceGroupReportableApplication As String = String.Empty
            Dim strVarSubstanceGroupReportableApplicationDescription As String = String.Empty

            Dim strVarSubstanceGroupReportableApplicationRegulationVer As String = String.Empty
            Dim strRegNo As String = String.Empty

            ' Starts as an empty typed table. It is replaced by a copy of the input only in the
            ' branch that has rows.
            Dim dtbCopyDataTable As New CommonDataSet.RegulationDataTableDataTable()
            ' Receives the sorted snapshot of the copy, which is then merged back into the typed
            ' table.
            Dim dtbMergeTable As New DataTable

            ' A missing file or malformed XML throws here. The Catch turns that into False with
            ' AE00198.
            xmlDoc.Load(strXmlPath)
            ' GetElementsByTagName matches on the qualified name, so Main and Product must be
            ' unprefixed in the template. Only the first match of each is used.
            xmlNodes = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' XPath cannot match a default namespace without a prefix, so Main's xmlns is bound to
            ' "ns" for SelectNodes. Every new element is created in this same namespace so it
            ' joins the template's namespace instead of being written with an empty xmlns. If Main
            ' has no xmlns attribute, Attributes returns Nothing, .Value throws, and the call ends
            ' in the AE00198 path.
            strUrl = xmlNodes(0).Attributes(C_TAB_XMLNS).Value
            ' The manager is built on the document's own NameTable, so prefix lookups compare
            ' against the same atomized names the document uses.
            Dim xmlNm As XmlNamespaceManager = New XmlNamespaceManager(xmlDoc.NameTable)
            ' The "ns" prefix exists only inside this manager. Each SelectNodes call below must
            ' pass xmlNm, or the prefixed paths will not resolve.
            xmlNm.AddNamespace("ns", strUrl)
            'prodForm
            xmlGrOuppNodes = xmlDoc.GetElementsByTagName(C_TAB_PRODUCT)
            '<Product>
            Dim xmlProductNode As XmlElement
            '<Substance>
            Dim xmlSubstanceNode As XmlElement
            '<MassPercent>
            Dim xmlMassPercentNode As XmlElement
            '<SubstanceGroup>
            Dim xmlSubstanceGroupNode As XmlElement
            'Exemption
            Dim xmlExemptionNode As XmlElement
            'Exemptions
            Dim xmlExemptionsNode As XmlElement
            '<massPercent>
            Dim xmlValMassPercentNode As XmlElement
            '<Threshold>
            Dim xmlThresholdNode As XmlElement
            ' The same variable is reused for the UniqueID inside each Exemptions block and for
            ' the entry's own UniqueID. Every use starts with a fresh CreateElement before
            ' attributes are set.
            Dim xmlUniqueIDNode As XmlElement
            Dim xmlNodeList As XmlNodeList
            ' The insertion anchor for every new Substance and SubstanceGroup. It is read once,
            ' before any removal or insertion, and it stays the anchor for the whole call.
            Dim xmlParentsNode As XmlNode
            'Substance Product <Substance> <EY> <name> <Exemption> <description>
            xmlProductNode = xmlGrOuppNodes(0)
            'group<SubstanceGroup> & CASGroupPart
            xmlNodeList = xmlProductNode.SelectNodes("ns:SubstanceGroup", xmlNm)
            ' First ProductPart under Product; new Substance and SubstanceGroup nodes are inserted
            ' before it. If there is none, the indexer yields Nothing and InsertBefore then
            ' appends at the end of Product.
            xmlParentsNode = xmlProductNode.SelectNodes("ns:ProductPart",
                                                                xmlNm)(0)
            ' Clears the template's direct SubstanceGroup and Substance children of Product, so
            ' the saved file holds only entries written by this call.
            For Each xmlNode As XmlNode In xmlNodeList.Cast(Of XmlNode)().ToList()
                ' The loop walks a ToList snapshot, so removing nodes from Product does not
                ' disturb the enumeration of the selected list.
                xmlProductNode.RemoveChild(xmlNode)
            Next
            ' Substance children are selected only after the groups are removed. Both paths use
            ' the child axis, so matching elements nested deeper, for example under ProductPart,
            ' are kept.
            xmlSubstancNodes = xmlProductNode.SelectNodes("ns:Substance",
             xmlNm)
            ' Same snapshot pattern as the group removal, for the same reason.
            For Each xmlNode As XmlNode In xmlSubstancNodes.Cast(Of XmlNode)().ToList()
                xmlProductNode.RemoveChild(xmlNode)
            Next

            ' With no rows, one blank Substance and one blank SubstanceGroup are written, so the
            ' saved file still holds one of each. Their massPercent values are "0" and
            ' aboveThresholdLevel is "false".
            If dtbRegulationData Is Nothing OrElse dtbRegulationData.Rows.Count = 0 Then
                'CAS
                xmlSubstanceNode = xmlDoc.CreateElement(C_TAB_SUBSTANCE,
                                                        strUrl)
                ' Both placeholders are built in the template namespace from strUrl. Each gets the
                ' child layout the row branches produce: Exemptions, MassPercent, MatMassPercent,
                ' Threshold, UniqueID.
                xmlSubstanceGroupNode = xmlDoc.CreateElement(C_TAB_SUBSTANCEGROUP,
                                                        strUrl)

                ' The attributes are written as empty strings rather than left out, so the
                ' placeholder carries every attribute a filled entry carries.
                xmlSubstanceNode.SetAttribute(C_TAB_NAME,
                                              String.Empty)
                xmlSubstanceNode.SetAttribute(C_TAB_COMMENT,
                                              String.Empty)
                'Exemption
                xmlExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS,
                                                         strUrl)
                xmlExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION,
                                                        strUrl)
                xmlExemptionNode.SetAttribute(C_TAB_IDENTITY,
                                              String.Empty)
                xmlExemptionNode.SetAttribute(C_TAB_DESCRIPTION,
                                              String.Empty)
                ' Inside Exemptions the Exemption comes first and the UniqueID second, the same
                ' pair the row branches build for each exemption code.
                xmlExemptionsNode.AppendChild(xmlExemptionNode)
                xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                       strUrl)
                xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                             String.Empty)
                xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                             String.Empty)
                xmlExemptionsNode.AppendChild(xmlUniqueIDNode)
                xmlSubstanceNode.AppendChild(xmlExemptionsNode)
                xmlMassPercentNode = xmlDoc.CreateElement(C_TAB_MASSPERCENT,
                                                          strUrl)
                'massPercent
                xmlMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                "0")
                xmlSubstanceNode.AppendChild(xmlMassPercentNode)
                ' MatMassPercent uses the same attribute name as MassPercent,
                ' C_TAB_VALMASSPERCENT. Only the element name tells the two values apart.
                xmlValMassPercentNode = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT,
                                                             strUrl)
                'massPercent
                xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                   "0")
                xmlSubstanceNode.AppendChild(xmlValMassPercentNode)
                'Threshold
                xmlThresholdNode = xmlDoc.CreateElement(C_TAB_THRESHOLD,
                                                        strUrl)
                ' Threshold gets its three attributes in the same order as in the row branches,
                ' and only aboveThresholdLevel has a non-empty value.
                xmlThresholdNode.SetAttribute(C_TAB_ABOVELEVEL,
                                                          C_VALUE_FALSE)
                xmlThresholdNode.SetAttribute(C_TAB_REPORTAPP,
                                              String.Empty)
                xmlThresholdNode.SetAttribute(C_TAB_REPORTTHRESHOLD,
                                              String.Empty)
                xmlSubstanceNode.AppendChild(xmlThresholdNode)
                'UniqueID
                xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                       strUrl)
                ' On the entry-level UniqueID, authority is set before identity, the reverse of
                ' the UniqueID inside Exemptions. SetAttribute order is the order the attributes
                ' appear in the saved file.
                xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                             String.Empty)
                xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                             String.Empty)
                xmlSubstanceNode.AppendChild(xmlUniqueIDNode)
                ' The Substance is inserted before the group, so here Substance precedes
                ' SubstanceGroup, and both sit ahead of ProductPart.
                xmlProductNode.InsertBefore(xmlSubstanceNode,
                                              xmlParentsNode)
                'Group
                xmlSubstanceGroupNode.SetAttribute(C_TAB_NAME,
                                                   String.Empty)
                ' The group placeholder rebuilds the whole child layout with new elements, because
                ' a node already appended under the Substance cannot also belong to the group.
                xmlSubstanceGroupNode.SetAttribute(C_TAB_COMMENT,
                                                     String.Empty)
                'Exemption
                xmlExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS,
                                                         strUrl)
                xmlExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION,
                                                        strUrl)
                xmlExemptionNode.SetAttribute(C_TAB_IDENTITY,
                                              String.Empty)
                xmlExemptionNode.SetAttribute(C_TAB_DESCRIPTION,
                                              String.Empty)
                xmlExemptionsNode.AppendChild(xmlExemptionNode)
                xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                       strUrl)
                xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                             String.Empty)
                xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                            String.Empty)
                xmlExemptionsNode.AppendChild(xmlUniqueIDNode)
                xmlSubstanceGroupNode.AppendChild(xmlExemptionsNode)
                xmlMassPercentNode = xmlDoc.CreateElement(C_TAB_MASSPERCENT,
                                                          strUrl)
                'massPercent
                xmlMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                "0")
                xmlSubstanceGroupNode.AppendChild(xmlMassPercentNode)
                xmlValMassPercentNode = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT,
                                                             strUrl)
                'MatMassPercent massPercent
                xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                       "0")
                xmlSubstanceGroupNode.AppendChild(xmlValMassPercentNode)
                'Threshold
                xmlThresholdNode = xmlDoc.CreateElement(C_TAB_THRESHOLD,
                                                        strUrl)
                xmlThresholdNode.SetAttribute(C_TAB_ABOVELEVEL,
                                                   C_VALUE_FALSE)
                xmlThresholdNode.SetAttribute(C_TAB_REPORTAPP,
                                                   String.Empty)
                xmlThresholdNode.SetAttribute(C_TAB_REPORTTHRESHOLD,
                                              String.Empty)
                xmlSubstanceGroupNode.AppendChild(xmlThresholdNode)
                'UniqueID
                xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                       strUrl)
                xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                             String.Empty)
                xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                             String.Empty)
                xmlSubstanceGroupNode.AppendChild(xmlUniqueIDNode)
                ' The same ProductPart anchor is used as for the Substance. The group therefore
                ' lands after the Substance and directly before ProductPart, or at the end of
                ' Product when there is no ProductPart.
                xmlProductNode.InsertBefore(xmlSubstanceGroupNode,
                                              xmlParentsNode)

            Else

                ' The database is opened only when there are rows to look up.
                sqlhet = New SQLiteDBHelper(
                                     CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                ' Opened here and closed only in the Finally block. That block also runs for every
                ' early Return False below, so the connection is released on those paths too.
                sqlhet.subOpenDB()
                ' Works on a copy so the caller's table does not receive the area fields filled in
                ' below.
                dtbCopyDataTable = dtbRegulationData.Copy()
                ' First pass: every row gets its area data before sorting, because the sort keys
                ' 物質コード種別 and 並び順 come from the area master.
                For Each row As CommonDataSet.RegulationDataTableRow In dtbCopyDataTable.Rows

                    With row

                        'M_AREA_INFO
                        If dtbArea.Rows.Count <= 0 Then
                            ' Loads the whole area master once, on the first row. An empty result
                            ' counts as an error: the call returns False with AE00198 before any
                            ' save.
                            sqlhet.subExecuteDataTable(C_AREA_SQL, Nothing, dtbArea)
                            If dtbArea.Rows.Count <= 0 Then
                                strErrMsg = "AE00198"

                                Return False
                            End If
                        End If
                        ' Only the first area row matching both IDs is used. With no match, type,
                        ' threshold name, denominator and sort order keep whatever the input row
                        ' held.
                        rowArea =
                            dtbArea.Select("AREA_ID = '" & .規制エリアID & "'" &
                                           " AND NS_REPORT_ID = '" & .規制新スキーム報告ID & "'")
                        ' A matched area column that holds DBNull becomes an empty string through
                        ' ToString. It still overwrites the row's field, unlike the no-match case.
                        If rowArea.Length > 0 Then
                            .物質コード種別 = rowArea(0)(C_CHEMICAL_TYPE).ToString()
                            .閾値分母 = rowArea(0)(C_TRESHOLD_NAME_E).ToString()
                            ' 分母 decides later whether MatMassPercent repeats the content value or
                            ' is written as "0".
                            .分母 = rowArea(0)(C_DENOMINATORE).ToString()
                            ' The raw SORT_NO value is copied so the sort below orders rows by the
                            ' area's sort number.
                            .Item("並び順") = rowArea(0)(C_SORT_NO)
                        End If

                    End With

                Next
                ' Every entry is inserted just before ProductPart, so document order equals this
                ' sort: all "C" substances before all "G" groups, each ordered by CAS number and
                ' then by sort order.
                dtbCopyDataTable.DefaultView.Sort = "物質コード種別 ASC,規制CAS番号 ASC, 並び順 ASC"
                ' DefaultView.Sort orders only the view, not Rows. ToTable materializes the sorted
                ' order, and Clear plus Merge refills the typed table, so the next loop walks
                ' typed rows in that order.
                dtbMergeTable = dtbCopyDataTable.DefaultView.ToTable.Copy()
                ' Clear removes the rows in their original order, and the Merge below adds them
                ' back in sorted order.
                dtbCopyDataTable.Clear()
                ' MissingSchemaAction.Ignore drops any column of the sorted copy that the typed
                ' schema lacks. The True argument is preserveChanges.
                dtbCopyDataTable.Merge(dtbMergeTable, True, MissingSchemaAction.Ignore)
                ' Second pass: builds one XML entry per row of type G or C, walking the rows in
                ' the sorted order set above.
                For Each row As CommonDataSet.RegulationDataTableRow In dtbCopyDataTable.Rows

                    ' Reset per row so a row whose lookups fail does not inherit values from the
                    ' previous row.
                    strCmbAbove = String.Empty
                    strOrganizationName = String.Empty
                    strVarUseListCmbImpurityUsage = String.Empty
                    strVarUseListCmbImpurityUsageRegulationName = String.Empty
                    strVarSubstanceGroupReportableApplication = String.Empty
                    strVarSubstanceGroupReportableApplicationDescription = String.Empty
                    strVarSubstanceGroupReportableApplicationRegulationVer = String.Empty
                    strRegNo = String.Empty
                    With row

                        ' Only types "G" and "C" produce output. A row with any other or empty
                        ' type is dropped without an error.
                        Select Case True

                            ' String.Equals is ordinal and case-sensitive, so "g" or " G" falls
                            ' through to no output. Select Case True runs only the first case
                            ' whose test is True.
                            Case "G".Equals(.物質コード種別)
                                ' A new element is created for each row, because the previous
                                ' row's element is already attached under Product.
                                xmlSubstanceGroupNode = Nothing
                                xmlSubstanceGroupNode = xmlDoc.CreateElement(
                                                            C_TAB_SUBSTANCEGROUP,
                                                            strUrl)
                                'M_SUBSTANCEGROUP_NAME
                                If dtbSubstanceGroupNm.Rows.Count <= 0 Then
                                    ' The group-name master is loaded on the first G row only. An
                                    ' empty master fails the call even when earlier entries were
                                    ' built, because nothing is saved on that path.
                                    sqlhet.subExecuteDataTable(
                                        C_SUBSTANCEGROUPNM_SQL, Nothing, dtbSubstanceGroupNm)
                                    If dtbSubstanceGroupNm.Rows.Count <= 0 Then
                                        strErrMsg = "AE00198"
                                        Return False
                                    End If
                                End If
                                ' The group name comes from M_SUBSTANCEGROUP_NAME where USE_ID
                                ' equals the row's CAS number. Only the English name is used, and
                                ' no match writes an empty name.
                                rowSubstanceGroupNm =
                                        dtbSubstanceGroupNm.Select(
                                            "USE_ID = '" & .規制CAS番号 & "'")

                                ' Only the first matching row is read, so duplicate USE_IDs in the
                                ' master resolve to whichever row Select returns first.
                                If rowSubstanceGroupNm.Length > 0 Then
                                    xmlSubstanceGroupNode.SetAttribute(C_TAB_NAME,
                                    rowSubstanceGroupNm(0)(C_GROUP_NME).ToString())
                                Else
                                    xmlSubstanceGroupNode.SetAttribute(C_TAB_NAME,
                                    String.Empty)
                                End If
                                'comment${comment}@{regulationContent} @{unit}
                                If String.IsNullOrEmpty(.規制コメント) AndAlso String.IsNullOrEmpty(.規制含有量) AndAlso String.IsNullOrEmpty(.単位) Then
                                    xmlSubstanceGroupNode.SetAttribute(
                                                C_TAB_COMMENT,
                                                String.Empty)

                                Else
                                    xmlSubstanceGroupNode.SetAttribute(C_TAB_COMMENT,
                                                                               .規制コメント & "@" & .規制含有量 & "@" & .単位)
                                End If

                                'Exemption
                                Dim ArrExemption() As String
                                Dim ExemptionContent As String
                                ' Split always returns at least one element, so an empty code
                                ' string still produces one Exemptions entry, and that entry
                                ' carries blank attributes.
                                ArrExemption = .規制用途コード.Split(",")
                                'MassPercent massPercent
                                xmlMassPercentNode = xmlDoc.CreateElement(C_TAB_MASSPERCENT,
                                                                        strUrl)
                                If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                    ' 規制含有率 is scaled by 0.0001 and formatted with C_DEC_FORMAT:
                                    ' "1000" becomes "0.1", "5" becomes "0.0005", and anything
                                    ' below 0.5 rounds to "0". CDec and ToString both follow the
                                    ' current culture. A non-numeric value throws into the Catch
                                    ' below and fails the whole file.
                                    xmlMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                                (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT))
                                Else
                                    ' A blank or whitespace-only content writes "0" rather than an
                                    ' empty attribute.
                                    xmlMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT, "0")
                                End If
                                ' MassPercent is appended first so the Exemptions blocks below can
                                ' be inserted ahead of it.
                                xmlSubstanceGroupNode.AppendChild(xmlMassPercentNode)

                                If ArrExemption.Length > 0 Then
                                    ' One Exemptions block is written per comma-separated code,
                                    ' and each code is looked up on its own.
                                    For Each ExemptionContent In ArrExemption

                                        ' All three elements are created anew for each code, so no
                                        ' block shares nodes with the one before it.
                                        xmlExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS,
                                                                             strUrl)
                                        xmlExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION,
                                                                                strUrl)
                                        xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                                       strUrl)
                                        ' Each code must be abbreviation-displayString with
                                        ' exactly one hyphen. For example "ABC-1" gives "ABC" and
                                        ' "1". A code with no hyphen or with more than one skips
                                        ' both lookups.
                                        strVarSubstanceGroupReportableApplication = String.Empty
                                        strVarSubstanceGroupReportableApplicationDescription = String.Empty
                                        strVarSubstanceGroupReportableApplicationRegulationVer = String.Empty
                                        Dim arrRegulationNo() As String = ExemptionContent.Split("-")
                                        If arrRegulationNo.Length = 2 Then
                                            ' The text before the hyphen is matched against
                                            ' REGULATION_ABB, and the text after it against
                                            ' DISPLAY_STRING in the use list.
                                            strOrganizationName = arrRegulationNo(0)
                                            strVarUseListCmbImpurityUsageRegulationName = arrRegulationNo(1)
                                            ' M_REGULATION
                                            If dtbRegulation.Rows.Count <= 0 Then
                                                sqlhet.subExecuteDataTable(
                                                     C_REGULATION_SQL, Nothing, dtbRegulation)
                                                If dtbRegulation.Rows.Count <= 0 Then
                                                    strErrMsg = "AE00198"
                                                    Return False
                                                End If
                                            End If
                                            'Regulation Abbreviation
                                            rowRegulation = dtbRegulation.Select(
                                                    "REGULATION_ABB = '" & strOrganizationName & "'")

                                            If rowRegulation.Length > 0 Then
                                                ' The REGULATION_ID of that first row narrows the
                                                ' use-list lookup below, together with the display
                                                ' string.
                                                strVarUseListCmbImpurityUsage =
                                                           rowRegulation(0)(C_REGULATION_ID).ToString()
                                                ' M_USELIST
                                                If dtbRegulationInfo.Rows.Count <= 0 Then
                                                    ' The use-list master is loaded once, on the first
                                                    ' code whose abbreviation is found. An empty result
                                                    ' fails the call the same way as the other masters.
                                                    sqlhet.subExecuteDataTable(
                                                        C_USELIST_SQL, Nothing, dtbRegulationInfo)
                                                    If dtbRegulationInfo.Rows.Count <= 0 Then
                                                        strErrMsg = "AE00198"
                                                        Return False
                                                    End If
                                                End If
                                                ' The use-list row must match both REGULATION_ID and
                                                ' the display string. Its USE_ID and DESCRIPTION
                                                ' become the Exemption identity and description.
                                                rowRegulationInfo =
                                                        dtbRegulationInfo.Select(
                                                            "REGULATION_ID = '" & strVarUseListCmbImpurityUsage & "'" &
                                                            " AND DISPLAY_STRING = '" & strVarUseListCmbImpurityUsageRegulationName & "'")

                                                ' Only the first matching use-list row is read. With
                                                ' no match, the Exemption identity and description
                                                ' keep the empty values from the per-code reset.
                                                If rowRegulationInfo.Length > 0 Then
                                                    strVarSubstanceGroupReportableApplication =
                                                        rowRegulationInfo(0)(C_USE_ID).ToString()
                                                    strVarSubstanceGroupReportableApplicationDescription =
                                                        rowRegulationInfo(0)(C_DESCRIPTION).ToString()

                                                End If
                                                ' UniqueID identity is the abbreviation, an
                                                ' underscore and REGULATION_VER, e.g. "ABC" and "3"
                                                ' give "ABC_3". It is set whenever the abbreviation
                                                ' is found, even if no use-list row matched.
                                                strVarSubstanceGroupReportableApplicationRegulationVer =
                                                       strOrganizationName & "_" & rowRegulation(0)(C_REGULATION_VER).ToString

                                            End If
                                        End If
                                        ' When a lookup failed, these hold empty strings from the
                                        ' per-code reset, so the attributes are written empty
                                        ' rather than left out.
                                        xmlExemptionNode.SetAttribute(C_TAB_IDENTITY,
                                                                      strVarSubstanceGroupReportableApplication)
                                        xmlExemptionNode.SetAttribute(C_TAB_DESCRIPTION,
                                                                      strVarSubstanceGroupReportableApplicationDescription)
                                        xmlExemptionsNode.AppendChild(xmlExemptionNode)
                                        ' The identity holds the abbreviation_version string, or
                                        ' is empty when the abbreviation was not found or the code
                                        ' did not split into two parts.
                                        xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY, strVarSubstanceGroupReportableApplicationRegulationVer)

                                        ' authority is C_OPERATE_GROUP_NM only when the identity
                                        ' is non-empty; otherwise both UniqueID attributes are
                                        ' blank.
                                        If String.IsNullOrEmpty(strVarSubstanceGroupReportableApplicationRegulationVer) Then
                                            xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                                    String.Empty)
                                        Else
                                            xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                                      C_OPERATE_GROUP_NM)
                                        End If

                                        ' UniqueID follows Exemption inside each Exemptions block,
                                        ' matching the placeholder layout.
                                        xmlExemptionsNode.AppendChild(xmlUniqueIDNode)
                                        ' Each Exemptions is inserted before MassPercent and after
                                        ' those already inserted. The codes keep their order, and
                                        ' all Exemptions precede MassPercent, as in the
                                        ' placeholder layout.
                                        xmlSubstanceGroupNode.InsertBefore(xmlExemptionsNode,
                                                                           xmlMassPercentNode)
                                    Next

                                Else
                                    'Exemption
                                    xmlExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS,
                                                                             strUrl)
                                    xmlExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION,
                                                                            strUrl)
                                    xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                                       strUrl)

                                    'Exemption
                                    xmlExemptionNode.SetAttribute(C_TAB_IDENTITY,
                                                                  String.Empty)
                                    xmlExemptionNode.SetAttribute(C_TAB_DESCRIPTION,
                                                                  String.Empty)
                                    xmlExemptionsNode.AppendChild(xmlExemptionNode)
                                    xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                                                 String.Empty)
                                    xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                                 String.Empty)
                                    xmlExemptionsNode.AppendChild(xmlUniqueIDNode)
                                    xmlSubstanceGroupNode.InsertBefore(xmlExemptionsNode,
                                                                 xmlMassPercentNode)
                                End If

                                ' Created after all Exemptions blocks, so appending it below puts
                                ' it directly after MassPercent.
                                xmlValMassPercentNode = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT,
                                                                                    strUrl)

                                ' MatMassPercent repeats the scaled content only when the
                                ' DENOMINATOR copied into 分母 is "2". Any other value, including
                                ' empty, writes "0".
                                If "2".Equals(.分母) Then

                                    ' Uses the same scaling and format as MassPercent, so when 分母
                                    ' is "2" both attributes hold the same string.
                                    If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                        xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                                    (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT))
                                    Else
                                        xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT, "0")
                                    End If
                                Else

                                    xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT, "0")
                                End If

                                ' 閾値分母 holds REPORTING_TRESHOLD_NAME_E copied from the area row,
                                ' and is written as reportingThreshold.
                                strRegNo = .閾値分母
                                ' Appended after MassPercent. Threshold and UniqueID follow,
                                ' giving the order Exemptions, MassPercent, MatMassPercent,
                                ' Threshold, UniqueID.
                                xmlSubstanceGroupNode.AppendChild(xmlValMassPercentNode)
                                'Threshold
                                xmlThresholdNode = xmlDoc.CreateElement(C_TAB_THRESHOLD,
                                                                        strUrl)
                                ' Y maps to "true", N to "false" and "Entry Y" to "EY". Any other
                                ' value leaves strCmbAbove empty from the reset at the top of the
                                ' row, so the attribute is written empty.
                                If "Y".Equals(.規制含有判定) Then
                                    strCmbAbove = C_VALUE_TRUE
                                ElseIf "N".Equals(.規制含有判定) Then
                                    strCmbAbove = C_VALUE_FALSE
                                ElseIf C_TAB_ABOVELEVEL_ENTRY.Equals(.規制含有判定) Then
                                    strCmbAbove = C_TAB_ABOVELEVEL_EY
                                End If
                                ' The attribute is written even when strCmbAbove is empty.
                                xmlThresholdNode.SetAttribute(C_TAB_ABOVELEVEL,
                                                                                      strCmbAbove)
                                ' Written as use@part when either is non-empty, e.g. "" and "P"
                                ' give "@P". It is empty only when both are empty.
                                If Not String.IsNullOrEmpty(.規制使用用途) OrElse Not String.IsNullOrEmpty(.規制使用部位) Then
                                    xmlThresholdNode.SetAttribute(C_TAB_REPORTAPP,
                                                               .規制使用用途 & "@" & .規制使用部位)
                                Else
                                    xmlThresholdNode.SetAttribute(C_TAB_REPORTAPP,
                                                                  String.Empty)
                                End If

                                ' Written even when 閾値分母 is empty, so the attribute is always
                                ' present on Threshold.
                                xmlThresholdNode.SetAttribute(C_TAB_REPORTTHRESHOLD, strRegNo)
                                xmlSubstanceGroupNode.AppendChild(xmlThresholdNode)
                                'UniqueId
                                xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                                       strUrl)

                                ' The same area ID and report ID used to find the area row
                                ' identify the entry here.
                                xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                                              .規制新スキーム報告ID)
                                xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                             .規制エリアID)
                                xmlSubstanceGroupNode.AppendChild(xmlUniqueIDNode)
                                xmlProductNode.InsertBefore(xmlSubstanceGroupNode,
                                                             xmlParentsNode)

                            ' Builds a Substance with the same child layout and value rules as the
                            ' group branch. Only the element name and the name lookup differ.
                            Case "C".Equals(.物質コード種別)

                                ' A new element is created for each row, as in the group branch,
                                ' because the previous Substance is already under Product.
                                xmlSubstanceNode = Nothing
                                xmlSubstanceNode = xmlDoc.CreateElement(C_TAB_SUBSTANCE,
                                                                        strUrl)

                                ' The substance master is loaded on the first C row only. An empty
                                ' master returns False with AE00198 and nothing is saved.
                                If dtbSubstance.Rows.Count <= 0 Then
                                    sqlhet.subExecuteDataTable(
                                         C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                                    If dtbSubstance.Rows.Count <= 0 Then
                                        strErrMsg = "AE00198"
                                        Return False
                                    End If
                                End If
                                ' Substance names come from M_SUBSTANCE by CHEMICAL_CD, reusing
                                ' the group-name row array. Only the English name is used, and no
                                ' match writes an empty name.
                                rowSubstanceGroupNm = dtbSubstance.Select("CHEMICAL_CD = '" & .規制CAS番号 & "'")

                                ' Only the first matching CHEMICAL_CD row is read, and the English
                                ' name column C_SUBSTANCE_NME supplies the name.
                                If rowSubstanceGroupNm.Length > 0 Then
                                    xmlSubstanceNode.SetAttribute(C_TAB_NAME,
                                    rowSubstanceGroupNm(0)(C_SUBSTANCE_NME).ToString())
                                Else
                                    xmlSubstanceNode.SetAttribute(C_TAB_NAME,
                                                                  String.Empty)
                                End If
                                'comment${comment}@{regulationContent} @{unit}
                                If String.IsNullOrEmpty(.規制コメント) AndAlso String.IsNullOrEmpty(.規制含有量) AndAlso String.IsNullOrEmpty(.単位) Then
                                    xmlSubstanceNode.SetAttribute(
                                                C_TAB_COMMENT,
                                                String.Empty)
                                Else
                                    xmlSubstanceNode.SetAttribute(C_TAB_COMMENT,
                                                               .規制コメント & "@" & .規制含有量 & "@" & .単位)
                                End If
                                'Exemption
                                Dim ArrExemptionSubstanc() As String
                                Dim ExemptionSubstancContent As String
                                ' The same untrimmed comma split as in the group branch, with one
                                ' Exemptions block per resulting code.
                                ArrExemptionSubstanc = .規制用途コード.Split(",")
                                'MassPercent massPercent
                                xmlMassPercentNode = xmlDoc.CreateElement(C_TAB_MASSPERCENT,
                                                                              strUrl)
                                ' The same content scaling as the group branch. A non-numeric
                                ' value throws into the Catch and fails the whole call.
                                If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                    xmlMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                                (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT))
                                Else
                                    xmlMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT, "0")
                                End If

                                ' MassPercent goes in before the Exemptions loop so that each
                                ' Exemptions block can be inserted ahead of it.
                                xmlSubstanceNode.AppendChild(xmlMassPercentNode)

                                If ArrExemptionSubstanc.Length > 0 Then
                                    ' Each code is resolved on its own through the regulation and
                                    ' use-list masters, in input order.
                                    For Each ExemptionSubstancContent In ArrExemptionSubstanc

                                        xmlExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS,
                                                                             strUrl)
                                        xmlExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION,
                                                                                strUrl)
                                        xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                                       strUrl)
                                        ' The per-code reset keeps a code whose lookup fails from
                                        ' writing the previous code's identity, description or
                                        ' version.
                                        strVarSubstanceGroupReportableApplication = String.Empty
                                        strVarSubstanceGroupReportableApplicationDescription = String.Empty
                                        strVarSubstanceGroupReportableApplicationRegulationVer = String.Empty
                                        ' Only a code with exactly one hyphen is looked up. For
                                        ' example "ABC-1" splits into "ABC" and "1", while "ABC"
                                        ' or "A-B-C" leave all three values empty.
                                        Dim arrRegulationNo() As String = ExemptionSubstancContent.Split("-")
                                        If arrRegulationNo.Length = 2 Then
                                            strOrganizationName = arrRegulationNo(0)
                                            strVarUseListCmbImpurityUsageRegulationName = arrRegulationNo(1)
                                            ' M_REGULATION
                                            If dtbRegulation.Rows.Count <= 0 Then
                                                sqlhet.subExecuteDataTable(
                                                     C_REGULATION_SQL, Nothing, dtbRegulation)
                                                If dtbRegulation.Rows.Count <= 0 Then
                                                    strErrMsg = "AE00198"
                                                    Return False
                                                End If
                                            End If

                                            'Regulation Abbreviation
                                            rowRegulation = dtbRegulation.Select(
                                                   "REGULATION_ABB = '" & strOrganizationName & "'")

                                            ' With no abbreviation match, the version and both
                                            ' use-list values stay empty, and the UniqueID
                                            ' authority is written empty below.
                                            If rowRegulation.Length > 0 Then
                                                strVarUseListCmbImpurityUsage =
                                                       rowRegulation(0)(C_REGULATION_ID).ToString()
                                                ' M_USELIST
                                                If dtbRegulationInfo.Rows.Count <= 0 Then
                                                    sqlhet.subExecuteDataTable(
                                                       C_USELIST_SQL, Nothing, dtbRegulationInfo)
                                                    If dtbRegulationInfo.Rows.Count <= 0 Then
                                                        strErrMsg = "AE00198"
                                                        Return False
                                                    End If
                                                End If
                                                rowRegulationInfo =
                                                        dtbRegulationInfo.Select(
                                                            "REGULATION_ID = '" & strVarUseListCmbImpurityUsage & "'" &
                                                            " AND DISPLAY_STRING = '" & strVarUseListCmbImpurityUsageRegulationName & "'")

                                                If rowRegulationInfo.Length > 0 Then
                                                    strVarSubstanceGroupReportableApplication =
                                                        rowRegulationInfo(0)(C_USE_ID).ToString()
                                                    strVarSubstanceGroupReportableApplicationDescription =
                                                        rowRegulationInfo(0)(C_DESCRIPTION).ToString()

                                                End If
                                                ' The version string is formed as in the group
                                                ' branch, for example "ABC" and version "3" give
                                                ' "ABC_3".
                                                strVarSubstanceGroupReportableApplicationRegulationVer =
                                                       strOrganizationName & "_" & rowRegulation(0)(C_REGULATION_VER).ToString

                                            End If
                                        End If
                                        xmlExemptionNode.SetAttribute(C_TAB_IDENTITY,
                                                                      strVarSubstanceGroupReportableApplication)
                                        xmlExemptionNode.SetAttribute(C_TAB_DESCRIPTION,
                                                                      strVarSubstanceGroupReportableApplicationDescription)
                                        xmlExemptionsNode.AppendChild(xmlExemptionNode)
                                        xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY, strVarSubstanceGroupReportableApplicationRegulationVer)

                                        ' The authority is filled with C_OPERATE_GROUP_NM only
                                        ' when a version string was built, so a blank identity
                                        ' always comes with a blank authority.
                                        If String.IsNullOrEmpty(strVarSubstanceGroupReportableApplicationRegulationVer) Then
                                            xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                                    String.Empty)
                                        Else
                                            xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                                      C_OPERATE_GROUP_NM)
                                        End If

                                        xmlExemptionsNode.AppendChild(xmlUniqueIDNode)
                                        ' Each block goes directly before MassPercent and after
                                        ' the blocks inserted earlier, so the codes keep their
                                        ' input order.
                                        xmlSubstanceNode.InsertBefore(xmlExemptionsNode,
                                                                           xmlMassPercentNode)
                                    Next

                                Else
                                    'Exemption
                                    xmlExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS,
                                                                             strUrl)
                                    xmlExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION,
                                                                            strUrl)
                                    xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                                       strUrl)

                                    'Exemption
                                    xmlExemptionNode.SetAttribute(C_TAB_IDENTITY,
                                                                  String.Empty)
                                    xmlExemptionNode.SetAttribute(C_TAB_DESCRIPTION,
                                                                  String.Empty)
                                    xmlExemptionsNode.AppendChild(xmlExemptionNode)
                                    xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                                                 String.Empty)
                                    xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                                 String.Empty)
                                    xmlExemptionsNode.AppendChild(xmlUniqueIDNode)
                                    xmlSubstanceNode.InsertBefore(xmlExemptionsNode, xmlMassPercentNode)
                                End If

                                ' Created after the Exemptions blocks, so appending it puts it
                                ' directly after MassPercent.
                                xmlValMassPercentNode = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT, strUrl)

                                ' MatMassPercent repeats the scaled content only when 分母 is
                                ' exactly "2". Otherwise it is written as "0", as in the group
                                ' branch.
                                If "2".Equals(.分母) Then

                                    If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                        xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT,
                                                                    (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT))
                                    Else
                                        xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT, "0")
                                    End If
                                Else

                                    xmlValMassPercentNode.SetAttribute(C_TAB_VALMASSPERCENT, "0")
                                End If

                                ' Takes the area's threshold name copied in the first pass, or the
                                ' input row's own value when no area row matched.
                                strRegNo = .閾値分母
                                xmlSubstanceNode.AppendChild(xmlValMassPercentNode)
                                'Threshold
                                xmlThresholdNode = xmlDoc.CreateElement(C_TAB_THRESHOLD, strUrl)

                                ' The same three-way mapping as the group branch. Any other value
                                ' leaves strCmbAbove empty from the reset at the top of the row.
                                If "Y".Equals(.規制含有判定) Then
                                    strCmbAbove = C_VALUE_TRUE
                                ElseIf "N".Equals(.規制含有判定) Then
                                    strCmbAbove = C_VALUE_FALSE
                                ElseIf C_TAB_ABOVELEVEL_ENTRY.Equals(.規制含有判定) Then
                                    strCmbAbove = C_TAB_ABOVELEVEL_EY
                                End If

                                xmlThresholdNode.SetAttribute(C_TAB_ABOVELEVEL,
                                                                                          strCmbAbove)
                                ' Joined as use@part when either is non-empty, for example "U" and
                                ' "" give "U@". It is empty only when both are empty.
                                If Not String.IsNullOrEmpty(.規制使用用途) OrElse Not String.IsNullOrEmpty(.規制使用部位) Then
                                    xmlThresholdNode.SetAttribute(C_TAB_REPORTAPP,
                                                               .規制使用用途 & "@" & .規制使用部位)
                                Else
                                    xmlThresholdNode.SetAttribute(C_TAB_REPORTAPP,
                                                                  String.Empty)
                                End If

                                ' Written even when empty, so Threshold always carries all three
                                ' attributes.
                                xmlThresholdNode.SetAttribute(C_TAB_REPORTTHRESHOLD, strRegNo)
                                xmlSubstanceNode.AppendChild(xmlThresholdNode)
                                'UniqueId
                                xmlUniqueIDNode = xmlDoc.CreateElement(C_TAB_UNIQUEID,
                                                                       strUrl)

                                ' The report ID and area ID that located the area row become this
                                ' entry's identity and authority.
                                xmlUniqueIDNode.SetAttribute(C_TAB_IDENTITY,
                                                              .規制新スキーム報告ID)
                                xmlUniqueIDNode.SetAttribute(C_TAB_AUTHORITY,
                                                             .規制エリアID)
                                xmlSubstanceNode.AppendChild(xmlUniqueIDNode)
                                ' Inserted directly before ProductPart, after every entry placed
                                ' earlier in this loop.
                                xmlProductNode.InsertBefore(xmlSubstanceNode,
                                                             xmlParentsNode)
                        End Select
                    End With

                Next
            End If

            Dim xmlPDFChildNode As XmlNode
            xmlMainNodes = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' The list is fetched again and its first Main is kept in a separate variable, because
            ' the replacement below uses both.
            xmlPDFChildNode = xmlMainNodes(0)
            ' The Product node was edited in place, so these replacements put Product and Main
            ' back at their own positions before saving.
            xmlMainNodes(0).ReplaceChild(xmlProductNode, xmlGrOuppNodes(0))
            ' Main must be a direct child of the document, that is the root element. If it is
            ' nested deeper, ReplaceChild throws and the file is not saved.
            xmlDoc.ReplaceChild(xmlPDFChildNode, xmlMainNodes(0))
            ' Saves over the path passed in, so the template file itself is rewritten. No failure
            ' path reaches this Save.
            xmlDoc.Save(strXmlPath)
            ' Assigning to the function name sets the result that the Finally block logs. The
            ' early Return False paths log False.
            funcblnSetRegulationInfo = True
        Catch ex As Exception

            ' Every exception ends here with the same code AE00198, including XML load errors,
            ' missing nodes and number conversion failures. The exception is kept in
            ' CommonUtils.errorContent.
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is kept in CommonUtils.errorContent for the caller, while strErrMsg
            ' carries only the fixed code.
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            ' The Finally block still runs after this Return, so the database is closed and the
            ' end line is logged.
            Return False

        Finally
            ' Closes the connection on every path: success, early Return False and exception. When
            ' no rows were given, sqlhet is Nothing and there is nothing to close.
            If sqlhet IsNot Nothing Then
                sqlhet.subCloseDB()
            End If

            ' The end line is logged on every path. CStr renders the result as "True" or "False".
            CommonLog.Loggers.Out.Info(
                           "funcblnSetRegulationInfo(String,DataTable,String) end " &
                           "Return =" & CStr(funcblnSetRegulationInfo))
        End Try

    End Function
End Class
