Imports Npgsql
Imports NpgsqlTypes
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Management

''' <summary>
''' Runs as a tray-resident crawler agent that repeatedly drives an external UI runner over
''' registered applications and records every screen element it finds in PostgreSQL. At load,
''' Reload_Agent fills the login form and LoginInfo from saved registry values. OK_Click validates
''' the form, prepares the shared folder, FTP user and share, and saves the settings; it then either
''' opens the user form or starts Timer1. On each tick, Main2 registers this machine and MainLoop
''' registers files from the task folder and picks one pending maindb row, which MainLoop2 crawls.
''' MainLoop2 exchanges steps.uir and uiresult.txt with the runner, using ui_run2 and goto_id1 to
''' choose and replay a path and ui_collect2 to store results in a per-application table named "u"
''' plus the mainid. All of these methods share their state through form fields such as appnameid,
''' user_name_current, the flag arrays, WriteData_temp and steplimit_temp.
''' </summary>
Public Class UICrawlerAgent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Reload_Agent: True only when the stored license value is exactly "Free".
    ''' </summary>
    Public Freemode As Boolean = True
    Public Start_Agent As Boolean
    ''' <summary>
    ''' When True, MainLoop2 starts a script interpreter instead of UIRunner.exe and counts that
    ''' launch in steplimit_temp; Load and Main2 both reset it to False.
    ''' </summary>
    Public testmode As Boolean = False
    ''' <summary>
    ''' Written as the last header line of steps.uir; MainLoop sets it to 1 when the selected maindb
    ''' row has ftporlocal "web", and to 0 otherwise.
    ''' </summary>
    Public webmode As Integer

    Public UICLicense As String
    Public apppath As String
    Public appname As String
    Public appnameid As String
    Public MachineName As String
    Public mainid As String
    Public taskpath As String
    Public MainStatus As Integer
    Public user_name_current As String
    Public maindb_realtime As Integer
    Public bmpdir
    ''' <summary>
    ''' MainLoop2 keeps the crawl cursor in these Variant fields: g_newid receives the id that
    ''' ui_run2 picked, and g_prvid and g_life are reset to 1 and 0. MainLoop copies the row's life
    ''' limit into lifelimit, and ui_collect2 compares each new row's depth against it.
    ''' </summary>
    Public g_appid,
    g_prvid,
    g_newid,
    g_life,
    lifelimit
    Public appUIid As Integer
    Public baseWinid(0)
    Public baseWinid_num
    Public appWinid
    Public appWinid_num

    Public maindb_enableui As String
    Public maindb_othersettings As String
    ''' <summary>
    ''' Slots 1 to 15 take the digits of the matching 15-character maindb string, in the order
    ''' MainLoop parses them, so slot n holds character n. This class never writes slot 0, so it
    ''' stays 0. As a result, kind 0 (window) rows always take the enableui = 0 branch when rows are
    ''' inserted.
    ''' </summary>
    Public enableui(15) As Integer
    Public clickui(15) As Integer
    Public duplicateui(15) As Integer
    Public othersettings(15) As Integer
    Public appUIdata(0)
    Public appUIkinds(0)
    Public taskzip_name(0, 2)
    Public taskzip_num
    Public taskall_name(0)
    Public taskall_num
    Public taskapp_name(0)
    Public taskapp_num

    ''' <summary>
    ''' Each column is one step block of eight lines in rows 1 to 8, and row 0 is not used. The
    ''' layout puts the growing count last because ReDim Preserve can only resize the last
    ''' dimension.
    ''' </summary>
    Public WriteData_temp(8, 0) As String
    Public WriteData_num_temp As Integer

    ''' <summary>
    ''' These relative names also appear in the runner's argument string "steps.uir uiresult.txt
    ''' temp.bmp temp.jpg", so both sides resolve them against the same working folder.
    ''' </summary>
    Public UIFileName As String = "steps.uir"
    Public UIResultName As String = "uiresult.txt"
    Public UIFileName_full As String
    Public UIFileNameResult_full As String

    Public execute_appname As String
    Public sleep_time_execute As String
    Public sleep_time_click As String

    Public UserMemo
    'Uiresult Database
    Public userdatabase_flag

    Public CurrentNode As TreeNode
    Public FirstDelete_Flag As Boolean = True
    Public Reloading As Boolean = False
    Public SingleViewMainID As String = "0"
    Public CombinationViewMainID As String = "0"
    ''' <summary>
    ''' LoginInfo carries the connection used for every per-user query. Both OK_Click and
    ''' Reload_Agent assign LoginInfo_LS from it, and MainLoop uses LoginInfo_LS to write the
    ''' remaining step count back to userinfo.
    ''' </summary>
    Public LoginInfo As LoginInfost = New LoginInfost
    Public LoginInfo_LS As LoginInfost = New LoginInfost
    Public DataStoreServer As String = "0"
    Public PRE_AppTableName As String = "u"
    Public DBName_uitest As String = ""

    ''' <summary>
    ''' Key passed to EncryptString when OK_Click stores the password as registry value 7, and to
    ''' DecryptString when Reload_Agent reads it back; changing it makes saved passwords unreadable.
    ''' </summary>
    Public public_key As String = "YOUR_ENCRYPTION_KEY"
    Public AppTableName As String
    Public AllMainAppKey As Hashtable = New Hashtable
    Public CombinationViewMainAppKey As Hashtable = New Hashtable
    Public DraggingNode As TreeNode
    Public DraggingNodeid As String
    Public TabPageExecute_flag As Boolean = False

    Public taskpath_root As String
    Public AgentPath As String

    ''' <summary>
    ''' Remaining step budget. After each application run MainLoop subtracts steplimit_temp from it,
    ''' but only while it is zero or more. For example, 10 with 3 steps used becomes 7, 10 with 12
    ''' used becomes 0, and a negative value is left as it is.
    ''' </summary>
    Public steplimit As Integer
    Public steplimit_temp As Integer
    Public PostgreSQLServerBin_Path As String
    Public SFTPServerBin_Path As String
    Public DataStoreServerAddUser As String
    ''' <summary>
    ''' Folder of the running executable, used as the icon source for the desktop shortcuts.
    ''' </summary>
    Public UICrawlerAgentPath As String = System.AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Closes the shared PostgreSQL connection held in UICrawlerCommon, if one was opened, when the
    ''' form goes away.
    ''' </summary>
    Private Sub UICrawlerAgent_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If UICrawlerCommon.PSQL IsNot Nothing Then
            UICrawlerCommon.PSQL.Close()
        End If

    End Sub

    ''' <summary>
    ''' Startup order matters: the form is hidden first and the environment is probed, and then
    ''' Reload_Agent loads the saved settings and shows the form again so the user can confirm them
    ''' with OK.
    ''' </summary>
    Private Sub OreUILoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Start_Agent = True

        ' File.Delete does not throw when the file is missing, so each start begins a fresh log
        ' before the first AddErrorLog entry.
        System.IO.File.Delete(".\UICAgentLog.txt")

        UICrawlerCommon.AddErrorLog("Start UICrawlerAgent")

        Me.Hide()

        AgentPath = System.AppDomain.CurrentDomain.BaseDirectory

        testmode = False

        webmode = 0

        appWinid = 0

        UserMemo = ""

        If (testmode = 1) Then
            taskpath_root = ".\"
        End If

        Dim MachineNameCol As String = System.Net.Dns.GetHostName
        Dim MachineIPCol

        MachineName = MachineNameCol

        ' OS_type is True when one of these markers appears after the first character of the full
        ' OS name; a match at index 0 would not count because the test is > 0.
        Dim strOS = My.Computer.Info.OSFullName
        Dim OS_type = False
        If strOS.IndexOf("Vista") > 0 Then OS_type = True
        If strOS.IndexOf("2008") > 0 Then OS_type = True
        If strOS.IndexOf("Windows 7") > 0 Then OS_type = True

        ' On the OS types detected above, the second resolved address is used when more than one
        ' exists; otherwise the first address is used.
        If (OS_type) AndAlso System.Net.Dns.GetHostEntry(MachineNameCol).AddressList.Length > 1 Then
            MachineIPCol = System.Net.Dns.GetHostEntry(MachineNameCol).AddressList(1).ToString
        Else
            MachineIPCol = System.Net.Dns.GetHostEntry(MachineNameCol).AddressList(0).ToString
        End If

        ' Reads the FTP server's install folder from the registry. If the value is absent, the
        ' path falls back to the Program Files folder, with " (x86)" appended on the detected OS
        ' types, for example "C:\Program Files" becomes "C:\Program Files (x86)\...". "\bin" is
        ' then appended in either case, giving the folder that holds the command-line tools used
        ' by OK_Click.
        SFTPServerBin_Path = UICrawlerCommon.Reg_Read("SOFTWARE\SUZUKI SOFTWARE\S/FTP Server", "Path")

        If (SFTPServerBin_Path Is Nothing) Then
            If (OS_type) Then
                SFTPServerBin_Path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & " (x86)\Simple FTP Server"
            Else
                SFTPServerBin_Path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Simple FTP Server"
            End If
        End If
        SFTPServerBin_Path = SFTPServerBin_Path & "\bin"

        Reload_Agent()

    End Sub

    ''' <summary>
    ''' Suggests a default share folder on the Windows drive, taken from the first two characters of
    ''' windir: "D:\Windows" gives "D:\UICShare". If windir is shorter than two characters the
    ''' default "C:" is kept, and the network-share option is cleared.
    ''' </summary>
    Private Sub ComboBoxLoginLicense_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim SystemDrive_temp As String
        Dim SystemRoot_temp As String
        Dim SystemDrive As String
        Dim SystemRoot As String

        SystemRoot_temp = Environment.GetEnvironmentVariable("windir")
        SystemRoot = Environment.GetEnvironmentVariable("SystemRoot")
        SystemDrive_temp = Environment.GetEnvironmentVariable("SystemDrive")

        SystemDrive = "C:"

        If SystemRoot_temp.Length >= 2 Then
            SystemDrive = SystemRoot_temp.Substring(0, 2)
        End If

        TextBoxUICSharePath.Text = SystemDrive & "\UICShare"
        CheckBoxButtonAddFTPNetShare.Checked = False

    End Sub

    ''' <summary>
    ''' Lets the user pick the shared folder, starting at C:\. The text box changes only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub ButtonButtonAddFTPFileDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonButtonAddFTPFileDialog.Click

        FolderBrowserDialogFTPPath.Description = "Local FTP Path"
        FolderBrowserDialogFTPPath.RootFolder = Environment.SpecialFolder.Desktop
        FolderBrowserDialogFTPPath.SelectedPath = "C:\"
        FolderBrowserDialogFTPPath.ShowNewFolderButton = True

        If FolderBrowserDialogFTPPath.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBoxUICSharePath.Text = FolderBrowserDialogFTPPath.SelectedPath
        End If

        FolderBrowserDialogFTPPath.Dispose()

    End Sub

    ''' <summary>
    ''' Add-users mode connects as the database superuser, so the user name is forced to "postgres"
    ''' and locked. Setting DataStoreServerAddUser to 1 is what makes OK_Click require an existing
    ''' PostgreSQL bin folder.
    ''' </summary>
    Private Sub RadioButtonAddUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonAddUsers.CheckedChanged

        If RadioButtonAddUsers.Checked = True Then
            TextBoxUsername.Text = "postgres"
            TextBoxUsername.Enabled = False
            DataStoreServerAddUser = 1
            GroupBoxPostgreSQLSetting.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Connect mode lets the user type their own account; the PostgreSQL path group is disabled
    ''' because OK_Click only checks that path when DataStoreServerAddUser is 1.
    ''' </summary>
    Private Sub RadioButtonConnecttoServer_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonConnecttoServer.CheckedChanged

        If RadioButtonConnecttoServer.Checked = True Then
            DataStoreServerAddUser = 0
            TextBoxUsername.Enabled = True
            GroupBoxPostgreSQLSetting.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the login form: it validates the inputs, creates the user's task folder, configures
    ''' the FTP user and network share, writes the desktop shortcut, saves the settings to the
    ''' registry, and then either opens user management or starts crawling. Any exception only logs
    ''' the method name, so steps already done, such as the folder or the FTP user, stay in place.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Try
            Dim MachineName_temp As String
            Dim wsh
            Dim sqlstr_temp As String
            Dim dt_temp As Date
            Dim year_temp As Integer
            Dim month_temp As Integer
            Dim day_temp As Integer
            Dim currenttime As TimeSpan
            Dim currenttime_str As String
            Dim AllParameter_OK_flag As Boolean
            Dim networkadapter As System.Management.ManagementObject
            Dim macaddress As String
            Dim ipaddresses() As String
            Dim ipsubnets() As String
            Dim ipAddress_temp As String
            Dim ipSubet_temp As String
            Dim adduser As String
            Dim servername As String
            Dim serverport As String
            Dim postgrepath As String
            Dim username As String
            Dim password_lw As String
            Dim sftpbin_prefix As String
            Dim password_temp_e As String
            Dim dos_command_str As String
            Dim addusershortcut
            Dim DeskTopPath As String
            Dim uicshare_path As String
            Dim uicshare_path_issharedtemp As String

            MachineName_temp = ""
            wsh = CreateObject("WScript.Shell")
            dt_temp = Date.Now
            year_temp = dt_temp.Year
            month_temp = dt_temp.Month
            day_temp = dt_temp.Day
            currenttime = dt_temp.TimeOfDay

            ' Every field is checked without stopping at the first failure, so each missing value
            ' is highlighted in one pass, and fields that are now valid are reset to the window
            ' colour.
            AllParameter_OK_flag = True

            'If a parameter is missing, mark its box in pink; otherwise reset it to white

            If (Trim(TextBoxDataStoreServerName.Text) = "") Then
                TextBoxDataStoreServerName.BackColor = Color.LightPink
                AllParameter_OK_flag = False
            Else
                TextBoxDataStoreServerName.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If
            If (Trim(TextBoxDataStoreServerPortNumber.Text) = "") Then
                TextBoxDataStoreServerPortNumber.BackColor = Color.LightPink
                AllParameter_OK_flag = False
            Else
                TextBoxDataStoreServerPortNumber.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If
            If (Trim(TextBoxUsername.Text) = "") Then
                TextBoxUsername.BackColor = Color.LightPink
                AllParameter_OK_flag = False
            Else
                TextBoxUsername.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If
            If (Trim(TextBoxPassword.Text) = "") Then
                TextBoxPassword.BackColor = Color.LightPink
                AllParameter_OK_flag = False
            Else
                TextBoxPassword.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If
            ' The PostgreSQL bin folder is required, and must exist on disk, only in add-users
            ' mode; in connect mode the box is always reset to white.
            If (Trim(TextBoxPostgrePath.Text) = "" Or System.IO.Directory.Exists(Trim(TextBoxPostgrePath.Text)) = False) And DataStoreServerAddUser = 1 Then
                TextBoxPostgrePath.BackColor = Color.LightPink
                AllParameter_OK_flag = False
            Else
                TextBoxPostgrePath.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If
            If (Trim(TextBoxUICSharePath.Text) = "") Then
                TextBoxUICSharePath.BackColor = Color.LightPink
                AllParameter_OK_flag = False
            Else
                TextBoxUICSharePath.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            End If

            If (AllParameter_OK_flag = True) Then

                currenttime_str = currenttime.ToString

                'MACadr Get
                Dim WinmgtsClass As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                Dim WinmgtsCol As ManagementObjectCollection = WinmgtsClass.Get

                networkadapter = CType(WinmgtsCol.Cast(Of Object)().ElementAtOrDefault(0), ManagementObject)
                macaddress = networkadapter.Item("MacAddress").ToString

                ' The IP, subnet and DNS host name are read only from an IP-enabled adapter; each
                ' of the first two is taken as the first entry of its array.
                If CBool(networkadapter.Item("IPEnabled")) Then

                    ipaddresses = CType(networkadapter.Item("IPAddress"), String())
                    ipsubnets = CType(networkadapter.Item("IPSubnet"), String())
                    MachineName_temp = networkadapter.Item("DNSHostName").ToString
                    ipAddress_temp = ipaddresses(0)
                    ipSubet_temp = ipsubnets(0)

                End If
                WinmgtsCol.Dispose()
                WinmgtsClass.Dispose()

                If (RadioButtonAddUsers.Checked = True) Then
                    adduser = "1"
                Else
                    adduser = "0"
                End If
                servername = TextBoxDataStoreServerName.Text
                serverport = TextBoxDataStoreServerPortNumber.Text
                username = TextBoxUsername.Text
                ' The user name is lower-cased before it is used in the task path, the FTP
                ' account, the registry and the userinfo lookup, so all of them use the same
                ' spelling.
                username = username.ToLower
                password_lw = TextBoxPassword.Text
                postgrepath = TextBoxPostgrePath.Text
                uicshare_path = TextBoxUICSharePath.Text
                If (CheckBoxButtonAddFTPNetShare.Checked = True) Then
                    uicshare_path_issharedtemp = "1"
                Else
                    uicshare_path_issharedtemp = "0"
                End If

                LoginInfo.ServerAddress = servername
                LoginInfo.ServerPort = serverport
                LoginInfo.UserId = username
                LoginInfo.UserLawPassword = password_lw

                ' UserPassword receives the same plain password as UserLawPassword.
                LoginInfo.UserPassword = LoginInfo.UserLawPassword
                LoginInfo_LS = LoginInfo
                UICrawlerCommon.PostgreSQLPath_root = postgrepath
                DataStoreServerAddUser = adduser

                uicshare_path = TextBoxUICSharePath.Text
                taskpath_root = uicshare_path

                taskpath = taskpath_root & "\" & LoginInfo.UserId & "\" & MachineName

                System.IO.Directory.CreateDirectory(taskpath)

                REM ==============================================
                REM Simple FTP Server User Add (userName is 'username')
                REM -u Set 'username'
                REM ==============================================

                sftpbin_prefix = """" & SFTPServerBin_Path & "\"

                dos_command_str = sftpbin_prefix & "ftcadd.exe" & """" & " -u " & LoginInfo.UserId & " -p " & LoginInfo.UserLawPassword & " -d " & """" & taskpath_root & """"

                UICrawlerCommon.Doscmd_execute(dos_command_str)

                REM ==============================================
                REM Simple FTP Server Modify user settings
                REM -u Set 'username'
                REM ==============================================
                dos_command_str = sftpbin_prefix & "ftcmod.exe" & """" & " -u " & LoginInfo.UserId & " -p " & LoginInfo.UserLawPassword & " -d " & """" & taskpath_root & """"

                UICrawlerCommon.Doscmd_execute(dos_command_str)

                ' Ties the Windows share named uicshare to the checkbox: it is created on the
                ' share root when checked and deleted when unchecked.
                If Me.CheckBoxButtonAddFTPNetShare.Checked = True Then
                    dos_command_str = "net share uicshare=""" & taskpath_root & """"
                    UICrawlerCommon.Doscmd_execute(dos_command_str)
                Else
                    dos_command_str = "net share uicshare /delete"
                    UICrawlerCommon.Doscmd_execute(dos_command_str)
                End If

                DeskTopPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                ' Writes a desktop shortcut through WScript.Shell that points at this user's task
                ' folder and uses the agent executable as its icon.
                addusershortcut = wsh.CreateShortcut(DeskTopPath & "\UICrawler Shared Folder.lnk")

                With addusershortcut
                    'ショートカットのフルパス
                    .targetpath = taskpath
                    '説明
                    .description = "Shortcut to UICrawler Shared Folder"
                    'アイコンファイル
                    .iconlocation = UICrawlerAgentPath & "\UICrawlerAgent.exe"
                    '作業ディレクトリ
                    .workingdirectory = DeskTopPath
                    .save()
                End With

                ' Registry value 0 holds the marker "Save" that Reload_Agent checks before reading
                ' the rest. Values 4 to 9, 11 and 12 hold the settings in the order Reload_Agent
                ' reads them, with the password stored encrypted. Values 1 to 3 are read there but
                ' are not written here.
                password_temp_e = UICrawlerCommon.EncryptString(LoginInfo.UserLawPassword, public_key)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "0", "Save")
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "4", servername)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "5", serverport)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "6", username)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "7", password_temp_e)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "8", uicshare_path)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "9", uicshare_path_issharedtemp)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "11", postgrepath)
                UICrawlerCommon.Reg_Write("Software\UICA\Save", "12", adduser)

                ' adduser holds the string "1" or "0", and VB converts it for this numeric
                ' comparison. In add-users mode the code connects as postgres with the entered
                ' password, and only on success does it open the user management form.
                If (adduser = 1) Then
                    UICrawlerCommon.LoginInfo_PSQLROOT.ServerAddress = servername
                    UICrawlerCommon.LoginInfo_PSQLROOT.ServerPort = serverport
                    UICrawlerCommon.LoginInfo_PSQLROOT.UserId = "postgres"
                    UICrawlerCommon.LoginInfo_PSQLROOT.UserLawPassword = password_lw
                    UICrawlerCommon.LoginInfo_PSQLROOT.UserPassword = password_lw
                    If (UICrawlerCommon.PSQLConnect(UICrawlerCommon.LoginInfo_PSQLROOT, UICrawlerCommon.LoginInfo_PSQLROOT.UserId)) Then

                        Dim pgpassfile As System.IO.StreamWriter
                        Dim pgpassfilepath As String
                        Dim appdata_path As String
                        Dim line As String

                        ' Writes the standard PostgreSQL password file in the roaming profile as
                        ' host:port:*:postgres:password. This lets PostgreSQL client tools
                        ' authenticate to any database on that server, for example
                        ' "localhost:5432:*:postgres:secret". The file is overwritten on each save
                        ' and written with code page 932.
                        appdata_path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\postgresql"
                        pgpassfilepath = appdata_path & "\pgpass.conf"

                        System.IO.Directory.CreateDirectory(appdata_path)

                        pgpassfile = New System.IO.StreamWriter(pgpassfilepath, False, System.Text.Encoding.GetEncoding(932))

                        line = servername & ":" & serverport & ":*:" & UICrawlerCommon.LoginInfo_PSQLROOT.UserId & ":" & UICrawlerCommon.LoginInfo_PSQLROOT.UserPassword

                        pgpassfile.WriteLine(line)
                        pgpassfile.Close()

                        ' The crawl timer is stopped while the user management form is open, so no
                        ' tick runs against a half-configured server.
                        Timer1.Stop()
                        UICrawlerAgentUsers.Show()
                    Else
                        MessageBox.Show("Connection Failed.", "Account Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                Else
                    '<-- 5.Try Connect Databases
                    sqlstr_temp = "SELECT * FROM userinfo WHERE username = '" & Replace(LoginInfo.UserId, "'", "''") & "';"
                    If (UICrawlerCommon.PSQLExistRecord(LoginInfo, LoginInfo.UserId, sqlstr_temp)) Then
                        Timer1.Start()
                        Me.Hide()
                    Else
                        MessageBox.Show("Connection Failed.", "Account Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If

            End If

        Catch ex As Exception
            UICrawlerCommon.AddErrorLog("Sub OK_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Stopping Timer1 halts crawling until OK is pressed again; the form only hides.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click

        Timer1.Stop()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Minimizing sends the form to the tray; the notify icon menu brings it back through
    ''' ToolStripMenuItemLoginInfo_Click.
    ''' </summary>
    Private Sub UICrawlerAgent_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If (Me.WindowState = FormWindowState.Minimized) Then
            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Records this machine in providedmachine on every timer tick, but only when that table
    ''' exists. The numeric flag is 1 when the table is still empty and 0 otherwise, so only the
    ''' first machine recorded in an empty table gets 1.
    ''' </summary>
    Private Sub Main2()

        Dim MachineName_temp As String
        Dim MachineIP
        Dim sqlstr_temp As String = ""

        AgentPath = System.AppDomain.CurrentDomain.BaseDirectory

        testmode = False

        webmode = 0

        appUIid = 1
        appWinid = 0

        UserMemo = ""

        If (testmode = 1) Then
            taskpath_root = ".\"
        End If

        MachineName_temp = System.Net.Dns.GetHostName
        MachineName = MachineName_temp

        Dim strOS = My.Computer.Info.OSFullName
        Dim OS_type = False
        If strOS.IndexOf("Vista") > 0 Then OS_type = True
        If strOS.IndexOf("2008") > 0 Then OS_type = True
        If strOS.IndexOf("Windows 7") > 0 Then OS_type = True

        ' Unlike the Load handler, this branch reads the second address without first checking how
        ' many addresses there are.
        If (OS_type) Then
            MachineIP = System.Net.Dns.GetHostEntry(MachineName_temp).AddressList(1).ToString
        Else
            MachineIP = System.Net.Dns.GetHostEntry(MachineName_temp).AddressList(0).ToString
        End If

        sqlstr_temp = "select * from providedmachine;"
        If (UICrawlerCommon.PSQLExistTable(LoginInfo, LoginInfo.UserId, sqlstr_temp)) Then

            sqlstr_temp = "select * from providedmachine;"

            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, LoginInfo.UserId, sqlstr_temp)) Then
                sqlstr_temp = ""
                sqlstr_temp = sqlstr_temp + "insert into providedmachine values('" + MachineName + "', '" + Replace(LoginInfo.UserId, "'", "''") + "', 0, '" + MachineIP + "', '" + strOS + "', '', NOW(), NOW());"
            Else
                sqlstr_temp = ""
                sqlstr_temp = sqlstr_temp + "insert into providedmachine values('" + MachineName + "', '" + Replace(LoginInfo.UserId, "'", "''") + "', 1, '" + MachineIP + "', '" + strOS + "', '', NOW(), NOW());"
            End If
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, LoginInfo.UserId, sqlstr_temp)

        End If

    End Sub

    ''' <summary>
    ''' Runs in two passes over the user list, which holds only the logged-in account. The first
    ''' pass registers every file in the user's task folder as a new maindb application. The second
    ''' pass advances maindb statuses and crawls at most one application with statusid 1 per tick.
    ''' </summary>
    Private Sub MainLoop()

        Dim appid_temp As Integer
        Dim str_temp
        Dim prvid_temp As String
        Dim machinename_temp As String
        Dim username_temp As String
        Dim mainappname_temp As String
        Dim mainappmemo_temp As String
        Dim mainapppath_temp As String
        Dim mainid_temp As String

        Dim users As List(Of String) = New List(Of String)()
        Dim sqlstr_temp As String = ""
        Dim ipFilePath() As String
        Dim accessdate As String
        Dim createdate As String
        Dim username As String
        Dim statusid As Integer
        Dim ftporlocal As String
        Dim mainapppath As String
        Dim waitexecute As Integer
        Dim waitclick As Integer
        Dim lifelimit As Integer
        Dim enableui As String
        Dim clickui As String
        Dim duplicateui As String
        Dim othersettings As String
        Dim realtime As Integer
        Dim roopnumber As Integer
        Dim roopcount As Integer

        Dim newid_temp
        Dim mainid_temp_max

        users.Add(LoginInfo.UserId)

        For Each username In users

            user_name_current = username

            If (UICrawlerCommon.PSQLConnect(LoginInfo, user_name_current)) Then

                taskpath = taskpath_root & "\" & user_name_current & "\" & MachineName

                ' Rows are sorted by mainid descending, so the first row gives the current
                ' maximum. New ids start one above it, or at 1 for an empty table; for example, a
                ' maximum of 7 makes new files 8, 9 and so on.
                sqlstr_temp = "select * from maindb order by mainid desc;"
                If (UICrawlerCommon.PSQLExistTable(LoginInfo, user_name_current, sqlstr_temp)) Then

                    'Max mainid check
                    UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                    If (UICrawlerCommon.PSQLResult.Read()) Then
                        mainid_temp_max = Int(UICrawlerCommon.PSQLResult.Item("mainid"))
                        newid_temp = mainid_temp_max + 1
                    Else
                        newid_temp = 1
                    End If

                    ipFilePath = UICrawlerCommon.GetFiles_Directory(taskpath)

                    If Not (ipFilePath Is Nothing) Then
                        For Each Deletefilepath As String In ipFilePath
                            appname = Trim(Deletefilepath.Substring(taskpath.Length + 1))
                            apppath = Trim(Deletefilepath)
                            mainapppath_temp = apppath.Replace("'", "''")
                            mainapppath_temp = Trim(mainapppath_temp)
                            sqlstr_temp = "select * from maindb where mainappname = '" & Replace(appname, "'", "''") & "' and machinename = '" & MachineName & "';"
                            ' A file is inserted only when no maindb row has the same application
                            ' name on this machine, so rescanning the folder on every tick does
                            ' not duplicate entries.
                            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp) = False) Then

                                'SET TASK DB
                                sqlstr_temp = "insert into maindb values(" & Str(newid_temp) & ", 0, 0, '" & Replace(appname, "'", "''") & "', 'Auto Created', '" & MachineName & "', '" & user_name_current & "', 0, 'ftp', '" & mainapppath_temp & "', 1, 1, 1, 1, 0, 0, '111111111100000', '111111100100000', '101100110000000', '111000000000000', NOW(), NOW(), 0, 0, 0, 0, 0);"
                                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                                ' The id is advanced only after an insert, so several new files
                                ' found in one scan get consecutive, distinct ids.
                                newid_temp = newid_temp + 1

                            End If

                        Next
                    End If
                End If
            End If
        Next

        For Each username In users

            user_name_current = username

            'Prepare  Provider Apps
            sqlstr_temp = "select * from maindb;"
            If (UICrawlerCommon.PSQLExistTable(LoginInfo, user_name_current, sqlstr_temp)) Then

                'Stop All SecondProv
                sqlstr_temp = "select * from maindb where statusid = 5;"
                If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                    UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                    UICrawlerCommon.PSQLResult.Read()
                    mainid_temp = UICrawlerCommon.PSQLResult.Item("mainid")
                    mainid = mainid_temp
                    appnameid = "u" & mainid

                    sqlstr_temp = "drop table " & appnameid & ";"
                    UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                    sqlstr_temp = "update maindb set statusid = 0 where mainid = " & mainid_temp & ";"
                    UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                    MainStatus = 0
                    Exit Sub
                Else

                    'Prepare All Combi Apps
                    sqlstr_temp = "update maindb set statusid = 2 where statusid = 1 and ftporlocal = 'combi' and prvid = 0;"
                    UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                    sqlstr_temp = "select * from maindb where statusid = 2 and ftporlocal = 'combi' and prvid = 0;"
                    If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                        UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                        UICrawlerCommon.PSQLResult.Read()
                        mainid_temp = UICrawlerCommon.PSQLResult.Item("mainid")

                        sqlstr_temp = "select * from maindb where (statusid = 1 or statusid = 2) and rootid = " & mainid_temp & ";"
                        If Not (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then

                            'Prepare All Combi Apps
                            sqlstr_temp = "update maindb set statusid = 3 where mainid = " & mainid_temp & ";"
                            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                        End If

                    End If

                    'Prepare Provider Apps
                    sqlstr_temp = "select * from maindb where statusid = 1 and machinename = '" & MachineName & "' order by mainid;"
                    If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then

                        steplimit_temp = 0

                        UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                        UICrawlerCommon.PSQLResult.Read()
                        mainid_temp = UICrawlerCommon.PSQLResult.Item("mainid")
                        prvid_temp = UICrawlerCommon.PSQLResult.Item("prvid")
                        mainappname_temp = UICrawlerCommon.PSQLResult.Item("mainappname")
                        mainappmemo_temp = UICrawlerCommon.PSQLResult.Item("memo")
                        machinename_temp = UICrawlerCommon.PSQLResult.Item("machinename")
                        username_temp = UICrawlerCommon.PSQLResult.Item("username")
                        statusid = Int(UICrawlerCommon.PSQLResult.Item("statusid"))
                        ftporlocal = UICrawlerCommon.PSQLResult.Item("ftporlocal")
                        mainapppath_temp = UICrawlerCommon.PSQLResult.Item("mainapppath")
                        waitexecute = Int(UICrawlerCommon.PSQLResult.Item("waitexecute"))
                        waitclick = Int(UICrawlerCommon.PSQLResult.Item("waitclick"))
                        lifelimit = Int(UICrawlerCommon.PSQLResult.Item("lifelimit"))
                        roopnumber = Int(UICrawlerCommon.PSQLResult.Item("roopnumber"))
                        roopcount = Int(UICrawlerCommon.PSQLResult.Item("roopcount"))
                        enableui = UICrawlerCommon.PSQLResult.Item("enableui")
                        clickui = UICrawlerCommon.PSQLResult.Item("clickui")
                        duplicateui = UICrawlerCommon.PSQLResult.Item("duplicateui")
                        othersettings = UICrawlerCommon.PSQLResult.Item("othersettings")
                        accessdate = UICrawlerCommon.PSQLResult.Item("accessdate")
                        createdate = UICrawlerCommon.PSQLResult.Item("createdate")
                        realtime = Int(UICrawlerCommon.PSQLResult.Item("realtime"))

                        ' Copies the row into the form fields that MainLoop2, ui_run2 and
                        ' ui_collect2 read. user_name_current takes the row's owner, and this
                        ' changes which account later queries use.
                        mainid = mainid_temp
                        appnameid = "u" & mainid
                        user_name_current = username_temp
                        Me.lifelimit = lifelimit
                        sleep_time_execute = waitexecute
                        sleep_time_click = waitclick

                        maindb_enableui = enableui
                        maindb_othersettings = othersettings
                        If (ftporlocal = "web") Then
                            webmode = 1
                        Else
                            webmode = 0
                        End If
                        ' Character i of each 15-digit string fills slot i+1, so "101..." gives
                        ' enableui(1)=1, enableui(2)=0, enableui(3)=1. Strings shorter than 15
                        ' characters make Substring throw.
                        For str_temp = 0 To 14
                            Me.enableui(str_temp + 1) = Int(enableui.Substring(str_temp, 1))
                            Me.clickui(str_temp + 1) = Int(clickui.Substring(str_temp, 1))
                            Me.duplicateui(str_temp + 1) = Int(duplicateui.Substring(str_temp, 1))
                            Me.othersettings(str_temp + 1) = Int(othersettings.Substring(str_temp, 1))
                        Next

                        maindb_realtime = realtime

                        taskpath = taskpath_root & "\" & username_temp & "\" & machinename_temp

                        appname = mainappname_temp

                        mainapppath = mainapppath_temp
                        apppath = Trim(mainapppath_temp)
                        ' The screenshot folder for this app is deleted with its contents and
                        ' recreated with empty bmp and jpg subfolders, so screenshots from earlier
                        ' crawls of this app are discarded.
                        bmpdir = taskpath & "\screenshots" & "\" & appnameid
                        If (System.IO.Directory.Exists(bmpdir)) Then
                            System.IO.Directory.Delete(bmpdir, True)

                        End If

                        System.IO.Directory.CreateDirectory(bmpdir + "\bmp")
                        System.IO.Directory.CreateDirectory(bmpdir + "\jpg")

                        'Set Base app's Status (2:running)
                        sqlstr_temp = "update maindb set statusid = 2 where mainid = " & mainid_temp & ";"
                        UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                        ' For a member of a combination (rootid > 0), the rows recorded below the
                        ' root (life > 0) are deleted, keeping the life 0 NAME row. The highest
                        ' remaining id is then set back to statusid 0, which puts that row back in
                        ' the pending set, so the member is crawled again from that point.
                        sqlstr_temp = "select * from maindb where rootid > 0 and mainid = '" & mainid_temp & "';"
                        If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                            'Set App Table
                            sqlstr_temp = "delete from " & appnameid & " where life > 0;"
                            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                            'Set App Database life
                            sqlstr_temp = "select id from " & appnameid & " order by id desc;"
                            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                                UICrawlerCommon.PSQLResult.Read()
                                appid_temp = Int(UICrawlerCommon.PSQLResult.Item("id"))
                                sqlstr_temp = "update " & appnameid & " set statusid = 0 where id = " & Str(appid_temp) & ";"
                                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                            End If
                        End If

                        ' MainLoop2 returns 3 when the crawl finishes and 9 when the runner times
                        ' out or reports "Error"; that value becomes the app's maindb status.
                        MainStatus = MainLoop2()

                        'Set Base app's Status
                        sqlstr_temp = "update maindb set statusid = " & Str(MainStatus) & " where mainid = " & mainid_temp & ";"
                        UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                        ' Example: with steplimit 20 and 5 steps used this tick, the stored limit
                        ' becomes 15; with 25 steps used it becomes 0.
                        If (steplimit >= 0) Then
                            If (steplimit_temp >= steplimit) Then
                                steplimit = 0
                            Else
                                steplimit = steplimit - steplimit_temp
                            End If
                        End If

                        'Register remaining steps
                        sqlstr_temp = "update userinfo set steplimit = '" & Trim(Str(steplimit)) & "' where username = '" & user_name_current & "';"
                        UICrawlerCommon.PSQLConnectExecute(LoginInfo_LS, user_name_current, sqlstr_temp)

                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Crawls one application into its table. On the first run it creates the table, runs the app
    ''' once and records the first screen as children of row 1. It then repeats the cycle of
    ''' choosing a pending element, replaying the path to it through the runner and storing the
    ''' resulting screen, until no pending row with id &gt; 1 is left.
    ''' </summary>
    Private Function MainLoop2()

        Dim sqlstr_temp As String = ""

        Dim jpgdata_temp As String
        Dim md5_temp_ssp As String
        Dim appWinid_temp As Integer
        Dim text_temp As String = ""

        UIFileName_full = ".\" & UIFileName
        UIFileNameResult_full = ".\" & UIResultName
        ' Any old result file is removed first so that the wait loop below cannot read a result
        ' left from an earlier run.
        System.IO.File.Delete(UIFileNameResult_full)

        Dim md5_temp As String


        Dim UIReadFile As System.IO.StreamReader
        Dim resultline_temp As String
        Dim texttext_temp As String
        Dim enableflag_temp As Integer
        Dim kindsid_temp As Integer
        Dim kinds_temp As String
        Dim textid_temp As Integer

        'Int Database table Create
        sqlstr_temp = "select * from " & appnameid & ";"
        If Not (UICrawlerCommon.PSQLExistTable(LoginInfo, user_name_current, sqlstr_temp)) Then

            ' Rows form a tree through prvid, with life as the depth. The statusid values are set
            ' as follows: 0 or 2 pending, 1 being run, 11 finished parent, 12 for disabled kinds
            ' and window rows, 13 for children of a duplicate screen, and 14 at the life limit.
            sqlstr_temp = "create table " & appnameid & "(id int primary key, mainid int, life int, kindsid int, kinds varchar(10), uinum int, uitext text, checkstatus int, prvid int, accessdate timestamp, createdate  timestamp, statusid int, md5 text, jpgdata text, clickbmpdata text, realtime int, tempflag2 int, tempflag3 int, tempflag4 int, tempflag5 int);"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

            'Start Execute
            Dim newfileWriter As New System.IO.StreamWriter(".\UI_Execute_temp")
            ' The header lines, in order, are: start marker, app path, execute wait, click wait,
            ' enableui string, othersettings string, app name, realtime, webmode and end marker.
            ' ui_run2 writes the same layout but puts a window title where the app name goes here.
            newfileWriter.WriteLine("##STARTHEADER##")
            newfileWriter.WriteLine(apppath)
            newfileWriter.WriteLine(sleep_time_execute)
            newfileWriter.WriteLine(sleep_time_click)
            newfileWriter.WriteLine(maindb_enableui)
            newfileWriter.WriteLine(maindb_othersettings)
            newfileWriter.WriteLine(appname)
            newfileWriter.WriteLine(maindb_realtime)
            newfileWriter.WriteLine(webmode)
            newfileWriter.WriteLine("##ENDHEADER##")

            newfileWriter.Close()

            ' The header is written to a temporary file and then copied over steps.uir with
            ' overwrite, after which the temporary file is deleted.
            System.IO.File.Copy(".\UI_Execute_temp", UIFileName_full, True)
            System.IO.File.Delete(".\UI_Execute_temp")

            If (testmode) Then
                Dim exeName As String = AgentPath & "UWSC.exe"
                Dim fileName As String = """" & AgentPath & "UIRunner.uws"""
                Process.Start(exeName, fileName)
                steplimit_temp = steplimit_temp + 1
            Else
                Dim exeName As String = AgentPath & "UIRunner.exe"
                Dim fileName As String = "steps.uir uiresult.txt temp.bmp temp.jpg"
                Process.Start(exeName, fileName)
            End If

            Dim fileWaiting As Integer = 0

            ' Polls once per second for the result file. After the 61st one-second sleep without a
            ' result, MainLoop2 returns 9, and the caller stores that as the app's status.
            Do
                fileWaiting = fileWaiting + 1
                System.Threading.Thread.Sleep(1000)
                If (fileWaiting > 60) Then
                    Return 9
                End If
            Loop While Not (System.IO.File.Exists(UIFileNameResult_full))

            'Read Result File Start
            sqlstr_temp = "insert into " & appnameid & " values(1," & mainid & ", 0, 99, 'NAME', 1, '" & Replace(appname, "'", "''") & "', 0, 0, NOW(), NOW(), 1, '', '', '', 0, 0, 0, 0, 0);"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

            md5_temp = ""
            texttext_temp = ""

            ' Each result block is "##STARTRESULT##", then the kind name, the enable flag, the
            ' text and any extra text lines, then "##ENDRESULT##". Parsing stops at the first line
            ' that is not a start marker, or when the reader has no more data after that marker.
            UIReadFile = New System.IO.StreamReader(UIFileNameResult_full)
            Do
                resultline_temp = UIReadFile.ReadLine()
                If (resultline_temp <> "##STARTRESULT##") Or (UIReadFile.Peek() < 0) Then
                    Exit Do
                End If

                kinds_temp = Trim(UIReadFile.ReadLine())

                ' The kind name becomes a numeric id through UIKinds_search; id 0 marks the window
                ' row, whose id is kept for the fingerprint and screenshot updates.
                kindsid_temp = UICrawlerCommon.UIKinds_search(kinds_temp)
                enableflag_temp = UIReadFile.ReadLine()
                text_temp = ""
                text_temp = UIReadFile.ReadLine()
                texttext_temp = UIReadFile.ReadLine()
                Do While (texttext_temp <> "##ENDRESULT##") And (UIReadFile.Peek() >= 0)
                    text_temp = text_temp & texttext_temp & Environment.NewLine
                    texttext_temp = UIReadFile.ReadLine()
                Loop

                'Set App Database Life
                sqlstr_temp = "select id from " & appnameid & " order by id desc;"
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                UICrawlerCommon.PSQLResult.Read()

                ' Ids are assigned as the current highest id plus one, so each inserted element
                ' gets the next number; for example, a highest id of 5 gives 6.
                appUIid = Int(UICrawlerCommon.PSQLResult.Item("id"))
                appUIid = appUIid + 1

                If (kindsid_temp = 0) Then
                    appWinid_temp = appUIid
                End If

                text_temp = text_temp.Replace("'", "''")
                kinds_temp = kinds_temp.Replace("'", "''")

                'uinum Update Start
                sqlstr_temp = "select * from " & appnameid & " where (kindsid = 7 and prvid = 1) or (kindsid = " & Str(kindsid_temp) & " and uitext = '" & text_temp & "' and prvid = 1) order by uinum desc;"
                If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                    UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                    UICrawlerCommon.PSQLResult.Read()
                    textid_temp = Int(UICrawlerCommon.PSQLResult.Item("uinum"))
                    textid_temp = textid_temp + 1
                Else
                    textid_temp = 1
                End If

                ' The screen fingerprint concatenates kind id, enable flag and text for the window
                ' row and for every kind whose duplicateui digit is 1; for example, kind 3, flag 1
                ' and text "OK" add "31OK".
                If (duplicateui(kindsid_temp) = 1) Or (kindsid_temp = 0) Then
                    md5_temp = md5_temp & Trim(Str(kindsid_temp)) & Trim(Str(enableflag_temp)) & text_temp
                End If

                ' Kinds disabled in enableui are stored as 12 and never clicked. With a life limit
                ' of 1, first-screen elements are already at the limit and are stored as 14;
                ' otherwise they are stored as 0, which makes them pending.
                If (enableui(kindsid_temp) = 0) Then
                    sqlstr_temp = "insert into " & appnameid & " values(" & Str(appUIid) & ", " & mainid & ", 1, " & Str(kindsid_temp) & ", '" & kinds_temp & "', " & Str(textid_temp) & ", '" & text_temp & "', " & Str(enableflag_temp) & ", 1, NOW(), NOW(), 12, '', '', '', 0, 0, 0, 0, 0);"
                ElseIf (lifelimit = 1) Then
                    sqlstr_temp = "insert into " & appnameid & " values(" & Str(appUIid) & ", " & mainid & ", 1, " & Str(kindsid_temp) & ", '" & kinds_temp & "', " & Str(textid_temp) & ", '" & text_temp & "', " & Str(enableflag_temp) & ", 1, NOW(), NOW(), 14, '', '', '', 0, 0, 0, 0, 0);"
                Else
                    sqlstr_temp = "insert into " & appnameid & " values(" & Str(appUIid) & ", " & mainid & ", 1, " & Str(kindsid_temp) & ", '" & kinds_temp & "', " & Str(textid_temp) & ", '" & text_temp & "', " & Str(enableflag_temp) & ", 1, NOW(), NOW(), 0, '', '', '', 0, 0, 0, 0, 0);"
                End If
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            Loop

            UIReadFile.Close()

            ' text_temp still holds the text of the last parsed block; if that text is "Error",
            ' the run is reported as failed with 9.
            If (text_temp = "Error") Then
                Return 9
            End If

            System.IO.File.Delete(UIFileNameResult_full)

            ' The screenshot is read as base64. When duplicateui slot 14 is 1, the fingerprint
            ' hashes the image instead of the element text, so screens are compared by appearance.
            jpgdata_temp = UICrawlerCommon.base64_encord(".\temp.jpg")

            If (duplicateui(14) = 1) Then
                md5_temp_ssp = UICrawlerCommon.EncryptMD5(jpgdata_temp)
            Else
                md5_temp_ssp = UICrawlerCommon.EncryptMD5(md5_temp)
            End If
            sqlstr_temp = "update " & appnameid & " set md5 = '" & md5_temp_ssp & "' where id = " & Str(appWinid_temp) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

            ' Only when both image files exist is the JPEG stored on row 1 and on the window row,
            ' and both images copied into the app's screenshot folders as 1 and as the window id.
            If (System.IO.File.Exists(".\temp.bmp")) And (System.IO.File.Exists(".\temp.jpg")) Then
                jpgdata_temp = jpgdata_temp.Replace("'", "''")
                sqlstr_temp = ""
                sqlstr_temp = sqlstr_temp & "update " & appnameid & " set jpgdata = '" & jpgdata_temp & "' where id = 1;"
                sqlstr_temp = sqlstr_temp & "update " & appnameid & " set jpgdata = '" & jpgdata_temp & "' where id = " & Str(appWinid_temp) & ";"
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                System.IO.File.Copy(".\temp.bmp", bmpdir & "\bmp\1.bmp", True)
                System.IO.File.Copy(".\temp.jpg", bmpdir & "\jpg\1.jpg", True)
                System.IO.File.Copy(".\temp.bmp", bmpdir & "\bmp\" & Trim(Str(appWinid_temp)) & ".bmp", True)
                System.IO.File.Copy(".\temp.jpg", bmpdir & "\jpg\" & Trim(Str(appWinid_temp)) & ".jpg", True)
            End If

            ' If no child of row 1 is still below status 10, the root is marked finished with 11.
            sqlstr_temp = "select * from " & appnameid & " where prvid = 1 and statusid < 10;"
            If Not (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                sqlstr_temp = "update " & appnameid & " set statusid = 11 where id = 1;"
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            End If

        End If

        ' Rows in status 0 or 2 mean there is still something to click. Each cycle sleeps for the
        ' execute wait in milliseconds, lets ui_run2 pick the next element, runs the runner and
        ' lets ui_collect2 store what appeared.
        sqlstr_temp = "select * from " & appnameid & " where statusid = 0 or statusid = 2;"
        If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then

            System.Threading.Thread.Sleep(sleep_time_execute)
            g_prvid = 1
            g_life = 0
            Do

                ' ui_run2 leaves its steps in UI_Execute_temp and returns the id of the element it
                ' targeted, or 0 when nothing was pending; that id becomes the parent of the rows
                ' that ui_collect2 stores.
                g_newid = ui_run2()
                System.IO.File.Copy(".\UI_Execute_temp", UIFileName_full, True)
                System.IO.File.Delete(UIFileNameResult_full)
                'Execute UIExecute
                If (testmode) Then
                    Dim exeName As String = AgentPath & "UWSC.exe"
                    Dim fileName As String = """" & AgentPath & "UIRunner.uws"""
                    Process.Start(exeName, fileName)
                    steplimit_temp = steplimit_temp + 1
                Else
                    Dim exeName As String = AgentPath & "UIRunner.exe"
                    Dim fileName As String = "steps.uir uiresult.txt temp.bmp temp.jpg"
                    Process.Start(exeName, fileName)
                End If

                Dim fileWaiting As Integer = 0
                Do
                    fileWaiting = fileWaiting + 1
                    System.Threading.Thread.Sleep(1000)
                    ' Same 61-second limit as the first run: a runner that writes no result stops
                    ' the whole crawl with 9.
                    If (fileWaiting > 60) Then
                        Return 9
                    End If
                Loop While Not (System.IO.File.Exists(UIFileNameResult_full))

                ui_collect2(g_newid)
                System.Threading.Thread.Sleep(sleep_time_execute)

                g_prvid = 1

                ' The loop continues while any pending row other than the root remains, so the
                ' root's own status does not keep it running.
                sqlstr_temp = "select * from " & appnameid & " where (statusid = 0 or statusid = 2) and id > 1;"
            Loop While UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)

            ' Once nothing is pending, the root is marked finished and the function reports 3.
            sqlstr_temp = "update " & appnameid & " set statusid = 11 where id = 1;"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

        End If

        Return 3

    End Function

    ''' <summary>
    ''' Reopening the login form from the tray stops the crawl timer until OK is pressed again.
    ''' </summary>
    Private Sub ToolStripMenuItemLoginInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemLoginInfo.Click
        Timer1.Stop()
        Me.Show()
        WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Same shortcut logic as OK_Click but with a different name and description; it points at the
    ''' current taskpath, which MainLoop may have changed to another user's folder.
    ''' </summary>
    Private Sub ToolStripMenuItemCreateShortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim wsh
        Dim ifpshortcut
        Dim deskTopPath As String

        wsh = CreateObject("WScript.Shell")

        deskTopPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        'ショートカットの作成
        ifpshortcut = wsh.CreateShortcut(deskTopPath & "\UICrawler FTP Folder.lnk")

        With ifpshortcut
            'ショートカットのフルパス
            .targetpath = taskpath
            '説明
            .description = "Shortcut to UICrawler FTP Folder"
            'アイコンファイル
            .iconlocation = UICrawlerAgentPath & "\UICrawlerAgent.exe"
            '作業ディレクトリ
            .workingdirectory = deskTopPath
            .save()
        End With
    End Sub

    'バージョン情報表示
    Private Sub ToolStripMenuItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAbout.Click
        ' Opens the about box.
        UICrawlerAgentAboutBox.Show()
    End Sub

    Private Sub ToolStripMenuItemWebPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemWebPage.Click
        Dim testMessage As String = "http://www.product-site.example"
        ' Process.Start with an address opens it through the shell's default handler.
        Process.Start(testMessage)
    End Sub

    Private Sub ToolStripMenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExit.Click
        ' The tray icon is hidden before exiting so that it does not remain in the notification
        ' area.
        Me.NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the form and tray menu do not respond while MainLoop sleeps and
    ''' waits for the runner. When the connection fails, Reload_Agent re-reads the saved settings
    ''' and shows the form, and the timer keeps ticking.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (UICrawlerCommon.PSQLConnect(LoginInfo, LoginInfo.UserId)) Then
            Main2()
            MainLoop()
        Else
            Reload_Agent()
        End If
    End Sub

    ''' <summary>
    ''' Fills the login form, LoginInfo, taskpath_root and the license mode from the registry when
    ''' value 0 equals "Save". Otherwise it uses built-in defaults: a local server on port 5432, the
    ''' postgres account, an empty password, C:\UICShare as the share root and add-users mode. It
    ''' always ends by showing the form.
    ''' </summary>
    Private Sub Reload_Agent()

        Dim DataStored As String
        Dim DataStoreServer_temp As String
        Dim DataStoreServerPort_temp As String
        Dim LocalAccount_temp As String
        Dim LocalPassword_temp As String
        Dim localport_temp As String
        Dim UICSYNC_temp As String
        Dim UICLICENSE_temp As String
        Dim uicshare_path_temp As String
        Dim uicshare_path_issharedtemp As String
        Dim postgrepath_temp As String
        Dim datastoreserver_adduser_temp As String
        Dim password_postgres_temp As String

        DataStored = UICrawlerCommon.Reg_Read("Software\UICA\Save", "0")
        If (DataStored = "Save") Then
            UICLICENSE_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "1")
            UICSYNC_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "2")
            localport_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "3")
            DataStoreServer_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "4")
            DataStoreServerPort_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "5")
            LocalAccount_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "6")
            LocalPassword_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "7")
            uicshare_path_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "8")
            uicshare_path_issharedtemp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "9")
            postgrepath_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "11")
            datastoreserver_adduser_temp = UICrawlerCommon.Reg_Read("Software\UICA\Save", "12")

            ' Only the password is stored encrypted; it is decrypted with the same key that
            ' OK_Click used to encrypt it.
            password_postgres_temp = UICrawlerCommon.DecryptString(LocalPassword_temp, public_key)
        Else
            UICLICENSE_temp = "Free"
            UICSYNC_temp = "localhost"
            localport_temp = "5432"
            DataStoreServer_temp = "localhost"
            DataStoreServerPort_temp = "5432"
            LocalAccount_temp = "postgres"
            LocalPassword_temp = ""
            uicshare_path_temp = "C:\UICShare"
            uicshare_path_issharedtemp = "0"
            postgrepath_temp = "C:\Program Files\PostgreSQL\9.4\bin"
            datastoreserver_adduser_temp = "1"
            password_postgres_temp = ""
        End If

        ' The stored flag "1" selects add-users mode; any other value, including a missing one,
        ' selects connect mode.
        If (datastoreserver_adduser_temp = "1") Then
            RadioButtonAddUsers.Checked = True
            DataStoreServerAddUser = 1
        Else
            RadioButtonConnecttoServer.Checked = True
            DataStoreServerAddUser = 0
        End If

        TextBoxDataStoreServerName.Text = DataStoreServer_temp
        TextBoxDataStoreServerPortNumber.Text = DataStoreServerPort_temp
        TextBoxUsername.Text = LocalAccount_temp
        TextBoxPassword.Text = password_postgres_temp
        TextBoxPostgrePath.Text = postgrepath_temp
        TextBoxUICSharePath.Text = uicshare_path_temp

        If (uicshare_path_issharedtemp = "1") Then
            CheckBoxButtonAddFTPNetShare.Checked = True
        Else
            CheckBoxButtonAddFTPNetShare.Checked = False
        End If

        UICLicense = UICLICENSE_temp
        ' Any license value other than "Free" turns free mode off.
        If UICLicense = "Free" Then
            Freemode = True
        Else
            Freemode = False
        End If
        ' Assigned again from the raw registry string, which overrides the numeric value set a few
        ' lines above; in both cases the field holds "1" or "0".
        DataStoreServerAddUser = datastoreserver_adduser_temp

        LoginInfo.ServerAddress = DataStoreServer_temp
        LoginInfo.ServerPort = DataStoreServerPort_temp
        LoginInfo.UserId = LocalAccount_temp
        LoginInfo.UserLawPassword = password_postgres_temp
        LoginInfo.UserPassword = LoginInfo.UserLawPassword
        LoginInfo_LS = LoginInfo
        UICrawlerCommon.PostgreSQLPath_root = postgrepath_temp
        taskpath_root = uicshare_path_temp
        Me.Show()
        WindowState = FormWindowState.Normal

    End Sub

    ''' <summary>
    ''' Chooses the next element to click and writes the runner's steps to UI_Execute_temp. It
    ''' returns the chosen id, or 0 when no row is pending.
    ''' </summary>
    Private Function ui_run2()

        Dim sqlstr_temp As String = ""
        Dim id_temp, kindid_temp As Integer
        Dim prvid_temp As String
        Dim life_temp As Integer
        Dim uinum_temp As Integer
        Dim uitext_temp As String
        Dim checkstatus_temp As String
        Dim apprealtime As Integer
        Dim clickbmpdata_temp As String
        Dim id_settext As String
        Dim uitext_settext_temp As String

        WriteData_num_temp = 0
        ' Window rows are forced to status 12 before selection, so a window row is never chosen as
        ' a click target.
        sqlstr_temp = "update " & appnameid & " set statusid = 12 where kindsid = 0;"
        UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

        ' The pending row with the lowest id is chosen, so elements are visited in the order in
        ' which they were recorded.
        sqlstr_temp = "select * from " & appnameid & " where statusid = 0 or statusid = 2 order by id;"

        If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            UICrawlerCommon.PSQLResult.Read()
            id_temp = Int(UICrawlerCommon.PSQLResult.Item("id"))
            life_temp = Int(UICrawlerCommon.PSQLResult.Item("life"))
            kindid_temp = Int(UICrawlerCommon.PSQLResult.Item("kindsid"))
            uinum_temp = Int(UICrawlerCommon.PSQLResult.Item("uinum"))
            uitext_temp = UICrawlerCommon.PSQLResult.Item("uitext")
            checkstatus_temp = UICrawlerCommon.PSQLResult.Item("checkstatus")
            prvid_temp = Int(UICrawlerCommon.PSQLResult.Item("prvid"))
            clickbmpdata_temp = UICrawlerCommon.PSQLResult.Item("clickbmpdata")
            apprealtime = Int(UICrawlerCommon.PSQLResult.Item("realtime"))

            ' Line breaks become "<#CR>" so that multi-line text fits on one line of the step
            ' file. CRLF is replaced first so that each pair yields one marker rather than two.
            uitext_temp = uitext_temp.Replace(Environment.NewLine, "<#CR>")
            uitext_temp = uitext_temp.Replace(vbCr, "<#CR>")
            uitext_temp = uitext_temp.Replace(vbLf, "<#CR>")

            'Prv Order Enter check start
            uitext_settext_temp = ""

            ' The window title for the header is the text of the lowest-id window row under the
            ' chosen element's parent, that is, the screen on which the element was found; it is
            ' empty if that screen has no window row.
            sqlstr_temp = "select * from " & appnameid & " where kindsid = 0 and prvid = " & prvid_temp & " order by id;"
            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                UICrawlerCommon.PSQLResult.Read()
                uitext_settext_temp = UICrawlerCommon.PSQLResult.Item("uitext")
            End If

            id_settext = uitext_settext_temp
            'Prv Order Enter check end

            Dim newfileWriter As New System.IO.StreamWriter(".\UI_Execute_temp")
            newfileWriter.WriteLine("##STARTHEADER##")
            newfileWriter.WriteLine(apppath)
            newfileWriter.WriteLine(sleep_time_execute)
            newfileWriter.WriteLine(sleep_time_click)
            newfileWriter.WriteLine(maindb_enableui)
            newfileWriter.WriteLine(maindb_othersettings)
            newfileWriter.WriteLine(id_settext)
            newfileWriter.WriteLine(maindb_realtime)
            newfileWriter.WriteLine(webmode)
            newfileWriter.WriteLine("##ENDHEADER##")

            ' Status 1 marks the element as in progress, so the next ui_run2 call does not pick it
            ' again.
            sqlstr_temp = "update " & appnameid & " set statusid = 1 where id = " & Str(id_temp) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)


            WriteData_num_temp = 1

            ReDim Preserve WriteData_temp(8, WriteData_num_temp)

            ' Block 1 is always the target. Its lines are: start marker, text, kind name, uinum,
            ' checkstatus, window title, row id and end marker.
            WriteData_temp(1, WriteData_num_temp) = "##STARTBLOCK##"
            WriteData_temp(2, WriteData_num_temp) = uitext_temp
            WriteData_temp(3, WriteData_num_temp) = Trim(UICrawlerCommon.UIkinds_str(kindid_temp))
            WriteData_temp(4, WriteData_num_temp) = Trim(Str(uinum_temp))
            WriteData_temp(5, WriteData_num_temp) = checkstatus_temp
            WriteData_temp(6, WriteData_num_temp) = uitext_settext_temp
            WriteData_temp(7, WriteData_num_temp) = Trim(Str(id_temp))
            WriteData_temp(8, WriteData_num_temp) = "##ENDBLOCK##"

            ' When realtime is 0 or 1, goto_id1 appends one block per ancestor, so the runner
            ' replays the whole path from the app start to the target.
            If (maindb_realtime <= 1) Then
                goto_id1(prvid_temp)
            End If

            'prv Order Write

            For i = WriteData_num_temp To 1 Step -1

                newfileWriter.WriteLine(WriteData_temp(1, i))
                newfileWriter.WriteLine(WriteData_temp(2, i))
                newfileWriter.WriteLine(WriteData_temp(3, i))
                newfileWriter.WriteLine(WriteData_temp(4, i))
                newfileWriter.WriteLine(WriteData_temp(5, i))
                newfileWriter.WriteLine(WriteData_temp(6, i))
                newfileWriter.WriteLine(WriteData_temp(7, i))
                newfileWriter.WriteLine(WriteData_temp(8, i))

            Next

            newfileWriter.Close()

        End If

        Return id_temp

    End Function

    ''' <summary>
    ''' Stores the screen reached after clicking element f_prvid. Each element in the result becomes
    ''' a child row one level deeper than f_prvid. The fingerprint then decides whether this screen
    ''' duplicates one seen before, and the screenshots are saved.
    ''' </summary>
    Private Function ui_collect2(ByVal f_prvid)

        Dim sqlstr_temp As String
        Dim UIReadFile As System.IO.StreamReader
        Dim UIResultName As String
        Dim texttext_temp As String
        Dim md5_temp As String
        Dim life As Integer
        Dim enableflag_temp As Integer
        Dim kindsid_temp As Integer
        Dim kinds_temp As String
        Dim textid_temp As Integer
        Dim text_temp As String
        Dim jpgdata_temp As String
        Dim md5_temp_ssp As String
        Dim appWinid_temp As String

        ' Stays "0" if the result contains no window block, and the fingerprint, duplicate and
        ' image updates below are keyed on this value.
        appWinid_temp = "0"

        sqlstr_temp = "select * from " & appnameid & " where id = " & Str(f_prvid) & ";"
        If UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp) Then
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            UICrawlerCommon.PSQLResult.Read()
            life = Int(UICrawlerCommon.PSQLResult.Item("life"))
        Else
            life = 0
        End If

        ' Depth is the parent's life plus one; a missing parent counts as 0. Every collection also
        ' adds one step to steplimit_temp.
        life = life + 1
        steplimit_temp = steplimit_temp + 1

        md5_temp = ""

        ' This wait has no limit; the caller has already waited for the file, so it normally
        ' passes at once.
        Do
            System.Threading.Thread.Sleep(1000)
        Loop While Not (System.IO.File.Exists(UIFileNameResult_full))

        UIReadFile = New System.IO.StreamReader(UIFileNameResult_full)

        Do

            UIResultName = UIReadFile.ReadLine()

            If (UIResultName <> "##STARTRESULT##") Or (UIReadFile.Peek() < 0) Then
                Exit Do
            End If

            kinds_temp = Trim(UIReadFile.ReadLine())

            kindsid_temp = UICrawlerCommon.UIKinds_search(kinds_temp)
            enableflag_temp = UIReadFile.ReadLine()
            text_temp = ""
            text_temp = UIReadFile.ReadLine()
            texttext_temp = UIReadFile.ReadLine()
            Do While (texttext_temp <> "##ENDRESULT##") And (UIReadFile.Peek() >= 0)
                text_temp = text_temp & texttext_temp & Environment.NewLine
                texttext_temp = UIReadFile.ReadLine()
            Loop

            'Set App Database Life
            appUIid = 0

            ' The next id is the table's highest id plus one, or 1 for an empty table.
            sqlstr_temp = "select * from " & appnameid & " order by id desc;"
            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                UICrawlerCommon.PSQLResult.Read()
                appUIid = Int(UICrawlerCommon.PSQLResult.Item("id"))
            End If

            appUIid = appUIid + 1

            If (kindsid_temp = 0) Then
                appWinid_temp = CStr(appUIid)
            End If

            text_temp = text_temp.Replace("'", "''")
            kinds_temp = kinds_temp.Replace("'", "''")
            ' As in MainLoop2, but scoped to this parent: duplicates among the new children get
            ' increasing uinum values starting at 1.
            sqlstr_temp = "select * from " & appnameid & " where (kindsid = 7 and prvid = " & Str(f_prvid) & ") or (kindsid = " & Str(kindsid_temp) & " and uitext = '" & text_temp & "' and prvid = " & Str(f_prvid) & ") order by uinum desc;"
            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                UICrawlerCommon.PSQLResult.Read()
                textid_temp = Int(UICrawlerCommon.PSQLResult.Item("uinum"))
                textid_temp = textid_temp + 1
            Else
                textid_temp = 1
            End If

            If (duplicateui(kindsid_temp) = 1) Or (kindsid_temp = 0) Then
                md5_temp = md5_temp & Trim(Str(kindsid_temp)) & Trim(Str(enableflag_temp)) & text_temp
            End If

            If (enableui(kindsid_temp) = 0) Then
                sqlstr_temp = "insert into " & appnameid & " values(" & Str(appUIid) & ", " & mainid & ", " & Str(life) & ", " & Str(kindsid_temp) & ", '" & kinds_temp & "', " & Str(textid_temp) & ", '" & text_temp & "', " & Str(enableflag_temp) & ", " & Str(f_prvid) & ", NOW(), NOW(), 12, '', '', '', 0, 0, 0, 0, 0);"
            ElseIf (life >= lifelimit) Then
                sqlstr_temp = "insert into " & appnameid & " values(" & Str(appUIid) & ", " & mainid & ", " & Str(life) & ", " & Str(kindsid_temp) & ", '" & kinds_temp & "', " & Str(textid_temp) & ", '" & text_temp & "', " & Str(enableflag_temp) & ", " & Str(f_prvid) & ", NOW(), NOW(), 14, '', '', '', 0, 0, 0, 0, 0);"
            Else
                sqlstr_temp = "insert into " & appnameid & " values(" & Str(appUIid) & ", " & mainid & ", " & Str(life) & ", " & Str(kindsid_temp) & ", '" & kinds_temp & "', " & Str(textid_temp) & ", '" & text_temp & "', " & Str(enableflag_temp) & ", " & Str(f_prvid) & ", NOW(), NOW(), 0, '', '', '', 0, 0, 0, 0, 0);"
            End If
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

        Loop

        UIReadFile.Close()

        System.IO.File.Delete(UIFileNameResult_full)

        md5_temp_ssp = ""
        jpgdata_temp = UICrawlerCommon.base64_encord(".\temp.jpg")

        If (duplicateui(14) = 1) Then
            md5_temp_ssp = UICrawlerCommon.EncryptMD5(jpgdata_temp)
        Else
            md5_temp_ssp = UICrawlerCommon.EncryptMD5(md5_temp)
        End If
        sqlstr_temp = "update " & appnameid & " set md5 = '" & md5_temp_ssp & "' where id = " & Str(appWinid_temp) & ";"

        UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

        'Fin app check prv
        sqlstr_temp = "select * from " & appnameid & " where prvid = " & Str(f_prvid) & " and statusid < 10;"
        If Not (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
            sqlstr_temp = "update " & appnameid & " set statusid = 11 where id = " & Str(f_prvid) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

        End If

        'Fin app check all
        sqlstr_temp = "select * from " & appnameid & " where id <> " & Str(appWinid_temp) & " and kindsid = 0 and md5 ='" & md5_temp_ssp & "';"
        If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then

            sqlstr_temp = "update " & appnameid & " set statusid = 11 where id = " & Str(f_prvid) & ";"
            sqlstr_temp = sqlstr_temp & "update " & appnameid & " set statusid = 13 where kindsid > 0 and prvid = " & Str(f_prvid) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

        End If

        If (System.IO.File.Exists(".\temp.bmp")) And (System.IO.File.Exists(".\temp.jpg")) Then
            jpgdata_temp = jpgdata_temp.Replace("'", "''")
            sqlstr_temp = "update " & appnameid & " set jpgdata = '" & jpgdata_temp & "' where id = " & Str(appWinid_temp) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

            ' Row 1's image is replaced only for members of a combination (rootid > 0); for a
            ' standalone app, row 1 keeps the first screen's image.
            sqlstr_temp = "select * from maindb where rootid > 0 and mainid = " & mainid & ";"
            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                sqlstr_temp = "update " & appnameid & " set jpgdata = '" & jpgdata_temp & "' where id = 1;"
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

                System.IO.File.Copy(".\temp.bmp", bmpdir & "\bmp\1.bmp", True)
                System.IO.File.Copy(".\temp.jpg", bmpdir & "\jpg\1.jpg", True)
            End If

            System.IO.File.Copy(".\temp.bmp", bmpdir & "\bmp\" & Trim(Str(appWinid_temp)) & ".bmp", True)
            System.IO.File.Copy(".\temp.jpg", bmpdir & "\jpg\" & Trim(Str(appWinid_temp)) & ".jpg", True)
        End If
        ' The result is always True; callers do not inspect it.
        Return True
    End Function

    ''' <summary>
    ''' Walks up the prvid chain from currentid_temp, appending one step block per ancestor to
    ''' WriteData_temp until it reaches id 1 or below. The base case returns -1 and each level
    ''' passes its child's result up, so a finished walk yields -1. Kinds 13 and 14 also have their
    ''' stored click bitmap decoded to a clickbmp file named by row id.
    ''' </summary>
    Private Function goto_id1(ByVal currentid_temp As Integer)

        Dim id_temp As Integer
        Dim sqlstr_temp As String
        Dim kindid_temp As Integer
        Dim uinum_temp As Integer
        Dim uitext_temp As String
        Dim checkstatus_temp As String
        Dim prvid_temp As String
        Dim clickbmpdata_temp As String
        Dim realtime_temp As String
        Dim uitext_settext_temp As String
        Dim success_temp As Integer

        success_temp = 0

        If (currentid_temp > 1) Then

            sqlstr_temp = "select * from " & appnameid & " where id = " & Str(currentid_temp) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            UICrawlerCommon.PSQLResult.Read()
            id_temp = Int(UICrawlerCommon.PSQLResult.Item("id"))
            kindid_temp = Int(UICrawlerCommon.PSQLResult.Item("kindsid"))
            uinum_temp = Int(UICrawlerCommon.PSQLResult.Item("uinum"))
            uitext_temp = UICrawlerCommon.PSQLResult.Item("uitext")
            checkstatus_temp = UICrawlerCommon.PSQLResult.Item("checkstatus")
            prvid_temp = Int(UICrawlerCommon.PSQLResult.Item("prvid"))
            clickbmpdata_temp = UICrawlerCommon.PSQLResult.Item("clickbmpdata")
            realtime_temp = Int(UICrawlerCommon.PSQLResult.Item("realtime"))

            uitext_temp = uitext_temp.Replace(Environment.NewLine, "<#CR>")
            uitext_temp = uitext_temp.Replace(vbCr, "<#CR>")
            uitext_temp = uitext_temp.Replace(vbLf, "<#CR>")

            'Prv Order Enter check start
            uitext_settext_temp = ""
            ' Each ancestor block carries the title of its own parent screen, found the same way
            ' as in ui_run2.
            sqlstr_temp = "select * from " & appnameid & " where kindsid = 0 and prvid = " & prvid_temp & " order by id;"
            If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
                UICrawlerCommon.PSQLResult.Read()
                uitext_settext_temp = UICrawlerCommon.PSQLResult.Item("uitext")
            End If
            'Prv Order Enter check end

            If (kindid_temp = 13) Or (kindid_temp = 14) Then
                UICrawlerCommon.base64_decord(clickbmpdata_temp, ".\clickbmp_" & Trim(Str(id_temp)) & ".bmp")
            End If

            WriteData_num_temp = WriteData_num_temp + 1
            ReDim Preserve WriteData_temp(8, WriteData_num_temp)

            WriteData_temp(1, WriteData_num_temp) = "##STARTBLOCK##"
            WriteData_temp(2, WriteData_num_temp) = uitext_temp
            WriteData_temp(3, WriteData_num_temp) = Trim(UICrawlerCommon.UIkinds_str(kindid_temp))
            WriteData_temp(4, WriteData_num_temp) = Trim(Str(uinum_temp))
            WriteData_temp(5, WriteData_num_temp) = checkstatus_temp
            WriteData_temp(6, WriteData_num_temp) = uitext_settext_temp
            WriteData_temp(7, WriteData_num_temp) = Trim(Str(id_temp))
            WriteData_temp(8, WriteData_num_temp) = "##ENDBLOCK##"

            success_temp = goto_id1(prvid_temp)

        Else
            success_temp = -1
        End If

        Return success_temp

    End Function

    ''' <summary>
    ''' For each maindb row whose prvid equals currentid_temp, it sets status 1, takes the highest
    ''' id in the current app's table, sets statusid 0 on that id in the child's table, and then
    ''' recurses into the child's own children.
    ''' </summary>
    Private Function goto_idlast_combi(ByVal currentid_temp As Integer)

        Dim sqlstr_temp As String
        Dim mainid_temp As String
        Dim tablename_temp As String
        Dim maxid_temp As Integer
        Dim success_temp As Integer

        success_temp = 0
        'current root
        sqlstr_temp = "select * from maindb where prvid = " & Str(currentid_temp) & ";"
        If (UICrawlerCommon.PSQLExistRecord(LoginInfo, user_name_current, sqlstr_temp)) Then

            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            UICrawlerCommon.PSQLResult.Read()

            'current app
            mainid_temp = UICrawlerCommon.PSQLResult.Item("mainid")
            tablename_temp = "u" & mainid_temp

            sqlstr_temp = "update maindb set statusid = 1 where prvid = " & currentid_temp & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

            sqlstr_temp = "select id from " & appnameid & " order by id desc;"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            UICrawlerCommon.PSQLResult.Read()

            maxid_temp = Int(UICrawlerCommon.PSQLResult.Item("id"))

            sqlstr_temp = "update " & tablename_temp & " set statusid = 0 where id = " & Str(maxid_temp) & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)

            'pass ftp check
            sqlstr_temp = "select * from maindb where prvid = " & currentid_temp & ";"
            UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            ' The loop reads UICrawlerCommon.PSQLResult, which the recursive call and the re-query
            ' both pass through. Each later Read therefore continues on the most recent query,
            ' which lists the children of the row just visited.
            Do While (UICrawlerCommon.PSQLResult.Read())

                mainid_temp = UICrawlerCommon.PSQLResult.Item("mainid")
                goto_idlast_combi(mainid_temp)

                sqlstr_temp = "select * from maindb where prvid = " & mainid_temp & ";"
                UICrawlerCommon.PSQLConnectExecute(LoginInfo, user_name_current, sqlstr_temp)
            Loop
        Else
            success_temp = -1
        End If

        Return success_temp

    End Function

    ''' <summary>
    ''' Polls every 200 ms, with no time limit, until the late-bound browser object reports that it
    ''' is not busy and readyState is 4, the "complete" state.
    ''' </summary>
    Private Sub BusyWait(ByVal ie)
        Do : System.Threading.Thread.Sleep(200)
        Loop Until ie.busy = False And ie.readyState = 4

    End Sub

End Class
