''' <summary>
''' Checks the first view of the Client before login: its title, the visible login form, the tab
''' order, some designer captions, the location choices and the exact size of the tab control.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub TheWindowOpensUnderTheLoginFormWithItsFiveTabs()
        Dim client = OpenClient()
        Assert.Equal("UICrawler", client.Text)
        Assert.True(Application.OpenForms.OfType(Of UICrawlerClientLoginForm)().Single().Visible)
        Assert.Equal({"Single View", "Combination View", "Execute", "Machine List", "User Information"},
                     client.TabControlUICrawler.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
        Assert.Equal("Submit", client.ButtonMainSubmit.Text)
        Assert.Equal("BTN", client.CheckBoxEnableBTN.Text)
        Assert.Equal("App Name", client.ColumnMainAppName.HeaderText)
        Assert.Equal({"ftp", "local", "web"}, client.ComboBoxMainLocation.Items.Cast(Of String)())
        ' The size is compared exactly, so any change to the tab control's size fails here.
        Assert.Equal(New Size(1134, 813), client.TabControlUICrawler.Size)
        client.Close()
    End Sub

End Class
