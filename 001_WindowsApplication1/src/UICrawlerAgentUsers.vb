''' <summary>
''' Manages the crawler agent's user accounts from a Windows Forms window. It lists the rows of the
''' userinfomain table in the shared database into DataGridViewUsers and loads one checked row into
''' the edit boxes. On submit it creates or updates the account in three places: a PostgreSQL role
''' and a database named after the user, an FTP account made through an external command-line tool,
''' and records in userinfomain and in the per-user userinfo table. Deleting undoes these steps for
''' each checked row. All SQL goes through helpers defined outside this class, which share the
''' reader PSQLResult, so each Read must follow the execute call that filled it.
''' </summary>
Public Class UICrawlerAgentUsers
    Public public_key As String = "dalrivik"
    Public CurrentNode As TreeNode
    Public FirstDelete_Flag As Boolean = True
    Public Reloading As Boolean = False
    Public mainid As String = "0"
    Public appname As String
    Public LoginInfo As LoginInfost
    Public LoginInfo_xoops As LoginInfost
    Public ServerAddress As String
    Public ServerPort As String
    Public UserId As String
    Public UserPassword As String
    '程序数据格式构成
    Public PRE_AppTableName As String = "u"
    Public AppTableName As String
    ''' <summary>
    ''' Database that holds the shared userinfomain and machinename tables. Per-user tables go
    ''' instead to a database whose name is the user name.
    ''' </summary>
    Public DBName_uitest As String = "postgres"
    Public Xoops_Users_Table As String = "fe6909_users"
    Public machinename As String
    Public providedmachineuser As String = ""
    Public mainappkey As New Hashtable

    Public TabPageUser_flag As Boolean = False
    Public TabPageMachine_flag As Boolean = False

    Private customerArray As New ArrayList()
    ''' <summary>
    ''' When this window closes, UICrawlerAgent.Timer1 is started again and the form is hidden.
    ''' </summary>
    Private Sub OreUI_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        UICrawlerAgent.Timer1.Start()
        Me.Hide()
    End Sub

    Private Sub UICrawlerAgentUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled as soon as the form loads, before the start is logged through
        ' AddErrorLog.
        UserDBList()
        AddErrorLog("Start OreUI")
    End Sub

    ''' <summary>
    ''' Works in two passes. It first collects the trimmed user names in username order, then
    ''' queries each name again and adds one grid row per user. The per-user queries reuse
    ''' PSQLResult, which is why every name is gathered before the second pass starts.
    ''' </summary>
    Public Sub UserDBList()
        'DataGridView
        Dim usernamelist As New List(Of String)
        Dim sqlcmd As String
        ' Clearing first keeps a reload from adding rows after the ones already shown.
        DataGridViewUsers.Rows.Clear()
        'フィルター処理が複雑なので、個々にやる。最初に処理したいものをまとめる
        'ユーザー基本的な情報の収集。

        sqlcmd = "select * from userinfomain order by username;"
        ' When PSQLExistRecord reports no record, usernamelist stays empty and the grid is left
        ' cleared.
        If PSQLExistRecord(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd) = True Then
            'userinfomainファイルがあった。
            'Using公式　http://www.atmarkit.co.jp/fdotnet/dotnettips/098dbaccess/dbaccess.html
            PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
            While PSQLResult.Read
                usernamelist.Add(Trim(CStr(PSQLResult("username"))))
            End While
        End If
        For Each UserNameFromList In usernamelist
            ' Single quotes are doubled for the SQL literal, so o'neil is sent as 'o''neil'.
            sqlcmd = "select * from userinfomain where username = '" & Replace(UserNameFromList, "'", "''") & "';"
            'Store to the list
            If PSQLExistRecord(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd) = True Then
                'userinfomainファイルがあった。
                'Using公式　http://www.atmarkit.co.jp/fdotnet/dotnettips/098dbaccess/dbaccess.html
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
                ' Only one Read is done. username is the primary key of userinfomain, so at most
                ' one row can match.
                PSQLResult.Read()
                Dim username As String
                Dim user_password As String
                Dim registration As String
                Dim usermemo As String
                Dim steplimit As Int64
                Dim machinelimit As Int32
                Dim expirationdate As DateTime
                Dim expired As Int32
                Dim accessdate As String
                Dim createdate As String

                '変数に格納。
                username = Trim(CStr(PSQLResult("username")))
                user_password = CStr(PSQLResult("userpassword"))
                registration = CStr(PSQLResult("registration"))
                usermemo = CStr(PSQLResult("usermemo"))
                steplimit = Int(PSQLResult("steplimit"))
                machinelimit = Int(PSQLResult("machinelimit"))
                expirationdate = CDate(PSQLResult("expirationdate"))
                expired = Int(PSQLResult("expired"))
                accessdate = CStr(PSQLResult("accessdate"))
                createdate = CStr(PSQLResult("createdate"))

                '表示するDatagrid
                DataGridViewUsers.Rows.Add(New Object() {False, username, usermemo, accessdate, createdate})

            End If

        Next
    End Sub

    Private Sub ButtonUsersReload_Click(sender As Object, e As EventArgs) Handles ButtonUsersReload.Click
        UserDBList()
    End Sub

    ''' <summary>
    ''' Handles each checked row in turn. It removes the userinfomain record, drops the user's
    ''' database and then the role, and removes the FTP account. The grid is refreshed once after
    ''' all rows are done.
    ''' </summary>
    Private Sub ButtonUsersDelete_Click(sender As Object, e As EventArgs) Handles ButtonUsersDelete.Click
        Dim sqlcmd As String
        For i = 0 To DataGridViewUsers.Rows.Count - 1
            If DataGridViewUsers.Rows(i).Cells("ColumnUsersSelect").Value = True Then
                Dim selectedusername As String
                selectedusername = DataGridViewUsers.Rows(i).Cells("ColumnUsersUserName").Value

                'ユーザーの削除
                sqlcmd = "delete from userinfomain where username = '" & Replace(selectedusername, "'", "''") & "';"
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)

                '1.PostgreSQLのユーザの削除（ユーザーが所有するDBを先に削除）
                sqlcmd = "drop database if exists " & selectedusername & " with (force);"
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
                sqlcmd = "drop user if exists " & selectedusername & ";"
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)

                '2.FTPへのユーザの削除
                Dim ftpdelcmd As String
                ftpdelcmd = """C:\Program Files\Simple FTP Server\bin\"
                ' QuoteArgument wraps the name so that it reaches the tool as a single argument.
                ftpdelcmd &= "ftcdel.exe"" -u " & QuoteArgument(selectedusername)
                Doscmd_execute(ftpdelcmd)

            End If
        Next
        UserDBList()
    End Sub
    ''' <summary>
    ''' Only the first checked row is used. Exit Sub leaves after the boxes are filled, and Exit For
    ''' leaves when no record is found, so later checked rows are ignored in both cases.
    ''' </summary>
    Private Sub ButtonUsersEdit_Click(sender As Object, e As EventArgs) Handles ButtonUsersEdit.Click
        Dim sqlcmd As String
        For i = 0 To DataGridViewUsers.Rows.Count - 1
            If DataGridViewUsers.Rows(i).Cells("ColumnUsersSelect").Value = True Then
                Dim selectedusername As String
                TextBoxUserUserName.ReadOnly = True
                selectedusername = DataGridViewUsers.Rows(i).Cells("ColumnUsersUserName").Value
                TextBoxUsersUserName.Text = selectedusername
                sqlcmd = "select * from userinfomain where username = '" & Replace(selectedusername, "'", "''") & "';"
                'Store to the list
                If PSQLExistRecord(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd) Then
                    'userinfomainファイルがあった。
                    'Using公式　http://www.atmarkit.co.jp/fdotnet/dotnettips/098dbaccess/dbaccess.html
                    PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
                    PSQLResult.Read()
                    ' The password box is cleared because only a hash is stored. Submitting with
                    ' it blank leaves the existing password unchanged.
                    TextBoxUsersPassword.Text = ""
                    TextBoxUsersMemo.Text = CStr(PSQLResult("usermemo"))
                    TextBoxUsersUpdatedDate.Text = CStr(PSQLResult("accessdate"))
                    TextBoxUsersCreatedDate.Text = CStr(PSQLResult("createdate"))
                    Exit Sub

                End If
                Exit For
            End If
        Next
    End Sub

    Private Sub ButtonUsersSubmit_Click(sender As Object, e As EventArgs) Handles ButtonUsersSubmit.Click
        'This is for use
        Dim tempsqlcmd As String
        Dim date_now As Date = Date.Now
        Dim year As Integer
        Dim month As Integer
        Dim day As Integer
        year = date_now.Year
        month = date_now.Month
        day = date_now.Day
        Dim sqlcmd As String
        Dim currenttime As String
        currenttime = date_now.TimeOfDay.ToString

        ' The regex runs on the untrimmed text, so a name with a leading or trailing space is
        ' rejected rather than trimmed.
        If Trim(TextBoxUsersUserName.Text) <> "" AndAlso IsUnquotedIdentifier(TextBoxUsersUserName.Text) Then


            '新しくユーザー追加する場合にする事
            '1.PostgreSQLの場合（共通）：マスターDBにｔables追加

            'マスター
            'このDBにユーザー情報を格納する。取り扱いが強力に
            sqlcmd = "select * from userinfomain;"
            'Store to the list
            If PSQLExistTable(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd) = False Then
                ' Both master tables are created together, and only when userinfomain is missing.
                sqlcmd = "create table userinfomain(username varchar(32) primary key, userpassword text, registration text, usermemo text, steplimit int, machinelimit int, expirationdate date, expired int, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP);"
                'table作成の場合はプライベートに
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
                sqlcmd = "create table machinename(machinename varchar(64) primary key, machineowner varchar(32), machineuse int, machineaddress text, machineos text, machinememo text, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP);"
                'table作成の場合はプライベートに
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
            End If
            Dim username As String
            Dim user_password As String
            Dim usermemo As String
            'まず権限関係
            Dim registration As String
            Dim steplimit As Int64
            Dim machinelimit As Int32
            Dim expirationdate As String
            Dim expired As Int32
            Dim accessdate As String
            Dim createdate As String

            ' Lowercasing matches PostgreSQL, which folds unquoted identifiers to lower case. This
            ' keeps the role and database names the same as the stored username.
            username = TextBoxUsersUserName.Text.ToLower
            user_password = TextBoxUsersPassword.Text
            usermemo = TextBoxUsersMemo.Text
            usermemo = Trim(Replace(usermemo, "'", "''"))
            ' These defaults are applied on every submit, so the update branch also resets
            ' registration, limits, expiry and expired for an existing user.
            registration = "Free"
            steplimit = -1
            machinelimit = 2
            ' The date parts are not zero-padded, so month 3 and day 5 give "-3-5" in the string.
            expirationdate = CStr(year) & "-" & CStr(month) & "-" & CStr(day)
            expired = 0
            ' NOW() is put into the insert statements without quotes, so the server evaluates it.
            accessdate = "NOW()"
            createdate = "NOW()"

            Dim username_sql As String = Replace(username, "'", "''")
            Dim user_password_sql As String = Replace(user_password, "'", "''")
            ' HashPassword uses a new random salt on each call, so the same password gives a
            ' different stored value every time.
            Dim user_password_hash As String = HashPassword(user_password)

            ' A failed connection to a database named after the user is taken to mean the database
            ' does not exist yet.
            If PSQLConnect(LoginInfo_PSQLROOT, username) = False Then
                Dim db_cmd As String
                db_cmd = "create database " & username & ";"
                PSQL_dos_execute(PostgreSQLPath_root, LoginInfo_PSQLROOT, db_cmd)

            End If


            'ユーザー登録
            Dim ftpaddcmd As String
            '1.PostgreSQLのユーザー登録
            tempsqlcmd = "create user " & username & " with password '" & user_password_sql & "';"
            ' For an existing role this create fails in PostgreSQL. The alter that follows applies
            ' the password, and it is skipped when the box is empty.
            PSQL_dos_execute(PostgreSQLPath_root, LoginInfo_PSQLROOT, tempsqlcmd)
            tempsqlcmd = "alter user " & username & " with password '" & user_password_sql & "';"
            '既存ユーザーでパスワードが空の場合はパスワードを変えない
            If user_password <> "" Then PSQL_dos_execute(PostgreSQLPath_root, LoginInfo_PSQLROOT, tempsqlcmd)

            '3.新ユーザーに権利を与える
            tempsqlcmd = "alter database " & username & " owner to " & username & ";"
            ' The new role is given ownership of its own database.
            PSQL_dos_execute(PostgreSQLPath_root, LoginInfo_PSQLROOT, tempsqlcmd)
            '2.FTPへのユーザー登録
            sqlcmd = "select * from userinfomain where username = '" & username_sql & "';"
            ' An existing record means an edit, so the FTP account is modified with ftcmod.
            ' Otherwise it is added with ftcadd.
            If PSQLExistRecord(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd) = True Then
                '既存ユーザーでの場合
                ftpaddcmd = """C:\Program Files\Simple FTP Server\bin\"
                ftpaddcmd &= "ftcmod.exe"" -u " & username & " -p " & QuoteArgument(user_password) & " -d ""\\ftpserver.example\ftp\LocalUser\" & username & """"
                ' With an empty password the FTP account is left untouched, matching the skipped
                ' alter user above.
                If user_password <> "" Then Doscmd_execute(ftpaddcmd)
                'ユーザ登録に成功したので、SQLにファイル名を記録する
                sqlcmd = ""
                ' All the updates are joined into one string and sent in a single call. The
                ' password hash is replaced only when a new password was typed.
                If user_password <> "" Then sqlcmd &= "update userinfomain set userpassword = '" & user_password_hash & "' where username = '" & username_sql & "';"
                sqlcmd &= "update userinfomain set registration = '" & registration & "' where username = '" & username_sql & "';"
                sqlcmd &= "update userinfomain set usermemo = '" & usermemo & "' where username = '" & username_sql & "';"
                sqlcmd &= "update userinfomain set steplimit = " & Trim(Str(steplimit)) & " where username = '" & username_sql & "';"
                sqlcmd &= "update userinfomain set machinelimit = " & Trim(Str(machinelimit)) & " where username = '" & username_sql & "';"
                sqlcmd &= "update userinfomain set expirationdate = '" & expirationdate & "' where username = '" & username_sql & "';"
                sqlcmd &= "update userinfomain set expired = " & Trim(Str(expired)) & " where username = '" & username_sql & "';"
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)

            Else
                '新規の場合
                ftpaddcmd = """C:\Program Files\Simple FTP Server\bin\"
                ftpaddcmd &= "ftcadd.exe"" -u " & username & " -p " & QuoteArgument(user_password) & " -d ""\\ftpserver.example\ftp\LocalUser\" & username & """"
                ' For a new user the FTP account is always added, even when the password is empty.
                Doscmd_execute(ftpaddcmd)
                'ユーザ登録に成功したので、SQLにファイル名を記録する
                sqlcmd = ""
                ' Values must follow the column order of the userinfomain table created above,
                ' from username through createdate.
                sqlcmd &= "insert into userinfomain values('"
                sqlcmd &= username_sql & "', '"
                sqlcmd &= user_password_hash & "', '"
                sqlcmd &= registration & "', '"
                sqlcmd &= usermemo & "', "
                sqlcmd &= Trim(Str(steplimit)) & ", "
                sqlcmd &= Trim(Str(machinelimit)) & ", '"
                sqlcmd &= expirationdate & "', "
                sqlcmd &= Trim(Str(expired)) & ", "
                sqlcmd &= accessdate & ", "
                sqlcmd &= createdate & ");"
                PSQLConnectExecute(LoginInfo_PSQLROOT, DBName_uitest, sqlcmd)
            End If

            ' The user's own tables are created in the user's database while connected as root,
            ' and each create is followed by an ALTER TABLE that gives ownership to the user's
            ' role.
            sqlcmd = "select * from maindb;"
            'Store to the list
            If PSQLExistTable(LoginInfo_PSQLROOT, username, sqlcmd) = False Then
                sqlcmd = "create table maindb(mainid int primary key, rootid int, prvid int, mainappname text, memo text, machinename varchar(64), username varchar(32), statusid int, ftporlocal varchar(5), mainapppath text, waitexecute int, waitclick int, lifelimit int, roopnumber int, roopcount int, hide int, enableui text, clickui text, duplicateui text, othersettings text, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP, realtime int, tempflag2 int, tempflag3 int, tempflag4 int, tempflag5 int);"
                sqlcmd &= "ALTER TABLE maindb OWNER TO " & username & ";"
                'table作成の場合はプライベートに
                PSQLConnectExecute(LoginInfo_PSQLROOT, username, sqlcmd)
            End If

            'Machine
            sqlcmd = "select * from providedmachine;"
            'Store to the list
            If PSQLExistTable(LoginInfo_PSQLROOT, username, sqlcmd) = False Then
                ' Uses the same columns as the shared machinename table.
                sqlcmd = "create table providedmachine(machinename varchar(64) primary key, machineowner varchar(32), machineuse int, machineaddress text, machineos text, machinememo text, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP);"
                sqlcmd &= "ALTER TABLE providedmachine OWNER TO " & username & ";"
                'table作成の場合はプライベートに
                PSQLConnectExecute(LoginInfo_PSQLROOT, username, sqlcmd)
            End If


            'Usersファイルの作成
            sqlcmd = "select * from userinfo;"
            'Store to the list
            If PSQLExistTable(LoginInfo_PSQLROOT, username, sqlcmd) = False Then
                ' userinfo has an extra updatestatus column. The insert below gives ten values, so
                ' updatestatus takes its default.
                sqlcmd = "create table userinfo(username varchar(32) primary key, userpassword text, registration text, usermemo text, steplimit int, machinelimit int, expirationdate date, expired int, accessdate timestamp DEFAULT CURRENT_TIMESTAMP, createdate timestamp DEFAULT CURRENT_TIMESTAMP, updatestatus int);"
                sqlcmd &= "ALTER TABLE userinfo OWNER TO " & username & ";"
                'table作成の場合はプライベートに
                PSQLConnectExecute(LoginInfo_PSQLROOT, username, sqlcmd)
            End If
            'userとレコードを挿入する
            sqlcmd = "select * from userinfo where username = '" & username_sql & "';"
            'Store to the list
            If PSQLExistRecord(LoginInfo_PSQLROOT, username, sqlcmd) = True Then
                'ユーザーレコードが存在している場合古いものをSEQUENCEをキープする必要あり。
                sqlcmd = ""
                ' For an existing userinfo record only the memo is updated.
                sqlcmd &= "update userinfo set usermemo = '" & usermemo & "' where username = '" & username_sql & "';"
            Else
                sqlcmd = ""
                sqlcmd &= "insert into userinfo values('"
                sqlcmd &= username_sql & "', '"
                ' The password column of userinfo is set to an empty string, not the hash.
                sqlcmd &= "', '"
                sqlcmd &= registration & "', '"
                sqlcmd &= usermemo & "', "
                sqlcmd &= Trim(Str(steplimit)) & ", "
                sqlcmd &= Trim(Str(machinelimit)) & ", '"
                sqlcmd &= expirationdate & "', "
                sqlcmd &= Trim(Str(expired)) & ", "
                sqlcmd &= accessdate & ", "
                sqlcmd &= createdate & ");"
            End If
            PSQLConnectExecute(LoginInfo_PSQLROOT, username, sqlcmd)

            ' Only the last statement built here is shown in TextBoxMainSQL.
            TextBoxMainSQL.Text = sqlcmd
            UserDBList()
        End If

    End Sub


    'PostgreSQLの引用符なし識別子の規則（ユーザー名はロール名・DB名としてそのまま使う）
    Private Shared Function IsUnquotedIdentifier(name As String) As Boolean
        ' The first character must be a letter, an underscore or a non-ASCII character, and later
        ' characters may also be digits or $. For example, "user1" passes while "1user", "my-user"
        ' and "" fail.
        Return System.Text.RegularExpressions.Regex.IsMatch(name, "^[A-Za-z_\u0080-\uFFFF][A-Za-z0-9_$\u0080-\uFFFF]*$")
    End Function

    'パスワードはソルト付きハッシュ（PBKDF2）で保存する："ソルト:ハッシュ"（Base64）
    Private Shared Function HashPassword(password As String) As String
        ' Creates a 16-byte random salt with 10000 iterations. The result is the salt and a
        ' 32-byte key, each Base64-encoded and joined by ":", giving 24 and 44 characters.
        Using pbkdf2 As New System.Security.Cryptography.Rfc2898DeriveBytes(password, 16, 10000)
            Return Convert.ToBase64String(pbkdf2.Salt) & ":" & Convert.ToBase64String(pbkdf2.GetBytes(32))
        End Using
    End Function

    'コマンドライン引数として1つの値を引用符で囲む
    Private Shared Function QuoteArgument(value As String) As String
        ' Each double quote becomes two, and any run of backslashes right before it is doubled.
        ' For example, a"b becomes a""b.
        Dim escaped As String = System.Text.RegularExpressions.Regex.Replace(value, "(\\*)""", "$1$1""""")
        ' Trailing backslashes are doubled so that they do not swallow the closing quote. For
        ' example, ab\ becomes "ab\\".
        escaped = System.Text.RegularExpressions.Regex.Replace(escaped, "(\\+)$", "$1$1")
        Return """" & escaped & """"
    End Function

    Private Sub ButtonUsersClose_Click(sender As Object, e As EventArgs) Handles ButtonUsersClose.Click
        ' Hide does not raise FormClosed, so closing with this button does not restart
        ' UICrawlerAgent.Timer1.
        Me.Hide()
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

    End Sub
End Class
