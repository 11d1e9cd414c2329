' Edit screen for a product's list of ingredient substances. Rows are read from an XML file into
' DetailDataSet.IngredientInfoDataTable, shown in a bound spread grid, checked, and written back
' to the same file. Substance names and nine regulation flag columns are filled from the
' M_SUBSTANCE table of a local SQLite database by matching each row's CAS number, and the headers
' of those flag columns come from M_REGULATION. _strInputState records whether the list is decided
' ("1"), temporarily saved ("2") or cleared ("3"); deciding makes the grid and edit buttons
' read-only, and the same button releases it again. Rows with every field empty are flagged
' ALLNULL by subSetAllNullFlg, which must run before any check or save because checks skip flagged
' rows and saves drop them. Leaving through the basic-info button hands the state, decision time
' and declaration choice back to the owning C_BasicInfo form, while closing the window any other
' way ends the whole process.
Imports FarPoint.Win.Spread
Imports System.Data.SQLite
Imports Common

Public Class C_IngredientInfo

    ''' <summary>
    ''' Notice dialog created by subDispMsgDialog on the way back to the basic-info screen; it is
    ''' shown modally and disposed as soon as it closes.
    ''' </summary>
    Private cMessageInfo As C_MessageInfo
    ''' <summary>
    ''' Translator created in subSetLanguage; subSetOthersLan and subSetDropdown both read through
    ''' it, so it must exist before either of them runs.
    ''' </summary>
    Dim comLanguage As Common.CommonLanguageManager
    ''' <summary>
    ''' Column indexes of the grid, offset by the C_COL_NO sentinel so that C_COL_SUBSTANCE is 0 and
    ''' C_COL_IC02 is 13, the same values as the C_TITLE constants. Within this code only C_COL_NO
    ''' is referenced, as the "all rows" default of subSetAllNullFlg.
    ''' </summary>
    Private Enum enmDataGridCol
        C_COL_NO = -1
        C_COL_SUBSTANCE
        C_COL_CASNO
        C_COL_MAXCONTENT
        C_COL_COMMENT
        C_COL_SELECT
        C_COL_LR01
        C_COL_LR02
        C_COL_LR03
        C_COL_LR04
        C_COL_LR05
        C_COL_LR06
        C_COL_LR07
        C_COL_IC01
        C_COL_IC02
    End Enum
    ''' <summary>
    ''' Sheet column indexes 0 to 13: the five columns the user edits (substance, CAS, maximum
    ''' content, comment, optional-report checkbox) come first, followed by nine regulation flag
    ''' columns filled only from the master. Index 5 is the boundary subReadonly uses between
    ''' editable and locked columns.
    ''' </summary>
    Private Const C_TITLE_SUBS As Integer = 0
    Private Const C_TITLE_CAS As Integer = 1
    Private Const C_TITLE_MAXCONTENT As Integer = 2
    Private Const C_TITLE_COMMENT As Integer = 3
    Private Const C_TITLE_SELECT As Integer = 4
    Private Const C_TITLE_LR01 As Integer = 5
    Private Const C_TITLE_LR02 As Integer = 6
    Private Const C_TITLE_LR03 As Integer = 7
    Private Const C_TITLE_LR04 As Integer = 8
    Private Const C_TITLE_LR05 As Integer = 9
    Private Const C_TITLE_LR06 As Integer = 10
    Private Const C_TITLE_LR07 As Integer = 11
    Private Const C_TITLE_IC01 As Integer = 12
    Private Const C_TITLE_IC02 As Integer = 13
    ''' <summary>
    ''' Character rejected in comment cells by both error checks and blocked by the key-press
    ''' filters further down.
    ''' </summary>
    Private Const C_CHAR_AT As Char = "@"c
    ''' <summary>
    ''' Marker stored in a row's NewFlg when all of its fields are empty; the error checks and the
    ''' header select-all skip such rows, and every save copies only the rows whose NewFlg is empty.
    ''' </summary>
    Private Const C_ALLNULL As String = "ALLNULL"
    ''' <summary>
    ''' Values of _strInputState: "1" decided, "2" temporarily saved, "3" none (set again after an
    ''' all-clear). Load pads the grid with blank rows when the state is "3" or empty.
    ''' </summary>
    Private Const C_INPUT_DECIDE As String = "1"
    Private Const C_INPUT_TEMP As String = "2"
    Private Const C_INPUT_NONE As String = "3"
    Private Const C_COL_ALLNULL As String = "NewFlg"
    ''' <summary>
    ''' Reads every row of M_SUBSTANCE. The Japanese aliases are the column names of the typed
    ''' MaterialDataTable, so subUpdateSubstance can merge the result into it and subSetSubstance
    ''' can read 物質名英 and 規制種別_01 to 規制種別_09 by name; funcblnErrorCheck filters the same result by
    ''' CAS番号.
    ''' </summary>
    Private Const C_MSTGET_SQL As String = "SELECT " _
                                         & "CHEMICAL_TYPE         AS 物質コード種別 " _
                                         & ",CHEMICAL_CD           AS CAS番号 " _
                                         & ",EC_NO                 AS EC_NO " _
                                         & ",SUBSTANCE_NAME_E      AS 物質名英 " _
                                         & ",SUBSTANCE_NAME_J      AS 物質名日 " _
                                         & ",SUBSTANCE_NAME_C      AS 物質名中 " _
                                         & ",SUBSTANCE_SYNONYMS_E  AS 物質名別名英 " _
                                         & ",SUBSTANCE_SYNONYMS_J  AS 物質名別名日 " _
                                         & ",SUBSTANCE_SYNONYMS_C  AS 物質名別名中 " _
                                         & ",SUBSTANCE_GROUP_E     AS 参考物質群名英 " _
                                         & ",SUBSTANCE_GROUP_J     AS 参考物質群名日 " _
                                         & ",SUBSTANCE_GROUP_C     AS 参考物質群名中 " _
                                         & ",REGULATION_TYPE_01    AS 規制種別_01 " _
                                         & ",REGULATION_TYPE_02    AS 規制種別_02 " _
                                         & ",REGULATION_TYPE_03    AS 規制種別_03 " _
                                         & ",REGULATION_TYPE_04    AS 規制種別_04 " _
                                         & ",REGULATION_TYPE_05    AS 規制種別_05 " _
                                         & ",REGULATION_TYPE_06    AS 規制種別_06 " _
                                         & ",REGULATION_TYPE_07    AS 規制種別_07 " _
                                         & ",REGULATION_TYPE_08    AS 規制種別_08 " _
                                         & ",REGULATION_TYPE_09    AS 規制種別_09 " _
                                         & ",ENTRY_DATE            AS 登録日  " _
                                         & "FROM M_SUBSTANCE "
    ''' <summary>
    ''' Reads every regulation definition; subSetDetailTitle looks up each configured REGULATION_ID
    ''' in the result and uses its REGULATION_ABB as a column header.
    ''' </summary>
    Private Const C_REGULATION_SQL As String = "SELECT  REGULATION_ID," _
                                     & "REGULATION_ABB,REGULATION_NAME_E,REGULATION_NAME_J,REGULATION_NAME_C,REGULATION_ABB FROM M_REGULATION"
    ''' <summary>
    ''' Column names of dtbDropdown, which are also set as the DisplayMember and ValueMember of the
    ''' declaration combo box.
    ''' </summary>
    Private Const C_DISPLAYMEMBER As String = "DisplayMember"
    Private Const C_VALUEMEMBER As String = "ValueMember"
    Private Const C_REGULATION_ABB As String = "REGULATION_ABB"
    ''' <summary>
    ''' Fallback display texts for the declaration combo; subSetDropdown passes them as the default
    ''' when the language manager has no translation for the C_DROP_VALUE_KEY keys.
    ''' </summary>
    Private Const C_DROP_DISPLAY_1 As String = "1.本製品は管理対象基準に掲載される管理対象物質を含有します"
    Private Const C_DROP_DISPLAY_0 As String = "0.本製品は管理対象基準に掲載される管理対象物質を含有しません"
    ''' <summary>
    ''' Combo values: "1" goes with the text saying the product contains listed controlled
    ''' substances, "0" with the text saying it does not. funcblnErrorCheck compares the selected
    ''' value against these exact strings.
    ''' </summary>
    Private Const C_DROP_VALUE_1 As String = "1"
    Private Const C_DROP_VALUE_0 As String = "0"
    Private Const C_DROP_VALUE_KEY_1 As String = "pul_DeclarationSubstanceM_1"
    Private Const C_DROP_VALUE_KEY_0 As String = "pul_DeclarationSubstanceM_0"
    ''' <summary>
    ''' Format of the decision time stamp; the quoted separators keep "-" and ":" fixed whatever
    ''' date and time separators the current culture uses.
    ''' </summary>
    Private Const C_DATE_TIME_FORMAT As String = "yyyy'-'MM'-'dd HH':'mm"
    ''' <summary>
    ''' Compared with the upper-cased checkbox cell text: a checked cell converts to "True" through
    ''' CStr, which UCase turns into "TRUE".
    ''' </summary>
    Private Const C_TRUE As String = "TRUE"
    Private Const C_ASC As String = " ▲"
    Private Const C_DEC As String = " ▼"
    ''' <summary>
    ''' Integer column added to the bound table at load, after the XML has been read. Every save
    ''' copies the table and removes this column from the copy first, so the copy's rows line up
    ''' with the typed schema again.
    ''' </summary>
    Private Const C_INT_SORT As String = "含有率Sort"

    ''' <summary>
    ''' Version text appended to the window title and passed on to the substance selection dialog.
    ''' </summary>
    Private _strVer As String = String.Empty
    ''' <summary>
    ''' Setter、Getter　Ver
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_strVer() As String
        Get
            Return _strVer
        End Get
        Set(ByVal Value As String)
            _strVer = Value
        End Set
    End Property
    ''' <summary>
    ''' Path of the XML file the rows are loaded from at start-up and written to on every save,
    ''' decision and clear.
    ''' </summary>
    Private _strXMLpath As String = String.Empty
    ''' <summary>
    ''' Setter、Getter　xmlPath
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_strXMLpath() As String
        Get
            Return _strXMLpath
        End Get
        Set(ByVal Value As String)
            _strXMLpath = Value
        End Set
    End Property
    ''' <summary>
    ''' Screen name (the translated lbl_Title2) passed as the screen column of every error message.
    ''' </summary>
    Dim strFormName As String = String.Empty
    ''' <summary>
    ''' Error list window. The error-check button closes and disposes any open one before showing a
    ''' new one; the other buttons simply create another.
    ''' </summary>
    Private aContentsError As C_ContentsError
    Private _strProductNo As String = String.Empty
    ''' <summary>
    ''' Setter、Getter　strProductNo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_strProductNo() As String
        Get
            Return _strProductNo
        End Get
        Set(ByVal Value As String)
            _strProductNo = Value
        End Set
    End Property
    Private _strProductName As String = String.Empty
    ''' <summary>
    ''' Setter、Getter　strProductName
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_strProductName() As String
        Get
            Return _strProductName
        End Get
        Set(ByVal Value As String)
            _strProductName = Value
        End Set
    End Property
    ''' <summary>
    ''' Decision time handed in by the caller and shown in txt_DecisionTime at load. Throughout this
    ''' form an empty text box means "not decided": the back button saves temporarily only in that
    ''' case, and the save button releases a decision when the box is filled.
    ''' </summary>
    Private _strDecisionTime As String = String.Empty
    ''' <summary>
    ''' Setter、Getter　strDecisionTime
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_strDecisionTime() As String
        Get
            Return _strDecisionTime
        End Get
        Set(ByVal Value As String)
            _strDecisionTime = Value
        End Set
    End Property
    ''' <summary>
    ''' When True, load disables every edit control and locks the grid, and the back button skips
    ''' handing results to the owner form.
    ''' </summary>
    Private _blnLockFlg As Boolean = False
    Public Property P_Lockflg() As Boolean
        Get
            Return _blnLockFlg
        End Get
        Set(ByVal Value As Boolean)
            _blnLockFlg = Value
        End Set
    End Property
    ''' <summary>
    ''' Set just before this form closes itself on the way back, so subFormClosing neither asks for
    ''' confirmation nor kills the process.
    ''' </summary>
    Private blnBack As Boolean = False
    ''' <summary>
    ''' 1 when the last check run by a button found problems; subBtnBasicInfoClick reads it right
    ''' after calling subBtnSaveReturnClick to decide whether to stay on this screen.
    ''' </summary>
    Private intErrorState As Int32 = 0
    ''' <summary>
    ''' Starts as "3" (none); load, the buttons and the owner form read and change it through
    ''' P_strInputState.
    ''' </summary>
    Private _strInputState As String = "3"
    Public Property P_strInputState As String
        Get
            Return _strInputState
        End Get
        Set(ByVal value As String)
            _strInputState = value
        End Set
    End Property
    ''' <summary>
    ''' Rows of the declaration combo. subSetDropdown adds the two columns to this field table, so
    ''' running it a second time on the same form would throw on the duplicate column names.
    ''' </summary>
    Dim dtbDropdown As New DataTable
    ''' <summary>
    ''' Declaration combo value ("", "1" or "0") preselected at load and refreshed from the combo on
    ''' every save, decision and clear.
    ''' </summary>
    Private _strDeclarationSubstanceM As String = String.Empty
    Public Property P_strDeclarationSubstanceM As String
        Get
            Return _strDeclarationSubstanceM
        End Get
        Set(ByVal value As String)
            _strDeclarationSubstanceM = value
        End Set
    End Property

    ''' <summary>
    ''' Translated captions swapped onto btn_Decision by subReadonly: the release text while
    ''' decided, the decide text otherwise.
    ''' </summary>
    Private strDecisionRelease As String = String.Empty
    Private strDecision As String = String.Empty

    ''' <summary>
    ''' Header-button click state: MouseDown locks the pressed header cell, stores its position and
    ''' clears blnClickFlg; CellClick (substance header) or MouseUp then unlocks that cell and sets
    ''' the flag again, so MouseUp only unlocks when CellClick has not already done so.
    ''' </summary>
    Private blnClickFlg As Boolean = True
    Private intClickRowIndex As Int32 = 0
    Private intClickColIndex As Int32 = 0

#Region "画面LOAD"
    ''' <summary>
    ''' 画面LOAD処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoad() Handles MyBase.Load
        CommonLog.Loggers.Out().Info("subLoad() start")

        Try
            ' Controls stay disabled for the whole load; the Finally block re-enables them even
            ' when a step throws.
            CommonUtils.P_SubDisable(Me)
            Me.TopMost = False
            Dim strMsg As String = String.Empty
            ' Must run before subSetDropdown, which reads the translated combo texts through the
            ' comLanguage instance created here.
            subSetLanguage()
            txt_ProductNo.Text = P_strProductNo
            txt_ProductName.Text = P_strProductName
            txt_DecisionTime.Text = P_strDecisionTime
            subSetDropdown()
            ' Without an XML path the table starts empty and is padded below; a failed read shows
            ' the returned message, but the load still carries on.
            If Not String.IsNullOrWhiteSpace(_strXMLpath) Then
                If CommonXMLFileDORTELOR.funcblnGetElementInfo(_strXMLpath, DetailDataSet.IngredientInfoDataTable, strMsg) Then
                Else
                    CommonUtils.P_FuncMsgDisp(strMsg)
                End If
            End If

            ' Pads the table to four rows when nothing was loaded or the state is none. The loop
            ' bound is read once: with 0 rows the loop runs 0 to 3 and adds four, with 2 rows it
            ' adds two, and with 4 or more it adds none.
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 0 OrElse String.IsNullOrEmpty(P_strInputState) OrElse _
                 "3".Equals(P_strInputState) Then
                For intRowCount As Integer = DetailDataSet.IngredientInfoDataTable.Rows.Count To 3
                    'データテープル新しい行
                    Dim drNewRow As CommonDataSet.IngredientInfoDataTableRow = Me.funcdrNewDetailRow()
                    '行を追加する
                    DetailDataSet.IngredientInfoDataTable.Rows.Add(drNewRow)
                Next
            End If
            '>>>20200215
            DetailDataSet.IngredientInfoDataTable.Columns.Add(C_INT_SORT, Type.GetType("System.Int32"))
            '<<<<20200215
            'データテーブルの通し番号を設定する
            subPaintNo()
            ' Header row 2 of the nine regulation columns is filled from M_REGULATION before the
            ' sheet is bound to the table.
            subSetDetailTitle()
            ' Columns are mapped by hand below, so automatic headings and column generation are
            ' turned off to keep the designed headers and column order.
            IngredientSpread_Sheet.DataAutoHeadings = False
            IngredientSpread_Sheet.AutoGenerateColumns = False
            IngredientSpread_Sheet.DataSource = DetailDataSet.IngredientInfoDataTable
            IngredientSpread_Sheet.Columns(C_TITLE_SUBS).DataField = "物質群"
            IngredientSpread_Sheet.Columns(C_TITLE_CAS).DataField = "CAS番号"
            IngredientSpread_Sheet.Columns(C_TITLE_MAXCONTENT).DataField = "含有率"
            IngredientSpread_Sheet.Columns(C_TITLE_COMMENT).DataField = "物質コメント"
            IngredientSpread_Sheet.Columns(C_TITLE_SELECT).DataField = "任意報告物質該当"
            IngredientSpread_Sheet.Columns(C_TITLE_LR01).DataField = "LR01"
            IngredientSpread_Sheet.Columns(C_TITLE_LR02).DataField = "LR02"
            IngredientSpread_Sheet.Columns(C_TITLE_LR03).DataField = "LR03"
            IngredientSpread_Sheet.Columns(C_TITLE_LR04).DataField = "LR04"
            IngredientSpread_Sheet.Columns(C_TITLE_LR05).DataField = "LR05"
            IngredientSpread_Sheet.Columns(C_TITLE_LR06).DataField = "LR06"
            IngredientSpread_Sheet.Columns(C_TITLE_LR07).DataField = "LR07"
            IngredientSpread_Sheet.Columns(C_TITLE_IC01).DataField = "IC01"
            IngredientSpread_Sheet.Columns(C_TITLE_IC02).DataField = "IC02"

            ' blnInit True sends every row through the master lookup, so names and regulation
            ' flags loaded from the XML are replaced with the current database values.
            subUpdateSubstance(True)

            ' Empty-row flags are set before the lock and display steps, and before any button can
            ' check or save.
            subSetAllNullFlg()

            ' Order matters: the lock and read-only steps set column locks first, and
            ' subSpreadDisplay then paints the grey colouring that reflects those locks.
            If Me._blnLockFlg Then
                subAllLockExceptReturn()
            End If

            If _strInputState = C_INPUT_DECIDE Then
                subReadonly(True)
            End If

            subSpreadDisplay()

            Me.BringToFront()
            Exit Sub

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subLoad() end")
        End Try
    End Sub
#End Region

#Region "エラーチェック"
    ''' <summary>
    ''' エラーチェック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnErrChkClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ErrChk.Click


        CommonLog.Loggers.Out().Info("subBtnErrChkClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)
            ' Cell colours are reset first so highlights from an earlier check do not stay on
            ' cells that are now valid.
            subRestoreDataGridView()
            ' Empty-row flags are recomputed because edits since the last check may have emptied
            ' or filled rows.
            subSetAllNullFlg()
            ' A fresh error table per run; funcblnErrorCheck adds one row per problem and colours
            ' the cells, and its Boolean result is not needed because the row count gives the same
            ' answer.
            Dim dtError As DataTable = New CommonDataSet.ErrorDataTableDataTable
            funcblnErrorCheck(dtError)
            If dtError.Rows.Count > 0 Then
                intErrorState = 1
                ' Only one error window stays open from this button: the previous one is closed
                ' and disposed before a new one is shown non-modally.
                If Not IsNothing(aContentsError) Then
                    If Not aContentsError.IsDisposed Then
                        aContentsError.Close()
                        aContentsError.Dispose()
                    End If
                End If
                aContentsError = New C_ContentsError
                aContentsError.subSetErrorDt(dtError)
                aContentsError.Show()
            Else
                ' No problems found: the success message is shown and the error state cleared.
                CommonUtils.P_FuncMsgDisp("CI00001")
                intErrorState = 0
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnErrChkClick(Object,EventArgs) end")
        End Try


    End Sub
#End Region

#Region "確定"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnDecisionClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Decision.Click


        CommonLog.Loggers.Out().Info("subBtnDecisionClick(Object,EventArgs) start")
        Try
            CommonUtils.P_SubDisable(Me)

            ' The same button both releases and sets the decision, chosen by the current state.
            If _strInputState = C_INPUT_DECIDE Then
                ' Release path; a reply of 2 to the confirmation cancels. The substance version is
                ' moved to the latest and every row refreshed from the master before the list is
                ' written as temporary.
                If CommonUtils.P_FuncMsgDisp("CW00022", 1) = 2 Then
                    Exit Sub
                End If
                CommonUtils.P_substanceCurVersion = CommonUtils.P_substanceMaxVersion
                subUpdateSubstance()
                subSetAllNullFlg()
                ' Clearing the time is what marks the list as undecided; the back button will then
                ' save it again on the way out.
                txt_DecisionTime.Text = String.Empty
                Dim ingredient As New CommonDataSet.IngredientInfoDataTableDataTable
                ' Copy of the table minus the sort column; each row with an empty NewFlg is copied
                ' into a fresh typed table through ItemArray, which only lines up because the
                ' extra column was removed. ALLNULL rows are left out of the file.
                Dim dtResult As DataTable = DetailDataSet.IngredientInfoDataTable.Copy()
                dtResult.Columns.Remove(C_INT_SORT)
                For intNum As Integer = 0 To dtResult.Rows.Count - 1
                    If String.IsNullOrEmpty(DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).NewFlg) Then
                        ingredient.Rows.Add()
                        ingredient.Rows(ingredient.Rows.Count - 1).ItemArray = DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).ItemArray
                    End If
                Next
                ' The write result is not checked here; the state becomes temporary either way.
                CommonXMLFileDORTELOR.funcblnSetElementInfo(_strXMLpath, ingredient, String.Empty)
                _strInputState = C_INPUT_TEMP
                P_strDeclarationSubstanceM = CStr(pul_DeclarationSubstanceM.SelectedValue)
                ' Editing is re-enabled: columns 0 to 4 unlocked, regulation columns kept locked.
                subReadonly(False)
            Else
                ' Decide path: confirm, move the substance version to the latest, refresh the
                ' rows, then run the full check on clean colours and fresh empty-row flags.
                If CommonUtils.P_FuncMsgDisp("CW00021", 1) = 2 Then
                    Exit Sub
                End If
                CommonUtils.P_substanceCurVersion = CommonUtils.P_substanceMaxVersion
                subUpdateSubstance()
                subRestoreDataGridView()
                subSetAllNullFlg()
                Dim dtError As DataTable = New CommonDataSet.ErrorDataTableDataTable
                funcblnErrorCheck(dtError)
                ' Problems are shown, but only codes whose second character is "E" stop the
                ' decision; a list holding only warning codes such as "CW00021" goes on to the
                ' next confirmation with the error window open.
                If dtError.Rows.Count > 0 Then
                    intErrorState = 1
                    aContentsError = New C_ContentsError
                    aContentsError.subSetErrorDt(dtError)
                    aContentsError.Show()

                    If funcHasError(dtError) Then
                        Exit Sub
                    End If

                End If

                ' Second confirmation before writing; a reply of 2 cancels even though the error
                ' window may already be showing.
                If CommonUtils.P_FuncMsgDisp("CW00011", 1) = 2 Then
                    Exit Sub
                End If
                ' The time is stamped before the write so it can be cleared again if the write
                ' fails, leaving the list undecided.
                txt_DecisionTime.Text = Now.ToString(C_DATE_TIME_FORMAT)
                Dim ingredient As New CommonDataSet.IngredientInfoDataTableDataTable

                Dim dtResult As DataTable = DetailDataSet.IngredientInfoDataTable.Copy()
                dtResult.Columns.Remove(C_INT_SORT)
                For intNum As Integer = 0 To dtResult.Rows.Count - 1
                    If String.IsNullOrEmpty(DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).NewFlg) Then
                        ingredient.Rows.Add()
                        ingredient.Rows(ingredient.Rows.Count - 1).ItemArray = DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).ItemArray
                    End If
                Next
                P_strDeclarationSubstanceM = CStr(pul_DeclarationSubstanceM.SelectedValue)
                Dim strMsg As String = String.Empty
                ' On a failed write the method leaves the state, read-only mode and error state as
                ' they were and shows the returned message.
                If Not CommonXMLFileDORTELOR.funcblnSetElementInfo(_strXMLpath, ingredient, strMsg) Then
                    txt_DecisionTime.Text = String.Empty
                    CommonUtils.P_FuncMsgDisp(strMsg)
                    Exit Sub
                End If
                ' Only after a successful write does the list become decided and the grid
                ' read-only.
                _strInputState = C_INPUT_DECIDE
                subReadonly(True)
                intErrorState = 0
                CommonUtils.P_FuncMsgDisp("CI00004")
            End If
            Exit Sub
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnDecisionClick(Object,EventArgs) end")
        End Try
    End Sub
#End Region

#Region "一時保存"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnSaveReturnClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_SaveReturn.Click


        CommonLog.Loggers.Out().Info("subBtnSaveReturnClick(Object,EventArgs) start")

        Try
            ' Runs from its own button and from subBtnBasicInfoClick; unlike the other buttons it
            ' does not disable the form itself. intErrorState is reset first so the caller sees 1
            ' only when this run's check fails.
            subSetAllNullFlg()
            intErrorState = 0
            ' A filled decision time means the list counts as decided, so saving also drops the
            ' decision after confirmation; a reply of 2 cancels with intErrorState still 0.
            If Not String.IsNullOrWhiteSpace(txt_DecisionTime.Text) Then
                If CommonUtils.P_FuncMsgDisp("CW00014", 1) = 2 Then
                    Exit Sub
                End If
                subRestoreDataGridView()
                subSetAllNullFlg()
                Dim dtError As DataTable = New CommonDataSet.ErrorDataTableDataTable
                ' The temporary check only rejects "@" in comments; any problem shows the error
                ' window and stops without writing anything.
                funcblnTempErrorCheck(dtError)
                If dtError.Rows.Count > 0 Then
                    intErrorState = 1
                    aContentsError = New C_ContentsError
                    aContentsError.subSetErrorDt(dtError)
                    aContentsError.Show()
                    Exit Sub
                End If
                ' The decision time is cleared before writing, so what is saved is a temporary
                ' list.
                txt_DecisionTime.Text = String.Empty
                Dim ingredient As New CommonDataSet.IngredientInfoDataTableDataTable

                Dim dtResult As DataTable = DetailDataSet.IngredientInfoDataTable.Copy()
                dtResult.Columns.Remove(C_INT_SORT)
                For intNum As Integer = 0 To dtResult.Rows.Count - 1
                    If String.IsNullOrEmpty(DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).NewFlg) Then
                        ingredient.Rows.Add()
                        ingredient.Rows(ingredient.Rows.Count - 1).ItemArray = DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).ItemArray
                    End If
                Next
                ' Same copy pattern as the decision: non-empty rows only, sort column removed; the
                ' write result is not checked.
                CommonXMLFileDORTELOR.funcblnSetElementInfo(_strXMLpath, ingredient, String.Empty)
                _strInputState = C_INPUT_TEMP
                P_strDeclarationSubstanceM = CStr(pul_DeclarationSubstanceM.SelectedValue)
            Else
                ' Undecided path: the same check and write, without a confirmation.
                subRestoreDataGridView()
                subSetAllNullFlg()
                Dim dtError As DataTable = New CommonDataSet.ErrorDataTableDataTable
                funcblnTempErrorCheck(dtError)
                If dtError.Rows.Count > 0 Then
                    intErrorState = 1
                    aContentsError = New C_ContentsError
                    aContentsError.subSetErrorDt(dtError)
                    aContentsError.Show()
                    Exit Sub
                End If
                Dim ingredient As New CommonDataSet.IngredientInfoDataTableDataTable

                Dim dtResult As DataTable = DetailDataSet.IngredientInfoDataTable.Copy()
                dtResult.Columns.Remove(C_INT_SORT)
                For intNum As Integer = 0 To dtResult.Rows.Count - 1
                    If String.IsNullOrEmpty(DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).NewFlg) Then
                        ingredient.Rows.Add()
                        ingredient.Rows(ingredient.Rows.Count - 1).ItemArray = DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).ItemArray
                    End If
                Next
                CommonXMLFileDORTELOR.funcblnSetElementInfo(_strXMLpath, ingredient, String.Empty)
                ' The state becomes temporary only when at least one non-empty row was written;
                ' with every row empty the current state, such as "3", is kept.
                If Not ingredient.Count <= 0 Then
                    _strInputState = C_INPUT_TEMP
                End If
                P_strDeclarationSubstanceM = CStr(pul_DeclarationSubstanceM.SelectedValue)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonLog.Loggers.Out().Info("subBtnSaveReturnClick(Object,EventArgs) end")
        End Try


    End Sub
#End Region

#Region "基本情報画面に遷移"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnBasicInfoClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_BasicInfo.Click

        CommonLog.Loggers.Out().Info("subBtnBasicInfoClick(Object,EventArgs) start")
        Try
            CommonUtils.P_SubDisable(Me)

            ' An undecided list is saved temporarily first; if that save's check failed, the user
            ' stays here with the error window open.
            If String.IsNullOrWhiteSpace(txt_DecisionTime.Text) Then
                subBtnSaveReturnClick(sender, e)
                If intErrorState = 1 Then
                    Exit Sub
                End If
            End If

            ' The notice appears only while the list is not decided and the user has not
            ' suppressed it earlier.
            subDispMsgDialog()
            ' Set before Me.Close so subFormClosing lets this close through without asking and
            ' without ending the process.
            blnBack = True
            Dim strInputState As String = String.Empty
            ' This local holds the declaration combo value, not the input state; the owner
            ' receives input state, decision time and declaration value in that order.
            strInputState = P_strDeclarationSubstanceM

            '>>>20200219
            If Not _blnLockFlg Then
                ' Skipped for a locked form, so the owner's values stay as they were.
                DirectCast(Me.Owner, C_BasicInfo).subSetIngredientInfo(_strInputState, txt_DecisionTime.Text, strInputState)
            End If
            '<<<<20200219

            setFromSize()
            ' サイズと位置を標準化する。
            DirectCast(Me.Owner, C_BasicInfo).Height = CommonUtils.P_intHeigth
            ' Together with the height above, the owner takes the size setFromSize stored, so both
            ' screens share one window size and the owner is centred.
            DirectCast(Me.Owner, C_BasicInfo).Width = CommonUtils.P_intWidth
            DirectCast(Me.Owner, C_BasicInfo).StartPosition = FormStartPosition.CenterScreen
            DirectCast(Me.Owner, C_BasicInfo).Show()
            DirectCast(Me.Owner, C_BasicInfo).Refresh()

            ' The window state is mirrored, so a maximized screen returns to a maximized owner.
            If Me.WindowState = FormWindowState.Maximized Then
                DirectCast(Me.Owner, C_BasicInfo).WindowState = FormWindowState.Maximized
            Else
                DirectCast(Me.Owner, C_BasicInfo).WindowState = FormWindowState.Normal
            End If

            ' Close runs subFormClosing, which does nothing because blnBack is set; the form is
            ' then disposed.
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnBasicInfoClick(Object,EventArgs) end")
        End Try
    End Sub
#End Region

#Region "全クリア"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnAllClearClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_AllClear.Click


        CommonLog.Loggers.Out().Info("subBtnAllClearClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            ' A reply of 2 cancels the clear.
            If CommonUtils.P_FuncMsgDisp("CW10003", 1) = 2 Then
                Exit Sub
            End If

            '2017/02/22 >>>
            ' IngredientInfoDataTableのレコードを全て削除する
            DetailDataSet.IngredientInfoDataTable.Rows.Clear()

            ' Cell types and widths are applied again after the rows are removed.
            Me.subSetWidth()

            ' Rows.Clear has just emptied the table, so four blank rows are always added and the
            ' grid is never left empty.
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 0 Then
                For intRowCount As Integer = 0 To 3
                    Dim drNewRow As CommonDataSet.IngredientInfoDataTableRow = Me.funcdrNewDetailRow()
                    DetailDataSet.IngredientInfoDataTable.Rows.Add(drNewRow)
                Next
            End If

            subPaintNo()
            '2017/02/22 <<<

            Dim ingredient As New CommonDataSet.IngredientInfoDataTableDataTable
            ' Builds the same filtered copy as the saves do.
            Dim dtResult As DataTable = DetailDataSet.IngredientInfoDataTable.Copy()
            dtResult.Columns.Remove(C_INT_SORT)
            For intNum As Integer = 0 To dtResult.Rows.Count - 1
                If String.IsNullOrEmpty(DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).NewFlg) Then
                    ingredient.Rows.Add()
                    ingredient.Rows(ingredient.Rows.Count - 1).ItemArray = DirectCast(dtResult, CommonDataSet.IngredientInfoDataTableDataTable).Item(intNum).ItemArray
                End If
            Next
            ' The XML file is written with Nothing as the table; the state is then reset to none
            ' and the decision time cleared.
            CommonXMLFileDORTELOR.funcblnSetElementInfo(_strXMLpath, Nothing, String.Empty)
            _strInputState = C_INPUT_NONE
            txt_DecisionTime.Clear()
            ' Substance version moved to the latest, as the decide and update paths also do.
            CommonUtils.P_substanceCurVersion = CommonUtils.P_substanceMaxVersion
            P_strDeclarationSubstanceM = CStr(pul_DeclarationSubstanceM.SelectedValue)
            CommonUtils.P_FuncMsgDisp("CI00005")

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnAllClearClick(Object,EventArgs) end")
        End Try

    End Sub
#End Region

#Region "物質情報更新有効化ボタン"
    ''' <summary>
    ''' Refreshes every row's substance name and regulation flags from the master after moving the
    ''' current substance version to the latest; a reply of 2 to the confirmation cancels. Rows
    ''' without a CAS number only lose their flags.
    ''' </summary>
    Private Sub subBtnUpdateSubstanceClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_UpdateSubstance.Click


        CommonLog.Loggers.Out().Info("subBtnUpdateSubstanceClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            If CommonUtils.P_FuncMsgDisp("CW00021", 1) = 2 Then
                Exit Sub
            End If
            CommonUtils.P_substanceCurVersion = CommonUtils.P_substanceMaxVersion
            subUpdateSubstance()
            CommonUtils.P_FuncMsgDisp("CI00006")

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnUpdateSubstanceClick(Object,EventArgs) end")
        End Try

    End Sub
#End Region

#Region "削除"
    Private Sub subBtnDeleteClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Delete.Click

        CommonLog.Loggers.Out().Info("subBtnDeleteClick(Object,EventArgs) start")
        Try
            CommonUtils.P_SubDisable(Me)

            If CommonUtils.P_FuncMsgDisp("CW00020", 1) = 2 Then
                Exit Sub
            End If
            ' With a single row the row is blanked field by field instead of removed, so the table
            ' keeps at least one row; its RowNo of 0 becomes 1 again in subPaintNo below.
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 1 Then
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).階層名称 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).階層員数 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).部品名称 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).部品員数 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質用途 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質分類記号 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質名称 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質質量 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質単位 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質公的規格 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).材質コメント = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).物質群 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).CAS番号 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).含有率 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).物質コメント = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).任意報告物質該当 = False
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR01 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR02 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR03 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR04 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR05 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR06 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).LR07 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).IC01 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).IC02 = String.Empty
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow).RowNo = 0
            Else
                ' Removes the table row at the sheet's active row index, which relies on the sheet
                ' showing the table rows in table order.
                DetailDataSet.IngredientInfoDataTable.Rows.RemoveAt(IngredientSpread_Sheet.ActiveRowIndex)
            End If
            ' Renumbers the remaining rows 1 to n.
            subPaintNo()
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnDeleteClick(Object,EventArgs) end")
        End Try
    End Sub
#End Region

#Region "画面閉じる"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        CommonLog.Loggers.Out().Info("subFormClosing(Object,FormClosingEventArgs) start")
        Try
            ' Any close not started by the back button asks for confirmation first; a reply of 2
            ' cancels the close.
            If Not blnBack Then
                If CommonUtils.P_FuncMsgDisp("CW00013", 1).Equals(2) Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' The owner runs its own closing work, then the current process is killed, ending
                ' the application at once instead of returning to the owner.
                DirectCast(Me.Owner, C_BasicInfo).subBasicClosing()
                Dim strFormID As Integer
                strFormID = Process.GetCurrentProcess.Id
                Process.GetProcessById(strFormID).Kill()
                e.Cancel = False
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonLog.Loggers.Out().Info("subFormClosing(Object,FormClosingEventArgs) end")
        End Try
    End Sub
#End Region

#Region "セル入り時の入力モード変更"
    Private Sub BasicSpread_EnterCell(ByVal sender As Object, ByVal e As EnterCellEventArgs) _
    Handles IngredientSpread.EnterCell

        Try
            CommonLog.Loggers.Out().Info(
                "BasicSpread_EnterCell(Object,KeyPressEventArgs) start")
            ' The IME mode is set on entering each cell: hiragana only in the comment column, off
            ' in every other column.
            Select Case e.Column
                Case C_TITLE_SUBS, C_TITLE_CAS, C_TITLE_MAXCONTENT, C_TITLE_SELECT
                    IngredientSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
                Case C_TITLE_COMMENT
                    IngredientSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Hiragana
                Case Else
                    IngredientSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
            End Select

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonLog.Loggers.Out().Info("BasicSpread_EnterCell(Object,KeyPressEventArgs) end")

        End Try

    End Sub
#End Region

#Region "セルクリック"
    Private Sub IngredientSpread_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles IngredientSpread.CellClick

        CommonLog.Loggers.Out().Info("IngredientSpread_CellClick(System.Object, System.EventArgs) start")
        Try
            ' Nothing to do on an empty sheet.
            If IngredientSpread_Sheet.RowCount = 0 Then
                Return
            End If

            ' Only header clicks are handled: header row 2 of the substance and CAS columns act as
            ' buttons, and header row 1 of the select column holds a select-all checkbox.
            If e.ColumnHeader Then
                ' CAS header: inserts a blank row just below the active row unless the list is
                ' decided; the new row starts with RowNo 0.
                If e.Column = C_TITLE_CAS AndAlso e.Row = 2 Then
                    If Not _strInputState = C_INPUT_DECIDE Then
                        '2016-12-09 追加　Start
                        Dim detailRow As CommonDataSet.IngredientInfoDataTableRow

                        detailRow = funcdrNewDetailRow()
                        DetailDataSet.IngredientInfoDataTable.Rows.InsertAt(detailRow, IngredientSpread_Sheet.ActiveRowIndex + 1)

                        '2016-12-09 追加　End
                    End If
                End If

                ' Substance header: opens the substance selection dialog for the active row, but
                ' only while the active cell is in the substance or CAS column; otherwise CE00047
                ' is shown.
                If e.Column = C_TITLE_SUBS AndAlso e.Row = 2 Then
                    If Not _strInputState = C_INPUT_DECIDE Then
                        If IngredientSpread_Sheet.ActiveColumnIndex <> C_TITLE_CAS AndAlso IngredientSpread_Sheet.ActiveColumnIndex <> C_TITLE_SUBS Then
                            CommonUtils.P_FuncMsgDisp("CE00047")
                            ' Removes the lock placed by MouseDown and marks it done so MouseUp
                            ' does not repeat it.
                            IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                            blnClickFlg = True
                            Exit Sub
                        End If
                        ' The dialog receives the version, the active row's CAS text and the row
                        ' index; subSetSubstanceFromIMG is the public method here that writes a
                        ' chosen master row into the active row.
                        Dim strCAS As String = CStr(IngredientSpread_Sheet.Cells(IngredientSpread_Sheet.ActiveRowIndex, C_TITLE_CAS).Value)
                        Dim cSubstanceGSelect As New C_SubstanceGSelect(_strVer, strCAS, IngredientSpread_Sheet.ActiveRowIndex)
                        cSubstanceGSelect.Owner = Me
                        cSubstanceGSelect.ShowDialog()
                        cSubstanceGSelect.Dispose()
                        IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                        blnClickFlg = True
                    End If
                End If

                '>>>20200215
                '将レギュレーション全選択
                If e.Column = C_TITLE_SELECT AndAlso e.Row = 1 Then
                    If Not _strInputState = C_INPUT_DECIDE Then

                        ' Empty-row flags must be current because flagged rows are left out of the
                        ' select-all below.
                        subSetAllNullFlg()

                        ' Rowクリックすると「CheckBox」をtrueに変更する
                        If Not String.IsNullOrEmpty(CStr(IngredientSpread.ActiveSheet.ColumnHeader.Cells(1, C_TITLE_SELECT).Value)) AndAlso _
                          CBool(IngredientSpread.ActiveSheet.ColumnHeader.Cells(1, C_TITLE_SELECT).Value) Then
                            ' CheckBoxをtrueの場合
                            Dim data As Integer

                            ' Header checkbox currently checked, so this click clears: every row's
                            ' checkbox in column 4 (C_TITLE_SELECT) is unchecked and the header
                            ' box set to False.
                            IngredientSpread.SuspendLayout()

                            For data = 0 To (DetailDataSet.IngredientInfoDataTable.Rows.Count - 1)
                                If CBool(IngredientSpread.ActiveSheet.Cells(data, 4).Value) Then
                                    IngredientSpread.ActiveSheet.Cells(data, 4).Value = False
                                End If
                            Next
                            Me.IngredientSpread.ResumeLayout(True)
                            IngredientSpread.ActiveSheet.ColumnHeader.Cells(1, 4).Value = False
                            ' AcceptChanges marks every row unchanged after the bulk edit.
                            DetailDataSet.IngredientInfoDataTable.AcceptChanges()
                        Else
                            ' Selecting all needs confirmation (2 cancels). Only rows that are not
                            ' empty, not yet checked and carry no regulation flag are checked,
                            ' because funcblnErrorCheck rejects a checked box on a flagged row
                            ' (CE00165). Example: three rows where only row 2 has LR01 set gives
                            ' checks on rows 1 and 3.
                            If CommonUtils.P_FuncMsgDisp("CW00029", 1) = 2 Then
                                Exit Sub
                            End If

                            Dim data As Integer

                            IngredientSpread.SuspendLayout()
                            For data = 0 To (DetailDataSet.IngredientInfoDataTable.Rows.Count - 1)
                                Dim dtrDetail As CommonDataSet.IngredientInfoDataTableRow = _
                                        DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(data), CommonDataSet.IngredientInfoDataTableRow)
                                If C_ALLNULL.Equals(dtrDetail.NewFlg) Then
                                    Continue For
                                Else
                                    If Not CBool(IngredientSpread.ActiveSheet.Cells(data, 4).Value) Then
                                        If funcintREGULATIONCount(data) <= 0 Then
                                            IngredientSpread.ActiveSheet.Cells(data, 4).Value = True
                                        End If
                                    End If
                                End If
                            Next
                            Me.IngredientSpread.ResumeLayout(True)
                            IngredientSpread.ActiveSheet.ColumnHeader.Cells(1, 4).Value = True
                            DetailDataSet.IngredientInfoDataTable.AcceptChanges()
                        End If
                    End If
                End If
                '<<<<20200215
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonLog.Loggers.Out().Info("IngredientSpread_CellClick(System.Object, System.EventArgs) end")
        End Try
    End Sub
#End Region

#Region "エディターOpen"
    Private Sub IngredientSpread_SubEditorOpening(ByVal sender As Object, ByVal e As SubEditorOpeningEventArgs) Handles IngredientSpread.SubEditorOpening


        CommonLog.Loggers.Out().Info("IngredientSpread_SubEditorOpening(System.Object, System.EventArgs) start")

        Try
            ' Every sub-editor request from the grid is cancelled, so no popup editor opens for
            ' any cell type.
            e.Cancel = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("CE00159")
            Exit Sub
        Finally
            CommonLog.Loggers.Out().Info("IngredientSpread_SubEditorOpening(System.Object, System.EventArgs) end") 'log4net
        End Try
    End Sub
#End Region

#Region "セルクリア"
    Private Sub IngredientSpread_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles IngredientSpread.KeyDown
        ' Delete clears values only (data-only clear keeps cell formatting) instead of the grid's
        ' default handling; e.Handled stops further processing of the key.
        If e.KeyCode = Keys.Delete Then
            Dim selCount As Integer = Me.IngredientSpread_Sheet.SelectionCount
            If selCount > 0 Then
                For indexSelection As Integer = 0 To (IngredientSpread_Sheet.SelectionCount - 1)
                    Dim range As FarPoint.Win.Spread.Model.CellRange = IngredientSpread_Sheet.GetSelections()(indexSelection)
                    ' ロックされているか、チェックボックス列選択時は処理しない
                    If Not IngredientSpread_Sheet.Columns(range.Column).Locked Then
                        ' A range whose first column is locked is skipped. If any column of a
                        ' range is locked or is the checkbox column, that range and every later
                        ' range are left uncleared; e.g. a selection over columns 2 to 5 includes
                        ' column 4, so it and all following selections are not cleared.
                        Dim flg As Boolean = False
                        For cellcount As Integer = range.Column To range.Column + range.ColumnCount - 1
                            If IngredientSpread_Sheet.Columns(cellcount).Locked OrElse cellcount = C_TITLE_SELECT Then
                                flg = True
                                Exit For
                            End If
                        Next
                        If flg Then
                            Exit For
                        Else
                            IngredientSpread_Sheet.ClearRange(range.Row, range.Column, _
                                              range.RowCount, range.ColumnCount, True)
                        End If
                    End If
                Next
            Else
                ' Without a selection only the active cell is cleared, with no lock or column
                ' test.
                IngredientSpread_Sheet.ClearRange(IngredientSpread_Sheet.ActiveRowIndex, IngredientSpread_Sheet.ActiveColumnIndex, 1, 1, True)
            End If
            e.Handled = True
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            ' Ctrl+F opens a modal search dialog over this grid.
            Dim cSpreadSearch As New C_SpreadSearch(IngredientSpread, "")
            cSpreadSearch.ShowDialog()
            cSpreadSearch.Dispose()
        End If
    End Sub
#End Region

#Region "マウスクリック"
    Private Sub IngredientSpread_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IngredientSpread.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            Dim hti As HitTestInformation = Me.IngredientSpread.HitTest(e.X, e.Y)

            ' On a left press over header row 2 of the substance or CAS column while not decided,
            ' that header cell is locked and remembered until CellClick or MouseUp unlocks it;
            ' presses on any other header cell leave it alone.
            If Not hti.HeaderInfo Is Nothing AndAlso hti.Type = HitTestType.ColumnHeader Then
                If hti.HeaderInfo.Column = C_TITLE_SUBS AndAlso hti.HeaderInfo.Row = 2 AndAlso _
                        Not _strInputState = C_INPUT_DECIDE Then
                ElseIf hti.HeaderInfo.Column = C_TITLE_CAS AndAlso hti.HeaderInfo.Row = 2 AndAlso _
                        Not _strInputState = C_INPUT_DECIDE Then
                Else
                    Exit Sub
                End If
                intClickRowIndex = hti.HeaderInfo.Row
                intClickColIndex = hti.HeaderInfo.Column
                IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = True
                blnClickFlg = False

            End If
        End If

    End Sub

    Private Sub IngredientSpread_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles IngredientSpread.MouseUp
        ' Unlocks the remembered header cell when CellClick has not already done so.
        If Not blnClickFlg Then
            IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
            blnClickFlg = True
        End If
    End Sub
#End Region

#Region "言語設定"
    Sub subSetLanguage()
        CommonLog.Loggers.Out().Info("subSetLanguage() start")
        Try

            ' Control texts are translated first, then the title and button captions are built,
            ' then the shared font settings are applied.
            comLanguage = New Common.CommonLanguageManager
            comLanguage.subTranslateForm(Me)

            subSetOthersLan()
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out().Info("subSetOthersLan() start")
        Try

            Dim strTitle1 As String = comLanguage.funcstrTranslatestr(Name, "lbl_Title1", "")
            Dim strTitle2 As String = comLanguage.funcstrTranslatestr(Name, "lbl_Title2", "")
            Dim strTitle3 As String = comLanguage.funcstrTranslatestr(Name, "lbl_Title3", "")

            ' The title joins three translated parts with fixed runs of spaces (49 and 42 for
            ' Japanese and Chinese, 38 and 30 for English) and appends the version; any other
            ' language name leaves the title unchanged.
            If CommonUtils.P_strLanName.Equals("Japanese") Then
                Text = strTitle1 & Space(49) & strTitle2 & Space(42) & strTitle3 & _strVer
            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                Text = strTitle1 & Space(38) & strTitle2 & Space(30) & strTitle3 & _strVer
            ElseIf CommonUtils.P_strLanName.Equals("Chinese") Then
                Text = strTitle1 & Space(49) & strTitle2 & Space(42) & strTitle3 & _strVer
            End If
            ' Kept for error messages, where it is passed as the screen name.
            strFormName = strTitle2

            ' Both decision-button captions are read once here so subReadonly can swap them
            ' without translating again.
            strDecisionRelease = comLanguage.funcstrTranslatestr(Name, "btn_DecisionToRelease", "")
            strDecision = comLanguage.funcstrTranslatestr(Name, "btn_Decision", "")


        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetOthersLan() end")
        End Try
    End Sub

#End Region

#Region "全ボタンだけが有効である"
    Private Sub subAllLockExceptReturn()
        CommonLog.Loggers.Out().Info("subAllLockExceptReturn() start")
        Try

            ' Used for a locked form: every edit button, the text boxes and the combo are
            ' disabled, and every column plus both header buttons are locked; btn_BasicInfo is not
            ' disabled here. Nothing in this class enables these controls again except
            ' subReadonly(False), which is reached only through the disabled decision button.
            btn_ErrChk.Enabled = False
            btn_Decision.Enabled = False
            btn_SaveReturn.Enabled = False
            txt_ProductNo.Enabled = False
            txt_DecisionTime.Enabled = False
            txt_ProductName.Enabled = False
            pul_DeclarationSubstanceM.Enabled = False
            btn_AllClear.Enabled = False
            btn_UpdateSubstance.Enabled = False
            btn_Delete.Enabled = False
            For iIndex As Integer = 0 To IngredientSpread_Sheet.ColumnCount - 1
                IngredientSpread_Sheet.Columns(iIndex).Locked = True
            Next
            ' Header row 2 of the substance and CAS columns are the selection and row-insert
            ' buttons.
            IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_SUBS).Locked = True
            IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_CAS).Locked = True
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subAllLockExceptReturn() end")
        End Try
    End Sub

#End Region

#Region "行番号再採番"
    Private Sub subPaintNo()
        CommonLog.Loggers.Out().Info("subPaintNo() start")
        Try
            ' RowNo becomes the 1-based position in the table; called after loading, deleting and
            ' clearing.
            For intIndex As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intIndex), _
                CommonDataSet.IngredientInfoDataTableRow).RowNo = intIndex + 1
            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subPaintNo() end")
        End Try
    End Sub
#End Region

#Region "新規成分行作成"
    Private Function funcdrNewDetailRow() As CommonDataSet.IngredientInfoDataTableRow
        CommonLog.Loggers.Out().Info("funcdrNewDetailRow() start")
        Try
            ' Creates a detached row with empty substance and regulation fields and RowNo 0;
            ' callers add it to the table and then renumber. Fields not set here keep the table's
            ' defaults.
            Dim drNewRow As CommonDataSet.IngredientInfoDataTableRow = _
                DetailDataSet.IngredientInfoDataTable.NewIngredientInfoDataTableRow()
            With drNewRow
                .RowNo = 0
                .物質群 = String.Empty
                .CAS番号 = String.Empty
                .含有率 = String.Empty
                .物質コメント = String.Empty
                .LR01 = String.Empty
                .LR02 = String.Empty
                .LR03 = String.Empty
                .LR04 = String.Empty
                .LR05 = String.Empty
                .LR06 = String.Empty
                .LR07 = String.Empty
                .IC01 = String.Empty
                .IC02 = String.Empty
            End With
            Return drNewRow
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcdrNewDetailRow() end")
        End Try
    End Function
#End Region

#Region "スプレッドカラー初期化"
    Private Sub subRestoreDataGridView()
        CommonLog.Loggers.Out().Info("subRestoreDataGridView() start")
        Try
            ' Removes error highlighting by copying each column's background (grey or white, as
            ' set by setLockColor) back to its cells and resetting the combo to the window colour.
            pul_DeclarationSubstanceM.BackColor = System.Drawing.SystemColors.Window

            For introw As Integer = 0 To IngredientSpread_Sheet.RowCount - 1
                For intCol As Integer = 0 To IngredientSpread_Sheet.ColumnCount - 1
                    IngredientSpread_Sheet.Cells(introw, intCol).BackColor = IngredientSpread_Sheet.Columns(intCol).BackColor
                Next
            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subRestoreDataGridView(pintIndex) end")
        End Try
    End Sub
#End Region

#Region "エラーチェック処理(エラーメッセージ表示時)"
    ''' <summary>
    ''' Full check used by the error-check and decide buttons. Each problem adds a row to pdtError
    ''' through P_SubSetMsg (code, screen name, row number or "-", header text) and colours the
    ''' cell; the result is True only when pdtError has no rows. ALLNULL rows are skipped, and the
    ''' sheet row index is used directly as the table row index.
    ''' </summary>
    Private Function funcblnErrorCheck(ByRef pdtError As DataTable) As Boolean
        CommonLog.Loggers.Out().Info("funcblnErrorCheck(DataTable) start")

        Dim strContent As String = String.Empty

        ' blnChkStatus stays True only while every non-empty row has no regulation flag and a
        ' checked optional-report box; blnCheckflg records whether any non-empty row exists. Both
        ' feed the final declaration check.
        Dim blnChkStatus As Boolean = True
        Dim strHeaderT As String = String.Empty
        Dim blnCheckflg As Boolean = False
        Try

            'Check  - 物質が宣言対象物質含まられているかチェックする
            If Not CommonUtils.P_FuncNullChk(CStr(pul_DeclarationSubstanceM.SelectedValue)) Then
                ' The declaration combo must hold a value; its blank first entry fails this test
                ' and is reported with "-" as the row.
                strHeaderT = String.Empty
                strHeaderT = lbl_DeclarationSubstanceM.Text
                CommonUtils.P_SubSetMsg("CE00129", strFormName, "-", strHeaderT, pdtError)
                pul_DeclarationSubstanceM.BackColor = Color.Yellow
            End If

            For intRow As Integer = 0 To IngredientSpread_Sheet.RowCount - 1

                Dim dtrDetail As CommonDataSet.IngredientInfoDataTableRow = _
                        DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intRow), _
                                   CommonDataSet.IngredientInfoDataTableRow)
                ' Empty rows are neither checked nor counted in blnCheckflg.
                If C_ALLNULL.Equals(dtrDetail.NewFlg) Then
                    Continue For
                End If

                blnCheckflg = True
                'Check  - 「8物質名」未入力チェック
                strContent = String.Empty
                ' Substance name: required, at most 2048 half-width characters and half-width
                ' only; the last two tests run only when a value is present, so an empty name
                ' yields just one message.
                strContent = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_SUBS).Value)

                If Not CommonUtils.P_FuncNullChk(strContent) Then
                    strHeaderT = String.Empty
                    ' Header row 0 holds the substance and select column titles; row 1 holds the
                    ' CAS, content and comment titles.
                    strHeaderT = funcstrGetHeaderCellText(0, C_TITLE_SUBS)
                    CommonUtils.P_SubSetMsg("CE00186", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                    CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_SUBS, False)
                End If

                'Check  - 「8物質名」半角2048文字チェック
                If CommonUtils.P_FuncNullChk(strContent) AndAlso Not CommonUtils.P_FuncTrussNumChk(strContent, 2048) Then
                    strHeaderT = String.Empty
                    strHeaderT = funcstrGetHeaderCellText(0, C_TITLE_SUBS)
                    CommonUtils.P_SubSetMsg("CE00126", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                    CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_SUBS, False)
                End If

                'Check  - 「8物質名」半角入力チェック
                If CommonUtils.P_FuncNullChk(strContent) AndAlso Not CommonUtils.P_FuncCheckAllHalfforSubstance(strContent) Then
                    strHeaderT = String.Empty
                    strHeaderT = funcstrGetHeaderCellText(0, C_TITLE_SUBS)
                    CommonUtils.P_SubSetMsg("CE00196", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                    CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_SUBS, False)
                End If


                strContent = String.Empty
                strContent = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_CAS).Value)
                'Check  - 「9CAS番号」未入力チェック
                If Not CommonUtils.P_FuncNullChk(strContent) Then
                    strHeaderT = String.Empty
                    strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_CAS)
                    CommonUtils.P_SubSetMsg("CE00187", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                    CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_CAS, False)
                End If

                If CommonUtils.P_FuncNullChk(strContent) Then
                    '物質名属性が"0"の場合 9CAS番号"が物質管理マスタ上に存在する物質の場合、エラーとする
                    If "0".Equals(pul_DeclarationSubstanceM.SelectedValue) Then
                        ' With declaration "0" (no controlled substances), a CAS number found in
                        ' the master is itself an error. The whole master table is read again for
                        ' every such row, and single quotes are doubled for the filter, so A'B is
                        ' matched as 'A''B'.
                        Dim strCAS As String = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_CAS).Value)
                        Dim oSQLite As New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)
                        oSQLite.subOpenDB()

                        Dim dtData As New DataTable

                        oSQLite.subExecuteDataTable(C_MSTGET_SQL, Nothing, dtData)
                        oSQLite.subCloseDB()
                        ' Any match, not only the first, triggers CE00200 once for the row.
                        Dim drSelected() As DataRow = dtData.Select("CAS番号 = '" & strCAS.Replace("'", "''") & "'")
                        If drSelected.Length <> 0 Then
                            strHeaderT = String.Empty
                            strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_CAS)
                            CommonUtils.P_SubSetMsg("CE00200", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                            CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_CAS, False)
                        End If

                    End If

                    'Check  - 「9CAS番号」半角128文字チェック
                    If Not CommonUtils.P_FuncTrussNumChk(strContent, 128) Then
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_CAS)
                        CommonUtils.P_SubSetMsg("CE00127", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_CAS, False)
                    End If
                    'Check  - 「9CAS番号」半角入力チェック
                    If Not CommonUtils.P_FuncCheckAllHalf(strContent) Then
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_CAS)
                        CommonUtils.P_SubSetMsg("CE00161", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_CAS, False)
                    End If
                End If

                strContent = String.Empty
                ' Maximum content is required; an empty cell gives CE00188 and skips the number
                ' tests below.
                strContent = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_MAXCONTENT).Value)

                'Check  - 「10最大含有率(%)」未入力チェック
                If Not CommonUtils.P_FuncNullChk(strContent) Then
                    strHeaderT = String.Empty
                    strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_MAXCONTENT)
                    CommonUtils.P_SubSetMsg("CE00188", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                    CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_MAXCONTENT, False)
                End If

                ' Non-numeric text gives CE00044; otherwise zero or a negative value, or failing
                ' P_FuncNumCntChk with 3 and 4, gives CE00045. Example: "0" gives CE00045, while
                ' "abc" gives only CE00044 because the ElseIf keeps CDec from running on text.
                If CommonUtils.P_FuncNullChk(strContent) Then

                    'Check  - 「10最大含有率(%)」数字チェック
                    If Not CommonUtils.P_FunCheckNum(strContent) Then
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_MAXCONTENT)
                        CommonUtils.P_SubSetMsg("CE00044", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_MAXCONTENT, False)

                    ElseIf CDec(strContent) <= 0 OrElse Not CommonUtils.P_FuncNumCntChk(strContent, 3, 4) Then
                        'Check  - 「10最大含有率(%)」範囲内の数字チェック
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_MAXCONTENT)
                        CommonUtils.P_SubSetMsg("CE00045", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_MAXCONTENT, False)

                    End If

                End If

                strContent = String.Empty
                strContent = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_COMMENT).Value)
                ' The comment is optional; length and "@" are checked only when it has a value.
                If CommonUtils.P_FuncNullChk(strContent) Then

                    'Check  - 「11コメント」半角1024文字チェック
                    If Not CommonUtils.P_FuncTrussNumChk(strContent, 1024) Then
                        strHeaderT = String.Empty
                        ' Comment errors name the comment header followed by the substance header
                        ' in brackets.
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_COMMENT) & CommonUtils.P_FuncLeftBrackets() _
                                     & funcstrGetHeaderCellText(0, C_TITLE_SUBS) & CommonUtils.P_FuncRightBrackets()
                        CommonUtils.P_SubSetMsg("CE00128", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_COMMENT, False)

                    End If

                    'Check  - 「11コメント」欄に半角@文字が入力されていた場合のチェック
                    If strContent.Contains(C_CHAR_AT) Then
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_COMMENT) & CommonUtils.P_FuncLeftBrackets() _
                                        & funcstrGetHeaderCellText(0, C_TITLE_SUBS) & CommonUtils.P_FuncRightBrackets()
                        CommonUtils.P_SubSetMsg("CE00162", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_COMMENT, False)

                    End If

                End If

                strContent = String.Empty
                ' A row with no regulation flag must have the optional-report box checked
                ' (CE00164); a row with flags must not (CE00165). Any flagged row, and any row
                ' failing CE00164, sets blnChkStatus to False.
                strContent = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_SELECT).Value)
                ' 規制種別選択しない場合、任意報告を必須とする
                If funcintREGULATIONCount(intRow) <= 0 Then
                    If Not CommonUtils.P_FuncNullChk(strContent) OrElse UCase(strContent) <> C_TRUE Then
                        blnChkStatus = False
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(0, C_TITLE_SELECT)
                        CommonUtils.P_SubSetMsg("CE00164", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_SELECT, False)
                    End If
                Else
                    '  規制種別選択した場合
                    blnChkStatus = False
                    If CommonUtils.P_FuncNullChk(strContent) AndAlso UCase(strContent) = C_TRUE Then
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(0, C_TITLE_SELECT)

                        CommonUtils.P_SubSetMsg("CE00165", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_SELECT, False)
                    End If
                End If
            Next

            ' 20170120 ADD START
            If "1".Equals(pul_DeclarationSubstanceM.SelectedValue) Then
                ' 20170120 ADD END

                'Check  - 「7管理対象物質を含有する場合の追加チェック」
                If blnChkStatus OrElse Not blnCheckflg Then
                    ' Reached for declaration "1" (contains controlled substances) when no
                    ' non-empty row exists or every non-empty row is an unflagged, checked
                    ' optional-report row. Example: two rows, both unflagged and checked, keep
                    ' blnChkStatus True and give CE00198; setting LR01 on one removes it.
                    strHeaderT = String.Empty
                    strHeaderT = lbl_DeclarationSubstanceM.Text

                    CommonUtils.P_SubSetMsg("CE00198", strFormName, "-", strHeaderT, pdtError)

                    pul_DeclarationSubstanceM.BackColor = Color.Yellow
                End If

            End If


            ' The result reflects every row in pdtError, not only the ones added by this call.
            If pdtError.Rows.Count > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcblnErrorCheck(DataTable) end RETURN=" & funcblnErrorCheck.ToString)
        End Try
    End Function
#End Region

#Region "「物質」クリア"
    ''' <summary>
    ''' The nine regulation fields are always cleared; with pblnNm the substance name, content and
    ''' comment are cleared too. The CAS number is never cleared, so a later master refresh can
    ''' still match it.
    ''' </summary>
    Private Sub subClearSubstance(ByVal pintRow As Integer, ByVal pblnNm As Boolean)
        CommonLog.Loggers.Out().Info("subClearSubstance(Integer,Boolean) start")
        Try
            Dim drDetail As CommonDataSet.IngredientInfoDataTableRow = _
            DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(pintRow), _
            CommonDataSet.IngredientInfoDataTableRow)
            If pblnNm Then
                drDetail.物質群 = String.Empty
                drDetail.含有率 = String.Empty
                drDetail.物質コメント = String.Empty
            End If
            drDetail.LR01 = String.Empty
            drDetail.LR02 = String.Empty
            drDetail.LR03 = String.Empty
            drDetail.LR04 = String.Empty
            drDetail.LR05 = String.Empty
            drDetail.LR06 = String.Empty
            drDetail.LR07 = String.Empty
            drDetail.IC01 = String.Empty
            drDetail.IC02 = String.Empty
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subClearSubstance(Integer,Boolean) end")
        End Try
    End Sub
#End Region

#Region "「物質の項目名を設定"
    ''' <summary>
    ''' Copies the master's English name into 物質群, the CAS number, 規制種別_01 to 規制種別_07 into LR01 to
    ''' LR07, and 規制種別_08 and 規制種別_09 into IC01 and IC02; content and comment stay as they were.
    ''' </summary>
    Private Sub subSetSubstance(ByRef pdrResult As CommonDataSet.IngredientInfoDataTableRow, _
                                ByVal pdrMaster As CommonDataSet.MaterialDataTableRow)
        CommonLog.Loggers.Out().Info("subSetSubstance(IngredientInfoDataTableRow,MaterialDataTableRow) start")
        Try
            pdrResult.物質群 = pdrMaster.物質名英
            pdrResult.CAS番号 = pdrMaster.CAS番号
            pdrResult.LR01 = pdrMaster.規制種別_01
            pdrResult.LR02 = pdrMaster.規制種別_02
            pdrResult.LR03 = pdrMaster.規制種別_03
            pdrResult.LR04 = pdrMaster.規制種別_04
            pdrResult.LR05 = pdrMaster.規制種別_05
            pdrResult.LR06 = pdrMaster.規制種別_06
            pdrResult.LR07 = pdrMaster.規制種別_07
            pdrResult.IC01 = pdrMaster.規制種別_08
            pdrResult.IC02 = pdrMaster.規制種別_09

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetSubstance(IngredientInfoDataTableRow,MaterialDataTableRow) end")
        End Try
    End Sub
#End Region

#Region "チェック処理(ヘッダー項目名取得用)"
    ''' <summary>
    ''' Returns the displayed text of a column header cell, used as the item name in error messages.
    ''' </summary>
    Private Function funcstrGetHeaderCellText(ByVal pintRowIndex As Integer, ByVal pintColIndex As Integer) As String
        CommonLog.Loggers.Out().Info("funcstrGetHeaderCellText(Integer,Integer) start")

        Dim strHeaderText As String = String.Empty
        Try
            strHeaderText = IngredientSpread_Sheet.ColumnHeader.Cells(pintRowIndex, pintColIndex).Text
            Return strHeaderText
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcstrGetHeaderCellText(Integer,Integer) end RETURN=" & strHeaderText)
        End Try
    End Function
#End Region

#Region "半角半角小文字入力チェック"
    '2014.06.20 v0.01 ADD START
    ''' <summary>
    ''' 半角@が入力された場合、入力できないチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subDataGridViewCheckEngNum(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Marking "@" handled keeps it out of the cell; the key then goes through
        ' CommonUtils.P_SubCheckEngNum. No Handles clause connects this or the next two filters in
        ' the shown code.
        Try
            If e.KeyChar = C_CHAR_AT Then
                e.Handled = True
            End If
            CommonUtils.P_SubCheckEngNum(e)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region

#Region "半角@キーが入力された場合、入力できないチェック"
    ' >>> 20170209 Add
    ''' <summary>
    ''' 半角@キー場合、入力できないチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subDataGridViewCheckAt(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try
            ' Only "@" is blocked; every other key passes.
            If e.KeyChar = C_CHAR_AT Then
                e.Handled = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "数字入力チェック"
    ''' <summary>
    ''' 数字以外が入力された場合、入力できないチェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subDataGridViewCheckNum(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try

            ' All filtering is done by CommonUtils.P_SubCheckNum on the key event.
            CommonUtils.P_SubCheckNum(e)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region

#Region "規制種別選択の数量を取得します"
    ''' <summary>
    ''' Counts the non-blank regulation fields among LR01 to LR07, IC01 and IC02, giving 0 to 9.
    ''' Example: LR01 and IC02 filled, the rest empty or spaces, gives 2. A count of 0 marks a row
    ''' that must be an optional-report row.
    ''' </summary>
    Private Function funcintREGULATIONCount(ByVal intRow As Integer) As Integer
        CommonLog.Loggers.Out().Info("funcintREGULATIONCount(Integer) start")

        Dim intCount As Integer = 0
        Try
            Dim drIngredient As CommonDataSet.IngredientInfoDataTableRow = _
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intRow), CommonDataSet.IngredientInfoDataTableRow)

            ' 規制種別選択値あるの場合
            If Not IsNothing(drIngredient.LR01) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR01) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.LR02) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR02) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.LR03) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR03) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.LR04) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR04) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.LR05) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR05) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.LR06) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR06) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.LR07) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.LR07) Then
                intCount += 1
            End If
            If Not IsNothing(drIngredient.IC01) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.IC01) Then
                intCount += 1
            End If

            If Not IsNothing(drIngredient.IC02) AndAlso _
                Not String.IsNullOrWhiteSpace(drIngredient.IC02) Then
                intCount += 1
            End If

            Return intCount
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcintREGULATIONCount(Integer) end RETURN=" & intCount.ToString)

        End Try
    End Function
#End Region

#Region "選択ボタンから「物質」を設定する"
    ''' <summary>
    ''' Public entry for the substance selection dialog: writes the chosen master row into the
    ''' sheet's active row (pintRow is not read), clearing only the regulation fields first so
    ''' content and comment are kept.
    ''' </summary>
    Public Sub subSetSubstanceFromIMG(ByVal pintRow As Integer, _
                                      ByVal pdrRow As CommonDataSet.MaterialDataTableRow)

        CommonLog.Loggers.Out().Info("subSetSubstanceFromIMG(Integer,MaterialDataTableRow) start")
        Try
            Dim intRow As Integer = IngredientSpread_Sheet.ActiveRowIndex
            subClearSubstance(intRow, False)
            subSetSubstance(DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intRow), _
                CommonDataSet.IngredientInfoDataTableRow), pdrRow)
        Catch ex As Exception
            Throw ex
        Finally

            CommonLog.Loggers.Out().Info("subSetSubstanceFromIMG(Integer,MaterialDataTableRow) end")
        End Try
    End Sub
#End Region

#Region "ドロップダウンを設定する"
    Private Sub subSetDropdown()

        CommonLog.Loggers.Out().Info("subSetDropdown() start")

        Try

            ' Builds blank, "1" and "0" entries with translated texts, falling back to the
            ' Japanese constants, binds them to the combo and preselects the stored value.
            dtbDropdown.Columns.Add(C_DISPLAYMEMBER)
            dtbDropdown.Columns.Add(C_VALUEMEMBER)
            dtbDropdown.Rows.Add()
            dtbDropdown.Rows(0)(C_DISPLAYMEMBER) = String.Empty
            dtbDropdown.Rows(0)(C_VALUEMEMBER) = String.Empty
            dtbDropdown.Rows.Add()
            dtbDropdown.Rows(1)(C_DISPLAYMEMBER) = comLanguage.funcstrTranslatestr(Name, C_DROP_VALUE_KEY_1, C_DROP_DISPLAY_1)
            dtbDropdown.Rows(1)(C_VALUEMEMBER) = C_DROP_VALUE_1
            dtbDropdown.Rows.Add()
            dtbDropdown.Rows(2)(C_DISPLAYMEMBER) = comLanguage.funcstrTranslatestr(Name, C_DROP_VALUE_KEY_0, C_DROP_DISPLAY_0)
            dtbDropdown.Rows(2)(C_VALUEMEMBER) = C_DROP_VALUE_0

            pul_DeclarationSubstanceM.DataSource = dtbDropdown
            pul_DeclarationSubstanceM.DisplayMember = C_DISPLAYMEMBER
            pul_DeclarationSubstanceM.ValueMember = C_VALUEMEMBER

            ' An empty stored value selects the blank entry, which a full check then reports as
            ' CE00129.
            If String.IsNullOrEmpty(P_strDeclarationSubstanceM) Then
                pul_DeclarationSubstanceM.SelectedValue = String.Empty
            Else
                pul_DeclarationSubstanceM.SelectedValue = P_strDeclarationSubstanceM
            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetDropdown() end")
        End Try
    End Sub
#End Region

#Region "「物質」規制種別設定"
    Private Sub subSetDetailTitle()


        CommonLog.Loggers.Out().Info("subSetDetailTitle() start")


        Try
            Dim drResult As DataRow()
            Dim dtResult As New DataTable
            Dim intReSql As SQLiteDataReader
            ' Reads M_REGULATION once and, for each of the nine configured regulation type IDs,
            ' writes the matching abbreviation into header row 2 of LR01 to LR07, IC01 and IC02.
            ' An ID with no match leaves that header's existing text.
            Dim oSQLite As New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)
            oSQLite.subOpenDB()
            intReSql = Nothing

            Dim dttemp As New DataTable
            oSQLite.subExecuteDataTable(C_REGULATION_SQL, Nothing, dttemp)
            ' Clone plus Merge gives a separate table with the same schema and rows.
            dtResult = dttemp.Clone()
            dtResult.Merge(dttemp, True, MissingSchemaAction.Ignore)

            ' The configured ID is placed inside quotes in the filter expression; only the first
            ' matching row is used.
            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_01 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR01).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_02 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR02).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR03).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR04).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_05 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR05).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_06 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR06).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_07 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_LR07).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_08 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_IC01).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            drResult = dtResult.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_09 & "'")

            If drResult.Count > 0 Then
                IngredientSpread_Sheet.ColumnHeader.Cells(2, C_TITLE_IC02).Text = Convert.ToString(drResult(0)(C_REGULATION_ABB))
            End If

            oSQLite.subCloseDB()


            Exit Sub
        Catch ex As Exception
            Throw ex
        Finally

            CommonLog.Loggers.Out().Info("subSetDetailTitle() end")

        End Try
    End Sub
#End Region

#Region "「物質」更新"
    ''' <summary>
    ''' Reloads all of M_SUBSTANCE into a typed MaterialDataTable (result columns missing from its
    ''' schema are ignored) and, for each row, copies name and regulation flags from the master row
    ''' whose CAS matches exactly. Rows with no match keep their name but lose their flags.
    ''' </summary>
    Private Sub subUpdateSubstance(Optional ByVal blnInit As Boolean = False)
        CommonLog.Loggers.Out().Info("subUpdateSubstance() start")
        Try
            Dim dtMaterial As CommonDataSet.MaterialDataTableRow
            Dim drDetail() As DataRow
            Dim drDetailOne As CommonDataSet.IngredientInfoDataTableRow
            Dim dtMaster As New CommonDataSet.MaterialDataTableDataTable

            'SqliteDBからデータを取得する
            Dim oSQLite As New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)
            oSQLite.subOpenDB()
            Dim reSql As SQLiteDataReader

            reSql = Nothing

            Dim dtData As New DataTable

            oSQLite.subExecuteDataTable(C_MSTGET_SQL, Nothing, dtData)
            oSQLite.subCloseDB()
            dtMaster.Merge(dtData, True, MissingSchemaAction.Ignore)
            For intIndex As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                drDetailOne = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intIndex), _
                                    CommonDataSet.IngredientInfoDataTableRow)

                ' Outside the initial load, rows with a null or empty CAS skip the lookup and only
                ' lose their flags. With blnInit True every row goes through Select; an empty CAS
                ' matches nothing and ends in the same clearing.
                If Not blnInit Then
                    If drDetailOne.IsCAS番号Null OrElse _
                    String.IsNullOrEmpty(drDetailOne.CAS番号) Then
                        subClearSubstance(intIndex, False)
                        Continue For
                    End If
                End If

                ' Quotes are doubled for the filter, and only the first matching master row is
                ' used.
                drDetail = dtMaster.Select("CAS番号 = '" _
                & drDetailOne.CAS番号.Replace("'", "''") & "'")
                If Not drDetail.Length > 0 Then
                    subClearSubstance(intIndex, False)
                Else
                    dtMaterial = DirectCast(drDetail(0), CommonDataSet.MaterialDataTableRow)
                    subClearSubstance(intIndex, False)

                    subSetSubstance(DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intIndex), _
                                                       CommonDataSet.IngredientInfoDataTableRow), dtMaterial)

                End If
            Next

            Exit Sub
        Catch ex As Exception
            Throw ex
        Finally

            CommonLog.Loggers.Out().Info("subUpdateSubstance() end")

        End Try
    End Sub
#End Region

#Region "すべてNull項目がチェック"
    ''' <summary>
    ''' The default -1, or any index outside the table, rechecks every row; e.g. 99 with four rows
    ''' rechecks all four, while 2 rechecks only the third row.
    ''' </summary>
    Private Sub subSetAllNullFlg(Optional ByVal intRow As Integer = enmDataGridCol.C_COL_NO)
        Try
            If intRow = enmDataGridCol.C_COL_NO OrElse _
            intRow < 0 OrElse _
            intRow >= DetailDataSet.IngredientInfoDataTable.Rows.Count Then
                For intIndex As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                    subCheckAllNull(intIndex)
                Next
            Else
                subCheckAllNull(intRow)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub subCheckAllNull(ByVal intRow As Integer)
        Try

            ' A row becomes ALLNULL only when every listed text field, hidden columns and the RoHS
            ' and ELV fields included, is empty and the checkbox is unchecked. One filled field,
            ' even in a hidden column, makes the row count as data that is checked and saved.
            Dim dtResult As CommonDataSet.IngredientInfoDataTableRow = Me.DetailDataSet.IngredientInfoDataTable.Item(intRow)
            If String.IsNullOrEmpty(dtResult.階層名称) AndAlso _
                 String.IsNullOrEmpty(dtResult.階層員数) AndAlso _
                 String.IsNullOrEmpty(dtResult.部品名称) AndAlso _
                 String.IsNullOrEmpty(dtResult.部品員数) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質用途) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質分類記号) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質名称) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質質量) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質単位) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質公的規格) AndAlso _
                 String.IsNullOrEmpty(dtResult.材質コメント) AndAlso _
                 String.IsNullOrEmpty(dtResult.物質群) AndAlso _
                 String.IsNullOrEmpty(dtResult.CAS番号) AndAlso _
                 String.IsNullOrEmpty(dtResult.含有率) AndAlso _
                  String.IsNullOrEmpty(dtResult.物質コメント) AndAlso _
                  Not dtResult.任意報告物質該当 AndAlso _
                 String.IsNullOrEmpty(dtResult.LR01) AndAlso _
                 String.IsNullOrEmpty(dtResult.LR02) AndAlso _
                 String.IsNullOrEmpty(dtResult.LR03) AndAlso _
                 String.IsNullOrEmpty(dtResult.LR04) AndAlso _
                 String.IsNullOrEmpty(dtResult.LR05) AndAlso _
                 String.IsNullOrEmpty(dtResult.LR06) AndAlso _
                 String.IsNullOrEmpty(dtResult.LR07) AndAlso _
                 String.IsNullOrEmpty(dtResult.IC01) AndAlso _
                 String.IsNullOrEmpty(dtResult.IC02) AndAlso _
                 String.IsNullOrEmpty(dtResult.RoHS_Inapplicability) AndAlso _
            String.IsNullOrEmpty(dtResult.ELV_Inapplicability) Then
                dtResult.NewFlg = C_ALLNULL
            Else
                dtResult.NewFlg = String.Empty
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    '>>>20200215
#Region "文字列を数値に変換する"
    Private Function funcintConvertFromStrToInt(ByVal strParam As String) As Integer
        Try
            ' Blank text returns 0; anything CInt cannot convert also returns 0 through the inner
            ' Catch. Examples: "7" gives 7, "x" gives 0, "2.5" gives 2 because CInt rounds halves
            ' to the even number.
            If String.IsNullOrWhiteSpace(strParam) Then
                Return 0
            End If
            Try
                Return CInt(strParam)
            Catch ex As Exception
                Return 0
            End Try
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region
    '<<<<20200215

#Region "エラーチェック処理(一時保存表示時)"
    ''' <summary>
    ''' Check used by temporary saves: only "@" in the comment of non-empty rows (CE00162), with the
    ''' comment header alone as the item name. Other columns may be incomplete.
    ''' </summary>
    Private Function funcblnTempErrorCheck(ByRef pdtError As DataTable) As Boolean
        CommonLog.Loggers.Out().Info("funcblnErrorCheck(DataTable) start")

        Dim drDetail As CommonDataSet.IngredientInfoDataTableRow
        Dim strContent As String = String.Empty
        Dim strHeaderT As String = String.Empty

        Try

            For intRow As Integer = 0 To IngredientSpread_Sheet.RowCount - 1
                drDetail = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intRow), _
                                   CommonDataSet.IngredientInfoDataTableRow)
                If C_ALLNULL.Equals(drDetail.NewFlg) Then
                    Continue For
                End If

                strContent = String.Empty
                strContent = CStr(IngredientSpread_Sheet.Cells(intRow, C_TITLE_COMMENT).Value)
                If CommonUtils.P_FuncNullChk(strContent) Then
                    'Check  - 「コメント」欄に半角@文字が入力されていた場合のチェック
                    If strContent.Contains(C_CHAR_AT) Then
                        strHeaderT = String.Empty
                        strHeaderT = funcstrGetHeaderCellText(1, C_TITLE_COMMENT)
                        CommonUtils.P_SubSetMsg("CE00162", strFormName, (intRow + 1).ToString, strHeaderT, pdtError)
                        CommonUtils.P_SubSetErrorColor(IngredientSpread_Sheet, intRow, C_TITLE_COMMENT, False)
                    End If
                End If

            Next

            ' As in the full check, the result reflects every row in pdtError.
            If pdtError.Rows.Count > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcblnErrorCheck(DataTable) end RETURN=" & funcblnTempErrorCheck.ToString)
        End Try
    End Function
#End Region

#Region "エラー存在確認処理"
    Private Function funcHasError(ByVal dtError As DataTable) As Boolean
        CommonLog.Loggers.Out().Info("funcHasError(String) start")

        ' Column 5 of each error row is read as a message code; a second character of "E" counts
        ' as an error. Example: "CE00129" returns True, "CW00021" does not; an empty table returns
        ' False.
        For Each drError As DataRow In dtError.Rows
            Dim strErrCode As String = CStr(drError.Item(5))
            If strErrCode.Substring(1, 1) = "E" Then
                Return True
            End If
        Next

        CommonLog.Loggers.Out().Info("funcHasError(String) end")
        Return False
    End Function
#End Region

#Region "読み取り専用呼び出し(ベース呼び出し切替)"
    Private Sub subReadonly(ByVal IsReadonly As Boolean)
        CommonLog.Loggers.Out().Info("subReadonly(Boolean) start")
        Try
            ' Read-only: edit buttons and the combo disabled, decision button showing the release
            ' caption, every column locked.
            If IsReadonly Then
                btn_AllClear.Enabled = False
                btn_Decision.Text = strDecisionRelease
                btn_Delete.Enabled = False
                btn_ErrChk.Enabled = False
                btn_UpdateSubstance.Enabled = False
                btn_SaveReturn.Enabled = False
                pul_DeclarationSubstanceM.Enabled = False

                For i As Integer = 0 To IngredientSpread_Sheet.ColumnCount - 1
                    IngredientSpread_Sheet.Columns(i).Locked = True
                Next

                ' Locks the header buttons of columns 0 and 1 (substance selection and row
                ' insert); CellClick also checks the state before acting on them.
                IngredientSpread_Sheet.ColumnHeader.Cells(2, 0).Locked = True
                IngredientSpread_Sheet.ColumnHeader.Cells(2, 1).Locked = True
            Else
                btn_AllClear.Enabled = True
                btn_Decision.Text = strDecision
                btn_Delete.Enabled = True
                btn_ErrChk.Enabled = True
                btn_UpdateSubstance.Enabled = True
                btn_SaveReturn.Enabled = True
                pul_DeclarationSubstanceM.Enabled = True
                For i As Integer = 0 To IngredientSpread_Sheet.ColumnCount - 1
                    ' Columns 5 and above, the regulation flags, stay locked even when editing is
                    ' allowed, since their values come only from the master.
                    If i >= 5 Then
                        IngredientSpread_Sheet.Columns(i).Locked = True
                    Else
                        IngredientSpread_Sheet.Columns(i).Locked = False
                    End If
                Next
                IngredientSpread_Sheet.ColumnHeader.Cells(2, 0).Locked = False
                IngredientSpread_Sheet.ColumnHeader.Cells(2, 1).Locked = False
            End If
            ' Colours are repainted so locked columns show grey and editable ones white.
            setLockColor()
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subReadonly(Boolean) end")
        End Try
    End Sub
#End Region

#Region "初期表示を行う"
    Public Sub subSpreadDisplay()

        CommonLog.Loggers.Out().Info("subSpreadDisplay() start")

        Try

            ' Nothing is set up when the table has no rows.
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Regulation flag columns are locked and centred, whatever state the list is in.
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR01).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR02).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR03).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR04).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR05).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR06).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR07).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_IC01).Locked = True
            Me.IngredientSpread_Sheet.Columns(C_TITLE_IC02).Locked = True

            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR01).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR02).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR03).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR04).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR05).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR06).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR07).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_IC01).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_IC02).HorizontalAlignment = CellHorizontalAlignment.Center

            subSetWidth()

            ' 14列目以降は非表示にする
            For intCount As Integer = 14 To IngredientSpread_Sheet.ColumnCount - 1
                ' Columns after IC02 at index 13 are hidden.
                IngredientSpread_Sheet.Columns(intCount).Visible = False
            Next

            Me.IngredientSpread.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both
            ' WhenAncestorOfFocused applies while a child control such as a cell editor has focus,
            ' WhenFocused while the grid itself has it; binding the same four keys in both keeps
            ' paste, cut, edit start and move-down alike in either case.
            With Me.IngredientSpread.GetInputMap(InputMapMode.WhenAncestorOfFocused)
                ' ctrl + v：クリップボードを貼り付け、改行の場合は次の行に移動
                .Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
                ' ctrl + x：クリップボードに切り取り
                .Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)

                ' F2：編集状態にする
                .Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

                ' Enter：下に一行移動
                .Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)

            End With

            ' Same bindings for the focused grid itself.
            With Me.IngredientSpread.GetInputMap(InputMapMode.WhenFocused)
                ' ctrl + v：クリップボードを貼り付け、改行の場合は次の行に移動
                .Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
                ' ctrl + x：クリップボードに切り取り
                .Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)

                ' Enter：下に一行移動
                .Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
                ' F2：編集状態にする
                .Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

            End With


            ' One Font instance, sized by CommonUtils.P_sinFont, is shared by every cell.
            Dim fntIngredientInfoDetail As New Font("メイリオ", CommonUtils.P_sinFont)

            For row As Integer = 0 To IngredientSpread_Sheet.RowCount - 1
                For col As Integer = 0 To IngredientSpread_Sheet.ColumnCount - 1

                    IngredientSpread_Sheet.Cells(row, col).Font = fntIngredientInfoDetail
                Next
            Next
            ' Painted after the locks above so the colours match them.
            setLockColor()

            Common.CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSpreadDisplay() end")

        End Try
    End Sub
#End Region

#Region "画面Size更新"
    ''' <summary>
    ''' 画面Size更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setFromSize()
        CommonLog.Loggers.Out().Info("setFromSize() start")
        Try
            ' Size is recorded only in the normal window state, so a maximized or minimized window
            ' does not overwrite the shared size later given to the owner.
            If Not Me.WindowState = FormWindowState.Normal Then
            Else
                CommonUtils.P_intHeigth = Me.Height
                CommonUtils.P_intWidth = Me.Width
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("setFromSize() end")
        End Try
    End Sub
#End Region

#Region "色変更処理を行う"
    Public Sub setLockColor()
        CommonLog.Loggers.Out().Info("setLockColor() start")
        Try
            ' Locked columns become grey (216, 216, 216) and the others white, on both the column
            ' and each cell; subRestoreDataGridView copies the column colour back to cells, so
            ' this has to run after lock changes for restored colours to match.
            For introw As Integer = 0 To Me.IngredientSpread_Sheet.RowCount - 1
                For intclu As Integer = 0 To Me.IngredientSpread_Sheet.ColumnCount - 1
                    If Me.IngredientSpread_Sheet.Columns(intclu).Locked Then
                        Me.IngredientSpread_Sheet.Cells(introw, intclu).BackColor = Color.FromArgb(216, 216, 216)
                        Me.IngredientSpread_Sheet.Columns(intclu).BackColor = Color.FromArgb(216, 216, 216)
                    Else
                        Me.IngredientSpread_Sheet.Cells(introw, intclu).BackColor = Color.White
                        Me.IngredientSpread_Sheet.Columns(intclu).BackColor = Color.White
                    End If
                Next
            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("setLockColor() end")
        End Try
    End Sub
#End Region

#Region "幅を設定する"
    Public Sub subSetWidth()
        CommonLog.Loggers.Out().Info("subSetWidth() start")
        Try
            Dim checkc As FarPoint.Win.Spread.CellType.CheckBoxCellType
            Dim intcel As FarPoint.Win.Spread.CellType.NumberCellType

            Dim tb As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            tb.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            tb.EllipsisString = "…"
            tb.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.CharWrap
            tb.Multiline = True

            ' Comment cells wrap by character over several lines and end in an ellipsis when too
            ' long; the IME defaults to hiragana.
            Me.IngredientSpread_Sheet.Columns(C_TITLE_COMMENT).CellType = tb
            Me.IngredientSpread_Sheet.Columns(C_TITLE_COMMENT).ImeMode = ImeMode.Hiragana

            Dim db As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            db.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            db.EllipsisString = "…"
            ' InputMan format string limiting which character classes can be typed; the CAS and
            ' substance columns share this single-line cell type.
            db.FormatString = "Aa9#@"
            db.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.NoWrap
            Me.IngredientSpread_Sheet.Columns(C_TITLE_CAS).CellType = db
            Me.IngredientSpread_Sheet.Columns(C_TITLE_CAS).ImeMode = ImeMode.Alpha

            Me.IngredientSpread_Sheet.Columns(C_TITLE_SUBS).CellType = db

            ' Content entry is limited to 0 through 100 with up to four decimals; FixedPoint False
            ' shows the value without padding zeros.
            intcel = New FarPoint.Win.Spread.CellType.NumberCellType
            intcel.MaximumValue = 100
            intcel.MinimumValue = 0.0
            intcel.DecimalPlaces = 4
            intcel.FixedPoint = False
            Me.IngredientSpread_Sheet.Columns(C_TITLE_MAXCONTENT).CellType = intcel

            ' Optional-report column uses checkboxes, which CStr turns into "True" or "False" for
            ' the checks.
            checkc = New FarPoint.Win.Spread.CellType.CheckBoxCellType
            Me.IngredientSpread_Sheet.Columns(C_TITLE_SELECT).CellType = checkc
            Me.IngredientSpread_Sheet.Columns(C_TITLE_SELECT).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns(C_TITLE_SELECT).VerticalAlignment = CellVerticalAlignment.Center

            ' Fixed pixel widths for the fourteen visible columns.
            Me.IngredientSpread_Sheet.Columns(C_TITLE_SUBS).Width = 300
            Me.IngredientSpread_Sheet.Columns(C_TITLE_CAS).Width = 120
            Me.IngredientSpread_Sheet.Columns(C_TITLE_MAXCONTENT).Width = 240
            Me.IngredientSpread_Sheet.Columns(C_TITLE_COMMENT).Width = 200
            Me.IngredientSpread_Sheet.Columns(C_TITLE_SELECT).Width = 160
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR01).Width = 100
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR02).Width = 100
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR03).Width = 100
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR04).Width = 100
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR05).Width = 130
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR06).Width = 120
            Me.IngredientSpread_Sheet.Columns(C_TITLE_LR07).Width = 180
            Me.IngredientSpread_Sheet.Columns(C_TITLE_IC01).Width = 100
            Me.IngredientSpread_Sheet.Columns(C_TITLE_IC02).Width = 110
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetWidth() end")
        End Try
    End Sub
#End Region

#Region "メッセージダイアログを表示する"
    Public Sub subDispMsgDialog()
        CommonLog.Loggers.Out().Info("subDispMsgDialog() start")
        Try
            ' The notice is shown modally only while the list is not decided and the user has not
            ' suppressed it; the dialog's status is stored in CommonUtils.P_boolNoDispMsgFlg, so
            ' once it is True later calls skip the notice.
            If Not _strInputState = C_INPUT_DECIDE Then
                If Not CommonUtils.P_boolNoDispMsgFlg Then
                    cMessageInfo = New C_MessageInfo
                    cMessageInfo.Owner = Me
                    cMessageInfo.ShowDialog()
                    cMessageInfo.Focus()
                    CommonUtils.P_boolNoDispMsgFlg = cMessageInfo.funcGetStatus()
                    cMessageInfo.Dispose()
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subDispMsgDialog() end")
        End Try
    End Sub

#End Region

End Class
