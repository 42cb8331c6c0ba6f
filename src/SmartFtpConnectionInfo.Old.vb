''' <summary>
''' Carries the address, port, user name and password for an FTP connection as plain settable
''' properties, with no checks. An unset port reads 0 and unset strings read Nothing.
''' </summary>
Public Class SmartFtpConnectionInfo
    Private FFtpServerAddress As String
    Private FFtpServerPort As Integer
    Private FFtpServerUserName As String
    Private FFtpServerPassword As String

    Property FtpServerAddress() As String
        Get
            Return FFtpServerAddress
        End Get
        Set(value As String)
            FFtpServerAddress = value
        End Set
    End Property

    Property FtpServerPort() As Integer
        Get
            Return FFtpServerPort
        End Get
        Set(value As Integer)
            FFtpServerPort = value
        End Set
    End Property


    Property FtpServerUserName() As String
        Get
            Return FFtpServerUserName
        End Get
        Set(value As String)
            FFtpServerUserName = value
        End Set
    End Property


    Property FtpServerPassword() As String
        Get
            Return FFtpServerPassword
        End Get
        Set(value As String)
            FFtpServerPassword = value
        End Set
    End Property

End Class
