''' <summary>
''' Shows a PDF stored beside the executable in the form's browser control by navigating to a
''' uniquely named temp copy of it, and reports any failure in a message box.
''' </summary>
Public Class SmartProductChangeLog
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub NavigateProductChangeLog(strFileName As String)
        Try
            If Me.DesignMode = False Then
                Dim fileName As String = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" & strFileName & ".pdf"
                ' A fresh GUID per call keeps each copy's name distinct, so File.Copy, which does
                ' not overwrite, doesn't collide with an earlier copy of the same file.
                Dim temp As String = IO.Path.GetTempPath() & strFileName & "_view" & Guid.NewGuid().ToString() & ".pdf"
                IO.File.Copy(fileName, temp)
                If IO.File.Exists(temp) Then
                    Dim uri As New Uri(temp)
                    wbProductChangeLog.Navigate(uri.OriginalString)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Product Change Log", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
