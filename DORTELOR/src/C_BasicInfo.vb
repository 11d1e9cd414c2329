''' <summary>
''' C_BasicInfo - 基本情報登録画面
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form's Dispose still runs if disposing the component
        ' container throws, so the window handle and child controls are always released.
        Try
            ' The container is only created when the designer adds non-visual components, so it
            ' can be Nothing here. It is only disposed on an explicit Dispose call, not during
            ' finalization, when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers bound with Handles clauses follow them.
    ''' Assigning a different control to one of these fields moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_AddRow As System.Windows.Forms.Button
    Friend WithEvents chk_DetailsDispSelect1 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_saveAdmit As System.Windows.Forms.Button
    Friend WithEvents btn_saveClient As System.Windows.Forms.Button
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents btn_ErrChk As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_P_ToolTile As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid that holds the basic information. BasicSpread_Sheet is the sheet view that cell
    ''' reads, writes and cell types are applied to.
    ''' </summary>
    Friend WithEvents BasicSpread As Common.CustomSpread
    Friend WithEvents BasicSpread_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Font_Control As Label
    Friend WithEvents lbl_Sort_Control As Label
    Friend WithEvents lbl_Control_Star As Label
    Friend WithEvents mem_SystemInfo As Common.CustomToolStripMenuItem

#Region " 定数定義 "

    ''' <summary>最新バージョン全取得(M_VERSION関連)</summary>
    Private Const C_VERGET_SQL As String = "SELECT MB1.VER_ALL,MB1.VER_SUBSTANCE_LIST,MB1.VER_M_SUBSTANCE " & _
                                            "FROM M_VERSION MB1,(SELECT MAX(VER_ALL) AS VER_ALL FROM M_VERSION) MB2 " & _
                                            "WHERE MB1.VER_ALL = MB2.VER_ALL"
    ''' <summary>最新バージョン全取得(M_VERSION関連)</summary>
    Private Const C_ALLVERGET_SQL As String = "SELECT * FROM M_VERSION"

    ''' <summary>規制法令情報の取得SQL文</summary>
    Private Const C_REGULATION_SQL As String = "SELECT REGULATION_ID, REGULATION_VER FROM M_REGULATION"

#Region "Status_区分"

    ''' <summary>Statusテーブル_Null</summary>
    Private Const C_STATUS_NUll As String = "0"

    ''' <summary>Statusテーブル_未出力</summary>
    Private Const C_STATUS_NO_OUTPUT As String = "1"

    ''' <summary>Statusテーブル_仮保存</summary>
    Private Const C_STATUS_TEMP_SAVE As String = "2"

    ''' <summary>Statusテーブル_ユーザ提供データ</summary>
    Private Const C_STATUS_CLIENT_OUTPUT As String = "3"

    ''' <summary>Statusテーブル_エラー</summary>
    Private Const C_STATUS_ERROR_OUTPUT As String = "4"

    ''' <summary>Statusテーブル_出力済</summary>
    Private Const C_STATUS_OUTPUT As String = "5"

#End Region

#Region "InfoStatus_区分"

    ''' <summary>InfoStatusテーブル_入力準拠</summary>
    Private Const C_STATUS_INPUT_ADMIT As String = "1"

    ''' <summary>InfoStatusテーブル_仮保存</summary>
    Private Const C_STATUS_INPUT_TEMP_SAVE As String = "2"

    ''' <summary>InfoStatusテーブル_Null</summary>
    Private Const C_STATUS_INPUT_NULL As String = "3"

#End Region

    ''' <summary>ファイル出力種別_1(通常)</summary>
    Private Const C_STATUS_XML_1 As String = "1"

    ''' <summary>ファイル出力種別_2(ユーザー提供データ)</summary>
    Private Const C_STATUS_XML_2 As String = "2"

    ''' <summary>ファイル出力種別_3(要望)</summary>
    Private Const C_STATUS_XML_3 As String = "3"

#Region "DeclarationStatus_区分"

    ''' <summary>DeclarationStatus_あり</summary>
    Private Const C_STATUS_DECLARATION_ARI As String = "1"

    ''' <summary>DeclarationStatus_なし</summary>
    Private Const C_STATUS_DECLARATION_NASHI As String = "0"

#End Region

    ''' <summary>Chemical</summary>
    Private Const C_CHEMICAL As String = "Chemical"

    ''' <summary>Chemical_</summary>
    Private Const C_CHEMICAL_LINE As String = "Chemical_"

    ''' <summary>XMLValidationChk</summary>
    Private Const C_XML_VALIDATION_CHK As String = "XMLValidationChk"

    ''' <summary>区切り文字_表示用</summary>
    Private Const C_LINE As String = "_"

    ''' <summary>符号表示_表示用</summary>
    Private Const C_MD_LINE As String = "-"

    ''' <summary>IECファイルの拡張子</summary>
    Private Const C_IEC As String = ".xml"

    ''' <summary>IECファイルの拡張子ダブル</summary>
    Private Const C_IEC_DOUBLE As String = "*.xml|*.xml"

    ''' <summary>SHCIファイルの拡張子</summary>
    Private Const C_SHICI As String = ".shci"

    ''' <summary>SHCIファイルの拡張子ダブル</summary>
    Private Const C_SHICI_DOUBLE As String = "*.shci|*.shci"

    ''' <summary>SHICI/IECファイルの拡張子ダブル</summary>
    Private Const C_XML_DOUBLE As String = "*.xml|*.xml"

    ''' <summary>SHICI/IECファイルの拡張子ダブル</summary>
    Private Const C_IEC_SHICI As String = "*.shci|*.shci|*.xml|*.xml"

    ''' <summary>日付フォーマットの変換(yyyyMMdd)</summary>
    Private Const C_DATE_FORMAT As String = "yyyyMMdd"

    ''' <summary>日付フォーマットの変換(yyyyMMddHHmmss)</summary>
    Private Const C_DATE_FORMAT_SS As String = "yyyyMMddHHmmss"

    ''' <summary>No(3桁固定)のフォーマットの変換</summary>
    Private Const C_NO_FORMAT As String = "000"

    ''' <summary>Noの初期値</summary>
    Private Const C_NO_001 As Integer = 1

    ''' <summary>一時ファイル保存の格納フォルダ</summary>
    Private Const C_TEMP As String = "Temp"

    ''' <summary>Request・・</summary>
    Private Const C_REQUEST As String = "_Request_"

    ''' <summary>Error・・</summary>
    Private Const C_ERROR As String = "_Error_"

    ''' <summary>
    ''' This is a folder-name constant like C_TEMP. Combine it with paths through Path.Combine
    ''' rather than string concatenation to avoid missing separators.
    ''' </summary>
    Private Const C_WORK As String = "Work"

#Region "データベース"

    ''' <summary>最新バージョン(DORTELOR)</summary>
    Private Const C_DB_VER_ALL As String = "VER_ALL"

    ''' <summary>最新バージョン(SHCI)</summary>
    Private Const C_DB_VER_SUBSTANCE_LIST As String = "VER_SUBSTANCE_LIST"

    ''' <summary>最新バージョン(M_Substance)</summary>
    Private Const C_DB_VER_M_SUBSTANCE As String = "VER_M_SUBSTANCE"

    ''' <summary>規制法令ID(Regulation)</summary>
    Private Const C_DB_REGULATION_ID As String = "REGULATION_ID"

    ''' <summary>規制法令Ver(Regulation)</summary>
    Private Const C_DB_REGULATION_VER As String = "REGULATION_VER"

#End Region

    ''' <summary>0(チェックボックス値)</summary>
    Private Const C_XML_CHECK_VALUE As String = "0"

#Region "  期限期日定数 "

    ''' <summary>
    ''' Visual Basic date literals are always read as month/day/year, whatever the machine's
    ''' regional settings. These two constants are fixed when compiled and do not follow the system
    ''' clock.
    ''' </summary>
    Private Const C_DATE_ENDLINE As Date = #9/1/2019#
    Private Const C_DATE_ALARTLINE As Date = #3/1/2019#
    Private Const C_TIME_LOCAL As String = "local_check"
    Private Const C_TIMING As String = "TIMING_KEY_PLACEHOLDER"
    Private Const C_AD_YEAR As Integer = 2000

#End Region

#End Region

#Region " メンバー変数定義 "

    ''' <summary>
    ''' These helper objects are not created in this file, so each stays Nothing until it is
    ''' assigned. Any member access before that raises a NullReferenceException.
    ''' </summary>
    Private cPublishAuthorizerInfo As C_PublishAuthorizerInfo
    Private cClientInfo As C_ClientInfo
    Private cIngredientInfo As C_IngredientInfo
    Private cContentsError As C_ContentsError
    Private cVersion As C_Version
    Private cSystem As C_System
    ''' <summary>
    ''' Holds a version string separately from strVer. Nothing until assigned.
    ''' </summary>
    Private strHardCodingVer As String

    ''' <summary>
    ''' Declared without an initializer, so it is Nothing until assigned.
    ''' </summary>
    Private imh01 As IMJ01                   '認識チェック
    Private cRecognitionChk As C_RecognitionChk
    Private cInputAddRowCount As C_InputAddRowCount
#End Region

#Region " 変数定義 "
    ''' <summary>
    ''' The language manager and SQLite helper are not constructed here. Code that queries M_VERSION
    ''' or M_REGULATION through the SQL constants needs sqlite assigned first.
    ''' </summary>
    Private language As Common.CommonLanguageManager
    Private sqlite As Common.SQLiteDBHelper
    ''' <summary>
    ''' These start as String.Empty rather than Nothing, so instance calls such as Length or Trim
    ''' work before a version has been read from the database.
    ''' </summary>
    Private strVer As String = String.Empty
    Private strVerSubStanceList As String = String.Empty
    Private strFormName As String
    Private strPFormName As String = String.Empty
    Private strCFormName As String = String.Empty
    ''' <summary>
    ''' These three helpers are created by field initializers, one set per form instance. They exist
    ''' before InitializeComponent runs in the constructor.
    ''' </summary>
    Private comFileIo As New Common.CommonFileIo
    Private comXMLFile As New Common.CommonXMLFileDORTELOR
    Private comCompressFiles As New Common.CommonCompressFiles

    ''' <summary>
    ''' English and local label texts. Nothing until assigned.
    ''' </summary>
    Private strlblEn As String
    Private strlblLocal As String

    ''' <summary>
    ''' These display texts for the input statuses start as Nothing. They need to be filled before
    ''' any code shows or compares them.
    ''' </summary>
    Private strNoInput As String            'ステータス：未入力
    Private strDecision As String           'ステータス：入力準拠
    Private strTempSave As String           'ステータス：仮保存

    ''' <summary>
    ''' These display texts for the output, XML-kind and declaration statuses are Nothing until
    ''' assigned. The underlying codes are the constant strings declared above.
    ''' </summary>
    Private strNoOutput As String       'ステータス：未出力
    Private strSaveOutput As String     'ステータス：仮保存
    Private strClentOutput As String    'ステータス：ユーザー提供データ
    Private strErrorOutput As String    'ステータス：エラー
    Private strXmlStatus1 As String     'XML出力区分:1
    Private strXmlStatus2 As String     'XML出力区分:2
    Private strXmlStatus3 As String     'XML出力区分:3
    Private strDeclationStatusA As String   'DeclarationStatus:あり
    Private strDeclationStatusN As String   'DeclarationStatus:なし
    Private strOutput As String        'ステータス：出力済
    ''' <summary>
    ''' These flags are kept as strings and start empty, not Nothing, so comparisons against them
    ''' have a defined starting value.
    ''' </summary>
    Private strAmendmentHistory As String = String.Empty '修正履歴フラグ
    Private strTakingXML As String = String.Empty '取込XMLフラグ

    ''' <summary>行列位置保存</summary>
    Private intRowNo As Integer              'rowNo

    ''' <summary>Supplier国コード保存</summary>
    Private strPCountry As String = String.Empty
    ''' <summary>Authorizer国コード保存</summary>
    Private strACountry As String = String.Empty
    ''' <summary>Client国コード保存</summary>
    Private strCCountry As String = String.Empty

    ''' <summary>
    ''' The settings file path and its loaded contents both start empty until they are read.
    ''' </summary>
    Private strIniFilePath As String = String.Empty
    Private strIniData As String = String.Empty

    ' 基本情報で規制法令、報告単位の追加行をコンボにセットするとき用の宣言 Start ------------------------
    Public Const EM_SETCUEBANNER As Integer = &H1501
    ''' <summary>
    ''' Declared as the ANSI entry point, with lParam taken as a raw byte array. Any text passed
    ''' must already be encoded into bytes, including a terminator, by the caller.
    ''' </summary>
    Declare Ansi Function SendMessage Lib "user32" _
        Alias "SendMessageA" ( _
               ByVal hwnd As IntPtr, _
               ByVal wMsg As Integer, _
               ByVal wParam As IntPtr, _
               ByVal lParam As Byte()) As Integer
    ' 基本情報で規制法令、報告単位の追加行をコンボにセットするとき用の宣言 End ------------------------

    Private comboCellTypeMassUnit As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    ''' <summary>
    ''' A single cell-type instance can be assigned to many cells. Changing its item list then
    ''' affects every cell that uses this instance.
    ''' </summary>
    Private comboCellTypeReportingUnit As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    ''' <summary>
    ''' The check box and date cell types are likewise created once per form and can be shared by
    ''' any number of grid cells.
    ''' </summary>
    Private ChkBoxCellType As New FarPoint.Win.Spread.CellType.CheckBoxCellType
    Private dateCellType As New FarPoint.Win.Spread.CellType.DateTimeCellType

    ''' <summary>
    ''' The click flag starts True, and the stored click position starts at row 0, column 0, until a
    ''' click records real indices.
    ''' </summary>
    Private blnClickFlg As Boolean = True
    Private intClickRowIndex As Integer = 0
    Private intClickColIndex As Integer = 0
#End Region

    ''' <summary>
    ''' InitializeComponent builds the designer controls, including BasicSpread. Code that touches
    ''' the grid or the WithEvents fields can only run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
