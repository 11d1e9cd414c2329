Partial Class C_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_PublishAuthorizerInfo))
        Me.lbl_P_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_P_OrganizationID = New System.Windows.Forms.Label()
        Me.lbl_P_CompanyID = New System.Windows.Forms.Label()
        Me.lbl_PublisherName = New System.Windows.Forms.Label()
        Me.lbl_P_DepartmentName = New System.Windows.Forms.Label()
        Me.lbl_P_Post = New System.Windows.Forms.Label()
        Me.lbl_P_Mail = New System.Windows.Forms.Label()
        Me.lbl_P_TelNo = New System.Windows.Forms.Label()
        Me.lbl_P_PostalNo = New System.Windows.Forms.Label()
        Me.lbl_P_Country = New System.Windows.Forms.Label()
        Me.lbl_P_ExtensionNo = New System.Windows.Forms.Label()
        Me.lbl_P_CitiesTownsVillages = New System.Windows.Forms.Label()
        Me.lbl_P_Prefectures = New System.Windows.Forms.Label()
        Me.lbl_P_Address = New System.Windows.Forms.Label()
        Me.lbl_P_Item = New System.Windows.Forms.Label()
        Me.lbl_P_English = New System.Windows.Forms.Label()
        Me.lbl_P_Japanese = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_P_DevelopsForm = New System.Windows.Forms.Button()
        Me.lbl_PublishInfo = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.lbl_A_Post = New System.Windows.Forms.Label()
        Me.lbl_A_Country = New System.Windows.Forms.Label()
        Me.lbl_A_Prefectures = New System.Windows.Forms.Label()
        Me.lbl_A_DepartmentName = New System.Windows.Forms.Label()
        Me.lbl_A_PostalNo = New System.Windows.Forms.Label()
        Me.lbl_AuthorizerName = New System.Windows.Forms.Label()
        Me.lbl_A_Address = New System.Windows.Forms.Label()
        Me.lbl_A_ExtensionNo = New System.Windows.Forms.Label()
        Me.lbl_A_TelNo = New System.Windows.Forms.Label()
        Me.lbl_A_Mail = New System.Windows.Forms.Label()
        Me.lbl_A_CitiesTownsVillages = New System.Windows.Forms.Label()
        Me.lbl_A_Japanese = New System.Windows.Forms.Label()
        Me.lbl_A_English = New System.Windows.Forms.Label()
        Me.lbl_A_Item = New System.Windows.Forms.Label()
        Me.lbl_AuthorizerInfo = New System.Windows.Forms.Label()
        Me.btn_A_DevelopsForm = New System.Windows.Forms.Button()
        Me.btn_P_RegistersForm = New System.Windows.Forms.Button()
        Me.btn_A_RegistersForm = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.txt_P_OrganizationID = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_A_CitiesTownsVillages_E = New Common.CustomTextBox()
        Me.txt_P_CompanyName_L = New Common.CustomTextBox()
        Me.txt_A_Prefectures_L = New Common.CustomTextBox()
        Me.txt_A_Address_E = New Common.CustomTextBox()
        Me.txt_AuthorizerName_E = New Common.CustomTextBox()
        Me.txt_A_DepartmentName_E = New Common.CustomTextBox()
        Me.txt_A_Post_E = New Common.CustomTextBox()
        Me.txt_A_CitiesTownsVillages_L = New Common.CustomTextBox()
        Me.txt_A_Address_L = New Common.CustomTextBox()
        Me.txt_A_ExtensionNo = New Common.CustomTextBox()
        Me.txt_A_TelNo = New Common.CustomTextBox()
        Me.txt_A_Prefectures_E = New Common.CustomTextBox()
        Me.txt_A_PostalNo = New Common.CustomTextBox()
        Me.txt_AuthorizerName_L = New Common.CustomTextBox()
        Me.txt_A_DepartmentName_L = New Common.CustomTextBox()
        Me.txt_A_Post_L = New Common.CustomTextBox()
        Me.txt_A_Mail = New Common.CustomTextBox()
        Me.txt_P_Prefectures_L = New Common.CustomTextBox()
        Me.txt_P_Address_E = New Common.CustomTextBox()
        Me.txt_PublisherName_L = New Common.CustomTextBox()
        Me.txt_P_Post_L = New Common.CustomTextBox()
        Me.txt_P_DepartmentName_L = New Common.CustomTextBox()
        Me.txt_P_CitiesTownsVillages_L = New Common.CustomTextBox()
        Me.txt_P_Post_E = New Common.CustomTextBox()
        Me.txt_P_DepartmentName_E = New Common.CustomTextBox()
        Me.txt_P_Address_L = New Common.CustomTextBox()
        Me.txt_P_ExtensionNo = New Common.CustomTextBox()
        Me.txt_P_TelNo = New Common.CustomTextBox()
        Me.txt_P_Prefectures_E = New Common.CustomTextBox()
        Me.txt_P_CompanyID = New Common.CustomTextBox()
        Me.txt_P_PostalNo = New Common.CustomTextBox()
        Me.txt_P_Mail = New Common.CustomTextBox()
        Me.txt_PublisherName_E = New Common.CustomTextBox()
        Me.txt_P_CitiesTownsVillages_E = New Common.CustomTextBox()
        Me.txt_P_CompanyName_E = New Common.CustomTextBox()
        Me.pul_P_Country = New Common.pulCountry()
        Me.pul_A_Country = New Common.pulCountry()
        Me.SuspendLayout()
        '
        'lbl_P_CompanyName
        '
        Me.lbl_P_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_CompanyName.Location = New System.Drawing.Point(18, 100)
        Me.lbl_P_CompanyName.Name = "lbl_P_CompanyName"
        Me.lbl_P_CompanyName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_P_CompanyName.TabIndex = 6
        Me.lbl_P_CompanyName.Text = "会社名"
        Me.lbl_P_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_OrganizationID
        '
        Me.lbl_P_OrganizationID.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_OrganizationID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_OrganizationID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_OrganizationID.Location = New System.Drawing.Point(18, 54)
        Me.lbl_P_OrganizationID.Name = "lbl_P_OrganizationID"
        Me.lbl_P_OrganizationID.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_OrganizationID.TabIndex = 6
        Me.lbl_P_OrganizationID.Text = "機関ID"
        Me.lbl_P_OrganizationID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_CompanyID
        '
        Me.lbl_P_CompanyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_CompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CompanyID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_CompanyID.Location = New System.Drawing.Point(18, 77)
        Me.lbl_P_CompanyID.Name = "lbl_P_CompanyID"
        Me.lbl_P_CompanyID.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_CompanyID.TabIndex = 6
        Me.lbl_P_CompanyID.Text = "会社ID"
        Me.lbl_P_CompanyID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PublisherName
        '
        Me.lbl_PublisherName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_PublisherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PublisherName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PublisherName.Location = New System.Drawing.Point(18, 217)
        Me.lbl_PublisherName.Name = "lbl_PublisherName"
        Me.lbl_PublisherName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_PublisherName.TabIndex = 6
        Me.lbl_PublisherName.Text = "発行者名"
        Me.lbl_PublisherName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_DepartmentName
        '
        Me.lbl_P_DepartmentName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_DepartmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_DepartmentName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_DepartmentName.Location = New System.Drawing.Point(18, 147)
        Me.lbl_P_DepartmentName.Name = "lbl_P_DepartmentName"
        Me.lbl_P_DepartmentName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_P_DepartmentName.TabIndex = 6
        Me.lbl_P_DepartmentName.Text = "部署名"
        Me.lbl_P_DepartmentName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Post
        '
        Me.lbl_P_Post.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Post.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Post.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Post.Location = New System.Drawing.Point(18, 194)
        Me.lbl_P_Post.Name = "lbl_P_Post"
        Me.lbl_P_Post.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Post.TabIndex = 6
        Me.lbl_P_Post.Text = "役職"
        Me.lbl_P_Post.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Mail
        '
        Me.lbl_P_Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Mail.Location = New System.Drawing.Point(18, 240)
        Me.lbl_P_Mail.Name = "lbl_P_Mail"
        Me.lbl_P_Mail.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Mail.TabIndex = 6
        Me.lbl_P_Mail.Text = "e-mailアドレス"
        Me.lbl_P_Mail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_TelNo
        '
        Me.lbl_P_TelNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_TelNo.Location = New System.Drawing.Point(18, 263)
        Me.lbl_P_TelNo.Name = "lbl_P_TelNo"
        Me.lbl_P_TelNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_TelNo.TabIndex = 6
        Me.lbl_P_TelNo.Text = "電話番号"
        Me.lbl_P_TelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_PostalNo
        '
        Me.lbl_P_PostalNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_PostalNo.Location = New System.Drawing.Point(18, 309)
        Me.lbl_P_PostalNo.Name = "lbl_P_PostalNo"
        Me.lbl_P_PostalNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_PostalNo.TabIndex = 6
        Me.lbl_P_PostalNo.Text = "郵便番号"
        Me.lbl_P_PostalNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Country
        '
        Me.lbl_P_Country.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Country.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Country.Location = New System.Drawing.Point(18, 331)
        Me.lbl_P_Country.Name = "lbl_P_Country"
        Me.lbl_P_Country.Size = New System.Drawing.Size(146, 26)
        Me.lbl_P_Country.TabIndex = 6
        Me.lbl_P_Country.Text = "国"
        Me.lbl_P_Country.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_ExtensionNo
        '
        Me.lbl_P_ExtensionNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_ExtensionNo.Location = New System.Drawing.Point(18, 286)
        Me.lbl_P_ExtensionNo.Name = "lbl_P_ExtensionNo"
        Me.lbl_P_ExtensionNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_ExtensionNo.TabIndex = 6
        Me.lbl_P_ExtensionNo.Text = "内線番号"
        Me.lbl_P_ExtensionNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_CitiesTownsVillages
        '
        Me.lbl_P_CitiesTownsVillages.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_CitiesTownsVillages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CitiesTownsVillages.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_CitiesTownsVillages.Location = New System.Drawing.Point(18, 378)
        Me.lbl_P_CitiesTownsVillages.Name = "lbl_P_CitiesTownsVillages"
        Me.lbl_P_CitiesTownsVillages.Size = New System.Drawing.Size(146, 48)
        Me.lbl_P_CitiesTownsVillages.TabIndex = 6
        Me.lbl_P_CitiesTownsVillages.Text = "市町村"
        Me.lbl_P_CitiesTownsVillages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Prefectures
        '
        Me.lbl_P_Prefectures.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Prefectures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Prefectures.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Prefectures.Location = New System.Drawing.Point(18, 355)
        Me.lbl_P_Prefectures.Name = "lbl_P_Prefectures"
        Me.lbl_P_Prefectures.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Prefectures.TabIndex = 6
        Me.lbl_P_Prefectures.Text = "都道府県"
        Me.lbl_P_Prefectures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Address
        '
        Me.lbl_P_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Address.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Address.Location = New System.Drawing.Point(18, 425)
        Me.lbl_P_Address.Name = "lbl_P_Address"
        Me.lbl_P_Address.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Address.TabIndex = 6
        Me.lbl_P_Address.Text = "番地"
        Me.lbl_P_Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Item
        '
        Me.lbl_P_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Item.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Item.Location = New System.Drawing.Point(18, 31)
        Me.lbl_P_Item.Name = "lbl_P_Item"
        Me.lbl_P_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Item.TabIndex = 6
        Me.lbl_P_Item.Text = "項目"
        Me.lbl_P_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_English
        '
        Me.lbl_P_English.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_English.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_English.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_English.Location = New System.Drawing.Point(163, 31)
        Me.lbl_P_English.Name = "lbl_P_English"
        Me.lbl_P_English.Size = New System.Drawing.Size(436, 24)
        Me.lbl_P_English.TabIndex = 6
        Me.lbl_P_English.Text = "英語"
        Me.lbl_P_English.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_P_Japanese
        '
        Me.lbl_P_Japanese.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_P_Japanese.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Japanese.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Japanese.Location = New System.Drawing.Point(598, 31)
        Me.lbl_P_Japanese.Name = "lbl_P_Japanese"
        Me.lbl_P_Japanese.Size = New System.Drawing.Size(349, 24)
        Me.lbl_P_Japanese.TabIndex = 6
        Me.lbl_P_Japanese.Text = "日本語"
        Me.lbl_P_Japanese.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label98.ForeColor = System.Drawing.Color.Red
        Me.Label98.Location = New System.Drawing.Point(152, 118)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(10, 10)
        Me.Label98.TabIndex = 16
        Me.Label98.Text = "*"
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label99.ForeColor = System.Drawing.Color.Red
        Me.Label99.Location = New System.Drawing.Point(152, 165)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(10, 10)
        Me.Label99.TabIndex = 16
        Me.Label99.Text = "*"
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label100.ForeColor = System.Drawing.Color.Red
        Me.Label100.Location = New System.Drawing.Point(152, 201)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(10, 10)
        Me.Label100.TabIndex = 16
        Me.Label100.Text = "*"
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label102.ForeColor = System.Drawing.Color.Red
        Me.Label102.Location = New System.Drawing.Point(152, 225)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(10, 10)
        Me.Label102.TabIndex = 16
        Me.Label102.Text = "*"
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label103.ForeColor = System.Drawing.Color.Red
        Me.Label103.Location = New System.Drawing.Point(152, 248)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(10, 10)
        Me.Label103.TabIndex = 16
        Me.Label103.Text = "*"
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(597, 2)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(139, 26)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_P_DevelopsForm
        '
        Me.btn_P_DevelopsForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_P_DevelopsForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_P_DevelopsForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_P_DevelopsForm.Location = New System.Drawing.Point(165, 2)
        Me.btn_P_DevelopsForm.Name = "btn_P_DevelopsForm"
        Me.btn_P_DevelopsForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_P_DevelopsForm.TabIndex = 1
        Me.btn_P_DevelopsForm.Text = "Import template"
        Me.btn_P_DevelopsForm.UseVisualStyleBackColor = False
        '
        'lbl_PublishInfo
        '
        Me.lbl_PublishInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PublishInfo.Location = New System.Drawing.Point(27, 5)
        Me.lbl_PublishInfo.Name = "lbl_PublishInfo"
        Me.lbl_PublishInfo.Size = New System.Drawing.Size(124, 21)
        Me.lbl_PublishInfo.TabIndex = 20
        Me.lbl_PublishInfo.Text = "<<Issuer>>"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(152, 271)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(10, 10)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "*"
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label109.ForeColor = System.Drawing.Color.Red
        Me.Label109.Location = New System.Drawing.Point(152, 648)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(10, 14)
        Me.Label109.TabIndex = 102
        Me.Label109.Text = "*"
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label108.ForeColor = System.Drawing.Color.Red
        Me.Label108.Location = New System.Drawing.Point(152, 625)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(10, 10)
        Me.Label108.TabIndex = 101
        Me.Label108.Text = "*"
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label107.ForeColor = System.Drawing.Color.Red
        Me.Label107.Location = New System.Drawing.Point(152, 544)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(10, 14)
        Me.Label107.TabIndex = 100
        Me.Label107.Text = "*"
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label106.ForeColor = System.Drawing.Color.Red
        Me.Label106.Location = New System.Drawing.Point(152, 602)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(10, 14)
        Me.Label106.TabIndex = 104
        Me.Label106.Text = "*"
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label105.ForeColor = System.Drawing.Color.Red
        Me.Label105.Location = New System.Drawing.Point(152, 579)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(10, 14)
        Me.Label105.TabIndex = 103
        Me.Label105.Text = "*"
        '
        'lbl_A_Post
        '
        Me.lbl_A_Post.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Post.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Post.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Post.Location = New System.Drawing.Point(19, 573)
        Me.lbl_A_Post.Name = "lbl_A_Post"
        Me.lbl_A_Post.Size = New System.Drawing.Size(146, 24)
        Me.lbl_A_Post.TabIndex = 73
        Me.lbl_A_Post.Text = "役職"
        Me.lbl_A_Post.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_Country
        '
        Me.lbl_A_Country.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Country.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Country.Location = New System.Drawing.Point(19, 713)
        Me.lbl_A_Country.Name = "lbl_A_Country"
        Me.lbl_A_Country.Size = New System.Drawing.Size(145, 24)
        Me.lbl_A_Country.TabIndex = 66
        Me.lbl_A_Country.Text = "国"
        Me.lbl_A_Country.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_Prefectures
        '
        Me.lbl_A_Prefectures.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Prefectures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Prefectures.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Prefectures.Location = New System.Drawing.Point(19, 736)
        Me.lbl_A_Prefectures.Name = "lbl_A_Prefectures"
        Me.lbl_A_Prefectures.Size = New System.Drawing.Size(146, 24)
        Me.lbl_A_Prefectures.TabIndex = 65
        Me.lbl_A_Prefectures.Text = "都道府県"
        Me.lbl_A_Prefectures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_DepartmentName
        '
        Me.lbl_A_DepartmentName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_DepartmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_DepartmentName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_DepartmentName.Location = New System.Drawing.Point(19, 526)
        Me.lbl_A_DepartmentName.Name = "lbl_A_DepartmentName"
        Me.lbl_A_DepartmentName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_A_DepartmentName.TabIndex = 67
        Me.lbl_A_DepartmentName.Text = "部署名"
        Me.lbl_A_DepartmentName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_PostalNo
        '
        Me.lbl_A_PostalNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_PostalNo.Location = New System.Drawing.Point(19, 690)
        Me.lbl_A_PostalNo.Name = "lbl_A_PostalNo"
        Me.lbl_A_PostalNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_A_PostalNo.TabIndex = 69
        Me.lbl_A_PostalNo.Text = "郵便番号"
        Me.lbl_A_PostalNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AuthorizerName
        '
        Me.lbl_AuthorizerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_AuthorizerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AuthorizerName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AuthorizerName.Location = New System.Drawing.Point(19, 596)
        Me.lbl_AuthorizerName.Name = "lbl_AuthorizerName"
        Me.lbl_AuthorizerName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_AuthorizerName.TabIndex = 75
        Me.lbl_AuthorizerName.Text = "承認者名"
        Me.lbl_AuthorizerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_Address
        '
        Me.lbl_A_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Address.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Address.Location = New System.Drawing.Point(19, 806)
        Me.lbl_A_Address.Name = "lbl_A_Address"
        Me.lbl_A_Address.Size = New System.Drawing.Size(146, 24)
        Me.lbl_A_Address.TabIndex = 82
        Me.lbl_A_Address.Text = "番地"
        Me.lbl_A_Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_ExtensionNo
        '
        Me.lbl_A_ExtensionNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_ExtensionNo.Location = New System.Drawing.Point(19, 665)
        Me.lbl_A_ExtensionNo.Name = "lbl_A_ExtensionNo"
        Me.lbl_A_ExtensionNo.Size = New System.Drawing.Size(146, 26)
        Me.lbl_A_ExtensionNo.TabIndex = 81
        Me.lbl_A_ExtensionNo.Text = "内線番号"
        Me.lbl_A_ExtensionNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_TelNo
        '
        Me.lbl_A_TelNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_TelNo.Location = New System.Drawing.Point(19, 642)
        Me.lbl_A_TelNo.Name = "lbl_A_TelNo"
        Me.lbl_A_TelNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_A_TelNo.TabIndex = 83
        Me.lbl_A_TelNo.Text = "電話番号"
        Me.lbl_A_TelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_Mail
        '
        Me.lbl_A_Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Mail.Location = New System.Drawing.Point(19, 619)
        Me.lbl_A_Mail.Name = "lbl_A_Mail"
        Me.lbl_A_Mail.Size = New System.Drawing.Size(146, 24)
        Me.lbl_A_Mail.TabIndex = 84
        Me.lbl_A_Mail.Text = "e-mailアドレス"
        Me.lbl_A_Mail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_CitiesTownsVillages
        '
        Me.lbl_A_CitiesTownsVillages.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_CitiesTownsVillages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_CitiesTownsVillages.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_CitiesTownsVillages.Location = New System.Drawing.Point(19, 759)
        Me.lbl_A_CitiesTownsVillages.Name = "lbl_A_CitiesTownsVillages"
        Me.lbl_A_CitiesTownsVillages.Size = New System.Drawing.Size(146, 48)
        Me.lbl_A_CitiesTownsVillages.TabIndex = 76
        Me.lbl_A_CitiesTownsVillages.Text = "市町村"
        Me.lbl_A_CitiesTownsVillages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_A_Japanese
        '
        Me.lbl_A_Japanese.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Japanese.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Japanese.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Japanese.Location = New System.Drawing.Point(598, 504)
        Me.lbl_A_Japanese.Name = "lbl_A_Japanese"
        Me.lbl_A_Japanese.Size = New System.Drawing.Size(349, 24)
        Me.lbl_A_Japanese.TabIndex = 78
        Me.lbl_A_Japanese.Text = "日本語"
        Me.lbl_A_Japanese.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_A_English
        '
        Me.lbl_A_English.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_English.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_English.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_English.Location = New System.Drawing.Point(163, 504)
        Me.lbl_A_English.Name = "lbl_A_English"
        Me.lbl_A_English.Size = New System.Drawing.Size(436, 24)
        Me.lbl_A_English.TabIndex = 80
        Me.lbl_A_English.Text = "英語"
        Me.lbl_A_English.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_A_Item
        '
        Me.lbl_A_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_A_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_A_Item.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_A_Item.Location = New System.Drawing.Point(19, 504)
        Me.lbl_A_Item.Name = "lbl_A_Item"
        Me.lbl_A_Item.Size = New System.Drawing.Size(145, 24)
        Me.lbl_A_Item.TabIndex = 79
        Me.lbl_A_Item.Text = "項目"
        Me.lbl_A_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AuthorizerInfo
        '
        Me.lbl_AuthorizerInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AuthorizerInfo.Location = New System.Drawing.Point(17, 477)
        Me.lbl_AuthorizerInfo.Name = "lbl_AuthorizerInfo"
        Me.lbl_AuthorizerInfo.Size = New System.Drawing.Size(161, 21)
        Me.lbl_AuthorizerInfo.TabIndex = 64
        Me.lbl_AuthorizerInfo.Text = "<<Authorizer>>"
        '
        'btn_A_DevelopsForm
        '
        Me.btn_A_DevelopsForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_A_DevelopsForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_A_DevelopsForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_A_DevelopsForm.Location = New System.Drawing.Point(165, 477)
        Me.btn_A_DevelopsForm.Name = "btn_A_DevelopsForm"
        Me.btn_A_DevelopsForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_A_DevelopsForm.TabIndex = 25
        Me.btn_A_DevelopsForm.Text = "Import template"
        Me.btn_A_DevelopsForm.UseVisualStyleBackColor = False
        '
        'btn_P_RegistersForm
        '
        Me.btn_P_RegistersForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_P_RegistersForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_P_RegistersForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_P_RegistersForm.Location = New System.Drawing.Point(351, 2)
        Me.btn_P_RegistersForm.Name = "btn_P_RegistersForm"
        Me.btn_P_RegistersForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_P_RegistersForm.TabIndex = 2
        Me.btn_P_RegistersForm.Text = "Register template"
        Me.btn_P_RegistersForm.UseVisualStyleBackColor = False
        '
        'btn_A_RegistersForm
        '
        Me.btn_A_RegistersForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_A_RegistersForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_A_RegistersForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_A_RegistersForm.Location = New System.Drawing.Point(351, 477)
        Me.btn_A_RegistersForm.Name = "btn_A_RegistersForm"
        Me.btn_A_RegistersForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_A_RegistersForm.TabIndex = 26
        Me.btn_A_RegistersForm.Text = "Register template"
        Me.btn_A_RegistersForm.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(163, 710)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(436, 28)
        Me.Label3.TabIndex = 114
        '
        'lbl_Message
        '
        Me.lbl_Message.AutoSize = True
        Me.lbl_Message.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Message.Location = New System.Drawing.Point(742, 7)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(153, 17)
        Me.lbl_Message.TabIndex = 115
        Me.lbl_Message.Text = "※English must be filled in."
        '
        'txt_P_OrganizationID
        '
        Me.txt_P_OrganizationID.AllowDrop = True
        Me.txt_P_OrganizationID.DropDownHeight = 132
        Me.txt_P_OrganizationID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txt_P_OrganizationID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txt_P_OrganizationID.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_OrganizationID.FormattingEnabled = True
        Me.txt_P_OrganizationID.IntegralHeight = False
        Me.txt_P_OrganizationID.ItemHeight = 17
        Me.txt_P_OrganizationID.Location = New System.Drawing.Point(163, 53)
        Me.txt_P_OrganizationID.Name = "txt_P_OrganizationID"
        Me.txt_P_OrganizationID.Size = New System.Drawing.Size(436, 25)
        Me.txt_P_OrganizationID.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(163, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(436, 24)
        Me.Label1.TabIndex = 117
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(163, 332)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(436, 24)
        Me.Label2.TabIndex = 111
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(19, 870)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 10)
        Me.Label4.TabIndex = 118
        '
        'txt_A_CitiesTownsVillages_E
        '
        Me.txt_A_CitiesTownsVillages_E.BackColor = System.Drawing.Color.White
        Me.txt_A_CitiesTownsVillages_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_CitiesTownsVillages_E.ConAutoSize = False
        Me.txt_A_CitiesTownsVillages_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_CitiesTownsVillages_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_CitiesTownsVillages_E.Location = New System.Drawing.Point(163, 759)
        Me.txt_A_CitiesTownsVillages_E.Multiline = True
        Me.txt_A_CitiesTownsVillages_E.Name = "txt_A_CitiesTownsVillages_E"
        Me.txt_A_CitiesTownsVillages_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_A_CitiesTownsVillages_E.TabIndex = 40
        '
        'txt_P_CompanyName_L
        '
        Me.txt_P_CompanyName_L.BackColor = System.Drawing.Color.White
        Me.txt_P_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyName_L.ConAutoSize = False
        Me.txt_P_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CompanyName_L.Location = New System.Drawing.Point(598, 100)
        Me.txt_P_CompanyName_L.Multiline = True
        Me.txt_P_CompanyName_L.Name = "txt_P_CompanyName_L"
        Me.txt_P_CompanyName_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_P_CompanyName_L.TabIndex = 7
        '
        'txt_A_Prefectures_L
        '
        Me.txt_A_Prefectures_L.BackColor = System.Drawing.Color.White
        Me.txt_A_Prefectures_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Prefectures_L.ConAutoSize = False
        Me.txt_A_Prefectures_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Prefectures_L.Location = New System.Drawing.Point(598, 736)
        Me.txt_A_Prefectures_L.Name = "txt_A_Prefectures_L"
        Me.txt_A_Prefectures_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_A_Prefectures_L.TabIndex = 39
        '
        'txt_A_Address_E
        '
        Me.txt_A_Address_E.BackColor = System.Drawing.Color.White
        Me.txt_A_Address_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Address_E.ConAutoSize = False
        Me.txt_A_Address_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Address_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_Address_E.Location = New System.Drawing.Point(163, 806)
        Me.txt_A_Address_E.Name = "txt_A_Address_E"
        Me.txt_A_Address_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_A_Address_E.TabIndex = 42
        '
        'txt_AuthorizerName_E
        '
        Me.txt_AuthorizerName_E.BackColor = System.Drawing.Color.White
        Me.txt_AuthorizerName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AuthorizerName_E.ConAutoSize = False
        Me.txt_AuthorizerName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AuthorizerName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_AuthorizerName_E.Location = New System.Drawing.Point(163, 596)
        Me.txt_AuthorizerName_E.Name = "txt_AuthorizerName_E"
        Me.txt_AuthorizerName_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_AuthorizerName_E.TabIndex = 31
        '
        'txt_A_DepartmentName_E
        '
        Me.txt_A_DepartmentName_E.BackColor = System.Drawing.Color.White
        Me.txt_A_DepartmentName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_DepartmentName_E.ConAutoSize = False
        Me.txt_A_DepartmentName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_DepartmentName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_DepartmentName_E.Location = New System.Drawing.Point(163, 526)
        Me.txt_A_DepartmentName_E.Multiline = True
        Me.txt_A_DepartmentName_E.Name = "txt_A_DepartmentName_E"
        Me.txt_A_DepartmentName_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_A_DepartmentName_E.TabIndex = 27
        '
        'txt_A_Post_E
        '
        Me.txt_A_Post_E.BackColor = System.Drawing.Color.White
        Me.txt_A_Post_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Post_E.ConAutoSize = False
        Me.txt_A_Post_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Post_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_Post_E.Location = New System.Drawing.Point(163, 573)
        Me.txt_A_Post_E.Name = "txt_A_Post_E"
        Me.txt_A_Post_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_A_Post_E.TabIndex = 29
        '
        'txt_A_CitiesTownsVillages_L
        '
        Me.txt_A_CitiesTownsVillages_L.BackColor = System.Drawing.Color.White
        Me.txt_A_CitiesTownsVillages_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_CitiesTownsVillages_L.ConAutoSize = False
        Me.txt_A_CitiesTownsVillages_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_CitiesTownsVillages_L.Location = New System.Drawing.Point(598, 759)
        Me.txt_A_CitiesTownsVillages_L.Multiline = True
        Me.txt_A_CitiesTownsVillages_L.Name = "txt_A_CitiesTownsVillages_L"
        Me.txt_A_CitiesTownsVillages_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_A_CitiesTownsVillages_L.TabIndex = 41
        '
        'txt_A_Address_L
        '
        Me.txt_A_Address_L.BackColor = System.Drawing.Color.White
        Me.txt_A_Address_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Address_L.ConAutoSize = False
        Me.txt_A_Address_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Address_L.Location = New System.Drawing.Point(598, 806)
        Me.txt_A_Address_L.Name = "txt_A_Address_L"
        Me.txt_A_Address_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_A_Address_L.TabIndex = 43
        '
        'txt_A_ExtensionNo
        '
        Me.txt_A_ExtensionNo.BackColor = System.Drawing.Color.White
        Me.txt_A_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_ExtensionNo.ConAutoSize = False
        Me.txt_A_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_ExtensionNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_ExtensionNo.Location = New System.Drawing.Point(163, 665)
        Me.txt_A_ExtensionNo.Name = "txt_A_ExtensionNo"
        Me.txt_A_ExtensionNo.Size = New System.Drawing.Size(436, 26)
        Me.txt_A_ExtensionNo.TabIndex = 35
        '
        'txt_A_TelNo
        '
        Me.txt_A_TelNo.BackColor = System.Drawing.Color.White
        Me.txt_A_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_TelNo.ConAutoSize = False
        Me.txt_A_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_TelNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_TelNo.Location = New System.Drawing.Point(163, 642)
        Me.txt_A_TelNo.Name = "txt_A_TelNo"
        Me.txt_A_TelNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_A_TelNo.TabIndex = 34
        '
        'txt_A_Prefectures_E
        '
        Me.txt_A_Prefectures_E.BackColor = System.Drawing.Color.White
        Me.txt_A_Prefectures_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Prefectures_E.ConAutoSize = False
        Me.txt_A_Prefectures_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Prefectures_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_Prefectures_E.Location = New System.Drawing.Point(163, 736)
        Me.txt_A_Prefectures_E.Name = "txt_A_Prefectures_E"
        Me.txt_A_Prefectures_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_A_Prefectures_E.TabIndex = 38
        '
        'txt_A_PostalNo
        '
        Me.txt_A_PostalNo.BackColor = System.Drawing.Color.White
        Me.txt_A_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_PostalNo.ConAutoSize = False
        Me.txt_A_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_PostalNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_PostalNo.Location = New System.Drawing.Point(163, 690)
        Me.txt_A_PostalNo.Name = "txt_A_PostalNo"
        Me.txt_A_PostalNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_A_PostalNo.TabIndex = 36
        '
        'txt_AuthorizerName_L
        '
        Me.txt_AuthorizerName_L.BackColor = System.Drawing.Color.White
        Me.txt_AuthorizerName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AuthorizerName_L.ConAutoSize = False
        Me.txt_AuthorizerName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AuthorizerName_L.Location = New System.Drawing.Point(598, 596)
        Me.txt_AuthorizerName_L.Name = "txt_AuthorizerName_L"
        Me.txt_AuthorizerName_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_AuthorizerName_L.TabIndex = 32
        '
        'txt_A_DepartmentName_L
        '
        Me.txt_A_DepartmentName_L.BackColor = System.Drawing.Color.White
        Me.txt_A_DepartmentName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_DepartmentName_L.ConAutoSize = False
        Me.txt_A_DepartmentName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_DepartmentName_L.Location = New System.Drawing.Point(598, 526)
        Me.txt_A_DepartmentName_L.Multiline = True
        Me.txt_A_DepartmentName_L.Name = "txt_A_DepartmentName_L"
        Me.txt_A_DepartmentName_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_A_DepartmentName_L.TabIndex = 28
        '
        'txt_A_Post_L
        '
        Me.txt_A_Post_L.BackColor = System.Drawing.Color.White
        Me.txt_A_Post_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Post_L.ConAutoSize = False
        Me.txt_A_Post_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Post_L.Location = New System.Drawing.Point(598, 573)
        Me.txt_A_Post_L.Name = "txt_A_Post_L"
        Me.txt_A_Post_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_A_Post_L.TabIndex = 30
        '
        'txt_A_Mail
        '
        Me.txt_A_Mail.BackColor = System.Drawing.Color.White
        Me.txt_A_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_A_Mail.ConAutoSize = False
        Me.txt_A_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_A_Mail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_A_Mail.Location = New System.Drawing.Point(163, 619)
        Me.txt_A_Mail.Name = "txt_A_Mail"
        Me.txt_A_Mail.Size = New System.Drawing.Size(436, 24)
        Me.txt_A_Mail.TabIndex = 33
        '
        'txt_P_Prefectures_L
        '
        Me.txt_P_Prefectures_L.BackColor = System.Drawing.Color.White
        Me.txt_P_Prefectures_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Prefectures_L.ConAutoSize = False
        Me.txt_P_Prefectures_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Prefectures_L.Location = New System.Drawing.Point(598, 355)
        Me.txt_P_Prefectures_L.Name = "txt_P_Prefectures_L"
        Me.txt_P_Prefectures_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_P_Prefectures_L.TabIndex = 20
        '
        'txt_P_Address_E
        '
        Me.txt_P_Address_E.BackColor = System.Drawing.Color.White
        Me.txt_P_Address_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Address_E.ConAutoSize = False
        Me.txt_P_Address_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Address_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_Address_E.Location = New System.Drawing.Point(163, 425)
        Me.txt_P_Address_E.Name = "txt_P_Address_E"
        Me.txt_P_Address_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_Address_E.TabIndex = 23
        '
        'txt_PublisherName_L
        '
        Me.txt_PublisherName_L.BackColor = System.Drawing.Color.White
        Me.txt_PublisherName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublisherName_L.ConAutoSize = False
        Me.txt_PublisherName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PublisherName_L.Location = New System.Drawing.Point(598, 217)
        Me.txt_PublisherName_L.Name = "txt_PublisherName_L"
        Me.txt_PublisherName_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_PublisherName_L.TabIndex = 13
        '
        'txt_P_Post_L
        '
        Me.txt_P_Post_L.BackColor = System.Drawing.Color.White
        Me.txt_P_Post_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Post_L.ConAutoSize = False
        Me.txt_P_Post_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Post_L.Location = New System.Drawing.Point(598, 194)
        Me.txt_P_Post_L.Name = "txt_P_Post_L"
        Me.txt_P_Post_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_P_Post_L.TabIndex = 11
        '
        'txt_P_DepartmentName_L
        '
        Me.txt_P_DepartmentName_L.BackColor = System.Drawing.Color.White
        Me.txt_P_DepartmentName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_DepartmentName_L.ConAutoSize = False
        Me.txt_P_DepartmentName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_DepartmentName_L.Location = New System.Drawing.Point(598, 147)
        Me.txt_P_DepartmentName_L.Multiline = True
        Me.txt_P_DepartmentName_L.Name = "txt_P_DepartmentName_L"
        Me.txt_P_DepartmentName_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_P_DepartmentName_L.TabIndex = 9
        '
        'txt_P_CitiesTownsVillages_L
        '
        Me.txt_P_CitiesTownsVillages_L.BackColor = System.Drawing.Color.White
        Me.txt_P_CitiesTownsVillages_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CitiesTownsVillages_L.ConAutoSize = False
        Me.txt_P_CitiesTownsVillages_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CitiesTownsVillages_L.Location = New System.Drawing.Point(598, 378)
        Me.txt_P_CitiesTownsVillages_L.Multiline = True
        Me.txt_P_CitiesTownsVillages_L.Name = "txt_P_CitiesTownsVillages_L"
        Me.txt_P_CitiesTownsVillages_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_P_CitiesTownsVillages_L.TabIndex = 22
        '
        'txt_P_Post_E
        '
        Me.txt_P_Post_E.BackColor = System.Drawing.Color.White
        Me.txt_P_Post_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Post_E.ConAutoSize = False
        Me.txt_P_Post_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Post_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_Post_E.Location = New System.Drawing.Point(163, 194)
        Me.txt_P_Post_E.Name = "txt_P_Post_E"
        Me.txt_P_Post_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_Post_E.TabIndex = 10
        '
        'txt_P_DepartmentName_E
        '
        Me.txt_P_DepartmentName_E.BackColor = System.Drawing.Color.White
        Me.txt_P_DepartmentName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_DepartmentName_E.ConAutoSize = False
        Me.txt_P_DepartmentName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_DepartmentName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_DepartmentName_E.Location = New System.Drawing.Point(163, 147)
        Me.txt_P_DepartmentName_E.Multiline = True
        Me.txt_P_DepartmentName_E.Name = "txt_P_DepartmentName_E"
        Me.txt_P_DepartmentName_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_P_DepartmentName_E.TabIndex = 8
        '
        'txt_P_Address_L
        '
        Me.txt_P_Address_L.BackColor = System.Drawing.Color.White
        Me.txt_P_Address_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Address_L.ConAutoSize = False
        Me.txt_P_Address_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Address_L.Location = New System.Drawing.Point(598, 425)
        Me.txt_P_Address_L.Name = "txt_P_Address_L"
        Me.txt_P_Address_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_P_Address_L.TabIndex = 24
        '
        'txt_P_ExtensionNo
        '
        Me.txt_P_ExtensionNo.BackColor = System.Drawing.Color.White
        Me.txt_P_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_ExtensionNo.ConAutoSize = False
        Me.txt_P_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_ExtensionNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_ExtensionNo.Location = New System.Drawing.Point(163, 286)
        Me.txt_P_ExtensionNo.Name = "txt_P_ExtensionNo"
        Me.txt_P_ExtensionNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_ExtensionNo.TabIndex = 16
        '
        'txt_P_TelNo
        '
        Me.txt_P_TelNo.BackColor = System.Drawing.Color.White
        Me.txt_P_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_TelNo.ConAutoSize = False
        Me.txt_P_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_TelNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_TelNo.Location = New System.Drawing.Point(163, 263)
        Me.txt_P_TelNo.Name = "txt_P_TelNo"
        Me.txt_P_TelNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_TelNo.TabIndex = 15
        '
        'txt_P_Prefectures_E
        '
        Me.txt_P_Prefectures_E.BackColor = System.Drawing.Color.White
        Me.txt_P_Prefectures_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Prefectures_E.ConAutoSize = False
        Me.txt_P_Prefectures_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Prefectures_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_Prefectures_E.Location = New System.Drawing.Point(163, 355)
        Me.txt_P_Prefectures_E.Name = "txt_P_Prefectures_E"
        Me.txt_P_Prefectures_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_Prefectures_E.TabIndex = 19
        '
        'txt_P_CompanyID
        '
        Me.txt_P_CompanyID.BackColor = System.Drawing.Color.White
        Me.txt_P_CompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyID.ConAutoSize = False
        Me.txt_P_CompanyID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CompanyID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_CompanyID.Location = New System.Drawing.Point(163, 77)
        Me.txt_P_CompanyID.Name = "txt_P_CompanyID"
        Me.txt_P_CompanyID.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_CompanyID.TabIndex = 5
        '
        'txt_P_PostalNo
        '
        Me.txt_P_PostalNo.BackColor = System.Drawing.Color.White
        Me.txt_P_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_PostalNo.ConAutoSize = False
        Me.txt_P_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_PostalNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_PostalNo.Location = New System.Drawing.Point(163, 308)
        Me.txt_P_PostalNo.Name = "txt_P_PostalNo"
        Me.txt_P_PostalNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_PostalNo.TabIndex = 17
        '
        'txt_P_Mail
        '
        Me.txt_P_Mail.BackColor = System.Drawing.Color.White
        Me.txt_P_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Mail.ConAutoSize = False
        Me.txt_P_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_Mail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_Mail.Location = New System.Drawing.Point(163, 240)
        Me.txt_P_Mail.Name = "txt_P_Mail"
        Me.txt_P_Mail.Size = New System.Drawing.Size(436, 24)
        Me.txt_P_Mail.TabIndex = 14
        '
        'txt_PublisherName_E
        '
        Me.txt_PublisherName_E.BackColor = System.Drawing.Color.White
        Me.txt_PublisherName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublisherName_E.ConAutoSize = False
        Me.txt_PublisherName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PublisherName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_PublisherName_E.Location = New System.Drawing.Point(163, 217)
        Me.txt_PublisherName_E.Name = "txt_PublisherName_E"
        Me.txt_PublisherName_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_PublisherName_E.TabIndex = 12
        '
        'txt_P_CitiesTownsVillages_E
        '
        Me.txt_P_CitiesTownsVillages_E.BackColor = System.Drawing.Color.White
        Me.txt_P_CitiesTownsVillages_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CitiesTownsVillages_E.ConAutoSize = False
        Me.txt_P_CitiesTownsVillages_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CitiesTownsVillages_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_CitiesTownsVillages_E.Location = New System.Drawing.Point(163, 378)
        Me.txt_P_CitiesTownsVillages_E.Multiline = True
        Me.txt_P_CitiesTownsVillages_E.Name = "txt_P_CitiesTownsVillages_E"
        Me.txt_P_CitiesTownsVillages_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_P_CitiesTownsVillages_E.TabIndex = 21
        '
        'txt_P_CompanyName_E
        '
        Me.txt_P_CompanyName_E.BackColor = System.Drawing.Color.White
        Me.txt_P_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyName_E.ConAutoSize = False
        Me.txt_P_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CompanyName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_CompanyName_E.Location = New System.Drawing.Point(163, 100)
        Me.txt_P_CompanyName_E.Multiline = True
        Me.txt_P_CompanyName_E.Name = "txt_P_CompanyName_E"
        Me.txt_P_CompanyName_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_P_CompanyName_E.TabIndex = 6
        '
        'pul_P_Country
        '
        Me.pul_P_Country.AllowDrop = True
        Me.pul_P_Country.DisplayMember = "Name_Jp"
        Me.pul_P_Country.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.pul_P_Country.DropDownHeight = 132
        Me.pul_P_Country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pul_P_Country.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pul_P_Country.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pul_P_Country.FormattingEnabled = True
        Me.pul_P_Country.IntegralHeight = False
        Me.pul_P_Country.ItemHeight = 17
        Me.pul_P_Country.LanguageFlg = Common.pulCountry.enmLanguageFlg.english
        Me.pul_P_Country.Location = New System.Drawing.Point(163, 331)
        Me.pul_P_Country.Name = "pul_P_Country"
        Me.pul_P_Country.Size = New System.Drawing.Size(436, 23)
        Me.pul_P_Country.TabIndex = 18
        Me.pul_P_Country.ValueMember = "Code"
        '
        'pul_A_Country
        '
        Me.pul_A_Country.AllowDrop = True
        Me.pul_A_Country.DisplayMember = "Name_Jp"
        Me.pul_A_Country.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.pul_A_Country.DropDownHeight = 132
        Me.pul_A_Country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pul_A_Country.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pul_A_Country.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pul_A_Country.FormattingEnabled = True
        Me.pul_A_Country.IntegralHeight = False
        Me.pul_A_Country.ItemHeight = 17
        Me.pul_A_Country.LanguageFlg = Common.pulCountry.enmLanguageFlg.english
        Me.pul_A_Country.Location = New System.Drawing.Point(163, 713)
        Me.pul_A_Country.Name = "pul_A_Country"
        Me.pul_A_Country.Size = New System.Drawing.Size(436, 23)
        Me.pul_A_Country.TabIndex = 37
        Me.pul_A_Country.ValueMember = "Code"
        '
        'C_PublishAuthorizerInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(975, 502)
        Me.Controls.Add(Me.txt_A_CitiesTownsVillages_E)
        Me.Controls.Add(Me.txt_P_CompanyName_L)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbl_P_Prefectures)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.btn_A_DevelopsForm)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.Label108)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.Label105)
        Me.Controls.Add(Me.txt_A_Prefectures_L)
        Me.Controls.Add(Me.txt_A_Address_E)
        Me.Controls.Add(Me.txt_AuthorizerName_E)
        Me.Controls.Add(Me.txt_A_DepartmentName_E)
        Me.Controls.Add(Me.txt_A_Post_E)
        Me.Controls.Add(Me.txt_A_CitiesTownsVillages_L)
        Me.Controls.Add(Me.txt_A_Address_L)
        Me.Controls.Add(Me.txt_A_ExtensionNo)
        Me.Controls.Add(Me.txt_A_TelNo)
        Me.Controls.Add(Me.txt_A_Prefectures_E)
        Me.Controls.Add(Me.txt_A_PostalNo)
        Me.Controls.Add(Me.txt_AuthorizerName_L)
        Me.Controls.Add(Me.txt_A_DepartmentName_L)
        Me.Controls.Add(Me.txt_A_Post_L)
        Me.Controls.Add(Me.txt_A_Mail)
        Me.Controls.Add(Me.lbl_A_Post)
        Me.Controls.Add(Me.lbl_A_Country)
        Me.Controls.Add(Me.lbl_A_Prefectures)
        Me.Controls.Add(Me.lbl_A_DepartmentName)
        Me.Controls.Add(Me.lbl_A_PostalNo)
        Me.Controls.Add(Me.lbl_AuthorizerName)
        Me.Controls.Add(Me.lbl_A_Address)
        Me.Controls.Add(Me.lbl_A_ExtensionNo)
        Me.Controls.Add(Me.lbl_A_TelNo)
        Me.Controls.Add(Me.lbl_A_Mail)
        Me.Controls.Add(Me.lbl_A_CitiesTownsVillages)
        Me.Controls.Add(Me.lbl_A_Japanese)
        Me.Controls.Add(Me.lbl_A_English)
        Me.Controls.Add(Me.lbl_A_Item)
        Me.Controls.Add(Me.lbl_AuthorizerInfo)
        Me.Controls.Add(Me.lbl_PublishInfo)
        Me.Controls.Add(Me.btn_A_RegistersForm)
        Me.Controls.Add(Me.btn_P_RegistersForm)
        Me.Controls.Add(Me.btn_P_DevelopsForm)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.Label102)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.txt_P_Prefectures_L)
        Me.Controls.Add(Me.txt_P_Address_E)
        Me.Controls.Add(Me.txt_PublisherName_L)
        Me.Controls.Add(Me.txt_P_Post_L)
        Me.Controls.Add(Me.txt_P_DepartmentName_L)
        Me.Controls.Add(Me.txt_P_CitiesTownsVillages_L)
        Me.Controls.Add(Me.txt_P_Post_E)
        Me.Controls.Add(Me.txt_P_DepartmentName_E)
        Me.Controls.Add(Me.txt_P_Address_L)
        Me.Controls.Add(Me.txt_P_ExtensionNo)
        Me.Controls.Add(Me.txt_P_TelNo)
        Me.Controls.Add(Me.txt_P_Prefectures_E)
        Me.Controls.Add(Me.txt_P_CompanyID)
        Me.Controls.Add(Me.txt_P_PostalNo)
        Me.Controls.Add(Me.txt_P_Mail)
        Me.Controls.Add(Me.txt_PublisherName_E)
        Me.Controls.Add(Me.lbl_P_Post)
        Me.Controls.Add(Me.lbl_P_Country)
        Me.Controls.Add(Me.lbl_P_DepartmentName)
        Me.Controls.Add(Me.lbl_P_PostalNo)
        Me.Controls.Add(Me.lbl_PublisherName)
        Me.Controls.Add(Me.lbl_P_Address)
        Me.Controls.Add(Me.lbl_P_ExtensionNo)
        Me.Controls.Add(Me.lbl_P_TelNo)
        Me.Controls.Add(Me.lbl_P_Mail)
        Me.Controls.Add(Me.lbl_P_CompanyID)
        Me.Controls.Add(Me.txt_P_CitiesTownsVillages_E)
        Me.Controls.Add(Me.lbl_P_OrganizationID)
        Me.Controls.Add(Me.lbl_P_CitiesTownsVillages)
        Me.Controls.Add(Me.txt_P_CompanyName_E)
        Me.Controls.Add(Me.lbl_P_Japanese)
        Me.Controls.Add(Me.lbl_P_English)
        Me.Controls.Add(Me.lbl_P_Item)
        Me.Controls.Add(Me.lbl_P_CompanyName)
        Me.Controls.Add(Me.txt_P_OrganizationID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pul_P_Country)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pul_A_Country)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "C_PublishAuthorizerInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(化学品)                    発行者・承認者情報画面     " & _
    "          ToolVersion:1.00     Language:Japanese"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
