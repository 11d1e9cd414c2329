' Holds the data structures, input clean-up handlers, construction and language setup for the form
' that edits publishing-organization and authorizer details. Each detail has an English (_E)
' variant and a paired _L variant, which appear as paired text boxes and paired structure fields.
' The constructor sets up owner drawing for the organization combo box and fills its items.
' subSetLanguage later translates the form, sets the language flag on both country pull-downs and
' refreshes them. The subRestore methods copy control values into the two structure fields and the
' subReflect methods write them back, so a caller can snapshot the screen and later put it back.
Imports Common

Partial Public Class C_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

    '2020/06/15 セキュリティ対応 ADD STR
    '2020/06/15 セキュリティ対応 ADD END
#Region "変量"

    '発行機関変量
    '承認者情報

#Region "発行機関データ"
    ''' <summary>
    ''' Snapshot of the publisher's screen values. subRestorePublishiInfo fills it and
    ''' subReflectPublishInfo writes it back to the controls. Each _E/_L pair holds the English and
    ''' the paired other-language text of the same item.
    ''' </summary>
    Private Structure struPublishInfo
        Public 機関ID As String
        Public 会社ID As String
        Public 会社名_E As String
        Public 会社名_L As String
        Public 部署名_E As String
        Public 部署名_L As String
        Public 役職_E As String
        Public 役職_L As String
        Public 発行者名_E As String
        Public 発行者名_L As String
        Public mailアドレス As String
        Public 電話番号 As String
        Public 内線番号 As String
        Public 郵便番号 As String
        ''' <summary>
        ''' Holds the country pull-down's SelectedValue rather than its displayed text, so writing
        ''' it back selects by value.
        ''' </summary>
        Public 国 As String
        Public 都道府県_E As String
        Public 都道府県_L As String
        Public 市町村_E As String
        Public 市町村_L As String
        Public 番地_E As String
        Public 番地_L As String
    End Structure
#End Region
#Region "承認者情報"
    ''' <summary>
    ''' Same shape as the publishing structure, but without the organization ID, company ID and
    ''' company names, and with 承認者名 in place of 発行者名. Only subRestoreAuthorizerInfo and
    ''' subReflectAuthorizerInfo use it.
    ''' </summary>
    Private Structure struAuthorizerInfo
        '承認者変量
        Public 部署名_E As String
        Public 部署名_L As String
        Public 役職_E As String
        Public 役職_L As String
        Public 承認者名_E As String
        Public 承認者名_L As String
        Public mailアドレス As String
        Public 電話番号 As String
        Public 内線番号 As String
        Public 郵便番号 As String
        ''' <summary>
        ''' As in the publishing structure, this holds pul_A_Country's SelectedValue, not the
        ''' displayed text.
        ''' </summary>
        Public 国 As String
        Public 都道府県_E As String
        Public 都道府県_L As String
        Public 市町村_E As String
        Public 市町村_L As String
        Public 番地_E As String
        Public 番地_L As String
    End Structure
#End Region

#End Region

    '住所情報の番地(英)データを入力する場合、改行されないようにする
    Private Sub txt_P_CitiesTownsVillages_E_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_P_CitiesTownsVillages_E.Validated
        'データの改行を削除する
        txt_P_CitiesTownsVillages_E.Text = txt_P_CitiesTownsVillages_E.Text.Replace(vbCrLf, String.Empty)
    End Sub
    ''' <summary>
    ''' Each key press in this box hands its KeyPressEventArgs to CommonUtils.P_SubCheckEnter. The
    ''' CR+LF clean-up follows separately on Validated.
    ''' </summary>
    Private Sub txt_P_CitiesTownsVillages_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_P_CitiesTownsVillages_L.KeyPress
        Call CommonUtils.P_SubCheckEnter(e)
    End Sub
    ''' <summary>
    ''' Replace only removes CR+LF pairs, so a lone CR or LF left in the text survives. Because this
    ''' runs on Validated, the clean-up happens when focus leaves a box that passed validation, not
    ''' on every keystroke.
    ''' </summary>
    Private Sub txt_P_CitiesTownsVillages_L_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_P_CitiesTownsVillages_L.Validated
        'データの改行を削除する

        txt_P_CitiesTownsVillages_L.Text = txt_P_CitiesTownsVillages_L.Text.Replace(vbCrLf, String.Empty)
    End Sub
    '承認者 部署名

    Private Sub txt_A_DepartmentName_E_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A_DepartmentName_E.Validated
        'データの改行を削除する
        txt_A_DepartmentName_E.Text = txt_A_DepartmentName_E.Text.Replace(vbCrLf, String.Empty)
    End Sub
    ''' <summary>
    ''' Same pairing as the publisher's city box: key presses go through P_SubCheckEnter, and the
    ''' CR+LF clean-up runs on Validated.
    ''' </summary>
    Private Sub txt_A_DepartmentName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_A_DepartmentName_L.KeyPress
        Call CommonUtils.P_SubCheckEnter(e)
    End Sub
    Private Sub txt_A_DepartmentName_L_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A_DepartmentName_L.Validated
        'データの改行を削除する
        txt_A_DepartmentName_L.Text = txt_A_DepartmentName_L.Text.Replace(vbCrLf, String.Empty)
    End Sub
    '住所情報の番地(英)データを入力する場合、改行されないようにする
    Private Sub txt_A_CitiesTownsVillages_E_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A_CitiesTownsVillages_E.Validated
        'データの改行を削除する
        txt_A_CitiesTownsVillages_E.Text = txt_A_CitiesTownsVillages_E.Text.Replace(vbCrLf, String.Empty)
    End Sub
    Private Sub txt_A_CitiesTownsVillages_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_A_CitiesTownsVillages_L.KeyPress
        Call CommonUtils.P_SubCheckEnter(e)
    End Sub
    Private Sub txt_A_CitiesTownsVillages_L_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A_CitiesTownsVillages_L.Validated
        'データの改行を削除する
        txt_A_CitiesTownsVillages_L.Text = txt_A_CitiesTownsVillages_L.Text.Replace(vbCrLf, String.Empty)
    End Sub
    '機関の表示部にイメージセットする
    Private Sub subOrganizationID_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' 描画を実行
        e.DrawBackground()

        ' 描画先のComboBoxオブジェクトを取得
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        ' 描画したい文字列を取得
        Dim txt As String
        ' e.Index is -1 when the combo draws with no item selected, so the current Text is drawn
        ' instead of indexing into Items.
        If 0 <= e.Index Then
            txt = combo.Items(e.Index).ToString()
        Else
            txt = combo.Text
        End If

        ' A new brush is made for each item in that item's state colour, since ForeColor differs
        ' for the highlighted item. It is disposed once the text is drawn.
        Dim fore As New SolidBrush(e.ForeColor)
        ' Offset that centres the text vertically. With a 20-pixel row and a measured text height
        ' of 14, (20 - 14) / 2 = 3, so drawing starts 3 pixels below the row top. The font always
        ' comes from txt_P_OrganizationID, whichever combo raised the event.
        Dim rectHeight As Single = (e.Bounds.Height - e.Graphics.MeasureString(txt, txt_P_OrganizationID.Font).Height) / 2

        ' 項目用の文字列を描画
        e.Graphics.DrawString(txt, txt_P_OrganizationID.Font, fore, e.Bounds.X, e.Bounds.Y + rectHeight)

        fore.Dispose()
        ' フォーカス長方形を描画
        e.DrawFocusRectangle()
    End Sub
    ''' <summary>
    ''' Builds the form and keeps pstrVer in strVer, which subSetOthersLan appends to the window
    ''' title.
    ''' </summary>
    Public Sub New(ByVal pstrVer As String)
        CommonLog.Loggers.Out().Info("New(String) start")
        Try
            ' InitializeComponent must run first, because every control used below is created
            ' there. The DrawItem handler added next only takes effect once DrawMode is set to
            ' OwnerDrawFixed.
            Me.InitializeComponent()
            '2020/06/15 セキュリティ対応 START
            strVer = pstrVer
            '2020/06/15 セキュリティ対応 END
            '機関の表示部にイメージセットする
            AddHandler txt_P_OrganizationID.DrawItem, AddressOf subOrganizationID_DrawItem
            '描画モードを変更する
            txt_P_OrganizationID.DrawMode = DrawMode.OwnerDrawFixed

            'アイテムの高さをセットする
            P_SubSetItemHeight(txt_P_OrganizationID)
            pul_A_Country.subSetItemHeight()
            pul_P_Country.subSetItemHeight()
            '機関コンボボックスを初期化する
            subOrganizationIDDataInit()
        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out().[Error](ex.ToString())
            ' A failure here does not propagate. The exception is logged and kept in errorContent,
            ' message CE00159 is shown, and the constructor returns with only the steps completed
            ' so far.
            errorContent = ex
            'CE00159
            P_FuncMsgDisp("CE00159", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("New(String) end")
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the organization combo's fixed choices. Clear comes first so that repeated calls do
    ''' not duplicate entries. The leading empty string gives a blank choice, which
    ''' subOrganizationID_DrawItem draws as an empty row.
    ''' </summary>
    Private Sub subOrganizationIDDataInit()
        '機関コンボボックスのデータソースを設定する
        txt_P_OrganizationID.Items.Clear()
        txt_P_OrganizationID.Items.Add("")
        txt_P_OrganizationID.Items.Add("DUNS")
        txt_P_OrganizationID.Items.Add("CII")
    End Sub

    ''' <summary>
    ''' Applies the language named in P_strLanName. Each call creates a fresh CommonLanguageManager
    ''' in comLanguage, which subSetOthersLan then reads, so subSetOthersLan must run after that
    ''' assignment.
    ''' </summary>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out().Info("subSetLanguage() start")
        Try
            ' 初期化処理
            comLanguage = New CommonLanguageManager

            ' 共通部の言語を変換する
            comLanguage.subTranslateForm(Me)

            'その他コントロールの言語を変換する
            subSetOthersLan()
            ' Only the exact names Chinese, Japanese and English are matched; any other name
            ' leaves both pull-downs' LanguageFlg unchanged. The flags are set before the
            ' subRefresh calls at the end, so the refresh sees the new flag.
            If P_strLanName.Equals("Chinese") Then
                pul_P_Country.LanguageFlg = pulCountry.enmLanguageFlg.CN
                pul_A_Country.LanguageFlg = pulCountry.enmLanguageFlg.CN
            ElseIf P_strLanName.Equals("Japanese") Then
                pul_P_Country.LanguageFlg = pulCountry.enmLanguageFlg.JP
                pul_A_Country.LanguageFlg = pulCountry.enmLanguageFlg.JP
            ElseIf P_strLanName.Equals("English") Then
                pul_P_Country.LanguageFlg = pulCountry.enmLanguageFlg.EN
                pul_A_Country.LanguageFlg = pulCountry.enmLanguageFlg.EN
            End If

            '言語に従って、コントロールの大きさとフォント大きさの設定
            P_SubSetControlFont(Me)
            'Countryのデータソース再設定
            pul_P_Country.subRefresh()
            ' Both country pull-downs are refreshed only after P_SubSetControlFont has resized the
            ' controls and fonts.
            pul_A_Country.subRefresh()
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try

    End Sub

    'その他コントロールの言語を変換する
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out().Info("subSetOthersLan() start")
        Try
            Dim strTitle1 As String
            Dim strTitle2 As String
            Dim strTitle3 As String
            'フォームのテキスト
            strTitle1 = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            strTitle2 = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
            strTitle3 = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", "")
            ' The title is three translated labels separated by fixed runs of spaces, followed
            ' directly by the version. In English it is title1, 9 spaces, title2, 8 spaces, title3
            ' and strVer; Japanese and Chinese use 16 and 14 spaces instead. Any other language
            ' name leaves Me.Text unchanged.
            If P_strLanName.Equals("Japanese") Then
                Me.Text = strTitle1 & Space(16) & strTitle2 & Space(14) & strTitle3 & strVer
            ElseIf P_strLanName.Equals("English") Then
                Me.Text = strTitle1 & Space(9) & strTitle2 & Space(8) & strTitle3 & strVer
            ElseIf P_strLanName.Equals("Chinese") Then
                Me.Text = strTitle1 & Space(16) & strTitle2 & Space(14) & strTitle3 & strVer
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetOthersLan() end")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the publisher controls into stru_PublishiInfo field by field. It is the inverse of
    ''' subReflectPublishInfo, so calling this before edits and subReflectPublishInfo afterwards
    ''' returns the screen to the saved values.
    ''' </summary>
    Private Sub subRestorePublishiInfo()

        CommonLog.Loggers.Out().Info("subRestorePublishiInfo() start")

        Try
            ' For the organization combo, Text gives the chosen item, so picking the blank first
            ' item stores an empty string.
            stru_PublishiInfo.機関ID = txt_P_OrganizationID.Text
            stru_PublishiInfo.会社ID = txt_P_CompanyID.Text
            stru_PublishiInfo.会社名_E = txt_P_CompanyName_E.Text
            stru_PublishiInfo.会社名_L = txt_P_CompanyName_L.Text
            stru_PublishiInfo.部署名_E = txt_P_DepartmentName_E.Text
            stru_PublishiInfo.部署名_L = txt_P_DepartmentName_L.Text
            stru_PublishiInfo.役職_E = txt_P_Post_E.Text
            stru_PublishiInfo.役職_L = txt_P_Post_L.Text
            stru_PublishiInfo.発行者名_E = txt_PublisherName_E.Text
            stru_PublishiInfo.発行者名_L = txt_PublisherName_L.Text
            stru_PublishiInfo.mailアドレス = txt_P_Mail.Text
            stru_PublishiInfo.電話番号 = txt_P_TelNo.Text
            stru_PublishiInfo.内線番号 = txt_P_ExtensionNo.Text
            stru_PublishiInfo.郵便番号 = txt_P_PostalNo.Text
            ' SelectedValue is an Object and is stored here as a String. When nothing is selected,
            ' the field becomes Nothing.
            stru_PublishiInfo.国 = pul_P_Country.SelectedValue
            stru_PublishiInfo.都道府県_E = txt_P_Prefectures_E.Text
            stru_PublishiInfo.都道府県_L = txt_P_Prefectures_L.Text
            stru_PublishiInfo.市町村_E = txt_P_CitiesTownsVillages_E.Text
            stru_PublishiInfo.市町村_L = txt_P_CitiesTownsVillages_L.Text
            stru_PublishiInfo.番地_E = txt_P_Address_E.Text
            stru_PublishiInfo.番地_L = txt_P_Address_L.Text
        Catch ex As Exception
            '例外が発生した時の処理
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subRestorePublishiInfo() end")
        End Try

    End Sub

    '------------------------------------------
    'Name：subrestoreAuthorizerInfo
    '機能:承認者情報を保存する
    'Arguments:
    '
    'Returns:
    '
    'Notes
    '新規追加:2011/09/22
    '------------------------------------------
    Private Sub subRestoreAuthorizerInfo()
        ' Same snapshot as subRestorePublishiInfo, applied to the authorizer controls. There is no
        ' organization, company ID or company name to copy here.
        CommonLog.Loggers.Out().Info("subRestoreAuthorizerInfo() start")
        Try

            stru_AuthorizerInfo.部署名_E = txt_A_DepartmentName_E.Text
            stru_AuthorizerInfo.部署名_L = txt_A_DepartmentName_L.Text
            stru_AuthorizerInfo.役職_E = txt_A_Post_E.Text
            stru_AuthorizerInfo.役職_L = txt_A_Post_L.Text
            stru_AuthorizerInfo.承認者名_E = txt_AuthorizerName_E.Text
            stru_AuthorizerInfo.承認者名_L = txt_AuthorizerName_L.Text
            stru_AuthorizerInfo.mailアドレス = txt_A_Mail.Text
            stru_AuthorizerInfo.電話番号 = txt_A_TelNo.Text
            stru_AuthorizerInfo.内線番号 = txt_A_ExtensionNo.Text
            stru_AuthorizerInfo.郵便番号 = txt_A_PostalNo.Text
            ' Country is again taken by value, so it can be Nothing when pul_A_Country has no
            ' selection.
            stru_AuthorizerInfo.国 = pul_A_Country.SelectedValue
            stru_AuthorizerInfo.都道府県_E = txt_A_Prefectures_E.Text
            stru_AuthorizerInfo.都道府県_L = txt_A_Prefectures_L.Text
            stru_AuthorizerInfo.市町村_E = txt_A_CitiesTownsVillages_E.Text
            stru_AuthorizerInfo.市町村_L = txt_A_CitiesTownsVillages_L.Text
            stru_AuthorizerInfo.番地_E = txt_A_Address_E.Text
            stru_AuthorizerInfo.番地_L = txt_A_Address_L.Text
        Catch ex As Exception
            '例外が発生した時の処理
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subRestoreAuthorizerInfo() end")
        End Try
    End Sub
    ''' <summary>
    ''' Writes stru_PublishiInfo back into the publisher controls. Assigning Text does not raise
    ''' Validated, so values put back here do not pass through the CR+LF clean-up handlers.
    ''' </summary>
    Private Sub subReflectPublishInfo()
        CommonLog.Loggers.Out().Info("subReflectPublishInfo() start")

        Try
            ' Values that subRestorePublishiInfo read from this combo are empty, DUNS or CII,
            ' matching the items added in subOrganizationIDDataInit.
            txt_P_OrganizationID.Text = stru_PublishiInfo.機関ID
            txt_P_CompanyID.Text = stru_PublishiInfo.会社ID
            txt_P_CompanyName_E.Text = stru_PublishiInfo.会社名_E
            txt_P_CompanyName_L.Text = stru_PublishiInfo.会社名_L
            txt_P_DepartmentName_E.Text = stru_PublishiInfo.部署名_E
            txt_P_DepartmentName_L.Text = stru_PublishiInfo.部署名_L
            txt_P_Post_E.Text = stru_PublishiInfo.役職_E
            txt_P_Post_L.Text = stru_PublishiInfo.役職_L
            P_txt_PublisherName_E.Text = stru_PublishiInfo.発行者名_E
            P_txt_PublisherName_L.Text = stru_PublishiInfo.発行者名_L
            txt_P_Mail.Text = stru_PublishiInfo.mailアドレス
            txt_P_TelNo.Text = stru_PublishiInfo.電話番号
            txt_P_ExtensionNo.Text = stru_PublishiInfo.内線番号
            txt_P_PostalNo.Text = stru_PublishiInfo.郵便番号
            ' Restores by value rather than by index, so the outcome depends on pul_P_Country's
            ' current data source, which subSetLanguage refreshes.
            pul_P_Country.SelectedValue = stru_PublishiInfo.国
            txt_P_Prefectures_E.Text = stru_PublishiInfo.都道府県_E
            txt_P_Prefectures_L.Text = stru_PublishiInfo.都道府県_L
            txt_P_CitiesTownsVillages_E.Text = stru_PublishiInfo.市町村_E
            txt_P_CitiesTownsVillages_L.Text = stru_PublishiInfo.市町村_L
            txt_P_Address_E.Text = stru_PublishiInfo.番地_E
            txt_P_Address_L.Text = stru_PublishiInfo.番地_L
        Catch ex As Exception
            '例外が発生した時の処理
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subReflectPublishInfo() end")
        End Try

    End Sub
    ''' <summary>
    ''' Mirror of subReflectPublishInfo for the authorizer controls, reading stru_AuthorizerInfo
    ''' field by field.
    ''' </summary>
    Private Sub subReflectAuthorizerInfo()
        CommonLog.Loggers.Out().Info("subReflectAuthorizerInfo() start")

        Try
            txt_A_DepartmentName_E.Text = stru_AuthorizerInfo.部署名_E
            txt_A_DepartmentName_L.Text = stru_AuthorizerInfo.部署名_L
            txt_A_Post_E.Text = stru_AuthorizerInfo.役職_E
            txt_A_Post_L.Text = stru_AuthorizerInfo.役職_L
            txt_AuthorizerName_E.Text = stru_AuthorizerInfo.承認者名_E
            txt_AuthorizerName_L.Text = stru_AuthorizerInfo.承認者名_L
            txt_A_Mail.Text = stru_AuthorizerInfo.mailアドレス
            txt_A_TelNo.Text = stru_AuthorizerInfo.電話番号
            txt_A_ExtensionNo.Text = stru_AuthorizerInfo.内線番号
            txt_A_PostalNo.Text = stru_AuthorizerInfo.郵便番号
            ' As with the publisher country, this selects by value against pul_A_Country's current
            ' data source.
            pul_A_Country.SelectedValue = stru_AuthorizerInfo.国
            txt_A_Prefectures_E.Text = stru_AuthorizerInfo.都道府県_E
            txt_A_Prefectures_L.Text = stru_AuthorizerInfo.都道府県_L
            txt_A_CitiesTownsVillages_E.Text = stru_AuthorizerInfo.市町村_E
            txt_A_CitiesTownsVillages_L.Text = stru_AuthorizerInfo.市町村_L
            txt_A_Address_E.Text = stru_AuthorizerInfo.番地_E
            txt_A_Address_L.Text = stru_AuthorizerInfo.番地_L
        Catch ex As Exception
            '例外が発生した時の処理
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subReflectAuthorizerInfo() end")
        End Try

    End Sub

End Class
