Imports System.IO

''' <summary>
''' The client's Execute tab lists jobs from maindb and changes them. LoggedInClient starts each
''' test with two jobs, ids 1 and 2. Listed reads the grid's job ids in order. Press ticks one job's
''' select box and clicks a button, moving the focus the way a mouse would. Each test compares the
''' grid with the rows in the user's database. The export test answers the save dialog from a timer,
''' because the dialog blocks the click that opened it.
''' </summary>
Public Class ExecuteTabTests

    ' The Execute tab as the user opens it after logging in.
    Private Function ExecuteTab() As FormUICrawlerClient
        Dim client = LoggedInClient()
        client.TabControlUICrawler.SelectedTab = client.TabPageExecute
        Application.DoEvents()
        Return client
    End Function

    Private Function Listed(client As FormUICrawlerClient) As String
        ' Ids are joined by spaces, so an empty grid gives "".
        Return String.Join(" ", client.DataGridViewExecute.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("ColumnMainID").Value))
    End Function

    ' Ticks the job's select box, then presses the button, the focus moving as clicks move it.
    Private Sub Press(client As FormUICrawlerClient, id As String, button As Button)
        ' The grid has focus while the tick is set, then the button takes it, as clicking the cell
        ' and then the button would do.
        client.ActiveControl = client.DataGridViewExecute
        client.DataGridViewExecute.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ColumnMainID").Value = id).Cells("ColumnMainSelect").Value = True
        client.ActiveControl = button
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub ANewJobIsSubmittedAndListedButNotWithoutNameMachineOrPath()
        Dim client = ExecuteTab()
        ' A location is chosen before Add New, and the new job saves it as local.
        client.ComboBoxMainLocation.SelectedItem = "local"
        client.ButtonExecuteAddNew.PerformClick()
        client.TextBoxMainAppName.Text = "wordpad"
        client.ComboBoxMainMachineName.SelectedItem = "machine1"
        client.TextBoxMainAppPath.Text = "/apps/wordpad.txt"
        client.ButtonMainSubmit.PerformClick()
        ' The new job gets id 3, after the two existing jobs, and starts at status 0.
        Assert.Equal("1 2 3", Listed(client))
        Assert.Equal("wordpad machine1 local 0", Execute(User, "select concat_ws(' ', mainappname, machinename, ftporlocal, statusid) from maindb where mainid = 3"))
        client.ButtonExecuteAddNew.PerformClick()
        client.TextBoxMainAppName.Text = ""
        client.ComboBoxMainMachineName.SelectedItem = ""
        client.TextBoxMainAppPath.Text = ""
        client.ButtonMainSubmit.PerformClick()
        ' All three required fields turn pink.
        Assert.All({client.TextBoxMainAppName, client.ComboBoxMainMachineName, client.TextBoxMainAppPath}, Sub(c) Assert.Equal(Color.LightPink, c.BackColor))
        ' The count stays at 3, so the blank job was not stored.
        Assert.Equal(3L, Execute(User, "select count(*) from maindb"))
        client.Close()
    End Sub

    <Fact>
    Public Sub AnEditedJobIsSubmittedAsUpdatedWithItsTreeNamed()
        Dim client = ExecuteTab()
        ' Fixed times are set so the later check can tell that the create time was kept and the
        ' access time renewed.
        Execute(User, "update maindb set createdate = '2026-01-01 10:00', accessdate = '2026-06-01 10:00' where mainid = 1")
        ' Reload picks up the changed row before it is edited.
        client.ButtonExecuteReload.PerformClick()
        Press(client, "1", client.ButtonExecuteEdit)
        Assert.Equal("first memo", client.TextBoxMainMemo.Text)
        client.TextBoxMainAppName.Text = "editor"
        client.TextBoxMainMemo.Text = "edited memo"
        client.ButtonMainSubmit.PerformClick()
        ' Submitting an edited job sets its status to 4.
        Assert.Equal("editor edited memo 4", Execute(User, "select concat_ws(' ', mainappname, memo, statusid) from maindb where mainid = 1"))
        ' The job's tree root row in u1 (id 1) takes the new app name as its text.
        Assert.Equal("editor", Execute(User, "select uitext from u1 where id = 1"))
        ' The job keeps the date it was made and is updated now.
        Assert.Equal("2026-01-01 10:00:00 t", Execute(User, "select concat_ws(' ', createdate, accessdate > now() - interval '1 minute') from maindb where mainid = 1"))
        ' Status 4 is shown in the grid as Updated.
        Assert.Equal("Updated", client.DataGridViewExecute.Rows(0).Cells("ColumnMainStatus").Value)
        client.Close()
    End Sub

    <Fact>
    Public Sub ExecuteResetClearHideAndDeleteChangeTheTickedJobs()
        Dim client = ExecuteTab()
        ' job reads status and hide flag together, for example "5 0" for status 5, not hidden.
        Dim job = Function() Execute(User, "select concat_ws(' ', statusid, hide) from maindb where mainid = 1")
        ' Execute sets status 1, Reset sets 5, and Clear sets 0. None of them touches hide.
        Press(client, "1", client.ButtonExecuteExecute)
        Assert.Equal("1 0", job())
        Press(client, "1", client.ButtonExecuteReset)
        Assert.Equal("5 0", job())
        Press(client, "1", client.ButtonExecuteClear)
        Assert.Equal("0 0", job())
        ' Hide sets the flag on job 2, and the grid stops listing it.
        Press(client, "2", client.ButtonExecuteHide)
        Assert.Equal("0 1", Execute(User, "select concat_ws(' ', statusid, hide) from maindb where mainid = 2"))
        Assert.Equal("1", Listed(client))
        Press(client, "1", client.ButtonExecuteDelete)
        ' Delete removes job 1's row and drops its u1 table. to_regclass returns SQL null, read as
        ' DBNull.Value.
        Assert.Equal("", Listed(client))
        Assert.Equal("2", Execute(User, "select string_agg(mainid::text, ' ') from maindb"))
        Assert.Equal(DBNull.Value, Execute(User, "select to_regclass('u1')"))
        client.Close()
    End Sub

    <Fact>
    Public Sub TheFiltersNarrowTheList()
        MakeUser()
        Execute(User, "insert into providedmachine values('machine2', 'x', 1, '', '', '', now(), now())")
        ' jsonb_populate_record lays the given fields over a copy of job 2's row. The placeholder
        ' {0} takes the JSON, whose braces and quotes are doubled for String.Format and VB
        ' strings.
        Dim copy = "insert into maindb select (jsonb_populate_record(m, '{0}')).* from maindb m where mainid = 2"
        Execute(User, String.Format(copy, "{""mainid"": 3, ""mainappname"": ""paint"", ""machinename"": ""machine2"", ""ftporlocal"": ""web"", ""statusid"": 1}"))
        ' Job 4 has a root and parent, so it is a child job.
        Execute(User, String.Format(copy, "{""mainid"": 4, ""rootid"": 1, ""prvid"": 1}"))
        ' Job 5 differs from job 2 only in being hidden.
        Execute(User, String.Format(copy, "{""mainid"": 5, ""hide"": 1}"))
        Dim client = OpenClient()
        LogIn(User, Password)
        client.TabControlUICrawler.SelectedTab = client.TabPageExecute
        Dim shown = Function(app As String, memo As String, machine As String, status As String) As String
                        client.ComboBoxMainFilterAppName.Text = app
                        client.TextBoxMainFilterMemo.Text = memo
                        client.ComboBoxMainFilterMachineName.Text = machine
                        client.ComboBoxMainFilterStatus.Text = status
                        client.ButtonExecuteReload.PerformClick()
                        Return Listed(client)
                    End Function
        ' The hidden job 5 is left out by default.
        Assert.Equal("1 2 3 4", shown("All", "", "All", "All"))
        ' Clearing the children box hides the child job 4 without a reload.
        client.CheckBoxExecuteDisplayChildren.Checked = False
        Assert.Equal("1 2 3", Listed(client))
        Assert.Equal("3", shown("paint", "", "All", "All"))
        Assert.Equal("1", shown("All", "first", "All", "All"))
        Assert.Equal("3", shown("All", "", "machine2", "All"))
        ' Only job 1 has a status shown as Completed.
        Assert.Equal("1", shown("All", "", "All", "Completed"))
        client.CheckBoxExecuteDisplayHide.Checked = True
        ' With hidden jobs shown, job 5 appears. Job 4 stays out because children are still off.
        Assert.Equal("1 2 3 5", shown("All", "", "All", "All"))
        client.CheckBoxExecuteFTP.Checked = False
        client.CheckBoxExecuteWeb.Checked = False
        ' Job 3 is the web job, and jobs 2 and 5 drop out as well with these two boxes cleared,
        ' leaving only job 1.
        Assert.Equal("1", shown("All", "", "All", "All"))
        client.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesTheJobAndItsTree()
        Dim client = ExecuteTab()
        Dim file = Path.Combine(Path.GetTempPath(), "uicrawler-export-" & Guid.NewGuid().ToString("N") & ".txt")
        Dim saver As New Timer With {.Interval = 100}
        AddHandler saver.Tick,
            Sub()
                ' The save dialog is taken to be the last form opened.
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault()
                Dim all = Descendants(dialog).ToList()
                Dim save = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                ' The timer keeps ticking until the dialog, with its Save button, has appeared.
                If save Is Nothing Then Return
                saver.Stop()
                ' The file name box is found by the name the dialog suggests, then replaced with
                ' the test's temporary path.
                all.OfType(Of ComboBox)().Single(Function(c) c.Text = "notepad").Text = file
                save.PerformClick()
            End Sub
        saver.Start()
        Press(client, "1", client.ButtonExecuteExport)
        saver.Stop()
        Dim lines = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        ' The export opens with its start marker and then a single maindb record.
        Assert.Equal({"##STARTEXPORTEDDATA##", "##STARTMAINDBRECORD##"}, lines.Take(2))
        Assert.Equal("##ENDEXPORTEDDATA##", lines.Last())
        Assert.Equal(1, lines.Count(Function(l) l = "##STARTMAINDBRECORD##"))
        ' One record is written for each of the job's six tree rows.
        Assert.Equal(6, lines.Count(Function(l) l = "##STARTUSERDBRECORD##"))
        Assert.Contains("Untitled - Notepad", lines)
        client.Close()
    End Sub

    ''' <summary>
    ''' Controls are yielded depth first, each before its children.
    ''' </summary>
    Private Iterator Function Descendants(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandchild In Descendants(child)
                Yield grandchild
            Next
        Next
    End Function

End Class
