Option Compare Text

Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Npgsql
Imports System.Security.Cryptography
Imports System.Management
Imports System.Net

Public Class UICrawlerClientLoginForm

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim check As Boolean = True

        'Check for box
        If (Trim(TextBoxDataStoreServerName.Text) = "") Then
            TextBoxDataStoreServerName.BackColor = Color.LightPink
            check = False
        Else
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
            Dim DBHosta As String
            Dim DBHostp As String
            Dim DBHostl As String
            Dim DBHostl_ENC As String
            Dim DBhostu_c As String
            Dim EMU As String

            DBHosta = TextBoxDataStoreServerName.Text
            DBHostp = TextBoxDataStorePortNumber.Text
            DBhostu_c = UsernameTextBox.Text
            DBHostl = PasswordTextBox.Text
            DBHostl_ENC = UICrawlerCommon.EncryptMD5(DBHostl)

            FormUICrawlerClient.Logininfo.ServerAddress = DBHosta
            FormUICrawlerClient.Logininfo.ServerPort = DBHostp
            FormUICrawlerClient.Logininfo.UserId = DBhostu_c.ToLower
            FormUICrawlerClient.Logininfo.UserLawPassword = DBHostl
            FormUICrawlerClient.Logininfo.UserPassword = FormUICrawlerClient.Logininfo.UserLawPassword
            FormUICrawlerClient.Logininfo_LS = FormUICrawlerClient.Logininfo

            Dim sql As String

            sql = "SELECT * FROM userinfo WHERE username = '" + Replace(FormUICrawlerClient.Logininfo.UserId, "'", "''") + "';"
            If UICrawlerCommon.PSQLExistTable(FormUICrawlerClient.Logininfo, FormUICrawlerClient.Logininfo.UserId, sql) Then

                'PASSWORD ENC
                EMU = UICrawlerCommon.EncryptString(DBHostl, FormUICrawlerClient.public_key)

                ' SAVE Login (Local reg)
                FormUICrawlerClient.UserPassword_enc = EMU
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "0", "Login")
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "4", DBHosta)
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "5", DBHostp)
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "6", DBhostu_c)
                UICrawlerCommon.Reg_Write("Software\UIC\Info", "7", EMU)

                'save Login (SAVE Reg)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "0", "Save")
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "4", DBHosta)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "5", DBHostp)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "6", DBhostu_c)
                UICrawlerCommon.Reg_Write("Software\UIC\Save", "7", EMU)

                ' left information
                FormUICrawlerClient.Enabled = True
                FormUICrawlerClient.TextBoxUserInformationDataStoreServerAddress.Text = DBHosta
                FormUICrawlerClient.TextBoxUserInformationDataStoreServerPortNumber.Text = DBHostp

                Dim Networks As New Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                Dim Networkcollection As Management.ManagementObjectCollection = Networks.Get
                Dim CurrentNework As Management.ManagementObject = Networkcollection(0)

                Dim Current_Username As String = CurrentNework("MacAddress").ToString

                If CType(CurrentNework("IPEnabled"), Boolean) Then

                    Dim IPs() As String = CType(CurrentNework("IPAddress"), String())
                    Dim SubnetMasks() As String = CType(CurrentNework("IPSubnet"), String())
                    Dim CurrentNetworkComputerName As String = CurrentNework("DNSHostName").ToString()
                    Dim FirstIP As String = IPs(0)
                    Dim Subnet As String = SubnetMasks(0)

                End If
                Networkcollection.Dispose()
                Networks.Dispose()

                Me.Close()


                FormUICrawlerClient.EexcuteDBList()
            Else
                MessageBox.Show("Connection Failed.", "Account Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '' CHECK license
            Dim LIC As String
            LIC = UICrawlerCommon.Reg_Read("Software\UIC\Regist", "1")

            'Check Freemode
            If LIC = "Beta" Then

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
        Me.Close()
        FormUICrawlerClient.Close()
    End Sub

    Private Sub OreUILoginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim pr0 As String = UICrawlerCommon.Reg_Read("Software\UIC\Save", "0")
        If (pr0 = "Save") Then
            Dim pr1, SAVEPASS, DBHosta, DBHostp, USERNAME_N, PASSCC As String

            pr1 = UICrawlerCommon.Reg_Read("Software\UIC\Save", "1")
            SAVEPASS = UICrawlerCommon.Reg_Read("Software\UIC\Save", "2")
            PASSCC = UICrawlerCommon.Reg_Read("Software\UIC\Save", "3")
            DBHosta = UICrawlerCommon.Reg_Read("Software\UIC\Save", "4")
            DBHostp = UICrawlerCommon.Reg_Read("Software\UIC\Save", "5")
            USERNAME_N = UICrawlerCommon.Reg_Read("Software\UIC\Save", "6")

            Dim SS As String = UICrawlerCommon.Reg_Read("Software\UIC\Save", "7")

            Dim RRRR As String = UICrawlerCommon.DecryptString(SS, FormUICrawlerClient.public_key)

            TextBoxDataStoreServerName.Text = DBHosta
            TextBoxDataStorePortNumber.Text = DBHostp
            UsernameTextBox.Text = USERNAME_N
            PasswordTextBox.Text = RRRR
        Else
            TextBoxDataStoreServerName.Text = "localhost"
            TextBoxDataStorePortNumber.Text = "5432"
        End If
    End Sub
End Class
