Imports System.IO

''' <summary>
''' Each test drives a connected Agent through one crawl job in the user's data store. The
''' constructor leaves the Agent polling, and AddJob or a file dropped into the task folder creates
''' job 1. PollUntil then lets the Agent's Timer1 run until that job reaches an awaited status, and
''' stops the timer so the checks read a still table. Tree reads the crawled rows of table u1 in id
''' order, and the tests compare them with the windows of the example app. Later steps change the
''' job and restart Timer1, because PollUntil always leaves it stopped.
''' </summary>
Public Class CrawlTests

    Private Const User As String = "uictest_crawl"
    ''' <summary>
    ''' Five levels up from the test binaries' folder is where the stubs folder sits, next to the
    ''' tests folder.
    ''' </summary>
    Private ReadOnly ExampleApp As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/UIRunner/example_app.txt"))
    ''' <summary>
    ''' This is the share, user and host layout that ConnectTests checks the Agent creates on
    ''' connecting.
    ''' </summary>
    Private ReadOnly TaskFolder As String = Path.Combine(SharePath, User, Net.Dns.GetHostName())
    Private ReadOnly Agent As UICrawlerAgent

    ' A user's Agent connected and polling, with an empty task folder.
    Public Sub New()
        ' The OK click below creates the folder again, so File.Copy in the first test has
        ' somewhere to write, and a file left over from an earlier run can't appear there.
        If Directory.Exists(TaskFolder) Then Directory.Delete(TaskFolder, True)
        MakeUser(User, "crawlpw")
        Agent = OpenAgent()
        FillSettings(Agent, False, User, "crawlpw")
        Agent.OK.PerformClick()
    End Sub

    Private Sub AddJob(appPath As String, lifelimit As Integer)
        ' The job always gets mainid 1, which PollUntil and the other queries read back. MakeUser
        ' has just dropped and recreated the user's database, so no row with that id exists yet.
        Execute(User, "insert into maindb values(1, 0, 0, 'example', 'memo', @p0, @p1, 1, 'local', @p2, 1, 1, @p3, 1, 0, 0, '111111111100000', '111111100100000', '101100110000000', '111000000000000', NOW(), NOW(), 0, 0, 0, 0, 0)",
                Net.Dns.GetHostName(), User, appPath, lifelimit)
    End Sub

    ' Lets the Agent poll until the job's status is one of those given.
    Private Function PollUntil(ParamArray statuses() As Integer) As Integer
        ' Timing out after 120 seconds makes a stuck crawl fail the test instead of hanging the
        ' run.
        Dim until = Date.Now.AddSeconds(120)
        Do
            ' Timer1 is a form timer, so its ticks run only when this thread pumps messages.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            Dim status = Execute(User, "select statusid from maindb where mainid = 1")
            ' Execute returns Nothing while no row exists, so no cast is tried then. The timer is
            ' stopped before returning, so the Agent can't move the job on while the assertions
            ' run.
            If status IsNot Nothing AndAlso statuses.Contains(CInt(status)) Then Agent.Timer1.Stop() : Return status
        Loop While Date.Now < until
        Agent.Timer1.Stop()
        ' -1 matches no status the tests expect, so a timeout shows up as a failed Assert.Equal.
        Return -1
    End Function

    Private Function Tree() As String()
        Dim rows As New List(Of String)
        ' A separate connection is used because Execute hands back one value, and the tree needs
        ' every row.
        Using conn As New Npgsql.NpgsqlConnection("server=localhost;user id=postgres;password=" & PostgresPassword & ";database=" & User)
            conn.Open()
            ' Ordering by id makes the positions that Take(8) and rows(4) rely on match the order
            ' the crawl stored the rows in.
            Using reader = New Npgsql.NpgsqlCommand("select life, kinds, uinum, uitext, prvid, statusid from u1 order by id", conn).ExecuteReader()
                While reader.Read()
                    ' Each row becomes life, kinds, uinum, uitext, prvid and statusid joined by
                    ' spaces. For example, "1 BTN 2 OK 1 11" is life 1, kind BTN, uinum 2, text
                    ' OK, prvid 1, statusid 11.
                    rows.Add(String.Join(" ", Enumerable.Range(0, 6).Select(Function(i) reader(i).ToString())))
                End While
            End Using
        End Using
        Return rows.ToArray()
    End Function

    <Fact>
    Public Sub AFileInTheTaskFolderBecomesAnFtpJobThatIsCrawledToCompleted()
        ' Dropping the file alone, with no insert, has to make the Agent create the job.
        File.Copy(ExampleApp, Path.Combine(TaskFolder, "example_app.txt"))
        Assert.Equal(0, PollUntil(0))
        Assert.Equal("ftp", Execute(User, "select ftporlocal from maindb where mainid = 1"))
        Assert.Equal("Auto Created", Execute(User, "select memo from maindb where mainid = 1"))

        ' The update has no where clause because job 1 is the only row. Status 1 starts the crawl,
        ' and limit 2 lets it go one window past the first.
        Execute(User, "update maindb set statusid = 1, lifelimit = 2")
        ' PollUntil stopped the timer, so the Agent would never see the change without a restart.
        Agent.Timer1.Start()
        ' 3 and 9 are both awaited so that an error ends the wait at once, and the assert then
        ' tells which one was reached.
        Assert.Equal(3, PollUntil(3, 9))
        Dim rows = Tree()
        ' The first eight rows are the life-0 NAME row for the app file, then life 1 with the main
        ' window's title and its six controls.
        Assert.Equal({"0 NAME 1 example_app.txt 0 11",
                      "1 TITLE 1 Sample Main 1 12",
                      "1 STATIC 1 Name: 1 11",
                      "1 EDIT 1 Taro 1 11",
                      "1 BTN 2 Settings... 1 11",
                      "1 BTN 2 Delete 1 11",
                      "1 ACCCLK 2 Help 1 12",
                      "1 BTN 2 OK 1 11"}, rows.Take(8))
        ' The Settings button opens the second window, at the life limit; the others show the
        ' first window again, seen before.
        Assert.Contains("2 TITLE 1 Sample Settings 5 12", rows)
        ' The second window's rows point back through prvid 5, the Settings button row.
        Assert.Contains("2 LIST 1 Blue 5 14", rows)
        Assert.Contains("2 EDIT 1 Taro 3 13", rows)
        ' Screenshots are stored under TaskFolder/screenshots/u1, in both a jpg and a bmp folder.
        Assert.True(File.Exists(Path.Combine(TaskFolder, "screenshots", "u1", "jpg", "2.jpg")))
        Assert.True(File.Exists(Path.Combine(TaskFolder, "screenshots", "u1", "bmp", "1.bmp")))
    End Sub

    <Fact>
    Public Sub TheLifeLimitStopsTheCrawlAtTheFirstWindow()
        ' With a limit of 1, only the first window is crawled.
        AddJob(ExampleApp, 1)
        Assert.Equal(3, PollUntil(3, 9))
        Dim rows = Tree()
        ' The eight rows are the NAME row plus the first window's seven, with no life-2 rows at
        ' all.
        Assert.Equal(8, rows.Length)
        ' Here the Settings button ends with status 14, where the limit-2 crawl left it at 11.
        Assert.Equal("1 BTN 2 Settings... 1 14", rows(4))
        Assert.Equal("1 ACCCLK 2 Help 1 12", rows(6))
    End Sub

    <Fact>
    Public Sub AnEditNodeIsCrawledToTheWindowHoldingItsText()
        AddJob(ExampleApp, 1)
        Assert.Equal(3, PollUntil(3, 9))
        ' As Single View's Add Edit Node on the EDIT row Taro (id 4) stores it: Not Run
        Execute(User, "insert into u1 values(9, 1, 2, 7, 'EDIT', 1, 'Jiro', 0, 4, NOW(), NOW(), 0, '', '', 0, 0, 0, 0, 0)")
        ' The limit is raised to 3 so the added life-2 node can lead to one more window.
        Execute(User, "update maindb set statusid = 1, lifelimit = 3")
        Agent.Timer1.Start()
        Assert.Equal(3, PollUntil(3, 9))
        ' The life-3 rows hang off the inserted row, id 9, and the edit field holds that node's
        ' text.
        Assert.Equal({"3 TITLE 1 Sample Main 9 12", "3 STATIC 1 Name: 9 14", "3 EDIT 1 Jiro 9 14"}, Tree().Where(Function(r) r.StartsWith("3 ")).Take(3))
    End Sub

    <Fact>
    Public Sub AMissingAppFileEndsInError()
        ' The path is under the task folder but names no file.
        AddJob(Path.Combine(TaskFolder, "no such app.txt"), 3)
        ' The missing file ends the job in status 9, not 3.
        Assert.Equal(9, PollUntil(3, 9))
    End Sub

    <Fact>
    Public Sub ResettingDropsTheTreeAndSetsNew()
        AddJob(ExampleApp, 1)
        Assert.Equal(3, PollUntil(3, 9))
        ' Status 5 is set on the finished job, and the Agent is let poll again.
        Execute(User, "update maindb set statusid = 5")
        Agent.Timer1.Start()
        ' The job is back at status 0.
        Assert.Equal(0, PollUntil(0))
        ' count(*) comes back as a bigint, so the comparison uses 0L. Zero means the u1 table was
        ' dropped.
        Assert.Equal(0L, Execute(User, "select count(*) from pg_tables where tablename = 'u1'"))
    End Sub

End Class
