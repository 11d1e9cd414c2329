' Handles the buttons and grid events that act on the rows of the BasicSpread_Sheet grid, where
' column 0 holds each row's checkbox and column 15 holds the path of the row's temporary data
' file. The quote button loads one XML file, either directly or from an archive, into the single
' checked row and copies it into the temp folder. The delete button removes checked rows and their
' files. The other handlers manage column visibility, IME mode, select-all, Delete and Ctrl+F
' keys, and the header checkbox lock. Most handlers disable the form first and re-enable it in
' Finally, so an early Exit Sub inside Try still restores the form.
Imports FarPoint.Win.Spread
Imports System.IO
Imports FarPoint.Win.Spread.Model
Imports Common
Imports System.Data

Partial Public Class C_BasicInfo

    Inherits System.Windows.Forms.Form

    '申請書取込関連の定数
    '取込データ選択時フィルター

    '作業フォルダ名

    '画面の定数

    '// 20180702 EBPM_再利用非効率対応 買文仕様書作成依頼機能追加（No.1） ADD START
    ''' <summary>
    ''' 製造データ引用ボタン処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生したイベント</param>
    ''' <remarks></remarks>
    Private Sub subBtnCreatedDataQuotaClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CreatedDataQuota.Click

        ' Every Exit Sub below sits inside this Try, so Finally always re-enables the form and
        ' logs the end, even when validation stops the import early.
        Try
            CommonLog.Loggers.Out().Info("subBtnCreatedDataQuotaClick(Object, EventArgs) start")

            Call CommonUtils.P_SubDisable(Me)

            'チェックボックスは１つ選択の場合のみ動作
            If funcSelectRowsCnt() = 0 Then
                ' The quote works on exactly one row: zero checked rows gives CE00055, two or more
                ' gives CE00160, and nothing is changed in either case.
                CommonUtils.P_FuncMsgDisp("CE00055")
                Exit Sub
            ElseIf funcSelectRowsCnt() > 1 Then
                'チェックボックスが複数選択されている場合、エラーメッセージ表示
                CommonUtils.P_FuncMsgDisp("CE00160")
                Exit Sub
            End If

            '引用することで、既存のデータは削除されます。実行しますか?
            If CommonUtils.P_FuncMsgDisp("CW00007", 1) = vbCancel Then
                Exit Sub
            End If

            ' Validation problems that only warn are collected into dtError and shown together at
            ' the end. Hard failures show one message and leave at once.
            Dim strQuotaFilePath As String
            Dim struBaseInfo As CommonXMLFileDORTELOR.struBaseInfo
            Dim strMsgId As String

            '作成途中のデータ取込対象の行(チェックボックスにチェックがついている行。)をチェックし、行インデックスを取得する
            Dim intTargetRow As Integer
            intTargetRow = 0
            ' Stops at the first row whose column 0 checkbox is True. The count check above
            ' guarantees exactly one such row, so for example if only row index 2 is checked,
            ' intTargetRow ends as 2.
            For intTargetRow = 0 To BasicSpread_Sheet.RowCount - 1
                If CBool(BasicSpread_Sheet.Cells(intTargetRow, 0).Value) = True Then
                    Exit For
                End If
            Next

            '前回取込情報名(ファイルパスをセット)
            strQuotaFilePath = CommonFileIo.funcStrOpenDialog(ComCConstDORTELOR.C_OPEN_PATH, String.Empty, C_IEC_SHICI)
            ' An empty path means the dialog was cancelled. Nothing has been written yet, so
            ' leaving here changes neither the grid nor the work folder.
            If String.IsNullOrEmpty(strQuotaFilePath) Then
                Exit Sub
            End If

            'XMLダウンロードを行う
            Dim dtCreateCnt As CommonDataSet.C_ProductDataTableDataTable
            Dim drCreateCnt As CommonDataSet.C_ProductDataTableRow
            Dim dtError As DataTable
            dtCreateCnt = New CommonDataSet.C_ProductDataTableDataTable
            drCreateCnt = dtCreateCnt.NewC_ProductDataTableRow
            struBaseInfo = New CommonXMLFileDORTELOR.struBaseInfo
            strMsgId = String.Empty

            Dim strTempPathCnt As String
            ' The work folder under the temp path is where archives are extracted. It is created
            ' if needed and emptied before use, because the later checks count and test whatever
            ' files are in it.
            strTempPathCnt = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, C_WORK)

            comFileIo.funcBoolCreateFolder(strTempPathCnt)
            comFileIo.funcBoolRemoveAll(strTempPathCnt, False)

            Dim CommonDS As CommonDataSet
            CommonDS = New CommonDataSet()
            dtError = CommonDS.ErrorDataTable

            ' The extension is compared case-insensitively with C_IEC. A matching file is read as
            ' XML directly, and any other file is treated as an archive to extract in the Else
            ' branch.
            If String.Compare(System.IO.Path.GetExtension(strQuotaFilePath), C_IEC, True) = 0 Then

                If CommonXMLFileDORTELOR.funcblnGetBaseInfo(strQuotaFilePath, struBaseInfo, strMsgId) = False Then

                    If "CE00159".Equals(strMsgId) Then

                        'メッセージID=CE00159は保存に失敗した場合にのみ表示するため、エラーメッセージをCE00040に変更する
                        strMsgId = "CE00040"
                    End If

                    CommonUtils.P_FuncMsgDisp(strMsgId)
                    Exit Sub
                End If
                '20170112 IEC→NITE START
                If CommonXMLFileDORTELOR.funcblnGetProductInfo(strQuotaFilePath, drCreateCnt, strMsgId) = False Then
                    '20170112 IEC→NITE END

                    CommonUtils.P_FuncMsgDisp(strMsgId)
                    Exit Sub
                End If

                ' The schema check runs only when strIniData is "0" and the product row's import
                ' status is "1". In every other combination the file is accepted without it.
                If "0".Equals(strIniData) Then
                    If "1".Equals(drCreateCnt.取込XMLステータス) Then
                        If CommonXMLFileDORTELOR.funcblnSchemaCheck(strQuotaFilePath) = False Then
                            CommonUtils.P_FuncMsgDisp("CE00189")
                            Exit Sub

                        End If
                    End If
                End If

                ' funcVerChk returning 1 rejects the file outright. Returning -1 is only a
                ' warning, added further down after the data has been loaded.
                If funcVerChk(drCreateCnt.統合バージョン, strVer) = 1 Then
                    '統合バージョンが装置のシステムバージョンより上のとき
                    CommonUtils.P_FuncMsgDisp("CE00042")
                    Exit Sub
                End If

                ' The row is filled from the XML before the file name is built, so column 4 read
                ' below holds whatever this call left there.
                Call subSetProductFromXML(drCreateCnt, intTargetRow, False)

                Dim strBeforeProductNm As String
                Dim strAfterProductNm As String
                Dim strCopyAfterPath As String

                strBeforeProductNm = CType(BasicSpread_Sheet.Cells(intTargetRow, 4).Value, String)
                ' The temp file name is built from the product name and the one-based row number.
                ' Row index 2, for example, passes 3.
                strAfterProductNm = CommonUtils.P_StrRealTempFileNm(CommonUtils.P_StrProductAfterNm(strBeforeProductNm), intTargetRow + 1)
                strCopyAfterPath = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strAfterProductNm)

                comFileIo.funcCopyFile(strQuotaFilePath, strCopyAfterPath)

                ' Column 15 records where the copy lives. The delete handler later removes this
                ' file when the row is deleted.
                BasicSpread_Sheet.Cells(intTargetRow, 15).Value = strCopyAfterPath

                'メッセージを表示する
                If funcVerChk(drCreateCnt.統合バージョン, strVer) = -1 Then
                    CommonUtils.P_SubSetMsg("CW00033", strFormName, (intTargetRow + 1).ToString, CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intTargetRow, 14, False)
                End If

                ' OrElse short-circuits, so Substring(0, 12) is only reached when the ID exists
                ' and has at least 12 characters. An ID such as "ABC" (length 3) takes this branch
                ' and adds CW00005.
                If IsNothing(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 Then

                    ' Each warning is tied to the one-based row number and the header text of
                    ' column 14, and that cell is coloured by P_SubSetErrorColor.
                    CommonUtils.P_SubSetMsg("CW00005", strFormName, (intTargetRow + 1).ToString, CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intTargetRow, 14, False)
                ElseIf Not struBaseInfo.ツールバージョンID.Substring(0, 12) = "chemSHERPA-C" Then

                    CommonUtils.P_SubSetMsg("CW00005", strFormName, (intTargetRow + 1).ToString, CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intTargetRow, 14, False)
                End If
            Else
                ' Any exception during extraction removes the work folder content and reports
                ' CE00040 instead of falling through to the outer CE00159 handler.
                Try
                    '取込の場合
                    CommonCompressFiles.subUnCompressed(strTempPathCnt, strQuotaFilePath)
                    '失敗した場合は、データを格納したフォルダの中身を消す
                Catch ex As Exception
                    comFileIo.funcBoolRemoveAll(strTempPathCnt, True)

                    CommonUtils.P_FuncMsgDisp("CE00040")
                    Exit Sub
                End Try

                Dim intCntFile As Integer
                ' An archive that extracted no files is rejected with the same CE00040 as a failed
                ' extraction.
                intCntFile = comFileIo.funcIntGetFilesCnt(strTempPathCnt)


                If intCntFile = 0 Then
                    CommonUtils.P_FuncMsgDisp("CE00040")
                    comFileIo.funcBoolRemoveAll(strTempPathCnt, True)
                    Exit Sub
                End If

                ' Files in the extracted content are checked against the C_IEC extension. If this
                ' check fails, the import stops with CE00040 and the folder is cleared.
                If Not comFileIo.funcBoolChkExtension(strTempPathCnt, C_IEC) Then
                    CommonUtils.P_FuncMsgDisp("CE00040")
                    comFileIo.funcBoolRemoveAll(strTempPathCnt, True)
                    Exit Sub
                End If

                ' Only a single file per archive is accepted. With more than one the import stops
                ' with CE00049, so each loop below runs at most once.
                If Directory.GetFiles(strTempPathCnt).Count > 1 Then

                    CommonUtils.P_FuncMsgDisp("CE00049")
                    Exit Sub

                End If

                ' This first pass only validates: product info, optional schema check and version.
                ' Nothing in the grid is changed until the second loop.
                For Each strFileNm As String In Directory.GetFiles(strTempPathCnt)
                    '一時フォルダ内の取込対象ファイルのXMLチェックを行う

                    '20170112 IEC→NITE START
                    If CommonXMLFileDORTELOR.funcblnGetProductInfo(strFileNm, drCreateCnt, strMsgId) = False Then
                        '20170112 IEC→NITE END

                        CommonUtils.P_FuncMsgDisp(strMsgId)
                        Exit Sub
                    End If

                    If "0".Equals(strIniData) Then
                        If "1".Equals(drCreateCnt.取込XMLステータス) Then
                            If CommonXMLFileDORTELOR.funcblnSchemaCheck(strFileNm) = False Then
                                CommonUtils.P_FuncMsgDisp("CE00189")
                                Exit Sub

                            End If
                        End If
                    End If

                    '統合バージョンチェック
                    If funcVerChk(drCreateCnt.統合バージョン, strVer) = 1 Then
                        '統合バージョンが装置のシステムバージョンより上のとき
                        CommonUtils.P_FuncMsgDisp("CE00042")
                        Exit Sub
                    End If

                Next

                ' The second pass repeats the product read and also reads the base info, then
                ' loads the row, copies the file and records its path, the same way as the direct
                ' XML branch.
                For Each strFileNm As String In Directory.GetFiles(strTempPathCnt)

                    '取込対象のファイルを作成途中フォルダにコピーする
                    If CommonXMLFileDORTELOR.funcblnGetBaseInfo(strFileNm, struBaseInfo, strMsgId) = False Then
                        CommonUtils.P_FuncMsgDisp(strMsgId)
                        Exit Sub
                    End If
                    '20170112 IEC→NITE START
                    If CommonXMLFileDORTELOR.funcblnGetProductInfo(strFileNm, drCreateCnt, strMsgId) = False Then
                        '20170112 IEC→NITE END

                        CommonUtils.P_FuncMsgDisp(strMsgId)
                        Exit Sub
                    End If

                    Call subSetProductFromXML(drCreateCnt, intTargetRow, False)

                    Dim strBeforeProductNm As String
                    Dim strAfterProductNm As String

                    strBeforeProductNm = CType(BasicSpread_Sheet.Cells(intTargetRow, 4).Value, String)
                    strAfterProductNm = CommonUtils.P_StrRealTempFileNm(CommonUtils.P_StrProductAfterNm(strBeforeProductNm), intTargetRow + 1)


                    ' The copy goes to the temp path, not the work folder. That lets the work
                    ' folder be emptied right after the loop while the row's file in column 15
                    ' stays valid.
                    comFileIo.funcCopyFile(strFileNm, System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strAfterProductNm))
                    BasicSpread_Sheet.Cells(intTargetRow, 15).Value = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strAfterProductNm)

                    ' Warns when funcVerChk reports the file's version below strVer. Files above
                    ' it were already rejected in the first pass.
                    If funcVerChk(drCreateCnt.統合バージョン, strVer) = -1 Then
                        '統合バージョンが装置のシステムバージョンより下のとき
                        CommonUtils.P_SubSetMsg("CW00033", strFormName, (intTargetRow + 1).ToString, CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intTargetRow, 14, False)
                    End If

                    If IsNothing(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 Then

                        CommonUtils.P_SubSetMsg("CW00005", strFormName, (intTargetRow + 1).ToString, CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intTargetRow, 14, False)
                    ElseIf Not struBaseInfo.ツールバージョンID.Substring(0, 12) = "chemSHERPA-C" Then

                        CommonUtils.P_SubSetMsg("CW00005", strFormName, (intTargetRow + 1).ToString, CType(BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, String), dtError)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intTargetRow, 14, False)
                    End If

                Next

                '格納フォルダの中身を全て削除する
                comFileIo.funcBoolRemoveAll(strTempPathCnt, True)
            End If

            ' Warnings are shown only if at least one was collected. An open C_ContentsError is
            ' closed and replaced so the window shows only this import's table.
            If dtError.Rows.Count > 0 Then
                If IsNothing(cContentsError) Then
                    cContentsError = New C_ContentsError()
                Else
                    cContentsError.Close()
                    cContentsError = Nothing
                    cContentsError = New C_ContentsError()
                End If
                cContentsError.subSetErrorDt(dtError)
                cContentsError.Show()
                cContentsError.BringToFront()
            End If


            ' The completion message CI00007 is shown after a successful import even when warnings
            ' were listed.
            CommonUtils.P_FuncMsgDisp("CI00007")

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' The exception is stored in CommonUtils.errorContent before CE00159 is shown, the
            ' same pattern every handler in this class uses.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally

            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnCreatedDataQuotaClick(Object, EventArgs) end")
        End Try

    End Sub
    '// 20180702 EBPM_再利用非効率対応 買文仕様書作成依頼機能追加（No.1） ADD END

#Region " 削除ボタン処理 "
    ''' <summary>
    ''' 削除ボタン処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生したイベント</param>
    ''' <remarks></remarks>
    Private Sub subBtnDeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click

        Try
            CommonLog.Loggers.Out().Info("subBtnDeleteClick(Object, EventArgs) start")

            Call CommonUtils.P_SubDisable(Me)

            ' At least one checked row is required. Unlike the quote button, any number of rows
            ' may be deleted at once.
            If funcSelectRowsCnt() = 0 Then
                CommonUtils.P_FuncMsgDisp("CE00055")
                Exit Sub
            End If

            Dim intDelMsg As Integer
            intDelMsg = CommonUtils.P_FuncMsgDisp("CW00012", 1)

            ' 2 is the value of vbCancel, so a cancelled confirmation leaves every row and file
            ' untouched.
            If intDelMsg.Equals(2) Then
                Exit Sub
            End If

            ' Rows are visited from the bottom up because RemoveRows shifts the rows below it.
            ' With indexes 1 and 2 both checked, removing 2 first keeps index 1 pointing at the
            ' right row.
            For intCnt As Integer = BasicSpread_Sheet.RowCount - 1 To 0 Step -1

                If CBool(BasicSpread_Sheet.Cells(intCnt, 0).Value) Then

                    ' Rows that never got an imported file have an empty column 15 and only lose
                    ' the grid row.
                    If Not String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(intCnt, 15).Value)) Then
                        'XMLファイルを削除する
                        comFileIo.SubRemoveFile(CStr(BasicSpread_Sheet.Cells(intCnt, 15).Value))
                    End If

                    '行を削除
                    BasicSpread_Sheet.RemoveRows(intCnt, 1)

                End If
            Next

            '削除が完了しました
            CommonUtils.P_FuncMsgDisp("CI00007")

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("subBtnDeleteClick(Object, EventArgs) end")
        End Try

    End Sub
#End Region

#Region " 行追加 "
    ''' <summary>
    ''' 行追加
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生したイベント</param>
    ''' <remarks></remarks>
    Private Sub subBtnAddRowClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AddRow.Click

        Try
            CommonLog.Loggers.Out().Info("subBtnAddRowClick(Object, EventArgs) start")

            '2018/10/31 行追加時処理変更 ADD START
            Call CommonUtils.P_SubDisable(Me)

            ' The dialog receives the current row count and this form as owner. ShowDialog blocks
            ' until it closes, and the form is then disposed, so a new instance is created on each
            ' click.
            cInputAddRowCount = New C_InputAddRowCount()
            cInputAddRowCount.Owner = Me
            cInputAddRowCount.subSetRowCount(BasicSpread_Sheet.RowCount)
            cInputAddRowCount.ShowDialog()
            cInputAddRowCount.Focus()
            cInputAddRowCount.Dispose()
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")

        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnAddRowClick(Object, EventArgs) end")
        End Try

        '2018/10/31 行追加時処理変更 ADD END

    End Sub
#End Region

#Region "詳細表示選択1 CheckedChanged"
    ''' <summary>
    ''' Shows or hides columns 5 to 10 together to match the checkbox. No other column is touched.
    ''' </summary>
    Private Sub subChkDetailsDispSelect1CheckedChanged(sender As Object, e As EventArgs) Handles chk_DetailsDispSelect1.CheckedChanged
        Try
            CommonLog.Loggers.Out().Info("subChkDetailsDispSelect1CheckedChanged(Object, EventArgs) start")

            If Me.chk_DetailsDispSelect1.Checked Then
                Me.BasicSpread_Sheet.Columns(5).Visible = True
                Me.BasicSpread_Sheet.Columns(6).Visible = True
                Me.BasicSpread_Sheet.Columns(7).Visible = True
                Me.BasicSpread_Sheet.Columns(8).Visible = True
                Me.BasicSpread_Sheet.Columns(9).Visible = True
                Me.BasicSpread_Sheet.Columns(10).Visible = True
            Else
                Me.BasicSpread_Sheet.Columns(5).Visible = False
                Me.BasicSpread_Sheet.Columns(6).Visible = False
                Me.BasicSpread_Sheet.Columns(7).Visible = False
                Me.BasicSpread_Sheet.Columns(8).Visible = False
                Me.BasicSpread_Sheet.Columns(9).Visible = False
                Me.BasicSpread_Sheet.Columns(10).Visible = False
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("subChkDetailsDispSelect1CheckedChanged(Object, EventArgs) end")
        End Try

    End Sub
#End Region

#Region "詳細表示選択2 CheckedChanged"
    ''' <summary>
    ''' Shows or hides columns 11 to 14 together. Column 15, which holds the file path, is not part
    ''' of either detail group.
    ''' </summary>
    Private Sub subChkDetailsDispSelect2CheckedChanged(sender As Object, e As EventArgs) Handles chk_DetailsDispSelect2.CheckedChanged
        Try
            CommonLog.Loggers.Out().Info("subChkDetailsDispSelect2CheckedChanged(Object, EventArgs) start")

            If Me.chk_DetailsDispSelect2.Checked Then
                Me.BasicSpread_Sheet.Columns(11).Visible = True
                Me.BasicSpread_Sheet.Columns(12).Visible = True
                Me.BasicSpread_Sheet.Columns(13).Visible = True
                Me.BasicSpread_Sheet.Columns(14).Visible = True
            Else
                Me.BasicSpread_Sheet.Columns(11).Visible = False
                Me.BasicSpread_Sheet.Columns(12).Visible = False
                Me.BasicSpread_Sheet.Columns(13).Visible = False
                Me.BasicSpread_Sheet.Columns(14).Visible = False
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("subChkDetailsDispSelect2CheckedChanged(Object, EventArgs) end")
        End Try

    End Sub
#End Region

#Region "背景クリック処理"
    ''' <summary>
    ''' Clicking the background sets EditMode to False, which ends any cell edit in progress in the
    ''' grid.
    ''' </summary>
    Private Sub Mem_Bar_Click(sender As Object, e As EventArgs) Handles Mem_Bar.Click
        Try
            CommonLog.Loggers.Out().Info("Mem_Bar_Click(Object,KeyPressEventArgs) start")
            BasicSpread.EditMode = False
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("Mem_Bar_Click(Object,KeyPressEventArgs) end")
        End Try
    End Sub
#End Region

#Region " セル入力時のIMEモード指定"
    ''' <summary>
    ''' セルが選択されたとき
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BasicSpread_EnterCell(sender As Object, e As FarPoint.Win.Spread.EnterCellEventArgs) Handles BasicSpread.EnterCell
        Try
            CommonLog.Loggers.Out().Info("BasicSpread_EnterCell(Object,KeyPressEventArgs) start")

            ' IME mode is set per cell each time a cell is entered. Only columns 1, 3, 5 and 6
            ' switch to Hiragana, and every other column, including the Case Else branch, turns
            ' the IME off.
            Select Case e.Column
                Case 2, 4, 7, 8, 9   'セルを全角入力不可にする

                    BasicSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off

                Case 1, 3, 5, 6 'セルを全角入力可にする。

                    BasicSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Hiragana

                Case Else


                    BasicSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off

            End Select

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("BasicSpread_EnterCell(Object,KeyPressEventArgs) end")
        End Try
    End Sub
#End Region

#Region " コンボボックスの表示スタイルを設定 "
    ''' <summary>
    ''' サブエディタが開くイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BasicSpread_SubEditorOpening(sender As Object, e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles BasicSpread.SubEditorOpening
        ' The handler cancels every sub-editor request unconditionally, so no cell sub-editor ever
        ' opens in this grid.
        CommonLog.Loggers.Out().Info("BasicSpread_SubEditorOpening(System.Object, System.EventArgs) start")
        Try
            e.Cancel = True
            Exit Sub

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("BasicSpread_SubEditorOpening(System.Object, System.EventArgs) end")
        End Try
    End Sub
#End Region

#Region " [すべて選択]列ヘッダー クリック処理 "
    ''' <summary>
    ''' [すべて選択]列ヘッダー クリック処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">発生したイベント</param>
    ''' <remarks></remarks>
    Private Sub BasicSpread_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles BasicSpread.CellClick

        Dim intRowCntL1 As Integer
        Dim intRowCntM1 As Integer

        Try
            CommonLog.Loggers.Out().Info("BasicSpread_CellClick(Object, EventArgs) start")

            With BasicSpread_Sheet
                ' Only a click on header row 2, column 0 acts as the select-all toggle. Its own
                ' boolean value records which way the last toggle went.
                If e.ColumnHeader AndAlso e.Column = 0 AndAlso e.Row = 2 Then

                    ' When the header is checked, every row is unchecked, including rows that the
                    ' select step would have skipped.
                    If CBool(.ColumnHeader.Cells(2, 0).Value) Then

                        'すべてのチェックボックスがチェックされている場合、チェックの解除を行う
                        For intRowCntL1 = 0 To BasicSpread_Sheet.RowCount - 1
                            BasicSpread_Sheet.Cells(intRowCntL1, 0).Value = False
                        Next

                        BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False
                    Else
                        'SpreadのRowCountに合わせてループ
                        For intRowCntM1 = 0 To BasicSpread_Sheet.RowCount - 1
                            '製品名称が入力されている場合、またはMSDS分類が入力されている場合
                            If (Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(intRowCntM1, 4).Value, String))) Or _
                               (Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(intRowCntM1, 2).Value, String))) Then

                                'チェックボックスをチェックする
                                BasicSpread_Sheet.Cells(intRowCntM1, 0).Value = True

                            End If
                        Next

                        BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = True

                    End If
                End If
            End With

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("BasicSpread_CellClick(Object, EventArgs) end")
        End Try

    End Sub
#End Region


    ''' <summary>
    ''' Delete clears selected cells itself and marks the key handled. Ctrl+F opens a modal search
    ''' dialog bound to BasicSpread.
    ''' </summary>
    Private Sub BasicSpread_KeyDown(sender As Object, e As KeyEventArgs) Handles BasicSpread.KeyDown
        'DELキー押下時(データを一括で削除する)
        If e.KeyCode = Keys.Delete Then
            Dim iSelectCnt As Integer   '選択数
            Dim iSetCnt As Integer
            Dim delCellRange As CellRange
            Dim IscellLock_Flg As Boolean
            Dim iCellLockCnt As Integer

            iSelectCnt = BasicSpread_Sheet.SelectionCount

            If iSelectCnt > 0 Then

                ' Each selection is skipped when its first column is locked. It is cleared when
                ' none of its columns are locked.
                For iSetCnt = 0 To BasicSpread_Sheet.SelectionCount - 1

                    delCellRange = BasicSpread_Sheet.GetSelections()(iSetCnt)

                    'ロックセルでない場合
                    If BasicSpread_Sheet.Columns(delCellRange.Column).Locked = False Then
                        '削除データ内のロックセル判定
                        IscellLock_Flg = False

                        ' Scans every column the selection spans. One locked column anywhere in
                        ' the range marks it.
                        For iCellLockCnt = delCellRange.Column To delCellRange.Column + delCellRange.ColumnCount - 1
                            If BasicSpread_Sheet.Columns(iCellLockCnt).Locked = True Then
                                'ロックセルが含まれている場合
                                IscellLock_Flg = True
                                Exit For
                            End If
                        Next

                        ' Exit For here leaves the outer selection loop as well, so selections
                        ' after the one containing a locked column are not cleared.
                        If IscellLock_Flg = True Then
                            'ロックセル以外にデータが残るれる場合はスルー
                            Exit For
                        End If

                        'ロックセル以外けデータ削除
                        BasicSpread_Sheet.ClearRange(delCellRange.Row, delCellRange.Column, delCellRange.RowCount, delCellRange.ColumnCount, True)
                    End If

                Next
            Else
                'アクティブなセル削除
                BasicSpread_Sheet.ClearRange(BasicSpread_Sheet.ActiveRowIndex, BasicSpread_Sheet.ActiveColumnIndex, 1, 1, True)
            End If
            ' Marking the key handled stops the grid from running its own Delete processing after
            ' the clearing done above.
            e.Handled = True
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            Dim frmSpreadSearch As C_SpreadSearch
            ' The search form gets the grid itself and an empty initial string. It is disposed
            ' right after ShowDialog returns.
            frmSpreadSearch = New C_SpreadSearch(BasicSpread, String.Empty)
            frmSpreadSearch.ShowDialog()
            frmSpreadSearch.Dispose()
        End If

    End Sub

    Private Sub BasicSpread_MouseDown(sender As Object, e As MouseEventArgs) Handles BasicSpread.MouseDown
        Dim hitInfo As HitTestInformation
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' HitTest maps the press position to a grid part. Only a left press on header row 2,
            ' column 0 (the select-all cell) is acted on.
            hitInfo = BasicSpread.HitTest(e.X, e.Y)
            If Not (hitInfo.HeaderInfo Is Nothing) Then
                If hitInfo.Type = HitTestType.ColumnHeader AndAlso hitInfo.HeaderInfo.Column = 0 AndAlso hitInfo.HeaderInfo.Row = 2 Then
                    ' The indexes are kept in fields so MouseUp can unlock the same header cell
                    ' that MouseDown locked.
                    intClickRowIndex = hitInfo.HeaderInfo.Row
                    intClickColIndex = hitInfo.HeaderInfo.Column

                    ' The select-all header cell stays locked while the button is down, and
                    ' CellClick sets its value itself. blnClickFlg False marks that an unlock is
                    ' pending.
                    BasicSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = True
                    blnClickFlg = False
                End If
            End If
        End If
    End Sub

    Private Sub BasicSpread_MouseUp(sender As Object, e As MouseEventArgs) Handles BasicSpread.MouseUp
        ' Only a MouseUp that follows a locking MouseDown does anything. It unlocks the stored
        ' cell and resets the flag, so repeated MouseUp events are harmless.
        If blnClickFlg = False Then
            BasicSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
            blnClickFlg = True
        End If
    End Sub

End Class
