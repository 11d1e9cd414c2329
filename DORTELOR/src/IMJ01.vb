' Turns a prepared CommonDataSet into one Excel workbook per product row, each built from a
' template, and then either zips the workbooks to a file the user picks or zips them, unpacks the
' zip into a new temp folder and opens that folder. The caller must pass in the template folder,
' template name, output folder, default file name and dataset through the setter subs, and set the
' shared NowTime, before a button is pressed. The Open handler and subSave run the same steps for
' each row. They build small one-column product and substance tables, look up the product's
' ingredients, and have subSetIngredientInfo add regulation types from the SQLite substance
' master. They then fill fixed anchor cells through CommonExcel. The Load handler must run before
' Open, because it fills the translated status texts that Open compares against, while subSave
' translates them itself.
Imports System.IO
Imports Common
Imports GrapeCity.Win.PluginInputMan

Public Class IMJ01
    ''' <summary>
    ''' Shared by every instance: the timestamp text set through NowTime and put into each workbook
    ''' name; it stays empty if NowTime is never set.
    ''' </summary>
    Private Shared strNowTime As String = String.Empty

    '20180222 add start
    'define
    Private language As CommonLanguageManager
    ''' <summary>
    ''' One CommonExcel is reused for every workbook: each loop pass sets the file name, then opens,
    ''' writes and closes the workbook before the next pass.
    ''' </summary>
    Private comExcel As CommonExcel = New CommonExcel()
    ''' <summary>
    ''' Template folder, template name and output folder are copied into comExcel at the start of
    ''' Open and subSave; the output folder is also the folder that is zipped afterwards.
    ''' </summary>
    Private strExcelTemplateFolder As String
    Private strExcelExcelTemFileName As String
    Private strExcelFolderPath As String
    ''' <summary>
    ''' Read only as the default name offered in the save dialog.
    ''' </summary>
    Private strExcelFileName As String
    Private strExcelCellPostion As String
    Private strExFormId As String
    ''' <summary>
    ''' Must be set through subSetOutputDt before Open or Save; if it is Nothing, the Tables access
    ''' throws and the error ends in the handler's catch.
    ''' </summary>
    Private dsExcelOutput As CommonDataSet
    Private comFileIo As CommonFileIo = New CommonFileIo()

    ''' <summary>
    ''' Filter for the save dialog in description|pattern form, so only zip files are offered.
    ''' </summary>
    Private Const C_SHICI_DOUBLE As String = "*.zip|*.zip"
    Private Const C_XLSX As String = ".xlsx"
    Private Const C_DATE_FORMAT As String = "yyyyMMdd"
    Private Const C_TEMP As String = "Temp"
    Private Const C_LIST As String = "List"
    Private Const C_LINE As String = "_"
    ''' <summary>
    ''' Pads the product number in the workbook name to three digits: 7 becomes 007, while 1234
    ''' stays 1234.
    ''' </summary>
    Private Const C_NO_FORMAT As String = "000"

    ''' <summary>
    ''' Table names looked up in dsExcelOutput for each product row; the product info table drives
    ''' the loop, and the other three are written whole into every workbook.
    ''' </summary>
    Private Const C_DTB_NAME_C_PRODUCTINFODTB As String = "C_ProductInfoDTB"
    Private Const C_DTB_NAME_C_BASICINFODTB As String = "C_BasicInfoDTB"
    Private Const C_DTB_NAME_C_PUBLISHERDTB As String = "C_PublishAuthorizerDTB"
    Private Const C_DTB_NAME_C_KANRITAIODTB As String = "C_KanriTaioDTB"


    ''' <summary>
    ''' Top-left cells in the template where each table is written: G3 basic info, G11 product, G19
    ''' publisher, G43 substance status, G54 management table and B50 ingredients, with the title
    ''' going to A1.
    ''' </summary>
    Private Const C_G3 As String = "G3"
    Private Const C_G19 As String = "G19"
    Private Const C_G11 As String = "G11"
    Private Const C_G43 As String = "G43"
    Private Const C_G54 As String = "G54"
    Private Const C_B50 As String = "B50"

    Private Const C_A1 As String = "A1"


    ''' <summary>
    ''' Sheet rows 15 to 16, passed as text to funcBoolRemoveExcelRows when no client info was
    ''' entered.
    ''' </summary>
    Private Const DELETE_CLIENT_INFO_START As String = "15"
    Private Const DELETE_CLIENT_INFO_END As String = "16"
    ''' <summary>
    ''' 調査表
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_CHOHIYOU As String = "1"

    ''' <summary>
    ''' 承認フォーム
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_SYONIN As String = "2"

    ''' <summary>
    ''' Filled with translated texts in subLoading and compared in Open; they stay empty until the
    ''' Load handler has run.
    ''' </summary>
    Private C_DROP_DISPLAY_1 As String = String.Empty
    Private C_DROP_DISPLAY_0 As String = String.Empty
    Private C_DROP_DISPLAY_3 As String = String.Empty
    Private Const C_DROP_VALUE_KEY_1 As String = "pul_DeclarationSubstanceM_1"
    Private Const C_DROP_VALUE_KEY_0 As String = "pul_DeclarationSubstanceM_0"

    ''' <summary>
    ''' Reads the whole substance master. The Japanese aliases are the column names that
    ''' subSetIngredientInfo filters on and reads, and the names under which the rows are merged
    ''' into MaterialDataTableDataTable.
    ''' </summary>
    Private Const C_MSTGET_SQL As String =
              "SELECT CHEMICAL_CD           AS CAS番号 ," &
               "REGULATION_TYPE_01    AS 規制種別_01 ," &
                "REGULATION_TYPE_02    AS 規制種別_02 ," &
                "REGULATION_TYPE_03    AS 規制種別_03 ," &
                "REGULATION_TYPE_04    AS 規制種別_04 ," &
                "REGULATION_TYPE_05    AS 規制種別_05 ," &
                "REGULATION_TYPE_06    AS 規制種別_06 ," &
                "REGULATION_TYPE_07    AS 規制種別_07 ," &
                "REGULATION_TYPE_08    AS 規制種別_08 ," &
                "REGULATION_TYPE_09    AS 規制種別_09  FROM M_SUBSTANCE "
    ''' <summary>
    ''' set exceltest
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetExcelTemplateFolder(strFolder As String)
        ' The setters only store values; nothing is checked until Open or Save uses them.
        strExcelTemplateFolder = strFolder
    End Sub
    Public Sub subSetExcelTemFileName(strFileName As String)
        strExcelExcelTemFileName = strFileName
    End Sub
    Public Sub subSetExcelFolderPath(strFolderPath As String)
        strExcelFolderPath = strFolderPath
    End Sub
    Public Sub subSetExcelFileName(strFileName As String)
        strExcelFileName = strFileName
    End Sub
    Public Sub subSetCellPostion(strCellPostion As String)
        strExcelCellPostion = strCellPostion
    End Sub

    Public Sub subSetOutputDt(dsOutput As CommonDataSet)

        dsExcelOutput = dsOutput

    End Sub

    ''' <summary>
    ''' Write-only and shared, so one assignment sets the timestamp for all later workbook names of
    ''' every IMJ01 instance.
    ''' </summary>
    Public Shared WriteOnly Property NowTime As String
        Set(value As String)
            strNowTime = value
        End Set
    End Property

    ''' <summary>
    ''' フォームロード時、文字列の翻訳などの処理おとろこ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoading() Handles Me.Load
        ' A failure in translation or font setup shows CE00159 and closes the form.
        Try
            CommonLog.Loggers.Out().Info("subLoading() start")

            'Translation
            language = New CommonLanguageManager()
            language.subTranslateForm(Me)

            'フォントの設定を追加
            Dim FormButton As Form = Me
            CommonUtils.P_SubSetControlFont(FormButton)

            ' set title text
            Me.Text = language.funcstrTranslatestr(Name, "lbl_Title1", "")

            ' Translated text of the declared status, plus the two display values that Open writes
            ' into the substance cell depending on whether a product's status matches it.
            C_DROP_DISPLAY_3 = language.funcstrTranslatestr("C_BasicInfo", "lbl_Status_Declation_A", "")
            C_DROP_DISPLAY_0 = language.funcstrTranslatestr("C_IngredientInfo", C_DROP_VALUE_KEY_0, "")
            C_DROP_DISPLAY_1 = language.funcstrTranslatestr("C_IngredientInfo", C_DROP_VALUE_KEY_1, "")

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
            Me.Close()
        Finally
            CommonLog.Loggers.Out().Info("subLoading() end")
        End Try

    End Sub

    ''' <summary>
    ''' open excel
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subBtnOpenClick(sender As Object, e As EventArgs) _
            Handles btn_Open.Click
        Dim blnMaterialFlg As Boolean
        Dim dtUsageMt As CommonDataSet.C_IngredientInfoDTBDataTable
        Dim strTempFolder As String
        Dim strFolderName As String
        Dim dtbBasic As DataTable
        Dim dtbPublish As DataTable
        Dim dtbKanri As DataTable
        Dim dtbProduct As CommonDataSet.C_ProductDTBDataTable
        Dim dtbSubstance As CommonDataSet.C_SubstanceDataTable
        Dim intRow As Integer
        Dim dr_Product As CommonDataSet.C_ProductDTBRow
        Dim strProduct As String
        Dim strName As String
        Dim strNo As String
        Dim strProductName As String
        Dim dr_SubstanceInfo As CommonDataSet.C_SubstanceRow
        Dim dtIngredientInfo As CommonDataSet.IngredientInfoDataTableDataTable
        Dim strError As String
        Dim frmThis As Form
        Try
            CommonLog.Loggers.Out().Info("subBtnOpenClick(Object, EventArgs) start")

            ' The form stays disabled while workbooks are built and is re-enabled in Finally
            ' before it closes.
            frmThis = Me
            CommonUtils.P_SubDisable(frmThis)
            comExcel.subSetExcelTemplateFolder(strExcelTemplateFolder)
            comExcel.subSetExcelTemFileName(strExcelExcelTemFileName)

            strTempFolder = String.Empty
            ' A dataset with no tables skips every workbook and zip step.
            If (dsExcelOutput.Tables.Count > 0) Then

                ' A separate ingredient table is used here, so the dataset's own
                ' C_IngredientInfoDTB is left untouched; it is cleared after each product so that
                ' rows do not carry over to the next one.
                dtUsageMt = New CommonDataSet.C_IngredientInfoDTBDataTable

                ' One workbook per row of the product info table; each pass rebuilds its product
                ' and substance tables from scratch.
                For intRow = 0 To dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows.Count - 1
                    blnMaterialFlg = False
                    '2018/03/09 add start
                    dtbProduct = New CommonDataSet.C_ProductDTBDataTable
                    dtbSubstance = New CommonDataSet.C_SubstanceDataTable
                    dr_SubstanceInfo = dtbSubstance.NewC_SubstanceRow()
                    dr_Product = dtbProduct.NewC_ProductDTBRow()

                    ' Columns 0, 1, 2, 3, 7 and 8 of the product row become six single-value rows
                    ' of dtbProduct in that order, because Rows.Add takes each value as the new
                    ' row's first column.
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(0)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(1)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(2)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(3)
                    dtbProduct.Rows.Add(dr_Product(0))

                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(7)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(8)
                    dtbProduct.Rows.Add(dr_Product(0))

                    ' Column 6 holds the status: DBNull or empty gives an empty value, text equal
                    ' to the translated declared status gives C_DROP_DISPLAY_1, and any other text
                    ' gives C_DROP_DISPLAY_0.
                    If (IsDBNull(dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(6)) _
                       OrElse String.IsNullOrEmpty(dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(6))) Then
                        dr_SubstanceInfo(0) = String.Empty

                    ElseIf C_DROP_DISPLAY_3.Equals(dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(6)) Then
                        dr_SubstanceInfo(0) = C_DROP_DISPLAY_1
                    Else
                        dr_SubstanceInfo(0) = C_DROP_DISPLAY_0
                    End If
                    dtbSubstance.Rows.Add(dr_SubstanceInfo(0))
                    '2018/03/09 add end
                    strName = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(1).ToString()
                    ' Column 1 goes into the file name, column 4 is the product name used for the
                    ' ingredient lookup, and column 5 is the number; CInt throws on non-numeric
                    ' text, which ends in the outer catch.
                    strProductName = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(4).ToString()
                    strNo = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(5).ToString()
                    '20180228 change start
                    strProduct = CommonUtils.P_strFunctionIdIAA01 & C_LINE & C_LIST & C_LINE & strNowTime & C_LINE & CommonUtils.P_StrProductAfterNm(strName) & C_LINE _
                                               & CInt(strNo).ToString(C_NO_FORMAT) & C_XLSX
                    '20180228 change end
                    comExcel.subSetExcelFileName(Path.Combine(strExcelFolderPath, strProduct))
                    ' The basic, publisher and management tables are not filtered by product, so
                    ' every workbook gets the same rows from them.
                    dtbBasic = dsExcelOutput.Tables(C_DTB_NAME_C_BASICINFODTB)
                    dtbPublish = dsExcelOutput.Tables(C_DTB_NAME_C_PUBLISHERDTB)
                    '2018/03/05 chg
                    dtbKanri = dsExcelOutput.Tables(C_DTB_NAME_C_KANRITAIODTB)

                    ' Without a product name no ingredients are looked up, and the table stays
                    ' empty because of the Clear at the end of the previous pass.
                    If Not String.IsNullOrEmpty(strProductName) Then
                        '使用物質情報でエレメントを取得
                        dtIngredientInfo = New CommonDataSet.IngredientInfoDataTableDataTable
                        strError = String.Empty
                        ' A lookup failure shows its message, but the workbook is still written
                        ' with whatever rows were read.
                        If Not CommonXMLFileDORTELOR.funcblnGetElementInfo(strProductName, dtIngredientInfo, strError) Then
                            CommonUtils.P_FuncMsgDisp(strError, 0, "")
                        End If
                        subSetIngredientInfo(dtIngredientInfo, dtUsageMt)
                        ' More than one ingredient row sets the flag passed to
                        ' funcBoolSetExcelRange for the B50 block; one row or none leaves it
                        ' False.
                        If dtUsageMt.Count > 1 Then '2行目以降が存在する
                            blnMaterialFlg = True
                        End If

                    End If

                    'Open Excel　のチェック
                    If Not comExcel.funcBoolOpenExcelApp(True) Then
                        ' Returning here skips the remaining products and the zip step, but
                        ' Finally still re-enables and closes the form.
                        Return
                    End If

                    Dim strTitile As String = String.Empty
                    strTitile = language.funcstrTranslatestr(C_BasicInfo.Name, "lbl_Cyohyou_Title", "")

                    ' The title uses the C_BasicInfo label that subSave also uses for flag
                    ' C_CHOHIYOU.
                    comExcel.funcBoolSetExcelCell(strTitile, C_A1)
                    'Set Basic Info
                    comExcel.funcBoolSetExcelRange(dtbBasic, C_G3, False, True)
                    'Set ProductInfo
                    comExcel.funcBoolSetExcelRange(dtbProduct, C_G11, False, True)
                    'Set User Info
                    comExcel.funcBoolSetExcelRange(dtbPublish, C_G19, False, True)
                    'set KanriTaio
                    comExcel.funcBoolSetExcelRange(dtbKanri, C_G54, False, True)
                    'C_SUBSTANCE
                    comExcel.funcBoolSetExcelRange(dtbSubstance, C_G43, False, True)
                    '使用物質情報
                    comExcel.funcBoolSetExcelRange(dtUsageMt, C_B50, blnMaterialFlg, True)
                    '顧客情報が設定しなかった場合、シートを削除する基準フラグが次、
                    If CommonUtils.P_clientInfoInputtedFlg = False Then
                        ' Runs on the open workbook after all ranges are written and before it is
                        ' closed.
                        comExcel.funcBoolRemoveExcelRows(DELETE_CLIENT_INFO_START, DELETE_CLIENT_INFO_END)
                    End If


                    'Output close
                    comExcel.subCloseExcel()
                    ' Clearing after the close keeps each product's ingredients out of the next
                    ' workbook.
                    dtUsageMt.Clear()

                Next
                ' The folder name is the function id, Temp, the current date as yyyyMMdd and a
                ' random number from 0 to 9998 appended with no separator or padding, so a random
                ' 42 ends the name with the date followed directly by 42.
                strFolderName = CommonUtils.P_strFunctionIdIAA01 & C_LINE & C_TEMP & C_LINE & Now.Date.ToString(C_DATE_FORMAT) & New Random().Next(0, 9999)
                strTempFolder = Path.Combine(Path.GetTempPath(), strFolderName)
                ' The folder is created and then emptied, so the unzip target holds no files left
                ' over in a folder of the same name.
                comFileIo.funcBoolCreateFolder(strTempFolder)
                comFileIo.funcBoolRemoveAll(strTempFolder, False)
                'output file
                Common.CommonCompressFiles.subCompressed(strExcelFolderPath, Path.Combine(Common.ComCConstDORTELOR.P_strTempPath, lbl_fileName.Text))
                ' The output folder has just been zipped under P_strTempPath with the name shown
                ' in lbl_fileName, and that zip is unpacked into the new temp folder, which is
                ' then opened.
                Common.CommonCompressFiles.subUnCompressed(strTempFolder, Path.Combine(Common.ComCConstDORTELOR.P_strTempPath, lbl_fileName.Text))

                '解凍後のフォルダをタスクバにエクスプローラで表示する
            End If


            ' This sits outside the If. With no tables, strTempFolder is still empty here and the
            ' call ends in the Catch.
            ' Where no program opens a folder (Mono without a desktop), the sheets stay in strTempFolder.
            Try
                ' Passes the folder path to the shell so that the default file manager shows the
                ' unpacked workbooks.
                Process.Start(strTempFolder)
            Catch ex As System.ComponentModel.Win32Exception
                CommonLog.Loggers.Out().Warn(ex.ToString())
            End Try

        Catch ex As Exception
            ' Any other failure, such as a non-numeric product number or a missing product table,
            ' is logged and shown as CE00159.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
            CommonLog.Loggers.Out().Error(ex.ToString())
        Finally
            ' The dialog closes after Open whatever the outcome. It is enabled first, as Mono
            ' ignores Close on a disabled form.
            frmThis = Me
            CommonUtils.P_SubEnable(frmThis)
            Me.Close()
            CommonLog.Loggers.Out().Info("subBtnOpenClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a zip path, with strExcelFileName offered under C_SAVE_PATH, and builds the
    ''' workbooks with the flag 1 title; an empty path means nothing is built.
    ''' </summary>
    Public Sub subBtnSaveClick(sender As Object, e As EventArgs) _
        Handles btn_Save.Click
        Dim strFilePath As String
        Dim frmThis As Form

        Try
            CommonLog.Loggers.Out().Info("subBtnSaveClick(Object, EventArgs) start")

            frmThis = Me
            CommonUtils.P_SubDisable(frmThis)
            strFilePath = CommonFileIo.funcStrSaveDialog(ComCConstDORTELOR.C_SAVE_PATH, strExcelFileName, String.Empty, C_SHICI_DOUBLE)
            If Not String.IsNullOrEmpty(strFilePath) Then
                ' Errors thrown by subSave are caught below and shown as CE00159; on success,
                ' subSave closes the form itself.
                subSave(strFilePath, C_CHOHIYOU)
            End If


        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            frmThis = Me
            CommonUtils.P_SubEnable(frmThis)
            CommonLog.Loggers.Out().Info("subBtnSaveClick(Object, EventArgs) end")
        End Try

    End Sub
    ''' <summary>
    ''' close form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subBtnCancelClick(sender As Object, e As EventArgs) _
            Handles btn_Cancel.Click
        Try
            CommonLog.Loggers.Out().Info("subBtnCancelClick(Object, EventArgs) start")

            ' Closes without building or zipping anything.
            Me.Close()

        Catch ex As Exception
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
            CommonLog.Loggers.Out().Error(ex.ToString())
        Finally
            CommonLog.Loggers.Out().Info("subBtnCancelClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Turns ingredient rows from the XML lookup into C_IngredientInfoDTB rows and appends them to
    ''' dtbProductInfo, which the caller then reads; rows already in that table are kept.
    ''' </summary>
    Public Sub subSetIngredientInfo(
        strInfoTb As CommonDataSet.IngredientInfoDataTableDataTable,
        ByRef dtbProductInfo As CommonDataSet.C_IngredientInfoDTBDataTable)

        CommonLog.Loggers.Out.Info("subSetIngredientInfo(CommonDataSet.IngredientInfoDataTableDataTable) start")


        Try

            Dim dtSubst As CommonDataSet.MaterialDataTableDataTable = New CommonDataSet.MaterialDataTableDataTable()
            ' The database path is a plain concatenation, so P_strDataPath must end with a path
            ' separator.
            Dim dataBase As SQLiteDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            Dim drArray As DataRow()
            ' The whole master is loaded and the connection closed before the loop; this repeats
            ' on every call, so once for each product that has a name.
            dataBase.subOpenDB()
            Dim dt As DataTable = New DataTable()

            dataBase.subExecuteDataTable(C_MSTGET_SQL, Nothing, dt)
            dataBase.subCloseDB()

            ' Merge matches columns by the SQL aliases, and MissingSchemaAction.Ignore drops any
            ' column the typed table lacks.
            dtSubst.Merge(dt, True, MissingSchemaAction.Ignore)

            For Each drData As CommonDataSet.IngredientInfoDataTableRow In strInfoTb.Rows

                Dim drRet As CommonDataSet.C_IngredientInfoDTBRow = dtbProductInfo.NewRow()
                Dim drMstRet As Common.CommonDataSet.MaterialDataTableRow
                ' Single quotes in the CAS number are doubled for the filter expression, so a'b is
                ' searched as 'a''b'.
                drArray = dtSubst.Select("CAS番号 = '" & Replace(drData.CAS番号, "'", "''") & "'")
                ' Only the first match is used; with no match the LR and IC fields keep their
                ' defaults, while name, CAS, content and comment are still filled.
                If (drArray.Length > 0) Then
                    drMstRet = CType(drArray(0), Common.CommonDataSet.MaterialDataTableRow)
                    ' Regulation types 01 to 07 go to LR01 to LR07, and types 08 and 09 go to IC01
                    ' and IC02.
                    drRet.LR01 = drMstRet("規制種別_01").ToString()
                    drRet.LR02 = drMstRet("規制種別_02").ToString()
                    drRet.LR03 = drMstRet("規制種別_03").ToString()
                    drRet.LR04 = drMstRet("規制種別_04").ToString()
                    drRet.LR05 = drMstRet("規制種別_05").ToString()
                    drRet.LR06 = drMstRet("規制種別_06").ToString()
                    drRet.LR07 = drMstRet("規制種別_07").ToString()
                    drRet.IC01 = drMstRet("規制種別_08").ToString()
                    drRet.IC02 = drMstRet("規制種別_09").ToString()
                End If
                '物質名
                drRet.物質名 = drData.物質群
                drRet.CAS番号 = drData.CAS番号

                ' 最大含有量
                If Not (IsDBNull(drData.含有率)) AndAlso Not (String.IsNullOrEmpty(drData.含有率)) Then
                    drRet.最大含有率 = drData.含有率 + "%"
                Else
                    drRet.最大含有率 = String.Empty
                End If

                'コメント
                drRet.コメント = drData.物質コメント
                '任意報告物質該当
                If Not (IsDBNull(drData.任意報告物質該当)) Then
                    If drData.任意報告物質該当 Then
                        drRet.任意報告 = "1"
                    Else
                        drRet.任意報告 = String.Empty
                    End If
                End If

                ' ROW 追加
                dtbProductInfo.Rows.Add(drRet)

            Next

        Catch ex As Exception
            ' The error passes to the caller, and Finally still logs the end.
            Throw ex
        Finally

            CommonLog.Loggers.Out.Info("subSetIngredientInfo(CommonDataSet.IngredientInfoDataTableDataTable) end")

        End Try
    End Sub

    ''' <summary>
    ''' Runs the same per-product build as Open, but zips the output folder straight to strFilePath,
    ''' applies funcBoolRemoveAll to that folder, reports CI00007 and closes the form; strFlag 1 or
    ''' 2 chooses the title, and any other value writes an empty title to A1.
    ''' </summary>
    Public Sub subSave(strFilePath As String, strFlag As String)
        Dim blnMaterialFlg As Boolean
        Dim dtUsageMt As CommonDataSet.C_IngredientInfoDTBDataTable
        Dim dtbBasic As DataTable
        Dim dtbPublish As DataTable
        'C_SUBSTANCE
        Dim dtbProduct As CommonDataSet.C_ProductDTBDataTable
        Dim dtbKanri As DataTable
        Dim dtbSubstance As CommonDataSet.C_SubstanceDataTable
        Dim intRow As Integer
        Dim dr_Product As CommonDataSet.C_ProductDTBRow
        Dim strProductName As String
        Dim strStatus As String
        Dim strName As String
        Dim strDropDisplay0 As String
        Dim strDropDisplay1 As String
        Dim strProduct As String
        Dim dr_SubstanceInfo As CommonDataSet.C_SubstanceRow
        Dim strNo As String
        Dim dtIngredientInfo As CommonDataSet.IngredientInfoDataTableDataTable
        Dim strError As String
        Try
            ' Errors are rethrown so that the caller shows them, while an Excel open failure
            ' returns without zipping or closing.
            comExcel.subSetExcelTemplateFolder(strExcelTemplateFolder)
            comExcel.subSetExcelTemFileName(strExcelExcelTemFileName)

            If (dsExcelOutput.Tables.Count > 0) Then
                ' A fresh language manager lets this run without subLoading, and the status texts
                ' are translated here on every row instead of being taken from the fields.
                language = New CommonLanguageManager()
                ' Unlike Open, this uses the dataset's own ingredient table, so rows it already
                ' held go into the first workbook, and the Clear after each product empties it in
                ' dsExcelOutput too.
                dtUsageMt = dsExcelOutput.C_IngredientInfoDTB
                For intRow = 0 To dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows.Count - 1
                    blnMaterialFlg = False

                    dtbProduct = New CommonDataSet.C_ProductDTBDataTable
                    dr_Product = dtbProduct.NewC_ProductDTBRow()

                    dtbSubstance = New CommonDataSet.C_SubstanceDataTable
                    dr_SubstanceInfo = dtbSubstance.NewC_SubstanceRow()

                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(0)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(1)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(2)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(3)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(7)
                    dtbProduct.Rows.Add(dr_Product(0))
                    dr_Product(0) = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(8)
                    dtbProduct.Rows.Add(dr_Product(0))

                    ' Same status rule as Open: DBNull or empty gives an empty value, a match with
                    ' strStatus gives strDropDisplay1, and anything else gives strDropDisplay0.
                    strStatus = language.funcstrTranslatestr("C_BasicInfo", "lbl_Status_Declation_A", "")
                    strDropDisplay0 = language.funcstrTranslatestr("C_IngredientInfo", C_DROP_VALUE_KEY_0, "")
                    strDropDisplay1 = language.funcstrTranslatestr("C_IngredientInfo", C_DROP_VALUE_KEY_1, "")

                    If (IsDBNull(dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(6)) _
                       OrElse String.IsNullOrEmpty(dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(6))) Then
                        dr_SubstanceInfo(0) = String.Empty

                    ElseIf strStatus.Equals(dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(6)) Then
                        dr_SubstanceInfo(0) = strDropDisplay1
                    Else
                        dr_SubstanceInfo(0) = strDropDisplay0
                    End If
                    dtbSubstance.Rows.Add(dr_SubstanceInfo(0))

                    strName = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(1).ToString()
                    strProductName = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(4).ToString()
                    strNo = dsExcelOutput.Tables(C_DTB_NAME_C_PRODUCTINFODTB).Rows(intRow)(5).ToString()
                    ' Gives the same file name as Open for the same row and NowTime, so both write
                    ' into strExcelFolderPath under identical names.
                    strProduct = CommonUtils.P_strFunctionIdIAA01 & C_LINE & C_LIST & C_LINE & strNowTime & C_LINE & CommonUtils.P_StrProductAfterNm(strName) & C_LINE _
                                               & CInt(strNo).ToString(C_NO_FORMAT) & C_XLSX
                    comExcel.subSetExcelFileName(Path.Combine(strExcelFolderPath, strProduct))
                    dtbBasic = dsExcelOutput.Tables(C_DTB_NAME_C_BASICINFODTB)
                    dtbPublish = dsExcelOutput.Tables(C_DTB_NAME_C_PUBLISHERDTB)
                    dtbKanri = dsExcelOutput.Tables(C_DTB_NAME_C_KANRITAIODTB)

                    If Not String.IsNullOrEmpty(strProductName) Then
                        '使用物質情報でエレメントを取得
                        dtIngredientInfo = New CommonDataSet.IngredientInfoDataTableDataTable
                        strError = String.Empty
                        If Not CommonXMLFileDORTELOR.funcblnGetElementInfo(strProductName, dtIngredientInfo, strError) Then
                            CommonUtils.P_FuncMsgDisp(strError, 0, "")
                        End If
                        subSetIngredientInfo(dtIngredientInfo, dtUsageMt)
                        If dtUsageMt.Count > 1 Then '2行目以降が存在する
                            blnMaterialFlg = True
                        End If

                    End If

                    'Open Excel　のチェック
                    If Not comExcel.funcBoolOpenExcelApp(True) Then
                        ' Leaves the form open and skips the zip; the Save handler's Finally
                        ' re-enables the form.
                        Return
                    End If

                    Dim strTitile As String = String.Empty
                    If C_CHOHIYOU.Equals(strFlag) Then
                        strTitile = language.funcstrTranslatestr(C_BasicInfo.Name, "lbl_Cyohyou_Title", "")
                    ElseIf C_SYONIN.Equals(strFlag) Then
                        ' Flag 2 takes its title from this form's own label, through a new
                        ' language manager.
                        language = New CommonLanguageManager()
                        strTitile = language.funcstrTranslatestr(Name, "lbl_Syounin_Title", "")
                    End If

                    comExcel.funcBoolSetExcelCell(strTitile, C_A1)
                    'Set Basic Info
                    comExcel.funcBoolSetExcelRange(dtbBasic, C_G3, False, True)
                    'Set ProductInfo
                    comExcel.funcBoolSetExcelRange(dtbProduct, C_G11, False, True)
                    'Set User Info
                    comExcel.funcBoolSetExcelRange(dtbPublish, C_G19, False, True)
                    'C_SUBSTANCE
                    comExcel.funcBoolSetExcelRange(dtbSubstance, C_G43, False, True)
                    comExcel.funcBoolSetExcelRange(dtbKanri, C_G54, False, True)
                    '使用物質情報
                    comExcel.funcBoolSetExcelRange(dtUsageMt, C_B50, blnMaterialFlg, True)
                    '顧客情報が設定しなかった場合、シートを削除する基準フラグが次、
                    If CommonUtils.P_clientInfoInputtedFlg = False Then
                        comExcel.funcBoolRemoveExcelRows(DELETE_CLIENT_INFO_START, DELETE_CLIENT_INFO_END)
                    End If

                    'Output close
                    comExcel.subCloseExcel()
                    dtUsageMt.Clear()

                Next
                'output file
                Common.CommonCompressFiles.subCompressed(strExcelFolderPath, strFilePath)
                ' The workbooks have just been zipped to the chosen path, and funcBoolRemoveAll is
                ' then applied to the output folder.
                comFileIo.funcBoolRemoveAll(strExcelFolderPath, True)
                CommonUtils.P_FuncMsgDisp("CI00007", 0, "")
                ' Enabled first (Save disabled it), as Mono ignores Close on a disabled form.
                CommonUtils.P_SubEnable(Me)
                Me.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '20180222 add end

End Class
