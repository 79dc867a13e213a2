Imports Npgsql

' Shared by both test projects: the data store as postgres, and message boxes answered.
Module Common

    Public Const PostgresPassword As String = "postgres"

    Public Function Execute(database As String, sql As String, ParamArray values() As Object) As Object
        NpgsqlConnection.ClearAllPools()
        Using conn As New NpgsqlConnection("server=localhost;port=5432;user id=postgres;password=" & PostgresPassword & ";database=" & database)
            conn.Open()
            Using cmd As New NpgsqlCommand(sql, conn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Runs the action, answers the message box it shows with the given button (OK by default)
    ' and returns the box's caption and text.
    Public Function MessageBoxOf(action As Action, Optional answer As DialogResult = DialogResult.OK) As String
        Dim shown As String = Nothing
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    shown = box.Text & ": " & If(field Is Nothing, "", CStr(field.GetValue(box)))
                    box.DialogResult = answer
                    closer.Stop()
                Next
            End Sub
        closer.Start()
        action()
        closer.Stop()
        Return shown
    End Function

End Module
