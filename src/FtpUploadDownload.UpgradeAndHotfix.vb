Imports System.Windows.Forms
Imports System.IO
Imports Atp.IO
Imports Atp.Net
Imports System.Security.Cryptography.X509Certificates

Imports System.Text

Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the form's inputs into the shared settings instance. If the last check set
    ''' FIsUpgradeAvailable and the user confirms, it connects, closes the target program, downloads
    ''' the upgrade and applies it. The flag and FUpgradeVersionDisplayText come from
    ''' RetrieveAvailableUpgrades during Step00_CheckAvailableUpdates, and this method never
    ''' refreshes them, so it acts on the result of the most recent check.
    ''' </summary>
    Private Sub DoVersionUpgrade()
        HidePanelCheck()
        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = txtProgramName.Text
        SmartClientEmbeddedDB.Instance().ProgramToUpdateVersion = txtProgramVersion.Text
        ' CInt throws on an empty or non-numeric build box. This runs before the Try, so that
        ' exception is not caught by this method.
        SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo = CInt(txtProgramBuild.Text)
        SmartClientEmbeddedDB.Instance().ProgramToUpdatePath = txtProgramToUpdatePath.Text

        ' Step01 and Step02 run while the stored name carries this prefix. It is removed before
        ' Step03 and again in the Finally, so the name ends unprefixed on every path through the
        ' Try, including the early Exit Sub.
        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = "VersionUpgrade\" & SmartClientEmbeddedDB.Instance().ProgramToUpdateName

        ' Each run starts with an empty version path.
        SmartClientEmbeddedDB.Instance.FtpProgramVersionPath = ""

        pnl01Check.Visible = True

        Try

            ' The check happens only after the settings are overwritten above, so a declined or
            ' unavailable upgrade still leaves the new form values stored.
            If FIsUpgradeAvailable Then
                If MessageBox.Show($"Upgrade available for version ({FUpgradeVersionDisplayText}).{vbCrLf}Are you sure you want to continue?{vbCrLf}{vbCrLf}NOTE: The program to be upgraded will be first closed before downloading the upgrades.",
                                   "Check Upgrade", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' If the connection fails, nothing is closed or downloaded. The user gets an
                    ' error box and the method falls through to the Finally.
                    If Step01_EstablishFtpConnection() Then

                        Try
                            lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."
                            ' Both the plain and the prefixed forms of the four names are listed
                            ' because the prefix was added above. These programs are never closed.
                            ' For any other name, the process name is the file name of
                            ' ProgramToUpdatePath without its extension: "C:\Apps\Foo.exe" gives
                            ' "Foo".
                            If SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartUpdater" And _
                                SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionUpgrade\SmartUpdater" And _
                                SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartERP" And _
                                SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionUpgrade\SmartERP" Then
                                killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                            End If
                        Catch ex As Exception
                            ' Exit Sub skips the download. The outer Finally still runs and
                            ' removes the prefix.
                            MessageBox.Show($"Failed to close the program to be updated. Please manually close the program and retry again.", "Close the Program", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End Try

                        ' DoVersionHotfix calls the same steps with "Hotfix" in place of
                        ' "Upgrade".
                        Step02_DownloadUpdate("Upgrade")

                        UpdateDownloadingStatus($"Downloaded: {SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile}")

                        pnl02Check.Visible = True
                        ' The prefix is removed here so that Step03 sees the plain program name.
                        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = SmartClientEmbeddedDB.Instance().ProgramToUpdateName.Replace("VersionUpgrade\", "")

                        UpdateDownloadingStatus("Upgrade downloaded. Please wait while system applying new upgrades...")
                        Step03_ApplyNewUpdates("Upgrade")
                    Else
                        MessageBox.Show("Unable to connect to Ftp. Please try agan.", "Ftp Connection Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Else
                MessageBox.Show("No upgrade available.", "Check Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' This catches failures from the download and apply steps and shows the full exception
            ' text, stack trace included.
            MessageBox.Show($"Unable to perform version upgrade. Please try again{vbCrLf}{vbCrLf}{ex.ToString()}", "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Only the backslash form is removed here. The Retrieve methods add and strip their
            ' own forward-slash prefix.
            SmartClientEmbeddedDB.Instance().ProgramToUpdateName = SmartClientEmbeddedDB.Instance().ProgramToUpdateName.Replace("VersionUpgrade\", "")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors DoVersionUpgrade step for step, with a different availability flag, display text,
    ''' name prefix and mode string. It relies on FIsHotFixAvailable and FHotFixVersionDisplayText
    ''' as set by RetrieveAvailableHotfix during the last check.
    ''' </summary>
    Private Sub DoVersionHotfix()
        HidePanelCheck()
        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = txtProgramName.Text
        SmartClientEmbeddedDB.Instance().ProgramToUpdateVersion = txtProgramVersion.Text
        ' As in the upgrade path, a non-numeric build text throws before the Try is entered.
        SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo = CInt(txtProgramBuild.Text)
        SmartClientEmbeddedDB.Instance().ProgramToUpdatePath = txtProgramToUpdatePath.Text

        ' The backslash prefix stays on the name through the connect and download steps and is
        ' removed before Step03.
        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = "VersionHotfix\" & SmartClientEmbeddedDB.Instance().ProgramToUpdateName

        SmartClientEmbeddedDB.Instance.FtpProgramVersionPath = ""

        pnl01Check.Visible = True


        Try
            If FIsHotFixAvailable Then
                If MessageBox.Show($"Hotfix available for version ({FHotFixVersionDisplayText}).{vbCrLf}Are you sure you want to continue?{vbCrLf}{vbCrLf}NOTE: The program to be applied for hotfix will be first closed before downloading the content.",
                                   "Check Hotfix", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    If Step01_EstablishFtpConnection() Then

                        Try
                            lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."
                            ' The list includes the prefixed hotfix forms because of the prefix
                            ' added above. A name in this list is never closed.
                            If SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartUpdater" And _
                                SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionHotfix\SmartUpdater" And _
                                SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartERP" And _
                                SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionHotfix\SmartERP" Then
                                killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                            End If
                        Catch ex As Exception
                            MessageBox.Show($"Failed to close the program to be updated. Please manually close the program and retry again.", "Close the Program", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' The Finally below still runs and removes the prefix.
                            Exit Sub
                        End Try

                        Step02_DownloadUpdate("Hotfix")

                        UpdateDownloadingStatus($"Downloaded: {SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile}")

                        pnl02Check.Visible = True
                        ' Step03 gets the plain name, just as in the upgrade path.
                        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = SmartClientEmbeddedDB.Instance().ProgramToUpdateName.Replace("VersionHotfix\", "")

                        UpdateDownloadingStatus("Hotfix downloaded. Please wait while system applying new hotfix...")
                        Step03_ApplyNewUpdates("Hotfix")
                    Else
                        MessageBox.Show("Unable to connect to Ftp. Please try agan.", "Ftp Connection Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Else
                MessageBox.Show("No hotfix available.", "Check Hotfix", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show($"Unable to perform version hotfix. Please try again{vbCrLf}{vbCrLf}{ex.ToString()}", "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The name is restored on every exit from the Try, whether it succeeds, fails or
            ' returns early.
            SmartClientEmbeddedDB.Instance().ProgramToUpdateName = SmartClientEmbeddedDB.Instance().ProgramToUpdateName.Replace("VersionHotfix\", "")
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure the client is connected and logged in, then runs the three Retrieve methods in
    ''' order and shows one summary of their flags. It always ends at DisconnectClient, which
    ''' disconnects and resets the progress and status labels. If a connection already exists, the
    ''' login steps are skipped, but the client is still disconnected at the end.
    ''' </summary>
    Private Sub Step00_CheckAvailableUpdates()

        If Not client.IsConnected Then
            ' If the login info update returns False, the method returns before the dialog is
            ' disabled. Nothing is disconnected or reset.
            If Not Me.UpdateLoginInfo(True) Then
                Return
            End If
            ' The dialog stays disabled until the cleanup block re-enables it. Every path after
            ' this line reaches that block.
            Me.EnableDialog(False)

            Try
                UpdateDownloadingStatus("Connecting to server...")
                Step00_InitializeFtpLoginInfo()

                Me.progressBar.Position = 0
                Me.txtLog.Clear()

                ' The encoding is set before connecting so that directory listings are decoded
                ' with it.
                client.Encoding = Encoding.Default
                ' Disconnecting first drops any earlier session before the new Connect.
                Me.client.Disconnect()
                client.Connect(Me._loginSettings.FtpServer, Me._loginSettings.FtpPort)
                Me._connected = True

            Catch ex As Exception
                Util.ShowError(ex)
                ' A connect failure jumps straight to the cleanup. The Retrieve methods do not
                ' run, so the availability flags and FUpgrade/FHotFix fields keep their values
                ' from any earlier check.
                GoTo DisconnectClient
            End Try

            Try
                UpdateDownloadingStatus("Logging in...")
                ' An authentication failure takes the same cleanup path as a connect failure.
                client.Authenticate(Me._loginSettings.UserName, Me._loginSettings.Password)
            Catch ex As Exception
                Util.ShowError(ex)
                GoTo DisconnectClient
            End Try
        End If

        ' Each Retrieve method catches its own exceptions and shows an error box. A failure in one
        ' therefore does not stop the next. All three share the client and dsFtpDirectory, and
        ' each restores ProgramToUpdateName before returning.
        RetrieveAvailableUpdates()
        ' The hotfix and upgrade methods save the name before adding their own prefixes, then
        ' restore it in their Finally blocks. Each one therefore starts from the plain name.
        RetrieveAvailableHotfix()
        RetrieveAvailableUpgrades()

        ' A blank line separates the updates, hot fixes and upgrades parts of the summary.
        Dim sbMessage As New StringBuilder

        If FIsUpdateAvailable Then
            sbMessage.AppendLine($"Update found for {FUpdateVersionDisplayText}")
        Else
            sbMessage.AppendLine("No updates available.")
        End If
        sbMessage.AppendLine("")

        If FIsHotFixAvailable Then
            sbMessage.AppendLine($"Hot fixes found for {FHotFixVersionDisplayText}")
        Else
            sbMessage.AppendLine("No hot fixes available.")
        End If
        sbMessage.AppendLine("")

        If FIsUpgradeAvailable Then
            sbMessage.AppendLine($"Upgrade found for {FUpgradeVersionDisplayText}")
        Else
            sbMessage.AppendLine("No upgrades available.")
        End If

        ' The summary replaces the label text and shows the check panel.
        lblCheckAvailableUpdate.Text = sbMessage.ToString()
        pnl01Check.Visible = True

        ' The success path sets the timeout and then falls through into the label, so the cleanup
        ' below runs after both success and failure.
        client.Timeout = 60000
DisconnectClient:
        ' The client is disconnected here on every path, even when it was already connected on
        ' entry.
        client.Disconnect()
        client.Timeout = 60000
        _connected = False

        ' These lines reset the progress bar and transfer labels to their idle values before the
        ' dialog is re-enabled.
        progressBar.Position = 0
        Me.UpdateDownloadingStatus("[Status]")
        Me.lblFileSizeValue.Text = "-"
        Me.lblReceivedValue.Text = "-"
        Me.lblEstimatedTimeValue.Text = "-"
        Me.lblRemainingValue.Text = "-"
        Me.lblDownloadSpeedValue.Text = "-"
        Me.EnableDialog(True)

    End Sub

    ''' <summary>
    ''' Fills dtUpgrade with candidate builds from version directories whose names are
    ''' "something-version", depending on how the program version compares with the system version.
    ''' It then marks one row IsLatest="Y" and copies that row into the FUpgrade fields that
    ''' DoVersionUpgrade displays. FIsUpgradeAvailable is True whenever any row was added.
    ''' </summary>
    Public Sub RetrieveAvailableUpgrades()
        dsFtpDirectory.Tables("dtUpgrade").Clear()
        dsFtpDirectory.Tables("dtUpgrade").AcceptChanges()
        FIsUpgradeAvailable = False

        ' The unprefixed name is kept for the special-name check after the loop, because the
        ' stored name is changed next.
        Dim strProgramName As String = SmartClientEmbeddedDB.Instance.ProgramToUpdateName
        ' The directory listing below is read while the stored name carries this prefix. The
        ' Finally removes it.
        SmartClientEmbeddedDB.Instance.ProgramToUpdateName = "VersionUpgrade/" & SmartClientEmbeddedDB.Instance.ProgramToUpdateName

        Try
            ' Both versions are parsed as decimals, so "1.5" becomes 1.5. An unparsable value
            ' jumps to the Catch, leaving the table empty and the flag False.
            Dim decProgramLatestVer As Decimal = Convert.ToDecimal(SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion)
            Dim decSystemLatestVer As Decimal = Convert.ToDecimal(SmartClientEmbeddedDB.Instance.SystemToUpdateVersion)
            ' After the loop this holds the version from the last directory in listing order, not
            ' the highest one. Only the special-name branch below reads it.
            Dim decFTPDownloadVerQueried As Decimal = 0

            Dim ftpProgramDirListResults = client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductUpdateDirectory)
            For Each fi As Atp.Net.FtpFileInfo In ftpProgramDirListResults

                ' For "App-1.6" this gives 1.6. A name without "-" throws, and the Catch ends the
                ' whole scan.
                Dim decProgramUpdateVer As Decimal = Convert.ToDecimal(fi.Name.Split("-")(1))
                decFTPDownloadVerQueried = decProgramUpdateVer

                'If latest program version number = latest system version number (means no system version update), 
                '   check against all the program update which larger than the program version in Smartclient computer 
                'Else if latest program version number < latest system version number (means got system version update), 
                '   check agains tables[dtUpdate] VersionNo which match the current system version and get download the list of update 
                '   if Program Update version less than System version update, just ignore it
                '   if Program Update version equal to system version update, check whether the version larger than the current program version number
                '       - Get those program update version which larger than program version in smartclient computer, list into tables[dtUpdate]
                'Endif
                If SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion < SmartClientEmbeddedDB.Instance.SystemToUpdateVersion Then

                    ' This is the branch where the program version is behind the system version.
                    ' For example, with program 1.4, system 1.5 and directories 1.3, 1.5 and 1.6:
                    ' 1.3 adds nothing, 1.5 adds only the build equal to SystemToUpdateBuildNo,
                    ' and 1.6 adds every build it lists.
                    If decProgramUpdateVer > Convert.ToDecimal(SmartClientEmbeddedDB.Instance.SystemToUpdateVersion) Then

                        Dim strUpgradeFullPathFtpPath As String = String.Empty
                        Dim strUpgradeVersionFtpPath As String = String.Empty
                        Dim strUpgradeBuildNoFtpPath As String = String.Empty

                        ' A build path such as ".../App-1.6/Build 7" splits into version "1.6" and
                        ' build "Build 7". The build keeps its prefix so the display text reads
                        ' naturally.
                        For Each smartClientFtpProgramFileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(fi.FullName)
                            strUpgradeFullPathFtpPath = smartClientFtpProgramFileInfo.FullName
                            strUpgradeVersionFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(0)
                            strUpgradeBuildNoFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(1)

                            Dim datRow As DataRow = Nothing
                            datRow = dsFtpDirectory.Tables("dtUpgrade").NewRow()
                            datRow("FullName") = strUpgradeFullPathFtpPath
                            datRow("Name") = strUpgradeVersionFtpPath
                            datRow("BuildNo") = strUpgradeBuildNoFtpPath
                            ' Every row starts as "N". At most one is marked "Y" after the loop,
                            ' except in the special-name path.
                            datRow("IsLatest") = "N"
                            datRow("FtpVersionName") = fi.Name
                            dsFtpDirectory.Tables("dtUpgrade").Rows.Add(datRow)
                            dsFtpDirectory.AcceptChanges()
                        Next

                    ElseIf decProgramUpdateVer = Convert.ToDecimal(SmartClientEmbeddedDB.Instance.SystemToUpdateVersion) Then


                        Dim strUpgradeFullPathFtpPath As String = String.Empty
                        Dim strUpgradeVersionFtpPath As String = String.Empty
                        Dim strUpgradeBuildNoFtpPath As String = String.Empty

                        For Each smartClientFtpProgramFileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(fi.FullName)
                            strUpgradeFullPathFtpPath = smartClientFtpProgramFileInfo.FullName
                            strUpgradeVersionFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(0)
                            strUpgradeBuildNoFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(1)

                            ' In the directory for the system version, only the build equal to the
                            ' system build number is offered.
                            If Convert.ToInt32(strUpgradeBuildNoFtpPath.Replace("Build ", String.Empty)) = SmartClientEmbeddedDB.Instance().SystemToUpdateBuildNo Then
                                Dim datRow As DataRow = Nothing
                                datRow = dsFtpDirectory.Tables("dtUpgrade").NewRow()
                                datRow("FullName") = strUpgradeFullPathFtpPath
                                datRow("Name") = strUpgradeVersionFtpPath
                                datRow("BuildNo") = strUpgradeBuildNoFtpPath
                                datRow("IsLatest") = "N"
                                datRow("FtpVersionName") = fi.Name
                            dsFtpDirectory.Tables("dtUpgrade").Rows.Add(datRow)
                            dsFtpDirectory.AcceptChanges()
                        End If

                        Next

                    End If

                ElseIf SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion = SmartClientEmbeddedDB.Instance.SystemToUpdateVersion Then

                    ' Means already latest System Version Update, but filter only for those the Program Version longer than current Program Version

                    If decProgramUpdateVer > Convert.ToDecimal(SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion) Then

                        ' These variables are reset for each version directory. Each qualifying
                        ' version therefore adds at most one row: its highest build.
                        Dim strUpgradeFullPathFtpPath As String = String.Empty
                        Dim strUpgradeVersionFtpPath As String = String.Empty
                        Dim strUpgradeBuildNoFtpPath As String = String.Empty

                        For Each smartClientFtpProgramFileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(fi.FullName)
                            ' Keeps the highest build, whatever the listing order.
                            If strUpgradeBuildNoFtpPath <> String.Empty AndAlso Convert.ToInt32(smartClientFtpProgramFileInfo.Name.Replace("Build ", String.Empty)) < Convert.ToInt32(strUpgradeBuildNoFtpPath.Replace("Build ", String.Empty)) Then Continue For
                            strUpgradeFullPathFtpPath = smartClientFtpProgramFileInfo.FullName
                            strUpgradeVersionFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(0)
                            strUpgradeBuildNoFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(1)

                        Next

                        ' An empty version directory leaves the path empty, and no row is added.
                        If strUpgradeFullPathFtpPath <> String.Empty Then
                            Dim datRow As DataRow = Nothing
                            datRow = dsFtpDirectory.Tables("dtUpgrade").NewRow()
                            datRow("FullName") = strUpgradeFullPathFtpPath
                            datRow("Name") = strUpgradeVersionFtpPath
                            datRow("BuildNo") = strUpgradeBuildNoFtpPath
                            datRow("IsLatest") = "N"
                            datRow("FtpVersionName") = fi.Name
                            dsFtpDirectory.Tables("dtUpgrade").Rows.Add(datRow)
                            dsFtpDirectory.AcceptChanges()
                        End If

                    End If

                ElseIf (SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion > SmartClientEmbeddedDB.Instance.SystemToUpdateVersion) Then

                    ' Just filter the program update number have to larger than program update version number from smartclient running
                    If decProgramUpdateVer > Convert.ToDecimal(SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion) Then

                        ' When the program version is ahead of the system version, the handling
                        ' matches the equal case: only versions above the program version qualify,
                        ' with one row for the highest build of each.
                        Dim strUpgradeFullPathFtpPath As String = String.Empty
                        Dim strUpgradeVersionFtpPath As String = String.Empty
                        Dim strUpgradeBuildNoFtpPath As String = String.Empty

                        For Each smartClientFtpProgramFileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(fi.FullName)
                            ' Keeps the highest build, whatever the listing order.
                            If strUpgradeBuildNoFtpPath <> String.Empty AndAlso Convert.ToInt32(smartClientFtpProgramFileInfo.Name.Replace("Build ", String.Empty)) < Convert.ToInt32(strUpgradeBuildNoFtpPath.Replace("Build ", String.Empty)) Then Continue For
                            strUpgradeFullPathFtpPath = smartClientFtpProgramFileInfo.FullName
                            strUpgradeVersionFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(0)
                            strUpgradeBuildNoFtpPath = strUpgradeFullPathFtpPath.Split("-")(1).Split("/")(1)

                        Next

                        ' An empty listing adds no row for this version.
                        If strUpgradeFullPathFtpPath <> String.Empty Then
                            Dim datRow As DataRow = Nothing
                            datRow = dsFtpDirectory.Tables("dtUpgrade").NewRow()
                            datRow("FullName") = strUpgradeFullPathFtpPath
                            datRow("Name") = strUpgradeVersionFtpPath
                            datRow("BuildNo") = strUpgradeBuildNoFtpPath
                            datRow("IsLatest") = "N"
                            datRow("FtpVersionName") = fi.Name
                            dsFtpDirectory.Tables("dtUpgrade").Rows.Add(datRow)
                            dsFtpDirectory.AcceptChanges()
                        End If

                    End If

                End If
            Next

            ' The highest version, then build, is the latest, whatever the listing order.
            Dim latestRow As DataRow = dsFtpDirectory.Tables("dtUpgrade").Rows.Cast(Of DataRow)().OrderBy(Function(r) Convert.ToDecimal(r("Name"))).ThenBy(Function(r) Convert.ToInt32(r("BuildNo").ToString().Replace("Build ", String.Empty))).LastOrDefault()

            ' Marks the chosen row and copies it into the FUpgrade fields. Only the special-name
            ' path can mark several rows; if it does, the fields end up holding the last one
            ' marked.
            For Each xDr As DataRow In dsFtpDirectory.Tables("dtUpgrade").Rows

                ' This uses the name saved before the prefix was added. The upper-casing makes the
                ' match ignore case.
                If strProgramName.ToUpper.Equals("DYNAMOD") Then
                    ' The target version is the system version if that is ahead of the program,
                    ' otherwise the last-listed directory's version. For example, program 1.4,
                    ' system 1.5, last listed 1.6 gives target 1.5; program 1.5, system 1.5, last
                    ' listed 1.6 gives 1.6. If the last-listed version is not above the program
                    ' version, no row is marked.
                    If decFTPDownloadVerQueried > decProgramLatestVer Then
                        Dim decCompareUpdateVer As Decimal = 0
                        If decSystemLatestVer > decProgramLatestVer Then
                            decCompareUpdateVer = decSystemLatestVer
                        Else
                            decCompareUpdateVer = decFTPDownloadVerQueried
                        End If

                        ' The row's Name holds the version text, such as "1.5", which is compared
                        ' as a decimal.
                        If decCompareUpdateVer = Convert.ToDecimal(xDr("Name")) Then
                            xDr.BeginEdit()
                            xDr("IsLatest") = "Y"
                            xDr.EndEdit()
                            FUpgradeVersionDisplayText = $"{xDr("Name")} {xDr("BuildNo")}"
                            FUpgradeFtpFullPath = xDr("FullName").ToString
                            FUpgradeFtpVersionPath = xDr("FtpVersionName").ToString
                            FUpgradeFtpBuildNoPath = xDr("BuildNo").ToString
                        End If
                    End If
                Else
                    ' This is a reference comparison with the row picked by the ordering above.
                    ' Exactly one row matches when the table has any rows.
                    If xDr Is latestRow Then
                        xDr.BeginEdit()
                        xDr("IsLatest") = "Y"
                        xDr.EndEdit()
                        FUpgradeVersionDisplayText = $"{xDr("Name")} {xDr("BuildNo")}"
                        FUpgradeFtpFullPath = xDr("FullName").ToString
                        FUpgradeFtpVersionPath = xDr("FtpVersionName").ToString
                        FUpgradeFtpBuildNoPath = xDr("BuildNo").ToString
                    End If
                End If

            Next
            ' Availability depends only on whether rows were added, not on whether one was marked
            ' "Y".
            FIsUpgradeAvailable = (dsFtpDirectory.Tables("dtUpgrade").Rows.Count) > 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Both forward-slash prefixes are removed, so the next Retrieve method sees the plain
            ' name, even after an exception.
            SmartClientEmbeddedDB.Instance.ProgramToUpdateName = SmartClientEmbeddedDB.Instance.ProgramToUpdateName.Replace("VersionUpgrade/", String.Empty).Replace("VersionHotfix/", String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' Looks only in the version directory equal to the program version, then only in the build
    ''' directory equal to the program build number. There it lists entries shaped like
    ''' ".../App-1.5/Build 42/Hotfix 3" whose hotfix number is above the program's. Each becomes a
    ''' dtHotfix row, and one row is then marked IsLatest="Y" and copied into the FHotFix fields.
    ''' </summary>
    Public Sub RetrieveAvailableHotfix()
        dsFtpDirectory.Tables("dtHotfix").Clear()
        dsFtpDirectory.Tables("dtHotfix").AcceptChanges()

        ' The plain name is kept for the special-name check, because the stored name is prefixed
        ' next.
        Dim strProgramName As String = SmartClientEmbeddedDB.Instance.ProgramToUpdateName
        SmartClientEmbeddedDB.Instance.ProgramToUpdateName = "VersionHotfix/" & SmartClientEmbeddedDB.Instance.ProgramToUpdateName

        Try
            ' "Hotfix" numbers are compared as integers. An unparsable value goes to the Catch.
            Dim intProgramHotFixNo As Integer = Convert.ToInt32(SmartClientEmbeddedDB.Instance.ProgramToUpdateHotfixNo)
            Dim intTargetHotfixNo As Integer = Convert.ToInt32(SmartClientEmbeddedDB.Instance.SystemToUpdateHotfixNo)
            ' After the scan this holds the number of the last hotfix entry parsed, whether or not
            ' it was above the program's hotfix. Only the special-name path reads it.
            Dim intNewHotFixNo As Integer = 0
            Dim intNewHotFixNoDownload As Integer = 0

            Dim ftpProgramDirListResults = client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductUpdateDirectory)

            For Each fi As Atp.Net.FtpFileInfo In ftpProgramDirListResults
                Dim decProgramUpdateVer As Decimal = Convert.ToDecimal(fi.Name.Split("-")(1))
                ' Only an exact version match is searched. For example, program version 1.5
                ' matches "App-1.5" but not "App-1.6".
                If Convert.ToDecimal(SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion) = decProgramUpdateVer Then

                    Dim strFtpVerFullPath As String = String.Empty
                    Dim strUpdateVersionFtpPath As String = String.Empty
                    Dim strUpdateBuildNoFtpPath As String = String.Empty
                    Dim strUpdateSoftwareCustomisationFtpPath As String = String.Empty
                    Dim strUpdateHotFixFtpPath As String = String.Empty

                    For Each smartClientFtpProgramVersionDirectory As Atp.Net.FtpFileInfo In client.ListDirectory(fi.FullName)
                        strFtpVerFullPath = smartClientFtpProgramVersionDirectory.FullName
                        Dim strFtpVerFullPathSplit1() As String = strFtpVerFullPath.Split("-")

                        ' Paths with anything but exactly one "-" are skipped silently here. In
                        ' RetrieveAvailableUpdates such paths throw instead.
                        If strFtpVerFullPathSplit1.Length = 2 Then
                            Dim strFtpVerFullPathSplit2() As String = strFtpVerFullPathSplit1(1).Split("/")
                            strUpdateVersionFtpPath = strFtpVerFullPathSplit2(0)
                            strUpdateBuildNoFtpPath = strFtpVerFullPathSplit2(1)

                            ' Only the build directory equal to the program's own build number is
                            ' opened.
                            If Convert.ToInt32(strUpdateBuildNoFtpPath.Replace("Build ", String.Empty)) = SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo Then

                                For Each smartClientFtpProgramFileInfo As Atp.Net.FtpFileInfo In client.ListDirectory(smartClientFtpProgramVersionDirectory.FullName)
                                    strFtpVerFullPath = smartClientFtpProgramFileInfo.FullName
                                    Dim strFtpVerFullPathSplit3() As String = strFtpVerFullPath.Split("-")
                                    If strFtpVerFullPathSplit3.Length = 2 Then
                                        Dim strFtpVerFullPathSplit4() As String = strFtpVerFullPathSplit3(1).Split("/")
                                        ' Three parts means version, build and hotfix. For
                                        ' example, "1.5/Build 42/Hotfix 3" gives "1.5", "Build 42"
                                        ' and "Hotfix 3", and hotfix number 3.
                                        If strFtpVerFullPathSplit4.Length = 3 Then
                                            strUpdateVersionFtpPath = strFtpVerFullPathSplit4(0)
                                            strUpdateBuildNoFtpPath = strFtpVerFullPathSplit4(1)
                                            strUpdateHotFixFtpPath = strFtpVerFullPathSplit4(2)

                                            Dim intBuildNo As Integer = Convert.ToInt32(strUpdateBuildNoFtpPath.Replace("Build ", String.Empty))
                                            intNewHotFixNo = Convert.ToInt32(strUpdateHotFixFtpPath.Replace("Hotfix ", String.Empty))

                                            ' Only hotfixes newer than the installed one become
                                            ' rows. With installed hotfix 2, entries 1 and 2 are
                                            ' skipped and 3 is added.
                                            If intNewHotFixNo > SmartClientEmbeddedDB.Instance.ProgramToUpdateHotfixNo Then

                                                Dim datRow As DataRow = Nothing
                                                datRow = dsFtpDirectory.Tables("dtHotfix").NewRow()
                                                datRow("FullName") = strFtpVerFullPath
                                                datRow("Name") = strUpdateVersionFtpPath
                                                datRow("BuildNo") = strUpdateBuildNoFtpPath
                                                ' The "Hotfix " prefix is kept in the stored value
                                                ' for the display text. It is stripped again
                                                ' wherever the number is compared.
                                                datRow("HotfixNo") = strUpdateHotFixFtpPath
                                                datRow("IsLatest") = "N"
                                                datRow("FtpVersionName") = fi.Name
                                                dsFtpDirectory.Tables("dtHotfix").Rows.Add(datRow)
                                                dsFtpDirectory.AcceptChanges()
                                            End If
                                        End If
                                    End If
                                Next
                                ' Once the matching build directory has been scanned, the
                                ' remaining builds of this version are not examined.
                                Exit For
                            End If
                        End If
                    Next

                End If

            Next

            ' The highest hotfix is the latest, whatever the listing order.
            Dim latestRow As DataRow = dsFtpDirectory.Tables("dtHotfix").Rows.Cast(Of DataRow)().OrderBy(Function(r) Convert.ToInt32(r("HotfixNo").ToString().Replace("Hotfix ", String.Empty))).LastOrDefault()
            ' Marks the chosen hotfix row and copies it into the FHotFix fields.
            For Each xDr As DataRow In dsFtpDirectory.Tables("dtHotfix").Rows
                If strProgramName.ToUpper.Equals("DYNAMOD") Then
                    If intNewHotFixNo > intProgramHotFixNo Then
                        Dim intUpdateHotfixNo As Integer = 0
                        ' The target is the system hotfix number if it is ahead of the program's,
                        ' otherwise the last-parsed number. For example, program 2, system 4, last
                        ' parsed 5 marks "Hotfix 4"; program 2, system 2, last parsed 5 marks
                        ' "Hotfix 5".
                        If intTargetHotfixNo > intProgramHotFixNo Then
                            intUpdateHotfixNo = intTargetHotfixNo
                        Else
                            intUpdateHotfixNo = intNewHotFixNo
                        End If

                        Dim intHotFixNoSystem = Convert.ToInt32(xDr("HotfixNo").ToString.Replace("Hotfix ", String.Empty))

                        If intUpdateHotfixNo = intHotFixNoSystem Then
                            xDr.BeginEdit()
                            xDr("IsLatest") = "Y"
                            xDr.EndEdit()
                            FHotFixVersionDisplayText = $"{xDr("Name").ToString} {xDr("BuildNo").ToString} {xDr("HotfixNo").ToString}"
                            FHotFixFtpFullPath = xDr("FullName").ToString
                            FHotFixFtpVersionPath = xDr("FtpVersionName").ToString
                            FHotFixFtpBuildNoPath = xDr("BuildNo").ToString
                            FHotFixFtpHotfixNoPath = xDr("HotfixNo").ToString
                        End If
                    End If
                Else
                    ' For other programs, the highest hotfix row is marked, whatever order the
                    ' server lists the entries in.
                    If xDr Is latestRow Then
                        xDr.BeginEdit()
                        xDr("IsLatest") = "Y"
                        xDr.EndEdit()
                        FHotFixVersionDisplayText = $"{xDr("Name").ToString} {xDr("BuildNo").ToString} {xDr("HotfixNo").ToString}"
                        FHotFixFtpFullPath = xDr("FullName").ToString
                        FHotFixFtpVersionPath = xDr("FtpVersionName").ToString
                        FHotFixFtpBuildNoPath = xDr("BuildNo").ToString
                        FHotFixFtpHotfixNoPath = xDr("HotfixNo").ToString
                    End If
                End If

            Next
            ' The flag depends only on the row count. It is set only when the scan finishes
            ' without an exception.
            FIsHotFixAvailable = (dsFtpDirectory.Tables("dtHotfix").Rows.Count) > 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The prefix is removed on every exit, so the stored name is plain again for the
            ' caller.
            SmartClientEmbeddedDB.Instance.ProgramToUpdateName = SmartClientEmbeddedDB.Instance.ProgramToUpdateName.Replace("VersionUpgrade/", String.Empty).Replace("VersionHotfix/", String.Empty)
        End Try
    End Sub

End Class
