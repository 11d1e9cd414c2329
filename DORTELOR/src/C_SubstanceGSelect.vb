Imports Common

''' <summary>
''' 物質検索画面
''' </summary>
''' <remarks></remarks>
Public Class C_SubstanceGSelect

    ''' <summary>
    ''' CAS number handed in by the caller. subLoad compares it with the grid's CAS column to choose
    ''' the row that is selected when the form opens. Nothing or an empty string means no
    ''' preselection, and the first row is used.
    ''' </summary>
    Private strCasNo As String = String.Empty
    ''' <summary>
    ''' Created anew by subSetLanguage. subSetOthersLan reads it for the window title, so it must be
    ''' assigned before that call runs.
    ''' </summary>
    Private comLanguage As CommonLanguageManager
    ''' <summary>
    ''' Replaced by a new helper on every database read in funcGetStance and funcGetRegulation. Each
    ''' of those calls opens and closes its own connection around a single query, so no connection
    ''' is kept between queries.
    ''' </summary>
    Private sqlite As SQLiteDBHelper
    Private comFileIo As CommonFileIo

    '***  新規部品番号・Class番号・QualiNo    *
    Private intNewClassNo As Integer = 0        '新規クラス番号
    Private intNewPartsNo As Integer = 0        '新規パーツ番号
    Private intNewQualiNo As Integer = 0        '新規クォリティーNo
    ''' <summary>
    ''' Version passed to the constructor and stored here. The version label shown on the form is
    ''' built from CommonUtils instead.
    ''' </summary>
    Private strVer As String = String.Empty     'バージョン
    Private strFormName As String = String.Empty    'フォーム名
    ''' <summary>
    ''' Narrowing filter text built by subBtn_NarrowDownClick and passed to DataTable.Select. It is
    ''' reset to an empty string at the start of every narrowing click, so conditions never carry
    ''' over from an earlier click.
    ''' </summary>
    Private strSql As String = String.Empty         'SQL
    ''' <summary>
    ''' Sorted grid row indices of the latest search's hits, rebuilt by each search button. The hit
    ''' position stored for each button indexes into this list, not into the table.
    ''' </summary>
    Private strArrayList As ArrayList = Nothing     'ArrayList
    ''' <summary>
    ''' Full substance master as loaded by funcGetStance in subLoad. Narrowing and release both
    ''' start from this table, so neither sees the effect of an earlier narrowing or search.
    ''' </summary>
    Private dtbResult As New CommonDataSet.MaterialDataTableDataTable       'DataTable
    ''' <summary>
    ''' Table the grid shows, or a copy of it. After subLoad and release it is the same object as
    ''' dtbResult, because funcdtbChange returns its argument. Narrowing and the search buttons
    ''' replace it with a new copy. subBtn_SelectClick looks the chosen row up here, so it must hold
    ''' the rows the grid shows.
    ''' </summary>
    Private dtbRtn As New CommonDataSet.MaterialDataTableDataTable      'DataTable
    ''' <summary>
    ''' Each search button stores the position of its chosen hit within the sorted hit list in its
    ''' own field.
    ''' </summary>
    Private IntFalgOne As Integer = 0
    ''' <summary>
    ''' Hit position for the local-name search button.
    ''' </summary>
    Private IntFalgTwo As Integer = 0
    ''' <summary>
    ''' Hit position for the CAS search button.
    ''' </summary>
    Private IntFalgThree As Integer = 0
    ''' <summary>
    ''' Hit position for the EC number search button.
    ''' </summary>
    Private IntFalgFour As Integer = 0
    ''' <summary>
    ''' Text of the search box with single quotes doubled, ready to be placed inside a quoted Select
    ''' literal. Each search button overwrites it before use.
    ''' </summary>
    Private strSearchKey As String = String.Empty
    ''' <summary>
    ''' Row number given by the caller. It is not used to pick a grid row. It is handed back
    ''' unchanged to the owner's subSetSubstanceFromIMG together with the chosen substance row.
    ''' </summary>
    Private intRowNumber As Integer = 0     '選択した行

    ''' <summary>
    ''' Must match the alias in C_MSTGET_SQL and the typed table column name used in Select filters.
    ''' </summary>
    Private Const C_CHEMICAL_TYPE As String = "物質コード種別"

    '***  項目  ****************************************
    Private Const C_DATA_ONE As String = "1"
    Private Const C_LEFT As String = "["
    Private Const C_RIGHT As String = "]"
    Private Const C_SIGN As String = "%"
    Private Const C_STAR As String = "*"
    ''' <summary>
    ''' Values are used as grid column indices and must follow the designer column order.
    ''' </summary>
    Private Enum enmselt
        ''' <summary>
        ''' CAS column, index 0. After a search, CurrentCell is moved to this column of the hit row,
        ''' and the CAS text box is filled from it.
        ''' </summary>
        CAS
        ''' <summary>
        ''' EC number column, index 1.
        ''' </summary>
        ECNO
        NAME
        ''' <summary>
        ''' Hidden column holding the chemical type. Together with the CAS column, it identifies one
        ''' master row in the selection handler and in subBtn_SelectClick.
        ''' </summary>
        KEY
    End Enum

    ''' <summary>
    ''' Filter column for the CAS search. With C_CHEMICAL_TYPE, it also forms the key that finds the
    ''' chosen row. Like every alias here, it must match both the query alias in C_MSTGET_SQL and
    ''' the typed table column; otherwise Merge ignores the query column.
    ''' </summary>
    Private Const C_CHEMICAL_CD As String = "CAS番号"
    ''' <summary>
    ''' Filter column for the EC search and the source of the EC number detail box.
    ''' </summary>
    Private Const C_EC_NO As String = "EC_NO"
    ''' <summary>
    ''' English name. It is the filter column of the English search, fills the English detail box,
    ''' and is copied into LANGUAGEFLAG when the language is English.
    ''' </summary>
    Private Const C_SUBSTANCE_NAME_E As String = "物質名英"
    ''' <summary>
    ''' Japanese name. It is copied into LANGUAGEFLAG, searched by the local-name button, and shown
    ''' in the local detail box when the language is Japanese.
    ''' </summary>
    Private Const C_SUBSTANCE_NAME_J As String = "物質名日"
    ''' <summary>
    ''' Chinese name, used in the same three places as the Japanese name when the language is
    ''' Chinese.
    ''' </summary>
    Private Const C_SUBSTANCE_NAME_C As String = "物質名中"
    Private Const C_SUBSTANCE_NAME_1 As String = "物質名予備１"
    Private Const C_SUBSTANCE_NAME_2 As String = "物質名予備２"
    Private Const C_SUBSTANCE_NAME_3 As String = "物質名予備３"
    Private Const C_SUBSTANCE_SYNONYMS_E As String = "物質名別名英"
    Private Const C_SUBSTANCE_SYNONYMS_J As String = "物質名別名日"
    Private Const C_SUBSTANCE_SYNONYMS_C As String = "物質名別名中"
    Private Const C_SUBSTANCE_SYNONYMS_1 As String = "物質名別名予備１"
    Private Const C_SUBSTANCE_SYNONYMS_2 As String = "物質名別名予備２"
    Private Const C_SUBSTANCE_SYNONYMS_3 As String = "物質名別名予備３"
    ''' <summary>
    ''' English group name. It is shown in the detail area for every language, next to the local
    ''' group name.
    ''' </summary>
    Private Const C_SUBSTANCE_GROUP_E As String = "参考物質群名英"
    Private Const C_SUBSTANCE_GROUP_J As String = "参考物質群名日"
    Private Const C_SUBSTANCE_GROUP_C As String = "参考物質群名中"
    Private Const C_SUBSTANCE_GROUP_1 As String = "参考物質群名予備１"
    Private Const C_SUBSTANCE_GROUP_2 As String = "参考物質群名予備２"
    Private Const C_SUBSTANCE_GROUP_3 As String = "参考物質群名予備３"
    ''' <summary>
    ''' Regulation columns 01 to 09 pair, in order, with narrowing checkbox N and selection checkbox
    ''' N. A non-empty value means the substance falls under that regulation.
    ''' </summary>
    Private Const C_REGULATION_TYPE_01 As String = "規制種別_01"
    Private Const C_REGULATION_TYPE_02 As String = "規制種別_02"
    Private Const C_REGULATION_TYPE_03 As String = "規制種別_03"
    Private Const C_REGULATION_TYPE_04 As String = "規制種別_04"
    Private Const C_REGULATION_TYPE_05 As String = "規制種別_05"
    Private Const C_REGULATION_TYPE_06 As String = "規制種別_06"
    Private Const C_REGULATION_TYPE_07 As String = "規制種別_07"
    Private Const C_REGULATION_TYPE_08 As String = "規制種別_08"
    Private Const C_REGULATION_TYPE_09 As String = "規制種別_09"
    Private Const C_REGULATION_TYPE_10 As String = "規制種別_10"
    Private Const C_REGULATION_TYPE_11 As String = "規制種別_11"
    Private Const C_REGULATION_TYPE_12 As String = "規制種別_12"
    Private Const C_REGULATION_TYPE_13 As String = "規制種別_13"
    Private Const C_REGULATION_TYPE_14 As String = "規制種別_14"
    Private Const C_REGULATION_TYPE_15 As String = "規制種別_15"
    Private Const C_REGULATION_TYPE_16 As String = "規制種別_16"
    Private Const C_REGULATION_TYPE_17 As String = "規制種別_17"
    Private Const C_REGULATION_TYPE_18 As String = "規制種別_18"
    Private Const C_REGULATION_TYPE_19 As String = "規制種別_19"
    Private Const C_REGULATION_TYPE_20 As String = "規制種別_20"
    Private Const C_REGULATION_TYPE_21 As String = "規制種別_21"
    Private Const C_REGULATION_TYPE_22 As String = "規制種別_22"
    Private Const C_ENTRY_DATE As String = "登録日"
    ''' <summary>
    ''' Holds the name in the current language, set by funcdtbChange and shown in the grid's name
    ''' column.
    ''' </summary>
    Private Const C_LANGUAGEFLAG As String = "LANGUAGEFLAG"
    Private Const C_INTNUMBERONE As String = "1"
    Private Const C_INTNUMBERONE_CDT As String = "'1'"
    Private Const C_EQUALS As String = " = "
    Private Const C_NOT_EQUALS As String = "<>"
    ''' <summary>
    ''' Combined with C_NOT_EQUALS, this gives &lt;&gt;'' for the narrowing filters.
    ''' </summary>
    Private Const C_SQL_EMPTY As String = "''"

    ''' <summary>
    ''' Aliases of C_SELECT_CHECK. Of these, only C_REGULATION_ABB is read back, to build the legend
    ''' text beside each selection checkbox.
    ''' </summary>
    Private Const C_REGULATION_ID As String = "規制種別ID"
    Private Const C_REGULATION_NAME_E As String = "規制情報英"
    Private Const C_REGULATION_NAME_J As String = "規制情報日"
    Private Const C_REGULATION_NAME_C As String = "規制情報中"
    Private Const C_REGULATION_ABB As String = "規制名略称"

    '画面起動SQL
    Private Const C_MSTGET_SQL As String = "SELECT CHEMICAL_TYPE" & "         AS 物質コード種別 ,CHEMICAL_CD" & "           AS CAS番号 ,EC_NO" & "                 AS EC_NO ,SUBSTANCE_NAME_E" & "      AS 物質名英 ,SUBSTANCE_NAME_J" & "      AS 物質名日 ,SUBSTANCE_NAME_C" & "      AS 物質名中 ,SUBSTANCE_NAME_1" & "      AS 物質名予備１ ,SUBSTANCE_NAME_2" & "      AS 物質名予備２ ,SUBSTANCE_NAME_3" & "      AS 物質名予備３ ,SUBSTANCE_SYNONYMS_E" & "  AS 物質名別名英 ,SUBSTANCE_SYNONYMS_J" & "  AS 物質名別名日 ,SUBSTANCE_SYNONYMS_C" & "  AS 物質名別名中 ,SUBSTANCE_SYNONYMS_1" & "  AS 物質名別名予備１ ,SUBSTANCE_SYNONYMS_2" & "  AS 物質名別名予備２ ,SUBSTANCE_SYNONYMS_3" & "  AS 物質名別名予備３ ,SUBSTANCE_GROUP_E" & "     AS 参考物質群名英 ,SUBSTANCE_GROUP_J" & "     AS 参考物質群名日 ,SUBSTANCE_GROUP_C" & "     AS 参考物質群名中 ,SUBSTANCE_GROUP_1" & "     AS 参考物質群名予備１ ,SUBSTANCE_GROUP_2" & "     AS 参考物質群名予備２ ,SUBSTANCE_GROUP_3" & "     AS 参考物質群名予備３ ,REGULATION_TYPE_01" & "    AS 規制種別_01 ,REGULATION_TYPE_02" & "    AS 規制種別_02 ,REGULATION_TYPE_03" & "    AS 規制種別_03 ,REGULATION_TYPE_04" & "    AS 規制種別_04 ,REGULATION_TYPE_05" & "    AS 規制種別_05 ,REGULATION_TYPE_06" & "    AS 規制種別_06 ,REGULATION_TYPE_07" & "    AS 規制種別_07 ,REGULATION_TYPE_08" & "    AS 規制種別_08 ,REGULATION_TYPE_09" & "    AS 規制種別_09 ,REGULATION_TYPE_10" & "    AS 規制種別_10 ,REGULATION_TYPE_11" & "    AS 規制種別_11 ,REGULATION_TYPE_12" & "    AS 規制種別_12 ,REGULATION_TYPE_13" & "    AS 規制種別_13 ,REGULATION_TYPE_14" & "    AS 規制種別_14 ,REGULATION_TYPE_15" & "    AS 規制種別_15 ,REGULATION_TYPE_16" & "    AS 規制種別_16 ,REGULATION_TYPE_17" & "    AS 規制種別_17 ,REGULATION_TYPE_18" & "    AS 規制種別_18 ,REGULATION_TYPE_19" & "    AS 規制種別_19 ,REGULATION_TYPE_20" & "    AS 規制種別_20 ,REGULATION_TYPE_21" & "    AS 規制種別_21 ,REGULATION_TYPE_22" & "    AS 規制種別_22 ,ENTRY_DATE" & "            AS 登録日 " & " FROM M_SUBSTANCE "

    Private Const C_SELECT_CHECK As String = "SELECT " & " REGULATION_ID " & " AS 規制種別ID ,  REGULATION_ABB " & "AS 規制名略称 ,  REGULATION_NAME_E " & " AS 規制情報英 , " & " REGULATION_NAME_J  AS 規制情報日 , " & " REGULATION_NAME_C  AS 規制情報中 " & "  FROM M_REGULATION "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pstrVer">バージョン</param>
    ''' <param name="pstrcas">CAS番号</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pstrVer As String, ByVal pstrcas As String, ByVal pintRowNumber As Integer)
        ' Only stores the arguments; no data is read until the Load event runs subLoad. The fields
        ' are private, so the CAS number and row number can only be supplied through this
        ' constructor.
        Common.CommonLog.Loggers.Out.Info("New(String,String,Integer) start")
        Try
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
            ' pstrcas preselects a grid row on load. pintRowNumber is handed back to the owner on
            ' selection.
            strVer = pstrVer
            ' Compared with the grid's CAS cell through String.Equals, so the match is exact and
            ' case-sensitive. A value with surrounding spaces does not match, and the first row is
            ' selected instead.
            strCasNo = pstrcas

            intRowNumber = pintRowNumber

        Catch ex As Exception
            ''例外が発生した時の処理
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("New(String,String,Integer) end")
        End Try

    End Sub

    ''' <summary>
    ''' 言語ファイルの設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        ' Public, so it can also run after the form is shown. subLoad calls it first, so captions,
        ' the title and the visibility of the local-name controls are set before data is bound.
        Common.CommonLog.Loggers.Out.Info("subSetLanguage() start")
        Try
            ' A fresh manager is made on each call. subSetOthersLan depends on this field, so the
            ' assignment must come before that call.
            comLanguage = New Common.CommonLanguageManager()
            comLanguage.subTranslateForm(Me)
            subSetOthersLan()
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub

    ''' <summary>
    ''' ロード時処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs in this order: language, regulation legends, master read, language name
        ' column, binding and preselection, then one explicit detail refresh. subRegulaTion runs
        ' before the master read, so if any regulation id has no master row, the load stops there,
        ' CE00159 is shown, and the grid stays unbound.
        Common.CommonLog.Loggers.Out.Info("subLoad(Object,EventArgs) start")
        Try

            ' Detached so that binding and the initial CurrentCell moves do not run the detail
            ' lookup several times. It runs once below, and Finally reattaches the handler even
            ' after the early exit for an empty master.
            RemoveHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
            ' Set when the caller's CAS number is found among the grid rows.
            Dim blnFalag As Boolean = False
            Dim intCnt As Integer
            ' Focus starts in the search key box, so the user can type a key straight away.
            Me.ActiveControl = txt_SearchKey
            Me.MaximizeBox = False
            Me.MinimizeBox = True
            ' funcGetStance merges into dtbResult, so the table must be empty before that call.
            Me.dtbResult = New CommonDataSet.MaterialDataTableDataTable
            ' Reset as well; it is replaced below by the result of funcdtbChange.
            Me.dtbRtn = New CommonDataSet.MaterialDataTableDataTable
            '言語情報を設定する
            Call subSetLanguage()
            '「規制条件」を設定する
            Call subRegulaTion()
            'データを取得する
            dtbResult = funcGetStance()
            ' With no substances, the grid stays unbound and the detail fields stay empty.
            If dtbResult.Rows.Count = 0 Then
                Exit Sub
            End If
            '言語情報を更新し、DataTableを返す
            dtbRtn = funcdtbChange(dtbResult)

            ' The CAS number from the caller preselects its row. If it is absent or not found, the
            ' first row is selected instead.
            If strCasNo Is Nothing OrElse strCasNo.Equals(String.Empty) Then
                ' CAS番号の指定がない場合
                With DataGridView
                    ' Stops the grid from adding a column for every table column. Only the
                    ' designer columns are shown, and the enmselt indices depend on their order.
                    .AutoGenerateColumns = False
                    .DataSource = dtbRtn
                    ' Rows(0) exists here, because the empty master returned above.
                    .CurrentCell = .Rows(0).Cells(enmselt.CAS)
                End With
            Else
                With DataGridView
                    .AutoGenerateColumns = False
                    .DataSource = dtbRtn
                    ' Linear scan over the grid rows that stops at the first match. If one CAS
                    ' number appears under two chemical types, the first of those rows is chosen.
                    For intCnt = 0 To dtbRtn.Rows.Count - 1
                        ' Cells(0) is the CAS column. String.Equals(Object) is false for DBNull,
                        ' so rows without a CAS never match.
                        If strCasNo.Equals(.Rows(intCnt).Cells(0).Value) Then
                            .CurrentCell = .Rows(intCnt).Cells(enmselt.CAS)
                            blnFalag = True
                            Exit For
                        End If
                    Next
                    If Not blnFalag Then
                        ' No match: the first row is selected, the same as when no CAS number is
                        ' given.
                        .CurrentCell = .Rows(0).Cells(enmselt.CAS)
                    End If
                End With
            End If

            ' Refreshes the detail boxes once for the row chosen above. The call is needed because
            ' the handler is still detached at this point.
            subDataGridView_SelectionChanged(sender, e)

            ' The label shows P_substanceMaxVersion from CommonUtils, not the version passed to
            ' the constructor.
            lbl_Ver.Text = "Ver." & Common.CommonUtils.P_substanceMaxVersion
            'フォントを設定する
            Common.CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            ' The exception is kept in CommonUtils.errorContent before message CE00159 is shown.
            ' Every handler on this form follows this pattern instead of letting the exception
            ' escape.
            Common.CommonUtils.errorContent = ex

            ' Any failure during load is logged and shown as message CE00159, and the form still
            ' opens.
            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subLoad(Object,EventArgs) end")
            AddHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
        End Try


    End Sub

    ''' <summary>
    ''' DataGridView選択イベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subDataGridView_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dataGridView.SelectionChanged
        ' Fills the detail boxes and regulation checkboxes for the current grid row. It looks the
        ' row up again in a fresh query result by chemical type plus CAS, so it works whichever
        ' copy of the data the grid is bound to. Besides the grid event, subLoad, narrowing and
        ' the search buttons call it directly while the handler is detached.
        Common.CommonLog.Loggers.Out.Info("subDataGridView_SelectionChanged(Object,EventArgs) start")
        ' Starts at 0, so the first part of the condition below holds on every call. The real
        ' index is read inside the If.
        Dim intRowIndex As Integer
        Try
            ' Nothing when the grid is unbound or has no rows. The detail boxes and checkboxes
            ' then keep their previous values.
            If Me.dataGridView.CurrentCell Is Nothing Then
                Exit Sub
            End If

            '  選択した一行のデータ
            If intRowIndex >= 0 AndAlso Me.dataGridView.RowCount > 0 Then
                ' Grid row index, which is a position in whatever table the grid shows now, not a
                ' position in the master. That is why the row is found again by key rather than by
                ' index.
                intRowIndex = Me.dataGridView.CurrentCell.RowIndex
                Dim dtbResult As New DataTable
                ' Re-reads the whole substance master from the database on every selection change.
                ' This local table shadows the field dtbResult, which is left untouched.
                dtbResult = funcGetRegulation(Me.C_MSTGET_SQL)
                ' Cells are addressed through enmselt, whose values 0 to 3 must follow the
                ' designer column order: CAS, EC No., name, hidden type key.
                Dim strSHUSHIKI As String = dataGridView.Rows(intRowIndex).Cells(enmselt.KEY).Value.ToString
                Dim strCAS As String = dataGridView.Rows(intRowIndex).Cells(enmselt.CAS).Value.ToString
                ' A substance is identified by chemical type plus CAS number. If no row matches,
                ' drChemicalSubstances(0) throws and CE00159 is shown.
                Dim drChemicalSubstances() As DataRow = dtbResult.Select("物質コード種別 = '" & strSHUSHIKI & "' AND CAS番号 = '" & strCAS & "'")
                ' The CAS box is filled from the grid cell; the other boxes come from the matched
                ' master row.
                Me.txt_S_CasId.Text = strCAS
                ' EC number, English name and English group are filled for every language; only
                ' the local boxes depend on the language.
                Me.txt_S_EcNo.Text = drChemicalSubstances(0)(Me.C_EC_NO).ToString
                Me.txt_S_SubstanceName_E.Text = drChemicalSubstances(0)(Me.C_SUBSTANCE_NAME_E).ToString
                Me.txt_S_SubstanceGName_E.Text = drChemicalSubstances(0)(Me.C_SUBSTANCE_GROUP_E).ToString
                ' 選択した一行のデータ
                If "Chinese".Equals(CommonUtils.P_strLanName) Then
                    Me.txt_S_SubstanceName_L.Text = drChemicalSubstances(0)(Me.C_SUBSTANCE_NAME_C).ToString
                    Me.txt_S_SubstanceGName_L.Text = drChemicalSubstances(0)(Me.C_SUBSTANCE_GROUP_C).ToString
                ElseIf "Japanese".Equals(CommonUtils.P_strLanName) Then
                    Me.txt_S_SubstanceName_L.Text = drChemicalSubstances(0)(Me.C_SUBSTANCE_NAME_J).ToString
                    Me.txt_S_SubstanceGName_L.Text = drChemicalSubstances(0)(Me.C_SUBSTANCE_GROUP_J).ToString
                End If


                ' A regulation counts as set when its column is non-empty. DBNull.ToString gives
                ' an empty string, so a null value counts as unset. Only types 01 to 09 have
                ' checkboxes; types 10 to 22 are queried but not shown.
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_01).ToString) Then
                    Me.chk_SubstanceSelection1.Checked = True
                Else
                    Me.chk_SubstanceSelection1.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_02).ToString) Then
                    Me.chk_SubstanceSelection2.Checked = True
                Else
                    Me.chk_SubstanceSelection2.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_03).ToString) Then
                    Me.chk_SubstanceSelection3.Checked = True
                Else
                    Me.chk_SubstanceSelection3.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_04).ToString) Then
                    Me.chk_SubstanceSelection4.Checked = True
                Else
                    Me.chk_SubstanceSelection4.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_05).ToString) Then
                    Me.chk_SubstanceSelection5.Checked = True
                Else
                    Me.chk_SubstanceSelection5.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_06).ToString) Then
                    Me.chk_SubstanceSelection6.Checked = True
                Else
                    Me.chk_SubstanceSelection6.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_07).ToString) Then
                    Me.chk_SubstanceSelection7.Checked = True
                Else
                    Me.chk_SubstanceSelection7.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_08).ToString) Then
                    Me.chk_SubstanceSelection8.Checked = True
                Else
                    Me.chk_SubstanceSelection8.Checked = False
                End If
                If Not String.IsNullOrEmpty(drChemicalSubstances(0)(Me.C_REGULATION_TYPE_09).ToString) Then
                    Me.chk_SubstanceSelection9.Checked = True
                Else
                    Me.chk_SubstanceSelection9.Checked = False
                End If
            End If
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subDataGridView_SelectionChanged(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''  絞込みボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_NarrowDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NarrowDown.Click
        ' Rebuilds the grid from the full master, using only the checked regulation boxes; earlier
        ' narrowing or search results are discarded. The filtered rows are copied into a new typed
        ' table, so the grid and subBtn_SelectClick both work on the narrowed set.
        Common.CommonLog.Loggers.Out.Info("subBtn_NarrowDownClick(Object,EventArgs) start")
        Try
            ' Detached so that rebinding and moving CurrentCell do not trigger the detail lookup.
            ' The refresh is called explicitly below, and Finally reattaches the handler on every
            ' exit path.
            RemoveHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
            dtbRtn = New CommonDataSet.MaterialDataTableDataTable

            ' Number of boxes checked so far. It decides whether " AND " is needed before the next
            ' term, and zero afterwards means no filter at all.
            Dim inti As Integer = 0
            Dim intj As Integer = 0
            ' Conditions are joined with AND, so a row must carry every checked regulation. With
            ' boxes 1 and 3 checked, the filter is 規制種別_01<>'' AND 規制種別_03<>''.
            strSql = String.Empty

            '絞込み条件を作成する
            If chk_SubstanceNarrowDown1.Checked Then
                ' SQL作成
                strSql &= C_REGULATION_TYPE_01 & C_NOT_EQUALS & C_SQL_EMPTY
                inti = inti + 1
            End If
            ' Each later box follows the same pattern: the first checked box starts the filter,
            ' and every following one is prefixed with " AND ".
            If chk_SubstanceNarrowDown2.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_02 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_02 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown3.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_03 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_03 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown4.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_04 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_04 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown5.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_05 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_05 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown6.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_06 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_06 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown7.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_07 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_07 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown8.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_08 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_08 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            If chk_SubstanceNarrowDown9.Checked = True Then
                ' SQL作成
                If inti > 0 Then
                    strSql &= " AND " & C_REGULATION_TYPE_09 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                Else
                    strSql &= C_REGULATION_TYPE_09 & C_NOT_EQUALS & C_SQL_EMPTY
                    inti += 1
                End If
            End If
            ' 言語情報を切り換える
            dtbRtn = funcdtbChange(dtbResult)
            ' dtbの件数をチェック
            If dtbRtn.Rows.Count = 0 Then
                ' Reached only when the master itself is empty. The grid keeps its earlier binding
                ' and the detail boxes are not touched.
                Exit Sub
            End If
            ' 絞込み条件がなし
            If inti = 0 Then
                ' No box checked: the whole master is shown again, the same result as the release
                ' button.
                With DataGridView
                    .AutoGenerateColumns = False
                    .DataSource = dtbRtn
                    .CurrentCell = .Rows(0).Cells(enmselt.CAS)
                End With
                subDataGridView_SelectionChanged(sender, e)
                ' 絞込み条件がある
            Else

                ' 条件に合う行を抽出する
                Dim drw() As DataRow = dtbRtn.Select(strSql)
                ' スペースをクリア
                dtbRtn = New CommonDataSet.MaterialDataTableDataTable
                ' Rows.Add with ItemArray creates new rows holding the same values. A DataRow that
                ' already belongs to the master table cannot be added to another table.
                For intj = 0 To drw.Count - 1
                    dtbRtn.Rows.Add(drw(intj).ItemArray)
                Next
                'データグリッドビューの設定
                With DataGridView
                    .AutoGenerateColumns = False
                    .DataSource = dtbRtn
                    ' With at least one row, the first row becomes current; an empty result leaves
                    ' the grid bound but without a current cell.
                    If dtbRtn.Rows.Count <> 0 Then
                        .CurrentCell = .Rows(0).Cells(enmselt.CAS)
                        ' The handler is detached here, so the detail fields are refreshed
                        ' explicitly.
                        subDataGridView_SelectionChanged(sender, e)
                    Else
                        ' No row carries all checked regulations; the grid stays bound to the
                        ' empty table.
                        Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                    End If
                End With
            End If
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_NarrowDownClick(Object,EventArgs) end")
            AddHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
        End Try

    End Sub

    ''' <summary>
    ''' 解除ボタンクリック
    '''  「規制条件」を設定する
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_ReleaseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Release.Click
        ' Unchecks all narrowing boxes and shows the full master again. The SelectionChanged
        ' handler is not detached here, so refreshing the detail boxes relies on the grid's own
        ' event when the binding and current cell change.
        Common.CommonLog.Loggers.Out.Info("subBtn_ReleaseClick(Object,EventArgs) start")
        Try
            Me.chk_SubstanceNarrowDown1.Checked = False
            Me.chk_SubstanceNarrowDown2.Checked = False
            Me.chk_SubstanceNarrowDown3.Checked = False
            Me.chk_SubstanceNarrowDown4.Checked = False
            Me.chk_SubstanceNarrowDown5.Checked = False
            Me.chk_SubstanceNarrowDown6.Checked = False
            Me.chk_SubstanceNarrowDown7.Checked = False
            Me.chk_SubstanceNarrowDown8.Checked = False
            Me.chk_SubstanceNarrowDown9.Checked = False
            ' 言語情報を切り換える
            dtbRtn = funcdtbChange(dtbResult)

            With Me.dataGridView
                .AutoGenerateColumns = False
                .DataSource = dtbRtn
                ' Rows(0) needs at least one row. With an empty master, this throws and CE00159 is
                ' shown.
                .CurrentCell = .Rows(0).Cells(enmselt.CAS)
            End With
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_ReleaseClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 英語検索ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_RefersENameClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefersEName.Click
        ' Find-next over the English name column of the rows currently shown. Each click collects
        ' the grid indices of all hits, sorts them, and moves to the first hit below the current
        ' row, wrapping to the first hit at the end. Repeated clicks therefore step through the
        ' hits in grid order.
        Common.CommonLog.Loggers.Out.Info("subBtn_RefersENameClick(Object,EventArgs) start")
        Try
            ' The handler stays detached while the search moves the current cell, so the details
            ' are refreshed once and explicitly. Finally reattaches it on every exit path,
            ' including the early Exit Sub.
            RemoveHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
            ' Nothing when the grid has no rows, so there is nothing to search.
            If dataGridView.CurrentCell Is Nothing Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If
            ' Starting point for find-next. When the current row is itself a hit, the search moves
            ' past it to the next one.
            Dim intCurrentRow As Integer = dataGridView.CurrentCell.RowIndex
            Dim blnFalag As Boolean = False
            Dim inti As Integer
            Dim intj As Integer
            Dim intk As Integer
            strSearchKey = String.Empty
            ' The text is used as typed, without trimming, so leading or trailing spaces become
            ' part of the pattern.
            strSearchKey = txt_SearchKey.Text
            ' Each single quote is doubled so the key stays inside the quoted literal of the
            ' Select filter. For example, O'Brien becomes 'O''Brien'.
            strSearchKey = strSearchKey.Replace("'", C_SQL_EMPTY)
            'スペースをクリアー
            Dim dtbRtn As New DataTable
            ' The search runs on the rows the grid shows now, after narrowing and in the view's
            ' current order. This keeps row positions in Me.dtbRtn in line with the grid row
            ' indices used below.
            dtbRtn = CType(dataGridView.DataSource, CommonDataSet.MaterialDataTableDataTable).DefaultView.ToTable
            ' A new typed table, so from here on Me.dtbRtn is separate from dtbResult and from the
            ' table the grid is bound to. subBtn_SelectClick later looks the chosen row up in this
            ' copy.
            Me.dtbRtn = New CommonDataSet.MaterialDataTableDataTable
            ' MissingSchemaAction.Ignore keeps only the columns the typed table defines.
            Me.dtbRtn.Merge(dtbRtn, True, MissingSchemaAction.Ignore)
            ' Receives the rows matching the search; every branch below assigns it.
            Dim drw() As DataRow
            'フラグ
            blnFalag = False
            ' CaseSensitive is left at its default here, so English name matching ignores case,
            ' unlike the local-name search.
            If rad_SearchMethod1.Checked = True Then
                ' SQL作成
                If strSearchKey.Equals(String.Empty) Then
                    ' An empty key matches only rows whose English name is an empty string, not
                    ' every row.
                    drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", C_SUBSTANCE_NAME_E, strSearchKey))
                    ' %、*の検索の時
                ElseIf "%".Equals(strSearchKey) OrElse "*".Equals(strSearchKey) Then
                    ' A key that is only "%" or "*" is wrapped in brackets so LIKE reads it as a
                    ' literal character rather than a wildcard. "*" becomes LIKE '%[*]%' and finds
                    ' names that contain an asterisk.
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%[{1}]%'", C_SUBSTANCE_NAME_E, strSearchKey))
                    ' %、*の検索の時
                ElseIf strSearchKey.IndexOf("%") >= 0 OrElse strSearchKey.IndexOf("*") >= 0 Then
                    ' DataTable LIKE rejects a wildcard in the middle of a pattern, so every % and
                    ' * in the key is bracketed and matches as a literal character. For example,
                    ' "50%*" becomes LIKE '%50[%][*]%'.
                    Dim strValue = strSearchKey
                    strValue = strValue.Replace("%", "[%]")
                    strValue = strValue.Replace("*", "[*]")
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", C_SUBSTANCE_NAME_E, strValue))
                Else
                    ' Plain partial match on the key anywhere in the name. For example, the key
                    ' "acid" finds "Acetic acid" and, because case is ignored, "ACID X".
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", C_SUBSTANCE_NAME_E, strSearchKey))
                End If
                'complete match
            Else
                ' Exact match compares the whole value, and % and * are plain characters here.
                drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", C_SUBSTANCE_NAME_E, strSearchKey))
            End If
            '条件
            If drw.Count = 0 Then
                ' No hit: message CE00048 is shown, and the current row stays selected.
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If

            ' Collects, without duplicates, the index of every row whose English name equals a
            ' hit's name. The list is then sorted so the next hit after the current row can be
            ' picked.
            strArrayList = New ArrayList
            ' For each hit, every row with an equal English name is added once. blnFalag marks an
            ' index already in the list, so rows matched by several hits, or sharing one name,
            ' appear only once.
            For inti = 0 To drw.Count - 1
                For intj = 0 To Me.dtbRtn.Rows.Count - 1
                    If drw(inti)(C_SUBSTANCE_NAME_E).Equals(Me.dtbRtn.Rows(intj)(C_SUBSTANCE_NAME_E)) Then
                        blnFalag = False
                        If strArrayList.Count > 0 Then
                            For intk = 0 To strArrayList.Count - 1
                                ' intj is compared by value with the boxed Integer stored in the
                                ' list.
                                If intj.Equals(strArrayList(intk)) Then
                                    blnFalag = True
                                    Exit For
                                End If
                            Next
                        End If
                        If blnFalag Then
                            '次の処理に移る
                            Continue For
                        End If
                        strArrayList.Add(intj)
                    End If
                Next
            Next
            ' ArrayList.Sort orders the boxed Integers in ascending order, which the pick below
            ' relies on.
            strArrayList.Sort()
            ' Picks the first hit below the current row and wraps around at the end. With hits at
            ' rows 2, 5 and 9: current row 5 gives row 9. Current row 9 gives position 3, which
            ' the check below wraps to row 2. Current row 10 gives row 2.
            For intj = 0 To strArrayList.Count - 1
                ' All hits lie above the current row: wrap to the first hit.
                If CType(strArrayList(strArrayList.Count - 1), Integer) < intCurrentRow Then
                    IntFalgOne = 0
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) > intCurrentRow Then
                    IntFalgOne = intj
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) = intCurrentRow Then
                    IntFalgOne = intj + 1
                    Exit For
                End If
            Next
            '次の検索結果がなし
            If IntFalgOne > drw.Count - 1 Then
                IntFalgOne = 0
            End If
            ' The handler is detached, so moving CurrentCell does not refresh the detail fields;
            ' the refresh is called by hand.
            dataGridView.CurrentCell = dataGridView.Rows(CType(strArrayList(IntFalgOne), Integer)).Cells(enmselt.CAS)
            ' Refreshes the details for the new row by hand, since the handler is detached.
            subDataGridView_SelectionChanged(sender, e)
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_RefersENameClick(Object,EventArgs) end")
            AddHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
        End Try


    End Sub

    ''' <summary>
    ''' 日本語検索ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_RefersLNameClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefersLName.Click
        ' Same find-next as the English search, on the name column of the current language: 物質名中
        ' for Chinese and 物質名日 for Japanese. Unlike the other searches, matching here is
        ' case-sensitive, so "Acid" does not find "acid".
        Common.CommonLog.Loggers.Out.Info("subBtn_RefersLNameClick(Object,EventArgs) start")
        Dim strColumnName As String = String.Empty
        Try
            RemoveHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
            If dataGridView.CurrentCell Is Nothing Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If
            Dim blnFalag As Boolean = False
            Dim inti As Integer
            Dim intCurrentRow As Integer = dataGridView.CurrentCell.RowIndex
            Dim intj As Integer
            Dim intk As Integer
            strSearchKey = String.Empty
            strSearchKey = txt_SearchKey.Text
            strSearchKey = strSearchKey.Replace("'", C_SQL_EMPTY)
            'スペースをクリアー
            Dim dtbRtn As New DataTable

            ' As in the English search, the copy follows the grid's current rows and order so
            ' indices line up.
            dtbRtn = CType(dataGridView.DataSource, CommonDataSet.MaterialDataTableDataTable).DefaultView.ToTable
            ' Copied into a new typed table in the grid's current order, as in the English search;
            ' Me.dtbRtn then holds this copy.
            Me.dtbRtn = New CommonDataSet.MaterialDataTableDataTable
            Me.dtbRtn.Merge(dtbRtn, True, MissingSchemaAction.Ignore)
            'Sqlite導入によって、大文字と小文字を区別をする
            Me.dtbRtn.CaseSensitive = True

            Dim drw() As DataRow
            '言語情報を取り込む
            If "Chinese".Equals(CommonUtils.P_strLanName) Then
                ' strColumnName stays empty for any other language; subSetOthersLan hides this
                ' button in that case.
                strColumnName = C_SUBSTANCE_NAME_C
            ElseIf "Japanese".Equals(CommonUtils.P_strLanName) Then
                strColumnName = C_SUBSTANCE_NAME_J
            End If
            If rad_SearchMethod1.Checked = True Then
                ' SQL作成
                If strSearchKey.Equals(String.Empty) Then
                    drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", strColumnName, strSearchKey))
                ElseIf "%".Equals(strSearchKey) OrElse "*".Equals(strSearchKey) Then
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%[{1}]%'", strColumnName, strSearchKey))
                ElseIf strSearchKey.IndexOf("%") >= 0 OrElse strSearchKey.IndexOf("*") >= 0 Then
                    Dim strValue = strSearchKey
                    strValue = strValue.Replace("%", "[%]")
                    strValue = strValue.Replace("*", "[*]")
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", strColumnName, strValue))
                Else
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", strColumnName, strSearchKey))
                End If
                'complete match
            Else
                drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", strColumnName, strSearchKey))
            End If
            '条件
            If drw.Count = 0 Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If

            ' Same collection of matching row indices as the English search, on the local-name
            ' column.
            strArrayList = New ArrayList
            For inti = 0 To drw.Count - 1
                For intj = 0 To Me.dtbRtn.Rows.Count - 1
                    If drw(inti)(strColumnName).Equals(Me.dtbRtn.Rows(intj)(strColumnName)) Then
                        blnFalag = False
                        If strArrayList.Count > 0 Then
                            For intk = 0 To strArrayList.Count - 1
                                If intj.Equals(strArrayList(intk)) Then
                                    blnFalag = True
                                    Exit For
                                End If
                            Next
                        End If
                        If blnFalag Then
                            '次の処理に移る
                            Continue For
                        End If
                        strArrayList.Add(intj)
                    End If
                Next
            Next
            strArrayList.Sort()
            For intj = 0 To strArrayList.Count - 1
                ' Same wrap-around pick as the English search; IntFalgTwo keeps the chosen
                ' position in the sorted hit list.
                If CType(strArrayList(strArrayList.Count - 1), Integer) < intCurrentRow Then
                    IntFalgTwo = 0
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) > intCurrentRow Then
                    IntFalgTwo = intj
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) = intCurrentRow Then
                    IntFalgTwo = intj + 1
                    Exit For
                End If
            Next
            '次の検索結果がなし
            If IntFalgTwo > drw.Count - 1 Then
                IntFalgTwo = 0
            End If
            ' Moves to the hit row's CAS cell and refreshes the details by hand.
            dataGridView.CurrentCell = dataGridView.Rows(CType(strArrayList(IntFalgTwo), Integer)).Cells(enmselt.CAS)
            subDataGridView_SelectionChanged(sender, e)

        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_RefersLNameClick(Object,EventArgs) end")
            AddHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
        End Try

    End Sub

    ''' <summary>
    ''' CAS検索ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_RefersCasIdClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefersCasId.Click
        ' Find-next on the CAS number column of the rows shown, with the same wrap-around as the
        ' English search. CaseSensitive is not set, so any letters in the key match regardless of
        ' case.
        Common.CommonLog.Loggers.Out.Info("subBtn_RefersCasIdClick(Object,EventArgs) start")
        Try
            RemoveHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
            If dataGridView.CurrentCell Is Nothing Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If
            Dim blnFalag As Boolean = False
            Dim inti As Integer
            Dim intCurrentRow As Integer = dataGridView.CurrentCell.RowIndex
            Dim intj As Integer
            Dim intk As Integer
            strSearchKey = String.Empty
            strSearchKey = txt_SearchKey.Text
            'DBにアクセスする時のチェック
            strSearchKey = strSearchKey.Replace("'", C_SQL_EMPTY)
            'スペースをクリアー
            Dim dtbRtn As New DataTable

            ' Copies the grid's rows, in their current order, into a new typed table, as in the
            ' other searches.
            dtbRtn = CType(dataGridView.DataSource, CommonDataSet.MaterialDataTableDataTable).DefaultView.ToTable
            Me.dtbRtn = New CommonDataSet.MaterialDataTableDataTable
            Me.dtbRtn.Merge(dtbRtn, True, MissingSchemaAction.Ignore)

            Dim drw() As DataRow
            ' CAS numbers are compared as text, so partial match finds any CAS number that
            ' contains the key as a substring.
            If rad_SearchMethod1.Checked = True Then
                ' SQL作成
                If strSearchKey.Equals(String.Empty) Then
                    drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", C_CHEMICAL_CD, strSearchKey))
                ElseIf "%".Equals(strSearchKey) OrElse "*".Equals(strSearchKey) Then
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%[{1}]%'", C_CHEMICAL_CD, strSearchKey))
                ElseIf strSearchKey.IndexOf("%") >= 0 OrElse strSearchKey.IndexOf("*") >= 0 Then
                    Dim strValue = strSearchKey
                    strValue = strValue.Replace("%", "[%]")
                    strValue = strValue.Replace("*", "[*]")
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", C_CHEMICAL_CD, strValue))
                Else
                    ' Partial CAS match, for example the key "7-5" finds "64-17-5" and any other
                    ' CAS number containing that text.
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", C_CHEMICAL_CD, strSearchKey))
                End If
                'complete match
            Else
                ' Exact match requires the whole CAS text, so the key "64-17" does not find
                ' "64-17-5".
                drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", C_CHEMICAL_CD, strSearchKey))
            End If
            '条件
            If drw.Count = 0 Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If
            ' Same collection of matching row indices as the English search, on the CAS column.
            strArrayList = New ArrayList
            For inti = 0 To drw.Count - 1
                For intj = 0 To Me.dtbRtn.Rows.Count - 1
                    If drw(inti)(C_CHEMICAL_CD).Equals(Me.dtbRtn.Rows(intj)(C_CHEMICAL_CD)) Then
                        blnFalag = False
                        If strArrayList.Count > 0 Then
                            For intk = 0 To strArrayList.Count - 1
                                If intj.Equals(strArrayList(intk)) Then
                                    blnFalag = True
                                    Exit For
                                End If
                            Next
                        End If
                        If blnFalag Then
                            '次の処理に移る
                            Continue For
                        End If
                        strArrayList.Add(intj)
                    End If
                Next
            Next
            strArrayList.Sort()
            For intj = 0 To strArrayList.Count - 1
                If CType(strArrayList(strArrayList.Count - 1), Integer) < intCurrentRow Then
                    IntFalgThree = 0
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) > intCurrentRow Then
                    IntFalgThree = intj
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) = intCurrentRow Then
                    IntFalgThree = intj + 1
                    Exit For
                End If
            Next
            '次の検索結果がなし
            If IntFalgThree > drw.Count - 1 Then
                IntFalgThree = 0
            End If
            ' Moves to the chosen hit's CAS cell. IntFalgThree is a position in the sorted hit
            ' list, not a row index.
            dataGridView.CurrentCell = dataGridView.Rows(CType(strArrayList(IntFalgThree), Integer)).Cells(enmselt.CAS)
            subDataGridView_SelectionChanged(sender, e)
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_RefersCasIdClick(Object,EventArgs) end")
            AddHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
        End Try


    End Sub

    ''' <summary>
    ''' EC検索ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_RefersEcNoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefersEcNo.Click
        ' Find-next on the EC number column of the rows shown. EC numbers are compared as text,
        ' exactly like CAS numbers, and case is ignored.
        Common.CommonLog.Loggers.Out.Info("subBtn_RefersEcNoClick(Object,EventArgs) start")
        Try
            RemoveHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
            If dataGridView.CurrentCell Is Nothing Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If
            Dim blnFalag As Boolean = False
            Dim inti As Integer
            Dim intCurrentRow As Integer = dataGridView.CurrentCell.RowIndex
            Dim intj As Integer
            Dim intk As Integer
            strSearchKey = String.Empty
            strSearchKey = txt_SearchKey.Text
            strSearchKey = strSearchKey.Replace("'", C_SQL_EMPTY)
            'スペースをクリアー
            Dim dtbRtn As New DataTable

            dtbRtn = CType(dataGridView.DataSource, CommonDataSet.MaterialDataTableDataTable).DefaultView.ToTable
            Me.dtbRtn = New CommonDataSet.MaterialDataTableDataTable
            Me.dtbRtn.Merge(dtbRtn, True, MissingSchemaAction.Ignore)
            Dim drw() As DataRow
            If rad_SearchMethod1.Checked = True Then
                ' SQL作成
                If strSearchKey.Equals(String.Empty) Then
                    drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", C_EC_NO, strSearchKey))
                ElseIf "%".Equals(strSearchKey) OrElse "*".Equals(strSearchKey) Then
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%[{1}]%'", C_EC_NO, strSearchKey))
                ElseIf strSearchKey.IndexOf("%") >= 0 OrElse strSearchKey.IndexOf("*") >= 0 Then
                    Dim strValue = strSearchKey
                    strValue = strValue.Replace("%", "[%]")
                    strValue = strValue.Replace("*", "[*]")
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", C_EC_NO, strValue))
                Else
                    drw = Me.dtbRtn.Select(String.Format("{0} LIKE '%{1}%'", C_EC_NO, strSearchKey))
                End If
                'complete match
            Else
                drw = Me.dtbRtn.Select(String.Format("{0} = '{1}'", C_EC_NO, strSearchKey))
            End If
            '条件
            If drw.Count = 0 Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00048", 0)
                Exit Sub
            End If

            ' Same collection of matching row indices as the English search, on the EC number
            ' column.
            strArrayList = New ArrayList
            For inti = 0 To drw.Count - 1
                For intj = 0 To Me.dtbRtn.Rows.Count - 1
                    If drw(inti)(C_EC_NO).Equals(Me.dtbRtn.Rows(intj)(C_EC_NO)) Then
                        blnFalag = False
                        If strArrayList.Count > 0 Then
                            For intk = 0 To strArrayList.Count - 1
                                If intj.Equals(strArrayList(intk)) Then
                                    blnFalag = True
                                    Exit For
                                End If
                            Next
                        End If
                        If blnFalag Then
                            '次の処理に移る
                            Continue For
                        End If
                        strArrayList.Add(intj)
                    End If
                Next
            Next
            strArrayList.Sort()
            For intj = 0 To strArrayList.Count - 1
                If CType(strArrayList(strArrayList.Count - 1), Integer) < intCurrentRow Then
                    IntFalgFour = 0
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) > intCurrentRow Then
                    IntFalgFour = intj
                    Exit For
                ElseIf CType(strArrayList(intj), Integer) = intCurrentRow Then
                    IntFalgFour = intj + 1
                    Exit For
                End If
            Next
            '次の検索結果がなし
            If IntFalgFour > drw.Count - 1 Then
                IntFalgFour = 0
            End If
            ' Moves to the chosen hit's CAS cell and refreshes the details, as in the other
            ' searches.
            dataGridView.CurrentCell = dataGridView.Rows(CType(strArrayList(IntFalgFour), Integer)).Cells(enmselt.CAS)
            subDataGridView_SelectionChanged(sender, e)
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_RefersEcNoClick(Object,EventArgs) end")
            AddHandler dataGridView.SelectionChanged, AddressOf subDataGridView_SelectionChanged
        End Try


    End Sub

    ''' <summary>
    ''' 選択ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_SelectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Select.Click
        ' Hands the chosen row to the owner form and closes. The row is found in dtbRtn by the
        ' chemical type and CAS read from the grid, so dtbRtn must hold the grid's rows. After
        ' load and release it is the master, after narrowing it is the bound table, and after a
        ' search it is the copy made by that search.
        Common.CommonLog.Loggers.Out.Info("subBtn_SelectClick(Object,EventArgs) start")

        Try
            ' dtbRtn holds the narrowed or searched copy, so an empty result blocks selection.
            If dtbRtn.Rows.Count = 0 Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00046", 0)
                Exit Sub
            End If

            '「物質選択登録」に通知するする
            Dim intIndex As Integer = dataGridView.CurrentCell.RowIndex
            ' When CurrentCell is Nothing, reading RowIndex on the line before already throws, and
            ' CE00159 is shown instead of CE00046.
            If intIndex < 0 Then
                Call Common.CommonUtils.P_FuncMsgDisp("CE00046", 0)
                Exit Sub
            End If

            ' 選択した一行のデータ
            Dim strSHUSHIKI As String = dataGridView.Rows(intIndex).Cells(enmselt.KEY).Value.ToString
            Dim strCAS As String = dataGridView.Rows(intIndex).Cells(enmselt.CAS).Value.ToString

            'dtbに該当な行を取得する
            Dim drChemicalSubstances() As DataRow = dtbRtn.Select(String.Format("{0} = '{1}' AND {2} = '{3}'", C_CHEMICAL_TYPE, strSHUSHIKI, C_CHEMICAL_CD, strCAS))
            ' 「物質選択登録」の画面項目に設定
            CType(Me.Owner, C_IngredientInfo).subSetSubstanceFromIMG(intRowNumber, drChemicalSubstances(0))
            ' Reached only after the owner call has succeeded. If Owner is not a C_IngredientInfo,
            ' or no row matched, the line above throws, CE00159 is shown, and the form stays open.
            Me.Close()
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_SelectClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' キャンセルボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub subBtn_CancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Closes without notifying the owner, so nothing on the calling form changes.
        Common.CommonLog.Loggers.Out.Info("subBtn_CancelClick(Object,EventArgs) start")
        Try
            Me.Close()
        Catch ex As Exception

            ' ログの設定
            Common.CommonLog.Loggers.Out.Error(ex.ToString())
            Common.CommonUtils.errorContent = ex

            Call Common.CommonUtils.P_FuncMsgDisp("CE00159", 0)

        Finally
            Common.CommonLog.Loggers.Out.Info("subBtn_CancelClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 化学物質テーブルのデータを取得する
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function funcGetStance() As CommonDataSet.MaterialDataTableDataTable
        ' Loads the full substance master once per form load. The query result goes into an
        ' untyped table first and is then merged into the typed dtbResult, which supplies the
        ' schema the grid binds to. The caller must reset dtbResult first, because Merge adds to
        ' existing rows.
        Common.CommonLog.Loggers.Out.Info("funcGetStance() start")
        Dim sqlite_datareader As System.Data.SQLite.SQLiteDataReader = Nothing
        ' A local untyped table that shadows the field dtbRtn.
        Dim dtbRtn As New DataTable
        Try
            ' The database path is the data folder and the file name held in CommonUtils, joined
            ' by plain concatenation.
            Me.sqlite = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)
            Me.sqlite.subOpenDB()
            'データを蓄積する
            Me.sqlite.subExecuteDataTable(C_MSTGET_SQL, Nothing, dtbRtn)
            Me.sqlite.subCloseDB()
            ' MissingSchemaAction.Ignore skips query columns that the typed table lacks. Typed
            ' columns that the query lacks, such as LANGUAGEFLAG, stay empty until funcdtbChange
            ' fills them.
            Me.dtbResult.Merge(dtbRtn, True, MissingSchemaAction.Ignore)
            ' Returns the field itself, not a copy.
            Return Me.dtbResult
        Catch ex As Exception
            ' Rethrown to subLoad, which logs the exception and shows CE00159.
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("funcGetStance() end")
        End Try
    End Function


    ''' <summary>
    ''' 規制テーブルのデータを取得する
    ''' </summary>
    ''' <param name="strSql">SQL</param>
    ''' <param name="strRegulationId">規制種別ID(@REGULATION_IDに設定する)</param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function funcGetRegulation(ByVal strSql As String, Optional ByVal strRegulationId As String = Nothing) As DataTable
        ' Runs a query against the application database and returns an untyped table. With an id,
        ' it binds @REGULATION_ID; without one, the SQL runs as is, which is how the selection
        ' handler reads the substance master.
        Common.CommonLog.Loggers.Out.Info("funcGetRegulation(String) start")
        Dim sqlite_datareader As System.Data.SQLite.SQLiteDataReader = Nothing
        Dim dtbRtn As New DataTable
        Dim prmParams As System.Data.SQLite.SQLiteParameter() = Nothing
        Try
            ' The parameter is bound only when an id is given; the substance query has no
            ' placeholder.
            If strRegulationId IsNot Nothing Then
                ' The id is passed as a parameter value, so quotes in an id need no doubling,
                ' unlike the Select filters elsewhere on this form.
                prmParams = New System.Data.SQLite.SQLiteParameter() {New System.Data.SQLite.SQLiteParameter("@REGULATION_ID", strRegulationId)}
            End If
            ' A new helper is created, opened and closed on every call.
            Me.sqlite = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)
            Me.sqlite.subOpenDB()
            'データを蓄積する
            Me.sqlite.subExecuteDataTable(strSql, prmParams, dtbRtn)
            Me.sqlite.subCloseDB()
            ' A new table is made on every call and handed to the caller.
            Return dtbRtn
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("funcGetRegulation(String) end")
        End Try
    End Function

    ''' <summary>
    ''' その他の言語情報を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        ' Sets the window title from the language file. The local-name search button and detail
        ' boxes are shown only for Japanese or Chinese and hidden for any other language, matching
        ' funcdtbChange and the selection handler, which fill local names only for those two.
        Common.CommonLog.Loggers.Out.Info("subSetOthersLan() start")
        Try
            '本画面の言語　Resourcesは設定処理で取得した言語ファイル名を設定する
            Dim title As String
            ' This runs after subTranslateForm, so this title is the one shown. It comes from the
            ' language file under key lbl_Title1 for this form.
            title = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", String.Empty)
            Me.Text = title

            '設定した言語がJapanese OR Chineseの判断
            If Common.CommonUtils.P_strLanName.Equals("Japanese") OrElse Common.CommonUtils.P_strLanName.Equals("Chinese") Then
                'button
                Me.btn_RefersLName.Visible = True
                ' These five controls are switched together, so the local-name button and the
                ' local detail boxes are never shown without each other.
                Me.lbl_S_SubstanceName_L.Visible = True
                Me.txt_S_SubstanceName_L.Visible = True
                Me.lbl_S_SubstanceGName_L.Visible = True
                Me.txt_S_SubstanceGName_L.Visible = True

            Else
                Me.btn_RefersLName.Visible = False
                Me.lbl_S_SubstanceName_L.Visible = False
                Me.txt_S_SubstanceName_L.Visible = False
                Me.lbl_S_SubstanceGName_L.Visible = False
                Me.txt_S_SubstanceGName_L.Visible = False


            End If
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try

    End Sub

    ''' <summary>
    ''' 言語情報を設定する
    ''' </summary>
    ''' <param name="dtbParaMp">変更する必要がある引数</param>
    ''' <returns>dtbReturn 返り値</returns>
    ''' <remarks></remarks>
    Private Function funcdtbChange(ByVal dtbParaMp As CommonDataSet.MaterialDataTableDataTable) As CommonDataSet.MaterialDataTableDataTable
        ' Copies the substance name in the current language into LANGUAGEFLAG on every row, in
        ' place, and returns the same table rather than a copy. For example, with Japanese
        ' selected, a row whose 物質名日 is X gets LANGUAGEFLAG X. For a language other than Chinese,
        ' Japanese or English, the column keeps whatever it held.
        Common.CommonLog.Loggers.Out.Info("funcdtbChange(MaterialDataTableDataTable) start")
        Try
            'dtbにデータがある時
            If dtbParaMp.Rows.Count > 0 Then
                Dim i As Integer
                ' dtbのデータを全部取得する
                For i = 0 To dtbParaMp.Rows.Count - 1
                    '選択した言語名
                    '選択した言語がChineseのとき
                    If "Chinese".Equals(CommonUtils.P_strLanName) Then
                        dtbParaMp.Rows(i).Item(C_LANGUAGEFLAG) = dtbParaMp.Rows(i).Item(C_SUBSTANCE_NAME_C)
                        '選択した言語がJapaneseのとき
                    ElseIf "Japanese".Equals(CommonUtils.P_strLanName) Then
                        dtbParaMp.Rows(i).Item(C_LANGUAGEFLAG) = dtbParaMp.Rows(i).Item(C_SUBSTANCE_NAME_J)
                        ' 選択した言語がEnglishのとき
                    ElseIf "English".Equals(CommonUtils.P_strLanName) Then
                        ' English uses the English name, so the grid's name column and the English
                        ' detail box then show the same text.
                        dtbParaMp.Rows(i).Item(C_LANGUAGEFLAG) = dtbParaMp.Rows(i).Item(C_SUBSTANCE_NAME_E)
                    End If
                Next
            End If
            ' The same object as the argument, so any other reference to that table sees the
            ' changed column too.
            Return dtbParaMp
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("funcdtbChange(MaterialDataTableDataTable) end")
        End Try
    End Function

    ''' <summary>
    ''' 規制条件を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subRegulaTion()
        ' Builds the regulation legend. Each narrowing checkbox caption is set to a regulation id
        ' from CommonUtils, that id is looked up in the regulation master, and the selection
        ' legend beside it shows the id with its abbreviation, for example id A with abbreviation
        ' B gives A[B].
        Common.CommonLog.Loggers.Out.Info("subRegulaTion() start")
        Try
            '変数定義
            Dim strLR01Tmp As String = String.Empty
            Dim strLR02Tmp As String = String.Empty
            Dim strLR03Tmp As String = String.Empty
            Dim strLR04Tmp As String = String.Empty
            Dim strLR05Tmp As String = String.Empty
            Dim strLR06Tmp As String = String.Empty
            Dim strLR07Tmp As String = String.Empty
            Dim strIC01Tmp As String = String.Empty
            Dim strIC02Tmp As String = String.Empty

            Dim dtRLR01 As DataTable
            Dim dtRLR02 As DataTable
            Dim dtRLR03 As DataTable
            Dim dtRLR04 As DataTable
            Dim dtRLR05 As DataTable
            Dim dtRLR06 As DataTable
            Dim dtRLR07 As DataTable
            Dim dtRIC01 As DataTable
            Dim dtRIC02 As DataTable

            'チェックボックスのタイトル
            Me.chk_SubstanceNarrowDown1.Text = Common.CommonUtils.P_strRegulation_Type_01
            Me.chk_SubstanceNarrowDown2.Text = Common.CommonUtils.P_strRegulation_Type_02
            Me.chk_SubstanceNarrowDown3.Text = Common.CommonUtils.P_strRegulation_Type_03
            Me.chk_SubstanceNarrowDown4.Text = Common.CommonUtils.P_strRegulation_Type_04
            Me.chk_SubstanceNarrowDown5.Text = Common.CommonUtils.P_strRegulation_Type_05
            Me.chk_SubstanceNarrowDown6.Text = Common.CommonUtils.P_strRegulation_Type_06
            Me.chk_SubstanceNarrowDown7.Text = Common.CommonUtils.P_strRegulation_Type_07
            Me.chk_SubstanceNarrowDown8.Text = Common.CommonUtils.P_strRegulation_Type_08
            Me.chk_SubstanceNarrowDown9.Text = Common.CommonUtils.P_strRegulation_Type_09

            '言語表示の設定した言語名によって、必要なデータを取得する
            dtRLR01 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown1.Text)
            dtRLR02 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown2.Text)
            dtRLR03 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown3.Text)
            dtRLR04 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown4.Text)
            dtRLR05 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown5.Text)
            dtRLR06 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown6.Text)
            dtRLR07 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown7.Text)
            dtRIC01 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown8.Text)
            dtRIC02 = Me.funcGetRegulation(Me.C_SELECT_CHECK & " WHERE 規制種別ID=@REGULATION_ID", Me.chk_SubstanceNarrowDown9.Text)

            '規制名称の取得
            strLR01Tmp = dtRLR01.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strLR02Tmp = dtRLR02.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strLR03Tmp = dtRLR03.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strLR04Tmp = dtRLR04.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strLR05Tmp = dtRLR05.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strLR06Tmp = dtRLR06.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strLR07Tmp = dtRLR07.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strIC01Tmp = dtRIC01.Rows(0).Item(Me.C_REGULATION_ABB).ToString
            strIC02Tmp = dtRIC02.Rows(0).Item(Me.C_REGULATION_ABB).ToString

            ' Legend text has the form <id>[<abbreviation>], the same shape as the designer
            ' defaults.
            Me.txt_SubstanceSelection1.Text = Common.CommonUtils.P_strRegulation_Type_01 & "[" & strLR01Tmp & "]"
            Me.txt_SubstanceSelection2.Text = Common.CommonUtils.P_strRegulation_Type_02 & "[" & strLR02Tmp & "]"
            Me.txt_SubstanceSelection3.Text = Common.CommonUtils.P_strRegulation_Type_03 & "[" & strLR03Tmp & "]"
            Me.txt_SubstanceSelection4.Text = Common.CommonUtils.P_strRegulation_Type_04 & "[" & strLR04Tmp & "]"
            Me.txt_SubstanceSelection5.Text = Common.CommonUtils.P_strRegulation_Type_05 & "[" & strLR05Tmp & "]"
            Me.txt_SubstanceSelection6.Text = Common.CommonUtils.P_strRegulation_Type_06 & "[" & strLR06Tmp & "]"
            Me.txt_SubstanceSelection7.Text = Common.CommonUtils.P_strRegulation_Type_07 & "[" & strLR07Tmp & "]"
            Me.txt_SubstanceSelection8.Text = Common.CommonUtils.P_strRegulation_Type_08 & "[" & strIC01Tmp & "]"
            Me.txt_SubstanceSelection9.Text = Common.CommonUtils.P_strRegulation_Type_09 & "[" & strIC02Tmp & "]"

        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subRegulaTion() end")
        End Try
    End Sub

End Class
