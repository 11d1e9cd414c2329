' Sets up the basic-information form when it loads and handles its language menus, client checkbox
' and output menu. All of these share the form's language manager, the two sub-info objects and
' the spreadsheet. subLoading creates the language manager and sub-info objects first, because
' translation, message lookups and the language handlers all depend on them. It also gates startup
' on a web date and the year values, killing the process when a check fails. Each language handler
' reapplies text and fonts in the same order subLoading uses, and the output handler builds a
' fresh data set and hands it with a timestamp to the Excel printer.
Imports System.Globalization
Imports System.Text
Imports Common
Imports Common.CommonDataSet
Imports System.Threading.Thread
Imports log4net
Imports System.IO

Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' フォームロード時の処理をする
    ''' </summary>
    Private Sub subLoading()
        ' Any exception escaping the steps below is logged, kept in CommonUtils.errorContent and
        ' reported, and the form then closes. The Finally still logs the end line.
        Try
            CommonLog.Loggers.Out().Info("subLoading() start")

            '日付入力欄の透かし字
            SendMessage(txt_P_CreationDate.Handle, EM_SETCUEBANNER, IntPtr.Zero, System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))
            ' The cue banner is sent as UTF-16 bytes because EM_SETCUEBANNER takes a
            ' wide-character string. It shows only while the box is empty.
            SendMessage(txt_ApprovalDate.Handle, EM_SETCUEBANNER, IntPtr.Zero, System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))
            SendMessage(txt_RequestDate.Handle, EM_SETCUEBANNER, IntPtr.Zero, System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))
            SendMessage(txt_ReplyDeadLine.Handle, EM_SETCUEBANNER, IntPtr.Zero, System.Text.Encoding.Unicode.GetBytes("<yyyy-mm-dd>"))

            'メニューの下線が一旦非表示
            Mem_Bar.Renderer = New CustomMenuStrip(Color.FromArgb(113, 94, 53))
            '言語クラスのインスタンス生成
            language = New CommonLanguageManager
            ' webdatetime starts as today's local date so it holds a value before the web lookup
            ' replaces it.
            Dim webdatetime As Date
            'WEB参照日付を取得する(2021/9/2永続的版ツール利用申請書 事務局作業)
            webdatetime = Now.Date
            ' A failed lookup shows the message and then kills the current process by its own Id.
            ' This ends the program at once, so no later step, Catch or Finally of subLoading
            ' runs.
            Try
                'インターネット日付を取得する
                webdatetime = funcdtmGetDateTime(CommonUtils.P_strWebSite)
            Catch ex As Exception
                Dim msgResult As Integer = 0
                Dim msgbody As String = String.Empty
                msgResult = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                'インターネットに接続できない為、ツールを終了します。
                MsgBox("インターネットに接続できない為、ツールを終了します。", msgResult, "エラー")

                Dim thisPross As Integer
                thisPross = Process.GetCurrentProcess().Id

                Process.GetProcessById(thisPross).Kill()
            End Try

            ' The cutoff is tested against the date returned by the web lookup. When that date is
            ' past the fixed date, the tool ends unless C_TIMING equals CommonUtils.P_strTiming.
            If webdatetime.CompareTo(#9/1/2019#) > 0 AndAlso (Not C_TIMING.Equals(CommonUtils.P_strTiming)) Then
                Dim msgResult As Integer = 0
                Dim msgbody As String = String.Empty
                msgResult = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                msgbody = language.funcstrTranslatestr("MESSAGE", "ERROR", "")
                '使用期限が過ぎているためツールを終了します。
                MsgBox("使用期限が過ぎているためツールを終了します。", msgResult, "エラー")
                Dim thisPross As Integer
                thisPross = Process.GetCurrentProcess().Id
                Process.GetProcessById(thisPross).Kill()
            End If

            '言語切り替え
            language.subTranslateForm(Me)

            Dim dtmDate As DataTable

            '0.Verデータを取得する
            dtmDate = funcGetVer()
            ' strHardCodingVer must be set before the two sub-info objects are constructed below,
            ' since both constructors take it.
            strHardCodingVer = "chemSHERPA-C1.06.00" ' << ChemicalEXCEL追加
            ' Only the first row of the version table is read. Each column is copied only when it
            ' is not DBNull, so a null leaves the earlier value of strVer, strVerSubStanceList or
            ' P_substanceMaxVersion unchanged. With zero rows nothing is copied.
            If dtmDate.Rows.Count > 0 Then
                If Not IsDBNull(dtmDate.Rows(0)(C_DB_VER_ALL)) Then
                    strVer = dtmDate.Rows(0)(C_DB_VER_ALL).ToString
                End If
                If Not IsDBNull(dtmDate.Rows(0)(C_DB_VER_SUBSTANCE_LIST)) Then
                    strVerSubStanceList = dtmDate.Rows(0)(C_DB_VER_SUBSTANCE_LIST).ToString
                End If
                If Not IsDBNull(dtmDate.Rows(0)(C_DB_VER_M_SUBSTANCE)) Then
                    CommonUtils.P_substanceMaxVersion = dtmDate.Rows(0)(C_DB_VER_M_SUBSTANCE).ToString
                End If
            End If

            '文言クラスのインスタンス生成
            cPublishAuthorizerInfo = New C_PublishAuthorizerInfo(strHardCodingVer) '<< ChemicalEXCEL追加
            cClientInfo = New C_ClientInfo(strHardCodingVer) '<< ChemicalEXCEL追加

            ' Their language setup runs after language.subTranslateForm, so it works with the
            ' language already applied to the form.
            cPublishAuthorizerInfo.subSetLanguage()
            cClientInfo.subSetLanguage()

            ' Fonts are reset after every text source has been translated, so the font pass sees
            ' the final captions.
            subSetOthersLan()

            '各Form配下のコントロールの文言・フォントサイズを再設定
            CommonUtils.P_SubSetControlFont(Me)

            'Tempフォルダを作成し、7日より古いTempフォルダを削除する
            Dim tempPath As String
            Dim pid As String
            pid = Process.GetCurrentProcess().Id

            ' Each run gets its own temp folder under the home path's C_TEMP folder. The folder is
            ' named C_TEMP plus the process Id plus today's date, so two instances started the
            ' same day do not share it. A C_WORK subfolder is made inside.
            ComCConstDORTELOR.P_strTempPath = Path.Combine(CommonUtils.P_strIecArticleHomePath, C_TEMP, C_TEMP & pid & Now.Date.ToString(C_DATE_FORMAT))
            comFileIo.funcBoolCreateFolder(ComCConstDORTELOR.P_strTempPath)
            Call comFileIo.funcBoolCreateFolder(Path.Combine(ComCConstDORTELOR.P_strTempPath, C_WORK))

            Dim strOldDay As String
            ' The cutoff is seven days before now, formatted with the same C_DATE_FORMAT used in
            ' folder names.
            strOldDay = DateAdd("d", -7, Now).ToString(C_DATE_FORMAT)

            ' Folder names are compared as text on their last eight characters. Pruning therefore
            ' orders correctly only when C_DATE_FORMAT yields an eight-character,
            ' most-significant-first date. Today's folder never falls below the cutoff. A matching
            ' name shorter than eight characters makes Substring throw, and the outer Catch then
            ' closes the form.
            For Each tempPath In Directory.GetDirectories(Path.Combine(CommonUtils.P_strIecArticleHomePath, C_TEMP))
                Dim strDirectory As String = Path.GetFileName(tempPath)
                If strDirectory.Contains(C_TEMP) Then
                    If strDirectory.Substring(strDirectory.Length - 8, 8).CompareTo(strOldDay) < 0 Then
                        comFileIo.funcBoolRemoveAll(tempPath, True)
                    End If
                End If
            Next

            '画面サイズを設定する
            Me.Height = CommonUtils.P_intHeigth
            Me.Width = CommonUtils.P_intWidth
            ' Columns 1 and 2 start hidden, matching the unchecked client checkbox whose checked
            ' branch shows them.
            BasicSpread.ActiveSheet.Columns(1).Visible = False
            BasicSpread.ActiveSheet.Columns(2).Visible = False
            ' Both detail options are set before subSpreadDisplay runs, so the first display
            ' already has them.
            chk_DetailsDispSelect1.Checked = True
            chk_DetailsDispSelect2.Checked = True

            subSpreadDisplay()
            'クリアボタン
            subClear()

            'ヘッダーの表示
            subDataGridView(5)
            '各Form配下のコントロールを使用不可にする
            CommonUtils.P_SubEnable(Me)

            ' The INI path is built by plain concatenation, so P_strIecArticleHomePath must
            ' already end with a path separator. The value read goes into strIniData.
            strIniFilePath = CommonUtils.P_strIecArticleHomePath & "Chemical.INI"

            'xmlファイル検証用bool値をiniから取得
            CommonUtils.P_FuncIniGetIniValue(C_XML_VALIDATION_CHK, C_XML_VALIDATION_CHK, strIniFilePath, strIniData)

            ' Position and minimum size are set before Show so the window first appears at its
            ' final placement.
            Me.Top = 0

            Me.MinimumSize = New System.Drawing.Size(1024, 726)
            ' The form is shown before the warnings below so their dialogs appear over a visible
            ' window.
            Me.Show()

            ' Past this cutoff only a warning is shown and loading continues, unlike the checks
            ' that kill the process.
            If ((webdatetime.CompareTo(#3/1/2019#) > 0)) Then
                '有効日付を越えている場合警告メッセージ処理
                CommonUtils.P_FuncMsgDisp("CW00031", 0, "")
            End If

            Dim dirPath As String
            dirPath = Windows.Forms.Application.StartupPath
            ' An installation folder longer than 150 characters only gets a warning.
            If dirPath.Length > 150 Then
                CommonUtils.P_FuncMsgDisp("CW00032", 0, "")
            End If

            CommonLog.Loggers.Out().Info("起動システム日付フォーマット：" & System.Globalization.CultureInfo.CurrentUICulture.DateTimeFormat.ShortDatePattern)
            '現在のシステム日付が何年になっているか確認する。
            Dim intStartYear As String
            Dim intCurrentYear As String
            Dim bolDtmToolEnd As Boolean = False

            ' Both years are text from ToString("yyyy"), which follows the current culture's
            ' calendar. That is why the short date pattern is logged just before.
            intStartYear = webdatetime.ToString("yyyy")
            intCurrentYear = Now.ToString("yyyy")

            Try
                ' Or, unlike OrElse, evaluates every operand. CInt therefore runs on both strings
                ' even after a length test fails. A non-numeric year throws into the Catch, which
                ' also sets the end flag. Any year below C_AD_YEAR ends the tool too.
                If intStartYear.Length <> 4 _
                    Or intCurrentYear.Length <> 4 _
                    Or CInt(intStartYear) < C_AD_YEAR _
                    Or CInt(intCurrentYear) < C_AD_YEAR Then
                    bolDtmToolEnd = True
                End If
            Catch ex As Exception
                CommonLog.Loggers.Out().Error(ex.ToString())
                bolDtmToolEnd = True
            End Try

            ' When the flag is set, the message is shown and the process is killed, as with the
            ' date checks.
            If bolDtmToolEnd Then

                CommonUtils.P_FuncMsgDisp("CE00199", 0, "")

                Dim thisPross As Integer
                thisPross = Process.GetCurrentProcess().Id
                Process.GetProcessById(thisPross).Kill()
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            '予期せぬエラー発生時
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
            Me.Close()
        Finally
            CommonLog.Loggers.Out().Info("subLoading() end")
        End Try
    End Sub

    ''' <summary>
    ''' 「日本語」選択時、表示言語を日本語に変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemDispJpnClick(sender As Object, e As EventArgs) Handles mem_DispJpn.Click
        ' The form is disabled while the language switches, and the Finally re-enables it even
        ' when translation throws.
        Try
            CommonLog.Loggers.Out().Info("subMemDispJpnClick(Object, EventArgs) start")

            '各Form配下のコントロールを使用不可にする
            CommonUtils.P_SubDisable(Me)

            ' The language is selected and its code set before subTranslateForm. The sub-info
            ' objects and subSetOthersLan follow, and fonts are reset last, the same order as in
            ' subLoading.
            language.funcSelectLanguage("Japanese")
            language.subSetSelectLanguage("JP")
            language.subTranslateForm(Me)

            cPublishAuthorizerInfo.subSetLanguage()
            cClientInfo.subSetLanguage()

            subSetOthersLan()

            '各Form配下のコントロールの文言・フォントサイズを再設定
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            '予期せぬエラー発生時
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally

            '各Form配下のコントロールを使用可にする
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("subMemDispJpnClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 「英語」選択時、表示言語を英語に変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemDispEngClick(sender As Object, e As EventArgs) Handles mem_DispEng.Click
        ' Same sequence as the Japanese handler, using English and the US code.
        Try
            CommonLog.Loggers.Out().Info("subMemDispEngClick(Object, EventArgs) start")

            '各Form配下のコントロールを使用不可にする
            CommonUtils.P_SubDisable(Me)

            language.funcSelectLanguage("English")
            language.subSetSelectLanguage("US")
            language.subTranslateForm(Me)

            cPublishAuthorizerInfo.subSetLanguage()
            cClientInfo.subSetLanguage()

            subSetOthersLan()

            '各Form配下のコントロールの文言・フォントサイズを再設定
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            '予期せぬエラー発生時
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally

            '各Form配下のコントロールを使用可にする
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("subMemDispEngClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 「簡体字」選択時、表示言語を簡体字に変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemDispChnClick(sender As Object, e As EventArgs) Handles mem_DispChn.Click
        ' Same sequence as the Japanese handler, using Chinese and the CN code.
        Try
            CommonLog.Loggers.Out().Info("subMemDispChnClick(Object, EventArgs) start")

            '各Form配下のコントロールを使用不可にする
            CommonUtils.P_SubDisable(Me)

            language.funcSelectLanguage("Chinese")
            language.subSetSelectLanguage("CN")
            language.subTranslateForm(Me)

            cPublishAuthorizerInfo.subSetLanguage()
            cClientInfo.subSetLanguage()

            subSetOthersLan()

            '各Form配下のコントロールの文言・フォントサイズを再設定
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            '予期せぬエラー発生時
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally

            '各Form配下のコントロールを使用可にする
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("subMemDispChnClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' チェックボックスチェック変更時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subChkClientInfoInputtedCheckedChanged(sender As Object, e As EventArgs) Handles chk_ClientInfoInputted.CheckedChanged

        ' Checking enables the client reference, date and comment inputs, colors the client labels
        ' black and shows columns 1 and 2. Unchecking clears the client data, greys and disables
        ' these inputs and empties the columns.
        Try
            CommonLog.Loggers.Out().Info("subChkClientInfoInputtedCheckedChanged(Object, EventArgs) start")

            'chk_ClientInfoInputtedチェック有無で制御
            Dim comLabelColor As Color = ComCConstDORTELOR.C_COLOR_100
            Dim comTextColor As Color = ComCConstDORTELOR.C_COLOR_230

            If chk_ClientInfoInputted.Checked = True Then

                'チェック有り
                btn_saveClient.Enabled = True
                mem_ClientInfo.Enabled = True
                lbl_C_ReferenceNo.ForeColor = Color.Black
                txt_C_ReferenceNo.Enabled = True
                txt_C_ReferenceNo.BackColor = Color.White
                lbl_RequestDate.ForeColor = Color.Black
                txt_RequestDate.Enabled = True
                txt_RequestDate.BackColor = Color.White
                lbl_ReplyDeadLine.ForeColor = Color.Black
                txt_ReplyDeadLine.Enabled = True
                txt_ReplyDeadLine.BackColor = Color.White

                lbl_C_Item.ForeColor = Color.Black
                lbl_C_E.ForeColor = Color.Black
                lbl_C_L.ForeColor = Color.Black

                lbl_C_CompanyName.ForeColor = Color.Black
                txt_C_CompanyName_E.BackColor = comTextColor
                txt_C_CompanyName_L.BackColor = comTextColor

                lbl_ClientName.ForeColor = Color.Black
                txt_ClientName_E.BackColor = comTextColor
                txt_ClientName_L.BackColor = comTextColor
                lbl_ClientComment.ForeColor = Color.Black
                txt_ClientComment_E.Enabled = True
                txt_ClientComment_E.BackColor = Color.White
                txt_ClientComment_L.Enabled = True
                txt_ClientComment_L.BackColor = Color.White

                Me.BasicSpread.ActiveSheet.Columns(1).Visible = True
                Me.BasicSpread.ActiveSheet.Columns(2).Visible = True

            Else
                ' Focused is true only when the user changed the box, so an uncheck done in code
                ' skips the confirmation. On Cancel, setting Checked back to True raises
                ' CheckedChanged again and runs the checked branch before this call exits. The
                ' Finally still logs.
                If chk_ClientInfoInputted.Focused AndAlso CommonUtils.P_FuncMsgDispWithDefaultNo("CW00026", 1, 256, "") = MsgBoxResult.Cancel Then
                    chk_ClientInfoInputted.Checked = True
                    Exit Sub
                End If

                'チェック無し
                subCClear()
                ' The client fields are cleared and their colors reset before the controls are
                ' disabled and recolored below.
                subCClearColor()
                btn_saveClient.Enabled = False
                mem_ClientInfo.Enabled = False

                lbl_C_ReferenceNo.ForeColor = comLabelColor
                txt_C_ReferenceNo.Enabled = False
                txt_C_ReferenceNo.BackColor = comTextColor
                lbl_RequestDate.ForeColor = comLabelColor
                txt_RequestDate.Enabled = False
                txt_RequestDate.BackColor = comTextColor
                lbl_ReplyDeadLine.ForeColor = comLabelColor
                txt_ReplyDeadLine.Enabled = False
                txt_ReplyDeadLine.BackColor = comTextColor

                lbl_C_Item.ForeColor = comLabelColor
                lbl_C_E.ForeColor = comLabelColor
                lbl_C_L.ForeColor = comLabelColor

                lbl_C_CompanyName.ForeColor = comLabelColor
                txt_C_CompanyName_E.Enabled = False
                txt_C_CompanyName_E.BackColor = comTextColor
                txt_C_CompanyName_L.BackColor = comTextColor

                lbl_ClientName.ForeColor = comLabelColor
                txt_ClientName_E.Enabled = False
                txt_ClientName_E.BackColor = comTextColor

                txt_ClientName_L.BackColor = comTextColor
                lbl_ClientComment.ForeColor = comLabelColor
                txt_ClientComment_E.Enabled = False
                txt_ClientComment_E.BackColor = comTextColor
                txt_ClientComment_L.Enabled = False
                txt_ClientComment_L.BackColor = comTextColor

                Me.BasicSpread_Sheet.Columns(1).Visible = False
                Me.BasicSpread_Sheet.Columns(2).Visible = False

                Dim row As Integer

                ' Every row's columns 1 and 2 are emptied, so rechecking the box shows blank
                ' cells. With zero rows the loop does nothing.
                For row = 0 To BasicSpread_Sheet.RowCount - 1
                    BasicSpread_Sheet.Cells(row, 1).Value = String.Empty
                    BasicSpread_Sheet.Cells(row, 2).Value = String.Empty
                Next
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            '予期せぬエラー発生時
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subChkClientInfoInputtedCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 「基本情報」シートの出力メニューをクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemBasicInfoOutputClick(sender As Object, e As EventArgs) Handles mem_BasicInfoOutput.Click

        ' The form is disabled first. The early Exit Sub when no rows are selected still passes
        ' through the Finally, which re-enables it.
        Try
            CommonLog.Loggers.Out().Info("subMemBasicInfoOutputClick(Object, EventArgs) start")

            '各Form配下のコントロールを使用不可にする
            CommonUtils.P_SubDisable(Me)

            If funcSelectRowsCnt() = 0 Then
                CommonUtils.P_FuncMsgDisp("CE00055", 0, "")
                Exit Sub
            End If

            ' A new CommonDataSet is created on each click, and its four tables are filled from
            ' the form before export, so nothing carries over between outputs.
            Dim dsExcel As CommonDataSet = New CommonDataSet
            Dim dTbl_BasicInfo As C_BasicInfoDTBDataTable = dsExcel.C_BasicInfoDTB
            Dim dTbl_ProductInfo As C_ProductInfoDTBDataTable = dsExcel.C_ProductInfoDTB
            Dim dTbl_PublishAuthorizer As C_PublishAuthorizerDTBDataTable = dsExcel.C_PublishAuthorizerDTB
            Dim dTbl_KanriTaio As C_KanriTaioDTBDataTable = dsExcel.C_KanriTaioDTB


            Call subSetBasicInfo(dTbl_BasicInfo)
            Call subSetProduct(dTbl_ProductInfo)
            Call subSetPublishAuthorizer(dTbl_PublishAuthorizer)
            Call subSetKanriTaio(dTbl_KanriTaio)

            '現在日時を取得する
            Dim StrNowTime As String
            StrNowTime = String.Empty


            ' The timestamp is stored on DORTELOR01Print before subExcelOutput so the export can
            ' use it.
            StrNowTime = Now.ToString(C_DATE_FORMAT_SS)

            DORTELOR01Print.NowTime = StrNowTime

            DORTELOR01Print.subExcelOutput(dsExcel, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            '予期せぬエラー発生時
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally

            '各Form配下のコントロールを使用可にする
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("subMemBasicInfoOutputClick(Object, EventArgs) end")
        End Try
    End Sub


End Class
