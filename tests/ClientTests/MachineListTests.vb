Imports System.IO

''' <summary>
''' Tests for the Machine List tab. A private helper logs in, inserts a second providedmachine row
''' for the test user and switches to the tab. The tests then drive the grid, buttons and dialogs,
''' and check both the form and the data store through Execute. One test checks that ticking a
''' second machine is refused. The other uploads a file into a temporary share folder, then lists,
''' downloads and deletes it.
''' </summary>
Public Class MachineListTests

    ' The Client's Machine List tab, after an Agent on machine2 registered it beside machine1.
    Private Function MachineList(machine2 As String) As FormUICrawlerClient
        Dim client = LoggedInClient()
        ' Execute binds @p0 to the machine name and @p1 to the user name in argument order.
        Execute(User, "insert into providedmachine values(@p0, @p1, 0, '127.0.0.1', 'Unix', '', now(), now())", machine2, User)
        client.TabControlUICrawler.Focus()
        client.TabControlUICrawler.SelectedTab = client.TabPageMachineList
        Return client
    End Function

    <Fact>
    Public Sub TickingASecondMachineInFreeModeIsRefused()
        Dim client = MachineList("machine2")
        Dim grid = client.DataGridViewFileUpload
        Dim use = grid.Rows(1).Cells("ColumnMachineUse")
        ' Row 1 is first checked to be machine2, so the refusal below concerns the inserted
        ' machine and not machine1.
        Assert.Equal("machine2", grid.Rows(1).Cells("ColumnMachineMachineName").Value)
        ' Mono's grid commits a click on the box straight to its value.
        Assert.Equal("Machine Limit: Machine cannot be added any more.", MessageBoxOf(Sub() use.Value = True))
        ' The refusal must hold in both places: the cell is unticked, and the table keeps
        ' machineuse 0 for machine2 and 1 for machine1.
        Assert.False(CBool(use.Value))
        Assert.Equal(0, Execute(User, "select machineuse from providedmachine where machinename = 'machine2'"))
        Assert.Equal(1, Execute(User, "select machineuse from providedmachine where machinename = 'machine1'"))
        client.Close()
    End Sub

    <Fact>
    Public Sub AFileUploadedToAMachinesFtpFolderIsListedDownloadedAndDeleted()
        ' The FTP account and task folder the Agent on this machine makes for the user.
        Dim share = Path.Combine(Path.GetTempPath(), "uic-tests-share")
        Dim taskFolder = Path.Combine(share, User, Net.Dns.GetHostName())
        ' The folder is emptied and recreated so that the final empty-folder check sees only files
        ' made by this test.
        If Directory.Exists(taskFolder) Then Directory.Delete(taskFolder, True)
        Directory.CreateDirectory(taskFolder)
        ' It runs without the shell and blocks until exit, so the account exists before the
        ' upload.
        Process.Start(New ProcessStartInfo("ftcadd.exe", "-u " & User & " -p " & Password & " -d " & share) With {.UseShellExecute = False}).WaitForExit()
        Dim upload = Path.Combine(Path.GetTempPath(), User & "-app.txt")
        File.WriteAllText(upload, "TITLE|1|Uploaded")
        Dim download = Path.Combine(Path.GetTempPath(), User & "-downloaded.txt")
        ' A leftover download from an earlier run cannot make the content check pass.
        File.Delete(download)

        Dim client = MachineList(Net.Dns.GetHostName())
        ' The machine's row header clicked.
        client.DataGridViewFileUpload.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(1).Value = Net.Dns.GetHostName()).Selected = True
        client.TextBoxUploadFilePath.Text = upload
        client.ButtonFTPFileUpload.PerformClick()
        Assert.Equal("TITLE|1|Uploaded", File.ReadAllText(Path.Combine(taskFolder, User & "-app.txt")))
        ' 16 is the byte count of TITLE|1|Uploaded as WriteAllText writes it.
        Assert.Equal({User & "-app.txt", "16"}, {client.lviFolder.Items(0).Text, client.lviFolder.Items(0).SubItems(1).Text})

        client.lviFolder.Items(0).Selected = True
        FileDialogOf(client.SaveFileDialogFTPDownload, download, Sub() client.ButtonFTPFileDownload.PerformClick())
        Assert.Equal("TITLE|1|Uploaded", File.ReadAllText(download))

        ' Delete acts on the still-selected item and must empty both the folder and the list.
        client.ButtonFTPFileDelete.PerformClick()
        Assert.Empty(Directory.GetFiles(taskFolder))
        Assert.Empty(client.lviFolder.Items)
        client.Close()
    End Sub

End Class
