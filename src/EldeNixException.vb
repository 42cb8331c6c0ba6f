Imports System.Runtime.Serialization

<Serializable()> _
Public Class EldeNixException
    Inherits Exception

    Public Sub New(ByVal sMessage As String)
        MyBase.New(sMessage)
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(ByVal sMessage As String, ByVal e As Exception)
        MyBase.New(sMessage, e)
    End Sub

    ''' <summary>
    ''' Serialization constructor matching the Serializable attribute, used when the exception is
    ''' rebuilt from serialized data.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

    ''' <summary>
    ''' Formats the message with String.Format first; a placeholder with no matching argument raises
    ''' FormatException.
    ''' </summary>
    Public Shared Function CreateFmt(ByVal sFmt As String, ByVal ParamArray args() As Object) As EldeNixException
        Return New EldeNixException(String.Format(sFmt, args))
    End Function

End Class
