' Validates the text entered in two groups of fields on the cPublishAuthorizerInfo panel, the P_
' group and the A_ group, and collects every failure rather than stopping at the first one. Each
' check passes a textbox's Text to a CommonUtils predicate. When the predicate returns False, the
' check hands a message code, strPFormName, "-", the field's label text and the caller's dtError
' to P_SubSetMsg, then marks the textbox with P_SubSetErrorColor. The P_ group is checked on every
' call; the A_ group only when blnChkAppFlg is True, which is its default. The order of the checks
' below sets the order in which messages reach dtError. The members strPFormName, strlblEn and
' strlblLocal are shared with the rest of the partial class.
Imports Common

Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "汎用プロパティ"

#End Region

#Region "private汎用変数"

#End Region

#Region "入力内容をチェックする"


#Region "入力内容をチェックする"

    ''' <summary>
    ''' 入力内容をチェックする。
    ''' </summary>
    ''' <param name="dtError">エラーデータテーブル</param>
    ''' <remarks>入力内容のチェックを実施する</remarks>
    Private Sub subPFormChk(ByRef dtError As DataTable, _
                            Optional ByVal blnChkAppFlg As Boolean = True)

        'ログ
        CommonLog.Loggers.Out.Info("subPFormChk(DataTable) start")


        '【項目チェック】
        '---会社ID---
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_CompanyID.Text, 20) Then
            ' Company ID has no required-value check, so an empty ID is judged only by the
            ' predicates themselves. This check, with a limit of 20, and the one at the next If
            ' are independent. A single value can therefore add both CE00167 and CE00171 to
            ' dtError.
            CommonUtils.P_SubSetMsg("CE00167", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_CompanyID.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CompanyID)
        End If

        ' Runs whatever the previous check returned. A textbox that fails both checks gets
        ' P_SubSetErrorColor twice with the same arguments, which leaves it marked just as one
        ' failure would.
        If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_CompanyID.Text) Then
            CommonUtils.P_SubSetMsg("CE00171", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_CompanyID.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CompanyID)
        End If

        '---所属部署名---
        If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text) Then
            ' The English department name is required. When P_FuncNullChk fails, CE00007 is the
            ' only message for this field, because the other two checks sit in the Else branch. An
            ' empty value never also yields CE00067 or CE00137. strlblEn is appended to the shared
            ' label so the message names the English variant.
            CommonUtils.P_SubSetMsg("CE00007", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_DepartmentName.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_DepartmentName_E)
        Else
            ' Reached only for a value that passed P_FuncNullChk, with a limit of 128. This check
            ' and the P_FuncCheckAllHalf check below both run, so a non-empty value that fails
            ' both adds CE00067 then CE00137.
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text, 128) Then
                CommonUtils.P_SubSetMsg("CE00067", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_DepartmentName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_DepartmentName_E)
            End If

            If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00137", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_DepartmentName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_DepartmentName_E)
            End If
        End If

        '国によって必須でないため共通チェックへ変更
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_DepartmentName_L.Text, 128) Then
            ' The local-language department name has no required check and no P_FuncCheckAllHalf
            ' check, only the limit of 128. It shares lbl_P_DepartmentName with the English field;
            ' strlblLocal instead of strlblEn is what tells the two messages apart.
            CommonUtils.P_SubSetMsg("CE00068", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_DepartmentName.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_DepartmentName_L)
        End If

        '---役職---

        If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_P_Post_E.Text) Then
            ' Same required-first pattern as the department name, with a limit of 64. An empty
            ' English post gives only CE00008. A non-empty one is tested by both nested checks.
            CommonUtils.P_SubSetMsg("CE00008", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Post.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Post_E)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Post_E.Text, 64) Then
                CommonUtils.P_SubSetMsg("CE00069", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Post.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Post_E)
            End If

            ' Only reached for a non-empty English post; its failure code is CE00138.
            If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_Post_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00138", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Post.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Post_E)
            End If
        End If

        '国によって必須でないため共通チェックへ変更
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Post_L.Text, 64) Then
            ' The local post gets only the limit-64 check, so it may be left empty without a
            ' message from this method.
            CommonUtils.P_SubSetMsg("CE00070", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Post.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Post_L)
        End If

        '---メールアドレス---
        If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_P_Mail.Text) Then
            ' Mail is required and has a single label with no language suffix. Example: empty mail
            ' gives CE00009 alone. A non-empty address that fails the 128 limit and
            ' P_FuncCheckAllHalf gives CE00071 followed by CE00172.
            CommonUtils.P_SubSetMsg("CE00009", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Mail.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Mail)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Mail.Text, 128) Then
                CommonUtils.P_SubSetMsg("CE00071", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Mail)
            End If

            ' Mail uses its own code for this predicate, CE00172, not one from the CE00137–CE00146
            ' run used for the English name and address fields.
            If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_Mail.Text) Then
                CommonUtils.P_SubSetMsg("CE00172", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Mail)
            End If

        End If

        '---電話番号---
        If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_P_TelNo.Text) Then
            ' Telephone is required. When present, it is checked against a limit of 32 and with
            ' P_FuncblnCheckCode rather than P_FuncCheckAllHalf.
            CommonUtils.P_SubSetMsg("CE00010", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_TelNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_TelNo)
        Else
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_TelNo.Text, 32) Then
                CommonUtils.P_SubSetMsg("CE00072", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_TelNo)
            End If

            ' Only reached for non-empty telephone text; failure adds CE00173.
            If Not CommonUtils.P_FuncblnCheckCode(cPublishAuthorizerInfo.txt_P_TelNo.Text) Then
                CommonUtils.P_SubSetMsg("CE00173", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_TelNo)
            End If
        End If

        '---内線番号---
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_ExtensionNo.Text, 32) Then
            ' The extension number is optional: there is no P_FuncNullChk here. The limit-32 check
            ' and the P_FuncblnCheckNumber check both always run. Whether empty text passes them
            ' is decided inside those helpers.
            CommonUtils.P_SubSetMsg("CE00073", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_ExtensionNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_ExtensionNo)
        End If
        ' Independent of the limit check above, so an over-long, non-numeric value can add both
        ' CE00073 and CE00174.
        If Not CommonUtils.P_FuncblnCheckNumber(cPublishAuthorizerInfo.txt_P_ExtensionNo.Text) Then
            CommonUtils.P_SubSetMsg("CE00174", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_ExtensionNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_ExtensionNo)
        End If

        '---郵便番号---
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_PostalNo.Text, 16) Then
            ' Postal number follows the extension pattern, with no required check, but with a
            ' smaller limit of 16.
            CommonUtils.P_SubSetMsg("CE00074", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_PostalNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_PostalNo)
        End If

        ' Failure adds CE00175. It runs even when the limit check above has already failed.
        If Not CommonUtils.P_FuncblnCheckNumber(cPublishAuthorizerInfo.txt_P_PostalNo.Text) Then
            CommonUtils.P_SubSetMsg("CE00175", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_PostalNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_PostalNo)
        End If
        '---都道府県---

        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Prefectures_E.Text, 64) Then
            ' Unlike the department name and post, the English prefecture has no required check.
            ' Both the limit-64 check and P_FuncCheckAllHalf run on whatever text is present.
            CommonUtils.P_SubSetMsg("CE00076", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Prefectures.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Prefectures_E)
        End If

        ' Failure adds CE00139 with the English label suffix.
        If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_Prefectures_E.Text) Then
            CommonUtils.P_SubSetMsg("CE00139", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Prefectures.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Prefectures_E)
        End If

        '国によって必須でないため共通チェックへ変更
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Prefectures_L.Text, 64) Then
            ' The local prefecture gets only the limit-64 check.
            CommonUtils.P_SubSetMsg("CE00077", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Prefectures.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Prefectures_L)
        End If

        '---市区町村---
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text, 128) Then
            ' The English city field is optional and limited to 128. The P_FuncCheckAllHalf check
            ' that follows runs independently of this one.
            CommonUtils.P_SubSetMsg("CE00078", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_CitiesTownsVillages.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E)
        End If

        ' Failure adds CE00140.
        If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text) Then
            CommonUtils.P_SubSetMsg("CE00140", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_CitiesTownsVillages.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E)
        End If

        '国によって必須でないため共通チェックへ変更
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text, 128) Then
            ' The local city field gets only the limit-128 check.
            CommonUtils.P_SubSetMsg("CE00079", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_CitiesTownsVillages.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L)
        End If

        '---番地---
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Address_E.Text, 32) Then
            ' The English street address is optional, with the smallest text limit in the address
            ' block, 32.
            CommonUtils.P_SubSetMsg("CE00080", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Address.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Address_E)
        End If

        ' Failure adds CE00141.
        If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_P_Address_E.Text) Then
            CommonUtils.P_SubSetMsg("CE00141", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Address.Text + strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Address_E)
        End If

        '国によって必須でないため共通チェックへ変更
        If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_P_Address_L.Text, 32) Then
            ' The local street address gets only the limit-32 check. This is the last check that
            ' runs when blnChkAppFlg is False.
            CommonUtils.P_SubSetMsg("CE00081", strPFormName, "-", cPublishAuthorizerInfo.lbl_P_Address.Text + strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_P_Address_L)
        End If

        ' When the flag is False, every A_ textbox is skipped: none of them is checked, messaged
        ' or colored by this call. When it is True, the A_ checks mirror the P_ ones, minus the
        ' company ID, with the same limits. They use their own message codes, for example CE00011
        ' instead of CE00007 for the required English department name.
        If blnChkAppFlg Then
            '---所属部署名---
            If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_A_DepartmentName_E.Text) Then
                ' Required-first, as in the P_ group. An empty A_ English department name gives
                ' CE00011 only, and the two nested checks are skipped.
                CommonUtils.P_SubSetMsg("CE00011", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_DepartmentName.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_DepartmentName_E)
            Else
                ' Limit 128 for a non-empty value; this check and the next both run.
                If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_DepartmentName_E.Text, 128) Then
                    CommonUtils.P_SubSetMsg("CE00082", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_DepartmentName.Text + strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_DepartmentName_E)
                End If

                If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_A_DepartmentName_E.Text) Then
                    CommonUtils.P_SubSetMsg("CE00142", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_DepartmentName.Text + strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_DepartmentName_E)
                End If
            End If

            '国によって必須でないため共通チェックへ変更
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_DepartmentName_L.Text, 128) Then
                ' The A_ local department name gets only the limit-128 check, with the strlblLocal
                ' suffix.
                CommonUtils.P_SubSetMsg("CE00083", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_DepartmentName.Text + strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_DepartmentName_L)
            End If

            '---役職---

            If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_A_Post_E.Text) Then
                ' Empty A_ English post gives CE00012 only. A non-empty one goes on to the
                ' limit-64 check and P_FuncCheckAllHalf.
                CommonUtils.P_SubSetMsg("CE00012", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Post.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Post_E)
            Else
                If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Post_E.Text, 64) Then
                    CommonUtils.P_SubSetMsg("CE00084", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Post.Text + strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Post_E)
                End If

                ' Failure adds CE00143.
                If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_A_Post_E.Text) Then
                    CommonUtils.P_SubSetMsg("CE00143", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Post.Text + strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Post_E)
                End If
            End If

            '国によって必須でないため共通チェックへ変更
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Post_L.Text, 64) Then
                ' The A_ local post gets only the limit-64 check.
                CommonUtils.P_SubSetMsg("CE00085", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Post.Text + strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Post_L)
            End If

            '---メールアドレス---
            If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_A_Mail.Text) Then
                ' A_ mail is required. A non-empty value is checked against 128 and with
                ' P_FuncCheckAllHalf, adding CE00086 and/or CE00176.
                CommonUtils.P_SubSetMsg("CE00013", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Mail)
            Else
                If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Mail.Text, 128) Then
                    CommonUtils.P_SubSetMsg("CE00086", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Mail.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Mail)
                End If

                ' Failure adds CE00176, the A_ counterpart of CE00172.
                If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_A_Mail.Text) Then
                    CommonUtils.P_SubSetMsg("CE00176", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Mail.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Mail)
                End If
            End If

            '---電話番号---
            If Not CommonUtils.P_FuncNullChk(cPublishAuthorizerInfo.txt_A_TelNo.Text) Then
                ' A_ telephone is required. A non-empty value is checked against 32 and with
                ' P_FuncblnCheckCode.
                CommonUtils.P_SubSetMsg("CE00014", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_TelNo)
            Else
                If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_TelNo.Text, 32) Then
                    CommonUtils.P_SubSetMsg("CE00087", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_TelNo.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_TelNo)
                End If

                ' Only reached for non-empty A_ telephone text; failure adds CE00177.
                If Not CommonUtils.P_FuncblnCheckCode(cPublishAuthorizerInfo.txt_A_TelNo.Text) Then
                    CommonUtils.P_SubSetMsg("CE00177", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_TelNo.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_TelNo)
                End If
            End If

            '---内線番号---
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_ExtensionNo.Text, 32) Then
                ' The A_ extension is optional. Both the limit-32 check and P_FuncblnCheckNumber
                ' always run, as for the P_ extension.
                CommonUtils.P_SubSetMsg("CE00088", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_ExtensionNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_ExtensionNo)
            End If
            ' Failure adds CE00178.
            If Not CommonUtils.P_FuncblnCheckNumber(cPublishAuthorizerInfo.txt_A_ExtensionNo.Text) Then
                CommonUtils.P_SubSetMsg("CE00178", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_ExtensionNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_ExtensionNo)
            End If

            '---郵便番号---
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_PostalNo.Text, 16) Then
                ' The A_ postal number has a limit of 16. The number check below runs regardless
                ' of this result.
                CommonUtils.P_SubSetMsg("CE00089", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_PostalNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_PostalNo)
            End If
            ' Failure adds CE00179.
            If Not CommonUtils.P_FuncblnCheckNumber(cPublishAuthorizerInfo.txt_A_PostalNo.Text) Then
                CommonUtils.P_SubSetMsg("CE00179", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_PostalNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_PostalNo)
            End If
            '---都道府県---
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Prefectures_E.Text, 64) Then
                ' The A_ English prefecture is optional, with a limit of 64. Its failure code is
                ' CE00091; CE00090 does not appear in this method's sequence.
                CommonUtils.P_SubSetMsg("CE00091", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Prefectures.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Prefectures_E)
            End If

            ' Failure adds CE00144.
            If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_A_Prefectures_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00144", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Prefectures.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Prefectures_E)
            End If

            '国によって必須でないため共通チェックへ変更
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Prefectures_L.Text, 64) Then
                ' The A_ local prefecture gets only the limit-64 check.
                CommonUtils.P_SubSetMsg("CE00092", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Prefectures.Text + strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Prefectures_L)
            End If

            '---市区町村---
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text, 128) Then
                ' The A_ English city is optional, with a limit of 128.
                CommonUtils.P_SubSetMsg("CE00093", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_CitiesTownsVillages.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E)
            End If

            ' Failure adds CE00145.
            If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00145", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_CitiesTownsVillages.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E)
            End If

            '国によって必須でないため共通チェックへ変更
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Text, 128) Then
                ' The A_ local city gets only the limit-128 check.
                CommonUtils.P_SubSetMsg("CE00094", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_CitiesTownsVillages.Text + strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L)
            End If

            '---番地---
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Address_E.Text, 32) Then
                ' The A_ English street address is optional, with a limit of 32.
                CommonUtils.P_SubSetMsg("CE00095", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Address.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Address_E)
            End If

            ' Failure adds CE00146.
            If Not CommonUtils.P_FuncCheckAllHalf(cPublishAuthorizerInfo.txt_A_Address_E.Text) Then
                CommonUtils.P_SubSetMsg("CE00146", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Address.Text + strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Address_E)
            End If

            '国によって必須でないため共通チェックへ変更
            If Not CommonUtils.P_FuncTrussNumChk(cPublishAuthorizerInfo.txt_A_Address_L.Text, 32) Then
                ' The A_ local street address gets only the limit-32 check. This is the last check
                ' of the A_ group.
                CommonUtils.P_SubSetMsg("CE00096", strPFormName, "-", cPublishAuthorizerInfo.lbl_A_Address.Text + strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.txt_A_Address_L)
            End If
        End If

        ' Written after every check has run on a normal return, whatever failures were collected.
        ' There is no Try block, so an exception from any CommonUtils call leaves this line
        ' unlogged.
        CommonLog.Loggers.Out.Info("subPFormChk(DataTable) end")

    End Sub

#End Region

#End Region

End Class
