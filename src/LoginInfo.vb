''' <summary>
''' The FTP login settings that the updater keeps between runs, stored through Util's properties.
''' </summary>
Public Class LoginInfo

    ''' <summary>
    ''' Backing fields for the six settings. The setters store values as given, with no range or
    ''' empty checks, so a port of 0 or a blank server is kept as it is.
    ''' </summary>
    Private FFtpServer As String
    Private FFtpPort As Integer
    Private FUserName As String
    Private FPassword As String
    Private FPasvMode As Boolean
    Private FUtf8Encoding As Boolean

    Public Property FtpServer() As String
        Get
            Return FFtpServer
        End Get
        Set(ByVal Value As String)
            FFtpServer = Value
        End Set
    End Property

    Public Property FtpPort() As Integer
        Get
            Return FFtpPort
        End Get
        Set(ByVal Value As Integer)
            FFtpPort = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return FUserName
        End Get
        Set(ByVal Value As String)
            FUserName = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return FPassword
        End Get
        Set(ByVal Value As String)
            FPassword = Value
        End Set
    End Property

    Public Property PasvMode() As Boolean
        Get
            Return FPasvMode
        End Get
        Set(ByVal Value As Boolean)
            FPasvMode = Value
        End Set
    End Property

    Public Property Utf8Encoding() As Boolean
        Get
            Return FUtf8Encoding
        End Get
        Set(ByVal Value As Boolean)
            FUtf8Encoding = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads each setting from Util under the same key name that SaveConfig writes, passing a
    ''' second argument along with the key: empty text, 21 for the port, and True for both flags.
    ''' CStr and CBool convert whatever Util returns, and throw InvalidCastException on a value they
    ''' cannot convert.
    ''' </summary>
    Public Shared Function LoadConfig() As LoginInfo
        Dim info As New LoginInfo
        info.FtpServer = CStr(Util.GetProperty("FtpServer", String.Empty))
        info.FtpPort = Util.GetIntProperty("FtpPort", 21)
        info.UserName = CStr(Util.GetProperty("UserName", String.Empty))
        info.Password = CStr(Util.GetProperty("Password", String.Empty))
        info.PasvMode = CBool(Util.GetProperty("PasvMode", True))
        info.Utf8Encoding = CBool(Util.GetProperty("Utf8Encoding", True))
        Return info
    End Function

    ''' <summary>
    ''' Writes all six properties back under the keys LoadConfig reads, so a key renamed in only one
    ''' of the two methods is no longer read back.
    ''' </summary>
    Public Sub SaveConfig()
        Util.SaveProperty("FtpServer", FtpServer)
        Util.SaveProperty("FtpPort", FtpPort)
        Util.SaveProperty("UserName", UserName)
        Util.SaveProperty("Password", Password)
        Util.SaveProperty("PasvMode", PasvMode)
        Util.SaveProperty("Utf8Encoding", Utf8Encoding)
    End Sub
End Class
