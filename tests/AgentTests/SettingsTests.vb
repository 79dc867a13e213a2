Imports Microsoft.Win32

''' <summary>
''' Two test classes check the Agent's settings form. SettingsTests covers what it shows on opening,
''' with the registry key Software\UICA\Save empty or filled in by hand, and the tray menu's about
''' box. ConnectTests fills the form in connect-to-server mode and presses OK or Cancel. It then
''' checks the saved registry values, the share folder and desktop shortcut, the FTP users file and
''' Timer1. OpenAgent deletes the registry key first, so each test starts from defaults.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub OpensWithDefaultsWhenNothingIsSaved()
        ' OpenAgent has just deleted Software\UICA, so every field below shows its built-in
        ' default.
        Dim f = OpenAgent()
        Assert.True(f.Visible)
        Assert.Equal("localhost", f.TextBoxDataStoreServerName.Text)
        Assert.Equal("5432", f.TextBoxDataStoreServerPortNumber.Text)
        Assert.Equal("postgres", f.TextBoxUsername.Text)
        Assert.Equal("", f.TextBoxPassword.Text)
        ' The default share path is a drive path, whatever platform the tests run on.
        Assert.Equal("C:\UICShare", f.TextBoxUICSharePath.Text)
        Assert.True(f.RadioButtonAddUsers.Checked)
        Assert.True(f.Freemode)
        f.Close()
    End Sub

    <Fact>
    Public Sub OpensWithTheSavedSettings()
        ' A new instance is used, not OpenAgent's default one, so the registry can be filled
        ' before Show loads it.
        Dim f As New UICrawlerAgent()
        Dim saved = Registry.CurrentUser.CreateSubKey("Software\UICA\Save")
        saved.SetValue("0", "Save")
        saved.SetValue("4", "db.example")
        saved.SetValue("5", "6543")
        saved.SetValue("6", "alice")
        ' The password is stored encrypted with the form's own public_key, so loading has to
        ' decrypt it back to "secret pw".
        saved.SetValue("7", UICrawlerCommon.EncryptString("secret pw", f.public_key))
        saved.SetValue("8", "/tmp/uicshare")
        saved.SetValue("9", "1")
        saved.SetValue("11", "/usr/lib/postgresql/15/bin")
        saved.SetValue("12", "0")
        saved.Close()
        ' The form reads the registry values as it is shown, and DoEvents lets that finish before
        ' the fields are checked.
        f.Show()
        Application.DoEvents()
        Assert.Equal("db.example", f.TextBoxDataStoreServerName.Text)
        Assert.Equal("6543", f.TextBoxDataStoreServerPortNumber.Text)
        Assert.Equal("alice", f.TextBoxUsername.Text)
        Assert.Equal("secret pw", f.TextBoxPassword.Text)
        Assert.Equal("/tmp/uicshare", f.TextBoxUICSharePath.Text)
        Assert.Equal("/usr/lib/postgresql/15/bin", f.TextBoxPostgrePath.Text)
        Assert.True(f.RadioButtonConnecttoServer.Checked)
        Assert.True(f.CheckBoxButtonAddFTPNetShare.Checked)
        f.Close()
        ' The key is removed so the values saved here don't reach the tests that follow.
        Registry.CurrentUser.DeleteSubKeyTree("Software\UICA", False)
    End Sub

    <Fact>
    Public Sub TrayMenuAboutOpensTheAboutBox()
        Dim f = OpenAgent()
        f.ToolStripMenuItemAbout.PerformClick()
        Application.DoEvents()
        ' Single fails if the menu item opened no about box or more than one.
        Dim about = Application.OpenForms.OfType(Of UICrawlerAgentAboutBox)().Single()
        Assert.True(about.Visible)
        about.OKButton.PerformClick()
        Application.DoEvents()
        ' The about box's OK closes it, not just hides it, so it leaves OpenForms.
        Assert.Empty(Application.OpenForms.OfType(Of UICrawlerAgentAboutBox)())
        f.Close()
    End Sub

End Class

''' <summary>
''' These tests press the Agent's OK and Cancel buttons in connect-to-server mode.
''' </summary>
Public Class ConnectTests

    <Fact>
    Public Sub ConnectToServerSavesTheSettingsMakesTheShareAndPolls()
        ' The login needs a real role and database, made through the Users window.
        MakeUser("uictest_agent", "agentpw")
        Dim agent = OpenAgent()
        FillSettings(agent, False, "uictest_agent", "agentpw")
        agent.OK.PerformClick()
        Application.DoEvents()

        ' A successful connect hides the form and starts polling.
        Assert.False(agent.Visible)
        Assert.True(agent.Timer1.Enabled)
        Assert.True(IO.Directory.Exists(IO.Path.Combine(SharePath, "uictest_agent", Net.Dns.GetHostName())))
        Dim shortcut = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "UICrawler Shared Folder.lnk")
        ' The shortcut file names the share folder. Its backslashes are turned into forward
        ' slashes so it compares with SharePath on this platform.
        Assert.Contains(IO.Path.Combine(SharePath, "uictest_agent"), IO.File.ReadAllText(shortcut).Replace("\", "/"))
        Dim saved = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\UICA\Save")
        Assert.Equal("uictest_agent", saved.GetValue("6"))
        ' Decrypting with the form's key must give back the typed password.
        Assert.Equal("agentpw", UICrawlerCommon.DecryptString(saved.GetValue("7"), agent.public_key))
        Assert.Equal("0", saved.GetValue("12"))
        ' The account tools run without being waited on, so FtpUserLine retries until the user's
        ' line ends with the share path. The line holds the name, password and path, separated by
        ' tabs.
        Assert.Equal("uictest_agent" & vbTab & "agentpw" & vbTab & SharePath, FtpUserLine("uictest_agent", Function(l) l IsNot Nothing AndAlso l.EndsWith(SharePath)))
        ' The timer is stopped so this Agent doesn't keep polling while later tests run.
        agent.Timer1.Stop()
    End Sub

    <Fact>
    Public Sub AnEmptyFieldTurnsPinkAndNothingHappens()
        Dim agent = OpenAgent()
        FillSettings(agent, False, "", "pw")
        agent.OK.PerformClick()
        ' Only the empty field turns pink. The filled password field keeps the normal window
        ' colour.
        Assert.Equal(Color.LightPink, agent.TextBoxUsername.BackColor)
        Assert.Equal(SystemColors.Window, agent.TextBoxPassword.BackColor)
        Assert.True(agent.Visible)
        Assert.False(agent.Timer1.Enabled)
        ' Nothing was saved, since the key still doesn't exist.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\UICA\Save"))
    End Sub

    <Fact>
    Public Sub CancelHidesAndLoginInfoShowsTheSettingsAgain()
        Dim agent = OpenAgent()
        ' The timer is started first, so that Cancel stopping it can be seen.
        agent.Timer1.Start()
        agent.Cancel.PerformClick()
        Assert.False(agent.Visible)
        Assert.False(agent.Timer1.Enabled)
        ' The tray's login item shows the hidden settings form again.
        agent.ToolStripMenuItemLoginInfo.PerformClick()
        Assert.True(agent.Visible)
    End Sub

End Class
