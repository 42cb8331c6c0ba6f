Imports System.IO
Imports System.Threading
Imports Ftp = Atp.Net.Ftp

Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

#Region "Download"

    ''' <summary>
    ''' Applies a downloaded package in order: extract the zip, back up the files about to be
    ''' replaced into a timestamped zip beside the target program, hand off to SmartTransfer when
    ''' the updater updates itself, stop the target processes, copy the extracted tree over the
    ''' program folder, add any new reports, restart, and prompt. Every Return inside the outer Try
    ''' still runs the Finally block, which disconnects FTP and re-enables the dialog.
    ''' </summary>
    Private Sub Step03_ApplyNewUpdates()
        pnl03Check.Visible = False
        lblAnalyzingNewUpdates.Text = "Extracting downloaded file..."
        ' DoEvents paints the new label text before the thread blocks in Sleep for three seconds.
        Application.DoEvents()
        Thread.Sleep(3000)

        '   store all other smartsocket's executable
        Dim myListOfApp As New ArrayList()

        Try
            'Step 2: Extract to target directory...
            Try
                Using znew As New ComponentSoft.Compression.Zip(SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile)
                    Dim topt As New ComponentSoft.IO.TransferOptions(False, True, True, "*.*", ComponentSoft.IO.FileExistsResolveAction.Always, ComponentSoft.IO.SymlinksResolveAction.File, True)

                    znew.ExtractAll(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), topt)

                    znew.Close()

                    ' The zip is deleted only after ExtractAll succeeds, so a failed extraction
                    ' leaves the downloaded file in place.
                    File.Delete(SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to Extract Downloaded File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                Return
            End Try

            'Step 3: Backup target program's files
            lblAnalyzingNewUpdates.Text = "Backup target update files..."
            Application.DoEvents()

            '   before start closing and replacing the executable, 
            '   first create zip file and save at the same folder
            '       as the file being replaced.
            Dim sFTPExtractedFiles As New DirectoryInfo(SmartClientEmbeddedDB.Instance().GetDownloadToPath())
            ' GetFiles lists only the top level of the extracted folder, so the backup covers
            ' files whose names appear there.
            Dim sFiles As FileInfo() = sFTPExtractedFiles.GetFiles()
            Try
                Using z As New ComponentSoft.Compression.Zip
                    ' FolderFromFileName's result is joined to file names without adding a
                    ' separator. The backup name contains the date and time as digits only
                    ' (yyyyMMdd HHmmss), so names sort in chronological order.
                    z.Create(FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath) & _
                             String.Format("Backup Before Update {0}.zip", DateTime.Now.ToString("yyyyMMdd HHmmss")))

                    ' For the socket program, the backup also takes every file in the program
                    ' folder whose base name is numeric, for example "9002.exe", plus
                    ' SmartSocket.exe. The FileExists check skips files that the first loop
                    ' already added.
                    If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                        For Each f As FileInfo In sFiles
                            If File.Exists(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), f.Name)) = True Then
                                z.AddFile(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), f.Name))
                            End If
                        Next

                        Dim sExistFiles As New DirectoryInfo(FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                        Dim xFiles As FileInfo() = sExistFiles.GetFiles()
                        For Each f As FileInfo In xFiles
                            If (IsNumeric(Path.GetFileNameWithoutExtension(f.Name)) = True) Or f.Name = "SmartSocket.exe" Then
                                Dim xpath As String = String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), f.Name)
                                If z.FileExists(xpath) = False Then
                                    z.AddFile(xpath)
                                End If
                            End If
                        Next
                    Else
                        ' For SmartBizSQL, the extracted SMARTSQL.EXE stands for the target
                        ' program, which may carry another file name. When the names differ, the
                        ' target program file itself is backed up. For example, with target
                        ' "C:\App\Shop.exe", "C:\App\Shop.exe" goes into the zip instead of
                        ' "C:\App\SmartSQL.exe".
                        If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "SMARTBIZSQL" Then
                            For Each f As FileInfo In sFiles
                                If f.Name.ToUpper.Equals("SMARTSQL.EXE") Then
                                    If f.Name = Path.GetFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath) Then
                                        If File.Exists(String.Format("{0}{1}", _
                                                                     FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), _
                                                                      f.Name)) = True Then

                                            z.AddFile(String.Format("{0}{1}", _
                                                        FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), _
                                                        f.Name))

                                        End If
                                    Else
                                        z.AddFile(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)
                                    End If
                                Else
                                    If File.Exists(String.Format("{0}{1}", _
                                                                 FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), _
                                                                  f.Name)) = True Then

                                        z.AddFile(String.Format("{0}{1}", _
                                                    FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), _
                                                    f.Name))

                                    End If
                                End If
                            Next
                        Else
                            For Each f As FileInfo In sFiles
                                If File.Exists(String.Format("{0}{1}", _
                                                             FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), _
                                                             f.Name)) = True Then

                                    z.AddFile(String.Format("{0}{1}", _
                                                            FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath), _
                                                            f.Name))

                                End If
                            Next
                        End If
                    End If

                    z.Close()
                End Using
            Catch ex As Exception
                ' A backup failure returns before any process is stopped or any file is replaced.
                ' The extracted files stay in the download folder.
                MessageBox.Show(ex.Message, "Failed to Backup File.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                Return
            End Try

            'Step 4: Start replacing target program's files
            lblAnalyzingNewUpdates.Text = "Applying updates..."
            Application.DoEvents()

            '   copy "smarttransfer" executable to temp
            '   open the SmartTransfer.exe and close itself.
            Try
                ' This name check is case-sensitive, unlike the upper-cased checks elsewhere. The
                ' extracted SmartTransfer.exe receives the target path as its argument, and this
                ' application then exits. The Finally block still runs on the way out.
                If SmartClientEmbeddedDB.Instance().ProgramToUpdateName = "SmartUpdater" Then
                    Process.Start(SmartClientEmbeddedDB.Instance().GetDownloadToPath() & "\SmartTransfer.exe", SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)

                    Application.Exit()
                    Return
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to open SmartTransfer.exe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                Return
            End Try

            '   before start replacing the executable, first close the executable by its processes name. 
            Try

                ' For the socket program, each running numeric-named or SmartSocket executable is
                ' recorded and stopped by its base name. Any other program is stopped by the base
                ' name of its target path.
                If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                    Dim sExistFiles As New DirectoryInfo(FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                    Dim xFiles As FileInfo() = sExistFiles.GetFiles()
                    For Each f As FileInfo In xFiles
                        If (IsNumeric(Path.GetFileNameWithoutExtension(f.Name)) = True) Or f.Name = "SmartSocket.exe" Then
                            If isProcessOpen(Path.GetFileNameWithoutExtension(f.Name)) = True Then
                                myListOfApp.Add(f.FullName)
                                killProcess(Path.GetFileNameWithoutExtension(f.Name))
                            End If
                        End If
                    Next
                Else
                    killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                End If

                ' Waits two seconds between stopping the processes and overwriting their files.
                Thread.Sleep(2000)

                If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "TOUCHFNB" Or _
                    SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "TOUCHPOS" Or _
                    SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "TOUCHNPOS" Then

                    ' Creating "New Reports" for the three POS products lets the later
                    ' Directory.GetFiles call on it succeed even when the package contained no
                    ' reports. That call throws on a missing folder.
                    If Not Directory.Exists(SmartClientEmbeddedDB.Instance().GetDownloadToPath() & "\New Reports") Then
                        Directory.CreateDirectory(SmartClientEmbeddedDB.Instance().GetDownloadToPath() & "\New Reports")
                    End If
                End If

                Try
                    If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                        'Step 3: Replace target program's files with new updates
                        'new logic to replace files
                        For Each s As String In Directory.GetFiles(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), "*.*", SearchOption.AllDirectories)
                            Dim Source As String = s
                            ' Maps each extracted file to the same relative place in the program
                            ' folder. For example, with download path "C:\DL" and program folder
                            ' "C:\App\", "C:\DL\sub\a.dll" becomes "C:\App\\sub\a.dll", and the
                            ' doubled backslash is then collapsed to "C:\App\sub\a.dll". Replace
                            ' is case-sensitive and acts on every occurrence of the download path.
                            Dim Target As String = Source.Replace(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)).Replace("\\", "\")

                            If Not Directory.Exists(FolderFromFileName(Target)) Then
                                Directory.CreateDirectory(FolderFromFileName(Target))
                            End If

                            File.Copy(Source, Target, True)

                            ' After the new 9002.exe is written, the same binary is copied over
                            ' every numeric-named file and SmartSocket.exe in the program folder,
                            ' so all socket instances run the same build.
                            If Path.GetFileName(Target) = "9002.exe" Then
                                Dim sExistFiles As New DirectoryInfo(FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                                Dim xFiles As FileInfo() = sExistFiles.GetFiles()
                                For Each f As FileInfo In xFiles
                                    If (IsNumeric(Path.GetFileNameWithoutExtension(f.Name)) = True) Or f.Name = "SmartSocket.exe" Then
                                        File.Copy(Source, f.FullName, True)
                                    End If
                                Next
                            End If
                        Next
                    Else
                        If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "SMARTBIZSQL" Then
                            For Each s As String In Directory.GetFiles(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), "*.*", SearchOption.AllDirectories)
                                Dim Source As String = s
                                Dim Target As String = Source.Replace(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)).Replace("\\", "\")

                                If Not Directory.Exists(FolderFromFileName(Target)) Then
                                    Directory.CreateDirectory(FolderFromFileName(Target))
                                End If

                                ' Writes the extracted SmartSQL.exe under the target program's own
                                ' file name when the two differ. For example, with target
                                ' "Shop.exe", "C:\App\SmartSQL.exe" becomes "C:\App\Shop.exe".
                                If Path.GetFileName(Target).ToUpper = "SMARTSQL.EXE" Then
                                    If Path.GetFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath) = "SMARTSQL.EXE" Then
                                        File.Copy(Source, Target, True)
                                    Else
                                        Target = Target.Replace("SmartSQL.exe", Path.GetFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                                        File.Copy(Source, Target, True)
                                    End If
                                Else
                                    File.Copy(Source, Target, True)
                                End If
                            Next
                        Else
                            'Step 3: Replace target program's files with new updates
                            'new logic to replace files
                            For Each s As String In Directory.GetFiles(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), "*.*", SearchOption.AllDirectories)
                                Dim Source As String = s
                                Dim Target As String = Source.Replace(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)).Replace("\\", "\")

                                If Not Directory.Exists(FolderFromFileName(Target)) Then
                                    Directory.CreateDirectory(FolderFromFileName(Target))
                                End If

                                File.Copy(Source, Target, True)
                            Next
                        End If
                    End If
                Catch ex As Exception
                    ' After a copy failure, the programs stopped above stay closed. The backup zip
                    ' made earlier holds their previous files.
                    MessageBox.Show(ex.Message, "Failed to copy files.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "TOUCHFNB" Or _
                SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "TOUCHPOS" Or _
                SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "TOUCHNPOS" Then
                    ' Copies each packaged report into the program's "Report" folder only when no
                    ' file of that name exists, so reports already there are kept. For example,
                    ' "C:\DL\New Reports\x.mrt" becomes "C:\App\Report\x.mrt".
                    For Each s As String In Directory.GetFiles(SmartClientEmbeddedDB.Instance().GetDownloadToPath() & "\New Reports", "*.*", SearchOption.AllDirectories)
                        If Not File.Exists(s.Replace(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)).Replace("New Reports", "Report").Replace("\\", "\")) Then
                            File.Copy(s, s.Replace(SmartClientEmbeddedDB.Instance().GetDownloadToPath(), FolderFromFileName(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)).Replace("New Reports", "Report"), True)
                        End If
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to close and replace the target exe.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                Return
            End Try

            Try
                Using p As New Process
                    Try
                        ' For the socket program, every executable stopped earlier is relaunched
                        ' before the target program. A launch error is only logged, and the method
                        ' still goes on to report success.
                        If SmartClientEmbeddedDB.Instance().ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                            For Each s As String In myListOfApp
                                System.Diagnostics.Process.Start(s)
                            Next
                            System.Diagnostics.Process.Start(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)
                        Else
                            System.Diagnostics.Process.Start(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath)
                        End If
                    Catch ex As Exception
                        Util.ShowError(ex)
                    End Try
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to reopen the target exe.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                Return
            End Try

            pnl03Check.Visible = True
            lblAnalyzingNewUpdates.Text = "Process completed successfully. You may close the Smart Updater program now."

            ' Yes exits the updater. No disables the action buttons and switches to the change log
            ' tab.
            If MessageBox.Show("Process completed successfully." & vbCrLf & vbCrLf & _
                            "Press [Yes] button to close the Smart Updater program now." & vbCrLf & _
                            "Press [No] button to continue read the change log.", _
                            "Update Completed", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

                btnUpdate.Enabled = False
                btnAbort.Enabled = False
                btnUpgrade.Enabled = False
                Application.Exit()

            Else
                'Go directly to the change log if user press [No] button...
                btnUpdate.Enabled = False
                btnAbort.Enabled = False
                btnUpgrade.Enabled = False
                tcUpdate.SelectedTabPage = tcChangeLog

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Failed to apply new updates.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Util.ShowError(ex)
        Finally
            ' Runs on every exit path of the method, including the early Returns. It resets the
            ' FTP connection state, the progress bar and the dialog's enabled state.
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
        End Try
    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Copies the form fields into the shared SmartClientEmbeddedDB instance that
    ''' Step02_DownloadUpdate and Step03_ApplyNewUpdates read. A build number that CType cannot
    ''' convert to Integer throws here, before the Try block.
    ''' </summary>
    Private Sub DoVersionUpdate()
        HidePanelCheck()

        Dim sp As SmartClientEmbeddedDB = SmartClientEmbeddedDB.Instance()
        sp.ProgramToUpdateName = txtProgramName.Text
        sp.ProgramToUpdateVersion = txtProgramVersion.Text
        sp.ProgramToUpdateBuildNo = CType(txtProgramBuild.Text, Integer)
        sp.ProgramToUpdatePath = txtProgramToUpdatePath.Text
        ' Only the local reference is cleared. The values stay on the shared instance.
        sp = Nothing

        pnl01Check.Visible = True

        Try
            If FIsUpdateAvailable Then
                If MessageBox.Show(String.Format("Updates available for version ({1}).{0}Are you sure you want to continue?{0}{0}NOTE: The program to be updated will be first closed before downloading the updates.", vbCrLf, FUpdateVersionDisplayText), _
                                        "Check Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    If Not Step01_EstablishFtpConnection() Then
                        MessageBox.Show("Unable to connect to Ftp. Please try agan.", "Ftp Connection Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    Try
                        lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."
                        ' The updater is not stopped when it is the program being updated.
                        ' Step03_ApplyNewUpdates handles that case by launching SmartTransfer and
                        ' exiting.
                        If (SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartUpdater") And (SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionUpgrade\SmartUpdater") Then
                            killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Failed to close the program to be updated. Please manually close the program and retry again.", "Close the Program", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End Try

                    'step 1: download updates
                    Step02_DownloadUpdate("Update")
                    ' Step03_ApplyNewUpdates extracts the file that FtpDownloadedZipFile names
                    ' after Step02_DownloadUpdate returns.
                    UpdateDownloadingStatus("Downloaded: " & SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile)
                    pnl02Check.Visible = True

                    UpdateDownloadingStatus("Updates downloaded. Please wait while system applying new updates...")

                    'step 2: apply new updates
                    Step03_ApplyNewUpdates()
                End If
            Else
                MessageBox.Show("No update available.", "Check Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Unable to perform version update. Please try again{0}{0}{1}", vbCrLf, ex.Message), _
                            "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as DoVersionUpdate, except that the program name carries a "VersionUpgrade\"
    ''' prefix and FtpProgramVersionPath is empty while Step02_DownloadUpdate("Upgrade") runs. For
    ''' example, "SmartUpdater" becomes "VersionUpgrade\SmartUpdater", which the updater check below
    ''' also recognises.
    ''' </summary>
    Private Sub DoVersionUpgrade()
        HidePanelCheck()

        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = txtProgramName.Text
        SmartClientEmbeddedDB.Instance().ProgramToUpdateVersion = txtProgramVersion.Text
        SmartClientEmbeddedDB.Instance().ProgramToUpdateBuildNo = CType(txtProgramBuild.Text, Integer)
        SmartClientEmbeddedDB.Instance().ProgramToUpdatePath = txtProgramToUpdatePath.Text
        SmartClientEmbeddedDB.Instance().ProgramToUpdateName = "VersionUpgrade\" & SmartClientEmbeddedDB.Instance().ProgramToUpdateName
        SmartClientEmbeddedDB.Instance().FtpProgramVersionPath = ""

        pnl01Check.Visible = True
        Try

            If FIsUpgradeAvailable Then
                If MessageBox.Show(String.Format("Upgrade available for version ({1}).{0}Are you sure you want to continue?{0}{0}NOTE: The program to be upgraded will be first closed before downloading the upgrades.", vbCrLf, FUpgradeVersionDisplayText), _
                                        "Check Upgrade", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    If Not Step01_EstablishFtpConnection() Then
                        MessageBox.Show("Unable to connect to Ftp. Please try agan.", "Ftp Connection Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    Try
                        lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."
                        If (SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "SmartUpdater") And (SmartClientEmbeddedDB.Instance().ProgramToUpdateName <> "VersionUpgrade\SmartUpdater") Then
                            killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance().ProgramToUpdatePath))
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Failed to close the program to be updated. Please manually close the program and retry again.", "Close the Program", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End Try

                    'step 1: download upgrades
                    Step02_DownloadUpdate("Upgrade")
                    UpdateDownloadingStatus("Downloaded: " & SmartClientEmbeddedDB.Instance().FtpDownloadedZipFile)
                    pnl02Check.Visible = True

                    ' The prefix is removed before Step03_ApplyNewUpdates, so its comparisons of
                    ' the program name see the plain name.
                    SmartClientEmbeddedDB.Instance().ProgramToUpdateName = SmartClientEmbeddedDB.Instance().ProgramToUpdateName.Replace("VersionUpgrade\", "")
                    UpdateDownloadingStatus("Upgrade downloaded. Please wait while system applying new upgrades...")

                    'step 2: apply new upgrades
                    Step03_ApplyNewUpdates()
                End If
            Else
                MessageBox.Show("No upgrade available.", "Check Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Unable to perform version upgrade. Please try again{0}{0}{1}", vbCrLf, ex.ToString), _
                            "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Strips the prefix on every path that leaves the Try block, including the early Exit
            ' Subs and exceptions. When the prefix is already gone, Replace changes nothing.
            SmartClientEmbeddedDB.Instance().ProgramToUpdateName = SmartClientEmbeddedDB.Instance().ProgramToUpdateName.Replace("VersionUpgrade\", "")
        End Try

    End Sub

#End Region

End Class
