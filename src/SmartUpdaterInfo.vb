''' <summary>
''' Keeps one shared record of the updater's own name, version and build, plus version strings for
''' the POS and iCenter programs. The first call to Instance builds the object, which stores the
''' running executable's path. Every later call returns that same object, so values set through the
''' properties are seen by all callers. Name, version and build are constants. The four POS and
''' iCenter version fields stay Nothing until a caller assigns them.
''' </summary>
Public Class SmartUpdaterInfo

#Region "Singleton Pattern"
    ''' <summary>
    ''' Stays Nothing until Instance first runs, then holds the single object that Instance hands
    ''' out.
    ''' </summary>
    Private Shared FInstance As SmartUpdaterInfo
#End Region

#Region "Private Variables"
    Private FProgramPath As String
    Private FPOSVersion As String
    Private FPOSSocketCompatibleVersion As String
    Private FiCenterVersion As String
    Private FiCenterSocketCompatibleVersion As String
#End Region

#Region "Public Const"
    Public Const ParamProgramName As String = "ProgramName"
    Public Const ParamProgramVersion As String = "ProgramVersion"
    Public Const ParamProgramBuildNo As String = "ProgramBuild"
    Public Const ParamProgramPath As String = "ProgramPath"
    Public Const ParamCoverYearVersion As String = "CoverYearVersion"

    Public Const SmartUpdaterPath As String = "C:\EldeNix\SmartUpdater\SmartUpdater.exe"
    Public Const DEBUG_SmartUpdaterPath As String = "E:\Working Directory\SmartUpdater\SmartUpdater\bin\Debug\SmartUpdater.exe"

    Public Const ProductName As String = "Smart Updater"
    Public Const ProductVersion As String = "2015.2"
    Public Const ProductBuild As String = "0002"

    ''' <summary>
    ''' Version strings take the form year.release, then Build and a four-digit number; e.g.
    ''' ProductVersion 2015.2 with ProductBuild 0002 reads 2015.2 Build 0002, the same text as
    ''' ClientSocketVersion.
    ''' </summary>
    Public Const POSCompatibleVersion As String = "2014.2 Build 0000"
    Public Const iCenterCompatibleVersion As String = "2014.2 Build 0000"
    Public Const ClientSocketVersion As String = "2015.2 Build 0002"

#End Region

#Region "Class Properties"
    Public ReadOnly Property ProgramName() As String
        Get
            Return "SmartUpdater"
        End Get
    End Property

    Public ReadOnly Property ProgramVersion() As String
        Get
            Return ProductVersion
        End Get
    End Property
    Public ReadOnly Property ProgramBuildNo() As String
        Get
            Return ProductBuild
        End Get
    End Property
    ''' <summary>
    ''' Starts as the executable path set in the constructor, but any caller can overwrite it, which
    ''' changes it for every holder of the shared instance.
    ''' </summary>
    Public Property ProgramPath() As String
        Get
            Return FProgramPath
        End Get
        Set(ByVal value As String)
            FProgramPath = value
        End Set
    End Property
    Public Property POSVersion() As String
        Get
            Return FPOSVersion
        End Get
        Set(ByVal value As String)
            FPOSVersion = value
        End Set
    End Property
    Public Property POSSocketCompatibleVersion() As String
        Get
            Return FPOSSocketCompatibleVersion
        End Get
        Set(ByVal value As String)
            FPOSSocketCompatibleVersion = value
        End Set
    End Property
    Public Property iCenterVersion() As String
        Get
            Return FiCenterVersion
        End Get
        Set(ByVal value As String)
            FiCenterVersion = value
        End Set
    End Property

    Public Property iCenterSocketCompatibleVersion() As String
        Get
            Return FiCenterSocketCompatibleVersion
        End Get
        Set(ByVal value As String)
            FiCenterSocketCompatibleVersion = value
        End Set
    End Property

#End Region

#Region "Class Public Methods"
    ''' <summary>
    ''' Protected, so outside code gets the object through Instance instead of New.
    ''' </summary>
    Protected Sub New()
        ProgramPath = Application.ExecutablePath
    End Sub

    Public Shared Function Instance() As SmartUpdaterInfo
        ' The first call creates the object; later calls skip this and return the stored one.
        If FInstance Is Nothing Then
            FInstance = New SmartUpdaterInfo()
        End If
        Return FInstance
    End Function

#End Region

End Class
