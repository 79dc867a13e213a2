<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UICrawlerAgentUsers
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UICrawlerAgentUsers))
        Me.ButtonExeCuteEdit = New System.Windows.Forms.Button()
        Me.ButtonExeCuteAddNew = New System.Windows.Forms.Button()
        Me.ButtonExeCuteDelete = New System.Windows.Forms.Button()
        Me.ButtonExeCuteReload = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColumnMainSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnUserUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserPassword = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAdminRegistration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserRegistrationKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserStepLimit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserMachineLimit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserExpirationDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserExpired = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserUpdatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUserCreatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxUserRegistration = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBoxUserRegistration = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxUserStepLimit = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDownMachineLimit = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxUserNewPassword = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxUserPassword2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxUserExpired = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NumericUpDownExpirationDateDay = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownExpirationDateMonth = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownExpirationDateYear = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TextBoxUserMemo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxUserCreatedDate = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxUserUpdatedDate = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ButtonMainSubmit = New System.Windows.Forms.Button()
        Me.TextBoxUserUserName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxMainSQL = New System.Windows.Forms.TextBox()
        Me.ButtonUsersEdit = New System.Windows.Forms.Button()
        Me.ButtonUsersReload = New System.Windows.Forms.Button()
        Me.ButtonUsersDelete = New System.Windows.Forms.Button()
        Me.DataGridViewUsers = New System.Windows.Forms.DataGridView()
        Me.ColumnUsersSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnUsersUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUsersMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUsersUpdatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUsersCreatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxUsersPassword = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxUsersMemo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxUsersCreatedDate = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxUsersUpdatedDate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ButtonUsersSubmit = New System.Windows.Forms.Button()
        Me.TextBoxUsersUserName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ButtonUsersClose = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownMachineLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownExpirationDateDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownExpirationDateMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownExpirationDateYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonExeCuteEdit
        '
        Me.ButtonExeCuteEdit.Location = New System.Drawing.Point(96, 232)
        Me.ButtonExeCuteEdit.Name = "ButtonExeCuteEdit"
        Me.ButtonExeCuteEdit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExeCuteEdit.TabIndex = 54
        Me.ButtonExeCuteEdit.Text = "Edit"
        Me.ButtonExeCuteEdit.UseVisualStyleBackColor = True
        '
        'ButtonExeCuteAddNew
        '
        Me.ButtonExeCuteAddNew.Location = New System.Drawing.Point(16, 232)
        Me.ButtonExeCuteAddNew.Name = "ButtonExeCuteAddNew"
        Me.ButtonExeCuteAddNew.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExeCuteAddNew.TabIndex = 53
        Me.ButtonExeCuteAddNew.Text = "Add New"
        Me.ButtonExeCuteAddNew.UseVisualStyleBackColor = True
        '
        'ButtonExeCuteDelete
        '
        Me.ButtonExeCuteDelete.Location = New System.Drawing.Point(176, 232)
        Me.ButtonExeCuteDelete.Name = "ButtonExeCuteDelete"
        Me.ButtonExeCuteDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExeCuteDelete.TabIndex = 50
        Me.ButtonExeCuteDelete.Text = "Delete"
        Me.ButtonExeCuteDelete.UseVisualStyleBackColor = True
        '
        'ButtonExeCuteReload
        '
        Me.ButtonExeCuteReload.Location = New System.Drawing.Point(256, 232)
        Me.ButtonExeCuteReload.Name = "ButtonExeCuteReload"
        Me.ButtonExeCuteReload.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExeCuteReload.TabIndex = 51
        Me.ButtonExeCuteReload.Text = "Reload"
        Me.ButtonExeCuteReload.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnMainSelect, Me.ColumnUserUserName, Me.ColumnUserPassword, Me.ColumnAdminRegistration, Me.ColumnUserRegistrationKey, Me.ColumnUserMemo, Me.ColumnUserStepLimit, Me.ColumnUserMachineLimit, Me.ColumnUserExpirationDate, Me.ColumnUserExpired, Me.ColumnUserUpdatedDate, Me.ColumnUserCreatedDate})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.WindowText
        Me.DataGridView1.Location = New System.Drawing.Point(16, 24)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(1075, 202)
        Me.DataGridView1.TabIndex = 9
        '
        'ColumnMainSelect
        '
        Me.ColumnMainSelect.HeaderText = ""
        Me.ColumnMainSelect.Name = "ColumnMainSelect"
        Me.ColumnMainSelect.Width = 30
        '
        'ColumnUserUserName
        '
        Me.ColumnUserUserName.HeaderText = "User Name"
        Me.ColumnUserUserName.Name = "ColumnUserUserName"
        Me.ColumnUserUserName.ReadOnly = True
        Me.ColumnUserUserName.Width = 150
        '
        'ColumnUserPassword
        '
        Me.ColumnUserPassword.HeaderText = "Password"
        Me.ColumnUserPassword.Name = "ColumnUserPassword"
        Me.ColumnUserPassword.Width = 5
        '
        'ColumnAdminRegistration
        '
        Me.ColumnAdminRegistration.HeaderText = "AdminRegistration"
        Me.ColumnAdminRegistration.Name = "ColumnAdminRegistration"
        Me.ColumnAdminRegistration.Width = 120
        '
        'ColumnUserRegistrationKey
        '
        Me.ColumnUserRegistrationKey.HeaderText = "RegistrationKey"
        Me.ColumnUserRegistrationKey.Name = "ColumnUserRegistrationKey"
        Me.ColumnUserRegistrationKey.Width = 250
        '
        'ColumnUserMemo
        '
        Me.ColumnUserMemo.HeaderText = "Memo"
        Me.ColumnUserMemo.Name = "ColumnUserMemo"
        Me.ColumnUserMemo.ReadOnly = True
        Me.ColumnUserMemo.Width = 300
        '
        'ColumnUserStepLimit
        '
        Me.ColumnUserStepLimit.HeaderText = "StepLimit"
        Me.ColumnUserStepLimit.Name = "ColumnUserStepLimit"
        '
        'ColumnUserMachineLimit
        '
        Me.ColumnUserMachineLimit.HeaderText = "MachineLimit"
        Me.ColumnUserMachineLimit.Name = "ColumnUserMachineLimit"
        Me.ColumnUserMachineLimit.Width = 80
        '
        'ColumnUserExpirationDate
        '
        Me.ColumnUserExpirationDate.HeaderText = "ExpirationDate"
        Me.ColumnUserExpirationDate.Name = "ColumnUserExpirationDate"
        '
        'ColumnUserExpired
        '
        Me.ColumnUserExpired.HeaderText = "Expired"
        Me.ColumnUserExpired.Name = "ColumnUserExpired"
        Me.ColumnUserExpired.ReadOnly = True
        Me.ColumnUserExpired.Width = 70
        '
        'ColumnUserUpdatedDate
        '
        Me.ColumnUserUpdatedDate.HeaderText = "UpdatedDate"
        Me.ColumnUserUpdatedDate.Name = "ColumnUserUpdatedDate"
        Me.ColumnUserUpdatedDate.ReadOnly = True
        '
        'ColumnUserCreatedDate
        '
        Me.ColumnUserCreatedDate.HeaderText = "CreatedDate"
        Me.ColumnUserCreatedDate.Name = "ColumnUserCreatedDate"
        Me.ColumnUserCreatedDate.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Users Information"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxUserRegistration)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.ComboBoxUserRegistration)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserStepLimit)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownMachineLimit)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserNewPassword)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserPassword2)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserExpired)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownExpirationDateDay)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownExpirationDateMonth)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownExpirationDateYear)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserMemo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserCreatedDate)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserUpdatedDate)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ButtonMainSubmit)
        Me.GroupBox1.Controls.Add(Me.TextBoxUserUserName)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 272)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(834, 328)
        Me.GroupBox1.TabIndex = 68
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Edit Information"
        '
        'TextBoxUserRegistration
        '
        Me.TextBoxUserRegistration.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserRegistration.Location = New System.Drawing.Point(144, 120)
        Me.TextBoxUserRegistration.Name = "TextBoxUserRegistration"
        Me.TextBoxUserRegistration.ReadOnly = True
        Me.TextBoxUserRegistration.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserRegistration.TabIndex = 115
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 120)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(92, 12)
        Me.Label28.TabIndex = 114
        Me.Label28.Text = "Registration Key:"
        '
        'ComboBoxUserRegistration
        '
        Me.ComboBoxUserRegistration.FormattingEnabled = True
        Me.ComboBoxUserRegistration.Items.AddRange(New Object() {"Free", "Pro", "Gold", "Platinum"})
        Me.ComboBoxUserRegistration.Location = New System.Drawing.Point(144, 96)
        Me.ComboBoxUserRegistration.Name = "ComboBoxUserRegistration"
        Me.ComboBoxUserRegistration.Size = New System.Drawing.Size(121, 20)
        Me.ComboBoxUserRegistration.TabIndex = 113
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(16, 96)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 12)
        Me.Label27.TabIndex = 112
        Me.Label27.Text = "Registration:"
        '
        'TextBoxUserStepLimit
        '
        Me.TextBoxUserStepLimit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserStepLimit.Location = New System.Drawing.Point(144, 168)
        Me.TextBoxUserStepLimit.Name = "TextBoxUserStepLimit"
        Me.TextBoxUserStepLimit.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserStepLimit.TabIndex = 111
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(16, 168)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 110
        Me.Label26.Text = "Step Limit:"
        '
        'NumericUpDownMachineLimit
        '
        Me.NumericUpDownMachineLimit.Location = New System.Drawing.Point(144, 192)
        Me.NumericUpDownMachineLimit.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownMachineLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownMachineLimit.Name = "NumericUpDownMachineLimit"
        Me.NumericUpDownMachineLimit.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDownMachineLimit.TabIndex = 109
        Me.NumericUpDownMachineLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownMachineLimit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBoxUserNewPassword
        '
        Me.TextBoxUserNewPassword.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserNewPassword.Location = New System.Drawing.Point(568, 24)
        Me.TextBoxUserNewPassword.Name = "TextBoxUserNewPassword"
        Me.TextBoxUserNewPassword.Size = New System.Drawing.Size(242, 19)
        Me.TextBoxUserNewPassword.TabIndex = 108
        Me.TextBoxUserNewPassword.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(440, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 12)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "New Password:"
        Me.Label21.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 192)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 12)
        Me.Label20.TabIndex = 105
        Me.Label20.Text = "Machine Limit"
        '
        'TextBoxUserPassword2
        '
        Me.TextBoxUserPassword2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserPassword2.Location = New System.Drawing.Point(144, 72)
        Me.TextBoxUserPassword2.Name = "TextBoxUserPassword2"
        Me.TextBoxUserPassword2.ReadOnly = True
        Me.TextBoxUserPassword2.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserPassword2.TabIndex = 104
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 12)
        Me.Label19.TabIndex = 103
        Me.Label19.Text = "Password:"
        '
        'TextBoxUserExpired
        '
        Me.TextBoxUserExpired.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserExpired.Location = New System.Drawing.Point(144, 216)
        Me.TextBoxUserExpired.Name = "TextBoxUserExpired"
        Me.TextBoxUserExpired.ReadOnly = True
        Me.TextBoxUserExpired.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserExpired.TabIndex = 102
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 12)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Expired"
        '
        'NumericUpDownExpirationDateDay
        '
        Me.NumericUpDownExpirationDateDay.Location = New System.Drawing.Point(248, 144)
        Me.NumericUpDownExpirationDateDay.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NumericUpDownExpirationDateDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownExpirationDateDay.Name = "NumericUpDownExpirationDateDay"
        Me.NumericUpDownExpirationDateDay.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDownExpirationDateDay.TabIndex = 100
        Me.NumericUpDownExpirationDateDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownExpirationDateDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownExpirationDateMonth
        '
        Me.NumericUpDownExpirationDateMonth.Location = New System.Drawing.Point(200, 144)
        Me.NumericUpDownExpirationDateMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDownExpirationDateMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownExpirationDateMonth.Name = "NumericUpDownExpirationDateMonth"
        Me.NumericUpDownExpirationDateMonth.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDownExpirationDateMonth.TabIndex = 99
        Me.NumericUpDownExpirationDateMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownExpirationDateMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownExpirationDateYear
        '
        Me.NumericUpDownExpirationDateYear.Location = New System.Drawing.Point(144, 144)
        Me.NumericUpDownExpirationDateYear.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDownExpirationDateYear.Minimum = New Decimal(New Integer() {2009, 0, 0, 0})
        Me.NumericUpDownExpirationDateYear.Name = "NumericUpDownExpirationDateYear"
        Me.NumericUpDownExpirationDateYear.Size = New System.Drawing.Size(56, 19)
        Me.NumericUpDownExpirationDateYear.TabIndex = 98
        Me.NumericUpDownExpirationDateYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownExpirationDateYear.Value = New Decimal(New Integer() {2009, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 144)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 12)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "Expiration Date"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(464, 48)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(344, 269)
        Me.RichTextBox1.TabIndex = 96
        Me.RichTextBox1.Text = ""
        '
        'TextBoxUserMemo
        '
        Me.TextBoxUserMemo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserMemo.Location = New System.Drawing.Point(144, 48)
        Me.TextBoxUserMemo.Name = "TextBoxUserMemo"
        Me.TextBoxUserMemo.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserMemo.TabIndex = 95
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 12)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Memo:"
        '
        'TextBoxUserCreatedDate
        '
        Me.TextBoxUserCreatedDate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserCreatedDate.Location = New System.Drawing.Point(144, 264)
        Me.TextBoxUserCreatedDate.Name = "TextBoxUserCreatedDate"
        Me.TextBoxUserCreatedDate.ReadOnly = True
        Me.TextBoxUserCreatedDate.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserCreatedDate.TabIndex = 93
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(16, 264)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 12)
        Me.Label22.TabIndex = 92
        Me.Label22.Text = "Created Date:"
        '
        'TextBoxUserUpdatedDate
        '
        Me.TextBoxUserUpdatedDate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserUpdatedDate.Location = New System.Drawing.Point(144, 240)
        Me.TextBoxUserUpdatedDate.Name = "TextBoxUserUpdatedDate"
        Me.TextBoxUserUpdatedDate.ReadOnly = True
        Me.TextBoxUserUpdatedDate.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserUpdatedDate.TabIndex = 90
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 240)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 89
        Me.Label12.Text = "Updated Date:"
        '
        'ButtonMainSubmit
        '
        Me.ButtonMainSubmit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonMainSubmit.Location = New System.Drawing.Point(360, 288)
        Me.ButtonMainSubmit.Name = "ButtonMainSubmit"
        Me.ButtonMainSubmit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonMainSubmit.TabIndex = 88
        Me.ButtonMainSubmit.Text = "Submit"
        Me.ButtonMainSubmit.UseVisualStyleBackColor = True
        '
        'TextBoxUserUserName
        '
        Me.TextBoxUserUserName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUserUserName.Location = New System.Drawing.Point(144, 24)
        Me.TextBoxUserUserName.Name = "TextBoxUserUserName"
        Me.TextBoxUserUserName.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUserUserName.TabIndex = 75
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 12)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "User Name:"
        '
        'TextBoxMainSQL
        '
        Me.TextBoxMainSQL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxMainSQL.Location = New System.Drawing.Point(40, 616)
        Me.TextBoxMainSQL.Name = "TextBoxMainSQL"
        Me.TextBoxMainSQL.Size = New System.Drawing.Size(791, 19)
        Me.TextBoxMainSQL.TabIndex = 91
        '
        'ButtonUsersEdit
        '
        Me.ButtonUsersEdit.Location = New System.Drawing.Point(8, 232)
        Me.ButtonUsersEdit.Name = "ButtonUsersEdit"
        Me.ButtonUsersEdit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUsersEdit.TabIndex = 2
        Me.ButtonUsersEdit.Text = "Edit"
        Me.ButtonUsersEdit.UseVisualStyleBackColor = True
        '
        'ButtonUsersReload
        '
        Me.ButtonUsersReload.Location = New System.Drawing.Point(168, 232)
        Me.ButtonUsersReload.Name = "ButtonUsersReload"
        Me.ButtonUsersReload.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUsersReload.TabIndex = 4
        Me.ButtonUsersReload.Text = "Reload"
        Me.ButtonUsersReload.UseVisualStyleBackColor = True
        '
        'ButtonUsersDelete
        '
        Me.ButtonUsersDelete.Location = New System.Drawing.Point(88, 232)
        Me.ButtonUsersDelete.Name = "ButtonUsersDelete"
        Me.ButtonUsersDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUsersDelete.TabIndex = 3
        Me.ButtonUsersDelete.Text = "Delete"
        Me.ButtonUsersDelete.UseVisualStyleBackColor = True
        '
        'DataGridViewUsers
        '
        Me.DataGridViewUsers.AllowUserToAddRows = False
        Me.DataGridViewUsers.AllowUserToDeleteRows = False
        Me.DataGridViewUsers.AllowUserToResizeRows = False
        Me.DataGridViewUsers.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewUsers.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewUsers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewUsers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewUsers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnUsersSelect, Me.ColumnUsersUserName, Me.ColumnUsersMemo, Me.ColumnUsersUpdatedDate, Me.ColumnUsersCreatedDate})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewUsers.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewUsers.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridViewUsers.GridColor = System.Drawing.SystemColors.WindowText
        Me.DataGridViewUsers.Location = New System.Drawing.Point(8, 24)
        Me.DataGridViewUsers.MultiSelect = False
        Me.DataGridViewUsers.Name = "DataGridViewUsers"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewUsers.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewUsers.RowTemplate.Height = 21
        Me.DataGridViewUsers.Size = New System.Drawing.Size(448, 202)
        Me.DataGridViewUsers.TabIndex = 1
        '
        'ColumnUsersSelect
        '
        Me.ColumnUsersSelect.HeaderText = ""
        Me.ColumnUsersSelect.Name = "ColumnUsersSelect"
        Me.ColumnUsersSelect.Width = 30
        '
        'ColumnUsersUserName
        '
        Me.ColumnUsersUserName.HeaderText = "User Name"
        Me.ColumnUsersUserName.Name = "ColumnUsersUserName"
        Me.ColumnUsersUserName.ReadOnly = True
        Me.ColumnUsersUserName.Width = 150
        '
        'ColumnUsersMemo
        '
        Me.ColumnUsersMemo.HeaderText = "Memo"
        Me.ColumnUsersMemo.Name = "ColumnUsersMemo"
        Me.ColumnUsersMemo.ReadOnly = True
        Me.ColumnUsersMemo.Width = 300
        '
        'ColumnUsersUpdatedDate
        '
        Me.ColumnUsersUpdatedDate.HeaderText = "UpdatedDate"
        Me.ColumnUsersUpdatedDate.Name = "ColumnUsersUpdatedDate"
        Me.ColumnUsersUpdatedDate.ReadOnly = True
        '
        'ColumnUsersCreatedDate
        '
        Me.ColumnUsersCreatedDate.HeaderText = "CreatedDate"
        Me.ColumnUsersCreatedDate.Name = "ColumnUsersCreatedDate"
        Me.ColumnUsersCreatedDate.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Users Information"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxUsersPassword)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBoxUsersMemo)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TextBoxUsersCreatedDate)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TextBoxUsersUpdatedDate)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ButtonUsersSubmit)
        Me.GroupBox2.Controls.Add(Me.TextBoxUsersUserName)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 176)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Edit Information"
        '
        'TextBoxUsersPassword
        '
        Me.TextBoxUsersPassword.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUsersPassword.Location = New System.Drawing.Point(144, 48)
        Me.TextBoxUsersPassword.Name = "TextBoxUsersPassword"
        Me.TextBoxUsersPassword.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUsersPassword.TabIndex = 6
        Me.TextBoxUsersPassword.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 12)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "Password:"
        '
        'TextBoxUsersMemo
        '
        Me.TextBoxUsersMemo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUsersMemo.Location = New System.Drawing.Point(144, 72)
        Me.TextBoxUsersMemo.Name = "TextBoxUsersMemo"
        Me.TextBoxUsersMemo.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUsersMemo.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 12)
        Me.Label14.TabIndex = 94
        Me.Label14.Text = "Memo:"
        '
        'TextBoxUsersCreatedDate
        '
        Me.TextBoxUsersCreatedDate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUsersCreatedDate.Location = New System.Drawing.Point(144, 120)
        Me.TextBoxUsersCreatedDate.Name = "TextBoxUsersCreatedDate"
        Me.TextBoxUsersCreatedDate.ReadOnly = True
        Me.TextBoxUsersCreatedDate.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUsersCreatedDate.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 12)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Created Date:"
        '
        'TextBoxUsersUpdatedDate
        '
        Me.TextBoxUsersUpdatedDate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUsersUpdatedDate.Location = New System.Drawing.Point(144, 96)
        Me.TextBoxUsersUpdatedDate.Name = "TextBoxUsersUpdatedDate"
        Me.TextBoxUsersUpdatedDate.ReadOnly = True
        Me.TextBoxUsersUpdatedDate.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUsersUpdatedDate.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 89
        Me.Label17.Text = "Updated Date:"
        '
        'ButtonUsersSubmit
        '
        Me.ButtonUsersSubmit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonUsersSubmit.Location = New System.Drawing.Point(248, 144)
        Me.ButtonUsersSubmit.Name = "ButtonUsersSubmit"
        Me.ButtonUsersSubmit.Size = New System.Drawing.Size(187, 23)
        Me.ButtonUsersSubmit.TabIndex = 8
        Me.ButtonUsersSubmit.Text = "Create/Update User Infomation"
        Me.ButtonUsersSubmit.UseVisualStyleBackColor = True
        '
        'TextBoxUsersUserName
        '
        Me.TextBoxUsersUserName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxUsersUserName.Location = New System.Drawing.Point(144, 24)
        Me.TextBoxUsersUserName.Name = "TextBoxUsersUserName"
        Me.TextBoxUsersUserName.Size = New System.Drawing.Size(288, 19)
        Me.TextBoxUsersUserName.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(16, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 12)
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "User Name:"
        '
        'ButtonUsersClose
        '
        Me.ButtonUsersClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonUsersClose.Location = New System.Drawing.Point(332, 448)
        Me.ButtonUsersClose.Name = "ButtonUsersClose"
        Me.ButtonUsersClose.Size = New System.Drawing.Size(123, 23)
        Me.ButtonUsersClose.TabIndex = 9
        Me.ButtonUsersClose.Text = "Close"
        Me.ButtonUsersClose.UseVisualStyleBackColor = True
        '
        'UICrawlerAgentUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 481)
        Me.Controls.Add(Me.ButtonUsersClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonUsersEdit)
        Me.Controls.Add(Me.ButtonUsersReload)
        Me.Controls.Add(Me.ButtonUsersDelete)
        Me.Controls.Add(Me.DataGridViewUsers)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "UICrawlerAgentUsers"
        Me.Text = "UICrawlerAgentUsers"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownMachineLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownExpirationDateDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownExpirationDateMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownExpirationDateYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonExeCuteEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonExeCuteAddNew As System.Windows.Forms.Button
    Friend WithEvents ButtonExeCuteDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonExeCuteReload As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnMainSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnUserUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserPassword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAdminRegistration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserRegistrationKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserStepLimit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserMachineLimit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserExpirationDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserExpired As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserUpdatedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUserCreatedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxUserRegistration As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxUserRegistration As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserStepLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownMachineLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBoxUserNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserExpired As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownExpirationDateDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownExpirationDateMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownExpirationDateYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBoxUserMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserCreatedDate As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserUpdatedDate As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButtonMainSubmit As System.Windows.Forms.Button
    Friend WithEvents TextBoxUserUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMainSQL As System.Windows.Forms.TextBox
    Friend WithEvents ButtonUsersEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonUsersReload As System.Windows.Forms.Button
    Friend WithEvents ButtonUsersDelete As System.Windows.Forms.Button
    Friend WithEvents DataGridViewUsers As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxUsersPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUsersMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUsersCreatedDate As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUsersUpdatedDate As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ButtonUsersSubmit As System.Windows.Forms.Button
    Friend WithEvents TextBoxUsersUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ColumnUsersSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnUsersUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUsersMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUsersUpdatedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUsersCreatedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonUsersClose As System.Windows.Forms.Button
End Class
