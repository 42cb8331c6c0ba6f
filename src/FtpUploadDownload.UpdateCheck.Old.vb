Imports Atp
Imports Atp.Net
Imports Atp.IO

Imports System.Text
Imports System.IO


Imports System.Threading
Imports System.Security.Cryptography

Partial Public Class FtpUploadDownload
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Logs in if the client is not already connected, fills the update and upgrade tables, and
    ''' sums up what was found. It then downloads the product change log next to the executable and
    ''' loads it into the change-log control. Every exit, including login failures, passes through
    ''' the CleanUp label.
    ''' </summary>
    Private Sub Step00_DownloadProductChangeLog()
        '[01] Check Connection Status
        If Not client.IsConnected Then
            ' When validation fails, the method returns before the dialog is disabled, so nothing
            ' needs undoing.
            If Not UpdateLoginInfo(True) Then Exit Sub
            EnableDialog(False)
            '[02] Try to Connect
            Try
                UpdateDownloadingStatus("Connecting to server...")
                Step00_InitializeFtpLoginInfo()

                progressBar.Position = 0
                txtLog.Clear()
                client.Encoding = System.Text.Encoding.Default
                ' Disconnecting before Connect clears any half-open session left over from an
                ' earlier attempt.
                client.Disconnect()

                client.Connect(_loginSettings.FtpServer, _loginSettings.FtpPort)

                _connected = True
            Catch ex As Exception
                Util.ShowError(ex)
                ' GoTo skips both the table retrieval and the change-log download, but still
                ' resets the connection and the labels.
                GoTo CleanUp
            End Try
            '[03] Try to Login
            Try
                UpdateDownloadingStatus("Logging in...")

                client.Authenticate(_loginSettings.UserName, _loginSettings.Password)
            Catch ex As Exception
                Util.ShowError(ex)
                GoTo CleanUp
            End Try
            '[04] Get Program to Update version & filename(if).
            Try
                UpdateDownloadingStatus("Searching update files...")

                ' This pass only reports, in the label, each name containing the change-log file
                ' name; the exact name match used for the download comes later.
                For Each fileinfo As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductChangeLogDirectory)
                    If fileinfo.Name.Contains(SmartClientEmbeddedDB.Instance.FtpProductChangeLogFileName) Then
                        lblDownloadingUpdate.Text = "Found update: " & fileinfo.Name
                    End If
                Next
            Catch ex As Exception
                Util.ShowError(ex)
                GoTo CleanUp
            End Try
        End If

        '[04 A]
        Me.RetrieveAvailableUpdates()
        '[04 B]
        Me.RetrieveAvailableUpgrades()

        ' The four branches cover every combination of the two flags. Each message puts the update
        ' line first and the upgrade line after a line break.
        If FIsUpdateAvailable And FIsUpgradeAvailable Then
            Me.lblCheckAvailableUpdate.Text = String.Format("Update found for {0}{1}Upgrade found for {2}", FUpdateVersionDisplayText, vbCrLf, FUpgradeVersionDisplayText)
        ElseIf FIsUpdateAvailable And Not FIsUpgradeAvailable Then
            Me.lblCheckAvailableUpdate.Text = String.Format("Update found for {0}{1}No Upgrade available.", FUpdateVersionDisplayText, vbCrLf)
        ElseIf Not FIsUpdateAvailable And FIsUpgradeAvailable Then
            Me.lblCheckAvailableUpdate.Text = String.Format("No update available.{0}Upgrade found for {1}", vbCrLf, FUpgradeVersionDisplayText)
        ElseIf Not FIsUpdateAvailable And Not FIsUpgradeAvailable Then
            Me.lblCheckAvailableUpdate.Text = "No updates or upgrades available."
        End If

        '[05] Download selected version.
        Me.pnl01Check.Visible = True

        ' Sets a 60-second timeout for the change-log listing and download.
        client.Timeout = 60000
        Try
            '---------------------------------------------------------------------------------------------
            '[10] Process Product Change log directory
            For Each fileinfo As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductChangeLogDirectory)

                ' Only an exact name match is downloaded, unlike the Contains test above, and Exit
                ' For stops after the first such file.
                If fileinfo.Name = SmartClientEmbeddedDB.Instance.FtpProductChangeLogFileName Then
                    Dim pathToFile As String

                    _remoteFileSize = client.GetFileLength(fileinfo.FullName)
                    Me.lblFileSizeValue.Text = ConvertSize(_remoteFileSize)

                    Dim zipFileName As String = FileSystemPath.GetRemoteFileName(fileinfo.FullName)
                    pathToFile = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
                    SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile = String.Format("{0}\{1}", pathToFile, fileinfo.Name)

                    '----------------------------------------------------------------------------- 
                    UpdateDownloadingStatus("Downloading [" + SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile + "]...")
                    ' The file is saved in the executable's folder under its remote name,
                    ' replacing any earlier copy. The change log is read from there right after.
                    client.DownloadFile(fileinfo.FullName, System.IO.Path.Combine(pathToFile, zipFileName))

                    UpdateDownloadingStatus("Downloaded: " + SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile)
                    '-----------------------------------------------------------------------------

                    '' Read Product Change Log
                    SmartClientEmbeddedDB.Instance.LoadProductChangeLog(Me.ucProductChangeLog)
                    Exit For
                End If
            Next
            '---------------------------------------------------------------------------------------------
        Catch ex As Exception
            If Not ex.Message.Contains("Timeout exceeded") Then
                MessageBox.Show(String.Format("Failed to download product change log. Please try again{0}{0}{1}", vbCrLf, ex.ToString), "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

' The shared exit for success and failure: it disconnects, restores the timeout, clears the
' connected flag and resets every transfer label to "-" before re-enabling the controls.
CleanUp:
        client.Disconnect()
        client.Timeout = 60000

        _connected = False

        Me.progressBar.Position = 0

        UpdateDownloadingStatus("[Status]")
        Me.lblFileSizeValue.Text = "-"
        Me.lblReceivedValue.Text = "-"
        Me.lblEstimatedTimeValue.Text = "-"
        Me.lblRemainingValue.Text = "-"
        Me.lblDownloadSpeedValue.Text = "-"

        EnableDialog(True)
    End Sub

    ''' <summary>
    ''' Fills dtUpgrade with one row per server version higher than the installed one, each pointing
    ''' at that version's highest build. It then marks the single highest version-and-build row as
    ''' latest and copies its paths into the upgrade fields that Step02_DownloadUpdate reads.
    ''' </summary>
    Public Sub RetrieveAvailableUpgrades()
        Me.dsFtpDirectory.Tables("dtUpgrade").Clear()
        Me.dsFtpDirectory.Tables("dtUpgrade").AcceptChanges()

        ' The prefix is added only for the time of this search; Finally removes it on every exit,
        ' including after an error.
        SmartClientEmbeddedDB.Instance.ProgramToUpdateName = "VersionUpgrade/" & SmartClientEmbeddedDB.Instance.ProgramToUpdateName
        Try
            Dim row As DataRow = Nothing
            Dim tdrowCount As Integer
            For Each fileinfo As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductUpdateDirectory)
                ' Versions are compared as decimals taken from the text after the first "-":
                ' "X-2.6" gives 2.6, which beats an installed "2.5". A name without a "-" throws
                ' and ends the whole search through the Catch.
                If Convert.ToDecimal(fileinfo.Name.Split("-"c)(1)) > Convert.ToDecimal(SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion) Then

                    Dim tempFullName As String = String.Empty
                    For Each buildInfo As FtpFileInfo In client.ListDirectory(fileinfo.FullName)
                        ' Keeps the highest build, whatever the listing order.
                        If tempFullName <> String.Empty AndAlso Convert.ToInt32(buildInfo.Name.Replace("Build ", String.Empty)) < Convert.ToInt32(tempFullName.Split("/"c).Last().Replace("Build ", String.Empty)) Then Continue For
                        tempFullName = buildInfo.FullName
                    Next

                    ' If a version directory holds no builds, tempFullName stays empty and the
                    ' splits below throw, which ends the search through the Catch.
                    row = Nothing
                    row = Me.dsFtpDirectory.Tables("dtUpgrade").NewRow()
                    row("FullName") = tempFullName
                    ' For a full name such as "/dir/X-2.6/Build 12", the text after the first "-"
                    ' gives Name "2.6" and BuildNo "Build 12". This holds only while no earlier
                    ' part of the path contains a "-".
                    row("Name") = tempFullName.Split("-"c)(1).Split("/"c)(0)
                    row("BuildNo") = tempFullName.Split("-"c)(1).Split("/"c)(1)
                    row("IsLatest") = "N" ' Not All Latest, Only the highest row will add "Y"

                    row("FtpVersionName") = fileinfo.Name
                    Me.dsFtpDirectory.Tables("dtUpgrade").Rows.Add(row)
                    Me.dsFtpDirectory.AcceptChanges()
                End If
            Next

            tdrowCount = 0
            ' The order is by version and then by build number, so LastOrDefault picks the highest
            ' pair. With an empty table it is Nothing, and no row is marked.
            Dim latestRow As DataRow = Me.dsFtpDirectory.Tables("dtUpgrade").Rows.Cast(Of DataRow)().OrderBy(Function(r) Convert.ToDecimal(r("Name"))).ThenBy(Function(r) Convert.ToInt32(r("BuildNo").ToString().Replace("Build ", String.Empty))).LastOrDefault()
            For Each tRow As DataRow In Me.dsFtpDirectory.Tables("dtUpgrade").Rows
                tdrowCount = tdrowCount + 1
                If tRow Is latestRow Then
                    tRow.BeginEdit()
                    tRow("IsLatest") = "Y"
                    tRow.EndEdit()

                    Me.FUpgradeVersionDisplayText = String.Format("{0} {1}", tRow("Name"), tRow("BuildNo"))
                    Me.FUpgradeFtpFullPath = tRow("FullName").ToString()
                    Me.FUpgradeFtpVersionPath = tRow("FtpVersionName").ToString()
                    Me.FUpgradeFtpBuildNoPath = tRow("BuildNo").ToString()

                End If
            Next

            ' The flag comes from the row count; the latest row's paths are set only when at least
            ' one row exists.
            Me.FIsUpgradeAvailable = Me.dsFtpDirectory.Tables("dtUpgrade").Rows.Count > 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SmartClientEmbeddedDB.Instance.ProgramToUpdateName = SmartClientEmbeddedDB.Instance.ProgramToUpdateName.Replace("VersionUpgrade/", String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Fills dtUpdate with every build under the server directory for the installed version whose
    ''' number is above the installed build. The highest of them is marked latest, and its paths are
    ''' copied into the update fields. FIsUpdateAvailable is reset first, so it stays False if the
    ''' search throws.
    ''' </summary>
    Public Sub RetrieveAvailableUpdates()
        Me.dsFtpDirectory.Tables("dtUpdate").Clear()
        Me.dsFtpDirectory.Tables("dtUpdate").AcceptChanges()
        Me.FIsUpdateAvailable = False
        Try
            Dim row As DataRow = Nothing
            Dim tdrowCount As Integer
            Dim iBuildNo As Integer
            Dim tempFullName As String
            For Each fileinfo As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductUpdateDirectory)
                ' Only an exact version match counts here, unlike the decimal comparison in
                ' RetrieveAvailableUpgrades; "2.50" does not match "2.5".
                If fileinfo.Name.Split("-"c)(1) = SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion Then
                    tempFullName = String.Empty
                    For Each buildInfo As FtpFileInfo In client.ListDirectory(fileinfo.FullName)
                        '-----------------------
                        tempFullName = buildInfo.FullName
                        ' "/dir/X-2.5/Build 14" yields 14, so with installed build 12 a row is
                        ' added, and with installed build 14 it is not.
                        iBuildNo = Convert.ToInt32(tempFullName.Split("-"c)(1).Split("/"c)(1).Replace("Build ", String.Empty))
                        If iBuildNo > SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo Then
                            row = Nothing
                            row = Me.dsFtpDirectory.Tables("dtUpdate").NewRow()
                            row("FullName") = tempFullName
                            row("Name") = tempFullName.Split("-"c)(1).Split("/"c)(0)
                            row("BuildNo") = tempFullName.Split("-"c)(1).Split("/"c)(1)
                            row("IsLatest") = "N" ' Not All Latest, Only the highest row will add "Y"


                            row("FtpVersionName") = fileinfo.Name
                            Me.dsFtpDirectory.Tables("dtUpdate").Rows.Add(row)
                            Me.dsFtpDirectory.AcceptChanges()
                        End If
                    Next
                    ' Only the first directory matching the installed version is searched.
                    Exit For
                End If
            Next

            tdrowCount = 0
            ' Only build numbers are compared, because every row here shares one version; the
            ' highest build becomes the latest row.
            Dim latestRow As DataRow = Me.dsFtpDirectory.Tables("dtUpdate").Rows.Cast(Of DataRow)().OrderBy(Function(r) Convert.ToInt32(r("BuildNo").ToString().Replace("Build ", String.Empty))).LastOrDefault()
            For Each tRow As DataRow In Me.dsFtpDirectory.Tables("dtUpdate").Rows
                tdrowCount = tdrowCount + 1
                If tRow Is latestRow Then
                    tRow.BeginEdit()
                    tRow("IsLatest") = "Y"
                    tRow.EndEdit()

                    Me.FUpdateVersionDisplayText = String.Format("{0} {1}", tRow("Name"), tRow("BuildNo"))
                    Me.FUpdateFtpFullPath = tRow("FullName").ToString()
                    Me.FUpdateFtpVersionPath = tRow("FtpVersionName").ToString()
                    Me.FUpdateFtpBuildNoPath = tRow("BuildNo").ToString()

                End If
            Next

            Me.FIsUpdateAvailable = Me.dsFtpDirectory.Tables("dtUpdate").Rows.Count > 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
