''' <summary>
''' Connecting with fallback and checking the servers: the window connects to the servers its code names,
''' started by each test over its own tree (folders only: the check reads names), and says what they hold.
''' </summary>
Public Class FtpTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh Sample from xUnit's new instance per test; the tests lay out folders
    ''' on Sample.Primary and Sample.Secondary and start either one, and Dispose releases it after
    ''' the test.
    ''' </summary>
    Private ReadOnly Sample As New Sample()

    ' SmartPOS 2025.1 Build 0002's update, hotfix and upgrade.
    Private Shared ReadOnly SmartPOSTree As String() = {"SmartPOS/SmartPOS-2025.1/Build 0003",
        "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001", "VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 0001"}

    Public Sub Dispose() Implements IDisposable.Dispose
        Sample.Dispose()
    End Sub

    ''' <summary>The secondary's tree offers Build 0004 instead of 0003, so the found text tells who answered.</summary>
    <Theory>
    <InlineData(True, True, "Connected.", "Update found for 2025.1 Build 0003", "")>
    <InlineData(False, True, "Connected to Secondary Ftp Server.", "Update found for 2025.1 Build 0004", "")>
    <InlineData(False, False, "Server Temporary Unavailable. Please Try Again Later.", "[Check for new updates]", "Error")>
    Public Sub ConnectsToThePrimaryElseTheSecondary(primaryUp As Boolean, secondaryUp As Boolean, status As String, found As String, boxCaptions As String)
        ' Both servers get the same three folders except the update build. Replace changes only
        ' the first entry; the hotfix path names Build 0002 and the upgrade path Build 0001, so
        ' those two stay the same on both servers.
        Sample.Folders(Sample.Primary, SmartPOSTree)
        Sample.Folders(Sample.Secondary, SmartPOSTree.Select(Function(f) f.Replace("Build 0003", "Build 0004")).ToArray())
        ' A server that is not started leaves its folders unserved. With neither started (third
        ' row), the window shows the unavailable status, one box captioned Error, and a first
        ' Found line of "[Check for new updates]".
        If primaryUp Then Sample.StartPrimary()
        If secondaryUp Then Sample.StartSecondary()
        ' The MessageBoxes recorder is opened before the window, so boxes raised while the window
        ' opens and connects are recorded. Using disposes them in reverse order: the window first,
        ' then the recorder.
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened()
            Assert.Equal(status, window.Control(Of ToolStripStatusLabel)("lblConnectionStatus").Text)
            Assert.Equal(found, window.Found()(0))
            ' Captions are joined with commas. The empty expected string means no box at all, and
            ' "Error" means exactly one box with that caption.
            Assert.Equal(boxCaptions, String.Join(",", boxes.Captions()))
        End Using
    End Sub

    ''' <summary>
    ''' With IsAllowedPerformUpgrade=N, the upgrade is still found and listed, but btnUpgrade alone
    ''' is disabled. The update and hotfix buttons stay enabled beside their found rows.
    ''' </summary>
    <Fact>
    Public Sub ListsWhatTheServerHoldsAndEachButtonFollowsItsFlag()
        Sample.Folders(Sample.Primary, SmartPOSTree)
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("IsAllowedPerformUpgrade=N")
            Assert.Equal({"Update found for 2025.1 Build 0003", "Hot fixes found for 2025.1 Build 0002 Hotfix 0001",
                          "Upgrade found for 2026.1 Build 0001"}, window.Found())
            ' FullName is the server path with a leading slash: the folder made as
            ' SmartPOS/SmartPOS-2025.1/Build 0003 comes back as /SmartPOS/SmartPOS-2025.1/Build
            ' 0003. Single also proves that each table holds exactly one row.
            Assert.Equal("/SmartPOS/SmartPOS-2025.1/Build 0003", window.Table("dtUpdate").Rows.Cast(Of DataRow).Single()("FullName"))
            Assert.Equal("/VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001", window.Table("dtHotfix").Rows.Cast(Of DataRow).Single()("FullName"))
            Assert.Equal("/VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 0001", window.Table("dtUpgrade").Rows.Cast(Of DataRow).Single()("FullName"))
            Assert.True(window.Control(Of ToolStripButton)("btnUpdate").Enabled)
            Assert.True(window.Control(Of ToolStripButton)("btnHotFix").Enabled)
            Assert.False(window.Control(Of ToolStripButton)("btnUpgrade").Enabled)
            Assert.Empty(boxes.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub NothingNewerIsNotFound()
        ' Every folder is at or below what the window runs: builds 0001 and 0002 of 2025.1, and
        ' Hotfix 0001 of Build 0002 with ProgramHotfix=0001. Hotfix 0009 sits under Build 0003
        ' rather than 0002, and the upgrades name 2025.1 and 2024.2, neither of them past 2025.1.
        Sample.Folders(Sample.Primary, "SmartPOS/SmartPOS-2025.1/Build 0002", "SmartPOS/SmartPOS-2025.1/Build 0001",
                       "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 0001", "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0003/Hotfix 0009",
                       "VersionUpgrade/SmartPOS/SmartPOS-2025.1/Build 0009", "VersionUpgrade/SmartPOS/SmartPOS-2024.2/Build 0009")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramHotfix=0001")
            Assert.Equal({"No updates available.", "No hot fixes available.", "No upgrades available."}, window.Found())
            ' Row counts cannot be negative, so a sum of zero proves that all three tables are
            ' empty in one assertion.
            Assert.Equal(0, window.Table("dtUpdate").Rows.Count + window.Table("dtHotfix").Rows.Count + window.Table("dtUpgrade").Rows.Count)
            Assert.Empty(boxes.Seen)
        End Using
    End Sub

    ''' <summary>
    ''' A program behind the system it serves (system 2025.2 Build 0004) is offered the system's build, not
    ''' the newest: the update to Build 0004 of its own version, the upgrade to 2025.2 Build 0004.
    ''' </summary>
    <Fact>
    Public Sub TheSystemVersionAndBuildChooseWhatIsOffered()
        ' The system is at 2025.2 Build 0004. The update is therefore 2025.1 Build 0004 rather
        ' than the newer 0005, and the upgrade is 2025.2 Build 0004 rather than 0005. The 2025.1
        ' Build 0009 upgrade folder is not chosen, and the empty VersionHotfix/SmartPOS folder
        ' yields no hot fixes.
        Sample.Folders(Sample.Primary, "SmartPOS/SmartPOS-2025.1/Build 0003", "SmartPOS/SmartPOS-2025.1/Build 0004",
                       "SmartPOS/SmartPOS-2025.1/Build 0005", "VersionHotfix/SmartPOS", "VersionUpgrade/SmartPOS/SmartPOS-2025.2/Build 0004",
                       "VersionUpgrade/SmartPOS/SmartPOS-2025.2/Build 0005", "VersionUpgrade/SmartPOS/SmartPOS-2025.1/Build 0009")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("SystemCurrentVersion=2025.2", "SystemCurrentBuild=0004")
            Assert.Equal({"Update found for 2025.1 Build 0004", "No hot fixes available.", "Upgrade found for 2025.2 Build 0004"}, window.Found())
            Assert.Equal("/VersionUpgrade/SmartPOS/SmartPOS-2025.2/Build 0004", window.Table("dtUpgrade").Rows.Cast(Of DataRow).Single()("FullName"))
        End Using
    End Sub

    ''' <summary>The newest build is offered whatever order the server made its folders in.</summary>
    <Fact>
    Public Sub TheNewestBuildIsOfferedWhateverTheFoldersOrder()
        ' The five builds are created in the order 0004, 0002, 0006, 0003, 0005. The expected 0006
        ' is neither the first nor the last created, and with ProgramBuild=0001 every build is
        ' newer than the program.
        Sample.Folders(Sample.Primary, {"0004", "0002", "0006", "0003", "0005"}.Select(Function(b) "SmartPOS/SmartPOS-2025.1/Build " & b).
                       Concat({"VersionHotfix/SmartPOS", "VersionUpgrade/SmartPOS"}).ToArray())
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramBuild=0001")
            Assert.Equal("Update found for 2025.1 Build 0006", window.Found()(0))
        End Using
    End Sub

    ''' <summary>
    ''' Numbers past 9 without leading zeros: the server lists "Build 10" before "Build 9", and the highest
    ''' build and hotfix are still offered, when the system is at the program's version and when it is ahead.
    ''' </summary>
    <Theory>
    <InlineData("2025.1")>
    <InlineData("2025.2")>
    Public Sub TheHighestNumberIsOfferedWhenTheListingPutsItFirst(systemVersion As String)
        ' Compared as text, "10" sorts before "9" because "1" precedes "9". The listing therefore
        ' puts 10 first, and the asserts expect 10 for the update build, the hotfix and the
        ' upgrade build alike.
        Sample.Folders(Sample.Primary, "SmartPOS/SmartPOS-2025.1/Build 9", "SmartPOS/SmartPOS-2025.1/Build 10",
                       "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 9", "VersionHotfix/SmartPOS/SmartPOS-2025.1/Build 0002/Hotfix 10",
                       "VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 9", "VersionUpgrade/SmartPOS/SmartPOS-2026.1/Build 10")
        Sample.StartPrimary()
        ' The two data rows run this once with the system at the program's own 2025.1 and once
        ' ahead at 2025.2. No system build is given in either run, and both expect the same three
        ' lines.
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened($"SystemCurrentVersion={systemVersion}")
            Assert.Equal({"Update found for 2025.1 Build 10", "Hot fixes found for 2025.1 Build 0002 Hotfix 10", "Upgrade found for 2026.1 Build 10"}, window.Found())
        End Using
    End Sub

    ''' <summary>A system build that the server does not hold offers no update, and the Update button says so.</summary>
    <Fact>
    Public Sub ASystemBuildTheServerLacksOffersNoUpdate()
        ' The server holds only Build 0003, while the system build is 0004. Since the system's
        ' build is what gets offered, no update row is chosen.
        Sample.Folders(Sample.Primary, "SmartPOS/SmartPOS-2025.1/Build 0003", "VersionHotfix/SmartPOS", "VersionUpgrade/SmartPOS")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("SystemCurrentBuild=0004")
            Assert.Equal("No updates available.", window.Found()(0))
            ' Clicking Update with nothing found raises exactly one box, captioned Check Update
            ' and carrying the no-update text, instead of starting a download.
            window.Control(Of ToolStripButton)("btnUpdate").PerformClick()
            Assert.Equal({"Check Update"}, boxes.Captions())
            Assert.True(boxes.Said("No update available."))
        End Using
    End Sub

    ''' <summary>
    ''' DynaMod alone takes the system's version and hotfix as the latest, not the newest the server holds.
    ''' </summary>
    <Fact>
    Public Sub DynaModIsOfferedTheSystemsVersionAndHotfix()
        ' DynaMod's server holds hotfixes 0001 to 0003 for Build 0002, and upgrades to 2025.2,
        ' 2026.1 and 2026.2. The system is at 2025.2 Build 0003 Hotfix 0001.
        Sample.Folders(Sample.Primary, "DynaMod/DynaMod-2025.1/Build 0002",
                       "VersionHotfix/DynaMod/DynaMod-2025.1/Build 0002/Hotfix 0001", "VersionHotfix/DynaMod/DynaMod-2025.1/Build 0002/Hotfix 0002",
                       "VersionHotfix/DynaMod/DynaMod-2025.1/Build 0002/Hotfix 0003",
                       "VersionUpgrade/DynaMod/DynaMod-2025.2/Build 0003", "VersionUpgrade/DynaMod/DynaMod-2026.1/Build 0001", "VersionUpgrade/DynaMod/DynaMod-2026.2/Build 0001")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramName=DynaMod",
                "SystemCurrentVersion=2025.2", "SystemCurrentBuild=0003", "SystemCurrentHotfix=0001")
            Assert.Equal({"No updates available.", "Hot fixes found for 2025.1 Build 0002 Hotfix 0001", "Upgrade found for 2025.2 Build 0003"}, window.Found())
            ' All three hotfixes and all three upgrades are still loaded into the tables. Only the
            ' row with IsLatest = 'Y' marks the offer, and DataTable.Select with that filter must
            ' return exactly one row: Hotfix 0001 and 2025.2, not the highest on the server.
            Assert.Equal(3, window.Table("dtHotfix").Rows.Count)
            Assert.Equal("Hotfix 0001", window.Table("dtHotfix").Select("IsLatest = 'Y'").Single()("HotfixNo"))
            Assert.Equal(3, window.Table("dtUpgrade").Rows.Count)
            Assert.Equal("2025.2", window.Table("dtUpgrade").Select("IsLatest = 'Y'").Single()("Name"))
        End Using
    End Sub

    <Fact>
    Public Sub AnEntryWithoutAHyphenShowsTheErrorBox()
        ' SmartPOS/Readme is an entry without a hyphen. The asserts pin that it surfaces as one
        ' box carrying the IndexOutOfRangeException message, while the window still opens and
        ' reports no updates.
        Sample.Folders(Sample.Primary, "SmartPOS/Readme", "VersionHotfix/SmartPOS", "VersionUpgrade/SmartPOS")
        Sample.StartPrimary()
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened()
            Assert.Equal({"Error Find Matched Program Version in FTP"}, boxes.Captions())
            Assert.True(boxes.Said("Index was outside the bounds of the array."))
            Assert.Equal("No updates available.", window.Found()(0))
        End Using
    End Sub
End Class
