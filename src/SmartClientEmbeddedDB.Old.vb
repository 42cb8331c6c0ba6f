' Holds the updater's shared state for the one program being updated, reached through the lazily
' created object returned by Instance. Setting ExternalProgramInputParam parses a semicolon list
' of key=value pairs into the program name, version, build number and path. The program name then
' drives the FTP folder paths, the change-log PDF name, the display name and which change log the
' viewer control loads. The version and build folder paths must be set before the
' GetFtpProgramMatched functions are called. CleanTemporaryFiles removes the temporary PDF copies
' the viewer makes.
Imports System.ComponentModel
Imports System.IO

Public Class SmartClientEmbeddedDB
    ''' <summary>
    ''' Used as the display name when ReadableProductName finds no match for the program name.
    ''' </summary>
    Public Const SmartProgramName As String = "SmartUpdater"
    Public Const SmartProgramVersion As String = "2017.1"
    Public Const SmartProgramBuild As String = "0001"

    ''' <summary>
    ''' Single shared object, created on the first call to Instance and then returned by every later
    ''' call.
    ''' </summary>
    Private Shared FInstance As SmartClientEmbeddedDB

    Private FDatabaseFile As String

    Private FFtpSmartUpdaterDirectory As String

    Private FExternalProgramInputParam As String

    Private FProgramToUpdateName As String
    Private FProgramToUpdateVersion As String
    Private FProgramToUpdateBuildNo As Integer
    Private FProgramToUpdatePath As String

    Private FFtpProgramVersionPath As String
    Private FFtpProgramBuildNoPath As String
    Private FFtpDownloadedZipFile As String

    ''' <summary>
    ''' Root folder on the FTP server; the product update folder and the change-log folder are both
    ''' built by prefixing it.
    ''' </summary>
    Private Const SMART_UPDATER_DIRECTORY As String = "/"

    Property FtpSmartUpdaterDirectory() As String
        Get
            Return FFtpSmartUpdaterDirectory
        End Get
        Set(value As String)
            FFtpSmartUpdaterDirectory = value
        End Set
    End Property

    Property ExternalProgramInputParam() As String
        Get
            Return FExternalProgramInputParam
        End Get
        Set(value As String)
            FExternalProgramInputParam = value

            ' Parsing inside the setter means assigning this property alone fills
            ' ProgramToUpdateName, Version, BuildNo and Path; keys missing from the string leave
            ' those properties with their earlier values.
            ParseProgramToUpdateCommand(ExternalProgramInputParam)
        End Set
    End Property

    Property ProgramToUpdateName() As String
        Get
            Return FProgramToUpdateName
        End Get
        Set(value As String)
            FProgramToUpdateName = value
        End Set
    End Property

    Property ProgramToUpdateVersion() As String
        Get
            Return FProgramToUpdateVersion
        End Get
        Set(value As String)
            FProgramToUpdateVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the ProgramBuild key; stays 0 until a command containing that key is parsed.
    ''' </summary>
    Property ProgramToUpdateBuildNo() As Integer
        Get
            Return FProgramToUpdateBuildNo
        End Get
        Set(value As Integer)
            FProgramToUpdateBuildNo = value
        End Set
    End Property

    Property ProgramToUpdatePath() As String
        Get
            Return FProgramToUpdatePath
        End Get
        Set(value As String)
            FProgramToUpdatePath = value
        End Set
    End Property

    Property FtpProgramVersionPath() As String
        Get
            Return FFtpProgramVersionPath
        End Get
        Set(value As String)
            FFtpProgramVersionPath = value
        End Set
    End Property

    Property FtpProgramBuildNoPath() As String
        Get
            Return FFtpProgramBuildNoPath
        End Get
        Set(value As String)
            FFtpProgramBuildNoPath = value
        End Set
    End Property

    ''' <summary>
    ''' Per-product FTP folder, e.g. "/" &amp; "TouchPOS" gives "/TouchPOS"; the
    ''' GetFtpProgramMatched functions append the version and build folders to it.
    ''' </summary>
    ReadOnly Property FtpProductUpdateDirectory() As String
        Get
            Return SMART_UPDATER_DIRECTORY & ProgramToUpdateName
        End Get
    End Property

    ReadOnly Property FtpProductChangeLogDirectory() As String
        Get
            Return SMART_UPDATER_DIRECTORY & "Product_Change_Log"
        End Get
    End Property

    ''' <summary>
    ''' Maps ProgramToUpdateName, ignoring case, to the change-log PDF name, e.g. "touchpos" gives
    ''' "Product_Change_Log_TouchPOS.pdf"; any unlisted name gives "Nothing.pdf".
    ''' ProgramToUpdateName must be set first, because ToUpper is called on it. This list,
    ''' ReadableProductName and LoadProductChangeLog run in parallel, so a new product needs an
    ''' entry in each.
    ''' </summary>
    ReadOnly Property FtpProductChangeLogFileName() As String
        Get
            If (Instance().ProgramToUpdateName.ToUpper = "ICenter".ToUpper) Then
                Return "Product_Change_Log_ICenter.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterClientSocket".ToUpper) Then
                Return "Product_Change_Log_ICenter_Client_Socket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterServerSocket".ToUpper) Then
                Return "Product_Change_Log_ICenter_Server_Socket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterSmartBizSQLClientSocket".ToUpper) Then
                Return "Product_Change_Log_ICenter_SmartBizSQL_ICenter_Client_Socket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartBizSQL".ToUpper) Then
                Return "Product_Change_Log_SmartBizSQL.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartBizSQLSocket".ToUpper) Then
                Return "Product_Change_Log_SmartBizSQLSocket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartPOS".ToUpper) Then
                Return "Product_Change_Log_SmartPOS.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchFNB".ToUpper) Then
                Return "Product_Change_Log_TouchFNB.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchPOS".ToUpper) Then
                Return "Product_Change_Log_TouchPOS.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOS".ToUpper) Then
                Return "Product_Change_Log_TouchNPOS.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOSClientSocket".ToUpper) Then
                Return "Product_Change_Log_TouchNPOS_Client_Socket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOSServerSocket".ToUpper) Then
                Return "Product_Change_Log_TouchNPOS_Server_Socket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "IMall".ToUpper) Then
                Return "Product_Change_Log_IMall.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaMod".ToUpper) Then
                Return "Product_Change_Log_DynaMod.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModServerSocket".ToUpper) Then
                Return "Product_Change_Log_DynaModServerSocket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModClientSocket".ToUpper) Then
                Return "Product_Change_Log_DynaModClientSocket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModSubCompClientSocket".ToUpper) Then
                Return "Product_Change_Log_DynaModSubCompClientSocket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "iBank".ToUpper) Then
                Return "Product_Change_Log_IBank.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "iBankServerSocket".ToUpper) Then
                Return "Product_Change_Log_IBank_Server_Socket.pdf"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "IBankSmartBizSQLClientSocket".ToUpper) Then
                Return "Product_Change_Log_IBank_SmartBizSQL_IBank_Client_Socket.pdf"
            Else
                Return "Nothing.pdf"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Display name matched case-insensitively in the same way. An unmatched name shows
    ''' SmartProgramName. SmartINCardFileIntegration has a display name here but no entry in the
    ''' change-log lists, so it gets "Nothing.pdf" and no change log is loaded.
    ''' </summary>
    ReadOnly Property ReadableProductName() As String
        Get
            If (Instance().ProgramToUpdateName.ToUpper = "ICenter".ToUpper) Then
                Return "i-Center"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterClientSocket".ToUpper) Then
                Return "i-Center Client Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterServerSocket".ToUpper) Then
                Return "i-Center Server Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterSmartBizSQLClientSocket".ToUpper) Then
                Return "i-Center SmartBizSQL Client Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartBizSQL".ToUpper) Then
                Return "SmartBizSQL"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartBizSQLSocket".ToUpper) Then
                Return "Smart Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartPOS".ToUpper) Then
                Return "SmartPOS"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchFNB".ToUpper) Then
                Return "TouchFNB"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchPOS".ToUpper) Then
                Return "TouchPOS"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOS".ToUpper) Then
                Return "TouchNPOS"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOSClientSocket".ToUpper) Then
                Return "TouchNPOS Client Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOSServerSocket".ToUpper) Then
                Return "TouchNPOS Server Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "IMall".ToUpper) Then
                Return "i-Mall"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartINCardFileIntegration".ToUpper) Then
                Return "Smart INCard File Integration"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaMod".ToUpper) Then
                Return "DynaMod"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModServerSocket".ToUpper) Then
                Return "DynaMod Server Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModClientSocket".ToUpper) Then
                Return "DynaMod Client Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModSubCompClientSocket".ToUpper) Then
                Return "DynaMod Subsidiary Company Client Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "iBank".ToUpper) Then
                Return "i-Bank"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "iBankServerSocket".ToUpper) Then
                Return "i-Bank Server Socket"
            ElseIf (Instance().ProgramToUpdateName.ToUpper = "IBankSmartBizSQLClientSocket".ToUpper) Then
                Return "i-Bank SmartBizSQL Client Socket"
            Else
                Return SmartProgramName
            End If
        End Get
    End Property

    Property FtpDownloadedZipFile() As String
        Get
            Return FFtpDownloadedZipFile
        End Get
        Set(value As String)
            FFtpDownloadedZipFile = value
        End Set
    End Property

    ''' <summary>
    ''' Protected, so code outside the class and its subclasses has to obtain the object through
    ''' Instance.
    ''' </summary>
    Protected Sub New()
    End Sub

    'Create class instance
    Public Shared Function Instance() As SmartClientEmbeddedDB

        ' Created on first use; every caller after that reads and writes the same fields.
        If (FInstance Is Nothing) Then
            FInstance = New SmartClientEmbeddedDB
        End If

        Return FInstance

    End Function

    ''' <summary>
    ''' Splits the command on ';' and then each item on '='. Known keys are compared
    ''' case-sensitively, unknown keys are ignored, and a repeated key overwrites the earlier value.
    ''' For example, "ProgramName=TouchPOS;ProgramBuild=12" sets the name to "TouchPOS" and the
    ''' build number to 12, and leaves the version and path unchanged.
    ''' </summary>
    Public Sub ParseProgramToUpdateCommand(strCommand As String)
        Dim sSplitResult() As String = strCommand.Split(";"c)
        Dim sSplitItem As String, sSplit() As String
        Dim sTempKey As String, sTempValue As String

        For Each sSplitItem In sSplitResult
            ' Every item needs an '='. Without one, sSplit(1) is out of range and an
            ' IndexOutOfRangeException is thrown; the same happens for the empty item after a
            ' trailing ';'. Any text after a second '=' in an item is dropped.
            sSplit = sSplitItem.Split("="c)
            sTempKey = sSplit(0)
            sTempValue = sSplit(1)

            If (sTempKey.Equals("ProgramName")) Then
                ProgramToUpdateName = sTempValue
            ElseIf (sTempKey.Equals("ProgramVersion")) Then
                ProgramToUpdateVersion = sTempValue
            ElseIf (sTempKey.Equals("ProgramBuild")) Then
                ' Throws FormatException or OverflowException when the value is not an Int32 whole
                ' number; keys later in the string are then left unparsed.
                ProgramToUpdateBuildNo = Convert.ToInt32(sTempValue)
            ElseIf (sTempKey.Equals("ProgramPath")) Then
                ProgramToUpdatePath = sTempValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns "/Name/Version". FtpProgramVersionPath and FtpProgramBuildNoPath must be set before
    ''' these path functions are called, because a Nothing value formats as an empty segment, e.g.
    ''' "/TouchPOS//".
    ''' </summary>
    Public Function GetFtpProgramMatchedVersionPath() As String
        Return String.Format("{0}/{1}", FtpProductUpdateDirectory, FtpProgramVersionPath)
    End Function

    Public Function GetFtpProgramMatchedBuildPath() As String
        Return String.Format("{0}/{1}/{2}", FtpProductUpdateDirectory, FtpProgramVersionPath, FtpProgramBuildNoPath)
    End Function

    ''' <summary>
    ''' Full FTP path of one file in the matched build folder. For example, version folder "3.2",
    ''' build folder "12" and file "setup.zip" give "/TouchPOS/3.2/12/setup.zip".
    ''' </summary>
    Public Function GetFtpProgramMatchedFileNameToDownload(sFileName As String) As String
        Return String.Format("{0}/{1}/{2}/{3}", FtpProductUpdateDirectory, FtpProgramVersionPath, FtpProgramBuildNoPath, sFileName)
    End Function

    ''' <summary>
    ''' Local download target: the folder of the program being updated plus the build folder name.
    ''' For example, "C:\Apps\TouchPOS.exe" with build folder "12" gives "C:\Apps\12". No separator
    ''' is added here, so this relies on FolderFromFileName keeping the trailing backslash.
    ''' </summary>
    Public Function GetDownloadToPath() As String
        Return String.Format("{0}{1}", FolderFromFileName(ProgramToUpdatePath), FtpProgramBuildNoPath)
    End Function

    Public Function FolderFromFileName(FileFullPath As String) As String
        'Basic example, Result = "C:\Hello\" 
        Dim i As Integer = FileFullPath.LastIndexOfAny("\".ToCharArray)
        i = i + 1
        Return FileFullPath.Substring(0, i)
    End Function

    ''' <summary>
    ''' Passes the viewer control the change-log base name without ".pdf", which
    ''' NavigateProductChangeLog appends; the names match FtpProductChangeLogFileName minus its
    ''' extension. An unlisted product leaves the control untouched.
    ''' </summary>
    Public Sub LoadProductChangeLog(ucProductChangeLog As SmartProductChangeLog)
        If (Instance().ProgramToUpdateName.ToUpper = "ICenter".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterClientSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter_Client_Socket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterServerSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter_Server_Socket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "ICenterSmartBizSQLClientSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter_SmartBizSQL_ICenter_Client_Socket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartBizSQL".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_SmartBizSQL")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartBizSQLSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_SmartBizSQLSocket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "SmartPOS".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_SmartPOS")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchFNB".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchFNB")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchPOS".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchPOS")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOS".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchNPOS")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOSClientSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchNPOS_Client_Socket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "TouchNPOSServerSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchNPOS_Server_Socket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "IMall".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IMall")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaMod".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaMod")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModServerSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaModServerSocket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModClientSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaModClientSocket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "DynaModSubCompClientSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaModSubCompClientSocket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "iBank".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IBank")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "iBankServerSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IBank_Server_Socket")
        ElseIf (Instance().ProgramToUpdateName.ToUpper = "IBankSmartBizSQLClientSocket".ToUpper) Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IBank_SmartBizSQL_IBank_Client_Socket")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the temporary copies NavigateProductChangeLog writes to the temp folder, which are
    ''' named base name &amp; "_view" &amp; GUID &amp; ".pdf". The last four characters (".pdf") are
    ''' cut from the change-log file name and "_view*.pdf" is added, e.g.
    ''' "Product_Change_Log_TouchPOS_view*.pdf".
    ''' </summary>
    Public Sub CleanTemporaryFiles()
        Try
            For Each fileToDelete As String In Directory.GetFiles(Path.GetTempPath(), FtpProductChangeLogFileName.Substring(0, FtpProductChangeLogFileName.Length - 4) + "_view*.pdf")
                ' An error on one file is swallowed so the remaining files are still tried. The
                ' outer Try also ignores a failure to list the temp folder, or a Nothing program
                ' name failing in FtpProductChangeLogFileName.
                Try
                    File.Delete(fileToDelete)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub
    
End Class
