' Loads the job list and filter choices of the execute tab from the maindb and providedmachine
' tables for the logged-in user. Entering the tab refills the machine, application-name and status
' combo boxes first, then ExecuteDBList builds a query from those filters and the location check
' boxes and fills DataGridViewExecute. Every query follows the same order: PSQLExistRecord checks
' for rows, PSQLConnectExecute runs the query, and then the shared PSQLResult reader is read to
' the end. Each job's display key is stored in AllMainAppKey and offered in the single or
' combination view combo boxes. TabPageExecute_flag records that the page has been entered, which
' blocks repeat reloads and gates the location text handler.
Option Compare Text

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the grid in two passes. The first query applies every filter and adds only
    ''' top-level jobs (prvid "0"). The second runs only when Display Children is checked; it adds
    ''' child jobs and ignores the filters. Both passes write AllMainAppKey.
    ''' </summary>
    Sub ExecuteDBList()
        Dim uu As Integer
        Dim accessdate As String
        Dim createdate As String

        Dim enableui As String
        Dim clickui As String
        Dim duplicateui As String
        Dim othersettings As String
        Dim mainid As String
        Dim prvid As String
        Dim rootid As String
        Dim mainappname As String
        Dim memo As String
        Dim machine As String
        Dim status As String
        Dim ftporlocal As String
        Dim mainapppath As String
        Dim waitexecute As String
        Dim waitclick As String
        Dim lifelimit As String
        Dim roopnumber As String
        Dim roopcount As String
        Dim hidevalue As String

        Dim dgvcoltxtbx As New DataGridViewCellStyle

        Dim statusnumber As Integer
        Dim tempsql As String
        Dim sqlname As String

        Dim work_str As Object
        Dim work_i As Object

        ' The grid and both view combo boxes are cleared first, so each call replaces the list
        ' instead of appending to it.
        DataGridViewExecute.Rows.Clear()

        ComboBoxSingleViewApplicationName.Items.Clear()
        ComboBoxCombinationViewApplicationName.Items.Clear()

        tempsql = ""
        ' Doubling single quotes keeps a user id such as a'b inside the SQL literal as a''b.
        tempsql = tempsql & "select * from maindb where username = '" & Replace(Logininfo.UserId, "'", "''") & "'"
        ' A job must sit on a machine marked in use, except combi jobs, which pass whatever their
        ' machine is.
        tempsql = tempsql & " and (machinename IN (SELECT machinename FROM providedmachine where machineuse = 1) or ftporlocal = 'combi')"

        sqlname = ComboBoxMainFilterAppName.Text
        sqlname = sqlname.Replace("'", "''")
        ' "All" becomes an empty pattern, and like '%%' matches any non-null name.
        If sqlname = "All" Then sqlname = ""
        tempsql = tempsql & " and mainappname like '%" & sqlname & "%'"

        sqlname = TextBoxMainFilterMemo.Text
        sqlname = sqlname.Replace("'", "''")
        ' An empty memo box also gives '%%', which matches every non-null memo.
        tempsql = tempsql & " and memo like '%" & sqlname & "%'"

        sqlname = ComboBoxMainFilterMachineName.Text
        sqlname = sqlname.Replace("'", "''")
        If sqlname = "All" Then sqlname = ""
        ' Jobs with no machine name pass this clause for any machine chosen.
        tempsql = tempsql & " and ((machinename like '%" & sqlname & "%') or (machinename = ''))"

        sqlname = ComboBoxMainFilterStatus.Text
        sqlname.Replace("'", "''")
        ' Maps the displayed status name back to its index in temp_statusname. If several names
        ' match, the last one wins. If none match, statusnumber keeps its default of 0.
        If sqlname <> "All" And sqlname <> "" Then
            For uu = 0 To temp_statusname.Length - 1
                If temp_statusname(uu) = sqlname Then
                    statusnumber = uu
                End If
            Next
            ' Str puts a leading space before non-negative numbers, and Trim removes it: Str(3) is
            ' " 3" and becomes "3".
            sqlname = Trim(Str(statusnumber))
            tempsql = tempsql & " and statusid = " & sqlname
        End If

        'Hide
        If CheckBoxExecuteDisplayHide.Checked = False Then tempsql = tempsql & " and hide = 0"

        ' work_i counts the checked location boxes so that " or " goes only between terms. With
        ' FTP and Web checked the clause is " and (ftporlocal = 'ftp' or ftporlocal = 'web')".
        ' With none checked the clause is dropped at the test below, so there is no location
        ' filter.
        work_i = 0
        work_str = " and ("
        If CheckBoxExecuteFTP.Checked = True Then
            work_str = work_str + "ftporlocal = 'ftp'"
            work_i = work_i + 1
        End If
        If CheckBoxExecuteLocal.Checked = True Then
            If work_i > 0 Then
                work_str = work_str + " or ftporlocal = 'local'"
            Else
                work_str = work_str + "ftporlocal = 'local'"
            End If
            work_i = work_i + 1
        End If
        If CheckBoxExecuteWeb.Checked = True Then
            If work_i > 0 Then
                work_str = work_str + " or ftporlocal = 'web'"
            Else
                work_str = work_str + "ftporlocal = 'web'"
            End If
            work_i = work_i + 1
        End If
        If CheckBoxExecuteCombi.Checked = True Then
            If work_i > 0 Then
                work_str = work_str + " or ftporlocal = 'combi'"
            Else
                work_str = work_str + "ftporlocal = 'combi'"
            End If
            work_i = work_i + 1
        End If
        work_str = work_str + ")"

        If work_i > 0 Then
            tempsql = tempsql + work_str
        End If

        tempsql = tempsql & " order by mainid;"

        'SQL execute
        If PSQLExistRecord(Logininfo, Logininfo.UserId, tempsql) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, tempsql)

            Do While PSQLResult.Read
                mainid = PSQLResult("mainid")
                rootid = PSQLResult("rootid")
                prvid = PSQLResult("prvid")
                mainappname = PSQLResult("mainappname")
                memo = PSQLResult("memo")
                machine = PSQLResult("machinename")
                ' Int truncates the status id. It is kept as a String and converted back to an
                ' index when temp_statusname(status) is looked up.
                status = Int(PSQLResult("statusid"))
                ftporlocal = PSQLResult("ftporlocal")
                mainapppath = PSQLResult("mainapppath")
                waitexecute = PSQLResult("waitexecute")
                waitclick = PSQLResult("waitclick")
                lifelimit = PSQLResult("lifelimit")
                roopnumber = PSQLResult("roopnumber")
                roopcount = PSQLResult("roopcount")
                hidevalue = PSQLResult("hide")
                enableui = PSQLResult("enableui")
                clickui = PSQLResult("clickui")
                duplicateui = PSQLResult("duplicateui")
                othersettings = PSQLResult("othersettings")
                accessdate = PSQLResult("accessdate")
                createdate = PSQLResult("createdate")

                mainapppath = Trim(mainapppath)
                ' An FTP job shows only the file name after the last backslash: "C:\jobs\run.exe"
                ' becomes "ftp:run.exe". With no backslash, LastIndexOf returns -1 and the whole
                ' trimmed path is kept.
                If ftporlocal = "ftp" Then
                    uu = mainapppath.LastIndexOf("\"c)
                    mainapppath = "ftp:" + Trim(mainapppath.Substring(uu + 1, mainapppath.Length - uu - 1))
                End If

                ' The first query has no prvid condition. Child rows it returns are kept out of
                ' the grid, but they still get a key and go into the single view combo box.
                If prvid = "0" Then
                    ' The first value is the initial state of the grid's check box column. The
                    ' order of the values must match the grid's columns.
                    Me.DataGridViewExecute.Rows.Add(False, _
                                                    mainid, _
                                                    mainappname, _
                                                    memo, _
                                                    machine, _
                                                    temp_statusname(status), _
                                                    ftporlocal, _
                                                    mainapppath, _
                                                    waitexecute, _
                                                    waitclick, _
                                                    lifelimit, _
                                                    roopnumber, _
                                                    roopcount, _
                                                    rootid, _
                                                    prvid, _
                                                    enableui, _
                                                    clickui, _
                                                    duplicateui, _
                                                    othersettings, _
                                                    accessdate, _
                                                    createdate, _
                                                    hidevalue)
                End If

                ' Example keys: "12:app" when there is no machine, "12:app-host1" when there is
                ' one. They are stored under the job's mainid.
                If machine = "" Then
                    AllMainAppKey(mainid) = mainid + ":" + mainappname
                Else
                    AllMainAppKey(mainid) = mainid + ":" + mainappname + "-" + machine
                End If


                ' Only top-level combi jobs go to the combination view. Every other job goes to
                ' the single view.
                If ftporlocal = "combi" And prvid = "0" Then
                    ComboBoxCombinationViewApplicationName.Items.Add(AllMainAppKey(mainid))
                Else
                    ComboBoxSingleViewApplicationName.Items.Add(AllMainAppKey(mainid))
                End If

            Loop

        End If

        'Display Children
        If CheckBoxExecuteDisplayChildren.Checked = True Then

            tempsql = ""
            ' The child query restricts only by user, prvid > 0 and in-use machine. The
            ' application, memo, status, hide and location filters are not applied, and combi jobs
            ' on an unused machine are not exempt here.
            tempsql = tempsql & "select * from maindb where username = '" & Replace(Logininfo.UserId, "'", "''") & "' and prvid > 0"
            tempsql = tempsql & " and machinename IN (SELECT machinename FROM providedmachine where machineuse = 1) order by mainid;"

            If PSQLExistRecord(Logininfo, Logininfo.UserId, tempsql) = True Then
                PSQLConnectExecute(Logininfo, Logininfo.UserId, tempsql)


                Do While PSQLResult.Read
                    mainid = PSQLResult("mainid")
                    rootid = PSQLResult("rootid")
                    prvid = PSQLResult("prvid")
                    mainappname = PSQLResult("mainappname")
                    memo = PSQLResult("memo")
                    machine = PSQLResult("machinename")
                    status = Int(PSQLResult("statusid"))
                    ftporlocal = PSQLResult("ftporlocal")
                    mainapppath = PSQLResult("mainapppath")
                    waitexecute = PSQLResult("waitexecute")
                    waitclick = PSQLResult("waitclick")
                    lifelimit = PSQLResult("lifelimit")
                    roopnumber = PSQLResult("roopnumber")
                    roopcount = PSQLResult("roopcount")
                    hidevalue = PSQLResult("hide")
                    enableui = PSQLResult("enableui")
                    clickui = PSQLResult("clickui")
                    duplicateui = PSQLResult("duplicateui")
                    othersettings = PSQLResult("othersettings")
                    accessdate = PSQLResult("accessdate")
                    createdate = PSQLResult("createdate")

                    mainapppath = Trim(mainapppath)
                    If ftporlocal = "ftp" Then
                        uu = mainapppath.LastIndexOf("\"c)
                        mainapppath = "ftp:" + Trim(mainapppath.Substring(uu + 1, mainapppath.Length - uu - 1))
                    End If

                    ' The query already returns only rows with prvid > 0, so this test mirrors
                    ' that condition.
                    If prvid <> "0" Then
                        Me.DataGridViewExecute.Rows.Add(False, _
                                                        mainid, _
                                                        mainappname, _
                                                        memo, _
                                                        machine, _
                                                        temp_statusname(status), _
                                                        ftporlocal, _
                                                        mainapppath, _
                                                        waitexecute, _
                                                        waitclick, _
                                                        lifelimit, _
                                                        roopnumber, _
                                                        roopcount, _
                                                        rootid, _
                                                        prvid, _
                                                        enableui, _
                                                        clickui, _
                                                        duplicateui, _
                                                        othersettings, _
                                                        accessdate, _
                                                        createdate, _
                                                        hidevalue)
                    End If

                    ' Child jobs get a key here but are not added to either view combo box.
                    If machine = "" Then
                        AllMainAppKey(mainid) = mainid + ":" + mainappname
                    Else
                        AllMainAppKey(mainid) = mainid + ":" + mainappname + "-" + machine
                    End If
                Loop
            End If
        End If

    End Sub

    ''' <summary>
    ''' The edit combo box starts with an empty entry for "no machine", and the filter combo box
    ''' starts with "All". Only machines with machineuse = 1 are listed in both.
    ''' </summary>
    Private Function ComboBoxMainMachineName_add() As Boolean

        Dim LocationString As String
        Dim machinename As String
        Dim machineuse As Integer

        ComboBoxMainMachineName.Items.Clear()
        ComboBoxMainMachineName.Items.Add("")

        ComboBoxMainFilterMachineName.Items.Clear()
        ComboBoxMainFilterMachineName.Items.Add("All")

        LocationString = "select * from providedmachine order by machinename;"

        If PSQLExistRecord(Logininfo, Logininfo.UserId, LocationString) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, LocationString)
            Do While PSQLResult.Read
                machinename = PSQLResult("machinename")
                machineuse = PSQLResult("machineuse")
                If machineuse = 1 Then
                    ComboBoxMainMachineName.Items.Add(machinename)
                    ComboBoxMainFilterMachineName.Items.Add(machinename)
                End If
            Loop
        End If

    End Function

    ''' <summary>
    ''' The names come from distinct mainappname values across all of maindb, with no username
    ''' condition.
    ''' </summary>
    Private Function ComboBoxMainFilterAppName_add() As Boolean

        Dim LocationString As String
        Dim appname As String

        ComboBoxMainFilterAppName.Items.Clear()
        ComboBoxMainFilterAppName.Items.Add("All")

        LocationString = "select distinct mainappname from maindb order by mainappname;"

        If PSQLExistRecord(Logininfo, Logininfo.UserId, LocationString) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, LocationString)
            Do While PSQLResult.Read
                appname = PSQLResult("mainappname")
                ComboBoxMainFilterAppName.Items.Add(appname)

            Loop
        End If
    End Function

    ''' <summary>
    ''' Each distinct statusid is used as an index into temp_statusname, so every stored id must
    ''' fall within that array.
    ''' </summary>
    Private Function ComboBoxMainFilterStatus_add() As Boolean

        Dim LocationString As String
        Dim status As String

        ComboBoxMainFilterStatus.Items.Clear()
        ComboBoxMainFilterStatus.Items.Add("All")

        LocationString = "select distinct statusid from maindb order by statusid;"

        If PSQLExistRecord(Logininfo, Logininfo.UserId, LocationString) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, LocationString)
            Do While PSQLResult.Read
                status = PSQLResult("statusid")
                ComboBoxMainFilterStatus.Items.Add(temp_statusname(status))
            Loop
        End If
    End Function

    ''' <summary>
    ''' Fills the location filter with "All" followed by every distinct ftporlocal value in maindb.
    ''' </summary>
    Private Function ComboBoxMainFilterLocation_add() As Boolean

        Dim LocationString As String
        Dim locationname As String

        ComboBoxMainFilterLocation.Items.Clear()
        ComboBoxMainFilterLocation.Items.Add("All")

        LocationString = "select distinct ftporlocal from maindb order by ftporlocal;"

        If PSQLExistRecord(Logininfo, Logininfo.UserId, LocationString) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, LocationString)
            Do While PSQLResult.Read
                locationname = PSQLResult("ftporlocal")
                ComboBoxMainFilterLocation.Items.Add(locationname)
            Loop
        End If
    End Function

    Private Sub TabPageExecute_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageExecute.Enter

        ' Mono also raises Enter when the focus moves between two controls on this page.
        If TabPageExecute_flag = True Then Exit Sub
        ' The timer is switched off before the reload. CheckBoxAutoReload_Controle runs after the
        ' list is built.
        TimerExecute.Enabled = False
        TabPageExecute_flag = True

        ' The filter combo boxes are refilled before ExecuteDBList because that method reads their
        ' Text to build its query.
        ComboBoxMainMachineName_add()
        ComboBoxMainFilterAppName_add()
        ComboBoxMainFilterStatus_add()
        ExecuteDBList()

        CheckBoxAutoReload_Controle()

        ComboBoxMainLocation.Items.Clear()

        ' This runs after ExecuteDBList, so the list built on entry used the previous state of the
        ' combi box. Unchecking combi does not hide combi jobs if no other location box is
        ' checked, because no location clause is added then.
        If Freemode = True Then
            CheckBoxExecuteCombi.Checked = False
            CheckBoxExecuteCombi.Enabled = False
            ComboBoxMainLocation.Items.Add("local")
            ComboBoxMainLocation.Items.Add("web")
        Else
            ' Outside Freemode, combi can be chosen both as a filter and as a job location.
            CheckBoxExecuteCombi.Enabled = True
            ComboBoxMainLocation.Items.Add("local")
            ComboBoxMainLocation.Items.Add("web")
            ComboBoxMainLocation.Items.Add("combi")
        End If
    End Sub

    Private Sub TabPageExecute_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageExecute.Leave
        ' Clearing the flag lets the next Enter reload the page. It also stops location text
        ' changes from triggering MainLocation_ID_Changed while the page is not active.
        TabPageExecute_flag = False
    End Sub

    Private Sub TextBoxMainAppID_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMainAppID.TextChanged
        ' A change to the application ID always calls MainLocation_ID_Changed, whether or not the
        ' page has been entered.
        MainLocation_ID_Changed()
    End Sub

    Private Sub TextBoxMainLocation_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMainLocation.TextChanged
        ' A change to the location text counts only after Enter has set the flag, which is also
        ' when ExecuteDBList and the combo boxes have been loaded.
        If TabPageExecute_flag = True Then
            MainLocation_ID_Changed()
        End If
    End Sub

End Class
