Option Compare Text

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expands the current node and every node beneath it, then scrolls it into view and gives the
    ''' tree the keyboard focus back from the menu. When CurrentNode is Nothing, nothing happens.
    ''' </summary>
    Private Sub Expand_Click()
        If CurrentNode Is Nothing = False Then
            CurrentNode.ExpandAll()
            CurrentNode.EnsureVisible()
            TreeViewSingleView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The count check protects Nodes.Item(0), which would throw on an empty tree. After expanding
    ''' everything, the first root node is scrolled into view so the view starts at the top of the
    ''' tree.
    ''' </summary>
    Private Sub ExpandAll_Click()
        If TreeViewSingleView.Nodes.Count > 0 Then
            TreeViewSingleView.ExpandAll()
            TreeViewSingleView.Nodes.Item(0).EnsureVisible()
            TreeViewSingleView.Focus()
        End If
    End Sub

    Private Sub Collapse_Click()
        If CurrentNode Is Nothing = False Then
            ' Passing False to Collapse also collapses every descendant. The next time this node
            ' is expanded on its own, its children therefore come back closed.
            CurrentNode.Collapse(False)
            CurrentNode.EnsureVisible()
            TreeViewSingleView.Focus()
        End If
    End Sub

    Private Sub CollapseAll_Click()
        If TreeViewSingleView.Nodes.Count > 0 Then
            ' Collapses the whole tree and then scrolls back to the first root node. The guard
            ' above keeps Nodes.Item(0) from being read when the tree is empty.
            TreeViewSingleView.CollapseAll()
            TreeViewSingleView.Nodes.Item(0).EnsureVisible()
            TreeViewSingleView.Focus()
        End If
    End Sub

    Private Sub ExecuteTree_Click()
        Dim count As Integer = 0
        ' A main id of "0" means no main record is loaded, so nothing is updated. Otherwise,
        ' statusid is set to 1 on the maindb row of this main id, with a wait cursor shown during
        ' the update. The tree is then rebuilt so it reflects the new state.
        If SingleViewMainID <> "0" Then
            TreeViewSingleView.Cursor = Cursors.WaitCursor
            Dim sqlstr As String = "update maindb set statusid = 1 where mainid = '" & SingleViewMainID & "';"
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            TreeViewSingleView.Cursor = Cursors.Default
            ReloadTree()
        End If
    End Sub

    Private Sub ButtonDeleteNode()
        ' A node's Name holds its row id in AppTableName. Nothing is deleted when there is no
        ' selection, or when the selected node is named 1. Any other name is converted to an
        ' Integer, so it must be numeric, and the whole subtree is then deleted by
        ' Delete_NodeRecord.
        If TreeViewSingleView.SelectedNode Is Nothing Then
        ElseIf TreeViewSingleView.SelectedNode.Name = 1 Then
        Else
            Dim id As Integer = TreeViewSingleView.SelectedNode.Name
            Delete_NodeRecord(id)
        End If
    End Sub

    Private Sub Delete_Children(ByVal ptree_temp As TreeNode)
        If ptree_temp Is Nothing = False Then
            Dim parent_id As String = ptree_temp.Name
            ' Selects the rows whose prvid is this node's id, which are its direct children.
            Dim sqlstr As String = "select * from " & AppTableName & " where prvid = " & parent_id & ";"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                Dim delete_id As String
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                ' Delete_NodeRecord runs its own queries, and the code reads the shared PSQLResult
                ' after each one. So after every deletion the child select is run again, and the
                ' next Read sees only the children that are left. The deleted rows drop out of the
                ' result, and the loop ends when the select returns no more rows.
                While PSQLResult.Read = True
                    delete_id = PSQLResult("id")
                    Delete_NodeRecord(delete_id)
                    sqlstr = "select * from " & AppTableName & " where prvid = " & parent_id & ";"
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one row and all its descendants depth-first: children first, through recursion, then
    ''' the row itself, then its TreeNode. For example, if row 5 has children 7 and 9 and row 7 has
    ''' child 12, the rows go in the order 12, 7, 9, 5.
    ''' </summary>
    Private Sub Delete_NodeRecord(ByVal parent_id As String)
        Dim sqlstr As String = "select * from " & AppTableName & " where prvid = " & parent_id & ";"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
            Dim children_id As Integer
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            While PSQLResult.Read = True
                children_id = PSQLResult("id")
                Delete_NodeRecord(children_id)
                ' The child query is repeated after each recursive call, because that call has
                ' replaced PSQLResult with results of its own. Rows that are already deleted no
                ' longer match, so each Read returns the next remaining child.
                sqlstr = "select * from " & AppTableName & " where prvid = " & parent_id & ";"
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            End While
        End If
        ' The row itself is deleted only after all its children are gone, so no remaining row
        ' keeps a prvid pointing at it.
        sqlstr = "delete from " & AppTableName & " where id = " & parent_id & ";"
        PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
        Dim tree_temp As TreeNode
        Dim ptree_temp As TreeNode
        ' Finds the tree node whose Name equals the deleted id and removes it with its subtree.
        ' With Option Compare Text this string match ignores case. The loop stops at the first
        ' match.
        For Each tree_temp In GetAllNodes(TreeViewSingleView.Nodes)
            If tree_temp.Name = parent_id Then
                ptree_temp = tree_temp
                ptree_temp.Remove()
                Exit For
            End If
        Next

    End Sub

    Private Sub CheckBoxSingleViewRealtime_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSingleViewRealtime.CheckedChanged
        ' Unchecking the box resets realtime_count and clears the realtime flag on the maindb row
        ' of this main id. Checking the box changes nothing here.
        If CheckBoxSingleViewRealtime.Checked = False Then
            realtime_count = 0
            Dim sqlstrupdate As String = "update maindb set realtime = 0 where mainid = '" & SingleViewMainID & "';"
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstrupdate)
        End If
    End Sub

    ''' <summary>
    ''' Toggling the parent-only option rebuilds the tree through ReloadTree.
    ''' </summary>
    Private Sub CheckBoxSingleViewViewParentOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSingleViewViewParentOnly.CheckedChanged
        ReloadTree()
    End Sub

    Private Sub ContextMenuStripSingleViewCopy_Click(sender As Object, e As EventArgs) Handles ContextMenuStripSingleViewCopy.Click
        StripSingleViewCopy_Click()
    End Sub

    Private Sub ContextMenuStripSingleViewDelete_Click(sender As Object, e As EventArgs) Handles ContextMenuStripSingleViewDelete.Click
        ' When a node is selected, the delete goes through ButtonDeleteNode. That method applies
        ' its own rules to the selected node, including the one that spares the node named 1.
        If TreeViewSingleView.SelectedNode Is Nothing Then

        Else
            ButtonDeleteNode()
        End If
    End Sub

    ''' <summary>
    ''' Adds a SLEEP step, with the text "Sleep:10", as a child of the selected node. The row is
    ''' written to the database first, and then the matching tree node is added and selected.
    ''' </summary>
    Private Sub ToolStripMenuItemSleep_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemSleep.Click
        Dim ptree_temp As TreeNode = TreeViewSingleView.SelectedNode
        If ptree_temp Is Nothing Then Exit Sub
        Dim psql_parent_id As String
        psql_parent_id = ptree_temp.Name
        Dim sqlstr As String
        ' The new id is the largest existing id plus one, taken from the first row of this
        ' descending select. If the table has no rows, the check below fails and nothing is added.
        sqlstr = "select id from " & AppTableName & " order by id desc;"
        Dim id As Integer
        Dim sid As String
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            PSQLResult.Read()
            id = Int(PSQLResult("id"))
            id = id + 1
            ' Str puts a leading space before a positive number, for example Str(42) gives " 42".
            ' Trim removes it, so sid is "42" and matches the Name that the new tree node gets.
            sid = Trim(Str(id))
            ' Reads the parent row. If it no longer exists in the table, no child is inserted.
            sqlstr = "select * from " & AppTableName & " where id = " & psql_parent_id & " ;"
            Dim checkstatus As String
            Dim uinum As Integer
            Dim uinum_s As String
            Dim keysend As String
            Dim typeid As String
            Dim text As String
            If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                typeid = PSQLResult("id")
                uinum_s = PSQLResult("life")
                uinum = Int(PSQLResult("kindsid"))
                text = PSQLResult("kinds")
                Dim click_num As Integer = Int(PSQLResult("uinum"))
                keysend = PSQLResult("uitext")
                checkstatus = PSQLResult("checkstatus")
                Dim prvid As String = PSQLResult("prvid")
                Dim edit_text As String = SingleViewRichTextBoxText.Text
                Dim edit_strs As String = edit_text
                edit_strs = Trim(Replace(edit_strs, "'", "''"))
                click_num = Int(NumericUpDownSingleViewEditID.Text)
                ' The new row's life is the parent's life plus one. For example, a parent with
                ' life 2 gives a child with life 3.
                Dim life As Integer = Int(uinum_s) + 1
                ' The parent's id is placed among the new row's values, and NOW() supplies both
                ' timestamps. The kinds id comes from UIKinds_search("SLEEP"), and the same value
                ' is used below as the node's image index.
                sqlstr = "insert into " & AppTableName & " values(" & sid & ", " & SingleViewMainID & ", " & Trim(Str(life)) & ", " & Str(UIKinds_search("SLEEP")) & ", 'SLEEP', 1, 'Sleep:10', 0, " & psql_parent_id & ", NOW(), NOW(), 1, '', '', '', 0, 0, 0, 0, 0);"
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                ' The node is keyed by sid and uses the same index for its normal and selected
                ' image. This lets the search below find it again by Name.
                ptree_temp.Nodes.Add(sid, "Sleep:10", UIKinds_search("SLEEP"), UIKinds_search("SLEEP"))
                Dim tree_temp As TreeNode
                ' Finds the new node by its id, then selects it, unchecks it, focuses the tree and
                ' scrolls the node into view. This way the step just added is the one the user
                ' sees selected.
                For Each tree_temp In GetAllNodes(TreeViewSingleView.Nodes)
                    If tree_temp.Name = sid Then
                        ptree_temp = tree_temp
                        ptree_temp.Checked = False
                        TreeViewSingleView.SelectedNode = ptree_temp
                        TreeViewSingleView.Focus()
                        ptree_temp.EnsureVisible()
                        ptree_temp.Expand()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItemLeftClickBitmap_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemLeftClickBitmap.Click
        ' The button choice is kept in ClickBitmap, because the FileOk handler runs separately and
        ' needs it to decide between a left-click and a right-click step.
        ClickBitmap = "left"
        OpenFileDialogClickBmp.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItemRightClickBitmap_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemRightClickBitmap.Click
        ClickBitmap = "right"
        OpenFileDialogClickBmp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs when a file is accepted in the bitmap dialog. The file is encoded with base64_encord,
    ''' and a BMPL or BMPR child holding that text is added under the selected node. The new id is
    ''' computed the same way as for a SLEEP step, as the largest id plus one.
    ''' </summary>
    Private Sub OpenFileDialogClickBmp_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogClickBmp.FileOk
        Dim filename As String = OpenFileDialogClickBmp.FileName
        Dim base64 As String = base64_encord(filename)
        Dim ptree_temp As TreeNode = TreeViewSingleView.SelectedNode
        If ptree_temp Is Nothing Then Exit Sub
        Dim psql_parent_id As String
        psql_parent_id = ptree_temp.Name
        Dim sqlstr As String
        sqlstr = "select id from " & AppTableName & " order by id desc;"
        Dim id As Integer
        Dim sid As String
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            PSQLResult.Read()
            id = Int(PSQLResult("id"))
            id = id + 1
            sid = Trim(Str(id))
            sqlstr = "select * from " & AppTableName & " where id = " & psql_parent_id & " ;"
            Dim checkstatus As String
            Dim uinum As Integer
            Dim uinum_s As String
            Dim keysend As String
            Dim typeid As String
            Dim text As String
            If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                typeid = PSQLResult("id")
                uinum_s = PSQLResult("life")
                uinum = Int(PSQLResult("kindsid"))
                text = PSQLResult("kinds")
                Dim click_num As Integer = Int(PSQLResult("uinum"))
                keysend = PSQLResult("uitext")
                checkstatus = PSQLResult("checkstatus")
                Dim prvid As String = PSQLResult("prvid")
                Dim edit_text As String = SingleViewRichTextBoxText.Text
                Dim edit_strs As String = edit_text
                edit_strs = Trim(Replace(edit_strs, "'", "''"))
                click_num = Int(NumericUpDownSingleViewEditID.Text)
                Dim life As Integer = Int(uinum_s) + 1
                ' The choice is made by the ClickBitmap value set by the menu item that opened the
                ' dialog. With Option Compare Text, these string cases are matched without regard
                ' to case. If ClickBitmap is neither value, no node is added, and sqlstr still
                ' holds the parent select, which is then simply executed again.
                Select Case ClickBitmap
                    Case "left"
                        sqlstr = "insert into " & AppTableName & " values(" & sid & ", " & SingleViewMainID & ", " & Trim(Str(life)) & ", " & UIKinds_search("BMPL") & ", 'BMPL', 1, 'LeftClickBmp', 0, " & psql_parent_id & ", NOW(), NOW(), 1, '', '', '" & base64 & "', 0, 0, 0, 0, 0);"
                        ' In this handler the tree node is added before the insert runs, while the
                        ' SLEEP handler inserts first. In both cases the node's key is the same
                        ' sid that goes into the row.
                        ptree_temp.Nodes.Add(sid, "LeftClickBmp", UIKinds_search("BMPL"), UIKinds_search("BMPL"))
                    Case "right"
                        sqlstr = "insert into " & AppTableName & " values(" & sid & ", " & SingleViewMainID & ", " & Trim(Str(life)) & ", " & UIKinds_search("BMPR") & ", 'BMPR', 1, 'RightClickBmp', 0, " & psql_parent_id & ", NOW(), NOW(), 1, '', '', '" & base64 & "', 0, 0, 0, 0, 0);"
                        ptree_temp.Nodes.Add(sid, "RightClickBmp", UIKinds_search("BMPR"), UIKinds_search("BMPR"))
                End Select

                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                Dim tree_temp As TreeNode
                For Each tree_temp In GetAllNodes(TreeViewSingleView.Nodes)
                    If tree_temp.Name = sid Then
                        ptree_temp = tree_temp
                        ptree_temp.Checked = False
                        TreeViewSingleView.SelectedNode = ptree_temp
                        TreeViewSingleView.Focus()
                        ptree_temp.EnsureVisible()
                        ptree_temp.Expand()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds an ACTIVE step with empty text under the selected node. It uses the same steps as the
    ''' SLEEP handler: the next id after the current maximum, a life one greater than the parent's,
    ''' the insert, and then selection of the new node.
    ''' </summary>
    Private Sub ToolStripMenuItemWindowActivate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemWindowActivate.Click
        Dim ptree_temp As TreeNode = TreeViewSingleView.SelectedNode
        If ptree_temp Is Nothing Then Exit Sub
        Dim psql_parent_id As String
        psql_parent_id = ptree_temp.Name
        Dim sqlstr As String
        sqlstr = "select id from " & AppTableName & " order by id desc;"
        Dim id As Integer
        Dim sid As String
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            PSQLResult.Read()
            id = Int(PSQLResult("id"))
            id = id + 1
            sid = Trim(Str(id))
            sqlstr = "select * from " & AppTableName & " where id = " & psql_parent_id & " ;"
            Dim checkstatus As String
            Dim uinum As Integer
            Dim uinum_s As String
            Dim keysend As String
            Dim typeid As String
            Dim text As String
            If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                typeid = PSQLResult("id")
                uinum_s = PSQLResult("life")
                uinum = Int(PSQLResult("kindsid"))
                text = PSQLResult("kinds")
                Dim click_num As Integer = Int(PSQLResult("uinum"))
                keysend = PSQLResult("uitext")
                checkstatus = PSQLResult("checkstatus")
                Dim prvid As String = PSQLResult("prvid")
                Dim edit_text As String = SingleViewRichTextBoxText.Text
                Dim edit_strs As String = edit_text
                edit_strs = Trim(Replace(edit_strs, "'", "''"))
                click_num = Int(NumericUpDownSingleViewEditID.Text)
                Dim life As Integer = Int(uinum_s) + 1
                ' For this kind, the text value and both tree-node text fields are empty strings.
                ' Only the kind, the parent, the main id and the depth set this row apart from the
                ' others.
                sqlstr = "insert into " & AppTableName & " values(" & sid & ", " & SingleViewMainID & ", " & Trim(Str(life)) & ", " & UIKinds_search("ACTIVE") & ", 'ACTIVE', 1, '', 0, " & psql_parent_id & ", NOW(), NOW(), 1, '', '', '', 0, 0, 0, 0, 0);"
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                ptree_temp.Nodes.Add(sid, "", UIKinds_search("ACTIVE"), UIKinds_search("ACTIVE"))
                Dim tree_temp As TreeNode
                For Each tree_temp In GetAllNodes(TreeViewSingleView.Nodes)
                    If tree_temp.Name = sid Then
                        ptree_temp = tree_temp
                        ptree_temp.Checked = False
                        TreeViewSingleView.SelectedNode = ptree_temp
                        TreeViewSingleView.Focus()
                        ptree_temp.EnsureVisible()
                        ptree_temp.Expand()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ContextMenuStripSingleViewExpand_Click(sender As Object, e As EventArgs) Handles ContextMenuStripSingleViewExpand.Click
        ' The context-menu expand and collapse items use the same helpers as the toolbar, so they
        ' act on CurrentNode rather than on the node under the mouse.
        Expand_Click()
    End Sub

    Private Sub ContextMenuStripSingleViewCollapse_Click(sender As Object, e As EventArgs) Handles ContextMenuStripSingleViewCollapse.Click
        Collapse_Click()
    End Sub

    Private Sub StripSingleViewCopy_Click()
        ' Copying selects no database rows. It records the selected node's id in DraggingNodeid
        ' and writes the current main id and that node id through Reg_Write, under
        ' "Software\UIC\Dragged" with the names "0" and "1". The pair can then be read back once
        ' the form's state is gone.
        If TreeViewSingleView.SelectedNode Is Nothing Then
        Else
            DraggingNodeid = TreeViewSingleView.SelectedNode.Name
            Reg_Write("Software\UIC\Dragged", "0", SingleViewMainID)
            Reg_Write("Software\UIC\Dragged", "1", DraggingNodeid)
        End If
    End Sub

    Private Sub ContextMenuStripSingleViewExport_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Adds a KBD step, with the text "Keybord", under the selected node. No dialog is shown here:
    ''' the value stored with the step is the base64 of whatever file name OpenFileDialogClickBmp
    ''' currently holds from an earlier bitmap selection.
    ''' </summary>
    Private Sub ToolStripMenuItemKeybord_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemKeybord.Click
        Dim filename As String = OpenFileDialogClickBmp.FileName
        Dim base64 As String = base64_encord(filename)
        Dim ptree_temp As TreeNode = TreeViewSingleView.SelectedNode
        If ptree_temp Is Nothing Then Exit Sub
        Dim psql_parent_id As String
        psql_parent_id = ptree_temp.Name
        Dim sqlstr As String
        sqlstr = "select id from " & AppTableName & " order by id desc;"
        Dim id As Integer
        Dim sid As String
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            PSQLResult.Read()
            id = Int(PSQLResult("id"))
            id = id + 1
            sid = Trim(Str(id))
            sqlstr = "select * from " & AppTableName & " where id = " & psql_parent_id & " ;"
            Dim checkstatus As String
            Dim uinum As Integer
            Dim uinum_s As String
            Dim keysend As String
            Dim typeid As String
            Dim text As String
            If PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) = True Then
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                typeid = PSQLResult("id")
                uinum_s = PSQLResult("life")
                uinum = Int(PSQLResult("kindsid"))
                text = PSQLResult("kinds")
                Dim click_num As Integer = Int(PSQLResult("uinum"))
                keysend = PSQLResult("uitext")
                checkstatus = PSQLResult("checkstatus")
                Dim prvid As String = PSQLResult("prvid")
                Dim edit_text As String = SingleViewRichTextBoxText.Text
                Dim edit_strs As String = edit_text
                edit_strs = Trim(Replace(edit_strs, "'", "''"))
                click_num = Int(NumericUpDownSingleViewEditID.Text)
                Dim life As Integer = Int(uinum_s) + 1
                ' Apart from the kind, the text field is empty and the encoded file text goes in
                ' the same place as in the bitmap steps. The life value is again the parent's life
                ' plus one.
                sqlstr = "insert into " & AppTableName & " values(" & sid & ", " & SingleViewMainID & ", " & Trim(Str(life)) & ", " & UIKinds_search("KBD") & ", 'KBD', 1, '', 0, " & psql_parent_id & ", NOW(), NOW(), 1, '', '', '" & base64 & "', 0, 0, 0, 0, 0);"
                ptree_temp.Nodes.Add(sid, "Keybord", UIKinds_search("KBD"), UIKinds_search("KBD"))
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                Dim tree_temp As TreeNode
                For Each tree_temp In GetAllNodes(TreeViewSingleView.Nodes)
                    If tree_temp.Name = sid Then
                        ptree_temp = tree_temp
                        ptree_temp.Checked = False
                        TreeViewSingleView.SelectedNode = ptree_temp
                        TreeViewSingleView.Focus()
                        ptree_temp.EnsureVisible()
                        ptree_temp.Expand()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ShiftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShiftToolStripMenuItem.Click
        ' Each modifier item stores its name in the shared ClickShortcut field and also passes it
        ' to ToolStripMenuItemShortcutKey_Click. The Shift, Ctrl, Alt and Win items differ only in
        ' that string.
        ClickShortcut = "Shift"
        ToolStripMenuItemShortcutKey_Click(ClickShortcut)
    End Sub

    Private Sub CtrlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CtrlToolStripMenuItem.Click
        ClickShortcut = "Ctrl"
        ToolStripMenuItemShortcutKey_Click(ClickShortcut)
    End Sub

    Private Sub AltToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltToolStripMenuItem.Click
        ClickShortcut = "Alt"
        ToolStripMenuItemShortcutKey_Click(ClickShortcut)
    End Sub

    Private Sub WindowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WindowsToolStripMenuItem.Click
        ClickShortcut = "Win"
        ToolStripMenuItemShortcutKey_Click(ClickShortcut)
    End Sub
End Class
