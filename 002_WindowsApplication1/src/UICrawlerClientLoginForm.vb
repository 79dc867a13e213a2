Option Compare Text

Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Npgsql
Imports System.Security.Cryptography
Imports System.Management
Imports System.Net

Public Class UICrawlerClientLoginForm

    ''' <summary>
    ''' Checks that all four connection fields are filled, looks the user up in the userinfo table,
    ''' and on a match stores the login in the registry and hands control to the main client form.
    ''' It then applies the license settings.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        ' Stays True only if every field passes. All four checks always run, so each blank field
        ' is highlighted at once rather than only the first one.
        Dim check As Boolean = True

        'Check for box
        If (Trim(TextBoxDataStoreServerName.Text) = "") Then
            TextBoxDataStoreServerName.BackColor = Color.LightPink
            check = False
        Else
            ' Resets a previously pink box to the normal window colour once the user has filled it
            ' in.
            TextBoxDataStoreServerName.BackColor = Color.FromKnownColor(Drawing.KnownColor.Window)
        End If

        If (Trim(TextBoxDataStorePortNumber.Text) = "") Then
            TextBoxDataStorePortNumber.BackColor = Color.LightPink
            check = False
        Else
            TextBoxDataStorePortNumber.BackColor = Color.FromKnownColor(Drawing.KnownColor.Window)
        End If

        If (Trim(UsernameTextBox.Text) = "") Then
            UsernameTextBox.BackColor = Color.LightPink
            check = False
        Else
            UsernameTextBox.BackColor = Color.FromKnownColor(Drawing.KnownColor.Window)
        End If

        If (Trim(PasswordTextBox.Text) = "") Then
            PasswordTextBox.BackColor = Color.LightPink
            check = False
        Else
            PasswordTextBox.BackColor = Color.FromKnownColor(Drawing.KnownColor.Window)
        End If

        ' Check and give our user feedback
        If check = True Then
            Dim server_address As String
            Dim server_port As String
            Dim user_password As String
            Dim user_password_md5 As String
            Dim user_name As String
            Dim user_password_enc As String

            server_address = TextBoxDataStoreServerName.Text
            server_port = TextBoxDataStorePortNumber.Text
            user_name = UsernameTextBox.Text
            user_password = PasswordTextBox.Text
            user_password_md5 = UICrawlerCommon.EncryptMD5(user_password)

            ' The shared Logininfo on the main form is filled before the lookup because
            ' PSQLExistTable receives it and presumably connects with these values.
            FormUICrawlerClient.Logininfo.ServerAddress = server_address
            FormUICrawlerClient.Logininfo.ServerPort = server_port
            ' The user id is lowercased, so "Admin" and "admin" query the same userinfo row.
            FormUICrawlerClient.Logininfo.UserId = user_name.ToLower
            FormUICrawlerClient.Logininfo.UserLawPassword = user_password
            FormUICrawlerClient.Logininfo.UserPassword = FormUICrawlerClient.Logininfo.UserLawPassword
            ' Assigned only after all four fields are set, so Logininfo_LS carries the same values
            ' as Logininfo at this point.
            FormUICrawlerClient.Logininfo_LS = FormUICrawlerClient.Logininfo

            Dim sql As String

            ' Doubling single quotes keeps a name inside the SQL literal, e.g. o'neil becomes
            ' 'o''neil'.
            sql = "SELECT * FROM userinfo WHERE username = '" + Replace(FormUICrawlerClient.Logininfo.UserId, "'", "''") + "';"
            ' Everything up to Me.Close, including the registry writes and enabling the main form,
            ' happens only when this returns True.
            If UICrawlerCommon.PSQLExistTable(FormUICrawlerClient.Logininfo, FormUICrawlerClient.Logininfo.UserId, sql) Then

                'PASSWORD ENC
                user_password_enc = UICrawlerCommon.EncryptString(user_password, FormUICrawlerClient.public_key)

                ' SAVE Login (Local reg)
                FormUICrawlerClient.UserPassword_enc = user_password_enc
                ' The password is written only in its form encrypted with public_key. The Info key
                ' records the current login under value names 0 and 4 to 7.
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "0", "Login")
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "4", server_address)
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "5", server_port)
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "6", user_name)
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "7", user_password_enc)

                'save Login (SAVE Reg)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "0", "Save")
                ' The Save key holds the same values. OreUILoginForm_Load reads them back to
                ' prefill this form on the next start.
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "4", server_address)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "5", server_port)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "6", user_name)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "7", user_password_enc)

                ' left information
                FormUICrawlerClient.Enabled = True
                FormUICrawlerClient.TextBoxUserInformationDataStoreServerAddress.Text = server_address
                FormUICrawlerClient.TextBoxUserInformationDataStoreServerPortNumber.Text = server_port

                ' Queries WMI for the network adapter configurations that report a MAC address.
                Dim Networks As New Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                Dim Networkcollection As Management.ManagementObjectCollection = Networks.Get
                ' Only the first adapter returned is inspected.
                Dim CurrentNework As Management.ManagementObject = Networkcollection(0)

                Dim Current_Username As String = CurrentNework("MacAddress").ToString

                ' IPAddress and IPSubnet are read only when the adapter has IP enabled. Index 0
                ' takes its first address and mask.
                If CType(CurrentNework("IPEnabled"), Boolean) Then

                    Dim IPs() As String = CType(CurrentNework("IPAddress"), String())
                    Dim SubnetMasks() As String = CType(CurrentNework("IPSubnet"), String())
                    Dim CurrentNetworkComputerName As String = CurrentNework("DNSHostName").ToString()
                    Dim FirstIP As String = IPs(0)
                    Dim Subnet As String = SubnetMasks(0)

                End If
                ' Releases the WMI collection and searcher after their values have been read.
                Networkcollection.Dispose()
                Networks.Dispose()

                ' The dialog closes before ExecuteDBList runs on the main form.
                Me.Close()


                FormUICrawlerClient.ExecuteDBList()
            Else
                ' On failure the form stays open with the entered values, so the user can correct
                ' them and retry.
                MessageBox.Show("Connection Failed.", "Account Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '' CHECK license
            Dim LIC As String
            ' This check runs after a blank-free submit whether or not the lookup succeeded.
            ' Because of Option Compare Text, the comparison below ignores case, so "beta" also
            ' matches.
            LIC = UICrawlerCommon.Reg_Read("Software\UIC\Regist", "1")

            'Check Freemode
            If LIC = "Beta" Then

                ' The Beta license sets a machine limit of 100, shows tab page 1, and enables
                ' import and export.
                FormUICrawlerClient.Freemode = False
                FormUICrawlerClient.UICActivated = True
                FormUICrawlerClient.UICLicense = "Beta"
                FormUICrawlerClient.Mchinelimit = 100
                FormUICrawlerClient.TextBoxUserInformationMachineLimit.Text = "100"
                FormUICrawlerClient.TextBoxUserInformationActivate.Text = "Beta"
                FormUICrawlerClient._tabPageManager.ChangeTabPageVisible(1, True)
                FormUICrawlerClient.ToolStripMenuItemInport.Enabled = True
                FormUICrawlerClient.ToolStripMenuItemExport.Enabled = True
                FormUICrawlerClient.TextBoxUserInformationLicense.Text = "Beta Version"

            Else

                ' Any other stored value, including an empty one, falls back to Free mode: a
                ' machine limit of 1, tab page 1 hidden, and import and export disabled.
                FormUICrawlerClient.Freemode = True
                FormUICrawlerClient.UICActivated = False
                FormUICrawlerClient.UICLicense = "Free"
                FormUICrawlerClient.Mchinelimit = 1
                FormUICrawlerClient.TextBoxUserInformationMachineLimit.Text = "1"
                FormUICrawlerClient.TextBoxUserInformationActivate.Text = "-"
                FormUICrawlerClient._tabPageManager.ChangeTabPageVisible(1, False)
                FormUICrawlerClient.ToolStripMenuItemInport.Enabled = False
                FormUICrawlerClient.ToolStripMenuItemExport.Enabled = False
                FormUICrawlerClient.TextBoxUserInformationLicense.Text = "Free Version"

            End If
        End If
    End Sub

    '' Handler for Cancel click
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Cancel closes both this dialog and the main client form.
        Me.Close()
        FormUICrawlerClient.Close()
    End Sub

    ''' <summary>
    ''' Prefills the form when the Save marker is present. The saved password is decrypted with the
    ''' same public_key that OK_Click used to encrypt it.
    ''' </summary>
    Private Sub OreUILoginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim save_mark As String = UICrawlerCommon.Reg_Read("Software\UIC\Save", "0")
        ' Option Compare Text makes this comparison case-insensitive.
        If (save_mark = "Save") Then
            Dim pr1, SAVEPASS, server_address, server_port, user_name, PASSCC As String

            pr1 = UICrawlerCommon.Reg_Read("Software\UIC\Save", "1")
            SAVEPASS = UICrawlerCommon.Reg_Read("Software\UIC\Save", "2")
            PASSCC = UICrawlerCommon.Reg_Read("Software\UIC\Save", "3")
            server_address = UICrawlerCommon.Reg_Read("Software\UIC\Save", "4")
            server_port = UICrawlerCommon.Reg_Read("Software\UIC\Save", "5")
            user_name = UICrawlerCommon.Reg_Read("Software\UIC\Save", "6")

            Dim user_password_enc As String = UICrawlerCommon.Reg_Read("Software\UIC\Save", "7")

            Dim user_password As String = UICrawlerCommon.DecryptString(user_password_enc, FormUICrawlerClient.public_key)

            TextBoxDataStoreServerName.Text = server_address
            TextBoxDataStorePortNumber.Text = server_port
            UsernameTextBox.Text = user_name
            PasswordTextBox.Text = user_password
        Else
            ' Without a saved login, the server fields default to localhost and 5432, the standard
            ' PostgreSQL port. The username and password boxes are left empty.
            TextBoxDataStoreServerName.Text = "localhost"
            TextBoxDataStorePortNumber.Text = "5432"
        End If
    End Sub
End Class
