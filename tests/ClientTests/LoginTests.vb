Imports Microsoft.Win32

''' <summary>
''' Login tests check that a good login closes the login form, lists the jobs and saves the login to
''' the registry. A failed login or an empty field keeps the form open.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Sub AGoodLoginEnablesTheWindowListsTheJobsAndIsSaved()
        Dim client = LoggedInClient()
        Assert.True(client.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of UICrawlerClientLoginForm)())
        Assert.Equal(2, client.DataGridViewExecute.Rows.Count)
        ' A successful login is recorded under Software\UIC\Info.
        Assert.Equal("Login", Registry.CurrentUser.OpenSubKey("Software\UIC\Info").GetValue("0"))
        client.Close()
    End Sub

    <Fact>
    Public Sub AWrongPasswordOrAnEmptyFieldKeepsTheLoginFormOpen()
        MakeUser()
        Dim client = OpenClient()
        ' A wrong password shows the connection error.
        Assert.Equal("Account Error: Connection Failed.", MessageBoxOf(Sub() LogIn(User, "wrong password")))
        LogIn(User, "")
        Dim form = Application.OpenForms.OfType(Of UICrawlerClientLoginForm)().Single()
        Assert.Equal(Color.LightPink, form.PasswordTextBox.BackColor)
        ' Only the empty password field turns pink.
        Assert.Equal(SystemColors.Window, form.UsernameTextBox.BackColor)
        Assert.Empty(client.DataGridViewExecute.Rows)
        ' No login was saved.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\UIC\Info"))
        client.Close()
    End Sub

End Class
