' Turns regulation rows into substance and substance-group XML elements through a caller-supplied
' XmlTextWriter, and rewrites the product-part content of an existing XML file on disk. The
' writer-based functions emit elements at the writer's current position, so the caller decides
' where they land and must have the surrounding elements open. The file-based functions load the
' document, locate the first product element under a namespace read from the main element, hand it
' to funcblnSetProductNode to fill, and save over the same path. Every function logs its start and
' end, returns True on success, and reports failure by setting its ByRef message argument to the
' code "AE00198".
Imports System.Xml
Imports System.Windows.Forms
Imports Common.CommonProperty.Param

Partial Public Class CommonXMLFileIAA
#Region "ダウンロードデータChemSherpaへ出力処理"

#Region "規制情報ノード設定"

    ''' <summary>
    ''' 規制情報ノードを設定する
    ''' </summary>
    ''' <param name="wtWriter">XMLライター</param>
    ''' <param name="dtbRegulationData">規制情報Datatable</param>
    ''' <param name="strMsg">処理メッセージ</param>
    ''' <returns>正常処理の場合 True</returns>
    ''' <remarks></remarks>
    Private Overloads Shared Function funcblnSetRegulationInfo(ByRef wtWriter As XmlTextWriter,
                                                               ByVal dtbRegulationData As CommonDataSet.RegulationDataTableDataTable,
                                                               ByRef strMsg As String) As Boolean
        ' Takes the regulation rows, fills in each row's type, threshold denominator, denominator
        ' and sort order from an area table in the local SQLite database, and sorts them. It then
        ' writes one substance element for each row of type "C" and one substance-group element
        ' for each row of type "G". Each element holds exemptions, mass-percent,
        ' material-mass-percent, threshold and unique-id children. Rows of any other type write
        ' nothing. A missing lookup table or any exception returns False with the message code.
        CommonLog.Loggers.Out.Info("funcblnSetRegulationInfo(XmlTextWriter,DataTable,String) start")

        '関数戻り値定義
        Dim blnRet As Boolean = False

        Dim dvResult As DataView
        Dim drResult() As DataRow
        Dim drGrpResult() As DataRow
        Dim drUseResult() As DataRow

        ' These lookup tables start empty, are each filled from the database the first time a row
        ' needs them, and are then reused for every later row. A query that returns no rows ends
        ' the whole method with False.
        Dim dtbArea As New DataTable
        Dim dtbChangeData As New DataTable
        Dim dtbRegulation As New DataTable
        ' This receives a copy of the input, so the enrichment and re-sorting below never change
        ' the caller's table.
        Dim dtbRegulationData2 As New CommonDataSet.RegulationDataTableDataTable
        Dim dtbSubstance As New DataTable
        Dim dtbUsgList As New DataTable
        Dim dtbSubstanceGrpNm As New DataTable

        Dim strSetInfoArray() As String
        Dim strUseSplit() As String
        Dim strRegUseCd As String = String.Empty
        Dim strRegulationAbb As String = String.Empty
        Dim strRegulationUseID As String = String.Empty
        Dim strRegulationID As String = String.Empty
        Dim strRegulationIUD As String = String.Empty
        Dim strRegulationUse As String = String.Empty
        Dim strUnique As String = String.Empty
        Dim strAppvalue As String = String.Empty
        Dim strRegulationValType As String = String.Empty
        ' The database is opened only when there are rows to process. The Finally block closes it
        ' on every exit path, including the early Return False statements inside the Try.
        Dim db As SQLiteDBHelper = Nothing
        Try
            ' With no rows at all, one placeholder substance and one placeholder substance group
            ' are still written. Their attributes are empty, both percentages are "0" and the
            ' above-level flag is false, so the output always carries both element shapes.
            If dtbRegulationData Is Nothing OrElse dtbRegulationData.Rows.Count = 0 Then

                ' The placeholder nesting matches the populated case: an exemptions element holds
                ' one exemption and one unique-id, followed by mass-percent,
                ' material-mass-percent, threshold and the element's own unique-id.
                wtWriter.WriteStartElement(C_TAB_SUBSTANCE)
                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Empty)
                wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_MASSPERCENT)
                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_MATMASSPERCENT)
                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_THRESHOLD)
                wtWriter.WriteAttributeString(C_TAB_ABOVELEVEL, C_VALUE_FALSE)
                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_REPORTTHRESHOLD, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteEndElement()

                ' This is the same placeholder shape as the substance above, written under the
                ' substance-group element name.
                wtWriter.WriteStartElement(C_TAB_SUBSTANCEGROUP)
                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Empty)
                wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_MASSPERCENT)
                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_MATMASSPERCENT)
                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_THRESHOLD)
                wtWriter.WriteAttributeString(C_TAB_ABOVELEVEL, C_VALUE_FALSE)
                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_REPORTTHRESHOLD, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                wtWriter.WriteEndElement()
                wtWriter.WriteEndElement()

            Else
                ' The database file is the configured data path joined directly with the
                ' configured database name, with no separator added here.
                db = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                db.subOpenDB()
                '規制情報データをコピー
                dtbRegulationData2 = CType(dtbRegulationData.Copy, CommonDataSet.RegulationDataTableDataTable)
                ' First pass: each copied row is enriched from the area table. The second pass
                ' below depends on the type and order values set here.
                For Each drRegulationInfo As CommonDataSet.RegulationDataTableRow In dtbRegulationData2.Rows
                    ' The area table is loaded only once, on the first row. If it is still empty
                    ' after the query, the method fails before any element is written.
                    If dtbArea.Rows.Count <= 0 Then
                        db.subExecuteDataTable(C_AREA_SQL, Nothing, dtbArea)
                        If dtbArea.Rows.Count <= 0 Then
                            ' Returning here runs the Finally block, which closes the database.
                            ' blnRet is still False, so the end log reports False.
                            strMsg = "AE00198"
                            Return False
                        End If
                    End If
                    ' A row matches only when both its area ID and its report ID agree with the
                    ' same area record. Only the first match is used.
                    drResult = dtbArea.Select("AREA_ID = '" & drRegulationInfo.規制エリアID _
                                                & "' AND NS_REPORT_ID = '" & drRegulationInfo.規制新スキーム報告ID & "'")
                    ' When no area record matches, the row keeps whatever type, denominator and
                    ' sort values it arrived with. The type decides later whether anything is
                    ' written for it.
                    If drResult.Length > 0 Then
                        drRegulationInfo.物質コード種別 = drResult(0).Item(C_CHEMICAL_TYPE).ToString '物質コード種別
                        drRegulationInfo.閾値分母 = drResult(0).Item(C_TRESHOLD_NAME_E).ToString '閾値分母
                        drRegulationInfo.分母 = drResult(0).Item(C_DENOMINATORE).ToString '分母
                        ' The sort-order column is set through the row's Item indexer by column
                        ' name rather than through a typed property.
                        drRegulationInfo.Item("並び順") = drResult(0).Item(C_SORT_NO)
                    End If
                Next drRegulationInfo
                '並び順でソート
                dvResult = dtbRegulationData2.DefaultView
                ' The sort is by type, then CAS number, then area sort order. For example, rows
                ' typed "G"/"C"/"C" with CAS numbers "B"/"B"/"A" come out as C-A, C-B, G-B, so all
                ' substances are written before all substance groups.
                dvResult.Sort = "物質コード種別 ASC,規制CAS番号 ASC, 並び順 ASC"
                ' Sorting a DataView does not reorder the table's own Rows collection. ToTable
                ' materialises the rows in view order so they can be iterated in that order.
                dtbChangeData = dvResult.ToTable.Copy

                ' The typed table is emptied and refilled from the sorted copy, so the loop below
                ' reads typed rows in sorted order. Columns the typed schema lacks are ignored by
                ' the merge.
                dtbRegulationData2.Clear()
                dtbRegulationData2.Merge(dtbChangeData, True, MissingSchemaAction.Ignore)

                ' Second pass: each sorted row becomes one XML element, chosen by its type code.
                For Each drRowsData As CommonDataSet.RegulationDataTableRow In dtbRegulationData2.Rows


                    ' These values are reset once per regulation row. The exemption loop below
                    ' also resets the identity, description and unique id for each entry.
                    strRegulationAbb = String.Empty
                    strRegulationUseID = String.Empty
                    strRegulationID = String.Empty
                    strRegulationIUD = String.Empty
                    strRegulationUse = String.Empty
                    strUnique = String.Empty
                    strRegulationValType = String.Empty
                    strAppvalue = String.Empty

                    ' The "G" and "C" branches below write the same structure. They differ only in
                    ' the element name and in the table and key used to look up the name
                    ' attribute.
                    With drRowsData

                        '規制物質種別
                        If "G".Equals(.物質コード種別) Then

                            ' This opens the substance-group element. Every attribute must be
                            ' written before its first child element, and the element is closed at
                            ' the end of this branch.
                            wtWriter.WriteStartElement(C_TAB_SUBSTANCEGROUP)
                            ' The group-name table is loaded lazily on the first "G" row. An empty
                            ' result aborts the whole method.
                            If dtbSubstanceGrpNm.Rows.Count <= 0 Then
                                db.subExecuteDataTable(C_SUBSTANCEGROUPNM_SQL, Nothing, dtbSubstanceGrpNm)
                                If dtbSubstanceGrpNm.Rows.Count <= 0 Then
                                    strMsg = "AE00198"
                                    Return False
                                End If
                            End If

                            '物質群名称
                            drGrpResult = dtbSubstanceGrpNm.Select("USE_ID = '" & .規制CAS番号 & "'")
                            ' The group name is matched on USE_ID against the row's CAS number.
                            ' With no match, the name attribute is written empty rather than
                            ' omitted.
                            If drGrpResult.Length > 0 Then
                                wtWriter.WriteAttributeString(C_TAB_NAME, drGrpResult(0).Item(C_GROUP_NME).ToString)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                            End If
                            '規制コメント
                            If Not String.IsNullOrEmpty(.規制コメント) OrElse Not String.IsNullOrEmpty(.規制含有量) OrElse
                                Not String.IsNullOrEmpty(.単位) Then
                                ' The three values are joined with "@" whenever any one is
                                ' non-empty. For example, comment "x", empty content and unit
                                ' "ppm" give "x@@ppm".
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, .規制コメント & "@" & .規制含有量 & "@" & .単位)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Empty)
                            End If
                            '規制用途コード
                            strRegUseCd = .規制用途コード

                            '２．３ exemptions定義
                            strUseSplit = strRegUseCd.Split(CChar(","))
                            ' Usage codes are comma-separated, and each entry gets its own
                            ' exemptions element. String.Split always returns at least one entry,
                            ' so an empty code string yields one empty entry, and one exemptions
                            ' block with empty attributes is written.
                            If strUseSplit.Length > 0 Then
                                For Each strUse As String In strUseSplit
                                    ' These three values are cleared for each entry, so a failed
                                    ' lookup writes empty attributes instead of values left over
                                    ' from the previous entry.
                                    strRegulationIUD = String.Empty
                                    strRegulationUse = String.Empty
                                    strUnique = String.Empty
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                                    ' An entry is only resolved when it splits on "-" into exactly
                                    ' two parts: the regulation abbreviation and the usage display
                                    ' string. "ABC-12" is resolved, while "ABC" or "A-B-C" produce
                                    ' empty attributes.
                                    strSetInfoArray = strUse.Split(CChar("-"))
                                    If strSetInfoArray.Length = 2 Then
                                        strRegulationAbb = strSetInfoArray(0)
                                        strRegulationUseID = strSetInfoArray(1)

                                        ' The regulation table is shared between the "G" and "C"
                                        ' branches and is loaded once, on the first two-part
                                        ' entry.
                                        If dtbRegulation.Rows.Count <= 0 Then
                                            db.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulation)
                                            If dtbRegulation.Rows.Count <= 0 Then
                                                strMsg = "AE00198"
                                                Return False
                                            End If
                                        End If
                                        '規制略称
                                        drResult = dtbRegulation.Select("REGULATION_ABB = '" & strRegulationAbb & "'")
                                        ' The first regulation whose abbreviation matches supplies
                                        ' both the regulation ID used for the usage lookup and the
                                        ' version used in the unique ID.
                                        If drResult.Length > 0 Then
                                            strRegulationID = drResult(0).Item(C_REGULATION_ID).ToString
                                            ' The usage list is loaded only once a regulation has
                                            ' matched, so rows whose abbreviations never match do
                                            ' not trigger this query.
                                            If dtbUsgList.Rows.Count <= 0 Then
                                                db.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUsgList)
                                                If dtbUsgList.Rows.Count <= 0 Then
                                                    strMsg = "AE00198"
                                                    Return False
                                                End If
                                            End If
                                            '規制用途
                                            drUseResult = dtbUsgList.Select("REGULATION_ID = '" & strRegulationID _
                                                                          & "' AND DISPLAY_STRING = '" & strRegulationUseID & "'")
                                            ' If the usage is not found, identity and description
                                            ' stay empty, but the unique ID is still built from
                                            ' the matched regulation.
                                            If drUseResult.Length > 0 Then
                                                strRegulationIUD = drUseResult(0).Item(C_USE_ID).ToString
                                                strRegulationUse = drUseResult(0).Item(C_DESCRIPTION).ToString
                                            End If
                                            ' Abbreviation "ABC" with regulation version "2" gives
                                            ' the unique ID "ABC_2".
                                            strUnique = strRegulationAbb & "_" & drResult(0).Item(C_REGULATION_VER).ToString
                                        End If
                                    End If
                                    ' These attributes are written whether or not the lookups
                                    ' succeeded, so every usage entry produces an exemption
                                    ' element.
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strRegulationIUD)
                                    wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, strRegulationUse)
                                    wtWriter.WriteEndElement()
                                    ' The unique-id is a sibling of the exemption inside the same
                                    ' exemptions element, because the exemption was closed on the
                                    ' line before.
                                    wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strUnique)
                                    ' The authority is filled with the operating-group constant
                                    ' only when a unique ID was built. Otherwise both unique-id
                                    ' attributes are empty.
                                    If String.IsNullOrEmpty(strUnique) Then
                                        wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                                    Else
                                        wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_OPERATE_GROUP_NM)
                                    End If

                                    wtWriter.WriteEndElement()
                                    wtWriter.WriteEndElement()
                                Next
                            Else
                                '２．５ exemptions定義
                                wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                                ' This block writes an exemptions element with empty exemption and
                                ' unique-id attributes, in the same shape as a resolved entry.
                                wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                                '番号
                                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                                '名前
                                wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, String.Empty)
                                wtWriter.WriteEndElement()
                                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                                '番号
                                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                                '名前
                                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                                wtWriter.WriteEndElement()
                                wtWriter.WriteEndElement()
                            End If
                            '２．６ mass-percent definition
                            wtWriter.WriteStartElement(C_TAB_MASSPERCENT)
                            ' The stored content is scaled by 0.0001. For example, "500" becomes
                            ' 0.05, formatted with the eight-place format constant. CDec on a
                            ' non-numeric value throws, and the Catch block turns that into the
                            ' failure code.
                            If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                '規制含有率
                                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT_8))
                            Else
                                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                            End If
                            wtWriter.WriteEndElement()
                            '２．７ material-mass-percent
                            wtWriter.WriteStartElement(C_TAB_MATMASSPERCENT)
                            ' The material mass percent carries the scaled value only when the
                            ' area denominator is "2", and it uses a different format constant
                            ' from the mass percent. Any other denominator writes "0".
                            If "2".Equals(.分母) Then
                                If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                    '規制含有率
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT))
                                Else
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                                End If
                            Else
                                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                            End If
                            ' The threshold denominator taken from the area table becomes the
                            ' report-threshold attribute of the threshold element below.
                            strAppvalue = .閾値分母
                            wtWriter.WriteEndElement()
                            '２．８ threshold
                            wtWriter.WriteStartElement(C_TAB_THRESHOLD)
                            '規制含有判定
                            If ("Y".Equals(.規制含有判定)) Then
                                ' "Y" maps to the true constant, "N" to the false constant, and
                                ' the entry constant to its own output constant. Any other value
                                ' leaves the attribute empty, because the variable is reset at the
                                ' start of each row.
                                strRegulationValType = C_VALUE_TRUE
                            ElseIf ("N".Equals(.規制含有判定)) Then
                                strRegulationValType = C_VALUE_FALSE
                            ElseIf (C_TAB_ABOVELEVEL_ENTRY.Equals(.規制含有判定)) Then
                                strRegulationValType = C_TAB_ABOVELEVEL_EY
                            End If

                            wtWriter.WriteAttributeString(C_TAB_ABOVELEVEL, strRegulationValType)
                            ' Usage and part are joined with "@" when either is present. For
                            ' example, usage "cable" with an empty part gives "cable@".
                            If Not String.IsNullOrEmpty(.規制使用用途) OrElse Not String.IsNullOrEmpty(.規制使用部位) Then
                                '規制使用用途 　規制使用部位
                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, .規制使用用途 & "@" & .規制使用部位)
                            Else
                                '規制使用用途 　規制使用部位
                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, String.Empty)
                            End If
                            ' This writes the threshold denominator set before the element was
                            ' opened.
                            wtWriter.WriteAttributeString(C_TAB_REPORTTHRESHOLD, strAppvalue)

                            wtWriter.WriteEndElement()
                            '２．９ unique-id
                            wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                            ' The element's own unique-id pairs the report ID as identity with the
                            ' area ID as authority. These are the same two keys used to match the
                            ' area record in the first pass.
                            wtWriter.WriteAttributeString(C_TAB_IDENTITY, .規制新スキーム報告ID)
                            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, .規制エリアID)
                            wtWriter.WriteEndElement()

                            ' This closes the substance-group element opened at the top of the
                            ' branch.
                            wtWriter.WriteEndElement()
                        ElseIf "C".Equals(.物質コード種別) Then
                            ' This branch mirrors the "G" branch, but the element is a substance
                            ' and its name comes from the substance table, matched on CHEMICAL_CD.
                            wtWriter.WriteStartElement(C_TAB_SUBSTANCE)
                            ' The substance table is loaded lazily on the first "C" row. An empty
                            ' result aborts the whole method.
                            If dtbSubstance.Rows.Count <= 0 Then
                                db.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                                If dtbSubstance.Rows.Count <= 0 Then
                                    strMsg = "AE00198"
                                    Return False
                                End If
                            End If

                            'CAS番号
                            drResult = dtbSubstance.Select("CHEMICAL_CD = '" & .規制CAS番号 & "'")
                            ' With no CAS match, the name attribute is written empty.
                            If drResult.Length > 0 Then
                                '物質名称
                                wtWriter.WriteAttributeString(C_TAB_NAME, drResult(0).Item(C_SUBSTANCE_NME).ToString)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                            End If
                            '規制コメント
                            If Not String.IsNullOrEmpty(.規制コメント) OrElse Not String.IsNullOrEmpty(.規制含有量) OrElse
                                Not String.IsNullOrEmpty(.単位) Then
                                ' Same "@" joining as in the group branch: all three parts are
                                ' kept, in order, even when some are empty.
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, .規制コメント & "@" & .規制含有量 & "@" & .単位)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Empty)
                            End If
                            '規制用途コード
                            strRegUseCd = .規制用途コード

                            '２．３ exemptions定義
                            strUseSplit = strRegUseCd.Split(CChar(","))
                            If strUseSplit.Length > 0 Then
                                ' Each comma-separated usage entry produces its own exemptions
                                ' element, exactly as in the group branch.
                                For Each strUse As String In strUseSplit
                                    strRegulationIUD = String.Empty
                                    strRegulationUse = String.Empty
                                    strUnique = String.Empty
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                                    ' Only two-part "abbreviation-usage" entries are looked up;
                                    ' anything else writes empty attributes.
                                    strSetInfoArray = strUse.Split(CChar("-"))
                                    If strSetInfoArray.Length = 2 Then
                                        strRegulationAbb = strSetInfoArray(0)
                                        strRegulationUseID = strSetInfoArray(1)

                                        ' This is the same regulation table the group branch may
                                        ' already have loaded, so the query runs at most once per
                                        ' call.
                                        If dtbRegulation.Rows.Count <= 0 Then
                                            db.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulation)
                                            If dtbRegulation.Rows.Count <= 0 Then
                                                strMsg = "AE00198"
                                                Return False
                                            End If
                                        End If
                                        '規制略称
                                        drResult = dtbRegulation.Select("REGULATION_ABB = '" & strRegulationAbb & "'")
                                        If drResult.Length > 0 Then
                                            strRegulationID = drResult(0).Item(C_REGULATION_ID).ToString
                                            If dtbUsgList.Rows.Count <= 0 Then
                                                db.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUsgList)
                                                If dtbUsgList.Rows.Count <= 0 Then
                                                    strMsg = "AE00198"
                                                    Return False
                                                End If
                                            End If
                                            '規制用途
                                            drUseResult = dtbUsgList.Select("REGULATION_ID = '" & strRegulationID _
                                                                          & "' AND DISPLAY_STRING = '" & strRegulationUseID & "'")
                                            If drUseResult.Length > 0 Then
                                                strRegulationIUD = drUseResult(0).Item(C_USE_ID).ToString
                                                strRegulationUse = drUseResult(0).Item(C_DESCRIPTION).ToString
                                            End If
                                            ' The unique ID is the abbreviation, "_", and the
                                            ' regulation version of the first matching regulation.
                                            strUnique = strRegulationAbb & "_" & drResult(0).Item(C_REGULATION_VER).ToString
                                        End If
                                    End If
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strRegulationIUD)
                                    wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, strRegulationUse)
                                    wtWriter.WriteEndElement()
                                    wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strUnique)
                                    ' The operating-group authority accompanies only a non-empty
                                    ' unique ID.
                                    If String.IsNullOrEmpty(strUnique) Then
                                        wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                                    Else
                                        wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_OPERATE_GROUP_NM)
                                    End If

                                    wtWriter.WriteEndElement()
                                    wtWriter.WriteEndElement()
                                Next
                            Else
                                '２．５ exemptions定義
                                wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                                ' This block writes an exemptions element whose exemption and
                                ' unique-id attributes are all empty.
                                wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                                '番号
                                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                                '名前
                                wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, String.Empty)
                                wtWriter.WriteEndElement()
                                wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                                '番号
                                wtWriter.WriteAttributeString(C_TAB_IDENTITY, String.Empty)
                                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, String.Empty)
                                wtWriter.WriteEndElement()
                                wtWriter.WriteEndElement()
                            End If

                            '２．６ mass-percent definition
                            wtWriter.WriteStartElement(C_TAB_MASSPERCENT)
                            ' Same 0.0001 scaling as the group branch: "1000" becomes 0.1 in the
                            ' eight-place format.
                            If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                '規制含有率
                                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT_8))
                            Else
                                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                            End If
                            wtWriter.WriteEndElement()
                            '２．７ material-mass-percent
                            wtWriter.WriteStartElement(C_TAB_MATMASSPERCENT)
                            ' The scaled value is written only for denominator "2"; every other
                            ' denominator writes "0".
                            If "2".Equals(.分母) Then
                                If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                    '規制含有率
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, (CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT))
                                Else
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                                End If
                            Else
                                wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, "0")
                            End If
                            strAppvalue = .閾値分母
                            wtWriter.WriteEndElement()
                            '２．８ threshold
                            wtWriter.WriteStartElement(C_TAB_THRESHOLD)
                            '規制含有判定
                            If ("Y".Equals(.規制含有判定)) Then
                                ' Same mapping as the group branch: unmatched judgement values
                                ' write an empty above-level attribute.
                                strRegulationValType = C_VALUE_TRUE
                            ElseIf ("N".Equals(.規制含有判定)) Then
                                strRegulationValType = C_VALUE_FALSE
                            ElseIf (C_TAB_ABOVELEVEL_ENTRY.Equals(.規制含有判定)) Then
                                strRegulationValType = C_TAB_ABOVELEVEL_EY
                            End If

                            wtWriter.WriteAttributeString(C_TAB_ABOVELEVEL, strRegulationValType)
                            ' The usage and part are joined with "@" whenever either is non-empty.
                            If Not String.IsNullOrEmpty(.規制使用用途) OrElse Not String.IsNullOrEmpty(.規制使用部位) Then
                                '規制使用用途 　規制使用部位
                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, .規制使用用途 & "@" & .規制使用部位)
                            Else
                                '規制使用用途 　規制使用部位
                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, String.Empty)
                            End If
                            ' The threshold denominator read from the area table, or carried over
                            ' from the input when no area matched.
                            wtWriter.WriteAttributeString(C_TAB_REPORTTHRESHOLD, strAppvalue)

                            wtWriter.WriteEndElement()
                            '２．９ unique-id
                            wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                            ' The report ID and area ID identify the regulation source of this
                            ' substance.
                            wtWriter.WriteAttributeString(C_TAB_IDENTITY, .規制新スキーム報告ID)
                            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, .規制エリアID)
                            wtWriter.WriteEndElement()
                            ' This closes the substance element.
                            wtWriter.WriteEndElement()
                        End If

                    End With
                Next
            End If
            '返却値設定
            blnRet = True
        Catch ex As Exception
            ' Any exception, such as a non-numeric content value or a failing query, is logged,
            ' stored in CommonUtils.errorContent and reported with the message code. Elements
            ' already opened on the writer are left as they are.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            'バージョンファイルの更新に失敗しました。
            strMsg = "AE00198"
            blnRet = False
        Finally
            ' The connection is closed only if it was created, which happens only on the non-empty
            ' path.
            If db IsNot Nothing Then
                db.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnSetRegulationInfo(XmlTextWriter,DataTable,String) end " &
                       "Return =" & CStr(blnRet))
        End Try
        Return blnRet
    End Function
#End Region

#Region "分析元素"

    ''' <summary>
    ''' AnalysisInfoBookを元にXMLタグ更新処理を行う
    ''' </summary>
    ''' <param name="strXmlPath">更新ファイル名</param>
    ''' <param name="dtbElementData">分析元素情報DataTable</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>正常処理の場合 True</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function funcblnSetElementInfo(ByVal strXmlPath As String, _
                                                           ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, _
                                                           ByRef strErrMsg As String) As Boolean

        ' Loads the XML file, removes every product-part child of the first product element, asks
        ' funcblnSetProductNode to add new content from the table, and saves over the same file.
        ' Because the removal happens in memory, a failure before Save leaves the file on disk
        ' unchanged.
        CommonLog.Loggers.Out.Info("funcblnSetElementInfo(String,DataTable,String) start")

        '関数戻り値定義
        Dim blnRet As Boolean = False

        'Manifest作成用オブジェクト
        Dim objManifestXml As New XmlDocument
        Dim xmlMainElements As XmlNodeList
        Dim xmlProductElements As XmlNodeList
        Dim xmlProductPartElements As XmlNodeList
        Dim objNamespaceManager As XmlNamespaceManager
        Dim objProductElement As XmlElement

        Dim strNameSpace As String
        Dim nodFindChild As XmlNode
        Dim db As SQLiteDBHelper = Nothing
        strNameSpace = String.Empty
        Try

            'XMLが存在する場合
            objManifestXml.Load(strXmlPath)

            ' The first element with the main tag name is treated as the document's main element,
            ' and its namespace attribute supplies the namespace for the XPath queries. A missing
            ' element or attribute throws, and the Catch block handles it.
            xmlMainElements = objManifestXml.GetElementsByTagName(C_TAB_MAIN)
            strNameSpace = xmlMainElements(0).Attributes(C_TAB_XMLNS).Value

            objNamespaceManager = New XmlNamespaceManager(objManifestXml.NameTable)
            ' XPath does not match default-namespace elements by unprefixed names, so the
            ' document's namespace is bound to the prefix "ns" for the queries below.
            objNamespaceManager.AddNamespace("ns", strNameSpace)

            '子要素をすべて取得(分析物質書を取得)
            xmlProductElements = objManifestXml.SelectNodes("//ns:Product", objNamespaceManager)
            ' Only the first product element anywhere in the document is updated.
            objProductElement = CType(xmlProductElements(0), XmlElement)
            xmlProductPartElements = xmlProductElements(0).SelectNodes("ns:ProductPart", objNamespaceManager)

            '既に設定されていた分析元素情報を全件削除
            For Each nodChild As XmlNode In xmlProductPartElements.Cast(Of XmlNode)().ToList()
                ' The node list is copied to a List first, so removing children does not disturb
                ' the enumeration.
                objProductElement.RemoveChild(nodChild)
            Next
            '分析物質書ノードを設定する
            If funcblnSetProductNode(objManifestXml, objProductElement, dtbElementData, strErrMsg, strNameSpace) = False Then
                ' This returns without saving. The message is whatever funcblnSetProductNode put
                ' into strErrMsg.
                Return False
            End If

            ' These ReplaceChild calls require the product element to be a direct child of the
            ' main element, and the main element a direct child of the document. Otherwise
            ' ReplaceChild throws and the method fails.
            nodFindChild = xmlMainElements(0)
            xmlMainElements(0).ReplaceChild(objProductElement, xmlProductElements(0))
            objManifestXml.ReplaceChild(nodFindChild, xmlMainElements(0))
            ' The updated document overwrites the file it was loaded from.
            objManifestXml.Save(strXmlPath)

            '返却値設定
            blnRet = True
        Catch ex As Exception
            ' Load, XPath, replace and save failures all end here with the message code and False.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            'バージョンファイルの更新に失敗しました。
            strErrMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetElementInfo(String,DataTable,String) end " &
                       "Return =" & CStr(blnRet))
        End Try
        Return blnRet
    End Function
#End Region

#Region "Regionで追加"
    ''' <summary>
    ''' AnalysisInfoBookを元にXMLタグ追加処理を行う
    ''' </summary>
    ''' <param name="strXmlPath">更新ファイル名</param>
    ''' <param name="dtbElementData">分析元素情報DataTable</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>正常処理の場合 True</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function funcblnAddElementInfo(ByVal strXmlPath As String, _
                                                           ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, _
                                                           ByRef strErrMsg As String) As Boolean

        ' Works like funcblnSetElementInfo but keeps the existing product-part children, so the
        ' nodes added by funcblnSetProductNode sit alongside what the file already had. The file
        ' is saved only if every step succeeds.
        CommonLog.Loggers.Out.Info("funcblnAddElementInfo(String,DataTable,String) start")

        '関数戻り値定義
        Dim blnRet As Boolean = False

        'Manifest作成用オブジェクト
        Dim objManifestXml As New XmlDocument
        Dim xmlMainElements As XmlNodeList
        Dim xmlProductElements As XmlNodeList
        Dim objNamespaceManager As XmlNamespaceManager
        Dim objProductElement As XmlElement
        Dim strNameSpace As String
        Dim nodFindChild As XmlNode
        Dim db As SQLiteDBHelper = Nothing
        strNameSpace = String.Empty
        Try


            'XMLが存在する場合
            objManifestXml.Load(strXmlPath)

            xmlMainElements = objManifestXml.GetElementsByTagName(C_TAB_MAIN)
            strNameSpace = xmlMainElements(0).Attributes(C_TAB_XMLNS).Value

            objNamespaceManager = New XmlNamespaceManager(objManifestXml.NameTable)
            objNamespaceManager.AddNamespace("ns", strNameSpace)

            '子要素をすべて取得(分析物質書を取得)
            xmlProductElements = objManifestXml.SelectNodes("//ns:Product", objNamespaceManager)
            ' The first product element in the document is the one extended.
            objProductElement = CType(xmlProductElements(0), XmlElement)
            '分析物質書ノードを設定する 
            If funcblnSetProductNode(objManifestXml, objProductElement, dtbElementData, strErrMsg, strNameSpace) = False Then
                ' Nothing is saved when node creation fails, so the file on disk stays unchanged.
                Return False
            End If
            ' The main element is looked up again by tag name after funcblnSetProductNode has
            ' modified the document.
            xmlMainElements = objManifestXml.GetElementsByTagName(C_TAB_MAIN)
            nodFindChild = xmlMainElements(0)
            xmlMainElements(0).ReplaceChild(objProductElement, xmlProductElements(0))
            objManifestXml.ReplaceChild(nodFindChild, xmlMainElements(0))
            '返却値設定
            objManifestXml.Save(strXmlPath)
            ' Success is recorded only after Save returns, so a save failure is reported through
            ' the Catch block.
            blnRet = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            'バージョンファイルの更新に失敗しました。
            strErrMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnAddElementInfo(String,DataTable,String) end " &
                       "Return =" & CStr(blnRet))
        End Try
        Return blnRet
    End Function

    ''' <summary>
    ''' Toolノードを設定する
    ''' </summary>
    ''' <param name="wtWriter">XMLライター</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>正常処理の場合 True</returns>
    ''' <remarks></remarks>
    Private Overloads Shared Function funcblnSetToolInfo(ByRef wtWriter As XmlTextWriter,
                                                         ByRef strMsg As String) As Boolean
        ' Writes one tool element carrying a fixed identity string and the operating-group
        ' constant as authority, at the writer's current position.
        CommonLog.Loggers.Out.Info("funcblnSetToolInfo(XmlTextWriter,String) start")

        '関数戻り値定義
        Dim blnRet As Boolean = False
        Try
            wtWriter.WriteStartElement(C_TAB_TOOLNAMEVERSIONID)
            wtWriter.WriteAttributeString(C_TAB_IDENTITY, "chemSHERPAA0.00.01")
            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_OPERATE_GROUP_NM)
            ' WriteFullEndElement writes an explicit closing tag instead of a self-closing one,
            ' even though the element has no content.
            wtWriter.WriteFullEndElement()

            '返却値設定
            blnRet = True
        Catch ex As Exception
            ' A writer exception, for example one raised when the writer is in a state that cannot
            ' accept an element, is logged and reported with the message code.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            'バージョンファイルの更新に失敗しました。
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnSetToolInfo(XmlTextWriter,String) end " &
                       "Return =" & CStr(blnRet))
        End Try
        Return blnRet
    End Function

#End Region

#End Region

End Class
