Imports System.IO
Imports DevExpress.XtraEditors

''' <summary>
''' The SQL Server stand-in (stubs/SqlServerStandIn) on a port and data folder of the tests' own, with a
''' TouchPOS database at 2025.1 Build 0003, filled through the program's own SmartSQLClientCommand.
''' </summary>
Public Class SqlStandIn
    Implements IDisposable

    ''' <summary>
    ''' One fixed port shared by the server's --port argument, ConnectionString and OpenDialog's
    ''' instance name, so all three must change together.
    ''' </summary>
    Public Const Port As Integer = 14337
    ''' <summary>
    ''' The process id keeps separate test processes in separate folders. Dispose deletes this
    ''' folder recursively.
    ''' </summary>
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "report-tests-" & Process.GetCurrentProcess().Id)
    ''' <summary>
    ''' SmartSQLClient is pointed here in New and again per test. The dialog's own string is
    ''' expected to add Persist Security Info=True to it.
    ''' </summary>
    Public ReadOnly ConnectionString As String = $"Data Source=127.0.0.1,{Port};Initial Catalog=TouchPOS;User ID=sa;Password=secret"
    ''' <summary>
    ''' Started in New and killed in Dispose; its standard output is redirected so New can wait for
    ''' its first line.
    ''' </summary>
    Private ReadOnly FServer As Process

    Public Sub New()
        Directory.CreateDirectory(DataDir)
        ' The file name matches Initial Catalog=TouchPOS, and the file must exist before the
        ' server starts on DataDir.
        File.WriteAllBytes(Path.Combine(DataDir, "TouchPOS.db"), New Byte() {}) ' an empty file is an empty SQLite database
        ' The server executable is looked for beside the test assembly's location.
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(SqlStandIn).Assembly.Location), "SqlServerStandIn.exe")
        ' RedirectStandardOutput requires UseShellExecute = False. The doubled quotes keep a path
        ' containing spaces as a single argument.
        FServer = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" --dir ""{DataDir}"" --port {Port} --instance - --user sa --password secret") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the first line arrives, so no SQL is sent before the server prints it. If
        ' the process ends first, ReadLine returns Nothing and setup carries on.
        FServer.StandardOutput.ReadLine() ' "listening on ..."
        ' The commands below are built from SQL text alone, so the shared client must point at
        ' this server before the first Run.
        SmartSQLClient.ReInitInstance(ConnectionString)
        ' Three CREATE statements in one call, separated by semicolons; an error in any of them
        ' fails the fixture through Run.
        Run("CREATE TABLE SysParam (ParamValue NVARCHAR(50), ClientSocketCompatibleVersion NVARCHAR(50));" &
            "CREATE TABLE ReportFormat (ReportName NVARCHAR(50), FormatName NVARCHAR(50));" &
            "CREATE TABLE ReportDeployLog (ReportName NVARCHAR(50), FormatName NVARCHAR(50))")
        ' In the SQL, #s marks a string parameter; the pairs give the names without the suffix.
        ' SysParam's two values are what the connection test expects as product version and
        ' socket-compatible version.
        Run("INSERT INTO SysParam VALUES (@version#s, @compatible#s)", "version", "2025.1 Build 0003", "compatible", "2025.1 Build 0001")
        ' DailySales starts as Standard. Deploys change this row, and FormatOf reads it back.
        Run("INSERT INTO ReportFormat VALUES (@report#s, @format#s)", "report", "DailySales", "format", "Standard")
    End Sub

    ''' <summary>Runs a statement through SmartSQLClientCommand, its values given as name, value pairs.</summary>
    Public Shared Sub Run(sql As String, ParamArray values As String())
        Dim command As New SmartSQLClientCommand(sql)
        ' values alternate name and value, so they must come in pairs: for ("version", "v",
        ' "compatible", "c"), i takes 0 and then 2.
        For i As Integer = 0 To values.Length - 1 Step 2
            command.SetParameter(values(i), values(i + 1))
        Next
        ' Errors are collected in the list rather than thrown by ExecuteNonQueryCommand.
        ' ThrowIfHasError(True) then throws a plain Exception whose message is the list's Text, so
        ' a failing statement fails the caller.
        Dim errors As New EldeNixErrMsgList()
        command.ExecuteNonQueryCommand(errors)
        errors.ThrowIfHasError(True)
    End Sub

    ''' <summary>
    ''' Same name and value pairing as Run, but the rows are returned instead of the errors being
    ''' checked.
    ''' </summary>
    Public Shared Function Query(sql As String, ParamArray values As String()) As DataTable
        Dim command As New SmartSQLClientCommand(sql)
        For i As Integer = 0 To values.Length - 1 Step 2
            command.SetParameter(values(i), values(i + 1))
        Next
        Return command.ExecuteDataTable()
    End Function

    ''' <summary>
    ''' Kill, then WaitForExit, so the process has ended before its data folder is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        FServer.Kill()
        FServer.WaitForExit()
        Directory.Delete(DataDir, True)
    End Sub
End Class

''' <summary>Online report formats (Ctrl+Alt+R): the POS database, report deploy, SQL command and checks.</summary>
Public Class ReportTests
    Implements IClassFixture(Of SqlStandIn), IDisposable

    ''' <summary>
    ''' The Guid gives each test its own folder. xUnit builds ReportTests anew for every test, while
    ''' one SqlStandIn is shared by the whole class.
    ''' </summary>
    Private ReadOnly FFolder As String = Path.Combine(Path.GetTempPath(), "report-tests-files-" & Guid.NewGuid().ToString("N"))

    Public Sub New(server As SqlStandIn)
        Directory.CreateDirectory(FFolder)
        ' Re-pointed on every construction, so each test starts on the fixture's server whatever
        ' the shared client held before.
        SmartSQLClient.ReInitInstance(server.ConnectionString)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(FFolder, True)
    End Sub

    ''' <summary>The dialog as the user opens it, with a SQL login to the tests' stand-in, after its Shown work.</summary>
    Private Function OpenDialog(password As String) As FtpPOSReportDownload
        ' Fields are set by name through MessageBoxes.Member before Show. "N" in
        ' chkIntegratedSecurity selects the SQL login from txtUserName and txtPassword.
        Dim dialog As New FtpPOSReportDownload("TouchPOS")
        MessageBoxes.Member(Of ComboBoxEdit)(dialog, "cboSQLServerInstanceName").EditValue = $"127.0.0.1,{SqlStandIn.Port}"
        MessageBoxes.Member(Of CheckEdit)(dialog, "chkIntegratedSecurity").EditValue = "N"
        MessageBoxes.Member(Of TextEdit)(dialog, "txtUserName").EditValue = "sa"
        MessageBoxes.Member(Of TextEdit)(dialog, "txtPassword").EditValue = password
        ' The Shown work runs after Show returns. The test therefore polls a flag set by the Shown
        ' event and fails if WaitFor gives up.
        Dim shown As Boolean = False
        AddHandler dialog.Shown, Sub() shown = True
        dialog.Show()
        Assert.True(MessageBoxes.WaitFor(Function() shown))
        Return dialog
    End Function

    ''' <summary>A downloaded format (the FTP listing's result): its files in a folder of the test's own.</summary>
    Private Sub AddDownloadedFormat(dialog As FtpPOSReportDownload, control As String, script As String)
        ' CONTROL's first line is the version the format is compatible with. It is compared with
        ' the database's 2025.1 Build 0003: 0003 deploys, while 0009 is refused.
        Dim files As New Dictionary(Of String, String) From {{"MRT", "<StiSerializer />"}, {"SQL", script}, {"CONTROL", control & vbLf}}
        Dim tables As DataSet = MessageBoxes.Member(Of DataSet)(dialog, "dsMaster")
        ' Both tables are cleared before the rows are added, so the dialog sees exactly one local
        ' report and one online format.
        tables.Tables("LocalReportFormat").Clear()
        tables.Tables("LocalReportFormat").Rows.Add("DailySales", "DailySales", "DailySales")
        tables.Tables("OnlineReportFormat").Clear() ' after the list's own retrieval of the selected report
        Dim row As DataRow = tables.Tables("OnlineReportFormat").NewRow()
        row("FileName") = "Classic"
        For Each file In files
            ' The column is named from the key, e.g. LocalDownloadedFullFileNameSQL holds
            ' FFolder/DailySales.SQL, and the file is written at that path.
            row("LocalDownloadedFullFileName" & file.Key) = Path.Combine(FFolder, "DailySales." & file.Key)
            IO.File.WriteAllText(Path.Combine(FFolder, "DailySales." & file.Key), file.Value)
        Next
        tables.Tables("OnlineReportFormat").Rows.Add(row)
        ' The deploy path ends in a separator and is created right after. One test later swaps it
        ' for a folder that does not exist.
        MessageBoxes.Member(Of ButtonEdit)(dialog, "txtReportDeployPath").Text = Path.Combine(FFolder, "deploy") & "/"
        Directory.CreateDirectory(Path.Combine(FFolder, "deploy"))
    End Sub

    Private Shared Function FormatOf(report As String) As String
        ' Rows(0) relies on DailySales existing, which the fixture's insert ensures.
        Return SqlStandIn.Query("SELECT FormatName FROM ReportFormat WHERE ReportName = @report#s", "report", report).Rows(0)(0).ToString()
    End Function

    <Fact>
    Public Sub TestConnectionShowsThePOSVersionFromSysParam()
        Using boxes As New MessageBoxes(), dialog As FtpPOSReportDownload = OpenDialog("secret")
            ' Both labels show SysParam's ParamValue, and POSSocketCompatibleVersion is its
            ' ClientSocketCompatibleVersion, read during the Shown work.
            Assert.Equal("2025.1 Build 0003", MessageBoxes.Member(Of LabelControl)(dialog, "lblProductVersion").Text)
            Assert.Equal("TouchPOS 2025.1 Build 0003", MessageBoxes.Member(Of LabelControl)(dialog, "lblProductNameWithVersion").Text)
            Assert.Equal("2025.1 Build 0001", SmartUpdaterInfo.Instance().POSSocketCompatibleVersion)
            Assert.Equal($"Data Source=127.0.0.1,{SqlStandIn.Port};Initial Catalog=TouchPOS;Persist Security Info=True;User ID=sa;Password=secret",
                         MessageBoxes.Member(Of TextEdit)(dialog, "txtConnectionString").EditValue)
            ' The report server is set before the test connection lists reports: no null reference.
            Assert.False(boxes.Said("Object reference"))
            ' The database list signs in as the connection does, with the SQL login.
            Dim databases = MessageBoxes.Member(Of ComboBoxEdit)(dialog, "cboDatabaseName")
            ' Dropping the list down starts the database listing under the SQL login; the test
            ' waits until TouchPOS appears, then closes the list.
            databases.DroppedDown = True
            Assert.True(MessageBoxes.WaitFor(Function() databases.Items.Contains("TouchPOS"), 10))
            databases.DroppedDown = False
        End Using
    End Sub

    <Fact>
    Public Sub DeployCopiesTheReportAndRunsBothBatchesOfItsScript()
        Using boxes As New MessageBoxes(), dialog As FtpPOSReportDownload = OpenDialog("secret")
            ' Lines reading GO separate the script into batches. The line starting "GoodFormat"
            ' begins with Go yet must stay inside the final SELECT, and the UPDATE and INSERT are
            ' then checked to have both run.
            AddDownloadedFormat(dialog, "2025.1 Build 0003",
                                "UPDATE ReportFormat SET FormatName = 'Classic' WHERE ReportName = 'DailySales';" & vbLf & "GO" & vbLf &
                                "INSERT INTO ReportDeployLog VALUES ('DailySales', 'Classic');" & vbLf & "GO" & vbLf &
                                "SELECT FormatName AS" & vbLf & "GoodFormat FROM ReportFormat;" & vbLf)
            MessageBoxes.Member(Of SimpleButton)(dialog, "btnDeployFile").PerformClick()
            Assert.True(boxes.Said("Report deloyed sucessfully"))
            Assert.False(boxes.Said("Failed to execute script"))
            Assert.True(File.Exists(Path.Combine(FFolder, "deploy", "DailySales.MRT")))
            Assert.Equal("Classic", FormatOf("DailySales"))
            Assert.Equal(1, SqlStandIn.Query("SELECT * FROM ReportDeployLog WHERE FormatName = @format#s", "format", "Classic").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SqlCommandFillsEachParameterTypeAndRunsIt()
        Using boxes As New MessageBoxes()
            Dim command As New SmartSQLClientCommand("SELECT @name#s AS s, @price#n AS n, @day#d AS d, @at#t AS t")
            command.SetParameter("name", "O'Brien")
            command.SetParameter("price", "12.50")
            command.SetParameter("day", "2025-03-04 10:11:12")
            command.SetParameter("at", "2025-03-04 10:11:12")
            ' The worked example: #s quotes the value and doubles its apostrophe, #n is left bare,
            ' #d keeps only the date part, and #t keeps the date and the time.
            Assert.Equal("SELECT 'O''Brien' AS s, 12.50 AS n, '2025-03-04' AS d, '2025-03-04 10:11:12' AS t", command.GenerateScript(command.SQL))
            Dim row As DataRow = command.ExecuteDataTable().Rows(0)
            ' Invariant culture keeps the dot in 12.5; the value comes back without the trailing
            ' zero.
            Assert.Equal({"O'Brien", "12.5", "2025-03-04", "2025-03-04 10:11:12"}, row.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)).ToArray())
            Assert.Empty(boxes.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorsOfConnectionScriptDeployAndCommand()
        Using boxes As New MessageBoxes()
            ' With a wrong password the dialog still opens, and the failed connection is reported
            ' in a box.
            Using dialog As FtpPOSReportDownload = OpenDialog("wrong")
                Assert.True(boxes.Said("Unable to connect to POS Database"))
            End Using
            Using dialog As FtpPOSReportDownload = OpenDialog("secret")
                ' CONTROL names 0009 while the database is at 0003, so the deploy is refused: no
                ' file is copied and the script leaves the format unchanged.
                AddDownloadedFormat(dialog, "2025.1 Build 0009", "UPDATE ReportFormat SET FormatName = 'Detailed';")
                MessageBoxes.Member(Of SimpleButton)(dialog, "btnDeployFile").PerformClick()
                Assert.True(boxes.Said("Not allowed to deploy. This report format only compatible to version 2025.1 Build 0009"))
                Assert.False(File.Exists(Path.Combine(FFolder, "deploy", "DailySales.MRT")))
                Assert.NotEqual("Detailed", FormatOf("DailySales"))

                AddDownloadedFormat(dialog, "2025.1 Build 0003", "UPDATE ReportFormat SET FormatName = 'Uncopied';")
                ' Copying into a folder that does not exist fails. The script is then not run and
                ' no success box appears.
                MessageBoxes.Member(Of ButtonEdit)(dialog, "txtReportDeployPath").Text = Path.Combine(FFolder, "missing") & "/"
                MessageBoxes.Member(Of SimpleButton)(dialog, "btnDeployFile").PerformClick()
                Assert.True(boxes.Said("Unable to copy file"))
                Assert.NotEqual("Uncopied", FormatOf("DailySales"))
                Assert.False(boxes.Said("Report deloyed sucessfully"))

                ' The first batch succeeds, while the second names a table the database lacks.
                ' RunUpdateScript returns False, and the box shows the database's own error text.
                File.WriteAllText(Path.Combine(FFolder, "failing.SQL"), "SELECT 1;" & vbLf & "GO" & vbLf & "INSERT INTO ReceiptLayout VALUES (1);" & vbLf)
                Assert.False(dialog.RunUpdateScript(Path.Combine(FFolder, "failing.SQL")))
                Assert.True(boxes.Said("Failed to execute script"))
                Assert.True(boxes.Said("no such table: ReceiptLayout"))
            End Using
            Dim command As New SmartSQLClientCommand("SELECT @name#s")
            ' A name absent from the SQL is reported in a box, and SetParameter returns without
            ' throwing.
            command.SetParameter("missing", "x")
            Assert.True(boxes.Said("Parameter missing is not exists in the command"))
        End Using
    End Sub

    <Fact>
    Public Sub ErrorListChecksAddTheirMessageOnlyWhenTheRuleIsBroken()
        Dim errors As New EldeNixErrMsgList()
        ' An empty list returns False from ThrowIfHasError(True) and throws nothing.
        Assert.False(errors.ThrowIfHasError(True))
        ' Each Add returns True only when the rule is broken and its message is added. Whitespace
        ' counts as empty, lower-case "y" fails while " N " passes, and an apostrophe fails the
        ' quote check.
        Assert.True(errors.AddNotEmpty("  ", "Name"))
        Assert.False(errors.AddNotEmpty("x", "Name"))
        Assert.True(errors.AddNotYn("y", "Active"))
        Assert.False(errors.AddNotYn(" N ", "Active"))
        Assert.True(errors.AddNotQuote("O'Brien", "Remark"))
        ' "B" matches the text before "--" in "B--second". "A;B" is split at the semicolon, so "C"
        ' fails and adds the header line, a blank line and each choice indented.
        Assert.False(errors.AddNotInList("B", "Kind", "A--first", "B--second"))
        Assert.True(errors.AddNotInList("C", "Kind", "A;B"))
        ' The range is inclusive by default, so 5 passes for 1 to 5. Passing True, False makes the
        ' upper end exclusive, as the message's "< 5" shows.
        Assert.False(errors.AddNotInRange(5, 1, 5, "Qty"))
        Assert.True(errors.AddNotInRange(5, 1, 5, True, False, "Qty"))
        ' Equal dates break the rule, while DBNull is not checked. A leap-year February's last day
        ' is a month end, and the second day of a year is not its beginning.
        Assert.True(errors.AddDateIsLessThanOrEqualTo(#2025-01-02#, #2025-01-02#))
        Assert.False(errors.AddDateIsLessThanOrEqualTo(DBNull.Value, #2025-01-02#))
        Assert.False(errors.AddDateNotEom(#2024-02-29#, "Period end"))
        Assert.True(errors.AddDateNotBoy(#2025-01-02#, "Year start"))
        Assert.Equal({"Name required for entry.", "Active only valid for Y/N.", "Remark Does Not Allow Single Quote ['].",
                      "Kind not in the list", "", "  A", "  B", "Qty must within the range of >= 1 and < 5",
                      "Expiry Date cannot equals to or earlier than the News Date.", "Year start not beginning of year"}, errors.ToArray())
        ' With True the throw is a plain Exception; False returns True without throwing. The
        ' no-argument form throws EldeNixException and raises one box captioned Error.
        Assert.Equal(errors.Text, Assert.Throws(Of Exception)(Sub() errors.ThrowIfHasError(True)).Message)
        Assert.True(errors.ThrowIfHasError(False))
        Using boxes As New MessageBoxes()
            Assert.Equal(errors.Text, Assert.Throws(Of EldeNixException)(Sub() errors.ThrowIfHasError()).Message)
            Assert.Equal({"Error"}, boxes.Captions())
        End Using
    End Sub

    ''' <summary>A quoted value keeps its commas and loses its quotes.</summary>
    <Fact>
    Public Sub CertificateSubjectPartsAreReadWhole()
        Dim commonName = "", country = "", state = "", city = "", organization = "", unit = "", email = ""
        ' Subject parts are split at commas outside double quotes. "Acme, Inc." arrives whole
        ' without its quotes, and each part is returned through its ByRef argument.
        Security.CertTextExtractor.Extract("CN=pos.example, O=""Acme, Inc."", OU=""Sales, East"", C=MY", commonName, country, state, city, organization, unit, email)
        Assert.Equal({"pos.example", "Acme, Inc.", "Sales, East", "MY"}, {commonName, organization, unit, country})
    End Sub
End Class
