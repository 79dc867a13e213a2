' Handles the main window's startup, shutdown, resizing and menu commands, and imports previously
' exported records into the database. On load, registry values under Software\UIC decide whether
' the registration controls are visible, restore a saved session and connect to the database, then
' choose Beta or Free settings; on close, the saved session is cleared so the next start shows the
' login form. The menu handlers route each command to the single-view or combination-view routine,
' depending on which tab is selected. Import reads a marker-delimited text file into maindb rows
' and per-record tables, using two helpers to build numeric and quoted text SQL literals. Option
' Compare Text makes every string comparison in this file case-insensitive, including the Select
' Case markers and column names.
Option Compare Text
Imports System.Globalization
Imports System.IO
Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    Private Sub FormUICrawlerClient_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Value "0" of the Regist key holds the registration state; only "1" hides the
        ' registration label, text box and submit button, while "0", "2" and any other value show
        ' them.
        Dim userregist As String = UICrawlerCommon.Reg_Read("Software\UIC\Regist", "0")
        Dim temppassword As String, temphostname As String, tempserveraddress As String, tempserverport As String
        Dim templicense As String, tempenckey As String, tempusername As String, tempregist As String
        Dim tempuserpassword As String

        Select Case userregist
            Case "0" : LabelUserInformationRegistration.Visible = True : TextBoxUserInformationRegistration.Visible = True : ButtonRegistrationSubmit.Visible = True
            Case "1" : LabelUserInformationRegistration.Visible = False : TextBoxUserInformationRegistration.Visible = False : ButtonRegistrationSubmit.Visible = False
            Case "2" : LabelUserInformationRegistration.Visible = True : TextBoxUserInformationRegistration.Visible = True : ButtonRegistrationSubmit.Visible = True
            Case Else : LabelUserInformationRegistration.Visible = True : TextBoxUserInformationRegistration.Visible = True : ButtonRegistrationSubmit.Visible = True
        End Select

        ' Created here, ahead of the license branch below, because that branch calls
        ' ChangeTabPageVisible on it.
        _tabPageManager = New TabPageManager(TabControlUICrawler)

        ' Removes any previous log in the current working directory before the first entry of this
        ' run; File.Delete raises no error when the file is absent.
        File.Delete(".\UICLog.txt")
        UICrawlerCommon.AddErrorLog("Start UICrawler")

        ' Value "0" of the Info key is a session flag: only "Login" (in any letter case) restores
        ' the saved values "1" to "8"; anything else opens the login form and skips the license
        ' setup below.
        Dim tempUserInfo As String = UICrawlerCommon.Reg_Read("Software\UIC\Info", "0")
        If tempUserInfo = "Login" Then

            templicense = UICrawlerCommon.Reg_Read("Software\UIC\Info", "1")
            temphostname = UICrawlerCommon.Reg_Read("Software\UIC\Info", "2")
            temppassword = UICrawlerCommon.Reg_Read("Software\UIC\Info", "3")
            tempserveraddress = UICrawlerCommon.Reg_Read("Software\UIC\Info", "4")
            tempserverport = UICrawlerCommon.Reg_Read("Software\UIC\Info", "5")
            tempusername = UICrawlerCommon.Reg_Read("Software\UIC\Info", "6")
            tempuserpassword = UICrawlerCommon.Reg_Read("Software\UIC\Info", "7")
            tempregist = UICrawlerCommon.Reg_Read("Software\UIC\Info", "8")
            ' The value saved at "7" is decrypted with public_key, and the result fills both
            ' password fields of Logininfo.
            tempenckey = UICrawlerCommon.DecryptString(tempuserpassword, public_key)

            UICLicense = templicense
            Logininfo.ServerAddress = tempserveraddress
            Logininfo.ServerPort = tempserverport
            ' The user id is lower-cased before it is stored and passed to PSQLConnect.
            Logininfo.UserId = tempusername.ToLower
            Logininfo.UserLawPassword = tempenckey
            Logininfo.UserPassword = tempenckey
            Logininfo_LS = Logininfo
            UserRegistration = tempregist
            TextBoxUserInformationDataStoreServerAddress.Text = tempserveraddress
            TextBoxUserInformationDataStoreServerPortNumber.Text = tempserverport

            ' On success the form is enabled and the record list loaded; on failure a warning is
            ' shown and the login form opened, but the license branch below runs in both cases.
            If UICrawlerCommon.PSQLConnect(Logininfo, Logininfo.UserId) = True Then
                Me.Enabled = True

                ExecuteDBList()
            Else
                MessageBox.Show("Connection Failed.", "Login incorrect", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                UICrawlerClientLoginForm.Show()
            End If

            ' tempregist is reused here: the Info "8" value has already gone to UserRegistration,
            ' and this reads value "1" of the Regist key instead. Only "Beta" sets a machine limit
            ' of 100, shows tab page 1 and enables import and export; any other value gives Free
            ' mode with a limit of 1, the tab hidden and import/export disabled.
            tempregist = UICrawlerCommon.Reg_Read("Software\UIC\Regist", "1")
            If tempregist = "Beta" Then
                Freemode = False
                UICActivated = True
                UICLicense = "Beta"
                Mchinelimit = 100
                TextBoxUserInformationMachineLimit.Text = "100"
                TextBoxUserInformationActivate.Text = "Beta"
                _tabPageManager.ChangeTabPageVisible(1, True)
                ToolStripMenuItemInport.Enabled = True
                ToolStripMenuItemExport.Enabled = True
                TextBoxUserInformationLicense.Text = "Beta Version"
            Else
                Freemode = True
                UICActivated = False
                UICLicense = "Free"
                Mchinelimit = 1
                TextBoxUserInformationMachineLimit.Text = "1"
                TextBoxUserInformationActivate.Text = "-"
                _tabPageManager.ChangeTabPageVisible(1, False)
                ToolStripMenuItemInport.Enabled = False
                ToolStripMenuItemExport.Enabled = False
                TextBoxUserInformationLicense.Text = "Free Version"
            End If

        Else
            UICrawlerClientLoginForm.Show()
        End If

    End Sub

    Private Sub TimerLogin_Tick(sender As Object, e As EventArgs) Handles TimerLogin.Tick

        ' Stopping on the first tick makes this a one-shot timer, so the login form is focused
        ' once each time the timer is started.
        TimerLogin.Stop()
        UICrawlerClientLoginForm.Focus()

    End Sub

    Private Sub FormUICrawlerClient_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Writing "Logoff" makes the next load skip the session restore, and the deletions remove
        ' the saved license, host, server, user and password values.
        UICrawlerCommon.Reg_Write("Software\UIC\Info", "0", "Logoff")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "1")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "2")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "3")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "4")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "5")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "6")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "7")
        UICrawlerCommon.Reg_Delete("Software\UIC\Info", "8")

        Select Case PSQL IsNot Nothing
            Case True
        End Select

    End Sub

    ''' <summary>
    ''' Treats 1141 x 863 as the minimum layout: above it, sizes follow the form; at or below it,
    ''' children are sized as if the form were exactly that size. For example, a width of 1300 gives
    ''' TreeViews of 829 and group boxes at x = 857, while a width of 1000 gives 670 and x = 698.
    ''' Panel1 follows the real width and height in both branches.
    ''' </summary>
    Private Sub FormUICrawlerClient_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        Dim _Height As Integer = 863
        Dim _Width As Integer = 1141
        Dim _Border As Integer = 7
        Dim _ButtonH As Integer = 50

        If Me.Width > _Width Then

            Panel1.Width = Me.Width - _Border
            TreeViewSingleView.Width = Me.Width - 471
            GroupBoxSingleView.Location = New Point(Me.Width - 443, 8)
            TreeViewCombinationView.Width = Me.Width - 471
            GroupBoxCombinationView.Location = New Point(Me.Width - 443, 8)
            TabControlUICrawler.Width = Me.Width - _Border
            DataGridViewExecute.Width = Me.Width - 65
            DataGridViewFileUpload.Width = Me.Width - 65
        Else
            Panel1.Width = Me.Width - _Border
            TreeViewSingleView.Width = _Width - 471
            GroupBoxSingleView.Location = New Point(_Width - 443, 8)
            TreeViewCombinationView.Width = _Width - 471
            GroupBoxCombinationView.Location = New Point(_Width - 443, 8)
            TabControlUICrawler.Width = _Width - _Border

            DataGridViewExecute.Width = _Width - 65
            DataGridViewFileUpload.Width = _Width - 65

        End If

        ' With a height of 1000, DataGridViewExecute is 325 high and both group boxes sit at y =
        ' 351; at 800, the clamped values are 188 and y = 214. The file-upload grid is always 18
        ' pixels shorter than the execute grid.
        If Me.Height > _Height Then
            Panel1.Height = Me.Height - _ButtonH
            TreeViewSingleView.Height = Me.Height - 173
            TreeViewCombinationView.Height = Me.Height - 173
            TabControlUICrawler.Height = Me.Height - _ButtonH

            DataGridViewExecute.Height = Me.Height - 675
            GroupBoxExecuteAll.Location = New Point(16, Me.Height - 649)
            DataGridViewFileUpload.Height = Me.Height - 693
            GroupBoxFileUpload.Location = New Point(16, Me.Height - 649)
        Else
            Panel1.Height = Me.Height - _ButtonH
            TreeViewSingleView.Height = _Height - 173
            TreeViewCombinationView.Height = _Height - 173
            TabControlUICrawler.Height = _Height - _ButtonH

            DataGridViewExecute.Height = _Height - 675
            GroupBoxExecuteAll.Location = New Point(16, _Height - 649)
            DataGridViewFileUpload.Height = _Height - 693
            GroupBoxFileUpload.Location = New Point(16, _Height - 649)
        End If

    End Sub
    Private Sub FormUICrawlerClient_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Select Case WindowState
            ' A minimized window is hidden rather than left minimized.
            Case FormWindowState.Minimized : Me.Hide()
        End Select

    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click

        ' Starts another client instance from the working directory; Wait = False returns at once,
        ' so this window stays responsive.
        Shell(".\UICrawlerClient.exe", AppWinStyle.NormalFocus, False)

    End Sub

    Private Sub ReloadTreeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReloadTreeToolStripMenuItem.Click

        ' Like the other Edit and View handlers below, this routes by the selected tab's name, and
        ' does nothing when any other tab is selected.
        Select Case TabControlUICrawler.SelectedTab.Name
            Case TabPageSingleView.Name : ReloadTree()
            Case TabPageCombinationView.Name : Combination_ReloadTree()
        End Select

    End Sub

    Private Sub ToolStripMenuItemInport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemInport.Click

        OpenFileDialogInport.ShowDialog()

    End Sub

    ''' <summary>
    ''' FileOk fires only after the user confirms a file. The first line must be
    ''' "##STARTEXPORTEDDATA##"; otherwise nothing is imported, but the reader is still closed and
    ''' the list still refreshed.
    ''' </summary>
    Private Sub OpenFileDialogInport_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogInport.FileOk

        Dim fd As String, fd2 As String, buffer As String, temptext As String, execsql As String, tempdata As String
        Dim tablename As String = ""
        Dim numtext As String = Nothing
        ' mainid and realid are declared String, so the numeric assignments and the arithmetic on
        ' them rely on implicit conversion.
        Dim mainid As String, primary As Integer, realid As String, realprvid As Integer, realrootid As Integer
        Dim stream As StreamReader

        mainid = 1 : realid = 1
        fd = OpenFileDialogInport.FileName
        stream = New StreamReader(fd)
        buffer = stream.ReadLine

        If buffer = "##STARTEXPORTEDDATA##" Then


            ' The highest existing mainid plus one becomes the next id, and primary keeps the
            ' current maximum (0 for an empty table). Primary is the offset used to rebase
            ' imported rootid and prvid references. For example, with a highest id of 41, mainid
            ' is 42, primary is 41, and an imported rootid of 3 becomes 44.
            execsql = "select * from maindb order by mainid desc;"
            If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, execsql) Then
                UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)
                UICrawlerCommon.PSQLResult.Read()
                tempdata = Int(UICrawlerCommon.PSQLResult.Item("mainid"))
                mainid = tempdata + 1
            Else
                mainid = 1
            End If
            primary = mainid - 1

            While stream.Peek >= 0

                buffer = stream.ReadLine

                Select Case buffer

                    Case "##STARTMAINDBRECORD##"

                        ' Each record takes the next free id again, inserts a maindb row with
                        ' default values, then creates that record's own table. For example, id 42
                        ' gives PRE_AppTableName & "42". tablename stays set for the user columns
                        ' that follow.
                        execsql = "select * from maindb order by mainid desc;"
                        If UICrawlerCommon.PSQLExistRecord(Logininfo, Logininfo.UserId, execsql) Then
                            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)
                            UICrawlerCommon.PSQLResult.Read()
                            tempdata = Int(UICrawlerCommon.PSQLResult.Item("mainid"))
                            mainid = tempdata + 1
                        Else
                            mainid = 1
                        End If

                        tablename = PRE_AppTableName & Trim(Str(mainid))
                        execsql = "insert into maindb values(" & Trim(Str(mainid)) & _
                                  ", 0, 0, '', 'Inported', '', '', 0, 'ftp', '', 1, 1, 1, 1, 0, 0, " & _
                                  "'111111111100000', '111111100100000', '101100110000000', " & _
                                  "'111000000000000', " & _
                                  "NOW(), NOW(), 0, 0, 0, 0, 0);"

                        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)

                        execsql = "create table " & tablename & "(" & _
                                "id int primary key, " & _
                                "mainid int, " & _
                                "life int, " & _
                                "kindsid int, " & _
                                "kinds varchar(10), " & _
                                "uinum int, " & _
                                "uitext text, " & _
                                "checkstatus int, " & _
                                "prvid int, " & _
                                "accessdate timestamp, createdate  timestamp, " & _
                                "statusid int, " & _
                                "md5 text, " & _
                                "jpgdata text, " & _
                                "clickbmpdata text, " & _
                                "realtime int, " & _
                                "tempflag2 int, " & _
                                "tempflag3 int, " & _
                                "tempflag4 int, " & _
                                "tempflag5 int" & _
                                ");"
                        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)


                    Case "##ENDMAINDBRECORD##"
                    Case "##STARTMAINDBCOLUMN##"

                        ' A column block is the column name, then one or more value lines up to
                        ' the end marker, joined with Environment.NewLine. The loop also stops at
                        ' end of file.
                        fd = stream.ReadLine

                        temptext = stream.ReadLine
                        fd2 = stream.ReadLine
                        While fd2 <> "##ENDMAINDBCOLUMN##" And stream.Peek >= 0
                            temptext = temptext + Environment.NewLine + fd2
                            fd2 = stream.ReadLine
                        End While
                        execsql = ""
                        Select Case fd
                            ' mainid is skipped so the row keeps its newly assigned id; rootid and
                            ' prvid are shifted by primary only when positive, so 0 stays 0.
                            Case "mainid"
                            Case "rootid" : realrootid = Int(temptext) : If realrootid > 0 Then realrootid = realrootid + primary
                                execsql = "update maindb set " & fd & " = " & Trim(Str(realrootid)) & " where mainid = " & mainid & ";"
                            Case "prvid" : realprvid = Int(temptext) : If realprvid > 0 Then realprvid = realprvid + primary
                                execsql = "update maindb set " & fd & " = " & Trim(Str(realprvid)) & " where mainid = " & mainid & ";"
                            Case "statusid", "waitexecute", "waitclick", "lifelimit", "roopnumber", "roopcount", "hide", "realtime", _
                                 "tempflag2", "tempflag3", "tempflag4", "tempflag5"
                                ' A numeric column is updated only when its text parses as a
                                ' number, so a malformed value sets no value.
                                If TryFormatSqlNumber(temptext, numtext) Then execsql = "update maindb set " & fd & " = " & numtext & " where mainid = " & mainid & ";"
                            Case "mainappname", "memo", "machinename", "username", "ftporlocal", "mainapppath", "enableui", "clickui", "duplicateui", "othersettings", "accessdate", "createdate"
                                ' Text columns are trimmed here, unlike user-table text, which
                                ' keeps its surrounding whitespace.
                                temptext = Trim(temptext)
                                execsql = "update maindb set " & fd & " = " & SqlTextLiteral(temptext) & " where mainid = " & mainid & ";"
                            Case Else
                        End Select
                        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)

                    Case "##ENDMAINDBCOLUMN##"
                    Case "##STARTUSERDBRECORD##"
                    Case "##ENDUSERDBRECORD##"
                    Case "##STARTUSERDBCOLUMN##"

                        ' The first value line is read before the continuation loop, so for an
                        ' "id" column the placeholder insert uses only that first line.
                        fd = stream.ReadLine
                        temptext = stream.ReadLine

                        ' The "id" column inserts a placeholder row, so the later updates matched
                        ' on "where id = realid" have a row to change. This means a record's id
                        ' column must come before its other columns in the file.
                        If fd = "id" Then
                            realid = Int(temptext)
                            execsql = "insert into " & tablename & " values(" & Trim(Str(realid)) & ", " & Trim(Str(mainid)) & ", 0, 99, 'NAME', 1, '', 0, 0, NOW(), NOW(), 1, '', '', '', 0, 0, 0, 0, 0);"
                            UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)
                        End If

                        fd2 = stream.ReadLine
                        While fd2 <> "##ENDUSERDBCOLUMN##" And stream.Peek >= 0
                            temptext = temptext + Environment.NewLine + fd2
                            fd2 = stream.ReadLine
                        End While
                        execsql = ""
                        Select Case fd
                            Case "id", "mainid", "life", "kindsid", "uinum", "checkstatus", "prvid", "statusid", "realtime", "tempflag2", "tempflag3", "tempflag4", "tempflag5"
                                If TryFormatSqlNumber(temptext, numtext) Then execsql = "update " & tablename & " set " & fd & " = " & numtext & " where id = " & Trim(Str(realid)) & ";"
                            Case "kinds", "uitext", "accessdate", "createdate", "md5", "jpgdata", "clickbmpdata"
                                execsql = "update " & tablename & " set " & fd & " = " & SqlTextLiteral(temptext) & " where id = " & Trim(Str(realid)) & ";"
                            Case Else
                        End Select

                        UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, execsql)

                    Case "##ENDUSERDBCOLUMN##"
                    ' The end marker stops reading, and any later lines are ignored.
                    Case "##ENDEXPORTEDDATA##" : Exit While
                End Select


            End While
        End If

        stream.Close()
        ' Refreshes the list so imported records appear without a manual reload.
        ExecuteDBList()

    End Sub

    Private Sub ToolStripMenuItemExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExport.Click

        SaveFileDialogExport.ShowDialog()

    End Sub

    Private Sub PrintSettingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintSettingToolStripMenuItem.Click

        Dim pd As System.Drawing.Printing.PrintDocument
        Dim printSetup As PageSetupDialog
        PrintingForm = Me

        pd = New System.Drawing.Printing.PrintDocument
        ' Each page is drawn by UICrawlerCommon.pd_PrintPage; PrintingForm is set to this form
        ' just before.
        AddHandler pd.PrintPage, AddressOf UICrawlerCommon.pd_PrintPage

        printSetup = New PageSetupDialog
        printSetup.Document = pd
        ' Printing starts only when the page setup dialog returns OK; because Document is set, the
        ' chosen settings are applied to pd before Print.
        If printSetup.ShowDialog = Windows.Forms.DialogResult.OK Then
            pd.Print()
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click

        Select Case TabControlUICrawler.SelectedTab.Name

            Case TabPageSingleView.Name
            Case TabPageCombinationView.Name

        End Select

    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click

        Select Case TabControlUICrawler.SelectedTab.Name

            Case TabPageSingleView.Name
                StripSingleViewCopy_Click()
            Case TabPageCombinationView.Name
                StripCombinationViewCopy()

        End Select

    End Sub

    Private Sub PasteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem1.Click

        Select Case TabControlUICrawler.SelectedTab.Name

            Case TabPageSingleView.Name
            Case TabPageCombinationView.Name
                StripCombinationViewPaste()

        End Select

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click

        Select Case TabControlUICrawler.SelectedTab.Name

            Case TabPageSingleView.Name : ButtonDeleteNode()
            Case TabPageCombinationView.Name : Combination_DeleteNode_Click()

        End Select

    End Sub

    Private Sub FindToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindToolStripMenuItem.Click
    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReplaceToolStripMenuItem.Click
    End Sub

    Private Sub ExpandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandToolStripMenuItem.Click

        Select Case TabControlUICrawler.SelectedTab.Name

            Case TabPageSingleView.Name : Expand_Click()
            Case TabPageCombinationView.Name : Combination_Expand_Click()

        End Select

    End Sub

    Private Sub ExpandAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandAllToolStripMenuItem.Click

        Select Case TabControlUICrawler.SelectedTab.Name

            Case TabPageSingleView.Name : ExpandAll_Click()
            Case TabPageCombinationView.Name : Combination_ExpandAll_Click()

        End Select

    End Sub

    ''' <summary>
    ''' Trims the text and parses it as a Decimal with invariant culture and NumberStyles.Float,
    ''' which allows a sign, a decimal point and an exponent but no thousands separators. It returns
    ''' the invariant string of the parsed value, so only digits, a sign and a point reach the SQL.
    ''' For example, " 1.5e2 " gives "150"; "abc", "1,000" and Nothing return False with literal set
    ''' to Nothing.
    ''' </summary>
    Private Shared Function TryFormatSqlNumber(text As String, ByRef literal As String) As Boolean

        Dim value As Decimal
        literal = Nothing
        If text Is Nothing OrElse Not Decimal.TryParse(text.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, value) Then Return False
        literal = value.ToString(CultureInfo.InvariantCulture)
        Return True

    End Function

    ''' <summary>
    ''' Builds a PostgreSQL escape-string literal: backslashes are doubled because E'' strings treat
    ''' them as escapes, and single quotes are doubled. For example, it's gives E'it''s', and C:\a
    ''' gives E'C:\\a'.
    ''' </summary>
    Private Shared Function SqlTextLiteral(text As String) As String

        Return "E'" & text.Replace("\", "\\").Replace("'", "''") & "'"

    End Function

End Class
