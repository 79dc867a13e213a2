Option Compare Text

Imports System.ComponentModel
Imports Npgsql
Imports System.Threading
Imports System.Timers
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls declared WithEvents here can be bound by the Handles clauses in this part of
    ''' the class. DataGridViewFileUpload holds the machine list that MachineDBList fills. Its
    ''' check-box column decides the machineuse values that the grid handlers write back to the
    ''' providedmachine table.
    ''' </summary>
    Friend WithEvents TextBoxUserInformationMachineLimit As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationExpired As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationUserMemo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationCreatedDate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationUpdatedDate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationUserName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationNewPasswordConfirm As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUserInformationExpirationDate As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewFileUpload As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxFTPMachineName As System.Windows.Forms.TextBox
    Friend WithEvents ColumnMachineUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnMachineMachineName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Shows the registration text read from the Software\UIC\Regist registry value.
    ''' ButtonRegistrationSubmit_Click reads it back, trims it and stores it.
    ''' </summary>
    Friend WithEvents TextBoxUserInformationRegistration As System.Windows.Forms.TextBox

#Region "Shared Member"
    '機能制限

    ' RSA暗号化用の公開鍵

    'FTPファイルマシン一覧

    'ログイン情報
    Public Logininfo As LoginInfost
    ''' <summary>
    ''' Logininfo_LS is passed to every userinfo query in this part of the class. Logininfo is used
    ''' for the providedmachine queries and for the FTP credentials. Both paths pass
    ''' Logininfo.UserId as the user argument.
    ''' </summary>
    Public Logininfo_LS As LoginInfost

    'マシン名
    Public machinename As String

    'ライセンス情報Activate Freeモードにするため
    Public UICLicense As String
    ''' <summary>
    ''' Declared as String, so the True and False assigned in ButtonRegistrationSubmit_Click are
    ''' stored as the text "True" and "False".
    ''' </summary>
    Public UICActivated As String

#End Region
    '機能制御するため
    Public _tabPageManager As WindowsApplication1.TabPageManager

    'マシンライセンス
    Public Mchinelimit As Integer


#Region "MachineDBList"
    ''' <summary>
    ''' Rebuilds the machine grid from every providedmachine row, ordered by machine name, with one
    ''' grid row per database row. When PSQLExistRecord reports no rows, the grid is left empty and
    ''' the handler wiring is not touched.
    ''' </summary>
    Public Sub MachineDBList()
        Dim machineuse As Boolean

        Dim machineaddress_ As String
        Dim machinename_ As String
        Dim machineowner_ As String
        Dim machinememo_ As String
        Dim machineos_ As String
        Dim createdate As String
        Dim accessdate As String
        Dim machineuse_ As String

        Dim ssql As String

        Dim machineos(20) As String
        machineos(1) = "Win95"
        machineos(2) = "Win98"
        machineos(3) = "WinMe"
        machineos(10) = "NT3.5"
        machineos(11) = "NT4"
        machineos(12) = "Win2000"
        machineos(13) = "WinXP"
        machineos(14) = "Server2003"
        machineos(20) = "Vista"

        Dim DataGridViewCellStyle As New DataGridViewCellStyle

        ' The grid is cleared before the existence check. An empty table therefore shows an empty
        ' grid instead of the rows from the last load.
        DataGridViewFileUpload.Rows.Clear()

        ssql = "select * from providedmachine order by machinename;"
        ' The query first goes through PSQLExistRecord. Only then is it run by PSQLConnectExecute,
        ' whose reader is read from PSQLResult in the loop below.
        If PSQLExistRecord(Logininfo, Logininfo.UserId, ssql) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, ssql)
            ' The handler is detached while filling. Otherwise each Rows.Add could raise
            ' CellValueChanged, which would run the limit check and write every row back to the
            ' database during the load.
            RemoveHandler DataGridViewFileUpload.CellValueChanged, AddressOf DataGridViewFileUpload_CellValueChanged
            While PSQLResult.Read
                ' Each column value is converted implicitly to String. A DBNull in any of these
                ' columns raises an exception out of this method, because it has no Try block.
                machinename_ = PSQLResult.Item("machinename")
                machineowner_ = PSQLResult.Item("machineowner")
                machineuse_ = PSQLResult.Item("machineuse")           '' machineuse
                machineaddress_ = PSQLResult.Item("machineaddress")   '' ipaddress
                machineos_ = PSQLResult.Item("machineos")             '' machinefeature
                machinememo_ = PSQLResult.Item("machinememo")         '' memo
                accessdate = PSQLResult.Item("accessdate")            '' accessdate
                createdate = PSQLResult.Item("createdate")            '' createdate

                ' machineuse is stored as text, and only "1" gives a checked box. "0", an empty
                ' string or any other value shows unchecked.
                If machineuse_ = "1" Then
                    machineuse = True
                Else
                    machineuse = False
                End If


                With Me.DataGridViewFileUpload
                    ' The argument order must match the grid's column order. The check box is
                    ' column 0, the machine name column 1 and the owner column 2. The selection
                    ' and dirty-state handlers read the grid by these indexes.
                    .Rows.Add(
              machineuse, _
              machinename_, _
              machineowner_, _
              machineos_, _
              machinememo_, _
              machineaddress_, _
              accessdate, _
              createdate)

                End With

            End While
            ' The handler is re-attached only on the branch that detached it, so it is never
            ' attached twice.
            AddHandler DataGridViewFileUpload.CellValueChanged, AddressOf DataGridViewFileUpload_CellValueChanged

        End If

    End Sub

#End Region

#Region "FTP Upload"

#Region "FTP Download"

    ''' <summary>
    ''' Does nothing when no item is selected in lviFolder. The first selected item's text is the
    ''' remote file name and the suggested local name. It is fetched from the FTPMachineName path
    ''' that the grid selection last set.
    ''' </summary>
    Private Sub ButtonFTPFileDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFTPFileDownload.Click
        Try

            If lviFolder.SelectedItems.Count = 0 Then Exit Sub
            Dim downloadfile As String = lviFolder.SelectedItems(0).Text

            Me.SaveFileDialogFTPDownload.FileName = downloadfile

            Dim result As DialogResult = Me.SaveFileDialogFTPDownload.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then

                Dim url As New Uri("ftp://" & FTPMachineName & "/" & downloadfile)
                Dim str As String = SaveFileDialogFTPDownload.FileName
                Dim requestDownload As System.Net.FtpWebRequest


                ' WebRequest.Create returns an FtpWebRequest for the ftp scheme, so this CType
                ' succeeds.
                requestDownload = CType(WebRequest.Create(url), FtpWebRequest)
                'ユーザー名およびパスワードを通知する
                requestDownload.Credentials = New NetworkCredential(Logininfo.UserId, Logininfo.UserLawPassword)
                '.ダウンロードの場合は「RETR」を指定する
                requestDownload.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
                'リクエスト後に閉じる
                requestDownload.KeepAlive = False
                ' Binary mode sends the bytes unchanged, so line endings in text files are not
                ' rewritten during the transfer.
                requestDownload.UseBinary = True
                'パッシブモードを有効にする
                requestDownload.UsePassive = True

                ' GetResponse sends the download command. A missing file or a rejected login
                ' throws a WebException here, which the Catch below handles.
                Dim responseDownload As FtpWebResponse = CType(requestDownload.GetResponse(), FtpWebResponse)
                Dim downloadStream As Stream = responseDownload.GetResponseStream()

                ' FileMode.Create empties any existing file at the chosen path before the download
                ' is written.
                Dim file As New FileStream(str, FileMode.Create, FileAccess.Write)
                ' Copies in 1024-byte chunks until Read returns 0, which marks the end of the
                ' stream. A 2500-byte file is read as 1024, 1024, 452 and then 0.
                Dim buffer As Byte() = New Byte(1023) {}


                Dim size As Integer
                Do
                    size = downloadStream.Read(buffer, 0, buffer.Length)

                    If size = 0 Then
                        Exit Do
                    End If

                    ' Only size bytes are written, because the last read usually fills just part
                    ' of the buffer.
                    file.Write(buffer, 0, size)
                Loop
                ' The local file is closed before the network stream and the response, so the data
                ' is flushed to disk once the loop ends.
                file.Close()
                downloadStream.Close()
                responseDownload.Close()
            End If
        Catch
            ' Any exception ends the download with only the handler name passed to AddErrorLog,
            ' and no message is shown to the user.
            AddErrorLog("ButtonFTPFileDownload_Click")
        End Try
    End Sub

#End Region

#Region "FTP Delete"

    ''' <summary>
    ''' Deletes the first selected remote file and then reloads the listing. There is no
    ''' selection-count check here, so with nothing selected SelectedItems(0) throws, the Catch logs
    ''' it and no request is sent.
    ''' </summary>
    Private Sub ButtonFTPFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFTPFileDelete.Click
        Try

            Dim deletefile As String = lviFolder.SelectedItems(0).Text

            Dim url As New Uri("ftp://" & FTPMachineName & "/" & deletefile)

            Dim requestDelete As FtpWebRequest
            requestDelete = CType(WebRequest.Create(url), FtpWebRequest)

            'ユーザー名およびパスワードを通知する
            requestDelete.Credentials = New NetworkCredential(Logininfo.UserId, Logininfo.UserLawPassword)
            '.　FtpWebRequest.Method プロパティにコマンドを設定する
            requestDelete.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            ' GetResponse is what sends the delete command to the server. The response is closed
            ' at once because its content is not used.
            Dim responseDelete As FtpWebResponse = CType(requestDelete.GetResponse(), FtpWebResponse)
            responseDelete.Close()

            Call FileUpload_ShowFolder()
        Catch
            AddErrorLog("ButtonFTPFileDelete_Click")
        End Try
    End Sub

#End Region

#Region "FTP Upload"
    ''' <summary>
    ''' Sends the local file named in TextBoxUploadFilePath. The remote name is the text after the
    ''' last directory separator. For "C:\data\report.csv", LastIndexOf gives 7 and Substring(8)
    ''' gives "report.csv". With no separator, -1 + 1 = 0 keeps the whole text.
    ''' </summary>
    Private Sub ButtonFTPFileUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFTPFileUpload.Click
        Try
            Dim uploadfilename As String = TextBoxUploadFilePath.Text
            Dim url As New Uri("ftp://" & FTPMachineName & "/" & uploadfilename.Substring(uploadfilename.LastIndexOf(Path.DirectorySeparatorChar) + 1))
            Dim requestUpload As FtpWebRequest = CType(WebRequest.Create(url), FtpWebRequest)


            'ユーザー名およびパスワードを通知する
            requestUpload.Credentials = New NetworkCredential(Logininfo.UserId, Logininfo.UserLawPassword)
            requestUpload.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            'リクエスト後に閉じる
            requestUpload.KeepAlive = False
            ' Binary mode keeps the uploaded bytes identical to the local file.
            requestUpload.UseBinary = True
            'パッシブモードを有効にする
            requestUpload.UsePassive = True

            ' The request stream is opened before the local file. An unreadable local path
            ' therefore fails after the FTP connection has been made, and the Catch logs it.
            Dim uploadStream As Stream = requestUpload.GetRequestStream()
            Dim file As New FileStream(uploadfilename, FileMode.Open, FileAccess.Read)
            Dim buffer As Byte() = New Byte(1023) {}
            Do
                Dim size As Integer = file.Read(buffer, 0, buffer.Length)
                If size = 0 Then Exit Do
                uploadStream.Write(buffer, 0, size)
            Loop
            ' The upload stream has to be closed before GetResponse. Closing it completes the
            ' transfer, and GetResponse then returns the server's final status.
            file.Close()
            uploadStream.Close()

            Dim responseUpload As FtpWebResponse = CType(requestUpload.GetResponse(), FtpWebResponse)
            responseUpload.Close()

            ' Reloads the remote listing so that the new file appears.
            Call FileUpload_ShowFolder()
        Catch
            AddErrorLog("ButtonFTPFileUpload_Click")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The dialog result is not checked here. The chosen path reaches the text box only through the
    ''' FileOk handler.
    ''' </summary>
    Private Sub ButtonFileUploadShowDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFileUploadShowDialog.Click
        OpenFileDialogFTPUpload.ShowDialog()
    End Sub

    Private Sub ButtonFTPFileReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFTPFileReload.Click
        FileUpload_ShowFolder()
    End Sub

    ''' <summary>
    ''' FileOk is raised only when the user confirms, so a cancelled dialog leaves the previous path
    ''' in place.
    ''' </summary>
    Private Sub OpenFileDialogFTPUpload_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogFTPUpload.FileOk
        TextBoxUploadFilePath.Text = OpenFileDialogFTPUpload.FileName
    End Sub

#End Region

#Region "マシンリストを表示"

    ''' <summary>
    ''' Counts the checked rows in the whole grid against Mchinelimit. With Mchinelimit 1 and two
    ''' rows checked, checkcnt is 2, so the row just changed is unchecked. That assignment raises
    ''' this event again while it is attached. The nested call then finds the count within the limit
    ''' and writes the rows before this call continues.
    ''' </summary>
    Private Sub DataGridViewFileUpload_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewFileUpload.CellValueChanged

        '*** そのままでチェックボックスが反映されないため再出力を行う
        Dim I As Integer
        Dim checkcnt As Integer = 0
        Dim rowmachinename As String
        Dim SSQL As String

        ' check machinelimit
        For I = 0 To DataGridViewFileUpload.Rows.Count - 1
            If DataGridViewFileUpload.Rows(I).Cells("ColumnMachineUse").Value = True Then
                checkcnt = checkcnt + 1
            End If
        Next
        If checkcnt > Mchinelimit Then
            System.Windows.Forms.MessageBox.Show("Machine cannot be added any more.", "Machine Limit", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            DataGridViewFileUpload.Rows(e.RowIndex).Cells("ColumnMachineUse").Value = False
        End If

        'changed flag update to database
        For I = 0 To DataGridViewFileUpload.Rows.Count - 1
            rowmachinename = DataGridViewFileUpload.Rows(I).Cells("ColumnMachineMachineName").Value
            If DataGridViewFileUpload.Rows(I).Cells("ColumnMachineUse").Value = True Then
                SSQL = "update providedmachine set machineuse = 1 where machinename = '" & Replace(rowmachinename, "'", "''") & "';"
            Else
                SSQL = "update providedmachine set machineuse = 0 where machinename = '" & Replace(rowmachinename, "'", "''") & "';"
            End If
            PSQLConnectExecute(Logininfo, Logininfo.UserId, SSQL)
        Next

        DataGridViewFileUpload.RefreshEdit()

    End Sub

    ''' <summary>
    ''' A check-box cell does not raise CellValueChanged until its edit is committed. Committing as
    ''' soon as column 0 becomes dirty makes each click reach the limit check and the database
    ''' update at once.
    ''' </summary>
    Private Sub DataGridViewFileUpload_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewFileUpload.CurrentCellDirtyStateChanged

        If DataGridViewFileUpload.CurrentCellAddress.X = 0 Then

            If DataGridViewFileUpload.IsCurrentCellDirty Then
                DataGridViewFileUpload.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

        End If

    End Sub

#End Region

#Region "リスト選択時にファイルアップロード一覧を更新"

    Private Sub DataGridViewFileUpload_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewFileUpload.SelectionChanged

        If DataGridViewFileUpload.SelectedRows.Count > 0 Then
            Dim selectedname As String = DataGridViewFileUpload.Item(1, DataGridViewFileUpload.SelectedRows(0).Index).Value
            Dim machinetype As String = DataGridViewFileUpload.Item(2, DataGridViewFileUpload.SelectedRows(0).Index).Value
            TextBoxFTPMachineName.Text = selectedname
            If machinetype = "root" Then
                FTPMachineName = Logininfo.ServerAddress & "/" & selectedname
            Else
                FTPMachineName = selectedname & "/" & selectedname
            End If
            FileUpload_ShowFolder()
        End If
    End Sub

#End Region

#Region "タブページユーザー情報"
    ''' <summary>
    ''' TimerExecute is turned off whenever this tab is entered, and nothing here turns it back on.
    ''' </summary>
    Private Sub TabPageUserInformation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageUserInformation.Enter
        TimerExecute.Enabled = False
        UserInformationList()
    End Sub

    ''' <summary>
    ''' Fills the user-information tab from the first row that the userinfo query returns, with no
    ''' username filter. The license text and the registration text come from the registry value,
    ''' not from the table.
    ''' </summary>
    Public Sub UserInformationList()

        Dim tempdate As DateTime
        Dim datecurrent As Date
        Dim username As String
        Dim userpassword As String
        Dim usermemo As String
        Dim registration As String
        Dim steplimit As Integer
        Dim machinelimit As Integer
        Dim expirationdate As Date
        Dim expired As Integer
        Dim accessdate As String
        Dim createdate As String


        Dim ssql As String
        Dim loglist(7) As String
        Dim DataGridViewCellStyle As New DataGridViewCellStyle

        tempdate = DateTime.Now
        datecurrent = tempdate.Date

        ssql = "select * from userinfo;"

        If PSQLExistRecord(Logininfo_LS, Logininfo.UserId, ssql) = True Then
            PSQLConnectExecute(Logininfo_LS, Logininfo.UserId, ssql)
            ' The result of Read is not checked. The method relies on PSQLExistRecord having just
            ' found at least one row.
            PSQLResult.Read()

            username = PSQLResult.Item("username")                '' username
            userpassword = PSQLResult.Item("userpassword")        '' userpassword
            usermemo = PSQLResult.Item("usermemo")                '' usermemo
            steplimit = Int(PSQLResult.Item("steplimit"))         '' steplimit
            machinelimit = Int(PSQLResult.Item("machinelimit"))   '' machinelimit
            expirationdate = PSQLResult.Item("expirationdate")    '' expirationdate
            expired = Int(PSQLResult.Item("expired"))             '' expired
            accessdate = PSQLResult.Item("accessdate")            '' accessdate
            createdate = PSQLResult.Item("createdate")            '' createdate

            ' Reads the same registry value that ButtonRegistrationSubmit_Click writes, so the tab
            ' shows what was last submitted.
            registration = Reg_Read("Software\UIC\Regist", "1")

            TextBoxUserInformationDataStoreServerAddress.Text = Logininfo.ServerAddress
            TextBoxUserInformationDataStoreServerPortNumber.Text = Logininfo.ServerPort
            TextBoxUserInformationUserName.Text = username
            TextBoxUserInformationUserPassword.Text = userpassword
            TextBoxUserInformationUserMemo.Text = usermemo
            ' Str puts a leading space before non-negative numbers, and Trim removes it. Str(5) is
            ' " 5", which is shown as "5".
            TextBoxUserInformationStepLimit.Text = Trim(Str(steplimit))
            TextBoxUserInformationMachineLimit.Text = Trim(Str(machinelimit))
            TextBoxUserInformationExpired.Text = Trim(Str(expired))
            TextBoxUserInformationUpdatedDate.Text = accessdate
            TextBoxUserInformationCreatedDate.Text = createdate

            ' These three boxes are overwritten with "-". The expired value set a few lines above
            ' is therefore never left on screen.
            TextBoxUserInformationExpirationDate.Text = "-"
            TextBoxUserInformationExpired.Text = "-"
            TextBoxUserInformationStepLimit.Text = "-"

            ' Under Option Compare Text, "beta" or "BETA" also counts as Beta. Any other text,
            ' including an empty value, shows Free Version.
            If registration = "Beta" Then
                TextBoxUserInformationLicense.Text = "Beta Version"
            Else
                TextBoxUserInformationLicense.Text = "Free Version"
            End If

            TextBoxUserInformationRegistration.Text = registration

        End If

    End Sub

    ''' <summary>
    ''' An empty or blank entry does nothing. Otherwise the trimmed text is saved to the registry as
    ''' typed, while the database receives only "Beta" or "Free". Beta sets Mchinelimit to 100,
    ''' shows tab page 1 and enables import and export. Any other text sets the limit to 1 and hides
    ''' or disables the same items.
    ''' </summary>
    Private Sub ButtonRegistrationSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRegistrationSubmit.Click
        Dim ssql As String
        Dim registration As String
        Try

            registration = Trim(TextBoxUserInformationRegistration.Text)
            If registration <> "" Then
                Reg_Write("Software\UIC\Regist", "1", registration)

                If registration = "Beta" Then

                    Freemode = False
                    UICActivated = True

                    UICLicense = "Beta"
                    ' Changing Mchinelimit leaves rows already checked in the grid as they are.
                    ' The new limit is applied on the next check-box change.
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

                ssql = ""
                ' Both UPDATE statements are joined into one string and run in a single call. The
                ' limit is written as quoted text, for example '100'.
                ssql = ssql & "update userinfo set registration = '" & UICLicense & "' where username = '" & Replace(Logininfo.UserId, "'", "''") & "';"
                ssql = ssql & "update userinfo set machinelimit = '" & Trim(Str(Mchinelimit)) & "' where username = '" & Replace(Logininfo.UserId, "'", "''") & "';"
                PSQLConnectExecute(Logininfo_LS, Logininfo.UserId, ssql)
                ' The reload fills TextBoxUserInformationMachineLimit from the stored
                ' machinelimit. This replaces the "100" or "1" set above with whatever the table
                ' now holds.
                UserInformationList()
            End If
        Catch ex As Exception
            AddErrorLog("ButtonRegistrationSubmit_Click")
        End Try

    End Sub

    ''' <summary>
    ''' The new password is encrypted with public_key before any check is made. The result is stored
    ''' only when the change passes every condition below.
    ''' </summary>
    Private Sub ButtonUserInfomationChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUserInfomationChangePassword.Click
        Dim ssql As String
        Dim username As String
        Dim userpassword As String
        Dim newpassword As String
        Dim newpasswordconfirm As String
        Dim cryptostr As String

        username = TextBoxUserInformationUserName.Text
        userpassword = Logininfo.UserPassword
        newpassword = TextBoxUserInformationNewPassword.Text
        newpasswordconfirm = TextBoxUserInformationNewPasswordConfirm.Text
        cryptostr = EncryptString(newpassword, public_key)

        ' Option Compare Text makes these comparisons ignore case. A new password that differs
        ' from the current one only in case counts as unchanged, and "Abcdefgh" matches a
        ' confirmation of "abcdefgh".
        If userpassword <> newpassword Then
            TextBoxUserInformationNewPassword.BackColor = Color.FromKnownColor(KnownColor.Window)
            TextBoxUserInformationNewPasswordConfirm.BackColor = Color.FromKnownColor(KnownColor.Window)

            ' Both conditions must hold. A matching seven-character password is rejected, while
            ' matching passwords of eight or more characters go on to the confirmation prompt.
            If newpassword = newpasswordconfirm And newpassword.Length >= 8 Then

                If MessageBox.Show("If you change your password, you have to login again.", "Information", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

                    '-write password
                    ssql = ""
                    ' Stores the encrypted password and sets updatestatus to 1 in one batch. The
                    ' form then closes, as the prompt warns that a new login is needed.
                    ssql = ssql & "update userinfo set userpassword = '" & cryptostr & "' where username = '" & Replace(username, "'", "''") & "';"
                    ssql = ssql & "update userinfo set updatestatus = 1 where username = '" & Replace(username, "'", "''") & "';"
                    PSQLConnectExecute(Logininfo_LS, Logininfo.UserId, ssql)

                    Me.Close()

                End If

            Else

                TextBoxUserInformationNewPassword.BackColor = System.Drawing.Color.LightPink
                TextBoxUserInformationNewPasswordConfirm.BackColor = System.Drawing.Color.LightPink
                System.Windows.Forms.MessageBox.Show("New Password is incorrect. (New Password has to be 8 characters or more.)", "Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)

            End If

        Else

            ' OK and Cancel are offered, but the button the user picks is not used.
            MessageBox.Show("Password was not chenged.", "Information", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Information)

        End If

    End Sub
#End Region

#Region "設定画面のタブインデックスを自動で設定する。"

    ''' <summary>
    ''' Acts as a one-shot trigger. Setting it to True renumbers the whole form, reports the count
    ''' and then resets the field to False, so reading it afterwards returns False.
    ''' </summary>
    <Category("追加プロパティ"), DefaultValue(GetType(Boolean), "False")> _
    <Description("Trueにすると画面の全コントロールのタブインデックスを自動で設定します。")> _
    Public Property SetAutoTabIndex() As Boolean
        Get
            Return Me._SetAutoTabIndex
        End Get
        Set(ByVal Value As Boolean)
            Me._SetAutoTabIndex = Value
            If Me._SetAutoTabIndex = True Then
                Dim i As Integer = Me.SettingAutoTabIndex(Me)
                System.Windows.Forms.MessageBox.Show(i & "件のタブインデックスを自動設定しました。", "自動設定", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Me._SetAutoTabIndex = False
            End If
        End Set
    End Property
    Private _SetAutoTabIndex As Boolean

    'TabIndex自動設定
    Public Function SettingAutoTabIndex(Optional ByVal ControlsInObject As Control = Nothing) As Integer
        '戻り値定義
        Dim Cnt As Integer = 0
        ' A call with no argument starts from the form itself.
        If ControlsInObject Is Nothing Then ControlsInObject = Me

        'コレクションの定義
        Dim Controls As New SortedList

        ' コントロールの要素をコレクションにする
        Dim tempDestTabIndex As Control
        ' Each key is Top and then Left, both padded to ten digits, so ordering the keys orders
        ' the controls top to bottom and then left to right. Top 8 and Left 120 give "0000000008"
        ' followed by "0000000120". A second control at the same position makes Add throw. The
        ' empty Catch then skips it, and it keeps its old TabIndex.
        For Each tempDestTabIndex In ControlsInObject.Controls
            Try

                '子コントロールは更に再帰する
                If True = HasChildControls(tempDestTabIndex) Then

                    Controls.Add(tempDestTabIndex.Top.ToString.PadLeft(10, "0"c) _
                    + tempDestTabIndex.Left.ToString.PadLeft(10, "0"c), tempDestTabIndex)
                    ' A container is numbered among its siblings and is also recursed into, so its
                    ' children are numbered from 0 within it. The counts from nested levels are
                    ' added to Cnt.
                    Cnt = Cnt + SettingAutoTabIndex(tempDestTabIndex)
                Else

                    '親コントロール
                    Controls.Add(tempDestTabIndex.Top.ToString.PadLeft(10, "0"c) _
                    + tempDestTabIndex.Left.ToString.PadLeft(10, "0"c), tempDestTabIndex)

                End If

            Catch ex As Exception
            End Try
        Next


        ' 各コントロールに設定する
        Dim i As Integer

        ' The controls get TabIndex 0 to n-1 in key order. Only indexes that actually change are
        ' counted, so three controls already set to 0, 1 and 2 add nothing.
        For i = 0 To Controls.Count - 1
            If DirectCast(Controls.GetByIndex(i), Control).TabIndex <> i Then
                DirectCast(Controls.GetByIndex(i), Control).TabIndex = i
                Cnt = Cnt + 1
            End If
        Next

        ' 処理した件数を返す
        Return Cnt

    End Function

    '2013/02/13追加 設定画面のタブインデックスを自動で設定する。
    ' 子コントロールを内包することができるかどうか調べます
    ' 引数
    ' Ctrl  :対象コントロール
    '次の場合 Trueが返ります。
    ' Panel
    ' GroupBox
    ' TabControl
    ' UserControl
    ' 上記コントロール以外（親コントロール）を判定した場合
    '   Falseが返ります。

    Public Function HasChildControls(ByVal Ctrl As System.Windows.Forms.Control) As Boolean

        ' Select Case True takes the first Case whose test is True. TypeOf also matches derived
        ' types, so a TabPage, which derives from Panel, is recursed into as well.
        Select Case True

            Case TypeOf Ctrl Is System.Windows.Forms.Panel, _
                        TypeOf Ctrl Is System.Windows.Forms.GroupBox, _
                        TypeOf Ctrl Is System.Windows.Forms.TabControl, _
                        TypeOf Ctrl Is System.Windows.Forms.UserControl

                Return True

            Case Else

                Return False

        End Select

    End Function

    ''' <summary>
    ''' Renumbers the whole form and ignores the count returned.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SettingAutoTabIndex()
    End Sub

#End Region

End Class

#Region "LoginInfoStruct"
''' <summary>
''' Holds the login details that this form reads. UserId and UserLawPassword form the FTP
''' credentials. ServerAddress and ServerPort are shown and used in the root FTP path. UserPassword
''' is compared in the password-change handler.
''' </summary>
Public Structure LoginInfost
    Public ServerAddress As String
    Public ServerPort As String
    Public UserId As String
    Public UserLawPassword As String
    Public UserPassword As String
End Structure
#End Region
