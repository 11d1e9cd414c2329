' Handles three actions of the basic-information form: importing an XML file the user picks,
' exporting the checked product rows as one compressed package, and opening the ingredient form
' for a single checked row. Each handler disables the form's controls and logs its start. Its
' Finally block re-enables the controls and logs the end, so every early Exit Sub or Return still
' leaves the form usable. Exceptions are logged, kept in CommonUtils.errorContent and reported
' with one generic message code. The handlers share BasicSpread_Sheet as their data store: column
' 0 is the check mark, 4 the product number, 12 the output state, 14 the version, 15 the per-row
' XML path and 17 the hidden input state. Import fills sheet row 0 and the publisher fields,
' export writes checked rows back to XML, and the ingredient handler passes one row's values to
' cIngredientInfo.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization
Imports Common
Imports Common.CommonDataSet
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SQLite

Partial Public Class C_BasicInfo
    Inherits Form

#Region "設定"
    'MSDS+認識チェック
    '現在選択している行番号

    '国
#End Region

#Region "定数定義"
    '拡張子(.xml)
    '拡張子(.shci)
    '拡張子(*.shci)

    '作成用日付
    'フォーマット
    '作業ディレクトリ
#End Region

#Region "コントロール"
#End Region

    ''' <summary>
    ''' サブメニュー　MSDS+からシステムへ(X)のボタンをクリック
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント発生時に渡されるイベント情報</param>
    ''' <remarks></remarks>
    Private Sub submem_AddMSDSplusSchemeClick(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                                Handles mem_AddMSDSplusScheme.Click
        ' The whole handler sits inside Try so that the Finally block restores the controls after
        ' a cancelled prompt or a failed conversion, as well as after success.
        Try
            '開始ログの出力
            CommonLog.Loggers.Out.Info("submem_AddMSDSplusSchemeClick(Object, EventArgs) start")

            'コントロールの非活性化
            CommonUtils.P_SubDisable(Me)

            '「新たなEcoLeafシートの作成なし」メッセージを表示
            If CommonUtils.P_FuncMsgDisp("CW00006", 1, "") = DialogResult.Cancel Then
                ' Returning here skips opening any file, but the Finally block still runs and
                ' re-enables the form.
                Return
            End If

            'MSDS+のファイル選択を行う
            Dim strMSDSplusFileNm As String = CommonFileIo.funcStrOpenDialog(ComCConstDORTELOR.C_OPEN_PATH, String.Empty,
                                                                             "*.xml|*.xml")
            'ファイル選択されていれば処理する
            If Not String.IsNullOrEmpty(strMSDSplusFileNm) Then
                'データセットの作成
                Dim dsCommon As New CommonDataSet
                '製品情報DATATABLE
                Dim productRow As CommonDataSet.C_ProductDataTableRow
                '発行責任者/確認責任者情報
                Dim struPublisherInfo As CommonXMLFileDORTELOR.struPublisherInfo = Nothing
                ' Receives the converter's error text, which is shown unchanged if the conversion
                ' fails.
                Dim strMessage As String = String.Empty

                ' The row is created from the table's schema and is not added to the table here;
                ' it carries the product fields and the XML path that the converter fills in.
                productRow = dsCommon.C_ProductDataTable.NewC_ProductDataTableRow

                'Excelファイルの読み込み、XMLファイルへの保存を行う
                If (Not CommonXMLFileDORTELOR.funcblnMSDSplusConvert(strMSDSplusFileNm, struPublisherInfo,
                                                                productRow, dsCommon.ErrorDataTable,
                                                                strMessage)) Then
                    ' The failure case stops before subClear, so the form keeps whatever it showed
                    ' before the import.
                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                    Return
                End If

                '画面クリア処理
                subClear()

                '画面表示
                subDataGridView(1)

                'tempファイルコピー
                comFileIo.funcCopyFile(productRow.XMLパス,
                                       Path.Combine(ComCConstDORTELOR.P_strTempPath, Path.GetFileName(productRow.XMLパス)))

                'フォルダの削除
                comFileIo.funcBoolRemoveAll(Path.Combine(ComCConstDORTELOR.P_strTempPath, C_WORK), True)

                ' Errors found in the file's content do not stop the import; the data is still
                ' loaded, and the errors are listed in a separate window.
                If (dsCommon.ErrorDataTable.Rows.Count > 0) Then
                    '内容でエラーContentsErrorに値を表示する
                    cContentsError = New C_ContentsError
                    cContentsError.subSetErrorDt(dsCommon.ErrorDataTable)
                    cContentsError.Show()
                End If

                ' The sub-form is replaced by a new instance only when one already exists and has
                ' not been disposed; every field below is then written into
                ' cPublishAuthorizerInfo.
                If Not IsNothing(cPublishAuthorizerInfo) AndAlso (Not cPublishAuthorizerInfo.IsDisposed) Then
                    cPublishAuthorizerInfo.Dispose()
                    cPublishAuthorizerInfo = New C_PublishAuthorizerInfo("chemSHERPA-C1.06.00")
                End If

                '発行者ICA番号入力
                txt_P_ReferenceNo.Text = struPublisherInfo.整理番号
                '作成日入力
                txt_P_CreationDate.Text = struPublisherInfo.作成日
                '会社名英入力
                txt_P_CompanyName_E.Text = struPublisherInfo.会社名英
                'Part1 発行責任者　会社名英入力
                cPublishAuthorizerInfo.txt_P_CompanyName_E.Text = struPublisherInfo.会社名英
                '会社名ローカル入力
                txt_P_CompanyName_L.Text = struPublisherInfo.会社名ローカル
                'Part1 発行責任者　会社名(その他言語)入力
                cPublishAuthorizerInfo.txt_P_CompanyName_L.Text = struPublisherInfo.会社名ローカル
                '発行者英
                txt_PublisherName_E.Text = struPublisherInfo.発行者英
                'Part1 発行責任者　発行者英入力
                cPublishAuthorizerInfo.txt_PublisherName_E.Text = struPublisherInfo.発行者英
                '発行者ローカル
                txt_PublisherName_L.Text = struPublisherInfo.発行者名ローカル
                'Part1 発行責任者　発行者(その他言語)入力
                cPublishAuthorizerInfo.txt_PublisherName_L.Text = struPublisherInfo.発行者名ローカル
                'コメントローカル
                txt_PublishComment_L.Text = struPublisherInfo.コメントローカル
                'コメント英語
                txt_PublishComment_E.Text = struPublisherInfo.コメント英
                '機関ID
                cPublishAuthorizerInfo.txt_P_OrganizationID.Text = struPublisherInfo.機関ID
                '発行責任者会社ID
                cPublishAuthorizerInfo.txt_P_CompanyID.Text = struPublisherInfo.会社ID
                '部署名英語
                cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text = struPublisherInfo.部署名英
                '部署名ローカル
                cPublishAuthorizerInfo.txt_P_DepartmentName_L.Text = struPublisherInfo.部署名ローカル
                '役職英語
                cPublishAuthorizerInfo.txt_P_Post_E.Text = struPublisherInfo.役職英
                '役職ローカル
                cPublishAuthorizerInfo.txt_P_Post_L.Text = struPublisherInfo.役職ローカル
                'emailアドレス
                cPublishAuthorizerInfo.txt_P_Mail.Text = struPublisherInfo.emailアドレス
                '電話番号
                cPublishAuthorizerInfo.P_txt_P_TelNo.Text = struPublisherInfo.電話番号
                '内線番号
                cPublishAuthorizerInfo.txt_P_ExtensionNo.Text = struPublisherInfo.内線番号
                '郵便番号
                cPublishAuthorizerInfo.txt_P_PostalNo.Text = struPublisherInfo.郵便番号
                ' The country is set as the sub-form's selected list value and is also stored in
                ' strPCountry, so both hold the imported value.
                cPublishAuthorizerInfo.P_pul_P_Country.SelectedValue = struPublisherInfo.国
                strPCountry = struPublisherInfo.国
                '都道府県英語
                cPublishAuthorizerInfo.txt_P_Prefectures_E.Text = struPublisherInfo.都道府県英
                '都道府県ローカル
                cPublishAuthorizerInfo.txt_P_Prefectures_L.Text = struPublisherInfo.都道府県ローカル
                '市町村英語
                cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text = struPublisherInfo.市町村英
                '市町村ローカル
                cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text = struPublisherInfo.市町村ローカル
                '番地英語
                cPublishAuthorizerInfo.txt_P_Address_E.Text = struPublisherInfo.番地英
                '番地ローカル
                cPublishAuthorizerInfo.txt_P_Address_L.Text = struPublisherInfo.番地ローカル

                'スプレッドの表示.
                '製品名
                BasicSpread_Sheet.Cells(0, 3).Value = productRow.製品名
                '製品品番
                BasicSpread_Sheet.Cells(0, 4).Value = productRow.製品品番
                'メーカ名
                BasicSpread_Sheet.Cells(0, 5).Value = productRow.メーカ名
                'シリース品名
                BasicSpread_Sheet.Cells(0, 6).Value = productRow.シリーズ品名
                '発行日
                BasicSpread_Sheet.Cells(0, 7).Value = productRow.発行日
                '改訂日
                BasicSpread_Sheet.Cells(0, 8).Value = productRow.改訂日
                '改訂履歴
                BasicSpread_Sheet.Cells(0, 9).Value = productRow.改訂履歴
                '成分情報入力状況
                BasicSpread_Sheet.Cells(0, 11).Value = funcInputInfo(productRow.成分情報入力状況)
                '成分情報入力状況(隠し状態)
                BasicSpread_Sheet.Cells(0, 17).Value = productRow.成分情報入力状況
                '成分情報XMLパス
                BasicSpread_Sheet.Cells(0, 15).Value = Path.Combine(ComCConstDORTELOR.P_strTempPath, Path.GetFileName(productRow.XMLパス))

                '内容にエラー
                For Each errRow As ErrorDataTableRow In dsCommon.ErrorDataTable
                    ' Each error row names the form it belongs to. Rows for this form color the
                    ' named control and, when a column number is present, the matching sheet cell.
                    ' Rows for the sub-form color only its control, and rows naming any other form
                    ' are ignored.
                    If (errRow.FormID = Me.Name) Then
                        '画面コントロールに対して赤色にする
                        CommonUtils.P_SubSetErrorColor(Me.Controls(errRow.項目ID))
                        ' A null ColumnNo means the error concerns a control only, so no sheet
                        ' cell is colored.
                        If (errRow.IsColumnNoNull = False) Then
                            'スプレッドに対して赤色にする
                            CommonUtils.P_SubSetErrorColor(Me.BasicSpread_Sheet, errRow.RowNo, errRow.ColumnNo, False)
                        End If
                    ElseIf (errRow.FormID = cPublishAuthorizerInfo.Name) Then
                        '画面コントロールに対して赤色にする
                        CommonUtils.P_SubSetErrorColor(cPublishAuthorizerInfo.Controls(errRow.項目ID))
                    End If
                Next

                'インポートされました
                CommonUtils.P_FuncMsgDisp("CI00007", 0, "")
            End If
        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is stored before the generic message is shown, in addition to being
            ' logged.
            CommonUtils.errorContent = ex
            'メッセージ.159を表示
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            'コントロールの活性化
            CommonUtils.P_SubEnable(Me)

            '終了ログの出力
            CommonLog.Loggers.Out.Info("submem_AddMSDSplusSchemeClick(Object, EventArgs) end")

        End Try
    End Sub
    ''' <summary>
    ''' サブメニュー　新たなEcoLeafシートXを出力する
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント発生時に渡されるイベント情報</param>
    ''' <remarks></remarks>
    Private Sub subMemOutputNewSchemeClick(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
                                        Handles btn_saveAdmit.Click
        ' As in the import handler, every Exit Sub below still passes through Finally, which
        ' re-enables the form and writes the end log.
        Try
            '開始ログの出力
            CommonLog.Loggers.Out.Info("subMemOutputNewSchemeClick(Object, EventArgs) start")

            'コントロールの非活性化
            CommonUtils.P_SubDisable(Me)

            '選択行なしチェック
            If funcSelectRowsCnt() = 0 Then
                '0レコードの場合はエラー
                CommonUtils.P_FuncMsgDisp("CE00055", 0, "")
                ' Nothing is exported when no row is checked.
                Exit Sub
            End If

            ' The next call fills both counts by reference: the checked product rows and all
            ' product rows.
            Dim intSelectRowCnt As Integer = 0
            Dim intAll As Integer = 0
            subGetSelectRowsCntOfProduct(intSelectRowCnt, intAll)
            ' When only part of the rows is checked, for example 2 of 5, both numbers go into the
            ' warning so the user can confirm the partial export or cancel it.
            If intSelectRowCnt <> intAll Then
                If CommonUtils.P_FuncMsgDisp("CW00027", intSelectRowCnt.ToString(), intAll.ToString(), "", 1, "") = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            '作成用日付
            Dim strDate As String = String.Empty
            '臨時ファイル名
            Dim strTempFileNm As String
            '臨時用フォルダ
            Dim strTemp As String
            '出力ファイル
            Dim strShiciPath As String

            '作成用日付取得
            strDate = Now.ToString(C_DATE_FORMAT_SS)

            '個別署名チェック
            If funcProNoChk() = False Then
                'メッセージ.191を表示
                CommonUtils.P_FuncMsgDisp("CE00191", 0, "")
                '処理を終了する
                Exit Sub
            End If

            'データセットの作成
            Dim dsCommon As CommonDataSet
            'DataTableの作成
            Dim dt As DataTable

            'エラー内容表示画面の作成
            If IsNothing(cContentsError) Then
                ' An existing error window is closed and replaced, so the list shown later holds
                ' only this run's errors.
                cContentsError = New C_ContentsError
            Else
                cContentsError.Close()
                cContentsError = Nothing
                cContentsError = New C_ContentsError
            End If

            'エラーコントロールクリア
            subClearColor()
            ' Red highlighting from an earlier check is cleared before the checks run again.
            subProductClearColor()

            ' A non-empty result is a message to show; it ends the export before any
            ' required-field check runs.
            Dim errX As String = funcDetailVersionsChk()
            If Not String.IsNullOrEmpty(errX) Then
                CommonUtils.P_FuncMsgDisp_MessageSpecified(errX, "E", 0, "")
                Exit Sub
            End If

            'データテーブル取得
            dsCommon = New CommonDataSet()
            ' Every check below appends its findings to this one error table, so the window and
            ' funcHasError see all of them together.
            dt = dsCommon.ErrorDataTable

            '必須チェック（発行責任者ヘッダー情報）
            subPHeadChk(dt, True)
            '必須チェック（発行責任者フォーム情報）
            subPFormChk(dt, True)

            '依頼者がチェックされている場合、
            If chk_ClientInfoInputted.Checked = True Then
                '必須チェック（依頼者ヘッダー情報）
                subCHeadChk(dt)
                '必須チェック（依頼者フォーム情報）
                subCFormChk(dt)
            End If

            '必須チェック
            subDetailsChk(dt, 2)

            '画面にエラーリストを表示する
            cContentsError.subSetErrorDt(dt)

            ' The result picks the branch. With errors, the user may still write the package after
            ' confirming. Without errors, this handler opens the recognition-check dialog instead
            ' of writing files.
            Dim boolHasError As Boolean = funcHasError(dt)

            If boolHasError Then
                'エラー一覧を表示する
                cContentsError.Show()
                ' Brings the error list in front of other windows before the confirmation appears.
                cContentsError.BringToFront()
                '必須チェックエラー有の場合、確認
                'MSG=ファイル出力を続けますか？（ただし、必須項目がないのは、出力できません）
                If CommonUtils.P_FuncMsgDisp("CW00019", 1, "") = DialogResult.OK Then
                    '出力チェック

                    strTempFileNm = String.Empty

                    ' The package name is based on the publisher reference number and falls back
                    ' to the client reference number when the publisher number is empty. The same
                    ' name is combined with strDate.
                    If String.IsNullOrEmpty((txt_P_ReferenceNo.Text)) Then

                        strTempFileNm = CommonUtils.P_StrTempFileNm(txt_C_ReferenceNo.Text, strDate)
                    Else
                        strTempFileNm = CommonUtils.P_StrTempFileNm(txt_P_ReferenceNo.Text, strDate)
                    End If
                    ' The working folder is created and then emptied, so only the files copied
                    ' during this run go into the package.
                    strTemp = Path.Combine(ComCConstDORTELOR.P_strTempPath, strTempFileNm)
                    comFileIo.funcBoolCreateFolder(strTemp)
                    comFileIo.funcBoolRemoveAll(strTemp, False)

                    ' The save dialog proposes the same base name with the package extension. An
                    ' empty result means the dialog was cancelled, and nothing is written.
                    strShiciPath = CommonFileIo.funcStrSaveDialog(ComCConstDORTELOR.C_SAVE_PATH,
                                                        strTempFileNm & C_SHICI,
                                                        String.Empty,
                                                        C_SHICI_DOUBLE)

                    ' The cancelled-dialog case skips the whole loop and leaves the working folder
                    ' in place.
                    If Not String.IsNullOrEmpty(strShiciPath) Then
                        Dim strBaseInfo As New CommonXMLFileDORTELOR.struBaseInfo
                        ' The language flag and the "1"/"0" client flag go into the header that is
                        ' written for every file.
                        strBaseInfo.言語フラグ = CommonUtils.P_strLanName
                        If chk_ClientInfoInputted.Checked Then
                            strBaseInfo.依頼者情報入力フラグ = "1"
                        Else
                            strBaseInfo.依頼者情報入力フラグ = "0"
                        End If

                        '■発行責任者情報
                        Dim struPublisherInfo As CommonXMLFileDORTELOR.struPublisherInfo = Nothing
                        ' The publisher, confirmer and client structures are built from the screen
                        ' once, before the loop, and reused unchanged for each checked row.
                        subSetPublishXML(struPublisherInfo)
                        '■確認責任者情報
                        Dim struConfirmerInfo As New CommonXMLFileDORTELOR.struConfirmerInfo
                        subSetAuthorizerXML(struConfirmerInfo)
                        '■依頼者情報
                        Dim struClientInfo As New CommonXMLFileDORTELOR.struClientInfo
                        subSetClientXML(struClientInfo)

                        Dim strMessage As String = String.Empty

                        ' Only rows whose column-0 cell is truthy are exported; unchecked rows are
                        ' skipped entirely.
                        Dim iRow As Integer

                        'データシリーズの行数を設定する
                        For iRow = 0 To BasicSpread_Sheet.RowCount - 1

                            'チェックのある場合
                            If BasicSpread_Sheet.Cells(iRow, 0).Value Then

                                ' Column 15 holds the row's existing XML path, which may be empty.
                                ' The product number from column 4 is adjusted and combined with
                                ' the date stamp and row index to name this row's file.
                                Dim strPath As String = CStr(BasicSpread_Sheet.Cells(iRow, 15).Value)
                                Dim strProductNo As String = CStr(BasicSpread_Sheet.Cells(iRow, 4).Value)

                                Dim strProductAfterNm As String = CommonUtils.P_StrProductAfterNm(strProductNo)

                                Dim strTempFilesNm As String = CommonUtils.P_StrTempFilesNm(strProductAfterNm, strDate, iRow)

                                ' A fresh table and row are created for each sheet row, so product
                                ' data never carries over between rows.
                                Dim C_ProductDataTableDataTable As New CommonDataSet.C_ProductDataTableDataTable
                                Dim productRow As CommonDataSet.C_ProductDataTableRow = C_ProductDataTableDataTable.NewC_ProductDataTableRow

                                '個別データのデリミタを切り替える
                                BasicSpread_Sheet.Cells(iRow, 19).Value = "2"
                                'XMLに書く
                                subSetProductXML(productRow, iRow)

                                '設定ファイル名(成分情報)
                                If String.IsNullOrEmpty(strPath) Then

                                    ' A row without a path gets a file in the temp folder. The
                                    ' path is written back to column 15 only when the file did not
                                    ' already exist.
                                    strPath = Path.Combine(ComCConstDORTELOR.P_strTempPath, strTempFilesNm)

                                    If Not comFileIo.funcBoolExistsFile(strPath) Then
                                        '個別XMLファイル作成
                                        System.IO.File.Create(strPath).Close()
                                        BasicSpread_Sheet.Cells(iRow, 15).Value = strPath
                                    End If

                                    'XMLに書く
                                    If (Not CommonXMLFileDORTELOR.funcblnWriteXml(strPath, strBaseInfo,
                                                                            struClientInfo,
                                                                            struConfirmerInfo,
                                                                            struPublisherInfo,
                                                                            productRow, Nothing, strMessage)) Then

                                        'メッセージ.156を表示
                                        CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                                        ' Any failed write shows the returned message and abandons
                                        ' the whole export. Files already copied stay in the
                                        ' working folder, and no package is made, because
                                        ' compression happens only after the loop.
                                        Exit Sub

                                    End If

                                End If
                                '顧客情報
                                If (Not CommonXMLFileDORTELOR.funcblnSetBaseInfo(strPath, strMessage)) Then

                                    'メッセージ.156を表示
                                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                                    ' This update and the three after it run for every checked
                                    ' row, whether its file was just created or already existed,
                                    ' so existing files also receive the current header,
                                    ' publisher, client and product data.
                                    Exit Sub

                                End If

                                '発行責任者情報
                                If (Not CommonXMLFileDORTELOR.funcblnSetConfirmerInfo(strPath, struPublisherInfo, struConfirmerInfo, strMessage)) Then

                                    'メッセージ.156を表示
                                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                                    ' The confirmer update also receives the publisher structure,
                                    ' and the client update below receives the header and
                                    ' publisher data.
                                    Exit Sub

                                End If
                                '依頼者
                                If (Not CommonXMLFileDORTELOR.funcblnSetClientInfo(strPath, strBaseInfo, struClientInfo, struPublisherInfo, strMessage)) Then

                                    'メッセージ.156を表示
                                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                                    ' A failure stops here the same way, before the product data
                                    ' is written.
                                    Exit Sub

                                End If
                                '製品情報
                                If (Not CommonXMLFileDORTELOR.funcblnSetProductInfo(strPath, productRow, strMessage)) Then

                                    'メッセージ.156を表示
                                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                                    ' As above, the export ends with the returned message.
                                    Exit Sub

                                End If

                                ' The updated file is copied into the working folder under the
                                ' generated name. The source file in the temp path stays where it
                                ' is and keeps being referenced by column 15.
                                comFileIo.funcCopyFile(strPath, Path.Combine(strTemp, strTempFilesNm))

                                '出力状況
                                BasicSpread_Sheet.Cells(iRow, 12).Value = funcOutputInfo("2")
                                'デリミタの切り替え
                                BasicSpread_Sheet.Cells(iRow, 18).Value = "2"
                                'バージョン
                                BasicSpread_Sheet.Cells(iRow, 14).Value = CommonUtils.P_getConsolidatedVersion(strVer, CommonUtils.P_substanceCurVersion, CStr(BasicSpread_Sheet.Cells(intRowNo, 17).Value))
                                ' Giving the version cell its column's background color removes
                                ' any highlight it had.
                                BasicSpread_Sheet.Cells(iRow, 14).BackColor = BasicSpread_Sheet.Columns(14).BackColor
                            End If

                        Next
                        ' Compression runs once, after all checked rows, and turns the working
                        ' folder into the chosen package file; the folder is deleted afterwards.
                        CommonCompressFiles.subCompressed(strTemp, strShiciPath)

                        '一時フォルダ削除
                        comFileIo.funcBoolRemoveAll(strTemp, True)

                    End If
                    ' The error branch ends here whether or not a package was written, so the
                    ' recognition dialog is reached only when funcHasError reported nothing.
                    Exit Sub
                End If
            Else
                ' The table may still contain rows that funcHasError did not count as errors; they
                ' are shown in the same window.
                If (dt.Rows.Count > 0) Then
                    '画面にエラーメッセージを表示する
                    cContentsError.Show()
                    cContentsError.BringToFront()
                End If

                '成分情報チェック
                For i As Integer = 0 To DirectCast(dt, CommonDataSet.ErrorDataTableDataTable).Rows.Count - 1
                    ' The prompt is asked once, at the first entry with error ID "CW00002".
                    ' Cancelling ends the handler, and confirming stops the search, so later
                    ' matching entries do not prompt again.
                    If DirectCast(dt, CommonDataSet.ErrorDataTableDataTable)(i).エラーID.Equals("CW00002") Then
                        If CommonUtils.P_FuncMsgDisp("CW00030", 1, "") = DialogResult.Cancel Then
                            Exit Sub
                        End If
                        ' Leaves the search after the first match; the loop below still visits
                        ' every matching entry.
                        Exit For
                    End If
                Next

                For i As Integer = 0 To DirectCast(dt, CommonDataSet.ErrorDataTableDataTable).Rows.Count - 1
                    If DirectCast(dt, CommonDataSet.ErrorDataTableDataTable)(i).エラーID.Equals("CW00002") Then
                        ' The stored row number is 1-based, so 1 is subtracted; for example, 行番号 3
                        ' updates sheet row index 2.
                        Dim introwIdx As Integer = CType(DirectCast(dt, CommonDataSet.ErrorDataTableDataTable)(i).行番号.ToString(), Integer) - 1
                        BasicSpread_Sheet.Cells(introwIdx, 14).Value = CommonUtils.P_getConsolidatedVersion(strVer, CommonUtils.P_substanceCurVersion, CStr(BasicSpread_Sheet.Cells(intRowNo, 17).Value))
                        ' The version cell of each flagged row gets its column's background again,
                        ' as in the export loop.
                        BasicSpread_Sheet.Cells(introwIdx, 14).BackColor = BasicSpread_Sheet.Columns(14).BackColor

                    End If
                Next
                '認証チェック
                cRecognitionChk = New C_RecognitionChk
                ' Authorizer_Name_EはラベルからテキストBoxに変更
                cRecognitionChk.P_lbl_Authorizer_Name_E = txt_AuthorizerName_E.Text
                ' Authorizer_Name_LはラベルからテキストBoxに変更
                cRecognitionChk.P_lbl_Authorizer_Name_L = txt_AuthorizerName_L.Text
                ' The dialog is modal and owned by this form, and it is disposed as soon as it
                ' closes, so each export creates a new one.
                cRecognitionChk.Owner = Me
                cRecognitionChk.ShowDialog()
                cRecognitionChk.Dispose()
            End If

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' Same error path as the import handler: the exception is logged and stored before the
            ' generic message is shown.
            CommonUtils.errorContent = ex
            'メッセージ.159を表示
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            'コントロールの活性化
            CommonUtils.P_SubEnable(Me)
            '終了ログの出力
            CommonLog.Loggers.Out.Info("subMemOutputNewSchemeClick(Object, EventArgs) end")

        End Try
    End Sub

    ''' <summary>
    ''' 成分情報入力ボタン押下処理。
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント発生時に渡されるイベント情報</param>
    ''' <remarks></remarks>
    Private Sub subBtnIngredientInfoClick(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles btn_IngredientInfo.Click
        ' Every early exit below passes through Finally, which restores the controls that
        ' P_SubDisable turned off.
        Try
            '開始ログの出力
            CommonLog.Loggers.Out.Info("subBtnIngredientInfoClick(Object, EventArgs) start")

            'コントロールの非活性化
            CommonUtils.P_SubDisable(Me)

            '選択がない場合
            If funcSelectRowsCnt() = 0 Then
                'メッセージ.55を表示
                CommonUtils.P_FuncMsgDisp("CE00055", 0, "")
                ' At least one checked row is required.
                Exit Sub
            End If

            '選択が複数ある場合
            If funcSelectRowsCnt() > 1 Then
                'メッセージ.160を表示
                CommonUtils.P_FuncMsgDisp("CE00160", 0, "")
                ' Exactly one checked row is required, because the ingredient form is given the
                ' values of a single row.
                Exit Sub
            End If

            '個別署名チェック
            If (Not funcProNoChk()) Then
                'メッセージ.191を表示
                CommonUtils.P_FuncMsgDisp("CE00191", 0, "")
                '処理を終了する
                Exit Sub
            End If

            '成分情報画面表示
            cIngredientInfo = New C_IngredientInfo()

            '表示バージョン解除配布
            cIngredientInfo.P_strVer = strHardCodingVer

            ' The loop stops at the first checked row through Exit For; the count checks above
            ' ensure there is only one.
            Dim i As Integer

            '行分ループする
            For i = 0 To BasicSpread_Sheet.RowCount - 1

                'チェックがある場合
                If BasicSpread_Sheet.Cells(i, 0).Value Then
                    ' The current substance version is taken from the row's version cell; when
                    ' that gives an empty value, the maximum version is used instead.
                    CommonUtils.P_substanceCurVersion = CommonUtils.P_getSubStanceVersion(CStr(BasicSpread_Sheet.Cells(i, 14).Value))
                    If String.IsNullOrEmpty(CommonUtils.P_substanceCurVersion) Then
                        CommonUtils.P_substanceCurVersion = CommonUtils.P_substanceMaxVersion
                    End If

                    'チェックボックス	デリミタフラグ	出力状況	バージョン
                    'Null	                                    Null	                              Null       	   Null                 新たなシート				Current version
                    ''3'	                                        Null	Output	～20130912までの古いデータ          '3'               Maximum version
                    'Null	                                    V99  	Null	                              Null                 昔のDirty data              Maximum version
                    If String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(i, 17).Value)) Or _
                        "3".Equals(CStr(BasicSpread_Sheet.Cells(i, 17).Value)) Then
                        ' An empty or "3" input state in column 17 forces the maximum version
                        ' whatever column 14 says.
                        CommonUtils.P_substanceCurVersion = CommonUtils.P_substanceMaxVersion
                    End If

                    ' The path comes from column 15; when it is empty, a file is created for the
                    ' row.
                    Dim strXMLpath As String

                    '行番号
                    intRowNo = i

                    '製品品番
                    Dim strProductNo As String = CStr(BasicSpread_Sheet.Cells(i, 4).Value)
                    ' Product number and name come from sheet columns 4 and 3; the number is also
                    ' used for the file name below.
                    cIngredientInfo.P_strProductNo = strProductNo

                    '製品名
                    Dim strProductName As String = CStr(BasicSpread_Sheet.Cells(i, 3).Value)
                    ' Columns 16, 17 and 20 are passed on unchanged as the decision time, the
                    ' input state and the declaration flag.
                    cIngredientInfo.P_strProductName = strProductName

                    '成分情報判定時
                    cIngredientInfo.P_strDecisionTime = CStr(BasicSpread_Sheet.Cells(i, 16).Value)

                    '成分情報入力状況
                    cIngredientInfo.P_strInputState = CStr(BasicSpread_Sheet.Cells(i, 17).Value)

                    '成分申告したデリミタフラグ
                    cIngredientInfo.P_strDeclarationSubstanceM = CStr(BasicSpread_Sheet.Cells(i, 20).Value)
                    ' The ingredient form always opens unlocked from this handler.
                    cIngredientInfo.P_Lockflg = False
                    '成分情報XMLパス
                    strXMLpath = CStr(BasicSpread_Sheet.Cells(i, 15).Value)
                    ' A row without a path gets a new file in the temp folder.
                    If String.IsNullOrEmpty(strXMLpath) Then
                        Dim strNo As String
                        ' For sheet row index 0, the number part is (0 + 1) formatted with
                        ' C_NO_FORMAT. The name therefore joins C_CHEMICAL_LINE, the adjusted
                        ' product number, "_", that 1-based number and C_IEC.
                        strNo = C_CHEMICAL_LINE & CommonUtils.P_StrProductAfterNm(strProductNo) & "_" & (i + 1).ToString(C_NO_FORMAT) & C_IEC
                        strXMLpath = Path.Combine(ComCConstDORTELOR.P_strTempPath, strNo)

                        ' An empty file is created first when none exists, so the writer below has
                        ' a target file.
                        If Not comFileIo.funcBoolExistsFile(strXMLpath) Then
                            System.IO.File.Create(strXMLpath).Close()
                        End If
                        '会社情報取得
                        Dim strBaseInfo As New CommonXMLFileDORTELOR.struBaseInfo
                        '発行責任者情報
                        Dim struPublisherInfo As New CommonXMLFileDORTELOR.struPublisherInfo
                        '確認責任者情報
                        Dim struConfirmerInfo As New CommonXMLFileDORTELOR.struConfirmerInfo
                        '顧客情報
                        Dim strClientInfo As New CommonXMLFileDORTELOR.struClientInfo

                        ' The header structures and the product row are all new and empty, so the
                        ' file is written with empty values rather than the data on the form.
                        Dim strMsg As String = String.Empty
                        Dim C_ProductDataTableDataTable As New CommonDataSet.C_ProductDataTableDataTable
                        Dim productRow As CommonDataSet.C_ProductDataTableRow = C_ProductDataTableDataTable.NewC_ProductDataTableRow


                        'XMLに書く
                        If (Not CommonXMLFileDORTELOR.funcblnWriteXml(strXMLpath, strBaseInfo, strClientInfo,
                                                        struConfirmerInfo, struPublisherInfo, productRow,
                                                        Nothing, strMsg)) Then

                            'メッセージ.156を表示
                            CommonUtils.P_FuncMsgDisp(strMsg, 0, "")
                            ' On a failed write, the ingredient form is not shown, and the path is
                            ' not stored in column 15.
                            Exit Sub

                        End If

                        '成分情報XMLパス
                        cIngredientInfo.P_strXMLpath = strXMLpath
                        ' Writing the path back to column 15 makes later clicks and exports reuse
                        ' this file instead of creating another one.
                        BasicSpread_Sheet.Cells(i, 15).Value = strXMLpath
                        ' The loop ends after the first checked row.
                        Exit For
                    Else
                        '成分情報XMLパス
                        cIngredientInfo.P_strXMLpath = strXMLpath
                        ' An existing path is handed over without rewriting the file.
                        Exit For
                    End If
                End If
            Next

            ' Runs before this form is hidden, and the size values it records are applied to the
            ' child form below.
            setFromSize()

            '非表示にする
            Me.Hide()

            ' The child form is owned by this form, kept on top, and sized from the shared height
            ' and width held in CommonUtils.
            cIngredientInfo.Owner = Me
            cIngredientInfo.TopMost = True
            cIngredientInfo.Height = CommonUtils.P_intHeigth
            cIngredientInfo.Width = CommonUtils.P_intWidth

            ' The window state follows this form: maximized stays maximized, and any other state,
            ' including minimized, opens as normal.
            If WindowState = FormWindowState.Maximized Then
                cIngredientInfo.WindowState = FormWindowState.Maximized
            Else
                cIngredientInfo.WindowState = FormWindowState.Normal
            End If

            ' Show is not modal, so the handler returns at once, and Finally re-enables this
            ' hidden form's controls while the ingredient form stays open.
            cIngredientInfo.Show(Me)

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is stored before the generic message is shown, in addition to the log
            ' entry.
            CommonUtils.errorContent = ex
            'メッセージ.159を表示
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            'コントロールの活性化
            CommonUtils.P_SubEnable(Me)

            '終了ログの出力
            CommonLog.Loggers.Out.Info("subBtnIngredientInfoClick(Object, EventArgs) end")

        End Try
    End Sub
End Class
