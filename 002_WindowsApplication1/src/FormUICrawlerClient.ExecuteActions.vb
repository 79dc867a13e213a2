' Manages jobs stored in the maindb table from this form. MainLocation_ID_Changed sets which
' editor controls can be used, based on the location text. The grid buttons build SQL text, quote
' ids through SqlText, and send it via UICrawlerCommon.PSQLConnectExecute with Logininfo. The grid
' shows a change only once ExecuteDBList has re-read it and CheckBoxAutoReload_Controle has run.
' Option Compare Text makes every string comparison here case-insensitive, so the location names
' and status texts such as "New" match in any case.
Option Compare Text
Imports System.Management
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Data.OleDb
Imports Npgsql
Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the editor's enabled state and background colours from the location text. A value that
    ''' matches none of the four cases leaves every control as it was. Every case disables
    ''' CheckBoxOtherRebootMachine_. Enabled fields get the Window colour, and the fields disabled
    ''' in the combi case get the Control colour.
    ''' </summary>
    Private Sub MainLocation_ID_Changed()
        Select Case TextBoxMainLocation.Text
            ' ftp: the app path is enabled but read-only and the file dialog button is off, so the
            ' path can be neither typed nor browsed. Every Dup, Enable and Click checkbox is
            ' enabled.
            Case "ftp"
                TextBoxMainAppName.BackColor = Color.FromKnownColor(KnownColor.Window)
                ComboBoxMainMachineName.BackColor = Color.FromKnownColor(KnownColor.Window)
                TextBoxMainAppPath.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainWaitAfterExecute.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainWaitAfterClick.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainLifeLimit.BackColor = Color.FromKnownColor(KnownColor.Window)

                ComboBoxMainMachineName.Enabled = True
                TextBoxMainAppPath.Enabled = True
                TextBoxMainAppPath.ReadOnly = True
                ButtonExecuteFileDialog.Enabled = False

                NumericUpDownMainWaitAfterExecute.Enabled = True
                NumericUpDownMainWaitAfterClick.Enabled = True
                NumericUpDownMainLifeLimit.Enabled = True
                CheckBoxMainHide.Enabled = True

                GroupBoxEnable.Enabled = True
                GroupBoxClick.Enabled = True
                GroupBoxDuplicationCheck.Enabled = True

                CheckBoxDupBTN.Enabled = True
                CheckBoxDupLIST.Enabled = True
                CheckBoxDupTAB.Enabled = True
                CheckBoxDupMENU.Enabled = True
                CheckBoxDupTREEVEW.Enabled = True
                CheckBoxDupLSTVEW.Enabled = True
                CheckBoxDupEDIT.Enabled = True
                CheckBoxDupSTATIC.Enabled = True
                CheckBoxDupSTATUSBAR.Enabled = True
                CheckBoxDupTOOLBAR.Enabled = True

                CheckBoxEnableBTN.Enabled = True
                CheckBoxEnableLIST.Enabled = True
                CheckBoxEnableTAB.Enabled = True
                CheckBoxEnableMENU.Enabled = True
                CheckBoxEnableTREEVEW.Enabled = True
                CheckBoxEnableLSTVEW.Enabled = True
                CheckBoxEnableEDIT.Enabled = True
                CheckBoxEnableSTATIC.Enabled = True
                CheckBoxEnableSTATUSBAR.Enabled = True
                CheckBoxEnableTOOLBAR.Enabled = True

                CheckBoxClickBTN.Enabled = True
                CheckBoxClickLIST.Enabled = True
                CheckBoxClickTAB.Enabled = True
                CheckBoxClickMENU.Enabled = True
                CheckBoxClickTREEVEW.Enabled = True
                CheckBoxClickLSTVEW.Enabled = True
                CheckBoxClickEDIT.Enabled = True
                CheckBoxClickTOOLBAR.Enabled = True

                CheckBoxOtherGetDisableUI.Enabled = True
                CheckBoxOtherExecuteApplication.Enabled = True
                CheckBoxOtherCloseApplication.Enabled = True
                CheckBoxOtherCloseActiveWindow.Enabled = True
                CheckBoxOtherRebootMachine.Enabled = True
                CheckBoxOtherRebootMachine_.Enabled = False

            ' web: the path can be typed by hand but not browsed. Every Dup, Enable and Click
            ' checkbox is disabled while their three group boxes stay enabled, so of the
            ' per-element options only the Other ones remain usable.
            Case "web"
                TextBoxMainAppName.BackColor = Color.FromKnownColor(KnownColor.Window)
                ComboBoxMainMachineName.BackColor = Color.FromKnownColor(KnownColor.Window)
                TextBoxMainAppPath.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainWaitAfterExecute.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainWaitAfterClick.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainLifeLimit.BackColor = Color.FromKnownColor(KnownColor.Window)

                ComboBoxMainMachineName.Enabled = True
                TextBoxMainAppPath.Enabled = True
                TextBoxMainAppPath.ReadOnly = False
                ButtonExecuteFileDialog.Enabled = False

                NumericUpDownMainWaitAfterExecute.Enabled = True
                NumericUpDownMainWaitAfterClick.Enabled = True
                NumericUpDownMainLifeLimit.Enabled = True
                CheckBoxMainHide.Enabled = True

                GroupBoxEnable.Enabled = True
                GroupBoxClick.Enabled = True
                GroupBoxDuplicationCheck.Enabled = True

                CheckBoxDupBTN.Enabled = False
                CheckBoxDupLIST.Enabled = False
                CheckBoxDupTAB.Enabled = False
                CheckBoxDupMENU.Enabled = False
                CheckBoxDupTREEVEW.Enabled = False
                CheckBoxDupLSTVEW.Enabled = False
                CheckBoxDupEDIT.Enabled = False
                CheckBoxDupSTATIC.Enabled = False
                CheckBoxDupSTATUSBAR.Enabled = False
                CheckBoxDupTOOLBAR.Enabled = False

                CheckBoxEnableBTN.Enabled = False
                CheckBoxEnableLIST.Enabled = False
                CheckBoxEnableTAB.Enabled = False
                CheckBoxEnableMENU.Enabled = False
                CheckBoxEnableTREEVEW.Enabled = False
                CheckBoxEnableLSTVEW.Enabled = False
                CheckBoxEnableEDIT.Enabled = False
                CheckBoxEnableSTATIC.Enabled = False
                CheckBoxEnableSTATUSBAR.Enabled = False
                CheckBoxEnableTOOLBAR.Enabled = False

                CheckBoxClickBTN.Enabled = False
                CheckBoxClickLIST.Enabled = False
                CheckBoxClickTAB.Enabled = False
                CheckBoxClickMENU.Enabled = False
                CheckBoxClickTREEVEW.Enabled = False
                CheckBoxClickLSTVEW.Enabled = False
                CheckBoxClickEDIT.Enabled = False
                CheckBoxClickTOOLBAR.Enabled = False

                CheckBoxOtherGetDisableUI.Enabled = True
                CheckBoxOtherExecuteApplication.Enabled = True
                CheckBoxOtherCloseApplication.Enabled = True
                CheckBoxOtherCloseActiveWindow.Enabled = True
                CheckBoxOtherRebootMachine.Enabled = True
                CheckBoxOtherRebootMachine_.Enabled = False

            ' combi: the machine, path and three numeric fields are disabled. The individual Dup,
            ' Enable and Click checkboxes keep whatever enabled state the previous location left
            ' them in, and only their group boxes are switched below.
            Case "combi"
                TextBoxMainAppName.BackColor = Color.FromKnownColor(KnownColor.Window)
                ComboBoxMainMachineName.BackColor = Color.FromKnownColor(KnownColor.Control)
                TextBoxMainAppPath.BackColor = Color.FromKnownColor(KnownColor.Control)
                NumericUpDownMainWaitAfterExecute.BackColor = Color.FromKnownColor(KnownColor.Control)
                NumericUpDownMainWaitAfterClick.BackColor = Color.FromKnownColor(KnownColor.Control)
                NumericUpDownMainLifeLimit.BackColor = Color.FromKnownColor(KnownColor.Control)

                ComboBoxMainMachineName.Enabled = False
                TextBoxMainAppPath.Enabled = False
                ButtonExecuteFileDialog.Enabled = False

                NumericUpDownMainWaitAfterExecute.Enabled = False
                NumericUpDownMainWaitAfterClick.Enabled = False
                NumericUpDownMainLifeLimit.Enabled = False
                CheckBoxMainHide.Enabled = True

                ' A root id of "0" is compared as text, so "00" would not match. For "0" the
                ' machine and path are blanked and all three group boxes are disabled. Any other
                ' root id re-enables the numeric fields and groups, though their background keeps
                ' the Control colour set above.
                If TextBoxMainRootID.Text = "0" Then
                    ComboBoxMainMachineName.SelectedItem = ""
                    TextBoxMainAppPath.Text = ""
                    NumericUpDownMainWaitAfterExecute.Enabled = False
                    NumericUpDownMainWaitAfterClick.Enabled = False
                    NumericUpDownMainLifeLimit.Enabled = False
                    CheckBoxMainHide.Enabled = True
                    GroupBoxEnable.Enabled = False
                    GroupBoxClick.Enabled = False
                    GroupBoxDuplicationCheck.Enabled = False
                Else
                    NumericUpDownMainWaitAfterExecute.Enabled = True
                    NumericUpDownMainWaitAfterClick.Enabled = True
                    NumericUpDownMainLifeLimit.Enabled = True
                    CheckBoxMainHide.Enabled = True
                    GroupBoxEnable.Enabled = True
                    GroupBoxClick.Enabled = True
                    GroupBoxDuplicationCheck.Enabled = True
                End If

                ' For a combi job no Other option can be picked, whatever its root id.
                CheckBoxOtherGetDisableUI.Enabled = False
                CheckBoxOtherExecuteApplication.Enabled = False
                CheckBoxOtherCloseApplication.Enabled = False
                CheckBoxOtherCloseActiveWindow.Enabled = False
                CheckBoxOtherRebootMachine.Enabled = False
                CheckBoxOtherRebootMachine_.Enabled = False

            ' local is the only mode that enables the file dialog button for choosing the path.
            Case "local"
                TextBoxMainAppName.BackColor = Color.FromKnownColor(KnownColor.Window)
                ComboBoxMainMachineName.BackColor = Color.FromKnownColor(KnownColor.Window)
                TextBoxMainAppPath.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainWaitAfterExecute.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainWaitAfterClick.BackColor = Color.FromKnownColor(KnownColor.Window)
                NumericUpDownMainLifeLimit.BackColor = Color.FromKnownColor(KnownColor.Window)

                ComboBoxMainMachineName.Enabled = True
                ' The case was matched case-insensitively, so writing the lower-case literal back
                ' normalises a value such as "Local" to "local".
                TextBoxMainLocation.Text = "local"
                TextBoxMainAppPath.Enabled = True
                TextBoxMainAppPath.ReadOnly = False
                ButtonExecuteFileDialog.Enabled = True

                NumericUpDownMainWaitAfterExecute.Enabled = True
                NumericUpDownMainWaitAfterClick.Enabled = True
                NumericUpDownMainLifeLimit.Enabled = True
                CheckBoxMainHide.Enabled = True

                GroupBoxEnable.Enabled = True
                GroupBoxClick.Enabled = True
                GroupBoxDuplicationCheck.Enabled = True

                CheckBoxDupBTN.Enabled = True
                CheckBoxDupLIST.Enabled = True
                CheckBoxDupTAB.Enabled = True
                CheckBoxDupMENU.Enabled = True
                CheckBoxDupTREEVEW.Enabled = True
                CheckBoxDupLSTVEW.Enabled = True
                CheckBoxDupEDIT.Enabled = True
                CheckBoxDupSTATIC.Enabled = True
                CheckBoxDupSTATUSBAR.Enabled = True
                CheckBoxDupTOOLBAR.Enabled = True

                CheckBoxEnableBTN.Enabled = True
                CheckBoxEnableLIST.Enabled = True
                CheckBoxEnableTAB.Enabled = True
                CheckBoxEnableMENU.Enabled = True
                CheckBoxEnableTREEVEW.Enabled = True
                CheckBoxEnableLSTVEW.Enabled = True
                CheckBoxEnableEDIT.Enabled = True
                CheckBoxEnableSTATIC.Enabled = True
                CheckBoxEnableSTATUSBAR.Enabled = True
                CheckBoxEnableTOOLBAR.Enabled = True

                CheckBoxClickBTN.Enabled = True
                CheckBoxClickLIST.Enabled = True
                CheckBoxClickTAB.Enabled = True
                CheckBoxClickMENU.Enabled = True
                CheckBoxClickTREEVEW.Enabled = True
                CheckBoxClickLSTVEW.Enabled = True
                CheckBoxClickEDIT.Enabled = True
                CheckBoxClickTOOLBAR.Enabled = True

                CheckBoxOtherGetDisableUI.Enabled = True
                CheckBoxOtherExecuteApplication.Enabled = True
                CheckBoxOtherCloseApplication.Enabled = True
                CheckBoxOtherCloseActiveWindow.Enabled = True
                CheckBoxOtherRebootMachine.Enabled = True
                CheckBoxOtherRebootMachine_.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Reloads in a fixed order: the job grid first, then the machine, app name and status filter
    ''' combos, and CheckBoxAutoReload_Controle last.
    ''' </summary>
    Private Sub ButtonExecuteReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExecuteReload.Click
        Call ExecuteDBList()
        Call ComboBoxMainMachineName_add()
        Call ComboBoxMainFilterAppName_add()
        Call ComboBoxMainFilterStatus_add()
        Call CheckBoxAutoReload_Controle()
    End Sub

    ''' <summary>
    ''' For each checked job this removes its maindb row and blanks its AllMainAppKey entry, which
    ''' is keyed by the same id. A second pass then drops the job's own table.
    ''' </summary>
    Private Sub ButtonExecuteDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExecuteDelete.Click
        Dim rowstart As Integer = 0
        Dim currentid As String
        Dim i As Integer
        Dim tmp_str As String
        Dim Table_ID As String
        For i = rowstart To DataGridViewExecute.Rows.Count - 1
            ' Only rows whose select cell compares equal to True are touched. Unchecked jobs keep
            ' their rows and tables.
            If DataGridViewExecute.Rows(i).Cells("ColumnMainSelect").Value = True Then
                currentid = DataGridViewExecute.Rows(i).Cells("ColumnMainID").Value
                ' SqlText doubles any quote in the id, so an id such as 7'a becomes '7''a' and
                ' stays a single literal.
                tmp_str = "delete from maindb where mainid = '" + SqlText(currentid) + "';"

                Call UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, tmp_str)
                AllMainAppKey(currentid) = ""
            End If
        Next


        ' Deletion runs in two passes over the same checked rows. The first pass removes the
        ' maindb rows, and the second drops each job's own table. ExecuteDBList is only called
        ' after both passes, so the second pass still walks the grid as it stood before the
        ' delete.
        rowstart = 0
        For i = rowstart To DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(i).Cells("ColumnMainSelect").Value = True Then
                currentid = DataGridViewExecute.Rows(i).Cells("ColumnMainID").Value

                ' The table name is the prefix followed by the id; for example, id "12" gives
                ' PRE_AppTableName then 12. A table name cannot be quoted the way a value is, so
                ' IsSafeTableName must pass it first. For an id containing anything but letters,
                ' digits or underscore, the maindb row is already deleted but its table is left in
                ' place.
                Table_ID = PRE_AppTableName + currentid
                If IsSafeTableName(Table_ID) Then
                    tmp_str = "drop table " + Table_ID + ";"
                    Call UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, tmp_str)
                End If
            End If
        Next

        Call ExecuteDBList()
        Call CheckBoxAutoReload_Controle()
    End Sub

    ''' <summary>
    ''' Sets statusid 1 on each checked job that is eligible and on that job's child rows. Before
    ''' that, it zeroes the realtime counter and the realtime flag of the single-view job.
    ''' </summary>
    Private Sub ButtonExecuteExecute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExecuteExecute.Click
        Dim tmp_str As String
        Dim currentid As String
        Dim currentrootid As String
        Dim currentstr As String
        Dim currentstatus As String
        Dim i As Integer

        ' realtime_count and the realtime column of the job in SingleViewMainID are zeroed before
        ' any row is looked at, even when no row is checked.
        realtime_count = 0

        tmp_str = "update maindb set realtime = 0 where mainid = '" + SqlText(SingleViewMainID) + "';"
        Call UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, tmp_str)

        If CheckBoxExecuteMinimized.Checked = True Then
            Me.WindowState = FormWindowState.Minimized
        End If

        For i = 0 To DataGridViewExecute.Rows.Count - 1
            currentid = DataGridViewExecute.Rows(i).Cells("ColumnMainID").Value
            ' The select cell is read as a string and turned back into a Boolean with CBool, so
            ' its "True" or "False" text decides the row.
            currentstr = DataGridViewExecute.Rows(i).Cells("ColumnMainSelect").Value
            currentstatus = DataGridViewExecute.Rows(i).Cells("ColumnMainStatus").Value
            currentrootid = DataGridViewExecute.Rows(i).Cells("ColumnMainRootID").Value

            ' Being checked is not enough: the status text must also be New, Completed or Updated.
            ' A checked job with any other status is left unchanged.
            If CBool(currentstr) AndAlso ((currentstatus = "New") Or (currentstatus = "Completed") Or (currentstatus = "Updated")) Then
                tmp_str = "update maindb set statusid = 1 where mainid = '" + SqlText(currentid) + "';"
                ' The second statement gives the same status to rows whose rootid is this job and
                ' whose prvid is above 0. Both statements go to the server in one call, separated
                ' by the semicolon.
                tmp_str = tmp_str + "update maindb set statusid = 1 where prvid > 0 and rootid = '" + SqlText(currentid) + "';"
                Call UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, tmp_str)
            End If

        Next
        Call ExecuteDBList()
        Call CheckBoxAutoReload_Controle()
    End Sub

    ''' <summary>
    ''' Sets statusid 5 on each checked job's own maindb row only. Unlike the execute button, it
    ''' neither updates child rows by rootid nor looks at the current status.
    ''' </summary>
    Private Sub ButtonExecuteReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExecuteReset.Click
        Dim rowstart As Integer = 0
        Dim i As Integer
        Dim tmp_str As String
        For i = rowstart To DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(i).Cells("ColumnMainSelect").Value = True Then
                ' The cell holds an Object, so CStr turns it into a string before it is quoted.
                tmp_str = "update maindb set statusid = 5 where mainid = '" + SqlText(CStr(DataGridViewExecute.Rows(i).Cells("ColumnMainID").Value)) + "';"
                Call UICrawlerCommon.PSQLConnectExecute(Logininfo, Logininfo.UserId, tmp_str)
            End If
        Next

        Call ExecuteDBList()
        Call CheckBoxAutoReload_Controle()

    End Sub

    ''' <summary>
    ''' Prepares the editor for a new job. It copies the chosen location into TextBoxMainLocation
    ''' and clears the fields that location uses. It then blanks the id and date fields and resets
    ''' the root and previous ids for every location.
    ''' </summary>
    Private Sub ButtonExecuteAddNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExecuteAddNew.Click
        TextBoxMainLocation.Text = ComboBoxMainLocation.SelectedItem

        ' local clears nothing of its own, and ftp only empties the path. web unchecks the Dup,
        ' Enable and Click boxes. combi also clears the machine, path and numeric fields, plus the
        ' ACC and BITMAP boxes that no other case touches.
        Select Case ComboBoxMainLocation.SelectedItem
            Case "ftp"
                TextBoxMainAppPath.Text = ""
            Case "web"
                CheckBoxDupBTN.Checked = False
                CheckBoxDupLIST.Checked = False
                CheckBoxDupTAB.Checked = False
                CheckBoxDupMENU.Checked = False
                CheckBoxDupTREEVEW.Checked = False
                CheckBoxDupLSTVEW.Checked = False
                CheckBoxDupEDIT.Checked = False
                CheckBoxDupSTATIC.Checked = False
                CheckBoxDupSTATUSBAR.Checked = False
                CheckBoxDupTOOLBAR.Checked = False

                CheckBoxEnableBTN.Checked = False
                CheckBoxEnableLIST.Checked = False
                CheckBoxEnableTAB.Checked = False
                CheckBoxEnableMENU.Checked = False
                CheckBoxEnableTREEVEW.Checked = False
                CheckBoxEnableLSTVEW.Checked = False
                CheckBoxEnableEDIT.Checked = False
                CheckBoxEnableSTATIC.Checked = False
                CheckBoxEnableSTATUSBAR.Checked = False
                CheckBoxEnableTOOLBAR.Checked = False

                CheckBoxClickBTN.Checked = False
                CheckBoxClickLIST.Checked = False
                CheckBoxClickTAB.Checked = False
                CheckBoxClickMENU.Checked = False
                CheckBoxClickTREEVEW.Checked = False
                CheckBoxClickLSTVEW.Checked = False
                CheckBoxClickEDIT.Checked = False
                CheckBoxClickTOOLBAR.Checked = False
            Case "combi"
                ComboBoxMainMachineName.SelectedItem = ""
                TextBoxMainAppPath.Text = ""
                NumericUpDownMainWaitAfterExecute.Text = "0"
                NumericUpDownMainWaitAfterClick.Text = "0"
                NumericUpDownMainLifeLimit.Text = "0"
                TextBoxMainRootID.Text = "0"
                TextBoxMainPrvID.Text = "0"

                CheckBoxDupBTN.Checked = False
                CheckBoxDupLIST.Checked = False
                CheckBoxDupTAB.Checked = False
                CheckBoxDupMENU.Checked = False
                CheckBoxDupTREEVEW.Checked = False
                CheckBoxDupLSTVEW.Checked = False
                CheckBoxDupEDIT.Checked = False
                CheckBoxDupSTATIC.Checked = False
                CheckBoxDupSTATUSBAR.Checked = False
                CheckBoxDupTOOLBAR.Checked = False
                CheckBoxDupACCCLK.Checked = False
                CheckBoxDupACCTXT.Checked = False
                CheckBoxDupBITMAP.Checked = False

                CheckBoxEnableBTN.Checked = False
                CheckBoxEnableLIST.Checked = False
                CheckBoxEnableTAB.Checked = False
                CheckBoxEnableMENU.Checked = False
                CheckBoxEnableTREEVEW.Checked = False
                CheckBoxEnableLSTVEW.Checked = False
                CheckBoxEnableEDIT.Checked = False
                CheckBoxEnableSTATIC.Checked = False
                CheckBoxEnableSTATUSBAR.Checked = False
                CheckBoxEnableTOOLBAR.Checked = False
                CheckBoxEnableACCCLK.Checked = False
                CheckBoxEnableACCTXT.Checked = False

                CheckBoxClickBTN.Checked = False
                CheckBoxClickLIST.Checked = False
                CheckBoxClickTAB.Checked = False
                CheckBoxClickMENU.Checked = False
                CheckBoxClickTREEVEW.Checked = False
                CheckBoxClickLSTVEW.Checked = False
                CheckBoxClickEDIT.Checked = False
                CheckBoxClickTOOLBAR.Checked = False
                CheckBoxClickACCCLK.Checked = False
                CheckBoxClickACCTXT.Checked = False
                CheckBoxClickACCTXT.Checked = False

                ' In combi only GetDisableUI is unchecked. The other Other options are disabled
                ' instead, so they keep whatever checked state they had.
                CheckBoxOtherGetDisableUI.Checked = False
                CheckBoxOtherExecuteApplication.Enabled = False
                CheckBoxOtherCloseApplication.Enabled = False
                CheckBoxOtherCloseActiveWindow.Enabled = False
                CheckBoxOtherRebootMachine.Enabled = False
                CheckBoxOtherRebootMachine_.Enabled = False
            Case "local"

        End Select
        If TextBoxMainLocation.Text = "ftp" Then
            TextBoxMainAppPath.Text = ""
        End If

        ' Root and previous ids go back to "0" for every location. A new combi job therefore
        ' starts with root id "0", the value MainLocation_ID_Changed uses to blank the machine and
        ' path and disable the group boxes.
        TextBoxMainAppID.Text = ""
        TextBoxMainRootID.Text = "0"
        TextBoxMainPrvID.Text = "0"
        TextBoxMainUpdatedDate.Text = ""
        TextBoxMainCreatedDate.Text = ""


    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling each single quote, so
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string instead of raising on Replace.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accepts a name only if it is non-empty and every character is a letter, digit or underscore.
    ''' "app_12" passes, while "app-12", "a b" or any name with a semicolon or quote fails.
    ''' Char.IsLetterOrDigit accepts any Unicode letter, so accented letters pass too.
    ''' </summary>
    Private Function IsSafeTableName(ByVal name As String) As Boolean
        If String.IsNullOrEmpty(name) Then
            Return False
        End If
        For Each ch As Char In name
            If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then
                Return False
            End If
        Next
        Return True
    End Function
End Class
