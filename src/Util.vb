' Stores and reads settings as named values under one fixed per-user registry key, falling back to
' the caller's default when the key can't be opened or a value is missing or won't parse. Error
' helpers show an exception's message in a message box, preferring the inner exception's message
' when there is one. The close-button helpers grey out or re-enable the close item of a form's
' system menu. They record each form's chosen state by form name in a shared dictionary and grey
' the item again on every Resize of a form marked disabled.
Imports Microsoft.Win32
Imports System.Collections.Generic
Imports System.Windows.Forms

Public NotInheritable Class Util
	''' <summary>
	''' Flag values for EnableMenuItem: 0 selects the item by command ID and leaves it enabled, and
	''' 1 greys it.
	''' </summary>
	Private Const MF_BYCOMMAND As Integer = &H0
	Private Const MF_ENABLED As Integer = &H0
	Private Const MF_GRAYED As Integer = &H1

	Private Sub New()
	End Sub

' Methods

	Public Shared Sub SaveProperty(keyName As String, value As Object)
        Try
            ' CreateSubKey opens the key or creates it if absent; any failure is swallowed, so the
            ' write is silently lost.
            Using subKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\ComponentSoft\Samples\FtpUploadDownload")
                subKey.SetValue(keyName, value)
            End Using
        Catch
        End Try
	End Sub

	Public Shared Function GetProperty(keyName As String, defaultValue As Object) As Object
        Try
            Using subKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\ComponentSoft\Samples\FtpUploadDownload")
                ' GetValue returns defaultValue when the name is absent; the Catch covers failure
                ' to open the key.
                Return subKey.GetValue(keyName, defaultValue)
            End Using
        Catch
            Return defaultValue
        End Try
	End Function

	Public Shared Function GetProperty(keyName As String) As Object
		Return GetProperty(keyName, Nothing)
	End Function

	Public Shared Function GetIntProperty(keyName As String, defaultValue As Integer) As Integer
        Try
            Using subKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\ComponentSoft\Samples\FtpUploadDownload")
                ' The stored value goes through ToString, so a stored "42" yields 42, while
                ' non-numeric text throws and the default is returned.
                Return Integer.Parse(subKey.GetValue(keyName, defaultValue).ToString())
            End Using
        Catch
            Return defaultValue
        End Try
	End Function

	Public Shared Function GetLongProperty(keyName As String, defaultValue As Long) As Long
        Try
            Using subKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\ComponentSoft\Samples\FtpUploadDownload")
                Return Long.Parse(subKey.GetValue(keyName, defaultValue).ToString())
            End Using
        Catch
            Return defaultValue
        End Try
	End Function

	Public Shared Sub ShowError(exc As Exception)
		Dim msg As String
		' When an inner exception exists, only its message is shown and the outer message is
		' dropped.
		If exc.InnerException IsNot Nothing Then
			msg = [String].Format("An error occurred: {0}", exc.InnerException.Message)
		Else
			msg = [String].Format("An error occurred: {0}", exc.Message)
		End If
		MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
	End Sub

	Public Shared Sub ShowError(exc As Exception, msg As String)
		Dim fullMsg As String
		If exc.InnerException IsNot Nothing Then
			fullMsg = [String].Format("{0}. An error occurred: {1}", msg, exc.InnerException.Message)
		Else
			fullMsg = [String].Format("{0}. An error occurred: {1}", msg, exc.Message)
		End If
		MessageBox.Show(fullMsg, "Error")
	End Sub

	Private Shared Sub EnableCloseButtonInt(form As Form, enable As Boolean)
        Dim hMenu As IntPtr = GetSystemMenu(form.Handle, False)
        Dim num As Integer = GetMenuItemCount(hMenu)
		' Treats the last system-menu item as Close: with 7 items, the ID at position 6 is used.
		Dim closeMenuId As IntPtr = GetMenuItemID(hMenu, num - 1)
		If enable Then
			EnableMenuItem(hMenu, closeMenuId, MF_ENABLED)
		Else
			EnableMenuItem(hMenu, closeMenuId, MF_GRAYED)
		End If
	End Sub

	Public Shared Sub EnableCloseButton(form As Form, enable As Boolean)
		EnableCloseButtonInt(form, enable)
		' Entries are keyed by form name, so forms with equal names share one state; the Resize
		' handler is attached only on first registration, so repeated calls don't stack handlers.
		If Not _closeButtonEnabled.ContainsKey(form.Name) Then
			SyncLock _closeButtonEnabled
				_closeButtonEnabled.Add(form.Name, enable)
				AddHandler form.Resize, AddressOf form_Resize
			End SyncLock
		Else
			_closeButtonEnabled(form.Name) = enable
		End If
	End Sub

	Private Shared Sub form_Resize(sender As Object, e As EventArgs)
		Dim form As Form = CType(sender, Form)
		' Re-greys the item after each resize of a form marked disabled; enabled forms are left
		' alone.
		If (Not _closeButtonEnabled(form.Name)) Then
			EnableCloseButtonInt(form, False)
		End If
	End Sub

	Private Declare Function RemoveMenu Lib "User32" (hMenu As IntPtr, nPosition As Integer, wFlags As Integer) As Integer
	Private Declare Function GetSystemMenu Lib "User32" (hWnd As IntPtr, bRevert As Boolean) As IntPtr
	Private Declare Function EnableMenuItem Lib "User32" (hMenu As IntPtr, hMenuItem As IntPtr, nEnable As Integer) As Boolean
    Private Declare Function GetMenuItemID Lib "User32" (hMenu As IntPtr, nPos As Integer) As IntPtr
    Private Declare Function GetMenuItemCount Lib "User32" (hWnd As IntPtr) As Integer

    Private Shared ReadOnly _closeButtonEnabled As New Dictionary(Of String, Boolean)()
End Class
