Option Strict On

Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports Common.CommonDataSet

Partial Public Class CommonXMLFileIAA


    ''' <summary>IEC62474のエリア情報を取得する</summary>
    ''' <remarks>取得結果を引数のDataTableにマージする</remarks>
    Private Shared Sub SubAreaInfo(ByRef dtbAreaInfo As RegulationDataTableDataTable)

        ' Start and end are logged as a pair. The end entry is written from the Finally block, so
        ' it appears after a successful merge and after an exception alike.
        CommonLog.Loggers.Out.Info("SubAreaInfo(DataTable) start")

        ' The untyped result table receives whatever columns the query returns. The aliases in the
        ' SELECT give those columns the names the typed RegulationDataTable uses, such as 規制CAS番号,
        ' 閾値分母 and IEC報告ID, because Merge matches columns by name.
        Dim dtbResult As DataTable
        Dim strSQL As New StringBuilder
        ' Declared as Nothing before the Try, so the helper variable is in scope in the Catch and
        ' Finally blocks.
        Dim clsDBHelper As SQLiteDBHelper = Nothing
        dtbResult = New DataTable()

        Try
            'DBヘルパークラスのオブジェクトを生成する
            clsDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            ' The connection must be open before subExecuteDataTable runs the query below.
            clsDBHelper.subOpenDB()
            ' The query embeds its only condition, the literal area ID, directly in the SQL text,
            ' so no bound parameters are needed and an empty array is passed.
            Dim parameters As SQLite.SQLiteParameter() = {}

            With strSQL
                .Append("SELECT                             ")
                .Append("    MAI.AREA_ID                    AS 規制エリアID ")
                .Append("   ,MAI.NS_REPORT_ID               AS 規制新スキーム報告ID ")
                .Append("   ,MAI.REPORT_ID                  AS IEC報告ID ")
                .Append("   ,MAI.CHEMICAL_CD                AS 規制CAS番号 ")
                .Append("   ,MAI.DENOMINATOR                AS 閾値分母 ")
                .Append("FROM M_AREA_INFO MAI                          ")
                ' Only rows of the IEC62474 area are read. Other areas in the master table never
                ' reach the caller's table through this method.
                .Append("WHERE MAI.AREA_ID = 'IEC62474' ")
                ' The ORDER BY fixes the order in which areas are processed and written
                ' downstream.
                .Append("ORDER BY CHEMICAL_TYPE DESC, CHEMICAL_CD ASC, SORT_NO ASC ")
            End With

            ' The helper fills dtbResult in place. No rows is not treated as an error here: the
            ' caller's table then receives nothing from the merge.
            clsDBHelper.subExecuteDataTable(strSQL.ToString, parameters, dtbResult)
            ' The connection is closed before the merge, which works only on the in-memory rows.
            ' DefaultView.ToTable with no filter or sort copies the rows in the query's ORDER BY
            ' order. Merge with MissingSchemaAction.Ignore then adds them to the caller's table
            ' and drops any result column the typed table lacks.
            clsDBHelper.subCloseDB()

            'データバインドを行う
            dtbAreaInfo.Merge(dtbResult.DefaultView.ToTable(), True, MissingSchemaAction.Ignore)

        Catch ex As Exception
            ' The exception is passed on to the caller, and the Finally block still writes the end
            ' log entry.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("SubAreaInfo(DataTable) end")
        End Try
    End Sub

    ''' <summary>
    ''' 使用用途データから規制エリア情報を作成し、IECファイルを出力する
    ''' </summary>
    Private Shared Function funcblnJGPSSIConvert(ByRef dtb300Error As ErrorDataTableDataTable,
                                                 ByRef dtbLineCode600 As UsePartDataTableDataTable,
                                                 ByRef dtbLineCode700 As SubstanceDataTableDataTable,
                                                 ByRef dtbFormAreaInfo As RegulationDataTableDataTable,
                                                 ByVal struBaseInfo As CommonXMLFileIAA.struBaseInfo,
                                                 ByRef dtbProductData As ProductDataTableDataTable,
                                                 ByRef struClientData As CommonXMLFileIAA.struClientInfo,
                                                 ByRef struPublisher As CommonXMLFileIAA.struPublisherInfo,
                                                 ByRef drProduct As ProductDataTableRow,
                                                 ByVal intIdx As Integer,
                                                 ByRef arrErrList As List(Of String),
                                                 ByRef strMsg As String) As Boolean

        'DB接続インスタンス
        Dim clsDBHelper As SQLiteDBHelper = Nothing

        ' Collects the rows of all areas for one product. This is the table handed to the file
        ' output.
        Dim struAreaInfo As RegulationDataTableDataTable
        ' drFind is reused for three different searches: the 700 rows linked to a 600 row, the
        ' regulation type master and the regulation master. Each Select overwrites the previous
        ' result, so its contents are only meaningful right after the Select that filled it.
        Dim drFind As DataRow() = Nothing                                                               '検索結果
        Dim drFind3 As DataRow() = Nothing
        Dim drFind2 As DataRow() = Nothing                                                              '検索結果
        Dim drFind4 As DataRow() = Nothing
        Dim drSubstance As SubstanceDataTableRow = Nothing                                                '検索結果

        ' These strings are reassigned from the masters for each matched row before use. They
        ' carry no meaning across rows except strTextUse and strYNFlagLast, which accumulate per
        ' area.
        Dim strRegulationDispString As String = String.Empty                                            '規制表示文字列
        Dim strAreaId As String = String.Empty
        Dim strUseId As String = String.Empty
        Dim strRegulationId As String = String.Empty
        Dim strRegulationAbb As String = String.Empty
        Dim strRegulationCode As String = String.Empty
        Dim strCodeAbviation As String = String.Empty
        Dim strTextUse As String = String.Empty
        ' The area-wide inclusion flag starts at "N" and is reset to "N" for every area at the top
        ' of the area loop.
        Dim strYNFlagLast As String = "N"
        Dim dtbJudgeStock As New ErrorDataTableDataTable
        ' This ingredient table is created empty and handed unchanged to funcblnIECFile's writer
        ' in both branches below.
        Dim dtbIngredientInfo As New IngredientInfoDataTableDataTable
        ' intTextUse holds the zero-based position of the current 600 row in dtbLineCode600. It is
        ' the key for the linked 700 rows and for the pending error rows.
        Dim intTextUse As Integer = 0

        'エリア出力済みフラグ
        Dim blnContinue As Boolean = False

        '規制情報の取得用
        Dim dtbRegulationInfo As New DataTable
        ' The master tables start empty. An empty Rows.Count is the signal to load each one from
        ' the database on its first need, so each master is queried at most once per call and then
        ' reused for every area and row.
        Dim dtbRegulationType As New DataTable
        Dim dtbCONSUSEList As New DataTable
        Dim dtbCONSUSEYNList As New DataTable

        ' drCONSUSEFind2 holds the mapping rows whose JGP_USE equals the current USE_ID.
        ' drFindError holds pending error rows for the current 600 row index.
        Dim drCONSUSEFind2 As DataRow() = Nothing
        Dim drFindError As DataRow() = Nothing

        ' struAreaInfo is created per call, so each call starts with an empty product-level table
        ' that collects every area's rows for this one product.
        struAreaInfo = New RegulationDataTableDataTable

        ' The Try has only a Finally. Any exception goes to the caller, and every early Return
        ' False with AE10007 also passes through the Finally, which closes the database.
        Try
            'DBヘルパークラスのオブジェクトを生成する
            clsDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            ' One open connection serves every lazy master load made during this call. It is
            ' closed only in the Finally block.
            clsDBHelper.subOpenDB()

            'データ行生成
            Dim drAreaInfo As RegulationDataTableRow = _
                struAreaInfo.NewRegulationDataTableRow()

            ' drAreaInfo, created above, is never attached to a table. It is a scratch row whose
            ' ItemArray is copied into dtbAreaInfo, so later edits to it do not change rows
            ' already added. dtbAreaInfo is the per-area buffer, cleared at the start of each area
            ' and merged into struAreaInfo at its end.
            Dim dtbAreaInfo As RegulationDataTableDataTable = _
                 New RegulationDataTableDataTable()

            ' Usage data present: derive area rows from it. Otherwise the form's area rows are written
            ' directly.
            If dtbLineCode600.Rows.Count > 0 Then

                ' The YN mapping list is loaded before the area loop because every area needs it.
                ' If the query returns no rows, AE10007 is reported and False is returned before
                ' any file is written.
                If dtbCONSUSEYNList.Rows.Count <= 0 Then
                    ' Nothing is passed as the parameter array because the SQL constant needs no
                    ' bound values.
                    clsDBHelper.subExecuteDataTable(C_CON_USEYN_SQL, Nothing, dtbCONSUSEYNList)
                    If Not dtbCONSUSEYNList.Rows.Count > 0 Then
                        strMsg = "AE10007"
                        Return False
                    End If
                End If

                ' Per-area state is reset here. Everything below builds this area's rows in
                ' dtbAreaInfo before they are merged into struAreaInfo.
                For Each drArea As RegulationDataTableRow In dtbFormAreaInfo

                    ' blnContinue records whether this area already has a row in dtbAreaInfo. A
                    ' placeholder row is added only while it is False.
                    blnContinue = False
                    ' Rows from the previous area were already merged into struAreaInfo, so
                    ' clearing the buffer here loses nothing.
                    dtbAreaInfo.Clear()
                    ' Each area's flag is computed from its own mapping rows only, starting again
                    ' from "N".
                    strYNFlagLast = "N"
                    ' strTextUse collects this area's matched USE_IDs and must not carry over from
                    ' the previous area.
                    strTextUse = String.Empty

                    '検索行
                    drFind4 = dtbCONSUSEYNList.Select(
                     "AREA_ID = 'IEC62474' AND NS_REPORT_ID = '" & drArea.規制新スキーム報告ID & "'")

                    ' When no mapping row exists for the area's report ID, the Else branch records
                    ' a warning and writes the form's area row unchanged, skipping all matching.
                    If drFind4.Length > 0 Then

                        ' Each mapping row supplies one USE_ID for this area. One area can
                        ' therefore be matched against several usage categories, each adding its
                        ' own rows.
                        For Each drCONSUSEYN As DataRow In drFind4
                            ' Re-seed the scratch row from the area row for every mapping. Otherwise
                            ' fields set for the previous USE_ID, such as 規制用途コード, carry into this
                            ' one.
                            drAreaInfo.ItemArray = drArea.ItemArray

                            strAreaId = drCONSUSEYN(C_USE_ID).ToString

                            ' The 600 rows are matched to the mapping by their usage category
                            ' code. A USE_ID with no 600 rows leads to the placeholder branch at
                            ' the end of this loop.
                            drFind3 = dtbLineCode600.Select("使用用途分類コード = '" & drCONSUSEYN(C_USE_ID).ToString & "'")

                            ' When no 600 row has this category, the Else branch adds at most one
                            ' placeholder for the area.
                            If drFind3.Length > 0 Then

                                ' Every 600 row of this category yields at most one row in
                                ' dtbAreaInfo. A mismatching row only adds the area's single
                                ' placeholder.
                                For Each dr600UseData As UsePartDataTableRow In drFind3

                                    ' A 600 row whose use and part are both "-" takes the
                                    ' substance path without any check of its substance group. The
                                    ' Else branch requires group A17 for the same path.
                                    If "-".Equals(dr600UseData.使用用途) AndAlso "-".Equals(dr600UseData.使用部位) Then
                                        ' The position of this 600 row in dtbLineCode600 is the link
                                        ' key: 700 rows store it as text in 使用用途単位行. Reordering or
                                        ' deleting 600 rows before this point would attach the wrong
                                        ' substances.
                                        intTextUse = dtbLineCode600.Rows.IndexOf(dr600UseData)
                                        ' The index is compared as text. Example: the third 600
                                        ' row has index 2, so only 700 rows whose 使用用途単位行 is "2"
                                        ' are found.
                                        drFind = dtbLineCode700.Select("使用用途単位行 = '" & intTextUse & "'")

                                        ' A "-" row with no linked 700 row cannot be compared with
                                        ' the area's CAS number, so the Else branch below adds
                                        ' only the area's placeholder.
                                        If drFind.Length > 0 Then

                                            ' Only the first linked 700 row is compared against the
                                            ' area's CAS number.
                                            drSubstance = CType(drFind(0), SubstanceDataTableRow)

                                            ' The comparison is an exact, case-sensitive string
                                            ' match. A CAS number written differently on the two
                                            ' sides counts as a mismatch and adds only a
                                            ' placeholder.
                                            If drAreaInfo.規制CAS番号.Equals(drSubstance.CASNo) Then

                                                If String.IsNullOrEmpty(drSubstance.化合物含有量) OrElse String.IsNullOrWhiteSpace(drProduct.質量) OrElse "0".Equals(drProduct.質量) Then
                                                    ' A rate of "0" is written when the rate cannot be
                                                    ' computed. The content and unit below are still
                                                    ' copied from the 700 row.
                                                    drAreaInfo.規制含有率 = "0"
                                                Else
                                                    ' The guard above catches only an empty content, a
                                                    ' blank mass and the exact text "0". A mass such as
                                                    ' "0.0" reaches the division, and any non-numeric
                                                    ' text makes CDec throw. Example: content "250",
                                                    ' mass "50" gives 250 * 0.001 / 50 * 100000 = 500,
                                                    ' written as "500". Content "1", mass "3" gives
                                                    ' "33.3333".
                                                    drAreaInfo.規制含有率 = (CDec(drSubstance.化合物含有量) * 0.001D / CDec(drProduct.質量) * 100000D).ToString(C_DEC_FORMAT)
                                                End If
                                                ' The mass is copied from the 700 row as text, in
                                                ' the unit fixed below. The use and part also come
                                                ' from the 700 row, not from the 600 row.
                                                drAreaInfo.規制含有量 = drSubstance.化合物含有量
                                                drAreaInfo.単位 = "mg"
                                                drAreaInfo.規制使用用途 = drSubstance.使用用途
                                                drAreaInfo.規制使用部位 = drSubstance.使用部位

                                                ' Master tables are loaded once, on first need, and
                                                ' reused for the rest of the call. An empty master
                                                ' table aborts the whole conversion with AE10007.
                                                If dtbCONSUSEList.Rows.Count <= 0 Then
                                                    ' This load is repeated in all three match branches,
                                                    ' and the empty-count test makes only the first of
                                                    ' them query the database.
                                                    clsDBHelper.subExecuteDataTable(C_CON_USE_SQL, Nothing, dtbCONSUSEList)
                                                    If Not dtbCONSUSEList.Rows.Count > 0 Then
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If
                                                ' Only the first mapping row for this use is used.
                                                drCONSUSEFind2 = dtbCONSUSEList.Select("JGP_USE = '" & drCONSUSEYN(C_USE_ID).ToString & "'")

                                                ' 規制ID、規制用途ID対応
                                                If drCONSUSEFind2.Length > 0 Then
                                                    ' The regulation's own use ID is taken from the
                                                    ' mapping row found through JGP_USE. It is this ID,
                                                    ' not the usage category code, that is looked up in
                                                    ' the regulation type master.
                                                    strUseId = drCONSUSEFind2(0)(C_USE_ID).ToString
                                                    strRegulationId = drCONSUSEFind2(0)(C_REGULATION_ID).ToString
                                                    ' The regulation type master is loaded on first need
                                                    ' and reused. When it is empty after loading, the
                                                    ' whole conversion stops with AE10007.
                                                    If dtbRegulationType.Rows.Count <= 0 Then
                                                        clsDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbRegulationType)
                                                        If Not dtbRegulationType.Rows.Count > 0 Then
                                                            ' データなし 終了
                                                            strMsg = "AE10007"
                                                            Return False
                                                        End If
                                                    End If
                                                    ' Both the regulation ID and the use ID must match.
                                                    ' Without a match the display string becomes empty,
                                                    ' and the code below is not built.
                                                    drFind = dtbRegulationType.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")
                                                    If drFind.Length > 0 Then
                                                        ' Only the first matching type row is used when
                                                        ' several match.
                                                        strRegulationDispString = drFind(0)(C_DISPLAY_STRING).ToString
                                                    Else
                                                        strRegulationDispString = String.Empty
                                                    End If
                                                    '規制ID
                                                    If dtbRegulationInfo.Rows.Count <= 0 Then
                                                        clsDBHelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulationInfo)
                                                        If Not dtbRegulationInfo.Rows.Count > 0 Then
                                                            ' データなし 終了
                                                            strMsg = "AE10007"
                                                            Return False
                                                        End If
                                                    End If
                                                    ' Only the regulation ID is matched here. The first
                                                    ' row found supplies the abbreviation.
                                                    drFind = dtbRegulationInfo.Select("REGULATION_ID = '" & strRegulationId & "'")
                                                    If drFind.Length > 0 Then
                                                        ' An empty abbreviation also leaves the area's
                                                        ' copied 規制用途コード unchanged.
                                                        strCodeAbviation = drFind(0)(C_REGULATION_ABB).ToString
                                                    Else
                                                        strCodeAbviation = String.Empty
                                                    End If
                                                    If Not String.IsNullOrEmpty(strCodeAbviation) AndAlso Not String.IsNullOrEmpty(strRegulationDispString) Then
                                                        ' The code is set only when both parts were found,
                                                        ' for example "ABC" and "01" give "ABC-01".
                                                        ' Otherwise it keeps the value copied from the area
                                                        ' row.
                                                        drAreaInfo.規制用途コード = strCodeAbviation + "-" + strRegulationDispString
                                                    End If
                                                End If

                                                ' Every matched row appends its USE_ID, joined with
                                                ' "/", for example "U1/U2". Duplicates are kept when
                                                ' one USE_ID matches several 600 rows. The joined text
                                                ' goes onto every row of the area further down.
                                                If String.IsNullOrEmpty(strTextUse) Then
                                                    ' The first match for this area starts the list.
                                                    ' Later matches are appended after a "/".
                                                    strTextUse = drCONSUSEYN(C_USE_ID).ToString
                                                Else
                                                    strTextUse = strTextUse + "/" + drCONSUSEYN(C_USE_ID).ToString
                                                End If

                                                ' A non-empty 規制コメント marks the row as a real match.
                                                ' The placeholder test before the row add and the
                                                ' stamping loop after the mapping loop both check
                                                ' it, and the stamping loop later replaces it with
                                                ' the joined list.
                                                drAreaInfo.規制コメント = drCONSUSEYN(C_USE_ID).ToString
                                                ' Flag rule for the whole area: it starts at "N". Any
                                                ' null or empty YN_FALG blanks it for good, because
                                                ' "EY" only upgrades a non-empty value. "EY" otherwise
                                                ' raises it to "Entry Y", and other flags leave it
                                                ' unchanged.
                                                If IsDBNull(drCONSUSEYN("YN_FALG")) OrElse String.IsNullOrEmpty(drCONSUSEYN("YN_FALG").ToString) Then
                                                    ' Once empty, strYNFlagLast cannot be raised again
                                                    ' within this area, because the next branch requires
                                                    ' a non-empty value.
                                                    strYNFlagLast = String.Empty
                                                ElseIf C_TAB_ABOVELEVEL_EY.Equals(drCONSUSEYN("YN_FALG").ToString) AndAlso Not String.IsNullOrEmpty(strYNFlagLast) Then
                                                    ' Flags other than the EY constant leave the current
                                                    ' value as it is, for example "N" stays "N".
                                                    strYNFlagLast = C_TAB_ABOVELEVEL_ENTRY
                                                End If

                                                ' The substance paths drop pending error rows for
                                                ' this 600 index with item ID 600 or 300. Only the
                                                ' remaining rows are renumbered and copied to
                                                ' dtbErrInfo below.
                                                drFindError = dtbJudgeStock.Select("項目ID IN ('600','300') AND 行番号 = '" & intTextUse & "'")
                                                ' The loop walks the array returned by Select, not
                                                ' the table's Rows, so rows can be removed inside
                                                ' it.
                                                For Each drErrorRow As ErrorDataTableRow In drFindError
                                                    dtbJudgeStock.Rows.Remove(drErrorRow)
                                                Next
                                            Else
                                                ' エリア出力
                                                If Not blnContinue Then
                                                    ' The placeholder is a copy of the scratch row,
                                                    ' which was re-seeded from the area row for this
                                                    ' mapping. Its 規制コメント is normally empty, and a later
                                                    ' real match can overwrite it.
                                                    dtbAreaInfo.Rows.Add(drAreaInfo.ItemArray)
                                                    blnContinue = True
                                                End If
                                                ' Continue For skips both the row add and the error
                                                ' renumbering below. A CAS mismatch contributes at
                                                ' most one placeholder per area, guarded by
                                                ' blnContinue.
                                                Continue For
                                            End If
                                        Else
                                            ' エリア出力
                                            If Not blnContinue Then
                                                ' A "-" row without a linked 700 row never produces
                                                ' its own row. It only ensures the area is present
                                                ' once.
                                                dtbAreaInfo.Rows.Add(drAreaInfo.ItemArray)
                                                blnContinue = True
                                            End If
                                            Continue For
                                        End If
                                    Else
                                        ' Outside the "-" case the index is computed the same way,
                                        ' and 700 rows are searched before the group is checked.
                                        intTextUse = dtbLineCode600.Rows.IndexOf(dr600UseData)
                                        drFind = dtbLineCode700.Select("使用用途単位行 = '" & intTextUse & "'")

                                        ' The substance path applies only to group A17 rows that have
                                        ' a linked 700 row. Every other 600 row uses its own content
                                        ' values.
                                        If C_SUBSTANCEGROUP_NO_A17.Equals(dr600UseData.物質群分類No) AndAlso drFind.Length > 0 Then

                                            ' As in the "-" path, only the first linked 700 row is
                                            ' compared against the area's CAS number.
                                            drSubstance = CType(drFind(0), SubstanceDataTableRow)

                                            ' A CAS mismatch here also adds only the single
                                            ' placeholder and skips the row add below.
                                            If drAreaInfo.規制CAS番号.Equals(drSubstance.CASNo) Then

                                                ' Same rate rule as the "-" path: a blank content, a
                                                ' blank mass or a mass of exactly "0" writes "0".
                                                ' Otherwise the rate is content × 0.001 / mass ×
                                                ' 100000.
                                                If String.IsNullOrEmpty(drSubstance.化合物含有量) OrElse String.IsNullOrWhiteSpace(drProduct.質量) OrElse "0".Equals(drProduct.質量) Then
                                                    drAreaInfo.規制含有率 = "0"
                                                Else
                                                    drAreaInfo.規制含有率 = (CDec(drSubstance.化合物含有量) * 0.001D / CDec(drProduct.質量) * 100000D).ToString(C_DEC_FORMAT)
                                                End If
                                                drAreaInfo.規制含有量 = drSubstance.化合物含有量
                                                drAreaInfo.単位 = "mg"
                                                drAreaInfo.規制使用用途 = drSubstance.使用用途
                                                drAreaInfo.規制使用部位 = drSubstance.使用部位

                                                ' The masters loaded by an earlier branch are reused
                                                ' here. Only an empty master triggers a query.
                                                If dtbCONSUSEList.Rows.Count <= 0 Then
                                                    clsDBHelper.subExecuteDataTable(C_CON_USE_SQL, Nothing, dtbCONSUSEList)
                                                    If Not dtbCONSUSEList.Rows.Count > 0 Then
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If
                                                ' The mapping is looked up by the outer loop's
                                                ' USE_ID, so every 600 row of one category resolves
                                                ' to the same regulation code.
                                                drCONSUSEFind2 = dtbCONSUSEList.Select("JGP_USE = '" & drCONSUSEYN(C_USE_ID).ToString & "'")

                                                ' 規制ID、規制用途ID対応
                                                If drCONSUSEFind2.Length > 0 Then
                                                    strUseId = drCONSUSEFind2(0)(C_USE_ID).ToString
                                                    strRegulationId = drCONSUSEFind2(0)(C_REGULATION_ID).ToString
                                                    If dtbRegulationType.Rows.Count <= 0 Then
                                                        clsDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbRegulationType)
                                                        If Not dtbRegulationType.Rows.Count > 0 Then
                                                            ' データなし 終了
                                                            strMsg = "AE10007"
                                                            Return False
                                                        End If
                                                    End If
                                                    drFind = dtbRegulationType.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")
                                                    If drFind.Length > 0 Then
                                                        strRegulationDispString = drFind(0)(C_DISPLAY_STRING).ToString
                                                    Else
                                                        strRegulationDispString = String.Empty
                                                    End If
                                                    '規制ID
                                                    If dtbRegulationInfo.Rows.Count <= 0 Then
                                                        clsDBHelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulationInfo)
                                                        If Not dtbRegulationInfo.Rows.Count > 0 Then
                                                            ' データなし 終了
                                                            strMsg = "AE10007"
                                                            Return False
                                                        End If
                                                    End If
                                                    drFind = dtbRegulationInfo.Select("REGULATION_ID = '" & strRegulationId & "'")
                                                    If drFind.Length > 0 Then
                                                        strCodeAbviation = drFind(0)(C_REGULATION_ABB).ToString
                                                    Else
                                                        strCodeAbviation = String.Empty
                                                    End If
                                                    If Not String.IsNullOrEmpty(strCodeAbviation) AndAlso Not String.IsNullOrEmpty(strRegulationDispString) Then
                                                        drAreaInfo.規制用途コード = strCodeAbviation + "-" + strRegulationDispString
                                                    End If
                                                End If

                                                If String.IsNullOrEmpty(strTextUse) Then
                                                    strTextUse = drCONSUSEYN(C_USE_ID).ToString
                                                Else
                                                    strTextUse = strTextUse + "/" + drCONSUSEYN(C_USE_ID).ToString
                                                End If

                                                ' The per-row comment is the single USE_ID. It is
                                                ' replaced by the joined list when the area is
                                                ' stamped after the mapping loop.
                                                drAreaInfo.規制コメント = drCONSUSEYN(C_USE_ID).ToString
                                                If IsDBNull(drCONSUSEYN("YN_FALG")) OrElse String.IsNullOrEmpty(drCONSUSEYN("YN_FALG").ToString) Then
                                                    strYNFlagLast = String.Empty
                                                ElseIf C_TAB_ABOVELEVEL_EY.Equals(drCONSUSEYN("YN_FALG").ToString) AndAlso Not String.IsNullOrEmpty(strYNFlagLast) Then
                                                    strYNFlagLast = C_TAB_ABOVELEVEL_ENTRY
                                                End If

                                                ' As in the "-" path, 600 and 300 errors for this
                                                ' index are discarded before the renumbering below.
                                                drFindError = dtbJudgeStock.Select("項目ID IN ('600','300') AND 行番号 = '" & intTextUse & "'")
                                                For Each drErrorRow As ErrorDataTableRow In drFindError
                                                    dtbJudgeStock.Rows.Remove(drErrorRow)
                                                Next
                                            Else
                                                ' エリア出力
                                                If Not blnContinue Then
                                                    ' A mismatching A17 row behaves like a mismatching
                                                    ' "-" row and adds at most one placeholder per area.
                                                    dtbAreaInfo.Rows.Add(drAreaInfo.ItemArray)
                                                    blnContinue = True
                                                End If
                                                Continue For
                                            End If
                                        Else
                                            '閾値分母による含有量・含有率の設定
                                            If "1".Equals(drAreaInfo.閾値分母) Then
                                                ' The area's denominator chooses which 600 value is
                                                ' reported. With "1" the content is taken as a mass
                                                ' in mg and the rate is blanked. With "2" the
                                                ' homogeneous-material rate is taken and mass and
                                                ' unit are blanked. Any other value, including
                                                ' empty, blanks all three.
                                                drAreaInfo.規制含有量 = dr600UseData.含有量
                                                drAreaInfo.単位 = "mg"
                                                drAreaInfo.規制含有率 = String.Empty
                                            ElseIf "2".Equals(drAreaInfo.閾値分母) Then
                                                ' The rate is copied as text from the 600 row
                                                ' without conversion.
                                                drAreaInfo.規制含有率 = dr600UseData.最大均質材料含有率
                                                drAreaInfo.規制含有量 = String.Empty
                                                drAreaInfo.単位 = String.Empty
                                            Else
                                                ' Blanking all three fields also clears values left
                                                ' in the scratch row by an earlier 600 row of the
                                                ' same mapping.
                                                drAreaInfo.規制含有率 = String.Empty
                                                drAreaInfo.規制含有量 = String.Empty
                                                drAreaInfo.単位 = String.Empty
                                            End If
                                            ' In this path the use and part come from the 600 row
                                            ' itself, because no substance row applies.
                                            drAreaInfo.規制使用用途 = dr600UseData.使用用途
                                            drAreaInfo.規制使用部位 = dr600UseData.使用部位

                                            ' Reached also by rows that matched no substance path,
                                            ' so this can be the first load of the mapping master.
                                            If dtbCONSUSEList.Rows.Count <= 0 Then
                                                clsDBHelper.subExecuteDataTable(C_CON_USE_SQL, Nothing, dtbCONSUSEList)
                                                If Not dtbCONSUSEList.Rows.Count > 0 Then
                                                    strMsg = "AE10007"
                                                    Return False
                                                End If
                                            End If
                                            ' As in the substance paths, only the first mapping
                                            ' row for the USE_ID supplies the regulation and use
                                            ' IDs.
                                            drCONSUSEFind2 = dtbCONSUSEList.Select("JGP_USE = '" & drCONSUSEYN(C_USE_ID).ToString & "'")

                                            ' 規制ID、規制用途ID対応
                                            If drCONSUSEFind2.Length > 0 Then
                                                ' The same two-master lookup as above builds the
                                                ' code "abbreviation-display string" when both parts
                                                ' exist.
                                                strUseId = drCONSUSEFind2(0)(C_USE_ID).ToString
                                                strRegulationId = drCONSUSEFind2(0)(C_REGULATION_ID).ToString
                                                If dtbRegulationType.Rows.Count <= 0 Then
                                                    clsDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbRegulationType)
                                                    If Not dtbRegulationType.Rows.Count > 0 Then
                                                        ' データなし 終了
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If
                                                drFind = dtbRegulationType.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")
                                                If drFind.Length > 0 Then
                                                    strRegulationDispString = drFind(0)(C_DISPLAY_STRING).ToString
                                                Else
                                                    strRegulationDispString = String.Empty
                                                End If
                                                '規制ID
                                                If dtbRegulationInfo.Rows.Count <= 0 Then
                                                    clsDBHelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulationInfo)
                                                    If Not dtbRegulationInfo.Rows.Count > 0 Then
                                                        ' データなし 終了
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If
                                                drFind = dtbRegulationInfo.Select("REGULATION_ID = '" & strRegulationId & "'")
                                                If drFind.Length > 0 Then
                                                    strCodeAbviation = drFind(0)(C_REGULATION_ABB).ToString
                                                Else
                                                    strCodeAbviation = String.Empty
                                                End If
                                                If Not String.IsNullOrEmpty(strCodeAbviation) AndAlso Not String.IsNullOrEmpty(strRegulationDispString) Then
                                                    drAreaInfo.規制用途コード = strCodeAbviation + "-" + strRegulationDispString
                                                End If
                                            End If

                                            ' Rows of this path also extend the area's USE_ID
                                            ' list, so one USE_ID can appear several times when
                                            ' several 600 rows share it.
                                            If String.IsNullOrEmpty(strTextUse) Then
                                                strTextUse = drCONSUSEYN(C_USE_ID).ToString
                                            Else
                                                strTextUse = strTextUse + "/" + drCONSUSEYN(C_USE_ID).ToString
                                            End If

                                            ' The comment is set before the flag update, so this
                                            ' row counts as a real match in the placeholder test
                                            ' that follows.
                                            drAreaInfo.規制コメント = drCONSUSEYN(C_USE_ID).ToString
                                            ' The same flag rule as the substance paths applies,
                                            ' so a non-substance row can also blank the area's
                                            ' flag.
                                            If IsDBNull(drCONSUSEYN("YN_FALG")) OrElse String.IsNullOrEmpty(drCONSUSEYN("YN_FALG").ToString) Then
                                                strYNFlagLast = String.Empty
                                            ElseIf C_TAB_ABOVELEVEL_EY.Equals(drCONSUSEYN("YN_FALG").ToString) AndAlso Not String.IsNullOrEmpty(strYNFlagLast) Then
                                                strYNFlagLast = C_TAB_ABOVELEVEL_ENTRY
                                            End If

                                            ' This path drops only error rows with item ID 700 for
                                            ' this index. Errors with item IDs 600 and 300 remain
                                            ' and are renumbered below.
                                            drFindError = dtbJudgeStock.Select("項目ID = '700' AND 行番号 = '" & intTextUse & "'")
                                            For Each drErrorRow As ErrorDataTableRow In drFindError
                                                dtbJudgeStock.Rows.Remove(drErrorRow)
                                            Next
                                        End If
                                    End If

                                    ' A lone first row without a comment is a placeholder added by a
                                    ' mismatch branch. It is overwritten by the first real match, so a
                                    ' matched area does not also carry an empty row.
                                    If dtbAreaInfo.Rows.Count = 1 AndAlso String.IsNullOrEmpty(dtbAreaInfo(0).規制コメント) Then
                                        ' Overwriting the placeholder keeps the area at one row
                                        ' when its first real match arrives after a mismatch.
                                        dtbAreaInfo.Rows(0).ItemArray = drAreaInfo.ItemArray
                                    Else
                                        'データ行追加
                                        dtbAreaInfo.Rows.Add(drAreaInfo.ItemArray)
                                    End If

                                    'エラー情報の行番号を付け替える
                                    intTextUse = dtbLineCode600.Rows.IndexOf(dr600UseData)
                                    ' Every error still pending for this 600 row is relabelled
                                    ' with a row reference of product number and area row count.
                                    ' Example: 2 products stored, 5 rows already in struAreaInfo
                                    ' and 3 in dtbAreaInfo give "3-8".
                                    drFindError = dtbJudgeStock.Select("行番号 = '" & intTextUse & "'")
                                    If drFindError.Length > 0 Then
                                        For Each drErrorRow As ErrorDataTableRow In drFindError
                                            ' The product number matches the index passed to the
                                            ' file writer, dtbProductData.Rows.Count + 1. Once
                                            ' relabelled, the row no longer matches a plain index
                                            ' in later Selects.
                                            drErrorRow.行番号 = (dtbProductData.Rows.Count + 1).ToString + "-" & (struAreaInfo.Rows.Count + dtbAreaInfo.Rows.Count)
                                            drErrorRow.項目ID = String.Empty
                                            ' Only the values are copied into dtbErrInfo, and 項目ID
                                            ' is already cleared. The row itself stays in
                                            ' dtbJudgeStock until the table is cleared after the
                                            ' write.
                                            dtbErrInfo.Rows.Add(drErrorRow.ItemArray)
                                        Next
                                    End If

                                    ' Set after a real row is added, so later mismatches for this area
                                    ' add no placeholder.
                                    blnContinue = True
                                Next
                            Else
                                ' エリア出力
                                If Not blnContinue Then
                                    ' No usage data for this USE_ID, so the area is output once as a
                                    ' placeholder.
                                    dtbAreaInfo.Rows.Add(drAreaInfo.ItemArray)
                                    ' Marking the area as present stops further placeholders from
                                    ' later USE_IDs without usage rows.
                                    blnContinue = True
                                End If
                            End If
                        Next
                    Else
                        ' Warning AW10011 is recorded once per IEC報告ID for as long as the caller keeps
                        ' arrErrList. The area row is still written unchanged.
                        If Not arrErrList.Contains("AW10011" + drArea.IEC報告ID) Then
                            ' The key joins the warning code and the report ID. Example: report ID
                            ' "X" gives "AW10011X", so a second area with the same report ID adds
                            ' no second warning.
                            arrErrList.Add("AW10011" + drArea.IEC報告ID)
                            ' The warning is recorded for the report ID, and conversion continues.
                            ' It does not make this function return False.
                            Call subSetErrInfo("-", C_FORM_NM_IAC01, C_CONNM_REGULATIONID, "AW10011",
                                                String.Empty, String.Empty, 0, 0, drArea.IEC報告ID)
                        End If

                        'エリア情報をそのまま出力する
                        dtbAreaInfo.Rows.Add(drArea.ItemArray)
                    End If

                    '規制含有判定、規制コメントを設定する
                    If dtbAreaInfo.Rows.Count > 0 AndAlso Not String.IsNullOrEmpty(dtbAreaInfo(0).規制コメント) Then
                        ' Stamping runs only when the area's first row is a real match. An area
                        ' with only a placeholder keeps the values copied from the form's area
                        ' row.
                        For Each drAreaData As RegulationDataTableRow In dtbAreaInfo
                            ' Every row of the area gets the same flag and the same joined USE_ID
                            ' list, for example "U1/U2". The last row's single USE_ID is then no
                            ' longer visible.
                            drAreaData.規制含有判定 = strYNFlagLast
                            drAreaData.規制コメント = strTextUse
                        Next
                    End If
                    ' This area's finished rows are copied into the product-level table. The
                    ' buffer is reused for the next area after the Clear at the top of the loop.
                    struAreaInfo.Merge(dtbAreaInfo, True, MissingSchemaAction.Ignore)

                    'フラグの初期化
                    blnContinue = False
                Next

                '製品単位の含有判定
                drFind2 = struAreaInfo.Select("規制含有判定 = 'Y'")
                ' One "Y" row makes the product "Y". The product becomes "N" only when every row
                ' is "N", so any other mix leaves 含有判定 as the caller set it. An empty struAreaInfo
                ' gives 0 = 0 and so "N".
                If drFind2.Length > 0 Then
                    drProduct.含有判定 = "Y"
                Else
                    drFind2 = struAreaInfo.Select("規制含有判定 = 'N'")
                    ' Example: rows "N", "" and "N" give 2 against 3, so the product's value is
                    ' left unchanged.
                    If drFind2.Length = struAreaInfo.Rows.Count Then
                        drProduct.含有判定 = "N"
                    End If
                End If

                ' The input status is set to "2" in both branches, just before the file is
                ' written.
                drProduct.規制情報入力状況 = "2"

                'ファイル出力
                If Not funcblnCreatIECFile(struBaseInfo, struClientData, struPublisher, _
                                           drProduct, dtbIngredientInfo, struAreaInfo, _
                                           dtbProductData.Rows.Count + 1, strMsg) Then
                    ' On a write failure strMsg carries the writer's message. The product is not
                    ' stored and the input tables are not cleared.
                    Return False
                End If

                ' データ格納
                dtbProductData.Rows.Add(drProduct.ItemArray)

                ' drProduct is ByRef, so the caller gets a fresh row for the next product. The stored
                ' copy holds values only.
                drProduct = dtbProductData.NewProductDataTableRow()

                ' Clearing the ByRef inputs readies them for the next product. This happens only after
                ' a successful write.
                dtbLineCode600.Clear()
                ' Clearing the 700 rows with the 600 rows keeps the row-index links consistent for
                ' the next product, whose 600 indexes start again at 0.
                dtbLineCode700.Clear()
                struAreaInfo.Clear()
                dtbJudgeStock.Clear()

            Else
                ' With no usage data, a file is written from the form's area rows as they stand, and
                ' only when intIdx > 0. With intIdx 0 nothing is written and True is returned.
                If intIdx > 0 Then

                    ' Without usage data the form's own 規制含有判定 values decide the product flag,
                    ' with the same Y / all-N rule as above.
                    drFind2 = dtbFormAreaInfo.Select("規制含有判定 = 'Y'")

                    If drFind2.Length > 0 Then
                        drProduct.含有判定 = "Y"
                    Else
                        drFind2 = dtbFormAreaInfo.Select("規制含有判定 = 'N'")

                        ' An empty form table also gives 0 = 0 here, so the product is marked "N".
                        If drFind2.Length = dtbFormAreaInfo.Rows.Count Then
                            drProduct.含有判定 = "N"
                        End If
                    End If

                    ' The same status as in the usage-data branch, set before the write.
                    drProduct.規制情報入力状況 = "2"

                    ' ファイル出力
                    If Not funcblnCreatIECFile(struBaseInfo, struClientData, struPublisher, _
                                               drProduct, dtbIngredientInfo, dtbFormAreaInfo, _
                                               dtbProductData.Rows.Count + 1, strMsg) Then
                        ' The form's area table is written as it stands. struAreaInfo stays empty
                        ' on this path.
                        Return False
                    End If

                    ' データ格納
                    dtbProductData.Rows.Add(drProduct.ItemArray)

                    ' The stored copy holds values only. A new row for the next product is
                    ' returned through the ByRef argument.
                    drProduct = dtbProductData.NewProductDataTableRow()

                    ' The inputs are cleared only after a successful write, as in the other
                    ' branch.
                    dtbLineCode600.Clear()
                    dtbLineCode700.Clear()
                    struAreaInfo.Clear()
                    dtbJudgeStock.Clear()
                End If
            End If

            ' True is also returned when intIdx is 0 and no usage data exists, although nothing
            ' was written.
            Return True
        Finally
            ' The helper is Nothing only if its constructor failed, so the close runs on every
            ' exit after construction, including the early AE10007 returns.
            If clsDBHelper IsNot Nothing Then
                clsDBHelper.subCloseDB()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Guesses the encoding of a Japanese text file by inspecting all of its bytes. It returns
    ''' Nothing for binary content or when no candidate wins outright. An empty file yields a
    ''' zero-length array and is reported as ASCII.
    ''' </summary>
    Private Shared Function funcencodingGetFileEncoding(ByVal strfilename As String) As Encoding
        ' Scratch variables for the byte window of each pass. byte4 is used only for the longer
        ' escape sequences.
        Dim byte1 As Byte
        Dim byte2 As Byte
        Dim byte3 As Byte
        Dim byte4 As Byte
        Dim i As Integer

        ' The whole file is read into memory, because every detection pass scans all bytes.
        Dim fs As New FileStream(strfilename, FileMode.Open, FileAccess.Read)
        ' A VB array declaration gives the upper bound, hence Length - 1. An empty file gives a
        ' bound of -1, which is a zero-length array.
        Dim byteData(CInt(fs.Length - 1)) As Byte
        fs.Read(byteData, 0, byteData.Length)
        fs.Close()

        ' len bounds every loop below. With len 0 all loops are skipped and the ASCII check
        ' returns ASCII.
        Dim len As Integer = byteData.Length
        Dim binary As Boolean = False
        ' First pass: any control byte decides binary content, but the scan continues, so a later
        ' zero byte followed by a byte up to 127 can still return UTF-16.
        For i = 0 To len - 1
            byte1 = byteData(i)
            ' Control bytes up to 6, DEL and 0xFF mark the data as binary. A zero byte followed by
            ' a byte up to 127 returns UTF-16 at once, without scanning further.
            If byte1 <= 6 OrElse byte1 = 127 OrElse byte1 = 255 Then
                ' Example: bytes 41 00 as the whole file set the flag at the last byte, which has
                ' no following byte, so the result is Nothing. Bytes 00 41 return
                ' Encoding.Unicode.
                binary = True
                ' i < len - 1 keeps i + 1 inside the array.
                If byte1 = 0 AndAlso i < len - 1 AndAlso byteData(i + 1) <= 127 Then
                    ' Encoding.Unicode is little-endian UTF-16 in .NET.
                    Return Encoding.Unicode
                End If
            End If
        Next
        ' Binary content stops detection before any text encoding is tried.
        If binary = True Then
            Return Nothing
        End If

        ' Second pass: text made only of bytes below 128, excluding ESC, is plain ASCII.
        Dim isAscii As Boolean = True
        For i = 0 To len - 1
            byte1 = byteData(i)
            ' ESC also disqualifies ASCII, so ISO-2022-JP text reaches the escape scan below.
            If byte1 = 27 OrElse 128 <= byte1 Then
                isAscii = False
                Exit For
            End If
        Next
        If isAscii = True Then
            ' Reached also for an empty file, because the loop does not run and isAscii stays
            ' True.
            Return Encoding.ASCII
        End If

        ' Stops at len - 3 so i + 2 stays in bounds. Each match is an ISO-2022-JP escape sequence:
        ' ESC $ @, ESC $ B, ESC ( B, ESC ( J, ESC ( I, and, further down, ESC $ ( D and ESC & @
        ' ESC $ B.
        For i = 0 To len - 3
            ' With fewer than three bytes this loop does not run and detection moves on to the
            ' scoring passes.
            byte1 = byteData(i)
            byte2 = byteData(i + 1)
            byte3 = byteData(i + 2)
            If byte1 = 27 Then
                If byte2 = 36 AndAlso byte3 = 64 Then
                    ' Every escape match returns the same code page, 50220, on the first sequence
                    ' found.
                    Return Encoding.GetEncoding(50220)
                End If
                If byte2 = 36 AndAlso byte3 = 66 Then
                    Return Encoding.GetEncoding(50220)
                End If
                If byte2 = 40 Then
                    If byte3 = 66 OrElse byte3 = 74 Then
                        Return Encoding.GetEncoding(50220)
                    End If
                End If
                If byte2 = 40 AndAlso byte3 = 73 Then
                    Return Encoding.GetEncoding(50220)
                End If

                ' The longer sequences need their extra bytes inside the array. Hence the separate
                ' length checks.
                If i < len - 3 Then
                    byte4 = byteData(i + 3)
                    If byte2 = 36 AndAlso byte3 = 40 AndAlso byte4 = 68 Then
                        Return Encoding.GetEncoding(50220)
                    End If

                    ' i < len - 5 keeps i + 5 inside the array for the six-byte sequence.
                    If i < len - 5 AndAlso byte2 = 38 AndAlso byte3 = 64 AndAlso byte4 = 27 AndAlso _
                        byteData(i + 4) = 36 AndAlso byteData(i + 5) = 66 Then
                        Return Encoding.GetEncoding(50220)
                    End If

                End If
            End If
        Next

        ' The scores count bytes that belong to well-formed multibyte sequences. Single bytes
        ' below 128 add nothing to any score.
        Dim sjisBytes As Integer = 0
        Dim eucJpBytes As Integer = 0
        Dim utf8Bytes As Integer = 0

        ' Each candidate is scored on its own pass by counting bytes in well-formed sequences.
        ' Advancing i skips the trailing bytes of a counted sequence, so they are not read as lead
        ' bytes.
        For i = 0 To len - 2
            ' Shift_JIS pass: a lead byte of 81–9F or E0–FC followed by a trail byte of 40–7E or
            ' 80–FC adds 2. Example: 82 A0 adds 2.
            byte1 = byteData(i)
            byte2 = byteData(i + 1)

            If (&H81 <= byte1 AndAlso byte1 <= &H9F) OrElse (&HE0 <= byte1 AndAlso byte1 <= &HFC) Then
                If (&H40 <= byte2 AndAlso byte2 <= &H7E) OrElse (&H80 <= byte2 AndAlso byte2 <= &HFC) Then
                    sjisBytes += 2
                    i += 1
                End If
            End If
        Next

        For i = 0 To len - 2
            ' EUC-JP pass: a pair of bytes in A1–FE, or 8E followed by A1–DF, adds 2. 8F followed
            ' by two bytes in A1–FE adds 3.
            byte1 = byteData(i)
            byte2 = byteData(i + 1)

            If (&HA1 <= byte1 AndAlso byte1 <= &HFE AndAlso _
                &HA1 <= byte2 AndAlso byte2 <= &HFE) OrElse _
               (byte1 = &H8E AndAlso _
                &HA1 <= byte2 AndAlso byte2 <= &HDF) Then
                eucJpBytes += 2
                i += 1
            ElseIf i < len - 2 Then
                byte3 = byteData(i + 2)
                If byte1 = &H8F AndAlso _
                   &HA1 <= byte2 AndAlso byte2 <= &HFE AndAlso _
                   &HA1 <= byte3 AndAlso byte3 <= &HFE Then
                    eucJpBytes += 3
                    i += 2
                End If
            End If
        Next

        For i = 0 To len - 2
            ' UTF-8 pass: only two-byte leads C0–DF and three-byte leads E0–EF are scored.
            ' Four-byte sequences add nothing.
            byte1 = byteData(i)
            byte2 = byteData(i + 1)
            If (&HC0 <= byte1 AndAlso byte1 <= &HDF) AndAlso _
               (&H80 <= byte2 AndAlso byte2 <= &HBF) Then
                utf8Bytes += 2
                i += 1
            ElseIf i < len - 2 Then
                byte3 = byteData(i + 2)
                If (&HE0 <= byte1 AndAlso byte1 <= &HEF) AndAlso _
                   (&H80 <= byte2 AndAlso byte2 <= &HBF) AndAlso _
                   (&H80 <= byte3 AndAlso byte3 <= &HBF) Then
                    utf8Bytes += 3
                    i += 2
                End If
            End If
        Next

        ' A strict winner is required, and a tie returns Nothing. Example: bytes E3 81 82 score
        ' Shift_JIS 2 (E3 81), EUC 0 and UTF-8 3, so UTF-8 wins.
        If eucJpBytes > sjisBytes AndAlso eucJpBytes > utf8Bytes Then
            ' EUC-JP must beat both other scores strictly to return code page 51932.
            Return Encoding.GetEncoding(51932)
        ElseIf sjisBytes > eucJpBytes AndAlso sjisBytes > utf8Bytes Then
            ' The Shift_JIS score winning strictly returns code page 932.
            Return Encoding.GetEncoding(932)
        ElseIf utf8Bytes > eucJpBytes AndAlso utf8Bytes > sjisBytes Then
            ' UTF-8 wins only with a strictly larger score, as in the E3 81 82 example.
            Return Encoding.UTF8
        End If
        ' Nothing is also returned when all three scores are 0. Example: a file holding the single
        ' byte C3 runs none of the scoring loops.
        Return Nothing

    End Function

End Class
