Imports log4net

''' <summary>
''' ログクラス
''' </summary>
''' <remarks>Create 2015/11/12 Phase 3　Logs執行の管理</remarks>
Public Class CommonLog

    ''' <summary>
    ''' シングルトンパターン
    ''' </summary>
    ''' <remarks>Create 2015/11/12 Phase 3　Logs執行の管理</remarks>
    Public Shared Loggers As New CommonLog()

#Region "変素定義"
    ''' <summary>
    ''' ILog物件
    ''' </summary>
    ''' <remarks>Create 2015/11/12 Phase 3　Logs執行の管理</remarks>
    Private iLog As ILog
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>Create 2015/11/12 Phase 3　Logs執行の管理</remarks>
    Public Sub New()

        ' This runs first; the data path and P_DebugMode used below are read after it.
        Try
            P_FuncIniGet()
            '設定ファイルの取得
            log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(P_strDataPath & "log4net.config"))

            ' Matching is exact and case-sensitive. Any other level leaves iLog as Nothing.
            If P_DebugMode = "INFO" Then
                ' 通常のログ出力
                iLog = LogManager.GetLogger("InfoLogger")
            ElseIf P_DebugMode = "DEBUG" Then
                ' デバックログようの出力
                iLog = LogManager.GetLogger("DebugLogger")
            ElseIf P_DebugMode = "WARN" Then
                ' 警告ログ
                iLog = LogManager.GetLogger("WarnLogger")
            ElseIf P_DebugMode = "ERROR" Then
                ' 例外発生時
                iLog = LogManager.GetLogger("ErrorLogger")
            ElseIf P_DebugMode = "FATAL" Then
                ' Critical error
                iLog = LogManager.GetLogger("FatalLogger")
            End If
        Catch _e As Exception
            ' Any failure while loading settings or configuring log4net shows a system error and
            ' asks the application to exit.
            Call P_FuncMsgDisp("AERR2", 0, "システムエラー")
            Application.Exit()
        End Try

    End Sub

#End Region

#Region "ロガーの出力"
    ''' <summary>
    ''' ロガーの出力
    ''' </summary>
    ''' <remarks>Create 2015/11/12 Phase 3　Logs執行の管理</remarks>
    Public Function Out() As ILog
        ' This returns Nothing when the configured level matched none of the names above.
        Return iLog
    End Function
#End Region

End Class
