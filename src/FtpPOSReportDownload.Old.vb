Imports Atp.FileSystem
Imports Atp.Net
Imports System.Data.Sql
Imports Atp.IO
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls

Partial Public Class FtpPOSReportDownload
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    ''' <summary>
    ''' Returns the first six characters of POSVersion, and DoRetrieveLocalReportFormat and
    ''' DoRetrieveOnlineReportFormat use them as the version folder on the FTP server and on disk.
    ''' For example, "1.2.34 b0057" gives "1.2.34". An unread version gives an empty string, which
    ''' makes DoRetrieveLocalReportFormat return at once. A version string shorter than six
    ''' characters makes Substring throw.
    ''' </summary>
    Public ReadOnly Property ProductVersionOnly() As String
        Get
            If SmartUpdaterInfo.Instance.POSVersion Is Nothing Then
                Return String.Empty
            Else
                Return SmartUpdaterInfo.Instance.POSVersion.Substring(0, 6)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Like the three properties below, this turns a missing EditValue into an empty string, so
    ''' getConnectionString and the database lookup never format Nothing into a connection string.
    ''' </summary>
    Public ReadOnly Property DatabaseInstanceName() As String
        Get
            If Me.cboSQLServerInstanceName.EditValue IsNot Nothing Then
                Return Me.cboSQLServerInstanceName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property DatabaseName() As String
        Get
            If Me.cboDatabaseName.EditValue IsNot Nothing Then
                Return Me.cboDatabaseName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property UserName() As String
        Get
            If Me.txtUserName.EditValue IsNot Nothing Then
                Return Me.txtUserName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            If Me.txtPassword.EditValue IsNot Nothing Then
                Return Me.txtPassword.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    ''' <summary>
    ''' Selects between the Windows-authentication and SQL-login forms of the connection string in
    ''' cboDatabaseName_ButtonClick and getConnectionString.
    ''' </summary>
    Public ReadOnly Property IsIntegratedSecurity() As Boolean
        Get
            Return Me.chkIntegratedSecurity.Checked
        End Get
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Maps the product argument to a display name, a default report deploy folder and a default
    ''' database name. An argument that matches none of the three accepted names leaves FProductName
    ''' and FReportDeployPath unassigned by this constructor, and leaves the database editor at its
    ''' designer value.
    ''' </summary>
    Public Sub New(ByVal paramProductName As String)
        ' Cleared before InitializeComponent so lstLocalReportFormat_SelectedIndexChanged cannot
        ' start an FTP download while controls are built and bound. DoRetrieveLocalReportFormat
        ' sets the flag to True only after it has rebound the report list.
        FCanLoadOnlineReportFormat = False

        ' This call is required by the designer.
        InitializeComponent()

        ' The argument is upper-cased before each comparison, so any casing of an accepted name
        ' selects the same branch.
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

        Me.txtReportDeployPath.Text = FReportDeployPath

        ' tableServers starts empty. cboSQLServerInstanceName_ButtonClick treats an empty table as
        ' "not yet discovered", so the network scan runs on the first click.
        servers = SqlDataSourceEnumerator.Instance
        tableServers = New DataTable

        ' Each EditValue assignment after InitializeComponent raises EditValueChanged, which
        ' refreshes txtConnectionString through ValidateConnectionString.
        Me.cboSQLServerInstanceName.EditValue = ".\Smart"
        If paramProductName.ToUpper() = "TOUCHPOS" Then
            Me.cboDatabaseName.EditValue = "TouchPOS"
        ElseIf paramProductName.ToUpper() = "TOUCHFNB" Then
            Me.cboDatabaseName.EditValue = "TouchFNB"
        ElseIf paramProductName.ToUpper() = "TNP" Then
            Me.cboDatabaseName.EditValue = "TouchNPOS"
        End If
    End Sub

#End Region

#Region "Components' Events"

#Region "Database Connection"

    ''' <summary>
    ''' Fills the server list by network discovery only while tableServers has no rows. A default
    ''' instance is listed by server name alone, and a named instance as "Server\Instance". For
    ''' example, ServerName "SRV01" with InstanceName "SQLEXPRESS" gives "SRV01\SQLEXPRESS". If
    ''' discovery finds nothing, the table stays empty and the next click scans again.
    ''' </summary>
    Private Sub cboSQLServerInstanceName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboSQLServerInstanceName.ButtonClick
        If tableServers.Rows.Count = 0 Then
            Try
                Me.cboSQLServerInstanceName.EditValue = "Retrieving...please wait."
                ' GetDataSources runs on the UI thread, so the form is unresponsive until the
                ' discovery broadcast completes.
                tableServers = servers.GetDataSources()

                Dim instances As New List(Of String)()
                Dim foundServer As DataRow

                For Each foundServer In tableServers.Rows

                    If String.IsNullOrEmpty(foundServer("InstanceName").ToString()) Then
                        instances.Add(foundServer("ServerName").ToString())
                    Else
                        instances.Add(foundServer("ServerName") & "\" & foundServer("InstanceName"))
                    End If

                Next

                Me.cboSQLServerInstanceName.Properties.Items.AddRange(instances)
            Finally

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists the databases on the chosen server. It signs in with Windows authentication or with
    ''' the typed user and password, depending on the checkbox. The list is filled only while it is
    ''' empty, so later clicks keep the names read on the first successful fill, even after the
    ''' server is changed.
    ''' </summary>
    Private Sub cboDatabaseName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboDatabaseName.ButtonClick
        Dim databases As New List(Of String)
        If CStr(cboSQLServerInstanceName.Text) = "" Then
            MessageBox.Show("You must select a server.", "Retrieve Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim serverName As String = CStr(cboSQLServerInstanceName.Text)
        ' The connection uses master because the target database may not be chosen yet.
        ' sys.databases can be read from any database.
        Dim Connstr As String = "Data Source=" & serverName & " ;Integrated Security=True;Initial Catalog=master"
        If Not Me.IsIntegratedSecurity Then
            Connstr = String.Format("Data Source={0};Initial Catalog=master;User ID={1};Password={2}", serverName, Me.UserName, Me.Password)
        End If

        Dim sqlSelect As String

        If cboDatabaseName.Properties.Items.Count = 0 Then
            Try
                Me.cboDatabaseName.EditValue = "Retrieving...please wait."
                Using sqlConn As New SqlConnection(Connstr)
                    sqlConn.Open()
                    sqlSelect = "select name from sys.databases;"

                    Dim sqlComm As New SqlCommand(sqlSelect, sqlConn)
                    Dim DR As SqlDataReader = sqlComm.ExecuteReader()

                    ' Only the first column (name) of each row is collected.
                    Do While DR.Read() = True
                        databases.Add(DR.Item(0).ToString())
                    Loop

                    Me.cboDatabaseName.Properties.Items.AddRange(databases)
                End Using
            Finally

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds the connection string for the selected POS database. Both forms add Asynchronous
    ''' Processing. For example, instance ".\Smart", database "Shop" and integrated security give
    ''' "Data Source=.\Smart;Initial Catalog=Shop;Integrated Security=True;Asynchronous Processing =
    ''' True". Empty editors produce empty Data Source and Initial Catalog values.
    ''' </summary>
    Private Function getConnectionString() As String
        Dim connString As String = String.Empty
        If Me.IsIntegratedSecurity Then
            connString = String.Format("Data Source={0};Initial Catalog={1};Integrated Security=True;Asynchronous Processing = True", Me.DatabaseInstanceName, Me.DatabaseName)
        Else
            connString = String.Format("Data Source={0};Initial Catalog={1};Persist Security Info=True;User ID={2};Password={3};Asynchronous Processing = True", Me.DatabaseInstanceName, Me.DatabaseName, Me.UserName, Me.Password)
        End If

        Return connString
    End Function

    Private Function getYNFromBoolean(ByVal value As Boolean) As String
        If value Then
            Return "Y"
        Else
            Return "N"
        End If
    End Function

    ''' <summary>
    ''' No connection is attempted here. It only shows the string that TestPOSDatabaseConnection
    ''' will use.
    ''' </summary>
    Private Sub ValidateConnectionString()
        Me.txtConnectionString.EditValue = getConnectionString()
    End Sub

    ''' <summary>
    ''' This handler and the four below call it, so the displayed string follows every edit to
    ''' server, database, user, password or security mode.
    ''' </summary>
    Private Sub cboSQLServerInstanceName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSQLServerInstanceName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub cboDatabaseName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabaseName.EditValueChanged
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
    ''' Reinitialises the shared SmartSQLClient with the current connection string before testing
    ''' it. It does this even when the test then fails, so every later SmartSQLClient.Instance call,
    ''' including the batches in RunUpdateScript, goes to the database named here.
    ''' </summary>
    Private Function TestPOSDatabaseConnection() As Boolean
        Dim result As Boolean = False
        SmartSQLClient.ReInitInstance(getConnectionString)

        If SmartSQLClient.Instance.TestConnection = True Then
            result = True
        Else
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' POSVersion is read right after GetPOSSysParam, so the labels and ProductVersionOnly show
    ''' whatever that call leaves in SmartUpdaterInfo. The list refresh runs before the show-format
    ''' click, so bsLocalReportFormat has a current row when the variants are loaded.
    ''' </summary>
    Private Sub btnTestPOSConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPOSConnection.Click
        If TestPOSDatabaseConnection() Then
            SmartSQLClient.Instance.GetPOSSysParam()
            Me.lblProductVersion.Text = SmartUpdaterInfo.Instance.POSVersion
            Me.lblProductNameWithVersion.Text = String.Format("{0} {1}", FProductName, SmartUpdaterInfo.Instance.POSVersion)
            Me.xtcMain.SelectedTabPage = Me.xtpFTPReportFormat
            btnRefreshList.PerformClick()
            btnShowOnlineFormat.PerformClick()
        Else
            Me.xtcMain.SelectedTabPage = Me.xtpDBConnection
            Me.cboSQLServerInstanceName.Focus()
            MessageBox.Show("Unable to connect to POS Database. Please try again.", "Connect to POS Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' FTP settings must exist before the connection test, because a successful test clicks
    ''' btnRefreshList and that opens the FTP connection using FSmartFtpConnectionInfo.
    ''' </summary>
    Private Sub FtpPOSReportDownload_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        DoInitializeFtpLoginInfo()
        btnTestPOSConnection.PerformClick()

        DoRetrieveLocalReportFormat()
    End Sub


    ''' <summary>
    ''' Lists the report folders available for this product and version on the FTP server into
    ''' FTableLocalReportFormat, one row per subdirectory. For example, product "TNP" and version
    ''' "1.2.34" give "/POSReportFormat/TNP/1.2.34/". Plain files in that folder are skipped.
    ''' </summary>
    Private Sub DoRetrieveLocalReportFormat()
        Dim remotePath As String
        Dim row As DataRow
        Dim selectedRow As DataRow

        If ProductVersionOnly = String.Empty Then Return

        Try
            ' Lowering the flag and detaching the binding source while the table is cleared and
            ' refilled keeps selection-change events from starting downloads halfway through the
            ' refresh. The Finally block restores both.
            FCanLoadOnlineReportFormat = False

            Me.bsLocalReportFormat.DataMember = Nothing
            Me.bsLocalReportFormat.DataSource = Nothing

            client.Encoding = System.Text.Encoding.Default

            client.Connect(FSmartFtpConnectionInfo.FtpServerAddress, FSmartFtpConnectionInfo.FtpServerPort)
            client.Authenticate(FSmartFtpConnectionInfo.FtpServerUserName, FSmartFtpConnectionInfo.FtpServerPassword)

            remotePath = String.Format("/POSReportFormat/{0}/{1}/", FProductName, ProductVersionOnly)

            Try
                dsMaster.Tables(FTableLocalReportFormat).Clear()

                ' DoEvents lets the status label repaint and the form respond between entries of a
                ' possibly slow listing.
                For Each file As Atp.Net.FtpFileInfo In client.ListDirectory(remotePath)
                    Application.DoEvents()
                    lblStatus.Text = String.Format("Retrieving report...[{0}]", file.Name)
                    If file.IsDirectory Then
                        row = dsMaster.Tables(FTableLocalReportFormat).NewRow
                        row.Item("FullFileName") = file.Name
                        row.Item("FileName") = file.LongName
                        row.Item("FileNameWithoutExtension") = file.Name

                        dsMaster.Tables(FTableLocalReportFormat).Rows.Add(row)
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
            client.Disconnect()
            Me.bsLocalReportFormat.DataMember = FTableLocalReportFormat
            Me.bsLocalReportFormat.DataSource = dsMaster
            Me.bsLocalReportFormat.ResetBindings(False)
            FCanLoadOnlineReportFormat = True

            If Me.bsLocalReportFormat.Count > 0 Then
                selectedRow = CType(Me.bsLocalReportFormat.Current, DataRowView).Row
                DoRetrieveOnlineReportFormat(selectedRow("FileNameWithoutExtension").ToString())
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the variants of one report. Each subdirectory under the report folder is a variant,
    ''' and all of its files are downloaded to a matching folder beside the executable. The row
    ''' records the remote and local path of the file with each recognised extension. For example,
    ''' report "Receipt" and variant "A" map to "/POSReportFormat/TNP/1.2.34/Receipt/A" and "&lt;exe
    ''' folder&gt;\POSReportFormat\TNP\1.2.34\Receipt\A".
    ''' </summary>
    Private Sub DoRetrieveOnlineReportFormat(ByVal paramReportName As String)
        Dim remotePath As String
        Dim localPath As String
        Dim row As DataRow
        Dim deletedRows() As DataRow

        Try
            client.Encoding = System.Text.Encoding.Default
            client.Connect(FSmartFtpConnectionInfo.FtpServerAddress, FSmartFtpConnectionInfo.FtpServerPort)
            client.Authenticate(FSmartFtpConnectionInfo.FtpServerUserName, FSmartFtpConnectionInfo.FtpServerPassword)

            remotePath = String.Format("/POSReportFormat/{0}/{1}/{2}/", FProductName, ProductVersionOnly, paramReportName)

            Try
                dsMaster.Tables(FTableOnlineReportFormat).Clear()

                For Each file As Atp.Net.FtpFileInfo In client.ListDirectory(remotePath)
                    Application.DoEvents()
                    lblStatus.Text = String.Format("Retrieving report...[{0}]", file.Name)
                    If file.IsDirectory Then

                        ' CreateDirectory below also creates any missing parent folders of this
                        ' path.
                        localPath = String.Format("{0}\POSReportFormat\{1}\{2}\{3}\{4}", System.IO.Path.GetDirectoryName(Application.ExecutablePath), FProductName, ProductVersionOnly, paramReportName, file.Name)

                        If Not System.IO.Directory.Exists(localPath) Then
                            System.IO.Directory.CreateDirectory(localPath)
                        End If

                        row = dsMaster.Tables(FTableOnlineReportFormat).NewRow
                        row.Item("FilePath") = file.Name
                        row.Item("FullFilePath") = file.LongName
                        row.Item("FileName") = file.Name

                        Dim pathToDownload As String = String.Format("/POSReportFormat/{0}/{1}/{2}/{3}", FProductName, ProductVersionOnly, paramReportName, file.Name)
                        For Each fileDownload As Atp.Net.FtpFileInfo In client.ListDirectory(pathToDownload)
                            If fileDownload.IsFile Then
                                Dim filetoDownload As String
                                filetoDownload = Path.Combine(localPath, fileDownload.Name)


                                ' Extensions are compared in upper case, so ".mrt" and ".MRT" both
                                ' match. Every file is downloaded, but if two files share an
                                ' extension, the row keeps the later-listed one.
                                If Path.GetExtension(fileDownload.Name).ToUpper() = ".MRT" Then
                                    row.Item("DownloadFileMRT") = fileDownload.FullName
                                    row.Item("LocalDownloadedFullFileNameMRT") = filetoDownload
                                End If

                                If Path.GetExtension(fileDownload.Name).ToUpper() = ".RTF" Then
                                    row.Item("DownloadFileRTF") = fileDownload.FullName
                                    row.Item("LocalDownloadedFullFileNameRTF") = filetoDownload
                                End If

                                If Path.GetExtension(fileDownload.Name).ToUpper() = ".SQL" Then
                                    row.Item("DownloadFileSQL") = fileDownload.FullName
                                    row.Item("LocalDownloadedFullFileNameSQL") = filetoDownload
                                End If

                                If Path.GetExtension(fileDownload.Name).ToUpper() = ".CONTROL" Then
                                    row.Item("DownloadFileCONTROL") = fileDownload.FullName
                                    row.Item("LocalDownloadedFullFileNameCONTROL") = filetoDownload
                                End If

                                Application.DoEvents()
                                lblStatus.Text = String.Format("Downloading report...[{0}] - {1}", file.Name, fileDownload.Name)
                                client.DownloadFile(fileDownload.FullName, filetoDownload)
                            End If
                        Next

                        ' The row is added even when no .CONTROL file was found. Such rows are
                        ' filtered out after the FTP session ends.
                        dsMaster.Tables(FTableOnlineReportFormat).Rows.Add(row)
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

        'delete all rows which does not have control file
        deletedRows = dsMaster.Tables(FTableOnlineReportFormat).Select("LocalDownloadedFullFileNameCONTROL=''")
        ' This filter runs even after an FTP error and applies to whatever rows were added before
        ' the error.
        For Each row In deletedRows
            row.Delete()
        Next
        ' Accepting the changes removes the rows marked Deleted from the table outright, rather
        ' than leaving them in the Deleted state.
        dsMaster.Tables(FTableOnlineReportFormat).AcceptChanges()
    End Sub

    ''' <summary>
    ''' Deploys the current variant. It copies its downloaded .MRT file into the deploy folder,
    ''' overwriting any file of the same name, and then runs its .SQL script if there is one. For
    ''' example, "...\Receipt\A\Receipt.mrt" with deploy path "C:\Reports\" becomes
    ''' "C:\Reports\Receipt.mrt". It returns False when the copy or the script fails, and True when
    ''' both succeed or nothing is deployed.
    ''' </summary>
    Private Function DoDeployReport() As Boolean
        Dim deploymentSuccessful As Boolean = True

        If Me.bsLocalReportFormat.Count > 0 Then
            Dim selectedRow As DataRow
            Dim fileSource As String
            Dim fileDestination As String
            Dim fileSQL As String

            selectedRow = CType(Me.bsOnlineReportFormat.Current, DataRowView).Row
            fileSource = selectedRow.Item("LocalDownloadedFullFileNameMRT").ToString()
            fileDestination = Path.Combine(Me.txtReportDeployPath.Text, Path.GetFileName(selectedRow.Item("LocalDownloadedFullFileNameMRT").ToString()))
            ' A variant without a .SQL file has DBNull in this column, and ToString turns that
            ' into an empty string, which skips the script step below.
            fileSQL = selectedRow.Item("LocalDownloadedFullFileNameSQL").ToString()

            Try
                File.Copy(fileSource, fileDestination, True)
            Catch ex As Exception
                MessageBox.Show(String.Format("Unable to copy file. Please try again. {0}", ex.Message), "Deploy Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            'run the db script
            If fileSQL <> String.Empty Then
                deploymentSuccessful = RunUpdateScript(fileSQL)
            End If

        End If
        Return deploymentSuccessful
    End Function

#End Region

#Region "Other Method"

    ''' <summary>
    ''' Must run before any FTP call, because both retrieval methods read FSmartFtpConnectionInfo
    ''' for the address, port and credentials. Binary transfer keeps the FTP client from converting
    ''' line endings in downloaded report and script files.
    ''' </summary>
    Private Sub DoInitializeFtpLoginInfo()
        client.MaxDownloadSpeed = 0
        client.MaxUploadSpeed = 0
        client.Passive = True
        client.Timeout = 60000
        client.KeepAliveDuringTransfer = False
        client.KeepAliveInterval = 600
        client.TransferType = FileTransferType.Binary

        FSmartFtpConnectionInfo = New SmartFtpConnectionInfo

        With FSmartFtpConnectionInfo
            .FtpServerAddress = "ftp.reports.example"
            .FtpServerPort = 21
            .FtpServerUserName = "<FTP_USER>"
            .FtpServerPassword = "<FTP_PASSWORD>"
        End With
    End Sub

#End Region

#Region "Component's Event"

    ''' <summary>
    ''' Reloads the current report's variants on demand, whatever the state of
    ''' chkDownloadAutomatically.
    ''' </summary>
    Private Sub btnShowOnlineFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowOnlineFormat.Click
        Dim selectedRow As DataRow
        If Me.bsLocalReportFormat.Count > 0 Then
            selectedRow = CType(Me.bsLocalReportFormat.Current, DataRowView).Row
            DoRetrieveOnlineReportFormat(selectedRow("FileNameWithoutExtension").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Previews the selected variant's .RTF description in the rich editor. The preview is cleared
    ''' when the variant has no .RTF file or the list is empty.
    ''' </summary>
    Private Sub bsOnlineReportFormat_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsOnlineReportFormat.PositionChanged
        Dim selectedRow As DataRow
        If Me.bsOnlineReportFormat.Count > 0 Then
            selectedRow = CType(Me.bsOnlineReportFormat.Current, DataRowView).Row

            If selectedRow.Item("LocalDownloadedFullFileNameRTF").ToString() <> "" Then
                rtfFileDescription.LoadDocument(selectedRow.Item("LocalDownloadedFullFileNameRTF").ToString())
            Else
                rtfFileDescription.Text = String.Empty
            End If
        Else
            rtfFileDescription.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Downloads the variants of a newly selected report only when automatic download is checked
    ''' and no list refresh is in progress.
    ''' </summary>
    Private Sub lstLocalReportFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLocalReportFormat.SelectedIndexChanged
        Dim selectedRow As DataRow
        If Me.bsLocalReportFormat.Count > 0 Then
            If Me.chkDownloadAutomatically.Checked And FCanLoadOnlineReportFormat Then
                selectedRow = CType(Me.bsLocalReportFormat.Current, DataRowView).Row
                DoRetrieveOnlineReportFormat(selectedRow("FileNameWithoutExtension").ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deploys only if the installed POS build is at least the build written on the first line of
    ''' the variant's control file. Only the last four characters of each string are compared, as
    ''' integers. For example, installed "1.2.34 0057" gives 57 and a control line "1.2.30 0050"
    ''' gives 50, so 57 &gt;= 50 allows deployment. Both strings must end in four characters that
    ''' Convert.ToInt32 accepts after trimming.
    ''' </summary>
    Private Sub btnDeployFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeployFile.Click
        If Me.bsOnlineReportFormat.Count > 0 Then
            Dim selectedRow As DataRow
            Dim controlFilePath As String
            Dim arrayOfString As String()

            selectedRow = CType(Me.bsOnlineReportFormat.Current, DataRowView).Row

            controlFilePath = selectedRow.Item("LocalDownloadedFullFileNameCONTROL").ToString()
            arrayOfString = File.ReadAllLines(controlFilePath)
            ' An empty control file ends the click without any message.
            If arrayOfString.Length > 0 Then

                Dim POSVersion As String
                Dim lastSupportedPOSVersion As String

                POSVersion = SmartUpdaterInfo.Instance.POSVersion

                lastSupportedPOSVersion = arrayOfString(0)

                Dim ipos As Integer
                Dim ilsv As Integer

                ipos = Convert.ToInt32(POSVersion.Substring(POSVersion.Length - 4, 4).Trim)
                ilsv = Convert.ToInt32(lastSupportedPOSVersion.Substring(lastSupportedPOSVersion.Length - 4, 4).Trim)

                If ipos >= ilsv Then
                    If MessageBox.Show(String.Format("Are you sure you want to use this report format ({0})? You may want to backup the original format before overwritten by system.", selectedRow.Item("FileName").ToString()), "Deploy Report", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' A success message appears only when DoDeployReport returns True. Its
                        ' failure paths already show their own error.
                        If DoDeployReport() Then
                            MessageBox.Show("Report deloyed sucessfully. Please restart POS system in order new report format take effective.", "Deploy Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Else
                    MessageBox.Show(String.Format("Not allowed to deploy. This report format only compatible to version {0}", lastSupportedPOSVersion), "Unable to Deploy Report", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs a .SQL file batch by batch on the shared SmartSQLClient. The text is split wherever a
    ''' line begins with GO, in any case; \b keeps a line starting with "GOTO" intact. For example,
    ''' "A\r\nGO\r\nB" splits into "A\r\n" and "\r\nB". Any text returned by ExecuteNonQuery is
    ''' collected as error output, and an exception stops the remaining batches. A missing file
    ''' returns True.
    ''' </summary>
    Public Function RunUpdateScript(ByVal paramSQLFileName As String) As Boolean
        Dim fileName As String
        Dim SQLError As String

        fileName = paramSQLFileName

        If File.Exists(fileName) Then
            Dim regX As Regex
            Dim lines As String()

            regX = New Regex("^GO\b", RegexOptions.IgnoreCase Or RegexOptions.Multiline)

            lines = regX.Split(File.ReadAllText(fileName))

            SQLError = String.Empty

            For Each line In lines
                ' Segments that hold only whitespace, such as the line break left after a GO, are
                ' not empty and are still sent.
                If line.ToString() <> String.Empty Then
                    Try
                        SQLError = SQLError + SmartSQLClient.Instance.ExecuteNonQuery(line).Text
                    Catch ex As Exception
                        SQLError = SQLError + ex.ToString()
                        Exit For
                    End Try
                End If
            Next

            If SQLError <> String.Empty Then
                MessageBox.Show(SQLError, "Failed to execute script", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Makes sure the chosen folder ends with a backslash. For example, "D:\Reports" becomes
    ''' "D:\Reports\", while a drive root such as "C:\" is kept as it is.
    ''' </summary>
    Private Sub txtReportDeployPath_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtReportDeployPath.ButtonClick
        Using FBD As FolderBrowserDialog = New FolderBrowserDialog()

            If FBD.ShowDialog() = DialogResult.OK Then
                Dim sLocalPath As String
                sLocalPath = FBD.SelectedPath

                If sLocalPath.Substring(sLocalPath.Length - 1, 1) <> "\" Then
                    sLocalPath = sLocalPath & "\"
                End If

                Me.txtReportDeployPath.Text = sLocalPath
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Re-lists the reports. Through the Finally block of DoRetrieveLocalReportFormat, it then also
    ''' downloads the variants of the current report again.
    ''' </summary>
    Private Sub btnRefreshList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshList.Click
        DoRetrieveLocalReportFormat()
    End Sub


#End Region

End Class
