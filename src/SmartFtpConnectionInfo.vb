''' <summary>
''' Carries the address, port, user name and password for an FTP server as four plain settable
''' properties. The class performs no validation and no connection of its own.
''' </summary>
Public Class SmartFtpConnectionInfo

    Private FFtpServerAddress As String
    ''' <summary>
    ''' Stays 0 until assigned, because this class supplies no default port.
    ''' </summary>
    Private FFtpServerPort As Integer
    Private FFtpServerUserName As String
    Private FFtpServerPassword As String

    Public Property FtpServerAddress() As String
        Get
            Return FFtpServerAddress
        End Get
        Set(ByVal Value As String)
            FFtpServerAddress = Value
        End Set
    End Property

    Public Property FtpServerPort() As Integer
        Get
            Return FFtpServerPort
        End Get
        Set(ByVal Value As Integer)
            FFtpServerPort = Value
        End Set
    End Property

    Public Property FtpServerUserName() As String
        Get
            Return FFtpServerUserName
        End Get
        Set(ByVal Value As String)
            FFtpServerUserName = Value
        End Set
    End Property

    Public Property FtpServerPassword() As String
        Get
            Return FFtpServerPassword
        End Get
        Set(ByVal Value As String)
            FFtpServerPassword = Value
        End Set
    End Property
End Class
