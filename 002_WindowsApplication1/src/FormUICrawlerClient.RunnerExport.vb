Option Compare Text
Imports Npgsql
Imports System.Management
Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Adds one modifier-key step (Shift, Ctrl, Alt or Win, chosen by the argument) as a child of
    ''' the selected tree node. It inserts a new database row, adds a TreeNode keyed by the new id,
    ''' then selects that node. There is no Handles clause, so a caller must pass one of the four
    ''' names; under Option Compare Text the match ignores case, and any other value produces
    ''' neither a row nor a node.
    ''' </summary>
    Private Sub ToolStripMenuItemShortcutKey_Click(ByVal ClickShortcut_temp As String)
        Dim newid As Integer
        Dim add_id_str As String
        Dim SINGLEVIEW_SCCtrl_TEXT_temp As String
        Dim ClickBMP_LINKNAME_base64 As String
        ' The file name last chosen in OpenFileDialogClickBmp goes through base64_encord, and the
        ' result is stored as the fifteenth value of the new row.
        ClickBMP_LINKNAME_base64 = OpenFileDialogClickBmp.FileName
        ClickBMP_LINKNAME_base64 = base64_encord(ClickBMP_LINKNAME_base64)
        Dim selectNode As TreeNode = TreeViewSingleView.SelectedNode
        ' With nothing selected there is no parent row to attach to, so nothing is written.
        If selectNode Is Nothing Then Exit Sub
        Dim id_str, life_str, kinds_str, uitext_str, checkstatus_str, childofid_str As String
        id_str = selectNode.Name
        ' Ids are assigned by reading the largest id, the first row of a descending sort, and
        ' adding one: a top id of 57 gives 58. If PSQLExistRecord finds no row, the method ends
        ' without writing anything.
        Dim searchdb_str As String = "select id from " + AppTableName + " order by id desc;"
        Dim life As Integer
        Dim kindsid As Integer
        Dim uinum As Integer
        Dim relation_str As String

        If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
            ' PSQLResult is read straight after each PSQLConnectExecute; every query here is
            ' followed by its own Read of the first row only.
            PSQLResult.Read()
            newid = Int(PSQLResult.Item("id"))
            newid = newid + 1
            add_id_str = Trim(Str(newid))
            ' The selected node's Name carries the database id of its row, so it is used directly
            ' as the parent id, both here and inside the insert.
            searchdb_str = "select * from " + AppTableName + " where id = " + id_str + " ;"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                PSQLResult.Read()
                childofid_str = PSQLResult.Item("id")
                life_str = PSQLResult.Item("life")
                kindsid = Int(PSQLResult.Item("kindsid"))
                kinds_str = PSQLResult.Item("kinds")
                uinum = Int(PSQLResult.Item("uinum"))
                uitext_str = PSQLResult.Item("uitext")
                checkstatus_str = PSQLResult.Item("checkstatus")
                relation_str = PSQLResult.Item("prvid")
                SINGLEVIEW_SCCtrl_TEXT_temp = SingleViewRichTextBoxText.Text
                uitext_str = SINGLEVIEW_SCCtrl_TEXT_temp
                uitext_str = Trim(Replace(uitext_str, "'", "''"))
                uinum = Int(NumericUpDownSingleViewEditID.Text)
                ' The new step sits one level deeper than its parent: a parent with life 3 yields
                ' a child with life 4.
                life = Int(life_str) + 1
                ' Each branch builds the same 20-value insert and changes only the kinds code
                ' (SCKEYS, SCKEYC, SCKEYA or SCKEYW) and the node label. The selected node's id is
                ' the ninth value.
                Select Case ClickShortcut_temp
                    Case "Shift"
                        searchdb_str = "insert into " + AppTableName + " values(" + add_id_str + ", " + SingleViewMainID + ", " + Trim(Str(life)) + ", " & UIKinds_search("SCKEYS") & ", 'SCKEYS', 1, '', 0, " + id_str + ", NOW(), NOW(), 1, '', '', '" + ClickBMP_LINKNAME_base64 + "', 0, 0, 0, 0, 0);"
                        ' The node key is the new id, which the search below relies on.
                        ' UIKinds_search supplies both the image and selected-image index, so the
                        ' icon follows the kind.
                        selectNode.Nodes.Add(add_id_str, "SC_Shift", UIKinds_search("SCKEYS"), UIKinds_search("SCKEYS"))
                        Exit Select
                    Case "Ctrl"
                        searchdb_str = "insert into " + AppTableName + " values(" + add_id_str + ", " + SingleViewMainID + ", " + Trim(Str(life)) + ", " & UIKinds_search("SCKEYC") & ", 'SCKEYC', 1, '', 0, " + id_str + ", NOW(), NOW(), 1, '', '', '" + ClickBMP_LINKNAME_base64 + "', 0, 0, 0, 0, 0);"
                        selectNode.Nodes.Add(add_id_str, "SC_Ctrl", UIKinds_search("SCKEYC"), UIKinds_search("SCKEYC"))
                        Exit Select
                    Case "Alt"
                        searchdb_str = "insert into " + AppTableName + " values(" + add_id_str + ", " + SingleViewMainID + ", " + Trim(Str(life)) + ", " & UIKinds_search("SCKEYA") & ", 'SCKEYA', 1, '', 0, " + id_str + ", NOW(), NOW(), 1, '', '', '" + ClickBMP_LINKNAME_base64 + "', 0, 0, 0, 0, 0);"
                        selectNode.Nodes.Add(add_id_str, "SC_Alt", UIKinds_search("SCKEYA"), UIKinds_search("SCKEYA"))
                        Exit Select
                    Case "Win"
                        searchdb_str = "insert into " + AppTableName + " values(" + add_id_str + ", " + SingleViewMainID + ", " + Trim(Str(life)) + ", " & UIKinds_search("SCKEYW") & ", 'SCKEYW', 1, '', 0, " + id_str + ", NOW(), NOW(), 1, '', '', '" + ClickBMP_LINKNAME_base64 + "', 0, 0, 0, 0, 0);"
                        selectNode.Nodes.Add(add_id_str, "SC_Win", UIKinds_search("SCKEYW"), UIKinds_search("SCKEYW"))
                        Exit Select
                End Select
                ' If the argument matched no case, searchdb_str still holds the select above, so
                ' this call re-runs that query and no row is inserted.
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                ' GetAllNodes walks the whole tree, so the new node is found at any depth. It is
                ' then unchecked, selected, focused, scrolled into view and expanded.
                For Each subnode1 As TreeNode In GetAllNodes(TreeViewSingleView.Nodes)
                    If subnode1.Name = add_id_str Then
                        selectNode = subnode1
                        selectNode.Checked = False
                        TreeViewSingleView.SelectedNode = selectNode
                        TreeViewSingleView.Focus()
                        '选择所新节点
                        selectNode.EnsureVisible()
                        '展开新节点
                        selectNode.Expand()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a Close Window step under the selected node. It uses the same id, life and positional
    ''' insert as the shortcut-key steps, but with kinds code CLOSE, the fixed text 'Close Window'
    ''' as the seventh value, and an empty string where those steps store the encoded file name.
    ''' </summary>
    Private Sub ToolStripMenuItemCloseWindow_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCloseWindow.Click
        Dim newid As Integer
        Dim add_id_str As String

        Dim selectNode As TreeNode = TreeViewSingleView.SelectedNode
        If selectNode Is Nothing Then Exit Sub
        Dim id_str, life_str, kinds_str, uitext_str, checkstatus_str, childofid_str As String
        id_str = selectNode.Name
        Dim searchdb_str As String = "select id from " + AppTableName + " order by id desc;"
        Dim life As Integer
        Dim kindsid As Integer
        Dim uinum As Integer
        Dim relation_str As String
        If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
            PSQLResult.Read()
            newid = Int(PSQLResult.Item("id"))
            newid = newid + 1
            add_id_str = Trim(Str(newid))
            searchdb_str = "select * from " + AppTableName + " where id = " + id_str + " ;"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                PSQLResult.Read()
                childofid_str = PSQLResult.Item("id")
                life_str = PSQLResult.Item("life")
                kindsid = Int(PSQLResult.Item("kindsid"))
                kinds_str = PSQLResult.Item("kinds")
                uinum = Int(PSQLResult.Item("uinum"))
                uitext_str = PSQLResult.Item("uitext")
                checkstatus_str = PSQLResult.Item("checkstatus")
                relation_str = PSQLResult.Item("prvid")
                Dim SINGLEVIEW_SCCtrl_TEXT_temp As String = SingleViewRichTextBoxText.Text
                uitext_str = SINGLEVIEW_SCCtrl_TEXT_temp
                uitext_str = Trim(Replace(uitext_str, "'", "''"))
                uinum = Int(NumericUpDownSingleViewEditID.Text)
                life = Int(life_str) + 1
                searchdb_str = "insert into " + AppTableName + " values(" + add_id_str + ", " + SingleViewMainID + ", " + Trim(Str(life)) + ", " & UIKinds_search("CLOSE") & ", 'CLOSE', 1, 'Close Window', 0, " + id_str + ", NOW(), NOW(), 1, '', '', '', 0, 0, 0, 0, 0);"
                selectNode.Nodes.Add(add_id_str, "Close Window", UIKinds_search("CLOSE"), UIKinds_search("CLOSE"))
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                For Each subnode1 As TreeNode In GetAllNodes(TreeViewSingleView.Nodes)
                    If subnode1.Name = add_id_str Then
                        selectNode = subnode1
                        selectNode.Checked = False
                        TreeViewSingleView.SelectedNode = selectNode
                        TreeViewSingleView.Focus()
                        '选择所新节点
                        selectNode.EnsureVisible()
                        '展开新节点
                        selectNode.Expand()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only opens the save dialog. The export itself runs in the FileOk handler, which fires only
    ''' when the user confirms a file name.
    ''' </summary>
    Private Sub ContextMenuStripSingleViewExporttoRunner_Click(sender As Object, e As EventArgs) Handles ContextMenuStripSingleViewExporttoRunner.Click
        SaveFileDialogExportUIR.ShowDialog()
    End Sub
    ''' <summary>
    ''' Writes a runner file for the selected node. A header comes from the application's maindb
    ''' row, then one eight-line block each for the node and for every ancestor reached through
    ''' prvid, ordered from the topmost ancestor down to the selected node. Nothing is written
    ''' unless both the maindb row and the node's row exist.
    ''' </summary>
    Private Sub SaveFileDialogExportUIR_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialogExportUIR.FileOk
        Dim UIRFilePath_temp As String
        UIRFilePath_temp = SaveFileDialogExportUIR.FileName
        Dim selectNode As TreeNode = TreeViewSingleView.SelectedNode
        If selectNode Is Nothing Then Exit Sub
        Dim id_str As String
        id_str = selectNode.Name
        Dim id, life, kindsid, uinum, realtime As Integer
        Dim uitext, clickbmpdata, checkstatus, prvid As String
        Dim mainid, rootid, mainprvid, statusid, waitexecute, waitclick, lifelimit, roopnumber, roopcount As Integer
        Dim mainappname, memo, machinename_temp, ftporlocal, mainapppath, username, enableui, clickui, duplicateui, othersettings, accessdate, createdate As String
        ' WriteData_num_temp and WriteData_temp are shared with goto_id1, which appends to them,
        ' so the count starts from zero for each export.
        WriteData_num_temp = 0
        Dim searchdb_str As String = "select * from maindb where mainid = " + SingleViewMainID + ";"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
            PSQLResult.Read()
            mainid = PSQLResult.Item("mainid")
            rootid = Int(PSQLResult.Item("rootid"))
            mainprvid = Int(PSQLResult.Item("prvid"))
            mainappname = PSQLResult.Item("mainappname")
            memo = PSQLResult.Item("memo")
            machinename_temp = PSQLResult.Item("machinename")
            username = PSQLResult.Item("username")
            statusid = Int(PSQLResult.Item("statusid"))
            ftporlocal = PSQLResult.Item("ftporlocal")
            mainapppath = PSQLResult.Item("mainapppath")
            waitexecute = Int(PSQLResult.Item("waitexecute"))
            waitclick = Int(PSQLResult.Item("waitclick"))
            lifelimit = Int(PSQLResult.Item("lifelimit"))
            roopnumber = Int(PSQLResult.Item("roopnumber"))
            roopcount = Int(PSQLResult.Item("roopcount"))
            enableui = PSQLResult.Item("enableui")
            clickui = PSQLResult.Item("clickui")
            duplicateui = PSQLResult.Item("duplicateui")
            othersettings = PSQLResult.Item("othersettings")
            accessdate = PSQLResult.Item("accessdate")
            createdate = PSQLResult.Item("createdate")
            searchdb_str = "select * from " + AppTableName + " where id = " + id_str + ";"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                PSQLResult.Read()
                id = Int(PSQLResult.Item("id"))
                life = Int(PSQLResult.Item("life"))
                kindsid = Int(PSQLResult.Item("kindsid"))
                uinum = Int(PSQLResult.Item("uinum"))
                uitext = PSQLResult.Item("uitext")
                checkstatus = PSQLResult.Item("checkstatus")
                prvid = Int(PSQLResult.Item("prvid"))
                clickbmpdata = PSQLResult.Item("clickbmpdata")
                realtime = Int(PSQLResult.Item("realtime"))
                ' Line breaks become the marker <#CR> so each field stays on one file line. CRLF
                ' is replaced first so it turns into one marker rather than two: a, CRLF, b
                ' becomes a<#CR>b.
                uitext = uitext.Replace(vbCrLf, "<#CR>").Replace(vbCr, "<#CR>").Replace(vbLf, "<#CR>")
                Dim prv_uitext As String = ""
                ' prv_uitext is the text of the lowest-id kindsid 0 row that shares this node's
                ' prvid. It stays empty when there is no such row.
                searchdb_str = "select * from " + AppTableName + " where kindsid = 0 and prvid = " + prvid + " order by id;"
                If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
                    Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                    PSQLResult.Read()
                    prv_uitext = PSQLResult.Item("uitext")
                End If
                ' Only rows whose kindsid is &HF or &H10 have their clickbmpdata decoded by
                ' base64_decord. The output file is named from the row id and is relative to the
                ' current directory: id 40 gives .\clickbmp_40.bmp.
                If kindsid = &HF Or kindsid = &H10 Then
                    base64_decord(clickbmpdata, ".\clickbmp_" + Trim(Str(id)) + ".bmp")
                End If
                ' The header's root text line repeats the selected node's prv_uitext.
                Dim root_uitext As String = prv_uitext

                Dim writeline_temp As System.IO.StreamWriter
                ' New StreamWriter with a path creates the file, or overwrites it if it already
                ' exists.
                writeline_temp = New System.IO.StreamWriter(UIRFilePath_temp)
                ' Header layout, one value per line: start marker, application path, waitexecute,
                ' waitclick, enableui, othersettings, root text, a fixed 0, end marker.
                writeline_temp.WriteLine("##STARTHEADER##")
                writeline_temp.WriteLine(mainapppath)
                writeline_temp.WriteLine(waitexecute)
                writeline_temp.WriteLine(waitclick)
                writeline_temp.WriteLine(enableui)
                writeline_temp.WriteLine(othersettings)
                writeline_temp.WriteLine(root_uitext)  'root uitext
                writeline_temp.WriteLine("0")
                writeline_temp.WriteLine("##ENDHEADER##")
                'generate First data block

                WriteData_num_temp = 1
                ' ReDim Preserve can only grow the last dimension of a two-dimensional array, so
                ' blocks are indexed by the second subscript. Subscript 0 in both dimensions stays
                ' unused; fields are 1 to 8.
                ReDim Preserve WriteData_temp(8, WriteData_num_temp)
                WriteData_temp(1, WriteData_num_temp) = "##STARTBLOCK##"
                WriteData_temp(2, WriteData_num_temp) = uitext
                WriteData_temp(3, WriteData_num_temp) = Trim(UICrawlerCommon.UIkinds_str(kindsid))
                WriteData_temp(4, WriteData_num_temp) = Trim(Str(uinum))
                WriteData_temp(5, WriteData_num_temp) = checkstatus
                WriteData_temp(6, WriteData_num_temp) = prv_uitext
                WriteData_temp(7, WriteData_num_temp) = Trim(Str(id))
                WriteData_temp(8, WriteData_num_temp) = "##ENDBLOCK##"
                ' goto_id1 appends the parent and every further ancestor above id 1. Afterwards
                ' entry 1 is the selected node and the highest entry is the topmost ancestor.
                goto_id1(prvid)

                'write data
                Dim count As Integer
                ' Blocks are written in reverse so the file runs top down. If node 40 has parent
                ' 25, whose parent is 1, the entries are 40 then 25, and the file gets 25 followed
                ' by 40; id 1 itself is never written.
                For count = WriteData_num_temp To 1 Step -1
                    writeline_temp.WriteLine(WriteData_temp(1, count))
                    writeline_temp.WriteLine(WriteData_temp(2, count))
                    writeline_temp.WriteLine(WriteData_temp(3, count))
                    writeline_temp.WriteLine(WriteData_temp(4, count))
                    writeline_temp.WriteLine(WriteData_temp(5, count))
                    writeline_temp.WriteLine(WriteData_temp(6, count))
                    writeline_temp.WriteLine(WriteData_temp(7, count))
                    writeline_temp.WriteLine(WriteData_temp(8, count))
                Next
                ' Close flushes the buffered lines, so the file holds every block only after this
                ' call.
                writeline_temp.Close()
            End If


        End If
    End Sub
    ''' <summary>
    ''' Recursively climbs the prvid chain, appending one block per row in the same field order as
    ''' the first block. It stops at any id of 1 or less, and every chain ends by returning -1. It
    ''' runs the select without checking PSQLExistRecord first, so every id above 1 on the chain
    ''' must have a row.
    ''' </summary>
    Private Function goto_id1(ByVal currentid_temp As Integer)
        Dim id_temp As Integer
        id_temp = 0
        If currentid_temp > 1 Then
            Dim searchdb_str As String
            Dim id, kindsid, uinum As Integer
            Dim uitext, clickbmpdata, checkstatus, prvid, realtime As String

            ' Str puts a leading space before a positive number, such as " 25", which does not
            ' change the SQL comparison.
            searchdb_str = "select * from " + AppTableName + " where id = " + Str(currentid_temp) + ";"
            Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
            PSQLResult.Read()
            id = Int(PSQLResult.Item("id"))
            kindsid = Int(PSQLResult.Item("kindsid"))
            uinum = Int(PSQLResult.Item("uinum"))
            uitext = PSQLResult.Item("uitext")
            checkstatus = PSQLResult.Item("checkstatus")
            prvid = Int(PSQLResult.Item("prvid"))
            clickbmpdata = PSQLResult.Item("clickbmpdata")
            realtime = Int(PSQLResult.Item("realtime"))
            uitext = uitext.Replace(vbCrLf, "<#CR>").Replace(vbCr, "<#CR>").Replace(vbLf, "<#CR>")
            Dim prv_uitext As String = ""
            ' This is the same lookup as in the export: the lowest-id kindsid 0 row with the same
            ' prvid supplies the sixth field of the block.
            searchdb_str = "select * from " + AppTableName + " where kindsid = 0 and prvid = " + prvid + " order by id;"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, searchdb_str) = True Then
                Call PSQLConnectExecute(Logininfo, Logininfo.UserId, searchdb_str)
                PSQLResult.Read()
                prv_uitext = PSQLResult.Item("uitext")
            End If

            If kindsid = &HF Or kindsid = &H10 Then
                base64_decord(clickbmpdata, ".\clickbmp_" + Trim(Str(id)) + ".bmp")
            End If


            WriteData_num_temp = WriteData_num_temp + 1
            ReDim Preserve WriteData_temp(8, WriteData_num_temp)
            WriteData_temp(1, WriteData_num_temp) = "##STARTBLOCK##"
            WriteData_temp(2, WriteData_num_temp) = uitext
            WriteData_temp(3, WriteData_num_temp) = Trim(UICrawlerCommon.UIkinds_str(kindsid))
            WriteData_temp(4, WriteData_num_temp) = Trim(Str(uinum))
            WriteData_temp(5, WriteData_num_temp) = checkstatus
            WriteData_temp(6, WriteData_num_temp) = prv_uitext
            WriteData_temp(7, WriteData_num_temp) = Trim(Str(id))
            WriteData_temp(8, WriteData_num_temp) = "##ENDBLOCK##"

            ' The recursive result, -1 once the chain ends, becomes this call's return value.
            id_temp = goto_id1(prvid)

        Else
            id_temp = -1
        End If
        goto_id1 = id_temp

    End Function

    ''' <summary>
    ''' Combo items take the form &lt;mainid&gt;:text. The trimmed part before the first colon
    ''' becomes SingleViewMainID, so 12: app gives 12, and the tree is reloaded for it. An item with
    ''' no colon makes IndexOf return -1, and Substring then throws.
    ''' </summary>
    Private Sub ComboBoxSingleViewApplicationName_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBoxSingleViewApplicationName.SelectedValueChanged
        Dim mainappname As String = ComboBoxSingleViewApplicationName.SelectedItem.ToString
        Dim index As String
        index = mainappname.IndexOf(":"c)
        SingleViewMainID = Trim(mainappname.Substring(0, index))
        ReloadTree()
    End Sub

End Class
