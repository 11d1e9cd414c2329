' Backs the basic-information form: a double click on a grid cell either opens a detail form for
' that product row or toggles every row's check box from a header cell. Before the detail form
' opens for a row with no XML file yet, the handler creates and initializes that file in the temp
' folder and records its path in column 15. The clear routines reset the publisher and client
' input controls, and the grid reset later deletes the files listed in column 15. The colour
' routines set background colours, and the client colours depend on the state of
' chk_ClientInfoInputted, so callers must set that check box before calling subClearColor.
Imports System.IO
Imports Common
Imports GrapeCity.Win.PluginInputMan

Partial Public Class C_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>Handles a double click on a cell of the spread.
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    ''' <remarks></remarks>
    Private Sub BasicSpread_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles BasicSpread.CellDoubleClick

        ''Log
        CommonLog.Loggers.Out.Info("BasicSpread_CellDoubleClick(System.Object, System.EventArgs) start")

        ' Any exception is logged, stored in CommonUtils.errorContent and reported as CE00159. The
        ' Finally block also runs on each Exit Sub, so the end entry is always logged.
        Try

            ''Click the row or title
            If e.Row < 0 Then
                ' A negative row index ends the handler before either branch runs.
                Exit Sub
            End If

            ' Only a body cell (not a header) in column 10 that already holds a value opens the
            ' detail form. Empty cells in that column do nothing.
            If (Not e.ColumnHeader) AndAlso e.Column = 10 AndAlso (Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(e.Row, 10).Value)) Then

                ' A new detail form is built on each qualifying double click and stored in the
                ' shared field, replacing any earlier reference. It is filled from fixed columns
                ' of the clicked row: 4 is the product number, 3 the product name, and 16, 17 and
                ' 20 the remaining values.
                cIngredientInfo = New C_IngredientInfo
                ''Check Version
                cIngredientInfo.P_strVer = strHardCodingVer
                ''Product No
                Dim strProductNo As String = BasicSpread_Sheet.Cells(e.Row, 4).Value
                ' The product number is kept in a local because it is also part of the XML file
                ' name built below.
                cIngredientInfo.P_strProductNo = strProductNo
                ''Product Name
                Dim strProductName As String = BasicSpread_Sheet.Cells(e.Row, 3).Value
                cIngredientInfo.P_strProductName = strProductName
                ''Decision time
                cIngredientInfo.P_strDecisionTime = BasicSpread_Sheet.Cells(e.Row, 16).Value
                ''input Status
                cIngredientInfo.P_strInputState = BasicSpread_Sheet.Cells(e.Row, 17).Value
                ''Declaration substance assessment status
                cIngredientInfo.P_strDeclarationSubstanceM = BasicSpread_Sheet.Cells(e.Row, 20).Value
                cIngredientInfo.P_Lockflg = True

                ''Check if the row is the first time to enter XML path or not
                Dim strXMLpath As String = BasicSpread_Sheet.Cells(e.Row, 15).Value

                ' An empty column 15 means this row has no XML file yet, so one is named, created
                ' and written with default content before the form opens.
                If String.IsNullOrEmpty(strXMLpath) Then
                    ' The sequence number comes from the row's position, not from a count of
                    ' files. For example, a click on row index 4 gives 5, which is formatted with
                    ' C_NO_FORMAT, giving C_CHEMICAL_LINE & productNo & "_" & formatted 5 & C_IEC.
                    Dim intMax As Integer = (e.Row + 1)
                    Dim _strpath As String = C_CHEMICAL_LINE & strProductNo & "_" & intMax.ToString(C_NO_FORMAT) & C_IEC
                    ' The file always lives under ComCConstDORTELOR.P_strTempPath, so two rows
                    ' with the same product number and position would map to the same path.
                    strXMLpath = System.IO.Path.Combine(ComCConstDORTELOR.P_strTempPath, _strpath)

                    ' A file already at this path is not re-created here. Otherwise File.Create
                    ' opens a stream, and Close releases it at once so the XML writer below can
                    ' open the file.
                    If comFileIo.funcBoolExistsFile(strXMLpath) = False Then
                        System.IO.File.Create(strXMLpath).Close()
                    End If

                    ' All four structures are new and unpopulated, so the file is written with
                    ' default values only.
                    Dim baseinfo As New CommonXMLFileDORTELOR.struBaseInfo()
                    Dim cliinfo As New CommonXMLFileDORTELOR.struClientInfo
                    Dim confinfo As New CommonXMLFileDORTELOR.struConfirmerInfo
                    Dim pubinfo As New CommonXMLFileDORTELOR.struPublisherInfo

                    Dim strErrorMsg As String = String.Empty
                    ' The row comes from a fresh table and is never added to it; it exists only to
                    ' satisfy the writer's parameter.
                    Dim CP As CommonDataSet.C_ProductDataTableDataTable = New CommonDataSet.C_ProductDataTableDataTable()
                    Dim newCR As CommonDataSet.C_ProductDataTableRow = CP.NewC_ProductDataTableRow()

                    ' If the write fails, its message is shown and the handler exits before the
                    ' path is stored in the grid and before the form opens. The empty file created
                    ' above stays on disk.
                    If CommonXMLFileDORTELOR.funcblnWriteXml(strXMLpath, baseinfo, cliinfo, confinfo, pubinfo, newCR, Nothing, strErrorMsg) = False Then
                        CommonUtils.P_FuncMsgDisp(strErrorMsg)
                        Exit Sub
                    End If

                    ' The form receives the same path in both branches.
                    cIngredientInfo.P_strXMLpath = strXMLpath
                    ' Storing the path in column 15 sends later double clicks on this row into the
                    ' Else branch, which reuses the file. subDataGridView deletes every file
                    ' listed in this column.
                    BasicSpread_Sheet.Cells(e.Row, 15).Value = strXMLpath
                    ' Column 10 is overwritten with the value currently selected in the newly
                    ' built form's pul_DeclarationSubstanceM list, read before the form is shown.
                    BasicSpread_Sheet.Cells(e.Row, 10).Value = cIngredientInfo.pul_DeclarationSubstanceM.SelectedValue

                Else
                    cIngredientInfo.P_strXMLpath = strXMLpath
                End If

                ''Set form style
                setFromSize()
                ' This form hides and becomes the owner of the detail form, so only the detail
                ' form stays visible. Its size comes from the shared values in CommonUtils.
                Me.Hide()
                cIngredientInfo.Owner = Me
                ''Set form style
                cIngredientInfo.Height = CommonUtils.P_intHeigth
                cIngredientInfo.Width = CommonUtils.P_intWidth

                ' The detail form copies this form's maximized or normal state so the switch keeps
                ' the same layout. It is shown modelessly, so the handler continues to the
                ' check-all test and returns.
                If Me.WindowState = FormWindowState.Maximized Then
                    cIngredientInfo.WindowState = FormWindowState.Maximized
                Else
                    cIngredientInfo.WindowState = FormWindowState.Normal
                End If

                ''Window open
                cIngredientInfo.Show()

            End If

            ''Check All
            If e.ColumnHeader AndAlso e.Column = 0 And e.Row = 2 Then
                ''Uncheck All
                If BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value Then
                    ' Header cell (2, 0) holds the check-all state. When it is set, every row is
                    ' unchecked whatever its contents, and the flag is cleared.
                    For introw As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        BasicSpread_Sheet.Cells(introw, 0).Value = False
                    Next
                    BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False
                Else
                    ''Check All
                    For introw As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        ' Only rows with a value in column 4 or column 2 are checked. Rows with
                        ' both empty are left as they were rather than set to False.
                        If Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(introw, 4).Value) OrElse Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(introw, 2).Value) Then
                            BasicSpread_Sheet.Cells(introw, 0).Value = True
                        End If
                    Next
                    ' Flipping the header flag makes the next double click on the header do the
                    ' opposite.
                    BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = True
                End If
            End If

        Catch ex As Exception
            ''log
            CommonLog.Loggers.Out.Error(ex.ToString)
            ''error display
            CommonUtils.errorContent = ex
            ''error message
            Call CommonUtils.P_FuncMsgDisp("CE00159")
        Finally
            ' The end entry is written even when a branch exits early or an exception is caught.
            CommonLog.Loggers.Out.Info("BasicSpread_CellDoubleClick(System.Object, System.EventArgs) end")
        End Try

    End Sub

    ''' <summary>The control of the screen that there was a cancellation is scrubbed.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subClear()

        ''Log
        CommonLog.Loggers.Out.Info("subClear() start")

        ' Publisher controls are cleared first, then the client check box is unchecked before the
        ' client controls are cleared.
        Call subPClear()

        ' This must happen before subClearColor below. Because the check box is now False,
        ' subClearColor takes its Else branch and gives all nine client text boxes C_COLOR_230.
        Me.chk_ClientInfoInputted.Checked = False
        Call subCClear()

        ' Both detail display check boxes end up checked after a clear.
        Me.chk_DetailsDispSelect1.Checked = True
        Me.chk_DetailsDispSelect2.Checked = True

        ''Check All
        Me.BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = 0

        ' Detaching the data source leaves the grid unbound. Unlike subDataGridView, this neither
        ' deletes the XML files nor rebuilds rows.
        Me.BasicSpread_Sheet.DataSource = Nothing

        ' subClearColor already calls subPClearColor and subCClearColor itself, so those two run
        ' twice in this sequence.
        Call subClearColor()
        Call subPClearColor()
        Call subCClearColor()

        ''Log
        CommonLog.Loggers.Out.Info("subClear() end")

    End Sub

    ''' <summary>The control of the screen that there was a cancellation is scrubbed.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subPClear()

        ''Log
        CommonLog.Loggers.Out.Info("subPClear() start")

        ' The form's own publisher text boxes are cleared first, then the matching fields on the
        ' cPublishAuthorizerInfo sub-form, so both copies start empty.
        Me.txt_P_ReferenceNo.Clear()
        Me.txt_P_CreationDate.Clear()
        Me.txt_ApprovalDate.Clear()
        Me.txt_P_CompanyName_E.Clear()
        Me.txt_P_CompanyName_L.Clear()
        Me.txt_PublisherName_E.Clear()
        Me.txt_PublisherName_L.Clear()
        Me.txt_PublishComment_E.Clear()
        Me.txt_PublishComment_L.Clear()
        Me.txt_AuthorizerName_E.Clear()
        Me.txt_AuthorizerName_L.Clear()
        ''Company ID
        Me.cPublishAuthorizerInfo.txt_P_OrganizationID.SelectedIndex = 0
        ' The organization list is reset to its first entry rather than cleared. The remaining
        ' publisher (P_) and authorizer (A_) fields are emptied in pairs ending in _E and _L.
        Me.cPublishAuthorizerInfo.txt_P_CompanyID.Clear()
        Me.cPublishAuthorizerInfo.txt_P_CompanyName_E.Clear()
        Me.cPublishAuthorizerInfo.txt_P_CompanyName_L.Clear()
        Me.cPublishAuthorizerInfo.txt_P_DepartmentName_E.Clear()
        Me.cPublishAuthorizerInfo.txt_P_DepartmentName_L.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Post_E.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Post_L.Clear()
        Me.cPublishAuthorizerInfo.txt_PublisherName_E.Clear()
        Me.cPublishAuthorizerInfo.txt_PublisherName_L.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Mail.Clear()
        Me.cPublishAuthorizerInfo.txt_P_TelNo.Clear()
        Me.cPublishAuthorizerInfo.txt_P_ExtensionNo.Clear()
        Me.cPublishAuthorizerInfo.txt_P_PostalNo.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Prefectures_E.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Prefectures_L.Clear()
        Me.cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Clear()
        Me.cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Address_E.Clear()
        Me.cPublishAuthorizerInfo.txt_P_Address_L.Clear()
        Me.cPublishAuthorizerInfo.txt_A_DepartmentName_E.Clear()
        Me.cPublishAuthorizerInfo.txt_A_DepartmentName_L.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Post_E.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Post_L.Clear()
        Me.cPublishAuthorizerInfo.txt_AuthorizerName_E.Clear()
        Me.cPublishAuthorizerInfo.txt_AuthorizerName_L.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Mail.Clear()
        Me.cPublishAuthorizerInfo.txt_A_TelNo.Clear()
        Me.cPublishAuthorizerInfo.txt_A_ExtensionNo.Clear()
        Me.cPublishAuthorizerInfo.txt_A_PostalNo.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Prefectures_E.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Prefectures_L.Clear()
        Me.cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Clear()
        Me.cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Address_E.Clear()
        Me.cPublishAuthorizerInfo.txt_A_Address_L.Clear()

        ' The country lists and the cached strPCountry and strACountry values are reset together,
        ' so the cache matches the controls.
        Me.cPublishAuthorizerInfo.pul_P_Country.SelectedValue = String.Empty
        Me.cPublishAuthorizerInfo.pul_A_Country.SelectedValue = String.Empty
        strPCountry = String.Empty
        strACountry = String.Empty

        ''Log
        CommonLog.Loggers.Out.Info("subPClear() end")

    End Sub

    ''' <summary>The control of the screen that there was a cancellation is scrubbed.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCClear()

        ''Log
        CommonLog.Loggers.Out.Info("subCClear() start")

        ' The form's client text boxes are cleared, then the same fields on the cClientInfo
        ' sub-form.
        Me.txt_C_ReferenceNo.Clear()
        Me.txt_RequestDate.Clear()
        Me.txt_ReplyDeadLine.Clear()
        Me.txt_C_CompanyName_E.Clear()
        Me.txt_C_CompanyName_L.Clear()
        Me.txt_ClientName_E.Clear()
        Me.txt_ClientName_L.Clear()
        Me.txt_ClientComment_E.Clear()
        Me.txt_ClientComment_L.Clear()

        ' As with the publisher sub-form, the organization list goes back to index 0 instead of
        ' being emptied.
        Me.cClientInfo.txt_C_OrganizationID.SelectedIndex = 0
        Me.cClientInfo.txt_C_CompanyID.Clear()
        Me.cClientInfo.txt_C_CompanyName_E.Clear()
        Me.cClientInfo.txt_C_CompanyName_L.Clear()
        Me.cClientInfo.txt_C_DepartmentName_E.Clear()
        Me.cClientInfo.txt_C_DepartmentName_L.Clear()
        Me.cClientInfo.txt_C_Post_E.Clear()
        Me.cClientInfo.txt_C_Post_L.Clear()
        Me.cClientInfo.txt_ClientName_E.Clear()
        Me.cClientInfo.txt_ClientName_L.Clear()
        Me.cClientInfo.txt_C_Mail.Clear()
        Me.cClientInfo.txt_C_TelNo.Clear()
        Me.cClientInfo.txt_C_ExtensionNo.Clear()
        Me.cClientInfo.txt_C_PostalNo.Clear()
        Me.cClientInfo.txt_C_Prefectures_E.Clear()
        Me.cClientInfo.txt_C_Prefectures_L.Clear()
        Me.cClientInfo.txt_C_CitiesTownsVillages_E.Clear()
        Me.cClientInfo.txt_C_CitiesTownsVillages_L.Clear()
        Me.cClientInfo.txt_C_Address_E.Clear()
        Me.cClientInfo.txt_C_Address_L.Clear()

        ' The list and the cached strCCountry are reset together so they stay in step.
        Me.cClientInfo.pul_C_Country.SelectedValue = String.Empty
        strCCountry = String.Empty

        ''Log
        CommonLog.Loggers.Out.Info("subCClear() end")

    End Sub

    ''' <summary>The control of the spread that there was a cancellation is cleared.
    ''' </summary>
    ''' <param name="intInitialRowCount">Number Of Lines</param>
    ''' <remarks></remarks>
    Private Sub subDataGridView(ByVal intInitialRowCount As Integer)

        ''Log
        CommonLog.Loggers.Out.Info("subDataGridView(Integer) start")

        ''delete xml file
        For introw As Integer = 0 To BasicSpread_Sheet.RowCount - 1
            ''XML file path
            Dim strIecXmlPath As String = BasicSpread_Sheet.Cells(introw, 15).Value
            ' Each file named in column 15 is deleted before the rows are cleared, because once
            ' the rows are gone the paths are lost. Rows without a path are skipped.
            If Not String.IsNullOrEmpty(strIecXmlPath) Then
                comFileIo.SubRemoveFile(strIecXmlPath)
            End If
        Next

        ' The row rebuild is bracketed by CommonUtils.P_SubEnable and P_SubDisable on this form.
        ' The rows are cleared and then re-created to the count the caller passes.
        Dim useForm As Form = Me

        Call CommonUtils.P_SubEnable(useForm)
        ''clear DataGridView
        Me.BasicSpread_Sheet.Rows.Clear()

        ''Set the sheet row size
        subAddBasicSpreadRow(intInitialRowCount)
        useForm = Me
        Call CommonUtils.P_SubDisable(useForm)

        ''Check All
        Me.BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False
        ''Log
        CommonLog.Loggers.Out.Info("subDataGridView(Integer) end")

    End Sub

    ''' <summary>Clear the color of each item
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subClearColor()

        ''Log
        CommonLog.Loggers.Out.Info("subClearColor() start")

        ' Publisher reference number, dates and comments go back to white, while the company,
        ' publisher and authorizer names get C_COLOR_230.
        Me.txt_P_ReferenceNo.BackColor = Color.White
        Me.txt_P_CreationDate.BackColor = Color.White
        Me.txt_ApprovalDate.BackColor = Color.White
        Me.txt_PublishComment_E.BackColor = Color.White
        Me.txt_PublishComment_L.BackColor = Color.White
        Me.txt_P_CompanyName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
        Me.txt_P_CompanyName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
        Me.txt_PublisherName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
        Me.txt_PublisherName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
        Me.txt_AuthorizerName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
        Me.txt_AuthorizerName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
        ' Client colours depend on the check box. When checked, reference, dates and comments are
        ' white and the two name pairs are C_COLOR_230. When unchecked, all nine client boxes are
        ' C_COLOR_230.
        If Me.chk_ClientInfoInputted.Checked Then
            Me.txt_C_ReferenceNo.BackColor = Color.White
            Me.txt_RequestDate.BackColor = Color.White
            Me.txt_ReplyDeadLine.BackColor = Color.White
            Me.txt_C_CompanyName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_C_CompanyName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientComment_E.BackColor = Color.White
            Me.txt_ClientComment_L.BackColor = Color.White
        Else
            Me.txt_C_ReferenceNo.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_RequestDate.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ReplyDeadLine.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_C_CompanyName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_C_CompanyName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientName_E.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientName_L.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientComment_E.BackColor = ComCConstDORTELOR.C_COLOR_230
            Me.txt_ClientComment_L.BackColor = ComCConstDORTELOR.C_COLOR_230

        End If

        ''Publisher
        Call subPClearColor()
        ''Client
        Call subCClearColor()

        ''Log
        CommonLog.Loggers.Out.Info("subClearColor() end")

    End Sub

    ''' <summary>Clear the color of each item of Page（Publisher）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subPClearColor()

        ''Log
        CommonLog.Loggers.Out.Info("subPClearColor() start")

        ' Every sub-form field for publisher (P_) and authorizer (A_) is set to white
        ' unconditionally, with no check-box dependency. These are the same controls that
        ' subPClear empties.
        Me.cPublishAuthorizerInfo.txt_P_OrganizationID.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_CompanyID.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_CompanyName_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_CompanyName_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_DepartmentName_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_DepartmentName_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Post_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Post_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_PublisherName_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_PublisherName_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Mail.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_TelNo.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_ExtensionNo.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_PostalNo.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Prefectures_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Prefectures_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Address_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_P_Address_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_DepartmentName_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_DepartmentName_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Post_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Post_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_AuthorizerName_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_AuthorizerName_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Mail.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_TelNo.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_ExtensionNo.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_PostalNo.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Prefectures_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Prefectures_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Address_E.BackColor = Color.White
        Me.cPublishAuthorizerInfo.txt_A_Address_L.BackColor = Color.White

        ''Log
        CommonLog.Loggers.Out.Info("subPClearColor() end")

    End Sub

    ''' <summary>Clear the color of each item of Page（Client）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCClearColor()

        ''Log
        CommonLog.Loggers.Out.Info("subCClearColor() start")

        ' Every client sub-form field is set to white unconditionally. These are the same controls
        ' that subCClear empties.
        Me.cClientInfo.txt_C_OrganizationID.BackColor = Color.White
        Me.cClientInfo.txt_C_CompanyID.BackColor = Color.White
        Me.cClientInfo.txt_C_CompanyName_E.BackColor = Color.White
        Me.cClientInfo.txt_C_CompanyName_L.BackColor = Color.White
        Me.cClientInfo.txt_C_DepartmentName_E.BackColor = Color.White
        Me.cClientInfo.txt_C_DepartmentName_L.BackColor = Color.White
        Me.cClientInfo.txt_C_Post_E.BackColor = Color.White
        Me.cClientInfo.txt_C_Post_L.BackColor = Color.White
        Me.cClientInfo.txt_ClientName_E.BackColor = Color.White
        Me.cClientInfo.txt_ClientName_L.BackColor = Color.White
        Me.cClientInfo.txt_C_Mail.BackColor = Color.White
        Me.cClientInfo.txt_C_TelNo.BackColor = Color.White
        Me.cClientInfo.txt_C_ExtensionNo.BackColor = Color.White
        Me.cClientInfo.txt_C_PostalNo.BackColor = Color.White
        Me.cClientInfo.txt_C_Prefectures_E.BackColor = Color.White
        Me.cClientInfo.txt_C_Prefectures_L.BackColor = Color.White
        Me.cClientInfo.txt_C_CitiesTownsVillages_E.BackColor = Color.White
        Me.cClientInfo.txt_C_CitiesTownsVillages_L.BackColor = Color.White
        Me.cClientInfo.txt_C_Address_E.BackColor = Color.White
        Me.cClientInfo.txt_C_Address_L.BackColor = Color.White

        ''Log
        CommonLog.Loggers.Out.Info("subCClearColor() end")

    End Sub

    ''' <summary>The color of each product item is returned to the default.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subProductClearColor()

        ''Log
        CommonLog.Loggers.Out.Info("subProductClearColor() start")

        ' Each cell takes its column's background colour, which undoes any per-cell colour. For
        ' example, 10 rows by 21 columns means 210 assignments. An empty grid skips the loop.
        For Index1 As Integer = 0 To BasicSpread_Sheet.RowCount - 1
            For Index2 As Integer = 0 To BasicSpread_Sheet.ColumnCount - 1
                BasicSpread_Sheet.Cells(Index1, Index2).BackColor = BasicSpread_Sheet.Columns(Index2).BackColor
            Next
        Next

        ''Log
        CommonLog.Loggers.Out.Info("subProductClearColor() end")

    End Sub

End Class
