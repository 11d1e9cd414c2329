' Copies publisher, approver, requester and product data between XML-side structures or product
' data rows and this form's controls, its Spread grid and the sub-forms held in
' cPublishAuthorizerInfo and cClientInfo. The ...FromXML methods push values into controls, and
' the matching ...XML methods read them back into the caller's structure or row. Country values
' pass through strPCountry, strACountry and strCCountry rather than the combo boxes, so a load
' should run before a save. Each grid row keeps raw codes in columns 16 to 20 beside display text
' in columns 10 to 13, and saving reads only the raw columns.
Option Explicit On
Imports FarPoint.Win.Spread
Imports GrapeCity.Win.PluginInputMan
Imports Common
Imports Common.CommonLog

''' <summary>
''' 基本情報のクラス
''' </summary>
''' <remarks></remarks>
Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 発行者情報のセット処理
    ''' </summary>
    ''' <param name="struPublisherInfo">発行者情報</param>
    ''' <remarks></remarks>
    Public Sub subSetPublishFromXML(ByRef struPublisherInfo As Common.CommonXMLFileDORTELOR.struPublisherInfo)
        ' Fills the main form and the publisher/approver sub-form from one publisher structure.
        ' Company names and publisher names go to both places, while IDs, department, post,
        ' contact and address details go only to the sub-form.
        Loggers.Out().Info("subSetPublishXML(struPublisherInfo) start")

        ' An existing, undisposed sub-form is disposed and replaced with a fresh instance built
        ' with the same constructor argument, so the values below are written into new controls
        ' rather than on top of a previous load.
        If Not IsNothing(cPublishAuthorizerInfo) AndAlso Not cPublishAuthorizerInfo.IsDisposed Then
            cPublishAuthorizerInfo.Dispose()
            cPublishAuthorizerInfo = New C_PublishAuthorizerInfo("chemSHERPA-C1.06.00")
        End If

        '整理番号
        txt_P_ReferenceNo.Text = struPublisherInfo.整理番号
        '作成日
        txt_P_CreationDate.Text = struPublisherInfo.作成日
        '機関ID
        cPublishAuthorizerInfo.txt_P_OrganizationID.Text = struPublisherInfo.機関ID
        '会社ID
        cPublishAuthorizerInfo.txt_P_CompanyID.Text = struPublisherInfo.会社ID
        '会社名（英）
        cPublishAuthorizerInfo.txt_P_CompanyName_E.Text = struPublisherInfo.会社名英
        '会社名（ローカル）
        cPublishAuthorizerInfo.txt_P_CompanyName_L.Text = struPublisherInfo.会社名ローカル
        '会社名（英）
        txt_P_CompanyName_E.Text = struPublisherInfo.会社名英
        '会社名（ローカル）
        txt_P_CompanyName_L.Text = struPublisherInfo.会社名ローカル

        '部署名（英）
        cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text = struPublisherInfo.部署名英
        '部署名（ローカル）
        cPublishAuthorizerInfo.txt_P_DepartmentName_L.Text = struPublisherInfo.部署名ローカル
        '役職（英）
        cPublishAuthorizerInfo.txt_P_Post_E.Text = struPublisherInfo.役職英
        '役職（ローカル）
        cPublishAuthorizerInfo.txt_P_Post_L.Text = struPublisherInfo.役職ローカル

        '発行者英
        txt_PublisherName_E.Text = struPublisherInfo.発行者英
        cPublishAuthorizerInfo.txt_PublisherName_E.Text = struPublisherInfo.発行者英

        '発行者名ローカル
        txt_PublisherName_L.Text = struPublisherInfo.発行者名ローカル
        ' Publisher names are written to both forms, but subSetPublishXML saves only the sub-form
        ' copies, so the two must agree for the main-form display to match what is saved.
        cPublishAuthorizerInfo.txt_PublisherName_L.Text = struPublisherInfo.発行者名ローカル

        '連絡先
        'メールアドレス
        cPublishAuthorizerInfo.txt_P_Mail.Text = struPublisherInfo.emailアドレス
        '電話番号
        cPublishAuthorizerInfo.txt_P_TelNo.Text = struPublisherInfo.電話番号
        '内線番号
        cPublishAuthorizerInfo.txt_P_ExtensionNo.Text = struPublisherInfo.内線番号

        '住所
        '郵便番号
        cPublishAuthorizerInfo.txt_P_PostalNo.Text = struPublisherInfo.郵便番号
        '国
        cPublishAuthorizerInfo.pul_P_Country.SelectedValue = struPublisherInfo.国
        ' The country is also kept in strPCountry because subSetPublishXML writes 国 from this
        ' field, not from pul_P_Country; a country change made on the sub-form must update this
        ' field before it can be saved.
        strPCountry = struPublisherInfo.国
        '都道府県（英）
        cPublishAuthorizerInfo.txt_P_Prefectures_E.Text = struPublisherInfo.都道府県英
        '都道府県（ローカル）
        cPublishAuthorizerInfo.txt_P_Prefectures_L.Text = struPublisherInfo.都道府県ローカル
        '市町村（英）
        cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text = struPublisherInfo.市町村英
        '市町村（ローカル）
        cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text = struPublisherInfo.市町村ローカル
        '番地（英）
        cPublishAuthorizerInfo.txt_P_Address_E.Text = struPublisherInfo.番地英
        '番地（ローカル）
        cPublishAuthorizerInfo.txt_P_Address_L.Text = struPublisherInfo.番地ローカル

        'コメント
        'コメント（英）
        txt_PublishComment_E.Text = struPublisherInfo.コメント英
        'コメント（ローカル）
        txt_PublishComment_L.Text = struPublisherInfo.コメントローカル

        Loggers.Out().Info("subSetPublishOutPut(struPublisherInfo) end")
    End Sub

    ''' <summary>
    ''' 承認者情報のセット処理
    ''' </summary>
    ''' <param name="struConfirmerInfo">承認者情報</param>
    ''' <remarks></remarks>
    Private Sub subSetAuthorizerFromXML(ByRef struConfirmerInfo As Common.CommonXMLFileDORTELOR.struConfirmerInfo)
        ' Loads the approver part without recreating cPublishAuthorizerInfo, so that sub-form must
        ' already exist; names go to both forms, and everything else goes only to the sub-form.
        Loggers.Out().Info("subSetAuthorizerXML(struConfirmerInfo) start")

        '承認日
        txt_ApprovalDate.Text = struConfirmerInfo.承認日
        '承認者名英
        txt_AuthorizerName_E.Text = struConfirmerInfo.承認者名英
        ' Approver names are written to both forms, but subSetAuthorizerXML saves the main-form
        ' copies, the opposite of the publisher names.
        cPublishAuthorizerInfo.txt_AuthorizerName_E.Text = struConfirmerInfo.承認者名英
        '承認者名ローカル
        txt_AuthorizerName_L.Text = struConfirmerInfo.承認者名ローカル
        cPublishAuthorizerInfo.txt_AuthorizerName_L.Text = struConfirmerInfo.承認者名ローカル

        '部署名（英）
        cPublishAuthorizerInfo.txt_A_DepartmentName_E.Text = struConfirmerInfo.部署名英
        '部署名（ローカル）
        cPublishAuthorizerInfo.txt_A_DepartmentName_L.Text = struConfirmerInfo.部署名ローカル

        '役職（英）
        cPublishAuthorizerInfo.txt_A_Post_E.Text = struConfirmerInfo.役職英
        '役職（ローカル）
        cPublishAuthorizerInfo.txt_A_Post_L.Text = struConfirmerInfo.役職ローカル

        '連絡先
        'メールアドレス
        cPublishAuthorizerInfo.txt_A_Mail.Text = struConfirmerInfo.emailアドレス
        '電話番号
        cPublishAuthorizerInfo.txt_A_TelNo.Text = struConfirmerInfo.電話番号
        '内線番号
        cPublishAuthorizerInfo.txt_A_ExtensionNo.Text = struConfirmerInfo.内線番号

        '住所
        '郵便番号
        cPublishAuthorizerInfo.txt_A_PostalNo.Text = struConfirmerInfo.郵便番号
        '国
        cPublishAuthorizerInfo.pul_A_Country.SelectedValue = struConfirmerInfo.国
        ' Held for subSetAuthorizerXML, which saves the approver country from strACountry rather
        ' than from pul_A_Country.
        strACountry = struConfirmerInfo.国
        '都道府県（英）
        cPublishAuthorizerInfo.txt_A_Prefectures_E.Text = struConfirmerInfo.都道府県英
        '都道府県（ローカル）
        cPublishAuthorizerInfo.txt_A_Prefectures_L.Text = struConfirmerInfo.都道府県ローカル
        '市町村（英）
        cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text = struConfirmerInfo.市町村英
        '市町村（ローカル）
        cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Text = struConfirmerInfo.市町村ローカル
        '番地(英)
        cPublishAuthorizerInfo.txt_A_Address_E.Text = struConfirmerInfo.番地英
        '番地（ローカル）
        cPublishAuthorizerInfo.txt_A_Address_L.Text = struConfirmerInfo.番地ローカル

        Loggers.Out().Info("subSetAuthorizerXML(struConfirmerInfo) end")
    End Sub

    ''' <summary>
    ''' 依頼者情報のセット処理
    ''' </summary>
    ''' <param name="struClientInfo">依頼者情報</param>
    ''' <remarks></remarks>
    Private Sub subSetClientFromXML(ByRef struClientInfo As Common.CommonXMLFileDORTELOR.struClientInfo)
        ' Loads the requester part into the main form and cClientInfo, following the same pattern
        ' as the publisher load, plus the request date, reply deadline and the inputted flag.
        Loggers.Out().Info("subSetClientXML(struClientInfo) start")

        ' The requester sub-form is replaced in the same way as the publisher sub-form, so the
        ' assignments below land in a new instance.
        If Not IsNothing(cClientInfo) AndAlso Not cClientInfo.IsDisposed Then
            cClientInfo.Dispose()
            cClientInfo = New C_ClientInfo("chemSHERPA-C1.06.00")
        End If

        '依頼者の情報
        '整理番号
        txt_C_ReferenceNo.Text = struClientInfo.整理番号
        '依頼日
        txt_RequestDate.Text = struClientInfo.依頼日
        '回答期限
        txt_ReplyDeadLine.Text = struClientInfo.回答期限
        '機関ID
        cClientInfo.txt_C_OrganizationID.Text = struClientInfo.機関ID
        '会社ID
        cClientInfo.txt_C_CompanyID.Text = struClientInfo.会社ID
        '会社名（英）
        txt_C_CompanyName_E.Text = struClientInfo.会社名英
        '会社名（ローカル）
        txt_C_CompanyName_L.Text = struClientInfo.会社名ローカル

        '会社名（英）
        cClientInfo.txt_C_CompanyName_E.Text = struClientInfo.会社名英
        '会社名（ローカル）
        cClientInfo.txt_C_CompanyName_L.Text = struClientInfo.会社名ローカル

        '依頼者名（英）
        txt_ClientName_E.Text = struClientInfo.依頼者名英
        '依頼者名（ローカル）
        txt_ClientName_L.Text = struClientInfo.依頼者名ローカル

        '依頼者名（英）
        cClientInfo.txt_ClientName_E.Text = struClientInfo.依頼者名英
        '依頼者名（ローカル）
        cClientInfo.txt_ClientName_L.Text = struClientInfo.依頼者名ローカル

        '部署名（英）
        cClientInfo.txt_C_DepartmentName_E.Text = struClientInfo.部署名英
        '部署名（ローカル）
        cClientInfo.txt_C_DepartmentName_L.Text = struClientInfo.部署名ローカル
        '役職（英）
        cClientInfo.txt_C_Post_E.Text = struClientInfo.役職英
        '役職（ローカル）
        cClientInfo.txt_C_Post_L.Text = struClientInfo.役職ローカル

        '連絡先
        'メールアドレス
        cClientInfo.txt_C_Mail.Text = struClientInfo.emailアドレス
        '電話番号
        cClientInfo.txt_C_TelNo.Text = struClientInfo.電話番号
        '内線番号
        cClientInfo.txt_C_ExtensionNo.Text = struClientInfo.内線番号

        '住所
        '郵便番号
        cClientInfo.txt_C_PostalNo.Text = struClientInfo.郵便番号
        '国
        cClientInfo.pul_C_Country.SelectedValue = struClientInfo.国
        ' Kept for subSetClientXML, which saves the requester country from strCCountry instead of
        ' reading pul_C_Country.
        strCCountry = struClientInfo.国

        '都道府県（英）
        cClientInfo.txt_C_Prefectures_E.Text = struClientInfo.都道府県英
        '都道府県（ローカル）
        cClientInfo.txt_C_Prefectures_L.Text = struClientInfo.都道府県ローカル
        '市町村（英）
        cClientInfo.txt_C_CitiesTownsVillages_E.Text = struClientInfo.市町村英
        '市町村（ローカル）
        cClientInfo.txt_C_CitiesTownsVillages_L.Text = struClientInfo.市町村ローカル
        '番地（英）
        cClientInfo.txt_C_Address_E.Text = struClientInfo.番地英
        '番地（ローカル）
        cClientInfo.txt_C_Address_L.Text = struClientInfo.番地ローカル

        'コメント
        'コメント（英）
        txt_ClientComment_E.Text = struClientInfo.コメント英
        'コメント（ローカル）
        txt_ClientComment_L.Text = struClientInfo.コメントローカル

        '依頼者情報入力フラグ
        If Not IsDBNull(struClientInfo.依頼者情報入力フラグ) AndAlso struClientInfo.依頼者情報入力フラグ = "1" Then
            ' Only the exact string "1" ticks the box; "0", an empty string or any other value
            ' leaves it unchecked. This matches the "1"/"0" codes that subSetClientXML writes
            ' back.
            chk_ClientInfoInputted.Checked = True
        Else
            chk_ClientInfoInputted.Checked = False
        End If

        Loggers.Out().Info("subSetClientXML(struClientInfo) end")
    End Sub

    ''' <summary>
    ''' 製品情報のセット処理（チェックがつける場合のみ製品品情報のセットする）
    ''' </summary>
    ''' <param name="dtrProductData">製品情報</param>
    ''' <remarks></remarks>
    Public Sub subSetProductFromXML(ByRef dtrProductData As Common.CommonDataSet.C_ProductDataTableRow, ByVal rowNum As Integer, Optional ByVal blnDElflg As Boolean = True)
        '製品情報のセット
        Loggers.Out().Info("subSetProductFromXML(ProductDataTableRow) start")

        ' With blnDElflg False (the default is True), columns 1 and 2, the requester's product
        ' name and number, keep whatever the row already shows, and only the remaining columns are
        ' overwritten.
        If blnDElflg Then
            '製品名依頼者情報
            BasicSpread_Sheet.Cells(rowNum, 1).Value = dtrProductData.製品名依頼者情報
            '製品品番依頼者情報
            BasicSpread_Sheet.Cells(rowNum, 2).Value = dtrProductData.製品品番依頼者情報
        End If

        '製品名
        BasicSpread_Sheet.Cells(rowNum, 3).Value = dtrProductData.製品名
        '製品品番
        BasicSpread_Sheet.Cells(rowNum, 4).Value = dtrProductData.製品品番
        'メーカー
        BasicSpread_Sheet.Cells(rowNum, 5).Value = dtrProductData.メーカ名
        'シリーズ
        BasicSpread_Sheet.Cells(rowNum, 6).Value = dtrProductData.シリーズ品名

        '発行日
        If Not dtrProductData.Is発行日Null() AndAlso Not String.IsNullOrEmpty(dtrProductData.発行日) Then
            ' A non-null, non-empty issue date is converted with CDate, which parses by the
            ' current culture and throws on text it cannot read, so the cell holds a Date value.
            ' The other branch assigns the field as it is.
            BasicSpread_Sheet.Cells(rowNum, 7).Value = CDate(dtrProductData.発行日)
        Else
            BasicSpread_Sheet.Cells(rowNum, 7).Value = dtrProductData.発行日
        End If
        '改訂日
        If Not dtrProductData.Is改訂日Null() AndAlso Not String.IsNullOrEmpty(dtrProductData.改訂日) Then
            ' The revision date follows the same rule as the issue date, ending up as a Date in
            ' column 8 when it has text.
            BasicSpread_Sheet.Cells(rowNum, 8).Value = CDate(dtrProductData.改訂日)
        Else
            BasicSpread_Sheet.Cells(rowNum, 8).Value = dtrProductData.改訂日
        End If
        '改訂歴
        BasicSpread_Sheet.Cells(rowNum, 9).Value = dtrProductData.改訂履歴

        '対象物質の有無
        BasicSpread_Sheet.Cells(rowNum, 10).Value = funcTaioInfo(dtrProductData.管理対象物質の含有有無)
        ' Column 10 shows the text from funcTaioInfo, while column 20 keeps the raw code.
        ' subSetProductXML reads column 20 back, so the displayed text never reaches the data row.
        BasicSpread_Sheet.Cells(rowNum, 20).Value = dtrProductData.管理対象物質の含有有無
        '入力状況
        BasicSpread_Sheet.Cells(rowNum, 17).Value = dtrProductData.成分情報入力状況
        '確定日付時刻
        BasicSpread_Sheet.Cells(rowNum, 16).Value = dtrProductData.成分情報確定日時
        '入力状況＋確定＋日時
        BasicSpread_Sheet.Cells(rowNum, 11).Value = dtrProductData.成分情報確定日時 & funcInputInfo(dtrProductData.成分情報入力状況)

        '更新ステータス の表示
        BasicSpread_Sheet.Cells(rowNum, 13).Value = funcXmlStatusInfo(dtrProductData.取込XMLステータス)
        ' Like column 11, which joins the confirm time with funcInputInfo text while columns 16
        ' and 17 keep the two raw parts, the update status shows funcXmlStatusInfo text in column
        ' 13 and keeps the raw value in 19.
        BasicSpread_Sheet.Cells(rowNum, 19).Value = dtrProductData.取込XMLステータス
        '出力状況
        BasicSpread_Sheet.Cells(rowNum, 12).Value = funcOutputInfo(dtrProductData.出力状況)
        ' The raw output status in column 18 is what the save reads; column 12 holds only its
        ' display form.
        BasicSpread_Sheet.Cells(rowNum, 18).Value = dtrProductData.出力状況

        '統合バージョン
        Dim strOtherVer As String
        ' funcStrGetOtherVer derives a second version string from the stored consolidated version.
        ' Both strings and the component input status go to CommonUtils.P_getConsolidatedVersion,
        ' which builds the text shown in column 14.
        strOtherVer = funcStrGetOtherVer(dtrProductData.統合バージョン)
        BasicSpread_Sheet.Cells(rowNum, 14).Value = CommonUtils.P_getConsolidatedVersion(dtrProductData.統合バージョン, strOtherVer, dtrProductData.成分情報入力状況)
        'XMLPath
        BasicSpread_Sheet.Cells(rowNum, 15).Value = dtrProductData.XMLパス

        Loggers.Out().Info("subSetProductFromXML(ProductDataTableRow) end")
    End Sub
    ''' <summary>
    ''' 発行者情報のセット処理
    ''' </summary>
    ''' <param name="struPublisherInfo">発行者情報</param>
    ''' <remarks></remarks>
    Public Sub subSetPublishXML(ByRef struPublisherInfo As Common.CommonXMLFileDORTELOR.struPublisherInfo)
        ' Reads the form back into the caller's structure; because the structure is a value type,
        ' ByRef is what lets the caller see the assigned fields. Company and publisher names are
        ' taken from the sub-form, not from the main-form boxes that subSetPublishFromXML also
        ' fills.
        Loggers.Out().Info("subSetPublishXML(struPublisherInfo) start")

        '発行者の情報
        '整理番号
        struPublisherInfo.整理番号 = txt_P_ReferenceNo.Text
        '作成日
        struPublisherInfo.作成日 = txt_P_CreationDate.Text
        '機関ID
        struPublisherInfo.機関ID = cPublishAuthorizerInfo.txt_P_OrganizationID.Text
        '会社ID
        struPublisherInfo.会社ID = cPublishAuthorizerInfo.txt_P_CompanyID.Text
        '会社名（英）
        struPublisherInfo.会社名英 = cPublishAuthorizerInfo.txt_P_CompanyName_E.Text
        '会社名（ローカル）
        struPublisherInfo.会社名ローカル = cPublishAuthorizerInfo.txt_P_CompanyName_L.Text
        '部署名（英）
        struPublisherInfo.部署名英 = cPublishAuthorizerInfo.txt_P_DepartmentName_E.Text
        '部署名（ローカル）
        struPublisherInfo.部署名ローカル = cPublishAuthorizerInfo.txt_P_DepartmentName_L.Text
        '役職（英）
        struPublisherInfo.役職英 = cPublishAuthorizerInfo.txt_P_Post_E.Text
        '役職（ローカル）
        struPublisherInfo.役職ローカル = cPublishAuthorizerInfo.txt_P_Post_L.Text
        '発行者名（英）
        struPublisherInfo.発行者英 = cPublishAuthorizerInfo.txt_PublisherName_E.Text
        '発行者名（ローカル）
        struPublisherInfo.発行者名ローカル = cPublishAuthorizerInfo.txt_PublisherName_L.Text

        '連絡先
        'メールアドレス
        struPublisherInfo.emailアドレス = cPublishAuthorizerInfo.txt_P_Mail.Text
        '電話番号
        struPublisherInfo.電話番号 = cPublishAuthorizerInfo.txt_P_TelNo.Text
        '内線番号
        struPublisherInfo.内線番号 = cPublishAuthorizerInfo.txt_P_ExtensionNo.Text

        '住所
        '郵便番号
        struPublisherInfo.郵便番号 = cPublishAuthorizerInfo.txt_P_PostalNo.Text
        '国
        struPublisherInfo.国 = strPCountry
        '都道府県（英）
        struPublisherInfo.都道府県英 = cPublishAuthorizerInfo.txt_P_Prefectures_E.Text
        '都道府県（ローカル）
        struPublisherInfo.都道府県ローカル = cPublishAuthorizerInfo.txt_P_Prefectures_L.Text
        '市町村（英）
        struPublisherInfo.市町村英 = cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text
        '市町村（ローカル）
        struPublisherInfo.市町村ローカル = cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text
        '番地（英）
        struPublisherInfo.番地英 = cPublishAuthorizerInfo.txt_P_Address_E.Text
        '番地（ローカル）
        struPublisherInfo.番地ローカル = cPublishAuthorizerInfo.txt_P_Address_L.Text

        'コメント
        'コメント（英）
        struPublisherInfo.コメント英 = txt_PublishComment_E.Text
        'コメント（ローカル）
        struPublisherInfo.コメントローカル = txt_PublishComment_L.Text

        Loggers.Out().Info("subSetPublishOutPut(struPublisherInfo) end")
    End Sub
    ''' <summary>
    ''' 承認者情報のセット処理
    ''' </summary>
    ''' <param name="struConfirmerInfo">承認者情報</param>
    ''' <remarks></remarks>
    Public Sub subSetAuthorizerXML(ByRef struConfirmerInfo As Common.CommonXMLFileDORTELOR.struConfirmerInfo)
        ' Approver names come from the main-form text boxes, unlike publisher names. Department,
        ' post, contact and address come from cPublishAuthorizerInfo, and the country comes from
        ' strACountry.
        Loggers.Out().Info("subSetAuthorizerXML(struConfirmerInfo) start")

        '承認日
        struConfirmerInfo.承認日 = txt_ApprovalDate.Text
        '承認者名（英）
        struConfirmerInfo.承認者名英 = txt_AuthorizerName_E.Text
        '承認者名（ローカル）
        struConfirmerInfo.承認者名ローカル = txt_AuthorizerName_L.Text
        '部署名（英）
        struConfirmerInfo.部署名英 = cPublishAuthorizerInfo.txt_A_DepartmentName_E.Text
        '部署名（ローカル）
        struConfirmerInfo.部署名ローカル = cPublishAuthorizerInfo.txt_A_DepartmentName_L.Text
        '役職（英）
        struConfirmerInfo.役職英 = cPublishAuthorizerInfo.txt_A_Post_E.Text
        '役職（ローカル）
        struConfirmerInfo.役職ローカル = cPublishAuthorizerInfo.txt_A_Post_L.Text

        '連絡先
        'メールアドレス
        struConfirmerInfo.emailアドレス = cPublishAuthorizerInfo.txt_A_Mail.Text
        '電話番号
        struConfirmerInfo.電話番号 = cPublishAuthorizerInfo.txt_A_TelNo.Text
        '内線番号
        struConfirmerInfo.内線番号 = cPublishAuthorizerInfo.txt_A_ExtensionNo.Text

        '住所
        '郵便番号
        struConfirmerInfo.郵便番号 = cPublishAuthorizerInfo.txt_A_PostalNo.Text
        '国
        struConfirmerInfo.国 = strACountry

        '都道府県（英）
        struConfirmerInfo.都道府県英 = cPublishAuthorizerInfo.txt_A_Prefectures_E.Text
        '都道府県（ローカル）
        struConfirmerInfo.都道府県ローカル = cPublishAuthorizerInfo.txt_A_Prefectures_L.Text
        '市町村（英）
        struConfirmerInfo.市町村英 = cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text
        '市町村（ローカル）
        struConfirmerInfo.市町村ローカル = cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Text
        '番地（英）
        struConfirmerInfo.番地英 = cPublishAuthorizerInfo.txt_A_Address_E.Text
        '番地（ローカル）
        struConfirmerInfo.番地ローカル = cPublishAuthorizerInfo.txt_A_Address_L.Text
        Loggers.Out().Info("subSetAuthorizerXML(struConfirmerInfo) end")
    End Sub
    ''' <summary>
    ''' 依頼者情報のセット処理
    ''' </summary>
    ''' <param name="struClientInfo">依頼者情報</param>
    ''' <remarks></remarks>
    Public Sub subSetClientXML(ByRef struClientInfo As Common.CommonXMLFileDORTELOR.struClientInfo)
        ' Requester company and client names are read from the main form. IDs, department, post,
        ' contact and address come from cClientInfo, and the country comes from strCCountry, which
        ' subSetClientFromXML set.
        Loggers.Out().Info("subSetClientXML(struClientInfo) start")


        '依頼者の情報
        '整理番号
        struClientInfo.整理番号 = txt_C_ReferenceNo.Text
        '依頼日
        struClientInfo.依頼日 = txt_RequestDate.Text
        '回答期限
        struClientInfo.回答期限 = txt_ReplyDeadLine.Text
        '機関ID
        struClientInfo.機関ID = cClientInfo.txt_C_OrganizationID.Text
        '会社ID
        struClientInfo.会社ID = cClientInfo.txt_C_CompanyID.Text
        '会社名（英）
        struClientInfo.会社名英 = txt_C_CompanyName_E.Text
        '会社名（ローカル）
        struClientInfo.会社名ローカル = txt_C_CompanyName_L.Text
        '依頼者名（英）
        struClientInfo.依頼者名英 = txt_ClientName_E.Text
        '依頼者名（ローカル）
        struClientInfo.依頼者名ローカル = txt_ClientName_L.Text
        '部署名（英）
        struClientInfo.部署名英 = cClientInfo.txt_C_DepartmentName_E.Text
        '部署名（ローカル）
        struClientInfo.部署名ローカル = cClientInfo.txt_C_DepartmentName_L.Text
        '役職（英）
        struClientInfo.役職英 = cClientInfo.txt_C_Post_E.Text
        '役職（ローカル）
        struClientInfo.役職ローカル = cClientInfo.txt_C_Post_L.Text

        '連絡先
        'メールアドレス
        struClientInfo.emailアドレス = cClientInfo.txt_C_Mail.Text
        '電話番号
        struClientInfo.電話番号 = cClientInfo.txt_C_TelNo.Text
        '内線番号
        struClientInfo.内線番号 = cClientInfo.txt_C_ExtensionNo.Text

        '住所
        '郵便番号
        struClientInfo.郵便番号 = cClientInfo.txt_C_PostalNo.Text
        '国
        struClientInfo.国 = strCCountry
        '都道府県（英）
        struClientInfo.都道府県英 = cClientInfo.txt_C_Prefectures_E.Text
        '都道府県（ローカル）
        struClientInfo.都道府県ローカル = cClientInfo.txt_C_Prefectures_L.Text
        '市町村（英）
        struClientInfo.市町村英 = cClientInfo.txt_C_CitiesTownsVillages_E.Text
        '市町村（ローカル）
        struClientInfo.市町村ローカル = cClientInfo.txt_C_CitiesTownsVillages_L.Text
        '番地（英）
        struClientInfo.番地英 = cClientInfo.txt_C_Address_E.Text
        '番地（ローカル）
        struClientInfo.番地ローカル = cClientInfo.txt_C_Address_L.Text

        'コメント
        'コメント（英）
        struClientInfo.コメント英 = txt_ClientComment_E.Text
        'コメント（ローカル）
        struClientInfo.コメントローカル = txt_ClientComment_L.Text

        '依頼者情報入力フラグ
        If chk_ClientInfoInputted.Checked Then
            ' The checkbox state is stored as "1" or "0", the same codes that subSetClientFromXML
            ' tests when loading.
            struClientInfo.依頼者情報入力フラグ = "1"
        Else
            struClientInfo.依頼者情報入力フラグ = "0"
        End If
        Loggers.Out().Info("subSetClientXML(struClientInfo) end")
    End Sub


    ''' <summary>
    ''' 製品情報のセット処理
    ''' </summary>
    ''' <param name="dtrProductData">製品情報</param>
    ''' <remarks></remarks>
    Public Sub subSetProductXML(ByRef dtrProductData As Common.CommonDataSet.C_ProductDataTableRow, ByVal rowNum As Integer)
        ' Copies one grid row back into a product data row, the reverse of subSetProductFromXML.
        ' It reads columns 1 to 9 and the raw columns 15 to 20, and ignores display columns 10 to
        ' 14. The two date cells are read through Text, so their formatted display strings are
        ' stored rather than Date values.
        Loggers.Out().Info("subSetProductXML(ProductDataTableRow) start")


        '製品名依頼者情報
        dtrProductData.製品名依頼者情報 = CStr(BasicSpread_Sheet.Cells(rowNum, 1).Value)
        '製品品番依頼者情報
        dtrProductData.製品品番依頼者情報 = CStr(BasicSpread_Sheet.Cells(rowNum, 2).Value)
        '製品名
        dtrProductData.製品名 = CStr(BasicSpread_Sheet.Cells(rowNum, 3).Value)
        '製品品番
        dtrProductData.製品品番 = CStr(BasicSpread_Sheet.Cells(rowNum, 4).Value)
        'メーカー
        dtrProductData.メーカ名 = CStr(BasicSpread_Sheet.Cells(rowNum, 5).Value)
        'シリーズ
        dtrProductData.シリーズ品名 = CStr(BasicSpread_Sheet.Cells(rowNum, 6).Value)

        '発行日
        dtrProductData.発行日 = BasicSpread_Sheet.Cells(rowNum, 7).Text
        '改訂日
        dtrProductData.改訂日 = BasicSpread_Sheet.Cells(rowNum, 8).Text
        '改訂歴
        dtrProductData.改訂履歴 = CStr(BasicSpread_Sheet.Cells(rowNum, 9).Value)

        ' The contents code comes from raw column 20, not from the display text in column 10.
        dtrProductData.管理対象物質の含有有無 = CStr(BasicSpread_Sheet.Cells(rowNum, 20).Value)

        '確定日付
        dtrProductData.成分情報確定日時 = CStr(BasicSpread_Sheet.Cells(rowNum, 16).Value)
        ' The input status and output status likewise come from raw columns 17 and 18 instead of
        ' the display columns 11 and 12.
        dtrProductData.成分情報入力状況 = CStr(BasicSpread_Sheet.Cells(rowNum, 17).Value)
        dtrProductData.出力状況 = CStr(BasicSpread_Sheet.Cells(rowNum, 18).Value)
        '更新ステータス
        dtrProductData.取込XMLステータス = CStr(BasicSpread_Sheet.Cells(rowNum, 19).Value)
        '統合バージョン・XMLパス
        dtrProductData.統合バージョン = strVer
        ' The line above takes the consolidated version from the strVer field rather than from
        ' column 14, whose text was built for display; only the XML path is read from its cell.
        dtrProductData.XMLパス = CStr(BasicSpread_Sheet.Cells(rowNum, 15).Value)
        Loggers.Out().Info("subSetProductXML(ProductDataTableRow) end")
    End Sub

    ''' <summary>
    ''' エラーのチェック
    ''' </summary>
    ''' <param name="dtError">エラーデータテーブル</param>
    ''' <returns>Boolen</returns>
    ''' <remarks></remarks>
    Private Function funcHasError(ByVal dtError As DataTable) As Boolean
        ' Reports whether any row of the error table has a level in column 5 whose second
        ' character is "E". For example, "WE" returns True on that row, while "EW" does not match
        ' and the loop continues.
        Loggers.Out().Info("funcHasError(String) start")
        Dim strErrLevel As String
        For Each dtrEvent As DataRow In dtError.Rows
            ' CStr needs a non-DBNull value here, and Substring(1, 1) needs at least two
            ' characters; a DBNull or shorter level throws instead of returning a result.
            strErrLevel = CStr(dtrEvent(5))
            If strErrLevel.Substring(1, 1) = "E" Then
                Return True
            End If
        Next
        ' Reached only when no row matched, so the end message is not logged when the method
        ' returns True early.
        Loggers.Out().Info("funcHasError(String) end")
        Return False
    End Function

    ''' <summary>
    ''' 禁則文字チェック
    ''' </summary>
    ''' <param name="strProNo">整理番号の文字列</param>
    ''' <returns>禁則文字OK:True,禁則文字NG:False</returns>
    ''' <remarks></remarks>
    Private Function funcCheckSplKigo(ByVal strProNo As String) As Boolean
        Loggers.Out().Info("funcCheckSplKigo(String) start")

        Loggers.Out().Info("funcCheckSplKigo(String) end")
        Return True
    End Function

    ''' <summary>
    ''' close処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subBasicClosing()
        ' Closes the publisher/approver sub-form, then the requester sub-form, then removes the
        ' contents of the temporary path. If the first Close throws, the second form and the
        ' folder are left as they are. Any exception goes to the caller, and the Finally block
        ' logs in every case.
        Try
            Loggers.Out().Info("subBasicClosing(String) start")
            cPublishAuthorizerInfo.Close()
            cClientInfo.Close()
            ' funcBoolRemoveAll is given ComCConstDORTELOR.P_strTempPath and True. Its Boolean
            ' result is discarded.
            comFileIo.funcBoolRemoveAll(ComCConstDORTELOR.P_strTempPath, True)
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("funcHasError(String) end")
        End Try
    End Sub
End Class
