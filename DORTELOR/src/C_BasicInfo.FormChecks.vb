' Validates the basic-info form's input and fills some of its display fields. One routine checks
' the client-information text boxes and another walks each row of the BasicSpread_Sheet grid. Both
' report a failure the same way: they pass a message code, a form name, a row label, a field label
' and the shared dtError table to CommonUtils.P_SubSetMsg, then color the failing control or cell
' with CommonUtils.P_SubSetErrorColor. No check stops at the first failure, so one call can
' collect many messages in dtError. Smaller helpers count checked grid rows, list rows with column
' 4 filled but column 12 empty, copy names into header text boxes while caching the selected
' countries, and append grid rows.
Imports Common
Imports Common.Utility
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Data.SQLite
Imports System.Windows.Forms

Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    '**********************************************
    '*   ŹĮ’…ŹîĹńEčł¶óľ˙ƒ`ƒFƒbƒNˆ—@ i“Yś¬Ś^iš
    '*   •żˆśP: FORM
    '*   –ß‚Ç’l FLG
    '**********************************************
    Private Sub subCFormChk(ByRef dtError As DataTable)

        ' Each cClientInfo field is checked on its own, top to bottom, with "-" as the row label
        ' because these are not grid rows. Department, post, mail and telephone are required:
        ' their P_FuncNullChk test comes first, and the length and character tests run only in the
        ' Else branch, so an empty required field gives one message instead of three. The other
        ' fields run a length test and a format test side by side, so one value can raise two
        ' messages and be colored twice.
        CommonLog.Loggers.Out().Info("subCFormChk(DataTable) start")

        'Šó‹Ć‚Ě‰ď?źID‚™ă?C20ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_CompanyID.Text, 20) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00169", strCFormName, "-", cClientInfo.lbl_C_CompanyID.Text, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CompanyID)
        End If

        '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘŹî•ńýh›ôfPanel1̉†?‚čyŁ{ˇF
        If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_CompanyID.Text) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00181", strCFormName, "-", cClientInfo.lbl_C_CompanyID.Text, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CompanyID)
        End If

        'çˆŤËźż¸ń?y?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncNullChk(cClientInfo.txt_C_DepartmentName_E.Text) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00019", strCFormName, "-", cClientInfo.lbl_C_DepartmentName.Text & strlblEn, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_DepartmentName_E)
        Else
            'çˆŤËźż¸ń?y?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_DepartmentName_E.Text, 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00104", strCFormName, "-", cClientInfo.lbl_C_DepartmentName.Text & strlblEn, dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_DepartmentName_E)
            End If

            '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘçˆŤËźż¸ń?y㇇˛F
            If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_DepartmentName_E.Text) Then
                'ŹîĹńEčł¶óľ˙EźhçˆŤËźż¸ń?ystĘˆ—
                CommonUtils.P_SubSetMsg("CE00151", strCFormName, "-", cClientInfo.lbl_C_DepartmentName.Text & strlblEn, dtError)

                'ź°Ż›§ô–šçˆŤËźż¸ń?y?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_DepartmentName_E)
            End If
        End If

        'çˆŤËźż¸ń?y?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_DepartmentName_L.Text, 128) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00105", strCFormName, "-", cClientInfo.lbl_C_DepartmentName.Text & strlblLocal, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_DepartmentName_L)
        End If

        'sźEź˘j?y?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncNullChk(cClientInfo.txt_C_Post_E.Text) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00020", strCFormName, "-", cClientInfo.lbl_C_Post.Text & strlblEn, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Post_E)
        Else
            'sźEź˘j?y?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Post_E.Text, 64) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00106", strCFormName, "-", cClientInfo.lbl_C_Post.Text & strlblEn, dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Post_E)
            End If

            '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘsźEź˘j?y㇇˛F
            If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_Post_E.Text) Then
                'ŹîĹńEčł¶óľ˙EźhsźEź˘j?ystĘˆ—
                CommonUtils.P_SubSetMsg("CE00152", strCFormName, "-", cClientInfo.lbl_C_Post.Text & strlblEn, dtError)

                'ź°Ż›§ô–ššy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Post_E)
            End If
        End If

        'sźEź˘j?C64ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Post_L.Text, 64) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00107", strCFormName, "-", cClientInfo.lbl_C_Post.Text & strlblLocal, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Post_L)
        End If

        'E‡95y¨?y?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncNullChk(cClientInfo.txt_C_Mail.Text) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00021", strCFormName, "-", cClientInfo.lbl_C_Mail.Text, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Mail)
        Else
            'E‡95y¨?y?šČŹ2ś‚čy?m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Mail.Text, 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00108", strCFormName, "-", cClientInfo.lbl_C_Mail.Text, dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Mail)
            End If

            '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘE‡95y¨?y㇇˛F
            If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_Mail.Text) Then
                'ŹîĹńEčł¶óľ˙EźhE‡95y¨?ystĘˆ—
                CommonUtils.P_SubSetMsg("CE00182", strCFormName, "-", cClientInfo.lbl_C_Mail.Text, dtError)

                'ź°Ż›§ô–šE‡95y¨?y?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Mail)
            End If
        End If

        'sŹ_šÁˆČŠO?y?m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncNullChk(cClientInfo.txt_C_TelNo.Text) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00022", strCFormName, "-", cClientInfo.lbl_C_TelNo.Text, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_TelNo)
        Else
            'sŹ_šÁˆČŠO?y?m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_TelNo.Text, 32) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00109", strCFormName, "-", cClientInfo.lbl_C_TelNo.Text, dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_TelNo)
            End If

            ''sŹ_šÁˆČŠO?yl?”ťŚŚ˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncblnCheckCode(cClientInfo.txt_C_TelNo.Text) Then
                'ŹîĹńEčł¶óľ˙£âžbô£G?Ż›§ôq"sŹ_šÁˆČŠO"
                CommonUtils.P_SubSetMsg("CE00183", strCFormName, "-", cClientInfo.lbl_C_TelNo.Text, dtError)

                'ź°Ż›§ô£Asźh›ôsŹ_šÁˆČŠO?y?æb›ôF?Ż›§ôq£C
                CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_TelNo)
            End If
        End If

        'ƒ„ƒnƒnŕ?m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_ExtensionNo.Text, 32) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00110", strCFormName, "-", cClientInfo.lbl_C_ExtensionNo.Text, dtError)

            'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_ExtensionNo)
        End If
        'ƒ„ƒnƒnŕ?ą””Š‚ Ż›§ôq
        If Not CommonUtils.P_FuncblnCheckNumber(cClientInfo.txt_C_ExtensionNo.Text) Then
            'ŹîĹńEčł¶óľ˙£âžbô£G?Ż›§ôq"ƒ„ƒnƒnŕ"
            CommonUtils.P_SubSetMsg("CE00184", strCFormName, "-", cClientInfo.lbl_C_ExtensionNo.Text, dtError)

            'ź°Ż›§ô£Asźh›ôƒ„ƒnƒnŕ?y?æb›ôF?Ż›§ôq£C
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_ExtensionNo)
        End If


        'X’“Ýć˘Ľ?m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_PostalNo.Text, 16) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00111", strCFormName, "-", cClientInfo.lbl_C_PostalNo.Text, dtError)

            'ź°Ż›§ô–šX’“Ýć˘Ľ?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_PostalNo)
        End If
        'X’“Ýć˘Ľ?ą””Š‚ Ż›§ôq
        If Not CommonUtils.P_FuncblnCheckNumber(cClientInfo.txt_C_PostalNo.Text) Then
            'ŹîĹńEčł¶óľ˙£âžbô£G?Ż›§ôq"X’“Ýć˘Ľ"
            CommonUtils.P_SubSetMsg("CE00185", strCFormName, "-", cClientInfo.lbl_C_PostalNo.Text, dtError)

            'ź°Ż›§ô£AX’“Ýć˘Ľ?y?æb›ôF?Ż›§ôq£C
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_PostalNo)
        End If


        '“s“šĺ{Œ§?C64ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Prefectures_E.Text, 64) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00113", strCFormName, "-", cClientInfo.lbl_C_Prefectures.Text & strlblEn, dtError)

            'ź°Ż›§ô–ša“­’“Ĺ{Œ§?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Prefectures_E)
        End If

        '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—Řž™s?/.¨š{º†?y㇇˛F
        If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_Prefectures_E.Text) Then
            'ŹîĹńEčł¶óľ˙Eźhža™s?/.¨š{º†?ystĘˆ—
            CommonUtils.P_SubSetMsg("CE00153", strCFormName, "-", cClientInfo.lbl_C_Prefectures.Text & strlblEn, dtError)

            'ź°Ż›§ô–ša“­’“Ĺ{Œ§?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Prefectures_E)
        End If

        'žžPCƒCƒŰpEąâž5śb??ˇ„¤?C64ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Prefectures_L.Text, 64) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00114", strCFormName, "-", cClientInfo.lbl_C_Prefectures.Text & strlblLocal, dtError)

            'ź°Ż›§ô–ša“­’“Ĺ{Œ§?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Prefectures_L)
        End If

        '“s“şĺ{Œ§“x?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_CitiesTownsVillages_E.Text, 128) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00115", strCFormName, "-", cClientInfo.lbl_C_CitiesTownsVillages.Text & strlblEn, dtError)

            'ź°Ż›§ô–ša“şĺ{Œ§“x–ęź??/.¨š{º†?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CitiesTownsVillages_E)
        End If


        '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—Řž™s?/.¨š{º†?y㇇˛F
        If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_CitiesTownsVillages_E.Text) Then
            'ŹîĹńEčł¶óľ˙Eźhža™s?/.¨š{º†?ystĘˆ—
            CommonUtils.P_SubSetMsg("CE00154", strCFormName, "-", cClientInfo.lbl_C_CitiesTownsVillages.Text & strlblEn, dtError)

            'ź°Ż›§ô–ša“şĺ{Œ§“x–ęź??/.¨š{º†?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CitiesTownsVillages_E)
        End If

        'žžPCƒCƒŰpEąâž5śb??ˇ„¤?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_CitiesTownsVillages_L.Text, 128) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00116", strCFormName, "-", cClientInfo.lbl_C_CitiesTownsVillages.Text & strlblLocal, dtError)

            'ź°Ż›§ô–ša“şĺ{Œ§“x–ęź??/.¨š{º†?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_CitiesTownsVillages_L)
        End If

        ''‘äÚ‰ž‰ČŹ2ś‚čy?C32ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Address_E.Text, 32) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00117", strCFormName, "-", cClientInfo.lbl_C_Address.Text & strlblEn, dtError)

            'ź°Ż›§ô–š‘äÚ‰ž‰ČŹ2ś‚čy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Address_E)
        End If


        '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘKxा©?ługš‚ČŹ2ś‚čy?y㇇˛F
        If Not CommonUtils.P_FuncCheckAllHalf(cClientInfo.txt_C_Address_E.Text) Then
            'ŹîĹńEčł¶óľ˙EźhKxा©?ługš‚ČŹ2ś‚čy?ystĘˆ—
            CommonUtils.P_SubSetMsg("CE00155", strCFormName, "-", cClientInfo.lbl_C_Address.Text & strlblEn, dtError)

            'ź°Ż›§ô–š‘äÚ‰ž‰ČŹ2ś‚čy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Address_E)
        End If

        '‘äÚ‰žŹ2ś‚čy?C32ś‚čy?‚m‚˘‚©—L‚č‚‚H
        If Not CommonUtils.P_FuncTrussNumChk(cClientInfo.txt_C_Address_L.Text, 32) Then
            'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
            CommonUtils.P_SubSetMsg("CE00118", strCFormName, "-", cClientInfo.lbl_C_Address.Text & strlblLocal, dtError)

            'ź°Ż›§ô–š‘äÚ‰žŹ2ś‚čy?æb›ôF?Ż›§ôq
            CommonUtils.P_SubSetErrorColor(cClientInfo.txt_C_Address_L)
        End If

        ' The method returns nothing, so the caller learns whether validation passed only from
        ' what P_SubSetMsg put into dtError during these checks.
        CommonLog.Loggers.Out().Info("subCFormChk(DataTable) end")

    End Sub

    ''' <summary>
    ''' Validates the grid row by row, using the 1-based row number (i + 1) as the row label. The
    ''' field label is the header text in ColumnHeader row 1 of the failing column. intChkFlg limits
    ''' which rows are checked: 1 skips rows whose column 4 fails P_FuncNullChk, 2 skips rows whose
    ''' column 0 box is not checked, and any other value checks every row. Example: with intChkFlg 2
    ''' and three rows where only index 1 is checked, only that row is examined and its messages
    ''' carry row label "2".
    ''' </summary>
    Private Sub subDetailsChk(ByRef dtError As DataTable, ByVal intChkFlg As Integer)

        ' Like the other routines here, the method logs a start/end pair so each validation pass
        ' can be bracketed in the log.
        CommonLog.Loggers.Out().Info("subDetailsChk(DataTable,Integer) start")

        ' RowCount - 1 is -1 on an empty sheet, so the loop runs zero times and dtError is left as
        ' it was. The last check in each row compares strVer with column 14 as text. It is skipped
        ' when intChkFlg is 2 or the cell is empty. When strVer sorts after the cell, for example
        ' "2.0" against "1.5", warning CW00002 is raised with the label from header row 0, and
        ' True is passed as the extra coloring argument.
        For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

            '’†Ź‚Ě‚Ý‚ĚźI.’†‚œC‚ĽDŔő?…—Řżh›ôŹîĹńˆ—
            If intChkFlg = 1 AndAlso Not CommonUtils.P_FuncNullChk(CType(BasicSpread_Sheet.Cells(i, 4).Value, String)) Then
                ' Under intChkFlg 1 such a row is skipped completely. As a result, message
                ' CE00023, which is raised by the same column 4 test further down, can only appear
                ' under the other flag values.
                Continue For
            End If

            'I.’†—s‚Ě‚Ý‚ĚźI.’†‚œCŁ ą¨š{ºx·šc¨țę—ť?…—Řżh›ôŹîĹńˆ—
            If intChkFlg = 2 AndAlso Not CType(BasicSpread_Sheet.Cells(i, 0).Value, Boolean) Then
                ' CType of an empty check cell to Boolean gives False, so under intChkFlg 2
                ' unchecked rows and rows with no check value are both skipped.
                Continue For
            End If

            'Š––ženîřX‹KôÝ?y?y?ÇČŹo??Á“ÇheŹĹ‚ŮX’†—‚łŘ?‘?mF?Ż›§ôqCCSV?‘???ĆążŹĆźZAŁ ą¨š{ºx’†—‚łŘz
            '”źŃpľ˙•śšo?Í?”Ź‚Ě±?ąż?CI.’†Ź‚ฌŤő?…—ŘŁ ą¨š{ºx·šc¨țę—ť?y?‚m‚˘‚©—L‚č‚‚H
            If Not (CType((BasicSpread_Sheet.Cells(i, 17).Value), String) = "1") Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00201", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 11).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 11)
            End If

            'źżVě˛’ČŹ2ś‚čy?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 1).Value, String), 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00119", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 1).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 1)
            End If

            'źżVě˛“úžžŔ“ü‰p‚ČŹ2ś‚čy?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 2).Value, String), 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00120", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 2)
            End If

            '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘźżƒźTýh›ôfPanel1̉†?‚čy㇇˛F
            If Not CommonUtils.P_FuncCheckDabbuluAllHalf(CType(BasicSpread_Sheet.Cells(i, 2).Value, String)) Then
                'ŹîĹńEčł¶óľ˙Eźhźżƒźš’‰p•śšo?Í?”Ź‚ĚźI.’†ĹˇFerrŹî•ńŹĆ

                CommonUtils.P_SubSetMsg("CE00156", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Value, String), dtError)
                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 2)
            End If

            'ęśŹîøŹ2ś‚čy?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 3).Value, String), 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00121", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 3).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 3)
            End If

            '“˙_’T˙“ú?y?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncNullChk(CType(BasicSpread_Sheet.Cells(i, 4).Value, String)) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00023", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Value, String), dtError)

                'ź°Ż›§ô–š“˙_’T˙“ú?y?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 4)
            Else

                '“˙_łŕ‹ňX‹Kl?
                If Not funcCheckSplKigo(CType(BasicSpread_Sheet.Cells(i, 4).Value, String)) Then
                    'ŹîĹńEčł¶óľ˙£âžbô£G?Ż›§ôq"“˙_"
                    CommonUtils.P_SubSetMsg("CE00191", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Value, String), dtError)

                    'ź°Ż›§ô£Asźh›ôŹîĹńˆ—
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 4)
                End If


                '“˙_’T˙“ú?y?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
                If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 4).Value, String), 128) Then
                    'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                    CommonUtils.P_SubSetMsg("CE00122", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Value, String), dtError)

                    'ź°Ż›§ô–š“˙_’T˙“ú?y?æb›ôF?Ż›§ôq
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 4)
                End If

                '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—Ř“˙_’T˙“ú?y㇇˛F
                If Not CommonUtils.P_FuncCheckDabbuluAllHalf(CType(BasicSpread_Sheet.Cells(i, 4).Value, String)) Then
                    'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                    'errŹî•ńŹĆ
                    CommonUtils.P_SubSetMsg("CE00157", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Value, String), dtError)

                    'ź°Ż›§ô–š“˙_’T˙“ú?y?æb›ôF?Ż›§ôq
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 4)
                End If
            End If

            'Œ}şu‰>CºŠó‹ÎéŹîøŹ2ś‚čy??C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 5).Value, String), 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00123", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 5).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 5)
            End If

            '?iŹĹŞl?C128ś‚čy?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 6).Value, String), 128) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00124", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 6)
            End If

            'wptôŐń?y?‚m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncNullChk(CType(BasicSpread_Sheet.Cells(i, 7).Value, String)) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CE00027", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 7).Value, String), dtError)

                'ź°Ż›§ô–šy?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 7)
            End If

            'ČŐyŚŚ128ś‚čy?m‚˘‚©—L‚č‚ˆîřCŁšŤj?ENULL—L‚č/Ł•Yó‹…Id?CAND-1§Œ„‚Ť‚Ě?m‚˘‚©—L‚č‚‚H
            If Not CommonUtils.P_FuncTrussNumChk(CType(BasicSpread_Sheet.Cells(i, 9).Value, String), 128) Then
                'ŹîĹńEčł¶óľ˙£âžbô£G?Ż›§ôq"ČŐyŚŚ"
                CommonUtils.P_SubSetMsg("CE00192", strFormName, (i + 1).ToString(), strAmendmentHistory, dtError)

                'ź°Ż›§ô£Asźh›ôY‚ČŹ6ś‚čy?æb›ôF?Ż›§ôq£C
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 9)
                '”źŃpľ˙•śšo?Í?”Ź‚ĚźI.’†Ź‚ฌŤő?…—ŘČŐyŚŚ“ú‚y㇇˛F
            ElseIf Not CommonUtils.P_FuncCheckAllHalf(CType(BasicSpread_Sheet.Cells(i, 9).Value, String)) Then
                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                'š’‰p•śšo?Í?”Ź‚ĚźI.’†ĹˇFŹî•ńŹĆ
                CommonUtils.P_SubSetMsg("CE00158", strFormName, (i + 1).ToString(), strAmendmentHistory, dtError)

                'ź°Ż›§ô–šČŐyŚŚ“ú‚y?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 9)
            End If

            ' String.Equals(Object) matches only when the cell holds the String "2", unlike the
            ' CType comparison with "1" earlier, which converts the value first. Since "2" is not
            ' "1", a row whose column 17 holds "2" gets both CE00201 and CE00036 against column
            ' 11.
            If "2".Equals(BasicSpread_Sheet.Cells(i, 17).Value) Then
                CommonUtils.P_SubSetMsg("CE00036", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(1, 11).Value, String), dtError)

                ' Column 11 is colored for both column 17 messages because those messages are
                ' labelled with column 11's header, not column 17's.
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 11)
            End If

            'ČŐw‚ľ®ł˛4é˙ŐŻ›§ťXˇšÔ[†’A‚˘áł“I.’†—‚Ě‚Ý
            If intChkFlg <> 2 AndAlso Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 14).Value, String)) AndAlso strVer.CompareTo(CType(BasicSpread_Sheet.Cells(i, 14).Value, String)) > 0 Then

                'ŹîĹńEčł¶óľ˙Eźh›ôŹîĹńˆ—
                CommonUtils.P_SubSetMsg("CW00002", strFormName, (i + 1).ToString(), CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)

                'ź°Ż›§ô–šČŐw‚ľa‚Ť?y?æb›ôF?Ż›§ôq
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 14, True)
            End If
        Next

        ' dtError now holds messages from every row that passed the intChkFlg filter. Rows that
        ' were skipped add nothing and keep their current coloring.
        CommonLog.Loggers.Out().Info("subDetailsChk(DataTable,Integer) end")

    End Sub

    '******************************************************************************
    'ĽáP‘I’†ŚŹ
    '******************************************************************************
    Private Function funcSelectRowsCnt() As Integer

        ' Returns how many grid rows have their column 0 box checked. This is the same count that
        ' subGetSelectRowsCntOfProduct returns as its second result, and it is 0 on an empty
        ' sheet.
        Common.CommonLog.Loggers.Out().Info("funcSelectRowsCnt() start")

        ' Starts at zero, so a sheet with no checked rows, or no rows at all, returns 0.
        Dim intRowCnt As Integer = 0

        For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

            ' CType converts the cell value to Boolean, so an empty cell counts as False and is
            ' not counted.
            If CType(BasicSpread_Sheet.Cells(i, 0).Value, Boolean) Then
                intRowCnt += 1
            End If

        Next

        ' The end entry is logged before the result is assigned. Nothing after the loop can change
        ' the count.
        Common.CommonLog.Loggers.Out().Info("funcSelectRowsCnt() end")

        ' Assigning to the function name sets the return value; the effect is the same as Return
        ' intRowCnt.
        funcSelectRowsCnt = intRowCnt
    End Function

    '******************************************************************************
    'I.’†‚ĺČžIDŽGś‚čˆ“[™O
    '******************************************************************************
    Private Function funcNoDataExportedRowsCnt(ByRef strProductRowNo As String) As Integer

        ' Counts rows with a value in column 4 but none in column 12, and returns their 1-based
        ' numbers as a comma-separated list through strProductRowNo.
        Dim intRowCnt As Integer = 0
        ' The list is built in a local and copied to the ByRef parameter only once the loop
        ' finishes.
        Dim strTempRowNo As String = String.Empty

        ' With no rows the loop is skipped, but strProductRowNo is still assigned the empty list
        ' and 0 is returned.
        If BasicSpread_Sheet.RowCount > 0 Then
            ' Example: if only rows 0 and 2 have column 4 filled and column 12 empty, the count
            ' becomes 2 and the list becomes "1,3".
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

                'CŹOš¶óID‚ ‚čCŻ›§œ×‘Ld?Fƒfپ[ƒ^ŁŘ
                If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 4).Value, String)) AndAlso _
                   String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 12).Value, String)) Then

                    ' The count and the list grow together, so the number of entries in the list
                    ' always equals the returned count.
                    intRowCnt += 1

                    ' A comma goes in front of every number except the first, so the list never
                    ' starts or ends with a separator.
                    If Not String.IsNullOrEmpty(strTempRowNo) Then
                        ' The separator is appended before the next number rather than after it,
                        ' which avoids having to trim a trailing comma afterwards.
                        strTempRowNo = strTempRowNo & ","
                    End If

                    ' Numbers are 1-based to match the row labels that subDetailsChk uses in its
                    ' messages.
                    strTempRowNo = strTempRowNo & CType(i + 1, String)
                End If
            Next i
        End If

        ' The caller's variable is always overwritten here, even when no row qualifies.
        strProductRowNo = strTempRowNo

        ' Callers can test the count for zero without having to parse the list.
        Return intRowCnt

    End Function

    '******************************************************************************
    'ő?ą””Šiśđ˘ŹîÉCI.’†……?qƒfپ[ƒ^”CŁ ą¨š{ºx¨Üº‘????—ŹîĹńżH
    '******************************************************************************
    Private Sub subGetSelectRowsCntOfProduct(ByRef intProductRowCnt As Integer, ByRef intSelectRowCnt As Integer)

        ' Both counts are kept in locals and written to the ByRef outputs only after the loop, so
        ' the caller's variables change once, at the end.
        Dim iProductRowCnt As Integer = 0
        ' The second counter gets the same checked-row count that funcSelectRowsCnt returns.
        Dim iSelectRowCnt As Integer = 0

        ' On an empty sheet both outputs end up 0.
        If BasicSpread_Sheet.RowCount > 0 Then
            ' One pass produces both the total and the selected count, instead of walking the
            ' sheet twice.
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

                ' This counter goes up on every row without any condition, so it always ends equal
                ' to RowCount.
                iProductRowCnt += 1

                'ˇzCś¶ „‰ÔŹZI.’†ˇzqƒfپ[ƒ^Ł ą¨š{ºx
                If CType(BasicSpread_Sheet.Cells(i, 0).Value, Boolean) Then
                    ' A cell whose value converts to False, including an empty one, is not counted
                    ' as selected.
                    iSelectRowCnt += 1
                End If
            Next
        End If

        ' Example: 4 rows with 2 of them checked give intProductRowCnt 4 and intSelectRowCnt 2.
        intProductRowCnt = iProductRowCnt
        ' The caller reads both values from the same pass, so they always describe the same state
        ' of the sheet.
        intSelectRowCnt = iSelectRowCnt

    End Sub

    '******************************************************************************
    'ŻŻŻŻźź˘bł¶ N.A.
    'ŻŻő?ˇFstrComponyName_EFźż?qƒVƒXƒeƒ€ˇDŔůe˛Ł֏^“xˇDŤáąFs?yˇŹĮ’…œËż¸ń?yCśCśôh›ôŹîĹńô h›as«s?yˇŹĮ’…œËż¸ń?yC’[™O«ˇˇues
    '      FstrComponyName_LFX’“‰Â?੟ˇ'ež?qƒVƒXƒeƒ€ˇDŔůe˛Ł֏^“xˇDŤáąĹśsŹÚ?yˇŹĮ’…œËż¸ń?yC’[™O«ˇˇues
    '      FstrClientName_EFêĚŁ ą›adT˙ŮĚąTˇŹĮ’…˛h›§©ŽęŹĎĚdžęˇ˛Ł֏^“xˇDŤáąFٛeˇŹĮ’…‘ÎŹ?‚쓡óřCšĂžžPCƒCƒŰp‚ĚžP•ě‚łĘždˇŻ
    '      FstrClientName_LFŹČ)ygŁ ą hïˇŹĮ’…˛h›§©ŽęŹĎĚegˇk˛Ł֏^“xˇDŤáąĹ§‰šs©ˇŻŹĮ’…˛h›§©ŽęŹĎĚegˇl0yl!!!οF æؐ¬
    '******************************************************************************
    Public Sub subSetClientInfo(ByVal strComponyName_E As String, ByVal strComponyName_L As String, ByVal strClientName_E As String, ByVal strClientName_L As String)

        ' Copies the English and local company and client names into the header text boxes. It
        ' then caches the country currently selected on cClientInfo in strCCountry, converted to
        ' String with CType.
        CommonLog.Loggers.Out().Info("subSetClientInfo(String, String, String, String) start")

        ' The arguments are shown as given, with no length or format checks; subCFormChk does not
        ' check these four boxes.
        txt_C_CompanyName_E.Text = strComponyName_E
        txt_C_CompanyName_L.Text = strComponyName_L
        txt_ClientName_E.Text = strClientName_E
        ' The English and local variants are separate parameters, so each box is set on its own.
        txt_ClientName_L.Text = strClientName_L

        'Ś„—L‚ĚĘ‘‚y”ő‚ćs‚˘áW
        strCCountry = CType(cClientInfo.pul_C_Country.SelectedValue, String)

        ' strCCountry is refreshed on every call, so it matches the selection at the moment these
        ' names were set, not any later change of pul_C_Country.
        CommonLog.Loggers.Out().Info("subSetClientInfo(String, String, String, String) end")

    End Sub

    '******************************************************************************
    'ŻŻŻŻźź˘bł¶ŹĮ’…‘S“Ź?y?žžPCƒCƒŰp‚ĚžP•ě‚œCŹîĹńˆ—
    'ŻŻő?ˇFFstrComponyName_LFX’“‰Â?੟ˇ'ež?qƒVƒXƒeƒ€ˇDŔůe˛Ł֏^“xˇDŤáąĹśsŹÚ?yˇŹĮ’…œËż¸ń?yC’[™O«ˇˇues
    '      FstrClientName_LFŹČ)ygŁ ą hïˇŹĮ’…˛h›§©ŽęŹĎĚegˇk˛Ł֏^“xˇDŤáąĹ§‰šs©ˇŻŹĮ’…˛h›§©ŽęŹĎĚegˇl0yl!!!οF æؐ¬
    '******************************************************************************
    Public Sub subSetHeadTitleInfo(ByVal strComponyName_E As String, ByVal strComponyName_L As String, _
                                   ByVal strPublisherName_E As String, ByVal strPublisherName_L As String, _
                                   ByVal strAuthorizerName_E As String, ByVal strAuthorizerName_L As String)

        ' Same pattern as subSetClientInfo, for the publisher and authorizer header fields: six
        ' names are copied into text boxes and two country selections are cached.
        CommonLog.Loggers.Out().Info("subSetHeadTitleInfo(String, String, String, String, String, String) start")

        ' The company name pair here goes to the txt_P_ boxes, separate from the txt_C_ boxes that
        ' subSetClientInfo fills.
        txt_P_CompanyName_E.Text = strComponyName_E
        txt_P_CompanyName_L.Text = strComponyName_L
        ' Publisher and authorizer each have an English and a local text box, filled from their
        ' matching parameters.
        txt_PublisherName_E.Text = strPublisherName_E
        txt_PublisherName_L.Text = strPublisherName_L
        txt_AuthorizerName_E.Text = strAuthorizerName_E
        txt_AuthorizerName_L.Text = strAuthorizerName_L

        ' The two countries come from two separate lists on cPublishAuthorizerInfo. Each is
        ' converted to String with CType and cached in its own field.
        strPCountry = CType(cPublishAuthorizerInfo.pul_P_Country.SelectedValue, String)
        ' Both fields are read again on every call, so they track the current selections at the
        ' time of the call.
        strACountry = CType(cPublishAuthorizerInfo.pul_A_Country.SelectedValue, String)

        ' The end entry pairs with the start entry logged above.
        CommonLog.Loggers.Out().Info("subSetHeadTitleInfo(String, String, String, String, String, String) end")

    End Sub

    '******************************************************************************
    'risÔVŽĚŹs
    'ŻŻŻŻ?ˇFintAddRowCount  ŹĮ’…‰Â?ŞzŹ‚ĚŐs”
    '******************************************************************************
    Public Sub subAddBasicSpreadRow(ByVal intAddRowCount As Integer)

        ' Appends intAddRowCount rows to the end of BasicSpread_Sheet and then calls
        ' subSpreadDisplay.
        CommonLog.Loggers.Out().Info("subAddBasicSpreadRow(Integer) start")

        'ő˙ÇĂŹ‚ĚŐs‚ÉŹÚsŽÒžŁžÝ’čheں[””CŹő?“‚˘‚Ä­ ą›×eŁs?š[ƒh
        BasicSpread_Sheet.Rows.Add(BasicSpread_Sheet.RowCount, intAddRowCount)

        ' subSpreadDisplay is called after the insert so that it works on the sheet with the new
        ' rows included.
        subSpreadDisplay()

        ' The end entry is logged only after both the insert and the display call have returned.
        CommonLog.Loggers.Out().Info("subAddBasicSpreadRow(Integer) end")

    End Sub

End Class
