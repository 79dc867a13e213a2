Public Class UsersTests

    <Fact>
    Public Sub AddUsersOpensTheUsersWindowOnlyWithThePostgresPassword()
        Dim agent = OpenAgent()
        FillSettings(agent, True, "postgres", "not the password")
        ' MessageBoxOf runs the click and returns the message box text. A wrong postgres password
        ' stops at that error.
        Assert.Equal("Account Error: Connection Failed.", MessageBoxOf(Sub() agent.OK.PerformClick()))
        Assert.Empty(Application.OpenForms.OfType(Of UICrawlerAgentUsers)())

        Dim users = OpenUsersWindow()
        Dim pgpass = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "postgresql", "pgpass.conf")
        ' A successful admin login writes a pgpass.conf line of the form
        ' host:port:*:postgres:password.
        Assert.Equal("localhost:5432:*:postgres:" & PostgresPassword, IO.File.ReadAllText(pgpass).Trim())
        ' Add-users mode doesn't start polling, unlike connecting.
        Assert.False(agent.Timer1.Enabled)
        users.ButtonUsersClose.PerformClick()
        Assert.False(users.Visible)
    End Sub

    <Fact>
    Public Sub SubmitMakesAUserThenUpdatesItEditLoadsItAndDeleteRemovesIt()
        DropUser("uictest_admin")
        Dim users = OpenUsersWindow()
        SubmitUser(users, "uictest_admin", "firstpw", "first memo")

        ' Submitting a new name creates a login role of that name.
        Assert.Equal(1L, Execute("postgres", "select count(*) from pg_roles where rolname = @p0", "uictest_admin"))
        ' The user's own database gets the maindb, providedmachine and userinfo tables, owned by
        ' the new role, as the next check shows.
        Assert.Equal(3L, Execute("uictest_admin", "select count(*) from information_schema.tables where table_name in ('maindb', 'providedmachine', 'userinfo') and table_schema = 'public'"))
        Assert.Equal("uictest_admin", Execute("uictest_admin", "select tableowner from pg_tables where tablename = 'maindb'"))
        Dim stored As String = Execute("postgres", "select userpassword from userinfomain where username = @p0", "uictest_admin")
        ' The admin table doesn't hold the password as typed.
        Assert.DoesNotContain("firstpw", stored)
        Assert.Equal("first memo", Execute("uictest_admin", "select usermemo from userinfo where username = @p0", "uictest_admin"))
        Assert.StartsWith("uictest_admin" & vbTab & "firstpw" & vbTab, FtpUserLine("uictest_admin", Function(l) l IsNot Nothing))
        ' The grid already lists the new user without a reload.
        Dim row = users.DataGridViewUsers.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ColumnUsersUserName").Value = "uictest_admin")

        ' Submitting the same name a second time updates the user instead of failing.
        SubmitUser(users, "uictest_admin", "secondpw", "second memo")
        ' A new password changes the stored value.
        Assert.NotEqual(stored, Execute("postgres", "select userpassword from userinfomain where username = @p0", "uictest_admin"))
        Assert.Equal("second memo", Execute("uictest_admin", "select usermemo from userinfo where username = @p0", "uictest_admin"))

        ' The password box is emptied first, to show that Edit doesn't fill it back in.
        users.TextBoxUsersPassword.Text = ""
        row = users.DataGridViewUsers.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ColumnUsersUserName").Value = "uictest_admin")
        row.Cells("ColumnUsersSelect").Value = True
        ' Edit loads the ticked row's memo into the form.
        users.ButtonUsersEdit.PerformClick()
        Assert.Equal("", users.TextBoxUsersPassword.Text)
        Assert.Equal("second memo", users.TextBoxUsersMemo.Text)
        ' Submitted with the password left empty, the user keeps the password.
        users.TextBoxUsersMemo.Text = "third memo"
        users.ButtonUsersSubmit.PerformClick()
        Assert.Equal("third memo", Execute("uictest_admin", "select usermemo from userinfo where username = @p0", "uictest_admin"))
        ' The FTP account still has the second password after this submit.
        Assert.StartsWith("uictest_admin" & vbTab & "secondpw" & vbTab, FtpUserLine("uictest_admin", Function(l) l IsNot Nothing))
        ' Opening a connection with the second password proves the database role kept it.
        Using conn As New Npgsql.NpgsqlConnection("server=localhost;user id=uictest_admin;password=secondpw;database=uictest_admin")
            conn.Open()
        End Using

        row = users.DataGridViewUsers.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ColumnUsersUserName").Value = "uictest_admin")
        row.Cells("ColumnUsersSelect").Value = True

        ' Delete removes the ticked user's admin row, role, database, grid row and FTP line, as
        ' the checks below show.
        users.ButtonUsersDelete.PerformClick()
        Assert.Null(Execute("postgres", "select username from userinfomain where username = @p0", "uictest_admin"))
        Assert.Equal(0L, Execute("postgres", "select count(*) from pg_roles where rolname = @p0", "uictest_admin"))
        Assert.Equal(0L, Execute("postgres", "select count(*) from pg_database where datname = @p0", "uictest_admin"))
        Assert.DoesNotContain(users.DataGridViewUsers.Rows.Cast(Of DataGridViewRow)(), Function(r) r.Cells("ColumnUsersUserName").Value = "uictest_admin")
        ' FtpUserLine waits here until the line is gone, and returns Nothing then.
        Assert.Null(FtpUserLine("uictest_admin", Function(l) l Is Nothing))
        users.Close()
    End Sub

    <Fact>
    Public Sub AUserNameInUpperCaseMakesTheUserInLowerCase()
        DropUser("uictest_upper")
        Dim users = OpenUsersWindow()
        ' The name is typed in mixed case, and every place that stores it uses it in lower case.
        SubmitUser(users, "UICTest_Upper", "upperpw", "upper memo")
        Assert.Equal("upper memo", Execute("uictest_upper", "select usermemo from userinfo where username = @p0", "uictest_upper"))
        Assert.Equal("uictest_upper", Execute("postgres", "select username from userinfomain where username = @p0", "uictest_upper"))
        users.Close()
        DropUser("uictest_upper")
    End Sub

End Class
