' Handles the buttons, key presses and visibility changes of the publisher and authorizer input
' form. Each register button overwrites its own INI file under CommonUtils.P_strDataPath with the
' current text box values, and the authorizer expand button reads the same section and keys back
' from C_A_DevelopsForm.ini into the boxes. OK and the user's close box both hide the form instead
' of closing it and bring the owner forward; hiding raises VisibleChanged, which re-enables the
' owner. Key press handlers filter typed characters per box, and Validated handlers strip CR-LF
' pairs from the company and department name boxes. Each handler with a Try block logs start and
' end and reports any exception as message CE00159 instead of letting it escape.
Imports Common

Partial Public Class C_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

#Region "出版者情報入力フォームボタンクリックイベント"
    ''' <summary>
    ''' 概　要：出版者情報入力フォーム登録ボタンをクリックする
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnPRegistersFormClick(ByVal sender As Object, ByVal e As EventArgs) _
                  Handles btn_P_RegistersForm.Click

        ' The matching end line is logged in Finally, which also runs on the Exit Sub below, so
        ' every start entry in the log gets an end entry.
        CommonLog.Loggers.Out.Info("subBtnPRegistersFormClick(Object,EventArgs) start")

        Try

            ' A result of 2 from the confirmation message ends the handler before the file is
            ' opened, so the saved values stay as they were.
            If CommonUtils.P_FuncMsgDisp("CW00017", 1, "") = 2 Then
                Exit Sub
            End If

            Dim strFilePath As String = String.Empty
            ' The file name is appended with no separator, so the path is only valid if
            ' P_strDataPath already ends with a directory separator.
            strFilePath = CommonUtils.P_strDataPath + "C_P_DevelopsForm.ini"
            ' Opening with append set to False creates the file or truncates it, in UTF-16
            ' encoding. The writes below therefore start from an empty file, and no key from an
            ' earlier save survives.
            Dim objSw As New System.IO.StreamWriter(strFilePath, False, System.Text.Encoding.Unicode)
            objSw.Close()

            'UI上書き
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_ORGANIZATIONID, strFilePath, txt_P_OrganizationID.Text)
            ' Each call writes one key of the same section. The section and key constants must
            ' match the ones the read side uses, or saved values cannot be found again.
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COMPANYID, strFilePath, txt_P_CompanyID.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COMPANYNAME_E, strFilePath, txt_P_CompanyName_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COMPANYNAME_L, strFilePath, txt_P_CompanyName_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_DEPARTMENTNAME_E, strFilePath, txt_P_DepartmentName_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_DEPARTMENTNAME_L, strFilePath, txt_P_DepartmentName_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_POST_E, strFilePath, txt_P_Post_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_POST_L, strFilePath, txt_P_Post_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, PUBLISHERNAME_E, strFilePath, txt_PublisherName_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, PUBLISHERNAME_L, strFilePath, txt_PublisherName_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_MAIIL, strFilePath, txt_P_Mail.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_TELNO, strFilePath, txt_P_TelNo.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_EXTENSIONNO, strFilePath, txt_P_ExtensionNo.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_POSTALNO, strFilePath, txt_P_PostalNo.Text)
            ' The country is saved as the combo box's SelectedValue, not its display text. With no
            ' item selected, SelectedValue is Nothing and ToString throws; the catch below then
            ' reports CE00159, and only the keys written before this line remain in the file.
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COUNTRY, strFilePath, pul_P_Country.SelectedValue.ToString)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_PREFECTURES_E, strFilePath, txt_P_Prefectures_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_PREFECTURES_L, strFilePath, txt_P_Prefectures_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_CITIESTOWNSVILLAGES_E, strFilePath, txt_P_CitiesTownsVillages_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_CITIESTOWNSVILLAGES_L, strFilePath, txt_P_CitiesTownsVillages_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_ADDRESS_E, strFilePath, txt_P_Address_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_ADDRESS_L, strFilePath, txt_P_Address_L.Text)

        Catch ex As Exception
            ' The exception is stored in CommonUtils.errorContent before CE00159 is shown, and it
            ' is not rethrown, so the click handler returns normally.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnPRegistersFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：許諾者情報入力フォーム展開ボタンをクリックする
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnADevelopsFormClick(ByVal sender As Object, ByVal e As EventArgs) _
              Handles btn_A_DevelopsForm.Click

        ' Reads back what subBtnARegistersFormClick saved: same file name, same section
        ' C_A_A_DEVELOPSFORM and same keys, each into the box it was written from.
        CommonLog.Loggers.Out.Info("subBtnADevelopsFormClick(Object,EventArgs) start")

        Try

            Dim strBuf As String = String.Empty
            Dim strFilePath As String = String.Empty

            ' This is the file that subBtnARegistersFormClick truncates and rewrites.
            strFilePath = CommonUtils.P_strDataPath + "C_A_DevelopsForm.ini"

            ' comFileIo is a form field, and a new CommonFileIo is assigned to it on every click.
            comFileIo = New CommonFileIo()
            ' A missing file shows CW00009 and ends the handler before the confirmation, so no box
            ' is touched.
            If Not comFileIo.funcBoolExistsFile(strFilePath) Then
                CommonUtils.P_FuncMsgDisp("CW00009", 0, "")
                Exit Sub
            End If

            ' A result of 2 here leaves every field as it is; only after confirmation are the
            ' boxes overwritten.
            If CommonUtils.P_FuncMsgDisp("CW00024", 1, "") = 2 Then
                Exit Sub
            End If

            ' The buffer is reset before each read, so a field cannot pick up the previous key's
            ' value should a read leave the buffer unchanged.
            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_E, strFilePath, strBuf)
            txt_A_DepartmentName_E.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_L, strFilePath, strBuf)
            txt_A_DepartmentName_L.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_POST_E, strFilePath, strBuf)
            txt_A_Post_E.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_POST_L, strFilePath, strBuf)
            txt_A_Post_L.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_E, strFilePath, strBuf)
            txt_AuthorizerName_E.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_L, strFilePath, strBuf)
            txt_AuthorizerName_L.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_MAIIL, strFilePath, strBuf)
            txt_A_Mail.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_TELNO, strFilePath, strBuf)
            txt_A_TelNo.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_EXTENSIONNO, strFilePath, strBuf)
            txt_A_ExtensionNo.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_POSTALNO, strFilePath, strBuf)
            txt_A_PostalNo.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_COUNTRY, strFilePath, strBuf)
            ' The country is assigned to SelectedValue rather than Text, so it is matched against
            ' the list's values, the same form written by SelectedValue.ToString at registration.
            pul_A_Country.SelectedValue = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_PREFECTURES_E, strFilePath, strBuf)
            txt_A_Prefectures_E.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_PREFECTURES_L, strFilePath, strBuf)
            txt_A_Prefectures_L.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_E, strFilePath, strBuf)
            txt_A_CitiesTownsVillages_E.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_L, strFilePath, strBuf)
            txt_A_CitiesTownsVillages_L.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_ADDRESS_E, strFilePath, strBuf)
            txt_A_Address_E.Text = strBuf

            strBuf = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_ADDRESS_L, strFilePath, strBuf)
            txt_A_Address_L.Text = strBuf

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnADevelopsFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：許諾者情報入力フォーム登録ボタンをクリックする
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnARegistersFormClick(ByVal sender As Object, ByVal e As EventArgs) _
              Handles btn_A_RegistersForm.Click

        ' Same steps as the publisher register button, but for the authorizer boxes,
        ' C_A_DevelopsForm.ini and section C_A_A_DEVELOPSFORM.
        CommonLog.Loggers.Out.Info("subBtnARegistersFormClick(Object,EventArgs) start")

        Try

            ' Cancelling here leaves the earlier file intact, which the expand button can still
            ' load.
            If CommonUtils.P_FuncMsgDisp("CW00017", 1, "") = 2 Then
                Exit Sub
            End If

            Dim strFilePath As String = String.Empty
            strFilePath = CommonUtils.P_strDataPath + "C_A_DevelopsForm.ini"
            ' Truncates or creates the file before the keys are written, so the file holds only
            ' the keys written below.
            Dim objSw As New System.IO.StreamWriter(strFilePath, False, System.Text.Encoding.Unicode)
            objSw.Close()

            'UI上書き
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_E, strFilePath, txt_A_DepartmentName_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_L, strFilePath, txt_A_DepartmentName_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_POST_E, strFilePath, txt_A_Post_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_POST_L, strFilePath, txt_A_Post_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_E, strFilePath, txt_AuthorizerName_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_L, strFilePath, txt_AuthorizerName_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_MAIIL, strFilePath, txt_A_Mail.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_TELNO, strFilePath, txt_A_TelNo.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_EXTENSIONNO, strFilePath, txt_A_ExtensionNo.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_POSTALNO, strFilePath, txt_A_PostalNo.Text)
            ' An empty country selection throws here, after the keys above are written; the keys
            ' below are not written.
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_COUNTRY, strFilePath, pul_A_Country.SelectedValue.ToString)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_PREFECTURES_E, strFilePath, txt_A_Prefectures_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_PREFECTURES_L, strFilePath, txt_A_Prefectures_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_E, strFilePath, txt_A_CitiesTownsVillages_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_L, strFilePath, txt_A_CitiesTownsVillages_L.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_ADDRESS_E, strFilePath, txt_A_Address_E.Text)
            CommonUtils.P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_ADDRESS_L, strFilePath, txt_A_Address_L.Text)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnARegistersFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：OKボタンをクリックする
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnOKClick(ByVal sender As Object, ByVal e As EventArgs) _
               Handles btn_OK.Click

        ' Handles OK: the two subRestore calls, then the header titles, then hiding and bringing
        ' the owner forward.
        CommonLog.Loggers.Out.Info("subBtnOKClick(Object,EventArgs) start")

        ' The header title is set after both calls, so it takes the six text box values as they
        ' stand once those calls have run. Me.Owner must be set; without an owner, BringToFront
        ' throws and the catch shows CE00159 after the form is already hidden.
        Try

            '出版者情報を保存
            subRestorePublishiInfo()

            '許諾者情報を保存
            subRestoreAuthorizerInfo()

            '基本情報の各タイトルに設定
            C_BasicInfo.subSetHeadTitleInfo(txt_P_CompanyName_E.Text, txt_P_CompanyName_L.Text, txt_PublisherName_E.Text, txt_PublisherName_L.Text, txt_AuthorizerName_E.Text, txt_AuthorizerName_L.Text)

            '各出版者情報・許諾者情報入力フォームが非表示となる
            Me.Hide()

            '許諾依頼システムの画面をアクティブ化
            Me.Owner.BringToFront()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnOKClick(Object,EventArgs) end")
        End Try

    End Sub
#End Region

#Region "出版者情報・許諾者情報入力フォームのイベント"
    ''' <summary>
    ''' 概　要：半角数字入力チェックを行う
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckNum(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txt_A_PostalNo.KeyPress, txt_P_PostalNo.KeyPress, txt_P_ExtensionNo.KeyPress, txt_A_ExtensionNo.KeyPress

        ' Only e is passed on, so the digit rule is the same for the postal and extension boxes of
        ' both sections, whichever box raised the event.
        CommonLog.Loggers.Out.Info("subKeyPressCheckNum(Object,KeyPressEventArgs) start")

        Try

            '半角数字入力チェック
            CommonUtils.P_SubCheckNum(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckNum(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：半角数字入力チェックを行う
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckNumPlus(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txt_A_TelNo.KeyPress, txt_P_TelNo.KeyPress

        ' Used only for the two telephone boxes; the check used here differs from the plain digit
        ' check of the postal and extension boxes.
        CommonLog.Loggers.Out.Info("subKeyPressCheckNumPlus(Object,KeyPressEventArgs) start")

        Try

            '半角数字入力チェック（ハイフン・スペース有）
            CommonUtils.P_SubCheckNumPlus(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckNumPlus(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：半角英数記号入力チェックを行う
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckEngNum(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txt_A_DepartmentName_E.KeyPress, txt_A_Post_E.KeyPress, txt_AuthorizerName_E.KeyPress _
        , txt_A_CitiesTownsVillages_E.KeyPress, txt_A_Prefectures_E.KeyPress, txt_A_Address_E.KeyPress, txt_A_Mail.KeyPress _
        , txt_P_CitiesTownsVillages_E.KeyPress, txt_P_Prefectures_E.KeyPress, txt_P_CompanyName_E.KeyPress _
        , txt_P_DepartmentName_E.KeyPress, txt_PublisherName_E.KeyPress, txt_P_CompanyID.KeyPress, txt_P_Post_E.KeyPress _
        , txt_P_Address_E.KeyPress, txt_P_Mail.KeyPress

        ' Two checks run on the same event args: the single-byte alphanumeric and symbol check
        ' first, then the Enter check. The listed boxes are the English (_E) boxes plus the mail
        ' and company ID boxes.
        CommonLog.Loggers.Out.Info("subKeyPressCheckEngNum(Object,KeyPressEventArgs) start")

        Try

            '半角英数記号入力チェック
            CommonUtils.P_SubCheckEngNum(e)

            '改行入力禁止
            CommonUtils.P_SubCheckEnter(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckEngNum(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：出版者情報・許諾者情報入力フォームが閉じられる時のイベント
    ''' <para>作成情報：2012/08/08</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subAClientInfoFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) _
        Handles Me.FormClosing

        ' Cancelling, hiding and the subReflect calls all happen only for a user close.
        CommonLog.Loggers.Out.Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) start")

        ' A close by the user is cancelled. The form is only hidden, so its field values stay for
        ' the next time it is shown. A close by the owner or the application goes ahead.
        Try
            ' Me.Hide runs before the two subReflect calls. Hiding raises VisibleChanged at once,
            ' so the owner is re-enabled before the values are kept and before the owner is
            ' brought forward.
            If e.CloseReason = CloseReason.UserClosing Then
                '閉じる動作をキャンセル
                e.Cancel = True

                '許諾者入力フォームは非表示になる
                Me.Hide()

                '出版者情報一時保管
                subReflectPublishInfo()

                '許諾者情報一時保管
                subReflectAuthorizerInfo()

                '許諾依頼システムの画面をアクティブ化
                Me.Owner.BringToFront()
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：出版者情報・許諾者情報入力フォームが表示された時のイベント
    ''' <para>作成情報：2012/09/11</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subPublishAuthorizerInfoShown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Shown

        ' Shown is raised only on the first display, so this restore and focus run once; later
        ' displays after Hide are handled by VisibleChanged.
        CommonLog.Loggers.Out.Info("subPublishAuthorizerInfoShown(Object, EventArgs) start")

        ' Both restore calls run before focus is set, so whatever they load is in the boxes when
        ' the user starts.
        Try

            '出版者情報一時保管
            subRestorePublishiInfo()

            '許諾者情報一時保管
            subRestoreAuthorizerInfo()

            '出版者情報の登録部の「展開」ボタンにフォーカス
            Me.btn_P_DevelopsForm.Focus()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subPublishAuthorizerInfoShown(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 概　要：出版者情報・許諾者情報入力フォームが表示が変更された時のイベント
    ''' <para>作成情報：2012/10/01</para>
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subPublishAuthorizerVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.VisibleChanged

        ' Runs for each Hide and Show, including the Hide calls in OK and FormClosing.
        CommonLog.Loggers.Out.Info("subPublishAuthorizerVisibleChanged(Object, EventArgs) start")

        Try

            ' Visible is True when the form is shown again after a Hide, which Shown does not
            ' cover.
            If Me.Visible = True Then
                ' Focus goes back to the publisher expand button on every display, the same
                ' control Shown focuses the first time.
                Me.ActiveControl = Me.btn_P_DevelopsForm
                ' Puts the caret at the end of the organization ID text with nothing selected. For
                ' example, with 6 characters, Select(6, 0) leaves no text highlighted.
                Me.txt_P_OrganizationID.Select(txt_P_OrganizationID.Text.Length, 0)
            Else
                ' When hidden, the owner is enabled again, so the main screen takes input once OK
                ' or a user close hides this form.
                Me.Owner.Enabled = True
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subPublishAuthorizerVisibleChanged(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' Only CR-LF pairs are removed, so a lone CR or LF is kept. For example, "ABC" CR-LF "DEF"
    ''' becomes "ABCDEF". Validated also covers pasted text, which is not checked key by key in
    ''' KeyPress.
    ''' </summary>
    Private Sub txt_P_CompanyName_E_Validated(sender As Object, e As EventArgs) Handles txt_P_CompanyName_E.Validated
        ' 改行コードを削除
        txt_P_CompanyName_E.Text = txt_P_CompanyName_E.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' The local-language (_L) company name box is not in the English check list, so this handler
    ''' adds only the Enter check for it.
    ''' </summary>
    Private Sub txt_P_CompanyName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_P_CompanyName_L.KeyPress
        ' 改行入力禁止
        CommonUtils.P_SubCheckEnter(e)
    End Sub

    ''' <summary>
    ''' Cleans the local-language company name after editing, paired with the Enter check above for
    ''' typed input.
    ''' </summary>
    Private Sub txt_P_CompanyName_L_Validated(sender As Object, e As EventArgs) Handles txt_P_CompanyName_L.Validated
        ' 改行コードを削除
        txt_P_CompanyName_L.Text = txt_P_CompanyName_L.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' The English department box's keys are checked by subKeyPressCheckEngNum, and this handler
    ''' removes CR-LF pairs that reach the text by other means.
    ''' </summary>
    Private Sub txt_P_DepartmentName_E_Validated(sender As Object, e As EventArgs) Handles txt_P_DepartmentName_E.Validated
        ' 改行コードを削除
        txt_P_DepartmentName_E.Text = txt_P_DepartmentName_E.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' As for the local-language company name, only the Enter check applies here, since this box is
    ''' not in the English list.
    ''' </summary>
    Private Sub txt_P_DepartmentName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_P_DepartmentName_L.KeyPress
        ' 改行入力禁止
        CommonUtils.P_SubCheckEnter(e)
    End Sub

    ''' <summary>
    ''' Completes the pair for the local-language department box: keys are checked in KeyPress, and
    ''' CR-LF pairs still in the text are removed here.
    ''' </summary>
    Private Sub txt_P_DepartmentName_L_Validated(sender As Object, e As EventArgs) Handles txt_P_DepartmentName_L.Validated
        ' 改行コードを削除
        txt_P_DepartmentName_L.Text = txt_P_DepartmentName_L.Text.Replace(vbCrLf, String.Empty)
    End Sub

#End Region

End Class
