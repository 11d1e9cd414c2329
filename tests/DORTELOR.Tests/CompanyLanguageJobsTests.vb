Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Common
Imports Xunit

''' <summary>
''' Company info (issuer/authorizer, requester), language switch, detail columns, version, system
''' info and exit, each started from the main window's own menu items and controls.
''' </summary>
Public Class CompanyLanguageJobsTests


    ''' <summary>Runs body with the three template files of DataPATH out of the way, and puts them back.</summary>
    Private Shared Sub WithoutTemplates(ByVal body As Action)
        ' P_strDataPath is joined to each name without a separator, so it must already end in one.
        Dim names As String() = {"C_P_DevelopsForm.ini", "C_A_DevelopsForm.ini", "C_C_DevelopsForm.ini"}
        Dim keep As String = Path.Combine(Path.GetTempPath(), "company" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(keep)
        For Each n As String In names
            ' Existing templates are moved aside rather than deleted, so each test starts with no
            ' template and any user templates survive.
            If File.Exists(CommonUtils.P_strDataPath & n) Then File.Move(CommonUtils.P_strDataPath & n, Path.Combine(keep, n))
        Next
        Try
            body()
        Finally
            For Each n As String In names
                ' File.Delete does nothing when the file is missing, so templates that the body
                ' never wrote need no check before the moved originals return.
                File.Delete(CommonUtils.P_strDataPath & n)
                If File.Exists(Path.Combine(keep, n)) Then File.Move(Path.Combine(keep, n), CommonUtils.P_strDataPath & n)
            Next
            Directory.Delete(keep, True)
        End Try
    End Sub

    <Fact>
    Public Sub IssuerAndAuthorizerAreRegisteredImportedAndHandedToTheMainWindow()
        Dim frm = MainForm()
        WithoutTemplates(
            Sub()
                OnUi(Sub()
                         Click(frm, "mem_PublishAuthorizerInfo")
                         Dim dlg = CType(Member(frm, "cPublishAuthorizerInfo"), DORTELOR.C_PublishAuthorizerInfo)
                         Assert.True(dlg.Visible)
                         ' While the dialog is open, the main window is disabled; OK at the end
                         ' must enable it again.
                         Assert.False(frm.Enabled)
                         Member(dlg, "txt_P_CompanyName_E").Text = "Acme Corp"
                         Member(dlg, "txt_P_CompanyName_L").Text = "Acme L"
                         Member(dlg, "txt_PublisherName_E").Text = "John Pub"
                         dlg.P_pul_P_Country.SelectedValue = "JP"
                         Member(dlg, "txt_AuthorizerName_E").Text = "Ann Auth"
                         dlg.P_pul_A_Country.SelectedValue = "KR"
                         Click(dlg, "btn_P_RegistersForm")
                         ' The issuer and authorizer sections are each registered to their own
                         ' template file by their own button.
                         Click(dlg, "btn_A_RegistersForm")

                         Dim pFile As Byte() = File.ReadAllBytes(CommonUtils.P_strDataPath & "C_P_DevelopsForm.ini")
                         ' FF FE is the UTF-16 little-endian byte order mark, so the issuer
                         ' template is decoded as Unicode.
                         Assert.Equal(New Byte() {&HFF, &HFE}, pFile.Take(2).ToArray())
                         Assert.Contains("P_CompanyName_E=Acme Corp", Text.Encoding.Unicode.GetString(pFile))
                         ' File.ReadAllText picks the encoding from a byte order mark, so the
                         ' authorizer template is read without naming one.
                         Assert.Contains("A_Country=KR", File.ReadAllText(CommonUtils.P_strDataPath & "C_A_DevelopsForm.ini"))

                         ' Every field is changed or cleared before the import, so the asserts
                         ' show each one restored from its template, countries included.
                         Member(dlg, "txt_P_CompanyName_E").Text = "Other"
                         Member(dlg, "txt_AuthorizerName_E").Text = ""
                         dlg.P_pul_P_Country.SelectedValue = "CN"
                         dlg.P_pul_A_Country.SelectedValue = ""
                         Click(dlg, "btn_P_DevelopsForm")
                         Click(dlg, "btn_A_DevelopsForm")
                         Assert.Equal("Acme Corp", Member(dlg, "txt_P_CompanyName_E").Text)
                         Assert.Equal("JP", dlg.P_pul_P_Country.SelectedValue)
                         Assert.Equal("Ann Auth", Member(dlg, "txt_AuthorizerName_E").Text)
                         Assert.Equal("KR", dlg.P_pul_A_Country.SelectedValue)

                         Click(dlg, "btn_OK")
                         Assert.False(dlg.Visible)
                         Assert.True(frm.Enabled)
                         ' OK copies the dialog's values into the main window's own boxes.
                         Assert.Equal("Acme Corp", Member(frm, "txt_P_CompanyName_E").Text)
                         Assert.Equal("Acme L", Member(frm, "txt_P_CompanyName_L").Text)
                         Assert.Equal("John Pub", Member(frm, "txt_PublisherName_E").Text)
                         Assert.Equal("Ann Auth", Member(frm, "txt_AuthorizerName_E").Text)
                         ' Country codes have no box on the main window, so they arrive in the
                         ' private fields strPCountry and strACountry.
                         Assert.Equal("JP", Member(frm, "strPCountry"))
                         Assert.Equal("KR", Member(frm, "strACountry"))
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub TemplateImportWithoutFileOrWhenCancelledAndClosingWithoutOkKeepTheLastValues()
        Dim frm = MainForm()
        WithoutTemplates(
            Sub()
                OnUi(Sub()
                         Click(frm, "mem_PublishAuthorizerInfo")
                         Dim dlg = CType(Member(frm, "cPublishAuthorizerInfo"), DORTELOR.C_PublishAuthorizerInfo)
                         Member(dlg, "txt_P_CompanyName_E").Text = "Kept"
                         Member(dlg, "txt_AuthorizerName_E").Text = "Kept A"
                         Member(dlg, "txt_PublisherName_E").Text = ""
                         dlg.P_pul_P_Country.SelectedValue = "JP"
                         dlg.P_pul_A_Country.SelectedValue = "JP"
                         ' This OK fixes the values that Close later falls back to, including the
                         ' empty publisher name.
                         Click(dlg, "btn_OK")

                         Click(frm, "mem_PublishAuthorizerInfo")
                         ' Shown is cleared so that only the messages from the two imports are
                         ' compared.
                         Shown.Clear()
                         Click(dlg, "btn_P_DevelopsForm")
                         Click(dlg, "btn_A_DevelopsForm")
                         ' With no template file, each import gives its own warning, CW00008 and
                         ' then CW00009, and leaves the fields as they were.
                         Assert.Equal({Msg("CW00008"), Msg("CW00009")}, Shown.ToArray())
                         Assert.Equal("Kept", Member(dlg, "txt_P_CompanyName_E").Text)
                         Click(dlg, "btn_P_RegistersForm")
                         Member(dlg, "txt_P_CompanyName_E").Text = "Edited"
                         ' With Cancel queued for the import of the just-registered template, the
                         ' edited company name stays.
                         Answers.Enqueue(DialogResult.Cancel)
                         Click(dlg, "btn_P_DevelopsForm")
                         Assert.Equal("Edited", Member(dlg, "txt_P_CompanyName_E").Text)
                         Member(dlg, "txt_PublisherName_E").Text = "Edited P"
                         ' Closing without OK drops every edit made since the last OK, so the
                         ' dialog shows the values it had then.
                         dlg.Close()
                         Assert.False(dlg.Visible)
                         Assert.True(frm.Enabled)
                         Assert.Equal("Kept", Member(dlg, "txt_P_CompanyName_E").Text)
                         Assert.Equal("", Member(dlg, "txt_PublisherName_E").Text)
                         Assert.Equal("Kept A", Member(dlg, "txt_AuthorizerName_E").Text)
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub RequesterIsEnteredThroughItsTemplateAndClearedWhenTheBoxIsUnticked()
        Dim frm = MainForm()
        WithoutTemplates(
            Sub()
                OnUi(Sub()
                         Dim chk = CType(Member(frm, "chk_ClientInfoInputted"), CheckBox)
                         ' Unticking first makes sure the tick is a real change, so the box's
                         ' change handling runs.
                         chk.Checked = False
                         chk.Checked = True
                         Assert.True(Member(frm, "mem_ClientInfo").Enabled)
                         ' Ticking the box enables the requester menu item and shows column 1 of
                         ' the sheet.
                         Assert.True(Member(frm, "BasicSpread_Sheet").Columns(1).Visible)
                         Click(frm, "mem_ClientInfo")
                         Dim dlg = CType(Member(frm, "cClientInfo"), DORTELOR.C_ClientInfo)
                         Assert.True(dlg.Visible)
                         Member(dlg, "txt_C_CompanyName_E").Text = "Req Co"
                         Member(dlg, "txt_ClientName_E").Text = "Rita Req"
                         ' With no country chosen, the keys after the country are still written.
                         dlg.P_pul_C_Country.SelectedIndex = -1
                         Member(dlg, "txt_C_Prefectures_E").Text = "Tokyo"
                         Click(dlg, "btn_C_RegistersForm")
                         ' The requester template is read as UTF-16, like the issuer template.
                         Assert.Contains("C_Prefectures_E=Tokyo", File.ReadAllText(CommonUtils.P_strDataPath & "C_C_DevelopsForm.ini", Text.Encoding.Unicode))
                         dlg.P_pul_C_Country.SelectedValue = "CN"
                         Click(dlg, "btn_C_RegistersForm")
                         Assert.Contains("C_ClientName_E=Rita Req", File.ReadAllText(CommonUtils.P_strDataPath & "C_C_DevelopsForm.ini", Text.Encoding.Unicode))
                         ' The name and the country are cleared before the import, so the asserts
                         ' show both restored from the template, which now holds CN.
                         Member(dlg, "txt_C_CompanyName_E").Text = ""
                         dlg.P_pul_C_Country.SelectedValue = ""
                         Click(dlg, "btn_C_DevelopsForm")
                         Assert.Equal("Req Co", Member(dlg, "txt_C_CompanyName_E").Text)
                         Click(dlg, "btn_OK")
                         Assert.True(frm.Enabled)
                         Assert.Equal("Req Co", Member(frm, "txt_C_CompanyName_E").Text)
                         Assert.Equal("Rita Req", Member(frm, "txt_ClientName_E").Text)
                         ' As with the issuer, the requester's country reaches the main window
                         ' through a private field, strCCountry.
                         Assert.Equal("CN", Member(frm, "strCCountry"))

                         ' The box is given focus before it is unticked. With Cancel queued, the
                         ' untick shows CW00026 and is undone.
                         chk.Focus()
                         Assert.True(chk.Focused)
                         Shown.Clear()
                         Answers.Enqueue(DialogResult.Cancel)
                         chk.Checked = False
                         Assert.Equal({Msg("CW00026")}, Shown.ToArray())
                         Assert.True(chk.Checked)
                         Assert.Equal("Req Co", Member(frm, "txt_C_CompanyName_E").Text)
                         ' The second untick has no queued answer. It is expected to clear the
                         ' requester fields in both windows, disable the menu item and hide
                         ' columns 1 and 2.
                         chk.Checked = False
                         Assert.Equal("", Member(frm, "txt_C_CompanyName_E").Text)
                         Assert.Equal("", Member(dlg, "txt_ClientName_E").Text)
                         Assert.False(Member(frm, "mem_ClientInfo").Enabled)
                         Assert.False(Member(frm, "BasicSpread_Sheet").Columns(1).Visible)
                         Assert.False(Member(frm, "BasicSpread_Sheet").Columns(2).Visible)
                     End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub LanguageMenuTranslatesEveryWindowAndIsWrittenBackToTheIni()
        Dim frm = MainForm()
        ' The INI beside the tests records the chosen language, so the test reads it back after
        ' each switch.
        Dim ini As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Chemical.INI")
        ' The language in force before the test is remembered so that Finally can restore it.
        Dim before As String = CommonUtils.P_strLanName
        Try
            OnUi(Sub()
                     Dim pa = CType(Member(frm, "cPublishAuthorizerInfo"), DORTELOR.C_PublishAuthorizerInfo)
                     Dim ci = CType(Member(frm, "cClientInfo"), DORTELOR.C_ClientInfo)
                     ' Ticking the box and choosing KR in both dialogs gives each country list a
                     ' value whose displayed text changes with the language.
                     CType(Member(frm, "chk_ClientInfoInputted"), CheckBox).Checked = True
                     Click(frm, "mem_PublishAuthorizerInfo")
                     pa.P_pul_P_Country.SelectedValue = "KR"
                     Click(pa, "btn_OK")
                     Click(frm, "mem_ClientInfo")
                     ci.P_pul_C_Country.SelectedValue = "KR"
                     Click(ci, "btn_OK")
                     Dim expect = {
                         New With {.Menu = "mem_DispEng", .Code = "US", .Chk = "Enter information on requester", .Head = "Product name", .PaBtn = "Import template", .Korea = "Korea, Republic of"},
                         New With {.Menu = "mem_DispChn", .Code = "CN", .Chk = "输入委托人信息", .Head = "产品名称", .PaBtn = "从模板导入", .Korea = "韩国"},
                         New With {.Menu = "mem_DispJpn", .Code = "JP", .Chk = "依頼者情報を入力する", .Head = "製品名", .PaBtn = "ひな形から展開", .Korea = "韓国"}}
                     ' Japanese comes last, so the windows end in that language unless Finally
                     ' switches back.
                     For Each x In expect
                         Click(frm, x.Menu)
                         ' The language code is written under the key LangChice, spelled as the
                         ' program spells it.
                         Assert.Contains("LangChice=" & x.Code, File.ReadAllText(ini))
                         Assert.Equal(x.Chk, Member(frm, "chk_ClientInfoInputted").Text)
                         Assert.Equal(x.Head, Member(frm, "BasicSpread_Sheet").ColumnHeader.Cells(1, 3).Text)
                         ' Both dialogs are hidden, yet their button texts must also follow the
                         ' switch.
                         Assert.Equal(x.PaBtn, Member(pa, "btn_P_DevelopsForm").Text)
                         Assert.Equal(x.PaBtn, Member(ci, "btn_C_DevelopsForm").Text)
                         Assert.Equal(x.Korea, pa.P_pul_P_Country.Text)
                         Assert.Equal(x.Korea, ci.P_pul_C_Country.Text)
                     Next
                 End Sub)
        Finally
            ' Any value of before other than English or Chinese restores Japanese.
            OnUi(Sub() Click(frm, If(before = "English", "mem_DispEng", If(before = "Chinese", "mem_DispChn", "mem_DispJpn"))))
        End Try
    End Sub

    <Fact>
    Public Sub DetailCheckBoxesShowAndHideTheirColumns()
        Dim frm = MainForm()
        OnUi(Sub()
                 Dim c1 = CType(Member(frm, "chk_DetailsDispSelect1"), CheckBox)
                 Dim c2 = CType(Member(frm, "chk_DetailsDispSelect2"), CheckBox)
                 Dim sheet = Member(frm, "BasicSpread_Sheet")
                 ' Both boxes are ticked first, so each later untick starts with all ten columns
                 ' shown.
                 c1.Checked = True
                 c2.Checked = True
                 c1.Checked = False
                 ' Columns 5 to 10 follow the first box and columns 11 to 14 follow the second.
                 ' With only the second box ticked, a column is visible exactly when its number is
                 ' above 10.
                 For col As Integer = 5 To 14
                     Assert.Equal(col > 10, CBool(sheet.Columns(col).Visible))
                 Next
                 c2.Checked = False
                 c1.Checked = True
                 For col As Integer = 5 To 14
                     Assert.Equal(col < 11, CBool(sheet.Columns(col).Visible))
                 Next
                 c2.Checked = True
                 For col As Integer = 5 To 14
                     Assert.True(CBool(sheet.Columns(col).Visible))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub VersionAndSystemInfoShowTheDataMasterVersions()
        Dim frm = MainForm()
        Dim ver As String() = Nothing
        Dim sys As String() = Nothing
        ' Each queued handler reads the dialog's texts and then closes the dialog with Cancel.
        OnNextDialog.Enqueue(Sub(f)
                                 ver = {f.Text, Member(f, "txt_IntegrationVer").Text, Member(f, "txt_SubstanceVer").Text, Member(f, "txt_SchemaVer").Text}
                                 Click(f, "btn_Cancel")
                             End Sub)
        OnUi(Sub() Click(frm, "mem_Version"))
        OnNextDialog.Enqueue(Sub(f)
                                 Dim sheet = Member(f, "SystemInfoSheet")
                                 ' Rows 5, 9 and 10 of column 1 are compared at the end with the
                                 ' current directory, 1.00.00 and C_HARDCODING_VERSION.
                                 sys = {f.Text, CStr(sheet.Cells(5, 1).Value), CStr(sheet.Cells(9, 1).Value), CStr(sheet.Cells(10, 1).Value)}
                                 Click(f, "btn_Cancel")
                             End Sub)
        OnUi(Sub() Click(frm, "mem_SystemInfo"))
        Dim lang As New CommonLanguageManager()
        Assert.Equal({lang.funcstrTranslatestr("C_Version", "lbl_Title1", ""), "1.00.00", "1.00", "X6.01"}, ver)
        Assert.Equal({lang.funcstrTranslatestr("C_System", "lbl_Title1", ""), Directory.GetCurrentDirectory(), "1.00.00", ComCConstDORTELOR.C_HARDCODING_VERSION}, sys)
        ' An empty queue shows that both dialogs opened and each took its handler.
        Assert.Empty(OnNextDialog)
    End Sub

    <Fact>
    Public Sub ExitWarnsAboutRowsNeverOutputRemovesTheTempFolderAndANewMainWindowWorks()
        Dim frm = MainForm()
        Dim temp As String = ComCConstDORTELOR.P_strTempPath
        OnUi(Sub()
                 Dim sheet = Member(frm, "BasicSpread_Sheet")
                 ' Row 0 gets a product number in column 4 while column 12 stays empty. With such
                 ' a row, the first exit is expected to warn with CW00028.
                 sheet.Cells(0, 4).Value = "P-EXIT"
                 sheet.Cells(0, 12).Value = ""
                 Shown.Clear()
                 Answers.Enqueue(DialogResult.Cancel)
                 Click(frm, "mem_End")
                 Assert.Single(Shown)
                 ' Only the text before the first full-width left parenthesis is compared, so
                 ' whatever follows it is not checked.
                 Assert.StartsWith(Msg("CW00028").Split("（"c)(0), Shown(0))
                 ' Cancel keeps the window open and the temp folder in place.
                 Assert.True(frm.Visible)
                 Assert.True(Directory.Exists(temp))
                 ' The second exit has no queued answer, so the form must be disposed and the temp
                 ' folder deleted.
                 Click(frm, "mem_End")
                 Assert.True(frm.IsDisposed)
                 Assert.False(Directory.Exists(temp))
             End Sub)
        ' A second main window is a new instance with a recreated temp folder and an empty sheet,
        ' and its dialog still hands values back to it.
        Dim again = MainForm()
        OnUi(Sub()
                 Assert.NotSame(frm, again)
                 Assert.True(again.Visible)
                 Assert.True(Directory.Exists(ComCConstDORTELOR.P_strTempPath))
                 Assert.True(String.IsNullOrEmpty(CStr(Member(again, "BasicSpread_Sheet").Cells(0, 4).Value)))
                 Click(again, "mem_PublishAuthorizerInfo")
                 Dim dlg = CType(Member(again, "cPublishAuthorizerInfo"), DORTELOR.C_PublishAuthorizerInfo)
                 Member(dlg, "txt_P_CompanyName_E").Text = "New window"
                 Click(dlg, "btn_OK")
                 Assert.Equal("New window", Member(again, "txt_P_CompanyName_E").Text)
             End Sub)
    End Sub
End Class
