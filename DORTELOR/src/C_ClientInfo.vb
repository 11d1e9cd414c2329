' Gathers requester details in a Windows form: organization and company IDs, company, department,
' post, requester name, contact data and address, many of them as paired _E and _L boxes. The form
' is hidden instead of closed, so its contents persist between showings. Each time it becomes
' visible, the screen values are copied into stru_ClientInfo. Closing with the window's close box
' hides the form and copies that snapshot back, discarding the edits. OK takes a fresh snapshot,
' passes the company and requester names to C_BasicInfo and hides the form. Two buttons save all
' 21 values to one ini file under CommonUtils.P_strDataPath, or load them back, using the same
' section and keys.
Imports Common
Imports log4net
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class C_ClientInfo

#Region "定数宣言"
    ''' <summary>
    ''' Serves as the ini section name and as the base name of the template file itself. Both
    ''' handlers build the path as P_strDataPath &amp; this &amp; ".ini", so that path must already
    ''' end with a separator.
    ''' </summary>
    Private Const C_C_C_DEVELOPSFORM As String = "C_C_DevelopsForm" 'iniファイルのセクション名

    ''' <summary>
    ''' Each key string below is what is stored in the template file. Renaming one makes templates
    ''' saved earlier come back empty for that value. A new field needs a key here, a structure
    ''' member, one read, one write, and a line in both subRestoreInfo and subReflect.
    ''' </summary>
    Private Const C_ORGANIZATIONID As String = "C_OrganizationID" 'iniファイルのキー名:機関ID
    Private Const C_COMPANYID As String = "C_CompanyID" 'iniファイルのキー名:会社ID
    Private Const C_COMPANYNAME_E As String = "C_CompanyName_E" 'iniファイルのキー名:会社名_英語
    Private Const C_COMPANYNAME_L As String = "C_CompanyName_L" 'iniファイルのキー名:会社名_現地語
    Private Const C_DEPARTMENTNAME_E As String = "C_DepartmentName_E" 'iniファイルのキー名:部署名_英語
    Private Const C_DEPARTMENTNAME_L As String = "C_DepartmentName_L" 'iniファイルのキー名:部署名_現地語
    Private Const C_POST_E As String = "C_Post_E" 'iniファイルのキー名:役職_英語
    Private Const C_POST_L As String = "C_Post_L" 'iniファイルのキー名:役職_現地語
    Private Const C_CLIENTNAME_E As String = "C_ClientName_E" 'iniファイルのキー名:依頼者名_英語
    Private Const C_CLIENTNAME_L As String = "C_ClientName_L" 'iniファイルのキー名:依頼者名_現地語
    Private Const C_MAIIL As String = "C_Maiil" 'iniファイルのキー名:e-mailアドレス
    Private Const C_TELNO As String = "C_TelNo" 'iniファイルのキー名:電話番号
    Private Const C_EXTENSIONNO As String = "C_ExtensionNo" 'iniファイルのキー名:内線番号
    Private Const C_POSTALNO As String = "C_PostalNo" 'iniファイルのキー名:郵便番号
    Private Const C_COUNTRY As String = "C_Country" 'iniファイルのキー名:国
    Private Const C_PREFECTURES_E As String = "C_Prefectures_E" 'iniファイルのキー名:都道府県_英語
    Private Const C_PREFECTURES_L As String = "C_Prefectures_L" 'iniファイルのキー名:都道府県_現地語
    Private Const C_CITIESTOWNSVILLAGES_E As String = "C_CitiesTownsVillages_E" 'iniファイルのキー名:市区町村_英語
    Private Const C_CITIESTOWNSVILLAGES_L As String = "C_CitiesTownsVillages_L" 'iniファイルのキー名:市区町村_現地語
    Private Const C_ADDRESS_E As String = "C_Address_E" 'iniファイルのキー名:番地_英語
    Private Const C_ADDRESS_L As String = "C_Address_L" 'iniファイルのキー名:番地_現地語

#End Region

#Region "変数"

    '言語変換クラス
    Private comLanguage As CommonLanguageManager
    ''' <summary>
    ''' Created anew on each template load and used there only to check that the ini file exists.
    ''' </summary>
    Private comFileIo As CommonFileIo

    ''' <summary>
    ''' Version text taken from the constructor and appended directly after the third title part in
    ''' subSetOthersLan.
    ''' </summary>
    Private strVer As String
    ''' <summary>
    ''' Snapshot of every input value. subRestoreInfo fills it when the form is shown and when OK is
    ''' pressed; subReflect copies it back when the user closes the window.
    ''' </summary>
    Dim stru_ClientInfo As struClientInfo
    ''' <summary>
    ''' One member per ini key, 21 in all. The country member holds the combo's SelectedValue rather
    ''' than its text.
    ''' </summary>
    Private Structure struClientInfo
        Dim 機関ID As String
        Dim 会社ID As String
        Dim 会社名_E As String
        Dim 会社名_L As String
        Dim 部署名_E As String
        Dim 部署名_L As String
        Dim 役職_E As String
        Dim 役職_L As String
        Dim 依頼者名_E As String
        Dim 依頼者名_L As String
        Dim mailアドレス As String
        Dim 電話番号 As String
        Dim 内線番号 As String
        Dim 郵便番号 As String
        Dim 国 As String
        Dim 都道府県_E As String
        Dim 都道府県_L As String
        Dim 市町村_E As String
        Dim 市町村_L As String
        Dim 番地_E As String
        Dim 番地_L As String
    End Structure

#End Region

#Region "プロパティー"

    ''' <summary>
    ''' P_lbl_C_OrganizationID
    ''' </summary>
    ''' <value>機関IDのラベル</value>
    ''' <returns>機関IDのラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_OrganizationID() As System.Windows.Forms.Label
        Get
            ' Each of these properties hands out the control itself. The setter discards its
            ' value, so callers can change only the control's members, not which control is
            ' exposed.
            Return lbl_C_OrganizationID
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_OrganizationID
    ''' </summary>
    ''' <value>機関IDのコンボボックス</value>
    ''' <returns>機関IDのコンボボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_OrganizationID() As System.Windows.Forms.ComboBox
        Get
            ' Returned as a ComboBox whose items come from subOrganizationIDDataInit and whose
            ' list is drawn by subOrganizationID_DrawItem.
            Return txt_C_OrganizationID
        End Get
        Set(value As System.Windows.Forms.ComboBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_CompanyID
    ''' </summary>
    ''' <value>会社ID:のラベル</value>
    ''' <returns>会社ID:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_CompanyID() As System.Windows.Forms.Label
        Get
            Return lbl_C_CompanyID
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_CompanyID
    ''' </summary>
    ''' <value>会社ID:のテキストボックス</value>
    ''' <returns>会社ID:のテキストボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_CompanyID() As System.Windows.Forms.TextBox
        Get
            Return txt_C_CompanyID
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_CompanyName
    ''' </summary>
    ''' <value>会社名:のラベル</value>
    ''' <returns>会社名:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_CompanyName() As System.Windows.Forms.Label
        Get
            Return lbl_C_CompanyName 
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_CompanyName_E
    ''' </summary>
    ''' <value>会社名:のテキストボックス(英語)</value>
    ''' <returns>会社名:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_CompanyName_E() As System.Windows.Forms.TextBox
        Get
            Return txt_C_CompanyName_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_CompanyName_L
    ''' </summary>
    ''' <value>会社名:のテキストボックス(現地語)</value>
    ''' <returns>会社名:のテキストボックス(現地語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_CompanyName_L() As System.Windows.Forms.TextBox
        Get
            Return txt_C_CompanyName_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_DepartmentName
    ''' </summary>
    ''' <value>部署名:のラベル</value>
    ''' <returns>部署名:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_DepartmentName() As System.Windows.Forms.Label
        Get
            Return lbl_C_DepartmentName
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  P_txt_C_DepartmentName_E
    ''' </summary>
    ''' <value>部署名:のテキストボックス(英語)</value>
    ''' <returns>部署名:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_DepartmentName_E() As System.Windows.Forms.TextBox
        Get
            Return txt_C_DepartmentName_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_DepartmentName_L
    ''' </summary>
    ''' <value>部署名:のテキストボックス(現地語)</value>
    ''' <returns>部署名:のテキストボックス(現地語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_DepartmentName_L() As System.Windows.Forms.TextBox
        Get
            Return txt_C_DepartmentName_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_Post
    ''' </summary>
    ''' <value>役職:のラベル</value>
    ''' <returns>役職:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_Post() As System.Windows.Forms.Label
        Get
            Return lbl_C_Post
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_Post_E
    ''' </summary>
    ''' <value>役職:のテキストボックス(英語)</value>
    ''' <returns>役職:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Post_E() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Post_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_Post_L
    ''' </summary>
    ''' <value>役職:のテキストボックス(現地語)</value>
    ''' <returns>役職:のテキストボックス(現地語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Post_L() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Post_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_ClientName
    ''' </summary>
    ''' <value>依頼者名:のラベル</value>
    ''' <returns>依頼者名:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_ClientName() As System.Windows.Forms.Label
        Get
            Return lbl_ClientName
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_ClientName_E
    ''' </summary>
    ''' <value>依頼者名:のテキストボックス(英語)</value>
    ''' <returns>依頼者名:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_ClientName_E() As System.Windows.Forms.TextBox
        Get
            Return txt_ClientName_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_ClientName_L
    ''' </summary>
    ''' <value>依頼者名:のテキストボックス</value>
    ''' <returns>依頼者名:のテキストボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_ClientName_L() As System.Windows.Forms.TextBox
        Get
            Return txt_ClientName_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_Mail
    ''' </summary>
    ''' <value>e-mailアドレス:のラベル</value>
    ''' <returns>e-mailアドレス:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_Mail() As System.Windows.Forms.Label
        Get
            Return lbl_C_Mail
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_Mail
    ''' </summary>
    ''' <value>e-mailアドレス:のテキストボックス</value>
    ''' <returns>e-mailアドレス:のテキストボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Mail() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Mail
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_TelNo
    ''' </summary>
    ''' <value>電話番号:のラベル</value>
    ''' <returns>電話番号:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_TelNo() As System.Windows.Forms.Label
        Get
            Return lbl_C_TelNo
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_TelNo
    ''' </summary>
    ''' <value>電話番号:のテキストボックス</value>
    ''' <returns>電話番号:のテキストボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_TelNo() As System.Windows.Forms.TextBox
        Get
            Return txt_C_TelNo
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_ExtensionNo
    ''' </summary>
    ''' <value>内線番号:のラベル</value>
    ''' <returns>内線番号:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_ExtensionNo() As System.Windows.Forms.Label
        Get
            Return lbl_C_ExtensionNo
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_ExtensionNo
    ''' </summary>
    ''' <value>内線番号:のテキストボックス</value>
    ''' <returns>内線番号:のテキストボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_ExtensionNo() As System.Windows.Forms.TextBox
        Get
            Return txt_C_ExtensionNo
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property
    ''' <summary>
    ''' P_  lbl_C_PostalNo
    ''' </summary>
    ''' <value>郵便番号:のラベル</value>
    ''' <returns>郵便番号:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_PostalNo() As System.Windows.Forms.Label
        Get
            Return lbl_C_PostalNo
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_PostalNo
    ''' </summary>
    ''' <value>郵便番号:のテキストボックス</value>
    ''' <returns>郵便番号:のテキストボックス</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_PostalNo() As System.Windows.Forms.TextBox
        Get
            Return txt_C_PostalNo
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_Country
    ''' </summary>
    ''' <value>国:のラベル</value>
    ''' <returns>国:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_Country() As System.Windows.Forms.Label
        Get
            Return lbl_C_Country
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  P_pul_C_Country
    ''' </summary>
    ''' <value>国:のコンボボックス</value>
    ''' <returns>国:のコンボボックス</returns>
    ''' <remarks></remarks>
    Public Property P_pul_C_Country() As System.Windows.Forms.ComboBox
        Get
            ' Typed here as a plain ComboBox, so callers see only ComboBox members, not
            ' LanguageFlg, subRefresh or subSetItemHeight, which this form uses internally.
            Return pul_C_Country
        End Get
        Set(value As System.Windows.Forms.ComboBox)
        End Set
    End Property

    ''' <summary>
    ''' P_ lbl_C_Prefectures
    ''' </summary>
    ''' <value>都道府県:のラベル</value>
    ''' <returns>都道府県:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_Prefectures() As System.Windows.Forms.Label
        Get
            Return lbl_C_Prefectures
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_Prefectures_E
    ''' </summary>
    ''' <value>都道府県:のテキストボックス(英語)</value>
    ''' <returns>都道府県:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Prefectures_E() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Prefectures_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property
    ''' <summary>
    ''' P_  txt_C_Prefectures_L
    ''' </summary>
    ''' <value>都道府県:のテキストボックス(現地語)</value>
    ''' <returns>都道府県:のテキストボックス(現地語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Prefectures_L() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Prefectures_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  lbl_C_CitiesTownsVillages
    ''' </summary>
    ''' <value>市町村:のラベル</value>
    ''' <returns>市町村:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_CitiesTownsVillages() As System.Windows.Forms.Label
        Get
            Return lbl_C_CitiesTownsVillages
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_CitiesTownsVillages_E
    ''' </summary>
    ''' <value>市町村:のテキストボックス(英語)</value>
    ''' <returns>市町村:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_CitiesTownsVillages_E() As System.Windows.Forms.TextBox
        Get
            Return txt_C_CitiesTownsVillages_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_CitiesTownsVillages_L
    ''' </summary>
    ''' <value>市町村:のテキストボックス(現地語)</value>
    ''' <returns>市町村:のテキストボックス(現地語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_CitiesTownsVillages_L() As System.Windows.Forms.TextBox
        Get
            Return txt_C_CitiesTownsVillages_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property


    ''' <summary>
    ''' P_  lbl_C_Address
    ''' </summary>
    ''' <value>番地:のラベル</value>
    ''' <returns>番地:のラベル</returns>
    ''' <remarks></remarks>
    Public Property P_lbl_C_Address() As System.Windows.Forms.Label
        Get
            Return lbl_C_Address
        End Get
        Set(value As System.Windows.Forms.Label)
        End Set
    End Property

    ''' <summary>
    ''' P_  txt_C_Address_E
    ''' </summary>
    ''' <value>番地:のテキストボックス(英語)</value>
    ''' <returns>番地:のテキストボックス(英語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Address_E() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Address_E
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property
    ''' <summary>
    ''' P_  txt_C_Address_L
    ''' </summary>
    ''' <value>番地:のテキストボックス(現地語)</value>
    ''' <returns>番地:のテキストボックス(現地語)</returns>
    ''' <remarks></remarks>
    Public Property P_txt_C_Address_L() As System.Windows.Forms.TextBox
        Get
            Return txt_C_Address_L
        End Get
        Set(value As System.Windows.Forms.TextBox)
        End Set
    End Property

#End Region

#Region "subLoad"
    ''' <summary>
    ''' 画面初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoad() Handles MyBase.Load
        ' Every handler in this class follows one pattern: log start, do the work, and on an
        ' exception log it, store it in CommonUtils.errorContent and show message CE00159 with
        ' mode 0. The Finally logs the end on every path.
        CommonLog.Loggers.Out.Info("subLoad() start")

        Try
            '固定表示設定
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ' Together with FixedSingle, this stops the user from resizing or maximizing the form.
            Me.MaximizeBox = False

            '言語設定
            subSetLanguage()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            ' Errors raised inside subSetLanguage or subSetOthersLan are rethrown there and end up
            ' here.
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subLoad() end")
        End Try
    End Sub

#End Region

#Region "サブルーチン"

#Region "subBtnCDevelopsFormClick"
    ''' <summary>
    ''' ひな形から展開 ボタン押下
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub subBtnCDevelopsFormClick(sender As Object, e As EventArgs) Handles btn_C_DevelopsForm.Click
        CommonLog.Loggers.Out.Info("subBtnCDevelopsFormClick(Object,EventArgs) start")

        Try
            Dim strKeyInfoData As String = String.Empty
            Dim strIniDateFilePath As String = String.Empty

            ' Same path that the save handler writes to, so a template saved earlier is what gets
            ' loaded here.
            strIniDateFilePath = CommonUtils.P_strDataPath & C_C_C_DEVELOPSFORM & ".ini"

            'Iniファイル存在チェック
            comFileIo = New CommonFileIo
            ' A missing file shows CW00010 and returns before anything on screen changes.
            If comFileIo.funcBoolExistsFile(strIniDateFilePath) = False Then
                CommonUtils.P_FuncMsgDisp("CW00010", 0, "")
                ' Exit Sub inside Try still runs the Finally, so the end log line is written.
                Exit Sub
            End If

            'ひな形から展開しますか？更新されたデータはすべて失われます。 
            '続けますか？
            If CommonUtils.P_FuncMsgDisp("CW00025", 1, "") = 2 Then
                ' A reply of 2 to the confirmation leaves every box as it was.
                Exit Sub
            End If

            'Ctrlコントロールを初期化
            For Each Ctrl As System.Windows.Forms.Control In Me.Controls
                ' Only TextBoxes that are direct children of the form are cleared. The
                ' organization ID and country combos are not cleared here; they are overwritten
                ' further down.
                If TypeOf Ctrl Is TextBox Then
                    CType(Ctrl, TextBox).Text = String.Empty
                End If
            Next

            '汎用データ入力画面へ反映
            strKeyInfoData = String.Empty
            '機関ID:を取得
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_ORGANIZATIONID, strIniDateFilePath, strKeyInfoData)
            ' The read returns its value through strKeyInfoData. The variable is reset to empty
            ' before every read, so a read that leaves it untouched gives an empty box rather than
            ' the value of the key before it.
            txt_C_OrganizationID.Text = strKeyInfoData

            '会社ID:を取得
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_COMPANYID, strIniDateFilePath, strKeyInfoData)
            ' Company ID is written to the box as read. The half-width key filter applies only to
            ' typing, not to text set from code.
            txt_C_CompanyID.Text = strKeyInfoData

            '会社名:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_COMPANYNAME_E, strIniDateFilePath, strKeyInfoData)
            ' Line breaks in an ini value are not stripped here; the Validated handlers remove
            ' CRLF only after the user leaves a box.
            txt_C_CompanyName_E.Text = strKeyInfoData

            '会社名:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_COMPANYNAME_L, strIniDateFilePath, strKeyInfoData)
            txt_C_CompanyName_L.Text = strKeyInfoData

            '部署名:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_DEPARTMENTNAME_E, strIniDateFilePath, strKeyInfoData)
            txt_C_DepartmentName_E.Text = strKeyInfoData

            '部署名:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_DEPARTMENTNAME_L, strIniDateFilePath, strKeyInfoData)
            txt_C_DepartmentName_L.Text = strKeyInfoData

            '役職:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_POST_E, strIniDateFilePath, strKeyInfoData)
            txt_C_Post_E.Text = strKeyInfoData

            '役職:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_POST_L, strIniDateFilePath, strKeyInfoData)
            txt_C_Post_L.Text = strKeyInfoData

            '依頼者名:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_CLIENTNAME_E, strIniDateFilePath, strKeyInfoData)
            txt_ClientName_E.Text = strKeyInfoData

            '依頼者名:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_CLIENTNAME_L, strIniDateFilePath, strKeyInfoData)
            txt_ClientName_L.Text = strKeyInfoData

            'e-mailアドレス:を取得
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_MAIIL, strIniDateFilePath, strKeyInfoData)
            txt_C_Mail.Text = strKeyInfoData

            '電話番号:を取得
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_TELNO, strIniDateFilePath, strKeyInfoData)
            ' Telephone and extension values also skip their key-press filters when loaded, so a
            ' stored value with other characters shows unchanged.
            txt_C_TelNo.Text = strKeyInfoData

            '内線番号:を取得
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_EXTENSIONNO, strIniDateFilePath, strKeyInfoData)
            txt_C_ExtensionNo.Text = strKeyInfoData

            '郵便番号:を取得
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_POSTALNO, strIniDateFilePath, strKeyInfoData)
            txt_C_PostalNo.Text = strKeyInfoData

            '国:を取得
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_COUNTRY, strIniDateFilePath, strKeyInfoData)
            ' Country is restored by SelectedValue, matching the save side, which stores
            ' Convert.ToString of SelectedValue. The stored text must therefore equal a value in
            ' the country list, not its display text.
            pul_C_Country.SelectedValue = strKeyInfoData

            '都道府県:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_PREFECTURES_E, strIniDateFilePath, strKeyInfoData)
            txt_C_Prefectures_E.Text = strKeyInfoData

            '都道府県:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_PREFECTURES_L, strIniDateFilePath, strKeyInfoData)
            txt_C_Prefectures_L.Text = strKeyInfoData

            '市町村:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_E, strIniDateFilePath, strKeyInfoData)
            txt_C_CitiesTownsVillages_E.Text = strKeyInfoData

            '市町村:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_L, strIniDateFilePath, strKeyInfoData)
            txt_C_CitiesTownsVillages_L.Text = strKeyInfoData

            '番地:を取得(英語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_ADDRESS_E, strIniDateFilePath, strKeyInfoData)
            txt_C_Address_E.Text = strKeyInfoData

            '番地:を取得(現地語)
            strKeyInfoData = String.Empty
            CommonUtils.P_FuncIniGetIniValue(C_C_C_DEVELOPSFORM, C_ADDRESS_L, strIniDateFilePath, strKeyInfoData)
            ' Last of the 21 keys. Its order mirrors the write order in the save handler, though
            ' the ini lookup does not depend on order.
            txt_C_Address_L.Text = strKeyInfoData

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnCDevelopsFormClick(Object,EventArgs) end")
        End Try
    End Sub

#End Region

#Region "subBtnPRegistersFormClick"
    ''' <summary>
    ''' ひな形として登録 ボタン押下
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub subBtnPRegistersFormClick(sender As Object, e As EventArgs) Handles btn_C_RegistersForm.Click
        ' Writes the current screen values as the template read by the load handler.
        CommonLog.Loggers.Out.Info("subBtnPRegistersFormClick(Object,EventArgs) start")

        Try
            '確認メッセージ
            If CommonUtils.P_FuncMsgDisp("CW00017", 1, "") = 2 Then
                ' A reply of 2 returns before the file is touched, so any existing template stays
                ' intact.
                Exit Sub
            End If

            ' If no country is selected, the country is written as an empty value and the later
            ' keys are still written.
            Dim strKeyInfoData As String = String.Empty
            Dim strIniDateFilePath As String = String.Empty

            ' Same file the load handler checks and reads.
            strIniDateFilePath = CommonUtils.P_strDataPath & C_C_C_DEVELOPSFORM & ".ini"

            'iniファイルを作成(同名の場合は中身を書きこむ)
            Dim SW As New System.IO.StreamWriter(strIniDateFilePath, False, System.Text.Encoding.Unicode)
            ' Opening with append False creates the file or empties an existing one. Keys from an
            ' older template therefore cannot survive, and the file holds exactly the 21 keys
            ' written next, each taken straight from the control's Text, or from SelectedValue for
            ' country.
            SW.Close()

            '機関ID:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_ORGANIZATIONID, strIniDateFilePath, txt_C_OrganizationID.Text)

            '会社ID:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_COMPANYID, strIniDateFilePath, txt_C_CompanyID.Text)

            '会社名:をiniファイルに書き込み(英語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_COMPANYNAME_E, strIniDateFilePath, txt_C_CompanyName_E.Text)

            '会社名:をiniファイルに書き込み(現地語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_COMPANYNAME_L, strIniDateFilePath, txt_C_CompanyName_L.Text)

            '部署名:をiniファイルに書き込み(英語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_DEPARTMENTNAME_E, strIniDateFilePath, txt_C_DepartmentName_E.Text)

            '部署名:をiniファイルに書き込み(現地語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_DEPARTMENTNAME_L, strIniDateFilePath, txt_C_DepartmentName_L.Text)

            '役職:をiniファイルに書き込み(英語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_POST_E, strIniDateFilePath, txt_C_Post_E.Text)

            '役職:をiniファイルに書き込み(現地語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_POST_L, strIniDateFilePath, txt_C_Post_L.Text)

            '依頼者名:をiniファイルに書き込み(英語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_CLIENTNAME_E, strIniDateFilePath, txt_ClientName_E.Text)

            '依頼者名:をiniファイルに書き込み(現地語)
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_CLIENTNAME_L, strIniDateFilePath, txt_ClientName_L.Text)

            'e-mailアドレス:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_MAIIL, strIniDateFilePath, txt_C_Mail.Text)
            '電話番号:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_TELNO, strIniDateFilePath, txt_C_TelNo.Text)
            '内線番号:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_EXTENSIONNO, strIniDateFilePath, txt_C_ExtensionNo.Text)
            '郵便番号:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_POSTALNO, strIniDateFilePath, txt_C_PostalNo.Text)
            '国:をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_COUNTRY, strIniDateFilePath, Convert.ToString(pul_C_Country.SelectedValue))
            '都道府県(英):をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_PREFECTURES_E, strIniDateFilePath, txt_C_Prefectures_E.Text)
            '都道府県(現地語):をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_PREFECTURES_L, strIniDateFilePath, txt_C_Prefectures_L.Text)
            '市町村(英):をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_E, strIniDateFilePath, txt_C_CitiesTownsVillages_E.Text)
            '市町村(現地語):をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_L, strIniDateFilePath, txt_C_CitiesTownsVillages_L.Text)
            '番地(英):をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_ADDRESS_E, strIniDateFilePath, txt_C_Address_E.Text)
            '番地(現地語):をiniファイルに書き込み
            CommonUtils.P_FunclngWriterIni(C_C_C_DEVELOPSFORM, C_ADDRESS_L, strIniDateFilePath, txt_C_Address_L.Text)


        Catch ex As Exception
            ' Any failure here is logged and shown as CE00159. The
            ' part of the file already written stays.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnPRegistersFormClick(Object,EventArgs) end")
        End Try
    End Sub

#End Region

#Region "subBtnOKClick"
    ''' <summary>
    ''' OKボタン押下
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub subBtnOKClick(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' Confirms the dialog: keeps the current values as the new snapshot, so a later close-box
        ' close restores them rather than older ones.
        CommonLog.Loggers.Out.Info("subBtnOKClick(Object,EventArgs) start")

        Try
            '情報を保持
            subRestoreInfo()

            ' Only the English and local company names and requester names are passed on. The
            ' other fields stay in this form's controls and snapshot.
            C_BasicInfo.subSetClientInfo(txt_C_CompanyName_E.Text, txt_C_CompanyName_L.Text, txt_ClientName_E.Text, txt_ClientName_L.Text)

            '画面を閉じる
            Me.Hide()
            ' Hide raises VisibleChanged with Visible false, which re-enables Owner before it is
            ' brought to the front. Owner must be set, since both places dereference it.
            Owner.BringToFront()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnOKClick(Object,EventArgs) end")
        End Try
    End Sub

#End Region

#Region "subKeyPressCheckNum"
    ''' <summary>
    ''' キープレス 半角数字(マイナス)チェック
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">キープレスイベント</param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckNum(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_C_PostalNo.KeyPress, txt_C_ExtensionNo.KeyPress
        ' Serves the postal and extension boxes. The decision on each key is made by
        ' CommonUtils.P_SubCheckNum, which gets the KeyPressEventArgs and so can mark the key as
        ' handled.
        CommonLog.Loggers.Out.Info("subKeyPressCheckNum(Object,KeyPressEventArgs) start")

        Try
            'キーイベントうちけし
            CommonUtils.P_SubCheckNum(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckNum(Object,KeyPressEventArgs) end")
        End Try


    End Sub

#End Region

#Region "subKeyPressCheckNumPlus"
    ''' <summary>
    ''' キープレス 半角数字(マイナス)チェック
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">キープレスイベント</param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckNumPlus(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_C_TelNo.KeyPress
        ' Serves only the telephone box, which uses P_SubCheckNumPlus instead of the postal and
        ' extension filter.
        CommonLog.Loggers.Out.Info("subKeyPressCheckNumPlus(Object,KeyPressEventArgs) start")

        Try
            'キーイベント打ち消し
            CommonUtils.P_SubCheckNumPlus(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckNumPlus(Object,KeyPressEventArgs) end")
        End Try


    End Sub

#End Region

#Region "subKeyPressCheckEngNum"
    ''' <summary>
    ''' キープレス 半角英数記号スペース(マイナス、改行、スペース)チェック
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">キープレスイベント</param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckEngNum(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_C_CompanyID.KeyPress, txt_C_Mail.KeyPress, txt_C_Prefectures_E.KeyPress, txt_ClientName_E.KeyPress, txt_C_Address_E.KeyPress, txt_C_DepartmentName_E.KeyPress, txt_C_Post_E.KeyPress, txt_C_CompanyName_E.KeyPress, txt_C_CitiesTownsVillages_E.KeyPress
        ' Serves the company ID, mail and every _E box. Both checks run on the same event args,
        ' the half-width check first and then the Enter check.
        CommonLog.Loggers.Out.Info("subKeyPressCheckEngNum(Object,KeyPressEventArgs) start")
        Try
            'キーイベント打ち消し        
            CommonUtils.P_SubCheckCheckAllHalf(e)

            ' Runs even if the first check has already handled the key. The local-language boxes
            ' with their own KeyPress handler get only this check.
            CommonUtils.P_SubCheckEnter(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckEngNum(Object,KeyPressEventArgs) end")
        End Try


    End Sub

#End Region
    

#Region "subAClientInfoFormClosing"
    ''' <summary>
    ''' A-1.依頼者情報画面Close
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub subAClientInfoFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Turns the close box into "cancel": the form is kept alive and hidden, and unconfirmed
        ' edits are thrown away.
        CommonLog.Loggers.Out.Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) start")

        Try
            ' Only a user-initiated close is intercepted. Other close reasons, such as the owner
            ' closing, let the form close normally.
            If e.CloseReason = CloseReason.UserClosing Then
                ' Cancelling keeps this instance, with its controls, for the next time it is
                ' shown.
                e.Cancel = True
                Me.Hide()
                ' Runs after Hide, so the hidden form gets the snapshot back. Example: company "X"
                ' when shown, user types "Y", then closes; the box holds "X" again when reshown.
                ' Hide does not retake the snapshot, because that happens only when Visible
                ' becomes true.
                subReflect()
                ' Owner was already re-enabled by the VisibleChanged handler that Hide raised.
                Owner.BringToFront()
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) end")
        End Try
    End Sub
#End Region

#Region "Public Sub ClientInfo(pstrVer As String)"
    ''' <summary>
    ''' 化学品画面バージョン情報
    ''' </summary>
    ''' <param name="pstrVer">ツールバージョン</param>
    ''' <remarks></remarks>
    Public Sub New(pstrVer As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        CommonLog.Loggers.Out.Info("New(String) start")
        ' InitializeComponent must run before anything else here, because every later line uses
        ' the controls it creates.
        Try
            InitializeComponent()
            ' InitializeComponent() 呼び出しの後で初期化を追加します。

            strVer = pstrVer

            ' The handler is attached before owner-draw mode is switched on, so it is already in
            ' place when drawing begins.
            AddHandler txt_C_OrganizationID.DrawItem, AddressOf subOrganizationID_DrawItem

            ' Without owner-draw mode the DrawItem event would not fire and the default drawing
            ' would be used.
            txt_C_OrganizationID.DrawMode = DrawMode.OwnerDrawFixed
            ' Item heights are set after DrawMode because a fixed item height applies to
            ' owner-drawn lists.
            CommonUtils.P_SubSetItemHeight(txt_C_OrganizationID)
            pul_C_Country.subSetItemHeight()
            ' Items are loaded here, once per instance, not on each showing.
            subOrganizationIDDataInit()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("New(String) end")
        End Try

    End Sub

#End Region

#Region "subCClientInfoVisibleChanged"
    ''' <summary>
    ''' 依頼者情報画面可視設定変更イベント
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub subCClientInfoVisibleChanged(sender As Object, e As EventArgs) _
        Handles Me.VisibleChanged
        ' Shows trigger the snapshot that the close box later restores; hides give input back to
        ' the owner.
        CommonLog.Loggers.Out.Info("subCClientInfoVisibleChanged() start")

        Try
            ' Every show, including the first, retakes the snapshot from whatever the controls
            ' hold at that moment.
            If Me.Visible = True Then
                '情報を保持
                subRestoreInfo()
                ' Initial focus goes to the load-template button rather than to an input box.
                Me.ActiveControl = btn_C_DevelopsForm
                ' Puts the caret after the organization ID text with a zero-length selection, so
                ' the text is not shown highlighted.
                txt_C_OrganizationID.Select(txt_C_OrganizationID.Text.Length(), 0)
            Else                
                ' Runs on every hide, whether it comes from OK, the close box or any other Hide
                ' call.
                Owner.Enabled = True
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subCClientInfoVisibleChanged() end")
        End Try

    End Sub
#End Region


#Region "会社名(英語)"
    Private Sub txt_C_CompanyName_E_Validated(sender As Object, e As EventArgs) Handles txt_C_CompanyName_E.Validated
        ' Replace removes only CRLF pairs. For example, "Ab" CRLF "Cd" becomes "AbCd", while a
        ' lone CR or LF stays. Only six boxes in this class get this cleanup: company, department
        ' and cities, each _E and _L.
        txt_C_CompanyName_E.Text = txt_C_CompanyName_E.Text.Replace(vbNewLine, String.Empty)
    End Sub
#End Region

#Region "会社名(現地語)"
    ''' <summary>
    ''' Local-language boxes get only the Enter check, without the half-width check used on the _E
    ''' boxes, so any script can be typed.
    ''' </summary>
    Private Sub txt_C_CompanyName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_C_CompanyName_L.KeyPress
        CommonUtils.P_SubCheckEnter(e)
    End Sub

    Private Sub txt_C_CompanyName_L_Validated(sender As Object, e As EventArgs) Handles txt_C_CompanyName_L.Validated
        ' Cleans up text that arrived with line breaks despite the Enter check, for example by
        ' pasting; removal happens once focus leaves the box.
        txt_C_CompanyName_L.Text = txt_C_CompanyName_L.Text.Replace(vbNewLine, String.Empty)
    End Sub
#End Region

#Region "部署名(英語)"
    Private Sub txt_C_DepartmentName_E_Validated(sender As Object, e As EventArgs) Handles txt_C_DepartmentName_E.Validated
        txt_C_DepartmentName_E.Text = txt_C_DepartmentName_E.Text.Replace(vbNewLine, String.Empty)
    End Sub


#End Region

#Region "部署名(現地語)"

    Private Sub txt_C_DepartmentName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_C_DepartmentName_L.KeyPress
        ' Same Enter-only filter as the local company name box.
        CommonUtils.P_SubCheckEnter(e)
    End Sub

    Private Sub txt_C_DepartmentName_L_Validated(sender As Object, e As EventArgs) Handles txt_C_DepartmentName_L.Validated
        txt_C_DepartmentName_L.Text = txt_C_DepartmentName_L.Text.Replace(vbNewLine, String.Empty)
    End Sub

#End Region


#Region "市町村(英語)"
    Private Sub txt_C_CitiesTownsVillages_E_Validated(sender As Object, e As EventArgs) Handles txt_C_CitiesTownsVillages_E.Validated
        txt_C_CitiesTownsVillages_E.Text = txt_C_CitiesTownsVillages_E.Text.Replace(vbNewLine, String.Empty)
    End Sub
#End Region


#Region "市町村(現地語)"
    Private Sub txt_C_CitiesTownsVillages_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_C_CitiesTownsVillages_L.KeyPress
        ' Same Enter-only filter as the other local-language boxes.
        CommonUtils.P_SubCheckEnter(e)
    End Sub

    Private Sub txt_C_CitiesTownsVillages_L_Validated(sender As Object, e As EventArgs) Handles txt_C_CitiesTownsVillages_L.Validated
        txt_C_CitiesTownsVillages_L.Text = txt_C_CitiesTownsVillages_L.Text.Replace(vbNewLine, String.Empty)
    End Sub
#End Region

#Region "機関ID"

    ''' <summary>
    ''' Draws each organization ID entry and the edit area in the control's own font, centered
    ''' vertically within the item bounds.
    ''' </summary>
    Private Sub subOrganizationID_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs)
        ' Draws the normal or selected background, so the text below uses e.ForeColor to contrast
        ' with it.
        e.DrawBackground()

        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        Dim Text As String
        ' Index -1 is the edit portion when no list item is being drawn; the combo's current text
        ' is shown there instead.
        If e.Index > -1 Then
            Text = cmb.Items(e.Index).ToString()
        Else
            Text = cmb.Text
        End If
        Dim B As New SolidBrush(e.ForeColor)
        ' Vertical offset that centers the text. Example: bounds height 20 and measured text
        ' height 14 give (20 - 14) / 2 = 3, so the text is drawn 3 pixels below Bounds.Y.
        Dim Y As Single = (e.Bounds.Height - e.Graphics.MeasureString(Text, Me.txt_C_OrganizationID.Font).Height) / 2
        e.Graphics.DrawString(Text, Me.txt_C_OrganizationID.Font, B, e.Bounds.X, e.Bounds.Y + Y)
        ' The brush is created for each item and disposed once that item is drawn.
        B.Dispose()
        ' Draws the focus cue when the item state calls for it.
        e.DrawFocusRectangle()

    End Sub

#End Region

#Region "言語設定"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        ' Called from Load. The order matters: the form is translated, then the title is rebuilt,
        ' then the country list's language is set, then fonts are applied, and the country list is
        ' refreshed last so it reflects both.
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try
            '言語クラス宣言
            comLanguage = New CommonLanguageManager

            '言語変換
            comLanguage.subTranslateForm(Me)
            'その他の言語変換
            subSetOthersLan()
            '国
            If CommonUtils.P_strLanName.Equals("Chinese") Then
                ' If P_strLanName is none of the three names checked, LanguageFlg keeps whatever
                ' value it already had.
                pul_C_Country.LanguageFlg = pulCountry.enmLanguageFlg.Chinese
            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                pul_C_Country.LanguageFlg = pulCountry.enmLanguageFlg.Japanese
            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                pul_C_Country.LanguageFlg = pulCountry.enmLanguageFlg.English
            End If

            ' Fonts are applied after translation, so translated text is shown in the font chosen
            ' for the language.
            CommonUtils.P_SubSetControlFont(Me)
            ' Refresh comes after LanguageFlg is set, so the list is rebuilt in that language.
            pul_C_Country.subRefresh()


        Catch ex As Exception
            ' Rethrown to subLoad, whose handler logs the error and shows CE00159.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

#Region "機関ID コンボ項目初期化"
    ''' <summary>
    ''' 機関ID コンボ項目初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subOrganizationIDDataInit()
        ' Clearing first means a repeated call leaves three entries instead of adding duplicates.
        txt_C_OrganizationID.Items.Clear()
        ' The empty first entry lets the user select no organization ID scheme.
        txt_C_OrganizationID.Items.Add("")
        txt_C_OrganizationID.Items.Add("DUNS")
        txt_C_OrganizationID.Items.Add("CII")
    End Sub
#End Region

#Region "その他の言語変換"
    ''' <summary>
    ''' その他の言語変換
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")

        Try
            '変換用文字
            Dim strTitle1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Dim strTitle2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
            Dim strTitle3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", "")

            ' This overwrites any title set by subTranslateForm. For a name other than the three
            ' checked, that translated title is left unchanged.
            If CommonUtils.P_strLanName.Equals("Japanese") Then
                Me.Text = strTitle1 & Space(25) & strTitle2 & Space(21) & strTitle3 & strVer
            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                ' English uses shorter gaps. With parts "A", "B", "C" and version "1.0", the title
                ' is "A", 15 spaces, "B", 14 spaces, "C1.0"; the version follows the third part
                ' directly.
                Me.Text = strTitle1 & Space(15) & strTitle2 & Space(14) & strTitle3 & strVer
            ElseIf CommonUtils.P_strLanName.Equals("Chinese") Then
                ' Chinese uses the same gaps as Japanese, 25 and 21 spaces.
                Me.Text = strTitle1 & Space(25) & strTitle2 & Space(21) & strTitle3 & strVer
            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub
#End Region

#Region "subRestoreInfo"
    ''' <summary>
    ''' 情報を保持
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subRestoreInfo()
        ' Copies the screen into stru_ClientInfo; subReflect does the reverse.
        CommonLog.Loggers.Out.Info("subRestoreInfo() start")

        Try

            ' The members are written in place, since With on a field of structure type works on
            ' the field itself rather than on a copy.
            With stru_ClientInfo
                .機関ID = txt_C_OrganizationID.Text
                .会社ID = txt_C_CompanyID.Text
                .会社名_E = txt_C_CompanyName_E.Text
                .会社名_L = txt_C_CompanyName_L.Text
                .部署名_E = txt_C_DepartmentName_E.Text
                .部署名_L = txt_C_DepartmentName_L.Text
                .役職_E = txt_C_Post_E.Text
                .役職_L = txt_C_Post_L.Text
                .依頼者名_E = txt_ClientName_E.Text
                .依頼者名_L = txt_ClientName_L.Text
                .mailアドレス = txt_C_Mail.Text
                .電話番号 = txt_C_TelNo.Text
                .内線番号 = txt_C_ExtensionNo.Text
                .郵便番号 = txt_C_PostalNo.Text
                ' With no country selected, CStr gives Nothing instead of throwing.
                .国 = CStr(pul_C_Country.SelectedValue)
                .都道府県_E = txt_C_Prefectures_E.Text
                .都道府県_L = txt_C_Prefectures_L.Text
                .市町村_E = txt_C_CitiesTownsVillages_E.Text
                .市町村_L = txt_C_CitiesTownsVillages_L.Text
                .番地_E = txt_C_Address_E.Text
                .番地_L = txt_C_Address_L.Text
            End With

        Catch ex As Exception
            ' Rethrown so the calling handler, VisibleChanged or OK, reports it. An exception here
            ' in the OK handler means the names are not passed on and the form stays open.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subRestoreInfo() end")
        End Try
    End Sub
#End Region

#Region "subReflect"
    ''' <summary>
    ''' 情報を反映
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subReflect()
        ' Writes the snapshot back into the controls, used only when a user close is cancelled.
        CommonLog.Loggers.Out.Info("subReflect() start")

        Try
            ' Each value goes back to the control it was taken from in subRestoreInfo, so the two
            ' lists must be kept in step.
            With stru_ClientInfo
                txt_C_OrganizationID.Text = .機関ID
                txt_C_CompanyID.Text = .会社ID
                txt_C_CompanyName_E.Text = .会社名_E
                txt_C_CompanyName_L.Text = .会社名_L
                txt_C_DepartmentName_E.Text = .部署名_E
                txt_C_DepartmentName_L.Text = .部署名_L
                txt_C_Post_E.Text = .役職_E
                txt_C_Post_L.Text = .役職_L
                txt_ClientName_E.Text = .依頼者名_E
                txt_ClientName_L.Text = .依頼者名_L
                txt_C_Mail.Text = .mailアドレス
                txt_C_TelNo.Text = .電話番号
                txt_C_ExtensionNo.Text = .内線番号
                txt_C_PostalNo.Text = .郵便番号
                ' The country is restored by SelectedValue. A snapshot taken with no country
                ' selected holds Nothing here.
                pul_C_Country.SelectedValue = .国
                txt_C_Prefectures_E.Text = .都道府県_E
                txt_C_Prefectures_L.Text = .都道府県_L
                txt_C_CitiesTownsVillages_E.Text = .市町村_E
                txt_C_CitiesTownsVillages_L.Text = .市町村_L
                txt_C_Address_E.Text = .番地_E
                txt_C_Address_L.Text = .番地_L
            End With

        Catch ex As Exception
            ' Rethrown to the FormClosing handler, which logs it and shows CE00159. The form is
            ' already hidden by then.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subReflect() end")
        End Try
    End Sub
#End Region

#End Region

End Class
