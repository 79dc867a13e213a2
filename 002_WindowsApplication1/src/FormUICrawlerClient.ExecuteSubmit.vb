Option Compare Text

Imports System.Net.Sockets
Imports System.Management

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the main record from the form fields. Missing required fields turn light pink and
    ''' nothing is written. Otherwise a maindb row is inserted, or replaced when an ID is already
    ''' shown, the list is reloaded, and row 1 of the record's own table takes the new name.
    ''' </summary>
    Private Sub ButtonMainSubmit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMainSubmit.Click
        Dim flgAppCheck As Boolean

        flgAppCheck = True
        If Trim(TextBoxMainAppName.Text) = "" Then
            TextBoxMainAppName.BackColor = Color.LightPink
            flgAppCheck = False
        Else
            TextBoxMainAppName.BackColor = Color.FromKnownColor(KnownColor.Window)
        End If
        ' Option Compare Text makes this match "combi" in any case. Only that location skips the
        ' machine name and path checks.
        If Not (TextBoxMainLocation.Text = "combi") Then
            If Trim(ComboBoxMainMachineName.Text) = "" Then
                ComboBoxMainMachineName.BackColor = Color.LightPink
                flgAppCheck = False
            Else
                ComboBoxMainMachineName.BackColor = Color.FromKnownColor(KnownColor.Window)
            End If
            If Trim(TextBoxMainAppPath.Text) = "" Then
                TextBoxMainAppPath.BackColor = Color.LightPink
                flgAppCheck = False
            Else
                TextBoxMainAppPath.BackColor = Color.FromKnownColor(KnownColor.Window)
            End If
        End If
        ' Every field is checked before this test, so all missing fields are marked in one pass.
        If flgAppCheck Then
            Dim NewAppID As Integer
            Dim TextAppID As String
            Dim BeforeAppPath As String

            BeforeAppPath = ""
            ' A blank ID means a new record. Descending order puts the highest mainid in the first
            ' row read from the shared PSQLResult, so if it is 7 the new ID is 8. An empty table
            ' gives 1.
            If TextBoxMainAppID.Text = "" Then
                Dim sql1 As String
                sql1 = "select * from maindb order by mainid desc;"
                If PSQLExistRecord(Logininfo, Logininfo.UserId, sql1) Then
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, sql1)
                    PSQLResult.Read()
                    Dim MAXNo As Integer = Int(PSQLResult("mainid"))
                    NewAppID = MAXNo + 1
                Else
                    NewAppID = 1
                End If
                ' TextAppID is a String, so these numbers become "0" for a new record and "4" for
                ' a replaced one. It goes unquoted as the eighth insert value.
                TextAppID = 0
            Else
                NewAppID = Int(TextBoxMainAppID.Text)
                Dim sql1 As String
                sql1 = "select * from maindb where mainid = " & Trim(Str(NewAppID)) & ";"
                ' The old path is used only in the ftp case below. With no matching row it stays
                ' empty.
                If PSQLExistRecord(Logininfo, Logininfo.UserId, sql1) Then
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, sql1)
                    PSQLResult.Read()
                    BeforeAppPath = PSQLResult("mainapppath")
                End If
                TextAppID = 4
            End If
            Dim NewAppID_s As String
            Dim TextRootID As String
            Dim TextParentID As String
            Dim TextAppName As String
            Dim TextMemo As String
            Dim TextMachineName As String
            Dim TextDispName As String
            Dim TextUserID As String
            Dim MainLoc As String
            Dim TextWaitAfterExecute As String
            Dim TextWaitAfterClick As String
            Dim TextLifeLimit As String
            Dim TextRoopNumber As String
            Dim TextPriority As String
            Dim TextDisable As String

            ' Str puts a leading space before a non-negative number, so Trim is needed: 8 gives "
            ' 8", then "8".
            NewAppID_s = Trim(Str(NewAppID))
            ' Single quotes are doubled because these values go inside quoted SQL literals, so
            ' O'Neil is written as O''Neil. Only the memo and the display value are trimmed.
            TextRootID = Replace(TextBoxMainRootID.Text, "'", "''")
            TextParentID = Replace(TextBoxMainPrvID.Text, "'", "''")
            TextAppName = Replace(TextBoxMainAppName.Text, "'", "''")
            TextMemo = TextBoxMainMemo.Text
            TextMemo = Trim(Replace(TextMemo, "'", "''"))
            ' The value comes from SelectedItem, so text typed into the combo box but not picked
            ' from its list is not saved.
            TextMachineName = Replace(CStr(ComboBoxMainMachineName.SelectedItem), "'", "''")
            TextUserID = Logininfo.UserId
            MainLoc = TextBoxMainLocation.Text
            ' For ftp the display value keeps the path already stored for this ID, which is empty
            ' for a new record. Any other location takes the path text box.
            If MainLoc = "ftp" Then
                TextDispName = BeforeAppPath
            Else
                TextDispName = TextBoxMainAppPath.Text
            End If
            TextDispName = Trim(Replace(TextDispName, "'", "''"))
            ' The NumericUpDown texts go into the SQL unquoted, as numbers.
            TextWaitAfterExecute = NumericUpDownMainWaitAfterExecute.Text
            TextWaitAfterClick = NumericUpDownMainWaitAfterClick.Text
            TextLifeLimit = NumericUpDownMainLifeLimit.Text
            TextRoopNumber = NumericUpDownMainRoopNumber.Text
            TextPriority = "0"
            If CheckBoxMainHide.Checked = True Then
                TextDisable = "1"
            Else
                TextDisable = "0"
            End If
            Dim TextUITabUseFlag1 As String
            ' Each checkbox becomes one digit. Int(True) is -1, Math.Abs makes it 1, and Trim
            ' drops the space Str adds, while False gives 0. Padding makes each of the four flag
            ' strings 15 characters long, here 12 digits plus three zeros, so BTN and TAB checked
            ' gives 101000000000000.
            TextUITabUseFlag1 = Trim(Str(Math.Abs(Int(CheckBoxEnableBTN.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableLIST.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableTAB.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableMENU.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableTREEVEW.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableLSTVEW.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableEDIT.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableSTATIC.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableSTATUSBAR.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableTOOLBAR.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableACCCLK.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxEnableACCTXT.Checked)))) & _
                                     "000"
            Dim TextUITabUseFlag2 As String
            TextUITabUseFlag2 = Trim(Str(Math.Abs(Int(CheckBoxClickBTN.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickLIST.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickTAB.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickMENU.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickTREEVEW.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickLSTVEW.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickEDIT.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickSTATIC.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickSTATUSBAR.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickTOOLBAR.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickACCCLK.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxClickACCTXT.Checked)))) & _
                                     "000"
            Dim TextUITabUseFlag3 As String
            ' Thirteen checkboxes here, so two zeros pad it to 15.
            TextUITabUseFlag3 = Trim(Str(Math.Abs(Int(CheckBoxDupBTN.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupLIST.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupTAB.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupMENU.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupTREEVEW.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupLSTVEW.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupEDIT.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupSTATIC.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupSTATUSBAR.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupTOOLBAR.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupACCCLK.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupACCTXT.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxDupBITMAP.Checked)))) & _
                                     "00"
            Dim TextUITabUseFlagOT As String
            ' Six checkboxes plus nine zeros, again 15 characters.
            TextUITabUseFlagOT = Trim(Str(Math.Abs(Int(CheckBoxOtherGetDisableUI.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxOtherExecuteApplication.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxOtherCloseApplication.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxOtherCloseActiveWindow.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxOtherRebootMachine.Checked)))) & _
                                     Trim(Str(Math.Abs(Int(CheckBoxOtherRebootMachine_.Checked)))) & _
                                     "000000000"
            Dim createdAt As String
            ' A blank date uses NOW() without quotes, so the database fills it in. A shown date is
            ' quoted instead, which keeps the original creation time when a record is saved again.
            If Trim(TextBoxMainCreatedDate.Text) = "" Then
                createdAt = "NOW()"
            Else
                createdAt = "'" & Replace(TextBoxMainCreatedDate.Text, "'", "''") & "'"
            End If
            Dim updatedAt As String
            updatedAt = "NOW()"
            Dim sql As String
            sql = ""
            ' The insert names no columns, so the 27 values must stay in maindb's column order.
            ' The updated time comes before the created time, and the last five values are 0.
            sql = sql & "insert into maindb values("
            sql = sql & NewAppID_s & ","
            sql = sql & " '" & TextRootID & "',"
            sql = sql & " '" & TextParentID & "',"
            sql = sql & " '" & TextAppName & "',"
            sql = sql & " '" & TextMemo & "',"
            sql = sql & " '" & TextMachineName & "',"
            sql = sql & " '" & Replace(TextUserID, "'", "''") & "',"
            sql = sql & " " & TextAppID & ","
            sql = sql & " '" & Replace(MainLoc, "'", "''") & "',"
            sql = sql & " '" & TextDispName & "',"
            sql = sql & " " & TextWaitAfterExecute & ","
            sql = sql & " " & TextWaitAfterClick & ","
            sql = sql & " " & TextLifeLimit & ","
            sql = sql & " " & TextRoopNumber & ","
            sql = sql & " " & TextPriority & ","
            sql = sql & " " & TextDisable & ","
            sql = sql & " '" & TextUITabUseFlag1 & "',"
            sql = sql & " '" & TextUITabUseFlag2 & "',"
            sql = sql & " '" & TextUITabUseFlag3 & "',"
            sql = sql & " '" & TextUITabUseFlagOT & "',"
            sql = sql & " " & updatedAt & ","
            sql = sql & " " & createdAt & ","
            sql = sql & " 0,"
            sql = sql & " 0,"
            sql = sql & " 0,"
            sql = sql & " 0,"
            sql = sql & " 0);"
            ' The box shows the insert alone, before any delete is prepended.
            TextBoxMainSQL.Text = sql
            ' With an existing ID, the old row is deleted in the same command, before the insert.
            ' The record is then replaced under the same mainid rather than added twice.
            If Not TextBoxMainAppID.Text = "" Then
                sql = "delete from maindb where mainid = " & Trim(Str(NewAppID)) & ";" & sql
            End If
            PSQLConnectExecute(Logininfo, Logininfo.UserId, sql)
            ' The list is reloaded after the write so the saved record shows.
            ExecuteDBList()
            CheckBoxAutoReload_Controle()
            Dim TABLENAME As String
            ' Each record has its own table, named with the prefix and its ID, such as u8 for ID
            ' 8. The uitext of row id 1 follows the app name, but only when that row exists.
            ' TextAppName is already quote-doubled.
            TABLENAME = PRE_AppTableName & NewAppID_s
            sql = "select id from " & TABLENAME & " where id = 1;"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, sql) Then
                sql = "update " & TABLENAME & _
                    " set uitext = '" & TextAppName & "' where id = 1;"
                PSQLConnectExecute(Logininfo, Logininfo.UserId, sql)
            End If
            ' The box now shows the last statement built: the update, or the select when row 1 was
            ' not found.
            TextBoxMainSQL.Text = sql
        End If
    End Sub

End Class
