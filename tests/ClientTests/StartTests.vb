Imports Microsoft.Win32

''' <summary>
''' Tests of how the Client starts and ends: reconnecting from a saved login, clearing that login on
''' close, and closing the window through Cancel on the login form. They build on LoggedInClient and
''' OpenClient from Steps.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ASavedLoginReconnectsTheNextClientAndListsTheJobs()
        Dim first = LoggedInClient()
        ' Once the shared connection is closed, the second window must reconnect from the saved
        ' login with no message box and no login form.
        UICrawlerCommon.PSQL.Close()
        Dim another As New FormUICrawlerClient()
        Assert.Null(MessageBoxOf(Sub() another.Show()))
        Assert.True(another.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of UICrawlerClientLoginForm)())
        Assert.Equal(2, another.DataGridViewExecute.Rows.Count)
        another.Close()
        first.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClearsTheSavedLogin()
        LoggedInClient().Close()
        Dim info = Registry.CurrentUser.OpenSubKey("Software\UIC\Info")
        ' After closing, Info holds only value 0, set to Logoff.
        Assert.Equal({"0"}, info.GetValueNames())
        Assert.Equal("Logoff", info.GetValue("0"))
    End Sub

    <Fact>
    Public Sub CancelOnTheLoginFormClosesTheWindowToo()
        Dim client = OpenClient()
        Application.OpenForms.OfType(Of UICrawlerClientLoginForm)().Single().Cancel.PerformClick()
        Assert.True(client.IsDisposed)
    End Sub

End Class
