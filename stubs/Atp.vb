' Stand-in for the Atp FTP client component (Atp.Net.Ftp and the types its callers use): hands on
' to FluentFTP's synchronous FtpClient. It is not the vendor's licensed component and holds no
' licence logic or key.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports FluentFTP

Namespace Atp.IO

    Public Enum FileTransferType
        Binary
    End Enum

    ''' <summary>
    ''' Progress of one transfer. BytesTransferred counts the bytes of this transfer only; Percentage
    ''' is of the whole file, so a resumed download starts above 0.
    ''' </summary>
    Public Class FileSystemProgressEventArgs
        Inherits EventArgs

        Public ReadOnly Property Percentage As Double
        Public ReadOnly Property BytesTransferred As Long
        Public ReadOnly Property BytesPerSecond As Long
        Public ReadOnly Property RemainingTime As TimeSpan

        Friend Sub New(percentage As Double, bytesTransferred As Long, bytesPerSecond As Long, remainingTime As TimeSpan)
            Me.Percentage = percentage
            Me.BytesTransferred = bytesTransferred
            Me.BytesPerSecond = bytesPerSecond
            Me.RemainingTime = remainingTime
        End Sub
    End Class

    Public NotInheritable Class FileSystemPath
        Private Sub New()
        End Sub

        ''' <summary>The file name part of a remote path; "/" and "\" both separate.</summary>
        Public Shared Function GetRemoteFileName(remotePath As String) As String
            Return remotePath.Substring(remotePath.LastIndexOfAny({"/"c, "\"c}) + 1)
        End Function
    End Class

End Namespace

Namespace Atp.Licensing.Ftp

    ''' <summary>Only here so the form's Catch compiles; nothing throws it.</summary>
    Public Class UltimateLicenseException
        Inherits Exception
    End Class

End Namespace

Namespace Atp.Net

    Public Class FtpFileInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property FullName As String
        Public ReadOnly Property IsDirectory As Boolean
        Public ReadOnly Property IsFile As Boolean

        ''' <summary>The callers use it as the entry's name, like Name.</summary>
        Public ReadOnly Property LongName As String
            Get
                Return Name
            End Get
        End Property

        Friend Sub New(item As FtpListItem)
            Name = item.Name
            FullName = item.FullName
            IsDirectory = item.Type = FtpObjectType.Directory
            IsFile = item.Type = FtpObjectType.File
        End Sub
    End Class

    Public Class Ftp
        Inherits Component

        Private _session As FtpClient
        Private _transferring As Boolean
        Private _cancel As Boolean

        Public Property Encoding As Encoding
        Public Property Passive As Boolean = True
        ''' <summary>Milliseconds.</summary>
        Public Property Timeout As Integer = 60000
        ''' <summary>Binary, as FluentFTP transfers by default.</summary>
        Public Property TransferType As Atp.IO.FileTransferType = Atp.IO.FileTransferType.Binary
        ''' <summary>kB per second, 0 = no limit.</summary>
        Public Property MaxDownloadSpeed As Integer
        Public Property MaxUploadSpeed As Integer
        Public Property KeepAliveDuringTransfer As Boolean
        ''' <summary>Seconds.</summary>
        Public Property KeepAliveInterval As Integer = 60
        Public Property SynchronizingObject As ISynchronizeInvoke

        Public Event Progress As EventHandler(Of Atp.IO.FileSystemProgressEventArgs)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return _session IsNot Nothing AndAlso _session.IsConnected
            End Get
        End Property

        ''' <summary>
        ''' Only reaches the server: FluentFTP connects and logs in as one step, so Authenticate makes
        ''' the FTP connection.
        ''' </summary>
        Public Sub Connect(host As String, port As Integer)
            Disconnect()
            Using probe As New Sockets.TcpClient()
                Dim attempt = probe.BeginConnect(host, port, Nothing, Nothing)
                If Not attempt.AsyncWaitHandle.WaitOne(Timeout) Then Throw New TimeoutException($"No answer from {host}:{port}.")
                probe.EndConnect(attempt)
            End Using
            _session = New FtpClient(host, port)
            If Encoding IsNot Nothing Then _session.Encoding = Encoding
        End Sub

        Public Sub Authenticate(userName As String, password As String)
            Client().Credentials = New NetworkCredential(userName, password)
            Client().Connect()
        End Sub

        ''' <summary>Harmless when not connected.</summary>
        Public Sub Disconnect()
            If _session Is Nothing Then Return
            Try
                _session.Disconnect()
            Catch
                ' The connection may already be gone.
            End Try
            _session.Dispose()
            _session = Nothing
        End Sub

        ''' <summary>
        ''' During a transfer the next progress report stops it with OperationCanceledException;
        ''' outside a transfer it ends the session.
        ''' </summary>
        Public Sub Cancel()
            If _transferring Then
                _cancel = True
            Else
                Disconnect()
            End If
        End Sub

        ''' <summary>Lists with LIST, so the entries come in the order the server gives for it.</summary>
        Public Function ListDirectory(path As String) As FtpFileInfo()
            Return Client().GetListing(ServerPath(path), FtpListOption.ForceList).Select(Function(item) New FtpFileInfo(item)).ToArray()
        End Function

        Public Function GetFileLength(path As String) As Long
            Return Client().GetFileSize(ServerPath(path))
        End Function

        Public Sub DownloadFile(remotePath As String, localPath As String)
            Transfer(remotePath, localPath, FtpLocalExists.Overwrite, 0, GetFileLength(remotePath))
        End Sub

        ''' <summary>
        ''' Appends what the local file lacks and returns the bytes transferred, or -1 (nothing done)
        ''' when the local file is longer than the remote one.
        ''' </summary>
        Public Function ResumeDownloadFile(remotePath As String, localPath As String) As Long
            Dim local As New FileInfo(LocalFile(localPath))
            Dim offset As Long = If(local.Exists, local.Length, 0)
            Dim length As Long = GetFileLength(remotePath)
            If length >= 0 AndAlso offset > length Then Return -1
            Transfer(remotePath, localPath, FtpLocalExists.Resume, offset, length)
            local.Refresh()
            Return local.Length - offset
        End Function

        Private Sub Transfer(remotePath As String, localPath As String, mode As FtpLocalExists, offset As Long, length As Long)
            _cancel = False
            _transferring = True
            Try
                Dim status = Client().DownloadFile(LocalFile(localPath), ServerPath(remotePath), mode, FtpVerify.None,
                    Sub(p As FtpProgress)
                        If _cancel Then Throw New OperationCanceledException()
                        Dim percentage As Double = If(length > 0, (offset + p.TransferredBytes) * 100.0 / length, 100.0)
                        OnProgress(New Atp.IO.FileSystemProgressEventArgs(percentage, p.TransferredBytes, CLng(p.TransferSpeed), p.ETA))
                    End Sub)
                If status = FtpStatus.Failed Then Throw New IOException($"Download of {ServerPath(remotePath)} failed.")
            Catch ex As Exceptions.FtpException When _cancel
                ' FluentFTP wraps the exception thrown from the progress callback.
                Throw New OperationCanceledException($"Download of {ServerPath(remotePath)} was cancelled.", ex)
            Finally
                _transferring = False
            End Try
        End Sub

        Private Sub OnProgress(e As Atp.IO.FileSystemProgressEventArgs)
            If SynchronizingObject IsNot Nothing AndAlso SynchronizingObject.InvokeRequired Then
                SynchronizingObject.Invoke(New Action(Of Atp.IO.FileSystemProgressEventArgs)(AddressOf OnProgress), {e})
            Else
                RaiseEvent Progress(Me, e)
            End If
        End Sub

        ' The connected session with the current settings applied.
        Private Function Client() As FtpClient
            If _session Is Nothing Then Throw New InvalidOperationException("Not connected to an FTP server.")
            With _session.Config
                .ConnectTimeout = Timeout
                .ReadTimeout = Timeout
                .DataConnectionConnectTimeout = Timeout
                .DataConnectionReadTimeout = Timeout
                .DataConnectionType = If(Passive, FtpDataConnectionType.AutoPassive, FtpDataConnectionType.AutoActive)
                .DownloadRateLimit = CUInt(MaxDownloadSpeed)
                .UploadRateLimit = CUInt(MaxUploadSpeed)
                .NoopInterval = If(KeepAliveDuringTransfer, KeepAliveInterval * 1000, 0)
            End With
            Return _session
        End Function

        Private Shared Function ServerPath(path As String) As String
            Return path.Replace("\"c, "/"c)
        End Function

        Private Shared Function LocalFile(path As String) As String
            Return path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Disconnect()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
