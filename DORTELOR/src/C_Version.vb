' Shows a version-information window whose values come from the application's SQLite database. On
' Load, the window's border and buttons are fixed and its controls and title are translated and
' given the common font. Then the row of M_VERSION with the highest VER_ALL is read, and five of
' its columns are copied into text boxes. The helper methods pass their exceptions upward, so any
' failure is logged and shown through message CE00159 by the Load or close handler.
Imports Common

Public Class C_Version

#Region "メンバー定義"
    Dim comLanguage As CommonLanguageManager
    Const cstrINTEGERATION_VERSION As String = "VER_ALL"
    Const cstrTOOL_VERSION As String = "VER_TOOL"
    Const cstrAREA_VERSION As String = "VER_M_AREA"
    Const cstrAREA_INFO_VERSION As String = "VER_M_AREA_INFO"
    Const cstrAREA_SUBSTANCE_VERSION As String = "VER_M_AREA_SUBSTANCE"
    Const cstrSUBTANCE_VERSION As String = "VER_M_SUBSTANCE"
    Const cstrREGULATION_VERSION As String = "VER_M_REGULATION"
    Const cstrUSE_LIST_VERSION As String = "VER_M_USE_LIST"
    Const cstrQUALITY_MATERIAL_LIST_VERSION As String = "VER_M_MATERIAL_LIST" ' 追加 2016/09/16
    Const cstrCONVERT_CAS_VERSION As String = "VER_M_CONV_AIS_CAS"
    Const cstrCONVERT_MATERIAL_VERSION As String = "VER_M_CONV_AIS_MATERIAL"
    Const cstrCONVERT_SUBTANCE_G_VERSION As String = "VER_M_CONV_JGP_SUBSTANCEGROUP"
    Const cstrCONVERT_COMPOUND_VERSION As String = "VER_M_CONV_JGP_MATERIAL"
    Const cstrIEC62474_SUBSTQANCE_VERSION As String = "VER_SUBSTANCE_LIST" ' 追加 2016/09/16
    Const cstrIEC62474_MATERIAL_VERSION As String = "VER_MATERIAL_LIST" ' 追加 2016/09/16
    Const cstrSCHEMA_VERSION As String = "VER_XSD" ' 追加 2016/10/24
    ''' <summary>
    ''' The derived table MB2 holds only MAX(VER_ALL), and the join keeps every M_VERSION row equal
    ''' to it. For example, with rows whose VER_ALL is 3 and 5, only the 5 row is returned. If
    ''' several rows share the maximum, all of them come back and only the first is used. An empty
    ''' table yields a NULL maximum, so no row matches and the result is empty.
    ''' </summary>
    Const C_VERGET_SQL As String = " SELECT  MB1.VER_ALL,MB1.VER_TOOL,MB1.VER_M_AREA,MB1.VER_M_AREA_INFO,MB1.VER_M_AREA_SUBSTANCE,MB1.VER_M_SUBSTANCE,MB1.VER_M_REGULATION,MB1.VER_M_USE_LIST,MB1.VER_M_MATERIAL_LIST,MB1.VER_M_CONV_AIS_CAS,MB1.VER_M_CONV_AIS_MATERIAL,MB1.VER_M_CONV_JGP_SUBSTANCEGROUP,MB1.VER_M_CONV_JGP_MATERIAL,MB1.VER_SUBSTANCE_LIST,MB1.VER_MATERIAL_LIST,MB1.VER_XSD FROM `M_VERSION` MB1, (SELECT MAX(VER_ALL) AS VER_ALL FROM M_VERSION) MB2 WHERE MB1.VER_ALL = MB2.VER_ALL" '駆動環境snowleopardの導入に伴う関数の変更 2017/03/28

    ''' <summary>
    ''' SQLiteDBHelper
    ''' </summary>
    Dim sqlite As SQLiteDBHelper
    Private _strVer As String = String.Empty

    Property P_strVer As String
        Set(value As String)
            _strVer = value
        End Set
        Get
            Return _strVer
        End Get
    End Property
#End Region


#Region "メイン処理"
    '************************************************
    '### 機能：　バージョン確認フォームのLoadイベント
    '### 引数：　無し
    '### 戻値：　無し
    '------------------------------------------------
    '### 機能説明 
    '### ①バージョン確認フォームの初期化
    '************************************************
    Private Sub A_Version_Load() Handles Me.Load
        CommonLog.Loggers.Out.Info("A_Version_Load() start")

        Try
            '固定値設定
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = True

            '画面タイトルをセット
            subSetLanguage()
            ' Translation runs before the version values are loaded. If subSetLanguage throws, the
            ' catch below runs and the version boxes are never filled.
            subSetVersionValue()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            Call CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("A_Version_Load() end")
        End Try
    End Sub

    '************************************************
    '### 機能：　閉じるボタンのClickイベント
    '### 引数：　sender, e
    '### 戻値：　無し
    '------------------------------------------------
    '### 機能説明 
    '### ①画面を閉じる
    '************************************************
    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        CommonLog.Loggers.Out.Info("btn_Cancel_Click() start")

        Try
            ' A failure while closing is logged and reported in the same way as a failure during
            ' Load.
            Me.Close()
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            Call CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("btn_Cancel_Click() end")
        End Try
    End Sub
    ''' <summary>
    '''バージョン情報を各ラベルにセットする
    ''' </summary>
    ''' <remarks></remarks>
    Sub subSetVersionValue()
        CommonLog.Loggers.Out.Info("subSetVersionValue() start")
        Dim dtDATA As DataTable = New DataTable

        Try

            dtDATA = funcDtbGetVer()

            ' An empty result leaves every text box unchanged. Only the first row is read, and
            ' only five of the sixteen selected columns are shown.
            If dtDATA.Rows.Count > 0 Then
                Dim drDATA As DataRow = dtDATA.Rows(0)
                ' 統合バージョン設定
                If Not IsDBNull(drDATA(cstrINTEGERATION_VERSION)) Then
                    txt_IntegrationVer.Text = drDATA(cstrINTEGERATION_VERSION).ToString
                End If
                ' 物質バージョン設定
                If Not IsDBNull(drDATA(cstrSUBTANCE_VERSION)) Then
                    txt_SubstanceVer.Text = drDATA(cstrSUBTANCE_VERSION).ToString
                End If
                ' 物質変換マスタバージョン設定
                If Not IsDBNull(drDATA(cstrCONVERT_CAS_VERSION)) Then
                    txt_ConvCasVer.Text = drDATA(cstrCONVERT_CAS_VERSION).ToString
                End If

                ' IEC62474物質リストバージョン設定
                If Not IsDBNull(drDATA(cstrIEC62474_SUBSTQANCE_VERSION)) Then
                    txt_IEC62474SubstanceVer.Text = drDATA(cstrIEC62474_SUBSTQANCE_VERSION).ToString
                End If
                ' スキーマバージョン設定
                If Not IsDBNull(drDATA(cstrSCHEMA_VERSION)) Then
                    txt_SchemaVer.Text = drDATA(cstrSCHEMA_VERSION).ToString
                End If
            End If

        Catch ex As Exception
            ' The exception is not handled here; it goes up to A_Version_Load, which logs it and
            ' shows the message.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetVersionValue() end")
        End Try
    End Sub

    ''' <summary>
    ''' バージョン情報を取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcDtbGetVer() As DataTable
        CommonLog.Loggers.Out.Info("funcDtbGetVer() start")
        Dim dtResults As New DataTable

        Try
            '共通変数化を行ったパスとDB名を渡す
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            ' The inner Finally closes the connection even when the query throws, and the
            ' exception still reaches the outer Catch.
            Try
                ' The query has no placeholders, so an empty parameter array is passed.
                Dim sparam() As System.Data.SQLite.SQLiteParameter = {}
                sqlite.subExecuteDataTable(C_VERGET_SQL, sparam, dtResults)
            Finally
                sqlite.subCloseDB()
            End Try
            Return dtResults

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcDtbGetVer() end RETURN=" & dtResults.ToString)
        End Try

    End Function

    ''' <summary>
    ''' 多言語処理
    ''' </summary>
    Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try
            '言語区分設定
            comLanguage = New CommonLanguageManager
            ' Controls are translated first. subSetOthersLan then sets the title from the same
            ' manager, and the common font is applied last to the translated form.
            Call comLanguage.subTranslateForm(Me)

            'アプリケーション・バージョン情報設定
            subSetOthersLan()

            Call CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub
    ''' <summary>
    ''' その他コントロール多言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")
        Dim strMsg As String
        Try
            '言語区分が未設定の場合、言語区分がを生成
            If IsNothing(comLanguage) Then
                comLanguage = New CommonLanguageManager
            End If

            '2016/07/06 　画面タイトル追加
            strMsg = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = strMsg

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub
#End Region

End Class
