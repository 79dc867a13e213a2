Option Compare Text
Imports Npgsql
Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a user ticking or unticking a node: it writes the node's new statusid to the per-app
    ''' table, recolours the node, reselects it and, in realtime mode, bumps a counter in maindb and
    ''' runs ExecuteTree_Click. The Reloading guard matters because ReloadTree sets Checked on every
    ''' node it builds, which raises this event, and without the guard those assignments would be
    ''' written back to the database.
    ''' </summary>
    Private Sub TreeViewSingleView_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewSingleView.AfterCheck
        Dim sql_text As String
        Dim tree_node As TreeNode
        If Reloading = False Then
            Dim current_node As TreeNode = e.Node
            Dim tree_nodename As String = current_node.Name
            ' Edits are applied only while the tree is enabled; ReloadTree disables it during a
            ' rebuild.
            If TreeViewSingleView.Enabled = True And current_node IsNot Nothing Then
                If current_node.Checked = True Then
                    ' Checking marks the row as statusid 15, shown in red by Tree_Color and as
                    ' "Completed:Forced" in the detail panel; the node Name is the row id because
                    ' ReloadTree keys each node by id.
                    sql_text = "update " & AppTableName & " set statusid = 15 where id = " & e.Node.Name & " ;"
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                    Tree_Color(current_node, 15)
                Else
                    ' Unchecking calls Delete_Children on the node first, then resets the row to
                    ' statusid 2 (blue, "Not Completed:Updated").
                    Delete_Children(current_node)
                    sql_text = ""
                    sql_text = sql_text & "update " & AppTableName & " set statusid = 2 where id = " & current_node.Name & " ;"
                    ' In realtime mode a second UPDATE is appended to the same string, so one
                    ' PSQLConnectExecute call runs both statements.
                    If Me.CheckBoxSingleViewRealtime.Checked = True Then
                        sql_text = sql_text & "update " & AppTableName & " set realtime = 1 where id = " & current_node.Name & " ;"
                    End If
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                    Tree_Color(current_node, 2)
                End If
                If current_node Is Nothing Then
                    sql_text = "update maindb set statusid = 4 where mainid = '" & SingleViewMainID & "';"
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                    FirstDelete_Flag = True
                End If
            End If

            ' Searches every level of the tree for a node with the captured name and selects it,
            ' which raises AfterSelect and refreshes the detail panel for that node.
            For Each tree_node In UICrawlerCommon.GetAllNodes(Me.TreeViewSingleView.Nodes)
                If tree_node.Name = tree_nodename Then
                    TreeViewSingleView.SelectedNode = tree_node
                    TreeViewSingleView.Focus()
                    Exit For
                End If
            Next

            ' Only unchecking in realtime mode triggers a run: realtime_count grows by one on each
            ' such uncheck and is written to maindb.realtime, e.g. the first uncheck writes 1 and
            ' the second writes 2. Str gives a positive number a leading space, hence the Trim.
            If Me.CheckBoxSingleViewRealtime.Checked = True AndAlso current_node.Checked = False Then
                realtime_count += 1
                sql_text = "update maindb set realtime = " & Trim(Str(realtime_count)) & " where mainid = '" & SingleViewMainID & "';"
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                ExecuteTree_Click()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected node's row from AppTableName and the matching maindb row, then fills the
    ''' detail controls, enables or disables the edit and checkbox buttons, lists rows with the same
    ''' md5 and shows the stored image.
    ''' </summary>
    Private Sub TreeViewSingleView_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewSingleView.AfterSelect
        Dim selected_appid, selected_appmainid, selected_md5, selected_clickbmpdata As String
        Dim selected_jpgdata As String
        Dim selected_uitext As String
        Dim selected_checkstatus As String
        Dim selected_createdate As String
        Dim selected_prvid As String
        Dim selected_accessdate As String
        Dim selected_uinum As Integer
        Dim selected_id As String = "1"
        Dim selected_uikinds As Integer
        Dim selected_uikindsname As String
        Dim tree_node As TreeNode = e.Node
        SingleViewCurrentNodeName = tree_node.Name
        CurrentNode = e.Node
        Dim current_xmlid As String = tree_node.Name
        Dim sql_text As String
        Dim selected_statusid As Integer
        Dim selected_life As String
        ' Row id 1 has its uinum overwritten with the selected node id; e.g. selecting node 42
        ' sets uinum = 42 on row 1. When ReloadTree's first row is the kindsid 99 title row, it
        ' reads uinum back into SingleViewCurrentNodeName to restore the selection.
        sql_text = "update " & AppTableName & " set uinum = " & current_xmlid & " where id = 1;"
        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)

        sql_text = "select * from " & AppTableName & " where id = " & current_xmlid & ";"
        ' Every query here first checks PSQLExistRecord, then reruns the same SQL through
        ' PSQLConnectExecute and reads the shared PSQLResult. Each new query replaces that result,
        ' so the values needed later are copied into locals before the next query.
        If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sql_text) Then
            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
            UICrawlerCommon.PSQLResult.Read()
            selected_appid = UICrawlerCommon.PSQLResult("id")
            selected_appmainid = UICrawlerCommon.PSQLResult("mainid")
            selected_life = UICrawlerCommon.PSQLResult("life")
            selected_uikinds = Int(UICrawlerCommon.PSQLResult("kindsid"))
            selected_uikindsname = UICrawlerCommon.PSQLResult("kinds")
            selected_uinum = Int(UICrawlerCommon.PSQLResult("uinum"))
            selected_uitext = UICrawlerCommon.PSQLResult("uitext")
            selected_checkstatus = UICrawlerCommon.PSQLResult("checkstatus")
            selected_prvid = UICrawlerCommon.PSQLResult("prvid")
            selected_accessdate = UICrawlerCommon.PSQLResult("accessdate")
            selected_createdate = UICrawlerCommon.PSQLResult("createdate")
            selected_statusid = Int(UICrawlerCommon.PSQLResult("statusid"))
            selected_md5 = UICrawlerCommon.PSQLResult("md5")
            selected_jpgdata = UICrawlerCommon.PSQLResult("jpgdata")
            selected_clickbmpdata = UICrawlerCommon.PSQLResult("clickbmpdata")

            Me.SingleViewTextBoxID.Text = selected_appid
            Me.SingleViewTextBoxParentID.Text = selected_prvid
            Me.SingleViewTextBoxUIKind.Text = selected_uikinds & ":" & selected_uikindsname
            Me.SingleViewTextBoxUILife.Text = selected_life
            Me.SingleViewTextBoxUpdatedDate.Text = selected_accessdate
            Me.SingleViewTextBoxCreatedDate.Text = selected_createdate
            ' For the kindsid 99 row the edit id box shows 1 instead of the row's uinum.
            If selected_uikinds = 99 Then
                NumericUpDownSingleViewEditID.Text = "1"
            Else
                NumericUpDownSingleViewEditID.Text = selected_uinum
            End If


            ' Status text and colours follow the same statusid scheme as Tree_Color. Status 16 has
            ' a node colour there but no case here, so the box keeps whatever it showed before.
            Select Case selected_statusid
                Case 0
                    Me.SingleViewTextBoxStatus.Text = "Not Run"
                    Me.SingleViewTextBoxStatus.BackColor = Color.White
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Black
                Case 1
                    Me.SingleViewTextBoxStatus.Text = "Not Completed:Running"
                    Me.SingleViewTextBoxStatus.BackColor = Color.White
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Black
                Case 2
                    Me.SingleViewTextBoxStatus.Text = "Not Completed:Updated"
                    Me.SingleViewTextBoxStatus.BackColor = Color.White
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Blue
                Case 11
                    Me.SingleViewTextBoxStatus.Text = "Completed:No Remained UI"
                    Me.SingleViewTextBoxStatus.BackColor = Color.LightGray
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Black
                Case 12
                    Me.SingleViewTextBoxStatus.Text = "Completed:UI Kinds"
                    Me.SingleViewTextBoxStatus.BackColor = Color.White
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Gray
                Case 13
                    Me.SingleViewTextBoxStatus.Text = "Completed:Duplicate"
                    Me.SingleViewTextBoxStatus.BackColor = Color.LightBlue
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Black
                Case 14
                    Me.SingleViewTextBoxStatus.Text = "Completed:Life limit"
                    Me.SingleViewTextBoxStatus.BackColor = Color.LightPink
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Black
                Case 15
                    Me.SingleViewTextBoxStatus.Text = "Completed:Forced"
                    Me.SingleViewTextBoxStatus.BackColor = Color.White
                    Me.SingleViewTextBoxStatus.ForeColor = Color.Red
            End Select

            ' Only kinds 7 and 17 make the text box editable and enable the add and update
            ' edit-node buttons.
            If selected_uikinds = 7 Or selected_uikinds = 17 Then
                Me.SingleViewRichTextBoxText.ReadOnly = False
                Me.ButtonSingleViewAddEditNode.Enabled = True
                Me.ButtonSingleViewUpdateEditNode.Enabled = True
            Else
                Me.SingleViewRichTextBoxText.ReadOnly = True
                Me.ButtonSingleViewAddEditNode.Enabled = False
                Me.ButtonSingleViewUpdateEditNode.Enabled = False
            End If

            ' selected_checkstatus is a string, so it is converted and compared numerically
            ' against each case. A value outside 0, 1, 2, 11 and 12 leaves the checkbox controls
            ' as they were.
            Select Case selected_checkstatus
                Case 0
                    Me.CheckBoxSingleViewCheckBox.Checked = False
                    Me.CheckBoxSingleViewCheckBox.Enabled = False
                    Me.CheckBoxSingleViewCheckBoxEdit.Enabled = False
                    Me.ButtonSingleViewAddCheckBoxNode.Enabled = False
                    Me.ButtonSingleViewUpdateCheckBoxNode.Enabled = False
                Case 1
                    Me.CheckBoxSingleViewCheckBox.Enabled = True
                    Me.CheckBoxSingleViewCheckBox.Checked = False
                    Me.CheckBoxSingleViewCheckBoxEdit.Enabled = True
                    Me.CheckBoxSingleViewCheckBoxEdit.CheckState = CheckState.Indeterminate
                    Me.ButtonSingleViewAddCheckBoxNode.Enabled = True
                    Me.ButtonSingleViewUpdateCheckBoxNode.Enabled = True
                Case 2
                    Me.CheckBoxSingleViewCheckBox.Enabled = True
                    Me.CheckBoxSingleViewCheckBox.Checked = True
                    Me.CheckBoxSingleViewCheckBoxEdit.Enabled = True
                    Me.CheckBoxSingleViewCheckBoxEdit.CheckState = CheckState.Indeterminate
                    Me.ButtonSingleViewAddCheckBoxNode.Enabled = True
                    Me.ButtonSingleViewUpdateCheckBoxNode.Enabled = True
                Case 11
                    Me.CheckBoxSingleViewCheckBox.Enabled = True
                    Me.CheckBoxSingleViewCheckBox.Checked = False
                    Me.CheckBoxSingleViewCheckBoxEdit.Enabled = True
                    Me.CheckBoxSingleViewCheckBoxEdit.CheckState = CheckState.Unchecked
                    Me.ButtonSingleViewAddCheckBoxNode.Enabled = True
                    Me.ButtonSingleViewUpdateCheckBoxNode.Enabled = True
                Case 12
                    Me.CheckBoxSingleViewCheckBox.Enabled = True
                    Me.CheckBoxSingleViewCheckBox.Checked = True
                    Me.CheckBoxSingleViewCheckBoxEdit.Enabled = True
                    Me.CheckBoxSingleViewCheckBoxEdit.CheckState = CheckState.Checked
                    Me.ButtonSingleViewAddCheckBoxNode.Enabled = True
                    Me.ButtonSingleViewUpdateCheckBoxNode.Enabled = True
            End Select

            Me.SingleViewRichTextBoxText.Text = selected_uitext
            ' An unchecked node disables both Add buttons whatever the cases above set, so new
            ' nodes can be added only under a checked node. The Update buttons keep their state.
            If tree_node.Checked = False Then
                Me.ButtonSingleViewAddCheckBoxNode.Enabled = False
                Me.ButtonSingleViewAddEditNode.Enabled = False
            End If

            ''''' same pict list
            Me.SingleViewListBoxSameID.Items.Clear()
            Dim selected_prvid_alt As String = selected_prvid
            Dim temp_prvid_alt As String = selected_prvid
            Dim check_id As String

            ' same md5
            If selected_uikinds = 0 Then
                ' For kindsid 0 rows, lists the ids of other rows with the same md5 in ascending
                ' order, excluding the row itself. Picking an entry raises SelectedValueChanged,
                ' which jumps to that node.
                sql_text = "select id from " & AppTableName & " where kindsid = 0 and md5 = '" & selected_md5 & "' and id <> " & current_xmlid & " order by id;"
                If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sql_text) = True Then
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                    While (UICrawlerCommon.PSQLResult.Read())
                        check_id = UICrawlerCommon.PSQLResult("id")

                        Me.SingleViewListBoxSameID.Items.Add(check_id)
                    End While
                End If
                ' This second query includes the selected row, and only its first (lowest) id is
                ' kept, with 0 mapped to 1. E.g. if ids 5, 9 and 12 share an md5 and 9 is
                ' selected, the list shows 5 and 12 and selected_id becomes "5".
                sql_text = "select id from " & AppTableName & " where kindsid = 0 and md5 = '" & selected_md5 & "' order by id;"
                If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sql_text) = True Then
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                    UICrawlerCommon.PSQLResult.Read()
                    selected_id = UICrawlerCommon.PSQLResult("id")
                    If selected_id = "0" Then
                        selected_id = "1"
                    End If
                End If
            End If

            ''''''''''' main table ''''''''''
            sql_text = "select * from maindb where mainid = " & selected_appmainid & ";"
            ' Reads the maindb row whose mainid comes from the selected row, for the application
            ' fields and path.
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sql_text) = True Then
                Dim selected_mainid, selected_rootid, selected_appname, selected_memo As String
                Dim selected_machinename, selected_ftporlocal, selected_mainapppath, selected_jpg_path, selected_bmp_path As String
                Dim selected_total_path As Integer
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                UICrawlerCommon.PSQLResult.Read()
                selected_mainid = UICrawlerCommon.PSQLResult("mainid")
                selected_rootid = UICrawlerCommon.PSQLResult("rootid")
                selected_prvid = UICrawlerCommon.PSQLResult("prvid")
                selected_appname = UICrawlerCommon.PSQLResult("mainappname")
                selected_memo = UICrawlerCommon.PSQLResult("memo")
                selected_machinename = UICrawlerCommon.PSQLResult("machinename")
                selected_ftporlocal = UICrawlerCommon.PSQLResult("ftporlocal")
                selected_mainapppath = UICrawlerCommon.PSQLResult("mainapppath")
                selected_mainapppath = Trim(selected_mainapppath)
                ' For ftp locations only the text after the last backslash is kept, prefixed with
                ' "ftp:"; e.g. "C:\apps\tool.exe" becomes "ftp:tool.exe". With no backslash,
                ' LastIndexOf gives -1 and the whole trimmed path is kept.
                If selected_ftporlocal = "ftp" Then
                    selected_total_path = selected_mainapppath.LastIndexOf("\"c)
                    selected_mainapppath = "ftp:" & Trim(selected_mainapppath.Substring(selected_total_path + 1, selected_mainapppath.Length - selected_total_path - 1))
                End If


                Me.SingleViewTextBoxMainID.Text = selected_mainid
                Me.SingleViewTextBoxAppName.Text = selected_appname
                Me.RichTextBoxSingleViewMemo.Text = selected_memo
                Me.SingleViewTextBoxMachineName.Text = selected_machinename
                Me.SingleViewTextBoxLocation.Text = selected_ftporlocal
                Me.SingleViewTextBoxAppPath.Text = selected_mainapppath
                ' Kinds 0 and 99 show the decoded jpgdata and kind 14 shows clickbmpdata. Each is
                ' written to a fixed file in the working directory and loaded by path, so every
                ' selection overwrites the previous file. Other kinds leave the picture box
                ' unchanged.
                If selected_uikinds = 0 Or selected_uikinds = 99 Then
                    selected_jpg_path = ".\selectedui.jpg"
                    UICrawlerCommon.base64_decord(selected_jpgdata, selected_jpg_path)
                    Me.PictureBoxSingleView.SizeMode = PictureBoxSizeMode.Zoom
                    Me.PictureBoxSingleView.ImageLocation = selected_jpg_path
                End If
                If selected_uikinds = 14 Then
                    selected_bmp_path = ".\selectedclickbmp.bmp"
                    UICrawlerCommon.base64_decord(selected_clickbmpdata, selected_bmp_path)
                    Me.PictureBoxSingleView.SizeMode = PictureBoxSizeMode.Zoom
                    Me.PictureBoxSingleView.ImageLocation = selected_bmp_path
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' A right click selects the node under the pointer so later actions apply to it. GetNodeAt
    ''' returns Nothing over empty space, which clears the selection.
    ''' </summary>
    Private Sub TreeViewSingleView_MouseClick(sender As Object, e As MouseEventArgs) Handles TreeViewSingleView.MouseClick
        If e.Button = MouseButtons.Right Then
            TreeViewSingleView.SelectedNode = TreeViewSingleView.GetNodeAt(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the per-app table of SingleViewMainID, one node per row, then
    ''' reselects the node named by SingleViewCurrentNodeName.
    ''' </summary>
    Private Sub ReloadTree()
        Dim tree_node As TreeNode
        Dim id As String
        Dim life As String
        Dim uikinds As Integer
        Dim uikindsname As String
        Dim uitext As String
        Dim uinum As String
        Dim jpgdata As String
        Dim statusid As Integer
        Dim md5 As String
        Dim createdate As String
        Dim prvid As String
        Dim checkstatus As String
        Dim accessdate As String
        Dim matchnode_flg As Boolean
        Dim sql_text As String
        Dim reload_cond As String
        Dim root_node As TreeNode
        Dim last_node As TreeNode
        ' Reloading stays True for the whole method, so AfterCheck ignores the Checked assignments
        ' made while nodes are built.
        TimerExecute.Enabled = True
        Reloading = True
        ' A mainid of "0" skips the rebuild. A maindb row with statusid 99 is also skipped, which
        ' leaves the current tree untouched.
        If SingleViewMainID <> "0" Then
            sql_text = "select * from maindb where mainid = " & SingleViewMainID & " and statusid <> 99;"
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, sql_text) = True Then
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, sql_text)
                UICrawlerCommon.PSQLResult.Read()
                ' Sets AppTableName from PRE_AppTableName plus the mainid. The other handlers in
                ' this class use it for all per-app queries.
                AppTableName = PRE_AppTableName & SingleViewMainID
                appname = UICrawlerCommon.PSQLResult("mainappname")
                reload_cond = ""
                ' The parent-only filter keeps rows that are the prvid of at least one other row,
                ' plus every kindsid 0 row. Other leaf rows are left out of the tree.
                If CheckBoxSingleViewViewParentOnly.Checked = True Then
                    reload_cond = reload_cond & "select * from " & AppTableName & " aaa where ((select count(*) from " & AppTableName & " bbb where aaa.id = bbb.prvid)>0) or aaa.kindsid = 0 order by id;"
                Else
                    reload_cond = reload_cond & "select * from " & AppTableName & " order by id;"
                End If

                If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, reload_cond) = True Then
                    Cursor.Current = Cursors.WaitCursor
                    TreeViewSingleView.Enabled = False
                    TreeViewSingleView.BeginUpdate()
                    TreeViewSingleView.Nodes.Clear()
                    UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, reload_cond)
                    ' The first row in id order becomes the root. A kindsid 99 root uses the TITLE
                    ' image index from UIKinds_search and sets SingleViewCurrentNodeName from its
                    ' uinum; any other root uses its kindsid as the image index.
                    UICrawlerCommon.PSQLResult.Read()
                    ''''''''''''''''' make root node '''''''''''
                    id = UICrawlerCommon.PSQLResult("id")
                    life = UICrawlerCommon.PSQLResult("life")
                    uikinds = Int(UICrawlerCommon.PSQLResult("kindsid"))
                    uikindsname = UICrawlerCommon.PSQLResult("kinds")
                    uitext = UICrawlerCommon.PSQLResult("uitext")
                    uinum = UICrawlerCommon.PSQLResult("uinum")
                    checkstatus = UICrawlerCommon.PSQLResult("checkstatus")
                    prvid = UICrawlerCommon.PSQLResult("prvid")
                    accessdate = UICrawlerCommon.PSQLResult("accessdate")
                    createdate = UICrawlerCommon.PSQLResult("createdate")
                    statusid = Int(UICrawlerCommon.PSQLResult("statusid"))
                    md5 = UICrawlerCommon.PSQLResult("md5")
                    jpgdata = UICrawlerCommon.PSQLResult("jpgdata")
                    If uikinds = 99 Then
                        root_node = TreeViewSingleView.Nodes.Add(id, uitext, UICrawlerCommon.UIKinds_search("TITLE"), UICrawlerCommon.UIKinds_search("TITLE"))
                        SingleViewCurrentNodeName = uinum
                    Else
                        root_node = TreeViewSingleView.Nodes.Add(id, uitext, uikinds, uikinds)
                    End If
                    Call Tree_Color(root_node, statusid)
                    ' Statuses above 10 (the completed states) appear checked, and all others
                    ' appear unchecked.
                    If statusid > 10 Then
                        root_node.Checked = True
                    Else
                        root_node.Checked = False
                    End If
                    last_node = root_node
                    prvid = ""
                    ''''''''''''''''' make other node '''''''''''
                    While (UICrawlerCommon.PSQLResult.Read())
                        id = Int(UICrawlerCommon.PSQLResult("id"))
                        life = Int(UICrawlerCommon.PSQLResult("life"))
                        uikinds = Int(UICrawlerCommon.PSQLResult("kindsid"))
                        uikindsname = UICrawlerCommon.PSQLResult("kinds")
                        uitext = UICrawlerCommon.PSQLResult("uitext")
                        checkstatus = UICrawlerCommon.PSQLResult("checkstatus")
                        prvid = Int(UICrawlerCommon.PSQLResult("prvid"))
                        accessdate = UICrawlerCommon.PSQLResult("accessdate")
                        createdate = UICrawlerCommon.PSQLResult("createdate")
                        statusid = Int(UICrawlerCommon.PSQLResult("statusid"))
                        md5 = UICrawlerCommon.PSQLResult("md5")
                        jpgdata = UICrawlerCommon.PSQLResult("jpgdata")
                        If uikinds <> 99 Then
                            For Each tree_node In UICrawlerCommon.GetAllNodes(Me.TreeViewSingleView.Nodes)
                                If tree_node.Name = prvid Then
                                    matchnode_flg = True
                                    root_node = tree_node
                                    ' The new node is keyed by its row id, and its image index
                                    ' equals its kindsid, so the image list order must follow the
                                    ' kindsid values.
                                    last_node = root_node.Nodes.Add(id, uitext, uikinds, uikinds)
                                    Call Tree_Color(last_node, statusid)
                                    If statusid > 10 Then
                                        last_node.Checked = True
                                    Else
                                        last_node.Checked = False
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                    End While

                    ' Removing the handlers before adding them keeps one subscription each across
                    ' repeated reloads. RemoveHandler does nothing when no subscription exists.
                    TreeViewSingleView.AllowDrop = True
                    RemoveHandler TreeViewSingleView.ItemDrag, AddressOf TreeViewSingleView_ItemDrag
                    RemoveHandler TreeViewSingleView.DragOver, AddressOf TreeViewSingleView_DragOver
                    AddHandler TreeViewSingleView.ItemDrag, AddressOf TreeViewSingleView_ItemDrag
                    AddHandler TreeViewSingleView.DragOver, AddressOf TreeViewSingleView_DragOver
                    ' EndUpdate pairs with the BeginUpdate above, and the tree is re-enabled so
                    ' AfterCheck will apply edits again.
                    TreeViewSingleView.EndUpdate()
                    TreeViewSingleView.Enabled = True
                    Cursor.Current = Cursors.Default
                Else
                    ' When the query returns no rows the tree is simply emptied.
                    TreeViewSingleView.Nodes.Clear()
                End If
            End If
        End If
        If SingleViewCurrentNodeName <> "" Then
            ' Selecting the node raises AfterSelect, which does not check Reloading, so the detail
            ' panel refreshes and row 1's uinum is written again.
            For Each tree_node In UICrawlerCommon.GetAllNodes(Me.TreeViewSingleView.Nodes)
                If tree_node.Name = SingleViewCurrentNodeName Then
                    TreeViewSingleView.SelectedNode = tree_node
                    TreeViewSingleView.SelectedNode.Expand()
                    TreeViewSingleView.Focus()
                    Exit For
                End If
            Next
        End If
        ' Cleared only at the end, after the reselection, so check changes raised during the whole
        ' rebuild are ignored.
        Reloading = False
    End Sub


    ''' <summary>
    ''' Maps a statusid to node colours using the same scheme as the AfterSelect status box. A value
    ''' not listed leaves the node's colours unchanged, and new nodes keep the default.
    ''' </summary>
    Private Sub Tree_Color(ByVal tree_temp As TreeNode, ByVal statusid_temp As Integer)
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
            Case 16
                tree_temp.BackColor = Color.White
                tree_temp.ForeColor = Color.Black
        End Select
    End Sub
    ''' <summary>
    ''' Jumps to the node whose name matches the id chosen in the same-md5 list, expanding its
    ''' ancestors and scrolling it into view.
    ''' </summary>
    Private Sub SingleViewListBoxSameID_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles SingleViewListBoxSameID.SelectedValueChanged
        ' ListBoxの選択が変わったとき
        Dim tree_node As TreeNode
        ' TreeView内の全てのTreeNodeを順にみて、
        For Each tree_node In UICrawlerCommon.GetAllNodes(Me.TreeViewSingleView.Nodes)
            ' Names are compared as text and Option Compare Text is set, so case is ignored in the
            ' match.
            If tree_node.Name = SingleViewListBoxSameID.SelectedItem Then
                Dim selectedNode As TreeNode = tree_node
                ' 選択されたTreeNodeの親をすべて開く
                selectedNode.EnsureVisible()
                ' 選択されたTreeNodeを選択する
                TreeViewSingleView.SelectedNode = selectedNode
                ' Node names are row ids, so at most one match is expected, and the loop stops at
                ' the first.
                Exit For
            End If
        Next
        ' ListBox内のテキストと同一のテキストを持つTreeNodeにフォーカスを
        TreeViewSingleView.Focus()
    End Sub

    ''' <summary>
    ''' Starts dragging a node. The node is selected first so the drag visibly applies to it, and it
    ''' is passed as the drag data with every effect allowed.
    ''' </summary>
    Private Sub TreeViewSingleView_ItemDrag(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.ItemDragEventArgs)
        Dim treeView As TreeView = CType(sender, TreeView)
        treeView.SelectedNode = CType(e.Item, TreeNode)
        treeView.Focus()

        ' ドラッグを開始
        Dim dde As DragDropEffects = treeView.DoDragDrop(e.Item, DragDropEffects.All)
    End Sub

End Class
