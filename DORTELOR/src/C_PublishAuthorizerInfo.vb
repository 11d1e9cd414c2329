' Declares part of a Windows Forms form class that holds the form's controls, string constants and
' working fields. It does not show the form's layout code. Dispose releases the shared components
' container only on an explicit dispose. It then always hands off to the base Form's cleanup. The
' text boxes are WithEvents fields, so event handlers elsewhere in the class can attach to them
' with Handles clauses. Two groups of string constants use P_ and A_ prefixes, and each group has
' E and L variants.
Imports Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class C_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base disposal run even if disposing the container throws.
        Try
            ' When disposing is False, managed components are left alone. A container that is
            ' Nothing, because no component needed one, is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form's cleanup runs on both paths, whatever happened to the container
            ' above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Components added by the designer are placed into this container, so that Dispose can release
    ''' them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Most text boxes come in _E and _L pairs for the same item. The telephone, extension, postal
    ''' number and mail boxes have a single box each.
    ''' </summary>
    Friend WithEvents txt_P_Prefectures_E As Common.CustomTextBox
    Friend WithEvents txt_P_Prefectures_L As Common.CustomTextBox
    Friend WithEvents txt_P_Address_L As Common.CustomTextBox
    Friend WithEvents txt_A_Prefectures_L As Common.CustomTextBox
    Friend WithEvents txt_A_Address_E As Common.CustomTextBox
    Friend WithEvents txt_AuthorizerName_E As Common.CustomTextBox
    Friend WithEvents txt_A_DepartmentName_E As Common.CustomTextBox
    Friend WithEvents txt_A_Post_E As Common.CustomTextBox
    Friend WithEvents txt_A_CitiesTownsVillages_L As Common.CustomTextBox
    Friend WithEvents txt_A_Address_L As Common.CustomTextBox
    Friend WithEvents txt_A_ExtensionNo As Common.CustomTextBox
    Friend WithEvents txt_A_TelNo As Common.CustomTextBox
    Friend WithEvents txt_A_Prefectures_E As Common.CustomTextBox
    Friend WithEvents txt_A_PostalNo As Common.CustomTextBox
    Friend WithEvents txt_AuthorizerName_L As Common.CustomTextBox
    Friend WithEvents txt_A_DepartmentName_L As Common.CustomTextBox
    Friend WithEvents txt_A_Post_L As Common.CustomTextBox
    Friend WithEvents txt_A_Mail As Common.CustomTextBox
    Friend WithEvents txt_A_CitiesTownsVillages_E As Common.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' These two values name the P_ and A_ entries in the same pattern, differing only in their
    ''' prefix letter.
    ''' </summary>
    Private Const C_A_P_DEVELOPSFORM As String = "A_P_DevelopsForm"
    Private Const C_A_A_DEVELOPSFORM As String = "A_A_DevelopsForm"

    ''' <summary>
    ''' Each constant's value repeats its own name in mixed case, including the P_Maiil spelling.
    ''' Items that have both E and L forms get one constant per form.
    ''' </summary>
    Private Const P_ORGANIZATIONID As String = "P_OrganizationID"
    Private Const P_COMPANYID As String = "P_CompanyID"
    Private Const P_COMPANYNAME_E As String = "P_CompanyName_E"
    Private Const P_COMPANYNAME_L As String = "P_CompanyName_L"
    Private Const P_DEPARTMENTNAME_E As String = "P_DepartmentName_E"
    Private Const P_DEPARTMENTNAME_L As String = "P_DepartmentName_L"
    Private Const P_POST_E As String = "P_Post_E"
    Private Const P_POST_L As String = "P_Post_L"
    Private Const PUBLISHERNAME_E As String = "PublisherName_E"
    Private Const PUBLISHERNAME_L As String = "PublisherName_L"
    Private Const P_MAIIL As String = "P_Maiil"
    Private Const P_TELNO As String = "P_TelNo"
    Private Const P_EXTENSIONNO As String = "P_ExtensionNo"
    Private Const P_POSTALNO As String = "P_PostalNo"
    Private Const P_COUNTRY As String = "P_Country"
    Private Const P_PREFECTURES_E As String = "P_Prefectures_E"
    Private Const P_PREFECTURES_L As String = "P_Prefectures_L"
    Private Const P_CITIESTOWNSVILLAGES_E As String = "P_CitiesTownsVillages_E"
    Private Const P_CITIESTOWNSVILLAGES_L As String = "P_CitiesTownsVillages_L"
    Private Const P_ADDRESS_E As String = "P_Address_E"
    Private Const P_ADDRESS_L As String = "P_Address_L"

    ''' <summary>
    ''' This A_ set mirrors the P_ set above from department name onward. It has no organization ID,
    ''' company ID, company name or publisher-name keys.
    ''' </summary>
    Private Const A_DEPARTMENTNAME_E As String = "A_DepartmentName_E"
    Private Const A_DEPARTMENTNAME_L As String = "A_DepartmentName_L"
    Private Const A_POST_E As String = "A_Post_E"
    Private Const A_POST_L As String = "A_Post_L"
    Private Const AUTHORIZERNAME_E As String = "AuthorizerName_E"
    Private Const AUTHORIZERNAME_L As String = "AuthorizerName_L"
    Private Const A_MAIIL As String = "A_Maiil"
    Private Const A_TELNO As String = "A_TelNo"
    Private Const A_EXTENSIONNO As String = "A_ExtensionNo"
    Private Const A_POSTALNO As String = "A_PostalNo"
    Private Const A_COUNTRY As String = "A_Country"
    Private Const A_PREFECTURES_E As String = "A_Prefectures_E"
    Private Const A_PREFECTURES_L As String = "A_Prefectures_L"
    Private Const A_CITIESTOWNSVILLAGES_E As String = "A_CitiesTownsVillages_E"
    Private Const A_CITIESTOWNSVILLAGES_L As String = "A_CitiesTownsVillages_L"
    Private Const A_ADDRESS_E As String = "A_Address_E"
    Private Const A_ADDRESS_L As String = "A_Address_L"

    ''' <summary>言語環境クラス</summary>
    Private comLanguage As CommonLanguageManager

    ''' <summary>ファイル操作クラス</summary>
    Private comFileIo As CommonFileIo

    ''' <summary>バージョン</summary>
    Private strVer As String

    ''' <summary>構造体（公開者情報）</summary>
    Private stru_PublishiInfo As struPublishInfo

    ''' <summary>構造体（認証者情報）</summary>
    Private stru_AuthorizerInfo As struAuthorizerInfo

End Class
