' Holds the report-format table names and connection settings for the download form, and releases
' its designer components when the form is disposed.
Imports DevExpress.XtraEditors
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FtpPOSReportDownload
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Application


    Private Const FTableLocalReportFormat As String = "LocalReportFormat"
    Private Const FTableOnlineReportFormat As String = "OnlineReportFormat"

    'Connection
    Private FDatabaseInstanceName As String
    Private FDatabaseName As String
    Private FUserName As String
    Private FPassword As String
    Private FIntegratedSecurity As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization,
            ' and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its resources if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
