' Stand-in for the Windows Script Host's WScript.Shell COM object, which this machine lacks:
' CreateObject("WScript.Shell") finds this class by its ProgId. CreateShortcut(path).Save() writes a
' plain shortcut file at that path that names its target.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function CreateShortcut(ByVal pathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = pathLink}
    End Function
End Class

Public Class WshShortcut
    Public FullName, TargetPath, Description, IconLocation, WorkingDirectory As String

    Public Sub Save()
        Dim file = Path.GetFullPath(FullName.Replace("\"c, Path.DirectorySeparatorChar))
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllLines(file, {"[Desktop Entry]", "Type=Link", "Name=" & Description, "URL=" & TargetPath,
                                     "Icon=" & IconLocation, "Path=" & WorkingDirectory})
    End Sub
End Class
