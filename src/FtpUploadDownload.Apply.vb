Imports System.IO
Imports System.IO.Compression
Imports System.Threading
Imports Atp.Net
Imports ComponentSoft.Compression

Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the apply phase after the download. It extracts the zip into the download folder, zips
    ''' up the installed files the update will overwrite, stops the running target, copies the new
    ''' files over, restarts the target and reports the result. Each phase has its own Try. Any
    ''' failure shows a message and jumps to FinishProcess, so a later phase never runs after an
    ''' earlier one has failed. strProcessType selects the download folder through GetDownloadToPath
    ''' and also appears, lowercased, in the backup file name.
    ''' </summary>
    Private Sub Step03_ApplyNewUpdates(ByVal strProcessType As String)
        pnl03Check.Visible = False
        lblAnalyzingNewUpdates.Text = "Extracting downloaded file..."
        ' This runs on the UI thread, so DoEvents lets the label repaint; the sleep that follows
        ' then blocks the window for three seconds before extraction starts.
        Application.DoEvents()
        Thread.Sleep(3000)
        ' Filled only in the branch that handles numerically named executables. It holds the full
        ' paths of executables that were running and were killed, so they can be started again
        ' once the copy has finished.
        Dim targetProcessPaths As New ArrayList

        Try
            Try
                ' Using disposes the archive even if extraction throws. The explicit Close before
                ' the delete releases the zip so that File.Delete can remove it.
                Using zipDownloadFiles As New ComponentSoft.Compression.Zip(SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile)
                    ' Extraction is non-recursive with the wildcard *.*; existing files are
                    ' overwritten, each file is verified and symlinks are ignored.
                    Dim options As New ComponentSoft.IO.TransferOptions(
                        recursive:=False,
                        resolveSymlinks:=True,
                        copyFolderTimestamps:=True,
                        wildcards:="*.*",
                        onFileExists:=ComponentSoft.IO.FileExistsResolveAction.Overwrite,
                        onSymlink:=ComponentSoft.IO.SymlinksResolveAction.Ignore,
                        verify:=True)

                    zipDownloadFiles.ExtractAll(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), options)
                    zipDownloadFiles.Close()

                    ' The downloaded zip is deleted only after a successful extract. If extraction
                    ' fails, the zip stays on disk and the catch skips straight to FinishProcess.
                    File.Delete(SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to Extract Downloaded File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                GoTo FinishProcess
            End Try

            'List all files in the download path
            lblAnalyzingNewUpdates.Text = "Backup target update files..."
            Application.DoEvents()
            Dim directoryInfo As New DirectoryInfo(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType))
            ' GetFiles returns only the top-level files of the download folder. This list drives
            ' the flat backups below, while the recursive branch walks the subfolders itself.
            Dim downloadFileInfoArray As FileInfo() = directoryInfo.GetFiles()

            'Backup target zip files 
            Try
                ' Split("-"c)(1) takes the text between the first and second hyphen of the version
                ' path, so that path must contain a hyphen or the backup phase aborts with an
                ' index error. Example: process type "Update", version path "v-5.2" and build path
                ' "17" give "Backup before update to 5.2 17_<yyyyMMdd_HHmmss>.zip".
                Dim destinationFileName As String = String.Format("Backup before {0} to {1} {2}_{3}.zip",
                                                                  strProcessType.ToLower,
                                                                  SmartClientEmbeddedDB.Instance.FtpProgramVersionPath.Split("-"c)(1),
                                                                  SmartClientEmbeddedDB.Instance.FtpProgramBuildNoPath,
                                                                  Date.Now.ToString("yyyyMMdd_HHmmss"))
                ' The backup zip is written to the parent of the download folder, so it is not
                ' among the downloaded files that are later copied into the target.
                Dim destinationFilePath As String = String.Format("{0}\{1}", Directory.GetParent(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType)), destinationFileName)

                Using zipBackupFiles As New ComponentSoft.Compression.Zip
                    zipBackupFiles.Create(destinationFilePath)

                    ' The branch is chosen by the uppercased program name. Each branch adds only
                    ' files that already exist under the target folder, so a file that is new in
                    ' this update has nothing to back up.
                    If SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                        'Backup currently existing files
                        For Each fileInfoItem In downloadFileInfoArray
                            ' The path is built by plain concatenation with no separator added, so
                            ' this relies on FolderFromFileName returning the folder with its
                            ' trailing separator.
                            If File.Exists(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name)) Then
                                zipBackupFiles.AddFile(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name))
                            End If
                        Next

                        ' Besides the files named in the download, this branch backs up every
                        ' executable in the target folder whose base name is numeric (for example
                        ' 9002.exe) or that is the socket executable. The apply step later
                        ' overwrites all of these with the downloaded 9002.exe.
                        Dim tempDirectoryInfo As New DirectoryInfo(FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                        Dim tempFileInfoArray As FileInfo() = tempDirectoryInfo.GetFiles()
                        For Each tempFileInfoItem In tempFileInfoArray
                            If IsNumeric(Path.GetFileNameWithoutExtension(tempFileInfoItem.Name)) = True Or tempFileInfoItem.Name = "SmartSocket.exe" Then
                                Dim tempFilePath As String = String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), tempFileInfoItem.Name)
                                ' Check if the file is already backed up before adding it to the zip file
                                If Not zipBackupFiles.FileExists(tempFilePath) Then
                                    zipBackupFiles.AddFile(tempFilePath)
                                End If
                            End If
                        Next
                    ElseIf SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTBIZSQL" Then

                        For Each fileInfoItem In downloadFileInfoArray

                            ' The main SQL executable may be installed under a different name.
                            ' When the downloaded name matches the installed one, the file is
                            ' backed up only if it exists. Otherwise the installed
                            ' ProgramToUpdatePath is added with no existence check, so a missing
                            ' file there throws and aborts the backup phase.
                            If fileInfoItem.Name.ToUpper.Equals("SMARTSQL.EXE") Then

                                If fileInfoItem.Name = Path.GetFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath) Then
                                    If File.Exists(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name)) Then
                                        zipBackupFiles.AddFile(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name))
                                    End If
                                Else
                                    zipBackupFiles.AddFile(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)
                                End If
                            Else
                                'Backup currently existing files
                                If File.Exists(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name)) Then
                                    zipBackupFiles.AddFile(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name))
                                End If

                            End If

                        Next
                    ElseIf SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTERP" Then
                        ' This is the only branch that looks into subfolders.
                        ' BackupFilesRecursively mirrors the download tree onto the target folder
                        ' and stores each matching file under its path relative to the
                        ' installation root.
                        Dim sourceDirectoryPath As String = SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType)
                        Dim targetDirectoryPath As String = FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)

                        BackupFilesRecursively(sourceDirectoryPath, targetDirectoryPath, zipBackupFiles)
                    Else
                        'Backup currently existing files
                        For Each fileInfoItem In downloadFileInfoArray
                            If File.Exists(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name)) Then
                                zipBackupFiles.AddFile(String.Format("{0}{1}", FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath), fileInfoItem.Name))
                            End If
                        Next
                    End If

                    ' Close finishes writing the archive before Using disposes it.
                    zipBackupFiles.Close()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to Backup File.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                GoTo FinishProcess
            End Try

            'Replace the target exe with downalod files and close the target exe 
            lblAnalyzingNewUpdates.Text = "Applying updates..."
            Application.DoEvents()
            Try
                ' This comparison uses the exact case of the name, unlike the uppercased tests
                ' elsewhere. The helper is started from the download folder and receives the
                ' target path as its argument; this process then exits.
                If SmartClientEmbeddedDB.Instance.ProgramToUpdateName = "SmartUpdater" Then
                    Process.Start(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType) + "\SmartTransfer.exe", SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)
                    Application.Exit()
                    Return ' SmartTransfer.exe replaces the files: nothing more is done here.
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to open SmartTransfer.exe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                GoTo FinishProcess
            End Try

            Try
                ' The target is stopped before copying so that its executables can be overwritten.
                ' The numeric-name branch records and kills each running numeric or socket
                ' executable. The recursive branch kills nothing, and DoVersionUpdate does not
                ' kill it either. Every other name kills the process named after the base name of
                ' ProgramToUpdatePath.
                If SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                    Dim tempDirectoryInfo As New DirectoryInfo(FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                    Dim tempFileInfoArray As FileInfo() = tempDirectoryInfo.GetFiles()
                    For Each tempFileInfoItem In tempFileInfoArray
                        If IsNumeric(Path.GetFileNameWithoutExtension(tempFileInfoItem.Name)) = True Or tempFileInfoItem.Name = "SmartSocket.exe" Then
                            ' isProcessOpen and killProcess both take the base name without its
                            ' extension, for example "9002" for 9002.exe.
                            If isProcessOpen(Path.GetFileNameWithoutExtension(tempFileInfoItem.Name)) Then
                                'Capture the paths of the target processes to be closed, to start them again
                                targetProcessPaths.Add(tempFileInfoItem.FullName)
                                'Kill the target processes
                                killProcess(Path.GetFileNameWithoutExtension(tempFileInfoItem.Name))
                            End If
                        End If
                    Next
                ElseIf SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTERP" Then

                Else
                    killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                End If
                ' The two-second pause gives the killed processes time to exit before the copy
                ' starts.
                Thread.Sleep(2000)

                ' For these three names the "New Reports" folder is created if it is missing.
                ' Without it, the report GetFiles after the copy would throw when an update ships
                ' no reports.
                If SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "TOUCHFNB" Or SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "TOUCHPOS" Or SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "TOUCHNPOS" Then
                    If Not Directory.Exists(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType) + "\New Reports") Then
                        Directory.CreateDirectory(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType) + "\New Reports")
                    End If

                End If

                Try
                    If SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                        ' Each copy branch maps a downloaded file to the target by replacing the
                        ' download-folder text with the target folder and then collapsing doubled
                        ' backslashes. Missing folders are created and existing files are
                        ' overwritten. Example: download "C:\dl" and target folder "C:\app\" turn
                        ' "C:\dl\sub\a.dll" into "C:\app\\sub\a.dll" and then "C:\app\sub\a.dll".
                        ' Replace acts on every occurrence of that text in the path, not only at
                        ' its start.
                        Dim downloadedFiles As String() = Directory.GetFiles(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), "*.*", SearchOption.AllDirectories)

                        For Each sourcePath As String In downloadedFiles
                            Dim targetPath As String = sourcePath.Replace(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)).Replace("\\", "\")
                            If Not Directory.Exists(FolderFromFileName(targetPath)) Then
                                Directory.CreateDirectory(FolderFromFileName(targetPath))
                            End If
                            File.Copy(sourcePath, targetPath, True)

                            'Replace all other socket connected files with the latest downloaded 
                            If Path.GetFileName(targetPath) = "9002.exe" Then
                                Dim tempDirectoryInfo As New DirectoryInfo(FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                                Dim tempFileInfoArray As FileInfo() = tempDirectoryInfo.GetFiles()
                                For Each tempFileInfoItem In tempFileInfoArray
                                    If IsNumeric(Path.GetFileNameWithoutExtension(tempFileInfoItem.Name)) = True Or tempFileInfoItem.Name = "SmartSocket.exe" Then
                                        File.Copy(sourcePath, tempFileInfoItem.FullName, True)
                                    End If
                                Next
                            End If
                        Next
                    ElseIf SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTBIZSQL" Then
                        Dim downloadedFiles As String() = Directory.GetFiles(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), "*.*", SearchOption.AllDirectories)

                        For Each sourcePath As String In downloadedFiles
                            Dim targetPath As String = sourcePath.Replace(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)).Replace("\\", "\")
                            If Not Directory.Exists(FolderFromFileName(targetPath)) Then
                                Directory.CreateDirectory(FolderFromFileName(targetPath))
                            End If

                            ' The main SQL executable is copied under the installed file name
                            ' taken from ProgramToUpdatePath, so a renamed install keeps its name;
                            ' all other files keep their downloaded names.
                            If Path.GetFileName(targetPath).ToUpper = "SMARTSQL.EXE" Then

                                If Path.GetFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath) = "SMARTSQL.EXE" Then
                                    File.Copy(sourcePath, targetPath, True)
                                Else
                                    targetPath = targetPath.Replace("SmartSQL.exe", Path.GetFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                                    File.Copy(sourcePath, targetPath, True)
                                End If
                            Else
                                File.Copy(sourcePath, targetPath, True)
                            End If
                        Next
                    Else
                        Dim downloadedFiles As String() = Directory.GetFiles(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), "*.*", SearchOption.AllDirectories)

                        For Each sourcePath As String In downloadedFiles
                            Dim targetPath As String = sourcePath.Replace(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)).Replace("\\", "\")
                            If Not Directory.Exists(FolderFromFileName(targetPath)) Then
                                Directory.CreateDirectory(FolderFromFileName(targetPath))
                            End If
                            File.Copy(sourcePath, targetPath, True)
                        Next
                    End If
                Catch ex As Exception
                    ' A copy failure stops partway, leaving the files already copied in place. The
                    ' backup zip written earlier holds the originals of those files.
                    MessageBox.Show(ex.Message, "Failed to copy files.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo FinishProcess
                End Try

                ' Report files go from "New Reports" into the target's "Report" folder only when
                ' no file of that name exists there. Installed reports are therefore kept and only
                ' new ones are added. The general copy above has already placed the "New Reports"
                ' folder itself under the target folder.
                If SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "TOUCHFNB" Or SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "TOUCHPOS" Or SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "TOUCHNPOS" Then
                    Dim downloadedNewReportFiles As String() = Directory.GetFiles(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType) + "\New Reports", "*.*", SearchOption.AllDirectories)
                    For Each downloadedNewReportFile As String In downloadedNewReportFiles
                        If Not File.Exists(downloadedNewReportFile.Replace(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)).Replace("New Reports", "Report").Replace("\\", "\")) Then
                            File.Copy(downloadedNewReportFile, downloadedNewReportFile.Replace(SmartClientEmbeddedDB.Instance.GetDownloadToPath(strProcessType), FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)).Replace("New Reports", "Report"), True)
                        End If
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to close and replace the target exe.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                GoTo FinishProcess
            End Try

            Try
                Try
                    ' Killed numeric-name instances are restarted from their recorded full paths,
                    ' and then the main program is started. Failures are passed to Util.ShowError
                    ' and swallowed by the inner catch, so the success message still appears after
                    ' a failed restart.
                    If SmartClientEmbeddedDB.Instance.ProgramToUpdateName.ToUpper = "SMARTBIZSQLSOCKET" Then
                        For Each processPath In targetProcessPaths
                            Process.Start(CStr(processPath))
                        Next
                        Process.Start(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)
                    Else
                        Process.Start(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)
                    End If
                Catch ex As Exception
                    Util.ShowError(ex)
                End Try
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Failed to reopen the target exe.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Util.ShowError(ex)
                GoTo FinishProcess
            End Try


            ' Reached when every phase has succeeded, or when only the restart failed and its
            ' error was swallowed above.
            pnl03Check.Visible = True
            lblAnalyzingNewUpdates.Text = "Process completed successfully. You may close the Smart Updater program now."

            ' Yes exits the application. No disables the action buttons, switches to the
            ' change-log tab and then falls through to FinishProcess, as the failure paths do.
            If MessageBox.Show("Process completed successfully." & vbCrLf & vbCrLf &
                               "Press [Yes] button to close the Smart Updater program now." & vbCrLf &
                               "Press [No] button to continue read the change log.", "Update Completed", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                btnUpdate.Enabled = False
                btnAbort.Enabled = False
                btnUpgrade.Enabled = False
                Application.Exit()
                Return ' Exit has disposed the window: FinishProcess below would touch its Handle.
            Else
                btnUpdate.Enabled = False
                btnAbort.Enabled = False
                btnUpgrade.Enabled = False

                tcUpdate.SelectedTabPage = tcChangeLog
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Failed to apply new updates.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Util.ShowError(ex)
        End Try

' The common exit for success and every failure: it disconnects the FTP client, clears the
' connected flag, resets the progress bar and re-enables the dialog. The updater's own path and
' the Yes path return before reaching it because the application is exiting.
FinishProcess:
        client.Disconnect()
        _connected = False
        progressBar.Position = 0
        EnableDialog(True)
    End Sub

    ''' <summary>
    ''' Returns the part of fullPath that follows basePath and one separator. TrimEnd makes base
    ''' paths with and without a trailing backslash cut at the same place. Example: base "C:\dl\" or
    ''' "C:\dl" with full path "C:\dl\sub\a.dll" both give "sub\a.dll".
    ''' </summary>
    Private Function GetRelativePath(basePath As String, fullPath As String) As String
        ' fullPath comes from Directory.GetFiles/GetDirectories(basePath), so it starts with basePath; a
        ' Uri would refuse a path without a drive letter ("\srv\erp\...") under Mono.
        Dim relativePath As String = fullPath.Substring(basePath.TrimEnd("\"c).Length + 1)

        ' Replace any forward slashes with backslashes to ensure consistency
        Return relativePath.Replace("/", Path.DirectorySeparatorChar.ToString())
    End Function

    ''' <summary>
    ''' Walks the download tree depth-first, keeping targetDirectoryPath on the matching folder
    ''' under the installation. It adds each installed file that a downloaded file would overwrite,
    ''' and names each zip entry by its path relative to the installation root, so the backup keeps
    ''' the folder structure.
    ''' </summary>
    Private Sub BackupFilesRecursively(sourceDirectoryPath As String, targetDirectoryPath As String, zipBackupFiles As Zip)
        ' Get the target directory path from the value of FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)
        Dim targetDirectory As String = FolderFromFileName(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath)

        ' Loop through all files in the download directory
        For Each filePath As String In Directory.GetFiles(sourceDirectoryPath)
            Dim relativePath As String = GetRelativePath(sourceDirectoryPath, filePath)
            Dim destinationFilePath As String = Path.Combine(targetDirectoryPath, relativePath)

            ' Check if the file with the same name exists in the target directory
            If File.Exists(destinationFilePath) Then
                ' Calculate the relative path of the file in the target directory with respect to the target directory root
                Dim relativePathInTargetDirectory As String = destinationFilePath.Substring(targetDirectory.Length)
                ' Example: a root of "C:\app\" and a destination of "C:\app\bin\x.dll" give the
                ' entry "bin\x.dll". This relies on every destination path starting with the root,
                ' which holds because the first call passes that same folder.
                zipBackupFiles.AddFile(destinationFilePath, relativePathInTargetDirectory)
            End If
        Next

        ' Recursively call the function for any subdirectories in the download directory
        For Each subdirectoryPath As String In Directory.GetDirectories(sourceDirectoryPath)
            ' Source and target descend together into same-named subfolders, whether or not the
            ' target subfolder exists; a missing one simply yields no File.Exists matches.
            Dim relativeSubdirectoryPath As String = GetRelativePath(sourceDirectoryPath, subdirectoryPath)
            Dim destinationSubdirectoryPath As String = Path.Combine(targetDirectoryPath, relativeSubdirectoryPath)
            BackupFilesRecursively(subdirectoryPath, destinationSubdirectoryPath, zipBackupFiles)
        Next
    End Sub

    ''' <summary>
    ''' Entry point of an update run. It copies the form fields into the shared
    ''' SmartClientEmbeddedDB instance that every later step reads, asks for confirmation, connects,
    ''' stops the target, downloads and applies. CInt runs before the Try, so a non-numeric build
    ''' field throws out of this method to its caller.
    ''' </summary>
    Private Sub DoVersionUpdate()
        HidePanelCheck()

        With SmartClientEmbeddedDB.Instance
            .ProgramToUpdateName = txtProgramName.Text
            .ProgramToUpdateVersion = txtProgramVersion.Text
            .ProgramToUpdateBuildNo = CInt(txtProgramBuild.Text)
            .ProgramToUpdatePath = txtProgramToUpdatePath.Text
        End With

        pnl01Check.Visible = True

        Try
            'if its from button click
            If FIsUpdateAvailable Then
                If MessageBox.Show(
                    String.Format("Updates available for version ({1}).{0}" &
                    "Are you sure you want to continue?" &
                    "{0}{0}NOTE: The program to be updated will be first closed before downloading the updates.",
                    vbCrLf, FUpdateVersionDisplayText),
                    "Check Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    If Step01_EstablishFtpConnection() Then
                        Try
                            lblCheckAvailableUpdate.Text = "Please wait while attempting to close the program to be updated."
                            ' The process is killed before the download unless it is the updater
                            ' itself or the program handled by the recursive branch, with or
                            ' without the VersionUpgrade prefix. These comparisons use the exact
                            ' case of the name.
                            If SmartClientEmbeddedDB.Instance.ProgramToUpdateName <> "SmartUpdater" And SmartClientEmbeddedDB.Instance.ProgramToUpdateName <> "VersionUpgrade\SmartUpdater" And SmartClientEmbeddedDB.Instance.ProgramToUpdateName <> "SmartERP" And SmartClientEmbeddedDB.Instance.ProgramToUpdateName <> "VersionUpgrade\SmartERP" Then
                                killProcess(Path.GetFileNameWithoutExtension(SmartClientEmbeddedDB.Instance.ProgramToUpdatePath))
                            End If
                        Catch ex As Exception
                            MessageBox.Show("Failed to close the program to be updated. Please manually close the program and retry again.", "Close the Program", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' Returning here skips the download and apply steps entirely.
                            Return
                        End Try

                        ' Step03 reads FtpDownloadedZipFile and GetDownloadToPath with the process
                        ' type it is given, so both steps must receive the same "Update" string in
                        ' order to agree on the download folder.
                        Step02_DownloadUpdate("Update")
                        UpdateDownloadingStatus("Downloaded: " & SmartClientEmbeddedDB.Instance.FtpDownloadedZipFile)
                        pnl02Check.Visible = True
                        UpdateDownloadingStatus("Updates downloaded. Please wait while system applying new updates...")
                        Step03_ApplyNewUpdates("Update")
                    Else
                        MessageBox.Show("Unable to connect to Ftp. Please try agan.", "Ftp Connection Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Else
                MessageBox.Show("No update available.", "Check Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Reports any exception from the connect, download or apply steps that escapes their
            ' own handlers.
            MessageBox.Show(String.Format("Unable to perform version update. Please try again{0}{0}{1}", vbCrLf, ex.Message), "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
