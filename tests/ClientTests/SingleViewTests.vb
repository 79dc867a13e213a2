Imports System.IO

''' <summary>
''' Tests for the Single View tab, run against job 1 of the test user. Each test logs in afresh and
''' picks 1:notepad-machine1. It then works the tree, buttons and menu items, and checks the nodes,
''' the detail fields and the u1 and maindb tables. Nodes are found by their key, which matches the
''' u1 id. Rows flattens u1 rows into one comparable string. WaitFor pumps messages for up to ten
''' seconds for changes that do not show at once.
''' </summary>
Public Class SingleViewTests

    ' The Client with the crawled job 1 picked in the Single View tab.
    Private Function SingleView() As FormUICrawlerClient
        Dim client = LoggedInClient()
        client.ComboBoxSingleViewApplicationName.SelectedItem = "1:notepad-machine1"
        Return client
    End Function

    Private Function Node(client As FormUICrawlerClient, id As String) As TreeNode
        ' Find searches the whole tree by node name, and Single throws if the id is missing or
        ' duplicated.
        Return client.TreeViewSingleView.Nodes.Find(id, True).Single()
    End Function

    Private Function Texts(nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    ' The tree's rows from that id on: "life kinds uinum uitext prvid statusid", comma separated.
    Private Function Rows(fromId As Integer) As String
        ' concat_ws joins each row's fields with spaces and skips nulls. string_agg joins the rows
        ' with commas in id order. When no row matches, the result is null.
        Return Execute(User, "select string_agg(concat_ws(' ', life, kinds, uinum, uitext, prvid, statusid), ',' order by id) from u1 where id >= @p0", fromId)
    End Function

    Private Sub WaitFor(condition As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(10)
        ' The condition is tested before each pause. When the time runs out the loop simply ends,
        ' so the next assert reports the failure.
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    <Fact>
    Public Sub PickingACrawledJobShowsItsTreeToExpandAndCollapse()
        Dim client = SingleView()
        Dim root = client.TreeViewSingleView.Nodes(0)
        Assert.Equal({"notepad"}, Texts(client.TreeViewSingleView.Nodes))
        Assert.Equal({"Untitled - Notepad", "hello", "Save"}, Texts(root.Nodes))
        Assert.Equal({"Save As", "Cancel"}, Texts(Node(client, "4").Nodes))
        ' Node 6 is already checked and pink before anything is clicked, so both come from the
        ' loaded data.
        Assert.True(Node(client, "6").Checked)
        Assert.Equal(Color.LightPink, Node(client, "6").BackColor)
        client.ButtonSingleViewExpandAll.PerformClick()
        Assert.True(Node(client, "4").IsExpanded)
        ' Collapse acts only on the selected node: node 4 folds while the root stays expanded.
        client.TreeViewSingleView.SelectedNode = Node(client, "4")
        client.ButtonSingleViewCollapse.PerformClick()
        Assert.False(Node(client, "4").IsExpanded)
        Assert.True(root.IsExpanded)
        client.Close()
    End Sub

    <Fact>
    Public Sub SelectingANodeShowsItsDetailsAndItsWindowsScreenshot()
        Dim client = SingleView()
        Dim jpg As New MemoryStream()
        ' A blank 40 by 30 JPEG is stored as base64 in node 2's jpgdata. The size read back later
        ' shows that the picture box shows this very image.
        Using shot As New Bitmap(40, 30)
            shot.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Execute(User, "update u1 set jpgdata = @p0 where id = 2", Convert.ToBase64String(jpg.ToArray()))
        client.TreeViewSingleView.SelectedNode = Node(client, "2")
        ' Expected order: main id, app name, memo, node id, parent id, kind, status, then text.
        Assert.Equal({"1", "notepad", "first memo", "2", "1", "0:TITLE", "Completed:UI Kinds", "Untitled - Notepad"},
                     {client.SingleViewTextBoxMainID.Text, client.SingleViewTextBoxAppName.Text, client.RichTextBoxSingleViewMemo.Text,
                      client.SingleViewTextBoxID.Text, client.SingleViewTextBoxParentID.Text, client.SingleViewTextBoxUIKind.Text,
                      client.SingleViewTextBoxStatus.Text, client.SingleViewRichTextBoxText.Text})
        ' The picture may appear after the selection, so the test waits for a 40-pixel-wide image
        ' instead of asserting at once.
        WaitFor(Function() client.PictureBoxSingleView.Image IsNot Nothing AndAlso client.PictureBoxSingleView.Image.Width = 40)
        Assert.Equal(New Size(40, 30), client.PictureBoxSingleView.Image.Size)
        client.Close()
    End Sub

    <Fact>
    Public Sub AnEditNodeAndASleepNodeAreAddedUnderTheSelectedNode()
        Dim client = SingleView()
        client.TreeViewSingleView.SelectedNode = Node(client, "3")
        client.SingleViewRichTextBoxText.Text = "world"
        client.ButtonSingleViewAddEditNode.PerformClick()
        ' The new edit node, id 7, becomes the selection, so the Sleep item adds its node under 7
        ' rather than under 3.
        client.ToolStripMenuItemSleep.PerformClick()
        ' The edit row reads life 2, EDIT, 1, world, parent 3, status 0. The sleep row reads life
        ' 3, SLEEP, 1, Sleep:10, parent 7, status 1.
        Assert.Equal("2 EDIT 1 world 3 0,3 SLEEP 1 Sleep:10 7 1", Rows(7))
        Assert.Equal({"world"}, Texts(Node(client, "3").Nodes))
        Assert.Equal({"Sleep:10"}, Texts(Node(client, "7").Nodes))
        client.Close()
    End Sub

    <Fact>
    Public Sub WithNoNodeSelectedTheAddButtonsAndMenuItemsAddNothing()
        Dim client = SingleView()
        ' With no selection, every button and menu item below must leave u1 untouched.
        client.TreeViewSingleView.SelectedNode = Nothing
        For Each add As Action In {Sub() client.ButtonSingleViewAddCheckBoxNode.PerformClick(), Sub() client.ButtonSingleViewAddEditNode.PerformClick(),
                                   Sub() client.ButtonSingleViewUpdateEditNode.PerformClick(), Sub() client.ToolStripMenuItemSleep.PerformClick(),
                                   Sub() client.ToolStripMenuItemWindowActivate.PerformClick(), Sub() client.ToolStripMenuItemKeybord.PerformClick(),
                                   Sub() client.ShiftToolStripMenuItem.PerformClick(), Sub() client.ToolStripMenuItemCloseWindow.PerformClick()}
            add()
        Next
        ' count(*) comes back as a Long, hence 6L. Six is the row count the test expects u1 to
        ' keep.
        Assert.Equal(6L, Execute(User, "select count(*) from u1"))
        client.Close()
    End Sub

    <Fact>
    Public Sub DeleteNodeTakesItsChildrenAndDeleteChildrenKeepsTheNode()
        Dim client = SingleView()
        ' Node 4 is left with one child, 6.
        client.TreeViewSingleView.SelectedNode = Node(client, "5")
        client.ButtonSingleViewDeleteNode.PerformClick()
        client.TreeViewSingleView.SelectedNode = Node(client, "4")
        ' Deleting node 4 also removes its remaining child 6, from u1 and from the tree.
        client.ButtonSingleViewDeleteNode.PerformClick()
        Assert.Equal("1,2,3", Execute(User, "select string_agg(id::text, ',' order by id) from u1"))
        Assert.Equal({"Untitled - Notepad", "hello"}, Texts(client.TreeViewSingleView.Nodes(0).Nodes))
        client.TreeViewSingleView.SelectedNode = client.TreeViewSingleView.Nodes(0)
        ' Delete Children on the root removes rows 2 and 3 but keeps row 1 and the root node
        ' itself.
        client.ButtonSingleViewDeleteChildren.PerformClick()
        Assert.Equal("1", Execute(User, "select string_agg(id::text, ',' order by id) from u1"))
        Assert.Empty(client.TreeViewSingleView.Nodes(0).Nodes)
        client.Close()
    End Sub

    <Fact>
    Public Sub InRealtimeUncheckingANodeReopensItAndQueuesTheJobAndCheckingForcesItComplete()
        Dim client = SingleView()
        ' Ticked as the user clicks it, then back to the tree.
        client.CheckBoxSingleViewRealtime.Focus()
        client.CheckBoxSingleViewRealtime.Checked = True
        client.TreeViewSingleView.Focus()
        ' With realtime on, unticking node 6 sets its status to 2 and realtime to 1. It also
        ' queues job 1 in maindb with status 1 and realtime 1.
        Node(client, "6").Checked = False
        Assert.Equal("2 1", Execute(User, "select concat_ws(' ', statusid, realtime) from u1 where id = 6"))
        Assert.Equal("1 1", Execute(User, "select concat_ws(' ', statusid, realtime) from maindb where mainid = 1"))
        Node(client, "6").Checked = True
        ' Ticking the node again forces status 15.
        Assert.Equal(15, Execute(User, "select statusid from u1 where id = 6"))
        client.Close()
    End Sub

    <Fact>
    Public Sub ExecuteTreeQueuesTheJobAndTheButtonFollowsItUntilTheTreeReloads()
        Dim client = SingleView()
        client.SingleViewButtonExecuteTree.PerformClick()
        ' The click queues the job at once, but the button's text and state change later, hence
        ' WaitFor.
        Assert.Equal(1, Execute(User, "select statusid from maindb where mainid = 1"))
        WaitFor(Function() client.SingleViewButtonExecuteTree.Text = "Waiting")
        Assert.False(client.SingleViewButtonExecuteTree.Enabled)
        ' The Agent crawls one more window and completes the job.
        Execute(User, "insert into u1 values(7, 1, 2, 0, 'TITLE', 1, 'Confirm', 1, 6, now(), now(), 12, 'm3', '', '', 0, 0, 0, 0, 0); update maindb set statusid = 3")
        WaitFor(Function() client.SingleViewButtonExecuteTree.Enabled)
        Assert.Equal("Execute Tree", client.SingleViewButtonExecuteTree.Text)
        Assert.Equal({"Confirm"}, Texts(Node(client, "6").Nodes))
        client.Close()
    End Sub

    <Fact>
    Public Sub ExportToRunnerWritesTheStepsFromTheFirstWindowToTheNode()
        Dim client = SingleView()
        Dim uir = Path.Combine(Path.GetTempPath(), User & "-steps.uir")
        File.Delete(uir)
        client.TreeViewSingleView.SelectedNode = Node(client, "6")
        FileDialogOf(client.SaveFileDialogExportUIR, uir, Sub() client.ContextMenuStripSingleViewExporttoRunner.PerformClick())
        ' The export writes a header, then one block per step from the first window down to node
        ' 6: Save with id 4, then Cancel with id 6.
        Assert.Equal({"##STARTHEADER##", "/apps/notepad.txt", "1", "1", "111111111100000", "111000000000000", "Save As", "0", "##ENDHEADER##",
                      "##STARTBLOCK##", "Save", "BTN", "2", "1", "Untitled - Notepad", "4", "##ENDBLOCK##",
                      "##STARTBLOCK##", "Cancel", "BTN", "1", "1", "Save As", "6", "##ENDBLOCK##"}, File.ReadAllLines(uir))
        ' A left click bitmap node exported brings its bitmap, as the nodes above it do.
        Dim bmp = Path.Combine(Directory.GetCurrentDirectory(), "clickbmp_6.bmp")
        File.Delete(bmp)
        ' Both outputs are deleted so the second export is checked on fresh files only.
        File.Delete(uir)
        ' Node 6 becomes a BMPL node with three bytes of click bitmap, which the export must copy
        ' byte for byte to clickbmp_6.bmp.
        Execute(User, "update u1 set kindsid = 15, kinds = 'BMPL', clickbmpdata = @p0 where id = 6", Convert.ToBase64String({1, 2, 3}))
        FileDialogOf(client.SaveFileDialogExportUIR, uir, Sub() client.ContextMenuStripSingleViewExporttoRunner.PerformClick())
        Assert.Equal({1, 2, 3}, File.ReadAllBytes(bmp))
        client.Close()
    End Sub

End Class
