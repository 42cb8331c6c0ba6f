Imports System.Data.SqlClient
Imports System.Globalization

Public Class SmartSQLClientCommand

#Region "Private Attributes"

    Private FDtMaster As DataTable
    ''' <summary>
    ''' One row per marker found, in order of appearance: ParameterName, Type (the letter after
    ''' EndChar) and Value, which stays null until SetParameter fills it. A name used twice gets two
    ''' rows.
    ''' </summary>
    Private FDtParameter As DataTable
    Private FSQL As String
    Private FGeneratedScript As String
    Private FStartChar As [Char]
    Private FEndChar As [Char]

#End Region

#Region "Class Properties"

    Public Property DtMaster() As DataTable
        Get
            Return FDtMaster
        End Get
        Set(ByVal Value As DataTable)
            FDtMaster = Value
        End Set
    End Property

    Public Property SQL() As String
        Get
            Return FSQL
        End Get
        Set(ByVal Value As String)

            ' Assigning SQL clears every row and parses again, so all values set earlier are lost.
            ' Set SQL first, then call SetParameter.
            FSQL = value
            Me.DtParameter.Rows.Clear()
            ParseParameters(SQL, StartChar, EndChar)
        End Set
    End Property


    Private Property GeneratedScript() As String
        Get
            Return FGeneratedScript
        End Get
        Set(ByVal Value As String)
            FGeneratedScript = Value
        End Set
    End Property

    Public Property DtParameter() As DataTable
        Get
            Return FDtParameter
        End Get
        Set(ByVal Value As DataTable)
            FDtParameter = Value
        End Set
    End Property

    ''' <summary>
    ''' StartChar and EndChar are read when SQL is parsed and again by Replace. Changing them after
    ''' SQL is set leaves the old rows in place, so assign SQL again to parse with the new
    ''' characters.
    ''' </summary>
    Public Property StartChar() As [Char]
        Get
            Return FStartChar
        End Get
        Set(ByVal Value As [Char])
            FStartChar = Value
        End Set
    End Property

    Public Property EndChar() As [Char]
        Get
            Return FEndChar
        End Get
        Set(ByVal Value As [Char])
            FEndChar = Value
        End Set
    End Property

#End Region

#Region "Class Constructor and Destructor"

    Public Sub New(ByVal sSql As String)
        ' The marker characters and the parameter table must exist before SQL is assigned, because
        ' its setter clears DtParameter.Rows and parses with StartChar and EndChar.
        StartChar = "@"c
        EndChar = "#"c
        DtParameter = New DataTable("sqlParameter")
        DtParameter.Columns.Add("ParameterName", GetType(String))
        DtParameter.Columns.Add("Type", GetType([Char]))
        DtParameter.Columns.Add("Value", GetType(String))
        SQL = sSql
    End Sub

#End Region

#Region "Methods"

    Private Sub ParseParameters(ByVal SqlString As String, ByVal startChar As [Char], ByVal endChar As [Char])
        Dim startIndex As Integer
        Dim endIndex As Integer
        Dim parameterStartIndex As Integer
        Dim parameterEndIndex As Integer
        Dim parameterName As String = ""
        Dim parameterType As [Char]
        Dim eoi As Integer

        eoi = SqlString.Length()

        Try

            For startIndex = 0 To eoi - 1

                If SqlString.Substring(startIndex, 1) = startChar Then

                    parameterStartIndex = startIndex
                    parameterEndIndex = -1

                    For endIndex = startIndex + 1 To eoi - 1

                        If SqlString.Substring(endIndex, 1) = startChar Then
                            Exit For
                        ElseIf SqlString.Substring(endIndex, 1) = endChar Then

                            parameterEndIndex = endIndex
                            parameterType = CType(SqlString.Substring(endIndex + 1, 1), [Char])
                            Exit For
                        End If
                    Next

                    If parameterEndIndex <> -1 Then

                        ' The name is the text strictly between the two markers: for "@Id#n"
                        ' starting at index 10, EndChar is at 13 and Substring(11, 2) gives "Id".
                        parameterName = SqlString.Substring(parameterStartIndex + 1, parameterEndIndex - (parameterStartIndex + 1))

                        SetParameterName(parameterName, parameterType)
                    End If

                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row with Value left null. Duplicate names are not merged, and GenerateScript relies
    ''' on this to replace each occurrence once.
    ''' </summary>
    Private Sub SetParameterName(ByVal parameterName As String, ByVal parameterType As [Char])
        Try
            Dim row As DataRow = DtParameter.NewRow()
            row("ParameterName") = parameterName
            row("Type") = parameterType
            DtParameter.Rows.Add(row)
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces at most one marker per call: the first marker in the script whose name equals
    ''' ParameterName, provided the first row for that name has a non-null, non-empty Value. If no
    ''' row for the name has a value, the scan stops and the script is unchanged. An empty Value
    ''' also leaves the marker as text.
    ''' </summary>
    Private Sub Replace(ByVal ParameterName As String)
        Dim startIndex As Integer
        Dim endIndex As Integer
        Dim parameterStartIndex As Integer
        Dim parameterEndIndex As Integer
        ' strScript is a snapshot, and indexes found in it are applied to GeneratedScript. They
        ' match because nothing changes before the single edit.
        Dim strScript As String = GeneratedScript
        Dim eoi As Integer
        Dim scriptParameterName As String = ""
        Dim parameterType As [Char]

        eoi = strScript.Length()

        Try

            For startIndex = 0 To eoi - 1
                If strScript.Substring(startIndex, 1) = StartChar Then

                    parameterStartIndex = startIndex
                    parameterEndIndex = -1

                    For endIndex = startIndex + 1 To eoi - 1

                        If strScript.Substring(endIndex, 1) = StartChar Then
                            Exit For
                        ElseIf strScript.Substring(endIndex, 1) = EndChar Then
                            parameterEndIndex = endIndex
                            parameterType = CType(strScript.Substring(endIndex + 1, 1), [Char])
                            Exit For
                        End If
                    Next

                    If parameterEndIndex <> -1 Then

                        scriptParameterName = strScript.Substring(parameterStartIndex + 1, parameterEndIndex - (parameterStartIndex + 1))

                        ' The filter looks up the argument's name, not scriptParameterName, and
                        ' the name check below then skips markers with other names.
                        Dim filterselect As String = [String].Format("ParameterName='{0}' And Value Is Not Null", ParameterName)
                        Dim searchrow As DataRow() = DtParameter.Select(filterselect)
                        If searchrow.Length > 0 Then
                            If (searchrow(0)("Value").ToString() <> "") And (searchrow(0)("ParameterName").ToString() = scriptParameterName) Then
                                ' With "x=@Id#n" and Value "5", the markers sit at 2 and 5.
                                ' Inserting at 5+2=7 gives "x=@Id#n5", then Remove(2, 5) gives
                                ' "x=5". Inserting first, after the type letter, keeps
                                ' parameterStartIndex valid for the Remove.
                                GeneratedScript = GeneratedScript.Insert(parameterEndIndex + 2, CType(searchrow(0)("Value"), String))
                                GeneratedScript = GeneratedScript.Remove(parameterStartIndex, parameterEndIndex - parameterStartIndex + 2)
                                Exit Sub
                            End If
                        Else
                            Exit For
                        End If

                    End If
                End If

            Next

        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Fills Value on the first row with this name, formatted by its type letter, and quotes are
    ''' doubled before any quoting. 's' and unknown letters give quoted text, while 'd' and 't'
    ''' parse with Date.Parse in the current culture and write ISO-style text. An unknown name only
    ''' shows a message box.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As String)

        Try

            Dim filterselect As String = [String].Format("ParameterName='{0}'", ParamName)
            Dim searchrow As DataRow() = DtParameter.Select(filterselect)
            If searchrow.Length > 0 Then
                Dim s As String = ParamValue.Replace("'", "''")
                Select Case searchrow(0)("Type").ToString()
                    Case "s", "S"
                        searchrow(0)("value") = [String].Format("'{0}'", s)
                    Case "n", "N"
                        ' An empty value is stored as "", which GenerateScript treats like an
                        ' unset value, leaving the marker in the script.
                        If ParamValue.Length = 0 Then
                            searchrow(0)("value") = ParamValue
                        Else
                            ' Parsed and written with the invariant culture, so "-12.50" stays
                            ' "-12.50" and the result is never quoted. Thousands separators such
                            ' as "1,000" throw FormatException, which the Catch below reports.
                            Dim num As Decimal = Decimal.Parse(ParamValue, NumberStyles.Float, CultureInfo.InvariantCulture)
                            searchrow(0)("value") = num.ToString(CultureInfo.InvariantCulture)
                        End If
                    Case "d", "D"
                        Dim dt As Date = Date.Parse(s)
                        searchrow(0)("value") = [String].Format("'{0}'", dt.ToString("yyyy-MM-dd"))
                    Case "t", "T"
                        Dim dt As Date = Date.Parse(s)
                        searchrow(0)("value") = [String].Format("'{0}'", dt.ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Else
                        searchrow(0)("value") = [String].Format("'{0}'", s)
                End Select

            Else
                MessageBox.Show([String].Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as the String overload, but the Date is not parsed. 's' and unknown letters
    ''' quote the default String.Format text of the date, which follows the current culture.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As Date)
        Dim filterselect As String
        Try
            filterselect = [String].Format("ParameterName='{0}'", ParamName)
            Dim searchrow As DataRow() = DtParameter.Select(filterselect)
            If searchrow.Length > 0 Then
                Select Case searchrow(0)("Type").ToString()
                    Case "s", "S"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue)
                    Case "n", "N"
                        searchrow(0)("value") = ParamValue
                    Case "d", "D"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"))
                    Case "t", "T"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Else
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue)
                End Select

            Else
                MessageBox.Show([String].Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Integer overload: 's' and unknown letters quote the number, and 'n' stores it bare.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As Integer)
        Dim filterselect As String
        Try
            filterselect = [String].Format("ParameterName='{0}'", ParamName)
            Dim searchrow As DataRow() = DtParameter.Select(filterselect)
            If searchrow.Length > 0 Then
                Select Case searchrow(0)("Type").ToString()
                    Case "s", "S"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue)
                    Case "n", "N"
                        searchrow(0)("value") = ParamValue
                    Case "d", "D"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"))
                    Case "t", "T"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Else
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue)
                End Select
            Else
                MessageBox.Show([String].Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Double overload: String.Format for 's' and unknown letters uses the current culture, unlike
    ''' the invariant formatting of the String overload's 'n' branch.
    ''' </summary>
    Public Sub SetParameter(ByVal ParamName As String, ByVal ParamValue As Double)
        Dim filterselect As String
        Try
            filterselect = [String].Format("ParameterName='{0}'", ParamName)
            Dim searchrow As DataRow() = DtParameter.Select(filterselect)
            If searchrow.Length > 0 Then
                Select Case searchrow(0)("Type").ToString()
                    Case "s", "S"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue)
                    Case "n", "N"
                        searchrow(0)("value") = ParamValue
                    Case "d", "D"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue.ToString("yyyy-MM-dd"))
                    Case "t", "T"
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue.ToString("yyyy-MM-dd HH:mm:ss"))
                    Case Else
                        searchrow(0)("value") = [String].Format("'{0}'", ParamValue)
                End Select
            Else
                MessageBox.Show([String].Format("Parameter {0} is not exists in the command ", ParamName), "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Starts from sqlstr on each call, so repeated calls do not build on an earlier result.
    ''' Replace runs once per row, and since each occurrence of a name has its own row, a name used
    ''' twice is replaced twice with the first row's value. Markers with no value remain as written.
    ''' </summary>
    Public Function GenerateScript(ByVal sqlstr As String) As String
        GeneratedScript = sqlstr
        Try
            For Each row As DataRow In DtParameter.Rows
                Replace(CStr(row("ParameterName")))
            Next
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Command Error ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return GeneratedScript
    End Function

    Public Sub ExecuteNonQueryCommand()
        Try
            ' The error list that SmartSQLClient.ExecuteNonQuery returns is not read here, so a
            ' failed statement produces no message.
            SmartSQLClient.Instance().ExecuteNonQuery(GenerateScript(SQL))
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Error ExecuteNonQueryCommand", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' strErrorMessage is assigned only in the Catch, so it keeps whatever the caller passed when
    ''' nothing throws. Database errors arrive in the unread list rather than here.
    ''' </summary>
    Public Sub ExecuteNonQueryCommand(ByRef strErrorMessage As String)
        Try
            SmartSQLClient.Instance().ExecuteNonQuery(GenerateScript(SQL))
        Catch ex As Exception
            strErrorMessage = "Exception with message: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Adds the client's errors to eRsc as one entry through ErrMsg.Text. eRsc must already exist,
    ''' since both paths call Add on it.
    ''' </summary>
    Public Sub ExecuteNonQueryCommand(ByRef eRsc As EldeNixErrMsgList)
        Try
            Dim ErrMsg As EldeNixErrMsgList = SmartSQLClient.Instance().ExecuteNonQuery(GenerateScript(SQL))
            If ErrMsg.Count > 0 Then
                eRsc.Add(ErrMsg.Text)
            End If

        Catch ex As Exception
            eRsc.Add("ExecuteDataTable Exception with message: " + ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' SmartSQLClient.ExecuteDataTable throws on SQL errors, so this shows a message box and
    ''' returns Nothing, and callers must check for Nothing.
    ''' </summary>
    Public Function ExecuteDataTable() As DataTable
        Dim dt As DataTable = Nothing
        Try
            dt = SmartSQLClient.Instance().ExecuteDataTable(GenerateScript(SQL))
        Catch ex As Exception
            MessageBox.Show("Exception with message: " + ex.Message, "Error ExecuteDataTable", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Same as the overload above, but it records the message in eRsc instead of showing it.
    ''' GetPOSSysParam relies on the Nothing result falling into its own Catch.
    ''' </summary>
    Public Function ExecuteDataTable(ByRef eRsc As EldeNixErrMsgList) As DataTable
        Dim dt As DataTable = Nothing
        Try
            dt = SmartSQLClient.Instance().ExecuteDataTable(GenerateScript(SQL))
        Catch ex As Exception
            eRsc.Add("ExecuteDataTable Exception with message: " + ex.Message)
        End Try
        Return dt
    End Function

#End Region
End Class
