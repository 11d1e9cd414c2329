' Approval dialog owned by a C_BasicInfo form: on approval it turns each row ticked in the owner's
' spread sheet into an XML file, packs those files into one .shci archive and can also write an
' Excel archive beside it. Nearly all data is read through CType(MyBase.Owner, C_BasicInfo), so
' the dialog only works when shown with a C_BasicInfo as its Owner. One timestamp taken at the
' click names the temp work folder, the archive and every XML file, and is also handed to
' DORTELOR01Print. Rows are handled in sheet order and their status cells in the owner are
' rewritten as each succeeds; the first failing step stops the run. Load applies translated texts
' and fonts, and Cancel only closes.
Imports System.IO
Imports System.IO.Compression

Imports Common
Imports Common.CommonUtils
Imports Common.CommonFileIo
Imports Common.CommonXMLFileDORTELOR
Imports DORTELOR.C_BasicInfo

Public Class C_RecognitionChk
    ''' <summary>
    ''' Column indexes into the owner's BasicSpread_Sheet, so their order must match that sheet's
    ''' columns. No = -1 makes the first real column zero: DtlSelected is 0, P_ProductNo 4,
    ''' OutputSituation 12, filePath 15, Get_Sts_ID 18 and TakingXML_Sts_ID 19.
    ''' </summary>
    Private Enum enmSpreadColIndex As Integer
        ''' <summary>No</summary>
        No = -1
        ''' <summary>明細選択</summary>
        DtlSelected
        ''' <summary>短期記憶化学物質名称</summary>
        C_ProductName
        ''' <summary>短期記憶化学物質管理番号</summary>
        C_ProductNo
        ''' <summary>スキーム化学物質名称</summary>
        P_ProductName
        ''' <summary>スキーム化学物質管理番号</summary>
        P_ProductNo
        ''' <summary>製造販売事業者名称</summary>
        MakerName
        ''' <summary>製品系列名</summary>
        SeriesName
        ''' <summary>スキーム初版発行日</summary>
        P_PublishDate
        ''' <summary>スキーム改訂発行日</summary>
        P_ChangeDate
        ''' <summary>改訂履歴</summary>
        AmendmentHistry
        ''' <summary>含有届出物質</summary>
        DeclarationSubstanceM
        ''' <summary>成分情報</summary>
        IngredientInfo
        ''' <summary>出力状況</summary>
        OutputSituation
        ''' <summary>取込状況</summary>
        TakingXML_Sts
        ''' <summary>統合バージョン</summary>
        IntegrationVer
        ''' <summary>FilePath</summary>
        filePath
        ''' <summary>承認日</summary>
        I_DecisionTime
        ''' <summary>成分情報ID</summary>
        IngredientID
        ''' <summary>取込状態ID</summary>
        Get_Sts_ID
        ''' <summary>XML取込状況ID</summary>
        TakingXML_Sts_ID
        ''' <summary>台帳フラグ</summary>
        TaiFlag
    End Enum

    ''' <summary>STATUS_OUTPUT </summary>
    Private Const C_STATUS_OUTPUT As String = "5"
    ''' <summary>STATUS_XML_1</summary>
    Private Const C_STATUS_XML_1 As String = "1"
    ''' <summary>SHICI</summary>
    Private Const C_SHICI As String = ".shci"
    ''' <summary>C_SHICI_DOUBLE</summary>
    Private Const C_SHICI_DOUBLE As String = "*.shci|*.shci"
    ''' <summary>IEC</summary>
    Private Const C_IEC As String = ".xml"
    ''' <summary>DATE_FORMAT</summary>
    Private Const C_DATE_FORMAT As String = "yyyyMMddHHmmss"
    ''' <summary>LIST</summary>
    Private Const C_LIST As String = "List"
    ''' <summary>NO_FORMAT</summary>
    Private Const C_NO_FORMAT As String = "000"
    ''' <summary>LINE</summary>
    Private Const C_LINE As String = "_"
    ''' <summary>EXCEL</summary>
    Private Const C_EXCEL As String = "EXCEL"
    ''' <summary>SHCI</summary>
    Private Const C_SHCI As String = ".shci"
    ''' <summary>ZIP</summary>
    Private Const C_ZIP As String = ".zip"

    '公開プロパティ
    Public Property P_lbl_Authorizer_Name_E As String
        Get
            ' Both properties read and write the label text directly and keep no value of their
            ' own.
            Return lbl_Authorizer_Name_E.Text
        End Get
        Set(ByVal value As String)
            lbl_Authorizer_Name_E.Text = value
        End Set
    End Property
    Public Property P_lbl_Authorizer_Name_L As String
        Get
            Return lbl_Authorizer_Name_L.Text
        End Get
        Set(ByVal value As String)
            lbl_Authorizer_Name_L.Text = value
        End Set
    End Property

    '言語制御クラス
    Private comLanguage As CommonLanguageManager
    Private cBasicInfo As C_BasicInfo
    ''' <summary>
    ''' Used for the temp work folder and file copies; the save dialog call goes through the type
    ''' name instead.
    ''' </summary>
    Private comFileIo As New Common.CommonFileIo()

#Region "subLoad"
    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>フォームロード時に処理を行います。</remarks>
    Private Sub A_RecognitionChk_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A failure in subSetLanguage is rethrown to here, logged, and reported as message
        ' CE00159, so the form still opens with untranslated texts.
        CommonLog.Loggers.Out().Info("subLoad() start")
        Try
            'フォームボーダースタイル
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            '最大化ボタンを非表示にする
            Me.MaximizeBox = False

            '現在の言語情報をセット
            subSetLanguage()
        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("subLoad() end")
        End Try
    End Sub
#End Region

#Region "subBtnOutputClick"
    ''' <summary>
    ''' 承認ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>承認ボタン押下時、エクセル個別出力、XML出力処理後、画面を閉じます。</remarks>
    Private Sub subBtnOutputClick(sender As Object, e As EventArgs) Handles btn_Output.Click
        Try
            CommonLog.Loggers.Out().Info("subBtnOutputClick(Object, EventArgs) start")

            ' Approval flow: build the work folder, ask for the archive path, optionally write
            ' Excel, write and fill one XML per ticked row into the work folder, then compress it
            ' into the chosen file and close.
            Dim P_strWorkFolder As String
            Dim P_strAppendDateTime As String = String.Empty
            Dim P_strPublication As New CommonXMLFileDORTELOR.struPublisherInfo()
            '発行者情報を取得
            CType(MyBase.Owner, C_BasicInfo).subSetPublishXML(P_strPublication)
            ' Taken once so the work folder, archive name, XML names and Excel output all share
            ' the same 14-digit yyyyMMddHHmmss stamp.
            P_strAppendDateTime = DateAndTime.Now.ToString(C_DATE_FORMAT)
            Dim P_strZipName As String
            Dim P_strZipPath As String
            Dim P_strWorkZipFolderPath As String
            ''ZipのFolderName
            P_strZipName = P_strFunctionIdIAA01 + "_" + P_strPublication.整理番号 + "_" + P_strAppendDateTime

            'Temp\TP1OXXXXXXXX_YYYYMMDDhhmmss
            P_strWorkFolder = P_strFunctionIdIAA01 + C_LINE + P_strPublication.整理番号 + C_LINE + P_strAppendDateTime

            ' The folder is created under the temp path and emptied before any row is written, so
            ' the archive holds only this run's files.
            P_strWorkZipFolderPath = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, P_strWorkFolder)
            comFileIo.funcBoolCreateFolder(P_strWorkZipFolderPath)
            comFileIo.funcBoolRemoveAll(P_strWorkZipFolderPath, False)
            ''ZipのfilePath
            P_strZipPath = CommonFileIo.funcStrSaveDialog(ComCConstDORTELOR.C_SAVE_PATH,
                                                          P_strZipName + C_SHICI,
                                                          String.Empty,
                                                          C_SHICI_DOUBLE)
            ' An empty path (no file chosen) skips all output and leaves the dialog open; the work
            ' folder already created stays in place.
            If Not String.IsNullOrEmpty(P_strZipPath) Then

                ' Excel output runs before any XML work. For a chosen path dir\abc.shci it writes
                ' dir\abc_EXCEL.zip.
                If chkExcel.Checked = True Then
                    'エクセル出力
                    Dim P_strExcelFilePath As String
                    'エクセルzip
                    '短期記憶_EXCEL.zip
                    P_strExcelFilePath = System.IO.Path.Combine(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_strZipPath),
                                                                    System.IO.Path.GetFileNameWithoutExtension(P_strZipPath)) + "_EXCEL" + C_ZIP)
                    ' Set before subExcelOutput so the print module works with this run's
                    ' timestamp.
                    DORTELOR01Print.NowTime = P_strAppendDateTime
                    subExcelOutput(P_strExcelFilePath)
                End If

                Dim baseInfoStrct As New CommonXMLFileDORTELOR.struBaseInfo
                Dim confirmerInfoStrct As New CommonXMLFileDORTELOR.struConfirmerInfo
                CType(MyBase.Owner, C_BasicInfo).subSetAuthorizerXML(confirmerInfoStrct)
                Dim clientInfo As New CommonXMLFileDORTELOR.struClientInfo
                CType(MyBase.Owner, C_BasicInfo).subSetClientXML(clientInfo)
                Dim productInfoStrct As CommonDataSet.C_ProductDataTableDataTable
                Dim productInfoRow As CommonDataSet.C_ProductDataTableRow
                Dim strErrorMsg As String = String.Empty
                Dim strDBFolder As String
                Dim P_chkXMLValidation As String

                ' Starts empty; the schema check further down runs only when the INI value is
                ' exactly "0", so any other value, or an empty one, skips it.
                P_chkXMLValidation = String.Empty
                '設定ファイルChemical.INI
                strDBFolder = P_strIecArticleHomePath + "Chemical.INI"

                ' The file name is appended to P_strIecArticleHomePath directly, with no separator
                ' inserted between them.
                P_FuncIniGetIniValue("XMLValidationChk", "XMLValidationChk", strDBFolder, P_chkXMLValidation)
                For intI As Integer = 0 To CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.RowCount - 1
                    Dim strWorkPath As String
                    Dim strFileNm As String
                    Dim strProductNo As String
                    ' Only rows whose selection cell converts to True are processed; the rest are
                    ' left untouched.
                    If CBool(CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.DtlSelected).Value) Then

                        strWorkPath = CType(CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.filePath).Value, String)
                        strProductNo = CType(CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.P_ProductNo).Value, String)
                        ' Name pattern is function id, timestamp, the converted product number and
                        ' the one-based row number padded to three digits. Row index 4 gives
                        ' "005"; index 1000 gives "1001", since "000" only sets a minimum width.
                        strFileNm = P_strFunctionIdIAA01 + C_LINE + P_strAppendDateTime + "_" + CommonUtils.P_StrProductAfterNm(strProductNo) + "_" + (intI + 1).ToString(C_NO_FORMAT) + C_IEC

                        productInfoStrct = New CommonDataSet.C_ProductDataTableDataTable()
                        productInfoRow = productInfoStrct.NewC_ProductDataTableRow()

                        '承認対象に選択された行の取込状況を上書き
                        CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.TakingXML_Sts_ID).Value = C_STATUS_XML_1
                        '取り込んだ、管理データを基準とした、それぞれの情報をセットする
                        CType(MyBase.Owner, C_BasicInfo).subSetProductXML(productInfoRow, intI)

                        ' An empty filePath marks a row with no existing XML. A new file is
                        ' created in the temp path, its path stored back into the row, and full
                        ' content written; rows that already have a file skip this and are updated
                        ' in place.
                        If String.IsNullOrEmpty(strWorkPath) Then
                            '新規の場合IECファイル書込み

                            strWorkPath = Path.Combine(ComCConstDORTELOR.P_strTempPath, strFileNm)
                            ' If a file with this name already exists it is reused, and the row's
                            ' filePath cell is not updated.
                            If Not comFileIo.funcBoolExistsFile(strWorkPath) Then
                                File.Create(strWorkPath).Close()
                                '空の管理データを取り込んで、ファイルパスを更新する
                                CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.filePath).Value = strWorkPath
                            End If
                            If Not CommonXMLFileDORTELOR.funcblnWriteXml(strWorkPath, baseInfoStrct, clientInfo, confirmerInfoStrct, P_strPublication, productInfoRow, Nothing, strErrorMsg) Then
                                '例外の場合メッセージ出す
                                P_FuncMsgDisp(strErrorMsg)
                                ' Every Exit Sub in the loop still runs Finally, but skips
                                ' compression and work folder removal, leaves the dialog open, and
                                ' keeps status changes already made to earlier rows.
                                Exit Sub
                            End If
                        End If

                        ' The four updates below run for new and existing files alike, each
                        ' rewriting one section of the file at strWorkPath; the first one that
                        ' fails shows its message and ends the run.
                        If Not CommonXMLFileDORTELOR.funcblnSetBaseInfo(strWorkPath, strErrorMsg) Then
                            '例外の場合メッセージ出す
                            P_FuncMsgDisp(strErrorMsg)
                            Exit Sub
                        End If

                        If Not CommonXMLFileDORTELOR.funcblnSetConfirmerInfo(strWorkPath, P_strPublication, confirmerInfoStrct, strErrorMsg) Then
                            P_FuncMsgDisp(strErrorMsg)
                            Exit Sub
                        End If

                        If Not CommonXMLFileDORTELOR.funcblnSetClientInfo(strWorkPath, baseInfoStrct, clientInfo, P_strPublication, strErrorMsg) Then
                            '例外の場合メッセージ出す
                            P_FuncMsgDisp(strErrorMsg)
                            Exit Sub
                        End If
                        If Not CommonXMLFileDORTELOR.funcblnSetProductInfo(strWorkPath, productInfoRow, strErrorMsg) Then
                            '例外の場合メッセージ出す
                            P_FuncMsgDisp(strErrorMsg)
                            Exit Sub
                        End If

                        'ZipファイルのFolder下にファイルをコピー
                        comFileIo.funcCopyFile(strWorkPath, System.IO.Path.Combine(P_strWorkZipFolderPath, strFileNm))

                        'XMLチェック
                        If "0".Equals(P_chkXMLValidation) Then
                            '整合性チェック有り
                            If Not CommonXMLFileDORTELOR.funcblnSchemaCheck(strWorkPath) Then
                                'チェックNGの場合
                                P_FuncMsgDisp("CE00040")
                                Exit Sub
                            End If
                        End If
                        '出力状況を「完了（承認済）」に、取込状態を「5」にする
                        CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.OutputSituation).Value = CType(MyBase.Owner, C_BasicInfo).funcOutputInfo(C_STATUS_OUTPUT)
                        CType(MyBase.Owner, C_BasicInfo).BasicSpread_Sheet.Cells(intI, enmSpreadColIndex.Get_Sts_ID).Value = C_STATUS_OUTPUT
                    End If
                Next

                ' Compresses the whole work folder into the file chosen in the dialog, despite the
                ' .shci extension.
                CommonCompressFiles.subCompressed(P_strWorkZipFolderPath, P_strZipPath)

                comFileIo.funcBoolRemoveAll(P_strWorkZipFolderPath, True)
                ' The completion message CI00007 is shown here only when Excel was not requested.
                If chkExcel.Checked = False Then
                    P_FuncMsgDisp("CI00007")
                End If
                ' Closing happens only after a full successful run; any exception instead shows
                ' CE00159 and keeps the dialog open.
                Me.Close()
            End If
        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("subBtnOutputClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "subBtnCancelClick"
    ''' <summary>
    ''' キャンセルボタン押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>キャンセルボタン押下時に処理を行います。</remarks>
    Private Sub subBtnCancelClick(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Try
            CommonLog.Loggers.Out().Info("subBtnCancelClick(Object, EventArgs) start")

            '画面を閉じます
            Me.Close()

        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("CE00159")
        Finally
            CommonLog.Loggers.Out().Info("subBtnCancelClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "言語処理 subSetLanguage()"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out().Info("subSetLanguage() start")
        Try
            ' A fresh language manager is built on each call and kept in comLanguage.
            comLanguage = New Common.CommonLanguageManager()
            '共通のFormTextm、FormControlLanguageを実行
            comLanguage.subTranslateForm(Me)
            Dim P_strFormName As String = Me.Name

            'フォームに依存する名称（テキスト）をコントロールに格納する
            MyBase.Text = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_Title1", "")
            Dim P_strNoBlame_Info_1 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_1", "")
            Dim P_strNoBlame_Info_2 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_2", "")
            Dim P_strNoBlame_Info_3 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_3", "")
            Dim P_strNoBlame_Info_4 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_4", "")
            Dim P_strNoBlame_Info_5 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_5", "")
            Dim P_strNoBlame_Info_6 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_6", "")
            Dim P_strNoBlame_Info_7 As String = comLanguage.funcstrTranslatestr(P_strFormName, "lbl_NoBlame_Info_7", "")
            ' Parts 1 and 2 are each followed by a blank line, then parts 7, 4 and 5 follow on
            ' single lines; parts 3 and 6 do not appear in the label.
            lbl_NoBlame_Info.Text = P_strNoBlame_Info_1 & Environment.NewLine & Environment.NewLine &
                                    P_strNoBlame_Info_2 & Environment.NewLine & Environment.NewLine &
                                    P_strNoBlame_Info_7 & Environment.NewLine &
                                    P_strNoBlame_Info_4 & Environment.NewLine &
                                    P_strNoBlame_Info_5

            'フォントの変換
            P_SubSetControlFont(Me)

        Catch ex As Exception
            '例外が発生した時の処理
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

#Region "subExcelOutput"
    ''' <summary>
    ''' Excel出力
    ''' </summary>
    ''' <param name="strFilePath">Excel出力パス</param>
    ''' <remarks>Excel出力</remarks>
    Public Sub subExcelOutput(strFilePath As String)

        CommonLog.Loggers.Out().Info("subSetLanguage() start")

        Try
            ' The dataset's four tables are filled through C_BasicInfo members before the workbook
            ' is written, so DORTELOR01Print receives one complete dataset.
            Dim ds As New CommonDataSet

            C_BasicInfo.subSetBasicInfo(ds.C_BasicInfoDTB)
            C_BasicInfo.subSetProduct(ds.C_ProductInfoDTB)
            C_BasicInfo.subSetPublishAuthorizer(ds.C_PublishAuthorizerDTB)
            C_BasicInfo.subSetKanriTaio(ds.C_KanriTaioDTB)

            ' Writes to the path built by the approval handler, the _EXCEL.zip file next to the
            ' chosen archive.
            Call DORTELOR01Print.subExcelOutput(ds, strFilePath)

        Catch ex As Exception
            '例外が発生した時の処理
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub
#End Region
End Class
