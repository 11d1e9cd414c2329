' A dialog that lists error records in a grid and closes on a button. The caller passes the error
' table through subSetErrorDt, and the parent screen id through subSetMoveId, before the form
' loads. On Load, the form fixes its frame, translates captions, copies the stored table into the
' grid and applies the common font. Helper failures are rethrown to the Load handler. That handler
' logs the exception, stores it in CommonUtils.errorContent and shows message CE00159.
Imports Common
Imports Common.CommonLog
Imports Common.CommonDataSet
''' <summary>
''' エラー内容画面クラス
''' </summary>
''' <remarks></remarks>
Public Class C_ContentsError

    '言語ファイル用クラス
    Private comLanguage As CommonLanguageManager
    '-----------------2015/06/02 added ErrorDT
    Private errorDataTable As ErrorDataTableDataTable
    '親画面
    Private strParentId As String
    '-----------------

#Region "定数"

    'XMLデータファイルの基本名
    Private Const cstrBASE_PAGE_ID As String = "C_BasicInfo"

#End Region

#Region "Loadイベント"

    ''' <summary>
    ''' Loadイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub A_ContentsError_Load() Handles Me.Load
        Loggers.Out.Info("A_ContentsError_Load() start")
        Try

            ' A fixed single border with maximize disabled keeps the window at its designed size,
            ' while it can still be minimized.
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = True

            ' This fails if the language manager throws; control then passes to the catch below,
            ' and the grid is left unfilled.
            Call subSetLanguage()

            ' The grid reads the table stored earlier by subSetErrorDt; if none was set, the grid
            ' stays empty.
            Call subSetDataGrid()


            Call CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            '例外が発生した時の処理
            Common.CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容の設定
            CommonUtils.errorContent = ex

            'エラーメッセージの設定
            Common.CommonUtils.P_FuncMsgDisp("CE00159", 0, "")

        Finally
            Loggers.Out.Info("A_ContentsError_Load() end")
        End Try
    End Sub

#End Region

#Region "閉じるボタンクリックイベント"

    ''' <summary>
    ''' 閉じるボタンクリックイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Closes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Closes.Click
        Loggers.Out.Info("btn_Closes_Click() start")

        Try
            'Closeする。
            Me.Close()
        Catch ex As Exception
            '例外が発生した時の処理
            Common.CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容の設定
            CommonUtils.errorContent = ex

            'エラーメッセージの設定
            Common.CommonUtils.P_FuncMsgDisp("CE00159", 0, "")

        Finally
            Loggers.Out.Info("btn_Closes_Click() end")
        End Try
    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 各コントロールに表示言語を設定する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetLanguage()

        Loggers.Out.Info("subSetLanguage() start")

        Try
            'インスタンス生成
            comLanguage = New CommonLanguageManager()

            ' The form's controls are translated first; the title bar is set separately because it
            ' is not one of those controls.
            comLanguage.subTranslateForm(Me)

            Call subSetOthersLan()

        Catch ex As Exception
            ' The exception is rethrown so the caller's handler does the logging and shows the
            ' message.
            Throw ex

        Finally
            Loggers.Out.Info("subSetLanguage() end")
        End Try

    End Sub
    ''' <summary>
    '''データグリッド表示メソッド
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 　2015/06/02　－追加－
    ''' </history>
    Public Sub subSetDataGrid()
        Loggers.Out.Info("subSetDataGrid() start")

        Try
            Dim Row As Integer
            ' A missing table and a table with zero rows are both skipped, so the grid shows no
            ' rows.
            If Not IsNothing(errorDataTable) AndAlso errorDataTable.Rows.Count > 0 Then
                For Row = 0 To errorDataTable.Rows.Count - 1
                    dataGridView.Rows.Add()
                    ' Column 0 is a 1-based sequence number: with three error rows the grid shows
                    ' 1, 2 and 3.
                    dataGridView.Rows(Row).Cells(0).Value = Row + 1
                    dataGridView.Rows(Row).Cells(1).Value = errorDataTable(Row).種別
                    dataGridView.Rows(Row).Cells(2).Value = errorDataTable(Row).画面名
                    ' Data is written through index Row right after Rows.Add, which assumes the
                    ' grid held no data rows beforehand.
                    dataGridView.Rows(Row).Cells(3).Value = errorDataTable(Row).行番号

                    dataGridView.Rows(Row).Cells(4).Value = errorDataTable(Row).項目名
                    dataGridView.Rows(Row).Cells(5).Value = errorDataTable(Row).エラー内容
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSetDataGrid() end")
        End Try
    End Sub

    ''' <summary>
    ''' その他のオブジェクトに表示言語を設定 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()

        Loggers.Out.Info("subSetOthersLan() start")

        Try
            'ID、キー名をもとに言語ファイルの表示文字列(TEXT)を取得。
            Dim strTranslatestr As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")

            'タイトルを設定
            Text = strTranslatestr

        Catch ex As Exception
            Throw ex

        Finally
            Loggers.Out.Info("subSetOthersLan() end")
        End Try

    End Sub

    ''' <summary>
    ''' パラメータから値をセットしてデータテーブルを表示する。
    ''' </summary>
    ''' <param name="sourceDataTable">原データテーブル</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 　2015/06/02　－追加－
    ''' </history>
    Public Sub subSetErrorDt(ByVal sourceDataTable As DataTable)

        Loggers.Out.Info("subSetErrorDt() start")

        Try
            ' The argument is converted to the typed error table here, so it must actually be an
            ' ErrorDataTableDataTable or this assignment throws.
            errorDataTable = sourceDataTable
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSetErrorDt() end")
        End Try
    End Sub

    ''' <summary>
    '''画面id保存メソッド
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 　2015/06/02　－追加－
    ''' </history>
    Public Sub subSetMoveId(ByVal strScreenId As String)
        Loggers.Out.Info("subSetMoveId() start")

        Try
            ' The id is only stored here.
            strParentId = strScreenId
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSetMoveId() end")
        End Try

    End Sub


#End Region

    ''' <summary>
    ''' The designer setup runs between the start and end log lines, and any exception from it
    ''' reaches the code creating the form.
    ''' </summary>
    Public Sub New()

        Loggers.Out.Info("New() start")

        Try
            ' この呼び出しはデザイナーで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。


        Catch ex As Exception
            Throw ex

        Finally
            Loggers.Out.Info("New() end")
        End Try
    End Sub

End Class
