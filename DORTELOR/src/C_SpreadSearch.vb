' A search dialog that finds text in a FarPoint spread grid. The grid and optional starting text
' come through the constructor, and the form translates itself and fills the text box on Load.
' Search Next, by button or by Enter in the text box, starts at the cell after the active cell and
' calls the grid's Search up to the last cell. When nothing is found it restarts once from the
' top-left cell. A hit on a covered cell inside a merged span, not on the span's anchor, is
' skipped by searching again from the next cell. Any other hit becomes the active cell and is
' scrolled into view.
Imports Common
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports log4net

Public Class C_SpreadSearch

#Region "プロパティ"
    '共通言語マネージャー
    Private language As CommonLanguageManager
    ''' <summary>
    ''' Set in the constructor and read by every search, which moves this grid's active cell.
    ''' </summary>
    Private spdSearchTarget As FpSpread
    ''' <summary>
    ''' Translated on Load and shown only when a search that starts at (0,0) finds nothing.
    ''' </summary>
    Private mstrMessageNotFound As String
    ''' <summary>
    ''' Holds the constructor's text until Load, which copies it into txtSearch.
    ''' </summary>
    Private mstrDefaultSearchString As String
#End Region

#Region "メソッド"
    '-------------------------------
    ' コンストラクタ
    '-------------------------------
    Public Sub New(ByVal pSpread As FpSpread, _
                   Optional ByVal pSearchString As String = "")
        MyBase.New()
        Try
            Me.InitializeComponent()
            spdSearchTarget = pSpread
            mstrDefaultSearchString = pSearchString
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 初期起動時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoading() Handles Me.Load
        Dim strDate As String = ""
        Try
            CommonLog.Loggers.Out().Info("subLoading() start")
            '言語マネージャーインスタンス生成
            language = New CommonLanguageManager
            'フォームの言語設定を行う
            language.subTranslateForm(Me)
            'フォントの設定
            P_SubSetControlFont(Me)
            ' Translated title with a fallback; it is also used as the caption of the not-found
            ' message box.
            Me.Text = language.funcstrTranslatestr(Me.Name, "lbl_Title1", "検索")

            mstrMessageNotFound = language.funcstrTranslatestr(Me.Name, "lbl_NotFound", "検索条件に一致するデータが見つかりません。")
            txtSearch.Text = mstrDefaultSearchString
            txtSearch.Focus()


        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' The exception is logged and kept in errorContent, the load-error message CE00159 is
            ' shown, and the dialog closes.
            errorContent = ex
            P_FuncMsgDisp("CE00159") '読み込み時エラー
            Me.Close()
        Finally
            CommonLog.Loggers.Out().Info("subLoading() end")
        End Try
    End Sub

    ''' <summary>
    ''' Sreach Nextボタン押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Search.Click
        Try
            Dim intStartColIndex As Integer = 0
            Dim intStartRowIndex As Integer = 0
            Dim intEndColIndex As Integer
            Dim intEndRowIndex As Integer
            Dim intActiveRowIndex As Integer
            Dim intActiveColIndex As Integer

            '開始値の設定
            intEndRowIndex = spdSearchTarget.Sheets(0).RowCount - 1
            intEndColIndex = spdSearchTarget.Sheets(0).ColumnCount - 1
            intActiveRowIndex = spdSearchTarget.Sheets(0).ActiveRow.Index
            intActiveColIndex = spdSearchTarget.Sheets(0).ActiveColumn.Index

            ' The start column is one past the active column and wraps to 0 at the last column.
            ' With 5 columns (end 4), active (2,1) gives start column 2, and active (2,4) gives
            ' column 0.
            If intActiveColIndex = intEndColIndex Then
                intStartColIndex = 0
            Else
                intStartColIndex = intActiveColIndex + 1
            End If

            ' The row advances only when the column wrapped, and the last cell wraps to (0,0). In
            ' the example above, active (2,4) gives row 3 and active (2,1) keeps row 2.
            If intActiveColIndex = intEndColIndex AndAlso intActiveRowIndex = intEndRowIndex Then
                intStartRowIndex = 0
            ElseIf intActiveColIndex = intEndColIndex AndAlso intActiveRowIndex < intEndRowIndex Then
                intStartRowIndex = intActiveRowIndex + 1
            Else
                intStartRowIndex = intActiveRowIndex
            End If

            '検索サブ呼出
            subSearchSpread(intStartColIndex, intStartRowIndex, intEndColIndex, intEndRowIndex)

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Try
            Me.Close()
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' 文字列入力欄でエンターキーのハンドルを管理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the Search Next handler, so both paths search the same way.
            btnSearch_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' 検索実行処理
    ''' </summary>
    ''' <param name="intStartColIndex">検索開始列インデックス</param>
    ''' <param name="intStartRowIndex">検索開始行インデックス</param>
    ''' <param name="intEndColIndex">検索終了列インデックス</param>
    ''' <param name="intEndRowIndex">検索終了行インデックス</param>
    ''' <remarks></remarks>
    Private Sub subSearchSpread(ByVal intStartColIndex As Integer, _
                                ByVal intStartRowIndex As Integer, _
                                ByVal intEndColIndex As Integer, _
                                ByVal intEndRowIndex As Integer)
        Try
            Dim intFoundRow As Integer = 0
            Dim intFoundCol As Integer = 0

            ' The options are fixed: a forward, case-insensitive, partial, non-regex search over
            ' visible cell values only, without headers, footers or formulas.
            Dim blnMatchWholeWord As Boolean = False
            Dim blnMatchCase As Boolean = False
            Dim blnUseRegExp As Boolean = False
            Dim blnSearchBackwards As Boolean = False
            Dim blnSearchVisibleCellsOnly As Boolean = True
            Dim blnSearchHeaders As Boolean = False
            Dim blnSearchFooters As Boolean = False
            Dim blnLookInFormulas As Boolean = False

            Dim intFoundFlag As FarPoint.Win.Spread.SearchFoundFlags


            Dim strSearchString As String = txtSearch.Text

            ' Search writes the hit position into intFoundRow and intFoundCol, and its return flag
            ' tells whether they are valid.
            intFoundFlag = spdSearchTarget.Search(spdSearchTarget.ActiveSheetIndex, strSearchString, blnMatchWholeWord, blnMatchCase, _
                                            blnUseRegExp, blnSearchBackwards, blnSearchVisibleCellsOnly, blnSearchHeaders, blnSearchFooters, _
                                            blnLookInFormulas, intStartRowIndex, intStartColIndex, intEndRowIndex, intEndColIndex, intFoundRow, intFoundCol)

            Select Case intFoundFlag
                Case SearchFoundFlags.None
                    '検索範囲内に該当セルなし
                    If intStartColIndex = 0 AndAlso intStartRowIndex = 0 Then
                        '初回検索時    
                        '該当するデータなし
                        MsgBox(mstrMessageNotFound, , Me.Text)
                    Else
                        intStartColIndex = 0
                        intStartRowIndex = 0
                        subSearchSpread(intStartColIndex, intStartRowIndex, intEndColIndex, intEndRowIndex)
                    End If

                Case SearchFoundFlags.CellFound
                    '該当セル発見
                    Dim spanCols As Model.CellRange = spdSearchTarget.Sheets(0).GetSpanCell(intFoundRow, intFoundCol)
                    ' A hit inside a span but off its anchor cell is skipped. The next start is
                    ' derived with the same wrap rules as Search Next, and the search runs again.
                    If Not IsNothing(spanCols) AndAlso Not (intFoundCol = spanCols.Column And intFoundRow = spanCols.Row) Then
                        '検索したセルがspancellの場合
                        If intFoundCol = intEndColIndex Then
                            intStartColIndex = 0
                        Else
                            intStartColIndex = intFoundCol + 1
                        End If

                        ' A covered hit on the last cell wraps the next search to (0,0).
                        If intFoundCol = intEndColIndex AndAlso intFoundRow = intEndRowIndex Then
                            intStartRowIndex = 0
                        ElseIf intFoundCol = intEndColIndex AndAlso intFoundRow < intEndRowIndex Then
                            intStartRowIndex = intFoundRow + 1
                        Else
                            intStartRowIndex = intFoundRow
                        End If

                        '再検索
                        subSearchSpread(intStartColIndex, intStartRowIndex, intEndColIndex, intEndRowIndex)
                    Else
                        'spancellでない場合
                        spdSearchTarget.Sheets(0).ActiveColumnIndex = intFoundCol
                        ' The found cell becomes the active cell, so the next Search Next
                        ' continues after it.
                        spdSearchTarget.Sheets(0).ActiveRowIndex = intFoundRow
                        ' The grid scrolls just far enough to show the found cell.
                        spdSearchTarget.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
                    End If
                ' Any other flag value leaves the grid and the dialog unchanged.
                Case Else
                    Return
            End Select

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Sub

#End Region

End Class
