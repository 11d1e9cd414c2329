' Handles three buttons on the basic-info form: an error check, a save, and an output as a new
' request. The error check runs several checks into one shared error DataTable and shows any
' findings in a C_ContentsError window held in the cContentsError field, which is closed and
' recreated on each use. Both output handlers follow the same path: at least one selected row and
' a passing product-number check, a warning confirmation, and a detail-version check. Each checked
' row of BasicSpread_Sheet then gets its XML file created or updated, copied into a temp folder
' and marked in the grid, and the folder is compressed to the path picked in a save dialog. Every
' handler disables the form's controls first and re-enables them in Finally.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Imports log4net
Imports Common

Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 背景色再設置ボタンです。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnErrChkClick(sender As Object, e As EventArgs) Handles btn_ErrChk.Click
        Try

            CommonLog.Loggers.Out.Info("subBtnErrChkClick(Object, EventArgs) start")

            ' Controls stay disabled while the checks run so no other button can start in the
            ' meantime; Finally turns them back on even when an exception is thrown.
            Call CommonUtils.P_SubDisable(Me)

            ' Any earlier error window is closed and replaced, so the window shown afterwards
            ' holds only this run's results.
            If IsNothing(cContentsError) Then
                cContentsError = New C_ContentsError
            Else
                cContentsError.Close()
                cContentsError = Nothing
                cContentsError = New C_ContentsError
            End If

            ' Old error colouring is cleared before the checks, because the checks colour failing
            ' cells and stale highlights would otherwise remain on cells that now pass.
            Call subClearColor()

            Call subProductClearColor()

            Dim comDataSet As New CommonDataSet()
            Dim DataTable As DataTable
            ' One error table collects the rows added by every check below; its final row count
            ' decides whether the error window or the success message is shown.
            DataTable = comDataSet.ErrorDataTable
            subPHeadChk(DataTable, False)

            subPFormChk(DataTable, False)

            ' The C checks run only when the client-info checkbox is ticked, while the P and
            ' detail checks always run.
            If chk_ClientInfoInputted.Checked Then
                subCHeadChk(DataTable)

                subCFormChk(DataTable)
            End If

            subDetailsChk(DataTable, 1)

            ' With at least one error row, the table and this form's Name are handed to the error
            ' window before it is shown; with zero rows only message CI00001 appears.
            If DataTable.Rows.Count > 0 Then
                cContentsError.subSetErrorDt(DataTable)
                cContentsError.subSetMoveId(Me.Name)
                cContentsError.Show()
                cContentsError.BringToFront()
            Else
                Call CommonUtils.P_FuncMsgDisp("CI00001")
            End If
        Catch ex As Exception
            ' Any exception is logged with its full text, kept in CommonUtils.errorContent, and
            ' reported to the user with the general message CE00159.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            Call CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            ' Finally also runs on every Exit Sub inside the Try, so the form is re-enabled on
            ' every early return.
            Call CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out.Info("subBtnErrChkClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 新規環境への保存ボタンです。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemNewSPreservationClick(sender As Object, e As EventArgs) Handles btn_save.Click

        Try

            CommonLog.Loggers.Out.Info("subMemNewSPreservationClick(Object, EventArgs) start")

            Call CommonUtils.P_SubDisable(Me) '全てのコントロールを無効化する関数

            '初期化
            Dim strNowDatetime As String = String.Empty
            '管理番号時刻
            strNowDatetime = Now.ToString(C_DATE_FORMAT_SS)

            '選択行数チェック
            If funcSelectRowsCnt() = 0 Then
                ' With no row selected nothing is written; CE00055 is shown and the handler
                ' returns.
                Call P_FuncMsgDisp("CE00055")
                Exit Sub
            End If

            ' A failing product-number check stops the save before the confirmation dialog is
            ' shown.
            If Not funcProNoChk() Then
                Call CommonUtils.P_FuncMsgDisp("CE00191")
                Exit Sub
            End If

            Dim strMessage As String = ""
            Dim strKekka As String = ""
            Dim intRowsCnt As Integer = 0
            Dim intRowsCntPro As Integer = 0
            ' Both counts are filled by reference. CW00027 is formatted with them and appended to
            ' the CW00015 confirmation only when they differ. For example, counts of 3 and 2 add a
            ' second line to the message, while 3 and 3 leave it unchanged.
            subGetSelectRowsCntOfProduct(intRowsCnt, intRowsCntPro)
            P_FuncMsgGet("CW00015", strMessage)
            P_FuncMsgGet("CW00027", intRowsCnt.ToString, intRowsCntPro.ToString, "", strKekka)
            If intRowsCnt <> intRowsCntPro Then
                strMessage = strMessage & vbCrLf & strKekka
            End If
            ' A dialog result of 2 is treated as the user declining, and the handler returns
            ' without writing anything.
            If P_FuncMsgDisp_MessageSpecified(strMessage, "W", 1) = 2 Then
                Exit Sub
            End If

            'Details のバージョンのチェック
            Dim strRet As String = funcDetailVersionsChk()
            ' funcDetailVersionsChk returns an empty string when the versions agree; otherwise the
            ' returned text itself is shown as an error and the save stops.
            If Not String.IsNullOrEmpty(strRet) Then
                'バージョンが異なった場合
                P_FuncMsgDisp_MessageSpecified(strRet, "E")
                Exit Sub
            End If

            Dim strFileNm = String.Empty
            Dim strFilePath As String
            Dim strTempPath As String

            ' The archive name is built from the P reference number, or from the C reference
            ' number when the P one is empty, plus the timestamp taken at the start.
            If String.IsNullOrEmpty(txt_P_ReferenceNo.Text) Then
                strFileNm = CommonUtils.P_StrTempFileNm(txt_C_ReferenceNo.Text, strNowDatetime)
            Else
                strFileNm = CommonUtils.P_StrTempFileNm(txt_P_ReferenceNo.Text, strNowDatetime)
            End If

            strTempPath = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strFileNm)

            ' The temp folder is created and then emptied, so files left from an earlier run with
            ' the same name cannot end up in the new archive.
            Call comFileIo.funcBoolCreateFolder(strTempPath)
            Call comFileIo.funcBoolRemoveAll(strTempPath)

            ' An empty path means the dialog was cancelled; nothing is written and no message is
            ' shown.
            strFilePath = CommonFileIo.funcStrSaveDialog(ComCConstDORTELOR.C_SAVE_PATH, strFileNm & C_SHICI, String.Empty, C_SHICI_DOUBLE)
            If Not String.IsNullOrEmpty(strFilePath) Then

                ' The base, publisher, confirmer and client structures are filled once from the
                ' form and reused for every selected row.
                Dim baseInfo As CommonXMLFileDORTELOR.struBaseInfo = Nothing

                baseInfo.言語フラグ = CommonUtils.P_strLanName

                If chk_ClientInfoInputted.Checked Then
                    baseInfo.依頼者情報入力フラグ = "1"
                Else
                    baseInfo.依頼者情報入力フラグ = "0"
                End If

                Dim pubInfo As CommonXMLFileDORTELOR.struPublisherInfo = Nothing
                Call subSetPublishXML(pubInfo)

                Dim AuthorizerInfo As CommonXMLFileDORTELOR.struConfirmerInfo = Nothing
                subSetAuthorizerXML(AuthorizerInfo)

                Dim clientinfo As CommonXMLFileDORTELOR.struClientInfo = Nothing
                Call subSetClientXML(clientinfo)

                Dim strErrMag As String = String.Empty
                ' Every grid row is visited, and only rows whose column 0 value converts to True
                ' are written.
                For intRowsCount As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                    If CBool(BasicSpread_Sheet.Cells(intRowsCount, 0).Value) Then
                        ' Each selected row gets a fresh product row from its own new table, so
                        ' values from one product cannot carry over into the next.
                        Dim prodDt = New CommonDataSet.C_ProductDataTableDataTable
                        Dim pro_dr = prodDt.NewC_ProductDataTableRow

                        ' Column 19 is set to "2" before subSetProductXML is called for this row.
                        BasicSpread_Sheet.Cells(intRowsCount, 19).Value = "2"
                        Call subSetProductXML(pro_dr, intRowsCount)

                        ' Column 15 holds the path of the row's XML file; an empty value means the
                        ' row has no file yet.
                        Dim strStaff As String = CType(BasicSpread_Sheet.Cells(intRowsCount, 15).Value, String)
                        Dim strProNo = CType(BasicSpread_Sheet.Cells(intRowsCount, 4).Value, String)
                        ' The row index is part of the per-row file name, so two rows with the
                        ' same product number still get separate files in the archive.
                        Dim strFnName As String = CommonUtils.P_StrTempFilesNm(CommonUtils.P_StrProductAfterNm(strProNo), strNowDatetime, intRowsCount)

                        ' For a row without a file, an empty file is created in the temp path and
                        ' its path is stored in column 15, so later saves of this row take the
                        ' update branch. The full XML is then written into it.
                        If String.IsNullOrEmpty(strStaff) Then
                            strStaff = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strFnName)
                            If Not comFileIo.funcBoolExistsFile(strStaff) Then
                                File.Create(strStaff).Close()
                                BasicSpread_Sheet.Cells(intRowsCount, 15).Value = strStaff
                            End If

                            ' If any write fails, its error message is shown and the handler
                            ' returns. Rows handled before it keep their updated cells, and no
                            ' archive is produced.
                            If Not CommonXMLFileDORTELOR.funcblnWriteXml(strStaff, baseInfo, clientinfo, AuthorizerInfo, pubInfo, pro_dr, Nothing, strErrMag) Then
                                Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                Exit Sub
                            End If
                        Else
                            ' An existing file is updated section by section in a fixed order:
                            ' base, confirmer, client, then product. The first failure stops the
                            ' loop.
                            If Not CommonXMLFileDORTELOR.funcblnSetBaseInfo(strStaff, strErrMag) Then
                                Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                Exit Sub
                            End If
                            If Not CommonXMLFileDORTELOR.funcblnSetConfirmerInfo(strStaff, pubInfo, AuthorizerInfo, strErrMag) Then
                                Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                Exit Sub
                            End If
                            If Not CommonXMLFileDORTELOR.funcblnSetClientInfo(strStaff, baseInfo, clientinfo, pubInfo, strErrMag) Then
                                Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                Exit Sub
                            End If
                            If Not CommonXMLFileDORTELOR.funcblnSetProductInfo(strStaff, pro_dr, strErrMag) Then
                                Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                Exit Sub
                            End If
                        End If
                        ' A copy of the row's file goes into the temp folder under its per-row
                        ' name; this folder is what gets compressed.
                        Call comFileIo.funcCopyFile(strStaff, System.IO.Path.Combine(strTempPath, strFnName))
                        ' After a save, the row is marked with output info and status "2". Its
                        ' version cell is recomputed from strVer, the current substance version
                        ' and column 17, and the cell's colour is reset to the column default,
                        ' which clears any error highlight.
                        BasicSpread_Sheet.Cells(intRowsCount, 12).Value = funcOutputInfo("2")
                        BasicSpread_Sheet.Cells(intRowsCount, 18).Value = "2"
                        BasicSpread_Sheet.Cells(intRowsCount, 14).Value = CommonUtils.P_getConsolidatedVersion(strVer, CommonUtils.P_substanceCurVersion, BasicSpread_Sheet.Cells(intRowsCount, 17).Value)
                        BasicSpread_Sheet.Cells(intRowsCount, 14).BackColor = BasicSpread_Sheet.Columns(14).BackColor
                    End If
                Next

                ' The archive is written only after every selected row succeeded; the temp folder
                ' is then removed.
                Call CommonCompressFiles.subCompressed(strTempPath, strFilePath)
                Call comFileIo.funcBoolRemoveAll(strTempPath, True)
                Call CommonUtils.P_FuncMsgDisp("CI00007")

            End If

        Catch ex As Exception
            ' Exceptions are logged, stored and reported with CE00159 in the same way as in the
            ' error-check handler.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            Call CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            Call CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out.Info("subMemNewSPreservationClick(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 新規依頼としての出力ボタンです。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemNewRPreservationClick(sender As Object, e As EventArgs) Handles btn_saveClient.Click

        Try

            CommonLog.Loggers.Out.Info("subMemNewRPreservationClick(Object, EventArgs) start")

            Call CommonUtils.P_SubDisable(Me)

            Dim comCompress As New CommonCompressFiles
            '選択行数チェック
            If funcSelectRowsCnt() = 0 Then
                Call CommonUtils.P_FuncMsgDisp("CE00055")
                Exit Sub
            End If

            If Not funcProNoChk() Then
                Call CommonUtils.P_FuncMsgDisp("CE00191")
                Exit Sub
            End If


            ' This error table collects only the C checks and the grid checks below, not the P or
            ' detail checks.
            Dim comDataSet As New CommonDataSet()
            Dim DataTable As DataTable
            DataTable = comDataSet.ErrorDataTable

            ' Colours are cleared so that only this run's failures stay highlighted.
            subClearColor()
            subProductClearColor()

            Dim strMessage As String = ""
            Dim strKekka As String = ""
            Dim intRowsCnt As Integer = 0
            Dim intRowsCntPro As Integer = 0
            subGetSelectRowsCntOfProduct(intRowsCnt, intRowsCntPro)
            ' CW00016 is the confirmation text here; the count-mismatch line is appended under the
            ' same rule as in the save handler.
            P_FuncMsgGet("CW00016", strMessage)
            P_FuncMsgGet("CW00027", intRowsCnt.ToString, intRowsCntPro.ToString, "", strKekka)
            If intRowsCnt <> intRowsCntPro Then
                strMessage = strMessage & vbCrLf & strKekka
            End If
            If CommonUtils.P_FuncMsgDisp_MessageSpecified(strMessage, "W", 1) = 2 Then
                Exit Sub
            End If

            'Details のバージョンのチェック
            Dim strRet As String = funcDetailVersionsChk()
            If Not String.IsNullOrEmpty(strRet) Then
                'バージョンが異なった場合
                P_FuncMsgDisp_MessageSpecified(strRet, "E")
                Exit Sub
            End If

            ' Unlike the error-check button, the C checks always run here, whatever the checkbox
            ' state.
            subCHeadChk(DataTable)

            subCFormChk(DataTable)

            ' For each row where P_FuncNullChk accepts the column 2 value, columns 1 and 2 are
            ' checked with P_FuncTrussNumChk against 128, and column 2 with
            ' P_FuncCheckDabbuluAllHalf. Each failure adds its own message and colours that cell.
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

                If CommonUtils.P_FuncNullChk(
                BasicSpread_Sheet.Cells(i, 2).Value) Then
                    If Not CommonUtils.P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 1).Value, 128) Then

                        ' Rows are reported 1-based, so grid row 0 appears as row 1, together with
                        ' the header text of the failing column.
                        Call CommonUtils.P_SubSetMsg("CE00119", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 1).Value, DataTable)

                        Call CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 1, False)

                    End If

                    If Not CommonUtils.P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 2).Value, 128) Then

                        Call CommonUtils.P_SubSetMsg("CE00120", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Value, DataTable)

                        Call CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 2, False)

                    End If

                    If Not CommonUtils.P_FuncCheckDabbuluAllHalf(BasicSpread_Sheet.Cells(i, 2).Value) Then

                        Call CommonUtils.P_SubSetMsg("CE00156", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Value, DataTable)

                        Call CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 2, False)

                    End If
                End If

            Next

            ' Any error blocks the output entirely. The error window is recreated and shown, here
            ' without calling subSetMoveId.
            If DataTable.Rows.Count > 0 Then
                If IsNothing(cContentsError) Then
                    cContentsError = New C_ContentsError
                Else
                    cContentsError.Close()
                    cContentsError = Nothing
                    cContentsError = New C_ContentsError
                End If

                cContentsError.subSetErrorDt(DataTable)
                cContentsError.Show()
                cContentsError.BringToFront()
            Else

                ' The timestamp is taken only after all checks pass, and it is shared by the
                ' archive name and every per-row file name.
                Dim strNowDatetime As String = String.Empty
                strNowDatetime = Now.ToString(C_DATE_FORMAT_SS)

                ' The request archive name always uses the C reference number, unlike the save
                ' handler, which prefers the P number.
                Dim strFileNm As String = CommonUtils.P_StrRequestFileNm(txt_C_ReferenceNo.Text, strNowDatetime)
                Dim strTempPath As String = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strFileNm)
                Call comFileIo.funcBoolCreateFolder(strTempPath)
                Call comFileIo.funcBoolRemoveAll(strTempPath)

                Dim strAfterFilePath = CommonFileIo.funcStrSaveDialog(ComCConstDORTELOR.C_SAVE_PATH, strFileNm & C_SHICI, String.Empty, C_SHICI_DOUBLE)
                ' An empty path from the dialog skips the output without any message.
                If Not String.IsNullOrEmpty(strAfterFilePath) Then

                    Dim baseInfo As CommonXMLFileDORTELOR.struBaseInfo = Nothing

                    baseInfo.言語フラグ = CommonUtils.P_strLanName

                    If chk_ClientInfoInputted.Checked Then
                        baseInfo.依頼者情報入力フラグ = "1"
                    Else
                        baseInfo.依頼者情報入力フラグ = "0"
                    End If
                    Dim pubInfo As CommonXMLFileDORTELOR.struPublisherInfo = Nothing
                    Call subSetPublishXML(pubInfo)
                    Dim AuthorizerInfo As CommonXMLFileDORTELOR.struConfirmerInfo = Nothing
                    subSetAuthorizerXML(AuthorizerInfo)
                    Dim clientinfo As CommonXMLFileDORTELOR.struClientInfo = Nothing
                    Call subSetClientXML(clientinfo)
                    Dim strErrMag As String = String.Empty
                    For intRowsCount As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        If CBool(BasicSpread_Sheet.Cells(intRowsCount, 0).Value) Then
                            Dim prodDt = New CommonDataSet.C_ProductDataTableDataTable
                            Dim pro_dr = prodDt.NewC_ProductDataTableRow
                            Dim strStaff As String = CType(BasicSpread_Sheet.Cells(intRowsCount, 15).Value, String)
                            Dim strProNo = CType(BasicSpread_Sheet.Cells(intRowsCount, 4).Value, String)
                            ' Per-row file names here come from P_StrRequestFilesNm instead of
                            ' P_StrTempFilesNm; they still include the row index.
                            Dim strFnName As String = CommonUtils.P_StrRequestFilesNm(CommonUtils.P_StrProductAfterNm(strProNo), strNowDatetime, intRowsCount)

                            BasicSpread_Sheet.Cells(intRowsCount, 19).Value = "2"
                            Call subSetProductXML(pro_dr, intRowsCount)
                            ' The create-or-update logic matches the save handler: a new file is
                            ' created and its path stored in column 15 when empty, and otherwise
                            ' each section is updated in turn, returning on the first failure.
                            If String.IsNullOrEmpty(strStaff) Then
                                strStaff = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, strFnName)
                                If Not comFileIo.funcBoolExistsFile(strStaff) Then
                                    File.Create(strStaff).Close()
                                    BasicSpread_Sheet.Cells(intRowsCount, 15).Value = strStaff
                                End If

                                If Not CommonXMLFileDORTELOR.funcblnWriteXml(strStaff, baseInfo, clientinfo, AuthorizerInfo, pubInfo, pro_dr, Nothing, strErrMag) Then
                                    Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                    Exit Sub
                                End If
                            Else
                                If Not CommonXMLFileDORTELOR.funcblnSetBaseInfo(strStaff, strErrMag) Then
                                    Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                    Exit Sub
                                End If
                                If Not CommonXMLFileDORTELOR.funcblnSetConfirmerInfo(strStaff, pubInfo, AuthorizerInfo, strErrMag) Then
                                    Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                    Exit Sub
                                End If
                                If Not CommonXMLFileDORTELOR.funcblnSetClientInfo(strStaff, baseInfo, clientinfo, pubInfo, strErrMag) Then
                                    Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                    Exit Sub
                                End If
                                If Not CommonXMLFileDORTELOR.funcblnSetProductInfo(strStaff, pro_dr, strErrMag) Then
                                    Call CommonUtils.P_FuncMsgDisp(strErrMag)
                                    Exit Sub
                                End If
                            End If
                            Call comFileIo.funcCopyFile(strStaff, System.IO.Path.Combine(strTempPath, strFnName))
                            ' Request output marks the row with output info and status "3", where
                            ' the save handler uses "2". The version cell is recomputed and its
                            ' colour reset in the same way.
                            BasicSpread_Sheet.Cells(intRowsCount, 12).Value = funcOutputInfo("3")
                            BasicSpread_Sheet.Cells(intRowsCount, 18).Value = "3"
                            BasicSpread_Sheet.Cells(intRowsCount, 14).Value = CommonUtils.P_getConsolidatedVersion(strVer, CommonUtils.P_substanceCurVersion, BasicSpread_Sheet.Cells(intRowsCount, 17).Value)
                            BasicSpread_Sheet.Cells(intRowsCount, 14).BackColor = BasicSpread_Sheet.Columns(14).BackColor
                        End If
                    Next
                    ' The folder is compressed to the chosen path and then removed, and the
                    ' completion message is shown.
                    Call CommonCompressFiles.subCompressed(strTempPath, strAfterFilePath)
                    comFileIo.funcBoolRemoveAll(strTempPath, True)
                    Call CommonUtils.P_FuncMsgDisp("CI00007")

                End If
            End If

        Catch ex As Exception
            ' Exceptions are logged, stored and reported with CE00159; Finally then re-enables the
            ' form.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            Call CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            Call CommonUtils.P_SubEnable(Me) '全てのコントロールを有効化する関数

            CommonLog.Loggers.Out.Info("subMemNewRPreservationClick(Object, EventArgs) end")
        End Try

    End Sub

End Class
