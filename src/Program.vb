''' <summary>
''' The start: the calling program's command string, when one is given, fills
''' SmartClientEmbeddedDB before the updater window opens.
''' </summary>
Public Module Program

    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        If args.Length > 0 Then
            SmartClientEmbeddedDB.Instance.ExternalProgramInputParam = String.Join(" ", args)
        End If
        Application.Run(New FtpUploadDownload())
    End Sub
End Module
