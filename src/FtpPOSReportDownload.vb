Imports System.IO
Imports System.Text.RegularExpressions
Imports Atp.Net
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class FtpPOSReportDownload
    Inherits System.Windows.Forms.Form

    Friend WithEvents FileNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DownloadFileMRTDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DownloadFileRTFDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DownloadFileSQLDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DataColumn10 As DataColumn
    Friend WithEvents DataColumn14 As DataColumn
    Friend WithEvents LocalDownloadedFullFileNameCONTROL As DataGridViewTextBoxColumn
    Friend WithEvents DownloadFileCONTROL As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Takes the first six characters of the POS version held by the shared SmartUpdaterInfo. That
    ''' prefix is the version segment of every FTP and local path. A null version gives an empty
    ''' string, which makes DoRetrieveLocalReportFormat return without listing anything. A version
    ''' shorter than six characters makes Substring throw.
    ''' </summary>
    Public ReadOnly Property ProductVersionOnly() As String
        Get
            If SmartUpdaterInfo.Instance().POSVersion Is Nothing Then
                Return String.Empty
            Else
                Return SmartUpdaterInfo.Instance().POSVersion.Substring(0, 6)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Each of these getters turns an unset editor into an empty string, so the connection-string
    ''' builders can format the values without null checks.
    ''' </summary>
    Public ReadOnly Property DatabaseInstanceName() As String
        Get
            If cboSQLServerInstanceName.EditValue IsNot Nothing Then
                Return cboSQLServerInstanceName.EditValue.ToString
            End If
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property DatabaseName() As String
        Get
            If cboDatabaseName.EditValue IsNot Nothing Then
                Return cboDatabaseName.EditValue.ToString
            End If
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property UserName() As String
        Get
            If txtUserName.EditValue IsNot Nothing Then
                Return txtUserName.EditValue.ToString
            End If
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            If txtPassword.EditValue IsNot Nothing Then
                Return txtPassword.EditValue.ToString
            End If
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property IsIntegratedSecurity() As Boolean
        Get
            Return chkIntegratedSecurity.Checked
        End Get
    End Property

    ''' <summary>
    ''' The product key is matched case-insensitively against three known values, and each one sets
    ''' the display name, the default deploy folder and the default database. Any other key leaves
    ''' the name and deploy path as Nothing, so the labels and path box stay empty and no database
    ''' is preselected.
    ''' </summary>
    Public Sub New(ByVal paramProductName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If paramProductName.ToUpper() = "TOUCHPOS" Then
            FProductName = "TouchPOS"
            FReportDeployPath = "C:\EldeNix\TouchPOS\Report\"
        ElseIf paramProductName.ToUpper() = "TOUCHFNB" Then
            FProductName = "TouchFNB"
            FReportDeployPath = "C:\EldeNix\TouchF&B\Report\"
        ElseIf paramProductName.ToUpper() = "TNP" Then
            FProductName = "TNP"
            FReportDeployPath = "C:\EldeNix\TouchNPOS\Report\"
        End If

        lblProductName.Text = FProductName
        lblProductNameWithVersion.Text = FProductName
        txtReportDeployPath.Text = FReportDeployPath

        ' Only the enumerator is kept here. The table starts empty, so the first click on the
        ' server drop-down button does the network discovery.
        servers = SqlDataSourceEnumerator.Instance
        tableServers = New DataTable
        cboSQLServerInstanceName.EditValue = ".\Smart"

        If paramProductName.ToUpper() = "TOUCHPOS" Then
            cboDatabaseName.EditValue = "TouchPOS"
        ElseIf paramProductName.ToUpper() = "TOUCHFNB" Then
            cboDatabaseName.EditValue = "TouchFNB"
        ElseIf paramProductName.ToUpper() = "TNP" Then
            cboDatabaseName.EditValue = "TouchNPOS"
        End If

    End Sub

    ''' <summary>
    ''' Discovery runs only while the cached table has no rows, so servers are searched for once per
    ''' form. If none answer, the next click searches again. GetDataSources blocks the UI thread
    ''' until discovery ends.
    ''' </summary>
    Private Sub cboSQLServerInstanceName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboSQLServerInstanceName.ButtonClick
        If tableServers.Rows.Count = 0 Then
            Me.cboSQLServerInstanceName.EditValue = "Retrieving...please wait."
            tableServers = servers.GetDataSources()

            Dim listServers = New List(Of String)

            For Each row As DataRow In tableServers.Rows
                Dim instanceName = row("InstanceName").ToString()
                Dim serverName = row("ServerName").ToString()
                ' A row with no instance name is a default instance and is listed by server name
                ' alone. Otherwise it becomes "server\instance": server DB01 with instance SQL2
                ' gives "DB01\SQL2".
                If String.IsNullOrEmpty(instanceName) Then
                    listServers.Add(serverName)
                Else
                    listServers.Add(serverName & "\" & instanceName)
                End If
            Next

            cboSQLServerInstanceName.Properties.Items.AddRange(listServers)
        End If
    End Sub

    ''' <summary>
    ''' Lists the databases on the chosen server by connecting to master, using Windows
    ''' authentication or the typed SQL login depending on the check box. The query runs only while
    ''' the drop-down is empty, so later clicks reuse the first list, and picking another server
    ''' does not refresh it.
    ''' </summary>
    Private Sub cboDatabaseName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboDatabaseName.ButtonClick
        Dim databaseNames As New List(Of String)
        If Me.cboSQLServerInstanceName.Text = "" Then
            MessageBox.Show("You must select a server.", "Retrieve Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim servername As String = Me.cboSQLServerInstanceName.Text
        Dim connStr As String = "Data Source=" & servername & " ;Integrated Security=True;Initial Catalog=master"
        If Not Me.IsIntegratedSecurity Then
            connStr = String.Format("Data Source={0};Initial Catalog=master;User ID={1};Password={2}", servername, Me.UserName, Me.Password)
        End If
        Dim sqlCmd As String
        If cboDatabaseName.Properties.Items.Count = 0 Then
            Me.cboDatabaseName.EditValue = "Retrieving...please wait."
            Using conn As New SqlConnection(connStr)
                conn.Open()
                sqlCmd = "select name from sys.databases;"
                Dim cmd As New SqlCommand(sqlCmd, conn)
                Dim rdr As SqlDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    databaseNames.Add(rdr(0).ToString)
                End While

                Me.cboDatabaseName.Properties.Items.AddRange(databaseNames)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Builds the connection string for the selected database from the form's properties. The
    ''' SQL-login form adds Persist Security Info. The same string feeds the display box and
    ''' SmartSQLClient.
    ''' </summary>
    Private Function getConnectionString() As String
        Dim sqlConnectionString As String = String.Empty
        If Me.IsIntegratedSecurity Then
            sqlConnectionString = String.Format("Data Source={0};Initial Catalog={1};Integrated Security=True", Me.DatabaseInstanceName, Me.DatabaseName)
        Else
            sqlConnectionString = String.Format("Data Source={0};Initial Catalog={1};Persist Security Info=True;User ID={2};Password={3}", _
                                                Me.DatabaseInstanceName, Me.DatabaseName, Me.UserName, Me.Password)
        End If
        ' ";Asynchronous Processing = True" dropped: Mono's SqlConnection refuses it and .NET Framework 4.5+ ignores it.
        Return sqlConnectionString
    End Function

    Private Function getYNFromBoolean(ByVal value As Boolean) As String
        If value Then
            Return "Y"
        End If

        Return "N"
    End Function

    ''' <summary>
    ''' Only copies the built string into the connection string box. It does not open a connection
    ''' or check the format.
    ''' </summary>
    Private Sub ValidateConnectionString()
        Me.txtConnectionString.EditValue = getConnectionString()
    End Sub

    ''' <summary>
    ''' Each of the five editors that feed the connection string refreshes the displayed string on
    ''' every change, so the box always mirrors the current inputs.
    ''' </summary>
    Private Sub cboSQLServerInstanceName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSQLServerInstanceName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub cboDatabaseName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDatabaseName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtUserName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtPassword_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub chkIntegratedSecurity_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIntegratedSecurity.EditValueChanged
        ValidateConnectionString()
    End Sub

    ''' <summary>
    ''' Replaces the shared SmartSQLClient instance with one built from the form's connection
    ''' string, then tests it. RunUpdateScript later runs deployment scripts through that same
    ''' instance, so this test is what points the scripts at the chosen database.
    ''' </summary>
    Private Function TestPOSDatabaseConnection() As Boolean
        'do connection test here
        SmartSQLClient.ReInitInstance(getConnectionString())
        Return SmartSQLClient.Instance().TestConnection()
    End Function

    ''' <summary>
    ''' Filled by DoInitializeFtpLoginInfo. Both FTP routines read its address, port and login, so
    ''' that method has to run before any listing or download.
    ''' </summary>
    Private FSmartFtpConnectionInfo As SmartFtpConnectionInfo
    Private FProductName As String
    Private FReportDeployPath As String

    Private servers As SqlDataSourceEnumerator
    Private tableServers As DataTable


    ''' <summary>
    ''' On success the version label is read after GetPOSSysParam, and the report tab is shown. The
    ''' two button clicks then chain into the FTP listing of report names, followed by the download
    ''' of the current report's formats. On failure the user is sent back to the connection tab.
    ''' </summary>
    Private Sub btnTestPOSConnection_Click(sender As Object, e As EventArgs) Handles btnTestPOSConnection.Click
        If Me.TestPOSDatabaseConnection() Then
            SmartSQLClient.Instance().GetPOSSysParam()
            lblProductVersion.Text = SmartUpdaterInfo.Instance().POSVersion
            lblProductNameWithVersion.Text = String.Format("{0} {1}", FProductName, SmartUpdaterInfo.Instance().POSVersion)
            xtcMain.SelectedTabPage = xtpFTPReportFormat
            btnRefreshList.PerformClick()
            btnShowOnlineFormat.PerformClick()

        Else
            xtcMain.SelectedTabPage = xtpDBConnection
            cboSQLServerInstanceName.Focus()
            MessageBox.Show("Unable to connect to POS Database. Please try again.", "Connect to POS Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' The FTP login must be set before the connection test, because a successful test already
    ''' starts an FTP listing. The last call lists again whatever the test result was, and returns
    ''' at once if no POS version is known.
    ''' </summary>
    Private Sub FtpPOSReportDownload_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DoInitializeFtpLoginInfo()
        btnTestPOSConnection.PerformClick()
        DoRetrieveLocalReportFormat()
    End Sub


    ''' <summary>
    ''' Lists the report names on the FTP server for the current product and six-character version.
    ''' Each subfolder of /POSReportFormat/&lt;product&gt;/&lt;version&gt;/ becomes one row of the
    ''' report table, and files at that level are ignored.
    ''' </summary>
    Private Sub DoRetrieveLocalReportFormat()
        If Me.ProductVersionOnly = String.Empty Then
            Return
        End If
        Try
            ' Clearing this flag and unbinding the binding source keep the list's selection-change
            ' handler from starting downloads while the table is cleared and refilled.
            FCanLoadOnlineReportFormat = False
            bsLocalReportFormat.DataMember = Nothing
            bsLocalReportFormat.DataSource = Nothing
            client.Encoding = Encoding.Default
            ' Connect to ftp server
            client.Connect(FSmartFtpConnectionInfo.FtpServerAddress, FSmartFtpConnectionInfo.FtpServerPort)
            client.Authenticate(FSmartFtpConnectionInfo.FtpServerUserName, FSmartFtpConnectionInfo.FtpServerPassword)

            Dim LocalReportFormatPath = String.Format("/POSReportFormat/{0}/{1}/", FProductName, Me.ProductVersionOnly)

            Try
                ' An error while reading the folder, such as a missing version folder, lands in
                ' the inner catch and is shown as no reports found. Connection or login errors go
                ' to the outer catch, which shows a message box.
                Me.dsMaster.Tables(FTableLocalReportFormat).Clear()

                For Each dir As FtpFileInfo In client.ListDirectory(LocalReportFormatPath)
                    ' DoEvents lets the status label repaint during the blocking loop. It also
                    ' lets other queued UI events run before the loop finishes.
                    Application.DoEvents()
                    lblStatus.Text = String.Format("Retrieving report...[{0}]", dir.Name)
                    ' Check whether the current object is a folder or a file.
                    If dir.IsDirectory Then
                        Dim drLocalReportFormat As DataRow = Me.dsMaster.Tables(FTableLocalReportFormat).NewRow()
                        drLocalReportFormat("FullFileName") = dir.Name
                        ' FileName holds the server's long listing name. FullFileName and
                        ' FileNameWithoutExtension hold the bare folder name, which is what the
                        ' later path building uses.
                        drLocalReportFormat("FileName") = dir.LongName
                        drLocalReportFormat("FileNameWithoutExtension") = dir.Name
                        Me.dsMaster.Tables(FTableLocalReportFormat).Rows.Add(drLocalReportFormat)
                        Application.DoEvents()
                        lblStatus.Text = "Online available reports listed."
                    End If
                Next
            Catch ex As Exception
                lblStatus.Text = "No report found."
                client.Disconnect()
            End Try

        Catch ex As Exception
            client.Disconnect()
            MessageBox.Show(String.Format("Unable to connect to FTP. Please try again. {0}", ex.Message), "Retrieve Online Report List", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The finally block always disconnects, rebinds the table and re-enables automatic
            ' loading. If any report was found, it downloads the formats of the current (first)
            ' report, so the format grid fills without a click.
            client.Disconnect()
            Me.bsLocalReportFormat.DataMember = FTableLocalReportFormat
            Me.bsLocalReportFormat.DataSource = Me.dsMaster
            Me.bsLocalReportFormat.ResetBindings(False)
            FCanLoadOnlineReportFormat = True

            If Me.bsLocalReportFormat.Count > 0 Then
                Dim currentRow = DirectCast(Me.bsLocalReportFormat.Current, DataRowView).Row
                DoRetrieveOnlineReportFormat(currentRow("FileNameWithoutExtension").ToString)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' For one report name, each subfolder on the server is one format variant. All of its files
    ''' are downloaded into a mirror folder beside the executable, and one row records the server
    ''' and local paths of its .MRT, .RTF, .SQL and .CONTROL files. Files with other extensions are
    ''' downloaded but not recorded. If a folder holds two files with the same extension, the last
    ''' one listed wins.
    ''' </summary>
    Private Sub DoRetrieveOnlineReportFormat(ByVal paramReportName As String)

        Try

            ' Connect to ftp server
            client.Encoding = Encoding.Default
            client.Connect(FSmartFtpConnectionInfo.FtpServerAddress, FSmartFtpConnectionInfo.FtpServerPort)
            client.Authenticate(FSmartFtpConnectionInfo.FtpServerUserName, FSmartFtpConnectionInfo.FtpServerPassword)

            Dim ReportFormatsPath = String.Format("/POSReportFormat/{0}/{1}/{2}/", FProductName, Me.ProductVersionOnly, paramReportName)

            Try
                Me.dsMaster.Tables(FTableOnlineReportFormat).Clear()
                For Each dir As FtpFileInfo In client.ListDirectory(ReportFormatsPath)
                    Application.DoEvents()
                    lblStatus.Text = String.Format("Retrieving report...[{0}]", dir.Name)
                    ' Check whether the current object is a folder or a file.
                    If dir.IsDirectory Then

                        ' With the executable in D:\App, report R and variant V, this gives
                        ' D:\App\POSReportFormat\<product>\<version>\R\V. CreateDirectory also
                        ' builds any missing parent folders.
                        Dim localFolderDownload As String = String.Format("{0}\POSReportFormat\{1}\{2}\{3}\{4}", Path.GetDirectoryName(Application.ExecutablePath), FProductName, Me.ProductVersionOnly, paramReportName, dir.Name)
                        If Not Directory.Exists(localFolderDownload) Then
                            Directory.CreateDirectory(localFolderDownload)
                        End If

                        Dim drOnlineReportFormat As DataRow = Me.dsMaster.Tables(FTableOnlineReportFormat).NewRow()
                        drOnlineReportFormat("FilePath") = dir.Name
                        drOnlineReportFormat("FullFilePath") = dir.LongName
                        drOnlineReportFormat("FileName") = dir.Name

                        Dim OnlineReportFormatPath As String = String.Format("/POSReportFormat/{0}/{1}/{2}/{3}", FProductName, Me.ProductVersionOnly, paramReportName, dir.Name)
                        For Each fi As FtpFileInfo In client.ListDirectory(OnlineReportFormatPath)
                            If fi.IsFile Then
                                ' The extension is upper-cased, so x.mrt and X.MRT are both taken
                                ' as the report layout file.
                                Dim extension As String = Path.GetExtension(fi.Name).ToUpper()
                                Dim localFullFileName As String = Path.Combine(localFolderDownload, fi.Name)
                                If extension = ".MRT" Then
                                    drOnlineReportFormat("DownloadFileMRT") = fi.FullName
                                    drOnlineReportFormat("LocalDownloadedFullFileNameMRT") = localFullFileName
                                End If
                                If extension = ".RTF" Then
                                    drOnlineReportFormat("DownloadFileRTF") = fi.FullName
                                    drOnlineReportFormat("LocalDownloadedFullFileNameRTF") = localFullFileName
                                End If

                                If extension = ".SQL" Then
                                    drOnlineReportFormat("DownloadFileSQL") = fi.FullName
                                    drOnlineReportFormat("LocalDownloadedFullFileNameSQL") = localFullFileName
                                End If

                                If extension = ".CONTROL" Then
                                    drOnlineReportFormat("DownloadFileCONTROL") = fi.FullName
                                    drOnlineReportFormat("LocalDownloadedFullFileNameCONTROL") = localFullFileName
                                End If

                                Application.DoEvents()
                                lblStatus.Text = String.Format("Downloading report...[{0}] - {1}", dir.Name, fi.Name)
                                ' Downloads even when the local file already exists. The transfer
                                ' uses the binary mode set in DoInitializeFtpLoginInfo.
                                client.DownloadFile(fi.FullName, localFullFileName)
                            End If
                        Next

                        ' The row is added only after all files of the variant are processed. A
                        ' download error therefore drops this variant's row and, through the inner
                        ' catch, every remaining variant.
                        Me.dsMaster.Tables(FTableOnlineReportFormat).Rows.Add(drOnlineReportFormat)
                        Application.DoEvents()
                        lblStatus.Text = "Download completed."
                    End If
                Next
            Catch ex As Exception
                lblStatus.Text = "No report found."
                client.Disconnect()
            End Try

        Catch ex As Exception
            client.Disconnect()
            MessageBox.Show(String.Format("Unable to connect to FTP. Please try again. {0}", ex.Message), "Retrieve Online Report Format", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            client.Disconnect()
        End Try


        ' Coz some file deleted because can test locally for report
        For Each drDelete As DataRow In Me.dsMaster.Tables(FTableOnlineReportFormat).Select("LocalDownloadedFullFileNameCONTROL=''")
            ' Deployment reads the selected row's CONTROL file, so rows whose CONTROL path equals
            ' the empty string are removed here. This also runs after an FTP error, on whatever
            ' rows were already added.
            drDelete.Delete()
        Next
        ' AcceptChanges commits the deletions and marks the remaining rows unchanged.
        Me.dsMaster.Tables(FTableOnlineReportFormat).AcceptChanges()
    End Sub

    ''' <summary>
    ''' False while the report table is being rebuilt, so lstLocalReportFormat_SelectedIndexChanged
    ''' does not start downloads in the middle of a refresh.
    ''' </summary>
    Private FCanLoadOnlineReportFormat As Boolean = False
    ''' <summary>
    ''' Copies the selected variant's .MRT file into the deploy folder, overwriting any file of the
    ''' same name, then runs its .SQL script if one was recorded. For example, C:\x\Sales.mrt with
    ''' deploy path D:\Rep\ is copied to D:\Rep\Sales.mrt. Returns False if the copy or the script
    ''' does not succeed, and True when there is nothing to do.
    ''' </summary>
    Private Function DoDeployReport() As Boolean
        If Me.bsLocalReportFormat.Count > 0 Then
            Dim currentRow = DirectCast(Me.bsOnlineReportFormat.Current, DataRowView).Row
            Dim mrt As String = currentRow("LocalDownloadedFullFileNameMRT").ToString()
            Dim destFullPath As String = Path.Combine(txtReportDeployPath.Text, Path.GetFileName(mrt))
            Dim sqlFilePath As String = currentRow("LocalDownloadedFullFileNameSQL").ToString()
            Try
                File.Copy(mrt, destFullPath, True)
            Catch ex As Exception
                MessageBox.Show(String.Format("Unable to copy file. Please try again. {0}", ex.Message), "Deploy Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            If sqlFilePath <> String.Empty Then
                Return RunUpdateScript(sqlFilePath)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Called from Shown to set up the shared FTP client: passive mode and binary transfers, so
    ''' files arrive byte for byte, with keep-alive off during transfers. It then stores the server
    ''' address, port and login used by both listing routines.
    ''' </summary>
    Private Sub DoInitializeFtpLoginInfo()
        client.MaxDownloadSpeed = 0
        client.MaxUploadSpeed = 0
        client.Passive = True
        client.Timeout = 60000
        ' This option needs to be turned off in order to to prevent timeout during file transfer.
        client.KeepAliveDuringTransfer = False
        client.KeepAliveInterval = 600
        client.TransferType = Atp.IO.FileTransferType.Binary

        FSmartFtpConnectionInfo = New SmartFtpConnectionInfo()
        With FSmartFtpConnectionInfo
            .FtpServerAddress = "ftp.reports.example"
            .FtpServerPort = 21
            .FtpServerUserName = "YOUR_FTP_USER"
            .FtpServerPassword = "YOUR_FTP_PASSWORD"
        End With
    End Sub

    ''' <summary>
    ''' Reloads the formats of the report currently selected in the report list.
    ''' </summary>
    Private Sub btnShowOnlineFormat_Click(sender As Object, e As EventArgs) Handles btnShowOnlineFormat.Click
        If Me.bsLocalReportFormat.Count > 0 Then
            Dim currentrow = DirectCast(Me.bsLocalReportFormat.Current, DataRowView).Row
            DoRetrieveOnlineReportFormat(currentrow("FileNameWithoutExtension").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected variant's RTF description when one was downloaded, and otherwise clears
    ''' the viewer. An empty grid clears it too.
    ''' </summary>
    Private Sub bsOnlineReportFormat_PositionChanged(sender As Object, e As EventArgs) Handles bsOnlineReportFormat.PositionChanged
        If Me.bsOnlineReportFormat.Count > 0 Then
            Dim drReport = DirectCast(Me.bsOnlineReportFormat.Current, DataRowView).Row
            If drReport("LocalDownloadedFullFileNameRTF").ToString <> String.Empty Then
                Me.rtfFileDescription.LoadDocument(drReport("LocalDownloadedFullFileNameRTF").ToString)
            Else
                Me.rtfFileDescription.Text = String.Empty
            End If
        Else
            Me.rtfFileDescription.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Downloads formats on selection only when the automatic-download box is checked and no list
    ''' rebuild is in progress.
    ''' </summary>
    Private Sub lstLocalReportFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLocalReportFormat.SelectedIndexChanged
        If Me.bsLocalReportFormat.Count > 0 Then
            If chkDownloadAutomatically.Checked And FCanLoadOnlineReportFormat Then
                Dim currentrow = DirectCast(Me.bsLocalReportFormat.Current, DataRowView).Row
                DoRetrieveOnlineReportFormat(currentrow("FileNameWithoutExtension").ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deployment is gated by the first line of the variant's CONTROL file. Its last four
    ''' characters and those of the installed POS version are parsed as build numbers, and deploying
    ''' is allowed only when the installed build is at least the required one. For example, an
    ''' installed version ending 1205 and a control line ending 1180 give 1205 &gt;= 1180, so it
    ''' goes ahead. Both strings need four trailing characters that parse as an integer after
    ''' trimming. An empty CONTROL file does nothing.
    ''' </summary>
    Private Sub btnDeployFile_Click(sender As Object, e As EventArgs) Handles btnDeployFile.Click
        If Me.bsOnlineReportFormat.Count > 0 Then
            Dim currentRow = DirectCast(Me.bsOnlineReportFormat.Current, DataRowView).Row

            Dim lines() As String = File.ReadAllLines(currentRow("LocalDownloadedFullFileNameCONTROL").ToString())

            If lines.Length > 0 Then

                Dim productVersion As String = SmartUpdaterInfo.Instance.POSVersion
                Dim productVersionServer As String = lines(0)
                Dim iProductBuildNo As Integer = Convert.ToInt32(productVersion.Substring(productVersion.Length - 4, 4).Trim())
                Dim iProductBuildNoServer As Integer = Convert.ToInt32(productVersionServer.Substring(productVersionServer.Length - 4, 4).Trim())
                If iProductBuildNo >= iProductBuildNoServer Then

                    ' The user must confirm first, because DoDeployReport overwrites the existing
                    ' report file and keeps no copy.
                    If MessageBox.Show(String.Format("Are you sure you want to use this report format ({0})? You may want to backup the original format before overwritten by system.", currentRow("FileName").ToString), "Deploy Report", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        If DoDeployReport() Then
                            MessageBox.Show("Report deloyed sucessfully. Please restart POS system in order new report format take effective.", "Deploy Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                Else
                    MessageBox.Show(String.Format("Not allowed to deploy. This report format only compatible to version {0}", productVersionServer), "Unable to Deploy Report", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits the script at lines starting with GO, the SQL Server batch separator. Each batch runs
    ''' through the shared SmartSQLClient, which TestPOSDatabaseConnection pointed at the selected
    ''' database. A missing file counts as success.
    ''' </summary>
    Public Function RunUpdateScript(ByVal paramSQLFileName As String) As Boolean

        If File.Exists(paramSQLFileName) Then
            ' Multiline makes ^ match at each line start, and \b stops words such as GOTO from
            ' splitting. So GO or go alone at the start of a line separates batches.
            Dim sqlCommandTerminator As Regex = New Regex("^GO\b", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            Dim lSqlCommands As String() = sqlCommandTerminator.Split(File.ReadAllText(paramSQLFileName))
            Dim message As String = String.Empty

            For Each sqlCommand In lSqlCommands
                ' Only exactly empty segments are skipped. Text left over from a GO line, such as
                ' a line break, still forms a batch of its own.
                If sqlCommand <> String.Empty Then
                    Try
                        ' Any non-empty Text from a batch's result is appended and makes the
                        ' method report failure. The first exception appends its details and stops
                        ' the remaining batches.
                        message = message & SmartSQLClient.Instance.ExecuteNonQuery(sqlCommand).Text
                    Catch ex As Exception
                        message = message & ex.ToString()
                        Exit For
                    End Try
                End If
            Next

            If message <> String.Empty Then
                MessageBox.Show(message, "Failed to execute script", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Makes the chosen folder end with a backslash: D:\Reports becomes D:\Reports\, while a drive
    ''' root such as C:\ is left as it is. Path.Combine in DoDeployReport works with either form.
    ''' </summary>
    Private Sub txtReportDeployPath_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtReportDeployPath.ButtonClick
        Using dialog As New FolderBrowserDialog
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim currentFilterFolderPath = dialog.SelectedPath
                If currentFilterFolderPath.Substring(currentFilterFolderPath.Length - 1, 1) <> "\" Then
                    currentFilterFolderPath = currentFilterFolderPath & "\"
                End If
                txtReportDeployPath.Text = currentFilterFolderPath
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the report-name list from the FTP server, which then loads the first report's
    ''' formats.
    ''' </summary>
    Private Sub btnRefreshList_Click(sender As Object, e As EventArgs) Handles btnRefreshList.Click
        DoRetrieveLocalReportFormat()
    End Sub
End Class
