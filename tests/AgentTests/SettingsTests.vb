Imports Microsoft.Win32

Public Class SettingsTests

    Private Shared Function OpenAgent() As UICrawlerAgent
        Dim f As New UICrawlerAgent()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub OpensWithDefaultsWhenNothingIsSaved()
        Registry.CurrentUser.DeleteSubKeyTree("Software\UICA", False)
        Dim f = OpenAgent()
        Assert.True(f.Visible)
        Assert.Equal("localhost", f.TextBoxDataStoreServerName.Text)
        Assert.Equal("5432", f.TextBoxDataStoreServerPortNumber.Text)
        Assert.Equal("postgres", f.TextBoxUsername.Text)
        Assert.Equal("", f.TextBoxPassword.Text)
        Assert.Equal("C:\UICShare", f.TextBoxUICSharePath.Text)
        Assert.True(f.RadioButtonAddUsers.Checked)
        Assert.True(f.Freemode)
        f.Close()
    End Sub

    <Fact>
    Public Sub OpensWithTheSavedSettings()
        Dim f As New UICrawlerAgent()
        Dim saved = Registry.CurrentUser.CreateSubKey("Software\UICA\Save")
        saved.SetValue("0", "Save")
        saved.SetValue("4", "db.example")
        saved.SetValue("5", "6543")
        saved.SetValue("6", "alice")
        saved.SetValue("7", G11n.EncryptString("secret pw", f.public_key))
        saved.SetValue("8", "/tmp/uicshare")
        saved.SetValue("9", "1")
        saved.SetValue("11", "/usr/lib/postgresql/15/bin")
        saved.SetValue("12", "0")
        saved.Close()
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
        Registry.CurrentUser.DeleteSubKeyTree("Software\UICA", False)
    End Sub

    <Fact>
    Public Sub TrayMenuAboutOpensTheAboutBox()
        Dim f = OpenAgent()
        f.ToolStripMenuItemAbout.PerformClick()
        Application.DoEvents()
        Dim about = Application.OpenForms.OfType(Of UICrawlerAgentAboutBox)().Single()
        Assert.Contains("UICrawlerAgent", about.LabelProduct.Text)
        about.OKButton.PerformClick()
        Application.DoEvents()
        Assert.Empty(Application.OpenForms.OfType(Of UICrawlerAgentAboutBox)())
        f.Close()
    End Sub

End Class
