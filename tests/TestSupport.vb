Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Threading

''' <summary>
''' What the tests share: pumping the UI while the program works, and answering the message boxes
''' that it shows, keeping what each one said.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable

    Private ReadOnly FTimer As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly FAnswers As New Dictionary(Of String, String)
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>Presses "Yes", else "OK", unless Answer names another button for a caption.</summary>
    Public Sub New()
        AddHandler FTimer.Tick, AddressOf Answer
        FTimer.Start()
    End Sub

    Public Sub Reply(caption As String, button As String)
        FAnswers(caption) = button
    End Sub

    Public Function Said(part As String) As Boolean
        Return Seen.Exists(Function(s) s.Contains(part))
    End Function

    ''' <summary>The captions of the boxes seen, in order.</summary>
    Public Function Captions() As String()
        Return Seen.Select(Function(s) s.Split({" | "}, StringSplitOptions.None)(0)).ToArray()
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not box.GetType().Name.Contains("MessageBox") Then Continue For
            Dim text As String = box.Text
            For Each field In box.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                If field.FieldType Is GetType(String) Then text &= " | " & CStr(field.GetValue(box))
            Next
            Seen.Add(text)
            Dim wanted As String = If(FAnswers.ContainsKey(box.Text), FAnswers(box.Text), "Yes")
            Dim buttons = box.Controls.OfType(Of Button)().ToList()
            Dim press = If(buttons.Find(Function(b) b.Text.Replace("&", "") = wanted), buttons.Find(Function(b) b.Text.Replace("&", "") = "OK"))
            If press Is Nothing Then press = buttons.First()
            press.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FTimer.Dispose()
    End Sub

    ''' <summary>Pumps the UI until the condition holds or the time runs out.</summary>
    Public Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Date.Now < until
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary>A private field or WithEvents member of the form, by name.</summary>
    Public Shared Function Member(Of T)(owner As Object, name As String) As T
        Dim type As Type = owner.GetType()
        While type IsNot Nothing
            Dim prop = type.GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If prop IsNot Nothing Then Return CType(prop.GetValue(owner), T)
            Dim field = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If field IsNot Nothing Then Return CType(field.GetValue(owner), T)
            type = type.BaseType
        End While
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function
End Class

''' <summary>The updater window as a test opens it: it can press keys as a user does.</summary>
Public Class UpdaterWindow
    Inherits FtpUploadDownload

    Public Sub Press(keys As Keys)
        OnKeyDown(New KeyEventArgs(keys))
    End Sub

    Public Function Control(Of T)(name As String) As T
        Return MessageBoxes.Member(Of T)(Me, name)
    End Function

    ''' <summary>
    ''' Opens the window as a calling program would, from a SmartPOS 2025.1 Build 0002 command string in
    ''' which each "Key=Value" given replaces its default (the System* keys follow the Program* ones unless
    ''' given), and waits until it has connected and checked the servers.
    ''' </summary>
    Public Shared Function Opened(ParamArray settings As String()) As UpdaterWindow
        Dim keys As New Dictionary(Of String, String) From {
            {"ProgramName", "SmartPOS"}, {"ProgramVersion", "2025.1"}, {"ProgramBuild", "0002"}, {"ProgramHotfix", "0000"},
            {"ProgramPath", "\nowhere\SmartPOS.exe"}, {"IsAllowedPerformUpgrade", "Y"}, {"IsAllowedPerformUpdate", "Y"}, {"IsAllowedPerformHotfix", "Y"}}
        For Each setting In settings
            keys(setting.Split("="c)(0)) = setting.Substring(setting.IndexOf("="c) + 1)
        Next
        For Each part In {"Version", "Build", "Hotfix"}
            If Not keys.ContainsKey("SystemCurrent" & part) Then keys("SystemCurrent" & part) = keys("Program" & part)
        Next
        SmartClientEmbeddedDB.Instance.ExternalProgramInputParam = String.Join(";", keys.Select(Function(k) k.Key & "=" & k.Value))
        Dim window As New UpdaterWindow()
        window.Show()
        Dim status = window.Control(Of ToolStripStatusLabel)("lblConnectionStatus")
        If Not MessageBoxes.WaitFor(Function() status.Text.StartsWith("Connected") OrElse status.Text.StartsWith("Server")) Then
            window.Dispose()
            Throw New TimeoutException("The window did not finish connecting.")
        End If
        Return window
    End Function

    ''' <summary>The lines of "1. Product Information": what the check found.</summary>
    Public Function Found() As String()
        Return Control(Of Control)("lblCheckAvailableUpdate").Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Public Function Table(name As String) As DataTable
        Return Control(Of DataSet)("dsFtpDirectory").Tables(name)
    End Function
End Class

''' <summary>A fresh settings object, so a test sees what one command string alone sets.</summary>
Public Class FreshSettings
    Inherits SmartClientEmbeddedDB
End Class

''' <summary>
''' An FTP server the updater names, for one test: Debian's pyftpdlib serving a folder, started by its own
''' command line and stopped by its PID. Log holds what the server logged, a line per session event and
''' per transfer ("RETR /path completed=1 bytes=19066 ...").
''' </summary>
Public Class FtpServer
    Implements IDisposable

    Private ReadOnly FProcess As Process
    Private ReadOnly FLog As New Text.StringBuilder()

    Public Sub New(ip As String, port As Integer, folder As String, user As String, password As String)
        Directory.CreateDirectory(folder)
        FProcess = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m pyftpdlib -i {ip} -p {port} -d ""{folder}"" -u {user} -P ""{password}""") With {
            .UseShellExecute = False, .RedirectStandardError = True})
        AddHandler FProcess.ErrorDataReceived, Sub(sender, e)
                                                   SyncLock FLog
                                                       FLog.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        FProcess.BeginErrorReadLine()
        If Not MessageBoxes.WaitFor(Function() FProcess.HasExited OrElse Log.Contains(">>> starting FTP server"), 10) OrElse FProcess.HasExited Then
            Dispose()
            Throw New InvalidOperationException($"The FTP server on {ip}:{port} did not start: {Log}")
        End If
    End Sub

    Public ReadOnly Property Log As String
        Get
            SyncLock FLog
                Return FLog.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not FProcess.HasExited Then FProcess.Kill()
        FProcess.WaitForExit(5000)
    End Sub
End Class

''' <summary>
''' One test's files in a temp folder: the primary's and the secondary's trees, a program folder, and the
''' servers started over them. Dispose stops the servers and deletes the folder, also when the test fails.
''' </summary>
Public Class Sample
    Implements IDisposable

    ''' <summary>A small program that ends at once without a word: what the restarted target runs.</summary>
    Public Shared ReadOnly Exe As Byte() = File.ReadAllBytes("/usr/lib/mono/4.5/mono-shlib-cop.exe")
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "ftpsamples-" & Guid.NewGuid().ToString("N").Substring(0, 8))
    Public ReadOnly Primary As String = Path.Combine(Root, "primary")
    Public ReadOnly Secondary As String = Path.Combine(Root, "secondary")
    Public ReadOnly Program As String = Path.Combine(Root, "program")
    Private ReadOnly FServers As New List(Of FtpServer)

    Public Function StartPrimary() As FtpServer
        FServers.Add(New FtpServer("127.0.0.2", 21, Primary, "ftpclient01", "<FTP_PASSWORD>"))
        Return FServers.Last()
    End Function

    Public Function StartSecondary() As FtpServer
        FServers.Add(New FtpServer("127.0.0.3", 23688, Secondary, "ftpclient02", "<SECONDARY_FTP_PASSWORD>"))
        Return FServers.Last()
    End Function

    ''' <summary>Makes each folder ("a/b/c") below tree.</summary>
    Public Shared Sub Folders(tree As String, ParamArray folders As String())
        For Each folder In folders
            Directory.CreateDirectory(Path.Combine(tree, folder))
        Next
    End Sub

    ''' <summary>Writes files ("a/b.txt") below folder: "name=text" holds the text, a bare name holds Exe.</summary>
    Public Shared Sub Files(folder As String, ParamArray files As String())
        For Each spec In files
            Dim target = Path.Combine(folder, spec.Split("="c)(0))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            If spec.Contains("=") Then File.WriteAllText(target, spec.Substring(spec.IndexOf("="c) + 1)) Else File.WriteAllBytes(target, Exe)
        Next
    End Sub

    ''' <summary>Puts "&lt;folder's last name&gt;.zip", holding files as Files writes them, into the primary's folder.</summary>
    Public Function Zip(folder As String, ParamArray files As String()) As String
        Dim content = Path.Combine(Root, "zip", Guid.NewGuid().ToString("N"))
        Sample.Files(content, files)
        Dim target = Path.Combine(Primary, folder, Path.GetFileName(folder) & ".zip")
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        ZipFile.CreateFromDirectory(content, target)
        Return target
    End Function

    ''' <summary>A program folder's file as a calling program names it, with backslashes.</summary>
    Public Function ProgramPath(name As String) As String
        Return Path.Combine(Program, name).Replace("/"c, "\"c)
    End Function

    ''' <summary>Name and text of each entry of a zip file.</summary>
    Public Function Entries(zipPath As String) As Dictionary(Of String, String)
        Dim folder = Path.Combine(Root, "unzipped", Guid.NewGuid().ToString("N"))
        ZipFile.ExtractToDirectory(zipPath, folder)
        Return Directory.GetFiles(folder, "*", SearchOption.AllDirectories).ToDictionary(
            Function(f) f.Substring(folder.Length + 1), Function(f) File.ReadAllText(f))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each server In FServers
            server.Dispose()
        Next
        If Directory.Exists(Root) Then Directory.Delete(Root, True)
    End Sub
End Class
