' Option Compare Text makes every = and <> between strings in this file case-insensitive,
' including the node Name and id comparisons. The code drives the combination-view tab: buttons
' and context-menu items call shared Combination_* and Strip* helpers. Those helpers send SQL
' through UICrawlerCommon and read rows back from the shared PSQLResult reader. Results are
' mirrored into TreeViewCombinationView by finding the node whose Name equals a record id. Copy
' and drag store a source main id and node id under the registry key Software\UIC\Dragged in
' values "0" and "1", and paste reads them back. CurrentNode, CombinationViewMainID,
' DraggingMainID, DraggingNodeid, Reloading and FirstDelete_Flag are state shared with the rest of
' the form.
Option Compare Text

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Decides the drag effect while hovering over a tree, and records what is being dragged so a
    ''' later paste can copy it.
    ''' </summary>
    Private Sub TreeViewSingleView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(TreeNode)) Then
            ' KeyState bit 8 is the Ctrl key, so holding Ctrl asks for Copy if the source allows
            ' it; otherwise Move is offered if allowed, else nothing.
            If CBool(e.KeyState And 8) And CBool(e.AllowedEffect And DragDropEffects.Copy) Then
                e.Effect = DragDropEffects.Copy
            ElseIf CBool(e.AllowedEffect And DragDropEffects.Move) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
        If e.Effect <> DragDropEffects.None Then
            Dim Source As TreeNode
            Dim Destination As Windows.Forms.TreeNode
            Dim tv As TreeView = CType(sender, TreeView)
            ' e.X and e.Y are screen coordinates, so they are converted to client coordinates
            ' before looking up the node under the cursor.
            Destination = tv.GetNodeAt(tv.PointToClient(New Point(e.X, e.Y)))
            Source = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)
            ' The drag source is written to the registry on every DragOver: value "0" gets
            ' SingleViewMainID and value "1" gets the node id. StripCombinationViewPaste reads
            ' these as the source record and the single node to copy.
            DraggingNodeid = Source.Name
            Reg_Write("Software\UIC\Dragged", "0", SingleViewMainID)
            Reg_Write("Software\UIC\Dragged", "1", DraggingNodeid)
            ' A drop onto empty space, onto the source itself, or onto any descendant of the
            ' source is refused. Otherwise the target node is selected as hover feedback.
            If Destination IsNot Nothing AndAlso Destination IsNot Source AndAlso Not IsChildNode(Source, Destination) Then
                If Not Destination.IsSelected Then
                    tv.SelectedNode = Destination
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when parentNode is any ancestor of childNode, by walking up the Parent chain;
    ''' it returns False once a root, whose Parent is Nothing, is passed. Example with A&gt;B&gt;C:
    ''' IsChildNode(A, C) sees that C.Parent is B, not A, so it recurses to IsChildNode(A, B), where
    ''' B.Parent is A, and returns True.
    ''' </summary>
    Private Shared Function IsChildNode(ByVal parentNode As TreeNode, ByVal childNode As TreeNode) As Boolean
        If childNode.Parent Is parentNode Then
            Return True
        Else
            Return childNode.Parent IsNot Nothing AndAlso IsChildNode(parentNode, childNode.Parent)
        End If
    End Function

    'タブページ"コンビネーション　レビュー"モード

    Private Sub TabPageCombinationView_Enter(sender As Object, e As EventArgs) Handles TabPageCombinationView.Enter
        ' Entering the tab starts TimerExecute and refreshes the database list before the combo
        ' box is synced to the current main id.
        TimerExecute.Enabled = True

        ExecuteDBList()

        ' Selecting the item for CombinationViewMainID lets the SelectedValueChanged handler below
        ' parse the id and reload the tree when the selection changes.
        ComboBoxCombinationViewApplicationName.SelectedItem = AllMainAppKey(CombinationViewMainID)
        ' If no item matches, the tree is emptied and the id is reset to "0", which
        ' Combination_ButtonExecuteTree_Click treats as no application selected.
        If ComboBoxCombinationViewApplicationName.Text = "" Then
            TreeViewCombinationView.Nodes.Clear()
            CombinationViewMainID = "0"
        End If
        CombinationView_ExecuteButtonFormatting()

    End Sub

    Private Sub ButtonCombinationViewExpand_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewExpand.Click
        Combination_Expand_Click()
    End Sub

    Private Sub ButtonCombinationViewCollapse_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewCollapse.Click
        Combination_Collapse_Click()
    End Sub

    Private Sub ButtonCombinationViewExpandAll_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewExpandAll.Click
        Combination_ExpandAll_Click()
    End Sub

    Private Sub ButtonCombinationViewCollapseAll_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewCollapseAll.Click
        Combination_CollapseAll_Click()
    End Sub

    Private Sub ButtonCombinationViewDeleteNode_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewDeleteNode.Click
        Combination_DeleteNode_Click()
    End Sub

    Private Sub ButtonCombinationViewDeleteChildren_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewDeleteChildren.Click
        ' Removes every descendant record of CurrentNode but keeps CurrentNode's own record.
        Combination_Delete_Children(CurrentNode)
    End Sub

    Private Sub ButtonCombinationViewCopyNode_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewCopyNode.Click
        StripCombinationViewCopy()
    End Sub

    Private Sub ButtonCombinationViewPasteNode_Click(sender As Object, e As EventArgs) Handles ButtonCombinationViewPasteNode.Click
        StripCombinationViewPaste()
    End Sub

    ''' <summary>
    ''' Adds a child row under CurrentNode in AppTableName, using the rich text box contents as its
    ''' uitext, and adds a matching tree node.
    ''' </summary>
    Private Sub CombinationViewButtonAddEditNode_Click(sender As Object, e As EventArgs) Handles CombinationViewButtonAddEditNode.Click

        Dim max_mainid As Integer
        Dim new_id As String
        Dim strUITEXT As String
        Dim strEditedUITEXT As String

        Dim strKINDS As String
        Dim strKINDSID As Integer
        Dim strLife As String
        Dim l_life As Integer
        Dim ptree_temp As TreeNode
        ' Nothing is added while no node is selected.
        ptree_temp = CurrentNode
        ' Nothing is done when no node is current.
        If ptree_temp Is Nothing Then Exit Sub
        Dim parent_id As String = ptree_temp.Name
        Dim sqlstr As String
        ' The new id is the highest existing id plus one; for example, a highest id of 41 gives
        ' "42". If the table has no rows, PSQLExistRecord is false and nothing is added.
        sqlstr = "select id from " & AppTableName & " order by id desc;"
        If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            PSQLResult.Read()
            max_mainid = Int(PSQLResult("id"))
            max_mainid = max_mainid + 1
            new_id = Trim(Str(max_mainid))
            ' The parent's row supplies kindsid, kinds and uinum for the child and the life value
            ' it is derived from. If the parent row is missing, nothing is inserted.
            sqlstr = "select * from " & AppTableName & " where id = " & parent_id & " ;"
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                Dim sqlid As String = CStr(PSQLResult("id"))
                strLife = CStr(PSQLResult("life"))
                strKINDSID = Int(PSQLResult("kindsid"))
                strKINDS = CStr(PSQLResult("kinds"))
                Dim struinum As Integer = Int(PSQLResult("uinum"))
                Dim sqluitext As String = CStr(PSQLResult("uitext"))
                Dim strcheckstatus As String = CStr(PSQLResult("checkstatus"))
                Dim strprvid As String = CStr(PSQLResult("prvid"))

                strUITEXT = CombinationViewRichTextBoxText.Text
                strEditedUITEXT = strUITEXT
                ' Doubling single quotes keeps the text valid inside a SQL string literal; for
                ' example, it's becomes it''s. Trimming applies only to the stored copy, not to
                ' the tree node text.
                strEditedUITEXT = Trim(Replace(strEditedUITEXT, "'", "''"))

                ' The child is one level deeper than its parent; for example, parent life 3 gives
                ' child life 4.
                l_life = Int(strLife) + 1
                ' The values are positional with no column list, so their order must follow the
                ' table's columns. The first nine are id, mainid, life, kindsid, kinds, uinum,
                ' uitext, checkstatus 0 and prvid set to the parent's id, followed by two NOW()
                ' timestamps.
                sqlstr = "insert into " & AppTableName & " values(" & new_id & ", " & CombinationViewMainID & ", " & Trim(Str(l_life)) _
                    & ", " & Trim(Str(strKINDSID)) & ", '" & Replace(strKINDS, "'", "''") & "'," & Trim(Str(struinum)) & ", '" & strEditedUITEXT & "', 0, " & parent_id _
                    & ", NOW(), NOW(), 0, '', '', 0, 0, 0, 0, 0);"

                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                ' The node key is the new id so later lookups by Name find it. kindsid is used as
                ' both the normal and the selected image index.
                CurrentNode.Nodes.Add(new_id, strUITEXT, strKINDSID, strKINDSID)


                Dim element As TreeNode
                ' The new node is found again by its Name and unchecked, so it starts unchecked
                ' whatever check state the tree would otherwise give it.
                For Each element In GetAllNodes(TreeViewCombinationView.Nodes)
                    If element.Name = new_id Then
                        Dim another_node As TreeNode = element
                        another_node.Checked = False
                        Exit For
                    End If
                Next

            End If
        End If
    End Sub

    Private Sub CombinationViewButtonReloadTree_Click(sender As Object, e As EventArgs) Handles CombinationViewButtonReloadTree.Click
        Combination_ReloadTree()
    End Sub

    Private Sub CombinationViewButtonExecuteTree_Click(sender As Object, e As EventArgs) Handles CombinationViewButtonExecuteTree.Click
        ' The execute button is disabled and the timer started before the run is queued. The form
        ' is minimized first when the option box is ticked.
        CombinationViewButtonExecuteTree.Enabled = False
        TimerExecute.Enabled = True
        If CheckBoxCombinationViewMinimized.Checked = True Then
            Me.WindowState = FormWindowState.Minimized
        End If
        Combination_ButtonExecuteTree_Click()
    End Sub

    ''' <summary>
    ''' Saves the memo box into maindb.memo for the main id typed in the text box.
    ''' </summary>
    Private Sub CombinationViewButtonUpdateMemo_Click(sender As Object, e As EventArgs) Handles CombinationViewButtonUpdateMemo.Click
        Dim strUITEXT As String
        Dim strEditedUITEXT As String

        Dim sqlstr As String
        Dim l_mainIDstr As String
        Dim l_mainIDvalue As Long
        l_mainIDstr = Trim(CombinationViewTextBoxMainID.Text)
        ' An empty or non-numeric id falls into the empty branch, so nothing is written.
        If l_mainIDstr = "" OrElse Not Long.TryParse(l_mainIDstr, l_mainIDvalue) Then
        Else
            strUITEXT = RichTextBoxCombinationViewMemo.Text
            strEditedUITEXT = strUITEXT
            strEditedUITEXT = Trim(Replace(strEditedUITEXT, "'", "''"))
            sqlstr = "select * from maindb where mainid = " & l_mainIDstr & ";"
            ' The update runs only when a maindb row with that mainid exists.
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                sqlstr = ""
                sqlstr = sqlstr & "update maindb set memo = '" & strEditedUITEXT & "' where mainid = " & l_mainIDstr & ";"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Expands the whole subtree of CurrentNode, scrolls it into view and returns focus to the
    ''' tree.
    ''' </summary>
    Private Sub Combination_Expand_Click()
        If CurrentNode IsNot Nothing Then
            CurrentNode.ExpandAll()
            CurrentNode.EnsureVisible()
            TreeViewCombinationView.Focus()
        End If
    End Sub
    Private Sub Combination_Collapse_Click()
        If CurrentNode IsNot Nothing Then
            ' Collapse(False) also collapses every child node, so re-expanding shows only one
            ' level.
            CurrentNode.Collapse(False)
            CurrentNode.EnsureVisible()
            TreeViewCombinationView.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Both whole-tree actions are skipped on an empty tree and scroll back to the first root
    ''' afterwards.
    ''' </summary>
    Private Sub Combination_ExpandAll_Click()
        If TreeViewCombinationView.Nodes.Count > 0 Then
            TreeViewCombinationView.ExpandAll()
            TreeViewCombinationView.Nodes(0).EnsureVisible()
            TreeViewCombinationView.Focus()
        End If
    End Sub
    Private Sub Combination_CollapseAll_Click()
        If TreeViewCombinationView.Nodes.Count > 0 Then
            TreeViewCombinationView.CollapseAll()
            TreeViewCombinationView.Nodes(0).EnsureVisible()
            TreeViewCombinationView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Queues the selected combination for execution by setting statusid 1 on its maindb row and on
    ''' every row that has a positive prvid and this rootid. The tree is then reloaded.
    ''' </summary>
    Private Sub Combination_ButtonExecuteTree_Click()
        Dim listed As Integer
        listed = 0

        ' A main id of "0" means no application is selected, so nothing is queued.
        If CombinationViewMainID <> "0" Then
            TreeViewCombinationView.Cursor = Cursors.WaitCursor

            ' Both updates are joined into one string and sent in a single call.
            Dim sqlstr As String = "update maindb set statusid = 1 where mainid = '" & CombinationViewMainID & "';"
            sqlstr = sqlstr & "update maindb set statusid = 1 where prvid > 0 and rootid = '" & CombinationViewMainID & "';"
            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            TreeViewCombinationView.Cursor = Cursors.Default

            Combination_ReloadTree()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected node and all its descendants, except when the selected node is the root
    ''' whose Name equals CombinationViewMainID.
    ''' </summary>
    Private Sub Combination_DeleteNode_Click()


        If TreeViewCombinationView.SelectedNode IsNot Nothing Then
            If TreeViewCombinationView.SelectedNode.Name = CombinationViewMainID Then
            Else
                Dim delete_id As Integer
                delete_id = TreeViewCombinationView.SelectedNode.Name
                Combination_Delete_NodeRecord(CStr(delete_id))
            End If
        End If



    End Sub

    ''' <summary>
    ''' Deletes every child subtree of the given node in maindb, leaving the node's own record in
    ''' place.
    ''' </summary>
    Private Sub Combination_Delete_Children(ByVal ptree_temp As System.Windows.Forms.TreeNode)
        If ptree_temp Is Nothing Then Exit Sub
        Dim parent_id As String = ptree_temp.Name
        Dim delete_id As String
        Dim sqlstr As String
        sqlstr = "select * from maindb where prvid = " & parent_id & " order by mainid;"
        If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            ' Each recursive delete runs its own queries, which replaces the shared PSQLResult, so
            ' the child list is queried again after each delete. Read then returns the next
            ' remaining child. For example, with children 5 and 7, deleting 5 leaves 7 in the new
            ' result, and deleting 7 leaves an empty result that ends the loop.
            Do While PSQLResult.Read()
                delete_id = PSQLResult("mainid")
                Combination_Delete_NodeRecord(delete_id)
                sqlstr = "select * from maindb where prvid = " & parent_id & " order by mainid;"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Deletes a record and its whole subtree depth-first: children are removed first by recursion,
    ''' then the maindb row, then the record's own table, then its tree node. The parameter is the
    ''' id of the record being deleted.
    ''' </summary>
    Private Sub Combination_Delete_NodeRecord(ByVal parent_id As String)
        Dim delete_id As Integer
        Dim sqlstr As String
        sqlstr = "select * from maindb where prvid = " & parent_id & " order by mainid;"
        If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            ' As in Combination_Delete_Children, the query is repeated after each recursive call
            ' because the recursion overwrites PSQLResult.
            Do While PSQLResult.Read()
                delete_id = PSQLResult("mainid")
                Combination_Delete_NodeRecord(delete_id)
                sqlstr = "select * from maindb where prvid = " & parent_id & ";"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            Loop
        End If
        ' tableも消す！
        sqlstr = "delete from maindb where mainid = " & parent_id & ";"
        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
        ' Each record has its own table named PRE_AppTableName followed by its mainid; for
        ' example, id 42 gives PRE_AppTableName & "42".
        Dim delete_tablename As String = PRE_AppTableName & parent_id
        sqlstr = "drop table " & delete_tablename & ";"
        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)

        Dim element As TreeNode
        ' Only the first node with this Name is removed; TreeNode.Remove takes its displayed
        ' subtree with it.
        For Each element In GetAllNodes(TreeViewCombinationView.Nodes)
            If element.Name = parent_id Then
                Dim another_node As TreeNode = element
                another_node.Remove()
                Exit For
            End If
        Next

    End Sub

    Private Sub ContextMenuStripCombinationViewCopy_Click(sender As Object, e As EventArgs) Handles ContextMenuStripCombinationViewCopy.Click
        StripCombinationViewCopy()
    End Sub

    Private Sub ContextMenuStripCombinationViewDelete_Click(sender As Object, e As EventArgs) Handles ContextMenuStripCombinationViewDelete.Click
        ' The selection is checked here, and Combination_DeleteNode_Click checks it again.
        If TreeViewCombinationView.SelectedNode IsNot Nothing Then
            Combination_DeleteNode_Click()
        End If
    End Sub

    Private Sub ContextMenuStripCombinationViewDeleteChildren_Click(sender As Object, e As EventArgs) Handles ContextMenuStripCombinationViewDeleteChildren.Click
        If TreeViewCombinationView.SelectedNode IsNot Nothing Then
            Combination_Delete_Children(TreeViewCombinationView.SelectedNode)
        End If
    End Sub

    Private Sub ContextMenuStripCombinationViewPaste_Click(sender As Object, e As EventArgs) Handles ContextMenuStripCombinationViewPaste.Click
        StripCombinationViewPaste()
    End Sub

    Private Sub ExToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExToolStripMenuItem.Click
        Combination_Expand_Click()
    End Sub

    Private Sub CollapseToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles CollapseToolStripMenuItem2.Click
        Combination_Collapse_Click()
    End Sub

    ''' <summary>
    ''' Marks the selected record for a whole-table copy: value "0" holds its id and value "1" holds
    ''' "0". StripCombinationViewPaste treats "0" as copying every row of the source table.
    ''' </summary>
    Private Sub StripCombinationViewCopy()
        If TreeViewCombinationView.SelectedNode IsNot Nothing Then
            DraggingNodeid = TreeViewCombinationView.SelectedNode.Name
            Reg_Write("Software\UIC\Dragged", "0", DraggingNodeid)
            Reg_Write("Software\UIC\Dragged", "1", "0")
        End If

    End Sub

    ''' <summary>
    ''' Pastes the record named in the registry as a new maindb child of the selected node, with its
    ''' own table, and adds the new tree node.
    ''' </summary>
    Private Sub StripCombinationViewPaste()
        Dim ptree_temp As TreeNode = TreeViewCombinationView.SelectedNode

        If ptree_temp IsNot Nothing Then
        Else
            Exit Sub
        End If
        Dim parent_id As Integer = TreeViewCombinationView.SelectedNode.Name
        Dim sqlstr As String = "select * from maindb where mainid = " & Trim(Str(parent_id)) & ";"

        If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
            PSQLResult.Read()
            ' The parent's rootid decides the new record's rootid further down.
            Dim parent_rootid As String = CStr(PSQLResult("rootid"))

            DraggingMainID = Reg_Read("Software\UIC\Dragged", "0")
            DraggingNodeid = Reg_Read("Software\UIC\Dragged", "1")
            Dim l_draggedvalue As Long
            ' NumberStyles.None accepts digits only, with no sign, spaces or separators. Both
            ' registry values must pass, otherwise the paste stops with no change. l_draggedvalue
            ' only receives the parsed value and is not used afterwards.
            If Not Long.TryParse(DraggingMainID, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, l_draggedvalue) _
                OrElse Not Long.TryParse(DraggingNodeid, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, l_draggedvalue) Then
                Exit Sub
            End If
            Dim max_mainid As Integer
            ' The new mainid is the highest existing mainid plus one, or 1 when maindb is empty.
            sqlstr = "select * from maindb order by mainid desc;"
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                max_mainid = Int(PSQLResult("mainid"))
                max_mainid = max_mainid + 1
            Else
                max_mainid = 1
            End If
            Dim new_tablename As String = PRE_AppTableName & Trim(Str(max_mainid))

            Dim source_tablename As String
            sqlstr = "select * from maindb where mainid = " & DraggingMainID & ";"
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                PSQLResult.Read()
                Dim sql_mainid As String = CStr(PSQLResult("mainid"))
                Dim sql_rootid As String = CStr(PSQLResult("rootid"))
                Dim sql_prvid As String = CStr(PSQLResult("prvid"))
                Dim sql_mainappname As String = CStr(PSQLResult("mainappname"))
                Dim sql_memo As String = CStr(PSQLResult("memo"))
                Dim sql_machinename As String = CStr(PSQLResult("machinename"))
                ' The source row is read in full, and then selected fields are overridden so the
                ' copy starts fresh under its new parent.
                Dim sql_statusid As String = Int(PSQLResult("statusid"))
                Dim sql_ftporlocal As String = CStr(PSQLResult("ftporlocal"))
                Dim sql_mainapppath As String = CStr(PSQLResult("mainapppath"))

                Dim sql_waitexecute As String = CStr(PSQLResult("waitexecute"))
                Dim sql_waitclick As String = CStr(PSQLResult("waitclick"))
                Dim sql_lifelimit As String = CStr(PSQLResult("lifelimit"))
                Dim sql_roopnumber As String = CStr(PSQLResult("roopnumber"))
                Dim sql_roopcount As String = CStr(PSQLResult("roopcount"))
                Dim sql_hide As String = CStr(PSQLResult("hide"))
                Dim sql_enableui As String = CStr(PSQLResult("enableui"))
                Dim sql_clickui As String = CStr(PSQLResult("clickui"))
                Dim sql_duplicateui As String = CStr(PSQLResult("duplicateui"))
                Dim sql_othersettings As String = CStr(PSQLResult("othersettings"))
                Dim sql_accessdate As String = CStr(PSQLResult("accessdate"))
                Dim sql_createdate As String = CStr(PSQLResult("createdate"))

                sql_mainid = Trim(Str(max_mainid))
                sql_prvid = CStr(parent_id)
                ' Pasting under a root (rootid "0") makes that parent the root. Otherwise the
                ' parent's root is inherited; for example, pasting under 9, whose rootid is 5,
                ' gives rootid 5.
                If parent_rootid = "0" Then
                    sql_rootid = CStr(parent_id)
                Else
                    sql_rootid = parent_rootid
                End If
                ' The current user id is inserted as a separate value right after the source's
                ' machinename.
                Dim l_machinename As String = Logininfo.UserId
                sql_statusid = "0"
                sql_mainapppath = Trim(Replace(sql_mainapppath, "'", "''"))
                sql_lifelimit = "1"
                sql_roopnumber = "1"
                sql_roopcount = "0"
                sql_hide = "0"
                ' NOW() is placed in the statement without quotes, so the database evaluates it.
                sql_accessdate = "NOW()"
                sql_createdate = "NOW()"
                sqlstr = ""
                ' The insert is positional, so the order of the appended values must follow the
                ' maindb column order.
                sqlstr = sqlstr & "insert into maindb values("
                sqlstr = sqlstr & sql_mainid & ","
                sqlstr = sqlstr & " '" & sql_rootid & "',"
                sqlstr = sqlstr & " '" & sql_prvid & "',"
                sqlstr = sqlstr & " '" & Replace(sql_mainappname, "'", "''") & "',"
                sqlstr = sqlstr & " '" & Replace(sql_memo, "'", "''") & "',"
                sqlstr = sqlstr & " '" & Replace(sql_machinename, "'", "''") & "',"
                sqlstr = sqlstr & " '" & Replace(l_machinename, "'", "''") & "',"
                sqlstr = sqlstr & " " & sql_statusid & ","
                sqlstr = sqlstr & " '" & Replace(sql_ftporlocal, "'", "''") & "',"

                sqlstr = sqlstr & " '" & sql_mainapppath & "',"
                sqlstr = sqlstr & " " & sql_waitexecute & ","
                sqlstr = sqlstr & " " & sql_waitclick & ","
                sqlstr = sqlstr & " " & sql_lifelimit & ","
                sqlstr = sqlstr & " " & sql_roopnumber & ","
                sqlstr = sqlstr & " " & sql_roopcount & ","
                sqlstr = sqlstr & " " & sql_hide & ","
                sqlstr = sqlstr & " '" & Replace(sql_enableui, "'", "''") & "',"
                sqlstr = sqlstr & " '" & Replace(sql_clickui, "'", "''") & "',"
                sqlstr = sqlstr & " '" & Replace(sql_duplicateui, "'", "''") & "',"
                sqlstr = sqlstr & " '" & Replace(sql_othersettings, "'", "''") & "',"
                sqlstr = sqlstr & " " & sql_accessdate & ","
                sqlstr = sqlstr & " " & sql_createdate & ","
                sqlstr = sqlstr & " 0,"
                sqlstr = sqlstr & " 0,"
                sqlstr = sqlstr & " 0,"
                sqlstr = sqlstr & " 0,"
                sqlstr = sqlstr & " 0);"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                source_tablename = PRE_AppTableName & DraggingMainID
                ' "0" in the node slot means a whole-table copy, as written by
                ' StripCombinationViewCopy. Any other value names one row whose ancestor chain is
                ' copied.
                If DraggingNodeid = "0" Then
                    sqlstr = "create table " & new_tablename & " as select * from " & source_tablename & ";"
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                Else
                    ' The empty copy gets a fixed schema, and the chosen row is inserted in the
                    ' same call.
                    sqlstr = "create table " & new_tablename & "(id int primary key, mainid int, life int, kindsid int, kinds varchar(10), uinum int, uitext text, checkstatus int, prvid int, accessdate timestamp, createdate  timestamp, statusid int, md5 text, jpgdata text, clickbmpdata text, realtime int, tempflag2 int, tempflag3 int, tempflag4 int, tempflag5 int);"

                    sqlstr = sqlstr & "insert into " & new_tablename & " select * from " & source_tablename & " where id = " & DraggingNodeid & ";"
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)

                    sqlstr = "select * from " & source_tablename & " where id = " & DraggingNodeid & ";"
                    If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                        ' Walks up the prvid chain, inserting each ancestor row into the new
                        ' table. For example, row 12 with prvid 8, and 8 with prvid 3, copies rows
                        ' 12, 8 and 3. The walk ends when a prvid points to an id that has no row
                        ' in the source table.
                        Do While PSQLResult.Read()
                            Dim source_prvid As Integer = CInt(PSQLResult("prvid"))
                            sqlstr = "insert into " & new_tablename & " select * from " & source_tablename & " where id = " & Trim(Str(source_prvid)) & ";"
                            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                            sqlstr = "select * from " & source_tablename & " where id = " & Trim(Str(source_prvid)) & ";"
                            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sqlstr) Then
                            Else
                                Exit Do
                            End If
                            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                        Loop
                    End If
                End If

                sqlstr = ""
                ' Every copied row is re-pointed to the new mainid, and its life is reset to 0 and
                ' its statusid set to 11.
                sqlstr = sqlstr & "update " & new_tablename & " set mainid = " & sql_mainid & ";"
                sqlstr = sqlstr & "update " & new_tablename & " set life = 0;"
                sqlstr = sqlstr & "update " & new_tablename & " set statusid = 11;"

                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                ' The new node is keyed by the new mainid, shows the application name, and uses
                ' image index 17.
                ptree_temp.Nodes.Add(Trim(Str(max_mainid)), sql_mainappname, 17, 17)
                ptree_temp.Nodes(Trim(Str(max_mainid))).EnsureVisible()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Combo items are expected in the form id, then a colon, then a name. The text before the
    ''' first colon becomes the main id; for example, "12 : App" gives "12". The tree is then
    ''' reloaded for that id.
    ''' </summary>
    Private Sub ComboBoxCombinationViewApplicationName_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBoxCombinationViewApplicationName.SelectedValueChanged
        Dim s As String = ComboBoxCombinationViewApplicationName.SelectedItem.ToString()
        Dim k As Integer = s.IndexOf(":"c)
        CombinationViewMainID = Trim(s.Substring(0, k))
        Combination_ReloadTree()
    End Sub

    ''' <summary>
    ''' Check changes made while Reloading is set are ignored, so rebuilding the tree writes nothing
    ''' to the database.
    ''' </summary>
    Private Sub TreeViewCombinationView_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeViewCombinationView.AfterCheck
        If Reloading Then
            Exit Sub
        End If
        Dim nodeid As String
        Dim p_node As TreeNode
        p_node = e.Node
        nodeid = p_node.Name
        Dim sqlstr As String
        ' Changes are applied only while the tree is enabled.
        If TreeViewCombinationView.Enabled And Not p_node Is Nothing Then
            If p_node.Checked Then
                ' Checking a node sets statusid 15 on its row in AppTableName and colours the node
                ' to match.
                sqlstr = "update " & AppTableName & " set statusid = 15 where id = " & e.Node.Name & " ;"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                Tree_Color(p_node, 15)
            Else
                ' Unchecking deletes children through Delete_Children only while FirstDelete_Flag
                ' is set. The flag is then cleared, so later unchecks skip this step until it is
                ' set again.
                If FirstDelete_Flag Then
                    Delete_Children(p_node)
                    FirstDelete_Flag = False
                End If
            End If
            If p_node Is Nothing Then
                sqlstr = "update maindb set statusid = 4 where mainid = '" & CombinationViewMainID & "';"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sqlstr)
                FirstDelete_Flag = True
            End If
        End If
        Dim element As TreeNode
        ' Afterwards the node with the same Name is selected and focused, so the checked node
        ' becomes the current selection.
        For Each element In GetAllNodes(TreeViewCombinationView.Nodes)
            If element.Name = nodeid Then
                Dim another_node As TreeNode = element
                TreeViewCombinationView.SelectedNode = another_node
                TreeViewCombinationView.Focus()
                Exit For
            End If
        Next
    End Sub


End Class
