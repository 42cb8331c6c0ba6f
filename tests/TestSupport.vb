Imports System.Reflection
Imports System.Threading

''' <summary>
''' What the tests share: pumping the UI while the program works, and answering the message boxes
''' that it shows, keeping what each one said.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable

    Private ReadOnly FTimer As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly FAnswers As New Dictionary(Of String, String)
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>Presses "Yes", else "OK", unless Answer names another button for a caption.</summary>
    Public Sub New()
        AddHandler FTimer.Tick, AddressOf Answer
        FTimer.Start()
    End Sub

    Public Sub Reply(caption As String, button As String)
        FAnswers(caption) = button
    End Sub

    Public Function Said(part As String) As Boolean
        Return Seen.Exists(Function(s) s.Contains(part))
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not box.GetType().Name.Contains("MessageBox") Then Continue For
            Dim text As String = box.Text
            For Each field In box.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                If field.FieldType Is GetType(String) Then text &= " | " & CStr(field.GetValue(box))
            Next
            Seen.Add(text)
            Dim wanted As String = If(FAnswers.ContainsKey(box.Text), FAnswers(box.Text), "Yes")
            Dim buttons = box.Controls.OfType(Of Button)().ToList()
            Dim press = If(buttons.Find(Function(b) b.Text.Replace("&", "") = wanted), buttons.Find(Function(b) b.Text.Replace("&", "") = "OK"))
            If press Is Nothing Then press = buttons.First()
            press.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FTimer.Dispose()
    End Sub

    ''' <summary>Pumps the UI until the condition holds or the time runs out.</summary>
    Public Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Date.Now < until
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary>A private field or WithEvents member of the form, by name.</summary>
    Public Shared Function Member(Of T)(owner As Object, name As String) As T
        Dim type As Type = owner.GetType()
        While type IsNot Nothing
            Dim prop = type.GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If prop IsNot Nothing Then Return CType(prop.GetValue(owner), T)
            Dim field = type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If field IsNot Nothing Then Return CType(field.GetValue(owner), T)
            type = type.BaseType
        End While
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function
End Class

''' <summary>The updater window as a test opens it: it can press keys as a user does.</summary>
Public Class UpdaterWindow
    Inherits FtpUploadDownload

    Public Sub Press(keys As Keys)
        OnKeyDown(New KeyEventArgs(keys))
    End Sub

    Public Function Control(Of T)(name As String) As T
        Return MessageBoxes.Member(Of T)(Me, name)
    End Function
End Class

''' <summary>A fresh settings object, so a test sees what one command string alone sets.</summary>
Public Class FreshSettings
    Inherits SmartClientEmbeddedDB
End Class
