Imports System
Imports System.Data.SqlClient
Imports System.Globalization
Imports DevExpress.Xtra
Imports DevExpress
Imports DevExpress.XtraEditors

''' <summary>
''' Owns one shared SqlConnection that every SmartSQLClientCommand reaches through Instance().
''' TestConnection opens it, no method here closes it, and each query runs on it directly.
''' </summary>
Public Class SmartSQLClient

#Region "Singleton Pattern"
    Private Shared FInstance As SmartSQLClient
#End Region

#Region "Private Attributes "
    Private FSmartSQLClientConnectionString As String
    Private FSmartSQLClientConnection As SqlConnection
    Private FSmartSQLClientCommand As SqlCommand
    Private FSmartSQLClientTransaction As SqlTransaction = Nothing
    Private FSmartSQLClientDataAdapter As SqlDataAdapter
#End Region

#Region "Class Properties"
    Public Property SmartSQLClientConnectionString() As String
        Get
            Return Me.FSmartSQLClientConnectionString
        End Get
        Set(ByVal value As String)
            Me.FSmartSQLClientConnectionString = value
        End Set
    End Property

    Public Property SmartSQLClientConnection() As SqlConnection
        Get
            Return Me.FSmartSQLClientConnection
        End Get
        Set(ByVal value As SqlConnection)
            Me.FSmartSQLClientConnection = value
        End Set
    End Property
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Leaves the connection Nothing, so an instance made by Instance() has no connection until
    ''' ReInitInstance replaces it. Until then ExecuteNonQuery returns the NullReferenceException
    ''' text in its list and TestConnection returns False.
    ''' </summary>
    Private Sub New()

    End Sub

    Private Sub New(ByVal strConnectionString As String)
        Me.FSmartSQLClientConnectionString = strConnectionString
        Me.FSmartSQLClientConnection = New SqlConnection(SmartSQLClientConnectionString)
        ' The Boolean result is not checked, so construction succeeds even when the server cannot
        ' be reached, and the failure shows only on the first query.
        TestConnection()
    End Sub

    Public Shared Function Instance() As SmartSQLClient
        If FInstance Is Nothing Then
            FInstance = New SmartSQLClient()
        End If
        Return FInstance
    End Function

    Public Shared Sub ReInitInstance(ByVal strConnectionString As String)
        ' Disposes the previous connection before swapping in the new instance, so any reference a
        ' caller kept to the old instance now holds a disposed connection.
        If FInstance IsNot Nothing AndAlso FInstance.SmartSQLClientConnection IsNot Nothing Then FInstance.SmartSQLClientConnection.Dispose()
        FInstance = New SmartSQLClient(strConnectionString)
    End Sub

    Public Function TestConnection() As Boolean
        TestConnection = False
        Try
            ' Closing first means Open never meets an already open connection, since Close does
            ' nothing on a closed one.
            SmartSQLClientConnection.Close()
            SmartSQLClientConnection.Open()
            TestConnection = True
        Catch ex As Exception
            TestConnection = False
        End Try
    End Function

    Public Function ExecuteNonQuery(ByVal SQL As String) As EldeNixErrMsgList
        Dim strResult As New EldeNixErrMsgList
        Try

            ' CommandTimeout is in seconds, so 6000 allows 100 minutes. Errors are caught and
            ' returned as text in the list instead of thrown, so an empty list means the statement
            ' ran.
            Using cmd As New SqlCommand With {.Connection = SmartSQLClientConnection, .CommandTimeout = 6000}
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            strResult.Add(ex.ToString())
        End Try
        Return strResult

    End Function

    Public Function ExecuteNonQuery(ByVal cmd As SqlCommand) As EldeNixErrMsgList
        Dim strResult As New EldeNixErrMsgList
        Try
            ' Rebinds the caller's command to the shared connection, replacing any connection it
            ' already had.
            cmd.Connection = SmartSQLClientConnection
            cmd.CommandTimeout = 6000
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            strResult.Add(ex.ToString())
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' Unlike ExecuteNonQuery this has no Catch, so SQL errors reach the caller. Only the first
    ''' result set is returned, and a statement that returns none makes Tables(0) throw.
    ''' </summary>
    Public Function ExecuteDataTable(ByVal strSQL As String) As DataTable
        Using ds As New DataSet
            Dim cmd As New SqlCommand
            cmd.Connection = SmartSQLClientConnection
            cmd.CommandTimeout = 6000
            With cmd
                .CommandText = strSQL
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(ds)
                End Using
            End With
            Return ds.Tables(0)
        End Using
    End Function

    Public Sub GetPOSSysParam()
        Try
            Dim dt As DataTable
            Dim errmsg As New EldeNixErrMsgList
            Dim cmd As New SmartSQLClientCommand("Select ParamValue, ClientSocketCompatibleVersion From SysParam")
            ' This overload returns Nothing on failure, so dt.Rows then throws and the Catch below
            ' sets both values to empty text. A DBNull in either column also fails the CType and
            ' ends there.
            dt = cmd.ExecuteDataTable(errmsg)
            If dt.Rows.Count > 0 Then
                SmartUpdaterInfo.Instance.POSVersion = CType(dt.Rows(0).Item("ParamValue"), String)
                SmartUpdaterInfo.Instance.POSSocketCompatibleVersion = CType(dt.Rows(0).Item("ClientSocketCompatibleVersion"), String)
            Else
                SmartUpdaterInfo.Instance.POSVersion = ""
                SmartUpdaterInfo.Instance.POSSocketCompatibleVersion = ""
            End If
        Catch
            SmartUpdaterInfo.Instance.POSVersion = ""
            SmartUpdaterInfo.Instance.POSSocketCompatibleVersion = ""
        End Try
    End Sub

#End Region

End Class

