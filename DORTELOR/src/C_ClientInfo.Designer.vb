<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C_ClientInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C_ClientInfo))
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_C_DevelopsForm = New System.Windows.Forms.Button()
        Me.lblRequired6 = New System.Windows.Forms.Label()
        Me.lblRequired5 = New System.Windows.Forms.Label()
        Me.lblRequired4 = New System.Windows.Forms.Label()
        Me.lblRequired3 = New System.Windows.Forms.Label()
        Me.lblRequired2 = New System.Windows.Forms.Label()
        Me.lblRequired1 = New System.Windows.Forms.Label()
        Me.txt_C_Prefectures_L = New Common.CustomTextBox()
        Me.txt_C_Address_E = New Common.CustomTextBox()
        Me.txt_ClientName_L = New Common.CustomTextBox()
        Me.txt_C_Post_L = New Common.CustomTextBox()
        Me.txt_C_DepartmentName_L = New Common.CustomTextBox()
        Me.txt_C_CitiesTownsVillages_L = New Common.CustomTextBox()
        Me.txt_C_CompanyName_L = New Common.CustomTextBox()
        Me.txt_C_Post_E = New Common.CustomTextBox()
        Me.txt_C_DepartmentName_E = New Common.CustomTextBox()
        Me.txt_C_Address_L = New Common.CustomTextBox()
        Me.txt_C_ExtensionNo = New Common.CustomTextBox()
        Me.txt_C_TelNo = New Common.CustomTextBox()
        Me.txt_C_Prefectures_E = New Common.CustomTextBox()
        Me.txt_C_CompanyID = New Common.CustomTextBox()
        Me.txt_C_PostalNo = New Common.CustomTextBox()
        Me.txt_C_Mail = New Common.CustomTextBox()
        Me.txt_ClientName_E = New Common.CustomTextBox()
        Me.lbl_C_Post = New System.Windows.Forms.Label()
        Me.lbl_C_Country = New System.Windows.Forms.Label()
        Me.lbl_C_Prefectures = New System.Windows.Forms.Label()
        Me.lbl_C_DepartmentName = New System.Windows.Forms.Label()
        Me.lbl_C_PostalNo = New System.Windows.Forms.Label()
        Me.lbl_ClientName = New System.Windows.Forms.Label()
        Me.lbl_C_Address = New System.Windows.Forms.Label()
        Me.lbl_C_ExtensionNo = New System.Windows.Forms.Label()
        Me.lbl_C_TelNo = New System.Windows.Forms.Label()
        Me.lbl_C_Mail = New System.Windows.Forms.Label()
        Me.lbl_C_CompanyID = New System.Windows.Forms.Label()
        Me.txt_C_CitiesTownsVillages_E = New Common.CustomTextBox()
        Me.lbl_C_OrganizationID = New System.Windows.Forms.Label()
        Me.lbl_C_CitiesTownsVillages = New System.Windows.Forms.Label()
        Me.txt_C_CompanyName_E = New Common.CustomTextBox()
        Me.lbl_Japanese = New System.Windows.Forms.Label()
        Me.lbl_English = New System.Windows.Forms.Label()
        Me.lbl_Item = New System.Windows.Forms.Label()
        Me.lbl_C_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_ClientInfo = New System.Windows.Forms.Label()
        Me.btn_C_RegistersForm = New System.Windows.Forms.Button()
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.pul_C_Country = New Common.pulCountry()
        Me.txt_C_OrganizationID = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(573, 12)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(139, 26)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_C_DevelopsForm
        '
        Me.btn_C_DevelopsForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_C_DevelopsForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_C_DevelopsForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_C_DevelopsForm.Location = New System.Drawing.Point(168, 12)
        Me.btn_C_DevelopsForm.Name = "btn_C_DevelopsForm"
        Me.btn_C_DevelopsForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_C_DevelopsForm.TabIndex = 1
        Me.btn_C_DevelopsForm.Text = "ひな形から展開"
        Me.btn_C_DevelopsForm.UseVisualStyleBackColor = False
        '
        'lblRequired6
        '
        Me.lblRequired6.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRequired6.ForeColor = System.Drawing.Color.Red
        Me.lblRequired6.Location = New System.Drawing.Point(155, 284)
        Me.lblRequired6.Name = "lblRequired6"
        Me.lblRequired6.Size = New System.Drawing.Size(10, 14)
        Me.lblRequired6.TabIndex = 65
        Me.lblRequired6.Text = "*"
        '
        'lblRequired5
        '
        Me.lblRequired5.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRequired5.ForeColor = System.Drawing.Color.Red
        Me.lblRequired5.Location = New System.Drawing.Point(155, 262)
        Me.lblRequired5.Name = "lblRequired5"
        Me.lblRequired5.Size = New System.Drawing.Size(10, 11)
        Me.lblRequired5.TabIndex = 64
        Me.lblRequired5.Text = "*"
        '
        'lblRequired4
        '
        Me.lblRequired4.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRequired4.ForeColor = System.Drawing.Color.Red
        Me.lblRequired4.Location = New System.Drawing.Point(155, 238)
        Me.lblRequired4.Name = "lblRequired4"
        Me.lblRequired4.Size = New System.Drawing.Size(10, 14)
        Me.lblRequired4.TabIndex = 63
        Me.lblRequired4.Text = "*"
        '
        'lblRequired3
        '
        Me.lblRequired3.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRequired3.ForeColor = System.Drawing.Color.Red
        Me.lblRequired3.Location = New System.Drawing.Point(155, 215)
        Me.lblRequired3.Name = "lblRequired3"
        Me.lblRequired3.Size = New System.Drawing.Size(10, 14)
        Me.lblRequired3.TabIndex = 68
        Me.lblRequired3.Text = "*"
        '
        'lblRequired2
        '
        Me.lblRequired2.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRequired2.ForeColor = System.Drawing.Color.Red
        Me.lblRequired2.Location = New System.Drawing.Point(155, 181)
        Me.lblRequired2.Name = "lblRequired2"
        Me.lblRequired2.Size = New System.Drawing.Size(10, 14)
        Me.lblRequired2.TabIndex = 67
        Me.lblRequired2.Text = "*"
        '
        'lblRequired1
        '
        Me.lblRequired1.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRequired1.ForeColor = System.Drawing.Color.Red
        Me.lblRequired1.Location = New System.Drawing.Point(155, 134)
        Me.lblRequired1.Name = "lblRequired1"
        Me.lblRequired1.Size = New System.Drawing.Size(10, 14)
        Me.lblRequired1.TabIndex = 66
        Me.lblRequired1.Text = "*"
        '
        'txt_C_Prefectures_L
        '
        Me.txt_C_Prefectures_L.BackColor = System.Drawing.Color.White
        Me.txt_C_Prefectures_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Prefectures_L.ConAutoSize = False
        Me.txt_C_Prefectures_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Prefectures_L.Location = New System.Drawing.Point(602, 369)
        Me.txt_C_Prefectures_L.Name = "txt_C_Prefectures_L"
        Me.txt_C_Prefectures_L.Size = New System.Drawing.Size(300, 24)
        Me.txt_C_Prefectures_L.TabIndex = 20
        '
        'txt_C_Address_E
        '
        Me.txt_C_Address_E.BackColor = System.Drawing.Color.White
        Me.txt_C_Address_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Address_E.ConAutoSize = False
        Me.txt_C_Address_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Address_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Address_E.Location = New System.Drawing.Point(166, 435)
        Me.txt_C_Address_E.Name = "txt_C_Address_E"
        Me.txt_C_Address_E.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_Address_E.TabIndex = 23
        '
        'txt_ClientName_L
        '
        Me.txt_ClientName_L.BackColor = System.Drawing.Color.White
        Me.txt_ClientName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_L.ConAutoSize = False
        Me.txt_ClientName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ClientName_L.Location = New System.Drawing.Point(602, 231)
        Me.txt_ClientName_L.Name = "txt_ClientName_L"
        Me.txt_ClientName_L.Size = New System.Drawing.Size(300, 24)
        Me.txt_ClientName_L.TabIndex = 13
        '
        'txt_C_Post_L
        '
        Me.txt_C_Post_L.BackColor = System.Drawing.Color.White
        Me.txt_C_Post_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Post_L.ConAutoSize = False
        Me.txt_C_Post_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Post_L.Location = New System.Drawing.Point(602, 208)
        Me.txt_C_Post_L.Name = "txt_C_Post_L"
        Me.txt_C_Post_L.Size = New System.Drawing.Size(300, 24)
        Me.txt_C_Post_L.TabIndex = 11
        '
        'txt_C_DepartmentName_L
        '
        Me.txt_C_DepartmentName_L.BackColor = System.Drawing.Color.White
        Me.txt_C_DepartmentName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_DepartmentName_L.ConAutoSize = False
        Me.txt_C_DepartmentName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_DepartmentName_L.Location = New System.Drawing.Point(602, 161)
        Me.txt_C_DepartmentName_L.Multiline = True
        Me.txt_C_DepartmentName_L.Name = "txt_C_DepartmentName_L"
        Me.txt_C_DepartmentName_L.Size = New System.Drawing.Size(300, 48)
        Me.txt_C_DepartmentName_L.TabIndex = 9
        '
        'txt_C_CitiesTownsVillages_L
        '
        Me.txt_C_CitiesTownsVillages_L.BackColor = System.Drawing.Color.White
        Me.txt_C_CitiesTownsVillages_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CitiesTownsVillages_L.ConAutoSize = False
        Me.txt_C_CitiesTownsVillages_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CitiesTownsVillages_L.Location = New System.Drawing.Point(602, 392)
        Me.txt_C_CitiesTownsVillages_L.Multiline = True
        Me.txt_C_CitiesTownsVillages_L.Name = "txt_C_CitiesTownsVillages_L"
        Me.txt_C_CitiesTownsVillages_L.Size = New System.Drawing.Size(300, 44)
        Me.txt_C_CitiesTownsVillages_L.TabIndex = 22
        '
        'txt_C_CompanyName_L
        '
        Me.txt_C_CompanyName_L.BackColor = System.Drawing.Color.White
        Me.txt_C_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_L.ConAutoSize = False
        Me.txt_C_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CompanyName_L.Location = New System.Drawing.Point(602, 114)
        Me.txt_C_CompanyName_L.Multiline = True
        Me.txt_C_CompanyName_L.Name = "txt_C_CompanyName_L"
        Me.txt_C_CompanyName_L.Size = New System.Drawing.Size(300, 48)
        Me.txt_C_CompanyName_L.TabIndex = 7
        '
        'txt_C_Post_E
        '
        Me.txt_C_Post_E.BackColor = System.Drawing.Color.White
        Me.txt_C_Post_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Post_E.ConAutoSize = False
        Me.txt_C_Post_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Post_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Post_E.Location = New System.Drawing.Point(166, 208)
        Me.txt_C_Post_E.Name = "txt_C_Post_E"
        Me.txt_C_Post_E.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_Post_E.TabIndex = 10
        '
        'txt_C_DepartmentName_E
        '
        Me.txt_C_DepartmentName_E.BackColor = System.Drawing.Color.White
        Me.txt_C_DepartmentName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_DepartmentName_E.ConAutoSize = False
        Me.txt_C_DepartmentName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_DepartmentName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_DepartmentName_E.Location = New System.Drawing.Point(166, 161)
        Me.txt_C_DepartmentName_E.Multiline = True
        Me.txt_C_DepartmentName_E.Name = "txt_C_DepartmentName_E"
        Me.txt_C_DepartmentName_E.Size = New System.Drawing.Size(437, 48)
        Me.txt_C_DepartmentName_E.TabIndex = 8
        '
        'txt_C_Address_L
        '
        Me.txt_C_Address_L.BackColor = System.Drawing.Color.White
        Me.txt_C_Address_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Address_L.ConAutoSize = False
        Me.txt_C_Address_L.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Address_L.Location = New System.Drawing.Point(602, 435)
        Me.txt_C_Address_L.Name = "txt_C_Address_L"
        Me.txt_C_Address_L.Size = New System.Drawing.Size(300, 24)
        Me.txt_C_Address_L.TabIndex = 24
        '
        'txt_C_ExtensionNo
        '
        Me.txt_C_ExtensionNo.BackColor = System.Drawing.Color.White
        Me.txt_C_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_ExtensionNo.ConAutoSize = False
        Me.txt_C_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_ExtensionNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_ExtensionNo.Location = New System.Drawing.Point(166, 300)
        Me.txt_C_ExtensionNo.Name = "txt_C_ExtensionNo"
        Me.txt_C_ExtensionNo.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_ExtensionNo.TabIndex = 16
        '
        'txt_C_TelNo
        '
        Me.txt_C_TelNo.BackColor = System.Drawing.Color.White
        Me.txt_C_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_TelNo.ConAutoSize = False
        Me.txt_C_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_TelNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_TelNo.Location = New System.Drawing.Point(166, 277)
        Me.txt_C_TelNo.Name = "txt_C_TelNo"
        Me.txt_C_TelNo.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_TelNo.TabIndex = 15
        '
        'txt_C_Prefectures_E
        '
        Me.txt_C_Prefectures_E.BackColor = System.Drawing.Color.White
        Me.txt_C_Prefectures_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Prefectures_E.ConAutoSize = False
        Me.txt_C_Prefectures_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Prefectures_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Prefectures_E.Location = New System.Drawing.Point(166, 369)
        Me.txt_C_Prefectures_E.Name = "txt_C_Prefectures_E"
        Me.txt_C_Prefectures_E.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_Prefectures_E.TabIndex = 19
        '
        'txt_C_CompanyID
        '
        Me.txt_C_CompanyID.BackColor = System.Drawing.Color.White
        Me.txt_C_CompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyID.ConAutoSize = False
        Me.txt_C_CompanyID.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CompanyID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_CompanyID.Location = New System.Drawing.Point(166, 91)
        Me.txt_C_CompanyID.Name = "txt_C_CompanyID"
        Me.txt_C_CompanyID.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_CompanyID.TabIndex = 5
        '
        'txt_C_PostalNo
        '
        Me.txt_C_PostalNo.BackColor = System.Drawing.Color.White
        Me.txt_C_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_PostalNo.ConAutoSize = False
        Me.txt_C_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_PostalNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_PostalNo.Location = New System.Drawing.Point(166, 323)
        Me.txt_C_PostalNo.Name = "txt_C_PostalNo"
        Me.txt_C_PostalNo.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_PostalNo.TabIndex = 17
        '
        'txt_C_Mail
        '
        Me.txt_C_Mail.BackColor = System.Drawing.Color.White
        Me.txt_C_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Mail.ConAutoSize = False
        Me.txt_C_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_Mail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Mail.Location = New System.Drawing.Point(166, 254)
        Me.txt_C_Mail.Name = "txt_C_Mail"
        Me.txt_C_Mail.Size = New System.Drawing.Size(437, 24)
        Me.txt_C_Mail.TabIndex = 14
        '
        'txt_ClientName_E
        '
        Me.txt_ClientName_E.BackColor = System.Drawing.Color.White
        Me.txt_ClientName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_E.ConAutoSize = False
        Me.txt_ClientName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ClientName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ClientName_E.Location = New System.Drawing.Point(166, 231)
        Me.txt_ClientName_E.Name = "txt_ClientName_E"
        Me.txt_ClientName_E.Size = New System.Drawing.Size(437, 24)
        Me.txt_ClientName_E.TabIndex = 12
        '
        'lbl_C_Post
        '
        Me.lbl_C_Post.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_Post.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Post.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Post.Location = New System.Drawing.Point(21, 208)
        Me.lbl_C_Post.Name = "lbl_C_Post"
        Me.lbl_C_Post.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Post.TabIndex = 29
        Me.lbl_C_Post.Text = "役職"
        Me.lbl_C_Post.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Country
        '
        Me.lbl_C_Country.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Country.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Country.Location = New System.Drawing.Point(21, 346)
        Me.lbl_C_Country.Name = "lbl_C_Country"
        Me.lbl_C_Country.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Country.TabIndex = 31
        Me.lbl_C_Country.Text = "国"
        Me.lbl_C_Country.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Prefectures
        '
        Me.lbl_C_Prefectures.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_Prefectures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Prefectures.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Prefectures.Location = New System.Drawing.Point(21, 369)
        Me.lbl_C_Prefectures.Name = "lbl_C_Prefectures"
        Me.lbl_C_Prefectures.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Prefectures.TabIndex = 26
        Me.lbl_C_Prefectures.Text = "都道府県"
        Me.lbl_C_Prefectures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_DepartmentName
        '
        Me.lbl_C_DepartmentName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_DepartmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_DepartmentName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_DepartmentName.Location = New System.Drawing.Point(21, 161)
        Me.lbl_C_DepartmentName.Name = "lbl_C_DepartmentName"
        Me.lbl_C_DepartmentName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_C_DepartmentName.TabIndex = 22
        Me.lbl_C_DepartmentName.Text = "部署名"
        Me.lbl_C_DepartmentName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_PostalNo
        '
        Me.lbl_C_PostalNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_PostalNo.Location = New System.Drawing.Point(21, 323)
        Me.lbl_C_PostalNo.Name = "lbl_C_PostalNo"
        Me.lbl_C_PostalNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_PostalNo.TabIndex = 21
        Me.lbl_C_PostalNo.Text = "郵便番号"
        Me.lbl_C_PostalNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClientName
        '
        Me.lbl_ClientName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_ClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ClientName.Location = New System.Drawing.Point(21, 231)
        Me.lbl_ClientName.Name = "lbl_ClientName"
        Me.lbl_ClientName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ClientName.TabIndex = 25
        Me.lbl_ClientName.Text = "依頼者名"
        Me.lbl_ClientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Address
        '
        Me.lbl_C_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Address.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Address.Location = New System.Drawing.Point(21, 435)
        Me.lbl_C_Address.Name = "lbl_C_Address"
        Me.lbl_C_Address.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Address.TabIndex = 24
        Me.lbl_C_Address.Text = "番地"
        Me.lbl_C_Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_ExtensionNo
        '
        Me.lbl_C_ExtensionNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_ExtensionNo.Location = New System.Drawing.Point(21, 300)
        Me.lbl_C_ExtensionNo.Name = "lbl_C_ExtensionNo"
        Me.lbl_C_ExtensionNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_ExtensionNo.TabIndex = 32
        Me.lbl_C_ExtensionNo.Text = "内線番号"
        Me.lbl_C_ExtensionNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_TelNo
        '
        Me.lbl_C_TelNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_TelNo.Location = New System.Drawing.Point(21, 277)
        Me.lbl_C_TelNo.Name = "lbl_C_TelNo"
        Me.lbl_C_TelNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_TelNo.TabIndex = 40
        Me.lbl_C_TelNo.Text = "電話番号"
        Me.lbl_C_TelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Mail
        '
        Me.lbl_C_Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Mail.Location = New System.Drawing.Point(21, 254)
        Me.lbl_C_Mail.Name = "lbl_C_Mail"
        Me.lbl_C_Mail.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Mail.TabIndex = 39
        Me.lbl_C_Mail.Text = "e-mailアドレス"
        Me.lbl_C_Mail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CompanyID
        '
        Me.lbl_C_CompanyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_CompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CompanyID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CompanyID.Location = New System.Drawing.Point(21, 91)
        Me.lbl_C_CompanyID.Name = "lbl_C_CompanyID"
        Me.lbl_C_CompanyID.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_CompanyID.TabIndex = 41
        Me.lbl_C_CompanyID.Text = "会社ID"
        Me.lbl_C_CompanyID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_C_CitiesTownsVillages_E
        '
        Me.txt_C_CitiesTownsVillages_E.BackColor = System.Drawing.Color.White
        Me.txt_C_CitiesTownsVillages_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CitiesTownsVillages_E.ConAutoSize = False
        Me.txt_C_CitiesTownsVillages_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CitiesTownsVillages_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_CitiesTownsVillages_E.Location = New System.Drawing.Point(166, 392)
        Me.txt_C_CitiesTownsVillages_E.Multiline = True
        Me.txt_C_CitiesTownsVillages_E.Name = "txt_C_CitiesTownsVillages_E"
        Me.txt_C_CitiesTownsVillages_E.Size = New System.Drawing.Size(437, 44)
        Me.txt_C_CitiesTownsVillages_E.TabIndex = 21
        '
        'lbl_C_OrganizationID
        '
        Me.lbl_C_OrganizationID.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_OrganizationID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_OrganizationID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_OrganizationID.Location = New System.Drawing.Point(21, 68)
        Me.lbl_C_OrganizationID.Name = "lbl_C_OrganizationID"
        Me.lbl_C_OrganizationID.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_OrganizationID.TabIndex = 42
        Me.lbl_C_OrganizationID.Text = "機関ID"
        Me.lbl_C_OrganizationID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CitiesTownsVillages
        '
        Me.lbl_C_CitiesTownsVillages.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_CitiesTownsVillages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CitiesTownsVillages.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CitiesTownsVillages.Location = New System.Drawing.Point(21, 392)
        Me.lbl_C_CitiesTownsVillages.Name = "lbl_C_CitiesTownsVillages"
        Me.lbl_C_CitiesTownsVillages.Size = New System.Drawing.Size(146, 44)
        Me.lbl_C_CitiesTownsVillages.TabIndex = 38
        Me.lbl_C_CitiesTownsVillages.Text = "市町村"
        Me.lbl_C_CitiesTownsVillages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_C_CompanyName_E
        '
        Me.txt_C_CompanyName_E.BackColor = System.Drawing.Color.White
        Me.txt_C_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_E.ConAutoSize = False
        Me.txt_C_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_C_CompanyName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_CompanyName_E.Location = New System.Drawing.Point(166, 114)
        Me.txt_C_CompanyName_E.Multiline = True
        Me.txt_C_CompanyName_E.Name = "txt_C_CompanyName_E"
        Me.txt_C_CompanyName_E.Size = New System.Drawing.Size(437, 48)
        Me.txt_C_CompanyName_E.TabIndex = 6
        '
        'lbl_Japanese
        '
        Me.lbl_Japanese.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_Japanese.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Japanese.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Japanese.Location = New System.Drawing.Point(602, 45)
        Me.lbl_Japanese.Name = "lbl_Japanese"
        Me.lbl_Japanese.Size = New System.Drawing.Size(300, 24)
        Me.lbl_Japanese.TabIndex = 33
        Me.lbl_Japanese.Text = "日本語"
        Me.lbl_Japanese.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_English
        '
        Me.lbl_English.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_English.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_English.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_English.Location = New System.Drawing.Point(166, 45)
        Me.lbl_English.Name = "lbl_English"
        Me.lbl_English.Size = New System.Drawing.Size(437, 24)
        Me.lbl_English.TabIndex = 35
        Me.lbl_English.Text = "英語"
        Me.lbl_English.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Item
        '
        Me.lbl_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Item.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Item.Location = New System.Drawing.Point(21, 45)
        Me.lbl_Item.Name = "lbl_Item"
        Me.lbl_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_Item.TabIndex = 37
        Me.lbl_Item.Text = "項目"
        Me.lbl_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CompanyName
        '
        Me.lbl_C_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lbl_C_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CompanyName.Location = New System.Drawing.Point(21, 114)
        Me.lbl_C_CompanyName.Name = "lbl_C_CompanyName"
        Me.lbl_C_CompanyName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_C_CompanyName.TabIndex = 36
        Me.lbl_C_CompanyName.Text = "会社名"
        Me.lbl_C_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClientInfo
        '
        Me.lbl_ClientInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ClientInfo.Location = New System.Drawing.Point(17, 12)
        Me.lbl_ClientInfo.Name = "lbl_ClientInfo"
        Me.lbl_ClientInfo.Size = New System.Drawing.Size(130, 21)
        Me.lbl_ClientInfo.TabIndex = 20
        Me.lbl_ClientInfo.Text = "<<Requester>>"
        '
        'btn_C_RegistersForm
        '
        Me.btn_C_RegistersForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_C_RegistersForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_C_RegistersForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_C_RegistersForm.Location = New System.Drawing.Point(348, 12)
        Me.btn_C_RegistersForm.Name = "btn_C_RegistersForm"
        Me.btn_C_RegistersForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_C_RegistersForm.TabIndex = 2
        Me.btn_C_RegistersForm.Text = "ひな形として登録"
        Me.btn_C_RegistersForm.UseVisualStyleBackColor = False
        '
        'lbl_Message
        '
        Me.lbl_Message.AutoSize = True
        Me.lbl_Message.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Message.Location = New System.Drawing.Point(750, 16)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(153, 17)
        Me.lbl_Message.TabIndex = 70
        Me.lbl_Message.Text = "※English must be filled in."
        '
        'pul_C_Country
        '
        Me.pul_C_Country.AllowDrop = True
        Me.pul_C_Country.DisplayMember = "Name_Jp"
        Me.pul_C_Country.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.pul_C_Country.DropDownHeight = 132
        Me.pul_C_Country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pul_C_Country.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pul_C_Country.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pul_C_Country.FormattingEnabled = True
        Me.pul_C_Country.IntegralHeight = False
        Me.pul_C_Country.ItemHeight = 17
        Me.pul_C_Country.LanguageFlg = Common.pulCountry.enmLanguageFlg.Japanese
        Me.pul_C_Country.Location = New System.Drawing.Point(167, 345)
        Me.pul_C_Country.Name = "pul_C_Country"
        Me.pul_C_Country.Size = New System.Drawing.Size(437, 23)
        Me.pul_C_Country.TabIndex = 18
        Me.pul_C_Country.ValueMember = "Code"
        '
        'txt_C_OrganizationID
        '
        Me.txt_C_OrganizationID.AllowDrop = True
        Me.txt_C_OrganizationID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txt_C_OrganizationID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txt_C_OrganizationID.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_OrganizationID.FormattingEnabled = True
        Me.txt_C_OrganizationID.IntegralHeight = False
        Me.txt_C_OrganizationID.ItemHeight = 17
        Me.txt_C_OrganizationID.Location = New System.Drawing.Point(167, 67)
        Me.txt_C_OrganizationID.Name = "txt_C_OrganizationID"
        Me.txt_C_OrganizationID.Size = New System.Drawing.Size(437, 25)
        Me.txt_C_OrganizationID.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(21, 459)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 14)
        Me.Label4.TabIndex = 119
        '
        'C_ClientInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(933, 551)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.lblRequired6)
        Me.Controls.Add(Me.lblRequired5)
        Me.Controls.Add(Me.lblRequired4)
        Me.Controls.Add(Me.lblRequired3)
        Me.Controls.Add(Me.lblRequired2)
        Me.Controls.Add(Me.lblRequired1)
        Me.Controls.Add(Me.txt_C_Prefectures_L)
        Me.Controls.Add(Me.txt_C_Address_E)
        Me.Controls.Add(Me.txt_ClientName_L)
        Me.Controls.Add(Me.txt_C_Post_L)
        Me.Controls.Add(Me.txt_C_DepartmentName_L)
        Me.Controls.Add(Me.txt_C_CitiesTownsVillages_L)
        Me.Controls.Add(Me.txt_C_CompanyName_L)
        Me.Controls.Add(Me.txt_C_Post_E)
        Me.Controls.Add(Me.txt_C_DepartmentName_E)
        Me.Controls.Add(Me.txt_C_Address_L)
        Me.Controls.Add(Me.txt_C_ExtensionNo)
        Me.Controls.Add(Me.txt_C_TelNo)
        Me.Controls.Add(Me.txt_C_Prefectures_E)
        Me.Controls.Add(Me.txt_C_CompanyID)
        Me.Controls.Add(Me.txt_C_PostalNo)
        Me.Controls.Add(Me.txt_C_Mail)
        Me.Controls.Add(Me.txt_ClientName_E)
        Me.Controls.Add(Me.lbl_C_Post)
        Me.Controls.Add(Me.lbl_C_Country)
        Me.Controls.Add(Me.lbl_C_Prefectures)
        Me.Controls.Add(Me.lbl_C_DepartmentName)
        Me.Controls.Add(Me.lbl_C_PostalNo)
        Me.Controls.Add(Me.lbl_ClientName)
        Me.Controls.Add(Me.lbl_C_Address)
        Me.Controls.Add(Me.lbl_C_ExtensionNo)
        Me.Controls.Add(Me.lbl_C_TelNo)
        Me.Controls.Add(Me.lbl_C_Mail)
        Me.Controls.Add(Me.lbl_C_CompanyID)
        Me.Controls.Add(Me.txt_C_CitiesTownsVillages_E)
        Me.Controls.Add(Me.lbl_C_OrganizationID)
        Me.Controls.Add(Me.lbl_C_CitiesTownsVillages)
        Me.Controls.Add(Me.txt_C_CompanyName_E)
        Me.Controls.Add(Me.lbl_Japanese)
        Me.Controls.Add(Me.lbl_English)
        Me.Controls.Add(Me.lbl_Item)
        Me.Controls.Add(Me.lbl_C_CompanyName)
        Me.Controls.Add(Me.lbl_ClientInfo)
        Me.Controls.Add(Me.btn_C_RegistersForm)
        Me.Controls.Add(Me.btn_C_DevelopsForm)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_C_OrganizationID)
        Me.Controls.Add(Me.pul_C_Country)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "C_ClientInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(化学品)                    依頼者情報画面               ToolV" & _
    "ersion:1.00     Language:Japanese"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_C_DevelopsForm As System.Windows.Forms.Button
    Friend WithEvents lblRequired6 As System.Windows.Forms.Label
    Friend WithEvents lblRequired5 As System.Windows.Forms.Label
    Friend WithEvents lblRequired4 As System.Windows.Forms.Label
    Friend WithEvents lblRequired3 As System.Windows.Forms.Label
    Friend WithEvents lblRequired2 As System.Windows.Forms.Label
    Friend WithEvents lblRequired1 As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Post As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Country As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Prefectures As System.Windows.Forms.Label
    Friend WithEvents lbl_C_DepartmentName As System.Windows.Forms.Label
    Friend WithEvents lbl_C_PostalNo As System.Windows.Forms.Label
    Friend WithEvents lbl_ClientName As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Address As System.Windows.Forms.Label
    Friend WithEvents lbl_C_ExtensionNo As System.Windows.Forms.Label
    Friend WithEvents lbl_C_TelNo As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Mail As System.Windows.Forms.Label
    Friend WithEvents lbl_C_CompanyID As System.Windows.Forms.Label
    Friend WithEvents lbl_C_OrganizationID As System.Windows.Forms.Label
    Friend WithEvents lbl_C_CitiesTownsVillages As System.Windows.Forms.Label
    Friend WithEvents lbl_Japanese As System.Windows.Forms.Label
    Friend WithEvents lbl_English As System.Windows.Forms.Label
    Friend WithEvents lbl_Item As System.Windows.Forms.Label
    Friend WithEvents lbl_C_CompanyName As System.Windows.Forms.Label
    Friend WithEvents lbl_ClientInfo As System.Windows.Forms.Label
    Friend WithEvents btn_C_RegistersForm As System.Windows.Forms.Button
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents pul_C_Country As Common.pulCountry
    Friend WithEvents txt_C_OrganizationID As System.Windows.Forms.ComboBox
    Friend WithEvents txt_C_Prefectures_L As Common.CustomTextBox
    Friend WithEvents txt_C_Address_E As Common.CustomTextBox
    Friend WithEvents txt_ClientName_L As Common.CustomTextBox
    Friend WithEvents txt_C_Post_L As Common.CustomTextBox
    Friend WithEvents txt_C_DepartmentName_L As Common.CustomTextBox
    Friend WithEvents txt_C_CitiesTownsVillages_L As Common.CustomTextBox
    Friend WithEvents txt_C_CompanyName_L As Common.CustomTextBox
    Friend WithEvents txt_C_Post_E As Common.CustomTextBox
    Friend WithEvents txt_C_DepartmentName_E As Common.CustomTextBox
    Friend WithEvents txt_C_Address_L As Common.CustomTextBox
    Friend WithEvents txt_C_ExtensionNo As Common.CustomTextBox
    Friend WithEvents txt_C_TelNo As Common.CustomTextBox
    Friend WithEvents txt_C_Prefectures_E As Common.CustomTextBox
    Friend WithEvents txt_C_CompanyID As Common.CustomTextBox
    Friend WithEvents txt_C_PostalNo As Common.CustomTextBox
    Friend WithEvents txt_C_Mail As Common.CustomTextBox
    Friend WithEvents txt_ClientName_E As Common.CustomTextBox
    Friend WithEvents txt_C_CitiesTownsVillages_E As Common.CustomTextBox
    Friend WithEvents txt_C_CompanyName_E As Common.CustomTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
