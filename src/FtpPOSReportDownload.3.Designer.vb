Partial Class FtpPOSReportDownload
    Inherits System.Windows.Forms.Form

End Class
