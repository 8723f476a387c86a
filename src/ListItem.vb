''' <summary>
''' Pairs a display name with an integer value, so a list control that shows ToString displays the
''' name while code reads ItemData. The shared builders turn alternating value and name arguments
''' into arrays, and getItemIndex finds an item's position by its value.
''' </summary>
Public Class ListItem
    Private mItemData As Integer
    Private mName As String

    Public Sub New(Name As String, ItemData As Integer)
        mItemData = ItemData
        mName = Name
    End Sub

    ''' <summary>
    ''' Leaves Name as Nothing, so ToString returns Nothing until Name is set.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Property ItemData() As Integer
        Get
            Return mItemData
        End Get
        Set(ByVal Value As Integer)
            mItemData = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return mName
    End Function

    Public Shared Function buildListItems(ParamArray a As Object()) As ListItem()

        Dim itemData As Integer
        Dim name As String
        Dim li As New List(Of ListItem)

        ' Arguments alternate value then name, e.g. (1, "Low", 2, "High") gives Low=1 and High=2;
        ' an odd count throws when the missing last name is read.
        For i As Integer = 0 To a.Length - 1 Step 2
            itemData = CInt(a(i))
            name = CStr(a(i + 1))
            li.Add(New ListItem(name, itemData))
        Next
        Return li.ToArray

    End Function

    Public Shared Function buildListItemsFromStringKeys(ParamArray a As String()) As ListItem()

        Dim itemData As Integer
        Dim name As String
        Dim li As New List(Of ListItem)

        For i As Integer = 0 To a.Length - 1 Step 2
            itemData = CInt(a(i))
            ' The value key is parsed with CInt, and the name is the translated caption of the key
            ' that follows it.
            name = modTranslation.getCaption(a(i + 1))
            li.Add(New ListItem(name, itemData))
        Next
        Return li.ToArray

    End Function

    ''' <summary>
    ''' Returns the first index whose ItemData equals itemData. With breakIfGreater it also stops at
    ''' the first larger value, which in an ascending array is the insertion point: for values 1, 3
    ''' and 5, searching 4 gives 2. -1 means neither case occurred.
    ''' </summary>
    Public Shared Function getItemIndex(li As ListItem(), itemData As Integer, Optional ByVal breakIfGreater As Boolean = False) As Integer

        For i As Integer = 0 To li.Length - 1
            If li(i).ItemData = itemData Then
                Return i
            ElseIf breakIfGreater Then
                If li(i).ItemData > itemData Then Return i
            End If
        Next
        Return -1
    End Function
End Class
