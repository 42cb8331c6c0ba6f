' Partial Windows Forms class for an FTP update dialog: it turns byte counts into readable size
' text, mirrors the FTP client's Progress events into labels and a progress bar, switches buttons
' on and off around work, appends coloured lines to a log box, finds or kills processes by name,
' and tests an FTP login. The constructor records a licensing failure in _exception, and OnLoad
' reads it and then loads _loginSettings, which TestFtpConnection later uses for the server, port
' and credentials. ConvertSize relies on ConvertBytes for its arithmetic, and the progress handler
' combines _remoteFileSize and _localDownloadedFileSize with each event's transferred bytes.
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient


Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by the constructor when InitializeComponent throws the licensing exception; OnLoad
    ''' uses it to close the form.
    ''' </summary>
    Private ReadOnly _exception As Boolean
    ''' <summary>
    ''' TestFtpConnection sets this to True after Connect, but its Finally block always leaves it
    ''' False.
    ''' </summary>
    Private _connected As Boolean

    ' Tracks the current file size being downloaded.
    Private _remoteFileSize As Long
    ''' <summary>
    ''' Added to each event's BytesTransferred, so the received and remaining figures count these
    ''' bytes as already done.
    ''' </summary>
    Private _localDownloadedFileSize As Long
    Private Shared ReadOnly TextColorCommand As Color = System.Drawing.Color.White
    Private Shared ReadOnly TextColorResponse As Color = System.Drawing.Color.FromArgb(&HD0, &HD0, &HD0)
    Private _loginSettings As LoginInfo
    Private FSmartFtpConnectionInfo As SmartFtpConnectionInfo
    Private FIsUpdateAvailable As Boolean
    Private FUpdateVersionDisplayText As String
    Private FUpdateFtpFullPath As String
    Private FUpdateFtpVersionPath As String
    Private FUpdateFtpBuildNoPath As String

    Private FIsUpgradeAvailable As Boolean
    Private FUpgradeVersionDisplayText As String
    Private FUpgradeFtpFullPath As String
    Private FUpgradeFtpVersionPath As String
    Private FUpgradeFtpBuildNoPath As String

    Private FIsHotFixAvailable As Boolean
    Private FHotFixVersionDisplayText As String
    Private FHotFixFtpFullPath As String
    Private FHotFixFtpVersionPath As String
    Private FHotFixFtpBuildNoPath As String
    Private FHotFixFtpHotfixNoPath As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents txtDBBuild As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDBVersion As System.Windows.Forms.TextBox
    Friend WithEvents btnHotFix As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtHotfix As System.Data.DataTable
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents bsHotfix As System.Windows.Forms.BindingSource
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dgHotfix As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HotfixNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtDBHotfix As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtProgramHotfix As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Only the licensing exception is caught here; any other exception from InitializeComponent
    ''' escapes to the caller.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()
        Catch licenseEx As Atp.Licensing.Ftp.UltimateLicenseException
            MessageBox.Show(licenseEx.Message, "Error")
            _exception = True
        End Try
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Close is called after the base OnLoad, and execution still goes on to LoadLoginSettings
        ' below.
        If _exception Then
            Close()
        End If
        LoadLoginSettings()
    End Sub

    Public ReadOnly Property RemoteFileSize() As Long
        Get
            Return _remoteFileSize
        End Get
    End Property

    ''' <summary>
    ''' The enum's numeric value is the power of 1024, so a member whose value is 2 divides by
    ''' 1,048,576. A value that is not a defined member returns -1, which ConvertSize checks for.
    ''' </summary>
    Public Function ConvertBytes(ByVal bytes As Long, ByVal convertTo As convTo) As Double
        Dim result As Double
        If [Enum].IsDefined(GetType(convTo), convertTo) Then
            result = bytes / Math.Pow(1024, convertTo)
        Else
            result = -1
        End If
        Return result
    End Function

    ''' <summary>
    ''' The range the size falls in picks the unit. Bytes and KB are rounded to whole numbers and
    ''' larger units to one decimal, using Math.Round's default round-half-to-even. If convTo.MB
    ''' holds 2, then 42397080 / 1048576 is about 40.43, giving "40.4 MB (42,397,080 bytes)".
    ''' </summary>
    Public Function ConvertSize(ByVal fileSize As Long) As String
        Dim oneKB As Long = 1024L
        Dim oneMB As Long = 1048576L
        Dim oneGB As Long = 1073741824L
        Dim oneTB As Long = 1099511627776L
        Dim onePB As Long = 1125899906842624L
        Dim size As Double
        Dim bytesText As String
        Dim errorText As String = "File Size Error. Please Retry."
        Dim result As String = String.Empty

        ' Negative sizes also land in this branch and are shown as negative byte counts.
        If fileSize < oneKB Then
            size = ConvertBytes(fileSize, convTo.B)
            If size = -1 Then
                result = errorText
            Else
                ' "N0" formats with the current culture's group separator and no decimals, so
                ' 1536 gives "1,536" and 42397080 gives "42,397,080".
                bytesText = Format(fileSize, "N0")
                result = String.Format("{0} bytes ({1} bytes)", Math.Round(size), bytesText)
            End If
        ElseIf fileSize >= oneKB And fileSize < oneMB Then
            size = ConvertBytes(fileSize, convTo.KB)
            If size = -1 Then
                result = errorText
            Else
                bytesText = Format(fileSize, "N0")
                result = String.Format("{0} KB ({1} bytes)", Math.Round(size), bytesText)
            End If
        ElseIf fileSize >= oneMB And fileSize < oneGB Then
            size = ConvertBytes(fileSize, convTo.MB)
            If size = -1 Then
                result = errorText
            Else
                bytesText = Format(fileSize, "N0")
                result = String.Format("{0} MB ({1} bytes)", Math.Round(size, 1), bytesText)
            End If
        ElseIf fileSize >= oneGB And fileSize < oneTB Then
            size = ConvertBytes(fileSize, convTo.GB)
            If size = -1 Then
                result = errorText
            Else
                bytesText = Format(fileSize, "N0")
                result = String.Format("{0} GB ({1} bytes)", Math.Round(size, 1), bytesText)
            End If
        ElseIf fileSize >= oneTB And fileSize < onePB Then
            size = ConvertBytes(fileSize, convTo.TB)
            If size = -1 Then
                result = errorText
            Else
                bytesText = Format(fileSize, "N0")
                result = String.Format("{0} TB ({1} bytes)", Math.Round(size, 1), bytesText)
            End If
        Else
            ' Reached for 1 PB and above, so those sizes show the error text rather than a number.
            result = errorText
        End If
        Return result
    End Function

    ''' <summary>
    ''' Passing False locks the action buttons and enables Abort. Passing True disables Abort and
    ''' re-enables each action button only when SmartClientEmbeddedDB permits that operation.
    ''' </summary>
    Private Sub EnableDialog(ByVal enable As Boolean)
        Util.EnableCloseButton(Me, enable)
        btnAbort.Enabled = Not enable
        If Not enable Then
            btnUpdate.Enabled = enable
            btnUpgrade.Enabled = enable
            btnHotFix.Enabled = enable
        Else
            btnUpgrade.Enabled = SmartClientEmbeddedDB.Instance().IsAllowedPerformUpgrade
            btnUpdate.Enabled = SmartClientEmbeddedDB.Instance().IsAllowedPerformUpdate
            btnHotFix.Enabled = SmartClientEmbeddedDB.Instance().IsAllowedPerformHotfix
        End If
    End Sub

    ''' <summary>
    ''' Worked example: with a remote size of 10,000, local bytes of 4,000 and 1,000 transferred,
    ''' Received shows 5,000 bytes and Remaining shows 5,000 bytes. Any exception thrown here, such
    ''' as a cast or formatting failure, ends the whole application.
    ''' </summary>
    Private Sub client_Progress(sender As Object, e As Atp.IO.FileSystemProgressEventArgs) Handles client.Progress
        Try
            progressBar.Position = CInt(e.Percentage)
            lblReceivedValue.Text = ConvertSize(e.BytesTransferred + _localDownloadedFileSize)
            lblDownloadSpeedValue.Text = ConvertSize(e.BytesPerSecond)
            lblEstimatedTimeValue.Text = e.RemainingTime.ToString()
            lblRemainingValue.Text = ConvertSize(_remoteFileSize - e.BytesTransferred - _localDownloadedFileSize)
            ' Lets the form repaint the labels and handle input between progress events.
            Application.DoEvents()
        Catch ex As Exception
            Dim msg As String = $"Error when converting the file size. Please retry again.{vbCrLf}{vbCrLf}Smart Updater will be closed now."
            MessageBox.Show(msg, "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Moving SelectionStart to the end and replacing the empty selection appends the line.
    ''' ScrollToCaret then keeps the newest line in view.
    ''' </summary>
    Private Sub WriteLine(str As String, color As Color)
        Dim line As String = str + vbNewLine
        txtLog.SelectionColor = color
        txtLog.SelectionStart = txtLog.Text.Length
        txtLog.SelectedText = line
        txtLog.ScrollToCaret()
    End Sub

    Private Sub LoadLoginSettings()
        _loginSettings = LoginInfo.LoadConfig()
    End Sub

    ''' <summary>
    ''' Process.GetProcessesByName expects the name without the ".exe" extension. Each match is
    ''' killed, and the loop waits for it to exit before moving to the next. If nothing matches,
    ''' nothing happens.
    ''' </summary>
    Private Shared Sub killProcess(strProcessName As String)

        Dim processList As Process() = Process.GetProcessesByName(strProcessName)

        For Each Clsprocess As Process In processList
            Clsprocess.Kill()
            Clsprocess.WaitForExit()
        Next
    End Sub
    Private Shared Function isProcessOpen(strProcessName As String) As Boolean

        Dim processList As Process() = Process.GetProcessesByName(strProcessName)

        For Each Clsprocess As Process In processList
            ' The first match is enough. With no match the loop ends and the function returns False.
            Return True
        Next
        Return False
    End Function

    Public Function FolderFromFileName(FileFullPath As String) As String
        ' The trailing separator is kept. "C:\App\prog.exe" gives "C:\App\". "/" separates too, as in the
        ' paths Mono's Directory.GetFiles gives below the folder named. A path without a separator gives
        ' an empty string, because -1 + 1 is 0.
        Dim index As Integer = FileFullPath.LastIndexOfAny("\/".ToCharArray())
        index = index + 1
        Return FileFullPath.Substring(0, index)
    End Function


    ''' <summary>
    ''' DoEvents makes the new status text paint at once, even while the caller keeps the UI thread
    ''' busy.
    ''' </summary>
    Private Sub UpdateDownloadingStatus(ByVal strStatus As String)
        Me.lblDownloadingUpdate.Text = strStatus
        Application.DoEvents()
    End Sub

    Private Sub HidePanelCheck()
        pnl01Check.Visible = False
        pnl02Check.Visible = False
        pnl03Check.Visible = False
    End Sub

    ''' <summary>
    ''' Connects and logs in only to check the settings, then always disconnects. If
    ''' UpdateLoginInfo(True) fails, the method returns False before any connection is made. The
    ''' returned value is whatever the Authenticate block leaves, because that block sets result on
    ''' both success and failure.
    ''' </summary>
    Private Function TestFtpConnection() As Boolean
        Dim result As Boolean = False
        Try
            If Not UpdateLoginInfo(True) Then
                Return False
            End If

            EnableDialog(False)
            Try
                Step00_InitializeFtpLoginInfo()

                progressBar.Position = 0
                txtLog.Clear()

                'setting encoding when connected to the FTP server
                client.Encoding = Encoding.Default
                ' Server and port come from the _loginSettings that OnLoad loaded.
                client.Connect(_loginSettings.FtpServer, _loginSettings.FtpPort)
                _connected = True
                result = True
            Catch ex As Exception
                client.Disconnect()
                _connected = False
                progressBar.Position = 0
                EnableDialog(True)
                result = False
            End Try

            Try
                client.Authenticate(_loginSettings.UserName, _loginSettings.Password)
                result = True
            Catch ex As Exception
                client.Disconnect()
                _connected = False
                progressBar.Position = 0
                EnableDialog(True)
                result = False
            End Try
        Finally
            ' Finally also runs after the early Return False, so the client is disconnected and
            ' the dialog re-enabled on every path.
            client.Disconnect()
            _connected = False
            progressBar.Position = 0
            EnableDialog(True)
        End Try
        Return result
    End Function


End Class
