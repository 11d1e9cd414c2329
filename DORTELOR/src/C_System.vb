' Builds a read-only system-information screen as a two-column sheet, with translated item labels
' in column 0 and probed values in column 1. On load the form fixes its size, then subSetLanguage
' creates the shared comLanguage manager, translates the form and labels, and applies fonts. After
' that, subSetSystemInfoValue fills each value cell from the OS, the registry, the runtime, the
' thread culture and the local SQLite database. Each probe catches its own failure and returns an
' empty string, so one unavailable item leaves only its cell blank. Errors from the language step
' reach the Load handler, which logs them and shows message CE00159.
Imports Common

''' <summary>
''' C_System(システム情報)
''' </summary>
''' <remarks></remarks>
Public Class C_System

#Region "定数定義"
    '列
    Private Enum sysInfoDataGridCol As Integer
        ''' <summary>
        ''' Column 0 holds the translated label and column 1 holds the probed value; the fill
        ''' methods below use these positions as literal indices.
        ''' </summary>
        Name = 0        '項目名
        Value = 1       '値
    End Enum

    '行
    Private Enum sysInfoDataGridRow As Integer
        ''' <summary>
        ''' The row order matches the hard-coded row indices 0–10 in subSetOthersLan and
        ''' subSetSystemInfoValue, so reordering here alone does not move any cell.
        ''' </summary>
        OSVersion = 0
        CPU = 1
        Memory = 2
        dotNetVersion = 3
        ExcelVersion = 4
        InstallationPath = 5
        InstallationPathLen = 6
        Location = 7
        Calendar = 8
        IntegerationVerion = 9
        ToolVerion = 10
    End Enum

    ''' <summary>
    ''' This manager is shared by subSetLanguage, which creates it, and subSetOthersLan, which
    ''' reuses it or creates one if it is still Nothing.
    ''' </summary>
    Private comLanguage As CommonLanguageManager

    '2018/02/14 Ⅱ－３対応 chemSHERPAデータチェック統合　START
    Private Const cstrINTEGERATION_VERSION As String = "VER_ALL"
    ''' <summary>
    ''' This expands to SELECT MAX(VER_ALL) AS VER_ALL FROM `M_VERSION`. An aggregate without GROUP
    ''' BY yields exactly one row, so Rows(0) exists even when the table is empty; the value is then
    ''' DBNull, which turns into an empty string.
    ''' </summary>
    Private Const C_GET_VER_SQL = " SELECT " & _
     " MAX(" & cstrINTEGERATION_VERSION & ") AS " & cstrINTEGERATION_VERSION & _
     " FROM `M_VERSION`"
    '2018/02/14 Ⅱ－３対応 chemSHERPAデータチェック統合　END
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub C_System_Load() Handles MyBase.Load

        CommonLog.Loggers.Out().Info("C_System_Load() start")

        Try
            '固定サイズとする（リサイズ不可）
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

            '最大化禁止
            Me.MaximizeBox = False

            '最小化可能
            Me.MinimizeBox = True

            '画面の言語を表示用言語に変換
            subSetLanguage()

            ' Values are filled after translation so that the label pass, which rewrites column 0,
            ' runs on the designer text first.
            subSetSystemInfoValue()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            '予期していないエラー
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("C_System_Load() end")
        End Try

    End Sub
#End Region

#Region "キャンセルボタンクリック"
    ''' <summary>
    ''' キャンセルボタンクリック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        CommonLog.Loggers.Out().Info("btn_Cancel_Click() start")
        Try
            Me.Close()
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            '予期していないエラー
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("btn_Cancel_Click() end")
        End Try
    End Sub
#End Region

#Region "画面表示（多言語化）処理"
    ''' <summary>
    ''' 画面表示（多言語化）処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out().Info("subSetLanguage() start")

        Try

            ' A fresh manager is created on every call, so calling this method again re-translates
            ' from scratch.
            comLanguage = New CommonLanguageManager()

            '画面の言語を表示用言語に変換
            comLanguage.subTranslateForm(Me)

            '個別対応
            subSetOthersLan()

            '画面フォント一括設定
            CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            ' Failures are passed up to C_System_Load, which logs them and shows the generic error
            ' message, so the value fill is skipped.
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try

    End Sub
#End Region

#Region "個別対応多言語化処理"
    ''' <summary>
    ''' 個別対応多言語化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()

        CommonLog.Loggers.Out().Info("subSetOthersLan() start")

        Try

            If IsNothing(comLanguage) Then
                comLanguage = New CommonLanguageManager()
            End If

            Dim strTranslateText As String

            ' The window caption is looked up by form name and key and has no fallback text passed
            ' in.
            strTranslateText = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = strTranslateText

            ' Each label lookup passes the cell's current designer text as the third argument,
            ' alongside the form name and the key.
            SystemInfoSheet.Cells(0, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_OSVerion", SystemInfoSheet.Cells(0, 0).Value)
            SystemInfoSheet.Cells(1, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_CPU", SystemInfoSheet.Cells(1, 0).Value)
            SystemInfoSheet.Cells(2, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Memory", SystemInfoSheet.Cells(2, 0).Value)
            SystemInfoSheet.Cells(3, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_dotNetVersion", SystemInfoSheet.Cells(3, 0).Value)
            SystemInfoSheet.Cells(4, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_ExcelVersion", SystemInfoSheet.Cells(4, 0).Value)
            SystemInfoSheet.Cells(5, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_InstallationPath", SystemInfoSheet.Cells(5, 0).Value)
            SystemInfoSheet.Cells(6, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_InstallationPathLen", SystemInfoSheet.Cells(6, 0).Value)
            SystemInfoSheet.Cells(7, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Locale", SystemInfoSheet.Cells(7, 0).Value)
            SystemInfoSheet.Cells(8, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Calendar", SystemInfoSheet.Cells(8, 0).Value)
            SystemInfoSheet.Cells(9, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_IntegerationVerion", SystemInfoSheet.Cells(9, 0).Value)
            SystemInfoSheet.Cells(10, 0).Value = comLanguage.funcstrTranslatestr(Me.Name, "lbl_ToolVerion", SystemInfoSheet.Cells(10, 0).Value)

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetOthersLan() end")
        End Try

    End Sub
#End Region

#Region "システム情報設定処理"
    Private Sub subSetSystemInfoValue()
        CommonLog.Loggers.Out().Info("subSetSystemInfoValue() start")

        Try

            ' This Try covers all assignments together, so an exception here skips every later
            ' cell, including the install path rows. Only the message is logged, and no dialog is
            ' shown.
            SystemInfoSheet.Cells(0, 1).Value = getOSVersion()      'OSVersion
            SystemInfoSheet.Cells(1, 1).Value = getCPUInfo()        'CPU
            SystemInfoSheet.Cells(2, 1).Value = getMemoryInfo()     'Memory
            SystemInfoSheet.Cells(3, 1).Value = getdotNetVersion()  '.NetVersion
            SystemInfoSheet.Cells(4, 1).Value = getExcelVersion()   'excel Version
            SystemInfoSheet.Cells(7, 1).Value = getLocaleInfo()     '地域
            SystemInfoSheet.Cells(8, 1).Value = getCalendarInfo()   '日付形式
            SystemInfoSheet.Cells(9, 1).Value = getIntegretionVersion()
            ' The tool version is a fixed literal and is not read at runtime.
            SystemInfoSheet.Cells(10, 1).Value = "chemSHERPA-C1.06.00"

            'インストール先のパス
            SystemInfoSheet.Cells(5, 1).Value = Windows.Forms.Application.StartupPath
            'パスの長さをカウント
            SystemInfoSheet.Cells(6, 1).Value = Windows.Forms.Application.StartupPath.Length()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.Message)
        Finally
            CommonLog.Loggers.Out().Info("subSetSystemInfoValue() end")
        End Try
    End Sub

    Private Function getOSVersion() As String
        Dim msg As String

        Try
            'OSVersion
            msg = My.Computer.Info.OSFullName

            ' Bitness reflects the operating system, not the running process, so a 32-bit process
            ' on a 64-bit OS still shows "(64bit)".
            If Environment.Is64BitOperatingSystem Then
                msg &= "(64bit)"
            Else
                msg &= "(32bit)"
            End If

        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    Private Function getCPUInfo() As String
        Dim msg As String

        Try
            'CPU情報
            msg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HARDWARE\DESCRIPTION\System\CentralProcessor\0").GetValue("ProcessorNameString").ToString()

        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    Private Function getMemoryInfo() As String
        Dim msg As String

        Try

            'Memory
            msg = Math.Round(My.Computer.Info.TotalPhysicalMemory / 1073741824).ToString() & ".00" & "GB"

        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    Private Function getdotNetVersion() As String
        Dim msg As String

        Try
            msg = System.Runtime.InteropServices.RuntimeEnvironment.GetSystemVersion()
        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    Private Function getExcelVersion() As String
        Dim msg As String

        Try
            Dim subkey As Microsoft.Win32.RegistryKey
            Dim regexp As String = "[^\d]"
            Dim pattern As String = String.Empty
            Dim vers As String = String.Empty

            subkey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Excel.Application\CurVer")

            ' An empty name reads the key's default value, and every non-digit is stripped from
            ' it. For example, "Excel.Application.16" becomes "16".
            vers = System.Text.RegularExpressions.Regex.Replace(subkey.GetValue(pattern).ToString(), regexp, "")

            ' Only the five listed numbers map to a label. Any other number, or a missing key
            ' (whose Nothing value throws), gives "".
            If vers = "16" Then
                msg = "Excel 2016"
            ElseIf vers = "15" Then
                msg = "Excel 2013"
            ElseIf vers = "14" Then
                msg = "Excel 2010"
            ElseIf vers = "12" Then
                msg = "Excel 2007"
            ElseIf vers = "11" Then
                msg = "Excel 2003"
            Else
                msg = ""
            End If

        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    Private Function getLocaleInfo() As String
        Dim msg As String


        Try
            ' This reads the country name stored for the current user, not the machine-wide
            ' setting.
            msg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\International").GetValue("sCountry").ToString()

        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    Private Function getCalendarInfo() As String
        Dim msg As String

        Try

            Dim currentCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            ' The result has the shape "<native calendar name>[<short date pattern> <short time
            ' pattern>]", using the current thread's culture.
            msg = currentCulture.DateTimeFormat.NativeCalendarName & "[" & currentCulture.DateTimeFormat.ShortDatePattern & " " & currentCulture.DateTimeFormat.ShortTimePattern & "]"

        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function

    '2018/02/14 Ⅱ－３対応 chemSHERPAデータチェック統合　START
    Private Function getIntegretionVersion() As String
        Dim msg As String

        Try
            Dim dt As DataTable = New DataTable

            Dim sql As New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)

            ' The database path is the data folder concatenated with the database file name. It is
            ' opened only for this single query.
            sql.subOpenDB()

            Try
                Dim params() As SQLite.SQLiteParameter = New SQLite.SQLiteParameter() {}

                ' The query has no placeholders, so an empty parameter array is passed.
                sql.subExecuteDataTable(C_GET_VER_SQL, params, dt)
            Finally
                ' The connection is closed even if the query throws, and the exception still
                ' reaches the outer Catch.
                sql.subCloseDB()
            End Try

            ' The filled table remains usable after the close because its rows are already copied
            ' into dt.
            msg = dt.Rows(0)(cstrINTEGERATION_VERSION).ToString()
        Catch ex As Exception
            msg = ""
        End Try

        Return msg

    End Function
    '2018/02/14 Ⅱ－３対応 chemSHERPAデータチェック統合　END

#End Region

End Class
