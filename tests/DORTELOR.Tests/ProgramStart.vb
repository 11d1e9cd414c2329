Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Common

''' <summary>
''' Test helper: starts the program as its own start does, behind the expiry check, on one UI thread
''' that every test shares. The INI is loaded by the program's own first log call; only then is
''' CommonUtils.P_strTiming set to C_BasicInfo's own C_TIMING, by reflection. Message boxes that the
''' program opens are answered from Answers (OK when empty) and their texts kept in Shown; file
''' dialogs are answered with the next path of FileAnswers (cancelled when it is empty).
''' </summary>
Public Module ProgramStart

    Public ReadOnly Shown As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly FileAnswers As New Queue(Of String)
    ''' <summary>Actions run, one each, on the next modal program forms (ShowDialog) that open; the form is closed after.</summary>
    Public ReadOnly OnNextDialog As New Queue(Of Action(Of Form))
    Private ReadOnly dialogsSeen As New HashSet(Of Form)
    Private ReadOnly formsSeen As New HashSet(Of Form)
    Private ReadOnly fileDialogsAnswered As New HashSet(Of Form)

    Private uiThread As Thread
    Private marshal As Control
    Private started As Boolean

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Public Sub OnUi(ByVal body As Action)
        EnsureUiThread()
        Dim failure As Exception = Nothing
        marshal.Invoke(New MethodInvoker(Sub()
                                             Try
                                                 body()
                                             Catch ex As Exception
                                                 failure = ex
                                             End Try
                                         End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The main window, My.Forms.C_BasicInfo, loaded and shown (on the UI thread).</summary>
    Public Function MainForm() As DORTELOR.C_BasicInfo
        Dim frm As DORTELOR.C_BasicInfo = Nothing
        OnUi(Sub()
                 If Not started Then
                     Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                     ' The program's file dialogs open on the desktop folder, as on a desktop machine.
                     IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
                     CommonLog.Loggers.Out()
                     CommonUtils.P_strTiming = CStr(GetType(DORTELOR.C_BasicInfo).GetField("C_TIMING", BindingFlags.NonPublic Or BindingFlags.Static).GetRawConstantValue())
                     started = True
                 End If
                 frm = CType(DefaultInstance("C_BasicInfo"), DORTELOR.C_BasicInfo)
                 If Not frm.Visible Then frm.Show()
                 Application.DoEvents()
             End Sub)
        Return frm
    End Function

    ''' <summary>The program's default instance of a form (My.Forms), as the callers that name the class reach it.</summary>
    Public Function DefaultInstance(ByVal formName As String) As Form
        Dim myProject As Type = GetType(DORTELOR.C_BasicInfo).Assembly.GetType("DORTELOR.My.MyProject")
        Dim forms As Object = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing, Nothing)
        Return CType(forms.GetType().GetProperty(formName).GetValue(forms, Nothing), Form)
    End Function

    ''' <summary>A control, menu item or field of a program object, by its name in the code.</summary>
    Public Function Member(ByVal o As Object, ByVal name As String) As Object
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase
        Dim p As PropertyInfo = o.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(name, flags).GetValue(o)
    End Function

    ''' <summary>Clicks a button or menu item of a program form, by its name in the code.</summary>
    Public Sub Click(ByVal o As Object, ByVal name As String)
        Dim item As Object = Member(o, name)
        If TypeOf item Is ToolStripItem Then CType(item, ToolStripItem).PerformClick() Else CType(item, Button).PerformClick()
    End Sub

    ''' <summary>The text of a message code in the current language, its markers kept.</summary>
    Public Function Msg(ByVal code As String) As String
        Dim text As String = ""
        CommonUtils.P_FuncMsgGet(code, text)
        Return text
    End Function

    Private Sub EnsureUiThread()
        If marshal IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  marshal = New Control()
                                  marshal.CreateControl()
                                  Dim h As IntPtr = marshal.Handle
                                  Dim answerer As New System.Windows.Forms.Timer With {.Interval = 150}
                                  AddHandler answerer.Tick, AddressOf AnswerMessageBoxes
                                  answerer.Start()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        ' Mono's Form finalizer touches the owner form's font, which is gone at process exit: the
        ' windows seen open during the run are left unfinalized.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() formsSeen.Concat(Application.OpenForms.Cast(Of Form)()).ToList().ForEach(AddressOf GC.SuppressFinalize)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        dialogsSeen.RemoveWhere(Function(x) Not Application.OpenForms.Cast(Of Form)().Contains(x))
        fileDialogsAnswered.RemoveWhere(Function(x) Not Application.OpenForms.Cast(Of Form)().Contains(x))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            formsSeen.Add(f)
            If f.GetType().Name = "DialogForm" Then AnswerFileDialog(f)
            If OnNextDialog.Count > 0 AndAlso f.Modal AndAlso f.GetType().Assembly Is GetType(DORTELOR.C_BasicInfo).Assembly AndAlso dialogsSeen.Add(f) Then
                Dim act As Action(Of Form) = OnNextDialog.Dequeue()
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        act(f)
                                                    Catch ex As Exception
                                                        Shown.Add("OnNextDialog: " & ex.Message)
                                                    Finally
                                                        If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                                        dialogsSeen.Remove(f) ' Mono keeps a closed dialog Visible and in OpenForms
                                                    End Try
                                                End Sub))
            End If
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim textField As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Shown.Add(If(textField Is Nothing, f.Text, CStr(textField.GetValue(f))))
            f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
        Next
    End Sub

    Private Sub AnswerFileDialog(ByVal f As Form)
        Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim dlg As Object = f.GetType().GetField("owner", flags).GetValue(f)
        If Not TypeOf dlg Is FileDialog Then Return
        If FileAnswers.Count = 0 Then
            f.DialogResult = DialogResult.Cancel
            Return
        End If
        If Not fileDialogsAnswered.Add(f) Then Return
        CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = FileAnswers.Dequeue()
        ' Posted, so that a message box the dialog opens is answered by the next tick.
        f.BeginInvoke(New MethodInvoker(Sub() GetType(FileDialog).GetMethod("OnClickOpenSaveButton", flags).Invoke(dlg, New Object() {Nothing, EventArgs.Empty})))
    End Sub
End Module
