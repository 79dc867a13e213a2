Option Compare Text

#Region "Imports"

Imports System.Net.Sockets


Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Management

Imports Microsoft.Win32

Imports Npgsql

#End Region

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Execute Button"

#Region "Single View"

    ''' <summary>
    ''' Collapse acts on whichever tab is showing. The single view and the combination view each
    ''' have their own routine; on any other tab the item does nothing.
    ''' </summary>
    Private Sub CollapseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollapseToolStripMenuItem.Click
        Dim Functionality As String
        Functionality = TabControlUICrawler.SelectedTab.Name
        Select Case Functionality
            Case TabPageSingleView.Name
                Collapse_Click()
            Case TabPageCombinationView.Name
                Combination_Collapse_Click()
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same tab dispatch as Collapse, for collapsing every node.
    ''' </summary>
    Private Sub CollapseAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollapseAllToolStripMenuItem.Click
        Dim Functionality As String
        Functionality = TabControlUICrawler.SelectedTab.Name
        Select Case Functionality
            Case TabPageSingleView.Name
                CollapseAll_Click()
            Case TabPageCombinationView.Name
                Combination_CollapseAll_Click()
        End Select
    End Sub

    ''' <summary>
    ''' Only switches to the execute tab.
    ''' </summary>
    Private Sub MakeNewTreeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MakeNewTreeToolStripMenuItem.Click
        TabControlUICrawler.SelectedTab = TabPageExecute
    End Sub

    ''' <summary>
    ''' Runs the tree of the active view; on any other tab the item does nothing.
    ''' </summary>
    Private Sub ExecuteTreeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExecuteTreeToolStripMenuItem.Click
        Dim Functionality As String
        Functionality = TabControlUICrawler.SelectedTab.Name
        Select Case Functionality
            Case TabPageSingleView.Name
                ExecuteTree_Click()
            Case TabPageCombinationView.Name
                Combination_ButtonExecuteTree_Click()
        End Select
    End Sub

    Private Sub TopicToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TopicToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Show opens the about box without blocking, so the main form stays usable while it is open.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click

        UICrawlerClientAboutBox.Show()

    End Sub

    Private Sub WebPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebPageToolStripMenuItem.Click

        Dim WebUrling As String = "http://vendor.example"
        ' Process.Start with a web address hands it to the system's default handler, normally the
        ' browser.
        System.Diagnostics.Process.Start(WebUrling)

    End Sub

    ''' <summary>
    ''' Show makes the form visible again, and resetting WindowState lifts it out of the minimized
    ''' state. The tray-icon double-click below does the same.
    ''' </summary>
    Private Sub ToolStripMenuItemOpenUICrawler_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemOpenUICrawler.Click
        Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Close raises the form's FormClosing and FormClosed events like any other close.
    ''' </summary>
    Private Sub ToolStripMenuItemExit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExit.Click
        Close()
    End Sub

    Private Sub NotifyIconUICrawler_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIconUICrawler.DoubleClick
        Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

#End Region

#End Region

#End Region

#Region "Execute Button Getting State"

    ''' <summary>
    ''' Polls the running state for the visible tab. Tab names are matched as literals, ignoring
    ''' case under Option Compare Text. Only the two view routines ever switch the timer off, so
    ''' while the execute tab is showing, ExecuteDBList runs on every tick; the upload and
    ''' user-information tabs do nothing but leave the timer on.
    ''' </summary>
    Private Sub TimerExecute_Tick(sender As Object, e As EventArgs) Handles TimerExecute.Tick

        Dim Functionality As String
        Functionality = TabControlUICrawler.SelectedTab.Name
        Select Case Functionality
            Case "TabPageSingleView"
                SingleView_ExecuteButtonFormatting()
            Case "TabPageCombinationView"
                CombinationView_ExecuteButtonFormatting()
            Case "TabPageExecute"
                ExecuteDBList()
            Case "TabPageFileUpload"
            Case "TabPageUserInformation"
        End Select

    End Sub

    ''' <summary>
    ''' Maps the current application's statusid in maindb onto the Execute Tree button. With no
    ''' matching row the status stays 0, which re-enables the button and stops the timer. Only
    ''' statuses 0, 3 and 4 stop the timer; a value with no case, such as 6, changes nothing and
    ''' polling goes on.
    ''' </summary>
    Private Sub SingleView_ExecuteButtonFormatting()

        '0 - Available, 1 - Waiting for Browser, 2 - Running, 5 - Reseting, 9 - Error

        Dim getstatus As Integer = 0
        Dim state_sql As String = "select * from maindb where mainid = '" & SingleViewMainID & "'"

        If PSQLExistRecord(Logininfo, Logininfo.UserId, state_sql) Then
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, state_sql)
            PSQLResult.Read()
            getstatus = Int(PSQLResult("statusid"))
        End If

        Select Case getstatus
            Case 0
                ' Stopping the timer ends polling until the execute button or entering the tab
                ' turns it on again.
                TimerExecute.Enabled = False
                SingleViewButtonExecuteTree.Text = "Execute Tree"
                SingleViewButtonExecuteTree.Enabled = True
                SingleViewButtonExecuteTree.BackColor = Color.FromKnownColor(KnownColor.Control)
                SingleViewButtonExecuteTree.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

            ' Statuses 1, 2, 5 and 9 disable the button but leave the timer on, so the button
            ' keeps being refreshed until a later status re-enables it.
            Case 1
                SingleViewButtonExecuteTree.Text = "Waiting"
                SingleViewButtonExecuteTree.Enabled = False
                SingleViewButtonExecuteTree.BackColor = Color.Yellow
                SingleViewButtonExecuteTree.ForeColor = Color.Black

            Case 2
                SingleViewButtonExecuteTree.Text = "Running Tree"
                SingleViewButtonExecuteTree.Enabled = False
                SingleViewButtonExecuteTree.BackColor = Color.Red
                SingleViewButtonExecuteTree.ForeColor = Color.Black

            ' Status 3 reloads the tree before re-enabling the button, then reselects the node
            ' named by SingleViewCurrentNodeName. The reload comes first so the search walks the
            ' nodes as they are after it; an empty name skips the search.
            Case 3
                ReloadTree()
                TimerExecute.Enabled = False
                SingleViewButtonExecuteTree.Text = "Execute Tree"
                SingleViewButtonExecuteTree.Enabled = True
                SingleViewButtonExecuteTree.BackColor = Color.FromKnownColor(KnownColor.Control)
                SingleViewButtonExecuteTree.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                If Not SingleViewCurrentNodeName = "" Then
                    For Each tn As TreeNode In UICrawlerCommon.GetAllNodes(TreeViewSingleView.Nodes)
                        If tn.Name = SingleViewCurrentNodeName Then
                            TreeViewSingleView.SelectedNode = tn
                            TreeViewSingleView.SelectedNode.Expand()
                            TreeViewSingleView.Focus()
                            Exit For
                        End If
                    Next
                End If

            ' Status 4 restores the idle button like status 0, but does not reload the tree.
            Case 4
                TimerExecute.Enabled = False
                SingleViewButtonExecuteTree.Text = "Execute Tree"
                SingleViewButtonExecuteTree.Enabled = True
                SingleViewButtonExecuteTree.BackColor = Color.FromKnownColor(KnownColor.Control)
                SingleViewButtonExecuteTree.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

            Case 5
                SingleViewButtonExecuteTree.Text = "Resetting Tree"
                SingleViewButtonExecuteTree.Enabled = False
                SingleViewButtonExecuteTree.BackColor = Color.Gray
                SingleViewButtonExecuteTree.ForeColor = Color.Black

            Case 9
                SingleViewButtonExecuteTree.Text = "Error"
                SingleViewButtonExecuteTree.Enabled = False
                SingleViewButtonExecuteTree.BackColor = Color.White
                SingleViewButtonExecuteTree.ForeColor = Color.Red

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same status-to-button mapping as the single view, read through
    ''' CombinationViewMainID and applied to CombinationViewButtonExecuteTree.
    ''' </summary>
    Private Sub CombinationView_ExecuteButtonFormatting()

        '0 - Available, 1 - Waiting for Browser, 2 - Running, 5 - Reseting, 9 - Error

        Dim getstatus As Integer = 0
        Dim state_sql As String = "select * from maindb where mainid = '" & CombinationViewMainID & "'"

        If PSQLExistRecord(Logininfo, Logininfo.UserId, state_sql) Then
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, state_sql)
            PSQLResult.Read()
            getstatus = Int(PSQLResult("statusid"))
        End If

        Select Case getstatus
            Case 0
                TimerExecute.Enabled = False
                CombinationViewButtonExecuteTree.Text = "Execute Tree"
                CombinationViewButtonExecuteTree.Enabled = True
                CombinationViewButtonExecuteTree.BackColor = Color.FromKnownColor(KnownColor.Control)
                CombinationViewButtonExecuteTree.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

            Case 1
                CombinationViewButtonExecuteTree.Text = "Waiting"
                CombinationViewButtonExecuteTree.Enabled = False
                CombinationViewButtonExecuteTree.BackColor = Color.Yellow
                CombinationViewButtonExecuteTree.ForeColor = Color.Black

            Case 2
                CombinationViewButtonExecuteTree.Text = "Running Tree"
                CombinationViewButtonExecuteTree.Enabled = False
                CombinationViewButtonExecuteTree.BackColor = Color.Red
                CombinationViewButtonExecuteTree.ForeColor = Color.Black

            ' Status 3 calls the same ReloadTree as the single view, then looks for
            ' CombinationViewCurrentNodeName in TreeViewCombinationView.
            Case 3
                ReloadTree()
                TimerExecute.Enabled = False
                CombinationViewButtonExecuteTree.Text = "Execute Tree"
                CombinationViewButtonExecuteTree.Enabled = True
                CombinationViewButtonExecuteTree.BackColor = Color.FromKnownColor(KnownColor.Control)
                CombinationViewButtonExecuteTree.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                If Not CombinationViewCurrentNodeName = "" Then
                    For Each tn As TreeNode In UICrawlerCommon.GetAllNodes(TreeViewCombinationView.Nodes)
                        If tn.Name = CombinationViewCurrentNodeName Then
                            TreeViewCombinationView.SelectedNode = tn
                            TreeViewCombinationView.SelectedNode.Expand()
                            TreeViewCombinationView.Focus()
                            Exit For
                        End If
                    Next
                End If

            Case 4
                TimerExecute.Enabled = False
                CombinationViewButtonExecuteTree.Text = "Execute Tree"
                CombinationViewButtonExecuteTree.Enabled = True
                CombinationViewButtonExecuteTree.BackColor = Color.FromKnownColor(KnownColor.Control)
                CombinationViewButtonExecuteTree.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

            Case 5
                CombinationViewButtonExecuteTree.Text = "Resetting Tree"
                CombinationViewButtonExecuteTree.Enabled = False
                CombinationViewButtonExecuteTree.BackColor = Color.Gray
                CombinationViewButtonExecuteTree.ForeColor = Color.Black

            Case 9
                CombinationViewButtonExecuteTree.Text = "Error"
                CombinationViewButtonExecuteTree.Enabled = False
                CombinationViewButtonExecuteTree.BackColor = Color.White
                CombinationViewButtonExecuteTree.ForeColor = Color.Red

        End Select

    End Sub

#End Region

#Region "Single View"


    ''' <summary>
    ''' TabPageSingleView_flag keeps repeated Enter events from redoing the setup until Leave clears
    ''' it. The setup starts the status timer, resets realtime_count, refreshes the list, and
    ''' selects the combo item that AllMainAppKey returns for the current id. If that leaves the
    ''' combo blank, the tree is cleared and the id is set to "0".
    ''' </summary>
    Private Sub TabPageSingleView_Enter(sender As Object, e As EventArgs) Handles TabPageSingleView.Enter
        If TabPageSingleView_flag = True Then Exit Sub
        TabPageSingleView_flag = True
        SettingAutoTabIndex(Nothing)

        TimerExecute.Enabled = True
        realtime_count = 0

        ExecuteDBList()
        ' When this changes the selection, SelectedValueChanged fires, and its handler parses the
        ' main id and reloads the tree.
        ComboBoxSingleViewApplicationName.SelectedItem = AllMainAppKey(SingleViewMainID)
        If ComboBoxSingleViewApplicationName.Text = "" Then
            TreeViewSingleView.Nodes.Clear()
            SingleViewMainID = "0"
        End If
        ' The button is formatted at once instead of waiting for the first timer tick.
        SingleView_ExecuteButtonFormatting()

        CheckBoxSingleViewRealtime.Checked = False
    End Sub

    ''' <summary>
    ''' Clearing the flag lets the next Enter run the setup again.
    ''' </summary>
    Private Sub TabPageSingleView_Leave(sender As Object, e As EventArgs) Handles TabPageSingleView.Leave
        TabPageSingleView_flag = False
    End Sub

    ''' <summary>
    ''' The expand and collapse buttons call the same routines the menu items reach for this tab.
    ''' </summary>
    Private Sub ButtonSingleViewExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewExpand.Click
        Expand_Click()
    End Sub

    Private Sub ButtonSingleViewCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewCollapse.Click
        Collapse_Click()
    End Sub

    Private Sub ButtonSingleViewExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewExpandAll.Click
        ExpandAll_Click()
    End Sub

    Private Sub ButtonSingleViewCollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewCollapseAll.Click
        CollapseAll_Click()
    End Sub

    Private Sub ButtonSingleViewDeleteNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewDeleteNode.Click

        ButtonDeleteNode()

    End Sub

    ''' <summary>
    ''' Delete_Children is given CurrentNode, not TreeViewSingleView.SelectedNode.
    ''' </summary>
    Private Sub ButtonSingleViewDeleteChildren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewDeleteChildren.Click
        Delete_Children(CurrentNode)
    End Sub

    Private Sub ButtonSingleViewCopyNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewCopyNode.Click
        StripSingleViewCopy_Click()
    End Sub

    ''' <summary>
    ''' Adds a check-box step under the selected node. Its id is the table's largest id plus one and
    ''' its life is the parent's plus one. It copies the parent's kindsid, kinds and uinum, takes
    ''' its text from the rich text box, and writes 11 or 12 as the eighth value depending on
    ''' CheckBoxSingleViewCheckBoxEdit.
    ''' </summary>
    Private Sub ButtonSingleViewAddCheckBoxNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSingleViewAddCheckBoxNode.Click

        Dim getmainnum As Integer
        Dim getmardpos As String
        Dim getmardname As String
        Dim curtreenode As TreeNode

        Dim getmainid As String
        Dim getmainmemo As String
        Dim getmardlife As String
        Dim getmardkindsid As Integer
        Dim getmardkinds As String
        Dim getmarduinum As Integer
        Dim getmarduitext As String
        Dim getmardprvid As String

        Dim newuitext As String
        Dim curcheckstatus As String
        Dim chkbox_select As Boolean

        chkbox_select = True

        curtreenode = TreeViewSingleView.SelectedNode
        If curtreenode Is Nothing Then Exit Sub
        getmardname = curtreenode.Name

        Dim exist_sql As String

        exist_sql = "select id from " & AppTableName & " order by id desc;"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then

            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
            PSQLResult.Read()
            getmainnum = Int(PSQLResult("id"))
            getmainnum = getmainnum + 1
            getmardpos = Trim(Str(getmainnum))
            exist_sql = "select * from " & AppTableName & " where id = " & getmardname & " ;"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
                PSQLResult.Read()
                getmainid = PSQLResult("id")
                getmardlife = PSQLResult("life")
                getmardkindsid = Int(PSQLResult("kindsid"))
                getmardkinds = PSQLResult("kinds")
                getmarduinum = Int(PSQLResult("uinum"))
                getmarduitext = PSQLResult("uitext")
                curcheckstatus = PSQLResult("checkstatus")
                getmardprvid = PSQLResult("prvid")

                getmainmemo = SingleViewRichTextBoxText.Text
                newuitext = getmainmemo
                ' Single quotes are doubled so the text fits inside a quoted SQL literal: it's
                ' becomes it''s. Trim then drops any surrounding spaces.
                newuitext = Trim(Replace(newuitext, "'", "''"))
                Dim getmarnlife As Integer
                getmarnlife = Int(getmardlife) + 1


                ' chkbox_select is always True, so the two cases act as an if/else on the check
                ' box: unchecked writes 11, checked writes 12.
                Select Case CheckBoxSingleViewCheckBoxEdit.Checked
                    Case False
                        exist_sql = "insert into " & AppTableName & " values(" & getmardpos & ", " & SingleViewMainID & ", " & Trim(Str(getmarnlife)) & ", " & Trim(Str(getmardkindsid)) & ", '" & Replace(getmardkinds, "'", "''") & "'," & Trim(Str(getmarduinum)) & ", '" & newuitext & "', 11, " & getmardname & ", NOW(), NOW(), 0, '', '', 0, 0, 0, 0, 0);"
                    Case chkbox_select
                        exist_sql = "insert into " & AppTableName & " values(" & getmardpos & ", " & SingleViewMainID & ", " & Trim(Str(getmarnlife)) & ", " & Trim(Str(getmardkindsid)) & ", '" & Replace(getmardkinds, "'", "''") & "'," & Trim(Str(getmarduinum)) & ", '" & newuitext & "', 12, " & getmardname & ", NOW(), NOW(), 0, '', '', 0, 0, 0, 0, 0);"
                End Select

                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
                ' The node shows the text as typed, before the quotes are doubled, and uses the
                ' parent's kindsid as its image index.
                curtreenode.Nodes.Add(getmardpos, getmainmemo, getmardkindsid, getmardkindsid)


                ' The new node is unchecked and selected, but the loop below then moves the
                ' selection to the node named SingleViewCurrentNodeName whenever one matches.
                For Each tn1 As TreeNode In UICrawlerCommon.GetAllNodes(TreeViewSingleView.Nodes)
                    If tn1.Name = getmardpos Then
                        curtreenode = tn1
                        curtreenode.Checked = False
                        TreeViewSingleView.SelectedNode = curtreenode
                        Exit For
                    End If
                Next

                For Each tn As TreeNode In UICrawlerCommon.GetAllNodes(TreeViewSingleView.Nodes)
                    If tn.Name = SingleViewCurrentNodeName Then
                        TreeViewSingleView.SelectedNode = tn
                        TreeViewSingleView.Focus()
                        Exit For
                    End If
                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rewrites the check state of CurrentNode's row: checkstatus becomes 11 or 12 from the check
    ''' box, and statusid becomes 2. Both updates go in one command string. Nothing is written if
    ''' the row does not exist.
    ''' </summary>
    Private Sub ButtonSingleViewUpdateCheckBoxNode_Click(sender As Object, e As EventArgs) Handles ButtonSingleViewUpdateCheckBoxNode.Click

        Dim getmardname As String
        Dim exist_sql As String
        Dim chkbox_select As Boolean
        Dim curtreenode As TreeNode

        chkbox_select = True

        curtreenode = CurrentNode
        If curtreenode Is Nothing Then Exit Sub
        getmardname = curtreenode.Name

        exist_sql = "select * from " & AppTableName & " where id = " & getmardname & " ;"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then
            exist_sql = ""
            Select Case CheckBoxSingleViewCheckBoxEdit.Checked
                Case False
                    exist_sql = exist_sql & "update " & AppTableName & " set checkstatus = 11 where id = " & getmardname & ";"
                    exist_sql = exist_sql & "update " & AppTableName & " set statusid = 2 where id = " & getmardname & ";"
                Case chkbox_select
                    exist_sql = exist_sql & "update " & AppTableName & " set checkstatus = 12 where id = " & getmardname & ";"
                    exist_sql = exist_sql & "update " & AppTableName & " set statusid = 2 where id = " & getmardname & ";"
            End Select
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
            curtreenode.Checked = False

            ' After ReloadTree, the same TreeNode object held before the reload is reselected,
            ' focused and scrolled into view.
            ReloadTree()
            TreeViewSingleView.SelectedNode = curtreenode
            TreeViewSingleView.Focus()
            curtreenode.EnsureVisible()
        End If

    End Sub

    ''' <summary>
    ''' Adds a plain edit step under the selected node, using the same id and life rules as the
    ''' check-box step. Its uinum comes from NumericUpDownSingleViewEditID and its eighth value is
    ''' 0. The new node is then selected, revealed and expanded.
    ''' </summary>
    Private Sub ButtonSingleViewAddEditNode_Click(sender As Object, e As EventArgs) Handles ButtonSingleViewAddEditNode.Click

        Dim getmainnum As Integer
        Dim getmardpos As String
        Dim getmardname As String
        Dim curtreenode As TreeNode

        Dim getmainid As String
        Dim getmainmemo As String
        Dim getmardlife As String
        Dim getmardkindsid As Integer
        Dim getmardkinds As String
        Dim getmarduinum As Integer
        Dim getmarduitext As String
        Dim getmardcheckstatus As String
        Dim getmardprvid As String
        Dim newuitext As String

        curtreenode = TreeViewSingleView.SelectedNode
        If curtreenode Is Nothing Then Exit Sub
        getmardname = curtreenode.Name

        Dim exist_sql As String

        exist_sql = "select id from " & AppTableName & " order by id desc;"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then

            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
            PSQLResult.Read()
            getmainnum = Int(PSQLResult("id"))
            getmainnum = getmainnum + 1
            getmardpos = Trim(Str(getmainnum))
            exist_sql = "select * from " & AppTableName & " where id = " & getmardname & " ;"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
                PSQLResult.Read()
                getmainid = PSQLResult("id")
                getmardlife = PSQLResult("life")
                getmardkindsid = Int(PSQLResult("kindsid"))
                getmardkinds = PSQLResult("kinds")
                getmarduinum = Int(PSQLResult("uinum"))
                getmarduitext = PSQLResult("uitext")
                getmardcheckstatus = PSQLResult("checkstatus")
                getmardprvid = PSQLResult("prvid")

                getmainmemo = SingleViewRichTextBoxText.Text
                newuitext = getmainmemo
                newuitext = Trim(Replace(newuitext, "'", "''"))
                ' The numeric box overrides the uinum copied from the parent: a parent uinum of 2
                ' with the box showing 5 stores 5.
                getmarduinum = Int(NumericUpDownSingleViewEditID.Text)

                Dim getmarnlife As Integer
                getmarnlife = Int(getmardlife) + 1

                exist_sql = "insert into " & AppTableName & " values(" & getmardpos & ", " & SingleViewMainID & ", " & Trim(Str(getmarnlife)) & ", " & Trim(Str(getmardkindsid)) & ", '" & Replace(getmardkinds, "'", "''") & "'," & Trim(Str(getmarduinum)) & ", '" & newuitext & "', 0, " & getmardname & ", NOW(), NOW(), 0, '', '', 0, 0, 0, 0, 0);"
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
                curtreenode.Nodes.Add(getmardpos, getmainmemo, getmardkindsid, getmardkindsid)

                For Each tn As TreeNode In UICrawlerCommon.GetAllNodes(TreeViewSingleView.Nodes)
                    If tn.Name = getmardpos Then
                        curtreenode = tn
                        curtreenode.Checked = False
                        TreeViewSingleView.SelectedNode = curtreenode
                        TreeViewSingleView.Focus()
                        curtreenode.EnsureVisible()
                        curtreenode.Expand()
                        Exit For
                    End If
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the numeric box's uinum and the rich text box's text to the selected node's row and
    ''' sets its statusid to 2, as three updates in one command. The uncheck, reload and reselect
    ''' that follow run even when the row is missing.
    ''' </summary>
    Private Sub ButtonSingleViewUpdateEditNode_Click(sender As Object, e As EventArgs) Handles ButtonSingleViewUpdateEditNode.Click

        Dim newuitext As String
        Dim getmardname As String
        Dim getoldnum As Integer
        Dim exist_sql As String
        Dim curtreenode As TreeNode

        curtreenode = TreeViewSingleView.SelectedNode
        If curtreenode Is Nothing Then Exit Sub
        getmardname = curtreenode.Name
        getoldnum = Int(NumericUpDownSingleViewEditID.Text)
        newuitext = SingleViewRichTextBoxText.Text
        newuitext = Trim(Replace(newuitext, "'", "''"))

        exist_sql = "select * from " & AppTableName & " where id = " & getmardname & " ;"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then
            exist_sql = ""
            exist_sql = exist_sql & "update " & AppTableName & " set uinum = " & Trim(Str(getoldnum)) & " where id = " & getmardname & " ;"
            exist_sql = exist_sql & "update " & AppTableName & " set uitext = '" & newuitext & "' where id = " & getmardname & " ;"
            exist_sql = exist_sql & "update " & AppTableName & " set statusid = 2 where id = " & getmardname & ";"
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)

        End If
        curtreenode.Checked = False
        ReloadTree()
        TreeViewSingleView.SelectedNode = curtreenode
        TreeViewSingleView.Focus()
        curtreenode.EnsureVisible()

    End Sub


    Private Sub SingleViewButtonReloadTree_Click(sender As Object, e As EventArgs) Handles SingleViewButtonReloadTree.Click
        ReloadTree()
    End Sub

    ''' <summary>
    ''' The button is disabled and the timer started before the run, so a second click is blocked
    ''' until the status check re-enables the button at status 0, 3 or 4. If minimizing is
    ''' requested, it happens before ExecuteTree_Click.
    ''' </summary>
    Private Sub SingleViewButtonExecuteTree_Click(sender As Object, e As EventArgs) Handles SingleViewButtonExecuteTree.Click
        SingleViewButtonExecuteTree.Enabled = False
        TimerExecute.Enabled = True
        If CheckBoxSingleViewMinimized.Checked Then Me.WindowState = FormWindowState.Minimized

        ExecuteTree_Click()
    End Sub

    ''' <summary>
    ''' Saves the memo box to maindb for the id typed in SingleViewTextBoxMainID. The id must be
    ''' non-empty and parse as a Long, so a value such as 12a writes nothing, and a matching maindb
    ''' row must already exist.
    ''' </summary>
    Private Sub ButtonSingleViewUpdateMemo_Click(sender As Object, e As EventArgs) Handles ButtonSingleViewUpdateMemo.Click

        Dim getmainid As String = Trim(SingleViewTextBoxMainID.Text)
        Dim getmainmemo As String
        Dim exist_sql As String
        Dim newuitext As String
        Dim getmainidnum As Long

        If getmainid <> "" AndAlso Long.TryParse(getmainid, getmainidnum) Then
            getmainmemo = RichTextBoxSingleViewMemo.Text
            newuitext = getmainmemo
            newuitext = Trim(Replace(newuitext, "'", "''"))
            exist_sql = "select * from maindb where mainid = " & getmainid & ";"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, exist_sql) Then
                exist_sql = ""
                exist_sql = exist_sql & "update maindb set memo = '" & newuitext & "' where mainid = " & getmainid & ";"
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, exist_sql)
            End If
        End If

    End Sub

#End Region

End Class
