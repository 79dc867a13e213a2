' Loads the first ticked row of the execution list grid into the edit panel when the edit button
' is clicked. Each cell is copied into its matching text box, combo box, numeric box or check box.
' The four UI flag columns hold strings in which each character position is one option, so they
' are split character by character onto rows of check boxes. Option Compare Text governs the
' string comparison used for the hide column.
Option Compare Text
Imports Npgsql
Imports NpgsqlTypes
Imports System.Management

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

#Region "イベント_実行一覧編集"
    Private Sub ButtonExecuteEdit_Click(sender As Object, e As EventArgs) Handles ButtonExecuteEdit.Click
        ' Resetting these three inputs to the system window color happens before the row search,
        ' so it runs even when no row is ticked.
        TextBoxMainAppName.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
        ComboBoxMainMachineName.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
        TextBoxMainAppPath.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)

        Dim SetRowIndex As Integer = 0
        ' Scanning starts at row 0 and the loop leaves at the first ticked row. With several rows
        ' ticked, only the topmost is loaded; with none, the edit fields keep their previous
        ' contents.
        For I As Integer = SetRowIndex To Me.DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(I).Cells("ColumnMainSelect").Value = True Then
                Dim IniClick As String
                Dim IniDup As String
                Dim IniEnable As String
                Dim IniOther As String

                TextBoxMainRootID.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainRootID").Value, String)
                TextBoxMainPrvID.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainPrvID").Value, String)
                TextBoxMainAppID.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainID").Value, String)

                TextBoxMainAppName.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainAppName").Value, String)
                TextBoxMainMemo.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainMemo").Value, String)
                ' The machine name is assigned to SelectedItem rather than Text, so it picks a
                ' matching entry from the combo box's item list instead of setting free text.
                ComboBoxMainMachineName.SelectedItem = DataGridViewExecute.Rows(I).Cells("ColumnMainMachineName").Value
                TextBoxMainAppPath.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainAppPath").Value, String)
                NumericUpDownMainWaitAfterExecute.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainWaitExecute").Value, String)
                NumericUpDownMainWaitAfterClick.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainWaitClick").Value, String)
                NumericUpDownMainLifeLimit.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainLifeLimit").Value, String)
                NumericUpDownMainRoopNumber.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainRoopNumber").Value, String)
                ' The four flag strings are read before being split. Enable and Click need at
                ' least 12 characters, Dup at least 13 and Other at least 6, or a Substring call
                ' below throws.
                IniEnable = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainEnableUI").Value, String)
                IniClick = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainClickUI").Value, String)
                IniDup = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainDuplicationCheck").Value, String)
                IniOther = CType(Me.DataGridViewExecute.Rows(I).Cells("ColumnMainOtherSettings").Value, String)

                TextBoxMainLocation.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainLocation").Value, String)
                TextBoxMainUpdatedDate.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainUpdatedDate").Value, String)
                TextBoxMainCreatedDate.Text = CType(DataGridViewExecute.Rows(I).Cells("ColumnMainCreatedDate").Value, String)

                ' Only a hide value equal to "1" checks the box; any other value, such as "0",
                ' clears it.
                If DataGridViewExecute.Rows(I).Cells("ColumnMainHide").Value = "1" Then
                    CheckBoxMainHide.Checked = True
                Else
                    CheckBoxMainHide.Checked = False
                End If
                ' Each character is passed through CBool, so "1" gives True and "0" gives False.
                ' For example, an enable string of "101000000000" checks BTN and TAB and clears
                ' the other ten.
                CheckBoxEnableBTN.Checked = CBool(IniEnable.Substring(0, 1))
                CheckBoxEnableLIST.Checked = CBool(IniEnable.Substring(1, 1))
                CheckBoxEnableTAB.Checked = CBool(IniEnable.Substring(2, 1))
                CheckBoxEnableMENU.Checked = CBool(IniEnable.Substring(3, 1))
                CheckBoxEnableTREEVEW.Checked = CBool(IniEnable.Substring(4, 1))
                CheckBoxEnableLSTVEW.Checked = CBool(IniEnable.Substring(5, 1))
                CheckBoxEnableEDIT.Checked = CBool(IniEnable.Substring(6, 1))
                CheckBoxEnableSTATIC.Checked = CBool(IniEnable.Substring(7, 1))
                CheckBoxEnableSTATUSBAR.Checked = CBool(IniEnable.Substring(8, 1))
                CheckBoxEnableTOOLBAR.Checked = CBool(IniEnable.Substring(9, 1))
                CheckBoxEnableACCCLK.Checked = CBool(IniEnable.Substring(10, 1))
                CheckBoxEnableACCTXT.Checked = CBool(IniEnable.Substring(11, 1))

                ' The click string uses the same twelve positions in the same order as the enable
                ' string, from BTN at index 0 to ACCTXT at index 11.
                CheckBoxClickBTN.Checked = CBool(IniClick.Substring(0, 1))
                CheckBoxClickLIST.Checked = CBool(IniClick.Substring(1, 1))
                CheckBoxClickTAB.Checked = CBool(IniClick.Substring(2, 1))
                CheckBoxClickMENU.Checked = CBool(IniClick.Substring(3, 1))
                CheckBoxClickTREEVEW.Checked = CBool(IniClick.Substring(4, 1))
                CheckBoxClickLSTVEW.Checked = CBool(IniClick.Substring(5, 1))
                CheckBoxClickEDIT.Checked = CBool(IniClick.Substring(6, 1))
                CheckBoxClickSTATIC.Checked = CBool(IniClick.Substring(7, 1))
                CheckBoxClickSTATUSBAR.Checked = CBool(IniClick.Substring(8, 1))
                CheckBoxClickTOOLBAR.Checked = CBool(IniClick.Substring(9, 1))
                CheckBoxClickACCCLK.Checked = CBool(IniClick.Substring(10, 1))
                CheckBoxClickACCTXT.Checked = CBool(IniClick.Substring(11, 1))
                ' The duplication string has a thirteenth position, index 12, for the BITMAP check
                ' box, which the enable and click strings lack.
                CheckBoxDupBTN.Checked = CBool(IniDup.Substring(0, 1))
                CheckBoxDupLIST.Checked = CBool(IniDup.Substring(1, 1))
                CheckBoxDupTAB.Checked = CBool(IniDup.Substring(2, 1))
                CheckBoxDupMENU.Checked = CBool(IniDup.Substring(3, 1))
                CheckBoxDupTREEVEW.Checked = CBool(IniDup.Substring(4, 1))
                CheckBoxDupLSTVEW.Checked = CBool(IniDup.Substring(5, 1))
                CheckBoxDupEDIT.Checked = CBool(IniDup.Substring(6, 1))
                CheckBoxDupSTATIC.Checked = CBool(IniDup.Substring(7, 1))
                CheckBoxDupSTATUSBAR.Checked = CBool(IniDup.Substring(8, 1))
                CheckBoxDupTOOLBAR.Checked = CBool(IniDup.Substring(9, 1))
                CheckBoxDupACCCLK.Checked = CBool(IniDup.Substring(10, 1))
                CheckBoxDupACCTXT.Checked = CBool(IniDup.Substring(11, 1))
                CheckBoxDupBITMAP.Checked = CBool(IniDup.Substring(12, 1))

                ' The six other-settings characters map in order to get disabled UI, execute
                ' application, close application, close active window and the two reboot machine
                ' boxes at indices 4 and 5.
                CheckBoxOtherGetDisableUI.Checked = CBool(IniOther.Substring(0, 1))
                CheckBoxOtherExecuteApplication.Checked = CBool(IniOther.Substring(1, 1))
                CheckBoxOtherCloseApplication.Checked = CBool(IniOther.Substring(2, 1))
                CheckBoxOtherCloseActiveWindow.Checked = CBool(IniOther.Substring(3, 1))
                CheckBoxOtherRebootMachine.Checked = CBool(IniOther.Substring(4, 1))
                CheckBoxOtherRebootMachine_.Checked = CBool(IniOther.Substring(5, 1))
                ' Leaving here stops the scan, so later ticked rows cannot overwrite the fields
                ' just filled.
                Exit For
            End If
        Next
    End Sub
#End Region
End Class
