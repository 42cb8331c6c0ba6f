' Holds, in one shared object, the state of an update run for a single target program: its name,
' installed version, build and hotfix, the server folders chosen for download, and which kinds of
' update are permitted. Callers get the object through Instance() and fill it by assigning
' ExternalProgramInputParam, which parses a semicolon-separated command string into the individual
' properties. The FTP folder properties must be set before the path builders are called, because
' those join the product folder with the chosen version and build folders. Name lookups map the
' target program to a change-log PDF, a display name and the temp files removed afterwards.
Imports System.IO

''' <summary>
''' Only one instance is normally reachable, through Instance(). Several getters read the program
''' name through Instance() rather than Me, so they always reflect the shared object.
''' </summary>
Public Class SmartClientEmbeddedDB

    ''' <summary>
    ''' Smart Program Name
    ''' </summary>
    Public Const SmartProgramName As String = "SmartUpdater"

    ''' <summary>
    ''' Smart Program Version
    ''' </summary>
    Public Const SmartProgramVersion As String = "2025.1"

    ''' <summary>
    ''' Smart Program Build
    ''' </summary>
    Public Const SmartProgramBuild As String = "0001"

    ''' <summary>
    ''' Smart Program Hotfix
    ''' </summary>
    Public Const SmartProgramHotfix As String = "0000"

    ''' <summary>
    ''' Lazily created by Instance() and kept for the life of the process, so values parsed once
    ''' persist across later calls.
    ''' </summary>
    Private Shared FInstance As SmartClientEmbeddedDB

    Private FDatabaseFile As String
    Private FFtpSmartUpdaterDirectory As String
    Private FExternalProgramInputParam As String

    Private FProgramToUpdateName As String
    ''' <summary>
    ''' Version as text, taken verbatim from the command's ProgramVersion value. It is never parsed
    ''' as a number.
    ''' </summary>
    Private FProgramToUpdateVersion As String ' 2021.1
    ''' <summary>
    ''' Build number as an integer, so a command value of "0010" is stored as 10 and loses its
    ''' leading zeros.
    ''' </summary>
    Private FProgramToUpdateBuildNo As Integer = 0 ' 0000
    Private FProgramToUpdateHotfixNo As Integer = 0
    Private FProgramToUpdatePath As String

    ''' <summary>
    ''' The empty string and the -1 defaults below are sentinels. ParseProgramToUpdateCommand
    ''' replaces any of them that are still unset with the matching ProgramToUpdate value.
    ''' </summary>
    Private FSystemToUpdateVersion As String = String.Empty '2021.1
    Private FSystemToUpdateBuildNo As Integer = -1 '0000
    Private FSystemToUpdateHotfixNo As Integer = -1

    ''' <summary>
    ''' GetDownloadToPath splits this value on '-' and takes the second part, so it must contain a
    ''' hyphen: "2021-1" yields "1". Without a hyphen, the index into the split result is out of
    ''' range.
    ''' </summary>
    Private FFtpProgramVersionPath As String '2021-1
    Private FFtpProgramBuildNoPath As String '0010
    ''' <summary>
    ''' Left empty, GetDownloadToPath omits the hotfix segment. Any non-empty value is appended as a
    ''' third name part.
    ''' </summary>
    Private FFtpProgramHotfixNoPath As String = String.Empty

    Private FFtpDownloadedZipFile As String

    ''' <summary>
    ''' All three permissions start as True, so an omitted flag allows that kind of run. A flag that
    ''' is present is True only when its value is "Y" or "y".
    ''' </summary>
    Private FIsAllowedPerformUpgrade As Boolean = True
    Private FIsAllowedPerformUpdate As Boolean = True
    Private FIsAllowedPerformHotfix As Boolean = True
    Public Property FtpSmartUpdaterDirectory() As String
        Get
            Return FFtpSmartUpdaterDirectory
        End Get
        Set(ByVal Value As String)
            FFtpSmartUpdaterDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning this property parses the string at once and overwrites any fields named in it.
    ''' Setting it again re-parses without resetting the fields that are absent from the new string.
    ''' </summary>
    Public Property ExternalProgramInputParam() As String
        Get
            Return FExternalProgramInputParam
        End Get
        Set(ByVal Value As String)
            FExternalProgramInputParam = Value
            ' Runs after the backing field is stored, so the getter passes back the value just
            ' assigned. A Nothing value fails inside the parser at Split.
            ParseProgramToUpdateCommand(ExternalProgramInputParam)
        End Set
    End Property

    Public Property ProgramToUpdateName() As String
        Get
            Return FProgramToUpdateName
        End Get
        Set(ByVal Value As String)
            FProgramToUpdateName = Value
        End Set
    End Property

    Public Property ProgramToUpdateVersion() As String
        Get
            Return FProgramToUpdateVersion
        End Get
        Set(ByVal Value As String)
            FProgramToUpdateVersion = Value
        End Set
    End Property

    Public Property ProgramToUpdateBuildNo() As Integer
        Get
            Return FProgramToUpdateBuildNo
        End Get
        Set(ByVal Value As Integer)
            FProgramToUpdateBuildNo = Value
        End Set
    End Property

    Public Property ProgramToUpdateHotfixNo() As Integer
        Get
            Return FProgramToUpdateHotfixNo
        End Get
        Set(value As Integer)
            FProgramToUpdateHotfixNo = value
        End Set
    End Property

    Public Property ProgramToUpdatePath() As String
        Get
            Return FProgramToUpdatePath
        End Get
        Set(ByVal Value As String)
            FProgramToUpdatePath = Value
        End Set
    End Property

    Public Property SystemToUpdateVersion() As String
        Get
            Return FSystemToUpdateVersion
        End Get
        Set(value As String)
            FSystemToUpdateVersion = value
        End Set
    End Property

    Public Property SystemToUpdateBuildNo() As Integer
        Get
            Return FSystemToUpdateBuildNo
        End Get
        Set(value As Integer)
            FSystemToUpdateBuildNo = value
        End Set
    End Property

    Public Property SystemToUpdateHotfixNo() As Integer
        Get
            Return FSystemToUpdateHotfixNo
        End Get
        Set(value As Integer)
            FSystemToUpdateHotfixNo = value
        End Set
    End Property

    Public Property FtpProgramVersionPath() As String
        Get
            Return FFtpProgramVersionPath
        End Get
        Set(ByVal Value As String)
            FFtpProgramVersionPath = Value
        End Set
    End Property

    Public Property FtpProgramBuildNoPath() As String
        Get
            Return FFtpProgramBuildNoPath
        End Get
        Set(ByVal Value As String)
            FFtpProgramBuildNoPath = Value
        End Set
    End Property

    Public Property FtpProgramHotfixNoPath() As String
        Get
            Return FFtpProgramHotfixNoPath
        End Get
        Set(value As String)
            FFtpProgramHotfixNoPath = value
        End Set
    End Property

    Public Property IsAllowedPerformUpgrade() As Boolean
        Get
            Return FIsAllowedPerformUpgrade
        End Get
        Set(value As Boolean)
            FIsAllowedPerformUpgrade = value
        End Set
    End Property

    Public Property IsAllowedPerformUpdate() As Boolean
        Get
            Return FIsAllowedPerformUpdate
        End Get
        Set(value As Boolean)
            FIsAllowedPerformUpdate = value
        End Set
    End Property


    Public Property IsAllowedPerformHotfix() As Boolean
        Get
            Return FIsAllowedPerformHotfix
        End Get
        Set(value As Boolean)
            FIsAllowedPerformHotfix = value
        End Set
    End Property

    'Change Log 
    Private Const SMART_UPDATER_DIRECTORY As String = "/"

    ''' <summary>
    ''' The leading "/" plus the raw program name, for example "/SmartPOS". Every
    ''' GetFtpProgramMatched path starts from this value.
    ''' </summary>
    Public ReadOnly Property FtpProductUpdateDirectory() As String
        Get
            Return SMART_UPDATER_DIRECTORY + ProgramToUpdateName
        End Get
    End Property

    Public ReadOnly Property FtpProductChangeLogDirectory() As String
        Get
            Return "/Product_Change_Log"
        End Get
    End Property

    ''' <summary>
    ''' The name and each literal are compared after ToUpper, so the match ignores case: "smartpos"
    ''' and "SMARTPOS" both pick the SmartPOS file. The first match wins. A Nothing program name
    ''' throws at ToUpper.
    ''' </summary>
    Public ReadOnly Property FtpProductChangeLogFileName() As String
        Get
            If Instance().ProgramToUpdateName.ToUpper() = "ICenter".ToUpper() Then
                Return "Product_Change_Log_ICenter.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterClientSocket".ToUpper() Then
                Return "Product_Change_Log_ICenter_Client_Socket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterServerSocket".ToUpper() Then
                Return "Product_Change_Log_ICenter_Server_Socket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterSmartBizSQLClientSocket".ToUpper() Then
                Return "Product_Change_Log_ICenter_SmartBizSQL_ICenter_Client_Socket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartBizSQL".ToUpper() Then
                Return "Product_Change_Log_SmartBizSQL.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartBizSQLSocket".ToUpper() Then
                Return "Product_Change_Log_SmartBizSQLSocket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartPOS".ToUpper() Then
                Return "Product_Change_Log_SmartPOS.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchFNB".ToUpper() Then
                Return "Product_Change_Log_TouchFNB.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchPOS".ToUpper() Then
                Return "Product_Change_Log_TouchPOS.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOS".ToUpper() Then
                Return "Product_Change_Log_TouchNPOS.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOSClientSocket".ToUpper() Then
                Return "Product_Change_Log_TouchNPOS_Client_Socket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOSServerSocket".ToUpper() Then
                Return "Product_Change_Log_TouchNPOS_Server_Socket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "IMall".ToUpper() Then
                Return "Product_Change_Log_IMall.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaMod".ToUpper() Then
                Return "Product_Change_Log_DynaMod.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModServerSocket".ToUpper() Then
                Return "Product_Change_Log_DynaModServerSocket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModClientSocket".ToUpper() Then
                Return "Product_Change_Log_DynaModClientSocket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModSubCompClientSocket".ToUpper() Then
                Return "Product_Change_Log_DynaModSubCompClientSocket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "iBank".ToUpper() Then
                Return "Product_Change_Log_IBank.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "iBankServerSocket".ToUpper() Then
                Return "Product_Change_Log_IBank_Server_Socket.pdf"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "IBankSmartBizSQLClientSocket".ToUpper() Then
                Return "Product_Change_Log_IBank_SmartBizSQL_IBank_Client_Socket.pdf"
            End If

            ' Fallback for unlisted names. CleanTemporaryFiles still builds a pattern from it,
            ' namely "Nothing_view*.pdf".
            Return "Nothing.pdf"
        End Get
    End Property

    ''' <summary>
    ''' Uses the same case-insensitive chain but covers more names than the change-log lookups, for
    ''' example DynaModProcessManager and SMARTERP, which have no change-log file.
    ''' </summary>
    Public ReadOnly Property ReadableProductName() As String
        Get
            If Instance().ProgramToUpdateName.ToUpper() = "ICenter".ToUpper() Then
                Return "i-Center"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterClientSocket".ToUpper() Then
                Return "i-Center Client Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterServerSocket".ToUpper() Then
                Return "i-Center Server Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterSmartBizSQLClientSocket".ToUpper() Then
                Return "i-Center SmartBizSQL Client Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartBizSQL".ToUpper() Then
                Return "SmartBizSQL"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartBizSQLSocket".ToUpper() Then
                Return "Smart Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartPOS".ToUpper() Then
                Return "SmartPOS"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchFNB".ToUpper() Then
                Return "TouchFNB"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchPOS".ToUpper() Then
                Return "TouchPOS"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOS".ToUpper() Then
                Return "TouchNPOS"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOSClientSocket".ToUpper() Then
                Return "TouchNPOS Client Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOSServerSocket".ToUpper() Then
                Return "TouchNPOS Server Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "IMall".ToUpper() Then
                Return "i-Mall"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartINCardFileIntegration".ToUpper() Then
                Return "Smart INCard File Integration"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaMod".ToUpper() Then
                Return "DynaMod"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModServerSocket".ToUpper() Then
                Return "DynaMod Server Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModClientSocket".ToUpper() Then
                Return "DynaMod Client Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModSubCompClientSocket".ToUpper() Then
                Return "DynaMod Subsidiary Company Client Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModProcessManager".ToUpper() Then
                Return "DynaMod Process Manager"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "iBank".ToUpper() Then
                Return "i-Bank"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "iBankServerSocket".ToUpper() Then
                Return "i-Bank Server Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "IBankSmartBizSQLClientSocket".ToUpper() Then
                Return "i-Bank SmartBizSQL Client Socket"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchSeriesO2OAPI".ToUpper() Then
                Return "TouchSeries O2O API"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModWebAPI".ToUpper Then
                Return "DynaMod Web API"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SMARTSEC".ToUpper() Then
                Return "Smart Self Express Checkout"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SMARTSSO".ToUpper() Then
                Return "Smart Self Service Ordering"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "SMARTERP".ToUpper() Then
                Return "Smart ERP"
            ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModPriceChecker".ToUpper() Then
                Return "DynaMod Price Checker"
            Else
                ' An unrecognised name is shown exactly as it was supplied, original casing
                ' included.
                Return Instance().ProgramToUpdateName
            End If
        End Get
    End Property

    Public Property FtpDownloadedZipFile() As String
        Get
            Return FFtpDownloadedZipFile
        End Get
        Set(value As String)
            FFtpDownloadedZipFile = value
        End Set
    End Property

    ''' <summary>
    ''' Protected, so outside code cannot construct the class and must go through Instance().
    ''' </summary>
    Protected Sub New()

    End Sub

    ''' <summary>
    ''' Creates the object on the first call and returns that same object on every later call.
    ''' </summary>
    Public Shared Function Instance() As SmartClientEmbeddedDB

        If FInstance Is Nothing Then
            FInstance = New SmartClientEmbeddedDB()
        End If
        Return FInstance
    End Function

    ''' <summary>
    ''' Expects "Name=Value" pairs separated by ';', for example
    ''' "ProgramName=SmartPOS;ProgramVersion=2021.1;ProgramBuild=0010". That string yields the name
    ''' SmartPOS, the version "2021.1" and the build 10. Because the System fields are absent there,
    ''' they are then copied as "2021.1", 10 and 0.
    ''' </summary>
    Public Sub ParseProgramToUpdateCommand(strCommand As String)
        Dim sCommandList(), sCommandParam() As String
        Dim sParamName, sParamValue As String
        Dim iCount As Integer

        ' Each segment, including an empty one left by a trailing ';' or by an empty string, must
        ' contain '='. Otherwise index 1 below is out of range and the parse throws partway
        ' through, after the earlier pairs have been applied.
        sCommandList = strCommand.Split(";"c)

        For iCount = 0 To sCommandList.Length - 1
            sCommandParam = sCommandList(iCount).Split("="c)
            sParamName = sCommandParam(0)
            ' Only the text between the first and second '=' is kept, so a value that itself
            ' contains '=' is cut short.
            sParamValue = sCommandParam(1)

            ' Names are matched case-sensitively. Unknown names are skipped without error, and a
            ' repeated name keeps its last value.
            If sParamName.Equals("ProgramName") Then
                ProgramToUpdateName = sParamValue
            ElseIf sParamName.Equals("ProgramVersion") Then
                ProgramToUpdateVersion = sParamValue
            ElseIf sParamName.Equals("ProgramBuild") Then
                ' Convert.ToInt32 throws FormatException for non-numeric text, including an empty
                ' value such as "ProgramBuild=".
                ProgramToUpdateBuildNo = Convert.ToInt32(sParamValue)
            ElseIf sParamName.Equals("ProgramHotfix") Then
                ProgramToUpdateHotfixNo = Convert.ToInt32(sParamValue)
            ElseIf sParamName.Equals("ProgramPath") Then
                ProgramToUpdatePath = sParamValue
            ElseIf sParamName.Equals("SystemCurrentVersion") Then
                SystemToUpdateVersion = sParamValue
            ElseIf sParamName.Equals("SystemCurrentBuild") Then
                SystemToUpdateBuildNo = Convert.ToInt32(sParamValue)
            ElseIf sParamName.Equals("SystemCurrentHotfix") Then
                SystemToUpdateHotfixNo = Convert.ToInt32(sParamValue)
            ElseIf sParamName.Equals("IsAllowedPerformUpgrade") Then
                ' Any value other than "Y" or "y", including an empty one, sets the permission to
                ' False.
                IsAllowedPerformUpgrade = sParamValue.ToUpper.Equals("Y")
            ElseIf sParamName.Equals("IsAllowedPerformUpdate") Then
                IsAllowedPerformUpdate = sParamValue.ToUpper.Equals("Y")
            ElseIf sParamName.Equals("IsAllowedPerformHotfix") Then
                IsAllowedPerformHotfix = sParamValue.ToUpper.Equals("Y")
            End If
        Next

        ' This default runs after the loop so that it sees ProgramVersion wherever it appears in
        ' the string. An explicitly supplied SystemCurrentVersion is kept.
        If (SystemToUpdateVersion = String.Empty) Then
            SystemToUpdateVersion = ProgramToUpdateVersion
        End If

        ' An explicit "SystemCurrentBuild=-1" is indistinguishable from "not supplied" and is also
        ' replaced by the program build.
        If (SystemToUpdateBuildNo = -1) Then
            SystemToUpdateBuildNo = ProgramToUpdateBuildNo
        End If

        If (SystemToUpdateHotfixNo = -1) Then
            SystemToUpdateHotfixNo = ProgramToUpdateHotfixNo
        End If
    End Sub

    ''' <summary>
    ''' Get the version path
    ''' </summary>
    ''' <returns>Specific version path to download information</returns>
    ''' <remarks></remarks>
    Public Function GetFtpProgramMatchedVersionPath() As String
        ' With the name SmartPOS and the version path "2021-1", this returns "/SmartPOS/2021-1".
        Return String.Format("{0}/{1}", FtpProductUpdateDirectory, FtpProgramVersionPath)
    End Function

    ''' <summary>
    ''' Get the build path
    ''' </summary>
    ''' <returns>Specific build path to download information</returns>
    ''' <remarks></remarks>
    Public Function GetFtpProgramMatchedBuildPath() As String
        ' Adding the build path "0010" gives "/SmartPOS/2021-1/0010".
        Return String.Format("{0}/{1}/{2}", FtpProductUpdateDirectory, FtpProgramVersionPath, FtpProgramBuildNoPath)
    End Function

    ''' <summary>
    ''' Get the file for downloading
    ''' </summary>
    ''' <param name="sFileName">File name for downloading</param>
    ''' <returns>File path contain File name for downloading</returns>
    ''' <remarks></remarks>
    Public Function GetFtpProgramMatchedFileNameToDownload(ByVal sFileName As String) As String
        ' With the file name "a.zip", this gives "/SmartPOS/2021-1/0010/a.zip". The name is
        ' inserted unchanged.
        Return String.Format("{0}/{1}/{2}/{3}", FtpProductUpdateDirectory, FtpProgramVersionPath, FtpProgramBuildNoPath, sFileName)
    End Function

    ''' <summary>
    ''' Get the download to path with strProcessType parameter (&quot;Upgrade&quot; or &quot;Update&quot; or &quot;Hotfix&quot;)
    ''' </summary>
    ''' <param name="strProcessType">Process type contain Upgrade or Update or Hotfix string value</param>
    ''' <returns>Download path</returns>
    ''' <remarks></remarks>
    Public Function GetDownloadToPath(ByVal strProcessType As String) As String
        ' Program path "C:\Apps\SmartPOS\SmartPOS.exe", type "Update", version path "2021-1" and
        ' build path "0010" give "C:\Apps\SmartPOS\Online Updates\Update\1 0010". A hotfix path of
        ' "0002" appends " 0002". strProcessType is inserted as given.
        If FtpProgramHotfixNoPath <> String.Empty Then
            Return String.Format("{0}{1}\{2}\{3} {4} {5}", FolderFromFileName(ProgramToUpdatePath), "Online Updates", strProcessType, FtpProgramVersionPath.Split("-"c)(1), FtpProgramBuildNoPath, FtpProgramHotfixNoPath)
        Else
            Return String.Format("{0}{1}\{2}\{3} {4}", FolderFromFileName(ProgramToUpdatePath), "Online Updates", strProcessType, FtpProgramVersionPath.Split("-"c)(1), FtpProgramBuildNoPath)
        End If
    End Function

    ''' <summary>
    ''' Return the folder which located before last item name
    ''' </summary>
    ''' <param name="FileFullPath">File full path</param>
    ''' <returns>Folder which located before last item name</returns>
    ''' <remarks></remarks>
    Public Function FolderFromFileName(ByVal FileFullPath As String) As String
        ' Only '\' counts as a separator. The returned folder keeps its trailing backslash, which
        ' GetDownloadToPath relies on when it appends "Online Updates" directly.
        Dim folderLength As Integer

        folderLength = FileFullPath.LastIndexOfAny("\".ToCharArray)
        ' "C:\Apps\x.exe" has its last '\' at index 7, so 8 characters give "C:\Apps\". With no
        ' backslash, -1 becomes 0 and the result is an empty string.
        folderLength = folderLength + 1
        Return FileFullPath.Substring(0, folderLength)
    End Function

    ''' <summary>
    ''' Load the product change log file based on change log file name
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadProductChangeLog(ByVal ucProductChangeLog As SmartProductChangeLog)
        If Instance().ProgramToUpdateName.ToUpper() = "ICenter".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterClientSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter_Client_Socket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterServerSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter_Server_Socket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "ICenterSmartBizSQLClientSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_ICenter_SmartBizSQL_ICenter_Client_Socket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartBizSQL".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_SmartBizSQL")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartBizSQLSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_SmartBizSQLSocket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "SmartPOS".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_SmartPOS")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchFNB".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchFNB")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchPOS".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchPOS")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOS".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchNPOS")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOSClientSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchNPOS_Client_Socket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "TouchNPOSServerSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_TouchNPOS_Server_Socket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "IMall".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IMall")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaMod".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaMod")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModServerSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaModServerSocket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModClientSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaModClientSocket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "DynaModSubCompClientSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_DynaModSubCompClientSocket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "iBank".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IBank")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "iBankServerSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IBank_Server_Socket")
        ElseIf Instance().ProgramToUpdateName.ToUpper() = "IBankSmartBizSQLClientSocket".ToUpper() Then
            ucProductChangeLog.NavigateProductChangeLog("Product_Change_Log_IBank_SmartBizSQL_IBank_Client_Socket")
        End If
    End Sub

    ''' <summary>
    ''' Clean temporary pdf files
    ''' </summary>
    Public Sub CleanTemporaryFiles()
        Try
            ' Strips the last four characters (".pdf") and searches the temp folder. For SmartPOS
            ' the pattern is "Product_Change_Log_SmartPOS_view*.pdf".
            Dim files As String() = Directory.GetFiles(Path.GetTempPath, FtpProductChangeLogFileName.Substring(0, FtpProductChangeLogFileName.Length - 4) & "_view*.pdf")

            For Each sFile As String In files
                ' Each delete has its own handler, so one file that cannot be deleted does not
                ' stop the rest from being removed.
                Try
                    File.Delete(sFile)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            ' Error accessing file system.
        End Try
    End Sub
End Class
