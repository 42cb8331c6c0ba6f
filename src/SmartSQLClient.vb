' Keeps one process-wide client whose single SqlConnection is shared by every command it runs,
' whether from SQL text or from a caller's SqlCommand. ReInitInstance builds the client from a
' connection string and opens the connection through TestConnection. Instance returns whichever
' client is current. Before ReInitInstance or the connection setter has run, the lazily created
' client has no connection, so ReInitInstance must come before any query. The non-query methods
' gather exception text into an EldeNixErrMsgList instead of throwing, while ExecuteDataTable lets
' exceptions reach the caller.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Data.SqlClient
Imports System.Data

Public Class SmartSQLClient
    Private Shared FInstance As SmartSQLClient
    Private FSmartSQLClientConnectionString As String
    Public Property SmartSQLClientConnectionString() As String
        Get
            Return FSmartSQLClientConnectionString
        End Get
        Set(ByVal Value As String)
            FSmartSQLClientConnectionString = Value
        End Set
    End Property
    Private FSmartSQLClientConnection As SqlConnection
    Public Property SmartSQLClientConnection() As SqlConnection
        Get
            Return FSmartSQLClientConnection
        End Get
        Set(ByVal Value As SqlConnection)
            FSmartSQLClientConnection = Value
        End Set
    End Property
    Private FSmartSQLClientCommand As SqlCommand
    Private FSmartSQLClientTransaction As SqlTransaction = Nothing
    Private FSmartSQLClientDataAdapter As SqlDataAdapter

    Private Sub New()

    End Sub

    ''' <summary>
    ''' The connection is opened at once, but TestConnection swallows failures, so construction
    ''' still succeeds when the server can't be reached.
    ''' </summary>
    Private Sub New(ByVal strConnectionString As String)
        FSmartSQLClientConnectionString = strConnectionString
        FSmartSQLClientConnection = New SqlConnection(SmartSQLClientConnectionString)
        TestConnection()
    End Sub

    ''' <summary>
    ''' The lazy path uses the parameterless constructor, which sets neither the connection string
    ''' nor the connection.
    ''' </summary>
    Public Shared Function Instance() As SmartSQLClient
        If FInstance Is Nothing Then
            FInstance = New SmartSQLClient
        End If
        Return FInstance
    End Function

    ''' <summary>
    ''' Replaces the shared instance, closing the connection of the one before; every later Instance() call returns this one.
    ''' </summary>
    Public Shared Sub ReInitInstance(ByVal strConnectionString As String)
        If FInstance IsNot Nothing AndAlso FInstance.SmartSQLClientConnection IsNot Nothing Then FInstance.SmartSQLClientConnection.Dispose()
        FInstance = New SmartSQLClient(strConnectionString)
    End Sub

    ''' <summary>
    ''' Close comes first so this also works on an already open connection: Close on a closed
    ''' SqlConnection does nothing, while Open on an open one throws. Any exception, including a
    ''' connection that is Nothing, yields False.
    ''' </summary>
    Public Function TestConnection() As Boolean
        Dim res As Boolean = False
        Try
            SmartSQLClientConnection.Close()
            SmartSQLClientConnection.Open()
            res = True
        Catch ex As Exception
            res = False
        End Try
        Return res
    End Function

    ''' <summary>
    ''' An empty list means success; on failure the list holds the full exception text.
    ''' SqlCommand.CommandTimeout is in seconds, so 6000 allows 100 minutes.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal SQL As String) As EldeNixErrMsgList
        Dim res As New EldeNixErrMsgList()
        Try
            Using cmd As New SqlCommand
                cmd.Connection = SmartSQLClientConnection
                cmd.CommandTimeout = 6000
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            res.Add(ex.ToString)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' The caller's command is rebound to the shared connection and its timeout is overwritten. It
    ''' isn't disposed here, so the caller still owns it.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal cmd As SqlCommand) As EldeNixErrMsgList
        Dim res As New EldeNixErrMsgList()
        Try
            cmd.Connection = SmartSQLClientConnection
            cmd.CommandTimeout = 6000
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            res.Add(ex.ToString)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Only the first result set is returned. A statement that yields no result set leaves the
    ''' DataSet empty, so Tables(0) throws to the caller.
    ''' </summary>
    Public Function ExecuteDataTable(ByVal strSQL As String) As DataTable
        Using ds As New DataSet()
            Using cmd As New SqlCommand
                cmd.Connection = SmartSQLClientConnection
                cmd.CommandTimeout = 6000
                cmd.CommandText = strSQL
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(ds)
                End Using
            End Using
            Return ds.Tables(0)
        End Using
    End Function

    ''' <summary>
    ''' Copies ParamValue and ClientSocketCompatibleVersion from the first SysParam row into
    ''' SmartUpdaterInfo's shared instance. No rows, or any exception, sets both values to empty
    ''' strings.
    ''' </summary>
    Public Sub GetPOSSysParam()
        Try
            Dim errInfo As New EldeNixErrMsgList
            Dim query As New SmartSQLClientCommand("Select ParamValue, ClientSocketCompatibleVersion From SysParam")
            Dim dt As DataTable = query.ExecuteDataTable(errInfo)
            If dt.Rows.Count > 0 Then
                SmartUpdaterInfo.Instance().POSVersion = dt.Rows(0)("ParamValue").ToString
                SmartUpdaterInfo.Instance().POSSocketCompatibleVersion = dt.Rows(0)("ClientSocketCompatibleVersion").ToString
            Else
                SmartUpdaterInfo.Instance().POSVersion = ""
                SmartUpdaterInfo.Instance().POSSocketCompatibleVersion = ""
            End If
        Catch
            SmartUpdaterInfo.Instance().POSVersion = ""
            SmartUpdaterInfo.Instance().POSSocketCompatibleVersion = ""
        End Try
    End Sub

End Class
