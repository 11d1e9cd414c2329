' Turns text lines that are already split into string arrays, each led by a line code, into client
' and publisher structures and into product, use-part and substance tables.
' funcblnJGPSSIGetCliAndPub takes the client and publisher fields from the C_LINECODE_110 line
' (the 英 members) and the C_LINECODE_120 line (the ローカル members). funcblnJGPSSIGetDetail walks its
' list in order. A C_LINECODE_200 line is a product header, a C_LINECODE_300 line sets values that
' later C_LINECODE_600 use-part rows take on, and a C_LINECODE_700 compound attaches to the newest
' use-part row. A missing column never stops either method; it is logged through subSetErrInfo as
' AW10007. An exception returns False with strMsg set to AE10007.
Option Strict Off
Option Explicit On
Partial Public Class CommonXMLFileIAA


    ''' <summary>
    ''' テキストから依頼者情報、発行者情報の取得
    ''' </summary>
    ''' <param name="arrReader">入力テキスト行データ</param>
    ''' <param name="struClientData">依頼者情報部構造体　</param>
    ''' <param name="struPublisherData">発行者情報部構造体</param>
    ''' <param name="strMsg">エラーコード</param>
    ''' <returns>True :成功、False:失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnJGPSSIGetCliAndPub(ByVal arrReader As List(Of String()),
                                                     ByRef struClientData As struClientInfo,
                                                     ByRef struPublisherData As struPublisherInfo,
                                                     ByRef strMsg As String) As Boolean
        ' The start and end log lines frame every call, so a start entry with no end entry in the
        ' log means the process stopped inside this method.
        CommonLog.Loggers.Out.Info("funcblnJGPSSIGetCliAndPub(List(Of String()),struClientInfo,struPublisherInfo,String) start")

        ' Set to True only after the whole loop finishes. The Finally block logs False when the
        ' Catch branch returns early.
        Dim blnRet As Boolean = False
        '110
        Dim blnC As Boolean = False
        '120
        Dim blnP As Boolean = False

        Try


            ' Each element is one input line; element 0 is its line code. The method fills fields
            ' in place through the ByRef structures, so callers see partial data even when
            ' warnings are logged.
            For Each stArrying As String() In arrReader

                ' The Length check keeps an empty array from throwing on index 0. Calling Equals
                ' on the constant returns False instead of throwing when element 0 is Nothing.
                ' This one line holds English client and publisher fields at fixed column
                ' positions.
                If stArrying.Length > 0 AndAlso C_LINECODE_110.Equals(stArrying(0)) Then
                    '英語

                    If stArrying.Count > 1 Then
                        ' Count > n means index n exists. For example, a three-cell line {code,
                        ' dept, name} fills columns 1 and 2 and logs warnings for columns 3, 5 and
                        ' later ones.
                        struClientData.部署名英 = stArrying(1)
                    Else
                        '依頼者部署名
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_DEPARTMENTNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_C_DEPARTMENTNAME_E, -1, -1, "")

                    End If
                    ' A missing column only logs a warning; the field keeps whatever value the
                    ' caller's structure already held.
                    If stArrying.Count > 2 Then
                        struClientData.依頼者名英 = stArrying(2)
                    Else
                        '依頼者名
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_CLIENTNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_CLIENTNAME_E, -1, -1, "")

                        ' The same missing client name is recorded a second time under
                        ' C_FORM_NM_IAA01, so the warning is listed against both form identifiers.
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_CLIENTNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_CLIENTNAME_E, -1, -1, "")
                    End If
                    ' Column 4 is never read on this line; the email is taken from column 5.
                    If stArrying.Count > 3 Then
                        struClientData.電話番号 = stArrying(3)
                    Else
                        '依頼者電話番号
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_TELNO, _
                                      "AW10007", String.Empty, C_CONNM_C_TELNO, -1, -1, "")

                    End If
                    ' A line with exactly five cells (indexes 0 to 4) fills the telephone number
                    ' but logs a warning for the missing email.
                    If stArrying.Count > 5 Then
                        struClientData.emailアドレス = stArrying(5)
                    Else
                        ''依頼者メールアドレス
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_MAIIL, _
                                      "AW10007", String.Empty, C_CONNM_C_MAIL, -1, -1, "")

                    End If


                    '発行者
                    '会社名
                    If stArrying.Count > 9 Then
                        ' Publisher fields start at column 9; columns 6 to 8 are not read here.
                        struPublisherData.会社名英 = stArrying(9)
                    Else
                        '発行者
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_COMPANYNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_P_COMPANYNAME_E, -1, -1, "")

                        ' The missing publisher company name is also recorded under
                        ' C_FORM_NM_IAA01, as with the client name.
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_COMPANYNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_P_COMPANYNAME_E, -1, -1, "")
                    End If
                    '市町村（区）名(英)

                    If stArrying.Count > C_COLNO_REPORTINGUNIT Then
                        ' This column index comes from C_COLNO_REPORTINGUNIT, not from a literal,
                        ' so changing that constant also moves this field.
                        struPublisherData.市町村英 = stArrying(C_COLNO_REPORTINGUNIT)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_CITIESTOWNSVILLAGES, _
                                      "AW10007", "lbl_Com_En", C_CONNM_P_CITIESTOWNSVILLAGES_E, -1, -1, "")
                    End If
                    '部署名(英)
                    If stArrying.Count > C_COLNO_COMMENT Then
                        ' The publisher department column is indexed by C_COLNO_COMMENT.
                        ' funcblnJGPSSIGetDetail reads the same constant as the reporting-unit
                        ' column of a C_LINECODE_200 line.
                        struPublisherData.部署名英 = stArrying(C_COLNO_COMMENT)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_DEPARTNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_P_DEPARTMENTNAME_E, -1, -1, "")
                    End If
                    '発行者名
                    If stArrying.Count > 12 Then
                        ' Publisher name is at literal column 12, between the constant-indexed
                        ' columns before and after it.
                        struPublisherData.発行者英 = stArrying(12)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_PUBLISHERNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_PUBLISHERNAME_E, -1, -1, "")

                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_PUBLISHERNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_PUBLISHERNAME_E, -1, -1, "")
                    End If
                    '電話番号
                    If stArrying.Count > C_COLNO_PUBLISHDATE Then
                        ' The publisher telephone column index comes from C_COLNO_PUBLISHDATE.
                        struPublisherData.電話番号 = stArrying(C_COLNO_PUBLISHDATE)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_LBLCONNM_P_TELNO, _
                                      "AW10007", String.Empty, C_CONNM_P_TELNO, -1, -1, "")

                    End If

                    'メールアドレス
                    If stArrying.Count > C_COLNO_AMENDMENTHISTRY Then
                        ' The publisher email column index comes from C_COLNO_AMENDMENTHISTRY.
                        struPublisherData.emailアドレス = stArrying(C_COLNO_AMENDMENTHISTRY)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_MAIL, _
                                      "AW10007", String.Empty, C_CONNM_P_MAIL, -1, -1, "")
                    End If
                    '依頼者会社名
                    If stArrying.Count > 19 Then
                        ' The client company name sits at column 19, after all the publisher
                        ' fields. This layout does not follow the order of the client fields in
                        ' columns 1 to 5.
                        struClientData.会社名英 = stArrying(19)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_COMPANYNAME, _
                                      "AW10007", "lbl_Com_En", C_CONNM_C_COMPANYNAME_E, -1, -1, "")

                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_C_COMPANYNAME, _
                              "AW10007", "lbl_Com_En", C_CONNM_C_COMPANYNAME_E, -1, -1, "")
                    End If
                    'Ｄ－ＵＮＳ
                    struClientData.機関ID = C_AGENCYID_DUNS
                    ' 機関ID was set to C_AGENCYID_DUNS on the line above, whether or not column 20
                    ' exists. A short line therefore leaves an agency ID with no company ID.
                    If stArrying.Count > 20 Then
                        struClientData.会社ID = stArrying(20)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_COMPANYID, _
                                      "AW10007", String.Empty, C_TXTCONNM_C_COMPANYID, -1, -1, "")
                    End If
                    'Ｄ－ＵＮＳ
                    struPublisherData.機関ID = C_AGENCYID_DUNS
                    ' The publisher agency ID is likewise forced to C_AGENCYID_DUNS before its
                    ' company ID column is checked.
                    If stArrying.Count > 21 Then
                        struPublisherData.会社ID = stArrying(21)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_COMPANYID, _
                                      "AW10007", String.Empty, C_CONNM_P_COMPANYID, -1, -1, "")
                    End If
                    ' Columns 22 and 23 hold the publisher and client comments. Their warnings go
                    ' only under C_FORM_NM_IAA01.
                    If stArrying.Count > 22 Then
                        struPublisherData.コメント英 = stArrying(22)
                    Else
                        'コメント
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_PUBLISHCOMMENT, _
                                      "AW10007", "lbl_Com_En", C_CONNM_PUBLISHCOMMENT_E, -1, -1, "")

                    End If
                    If stArrying.Count > 23 Then
                        struClientData.コメント英 = stArrying(23)
                    Else
                        'コメント
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_CLIENTCOMMENT, _
                                      "AW10007", "lbl_Com_En", C_CONNM_CLIENTCOMMENT_E, -1, -1, "")

                    End If
                    ' Marks that the English line has been seen. A second C_LINECODE_110 line, met
                    ' before the loop ends, overwrites these fields again.
                    blnC = True

                End If

                ' Tested on every line, separate from the C_LINECODE_110 test. A line matches at
                ' most one code, and the two lines may come in either order.
                If stArrying.Length > 0 AndAlso C_LINECODE_120.Equals(stArrying(0)) Then
                    '依頼者部署名
                    If stArrying.Count > 1 Then
                        ' The local-language line lists its fields in a fixed order: client
                        ' department, client name, publisher company, city, department, publisher
                        ' name, client company, publisher comment, client comment.
                        struClientData.部署名ローカル = stArrying(1)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_DEPARTMENTNAME, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_C_DEPARTMENTNAME_L, -1, -1, "")
                    End If

                    '依頼者名
                    If stArrying.Count > 2 Then
                        struClientData.依頼者名ローカル = stArrying(2)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_CLIENTNAME, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_CLIENTNAME_L, -1, -1, "")

                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_CLIENTNAME, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_CLIENTNAME_L, -1, -1, "")

                    End If
                    '発行者会社名
                    If stArrying.Count > 3 Then
                        struPublisherData.会社名ローカル = stArrying(3)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_COMPANYNAME, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_P_COMPANYNAME_L, -1, -1, "")

                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_COMPANYNAME, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_P_COMPANYNAME_L, -1, -1, "")

                    End If
                    '市町村（区）名(ローカル)
                    If stArrying.Count > 4 Then
                        struPublisherData.市町村ローカル = stArrying(4)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_CITIESTOWNSVILLAGES, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_P_CITIESTOWNSVILLAGES_L, -1, -1, "")
                    End If
                    '部署名(ローカル)
                    If stArrying.Count > 5 Then
                        struPublisherData.部署名ローカル = stArrying(5)
                    Else
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_DEPARTNAME, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_P_DEPARTMENTNAME_L, -1, -1, "")
                    End If

                    If stArrying.Count > 6 Then
                        struPublisherData.発行者名ローカル = stArrying(6)
                    Else
                        ' The control name is given here as a literal, not a constant as in the
                        ' English branch.
                        subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_PUBLISHERNAME, _
                                      "AW10007", "lbl_Com_Local", "txt_PublisherName_L", -1, -1, "")

                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_PUBLISHERNAME, _
                                      "AW10007", "lbl_Com_Local", "txt_PublisherName_L", -1, -1, "")
                    End If
                    '依頼者会社名
                    If stArrying.Count > 7 Then
                        struClientData.会社名ローカル = stArrying(7)
                    Else
                        ' The client company control name is also given as a literal.
                        subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_COMPANYNAME, _
                                      "AW10007", "lbl_Com_Local", "txt_C_CompanyName_L", -1, -1, "")

                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_C_COMPANYNAME, _
                                      "AW10007", "lbl_Com_Local", "txt_C_CompanyName_L", -1, -1, "")
                    End If
                    'コメント
                    If stArrying.Count > 8 Then
                        ' Comment warnings again go only under C_FORM_NM_IAA01.
                        struPublisherData.コメントローカル = stArrying(8)
                    Else
                        'コメント
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_PUBLISHCOMMENT, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_PUBLISHCOMMENT_L, -1, -1, "")
                    End If

                    'コメント
                    If stArrying.Count > 9 Then
                        struClientData.コメントローカル = stArrying(9)
                    Else
                        'コメント
                        subSetErrInfo("-", C_FORM_NM_IAA01, C_CONNM_CLIENTCOMMENT, _
                                      "AW10007", "lbl_Com_Local", C_CONNM_CLIENTCOMMENT_L, -1, -1, "")
                    End If
                    ' Marks that the local-language line has been seen.
                    blnP = True
                End If
                ' Stops reading once both lines have been seen. If either is absent, the whole
                ' list is scanned, no warning is logged for the missing line, and the method still
                ' returns True.
                If blnC AndAlso blnP Then
                    Exit For
                End If
            Next
            ' Success means only that no exception occurred; warnings from missing columns do not
            ' change the result.
            blnRet = True

        Catch ex As Exception
            ' The exception is logged and also stored in CommonUtils.errorContent, where other
            ' code can read it later.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            ' AE10007 is the only error code this method returns through strMsg. Missing columns
            ' produce AW10007 entries instead.
            strMsg = "AE10007"
            Return False
        Finally

            ' Runs on both the normal and the exception path. After an exception blnRet is still
            ' False, so the log shows False.
            CommonLog.Loggers.Out.Info("funcblnJGPSSIGetCliAndPub(List(Of String()),struClientInfo,struPublisherInfo,String) end Return =" & blnRet)

        End Try
        ' Reached only when no exception occurred.
        Return blnRet
    End Function

    ''' <summary>
    ''' テキスト読みデータの読みを
    ''' </summary>
    ''' <param name="arrReader"></param>
    ''' <param name="struClientData"></param>
    ''' <param name="struPublisher"></param>
    ''' <param name="dtbProductData"></param>
    ''' <param name="strMsg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnJGPSSIGetDetail(ByVal arrReader As List(Of String()), _
                                                    ByRef struClientData As struClientInfo, _
                                                    ByVal struPublisher As struPublisherInfo, _
                                                    ByRef dtbProductData As CommonDataSet.ProductDataTableDataTable, _
                                                   ByRef strMsg As String) As Boolean
        ' The logged signature text does not match this method's parameters exactly; it is only a
        ' trace marker.
        CommonLog.Loggers.Out.Info("funcblnJGPSSIGetDetail(List(Of String()),struClientInfo,struPublisherInfo,DataTable,DataTable,String) start")

        ' This list is created empty and passed to every funcblnJGPSSIConvert call, so anything
        ' that call adds carries over to the next product.
        Dim s_insbl As New List(Of String)
        ' Becomes True only after the final funcblnJGPSSIConvert call succeeds; the Finally log
        ' reports this value.
        Dim blndo As Boolean = False
        'データセットテーブル
        Dim dtrProduct As CommonDataSet.ProductDataTableRow
        ' Built again for each line, so values from one line's substance or use-part row never
        ' carry into the next line.
        Dim dtrSubstance As CommonDataSet.SubstanceDataTableRow
        Dim dtrUseParts As CommonDataSet.UsePartDataTableRow
        ' These tables build up across the whole input and are handed to funcblnJGPSSIConvert
        ' along with the current product row.
        Dim dttRegulation As New CommonDataSet.RegulationDataTableDataTable
        Dim dttUseParts As New CommonDataSet.UsePartDataTableDataTable
        Dim dttSubstance As New CommonDataSet.SubstanceDataTableDataTable
        Dim dttIngredientInfo As New CommonDataSet.IngredientInfoDataTableDataTable
        Dim dttErrors As New CommonDataSet.ErrorDataTableDataTable
        ' Holds only the warnings from the latest C_LINECODE_300 line; they are copied into
        ' dttErrors once for each use-part row that follows it.
        Dim dttErrorsOne As New CommonDataSet.ErrorDataTableDataTable

        ' Starts as Nothing so the Finally block can tell whether the helper was ever created.
        Dim dbhAcc As SQLiteDBHelper = Nothing

        '[XML8]
        Dim strContent As String = String.Empty
        ' Regulation ID and content from the latest C_LINECODE_300 line. Both stay empty until
        ' such a line appears, and C_LINECODE_600 rows copy them.
        Dim strRegulationID As String = String.Empty
        ' Counts the product header lines handled so far. Each funcblnJGPSSIConvert call receives
        ' this count.
        Dim intRowCount As Integer = 0

        Try

            '製品情報
            Dim strProductForm As CommonXMLFileIAA.struBaseInfo = Nothing
            ' One product row is reused for the whole input; each C_LINECODE_200 line overwrites
            ' its fields.
            dtrProduct = dtbProductData.NewProductDataTableRow
            ' The client-input flag is copied from the client structure into the base info that
            ' funcblnJGPSSIConvert receives.
            strProductForm.依頼者情報入力フラグ = struClientData.依頼者情報入力フラグ

            ' The database path is the data folder joined directly to the database file name. The
            ' connection stays open until the Finally block closes it, whether the method returns
            ' normally, returns False early or throws.
            dbhAcc = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            dbhAcc.subOpenDB()


            ' A single pass in file order. A C_LINECODE_600 line takes the latest C_LINECODE_300
            ' values, and a C_LINECODE_700 line attaches to the latest use-part row, so the line
            ' order of the input matters.
            For Each stArrying As String() In arrReader

                '物質（XML300)
                dtrSubstance = dttSubstance.NewSubstanceDataTableRow
                '使用部位（XMl600）
                dtrUseParts = dttUseParts.NewUsePartDataTableRow

                ' funcblnJGPSSIConvert runs before this header's fields are read, using the tables
                ' and product row built from the lines before it. The first header therefore calls
                ' it with intRowCount 0, and the state left by the final lines is handled by the
                ' call after the loop.
                If stArrying.Length > 0 AndAlso C_LINECODE_200.Equals(stArrying(0)) Then
                    'エラー設定
                    If funcblnJGPSSIConvert(dttErrors, dttUseParts, dttSubstance, dttRegulation, strProductForm, dtbProductData,
                                      struClientData, struPublisher, dtrProduct, intRowCount, s_insbl, strMsg) = False Then
                        ' Any failure reported by funcblnJGPSSIConvert ends the read at once; its
                        ' strMsg is passed back unchanged, and the Finally block still closes the
                        ' database.
                        Return False
                    End If

                    '含有物質規制情報が取得できない場合
                    If dttRegulation.Rows.Count <= 0 Then

                        ' When no regulation rows exist yet, SubAreaInfo is asked to fill the
                        ' table. If it is still empty, the read fails with AE10007.
                        Call SubAreaInfo(dttRegulation)
                        If dttRegulation.Rows.Count <= 0 Then
                            strMsg = "AE10007"
                            Return False
                        End If
                    End If
                    '2015/01/27 追加
                    If stArrying.Count > 1 Then
                        ' The nine characters replaced here cannot appear in Windows file names.
                        ' For example, "AB/12:3" becomes "AB_12_3", which keeps the value usable
                        ' as part of a file name.
                        dtrProduct.製品品番依頼者情報 = stArrying(1)
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace("\", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace("/", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace(":", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace("*", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace("?", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace(Chr(34), "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace("<", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace(">", "_")
                        dtrProduct.製品品番依頼者情報 = dtrProduct.製品品番依頼者情報.Replace("|", "_")
                    Else
                        ' Warning row labels are the product's one-based position, the current row
                        ' count plus one; the fixed column number (here 3) points at the missing
                        ' field.
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_PRODUCTNO, _
                      "AW10007", String.Empty, String.Empty, 3, (dtbProductData.Rows.Count + 1), "")
                    End If
                    '製品名
                    If stArrying.Count > 2 Then
                        dtrProduct.製品名依頼者情報 = stArrying(2)
                    Else
                        'エラー名を設定をする
                        'エラー行をセット
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_PRODUCTNAME, _
                                      "AW10007", String.Empty, String.Empty, 2, (dtbProductData.Rows.Count + 1), "")

                    End If
                    'メーカー名
                    If stArrying.Count > 6 Then
                        dtrProduct.メーカ名 = stArrying(6)
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_MAKERNAME, _
                      "AW10007", String.Empty, String.Empty, 6, (dtbProductData.Rows.Count + 1), "")
                    End If

                    '製品品番
                    If stArrying.Count > 7 Then
                        ' The product number gets the same file-name character replacement as the
                        ' client product number above.
                        dtrProduct.製品品番 = stArrying(7)
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace("\", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace("/", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace(":", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace("*", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace("?", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace(Chr(34), "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace("<", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace(">", "_")
                        dtrProduct.製品品番 = dtrProduct.製品品番.Replace("|", "_")
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_P_PRODUCTNO, _
                      "AW10007", String.Empty, String.Empty, 5, (dtbProductData.Rows.Count + 1), "")
                    End If

                    '報告単位
                    If stArrying.Count > C_COLNO_COMMENT Then
                        '1.	Entriesの表示をしてください。
                        '2.	mmの場合は、単位変換を行ってください。（mm→cm）
                        '3.	mm2の場合は、単位変換を行ってください。（mm2→cm2）
                        '4.	Litresの表示をしてください。
                        '5.	上記以外の単位は、そのまま設定します。
                        Dim strDanwPublisher As String = stArrying(C_COLNO_COMMENT)
                        ' Units are compared as exact strings, so a different spelling or case
                        ' falls through to the last branch and is copied unchanged.
                        If strDanwPublisher = C_UNIT_PIECE Then
                            ' A piece unit is replaced by the translated entries label, with "個"
                            ' as the default text.
                            dtrProduct.報告単位 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAA01, "lbl_Com_Entries", "個")
                        ElseIf strDanwPublisher = C_UNIT_MM Then
                            ' Millimetres become centimetres, and warning AW10008 records that the
                            ' unit was converted.
                            dtrProduct.報告単位 = C_UNIT_CM
                            subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_REPORTINGUNIT, _
                       "AW10008", String.Empty, String.Empty, C_COLNO_REPORTINGUNIT, dtbProductData.Rows.Count, "")
                        ElseIf strDanwPublisher = C_UNIT_MM2 Then
                            ' Square millimetres become square centimetres, with warning AW10009.
                            dtrProduct.報告単位 = C_UNIT_CM2
                            subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_REPORTINGUNIT, _
                       "AW10009", String.Empty, String.Empty, C_COLNO_REPORTINGUNIT, dtbProductData.Rows.Count, "")
                        ElseIf strDanwPublisher = C_UNIT_CC Then
                            ' C_UNIT_CC becomes the litre symbol "l", with warning AW10010;
                            ' C_UNIT_LITER maps to "l" with no warning.
                            dtrProduct.報告単位 = "l"
                            subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_REPORTINGUNIT, _
                                          "AW10010", String.Empty, String.Empty, C_COLNO_REPORTINGUNIT, dtbProductData.Rows.Count, "")
                        ElseIf strDanwPublisher = C_UNIT_LITER Then
                            dtrProduct.報告単位 = "l"
                        Else
                            dtrProduct.報告単位 = stArrying(C_COLNO_COMMENT)

                        End If

                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_REPORTINGUNIT, _
                      "AW10007", String.Empty, String.Empty, C_COLNO_REPORTINGUNIT, dtbProductData.Rows.Count, "")
                    End If

                    '質量
                    If stArrying.Count > 12 Then
                        '発行者 質量単位がmmの時、((発行者の 質量)*0.1)
                        '発行者 質量単位がmm２の時、（（発行者の 質量）＊0.01）
                        '発行者 質量単位がCCの時、（（発行者の 質量）＊0.001）
                        '上記以外の時、（（発行者の 質量）＊１）
                        Dim strUintPublsher As String = stArrying(C_COLNO_COMMENT)
                        ' The mass is scaled by the same unit column read above, so the unit and
                        ' the mass stay consistent. For example, "250" in mm becomes 250 × 0.1 =
                        ' 25 before C_DEC_FORMAT is applied, and in CC it becomes 0.25.
                        If strUintPublsher = C_UNIT_PIECE Then
                            dtrProduct.質量 = stArrying(12)
                        ElseIf strUintPublsher = C_UNIT_MM Then
                            ' CDec throws on a non-numeric mass. The Catch block then stops the
                            ' whole read with AE10007, but only for the three scaled units; other
                            ' units store the text unchanged.
                            dtrProduct.質量 = (CDec(stArrying(12)) * 0.1D).ToString(C_DEC_FORMAT)
                        ElseIf strUintPublsher = C_UNIT_MM2 Then
                            dtrProduct.質量 = (CDec(stArrying(12)) * 0.01D).ToString(C_DEC_FORMAT)
                        ElseIf strUintPublsher = C_UNIT_CC Then
                            dtrProduct.質量 = (CDec(stArrying(12)) * 0.001D).ToString(C_DEC_FORMAT)
                        Else
                            dtrProduct.質量 = stArrying(12)
                        End If
                        ' The mass unit is always set to "g" when the mass column exists, whatever
                        ' the reporting unit was.
                        dtrProduct.質量単位 = "g"
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_MASS, _
                      "AW10007", String.Empty, String.Empty, 7, dtbProductData.Rows.Count, "")
                    End If
                    '改訂履歴
                    If stArrying.Count > 21 Then
                        dtrProduct.改訂履歴 = stArrying(21)
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_AMENDMENTHISTRY, _
                      "AW10007", String.Empty, String.Empty, C_COLNO_AMENDMENTHISTRY, dtbProductData.Rows.Count, "")
                    End If
                    '改訂日
                    If stArrying.Count > 22 Then
                        ' The revision date is converted from the Slash date form to the ShortLine
                        ' form through the shared date helper.
                        dtrProduct.改訂日 = CommonUtils.P_FuncDateFormat(stArrying(22), ComCConstIAA.enmDateType.Slash, ComCConstIAA.enmDateType.ShortLine)
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_IAA01, C_CONNM_CHANGEDATE, _
                                    "AW10007", String.Empty, String.Empty, C_COLNO_CHANGEDATE, dtbProductData.Rows.Count, "")
                    End If

                    ' Counted even when some header columns were missing, so the count reflects
                    ' header lines, not complete products.
                    intRowCount += 1

                End If

                If stArrying.Length > 0 AndAlso C_LINECODE_300.Equals(stArrying(0)) Then
                    ' Clearing these first means a C_LINECODE_300 line missing a column passes
                    ' empty values to the following use-part rows, not the values of an earlier
                    ' line.
                    strContent = String.Empty
                    strRegulationID = String.Empty
                    ' Warnings for this line go into dttErrorsOne instead of dttErrors. They have
                    ' no row number yet, because it is not known which use-part rows will follow.
                    dttErrorsOne.Clear()
                    '規制物質等番号
                    If stArrying.Count > 1 Then
                        strRegulationID = stArrying(1)
                    Else
                        subSetErrInfo(String.Empty, C_FORM_NM_IAC01, C_CONNM_REGULATIONID, _
                                     "AW10007", C_LINECODE_300, dttErrorsOne)
                    End If


                    '含有率または閾値
                    If stArrying.Count > 3 Then
                        strContent = stArrying(3)
                    Else
                        subSetErrInfo(String.Empty, C_FORM_NM_IAC01, C_CONNM_CONTENT, _
                                     "AW10007", C_LINECODE_300, dttErrorsOne)
                    End If

                End If

                ' A C_LINECODE_600 line with only its code cell is ignored entirely; no row and no
                ' warning is added.
                If stArrying.Length > 0 AndAlso C_LINECODE_600.Equals(stArrying(0)) Then
                    If stArrying.Length > 1 Then
                        ' Use-part fields are read from columns 1, 2, 3 and 5; column 4 is not
                        ' read.
                        dtrUseParts.使用用途分類コード = stArrying(1)
                        '2.使用用途
                        If stArrying.Count > 2 Then
                            dtrUseParts.使用用途 = stArrying(2)
                        Else
                            ' Before the row is added, the row count equals the index the new row
                            ' will get. For example, the first use-part row's warnings are
                            ' labelled "0".
                            subSetErrInfo(dttUseParts.Rows.Count.ToString(), C_FORM_NM_IAC01, C_CONNM_USE,
                                      "AW10007", C_LINECODE_600, dttErrors)

                        End If
                        '3.使用部位 
                        If stArrying.Count > 3 Then
                            dtrUseParts.使用部位 = stArrying(3)
                        Else
                            subSetErrInfo(dttUseParts.Rows.Count.ToString(), C_FORM_NM_IAC01, C_CONNM_USEPART,
                                      "AW10007", C_LINECODE_600, dttErrors)

                        End If
                        '4.最大均質材料含有率 
                        If stArrying.Count > 5 Then
                            dtrUseParts.最大均質材料含有率 = stArrying(5)
                        Else
                            subSetErrInfo(dttUseParts.Rows.Count.ToString(), C_FORM_NM_IAC01, C_CONNM_MAXCONTENT,
                                      "AW10007", C_LINECODE_600, dttErrors)

                        End If
                        '含有量
                        dtrUseParts.含有量 = strContent
                        '物質群分類No 
                        dtrUseParts.物質群分類No = strRegulationID

                        ' Rows.Add copies the values out of the detached row into a new row of the
                        ' table.
                        dttUseParts.Rows.Add(dtrUseParts.ItemArray)

                        '使用用途エラー
                        If dttErrorsOne.Rows.Count > 0 Then
                            ' Each warning from the preceding C_LINECODE_300 line is repeated once
                            ' for every use-part row under it. For example, a missing content
                            ' column followed by two use-part rows at indexes 0 and 1 gives two
                            ' warnings, labelled 0 and 1.
                            For Each dtrError As CommonDataSet.ErrorDataTableRow In dttErrorsOne
                                ' The row number is written into the dttErrorsOne row itself, then
                                ' copied into dttErrors, so a later use-part row just overwrites
                                ' it.
                                dtrError.行番号 = (dttUseParts.Rows.Count - 1).ToString
                                dttErrors.Rows.Add(dtrError.ItemArray)
                            Next

                        End If
                    End If
                End If

                If stArrying.Length > 0 AndAlso C_LINECODE_700.Equals(stArrying(0)) Then
                    '化合物規制情報
                    If Not dttUseParts Is Nothing AndAlso dttUseParts.Rows.Count > 0 Then

                        '1.CAS No

                        If stArrying.Count > 1 Then
                            ' A missing CAS number is allowed and logs no warning, unlike the
                            ' other compound columns.
                            dtrSubstance.CASNo = stArrying(1)
                        End If
                        '2.化合物含有量
                        If stArrying.Count > 2 Then
                            dtrSubstance.化合物含有量 = stArrying(2)
                        Else
                            ' Compound warnings are labelled with the index of the use-part row
                            ' the compound belongs to.
                            subSetErrInfo((dttUseParts.Rows.Count - 1).ToString, C_FORM_NM_IAC01, C_CONNM_MAXCONTENT,
                                      "AW10007", C_LINECODE_700, dttErrors)
                        End If
                        '3.使用用途 
                        If stArrying.Count > 3 Then
                            dtrSubstance.使用用途 = stArrying(3)
                        Else
                            subSetErrInfo((dttUseParts.Rows.Count - 1).ToString, C_FORM_NM_IAC01, C_CONNM_USE,
                                      "AW10007", C_LINECODE_700, dttErrors)

                        End If
                        '4.使用部位
                        If stArrying.Count > 4 Then
                            dtrSubstance.使用部位 = stArrying(4)
                        Else
                            subSetErrInfo((dttUseParts.Rows.Count - 1).ToString, C_FORM_NM_IAC01, C_CONNM_USEPART,
                                      "AW10007", C_LINECODE_700, dttErrors)


                        End If

                        ' This ties the compound to the most recent 600 row. For example, after
                        ' three 600 rows it is 2. A 700 line before any 600 row is skipped.
                        dtrSubstance.使用用途単位行 = dttUseParts.Rows.Count - 1
                        ' Copied in by value, as with the use-part rows; the detached row is
                        ' discarded when the loop moves to the next line.
                        dttSubstance.Rows.Add(dtrSubstance.ItemArray)

                    End If
                End If
            Next

            ' This final call hands over the state left by the lines after the last product
            ' header, since the in-loop calls happen only when a new header starts.
            If funcblnJGPSSIConvert(dttErrors, dttUseParts, dttSubstance, dttRegulation, strProductForm, dtbProductData,
                                       struClientData, struPublisher, dtrProduct, intRowCount, s_insbl, strMsg) = False Then
                Return False
            End If
            ' Success means no exception and no failed conversion; AW warnings logged along the
            ' way do not change it.
            blndo = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            ' Any exception, including a failed CDec on the mass, ends the read with AE10007, and
            ' the exception is stored in CommonUtils.errorContent.
            strMsg = "AE10007"
            Return False
        Finally
            ' If the helper was created but opening it threw, it is not Nothing, so close is still
            ' attempted.
            If dbhAcc IsNot Nothing Then
                dbhAcc.subCloseDB()
            End If

            CommonLog.Loggers.Out.Info("funcblnJGPSSIGetDetail(List(Of String()),struClientInfo,struPublisherInfo,DataTable,DataTable,String) end Return =" & blndo)

        End Try

        ' Reached only when neither the Try block nor the Catch block returned early.
        Return blndo
    End Function
End Class
