Imports System.Windows.Forms
Imports System.IO
Imports Atp.Net

Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

	Public Enum convTo As Integer
		B
		KB
		MB
		GB
		TB
		PB
		EB
		ZI
		YI
	End Enum

    Public Sub RetrieveAvailableUpdates()
        ' Clearing and accepting leaves the table empty with no pending changes before rows are
        ' added.
        dsFtpDirectory.Tables("dtUpdate").Clear()
        dsFtpDirectory.Tables("dtUpdate").AcceptChanges()
        FIsUpdateAvailable = False

        Try
            For Each ftpfi As FtpFileInfo In client.ListDirectory(SmartClientEmbeddedDB.Instance.FtpProductUpdateDirectory)
                ' A name without "-" or with a non-numeric part throws. The Catch below shows that
                ' as an error box and ends the scan.
                If Convert.ToDecimal(ftpfi.Name.Split("-"c)(1)) = Convert.ToDecimal(SmartClientEmbeddedDB.Instance.ProgramToUpdateVersion) Then
                    Dim LastBuiltBuildNo As Integer = 0
                    For Each ftpfi2 As FtpFileInfo In client.ListDirectory(ftpfi.FullName)
                        ' Keeps the highest build number listed, whatever the listing order. For
                        ' example, ".../App-1.5/Build 42" splits on "-" to "1.5/Build 42", then on
                        ' "/" to "Build 42", giving 42. A "-" earlier in the path shifts these indexes.
                        LastBuiltBuildNo = Math.Max(LastBuiltBuildNo, Convert.ToInt32(ftpfi2.FullName.Split("-"c)(1).Split("/"c)(1).Replace("Build ", String.Empty)))
                    Next ftpfi2

                    If LastBuiltBuildNo > SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo Then
                        FIsUpdateAvailable = True

                        ' Let's have some clue which build to download
                        ' If System.Version is greater than BuildNo (means they have updated system but still yet to be update their application version)
                        ' Intelligently, let's download the BuildNo of the recent system version
                        Dim BuildNoToDisplay As Integer = 0

                        ' If no build directory matches the system build number, no row is added
                        ' and no update is offered.
                        If SmartClientEmbeddedDB.Instance.SystemToUpdateBuildNo > SmartClientEmbeddedDB.Instance.ProgramToUpdateBuildNo Then
                            BuildNoToDisplay = SmartClientEmbeddedDB.Instance.SystemToUpdateBuildNo
                        Else
                            BuildNoToDisplay = LastBuiltBuildNo
                        End If

                        For Each ftpfi2 As FtpFileInfo In client.ListDirectory(ftpfi.FullName)
                            Dim CurrentBuildNo As Integer = Convert.ToInt32(ftpfi2.FullName.Split("-"c)(1).Split("/"c)(1).Replace("Build ", String.Empty))
                            If BuildNoToDisplay = CurrentBuildNo Then
                                Dim dr As DataRow = Nothing
                                dr = dsFtpDirectory.Tables("dtUpdate").NewRow

                                dr("FullName") = ftpfi2.FullName
                                dr("Name") = ftpfi2.FullName.Split("-"c)(1).Split("/"c)(0)
                                ' Unlike the comparison above, this keeps the "Build " prefix. So
                                ' the display text reads like "1.5 Build 42".
                                dr("BuildNo") = ftpfi2.FullName.Split("-"c)(1).Split("/"c)(1)
                                dr("IsLatest") = "Y"
                                dr("FtpVersionName") = ftpfi.Name

                                FUpdateVersionDisplayText = String.Format("{0} {1}", dr("Name").ToString, dr("BuildNo").ToString)
                                FUpdateFtpFullPath = dr("FullName").ToString
                                FUpdateFtpVersionPath = dr("FtpVersionName").ToString
                                FUpdateFtpBuildNoPath = dr("BuildNo").ToString

                                dsFtpDirectory.Tables("dtUpdate").Rows.Add(dr)
                                dsFtpDirectory.AcceptChanges()
                                Exit For
                            End If
                        Next ftpfi2
                        FIsUpdateAvailable = dsFtpDirectory.Tables("dtUpdate").Rows.Count > 0

                    Else
                        FIsUpdateAvailable = False
                    End If

                    ' Only the first directory whose version matches is used. If none matches,
                    ' no update is offered.
                    Exit For
                End If
            Next ftpfi
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Find Matched Program Version in FTP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
