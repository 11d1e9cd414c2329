Imports System.IO
Imports Common
Imports Common.CommonLog
Imports Common.CommonUtils
Imports Common.CommonFileIo
Imports Common.ComCConstDORTELOR
Imports Common.CommonXMLFileDORTELOR
Imports Common.CommonCompressFiles


Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "定数"

#End Region

#Region "変数"
    '項目3.0 20190425 To Be No.SCM3-54 start
    '項目3.0 20190425 To Be No.SCM3-54 end
    '項目3.0 20190425 To Be No.SCM3-66 start
    '項目3.0 20190425 To Be No.SCM3-66 end

    '項目3.0 20190426 To Be No.SCM3-110 start
    '項目3.0 20190426 To Be No.SCM3-110 end

    '項目3.0 20190613 To Be No.No.SCM3-145 start
    '項目3.0 20190613 To Be No.No.SCM3-145 end

    '項目3.0 20190426 To Be No.SCM3-2 start
    '項目3.0 20190426 To Be No.SCM3-2 end


    'CS1-065 20201021 start

    'CS1-065 20201021 end

    'CS1-085 20201026 start

    'CS1-085 20201026 end
#End Region


#Region "メニュー：「基本ー>New」"

    ''' <summary>
    ''' Replaces the sheet with one XML file, or with every file in a compressed package, after the
    ''' user confirms with CW00007.
    ''' </summary>
    Private Sub subMemOpenNewSchemeClick(ByVal sender As Object, ByVal e As EventArgs) Handles mem_OpenNewScheme.Click
        ' Every Exit Sub below leaves through Finally, so P_SubEnable runs after P_SubDisable
        ' whichever path ends the import.
        Try
            Common.CommonLog.Loggers.Out().Info("subMemOpenNewSchemeClick(Object, EventArgs) start")
            '処理開始
            Call P_SubDisable(Me)

            Dim strDateTime As String = String.Empty
            ' Taken once so the package folder name stays fixed for this import. It is a 14-digit
            ' value in yyyyMMddHHmmss form.
            strDateTime = Now.ToString(C_DATE_FORMAT_SS)

            '確認メッセージ「CW00007」
            If P_FuncMsgDisp("CW00007", 1, "").Equals(2) Then
                ' Answer 2 cancels before anything is read or cleared.
                Exit Sub
            End If

            Dim openFileDialogFilePath As String
            openFileDialogFilePath = CommonFileIo.funcStrOpenDialog(C_OPEN_PATH, String.Empty, C_IEC_SHICI)
            'ファイルパスがない場合、Exit Sub
            If String.IsNullOrEmpty(openFileDialogFilePath) Then
                ' An empty path means the dialog was cancelled.
                Exit Sub
            End If

            '項目3.0 20190613 To Be No.NO.SCM3-84 start
            Dim struBaseInfo As struBaseInfo = New struBaseInfo
            '項目3.0 20190613 To Be No.NO.SCM3-84 end
            '項目3.0 20190426 To Be No.SCM3-70 start
            Dim dtProduct As CommonDataSet.C_ProductDataTableDataTable = New CommonDataSet.C_ProductDataTableDataTable
            ' One detached row is refilled for every file. It is never added to dtProduct.
            Dim drProduct As CommonDataSet.C_ProductDataTableRow = dtProduct.NewC_ProductDataTableRow()
            '項目3.0 20190426 To Be No.SCM3-70 end
            '項目3.0 20190430 To Be No.SCM3-38 start
            '項目3.0 20190430 To Be No.SCM3-37 start
            Dim struPublisherInfo As struPublisherInfo = New struPublisherInfo
            Dim struConfirmerInfo As struConfirmerInfo = New struConfirmerInfo
            '項目3.0 20190430 To Be No.SCM3-37 end
            '項目3.0 20190507 To Be No.SCM3-77 start
            Dim struClientInfo As struClientInfo = New struClientInfo
            '項目3.0 20190507 To Be No.SCM3-77 end
            '項目3.0 20190430 To Be No.SCM3-38 end
            Dim strErrNo As String = String.Empty
            Dim cds As CommonDataSet = New CommonDataSet()
            ' Warnings CW00033 and CW00005 collect here across all files and are shown together at
            ' the end. Rejections are shown at once instead.
            Dim dtError As DataTable = cds.ErrorDataTable
            '選択ファイル形式は.XMLファイルの場合
            If String.Compare(Path.GetExtension(openFileDialogFilePath), C_IEC, True) = 0 Then
                '項目3.0 20190613 To Be No.NO.SCM3-84 start
                If Not CommonXMLFileDORTELOR.funcblnGetBaseInfo(openFileDialogFilePath, struBaseInfo, strErrNo) Then
                    'CE00040
                    If C_MSGID_CE00159.Equals(strErrNo) Then
                        ' A CE00159 returned by the reader is shown as CE00040 instead. This
                        ' mapping is done only on the single-file path; the package loops show
                        ' strErrNo as returned.
                        strErrNo = C_MSGID_CE00040
                    End If
                    Call P_FuncMsgDisp(strErrNo, 0, "")
                    Exit Sub
                End If
                '項目3.0 20190613 To Be No.NO.SCM3-84 end

                If Not CommonXMLFileDORTELOR.funcblnGetPubAndConInfo(openFileDialogFilePath, struPublisherInfo, struConfirmerInfo, strErrNo) Then
                    'CE00040
                    If C_MSGID_CE00159.Equals(strErrNo) Then
                        strErrNo = C_MSGID_CE00040
                    End If
                    Call P_FuncMsgDisp(strErrNo, 0, "")
                    Exit Sub
                End If
                'XMLの中で「お客様情報」を取る
                If Not CommonXMLFileDORTELOR.funcblnGetClientInfo(openFileDialogFilePath, struClientInfo, strErrNo) Then
                    'CE00040
                    If C_MSGID_CE00159.Equals(strErrNo) Then
                        strErrNo = C_MSGID_CE00040
                    End If
                    Call P_FuncMsgDisp(strErrNo, 0, "")
                    Exit Sub
                End If
                '項目3.0 20190426 To Be No.SCM3-70 start
                'XMLの中の「製品基本情報（group : ProuctBaseInfo）」を取る
                If Not CommonXMLFileDORTELOR.funcblnGetProductInfo(openFileDialogFilePath, drProduct, strErrNo) Then
                    'CE00040
                    If C_MSGID_CE00159.Equals(strErrNo) Then
                        strErrNo = C_MSGID_CE00040
                    End If
                    Call P_FuncMsgDisp(strErrNo, 0, "")
                    Exit Sub
                End If

                '項目3.0 20190426 To Be No.SCM3-67 start
                If "0".Equals(strIniData) AndAlso "1".Equals(drProduct.取込XMLステータス) AndAlso Not CommonXMLFileDORTELOR.funcblnSchemaCheck(openFileDialogFilePath) Then
                    'CE00189
                    Call P_FuncMsgDisp(C_MSGID_CE00189, 0, "")
                    ' Reached only when strIniData is "0" and the file's import status is "1". In
                    ' any other case the schema is not validated.
                    Exit Sub
                End If
                '項目3.0 20190426 To Be No.SCM3-67 end

                'CS2-047 2020/09/29 start
                '項目3.0 20190506 To Be No.SCM3-75 start
                If String.IsNullOrEmpty(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 OrElse Not struBaseInfo.ツールバージョンID.Substring(0, 12) = "chemSHERPA-C" Then
                    'CE00040
                    Call P_FuncMsgDisp(C_MSGID_CE00040, 0, "")
                    ' The length test runs before Substring, so a short ID cannot throw. For a
                    ' single file a bad tool version ID rejects the import, while in the package
                    ' loops the same test only adds warning CW00005 and marks column 14.
                    Exit Sub
                End If
                '項目3.0 20190506 To Be No.SCM3-75 end
                'CS2-047 2020/09/29 end

                '項目3.0 20190425 To Be No.SCM3-59 start
                '項目3.0 20190613 To Be No.No.SCM3-142 start
                'CS1-065 20201014 start
                '項目3.0 20190130 To Be No.No.150 start
                'CS1-065 20201021 start
                ' 統合情報のバージョンがシステムのバージョンより大きい場合
                If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                    'CE00042
                    Call P_FuncMsgDisp(C_MSGID_CE00042, 0, "")
                    Exit Sub
                End If
                'CS1-065 20201021 end
                '項目3.0 20190130 To Be No.No.150 end
                'CS1-065 20201014 end
                '項目3.0 20190613 To Be No.No.SCM3-142 end
                '項目3.0 20190425 To Be No.SCM3-59 end

                '項目3.0 20190613 To Be No.NO.SCM3-61, SCM3-83 start
                Call subClear()

                ' The sheet is cleared and set to one row only after every check above has passed,
                ' so a rejected file leaves the current sheet untouched. A funcVerChk result of 1
                ' rejects the file. A result of -1 adds warning CW00033 only when the import
                ' status is "1". Any other result passes without a message.
                Call subDataGridView(1)

                '項目3.0 20190507 To Be No.SCM3-72 start
                'CS1-065 20201021 start
                If funcVerChk(drProduct.統合バージョン, strVer) = -1 AndAlso "1".Equals(drProduct.取込XMLステータス) Then
                    'CW00033
                    Call P_SubSetMsg(C_MSGID_CW00033, strFormName, 1.ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                    '項目3.0 20190709 To Be No.No.SCM3-181 start
                    P_SubSetErrorColor(BasicSpread_Sheet, 0, 14, False)
                    '項目3.0 20190709 To Be No.No.SCM3-181 end
                End If
                'CS1-065 20201021 end
                '項目3.0 20190507 To Be No.SCM3-72 end
                '項目3.0 20190613 To Be No.NO.SCM3-61, SCM3-83 end

                '項目3.0 20190430 To Be No.SCM3-40 start
                '項目3.0 20190430 To Be No.SCM3-39 start
                Call subSetPublishFromXML(struPublisherInfo)
                '項目3.0 20190430 To Be No.SCM3-39 end
                '項目3.0 20190507 To Be No.SCM3-82 start
                Call subSetAuthorizerFromXML(struConfirmerInfo)
                '項目3.0 20190507 To Be No.SCM3-82 end
                '項目3.0 20190430 To Be No.SCM3-40 end

                '項目3.0 20190507 To Be No.SCM3-79 start
                Call subSetClientFromXML(struClientInfo)
                '項目3.0 20190507 To Be No.SCM3-79 end

                '項目3.0 20190426 To Be No.SCM3-70 start
                Call subSetProductFromXML(drProduct, 0, True)
                '項目3.0 20190426 To Be No.SCM3-70 end

                '項目3.0 20190830 To Be No.No.SCM3-222 start
                Dim strProductNm As String = BasicSpread_Sheet.Cells(0, 4).Value
                ' The copy is named from the product name in row 0 and the number 1. The source
                ' file is kept in P_strTempPath, and the path of the copy goes into column 15.
                Dim strName As String = P_StrRealTempFileNm(P_StrProductAfterNm(strProductNm), 1)
                'CS2-059 20210518 start
                Dim strTemp = Path.Combine(P_strTempPath, strName)
                'CS2-059 20210518 end
                comFileIo.funcCopyFile(openFileDialogFilePath, strTemp)
                BasicSpread_Sheet.Cells(0, 15).Value = strTemp
                '項目3.0 20190830 To Be No.No.SCM3-222 end
                '取込ファイルが圧縮ファイルの場合、中身数が複数の中はシートに展開し各情報を取得する
            Else
                ' The folder name combines the reference number and the timestamp taken at the
                ' start of the import.
                Dim strDirName As String = P_StrTempFileNm(txt_P_ReferenceNo.Text, strDateTime)
                Dim strFilePath As String = Path.Combine(P_strTempPath, strDirName)
                comFileIo.funcBoolCreateFolder(strFilePath)
                ' Emptied after creation so that files left in a folder of the same name are not
                ' imported.
                comFileIo.funcBoolRemoveAll(strFilePath, False)
                Try
                    ' Any exception while extracting is shown as CE00040, and the folder is
                    ' removed.
                    subUnCompressed(strFilePath, openFileDialogFilePath)
                Catch ex As Exception
                    Call P_FuncMsgDisp(C_MSGID_CE00040, 0, "")
                    '一時フォルダ削除
                    comFileIo.funcBoolRemoveAll(strFilePath, True)
                    Exit Sub
                End Try
                'XMLファイルがない場合
                If comFileIo.funcIntGetFilesCnt(strFilePath) = 0 OrElse Not comFileIo.funcBoolChkExtension(strFilePath, C_IEC) Then
                    'CE00040
                    Call P_FuncMsgDisp(C_MSGID_CE00040, 0, "")
                    ' Reached when the package holds no files or fails the .xml extension check.
                    comFileIo.funcBoolRemoveAll(strFilePath, False)
                    Exit Sub
                End If

                ' The first loop only checks. Every file must pass the product read, the schema
                ' check and the version check before the sheet is cleared, so one bad file rejects
                ' the whole package and the current sheet stays as it was. intCnt counts the rows
                ' written in the second loop.
                Dim intCnt As Integer = 0
                ' Both loops call Directory.GetFiles again, and rows are filled in the order it
                ' returns.
                For Each fileName As String In Directory.GetFiles(strFilePath)
                    '項目3.0 20190613 To Be No.NO.SCM3-84 start
                    '項目3.0 20190426 To Be No.SCM3-70 start
                    'XMLの中の「製品基本情報（group : ProuctBaseInfo）」を取る
                    If Not CommonXMLFileDORTELOR.funcblnGetProductInfo(fileName, drProduct, strErrNo) Then
                        'CE00040,CE00002,CE00003,CE00010,CE00012
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190426 To Be No.SCM3-70 end

                    '項目3.0 20190426 To Be No.SCM3-67 start
                    If "0".Equals(strIniData) AndAlso "1".Equals(drProduct.取込XMLステータス) AndAlso Not CommonXMLFileDORTELOR.funcblnSchemaCheck(fileName) Then
                        'CE00189
                        Call P_FuncMsgDisp(C_MSGID_CE00189, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190426 To Be No.SCM3-67 end

                    '項目3.0 20190425 To Be No.SCM3-59 start
                    '項目3.0 20190613 To Be No.No.SCM3-142 start
                    'CS1-065 20201014 start
                    '項目3.0 20190130 To Be No.No.150 start
                    'CS1-065 20201021 start
                    ' 統合情報のバージョンがシステムのバージョンより大きい場合
                    If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                        'CE00042
                        Call P_FuncMsgDisp(C_MSGID_CE00042, 0, "")
                        Exit Sub
                    End If
                    'CS1-065 20201021 end
                    '項目3.0 20190130 To Be No.No.150 end
                    'CS1-065 20201014 end
                    '項目3.0 20190613 To Be No.No.SCM3-142 end
                    '項目3.0 20190425 To Be No.SCM3-59 end

                Next
                'ファイルのチェック
                For Each fileName As String In Directory.GetFiles(strFilePath)
                    'XMLの中の「製品基本情報（group : ProuctBaseInfo）」を、既定のオブジェクトへ読み込む
                    If Not CommonXMLFileDORTELOR.funcblnGetBaseInfo(fileName, struBaseInfo, strErrNo) Then
                        'CE00040
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        ' From the second file on, a failure here returns with the earlier rows
                        ' already written to the cleared sheet.
                        Exit Sub
                    End If

                    '項目3.0 20190430 To Be No.SCM3-48 start
                    If Not CommonXMLFileDORTELOR.funcblnGetPubAndConInfo(fileName, struPublisherInfo, struConfirmerInfo, strErrNo) Then
                        'CE00040
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190430 To Be No.SCM3-48 end

                    '項目3.0 20190507 To Be No.SCM3-85 start
                    'XMLの中で「お客様情報」を取る
                    If Not CommonXMLFileDORTELOR.funcblnGetClientInfo(fileName, struClientInfo, strErrNo) Then
                        'CE00040
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190507 To Be No.SCM3-85 end

                    '項目3.0 20190426 To Be No.SCM3-70 start
                    'XMLの中の「製品基本情報（group : ProuctBaseInfo）」を取る
                    If Not CommonXMLFileDORTELOR.funcblnGetProductInfo(fileName, drProduct, strErrNo) Then
                        'CE00040
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190426 To Be No.SCM3-70 end

                    If intCnt = 0 Then
                        '項目3.0 20190613 To Be No.NO.SCM3-61, SCM3-83 start
                        Call subClear()
                        '項目3.0 20190613 To Be No.NO.SCM3-61, SCM3-83 end
                        '項目3.0 20190425 To Be No.SCM3-53 start
                        Call subDataGridView(Directory.GetFiles(strFilePath).Count())
                        '項目3.0 20190425 To Be No.SCM3-53 end
                    End If

                    '項目3.0 20190430 To Be No.SCM3-40 start
                    '項目3.0 20190430 To Be No.SCM3-39 start
                    Call subSetPublishFromXML(struPublisherInfo)
                    '項目3.0 20190430 To Be No.SCM3-39 end

                    '項目3.0 20190507 To Be No.SCM3-82 start
                    Call subSetAuthorizerFromXML(struConfirmerInfo)
                    '項目3.0 20190507 To Be No.SCM3-82 end
                    '項目3.0 20190430 To Be No.SCM3-40 end

                    '項目3.0 20190507 To Be No.SCM3-79 start
                    Call subSetClientFromXML(struClientInfo)
                    '項目3.0 20190507 To Be No.SCM3-79 end

                    '項目3.0 20190426 To Be No.SCM3-70 start
                    Call subSetProductFromXML(drProduct, intCnt, True)
                    ' intCnt is raised before the file copy and the warnings, so those steps use
                    ' intCnt - 1 as the row index and intCnt as the 1-based row number in
                    ' messages. For the third file, row 2 is filled and reported as row 3.
                    intCnt = intCnt + 1
                    '項目3.0 20190426 To Be No.SCM3-70 end

                    '項目3.0 20190830 To Be No.No.SCM3-222 start
                    Dim strProductNm As String = BasicSpread_Sheet.Cells(0, 4).Value
                    Dim strName As String = P_StrRealTempFileNm(P_StrProductAfterNm(strProductNm), intCnt)
                    'CS2-059 20210518 start
                    Dim strTemp = Path.Combine(P_strTempPath, strName)
                    'CS2-059 20210518 end
                    comFileIo.funcCopyFile(fileName, strTemp)
                    ' Column 15 of this file's row, which is intCnt - 1.
                    BasicSpread_Sheet.Cells(intCnt - 1, 15).Value = strTemp
                    '項目3.0 20190830 To Be No.No.SCM3-222 end

                    '項目3.0 20190507 To Be No.SCM3-72 start
                    'CS1-065 20201021 start
                    If funcVerChk(drProduct.統合バージョン, strVer) = -1 AndAlso "1".Equals(drProduct.取込XMLステータス) Then
                        'CW00033
                        Call P_SubSetMsg(C_MSGID_CW00033, strFormName, intCnt.ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                        '項目3.0 20190709 To Be No.No.SCM3-181 start
                        P_SubSetErrorColor(BasicSpread_Sheet, intCnt - 1, 14, False)
                        '項目3.0 20190709 To Be No.No.SCM3-181 end
                    End If
                    'CS1-065 20201021 end
                    '項目3.0 20190507 To Be No.SCM3-72 end

                    'CS2-047 2020/09/29 start
                    '項目3.0 20190506 To Be No.SCM3-75 start
                    If IsNothing(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 OrElse Not struBaseInfo.ツールバージョンID.Substring(0, 12) = "chemSHERPA-C" Then
                        'CW00005
                        Call P_SubSetMsg(C_MSGID_CW00005, strFormName, intCnt.ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                        '項目3.0 20190709 To Be No.No.SCM3-181 start
                        P_SubSetErrorColor(BasicSpread_Sheet, intCnt - 1, 14, False)
                        '項目3.0 20190709 To Be No.No.SCM3-181 end
                    End If
                    '項目3.0 20190506 To Be No.SCM3-75 end
                    'CS2-047 2020/09/29 end

                Next

                '一時フォルダ削除
                comFileIo.funcBoolRemoveAll(strFilePath, True)
            End If

            ' 一つ以上のエラーが発生した場合、エラー表を開く
            If dtError.Rows.Count > 0 Then
                'ダイアログ表示
                If IsNothing(cContentsError) Then
                    ' An open error window is closed and replaced, so it lists only the warnings
                    ' from this import.
                    cContentsError = New C_ContentsError()
                Else
                    cContentsError.Close()
                    cContentsError = Nothing
                    cContentsError = New C_ContentsError()
                End If
                'エラー情報をデータに設定
                cContentsError.subSetErrorDt(dtError)
                'ダイアログ表示
                cContentsError.Show()
                cContentsError.BringToFront()
            End If

            '正常終了時には、ステータス行に「CI00007」を表示する
            Call P_FuncMsgDisp(C_MSGID_CI00007, 0, "")
        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString())
            errorContent = ex
            '例外が発生した時の処理
            Call P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            '処理終了
            Call P_SubEnable(Me)
            Common.CommonLog.Loggers.Out().Info("subMemOpenNewSchemeClick(Object, EventArgs) end")
        End Try
    End Sub

#End Region

#Region "メニュー→「システム」→「バージョン情報」"
    ''' <summary>
    ''' A new dialog is made each time. It shows strHardCodingVer, which is kept apart from strVer,
    ''' the value used to check imported files.
    ''' </summary>
    Private Sub subMemVersionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mem_Version.Click
        Try
            Common.CommonLog.Loggers.Out().Info("subMemVersionClick(Object, EventArgs) start")
            '項目3.0 20190613 To Be No.No.SCM3-145 start
            cVersion = New C_Version
            '項目3.0 20190613 To Be No.No.SCM3-145 end

            cVersion.subSetLanguage()
            'CS1-065 20201021 start
            cVersion.P_strVer = strHardCodingVer
            'CS1-065 20201021 end
            cVersion.ShowDialog()
            cVersion.Focus()
            cVersion.Dispose()

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            '例外が発生した時の処理
            Common.CommonUtils.P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            Common.CommonLog.Loggers.Out().Info("subMemVersionClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "メニュー：「システム」 -> 「システム情報」"
    ''' <summary>
    ''' A new modal dialog is made each time.
    ''' </summary>
    Private Sub mem_SystemInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mem_SystemInfo.Click
        Try
            Common.CommonLog.Loggers.Out().Info("mem_SystemInfo_Click(Object, EventArgs) start")
            '項目3.0 20190426 To Be No.SCM3-2 start
            cSystem = New C_System
            cSystem.subSetLanguage()
            cSystem.ShowDialog()
            cSystem.BringToFront()
            cSystem.Dispose()
            '項目3.0 20190426 To Be No.SCM3-2 end
        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            '例外が発生した時の処理
            Common.CommonUtils.P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            Common.CommonLog.Loggers.Out().Info("mem_SystemInfo_Click(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "メニュー：「システム」 -> 「終了」"

    ''' <summary>
    ''' メニュー：「終了」イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMem_End_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mem_End.Click
        Try
            Common.CommonLog.Loggers.Out().Info("subMem_End_Click(Object, EventArgs) start")
            ' Close raises FormClosing, which is handled in CBasicInfoFormClosing and can still be
            ' cancelled there.
            Me.Close()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString())
            errorContent = ex
            '例外が発生した時の処理
            Call P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            Common.CommonLog.Loggers.Out().Info("subMem_End_Click(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "画面閉じるイベント"

    ''' <summary>
    ''' 閉じる時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CBasicInfoFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' When rows have not been exported, CW00028 asks first. Answer 2 cancels the close and
        ' skips subBasicClosing.
        Try
            Common.CommonLog.Loggers.Out().Info("CBasicInfoFormClosing(Object, EventArgs) start")
            Dim intNoDataExportedRowsCnt As Integer = 0
            Dim strIec As String = String.Empty
            intNoDataExportedRowsCnt = funcNoDataExportedRowsCnt(strIec)
            If intNoDataExportedRowsCnt > 0 Then
                If P_FuncMsgDisp(C_MSGID_CW00028, strIec, "", "", 1, "").Equals(2) Then
                    e.Cancel = True
                    Exit Sub
                Else
                    e.Cancel = False
                End If
            Else
                e.Cancel = False
            End If

            ' Runs only when the close goes ahead.
            Call subBasicClosing()

        Catch ex As Exception
            errorContent = ex
            '例外が発生した時の処理
            Call P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
            Common.CommonLog.Loggers.Out().Error(ex.ToString())
        Finally
            Common.CommonLog.Loggers.Out().Info("CBasicInfoFormClosing(Object, EventArgs) end")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Uses the dialog already held in cPublishAuthorizerInfo rather than a new one. The dialog is
    ''' modeless, so the main form is disabled and set as its Owner while it is open.
    ''' </summary>
    Private Sub subMemPublishAuthorizerInfoClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mem_PublishAuthorizerInfo.Click
        Try
            Common.CommonLog.Loggers.Out().Info("subMemPublishAuthorizerInfoClick(Object, EventArgs) start")
            cPublishAuthorizerInfo.subSetLanguage()
            '項目3.0 20190425 To Be No.SCM3-50 start
            Me.Enabled = False
            cPublishAuthorizerInfo.Owner = Me
            ' Country values are set after Show, when the dialog's Load has already run.
            cPublishAuthorizerInfo.Show()

            '項目3.0 20190130 To Be No.No.7 start
            cPublishAuthorizerInfo.P_pul_P_Country.SelectedValue = strPCountry
            'CS1-085 20201028 start
            cPublishAuthorizerInfo.P_pul_A_Country.SelectedValue = strACountry
            'CS1-085 20201028 end
            '項目3.0 20190130 To Be No.No.7 end

            cPublishAuthorizerInfo.Focus()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            '例外が発生した時の処理
            Common.CommonUtils.P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            Common.CommonLog.Loggers.Out().Info("subMemPublishAuthorizerInfoClick(Object, EventArgs) end")
        End Try
    End Sub

    Private Sub subMem_ClientInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mem_ClientInfo.Click
        Try
            Common.CommonLog.Loggers.Out().Info("subMem_ClientInfo_Click(Object, EventArgs) start")
            '項目3.0 20190425 To Be No.SCM3-67 start
            '項目3.0 20190426 To Be No.SCM3-3 start
            cClientInfo.subSetLanguage()
            '項目3.0 20190426 To Be No.SCM3-3 end
            '項目3.0 20190425 To Be No.SCM3-67 end
            '項目3.0 20190425 To Be No.SCM3-66 start
            Me.Enabled = False
            cClientInfo.Owner = Me
            ' The country value is set after Show, when the dialog's Load has already run.
            cClientInfo.Show()
            'CS1-085 20201026 start
            cClientInfo.P_pul_C_Country.SelectedValue = strCCountry
            'CS1-085 20201026 end
            cClientInfo.Focus()
            '項目3.0 20190425 To Be No.SCM3-66 end

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            '例外が発生した時の処理
            Common.CommonUtils.P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            Common.CommonLog.Loggers.Out().Info("subMem_ClientInfo_Click(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Appends the chosen file or package contents after the last row that has a product name,
    ''' instead of replacing the sheet.
    ''' </summary>
    Private Sub subMem_AddNewScheme_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mem_AddNewScheme.Click
        Try
            Common.CommonLog.Loggers.Out().Info("subMem_AddNewScheme_Click(Object, EventArgs) start")
            '処理開始
            Call P_SubDisable(Me)
            Dim intProductLastRowIndex As Integer = 0
            ' Scans up from the bottom for the last row with a product name in column 4. If no row
            ' has one, the loop runs out and leaves the index at -1, so new data starts at row 0
            ' and messages report it as row 1.
            For intProductLastRowIndex = BasicSpread_Sheet.RowCount - 1 To 0 Step -1
                If Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(intProductLastRowIndex, 4).Value) Then
                    Exit For
                End If
            Next

            ' The folder name holds only today's date, so every add on the same day uses the same
            ' folder. It is created and emptied before the file is chosen.
            Dim dirName As String = P_strFunctionIdIAA01 & C_LINE & "Temp" & C_LINE & Now.Date.ToString(C_DATE_FORMAT)
            Dim tempDirName As String = Path.Combine(P_strTempPath, dirName)
            comFileIo.funcBoolCreateFolder(tempDirName)
            comFileIo.funcBoolRemoveAll(tempDirName, False)

            Dim openFileDialogFilePath As String = String.Empty
            openFileDialogFilePath = CommonFileIo.funcStrOpenDialog(C_OPEN_PATH, String.Empty, C_IEC_SHICI)
            'ファイルパスがない場合、Exit Sub
            If String.IsNullOrEmpty(openFileDialogFilePath) Then
                Exit Sub
            End If

            Dim dtProduct As CommonDataSet.C_ProductDataTableDataTable = New CommonDataSet.C_ProductDataTableDataTable
            Dim drProduct As CommonDataSet.C_ProductDataTableRow = dtProduct.NewC_ProductDataTableRow()
            '項目3.0 20190531 To Be No.SCM3-41 start
            Dim cds As CommonDataSet = New CommonDataSet()
            Dim dtError As DataTable = cds.ErrorDataTable
            '項目3.0 20190531 To Be No.SCM3-41 end
            Dim struBaseInfo As CommonXMLFileDORTELOR.struBaseInfo = New CommonXMLFileDORTELOR.struBaseInfo

            Dim strErrNo As String = String.Empty
            '選択ファイル形式は.XMLファイルの場合
            If String.Compare(Path.GetExtension(openFileDialogFilePath), C_IEC, True) = 0 Then
                '項目3.0 20190613 To Be No.NO.SCM3-84 start
                If Not CommonXMLFileDORTELOR.funcblnGetBaseInfo(openFileDialogFilePath, struBaseInfo, strErrNo) Then
                    'CE00040
                    If C_MSGID_CE00159.Equals(strErrNo) Then
                        strErrNo = C_MSGID_CE00040
                    End If
                    Call P_FuncMsgDisp(strErrNo, 0, "")
                    Exit Sub
                End If
                '項目3.0 20190613 To Be No.NO.SCM3-84 end

                'エラー処理 
                If intProductLastRowIndex + 1 >= BasicSpread_Sheet.RowCount Then
                    'シート行追加処理
                    Call subAddBasicSpreadRow(1)
                End If

                '項目3.0 20190426 To Be No.SCM3-70 start
                If Not CommonXMLFileDORTELOR.funcblnGetProductInfo(openFileDialogFilePath, drProduct, strErrNo) Then
                    Call P_FuncMsgDisp(strErrNo, 0, "")
                    Exit Sub
                End If
                '項目3.0 20190426 To Be No.SCM3-70 end


                '項目3.0 20190426 To Be No.SCM3-67 start
                If "0".Equals(strIniData) AndAlso "1".Equals(drProduct.取込XMLステータス) AndAlso Not CommonXMLFileDORTELOR.funcblnSchemaCheck(openFileDialogFilePath) Then
                    'CE00189
                    Call P_FuncMsgDisp(C_MSGID_CE00189, 0, "")
                    Exit Sub
                End If
                '項目3.0 20190426 To Be No.SCM3-67 end

                ' 統合情報のバージョンがシステムのバージョンより大きい場合
                If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                    'CE00042
                    Call P_FuncMsgDisp(C_MSGID_CE00042, 0, "")
                    Exit Sub
                End If

                '項目3.0 20190426 To Be No.SCM3-70 start
                Call subSetProductFromXML(drProduct, intProductLastRowIndex + 1, True)
                '項目3.0 20190426 To Be No.SCM3-70 end

                '項目3.0 20190830 To Be No.No.SCM3-222 start
                Dim strProductNm As String = BasicSpread_Sheet.Cells(0, 4).Value
                ' As in the package loop, the copy is named from the product name in row 0, not
                ' from the appended row, and numbered with the appended row's 1-based number.
                Dim strName As String = P_StrRealTempFileNm(P_StrProductAfterNm(strProductNm), intProductLastRowIndex + 2)
                'CS2-059 20210518 start
                Dim strTemp = Path.Combine(P_strTempPath, strName)
                'CS2-059 20210518 end
                comFileIo.funcCopyFile(openFileDialogFilePath, strTemp)
                BasicSpread_Sheet.Cells(intProductLastRowIndex + 1, 15).Value = strTemp
                '項目3.0 20190830 To Be No.No.SCM3-222 end

                '項目3.0 20190425 To Be No.SCM3-59 start
                '項目3.0 20190613 To Be No.No.SCM3-142 start
                'CS1-065 20201014 start
                '項目3.0 20190130 To Be No.No.150 start
                'CS1-065 20201021 start
                ' CW00033 is added for any -1 result, without the import-status test used in
                ' subMemOpenNewSchemeClick. intProductLastRowIndex + 2 is the 1-based number of
                ' the appended row: with the last data at index 4, row 5 is filled and reported
                ' as row 6.
                If funcVerChk(drProduct.統合バージョン, strVer) = -1 Then
                    'CW00033
                    Call P_SubSetMsg(C_MSGID_CW00033, strFormName, (intProductLastRowIndex + 2).ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                    '項目3.0 20190709 To Be No.No.SCM3-181 start
                    P_SubSetErrorColor(BasicSpread_Sheet, intProductLastRowIndex + 1, 14, False)
                    '項目3.0 20190709 To Be No.No.SCM3-181 end
                End If
                '項目3.0 20190130 To Be No.No.150 end
                'CS1-065 20201014 end
                '項目3.0 20190613 To Be No.No.SCM3-142 end
                '項目3.0 20190425 To Be No.SCM3-59 end


                '項目3.0 20190506 To Be No.SCM3-75 start
                '項目3.0 20190507 To Be No.SCM3-89 start
                If IsNothing(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 OrElse Not struBaseInfo.ツールバージョンID.Substring(0, 12) = "chemSHERPA-C" Then
                    'CW00005
                    Call P_SubSetMsg(C_MSGID_CW00005, strFormName, (intProductLastRowIndex + 2).ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                    '項目3.0 20190709 To Be No.No.SCM3-181 start
                    P_SubSetErrorColor(BasicSpread_Sheet, intProductLastRowIndex + 1, 14, False)
                    '項目3.0 20190709 To Be No.No.SCM3-181 end
                End If
                '項目3.0 20190507 To Be No.SCM3-89 end
                '項目3.0 20190506 To Be No.SCM3-75 end
            Else

                '項目3.0 20190603 To Be No.No.SCM3-196 start
                Dim unZipdate As String = P_strFunctionIdIAA01 & C_LINE & "Temp" & C_LINE & Now.Date.ToString(C_DATE_FORMAT) & Path.GetExtension(openFileDialogFilePath)
                comFileIo.funcCopyFile(openFileDialogFilePath, tempDirName & unZipdate)
                Try
                    subUnCompressed(tempDirName, openFileDialogFilePath)
                Catch ex As Exception
                    Call P_FuncMsgDisp(C_MSGID_CE00040, 0, "")
                    '一時フォルダ削除
                    comFileIo.funcBoolRemoveAll(tempDirName, True)
                    Exit Sub
                End Try
                '項目3.0 20190603 To Be No.No.SCM3-196 end


                'XMLファイルがない場合
                If comFileIo.funcIntGetFilesCnt(tempDirName) = 0 OrElse Not comFileIo.funcBoolChkExtension(tempDirName, C_IEC) Then
                    'CE00040
                    Call P_FuncMsgDisp(C_MSGID_CE00040, 0, "")
                    '一時フォルダ削除
                    comFileIo.funcBoolRemoveAll(tempDirName, True)
                    Exit Sub
                End If

                '項目3.0 20190605 To Be No.No.SCM3-167 STR
                '選択.zipファイルの中のファイル数が上限を超える場合
                If (intProductLastRowIndex + comFileIo.funcIntGetFilesCnt(tempDirName)) > 99 Then
                    'エラーメッセージ（CE00190）を表示する
                    Call P_FuncMsgDisp(C_MSGID_CE00190, 0, "")
                    '一時フォルダ削除
                    comFileIo.funcBoolRemoveAll(tempDirName, True)
                    ' The limit allows at most 100 rows in all. L is the last used row index, so
                    ' the sheet would hold L + 1 + n rows. With 95 rows in use (L = 94), 5 files
                    ' give 99 and pass, filling 100 rows, while 6 files give 100 and are rejected.
                    ' With an empty sheet L is -1, so up to 100 files pass.
                    Exit Sub
                End If


                ' Rows are appended from the first row after the last data row.
                Dim intCnt As Integer = intProductLastRowIndex + 1
                ' This pass only checks, and nothing is written until every file passes. After it,
                ' rows are added only for files that do not fit in the empty rows below the data.
                ' For example, 10 rows with the last data at index 3 leave 6 empty, so 8 files add
                ' 2 rows.
                For Each fileName As String In Directory.GetFiles(tempDirName)
                    '項目3.0 20190426 To Be No.SCM3-70 start
                    'XMLの中の「製品基本情報（group : ProuctBaseInfo）」を取る
                    If Not CommonXMLFileDORTELOR.funcblnGetProductInfo(fileName, drProduct, strErrNo) Then
                        'CE00040,CE00002,CE00003,CE00010,CE00012
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190426 To Be No.SCM3-70 end


                    '項目3.0 20190426 To Be No.SCM3-67 start
                    If "0".Equals(strIniData) AndAlso "1".Equals(drProduct.取込XMLステータス) AndAlso Not CommonXMLFileDORTELOR.funcblnSchemaCheck(fileName) Then
                        'CE00189
                        Call P_FuncMsgDisp(C_MSGID_CE00189, 0, "")
                        Exit Sub
                    End If
                    '項目3.0 20190426 To Be No.SCM3-67 end
                    '項目3.0 20190605 To Be No.No.SCM3-167 END

                    '項目3.0 20190425 To Be No.SCM3-60 start
                    '項目3.0 20190613 To Be No.No.SCM3-142 start
                    'CS1-065 20201014 start
                    '項目3.0 20190130 To Be No.No.150 start
                    'CS1-065 20201021 start
                    ' 統合情報のバージョンがシステムのバージョンより大きい場合
                    If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                        'CE00042
                        Call P_FuncMsgDisp(C_MSGID_CE00042, 0, "")
                        Exit Sub
                    End If
                    'CS1-065 20201021 end
                    '項目3.0 20190130 To Be No.No.150 end
                    'CS1-065 20201014 end
                    '項目3.0 20190613 To Be No.No.SCM3-142 end
                    '項目3.0 20190425 To Be No.SCM3-60 end
                Next
                '項目3.0 20190531 To Be No.SCM3-45 start

                '空き行数（最終データ行より後の行数）
                Dim intSheetCnt As Integer = BasicSpread_Sheet.RowCount - (intProductLastRowIndex + 1)

                '追加が必要な行数
                Dim intFileCnt As Integer = Directory.GetFiles(tempDirName).Count - intSheetCnt

                '項目3.0 20190613 To Be No.NO.No.Ver3_0_20190613_given_form_in_TeamViewer_03 start
                If intFileCnt > 0 Then
                    'シート行追加処理
                    Call subAddBasicSpreadRow(intFileCnt)
                End If
                '項目3.0 20190613 To Be No.NO.No.Ver3_0_20190613_given_form_in_TeamViewer_03 end


                'ファイルごとにデータをスプレッドシートに設定する
                For Each fileName As String In Directory.GetFiles(tempDirName)

                    '項目3.0 20190613 To Be No.NO.SCM3-84 start
                    If Not CommonXMLFileDORTELOR.funcblnGetBaseInfo(fileName, struBaseInfo, strErrNo) Then
                        'CE00040,CE00010
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        ' A failure here returns with the earlier files of this package already
                        ' written to the sheet.
                        Exit Sub
                    End If
                    '項目3.0 20190613 To Be No.NO.SCM3-84 end

                    '項目3.0 20190426 To Be No.SCM3-70 start
                    If Not CommonXMLFileDORTELOR.funcblnGetProductInfo(fileName, drProduct, strErrNo) Then
                        'CE00040,CE00002,CE00003,CE00010,CE00012
                        Call P_FuncMsgDisp(strErrNo, 0, "")
                        Exit Sub
                    End If
                    ' intCnt is the row being filled. After the increment, the lines below use
                    ' intCnt - 1 as the row and intCnt as the 1-based number in messages.
                    Call subSetProductFromXML(drProduct, intCnt, True)
                    '項目3.0 20190426 To Be No.SCM3-70 end
                    intCnt = intCnt + 1

                    '項目3.0 20190830 To Be No.No.SCM3-222 start
                    Dim strProductNm As String = BasicSpread_Sheet.Cells(0, 4).Value
                    ' The name always comes from the row 0 product name. Only intCnt differs
                    ' between the copies.
                    Dim strName As String = P_StrRealTempFileNm(P_StrProductAfterNm(strProductNm), intCnt)
                    'CS2-059 20210518 start
                    Dim strTemp = Path.Combine(P_strTempPath, strName)
                    'CS2-059 20210518 end
                    comFileIo.funcCopyFile(fileName, strTemp)
                    BasicSpread_Sheet.Cells(intCnt - 1, 15).Value = strTemp
                    '項目3.0 20190830 To Be No.No.SCM3-222 end

                    '項目3.0 20190507 To Be No.SCM3-72 start
                    'CS1-065 20201021 start
                    If funcVerChk(drProduct.統合バージョン, strVer) = -1 Then
                        'CW00033
                        Call P_SubSetMsg(C_MSGID_CW00033, strFormName, intCnt.ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                        '項目3.0 20190709 To Be No.No.SCM3-181 start
                        P_SubSetErrorColor(BasicSpread_Sheet, intCnt - 1, 14, False)
                        '項目3.0 20190709 To Be No.No.SCM3-181 end
                    End If
                    'CS1-065 20201021 end
                    '項目3.0 20190507 To Be No.SCM3-72 end

                    '項目3.0 20190507 To Be No.SCM3-89 start
                    If IsNothing(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 OrElse Not struBaseInfo.ツールバージョンID.Substring(0, 12) = "chemSHERPA-C" Then
                        'CW00005
                        Call P_SubSetMsg(C_MSGID_CW00005, strFormName, intCnt.ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 14).Value, dtError)
                        '項目3.0 20190709 To Be No.No.SCM3-181 start
                        P_SubSetErrorColor(BasicSpread_Sheet, intCnt - 1, 14, False)
                        '項目3.0 20190709 To Be No.No.SCM3-181 end
                    End If
                    '項目3.0 20190507 To Be No.SCM3-89 end
                Next


                '一時フォルダ削除
                comFileIo.funcBoolRemoveAll(tempDirName, True)
            End If

            ' 一つ以上のエラーが発生した場合、エラー表を開く
            If dtError.Rows.Count > 0 Then
                'ダイアログ表示
                '項目3.0 20190426 To Be No.SCM3-110 start
                If IsNothing(cContentsError) Then
                    cContentsError = New C_ContentsError()
                Else
                    cContentsError.Close()
                    cContentsError = Nothing
                    cContentsError = New C_ContentsError()
                End If
                '項目3.0 20190426 To Be No.SCM3-110 end
                'エラー情報をデータに設定
                cContentsError.subSetErrorDt(dtError)

                'ダイアログ表示
                cContentsError.Show()
                cContentsError.BringToFront()
            End If

            '正常終了時には、ステータス行に「CI00007」を表示する

            Call P_FuncMsgDisp(C_MSGID_CI00007, 0, "")
        Catch ex As Exception
            '例外が発生した時の処理
            Common.CommonLog.Loggers.Out().Error(ex.ToString())
            errorContent = ex
            Call P_FuncMsgDisp(C_MSGID_CE00159, 0, "")
        Finally
            '処理終了
            Call P_SubEnable(Me)
            Common.CommonLog.Loggers.Out().Info("subMem_AddNewScheme_Click(Object, EventArgs) end")
        End Try
    End Sub
End Class
