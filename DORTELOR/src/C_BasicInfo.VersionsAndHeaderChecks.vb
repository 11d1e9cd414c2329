' Holds the database reads, translation pass and header validation for the basic-info form. Three
' readers open the SQLite database, run one fixed query into a DataTable and close it, all through
' the shared sqlite field, which each call replaces with a new helper. subSetOthersLan loads
' translated labels into form-level string fields, rewrites coded status cells in the grid and
' builds the window title. The two header checks read those labels. They append one message per
' failed rule to a caller-supplied error table and colour the offending controls. subSetOthersLan
' therefore has to run first if the messages are to carry translated names.
Imports System.Data
Imports System.Data.SQLite
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Input
Imports Common
Partial Public Class C_BasicInfo
    Inherits Form

#Region "Private Sub"

    ''' <summary>
    ''' Opens the database, runs the version query and returns whatever table subExecuteDataTable
    ''' leaves in dtReturn. dtReturn starts as Nothing, so the result depends entirely on that call
    ''' filling it.
    ''' </summary>
    Private Function funcGetVer() As DataTable
        CommonLog.Loggers.Out.Info("funcGetVer() start")
        Dim dtReturn As DataTable = Nothing
        Try
            'SQLite関連クラスの初期化
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)
            'DBオープン
            sqlite.subOpenDB()
            'バージョン情報の取得
            sqlite.subExecuteDataTable(C_VERGET_SQL, Nothing, dtReturn)
            'DBクローズ
            sqlite.subCloseDB()
            Return dtReturn
        Catch ex As Exception
            ' The exception goes back to the caller, and the Finally block still writes the end
            ' log line.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcGetVer() end")
        End Try
    End Function
    ''' <summary>
    ''' Maps a full version string to its matching C_DB_VER_M_SUBSTANCE value. It loads every
    ''' version row, then filters in memory with DataTable.Select rather than in SQL. When no row
    ''' matches, an empty string comes back.
    ''' </summary>
    Private Function funcStrGetOtherVer(ByVal strAllVer As String) As String
        Dim strVerM As String = String.Empty
        Try
            CommonLog.Loggers.Out.Info("funcStrGetotherVer() start")
            'SQLite関連クラスの初期化
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)
            'DBオープン
            sqlite.subOpenDB()
            Dim dtReturn As New DataTable
            'バージョン情報の取得
            sqlite.subExecuteDataTable(C_ALLVERGET_SQL, Nothing, dtReturn)
            Dim drRowSelect() As DataRow
            ' Select takes a filter-expression string, so strAllVer is placed between single
            ' quotes as a string literal compared against the VER_ALL column.
            drRowSelect = dtReturn.Select("VER_ALL ='" & strAllVer & "'")
            ' Only exactly one match counts. For example, zero rows or two duplicate VER_ALL rows
            ' both leave strVerM as String.Empty.
            If drRowSelect.Length = 1 Then
                strVerM = CStr(drRowSelect(0)(C_DB_VER_M_SUBSTANCE))
            End If
            'DBクローズ
            sqlite.subCloseDB()
            Return strVerM
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcStrGetotherVer() end")
        End Try
    End Function
    ''' <summary>
    ''' 1.6.規制対応化学物質情報等の取得（件数は１ケース）
    ''' </summary>
    ''' <returns></returns>
    Private Function funcGetKanriTaioInfo() As DataTable
        ' Follows the same create, open, query and close sequence as funcGetVer, using
        ' C_REGULATION_SQL. The caller receives the table subExecuteDataTable fills.
        CommonLog.Loggers.Out.Info("funcGetKanriTaioInfo() start")
        'DataTable
        Dim dtReturn As DataTable = Nothing
        Try
            'SQLite関連クラスの初期化
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)
            'DBオープン
            sqlite.subOpenDB()
            'ColumnNameのリストを取得
            sqlite.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtReturn)
            'DBクローズ
            sqlite.subCloseDB()
            Return dtReturn
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcGetKanriTaioInfo() end")
        End Try
    End Function
    ''' <summary>
    ''' Must run before subPHeadChk and subCHeadChk. Those checks build their messages from
    ''' strFormName, strPFormName, strCFormName, strlblEn and strlblLocal, and this method assigns
    ''' all of them.
    ''' </summary>
    Private Sub subSetOthersLan()

        CommonLog.Loggers.Out.Info("subSetOthersLan() start")

        ' The three title parts are kept local, because they are only needed to build Me.Text; the
        ' second part is also copied into strFormName.
        Dim strTitle1 As String = language.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
        Dim strTitle2 As String = language.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
        Dim strTitle3 As String = language.funcstrTranslatestr(Me.Name, "lbl_Title3", "")

        strlblEn = language.funcstrTranslatestr(Me.Name, "lbl_English", "")
        strlblLocal = language.funcstrTranslatestr(Me.Name, "lbl_Local", "")
        strNoInput = language.funcstrTranslatestr(Me.Name, "lbl_Com_No_Input", "")
        strDecision = language.funcstrTranslatestr(Me.Name, "lbl_Com_Decision", "")
        strTempSave = language.funcstrTranslatestr(Me.Name, "lbl_Com_Temp_Save", "")
        strNoOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_No_Output", "")
        strSaveOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Save_Output", "")
        strClentOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Clent_Output", "")
        strErrorOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Error_Output", "")
        strOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Output", "")
        strXmlStatus1 = language.funcstrTranslatestr(Me.Name, "lbl_Com_Status_1", "")
        strXmlStatus2 = language.funcstrTranslatestr(Me.Name, "lbl_Com_Status_2", "")
        strXmlStatus3 = language.funcstrTranslatestr(Me.Name, "lbl_Com_Status_3", "")
        strDeclationStatusA = language.funcstrTranslatestr(Me.Name, "lbl_Status_Declation_A", "")
        strDeclationStatusN = language.funcstrTranslatestr(Me.Name, "lbl_Status_Declation_N", "")
        strAmendmentHistory = language.funcstrTranslatestr(Me.Name, "lbl_AmendmentHistory", "")
        strTakingXML = language.funcstrTranslatestr(Me.Name, "lbl_TakingXML", "")

        ' Each row keeps raw codes in columns 17 through 20 and shows text in columns 10 through
        ' 13. A display cell is rewritten only when it already holds text, so empty cells stay
        ' empty in every language.
        For intRowCnt As Integer = 0 To BasicSpread_Sheet.RowCount - 1
            If Not String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(intRowCnt, 10).Value)) Then
                ' Column 10 is regenerated from the code in column 20 through funcTaioInfo,
                ' replacing any text left by an earlier language.
                BasicSpread_Sheet.Cells(intRowCnt, 10).Value = funcTaioInfo(CStr(BasicSpread_Sheet.Cells(intRowCnt, 20).Value))
            End If
            If Not String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(intRowCnt, 11).Value)) Then
                ' Code "1" keeps the first 16 characters of the current text and appends the
                ' translated decision label. For example, a 20-character cell becomes characters
                ' 0–15 followed by strDecision. Substring needs at least 16 characters in the
                ' cell; a shorter value makes it throw ArgumentOutOfRangeException.
                If "1".Equals(CStr(BasicSpread_Sheet.Cells(intRowCnt, 17).Value)) Then
                    Dim strTem As String = CStr(BasicSpread_Sheet.Cells(intRowCnt, 11).Value).Substring(0, 16)
                    BasicSpread_Sheet.Cells(intRowCnt, 11).Value = strTem + strDecision
                End If
                ' Code "2" replaces the whole cell with the temporary-save label. Any other code
                ' in column 17 leaves column 11 unchanged.
                If "2".Equals(CStr(BasicSpread_Sheet.Cells(intRowCnt, 17).Value)) Then
                    BasicSpread_Sheet.Cells(intRowCnt, 11).Value = strTempSave
                End If
            End If
            If Not String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(intRowCnt, 12).Value)) Then
                ' Column 12 is rebuilt from the column 18 code by funcOutputInfo, in the same way
                ' column 10 is handled.
                BasicSpread_Sheet.Cells(intRowCnt, 12).Value = funcOutputInfo(CStr(BasicSpread_Sheet.Cells(intRowCnt, 18).Value))
            End If
            If Not String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(intRowCnt, 13).Value)) Then
                ' Column 19 codes "1", "2" and "3" each select one of the three XML status labels.
                ' Each test is a separate If, so a value outside those three leaves column 13 as
                ' it was.
                If "1".Equals(CStr(BasicSpread_Sheet.Cells(intRowCnt, 19).Value)) Then
                    BasicSpread_Sheet.Cells(intRowCnt, 13).Value = strXmlStatus1
                End If

                If "2".Equals(CStr(BasicSpread_Sheet.Cells(intRowCnt, 19).Value)) Then
                    BasicSpread_Sheet.Cells(intRowCnt, 13).Value = strXmlStatus2
                End If

                If "3".Equals(CStr(BasicSpread_Sheet.Cells(intRowCnt, 19).Value)) Then
                    BasicSpread_Sheet.Cells(intRowCnt, 13).Value = strXmlStatus3
                End If
            End If
        Next
        ' The title is padded with fixed runs of spaces that differ by language. Japanese and
        ' Chinese use 49 and 42 spaces, English uses 43 and 35. Any other language name leaves
        ' Me.Text untouched, and strHardCodingVer is appended after the third part.
        If CommonUtils.P_strLanName.Equals("Japanese") Then
            Me.Text = strTitle1 + Space(49) + strTitle2 + Space(42) + strTitle3 + strHardCodingVer
        ElseIf CommonUtils.P_strLanName.Equals("English") Then
            Me.Text = strTitle1 + Space(43) + strTitle2 + Space(35) + strTitle3 + strHardCodingVer
        ElseIf CommonUtils.P_strLanName.Equals("Chinese") Then
            Me.Text = strTitle1 + Space(49) + strTitle2 + Space(42) + strTitle3 + strHardCodingVer
        End If

        ' strFormName labels the non-party fields in both header checks. strPFormName and
        ' strCFormName label the publisher-side and client-side party fields.
        strFormName = strTitle2
        strPFormName = language.funcstrTranslatestr(Me.Name, "lbl_Title5", "")
        strCFormName = language.funcstrTranslatestr(Me.Name, "lbl_Title6", "")
        CommonLog.Loggers.Out.Info("subSetOthersLan() end")
    End Sub
    ''' <summary>
    ''' Every rule is checked independently and nothing stops early. One call can therefore add
    ''' several rows to dtError, including two for one field when it fails both the length and
    ''' half-width tests. blnChkAppFlg set to True makes the approval date and authorizer names
    ''' mandatory. Set to False, an empty approval date passes but a filled one is still
    ''' format-checked, and both authorizer-name checks are skipped.
    ''' </summary>
    Private Sub subPHeadChk(ByRef dtError As DataTable, Optional ByVal blnChkAppFlg As Boolean = True)
        CommonLog.Loggers.Out.Info("subPHeadChk(DataTable) start")
        'REFERENCE NOユーザ側項目長チェック
        If Not CommonUtils.P_FuncNullChk(txt_P_ReferenceNo.Text) Then
            ' The empty check comes first. The 40-length limit and the half-width test only run on
            ' a non-empty reference number, so an empty field yields exactly one message.
            CommonUtils.P_SubSetMsg("CE00001", strFormName, "-", lbl_P_ReferenceNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(txt_P_ReferenceNo)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(txt_P_ReferenceNo.Text, 40) Then
                CommonUtils.P_SubSetMsg("CE00056", strFormName, "-", lbl_P_ReferenceNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_P_ReferenceNo)
            End If
            If Not CommonUtils.P_FuncCheckAllHalf(txt_P_ReferenceNo.Text) Then
                CommonUtils.P_SubSetMsg("CE00130", strFormName, "-", lbl_P_ReferenceNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_P_ReferenceNo)
            End If
        End If
        '作成日－ユーザ側項目長チェック
        If Not CommonUtils.P_FuncNullChk(txt_P_CreationDate.Text) Then
            ' The creation date is required, and P_FuncDateChk validates its format only once a
            ' value is present.
            CommonUtils.P_SubSetMsg("CE00002", strFormName, "-", lbl_P_CreationDate.Text, dtError)
            CommonUtils.P_SubSetErrorColor(txt_P_CreationDate)
        Else
            If Not CommonUtils.P_FuncDateChk(txt_P_CreationDate.Text) Then
                CommonUtils.P_SubSetMsg("CE00131", strFormName, "-", lbl_P_CreationDate.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_P_CreationDate)
            End If
        End If
        '承認日－ユーザ側項目長チェック
        If blnChkAppFlg Then
            ' With approval checking on, an empty approval date reports CE00003. A filled but
            ' invalid one reports CE00030.
            If Not CommonUtils.P_FuncNullChk(txt_ApprovalDate.Text) Then
                CommonUtils.P_SubSetMsg("CE00003", strFormName, "-", lbl_ApprovalDate.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_ApprovalDate)
            Else
                If Not CommonUtils.P_FuncDateChk(txt_ApprovalDate.Text) Then
                    CommonUtils.P_SubSetMsg("CE00030", strFormName, "-", lbl_ApprovalDate.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(txt_ApprovalDate)
                End If
            End If
        Else
            ' With approval checking off, only a non-empty approval date is validated, and a bad
            ' one reports the same CE00030 as the mandatory path.
            If CommonUtils.P_FuncNullChk(txt_ApprovalDate.Text) Then
                If Not CommonUtils.P_FuncDateChk(txt_ApprovalDate.Text) Then
                    CommonUtils.P_SubSetMsg("CE00030", strFormName, "-", lbl_ApprovalDate.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(txt_ApprovalDate)
                End If
            End If
        End If
        '会社名－ユーザ側項目長チェック  ENGLISH
        If Not CommonUtils.P_FuncNullChk(txt_P_CompanyName_E.Text) Then
            ' Party-name errors use strPFormName. They colour both this form's textbox and the
            ' matching textbox on cPublishAuthorizerInfo, so the error shows wherever the field is
            ' edited.
            CommonUtils.P_SubSetMsg("CE00004", strPFormName, "-", lbl_P_CompanyName.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_E)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CompanyName_E)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(txt_P_CompanyName_E.Text, 128) Then
                CommonUtils.P_SubSetMsg("CE00057", strPFormName, "-", lbl_P_CompanyName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_E)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CompanyName_E)
            End If
            If Not CommonUtils.P_FuncCheckAllHalf(txt_P_CompanyName_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00132", strPFormName, "-", lbl_P_CompanyName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_E)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CompanyName_E)
            End If
        End If
        '会社名－ユーザ側項目長チェック  LOCAL
        If Not CommonUtils.P_FuncTrussNumChk(txt_P_CompanyName_L.Text, 128) Then
            ' The local-language company name is optional and has no half-width rule. Only the 128
            ' limit applies, and both copies of the field are coloured.
            CommonUtils.P_SubSetMsg("CE00058", strPFormName, "-", lbl_P_CompanyName.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_L)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CompanyName_L)
        End If
        '公表者氏名－ユーザ側項目長チェック  ENGLISH
        If Not CommonUtils.P_FuncNullChk(txt_PublisherName_E.Text) Then
            ' The publisher name in English follows the company-name pattern: required, then a 128
            ' limit and a half-width test, each adding its own message.
            CommonUtils.P_SubSetMsg("CE00005", strPFormName, "-", lbl_PublisherName.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_PublisherName_E)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_PublisherName_E)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(txt_PublisherName_E.Text, 128) Then
                CommonUtils.P_SubSetMsg("CE00059", strPFormName, "-", lbl_PublisherName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_PublisherName_E)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_PublisherName_E)
            End If
            If Not CommonUtils.P_FuncCheckAllHalf(txt_PublisherName_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00133", strPFormName, "-", lbl_PublisherName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_PublisherName_E)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_PublisherName_E)
            End If
        End If
        '公表者氏名－ユーザ側項目長チェック  LOCAL
        If Not CommonUtils.P_FuncTrussNumChk(txt_PublisherName_L.Text, 128) Then
            CommonUtils.P_SubSetMsg("CE00060", strPFormName, "-", lbl_PublisherName.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(txt_PublisherName_L)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_PublisherName_L)
        End If
        '公表時コメント－ユーザ側項目長チェック  ENGLISH
        If Not CommonUtils.P_FuncTrussNumChk(txt_PublishComment_E.Text, 2048) Then
            ' The English comment has no required check. The 2048 limit and the half-width test
            ' both run even on an empty value. Comment errors are labelled with strFormName, and
            ' only this form's textbox is coloured, because the comment has no counterpart on
            ' cPublishAuthorizerInfo.
            CommonUtils.P_SubSetMsg("CE00061", strFormName, "-", lbl_PublishComment.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_PublishComment_E)
        End If
        If Not CommonUtils.P_FuncCheckAllHalf(txt_PublishComment_E.Text) Then
            CommonUtils.P_SubSetMsg("CE00134", strFormName, "-", lbl_PublishComment.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_PublishComment_E)
        End If
        '公表時コメント－ユーザ側項目長チェック  LOCAL
        If Not CommonUtils.P_FuncTrussNumChk(txt_PublishComment_L.Text, 2048) Then
            ' The local comment only carries the 2048 limit.
            CommonUtils.P_SubSetMsg("CE00062", strFormName, "-", lbl_PublishComment.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(txt_PublishComment_L)
        End If
        '承認者氏名－ユーザ側項目長チェック  ENGLISH
        If blnChkAppFlg Then
            ' The authorizer name is checked only when blnChkAppFlg is True. With the flag False,
            ' neither the English nor the local name produces a message, whatever it holds.
            If Not CommonUtils.P_FuncNullChk(txt_AuthorizerName_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00006", strPFormName, "-", lbl_AuthorizerName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_E)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_AuthorizerName_E)
            Else
                If Not CommonUtils.P_FuncTrussNumChk(txt_AuthorizerName_E.Text, 128) Then
                    CommonUtils.P_SubSetMsg("CE00063", strPFormName, "-", lbl_AuthorizerName.Text + strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_E)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_AuthorizerName_E)
                End If
                If Not CommonUtils.P_FuncCheckAllHalf(txt_AuthorizerName_E.Text) Then
                    CommonUtils.P_SubSetMsg("CE00135", strPFormName, "-", lbl_AuthorizerName.Text + strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_E)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_AuthorizerName_E)
                End If
            End If
            '承認者氏名－ユーザ側項目長チェック  LOCAL
            If Not CommonUtils.P_FuncTrussNumChk(txt_AuthorizerName_L.Text, 128) Then
                ' The local authorizer name sits inside the same flag block, so it too is ignored
                ' when approval checking is off.
                CommonUtils.P_SubSetMsg("CE00064", strPFormName, "-", lbl_AuthorizerName.Text + strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_L)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_AuthorizerName_L)
            End If
        End If
        CommonLog.Loggers.Out.Info("subPHeadChk(DataTable) end")
    End Sub
    ''' <summary>
    ''' Mirrors subPHeadChk for the client-side header, using its own message codes and cClientInfo
    ''' as the second control to colour. It has no optional flag, so every rule here always runs.
    ''' </summary>
    Private Sub subCHeadChk(ByRef dtError As DataTable)
        CommonLog.Loggers.Out.Info("subCHeadChk(DataTable) start")
        'REFERENCE NOユーザ側項目長チェック
        If Not CommonUtils.P_FuncNullChk(txt_C_ReferenceNo.Text) Then
            ' As on the publisher side, an empty reference number reports only CE00015, and the 40
            ' limit and half-width tests run only on a filled value.
            CommonUtils.P_SubSetMsg("CE00015", strFormName, "-", lbl_C_ReferenceNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(txt_C_ReferenceNo)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(txt_C_ReferenceNo.Text, 40) Then
                CommonUtils.P_SubSetMsg("CE00097", strFormName, "-", lbl_C_ReferenceNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_C_ReferenceNo)
            End If
            If Not CommonUtils.P_FuncCheckAllHalf(txt_C_ReferenceNo.Text) Then
                CommonUtils.P_SubSetMsg("CE00147", strFormName, "-", lbl_C_ReferenceNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_C_ReferenceNo)
            End If
        End If
        '集計依頼発行日－ユーザ側項目長チェック
        If Not CommonUtils.P_FuncNullChk(txt_RequestDate.Text) Then
            ' The request date is mandatory and is format-checked only after it passes the empty
            ' test.
            CommonUtils.P_SubSetMsg("CE00016", strFormName, "-", lbl_RequestDate.Text, dtError)
            CommonUtils.P_SubSetErrorColor(txt_RequestDate)
        Else
            If Not CommonUtils.P_FuncDateChk(txt_RequestDate.Text) Then
                CommonUtils.P_SubSetMsg("CE00031", strFormName, "-", lbl_RequestDate.Text, dtError)
                CommonUtils.P_SubSetErrorColor(txt_RequestDate)
            End If
        End If
        '回答納入期限－ユーザ側項目長チェック
        If Not CommonUtils.P_FuncDateChk(txt_ReplyDeadLine.Text) Then
            ' The reply deadline has no required check before it, so an empty deadline is judged
            ' by P_FuncDateChk alone.
            CommonUtils.P_SubSetMsg("CE00032", strFormName, "-", lbl_ReplyDeadLine.Text, dtError)
            CommonUtils.P_SubSetErrorColor(txt_ReplyDeadLine)
        End If
        '会社名－ユーザ側項目長チェック  ENGLISH
        If Not CommonUtils.P_FuncNullChk(txt_C_CompanyName_E.Text) Then
            ' Client company and requester name errors carry strCFormName. They colour this form's
            ' textbox and the matching one on cClientInfo.
            CommonUtils.P_SubSetMsg("CE00017", strCFormName, "-", lbl_C_CompanyName.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_C_CompanyName_E)
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CompanyName_E)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(txt_C_CompanyName_E.Text, 128) Then
                CommonUtils.P_SubSetMsg("CE00098", strCFormName, "-", lbl_C_CompanyName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_C_CompanyName_E)
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CompanyName_E)
            End If
            If Not CommonUtils.P_FuncCheckAllHalf(txt_C_CompanyName_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00148", strCFormName, "-", lbl_C_CompanyName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_C_CompanyName_E)
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CompanyName_E)
            End If
        End If
        '会社名－ユーザ側項目長チェック  LOCAL
        If Not CommonUtils.P_FuncTrussNumChk(txt_C_CompanyName_L.Text, 128) Then
            ' The local company name only carries the 128 limit.
            CommonUtils.P_SubSetMsg("CE00099", strCFormName, "-", lbl_C_CompanyName.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(txt_C_CompanyName_L)
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CompanyName_L)
        End If
        'ご依頼者名－ユーザ側項目長チェック  ENGLISH
        If Not CommonUtils.P_FuncNullChk(txt_ClientName_E.Text) Then
            ' The English requester name is required. Once present it must stay within 128 and
            ' pass the half-width test, and each failure adds a separate row.
            CommonUtils.P_SubSetMsg("CE00018", strCFormName, "-", lbl_ClientName.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_ClientName_E)
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_ClientName_E)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(txt_ClientName_E.Text, 128) Then
                CommonUtils.P_SubSetMsg("CE00100", strCFormName, "-", lbl_ClientName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_ClientName_E)
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_ClientName_E)
            End If
            If Not CommonUtils.P_FuncCheckAllHalf(txt_ClientName_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00149", strCFormName, "-", lbl_ClientName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(txt_ClientName_E)
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_ClientName_E)
            End If
        End If
        'ご依頼者名－ユーザ側項目長チェック  LOCAL
        If Not CommonUtils.P_FuncTrussNumChk(txt_ClientName_L.Text, 128) Then
            ' The local requester name is optional and only length-checked.
            CommonUtils.P_SubSetMsg("CE00101", strCFormName, "-", lbl_ClientName.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(txt_ClientName_L)
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_ClientName_L)
        End If
        '依頼時コメント－ユーザ側項目長チェック  ENGLISH
        If Not CommonUtils.P_FuncTrussNumChk(txt_ClientComment_E.Text, 2048) Then
            ' The client comments follow the publish-comment rules: no required check, a 2048
            ' limit on both languages, and a half-width test on English only. Only this form's
            ' control is coloured.
            CommonUtils.P_SubSetMsg("CE00102", strFormName, "-", lbl_ClientComment.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_ClientComment_E)
        End If
        If Not CommonUtils.P_FuncCheckAllHalf(txt_ClientComment_E.Text) Then
            CommonUtils.P_SubSetMsg("CE00150", strFormName, "-", lbl_ClientComment.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(txt_ClientComment_E)
        End If
        '依頼時コメント－ユーザ側項目長チェック  LOCAL
        If Not CommonUtils.P_FuncTrussNumChk(txt_ClientComment_L.Text, 2048) Then
            CommonUtils.P_SubSetMsg("CE00103", strFormName, "-", lbl_ClientComment.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(txt_ClientComment_L)
        End If
        CommonLog.Loggers.Out.Info("subCHeadChk(DataTable) end")
    End Sub
#End Region

End Class
