' Builds part of a Windows Forms dialog that holds two blocks of contact and address fields: a
' publisher block (controls with P in their names) and an authorizer block (controls with A in
' their names). Most fields come as a pair of text boxes, one for English (_E) and one for the
' local language (_L). Public properties hand the form's controls to outside code. On load the
' form turns off maximizing, applies the display language and moves focus to the copy button.
' Clicking that button reads one INI file, after the user confirms, and writes its values into the
' publisher block only.
Imports Common

Partial Public Class C_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form


#Region "ヘッダー"

    ''' <summary>
    ''' Every property in this class follows this pattern: the getter returns the form's own control
    ''' object, and the setter is empty, so assigning to the property does nothing. To change what a
    ''' control shows, get it through the property and set its members, for example
    ''' P_txt_P_CompanyID.Text, which acts on the live control.
    ''' </summary>
    Public Property P_lbl_P_OrganizationID() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_OrganizationID
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    ''' <summary>
    ''' The organization ID is a ComboBox, not a TextBox. The copy handler sets its Text directly,
    ''' so a value read from the INI file shows even if it matches no item in the list.
    ''' </summary>
    Public Property P_txt_P_OrganizationID() As System.Windows.Forms.ComboBox
        Get
            Return Me.txt_P_OrganizationID
        End Get
        Set(ByVal Value As System.Windows.Forms.ComboBox)

        End Set
    End Property

    Public Property P_lbl_P_CompanyID() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_CompanyID
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    ''' <summary>
    ''' Like the organization ID, the copy handler overwrites the company ID from the INI file with
    ''' no check on format or length.
    ''' </summary>
    Public Property P_txt_P_CompanyID() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_CompanyID
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property


#End Region

#Region "発行元情報"

    ''' <summary>
    ''' From here each item has a label plus a pair of boxes, _E and _L. The copy handler fills each
    ''' box of a pair from its own INI key, so one box of a pair can end up empty while the other is
    ''' filled.
    ''' </summary>
    Public Property P_lbl_P_CompanyName() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_CompanyName
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_CompanyName_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_CompanyName_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_P_CompanyName_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_CompanyName_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_DepartmentName() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_DepartmentName
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_DepartmentName_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_DepartmentName_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_P_DepartmentName_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_DepartmentName_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_Post() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_Post
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_Post_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Post_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_P_Post_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Post_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_PublisherName() As System.Windows.Forms.Label
        Get
            Return Me.lbl_PublisherName
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_PublisherName_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_PublisherName_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_PublisherName_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_PublisherName_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_Mail() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_Mail
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    ''' <summary>
    ''' Mail, telephone, extension and postal number each have one box, not an _E/_L pair, so the
    ''' copy handler reads one key for each.
    ''' </summary>
    Public Property P_txt_P_Mail() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Mail
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_TelNo() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_TelNo
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_TelNo() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_TelNo
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_ExtensionNo() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_ExtensionNo
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_ExtensionNo() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_ExtensionNo
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_PostalNo() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_PostalNo
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_PostalNo() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_PostalNo
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_Country() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_Country
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    ''' <summary>
    ''' The publisher country is a ComboBox that the copy handler sets through SelectedValue, not
    ''' Text. The INI value must therefore match the combo box's value member, not its displayed
    ''' text.
    ''' </summary>
    Public Property P_pul_P_Country() As System.Windows.Forms.ComboBox
        Get
            Return Me.pul_P_Country
        End Get
        Set(ByVal Value As System.Windows.Forms.ComboBox)

        End Set
    End Property

    Public Property P_lbl_P_Prefectures() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_Prefectures
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_Prefectures_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Prefectures_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_P_Prefectures_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Prefectures_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_CitiesTownsVillages() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_CitiesTownsVillages
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_CitiesTownsVillages_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_CitiesTownsVillages_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_P_CitiesTownsVillages_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_CitiesTownsVillages_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_P_Address() As System.Windows.Forms.Label
        Get
            Return Me.lbl_P_Address
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_P_Address_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Address_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_P_Address_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_P_Address_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

#End Region

#Region "認定事業者"

    ''' <summary>
    ''' The authorizer block mirrors the publisher block from department name onward. It has no
    ''' company name and no ID fields. The copy handler in this class never writes to any of these A
    ''' controls.
    ''' </summary>
    Public Property P_lbl_A_DepartmentName() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_DepartmentName
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_DepartmentName_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_DepartmentName_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_A_DepartmentName_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_DepartmentName_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_Post() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_Post
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_Post_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Post_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_A_Post_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Post_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_AuthorizerName() As System.Windows.Forms.Label
        Get
            Return Me.lbl_AuthorizerName
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_AuthorizerName_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_AuthorizerName_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_AuthorizerName_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_AuthorizerName_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_Mail() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_Mail
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_Mail() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Mail
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_TelNo() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_TelNo
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_TelNo() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_TelNo
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_ExtensionNo() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_ExtensionNo
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_ExtensionNo() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_ExtensionNo
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_PostalNo() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_PostalNo
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_PostalNo() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_PostalNo
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_Country() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_Country
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    ''' <summary>
    ''' The authorizer country is a ComboBox, like pul_P_Country. No code in this class sets its
    ''' selection.
    ''' </summary>
    Public Property P_pul_A_Country() As System.Windows.Forms.ComboBox
        Get
            Return Me.pul_A_Country
        End Get
        Set(ByVal Value As System.Windows.Forms.ComboBox)

        End Set
    End Property

    Public Property P_lbl_A_Prefectures() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_Prefectures
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_Prefectures_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Prefectures_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_A_Prefectures_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Prefectures_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_CitiesTownsVillages() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_CitiesTownsVillages
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_CitiesTownsVillages_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_CitiesTownsVillages_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_A_CitiesTownsVillages_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_CitiesTownsVillages_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_lbl_A_Address() As System.Windows.Forms.Label
        Get
            Return Me.lbl_A_Address
        End Get
        Set(ByVal Value As System.Windows.Forms.Label)

        End Set
    End Property

    Public Property P_txt_A_Address_E() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Address_E
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

    Public Property P_txt_A_Address_L() As System.Windows.Forms.TextBox
        Get
            Return Me.txt_A_Address_L
        End Get
        Set(ByVal Value As System.Windows.Forms.TextBox)

        End Set
    End Property

#End Region

#Region "ロード"
    ''' <summary>
    ''' ロード
    ''' </summary>
    Private Sub subLoad() Handles MyBase.Load
        ' Every start log line has a matching end log line in the Finally block. The end line is
        ' written even when an exception is caught.
        CommonLog.Loggers.Out().Info("subLoad() start")
        ' The steps run in order: turn off maximize, apply the language, then set focus. If
        ' subSetLanguage throws, focus is never set, and the catch below shows the error message
        ' instead.
        Try
            'リサイズ
            Me.MaximizeBox = False

            '表示言語の設定
            subSetLanguage()

            ' Focus goes to the button whose Click event runs subBtnPDevelopsFormClick, the one
            ' action this class handles besides Load.
            btn_P_DevelopsForm.Focus()

        Catch ex As Exception
            ' The full exception text, including its stack trace, goes to the error log before
            ' anything is shown to the user.
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' The exception is stored in the shared errorContent field before the message call.
            ' Anything that reads errorContent while the message is shown therefore sees this
            ' exception.
            errorContent = ex
            ' Load and the copy handler both report failures with this same message code and the
            ' same arguments.
            P_FuncMsgDisp("CE00159", 0, "")

        Finally
            ' This also runs after an exception is caught, so the log always closes the Load
            ' entry.
            CommonLog.Loggers.Out().Info("subLoad() end")
        End Try
    End Sub

#End Region

#Region "ボタンクリック"
    ''' <summary>
    ''' 発行元情報を開発コード（発行元）からコピー
    ''' </summary>
    Private Sub subBtnPDevelopsFormClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_P_DevelopsForm.Click
        ' The handler moves through three outcomes in turn. If the INI file is missing, it shows a
        ' warning and stops. If it exists, it asks the user, and Cancel stops. Any other answer
        ' copies every publisher value.
        CommonLog.Loggers.Out().Info("subBtnPDevelopsFormClick(Object,EventArgs) start")
        Try
            ' sRtn is one buffer shared by every read below. It is cleared before each call so
            ' that, if a read leaves it unchanged, the previous key's value is not written into
            ' the next control.
            Dim sRtn As String = String.Empty
            ' The INI path is built by appending the file name to P_strDataPath with no separator
            ' added. P_strDataPath must therefore already end with a path separator, or the name
            ' gets glued onto the last folder name.
            Dim INIPath As String = String.Empty

            '初期値設定ファイルのパス
            INIPath = P_strDataPath + "C_P_DevelopsForm.ini"

            ' comFileIo is a class field, not a local variable, so each click replaces the
            ' instance from any earlier click.
            comFileIo = New CommonFileIo
            ' The confirmation prompt appears only when the file exists, because the ElseIf runs
            ' only after this check fails. A missing file changes no control.
            If comFileIo.funcBoolExistsFile(INIPath) = False Then
                '初期値設定ファイルが存在しない場合
                'メッセージを表示します。
                P_FuncMsgDisp("CW00008", 0, "")
                ' Exit Sub inside the Try still runs the Finally block. Both early exits, missing
                ' file and Cancel, therefore still log the end line.
                Exit Sub

            ElseIf P_FuncMsgDisp("CW00023", 1, "") = MsgBoxResult.Cancel Then
                '初期値設定ファイルが存在する場合
                '初期値を表示しますか。
                Exit Sub

            Else
                '初期値ファイルを読込み、対象の項目にセットする

                '【発行元情報_頭】ヘッダー
                '組織ID
                sRtn = String.Empty
                ' Every read in this branch uses the same section, C_A_P_DEVELOPSFORM, and only
                ' the key changes. Adding a field means adding a key constant and one read/assign
                ' pair in this same pattern.
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_ORGANIZATIONID, INIPath, sRtn)
                ' If the key is missing and the read leaves sRtn unchanged, the control is set to
                ' an empty string. Its earlier text is overwritten, not kept.
                txt_P_OrganizationID.Text = sRtn

                '会社ID
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_COMPANYID, INIPath, sRtn)
                txt_P_CompanyID.Text = sRtn

                '【発行元情報_頭】表示言語：英語
                '会社名
                sRtn = String.Empty
                ' Each _E read is followed by its _L partner from a separate key. Example: if the
                ' INI file has only P_COMPANYNAME_E, the English box gets that text and the
                ' local-language box is cleared.
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_COMPANYNAME_E, INIPath, sRtn)
                txt_P_CompanyName_E.Text = sRtn

                '【発行元情報_頭】表示言語：日本語
                '会社名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_COMPANYNAME_L, INIPath, sRtn)
                txt_P_CompanyName_L.Text = sRtn

                '【発行元情報_頭】表示言語：英語
                '部門名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_DEPARTMENTNAME_E, INIPath, sRtn)
                txt_P_DepartmentName_E.Text = sRtn

                '【発行元情報_頭】表示言語：日本語
                '部門名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_DEPARTMENTNAME_L, INIPath, sRtn)
                txt_P_DepartmentName_L.Text = sRtn

                '【発行元情報_頭】表示言語：英語
                '役職
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_POST_E, INIPath, sRtn)
                txt_P_Post_E.Text = sRtn

                '【発行元情報_頭】表示言語：日本語
                '役職
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_POST_L, INIPath, sRtn)
                txt_P_Post_L.Text = sRtn

                '【発行元情報_体】表示言語：英語
                '発行者名
                sRtn = String.Empty
                ' The publisher name keys have no P_ prefix, unlike the other keys in this block.
                ' The keys are used exactly as they are named.
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, PUBLISHERNAME_E, INIPath, sRtn)
                txt_PublisherName_E.Text = sRtn

                '【発行元情報_体】表示言語：日本語
                '発行者名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, PUBLISHERNAME_L, INIPath, sRtn)
                txt_PublisherName_L.Text = sRtn

                'メールアドレス
                sRtn = String.Empty
                ' The mail key constant is used exactly as spelled, P_MAIIL. Renaming it here
                ' alone would break the match with wherever it is declared.
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_MAIIL, INIPath, sRtn)
                txt_P_Mail.Text = sRtn

                '電話番号
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_TELNO, INIPath, sRtn)
                txt_P_TelNo.Text = sRtn

                '内線番号
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_EXTENSIONNO, INIPath, sRtn)
                txt_P_ExtensionNo.Text = sRtn

                '郵便番号
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_POSTALNO, INIPath, sRtn)
                txt_P_PostalNo.Text = sRtn

                '国名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_COUNTRY, INIPath, sRtn)
                ' Country is the only value assigned through SelectedValue. The match runs against
                ' the combo box's value member, so an INI value that works for Text elsewhere may
                ' not select an item here.
                pul_P_Country.SelectedValue = sRtn

                '【発行元情報_頭】表示言語：英語
                '都道府県名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_PREFECTURES_E, INIPath, sRtn)
                txt_P_Prefectures_E.Text = sRtn

                '【発行元情報_頭】表示言語：日本語
                '都道府県名
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_PREFECTURES_L, INIPath, sRtn)
                txt_P_Prefectures_L.Text = sRtn

                '【発行元情報_頭】表示言語：英語
                '市区町村
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_CITIESTOWNSVILLAGES_E, INIPath, sRtn)
                txt_P_CitiesTownsVillages_E.Text = sRtn

                '【発行元情報_頭】表示言語：日本語
                '市区町村
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_CITIESTOWNSVILLAGES_L, INIPath, sRtn)
                txt_P_CitiesTownsVillages_L.Text = sRtn

                '【発行元情報_尻】表示言語：英語
                '住所
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_ADDRESS_E, INIPath, sRtn)
                txt_P_Address_E.Text = sRtn

                '【発行元情報_尻】表示言語：日本語
                '住所
                sRtn = String.Empty
                P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM, P_ADDRESS_L, INIPath, sRtn)
                ' The address pair is read last. It is written only if every earlier read and
                ' assignment in this branch succeeded.
                txt_P_Address_L.Text = sRtn
            End If

        Catch ex As Exception
            ' Values are written to controls one at a time. An exception partway through leaves
            ' the controls already filled with their new values, and the later ones unchanged.
            ' Example: a failure at the country step keeps the new mail, telephone, extension and
            ' postal values, while prefecture, city and address keep their old text.
            CommonLog.Loggers.Out().Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("CE00159", 0, "")

        Finally
            ' The end line is logged on every path: a missing file, Cancel, a full copy, or an
            ' exception.
            CommonLog.Loggers.Out().Info("subBtnPDevelopsFormClick(Object,EventArgs) end")
        End Try
    End Sub

#End Region

End Class
