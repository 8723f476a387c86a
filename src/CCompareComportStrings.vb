''' <summary>
''' Orders Comport objects by port number, so COM2 comes before COM10. Plain string order would put
''' COM10 first.
''' </summary>
Public Class CCompareComportStrings
	Implements System.Collections.IComparer
  '#######################################################################################

  Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    ' If we're comparing ComPorts, return before and after those that are at the beginning.. COM1 first BEFORE COM2
    ' within those which are not at the beginning.

		Dim strXTitle, strYTitle As String
		Dim intResult As Integer


		' Any pair that is not two Comports counts as equal.
		If Not (TypeOf x Is Comport) OrElse Not (TypeOf y Is Comport) Then Return 0

		strXTitle = DirectCast(x, Comport).Portname
		strYTitle = DirectCast(y, Comport).Portname
		intResult = String.Compare(strXTitle, strYTitle)

		'In the event of a tie, use special stuff...
		Dim intX As Integer = 0
		' ToLower makes the match case-insensitive. Only "com" followed by one to three digits
		' gets a number.
		If strXTitle.ToLower Like "com#" Then
			intX = Val(strXTitle.Substring(3, 1))
		ElseIf strXTitle.ToLower Like "com##" Then
			intX = Val(strXTitle.Substring(3, 2))
		ElseIf strXTitle.ToLower Like "com###" Then
			intX = Val(strXTitle.Substring(3, 3))
		End If

		' A name with no number, or a number of 0, falls back to the plain string order.
		If intX = 0 Then Return intResult

		'Example comX: "com1" "com2"...
		Dim intY As Integer = 0
		If strYTitle.ToLower Like "com#" Then
			intY = Val(strYTitle.Substring(3, 1))
		ElseIf strYTitle.ToLower Like "com##" Then
			intY = Val(strYTitle.Substring(3, 2))
		ElseIf strYTitle.ToLower Like "com###" Then
			intY = Val(strYTitle.Substring(3, 3))
		End If

		If intY = 0 Then Return intResult

		If intX < intY Then
			Return -1
		ElseIf intX > intY Then
			Return 1
		Else
			' "com01" and "com1" both parse to 1, so they compare equal.
			Return 0
		End If

	End Function
  '#######################################################################################

End Class
