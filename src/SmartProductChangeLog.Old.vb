' Shows a product's change-log PDF in this control's web browser. The PDF beside the executable is
' copied to a uniquely named temp file, and the browser navigates to that copy.
Imports System.IO

Public Class SmartProductChangeLog

    Public Sub NavigateProductChangeLog(strFileName As String)
        Dim strPdfFilePath As String
        Dim strPdfTempView As String
        Dim u As Uri

        Try
            If (Not Me.DesignMode) Then
                strPdfFilePath = Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\" + strFileName + ".pdf"
                ' The GUID keeps each copy from meeting an earlier one in File.Copy, and the
                ' "_view" name is the pattern CleanTemporaryFiles deletes.
                strPdfTempView = Path.GetTempPath & strFileName & "_view" & Guid.NewGuid.ToString & ".pdf"
                File.Copy(strPdfFilePath, strPdfTempView)
                If (File.Exists(strPdfTempView)) Then
                    u = New Uri(strPdfTempView)
                    Me.wbProductChangeLog.Navigate(u.OriginalString)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Product Change Log", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
