Imports System.Globalization
Imports System.IO
Imports System.Threading

''' <summary>
''' Applying an update, a hotfix or an upgrade: the toolbar buttons download from the primary
''' server started by each test over its own tree, extract, back up and copy into a program folder of
''' its own, named with backslashes as a Windows caller names it.
''' </summary>
Public Class ApplyTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new ApplyTests for each test case, so each test gets its own Sample, with its
    ''' own program folder and primary tree, and Dispose runs once that test ends.
    ''' </summary>
    Private ReadOnly Sample As New Sample()
    ''' <summary>
    ''' Set only by SmartPOS(); tests that start the server themselves leave it Nothing, and
    ''' APartlyDownloadedFileIsResumed reads Primary.Log because it opens the window through
    ''' SmartPOS().
    ''' </summary>
    Private Primary As FtpServer

    Public Sub Dispose() Implements IDisposable.Dispose
        Sample.Dispose()
    End Sub

    ''' <summary>SmartPOS 2025.1 Build 0002 and, on the primary, its update, hotfix and upgrade zips.</summary>
    Private Function SmartPOS() As UpdaterWindow
        ' The program folder starts at 2025.1 Build 0002 and holds a Config.ini that no zip
        ' contains, so the later "kept" check shows that files the job does not replace stay as
        ' they were.
        Sample.Files(Sample.Program, "SmartPOS.exe", "SmartPOS.ver=SmartPOS 2025.1 Build 0002", "Config.ini=kept")
        For Each folder In {"SmartPOS/SmartPOS-2025.1/Build 0003", "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001",
                            "VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 0001"}
            ' Each zip's .ver names its own folder, and its extra file is named after the folder's
            ' first segment: "VersionHotfix/SmartPOS/..." gives VersionHotfix.txt and the plain
            ' update gives SmartPOS.txt, so the test can tell which zip was applied.
            Sample.Zip(folder, "SmartPOS.exe", $"SmartPOS.ver=SmartPOS {folder}", $"{folder.Split("/"c)(0)}.txt=new")
        Next
        Primary = Sample.StartPrimary()
        Return UpdaterWindow.Opened($"ProgramPath={Sample.ProgramPath("SmartPOS.exe")}")
    End Function

    <Theory>
    <InlineData("btnUpdate", "Update", "2025.1 Build 0003", "SmartPOS/SmartPOS-2025.1/Build 0003", "SmartPOS-2025.1", "Build 0003", "")>
    <InlineData("btnHotFix", "Hotfix", "2025.1 Build 0002 Hotfix 0001", "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001", "SmartPOS-2025.1", "Build 0002", "Hotfix 0001")>
    <InlineData("btnUpgrade", "Upgrade", "2026.1 Build 0001", "VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 0001", "SmartPOS-2026.1", "Build 0001", "")>
    Public Sub EachToolbarJobAppliesItsFilesAndBacksUpTheOldOnes(button As String, kind As String, folder As String, remote As String,
                                                                versionPath As String, buildPath As String, hotfixPath As String)
        Using boxes As New MessageBoxes(), window = SmartPOS()
            ' The prepared answer is No to the box captioned "Update Completed", the last caption
            ' the test expects below.
            boxes.Reply("Update Completed", "No")
            window.Control(Of ToolStripButton)(button).PerformClick()

            ' The assertions follow the click directly, so the test relies on PerformClick
            ' returning only once the job and its message boxes are done.
            Assert.Equal({$"Check {kind}", "Update Completed"}, boxes.Captions())
            ' For the hotfix row, "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001"
            ' gives "VersionHotfix.txt", the file only that zip carries.
            Dim newFile = remote.Split("/"c)(0) & ".txt"
            Assert.Equal($"SmartPOS {remote}", File.ReadAllText(Path.Combine(Sample.Program, "SmartPOS.ver")))
            Assert.Equal("new", File.ReadAllText(Path.Combine(Sample.Program, newFile)))
            Assert.Equal("kept", File.ReadAllText(Path.Combine(Sample.Program, "Config.ini")))
            ' Downloads land under the program folder in "Online Updates", then the kind, then the
            ' version text, e.g. "Online Updates/Hotfix/2025.1 Build 0002 Hotfix 0001".
            Dim online = Path.Combine(Sample.Program, "Online Updates", kind)
            Assert.True(File.Exists(Path.Combine(online, folder, newFile)))
            ' The extracted files stay in the download folder, but the zip itself, e.g. "Hotfix
            ' 0001.zip", must be gone.
            Assert.False(File.Exists(Path.Combine(online, folder, Path.GetFileName(remote) & ".zip")))
            ' For the upgrade row, "SmartPOS-2026.1" split at "-" gives "2026.1", so the pattern
            ' is "Backup before upgrade to 2026.1 Build 0001_*.zip". Single also checks that there
            ' is exactly one such backup.
            Dim backup = Directory.GetFiles(online, $"Backup before {kind.ToLower()} to {versionPath.Split("-"c)(1)} {buildPath}_*.zip").Single()
            Dim saved = Sample.Entries(backup)
            ' The backup holds only the two files the zip replaces, with their old contents;
            ' Config.ini and the new .txt file stay out of it.
            Assert.Equal({"SmartPOS.exe", "SmartPOS.ver"}, saved.Keys.OrderBy(Function(k) k))
            Assert.Equal("SmartPOS 2025.1 Build 0002", saved("SmartPOS.ver"))
            ' The three FTP path parts recorded for the job; the hotfix part is empty except in
            ' the hotfix row.
            Assert.Equal({versionPath, buildPath, hotfixPath}, {SmartClientEmbeddedDB.Instance.FtpProgramVersionPath,
                SmartClientEmbeddedDB.Instance.FtpProgramBuildNoPath, SmartClientEmbeddedDB.Instance.FtpProgramHotfixNoPath})
            Assert.StartsWith("Process completed successfully.", window.Control(Of Control)("lblAnalyzingNewUpdates").Text)
        End Using
    End Sub

    ''' <summary>A file that can't be copied (here a file stands where the update has a folder) stops the job before it reports success.</summary>
    <Fact>
    Public Sub AFailedCopyIsNotReportedAsSuccess()
        ' "Reports" here is a file, while the zip brings a folder of that name with Daily.rpt in
        ' it, so copying that entry cannot succeed.
        Sample.Files(Sample.Program, "SmartPOS.exe", "Reports=a file")
        Sample.Zip("SmartPOS/SmartPOS-2025.1/Build 0003", "SmartPOS.exe", "Reports/Daily.rpt=new")
        ' The hotfix and upgrade folders exist but hold nothing, so only the update folder offers
        ' a zip.
        Sample.Folders(Sample.Primary, "VersionHotfix/SmartPOS", "VersionUpgrade/SmartPOS")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened($"ProgramPath={Sample.ProgramPath("SmartPOS.exe")}")
            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()

            ' The failure box replaces "Update Completed"; no other box is expected after it.
            Assert.Equal({"Check Update", "Failed to copy files."}, boxes.Captions())
            Assert.DoesNotContain("successfully", window.Control(Of Control)("lblAnalyzingNewUpdates").Text)
        End Using
    End Sub

    ''' <summary>
    ''' A shorter file left in the download folder is resumed: the server sends only the rest. A longer
    ''' one is the -1 answer: the user is told, the file is deleted and downloaded again in full.
    ''' </summary>
    <Theory>
    <InlineData(-5000, "")>
    <InlineData(100, "Smart Updater")>
    Public Sub APartlyDownloadedFileIsResumed(localMinusRemote As Integer, box As String)
        Using boxes As New MessageBoxes(), window = SmartPOS()
            boxes.Reply("Update Completed", "No")
            Dim remote = File.ReadAllBytes(Path.Combine(Sample.Primary, "SmartPOS/SmartPOS-2025.1/Build 0003/Build 0003.zip"))
            ' With -5000 the local file is the remote's first length-5000 bytes. With 100 it is
            ' the whole remote file plus 100 zero bytes, so it is longer than what the server has.
            Dim local = New Byte(remote.Length + localMinusRemote - 1) {}
            Array.Copy(remote, local, Math.Min(remote.Length, local.Length))
            ' The same folder the update job downloads into, so the job finds the file that is
            ' already there.
            Dim download = Directory.CreateDirectory(Path.Combine(Sample.Program, "Online Updates/Update/2025.1 Build 0003"))
            File.WriteAllBytes(Path.Combine(download.FullName, "Build 0003.zip"), local)

            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()

            ' Where drops the empty caption: the -5000 row expects only Check Update and Update
            ' Completed, while the 100 row expects a "Smart Updater" box between them.
            Assert.Equal({"Check Update", box, "Update Completed"}.Where(Function(c) c <> ""), boxes.Captions())
            ' Resuming sends only the missing 5000 bytes; the oversized file is downloaded again
            ' in full, remote.Length bytes.
            Dim sent = If(localMinusRemote < 0, -localMinusRemote, remote.Length)
            ' The trailing space keeps, for example, bytes=5000 from also matching a log entry of
            ' bytes=50000.
            Assert.Contains($"Build 0003.zip completed=1 bytes={sent} ", Primary.Log)
            Assert.Equal("SmartPOS SmartPOS/SmartPOS-2025.1/Build 0003", File.ReadAllText(Path.Combine(Sample.Program, "SmartPOS.ver")))
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsARunningDownloadAndTheWindowStaysUsable()
        Sample.Files(Sample.Program, "SmartPOS.exe", "SmartPOS.ver=SmartPOS 2025.1 Build 0002")
        Sample.Folders(Sample.Primary, "VersionHotfix/SmartPOS", "VersionUpgrade/SmartPOS")
        Dim big = Path.Combine(Sample.Primary, "SmartPOS/SmartPOS-2025.1/Build 0003/Build 0003.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(big))
        Using stream = File.Create(big)
            ' SetLength gives a 300 MB file (300 × 1024 × 1024 = 314,572,800 bytes, the figure
            ' checked below), large enough that the download is still running when Cancel is
            ' pressed.
            stream.SetLength(300 * 1024 * 1024)
        End Using
        Dim server = Sample.StartPrimary()
        ' A Windows Forms timer raises Tick through the message loop of the thread that made it,
        ' so it can only fire while the download job lets messages through.
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened($"ProgramPath={Sample.ProgramPath("SmartPOS.exe")}"),
              user As New System.Windows.Forms.Timer With {.Interval = 200}
            ' The user presses Cancel once the download shows what it received.
            AddHandler user.Tick, Sub()
                                      ' The label shows "-" until the download reports its first
                                      ' bytes; the timer keeps waiting until then.
                                      If window.Control(Of Control)("lblReceivedValue").Text = "-" Then Return
                                      user.Stop()
                                      window.Control(Of ToolStripButton)("btnAbort").PerformClick()
                                  End Sub
            user.Start()
            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()

            ' Enabled turns False only when the Tick handler reached user.Stop(), which it does
            ' just before pressing Cancel.
            Assert.False(user.Enabled, "Cancel was never pressed")
            ' As written, the job goes on to extract what it has.
            Assert.Equal({"Check Update", "Download all files in Latest BuildNo path", "Failed to Extract Downloaded File", "Error"}, boxes.Captions())
            Assert.True(boxes.Said("was cancelled"))
            Assert.Equal("300 MB (314,572,800 bytes)", window.Control(Of Control)("lblFileSizeValue").Text)
            Assert.EndsWith(" bytes)", window.Control(Of Control)("lblReceivedValue").Text)
            ' completed=0 in the server log marks a transfer that did not finish, unlike
            ' completed=1 in the resume test.
            Assert.Contains("Build 0003.zip completed=0 ", server.Log)
            ' The partial file is left behind: at least 1 byte and at most one byte short of the
            ' full 300 MB.
            Assert.InRange(New FileInfo(Path.Combine(Sample.Program, "Online Updates/Update/2025.1 Build 0003/Build 0003.zip")).Length, 1, 300 * 1024 * 1024 - 1)
            ' The .ver file still names Build 0002, so nothing was copied into the program folder.
            Assert.Equal("SmartPOS 2025.1 Build 0002", File.ReadAllText(Path.Combine(Sample.Program, "SmartPOS.ver")))
            ' After the cancel, Update is enabled again and Abort is disabled, so the user can
            ' start another job.
            Assert.True(window.Control(Of ToolStripButton)("btnUpdate").Enabled)
            Assert.False(window.Control(Of ToolStripButton)("btnAbort").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' SmartBizSQLSocket: the new 9002.exe replaces every numbered socket and SmartSocket.exe, which the
    ''' backup holds, while other files stay.
    ''' </summary>
    <Fact>
    Public Sub ANewSocketReplacesEveryNumberedSocket()
        ' SmartSocket.exe and the numbered sockets 9001 and 9003 exist, while the zip carries only
        ' 9002.exe, so all four files must come from that one file.
        Sample.Files(Sample.Program, "SmartSocket.exe=old", "9001.exe=old 9001", "9003.exe=old 9003", "Socket.ini=kept")
        Sample.Zip("SmartBizSQLSocket/SmartBizSQLSocket-2025.1/Build 0003", "9002.exe")
        Sample.Folders(Sample.Primary, "VersionHotfix/SmartBizSQLSocket", "VersionUpgrade/SmartBizSQLSocket")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramName=SmartBizSQLSocket", $"ProgramPath={Sample.ProgramPath("SmartSocket.exe")}")
            boxes.Reply("Update Completed", "No")
            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()

            Assert.Equal({"Check Update", "Update Completed"}, boxes.Captions())
            For Each socket In {"SmartSocket.exe", "9001.exe", "9002.exe", "9003.exe"}
                ' Entries given without "=" are compared with Sample.Exe, so each of the four
                ' files must now hold the bytes of the zip's 9002.exe.
                Assert.Equal(Sample.Exe, File.ReadAllBytes(Path.Combine(Sample.Program, socket)))
            Next
            Assert.Equal("kept", File.ReadAllText(Path.Combine(Sample.Program, "Socket.ini")))
            Dim backup = Directory.GetFiles(Path.Combine(Sample.Program, "Online Updates", "Update"), "*.zip").Single()
            ' The backup holds the three old sockets with their old contents, but not Socket.ini,
            ' which the update left alone.
            Assert.Equal(New Dictionary(Of String, String) From {{"9001.exe", "old 9001"}, {"9003.exe", "old 9003"}, {"SmartSocket.exe", "old"}},
                         Sample.Entries(backup))
        End Using
    End Sub

    ''' <summary>SmartERP: the backup holds the replaced files of the subfolders too, under their relative paths, spaces kept.</summary>
    <Fact>
    Public Sub SmartERPBacksUpSubfoldersToo()
        ' Kept.rpt is not in the zip, so it stays out of the backup; Monthly.rpt is new, so there
        ' is no old copy of it to save.
        Sample.Files(Sample.Program, "SmartERP.exe", "Sales Reports/Daily.rpt=old daily", "Sales Reports/Kept.rpt=kept")
        Sample.Zip("SmartERP/SmartERP-2025.1/Build 0003", "SmartERP.exe", "Sales Reports/Daily.rpt=new daily", "Sales Reports/Monthly.rpt=new monthly")
        Sample.Folders(Sample.Primary, "VersionHotfix/SmartERP", "VersionUpgrade/SmartERP")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramName=SmartERP", $"ProgramPath={Sample.ProgramPath("SmartERP.exe")}")
            boxes.Reply("Update Completed", "No")
            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()

            Assert.Equal({"Check Update", "Update Completed"}, boxes.Captions())
            Assert.Equal("new daily", File.ReadAllText(Path.Combine(Sample.Program, "Sales Reports/Daily.rpt")))
            Assert.Equal("new monthly", File.ReadAllText(Path.Combine(Sample.Program, "Sales Reports/Monthly.rpt")))
            Dim backup = Directory.GetFiles(Path.Combine(Sample.Program, "Online Updates", "Update"), "*.zip").Single()
            Dim saved = Sample.Entries(backup)
            ' Backup entry names are relative paths with "/" and keep the space in "Sales
            ' Reports".
            Assert.Equal({"Sales Reports/Daily.rpt", "SmartERP.exe"}, saved.Keys.OrderBy(Function(k) k))
            Assert.Equal("old daily", saved("Sales Reports/Daily.rpt"))
        End Using
    End Sub

    ''' <summary>
    ''' TouchPOS: the zip's folders reach the program folder, and each new report is copied into Report
    ''' unless the user's own is there.
    ''' </summary>
    <Fact>
    Public Sub TouchPOSCopiesTheZipsFoldersAndOnlyNewReports()
        ' Report/Old.mrt stands for a report the user already has; the zip brings a different
        ' Old.mrt and a new Sales.mrt.
        Sample.Files(Sample.Program, "TouchPOS.exe", "Report/Old.mrt=mine")
        Sample.Zip("TouchPOS/TouchPOS-2025.1/Build 0003", "TouchPOS.exe", "New Reports/Old.mrt=new old", "New Reports/Sales.mrt=sales")
        Sample.Folders(Sample.Primary, "VersionHotfix/TouchPOS", "VersionUpgrade/TouchPOS")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramName=TouchPOS", $"ProgramPath={Sample.ProgramPath("TouchPOS.exe")}")
            boxes.Reply("Update Completed", "No")
            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()

            Assert.Equal({"Check Update", "Update Completed"}, boxes.Captions())
            Assert.Equal("sales", File.ReadAllText(Path.Combine(Sample.Program, "New Reports/Sales.mrt")))
            ' Sales.mrt reaches Report because the user had none, while the user's Old.mrt is not
            ' overwritten by the zip's.
            Assert.Equal("sales", File.ReadAllText(Path.Combine(Sample.Program, "Report/Sales.mrt")))
            Assert.Equal("mine", File.ReadAllText(Path.Combine(Sample.Program, "Report/Old.mrt")))
        End Using
    End Sub

    ''' <summary>
    ''' Each row's size is the next power of 1024. The sixth, 1024 to the fifth power, is past the
    ''' largest unit named, so it gives the error text.
    ''' </summary>
    <Theory>
    <InlineData(0L, "0 bytes (0 bytes)")>
    <InlineData(1024L, "1 KB (1,024 bytes)")>
    <InlineData(1048576L, "1 MB (1,048,576 bytes)")>
    <InlineData(1073741824L, "1 GB (1,073,741,824 bytes)")>
    <InlineData(1099511627776L, "1 TB (1,099,511,627,776 bytes)")>
    <InlineData(1125899906842624L, "File Size Error. Please Retry.")>
    Public Sub ConvertSizeNamesTheUnitAndTheBytes(size As Long, text As String)
        Dim culture = Thread.CurrentThread.CurrentCulture
        ' The invariant culture makes the thousands separator "," on any machine; the Finally
        ' block puts the old culture back so later tests on this thread keep theirs.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            ' A bare window, not opened through Opened, is enough here, since only ConvertSize is
            ' called.
            Using window As New UpdaterWindow()
                Assert.Equal(text, window.ConvertSize(size))
            End Using
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class
