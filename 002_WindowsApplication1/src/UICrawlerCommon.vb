Option Compare Text
Imports System.Drawing.Printing
Imports Npgsql
Imports Microsoft.Win32
Imports System.Management
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class UICrawlerCommon
    ''' <summary>
    ''' Returns the index of a kind name in UIkinds_str, matched case-insensitively under Option
    ''' Compare Text, so "btn" gives 1. Any name starting with TAG= gives 13 once the first entry
    ''' fails to match. A name matching nothing returns 0, the Integer default, which is also
    ''' TITLE's index.
    ''' </summary>
    Public Shared Function UIKinds_search(ByVal UIKinds_str_temp As String) As Integer
        Try
            Dim i As Integer
            For i = 0 To UIkinds_str.Length - 1
                If UIKinds_str_temp = UIkinds_str(i) Then
                    UIKinds_search = i
                    Exit Function
                Else
                    If Len(UIKinds_str_temp) >= 4 AndAlso UIKinds_str_temp.Substring(0, 4) = "TAG=" Then
                        UIkinds_search = 13
                        Exit Function
                    End If
                End If
            Next

        Catch ex As Exception
            AddErrorLog("UIKinds_search")
            UIKinds_search = 0
        End Try
    End Function

    ''' <summary>
    ''' These arrays are untyped, so they are Object and indexed late-bound. "TAG" appears at 13 and
    ''' at 25, and UIKinds_search returns the first, 13; UIkinds_output_str repeats entries 0 to 13.
    ''' </summary>
    Public Shared UIkinds_str
    Public Shared UIkinds_output_str
    Shared Sub New()

        UIkinds_str = New String() {"TITLE", "BTN", "LIST", "TAB", "MENU", "TREEVEW", "LSTVEW", "EDIT", "STATIC", "STATUSBAR", "TOOLBAR", "ACCCLK", "ACCTXT", "TAG", "TAGEDIT", "BMPL", "BMPR", "SLEEP", "ACTIVE", "KBD", "SCKEYS", "SCKEYC", "SCKEYA", "SCKEYW", "CLOSE", "TAG"}
        UIkinds_output_str = New String() {"TITLE", "BTN", "LIST", "TAB", "MENU", "TREEVEW", "LSTVEW", "EDIT", "STATIC", "STATUSBAR", "TOOLBAR", "ACCCLK", "ACCTXT", "TAG"}

    End Sub

    ''' <summary>
    ''' Starts the file and blocks until that process exits; True means only that it started and
    ''' ended. A file that cannot be started makes Process.Start throw, which is logged and gives
    ''' False.
    ''' </summary>
    Public Shared Function ExecuteProgram(ByVal FileName_temp As String) As Boolean
        Try
            Dim Process1 As New Process()
            Process1.StartInfo.FileName = FileName_temp
            Process1.Start()
            Process1.WaitForExit()
            ExecuteProgram = True

        Catch ex As Exception
            AddErrorLog("ExecuteProgram")
            ExecuteProgram = False
        End Try

    End Function
    ''' <summary>
    ''' Writes the command and then exit into a hidden command interpreter found through ComSpec,
    ''' then returns at once without waiting or reading output, so the result is always "True".
    ''' There is no Try here, so a failed start throws to the caller.
    ''' </summary>
    Public Shared Function Doscmd_execute(ByVal dos_command_str As String) As String
        Dim MyProcessInfo As New ProcessStartInfo()
        Dim Result1 As String = "True"
        Dim myprocess As Process

        MyProcessInfo.FileName = Environment.GetEnvironmentVariable("ComSpec")
        MyProcessInfo.RedirectStandardInput = True
        MyProcessInfo.RedirectStandardOutput = True
        MyProcessInfo.UseShellExecute = False
        MyProcessInfo.CreateNoWindow = True
        myprocess = Process.Start(MyProcessInfo)

        myprocess.StandardInput.WriteLine(dos_command_str)
        myprocess.StandardInput.WriteLine("exit")

        Doscmd_execute = Result1

    End Function


    ''' <summary>
    ''' Flattens the tree in depth-first pre-order, each node before its descendants: A with
    ''' children B and C, where B has child D, gives A, B, D, C.
    ''' </summary>
    Public Shared Function GetAllNodes(ByVal Nodes As System.Windows.Forms.TreeNodeCollection) As System.Collections.ArrayList
        Dim listReturn As New Collections.ArrayList()

        For Each n As System.Windows.Forms.TreeNode In Nodes
            listReturn.Add(n)
            If n.GetNodeCount(False) > 0 Then
                listReturn.AddRange(GetAllNodes(n.Nodes))
            End If
        Next
        Return listReturn

    End Function

    ''' <summary>
    ''' Appends a yyyyMMddHHmmss timestamp, ": " and the text as one UTF-8 line to ErrorLog.txt in
    ''' the current working directory. Every failure is swallowed, so the catch blocks that call
    ''' this cannot throw again.
    ''' </summary>
    Public Shared Sub AddErrorLog(ByVal Errorlog_text As String)
        Try
            Dim Errorlog_text_temp = Date.Now.ToString("yyyyMMddHHmmss") + ": " + Errorlog_text
            Dim myerrowORlog As StreamWriter = New StreamWriter(".\ErrorLog.txt", True, System.Text.Encoding.UTF8)
            myerrowORlog.WriteLine(Errorlog_text_temp)
            myerrowORlog.Close()
            myerrowORlog = Nothing

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Asks WMI for adapters that have a MAC address and, for each one with IPEnabled true, reads
    ''' its IPAddress and IPSubnet arrays.
    ''' </summary>
    Public Shared Sub EnumNetworkAdapters()
        Dim oMOS As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
        Dim oMOC As ManagementObjectCollection = oMOS.Get()
        Dim oMO As ManagementObject
        Dim asIPAddress() As String
        Dim asIPSubnet() As String
        Dim sValue As String

        For Each oMO In oMOC
            If CBool(oMO("IPEnabled")) Then

                asIPAddress = CType(oMO("IPAddress"), String())
                asIPSubnet = CType(oMO("IPSubnet"), String())
                For Each sValue In asIPAddress

                Next

                For Each sValue In asIPSubnet

                Next

            End If
        Next
    End Sub
    ''' <summary>
    ''' One connection and one reader are shared by every PSQL method. Each command that runs
    ''' replaces PSQLResult, so a caller must finish reading before the next call.
    ''' </summary>
    Public Shared PSQL As NpgsqlConnection
    Public Shared PSQLResult As NpgsqlDataReader
    ''' <summary>
    ''' Login and database of the last connection that reached Open; PSQL_Same compares against
    ''' these to let PSQLConnect reuse PSQL.
    ''' </summary>
    Private Shared LoginInfo_Current As LoginInfost
    Private Shared UserDB_Current As String
    ''' <summary>
    ''' True only when all four login fields and the database equal the stored ones and PSQL is
    ''' still open; AndAlso reaches PSQL only when everything else matches. An exception here is
    ''' logged and gives False, so PSQLConnect opens a fresh connection.
    ''' </summary>
    Public Shared Function PSQL_Same(ByVal LoginInfo_temp As LoginInfost, ByVal UserDB_temp As String) As Boolean
        Try
            'ローカル変数をFalseで初期化
            Dim PSQL_Test As Boolean = False

            'ログイン情報（サーバのアドレス、ポート番号、ユーザーID、パスワード）が既に実行されているかを判定。
            If LoginInfo_Current.ServerAddress = LoginInfo_temp.ServerAddress AndAlso _
                LoginInfo_Current.ServerPort = LoginInfo_temp.ServerPort AndAlso _
                LoginInfo_Current.UserId = LoginInfo_temp.UserId AndAlso _
                LoginInfo_Current.UserPassword = LoginInfo_temp.UserPassword AndAlso _
                UserDB_Current = UserDB_temp AndAlso _
                UICrawlerCommon.PSQL.State = ConnectionState.Open Then

                PSQL_Test = True

            End If

            PSQL_Same = PSQL_Test

        Catch ex As Exception
            AddErrorLog("PSQL_Same")
            PSQL_Same = False
        End Try
    End Function
    ''' <summary>
    ''' Reuses PSQL when PSQL_Same allows it; otherwise closes PSQL and opens a new connection from
    ''' a concatenated string such as server=h;port=5432;database=d;user id=u;password=p. The stored
    ''' login changes only after Open succeeds, and a failing Open throws and gives False.
    ''' </summary>
    Public Shared Function PSQLConnect(ByVal LoginInfo_temp As LoginInfost, ByVal UserDB_temp As String) As Boolean
        Try
            Dim PSQLConnect_info As String
            Dim PSQL_Test As Boolean = False

            If PSQL_Same(LoginInfo_temp, UserDB_temp) Then
                PSQL_Test = True
            Else

                'ログインされていない時、一度データベースの状態が開いている時閉じる。
                If UICrawlerCommon.PSQL IsNot Nothing Then UICrawlerCommon.PSQL.Close()

                '新たにログインされていない時、データベースを操作する。
                PSQLConnect_info = "server=" + LoginInfo_temp.ServerAddress + _
                     ";port=" + LoginInfo_temp.ServerPort + _
                     ";database=" + UserDB_temp + _
                     ";user id=" + LoginInfo_temp.UserId + _
                     ";password=" + LoginInfo_temp.UserPassword

                UICrawlerCommon.PSQL = New NpgsqlConnection(PSQLConnect_info)
                UICrawlerCommon.PSQL.Open()

                'データベースが開かれていることを、判定。
                If UICrawlerCommon.PSQL.State = ConnectionState.Open Then
                    PSQL_Test = True

                    'ログイン情報の確保。
                    LoginInfo_Current = LoginInfo_temp
                    UserDB_Current = UserDB_temp

                Else
                    PSQL_Test = False

                End If
            End If

            PSQLConnect = PSQL_Test

        Catch ex As Exception
            AddErrorLog("PSQLConnect")
            PSQLConnect = False

        End Try

    End Function

    ''' <summary>
    ''' Runs the command on PSQL as it stands, without connecting, so PSQLConnect must already have
    ''' succeeded. The earlier reader is closed first so that none stays open on the shared
    ''' connection. True means the command ran, even with no rows, and its rows wait in PSQLResult.
    ''' </summary>
    Public Shared Function PSQL_Execute(ByVal SQL_Command As String) As Boolean
        Try
            'Set the Postgres Command.
            Dim PSQLCmd As New NpgsqlCommand(SQL_Command, UICrawlerCommon.PSQL)

            'Execute the SQL Command
            If UICrawlerCommon.PSQLResult IsNot Nothing Then
                If Not UICrawlerCommon.PSQLResult.IsClosed Then
                    UICrawlerCommon.PSQLResult.Close()
                End If
            End If
            UICrawlerCommon.PSQLResult = PSQLCmd.ExecuteReader()

            PSQL_Execute = True

        Catch ex As Exception
            AddErrorLog("PSQL_Execute")
            PSQL_Execute = False

        End Try
    End Function

    Public Shared LoginInfo_PSQLROOT As LoginInfost
    Public Shared PostgreSQLPath_root As String

    ''' <summary>
    ''' Takes the Base Directory value of the postgresql-8.4 installation key, which Reg_Read looks
    ''' for in HKEY_CURRENT_USER and then HKEY_LOCAL_MACHINE, and uses its bin folder.
    ''' </summary>
    Public Shared Function PSQL_dos_execute(ByVal LoginInfo_temp As LoginInfost, ByVal dos_command_str2 As String) As Boolean
        Return PSQL_dos_execute(Reg_Read("SOFTWARE\PostgreSQL\Installations\postgresql-8.4", "Base Directory") + "\bin", LoginInfo_temp, dos_command_str2)
    End Function

    ''' <summary>
    ''' Runs one statement through the psql client in a hidden command interpreter and waits for
    ''' that interpreter to end; the result is True whatever psql reports.
    ''' </summary>
    Public Shared Function PSQL_dos_execute(ByVal PSQLpath_temp As String, ByVal LoginInfo_temp As LoginInfost, ByVal dos_command_str2 As String) As Boolean
        Dim MyProcessInfo As New ProcessStartInfo()
        Dim Result2 As Boolean = True
        Dim PSQLpath As String = PSQLpath_temp + "\"
        Dim dos_command_str As String
        Dim Process1 As Process

        MyProcessInfo.FileName = Environment.GetEnvironmentVariable("ComSpec")
        MyProcessInfo.RedirectStandardInput = True
        MyProcessInfo.RedirectStandardOutput = True
        MyProcessInfo.UseShellExecute = False
        MyProcessInfo.CreateNoWindow = True
        Process1 = Process.Start(MyProcessInfo)

        ' For path C:\pg\bin, host h, port 5432, user u and statement select 1, this gives
        ' "C:\pg\bin\psql" -h h -p 5432 -U u -c "select 1". The quotes keep spaces in the path or
        ' the statement inside one argument.
        dos_command_str = """" + PSQLpath + "psql" + """ -h " + LoginInfo_temp.ServerAddress + " -p " + LoginInfo_temp.ServerPort + " -U "
        dos_command_str += LoginInfo_temp.UserId
        dos_command_str += " -c """ + dos_command_str2 + """"

        Process1.StandardInput.WriteLine(dos_command_str)
        Process1.StandardInput.WriteLine("exit")
        Process1.StandardInput.WriteLine("exit")
        Process1.WaitForExit()

        PSQL_dos_execute = Result2

    End Function

    ''' <summary>
    ''' Connects, then runs the query even if connecting failed, leaving the reader in PSQLResult.
    ''' True means only that no exception occurred, whatever rows came back, so absence is reported
    ''' only by a query that fails when the table is missing.
    ''' </summary>
    Public Shared Function PSQLExistTable(ByVal LoginInfo_temp As LoginInfost, ByVal UserDB_temp As String, ByVal SQL_Command As String) As Boolean
        Try
            PSQLConnect(LoginInfo_temp, UserDB_temp)

            'Set the Postgres Command.
            Dim PSQLCmd As New NpgsqlCommand(SQL_Command, UICrawlerCommon.PSQL)

            'Execute the SQL Command
            If UICrawlerCommon.PSQLResult IsNot Nothing Then
                If Not UICrawlerCommon.PSQLResult.IsClosed Then
                    UICrawlerCommon.PSQLResult.Close()
                End If
            End If
            UICrawlerCommon.PSQLResult = PSQLCmd.ExecuteReader()

            PSQLExistTable = True

        Catch ex As Exception
            AddErrorLog("PSQLExistTable")
            PSQLExistTable = False

        End Try
    End Function

    ''' <summary>
    ''' Works like PSQLExistTable, but the result is the first Read: True when at least one row
    ''' exists. That Read has already moved PSQLResult onto the first row, so a caller's next Read
    ''' gives the second.
    ''' </summary>
    Public Shared Function PSQLExistRecord(ByVal LoginInfo_temp As LoginInfost, ByVal UserDB_temp As String, ByVal SQL_Command As String) As Boolean
        Try
            PSQLConnect(LoginInfo_temp, UserDB_temp)

            'Set the Postgres Command.
            Dim PSQLCmd As New NpgsqlCommand(SQL_Command, UICrawlerCommon.PSQL)

            'Execute the SQL Command
            If UICrawlerCommon.PSQLResult IsNot Nothing Then
                If Not UICrawlerCommon.PSQLResult.IsClosed Then
                    UICrawlerCommon.PSQLResult.Close()
                End If
            End If
            UICrawlerCommon.PSQLResult = PSQLCmd.ExecuteReader()

            PSQLExistRecord = UICrawlerCommon.PSQLResult.Read()

        Catch ex As Exception
            AddErrorLog("PSQLExistRecord")
            PSQLExistRecord = False

        End Try
    End Function

    ''' <summary>
    ''' Connects and runs a command, leaving any rows in PSQLResult; True means it ran without an
    ''' exception.
    ''' </summary>
    Public Shared Function PSQLConnectExecute(ByVal LoginInfo_temp As LoginInfost, ByVal UserDB_temp As String, ByVal SQL_Command As String) As Boolean
        Try
            PSQLConnect(LoginInfo_temp, UserDB_temp)

            'Set the Postgres Command.
            Dim PSQLCmd As New NpgsqlCommand(SQL_Command, UICrawlerCommon.PSQL)

            'Execute the SQL Command
            If UICrawlerCommon.PSQLResult IsNot Nothing Then
                If Not UICrawlerCommon.PSQLResult.IsClosed Then
                    UICrawlerCommon.PSQLResult.Close()
                End If
            End If
            UICrawlerCommon.PSQLResult = PSQLCmd.ExecuteReader()
            PSQLConnectExecute = True

        Catch ex As Exception
            AddErrorLog("PSQLConnectExecute")
            PSQLConnectExecute = False

        End Try
    End Function
    ''' <summary>
    ''' Writes a string value under HKEY_CURRENT_USER, creating missing subkeys. With no declared
    ''' type the result is Object: Boolean True on success, the String "False" on failure.
    ''' </summary>
    Public Shared Function Reg_Write(ByVal Reg_Key_temp As String, ByVal Reg_Name_temp As String, ByVal Reg_Value_temp As String)
        Try
            Dim Registry_Key As RegistryKey
            Registry_Key = Registry.CurrentUser.CreateSubKey(Reg_Key_temp)
            Registry_Key.SetValue(Reg_Name_temp, Reg_Value_temp)
            Registry_Key.Close()
            Reg_Write = True
        Catch ex As Exception
            AddErrorLog("Reg_Write")
            Reg_Write = "False"
        End Try

    End Function

    ''' <summary>
    ''' Looks in HKEY_LOCAL_MACHINE only when the key is absent from HKEY_CURRENT_USER, not when the
    ''' key exists without this value. Gives Nothing when neither hive has the key or the value is
    ''' missing, and the String "False" on an exception.
    ''' </summary>
    Public Shared Function Reg_Read(ByVal Reg_Key_temp As String, ByVal Reg_Name_temp As String)
        Try
            Dim Reg_str As String
            Dim Registry_Key As RegistryKey
            Registry_Key = Registry.CurrentUser.OpenSubKey(Reg_Key_temp, False)

            'Rootkey=HKEY_CURRENT_USER
            If Registry_Key Is Nothing Then

                'Rootkey=HKEY_LOCAL_MACHINE
                Registry_Key = Registry.LocalMachine.OpenSubKey(Reg_Key_temp, False)

            End If

            '検索されない時、null値を返す。
            If Registry_Key Is Nothing Then Return Nothing

            Reg_str = Registry_Key.GetValue(Reg_Name_temp)
            Registry_Key.Close()
            Reg_Read = Reg_str

        Catch ex As Exception
            AddErrorLog("Reg_Read")
            Reg_Read = "False"
        End Try

    End Function
    ''' <summary>
    ''' Deletes a value under HKEY_CURRENT_USER only. A missing key leaves Registry_Key as Nothing,
    ''' and a missing value makes DeleteValue throw; both give the String "False".
    ''' </summary>
    Public Shared Function Reg_Delete(ByVal Reg_Key_temp As String, ByVal Reg_Name_temp As String)
        Try
            Dim Registry_Key As RegistryKey
            Registry_Key = Registry.CurrentUser.OpenSubKey(Reg_Key_temp, True)
            Registry_Key.DeleteValue(Reg_Name_temp)
            Registry_Key.Close()
            Reg_Delete = True

        Catch ex As Exception
            AddErrorLog("Reg_Read")
            Reg_Delete = "False"
        End Try

    End Function
    ''' <summary>
    ''' Returns the full paths of the files directly in the folder, without searching subfolders;
    ''' gives Nothing when the folder is missing or unreadable.
    ''' </summary>
    Public Shared Function GetFiles_Directory(ByVal taskpath_temp As String) As String()
        Try
            Dim Result1 As String()
            Result1 = Directory.GetFiles(taskpath_temp, "*", SearchOption.TopDirectoryOnly)
            GetFiles_Directory = Result1

        Catch ex As Exception
            AddErrorLog("GetFiles_Directory")
            GetFiles_Directory = Nothing

        End Try
    End Function
    ''' <summary>
    ''' Reads the whole file and returns its Base64 text: 3 bytes become 4 characters, and an empty
    ''' file gives an empty string. Any failure returns the text "Error".
    ''' </summary>
    Public Shared Function base64_encord(ByVal inFileName As String) As String
        Try
            Dim mfs As New FileStream(inFileName, FileMode.Open, FileAccess.Read)
            Dim bytes(mfs.Length - 1) As Byte
            Dim suu As Long = mfs.Read(bytes, 0, mfs.Length)
            mfs.Close()
            Dim result1 As String = System.Convert.ToBase64String(bytes)

            base64_encord = result1

        Catch ex As Exception
            AddErrorLog("base64_encord")
            base64_encord = "Error"

        End Try

    End Function

    ''' <summary>
    ''' Decodes the text and writes the bytes, replacing any existing file through FileMode.Create.
    ''' Text that is not Base64 throws before the file is opened and gives False.
    ''' </summary>
    Public Shared Function base64_decord(ByVal s As String, ByVal outFileName As String) As Boolean
        Try
            Dim base64str As String = s
            Dim base64decoded() As Byte = System.Convert.FromBase64String(base64str)
            Dim mfs2 As New FileStream(outFileName, FileMode.Create, FileAccess.Write)
            mfs2.Write(base64decoded, 0, base64decoded.Length)
            mfs2.Close()

            base64_decord = True

        Catch ex As Exception
            AddErrorLog("base64_decord")
            base64_decord = False

        End Try
    End Function

    ''' <summary>
    ''' Returns the MD5 hash as 32 lowercase hex characters, two per byte (10 becomes "0a").
    ''' Encoding.ASCII turns non-ASCII characters into "?", so such strings can share a hash.
    ''' </summary>
    Public Shared Function EncryptMD5(ByVal s As String) As String
        Dim byteText As Byte() = Encoding.ASCII.GetBytes(s) '文字列をバイト配列に変換
        Dim csp As New MD5CryptoServiceProvider()
        Dim byteHash As Byte() = csp.ComputeHash(byteText) 'ハッシュ作成
        Dim sb As New StringBuilder()
        'Encordしたものに変換。
        For Each bytHv As Byte In byteHash
            sb.Append(bytHv.ToString("x2"))
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' DES-encrypts the UTF-8 text and returns Base64. Key and IV are both fitted from the same key
    ''' bytes by ResizeBytesArray, so DecryptString needs the identical key string. On failure False
    ''' is assigned to the String result, so the caller gets the text "False".
    ''' </summary>
    Public Shared Function EncryptString(ByVal str As String, ByVal key As String) As String
        Try
            'Strをバイト配列にする
            Dim strBytes As Byte() = Encoding.UTF8.GetBytes(str)

            'DESオブジェクトの作成
            Dim des As New DESCryptoServiceProvider()
            '共有キーを設定する
            Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(key)
            des.Key = ResizeBytesArray(keyBytes, des.Key.Length)
            'デフォルトのIV(初期化ベクトル)を設定する
            des.IV = ResizeBytesArray(keyBytes, des.IV.Length)

            '暗号化する
            Dim encBytes As Byte()
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(), CryptoStreamMode.Write)
            cs.Write(strBytes, 0, strBytes.Length)
            ' FlushFinalBlock writes the padded last block, so ms.ToArray must follow it to get
            ' the whole ciphertext.
            cs.FlushFinalBlock()

            encBytes = ms.ToArray()
            cs.Close()
            ms.Close()

            'Base64で文字列に変更して結果を返す
            EncryptString = Convert.ToBase64String(encBytes)

        Catch ex As Exception
            AddErrorLog("EncryptString")
            EncryptString = False

        End Try
    End Function

    ''' <summary>
    ''' Reverses EncryptString with the same key and IV fitting. Input that is not Base64 throws and
    ''' returns the text "False", as does a failed padding check, which a wrong key usually causes.
    ''' </summary>
    Public Shared Function DecryptString(ByVal str As String, ByVal key As String) As String
        Try
            'DESオブジェクトの作成
            Dim des As New DESCryptoServiceProvider()
            '共有キーを設定する
            Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(key)
            des.Key = ResizeBytesArray(keyBytes, des.Key.Length)
            'デフォルトのIV(初期化ベクトル)を設定する
            des.IV = ResizeBytesArray(keyBytes, des.IV.Length)

            '文字列をbyte型配列に戻す
            Dim strBytes As Byte() = Convert.FromBase64String(str)

            Dim decStrings As String
            Dim ms As New MemoryStream(strBytes)
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(), CryptoStreamMode.Read)
            Dim sr As New StreamReader(cs, Encoding.UTF8)
            decStrings = sr.ReadToEnd()

            sr.Close()
            cs.Close()
            ms.Close()

            DecryptString = decStrings

        Catch ex As Exception
            AddErrorLog("DecryptString")
            DecryptString = False

        End Try
    End Function


    ''' <summary>
    ''' Fits key bytes to newSize. A shorter array is copied and zero-padded; a longer one is folded
    ''' by XORing byte j into position j mod newSize. For example, 10 bytes fitted into 8 XOR bytes
    ''' 8 and 9 into positions 0 and 1 and keep bytes 2 to 7 as they are.
    ''' </summary>
    Private Shared Function ResizeBytesArray(ByVal bytes As Byte(), ByVal newSize As Integer) As Byte()
        Dim newBytes(newSize - 1) As Byte
        If bytes.Length <= newSize Then
            Dim i As Integer
            For i = 0 To bytes.Length - 1
                newBytes(i) = bytes(i)
            Next
        Else
            Dim pos As Integer = 0
            Dim j As Integer
            For j = 0 To bytes.Length - 1
                newBytes(pos) = newBytes(pos) Xor bytes(j)
                pos += 1
                If pos >= newBytes.Length Then
                    pos = 0
                End If
            Next
        End If

        ResizeBytesArray = newBytes


    End Function


    '---------------------------------------------------------------
    'フォームとコントロールのイメージを取得するためのAPI宣言
    Private Declare Function BitBlt Lib "gdi32.dll" Alias "BitBlt" ( _
        ByVal hdcDest As IntPtr, ByVal nXDest As Integer, _
        ByVal nYDest As Integer, ByVal nWidth As Integer, _
        ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
        ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
        ByVal dwRop As Integer) As Boolean

    Private Const SRCCOPY As Integer = &HCC0020
    'フォーム全体のイメージを取得するためのBitMap
    Public Shared memoryImage As Bitmap

    '印刷するFormのコントロール名
    Public Shared PrintingForm As Form


    ''' <summary>
    ''' Captures the form into the shared memoryImage, prints it as one page through
    ''' PrintDocument1_PrintPage, then disposes it. Print raises PrintPage during the call, so the
    ''' Dispose must stay after it.
    ''' </summary>
    Public Shared Sub PrintForm(ByVal frm As System.Windows.Forms.Form)

        '印刷するフォームとコントロールのスナップショットを取得
        memoryImage = CaptureControl(frm)

        '印刷処理
        Dim pd As New System.Drawing.Printing.PrintDocument()
        AddHandler pd.PrintPage, AddressOf PrintDocument1_PrintPage
        pd.Print()

        '不要になった時点でBitmapのリソース解放
        memoryImage.Dispose()

    End Sub


    'コントロールのイメージをBitmapで返す関数
    Public Shared Function CaptureControl(ByVal ctrl As System.Windows.Forms.Control) As Bitmap

        ' Copies the control's client area, as its device context currently shows it, into a new
        ' bitmap of that size. The bitmap is created with the control's Graphics to take its
        ' resolution, and the caller must dispose it.
        Dim g As Graphics
        g = ctrl.CreateGraphics
        'フォームのGraphicsオブジェクトを取得

        Dim pict As Bitmap = New Bitmap(ctrl.ClientRectangle.Width, _
            ctrl.ClientRectangle.Height, g)
        'フォーム上の描画先となるBitmapオブジェクト

        Dim mg As Graphics
        mg = Graphics.FromImage(pict)
        'ダミーのGraphicsオブジェクト

        '====== 関数によるイメージコピー ======
        Dim memHdc As IntPtr
        memHdc = g.GetHdc
        'フォームのデバイスコンテキストを取得
        Dim newMemHdc As IntPtr
        newMemHdc = mg.GetHdc
        'ダミーのデバイスコンテキストを取得

        'ビットブロック転送する（フォームから描画対象のBitmapへコピー）  
        BitBlt(newMemHdc, 0, 0, pict.Width, pict.Height, memHdc, 0, 0, SRCCOPY)

        '解放処理
        g.ReleaseHdc(memHdc)
        ' Each HDC taken with GetHdc is released before its Graphics is disposed.
        mg.ReleaseHdc(newMemHdc)
        mg.Dispose()
        g.Dispose()

        Return pict

    End Function
    ''' <summary>
    ''' Draws memoryImage at the page's top-left at its own size; HasMorePages stays False, so one
    ''' page prints. memoryImage must be set first, as PrintForm does.
    ''' </summary>
    Public Shared Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ' Draw the snapshot of the report.
        e.Graphics.DrawImage(memoryImage, 0, 0)

    End Sub
    ''' <summary>
    ''' Captures PrintingForm when the page prints and scales it into the margins; PrintingForm must
    ''' be set beforehand.
    ''' </summary>
    Public Shared Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim bmp As Bitmap = CaptureControl(PrintingForm)
        e.Graphics.DrawImage(bmp, e.MarginBounds)
        e.HasMorePages = False
        bmp.Dispose()

    End Sub

End Class
