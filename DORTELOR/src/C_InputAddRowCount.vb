' Dialog that asks how many rows to add and passes that count to the form that owns it. The caller
' first supplies the current row count through subSetRowCount. On OK, the text is checked in
' order: not blank, a valid integer, greater than zero, and current plus new rows no more than
' C_MAX_ROW_COUNT. Each failure shows its own message and leaves the dialog open. When every check
' passes, the owner form's subAddBasicSpreadRow is called and the dialog closes. Every handler
' logs its start and end, and any exception shows the system error message.
Imports Common

Public Class C_InputAddRowCount

#Region " Member Values "
    ''' <summary>
    ''' Upper limit on the total rows after adding, current rows included.
    ''' </summary>
    Private Const C_MAX_ROW_COUNT As Integer = 100
#End Region

#Region " Member Values "

    '''<summary>言語処理マネージャ</summary>
    Private language As CommonLanguageManager

    '''<summary>現在の行数</summary>
    Private intRowCount As Integer

#End Region

#Region " Procedures "

    ''' <summary>
    ''' 現在の行数を設定します。
    ''' </summary>
    ''' <param name="intRowCount">現在の行数</param>
    Public Sub subSetRowCount(ByVal intRowCount As Integer)
        Me.intRowCount = intRowCount
    End Sub

    ''' <summary>
    ''' フォーム初期化処理
    ''' </summary>
    Private Sub subLoading() Handles MyBase.Load
        Dim strErrinfo(1) As String

        Try
            strErrinfo(0) = "subLoading() start"
            CommonLog.Loggers.Out.Info(strErrinfo(0))

            '言語処理マネージャ
            language = New CommonLanguageManager
            ' The form's controls are translated first, then the font and title are set.
            language.subTranslateForm(Me)

            'フォントの設定
            CommonUtils.P_SubSetControlFont(Me)

            'タイトルの設定
            Me.Text = language.funcstrTranslatestr(Me.Name, "lbl_Title1", "")

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' Saves the exception in the shared CommonUtils field before the generic system error
            ' message is shown.
            CommonUtils.errorContent = ex

            'システムエラーメッセージを表示する
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")

            'フォームを閉じる
            Me.Close()

        Finally
            strErrinfo(0) = "subLoading() end"
            CommonLog.Loggers.Out.Info(strErrinfo(0))
        End Try
    End Sub

    ''' <summary>
    ''' txt_AddLineCount キー押下時処理（半角数字時）
    ''' </summary>
    Private Sub subKeyPressCheckNumOnly(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_AddLineCount.KeyPress
        CommonLog.Loggers.Out.Info("subKeyPressCheckNumOnly(Object,KeyPressEventArgs) start")

        Try
            ' 半角数字のみチェック
            CommonUtils.P_SubCheckNumOnly(e)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex

            'システムエラーメッセージを表示する
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")

        Finally
            CommonLog.Loggers.Out.Info("subKeyPressCheckNumOnly(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' OK ボタン押下時処理
    ''' </summary>
    Private Sub subBtnOkClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click

        Try
            CommonLog.Loggers.Out.Info("subBtnOkClick(Object, EventArgs) start")

            '入力チェック
            If String.IsNullOrWhiteSpace(txt_AddLineCount.Text) Then
                CommonUtils.P_FuncMsgDisp("CE00193", 0, "")
                ' Each failed check returns without closing, so the user can correct the entry.
                Return
            End If

            Dim intCount As Integer
            ' Text outside the Integer range fails TryParse and gets the same message as
            ' non-numeric text.
            If Not Integer.TryParse(txt_AddLineCount.Text, intCount) Then
                CommonUtils.P_FuncMsgDisp("CE00194", 0, "")
                Return
            End If

            ' Zero and negative counts get the same message as non-numeric input.
            If intCount <= 0 Then
                CommonUtils.P_FuncMsgDisp("CE00194", 0, "")
                Return
            End If

            ' For example, with 95 current rows an entry of 5 gives exactly 100 and is accepted,
            ' while 6 gives 101 and is rejected.
            If (intRowCount + intCount) > C_MAX_ROW_COUNT Then
                CommonUtils.P_FuncMsgDisp("CE00195", 0, "")
                Return
            End If

            '呼び出し元フォーム
            CType(Me.Owner, C_BasicInfo).subAddBasicSpreadRow(intCount)

            ' The dialog is closed and disposed only after the owner has added the rows.
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            CommonUtils.errorContent = ex

            'システムエラーメッセージを表示する
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")

            CommonLog.Loggers.Out.Error(ex.ToString)
        Finally
            CommonLog.Loggers.Out.Info("subBtnOkClick(Object, EventArgs) end")
        End Try
    End Sub


    ''' <summary>
    ''' Cancel ボタン押下時処理
    ''' </summary>
    Private Sub subBtnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Try
            CommonLog.Loggers.Out.Info("subBtnCancelClick(Object, EventArgs) start")

            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            CommonUtils.errorContent = ex
            'システムエラーメッセージを表示する
            CommonUtils.P_FuncMsgDisp("CE00159", 0, "")
            CommonLog.Loggers.Out.Error(ex.ToString)
        Finally
            CommonLog.Loggers.Out.Info("subBtnCancelClick(Object, EventArgs) end")
        End Try
    End Sub


#End Region

End Class
