''' <summary>
''' Builds arrays of ListItem entries for choice lists, each pairing a shown caption with an integer
''' value. Captions come from getCaption keys, from _SID templates whose %1 gets a number, or from
''' literal texts given to ListItem.buildListItems. Each builder fills a generic List and returns
''' its array, so the list keeps the order in which values are added.
''' </summary>
Module modListItems
	''' <summary>
	''' Arguments are read in pairs, value first and caption key second, so (0, key) gives
	''' getCaption(key) with value 0. An odd argument count makes a(i + 1) fall past the end of the
	''' array on the last pass.
	''' </summary>
	Public Function buildListItemsFromStringKeys(ByVal ParamArray a() As Object) As ListItem()
		Dim list As New System.Collections.Generic.List(Of ListItem)
		For i As Integer = 0 To a.Length - 1 Step 2
			list.Add(New ListItem(getCaption(CStr(a(i + 1))), CInt(a(i))))
		Next
		Return list.ToArray
	End Function

	''' <summary>
	''' Values 0 to 3 are the ordinals of the four choices, not font sizes.
	''' </summary>
	Public Function buildListItems_printerFontSize() As ListItem()
		Return buildListItemsFromStringKeys( _
			0, "6.551.2", _
			1, "6.552.3", _
			2, "6.552.4", _
			3, "6.552.5" _
		)
	End Function

	Public Function buildListItems_printerTearOff() As ListItem()
		Dim list As New System.Collections.Generic.List(Of ListItem)
		list.Add(New ListItem(getCaption("6.581.2"), 0)) 'Manual
		' Adds 15 entries, 5, 10 and so on up to 75, and each entry shows and stores its own
		' number.
		Dim i As Integer = 5 'Start
		Do While i <= 75 'End
			list.Add(New ListItem(Replace(getCaption("6.581.3"), "%1", CStr(i)), i))
			i += 5 'Step
		Loop
		Return list.ToArray
	End Function

	Public Function buildListItems_readTime() As ListItem()
		Dim list As New System.Collections.Generic.List(Of ListItem)
		Dim i As Integer
		For Each i In New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 15, 20, 30, 60, 90}
			list.Add(New ListItem(_SID(SID.TEXT_x_seconds).Replace("%1", CStr(i)), i))
		Next
		For Each i In New Integer() {120, 180, 240}
			' Values stay in seconds while captions show minutes, so 120 is stored as 120 and
			' shown with %1 = 2.
			list.Add(New ListItem(_SID(SID.TEXT_x_minutes).Replace("%1", CStr(i / 60)), i))
		Next
		i = 255
		list.Add(New ListItem(_SID(SID.TEXT_x_seconds).Replace("%1", CStr(i)), i))
		Return list.ToArray
	End Function

	Public Function buildListItems_switchOffTime() As ListItem()
		Dim list As New System.Collections.Generic.List(Of ListItem)
		Dim i As Integer
		For Each i In New Integer() {5, 10, 20, 30, 60, 90}
			list.Add(New ListItem(_SID(SID.TEXT_x_seconds).Replace("%1", CStr(i)), i))
		Next
		For Each i In New Integer() {180, 300, 600, 1200, 1800, 3600}
			list.Add(New ListItem(_SID(SID.TEXT_x_minutes).Replace("%1", CStr(i / 60)), i))
		Next
		Return list.ToArray
	End Function

	''' <summary>
	''' Same list as buildListItems_readTime, except that it starts at 5 seconds.
	''' </summary>
	Public Function buildListItems_showTagTime() As ListItem()
		Dim list As New System.Collections.Generic.List(Of ListItem)
		Dim i As Integer
		For Each i In New Integer() {5, 10, 20, 30, 60, 90}
			list.Add(New ListItem(_SID(SID.TEXT_x_seconds).Replace("%1", CStr(i)), i))
		Next
		For Each i In New Integer() {120, 180, 240}
			list.Add(New ListItem(_SID(SID.TEXT_x_minutes).Replace("%1", CStr(i / 60)), i))
		Next
		i = 255
		list.Add(New ListItem(_SID(SID.TEXT_x_seconds).Replace("%1", CStr(i)), i))
		Return list.ToArray
	End Function

	Public Function buildListItems_rs232_baudrate() As ListItem()
		Return ListItem.buildListItems( _
			0, "9600", _
			1, "19200", _
			2, "38400", _
			3, "57600", _
			4, "115200" _
		)
	End Function

	''' <summary>
	''' Values skip 2, so 38400 is 3 here but 2 in the RS-232 list.
	''' </summary>
	Public Function buildListItems_bluetooth_baudrate() As ListItem()
		Return ListItem.buildListItems( _
			0, "9600", _
			1, "19200", _
			3, "38400", _
			4, "57600", _
			5, "115200" _
		)
	End Function

	Public Function buildListItems_scale_baudrate() As ListItem()
		Return ListItem.buildListItems( _
			0, "300", _
			1, "600", _
			2, "1200", _
			3, "2400", _
			4, "4800", _
			5, "9600", _
			6, "19200", _
			7, "28800", _
			8, "38400", _
			9, "57600", _
			10, "115200" _
		)
	End Function

	''' <summary>
	''' Each CIntKey gives its Key to getCaption for the text and its Int as the value.
	''' </summary>
	Public Function listItemsFromIntKeyPairs(ByVal intKeyPairs() As CIntKey) As ListItem()
		Dim list As New System.Collections.Generic.List(Of ListItem)
		For Each kp As CIntKey In intKeyPairs
			list.Add(New ListItem(getCaption(kp.Key), kp.Int))
		Next
		Return list.ToArray
	End Function

End Module
