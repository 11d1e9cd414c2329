Partial Class C_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''lbl_P_CompanyName コントロール
    '''</summary>
    Friend WithEvents lbl_P_CompanyName As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_OrganizationID コントロール
    '''</summary>
    Friend WithEvents lbl_P_OrganizationID As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_CompanyID コントロール
    '''</summary>
    Friend WithEvents lbl_P_CompanyID As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_PublisherName コントロール
    '''</summary>
    Friend WithEvents lbl_PublisherName As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_DepartmentName コントロール
    '''</summary>
    Friend WithEvents lbl_P_DepartmentName As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Post コントロール
    '''</summary>
    Friend WithEvents lbl_P_Post As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Mail コントロール
    '''</summary>
    Friend WithEvents lbl_P_Mail As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_TelNo コントロール
    '''</summary>
    Friend WithEvents lbl_P_TelNo As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_PostalNo コントロール
    '''</summary>
    Friend WithEvents lbl_P_PostalNo As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Country コントロール
    '''</summary>
    Friend WithEvents lbl_P_Country As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_ExtensionNo コントロール
    '''</summary>
    Friend WithEvents lbl_P_ExtensionNo As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_CitiesTownsVillages コントロール
    '''</summary>
    Friend WithEvents lbl_P_CitiesTownsVillages As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Prefectures コントロール
    '''</summary>
    Friend WithEvents lbl_P_Prefectures As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Address コントロール
    '''</summary>
    Friend WithEvents lbl_P_Address As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Item コントロール
    '''</summary>
    Friend WithEvents lbl_P_Item As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_English コントロール
    '''</summary>
    Friend WithEvents lbl_P_English As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_P_Japanese コントロール
    '''</summary>
    Friend WithEvents lbl_P_Japanese As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label98 コントロール
    '''</summary>
    Friend WithEvents Label98 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label99 コントロール
    '''</summary>
    Friend WithEvents Label99 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label100 コントロール
    '''</summary>
    Friend WithEvents Label100 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label102 コントロール
    '''</summary>
    Friend WithEvents Label102 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label103 コントロール
    '''</summary>
    Friend WithEvents Label103 As Global.System.Windows.Forms.Label

    '''<summary>
    '''btn_OK コントロール
    '''</summary>
    Friend WithEvents btn_OK As Global.System.Windows.Forms.Button

    '''<summary>
    '''btn_P_DevelopsForm コントロール
    '''</summary>
    Friend WithEvents btn_P_DevelopsForm As Global.System.Windows.Forms.Button

    '''<summary>
    '''lbl_PublishInfo コントロール
    '''</summary>
    Friend WithEvents lbl_PublishInfo As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label13 コントロール
    '''</summary>
    Friend WithEvents Label13 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label109 コントロール
    '''</summary>
    Friend WithEvents Label109 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label108 コントロール
    '''</summary>
    Friend WithEvents Label108 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label107 コントロール
    '''</summary>
    Friend WithEvents Label107 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label106 コントロール
    '''</summary>
    Friend WithEvents Label106 As Global.System.Windows.Forms.Label

    '''<summary>
    '''Label105 コントロール
    '''</summary>
    Friend WithEvents Label105 As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Post コントロール
    '''</summary>
    Friend WithEvents lbl_A_Post As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Country コントロール
    '''</summary>
    Friend WithEvents lbl_A_Country As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Prefectures コントロール
    '''</summary>
    Friend WithEvents lbl_A_Prefectures As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_DepartmentName コントロール
    '''</summary>
    Friend WithEvents lbl_A_DepartmentName As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_PostalNo コントロール
    '''</summary>
    Friend WithEvents lbl_A_PostalNo As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_AuthorizerName コントロール
    '''</summary>
    Friend WithEvents lbl_AuthorizerName As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Address コントロール
    '''</summary>
    Friend WithEvents lbl_A_Address As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_ExtensionNo コントロール
    '''</summary>
    Friend WithEvents lbl_A_ExtensionNo As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_TelNo コントロール
    '''</summary>
    Friend WithEvents lbl_A_TelNo As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Mail コントロール
    '''</summary>
    Friend WithEvents lbl_A_Mail As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_CitiesTownsVillages コントロール
    '''</summary>
    Friend WithEvents lbl_A_CitiesTownsVillages As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Japanese コントロール
    '''</summary>
    Friend WithEvents lbl_A_Japanese As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_English コントロール
    '''</summary>
    Friend WithEvents lbl_A_English As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_A_Item コントロール
    '''</summary>
    Friend WithEvents lbl_A_Item As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_AuthorizerInfo コントロール
    '''</summary>
    Friend WithEvents lbl_AuthorizerInfo As Global.System.Windows.Forms.Label

    '''<summary>
    '''btn_A_DevelopsForm コントロール
    '''</summary>
    Friend WithEvents btn_A_DevelopsForm As Global.System.Windows.Forms.Button

    '''<summary>
    '''btn_P_RegistersForm コントロール
    '''</summary>
    Friend WithEvents btn_P_RegistersForm As Global.System.Windows.Forms.Button

    '''<summary>
    '''btn_A_RegistersForm コントロール
    '''</summary>
    Friend WithEvents btn_A_RegistersForm As Global.System.Windows.Forms.Button

    '''<summary>
    '''pul_P_Country コントロール
    '''</summary>
    Friend WithEvents pul_P_Country As Global.Common.pulCountry

    '''<summary>
    '''pul_A_Country コントロール
    '''</summary>
    Friend WithEvents pul_A_Country As Global.Common.pulCountry

    '''<summary>
    '''Label3 コントロール
    '''</summary>
    Friend WithEvents Label3 As Global.System.Windows.Forms.Label

    '''<summary>
    '''lbl_Message コントロール
    '''</summary>
    Friend WithEvents lbl_Message As Global.System.Windows.Forms.Label

    '''<summary>
    '''txt_P_OrganizationID コントロール
    '''</summary>
    Friend WithEvents txt_P_OrganizationID As Global.System.Windows.Forms.ComboBox

    '''<summary>
    '''Label1 コントロール
    '''</summary>
    Friend WithEvents Label1 As Global.System.Windows.Forms.Label

    '''<summary>
    '''txt_P_CompanyName_E コントロール
    '''</summary>
    Friend WithEvents txt_P_CompanyName_E As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_CompanyName_L コントロール
    '''</summary>
    Friend WithEvents txt_P_CompanyName_L As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_CompanyID コントロール
    '''</summary>
    Friend WithEvents txt_P_CompanyID As Global.Common.CustomTextBox

    '''<summary>
    '''txt_PublisherName_E コントロール
    '''</summary>
    Friend WithEvents txt_PublisherName_E As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_DepartmentName_E コントロール
    '''</summary>
    Friend WithEvents txt_P_DepartmentName_E As Global.Common.CustomTextBox

    '''<summary>
    '''txt_PublisherName_L コントロール
    '''</summary>
    Friend WithEvents txt_PublisherName_L As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_DepartmentName_L コントロール
    '''</summary>
    Friend WithEvents txt_P_DepartmentName_L As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_Post_E コントロール
    '''</summary>
    Friend WithEvents txt_P_Post_E As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_Post_L コントロール
    '''</summary>
    Friend WithEvents txt_P_Post_L As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_Mail コントロール
    '''</summary>
    Friend WithEvents txt_P_Mail As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_PostalNo コントロール
    '''</summary>
    Friend WithEvents txt_P_PostalNo As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_TelNo コントロール
    '''</summary>
    Friend WithEvents txt_P_TelNo As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_Address_E コントロール
    '''</summary>
    Friend WithEvents txt_P_Address_E As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_ExtensionNo コントロール
    '''</summary>
    Friend WithEvents txt_P_ExtensionNo As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_CitiesTownsVillages_E コントロール
    '''</summary>
    Friend WithEvents txt_P_CitiesTownsVillages_E As Global.Common.CustomTextBox

    '''<summary>
    '''txt_P_CitiesTownsVillages_L コントロール
    '''</summary>
    Friend WithEvents txt_P_CitiesTownsVillages_L As Global.Common.CustomTextBox

End Class
