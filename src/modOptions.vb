''' <summary>
''' Builds option lists from value and key pairs, and opens the options dialog at a given start key
''' with myForm1 disabled around the openDialog call; the one-argument overload uses myForm1's
''' active MDI child as owner.
''' </summary>
Module modOptions
    Public Function eidFormats() As ListItem()
        Return ListItem.buildListItemsFromStringKeys(New String() {3, "16.11.2", 1, "16.11.3", 2, "16.11.4", 4, "16.11.5", 0, "16.11.6", 5, "16.11.7"})
    End Function
    Public Function programUpdateIntervals() As ListItem()
        Return ListItem.buildListItemsFromStringKeys(New String() {0, "16.61.2", 2, "16.61.4", 3, "16.61.5", 1, "16.61.3"})
    End Function
    Public Sub openOptions(ByVal keyWhereToStart As String, ByVal owner As Form)
        myForm1.Enabled = False
        openDialog(New FormOptions(keyWhereToStart), owner)
        myForm1.Enabled = True
    End Sub
    Public Sub openOptions(ByVal keyWhereToStart As String)
        openOptions(keyWhereToStart, myForm1.ActiveMdiChild)
    End Sub
End Module
