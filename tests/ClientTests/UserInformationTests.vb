Imports Microsoft.Win32

''' <summary>
''' Tests of the User Information tab: the rules for a password change, and free-mode registration.
''' The change lambda fills both password boxes, clicks the button and returns the caption and text
''' of the message box, after answering it. A successful change stores the encrypted password with
''' updatestatus 1 and disposes the client. The free lambda checks the free-mode state of the form
''' before and after a registration word is submitted.
''' </summary>
Public Class UserInformationTests

    <Fact>
    Public Sub ANewPasswordMustHaveEightCharactersBeConfirmedAndDiffer()
        Dim client = LoggedInClient()
        client.TabControlUICrawler.SelectedTab = client.TabPageUserInformation
        Dim change = Function(newPassword As String, confirmed As String) As String
                         client.TextBoxUserInformationNewPassword.Text = newPassword
                         client.TextBoxUserInformationNewPasswordConfirm.Text = confirmed
                         Return MessageBoxOf(Sub() client.ButtonUserInfomationChangePassword.PerformClick())
                     End Function
        Dim refused = "Information: New Password is incorrect. (New Password has to be 8 characters or more.)"
        ' Five characters is under the minimum of eight, and the new-password box also turns
        ' LightPink.
        Assert.Equal(refused, change("short", "short"))
        Assert.Equal(Color.LightPink, client.TextBoxUserInformationNewPassword.BackColor)
        ' A password of sufficient length that its confirmation does not match gets the same
        ' refusal.
        Assert.Equal(refused, change("longenough", "different"))
        ' Reusing the current password gets its own message, not the refusal.
        Assert.Equal("Information: Password was not chenged.", change(Password, Password))
        Assert.Equal("Information: If you change your password, you have to login again.", change("longenough", "longenough"))
        ' The stored value must equal EncryptString of the new password with the form's
        ' public_key. Then the client is disposed, forcing a new login.
        Assert.Equal(UICrawlerCommon.EncryptString("longenough", client.public_key) & " 1", Execute(User, "select concat_ws(' ', userpassword, updatestatus) from userinfo"))
        Assert.True(client.IsDisposed)
    End Sub

    <Fact>
    Public Sub FreeModeHidesCombinationViewAndImportExportAndAWordThatIsNoKeyKeepsIt()
        Dim client = LoggedInClient()
        Dim free = Sub()
                       Assert.DoesNotContain("Combination View", client.TabControlUICrawler.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
                       Assert.False(client.ToolStripMenuItemInport.Enabled)
                       Assert.False(client.ToolStripMenuItemExport.Enabled)
                       Assert.Equal("Free Version", client.TextBoxUserInformationLicense.Text)
                   End Sub
        free()
        client.TabControlUICrawler.SelectedTab = client.TabPageUserInformation
        client.TextBoxUserInformationRegistration.Text = "hello"
        client.ButtonRegistrationSubmit.PerformClick()
        free()
        ' The word is still saved under Regist value 1, while userinfo stays Free with
        ' machinelimit 1.
        Assert.Equal("hello", Registry.CurrentUser.OpenSubKey("Software\UIC\Regist").GetValue("1"))
        Assert.Equal("Free 1", Execute(User, "select concat_ws(' ', registration, machinelimit) from userinfo"))
        client.Close()
    End Sub

End Class
