''' <summary>
''' The FTP login settings that the updater keeps between runs, stored through Util's properties.
''' </summary>
Public Class LoginInfo

    Public Property FtpServer As String = String.Empty
    Public Property FtpPort As Integer = 21
    Public Property UserName As String = String.Empty
    Public Property Password As String = String.Empty
    Public Property PasvMode As Boolean = True
    Public Property Utf8Encoding As Boolean = True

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

    Public Sub SaveConfig()
        Util.SaveProperty("FtpServer", FtpServer)
        Util.SaveProperty("FtpPort", FtpPort)
        Util.SaveProperty("UserName", UserName)
        Util.SaveProperty("Password", Password)
        Util.SaveProperty("PasvMode", PasvMode)
        Util.SaveProperty("Utf8Encoding", Utf8Encoding)
    End Sub
End Class
