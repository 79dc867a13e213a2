''' <summary>
''' Value type grouping a server address, its port, a user id and two password strings, all held as
''' plain public strings.
''' </summary>
Public Structure LoginInfost
    Public ServerAddress As String
    Public ServerPort As String
    Public UserId As String
    Public UserLawPassword As String
    Public UserPassword As String
End Structure
