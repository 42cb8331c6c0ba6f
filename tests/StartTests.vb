Imports Microsoft.Win32

''' <summary>The start: the command string, the window it opens and its settings.</summary>
Public Class StartTests

    ''' <summary>
    ''' A full command string: Key=Value items joined by semicolons, with zero-padded numbers and
    ''' Y/N flags. The System* values differ from the Program* ones so the test can tell them apart.
    ''' </summary>
    Private Const SmartPOS As String = "ProgramName=SmartPOS;ProgramVersion=2025.1;ProgramBuild=0002;ProgramHotfix=0003;" &
        "ProgramPath=\srv\pos\SmartPOS.exe;SystemCurrentVersion=2025.2;SystemCurrentBuild=0004;SystemCurrentHotfix=0005;" &
        "IsAllowedPerformUpgrade=N;IsAllowedPerformUpdate=Y;IsAllowedPerformHotfix=y"

    <Fact>
    Public Sub CommandStringFillsEveryField()
        ' A FreshSettings object is new and separate from SmartClientEmbeddedDB.Instance, so only
        ' this command string fills it.
        Dim settings As New FreshSettings()
        settings.ExternalProgramInputParam = SmartPOS
        Assert.Equal("SmartPOS", settings.ProgramToUpdateName)
        Assert.Equal("2025.1", settings.ProgramToUpdateVersion)
        ' "0002" parses to the number 2, so the zero padding is dropped.
        Assert.Equal(2, settings.ProgramToUpdateBuildNo)
        Assert.Equal(3, settings.ProgramToUpdateHotfixNo)
        Assert.Equal("\srv\pos\SmartPOS.exe", settings.ProgramToUpdatePath)
        Assert.Equal("2025.2", settings.SystemToUpdateVersion)
        Assert.Equal(4, settings.SystemToUpdateBuildNo)
        Assert.Equal(5, settings.SystemToUpdateHotfixNo)
        Assert.False(settings.IsAllowedPerformUpgrade)
        Assert.True(settings.IsAllowedPerformUpdate)
        ' A lowercase "y" still counts as allowed.
        Assert.True(settings.IsAllowedPerformHotfix)
    End Sub

    <Fact>
    Public Sub SystemVersionFallsBackToTheProgramsAndAnItemWithoutEqualsThrows()
        Dim settings As New FreshSettings()
        ' With no System* keys, the System fields take the Program values: 2024.2, build 7 and
        ' hotfix 1.
        settings.ExternalProgramInputParam = "ProgramName=TouchPOS;ProgramVersion=2024.2;ProgramBuild=0007;ProgramHotfix=0001"
        Assert.Equal("2024.2", settings.SystemToUpdateVersion)
        Assert.Equal(7, settings.SystemToUpdateBuildNo)
        Assert.Equal(1, settings.SystemToUpdateHotfixNo)
        ' An item that has no "=" makes ParseProgramToUpdateCommand throw
        ' IndexOutOfRangeException.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() settings.ParseProgramToUpdateCommand("ProgramName=TouchPOS;ProgramVersion"))
    End Sub

    <Fact>
    Public Sub WindowShowsTheProductFromTheCommandString()
        ' Deleting Version.txt first lets the last check show that opening the window writes the
        ' file again.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Version.txt"))
        ' Opened keeps its defaults of 2025.1 and build 0002 for the version and build. These
        ' settings replace only the name, hotfix, path and System* keys.
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened("ProgramName=SmartBizSQLSocket", "ProgramHotfix=0003",
                "ProgramPath=\srv\pos\SmartPOS.exe", "SystemCurrentVersion=2025.2", "SystemCurrentBuild=0004", "SystemCurrentHotfix=0005")
            ' The title shows the updater's own version, not the one from the command string.
            Assert.Equal("SmartUpdater 2025.1 Build 0001 (Hotfix 0000)", window.Text)
            ' Program name SmartBizSQLSocket shows as "Smart Socket". Its build 0002 comes from
            ' the defaults and hotfix 0003 from the given key.
            Assert.Equal("1. Product Information (Smart Socket 2025.1 Build 0002 Hotfix 0003)", window.Control(Of Control)("gc01CheckAvailableUpdate").Text)
            Assert.Equal("SmartBizSQLSocket", window.Control(Of TextBox)("txtProgramName").Text)
            Assert.Equal("2", window.Control(Of TextBox)("txtProgramBuild").Text)
            Assert.Equal("\srv\pos\SmartPOS.exe", window.Control(Of TextBox)("txtProgramToUpdatePath").Text)
            Assert.Equal("2025.2", window.Control(Of TextBox)("txtDBVersion").Text)
            Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "Version.txt")))
            window.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CtrlAltQShowsThenHidesTheProgramParameterTab()
        ' MessageBoxes starts first so its timer answers any box shown while the window connects.
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened()
            Dim tabs = window.Control(Of TabControl)("tcUpdate")
            Dim page = window.Control(Of TabPage)("tpProgramParameter")
            ' The tab starts hidden, and each Ctrl+Alt+Q toggles it.
            Assert.DoesNotContain(page, tabs.TabPages.Cast(Of TabPage))
            window.Press(Keys.Control Or Keys.Alt Or Keys.Q)
            Assert.Contains(page, tabs.TabPages.Cast(Of TabPage))
            window.Press(Keys.Control Or Keys.Alt Or Keys.Q)
            Assert.DoesNotContain(page, tabs.TabPages.Cast(Of TabPage))
            window.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesTheFtpLoginSettings()
        ' Saving other values first shows that closing the window overwrites them.
        Util.SaveProperty("FtpServer", "elsewhere.example")
        Util.SaveProperty("UserName", "nobody")
        Using boxes As New MessageBoxes(), window = UpdaterWindow.Opened()
            window.Close()
        End Using
        Dim saved As LoginInfo = LoginInfo.LoadConfig()
        Assert.Equal("ftp.primary.example", saved.FtpServer)
        Assert.Equal(21, saved.FtpPort)
        Assert.Equal("ftpclient01", saved.UserName)
        Assert.True(saved.PasvMode)
    End Sub
End Class
