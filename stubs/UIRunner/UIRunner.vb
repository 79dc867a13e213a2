' UIRunner stand-in.
' The real UIRunner drives Windows applications. These machines have no Windows, so this
' small program plays an "application" described in a plain text file instead.
'
' Usage (as UICrawlerAgent starts it, in its working folder):
'   UIRunner.exe steps.uir uiresult.txt temp.bmp temp.jpg
'
' The application file (its path is the line after ##STARTHEADER## in steps.uir):
'   one line per window title or control, four fields separated by |  (no | inside a field)
'     KIND|ENABLED|TEXT|OPENS
'   KIND     a kind name from UICrawlerCommon.UIkinds_str: TITLE, BTN, LIST, TAB, MENU, EDIT, STATIC, ...
'   ENABLED  1 or 0
'   TEXT     its text, on one line
'   OPENS    optional: the title of the window that a click on it opens
'   A TITLE line starts a window (its TEXT is the window's title); the lines after it, up to
'   the next TITLE line, are that window's controls. The application starts at the first window.
'   Blank lines and lines starting with # are skipped. Example: example_app.txt
'
' steps.uir: ##STARTHEADER## / app path / ... / ##ENDHEADER##, then zero or more blocks
'   ##STARTBLOCK## / text / kind / uinum / checkstatus / window title / id / ##ENDBLOCK##
'   Each block clicks the control of the current window with that kind, text and uinum
'   (only these three are used). An enabled control with OPENS moves to that window;
'   any other click leaves the window as it is.
'   An EDIT block types its text into the window's EDIT with that uinum (its text is not
'   matched): the window shown after it is a copy that holds the typed text in that EDIT.
'   A block of the kinds that only wait, press keys or close (SLEEP, ACTIVE, KBD, SCKEYS,
'   SCKEYC, SCKEYA, SCKEYW, BMPL, BMPR, CLOSE) leaves the window as it is.
'   uinum numbers a window's lines (title first) as the Agent does when it stores them:
'   1 + the highest uinum among the earlier lines that are EDIT or have the same kind and
'   text, or 1 if there is none.
'
' Output, for the window reached: a picture of it (bmp and jpg), then the result file with,
' for its title and each control: ##STARTRESULT## / KIND / ENABLED / TEXT / ##ENDRESULT##
' A missing app file, window or control gives the single result TITLE / 1 / Error.

Imports System.IO
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging

Module Runner

    ' Every line of the application file: {kind, enabled, text, opens}
    Dim AppLines As New List(Of String())

    Sub Main(ByVal args() As String)

        Dim steps() As String = File.ReadAllLines(args(0))
        Dim window As List(Of String())
        Dim i As Integer

        If File.Exists(steps(1)) Then
            LoadApp(steps(1))
        End If
        window = GetWindow(Nothing)

        i = Array.IndexOf(steps, "##ENDHEADER##") + 1
        Do While i + 7 < steps.Length AndAlso steps(i) = "##STARTBLOCK##"
            window = Click(window, steps(i + 2), steps(i + 1), steps(i + 3))
            i = i + 8
        Loop

        DrawWindow(window, args(2), args(3))
        WriteResult(window, args(1))

    End Sub

    Sub LoadApp(ByVal path As String)

        Dim fields() As String

        For Each line As String In File.ReadAllLines(path)
            If line.Trim() <> "" And Not line.StartsWith("#") Then
                fields = (line & "|||").Split("|"c)
                AppLines.Add(New String() {fields(0).Trim(), If(fields(1).Trim() = "0", "0", "1"), fields(2).Trim(), fields(3).Trim()})
            End If
        Next

    End Sub

    ' The window with this title (Nothing: the first window): its TITLE line and its controls
    Function GetWindow(ByVal title As String) As List(Of String())

        Dim window As List(Of String()) = Nothing

        For Each line As String() In AppLines
            If line(0) = "TITLE" Then
                If window IsNot Nothing Then Exit For
                If title Is Nothing OrElse line(2) = title Then window = New List(Of String())
            End If
            If window IsNot Nothing Then window.Add(line)
        Next

        If window Is Nothing Then Return ErrorWindow()
        Return window

    End Function

    Function ErrorWindow() As List(Of String())
        Return New List(Of String()) From {New String() {"TITLE", "1", "Error", ""}}
    End Function

    ' uinum of each line of a window, as the Agent's "uinum Update" SQL gives it
    Function UINumbers(ByVal window As List(Of String())) As Integer()

        Dim nums(window.Count - 1) As Integer

        For n = 0 To window.Count - 1
            nums(n) = 1
            For j = 0 To n - 1
                If window(j)(0) = "EDIT" Or (window(j)(0) = window(n)(0) And window(j)(2) = window(n)(2)) Then
                    nums(n) = Math.Max(nums(n), nums(j) + 1)
                End If
            Next
        Next

        Return nums

    End Function

    ' The kinds of block that leave the window as it is
    ReadOnly KeepKinds() As String = {"SLEEP", "ACTIVE", "KBD", "SCKEYS", "SCKEYC", "SCKEYA", "SCKEYW", "BMPL", "BMPR", "CLOSE"}

    ' Click the control with this kind, text and uinum; returns the window shown after the click
    Function Click(ByVal window As List(Of String()), ByVal kind As String, ByVal text As String, ByVal uinum As String) As List(Of String())

        Dim nums() As Integer = UINumbers(window)
        Dim typed() As String

        If Array.IndexOf(KeepKinds, Trim(kind)) >= 0 Then Return window

        For n = 1 To window.Count - 1
            If Trim(kind) = "EDIT" And window(n)(0) = "EDIT" And nums(n) = Val(uinum) Then
                typed = CType(window(n).Clone(), String())
                typed(2) = text
                window = New List(Of String())(window)
                window(n) = typed
                Return window
            End If
            If window(n)(0) = Trim(kind) And window(n)(2) = text And nums(n) = Val(uinum) Then
                If window(n)(1) = "1" And window(n)(3) <> "" Then Return GetWindow(window(n)(3))
                Return window
            End If
        Next

        Return ErrorWindow()

    End Function

    ' A picture of the window: a title bar, then one box per control (grey text if disabled)
    Sub DrawWindow(ByVal window As List(Of String()), ByVal bmpPath As String, ByVal jpgPath As String)

        Dim bmp As New Bitmap(400, 20 + 30 * window.Count)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim font As New Font(FontFamily.GenericSansSerif, 10)
        Dim box As Rectangle

        g.Clear(Color.Gainsboro)
        g.FillRectangle(Brushes.Navy, 0, 0, 400, 28)
        g.DrawString(window(0)(2), font, Brushes.White, 6, 6)

        For n = 1 To window.Count - 1
            box = New Rectangle(10, 10 + 30 * n, 379, 24)
            g.FillRectangle(If(window(n)(0) = "BTN", Brushes.Silver, Brushes.White), box)
            g.DrawRectangle(Pens.Gray, box)
            g.DrawString(window(n)(0) & ": " & window(n)(2), font, If(window(n)(1) = "1", Brushes.Black, Brushes.Gray), box.X + 4, box.Y + 4)
        Next

        g.Dispose()
        bmp.Save(bmpPath, ImageFormat.Bmp)
        bmp.Save(jpgPath, ImageFormat.Jpeg)
        bmp.Dispose()

    End Sub

    ' The Agent reads the result file as soon as it exists: write it whole, then rename it
    Sub WriteResult(ByVal window As List(Of String()), ByVal resultPath As String)

        Dim writer As New StreamWriter(resultPath & ".tmp")

        For Each line As String() In window
            writer.WriteLine("##STARTRESULT##")
            writer.WriteLine(line(0))
            writer.WriteLine(line(1))
            writer.WriteLine(line(2))
            writer.WriteLine("##ENDRESULT##")
        Next
        writer.Close()

        File.Delete(resultPath)
        File.Move(resultPath & ".tmp", resultPath)

    End Sub

End Module
