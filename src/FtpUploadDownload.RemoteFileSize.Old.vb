' Part of the FtpUploadDownload form that exposes the remote file size read-only and holds two
' shared text colors for commands and responses.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports DevExpress.XtraEditors
Imports SmartXFileExplorer

Imports Atp.IO
Imports Atp.Net
Imports Atp.Net.IO
Imports Atp.Forms
Imports DevExpress.Data

Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Read-only, so callers can observe the size but only code inside the class sets
    ''' _remoteFileSize.
    ''' </summary>
    Public ReadOnly Property RemoteFileSize() As Long
        Get
            Return _remoteFileSize
        End Get
    End Property

#Region " Color "
    Private Shared ReadOnly TextColorCommand As Color = Color.White
    ''' <summary>
    ''' Equal red, green and blue of &amp;HD0 (208) give an opaque light gray, dimmer than the white
    ''' used for commands.
    ''' </summary>
    Private Shared ReadOnly TextColorResponse As Color = Color.FromArgb(&HD0, &HD0, &HD0)
#End Region

End Class
