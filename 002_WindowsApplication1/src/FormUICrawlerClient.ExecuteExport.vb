' Handles the Execute tab's batch actions and the machine-list tab's FTP file view for the form.
' Rows ticked in DataGridViewExecute drive the batch actions. Clear and Hide update maindb one row
' at a time. Export opens a save dialog whose FileOk handler passes the first ticked id found in
' maindb to Export_Roop, which writes that entry, its children and each one's own table to a
' marker-delimited text file. Every query goes through PSQLExistRecord and PSQLConnectExecute, and
' rows are read back from the shared PSQLResult, so each execute must be followed by its reads
' before the next query runs. Option Compare Text makes every string comparison here
' case-insensitive, including the status names in cell formatting and the "-" test in the FTP
' listing.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports System.Net

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets statusid to 0 for each ticked row, sending one update per row. The id goes in as a
    ''' quoted literal with single quotes doubled so that an id containing ' stays inside the
    ''' literal. ExecuteDBList is then called, and the timer is set back from the auto-reload
    ''' checkbox, because ticking a row in the grid turns the timer off in
    ''' DataGridViewExecute_CellContentClick.
    ''' </summary>
    Private Sub ButtonExecuteClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecuteClear.Click
        Dim Main_loop1 As Integer
        Dim SqlStr As String
        For Main_loop1 = 0 To DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(Main_loop1).Cells("ColumnMainSelect").Value = True Then
                SqlStr = "update maindb set statusid = 0 where mainid = '" + Replace(Convert.ToString(DataGridViewExecute.Rows(Main_loop1).Cells("ColumnMainID").Value), "'", "''") + "';"
                PSQLConnectExecute(Logininfo, Logininfo.UserId, SqlStr)
            End If
        Next
        ExecuteDBList()
        CheckBoxAutoReload_Controle()
    End Sub

    ''' <summary>
    ''' Works the same way as Clear but sets hide = 1, and nothing in this file sets it back. With
    ''' no row ticked, no update runs, but ExecuteDBList and the timer resync still happen.
    ''' </summary>
    Private Sub ButtonExecuteHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecuteHide.Click
        Dim Main_loop1 As Integer
        Dim SqlStr As String
        For Main_loop1 = 0 To DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(Main_loop1).Cells("ColumnMainSelect").Value = True Then
                SqlStr = "update maindb set hide = 1 where mainid = '" + Replace(Convert.ToString(DataGridViewExecute.Rows(Main_loop1).Cells("ColumnMainID").Value), "'", "''") + "';"
                PSQLConnectExecute(Logininfo, Logininfo.UserId, SqlStr)
            End If
        Next
        ExecuteDBList()
        CheckBoxAutoReload_Controle()
    End Sub

    ''' <summary>
    ''' Only the first ticked row is used: its trimmed app name becomes the dialog's default file
    ''' name, and the loop exits. With no row ticked, no dialog opens. The export itself is started
    ''' by SaveFileDialogExport_FileOk, not by the result of ShowDialog.
    ''' </summary>
    Private Sub ButtonExecuteExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecuteExport.Click
        Dim Main_loop1 As Integer
        Dim FileName_temp As String
        FileName_temp = ""
        For Main_loop1 = 0 To DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(Main_loop1).Cells("ColumnMainSelect").Value = True Then
                FileName_temp = Trim(DataGridViewExecute.Rows(Main_loop1).Cells("ColumnMainAppName").Value)
                SaveFileDialogExport.FileName = FileName_temp
                SaveFileDialogExport.ShowDialog()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs only when the user accepts the save dialog. It walks the ticked rows again and exports
    ''' the first one whose id exists in maindb, then stops. A ticked row whose id is missing is
    ''' passed over in favour of the next ticked row.
    ''' </summary>
    Private Sub SaveFileDialogExport_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialogExport.FileOk
        Dim idforexport_temp As Integer
        Dim SqlStr As String
        Dim Export_Filename_temp As String

        Export_Filename_temp = SaveFileDialogExport.FileName
        Dim Main_loop As Integer

        For Main_loop = 0 To DataGridViewExecute.Rows.Count - 1
            If DataGridViewExecute.Rows(Main_loop).Cells("ColumnMainSelect").Value = True Then
                ' The trimmed cell value is converted implicitly to Integer. Str puts a leading
                ' space before a positive number (Str(40) gives " 40"), which is why Trim wraps it
                ' when the query is built.
                idforexport_temp = Trim(DataGridViewExecute.Rows(Main_loop).Cells("ColumnMainID").Value)
                SqlStr = "select * from maindb where mainid = '" + Trim(Str(idforexport_temp)) + "';"
                If PSQLExistRecord(Logininfo, Logininfo.UserId, SqlStr) = True Then
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, SqlStr)
                    PSQLResult.Read()
                    ' The id handed to Export_Roop is read back from the query result, not taken
                    ' from the grid cell.
                    idforexport_temp = Int(PSQLResult("mainid"))
                    Export_Roop(Export_Filename_temp, idforexport_temp)
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the maindb row with the given mainid, plus every row whose rootid is that id, to the
    ''' chosen file. Each maindb record is followed by the rows of that entry's own table. Ids in
    ''' the file are rebased so they are relative to the exported root.
    ''' </summary>
    Private Sub Export_Roop(ByVal Export_Filename_temp As String, ByVal idforexport_temp As Integer)
        Dim Appt_id As Integer
        Dim SqlStr As String
        Dim Apt_AppTableName As String
        Dim UI_checkstatus As String
        Dim UI_prvid As String
        Dim UI_uitext As String
        Dim UI_uinum As Integer
        Dim UI_kinds As String
        Dim UI_kindsid As Integer
        Dim UI_life As String
        Dim UI_mainid As String
        Dim UI_id As String
        Dim idlist As New List(Of String)
        Dim IDTemp As String
        Dim UI_md5 As String
        Dim UI_jpgdata_tx As String
        Dim UI_clickbmpdata_tx As String
        Dim UI_accessdate_tx As String
        Dim UI_createdate_tx As String
        Dim UI_statusid_in As Integer

        Dim apt_id_in As Integer
        Dim apt_rootid_in As Integer
        Dim apt_prvid_in As Integer
        Dim apt_mainappname_tx As String
        Dim apt_memo_tx As String
        Dim apt_machinename_tx As String
        Dim apt_username_tx_2 As String
        Dim UI_statusid_in_2 As Integer
        Dim apt_ftporlocal_tx As String
        Dim apt_mainapppath_tx As String
        Dim apt_waitexecute_in As Integer
        Dim apt_waitclick_in As Integer
        Dim apt_lifelimit_in As Integer
        Dim apt_roopnumber_in As Integer
        Dim apt_roopcount_in As Integer
        Dim apt_enableui_tx As String
        Dim apt_clickui_tx As String
        Dim apt_duplicateui_tx As String
        Dim apt_othersettings_tx As String
        Dim apt_accessdate_tx_2 As String
        Dim apt_createdate_tx_2 As String

        Dim idoffset_temp As Integer
        ' This offset maps the root id to 1. For example, exporting mainid 40 gives an offset of
        ' 39, so a child with mainid 42, rootid 40 and prvid 41 is written as 3, 1 and 2.
        idoffset_temp = idforexport_temp - 1

        ' All ids are collected into idlist before any per-id query runs, so the later queries
        ' never interleave with reading this result through the shared PSQLResult. If nothing
        ' matches, idlist stays empty and the file holds only the start and end markers.
        SqlStr = "select * from maindb where mainid = " + Trim(Str(idforexport_temp)) + " or rootid = " + Trim(Str(idforexport_temp)) + " order by mainid;"
        If PSQLExistRecord(Logininfo, Logininfo.UserId, SqlStr) = True Then
            PSQLConnectExecute(Logininfo, Logininfo.UserId, SqlStr)
            Do Until PSQLResult.Read = False
                idlist.Add(Trim(PSQLResult("mainid")))
            Loop
        End If

        ' Constructing a StreamWriter from a path creates the file or overwrites an existing one,
        ' and writes UTF-8.
        Dim sw As New System.IO.StreamWriter(Export_Filename_temp)
        sw.WriteLine("##STARTEXPORTEDDATA##")

        For Each IDTemp In idlist
            ' IDTemp is a string converted implicitly to Integer. Appt_id keeps the original,
            ' unshifted id, which the maindb query and the per-entry table name need.
            Appt_id = IDTemp
            SqlStr = "select * from maindb where mainid = " + Trim(Str(Appt_id)) + ";"
            If PSQLExistRecord(Logininfo, Logininfo.UserId, SqlStr) = True Then
                PSQLConnectExecute(Logininfo, Logininfo.UserId, SqlStr)
                PSQLResult.Read()
                ' Each value read here is written below in the same order. Every value gets one
                ' block: start marker, column name, value, end marker.
                apt_id_in = PSQLResult("mainid")
                apt_rootid_in = Int(PSQLResult("rootid"))
                apt_prvid_in = Int(PSQLResult("prvid"))
                apt_mainappname_tx = PSQLResult("mainappname")
                apt_memo_tx = PSQLResult("memo")
                apt_machinename_tx = PSQLResult("machinename")
                apt_username_tx_2 = PSQLResult("username")
                UI_statusid_in_2 = Int(PSQLResult("statusid"))
                apt_ftporlocal_tx = PSQLResult("ftporlocal")
                apt_mainapppath_tx = PSQLResult("mainapppath")
                apt_waitexecute_in = Int(PSQLResult("waitexecute"))
                apt_waitclick_in = Int(PSQLResult("waitclick"))
                apt_lifelimit_in = Int(PSQLResult("lifelimit"))
                apt_roopnumber_in = Int(PSQLResult("roopnumber"))
                apt_roopcount_in = Int(PSQLResult("roopcount"))
                apt_enableui_tx = PSQLResult("enableui")
                apt_clickui_tx = PSQLResult("clickui")
                apt_duplicateui_tx = PSQLResult("duplicateui")
                apt_othersettings_tx = PSQLResult("othersettings")
                apt_accessdate_tx_2 = PSQLResult("accessdate")
                apt_createdate_tx_2 = PSQLResult("createdate")


                ' mainid is always rebased. rootid and prvid are rebased only when rootid is
                ' positive, so a root row with rootid 0 keeps its rootid and prvid as stored.
                apt_id_in = apt_id_in - idoffset_temp
                If apt_rootid_in > 0 Then
                    apt_rootid_in = apt_rootid_in - idoffset_temp
                    apt_prvid_in = apt_prvid_in - idoffset_temp
                End If
                ' Each value sits on the line after its column name, so a value containing a line
                ' break spreads over several lines of the file.
                sw.WriteLine("##STARTMAINDBRECORD##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("mainid")
                sw.WriteLine(apt_id_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("rootid")
                sw.WriteLine(apt_rootid_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("prvid")
                sw.WriteLine(apt_prvid_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("mainappname")
                sw.WriteLine(apt_mainappname_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("memo")
                sw.WriteLine(apt_memo_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("machinename")
                sw.WriteLine(apt_machinename_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("username")
                sw.WriteLine(apt_username_tx_2)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("statusid")
                sw.WriteLine(UI_statusid_in_2)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("ftporlocal")
                sw.WriteLine(apt_ftporlocal_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("mainapppath")
                sw.WriteLine(apt_mainapppath_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("waitexecute")
                sw.WriteLine(apt_waitexecute_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("waitclick")
                sw.WriteLine(apt_waitclick_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("lifelimit")
                sw.WriteLine(apt_lifelimit_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("roopnumber")
                sw.WriteLine(apt_roopnumber_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("roopcount")
                sw.WriteLine(apt_roopcount_in)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("enableui")
                sw.WriteLine(apt_enableui_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("clickui")
                sw.WriteLine(apt_clickui_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("duplicateui")
                sw.WriteLine(apt_duplicateui_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("othersettings")
                sw.WriteLine(apt_othersettings_tx)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("accessdate")
                sw.WriteLine(apt_accessdate_tx_2)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##STARTMAINDBCOLUMN##")
                sw.WriteLine("createdate")
                sw.WriteLine(apt_createdate_tx_2)
                sw.WriteLine("##ENDMAINDBCOLUMN##")
                sw.WriteLine("##ENDMAINDBRECORD##")


                ' The per-entry table name is PRE_AppTableName followed by the original id, for
                ' example the prefix plus "42" for id 42. If that table has no rows, only the
                ' maindb record is written for this entry.
                Apt_AppTableName = PRE_AppTableName + Trim(Str(Appt_id))
                SqlStr = "select * from " + Apt_AppTableName + " order by id;"
                If PSQLExistRecord(Logininfo, Logininfo.UserId, SqlStr) = True Then
                    PSQLConnectExecute(Logininfo, Logininfo.UserId, SqlStr)
                    Do Until PSQLResult.Read = False
                        UI_id = PSQLResult("id")
                        UI_mainid = PSQLResult("mainid")
                        UI_life = PSQLResult("life")
                        UI_kindsid = Int(PSQLResult("kindsid"))
                        UI_kinds = PSQLResult("kinds")
                        UI_uinum = Int(PSQLResult("uinum"))
                        UI_uitext = PSQLResult("uitext")
                        UI_checkstatus = PSQLResult("checkstatus")
                        UI_prvid = PSQLResult("prvid")
                        UI_accessdate_tx = PSQLResult("accessdate")
                        UI_createdate_tx = PSQLResult("createdate")
                        UI_statusid_in = Int(PSQLResult("statusid"))
                        UI_md5 = PSQLResult("md5")
                        UI_jpgdata_tx = PSQLResult("jpgdata")
                        UI_clickbmpdata_tx = PSQLResult("clickbmpdata")

                        ' Only mainid is rebased in these rows; id and prvid keep their source
                        ' values. UI_mainid is a string, so "42" minus an offset of 39 is computed
                        ' numerically and stored back as "3".
                        UI_mainid = UI_mainid - idoffset_temp
                        ' User-table rows use USERDB markers, which keeps them apart from MAINDB
                        ' records. They follow the maindb record they belong to.
                        sw.WriteLine("##STARTUSERDBRECORD##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("id")
                        sw.WriteLine(UI_id)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("mainid")
                        sw.WriteLine(UI_mainid)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("life")
                        sw.WriteLine(UI_life)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("kindsid")
                        sw.WriteLine(UI_kindsid)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("kinds")
                        sw.WriteLine(UI_kinds)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("uinum")
                        sw.WriteLine(UI_uinum)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("uitext")
                        sw.WriteLine(UI_uitext)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("checkstatus")
                        sw.WriteLine(UI_checkstatus)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("prvid")
                        sw.WriteLine(UI_prvid)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")


                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("accessdate")
                        sw.WriteLine(UI_accessdate_tx)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("createdate")
                        sw.WriteLine(UI_createdate_tx)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("statusid")
                        sw.WriteLine(UI_statusid_in)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("md5")
                        sw.WriteLine(UI_md5)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("jpgdata")
                        sw.WriteLine(UI_jpgdata_tx)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##STARTUSERDBCOLUMN##")
                        sw.WriteLine("clickbmpdata")
                        sw.WriteLine(UI_clickbmpdata_tx)
                        sw.WriteLine("##ENDUSERDBCOLUMN##")
                        sw.WriteLine("##ENDUSERDBRECORD##")
                    Loop
                End If
            End If
        Next
        ' The end marker and Close are reached only after every id in idlist has been processed,
        ' and Close flushes the buffered text to disk.
        sw.WriteLine("##ENDEXPORTEDDATA##")
        sw.Close()
    End Sub

    Private Sub ButtonExecuteFileDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecuteFileDialog.Click

        ' The chosen path reaches TextBoxMainAppPath only through the FileOk handler below, so
        ' cancelling leaves the text box unchanged.
        OpenFileDialogExecuteFile.ShowDialog()


    End Sub

    Private Sub OpenFileDialogExecuteFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogExecuteFile.FileOk
        TextBoxMainAppPath.Text = OpenFileDialogExecuteFile.FileName
    End Sub

    Private Sub CheckBoxExecuteAutoReload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxExecuteAutoReload.CheckedChanged
        ' Checkbox changes are ignored while TabPageExecute_flag is False. Otherwise the timer
        ' follows the checkbox.
        If TabPageExecute_flag = False Then
            Exit Sub
        End If
        CheckBoxAutoReload_Controle()
    End Sub

    Private Sub CheckBoxExecuteDisplayChildren_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxExecuteDisplayChildren.CheckedChanged
        ' Uses the same guard as auto-reload. When the flag is True, toggling the checkbox calls
        ' ExecuteDBList.
        If TabPageExecute_flag = False Then
            Exit Sub
        End If
        ExecuteDBList()
    End Sub

    ''' <summary>
    ''' This is the one place that copies the auto-reload checkbox into TimerExecute.Enabled. Batch
    ''' actions call it to undo the pause set by a grid click.
    ''' </summary>
    Private Sub CheckBoxAutoReload_Controle()
        If CheckBoxExecuteAutoReload.Checked = True Then
            TimerExecute.Enabled = True
        Else
            TimerExecute.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to a user click that leaves BITMAP checked. Answering Yes clears the twelve
    ''' other duplicate checkboxes. Answering No unticks BITMAP again. Unchecking BITMAP asks
    ''' nothing and changes nothing else.
    ''' </summary>
    Private Sub CheckBoxDupBITMAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDupBITMAP.Click
        If CheckBoxDupBITMAP.Checked = True Then
            If MsgBox("If BITMAP Check is enabled, all other check boxes will be disabled.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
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
            Else
                CheckBoxDupBITMAP.Checked = False
            End If
        End If
    End Sub

    Private Sub DataGridViewExecute_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewExecute.CellContentClick
        ' Any click on cell content, including ticking a select checkbox, stops the timer. It
        ' stays off until a batch action or one of the checkbox handlers turns it on again.
        TimerExecute.Enabled = False
    End Sub

    ''' <summary>
    ''' Every cell in a row reads that row's ColumnMainStatus, so the whole row takes one colour.
    ''' Selection colours are set to match, so selected rows look the same as unselected ones.
    ''' </summary>
    Private Sub DataGridViewExecute_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewExecute.CellFormatting

        Dim r_tx As String
        ' A RowIndex of -1 is the header row, which has no status cell. Any status not listed
        ' below keeps the grid's default style.
        If (e.RowIndex <> -1) Then
            r_tx = DataGridViewExecute.Rows(e.RowIndex).Cells("ColumnMainStatus").Value.ToString()
            If r_tx = "New" Then
                e.CellStyle.BackColor = Color.White
                e.CellStyle.SelectionBackColor = Color.White
                e.CellStyle.ForeColor = Color.Black
                e.CellStyle.SelectionForeColor = Color.Black
            ElseIf r_tx = "Waiting" Then
                e.CellStyle.BackColor = Color.Yellow
                e.CellStyle.SelectionBackColor = Color.Yellow
                e.CellStyle.ForeColor = Color.Black
                e.CellStyle.SelectionForeColor = Color.Black
            ElseIf r_tx = "Running" Then
                e.CellStyle.BackColor = Color.Red
                e.CellStyle.SelectionBackColor = Color.Red
                e.CellStyle.ForeColor = Color.Black
                e.CellStyle.SelectionForeColor = Color.Black
            ElseIf r_tx = "Completed" Then
                e.CellStyle.BackColor = Color.White
                e.CellStyle.SelectionBackColor = Color.White
                e.CellStyle.ForeColor = Color.Black
                e.CellStyle.SelectionForeColor = Color.Black
            ElseIf r_tx = "Updated" Then
                e.CellStyle.BackColor = Color.White
                e.CellStyle.SelectionBackColor = Color.White
                e.CellStyle.ForeColor = Color.Blue
                e.CellStyle.SelectionForeColor = Color.Blue
            ElseIf r_tx = "Resetting" Then
                e.CellStyle.BackColor = Color.Gray
                e.CellStyle.SelectionBackColor = Color.Gray
                e.CellStyle.ForeColor = Color.Black
                e.CellStyle.SelectionForeColor = Color.Black
            ElseIf r_tx = "Error" Then
                e.CellStyle.BackColor = Color.White
                e.CellStyle.SelectionBackColor = Color.White
                e.CellStyle.ForeColor = Color.Red
                e.CellStyle.SelectionForeColor = Color.Red
            End If
        End If

    End Sub

    Private Sub FileUpload_ShowFolder()
        Try
            Dim ftpFolderStr As String
            Dim totalfilessize As Long
            lviFolder.Items.Clear()
            Dim strOuts() As String
            ' Lists the FTP root of FTPMachineName in detailed form.
            Dim file_uri As New Uri("ftp://" + FTPMachineName + "/")
            Dim reqFTP As FtpWebRequest
            reqFTP = CType(WebRequest.Create(file_uri), FtpWebRequest)
            ' Logs in with the same user id as the database calls. KeepAlive False closes the
            ' control connection once the listing is done, and UsePassive has the client open the
            ' data connection.
            reqFTP.Credentials = New NetworkCredential(Logininfo.UserId, Logininfo.UserLawPassword)
            reqFTP.Method = WebRequestMethods.Ftp.ListDirectoryDetails
            reqFTP.KeepAlive = False
            reqFTP.UsePassive = True
            Dim response As FtpWebResponse
            response = CType(reqFTP.GetResponse(), FtpWebResponse)
            Dim responseStream As New StreamReader(response.GetResponseStream())
            totalfilessize = 0
            Do Until responseStream.EndOfStream = True
                ftpFolderStr = responseStream.ReadLine()
                ' Only lines starting with "-" are taken, which marks regular files in a
                ' Unix-style detailed listing. Directory and link lines are skipped.
                If Trim(ftpFolderStr.Substring(0, 1)) = "-" Then
                    ' Fields are cut at fixed character positions: the name from position 57 to
                    ' the end, the size from 30 for 13 characters, and the date from 44 for 12. A
                    ' line shorter than those positions makes Substring throw, which ends the
                    ' listing through the Catch.
                    strOuts = {Trim(ftpFolderStr.Substring(57)), Trim(ftpFolderStr.Substring(30, 13)), Trim(ftpFolderStr.Substring(44, 12))}
                    Dim li1 As New ListViewItem(strOuts)
                    lviFolder.Items.Add(li1)
                    ' The size text is summed into totalfilessize. Int truncates the value to a
                    ' whole number first.
                    totalfilessize = totalfilessize + Int(Trim(ftpFolderStr.Substring(30, 13)))
                    ' Raw lines are appended to RichTextBox2 with no separator, because ReadLine
                    ' strips line endings.
                    RichTextBox2.Text = RichTextBox2.Text + ftpFolderStr
                End If
            Loop
            responseStream.Close()
            response.Close()
        Catch ex As Exception
            ' Any failure, from connecting to parsing, is logged under this method's name.
            ' lviFolder keeps whatever items were added before the failure.
            AddErrorLog("FileUpload_ShowFolder")
        End Try
    End Sub

    Private Sub TabPageMachineList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageMachineList.Enter
        ' Entering the machine-list tab pauses the Execute timer and does not restart it.
        ' MachineDBList is then called, followed by the FTP file listing.
        TimerExecute.Enabled = False
        MachineDBList()
        FileUpload_ShowFolder()

    End Sub


End Class
