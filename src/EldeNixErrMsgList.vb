''' <summary>
''' Collects validation messages for an entry: each check tests one value, appends a readable
''' message when the value fails and returns True, so callers can run many checks in a row and then
''' call ThrowIfHasError once. The inherited Text property joins the messages with line feeds to
''' form the exception message. Every ThrowIfHasError overload stores the exception it throws in
''' ExceptObject before throwing it. In most checks a value of Nothing counts as a failure; the date
''' comparison and AddDateNotInBound test for DBNull instead.
''' </summary>
Public Class EldeNixErrMsgList
    Inherits EldeNixStringCollection

    ''' <summary>
    ''' Last exception thrown by ThrowIfHasError or assigned through ExceptObject; starts as
    ''' Nothing.
    ''' </summary>
    Private FExceptObject As Exception

    Public Sub New()
        FExceptObject = Nothing
    End Sub

    ''' <summary>
    ''' Shows all collected messages in an error dialog first, then throws an EldeNixException
    ''' carrying the same text, so execution stops after the user has seen the list; with no
    ''' messages it does nothing.
    ''' </summary>
    Public Sub ThrowIfHasError()
        If Count > 0 Then
            FExceptObject = New EldeNixException(Text)
            MessageBox.Show(Text, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw FExceptObject
        End If
    End Sub

    ''' <summary>
    ''' Throws a plain Exception with the joined messages only when bThrowIt is True; with False it
    ''' just reports whether any message exists and leaves the decision to the caller. No dialog is
    ''' shown here.
    ''' </summary>
    Public Function ThrowIfHasError(ByVal bThrowIt As Boolean) As Boolean
        Dim bHasError As Boolean = Count > 0
        If bHasError Then
            If bThrowIt Then
                FExceptObject = New Exception(Text)
                Throw FExceptObject
            End If
        End If
        Return bHasError
    End Function

    ''' <summary>
    ''' Throws the caller's exception as given, ignoring the collected text, but only if at least
    ''' one message exists.
    ''' </summary>
    Public Sub ThrowIfHasError(ByVal e As Exception)
        If Count > 0 Then
            FExceptObject = e
            Throw e
        End If
    End Sub

    ''' <summary>
    ''' Like the previous overload, but the throw is optional and the return value tells whether
    ''' messages exist.
    ''' </summary>
    Public Function ThrowIfHasError(ByVal e As Exception, ByVal bThrowIt As Boolean) As Boolean
        Dim bHasError As Boolean = Count > 0
        If bHasError Then
            If bThrowIt Then
                FExceptObject = e
                Throw e
            End If
        End If
        Return bHasError
    End Function

    Public Property ExceptObject() As Exception
        Get
            Return FExceptObject
        End Get
        Set(ByVal value As Exception)
            FExceptObject = value
        End Set
    End Property

    Public Sub AddFmt(ByVal sFmt As String, ByVal ParamArray args() As Object)
        Add(String.Format(sFmt, args))
    End Sub

    Public Function AddNotEmpty(ByVal o As Object, ByVal sName As String) As Boolean
        ' Nothing, DBNull (Convert.ToString gives an empty string for it) and whitespace-only text
        ' all fail; for example "  " trims to empty and adds "<sName> required for entry."
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso Convert.ToString(o).Trim() <> String.Empty)
        If bResult Then
            Add(String.Format("{0} required for entry.", sName))
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Adds a fixed message and returns True when DateAfter is on or before DateBefore; if either
    ''' side is DBNull no comparison is made and False is returned. The comparison is late-bound on
    ''' the two Object values, so it relies on both holding comparable values such as DateTime.
    ''' </summary>
    Public Function AddDateIsLessThanOrEqualTo(ByVal DateBefore As Object, ByVal DateAfter As Object) As Boolean
        Dim bResult As Boolean
        Dim bBeforeIsNull As Boolean = DateBefore Is DBNull.Value
        Dim bAfterIsNull As Boolean = DateAfter Is DBNull.Value
        If Not (bBeforeIsNull Or bAfterIsNull) Then
            Dim bInvalid As Boolean = DateAfter <= DateBefore
            If bInvalid Then
                Add("Expiry Date cannot equals to or earlier than the News Date.")
            End If
            Return bInvalid
        End If
        Return bResult
    End Function

    Public Function AddNotYn(ByVal o As Object, ByVal sName As String) As Boolean
        ' Passes only when the trimmed text is exactly "Y" or "N"; the comparison is
        ' case-sensitive, so "y" fails.
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso (Convert.ToString(o).Trim() = "Y" OrElse Convert.ToString(o).Trim() = "N"))
        If bResult Then
            Add(String.Format("{0} only valid for Y/N.", sName))
        End If
        Return bResult
    End Function

    Public Function AddNotQuote(ByVal o As Object, ByVal sName As String) As Boolean
        ' Fails when the value is Nothing or its trimmed text contains a single quote anywhere.
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso Not Convert.ToString(o).Trim().Contains("'"))
        If bResult Then
            Add(String.Format("{0} Does Not Allow Single Quote ['].", sName))
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Each allowed item may carry a description after "--", which is cut off before comparing, so
    ''' value "A" matches item "A--Active". Matching is exact and case-sensitive on trimmed text;
    ''' Nothing never matches.
    ''' </summary>
    Public Function AddNotInList(ByVal o As Object, ByVal sName As String, ByVal ParamArray aValues() As String) As Boolean
        Dim bResult As Boolean = o Is Nothing
        If Not bResult Then
            bResult = True
            Dim i As Integer
            Dim sValue As String = Convert.ToString(o).Trim()
            For i = 0 To aValues.Length - 1
                Dim iPos As Integer
                Dim sItem As String = aValues(i)
                iPos = sItem.IndexOf("--")
                If iPos >= 0 Then
                    sItem = sItem.Substring(0, iPos)
                End If
                If sValue.Equals(sItem.Trim()) Then
                    bResult = False
                    Exit For
                End If
            Next
        End If
        ' On failure the message lists every allowed item, description included, after a blank
        ' line and indented by two spaces.
        If bResult Then
            Add(String.Format("{0} not in the list", sName))
            Add("")
            For j As Integer = 0 To aValues.Length - 1
                Add("  " & aValues(j))
            Next
        End If
        Return bResult
    End Function

    Public Function AddNotInList(ByVal o As Object, ByVal sName As String, ByVal sValues As String) As Boolean
        ' Semicolon-separated form: "A--Active;I--Inactive" becomes two items for the ParamArray
        ' overload.
        Return Me.AddNotInList(o, sName, sValues.Split(";"c))
    End Function

    Public Function AddInvalidId(ByVal o As Object, ByVal sName As String) As Boolean
        ' Same test as AddNotEmpty; only the message differs.
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso Convert.ToString(o).Trim() <> String.Empty)
        If bResult Then
            Add(String.Format("{0} invalid ID.", sName))
        End If
        Return bResult
    End Function

    Public Function AddNotNegative(ByVal o As Object, ByVal sName As String) As Boolean
        ' Nothing fails; other values go through Convert.ToDecimal, so text that does not parse
        ' raises its exception instead of adding a message.
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso Convert.ToDecimal(o) >= 0D)
        If bResult Then
            Add(String.Format("{0} cannot be negative.", sName))
        End If
        Return bResult
    End Function

    Public Function AddNotPositive(ByVal o As Object, ByVal sName As String) As Boolean
        ' Passes only for values greater than zero; zero and negatives add the message.
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso Convert.ToDecimal(o) > 0D)
        If bResult Then
            Add(String.Format("{0} cannot be positive.", sName))
        End If
        Return bResult
    End Function

    Public Function AddNotWholeNumber(ByVal o As Object, ByVal sName As String) As Boolean
        Dim bResult As Boolean = o Is Nothing
        If Not bResult Then
            Dim dValue As Decimal = Convert.ToDecimal(o)
            ' A nonzero fractional part fails, e.g. 2.5 - 2 = 0.5; 3.0 gives 0 and passes.
            bResult = Not (dValue - Decimal.Truncate(dValue) = 0D)
        End If
        If bResult Then
            Add(String.Format("{0} must be whole number.", sName))
        End If
        Return bResult
    End Function

    Public Function AddNotInRange(ByVal o As Object, ByVal lowValue As Decimal, ByVal highValue As Decimal, ByVal bLowInclusive As Boolean, ByVal bHighInclusive As Boolean, ByVal sName As String) As Boolean
        Dim bResult As Boolean = o Is Nothing
        If Not bResult Then
            Dim dValue As Decimal = Convert.ToDecimal(o)
            ' Each inclusive flag picks a strict or non-strict test for its own end. With low 0
            ' inclusive and high 10 exclusive, 0 and 9.99 pass while 10 fails.
            bResult = (bLowInclusive AndAlso dValue < lowValue) OrElse _
                      (bHighInclusive AndAlso dValue > highValue) OrElse _
                      (Not bLowInclusive AndAlso dValue <= lowValue) OrElse _
                      (Not bHighInclusive AndAlso dValue >= highValue)
        End If
        If bResult Then
            ' Operators in the message mirror the flags, giving ">= 0" and "< 10" for the example
            ' above.
            Dim sLowOperator As String = CStr(IIf(bLowInclusive, ">=", ">"))
            Dim sHighOperator As String = CStr(IIf(bHighInclusive, "<=", "<"))
            Me.Add(String.Format("{0} must within the range of {1} {2} and {3} {4}", sName, sLowOperator, lowValue, sHighOperator, highValue))
        End If
        Return bResult
    End Function

    Public Function AddNotInRange(ByVal o As Object, ByVal lowValue As Decimal, ByVal highValue As Decimal, ByVal sName As String) As Boolean
        ' Both ends inclusive.
        Return AddNotInRange(o, lowValue, highValue, True, True, sName)
    End Function

    Public Function AddNotInRange(ByVal o As Object, ByVal lowValue As Decimal, ByVal highValue As Decimal, ByVal bInclusive As Boolean, ByVal sName As String) As Boolean
        ' One flag applies to both ends.
        Return AddNotInRange(o, lowValue, highValue, bInclusive, bInclusive, sName)
    End Function

    Public Function AddDateNotInBound(ByVal o As Object, ByVal sName As String) As Boolean
        ' Only DBNull fails here; Nothing and any other value pass.
        Dim bResult As Boolean = o Is DBNull.Value
        If bResult Then
            Add(String.Format("{0} required for entry.", sName))
        End If
        Return bResult
    End Function

    Public Function AddDateNotBom(ByVal o As Object, ByVal sName As String) As Boolean
        ' Passes when the day is 1; Nothing fails.
        Dim bResult As Boolean = Not (o IsNot Nothing AndAlso Convert.ToDateTime(o).Day = 1)
        If bResult Then
            Add(String.Format("{0} not beginning of the month.", sName))
        End If
        Return bResult
    End Function

    Public Function AddDateNotEom(ByVal o As Object, ByVal sName As String) As Boolean
        Dim bResult As Boolean = o Is Nothing
        If Not bResult Then
            Dim dtValue As DateTime = Convert.ToDateTime(o)
            ' Uses DaysInMonth so leap years are handled: in a leap-year February only day 29
            ' passes.
            bResult = Not (dtValue.Day = DateTime.DaysInMonth(dtValue.Year, dtValue.Month))
        End If
        If bResult Then
            Add(String.Format("{0} not enf of the month", sName))
        End If
        Return bResult
    End Function

    Public Function AddDateNotBoy(ByVal o As Object, ByVal sName As String) As Boolean
        Dim bResult As Boolean = o Is Nothing
        If Not bResult Then
            Dim dtValue As DateTime = Convert.ToDateTime(o)
            ' Only the first of January passes; the year itself is not checked.
            bResult = Not (dtValue.Day = 1 AndAlso dtValue.Month = 1)
        End If
        If bResult Then
            Add(String.Format("{0} not beginning of year", sName))
        End If
        Return bResult
    End Function

    Public Function AddDateNotEoy(ByVal o As Object, ByVal sName As String) As Boolean
        Dim bResult As Boolean = o Is Nothing
        If Not bResult Then
            Dim dtValue As DateTime = Convert.ToDateTime(o)
            ' Only the thirty-first of December passes.
            bResult = Not (dtValue.Day = 31 AndAlso dtValue.Month = 12)
        End If
        If bResult Then
            Add(String.Format("{0} not end of year", sName))
        End If
        Return bResult
    End Function

End Class
