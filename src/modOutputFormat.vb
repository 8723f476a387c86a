''' <summary>
''' Builds value lists for the output-format combo boxes and binds them through their name and
''' itemdata members. Each fill routine replaces the DataSource and then restores the previous
''' SelectedIndex, so the new list must be long enough to hold that index.
''' </summary>
Module modOutputFormat
    Public Sub fillComboBox_customFormatInitialCharacter(ByVal cb As ComboBox)
        With cb
            ' The index is read before rebinding, since assigning DataSource resets the selection;
            ' -1 stays valid, while an index past the new list's end would throw.
            Dim selIdx As Integer = .SelectedIndex
            .DataSource = makeDataSource_customFormatInitialCharacter()
            .DisplayMember = "name"
            .ValueMember = "itemdata"
            .SelectedIndex = selIdx
        End With
    End Sub
    Public Function makeDataSource_customFormatInitialCharacter() As ListItem()
        Dim intKeys As New List(Of CIntKey)
        intKeys.Add(New CIntKey(0, "6.923.2"))   'None
        intKeys.Add(New CIntKey(35, "6.923.3"))   '#
        intKeys.Add(New CIntKey(76, "6.923.4"))   'L
        intKeys.Add(New CIntKey(88, "6.923.5"))   'X
        intKeys.Add(New CIntKey(71, "6.923.6"))   'G
        Dim pairs As New List(Of ListItem)
        pairs.AddRange(listItemsFromIntKeyPairs(intKeys.ToArray))
        Dim i As Integer
        ' Appends 127 hex entries, 0x01 to 0x7F, after the five named ones, so 35, 76, 88 and 71
        ' each appear twice; 35, for example, is also listed as "0x23".
        For i = 1 To 127
            pairs.Add(New ListItem(String.Format("0x{0:X2}", i), i))
        Next
        Return pairs.ToArray
    End Function
    Public Sub fillComboBox_customFormatFieldDelimiter(ByVal cb As ComboBox)
        With cb
            Dim selIdx As Integer = .SelectedIndex
            .DataSource = makeDataSource_customFormatFieldDelimiter()
            .DisplayMember = "name"
            .ValueMember = "itemdata"
            .SelectedIndex = selIdx
        End With
    End Sub
    Public Function makeDataSource_customFormatFieldDelimiter() As ListItem()
        Dim intKeys As New List(Of CIntKey)
        intKeys.Add(New CIntKey(0, "6.949.2"))   'None
        intKeys.Add(New CIntKey(09, "6.949.3"))   'TAB
        intKeys.Add(New CIntKey(&H3B, "6.949.4"))   ';
        intKeys.Add(New CIntKey(&H2C, "6.949.5"))   ',
        intKeys.Add(New CIntKey(Asc(" "), "6.949.6"))   'Blank
        Return listItemsFromIntKeyPairs(intKeys.ToArray)
    End Function

    Public Sub fillComboBox_iso24631StartCharacter(ByVal cb As ComboBox)
        With cb
            Dim selIdx As Integer = .SelectedIndex
            .DataSource = makeDataSource_iso24631StartCharacter()
            .DisplayMember = "name"
            .ValueMember = "itemdata"
            .SelectedIndex = selIdx
        End With
    End Sub
    Private Function makeDataSource_iso24631StartCharacter() As ListItem()
        Dim pairs As New List(Of ListItem)
        Dim i As Integer
        ' Makes 256 entries: codes below 32 show only the hex code and the rest add the character
        ' too, so 65 gives "0x41: A". Chr maps codes 128 to 255 through the system ANSI code page.
        For i = 0 To 255
            If i < 32 Then
                pairs.Add(New ListItem(String.Format("0x{0:X2}", i), i))
            Else
                pairs.Add(New ListItem(String.Format("0x{0:X2}: {1}", i, Chr(i)), i))
            End If
        Next
        Return pairs.ToArray
    End Function
End Module
