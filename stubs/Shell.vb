' Stand-in for Microsoft.VisualBasic's Interaction.Shell, which under Mono throws
' FileNotFoundException for any path. Unqualified Shell calls of the program find this one first;
' it starts the program (and the arguments after it) with Process.Start.
Module ShellStandIn
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim parts = PathName.Split(New Char() {" "c}, 2)
        Dim started = Process.Start(parts(0), If(parts.Length > 1, parts(1), ""))
        If Wait Then started.WaitForExit(Timeout)
        Return started.Id
    End Function
End Module
