' Dialog that shows message CI00008 with a checkbox and reports the checkbox state to its caller.
' Loading translates the form, sets its font and title, and fills lbl_msg from the message table.
' When OK is clicked, the checkbox state is copied into blnStatus before the form is closed and
' disposed. The caller then reads that value through funcGetStatus. Clicking lbl_AddMsg toggles
' the checkbox, so the label works as a second clickable caption for it.
Imports Common

Public Class C_MessageInfo

#Region " Member Variables "

    '''<summary>言語処理マネージャ</summary>
    Private language As CommonLanguageManager

    '''<summary>チェックボックスのステータス</summary>
    Private blnStatus As Boolean = False

#End Region

#Region " Property "

    '''<summary>
    ''' チェックボックスのステータスを取得します
    ''' </summary>
    ''' <returns>チェックボックスのステータス</returns>
    Public Function funcGetStatus() As Boolean
        ' Holds the last saved checkbox state, which is still readable after the form is disposed.
        Return blnStatus
    End Function

#End Region

#Region " Procedures "

    ''' <summary>
    ''' フォーム初期化処理
    ''' </summary>
    Private Sub subLoading() Handles MyBase.Load
        Dim strErrinfo(1) As String
        Dim msgBoxContent As String = ""

        Try
            strErrinfo(0) = "subLoading() start"
            CommonLog.Loggers.Out.Info(strErrinfo(0))

            '言語処理マネージャ
            language = New CommonLanguageManager
            language.subTranslateForm(Me)

            'フォントの設定
            CommonUtils.P_SubSetControlFont(Me)

            'タイトルの設定
            Me.Text = language.funcstrTranslatestr(Me.Name, "lbl_Title1", "")

            Dim msgRtn As Integer = 0
            msgRtn = CommonUtils.P_FuncMsgGet("CI00008", msgBoxContent)
            ' If the lookup returns a nonzero result, lbl_msg keeps its existing text.
            If msgRtn = 0 Then
                lbl_msg.Text = msgBoxContent
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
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
    ''' OK ボタン押下時処理
    ''' </summary>
    Private Sub subBtnOkClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Try
            CommonLog.Loggers.Out.Info("subBtnOkClick(Object, EventArgs) start")

            ' The state must be copied before Close and Dispose, because the caller reads this
            ' field afterwards.
            blnStatus = chk_ShowMsg.Checked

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
    ''' lbl_AddMsg クリック時処理
    ''' </summary>
    Private Sub lbl_AddMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_AddMsg.Click
        ' Flips the checkbox each time the label is clicked.
        If chk_ShowMsg.Checked = True Then
            chk_ShowMsg.Checked = False
        Else
            chk_ShowMsg.Checked = True
        End If
    End Sub

#End Region

End Class
