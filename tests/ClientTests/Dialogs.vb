Imports System.IO
Imports System.Reflection

' File dialogs answered as a user does it in Mono's dialog: the file name typed, then Open or Save.
Module Dialogs

    ' The dialog opens on a folder with no pictures: Mono's dialog draws their thumbnails on a thread
    ' that can deadlock with the dialog's closing.
    Public Sub FileDialogOf(dialog As FileDialog, fileName As String, action As Action)
        dialog.InitialDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "uicrawler-tests-dialog")).FullName
        dialog.FileName = ""
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                If Not CType(Part(dialog, "form"), Form).Visible Then Return
                answer.Stop()
                CType(Part(dialog, "fileNameComboBox"), ComboBox).Text = fileName
                CType(Part(dialog, "openSaveButton"), Button).PerformClick()
            End Sub
        answer.Start()
        action()
        answer.Stop()
    End Sub

    Private Function Part(dialog As FileDialog, name As String) As Object
        Return GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
    End Function

End Module
