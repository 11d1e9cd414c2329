Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensBehindTheExpiryCheck()
        ' Starts the program once, shared by all tests, and shows the main window.
        Dim frm = MainForm()
        ' OnUi runs these checks on the UI thread and rethrows any failure to the test.
        OnUi(Sub()
                 Assert.True(frm.Visible)
                 Assert.False(String.IsNullOrEmpty(Common.CommonUtils.P_strDataPath))
                 Assert.True(IO.Directory.Exists(Common.ComCConstDORTELOR.P_strTempPath))
             End Sub)
    End Sub
End Class
