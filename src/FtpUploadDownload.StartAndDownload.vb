Imports Atp.Net
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.IO
Imports System.Security.Permissions
Imports System.Text
Imports System.Threading

Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When _exception is not set, any connection in progress is cancelled first. The current
    ''' server settings are then copied into _loginSettings with error dialogs suppressed, and saved
    ''' before the base close handling runs.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        If Not _exception Then
            If _connected Then
                client.Cancel()
            End If
            ' The False return for an invalid port or empty host is ignored here; SaveConfig runs
            ' either way, with whatever fields were copied before validation stopped.
            UpdateLoginInfo(False)
            _loginSettings.SaveConfig()
        End If
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Writes the running program's name, version, build and hotfix as one line to Version.txt in
    ''' the startup folder, replacing any earlier content because append is False. A failure to open
    ''' or write the file is ignored, so startup goes on.
    ''' </summary>
    Private Sub DoWriteVersionFile()
        Dim strVersionFile As String = String.Format("{0}\Version.txt", Application.StartupPath)
        Try
            Dim writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strVersionFile, False)
            writer.Write(String.Format("{0} {1} Build {2} Hotfix {3}", SmartClientEmbeddedDB.SmartProgramName, SmartClientEmbeddedDB.SmartProgramVersion, SmartClientEmbeddedDB.SmartProgramBuild, SmartClientEmbeddedDB.SmartProgramHotfix))
            writer.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs once when the form first appears, in this order: write the version file, set the title,
    ''' fill the product fields, pick a working FTP server, then start the update check.
    ''' </summary>
    Private Sub FtpUploadDownload_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DoWriteVersionFile()
        Me.Text = String.Format("{0} {1} Build {2} (Hotfix {3})", SmartClientEmbeddedDB.SmartProgramName, SmartClientEmbeddedDB.SmartProgramVersion, SmartClientEmbeddedDB.SmartProgramBuild, SmartClientEmbeddedDB.SmartProgramHotfix)

        Call HidePanelCheck()
        ' When no input parameters were supplied, this program describes itself as
        ' semicolon-separated key=value pairs, using its own name, version, build and executable
        ' path.
        If SmartClientEmbeddedDB.Instance.ExternalProgramInputParam = String.Empty Then
            SmartClientEmbeddedDB.Instance.ExternalProgramInputParam = (
                "ProgramName=" & SmartClientEmbeddedDB.SmartProgramName & ";" &
                "ProgramVersion=" & SmartClientEmbeddedDB.SmartProgramVersion & ";" &
                "ProgramBuild=" & SmartClientEmbeddedDB.SmartProgramBuild & ";" &
                "ProgramPath=" & Application.ExecutablePath & ";" &
                "SystemCurrentVersion=" & SmartClientEmbeddedDB.SmartProgramVersion & ";" &
                "SystemCurrentBuild=" & SmartClientEmbeddedDB.SmartProgramBuild
            )
        End If

        ' These fields show the program and system to be updated, not this program. Build and
        ' hotfix numbers are converted to text as they are.
        Me.txtProgramName.Text = SmartClientEmbeddedDB.Instance.ProgramToUpdateName
        Me.txtProgramVersion.Text = SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion
        Me.txtProgramBuild.Text = SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo.ToString
        Me.txtProgramHotfix.Text = SmartClientEmbeddedDB.Instance.ProgramToUpdateHotfixNo.ToString
        Me.txtProgramToUpdatePath.Text = SmartClientEmbeddedDB.Instance.ProgramToUpdatePath

        Me.txtDBVersion.Text = SmartClientEmbeddedDB.Instance.SystemToUpdateVersion
        Me.txtDBBuild.Text = SmartClientEmbeddedDB.Instance.SystemToUpdateBuildNo.ToString
        Me.txtDBHotfix.Text = SmartClientEmbeddedDB.Instance.SystemToUpdateHotfixNo.ToString

        ' The hotfix number is added to the group caption only when it is above zero. Build and
        ' hotfix are padded to four digits, so build 12 with hotfix 3 reads "Build 0012 Hotfix
        ' 0003".
        If SmartClientEmbeddedDB.Instance.ProgramToUpdateHotfixNo > 0 Then
            Me.gc01CheckAvailableUpdate.Text = (
                "1. Product Information (" &
                $"{SmartClientEmbeddedDB.Instance.ReadableProductName} " &
                $"{SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion}" &
                $" Build {SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo.ToString.PadLeft(4, "0"c)}" &
                $" Hotfix {SmartClientEmbeddedDB.Instance.ProgramToUpdateHotfixNo.ToString.PadLeft(4, "0"c)}" &
            ")")
        Else
            Me.gc01CheckAvailableUpdate.Text = (
                "1. Product Information (" &
                $"{SmartClientEmbeddedDB.Instance.ReadableProductName} " &
                $"{SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion}" &
                $" Build {SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo.ToString.PadLeft(4, "0"c)}" &
            ")")
        End If

        ' A fresh connection object is created each time the form is shown, so the primary server
        ' is always tried first.
        FSmartFtpConnectionInfo = New SmartFtpConnectionInfo
        With FSmartFtpConnectionInfo
            .FtpServerAddress = "ftp.primary.example"
            .FtpServerPort = 21
            .FtpServerUserName = "ftpclient01"
            .FtpServerPassword = "<FTP_PASSWORD>"

            ' When the primary server fails the test, the secondary server's settings replace it
            ' and are tested too.
            If TestFtpConnection() = False Then
                .FtpServerAddress = "ftp.secondary.example"
                .FtpServerPort = 23688
                .FtpServerUserName = "ftpclient02"
                .FtpServerPassword = "<SECONDARY_FTP_PASSWORD>"

                ' If both servers fail, the status turns red and the primary settings are put
                ' back. Later connects, and the settings saved in OnClosing through
                ' UpdateLoginInfo, then use the primary server.
                If TestFtpConnection() = False Then
                    Me.lblConnectionStatus.Text = "Server Temporary Unavailable. Please Try Again Later."
                    Me.lblConnectionStatus.ForeColor = Color.Red

                    .FtpServerAddress = "ftp.primary.example"
                    .FtpServerPort = 21
                    .FtpServerUserName = "ftpclient01"
                    .FtpServerPassword = "<FTP_PASSWORD>"
                Else
                    Me.lblConnectionStatus.Text = "Connected to Secondary Ftp Server."
                    Me.lblConnectionStatus.ForeColor = Color.Green
                End If
            Else
                Me.lblConnectionStatus.Text = "Connected."
                Me.lblConnectionStatus.ForeColor = Color.Green
            End If
        End With

        ' The update check starts whatever the connection result was; only the status label shows
        ' that no server answered.
        Call Step00_CheckAvailableUpdates()
    End Sub

    ''' <summary>
    ''' Runs on every close, including when _exception is set and OnClosing skips saving the
    ''' settings.
    ''' </summary>
    Private Sub FtpUploadDownload_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call SmartClientEmbeddedDB.Instance.CleanTemporaryFiles()
    End Sub

    Private Sub FtpUploadDownload_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Alt+Q shows or hides the program-parameter tab page; each press flips its current
        ' visibility.
        If e.Alt And e.Control And e.KeyCode = Keys.Q Then
            Me.tpProgramParameter.PageVisible = Not (Me.tpProgramParameter.PageVisible)
        ElseIf e.Alt And e.Control And e.KeyCode = Keys.R Then
            Dim strProductName As String = InputBox("Please input product name (TouchPOS/TouchFNB/TNP)", "Online Report Format")

            ' The name is compared in upper case, so "touchpos", "TouchPOS" and "TOUCHPOS" all
            ' match. Any other input shows an error and opens no dialog.
            If strProductName.ToUpper() = "TOUCHPOS" Or strProductName.ToUpper() = "TOUCHFNB" Or strProductName.ToUpper() = "TNP" Then
                ' The report dialog is modal and is disposed by Using once it closes.
                Using ftpPosReportDownload As New FtpPOSReportDownload(strProductName)
                    ftpPosReportDownload.ShowDialog()
                End Using
            Else
                MessageBox.Show("Invalid input of product name. Please try again.", "Online Report Format", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The progress bar is reset before Cancel, so the bar is back at zero even if cancelling
    ''' raises events or takes time.
    ''' </summary>
    Private Sub btnAbort_Click(sender As Object, e As EventArgs) Handles btnAbort.Click
        Me.progressBar.Position = 0
        Me.client.Cancel()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Call DoVersionUpdate()
    End Sub

    Private Sub btnUpgrade_Click(sender As Object, e As EventArgs) Handles btnUpgrade.Click
        Call DoVersionUpgrade()
    End Sub

    Private Sub btnHotFix_Click(sender As Object, e As EventArgs) Handles btnHotFix.Click
        Call DoVersionHotfix()
    End Sub

    ''' <summary>
    ''' Copies FSmartFtpConnectionInfo into _loginSettings and then validates it. It returns False
    ''' for an invalid port or an empty host; showError decides whether a dialog explains why.
    ''' Passive mode and UTF-8 are set only when validation passes.
    ''' </summary>
    Private Function UpdateLoginInfo(ByVal showError As Boolean) As Boolean
        With _loginSettings
            .FtpServer = FSmartFtpConnectionInfo.FtpServerAddress
            .FtpPort = FSmartFtpConnectionInfo.FtpServerPort
            .UserName = FSmartFtpConnectionInfo.FtpServerUserName
            .Password = FSmartFtpConnectionInfo.FtpServerPassword

            Dim port As Integer
            ' Reading the port is guarded so that an exception from the FtpPort getter counts as
            ' an invalid port rather than escaping.
            Try
                port = .FtpPort
            Catch ex As Exception
                If (showError) Then
                    Util.ShowError(ex, "Invalid Port")
                End If
                Return False
            End Try

            ' Valid ports are 0 to 65535 inclusive; for example, 70000 fails here.
            If (port < 0) OrElse (port > 65535) Then
                If (showError) Then
                    MessageBox.Show("Invalid port number", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If

            If (.FtpServer.Length = 0) Then
                If (showError) Then
                    MessageBox.Show("Host name cannot be empty", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If

            .PasvMode = True
            .Utf8Encoding = True
        End With
        Return True
    End Function

    ''' <summary>
    ''' Applies fixed transfer settings to the client before every connect. Passive is copied from
    ''' _loginSettings.PasvMode, so this must run after UpdateLoginInfo has set it.
    ''' </summary>
    Private Sub Step00_InitializeFtpLoginInfo()
        With Me.client
            .MaxDownloadSpeed = 0
            .MaxUploadSpeed = 0
            .Passive = _loginSettings.PasvMode
            .Timeout = 60000    '1 minutes
            .KeepAliveDuringTransfer = False
            .KeepAliveInterval = 600     '10 minutes
            ' Binary mode keeps the downloaded bytes unchanged, with no line-ending conversion by
            ' FTP.
            .TransferType = Atp.IO.FileTransferType.Binary
        End With
    End Sub

#Region "FTP Use Case"
    ''' <summary>
    ''' Connects and then logs in using the validated _loginSettings, and returns True only when
    ''' both steps succeed. On success the dialog stays disabled and the connection stays open for
    ''' the caller.
    ''' </summary>
    Private Function Step01_EstablishFtpConnection() As Boolean
        If Not UpdateLoginInfo(True) Then
            Return False
        End If

        ' Controls stay disabled while connecting; every failure path below re-enables them.
        EnableDialog(False)

        Try
            Call Step00_InitializeFtpLoginInfo()

            progressBar.Position = 0
            txtLog.Clear()
            client.Encoding = Encoding.Default
            client.Connect(_loginSettings.FtpServer, _loginSettings.FtpPort)

            _connected = True
        Catch ex As Exception
            Util.ShowError(ex)

            ' Disconnect runs even when Connect failed partway, so the client is left in a known
            ' disconnected state before the method returns False.
            client.Disconnect()
            _connected = False

            progressBar.Position = 0
            EnableDialog(True)
            Return False
        End Try

        Try
            client.Authenticate(_loginSettings.UserName, _loginSettings.Password)

            _connected = True
        Catch ex As Exception
            ' A login failure leaves _connected False, and the final Return reports that.
            Util.ShowError(ex)

            client.Disconnect()
            _connected = False

            progressBar.Position = 0
            EnableDialog(True)
        End Try

        Return _connected
    End Function

    ''' <summary>
    ''' Connects, finds the server version directory that matches the installed version, and finds
    ''' the highest build in it above the installed build. If one exists, it asks the user whether
    ''' to go on and closes the program to be updated. It returns True only when a newer build
    ''' exists, the user answers Yes, and closing the program does not throw.
    ''' </summary>
    Private Function Step01_CheckUpdateAvailable() As Boolean
        Dim blnResult As Boolean = False

        If Not UpdateLoginInfo(True) Then
            Return False
        End If

        EnableDialog(False)

        Try
            Call Step00_InitializeFtpLoginInfo()

            progressBar.Position = 0
            txtLog.Clear()
            client.Encoding = Encoding.Default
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
            client.Authenticate(_loginSettings.UserName, _loginSettings.Password)
        Catch ex As Exception
            Util.ShowError(ex)

            client.Disconnect()
            _connected = False

            progressBar.Position = 0
            EnableDialog(True)
            Return False
        End Try

        Try
            For Each fileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductUpdateDirectory)
                ' A version directory matches when its name ends in "-" plus the installed
                ' version; "X-2.5" matches version "2.5". If several names match, the last one
                ' listed is kept.
                If fileInfo.Name.EndsWith("-" & SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion) Then
                    SmartClientEmbeddedDB.Instance.FtpProgramVersionPath = fileInfo.Name
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)

            client.Disconnect()
            _connected = False

            progressBar.Position = 0
            EnableDialog(True)
        End Try

        ' The search starts from the installed build, so only strictly higher builds are recorded.
        ' If none is found, FtpProgramBuildNoPath keeps its earlier value and the comparison below
        ' fails.
        Dim intLatestProgramBuildNo As Integer = SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo

        Try
            If SmartClientEmbeddedDB.Instance.FtpProgramVersionPath <> String.Empty Then
                For Each fileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.GetFtpProgramMatchedVersionPath)
                    ' The build number is taken from the four characters after the first six;
                    ' "Build 0123" yields 123. Shorter names or non-digit text throw, which goes
                    ' to the Catch below.
                    Dim intProgramBuildNo As Integer = Convert.ToInt32(fileInfo.Name.Substring(6, 4))

                    If intProgramBuildNo > intLatestProgramBuildNo Then
                        intLatestProgramBuildNo = intProgramBuildNo
                        SmartClientEmbeddedDB.Instance.FtpProgramBuildNoPath = fileInfo.Name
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

        If intLatestProgramBuildNo > SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo Then
            Dim result As DialogResult = MessageBox.Show("Updates available. Are you sure you want to continue?" &
                                                         vbCrLf &
                                                         vbCrLf &
                                                         "NOTE: The program to be updated will be first closed before downloading the updates.",
                                                         "Check Update",
                                                         MessageBoxButtons.YesNo,
                                                         MessageBoxIcon.Question,
                                                         MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                Try
                    Me.lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."

                    ' The process is not stopped when the target is this updater under either
                    ' name, or any case of SMARTERP. For every other target, the process named
                    ' after the target's executable file, without its extension, is stopped.
                    If (Not SmartClientEmbeddedDB.Instance.ProgramToUpdateName = "SmartUpdater") And
                        (Not SmartClientEmbeddedDB.Instance.ProgramToUpdateName = "VersionUpgrade\SmartUpdater") And
                        (Not SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTERP") Then
                        killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                    End If
                    blnResult = True
                Catch ex As Exception
                    blnResult = False
                    MessageBox.Show("Failed to close the program to be updated. Please manually close the program and retry again.",
                                    "Close the Program",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                End Try
            Else
                blnResult = False
            End If
        Else
            blnResult = False
        End If

        ' The result panel is shown on every path that reaches the end, but not after the early
        ' returns for a failed login.
        pnl01Check.Visible = True
        Return blnResult
    End Function

    ''' <summary>
    ''' Downloads every file in the chosen server folder into the local folder for this process
    ''' type, then disconnects. strProcessType must be "Update", "Upgrade" or "Hotfix" (the match is
    ''' case-sensitive). The paths each type uses come from RetrieveAvailableUpdates,
    ''' RetrieveAvailableUpgrades, or the hotfix search.
    ''' </summary>
    Private Sub Step02_DownloadUpdate(ByVal strProcessType As String)
        pnl02Check.Visible = False

        Dim strTotalFtpDownloadPath As String

        Try
            client.Timeout = 60000 '60 seconds

            strTotalFtpDownloadPath = ""
            ' The shared FTP path fields are overwritten to match the chosen type. Update and
            ' Upgrade clear the hotfix path so that an earlier hotfix choice does not carry over.
            If strProcessType.Equals("Update") Then
                strTotalFtpDownloadPath = FUpdateFtpFullPath
                SmartClientEmbeddedDB.Instance.FtpProgramVersionPath = FUpdateFtpVersionPath
                SmartClientEmbeddedDB.Instance.FtpProgramBuildNoPath = FUpdateFtpBuildNoPath
                SmartClientEmbeddedDB.Instance.FtpProgramHotfixNoPath = String.Empty
            ElseIf strProcessType.Equals("Upgrade") Then
                strTotalFtpDownloadPath = FUpgradeFtpFullPath
                SmartClientEmbeddedDB.Instance.FtpProgramVersionPath = FUpgradeFtpVersionPath
                SmartClientEmbeddedDB.Instance.FtpProgramBuildNoPath = FUpgradeFtpBuildNoPath
                SmartClientEmbeddedDB.Instance.FtpProgramHotfixNoPath = String.Empty
            ElseIf strProcessType.Equals("Hotfix") Then
                strTotalFtpDownloadPath = FHotFixFtpFullPath
                SmartClientEmbeddedDB.Instance.FtpProgramVersionPath = FHotFixFtpVersionPath
                SmartClientEmbeddedDB.Instance.FtpProgramBuildNoPath = FHotFixFtpBuildNoPath
                SmartClientEmbeddedDB.Instance.FtpProgramHotfixNoPath = FHotFixFtpHotfixNoPath
            End If

            For Each fileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(strTotalFtpDownloadPath)

                Dim remotePath As String = String.Format("{0}/{1}", strTotalFtpDownloadPath, fileInfo.Name)
                ' The remote size is stored on the form before each file transfer, so the size
                ' label and any progress shown refer to the current file.
                Me._remoteFileSize = client.GetFileLength(remotePath)
                lblFileSizeValue.Text = ConvertSize(_remoteFileSize)

                Dim localFileName As String = Atp.IO.FileSystemPath.GetRemoteFileName(remotePath)
                ' The local folder is created when missing; CreateDirectory also creates any
                ' missing parent folders.
                Dim localPath As String = SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType)
                If Not System.IO.Directory.Exists(localPath) Then
                    System.IO.Directory.CreateDirectory(localPath)
                End If

                ' for empty local downloaded file size
                Dim localFileInfo As New FileInfo(Path.Combine(localPath, localFileName))
                ' The size of a partial local file is recorded before the resume, or zero when
                ' none exists, so a resumed transfer starts from the bytes already on disk.
                If localFileInfo.Exists Then
                    Me._localDownloadedFileSize = localFileInfo.Length
                Else
                    Me._localDownloadedFileSize = 0
                End If

                ' FtpDownloadedZipFile ends up holding the last file downloaded, since each pass
                ' through the loop overwrites it.
                SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile = $"{localPath}\{fileInfo.Name}"
                UpdateDownloadingStatus($"Downloading [{SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile}]...")

                ' The return value -1 is checked below; the comment that follows it describes that
                ' case.
                Dim bytesDownloaded As Long = client.ResumeDownloadFile(
                    $"{strTotalFtpDownloadPath}\{fileInfo.Name}",
                    Path.Combine(localPath, localFileName)
                )
                '========================================================================================================
                'If bytesDownloaded = -1 On the ftp download perform below
                ' 1. Alert user remote file size is greater than local file size check local file for possible corrupted file
                ' 2. Program will attempt to re-download
                ' 3. If File exists on local, it will be Deleted
                '========================================================================================================
                If bytesDownloaded = -1 Then
                    MessageBox.Show("Remote file size is greater than the local file size. System will attempt redownload the file again.", "Smart Updater", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    If File.Exists(Path.Combine(localPath, localFileName)) Then
                        Try
                            File.Delete(Path.Combine(localPath, localFileName))
                            ' The retry starts again from the directory listing, with the bad
                            ' local file gone. A file whose delete fails is not retried.
                            Step02_DownloadUpdate(strProcessType)
                            Exit For ' that call downloaded every file and disconnected
                        Catch ex As Exception
                            MessageBox.Show($"System unable to remove Incomplete Download File. Please remove it manually.{vbCrLf}{Path.Combine(localPath, localFileName)}",
                            "Delete Incomplete Download File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If

                End If

            Next
        Catch ex As Exception
            ' Errors whose message contains "Timeout exceeded" are not shown; all other errors are
            ' reported, and the method still goes on to clean up.
            If Not ex.Message.Contains("Timeout exceeded") Then
                MessageBox.Show(ex.Message, "Download all files in Latest BuildNo path", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' Cleanup runs after success or any caught error: disconnect, restore the 60-second
        ' timeout, clear the connected flag, reset the bar and re-enable the controls.
        client.Disconnect()
        client.Timeout = 60000  '1 minutes
        _connected = False

        progressBar.Position = 0
        EnableDialog(True)
    End Sub

#End Region


End Class
