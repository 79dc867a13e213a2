Imports System.IO
Imports Microsoft.Win32
Imports Npgsql

' What the tests do as a user would, and the data store checks they make.
Module Steps

    Public Const PostgresBin As String = "/usr/lib/postgresql/15/bin"
    Public ReadOnly SharePath As String = Path.Combine(Path.GetTempPath(), "uic-tests-share")

    ' The Agent as the program starts it (its default instance), with nothing saved.
    Public Function OpenAgent() As UICrawlerAgent
        Registry.CurrentUser.DeleteSubKeyTree("Software\UICA", False)
        WindowsApplication1.My.MyProject.Forms.UICrawlerAgentUsers = Nothing
        WindowsApplication1.My.MyProject.Forms.UICrawlerAgent = Nothing
        Dim agent = WindowsApplication1.My.MyProject.Forms.UICrawlerAgent
        agent.Show()
        Application.DoEvents()
        Return agent
    End Function

    Public Sub FillSettings(agent As UICrawlerAgent, addUsers As Boolean, user As String, password As String)
        If addUsers Then agent.RadioButtonAddUsers.Checked = True Else agent.RadioButtonConnecttoServer.Checked = True
        agent.TextBoxDataStoreServerName.Text = "localhost"
        agent.TextBoxDataStoreServerPortNumber.Text = "5432"
        agent.TextBoxUsername.Text = user
        agent.TextBoxPassword.Text = password
        agent.TextBoxPostgrePath.Text = PostgresBin
        agent.TextBoxUICSharePath.Text = SharePath
    End Sub

    ' Settings OK as postgres: the Users window.
    Public Function OpenUsersWindow() As UICrawlerAgentUsers
        Dim agent = OpenAgent()
        FillSettings(agent, True, "postgres", PostgresPassword)
        agent.OK.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of UICrawlerAgentUsers)().Single()
    End Function

    Public Sub SubmitUser(users As UICrawlerAgentUsers, name As String, password As String, memo As String)
        users.TextBoxUsersUserName.Text = name
        users.TextBoxUsersPassword.Text = password
        users.TextBoxUsersMemo.Text = memo
        users.ButtonUsersSubmit.PerformClick()
    End Sub

    ' A user made through the Users window, as the Agent's admin does it.
    Public Sub MakeUser(name As String, password As String)
        DropUser(name)
        Dim users = OpenUsersWindow()
        SubmitUser(users, name, password, "made by a test")
        users.Close()
        WindowsApplication1.My.MyProject.Forms.UICrawlerAgent.Timer1.Stop()
    End Sub

    Public Sub DropUser(name As String)
        If UICrawlerCommon.PSQL IsNot Nothing Then UICrawlerCommon.PSQL.Close()
        Try
            Execute("postgres", "delete from userinfomain where username = @p0", name)
        Catch ex As PostgresException
        End Try
        Execute("postgres", "drop database if exists " & name & " with (force)")
        Execute("postgres", "drop role if exists " & name)
    End Sub

    ' The FTP stand-in's users file line of a user, once it meets the condition (the account tools
    ' run without being waited for); Nothing when the user has none.
    Public Function FtpUserLine(name As String, condition As Func(Of String, Boolean)) As String
        Dim file = Environment.GetEnvironmentVariable("UIC_FTP_USERS")
        Dim line As String = Nothing
        For tries = 1 To 50
            line = If(IO.File.Exists(file), IO.File.ReadAllLines(file).FirstOrDefault(Function(l) l.StartsWith(name & vbTab)), Nothing)
            If condition(line) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return line
    End Function

End Module
