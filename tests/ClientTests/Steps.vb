Imports System.IO
Imports Microsoft.Win32
Imports Npgsql

' What the tests do as a user would, and the data store checks they make.
Module Steps

    Public ReadOnly User As String = If(Environment.GetEnvironmentVariable("UIC_TEST_USER"), "uictest_client")
    Public Const Password As String = "clientpw"

    ' The user's role and database, made anew from user.sql.
    Public Sub MakeUser()
        If UICrawlerCommon.PSQL IsNot Nothing Then UICrawlerCommon.PSQL.Close()
        Execute("postgres", "drop database if exists " & User & " with (force)")
        Execute("postgres", "drop role if exists " & User)
        Execute("postgres", "create role " & User & " login password '" & Password & "'")
        Execute("postgres", "create database " & User & " owner " & User)
        Using conn As New NpgsqlConnection("server=localhost;user id=" & User & ";password=" & Password & ";database=" & User)
            conn.Open()
            Call New NpgsqlCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "user.sql")), conn).ExecuteNonQuery()
        End Using
    End Sub

    ' The Client as the program starts it (its default instance), with nothing saved.
    Public Function OpenClient() As FormUICrawlerClient
        Registry.CurrentUser.DeleteSubKeyTree("Software\UIC", False)
        WindowsApplication1.My.MyProject.Forms.UICrawlerClientLoginForm = Nothing
        WindowsApplication1.My.MyProject.Forms.FormUICrawlerClient = Nothing
        Dim client = WindowsApplication1.My.MyProject.Forms.FormUICrawlerClient
        client.Show()
        Application.DoEvents()
        Return client
    End Function

    ' The login form's OK with these fields.
    Public Sub LogIn(user As String, password As String)
        Dim login = Application.OpenForms.OfType(Of UICrawlerClientLoginForm)().Single()
        login.TextBoxDataStoreServerName.Text = "localhost"
        login.TextBoxDataStorePortNumber.Text = "5432"
        login.UsernameTextBox.Text = user
        login.PasswordTextBox.Text = password
        login.OK.PerformClick()
        Application.DoEvents()
    End Sub

    ' The Client logged in as the test user.
    Public Function LoggedInClient() As FormUICrawlerClient
        MakeUser()
        Dim client = OpenClient()
        LogIn(User, Password)
        Return client
    End Function

End Module
