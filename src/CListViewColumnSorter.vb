''' <summary>
''' Compares ListViewItems by the text of one subitem. Both arguments must be ListViewItems, or the
''' cast throws.
''' </summary>
Public Class CListViewColumnSorter
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Specifies the column to be sorted
    ''' </summary>
    Private ColumnToSort As Integer
    ''' <summary>
    ''' Specifies the order in which to sort (i.e. 'Ascending').
    ''' </summary>
    Private OrderOfSort As SortOrder
    ''' <summary>
    ''' Case insensitive comparer object
    ''' </summary>
    Private ObjectCompare As System.Collections.CaseInsensitiveComparer
    Private m_sortNumeric As Boolean

    Public Property SortNumeric As Boolean
        Get
            Return m_sortNumeric
        End Get
        Set(value As Boolean)
            m_sortNumeric = value
        End Set
    End Property

    ''' <summary>
    '''  Class constructor. Initializes various elements
    ''' </summary>
    Public Sub New()
        ' With the defaults of column 0 and SortOrder.None, Compare returns 0 for every pair until
        ' Order is set.
        m_sortNumeric = False

        ' Initialize the column to '0'.
        ColumnToSort = 0

        ' Initialize the sort order to 'none'.
        OrderOfSort = SortOrder.None

        ' Initialize the CaseInsensitiveComparer object.
        ObjectCompare = New System.Collections.CaseInsensitiveComparer()
    End Sub

    ''' <summary>
    ''' This method is inherited from the IComparer interface.
    ''' It compares the two objects passed using a case insensitive
    ''' comparison.
    ''' </summary>
    ''' <param name="x">First object to be compared.</param>
    ''' <param name="y">Second object to be compared.</param>
    ''' <returns>The result of the comparison. 
    ''' "0" if equal, 
    ''' negative, if "x" is less than "y", 
    ''' positive, if "x" is greater than "y"</returns>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim intCompareResult As Integer
        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem

        Dim numericCompare As Boolean = SortNumeric

        ' Cast the objects to be compared to ListViewItem objects.
        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)

        ' Compare the two items.
        If numericCompare Then
            ' Numeric mode requires integer text in every cell of the column. CInt throws on empty
            ' or non-numeric text and rounds decimals, so "2.5" becomes 2.
            intCompareResult = CInt(listviewX.SubItems(ColumnToSort).Text) - CInt(listviewY.SubItems(ColumnToSort).Text)
        Else
            ' Text mode ignores case and uses the current culture, as the default
            ' CaseInsensitiveComparer does.
            intCompareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)
        End If

        ' Calculate correct return value based on object comparison.
        If OrderOfSort = SortOrder.Ascending Then
            ' Ascending sort is selected, return normal result of compare operation.
            Return intCompareResult
        ElseIf OrderOfSort = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operation.
            Return (-intCompareResult)
        Else
            ' Return '0' to indicate they are equal.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Gets or sets the number of the column to which to apply the sorting 
    ''' operation (Defaults to '0')
    ''' </summary>
    ''' <value>column number</value>
    ''' <returns>column number</returns>
    Public Property SortColumn() As Integer
        Set(ByVal Value As Integer)
            ' The column must be a valid subitem index for every item. Compare does not check it,
            ' and SubItems throws if it is out of range.
            ColumnToSort = Value
        End Set
        Get
            Return ColumnToSort
        End Get
    End Property

    ''' <summary>
    '''  Gets or sets the order of sorting to apply 
    ''' (for example, 'Ascending' or 'Descending').
    ''' </summary>
    ''' <value><c>SortOrder</c> of sort</value>
    ''' <returns><c>SortOrder</c> of sort</returns>
    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            OrderOfSort = Value
        End Set
        Get
            Return OrderOfSort
        End Get
    End Property

End Class
