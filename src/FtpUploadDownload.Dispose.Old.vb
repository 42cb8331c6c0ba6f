' Releases the form's components container on explicit disposal, then hands disposal on to the
' base Form.
Imports Atp.Net
Imports Atp.Collections
Imports System.Windows.Forms
Imports Atp.Compress

Partial Public Class FtpUploadDownload
    Inherits Form

#Region "private members"


#End Region

#Region "protected members"

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, not during finalization.
        If disposing Then
            ' Skipping this check would throw when no components container was created.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the Form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub


#Region "Update files on FTP"

#End Region




#End Region

#Region "declare an object of FtpSettings from SmartFtpConnectionInfo"
#End Region

#Region "CheckAvailableUpdate properties"
#End Region

#Region "CheckAvailableUpgrade properties"
    ' CheckAvailableUpgrade

#End Region





End Class
