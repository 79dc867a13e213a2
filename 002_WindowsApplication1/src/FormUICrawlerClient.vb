' Declares part of a Windows Forms window class: design-time controls held in WithEvents fields,
' plus public fields for tree-node, database-connection and text state kept at form level. Any Sub
' with a Handles clause naming one of these controls is wired to it automatically. Option Compare
' Text applies to the whole file, so string =, <, Like and Select Case comparisons written here
' ignore case and use the current culture's text order instead of binary order.
Option Compare Text
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports Npgsql
Imports System.Net.Sockets
Imports UICrawlerCommon

Imports UICrawlerClientCommon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field re-wires its handlers whenever it is assigned: events of the previous
    ''' control are unhooked and those of the new one hooked, so Handles subs keep working if a
    ''' control is replaced at run time.
    ''' </summary>
    Friend WithEvents NumericUpDownMainLifeLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownMainWaitAfterClick As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownMainWaitAfterExecute As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents ComboBoxMainFilterStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents ButtonSingleViewCopyNode As System.Windows.Forms.Button
    Friend WithEvents ButtonCombinationViewPasteNode As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripCombinationViewDeleteChildren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonCombinationViewCopyNode As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so a Tick handler for this field can
    ''' touch the controls declared here without Invoke.
    ''' </summary>
    Friend WithEvents TimerLogin As System.Windows.Forms.Timer
    Friend WithEvents NumericUpDownSingleViewEditID As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxFileUpload As System.Windows.Forms.GroupBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents ButtonUserInfomationChangePassword As System.Windows.Forms.Button
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents ButtonSingleViewUpdateEditNode As System.Windows.Forms.Button
    Friend WithEvents ButtonSingleViewUpdateCheckBoxNode As System.Windows.Forms.Button
    ''' <summary>
    ''' A NotifyIcon appears in the notification area only while its Visible property is True.
    ''' </summary>
    Friend WithEvents NotifyIconUICrawler As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStripNotifyIconUICrawler As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemOpenUICrawler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxCombinationView As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSingleView As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxOtherGetDisableUI As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxMainFilterLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxExecuteAll As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxExecuteCombi As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExecuteWeb As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExecuteLocal As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExecuteFTP As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSingleViewViewParentOnly As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These are column definitions, not grids; they show only after being added to a
    ''' DataGridView's Columns collection.
    ''' </summary>
    Friend WithEvents ColumnMachineMachineOwner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMachineOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMachineMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMachineAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMachineUpdatedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMachineCreatedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonSingleViewUpdateMemo As System.Windows.Forms.Button
    Friend WithEvents CombinationViewButtonUpdateMemo As System.Windows.Forms.Button
    Friend WithEvents PictureBoxSingleView As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCombinationView As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxUserInformation As System.Windows.Forms.GroupBox
    Friend WithEvents LabelUserInformationRegistration As System.Windows.Forms.Label
    Friend WithEvents ButtonRegistrationSubmit As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label

#Region "フィールド"
    ''' <summary>
    ''' These public fields are plain, unsynchronized state that any holder of the form can
    ''' overwrite; until assigned, the object and String fields are Nothing rather than empty, so
    ''' readers must test for Nothing.
    ''' </summary>
    Public CurrentNode As TreeNode
    ''' <summary>
    ''' Assigning a connection here does not open it; Npgsql commands run on it require it to be
    ''' Open first.
    ''' </summary>
    Public PSQL As NpgsqlConnection
    Public appname As String
    Public UserPassword_enc As String
    Public UserRegistration As String
    Public AppTableName As String
    ''' <summary>
    ''' DraggingNode refers to the TreeNode object itself, while the two ID fields are separate
    ''' strings, so they agree only if assigned together.
    ''' </summary>
    Public DraggingNode As TreeNode
    Public DraggingNodeid As String
    Public DraggingMainID As String
    Public SingleViewCurrentNodeName As String
    Public CombinationViewCurrentNodeName As String

    ''' <summary>
    ''' ClickBitmap and ClickShortcut are Strings, not Bitmap objects; under Option Compare Text,
    ''' comparing them in this file ignores case, so "A" = "a" is True.
    ''' </summary>
    Public ClickBitmap As String
    Public ClickShortcut As String
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Public WriteData_num_temp As Integer
#End Region

End Class
