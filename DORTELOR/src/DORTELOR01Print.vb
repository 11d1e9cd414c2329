' Builds an Excel list export through the IMJ01 form. The shared NowTime and ReferenceNo values
' must be set first, because subExcelOutput puts them into the output file name. It picks a
' template by language, prepares an emptied work folder under P_strTempPath and hands the DataSet
' to IMJ01. It then either shows the IMJ01 dialog or saves straight to a given path.
Imports Common
Imports Common.ComCConstDORTELOR
Imports Common.CommonUtils
Imports Common.CommonConst

Imports Common.CommonLog
Imports Common.CommonFileIo

Public Class DORTELOR01Print

#Region "変数"

    Const C_WORK As String = "Work"
    Const C_DATE_FORMAT As String = "yyyyMMdd"

    Const C_SHCI As String = ".zip"
    Const C_LIST As String = "List"
    Const C_LINE As String = "_"
    Const C_EXCEL As String = "EXCEL"
    Const C_SYONIN As String = "2"

    ''' <summary>
    ''' These shared fields keep their values across calls and for every caller until they are
    ''' overwritten through the properties below.
    ''' </summary>
    Private Shared strNowTime As String = String.Empty
    Private Shared strhakkoban As String = String.Empty

#End Region '変数

#Region "プロパティ　Set"
    Public Shared WriteOnly Property NowTime() As String
        Set(ByVal Value As String)
            strNowTime = Value
        End Set
    End Property


    Public Shared WriteOnly Property ReferenceNo() As String
        Set(ByVal Value As String)
            strhakkoban = Value
        End Set
    End Property
#End Region

#Region "Excel出力機能(DataSet)"
    ''' <summary>
    ''' Excel出力機能(DataSet)
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub subExcelOutput(dsOutput As DataSet, Optional strFilePath As String = "")
        Try
            CommonLog.Loggers.Out().Info("subExcelOutput(dsOutput) start")

            Dim strExcelFolderPath As String = String.Empty
            Dim strExcelTemFileName As String = String.Empty
            Dim strExcelFileName As String = String.Empty

            '１．テンプレートパス設定
            strExcelFolderPath = System.IO.Path.Combine(P_strIecArticleHomePath, "EXCEL\")
            '↓2016/04/22 ADD
            IMJ01.subSetExcelTemplateFolder(strExcelFolderPath)

            '２．Excelテンプル名前設定
            If (P_strLanName.Equals("Chinese")) Then
                '中文版
                strExcelTemFileName = "C_BaseInfo_Template_chn.xlsx"
            ElseIf (P_strLanName.Equals("Japanese")) Then
                '日本語版
                strExcelTemFileName = "C_BaseInfo_Template_jpn.xlsx"
            ElseIf (P_strLanName.Equals("English")) Then
                '英文版
                strExcelTemFileName = "C_BaseInfo_Template_eng.xlsx"
            End If


            Dim cfi As New CommonFileIo
            ' If P_strLanName matches none of the three languages, the template name stays empty.
            ' When funcBoolExistsFile reports no template, message CE00050 is shown and the export
            ' stops before the work folder is touched.
            If Not cfi.funcBoolExistsFile(System.IO.Path.Combine(strExcelFolderPath, strExcelTemFileName)) Then
                P_FuncMsgDisp("CE00050", 0, "")
                Return
            End If

            IMJ01.subSetExcelTemFileName(strExcelTemFileName)
            '２．End
            '３．Excel作業フォルダパス設定
            IMJ01.subSetExcelFolderPath(System.IO.Path.Combine(P_strTempPath, C_WORK))

            '４．出力Excel名前設定
            strExcelFileName = String.Empty

            ' With NowTime set to T and ReferenceNo to R, the name is P_strFunctionIdIAA01
            ' followed by '_List_T_R_EXCEL'. If either property was never set, its part is empty,
            ' which leaves two underscores side by side.
            strExcelFileName = P_strFunctionIdIAA01 + "_List_" + strNowTime + "_" + strhakkoban + "_EXCEL"


            ' The work folder is created if needed and then emptied, so files from an earlier
            ' export cannot end up in this one.
            cfi.funcBoolCreateFolder(System.IO.Path.Combine(P_strTempPath, C_WORK))
            cfi.funcBoolRemoveAll(System.IO.Path.Combine(P_strTempPath, C_WORK), False)
            IMJ01.subSetExcelFileName(strExcelFileName)
            IMJ01.subSetOutputDt(dsOutput)
            IMJ01.NowTime = strNowTime

            ' '.zip' is appended only to the label text shown in the dialog, not to the name
            ' passed to subSetExcelFileName.
            IMJ01.lbl_fileName.Text = strExcelFileName + C_SHCI

            ' An empty strFilePath means interactive use through the dialog; otherwise subSave
            ' writes to the given path with C_SYONIN, '2', as its second argument.
            If String.IsNullOrEmpty(strFilePath) Then
                IMJ01.ShowDialog()
            Else
                IMJ01.subSave(strFilePath, C_SYONIN)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subExcelOutput(dsOutput) end")
        End Try
    End Sub
#End Region 'Excel出力機能(DataSet)

End Class
