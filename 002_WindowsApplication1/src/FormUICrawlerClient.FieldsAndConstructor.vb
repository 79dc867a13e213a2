' Holds the form's shared state: UI element kind tags, status names, mode flags, view IDs and
' hashtables of app keys. The constructor builds the designer controls, and Dispose releases the
' designer's components before the base form.
Imports System.OperatingSystem
Imports System.Security.Cryptography
Imports System.Windows.Forms

Partial Public Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' New String(22) allocates 23 slots, indexed 0 through 22, and the initializer fills every one
    ''' of them.
    ''' </summary>
    Public UIkinds_str = New String(22) {"TITLE", "BTN", "LIST", "TAB", "MENU", "TREEVEW", "LSTVEW", "EDIT", "STATIC", "STATUSBAR", "TOOLBAR", "ACCCLK", "ACCTXT", "BMPL", "BMPR", "SLEEP", "ACTIVE", "KBD", "SCKEYS", "SCKEYC", "SCKEYA", "SCKEYW", "CLOSE"}
    Public Freemode As Boolean = False
    Public public_key As String = "dalrivik"
    Public FirstDelete_Flag As Boolean = True
    Public Reloading As Boolean = False

    Public SingleViewMainID As String = "0"
    Public CombinationViewMainID As String = "0" '實際資料庫的Main ID
    Public FTPMachineName As String = ""
    Public PRE_AppTableName As String = "u"
    Public AllMainAppKey As Hashtable = New Hashtable()
    Public CombinationViewMainAppKey As Hashtable = New Hashtable()
    Public realtime_count As Integer = 0
    Public TabPageExecute_flag As Boolean = False
    Public TabPageSingleView_flag As Boolean = False
    ''' <summary>
    ''' Indices 7 and 8 hold empty strings, so "Error" sits at index 9.
    ''' </summary>
    Public temp_statusname() As String = {"New", "Waiting", "Running", "Completed", "Updated", "Resetting", "StepLimit", "", "", "Error"}
    Private customerArray As ArrayList = New ArrayList()
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this gives 9 rows and 1 column.
    ''' </summary>
    Public WriteData_temp(8, 0) As String
#Region "Filed members"
    
#End Region

    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try

    End Sub
End Class
