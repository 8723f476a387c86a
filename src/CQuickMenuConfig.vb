' Keeps two lists: the configured quick menus (index, id, text) and the menu items that can be
' chosen. Construction and Clear rebuild the available list from qmenuAvailableItems.
' SetAvailableMenuItems replaces it with reader-supplied rows headed by a "0: ---" entry. Reader
' data arrives as ArrayLists of string arrays, and rows that are too short are skipped. The shared
' and instance send helpers only issue the XGQMENU, XLQMENU and XEQMENU commands and return their
' result codes.
Imports Selverix.modCommands
Imports Selverix.modParameter

Public Class CQuickMenuConfig
    Private m_menuList As List(Of CQuickMenu)
    ''' <summary>
    ''' List of all available quick menu items s. CQuickMenuItem
    ''' </summary>
    ''' <remarks></remarks>
    Private m_availableMenuItems As List(Of CQuickMenuItem)

    ''' <summary>
    ''' Ask Reader for current quickmenu config status.
    ''' </summary>
    Friend Shared Function sendGetQuickMenuConfig() As enumCommandResult
        Return sendCommand("XGQMENU")
    End Function

    ''' <summary>
    ''' Ask Reader for available quick menu items.
    ''' </summary>
    Friend Shared Function sendGetAvailableQuickMenus() As enumCommandResult
        Return sendCommand("XLQMENU")
    End Function

    ''' <summary>
    ''' Clear quickmenu config on Reader.
    ''' </summary>
    Friend Function sendClearQuickMenuConfig() As enumCommandResult
        Return sendCommand("XEQMENU")
    End Function


    Public Sub ClearMenus()
        m_menuList = New List(Of CQuickMenu)
    End Sub

    Public Sub ClearAvailableMenuItems()
        m_availableMenuItems = New List(Of CQuickMenuItem)
        addAvailableMenuItems(qmenuAvailableItems)
    End Sub

    Public Sub Clear()
        ClearMenus()
        ClearAvailableMenuItems()
    End Sub

    Public Sub New()
        Clear()
    End Sub

    Public ReadOnly Property AvailableMenuItems() As List(Of CQuickMenuItem)
        Get
            Return m_availableMenuItems
        End Get
    End Property

    Public Function AvailableMenuItemsAsStrings() As String()
        Dim myAvailableMenuItems As Integer = AvailableMenuItems.Count
        ' sLines holds the item texts and s is one entry larger for the "0 - None" heading; for
        ' example 3 items give s a length of 4, with the sorted texts at indexes 1 to 3.
        Dim sLines(myAvailableMenuItems - 1) As String
        Dim s(myAvailableMenuItems) As String
        For i As Integer = 0 To myAvailableMenuItems - 1
            sLines(i) = m_availableMenuItems.Item(i).Text
        Next
        ' This is an ordinal string sort, so "10: x" comes before "2: y".
        Array.Sort(sLines)
        s(0) = "0 - None"
        Array.Copy(sLines, 0, s, 1, myAvailableMenuItems)
        Return s
    End Function

    Public ReadOnly Property Menus() As List(Of CQuickMenu)
        Get
            Return m_menuList
        End Get
    End Property

    Public Sub SetAvailableMenuItems(ByVal itemList2 As ArrayList)
        m_availableMenuItems = New List(Of CQuickMenuItem)

        m_availableMenuItems.Add(New CQuickMenuItem("0", "0: ---"))

        ' Q(0) becomes the menu id and also starts the display text, for example "5: Feed".
        For Each Q As String() In itemList2
            If Q.Length >= 2 Then
                m_availableMenuItems.Add(New CQuickMenuItem(Q(0), Q(0) & ": " & Q(1)))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Appends without resetting; ClearAvailableMenuItems makes a new list before calling this.
    ''' </summary>
    Public Sub addAvailableMenuItems(ByVal itemList2 As ListItem())
        For Each Q As ListItem In itemList2
            m_availableMenuItems.Add(New CQuickMenuItem(Q.ItemData, Q.ItemData & ": " & Q.Name))
        Next
    End Sub

    ''' <summary>
    ''' Appends to the existing list, so rows collect across calls unless ClearMenus is called
    ''' first.
    ''' </summary>
    Public Sub addMenus(ByVal itemList3 As ArrayList)
        For Each Q As String() In itemList3
            If Q.Length >= 3 Then
                m_menuList.Add(New CQuickMenu(Q(0), Q(1), Q(2)))
            End If
        Next
    End Sub
End Class
