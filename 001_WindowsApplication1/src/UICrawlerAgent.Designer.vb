<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UICrawlerAgent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UICrawlerAgent))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxDataStoreServerPortNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxDataStoreServerName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.TextBoxUsername = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemLoginInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWebPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialogFTPPath = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialogFTPPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonConnecttoServer = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAddUsers = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxUICSharePath = New System.Windows.Forms.TextBox()
        Me.ButtonButtonAddFTPFileDialog = New System.Windows.Forms.Button()
        Me.CheckBoxButtonAddFTPNetShare = New System.Windows.Forms.CheckBox()
        Me.GroupBoxPostgreSQLSetting = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxPostgrePath = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxPostgreSQLSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(156, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 23)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = ":"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDataStoreServerPortNumber
        '
        Me.TextBoxDataStoreServerPortNumber.Location = New System.Drawing.Point(172, 82)
        Me.TextBoxDataStoreServerPortNumber.Name = "TextBoxDataStoreServerPortNumber"
        Me.TextBoxDataStoreServerPortNumber.Size = New System.Drawing.Size(75, 19)
        Me.TextBoxDataStoreServerPortNumber.TabIndex = 4
        Me.TextBoxDataStoreServerPortNumber.Text = "5432"
        '
        'TextBoxDataStoreServerName
        '
        Me.TextBoxDataStoreServerName.Location = New System.Drawing.Point(12, 82)
        Me.TextBoxDataStoreServerName.Name = "TextBoxDataStoreServerName"
        Me.TextBoxDataStoreServerName.Size = New System.Drawing.Size(141, 19)
        Me.TextBoxDataStoreServerName.TabIndex = 3
        Me.TextBoxDataStoreServerName.Text = "localhost"
        '
        'Label1
        '
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(12, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Data Store Server Address(&S)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel.Location = New System.Drawing.Point(436, 206)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(95, 23)
        Me.Cancel.TabIndex = 12
        Me.Cancel.Text = "Cancel(&C)"
        '
        'OK
        '
        Me.OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OK.Location = New System.Drawing.Point(336, 206)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 23)
        Me.OK.TabIndex = 11
        Me.OK.Text = "&OK"
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(12, 162)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPassword.Size = New System.Drawing.Size(235, 19)
        Me.TextBoxPassword.TabIndex = 6
        '
        'TextBoxUsername
        '
        Me.TextBoxUsername.Location = New System.Drawing.Point(12, 122)
        Me.TextBoxUsername.Name = "TextBoxUsername"
        Me.TextBoxUsername.Size = New System.Drawing.Size(235, 19)
        Me.TextBoxUsername.TabIndex = 5
        '
        'PasswordLabel
        '
        Me.PasswordLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 146)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(220, 15)
        Me.PasswordLabel.TabIndex = 13
        Me.PasswordLabel.Text = "Password(&P)"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameLabel
        '
        Me.UsernameLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UsernameLabel.Location = New System.Drawing.Point(12, 106)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(220, 15)
        Me.UsernameLabel.TabIndex = 11
        Me.UsernameLabel.Text = "User Name(&U)"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemLoginInfo, Me.ToolStripSeparator1, Me.ToolStripMenuItemAbout, Me.ToolStripMenuItemWebPage, Me.ToolStripMenuItemExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(134, 98)
        '
        'ToolStripMenuItemLoginInfo
        '
        Me.ToolStripMenuItemLoginInfo.Name = "ToolStripMenuItemLoginInfo"
        Me.ToolStripMenuItemLoginInfo.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItemLoginInfo.Text = "LoginInfo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(130, 6)
        '
        'ToolStripMenuItemAbout
        '
        Me.ToolStripMenuItemAbout.Name = "ToolStripMenuItemAbout"
        Me.ToolStripMenuItemAbout.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItemAbout.Text = "About"
        '
        'ToolStripMenuItemWebPage
        '
        Me.ToolStripMenuItemWebPage.Name = "ToolStripMenuItemWebPage"
        Me.ToolStripMenuItemWebPage.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItemWebPage.Text = "Web Page"
        '
        'ToolStripMenuItemExit
        '
        Me.ToolStripMenuItemExit.Name = "ToolStripMenuItemExit"
        Me.ToolStripMenuItemExit.Size = New System.Drawing.Size(133, 22)
        Me.ToolStripMenuItemExit.Text = "Exit"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipTitle = "UICrawler Agent"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "UICAgent"
        Me.NotifyIcon1.Visible = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'OpenFileDialogFTPPath
        '
        Me.OpenFileDialogFTPPath.FileName = "OpenFileDialogFTPPath"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonConnecttoServer)
        Me.GroupBox1.Controls.Add(Me.RadioButtonAddUsers)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.UsernameLabel)
        Me.GroupBox1.Controls.Add(Me.PasswordLabel)
        Me.GroupBox1.Controls.Add(Me.TextBoxUsername)
        Me.GroupBox1.Controls.Add(Me.TextBoxPassword)
        Me.GroupBox1.Controls.Add(Me.TextBoxDataStoreServerName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxDataStoreServerPortNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 196)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Login Information"
        '
        'RadioButtonConnecttoServer
        '
        Me.RadioButtonConnecttoServer.AutoSize = True
        Me.RadioButtonConnecttoServer.Location = New System.Drawing.Point(12, 36)
        Me.RadioButtonConnecttoServer.Name = "RadioButtonConnecttoServer"
        Me.RadioButtonConnecttoServer.Size = New System.Drawing.Size(116, 16)
        Me.RadioButtonConnecttoServer.TabIndex = 2
        Me.RadioButtonConnecttoServer.Text = "Connect to Server"
        Me.RadioButtonConnecttoServer.UseVisualStyleBackColor = True
        '
        'RadioButtonAddUsers
        '
        Me.RadioButtonAddUsers.AutoSize = True
        Me.RadioButtonAddUsers.Checked = True
        Me.RadioButtonAddUsers.Location = New System.Drawing.Point(12, 18)
        Me.RadioButtonAddUsers.Name = "RadioButtonAddUsers"
        Me.RadioButtonAddUsers.Size = New System.Drawing.Size(77, 16)
        Me.RadioButtonAddUsers.TabIndex = 1
        Me.RadioButtonAddUsers.TabStop = True
        Me.RadioButtonAddUsers.Text = "Add Users"
        Me.RadioButtonAddUsers.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TextBoxUICSharePath)
        Me.GroupBox3.Controls.Add(Me.ButtonButtonAddFTPFileDialog)
        Me.GroupBox3.Controls.Add(Me.CheckBoxButtonAddFTPNetShare)
        Me.GroupBox3.Location = New System.Drawing.Point(272, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(255, 76)
        Me.GroupBox3.TabIndex = 97
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "UIC Folder Settings"
        '
        'Label3
        '
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(220, 15)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "UIC Folder Path(&F)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxUICSharePath
        '
        Me.TextBoxUICSharePath.Location = New System.Drawing.Point(12, 32)
        Me.TextBoxUICSharePath.Name = "TextBoxUICSharePath"
        Me.TextBoxUICSharePath.Size = New System.Drawing.Size(200, 19)
        Me.TextBoxUICSharePath.TabIndex = 7
        '
        'ButtonButtonAddFTPFileDialog
        '
        Me.ButtonButtonAddFTPFileDialog.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.ButtonButtonAddFTPFileDialog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonButtonAddFTPFileDialog.Location = New System.Drawing.Point(213, 32)
        Me.ButtonButtonAddFTPFileDialog.Name = "ButtonButtonAddFTPFileDialog"
        Me.ButtonButtonAddFTPFileDialog.Size = New System.Drawing.Size(31, 19)
        Me.ButtonButtonAddFTPFileDialog.TabIndex = 8
        Me.ButtonButtonAddFTPFileDialog.Text = "..."
        Me.ButtonButtonAddFTPFileDialog.UseVisualStyleBackColor = True
        '
        'CheckBoxButtonAddFTPNetShare
        '
        Me.CheckBoxButtonAddFTPNetShare.AutoSize = True
        Me.CheckBoxButtonAddFTPNetShare.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBoxButtonAddFTPNetShare.Location = New System.Drawing.Point(14, 56)
        Me.CheckBoxButtonAddFTPNetShare.Name = "CheckBoxButtonAddFTPNetShare"
        Me.CheckBoxButtonAddFTPNetShare.Size = New System.Drawing.Size(75, 16)
        Me.CheckBoxButtonAddFTPNetShare.TabIndex = 9
        Me.CheckBoxButtonAddFTPNetShare.Text = "Net Share"
        Me.CheckBoxButtonAddFTPNetShare.UseVisualStyleBackColor = True
        '
        'GroupBoxPostgreSQLSetting
        '
        Me.GroupBoxPostgreSQLSetting.Controls.Add(Me.Label5)
        Me.GroupBoxPostgreSQLSetting.Controls.Add(Me.Label4)
        Me.GroupBoxPostgreSQLSetting.Controls.Add(Me.TextBoxPostgrePath)
        Me.GroupBoxPostgreSQLSetting.Location = New System.Drawing.Point(272, 86)
        Me.GroupBoxPostgreSQLSetting.Name = "GroupBoxPostgreSQLSetting"
        Me.GroupBoxPostgreSQLSetting.Size = New System.Drawing.Size(258, 114)
        Me.GroupBoxPostgreSQLSetting.TabIndex = 98
        Me.GroupBoxPostgreSQLSetting.TabStop = False
        Me.GroupBoxPostgreSQLSetting.Text = "Postgre SQL Setting"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(199, 24)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "ex)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C:\Program Files\PostgreSQL\9.4\bin"
        '
        'Label4
        '
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(220, 15)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Postgre SQL bin Path(&B)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxPostgrePath
        '
        Me.TextBoxPostgrePath.Location = New System.Drawing.Point(12, 32)
        Me.TextBoxPostgrePath.Name = "TextBoxPostgrePath"
        Me.TextBoxPostgrePath.Size = New System.Drawing.Size(235, 19)
        Me.TextBoxPostgrePath.TabIndex = 10
        Me.TextBoxPostgrePath.Text = "C:\Program Files\PostgreSQL\9.4\bin"
        '
        'UICrawlerAgent
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(539, 236)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxPostgreSQLSetting)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "UICrawlerAgent"
        Me.Text = "UICrawler Agent Login"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBoxPostgreSQLSetting.ResumeLayout(False)
        Me.GroupBoxPostgreSQLSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDataStoreServerPortNumber As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDataStoreServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUsername As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemLoginInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialogFTPPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialogFTPPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUICSharePath As System.Windows.Forms.TextBox
    Friend WithEvents ButtonButtonAddFTPFileDialog As System.Windows.Forms.Button
    Friend WithEvents CheckBoxButtonAddFTPNetShare As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItemAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemWebPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxPostgreSQLSetting As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPostgrePath As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonConnecttoServer As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAddUsers As System.Windows.Forms.RadioButton

End Class
