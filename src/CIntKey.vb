''' <summary>
''' Pairs an integer with a string key. The shared helpers build an array of such pairs from
''' alternating arguments, or grow an existing array by one entry.
''' </summary>
Public Class CIntKey
    Private m_int As Integer
    Private m_key As String

    Public Property [Int]() As Integer
        Get
            Return m_int
        End Get

        Set(ByVal value As Integer)
            m_int = value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return m_key
        End Get

        Set(ByVal value As String)
            m_key = value
        End Set
    End Property


    Public Sub New(ByVal newInt As Integer, _
                   ByVal newKey As String)
        m_int = newInt
        m_key = newKey

    End Sub


    Public Shared Function buildIntKeyList(ByVal ParamArray intKeyPairs() As Object) As CIntKey()
        Dim intkey_list As New List(Of CIntKey)
        ' Arguments alternate int then key, so (1,"a",2,"b") gives two entries; an even count is
        ' expected.
        For index As Integer = 0 To intKeyPairs.Length - 1 Step 2
            intkey_list.Add(New CIntKey(intKeyPairs(index), intKeyPairs(index + 1)))
        Next
        Return intkey_list.ToArray
    End Function


    Public Shared Sub appendIntKeyToList(ByRef intKeyList As CIntKey(), _
                                         ByVal newInt As Integer, _
                                         ByVal newKey As String)
        Dim source_len As Integer = intKeyList.Length()
        ' ReDim Preserve keeps existing entries and adds one slot at index source_len.
        ReDim Preserve intKeyList(source_len)
        intKeyList(source_len) = New CIntKey(newInt, newKey)

    End Sub

End Class
