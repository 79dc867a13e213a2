' Drives the combination view tab. Combination_ReloadTree rebuilds the tree from maindb, with the
' row whose mainid equals CombinationViewMainID as the root and every other row whose status is
' not 99 nested under the node whose Name matches its prvid. Selecting a node fills the detail
' boxes from that row and, when rootid is not "0", shows a picture from the first row of the
' per-app table. Double-click hands the node's mainid to the single view tab. Drag-and-drop adds a
' child under the drop target, with DragOver passing the dragged id to DragDrop through two
' registry values. Option Compare Text makes every string comparison here, including node Name
' matches, case-insensitive.
Option Compare Text
Imports Npgsql
Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    Private Sub TreeViewCombinationView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewCombinationView.AfterSelect
        Dim i As Integer
        Dim current_mainid As String
        Dim jpgdata As String
        Dim showtime As String

        showtime = "1"
        Dim sql, mainid, picturepath, accessdate, clickui, createdate, duplicateui, enableui, ftporlocal, hide, lifelimit, machinename, mainappname, mainapppath, rootid, memo, othersettings, prvid, roopcount, roopnumber, statusid, username, waitclick, waitexecute As String
        ' The selected node's Name is stored so Combination_ReloadTree can select the same node
        ' again after it rebuilds the tree.
        CombinationViewCurrentNodeName = Me.TreeViewCombinationView.SelectedNode.Name
        CurrentNode = e.Node
        current_mainid = CurrentNode.Name
        Dim current_TableName As String
        ' Each mainid has its own table, named PRE_AppTableName followed by the id, which is used
        ' below for the screenshot lookup.
        current_TableName = PRE_AppTableName + current_mainid
        sql = "select * from maindb where mainid = " + current_mainid + ";"
        ' The existence check runs first, so a node whose maindb row has gone leaves every detail
        ' box unchanged. The code reads PSQLResult right after PSQLConnectExecute, so that call
        ' order must be kept.
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sql) Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sql)
            PSQLResult.Read()
            ' statusid goes through Int before CStr, so a fractional or numeric column value
            ' becomes a whole-number string that the Select Case below can match, e.g. 2 becomes
            ' "2".
            mainid = CStr(PSQLResult("mainid")) : rootid = CStr(PSQLResult("rootid")) : prvid = CStr(PSQLResult("prvid")) : mainappname = CStr(PSQLResult("mainappname")) : memo = CStr(PSQLResult("memo")) : machinename = CStr(PSQLResult("machinename")) : username = CStr(PSQLResult("username")) : statusid = CStr(Int(PSQLResult("statusid"))) : ftporlocal = CStr(PSQLResult("ftporlocal")) : mainapppath = CStr(PSQLResult("mainapppath")) : waitexecute = CStr(PSQLResult("waitexecute")) : waitclick = CStr(PSQLResult("waitclick")) : lifelimit = CStr(PSQLResult("lifelimit")) : roopnumber = CStr(PSQLResult("roopnumber")) : roopcount = CStr(PSQLResult("roopcount")) : hide = CStr(PSQLResult("hide")) : enableui = CStr(PSQLResult("enableui")) : clickui = CStr(PSQLResult("clickui")) : duplicateui = CStr(PSQLResult("duplicateui")) : othersettings = CStr(PSQLResult("othersettings")) : accessdate = CStr(PSQLResult("accessdate")) : createdate = CStr(PSQLResult("createdate"))
            mainapppath = Trim(mainapppath)
            ' Because of Option Compare Text, "FTP" or "Ftp" also takes this branch.
            If ftporlocal = "ftp" Then
                i = mainapppath.LastIndexOf("\"c)
                ' Only the part after the last backslash is kept, with an "ftp:" prefix, e.g.
                ' "C:\apps\tool.exe" becomes "ftp:tool.exe". With no backslash, LastIndexOf gives
                ' -1 and the whole trimmed path is kept.
                mainapppath = "ftp:" + Trim(mainapppath.Substring(i + 1, mainapppath.Length - i - 1))
            End If
            Me.CombinationViewTextBoxMainID.Text = mainid
            Me.CombinationViewTextBoxAppName.Text = mainappname
            Me.RichTextBoxCombinationViewMemo.Text = memo
            Me.CombinationViewTextBoxMachineName.Text = machinename
            Me.CombinationViewTextBoxLocation.Text = ftporlocal
            Me.CombinationViewTextBoxAppPath.Text = mainapppath
            Me.CombinationViewTextBoxID.Text = "-"
            Me.CombinationViewTextBoxParentID.Text = prvid
            ' prvid is a string compared with the number 0, so VB converts it numerically. A
            ' parent id of 0 marks the row as the tree's root kind.
            If (prvid) = 0 Then
                Me.CombinationViewTextBoxUIKind.Text = "root"
            Else
                Me.CombinationViewTextBoxUIKind.Text = "branch"
            End If
            Me.CombinationViewTextBoxUILife.Text = "-"
            Me.CombinationViewTextBoxEditID.Text = "-"
            ' Status codes map to the same colours that Combination_Tree_Color gives tree nodes.
            ' Any other code, such as 99, leaves the text and colours from the previous selection
            ' in place.
            Select Case statusid
                Case "0"
                    Me.CombinationViewTextBoxStatus.Text = "Not Run"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.White
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Black
                Case "1"
                    Me.CombinationViewTextBoxStatus.Text = "Not Completed:Running"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.White
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Black
                Case "2"
                    Me.CombinationViewTextBoxStatus.Text = "Not Completed:Updated"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.White
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Blue
                Case "11"
                    Me.CombinationViewTextBoxStatus.Text = "Completed:No Remained UI"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.LightGray
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Black
                Case "12"
                    Me.CombinationViewTextBoxStatus.Text = "Completed:UI Kinds"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.White
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Gray
                Case "13"
                    Me.CombinationViewTextBoxStatus.Text = "Completed:Duplicate"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.LightBlue
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Black
                Case "14"
                    Me.CombinationViewTextBoxStatus.Text = "Completed:Life limit"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.LightPink
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Black
                Case "15"
                    Me.CombinationViewTextBoxStatus.Text = "Completed:Forced"
                    Me.CombinationViewTextBoxStatus.BackColor = Color.White
                    Me.CombinationViewTextBoxStatus.ForeColor = Color.Red
            End Select
            Me.CombinationViewTextBoxUpdatedDate.Text = accessdate
            Me.CombinationViewTextBoxCreatedDate.Text = createdate
            Me.CombinationViewRichTextBoxText.Text = mainappname
            ' The list is only cleared here and nothing is added to it, so it stays empty after
            ' each selection.
            Me.CombinationViewListBoxSameID.Items.Clear()
            If rootid <> "0" Then
                ' The row with id 1 of the per-app table supplies the picture shown for the whole
                ' app.
                sql = "select * from " + current_TableName + " where id = 1;"
                If PSQLExistRecord(Logininfo, Logininfo.UserId, sql) Then
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, sql)
                    PSQLResult.Read()
                    jpgdata = CStr(PSQLResult("jpgdata"))
                    ' Every selection decodes into the same relative file in the working
                    ' directory, overwriting the previous picture. The picture box then loads it
                    ' again from that path.
                    picturepath = ".\selectedui.jpg"
                    base64_decord(jpgdata, picturepath)
                    Me.PictureBoxCombinationView.SizeMode = PictureBoxSizeMode.Zoom
                    Me.PictureBoxCombinationView.ImageLocation = picturepath
                End If
            End If
        End If
    End Sub

    Private Sub TreeViewCombinationView_MouseClick(sender As Object, e As MouseEventArgs) Handles TreeViewCombinationView.MouseClick
        ' 右クリックされていなければ、後続を処理しない
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        ' マウスポジションのノードを取得して、SelectedNode にセットする
        Me.TreeViewCombinationView.SelectedNode = Me.TreeViewCombinationView.GetNodeAt(e.X, e.Y)
    End Sub

    Private Sub Combination_ReloadTree()
        Dim strsql As String
        Dim ftporlocal As String
        Dim waitexecute As String
        Dim node As TreeNode
        Dim tn As TreeNode
        Dim mainapppath As String
        Dim parentid As String
        Dim hide As String
        Dim enableui As String
        Dim clickui As String
        Dim waitclick As String
        Dim lifelimit As String
        Dim roopnumber As String
        Dim roopcount As String
        Dim rootid As String
        Dim statusid As String
        Dim thisname As String
        Dim duplicateui As String
        Dim mainappname As String
        Dim othersettings As String
        Dim accessdate As String
        Dim createdate As String
        Dim mainid As String
        Dim memo As String
        Dim machine As String
        ' Reloading stays True for the whole rebuild and is reset at the end, so other code can
        ' tell whether selection changes come from a rebuild or from the user.
        TimerExecute.Enabled = True
        Reloading = True
        ' A CombinationViewMainID of "0" skips the rebuild and leaves the current tree as it is,
        ' but the reselect step below still runs.
        If Not CombinationViewMainID = "0" Then
            strsql = "select * from maindb where mainid = " + CombinationViewMainID + ";"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, strsql) Then
                Cursor.Current = Cursors.Default
                Me.TreeViewCombinationView.Enabled = False
                ' BeginUpdate/EndUpdate and disabling the control stop redraws and user input
                ' while nodes are being added one by one.
                Me.TreeViewCombinationView.BeginUpdate()
                Me.TreeViewCombinationView.Nodes.Clear()
                PSQLConnectExecute(Logininfo, Logininfo.UserId, strsql)
                PSQLResult.Read()
                mainid = CStr(PSQLResult("mainid"))
                rootid = CStr(PSQLResult("rootid"))
                parentid = CStr(PSQLResult("prvid"))
                mainappname = CStr(PSQLResult("mainappname"))
                memo = CStr(PSQLResult("memo"))
                machine = CStr(PSQLResult("machinename"))
                statusid = CStr(Int(PSQLResult("statusid")))
                ftporlocal = CStr(PSQLResult("ftporlocal"))
                mainapppath = CStr(PSQLResult("mainapppath"))
                waitexecute = CStr(PSQLResult("waitexecute"))
                waitclick = CStr(PSQLResult("waitclick"))
                lifelimit = CStr(PSQLResult("lifelimit"))
                roopnumber = CStr(PSQLResult("roopnumber"))
                roopcount = CStr(PSQLResult("roopcount"))
                hide = CStr(PSQLResult("hide"))
                enableui = CStr(PSQLResult("enableui"))
                clickui = CStr(PSQLResult("clickui"))
                duplicateui = CStr(PSQLResult("duplicateui"))
                othersettings = CStr(PSQLResult("othersettings"))
                accessdate = CStr(PSQLResult("accessdate"))
                createdate = CStr(PSQLResult("createdate"))
                appname = mainappname
                ' The node key is the mainid, which is what later lookups match on. The image
                ' index 22 is used for every node built from the database.
                tn = Me.TreeViewCombinationView.Nodes.Add(mainid, mainappname, 22, 22)
                Call Tree_Color(tn, CInt(statusid))
                ' statusid is a string compared with 0, so it is converted numerically. Only
                ' status 0 ("Not Run") leaves the box unchecked.
                If statusid = 0 Then
                    tn.Checked = False
                Else
                    tn.Checked = True
                End If
                ' Ordering by mainid means a parent must have a lower mainid than its child to be
                ' in the tree when the child arrives. A row whose prvid matches no node yet is
                ' silently skipped.
                strsql = "select * from maindb where mainid <> " + CombinationViewMainID + " and statusid <> 99 order by mainid;"
                If PSQLExistRecord(Logininfo, Logininfo.UserId, strsql) Then
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, strsql)
                    thisname = ""
                    While PSQLResult.Read
                        mainid = CStr(PSQLResult("mainid"))
                        rootid = CStr(PSQLResult("rootid"))
                        parentid = CStr(PSQLResult("prvid"))
                        mainappname = CStr(PSQLResult("mainappname"))
                        memo = CStr(PSQLResult("memo"))
                        machine = CStr(PSQLResult("machinename"))
                        statusid = CStr(Int(PSQLResult("statusid")))
                        ftporlocal = CStr(PSQLResult("ftporlocal"))
                        mainapppath = CStr(PSQLResult("mainapppath"))
                        waitexecute = CStr(PSQLResult("waitexecute"))
                        waitclick = CStr(PSQLResult("waitclick"))
                        lifelimit = CStr(PSQLResult("lifelimit"))
                        hide = CStr(PSQLResult("hide"))
                        enableui = CStr(PSQLResult("enableui"))
                        clickui = CStr(PSQLResult("clickui"))
                        duplicateui = CStr(PSQLResult("duplicateui"))
                        othersettings = CStr(PSQLResult("othersettings"))
                        accessdate = CStr(PSQLResult("accessdate"))
                        createdate = CStr(PSQLResult("createdate"))
                        ' The whole tree is scanned again for every row, and the first node whose
                        ' Name equals prvid gets the child. If several nodes share a Name, later
                        ' ones never get children.
                        For Each node In GetAllNodes(Me.TreeViewCombinationView.Nodes)
                            If node.Name = parentid Then
                                tn = node
                                tn = tn.Nodes.Add(mainid, mainappname, 22, 22)

                                Call Tree_Color(tn, CInt(statusid))
                                If statusid = 0 Then
                                    tn.Checked = False
                                Else
                                    tn.Checked = True
                                End If
                                Exit For
                            End If
                        Next
                    End While
                End If
                Me.TreeViewCombinationView.AllowDrop = True
                ' Handlers are removed before they are added so that repeated reloads do not
                ' attach DragOver and DragDrop twice. Removing a handler that was never added does
                ' nothing.
                RemoveHandler Me.TreeViewCombinationView.DragOver, AddressOf Me.TreeViewCombinationView_DragOver
                RemoveHandler Me.TreeViewCombinationView.DragDrop, AddressOf Me.TreeViewCombinationView_DragDrop
                AddHandler Me.TreeViewCombinationView.DragOver, AddressOf Me.TreeViewCombinationView_DragOver
                AddHandler Me.TreeViewCombinationView.DragDrop, AddressOf Me.TreeViewCombinationView_DragDrop
                Me.TreeViewCombinationView.ExpandAll()
                ' The root node is always at index 0 here, because it was added first after
                ' Nodes.Clear.
                Me.TreeViewCombinationView.Nodes(0).EnsureVisible()
                Me.TreeViewCombinationView.EndUpdate()
                Me.TreeViewCombinationView.Enabled = True
                Cursor.Current = Cursors.Default
            Else
                Me.TreeViewCombinationView.Nodes.Clear()
            End If
            If Me.TreeViewCombinationView.Nodes.Count > 0 Then
                Me.TreeViewCombinationView.Nodes(0).Expand()
            End If
        End If
        ' Setting SelectedNode raises AfterSelect, so reselecting the stored node also reloads its
        ' details and picture.
        If CombinationViewCurrentNodeName IsNot Nothing Then
            For Each node In GetAllNodes(Me.TreeViewCombinationView.Nodes)
                If node.Name = CombinationViewCurrentNodeName Then
                    Me.TreeViewCombinationView.SelectedNode = node
                    Me.TreeViewCombinationView.SelectedNode.Expand()
                    Me.TreeViewCombinationView.Focus()
                    Exit For
                End If
            Next
        End If
        Reloading = False
    End Sub

    Private Sub TreeViewCombinationView_DoubleClick(sender As Object, e As EventArgs) Handles TreeViewCombinationView.DoubleClick
        Dim sss As String
        Dim current_mainid As String
        ' The single view state is set before switching tabs and calling ReloadTree, so that
        ' reload starts from this node's mainid.
        SingleViewCurrentNodeName = "1"
        CurrentNode = TreeViewCombinationView.SelectedNode
        If CurrentNode Is Nothing Then Exit Sub
        current_mainid = CurrentNode.Name
        sss = "select * from maindb where mainid = " + current_mainid + ";"
        ' The tab switch only happens when the maindb row still exists; otherwise the double-click
        ' does nothing.
        If PSQLExistRecord(Logininfo, Logininfo.UserId, sss) Then
            SingleViewMainID = current_mainid
            Me.TabControlUICrawler.SelectedTab = Me.TabPageSingleView
            ReloadTree()
            ExpandAll_Click()
        End If

    End Sub

    ''' <summary>
    ''' Colours a node by status code. 0 and 1 look the same. Any code not listed, such as 99, keeps
    ''' the node's current colours.
    ''' </summary>
    Private Sub Combination_Tree_Color(tree_temp As TreeNode, statusid_temp As Integer)
        Select Case statusid_temp
            Case 0
                tree_temp.BackColor = Color.White
                tree_temp.ForeColor = Color.Black
            Case 1
                tree_temp.BackColor = Color.White
                tree_temp.ForeColor = Color.Black
            Case 2
                tree_temp.BackColor = Color.White
                tree_temp.ForeColor = Color.Blue
            Case 11
                tree_temp.BackColor = Color.LightGray
                tree_temp.ForeColor = Color.Black
            Case 12
                tree_temp.BackColor = Color.White
                tree_temp.ForeColor = Color.Gray
            Case 13
                tree_temp.BackColor = Color.LightBlue
                tree_temp.ForeColor = Color.Black
            Case 14
                tree_temp.BackColor = Color.LightPink
                tree_temp.ForeColor = Color.Black
            Case 15
                tree_temp.BackColor = Color.White
                tree_temp.ForeColor = Color.Red
        End Select

    End Sub

    Private Sub CombinationViewListBoxSameID_SelectedValueChanged(sender As Object, e As EventArgs) Handles CombinationViewListBoxSameID.SelectedValueChanged
        Dim nd As TreeNode
        For Each nd In GetAllNodes(Me.TreeViewCombinationView.Nodes)
            ' SelectedItem is matched against node Names (mainids) case-insensitively. If no node
            ' matches, the selection is left as it was but focus still moves to the tree.
            If nd.Name = Me.CombinationViewListBoxSameID.SelectedItem Then
                Dim tn As TreeNode
                tn = nd
                ' EnsureVisible expands collapsed ancestors and scrolls, so the node can be seen
                ' before it is selected.
                tn.EnsureVisible()
                Me.TreeViewCombinationView.SelectedNode = tn
                Exit For
            End If
        Next
        Me.TreeViewCombinationView.Focus()
    End Sub

    Private Sub Combination_ReloadTreeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReloadTreeToolStripMenuItem.Click
        ' The menu item calls ReloadTree rather than Combination_ReloadTree.
        ReloadTree()
    End Sub

    ''' <summary>
    ''' No Handles clause is attached here, so this runs only if it is wired up elsewhere. It
    ''' selects the dragged node and starts a drag that carries the TreeNode itself as data.
    ''' DoDragDrop does not return until the drop finishes or is cancelled.
    ''' </summary>
    Private Sub TreeViewCombinationView_ItemDrag(sender As Object, e As ItemDragEventArgs)
        Dim ddeMove As DragDropEffects
        Dim mainNode As TreeView = DirectCast(sender, TreeView)
        mainNode.SelectedNode = DirectCast(e.Item, TreeNode)
        mainNode.Focus()
        ddeMove = mainNode.DoDragDrop(e.Item, DragDropEffects.All)
    End Sub

    Private Sub TreeViewCombinationView_DragOver(sender As Object, e As DragEventArgs)
        Dim pos As Point
        Dim targetNode As TreeNode
        Dim draggedNode As TreeNode
        ' ツリービュー内にドラッグされたデータがあるか確認する
        If (e.Data.GetDataPresent(GetType(TreeNode))) Then

            ' Ctrlキーが押されていればコピー（ただし、コピーが許可されているか）、そうでなければ移動する
            If (e.KeyState And 8) = 8 And (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                ' The value 8 in KeyState is the Ctrl key bit in WinForms drag events.
                e.Effect = DragDropEffects.Copy
            ElseIf (e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.Move Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            ' ツリービュー内にドラッグされたデータが見つからないため、ドラッグアンドドロップは無効
            e.Effect = DragDropEffects.None
        End If

        ' ドラッグされているアイテムが適切なデータ形式ならば、設置場所を設定する（ここではツリービュー内に設置）。
        If e.Effect <> DragDropEffects.None Then
            ' マウス位置のノードをドロップ場所として取得
            Dim mainTreeView As TreeView = DirectCast(sender, TreeView)
            ' DragEventArgs gives screen coordinates, so they must be converted to client
            ' coordinates before GetNodeAt.
            pos = mainTreeView.PointToClient(New Point(e.X, e.Y))
            targetNode = mainTreeView.GetNodeAt(pos)
            draggedNode = DirectCast(e.Data.GetData(GetType(TreeNode)), TreeNode)
            DraggingNodeid = draggedNode.Name
            ' The dragged node's Name is written to value "0" and "0" to value "1" on every
            ' DragOver event. DragDrop reads these two values back instead of using the dragged
            ' node directly.
            Reg_Write("Software\UIC\Dragged", "0", DraggingNodeid)
            Reg_Write("Software\UIC\Dragged", "1", "0")
            ' TreeViewCombinationView_IsChildNode(draggedNode, targetNode) is True when the target
            ' lies anywhere inside the dragged node's subtree. This stops a node from being
            ' dropped onto itself or onto its own descendants.
            If Not targetNode Is Nothing AndAlso targetNode IsNot draggedNode AndAlso Not TreeViewCombinationView_IsChildNode(draggedNode, targetNode) Then
                ' 同じノードではない場合、ドロップ可能
                If Not targetNode.IsSelected Then
                    ' ドラッグ マウス位置のノードを選択
                    mainTreeView.SelectedNode = targetNode
                End If
            Else
                ' 子ノードへはドロップ不可
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub TreeViewCombinationView_DragDrop(sender As Object, e As DragEventArgs)
        ' ドラッグされているアイテムがTreeNodeならば
        Dim CSVstr As String
        If e.Data.GetDataPresent(GetType(TreeNode)) Then
            Dim mainTreeView As TreeView = DirectCast(sender, TreeView)
            Dim draggedNode As TreeNode = DirectCast(e.Data.GetData(GetType(TreeNode)), TreeNode)
            ' ドロップ位置のノードを取得
            Dim targetNode As TreeNode = mainTreeView.GetNodeAt(mainTreeView.PointToClient(New Point(e.X, e.Y)))

            ' The same target rules as DragOver are checked again, because the drop position can
            ' differ from the last hover.
            If Not targetNode Is Nothing AndAlso targetNode IsNot draggedNode AndAlso Not TreeViewCombinationView_IsChildNode(draggedNode, targetNode) Then
                CSVstr = targetNode.Name
                ' The registry values are read back as written by DragOver: "0" holds the dragged
                ' node's Name and "1" holds "0".
                DraggingMainID = CStr(Reg_Read("Software\UIC\Dragged", "0"))
                DraggingNodeid = CStr(Reg_Read("Software\UIC\Dragged", "1"))
                ' The new child takes the target's Name as its key, so it shares a key with its
                ' parent. Its text is the dragged id, which Str formats with a leading space for
                ' non-negative numbers and Trim then removes, e.g. "42" stays "42". Image index 15
                ' marks dropped nodes.
                Dim tn As TreeNode = targetNode.Nodes.Add(CSVstr, Trim(Str(DraggingMainID)), 15, 15)
                Call Tree_Color(tn, 15)
                mainTreeView.SelectedNode = tn
            Else
                ' 同じノードや子ノードへはドロップ不可
                e.Effect = DragDropEffects.None
            End If
        Else
            ' ツリービュー内にドラッグされたデータ以外が見つかったのでドラッグドロップは無効
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ' parentNodeとchildNodeに指定されたノードに親子関係があるかを返す
    ' childNodeがparentNodeの子ノードであればTrue、そうでなければFalse
    Private Shared Function TreeViewCombinationView_IsChildNode(parentNode As TreeNode, childNode As TreeNode) As Boolean
        ' Walks up from childNode through its ancestors, so a descendant at any depth counts. For
        ' example, with A>B>C, IsChildNode(A, C) checks C.Parent=B, then recurses with B and finds
        ' B.Parent=A, giving True. It returns False on reaching a root node.
        If childNode.Parent Is parentNode Then Return True
        Return If(childNode.Parent Is Nothing, False, TreeViewCombinationView_IsChildNode(parentNode, childNode.Parent))
    End Function

End Class
