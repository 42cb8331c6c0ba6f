Imports System.Collections.Specialized
Imports System.Text

Public Class EldeNixStringCollection
    Inherits StringCollection

    ''' <summary>
    ''' Joins items with line feeds; an empty collection gives an empty string.
    ''' </summary>
    Public Property Text() As String
        Get
            If Count = 0 Then
                Return String.Empty
            End If
            Dim i As Integer
            Dim sb As New StringBuilder(10)
            sb.Append(Me(0))
            For i = 1 To Count - 1
                sb.Append(ControlChars.Lf)
                sb.Append(Me(i))
            Next
            Return sb.ToString()
        End Get
        Set(ByVal value As String)
            ' Replaces all items by splitting on line feeds, so Text round-trips unless an item
            ' itself contains one; setting an empty string leaves one empty item.
            Clear()
            AddRange(value.Split(ControlChars.Lf))
        End Set
    End Property

    Public Sub Assign(ByVal src As StringCollection)
        Clear()
        If src.Count > 0 Then
            ' Copies through a temporary array, the form AddRange accepts.
            Dim aItems(src.Count - 1) As String
            src.CopyTo(aItems, 0)
            AddRange(aItems)
        End If
    End Sub

    Public Function ToArray() As String()
        ' With Count 0 the bounds are 0 to -1, giving an empty array, and CopyTo is skipped.
        Dim aItems(Count - 1) As String
        If Count > 0 Then
            CopyTo(aItems, 0)
        End If
        Return aItems
    End Function

End Class
