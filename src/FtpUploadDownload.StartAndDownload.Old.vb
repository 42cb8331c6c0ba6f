Imports Atp
Imports Atp.IO
Imports Atp.Net
Imports System.Text
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports System.IO
Imports System.Reflection

Partial Public Class FtpUploadDownload : Inherits Form

#Region "Modularized Method..."
    ''' <summary>
    ''' Divides a byte count by 1024 raised to the enum's numeric value, so the enum value is the
    ''' exponent; for example, an exponent of 1 turns 1536 bytes into 1.5. Any value not defined in
    ''' convTo returns the sentinel -1, which ConvertSize checks for.
    ''' </summary>
    Public Function ConvertBytes(ByVal bytes As Long, ByVal convertTo As convTo) As Double
        If [Enum].IsDefined(GetType(convTo), convertTo) Then ' 判斷Enum是否可轉換為convTo的類型.
            ' The ^ operator yields a Double, so the division keeps fractions rather than
            ' truncating.
            Return bytes / (1024 ^ convertTo) ' (1024 ^ convertTo)  = 1024 x (1024 的convertTo次方)
        Else ' 若無法轉換.
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Convert the String Data into Desired File Size. 
    ''' </summary>
    ''' <param name="fileSize"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertSize(ByVal fileSize As Long) As String
        ' The thresholds pick which unit a size is shown in. Each branch below covers a half-open
        ' range such as [KB, MB), so every non-negative size below PB lands in exactly one branch.
        Dim KB As Long = 1024
        Dim MB As Long = 1024 * 1024
        Dim GB As Long = 1024 * 1024 * 1024
        ' CLng forces the product into Long arithmetic; 1024 to the fourth power exceeds Integer's
        ' range and would overflow if all operands stayed Integer.
        Dim TB As Long = 1024 * 1024 * 1024 * CLng(1024)
        Dim PB As Long = 1024 * 1024 * 1024 * CLng(1024 * 1024)
        Dim strFileSizeErr As String = "File Size Error. Please Retry."
        Dim strFileSizeFormat As String = String.Empty

        Dim convertedByte As Double
        Dim formattedFileSize As String

        ' Negative sizes also take this branch. A size of exactly -1 equals ConvertBytes'
        ' sentinel, so it produces the error text instead of a number.
        If fileSize < KB Then
            convertedByte = ConvertBytes(fileSize, convTo.B) ' 將fileSize從Byte → Bytes, Bytes = Byte / (1024 ^ 0), OR convertedByte = fileSize / 1
            If convertedByte = -1 Then
                strFileSizeFormat = strFileSizeErr
            Else
                ' The exact byte count is shown with thousands separators next to the rounded unit
                ' value. For example, 5,242,880 gives "5 MB (5,242,880 bytes)".
                formattedFileSize = Format(fileSize, "#,##0")
                strFileSizeFormat = String.Format("{0} bytes ({1} bytes)", Math.Round(convertedByte), formattedFileSize)
            End If
        ElseIf fileSize >= KB And fileSize < MB Then
            convertedByte = ConvertBytes(fileSize, convTo.KB) ' 將fileSize從Byte → KB, KB = Byte / (1024 ^ 1), 一比1024秒速轉換成KB數值.
            If convertedByte = -1 Then
                strFileSizeFormat = strFileSizeErr
            Else
                formattedFileSize = Format(fileSize, "#,##0")
                ' Math.Round with no digits rounds half to even, so 2560 bytes (2.5 KB) shows as
                ' "2 KB".
                strFileSizeFormat = String.Format("{0} KB ({1} bytes)", Math.Round(convertedByte), formattedFileSize)
            End If
        ElseIf fileSize >= MB And fileSize < GB Then
            convertedByte = ConvertBytes(fileSize, convTo.MB) ' 將fileSize從Byte → MB, MB = Byte / (1024 ^ 2), 一比1024的2次方秒速轉換成MB數值.
            If convertedByte = -1 Then
                strFileSizeFormat = strFileSizeErr
            Else
                formattedFileSize = Format(fileSize, "#,##0")
                ' From MB upward one decimal place is kept. For example, 1,572,864 bytes gives
                ' "1.5 MB".
                strFileSizeFormat = String.Format("{0} MB ({1} bytes)", Math.Round(convertedByte, 1), formattedFileSize)
            End If
        ElseIf fileSize >= GB And fileSize < TB Then
            convertedByte = ConvertBytes(fileSize, convTo.GB) ' 將fileSize從Byte → GB, GB = Byte / (1024 ^ 3), 一比1024的3次方秒速轉換成GB數值.
            If convertedByte = -1 Then
                strFileSizeFormat = strFileSizeErr
            Else
                formattedFileSize = Format(fileSize, "#,##0")
                strFileSizeFormat = String.Format("{0} GB ({1} bytes)", Math.Round(convertedByte, 1), formattedFileSize)
            End If
        ElseIf fileSize >= TB And fileSize < PB Then
            convertedByte = ConvertBytes(fileSize, convTo.TB) ' 將fileSize從Byte → TB, TB = Byte / (1024 ^ 4), 一比1024的4次方秒速轉換成TB數值.
            If convertedByte = -1 Then
                strFileSizeFormat = strFileSizeErr
            Else
                formattedFileSize = Format(fileSize, "#,##0")
                strFileSizeFormat = String.Format("{0} TB ({1} bytes)", Math.Round(convertedByte, 1), formattedFileSize)
            End If
        Else
            ' Sizes of a petabyte or more fall through to the same error text used for the
            ' sentinel case.
            strFileSizeFormat = "File Size Error. Please Retry."
        End If

        Return strFileSizeFormat

    End Function


    ''' <summary>
    ''' Toggles the controls that must not be used during a transfer. Abort is always the opposite
    ''' of Update, Upgrade and the close button, so only one set is usable at a time.
    ''' </summary>
    Private Sub EnableDialog(ByVal enable As Boolean)
        Util.EnableCloseButton(Me, enable)
        btnUpdate.Enabled = enable
        btnUpgrade.Enabled = enable
        btnAbort.Enabled = Not enable
    End Sub

    ''' <summary>
    ''' Refreshes the progress bar and labels from each progress event of the FTP client. The counts
    ''' include bytes that already existed locally before a resumed download, which
    ''' Step02_DownloadUpdate stores in _localDownloadedFileSize.
    ''' </summary>
    Private Sub client_Progress(ByVal sender As Object, ByVal e As Atp.IO.FileSystemProgressEventArgs) Handles client.Progress
        Try
            ' Fix truncates toward zero, so 99.9 percent shows as 99 until the event reports 100.
            progressBar.Position = CInt(Fix(e.Percentage))
            ' The received total adds the resumed local length. With a 10,000-byte remote file,
            ' 4,000 bytes already on disk and 1,000 transferred, this shows 5,000.
            lblReceivedValue.Text = ConvertSize(e.BytesTransferred + _localDownloadedFileSize)
            lblDownloadSpeedValue.Text = ConvertSize(e.BytesPerSecond)
            lblEstimatedTimeValue.Text = e.RemainingTime.ToString()
            ' Continuing that example, the remaining value is 10,000 − 1,000 − 4,000 = 5,000.
            lblRemainingValue.Text = ConvertSize(_remoteFileSize - e.BytesTransferred - _localDownloadedFileSize)
            ' DoEvents pumps pending window messages while the transfer call is still running.
            ' This lets the labels repaint and lets an Abort click reach btnAbort_Click.
            Application.DoEvents() ' yield thread before we process the next chunk
        Catch ex As Exception
            ' Any failure while formatting progress ends the whole application rather than just
            ' the download.
            MessageBox.Show(String.Format("Error when converting the file size. Please retry again.{0}{0}Smart Updater will be closed now.", ControlChars.NewLine), "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Appends a colored line to the log. Placing the caret at the end and replacing the empty
    ''' selection makes the new text take SelectionColor without recoloring earlier lines.
    ''' </summary>
    Private Sub WriteLine(ByVal str As String, ByVal color As Color)
        Dim line As String = str + ControlChars.NewLine
        txtLog.SelectionColor = color
        txtLog.SelectionStart = txtLog.Text.Length
        txtLog.SelectedText = line
        txtLog.ScrollToCaret()
    End Sub

#End Region

#Region "Check Update Related"


    ''' <summary>
    ''' Must run before UpdateLoginInfo, which writes into _loginSettings. OnLoad calls it, and Load
    ''' precedes the Shown handler that first tests the connection.
    ''' </summary>
    Private Sub LoadLoginSettings()
        _loginSettings = LoginInfo.LoadConfig()
    End Sub

    ''' <summary>
    ''' Kills every running process with the given name (no extension) and blocks until each one has
    ''' exited. If none match, the loop body never runs.
    ''' </summary>
    Private Shared Sub killProcess(ByVal strProcessName As String)
        'Step 1: User input Process name.
        Dim programProcess() As Process = Process.GetProcessesByName(strProcessName)

        'Step 2: Loop thru the Process name. If find program is running/ exist in Task Manager, it will force kill and close the program.
        Dim aProgram As New Process
        For Each aProgram In programProcess
            aProgram.Kill()
            aProgram.WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as the lookup array holds at least one process, and False when it is
    ''' empty.
    ''' </summary>
    Private Shared Function isProcessOpen(ByVal strProcessName As String) As Boolean
        'Step 1: User input Process name.
        Dim programProcess() As Process = Process.GetProcessesByName(strProcessName)

        'Step 2: Loop thru the Process name. If find program is running/ exist in Task Manager, return true else return false.
        Dim aProgram As New Process
        For Each aProgram In programProcess
            Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the folder part including the trailing backslash, so "C:\a\b.txt" gives "C:\a\".
    ''' With no backslash, the index -1 becomes 0 and the result is an empty string.
    ''' </summary>
    Public Function FolderFromFileName(ByVal FileFullPath As String) As String
        Dim idx As Integer = FileFullPath.LastIndexOfAny("\".ToCharArray())
        idx += 1
        Return FileFullPath.Substring(0, idx)
    End Function

    ''' <summary>
    ''' DoEvents is needed here because the caller goes straight into a blocking download; without
    ''' it, the new status would not paint until the transfer finished.
    ''' </summary>
    Private Sub UpdateDownloadingStatus(ByVal strStatus As String)
        lblDownloadingUpdate.Text = strStatus
        Application.DoEvents() 'Yield thread before we process the next chunk, so the Status text will be updated immediately.
    End Sub

    Private Sub HidePanelCheck()
        pnl01Check.Visible = False
        pnl02Check.Visible = False
        pnl03Check.Visible = False
    End Sub

    ''' <summary>
    ''' Probes the current FSmartFtpConnectionInfo by connecting and authenticating without showing
    ''' errors. The Finally block always disconnects and re-enables the dialog, so no connection
    ''' stays open afterwards.
    ''' </summary>
    Private Function TestFtpConnection() As Boolean
        Dim aFlag As Boolean = False
        Try
            If Not UpdateLoginInfo(True) Then
                Return False
            End If

            EnableDialog(False)

            ' A connect failure is only recorded in aFlag. The authenticate block below still
            ' runs, and its own outcome sets the final value.
            Try
                Step00_InitializeFtpLoginInfo()
                progressBar.Position = 0
                txtLog.Clear()

                client.Encoding = Encoding.[Default]
                client.Connect(_loginSettings.FtpServer, _loginSettings.FtpPort)

                _connected = True
                aFlag = True
            Catch ex As Exception
                client.Disconnect()
                _connected = False
                progressBar.Position = 0
                EnableDialog(True)
                aFlag = False
            End Try

            Try
                ' Reaching the Return with True requires Authenticate to finish without throwing.
                ' The Finally block still runs before the value is returned.
                client.Authenticate(_loginSettings.UserName, _loginSettings.Password) ' Prompt for username & password 

                aFlag = True
                Return aFlag
            Catch ex As Exception
                client.Disconnect()
                _connected = False
                progressBar.Position = 0
                EnableDialog(True)
                aFlag = False
            End Try
        Finally
            ' This runs on every path, including the early Return, so a successful probe is also
            ' disconnected.
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
        End Try
        Return aFlag
    End Function

    ''' <summary>
    ''' Connects and authenticates like TestFtpConnection, but reports errors to the user and leaves
    ''' the client connected on success. The returned _connected value tells the caller whether a
    ''' disconnect is still needed.
    ''' </summary>
    Private Function Step01_EstablishFtpConnection() As Boolean
        If Not UpdateLoginInfo(True) Then
            Return False
        End If

        EnableDialog(False)

        Try
            Step00_InitializeFtpLoginInfo()
            progressBar.Position = 0
            txtLog.Clear()

            client.Encoding = Encoding.[Default]
            client.Connect(_loginSettings.FtpServer, _loginSettings.FtpPort)

            _connected = True
        Catch ex As Exception
            Util.ShowError(ex)
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
            Return False
        End Try

        Try
            client.Authenticate(_loginSettings.UserName, _loginSettings.Password) ' Prompt for username & password 

            ' _connected is left False by the catch block below when authentication fails, so the
            ' return value reflects both steps.
            _connected = True

        Catch ex As Exception
            Util.ShowError(ex)
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
        End Try

        Return _connected
    End Function

    ''' <summary>
    ''' Connects, finds the server folder for the installed version, then finds the highest build
    ''' number above the installed one. If one exists and the user agrees, it closes the target
    ''' program and returns True. Results are kept in the shared SmartClientEmbeddedDB instance for
    ''' the download step.
    ''' </summary>
    Private Function Step01_CheckUpdateAvailable() As Boolean
        Dim aFlag As Boolean = False

        If Not UpdateLoginInfo(True) Then
            Return False
        End If

        EnableDialog(False)

        Try
            Step00_InitializeFtpLoginInfo()
            progressBar.Position = 0
            txtLog.Clear()

            client.Encoding = Encoding.[Default]
            client.Connect(_loginSettings.FtpServer, _loginSettings.FtpPort)

            _connected = True
        Catch ex As Exception
            Util.ShowError(ex)
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
            Return False
        End Try

        Try
            client.Authenticate(_loginSettings.UserName, _loginSettings.Password) ' Prompt for username & password 
        Catch ex As Exception
            Util.ShowError(ex)
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
            Return False
        End Try


        Try
            ' FtpProgramVersionPath is only assigned on a match, so when nothing matches it keeps
            ' whatever value it already held. When several names match, the last one listed wins.
            For Each fileInfo As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance().FtpProductUpdateDirectory)

                ' Matching uses the name suffix: a folder qualifies when its name ends with a
                ' hyphen followed by the installed version string.
                If fileInfo.Name.EndsWith("-" & SmartClientEmbeddedDB.Instance().ProgramToUpdateVersion) Then
                    SmartClientEmbeddedDB.Instance().FtpProgramVersionPath = fileInfo.Name
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
        End Try

        ' Starts from the installed build, so only strictly newer builds replace it and set
        ' FtpProgramBuildNoPath.
        Dim intCurrentProgramBuildNo As Integer = SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo
        Try
            If SmartClientEmbeddedDB.Instance().FtpProgramVersionPath <> String.Empty Then
                Dim intLatestBuildNo As Integer

                For Each fileInfo As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance().GetFtpProgramMatchedVersionPath())
                    ' The build number is read from the four characters at index 6 of each entry
                    ' name; for example, characters "0012" there give 12. A shorter or non-numeric
                    ' name throws, which the catch below reports.
                    intLatestBuildNo = Convert.ToInt32(fileInfo.Name.Substring(6, 4))
                    If intLatestBuildNo > intCurrentProgramBuildNo Then
                        intCurrentProgramBuildNo = intLatestBuildNo
                        SmartClientEmbeddedDB.Instance().FtpProgramBuildNoPath = fileInfo.Name
                    End If
                Next

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Latest BuildNo from Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
        End Try

        ' An update is offered only if the listing raised the build number above the installed
        ' one. Equal or older builds return False without asking.
        If intCurrentProgramBuildNo > SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo Then
            If MessageBox.Show("Updates available. Are you sure you want to continue?" & ControlChars.NewLine & ControlChars.NewLine & "NOTE: The program to be updated will be first closed before downloading the updates.", "Check Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                Try
                    lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."
                    ' The target is not killed when it is the updater itself, under either of the
                    ' two accepted names, so the running form does not end its own process.
                    If SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartUpdater" And SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionUpgrade\SmartUpdater" Then
                        killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                    End If
                    aFlag = True
                Catch ex As Exception
                    aFlag = False
                    MessageBox.Show("Failed to close the program to be updated. Please manually close the program and retry again.", "Close the Program", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                aFlag = False
            End If
        Else
            aFlag = False
        End If

        ' The first check panel is shown on every path that gets past the connect and authenticate
        ' steps, whether or not an update was found.
        pnl01Check.Visible = True

        Return aFlag
    End Function

#Region "Check Update"

    ''' <summary>
    ''' Downloads every file in the Update or Upgrade build folder into the local download path,
    ''' resuming from any partial local copy. Any value other than "Update" is treated as an
    ''' upgrade. It ends by disconnecting and re-enabling the dialog, so it expects an already
    ''' connected and authenticated client.
    ''' </summary>
    Private Sub Step02_DownloadUpdate(ByVal strProcessType As String)
        pnl02Check.Visible = False

        Try
            client.Timeout = 60000

            Dim strDownloadPath As String = ""

            If strProcessType.Equals("Update") Then
                strDownloadPath = FUpdateFtpFullPath
                ' The chosen version and build folders are copied into the shared instance so that
                ' later steps see the paths this download used.
                SmartClientEmbeddedDB.Instance().FtpProgramVersionPath = FUpdateFtpVersionPath
                SmartClientEmbeddedDB.Instance().FtpProgramBuildNoPath = FUpdateFtpBuildNoPath
            Else
                strDownloadPath = FUpgradeFtpFullPath
                SmartClientEmbeddedDB.Instance().FtpProgramVersionPath = FUpgradeFtpVersionPath
                SmartClientEmbeddedDB.Instance().FtpProgramBuildNoPath = FUpgradeFtpBuildNoPath
            End If

            ' Each entry reuses _remoteFileSize and _localDownloadedFileSize, which
            ' client_Progress reads while this file transfers.
            For Each fileInfo As FtpFileInfo In client.ListDirectory(strDownloadPath)
                'Step 01: Get Remote File's Path.
                Dim remoteFullPath As String = String.Format("{0}/{1}", strDownloadPath, fileInfo.Name)
                'Step 02: Get Remote File's File Size.
                _remoteFileSize = client.GetFileLength(remoteFullPath)
                lblFileSizeValue.Text = ConvertSize(_remoteFileSize)
                'Step 03: Get Remote File's Name. 
                Dim fileName As String = FileSystemPath.GetRemoteFileName(remoteFullPath)
                'Step 04: Get Download To Local Path. This Dir Path will be created if not exists.
                Dim strDownlaodDirectory As String = SmartClientEmbeddedDB.Instance().GetDownloadToPath()
                If Not Directory.Exists(strDownlaodDirectory) Then
                    Directory.CreateDirectory(strDownlaodDirectory)
                End If

                ' The length of an existing local file becomes the resume offset that the progress
                ' labels add in. A missing file starts the offset at zero.
                Dim localFile As New System.IO.FileInfo((Path.Combine(strDownlaodDirectory, fileName)))
                If localFile.Exists Then
                    _localDownloadedFileSize = localFile.Length
                Else 'If copied file not exists.
                    _localDownloadedFileSize = 0
                End If


                ' After the loop, this holds the local path of the last file listed.
                SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile = String.Format("{0}\{1}", strDownlaodDirectory, fileInfo.Name)
                UpdateDownloadingStatus(String.Format("Downloading [{0}]...", SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile))
                ' ResumeDownloadFile returns the bytes copied. A return of -1 is handled below by
                ' deleting the local copy and starting the whole folder over.
                Dim bytesCopied As Long = client.ResumeDownloadFile(String.Format("{0}\{1}", strDownloadPath, fileInfo.Name), Path.Combine(strDownlaodDirectory, fileName))

                If bytesCopied = -1 Then
                    MessageBox.Show("Remote file size is greater than the local file size. System will attempt redownload the file again.", "Smart Updater", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    If File.Exists(Path.Combine(strDownlaodDirectory, fileName)) Then
                        Try
                            File.Delete(Path.Combine(strDownlaodDirectory, fileName))
                            ' The restart downloads the full folder again and then disconnects,
                            ' which is why the outer loop stops right after it.
                            Step02_DownloadUpdate(strProcessType)
                            Exit For ' that call downloaded every file and disconnected
                        Catch ex As Exception
                            MessageBox.Show(String.Format("System unable to remove Incomplete Download File. Please remove it manually.{0}{1}", ControlChars.NewLine, Path.Combine(strDownlaodDirectory, fileName)), "Delete Incomplete Download File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            Next

        Catch ex As Exception
            ' Timeouts are recognised only by their message text and are not shown. Every other
            ' failure is reported, and the method still falls through to the cleanup.
            If Not ex.Message.Contains("Timeout exceeded") Then
                MessageBox.Show(ex.Message, "Download all files in Latest BuildNo path", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' The cleanup runs whether or not the loop succeeded, leaving the client disconnected and
        ' the dialog buttons back in their idle state.
        client.Disconnect()
        client.Timeout = 60000
        _connected = False
        progressBar.Position = 0
        EnableDialog(True)
    End Sub

#End Region

#End Region


#Region "Form related"

    ''' <summary>
    ''' A licence exception from the FTP component does not stop construction. It sets _exception,
    ''' which OnLoad and OnClosing check.
    ''' </summary>
    Public Sub New()
        components = Nothing
        Try
            InitializeComponent()
        Catch ex As Atp.Licensing.Ftp.UltimateLicenseException
            MessageBox.Show(ex.Message, "Error")
            _exception = True
        End Try
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Close is only requested here; the method keeps going and still loads the login settings.
        If _exception Then
            Close()
        End If
        LoadLoginSettings()
    End Sub

    ''' <summary>
    ''' On a normal close, any live transfer is cancelled, and the current connection info is copied
    ''' into _loginSettings without prompts and saved. A form that failed its licence check skips
    ''' this.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not _exception Then
            If _connected Then
                client.Cancel()
            End If
            ' Passing False suppresses validation dialogs during shutdown. The settings are saved
            ' even if validation fails.
            UpdateLoginInfo(False)
            _loginSettings.SaveConfig()
        End If
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Runs once the form is visible. It fills the product fields, chooses a working FTP server,
    ''' then downloads and shows the change log, all synchronously on the UI thread.
    ''' </summary>
    Private Sub FtpUploadDownload_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Me.Text = String.Format("{0} {1} Build {2}", "SmartUpdater", "2017.1", "0001")

        HidePanelCheck()

        ' With no input from a calling program, the updater describes itself as the program to
        ' update, using the same key=value;… layout.
        If SmartClientEmbeddedDB.Instance().ExternalProgramInputParam = String.Empty Then
            SmartClientEmbeddedDB.Instance().ExternalProgramInputParam = "ProgramName=SmartUpdater;ProgramVersion=2017.1;ProgramBuild=0001;ProgramPath=" & Application.ExecutablePath
        End If

        txtProgramName.Text = SmartClientEmbeddedDB.Instance().ProgramToUpdateName
        txtProgramVersion.Text = SmartClientEmbeddedDB.Instance().ProgramToUpdateVersion
        txtProgramBuild.Text = SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo.ToString()
        txtProgramToUpdatePath.Text = SmartClientEmbeddedDB.Instance().ProgramToUpdatePath

        ' PadLeft keeps the build at four digits in the caption, so build 12 shows as "0012".
        gc01CheckAvailableUpdate.Text = "1. Product Information (" & SmartClientEmbeddedDB.Instance().ReadableProductName & " " & SmartClientEmbeddedDB.Instance().ProgramToUpdateVersion & " Build " & SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo.ToString.PadLeft(4, "0"c) & ")"

#Region "Initial FtpLoginInfo for Self-Updating..."

        ' TestFtpConnection reads these values through UpdateLoginInfo, so each server must be
        ' fully assigned before it is tested.
        FSmartFtpConnectionInfo = New SmartFtpConnectionInfo 'Setup up FTP connection info.

        With FSmartFtpConnectionInfo
            .FtpServerAddress = "ftp.primary-updates.example"
            .FtpServerPort = 21
            .FtpServerUserName = "updateuser"
            .FtpServerPassword = "<PRIMARY_FTP_PASSWORD>"
            ' The primary server is tried first and the secondary only if the primary probe fails.
            ' Each probe disconnects afterwards, so a later step must connect again.
            If Not TestFtpConnection() Then ' Test ftp connection if failed to connect to primary ftp then connect to secondary ftp.
                .FtpServerAddress = "ftp.secondary-updates.example"
                .FtpServerPort = 23688
                .FtpServerUserName = "updateuser2"
                .FtpServerPassword = "<SECONDARY_FTP_PASSWORD>"
                If Not TestFtpConnection() Then ' Test ftp connection if failed to connect to secondary ftp then shut down the system.
                    lblConnectionStatus.Text = "Server Temporary Unavailable. Please Try Again Later."
                    lblConnectionStatus.ForeColor = Color.Red

                    ' When both probes fail, the primary settings are restored so that later
                    ' connects and the saved configuration point at the primary server.
                    .FtpServerAddress = "ftp.primary-updates.example"
                    .FtpServerPort = 21
                    .FtpServerUserName = "updateuser"
                    .FtpServerPassword = "<PRIMARY_FTP_PASSWORD>"
                Else
                    lblConnectionStatus.Text = "Connected to Secondary Ftp Server."
                    lblConnectionStatus.ForeColor = Color.Green
                End If
            Else
                lblConnectionStatus.Text = "Connected."
                lblConnectionStatus.ForeColor = Color.Green
            End If
        End With

#End Region

        ' The change log is fetched after a server has been chosen; if neither server answered,
        ' the primary settings are in place.
        Step00_DownloadProductChangeLog()
        SmartClientEmbeddedDB.Instance().LoadProductChangeLog(ucProductChangeLog)

    End Sub

    ''' <summary>
    ''' Removes the temporary files held by the shared instance whenever the form closes, including
    ''' after a failed licence check.
    ''' </summary>
    Private Sub FtpUploadDownload_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        SmartClientEmbeddedDB.Instance().CleanTemporaryFiles()
    End Sub

    ''' <summary>
    ''' Ctrl+Alt+Q toggles the hidden parameter tab. Ctrl+Alt+R asks for a product name and opens
    ''' the report download dialog for it.
    ''' </summary>
    Private Sub FtpUploadDownload_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Alt And e.Control And e.KeyCode = Keys.Q Then
            tpProgramParameter.PageVisible = Not tpProgramParameter.PageVisible
        ElseIf e.Alt And e.Control And e.KeyCode = Keys.R Then
            Dim strInputProductName As String = InputBox("Please input product name (TouchPOS/TouchFNB/TNP)", "Online Report Format")
            ' The comparison is case-insensitive through ToUpper. A cancelled InputBox returns an
            ' empty string and lands in the invalid-name message.
            If strInputProductName.ToUpper = "TOUCHPOS" Or strInputProductName.ToUpper = "TOUCHFNB" Or strInputProductName.ToUpper = "TNP" Then
                Using frmReportFormat As New FtpPOSReportDownload(strInputProductName)
                    frmReportFormat.ShowDialog()
                End Using
            Else
                MessageBox.Show("Invalid input of product name. Please try again.", "Online Report Format", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel stops the transfer running inside Step02_DownloadUpdate. That method's catch and
    ''' cleanup then disconnect and re-enable the buttons.
    ''' </summary>
    Private Sub btnAbort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbort.Click
        progressBar.Position = 0
        client.Cancel()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate.Click
        DoVersionUpdate()
    End Sub
    Private Sub btnUpgrade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpgrade.Click
        DoVersionUpgrade()
    End Sub

    ''' <summary>
    ''' Copies the active FSmartFtpConnectionInfo into _loginSettings and validates the port range
    ''' and host name. It returns False on the first failure, showing a message only when showError
    ''' is True.
    ''' </summary>
    Private Function UpdateLoginInfo(ByVal showError As Boolean) As Boolean
        _loginSettings.FtpServer = FSmartFtpConnectionInfo.FtpServerAddress
        _loginSettings.FtpPort = FSmartFtpConnectionInfo.FtpServerPort
        _loginSettings.UserName = FSmartFtpConnectionInfo.FtpServerUserName
        _loginSettings.Password = FSmartFtpConnectionInfo.FtpServerPassword

        Dim port As Integer
        Try
            port = _loginSettings.FtpPort
        Catch ex As Exception
            If showError Then
                Util.ShowError(ex, "Invalid Port")
            End If
            Return False
        End Try
        ' Valid ports are 0 through 65535 inclusive; anything outside that range is rejected.
        If port < 0 OrElse port > 65535 Then
            If showError Then
                MessageBox.Show("Invalid port number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If
        If _loginSettings.FtpServer.Length = 0 Then
            If showError Then
                MessageBox.Show("Host name cannot be empty", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End If

        ' Passive mode and UTF-8 are set on every successful call, so values loaded from the saved
        ' configuration do not persist.
        _loginSettings.PasvMode = True
        _loginSettings.Utf8Encoding = True

        Return True
    End Function

    ''' <summary>
    ''' Applies the transfer options to the client before each connect. It reads PasvMode, so it
    ''' must follow UpdateLoginInfo.
    ''' </summary>
    Private Sub Step00_InitializeFtpLoginInfo()
        client.MaxDownloadSpeed = 0
        client.MaxUploadSpeed = 0

        ' This is always True here, because UpdateLoginInfo forces PasvMode on before this method
        ' is called.
        client.Passive = _loginSettings.PasvMode

        client.Timeout = 60000

        client.KeepAliveDuringTransfer = False
        client.KeepAliveInterval = 600

        ' Binary mode copies the downloaded files byte for byte, with no line-ending translation.
        client.TransferType = FileTransferType.Binary
    End Sub

#End Region

End Class
