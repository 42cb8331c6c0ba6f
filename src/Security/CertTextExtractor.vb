Namespace Security
Friend NotInheritable Class CertTextExtractor
	Private Sub New()
	End Sub

	''' <summary>
	''' Every output is reset to String.Empty first, so a key missing from the name comes back
	''' empty. The name is then split into comma-separated key=value items, and each known key fills
	''' its output.
	''' </summary>
	Public Shared Sub Extract(ByVal name As String, ByRef commonName As String, ByRef countryCode As String, ByRef state As String, ByRef city As String, ByRef organization As String, ByRef unit As String, ByRef email As String)
		commonName = String.Empty
		countryCode = String.Empty
		state = String.Empty
		city = String.Empty
		organization = String.Empty
		unit = String.Empty
		email = String.Empty
		' A comma inside a quoted value, as in O="Acme, Inc.", does not end the item, and the quotes are dropped.
		Dim items() As String = System.Text.RegularExpressions.Regex.Split(name, ",(?=(?:[^""]*""[^""]*"")*[^""]*$)")
		For Each item As String In items
			' Only leading spaces are trimmed, so " O=x" yields the key "O".
			Dim pair() As String = item.TrimStart(New Char() {" "c}).Split(New Char() {"="c})
			If pair.Length > 1 Then pair(1) = pair(1).Trim(""""c)

			' Keys match case-sensitively. Unknown keys are ignored, and a repeated key keeps its
			' last value.
			Select Case pair(0)
				Case "CN"
					commonName = pair(1)
				Case "C"
					countryCode = pair(1)
				Case "S"
					state = pair(1)
				Case "L"
					city = pair(1)
				Case "O"
					organization = pair(1)
				Case "OU"
					unit = pair(1)
				Case "E"
					email = pair(1)
			End Select
		Next item
	End Sub
End Class
End Namespace
