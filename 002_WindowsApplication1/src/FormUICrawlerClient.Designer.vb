Partial Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUICrawlerClient))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemInport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeNewTreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadTreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteTreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControlUICrawler = New System.Windows.Forms.TabControl()
        Me.TabPageSingleView = New System.Windows.Forms.TabPage()
        Me.CheckBoxSingleViewViewParentOnly = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSingleView = New System.Windows.Forms.GroupBox()
        Me.CheckBoxSingleViewRealtime = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSingleViewMinimized = New System.Windows.Forms.CheckBox()
        Me.PictureBoxSingleView = New System.Windows.Forms.PictureBox()
        Me.ButtonSingleViewUpdateMemo = New System.Windows.Forms.Button()
        Me.SingleViewButtonReloadTree = New System.Windows.Forms.Button()
        Me.ButtonSingleViewUpdateEditNode = New System.Windows.Forms.Button()
        Me.SingleViewListBoxSameID = New System.Windows.Forms.ListBox()
        Me.ButtonSingleViewUpdateCheckBoxNode = New System.Windows.Forms.Button()
        Me.ButtonSingleViewAddEditNode = New System.Windows.Forms.Button()
        Me.NumericUpDownSingleViewEditID = New System.Windows.Forms.NumericUpDown()
        Me.SingleViewRichTextBoxText = New System.Windows.Forms.RichTextBox()
        Me.SingleViewTextBoxID = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxSingleViewCheckBoxEdit = New System.Windows.Forms.CheckBox()
        Me.SingleViewTextBoxUIKind = New System.Windows.Forms.TextBox()
        Me.ButtonSingleViewAddCheckBoxNode = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxUILife = New System.Windows.Forms.TextBox()
        Me.CheckBoxSingleViewCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxParentID = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RichTextBoxSingleViewMemo = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxUpdatedDate = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxCreatedDate = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxAppPath = New System.Windows.Forms.TextBox()
        Me.SingleViewTextBoxStatus = New System.Windows.Forms.TextBox()
        Me.LabelEditID = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxMachineName = New System.Windows.Forms.TextBox()
        Me.SingleViewTextBoxAppName = New System.Windows.Forms.TextBox()
        Me.LabelText = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SingleViewButtonExecuteTree = New System.Windows.Forms.Button()
        Me.SingleViewTextBoxLocation = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.SingleViewTextBoxMainID = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonSingleViewCopyNode = New System.Windows.Forms.Button()
        Me.ButtonSingleViewExpand = New System.Windows.Forms.Button()
        Me.ButtonSingleViewCollapseAll = New System.Windows.Forms.Button()
        Me.ButtonSingleViewCollapse = New System.Windows.Forms.Button()
        Me.ButtonSingleViewDeleteChildren = New System.Windows.Forms.Button()
        Me.ButtonSingleViewExpandAll = New System.Windows.Forms.Button()
        Me.ButtonSingleViewDeleteNode = New System.Windows.Forms.Button()
        Me.ComboBoxSingleViewApplicationName = New System.Windows.Forms.ComboBox()
        Me.TreeViewSingleView = New System.Windows.Forms.TreeView()
        Me.ContextMenuStripSingleView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStripSingleViewCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripSingleViewDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStripSingleViewAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSleep = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemLeftClickBitmap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemRightClickBitmap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemWindowActivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemKeybord = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemShortcutKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShiftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtrlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCloseWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStripSingleViewExpand = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripSingleViewCollapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStripSingleViewExporttoRunner = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPageCombinationView = New System.Windows.Forms.TabPage()
        Me.GroupBoxCombinationView = New System.Windows.Forms.GroupBox()
        Me.CheckBoxCombinationViewMinimized = New System.Windows.Forms.CheckBox()
        Me.PictureBoxCombinationView = New System.Windows.Forms.PictureBox()
        Me.CombinationViewButtonUpdateMemo = New System.Windows.Forms.Button()
        Me.CombinationViewButtonReloadTree = New System.Windows.Forms.Button()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxUIKind = New System.Windows.Forms.TextBox()
        Me.RichTextBoxCombinationViewMemo = New System.Windows.Forms.RichTextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxParentID = New System.Windows.Forms.TextBox()
        Me.CombinationViewTextBoxAppPath = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxUpdatedDate = New System.Windows.Forms.TextBox()
        Me.CombinationViewButtonAddEditNode = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxCreatedDate = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxStatus = New System.Windows.Forms.TextBox()
        Me.CombinationViewListBoxSameID = New System.Windows.Forms.ListBox()
        Me.CombinationViewTextBoxMachineName = New System.Windows.Forms.TextBox()
        Me.CombinationViewTextBoxAppName = New System.Windows.Forms.TextBox()
        Me.CombinationViewButtonExecuteTree = New System.Windows.Forms.Button()
        Me.CombinationViewRichTextBoxText = New System.Windows.Forms.RichTextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxMainID = New System.Windows.Forms.TextBox()
        Me.CombinationViewTextBoxID = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxUILife = New System.Windows.Forms.TextBox()
        Me.CombinationViewTextBoxEditID = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CombinationViewTextBoxLocation = New System.Windows.Forms.TextBox()
        Me.ButtonCombinationViewCopyNode = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ButtonCombinationViewPasteNode = New System.Windows.Forms.Button()
        Me.ButtonCombinationViewExpand = New System.Windows.Forms.Button()
        Me.ButtonCombinationViewCollapse = New System.Windows.Forms.Button()
        Me.ButtonCombinationViewExpandAll = New System.Windows.Forms.Button()
        Me.ButtonCombinationViewDeleteNode = New System.Windows.Forms.Button()
        Me.ButtonCombinationViewCollapseAll = New System.Windows.Forms.Button()
        Me.ButtonCombinationViewDeleteChildren = New System.Windows.Forms.Button()
        Me.ComboBoxCombinationViewApplicationName = New System.Windows.Forms.ComboBox()
        Me.TreeViewCombinationView = New System.Windows.Forms.TreeView()
        Me.ContextMenuStripCombinationView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuStripCombinationViewPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripCombinationViewCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripCombinationViewDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripCombinationViewDeleteChildren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPageExecute = New System.Windows.Forms.TabPage()
        Me.GroupBoxExecuteAll = New System.Windows.Forms.GroupBox()
        Me.ButtonExecuteExport = New System.Windows.Forms.Button()
        Me.CheckBoxExecuteDisplayHide = New System.Windows.Forms.CheckBox()
        Me.ButtonExecuteHide = New System.Windows.Forms.Button()
        Me.ButtonExecuteClear = New System.Windows.Forms.Button()
        Me.CheckBoxExecuteMinimized = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxExecuteCombi = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExecuteWeb = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExecuteLocal = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExecuteFTP = New System.Windows.Forms.CheckBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.ComboBoxMainFilterStatus = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBoxMainFilterMemo = New System.Windows.Forms.TextBox()
        Me.ComboBoxMainFilterMachineName = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.ComboBoxMainFilterAppName = New System.Windows.Forms.ComboBox()
        Me.CheckBoxExecuteDisplayChildren = New System.Windows.Forms.CheckBox()
        Me.ButtonExecuteExecute = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxMainHide = New System.Windows.Forms.CheckBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.NumericUpDownMainRoopNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxOtherResetMachine = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOtherCloseActiveWindow = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOtherRebootMachine_ = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOtherRebootMachine = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOtherCloseApplication = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOtherExecuteApplication = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOtherGetDisableUI = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownMainLifeLimit = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownMainWaitAfterClick = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxMainFilterLocation = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownMainWaitAfterExecute = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxMainMemo = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TextBoxMainLocation = New System.Windows.Forms.TextBox()
        Me.TextBoxMainPrvID = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBoxMainRootID = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.ComboBoxMainMachineName = New System.Windows.Forms.ComboBox()
        Me.TextBoxMainCreatedDate = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxMainUpdatedDate = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ButtonMainSubmit = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBoxDuplicationCheck = New System.Windows.Forms.GroupBox()
        Me.CheckBoxDupBITMAP = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupACCTXT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupACCCLK = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupTOOLBAR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupSTATUSBAR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupSTATIC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupEDIT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupLSTVEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupTREEVEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupMENU = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupTAB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupLIST = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDupBTN = New System.Windows.Forms.CheckBox()
        Me.GroupBoxClick = New System.Windows.Forms.GroupBox()
        Me.CheckBoxClickACCTXT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickACCCLK = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickTOOLBAR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickSTATUSBAR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickSTATIC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickEDIT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickLSTVEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickTREEVEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickMENU = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickTAB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickLIST = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClickBTN = New System.Windows.Forms.CheckBox()
        Me.GroupBoxEnable = New System.Windows.Forms.GroupBox()
        Me.CheckBoxEnableACCTXT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableACCCLK = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableTOOLBAR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableSTATUSBAR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableSTATIC = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableEDIT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableLSTVEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableTREEVEW = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableMENU = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableTAB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableLIST = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEnableBTN = New System.Windows.Forms.CheckBox()
        Me.ButtonExecuteFileDialog = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxMainAppID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxMainAppPath = New System.Windows.Forms.TextBox()
        Me.LabelMainAppPath = New System.Windows.Forms.Label()
        Me.LabelMainOSInfo = New System.Windows.Forms.Label()
        Me.TextBoxMainAppName = New System.Windows.Forms.TextBox()
        Me.LabelMainAppName = New System.Windows.Forms.Label()
        Me.CheckBoxExecuteAutoReload = New System.Windows.Forms.CheckBox()
        Me.TextBoxMainSQL = New System.Windows.Forms.TextBox()
        Me.ButtonExecuteEdit = New System.Windows.Forms.Button()
        Me.ButtonExecuteDelete = New System.Windows.Forms.Button()
        Me.ButtonExecuteAddNew = New System.Windows.Forms.Button()
        Me.ButtonExecuteReload = New System.Windows.Forms.Button()
        Me.ButtonExecuteReset = New System.Windows.Forms.Button()
        Me.ComboBoxMainLocation = New System.Windows.Forms.ComboBox()
        Me.DataGridViewExecute = New System.Windows.Forms.DataGridView()
        Me.ColumnMainSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnMainID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainAppName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainMachineName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainAppPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainWaitExecute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainWaitClick = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainLifeLimit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainRoopNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainRoopCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainRootID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainPrvID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainEnableUI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainClickUI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainDuplicationCheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainOtherSettings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainUpdatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainCreatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMainHide = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPageMachineList = New System.Windows.Forms.TabPage()
        Me.DataGridViewFileUpload = New System.Windows.Forms.DataGridView()
        Me.ColumnMachineUse = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnMachineMachineName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMachineMachineOwner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMachineOS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMachineMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMachineAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMachineUpdatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMachineCreatedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBoxFileUpload = New System.Windows.Forms.GroupBox()
        Me.lviFolder = New System.Windows.Forms.ListView()
        Me.columnHeaderFileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnHeaderFileSize = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnHeaderFileDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TextBoxFTPMachineName = New System.Windows.Forms.TextBox()
        Me.ButtonFTPFileUpload = New System.Windows.Forms.Button()
        Me.ButtonFTPFileReload = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxUploadFilePath = New System.Windows.Forms.TextBox()
        Me.ButtonFTPFileDelete = New System.Windows.Forms.Button()
        Me.ButtonFileUploadShowDialog = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ButtonFTPFileDownload = New System.Windows.Forms.Button()
        Me.TabPageUserInformation = New System.Windows.Forms.TabPage()
        Me.GroupBoxUserInformation = New System.Windows.Forms.GroupBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationActivate = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationLicense = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationLicenseServerAddress = New System.Windows.Forms.TextBox()
        Me.TextBoxUserInformationLicenseServerPortNumber = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationStepLimit = New System.Windows.Forms.TextBox()
        Me.TextBoxUserInformationRegistration = New System.Windows.Forms.TextBox()
        Me.LabelUserInformationRegistration = New System.Windows.Forms.Label()
        Me.ButtonRegistrationSubmit = New System.Windows.Forms.Button()
        Me.LabelServerAddress = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationExpirationDate = New System.Windows.Forms.TextBox()
        Me.TextBoxUserInformationDataStoreServerAddress = New System.Windows.Forms.TextBox()
        Me.TextBoxUserInformationDataStoreServerPortNumber = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationUserName = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationMachineLimit = New System.Windows.Forms.TextBox()
        Me.TextBoxUserInformationUpdatedDate = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationCreatedDate = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationExpired = New System.Windows.Forms.TextBox()
        Me.TextBoxUserInformationUserMemo = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationNewPasswordConfirm = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationNewPassword = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxUserInformationUserPassword = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.ButtonUserInfomationChangePassword = New System.Windows.Forms.Button()
        Me.SaveFileDialogFTPDownload = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogFTPUpload = New System.Windows.Forms.OpenFileDialog()
        Me.TimerExecute = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialogExecuteFile = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.OpenFileDialogInport = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.TimerLogin = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIconUICrawler = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStripNotifyIconUICrawler = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemOpenUICrawler = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OpenFileDialogClickBmp = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogExport = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialogExportUIR = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControlUICrawler.SuspendLayout()
        Me.TabPageSingleView.SuspendLayout()
        Me.GroupBoxSingleView.SuspendLayout()
        CType(Me.PictureBoxSingleView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSingleViewEditID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripSingleView.SuspendLayout()
        Me.TabPageCombinationView.SuspendLayout()
        Me.GroupBoxCombinationView.SuspendLayout()
        CType(Me.PictureBoxCombinationView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripCombinationView.SuspendLayout()
        Me.TabPageExecute.SuspendLayout()
        Me.GroupBoxExecuteAll.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownMainRoopNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDownMainLifeLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMainWaitAfterClick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownMainWaitAfterExecute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDuplicationCheck.SuspendLayout()
        Me.GroupBoxClick.SuspendLayout()
        Me.GroupBoxEnable.SuspendLayout()
        CType(Me.DataGridViewExecute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageMachineList.SuspendLayout()
        CType(Me.DataGridViewFileUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFileUpload.SuspendLayout()
        Me.TabPageUserInformation.SuspendLayout()
        Me.GroupBoxUserInformation.SuspendLayout()
        Me.ContextMenuStripNotifyIconUICrawler.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "STATUS.ico")
        Me.ImageList1.Images.SetKeyName(1, "BTN.ico")
        Me.ImageList1.Images.SetKeyName(2, "LIST.ico")
        Me.ImageList1.Images.SetKeyName(3, "TAB.ico")
        Me.ImageList1.Images.SetKeyName(4, "MENU.ico")
        Me.ImageList1.Images.SetKeyName(5, "TREEVEW.ico")
        Me.ImageList1.Images.SetKeyName(6, "LSTVEW.ico")
        Me.ImageList1.Images.SetKeyName(7, "EDIT.ico")
        Me.ImageList1.Images.SetKeyName(8, "STATIC.ico")
        Me.ImageList1.Images.SetKeyName(9, "STATUSBAR.ico")
        Me.ImageList1.Images.SetKeyName(10, "TOOLBAR.ico")
        Me.ImageList1.Images.SetKeyName(11, "ACCCLK.ico")
        Me.ImageList1.Images.SetKeyName(12, "ACCTXT.ico")
        Me.ImageList1.Images.SetKeyName(13, "clickbmp.ico")
        Me.ImageList1.Images.SetKeyName(14, "clickbmp.ico")
        Me.ImageList1.Images.SetKeyName(15, "sleep.ico")
        Me.ImageList1.Images.SetKeyName(16, "EDIT2.ico")
        Me.ImageList1.Images.SetKeyName(17, "TREEVEW2.ico")
        Me.ImageList1.Images.SetKeyName(18, "Tree.ico")
        Me.ImageList1.Images.SetKeyName(19, "acc.ico")
        Me.ImageList1.Images.SetKeyName(20, "msvbprj.ico")
        Me.ImageList1.Images.SetKeyName(21, "UICrawler.ico")
        Me.ImageList1.Images.SetKeyName(22, "UICrawler2.ico")
        Me.ImageList1.Images.SetKeyName(23, "tag.ico")
        Me.ImageList1.Images.SetKeyName(24, "tag_edit.ico")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItemInport, Me.ToolStripMenuItemExport, Me.ToolStripSeparator1, Me.PrintSettingToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripMenuItemInport
        '
        Me.ToolStripMenuItemInport.Name = "ToolStripMenuItemInport"
        resources.ApplyResources(Me.ToolStripMenuItemInport, "ToolStripMenuItemInport")
        '
        'ToolStripMenuItemExport
        '
        Me.ToolStripMenuItemExport.Name = "ToolStripMenuItemExport"
        resources.ApplyResources(Me.ToolStripMenuItemExport, "ToolStripMenuItemExport")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'PrintSettingToolStripMenuItem
        '
        Me.PrintSettingToolStripMenuItem.Name = "PrintSettingToolStripMenuItem"
        resources.ApplyResources(Me.PrintSettingToolStripMenuItem, "PrintSettingToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.ToolStripSeparator3, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem1, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator4, Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        resources.ApplyResources(Me.EditToolStripMenuItem, "EditToolStripMenuItem")
        '
        'UndoToolStripMenuItem
        '
        resources.ApplyResources(Me.UndoToolStripMenuItem, "UndoToolStripMenuItem")
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'CutToolStripMenuItem
        '
        resources.ApplyResources(Me.CutToolStripMenuItem, "CutToolStripMenuItem")
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        resources.ApplyResources(Me.PasteToolStripMenuItem1, "PasteToolStripMenuItem1")
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'FindToolStripMenuItem
        '
        resources.ApplyResources(Me.FindToolStripMenuItem, "FindToolStripMenuItem")
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        '
        'ReplaceToolStripMenuItem
        '
        resources.ApplyResources(Me.ReplaceToolStripMenuItem, "ReplaceToolStripMenuItem")
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpandToolStripMenuItem, Me.ExpandAllToolStripMenuItem, Me.ToolStripSeparator6, Me.CollapseToolStripMenuItem, Me.CollapseAllToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        resources.ApplyResources(Me.ViewToolStripMenuItem, "ViewToolStripMenuItem")
        '
        'ExpandToolStripMenuItem
        '
        Me.ExpandToolStripMenuItem.Name = "ExpandToolStripMenuItem"
        resources.ApplyResources(Me.ExpandToolStripMenuItem, "ExpandToolStripMenuItem")
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        resources.ApplyResources(Me.ExpandAllToolStripMenuItem, "ExpandAllToolStripMenuItem")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'CollapseToolStripMenuItem
        '
        Me.CollapseToolStripMenuItem.Name = "CollapseToolStripMenuItem"
        resources.ApplyResources(Me.CollapseToolStripMenuItem, "CollapseToolStripMenuItem")
        '
        'CollapseAllToolStripMenuItem
        '
        Me.CollapseAllToolStripMenuItem.Name = "CollapseAllToolStripMenuItem"
        resources.ApplyResources(Me.CollapseAllToolStripMenuItem, "CollapseAllToolStripMenuItem")
        '
        'ToolToolStripMenuItem
        '
        Me.ToolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MakeNewTreeToolStripMenuItem, Me.ReloadTreeToolStripMenuItem, Me.ExecuteTreeToolStripMenuItem})
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        resources.ApplyResources(Me.ToolToolStripMenuItem, "ToolToolStripMenuItem")
        '
        'MakeNewTreeToolStripMenuItem
        '
        Me.MakeNewTreeToolStripMenuItem.Name = "MakeNewTreeToolStripMenuItem"
        resources.ApplyResources(Me.MakeNewTreeToolStripMenuItem, "MakeNewTreeToolStripMenuItem")
        '
        'ReloadTreeToolStripMenuItem
        '
        Me.ReloadTreeToolStripMenuItem.Name = "ReloadTreeToolStripMenuItem"
        resources.ApplyResources(Me.ReloadTreeToolStripMenuItem, "ReloadTreeToolStripMenuItem")
        '
        'ExecuteTreeToolStripMenuItem
        '
        Me.ExecuteTreeToolStripMenuItem.Name = "ExecuteTreeToolStripMenuItem"
        resources.ApplyResources(Me.ExecuteTreeToolStripMenuItem, "ExecuteTreeToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TopicToolStripMenuItem, Me.ToolStripSeparator5, Me.AboutToolStripMenuItem, Me.WebPageToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'TopicToolStripMenuItem
        '
        resources.ApplyResources(Me.TopicToolStripMenuItem, "TopicToolStripMenuItem")
        Me.TopicToolStripMenuItem.Name = "TopicToolStripMenuItem"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'WebPageToolStripMenuItem
        '
        Me.WebPageToolStripMenuItem.Name = "WebPageToolStripMenuItem"
        resources.ApplyResources(Me.WebPageToolStripMenuItem, "WebPageToolStripMenuItem")
        '
        'TabControlUICrawler
        '
        Me.TabControlUICrawler.AllowDrop = True
        Me.TabControlUICrawler.Controls.Add(Me.TabPageSingleView)
        Me.TabControlUICrawler.Controls.Add(Me.TabPageCombinationView)
        Me.TabControlUICrawler.Controls.Add(Me.TabPageExecute)
        Me.TabControlUICrawler.Controls.Add(Me.TabPageMachineList)
        Me.TabControlUICrawler.Controls.Add(Me.TabPageUserInformation)
        resources.ApplyResources(Me.TabControlUICrawler, "TabControlUICrawler")
        Me.TabControlUICrawler.HotTrack = True
        Me.TabControlUICrawler.Name = "TabControlUICrawler"
        Me.TabControlUICrawler.SelectedIndex = 0
        '
        'TabPageSingleView
        '
        resources.ApplyResources(Me.TabPageSingleView, "TabPageSingleView")
        Me.TabPageSingleView.Controls.Add(Me.CheckBoxSingleViewViewParentOnly)
        Me.TabPageSingleView.Controls.Add(Me.GroupBoxSingleView)
        Me.TabPageSingleView.Controls.Add(Me.Label1)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewCopyNode)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewExpand)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewCollapseAll)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewCollapse)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewDeleteChildren)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewExpandAll)
        Me.TabPageSingleView.Controls.Add(Me.ButtonSingleViewDeleteNode)
        Me.TabPageSingleView.Controls.Add(Me.ComboBoxSingleViewApplicationName)
        Me.TabPageSingleView.Controls.Add(Me.TreeViewSingleView)
        Me.TabPageSingleView.Name = "TabPageSingleView"
        Me.TabPageSingleView.UseVisualStyleBackColor = True
        '
        'CheckBoxSingleViewViewParentOnly
        '
        resources.ApplyResources(Me.CheckBoxSingleViewViewParentOnly, "CheckBoxSingleViewViewParentOnly")
        Me.CheckBoxSingleViewViewParentOnly.Name = "CheckBoxSingleViewViewParentOnly"
        Me.CheckBoxSingleViewViewParentOnly.UseVisualStyleBackColor = True
        '
        'GroupBoxSingleView
        '
        Me.GroupBoxSingleView.Controls.Add(Me.CheckBoxSingleViewRealtime)
        Me.GroupBoxSingleView.Controls.Add(Me.CheckBoxSingleViewMinimized)
        Me.GroupBoxSingleView.Controls.Add(Me.PictureBoxSingleView)
        Me.GroupBoxSingleView.Controls.Add(Me.ButtonSingleViewUpdateMemo)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewButtonReloadTree)
        Me.GroupBoxSingleView.Controls.Add(Me.ButtonSingleViewUpdateEditNode)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewListBoxSameID)
        Me.GroupBoxSingleView.Controls.Add(Me.ButtonSingleViewUpdateCheckBoxNode)
        Me.GroupBoxSingleView.Controls.Add(Me.ButtonSingleViewAddEditNode)
        Me.GroupBoxSingleView.Controls.Add(Me.NumericUpDownSingleViewEditID)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewRichTextBoxText)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxID)
        Me.GroupBoxSingleView.Controls.Add(Me.Label67)
        Me.GroupBoxSingleView.Controls.Add(Me.Label3)
        Me.GroupBoxSingleView.Controls.Add(Me.Label2)
        Me.GroupBoxSingleView.Controls.Add(Me.CheckBoxSingleViewCheckBoxEdit)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxUIKind)
        Me.GroupBoxSingleView.Controls.Add(Me.ButtonSingleViewAddCheckBoxNode)
        Me.GroupBoxSingleView.Controls.Add(Me.Label4)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxUILife)
        Me.GroupBoxSingleView.Controls.Add(Me.CheckBoxSingleViewCheckBox)
        Me.GroupBoxSingleView.Controls.Add(Me.Label5)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxParentID)
        Me.GroupBoxSingleView.Controls.Add(Me.Label65)
        Me.GroupBoxSingleView.Controls.Add(Me.Label6)
        Me.GroupBoxSingleView.Controls.Add(Me.RichTextBoxSingleViewMemo)
        Me.GroupBoxSingleView.Controls.Add(Me.Label7)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxUpdatedDate)
        Me.GroupBoxSingleView.Controls.Add(Me.Label64)
        Me.GroupBoxSingleView.Controls.Add(Me.Label8)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxCreatedDate)
        Me.GroupBoxSingleView.Controls.Add(Me.Label9)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxAppPath)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxStatus)
        Me.GroupBoxSingleView.Controls.Add(Me.LabelEditID)
        Me.GroupBoxSingleView.Controls.Add(Me.Label24)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxMachineName)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxAppName)
        Me.GroupBoxSingleView.Controls.Add(Me.LabelText)
        Me.GroupBoxSingleView.Controls.Add(Me.Label25)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewButtonExecuteTree)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxLocation)
        Me.GroupBoxSingleView.Controls.Add(Me.Label28)
        Me.GroupBoxSingleView.Controls.Add(Me.Label26)
        Me.GroupBoxSingleView.Controls.Add(Me.SingleViewTextBoxMainID)
        Me.GroupBoxSingleView.Controls.Add(Me.Label27)
        resources.ApplyResources(Me.GroupBoxSingleView, "GroupBoxSingleView")
        Me.GroupBoxSingleView.Name = "GroupBoxSingleView"
        Me.GroupBoxSingleView.TabStop = False
        '
        'CheckBoxSingleViewRealtime
        '
        resources.ApplyResources(Me.CheckBoxSingleViewRealtime, "CheckBoxSingleViewRealtime")
        Me.CheckBoxSingleViewRealtime.Name = "CheckBoxSingleViewRealtime"
        Me.CheckBoxSingleViewRealtime.UseVisualStyleBackColor = True
        '
        'CheckBoxSingleViewMinimized
        '
        resources.ApplyResources(Me.CheckBoxSingleViewMinimized, "CheckBoxSingleViewMinimized")
        Me.CheckBoxSingleViewMinimized.Name = "CheckBoxSingleViewMinimized"
        Me.CheckBoxSingleViewMinimized.UseVisualStyleBackColor = True
        '
        'PictureBoxSingleView
        '
        Me.PictureBoxSingleView.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.PictureBoxSingleView, "PictureBoxSingleView")
        Me.PictureBoxSingleView.Name = "PictureBoxSingleView"
        Me.PictureBoxSingleView.TabStop = False
        '
        'ButtonSingleViewUpdateMemo
        '
        resources.ApplyResources(Me.ButtonSingleViewUpdateMemo, "ButtonSingleViewUpdateMemo")
        Me.ButtonSingleViewUpdateMemo.Name = "ButtonSingleViewUpdateMemo"
        Me.ButtonSingleViewUpdateMemo.UseVisualStyleBackColor = True
        '
        'SingleViewButtonReloadTree
        '
        resources.ApplyResources(Me.SingleViewButtonReloadTree, "SingleViewButtonReloadTree")
        Me.SingleViewButtonReloadTree.Name = "SingleViewButtonReloadTree"
        Me.SingleViewButtonReloadTree.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewUpdateEditNode
        '
        resources.ApplyResources(Me.ButtonSingleViewUpdateEditNode, "ButtonSingleViewUpdateEditNode")
        Me.ButtonSingleViewUpdateEditNode.Name = "ButtonSingleViewUpdateEditNode"
        Me.ButtonSingleViewUpdateEditNode.UseVisualStyleBackColor = True
        '
        'SingleViewListBoxSameID
        '
        Me.SingleViewListBoxSameID.FormattingEnabled = True
        resources.ApplyResources(Me.SingleViewListBoxSameID, "SingleViewListBoxSameID")
        Me.SingleViewListBoxSameID.Name = "SingleViewListBoxSameID"
        '
        'ButtonSingleViewUpdateCheckBoxNode
        '
        resources.ApplyResources(Me.ButtonSingleViewUpdateCheckBoxNode, "ButtonSingleViewUpdateCheckBoxNode")
        Me.ButtonSingleViewUpdateCheckBoxNode.Name = "ButtonSingleViewUpdateCheckBoxNode"
        Me.ButtonSingleViewUpdateCheckBoxNode.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewAddEditNode
        '
        resources.ApplyResources(Me.ButtonSingleViewAddEditNode, "ButtonSingleViewAddEditNode")
        Me.ButtonSingleViewAddEditNode.Name = "ButtonSingleViewAddEditNode"
        Me.ButtonSingleViewAddEditNode.UseVisualStyleBackColor = True
        '
        'NumericUpDownSingleViewEditID
        '
        Me.NumericUpDownSingleViewEditID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.NumericUpDownSingleViewEditID, "NumericUpDownSingleViewEditID")
        Me.NumericUpDownSingleViewEditID.Name = "NumericUpDownSingleViewEditID"
        Me.NumericUpDownSingleViewEditID.ReadOnly = True
        '
        'SingleViewRichTextBoxText
        '
        Me.SingleViewRichTextBoxText.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewRichTextBoxText, "SingleViewRichTextBoxText")
        Me.SingleViewRichTextBoxText.Name = "SingleViewRichTextBoxText"
        Me.SingleViewRichTextBoxText.ReadOnly = True
        '
        'SingleViewTextBoxID
        '
        Me.SingleViewTextBoxID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxID, "SingleViewTextBoxID")
        Me.SingleViewTextBoxID.Name = "SingleViewTextBoxID"
        Me.SingleViewTextBoxID.ReadOnly = True
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CheckBoxSingleViewCheckBoxEdit
        '
        resources.ApplyResources(Me.CheckBoxSingleViewCheckBoxEdit, "CheckBoxSingleViewCheckBoxEdit")
        Me.CheckBoxSingleViewCheckBoxEdit.Checked = True
        Me.CheckBoxSingleViewCheckBoxEdit.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.CheckBoxSingleViewCheckBoxEdit.Name = "CheckBoxSingleViewCheckBoxEdit"
        Me.CheckBoxSingleViewCheckBoxEdit.UseVisualStyleBackColor = True
        '
        'SingleViewTextBoxUIKind
        '
        Me.SingleViewTextBoxUIKind.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxUIKind, "SingleViewTextBoxUIKind")
        Me.SingleViewTextBoxUIKind.Name = "SingleViewTextBoxUIKind"
        Me.SingleViewTextBoxUIKind.ReadOnly = True
        '
        'ButtonSingleViewAddCheckBoxNode
        '
        resources.ApplyResources(Me.ButtonSingleViewAddCheckBoxNode, "ButtonSingleViewAddCheckBoxNode")
        Me.ButtonSingleViewAddCheckBoxNode.Name = "ButtonSingleViewAddCheckBoxNode"
        Me.ButtonSingleViewAddCheckBoxNode.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'SingleViewTextBoxUILife
        '
        Me.SingleViewTextBoxUILife.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxUILife, "SingleViewTextBoxUILife")
        Me.SingleViewTextBoxUILife.Name = "SingleViewTextBoxUILife"
        Me.SingleViewTextBoxUILife.ReadOnly = True
        '
        'CheckBoxSingleViewCheckBox
        '
        Me.CheckBoxSingleViewCheckBox.AutoCheck = False
        resources.ApplyResources(Me.CheckBoxSingleViewCheckBox, "CheckBoxSingleViewCheckBox")
        Me.CheckBoxSingleViewCheckBox.Name = "CheckBoxSingleViewCheckBox"
        Me.CheckBoxSingleViewCheckBox.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'SingleViewTextBoxParentID
        '
        Me.SingleViewTextBoxParentID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxParentID, "SingleViewTextBoxParentID")
        Me.SingleViewTextBoxParentID.Name = "SingleViewTextBoxParentID"
        Me.SingleViewTextBoxParentID.ReadOnly = True
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'RichTextBoxSingleViewMemo
        '
        Me.RichTextBoxSingleViewMemo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.RichTextBoxSingleViewMemo, "RichTextBoxSingleViewMemo")
        Me.RichTextBoxSingleViewMemo.Name = "RichTextBoxSingleViewMemo"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'SingleViewTextBoxUpdatedDate
        '
        Me.SingleViewTextBoxUpdatedDate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxUpdatedDate, "SingleViewTextBoxUpdatedDate")
        Me.SingleViewTextBoxUpdatedDate.Name = "SingleViewTextBoxUpdatedDate"
        Me.SingleViewTextBoxUpdatedDate.ReadOnly = True
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'SingleViewTextBoxCreatedDate
        '
        Me.SingleViewTextBoxCreatedDate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxCreatedDate, "SingleViewTextBoxCreatedDate")
        Me.SingleViewTextBoxCreatedDate.Name = "SingleViewTextBoxCreatedDate"
        Me.SingleViewTextBoxCreatedDate.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'SingleViewTextBoxAppPath
        '
        Me.SingleViewTextBoxAppPath.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxAppPath, "SingleViewTextBoxAppPath")
        Me.SingleViewTextBoxAppPath.Name = "SingleViewTextBoxAppPath"
        Me.SingleViewTextBoxAppPath.ReadOnly = True
        '
        'SingleViewTextBoxStatus
        '
        Me.SingleViewTextBoxStatus.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxStatus, "SingleViewTextBoxStatus")
        Me.SingleViewTextBoxStatus.Name = "SingleViewTextBoxStatus"
        Me.SingleViewTextBoxStatus.ReadOnly = True
        '
        'LabelEditID
        '
        resources.ApplyResources(Me.LabelEditID, "LabelEditID")
        Me.LabelEditID.Name = "LabelEditID"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'SingleViewTextBoxMachineName
        '
        Me.SingleViewTextBoxMachineName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxMachineName, "SingleViewTextBoxMachineName")
        Me.SingleViewTextBoxMachineName.Name = "SingleViewTextBoxMachineName"
        Me.SingleViewTextBoxMachineName.ReadOnly = True
        '
        'SingleViewTextBoxAppName
        '
        Me.SingleViewTextBoxAppName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxAppName, "SingleViewTextBoxAppName")
        Me.SingleViewTextBoxAppName.Name = "SingleViewTextBoxAppName"
        Me.SingleViewTextBoxAppName.ReadOnly = True
        '
        'LabelText
        '
        resources.ApplyResources(Me.LabelText, "LabelText")
        Me.LabelText.Name = "LabelText"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'SingleViewButtonExecuteTree
        '
        resources.ApplyResources(Me.SingleViewButtonExecuteTree, "SingleViewButtonExecuteTree")
        Me.SingleViewButtonExecuteTree.Name = "SingleViewButtonExecuteTree"
        Me.SingleViewButtonExecuteTree.UseVisualStyleBackColor = True
        '
        'SingleViewTextBoxLocation
        '
        Me.SingleViewTextBoxLocation.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxLocation, "SingleViewTextBoxLocation")
        Me.SingleViewTextBoxLocation.Name = "SingleViewTextBoxLocation"
        Me.SingleViewTextBoxLocation.ReadOnly = True
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'SingleViewTextBoxMainID
        '
        Me.SingleViewTextBoxMainID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.SingleViewTextBoxMainID, "SingleViewTextBoxMainID")
        Me.SingleViewTextBoxMainID.Name = "SingleViewTextBoxMainID"
        Me.SingleViewTextBoxMainID.ReadOnly = True
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ButtonSingleViewCopyNode
        '
        resources.ApplyResources(Me.ButtonSingleViewCopyNode, "ButtonSingleViewCopyNode")
        Me.ButtonSingleViewCopyNode.Name = "ButtonSingleViewCopyNode"
        Me.ButtonSingleViewCopyNode.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewExpand
        '
        resources.ApplyResources(Me.ButtonSingleViewExpand, "ButtonSingleViewExpand")
        Me.ButtonSingleViewExpand.Name = "ButtonSingleViewExpand"
        Me.ButtonSingleViewExpand.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewCollapseAll
        '
        resources.ApplyResources(Me.ButtonSingleViewCollapseAll, "ButtonSingleViewCollapseAll")
        Me.ButtonSingleViewCollapseAll.Name = "ButtonSingleViewCollapseAll"
        Me.ButtonSingleViewCollapseAll.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewCollapse
        '
        resources.ApplyResources(Me.ButtonSingleViewCollapse, "ButtonSingleViewCollapse")
        Me.ButtonSingleViewCollapse.Name = "ButtonSingleViewCollapse"
        Me.ButtonSingleViewCollapse.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewDeleteChildren
        '
        resources.ApplyResources(Me.ButtonSingleViewDeleteChildren, "ButtonSingleViewDeleteChildren")
        Me.ButtonSingleViewDeleteChildren.Name = "ButtonSingleViewDeleteChildren"
        Me.ButtonSingleViewDeleteChildren.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewExpandAll
        '
        resources.ApplyResources(Me.ButtonSingleViewExpandAll, "ButtonSingleViewExpandAll")
        Me.ButtonSingleViewExpandAll.Name = "ButtonSingleViewExpandAll"
        Me.ButtonSingleViewExpandAll.UseVisualStyleBackColor = True
        '
        'ButtonSingleViewDeleteNode
        '
        resources.ApplyResources(Me.ButtonSingleViewDeleteNode, "ButtonSingleViewDeleteNode")
        Me.ButtonSingleViewDeleteNode.Name = "ButtonSingleViewDeleteNode"
        Me.ButtonSingleViewDeleteNode.UseVisualStyleBackColor = True
        '
        'ComboBoxSingleViewApplicationName
        '
        Me.ComboBoxSingleViewApplicationName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSingleViewApplicationName.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxSingleViewApplicationName, "ComboBoxSingleViewApplicationName")
        Me.ComboBoxSingleViewApplicationName.Name = "ComboBoxSingleViewApplicationName"
        '
        'TreeViewSingleView
        '
        Me.TreeViewSingleView.AllowDrop = True
        Me.TreeViewSingleView.CheckBoxes = True
        Me.TreeViewSingleView.ContextMenuStrip = Me.ContextMenuStripSingleView
        Me.TreeViewSingleView.HideSelection = False
        resources.ApplyResources(Me.TreeViewSingleView, "TreeViewSingleView")
        Me.TreeViewSingleView.ImageList = Me.ImageList1
        Me.TreeViewSingleView.Name = "TreeViewSingleView"
        '
        'ContextMenuStripSingleView
        '
        Me.ContextMenuStripSingleView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuStripSingleViewCopy, Me.ContextMenuStripSingleViewDelete, Me.ToolStripMenuItem2, Me.ToolStripSeparator9, Me.ContextMenuStripSingleViewAdd, Me.ToolStripSeparator11, Me.ContextMenuStripSingleViewExpand, Me.ContextMenuStripSingleViewCollapse, Me.ToolStripSeparator12, Me.ContextMenuStripSingleViewExporttoRunner})
        Me.ContextMenuStripSingleView.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStripSingleView, "ContextMenuStripSingleView")
        '
        'ContextMenuStripSingleViewCopy
        '
        Me.ContextMenuStripSingleViewCopy.Name = "ContextMenuStripSingleViewCopy"
        resources.ApplyResources(Me.ContextMenuStripSingleViewCopy, "ContextMenuStripSingleViewCopy")
        '
        'ContextMenuStripSingleViewDelete
        '
        Me.ContextMenuStripSingleViewDelete.Name = "ContextMenuStripSingleViewDelete"
        resources.ApplyResources(Me.ContextMenuStripSingleViewDelete, "ContextMenuStripSingleViewDelete")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'ContextMenuStripSingleViewAdd
        '
        Me.ContextMenuStripSingleViewAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemSleep, Me.ToolStripMenuItemLeftClickBitmap, Me.ToolStripMenuItemRightClickBitmap, Me.ToolStripMenuItemWindowActivate, Me.ToolStripMenuItemKeybord, Me.ToolStripMenuItemShortcutKey, Me.ToolStripMenuItemCloseWindow})
        Me.ContextMenuStripSingleViewAdd.Name = "ContextMenuStripSingleViewAdd"
        resources.ApplyResources(Me.ContextMenuStripSingleViewAdd, "ContextMenuStripSingleViewAdd")
        '
        'ToolStripMenuItemSleep
        '
        Me.ToolStripMenuItemSleep.Name = "ToolStripMenuItemSleep"
        resources.ApplyResources(Me.ToolStripMenuItemSleep, "ToolStripMenuItemSleep")
        '
        'ToolStripMenuItemLeftClickBitmap
        '
        Me.ToolStripMenuItemLeftClickBitmap.Name = "ToolStripMenuItemLeftClickBitmap"
        resources.ApplyResources(Me.ToolStripMenuItemLeftClickBitmap, "ToolStripMenuItemLeftClickBitmap")
        '
        'ToolStripMenuItemRightClickBitmap
        '
        Me.ToolStripMenuItemRightClickBitmap.Name = "ToolStripMenuItemRightClickBitmap"
        resources.ApplyResources(Me.ToolStripMenuItemRightClickBitmap, "ToolStripMenuItemRightClickBitmap")
        '
        'ToolStripMenuItemWindowActivate
        '
        Me.ToolStripMenuItemWindowActivate.Name = "ToolStripMenuItemWindowActivate"
        resources.ApplyResources(Me.ToolStripMenuItemWindowActivate, "ToolStripMenuItemWindowActivate")
        '
        'ToolStripMenuItemKeybord
        '
        Me.ToolStripMenuItemKeybord.Name = "ToolStripMenuItemKeybord"
        resources.ApplyResources(Me.ToolStripMenuItemKeybord, "ToolStripMenuItemKeybord")
        '
        'ToolStripMenuItemShortcutKey
        '
        Me.ToolStripMenuItemShortcutKey.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShiftToolStripMenuItem, Me.CtrlToolStripMenuItem, Me.AltToolStripMenuItem, Me.WindowsToolStripMenuItem})
        Me.ToolStripMenuItemShortcutKey.Name = "ToolStripMenuItemShortcutKey"
        resources.ApplyResources(Me.ToolStripMenuItemShortcutKey, "ToolStripMenuItemShortcutKey")
        '
        'ShiftToolStripMenuItem
        '
        Me.ShiftToolStripMenuItem.Name = "ShiftToolStripMenuItem"
        resources.ApplyResources(Me.ShiftToolStripMenuItem, "ShiftToolStripMenuItem")
        '
        'CtrlToolStripMenuItem
        '
        Me.CtrlToolStripMenuItem.Name = "CtrlToolStripMenuItem"
        resources.ApplyResources(Me.CtrlToolStripMenuItem, "CtrlToolStripMenuItem")
        '
        'AltToolStripMenuItem
        '
        Me.AltToolStripMenuItem.Name = "AltToolStripMenuItem"
        resources.ApplyResources(Me.AltToolStripMenuItem, "AltToolStripMenuItem")
        '
        'WindowsToolStripMenuItem
        '
        Me.WindowsToolStripMenuItem.Name = "WindowsToolStripMenuItem"
        resources.ApplyResources(Me.WindowsToolStripMenuItem, "WindowsToolStripMenuItem")
        '
        'ToolStripMenuItemCloseWindow
        '
        Me.ToolStripMenuItemCloseWindow.Name = "ToolStripMenuItemCloseWindow"
        resources.ApplyResources(Me.ToolStripMenuItemCloseWindow, "ToolStripMenuItemCloseWindow")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'ContextMenuStripSingleViewExpand
        '
        Me.ContextMenuStripSingleViewExpand.Name = "ContextMenuStripSingleViewExpand"
        resources.ApplyResources(Me.ContextMenuStripSingleViewExpand, "ContextMenuStripSingleViewExpand")
        '
        'ContextMenuStripSingleViewCollapse
        '
        Me.ContextMenuStripSingleViewCollapse.Name = "ContextMenuStripSingleViewCollapse"
        resources.ApplyResources(Me.ContextMenuStripSingleViewCollapse, "ContextMenuStripSingleViewCollapse")
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'ContextMenuStripSingleViewExporttoRunner
        '
        Me.ContextMenuStripSingleViewExporttoRunner.Name = "ContextMenuStripSingleViewExporttoRunner"
        resources.ApplyResources(Me.ContextMenuStripSingleViewExporttoRunner, "ContextMenuStripSingleViewExporttoRunner")
        '
        'TabPageCombinationView
        '
        resources.ApplyResources(Me.TabPageCombinationView, "TabPageCombinationView")
        Me.TabPageCombinationView.Controls.Add(Me.GroupBoxCombinationView)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewCopyNode)
        Me.TabPageCombinationView.Controls.Add(Me.Label50)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewPasteNode)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewExpand)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewCollapse)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewExpandAll)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewDeleteNode)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewCollapseAll)
        Me.TabPageCombinationView.Controls.Add(Me.ButtonCombinationViewDeleteChildren)
        Me.TabPageCombinationView.Controls.Add(Me.ComboBoxCombinationViewApplicationName)
        Me.TabPageCombinationView.Controls.Add(Me.TreeViewCombinationView)
        Me.TabPageCombinationView.Name = "TabPageCombinationView"
        Me.TabPageCombinationView.UseVisualStyleBackColor = True
        '
        'GroupBoxCombinationView
        '
        Me.GroupBoxCombinationView.Controls.Add(Me.CheckBoxCombinationViewMinimized)
        Me.GroupBoxCombinationView.Controls.Add(Me.PictureBoxCombinationView)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewButtonUpdateMemo)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewButtonReloadTree)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label59)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxUIKind)
        Me.GroupBoxCombinationView.Controls.Add(Me.RichTextBoxCombinationViewMemo)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label57)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label66)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxParentID)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxAppPath)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label55)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label45)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxUpdatedDate)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewButtonAddEditNode)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label54)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxCreatedDate)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label60)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label53)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxStatus)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewListBoxSameID)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxMachineName)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxAppName)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewButtonExecuteTree)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewRichTextBoxText)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label49)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxMainID)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxID)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label48)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label46)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label51)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label58)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label47)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxUILife)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxEditID)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label52)
        Me.GroupBoxCombinationView.Controls.Add(Me.Label56)
        Me.GroupBoxCombinationView.Controls.Add(Me.CombinationViewTextBoxLocation)
        resources.ApplyResources(Me.GroupBoxCombinationView, "GroupBoxCombinationView")
        Me.GroupBoxCombinationView.Name = "GroupBoxCombinationView"
        Me.GroupBoxCombinationView.TabStop = False
        '
        'CheckBoxCombinationViewMinimized
        '
        resources.ApplyResources(Me.CheckBoxCombinationViewMinimized, "CheckBoxCombinationViewMinimized")
        Me.CheckBoxCombinationViewMinimized.Name = "CheckBoxCombinationViewMinimized"
        Me.CheckBoxCombinationViewMinimized.UseVisualStyleBackColor = True
        '
        'PictureBoxCombinationView
        '
        Me.PictureBoxCombinationView.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.PictureBoxCombinationView, "PictureBoxCombinationView")
        Me.PictureBoxCombinationView.Name = "PictureBoxCombinationView"
        Me.PictureBoxCombinationView.TabStop = False
        '
        'CombinationViewButtonUpdateMemo
        '
        resources.ApplyResources(Me.CombinationViewButtonUpdateMemo, "CombinationViewButtonUpdateMemo")
        Me.CombinationViewButtonUpdateMemo.Name = "CombinationViewButtonUpdateMemo"
        Me.CombinationViewButtonUpdateMemo.UseVisualStyleBackColor = True
        '
        'CombinationViewButtonReloadTree
        '
        resources.ApplyResources(Me.CombinationViewButtonReloadTree, "CombinationViewButtonReloadTree")
        Me.CombinationViewButtonReloadTree.Name = "CombinationViewButtonReloadTree"
        Me.CombinationViewButtonReloadTree.UseVisualStyleBackColor = True
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'CombinationViewTextBoxUIKind
        '
        Me.CombinationViewTextBoxUIKind.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxUIKind, "CombinationViewTextBoxUIKind")
        Me.CombinationViewTextBoxUIKind.Name = "CombinationViewTextBoxUIKind"
        Me.CombinationViewTextBoxUIKind.ReadOnly = True
        '
        'RichTextBoxCombinationViewMemo
        '
        Me.RichTextBoxCombinationViewMemo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.RichTextBoxCombinationViewMemo, "RichTextBoxCombinationViewMemo")
        Me.RichTextBoxCombinationViewMemo.Name = "RichTextBoxCombinationViewMemo"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'CombinationViewTextBoxParentID
        '
        Me.CombinationViewTextBoxParentID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxParentID, "CombinationViewTextBoxParentID")
        Me.CombinationViewTextBoxParentID.Name = "CombinationViewTextBoxParentID"
        Me.CombinationViewTextBoxParentID.ReadOnly = True
        '
        'CombinationViewTextBoxAppPath
        '
        Me.CombinationViewTextBoxAppPath.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxAppPath, "CombinationViewTextBoxAppPath")
        Me.CombinationViewTextBoxAppPath.Name = "CombinationViewTextBoxAppPath"
        Me.CombinationViewTextBoxAppPath.ReadOnly = True
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'CombinationViewTextBoxUpdatedDate
        '
        Me.CombinationViewTextBoxUpdatedDate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxUpdatedDate, "CombinationViewTextBoxUpdatedDate")
        Me.CombinationViewTextBoxUpdatedDate.Name = "CombinationViewTextBoxUpdatedDate"
        Me.CombinationViewTextBoxUpdatedDate.ReadOnly = True
        '
        'CombinationViewButtonAddEditNode
        '
        resources.ApplyResources(Me.CombinationViewButtonAddEditNode, "CombinationViewButtonAddEditNode")
        Me.CombinationViewButtonAddEditNode.Name = "CombinationViewButtonAddEditNode"
        Me.CombinationViewButtonAddEditNode.UseVisualStyleBackColor = True
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'CombinationViewTextBoxCreatedDate
        '
        Me.CombinationViewTextBoxCreatedDate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxCreatedDate, "CombinationViewTextBoxCreatedDate")
        Me.CombinationViewTextBoxCreatedDate.Name = "CombinationViewTextBoxCreatedDate"
        Me.CombinationViewTextBoxCreatedDate.ReadOnly = True
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'CombinationViewTextBoxStatus
        '
        Me.CombinationViewTextBoxStatus.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxStatus, "CombinationViewTextBoxStatus")
        Me.CombinationViewTextBoxStatus.Name = "CombinationViewTextBoxStatus"
        Me.CombinationViewTextBoxStatus.ReadOnly = True
        '
        'CombinationViewListBoxSameID
        '
        Me.CombinationViewListBoxSameID.FormattingEnabled = True
        resources.ApplyResources(Me.CombinationViewListBoxSameID, "CombinationViewListBoxSameID")
        Me.CombinationViewListBoxSameID.Name = "CombinationViewListBoxSameID"
        '
        'CombinationViewTextBoxMachineName
        '
        Me.CombinationViewTextBoxMachineName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxMachineName, "CombinationViewTextBoxMachineName")
        Me.CombinationViewTextBoxMachineName.Name = "CombinationViewTextBoxMachineName"
        Me.CombinationViewTextBoxMachineName.ReadOnly = True
        '
        'CombinationViewTextBoxAppName
        '
        Me.CombinationViewTextBoxAppName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxAppName, "CombinationViewTextBoxAppName")
        Me.CombinationViewTextBoxAppName.Name = "CombinationViewTextBoxAppName"
        Me.CombinationViewTextBoxAppName.ReadOnly = True
        '
        'CombinationViewButtonExecuteTree
        '
        resources.ApplyResources(Me.CombinationViewButtonExecuteTree, "CombinationViewButtonExecuteTree")
        Me.CombinationViewButtonExecuteTree.Name = "CombinationViewButtonExecuteTree"
        Me.CombinationViewButtonExecuteTree.UseVisualStyleBackColor = True
        '
        'CombinationViewRichTextBoxText
        '
        Me.CombinationViewRichTextBoxText.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewRichTextBoxText, "CombinationViewRichTextBoxText")
        Me.CombinationViewRichTextBoxText.Name = "CombinationViewRichTextBoxText"
        Me.CombinationViewRichTextBoxText.ReadOnly = True
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'CombinationViewTextBoxMainID
        '
        Me.CombinationViewTextBoxMainID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxMainID, "CombinationViewTextBoxMainID")
        Me.CombinationViewTextBoxMainID.Name = "CombinationViewTextBoxMainID"
        Me.CombinationViewTextBoxMainID.ReadOnly = True
        '
        'CombinationViewTextBoxID
        '
        Me.CombinationViewTextBoxID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxID, "CombinationViewTextBoxID")
        Me.CombinationViewTextBoxID.Name = "CombinationViewTextBoxID"
        Me.CombinationViewTextBoxID.ReadOnly = True
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'CombinationViewTextBoxUILife
        '
        Me.CombinationViewTextBoxUILife.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxUILife, "CombinationViewTextBoxUILife")
        Me.CombinationViewTextBoxUILife.Name = "CombinationViewTextBoxUILife"
        Me.CombinationViewTextBoxUILife.ReadOnly = True
        '
        'CombinationViewTextBoxEditID
        '
        Me.CombinationViewTextBoxEditID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxEditID, "CombinationViewTextBoxEditID")
        Me.CombinationViewTextBoxEditID.Name = "CombinationViewTextBoxEditID"
        Me.CombinationViewTextBoxEditID.ReadOnly = True
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'CombinationViewTextBoxLocation
        '
        Me.CombinationViewTextBoxLocation.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.CombinationViewTextBoxLocation, "CombinationViewTextBoxLocation")
        Me.CombinationViewTextBoxLocation.Name = "CombinationViewTextBoxLocation"
        Me.CombinationViewTextBoxLocation.ReadOnly = True
        '
        'ButtonCombinationViewCopyNode
        '
        resources.ApplyResources(Me.ButtonCombinationViewCopyNode, "ButtonCombinationViewCopyNode")
        Me.ButtonCombinationViewCopyNode.Name = "ButtonCombinationViewCopyNode"
        Me.ButtonCombinationViewCopyNode.UseVisualStyleBackColor = True
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'ButtonCombinationViewPasteNode
        '
        resources.ApplyResources(Me.ButtonCombinationViewPasteNode, "ButtonCombinationViewPasteNode")
        Me.ButtonCombinationViewPasteNode.Name = "ButtonCombinationViewPasteNode"
        Me.ButtonCombinationViewPasteNode.UseVisualStyleBackColor = True
        '
        'ButtonCombinationViewExpand
        '
        resources.ApplyResources(Me.ButtonCombinationViewExpand, "ButtonCombinationViewExpand")
        Me.ButtonCombinationViewExpand.Name = "ButtonCombinationViewExpand"
        Me.ButtonCombinationViewExpand.UseVisualStyleBackColor = True
        '
        'ButtonCombinationViewCollapse
        '
        resources.ApplyResources(Me.ButtonCombinationViewCollapse, "ButtonCombinationViewCollapse")
        Me.ButtonCombinationViewCollapse.Name = "ButtonCombinationViewCollapse"
        Me.ButtonCombinationViewCollapse.UseVisualStyleBackColor = True
        '
        'ButtonCombinationViewExpandAll
        '
        resources.ApplyResources(Me.ButtonCombinationViewExpandAll, "ButtonCombinationViewExpandAll")
        Me.ButtonCombinationViewExpandAll.Name = "ButtonCombinationViewExpandAll"
        Me.ButtonCombinationViewExpandAll.UseVisualStyleBackColor = True
        '
        'ButtonCombinationViewDeleteNode
        '
        resources.ApplyResources(Me.ButtonCombinationViewDeleteNode, "ButtonCombinationViewDeleteNode")
        Me.ButtonCombinationViewDeleteNode.Name = "ButtonCombinationViewDeleteNode"
        Me.ButtonCombinationViewDeleteNode.UseVisualStyleBackColor = True
        '
        'ButtonCombinationViewCollapseAll
        '
        resources.ApplyResources(Me.ButtonCombinationViewCollapseAll, "ButtonCombinationViewCollapseAll")
        Me.ButtonCombinationViewCollapseAll.Name = "ButtonCombinationViewCollapseAll"
        Me.ButtonCombinationViewCollapseAll.UseVisualStyleBackColor = True
        '
        'ButtonCombinationViewDeleteChildren
        '
        resources.ApplyResources(Me.ButtonCombinationViewDeleteChildren, "ButtonCombinationViewDeleteChildren")
        Me.ButtonCombinationViewDeleteChildren.Name = "ButtonCombinationViewDeleteChildren"
        Me.ButtonCombinationViewDeleteChildren.UseVisualStyleBackColor = True
        '
        'ComboBoxCombinationViewApplicationName
        '
        Me.ComboBoxCombinationViewApplicationName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCombinationViewApplicationName.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxCombinationViewApplicationName, "ComboBoxCombinationViewApplicationName")
        Me.ComboBoxCombinationViewApplicationName.Name = "ComboBoxCombinationViewApplicationName"
        '
        'TreeViewCombinationView
        '
        Me.TreeViewCombinationView.AllowDrop = True
        Me.TreeViewCombinationView.CheckBoxes = True
        Me.TreeViewCombinationView.ContextMenuStrip = Me.ContextMenuStripCombinationView
        Me.TreeViewCombinationView.HideSelection = False
        resources.ApplyResources(Me.TreeViewCombinationView, "TreeViewCombinationView")
        Me.TreeViewCombinationView.ImageList = Me.ImageList1
        Me.TreeViewCombinationView.Name = "TreeViewCombinationView"
        '
        'ContextMenuStripCombinationView
        '
        Me.ContextMenuStripCombinationView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuStripCombinationViewPaste, Me.ContextMenuStripCombinationViewCopy, Me.ContextMenuStripCombinationViewDelete, Me.ContextMenuStripCombinationViewDeleteChildren, Me.ToolStripSeparator8, Me.ExToolStripMenuItem, Me.CollapseToolStripMenuItem2})
        Me.ContextMenuStripCombinationView.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStripCombinationView, "ContextMenuStripCombinationView")
        '
        'ContextMenuStripCombinationViewPaste
        '
        Me.ContextMenuStripCombinationViewPaste.Name = "ContextMenuStripCombinationViewPaste"
        resources.ApplyResources(Me.ContextMenuStripCombinationViewPaste, "ContextMenuStripCombinationViewPaste")
        '
        'ContextMenuStripCombinationViewCopy
        '
        Me.ContextMenuStripCombinationViewCopy.Name = "ContextMenuStripCombinationViewCopy"
        resources.ApplyResources(Me.ContextMenuStripCombinationViewCopy, "ContextMenuStripCombinationViewCopy")
        '
        'ContextMenuStripCombinationViewDelete
        '
        Me.ContextMenuStripCombinationViewDelete.Name = "ContextMenuStripCombinationViewDelete"
        resources.ApplyResources(Me.ContextMenuStripCombinationViewDelete, "ContextMenuStripCombinationViewDelete")
        '
        'ContextMenuStripCombinationViewDeleteChildren
        '
        Me.ContextMenuStripCombinationViewDeleteChildren.Name = "ContextMenuStripCombinationViewDeleteChildren"
        resources.ApplyResources(Me.ContextMenuStripCombinationViewDeleteChildren, "ContextMenuStripCombinationViewDeleteChildren")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'ExToolStripMenuItem
        '
        Me.ExToolStripMenuItem.Name = "ExToolStripMenuItem"
        resources.ApplyResources(Me.ExToolStripMenuItem, "ExToolStripMenuItem")
        '
        'CollapseToolStripMenuItem2
        '
        Me.CollapseToolStripMenuItem2.Name = "CollapseToolStripMenuItem2"
        resources.ApplyResources(Me.CollapseToolStripMenuItem2, "CollapseToolStripMenuItem2")
        '
        'TabPageExecute
        '
        resources.ApplyResources(Me.TabPageExecute, "TabPageExecute")
        Me.TabPageExecute.Controls.Add(Me.GroupBoxExecuteAll)
        Me.TabPageExecute.Controls.Add(Me.DataGridViewExecute)
        Me.TabPageExecute.Controls.Add(Me.Label10)
        Me.TabPageExecute.Name = "TabPageExecute"
        Me.TabPageExecute.UseVisualStyleBackColor = True
        '
        'GroupBoxExecuteAll
        '
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteExport)
        Me.GroupBoxExecuteAll.Controls.Add(Me.CheckBoxExecuteDisplayHide)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteHide)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteClear)
        Me.GroupBoxExecuteAll.Controls.Add(Me.CheckBoxExecuteMinimized)
        Me.GroupBoxExecuteAll.Controls.Add(Me.GroupBox2)
        Me.GroupBoxExecuteAll.Controls.Add(Me.CheckBoxExecuteDisplayChildren)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteExecute)
        Me.GroupBoxExecuteAll.Controls.Add(Me.GroupBox1)
        Me.GroupBoxExecuteAll.Controls.Add(Me.CheckBoxExecuteAutoReload)
        Me.GroupBoxExecuteAll.Controls.Add(Me.TextBoxMainSQL)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteEdit)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteDelete)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteAddNew)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteReload)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ButtonExecuteReset)
        Me.GroupBoxExecuteAll.Controls.Add(Me.ComboBoxMainLocation)
        resources.ApplyResources(Me.GroupBoxExecuteAll, "GroupBoxExecuteAll")
        Me.GroupBoxExecuteAll.Name = "GroupBoxExecuteAll"
        Me.GroupBoxExecuteAll.TabStop = False
        '
        'ButtonExecuteExport
        '
        resources.ApplyResources(Me.ButtonExecuteExport, "ButtonExecuteExport")
        Me.ButtonExecuteExport.Name = "ButtonExecuteExport"
        Me.ButtonExecuteExport.UseVisualStyleBackColor = True
        '
        'CheckBoxExecuteDisplayHide
        '
        resources.ApplyResources(Me.CheckBoxExecuteDisplayHide, "CheckBoxExecuteDisplayHide")
        Me.CheckBoxExecuteDisplayHide.Name = "CheckBoxExecuteDisplayHide"
        Me.CheckBoxExecuteDisplayHide.UseVisualStyleBackColor = True
        '
        'ButtonExecuteHide
        '
        resources.ApplyResources(Me.ButtonExecuteHide, "ButtonExecuteHide")
        Me.ButtonExecuteHide.Name = "ButtonExecuteHide"
        Me.ButtonExecuteHide.UseVisualStyleBackColor = True
        '
        'ButtonExecuteClear
        '
        resources.ApplyResources(Me.ButtonExecuteClear, "ButtonExecuteClear")
        Me.ButtonExecuteClear.Name = "ButtonExecuteClear"
        Me.ButtonExecuteClear.UseVisualStyleBackColor = True
        '
        'CheckBoxExecuteMinimized
        '
        resources.ApplyResources(Me.CheckBoxExecuteMinimized, "CheckBoxExecuteMinimized")
        Me.CheckBoxExecuteMinimized.Name = "CheckBoxExecuteMinimized"
        Me.CheckBoxExecuteMinimized.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxExecuteCombi)
        Me.GroupBox2.Controls.Add(Me.CheckBoxExecuteWeb)
        Me.GroupBox2.Controls.Add(Me.CheckBoxExecuteLocal)
        Me.GroupBox2.Controls.Add(Me.CheckBoxExecuteFTP)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.GroupBox2.Controls.Add(Me.ComboBoxMainFilterStatus)
        Me.GroupBox2.Controls.Add(Me.Label71)
        Me.GroupBox2.Controls.Add(Me.TextBoxMainFilterMemo)
        Me.GroupBox2.Controls.Add(Me.ComboBoxMainFilterMachineName)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.Label69)
        Me.GroupBox2.Controls.Add(Me.Label68)
        Me.GroupBox2.Controls.Add(Me.ComboBoxMainFilterAppName)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CheckBoxExecuteCombi
        '
        resources.ApplyResources(Me.CheckBoxExecuteCombi, "CheckBoxExecuteCombi")
        Me.CheckBoxExecuteCombi.Checked = True
        Me.CheckBoxExecuteCombi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExecuteCombi.Name = "CheckBoxExecuteCombi"
        Me.CheckBoxExecuteCombi.UseVisualStyleBackColor = True
        '
        'CheckBoxExecuteWeb
        '
        resources.ApplyResources(Me.CheckBoxExecuteWeb, "CheckBoxExecuteWeb")
        Me.CheckBoxExecuteWeb.Checked = True
        Me.CheckBoxExecuteWeb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExecuteWeb.Name = "CheckBoxExecuteWeb"
        Me.CheckBoxExecuteWeb.UseVisualStyleBackColor = True
        '
        'CheckBoxExecuteLocal
        '
        resources.ApplyResources(Me.CheckBoxExecuteLocal, "CheckBoxExecuteLocal")
        Me.CheckBoxExecuteLocal.Checked = True
        Me.CheckBoxExecuteLocal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExecuteLocal.Name = "CheckBoxExecuteLocal"
        Me.CheckBoxExecuteLocal.UseVisualStyleBackColor = True
        '
        'CheckBoxExecuteFTP
        '
        resources.ApplyResources(Me.CheckBoxExecuteFTP, "CheckBoxExecuteFTP")
        Me.CheckBoxExecuteFTP.Checked = True
        Me.CheckBoxExecuteFTP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExecuteFTP.Name = "CheckBoxExecuteFTP"
        Me.CheckBoxExecuteFTP.UseVisualStyleBackColor = True
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'ComboBoxMainFilterStatus
        '
        Me.ComboBoxMainFilterStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBoxMainFilterStatus, "ComboBoxMainFilterStatus")
        Me.ComboBoxMainFilterStatus.FormattingEnabled = True
        Me.ComboBoxMainFilterStatus.Name = "ComboBoxMainFilterStatus"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'TextBoxMainFilterMemo
        '
        resources.ApplyResources(Me.TextBoxMainFilterMemo, "TextBoxMainFilterMemo")
        Me.TextBoxMainFilterMemo.Name = "TextBoxMainFilterMemo"
        '
        'ComboBoxMainFilterMachineName
        '
        resources.ApplyResources(Me.ComboBoxMainFilterMachineName, "ComboBoxMainFilterMachineName")
        Me.ComboBoxMainFilterMachineName.FormattingEnabled = True
        Me.ComboBoxMainFilterMachineName.Name = "ComboBoxMainFilterMachineName"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'ComboBoxMainFilterAppName
        '
        resources.ApplyResources(Me.ComboBoxMainFilterAppName, "ComboBoxMainFilterAppName")
        Me.ComboBoxMainFilterAppName.FormattingEnabled = True
        Me.ComboBoxMainFilterAppName.Name = "ComboBoxMainFilterAppName"
        '
        'CheckBoxExecuteDisplayChildren
        '
        resources.ApplyResources(Me.CheckBoxExecuteDisplayChildren, "CheckBoxExecuteDisplayChildren")
        Me.CheckBoxExecuteDisplayChildren.Checked = True
        Me.CheckBoxExecuteDisplayChildren.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExecuteDisplayChildren.Name = "CheckBoxExecuteDisplayChildren"
        Me.CheckBoxExecuteDisplayChildren.UseVisualStyleBackColor = True
        '
        'ButtonExecuteExecute
        '
        resources.ApplyResources(Me.ButtonExecuteExecute, "ButtonExecuteExecute")
        Me.ButtonExecuteExecute.Name = "ButtonExecuteExecute"
        Me.ButtonExecuteExecute.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxMainHide)
        Me.GroupBox1.Controls.Add(Me.Label88)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownMainRoopNumber)
        Me.GroupBox1.Controls.Add(Me.Label87)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownMainLifeLimit)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownMainWaitAfterClick)
        Me.GroupBox1.Controls.Add(Me.ComboBoxMainFilterLocation)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownMainWaitAfterExecute)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainMemo)
        Me.GroupBox1.Controls.Add(Me.Label63)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainLocation)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainPrvID)
        Me.GroupBox1.Controls.Add(Me.Label61)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainRootID)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.ComboBoxMainMachineName)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainCreatedDate)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainUpdatedDate)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ButtonMainSubmit)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.GroupBoxDuplicationCheck)
        Me.GroupBox1.Controls.Add(Me.GroupBoxClick)
        Me.GroupBox1.Controls.Add(Me.GroupBoxEnable)
        Me.GroupBox1.Controls.Add(Me.ButtonExecuteFileDialog)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainAppID)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainAppPath)
        Me.GroupBox1.Controls.Add(Me.LabelMainAppPath)
        Me.GroupBox1.Controls.Add(Me.LabelMainOSInfo)
        Me.GroupBox1.Controls.Add(Me.TextBoxMainAppName)
        Me.GroupBox1.Controls.Add(Me.LabelMainAppName)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CheckBoxMainHide
        '
        resources.ApplyResources(Me.CheckBoxMainHide, "CheckBoxMainHide")
        Me.CheckBoxMainHide.Name = "CheckBoxMainHide"
        Me.CheckBoxMainHide.UseVisualStyleBackColor = True
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'NumericUpDownMainRoopNumber
        '
        Me.NumericUpDownMainRoopNumber.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.NumericUpDownMainRoopNumber, "NumericUpDownMainRoopNumber")
        Me.NumericUpDownMainRoopNumber.Name = "NumericUpDownMainRoopNumber"
        Me.NumericUpDownMainRoopNumber.ReadOnly = True
        Me.NumericUpDownMainRoopNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.Name = "Label87"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherResetMachine)
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherCloseActiveWindow)
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherRebootMachine_)
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherRebootMachine)
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherCloseApplication)
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherExecuteApplication)
        Me.GroupBox3.Controls.Add(Me.CheckBoxOtherGetDisableUI)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'CheckBoxOtherResetMachine
        '
        resources.ApplyResources(Me.CheckBoxOtherResetMachine, "CheckBoxOtherResetMachine")
        Me.CheckBoxOtherResetMachine.Name = "CheckBoxOtherResetMachine"
        Me.CheckBoxOtherResetMachine.UseVisualStyleBackColor = True
        '
        'CheckBoxOtherCloseActiveWindow
        '
        resources.ApplyResources(Me.CheckBoxOtherCloseActiveWindow, "CheckBoxOtherCloseActiveWindow")
        Me.CheckBoxOtherCloseActiveWindow.Name = "CheckBoxOtherCloseActiveWindow"
        Me.CheckBoxOtherCloseActiveWindow.UseVisualStyleBackColor = True
        '
        'CheckBoxOtherRebootMachine_
        '
        resources.ApplyResources(Me.CheckBoxOtherRebootMachine_, "CheckBoxOtherRebootMachine_")
        Me.CheckBoxOtherRebootMachine_.Name = "CheckBoxOtherRebootMachine_"
        Me.CheckBoxOtherRebootMachine_.UseVisualStyleBackColor = True
        '
        'CheckBoxOtherRebootMachine
        '
        resources.ApplyResources(Me.CheckBoxOtherRebootMachine, "CheckBoxOtherRebootMachine")
        Me.CheckBoxOtherRebootMachine.Name = "CheckBoxOtherRebootMachine"
        Me.CheckBoxOtherRebootMachine.UseVisualStyleBackColor = True
        '
        'CheckBoxOtherCloseApplication
        '
        resources.ApplyResources(Me.CheckBoxOtherCloseApplication, "CheckBoxOtherCloseApplication")
        Me.CheckBoxOtherCloseApplication.Checked = True
        Me.CheckBoxOtherCloseApplication.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxOtherCloseApplication.Name = "CheckBoxOtherCloseApplication"
        Me.CheckBoxOtherCloseApplication.UseVisualStyleBackColor = True
        '
        'CheckBoxOtherExecuteApplication
        '
        resources.ApplyResources(Me.CheckBoxOtherExecuteApplication, "CheckBoxOtherExecuteApplication")
        Me.CheckBoxOtherExecuteApplication.Checked = True
        Me.CheckBoxOtherExecuteApplication.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxOtherExecuteApplication.Name = "CheckBoxOtherExecuteApplication"
        Me.CheckBoxOtherExecuteApplication.UseVisualStyleBackColor = True
        '
        'CheckBoxOtherGetDisableUI
        '
        resources.ApplyResources(Me.CheckBoxOtherGetDisableUI, "CheckBoxOtherGetDisableUI")
        Me.CheckBoxOtherGetDisableUI.Checked = True
        Me.CheckBoxOtherGetDisableUI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxOtherGetDisableUI.Name = "CheckBoxOtherGetDisableUI"
        Me.CheckBoxOtherGetDisableUI.UseVisualStyleBackColor = True
        '
        'NumericUpDownMainLifeLimit
        '
        Me.NumericUpDownMainLifeLimit.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.NumericUpDownMainLifeLimit, "NumericUpDownMainLifeLimit")
        Me.NumericUpDownMainLifeLimit.Name = "NumericUpDownMainLifeLimit"
        Me.NumericUpDownMainLifeLimit.ReadOnly = True
        Me.NumericUpDownMainLifeLimit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownMainWaitAfterClick
        '
        Me.NumericUpDownMainWaitAfterClick.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.NumericUpDownMainWaitAfterClick, "NumericUpDownMainWaitAfterClick")
        Me.NumericUpDownMainWaitAfterClick.Name = "NumericUpDownMainWaitAfterClick"
        Me.NumericUpDownMainWaitAfterClick.ReadOnly = True
        Me.NumericUpDownMainWaitAfterClick.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboBoxMainFilterLocation
        '
        Me.ComboBoxMainFilterLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBoxMainFilterLocation, "ComboBoxMainFilterLocation")
        Me.ComboBoxMainFilterLocation.FormattingEnabled = True
        Me.ComboBoxMainFilterLocation.Name = "ComboBoxMainFilterLocation"
        '
        'NumericUpDownMainWaitAfterExecute
        '
        Me.NumericUpDownMainWaitAfterExecute.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.NumericUpDownMainWaitAfterExecute, "NumericUpDownMainWaitAfterExecute")
        Me.NumericUpDownMainWaitAfterExecute.Name = "NumericUpDownMainWaitAfterExecute"
        Me.NumericUpDownMainWaitAfterExecute.ReadOnly = True
        Me.NumericUpDownMainWaitAfterExecute.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBoxMainMemo
        '
        resources.ApplyResources(Me.TextBoxMainMemo, "TextBoxMainMemo")
        Me.TextBoxMainMemo.Name = "TextBoxMainMemo"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'TextBoxMainLocation
        '
        resources.ApplyResources(Me.TextBoxMainLocation, "TextBoxMainLocation")
        Me.TextBoxMainLocation.Name = "TextBoxMainLocation"
        Me.TextBoxMainLocation.ReadOnly = True
        '
        'TextBoxMainPrvID
        '
        resources.ApplyResources(Me.TextBoxMainPrvID, "TextBoxMainPrvID")
        Me.TextBoxMainPrvID.Name = "TextBoxMainPrvID"
        Me.TextBoxMainPrvID.ReadOnly = True
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'TextBoxMainRootID
        '
        resources.ApplyResources(Me.TextBoxMainRootID, "TextBoxMainRootID")
        Me.TextBoxMainRootID.Name = "TextBoxMainRootID"
        Me.TextBoxMainRootID.ReadOnly = True
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'ComboBoxMainMachineName
        '
        Me.ComboBoxMainMachineName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBoxMainMachineName, "ComboBoxMainMachineName")
        Me.ComboBoxMainMachineName.FormattingEnabled = True
        Me.ComboBoxMainMachineName.Items.AddRange(New Object() {resources.GetString("ComboBoxMainMachineName.Items"), resources.GetString("ComboBoxMainMachineName.Items1"), resources.GetString("ComboBoxMainMachineName.Items2")})
        Me.ComboBoxMainMachineName.Name = "ComboBoxMainMachineName"
        '
        'TextBoxMainCreatedDate
        '
        resources.ApplyResources(Me.TextBoxMainCreatedDate, "TextBoxMainCreatedDate")
        Me.TextBoxMainCreatedDate.Name = "TextBoxMainCreatedDate"
        Me.TextBoxMainCreatedDate.ReadOnly = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'TextBoxMainUpdatedDate
        '
        resources.ApplyResources(Me.TextBoxMainUpdatedDate, "TextBoxMainUpdatedDate")
        Me.TextBoxMainUpdatedDate.Name = "TextBoxMainUpdatedDate"
        Me.TextBoxMainUpdatedDate.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'ButtonMainSubmit
        '
        resources.ApplyResources(Me.ButtonMainSubmit, "ButtonMainSubmit")
        Me.ButtonMainSubmit.Name = "ButtonMainSubmit"
        Me.ButtonMainSubmit.UseVisualStyleBackColor = True
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'GroupBoxDuplicationCheck
        '
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupBITMAP)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupACCTXT)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupACCCLK)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupTOOLBAR)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupSTATUSBAR)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupSTATIC)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupEDIT)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupLSTVEW)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupTREEVEW)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupMENU)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupTAB)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupLIST)
        Me.GroupBoxDuplicationCheck.Controls.Add(Me.CheckBoxDupBTN)
        resources.ApplyResources(Me.GroupBoxDuplicationCheck, "GroupBoxDuplicationCheck")
        Me.GroupBoxDuplicationCheck.Name = "GroupBoxDuplicationCheck"
        Me.GroupBoxDuplicationCheck.TabStop = False
        '
        'CheckBoxDupBITMAP
        '
        resources.ApplyResources(Me.CheckBoxDupBITMAP, "CheckBoxDupBITMAP")
        Me.CheckBoxDupBITMAP.Name = "CheckBoxDupBITMAP"
        Me.CheckBoxDupBITMAP.UseVisualStyleBackColor = True
        '
        'CheckBoxDupACCTXT
        '
        resources.ApplyResources(Me.CheckBoxDupACCTXT, "CheckBoxDupACCTXT")
        Me.CheckBoxDupACCTXT.Name = "CheckBoxDupACCTXT"
        Me.CheckBoxDupACCTXT.UseVisualStyleBackColor = True
        '
        'CheckBoxDupACCCLK
        '
        resources.ApplyResources(Me.CheckBoxDupACCCLK, "CheckBoxDupACCCLK")
        Me.CheckBoxDupACCCLK.Name = "CheckBoxDupACCCLK"
        Me.CheckBoxDupACCCLK.UseVisualStyleBackColor = True
        '
        'CheckBoxDupTOOLBAR
        '
        resources.ApplyResources(Me.CheckBoxDupTOOLBAR, "CheckBoxDupTOOLBAR")
        Me.CheckBoxDupTOOLBAR.Name = "CheckBoxDupTOOLBAR"
        Me.CheckBoxDupTOOLBAR.UseVisualStyleBackColor = True
        '
        'CheckBoxDupSTATUSBAR
        '
        resources.ApplyResources(Me.CheckBoxDupSTATUSBAR, "CheckBoxDupSTATUSBAR")
        Me.CheckBoxDupSTATUSBAR.Name = "CheckBoxDupSTATUSBAR"
        Me.CheckBoxDupSTATUSBAR.UseVisualStyleBackColor = True
        '
        'CheckBoxDupSTATIC
        '
        resources.ApplyResources(Me.CheckBoxDupSTATIC, "CheckBoxDupSTATIC")
        Me.CheckBoxDupSTATIC.Checked = True
        Me.CheckBoxDupSTATIC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDupSTATIC.Name = "CheckBoxDupSTATIC"
        Me.CheckBoxDupSTATIC.UseVisualStyleBackColor = True
        '
        'CheckBoxDupEDIT
        '
        resources.ApplyResources(Me.CheckBoxDupEDIT, "CheckBoxDupEDIT")
        Me.CheckBoxDupEDIT.Name = "CheckBoxDupEDIT"
        Me.CheckBoxDupEDIT.UseVisualStyleBackColor = True
        '
        'CheckBoxDupLSTVEW
        '
        resources.ApplyResources(Me.CheckBoxDupLSTVEW, "CheckBoxDupLSTVEW")
        Me.CheckBoxDupLSTVEW.Name = "CheckBoxDupLSTVEW"
        Me.CheckBoxDupLSTVEW.UseVisualStyleBackColor = True
        '
        'CheckBoxDupTREEVEW
        '
        resources.ApplyResources(Me.CheckBoxDupTREEVEW, "CheckBoxDupTREEVEW")
        Me.CheckBoxDupTREEVEW.Name = "CheckBoxDupTREEVEW"
        Me.CheckBoxDupTREEVEW.UseVisualStyleBackColor = True
        '
        'CheckBoxDupMENU
        '
        resources.ApplyResources(Me.CheckBoxDupMENU, "CheckBoxDupMENU")
        Me.CheckBoxDupMENU.Checked = True
        Me.CheckBoxDupMENU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDupMENU.Name = "CheckBoxDupMENU"
        Me.CheckBoxDupMENU.UseVisualStyleBackColor = True
        '
        'CheckBoxDupTAB
        '
        resources.ApplyResources(Me.CheckBoxDupTAB, "CheckBoxDupTAB")
        Me.CheckBoxDupTAB.Checked = True
        Me.CheckBoxDupTAB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDupTAB.Name = "CheckBoxDupTAB"
        Me.CheckBoxDupTAB.UseVisualStyleBackColor = True
        '
        'CheckBoxDupLIST
        '
        resources.ApplyResources(Me.CheckBoxDupLIST, "CheckBoxDupLIST")
        Me.CheckBoxDupLIST.Name = "CheckBoxDupLIST"
        Me.CheckBoxDupLIST.UseVisualStyleBackColor = True
        '
        'CheckBoxDupBTN
        '
        resources.ApplyResources(Me.CheckBoxDupBTN, "CheckBoxDupBTN")
        Me.CheckBoxDupBTN.Checked = True
        Me.CheckBoxDupBTN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDupBTN.Name = "CheckBoxDupBTN"
        Me.CheckBoxDupBTN.UseVisualStyleBackColor = True
        '
        'GroupBoxClick
        '
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickACCTXT)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickACCCLK)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickTOOLBAR)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickSTATUSBAR)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickSTATIC)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickEDIT)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickLSTVEW)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickTREEVEW)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickMENU)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickTAB)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickLIST)
        Me.GroupBoxClick.Controls.Add(Me.CheckBoxClickBTN)
        resources.ApplyResources(Me.GroupBoxClick, "GroupBoxClick")
        Me.GroupBoxClick.Name = "GroupBoxClick"
        Me.GroupBoxClick.TabStop = False
        '
        'CheckBoxClickACCTXT
        '
        resources.ApplyResources(Me.CheckBoxClickACCTXT, "CheckBoxClickACCTXT")
        Me.CheckBoxClickACCTXT.Name = "CheckBoxClickACCTXT"
        Me.CheckBoxClickACCTXT.UseVisualStyleBackColor = True
        '
        'CheckBoxClickACCCLK
        '
        resources.ApplyResources(Me.CheckBoxClickACCCLK, "CheckBoxClickACCCLK")
        Me.CheckBoxClickACCCLK.Name = "CheckBoxClickACCCLK"
        Me.CheckBoxClickACCCLK.UseVisualStyleBackColor = True
        '
        'CheckBoxClickTOOLBAR
        '
        resources.ApplyResources(Me.CheckBoxClickTOOLBAR, "CheckBoxClickTOOLBAR")
        Me.CheckBoxClickTOOLBAR.Checked = True
        Me.CheckBoxClickTOOLBAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickTOOLBAR.Name = "CheckBoxClickTOOLBAR"
        Me.CheckBoxClickTOOLBAR.UseVisualStyleBackColor = True
        '
        'CheckBoxClickSTATUSBAR
        '
        resources.ApplyResources(Me.CheckBoxClickSTATUSBAR, "CheckBoxClickSTATUSBAR")
        Me.CheckBoxClickSTATUSBAR.Name = "CheckBoxClickSTATUSBAR"
        Me.CheckBoxClickSTATUSBAR.UseVisualStyleBackColor = True
        '
        'CheckBoxClickSTATIC
        '
        resources.ApplyResources(Me.CheckBoxClickSTATIC, "CheckBoxClickSTATIC")
        Me.CheckBoxClickSTATIC.Name = "CheckBoxClickSTATIC"
        Me.CheckBoxClickSTATIC.UseVisualStyleBackColor = True
        '
        'CheckBoxClickEDIT
        '
        resources.ApplyResources(Me.CheckBoxClickEDIT, "CheckBoxClickEDIT")
        Me.CheckBoxClickEDIT.Checked = True
        Me.CheckBoxClickEDIT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickEDIT.Name = "CheckBoxClickEDIT"
        Me.CheckBoxClickEDIT.UseVisualStyleBackColor = True
        '
        'CheckBoxClickLSTVEW
        '
        resources.ApplyResources(Me.CheckBoxClickLSTVEW, "CheckBoxClickLSTVEW")
        Me.CheckBoxClickLSTVEW.Checked = True
        Me.CheckBoxClickLSTVEW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickLSTVEW.Name = "CheckBoxClickLSTVEW"
        Me.CheckBoxClickLSTVEW.UseVisualStyleBackColor = True
        '
        'CheckBoxClickTREEVEW
        '
        resources.ApplyResources(Me.CheckBoxClickTREEVEW, "CheckBoxClickTREEVEW")
        Me.CheckBoxClickTREEVEW.Checked = True
        Me.CheckBoxClickTREEVEW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickTREEVEW.Name = "CheckBoxClickTREEVEW"
        Me.CheckBoxClickTREEVEW.UseVisualStyleBackColor = True
        '
        'CheckBoxClickMENU
        '
        resources.ApplyResources(Me.CheckBoxClickMENU, "CheckBoxClickMENU")
        Me.CheckBoxClickMENU.Checked = True
        Me.CheckBoxClickMENU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickMENU.Name = "CheckBoxClickMENU"
        Me.CheckBoxClickMENU.UseVisualStyleBackColor = True
        '
        'CheckBoxClickTAB
        '
        resources.ApplyResources(Me.CheckBoxClickTAB, "CheckBoxClickTAB")
        Me.CheckBoxClickTAB.Checked = True
        Me.CheckBoxClickTAB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickTAB.Name = "CheckBoxClickTAB"
        Me.CheckBoxClickTAB.UseVisualStyleBackColor = True
        '
        'CheckBoxClickLIST
        '
        resources.ApplyResources(Me.CheckBoxClickLIST, "CheckBoxClickLIST")
        Me.CheckBoxClickLIST.Checked = True
        Me.CheckBoxClickLIST.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickLIST.Name = "CheckBoxClickLIST"
        Me.CheckBoxClickLIST.UseVisualStyleBackColor = True
        '
        'CheckBoxClickBTN
        '
        resources.ApplyResources(Me.CheckBoxClickBTN, "CheckBoxClickBTN")
        Me.CheckBoxClickBTN.Checked = True
        Me.CheckBoxClickBTN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxClickBTN.Name = "CheckBoxClickBTN"
        Me.CheckBoxClickBTN.UseVisualStyleBackColor = True
        '
        'GroupBoxEnable
        '
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableACCTXT)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableACCCLK)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableTOOLBAR)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableSTATUSBAR)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableSTATIC)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableEDIT)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableLSTVEW)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableTREEVEW)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableMENU)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableTAB)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableLIST)
        Me.GroupBoxEnable.Controls.Add(Me.CheckBoxEnableBTN)
        resources.ApplyResources(Me.GroupBoxEnable, "GroupBoxEnable")
        Me.GroupBoxEnable.Name = "GroupBoxEnable"
        Me.GroupBoxEnable.TabStop = False
        '
        'CheckBoxEnableACCTXT
        '
        resources.ApplyResources(Me.CheckBoxEnableACCTXT, "CheckBoxEnableACCTXT")
        Me.CheckBoxEnableACCTXT.Name = "CheckBoxEnableACCTXT"
        Me.CheckBoxEnableACCTXT.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableACCCLK
        '
        resources.ApplyResources(Me.CheckBoxEnableACCCLK, "CheckBoxEnableACCCLK")
        Me.CheckBoxEnableACCCLK.Name = "CheckBoxEnableACCCLK"
        Me.CheckBoxEnableACCCLK.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableTOOLBAR
        '
        resources.ApplyResources(Me.CheckBoxEnableTOOLBAR, "CheckBoxEnableTOOLBAR")
        Me.CheckBoxEnableTOOLBAR.Checked = True
        Me.CheckBoxEnableTOOLBAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableTOOLBAR.Name = "CheckBoxEnableTOOLBAR"
        Me.CheckBoxEnableTOOLBAR.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableSTATUSBAR
        '
        resources.ApplyResources(Me.CheckBoxEnableSTATUSBAR, "CheckBoxEnableSTATUSBAR")
        Me.CheckBoxEnableSTATUSBAR.Checked = True
        Me.CheckBoxEnableSTATUSBAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableSTATUSBAR.Name = "CheckBoxEnableSTATUSBAR"
        Me.CheckBoxEnableSTATUSBAR.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableSTATIC
        '
        resources.ApplyResources(Me.CheckBoxEnableSTATIC, "CheckBoxEnableSTATIC")
        Me.CheckBoxEnableSTATIC.Checked = True
        Me.CheckBoxEnableSTATIC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableSTATIC.Name = "CheckBoxEnableSTATIC"
        Me.CheckBoxEnableSTATIC.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableEDIT
        '
        resources.ApplyResources(Me.CheckBoxEnableEDIT, "CheckBoxEnableEDIT")
        Me.CheckBoxEnableEDIT.Checked = True
        Me.CheckBoxEnableEDIT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableEDIT.Name = "CheckBoxEnableEDIT"
        Me.CheckBoxEnableEDIT.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableLSTVEW
        '
        resources.ApplyResources(Me.CheckBoxEnableLSTVEW, "CheckBoxEnableLSTVEW")
        Me.CheckBoxEnableLSTVEW.Checked = True
        Me.CheckBoxEnableLSTVEW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableLSTVEW.Name = "CheckBoxEnableLSTVEW"
        Me.CheckBoxEnableLSTVEW.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableTREEVEW
        '
        resources.ApplyResources(Me.CheckBoxEnableTREEVEW, "CheckBoxEnableTREEVEW")
        Me.CheckBoxEnableTREEVEW.Checked = True
        Me.CheckBoxEnableTREEVEW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableTREEVEW.Name = "CheckBoxEnableTREEVEW"
        Me.CheckBoxEnableTREEVEW.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableMENU
        '
        resources.ApplyResources(Me.CheckBoxEnableMENU, "CheckBoxEnableMENU")
        Me.CheckBoxEnableMENU.Checked = True
        Me.CheckBoxEnableMENU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableMENU.Name = "CheckBoxEnableMENU"
        Me.CheckBoxEnableMENU.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableTAB
        '
        resources.ApplyResources(Me.CheckBoxEnableTAB, "CheckBoxEnableTAB")
        Me.CheckBoxEnableTAB.Checked = True
        Me.CheckBoxEnableTAB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableTAB.Name = "CheckBoxEnableTAB"
        Me.CheckBoxEnableTAB.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableLIST
        '
        resources.ApplyResources(Me.CheckBoxEnableLIST, "CheckBoxEnableLIST")
        Me.CheckBoxEnableLIST.Checked = True
        Me.CheckBoxEnableLIST.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableLIST.Name = "CheckBoxEnableLIST"
        Me.CheckBoxEnableLIST.UseVisualStyleBackColor = True
        '
        'CheckBoxEnableBTN
        '
        resources.ApplyResources(Me.CheckBoxEnableBTN, "CheckBoxEnableBTN")
        Me.CheckBoxEnableBTN.Checked = True
        Me.CheckBoxEnableBTN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnableBTN.Name = "CheckBoxEnableBTN"
        Me.CheckBoxEnableBTN.UseVisualStyleBackColor = True
        '
        'ButtonExecuteFileDialog
        '
        resources.ApplyResources(Me.ButtonExecuteFileDialog, "ButtonExecuteFileDialog")
        Me.ButtonExecuteFileDialog.Name = "ButtonExecuteFileDialog"
        Me.ButtonExecuteFileDialog.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'TextBoxMainAppID
        '
        resources.ApplyResources(Me.TextBoxMainAppID, "TextBoxMainAppID")
        Me.TextBoxMainAppID.Name = "TextBoxMainAppID"
        Me.TextBoxMainAppID.ReadOnly = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TextBoxMainAppPath
        '
        resources.ApplyResources(Me.TextBoxMainAppPath, "TextBoxMainAppPath")
        Me.TextBoxMainAppPath.Name = "TextBoxMainAppPath"
        '
        'LabelMainAppPath
        '
        resources.ApplyResources(Me.LabelMainAppPath, "LabelMainAppPath")
        Me.LabelMainAppPath.Name = "LabelMainAppPath"
        '
        'LabelMainOSInfo
        '
        resources.ApplyResources(Me.LabelMainOSInfo, "LabelMainOSInfo")
        Me.LabelMainOSInfo.Name = "LabelMainOSInfo"
        '
        'TextBoxMainAppName
        '
        resources.ApplyResources(Me.TextBoxMainAppName, "TextBoxMainAppName")
        Me.TextBoxMainAppName.Name = "TextBoxMainAppName"
        '
        'LabelMainAppName
        '
        resources.ApplyResources(Me.LabelMainAppName, "LabelMainAppName")
        Me.LabelMainAppName.Name = "LabelMainAppName"
        '
        'CheckBoxExecuteAutoReload
        '
        resources.ApplyResources(Me.CheckBoxExecuteAutoReload, "CheckBoxExecuteAutoReload")
        Me.CheckBoxExecuteAutoReload.Checked = True
        Me.CheckBoxExecuteAutoReload.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxExecuteAutoReload.Name = "CheckBoxExecuteAutoReload"
        Me.CheckBoxExecuteAutoReload.UseVisualStyleBackColor = True
        '
        'TextBoxMainSQL
        '
        resources.ApplyResources(Me.TextBoxMainSQL, "TextBoxMainSQL")
        Me.TextBoxMainSQL.Name = "TextBoxMainSQL"
        '
        'ButtonExecuteEdit
        '
        resources.ApplyResources(Me.ButtonExecuteEdit, "ButtonExecuteEdit")
        Me.ButtonExecuteEdit.Name = "ButtonExecuteEdit"
        Me.ButtonExecuteEdit.UseVisualStyleBackColor = True
        '
        'ButtonExecuteDelete
        '
        resources.ApplyResources(Me.ButtonExecuteDelete, "ButtonExecuteDelete")
        Me.ButtonExecuteDelete.Name = "ButtonExecuteDelete"
        Me.ButtonExecuteDelete.UseVisualStyleBackColor = True
        '
        'ButtonExecuteAddNew
        '
        resources.ApplyResources(Me.ButtonExecuteAddNew, "ButtonExecuteAddNew")
        Me.ButtonExecuteAddNew.Name = "ButtonExecuteAddNew"
        Me.ButtonExecuteAddNew.UseVisualStyleBackColor = True
        '
        'ButtonExecuteReload
        '
        resources.ApplyResources(Me.ButtonExecuteReload, "ButtonExecuteReload")
        Me.ButtonExecuteReload.Name = "ButtonExecuteReload"
        Me.ButtonExecuteReload.UseVisualStyleBackColor = True
        '
        'ButtonExecuteReset
        '
        resources.ApplyResources(Me.ButtonExecuteReset, "ButtonExecuteReset")
        Me.ButtonExecuteReset.Name = "ButtonExecuteReset"
        Me.ButtonExecuteReset.UseVisualStyleBackColor = True
        '
        'ComboBoxMainLocation
        '
        Me.ComboBoxMainLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBoxMainLocation, "ComboBoxMainLocation")
        Me.ComboBoxMainLocation.FormattingEnabled = True
        Me.ComboBoxMainLocation.Items.AddRange(New Object() {resources.GetString("ComboBoxMainLocation.Items"), resources.GetString("ComboBoxMainLocation.Items1"), resources.GetString("ComboBoxMainLocation.Items2")})
        Me.ComboBoxMainLocation.Name = "ComboBoxMainLocation"
        '
        'DataGridViewExecute
        '
        Me.DataGridViewExecute.AllowUserToAddRows = False
        Me.DataGridViewExecute.AllowUserToDeleteRows = False
        Me.DataGridViewExecute.AllowUserToResizeRows = False
        Me.DataGridViewExecute.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewExecute.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridViewExecute.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewExecute.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnMainSelect, Me.ColumnMainID, Me.ColumnMainAppName, Me.ColumnMainMemo, Me.ColumnMainMachineName, Me.ColumnMainStatus, Me.ColumnMainLocation, Me.ColumnMainAppPath, Me.ColumnMainWaitExecute, Me.ColumnMainWaitClick, Me.ColumnMainLifeLimit, Me.ColumnMainRoopNumber, Me.ColumnMainRoopCount, Me.ColumnMainRootID, Me.ColumnMainPrvID, Me.ColumnMainEnableUI, Me.ColumnMainClickUI, Me.ColumnMainDuplicationCheck, Me.ColumnMainOtherSettings, Me.ColumnMainUpdatedDate, Me.ColumnMainCreatedDate, Me.ColumnMainHide})
        Me.DataGridViewExecute.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridViewExecute.GridColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.DataGridViewExecute, "DataGridViewExecute")
        Me.DataGridViewExecute.MultiSelect = False
        Me.DataGridViewExecute.Name = "DataGridViewExecute"
        Me.DataGridViewExecute.RowTemplate.Height = 21
        '
        'ColumnMainSelect
        '
        resources.ApplyResources(Me.ColumnMainSelect, "ColumnMainSelect")
        Me.ColumnMainSelect.Name = "ColumnMainSelect"
        '
        'ColumnMainID
        '
        resources.ApplyResources(Me.ColumnMainID, "ColumnMainID")
        Me.ColumnMainID.Name = "ColumnMainID"
        Me.ColumnMainID.ReadOnly = True
        '
        'ColumnMainAppName
        '
        resources.ApplyResources(Me.ColumnMainAppName, "ColumnMainAppName")
        Me.ColumnMainAppName.Name = "ColumnMainAppName"
        Me.ColumnMainAppName.ReadOnly = True
        '
        'ColumnMainMemo
        '
        resources.ApplyResources(Me.ColumnMainMemo, "ColumnMainMemo")
        Me.ColumnMainMemo.Name = "ColumnMainMemo"
        '
        'ColumnMainMachineName
        '
        resources.ApplyResources(Me.ColumnMainMachineName, "ColumnMainMachineName")
        Me.ColumnMainMachineName.Name = "ColumnMainMachineName"
        Me.ColumnMainMachineName.ReadOnly = True
        '
        'ColumnMainStatus
        '
        resources.ApplyResources(Me.ColumnMainStatus, "ColumnMainStatus")
        Me.ColumnMainStatus.Name = "ColumnMainStatus"
        Me.ColumnMainStatus.ReadOnly = True
        '
        'ColumnMainLocation
        '
        resources.ApplyResources(Me.ColumnMainLocation, "ColumnMainLocation")
        Me.ColumnMainLocation.Name = "ColumnMainLocation"
        Me.ColumnMainLocation.ReadOnly = True
        '
        'ColumnMainAppPath
        '
        resources.ApplyResources(Me.ColumnMainAppPath, "ColumnMainAppPath")
        Me.ColumnMainAppPath.Name = "ColumnMainAppPath"
        Me.ColumnMainAppPath.ReadOnly = True
        '
        'ColumnMainWaitExecute
        '
        resources.ApplyResources(Me.ColumnMainWaitExecute, "ColumnMainWaitExecute")
        Me.ColumnMainWaitExecute.Name = "ColumnMainWaitExecute"
        '
        'ColumnMainWaitClick
        '
        resources.ApplyResources(Me.ColumnMainWaitClick, "ColumnMainWaitClick")
        Me.ColumnMainWaitClick.Name = "ColumnMainWaitClick"
        '
        'ColumnMainLifeLimit
        '
        resources.ApplyResources(Me.ColumnMainLifeLimit, "ColumnMainLifeLimit")
        Me.ColumnMainLifeLimit.Name = "ColumnMainLifeLimit"
        '
        'ColumnMainRoopNumber
        '
        resources.ApplyResources(Me.ColumnMainRoopNumber, "ColumnMainRoopNumber")
        Me.ColumnMainRoopNumber.Name = "ColumnMainRoopNumber"
        '
        'ColumnMainRoopCount
        '
        resources.ApplyResources(Me.ColumnMainRoopCount, "ColumnMainRoopCount")
        Me.ColumnMainRoopCount.Name = "ColumnMainRoopCount"
        '
        'ColumnMainRootID
        '
        resources.ApplyResources(Me.ColumnMainRootID, "ColumnMainRootID")
        Me.ColumnMainRootID.Name = "ColumnMainRootID"
        '
        'ColumnMainPrvID
        '
        resources.ApplyResources(Me.ColumnMainPrvID, "ColumnMainPrvID")
        Me.ColumnMainPrvID.Name = "ColumnMainPrvID"
        '
        'ColumnMainEnableUI
        '
        resources.ApplyResources(Me.ColumnMainEnableUI, "ColumnMainEnableUI")
        Me.ColumnMainEnableUI.Name = "ColumnMainEnableUI"
        '
        'ColumnMainClickUI
        '
        resources.ApplyResources(Me.ColumnMainClickUI, "ColumnMainClickUI")
        Me.ColumnMainClickUI.Name = "ColumnMainClickUI"
        '
        'ColumnMainDuplicationCheck
        '
        resources.ApplyResources(Me.ColumnMainDuplicationCheck, "ColumnMainDuplicationCheck")
        Me.ColumnMainDuplicationCheck.Name = "ColumnMainDuplicationCheck"
        '
        'ColumnMainOtherSettings
        '
        resources.ApplyResources(Me.ColumnMainOtherSettings, "ColumnMainOtherSettings")
        Me.ColumnMainOtherSettings.Name = "ColumnMainOtherSettings"
        '
        'ColumnMainUpdatedDate
        '
        resources.ApplyResources(Me.ColumnMainUpdatedDate, "ColumnMainUpdatedDate")
        Me.ColumnMainUpdatedDate.Name = "ColumnMainUpdatedDate"
        Me.ColumnMainUpdatedDate.ReadOnly = True
        '
        'ColumnMainCreatedDate
        '
        resources.ApplyResources(Me.ColumnMainCreatedDate, "ColumnMainCreatedDate")
        Me.ColumnMainCreatedDate.Name = "ColumnMainCreatedDate"
        Me.ColumnMainCreatedDate.ReadOnly = True
        '
        'ColumnMainHide
        '
        resources.ApplyResources(Me.ColumnMainHide, "ColumnMainHide")
        Me.ColumnMainHide.Name = "ColumnMainHide"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TabPageMachineList
        '
        resources.ApplyResources(Me.TabPageMachineList, "TabPageMachineList")
        Me.TabPageMachineList.Controls.Add(Me.DataGridViewFileUpload)
        Me.TabPageMachineList.Controls.Add(Me.Label81)
        Me.TabPageMachineList.Controls.Add(Me.RichTextBox2)
        Me.TabPageMachineList.Controls.Add(Me.Label17)
        Me.TabPageMachineList.Controls.Add(Me.GroupBoxFileUpload)
        Me.TabPageMachineList.Name = "TabPageMachineList"
        Me.TabPageMachineList.UseVisualStyleBackColor = True
        '
        'DataGridViewFileUpload
        '
        Me.DataGridViewFileUpload.AllowUserToAddRows = False
        Me.DataGridViewFileUpload.AllowUserToDeleteRows = False
        Me.DataGridViewFileUpload.AllowUserToResizeRows = False
        Me.DataGridViewFileUpload.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewFileUpload.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridViewFileUpload.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFileUpload.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnMachineUse, Me.ColumnMachineMachineName, Me.ColumnMachineMachineOwner, Me.ColumnMachineOS, Me.ColumnMachineMemo, Me.ColumnMachineAddress, Me.ColumnMachineUpdatedDate, Me.ColumnMachineCreatedDate})
        Me.DataGridViewFileUpload.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DataGridViewFileUpload.GridColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.DataGridViewFileUpload, "DataGridViewFileUpload")
        Me.DataGridViewFileUpload.MultiSelect = False
        Me.DataGridViewFileUpload.Name = "DataGridViewFileUpload"
        Me.DataGridViewFileUpload.RowTemplate.Height = 21
        '
        'ColumnMachineUse
        '
        resources.ApplyResources(Me.ColumnMachineUse, "ColumnMachineUse")
        Me.ColumnMachineUse.Name = "ColumnMachineUse"
        '
        'ColumnMachineMachineName
        '
        resources.ApplyResources(Me.ColumnMachineMachineName, "ColumnMachineMachineName")
        Me.ColumnMachineMachineName.Name = "ColumnMachineMachineName"
        Me.ColumnMachineMachineName.ReadOnly = True
        '
        'ColumnMachineMachineOwner
        '
        resources.ApplyResources(Me.ColumnMachineMachineOwner, "ColumnMachineMachineOwner")
        Me.ColumnMachineMachineOwner.Name = "ColumnMachineMachineOwner"
        '
        'ColumnMachineOS
        '
        resources.ApplyResources(Me.ColumnMachineOS, "ColumnMachineOS")
        Me.ColumnMachineOS.Name = "ColumnMachineOS"
        Me.ColumnMachineOS.ReadOnly = True
        '
        'ColumnMachineMemo
        '
        resources.ApplyResources(Me.ColumnMachineMemo, "ColumnMachineMemo")
        Me.ColumnMachineMemo.Name = "ColumnMachineMemo"
        Me.ColumnMachineMemo.ReadOnly = True
        '
        'ColumnMachineAddress
        '
        resources.ApplyResources(Me.ColumnMachineAddress, "ColumnMachineAddress")
        Me.ColumnMachineAddress.Name = "ColumnMachineAddress"
        Me.ColumnMachineAddress.ReadOnly = True
        '
        'ColumnMachineUpdatedDate
        '
        resources.ApplyResources(Me.ColumnMachineUpdatedDate, "ColumnMachineUpdatedDate")
        Me.ColumnMachineUpdatedDate.Name = "ColumnMachineUpdatedDate"
        Me.ColumnMachineUpdatedDate.ReadOnly = True
        '
        'ColumnMachineCreatedDate
        '
        resources.ApplyResources(Me.ColumnMachineCreatedDate, "ColumnMachineCreatedDate")
        Me.ColumnMachineCreatedDate.Name = "ColumnMachineCreatedDate"
        Me.ColumnMachineCreatedDate.ReadOnly = True
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'RichTextBox2
        '
        resources.ApplyResources(Me.RichTextBox2, "RichTextBox2")
        Me.RichTextBox2.Name = "RichTextBox2"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'GroupBoxFileUpload
        '
        Me.GroupBoxFileUpload.Controls.Add(Me.lviFolder)
        Me.GroupBoxFileUpload.Controls.Add(Me.TextBoxFTPMachineName)
        Me.GroupBoxFileUpload.Controls.Add(Me.ButtonFTPFileUpload)
        Me.GroupBoxFileUpload.Controls.Add(Me.ButtonFTPFileReload)
        Me.GroupBoxFileUpload.Controls.Add(Me.Label15)
        Me.GroupBoxFileUpload.Controls.Add(Me.TextBoxUploadFilePath)
        Me.GroupBoxFileUpload.Controls.Add(Me.ButtonFTPFileDelete)
        Me.GroupBoxFileUpload.Controls.Add(Me.ButtonFileUploadShowDialog)
        Me.GroupBoxFileUpload.Controls.Add(Me.Label18)
        Me.GroupBoxFileUpload.Controls.Add(Me.ButtonFTPFileDownload)
        resources.ApplyResources(Me.GroupBoxFileUpload, "GroupBoxFileUpload")
        Me.GroupBoxFileUpload.Name = "GroupBoxFileUpload"
        Me.GroupBoxFileUpload.TabStop = False
        '
        'lviFolder
        '
        Me.lviFolder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderFileName, Me.columnHeaderFileSize, Me.columnHeaderFileDate})
        resources.ApplyResources(Me.lviFolder, "lviFolder")
        Me.lviFolder.FullRowSelect = True
        Me.lviFolder.MultiSelect = False
        Me.lviFolder.Name = "lviFolder"
        Me.lviFolder.SmallImageList = Me.ImageList1
        Me.lviFolder.UseCompatibleStateImageBehavior = False
        Me.lviFolder.View = System.Windows.Forms.View.Details
        '
        'columnHeaderFileName
        '
        resources.ApplyResources(Me.columnHeaderFileName, "columnHeaderFileName")
        '
        'columnHeaderFileSize
        '
        resources.ApplyResources(Me.columnHeaderFileSize, "columnHeaderFileSize")
        '
        'columnHeaderFileDate
        '
        resources.ApplyResources(Me.columnHeaderFileDate, "columnHeaderFileDate")
        '
        'TextBoxFTPMachineName
        '
        Me.TextBoxFTPMachineName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBoxFTPMachineName, "TextBoxFTPMachineName")
        Me.TextBoxFTPMachineName.Name = "TextBoxFTPMachineName"
        Me.TextBoxFTPMachineName.ReadOnly = True
        '
        'ButtonFTPFileUpload
        '
        resources.ApplyResources(Me.ButtonFTPFileUpload, "ButtonFTPFileUpload")
        Me.ButtonFTPFileUpload.Name = "ButtonFTPFileUpload"
        Me.ButtonFTPFileUpload.UseVisualStyleBackColor = True
        '
        'ButtonFTPFileReload
        '
        resources.ApplyResources(Me.ButtonFTPFileReload, "ButtonFTPFileReload")
        Me.ButtonFTPFileReload.Name = "ButtonFTPFileReload"
        Me.ButtonFTPFileReload.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TextBoxUploadFilePath
        '
        resources.ApplyResources(Me.TextBoxUploadFilePath, "TextBoxUploadFilePath")
        Me.TextBoxUploadFilePath.Name = "TextBoxUploadFilePath"
        '
        'ButtonFTPFileDelete
        '
        resources.ApplyResources(Me.ButtonFTPFileDelete, "ButtonFTPFileDelete")
        Me.ButtonFTPFileDelete.Name = "ButtonFTPFileDelete"
        Me.ButtonFTPFileDelete.UseVisualStyleBackColor = True
        '
        'ButtonFileUploadShowDialog
        '
        resources.ApplyResources(Me.ButtonFileUploadShowDialog, "ButtonFileUploadShowDialog")
        Me.ButtonFileUploadShowDialog.Name = "ButtonFileUploadShowDialog"
        Me.ButtonFileUploadShowDialog.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'ButtonFTPFileDownload
        '
        resources.ApplyResources(Me.ButtonFTPFileDownload, "ButtonFTPFileDownload")
        Me.ButtonFTPFileDownload.Name = "ButtonFTPFileDownload"
        Me.ButtonFTPFileDownload.UseVisualStyleBackColor = True
        '
        'TabPageUserInformation
        '
        resources.ApplyResources(Me.TabPageUserInformation, "TabPageUserInformation")
        Me.TabPageUserInformation.Controls.Add(Me.GroupBoxUserInformation)
        Me.TabPageUserInformation.Controls.Add(Me.TextBoxUserInformationNewPasswordConfirm)
        Me.TabPageUserInformation.Controls.Add(Me.Label16)
        Me.TabPageUserInformation.Controls.Add(Me.TextBoxUserInformationNewPassword)
        Me.TabPageUserInformation.Controls.Add(Me.Label14)
        Me.TabPageUserInformation.Controls.Add(Me.TextBoxUserInformationUserPassword)
        Me.TabPageUserInformation.Controls.Add(Me.Label73)
        Me.TabPageUserInformation.Controls.Add(Me.ButtonUserInfomationChangePassword)
        Me.TabPageUserInformation.Name = "TabPageUserInformation"
        Me.TabPageUserInformation.UseVisualStyleBackColor = True
        '
        'GroupBoxUserInformation
        '
        Me.GroupBoxUserInformation.Controls.Add(Me.Label89)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationActivate)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label86)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationLicense)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label84)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationLicenseServerAddress)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationLicenseServerPortNumber)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label85)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label80)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationStepLimit)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationRegistration)
        Me.GroupBoxUserInformation.Controls.Add(Me.LabelUserInformationRegistration)
        Me.GroupBoxUserInformation.Controls.Add(Me.ButtonRegistrationSubmit)
        Me.GroupBoxUserInformation.Controls.Add(Me.LabelServerAddress)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationExpirationDate)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationDataStoreServerAddress)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationDataStoreServerPortNumber)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label23)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label79)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationUserName)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label78)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationMachineLimit)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationUpdatedDate)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label72)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label77)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationCreatedDate)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label76)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationExpired)
        Me.GroupBoxUserInformation.Controls.Add(Me.TextBoxUserInformationUserMemo)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label74)
        Me.GroupBoxUserInformation.Controls.Add(Me.Label75)
        resources.ApplyResources(Me.GroupBoxUserInformation, "GroupBoxUserInformation")
        Me.GroupBoxUserInformation.Name = "GroupBoxUserInformation"
        Me.GroupBoxUserInformation.TabStop = False
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'TextBoxUserInformationActivate
        '
        resources.ApplyResources(Me.TextBoxUserInformationActivate, "TextBoxUserInformationActivate")
        Me.TextBoxUserInformationActivate.Name = "TextBoxUserInformationActivate"
        Me.TextBoxUserInformationActivate.ReadOnly = True
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'TextBoxUserInformationLicense
        '
        resources.ApplyResources(Me.TextBoxUserInformationLicense, "TextBoxUserInformationLicense")
        Me.TextBoxUserInformationLicense.Name = "TextBoxUserInformationLicense"
        Me.TextBoxUserInformationLicense.ReadOnly = True
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'TextBoxUserInformationLicenseServerAddress
        '
        resources.ApplyResources(Me.TextBoxUserInformationLicenseServerAddress, "TextBoxUserInformationLicenseServerAddress")
        Me.TextBoxUserInformationLicenseServerAddress.Name = "TextBoxUserInformationLicenseServerAddress"
        Me.TextBoxUserInformationLicenseServerAddress.ReadOnly = True
        '
        'TextBoxUserInformationLicenseServerPortNumber
        '
        resources.ApplyResources(Me.TextBoxUserInformationLicenseServerPortNumber, "TextBoxUserInformationLicenseServerPortNumber")
        Me.TextBoxUserInformationLicenseServerPortNumber.Name = "TextBoxUserInformationLicenseServerPortNumber"
        Me.TextBoxUserInformationLicenseServerPortNumber.ReadOnly = True
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'TextBoxUserInformationStepLimit
        '
        resources.ApplyResources(Me.TextBoxUserInformationStepLimit, "TextBoxUserInformationStepLimit")
        Me.TextBoxUserInformationStepLimit.Name = "TextBoxUserInformationStepLimit"
        Me.TextBoxUserInformationStepLimit.ReadOnly = True
        '
        'TextBoxUserInformationRegistration
        '
        resources.ApplyResources(Me.TextBoxUserInformationRegistration, "TextBoxUserInformationRegistration")
        Me.TextBoxUserInformationRegistration.Name = "TextBoxUserInformationRegistration"
        '
        'LabelUserInformationRegistration
        '
        resources.ApplyResources(Me.LabelUserInformationRegistration, "LabelUserInformationRegistration")
        Me.LabelUserInformationRegistration.Name = "LabelUserInformationRegistration"
        '
        'ButtonRegistrationSubmit
        '
        resources.ApplyResources(Me.ButtonRegistrationSubmit, "ButtonRegistrationSubmit")
        Me.ButtonRegistrationSubmit.Name = "ButtonRegistrationSubmit"
        Me.ButtonRegistrationSubmit.UseVisualStyleBackColor = True
        '
        'LabelServerAddress
        '
        resources.ApplyResources(Me.LabelServerAddress, "LabelServerAddress")
        Me.LabelServerAddress.Name = "LabelServerAddress"
        '
        'TextBoxUserInformationExpirationDate
        '
        resources.ApplyResources(Me.TextBoxUserInformationExpirationDate, "TextBoxUserInformationExpirationDate")
        Me.TextBoxUserInformationExpirationDate.Name = "TextBoxUserInformationExpirationDate"
        Me.TextBoxUserInformationExpirationDate.ReadOnly = True
        '
        'TextBoxUserInformationDataStoreServerAddress
        '
        resources.ApplyResources(Me.TextBoxUserInformationDataStoreServerAddress, "TextBoxUserInformationDataStoreServerAddress")
        Me.TextBoxUserInformationDataStoreServerAddress.Name = "TextBoxUserInformationDataStoreServerAddress"
        Me.TextBoxUserInformationDataStoreServerAddress.ReadOnly = True
        '
        'TextBoxUserInformationDataStoreServerPortNumber
        '
        resources.ApplyResources(Me.TextBoxUserInformationDataStoreServerPortNumber, "TextBoxUserInformationDataStoreServerPortNumber")
        Me.TextBoxUserInformationDataStoreServerPortNumber.Name = "TextBoxUserInformationDataStoreServerPortNumber"
        Me.TextBoxUserInformationDataStoreServerPortNumber.ReadOnly = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'TextBoxUserInformationUserName
        '
        resources.ApplyResources(Me.TextBoxUserInformationUserName, "TextBoxUserInformationUserName")
        Me.TextBoxUserInformationUserName.Name = "TextBoxUserInformationUserName"
        Me.TextBoxUserInformationUserName.ReadOnly = True
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'TextBoxUserInformationMachineLimit
        '
        resources.ApplyResources(Me.TextBoxUserInformationMachineLimit, "TextBoxUserInformationMachineLimit")
        Me.TextBoxUserInformationMachineLimit.Name = "TextBoxUserInformationMachineLimit"
        Me.TextBoxUserInformationMachineLimit.ReadOnly = True
        '
        'TextBoxUserInformationUpdatedDate
        '
        resources.ApplyResources(Me.TextBoxUserInformationUpdatedDate, "TextBoxUserInformationUpdatedDate")
        Me.TextBoxUserInformationUpdatedDate.Name = "TextBoxUserInformationUpdatedDate"
        Me.TextBoxUserInformationUpdatedDate.ReadOnly = True
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'TextBoxUserInformationCreatedDate
        '
        resources.ApplyResources(Me.TextBoxUserInformationCreatedDate, "TextBoxUserInformationCreatedDate")
        Me.TextBoxUserInformationCreatedDate.Name = "TextBoxUserInformationCreatedDate"
        Me.TextBoxUserInformationCreatedDate.ReadOnly = True
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'TextBoxUserInformationExpired
        '
        resources.ApplyResources(Me.TextBoxUserInformationExpired, "TextBoxUserInformationExpired")
        Me.TextBoxUserInformationExpired.Name = "TextBoxUserInformationExpired"
        Me.TextBoxUserInformationExpired.ReadOnly = True
        '
        'TextBoxUserInformationUserMemo
        '
        resources.ApplyResources(Me.TextBoxUserInformationUserMemo, "TextBoxUserInformationUserMemo")
        Me.TextBoxUserInformationUserMemo.Name = "TextBoxUserInformationUserMemo"
        Me.TextBoxUserInformationUserMemo.ReadOnly = True
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'TextBoxUserInformationNewPasswordConfirm
        '
        resources.ApplyResources(Me.TextBoxUserInformationNewPasswordConfirm, "TextBoxUserInformationNewPasswordConfirm")
        Me.TextBoxUserInformationNewPasswordConfirm.Name = "TextBoxUserInformationNewPasswordConfirm"
        Me.TextBoxUserInformationNewPasswordConfirm.UseSystemPasswordChar = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TextBoxUserInformationNewPassword
        '
        resources.ApplyResources(Me.TextBoxUserInformationNewPassword, "TextBoxUserInformationNewPassword")
        Me.TextBoxUserInformationNewPassword.Name = "TextBoxUserInformationNewPassword"
        Me.TextBoxUserInformationNewPassword.UseSystemPasswordChar = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'TextBoxUserInformationUserPassword
        '
        resources.ApplyResources(Me.TextBoxUserInformationUserPassword, "TextBoxUserInformationUserPassword")
        Me.TextBoxUserInformationUserPassword.Name = "TextBoxUserInformationUserPassword"
        Me.TextBoxUserInformationUserPassword.ReadOnly = True
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'ButtonUserInfomationChangePassword
        '
        resources.ApplyResources(Me.ButtonUserInfomationChangePassword, "ButtonUserInfomationChangePassword")
        Me.ButtonUserInfomationChangePassword.Name = "ButtonUserInfomationChangePassword"
        Me.ButtonUserInfomationChangePassword.UseVisualStyleBackColor = True
        '
        'TimerExecute
        '
        Me.TimerExecute.Interval = 3000
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'TextBox3
        '
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'TextBox5
        '
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'TextBox6
        '
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.Name = "TextBox6"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'TextBox7
        '
        resources.ApplyResources(Me.TextBox7, "TextBox7")
        Me.TextBox7.Name = "TextBox7"
        '
        'TreeView2
        '
        Me.TreeView2.AllowDrop = True
        Me.TreeView2.CheckBoxes = True
        Me.TreeView2.HideSelection = False
        resources.ApplyResources(Me.TreeView2, "TreeView2")
        Me.TreeView2.ImageList = Me.ImageList1
        Me.TreeView2.LineColor = System.Drawing.Color.Empty
        Me.TreeView2.Name = "TreeView2"
        '
        'TextBox8
        '
        resources.ApplyResources(Me.TextBox8, "TextBox8")
        Me.TextBox8.Name = "TextBox8"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'TextBox9
        '
        resources.ApplyResources(Me.TextBox9, "TextBox9")
        Me.TextBox9.Name = "TextBox9"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'TextBox10
        '
        resources.ApplyResources(Me.TextBox10, "TextBox10")
        Me.TextBox10.Name = "TextBox10"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'TextBox11
        '
        resources.ApplyResources(Me.TextBox11, "TextBox11")
        Me.TextBox11.Name = "TextBox11"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'TextBox12
        '
        resources.ApplyResources(Me.TextBox12, "TextBox12")
        Me.TextBox12.Name = "TextBox12"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'TextBox13
        '
        resources.ApplyResources(Me.TextBox13, "TextBox13")
        Me.TextBox13.Name = "TextBox13"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'TextBox14
        '
        resources.ApplyResources(Me.TextBox14, "TextBox14")
        Me.TextBox14.Name = "TextBox14"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'TextBox15
        '
        resources.ApplyResources(Me.TextBox15, "TextBox15")
        Me.TextBox15.Name = "TextBox15"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'WebBrowser2
        '
        resources.ApplyResources(Me.WebBrowser2, "WebBrowser2")
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.RichTextBox3, "RichTextBox3")
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        '
        'Button9
        '
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.Name = "ListBox1"
        '
        'OpenFileDialogInport
        '
        resources.ApplyResources(Me.OpenFileDialogInport, "OpenFileDialogInport")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'TimerLogin
        '
        Me.TimerLogin.Enabled = True
        Me.TimerLogin.Interval = 1
        '
        'NotifyIconUICrawler
        '
        Me.NotifyIconUICrawler.ContextMenuStrip = Me.ContextMenuStripNotifyIconUICrawler
        resources.ApplyResources(Me.NotifyIconUICrawler, "NotifyIconUICrawler")
        '
        'ContextMenuStripNotifyIconUICrawler
        '
        Me.ContextMenuStripNotifyIconUICrawler.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemOpenUICrawler, Me.ToolStripSeparator10, Me.ToolStripMenuItemExit})
        Me.ContextMenuStripNotifyIconUICrawler.Name = "ContextMenuStripNotifyIconUICrawler"
        resources.ApplyResources(Me.ContextMenuStripNotifyIconUICrawler, "ContextMenuStripNotifyIconUICrawler")
        '
        'ToolStripMenuItemOpenUICrawler
        '
        Me.ToolStripMenuItemOpenUICrawler.Name = "ToolStripMenuItemOpenUICrawler"
        resources.ApplyResources(Me.ToolStripMenuItemOpenUICrawler, "ToolStripMenuItemOpenUICrawler")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'ToolStripMenuItemExit
        '
        Me.ToolStripMenuItemExit.Name = "ToolStripMenuItemExit"
        resources.ApplyResources(Me.ToolStripMenuItemExit, "ToolStripMenuItemExit")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.TabControlUICrawler)
        Me.Panel1.Name = "Panel1"
        '
        'OpenFileDialogClickBmp
        '
        resources.ApplyResources(Me.OpenFileDialogClickBmp, "OpenFileDialogClickBmp")
        '
        'SaveFileDialogExport
        '
        resources.ApplyResources(Me.SaveFileDialogExport, "SaveFileDialogExport")
        '
        'SaveFileDialogExportUIR
        '
        resources.ApplyResources(Me.SaveFileDialogExportUIR, "SaveFileDialogExportUIR")
        '
        'FormUICrawlerClient
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormUICrawlerClient"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControlUICrawler.ResumeLayout(False)
        Me.TabPageSingleView.ResumeLayout(False)
        Me.TabPageSingleView.PerformLayout()
        Me.GroupBoxSingleView.ResumeLayout(False)
        Me.GroupBoxSingleView.PerformLayout()
        CType(Me.PictureBoxSingleView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSingleViewEditID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripSingleView.ResumeLayout(False)
        Me.TabPageCombinationView.ResumeLayout(False)
        Me.TabPageCombinationView.PerformLayout()
        Me.GroupBoxCombinationView.ResumeLayout(False)
        Me.GroupBoxCombinationView.PerformLayout()
        CType(Me.PictureBoxCombinationView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripCombinationView.ResumeLayout(False)
        Me.TabPageExecute.ResumeLayout(False)
        Me.TabPageExecute.PerformLayout()
        Me.GroupBoxExecuteAll.ResumeLayout(False)
        Me.GroupBoxExecuteAll.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownMainRoopNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDownMainLifeLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMainWaitAfterClick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownMainWaitAfterExecute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDuplicationCheck.ResumeLayout(False)
        Me.GroupBoxDuplicationCheck.PerformLayout()
        Me.GroupBoxClick.ResumeLayout(False)
        Me.GroupBoxClick.PerformLayout()
        Me.GroupBoxEnable.ResumeLayout(False)
        Me.GroupBoxEnable.PerformLayout()
        CType(Me.DataGridViewExecute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMachineList.ResumeLayout(False)
        Me.TabPageMachineList.PerformLayout()
        CType(Me.DataGridViewFileUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFileUpload.ResumeLayout(False)
        Me.GroupBoxFileUpload.PerformLayout()
        Me.TabPageUserInformation.ResumeLayout(False)
        Me.TabPageUserInformation.PerformLayout()
        Me.GroupBoxUserInformation.ResumeLayout(False)
        Me.GroupBoxUserInformation.PerformLayout()
        Me.ContextMenuStripNotifyIconUICrawler.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
