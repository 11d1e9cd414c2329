' Prepares and checks the product grid of the basic-information form. subSpreadDisplay sets up
' BasicSpread_Sheet column by column through enmSpreadColIndex. It then calls setLockColor, which
' reads the Locked flags set just before it, so that order must hold. funcProNoChk and
' funcDetailVersionsChk walk only rows whose selection checkbox is ticked, and they paint failing
' cells through P_SubSetErrorColor. The version check relies on funcVerChk and rewrites the shared
' P_substanceCurVersion for each row. funcdtmGetDateTime supplies a date either from the local
' clock or from a web server's Date response header.
Imports System.Data.SQLite
Imports MSXML2
Imports Common
Imports Common.CommonUtils
Imports Common.CommonConst
Imports Common.CommonLog
Imports Common.CommonFileIo


Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Charts

Partial Public Class C_BasicInfo
    Inherits Form

    '↓2016/06/03 ADD BEGIN
    '↑2016/06/03 ADD END
    '↓2016/06/03 ADD BEGIN
    '↑2016/06/03 ADD END

    Private Enum enmSpreadColIndex As Integer
        ''' <summary>
        ''' No is -1 and so names no sheet column. Every other member is the zero-based column index
        ''' used with Cells and Columns, so moving a column in the designer means changing its value
        ''' here.
        ''' </summary>
        No = -1
        DtlSelected = 0
        C_ProductName = 1
        C_ProductNo = 2
        P_ProductName = 3
        P_ProductNo = 4
        MakerName = 5
        SeriesName = 6
        P_PublishDate = 7
        P_ChangeDate = 8
        AmendmentHistry = 9
        DeclarationSubstanceM = 10
        IngredientInfo = 11
        OutputSituation = 12
        TakingXML_Sts = 13
        IntegrationVer = 14
        ''' <summary>
        ''' filePath through TaiFlag (15 to 20) hold internal values and are hidden by
        ''' subSpreadDisplay, yet the check functions still read some of them, such as IngredientID
        ''' and Get_Sts_ID.
        ''' </summary>
        filePath = 15
        I_DecisionTime = 16
        IngredientID = 17
        Get_Sts_ID = 18
        TakingXML_Sts_ID = 19
        TaiFlag = 20
    End Enum

    Private Sub C_BasicInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All initial setup on load is left to subLoading.
        subLoading()
    End Sub

#Region "品番の特殊記号チェック"
    ''' <summary>
    '''  品番の特殊記号チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcProNoChk() As Boolean
        Try
            CommonLog.Loggers.Out().Info("funcProNoChk() start")

            ' flgChk starts True and only ever turns False, so the loop keeps going after a
            ' failure and every bad product number among the selected rows gets the error color,
            ' not just the first one.
            Dim flgChk As Boolean = True

            For i As Integer = 0 To Me.BasicSpread_Sheet.RowCount - 1
                Dim strProNo As String = CStr(Me.BasicSpread_Sheet.Cells(i, enmSpreadColIndex.P_ProductNo).Value)
                ' CBool turns an empty checkbox cell into False, so rows that were never ticked
                ' are skipped without checking their product number.
                If CBool(Me.BasicSpread_Sheet.Cells(i, enmSpreadColIndex.DtlSelected).Value) Then
                    If Not funcCheckSplKigo(strProNo) Then
                        P_SubSetErrorColor(BasicSpread_Sheet, i, enmSpreadColIndex.P_ProductNo, False)
                        flgChk = False
                    End If
                End If
            Next

            funcProNoChk = flgChk
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcProNoChk() end")
        End Try
    End Function
#End Region

    Public Function funcdtmGetDateTime(ByVal strUrl As String) As Date
        Dim strDate As String = String.Empty
        ' The result starts as the current local date and time, and that value is returned as is
        ' when strUrl equals C_TIME_LOCAL, so only the server path drops the time of day.
        funcdtmGetDateTime = Now

        If C_TIME_LOCAL.Equals(strUrl) Then
            Return funcdtmGetDateTime
        End If

        Dim myHtmp As MSXML2.XMLHTTP = New MSXML2.XMLHTTP
        ' The third argument False makes the GET synchronous, so send blocks until the server
        ' answers or fails.
        myHtmp.open("Get", strUrl, False)
        Try
            myHtmp.send()

            'レスポンスヘッダからサーバ時間を取得する
            strDate = myHtmp.getResponseHeader("Date")

            '日付部分と時刻部分に分ける
            Dim strArr As String() = strDate.Split(","c)
            ' The header has the shape 'Day, DD Mon YYYY hh:mm:ss GMT'. The text after the comma
            ' starts with a space, so splitting it on spaces gives an empty first item, then the
            ' day at 1, the month name at 2 and the year at 3; for example ' 07 Mar …' gives day 7
            ' and month name Mar.
            Dim strDateTime As String() = strArr(1).Split(" "c)
            '西暦
            Dim intYeru As Integer = CInt(strDateTime(3))
            '月の英語表記
            Dim strMonthEigo As String = CStr(strDateTime(2))
            '日
            Dim intDay As Integer = CInt(strDateTime(1))
            ' The current month is only a fallback, kept when the month name matches none of the
            ' twelve cases below.
            Dim intMonth As Integer = Now.Month

            Select Case strMonthEigo
                Case "Jan"
                    intMonth = 1
                Case "Feb"
                    intMonth = 2
                Case "Mar"
                    intMonth = 3
                Case "Apr"
                    intMonth = 4
                Case "May"
                    intMonth = 5
                Case "Jun"
                    intMonth = 6
                Case "Jul"
                    intMonth = 7
                Case "Aug"
                    intMonth = 8
                Case "Sep"
                    intMonth = 9
                Case "Oct"
                    intMonth = 10
                Case "Nov"
                    intMonth = 11
                Case "Dec"
                    intMonth = 12
            End Select

            ' Only year, month and day are used, so a server date comes back at midnight; the time
            ' fields are dropped and the GMT zone is not converted to local time.
            funcdtmGetDateTime = New Date(intYeru, intMonth, intDay)

        Catch ex As Exception
            ' Any failure, whether from the request or from parsing a header of another shape, is
            ' passed on to the caller.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' verの適正性をチェックする
    ''' </summary>
    ''' <param name="strVer1"></param>
    ''' <param name="strVer2"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 比較した第一値が大きい場合、「1」を返す。
    ''' 比較した第二値が大きい場合、「-1」を返す。
    ''' 等しい場合、「0」を返す。
    ''' </remarks>
    Private Function funcVerChk(strVer1 As String, strVer2 As String) As Integer
        Try
            ' Both values need at least one dot; otherwise 2 is returned, which callers must treat
            ' as neither larger nor smaller.
            If Not strVer1.Contains(".") OrElse Not strVer2.Contains(".") Then
                Return 2
            End If

            Dim strVersion1 As String() = strVer1.Split(".")
            Dim strVersion2 As String() = strVer2.Split(".")
            Dim num1 As Integer = strVersion1.Count()
            Dim num2 As Integer = strVersion2.Count()

            ' A value with more dot-separated parts counts as larger before any part is compared,
            ' so '1.0.0' beats '9.9'.
            If num1 > num2 Then
                Return 1
            End If

            If num1 < num2 Then
                Return -1
            End If

            For j As Integer = 0 To num1 - 1
                Dim str1 As String = strVersion1(j)
                Dim str2 As String = strVersion2(j)

                ' Parts are compared by length first, so digit strings order numerically without
                ' parsing. For example, '1.10' against '1.9' gives 1 because '10' is longer than
                ' '9'; only parts of equal length go on to CompareTo.
                If str1.Length > str2.Length Then
                    Return 1
                ElseIf str1.Length < str2.Length Then
                    Return -1
                Else
                    If str1.Length = str2.Length Then
                        ' For same-length digit strings CompareTo follows digit order, e.g. '12'
                        ' sorts before '21'.
                        If str1.CompareTo(str2) < 0 Then
                            Return -1
                        ElseIf str1.CompareTo(str2) > 0 Then
                            Return 1
                        End If
                    End If
                End If
            Next

            ' Reached only when every part matched in both length and text.
            Return 0
        Catch ex As Exception
            ' Any exception, such as Contains failing on a Nothing argument, is written to the
            ' console and reported as 2.
            Console.WriteLine(ex.ToString)
            Return 2
        End Try


    End Function

    ''' <summary>
    ''' Spread初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Sub subSpreadDisplay()
        Try
            CommonLog.Loggers.Out().Info("subSpreadDisplay() start")

            'Sheet設定

            BasicSpread_Sheet.Columns(enmSpreadColIndex.filePath).Visible = False
            BasicSpread_Sheet.Columns(enmSpreadColIndex.I_DecisionTime).Visible = False
            BasicSpread_Sheet.Columns(enmSpreadColIndex.IngredientID).Visible = False
            BasicSpread_Sheet.Columns(enmSpreadColIndex.Get_Sts_ID).Visible = False
            BasicSpread_Sheet.Columns(enmSpreadColIndex.TakingXML_Sts_ID).Visible = False
            BasicSpread_Sheet.Columns(enmSpreadColIndex.TaiFlag).Visible = False


            ' These Locked flags are what setLockColor later reads to grey the columns, so they
            ' must be set before it runs.
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_PublishDate).Locked = True
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ChangeDate).Locked = True
            BasicSpread_Sheet.Columns(enmSpreadColIndex.AmendmentHistry).Locked = True
            BasicSpread_Sheet.Columns(enmSpreadColIndex.DeclarationSubstanceM).Locked = True
            BasicSpread_Sheet.Columns(enmSpreadColIndex.IngredientInfo).Locked = True

            'ヘッダーの固定
            BasicSpread_Sheet.FrozenColumnCount = 5

            '検索結果2016/04/20追加↓↓
            Me.BasicSpread.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both
            '検索結果2016/04/20追加↑↑

            '↓2016/06/02 ADD BEGIN
            '■Spread設定
            Dim txt_Sheet1_JPN As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            ' A single text cell type object is shared by every column assigned to it below, so
            ' changing one of its properties later affects all of those columns.
            txt_Sheet1_JPN.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            txt_Sheet1_JPN.EllipsisString = "…"

            txt_Sheet1_JPN.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.CharWrap
            ' Multiline with character wrap lets long names break inside words, and the ellipsis
            ' marks text cut off at the end of the cell.
            txt_Sheet1_JPN.Multiline = True

            '全角
            BasicSpread_Sheet.Columns(enmSpreadColIndex.C_ProductName).CellType = txt_Sheet1_JPN
            ' Hiragana IME mode turns Japanese input on when these name columns get focus, while
            ' the code and version columns further down use Alpha.
            BasicSpread_Sheet.Columns(enmSpreadColIndex.C_ProductName).ImeMode = Windows.Forms.ImeMode.Hiragana
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ProductName).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ProductName).ImeMode = Windows.Forms.ImeMode.Hiragana
            BasicSpread_Sheet.Columns(enmSpreadColIndex.MakerName).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.MakerName).ImeMode = Windows.Forms.ImeMode.Hiragana
            BasicSpread_Sheet.Columns(enmSpreadColIndex.SeriesName).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.SeriesName).ImeMode = Windows.Forms.ImeMode.Hiragana
            BasicSpread_Sheet.Columns(enmSpreadColIndex.AmendmentHistry).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.DeclarationSubstanceM).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.DeclarationSubstanceM).HorizontalAlignment = CellHorizontalAlignment.Center
            BasicSpread_Sheet.Columns(enmSpreadColIndex.IngredientInfo).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.OutputSituation).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.TakingXML_Sts).CellType = txt_Sheet1_JPN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.TakingXML_Sts).HorizontalAlignment = CellHorizontalAlignment.Right

            '数字
            Dim txt_Sheet1_Half_num As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            txt_Sheet1_Half_num.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            txt_Sheet1_Half_num.EllipsisString = "…"
            txt_Sheet1_Half_num.FormatString = "Aa9#@"
            txt_Sheet1_Half_num.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.NoWrap

            '半角英数
            BasicSpread_Sheet.Columns(enmSpreadColIndex.C_ProductNo).CellType = txt_Sheet1_Half_num
            BasicSpread_Sheet.Columns(enmSpreadColIndex.C_ProductNo).ImeMode = Windows.Forms.ImeMode.Alpha
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ProductNo).CellType = txt_Sheet1_Half_num
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ProductNo).ImeMode = Windows.Forms.ImeMode.Alpha
            BasicSpread_Sheet.Columns(enmSpreadColIndex.IntegrationVer).CellType = txt_Sheet1_Half_num
            BasicSpread_Sheet.Columns(enmSpreadColIndex.IntegrationVer).ImeMode = Windows.Forms.ImeMode.Alpha
            BasicSpread_Sheet.Columns(enmSpreadColIndex.IntegrationVer).HorizontalAlignment = CellHorizontalAlignment.Center

            '日付入力

            '▼2016/06/03 UPD BEGIN
            dateCellType.UserDefinedFormat = "yyyy-MM-dd"
            ' DateTimeFormat must be UserDefined for the yyyy-MM-dd pattern above to take effect
            ' in both date columns.
            dateCellType.DateTimeFormat = DateTimeFormat.UserDefined
            '▲2016/06/03 UPD END
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_PublishDate).CellType = dateCellType
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ChangeDate).CellType = dateCellType
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_PublishDate).HorizontalAlignment = CellHorizontalAlignment.Right
            BasicSpread_Sheet.Columns(enmSpreadColIndex.P_ChangeDate).HorizontalAlignment = CellHorizontalAlignment.Right

            'チェックボックスセル

            '▼2016/06/03 UPD BEGIN
            ChkBoxCellType.TextAlign = ButtonTextAlign.TextBottomPictTop
            '▲2016/06/03 UPD END

            '▼2016/06/03 UPD BEGIN
            BasicSpread_Sheet.Columns(enmSpreadColIndex.DtlSelected).CellType = ChkBoxCellType
            '▲2016/06/03 UPD END
            BasicSpread_Sheet.Columns(enmSpreadColIndex.DtlSelected).HorizontalAlignment = CellHorizontalAlignment.Center
            BasicSpread_Sheet.Columns(enmSpreadColIndex.DtlSelected).VerticalAlignment = CellVerticalAlignment.Center

            '区間選択対象設定
            Dim objInputMapStyle As Spread.InputMap

            ' The same keys are mapped in both the WhenAncestorOfFocused and the WhenFocused maps.
            ' This way Ctrl+V pastes values only, Ctrl+X cuts data only, F2 starts editing and
            ' Enter moves down a row, whether an edit control or the sheet itself has focus.
            objInputMapStyle = Me.BasicSpread.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInputMapStyle.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
            objInputMapStyle.Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)
            objInputMapStyle.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)
            objInputMapStyle.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)


            objInputMapStyle = Me.BasicSpread.GetInputMap(InputMapMode.WhenFocused)
            objInputMapStyle.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
            objInputMapStyle.Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)
            objInputMapStyle.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
            objInputMapStyle.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

            '↑2016/06/02 ADD END


            Dim font As Font = New Font("メイリオ", P_sinFont)
            Dim i As Integer
            Dim j As Integer
            ' The font and a row height of 25 are applied cell by cell only to rows present now,
            ' so rows added after this call keep the defaults.
            For i = 0 To BasicSpread_Sheet.RowCount - 1
                For j = 0 To BasicSpread_Sheet.ColumnCount - 1
                    Me.BasicSpread_Sheet.Cells(i, j).Font() = font
                Next

                Me.BasicSpread_Sheet.SetRowHeight(i, 25)
            Next

            'ソート機能を設定する
            For i = 1 To Me.BasicSpread_Sheet.ColumnCount - 1
                ' The loop starts at column 1, which leaves the checkbox column 0 without sorting.
                Me.BasicSpread_Sheet.Columns(i).SortIndicator = Model.SortIndicator.Ascending
                Me.BasicSpread_Sheet.Columns(i).ShowSortIndicator = True
                Me.BasicSpread_Sheet.Columns(i).AllowAutoSort = True
            Next
            Me.BasicSpread_Sheet.ColumnHeaderAutoSortIndex = -1

            ' Runs after the Locked flags above are set, because the colors it picks depend on
            ' them.
            setLockColor()

            P_SubSetControlFont(Me)

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex)
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSpreadDisplay() end")
        End Try
    End Sub

    ''' <summary>
    ''' Form Height幅、Width幅を一旦保存する
    ''' </summary>
    ''' <remarks></remarks>
    Sub setFromSize()
        CommonLog.Loggers.Out().Info("setFromSize() start")
        Try
            ' Only the Normal window size is saved, so a maximized or minimized form does not
            ' overwrite the stored P_intHeigth and P_intWidth.
            If Me.WindowState = FormWindowState.Normal Then
                P_intHeigth = Me.Height
                P_intWidth = Me.Width
            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("setFromSize() end")
        End Try
    End Sub

    ''' <summary>
    ''' 固定列のセルカラーを変更
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setLockColor()
        CommonLog.Loggers.Out().Info("setLockColor() start")
        Try
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                For j As Integer = 0 To BasicSpread_Sheet.ColumnCount - 1
                    ' Locked columns get grey 216,216,216 and all others white. Setting both the
                    ' cell and the column color overwrites cells already present and gives rows
                    ' added later the column color.
                    If BasicSpread_Sheet.Columns(j).Locked Then
                        BasicSpread_Sheet.Cells(i, j).BackColor = Color.FromArgb(216, 216, 216)
                        BasicSpread_Sheet.Columns(j).BackColor = Color.FromArgb(216, 216, 216)
                    Else
                        BasicSpread_Sheet.Cells(i, j).BackColor = Color.White
                        BasicSpread_Sheet.Columns(j).BackColor = Color.White
                    End If
                Next
            Next

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("setLockColor() end")
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when every selected row passes; otherwise it returns the text of
    ''' message CE00197 loaded by P_FuncMsgGet, and each failing row's IntegrationVer cell is
    ''' marked.
    ''' </summary>
    Private Function funcDetailVersionsChk() As String
        funcDetailVersionsChk = String.Empty

        For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1
            If Not CBool(Me.BasicSpread_Sheet.Cells(i, enmSpreadColIndex.DtlSelected).Value) Then
                Continue For
            End If

            '【CAS検索】成分情報確定
            P_substanceCurVersion = P_getSubStanceVersion(CStr(Me.BasicSpread_Sheet.Cells(i, enmSpreadColIndex.IngredientID).Value))

            ' P_substanceCurVersion is shared state overwritten for each selected row. When the
            ' ingredient has no version it takes P_substanceMaxVersion, so the comparison below
            ' gives 0 and the row passes.
            If String.IsNullOrEmpty(P_substanceCurVersion) Then
                P_substanceCurVersion = P_substanceMaxVersion
            End If

            '取得ステータスIDが "3" (外部) の場合、チェックしない
            If "3".Equals(CStr(Me.BasicSpread_Sheet.Cells(i, enmSpreadColIndex.Get_Sts_ID).Value)) Then
                Continue For
            End If

            'Max Ingredients "-", Ingredients Version 比較対象外
            If funcVerChk(P_substanceCurVersion, P_substanceMaxVersion) >= 0 Then
                ' Rows pass when the current version is equal or newer (0 or 1). They also pass
                ' when funcVerChk returns 2 for a value without a dot, such as '-'. Only -1, an
                ' older version, reaches the error below.
                Continue For
            End If

            ' Each failing row loads the same message into the return value, so the result does
            ' not say how many rows failed.
            P_FuncMsgGet("CE00197", funcDetailVersionsChk)
            P_SubSetErrorColor(BasicSpread_Sheet, i, enmSpreadColIndex.IntegrationVer, True)
        Next

    End Function

End Class
